' Creates a new stock-take: it checks that no stock-take is open, loads the in-warehouse parts
' into the grid, stores a header row, then writes the grid out as an Excel workbook while
' registering each listed part against the new folio. tsbGuardar_Click runs validaInv, Carga,
' registraInv and crearlista in that order; Carga fills DGV through Consultar, and crearlista
' exports whatever that grid holds. crearlista sets the shared Flnm path that ExportToExcel writes
' to, so the export must run after crearlista has set it. The export writes an XML spreadsheet,
' has Excel re-save it as .xlsx through COM interop, deletes the intermediate file and opens the
' result.
Imports System.IO
Imports Excel = Microsoft.Office.Interop.Excel
Public Class frmCrearInventario
    ''' <summary>
    ''' Path of the intermediate XML spreadsheet; crearlista sets it and ExportToExcel's
    ''' StreamWriter writes to it.
    ''' </summary>
    Dim Flnm As String

    Private Sub tsbCancelar_Click(sender As Object, e As EventArgs) Handles tsbCancelar.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Bound in Consultar to the same result table as DGV.
    ''' </summary>
    Dim busca As New BindingSource
    Private Sub frmCrearInventario_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        cboEstados.Items.Add("TODOS LOS ESTADOS")
        llenaListas()
    End Sub

    Private Sub llenaListas()
        Try
            ' Errors while loading the condition catalog are swallowed, leaving the combo with
            ' whatever it already held.
            lfCargarCatalogoID(cboEstados, "idcondiciones", "nombre_condicion", "tblCondiciones")
        Catch ex As Exception
        End Try
    End Sub


    Private Sub tsbGuardar_Click(sender As Object, e As EventArgs) Handles tsbGuardar.Click
        ' The header row is stored with estatus 1 further down this method, so an open stock-take
        ' blocks any new one. validaInv returns True, which blocks, whenever the query finds an open
        ' one (getdato answers "-1" when it finds none).
        If validaInv() Then
            MessageBox.Show("Ya cuenta con un inventario activo")
            Exit Sub
        End If

        ' Row count returned by Carga; registraInv stores it in the header row as noRefacciones.
        Dim val As Integer
        If chkTodos.Checked Then
            val = Carga("Todos")
        Else
            val = Carga("Parcial")
        End If

        ' registraInv returns the new idDatosInv, which becomes the folio that every exported part
        ' is registered under.
        Dim folio As Integer = registraInv(val)
        crearlista(folio)


       
        Me.Close()
    End Sub

    Private Sub crearlista(ByVal FolioInv As Integer)

        Me.Cursor = Cursors.WaitCursor
        ' Day and month are not zero-padded, so a description "Bodega" on day 5 of month 3 gives
        ' Inventario_Bodega_5-3-<year>.xls; Flnm2 below shares the same stem with .xlsx.
        Flnm = "C:\ControlActivos\Inventario_" + txtDescripcion.Text.ToString + "_" + Now.Day.ToString + "-" + Now.Month.ToString + "-" + Now.Year.ToString + ".xls"
        Dim Flnm2
        Flnm2 = "C:\ControlActivos\Inventario_" + txtDescripcion.Text.ToString + "_" + Now.Day.ToString + "-" + Now.Month.ToString + "-" + Now.Year.ToString + ".xlsx"
        Dim wksht As Excel.Worksheet
        Try
            ' Both old outputs are removed first; a delete fails while Excel holds the file open,
            ' so the catch asks the user to close it and stops before anything is written,
            ' although registraInv has already stored the header row by then.
            If File.Exists(Flnm) = True Then
                File.Delete(Flnm)
            End If
            If File.Exists(Flnm2) = True Then
                File.Delete(Flnm2)
            End If
        Catch ex As Exception
            MessageBox.Show("Cierre el documento de inventario antes de volver a generar", "TortebexTrack")
            Me.Cursor = Cursors.Arrow
            Exit Sub
        End Try

        ' With no rows nothing is written, and the Process.Start below fails silently because the
        ' .xlsx was just deleted.
        If DGV.RowCount > 0 Then
            Dim WK As New Excel.Application
            Dim Status As Object
            Dim WkBk As Excel.Workbook
            Status = Reflection.Missing.Value
            ' Writes the XML spreadsheet to Flnm and registers every listed part in tblRefInv as
            ' it goes.
            ExportToExcel(DGV, FolioInv)
            ' Opening the XML file as a template loads it into a new workbook.
            WkBk = WK.Workbooks.Add("C:\ControlActivos\Inventario_" + txtDescripcion.Text.ToString + "_" + Now.Day.ToString + "-" + Now.Month.ToString + "-" + Now.Year.ToString + ".xls")
            ' The path has no extension; saved in the xlOpenXMLWorkbook format, Excel gives it
            ' .xlsx, which matches Flnm2 and the path opened below.
            WkBk.SaveAs("C:\ControlActivos\Inventario_" + txtDescripcion.Text.ToString + "_" + Now.Day.ToString + "-" + Now.Month.ToString + "-" + Now.Year.ToString, Excel.XlFileFormat.xlOpenXMLWorkbook, Status, Status, False, False, Excel.XlSaveAsAccessMode.xlNoChange, Excel.XlSaveConflictResolution.xlUserResolution, True, Status, Status, Status)
            WkBk.Close(True, Status, Status)
            ' Quit plus the COM releases below let the Excel process end rather than linger behind
            ' the form.
            WK.Quit()
            limpiaObj(wksht)
            limpiaObj(WkBk)
            limpiaObj(WK)
            Try
                ' Only the .xlsx is kept; the intermediate XML file is removed.
                If File.Exists(Flnm) = True Then
                    File.Delete(Flnm)
                End If
            Catch ex As Exception
                Exit Sub
            End Try
        End If
        Try
            Process.Start("C:\ControlActivos\Inventario_" + txtDescripcion.Text.ToString + "_" + Now.Day.ToString + "-" + Now.Month.ToString + "-" + Now.Year.ToString + ".xlsx")
        Catch ex As Exception
        End Try
        Me.Cursor = Cursors.Default

    End Sub

    Public Sub ExportToExcel(ByVal DGV As System.Windows.Forms.DataGridView, ByVal FolioInv As Integer)
        ' Append mode adds nothing stale here because crearlista deletes the file beforehand.
        Dim sw As New StreamWriter(Flnm, True)
        sw.WriteLine("<?xml version=""1.0""?>")
        sw.WriteLine("<?mso-application progid=""Excel.Sheet""?>")
        sw.WriteLine("<Workbook xmlns=""urn:schemas-microsoft-com:office:spreadsheet"" xmlns:ss=""urn:schemas-microsoft-com:office:spreadsheet"">")
        sw.WriteLine("    <Styles>")
        sw.WriteLine("        <Style ss:ID=""hdr"">")
        sw.WriteLine("            <Alignment ss:Horizontal=""Center""/>")
        sw.WriteLine("            <Borders>")
        sw.WriteLine("                <Border ss:Position=""Left"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        sw.WriteLine("                <Border ss:Position=""Right"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        sw.WriteLine("                <Border ss:Position=""Top"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        sw.WriteLine("            </Borders>")
        sw.WriteLine("            <Font ss:FontName=""Calibri"" ss:Size=""11"" ss:Bold=""1""/>")
        sw.WriteLine("        </Style>")
        sw.WriteLine("        <Style ss:ID=""ksg"">")
        sw.WriteLine("            <Alignment ss:Vertical=""Bottom""/>")
        sw.WriteLine("            <Borders/>")
        sw.WriteLine("            <Font ss:FontName=""Calibri""/>")
        sw.WriteLine("        </Style>")
        sw.WriteLine("        <Style ss:ID=""isi"">")
        sw.WriteLine("            <Borders>")
        sw.WriteLine("                <Border ss:Position=""Bottom"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        sw.WriteLine("                <Border ss:Position=""Left"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        sw.WriteLine("                <Border ss:Position=""Right"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        sw.WriteLine("                <Border ss:Position=""Top"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        sw.WriteLine("            </Borders>")
        sw.WriteLine("            <Font ss:FontName=""Calibri"" ss:Size=""10""/>")
        sw.WriteLine("        </Style>")
        sw.WriteLine("    </Styles>")
        sw.WriteLine("    <Worksheet ss:Name=""Inventario"">")
        sw.WriteLine("        <Table>")
        ' Only the first five columns get width 100; the query returns sixteen columns, so the
        ' rest use Excel's default width.
        sw.WriteLine("            <Column ss:Width=""100""/>")
        sw.WriteLine("            <Column ss:Width=""100""/>")
        sw.WriteLine("            <Column ss:Width=""100""/>")
        sw.WriteLine("            <Column ss:Width=""100""/>")
        sw.WriteLine("            <Column ss:Width=""100""/>")
        sw.WriteLine("            <Row ss:StyleID=""ksg"">")

        'ahora, escribimos los encabezados de la tabla.
        For indice As Integer = 0 To DGV.Columns.Count - 1
            ' DoEvents keeps the form repainting during long exports.
            Application.DoEvents()
            sw.WriteLine("            <Cell ss:StyleID=""hdr"">")
            sw.WriteLine("                <Data ss:Type=""String"">{0}</Data>", DGV.Columns(indice).HeaderText)
            sw.WriteLine("            </Cell>")
        Next

        sw.WriteLine("            </Row>")

        ' One spreadsheet row per grid row, in grid order.
        For Each fila As DataGridViewRow In DGV.Rows
            Application.DoEvents()
            sw.WriteLine("        <Row ss:StyleID=""ksg"" ss:utoFitHeight =""0"">")
            If Not (fila Is Nothing) Then

                Try
                    ' Registration happens per exported row, so tblRefInv lists the same parts as
                    ' the sheet; a failure shows a message and the row is still written.
                    registraRef(fila.Cells("idRefacciones").Value, FolioInv)
                Catch ex As Exception
                    MessageBox.Show("Error registrando las refacciones")
                End Try
                For Each celda As DataGridViewCell In fila.Cells
                    ' Cells whose Value is Nothing are skipped, which shifts later cells left;
                    ' database NULLs arrive as DBNull, which is not Nothing, so they still produce
                    ' an empty cell.
                    If Not (celda Is Nothing) AndAlso Not (celda.Value Is Nothing) Then
                        Application.DoEvents()
                        Try
                            sw.WriteLine("        <Cell ss:StyleID=""isi"">")
                            ' Escape turns <, >, &, quotes and apostrophes into entities so part
                            ' data cannot break the XML.
                            sw.WriteLine("            <Data ss:Type=""String"">{0}</Data>", System.Security.SecurityElement.Escape(celda.Value.ToString))
                            sw.WriteLine("        </Cell>")
                        Catch exc As Exception
                            MessageBox.Show(exc.Message)
                        End Try

                    End If
                Next
            End If
            sw.WriteLine("        </Row>")
        Next

        sw.WriteLine("        </Table>")
        sw.WriteLine("    </Worksheet>")
        sw.WriteLine("</Workbook>")
        sw.Close()
        sw = Nothing
    End Sub

    ''' <summary>
    ''' Releases the COM wrapper and forces a collection so Excel's references drop; a failing
    ''' release is ignored.
    ''' </summary>
    Private Sub limpiaObj(ByVal obj As Object)
        Try
            Runtime.InteropServices.Marshal.ReleaseComObject(obj)
            obj = Nothing
        Catch ex As Exception
            obj = Nothing
        Finally
            GC.Collect()
        End Try
    End Sub

    ''' <summary>
    ''' Both branches list only parts with estado_ref = 0 whose condition name does not contain
    ''' BAJA, so the ESTADO column always reads ALMACEN; Folio_Laboratorio is the latest
    ''' Folio_Registro by fecha_salida, or NULL when the part has no such exit. Returns the row
    ''' count from Consultar.
    ''' </summary>
    Function Carga(flag As String)
        Dim cadena As String
        If flag = "Todos" Then
            cadena = "select idrel,idRefacciones, tblrelacion.clave, linea, modelo_terminal, No_inventario, cantidad, descripcion, marca, modelo, serie, nombre_condicion, tblPosiciones.nombre as posicion,
            CONVERT(VARCHAR,(select top 1 Folio_Registro from tblsalidas_manto_ref inner join tblorigenes on idorigenes = iddestino where idref = idrefacciones  order by fecha_salida desc)) as Folio_Laboratorio, 
            IIF(estado_ref=0,'ALMACEN',IIF(estado_ref=1,'ALMACEN PROV ASIGNADO','CON PROVEEDOR')) AS ESTADO, 
            '' as comentarios
            from tblRefacciones
            inner join tblrelacion on idrelacion = idrel
            inner join tblPosiciones on idposiciones = idalmacen
            inner join tblCondiciones on idcondiciones = idcondicion
            where estado_ref = 0 and (nombre_condicion not like '%BAJA%')"
        Else
            ' Filters on the condition chosen in cboEstados; single quotes in its value are
            ' doubled before it goes inside the SQL literal.
            cadena = "select idrel,idRefacciones, tblrelacion.clave, linea, modelo_terminal, No_inventario, cantidad, descripcion, marca, modelo, serie, nombre_condicion, tblPosiciones.nombre as posicion,
            CONVERT(VARCHAR,(select top 1 Folio_Registro from tblsalidas_manto_ref inner join tblorigenes on idorigenes = iddestino where idref = idrefacciones  order by fecha_salida desc)) as Folio_Laboratorio, 
            IIF(estado_ref=0,'ALMACEN',IIF(estado_ref=1,'ALMACEN PROV ASIGNADO','CON PROVEEDOR')) AS ESTADO, 
            '' as comentarios
            from tblRefacciones
            inner join tblrelacion on idrelacion = idrel
            inner join tblPosiciones on idposiciones = idalmacen
            inner join tblCondiciones on idcondiciones = idcondicion
            where estado_ref = 0 and idcondiciones like '" + Replace(cboEstados.SelectedValue.ToString(), "'", "''") + "' and (nombre_condicion not like '%BAJA%');"
        End If

        Return Consultar(cadena)
    End Function
    ''' <summary>
    ''' Binds the result to both DGV and busca and returns its row count; load errors are shown in a
    ''' message box.
    ''' </summary>
    Function Consultar(ByVal consulta As String)
        Dim acceso As New AccesoBD
        Dim cadenaConexion As String = ""
        Dim selectSQL As String = ""
        selectSQL = consulta
        cadenaConexion = acceso.Cadena()
        Dim da As New SqlClient.SqlDataAdapter(selectSQL, cadenaConexion)
        Dim ds As New DataSet()
        Try
            da.Fill(ds, "tabla1")
            da.Dispose()
            DGV.DataSource = ds.Tables(0)
            busca.DataSource = ds.Tables(0)
        Catch ex As Exception
            da.Dispose()
            MessageBox.Show(ex.Message)
        End Try
        Return ds.Tables(0).Rows.Count
    End Function


    ''' <summary>
    ''' Inserts the header row with estatus 1, which makes validaInv block later stock-takes, and
    ''' reads the generated idDatosInv back through OUTPUT inserted in the same statement. Errors
    ''' are swallowed and the caller then gets no id.
    ''' </summary>
    Function registraInv(ByVal cantidad As Integer)
        Dim indice As Object
        Try
            Dim cadenaSQL As String = "INSERT INTO tblDatosInv (descripcion, fechaInicio, estatus, noRefacciones) OUTPUT inserted.idDatosInv values(@descripcion, " + pfFechaSQL(Now) + ", 1, " + CStr(cantidad) + ");"

            Dim cnx As SqlClient.SqlConnection = pfAbrirConexionEx()
            Dim cms As New SqlClient.SqlCommand(cadenaSQL, cnx)
            ' The description goes in as a parameter, while the date from pfFechaSQL and the count
            ' from Carga are concatenated into the statement.
            cms.Parameters.AddWithValue("@descripcion", txtDescripcion.Text)
            Dim dtr As SqlClient.SqlDataReader

            cnx.Open()
            dtr = cms.ExecuteReader
            If dtr.Read Then


                indice = dtr("idDatosInv").ToString

            Else
                cnx.Close()
                cms.CommandText = cadenaSQL

            End If

        Catch ex As Exception
        End Try

        Return indice
    End Function

    ''' <summary>
    ''' Adds one tblRefInv row per part with leido 0, linking it to the stock-take folio; an id of 0
    ''' is skipped.
    ''' </summary>
    Sub registraRef(ByVal idref As Integer, ByVal folio As Integer)
        If idref <> 0 Then
            Try
                Dim query As String = "insert into tblRefInv (idref, folio, leido) values(" + CStr(idref) + ", " + CStr(folio) + ", 0);"
                Dim resultado As String = pfExecQuery(query, Nothing)
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        End If
    End Sub

    Private Function validaInv()


        ' Only the estatus filter decides the outcome; the description is selected just so getdato
        ' has a value to return.
        Dim cadenaSQL As String = "select descripcion as dato from tblDatosInv where estatus = 1;"
        Dim d As String = getdato(cadenaSQL, "dato")

        If d = "-1" Then
            Return False
        Else
            Return True


        End If

    End Function

End Class
