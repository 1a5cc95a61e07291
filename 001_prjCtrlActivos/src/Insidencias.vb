' Lists pending or handled change requests from tblInsidencias, each naming an asset tag, a
' tblBien column, its old value and its proposed new value, and lets the user apply or dismiss the
' checked ones. btnConsultar_Click builds a filtered SELECT, keeps it in Query and loads it
' through lfCargarGrid, which puts an unbound checkbox column in front of the bound data.
' btnAplicar_Click and btnOmitir_Click read the checked rows by column position, run UPDATEs, then
' reload the grid from the same stored Query. Moving between rows fills the old/new labels with
' catalog names. The grid can also be written out as a SpreadsheetML file and opened.
Imports System.Data.SqlClient
Imports System.IO
Imports System.DirectoryServices.ActiveDirectory

Public Class Insidencias
    Private ds As DataSet
    ''' <summary>
    ''' Last query built by btnConsultar_Click; the apply and dismiss handlers rerun it to refresh
    ''' the grid, so it must be set before they are used.
    ''' </summary>
    Dim Query As String = ""
    ''' <summary>
    ''' Records which radio option was chosen at the last search, not the current one, so the apply
    ''' and dismiss handlers judge the rows actually loaded.
    ''' </summary>
    Dim isatendida As Boolean = False
    Private Sub btnConsultar_Click(sender As Object, e As EventArgs) Handles btnConsultar.Click
        If rbatendida.Checked = True Then
            isatendida = True
        Else
            isatendida = False
        End If
        ' Spliced in front of each WHERE clause below; it stays empty here.
        Dim qryADD As String = ""
        Query = ""
        Query &= " SELECT "
        Query &= " COLUMNA"
        Query &= " ,[TAG] "
        Query &= " ,[ANTERIOR] "
        Query &= " ,[NUEVO] "
        Query &= " ,tblInsidencias.[FECHA] "
        ' FUN2 and FUN3 are separate aliases of the same staff table, so the responsible person
        ' and the authorizer can each be resolved by their own id.
        Query &= " ,FUN2.[funNombre_Usuario] AS RESPONSABLE"
        Query &= " ,FUN3.[funNombre_Usuario] AS AUTORIZADO_POR"
        ' Rows whose IDAUTH is 0 read as OMITIDA; any other value, including one set by the apply
        ' handler, reads as REALIZADA.
        Query &= " ,CASE WHEN tblinsidencias.[IDAUTH]=0 THEN 'OMITIDA' ELSE 'REALIZADA' END AS OMITIDA_REALIZADA "
        Query &= " ,[bieF_Placa_Anterior] as TagAnterior"
        Query &= " ,[NombreDescripcion] as Descripcion"
        Query &= " ,[NombreMarca] as Marca"
        Query &= " ,[NombreModelo] as Modelo"
        Query &= " ,[bieC_Serie] AS Serie"

        Query &= " , bieF_OrdenCompra as OrdenCompra"
        Query &= " ,LTrim(RTrim(bieF_Observ)) AS Observacion"
        Query &= " ,NombreEmpresa as Empresa"
        Query &= " ,NombreUN as UnidadNegocio"
        Query &= " ,[NombreEdificio] as Edificio"
        Query &= " ,[NombrePiso] as Piso"
        Query &= " ,[NombreArea] as Area"
        Query &= " ,NombreCC as CentroCostos"
        Query &= " ,[NombreCA] AS ClaseActivo"
        Query &= " ,[NombreTP] as TipoPropiedad"
        Query &= " ,[NombreTA] AS TipoActivo"
        Query &= " ,[bieF_Fecha_Inventario]as FechaInventario"
        Query &= " ,[NombreUbicacion] as Ubicacion"
        Query &= " ,[NombreRegion] as Region"
        Query &= " ,[NombreEstacion] as Estacion"
        ' The column order COLUMNA, TAG, ANTERIOR, NUEVO is relied on by position elsewhere: with
        ' the checkbox column at index 0, they land at grid indexes 1 to 4.
        Query &= " ,FUN.[funNombre_Usuario]"


        Query &= " FROM [tblInsidencias] "

        ' Asset and catalog tables are inner-joined, so an incident whose asset lacks any of these
        ' links is left out; the three staff joins are LEFT, so a missing person only yields NULL.
        Query &= " INNER JOIN tblBien on tblBien.bieF_Tag = tblInsidencias.TAG "
        Query &= " LEFT JOIN tblFuncionarios AS FUN on tblBien.bieF_No_Empleado = FUN.[funNo_Empleado]  "
        Query &= " LEFT JOIN tblFuncionarios AS FUN2 on [tblInsidencias].IDRESP = FUN2.[funid]  "
        Query &= " LEFT JOIN tblFuncionarios AS FUN3 on [tblInsidencias].IDAUTH = FUN3.[funid]  "

        Query &= " INNER JOIN tblTipoActivo"
        Query &= " on tblBien.bieF_Tipo_Activo = tblTipoActivo.idTipoActivo"

        Query &= " INNER JOIN tblClaseActivo"
        Query &= " on tblClaseActivo.idClaseActivo = tblTipoActivo.idClaseActivo"

        Query &= " INNER JOIN tblArea"
        Query &= " on tblBien.bieF_Area = tblArea.idArea"

        Query &= " INNER JOIN tblPiso"
        Query &= " on tblBien.bieF_Piso = tblPiso.idPiso"

        Query &= " INNER JOIN tblEdificio"
        Query &= " on tblEdificio.idEdificio = tblPiso.idEdificio"

        Query &= " INNER JOIN tblUbicacion"
        Query &= " on tblUbicacion.idUbicacion = tblEdificio.idUbicacion"

        Query &= " INNER JOIN tblRegion"
        Query &= " on tblUbicacion.idRegion = tblRegion.idRegion"

        Query &= " INNER JOIN tblCentroCostos"
        Query &= " on tblBien.bieF_Centro_Costos = tblCentroCostos.idCentroCostos"

        Query &= " INNER JOIN tblUnidadNegocio"
        Query &= " on tblUnidadNegocio.idUnidadNegocio = tblCentroCostos.idUnidadNegocio"

        Query &= " INNER JOIN tblEmpresa"
        Query &= " on tblUnidadNegocio.idEmpresa = tblEmpresa.idEmpresa"

        Query &= " INNER JOIN tblEstacion"
        Query &= " on tblBien.bieF_No_Estacion = tblEstacion.idEstacion"

        Query &= " INNER JOIN tblDescripcion"
        Query &= " on tblBien.bieF_Descripcion = tblDescripcion.idDescripcion"

        Query &= " INNER JOIN tblModelo"
        Query &= " on tblBien.bieF_Modelo = tblModelo.idModelo"


        Query &= " INNER JOIN tblMarca"
        Query &= " on tblMarca.idMarca = tblBien.bieF_Marca"

        Query &= " INNER JOIN tblTipoPropiedad"
        Query &= " on tblBien.bieF_Tipo_Propiedad = tblTipoPropiedad.idTipoPropiedad"

        ' Four branches: all tags or only the tag typed in xTag, crossed with handled (ISREALIZADO
        ' = 1) or pending (= 0). Every branch also limits the date range, inclusive at both ends,
        ' and the business unit read from the registry setting idUnidadNegocio.
        If chectodos.Checked = True Then
            If rbatendida.Checked = True Then
                Query &= qryADD & " WHERE tblInsidencias.[FECHA] >= " & FechaSQL(dti.Value) & " AND tblInsidencias.[FECHA] <= " & FechaSQL(dtf.Value)
                Query &= " and ISREALIZADO = 1 and tblInsidencias.IDUN =" & GetSetting("ControldeActivos", "General", "idUnidadNegocio", "")
            Else
                Query &= qryADD & " WHERE tblInsidencias.[FECHA] >= " & FechaSQL(dti.Value) & " AND tblInsidencias.[FECHA] <= " & FechaSQL(dtf.Value)
                Query &= " and ISREALIZADO = 0 and tblInsidencias.IDUN =" & GetSetting("ControldeActivos", "General", "idUnidadNegocio", "")
            End If
        Else
            If rbatendida.Checked = True Then
                Query &= qryADD & " WHERE tblInsidencias.[FECHA] >= " & FechaSQL(dti.Value) & " AND tblInsidencias.[FECHA] <= " & FechaSQL(dtf.Value)
                ' The typed tag is trimmed and its quotes doubled, so O'X becomes 'O''X' inside
                ' the literal.
                Query &= " and ISREALIZADO = 1 and TAG = '" & Replace(xTag.Text.Trim, "'", "''") & "' and tblInsidencias.IDUN =" & GetSetting("ControldeActivos", "General", "idUnidadNegocio", "")
            Else
                Query &= qryADD & " WHERE tblInsidencias.[FECHA] >= " & FechaSQL(dti.Value) & " AND tblInsidencias.[FECHA] <= " & FechaSQL(dtf.Value)
                Query &= " and ISREALIZADO = 0 and TAG = '" & Replace(xTag.Text.Trim, "'", "''") & "' and tblInsidencias.IDUN =" & GetSetting("ControldeActivos", "General", "idUnidadNegocio", "")
            End If


        End If
        lfCargarGrid(Query)
        ' Indexes 3 and 4 are ANTERIOR and NUEVO once the checkbox column sits at 0; if loading
        ' failed and the columns are absent, the exception is ignored.
        Try
            Me.Grid.Columns(3).Visible = False
            Me.Grid.Columns(4).Visible = False
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Replaces the grid contents with the result of the given SELECT and puts a checkbox column at
    ''' index 0 for row selection.
    ''' </summary>
    Sub lfCargarGrid(consulta As String)
        Dim dsbusqueda As SqlClient.SqlDataAdapter
        Dim ds As DataSet
        Dim qry As String = consulta

        Dim cn As SqlClient.SqlConnection
        cn = pfAbrirConexionEx()

        ' The connection is passed unopened here; SqlDataAdapter.Fill opens a closed connection
        ' itself and restores its state afterwards.
        dsbusqueda = New SqlDataAdapter(qry, cn)
        ds = New DataSet

        Try

            ' Cargamos los datos del DataAdapter dentro el Dataset
            dsbusqueda.Fill(ds, "BienCon")

            ' Referenciamos el control DataGridView y le asignamos el DataSource y
            ' el DataMember, en este caso los datos serán los del Objeto ds 'BienCon'.
            Grid.Columns.Clear()
            Dim Check As New DataGridViewCheckBoxColumn()
            Grid.Columns.Add(Check)
            Grid.DataSource = ds.Tables("BienCon")
        Catch excepcion As Exception
            ' Si se produce alguna excepción mostramos el error.
            MessageBox.Show(excepcion.Message)
        Finally
            ' Liberamos los recursos del DataAdapter.
            dsbusqueda.Dispose()
        End Try

    End Sub
    Private Sub cargaGrid(con As String)
        Dim Cmd As New SqlCommand
        Dim qry As String
        Dim cn As SqlClient.SqlConnection
        cn = pfAbrirConexionEx()
        cn.Open()

        Cmd.Connection = cn
        Cmd.CommandType = CommandType.Text

        qry = "SELECT * FROM tblInsidencias WHERE FECHA >= " & FechaSQL(dti.Value) & " AND FECHA <= " & FechaSQL(dtf.Value)


    End Sub

    ''' <summary>
    ''' Opens maximized and starts both date pickers at the current moment.
    ''' </summary>
    Private Sub Insidencias_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.WindowState = FormWindowState.Maximized
        cargaGrid("SELECT Tipo, Descripcion, Fecha, tag FROM tblInsidencias")
        dti.Value = Now
        dtf.Value = Now

    End Sub

    ''' <summary>
    ''' Writes the proposed NUEVO value of each checked row into tblBien, then marks the incident as
    ''' done and records who authorized it.
    ''' </summary>
    Private Sub btnAplicar_Click(sender As Object, e As EventArgs) Handles btnAplicar.Click

        Dim intFilaActual As Integer = 0
        ' Only pending rows may be applied; the check uses the mode of the last search.
        If Me.isatendida = True Then
            MessageBox.Show("Solo puede Aplicar incidencias no atendidas")
            Exit Sub
        End If
        Try
            ' Moving the current cell through every row ends any pending checkbox edit, so a box
            ' ticked just before clicking is committed before the values are read; it also raises
            ' RowEnter for each row, refreshing the labels.
            For intFilaActual = 0 To Grid.Rows.Count - 1
                Grid.ClearSelection()
                Grid.CurrentCell = Grid.Rows(intFilaActual).Cells(0)
                Grid.Rows(intFilaActual).Selected = True
            Next
        Catch ex As Exception
        End Try
        Dim ActCount As Integer = 0

        'actualizar bien
        'actualizar incidencias

        Try
            For intFilaActual = 0 To Grid.Rows.Count - 1

                ' Values are read by position: 0 checkbox, 1 COLUMNA, 2 TAG, 3 ANTERIOR, 4 NUEVO,
                ' matching the layout lfCargarGrid builds.
                Dim btest As Boolean = CBool(Grid(0, intFilaActual).Value)
                Dim columna As String = CStr(Grid(1, intFilaActual).Value)
                Dim tag As String = CStr(Grid(2, intFilaActual).Value)
                Dim anterior As String = CStr(Grid(3, intFilaActual).Value)
                Dim nuevo As String = CStr(Grid(4, intFilaActual).Value)
                Dim cbox As Boolean = CBool(Grid.Rows(intFilaActual).Cells(0).Value)

                Dim qryInc As String = ""
                Dim qryBien As String = ""
                ' Resolves the stored login name from the registry to the id saved in IDAUTH.
                Dim usr As String = lfidUser(GetSetting("ControldeActivos", "General", "Usu", ""))
                If cbox = True Then
                    ' Example: COLUMNA bieF_Piso, NUEVO 7, TAG A1 gives UPDATE tblBien SET
                    ' [bieF_Piso] = N'7' where bieF_Tag = 'A1'.
                    qryBien &= "UPDATE tblBien  SET " & lfNombreColumna(Grid(1, intFilaActual).Value.ToString) & " = " & lfTexto(Grid(4, intFilaActual).Value.ToString) & " where bieF_Tag = '" & Replace(Grid(2, intFilaActual).Value.ToString, "'", "''") & "'"
                    qryBien = pfExecQuery(qryBien, Nothing)
                    ' A result containing the character 0 is treated as failure, and the incident
                    ' row is then left pending.
                    If qryBien.Contains("0") Then
                        MessageBox.Show("Datos no insertados")
                    Else
                        ' Runs only after the asset update succeeds. Incidents are matched by tag,
                        ' old and new value together, so every pending row sharing that triple is
                        ' closed at once.
                        qryInc &= "UPDATE tblInsidencias set isrealizado = 1, IDAUTH = " & usr & " where tag  = '" & Replace(tag, "'", "''") & "' and anterior = '" & Replace(anterior, "'", "''") & "' and nuevo = '" & Replace(nuevo, "'", "''") & "'"
                        qryInc = pfExecQuery(qryInc, Nothing)
                        If qryInc.Contains("0") Then
                            MessageBox.Show("Datos no insertados")
                        Else
                            ' Counts only rows where both updates reported success.
                            ActCount += 1
                        End If
                    End If
                End If
            Next
        Catch ex As Exception

        End Try
        If ActCount > 0 Then
            MessageBox.Show("Incidencias aplicadas : " + ActCount.ToString)
        End If

        ' Reruns the stored search so applied rows disappear from the pending list.
        Me.lfCargarGrid(Me.Query)


    End Sub

    ''' <summary>
    ''' Closes checked pending incidents without touching tblBien; IDAUTH keeps its current value,
    ''' so a row with 0 there will be listed as OMITIDA.
    ''' </summary>
    Private Sub btnOmitir_Click(sender As Object, e As EventArgs) Handles btnOmitir.Click
        Dim intFilaActual As Integer = 0
        If Me.isatendida = True Then
            MessageBox.Show("Solo puede Omitir incidencias no atendidas")
            Exit Sub
        End If
        Try
            ' Same pass as in the apply handler, committing checkbox edits before reading.
            For intFilaActual = 0 To Grid.Rows.Count - 1
                Grid.ClearSelection()
                Grid.CurrentCell = Grid.Rows(intFilaActual).Cells(0)
                Grid.Rows(intFilaActual).Selected = True
            Next
        Catch ex As Exception
        End Try

        Dim ActCount As Integer = 0
        Try
            For intFilaActual = 0 To Grid.Rows.Count - 1

                Dim btest As Boolean = CBool(Grid(0, intFilaActual).Value)
                Dim columna As String = CStr(Grid(1, intFilaActual).Value)
                Dim tag As String = CStr(Grid(2, intFilaActual).Value)
                Dim anterior As String = CStr(Grid(3, intFilaActual).Value)
                Dim nuevo As String = CStr(Grid(4, intFilaActual).Value)
                Dim cbox As Boolean = CBool(Grid.Rows(intFilaActual).Cells(0).Value)

                Dim qryInc As String = ""
                Dim qryBien As String = ""
                If cbox = True Then
                    ' Matched by tag, old and new value, so duplicate incidents with the same
                    ' triple are all closed together.
                    qryInc &= "UPDATE tblInsidencias set isrealizado = 1 where tag  = '" & Replace(tag, "'", "''") & "' and anterior = '" & Replace(anterior, "'", "''") & "' and nuevo = '" & Replace(nuevo, "'", "''") & "'"
                    qryInc = pfExecQuery(qryInc, Nothing)
                    If qryInc.Contains("0") Then
                        MessageBox.Show("Datos no insertados")
                    Else
                        ActCount += 1
                    End If
                End If
            Next
        Catch ex As Exception

        End Try

        If ActCount > 0 Then
            MessageBox.Show("Incidencias marcada como leidas: " + ActCount.ToString)

        End If

        Me.lfCargarGrid(Query)
    End Sub
    Private Sub Grid_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles Grid.CellContentClick

    End Sub
    ''' <summary>
    ''' Wraps a name as a bracketed SQL identifier, doubling any closing bracket: a]b becomes
    ''' [a]]b].
    ''' </summary>
    Private Function lfNombreColumna(nombre As String) As String
        Return "[" & Replace(nombre.Trim, "]", "]]") & "]"
    End Function
    ''' <summary>
    ''' Builds a Unicode string literal with quotes doubled: O'Neil becomes N'O''Neil'.
    ''' </summary>
    Private Function lfTexto(valor As String) As String
        Return "N'" & Replace(valor, "'", "''") & "'"
    End Function
    ''' <summary>
    ''' Shows the catalog names behind the old and new ids of the given row in lblAnt and lblNew.
    ''' </summary>
    Private Sub lfCargarItemDesdeGrid(pintRowIndex As Integer)
        Try
            Dim anterior As String = Me.Grid.Rows(pintRowIndex).Cells("ANTERIOR").Value()
            Dim nuevo As String = Me.Grid.Rows(pintRowIndex).Cells("NUEVO").Value()
            Dim campo As String = Me.Grid.Rows(pintRowIndex).Cells("COLUMNA").Value()
            Dim qryDatos As String = ""
            ' Chosen by substring of the column name, so a name such as bieF_Piso takes this
            ' branch; when several match, the last branch wins, and when none matches the labels
            ' keep the previous row's text.
            If campo.Contains("iso") Then
                qryDatos = "Select NombrePiso from tblPiso where idPiso = " & lfTexto(anterior)
                Me.lblAnt.Text = lfGetDato(qryDatos, "NombrePiso")
                qryDatos = "Select NombrePiso from tblPiso where idPiso = " & lfTexto(nuevo)
                Me.lblNew.Text = lfGetDato(qryDatos, "NombrePiso")
            End If
            If campo.Contains("escripc") Then
                qryDatos = "Select NombreDescripcion from tblDescripcion where idDescripcion = " & lfTexto(anterior)
                Me.lblAnt.Text = lfGetDato(qryDatos, "NombreDescripcion")
                qryDatos = "Select NombreDescripcion from tblDescripcion where idDescripcion = " & lfTexto(nuevo)
                Me.lblNew.Text = lfGetDato(qryDatos, "NombreDescripcion")
            End If
            If campo.Contains("arca") Then
                qryDatos = "Select NombreMarca from tblMarca where idMarca = " & lfTexto(anterior)
                Me.lblAnt.Text = lfGetDato(qryDatos, "NombreMarca")
                qryDatos = "Select NombreMarca from tblMarca where idMarca = " & lfTexto(nuevo)
                Me.lblNew.Text = lfGetDato(qryDatos, "NombreMarca")
            End If
            If campo.Contains("odelo") Then
                qryDatos = "Select NombreModelo from tblModelo where idModelo = " & lfTexto(anterior)
                Me.lblAnt.Text = lfGetDato(qryDatos, "NombreModelo")
                qryDatos = "Select NombreModelo from tblModelo where idModelo = " & lfTexto(nuevo)
                Me.lblNew.Text = lfGetDato(qryDatos, "NombreModelo")
            End If
        Catch ex As Exception

        End Try
    End Sub
    Private Sub Grid_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles Grid.RowEnter
        lfCargarItemDesdeGrid(e.RowIndex)
    End Sub
    ''' <summary>
    ''' Sets the checkbox of every row to match this box, so unchecking it clears all selections.
    ''' </summary>
    Private Sub CheckBox2_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox2.CheckedChanged
        Dim intFilaActual As Integer = 0
        Try
            For intFilaActual = 0 To Grid.RowCount - 1
                Grid(0, intFilaActual).Value = CheckBox2.Checked
            Next
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Output path shared with ExportToExcel; it must be set before that method runs.
    ''' </summary>
    Dim Flnm As String
    Private Sub tsbExportarListado_Click(sender As Object, e As EventArgs) Handles tsbExportarListado.Click
        Me.Cursor = Cursors.WaitCursor
        ' Fixed output path; the folder has to exist for the writer to create the file.
        Flnm = "C:\ControlActivos\CONSULTA.xls"
        'Delete existing file before beginning export
        Try
            ' Deleting first fails while another program holds the file open, which is why the
            ' message below asks for the document to be closed.
            If File.Exists(Flnm) Then File.Delete(Flnm)
        Catch ex As Exception
            MessageBox.Show("Cierre el documento CONSULTA antes de volver a generar", "TortebexTrack")
            Me.Cursor = Cursors.Arrow
            Exit Sub
        End Try
        ' With no rows nothing is written, and the start below fails on the already deleted file
        ' and is ignored.
        If Me.Grid.RowCount > 0 Then
            ExportToExcel(Grid)

        End If
        Try
            System.Diagnostics.Process.Start("C:\ControlActivos\CONSULTA.xls")
        Catch ex As Exception

        End Try
        Me.Cursor = Cursors.Default

    End Sub
    ''' <summary>
    ''' Writes every grid column, hidden ones and the checkbox column included, as a SpreadsheetML
    ''' workbook with one sheet and all cells typed as text.
    ''' </summary>
    Private Sub ExportToExcel(ByVal DGV As DataGridView)
        Dim writer As StreamWriter = New StreamWriter(Flnm, False)
        writer.WriteLine("<?xml version=""1.0""?>")
        writer.WriteLine("<?mso-application progid=""Excel.Sheet""?>")
        writer.WriteLine("<Workbook xmlns=""urn:schemas-microsoft-com:office:spreadsheet"" xmlns:ss=""urn:schemas-microsoft-com:office:spreadsheet"">")
        writer.WriteLine("    <Styles>")
        writer.WriteLine("        <Style ss:ID=""hdr"">")
        writer.WriteLine("            <Alignment ss:Horizontal=""Center""/>")
        writer.WriteLine("            <Borders>")
        writer.WriteLine("                <Border ss:Position=""Left"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        writer.WriteLine("                <Border ss:Position=""Right"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        writer.WriteLine("                <Border ss:Position=""Top"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        writer.WriteLine("            </Borders>")
        writer.WriteLine("            <Font ss:FontName=""Calibri"" ss:Size=""11"" ss:Bold=""1""/>")
        writer.WriteLine("        </Style>")
        writer.WriteLine("        <Style ss:ID=""ksg"">")
        writer.WriteLine("            <Alignment ss:Vertical=""Bottom""/>")
        writer.WriteLine("            <Borders/>")
        writer.WriteLine("            <Font ss:FontName=""Calibri""/>")
        writer.WriteLine("        </Style>")
        writer.WriteLine("        <Style ss:ID=""isi"">")
        writer.WriteLine("            <Borders>")
        writer.WriteLine("                <Border ss:Position=""Bottom"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        writer.WriteLine("                <Border ss:Position=""Left"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        writer.WriteLine("                <Border ss:Position=""Right"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        writer.WriteLine("                <Border ss:Position=""Top"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        writer.WriteLine("            </Borders>")
        writer.WriteLine("            <Font ss:FontName=""Calibri"" ss:Size=""10""/>")
        writer.WriteLine("        </Style>")
        writer.WriteLine("    </Styles>")
        writer.WriteLine("    <Worksheet ss:Name=""Reporte"">")
        writer.WriteLine("        <Table>")
        ' Only the first five columns get a fixed width; the rest use the spreadsheet default.
        writer.WriteLine("            <Column ss:Width=""100""/>")
        writer.WriteLine("            <Column ss:Width=""100""/>")
        writer.WriteLine("            <Column ss:Width=""100""/>")
        writer.WriteLine("            <Column ss:Width=""100""/>")
        writer.WriteLine("            <Column ss:Width=""100""/>")
        'CABECERAS----------------------------------------------------------------------------
        writer.WriteLine("            <Row ss:StyleID=""ksg"">")
        For j As Integer = 0 To DGV.Columns.Count - 1
            ' Keeps the window responsive while a large grid is written.
            Application.DoEvents()
            writer.WriteLine("            <Cell ss:StyleID=""hdr"">")
            ' Header text is written as is, without escaping, unlike the data cells below.
            writer.WriteLine("                <Data ss:Type=""String"">{0}</Data>", DGV.Columns(j).HeaderText)
            writer.WriteLine("            </Cell>")
        Next
        writer.WriteLine("            </Row>")
        ''**DATOS**
        For i As Integer = 0 To DGV.RowCount - 1
            Application.DoEvents()
            writer.WriteLine("        <Row ss:StyleID=""ksg"" ss:utoFitHeight =""0"">")

            For x As Integer = 0 To DGV.Columns.Count - 1
                Application.DoEvents()
                writer.WriteLine("        <Cell ss:StyleID=""isi"">")
                Try
                    ' Cell text is trimmed and XML-escaped; a null value throws on ToString and is
                    ' written as an empty cell instead.
                    writer.WriteLine("            <Data ss:Type=""String"">{0}</Data>", System.Security.SecurityElement.Escape(DGV(x, i).Value.ToString.Trim))
                Catch ex As Exception
                    writer.WriteLine("            <Data ss:Type=""String"">{0}</Data>", "")
                End Try
                writer.WriteLine("        </Cell>")
            Next
            writer.WriteLine("        </Row>")
        Next
        writer.WriteLine("        </Table>")
        writer.WriteLine("    </Worksheet>")

        writer.WriteLine("</Workbook>")
        ' Closing flushes the buffered output; without it the file could be left incomplete.
        writer.Close()
        writer = Nothing
    End Sub

    Private Sub tsbSalir_Click(sender As Object, e As EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub
End Class
