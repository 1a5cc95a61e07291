' Reads asset rows from the first worksheet of an Excel workbook and inserts each row as a record
' in tblBien, working through the rows in chunks of up to 1000. The progress bar's Minimum and
' Maximum set the first and last sheet rows to read, and its Value marks where the next chunk
' starts, so the bar's state drives the loop. Each row's text fields go into SQL parameters
' created by lfParametro, while fixed values, dates and numbers are written straight into the
' command text. When the work ends, the Finally block closes the workbook, quits Excel and
' restores the thread culture.
Option Strict Off
Option Explicit On
Imports System.Data.SqlClient

Partial Public Class frmImportarDB
    Inherits System.Windows.Forms.Form

#Region "Privemex"

    Private Sub lfImportarPrivemex(ByVal pstrRuta As String)
        'Fomato en el que se esta exportando
        Dim objCultura As System.Globalization.CultureInfo = System.Threading.Thread.CurrentThread.CurrentCulture
        ' The thread culture is switched to en-US for the whole import and restored in Finally. As
        ' a result, numbers joined into the SQL text, such as the Val results, use a period as the
        ' decimal separator under any user culture, and date text like "01-01-1900" is parsed in
        ' month-day-year order.
        System.Threading.Thread.CurrentThread.CurrentCulture = System.Globalization.CultureInfo.CreateSpecificCulture("en-US")

        'INICIALIZA VARIABLES Privemex
        'Declara objeto de excel
        Dim excel As Microsoft.Office.Interop.Excel.Application = New Microsoft.Office.Interop.Excel.Application()
        Dim excelLibro As Microsoft.Office.Interop.Excel.Workbook
        Dim excelHoja As Microsoft.Office.Interop.Excel.Worksheet
        ' Holds the Value of a multi-cell range, which is a 1-based two-dimensional array of rows
        ' by columns.
        Dim misDatos(,) As Object
        'Variables para el control del proceso
        Dim linicio As Long
        Dim lfin As Long
        'Para controlar el rango que se va a leer
        Dim lrango As Long
        Dim li As Integer
        Dim liAlmacen As Long
        Dim liErrores As Long
        Dim cnnConsulta As SqlConnection = Nothing

        ' This Try has no Catch, so an error raised outside the inner Try blocks, such as a
        ' workbook that cannot be opened, runs the Finally cleanup and then reaches the caller.
        Try
        'abre el libro
        excelLibro = excel.Workbooks.Open(pstrRuta)
        ' Only the first worksheet is read, whatever the workbook holds.
        excelHoja = excelLibro.Worksheets(1)
        'Verifica si puede continuar
        If lfVerificaSiContinuar(excelHoja) = False Then GoTo Salir
        '*****************************************************************************************
        'ejecuta la importación
        Dim cmdConsulta As New SqlCommand
        Dim strSQL As String = ""
        cnnConsulta = pfAbrirConexionEx()


        cnnConsulta.Open()
        With cmdConsulta
            .CommandType = CommandType.Text
            .Connection = cnnConsulta
        End With
        '*****************************************************************************************
        'Control del proceso
        linicio = 0
        '*****************************************************************************************
        Select Case MessageBox.Show("Sustituir la base de datos con la importación. " & vbCrLf & "Presiona NO para cancelar", "Sustituir", MessageBoxButtons.YesNo)
            ' The dialog offers only Yes and No, so only Yes goes on to the import; every other
            ' result jumps to Salir and skips the import.
            Case Windows.Forms.DialogResult.No, Windows.Forms.DialogResult.Cancel
                GoTo Salir
            Case Windows.Forms.DialogResult.Yes
                'Nada
            Case Else
                GoTo Salir
        End Select
        'Elimina los registros de la tabla Modelo
        Try
            ' Runs once, before the first chunk. If it fails, the error is shown and the inserts
            ' still go ahead.
            cmdConsulta.CommandText = "DELETE FROM Modelo"
            ' The delete gets a longer timeout, and the timeout is then set back to 30 seconds for
            ' the row inserts that share this command.
            cmdConsulta.CommandTimeout = 120
            cmdConsulta.ExecuteNonQuery()
            cmdConsulta.CommandTimeout = 30
        Catch ex As Exception
            MsgBox("Error " & ex.Message, MsgBoxStyle.Critical, "Tortebex-Track")
        End Try

    ' Each jump back to this label reads one more chunk; linicio = 0 marks the first pass.
    ReadMisDatos:

        '******************AQUI OBTIENE LOS DATOS EN EL RANGO ESTABLECIDO
        If linicio = 0 Then
            'por ser la primera vez toma el valor del progressbar para empezar
            linicio = pgbProgreso.Minimum
            ' lfin stays fixed from the first pass and is the last sheet row that can be read.
            lfin = pgbProgreso.Maximum
            pgbProgreso.Value = linicio
            liAlmacen = 0
        Else
            'la siguiente vuelta obtiene el avance del progressbar
            linicio = pgbProgreso.Value
        End If

        ' A chunk spans linicio to linicio + 999, which is 1000 rows. For example, with Minimum 2
        ' and Maximum 2500, the passes read rows 2-1001, 1002-2001, and then 2002-2500, where
        ' lrango is cut to 498.
        lrango = 999
        'si lo que resta en el linicio al lfin sumando el lrango es menor entonces
        'el nuevo lrango es el lfin - linicio
        If lfin < (linicio + lrango) Then
            lrango = lfin - linicio
        End If
        'Lee el rango de datos
        misDatos = excelHoja.Range("B" & linicio, "BK" & (linicio + lrango)).Value

        '******************EN ESTE FOR, obtiene los datos de acuerdo al rango de arriba
        For li = 1 To UBound(misDatos)
            ' A row whose insert throws is counted and still advances the bar, so the next chunk
            ' starts from the row after the last one read.
            Try
                liAlmacen += 1
                ' Clearing the parameters for each row restarts lfParametro's numbering at @p0, so
                ' the parameter names match the placeholders in this row's SQL.
                cmdConsulta.Parameters.Clear()
                strSQL = "INSERT INTO tblBien ("
                strSQL += " bieC_Cons_Original"
                strSQL += ", bieC_Cia"
                strSQL += ", bieC_No_Activo_SOLOMON"
                strSQL += ", bieC_Fecha_Adquisicion"
                strSQL += ", bieC_CentroCostos"
                strSQL += ", bieC_Codigo_Equipo"
                strSQL += ", bieC_Serie"
                strSQL += ", bieC_Status_Baja"
                strSQL += ", bieC_Fecha_Baja"
                strSQL += ", bieC_Factura"
                strSQL += ", bieC_Meses_de_Vida"
                strSQL += ", bieC_Status_Activo"
                strSQL += ", bieC_Tipo_Dep"
                strSQL += ", bieC_Fecha_Inicio_Dep"
                strSQL += ", bieC_Porc_Dep"
                strSQL += ", bieC_Clase_Activo"
                strSQL += ", bieC_MOI"
                strSQL += ", bieC_Dep_Mens"
                strSQL += ", bieC_Dep_Anual"
                strSQL += ", bieC_Dep_Acumulada"
                strSQL += ", bieC_Valor_Libros"
                strSQL += ", bieCN_Tipo_Concil"
                strSQL += ", bieF_Cons"
                strSQL += ", bieF_Fecha_Inventario"
                strSQL += ", bieF_Nombre_Usuario"
                strSQL += ", bieF_Puesto"
                strSQL += ", bieF_Area"
                strSQL += ", bieF_Empresa"
                strSQL += ", bieF_Ubicacion"
                strSQL += ", bieF_Clave_Region"
                strSQL += ", bieF_No_Edificio"
                strSQL += ", bieF_Piso"
                strSQL += ", bieF_Centro_Costos"
                strSQL += ", bieF_No_Empleado"
                strSQL += ", bieF_No_Extension"
                strSQL += ", bieF_No_Estacion"
                strSQL += ", bieF_Placa_Anterior"
                strSQL += ", bieF_Etiq_Provisional"
                strSQL += ", bieF_Tag"
                strSQL += ", bieF_Descripcion"
                strSQL += ", bieF_Marca"
                strSQL += ", bieF_Modelo"
                strSQL += ", bieF_Estado_Conserv"
                strSQL += ", bieF_Tipo_Usuario"
                strSQL += ", bieF_Observ"
                strSQL += ", bieF_No_Folio_Resguardo"
                strSQL += ", bieF_Restringido"
                strSQL += ", bieF_TipoEqmto"
                strSQL += ", bieC_IniGtia"
                strSQL += ", bieC_FinGtia"
                strSQL += ", bieC_Fecha1"
                strSQL += ", bieC_Fecha2"
                strSQL += ", bieC_Var1"
                strSQL += ", bieC_Var2"
                strSQL += ", bieC_bigint1"
                strSQL += ", bieC_bigint2"
                strSQL += ", bieC_Num1"
                strSQL += ", bieC_Num2"
                strSQL += ", bieC_TipoPersonal"
                strSQL += ", bieC_Asignacion"
                strSQL += ", bieC_Periodo"
                strSQL += ", bieC_Mail"
                strSQL += ", bieC_Sucursal"
                strSQL += ", bieC_CartaFirmada"
                strSQL += ", bieC_ConciliadoPrivemex"
                strSQL += ", bieC_NomJefeInm"
                strSQL += ", bieC_PuestoJefeInm"
                strSQL += ", bieC_ObservacionesInventario"
                strSQL += ", bieC_EtiquetaAnt"
                strSQL += ", bieC_UnidadNegocio"
                strSQL += ", bieC_FechaAlta"
                strSQL += ", bieC_DescripcionCategoria"
                'nuevos campos CostoBase, Depec. U. Fecha
                strSQL += ", bieC_Responsable"
                strSQL += ", bieC_NoActivo"
                strSQL += ", bieC_CostoBase"
                strSQL += ", bieC_DeprecAFecha"
                'termina los campos nuevos
                strSQL += ") VALUES ("
                ' The first five columns and the other literal values below are fixed for every
                ' row. The VALUES list must keep the same order and count as the column list
                ' above.
                strSQL += "''"  'bieC_Cons_Original
                strSQL += ",0"  'bieC_Cia
                strSQL += ", ''" 'bieC_No_Activo_SOLOMON
                strSQL += ", " & pfFechaSQL(Now()) 'bieC_Fecha_Adquisicion
                strSQL += ", ''" 'bieC_CentroCostos

                ' Columns B to BK are read, so misDatos(li, n) holds sheet column n + 1; index 39
                ' is column AN. Mid trims each value to its first n characters, here 50.
                strSQL += ", " & lfParametro(cmdConsulta, Mid(pfVerifStr(misDatos(li, 39)), 1, 50)) 'Codigo del Equipo
                strSQL += ", " & lfParametro(cmdConsulta, Mid(pfVerifStr(misDatos(li, 27)), 1, 25)) 'Serie

                strSQL += ", ''" 'bieC_Status_Baja
                strSQL += ", " & pfFechaSQL(Now()) '"bieC_Fecha_Baja"
                strSQL += ", " & lfParametro(cmdConsulta, Mid(pfVerifStr(misDatos(li, 40)), 1, 15)) 'Factura "bieC_Factura"
                strSQL += ",0" 'Meses de Vida
                strSQL += ", ''" 'Status Activo
                strSQL += ", ''" 'Tipo de Deprec
                strSQL += ", " & pfFechaSQL(Now()) 'Fecha Inicio Deprec
                strSQL += ", 0" '% de Deprec
                strSQL += ", 0" 'Clase activo
                strSQL += ", 0" 'MOI
                strSQL += ", 0" 'Deprec Mens
                strSQL += ", 0" 'Deprec Anual
                ' Val turns cell text into a number: non-numeric text gives 0, and "12abc" gives
                ' 12. The result is joined into the SQL as a literal and is not sent as a
                ' parameter.
                strSQL += ", " & Val(misDatos(li, 48)) 'bieC_Dep_Acumulada
                strSQL += ",0" 'bieC_Valor_Libros
                strSQL += ",0" 'bieCN_Tipo_Concil

                strSQL += ", " & Val(misDatos(li, 1)) 'bieF_Cons
                ' A cell that IsDate cannot read as a date is stored as 01-01-1900 under the en-US
                ' culture set above.
                strSQL += ", " & pfFechaSQL(IIf(IsDate(misDatos(li, 3)), misDatos(li, 3), "01-01-1900")) 'bieF_Fecha_Inventario
                strSQL += ", " & lfParametro(cmdConsulta, Mid(pfVerifStr(misDatos(li, 4)), 1, 100)) 'bieF_Nombre_Usuario
                strSQL += ", " & lfParametro(cmdConsulta, Mid(pfVerifStr(misDatos(li, 5)), 1, 100)) 'bieF_Puesto
                strSQL += ", " & lfParametro(cmdConsulta, Mid(pfVerifStr(misDatos(li, 6)), 1, 100)) 'bieF_Area
                strSQL += ", " & lfParametro(cmdConsulta, Mid(pfVerifStr(misDatos(li, 7)), 1, 50)) 'bieF_Empresa
                strSQL += ", " & lfParametro(cmdConsulta, Mid(pfVerifStr(misDatos(li, 12)), 1, 100)) 'bieF_Ubicacion
                strSQL += ", " & lfParametro(cmdConsulta, Mid(pfVerifStr(misDatos(li, 13)), 1, 50)) 'bieF_Clave_Region
                strSQL += ", " & lfParametro(cmdConsulta, Mid(pfVerifStr(misDatos(li, 14)), 1, 20)) 'bieF_No_Edificio
                strSQL += ", " & lfParametro(cmdConsulta, Mid(pfVerifStr(misDatos(li, 15)), 1, 10)) 'bieF_Piso
                strSQL += ", " & lfParametro(cmdConsulta, Mid(pfVerifStr(misDatos(li, 16)), 1, 10)) 'bieF_Centro_Costos
                strSQL += ", " & lfParametro(cmdConsulta, Mid(pfVerifStr(misDatos(li, 17)), 1, 10)) 'bieF_No_Empleado
                strSQL += ", " & lfParametro(cmdConsulta, Mid(pfVerifStr(misDatos(li, 19)), 1, 25)) 'bieF_No_Extension
                strSQL += ", " & lfParametro(cmdConsulta, Mid(pfVerifStr(misDatos(li, 20)), 1, 25)) 'bieF_No_Estacion
                strSQL += ", ''" 'bieF_Placa_Anterior
                strSQL += ", ''" 'bieF_Etiq_Provisional
                strSQL += ", " & lfParametro(cmdConsulta, Mid(pfVerifStr(misDatos(li, 23)), 1, 15)) 'bieF_Tag
                strSQL += ", " & lfParametro(cmdConsulta, Mid(pfVerifStr(misDatos(li, 24)), 1, 250)) 'bieF_Descripcion
                strSQL += ", " & lfParametro(cmdConsulta, Mid(pfVerifStr(misDatos(li, 25)), 1, 50)) 'bieF_Marca
                strSQL += ", " & lfParametro(cmdConsulta, Mid(pfVerifStr(misDatos(li, 26)), 1, 50)) 'bieF_Modelo
                strSQL += ", " & lfParametro(cmdConsulta, Mid(pfVerifStr(misDatos(li, 28)), 1, 12)) 'bieF_Estado_Conserv
                strSQL += ", ''" 'bieF_Tipo_Usuario
                strSQL += ", " & lfParametro(cmdConsulta, Mid(pfVerifStr(misDatos(li, 30)), 1, 150)) 'bieF_Observ
                strSQL += ", " & lfParametro(cmdConsulta, Mid(pfVerifStr(misDatos(li, 2)), 1, 10)) 'bieF_No_Folio_Resguardo
                ' Restringido, and CartaFirmada further down, are always written as the text
                ' 'False'.
                strSQL += ", 'False'" 'Restringido
                strSQL += ", " & lfParametro(cmdConsulta, Mid(pfVerifStr(misDatos(li, 29)), 1, 50)) 'bieF_TipoEqmto
                'Fechas Inicio y Fin Garantia
                strSQL += ", " & pfFechaSQL(Now())
                strSQL += ", " & pfFechaSQL(Now())
                'Fechas sin captura
                strSQL += ", " & pfFechaSQL(Now())
                ' The literal that follows fills Var1 and Var2 with empty strings and bigint1,
                ' bigint2, Num1 and Num2 with 0.
                strSQL += ", " & pfFechaSQL(Now())
                'Var1 y Var2
                'Numeros 1 y 2 del Inventario Físico
                strSQL += ", '','',0,0,0,0 "

                strSQL += ", " & lfParametro(cmdConsulta, Mid(pfVerifStr(misDatos(li, 8)), 1, 30)) 'bieC_TipoPersonal
                strSQL += ", " & lfParametro(cmdConsulta, Mid(pfVerifStr(misDatos(li, 9)), 1, 30)) 'bieC_Asignacion
                strSQL += ", " & lfParametro(cmdConsulta, Mid(pfVerifStr(misDatos(li, 10)), 1, 30)) 'bieC_Periodo
                strSQL += ", " & lfParametro(cmdConsulta, Mid(pfVerifStr(misDatos(li, 11)), 1, 30)) 'bieC_Mail
                strSQL += ", " & lfParametro(cmdConsulta, Mid(pfVerifStr(misDatos(li, 18)), 1, 40)) 'bieC_Sucursal
                strSQL += ", 'False'"   'bieC_CartaFirmada
                strSQL += ", " & lfParametro(cmdConsulta, Mid(pfVerifStr(misDatos(li, 22)), 1, 20)) 'bieC_ConciliadoPrivemex
                strSQL += ", " & lfParametro(cmdConsulta, Mid(pfVerifStr(misDatos(li, 31)), 1, 100)) 'bieC_NomJefeInm
                strSQL += ", " & lfParametro(cmdConsulta, Mid(pfVerifStr(misDatos(li, 32)), 1, 30)) 'bieC_PuestoJefeInm
                strSQL += ", " & lfParametro(cmdConsulta, Mid(pfVerifStr(misDatos(li, 33)), 1, 100)) 'bieC_ObservacionesInventario
                strSQL += ", " & lfParametro(cmdConsulta, Mid(pfVerifStr(misDatos(li, 34)), 1, 20)) 'bieC_EtiquetaAnt
                strSQL += ", " & lfParametro(cmdConsulta, Mid(pfVerifStr(misDatos(li, 37)), 1, 30)) 'bieC_UnidadNegocio
                strSQL += ", " & pfFechaSQL(IIf(IsDate(misDatos(li, 38)), misDatos(li, 38), "01-01-1900")) 'bieC_FechaAlta
                strSQL += ", " & lfParametro(cmdConsulta, Mid(pfVerifStr(misDatos(li, 42)), 1, 80)) 'bieC_DescripcionCategoria
                'Nuevos Campos CostoBase, Deprec. U Fecha
                strSQL += ", " & lfParametro(cmdConsulta, Mid(pfVerifStr(misDatos(li, 43)), 1, 100)) 'bieC_Responsable
                ' NoActivo, CostoBase and DeprecAFecha come from indices 44, 46 and 47 through
                ' Val, like Dep_Acumulada.
                strSQL += ", " & Val(misDatos(li, 44)) 'bieC_NoActivo
                strSQL += ", " & Val(misDatos(li, 46)) 'bieC_CostoBase
                strSQL += ", " & Val(misDatos(li, 47)) 'bieC_DeprecAFecha
                strSQL += ")"
                'Mostrar Progreso IMPORTAR
                lblStatus.Text = "Insertando Registros... " & vbCrLf & "(" & pfVerifStr(misDatos(li, 54)) & ")"
                'Comando 
                cmdConsulta.CommandText = strSQL
                ' A failure here jumps to the outer Catch, so the progress label is not updated
                ' for that row.
                cmdConsulta.ExecuteNonQuery()
                ' The count is taken before the increment, so it includes the row just inserted.
                ' With Minimum 2, the first row shows "1 de …", and the total is Maximum - Minimum
                ' + 1.
                lblProgreso.Text = (pgbProgreso.Value - (pgbProgreso.Minimum - 1)) & " de " & (pgbProgreso.Maximum - (pgbProgreso.Minimum - 1)) & " registros."
                Try
                    ' Setting Value above Maximum throws, and the empty Catch ignores that, so the
                    ' bar stops at Maximum while the loop goes on.
                    pgbProgreso.Value += 1
                Catch ex As Exception
                End Try
                ' Lets the form repaint the status labels and bar between inserts, because the
                ' import runs on the UI thread.
                System.Windows.Forms.Application.DoEvents()
            Catch ex As Exception
                ' Only the count of failed rows is kept; the exception message is dropped.
                liErrores += 1
                Try
                    pgbProgreso.Value += 1
                Catch
                End Try
            End Try
        Next li

        ' Reading continues until a chunk has reached lfin (the bar alone reaches lfin one
        ' row early when the rows are one more than a multiple of 1000). Rows beyond Maximum are never imported.
        If linicio + lrango < lfin Then GoTo ReadMisDatos

        ' Runs after the last chunk and before the summary. Paths that jump to Salir skip it.
        Call lfCargarCatalogos()
        ' The language comes from the "ControldeActivos" registry settings; only the value
        ' "INGLES" switches the message to English, and any other value gives Spanish.
        Dim strIdioma As String = GetSetting("ControldeActivos", "General", "idioma", "ESPANOL")
        Dim strMensaje As String = "El proceso ha terminado exitosamente."
        If strIdioma = "INGLES" Then
            strMensaje = "This process has finished correctly"
        End If
        ' Failed inserts are reported only as a count added to the success message.
        If liErrores > 0 Then
            If strIdioma = "INGLES" Then
                strMensaje = strMensaje & vbCrLf & liErrores & " rows could not be imported."
            Else
                strMensaje = strMensaje & vbCrLf & liErrores & " registros no se pudieron importar."
            End If
        End If
        MsgBox(strMensaje, MsgBoxStyle.Information, "Importar DB")
' Reached by an early exit or after the summary. In both cases, control then goes through Finally.
Salir:
        Finally
        ' The connection may still be Nothing if the user stopped before it was opened.
        If cnnConsulta IsNot Nothing Then cnnConsulta.Dispose()
        cnnConsulta = Nothing
        ' Closes without saving, so the source workbook is never changed. excelLibro stays Nothing
        ' if Open failed.
        If excelLibro IsNot Nothing Then excelLibro.Close(False)
        excel.Quit()
        excelHoja = Nothing
        excelLibro = Nothing
        excel = Nothing
        ' Restores the culture saved at entry, even when an error ends the import.
        System.Threading.Thread.CurrentThread.CurrentCulture = objCultura
        End Try
    End Sub

    ''' <summary>
    ''' Adds pstrValor to pcmd as a new parameter and returns its name, so the caller can put that
    ''' name into the SQL text in place of the value.
    ''' </summary>
    Private Function lfParametro(ByVal pcmd As SqlCommand, ByVal pstrValor As String) As String
        ' The name comes from the current parameter count, giving @p0, @p1 and so on in the order
        ' of the calls. This keeps the names unique only while the caller clears the collection
        ' before each new statement.
        Dim strNombre As String = "@p" & pcmd.Parameters.Count
        ' Nothing is replaced with an empty string, so every placeholder in the SQL is sent with a
        ' value.
        If pstrValor Is Nothing Then pstrValor = ""
        pcmd.Parameters.AddWithValue(strNombre, pstrValor)
        Return strNombre
    End Function

#End Region
End Class
