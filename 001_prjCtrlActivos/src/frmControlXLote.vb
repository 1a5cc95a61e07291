' Lists spare parts whose relation row has llevaserie=0, grouped into lots with a computed
' cantidad, and moves, exports and re-imports them. On Load, cargag fills DataGridView2 through
' Consultar2, and lfCargarComboColumnas builds the filter combo from its columns. ComboBox1 drives
' llenaGrid, which fills DataGridView1 through CargaDis or CargaNoDis and Consultar. Exports write
' an XML spreadsheet to the path in Flnm via ExportToExcel, have Excel save it as .xlsx, delete
' the temporary file and open the result. tsbDividir exports individual rows of a lot, and
' ToolStripButton7 reads such a workbook back to write serie and no_inventario by idRefacciones.
Imports Microsoft.Office.Interop
Public Class frmControlXLote
    Dim idcond As String = "" 'Condiciones seleccionadas
    Dim idcondv As String = "" 'Condiciones seleccionadas
    ''' <summary>
    ''' Rebuilt by getrows on every call as a comma-terminated list of the selected idrel values,
    ''' e.g. "12,15,".
    ''' </summary>
    Dim idselecv As String = "" 'Registros seleccionados
    Dim idfolios As String = "" 'Folios seleccionados
    Dim idfol As String = ""
    ''' <summary>
    ''' Path of the temporary XML spreadsheet; it must be set before ExportToExcel runs, because
    ''' ExportToExcel appends to this path.
    ''' </summary>
    Dim Flnm As String 'Document name
    ''' <summary>
    ''' Shared by both tabs' filter buttons; each click repoints it to the DataSource of the grid on
    ''' the active tab.
    ''' </summary>
    Dim busca As New BindingSource()
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
    End Sub

    ''' <summary>
    ''' Any change of selection reloads DataGridView1 from the database, discarding any filter, and
    ''' shows the move button.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        llenaGrid()
        ToolStripButton1.Visible = True
    End Sub
    ''' <summary>
    ''' The query is chosen by whether the combo text contains "No disponibles". The button caption
    ''' names the opposite move, so listing unavailable lots offers moving them back.
    ''' ToolStripButton2 is disabled in both branches. Fill errors are caught inside Consultar, so
    ''' the cursor is always restored.
    ''' </summary>
    Public Sub llenaGrid()
        Me.Cursor = Cursors.WaitCursor
        If ComboBox1.Text.Contains("No disponibles") Then
            ToolStripButton2.Enabled = False
            ToolStripButton1.Text = "Mover al almacén principal"
            CargaNoDis()
        Else
            ToolStripButton2.Enabled = False
            ToolStripButton1.Text = "Mover al almacén Secundario"
            CargaDis()
        End If
        Me.Cursor = Cursors.Default

    End Sub
    ''' <summary>
    ''' Loads unavailable lots (disponible = 0) for DataGridView1 together with their secondary
    ''' warehouse.
    ''' </summary>
    Private Sub CargaNoDis()
        Dim selecRe As String = "select distinct(idrel) as idrel,tblrelacion.clave,linea,tblrelacion.modelo_terminal,"
        ' Counts rows with the same part, condition, position, secondary warehouse, serie and
        ' No_inventario, and distinct collapses that group to one line. A NULL serie or
        ' No_inventario is matched to another NULL, so such rows are counted too.
        selecRe += " (select count(idrel) from tblRefacciones ref where ref.idrel = tblRefacciones.idrel and ref.idcondicion = tblRefacciones.idcondicion AND ref.idalmacen=tblRefacciones.idalmacen and ref.disponible = 0 AND ref.alm_secundario=tblRefacciones.alm_secundario and (ref.serie=tblRefacciones.serie or (ref.serie is null and tblRefacciones.serie is null)) and (ref.No_inventario=tblRefacciones.No_inventario or (ref.No_inventario is null and tblRefacciones.No_inventario is null))) as cantidad,"
        ' alm_secundario stays in the result as an id column; Consultar hides it, and
        ' ToolStripButton1_Click passes it on to CambioDisp.
        selecRe += " descripcion,marca,modelo,nombre_condicion, tblPosiciones.nombre as posicion, alm_secundario, almSecundario.nombre as Almacen_Secundario"
        selecRe += " from tblRefacciones"
        selecRe += " inner join tblrelacion on idrelacion = idrel"
        selecRe += " inner join tblPosiciones on idposiciones = idalmacen"
        ' tblPosiciones is joined a second time under an alias, so that both the main position
        ' name and the secondary warehouse name come from the same table. Because this is an inner
        ' join, rows whose alm_secundario has no matching position are dropped.
        selecRe += " inner join tblPosiciones almSecundario on almSecundario.idposiciones = alm_secundario"
        selecRe += " inner join tblCondiciones on idcondiciones = idcondicion"
        ' Only condition ids 2 and 6 are listed. The same filter is repeated in CargaDis, so both
        ' lists cover the same conditions.
        selecRe += " where tblrelacion.llevaserie=0 and disponible = 0 and idcondicion IN(2,6)"
        Consultar(selecRe)
    End Sub
    ''' <summary>
    ''' Same shape as CargaNoDis, but for available rows (disponible = 1). It has no secondary
    ''' warehouse column, and alm_secundario is not part of the grouping.
    ''' </summary>
    Private Sub CargaDis()
        Dim selecRe As String = "select distinct(idrel) as idrel,tblrelacion.clave,linea,tblrelacion.modelo_terminal,"
        ' DISTINCT applies to the whole select list, not only to idrel. One idrel therefore gives
        ' several lines when its rows differ in condition, position, serie or No_inventario. For
        ' example, three available rows with equal idrel, condition and position, all with NULL
        ' serie and NULL No_inventario, collapse to one line with cantidad 3.
        selecRe += " (select count(idrel) from tblRefacciones ref where ref.idrel = tblRefacciones.idrel and ref.idcondicion = tblRefacciones.idcondicion AND ref.idalmacen=tblRefacciones.idalmacen and ref.disponible = 1 and (ref.serie=tblRefacciones.serie or (ref.serie is null and tblRefacciones.serie is null)) and (ref.No_inventario=tblRefacciones.No_inventario or (ref.No_inventario is null and tblRefacciones.No_inventario is null))) as cantidad,"
        selecRe += " descripcion,marca,modelo,nombre_condicion, nombre as posicion"
        selecRe += " from tblRefacciones"
        selecRe += " inner join tblrelacion on idrelacion = idrel"
        selecRe += " inner join tblPosiciones on idposiciones = idalmacen"
        selecRe += " inner join tblCondiciones on idcondiciones = idcondicion"
        selecRe += " where tblrelacion.llevaserie=0 and disponible = 1 and idcondicion IN(2,6)"
        Consultar(selecRe)
    End Sub
    ''' <summary>
    ''' The connection string comes from AccesoBD.Cadena. The SqlDataAdapter opens and closes the
    ''' connection itself during Fill. If Fill fails, a message is shown and DataGridView1 keeps its
    ''' previous DataSource.
    ''' </summary>
    Public Sub Consultar(ByVal consulta As String)
        Dim cnn As New AccesoBD
        Dim cad As String = ""


        Dim cmd As String = ""


        cmd = consulta
        cad = cnn.Cadena

        Dim da As SqlClient.SqlDataAdapter
        da = New SqlClient.SqlDataAdapter(cmd, cad)

        Dim ds As New DataSet
        Try
            da.Fill(ds, "tabla1")
            da.Dispose()
            DataGridView1.DataSource = ds.Tables(0)

        Catch ex As Exception
            da.Dispose()
            MessageBox.Show(ex.Message)
        End Try

        ' The columns are hidden inside a Try because the CargaDis result has no alm_secundario
        ' column. If hiding idrel throws, the second line is skipped as well.
        Try
            DataGridView1.Columns("idrel").Visible = False
            DataGridView1.Columns("alm_secundario").Visible = False
        Catch ex As Exception
        End Try
        Try
            ' Val(...).ToString gives a string, and VB converts it back to a number for the
            ' subtraction. For example, 11 grid rows show "Total: 10".
            Label2.Text = "Total: " & (Val(DataGridView1.Rows.Count).ToString - 1)
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Same as Consultar, but it targets DataGridView2 and Label5, and only the idrel column is
    ''' hidden.
    ''' </summary>
    Public Sub Consultar2(ByVal consulta As String)
        Dim cnn As New AccesoBD
        Dim cad As String = ""


        Dim cmd As String = ""


        cmd = consulta
        cad = cnn.Cadena

        Dim da As SqlClient.SqlDataAdapter
        da = New SqlClient.SqlDataAdapter(cmd, cad)

        Dim ds As New DataSet
        Try
            da.Fill(ds, "tabla1")
            da.Dispose()
            DataGridView2.DataSource = ds.Tables(0)

        Catch ex As Exception
            da.Dispose()
            MessageBox.Show(ex.Message)
        End Try

        Try
            DataGridView2.Columns("idrel").Visible = False
        Catch ex As Exception
        End Try
        Try
            Label5.Text = "Total: " & (Val(DataGridView2.Rows.Count).ToString - 1)
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' getrows shows its own warning and returns False when nothing is selected, so the loops below
    ''' run only with at least one selected row.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        If getrows(DataGridView1) = True Then
            Dim rows As Integer = DataGridView1.Rows.GetRowCount(DataGridViewElementStates.Selected)
            If rows <= 0 Then
                MessageBox.Show("Seleccione al menos un registro de la tabla")
            End If
            ' Unavailable lots are sent back with disp 1 and their own secondary warehouse id.
            ' Available lots get disp 0 and warehouse 0, which lets the user choose a warehouse in
            ' the confirmation form.
            If ComboBox1.Text.Contains("No disponibles") Then
                ' Each iteration opens its own frmConfirmarCantidad, so every selected row gets
                ' its own confirmation.
                For i = 0 To (rows - 1)
                    CambioDisp(1, DataGridView1.SelectedRows(i).Cells("clave").Value, DataGridView1.SelectedRows(i).Cells("cantidad").Value, DataGridView1.SelectedRows(i).Cells("posicion").Value, DataGridView1.SelectedRows(i).Cells("alm_secundario").Value)
                Next
            Else
                For i = 0 To (rows - 1)
                    CambioDisp(0, DataGridView1.SelectedRows(i).Cells("clave").Value, DataGridView1.SelectedRows(i).Cells("cantidad").Value, DataGridView1.SelectedRows(i).Cells("posicion").Value, 0)
                Next
            End If
        End If

    End Sub
    ''' <summary>
    ''' Opens a confirmation form for one lot. The quantity picker runs from 1 to the lot's cantidad
    ''' and starts at the maximum; for a lot of 4 the range is 1–4 with 4 preset. Show does not
    ''' block, so a loop over several rows opens several forms at once, each a child of
    ''' frmPrincipalEx.
    ''' </summary>
    Private Sub CambioDisp(ByVal disp As Integer, ByVal clave As String, ByVal cantidad As Integer, ByVal posicion As String, ByVal almSecundario As Integer)
        With New frmConfirmarCantidad
            ' getrows runs again for every lot, which rebuilds idselecv each time.
            If getrows(DataGridView1) = True Then
                ' A warehouse id of 0 means none was fixed: almSec becomes False and the user may
                ' pick a warehouse in cbAlmacen. Any other id is passed through and locks the
                ' combo.
                If (almSecundario = 0) Then
                    .almSec = False
                    .cbAlmacen.Enabled = True
                Else
                    .almSec = almSecundario
                    .cbAlmacen.Enabled = False
                End If
                .disp = disp
                .posicion = posicion
                .txtClave.Text = clave
                .nudCantidad.Minimum = 1
                .nudCantidad.Maximum = cantidad
                .nudCantidad.Value = cantidad
                .MdiParent = My.Forms.frmPrincipalEx
                .StartPosition = FormStartPosition.CenterScreen
                .Show()
            End If
        End With
    End Sub
    ''' <summary>
    ''' Returns True only when at least one row is selected. Before returning, it rebuilds idselecv
    ''' from each selected row's idrel and clears idfolios. Each value is followed by a comma, so
    ''' the list always ends with one.
    ''' </summary>
    Private Function getrows(ByVal DGV As DataGridView) As Boolean
        Dim rows As Integer = DGV.Rows.GetRowCount(DataGridViewElementStates.Selected)
        If (rows > 0) Then
            idselecv = ""
            idfolios = ""
            Dim sb As New System.Text.StringBuilder()
            For i As Integer = 0 To (rows - 1)
                idselecv = idselecv & DGV.SelectedRows(i).Cells("idrel").Value & ","
            Next i
            Return True
        Else
            MessageBox.Show("Seleccione al menos un registro de la tabla")
            Return False
        End If
    End Function

    Private Sub ToolStripButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton5.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Exports the grid of the active tab. Both earlier outputs are deleted first; if either file
    ''' is held open, Delete throws and the export stops with a request to close it.
    ''' </summary>
    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click
        Me.Cursor = Cursors.WaitCursor
        Flnm = "C:\ControlActivos\Refacciones por lote.xls"
        Dim Flnm2 As Object = "C:\ControlActivos\Refacciones por lote.xlsx"


        Try
            If System.IO.File.Exists(Flnm) = True Then
                System.IO.File.Delete(Flnm)
            End If

            If System.IO.File.Exists(Flnm2) = True Then
                System.IO.File.Delete(Flnm2)
            End If
        Catch ex As Exception
            MessageBox.Show("Cierre el documento CONSULTA antes de volver a generar", "TortebexTrack")
            Me.Cursor = Cursors.Arrow
            Exit Sub
        End Try


        Dim xlApp As Microsoft.Office.Interop.Excel.Application
        Dim xlWorkBook As Microsoft.Office.Interop.Excel.Workbook
        Dim xlWorkSheet As Microsoft.Office.Interop.Excel.Worksheet
        ' The check passes if either grid has rows, but the grid exported is chosen by the active
        ' tab.
        If DataGridView1.RowCount > 0 Or DataGridView2.RowCount > 0 Then

            xlApp = New Microsoft.Office.Interop.Excel.Application
            Dim misValue As Object = System.Reflection.Missing.Value

            If TabControl1.SelectedTab.Name.ToString.Equals("TPListado") Then
                ExportToExcel(DataGridView2)
            ElseIf TabControl1.SelectedTab.Name.ToString.Equals("TPAlmacenSec") Then
                ExportToExcel(DataGridView1)
            End If

            ' Workbooks.Add with a file argument creates a new workbook from that file, so Excel
            ' parses the XML spreadsheet that ExportToExcel has just written.
            xlWorkBook = xlApp.Workbooks.Add("C:\ControlActivos\Refacciones por lote.xls")


            ' The path is given without an extension. The file opened afterward is the .xlsx one,
            ' so this save has to produce that name.
            xlWorkBook.SaveAs("C:\ControlActivos\Refacciones por lote", FileFormat:=51, Password:=misValue, WriteResPassword:=misValue, ReadOnlyRecommended:=False, CreateBackup:=False, AccessMode:=Microsoft.Office.Interop.Excel.XlSaveAsAccessMode.xlNoChange, ConflictResolution:=Microsoft.Office.Interop.Excel.XlSaveConflictResolution.xlUserResolution, AddToMru:=True, TextCodepage:=misValue, TextVisualLayout:=misValue, Local:=misValue)

            ' Excel is closed and quit before its COM references are released, so that no Excel
            ' process stays running after the export.
            xlWorkBook.Close(True, misValue, misValue)
            xlApp.Quit()
            limpiaObj(xlWorkSheet)
            limpiaObj(xlWorkBook)
            limpiaObj(xlApp)
            ' The temporary XML file is removed once Excel has finished with it. If deleting it
            ' fails, the method returns before opening the workbook.
            Try
                If System.IO.File.Exists(Flnm) Then
                    System.IO.File.Delete(Flnm)
                End If
            Catch ex As Exception
                Exit Sub
            End Try
        End If
        Try
            ' Process.Start with a document path opens it in the application registered for .xlsx.
            ' A failure, such as a missing file, is ignored.
            Process.Start("C:\ControlActivos\Refacciones por lote.xlsx")
        Catch ex As Exception
        End Try
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Writes a SpreadsheetML (XML Spreadsheet 2003) workbook with one sheet named "Refacciones por
    ''' lote". The header row uses style hdr, data cells use isi and rows use ksg. Only the first
    ''' five columns get an explicit width of 100. The writer opens Flnm in append mode, so callers
    ''' delete the file first; otherwise a second workbook would follow the first in the same file.
    ''' </summary>
    Public Sub ExportToExcel(ByVal DGV As DataGridView)
        Dim LineaPpal As New System.IO.StreamWriter(Flnm, True)
        LineaPpal.WriteLine("<?xml version=""1.0""?>")
        LineaPpal.WriteLine("<?mso-application progid=""Excel.Sheet""?>")
        LineaPpal.WriteLine("<Workbook xmlns=""urn:schemas-microsoft-com:office:spreadsheet"" xmlns:ss=""urn:schemas-microsoft-com:office:spreadsheet"">")
        LineaPpal.WriteLine("    <Styles>")
        LineaPpal.WriteLine("        <Style ss:ID=""hdr"">")
        LineaPpal.WriteLine("            <Alignment ss:Horizontal=""Center""/>")
        LineaPpal.WriteLine("            <Borders>")
        LineaPpal.WriteLine("                <Border ss:Position=""Left"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        LineaPpal.WriteLine("                <Border ss:Position=""Right"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        LineaPpal.WriteLine("                <Border ss:Position=""Top"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        LineaPpal.WriteLine("            </Borders>")
        LineaPpal.WriteLine("            <Font ss:FontName=""Calibri"" ss:Size=""11"" ss:Bold=""1""/>")
        LineaPpal.WriteLine("        </Style>")
        LineaPpal.WriteLine("        <Style ss:ID=""ksg"">")
        LineaPpal.WriteLine("            <Alignment ss:Vertical=""Bottom""/>")
        LineaPpal.WriteLine("            <Borders/>")
        LineaPpal.WriteLine("            <Font ss:FontName=""Calibri""/>")
        LineaPpal.WriteLine("        </Style>")
        LineaPpal.WriteLine("        <Style ss:ID=""isi"">")
        LineaPpal.WriteLine("            <Borders>")
        LineaPpal.WriteLine("                <Border ss:Position=""Bottom"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        LineaPpal.WriteLine("                <Border ss:Position=""Left"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        LineaPpal.WriteLine("                <Border ss:Position=""Right"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        LineaPpal.WriteLine("                <Border ss:Position=""Top"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        LineaPpal.WriteLine("            </Borders>")
        LineaPpal.WriteLine("            <Font ss:FontName=""Calibri"" ss:Size=""10""/>")
        LineaPpal.WriteLine("        </Style>")
        LineaPpal.WriteLine("    </Styles>")
        LineaPpal.WriteLine("    <Worksheet ss:Name=""Refacciones por lote"">")
        LineaPpal.WriteLine("        <Table>")
        LineaPpal.WriteLine("            <Column ss:Width=""100""/>")
        LineaPpal.WriteLine("            <Column ss:Width=""100""/>")
        LineaPpal.WriteLine("            <Column ss:Width=""100""/>")
        LineaPpal.WriteLine("            <Column ss:Width=""100""/>")
        LineaPpal.WriteLine("            <Column ss:Width=""100""/>")

        LineaPpal.WriteLine("            <Row ss:StyleID=""ksg"">")
        Dim Col As Integer
        ' The header row comes from each column's HeaderText, in grid column order, hidden columns
        ' included.
        For Col = 0 To (DGV.Columns.Count - 1)
            Application.DoEvents()
            LineaPpal.WriteLine("            <Cell ss:StyleID=""hdr"">")
            LineaPpal.WriteLine("                <Data ss:Type=""String"">{0}</Data>", DGV.Columns(Col).HeaderText)
            LineaPpal.WriteLine("            </Cell>")
        Next
        LineaPpal.WriteLine("            </Row>")
        For Each Row As DataGridViewRow In DGV.Rows
            Application.DoEvents()
            LineaPpal.WriteLine("        <Row ss:StyleID=""ksg"" ss:utoFitHeight =""0"">")
            If Not Row Is Nothing Then

                For Each cellule As DataGridViewCell In Row.Cells


                    ' Only cells whose Value is Nothing are skipped. Database nulls arrive as
                    ' DBNull and are written as empty strings. Every value is typed String,
                    ' whatever its column type.
                    If (Not cellule Is Nothing) AndAlso (Not cellule.Value Is Nothing) Then
                        Application.DoEvents()
                        Try
                            LineaPpal.WriteLine("        <Cell ss:StyleID=""isi"">")
                            ' SecurityElement.Escape keeps the XML well formed, for example "A&B"
                            ' becomes "A&amp;B".
                            LineaPpal.WriteLine("            <Data ss:Type=""String"">{0}</Data>", System.Security.SecurityElement.Escape(cellule.Value.ToString))
                            LineaPpal.WriteLine("        </Cell>")

                        Catch ex As Exception
                            MessageBox.Show(ex.Message)
                        End Try
                    End If
                Next
            End If
            LineaPpal.WriteLine("        </Row>")
        Next
        LineaPpal.WriteLine("        </Table>")
        LineaPpal.WriteLine("    </Worksheet>")
        LineaPpal.WriteLine("</Workbook>")
        ' Closing flushes the writer and releases the file, so that Excel can open it.
        LineaPpal.Close()
        LineaPpal = Nothing
    End Sub
    ''' <summary>
    ''' Releases the runtime callable wrapper of an Excel object and forces a collection, so the
    ''' Excel process can end. obj is passed ByVal, so setting it to Nothing affects only the local
    ''' copy.
    ''' </summary>
    Private Sub limpiaObj(ByVal obj As Object)
        Try
            System.Runtime.InteropServices.Marshal.ReleaseComObject(obj)
            obj = Nothing
        Catch ex As Exception
            obj = Nothing
        Finally
            GC.Collect()
        End Try
    End Sub
    ''' <summary>
    ''' Loads the listing tab (DataGridView2) with available lot parts in states 0, 1 and 2. For
    ''' each row it also shows the latest maintenance exit record and a text label for the state.
    ''' </summary>
    Private Sub cargag()
        'Construir sentencia
        Dim selecRef As String = " select distinct(idrel),tblrelacion.clave,linea,tblrelacion.modelo_terminal,No_inventario, "
        ' When Observaciones is not null, cantidad counts every row with the same idrel in the
        ' same position with estado_ref 0, whatever its condition, serie or inventory. Otherwise,
        ' condition, serie and No_inventario must also be equal. Plain equality never matches
        ' NULL, so a row with NULL serie and no Observaciones gets cantidad 0. In both branches
        ' only state-0 rows are counted, even on state 1 or 2 lines.
        selecRef += " IIF(Observaciones IS NOT NULL,(select count(idrel) from tblRefacciones ref where ref.idrel = tblRefacciones.idrel and ref.estado_ref=0 AND ref.idalmacen=tblRefacciones.idalmacen ),"
        selecRef += " (select count(idrel) from tblRefacciones ref where ref.idrel = tblRefacciones.idrel and ref.estado_ref=0  AND ref.idalmacen=tblRefacciones.idalmacen AND ref.idalmacen=tblRefacciones.idalmacen AND ref.idcondicion=tblRefacciones.idcondicion and ref.serie=tblRefacciones.serie and ref.No_inventario=tblRefacciones.No_inventario)) as cantidad,"
        selecRef += " descripcion,marca,modelo, serie,nombre_condicion,nombre as posicion, Observaciones as Observaciones_Entrada"
        ' Each of these four subqueries takes its own top 1 exit for this refaccion, ordered by
        ' fecha_salida descending, and converts it to VARCHAR for display.
        selecRef += " ,CONVERT(VARCHAR,(select top 1 nombre_origen from tblsalidas_manto_ref inner join tblorigenes on idorigenes = iddestino where idref = idrefacciones  order by fecha_salida desc)) as Origen_Mantenimiento "
        selecRef += " ,CONVERT(VARCHAR,(select top 1 Fecha_Salida from tblsalidas_manto_ref inner join tblorigenes on idorigenes = iddestino where idref = idrefacciones  order by fecha_salida desc)) as Fecha_Salida_Almacen "
        selecRef += " ,CONVERT(VARCHAR,(select top 1 fecha_regreso from tblsalidas_manto_ref inner join tblorigenes on idorigenes = iddestino where idref = idrefacciones  order by fecha_salida desc)) as Fecha_Devolucion "
        selecRef += " ,CONVERT(VARCHAR,(select top 1 Folio_Registro from tblsalidas_manto_ref inner join tblorigenes on idorigenes = iddestino where idref = idrefacciones  order by fecha_salida desc)) as Folio_Laboratorio "
        ' Maps estado_ref 0, 1 and 2 to ALMACEN, ALMACEN PROV ASIGNADO and CON PROVEEDOR. The
        ' WHERE clause admits only these three values.
        selecRef += " ,IIF(estado_ref=0,'ALMACEN',IIF(estado_ref=1,'ALMACEN PROV ASIGNADO','CON PROVEEDOR')) AS ESTADO"
        selecRef += " from tblRefacciones"
        selecRef += " inner join tblrelacion on idrelacion = idrel"
        selecRef += " inner join tblPosiciones on idposiciones = idalmacen"
        selecRef += " inner join tblCondiciones on idcondiciones = idcondicion"
        selecRef += " where (estado_ref=0 OR estado_ref=1 OR estado_ref=2) and tblrelacion.llevaserie=0 and disponible = 1"

        Consultar2(selecRef)
        ' The first hide that throws for a missing column skips the rest.
        Try
            DataGridView2.Columns("idRefacciones").Visible = False
            DataGridView2.Columns("iddetalles_guia").Visible = False
            DataGridView2.Columns("idnuevaentrada").Visible = False
            DataGridView2.Columns("idrel").Visible = False
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Fills cboFiltro with the DataGridView2 column headers and stores each column's index as item
    ''' data. A suffix starting at " (" is cut off: InStr gives the 1-based position, 0 when absent,
    ''' so "Fecha (alta)" yields 6 and Left keeps 5 characters, "Fecha". A column titled
    ''' "Restringido" is never offered.
    ''' </summary>
    Private Sub lfCargarComboColumnas()
        Dim i As Integer
        Dim nom As String, Indice As Integer
        For i = 0 To DataGridView2.ColumnCount - 1
            nom = DataGridView2.Columns(i).HeaderText
            If InStr(nom, " (", CompareMethod.Binary) Then
                nom = Microsoft.VisualBasic.Left(nom, InStr(nom, " (", CompareMethod.Binary) - 1)
            End If

            If nom = "Restringido" Then
                'Esta columna se ocultó por cuestiones de seguridad, por solicitud del usuario titular.
            Else
                Indice = cboFiltro.Items.Add(nom)
                Microsoft.VisualBasic.Compatibility.VB6.Support.SetItemData(cboFiltro, Indice, i)
            End If
        Next i
    End Sub
    ''' <summary>
    ''' cargag must run first, because lfCargarComboColumnas reads the columns that it creates in
    ''' DataGridView2.
    ''' </summary>
    Private Sub frmControlXLote_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cargag()
        lfCargarComboColumnas()
    End Sub

    ''' <summary>
    ''' Builds a filter expression from the combo and the text box. For example, column "clave" and
    ''' text "AB" give "clave like '%AB%'". The expression is shown in a message box before it is
    ''' set on busca. An invalid expression, such as text containing a quote, throws, and the error
    ''' is shown by the Catch. Totals here are the grid row count without the minus one used in
    ''' Consultar.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        busca.Filter = "clave like '%%'"
        Try
        If (TabControl1.SelectedTab.Name.ToString.Equals("TPListado")) Then
            MessageBox.Show(cboFiltro.Text + " like '%" + TextBox2.Text + "%'")

            busca.DataSource = DataGridView2.DataSource
            busca.Filter = cboFiltro.Text + " like '%" + TextBox2.Text + "%'"
            DataGridView2.Refresh()
            Label5.Text = "Total: " & Val(DataGridView2.Rows.Count).ToString
        ElseIf (TabControl1.SelectedTab.Name.ToString.Equals("TPAlmacenSec")) Then
            MessageBox.Show(cboFiltro.Text + " like '%" + TextBox2.Text + "%'")

            busca.DataSource = DataGridView1.DataSource
            busca.Filter = cboFiltro.Text + " like '%" + TextBox2.Text + "%'"
            DataGridView1.Refresh()
            Label2.Text = "Total: " & Val(DataGridView1.Rows.Count).ToString

        End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' The move button is shown only on the secondary-warehouse tab, because its action works on
    ''' DataGridView1.
    ''' </summary>
    Private Sub TabControl1_Selected(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TabControlEventArgs) Handles TabControl1.Selected
        If (TabControl1.SelectedTab.Name.ToString.Equals("TPListado")) Then
            ToolStripButton1.Visible = False
        ElseIf (TabControl1.SelectedTab.Name.ToString.Equals("TPAlmacenSec")) Then
            ToolStripButton1.Visible = True
        End If
    End Sub

    Private Sub ToolStripButton6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton6.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            ' "clave like '%%'" matches every row whose clave is not null, so this resets busca to
            ' a nearly open filter on the active tab's data.
            busca.Filter = "clave like '%%'"
            If (TabControl1.SelectedTab.Name.ToString.Equals("TPListado")) Then
                busca.DataSource = DataGridView2.DataSource
                DataGridView2.Refresh()
                Label5.Text = "Total: " & Val(DataGridView2.Rows.Count).ToString
            ElseIf (TabControl1.SelectedTab.Name.ToString.Equals("TPAlmacenSec")) Then
                busca.DataSource = DataGridView1.DataSource
                DataGridView1.Refresh()
                Label2.Text = "Total: " & Val(DataGridView1.Rows.Count).ToString

            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        End Try

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Selects at most cantidad part rows of the given clave at the named position and sends them
    ''' to consultarLote for export. Quotes are doubled, so a position O'Neil becomes O''Neil in the
    ''' literal. The column order matters: ActualizaDatos later reads idRefacciones from column 0,
    ''' no_inventario from 6 and serie from 8.
    ''' </summary>
    Private Sub DividirLote(ByVal clave As String, ByVal cantidad As Integer, ByVal posicion As String)

        Dim sql As Object = "Select top " & cantidad & " ref.idRefacciones, ref.clave, ref.idDescripcion, ref.idLinea, ref.idModelo, ref.idcondicion, ref.no_inventario, ref.idalmacen, ref.serie, ref.motivo, ref.aviso"
        sql &= " from tblRefacciones ref"
        sql &= " inner join tblrelacion rel on idrelacion = idrel"
        sql &= " inner join tblPosiciones on idposiciones = idalmacen"
        sql = sql & " where rel.clave = '" & Replace(clave, "'", "''") & "' and tblPosiciones.nombre = '" & Replace(posicion, "'", "''") & "';"
        consultarLote(sql)
    End Sub

    ''' <summary>
    ''' Fills DataGridView3 with the query result and exports it through the same delete, write,
    ''' convert and open sequence as ToolStripButton4_Click, with the same file paths.
    ''' </summary>
    Public Sub consultarLote(ByVal consulta As String)
        Dim cnn As New AccesoBD
        Dim cad As String = ""


        Dim cmd As String = ""


        cmd = consulta
        cad = cnn.Cadena

        Dim da As SqlClient.SqlDataAdapter
        da = New SqlClient.SqlDataAdapter(cmd, cad)

        Dim ds As New DataSet
        Try
            da.Fill(ds, "tabla1")
            da.Dispose()
            DataGridView3.DataSource = ds.Tables(0)

        Catch ex As Exception
            da.Dispose()
            MessageBox.Show(ex.Message)
        End Try
        Flnm = "C:\ControlActivos\Refacciones por lote.xls"
        Dim Flnm2 As Object = "C:\ControlActivos\Refacciones por lote.xlsx"


        Try
            If System.IO.File.Exists(Flnm) = True Then
                System.IO.File.Delete(Flnm)
            End If

            If System.IO.File.Exists(Flnm2) = True Then
                System.IO.File.Delete(Flnm2)
            End If
        Catch ex As Exception
            MessageBox.Show("Cierre el documento CONSULTA antes de volver a generar", "TortebexTrack")
            Me.Cursor = Cursors.Arrow
            Exit Sub
        End Try
        Dim xlApp As Microsoft.Office.Interop.Excel.Application
        Dim xlWorkBook As Microsoft.Office.Interop.Excel.Workbook
        Dim xlWorkSheet As Microsoft.Office.Interop.Excel.Worksheet
        ' Conversion runs only when DataGridView3 has rows. Without rows, the open below targets
        ' the .xlsx deleted above, and the resulting error is ignored.
        If DataGridView3.RowCount > 0 Then

            xlApp = New Microsoft.Office.Interop.Excel.Application
            Dim misValue As Object = System.Reflection.Missing.Value



            ExportToExcel(DataGridView3)


            xlWorkBook = xlApp.Workbooks.Add("C:\ControlActivos\Refacciones por lote.xls")


            xlWorkBook.SaveAs("C:\ControlActivos\Refacciones por lote", FileFormat:=51, Password:=misValue, WriteResPassword:=misValue, ReadOnlyRecommended:=False, CreateBackup:=False, AccessMode:=Microsoft.Office.Interop.Excel.XlSaveAsAccessMode.xlNoChange, ConflictResolution:=Microsoft.Office.Interop.Excel.XlSaveConflictResolution.xlUserResolution, AddToMru:=True, TextCodepage:=misValue, TextVisualLayout:=misValue, Local:=misValue)

            xlWorkBook.Close(True, misValue, misValue)
            xlApp.Quit()
            limpiaObj(xlWorkSheet)
            limpiaObj(xlWorkBook)
            limpiaObj(xlApp)
            Try
                If System.IO.File.Exists(Flnm) Then
                    System.IO.File.Delete(Flnm)
                End If
            Catch ex As Exception
                Exit Sub
            End Try
        End If
        Try
            Process.Start("C:\ControlActivos\Refacciones por lote.xlsx")
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Exports each selected listing row as its individual part rows, limited to that row's
    ''' cantidad. Every call writes to the same workbook path.
    ''' </summary>
    Private Sub tsbDividir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbDividir.Click
        Dim rows As Integer = DataGridView2.Rows.GetRowCount(DataGridViewElementStates.Selected)
        If rows <= 0 Then
            MessageBox.Show("Seleccione al menos un registro de la tabla")
        Else
            For i = 0 To (rows - 1)
                DividirLote(DataGridView2.SelectedRows(i).Cells("clave").Value, DataGridView2.SelectedRows(i).Cells("cantidad").Value, DataGridView2.SelectedRows(i).Cells("posicion").Value)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Imports a workbook back into the database. The sheet name must be "Refacciones por lote",
    ''' which is the name ExportToExcel gives its sheet.
    ''' </summary>
    Private Sub ToolStripButton7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton7.Click
        Me.Cursor = Cursors.WaitCursor
        Dim ofd As New OpenFileDialog()
        ofd.Filter = "Excel files(*.xlsx)|*.xlsx|All files (*.*)|*.*"
        ofd.FilterIndex = 1
        ofd.Title = "Import data from Excel file"

        If ofd.ShowDialog() <> DialogResult.OK Then
            Me.Cursor = Cursors.Default
            Return
        End If

        Dim fname As String = ofd.FileName
        ActualizaDatos("Refacciones por lote", fname)
        Me.Refresh()
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Reads the sheet through the ACE OLEDB provider with HDR=YES, so the header row written by
    ''' ExportToExcel is taken as column names. If the connection or read fails, a message is shown
    ''' and the function returns before anything is updated.
    ''' </summary>
    Private Function ActualizaDatos(ByVal hoja As String, ByVal fname As String) As String

        Dim ID As String
        Dim cnt As System.Data.OleDb.OleDbCommand

        Dim ds As New DataSet()

        Dim con As String = String.Format("Provider=Microsoft.ACE.OLEDB.12.0;" & _
            "Data Source=" & fname & ";" & _
            "Extended Properties=""Excel 8.0;HDR=YES"";")

        Dim da As New OleDb.OleDbDataAdapter()
        Dim numerorows As Integer
        Using connection As New OleDb.OleDbConnection(con)
            Try
                cnt = New OleDb.OleDbCommand("SELECT * FROM [" & hoja & "$]", connection)
                connection.Open()
                da.SelectCommand = cnt
                ds = New DataSet()
                da.Fill(ds)

            Catch e As Exception
                MsgBox(e.Message)
                Return ID
            End Try
        End Using

        Dim rowss As Integer = 0 'Número de filas (Actualizaciones)

        numerorows = 0 : rowss = 0
        Dim dataRow As DataRow
        For Each dataRow In ds.Tables(0).Rows
            numerorows = numerorows + 1
        Next
        numerorows = 0
        For Each dataRow In ds.Tables(0).Rows
            Try
                Application.DoEvents()
            Catch myException As Exception
            End Try
            ' Processing stops at the first row whose first column is blank. If rows 1–5 are
            ' filled and row 6 is empty, row 7 is never read.
            If (dataRow(0).ToString.Trim.ToUpper.Length <= 0) Then : Exit For : End If
            numerorows = numerorows + 1

            ' Columns are read by position, matching the DividirLote select: 0 idRefacciones, 6
            ' no_inventario, 8 serie. Quotes in each value are doubled before the value is placed
            ' in the SQL text.
            pfExecQuery("UPDATE tblRefacciones SET llevaSerie = 1, serie='" & dataRow(8).ToString.Replace("'", "''") & "', no_inventario = '" & dataRow(6).ToString.Replace("'", "''") & "' where idRefacciones = '" & dataRow(0).ToString.Replace("'", "''") & "';", Nothing)

        Next

        ' numerorows counts the rows passed to pfExecQuery, not rows confirmed as changed.
        MessageBox.Show("Terminado con éxito, " & numerorows & " registros actualizados.")

        Return ID

    End Function

End Class
