' Lists pending requests (request estado 1, item estado_ref 11) with the item recommended for
' each, and lets the user confirm, change or release those recommendations. cargaasig builds the
' query and Consultar binds its result to both the grid and the BindingSource busca. Every
' write-back calls cargaasig again, so rows whose states changed drop out of the list.
' Grid_RowEnter keeps the current row's two ids in form fields that the change and release buttons
' read. The search handlers filter through busca, and the export writes the grid as spreadsheet
' XML to a fixed path before opening it.
Imports System.IO
Imports System.Text
Imports Microsoft.VisualBasic.Compatibility.VB6

Public Class frmpreasignar
    ''' <summary>
    ''' Export path, set by the export button just before ExportToExcel opens a writer on it.
    ''' </summary>
    Dim Flnm As String
    ''' <summary>
    ''' Ids of the row last entered: Grid_RowEnter sets them and cargaasig clears them. An empty
    ''' value tells the change and release buttons that no row is current.
    ''' </summary>
    Dim idSolicitudes_Ref, idRef_recomendada As String
    ''' <summary>
    ''' Bound to the same table as the grid, so both use the table's default view and a Filter set
    ''' here also narrows the grid.
    ''' </summary>
    Dim busca As New BindingSource
    ''' <summary>
    ''' Header text of the last clicked column, copied into the filter combo.
    ''' </summary>
    Dim colsel As String = ""
    ''' <summary>
    ''' The grid must be filled first, because lfCargarComboColumnas reads its columns; in the
    ''' reverse order the combo would stay empty.
    ''' </summary>
    Private Sub frmpreasignar_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        cargaasig()
        lfCargarComboColumnas()
    End Sub
    ''' <summary>
    ''' Runs any SELECT text on the connection string from AccesoBD.Cadena and binds the first
    ''' result table to the grid and busca. If the fill fails, the error is swallowed and the grid
    ''' keeps its previous source, while the total label is still recomputed.
    ''' </summary>
    Public Sub Consultar(ByVal consulta As String)
        Dim ac As New AccesoBD
        Dim cn As String = ""
        Dim sql As String = ""
        Dim dts As DataSet
        Dim dta As SqlClient.SqlDataAdapter
        sql = consulta 'Nos traemos las consulta
        cn = ac.Cadena 'Cadena de conexion   
        dta = New SqlClient.SqlDataAdapter(sql, cn)
        dts = New DataSet
        Try
            dta.Fill(dts, "tabla1")
            dta.Dispose()
            Grid.DataSource = dts.Tables(0)
            busca.DataSource = dts.Tables(0)
        Catch ex As Exception
            dta.Dispose()
        End Try
        Try
            lbltot.Text = "Total: " & Val(Grid.Rows.Count).ToString
        Catch ex As Exception

        End Try

    End Sub
    Sub cargaasig()
        ' Each pending request is joined to its destination, recommended item, relation and
        ' storage position. Each subquery takes only the most recent maintenance exit (newest
        ' fecha_salida) or guide entry for that item, converted to text.
        Dim consulta As String = "select  idSolicitudes_Ref,idRef_recomendada,estado_maquina,tblrelacion.linea,tblrelacion.modelo_terminal,tblrefacciones.no_inventario,cant,tblrelacion.descripcion,marca,modelo,serie,nombre_origen as Destino,CONVERT(VARCHAR,(Fecha_Registro),100) as Fecha_Registro,nombre as posicion ,tblSolicitudes_Ref.motivo as Orden,tblSolicitudes_Ref.comentarios,"
        '----------------ultima ubicacion almacen...
        consulta += " tblRefacciones.Observaciones as Observaciones_Entrada "
        consulta += " ,CONVERT(VARCHAR,(select top 1 nombre_origen from tblsalidas_manto_ref inner join tblorigenes on idorigenes = iddestino where idref = idrefacciones  order by fecha_salida desc)) as Origen_Mantenimiento "
        consulta += " ,CONVERT(VARCHAR,(select top 1 Fecha_Salida from tblsalidas_manto_ref inner join tblorigenes on idorigenes = iddestino where idref = idrefacciones  order by fecha_salida desc)) as Fecha_Salida_Almacen "
        consulta += " ,CONVERT(VARCHAR,(select top 1 Fecha_Entrega from tblsalidas_manto_ref inner join tblorigenes on idorigenes = iddestino where idref = idrefacciones  order by fecha_salida desc)) as Fecha_Devolucion "
        consulta += " ,CONVERT(VARCHAR,(select top 1 Folio_Registro from tblsalidas_manto_ref inner join tblorigenes on idorigenes = iddestino where idref = idrefacciones  order by fecha_salida desc)) as Folio_Laboratorio "
        consulta += " ,CONVERT(VARCHAR,(select top 1 nombre_origen from [tbldetalles_guia] inner join [tblnuevaentrada] on idnuevaentrada = identrada  inner join tblorigenes on idorigenes = idorigen where idref = idrefacciones  order by tbldetalles_guia.fecha desc)) as origen "
        consulta += " from tblSolicitudes_Ref  inner join tblorigenes on idorigenes = idDestino inner join tblrefacciones on idRefacciones = idRef_recomendada inner join tblrelacion on idrel = idrelacion inner join tblPosiciones on idposiciones = idalmacen    where tblSolicitudes_Ref.estado =1 and estado_ref=11"
        ' Cleared so change and release never act on a row the reload dropped; the row entered
        ' while binding sets them again.
        idSolicitudes_Ref = ""
        idRef_recomendada = ""
        Try
            Consultar(consulta)
        Catch ex As Exception

        End Try
        Try
            ' The id columns are only hidden, not removed, because getrows and Grid_RowEnter still
            ' read them by name; if the query failed and they don't exist, the error is ignored.
            Grid.Columns("idSolicitudes_Ref").Visible = False
            Grid.Columns("idRef_recomendada").Visible = False
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Confirms every selected row: the item gets estado_ref 5 with idasignado set to the request
    ''' id, and the request gets estado 2 with recommended and assigned both set to the item and the
    ''' assignment date stamped. Example: 3 selected rows give pgb.Maximum 3 and six updates, the
    ''' bar steps 1, 2, 3 and is then reset to 0. The closing reload removes them because they no
    ''' longer match estado 1 / estado_ref 11. Returns False with a message when nothing is
    ''' selected.
    ''' </summary>
    Private Function getrows() As Boolean
        Dim totalRegs As Integer = Grid.Rows.GetRowCount(DataGridViewElementStates.Selected)
        Dim i As Integer
        If totalRegs > 0 Then

            Dim strListado As New StringBuilder
            pgb.Maximum = totalRegs
            pgb.Value = 0
            Dim cont As Integer = 0
            For i = 0 To totalRegs - 1
                cont += 1
                Dim id As Object = Grid.SelectedRows(i).Cells("idRef_recomendada").Value
                Dim id_solicitud As Object = Grid.SelectedRows(i).Cells("idSolicitudes_Ref").Value
                pfExecQuery("update tblrefacciones set estado_ref=5,idasignado=" & id_solicitud & " where idRefacciones =" & id, Nothing)
                pfExecQuery("update tblSolicitudes_Ref set estado=2,idRef_recomendada=" & id & ",idRef_asignada=" & id & ",Fecha_Asignacion=" & pfFechaSQL(Now) & " where idSolicitudes_Ref=" & id_solicitud, Nothing)
                pgb.Value = cont
                ' Lets the form repaint the progress bar between rows.
                Application.DoEvents()
            Next
            pgb.Value = 0
            Call cargaasig()
            Return True
        Else
            MessageBox.Show("Seleccione al menos un registro de la tabla")
            Return False
        End If
    End Function
    ''' <summary>
    ''' The Boolean from getrows is not used here; the cursor is restored in both cases.
    ''' </summary>
    Private Sub tsbNuevo_Click(sender As Object, e As EventArgs) Handles tsbNuevo.Click
        Cursor = Cursors.WaitCursor
        getrows()
        Cursor = Cursors.Default
    End Sub

    Private Sub tsbSalir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The old file is deleted first; if the delete fails (typically because it is still open), the
    ''' export stops with a message. With an empty grid nothing is written, and the failure to open
    ''' a missing file is ignored.
    ''' </summary>
    Private Sub tsbExportarListado_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbExportarListado.Click
        Cursor = Cursors.WaitCursor
        Flnm = "C:\ControlActivos\CONSULTA.xls"
        Try
            If File.Exists(Flnm) Then
                File.Delete(Flnm)
            End If
        Catch ex As Exception
            MessageBox.Show("Cierre el documento CONSULTA antes de volver a generar", "TortebexTrack")
            Cursor = Cursors.Arrow
            Exit Sub
        End Try
        If Grid.RowCount > 0 Then
            ExportToExcel(Grid)
        End If
        Try
            Process.Start("C:\ControlActivos\CONSULTA.xls")
        Catch ex As Exception

        End Try
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Writes an XML spreadsheet: one header row of column header texts in style hdr, then one row
    ''' per grid row with every cell typed as String. Hidden id columns are included because the
    ''' loops cover all columns. The five Column elements only set widths for the first five
    ''' columns.
    ''' </summary>
    Private Sub ExportToExcel(ByVal DGV As DataGridView)
        Dim sw As New StreamWriter(Flnm, False)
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
        sw.WriteLine("    <Worksheet ss:Name=""Reporte"">")
        sw.WriteLine("        <Table>")
        sw.WriteLine("            <Column ss:Width=""100""/>")
        sw.WriteLine("            <Column ss:Width=""100""/>")
        sw.WriteLine("            <Column ss:Width=""100""/>")
        sw.WriteLine("            <Column ss:Width=""100""/>")
        sw.WriteLine("            <Column ss:Width=""100""/>")
        sw.WriteLine("            <Row ss:StyleID=""ksg"">")
        For i As Integer = 0 To DGV.Columns.Count - 1
            Application.DoEvents()
            sw.WriteLine("            <Cell ss:StyleID=""hdr"">")
            sw.WriteLine("                <Data ss:Type=""String"">{0}</Data>", DGV.Columns(i).HeaderText)
            sw.WriteLine("            </Cell>")
        Next
        sw.WriteLine("            </Row>")
        For j As Integer = 0 To DGV.RowCount - 1
            Application.DoEvents()
            sw.WriteLine("        <Row ss:StyleID=""ksg"" ss:utoFitHeight =""0"">")
        For i As Integer = 0 To DGV.Columns.Count - 1
            Application.DoEvents()
            Try
                sw.WriteLine("        <Cell ss:StyleID=""isi"">")
                ' Escape keeps characters such as < and & from breaking the XML. A null cell value
                ' throws on ToString, and the catch writes an empty cell instead so the columns
                ' stay aligned.
                sw.WriteLine("            <Data ss:Type=""String"">{0}</Data>", System.Security.SecurityElement.Escape(DGV(i, j).Value.ToString.Trim))
                sw.WriteLine("        </Cell>")
            Catch ex As Exception
                sw.WriteLine("        <Cell ss:StyleID=""isi"">")
                sw.WriteLine("            <Data ss:Type=""String"">{0}</Data>", "")
                sw.WriteLine("        </Cell>")
            End Try
        Next
            sw.WriteLine("        </Row>")
        Next
        sw.WriteLine("        </Table>")
        sw.WriteLine("    </Worksheet>")
        sw.WriteLine("</Workbook>")
        sw.Close()
        sw = Nothing
    End Sub

    ''' <summary>
    ''' Fires on user navigation and also while the grid is being bound, so after a reload the
    ''' fields are set again from the first row entered. The name lookup ignores case, so
    ''' "idsolicitudes_ref" finds the column. If a value can't be read as a string, the previous ids
    ''' stay.
    ''' </summary>
    Private Sub Grid_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles Grid.RowEnter
        Try
            idSolicitudes_Ref = Grid.Rows(e.RowIndex).Cells("idsolicitudes_ref").Value
            idRef_recomendada = Grid.Rows(e.RowIndex).Cells("idRef_recomendada").Value
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Passes the current ids to the default frmcambiarsolicitud instance and shows it as a child
    ''' of frmPrincipalEx. This list is not reloaded from here.
    ''' </summary>
    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        If Len(idRef_recomendada) <= 0 Then
            MessageBox.Show("Seleccione el dato de la lista nuevamente")
            Exit Sub
        End If
        With frmcambiarsolicitud
            .idsol = idSolicitudes_Ref
            .idrecom = idRef_recomendada
            .MdiParent = frmPrincipalEx
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With
    End Sub

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        ' Opens the room-movement form in the same MDI parent and then closes this one.
        With frmMovimientoSalas
            .MdiParent = frmPrincipalEx
            .StartPosition = FormStartPosition.Manual
            .Show()
            Me.Close()
        End With
    End Sub

    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        ' No row entered since the list was loaded (or it is empty): nothing to release.
        If Len(idRef_recomendada) <= 0 Then
            MessageBox.Show("Seleccione el dato de la lista nuevamente")
            Exit Sub
        End If
        ' Release: the request goes back to estado 0 with recommendation -1, and the item goes
        ' back to estado_ref 0. They are two separate statements, and the reload drops the row
        ' because it no longer has estado 1.
        pfExecQuery("update tblSolicitudes_Ref set idRef_recomendada=-1,estado=0 where idSolicitudes_Ref=" & idSolicitudes_Ref, Nothing)
        pfExecQuery("update tblRefacciones set estado_ref = 0 where idRefacciones = " & idRef_recomendada & "", Nothing)
        Call cargaasig()
    End Sub

    Private Sub cmdBusquedaNext_Click(sender As Object, e As EventArgs) Handles cmdBusquedaNext.Click
        ' Builds a RowFilter such as Destino like '%text%' from the column named in the combo. The
        ' text goes through lfEscaparLike and then has its single quotes doubled so it cannot end
        ' the literal.
        busca.Filter = Me.cboFiltroColumna.Text & " like '%" & Replace(lfEscaparLike(Me.txtBusqueda.Text), "'", "''") & "%'"
        Grid.Refresh()
        lbltot.Text = "Total: " & Val(Grid.Rows.Count).ToString
    End Sub
    ''' <summary>
    ''' Fills the filter combo with header texts, cut before any " (" (for example "Fecha (dd)"
    ''' becomes "Fecha") and skipping "Restringido". Each item's data is the column index j, and
    ''' hidden columns are listed too.
    ''' </summary>
    Private Sub lfCargarComboColumnas()
        Dim strColName As String, j As Integer, i As Integer

        For j = 0 To Grid.ColumnCount - 1
            strColName = Grid.Columns(j).HeaderText
            If InStr(strColName, " (") <> 0 Then strColName = Strings.Left(strColName, InStr(strColName, " (") - 1)
            If strColName <> "Restringido" Then
                i = cboFiltroColumna.Items.Add(strColName)
                Support.SetItemData(cboFiltroColumna, i, j)
            End If
        Next
    End Sub

    Private Sub txtBusqueda_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtBusqueda.KeyPress
        ' Pressing Enter applies the same filter as the search button, but the text only has its
        ' quotes doubled and does not go through lfEscaparLike. An empty or invalid column name
        ' makes the Filter assignment throw, which shows the message.
        If e.KeyChar = ChrW(13) Then
            Try
                busca.Filter = Me.cboFiltroColumna.Text & " like '%" & Replace(Me.txtBusqueda.Text, "'", "''") & "%'"
                Grid.Refresh()
                lbltot.Text = "Total: " & Val(Grid.Rows.Count).ToString
            Catch ex As Exception
                MessageBox.Show("Seleccione la columna")
            End Try
        End If
    End Sub


    ''' <summary>
    ''' Shows all rows again with a '%%' pattern on the chosen column, or on Orden when none is
    ''' chosen.
    ''' </summary>
    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs) Handles ToolStripButton4.Click
        Cursor = Cursors.WaitCursor
        Try
            If Me.cboFiltroColumna.Text = "" Then
                busca.Filter = "Orden like '%%'"
            Else
                busca.Filter = Me.cboFiltroColumna.Text & " like '%%'"
            End If
            Grid.Refresh()
            lbltot.Text = "Total: " & Val(Grid.Rows.Count).ToString
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        End Try
        Cursor = Cursors.Default
    End Sub

    Private Sub Grid_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles Grid.CellClick
        Try
            ' Uses the header text of the clicked cell's column, so the next search targets that
            ' column; errors from the late-bound lookup are ignored.
            Dim lc As String = sender.columns(e.ColumnIndex).headercell.value
            colsel = lc
            Me.cboFiltroColumna.Text = colsel
        Catch ex As Exception

        End Try

    End Sub
End Class
