' Lists pending field changes from tblrefinci, each holding a column name and a new value for a
' tblRefacciones row, and lets the user apply or dismiss them. btnConsultar builds a date-range
' query into Query and sets isatendida. lfCargarGrid binds the result behind a leading checkbox
' column. btnAplicar and btnOmitir walk the ticked rows, write to the database and reload the grid
' with that same Query. Entering a row shows the old and new values as names from lookup tables,
' and the listing can be saved as an XML spreadsheet file and opened.
Imports System.IO
Imports System.Data.SqlClient
Public Class frminciref
    Dim ds As System.Data.DataSet
    ''' <summary>
    ''' Holds the last query built by btnConsultar, and Aplicar and Omitir reload the grid with it.
    ''' Before any Consultar it is empty, so such a reload fails inside lfCargarGrid and only shows
    ''' the error.
    ''' </summary>
    Dim Query As String = ""
    ''' <summary>
    ''' True when the last Consultar listed attended incidents, and Aplicar and Omitir refuse to run
    ''' while it is set. It changes only on Consultar, so toggling the radio buttons alone does not
    ''' affect it.
    ''' </summary>
    Dim isatendida As Boolean = False
    Dim Flnm As String

    Private Sub btnConsultar_Click(sender As Object, e As EventArgs) Handles btnConsultar.Click
        If rbatendida.Checked = True Then
            isatendida = True
        Else
            isatendida = False
        End If
        ' The inner join drops incidents whose idusr has no tblFuncionarios row. The left join
        ' keeps unattended ones, whose idusa is null, so their Autoriza comes back null.
        Dim sql = "Select Campo,Datonuevo,DatoAnterior,Observaciones,fecha_registro,idrefinci,idref,iddato,idusr,fun1.funNombre_Usuario as Genera,fun2.funNombre_Usuario as Autoriza from tblrefinci inner join tblFuncionarios fun1 on fun1.funId = idusr left join tblFuncionarios fun2 on fun2.funId = idusa "
        Query = sql
        Dim where = ""

        ' Whatever chectodos holds, the filter is fecha_registro between the bounds FechaSQL and
        ' FechaSQLfin build from dti and dtf. It adds idusa not null for attended incidents or
        ' idusa null for unattended ones.
        If chectodos.Checked Then
            If rbatendida.Checked Then
                Query = Query & where & " WHERE [fecha_registro]" & " >= " & FechaSQL(dti.Value) & " AND " & "[fecha_registro]" & " <= " & FechaSQLfin(dtf.Value)
                Query = Query & " and idusa is not null "
            Else
                Query = Query & where & " WHERE [fecha_registro]" & " >= " & FechaSQL(dti.Value) & " AND " & "[fecha_registro]" & " <= " & FechaSQLfin(dtf.Value)
                Query = Query & " and idusa is null "
            End If

        Else
            If rbatendida.Checked Then
                Query = Query & where & " WHERE [fecha_registro]" & " >= " & FechaSQL(dti.Value) & " AND " & "[fecha_registro]" & " <= " & FechaSQLfin(dtf.Value)
                Query = Query & " and idusa is not null "
            Else
                Query = Query & where & " WHERE [fecha_registro]" & " >= " & FechaSQL(dti.Value) & " AND " & "[fecha_registro]" & " <= " & FechaSQLfin(dtf.Value)
                Query = Query & " and idusa is null "
            End If


        End If

        lfCargarGrid(Query)

        ' With the checkbox column at index 0, indexes 3 and 4 are DatoAnterior and Observaciones.
        ' The Try absorbs the out-of-range error when the grid has fewer columns, as after a
        ' failed first load.
        Try
            Grid.Columns(3).Visible = False
            Grid.Columns(4).Visible = False
        Catch ex As Exception

        End Try


    End Sub
    ''' <summary>
    ''' Columns are cleared and an unbound checkbox column is added before binding, so it becomes
    ''' index 0 and every query column shifts one place right, e.g. idrefinci to 6 and idref to 7.
    ''' Aplicar, Omitir and CheckBox2 all rely on that layout.
    ''' </summary>
    Public Sub lfCargarGrid(ByVal consulta As String)
        Dim sql As String = consulta

        Dim cn As SqlConnection = pfAbrirConexionEx()
        Dim da As New SqlDataAdapter(sql, cn)
        Dim ds As New DataSet

        Try
            ' Fill opens the connection itself when it is closed and returns it to that state.
            ' Because Clear comes after Fill, a failing query leaves the previous columns and data
            ' in place and only shows the message.
            da.Fill(ds, "BienCon")
            Grid.Columns.Clear()
            Dim chkCol As New DataGridViewCheckBoxColumn

            Grid.Columns.Add(chkCol)
            Me.Grid.DataSource = ds.Tables("BienCon")
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            da.Dispose()
        End Try
    End Sub
    Private Sub cargaGrid(ByVal con As String)
        Dim sql As String = con
        Dim scm As New SqlCommand
        Dim cn As SqlConnection = pfAbrirConexionEx()
        cn.Open()
        scm.Connection = cn
        scm.CommandType = CommandType.Text
        Dim sql2 As String = "SELECT * FROM tblInsidencias WHERE FECHA >= " & FechaSQL(dti.Value) & " AND " & "FECHA <= " & FechaSQL(dtf.Value)

    End Sub

    Private Sub frminciref_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        cargaGrid("SELECT Tipo, Descripcion, Fecha, tag FROM tblInsidencias")
        dti.Value = Now
        dtf.Value = Now

    End Sub

    ''' <summary>
    ''' Rows count only when both the tblRefacciones update and the attended mark succeed.
    ''' </summary>
    Private Sub btnAplicar_Click(sender As Object, e As EventArgs) Handles btnAplicar.Click
        Dim CC As Int32 = 0
        If isatendida Then
            MessageBox.Show("Solo puede Aplicar incidencias no atendidas")
            Exit Sub
        End If
        Try

            ' Moving CurrentCell makes the grid end the edit on the previous cell. A checkbox
            ' ticked just before the click is thus committed to its Value before the loop below
            ' reads it.
            For CC = 0 To Grid.Rows.Count - 1
                Grid.ClearSelection()
                Grid.CurrentCell = Grid.Rows(CC).Cells(0)
                Grid.Rows(CC).Selected = True
            Next
        Catch ex As Exception

        End Try
        Dim Realizada As Int32 = 0
        Try

            ' Columns are read by position, so campo, tag, anterior and nuevo hold Campo,
            ' Datonuevo, DatoAnterior and Observaciones. CBool of a never-touched checkbox cell,
            ' whose Value is Nothing, gives False, so such rows are skipped.
            For CC = 0 To Grid.Rows.Count - 1
                Dim marcado = CBool(Grid.Item(0, CC).Value)
                Dim campo = CStr(Grid.Item(1, CC).Value)
                Dim tag = CStr(Grid.Item(2, CC).Value)
                Dim anterior = CStr(Grid.Item(3, CC).Value)
                Dim nuevo = CStr(Grid.Item(4, CC).Value)
                Dim isselected As Boolean = CBool(Grid.Item(0, CC).Value)
                Dim strsql1 As String = ""
                Dim strsql2 As String = ""
                ' Reads the user name stored under ControldeActivos, General, Usu in the
                ' application's registry settings, or an empty string if absent. That name goes to
                ' lfidUser, whose result is concatenated as the idusa value.
                Dim isUsr = lfidUser(GetSetting("ControldeActivos", "General", "Usu", ""))


                If isselected Then
                    ' Index 1 names the tblRefacciones column, index 2 (Datonuevo) gives the value
                    ' and index 7 (idref) the part to change. QuoteIdentifier brackets the name
                    ' and lfLiteral quotes the value.
                    strsql2 = "UPDATE tblRefacciones  SET " & New SqlCommandBuilder().QuoteIdentifier(Grid.Item(1, CC).Value.ToString()) & " = " & lfLiteral(Grid.Item(2, CC).Value.ToString()) & " where idrefacciones = " & Grid.Item(7, CC).Value.ToString()
                    strsql2 = pfExecQuery(strsql2, Nothing)
                    ' Any result text containing the digit 0 counts as failure; the tblrefinci
                    ' row is then left unattended and not counted.
                    If strsql2.Contains("0") Then
                        MessageBox.Show("Datos no insertados")
                    Else
                        ' Runs only after the tblRefacciones update passed. Marks this incident
                        ' (index 6, idrefinci) attended by the user, so it leaves the unattended list.
                        strsql1 = strsql1 & "UPDATE tblrefinci set idusa = " & isUsr & " where idrefinci = " & Grid.Item(6, CC).Value.ToString()
                        strsql1 = pfExecQuery(strsql1, Nothing)

                        If strsql1.Contains("0") Then
                            MessageBox.Show("Datos no insertados")
                        Else
                            Realizada += 1
                        End If
                    End If
                End If
            Next
        Catch ex As Exception

        End Try
        ' Only successes are totalled here, because each failure already showed its own message.
        ' An exception mid-loop ends the pass silently, keeping the count reached so far.
        If Realizada > 0 Then
            MessageBox.Show("Incidencias aplicadas : " + Realizada.ToString)
        End If
        lfCargarGrid(Query)
    End Sub

    ''' <summary>
    ''' Uses the same edit-commit pass, tick test, counting and final reload as btnAplicar.
    ''' </summary>
    Private Sub btnOmitir_Click(sender As Object, e As EventArgs) Handles btnOmitir.Click
        Dim CC As Int32 = 0
        If isatendida Then
            MessageBox.Show("Solo puede Omitir incidencias no atendidas")
            Exit Sub
        End If
        Try

            For CC = 0 To Grid.Rows.Count - 1
                Grid.ClearSelection()
                Grid.CurrentCell = Grid.Rows(CC).Cells(0)
                Grid.Rows(CC).Selected = True
            Next
        Catch ex As Exception

        End Try
        Dim Realizada As Int32 = 0
        Try
            ' The user id is looked up once for the whole pass, while btnAplicar repeats the
            ' lookup for every row.
            Dim isUsr = lfidUser(GetSetting("ControldeActivos", "General", "Usu", ""))
            For CC = 0 To Grid.Rows.Count - 1
                Dim marcado = CBool(Grid.Item(0, CC).Value)
                Dim campo = CStr(Grid.Item(1, CC).Value)
                Dim tag = CStr(Grid.Item(2, CC).Value)
                Dim anterior = CStr(Grid.Item(3, CC).Value)
                Dim nuevo = CStr(Grid.Item(4, CC).Value)
                Dim isselected As Boolean = CBool(Grid.Item(0, CC).Value)
                Dim strsql1 As String = ""

                If isselected Then

                    ' Marks this incident (index 6, idrefinci) attended by the user, as Aplicar
                    ' does, so it leaves the unattended list; tblRefacciones is left unchanged.
                    strsql1 = strsql1 & "UPDATE tblrefinci set idusa = " & isUsr & " where idrefinci = " & Grid.Item(6, CC).Value.ToString()

                    strsql1 = pfExecQuery(strsql1, Nothing)

                    If strsql1.Contains("0") Then
                        MessageBox.Show("Datos no insertados")
                    Else
                        Realizada += 1
                    End If

                End If
            Next
        Catch ex As Exception

        End Try
        If Realizada > 0 Then
            MessageBox.Show("Incidencias marcada como leidas: " + Realizada.ToString)
        End If
        lfCargarGrid(Query)
    End Sub

    Private Sub Grid_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles Grid.CellContentClick

    End Sub
    ''' <summary>
    ''' Builds a Unicode SQL string literal by doubling single quotes, so O'Neil becomes N'O''Neil'.
    ''' A Nothing value becomes N''.
    ''' </summary>
    Private Function lfLiteral(ByVal valor As String) As String
        Return "N'" & Replace(valor, "'", "''") & "'"
    End Function
    ''' <summary>
    ''' Fills lblAnt and lblNew with the names behind the old and new ids, choosing the lookup table
    ''' by fragments of Campo. Leaving off the first letter accepts either case, e.g. idPiso matches
    ''' iso. The checks are separate Ifs, so the last matching fragment wins. A Campo matching none
    ''' leaves the previous row's text in the labels.
    ''' </summary>
    Private Sub lfCargarItemDesdeGrid(ByVal pintRowIndex As Integer)
        Dim ValorN, ValorA, Columna As String
        Try
            ' Cells are read by name, so the checkbox column does not shift them. A null cell
            ' throws on conversion or in Contains, and the Catch leaves the labels unchanged.
            ValorA = Grid.Rows(pintRowIndex).Cells("DatoAnterior").Value
            ValorN = Grid.Rows(pintRowIndex).Cells("Datonuevo").Value
            Columna = Grid.Rows(pintRowIndex).Cells("Campo").Value
            Dim Dato As String = ""
            If Columna.Contains("iso") Then
                Dato = "Select NombrePiso from tblPiso where idPiso = " & lfLiteral(ValorA)
                lblAnt.Text = lfGetDato(Dato, "NombrePiso")
                Dato = "Select NombrePiso from tblPiso where idPiso = " & lfLiteral(ValorN)
                lblNew.Text = lfGetDato(Dato, "NombrePiso")
            End If
            If Columna.Contains("escripc") Then
                Dato = "Select NombreDescripcion from tblDescripcion where idDescripcion = " & lfLiteral(ValorA)
                lblAnt.Text = lfGetDato(Dato, "NombreDescripcion")
                Dato = "Select NombreDescripcion from tblDescripcion where idDescripcion = " & lfLiteral(ValorN)
                lblNew.Text = lfGetDato(Dato, "NombreDescripcion")
            End If
            If Columna.Contains("arca") Then
                Dato = "Select NombreMarca from tblMarca where idMarca = " & lfLiteral(ValorA)
                lblAnt.Text = lfGetDato(Dato, "NombreMarca")
                Dato = "Select NombreMarca from tblMarca where idMarca = " & lfLiteral(ValorN)
                lblNew.Text = lfGetDato(Dato, "NombreMarca")
            End If
            If Columna.Contains("odelo") Then
                Dato = "Select NombreModelo from tblModelo where idModelo = " & lfLiteral(ValorA)
                lblAnt.Text = lfGetDato(Dato, "NombreModelo")
                Dato = "Select NombreModelo from tblModelo where idModelo = " & lfLiteral(ValorN)
                lblNew.Text = lfGetDato(Dato, "NombreModelo")
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' RowEnter also fires during the commit pass in Aplicar and Omitir and when a reload binds new
    ''' data, so the labels follow whichever row becomes current.
    ''' </summary>
    Private Sub Grid_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles Grid.RowEnter
        lfCargarItemDesdeGrid(e.RowIndex)
    End Sub

    ''' <summary>
    ''' Sets column 0, which Aplicar and Omitir read as the tick mark, in every row to CheckBox2's
    ''' state.
    ''' </summary>
    Private Sub CheckBox2_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox2.CheckedChanged
        Dim CC As Int32 = 0
        Try
            For CC = 0 To Grid.RowCount - 1
                Grid(0, CC).Value = CheckBox2.Checked
            Next
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' The old file is deleted first. If that fails, as when the file is held open, the export
    ''' stops with a message and restores the cursor.
    ''' </summary>
    Private Sub tsbExportarListado_Click(sender As Object, e As EventArgs) Handles tsbExportarListado.Click
        Me.Cursor = Cursors.WaitCursor
        Flnm = "C:\ControlActivos\CONSULTA.xls"
        Try
            If System.IO.File.Exists(Flnm) Then
                System.IO.File.Delete(Flnm)
            End If
        Catch ex As Exception
            MessageBox.Show("Cierre el documento CONSULTA antes de volver a generar", "TortebexTrack")
            Me.Cursor = Cursors.Arrow
            Exit Sub
        End Try

        ' Exports only when a row besides the new-row placeholder exists. Otherwise the file was
        ' just deleted, so Process.Start below fails and its error is ignored.
        If Grid.RowCount > 0 AndAlso Not (Grid.RowCount = 1 AndAlso Grid.Rows(0).IsNewRow) Then
            ExportToExcel(Grid)
        End If

        Try
            Process.Start("C:\ControlActivos\CONSULTA.xls")
        Catch ex As Exception

        End Try
        Me.Cursor = Cursors.Default

    End Sub
    ''' <summary>
    ''' Writes the spreadsheet XML by hand: a style block, one header row from HeaderText, then one
    ''' row per grid row with every cell typed String. All columns are written, including the
    ''' checkbox column and those btnConsultar hid. The five Column widths cover only the first five
    ''' columns.
    ''' </summary>
    Private Sub ExportToExcel(ByVal DGV As DataGridView)
        Dim tw As New StreamWriter(Flnm, False)

        tw.WriteLine("<?xml version=""1.0""?>")
        tw.WriteLine("<?mso-application progid=""Excel.Sheet""?>")
        tw.WriteLine("<Workbook xmlns=""urn:schemas-microsoft-com:office:spreadsheet"" xmlns:ss=""urn:schemas-microsoft-com:office:spreadsheet"">")
        tw.WriteLine("    <Styles>")
        tw.WriteLine("        <Style ss:ID=""hdr"">")
        tw.WriteLine("            <Alignment ss:Horizontal=""Center""/>")
        tw.WriteLine("            <Borders>")
        tw.WriteLine("                <Border ss:Position=""Left"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        tw.WriteLine("                <Border ss:Position=""Right"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        tw.WriteLine("                <Border ss:Position=""Top"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        tw.WriteLine("            </Borders>")
        tw.WriteLine("            <Font ss:FontName=""Calibri"" ss:Size=""11"" ss:Bold=""1""/>")
        tw.WriteLine("        </Style>")
        tw.WriteLine("        <Style ss:ID=""ksg"">")
        tw.WriteLine("            <Alignment ss:Vertical=""Bottom""/>")
        tw.WriteLine("            <Borders/>")
        tw.WriteLine("            <Font ss:FontName=""Calibri""/>")
        tw.WriteLine("        </Style>")
        tw.WriteLine("        <Style ss:ID=""isi"">")
        tw.WriteLine("            <Borders>")
        tw.WriteLine("                <Border ss:Position=""Bottom"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        tw.WriteLine("                <Border ss:Position=""Left"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        tw.WriteLine("                <Border ss:Position=""Right"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        tw.WriteLine("                <Border ss:Position=""Top"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        tw.WriteLine("            </Borders>")
        tw.WriteLine("            <Font ss:FontName=""Calibri"" ss:Size=""10""/>")
        tw.WriteLine("        </Style>")
        tw.WriteLine("    </Styles>")
        tw.WriteLine("    <Worksheet ss:Name=""Reporte"">")
        tw.WriteLine("        <Table>")
        tw.WriteLine("            <Column ss:Width=""100""/>")
        tw.WriteLine("            <Column ss:Width=""100""/>")
        tw.WriteLine("            <Column ss:Width=""100""/>")
        tw.WriteLine("            <Column ss:Width=""100""/>")
        tw.WriteLine("            <Column ss:Width=""100""/>")
        tw.WriteLine("            <Row ss:StyleID=""ksg"">")
        For x As Integer = 0 To DGV.Columns.Count - 1
            Application.DoEvents()
            tw.WriteLine("            <Cell ss:StyleID=""hdr"">")
            tw.WriteLine("                <Data ss:Type=""String"">{0}</Data>", DGV.Columns(x).HeaderText)
            tw.WriteLine("            </Cell>")
        Next
        tw.WriteLine("            </Row>")
        ' Stops at RowCount - 2 to leave out the last row, which the caller treats as the new-row
        ' placeholder. DoEvents keeps the form responsive on long exports.
        For y As Integer = 0 To DGV.RowCount - 2
            Application.DoEvents()
            tw.WriteLine("        <Row ss:StyleID=""ksg"" ss:utoFitHeight =""0"">")
            For x As Integer = 0 To DGV.Columns.Count - 1
                Application.DoEvents()
                tw.WriteLine("        <Cell ss:StyleID=""isi"">")
                ' Values are trimmed and XML-escaped, so a < b becomes a &lt; b. A Nothing value
                ' throws on ToString and is written as an empty cell.
                Try
                    tw.WriteLine("            <Data ss:Type=""String"">{0}</Data>", System.Security.SecurityElement.Escape(DGV(x, y).Value.ToString.Trim))
                Catch ex As Exception
                    tw.WriteLine("            <Data ss:Type=""String"">{0}</Data>", "")
                End Try

                tw.WriteLine("        </Cell>")
            Next
            tw.WriteLine("        </Row>")
        Next
        tw.WriteLine("        </Table>")
        tw.WriteLine("    </Worksheet>")
        tw.WriteLine("</Workbook>")

        ' Closing flushes and releases the file so Process.Start can open it.
        tw.Close()
        tw = Nothing
    End Sub

    Private Sub tsbSalir_Click(sender As Object, e As EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub


End Class
