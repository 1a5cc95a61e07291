Imports System.Data.OleDb
Imports System.IO
Imports System.Data.SqlClient
Partial Public Class frmInventarios
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes the grid to FlNm as Excel 2003 XML Spreadsheet text. Each caller sets FlNm just
    ''' before the call. The file is XML even though callers give it an .xls name. Three styles are
    ''' declared once and referenced by ID: hdr for header cells, ksg for rows and isi for data
    ''' cells. Every cell is typed String, so numbers and dates reach Excel as text.
    ''' </summary>
    Private Sub ExportToExcel(ByVal DGV As DataGridView)
        ' Append is False, so an existing file at FlNm is overwritten. The writer is created
        ' before the Try, so a failure to open the file goes straight to the caller.
        Dim strStreamWriter As StreamWriter

        Dim i As Integer
        Dim C As Integer

        ' get a stream writer for the file to export to
        strStreamWriter = New StreamWriter(FlNm, False)
        ' Finally closes the writer even when a write throws, so a failed export can leave a
        ' truncated workbook on disk.
        Try

        strStreamWriter.WriteLine("<?xml version=""1.0""?>")
        strStreamWriter.WriteLine("<?mso-application progid=""Excel.Sheet""?>")
        strStreamWriter.WriteLine("<Workbook xmlns=""urn:schemas-microsoft-com:office:spreadsheet"" xmlns:ss=""urn:schemas-microsoft-com:office:spreadsheet"">")
        strStreamWriter.WriteLine("    <Styles>")
        strStreamWriter.WriteLine("        <Style ss:ID=""hdr"">")
        strStreamWriter.WriteLine("            <Alignment ss:Horizontal=""Center""/>")
        strStreamWriter.WriteLine("            <Borders>")
        strStreamWriter.WriteLine("                <Border ss:Position=""Left"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        strStreamWriter.WriteLine("                <Border ss:Position=""Right"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        strStreamWriter.WriteLine("                <Border ss:Position=""Top"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        strStreamWriter.WriteLine("            </Borders>")
        strStreamWriter.WriteLine("            <Font ss:FontName=""Calibri"" ss:Size=""11"" ss:Bold=""1""/>")
        strStreamWriter.WriteLine("        </Style>")
        strStreamWriter.WriteLine("        <Style ss:ID=""ksg"">")
        strStreamWriter.WriteLine("            <Alignment ss:Vertical=""Bottom""/>")
        strStreamWriter.WriteLine("            <Borders/>")
        strStreamWriter.WriteLine("            <Font ss:FontName=""Calibri""/>")
        strStreamWriter.WriteLine("        </Style>")
        strStreamWriter.WriteLine("        <Style ss:ID=""isi"">")
        strStreamWriter.WriteLine("            <Borders>")
        strStreamWriter.WriteLine("                <Border ss:Position=""Bottom"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        strStreamWriter.WriteLine("                <Border ss:Position=""Left"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        strStreamWriter.WriteLine("                <Border ss:Position=""Right"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        strStreamWriter.WriteLine("                <Border ss:Position=""Top"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        strStreamWriter.WriteLine("            </Borders>")
        strStreamWriter.WriteLine("            <Font ss:FontName=""Calibri"" ss:Size=""10""/>")
        strStreamWriter.WriteLine("        </Style>")
        strStreamWriter.WriteLine("    </Styles>")
        strStreamWriter.WriteLine("    <Worksheet ss:Name=""Reporte"">")
        strStreamWriter.WriteLine("        <Table>")

        ' Only the first five columns get an explicit width of 100. Any further columns keep
        ' Excel's default width.
        strStreamWriter.WriteLine("            <Column ss:Width=""100""/>")
        strStreamWriter.WriteLine("            <Column ss:Width=""100""/>")
        strStreamWriter.WriteLine("            <Column ss:Width=""100""/>")
        strStreamWriter.WriteLine("            <Column ss:Width=""100""/>")
        strStreamWriter.WriteLine("            <Column ss:Width=""100""/>")
        strStreamWriter.WriteLine("            <Row ss:StyleID=""ksg"">")

        ' Header cells take each column's HeaderText in column-index order. The Columns collection
        ' includes hidden columns, so they are exported too.
        For i = 0 To DGV.Columns.Count - 1
            ' DoEvents lets the form repaint during long exports. Any click it processes runs
            ' while the file is still open.
            System.Windows.Forms.Application.DoEvents()
            strStreamWriter.WriteLine("            <Cell ss:StyleID=""hdr"">")
            strStreamWriter.WriteLine("                <Data ss:Type=""String"">{0}</Data>", DGV.Columns(i).HeaderText)

            strStreamWriter.WriteLine("            </Cell>")
        Next
        strStreamWriter.WriteLine("            </Row>")

        ' The last grid row is left out. When the grid allows adding rows, that row is the blank
        ' entry row. For example, three data rows plus the entry row give RowCount 4, and the loop
        ' writes rows 0 to 2.
        For i = 0 To DGV.RowCount - 2
            System.Windows.Forms.Application.DoEvents()
            strStreamWriter.WriteLine("        <Row ss:StyleID=""ksg"" ss:utoFitHeight =""0"">")

            For C = 0 To DGV.Columns.Count - 1
                System.Windows.Forms.Application.DoEvents()
                strStreamWriter.WriteLine("        <Cell ss:StyleID=""isi"">")
                ' Convert.ToString turns Nothing or DBNull into an empty string.
                ' SecurityElement.Escape turns <, >, &, quotes and apostrophes into XML entities,
                ' so cell text cannot break the markup.
                strStreamWriter.WriteLine("            <Data ss:Type=""String"">{0}</Data>", System.Security.SecurityElement.Escape(Convert.ToString(DGV.Item(C, i).Value)))
                strStreamWriter.WriteLine("        </Cell>")
            Next
            strStreamWriter.WriteLine("        </Row>")
        Next

        strStreamWriter.WriteLine("        </Table>")
        strStreamWriter.WriteLine("    </Worksheet>")
        strStreamWriter.WriteLine("</Workbook>")

        Finally
            strStreamWriter.Close()
        End Try
        strStreamWriter = Nothing
    End Sub

    ''' <summary>
    ''' Uses the same layout as ExportToExcel, but reads a DataTable and takes its captions from
    ''' encabezado. The header row has encabezado.Length cells, while each data row has one cell per
    ''' table column. The two counts must agree for the captions to sit over their data.
    ''' </summary>
    Private Sub ExportToExceldt(ByVal DGV As DataTable, ByVal encabezado As String())
        Dim strStreamWriter As StreamWriter

        Dim i As Integer

        ' get a stream writer for the file to export to
        strStreamWriter = New StreamWriter(FlNm, False)
        Try

        strStreamWriter.WriteLine("<?xml version=""1.0""?>")
        strStreamWriter.WriteLine("<?mso-application progid=""Excel.Sheet""?>")
        strStreamWriter.WriteLine("<Workbook xmlns=""urn:schemas-microsoft-com:office:spreadsheet"" xmlns:ss=""urn:schemas-microsoft-com:office:spreadsheet"">")
        strStreamWriter.WriteLine("    <Styles>")
        strStreamWriter.WriteLine("        <Style ss:ID=""hdr"">")
        strStreamWriter.WriteLine("            <Alignment ss:Horizontal=""Center""/>")
        strStreamWriter.WriteLine("            <Borders>")
        strStreamWriter.WriteLine("                <Border ss:Position=""Left"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        strStreamWriter.WriteLine("                <Border ss:Position=""Right"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        strStreamWriter.WriteLine("                <Border ss:Position=""Top"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        strStreamWriter.WriteLine("            </Borders>")
        strStreamWriter.WriteLine("            <Font ss:FontName=""Calibri"" ss:Size=""11"" ss:Bold=""1""/>")
        strStreamWriter.WriteLine("        </Style>")
        strStreamWriter.WriteLine("        <Style ss:ID=""ksg"">")
        strStreamWriter.WriteLine("            <Alignment ss:Vertical=""Bottom""/>")
        strStreamWriter.WriteLine("            <Borders/>")
        strStreamWriter.WriteLine("            <Font ss:FontName=""Calibri""/>")
        strStreamWriter.WriteLine("        </Style>")
        strStreamWriter.WriteLine("        <Style ss:ID=""isi"">")
        strStreamWriter.WriteLine("            <Borders>")
        strStreamWriter.WriteLine("                <Border ss:Position=""Bottom"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        strStreamWriter.WriteLine("                <Border ss:Position=""Left"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        strStreamWriter.WriteLine("                <Border ss:Position=""Right"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        strStreamWriter.WriteLine("                <Border ss:Position=""Top"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        strStreamWriter.WriteLine("            </Borders>")
        strStreamWriter.WriteLine("            <Font ss:FontName=""Calibri"" ss:Size=""10""/>")
        strStreamWriter.WriteLine("        </Style>")
        strStreamWriter.WriteLine("    </Styles>")
        strStreamWriter.WriteLine("    <Worksheet ss:Name=""TortebexTrack"">")
        strStreamWriter.WriteLine("        <Table>")
        strStreamWriter.WriteLine("            <Column ss:Width=""100""/>")
        strStreamWriter.WriteLine("            <Column ss:Width=""100""/>")
        strStreamWriter.WriteLine("            <Column ss:Width=""100""/>")
        strStreamWriter.WriteLine("            <Column ss:Width=""100""/>")
        strStreamWriter.WriteLine("            <Column ss:Width=""100""/>")
        strStreamWriter.WriteLine("            <Row ss:StyleID=""ksg"">")

        For i = 0 To encabezado.Length - 1
            Dim z As String
            If DGV.Rows.Count > 0 AndAlso i < DGV.Columns.Count Then z = DGV.Rows(0).Item(i).ToString
            System.Windows.Forms.Application.DoEvents()
            strStreamWriter.WriteLine("            <Cell ss:StyleID=""hdr"">")

            strStreamWriter.WriteLine("                <Data ss:Type=""String"">{0}</Data>", encabezado(i).ToString())

            strStreamWriter.WriteLine("            </Cell>")
        Next
        strStreamWriter.WriteLine("            </Row>")
        Dim con As Integer = DGV.Rows.Count
        ' A DataTable has no entry row, so every row is written.
        For i = 0 To DGV.Rows.Count - 1
            System.Windows.Forms.Application.DoEvents()
            strStreamWriter.WriteLine("        <Row ss:StyleID=""ksg"" ss:utoFitHeight =""0"">")
            For C As Integer = 0 To DGV.Columns.Count - 1
                System.Windows.Forms.Application.DoEvents()
                strStreamWriter.WriteLine("        <Cell ss:StyleID=""isi"">")
                ' DBNull.ToString gives an empty string, so NULL values, such as a missing
                ' custodian, become empty cells.
                strStreamWriter.WriteLine("            <Data ss:Type=""String"">{0}</Data>", System.Security.SecurityElement.Escape(DGV.Rows(i).Item(C).ToString()))
                strStreamWriter.WriteLine("        </Cell>")
            Next
            strStreamWriter.WriteLine("        </Row>")
        Next

        strStreamWriter.WriteLine("        </Table>")
        strStreamWriter.WriteLine("    </Worksheet>")
        strStreamWriter.WriteLine("</Workbook>")

        Finally
            strStreamWriter.Close()
        End Try
        strStreamWriter = Nothing


    End Sub

    Private Sub tsbSalir_Click(sender As System.Object, e As System.EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' This handler and ChkEncontrados_CheckedChanged together keep exactly one of the two boxes
    ''' checked. Setting Checked raises the other handler only when the value changes. Checking this
    ''' box sets ChkEncontrados to False, and that handler then assigns values both boxes already
    ''' hold, so the chain stops.
    ''' </summary>
    Private Sub ChkNoEncontrados_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles ChkNoEncontrados.CheckedChanged
        If ChkNoEncontrados.Checked = True Then
            ChkEncontrados.Checked = False
            ChkNoEncontrados.Checked = True
        Else
            ChkEncontrados.Checked = True
            ChkNoEncontrados.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' This handler works the same way for the other box: checking it clears ChkNoEncontrados, and
    ''' unchecking it checks ChkNoEncontrados.
    ''' </summary>
    Private Sub ChkEncontrados_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles ChkEncontrados.CheckedChanged
        If ChkEncontrados.Checked = True Then
            ChkEncontrados.Checked = True
            ChkNoEncontrados.Checked = False
        Else
            ChkEncontrados.Checked = False
            ChkNoEncontrados.Checked = True
        End If
    End Sub

    ''' <summary>Todos: ticks or clears every business unit of the report.</summary>
    Private Sub CheckBox1_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox1.CheckedChanged
        ' Column 0 is the checkbox column that lfCargarGrid adds before binding the data.
        For i = 0 To DataGridView1.Rows.Count - 1
            DataGridView1(0, i).Value = CheckBox1.Checked
        Next
    End Sub

    Private Sub Label2_Click(sender As System.Object, e As System.EventArgs) Handles Label2.Click

    End Sub

    Private Sub dti_ValueChanged(sender As System.Object, e As System.EventArgs) Handles dti.ValueChanged

    End Sub

    Private Sub dtf_ValueChanged(sender As System.Object, e As System.EventArgs) Handles dtf.ValueChanged

    End Sub

    Private Sub Label1_Click(sender As System.Object, e As System.EventArgs) Handles Label1.Click

    End Sub

    ''' <summary>
    ''' Builds a month-by-month summary in DGV. It uses the business unit stored in the
    ''' idUnidadNegocio setting and the year typed in comboano.
    ''' </summary>
    Private Sub Button8_Click(sender As System.Object, e As System.EventArgs) Handles Button8.Click
        Cursor = Cursors.WaitCursor
        Dim anio As Integer
        ' The year must be longer than two characters and must parse as an integer, so a numeric
        ' two-digit entry is still rejected. The trimmed text, not anio, is what goes into the
        ' SQL.
        If Me.comboano.Text.Trim.Length <= 2 OrElse Not Integer.TryParse(Me.comboano.Text.Trim, anio) Then
            Cursor = Cursors.Default
            MessageBox.Show("seleccione el año de búsqueda")
            Exit Sub
        End If
        Dim emp As Object
        emp = GetSetting("ControldeActivos", "General", "idUnidadNegocio", "")
        Dim qry As String = ""
        ' The query returns one row per distinct month in tblmes. The idm column holds the month
        ' number and drives the ordering. Mes comes from DATENAME, so it follows the server's
        ' language.
        qry = qry + " select  distinct(DATENAME(m,feReg)) as Mes, MONTH(UN1.feReg) as idm,"
        ' Total_Activos counts all of the unit's assets in every year, so it has the same value on
        ' every row.
        qry = qry + " (select COUNT(bieidbien) from tblBien inner join tblCentroCostos cc1 on cc1.idCentroCostos = tblBien.bieF_Centro_Costos where cc1.idUnidadNegocio = " + emp + ") as Total_Activos,"
        ' Verificados is cumulative. It counts assets inventoried in the chosen year in any month
        ' up to the row's month. For example, the March row counts inventories from January,
        ' February and March.
        qry = qry + " (select COUNT(bieidbien) from tblBien inner join tblCentroCostos cc1 on cc1.idCentroCostos = tblBien.bieF_Centro_Costos where cc1.idUnidadNegocio = " + emp + " and MONTH(tblBien.bieF_Fecha_Inventario)<=month(UN1.feReg) and YEAR(tblBien.bieF_Fecha_Inventario)=" + Me.comboano.Text.Trim + ") as Verificados,"
        ' When the unit has no assets the division would be by zero, so NA is shown instead.
        qry = qry + " IIF ( (select COUNT(bieidbien) from tblBien inner join tblCentroCostos cc1 on cc1.idCentroCostos = tblBien.bieF_Centro_Costos where cc1.idUnidadNegocio = " + emp + ")=0, 'NA', "
        ' Avance is Verificados / Total_Activos * 100, rounded to two decimals, with % appended.
        ' For example, 37 of 120 gives 0.30833 × 100 = 30.833, shown as 30.83%.
        qry = qry + " CONCAT(CAST(ROUND((((select COUNT(bieidbien) from tblBien inner join tblCentroCostos cc1 on cc1.idCentroCostos = tblBien.bieF_Centro_Costos where cc1.idUnidadNegocio = " + emp + " and MONTH(tblBien.bieF_Fecha_Inventario)<=month(UN1.feReg) and YEAR(tblBien.bieF_Fecha_Inventario)=" + Me.comboano.Text.Trim + ")*1.0/(select COUNT(bieidbien) from tblBien inner join tblCentroCostos cc1 on cc1.idCentroCostos = tblBien.bieF_Centro_Costos where cc1.idUnidadNegocio = " + emp + ")*1.0)*100.0),2) AS float),'%')) as Avance,"
        ' Total_Entradas counts non-cancelled movements in the row's month and year whose
        ' destination unit, idUNE, is this unit. Total_Salidas below uses the origin unit, idUNS,
        ' instead.
        qry = qry + " (select COUNT(Folio) from tblES ES1 where MONTH(ES1.feReg)    = MONTH(UN1.feReg)  and iscancelado =0 and ES1.idUNE =" + emp + " and YEAR(ES1.feReg)=" + Me.comboano.Text.Trim + ") as Total_Entradas,"

        qry = qry + " (select COUNT(Folio) from tblES ES2 where MONTH(ES2.feReg )   = MONTH(UN1.feReg)  and iscancelado =0 and ES2.idUNS =" + emp + " and YEAR(ES2.feReg)=" + Me.comboano.Text.Trim + ") as Total_Salidas"
        qry = qry + " from tblmes UN1"
        qry = qry + " order by idm "

        ConsultarbYBIEN(qry, DGV)

        Cursor = Cursors.Default
    End Sub

    Private Sub Button9_Click(sender As System.Object, e As System.EventArgs) Handles Button9.Click
        Cursor = Cursors.WaitCursor
        FlNm = "C:\ControlActivos\CONSULTA.xls"
        Try
            ' The old file is deleted first. If it is still open elsewhere, Delete throws, the
            ' user is asked to close it, and nothing is exported.
            If System.IO.File.Exists(FlNm) = True Then
                IO.File.Delete(FlNm)
            End If
        Catch ex As Exception
            MessageBox.Show("Cierre el documento CONSULTA antes de volver a generar", "TortebexTrack")
            Cursor = Cursors.Arrow
            Exit Sub
        End Try

        ' A grid whose only row is the blank entry row counts as empty, and no file is written for
        ' it.
        If DGV.RowCount > 0 AndAlso Not (DGV.RowCount = 1 AndAlso DGV.Rows(0).IsNewRow) Then
            ExportToExcel(DGV)
        End If
        Try
            ' Opens the workbook with the program registered for .xls. After an empty grid the old
            ' file is already gone, so the start fails and the error is ignored.
            Process.Start("C:\ControlActivos\CONSULTA.xls")
        Catch ex As Exception

        End Try
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Consultar (Entradas y Salidas): the folios registered between dtiES and dtfES in the state chosen
    ''' in the combo beside the ticked option, in the order the combos list them.
    ''' </summary>
    Private Sub Button5_Click(sender As System.Object, e As System.EventArgs) Handles Button5.Click
        ' Entry i is the WHERE fragment for combo item i in both combos. Any combo item that is
        ' added or moved needs the same change in this array.
        Dim estados() As String = {"ispendiente = 1 and istransito = 0", "istransito = 1 and iscompleto = 0", "ispendiente = 1 and istransito = 1 and iscompleto = 0",
                                   "iscompleto = 1", "iscambiofolio = 1", "iscancelado = 1"}
        ' SelectedIndex is -1 when nothing is chosen, and the check below stops on that value.
        Dim estado As Integer = If(radTipoSalida.Checked, ComboBox3, ComboBox2).SelectedIndex
        If estado < 0 Then
            MessageBox.Show("Seleccione el tipo de consulta")
            Exit Sub
        End If
        ' Only index 5, the cancelled state, keeps cancelled folios; every other state also adds
        ' iscancelado = 0. The dates are passed as parameters and both sides are cut to DATE, so
        ' each end covers a whole day and is inclusive.
        Dim qry As String = "select Folio, bieF_Tag as TAG, NombreDescripcion as Descripcion, UNS.NombreUN as UN_Origen, UNE.NombreUN as UN_Destino, feReg as Fecha" &
            " from tblES inner join tblBien on tblBien.bieIdBien = tblES.idBien inner join tblDescripcion on tblBien.bieF_Descripcion = tblDescripcion.idDescripcion" &
            " inner join tblUnidadNegocio UNS on tblES.idUNS = UNS.idUnidadNegocio inner join tblUnidadNegocio UNE on tblES.idUNE = UNE.idUnidadNegocio" &
            " where CONVERT(DATE, feReg) >= @ini and CONVERT(DATE, feReg) <= @fin and " & estados(estado) & (If(estado = 5, "", " and iscancelado = 0")) & " order by Folio"
        ' Fill opens and closes its own connection built from the connection string. Using
        ' disposes the adapter afterwards. A query error is not caught here.
        Using da As New SqlDataAdapter(qry, AccesoSQL.Cadena)
            da.SelectCommand.Parameters.AddWithValue("@ini", dtiES.Value.Date)
            da.SelectCommand.Parameters.AddWithValue("@fin", dtfES.Value.Date)
            Dim dt As New DataTable
            da.Fill(dt)
            DataGridView2.DataSource = dt
        End Using
    End Sub

    ''' <summary>
    ''' Exportar (Entradas y Salidas): the listed folios as a workbook, or as a PDF when Pdf is ticked.
    ''' </summary>
    Private Sub Button7_Click(sender As System.Object, e As System.EventArgs) Handles Button7.Click
        ' Unlike Button9, this handler does not delete the old file first. The writer overwrites
        ' it, and if the file is open in Excel the StreamWriter constructor throws.
        FlNm = "C:\ControlActivos\ENTRADAS Y SALIDAS.xls"
        ' An empty result still produces a file that holds only the header row.
        ExportToExcel(DataGridView2)
        If RadioButton1.Checked Then
            ' The new file is opened in a new Excel instance and passed to Pdf. Pdf writes the PDF
            ' under its own date-based name, not FlNm, and closes the workbook without saving.
            Pdf(New Microsoft.Office.Interop.Excel.Application().Workbooks.Open(FlNm))
        Else
            Try
                Process.Start(FlNm)
            Catch ex As Exception
            End Try
        End If
    End Sub


End Class
