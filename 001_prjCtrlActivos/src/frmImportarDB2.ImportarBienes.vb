Imports System.Xml.XPath
Imports System.Globalization.CultureInfo
Imports System.Globalization
Partial Public Class frmImportarDB2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Imports the asset rows of an Excel workbook into tblBien. The form's progress bar supplies
    ''' the sheet row range: its Minimum is the first row and its Maximum is the last. Yes deletes
    ''' every tblBien row and then inserts each spreadsheet row. No updates the row whose
    ''' bieC_Cons_Original matches the first 10 characters of column B, and inserts the row when
    ''' nothing matched. Cancel stops the import. Exceptions from opening the workbook or the
    ''' connection are not caught here; they reach the caller after the Finally cleanup runs.
    ''' </summary>
    Private Sub lfImportar(pstrRuta As String)

        ' Starts as Nothing so the Finally block can tell whether a connection was ever obtained
        ' before it closes one.
        Dim cnn As SqlClient.SqlConnection = Nothing
        ' intContador holds the first sheet row of the block being read. Its value 0 is a sentinel
        ' meaning no block has been read yet.
        Dim intContador, lngIniCiclo As Long
        ' Last sheet row to import, copied from pgbProgreso.Maximum on the first pass.
        Dim intMaxContador As Long
        ' Offset from intContador to the last row of the current block. A block spans intContador
        ' to intContador + intRegsRestantes, so the value 999 means 1000 rows.
        Dim intRegsRestantes As Long
        Dim intProcesar As Long
        Dim i As Integer

        ' Set CurrentCulture to en-US
        Dim objCultura As CultureInfo = System.Threading.Thread.CurrentThread.CurrentCulture
        System.Threading.Thread.CurrentThread.CurrentCulture = System.Globalization.CultureInfo.CreateSpecificCulture("en-US")

        ' Excel worksheet indexes start at 1, so this selects the first sheet of the workbook.
        Dim xlQueHoja As Integer = 1

        ' Starts a separate Excel instance for reading. The Finally block quits it on every exit
        ' path, including a failed Open.
        Dim excApp As New Microsoft.Office.Interop.Excel.Application
        Dim excLibro As Microsoft.Office.Interop.Excel.Workbook = Nothing
        Dim excHoja As Microsoft.Office.Interop.Excel.Worksheet
        Try
        ' If Open throws, excLibro stays Nothing, so the Finally block skips closing the workbook
        ' and only quits Excel.
        excLibro = excApp.Workbooks.Open(pstrRuta)
        excHoja = excLibro.Worksheets(xlQueHoja)
        ' Receives the 2-D Object array returned by Range.Value. Both dimensions start at 1: the
        ' first index is the row within the block and the second is the column offset from B.
        Dim varArray(,) As Object

        ' When this check returns False, nothing is written, no message is shown and no catalogs
        ' are reloaded. Only the Finally cleanup runs.
        If lfVerificaSiContinuar(excHoja) Then
            Dim cnnCommand As New SqlClient.SqlCommand
            Dim strSQL As String = ""
            ' One connection and one command object are shared by the DELETE, UPDATE and INSERT
            ' statements below. The connection stays open until the Finally block.
            cnn = mdlFunciones.pfAbrirConexionEx
            cnn.Open()
            cnnCommand.CommandType = CommandType.Text
            cnnCommand.Connection = cnn


            ' Resetting to 0 makes the first pass of whichever Do loop runs take its bounds from
            ' the progress bar.
            intContador = 0
            ' Yes replaces the table, No updates existing rows and adds missing ones, and Cancel
            ' aborts.
            Dim MsgboxQ As MsgBoxResult = MessageBox.Show("Sustituir la base de datos con la importación. " & vbCrLf & "Preciona NO para actualizar los datos existentes", "Sustituir", MessageBoxButtons.YesNoCancel)
            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            If MsgboxQ = MsgBoxResult.Cancel Then
                ' Leaving from inside the Try still runs the Finally block, so Excel is closed and
                ' the culture is restored. lfCargarCatalogos is not called on this path.
                Exit Sub
            ElseIf MsgboxQ = MsgBoxResult.No Then


                ' Reads the sheet in blocks of up to 1000 rows, so each block needs only one COM
                ' call instead of one per cell. Worked example with Minimum 2 and Maximum 2500:
                ' the blocks are B2:BK1001, then B1002:BK2001, then B2002:BK2500. The loop ends
                ' when 2002 + 498 >= 2500.
                Do
                ' First pass: take the row bounds from the progress bar and place its value on the
                ' first row.
                If intContador = 0 Then
                    intContador = pgbProgreso.Minimum
                    intMaxContador = pgbProgreso.Maximum
                    pgbProgreso.Value = intContador
                    lngIniCiclo = 0
                Else
                    ' Later passes resume at the progress bar value. The inner loop raised it by
                    ' one per row, so it now points at the first row not yet read.
                    intContador = pgbProgreso.Value
                End If
                ' Shrinks the last block so it ends exactly at intMaxContador. In the example,
                ' 2500 < 2002 + 999, so the offset becomes 498.
                intRegsRestantes = 999
                If intMaxContador < intContador + intRegsRestantes Then
                    intRegsRestantes = intMaxContador - intContador
                End If
                ' Columns B through BK give 62 array columns. Array column k is sheet column k+1,
                ' so index 1 is B, index 49 is AX and index 54 is BC. Only indexes 1 to 49 and 54
                ' are used.
                varArray = excHoja.Range("B" & intContador, "BK" & (intContador + intRegsRestantes)).Value
                ' Upper bound of the first dimension, which is the number of rows in this block.
                Dim ubVarArray As Integer = UBound(varArray)

                ' Array row i corresponds to sheet row intContador + i - 1.
                For i = 1 To ubVarArray
                    ' Each row has its own Try, so a row that fails to update or insert shows its
                    ' error and the import moves on to the next row.
                    Try
                        ' Counts the rows attempted across all blocks.
                        lngIniCiclo = lngIniCiclo + 1

                        ' Builds the UPDATE text field by field. Text goes through pfVerifStr and
                        ' Mid(…, 1, n), which keeps at most the first n characters. Val turns
                        ' numbers into numeric literals and gives 0 for empty or non-numeric
                        ' cells. A cell that IsDate rejects is replaced by a fixed fallback date
                        ' before pfFechaSQL formats it.
                        strSQL = "UPDATE tblBien SET bieC_Cons_Original='" & Mid(mdlFunciones.pfVerifStr(varArray(i, 1)), 1, 10) & "' " & _
                                              " ,bieC_Cia='" & Val(varArray(i, 2)) & "' " & _
                                              " , bieC_No_Activo_SOLOMON='" & Mid(mdlFunciones.pfVerifStr(varArray(i, 3)), 1, 15) & "' " & _
                                              " ,bieC_Fecha_Adquisicion=" & mdlFunciones.pfFechaSQL(CDate(IIf(IsDate(varArray(i, 4)), varArray(i, 4), "01-01-1900"))) & "" '35'
                        ' Cost center, equipment code, serial, disposal status and disposal date
                        ' come from array columns 5 to 9.
                        strSQL = strSQL & ", bieC_CentroCostos='" & Mid(mdlFunciones.pfVerifStr(varArray(i, 5)), 1, 25) & "' " & _
                                              " ,bieC_Codigo_Equipo='" & Mid(mdlFunciones.pfVerifStr(varArray(i, 6)), 1, 50) & "'" & _
                                              ",bieC_Serie='" & Mid(mdlFunciones.pfVerifStr(varArray(i, 7)), 1, 25) & "'" & _
                                              ", bieC_Status_Baja='" & Mid(mdlFunciones.pfVerifStr(varArray(i, 8)), 1, 2) & "'" & _
                                              ", bieC_Fecha_Baja=" & mdlFunciones.pfFechaSQL(CDate(IIf(IsDate(varArray(i, 9)), varArray(i, 9), "01-01-1900"))) '39'
                        ' Invoice, useful-life months, statuses, depreciation type and
                        ' depreciation start date come from array columns 10 to 14.
                        strSQL = strSQL & ", bieC_Factura='" & Mid(mdlFunciones.pfVerifStr(varArray(i, 10)), 1, 15) & "'" & _
                                          ", bieC_Meses_de_Vida=" & Val(varArray(i, 11)) & "" & _
                                          ", bieC_Status_Activo='" & Mid(mdlFunciones.pfVerifStr(varArray(i, 12)), 1, 2) & "'" & _
                                          ", bieC_Tipo_Dep='" & Mid(mdlFunciones.pfVerifStr(varArray(i, 13)), 1, 2) & "'" & _
                                          ", bieC_Fecha_Inicio_Dep=" & mdlFunciones.pfFechaSQL(CDate(IIf(IsDate(varArray(i, 14)), varArray(i, 14), "01-01-1900"))) '44'
                        ' Array columns 15 to 19 are numeric amounts passed through Val. An empty
                        ' cell is written as 0, not NULL.
                        strSQL = strSQL & ", bieC_Porc_Dep=" & Val(varArray(i, 15)) & "" & _
                                          ", bieC_Clase_Activo=" & Val(varArray(i, 16)) & "" & _
                                          ", bieC_MOI=" & Val(varArray(i, 17)) & "" & _
                                          ", bieC_Dep_Mens=" & Val(varArray(i, 18)) & "" & _
                                          ", bieC_Dep_Anual=" & Val(varArray(i, 19)) & "" '49'
                        ' Array columns 20 to 23 are numeric, and column 24 is the inventory date
                        ' with the same fallback as the other dates.
                        strSQL = strSQL & ", bieC_Dep_Acumulada=" & Val(varArray(i, 20)) & "" & _
                                          ", bieC_Valor_Libros=" & Val(varArray(i, 21)) & "" & _
                                          ", bieCN_Tipo_Concil=" & Val(varArray(i, 22)) & "" & _
                                          ", bieF_Cons=" & Val(varArray(i, 23)) & "" & _
                                          ", bieF_Fecha_Inventario=" & mdlFunciones.pfFechaSQL(CDate(IIf(IsDate(varArray(i, 24)), varArray(i, 24), "01-01-1900"))) & "" '55'
                        ' Array columns 25 to 30 are free-text location and user fields, each cut
                        ' to its own maximum length.
                        strSQL = strSQL & ", bieF_Nombre_Usuario='" & Mid(mdlFunciones.pfVerifStr(varArray(i, 25)), 1, 100) & "'" & _
                                          ", bieF_Puesto='" & Mid(mdlFunciones.pfVerifStr(varArray(i, 26)), 1, 100) & "'" & _
                                          ", bieF_Area='" & Mid(mdlFunciones.pfVerifStr(varArray(i, 27)), 1, 100) & "'" & _
                                          ", bieF_Empresa='" & Mid(mdlFunciones.pfVerifStr(varArray(i, 28)), 1, 50) & "'" & _
                                          ", bieF_Ubicacion='" & Mid(mdlFunciones.pfVerifStr(varArray(i, 29)), 1, 100) & "'" & _
                                          ", bieF_Clave_Region='" & Mid(mdlFunciones.pfVerifStr(varArray(i, 30)), 1, 50) & "'" '61'
                        ' Here the building number goes through Val but is still written inside
                        ' quotes.
                        strSQL = strSQL & ", bieF_No_Edificio='" & Val(varArray(i, 31)) & "'" & _
                                          ", bieF_Piso='" & Mid(mdlFunciones.pfVerifStr(varArray(i, 32)), 1, 10) & "'" & _
                                          ", bieF_Centro_Costos='" & Mid(mdlFunciones.pfVerifStr(varArray(i, 33)), 1, 10) & "'" & _
                                          ", bieF_No_Empleado='" & Mid(mdlFunciones.pfVerifStr(varArray(i, 34)), 1, 10) & "'" & _
                                          ", bieF_No_Extension='" & Mid(mdlFunciones.pfVerifStr(varArray(i, 35)), 1, 25) & "'" '66'
                        ' Array columns 36 to 40 are station, previous plate, provisional label,
                        ' tag and description. The description keeps up to 250 characters.
                        strSQL = strSQL & ", bieF_No_Estacion='" & Mid(mdlFunciones.pfVerifStr(varArray(i, 36)), 1, 40) & "'" & _
                                          ", bieF_Placa_Anterior='" & Mid(mdlFunciones.pfVerifStr(varArray(i, 37)), 1, 20) & "'" & _
                                          ", bieF_Etiq_Provisional='" & Mid(mdlFunciones.pfVerifStr(varArray(i, 38)), 1, 12) & "'" & _
                                          ", bieF_Tag='" & Mid(mdlFunciones.pfVerifStr(varArray(i, 39)), 1, 15) & "'" & _
                                          ", bieF_Descripcion='" & Mid(mdlFunciones.pfVerifStr(varArray(i, 40)), 1, 250) & "'" '71'
                        ' Brand, model, condition, user type and observations come from array
                        ' columns 41 to 45.
                        strSQL = strSQL & ", bieF_Marca='" & Mid(mdlFunciones.pfVerifStr(varArray(i, 41)), 1, 50) & "'" & _
                                          ", bieF_Modelo='" & Mid(mdlFunciones.pfVerifStr(varArray(i, 42)), 1, 50) & "'" & _
                                          ", bieF_Estado_Conserv='" & Mid(mdlFunciones.pfVerifStr(varArray(i, 43)), 1, 12) & "'" & _
                                          ", bieF_Tipo_Usuario='" & Mid(mdlFunciones.pfVerifStr(varArray(i, 44)), 1, 15) & "'" & _
                                          ", bieF_Observ='" & Mid(mdlFunciones.pfVerifStr(varArray(i, 45)), 1, 150) & "'" '76'
                        ' Every imported row gets bieF_Restringido set to 'False', whatever the
                        ' sheet holds. The warranty start and end dates come from array columns 48
                        ' and 49.
                        strSQL = strSQL & ", bieF_No_Folio_Resguardo='" & Mid(mdlFunciones.pfVerifStr(varArray(i, 46)), 1, 10) & "'" & _
                                          ", bieF_Restringido='False'" & _
                                          ", bieF_TipoEqmto='" & Mid(mdlFunciones.pfVerifStr(varArray(i, 47)), 1, 50) & "'" & _
                                          ", bieC_IniGtia=" & mdlFunciones.pfFechaSQL(CDate(IIf(IsDate(varArray(i, 48)), varArray(i, 48), "01-01-1900"))) & "" & _
                                          ", bieC_FinGtia=" & mdlFunciones.pfFechaSQL(CDate(IIf(IsDate(varArray(i, 49)), varArray(i, 49), "01-01-1900"))) & "" '82'
                        ' Now is evaluated per row, so each row gets the time its own statement
                        ' was built. The spare Var, bigint and Num columns are reset to empty
                        ' strings and zeros.
                        strSQL = strSQL & ", bieC_Fecha1=" & mdlFunciones.pfFechaSQL(Now) & "" & _
                                          ", bieC_Fecha2=" & mdlFunciones.pfFechaSQL(Now) & "" & _
                                          ", bieC_Var1='', bieC_Var2='', bieC_bigint1=0, bieC_bigint2=0"
                        ' The row key is matched through parameter @p0. It carries the same
                        ' 10-character value that the SET clause writes to bieC_Cons_Original.
                        strSQL = strSQL & ", bieC_Num1=0, bieC_Num2=0 WHERE bieC_Cons_Original=@p0"
                        ' Array column 54 (sheet column BC) is used only to show which row is
                        ' being processed.
                        lblStatus.Text = "Actualizando Registros... " & vbCrLf & "(" & mdlFunciones.pfVerifStr(varArray(i, 54)) & ")"

                        cnnCommand.CommandText = strSQL
                        ' The same command is reused for every row. Without clearing, a second @p0
                        ' would be added on the next row.
                        cnnCommand.Parameters.Clear()
                        ' AddWithValue infers the parameter type from the .NET String returned by
                        ' Mid.
                        cnnCommand.Parameters.AddWithValue("@p0", Mid(mdlFunciones.pfVerifStr(varArray(i, 1)), 1, 10))
                        ' ExecuteNonQuery returns the number of rows changed. Zero means no
                        ' existing row has this key, so the row is inserted instead. If several
                        ' rows share the key, all of them are updated and nothing is inserted.
                        If cnnCommand.ExecuteNonQuery = 0 Then
                            '****************************************LOG NO EXISTE 
                            '****************************************LOG INSERTANDOCONOCONCILIADO

                            strSQL = "INSERT INTO tblBien ("
                            strSQL = strSQL & " bieC_Cons_Original"
                            strSQL = strSQL & ", bieC_Cia"
                            strSQL = strSQL & ", bieC_No_Activo_SOLOMON"
                            strSQL = strSQL & ", bieC_Fecha_Adquisicion"
                            strSQL = strSQL & ", bieC_CentroCostos"
                            strSQL = strSQL & ", bieC_Codigo_Equipo"
                            strSQL = strSQL & ", bieC_Serie"
                            strSQL = strSQL & ", bieC_Status_Baja"
                            strSQL = strSQL & ", bieC_Fecha_Baja"
                            strSQL = strSQL & ", bieC_Factura"
                            strSQL = strSQL & ", bieC_Meses_de_Vida"
                            strSQL = strSQL & ", bieC_Status_Activo"
                            strSQL = strSQL & ", bieC_Tipo_Dep"
                            strSQL = strSQL & ", bieC_Fecha_Inicio_Dep"
                            strSQL = strSQL & ", bieC_Porc_Dep"
                            strSQL = strSQL & ", bieC_Clase_Activo"
                            strSQL = strSQL & ", bieC_MOI"
                            strSQL = strSQL & ", bieC_Dep_Mens"
                            strSQL = strSQL & ", bieC_Dep_Anual"
                            strSQL = strSQL & ", bieC_Dep_Acumulada"
                            strSQL = strSQL & ", bieC_Valor_Libros"
                            strSQL = strSQL & ", bieCN_Tipo_Concil"
                            strSQL = strSQL & ", bieF_Cons"
                            strSQL = strSQL & ", bieF_Fecha_Inventario"
                            strSQL = strSQL & ", bieF_Nombre_Usuario"
                            strSQL = strSQL & ", bieF_Puesto"
                            strSQL = strSQL & ", bieF_Area"
                            strSQL = strSQL & ", bieF_Empresa"
                            strSQL = strSQL & ", bieF_Ubicacion"
                            strSQL = strSQL & ", bieF_Clave_Region"
                            strSQL = strSQL & ", bieF_No_Edificio"
                            strSQL = strSQL & ", bieF_Piso"
                            strSQL = strSQL & ", bieF_Centro_Costos"
                            strSQL = strSQL & ", bieF_No_Empleado"
                            strSQL = strSQL & ", bieF_No_Extension"
                            strSQL = strSQL & ", bieF_No_Estacion"
                            strSQL = strSQL & ", bieF_Placa_Anterior"
                            strSQL = strSQL & ", bieF_Etiq_Provisional"
                            strSQL = strSQL & ", bieF_Tag"
                            strSQL = strSQL & ", bieF_Descripcion"
                            strSQL = strSQL & ", bieF_Marca"
                            strSQL = strSQL & ", bieF_Modelo"
                            strSQL = strSQL & ", bieF_Estado_Conserv"
                            strSQL = strSQL & ", bieF_Tipo_Usuario"
                            strSQL = strSQL & ", bieF_Observ"
                            strSQL = strSQL & ", bieF_No_Folio_Resguardo"
                            strSQL = strSQL & ", bieF_Restringido"
                            strSQL = strSQL & ", bieF_TipoEqmto"
                            strSQL = strSQL & ", bieC_IniGtia"
                            strSQL = strSQL & ", bieC_FinGtia"
                            strSQL = strSQL & ", bieC_Fecha1"
                            strSQL = strSQL & ", bieC_Fecha2"
                            strSQL = strSQL & ", bieC_Var1"
                            strSQL = strSQL & ", bieC_Var2"
                            strSQL = strSQL & ", bieC_bigint1"
                            strSQL = strSQL & ", bieC_bigint2"
                            strSQL = strSQL & ", bieC_Num1"
                            strSQL = strSQL & ", bieC_Num2"
                            ' The VALUES list follows in the same order as the column list: quoted
                            ' text, and unquoted numbers and dates.
                            strSQL = strSQL & ") VALUES ("

                            ' Uses the same 10-character key that the UPDATE searched for. A later
                            ' UPDATE of the same row therefore finds this inserted row.
                            strSQL = strSQL & " '" & Mid(mdlFunciones.pfVerifStr(varArray(i, 1)), 1, 10) & "'" '2'
                            ' Unlike the UPDATE, the company value is written here as an unquoted
                            ' number.
                            strSQL = strSQL & ", " & Val(varArray(i, 2)) & ""
                            strSQL = strSQL & ", '" & Mid(mdlFunciones.pfVerifStr(varArray(i, 3)), 1, 15) & "'" '4'
                            strSQL = strSQL & ", " & mdlFunciones.pfFechaSQL(CDate(IIf(IsDate(varArray(i, 4)), varArray(i, 4), "01-01-1900"))) & ""
                            strSQL = strSQL & ", '" & Mid(mdlFunciones.pfVerifStr(varArray(i, 5)), 1, 25) & "'" '6'
                            strSQL = strSQL & ", '" & Mid(mdlFunciones.pfVerifStr(varArray(i, 6)), 1, 50) & "'"
                            strSQL = strSQL & ", '" & Mid(mdlFunciones.pfVerifStr(varArray(i, 7)), 1, 25) & "'"
                            strSQL = strSQL & ", '" & Mid(mdlFunciones.pfVerifStr(varArray(i, 8)), 1, 2) & "'" '10'
                            strSQL = strSQL & ", " & mdlFunciones.pfFechaSQL(CDate(IIf(IsDate(varArray(i, 9)), varArray(i, 9), "01-01-1900"))) & ""
                            strSQL = strSQL & ", '" & Mid(mdlFunciones.pfVerifStr(varArray(i, 10)), 1, 15) & "'" '12'
                            strSQL = strSQL & ", " & Val(varArray(i, 11)) & ""
                            strSQL = strSQL & ", '" & Mid(mdlFunciones.pfVerifStr(varArray(i, 12)), 1, 2) & "'"
                            strSQL = strSQL & ", '" & Mid(mdlFunciones.pfVerifStr(varArray(i, 13)), 1, 2) & "'" '15'
                            strSQL = strSQL & ", " & mdlFunciones.pfFechaSQL(CDate(IIf(IsDate(varArray(i, 14)), varArray(i, 14), "01-01-1900"))) & ""
                            strSQL = strSQL & ", " & Val(varArray(i, 15)) & ""
                            strSQL = strSQL & ", " & Val(varArray(i, 16)) & ""
                            strSQL = strSQL & ", " & Val(varArray(i, 17)) & ""
                            strSQL = strSQL & ", " & Val(varArray(i, 18)) & "" '21'
                            strSQL = strSQL & ", " & Val(varArray(i, 19)) & ""
                            strSQL = strSQL & ", " & Val(varArray(i, 20)) & ""
                            strSQL = strSQL & ", " & Val(varArray(i, 21)) & ""
                            strSQL = strSQL & ", " & Val(varArray(i, 22)) & ""
                            strSQL = strSQL & ", " & Val(varArray(i, 23)) & ""

                            strSQL = strSQL & ", " & mdlFunciones.pfFechaSQL(CDate(IIf(IsDate(varArray(i, 24)), varArray(i, 24), "01-01-1900"))) & ""

                            strSQL = strSQL & ", '" & Mid(mdlFunciones.pfVerifStr(varArray(i, 25)), 1, 100) & "'" '26'
                            strSQL = strSQL & ", '" & Mid(mdlFunciones.pfVerifStr(varArray(i, 26)), 1, 100) & "'"
                            strSQL = strSQL & ", '" & Mid(mdlFunciones.pfVerifStr(varArray(i, 27)), 1, 100) & "'"
                            strSQL = strSQL & ", '" & Mid(mdlFunciones.pfVerifStr(varArray(i, 28)), 1, 50) & "'"
                            strSQL = strSQL & ", '" & Mid(mdlFunciones.pfVerifStr(varArray(i, 29)), 1, 100) & "'"
                            strSQL = strSQL & ", '" & Mid(mdlFunciones.pfVerifStr(varArray(i, 30)), 1, 50) & "'" '32'
                            ' Building number written as an unquoted numeric literal from Val.
                            strSQL = strSQL & ", " & Val(varArray(i, 31)) & "" '33'
                            strSQL = strSQL & ", '" & Mid(mdlFunciones.pfVerifStr(varArray(i, 32)), 1, 10) & "'" '37'
                            strSQL = strSQL & ", '" & Mid(mdlFunciones.pfVerifStr(varArray(i, 33)), 1, 10) & "'"
                            strSQL = strSQL & ", '" & Mid(mdlFunciones.pfVerifStr(varArray(i, 34)), 1, 10) & "'"
                            strSQL = strSQL & ", '" & Mid(mdlFunciones.pfVerifStr(varArray(i, 35)), 1, 25) & "'"
                            strSQL = strSQL & ", '" & Mid(mdlFunciones.pfVerifStr(varArray(i, 36)), 1, 40) & "'"
                            strSQL = strSQL & ", '" & Mid(mdlFunciones.pfVerifStr(varArray(i, 37)), 1, 20) & "'" '42'
                            strSQL = strSQL & ", '" & Mid(mdlFunciones.pfVerifStr(varArray(i, 38)), 1, 12) & "'"
                            strSQL = strSQL & ", '" & Mid(mdlFunciones.pfVerifStr(varArray(i, 39)), 1, 15) & "'"
                            strSQL = strSQL & ", '" & Mid(mdlFunciones.pfVerifStr(varArray(i, 40)), 1, 250) & "'"
                            strSQL = strSQL & ", '" & Mid(mdlFunciones.pfVerifStr(varArray(i, 41)), 1, 50) & "'"
                            strSQL = strSQL & ", '" & Mid(mdlFunciones.pfVerifStr(varArray(i, 42)), 1, 50) & "'"
                            strSQL = strSQL & ", '" & Mid(mdlFunciones.pfVerifStr(varArray(i, 43)), 1, 12) & "'"
                            strSQL = strSQL & ", '" & Mid(mdlFunciones.pfVerifStr(varArray(i, 44)), 1, 15) & "'" '50'
                            strSQL = strSQL & ", '" & Mid(mdlFunciones.pfVerifStr(varArray(i, 45)), 1, 150) & "'"
                            strSQL = strSQL & ", '" & Mid(mdlFunciones.pfVerifStr(varArray(i, 46)), 1, 10) & "'"
                            ' Matches the fixed 'False' that the UPDATE writes to
                            ' bieF_Restringido.
                            strSQL = strSQL & ", '" & "False" & "'"

                            strSQL = strSQL & ", '" & Mid(mdlFunciones.pfVerifStr(varArray(i, 47)), 1, 50) & "'" '54'
                            strSQL = strSQL & ", " & mdlFunciones.pfFechaSQL(CDate(IIf(IsDate(varArray(i, 48)), varArray(i, 48), "01-01-1900"))) & ""
                            strSQL = strSQL & ", " & mdlFunciones.pfFechaSQL(CDate(IIf(IsDate(varArray(i, 49)), varArray(i, 49), "01-01-1900"))) & ""

                            ' bieC_Fecha1 and bieC_Fecha2 both receive the current time.
                            strSQL = strSQL & ", " & mdlFunciones.pfFechaSQL(Now) & "" '56'
                            strSQL = strSQL & ", " & mdlFunciones.pfFechaSQL(Now) & "" '57'
                            ' Values for bieC_Var1, bieC_Var2, bieC_bigint1, bieC_bigint2,
                            ' bieC_Num1 and bieC_Num2, in that order.
                            strSQL = strSQL & ", '','',0,0,0,0 "

                            strSQL = strSQL & ")"
                            ' Changes the status label so the user can see the row was inserted
                            ' rather than updated.
                            lblStatus.Text = "Insertando Registros... " & vbCrLf & "(" & mdlFunciones.pfVerifStr(varArray(i, 54)) & ")"
                            cnnCommand.CommandText = strSQL
                            ' The @p0 parameter added for the UPDATE is still attached to the
                            ' command, but this INSERT text does not refer to it.
                            cnnCommand.ExecuteNonQuery()


                        End If
                    Catch ex As Exception
                        ' Shows one message box per failed row and then continues, so a sheet with
                        ' many bad rows produces many dialogs.
                        MsgBox(ex.Message)
                    End Try
                    ' Value - (Minimum - 1) gives a 1-based position. With Minimum 2 and Value 2
                    ' the label reads "1 de N", where N = Maximum - Minimum + 1. It is computed
                    ' before the increment, so it counts the row just handled.
                    lblProgreso.Text = pgbProgreso.Value - (pgbProgreso.Minimum - 1) & " de " & pgbProgreso.Maximum - (pgbProgreso.Minimum - 1) & " registros."
                    Try
                        pgbProgreso.Value += 1
                    Catch ex As Exception
                        'No hacer nada
                    End Try
                    ' Lets the form repaint the progress controls during the long loop.
                    Application.DoEvents()
                Next
                Loop Until intContador + intRegsRestantes >= intMaxContador



            ElseIf MsgboxQ = MsgBoxResult.Yes Then
                Dim strRes As String
                Try
                    ' Empties the whole table before the inserts, so this branch needs no
                    ' existence check per row.
                    cnnCommand.CommandText = "DELETE FROM tblBien"
                    ' Allows up to 120 seconds for the delete on a large table, then goes back to
                    ' 30 seconds for the row inserts.
                    cnnCommand.CommandTimeout = 120
                    cnnCommand.ExecuteNonQuery()
                    cnnCommand.CommandTimeout = 30
                Catch ex As Exception
                    MsgBox("Error " & ex.Message(), MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Tortebex-Track")
                    ' If the delete fails, nothing is inserted. The Finally block still closes
                    ' Excel and the connection and restores the culture.
                    Exit Sub
                End Try

                ' Same block-reading loop as the update branch. intContador is still 0 here
                ' because only one branch runs.
                Do
                    If intContador = 0 Then
                        intContador = pgbProgreso.Minimum
                        intMaxContador = pgbProgreso.Maximum
                        pgbProgreso.Value = intContador
                        lngIniCiclo = 0
                    Else
                        intContador = pgbProgreso.Value
                    End If
                    intRegsRestantes = 999
                    If intMaxContador < intContador + intRegsRestantes Then
                        intRegsRestantes = intMaxContador - intContador
                    End If
                    varArray = excHoja.Range("B" & intContador, "BK" & (intContador + intRegsRestantes)).Value
                    Dim ubVarArray As Integer = UBound(varArray)
                    ' Each row is inserted directly, because the table was emptied above.
                    For i = 1 To ubVarArray
                        'ALTA
                        Dim datBieV_FechaInv = mdlFunciones.pfFechaSQL(CDate(IIf(IsDate(varArray(i, 24)), varArray(i, 24), "05-12-2015")))
                        Dim datBieC_Fecha_Adquisicion = mdlFunciones.pfFechaSQL(CDate(IIf(IsDate(varArray(i, 4)), varArray(i, 4), "05-12-2015")))

                        Try
                            lngIniCiclo = lngIniCiclo + 1
                            ' Column list identical to the one in the update branch. It must stay
                            ' aligned with the VALUES list that follows it.
                            strSQL = "INSERT INTO tblBien ("
                            strSQL = strSQL & " bieC_Cons_Original"
                            strSQL = strSQL & ", bieC_Cia"
                            strSQL = strSQL & ", bieC_No_Activo_SOLOMON"
                            strSQL = strSQL & ", bieC_Fecha_Adquisicion"
                            strSQL = strSQL & ", bieC_CentroCostos"
                            strSQL = strSQL & ", bieC_Codigo_Equipo"
                            strSQL = strSQL & ", bieC_Serie"
                            strSQL = strSQL & ", bieC_Status_Baja"
                            strSQL = strSQL & ", bieC_Fecha_Baja"
                            strSQL = strSQL & ", bieC_Factura"
                            strSQL = strSQL & ", bieC_Meses_de_Vida"
                            strSQL = strSQL & ", bieC_Status_Activo"
                            strSQL = strSQL & ", bieC_Tipo_Dep"
                            strSQL = strSQL & ", bieC_Fecha_Inicio_Dep"
                            strSQL = strSQL & ", bieC_Porc_Dep"
                            strSQL = strSQL & ", bieC_Clase_Activo"
                            strSQL = strSQL & ", bieC_MOI"
                            strSQL = strSQL & ", bieC_Dep_Mens"
                            strSQL = strSQL & ", bieC_Dep_Anual"
                            strSQL = strSQL & ", bieC_Dep_Acumulada"
                            strSQL = strSQL & ", bieC_Valor_Libros"
                            strSQL = strSQL & ", bieCN_Tipo_Concil"
                            strSQL = strSQL & ", bieF_Cons"
                            strSQL = strSQL & ", bieF_Fecha_Inventario"
                            strSQL = strSQL & ", bieF_Nombre_Usuario"
                            strSQL = strSQL & ", bieF_Puesto"
                            strSQL = strSQL & ", bieF_Area"
                            strSQL = strSQL & ", bieF_Empresa"
                            strSQL = strSQL & ", bieF_Ubicacion"
                            strSQL = strSQL & ", bieF_Clave_Region"
                            strSQL = strSQL & ", bieF_No_Edificio"
                            strSQL = strSQL & ", bieF_Piso"
                            strSQL = strSQL & ", bieF_Centro_Costos"
                            strSQL = strSQL & ", bieF_No_Empleado"
                            strSQL = strSQL & ", bieF_No_Extension"
                            strSQL = strSQL & ", bieF_No_Estacion"
                            strSQL = strSQL & ", bieF_Placa_Anterior"
                            strSQL = strSQL & ", bieF_Etiq_Provisional"
                            strSQL = strSQL & ", bieF_Tag"
                            strSQL = strSQL & ", bieF_Descripcion"
                            strSQL = strSQL & ", bieF_Marca"
                            strSQL = strSQL & ", bieF_Modelo"
                            strSQL = strSQL & ", bieF_Estado_Conserv"
                            strSQL = strSQL & ", bieF_Tipo_Usuario"
                            strSQL = strSQL & ", bieF_Observ"
                            strSQL = strSQL & ", bieF_No_Folio_Resguardo"
                            strSQL = strSQL & ", bieF_Restringido"
                            strSQL = strSQL & ", bieF_TipoEqmto"
                            strSQL = strSQL & ", bieC_IniGtia"
                            strSQL = strSQL & ", bieC_FinGtia"
                            strSQL = strSQL & ", bieC_Fecha1"
                            strSQL = strSQL & ", bieC_Fecha2"
                            strSQL = strSQL & ", bieC_Var1"
                            strSQL = strSQL & ", bieC_Var2"
                            strSQL = strSQL & ", bieC_bigint1"
                            strSQL = strSQL & ", bieC_bigint2"
                            strSQL = strSQL & ", bieC_Num1"
                            strSQL = strSQL & ", bieC_Num2"
                            strSQL = strSQL & ") VALUES ("

                            ' Some truncation widths in this branch differ from the update branch:
                            ' array columns 3, 10, 38 and 44 keep up to 50 characters here. Keep
                            ' each branch in step with the column sizes if a width changes.
                            strSQL = strSQL & " '" & Mid(mdlFunciones.pfVerifStr(varArray(i, 1)), 1, 10) & "'" '2'
                            strSQL = strSQL & ", " & Val(varArray(i, 2)) & ""
                            strSQL = strSQL & ", '" & Mid(mdlFunciones.pfVerifStr(varArray(i, 3)), 1, 50) & "'" '4'
                            strSQL = strSQL & ", " & mdlFunciones.pfFechaSQL(CDate(IIf(IsDate(varArray(i, 4)), varArray(i, 4), "01-01-1900"))) & ""
                            strSQL = strSQL & ", '" & Mid(mdlFunciones.pfVerifStr(varArray(i, 5)), 1, 25) & "'" '6'
                            strSQL = strSQL & ", '" & Mid(mdlFunciones.pfVerifStr(varArray(i, 6)), 1, 50) & "'"
                            strSQL = strSQL & ", '" & Mid(mdlFunciones.pfVerifStr(varArray(i, 7)), 1, 25) & "'"
                            strSQL = strSQL & ", '" & Mid(mdlFunciones.pfVerifStr(varArray(i, 8)), 1, 2) & "'" '10'
                            strSQL = strSQL & ", " & mdlFunciones.pfFechaSQL(CDate(IIf(IsDate(varArray(i, 9)), varArray(i, 9), "01-01-1900"))) & ""
                            strSQL = strSQL & ", '" & Mid(mdlFunciones.pfVerifStr(varArray(i, 10)), 1, 50) & "'" '12'
                            strSQL = strSQL & ", " & Val(varArray(i, 11)) & ""
                            strSQL = strSQL & ", '" & Mid(mdlFunciones.pfVerifStr(varArray(i, 12)), 1, 2) & "'"
                            strSQL = strSQL & ", '" & Mid(mdlFunciones.pfVerifStr(varArray(i, 13)), 1, 2) & "'" '15'
                            strSQL = strSQL & ", " & mdlFunciones.pfFechaSQL(CDate(IIf(IsDate(varArray(i, 14)), varArray(i, 14), "01-01-1900"))) & ""
                            strSQL = strSQL & ", " & Val(varArray(i, 15)) & ""
                            strSQL = strSQL & ", " & Val(varArray(i, 16)) & ""
                            strSQL = strSQL & ", " & Val(varArray(i, 17)) & ""
                            strSQL = strSQL & ", " & Val(varArray(i, 18)) & "" '21'
                            strSQL = strSQL & ", " & Val(varArray(i, 19)) & ""
                            strSQL = strSQL & ", " & Val(varArray(i, 20)) & ""
                            strSQL = strSQL & ", " & Val(varArray(i, 21)) & ""
                            strSQL = strSQL & ", " & Val(varArray(i, 22)) & ""
                            strSQL = strSQL & ", " & Val(varArray(i, 23)) & ""

                            ' An invalid inventory date falls back to a different literal than the
                            ' other dates in this branch and in the update branch.
                            strSQL = strSQL & ", " & mdlFunciones.pfFechaSQL(CDate(IIf(IsDate(varArray(i, 24)), varArray(i, 24), "05-12-2015"))) & ""
                            strSQL = strSQL & ", '" & Mid(mdlFunciones.pfVerifStr(varArray(i, 25)), 1, 100) & "'" '26'
                            strSQL = strSQL & ", '" & Mid(mdlFunciones.pfVerifStr(varArray(i, 26)), 1, 100) & "'"
                            strSQL = strSQL & ", '" & Mid(mdlFunciones.pfVerifStr(varArray(i, 27)), 1, 100) & "'"
                            strSQL = strSQL & ", '" & Mid(mdlFunciones.pfVerifStr(varArray(i, 28)), 1, 50) & "'"
                            strSQL = strSQL & ", '" & Mid(mdlFunciones.pfVerifStr(varArray(i, 29)), 1, 100) & "'"
                            strSQL = strSQL & ", '" & Mid(mdlFunciones.pfVerifStr(varArray(i, 30)), 1, 50) & "'" '32'
                            ' Building number written here as quoted text of up to 50 characters,
                            ' not as a Val number.
                            strSQL = strSQL & ", '" & Mid(mdlFunciones.pfVerifStr(varArray(i, 31)), 1, 50) & "'" '33'
                            strSQL = strSQL & ", '" & Mid(mdlFunciones.pfVerifStr(varArray(i, 32)), 1, 10) & "'" '37'
                            strSQL = strSQL & ", '" & Mid(mdlFunciones.pfVerifStr(varArray(i, 33)), 1, 10) & "'"
                            strSQL = strSQL & ", '" & Mid(mdlFunciones.pfVerifStr(varArray(i, 34)), 1, 10) & "'"
                            strSQL = strSQL & ", '" & Mid(mdlFunciones.pfVerifStr(varArray(i, 35)), 1, 25) & "'"
                            strSQL = strSQL & ", '" & Mid(mdlFunciones.pfVerifStr(varArray(i, 36)), 1, 40) & "'"
                            strSQL = strSQL & ", '" & Mid(mdlFunciones.pfVerifStr(varArray(i, 37)), 1, 20) & "'"
                            strSQL = strSQL & ", '" & Mid(mdlFunciones.pfVerifStr(varArray(i, 38)), 1, 50) & "'"
                            strSQL = strSQL & ", '" & Mid(mdlFunciones.pfVerifStr(varArray(i, 39)), 1, 15) & "'"
                            strSQL = strSQL & ", '" & Mid(mdlFunciones.pfVerifStr(varArray(i, 40)), 1, 250) & "'"
                            strSQL = strSQL & ", '" & Mid(mdlFunciones.pfVerifStr(varArray(i, 41)), 1, 50) & "'"
                            strSQL = strSQL & ", '" & Mid(mdlFunciones.pfVerifStr(varArray(i, 42)), 1, 50) & "'"
                            strSQL = strSQL & ", '" & Mid(mdlFunciones.pfVerifStr(varArray(i, 43)), 1, 12) & "'"
                            strSQL = strSQL & ", '" & Mid(mdlFunciones.pfVerifStr(varArray(i, 44)), 1, 50) & "'" '50'
                            strSQL = strSQL & ", '" & Mid(mdlFunciones.pfVerifStr(varArray(i, 45)), 1, 150) & "'"
                            strSQL = strSQL & ", '" & Mid(mdlFunciones.pfVerifStr(varArray(i, 46)), 1, 10) & "'"
                            ' Restricted flag forced to 'False', as in the other branch.
                            strSQL = strSQL & ", '" & "False" & "'"

                            strSQL = strSQL & ", '" & Mid(mdlFunciones.pfVerifStr(varArray(i, 47)), 1, 50) & "'" '54'
                            strSQL = strSQL & ", " & mdlFunciones.pfFechaSQL(CDate(IIf(IsDate(varArray(i, 48)), varArray(i, 48), "01-01-1900"))) & ""
                            strSQL = strSQL & ", " & mdlFunciones.pfFechaSQL(CDate(IIf(IsDate(varArray(i, 49)), varArray(i, 49), "01-01-1900"))) & ""

                            ' Creation-time stamps, evaluated separately for each inserted row.
                            strSQL = strSQL & ", " & mdlFunciones.pfFechaSQL(Now) & "" '56'
                            strSQL = strSQL & ", " & mdlFunciones.pfFechaSQL(Now) & "" '57'
                            strSQL = strSQL & ", '','',0,0,0,0 "

                            strSQL = strSQL & ")"
                            ' The status label shows array column 54 (sheet column BC) for the
                            ' current row.
                            lblStatus.Text = "Insertando Registros... " & vbCrLf & "(" & mdlFunciones.pfVerifStr(varArray(i, 54)) & ")"
                            cnnCommand.CommandText = strSQL
                            ' A duplicate-key or conversion error on one row goes to the Catch
                            ' below and does not stop the import.
                            cnnCommand.ExecuteNonQuery()
                            '**************************************************************************************************************************************************
                            '**************************************************************************************************************************************************
                            '**************************************************************************************************************************************************

                        Catch ex As Exception
                            ' Shows the error for this row and moves on to the next row.
                            MsgBox(ex.Message)
                        End Try
                        ' Same 1-based progress text as the update branch, computed before the
                        ' increment.
                        lblProgreso.Text = pgbProgreso.Value - (pgbProgreso.Minimum - 1) & " de " & pgbProgreso.Maximum - (pgbProgreso.Minimum - 1) & " registros."
                        Try
                            ' The increment both tracks progress and sets where the next block
                            ' starts. The overflow on the last row is ignored.
                            pgbProgreso.Value += 1
                        Catch ex As Exception
                            'No hacer nada
                        End Try
                        ' Keeps the window responsive while rows are inserted.
                        Application.DoEvents()
                    Next

                Loop Until intContador + intRegsRestantes >= intMaxContador


            End If
            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            lfCargarCatalogos()
            ' Reached after either branch finishes. lfCargarCatalogos reloads the catalogs, and
            ' the completion message is shown even when individual rows failed.
            Dim strMessage As String
            ' Reads the language from the per-user application settings stored by VB's GetSetting,
            ' defaulting to "ESPANOL".
            strMessage = GetSetting("ControldeActivos", "General", "idioma", "ESPANOL")
            Dim oRes As String
            oRes = "El proceso ha terminado exitosamente."
            ' Only the exact value "INGLES" switches the message to English. Any other value keeps
            ' Spanish.
            If strMessage = "INGLES" Then
                oRes = "This process has finished correctly"
            End If
            MsgBox(oRes, MsgBoxStyle.Information, "Importar DB")

        End If

        Finally
        ' The Finally block runs on every exit: normal end, Cancel, delete failure, a False check
        ' and uncaught exceptions.
        If cnn IsNot Nothing Then cnn.Close()
        cnn = Nothing
        ' Passing False closes the workbook without saving, so the source file is never modified.
        If excLibro IsNot Nothing Then excLibro.Close(False)
        excApp.Quit()

        ' Drops this method's references to the Excel objects after Quit.
        excHoja = Nothing
        excLibro = Nothing
        excApp = Nothing
        System.Threading.Thread.CurrentThread.CurrentCulture = objCultura
        End Try

    End Sub


End Class
