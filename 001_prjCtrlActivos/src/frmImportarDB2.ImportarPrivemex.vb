' Reads asset rows from the first worksheet of an Excel workbook and inserts each one into
' tblBien, once the user confirms and the Modelo table has been emptied. lfImportarPrivemex drives
' the whole run. It switches the thread to en-US culture, opens Excel and a SQL connection, and
' reads the sheet in blocks of up to 1000 rows between the progress bar's Minimum and Maximum,
' building one INSERT per row. Text cells pass through lfAgregarTexto as length-limited NVarChar
' parameters, while numbers and dates are written straight into the SQL text. The progress bar
' value serves as both the display and the row cursor, and a Finally block closes the connection,
' shuts Excel and restores the culture on every exit.
Imports System.Data.SqlClient
Imports Microsoft.Office.Interop

Partial Public Class frmImportarDB2
    Inherits System.Windows.Forms.Form

#Region "Metodos Importacion"

    Private Sub lfImportarPrivemex(ByVal pstrRuta As String)

        ' Despite the prefix these are Long: dblFinal holds the last sheet row (the progress bar
        ' Maximum), and dblAvance is the row span of the current block minus one.
        Dim dblFinal As Long
        Dim dblAvance As Long

        ' The caller's culture is kept here so the Finally block can put it back. Otherwise the
        ' whole thread would stay in en-US after the import.
        Dim objCultura As System.Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        ' Val results are turned into SQL text by string concatenation, and IsDate and the date
        ' conversions read cell values. Both follow the current culture, so fixing it to en-US
        ' gives a period as the decimal separator and US date rules, whatever the user's settings.
        Threading.Thread.CurrentThread.CurrentCulture = System.Globalization.CultureInfo.CreateSpecificCulture("en-US")

        ' A new Excel instance is started for this import alone. Only worksheet 1 of the workbook
        ' is read.
        Dim mobjApp As New Excel.Application
        Dim mobjLibro As Excel.Workbook = mobjApp.Workbooks.Open(pstrRuta)
        Dim mobjHoja As Excel.Worksheet = CType(mobjLibro.Worksheets.Item(1), Excel.Worksheet)
        ' Receives Range.Value, a 1-based two-dimensional array indexed (row, column) within the
        ' block.
        Dim strArreglo(,) As Object
        Dim lngIdx As Long
        Dim lngTotal As Long
        Dim lngRegistro As Integer
        Dim mobjCnn As SqlConnection = Nothing
        Dim lngErrores As Long = 0

        Try
        ' When lfVerificaSiContinuar returns False nothing is asked or changed. Control goes
        ' straight to the Finally block, which only cleans up.
        If (lfVerificaSiContinuar(mobjHoja)) Then
            Dim mblnOk As Boolean = False

            Dim mobjCmd As New SqlCommand
            Dim mstrSQL As String = ""
            ' One connection and one SqlCommand are reused for the DELETE and for every INSERT.
            ' The command's text and parameters are replaced before each execution.
            mobjCnn = pfAbrirConexionEx()
            mobjCnn.Open()
            mobjCmd.CommandType = CommandType.Text
            mobjCmd.Connection = mobjCnn

            lngIdx = 0

            ' The dialog offers only Yes and No, so every result other than Yes cancels. A GoTo
            ' out of the Try still runs the Finally block before reaching Salir_Cancel.
            Select Case MessageBox.Show("Sustituir la base de datos con la importación. " + vbCrLf + "Presiona NO para cancelar", "Sustituir", MessageBoxButtons.YesNo)
                Case DialogResult.No
                    GoTo Salir_Cancel
                Case DialogResult.Cancel
                    GoTo Salir_Cancel
                Case DialogResult.None
                    GoTo Salir_Cancel
                Case DialogResult.Yes
                    mblnOk = True
                Case Else
                    GoTo Salir_Cancel
            End Select

            Try
                ' The delete runs as its own statement before any row is read, with no transaction
                ' around the import. The 120-second timeout covers a large table, and the timeout
                ' returns to 30 seconds, the SqlCommand default, for the inserts.
                mobjCmd.CommandText = "DELETE FROM Modelo"
                mobjCmd.CommandTimeout = 120
                mobjCmd.ExecuteNonQuery()
                mobjCmd.CommandTimeout = 30
            Catch ex As Exception
                ' If the delete fails, the user is told and the import is cancelled before any
                ' insert.
                MsgBox("Error " & ex.Message, MsgBoxStyle.Critical, "Tortebex-Track")
                GoTo Salir_Cancel
            End Try


            ' On the first pass lngIdx is 0, which starts the cursor at the progress bar Minimum.
            ' The bar's Minimum and Maximum therefore double as the first and last sheet rows to
            ' import.
            Do
                If lngIdx = 0 Then
                    lngIdx = pgbProgreso.Minimum
                    dblFinal = pgbProgreso.Maximum
                    pgbProgreso.Value = lngIdx
                    lngTotal = 0
                Else
                    ' Each later block starts at the current progress value. That value goes up by
                    ' one for every row read, whether its insert ran or not. It must stay in step with
                    ' the rows read, or rows are reread or skipped.
                    lngIdx = pgbProgreso.Value
                End If

                ' Each block covers lngIdx through lngIdx + dblAvance, at most 1000 rows. The last
                ' block is shortened to end exactly at dblFinal. Example: with Minimum 2 and
                ' Maximum 2500, blocks read rows 2-1001 and 1002-2001, then 2002-2500 with
                ' dblAvance 498. The loop stops because 2002 + 498 >= 2500.
                dblAvance = 999
                If dblFinal < (lngIdx + dblAvance) Then dblAvance = dblFinal - lngIdx

                ' Columns B through BK are read, so array column n is sheet column n + 1 (index 1
                ' is B). Because the range always spans many columns, Value is a 2-D array even
                ' for a single row.
                strArreglo = mobjHoja.Range("B" & lngIdx, "BK" & (lngIdx + dblAvance)).Value
                ' UBound with no dimension gives the row count of the block. Rows are numbered
                ' from 1.
                For lngRegistro = 1 To UBound(strArreglo)

                    ' A failed row is counted and reported at the end, and the loop goes on with the
                    ' next array row.
                    Try

                        lngTotal = lngTotal + 1

                        ' The command is reused for every row, so the previous row's parameters
                        ' must be removed. Adding the same names again would fail the next
                        ' execution.
                        mobjCmd.Parameters.Clear()
                        ' The statement is rebuilt for each row. Only text cells are bound as
                        ' parameters; constants, Val numbers and dates are concatenated into the
                        ' SQL text.
                        mstrSQL = "INSERT INTO tblBien ("
                        mstrSQL &= " bieC_Cons_Original"
                        mstrSQL &= ", bieC_Cia"
                        mstrSQL &= ", bieC_No_Activo_SOLOMON"
                        mstrSQL &= ", bieC_Fecha_Adquisicion"
                        mstrSQL &= ", bieC_CentroCostos"
                        mstrSQL &= ", bieC_Codigo_Equipo"
                        mstrSQL &= ", bieC_Serie"
                        mstrSQL &= ", bieC_Status_Baja"
                        mstrSQL &= ", bieC_Fecha_Baja"
                        mstrSQL &= ", bieC_Factura"
                        mstrSQL &= ", bieC_Meses_de_Vida"
                        mstrSQL &= ", bieC_Status_Activo"
                        mstrSQL &= ", bieC_Tipo_Dep"
                        mstrSQL &= ", bieC_Fecha_Inicio_Dep"
                        mstrSQL &= ", bieC_Porc_Dep"
                        mstrSQL &= ", bieC_Clase_Activo"
                        mstrSQL &= ", bieC_MOI"
                        mstrSQL &= ", bieC_Dep_Mens"
                        mstrSQL &= ", bieC_Dep_Anual"
                        mstrSQL &= ", bieC_Dep_Acumulada"
                        mstrSQL &= ", bieC_Valor_Libros"
                        mstrSQL &= ", bieCN_Tipo_Concil"
                        mstrSQL &= ", bieF_Cons"
                        mstrSQL &= ", bieF_Fecha_Inventario"
                        mstrSQL &= ", bieF_Nombre_Usuario"
                        mstrSQL &= ", bieF_Puesto"
                        mstrSQL &= ", bieF_Area"
                        mstrSQL &= ", bieF_Empresa"
                        mstrSQL &= ", bieF_Ubicacion"
                        mstrSQL &= ", bieF_Clave_Region"
                        mstrSQL &= ", bieF_No_Edificio"
                        mstrSQL &= ", bieF_Piso"
                        mstrSQL &= ", bieF_Centro_Costos"
                        mstrSQL &= ", bieF_No_Empleado"
                        mstrSQL &= ", bieF_No_Extension"
                        mstrSQL &= ", bieF_No_Estacion"
                        mstrSQL &= ", bieF_Placa_Anterior"
                        mstrSQL &= ", bieF_Etiq_Provisional"
                        mstrSQL &= ", bieF_Tag"
                        mstrSQL &= ", bieF_Descripcion"
                        mstrSQL &= ", bieF_Marca"
                        mstrSQL &= ", bieF_Modelo"
                        mstrSQL &= ", bieF_Estado_Conserv"
                        mstrSQL &= ", bieF_Tipo_Usuario"
                        mstrSQL &= ", bieF_Observ"
                        mstrSQL &= ", bieF_No_Folio_Resguardo"
                        mstrSQL &= ", bieF_Restringido"
                        mstrSQL &= ", bieF_TipoEqmto"
                        mstrSQL &= ", bieC_IniGtia"
                        mstrSQL &= ", bieC_FinGtia"
                        mstrSQL &= ", bieC_Fecha1"
                        mstrSQL &= ", bieC_Fecha2"
                        mstrSQL &= ", bieC_Var1"
                        mstrSQL &= ", bieC_Var2"
                        mstrSQL &= ", bieC_bigint1"
                        mstrSQL &= ", bieC_bigint2"
                        mstrSQL &= ", bieC_Num1"
                        mstrSQL &= ", bieC_Num2"
                        mstrSQL &= ", bieC_TipoPersonal"
                        mstrSQL &= ", bieC_Asignacion"
                        mstrSQL &= ", bieC_Periodo"
                        mstrSQL &= ", bieC_Mail"
                        mstrSQL &= ", bieC_Sucursal"
                        mstrSQL &= ", bieC_CartaFirmada"
                        mstrSQL &= ", bieC_ConciliadoPrivemex"
                        mstrSQL &= ", bieC_NomJefeInm"
                        mstrSQL &= ", bieC_PuestoJefeInm"
                        mstrSQL &= ", bieC_ObservacionesInventario"
                        mstrSQL &= ", bieC_EtiquetaAnt"
                        mstrSQL &= ", bieC_UnidadNegocio"
                        mstrSQL &= ", bieC_FechaAlta"
                        mstrSQL &= ", bieC_DescripcionCategoria"
                        mstrSQL &= ", bieC_Responsable"
                        mstrSQL &= ", bieC_NoActivo"
                        mstrSQL &= ", bieC_CostoBase"
                        mstrSQL &= ", bieC_DeprecAFecha"
                        mstrSQL &= ") VALUES ("
                        mstrSQL &= "''"                                                      ' ID
                        mstrSQL &= ",0"                                                      ' Identificador de la familia
                        mstrSQL &= ", ''"                                                    ' Compania
                        mstrSQL &= ", " & pfFechaSQL(Now)                                    ' Fecha Inventario
                        mstrSQL &= ", ''"                                                    ' Centro de Costos de Alta
                        mstrSQL &= ", @Codigo_Equipo"     ' bieC_Codigo_Equipo
                        ' Array index 39 is sheet column AN, because the array starts at column B.
                        ' Each lfAgregarTexto call must use the same parameter name that was just
                        ' appended to mstrSQL.
                        lfAgregarTexto(mobjCmd, "@Codigo_Equipo", strArreglo(lngRegistro, 39), 50)
                        mstrSQL &= ", @Serie"     ' Serie
                        lfAgregarTexto(mobjCmd, "@Serie", strArreglo(lngRegistro, 27), 25)
                        mstrSQL &= ", ''"                                                    ' Estado de Baja
                        mstrSQL &= ", " & pfFechaSQL(Now)                                    ' Fecha de Baja del sistema
                        mstrSQL &= ", @Factura"     ' bieC_Factura
                        lfAgregarTexto(mobjCmd, "@Factura", strArreglo(lngRegistro, 40), 15)
                        mstrSQL &= ",0"                                                      ' Meses de Vida
                        mstrSQL &= ", ''"                                                    ' Estado del activo
                        mstrSQL &= ", ''"                                                    ' bieC_Tipo_Dep Tipo de Depreciacion
                        mstrSQL &= ", " & pfFechaSQL(Now)                                    ' Fecha Inicio de la depreciacion
                        mstrSQL &= ", 0"                                                     ' % de depreciacion
                        mstrSQL &= ", 0"                                                     ' bieC_Clase_Activo
                        mstrSQL &= ", 0"                                                     ' MOI
                        mstrSQL &= ", 0"                                                     ' Dep Mens
                        mstrSQL &= ", 0"                                                     ' Dep Anual
                        ' Val reads only the leading numeric part of the value: "12abc" gives 12
                        ' and text with no leading number gives 0. A number is therefore always
                        ' written in this position.
                        mstrSQL &= ", " & Val(strArreglo(lngRegistro, 48))                   ' Conciliacion Dif MOI UR y MOI VL
                        mstrSQL &= ",0"                                                      ' Identificador del codigo
                        mstrSQL &= ",0"                                                      ' Identificador de la familia
                        mstrSQL &= ", " & Val(strArreglo(lngRegistro, 1))                    ' bieF_Cons
                        ' A cell that IsDate rejects is replaced by the fixed fallback text before
                        ' pfFechaSQL formats it. The en-US culture makes IsDate judge the cell by
                        ' US rules.
                        mstrSQL &= ", " & pfFechaSQL(IIf(IsDate(strArreglo(lngRegistro, 3)), strArreglo(lngRegistro, 3), "01-01-1900")) ' Fecha de Actualizacion de Inventario
                        mstrSQL &= ", @Nombre_Usuario"    ' bieF_Nombre_Usuario
                        lfAgregarTexto(mobjCmd, "@Nombre_Usuario", strArreglo(lngRegistro, 4), 100)
                        mstrSQL &= ", @Puesto"     ' bieF_Puesto
                        lfAgregarTexto(mobjCmd, "@Puesto", strArreglo(lngRegistro, 5), 100)
                        mstrSQL &= ", @Area"     ' bieF_Area
                        lfAgregarTexto(mobjCmd, "@Area", strArreglo(lngRegistro, 6), 100)
                        mstrSQL &= ", @Empresa"     ' bieF_Empresa
                        lfAgregarTexto(mobjCmd, "@Empresa", strArreglo(lngRegistro, 7), 50)
                        mstrSQL &= ", @Ubicacion"     ' bieF_Ubicacion
                        lfAgregarTexto(mobjCmd, "@Ubicacion", strArreglo(lngRegistro, 12), 100)
                        mstrSQL &= ", @Clave_Region"     ' bieF_Clave_Region
                        lfAgregarTexto(mobjCmd, "@Clave_Region", strArreglo(lngRegistro, 13), 50)
                        mstrSQL &= ", @No_Edificio"     ' bieF_No_Edificio
                        lfAgregarTexto(mobjCmd, "@No_Edificio", strArreglo(lngRegistro, 14), 20)
                        mstrSQL &= ", @Piso"     ' bieF_Piso
                        lfAgregarTexto(mobjCmd, "@Piso", strArreglo(lngRegistro, 15), 10)
                        mstrSQL &= ", @Centro_Costos"     ' bieF_Centro_Costos
                        lfAgregarTexto(mobjCmd, "@Centro_Costos", strArreglo(lngRegistro, 16), 10)
                        mstrSQL &= ", @No_Empleado"     ' bieF_No_Empleado
                        lfAgregarTexto(mobjCmd, "@No_Empleado", strArreglo(lngRegistro, 17), 10)
                        mstrSQL &= ", @No_Extension"     ' bieF_No_Extension
                        lfAgregarTexto(mobjCmd, "@No_Extension", strArreglo(lngRegistro, 19), 25)
                        mstrSQL &= ", @No_Estacion"     ' bieF_No_Estacion
                        lfAgregarTexto(mobjCmd, "@No_Estacion", strArreglo(lngRegistro, 20), 25)
                        mstrSQL &= ", ''"                                                    ' bieF_Placa_Anterior
                        mstrSQL &= ", ''"                                                    ' bieF_Etiq_Provisional
                        mstrSQL &= ", @Tag"     ' bieF_Tag
                        lfAgregarTexto(mobjCmd, "@Tag", strArreglo(lngRegistro, 23), 15)
                        mstrSQL &= ", @Descripcion"    ' bieF_Descripcion
                        lfAgregarTexto(mobjCmd, "@Descripcion", strArreglo(lngRegistro, 24), 250)
                        mstrSQL &= ", @Marca"     ' bieF_Marca
                        lfAgregarTexto(mobjCmd, "@Marca", strArreglo(lngRegistro, 25), 50)
                        mstrSQL &= ", @Modelo"     ' bieF_Modelo
                        lfAgregarTexto(mobjCmd, "@Modelo", strArreglo(lngRegistro, 26), 50)
                        mstrSQL &= ", @Estado_Conserv"     ' bieF_Estado_Conserv
                        lfAgregarTexto(mobjCmd, "@Estado_Conserv", strArreglo(lngRegistro, 28), 12)
                        mstrSQL &= ", ''"                                                    ' bieF_Tipo_Usuario
                        mstrSQL &= ", @Observ"    ' bieF_Observ
                        lfAgregarTexto(mobjCmd, "@Observ", strArreglo(lngRegistro, 30), 150)
                        mstrSQL &= ", @No_Folio_Resguardo"    ' bieF_No_Folio_Resguardo
                        lfAgregarTexto(mobjCmd, "@No_Folio_Resguardo", strArreglo(lngRegistro, 2), 10)
                        mstrSQL &= ", 'False'"                    ' bieF_Restringido
                        mstrSQL &= ", @TipoEqmto"    ' Tipo de Equipo
                        lfAgregarTexto(mobjCmd, "@TipoEqmto", strArreglo(lngRegistro, 29), 50)
                        mstrSQL &= ", " & pfFechaSQL(Now)                                    ' bieC_IniGtia
                        mstrSQL &= ", " & pfFechaSQL(Now)                                    ' bieC_FinGtia
                        mstrSQL &= ", " & pfFechaSQL(Now)                                    ' bieC_Fecha1
                        mstrSQL &= ", " & pfFechaSQL(Now)                                    ' bieC_Fecha2
                        mstrSQL &= ", '','',0,0,0,0 "                                        ' bieC_Var1, bieC_Var2, bieC_bigint1, bieC_bigint2, bieC_Num1, bieC_Num2
                        mstrSQL &= ", @TipoPersonal"    ' bieC_TipoPersonal
                        lfAgregarTexto(mobjCmd, "@TipoPersonal", strArreglo(lngRegistro, 8), 30)
                        mstrSQL &= ", @Asignacion"    ' bieC_Asignacion
                        lfAgregarTexto(mobjCmd, "@Asignacion", strArreglo(lngRegistro, 9), 30)
                        mstrSQL &= ", @Periodo"    ' bieC_Periodo
                        lfAgregarTexto(mobjCmd, "@Periodo", strArreglo(lngRegistro, 10), 30)
                        mstrSQL &= ", @Mail"    ' bieC_Mail
                        lfAgregarTexto(mobjCmd, "@Mail", strArreglo(lngRegistro, 11), 30)
                        mstrSQL &= ", @Sucursal"    ' bieC_Sucursal
                        lfAgregarTexto(mobjCmd, "@Sucursal", strArreglo(lngRegistro, 18), 40)
                        mstrSQL &= ", 'False'"                                                    ' bieC_CartaFirmada
                        mstrSQL &= ", @ConciliadoPrivemex"  ' bieC_ConciliadoPrivemex
                        lfAgregarTexto(mobjCmd, "@ConciliadoPrivemex", strArreglo(lngRegistro, 22), 20)
                        mstrSQL &= ", @NomJefeInm"    ' bieC_NomJefeInm
                        lfAgregarTexto(mobjCmd, "@NomJefeInm", strArreglo(lngRegistro, 31), 100)
                        mstrSQL &= ", @PuestoJefeInm"    ' bieC_PuestoJefeInm
                        lfAgregarTexto(mobjCmd, "@PuestoJefeInm", strArreglo(lngRegistro, 32), 30)
                        mstrSQL &= ", @ObservacionesInventario"    ' bieC_ObservacionesInventario
                        lfAgregarTexto(mobjCmd, "@ObservacionesInventario", strArreglo(lngRegistro, 33), 100)
                        mstrSQL &= ", @EtiquetaAnt"    ' bieC_EtiquetaAnt
                        lfAgregarTexto(mobjCmd, "@EtiquetaAnt", strArreglo(lngRegistro, 34), 20)
                        mstrSQL &= ", @UnidadNegocio"    ' bieC_UnidadNegocio
                        lfAgregarTexto(mobjCmd, "@UnidadNegocio", strArreglo(lngRegistro, 37), 30)
                        ' Uses the same fallback rule as the inventory date, applied to array
                        ' column 38.
                        mstrSQL &= ", " & pfFechaSQL(IIf(IsDate(strArreglo(lngRegistro, 38)), strArreglo(lngRegistro, 38), "01-01-1900")) ' bieC_FechaAlta
                        mstrSQL &= ", @DescripcionCategoria"    ' bieC_DescripcionCategoria
                        lfAgregarTexto(mobjCmd, "@DescripcionCategoria", strArreglo(lngRegistro, 42), 80)
                        mstrSQL &= ", @Responsable"    ' bieC_Responsable
                        lfAgregarTexto(mobjCmd, "@Responsable", strArreglo(lngRegistro, 43), 100)
                        mstrSQL &= ", " & Val(strArreglo(lngRegistro, 44)) ' bieC_NoActivo
                        mstrSQL &= ", " & Val(strArreglo(lngRegistro, 46)) ' bieC_CostoBase
                        mstrSQL &= ", " & Val(strArreglo(lngRegistro, 47)) ' bieC_DeprecAFecha
                        mstrSQL &= ")"

                        ' Shows array column 54 (sheet column BC) for the row being inserted. It
                        ' is updated before the insert, so a failing row's value is still visible.
                        lblStatus.Text = "Insertando Registros... " & vbCrLf & "(" & pfVerifStr(strArreglo(lngRegistro, 54)) & ")"
                        mobjCmd.CommandText = mstrSQL
                        ' Any failure here, such as a type conversion or constraint error, jumps
                        ' to the row-level Catch. The progress value is then resynchronised there
                        ' instead of being incremented.
                        mobjCmd.ExecuteNonQuery()

                        ' Counts rows from 1. Example: with Minimum 2 and Maximum 2500, at Value 2
                        ' the label reads "1 de 2499 registros."
                        lblProgreso.Text = (pgbProgreso.Value - (pgbProgreso.Minimum - 1)) & " de " & (pgbProgreso.Maximum - (pgbProgreso.Minimum - 1)) & " registros."
                        Try
                            ' ProgressBar throws when Value would pass Maximum. The catch absorbs
                            ' that on the last row, so Value stays at Maximum.
                            pgbProgreso.Value += 1
                        Catch ex2 As Exception
                        End Try

                        ' Lets the form repaint the labels and progress bar during the long loop.
                        ' Any other pending UI events also run at this point.
                        System.Windows.Forms.Application.DoEvents()

                    Catch ex As Exception
                        ' Sets the cursor to the sheet row right after the failed one, as if the
                        ' increment had happened. Example: block start 2, failure at array row 5
                        ' (sheet row 6) gives Value 7. Math.Min stops it from passing Maximum.
                        lngErrores += 1
                        pgbProgreso.Value = CInt(Math.Min(lngIdx + lngRegistro, dblFinal))
                    End Try

                Next

            Loop Until lngIdx + dblAvance >= dblFinal

            ' Reached only when the import ran to the end, not when it was cancelled. It runs even
            ' when some rows failed.
            lfCargarCatalogos()

            Dim strmsj As String
            ' Reads the language choice from the per-user VB settings store. The default and any
            ' value other than "INGLES" give the Spanish message.
            Select Case GetSetting("ControldeActivos", "General", "idioma", "ESPANOL")
                Case "ESPANOL"
                    strmsj = "El proceso ha terminado exitosamente."
                Case "INGLES"
                    strmsj = "This process has finished correctly"
                Case Else
                    strmsj = "El proceso ha terminado exitosamente."
            End Select

            ' Any failed rows replace the success message with a count of rows not imported. The
            ' same language setting chooses its wording.
            If lngErrores > 0 Then
                If GetSetting("ControldeActivos", "General", "idioma", "ESPANOL") = "INGLES" Then
                    strmsj = "The process finished, but " & lngErrores & " rows were not imported."
                Else
                    strmsj = "El proceso terminó, pero " & lngErrores & " registros no se importaron."
                End If
            End If

            MsgBox(strmsj, MsgBoxStyle.Information, "Importar DB")

        End If

        Finally
' This runs after the import, on every cancel path and when an exception escapes. The workbook is
' closed without saving, and the Excel instance started above is quit.
        If mobjCnn IsNot Nothing Then mobjCnn.Close()
        ' Clearing the references after Close and Quit leaves no live handles to the connection or
        ' Excel objects in this method.
        mobjCnn = Nothing
        mobjLibro.Close(False)
        mobjApp.Quit()
        mobjHoja = Nothing
        mobjLibro = Nothing
        mobjApp = Nothing
        ' Put back last, so the thread's original culture returns on success, on cancel and after
        ' an exception.
        Threading.Thread.CurrentThread.CurrentCulture = objCultura
        End Try
' Every GoTo Salir_Cancel lands here after the Finally block has run. The method then simply ends.
Salir_Cancel:
    End Sub

    ''' <summary>
    ''' Binds one text cell as an NVarChar parameter whose size is the target column length. The
    ''' value from pfVerifStr is cut by Mid to at most pintLargo characters, so a longer cell is
    ''' stored truncated. A shorter cell is passed whole.
    ''' </summary>
    Private Sub lfAgregarTexto(ByVal pobjCmd As SqlCommand, ByVal pstrNombre As String, ByVal pobjValor As Object, ByVal pintLargo As Integer)
        pobjCmd.Parameters.Add(pstrNombre, SqlDbType.NVarChar, pintLargo).Value = Mid(pfVerifStr(pobjValor), 1, pintLargo)
    End Sub

#End Region

End Class
