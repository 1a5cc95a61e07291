''' <summary>
''' Lists business units with their company and any date range joined from tbltermino, shows the
''' entered row's values in text boxes, and exports the grid to a spreadsheet file. On load, cargar
''' builds the SELECT and hands it to Consultar, which binds the result to Grid. Each RowEnter then
''' copies that row's id into idselec and its name and dates into the text boxes. The buttons that
''' act on "the selected item" read idselec, so it is the state shared between the grid and every
''' action. Export writes XML Spreadsheet markup to a fixed path and then opens that file.
''' </summary>
Public Class frmTermino


    Dim ismod As Boolean = False
    ''' <summary>
    ''' Id of the row last entered in Grid. It stays empty until RowEnter has fired at least once.
    ''' </summary>
    Dim idselec As String = ""
    ''' <summary>
    ''' Export path. tsbExportarListado_Click sets it before calling ExportToExcel, which opens a
    ''' writer on it, so that order must hold.
    ''' </summary>
    Dim Flnm As String
    Private Sub tsbNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        lfHabilitarControles(True)
        txtNombre.Text = ""

    End Sub

    ''' <summary>
    ''' Switches between edit mode (True) and browse mode (False). In edit mode the grid and modify
    ''' button are disabled, so idselec cannot change while a name is being typed.
    ''' </summary>
    Private Sub lfHabilitarControles(ByVal pbolEnabled As Boolean)

        tsbModificar.Enabled = Not pbolEnabled
        txtNombre.Enabled = pbolEnabled
        txtNombre.ReadOnly = Not pbolEnabled
        Grid.Enabled = Not pbolEnabled

        ' Permissions are applied only when returning to browse mode, after tsbModificar has been
        ' re-enabled, so the final button state is left to lfVerificarPermisos.
        If Not pbolEnabled Then
            lfVerificarPermisos(pEnumCatPermisos.ecpAreas)
        End If
    End Sub

    Private Sub tsbCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        lfHabilitarControles(False)

    End Sub

    Private Sub tsbModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbModificar.Click
        Cursor = Cursors.WaitCursor

        ' Uses the default instance of frmFechas, passing the selected id as idun. Show does not
        ' block, so the cursor is restored as soon as the form appears.
        With frmFechas


            .idun = idselec
            .MdiParent = frmPrincipalEx
            .StartPosition = FormStartPosition.CenterScreen
            .Show()
        End With
        Cursor = Cursors.Default
    End Sub

    Private Sub lfCargarItemDesdeGrid(ByVal pintRowIndex As Integer)

        Try
            ' Cells are read by column name, so only result sets that contain these columns fill
            ' the boxes. Any exception, such as a missing column or a NULL date that cannot be
            ' converted to String, is swallowed. Fields set before the failing line keep the new
            ' values, and the rest keep the previous row's values.
            idselec = Grid.Rows(pintRowIndex).Cells("idUnidadNegocio").Value

            txtNombre.Text = Grid.Rows(pintRowIndex).Cells("UnidadNegocio").Value
            txtfechaini.Text = Grid.Rows(pintRowIndex).Cells("fecha_inicio").Value
            txtfechafin.Text = Grid.Rows(pintRowIndex).Cells("fecha_fin").Value

        Catch ex As Exception

        End Try
    End Sub

    Private Sub Grid_RowEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.RowEnter

        ' Also fires when a freshly bound grid makes its first row current, so idselec is set
        ' right after each load.
        lfCargarItemDesdeGrid(e.RowIndex)

    End Sub


    ''' <summary>
    ''' Runs any SELECT text through a SqlDataAdapter built from the connection string in
    ''' AccesoBD.Cadena. Fill opens and closes the connection itself. On a query error the message
    ''' is shown and the grid keeps its previous data source.
    ''' </summary>
    Public Sub Consultar(ByVal consulta As String)

        Dim mconsBD As New AccesoBD
        Dim StrConexion As String = ""
        Dim Cons As String = ""


        Cons = consulta
        StrConexion = mconsBD.Cadena
        Dim myAdapter As New SqlClient.SqlDataAdapter(Cons, StrConexion)
        Dim DS As New DataSet
        Try
            myAdapter.Fill(DS, "tabla1")
            myAdapter.Dispose()
            Grid.DataSource = DS.Tables(0)
        Catch ex As Exception
            myAdapter.Dispose()
            MessageBox.Show(ex.Message)
        End Try
        ' A separate Try lets the row total still be attempted when a query has no idUnidadNegocio
        ' column to hide.
        Try
            Grid.Columns("idUnidadNegocio").Visible = False
            ' One is subtracted for the placeholder row the grid shows when adding rows is
            ' allowed. For example, 10 data rows plus the placeholder gives 11 - 1, displayed as
            ' "Total: 10".
            lblTot.Text = "Total: " & Val(Grid.Rows.Count - 1).ToString
        Catch ex As Exception
        End Try

    End Sub

    Private Sub frmTermino_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cargar()
        Me.WindowState = FormWindowState.Maximized

    End Sub
    ''' <summary>
    ''' Builds the unit listing used on load and after saving. Its column aliases (UnidadNegocio,
    ''' fecha_inicio, fecha_fin, idUnidadNegocio) are the names lfCargarItemDesdeGrid reads.
    ''' </summary>
    Public Sub cargar()
        Dim consult As String
        Try
            consult = ""

            consult = consult & " Select idUnidadNegocio"
            consult = consult & " ,NombreUN as UnidadNegocio"
            consult = consult & " ,NombreEmpresa"
            consult = consult & " ,CBSAP as CentroBeneficoSAP"
            consult = consult & " ,isBodega "
            consult = consult & " ,fecha_inicio"
            consult = consult & " ,fecha_fin"
            consult = consult & " from tblUnidadNegocio"

            ' The inner join keeps only units whose idEmpresa matches a company row.
            consult = consult & " INNER JOIN tblEmpresa"
            consult = consult & " on tblUnidadNegocio.idEmpresa = tblEmpresa.idEmpresa"

            ' The full outer join adds the date columns. Units without a tbltermino row get NULL
            ' dates, and tbltermino rows without a matching unit appear with NULL unit columns.
            consult = consult & "  FULL OUTER JOIN tbltermino on idUnidadNegocio = idUN "

            ' SQL Server accepts the select-list alias here, so the sort is by NombreUN.
            consult = consult & " order by UnidadNegocio"

            Consultar(consult)
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        End Try

    End Sub
    Private Sub tsbGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


        ' Only a non-empty name is saved. It is trimmed, upper-cased and has single quotes doubled
        ' before it is embedded in the UPDATE.
        If txtNombre.Text.Length > 0 Then

            Dim sql As String = ""

            sql = sql & " UPDATE tblUnidadNegocio SET NombreUN = '" & txtNombre.Text.Trim.ToUpper.Replace("'", "''") & "'"
            sql = sql & " WHERE idUnidadNegocio = " & idselec

            Try
                sql = pfExecQuery(sql, Nothing)
                ' pfExecQuery returns text, and the message shown depends only on whether that
                ' text contains the character 0.
                If sql.Contains("0") Then
                    MessageBox.Show("Datos no insertados")
                Else
                    MessageBox.Show("Datos insertados correctamente!")
                End If
            Catch ex As Exception
                MessageBox.Show("Error al insertar")
            End Try

            Try
                ' Reloading shows the new name in the list. Controls return to browse mode
                ' whatever the outcome.
                cargar()
            Catch ex As Exception
                MessageBox.Show(ex.Message.ToString)
            End Try
            lfHabilitarControles(False)
        End If

    End Sub

    Private Sub Grid_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.CellContentClick

    End Sub

    Private Sub tsbSalir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbSalir.Click
        Close()

    End Sub

    Private Sub tsbEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim sql As String = ""

        ' Deletion is refused when any tblBien row references this id. Val turns a non-numeric or
        ' empty lookup result into 0, which lets the delete go ahead.
        If Val(lfGetDato("Select count(bieF_Area) as conteo from tblBien where bieF_Area = '" & idselec.Replace("'", "''") & "'", "conteo")) > 0 Then
            MessageBox.Show("Esta Dato lo contiene algún elemento de la tabla de bienes", "TortebexTrack")
            Exit Sub
        End If

        sql = "DELETE FROM tblArea where idArea = '" & idselec.Replace("'", "''") & "'"

        Try
            sql = pfExecQuery(sql, Nothing)
            If sql.Contains("0") Then
                MessageBox.Show("Operación no realizada")
            Else
                MessageBox.Show("Dato eliminado correctamente!")
            End If
        Catch ex As Exception
            MessageBox.Show("Error al eliminar")
        End Try

        Try
            ' After deleting, the grid is rebound to the area list. Its columns differ from
            ' cargar's, so Consultar's column hiding fails silently here.
            Consultar("Select idArea, NombreArea as NombreArea from tblArea")
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        End Try
    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Dim sql As String = ""

            ' Anti-join: the left outer join plus the IS NULL filter keeps only areas that no
            ' tblBien row references.
            sql += " Select idArea , NombreArea  "
            sql += " From [tblArea]  T1"
            sql += " Left Outer Join"
            sql += " tblBien T2"
            sql += " ON   T1.idArea  = T2.bieF_Area "
            sql += " where T2.bieF_Area Is null"
            Consultar(sql)
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        End Try
    End Sub

    Private Sub tsbExportarListado_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbExportarListado.Click

        Me.Cursor = Cursors.WaitCursor

        ' The export always goes to the same file, and any earlier copy is deleted first. If the
        ' delete fails, typically because the file is open in a spreadsheet program, the export is
        ' abandoned.
        Flnm = "C:\ControlActivos\" & "CONSULTA" & ".xls"
        Try
            If System.IO.File.Exists(Flnm) = True Then
                System.IO.File.Delete(Flnm)
            End If
        Catch ex As Exception
            MessageBox.Show("Cierre el documento CONSULTA antes de volver a generar", "TortebexTrack")
            Me.Cursor = Cursors.Arrow
            Exit Sub
        End Try

        ' Writing is skipped when the grid is empty or holds only the new-row placeholder.
        If Grid.RowCount > 0 AndAlso Not (Grid.RowCount = 1 AndAlso Grid.Rows(0).IsNewRow) Then
            ExportToExcel(Grid)
        End If

        Try
            ' Opens the file with its associated program. Errors are ignored, including the case
            ' where nothing was written and the file does not exist.
            Process.Start("C:\ControlActivos\CONSULTA" & ".xls")
        Catch ex As Exception

        End Try
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Writes the grid as XML Spreadsheet markup. Column 0 is skipped in both loops, which leaves
    ''' out idUnidadNegocio under cargar's query. The row loop stops at RowCount - 2 to leave out
    ''' the final row, the new-row placeholder.
    ''' </summary>
    Private Sub ExportToExcel(ByVal DGV As DataGridView)
        Dim objWriter As New System.IO.StreamWriter(Flnm, False)

        objWriter.WriteLine("<?xml version=""1.0""?>")
        objWriter.WriteLine("<?mso-application progid=""Excel.Sheet""?>")
        objWriter.WriteLine("<Workbook xmlns=""urn:schemas-microsoft-com:office:spreadsheet"" xmlns:ss=""urn:schemas-microsoft-com:office:spreadsheet"">")

        objWriter.WriteLine("    <Styles>")

        'Estilo encabezado
        objWriter.WriteLine("        <Style ss:ID=""hdr"">")
        objWriter.WriteLine("            <Alignment ss:Horizontal=""Center""/>")
        objWriter.WriteLine("            <Borders>")
        objWriter.WriteLine("                <Border ss:Position=""Left"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        objWriter.WriteLine("                <Border ss:Position=""Right"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        objWriter.WriteLine("                <Border ss:Position=""Top"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        objWriter.WriteLine("            </Borders>")
        objWriter.WriteLine("            <Font ss:FontName=""Calibri"" ss:Size=""11"" ss:Bold=""1""/>")
        objWriter.WriteLine("        </Style>")

        'Estilo datos
        objWriter.WriteLine("        <Style ss:ID=""ksg"">")
        objWriter.WriteLine("            <Alignment ss:Vertical=""Bottom""/>")
        objWriter.WriteLine("            <Borders/>")
        objWriter.WriteLine("            <Font ss:FontName=""Calibri""/>")
        objWriter.WriteLine("        </Style>")

        'Estilo Borde de datos
        objWriter.WriteLine("        <Style ss:ID=""isi"">")
        objWriter.WriteLine("            <Borders>")
        objWriter.WriteLine("                <Border ss:Position=""Bottom"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        objWriter.WriteLine("                <Border ss:Position=""Left"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        objWriter.WriteLine("                <Border ss:Position=""Right"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        objWriter.WriteLine("                <Border ss:Position=""Top"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        objWriter.WriteLine("            </Borders>")
        objWriter.WriteLine("            <Font ss:FontName=""Calibri"" ss:Size=""10""/>")
        objWriter.WriteLine("        </Style>")

        objWriter.WriteLine("    </Styles>")

        'Comienza nueva hoja
        objWriter.WriteLine("    <Worksheet ss:Name=""Reporte"">")
        objWriter.WriteLine("        <Table>")

        'Asigna ancho de columnas
        objWriter.WriteLine("            <Column ss:Width=""100""/>")
        objWriter.WriteLine("            <Column ss:Width=""100""/>")
        objWriter.WriteLine("            <Column ss:Width=""100""/>")
        objWriter.WriteLine("            <Column ss:Width=""100""/>")
        objWriter.WriteLine("            <Column ss:Width=""100""/>")

        'Asigna estilo encabezado
        objWriter.WriteLine("            <Row ss:StyleID=""ksg"">")
        For I As Integer = 1 To DGV.Columns.Count - 1
            ' DoEvents keeps the window repainting during long exports.
            Application.DoEvents()
            objWriter.WriteLine("            <Cell ss:StyleID=""hdr"">")
            objWriter.WriteLine("                <Data ss:Type=""String"">{0}</Data>", DGV.Columns(I).HeaderText)
            objWriter.WriteLine("            </Cell>")
        Next
        objWriter.WriteLine("            </Row>")

        'Recorre columnas en cada renglón
        For J As Integer = 0 To DGV.RowCount - 2
            Application.DoEvents()
            objWriter.WriteLine("        <Row ss:StyleID=""ksg"" ss:utoFitHeight =""0"">")

            For K As Integer = 1 To DGV.Columns.Count - 1
                Application.DoEvents()
                objWriter.WriteLine("        <Cell ss:StyleID=""isi"">")
                Try
                    ' Escape turns &, <, >, quotes and apostrophes into entities so values cannot
                    ' break the markup. A Nothing value throws on ToString and is written as an
                    ' empty cell instead.
                    objWriter.WriteLine("            <Data ss:Type=""String"">{0}</Data>", System.Security.SecurityElement.Escape(DGV.Item(K, J).Value.ToString.Trim))
                Catch ex As Exception
                    objWriter.WriteLine("            <Data ss:Type=""String"">{0}</Data>", "")
                End Try
                objWriter.WriteLine("        </Cell>")
            Next
            objWriter.WriteLine("        </Row>")
        Next

        objWriter.WriteLine("        </Table>")
        objWriter.WriteLine("    </Worksheet>")
        objWriter.WriteLine("</Workbook>")
        ' Closing flushes and releases the file so the following Process.Start can open it.
        objWriter.Close()
        objWriter = Nothing
    End Sub

End Class
