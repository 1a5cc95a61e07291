Imports System.Data.SqlClient

Public Class frmperfilesUN
    ''' <summary>
    ''' Output path for the export, set by tsbExportarListado_Click and read by ExportToExcel, so it
    ''' must be assigned before ExportToExcel runs.
    ''' </summary>
    Private Flnm As String

    ''' <summary>
    ''' Runs the given query into a DataSet table named "BienCon" and binds it to DataGridView1
    ''' behind one unbound checkbox column. Any failure is only shown in a message box, leaving the
    ''' grid as it was at that point.
    ''' </summary>
    Sub lfCargarGrid(ByVal consulta As String)
        Dim cn As SqlClient.SqlConnection
        Dim Consulta_Sql As String = consulta
        Dim da As SqlClient.SqlDataAdapter
        Dim dt As DataSet

        cn = pfAbrirConexionEx()
        da = New SqlClient.SqlDataAdapter(Consulta_Sql, cn)
        dt = New DataSet
        Try
            da.Fill(dt, "BienCon")
            DataGridView1.Columns.Clear()

            Dim checkboxColumn As New DataGridViewCheckBoxColumn()

            DataGridView1.Columns.Add(checkboxColumn)


            DataGridView1.DataSource = dt.Tables("BienCon")

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            da.Dispose()

        End Try
    End Sub
    ''' <summary>
    ''' Opens maximized and lists every profile name from tblPerfiles, each with a tick box that
    ''' chooses which profiles the user report covers.
    ''' </summary>
    Private Sub frmperfilesUN_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.WindowState = FormWindowState.Maximized

        Dim consulta_sql As String = ""
        consulta_sql = consulta_sql & "  Select "
        consulta_sql = consulta_sql & "  Nombre "
        consulta_sql = consulta_sql & "  FROM [tblPerfiles]"

        'Agrego la columna

        Dim checkboxColumn As New DataGridViewCheckBoxColumn()

        DataGridView1.Columns.Add(checkboxColumn)


        lfCargarGrid(consulta_sql)
    End Sub
    Private Function getors(ByVal parametros As List(Of SqlClient.SqlParameter)) As String
        Dim ors As Integer = 0
        Dim orstr As String = ""

        Try
            ' Moving the current cell row by row ends any pending edit, so a checkbox clicked just
            ' before the button press has its value written into the cell before the loop below
            ' reads it. Errors here are ignored.
            For i = 0 To DataGridView1.Rows.Count - 1
                DataGridView1.ClearSelection()
                DataGridView1.CurrentCell = DataGridView1.Rows(i).Cells(0)
                DataGridView1.Rows(i).Selected = True
            Next
        Catch ex As Exception
            '//no es necesario
        End Try
        Dim contador As Integer = 0
        Dim strComp As String = " where (tblPerfiles.Nombre = "
        Dim seleccionado As Integer = 0

        For i = 0 To DataGridView1.Rows.Count - 1
            ' An untouched checkbox cell holds Nothing, which CBool turns into False, so such rows
            ' count as unticked.
            If CBool(DataGridView1.Item(0, i).Value) Then
                seleccionado = 1
                ' The counter only grows for ticked rows, so parameter names stay consecutive no
                ' matter which rows are ticked.
                Dim nombreParametro As String = "@perfil" & contador.ToString()
                parametros.Add(New SqlClient.SqlParameter(nombreParametro, DataGridView1.Item(1, i).Value.ToString))
                If contador = 0 Then

                    strComp = strComp & nombreParametro

                Else

                    strComp = strComp & " or tblPerfiles.Nombre = " & nombreParametro
                End If
                contador = contador + 1
            End If

        Next
        If seleccionado = 1 Then
            getors = strComp & " )"
        Else
            getors = "Error"
        End If
    End Function
    ''' <summary>
    ''' Lists users joined to their employee, business unit and profile, filtered to the ticked
    ''' profiles and ordered by unit name, into dgrdBienes, then shows the count in lbltot.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Cursor = Cursors.WaitCursor
        Dim cn As SqlClient.SqlConnection
        Dim parametros As New List(Of SqlClient.SqlParameter)
        Dim SqlComprobantes As String = ""
        SqlComprobantes = SqlComprobantes & "SELECT tblUnidadNegocio.NombreUN"
        SqlComprobantes = SqlComprobantes & " ,[usuNombre] as usuario"
        SqlComprobantes = SqlComprobantes & " ,tblFuncionarios.funNombre_Usuario"
        SqlComprobantes = SqlComprobantes & " ,tblPerfiles.Nombre"
        SqlComprobantes = SqlComprobantes & " ,tblFuncionarios.funNo_Empleado"
        SqlComprobantes = SqlComprobantes & " FROM [JalvofenBD].[dbo].[tblUsuarios]"
        SqlComprobantes = SqlComprobantes & " inner join tblFuncionarios on usuIdFunc = funId"
        SqlComprobantes = SqlComprobantes & " inner join tblUnidadNegocio on tblUnidadNegocio.idUnidadNegocio = tblUsuarios.idUnidadNegocio"
        SqlComprobantes = SqlComprobantes & " inner join tblPerfiles on tblPerfiles.idPerfil = tblUsuarios.idperfil "
        SqlComprobantes = SqlComprobantes & getors(parametros)
        SqlComprobantes = SqlComprobantes & " order by NombreUN"
        cn = pfAbrirConexionEx()
        Dim da As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(SqlComprobantes, cn)
        da.SelectCommand.Parameters.AddRange(parametros.ToArray())
        Dim dt As DataSet = New DataSet
        Try
            da.Fill(dt, "BienCon")
            ' Clearing the columns lets the grid generate columns that match the new result
            ' instead of keeping old ones.
            dgrdBienes.Columns.Clear()
            dgrdBienes.DataSource = dt.Tables("BienCon")

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            da.Dispose()

        End Try
        Try
            ' The last grid row is taken to be the new-entry row and is not counted, so 5 returned
            ' users give RowCount 6 and "Total: 5".
            lbltot.Text = "Total: " + (dgrdBienes.RowCount - 1).ToString()
        Catch ex As Exception

        End Try
        Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Sets or clears the tick on every profile row to match CheckBox1. A row that rejects the
    ''' value is skipped silently.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged
        Cursor = Cursors.WaitCursor
        Dim i As Integer
        For i = 0 To DataGridView1.Rows.Count - 1
            Try
                DataGridView1.Item(0, i).Value = CheckBox1.Checked 'si deseas que aparezca marcado
            Catch ex As Exception
                '//no es necesario
                'IGNORO ERROR
            End Try
        Next

        Cursor = Cursors.Default
    End Sub

    Private Sub tsbSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Writes dgrdBienes to a fixed file and opens it with the program associated with .xls.
    ''' Deleting the previous file first fails while it is still open elsewhere, so that case stops
    ''' here with a message.
    ''' </summary>
    Private Sub tsbExportarListado_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbExportarListado.Click
        Cursor = Cursors.WaitCursor
        Flnm = "C:\ControlActivos\CONSULTA.xls"
        Try
            If (System.IO.File.Exists(Flnm) = True) Then
                System.IO.File.Delete(Flnm)
            End If
        Catch ex As Exception
            MessageBox.Show("Cierre el documento CONSULTA antes de volver a generar", "TortebexTrack")
            Cursor = Cursors.Arrow
            Exit Sub
        End Try

        ' The export is skipped when the grid is empty or holds only the new-entry row. The open
        ' attempt below still runs, and its errors are ignored.
        If dgrdBienes.RowCount > 0 AndAlso Not (dgrdBienes.RowCount = 1 AndAlso dgrdBienes.Rows(0).IsNewRow) Then ExportToExcel(dgrdBienes)
        Try
            System.Diagnostics.Process.Start("C:\ControlActivos\CONSULTA.xls")
        Catch ex As Exception
            '//no es necesario
        End Try
        Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Writes the grid as an XML Spreadsheet workbook: three named styles, one header row from the
    ''' column header texts, then one row per data row, with every value typed as a string.
    ''' </summary>
    Private Sub ExportToExcel(ByVal DGV As DataGridView)


        Dim wr As New System.IO.StreamWriter(Flnm, False)

        wr.WriteLine("<?xml version=""1.0""?>")
        wr.WriteLine("<?mso-application progid=""Excel.Sheet""?>")
        wr.WriteLine("<Workbook xmlns=""urn:schemas-microsoft-com:office:spreadsheet"" xmlns:ss=""urn:schemas-microsoft-com:office:spreadsheet"">")
        wr.WriteLine("    <Styles>")
        'Aqui inicia estilo Hdr
        wr.WriteLine("        <Style ss:ID=""hdr"">")
        wr.WriteLine("            <Alignment ss:Horizontal=""Center""/>")
        wr.WriteLine("            <Borders>")
        wr.WriteLine("                <Border ss:Position=""Left"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        wr.WriteLine("                <Border ss:Position=""Right"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        wr.WriteLine("                <Border ss:Position=""Top"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        wr.WriteLine("            </Borders>")
        wr.WriteLine("            <Font ss:FontName=""Calibri"" ss:Size=""11"" ss:Bold=""1""/>")
        wr.WriteLine("        </Style>")
        'Aqui inicia estilo ksg
        wr.WriteLine("        <Style ss:ID=""ksg"">")
        wr.WriteLine("            <Alignment ss:Vertical=""Bottom""/>")
        wr.WriteLine("            <Borders/>")
        wr.WriteLine("            <Font ss:FontName=""Calibri""/>")
        wr.WriteLine("        </Style>")
        wr.WriteLine("        <Style ss:ID=""isi"">")
        wr.WriteLine("            <Borders>")
        wr.WriteLine("                <Border ss:Position=""Bottom"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        wr.WriteLine("                <Border ss:Position=""Left"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        wr.WriteLine("                <Border ss:Position=""Right"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        wr.WriteLine("                <Border ss:Position=""Top"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        wr.WriteLine("            </Borders>")
        wr.WriteLine("            <Font ss:FontName=""Calibri"" ss:Size=""10""/>")
        wr.WriteLine("        </Style>")
        wr.WriteLine("    </Styles>")
        wr.WriteLine("    <Worksheet ss:Name=""Pendientes"">")
        wr.WriteLine("        <Table>")
        ' Five fixed column widths are declared whatever the grid's column count; the report query
        ' returns five columns.
        wr.WriteLine("            <Column ss:Width=""100""/>")
        wr.WriteLine("            <Column ss:Width=""100""/>")
        wr.WriteLine("            <Column ss:Width=""100""/>")
        wr.WriteLine("            <Column ss:Width=""100""/>")
        wr.WriteLine("            <Column ss:Width=""100""/>")
        wr.WriteLine("            <Row ss:StyleID=""ksg"">")

        'HEADERS
        For i As Integer = 0 To DGV.Columns.Count - 1
            ' DoEvents keeps the form repainting while a long export is written.
            Application.DoEvents()

            wr.WriteLine("            <Cell ss:StyleID=""hdr"">")
            wr.WriteLine("                <Data ss:Type=""String"">{0}</Data>", DGV.Columns(i).HeaderText)
            wr.WriteLine("            </Cell>")

        Next

        wr.WriteLine("            </Row>")

        'DATA
        For i As Integer = 0 To DGV.RowCount - 2
            Application.DoEvents()

            wr.WriteLine("        <Row ss:StyleID=""ksg"" ss:utoFitHeight =""0"">")

            For j As Integer = 0 To DGV.Columns.Count - 1
                Application.DoEvents()

                wr.WriteLine("        <Cell ss:StyleID=""isi"">")

                Try
                    ' Values are trimmed and XML-escaped so that characters such as < and & keep
                    ' the file readable. A cell whose value is Nothing throws on ToString and is
                    ' written empty instead.
                    wr.WriteLine("            <Data ss:Type=""String"">{0}</Data>", System.Security.SecurityElement.Escape(DGV.Item(j, i).Value.ToString().Trim))
                Catch ex As Exception
                    wr.WriteLine("            <Data ss:Type=""String"">{0}</Data>", "")
                End Try

                wr.WriteLine("        </Cell>")

            Next

            wr.WriteLine("        </Row>")

        Next

        wr.WriteLine("        </Table>")
        wr.WriteLine("    </Worksheet>")
        wr.WriteLine("</Workbook>")

        ' Closing the writer flushes the buffered text so the file is complete before
        ' Process.Start opens it.
        wr.Close()
        wr = Nothing

    End Sub
End Class
