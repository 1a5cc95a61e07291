' Loads fixed-asset records from an Excel workbook into a grid, then inserts each grid row into
' tblBien. The user picks a file, and the import opens the first worksheet through Excel interop.
' It finds the "CONSECUTIVO" header in column B and the first blank cell below it, asks for
' confirmation, and stores the first and last data rows as the progress bar's Minimum and Maximum.
' Both the import loop and the save loop use those bounds. The grid's 50 columns, the import's
' cell indexes and the INSERT's column list share one order, so they must change together.
Imports Microsoft.Office.Interop
Imports excel = Microsoft.Office.Interop.Excel
Public Class frmBienesAltasMasivas
    ''' <summary>
    ''' Fills dgrdBienes from the workbook at pstrRuta. Grid cell n comes from worksheet column n
    ''' counted from B, so B goes to cell 1, while cell 0 gets a generated consecutive id. Text is
    ''' cut to the field length, numbers go through Val, and anything that is not a date becomes a
    ''' fixed default date.
    ''' </summary>
    Private Sub lfImportar(pstrRuta As String)
        Dim xlApplication As New excel.Application
        Dim xlWorkBook As excel.Workbook
        Dim xlWorkSheet As excel.Worksheet
        ' Next id to assign. It is seeded from pfLastReg on the first block and incremented once
        ' per imported row.
        Dim lngConsecutivo As Long = 0
        Dim lngProgresoInicio As Long
        Dim lngProgresoFinal As Long
        Dim xlValues(,) As Object

        Try
            xlWorkBook = xlApplication.Workbooks.Open(pstrRuta)
            ' Only the first worksheet is read, whatever other sheets the workbook has.
            xlWorkSheet = xlWorkBook.Worksheets(1)

            ' The grid is cleared before validation, so answering No to the confirmation leaves it
            ' empty.
            dgrdBienes.Rows.Clear()
            ' Besides asking the user, this call sets pgbProgreso.Minimum and Maximum to the first
            ' and last data rows, and the whole loop below depends on them.
            If lfVerificaSiContinuar(xlWorkSheet) = True Then

                ' Each pass reads up to 100 sheet rows in one Range call rather than cell by cell.
                ' Example with Minimum 5 and Maximum 250: rows 5-104, then 105-204, then 205-250
                ' (46 rows). That is 246 grid rows, which equals 250-5+1, so the loop stops.
                Do
                    ' lngProgresoInicio starts at 0 and is never 0 again afterwards, because
                    ' Minimum is at least the header row plus one. This branch therefore runs only
                    ' on the first pass.
                    If lngProgresoInicio = 0 Then
                        'Primera Iteracion.
                        lngProgresoInicio = pgbProgreso.Minimum
                        lngProgresoFinal = pgbProgreso.Maximum
                        pgbProgreso.Value = lngProgresoInicio
                        ' Ids continue after the value pfLastReg returns for tblBien.bieIdBien, so
                        ' imported rows follow the existing ones.
                        lngConsecutivo = pfLastReg("tblBien", "bieIdBien") + 1
                    Else
                        ' On later passes the block starts where the progress bar stopped, since
                        ' Value advances once per imported row.
                        lngProgresoInicio = pgbProgreso.Value
                    End If
                    ' Lets the form repaint once per block; the click handler disables the buttons
                    ' so this cannot re-enter the import.
                    Application.DoEvents()
                    Dim lngDifProgreso As Long
                    ' A difference of 99 makes a 100-row block. It is shortened on the last block
                    ' so the range ends exactly at the last data row.
                    lngDifProgreso = 99
                    If lngProgresoFinal < (lngProgresoInicio + lngDifProgreso) Then
                        lngDifProgreso = lngProgresoFinal - lngProgresoInicio
                    End If
                    ' Columns B through BK come back as a 1-based two-dimensional array of values,
                    ' first index row and second index column. Only columns 1 to 49 (B to AX) are
                    ' used below.
                    xlValues = xlWorkSheet.Range("B" & lngProgresoInicio, "BK" & lngProgresoInicio + lngDifProgreso).Value
                    ' UBound gives the row count of the block, 100 or fewer on the last one.
                    For i As Integer = 1 To UBound(xlValues)
                        Dim r As DataGridViewRow
                        dgrdBienes.Rows.Add()
                        ' The row just added is always the last one, because user-added rows are
                        ' turned off in lfCargarColumnas.
                        r = dgrdBienes.Rows(dgrdBienes.RowCount - 1)
                        r.Cells(0).Value = lngConsecutivo
                        ' Text fields are cut to the same lengths that lfAgregarTexto applies
                        ' again when saving. With the apostrophe appended here, a 10-character
                        ' value becomes 11 characters and is cut back to 10 on save.
                        r.Cells(1).Value = Mid(pfVerifStr(xlValues(i, 1)), 1, 10) & "'"
                        ' Numeric fields are stored in the grid as the string form of Val, so text
                        ' with no leading number becomes "0". Saving applies Val again to produce
                        ' the SQL literal.
                        r.Cells(2).Value = Val(xlValues(i, 2)) & ""
                        r.Cells(3).Value = Mid(pfVerifStr(xlValues(i, 3)), 1, 15) & "'"
                        r.Cells(4).Value = IIf(IsDate(xlValues(i, 4)), xlValues(i, 4), "01-01-1900")
                        ' Cells that aren't dates take 01-01-1900; saving formats the date with pfFechaSQL.
                        r.Cells(5).Value = Mid(pfVerifStr(xlValues(i, 5)), 1, 25) & "'"
                        r.Cells(6).Value = Mid(pfVerifStr(xlValues(i, 6)), 1, 50) & "'"
                        r.Cells(7).Value = Mid(pfVerifStr(xlValues(i, 7)), 1, 25) & "'"
                        r.Cells(8).Value = Mid(pfVerifStr(xlValues(i, 8)), 1, 2) & "'"
                        r.Cells(9).Value = IIf(IsDate(xlValues(i, 9)), xlValues(i, 9), "01-01-1900")
                        r.Cells(10).Value = Mid(pfVerifStr(xlValues(i, 10)), 1, 15) & "'"
                        r.Cells(11).Value = Val(xlValues(i, 11)) & ""
                        r.Cells(12).Value = Mid(pfVerifStr(xlValues(i, 12)), 1, 2) & "'"
                        r.Cells(13).Value = Mid(pfVerifStr(xlValues(i, 13)), 1, 2) & "'"
                        r.Cells(14).Value = IIf(IsDate(xlValues(i, 14)), xlValues(i, 14), "01-01-1900")
                        r.Cells(15).Value = Val(xlValues(i, 15)) & ""
                        r.Cells(16).Value = Val(xlValues(i, 16)) & ""
                        r.Cells(17).Value = Val(xlValues(i, 17)) & ""
                        r.Cells(18).Value = Val(xlValues(i, 18)) & ""
                        r.Cells(19).Value = Val(xlValues(i, 19)) & ""
                        r.Cells(20).Value = Val(xlValues(i, 20)) & ""
                        r.Cells(21).Value = Val(xlValues(i, 21)) & ""
                        r.Cells(22).Value = Val(xlValues(i, 22)) & ""
                        r.Cells(23).Value = Val(xlValues(i, 23)) & ""
                        r.Cells(24).Value = IIf(IsDate(xlValues(i, 24)), xlValues(i, 24), "01-01-1900")
                        r.Cells(25).Value = Mid(pfVerifStr(xlValues(i, 25)), 1, 100) & "'"
                        r.Cells(26).Value = Mid(pfVerifStr(xlValues(i, 26)), 1, 100) & "'"
                        r.Cells(27).Value = Mid(pfVerifStr(xlValues(i, 27)), 1, 100) & "'"
                        r.Cells(28).Value = Mid(pfVerifStr(xlValues(i, 28)), 1, 50) & "'"
                        r.Cells(29).Value = Mid(pfVerifStr(xlValues(i, 29)), 1, 100) & "'"
                        r.Cells(30).Value = Mid(pfVerifStr(xlValues(i, 30)), 1, 50) & "'"
                        r.Cells(31).Value = Val(xlValues(i, 31)) & ""
                        r.Cells(32).Value = Mid(pfVerifStr(xlValues(i, 32)), 1, 10) & "'"
                        r.Cells(33).Value = Mid(pfVerifStr(xlValues(i, 33)), 1, 10) & "'"
                        r.Cells(34).Value = Mid(pfVerifStr(xlValues(i, 34)), 1, 10) & "'"
                        r.Cells(35).Value = Mid(pfVerifStr(xlValues(i, 35)), 1, 25) & "'"
                        r.Cells(36).Value = Mid(pfVerifStr(xlValues(i, 36)), 1, 40) & "'"
                        r.Cells(37).Value = Mid(pfVerifStr(xlValues(i, 37)), 1, 20) & "'"
                        r.Cells(38).Value = Mid(pfVerifStr(xlValues(i, 38)), 1, 12) & "'"
                        r.Cells(39).Value = Mid(pfVerifStr(xlValues(i, 39)), 1, 15) & "'"
                        r.Cells(40).Value = Mid(pfVerifStr(xlValues(i, 40)), 1, 250) & "'"
                        r.Cells(41).Value = Mid(pfVerifStr(xlValues(i, 41)), 1, 50) & "'"
                        r.Cells(42).Value = Mid(pfVerifStr(xlValues(i, 42)), 1, 50) & "'"
                        r.Cells(43).Value = Mid(pfVerifStr(xlValues(i, 43)), 1, 12) & "'"
                        r.Cells(44).Value = Mid(pfVerifStr(xlValues(i, 44)), 1, 15) & "'"
                        r.Cells(45).Value = Mid(pfVerifStr(xlValues(i, 45)), 1, 150) & "'"
                        r.Cells(46).Value = Mid(pfVerifStr(xlValues(i, 46)), 1, 10) & "'"
                        r.Cells(47).Value = Mid(pfVerifStr(xlValues(i, 47)), 1, 50) & "'"
                        r.Cells(48).Value = IIf(IsDate(xlValues(i, 48)), xlValues(i, 48), "01-01-1900")
                        r.Cells(49).Value = IIf(IsDate(xlValues(i, 49)), xlValues(i, 49), "01-01-1900")
                        ' Shows a 1-based position. For example, with Minimum 5 and Value 7 it
                        ' reads 3, and with Maximum 250 the total reads 246.
                        lblProgreso.Text = "Importando registro " & pgbProgreso.Value - (pgbProgreso.Minimum - 1) & " de " & pgbProgreso.Maximum - (pgbProgreso.Minimum - 1) & " registros."
                        ' On the last row Value is already Maximum, so += 1 throws and is
                        ' swallowed. Value stays at Maximum.
                        ' lngConsecutivo is incremented before that.
                        Try
                            lngConsecutivo = lngConsecutivo + 1
                            pgbProgreso.Value += 1
                        Catch ex As Exception

                        End Try
                    Next
                Loop While dgrdBienes.RowCount < lngProgresoFinal - pgbProgreso.Minimum + 1

                ' Reached only after the loop has filled as many grid rows as the confirmed record
                ' count.
                MsgBox("El proceso ha terminado exitosamente.", MsgBoxStyle.Information, "Alta Masiva de Bienes")
                ' Saving becomes possible only here; the import click handler disabled it
                ' beforehand.
                cmdAceptar.Enabled = True

            End If
            ' Close and Quit are each wrapped separately so a failure in one still lets the other
            ' run. The workbook is closed without saving.
            Try
                xlWorkBook.Close(False)
            Catch ex As Exception

            End Try
            Try
                xlApplication.Quit()
            Catch ex As Exception

            End Try

            ' Releases the form's references to the interop objects once Excel has been told to
            ' quit.
            xlWorkSheet = Nothing
            xlWorkBook = Nothing
            xlApplication = Nothing
        Catch ex As Exception
            ' Error path: any exception above, including one raised inside lfVerificaSiContinuar,
            ' lands here. Excel is shut down before the message so it does not stay open in the
            ' background.
            Try
                If xlWorkBook IsNot Nothing Then xlWorkBook.Close(False)
            Catch exCierre As Exception

            End Try
            Try
                If xlApplication IsNot Nothing Then xlApplication.Quit()
            Catch exCierre As Exception

            End Try
            ' After the error message the grid may hold a partial import, but cmdAceptar stays
            ' disabled.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Alta Masiva de Bienes")
        End Try
    End Sub
    ''' <summary>
    ''' Inserts every grid row into tblBien over one connection and one reused SqlCommand. Text
    ''' values go in as parameters, while numbers and dates are concatenated into the SQL text.
    ''' </summary>
    Private Sub lfGuardarRegistrosEncontrados()
        Dim lngProgresoInicio As Long
        Dim lngProgresoFinal As Long
        Dim cnAlta As SqlClient.SqlConnection
        Dim cmdAlta As New SqlClient.SqlCommand
        Dim strSQL As String = ""
        Dim r As DataGridViewRow

        ' The connection is opened outside the Try, so the Finally that closes it only covers
        ' failures that happen after Open succeeds.
        cnAlta = pfAbrirConexionEx()
        cnAlta.Open()
        cmdAlta.CommandType = CommandType.Text
        cmdAlta.Connection = cnAlta

        lngProgresoInicio = 0
        ' Reuses the bounds set by lfVerificaSiContinuar; after a full import the grid row count
        ' equals Maximum-Minimum+1, so the bar advances exactly once per row.
        lngProgresoInicio = pgbProgreso.Minimum
        lngProgresoFinal = pgbProgreso.Maximum
        pgbProgreso.Value = lngProgresoInicio

        Try
        ' If pfExecQuery throws for any row, the loop stops, the Finally closes the connection and
        ' the exception goes to cmdAceptar_Click. Rows inserted before it remain in tblBien.
        For Each r In dgrdBienes.Rows
            ' The command is shared across rows, so the previous row's parameters must be removed
            ' before new ones with the same names are added.
            cmdAlta.Parameters.Clear()
            strSQL = "INSERT INTO tblBien ("
            strSQL &= "bieIdBien"
            strSQL &= ", bieC_Cons_Original"
            strSQL &= ", bieC_Cia"
            strSQL &= ", bieC_No_Activo_SOLOMON"
            strSQL &= ", bieC_Fecha_Adquisicion"
            strSQL &= ", bieC_CentroCostos"
            strSQL &= ", bieC_Codigo_Equipo"
            strSQL &= ", bieC_Serie"
            strSQL &= ", bieC_Status_Baja"
            strSQL &= ", bieC_Fecha_Baja"
            strSQL &= ", bieC_Factura"
            strSQL &= ", bieC_Meses_de_Vida"
            strSQL &= ", bieC_Status_Activo"
            strSQL &= ", bieC_Tipo_Dep"
            strSQL &= ", bieC_Fecha_Inicio_Dep"
            strSQL &= ", bieC_Porc_Dep"
            strSQL &= ", bieC_Clase_Activo"
            strSQL &= ", bieC_MOI"
            strSQL &= ", bieC_Dep_Mens"
            strSQL &= ", bieC_Dep_Anual"
            strSQL &= ", bieC_Dep_Acumulada"
            strSQL &= ", bieC_Valor_Libros"
            strSQL &= ", bieCN_Tipo_Concil"
            strSQL &= ", bieF_Cons"
            strSQL &= ", bieF_Fecha_Inventario"
            strSQL &= ", bieF_Nombre_Usuario"
            strSQL &= ", bieF_Puesto"
            strSQL &= ", bieF_Area"
            strSQL &= ", bieF_Empresa"
            strSQL &= ", bieF_Ubicacion"
            strSQL &= ", bieF_Clave_Region"
            strSQL &= ", bieF_No_Edificio"
            strSQL &= ", bieF_Piso"
            strSQL &= ", bieF_Centro_Costos"
            strSQL &= ", bieF_No_Empleado"
            strSQL &= ", bieF_No_Extension"
            strSQL &= ", bieF_No_Estacion"
            strSQL &= ", bieF_Placa_Anterior"
            strSQL &= ", bieF_Etiq_Provisional"
            strSQL &= ", bieF_Tag"
            strSQL &= ", bieF_Descripcion"
            strSQL &= ", bieF_Marca"
            strSQL &= ", bieF_Modelo"
            strSQL &= ", bieF_Estado_Conserv"
            strSQL &= ", bieF_Tipo_Usuario"
            strSQL &= ", bieF_Observ"
            strSQL &= ", bieF_No_Folio_Resguardo"
            strSQL &= ", bieF_Restringido"
            strSQL &= ", bieF_TipoEqmto"
            strSQL &= ", bieC_IniGtia"
            strSQL &= ", bieC_FinGtia"
            strSQL &= ", bieC_Fecha1"
            strSQL &= ", bieC_Fecha2"
            strSQL &= ", bieC_Var1"
            strSQL &= ", bieC_Var2"
            strSQL &= ", bieC_bigint1"
            strSQL &= ", bieC_bigint2"
            strSQL &= ", bieC_Num1"
            strSQL &= ", bieC_Num2"
            strSQL &= ") VALUES ("
            ' The id and the other numeric fields are written as literals built with Val, so each
            ' value reaches SQL as a number.
            strSQL &= "" & Val(r.Cells(0).Value) & ""
            strSQL &= ", @c1"
            ' The parameter name carries the grid cell index, making @c1 the value of cell 1. Each
            ' text parameter is added right after its placeholder is appended.
            lfAgregarTexto(cmdAlta, "@c1", r.Cells(1).Value, 10)
            strSQL &= ", " & Val(r.Cells(2).Value)
            strSQL &= ", @c3"
            lfAgregarTexto(cmdAlta, "@c3", r.Cells(3).Value, 15)
            ' Dates are checked again because the grid cells are editable. A cell that no longer
            ' parses gets the same default date the import uses.
            strSQL &= ", " & pfFechaSQL(IIf(IsDate(r.Cells(4).Value), r.Cells(4).Value, "01-01-1900"))
            strSQL &= ", @c5"
            lfAgregarTexto(cmdAlta, "@c5", r.Cells(5).Value, 25)
            strSQL &= ", @c6"
            lfAgregarTexto(cmdAlta, "@c6", r.Cells(6).Value, 50)
            strSQL &= ", @c7"
            lfAgregarTexto(cmdAlta, "@c7", r.Cells(7).Value, 25)
            strSQL &= ", @c8"
            lfAgregarTexto(cmdAlta, "@c8", r.Cells(8).Value, 2)
            strSQL &= ", " & pfFechaSQL(IIf(IsDate(r.Cells(9).Value), r.Cells(9).Value, "01-01-1900"))
            strSQL &= ", @c10"
            lfAgregarTexto(cmdAlta, "@c10", r.Cells(10).Value, 15)
            strSQL &= ", " & Val(r.Cells(11).Value)
            strSQL &= ", @c12"
            lfAgregarTexto(cmdAlta, "@c12", r.Cells(12).Value, 2)
            strSQL &= ", @c13"
            lfAgregarTexto(cmdAlta, "@c13", r.Cells(13).Value, 2)
            strSQL &= ", " & pfFechaSQL(IIf(IsDate(r.Cells(14).Value), r.Cells(14).Value, "01-01-1900"))
            strSQL &= ", " & Val(r.Cells(15).Value)
            strSQL &= ", " & Val(r.Cells(16).Value)
            strSQL &= ", " & Val(r.Cells(17).Value)
            strSQL &= ", " & Val(r.Cells(18).Value)
            strSQL &= ", " & Val(r.Cells(19).Value)
            strSQL &= ", " & Val(r.Cells(20).Value)
            strSQL &= ", " & Val(r.Cells(21).Value)
            strSQL &= ", " & Val(r.Cells(22).Value)
            strSQL &= ", " & Val(r.Cells(23).Value)
            strSQL &= ", " & pfFechaSQL(IIf(IsDate(r.Cells(24).Value), r.Cells(24).Value, "01-01-1900"))
            strSQL &= ", @c25"
            lfAgregarTexto(cmdAlta, "@c25", r.Cells(25).Value, 100)
            strSQL &= ", @c26"
            lfAgregarTexto(cmdAlta, "@c26", r.Cells(26).Value, 100)
            strSQL &= ", @c27"
            lfAgregarTexto(cmdAlta, "@c27", r.Cells(27).Value, 100)
            strSQL &= ", @c28"
            lfAgregarTexto(cmdAlta, "@c28", r.Cells(28).Value, 50)
            strSQL &= ", @c29"
            lfAgregarTexto(cmdAlta, "@c29", r.Cells(29).Value, 100)
            strSQL &= ", @c30"
            lfAgregarTexto(cmdAlta, "@c30", r.Cells(30).Value, 50)
            strSQL &= ", " & Val(r.Cells(31).Value)
            strSQL &= ", @c32"
            lfAgregarTexto(cmdAlta, "@c32", r.Cells(32).Value, 10)
            strSQL &= ", @c33"
            lfAgregarTexto(cmdAlta, "@c33", r.Cells(33).Value, 10)
            strSQL &= ", @c34"
            lfAgregarTexto(cmdAlta, "@c34", r.Cells(34).Value, 10)
            strSQL &= ", @c35"
            lfAgregarTexto(cmdAlta, "@c35", r.Cells(35).Value, 25)
            strSQL &= ", @c36"
            lfAgregarTexto(cmdAlta, "@c36", r.Cells(36).Value, 40)
            strSQL &= ", @c37"
            lfAgregarTexto(cmdAlta, "@c37", r.Cells(37).Value, 20)
            strSQL &= ", @c38"
            lfAgregarTexto(cmdAlta, "@c38", r.Cells(38).Value, 12)
            strSQL &= ", @c39"
            lfAgregarTexto(cmdAlta, "@c39", r.Cells(39).Value, 15)
            strSQL &= ", @c40"
            lfAgregarTexto(cmdAlta, "@c40", r.Cells(40).Value, 250)
            strSQL &= ", @c41"
            lfAgregarTexto(cmdAlta, "@c41", r.Cells(41).Value, 50)
            strSQL &= ", @c42"
            lfAgregarTexto(cmdAlta, "@c42", r.Cells(42).Value, 50)
            strSQL &= ", @c43"
            lfAgregarTexto(cmdAlta, "@c43", r.Cells(43).Value, 12)
            strSQL &= ", @c44"
            lfAgregarTexto(cmdAlta, "@c44", r.Cells(44).Value, 15)
            strSQL &= ", @c45"
            lfAgregarTexto(cmdAlta, "@c45", r.Cells(45).Value, 150)
            strSQL &= ", @c46"
            lfAgregarTexto(cmdAlta, "@c46", r.Cells(46).Value, 10)
            ' bieF_Restringido gets the constant 'False' for every imported asset; it has no grid
            ' column.
            strSQL &= ", 'False'"
            ' Cell 47 follows the constant because bieF_TipoEqmto comes after bieF_Restringido in
            ' the column list.
            strSQL &= ", @c47"
            lfAgregarTexto(cmdAlta, "@c47", r.Cells(47).Value, 50)
            strSQL &= ", " & pfFechaSQL(IIf(IsDate(r.Cells(48).Value), r.Cells(48).Value, "01-01-1900"))
            strSQL &= ", " & pfFechaSQL(IIf(IsDate(r.Cells(49).Value), r.Cells(49).Value, "01-01-1900"))
            ' bieC_Fecha1 and bieC_Fecha2 both receive the current time.
            strSQL &= ", " & pfFechaSQL(Now)
            strSQL &= ", " & pfFechaSQL(Now)
            ' Fills bieC_Var1, bieC_Var2, bieC_bigint1, bieC_bigint2, bieC_Num1 and bieC_Num2 with
            ' empty strings and zeros, closing the 59-value list.
            strSQL &= ", '','',0,0,0,0"
            strSQL &= ")"
            ' The label is set before the insert, so it shows the row being written.
            lblProgreso.Text = "Insertando Registro " & pgbProgreso.Value - (pgbProgreso.Minimum - 1) & " de " & pgbProgreso.Maximum - (pgbProgreso.Minimum - 1) & " registros."
            pfExecQuery(strSQL, cmdAlta)
            Try
                pgbProgreso.Value += 1
                ' Repaints every tenth row. For example, with Minimum 5 this happens at Value 15,
                ' 25 and so on. On the last row the += 1 throws, the Catch swallows it, and Value
                ' stays at Maximum.
                If (pgbProgreso.Value - (pgbProgreso.Minimum - 0)) Mod 10 = 0 Then
                    Application.DoEvents()
                End If
            Catch ex As Exception

            End Try
        Next

        MsgBox("El proceso ha terminado exitosamente.", MsgBoxStyle.Information, "Alta Masiva de Bienes")
        Finally
            ' Closes the connection on both success and failure of the loop.
            cnAlta.Close()
        End Try
        cnAlta = Nothing
    End Sub
    ''' <summary>
    ''' Adds a text parameter cut to pintLongitud characters from the start. Its type is inferred by
    ''' AddWithValue from the resulting string.
    ''' </summary>
    Private Sub lfAgregarTexto(pcmd As SqlClient.SqlCommand, pstrNombre As String, pobjValor As Object, pintLongitud As Integer)
        pcmd.Parameters.AddWithValue(pstrNombre, Mid(pfVerifStr(pobjValor), 1, pintLongitud))
    End Sub
    ''' <summary>
    ''' Finds the data rows and asks the user to confirm. On Yes it sets the progress bar bounds to
    ''' those rows and returns True; otherwise it returns False. The bar bounds are left untouched
    ''' on No or on a missing header.
    ''' </summary>
    Private Function lfVerificaSiContinuar(pxlSheet As Microsoft.Office.Interop.Excel.Worksheet) As Boolean
        Dim rngFind As Excel.Range
        Dim Inicio As Long
        Dim Final As Long

        lfVerificaSiContinuar = False
        ' The header cell "CONSECUTIVO" marks where data starts; only column B, down to row 65536,
        ' is searched.
        rngFind = pxlSheet.Range("B1", "B65536").Find("CONSECUTIVO")
        If rngFind Is Nothing Then
            MsgBox("No es un archivo de datos válido.", MsgBoxStyle.Critical, "Alta de Bienes Masivas")
        Else
            Inicio = rngFind.Row + 1
            ' Searches for an empty cell, starting after B65536 so the search wraps to the top of
            ' the range. That finds the first blank at or below Inicio. If no blank is found,
            ' rngFind is Nothing and reading .Row throws, which lfImportar's Catch reports.
            rngFind = pxlSheet.Range("B" & Inicio, "B65536").Find("", After:=pxlSheet.Range("B65536"))
            ' Example: header in row 4 gives Inicio 5, and a first blank at B251 gives Final 250,
            ' which reports 246 records.
            Final = rngFind.Row - 1
            If MsgBox("Se han detectado " & Final - (Inicio - 1) & " registros en el documento. ¿Desea continuar con la importación?", MsgBoxStyle.Question + vbYesNo, "Alta Masiva de Bienes") <> vbNo Then
                lfVerificaSiContinuar = True
                ' Minimum and Maximum hold worksheet row numbers, not counts; the import and save
                ' loops derive counts from them.
                pgbProgreso.Minimum = Inicio
                pgbProgreso.Maximum = Final
                pgbProgreso.Value = Inicio
            End If
        End If

    End Function
    Private Sub lfCargarColumnas()
        dgrdBienes.AutoGenerateColumns = False
        dgrdBienes.AllowUserToAddRows = False
        dgrdBienes.AllowUserToDeleteRows = False
        dgrdBienes.AllowUserToOrderColumns = False
        dgrdBienes.AllowUserToResizeRows = False
        dgrdBienes.Columns.Clear()

        ' Column 0 holds the generated id. It is hidden further down, but it is still saved as
        ' bieIdBien.
        dgrdBienes.Columns.Add("bieIdBien", "IdBien")
        dgrdBienes.Columns.Add("bieC_Cons_Original", "Consecutivo Original")
        dgrdBienes.Columns.Add("bieC_Cia", "Cía.")
        dgrdBienes.Columns.Add("bieC_No_Activo_SOLOMON", "No. Activo SAP")
        dgrdBienes.Columns.Add("bieC_Fecha_Adquisicion", "Fecha Adquisición")
        dgrdBienes.Columns.Add("bieC_CentroCostos", "Centro Costos")
        dgrdBienes.Columns.Add("bieC_Codigo_Equipo", "C. Equipo")
        dgrdBienes.Columns.Add("bieC_Serie", "Serie")
        dgrdBienes.Columns.Add("bieC_Status_Baja", "Status Baja")
        dgrdBienes.Columns.Add("bieC_Fecha_Baja", "Fecha Baja")
        dgrdBienes.Columns.Add("bieC_Factura", "Factura")
        dgrdBienes.Columns.Add("bieC_Meses_de_Vida", "Meses de Vida")
        dgrdBienes.Columns.Add("bieC_Status_Activo", "Status Activo")
        dgrdBienes.Columns.Add("bieC_Tipo_Dep", "Tipo Dep.")
        dgrdBienes.Columns.Add("bieC_Fecha_Inicio_Dep", "Fecha Inicio Dep.")
        dgrdBienes.Columns.Add("bieC_Porc_Dep", "% Dep.")
        dgrdBienes.Columns.Add("bieC_Clase_Activo", "Clase Activo")
        dgrdBienes.Columns.Add("bieC_MOI", "MOI")
        dgrdBienes.Columns.Add("bieC_Dep_Mens", "Dep. Mens")
        dgrdBienes.Columns.Add("bieC_Dep_Anual", "Dep. Anual")
        dgrdBienes.Columns.Add("bieC_Dep_Acumulada", "Dep. Acumulada")
        dgrdBienes.Columns.Add("bieC_Valor_Libros", "Valor en Libros")
        dgrdBienes.Columns.Add("bieCN_Tipo_Concil", "Tipo Conciliacion")
        dgrdBienes.Columns.Add("bieF_Cons", "Consecutivo")
        dgrdBienes.Columns.Add("bieF_Fecha_Inventario", "Fecha Ultimo Inventario")
        dgrdBienes.Columns.Add("bieF_Nombre_Usuario", "Nombre Usuario")
        dgrdBienes.Columns.Add("bieF_Puesto", "Puesto")
        dgrdBienes.Columns.Add("bieF_Area", "Area")
        dgrdBienes.Columns.Add("bieF_Empresa", "Empresa")
        dgrdBienes.Columns.Add("bieF_Ubicacion", "Ubicacion")
        dgrdBienes.Columns.Add("bieF_Clave_Region", "Clave Región")
        dgrdBienes.Columns.Add("bieF_No_Edificio", "No. Edificio")
        dgrdBienes.Columns.Add("bieF_Piso", "Piso")
        dgrdBienes.Columns.Add("bieF_Centro_Costos", "Centro de Costos")
        dgrdBienes.Columns.Add("bieF_No_Empleado", "No. Empleado")
        dgrdBienes.Columns.Add("bieF_No_Extension", "No. Extension")
        dgrdBienes.Columns.Add("bieF_No_Estacion", "No. Estacion")
        dgrdBienes.Columns.Add("bieF_Placa_Anterior", "Placa Anterior")
        dgrdBienes.Columns.Add("bieF_Etiq_Provisional", "Etiq. Provisional")
        dgrdBienes.Columns.Add("bieF_Tag", "Tag")
        dgrdBienes.Columns.Add("bieF_Descripcion", "Descripcion")
        dgrdBienes.Columns.Add("bieF_Marca", "Marca")
        dgrdBienes.Columns.Add("bieF_Modelo", "Modelo")
        dgrdBienes.Columns.Add("bieF_Estado_Conserv", "Estado Conserv.")
        dgrdBienes.Columns.Add("bieF_Tipo_Usuario", "Tipo Usuario")
        dgrdBienes.Columns.Add("bieF_Observ", "Observ.")
        dgrdBienes.Columns.Add("bieF_No_Folio_Resguardo", "No. Folio Resguardo")
        ' The id column is hidden by name, so placing this line between the Add calls does not
        ' change which column it hides.
        dgrdBienes.Columns("bieIdBien").Visible = False
        ' The last three columns map to cells 47-49, which the INSERT places after the constant
        ' bieF_Restringido.
        dgrdBienes.Columns.Add("bieF_TipoEqmto", "Tipo Equipmto")
        dgrdBienes.Columns.Add("bieC_IniGtia", "Fecha Inic. Garantia")
        dgrdBienes.Columns.Add("bieC_FinGtia", "Fecha Fin Garantia")
    End Sub
    Private Sub frmBienesAltasMasivas_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The columns must exist before any import, since lfImportar writes cells by index.
        lfCargarColumnas()

    End Sub

    Private Sub cmdBuscarArchivo_Click(sender As Object, e As EventArgs) Handles cmdBuscarArchivo.Click
        OpenFileDialog1.Filter = "Libro de Excel (*.xls; *.xlsx)|*.xls; *.xlsx"
        OpenFileDialog1.Multiselect = False
        ' The designer gives the dialog its own name as the default FileName; clearing it keeps
        ' that text out of the file box.
        If OpenFileDialog1.FileName = "OpenFileDialog1" Then
            OpenFileDialog1.FileName = ""
        End If

        ' Only the path is stored here; nothing is opened until Import is clicked.
        If OpenFileDialog1.ShowDialog <> Windows.Forms.DialogResult.Cancel Then
            txtRuta.Text = OpenFileDialog1.FileName
        End If
    End Sub

    ''' <summary>
    ''' Disables both buttons so a second import or a save cannot start while lfImportar runs. The
    ''' DoEvents calls inside lfImportar still process UI events.
    ''' </summary>
    Private Sub cmdImportar_Click(sender As Object, e As EventArgs) Handles cmdImportar.Click
        Me.Cursor = Cursors.WaitCursor
        ' Saving stays disabled unless lfImportar finishes its loop and enables it again.
        cmdAceptar.Enabled = False
        cmdImportar.Enabled = False
        lfImportar(txtRuta.Text)
        cmdImportar.Enabled = True
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Save is disabled again after it runs, so the same grid cannot be inserted twice without
    ''' importing again.
    ''' </summary>
    Private Sub cmdAceptar_Click(sender As Object, e As EventArgs) Handles cmdAceptar.Click
        Me.Cursor = Cursors.WaitCursor
        cmdAceptar.Enabled = False
        cmdImportar.Enabled = False
        ' An exception here escapes this handler, so the re-enable and cursor reset below do not
        ' run in that case.
        lfGuardarRegistrosEncontrados()
        cmdImportar.Enabled = True
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        ' Closes the form without saving anything left in the grid.
        Me.Close()
    End Sub
End Class
