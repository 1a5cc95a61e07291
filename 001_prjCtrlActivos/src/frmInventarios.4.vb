Imports System.Data.OleDb
Imports System.IO
Imports System.Data.SqlClient
Partial Public Class frmInventarios
    Inherits System.Windows.Forms.Form

    Private Sub ExportToExcel(ByVal DGV As DataGridView)
        Dim strStreamWriter As StreamWriter

        Dim i As Integer
        Dim C As Integer

        ' get a stream writer for the file to export to
        strStreamWriter = New StreamWriter(FlNm, False)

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

        strStreamWriter.WriteLine("            <Column ss:Width=""100""/>")
        strStreamWriter.WriteLine("            <Column ss:Width=""100""/>")
        strStreamWriter.WriteLine("            <Column ss:Width=""100""/>")
        strStreamWriter.WriteLine("            <Column ss:Width=""100""/>")
        strStreamWriter.WriteLine("            <Column ss:Width=""100""/>")
        strStreamWriter.WriteLine("            <Row ss:StyleID=""ksg"">")

        For i = 0 To DGV.Columns.Count - 1
            System.Windows.Forms.Application.DoEvents()
            strStreamWriter.WriteLine("            <Cell ss:StyleID=""hdr"">")
            strStreamWriter.WriteLine("                <Data ss:Type=""String"">{0}</Data>", DGV.Columns(i).HeaderText)

            strStreamWriter.WriteLine("            </Cell>")
        Next
        strStreamWriter.WriteLine("            </Row>")

        For i = 0 To DGV.RowCount - 2
            System.Windows.Forms.Application.DoEvents()
            strStreamWriter.WriteLine("        <Row ss:StyleID=""ksg"" ss:utoFitHeight =""0"">")

            For C = 0 To DGV.Columns.Count - 1
                System.Windows.Forms.Application.DoEvents()
                strStreamWriter.WriteLine("        <Cell ss:StyleID=""isi"">")
                strStreamWriter.WriteLine("            <Data ss:Type=""String"">{0}</Data>", DGV.Item(C, i).Value.ToString())
                strStreamWriter.WriteLine("        </Cell>")
            Next
            strStreamWriter.WriteLine("        </Row>")
        Next

        strStreamWriter.WriteLine("        </Table>")
        strStreamWriter.WriteLine("    </Worksheet>")
        strStreamWriter.WriteLine("</Workbook>")

        strStreamWriter.Close()
        strStreamWriter = Nothing
    End Sub

    Private Sub ExportToExceldt(ByVal DGV As DataTable, ByVal encabezado As String())
        Dim strStreamWriter As StreamWriter

        Dim i As Integer

        ' get a stream writer for the file to export to
        strStreamWriter = New StreamWriter(FlNm, False)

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
            z = DGV.Rows(0).Item(i).ToString
            System.Windows.Forms.Application.DoEvents()
            strStreamWriter.WriteLine("            <Cell ss:StyleID=""hdr"">")

            strStreamWriter.WriteLine("                <Data ss:Type=""String"">{0}</Data>", encabezado(i).ToString())

            strStreamWriter.WriteLine("            </Cell>")
        Next
        strStreamWriter.WriteLine("            </Row>")
        Dim con As Integer = DGV.Rows.Count
        For i = 0 To DGV.Rows.Count - 1
            System.Windows.Forms.Application.DoEvents()
            strStreamWriter.WriteLine("        <Row ss:StyleID=""ksg"" ss:utoFitHeight =""0"">")
            For C As Integer = 0 To DGV.Columns.Count - 1
                System.Windows.Forms.Application.DoEvents()
                strStreamWriter.WriteLine("        <Cell ss:StyleID=""isi"">")
                strStreamWriter.WriteLine("            <Data ss:Type=""String"">{0}</Data>", DGV.Rows(i).Item(C).ToString())
                strStreamWriter.WriteLine("        </Cell>")
            Next
            strStreamWriter.WriteLine("        </Row>")
        Next

        strStreamWriter.WriteLine("        </Table>")
        strStreamWriter.WriteLine("    </Worksheet>")
        strStreamWriter.WriteLine("</Workbook>")

        strStreamWriter.Close()
        strStreamWriter = Nothing


    End Sub

    Private Sub tsbSalir_Click(sender As System.Object, e As System.EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub

    Private Sub ChkNoEncontrados_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles ChkNoEncontrados.CheckedChanged
        If ChkNoEncontrados.Checked = True Then
            ChkEncontrados.Checked = False
            ChkNoEncontrados.Checked = True
        Else
            ChkEncontrados.Checked = True
            ChkNoEncontrados.Checked = False
        End If
    End Sub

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

    Private Sub Button8_Click(sender As System.Object, e As System.EventArgs) Handles Button8.Click
        Cursor = Cursors.WaitCursor
        Dim anio As Integer
        If Me.comboano.Text.Trim.Length <= 2 OrElse Not Integer.TryParse(Me.comboano.Text.Trim, anio) Then
            Cursor = Cursors.Default
            MessageBox.Show("seleccione el año de búsqueda")
            Exit Sub
        End If
        Dim emp As Object
        emp = GetSetting("ControldeActivos", "General", "idUnidadNegocio", "")
        Dim qry As String = ""
        qry = qry + " select  distinct(DATENAME(m,feReg)) as Mes, MONTH(UN1.feReg) as idm,"
        qry = qry + " (select COUNT(bieidbien) from tblBien inner join tblCentroCostos cc1 on cc1.idCentroCostos = tblBien.bieF_Centro_Costos where cc1.idUnidadNegocio = " + emp + ") as Total_Activos,"
        qry = qry + " (select COUNT(bieidbien) from tblBien inner join tblCentroCostos cc1 on cc1.idCentroCostos = tblBien.bieF_Centro_Costos where cc1.idUnidadNegocio = " + emp + " and MONTH(tblBien.bieF_Fecha_Inventario)<=month(UN1.feReg) and YEAR(tblBien.bieF_Fecha_Inventario)=" + Me.comboano.Text.Trim + ") as Verificados,"
        qry = qry + " IIF ( (select COUNT(bieidbien) from tblBien inner join tblCentroCostos cc1 on cc1.idCentroCostos = tblBien.bieF_Centro_Costos where cc1.idUnidadNegocio = " + emp + ")=0, 'NA', "
        qry = qry + " CONCAT(CAST(ROUND((((select COUNT(bieidbien) from tblBien inner join tblCentroCostos cc1 on cc1.idCentroCostos = tblBien.bieF_Centro_Costos where cc1.idUnidadNegocio = " + emp + " and MONTH(tblBien.bieF_Fecha_Inventario)<=month(UN1.feReg) and YEAR(tblBien.bieF_Fecha_Inventario)=" + Me.comboano.Text.Trim + ")*1.0/(select COUNT(bieidbien) from tblBien inner join tblCentroCostos cc1 on cc1.idCentroCostos = tblBien.bieF_Centro_Costos where cc1.idUnidadNegocio = " + emp + ")*1.0)*100.0),2) AS float),'%')) as Avance,"
        qry = qry + " (select COUNT(Folio) from tblES ES1 where MONTH(ES1.feReg)    = MONTH(UN1.feReg)  and iscancelado =0 and ES1.idUNE =" + emp + " and YEAR(UN1.feReg)=" + Me.comboano.Text.Trim + ") as Total_Entradas,"

        qry = qry + " (select COUNT(Folio) from tblES ES2 where MONTH(ES2.feReg )   = MONTH(UN1.feReg)  and iscancelado =0 and ES2.idUNS =" + emp + " and YEAR(UN1.feReg)=" + Me.comboano.Text.Trim + ") as Total_Salidas"
        qry = qry + " from tblmes UN1"
        qry = qry + " order by idm "

        ConsultarbYBIEN(qry, DGV)

        Cursor = Cursors.Default
    End Sub

    Private Sub Button9_Click(sender As System.Object, e As System.EventArgs) Handles Button9.Click
        Cursor = Cursors.WaitCursor
        FlNm = "C:\ControlActivos\CONSULTA.xls"
        Try
            If System.IO.File.Exists(FlNm) = True Then
                IO.File.Delete(FlNm)
            End If
        Catch ex As Exception
            MessageBox.Show("Cierre el documento CONSULTA antes de volver a generar", "TortebexTrack")
            Cursor = Cursors.Arrow
            Exit Sub
        End Try

        If DGV.RowCount > 0 Then
            ExportToExcel(DGV)
        End If
        Try
            Process.Start("C:\ControlActivos\CONSULTA.xls")
        Catch ex As Exception

        End Try
        Cursor = Cursors.Default
    End Sub


End Class
