Imports System.Data
Imports System.Data.SqlClient
Imports System.IO
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6


Public Class frmBajaRefacciones

    ''' <summary>
    ''' Path of the file written by ExportToExcel; it is set by tsbExportarListado_Click just before
    ''' the export runs.
    ''' </summary>
    Dim Flnm As String
    ''' <summary>
    ''' Set by Grid_RowEnter from the current row's idcondicion column, and emptied by getrows
    ''' before a multi-row handoff.
    ''' </summary>
    Dim idcond As String = ""
    Dim idcondv As String = ""

    ''' <summary>
    ''' Comma-separated idrefacciones of the selected rows, built by getrows; each id is followed by
    ''' a comma, so two rows with ids 5 and 9 give "5,9,".
    ''' </summary>
    Dim idselecv As String = ""
    Dim idfolios As String = ""
    Dim idfol As String = ""
    ''' <summary>
    ''' idrefacciones of the row last entered in the grid; tsbNuevo_Click passes it to the
    ''' confirmation form.
    ''' </summary>
    Dim idselec As String = ""
    Dim varios As Boolean
    Dim clave As String = ""

    ''' <summary>
    ''' Wraps the same table the grid shows, so the search handlers can narrow the list by setting
    ''' busca.Filter without querying the database again.
    ''' </summary>
    Dim busca As New BindingSource

    ''' <summary>
    ''' Header text of the last clicked column, copied into the column combo.
    ''' </summary>
    Dim colsel As String = ""

    Private Sub frmBajaRefacciones_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The query must run first, because the column combo is filled from the grid columns that
        ' the query creates.
        cargadan()
        lfCargarComboColumnas()
    End Sub

    ''' <summary>
    ''' Writes the grid as SpreadsheetML text, which Excel opens as a workbook: first a style block,
    ''' then one header row of column titles, then one row per grid row, with every value typed as
    ''' String.
    ''' </summary>
    Public Sub ExportToExcel(ByVal DGV As DataGridView)

        ' False overwrites any existing file; the caller has already tried to delete it.
        Dim strWrite As New System.IO.StreamWriter(Flnm, False)

        'Construct the header of Excel xml
        strWrite.WriteLine("<?xml version=""1.0""?>")
        strWrite.WriteLine("<?mso-application progid=""Excel.Sheet""?>")
        strWrite.WriteLine("<Workbook xmlns=""urn:schemas-microsoft-com:office:spreadsheet"" xmlns:ss=""urn:schemas-microsoft-com:office:spreadsheet"">")

        strWrite.WriteLine("    <Styles>")
        strWrite.WriteLine("        <Style ss:ID=""hdr"">")
        strWrite.WriteLine("            <Alignment ss:Horizontal=""Center""/>")
        strWrite.WriteLine("            <Borders>")
        strWrite.WriteLine("                <Border ss:Position=""Left"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        strWrite.WriteLine("                <Border ss:Position=""Right"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        strWrite.WriteLine("                <Border ss:Position=""Top"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        strWrite.WriteLine("            </Borders>")
        strWrite.WriteLine("            <Font ss:FontName=""Calibri"" ss:Size=""11"" ss:Bold=""1""/>")
        strWrite.WriteLine("        </Style>")

        strWrite.WriteLine("        <Style ss:ID=""ksg"">")
        strWrite.WriteLine("            <Alignment ss:Vertical=""Bottom""/>")
        strWrite.WriteLine("            <Borders/>")
        strWrite.WriteLine("            <Font ss:FontName=""Calibri""/>")
        strWrite.WriteLine("        </Style>")

        strWrite.WriteLine("        <Style ss:ID=""isi"">")
        strWrite.WriteLine("            <Borders>")
        strWrite.WriteLine("                <Border ss:Position=""Bottom"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        strWrite.WriteLine("                <Border ss:Position=""Left"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        strWrite.WriteLine("                <Border ss:Position=""Right"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        strWrite.WriteLine("                <Border ss:Position=""Top"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        strWrite.WriteLine("            </Borders>")
        strWrite.WriteLine("            <Font ss:FontName=""Calibri"" ss:Size=""10""/>")
        strWrite.WriteLine("        </Style>")
        strWrite.WriteLine("    </Styles>")

        strWrite.WriteLine("    <Worksheet ss:Name=""Reporte"">")
        strWrite.WriteLine("        <Table>")
        ' Only the first five columns get a fixed width of 100; any further columns keep Excel's
        ' default width.
        strWrite.WriteLine("            <Column ss:Width=""100""/>")
        strWrite.WriteLine("            <Column ss:Width=""100""/>")
        strWrite.WriteLine("            <Column ss:Width=""100""/>")
        strWrite.WriteLine("            <Column ss:Width=""100""/>")
        strWrite.WriteLine("            <Column ss:Width=""100""/>")

        'Write column header
        strWrite.WriteLine("            <Row ss:StyleID=""ksg"">")
        For vA As Integer = 0 To DGV.Columns.Count - 1

            ' Lets the form repaint while a large grid is being written.
            Application.DoEvents()
            strWrite.WriteLine("            <Cell ss:StyleID=""hdr"">")
            strWrite.WriteLine("                <Data ss:Type=""String"">{0}</Data>", DGV.Columns(vA).HeaderText)
            strWrite.WriteLine("            </Cell>")

        Next
        strWrite.WriteLine("            </Row>")

        'Write the rest of the data
        For vA As Integer = 0 To DGV.RowCount - 2
            Application.DoEvents()
            strWrite.WriteLine("        <Row ss:StyleID=""ksg"" ss:utoFitHeight =""0"">")

            For vB As Integer = 0 To DGV.Columns.Count - 1
                Application.DoEvents()
                strWrite.WriteLine("        <Cell ss:StyleID=""isi"">")
                ' Escape replaces the XML-reserved characters (&, <, >, quotes) so that cell text
                ' cannot break the markup.
                strWrite.WriteLine("            <Data ss:Type=""String"">{0}</Data>", System.Security.SecurityElement.Escape(DGV.Item(vB, vA).Value.ToString.Trim))
                strWrite.WriteLine("        </Cell>")
            Next
            strWrite.WriteLine("        </Row>")
        Next
        strWrite.WriteLine("        </Table>")
        strWrite.WriteLine("    </Worksheet>")
        strWrite.WriteLine("</Workbook>")

        ' Closing flushes the buffered text; before this the file on disk may be incomplete.
        strWrite.Close()
        strWrite = Nothing

    End Sub
    Sub cargadan()


        ' Lists spare parts whose condition name contains BAJA and whose estado_ref is below 10,
        ' together with their relation data.
        Dim n As String = "  select tblrefacciones.idrefacciones as idrefacciones,tblrefacciones.idcondicion as idcondicion,tblrelacion.clave, linea,tblrelacion.modelo_terminal,no_inventario,descripcion,marca,modelo,serie,detalles_baja  "

        ' Each correlated subquery takes the most recent output record (by fecha_salida) for the
        ' part; because all five use the same ordering, they normally describe the same movement.
        n = n & " ,(select top 1 nombre_origen from tblsalidas_manto_ref inner join tblorigenes on idorigenes = iddestino where idref = idrefacciones  order by fecha_salida desc) as Origen "
        n = n & " ,(select top 1 Fecha_Salida from tblsalidas_manto_ref inner join tblorigenes on idorigenes = iddestino where idref = idrefacciones  order by fecha_salida desc) as Fecha_Salida_Almacen "
        n = n & " ,(select top 1 Fecha_Entrega from tblsalidas_manto_ref inner join tblorigenes on idorigenes = iddestino where idref = idrefacciones  order by fecha_salida desc) as Fecha_Devolucion "
        n = n & " ,(select top 1 comentarios_recepcion from tblsalidas_manto_ref inner join tblorigenes on idorigenes = iddestino where idref = idrefacciones  order by fecha_salida desc) as Comentarios_Recepcion "
        n = n & " ,(select top 1 folio_registro from tblsalidas_manto_ref inner join tblorigenes on idorigenes = iddestino where idref = idrefacciones  order by fecha_salida desc) as Folio_laboratorio "

        n = n & " from tblRefacciones "

        n = n & " inner join tblcondiciones on idcondiciones= idcondicion"
        n = n & " inner join tblrelacion on idrelacion = idrel "
        n = n & " where nombre_condicion like '%BAJA%' and estado_ref <10"

        Try

            ' Any failure here is silently ignored, although Consultar already shows its own
            ' message box for fill errors.
            Consultar(n)

        Catch ex As Exception

        End Try
        Try
            ' These ids are kept in the table for the row handlers but hidden from the user; this
            ' is a separate Try because the columns do not exist if the query failed.
            Grid.Columns.Item("idcondicion").Visible = False
            Grid.Columns.Item("idrefacciones").Visible = False

        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Runs any SELECT against the connection string from AccesoBD and binds the result to both the
    ''' grid and busca, then updates the total label.
    ''' </summary>
    Sub Consultar(ByVal consulta As String)
        Dim CADENA As String = ""
        Dim CONSULTA_SQL As String = ""
        Dim TABLA_SQL As SqlDataAdapter
        Dim DATOS As Data.DataSet
        Dim MENSAJE_ERROR As String
        Dim BD As New AccesoBD
        CONSULTA_SQL = consulta
        CADENA = BD.Cadena
        TABLA_SQL = New SqlDataAdapter(CONSULTA_SQL, CADENA)
        DATOS = New Data.DataSet
        Try
            ' The Fill adapter opens and closes the connection itself; the data is kept in the
            ' DataSet, so the adapter can be disposed right away.
            TABLA_SQL.Fill(DATOS, "tabla1")
            TABLA_SQL.Dispose()
            Grid.DataSource = DATOS.Tables(0)
            busca.DataSource = DATOS.Tables(0)
        Catch ex As Exception
            TABLA_SQL.Dispose()
            MENSAJE_ERROR = ex.Message
            MessageBox.Show(MENSAJE_ERROR)
        End Try
        Try
            ' The count includes every row the grid holds at the moment, read after binding.
            lbltot.Text = "Total: " + Val(Grid.Rows.Count).ToString
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Remembers the ids of the row the user moves into, so the single-row delete path has
    ''' something to send.
    ''' </summary>
    Private Sub Grid_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.RowEnter
        Try

            ' A missing column or an empty cell throws, and the Catch leaves the earlier values
            ' unchanged.
            idselec = Grid.Rows(e.RowIndex).Cells.Item("idrefacciones").Value
            idcond = Grid.Rows(e.RowIndex).Cells.Item("idcondicion").Value
            clave = Grid.Rows(e.RowIndex).Cells.Item("clave").Value

            idfol = Grid.Rows(e.RowIndex).Cells.Item("idsalidas_manto_ref").Value
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Builds the comma lists from the currently selected rows and returns False, after warning the
    ''' user, when nothing is selected.
    ''' </summary>
    Private Function getrows() As Boolean

        Dim Rcount As Integer
        Dim Sbox As New System.Text.StringBuilder
        Rcount = Grid.Rows.GetRowCount(DataGridViewElementStates.Selected)

        If Rcount > 0 Then
            idselecv = ""
            idcond = ""
            idcondv = ""
            idfolios = ""
            ' The order follows Grid.SelectedRows, not the order on screen, so idselecv and
            ' idcondv stay paired by position.
            For i As Integer = 0 To Rcount - 1 Step 1

                idselecv = idselecv & Grid.SelectedRows(i).Cells.Item("idrefacciones").Value & ","
                idcondv = idcondv & Grid.SelectedRows(i).Cells.Item("idcondicion").Value & ","
            Next

            getrows = True
        Else
            MessageBox.Show("Seleccione al menos un registro de la tabla")
            getrows = False
        End If

    End Function


    ''' <summary>
    ''' Opens the confirmation form either for several rows (as comma lists) or for the single row
    ''' last entered.
    ''' </summary>
    Private Sub tsbNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbNuevo.Click


        ' The multi-row path is used only when two or more rows are selected; one selected row
        ' takes the single-row path below.
        If Grid.Rows.GetRowCount(DataGridViewElementStates.Selected) > 1 Then
            With frmbajaconfirmar
                If getrows() Then
                    .idref = idselec
                    .idcond = idcond

                    ' The form is shown inside the main MDI window.
                    .MdiParent = frmPrincipalEx
                    .StartPosition = FormStartPosition.CenterScreen
                    .Show()
                    ' In this branch the multiple flag and the lists are set after Show, so the
                    ' form receives them once it is already visible.
                    .multiple = True
                    .multref = idselecv
                    .multcond = idcondv


                End If

            End With

        Else
            With frmbajaconfirmar

                .idref = idselec
                .idcond = idcond

                .MdiParent = frmPrincipalEx
                .StartPosition = FormStartPosition.CenterScreen
                .Show()

            End With
        End If

    End Sub

    Private Sub tsbSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Filters on the column named in the combo; single quotes are doubled so that the text stays
    ''' inside the LIKE string literal.
    ''' </summary>
    Private Sub cmdBusquedaNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdBusquedaNext.Click
        ' For example, column marca and text ab'c give the filter marca like '%ab''c%' after
        ' escaping.
        busca.Filter = cboFiltroColumna.Text & " like '%" & lfEscaparLike(txtBusqueda.Text).Replace("'", "''") & "%'"
        Grid.Refresh()
        lbltot.Text = "Total: " + Val(Grid.Rows.Count).ToString
    End Sub
    ''' <summary>
    ''' Fills the search combo with the grid's column titles, cutting any " (" suffix, so "Origen
    ''' (x)" becomes "Origen"; the column index is stored as each item's data.
    ''' </summary>
    Private Sub lfCargarComboColumnas()
        Dim intColID As Integer
        Dim intListID As Integer
        Dim strColNam As String

        For intColID = 0 To Grid.ColumnCount - 1
            strColNam = Grid.Columns(intColID).HeaderText
            If InStr(strColNam, " (") <> 0 Then strColNam = Strings.Left(strColNam, InStr(strColNam, " (") - 1)
            ' Columns titled Restringido are left out of the search list.
            If strColNam <> "Restringido" Then
                intListID = cboFiltroColumna.Items.Add(strColNam)
                VB6.SetItemData(cboFiltroColumna, intListID, intColID)
            End If
        Next intColID
    End Sub
    Private Sub Grid_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.CellClick
        Try

            ' Clicking a cell selects its column for searching; a click on the row header has no
            ' valid column index, and the Catch ignores it.
            colsel = CType(sender.columns(e.ColumnIndex).headercell.value, String)
            cboFiltroColumna.Text = colsel

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' The pattern '%%' matches any clave value, which undoes an earlier search filter.
    ''' </summary>
    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        Me.Cursor = Cursors.WaitCursor

        Try
            busca.Filter = "clave like '%%'"
            Grid.Refresh()
            lbltot.Text = "Total: " + Val(Grid.Rows.Count).ToString
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        End Try

        Me.Cursor = Cursors.Default
    End Sub

    Private Sub txtBusqueda_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBusqueda.KeyPress
        ' Only Enter starts the search; other keys type into the box as usual.
        If e.KeyChar = ChrW(Keys.Return) Then
            Try
                ' A bad column name makes the filter throw, which is why the message asks the user
                ' to pick a column.
                busca.Filter = cboFiltroColumna.Text & " like '%" & txtBusqueda.Text.Replace("'", "''") & "%'"
                Grid.Refresh()
                lbltot.Text = "Total: " + Val(Grid.Rows.Count).ToString
            Catch ex As Exception
                MessageBox.Show("Seleccione la columna")
            End Try

        End If
    End Sub

    ''' <summary>
    ''' Exports to a fixed path and opens the result with the program registered for .xls files.
    ''' </summary>
    Private Sub tsbExportarListado_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbExportarListado.Click
        Me.Cursor = Cursors.WaitCursor
        Flnm = "C:\ControlActivos\CONSULTA.xls"
        Try
            ' Deleting first shows whether the file is still open elsewhere; if it is locked, the
            ' export stops before anything is written.
            If File.Exists(Flnm) Then
                File.Delete(Flnm)
            End If
        Catch ex1 As Exception
            MessageBox.Show("Cierre el documento CONSULTA antes de volver a generar", "TortebexTrack")
            Me.Cursor = Cursors.Arrow

            Exit Sub
        End Try

        ' Nothing is exported when the grid holds no rows or only the new-row placeholder.
        If Grid.RowCount > 0 AndAlso Not (Grid.RowCount = 1 AndAlso Grid.Rows(0).IsNewRow) Then
            ExportToExcel(Grid)
        End If
        Try
            ' When nothing was exported, the file was already deleted, so this start fails and the
            ' empty Catch hides the error.
            System.Diagnostics.Process.Start("C:\ControlActivos\CONSULTA.xls")
        Catch ex As Exception
        End Try

        Me.Cursor = Cursors.Default
    End Sub

    Private Sub cboFiltroColumna_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboFiltroColumna.SelectedIndexChanged

    End Sub
End Class
