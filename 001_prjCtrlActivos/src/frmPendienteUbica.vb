Imports System.IO
''' <summary>
''' Form for assets whose cost center is named 'PENDIENTE' in the business unit stored in the
''' settings. The user picks a floor (via region, location and building), an area and a cost center,
''' and tsbModificar writes them to every checked row. After each load, grid column 0 is the unbound
''' checkbox, column 1 is bieIdBien and column 2 is Folio; the update and the export rely on these
''' positions.
''' </summary>
Public Class frmPendienteUbica
    ''' <summary>
    ''' Counts every change of CheckBox1, checked or unchecked. From the 20th change on, TextBox1 is
    ''' shown; it holds the last multi-row UPDATE text.
    ''' </summary>
    Dim contador As Integer = 0
    ''' <summary>
    ''' Folio of the grid row most recently entered. Grid_RowEnter sets it and btnimprimir uses it.
    ''' </summary>
    Dim lastfol As String = ""
    Private Sub tsbSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub

    Public Sub lfCargarGrid(ByVal consulta As String)
        Dim vlstrSQL As String
        Dim cnAdmin As SqlClient.SqlConnection
        Dim dacBienCon As SqlClient.SqlDataAdapter
        Dim dstBienCon As DataSet
        Dim col As DataGridViewCheckBoxColumn
        vlstrSQL = consulta
        cnAdmin = pfAbrirConexionEx()
        dacBienCon = New SqlClient.SqlDataAdapter(vlstrSQL, cnAdmin)
        dstBienCon = New DataSet()
        Try
            ' Fill opens the connection itself if it is closed, and restores that state
            ' afterwards.
            dacBienCon.Fill(dstBienCon, "BienCon")
            Me.Grid.Columns.Clear()
            col = New DataGridViewCheckBoxColumn()
            Grid.Columns.Add(col)
            Grid.DataSource = dstBienCon.Tables("BienCon")
        Catch excError As Exception
            MessageBox.Show(excError.Message)
        Finally
            dacBienCon.Dispose()
        End Try
        ' The code treats the last grid row as the new-row placeholder, so it subtracts one.
        ' Subtraction binds tighter than &, so 13 rows give "Total: 12".
        lbltot.Text = "Total: " & Grid.RowCount - 1
        ' The id column is only hidden, not removed, so it stays at index 1 for tsbModificar to
        ' read by position.
        Grid.Columns("bieIdBien").Visible = False
    End Sub

    ''' <summary>
    ''' First step of the cascade: loads locations in the chosen region that have buildings of the
    ''' configured unit. GetSetting reads the stored value under ControldeActivos/General and yields
    ''' "" when it is absent. The empty Catch absorbs errors such as SelectedValue being Nothing
    ''' while the combo is still being bound.
    ''' </summary>
    Private Sub txtRegion_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRegion.SelectedValueChanged
        Try
            Dim str As String = ""
            str += " Select distinct tblUbicacion.idUbicacion"
            str += " ,NombreUbicacion"
            str += " ,tblUbicacion.[idUbicacion]"
            str += " ,[idUN]"
            str += " FROM [tblEdificio]"
            str += " INNER JOIN tblUnidadNegocio on idUN = idUnidadNegocio"
            str += " INNER JOIN tblUbicacion on tblUbicacion.idUbicacion = tblEdificio.idUbicacion"
            str += " inner join tblRegion on tblRegion.idRegion = tblUbicacion.idRegion where tblUnidadNegocio.idunidadnegocio =" & GetSetting("ControldeActivos", "General", "idUnidadNegocio", "")
            str += " and  tblUbicacion.idRegion = " & txtRegion.SelectedValue.ToString
            ' Filling txtUbicacion raises its own SelectedValueChanged, which continues the
            ' cascade down to buildings and floors.
            Call lfCargarCatalogoID2(txtUbicacion, "idUbicacion", "NombreUbicacion", str)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Buildings are filtered by both the chosen location and the configured unit, so each list
    ''' matches the region query above.
    ''' </summary>
    Private Sub txtUbicacion_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUbicacion.SelectedValueChanged
        Try
            Call lfCargarCatalogoID2(txtEdificio, "idEdificio", "NombreEdificio", _
       "Select * from tblEdificio where idUbicacion = " & txtUbicacion.SelectedValue.ToString & " and idUN = " & GetSetting("ControldeActivos", "General", "idUnidadNegocio", ""))

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Last step of the cascade. txtPiso's selected id is what tsbModificar writes as bieF_Piso.
    ''' </summary>
    Private Sub txtEdificio_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEdificio.SelectedValueChanged
        Call lfCargarCatalogoID2(txtPiso, "idPiso", "NombrePiso", _
"Select * from tblPiso where idEdificio = " & txtEdificio.SelectedValue.ToString & "")

    End Sub

    ''' <summary>
    ''' Fills the region, cost center and area combos. Binding the region combo starts the
    ''' region-location-building-floor cascade. The grid is then loaded for the current unit.
    ''' </summary>
    Private Sub frmPendienteUbica_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.WindowState = FormWindowState.Maximized
        Dim str As String = ""
        str += " SELECT distinct tblRegion.[idRegion]"
        str += " ,[NombreRegion]"
        str += " ,tblUbicacion.[idUbicacion]"
        str += " ,[idUN]"
        str += " FROM [tblEdificio]"
        str += " INNER JOIN tblUnidadNegocio on idUN = idUnidadNegocio"
        str += " INNER JOIN tblUbicacion on tblUbicacion.idUbicacion = tblEdificio.idUbicacion"
        str += " inner join tblRegion on tblRegion.idRegion = tblUbicacion.idRegion  where tblUnidadNegocio.idunidadnegocio = " & GetSetting("ControldeActivos", "General", "idUnidadNegocio", "")
        Call lfCargarCatalogoID2(txtRegion, "idRegion", "NombreRegion", str)
        Call lfCargarCatalogoID2(txtCC, "idCentroCostos", "NombreCC", "Select * from tblCentroCostos where idUnidadNegocio = " & GetSetting("ControldeActivos", "General", "idUnidadNegocio", "") & "")
        Call lfCargarCatalogoID(txtArea, "idArea", "NombreArea", "tblArea")
        Dim col As DataGridViewCheckBoxColumn
        ' cargagrid later clears all columns through lfCargarGrid and adds a new checkbox column,
        ' so this one is replaced.
        col = New DataGridViewCheckBoxColumn()
        Grid.Columns.Add(col)
        str = ""
        str += " Select idUnidadNegocio"
        str += ",NombreUN as UnidadNegocio"
        str += ",NombreEmpresa"
        str += " from tblUnidadNegocio"
        str += " INNER JOIN tblEmpresa"
        str += " on tblUnidadNegocio.idEmpresa = tblEmpresa.idEmpresa"
        ' The label shows the stored unit name, the same value cargagrid matches against NombreUN.
        lblUN.Text = GetSetting("ControldeActivos", "General", "UnidadNegocio", "")
        Call cargagrid()
    End Sub
    ''' <summary>
    ''' Builds the pending-assets query and hands it to lfCargarGrid. Every join is INNER, so an
    ''' asset missing any referenced catalog row is left out. An asset with no tblES row is also
    ''' left out.
    ''' </summary>
    Private Sub cargagrid()

        Dim vlStrSQL As String = ""
        vlStrSQL += " SELECT "
        ' DISTINCT applies to the whole select list; the parentheses only wrap the first column.
        ' It collapses the duplicates produced by joining every tblES row of an asset.
        vlStrSQL += " distinct([bieIdBien])"
        '07/05/2024
        vlStrSQL += ", ( select max(Folio) from tblES where idBien = [bieIdBien]) as Folio"
        ' The correlated subquery gives one Folio per asset, its highest in tblES, whatever tblES
        ' row the join matched.
        vlStrSQL += " ,[bieF_Tag] as TAG"
        vlStrSQL += " ,[bieF_Placa_Anterior] as TagAnterior"
        vlStrSQL += " ,[NombreDescripcion] as Descripcion"
        vlStrSQL += " ,[NombreMarca] as Marca"
        vlStrSQL += " ,[NombreModelo] as Modelo"
        vlStrSQL += " ,[bieC_Serie] AS Serie"
        vlStrSQL += " , bieF_OrdenCompra as OrdenCompra" ''29/04/2024
        vlStrSQL += " ,LTrim(RTrim(bieF_Observ)) AS Observacion"
        vlStrSQL += " ,NombreEmpresa as Empresa"
        vlStrSQL += " ,NombreUN as UnidadNegocio"
        vlStrSQL += " ,[NombreEdificio] as Edificio"
        vlStrSQL += " ,[NombrePiso] as Piso"
        vlStrSQL += " ,[NombreArea] as Area"
        vlStrSQL += " ,NombreCC as CentroCostos"
        vlStrSQL += " ,[NombreCA] AS ClaseActivo"
        vlStrSQL += " ,[NombreTP] as TipoPropiedad"
        vlStrSQL += " ,[NombreTA] AS TipoActivo"
        vlStrSQL += " ,[NombreUbicacion] as Ubicacion"
        vlStrSQL += " ,[NombreRegion] as Region"
        vlStrSQL += " ,[NombreEstacion] as Estacion"
        vlStrSQL += " ,[bieF_Fecha_Inventario]as FechaInventario"
        vlStrSQL += " ,bieC_Fecha_Adquisicion as Fecha_de_Alta"
        vlStrSQL += " ,ForzarResguardo"
        vlStrSQL += " ,bieF_Nombre_Usuario as Usuario"
        vlStrSQL += " FROM [tblBien]"
        vlStrSQL += " INNER JOIN tblTipoActivo"
        vlStrSQL += " on tblBien.bieF_Tipo_Activo = tblTipoActivo.idTipoActivo"
        vlStrSQL += " INNER JOIN tblClaseActivo"
        vlStrSQL += " on tblClaseActivo.idClaseActivo = tblTipoActivo.idClaseActivo"
        vlStrSQL += " INNER JOIN tblArea"
        vlStrSQL += " on tblBien.bieF_Area = tblArea.idArea"
        vlStrSQL += " INNER JOIN tblPiso"
        vlStrSQL += " on tblBien.bieF_Piso = tblPiso.idPiso"
        vlStrSQL += " INNER JOIN tblEdificio"
        vlStrSQL += " on tblEdificio.idEdificio = tblPiso.idEdificio"
        vlStrSQL += " INNER JOIN tblUbicacion"
        vlStrSQL += " on tblUbicacion.idUbicacion = tblEdificio.idUbicacion"
        vlStrSQL += " INNER JOIN tblRegion"
        vlStrSQL += " on tblUbicacion.idRegion = tblRegion.idRegion"
        vlStrSQL += " INNER JOIN tblCentroCostos"
        vlStrSQL += " on tblBien.bieF_Centro_Costos = tblCentroCostos.idCentroCostos"
        vlStrSQL += " INNER JOIN tblUnidadNegocio"
        vlStrSQL += " on tblUnidadNegocio.idUnidadNegocio = tblCentroCostos.idUnidadNegocio"
        vlStrSQL += " INNER JOIN tblEmpresa"
        vlStrSQL += " on tblUnidadNegocio.idEmpresa = tblEmpresa.idEmpresa"
        vlStrSQL += " INNER JOIN tblEstacion"
        vlStrSQL += " on tblBien.bieF_No_Estacion = tblEstacion.idEstacion"
        vlStrSQL += " INNER JOIN tblDescripcion"
        vlStrSQL += " on tblBien.bieF_Descripcion = tblDescripcion.idDescripcion"
        vlStrSQL += " INNER JOIN tblModelo"
        vlStrSQL += " on tblBien.bieF_Modelo = tblModelo.idModelo"
        vlStrSQL += " INNER JOIN tblMarca"
        vlStrSQL += " on tblMarca.idMarca = tblBien.bieF_Marca"
        vlStrSQL += " INNER JOIN tblTipoPropiedad"
        ' The tblES join exists only to keep assets that have movements; no tblES column is
        ' selected.
        vlStrSQL += " on tblBien.bieF_Tipo_Propiedad = tblTipoPropiedad.idTipoPropiedad INNER JOIN tblES on tblES.idBien = tblBien.bieIdBien"
        Dim ids = GetSetting("ControldeActivos", "General", "idUnidadNegocio", "")
        ' Resolves the stored user name to the user id used in the profile count below.
        Dim idu As String = lfidUser(GetSetting("ControldeActivos", "General", "Usu", ""))
        'validacion 11/07/2024
        Dim validacion As String = "select count(tblTipoActivo.idperfil) as dato from tblTipoActivo inner join tblPerfiles on idtp = idTipoActivo inner join tblUsuarios on tblUsuarios.idperfil = tblPerfiles.idperfil where usuIdFunc = " & idu & " and idUnidadNegocio=" & ids
        ' Counts profile rows linking the user's profile to asset types in this unit. Val turns
        ' the text into a number and gives 0 for non-numeric text.
        Dim flag = Val(getdato(validacion, "dato"))
        If flag > 0 Then
            ' With a restricting profile, the condition returned by frmBienesEx.getids is appended
            ' inside parentheses. This keeps any OR inside it from escaping the ANDed filters
            ' before it.
            Dim idtipo = frmBienesEx.getids()
            ' Quotes in the unit name are doubled so the name stays one SQL literal, for example
            ' A'B becomes 'A''B'. Rows must also have cost center 'PENDIENTE', iscompleto = 1 and
            ' idUNE equal to the stored unit id.
            vlStrSQL += " where NombreUN = '" & Replace(GetSetting("ControldeActivos", "General", "UnidadNegocio", ""), "'", "''") & "' and NombreCC = 'PENDIENTE'  and iscompleto = 1 and idUNE = " & GetSetting("ControldeActivos", "General", "idUnidadNegocio", "") & "  and (" & idtipo & ")"
        Else
            vlStrSQL += " where NombreUN = '" & Replace(GetSetting("ControldeActivos", "General", "UnidadNegocio", ""), "'", "''") & "' and NombreCC = 'PENDIENTE'  and iscompleto = 1 and idUNE = " & GetSetting("ControldeActivos", "General", "idUnidadNegocio", "")
        End If
        lfCargarGrid(vlStrSQL)
    End Sub

    Private Sub tsbModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbModificar.Click
        Dim sql As String = ""
        Dim intRow As Integer = 0
        Dim contmarcados As Integer = 0
        Dim idarec As String = ""
        ' Upper bound is RowCount - 1 and the loop includes it, so the placeholder row is also
        ' visited. Its empty checkbox value is read as False.
        Dim intNumRows As Integer = Grid.RowCount - 1
        Try
            Dim j = Grid.Rows.Count - 1
            ' Moving CurrentCell across every row commits any checkbox still in edit mode, so the
            ' last click is stored in the cell Value before it is read. On the placeholder row,
            ' EndEdit is called instead. Errors in this pass are ignored.
            For intRow = 0 To j
                If Grid.Rows(intRow).IsNewRow Then Grid.EndEdit() : Continue For
                Grid.ClearSelection()
                Grid.CurrentCell = Grid.Rows(intRow).Cells(0)
                Grid.Rows(intRow).Selected = True
            Next
        Catch ex As Exception
        End Try
        For intRow = 0 To intNumRows
            If Grid.Item(0, intRow).Value Then
                If contmarcados = 0 Then
                    ' The first checked row supplies a bare id. Each later one appends an OR term.
                    ' Ids 5, 9 and 12 give "Where bieIdBien = 5 or bieIdBien = 9 or bieIdBien =
                    ' 12".
                    idarec = Grid.Item(1, intRow).Value.ToString
                Else
                    Dim respon = ""
                    Dim forzar As String = Grid.Item("ForzarResguardo", intRow).Value.ToString
                    respon = Grid.Item("Usuario", intRow).Value.ToString
                    Dim tag As String = Grid.Item("TAG", intRow).Value.ToString
                    idarec += " or bieIdBien = " & Grid.Item(1, intRow).Value.ToString
                End If
                contmarcados += 1
            End If
        Next
        ' With nothing checked, no UPDATE is built.
        If contmarcados = 0 Then
            MessageBox.Show("No ha seleccionado ningun Activo")
            Exit Sub
        End If
        ' The one-row and many-row paths build the same statement. They differ only in feedback:
        ' the single path reports failure when the result text contains "0". The many-row path
        ' just reloads and then calls frmacceso.pendientes.
        If contmarcados = 1 Then
            ' Precondition: txtPiso, txtArea and txtCC each need a selection. Their SelectedValue
            ' is read before the Try.
            sql += "Update tblBien set bieF_Piso = " & txtPiso.SelectedValue.ToString & ",  bieF_Area =" & txtArea.SelectedValue.ToString.Trim() & ", bieF_Centro_Costos = " & txtCC.SelectedValue.ToString & " Where bieIdBien = " & idarec
            Try
                If CStr(pfExecQuery(sql, Nothing)).Contains("0") Then
                    MessageBox.Show("Datos no insertados")
                Else
                    MessageBox.Show("Datos insertados correctamente!")
                    Call cargagrid()
                End If
            Catch ex As Exception
                MessageBox.Show("Error al insertar")
            End Try
        Else
            sql += "Update tblBien set bieF_Piso = " & txtPiso.SelectedValue.ToString & ", bieF_Area =" & txtArea.SelectedValue.ToString.Trim() & ", bieF_Centro_Costos = " & txtCC.SelectedValue.ToString & " Where bieIdBien = " & idarec
            ' The statement is copied to TextBox1, which stays hidden until CheckBox1 has changed
            ' 20 times.
            TextBox1.Text = sql
            Try
                If CStr(pfExecQuery(sql, Nothing)).Contains("0") Then
                    Call cargagrid()
                Else
                    MessageBox.Show("Datos insertados correctamente!")
                    Call cargagrid()
                End If
            Catch ex As Exception
                MessageBox.Show("Error al insertar")
            End Try
            Call frmacceso.pendientes()
        End If
    End Sub

    ''' <summary>
    ''' Sets or clears the checkbox of every data row to match CheckBox1. It also counts changes
    ''' toward revealing TextBox1.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        Dim intRow As Integer = 0
        contador += 1

        If contador >= 20 Then
            TextBox1.Visible = True
        End If
        Dim intNumRows As Integer
        ' RowCount - 2 is the last data row index, which skips the trailing placeholder row. For
        ' example, 10 data rows give RowCount 11 and a loop from 0 to 9.
        intNumRows = Grid.RowCount - 2

        For intRow = 0 To intNumRows
            If CheckBox1.Checked = True Then
                Grid.Item(0, intRow).Value = True
            Else
                Grid.Item(0, intRow).Value = False
            End If
        Next
    End Sub
    ''' <summary>
    ''' Tracks the entered row's folio and enables printing only when it has one. A NULL Folio
    ''' converts to "" and disables the button. Any error, such as Folio not existing before
    ''' binding, also disables it.
    ''' </summary>
    Private Sub Grid_RowEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.RowEnter
        Try
            lastfol = Grid.Rows(e.RowIndex).Cells("Folio").Value.ToString.Trim()
            If lastfol.Length > 0 Then
                btnimprimir.Enabled = True
                btnimprimir.Text = "Imprimir Folio: " & lastfol.Trim
            Else
                btnimprimir.Enabled = False
                btnimprimir.Text = "Imprimir Folio:.."
            End If
        Catch ex As Exception
            btnimprimir.Enabled = False
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Calls frmacceso.pendientes every time the form closes, not only after a multi-row update.
    ''' </summary>
    Private Sub frmPendienteUbica_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Call frmacceso.pendientes()
    End Sub

    ''' <summary>
    ''' Writes the grid as an Excel 2003 XML spreadsheet with styles hdr (headers), ksg (rows) and
    ''' isi (bordered cells). StreamWriter with False overwrites any existing file. Every value is
    ''' written as type String.
    ''' </summary>
    Public Sub ExportToExcel(ByVal DGV As DataGridView, ByVal Flnm As String)
        'Crear un archivo de texto llamado "Flnm"
        'Este archivo de texto contiene el código XML que genera una tabla de MS Excel 
        Dim StrAns As StreamWriter
        StrAns = New StreamWriter(Flnm, False)
        StrAns.WriteLine("<?xml version=""1.0""?>")
        StrAns.WriteLine("<?mso-application progid=""Excel.Sheet""?>")

        StrAns.WriteLine("<Workbook xmlns=""urn:schemas-microsoft-com:office:spreadsheet"" xmlns:ss=""urn:schemas-microsoft-com:office:spreadsheet"">")
        'Style Definitions Begin
        StrAns.WriteLine("    <Styles>")
        'Define style for the header cells
        StrAns.WriteLine("        <Style ss:ID=""hdr"">")
        StrAns.WriteLine("            <Alignment ss:Horizontal=""Center""/>")
        StrAns.WriteLine("            <Borders>")
        StrAns.WriteLine("                <Border ss:Position=""Left"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        StrAns.WriteLine("                <Border ss:Position=""Right"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        StrAns.WriteLine("                <Border ss:Position=""Top"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        StrAns.WriteLine("            </Borders>")
        StrAns.WriteLine("            <Font ss:FontName=""Calibri"" ss:Size=""11"" ss:Bold=""1""/>")
        StrAns.WriteLine("        </Style>")
        'Define style for the ordinary cells
        StrAns.WriteLine("        <Style ss:ID=""ksg"">")
        StrAns.WriteLine("            <Alignment ss:Vertical=""Bottom""/>")
        StrAns.WriteLine("            <Borders/>")
        StrAns.WriteLine("            <Font ss:FontName=""Calibri""/>")
        StrAns.WriteLine("        </Style>")

        StrAns.WriteLine("        <Style ss:ID=""isi"">")
        StrAns.WriteLine("            <Borders>")
        StrAns.WriteLine("                <Border ss:Position=""Bottom"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        StrAns.WriteLine("                <Border ss:Position=""Left"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        StrAns.WriteLine("                <Border ss:Position=""Right"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        StrAns.WriteLine("                <Border ss:Position=""Top"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        StrAns.WriteLine("            </Borders>")
        StrAns.WriteLine("            <Font ss:FontName=""Calibri"" ss:Size=""10""/>")
        StrAns.WriteLine("        </Style>")
        StrAns.WriteLine("    </Styles>")
        ' Style Definitions End

        'Create a new worksheet called "Reporte"
        StrAns.WriteLine("    <Worksheet ss:Name=""Reporte"">")
        'Create a new table
        StrAns.WriteLine("        <Table>")

        'set Columns Width
        StrAns.WriteLine("            <Column ss:Width=""100""/>")
        ' Only five Column width entries are written, so only the first five exported columns get
        ' width 100.
        StrAns.WriteLine("            <Column ss:Width=""100""/>")
        StrAns.WriteLine("            <Column ss:Width=""100""/>")
        StrAns.WriteLine("            <Column ss:Width=""100""/>")

        StrAns.WriteLine("            <Column ss:Width=""100""/>")
        ' headings start
        StrAns.WriteLine("            <Row ss:StyleID=""ksg"">")
        ' Starting at index 3 skips the checkbox, bieIdBien and Folio columns. The header and data
        ' loops use the same start, so headings line up with cells.
        For i = 3 To DGV.Columns.Count - 1
            Application.DoEvents()
            StrAns.WriteLine("            <Cell ss:StyleID=""hdr"">")
            ' SecurityElement.Escape replaces XML-special characters, for example & with &amp;, so
            ' header text cannot break the markup.
            StrAns.WriteLine("                <Data ss:Type=""String"">{0}</Data>", System.Security.SecurityElement.Escape(DGV.Columns.Item(i).HeaderText))
            StrAns.WriteLine("            </Cell>")
        Next
        StrAns.WriteLine("            </Row>")

        'Loop through data grid, setting each row as row
        For iCol = 0 To DGV.RowCount - 2
            Application.DoEvents()

            StrAns.WriteLine("        <Row ss:StyleID=""ksg"" ss:utoFitHeight =""0"">")
            For jCol = 3 To DGV.Columns.Count - 1
                Application.DoEvents()
                StrAns.WriteLine("        <Cell ss:StyleID=""isi"">")
                ' A NULL cell converts to an empty string, giving an empty Data element.
                StrAns.WriteLine("            <Data ss:Type=""String"">{0}</Data>", System.Security.SecurityElement.Escape(DGV(jCol, iCol).Value.ToString.Trim))
                StrAns.WriteLine("        </Cell>")
            Next
            StrAns.WriteLine("        </Row>")
        Next
        StrAns.WriteLine("        </Table>")
        StrAns.WriteLine("    </Worksheet>")
        StrAns.WriteLine("</Workbook>")


        ' Closing flushes the buffered text to disk; the file is incomplete until this runs.
        StrAns.Close()
        StrAns = Nothing
    End Sub


    ''' <summary>
    ''' Exports to a fixed path and opens the result. The old file is deleted first. Delete fails
    ''' while the workbook is open elsewhere, and the user is then asked to close it before
    ''' retrying.
    ''' </summary>
    Private Sub tsbExportarListado_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbExportarListado.Click
        Me.Cursor = Cursors.WaitCursor
        Dim excel As String = "C:\ControlActivos\CONSULTA.xls"
        Try
            If (File.Exists(excel)) Then
                File.Delete(excel)
            End If
        Catch expc As Exception
            MessageBox.Show("Cierre el documento CONSULTA antes de volver a generar", "TortebexTrack")
            Me.Cursor = Cursors.Arrow
            Exit Sub
        End Try

        ' Export is skipped when the grid holds only the placeholder row. The old file has already
        ' been deleted, so the following Process.Start then finds nothing to open, and its error
        ' is ignored.
        If Grid.RowCount > 0 AndAlso Not (Grid.RowCount = 1 AndAlso Grid.Rows(0).IsNewRow) Then
            Call ExportToExcel(Grid, excel)
        End If
        Try
            ' Process.Start opens the file with the program associated with .xls.
            Process.Start("C:\ControlActivos\CONSULTA.xls")
        Catch ex As Exception
        End Try
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Reprints the folio of the last entered row. The button is enabled only when Grid_RowEnter
    ''' found a non-empty folio.
    ''' </summary>
    Private Sub btnimprimir_Click(sender As System.Object, e As System.EventArgs) Handles btnimprimir.Click
        frmFolios.reimpreime2(lastfol)
    End Sub
End Class
