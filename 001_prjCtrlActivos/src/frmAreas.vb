''' <summary>
''' Keeps the area list in tblArea: it loads the areas into the grid, remembers the row the user
''' last entered, and lets the user add, rename, delete, filter and export them. Entering a row
''' copies its name into txtNombre and its id into idselec. Modificar sets ismod so that Guardar
''' builds an UPDATE for idselec; otherwise Guardar builds an INSERT. lfHabilitarControles switches
''' between browse mode and edit mode, and Guardar and Cancelar both return to browse mode. After
''' every change, Consultar reruns the full area query to refresh the grid and the total label.
''' </summary>
Public Class frmAreas
    ''' <summary>
    ''' Chooses UPDATE over INSERT in Guardar. It is set only by Modificar and cleared by Cancelar
    ''' and by a Guardar that has a name to save.
    ''' </summary>
    Private ismod As Boolean = False
    ''' <summary>
    ''' Id of the last entered grid row, kept as text and pasted straight into the UPDATE, DELETE
    ''' and delete-check statements. It stays empty until a row has been entered.
    ''' </summary>
    Private idselec As String = ""
    Private Sub tsbNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbNuevo.Click
        ' ismod is not reset here. It is already False because edit mode is left only through
        ' Cancelar or Guardar, and both clear it.
        Call lfHabilitarControles(True)
        txtNombre.Text = ""
    End Sub
    ''' <summary>
    ''' True enters edit mode: the toolbar actions are disabled, Guardar and Cancelar are shown and
    ''' the name box becomes editable. False reverses all of this.
    ''' </summary>
    Private Sub lfHabilitarControles(ByVal pbolEnabled As Boolean)
        tsbNuevo.Enabled = Not pbolEnabled
        tsbModificar.Enabled = Not pbolEnabled
        tsbEliminar.Enabled = Not pbolEnabled
        tsbGuardar.Visible = pbolEnabled
        tsbCancelar.Visible = pbolEnabled
        txtNombre.Enabled = pbolEnabled
        txtNombre.ReadOnly = Not pbolEnabled
        ' The grid is locked while editing, so RowEnter cannot overwrite txtNombre or idselec in
        ' the middle of an edit.
        Grid.Enabled = Not pbolEnabled
        If Not (pbolEnabled) Then
            ' This runs after the buttons have been re-enabled, so any change it makes to their
            ' state is the one that stays.
            lfVerificarPermisos(pEnumCatPermisos.ecpAreas)
        End If
    End Sub
    Private Sub tsbCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbCancelar.Click
        ismod = False
        Call lfHabilitarControles(False)
    End Sub
    Private Sub tsbModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbModificar.Click
        ismod = True
        Call lfHabilitarControles(True)
    End Sub
    ''' <summary>
    ''' Copies the row's NombreArea and idArea into the form and keeps the loaded name in Tag. Any
    ''' exception, such as a bad row index or a missing column, is swallowed and leaves the previous
    ''' values in place.
    ''' </summary>
    Private Sub lfCargarItemDesdeGrid(ByVal pintRowIndex As Integer)
        Try
            txtNombre.Text = Grid.Rows(pintRowIndex).Cells("NombreArea").Value
            txtNombre.Tag = txtNombre.Text
            idselec = Grid.Rows(pintRowIndex).Cells("idArea").Value
        Catch ex As Exception

        End Try
    End Sub
    Private Sub Grid_RowEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.RowEnter
        Call lfCargarItemDesdeGrid(e.RowIndex)
    End Sub

    ''' <summary>
    ''' Runs any SELECT text against the connection string from AccesoBD.Cadena and binds the first
    ''' result table to the grid. If the query fails, a message is shown and the grid keeps its old
    ''' data source.
    ''' </summary>
    Sub Consultar(ByVal consulta As String)
        Dim obj As New AccesoBD
        Dim MyCnx As String = ""
        Dim MyOrden As String = ""

        MyOrden = consulta
        MyCnx = obj.Cadena()
        Dim adaptador As New SqlClient.SqlDataAdapter(MyOrden, MyCnx)

        Dim ds As New DataSet
        Try
            adaptador.Fill(ds, "tabla1")
            adaptador.Dispose()
            Grid.DataSource = ds.Tables(0)
        Catch ex As Exception
            adaptador.Dispose()
            MessageBox.Show(ex.Message)
        End Try
        Try
            ' Errors here are ignored, for example when a query returns no idArea column.
            Grid.Columns("idArea").Visible = False
            ' The total is the row count minus one, so the last row is assumed to be the blank
            ' new-row line. For example, 6 grid rows show "Total: 5".
            lblTot.Text = "Total: " + Val(Grid.Rows.Count - 1).ToString()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub frmAreas_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Call Consultar("Select idArea, NombreArea as NombreArea from tblArea")
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString())
        End Try

        Me.txtNombre.Enabled = False

        Try
            Call lfHabilitarControles(False)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Nothing happens when the name is blank or only spaces. Every statement uses the name trimmed
    ''' and uppercased, with single quotes doubled inside the SQL literal.
    ''' </summary>
    Private Sub tsbGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbGuardar.Click
        If txtNombre.Text.Trim.Length > 0 Then
            Dim q As String = ""
            If (ismod) Then
                ' If the count finds the name already present, the method returns before ismod is
                ' cleared, so the user stays in edit mode and in update mode.
                If Val(lfGetDato("SELECT count(NombreArea) as conteo FROM tblArea WHERE NombreArea = '" & txtNombre.Text.Trim().ToUpper.Replace("'", "''") & "'", "conteo")) > 0 Then
                    MessageBox.Show("Este dato existe en la tabla", "TortebexTrack")
                    Return

                End If

                q = ""
                q &= " UPDATE tblArea SET NombreArea = '" & txtNombre.Text.Trim().ToUpper.Replace("'", "''") & "' "
                q &= " WHERE idArea = " + idselec
            Else
                ' The existence test and the INSERT are sent as one batch, so a name that already
                ' exists inserts nothing.
                q += "IF (NOT EXISTS(SELECT * FROM tblArea WHERE NombreArea = '" & txtNombre.Text.Trim().ToUpper.Replace("'", "''") & "')) "
                q += "  BEGIN"
                q += " INSERT INTO tblArea(NombreArea) "
                q += " VALUES('" + txtNombre.Text.Trim().ToString().ToUpper.Replace("'", "''") + "') "
                q += "END"
            End If
            ' ismod is cleared before the statement runs, so even a failed save leaves the form in
            ' insert mode.
            ismod = False
            Try

                q = pfExecQuery(q, Nothing)
                ' Which message is shown depends only on whether the text returned by pfExecQuery
                ' contains the character "0".
                If (q.Contains("0")) Then
                    MessageBox.Show("Datos no insertados")
                Else
                    MessageBox.Show("Datos insertados correctamente!")
                End If
            Catch ex As Exception
                MessageBox.Show("Error al insertar")
            End Try
            Try
                ' The grid is refreshed first and browse mode is restored afterwards.
                Call Consultar("Select idArea, NombreArea as NombreArea from tblArea")
            Catch ex As Exception
                MessageBox.Show(ex.Message.ToString())
            End Try
            Call lfHabilitarControles(False)

        End If


    End Sub

    Private Sub Grid_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.CellContentClick
    End Sub


    Private Sub tsbSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub

    Private Sub tsbEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbEliminar.Click
        Dim q As String = ""
        ' Deletion is refused while any tblBien row has a bieF_Area equal to the selected id.
        If Val(lfGetDato("Select count(bieF_Area) as conteo from tblBien where bieF_Area = '" + idselec + "'", "conteo")) > 0 Then
            MessageBox.Show("Esta Dato lo contiene algún elemento de la tabla de bienes", "TortebexTrack")
            Return
        End If

        q = "DELETE FROM tblArea where idArea = '" + idselec + "'"
        Try

            q = pfExecQuery(q, Nothing)
            If (q.Contains("0")) Then
                MessageBox.Show("Operación no realizada")
            Else
                MessageBox.Show("Dato eliminado correctamente!")
            End If
        Catch ex As Exception
            MessageBox.Show("Error al eliminar")
        End Try
        Try
            ' The list is reloaded whether or not the DELETE succeeded.
            Call Consultar("Select idArea, NombreArea as NombreArea from tblArea")
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString())
        End Try


    End Sub

    Private Sub cmdBusquedaNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBusquedaNext.Click
        Try
            ' Filters by substring on the uppercased search text. An empty box gives the pattern
            ' '%%', which lists every area.
            Call Consultar("Select idArea, NombreArea as NombreArea from tblArea where NombreArea like '%" + txtbus.Text.Trim().ToUpper().Replace("'", "''") + "%'")
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString())
        End Try
    End Sub

    ''' <summary>
    ''' The left join keeps only the areas that no tblBien row references, which are the ones the
    ''' delete check would let through.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        Try
            Dim q As String = ""
            q &= " Select idArea , NombreArea  "
            q &= " From [tblArea]  T1"
            q &= " Left Outer Join"
            q &= " tblBien T2"
            q &= " ON   T1.idArea  = T2.bieF_Area "
            q &= " where T2.bieF_Area Is null"
            Call Consultar(q)
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString())
        End Try
    End Sub
    ''' <summary>
    ''' Exports to a fixed path. An existing file is deleted first, and if that delete fails the
    ''' export is abandoned with the cursor reset.
    ''' </summary>
    Private Sub tsbExportarListado_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbExportarListado.Click
        Me.Cursor = Cursors.WaitCursor
        Dim name As String = "C:\ControlActivos\CONSULTA.xls"
        Try
            If System.IO.File.Exists(name) = True Then
                System.IO.File.Delete(name)
            End If
        Catch ex As Exception
            MessageBox.Show("Cierre el documento CONSULTA antes de volver a generar", "TortebexTrack")
            Me.Cursor = Cursors.Arrow
            Return
        End Try

        ' A grid whose only row is the new-row line counts as empty; for example, RowCount 1 with
        ' Rows(0).IsNewRow skips the export. The file is still opened afterwards, and any failure
        ' to open it, such as a file that was never written, is ignored.
        If Grid.RowCount > 0 AndAlso Not (Grid.RowCount = 1 AndAlso Grid.Rows(0).IsNewRow) Then
            ExportToExcel(Grid, name)
        End If
        Try
            System.Diagnostics.Process.Start("C:\ControlActivos\CONSULTA.xls")
        Catch ex As Exception

        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Writes the grid as Excel 2003 XML Spreadsheet markup: three styles, five fixed column
    ''' widths, a header row built from HeaderText and then one row per data row. Every value is
    ''' written as a String cell.
    ''' </summary>
    Public Sub ExportToExcel(ByVal DGV As DataGridView, ByVal Flnm As String)
        Dim fs As New System.IO.StreamWriter(Flnm, False)
        fs.WriteLine("<?xml version=""1.0""?>")
        fs.WriteLine("<?mso-application progid=""Excel.Sheet""?>")
        fs.WriteLine("<Workbook xmlns=""urn:schemas-microsoft-com:office:spreadsheet"" xmlns:ss=""urn:schemas-microsoft-com:office:spreadsheet"">")
        fs.WriteLine("    <Styles>")
        fs.WriteLine("        <Style ss:ID=""hdr"">")
        fs.WriteLine("            <Alignment ss:Horizontal=""Center""/>")
        fs.WriteLine("            <Borders>")
        fs.WriteLine("                <Border ss:Position=""Left"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        fs.WriteLine("                <Border ss:Position=""Right"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        fs.WriteLine("                <Border ss:Position=""Top"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        fs.WriteLine("            </Borders>")
        fs.WriteLine("            <Font ss:FontName=""Calibri"" ss:Size=""11"" ss:Bold=""1""/>")
        fs.WriteLine("        </Style>")
        fs.WriteLine("        <Style ss:ID=""ksg"">")
        fs.WriteLine("            <Alignment ss:Vertical=""Bottom""/>")
        fs.WriteLine("            <Borders/>")
        fs.WriteLine("            <Font ss:FontName=""Calibri""/>")
        fs.WriteLine("        </Style>")
        fs.WriteLine("        <Style ss:ID=""isi"">")
        fs.WriteLine("            <Borders>")
        fs.WriteLine("                <Border ss:Position=""Bottom"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        fs.WriteLine("                <Border ss:Position=""Left"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        fs.WriteLine("                <Border ss:Position=""Right"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        fs.WriteLine("                <Border ss:Position=""Top"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        fs.WriteLine("            </Borders>")
        fs.WriteLine("            <Font ss:FontName=""Calibri"" ss:Size=""10""/>")
        fs.WriteLine("        </Style>")
        fs.WriteLine("    </Styles>")
        fs.WriteLine("    <Worksheet ss:Name=""Reporte"">")
        fs.WriteLine("        <Table>")
        fs.WriteLine("            <Column ss:Width=""100""/>")
        fs.WriteLine("            <Column ss:Width=""100""/>")
        fs.WriteLine("            <Column ss:Width=""100""/>")
        fs.WriteLine("            <Column ss:Width=""100""/>")
        fs.WriteLine("            <Column ss:Width=""100""/>")
        fs.WriteLine("            <Row ss:StyleID=""ksg"">")
        For i As Integer = 0 To DGV.Columns.Count - 1
            ' DoEvents lets the form repaint and handle input during a long export.
            Application.DoEvents()
            fs.WriteLine("            <Cell ss:StyleID=""hdr"">")
            fs.WriteLine("                <Data ss:Type=""String"">{0}</Data>", DGV.Columns(i).HeaderText)
            fs.WriteLine("            </Cell>")
        Next
        fs.WriteLine("            </Row>")
        ' The blank new-row line at the bottom of the grid, where there is one, is left out.
        For intRow As Integer = 0 To DGV.RowCount - 1
            If DGV.Rows(intRow).IsNewRow Then Continue For
            Application.DoEvents()
            fs.WriteLine("        <Row ss:StyleID=""ksg"" ss:utoFitHeight =""0"">")
            For intCol As Integer = 0 To DGV.Columns.Count - 1
                Application.DoEvents()
                fs.WriteLine("        <Cell ss:StyleID=""isi"">")
                ' Convert.ToString turns a Nothing or DBNull value into an empty string, and
                ' SecurityElement.Escape replaces &, <, >, quote and apostrophe with their XML
                ' entities.
                fs.WriteLine("            <Data ss:Type=""String"">{0}</Data>", System.Security.SecurityElement.Escape(Convert.ToString(DGV(intCol, intRow).Value).Trim()))
                fs.WriteLine("        </Cell>")
            Next
            fs.WriteLine("        </Row>")
        Next
        fs.WriteLine("        </Table>")
        fs.WriteLine("    </Worksheet>")
        fs.WriteLine("</Workbook>")
        ' Closing the writer flushes the buffered text to disk before the caller opens the file.
        fs.Close()
        fs = Nothing
    End Sub
End Class
