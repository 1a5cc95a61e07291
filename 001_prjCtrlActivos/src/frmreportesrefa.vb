Imports System.IO
Imports TortebexInfoSystem

Public Class frmreportesrefa
    ''' <summary>
    ''' Target path of the spreadsheet export; it is set in tsbExportarListado_Click before
    ''' ExportToExcel opens a StreamWriter on it, so ExportToExcel depends on that call order.
    ''' </summary>
    Dim Flnm As String
    ''' <summary>
    ''' Which match the grid search is on: Button2 adds one and Button3 subtracts one, and each scan
    ''' stops at the match whose running count equals this value. Editing the search text resets it
    ''' to 0.
    ''' </summary>
    Dim conteobuscar As Integer = 0
    ''' <summary>
    ''' Bound to the same DataTable as Grid in Consultar, so the filter strings set on it by
    ''' Button4, the Enter key and ToolStripButton3 narrow the rows Grid shows through the table's
    ''' default view.
    ''' </summary>
    Dim busca As New BindingSource
    ''' <summary>
    ''' True only when the loaded report is the maintenance-exit one; btnimprimir_Click uses it to
    ''' send folio and hacia down the maintenance print path.
    ''' </summary>
    Dim ismanto As Boolean = True
    ''' <summary>
    ''' Value of the "folio" column of the row last entered in Grid; cleared each time a new report
    ''' is run so that a stale folio is never printed.
    ''' </summary>
    Dim folio As String
    ''' <summary>
    ''' Value of the "destino_mantenimiento" column of the row last entered; passed with folio to
    ''' the maintenance print routine.
    ''' </summary>
    Dim hacia As String = ""
    ''' <summary>
    ''' Value of the "iddetalles_guia" column of the row last entered; btnmotivo hands it to
    ''' frmmotivo and refuses to open the form while it is empty.
    ''' </summary>
    Dim iden As String = ""
    ''' <summary>
    ''' Header text of the last clicked grid column, copied into cboFiltroColumna so the next filter
    ''' targets that column.
    ''' </summary>
    Dim colsel As String = ""
    Private Sub tsbSalir_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Deletes the previous export first; if the file is still open in another program the delete
    ''' throws, and the handler stops with a message instead of writing over a locked file.
    ''' </summary>
    Private Sub tsbExportarListado_Click(sender As Object, e As EventArgs) Handles tsbExportarListado.Click
        Me.Cursor = Cursors.WaitCursor
        Flnm = "C:\ControlActivos\CONSULTA.xls"
        Try
            If IO.File.Exists(Flnm) Then
                File.Delete(Flnm)
            End If
        Catch ex As Exception
            MessageBox.Show("Cierre el documento CONSULTA antes de volver a generar", "TortebexTrack")
            Me.Cursor = Cursors.Arrow
            Exit Sub
        End Try

        ' Exports only when the grid holds a real row: a grid whose only row is the new-row
        ' placeholder counts as empty. The file is still opened afterwards, and failures to open
        ' it are ignored.
        If Grid.RowCount > 0 AndAlso Not (Grid.RowCount = 1 AndAlso Grid.Rows(0).IsNewRow) Then
            ExportToExcel(Grid)
        End If
        Try
            ' Process.Start on a document path hands it to the application registered for .xls, so
            ' the export appears without further steps.
            Process.Start("C:\ControlActivos\CONSULTA.xls")
        Catch ex As Exception

        End Try
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Writes the grid as an XML Spreadsheet 2003 workbook line by line: three cell styles, one
    ''' worksheet named "Reporte", a header row built from the column HeaderText, then one row per
    ''' data row. Every value is written with ss:Type String, so numbers and dates arrive in the
    ''' sheet as text.
    ''' </summary>
    Public Sub ExportToExcel(ByVal DGV As DataGridView)
        Dim writer = New System.IO.StreamWriter(Flnm, False)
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
        ' Only the first five columns get an explicit width of 100; any further columns fall back
        ' to the spreadsheet default width.
        writer.WriteLine("            <Column ss:Width=""100""/>")
        writer.WriteLine("            <Column ss:Width=""100""/>")
        writer.WriteLine("            <Column ss:Width=""100""/>")
        writer.WriteLine("            <Column ss:Width=""100""/>")
        writer.WriteLine("            <Column ss:Width=""100""/>")
        writer.WriteLine("            <Row ss:StyleID=""ksg"">")
        For I = 0 To DGV.Columns.Count - 1
            ' DoEvents lets the form repaint and respond while a large grid is being written,
            ' since the whole export runs on the UI thread.
            Application.DoEvents()
            writer.WriteLine("            <Cell ss:StyleID=""hdr"">")
            writer.WriteLine("                <Data ss:Type=""String"">{0}</Data>", DGV.Columns(I).HeaderText)
            writer.WriteLine("            </Cell>")
        Next
        writer.WriteLine("            </Row>")
        ' The row loop stops at RowCount - 2, so it leaves out the last grid row, which is the
        ' new-row placeholder when the grid shows one.
        For J = 0 To DGV.RowCount - 2
            Application.DoEvents()
            writer.WriteLine("        <Row ss:StyleID=""ksg"" ss:utoFitHeight =""0"">")
            For I = 0 To DGV.Columns.Count - 1
                Application.DoEvents()
                writer.WriteLine("        <Cell ss:StyleID=""isi"">")
                ' Each cell value is trimmed and passed through SecurityElement.Escape, which
                ' turns <, >, &, quote and apostrophe into XML entities so the value cannot break
                ' the markup. A DBNull value becomes an empty string.
                writer.WriteLine("            <Data ss:Type=""String"">{0}</Data>", System.Security.SecurityElement.Escape(DGV.Item(I, J).Value.ToString.Trim))
                writer.WriteLine("        </Cell>")
            Next

            writer.WriteLine("        </Row>")
        Next
        writer.WriteLine("        </Table>")
        writer.WriteLine("    </Worksheet>")
        writer.WriteLine("</Workbook>")
        writer.Close()
        writer = Nothing
    End Sub

    ''' <summary>
    ''' Find-next: each click moves one match further. The grid is scanned column by column, top to
    ''' bottom within each column, and matching is a case-insensitive substring test against the
    ''' trimmed search text. For example, with matches at (row 3, column 0) and (row 1, column 2),
    ''' the first click selects row 3 and the second selects row 1; a third click finds no third
    ''' match, puts the counter back to 2 and reports the end.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        conteobuscar = conteobuscar + 1
        If txtBusquedagrid.Text.Length > 0 Then
            Try
                Dim rows = Grid.Rows.Count - 1
                Dim columns = Grid.ColumnCount - 1
                Dim filas As Integer = 0
                Dim columnas As Integer = 0
                Dim conteo As Integer = 0
                Dim cadenabuscar As String = txtBusquedagrid.Text.ToUpper.Trim
                While columnas <= columns
                    filas = 0
                    ' filas runs up to Rows.Count - 2, so the last grid row is skipped, as in the
                    ' export.
                    While filas <= rows - 1
                        Try
                            ' A cell whose Value is Nothing throws here; the inner Catch swallows
                            ' it, so that cell simply does not count as a match.
                            If (Grid.Rows(filas).Cells(columnas).Value.ToString.ToUpper.Contains(cadenabuscar)) Then
                                conteo = conteo + 1
                                If conteo = conteobuscar Then
                                    Grid.CurrentCell = Grid.Rows(filas).Cells(columnas)
                                    Exit Sub
                                End If
                            End If
                        Catch ex As Exception

                        End Try

                        filas += 1
                    End While
                    columnas += 1
                End While
                ' No match at position conteobuscar exists, so the counter steps back to the last
                ' match found. The next click then tries the same position again rather than
                ' running past the end.
                conteobuscar -= 1
                MessageBox.Show("Ha terminado la búsqueda")
            Catch ex As Exception

            End Try
        Else
            MessageBox.Show("Escriba el dato de búsqueda")
        End If

    End Sub

    ''' <summary>
    ''' Any change to the search text restarts the occurrence count. Text that contains the fixed
    ''' digit sequence also makes TextBox1 visible; TextBox1 holds the last SQL that Consultar ran.
    ''' </summary>
    Private Sub txtBusquedagrid_TextChanged(sender As Object, e As EventArgs) Handles txtBusquedagrid.TextChanged
        If txtBusquedagrid.Text.Contains("120388") Then
            TextBox1.Visible = True
        End If
        conteobuscar = 0
    End Sub

    ''' <summary>
    ''' Find-previous, using the same column-major scan as Button2. The counter is decremented
    ''' before the scan, so from match 2 it selects match 1. From match 1 it drops to 0, and because
    ''' the running count starts at 1 no cell matches; the full scan ends with the message and the
    ''' counter reset to 0.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        conteobuscar = conteobuscar - 1
        ' A counter already at 0 would go negative, so the handler stops at once and keeps it at
        ' 0.
        If conteobuscar < 0 Then
            MessageBox.Show("Ha terminado la búsqueda")
            conteobuscar = 0
            Exit Sub
        End If
        If txtBusquedagrid.Text.Length > 0 Then
            Try
                Dim rows = Grid.Rows.Count - 1
                Dim columns = Grid.ColumnCount - 1
                Dim filas As Integer = 0
                Dim columnas As Integer = 0
                Dim conteo As Integer = 0
                Dim cadenabuscar As String = txtBusquedagrid.Text.ToUpper.Trim
                While columnas <= columns
                    filas = 0
                    While filas <= rows - 1
                        Try
                            If (Grid.Rows(filas).Cells(columnas).Value.ToString.ToUpper.Contains(cadenabuscar)) Then
                                conteo = conteo + 1
                                If conteo = conteobuscar Then
                                    Grid.CurrentCell = Grid.Rows(filas).Cells(columnas)
                                    Exit Sub
                                End If
                            End If
                        Catch ex As Exception

                        End Try

                        filas += 1
                    End While
                    columnas += 1
                End While
                conteobuscar = 0
                MessageBox.Show("Ha terminado la búsqueda")
            Catch ex As Exception

            End Try
        Else
            MessageBox.Show("Escriba el dato de búsqueda")
        End If

    End Sub

    ''' <summary>
    ''' Write-off report over the chosen dates, joined with UNION ALL in two parts. Items whose
    ''' relation has llevaserie = 1 give one row each with Qty 1, plus details of their latest
    ''' maintenance exit. Items with llevaserie = 0 are grouped, and count(*) becomes the quantity,
    ''' with empty strings in the per-item columns. Both parts return 19 columns in the same order,
    ''' and the column names come from the first part.
    ''' </summary>
    Private Sub bajas()
        Dim consbaja As String
        ' Each correlated "top 1 ... order by fecha_salida desc" subquery returns the newest
        ' maintenance-exit record of the item, so all these columns describe the same latest trip.
        ' The folio is the highest exit folio recorded for the item.
        consbaja = "  select (select max(folio) from  tblSalidas_salas where idrefa  = idrefacciones ) as folio, 1 as Qty,tblrelacion.clave,linea,tblrelacion.modelo_terminal,NO_inventario,descripcion,marca,modelo,serie"
        consbaja = consbaja + " ,(select top 1 nombre_origen from tblsalidas_manto_ref inner join tblorigenes on idorigenes = iddestino where idref = idrefacciones  order by fecha_salida desc) as Origen "
        consbaja = consbaja + " ,(select top 1 Fecha_Salida from tblsalidas_manto_ref inner join tblorigenes on idorigenes = iddestino where idref = idrefacciones  order by fecha_salida desc) as Fecha_Salida_Almacen "
        consbaja = consbaja + " ,(select top 1 Fecha_Entrega from tblsalidas_manto_ref inner join tblorigenes on idorigenes = iddestino where idref = idrefacciones  order by fecha_salida desc) as Fecha_Devolucion "
        consbaja = consbaja + " ,(select top 1 comentarios_recepcion from tblsalidas_manto_ref inner join tblorigenes on idorigenes = iddestino where idref = idrefacciones  order by fecha_salida desc) as Comentarios_Recepcion "
        consbaja = consbaja + "  "
        consbaja = consbaja + " ,(select top 1 folio_registro from tblsalidas_manto_ref inner join tblorigenes on idorigenes = iddestino where idref = idrefacciones  order by fecha_salida desc) as Folio_laboratorio "
        consbaja = consbaja + " ,detalles_baja AS Detalles_baja,acta_baja as ACTA,fecha_baja as Fecha_de_Baja,fecha_entrada from tblRefacciones"
        consbaja = consbaja + " left join tblrelacion on idrelacion = idrel"
        consbaja = consbaja + " inner join tblPosiciones on idposiciones = idalmacen"
        consbaja = consbaja + " inner join tblPasillos on idpasillos = idpasillo"
        consbaja = consbaja + " inner join tblCondiciones on idcondiciones = idcondicion where estado_ref=10"

        consbaja = consbaja + " and fecha_baja>=" & FechaSQLinicio(dti.Value) & " and fecha_baja<=" & FechaSQLfin(dtf.Value) & " and tblrelacion.llevaserie = 1"
        consbaja = consbaja & " UNION ALL "
        ' For grouped write-offs the folio is looked up by matching the write-off act number
        ' against tblSalidas_salas.motivo, because there is no single item id to match on.
        consbaja = consbaja & " select (select max(folio) from  tblSalidas_salas where acta_baja  = tblSalidas_salas.motivo ) as folio,count(*) as total,tblrelacion.clave,linea,tblrelacion.modelo_terminal,'',descripcion,marca,modelo,
	'' ,
	'' as Origen  ,
	'' as Fecha_Salida_Almacen  ,
	'' as Fecha_Devolucion  ,
	'' as Comentarios_Recepcion    ,
	'' as Folio_laboratorio , detalles_baja AS Detalles_baja,acta_baja as ACTA,fecha_baja as Fecha_de_Baja,fecha_entrada"
        consbaja = consbaja & "  from tblRefacciones"
        consbaja = consbaja & " left join tblrelacion on idrelacion = idrel"
        consbaja = consbaja & " inner join tblPosiciones on idposiciones = idalmacen"
        consbaja = consbaja & " inner join tblPasillos on idpasillos = idpasillo"
        consbaja = consbaja & " inner join tblCondiciones on idcondiciones = idcondicion where estado_ref=10"

        consbaja = consbaja + " and fecha_baja>=" & FechaSQLinicio(dti.Value) & " and fecha_baja<=" & FechaSQLfin(dtf.Value) & " and tblrelacion.llevaserie = 0"
        consbaja = consbaja + " GROUP BY tblrelacion.clave,linea,tblrelacion.modelo_terminal,descripcion,marca,modelo
	,detalles_baja ,acta_baja ,fecha_baja ,fecha_entrada"
        ' The finished SQL is also placed in TextBox2 before it runs.
        TextBox2.Text = consbaja
        Consultar(consbaja)
    End Sub

    ''' <summary>
    ''' Same steps as Consultar, but it binds DataGridView1, which holds the per-tag histories, and
    ''' it does not touch busca or TextBox1. On a failed query the grid keeps its previous data and
    ''' the error text is shown.
    ''' </summary>
    Public Sub Consultarh(ByVal consulta As String)
        Dim Acc As New AccesoBD
        Dim Adaptador As SqlClient.SqlDataAdapter
        Dim cadena As String = ""
        Dim consultafill As String = ""
        consultafill = consulta
        cadena = Acc.Cadena

        Adaptador = New SqlClient.SqlDataAdapter(consultafill, cadena)
        Dim Data As New DataSet
        Try
            Adaptador.Fill(Data, "tabla1")
            Adaptador.Dispose()
            DataGridView1.DataSource = Data.Tables(0)
        Catch ex As Exception
            Adaptador.Dispose()
            MessageBox.Show(ex.Message)
        End Try

        Try
            ' Rows.Count - 1 leaves out the new-row placeholder, so an empty result shows "Total:
            ' 0". The same lbltot label serves both grids.
            lbltot.Text = "Total: " & Val(DataGridView1.Rows.Count - 1).ToString
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Single entry point for the date-range reports. It copies the SQL to TextBox1, fills a
    ''' DataSet with a SqlDataAdapter using the connection string from AccesoBD, and binds the first
    ''' table to both Grid and busca, so grid filtering always applies to the current report.
    ''' </summary>
    Public Sub Consultar(ByVal consulta As String)
        TextBox1.Text = consulta
        Dim Acc As New AccesoBD
        Dim Adaptador As SqlClient.SqlDataAdapter
        Dim cadena As String = ""
        Dim consultafill As String = ""
        consultafill = consulta
        cadena = Acc.Cadena

        Adaptador = New SqlClient.SqlDataAdapter(consultafill, cadena)
        Dim Data As New DataSet
        Try
            Adaptador.Fill(Data, "tabla1")
            Adaptador.Dispose()
            ' Setting DataSource to Nothing first makes Grid drop the previous report's columns
            ' before the new table, which has a different column set, is bound.
            Grid.DataSource = Nothing
            Grid.DataSource = Data.Tables(0)
            busca.DataSource = Data.Tables(0)
        Catch ex As Exception
            Adaptador.Dispose()
            MessageBox.Show(ex.Message)
        End Try

        Try
            lbltot.Text = "Total: " & Val(Grid.Rows.Count - 1).ToString
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Relation-change report for the date range; only the query built in cons is run. tblrelacion
    ''' is joined twice: r1 through tblconversion.idrel gives the new key and r2 through idrelant
    ''' gives the previous one, so each row shows before and after.
    ''' </summary>
    Private Sub cambios()
        Dim consulta As String = ""
        consulta = consulta + "    select (IIF(tblconversion.estado=1,'ATENDIDA','NO ATENDIDA')) AS estado,linea,tblrelacion.modelo_terminal,NO_inventario,cantidad,descripcion,marca,modelo,serie,nombre_condicion,nombre as posicion,fecha_entrada,(select nombre_origen from [tbldetalles_guia] inner join [tblnuevaentrada] on idnuevaentrada = identrada  inner join tblorigenes on idorigenes = idorigen where idref = idrefacciones) as origen "
        consulta = consulta + "  from tblRefacciones"
        consulta = consulta + "  inner join tblrelacion on idrelacion = idrel"
        consulta = consulta + "  inner join tblPosiciones on idposiciones = idalmacen"
        consulta = consulta + "  inner join tblCondiciones on idcondiciones = idcondicion"
        consulta = consulta + "  inner join tblconversion on idref = idRefacciones"
        consulta = consulta + "  where "

        consulta = consulta + "  tblconversion.fecha >=" & FechaSQLinicio(dti.Value) & " and tblconversion.fecha <=" & FechaSQLfin(dtf.Value)
        Dim cons As String = ""
        cons = cons + " select 'CAMBIOS DE RELACION' AS TIPO, no_inventario,r2.clave as [dato_anterior],r1.clave as [dato_nuevo],tblconversion.fecha AS Fecha_Registro, r1.modelo_terminal"
        cons = cons + " from tblRefacciones"
        cons = cons + " inner join tblconversion on idref = idRefacciones"
        cons = cons + " INNER JOIN tblrelacion r1 on r1.idrelacion = tblconversion.idrel"
        cons = cons + " INNER JOIN tblrelacion r2 on r2.idrelacion = idrelant"
        cons = cons + " where  tblconversion.fecha >=" & FechaSQLinicio(dti.Value) & " and tblconversion.fecha <=" & FechaSQLfin(dtf.Value)

        Consultar(cons)
    End Sub

    ''' <summary>
    ''' Entry report; the query run is the last one assembled, starting where consult is cleared the
    ''' second time. It is a UNION ALL of general entries, taken from guide lines dated in range,
    ''' and maintenance returns, taken from maintenance exits with estado 2 whose fecha_regreso is
    ''' in range. Both halves return 28 columns in the same order, so the names of the first half
    ''' head every row.
    ''' </summary>
    Public Sub entradas()
        Dim consult As String = ""

        consult = "  select tblrelacion.clave,linea,tblrelacion.modelo_terminal,tbldetalles_guia.cantidad,descripcion,marca,modelo,serie,nombre_condicion as Condicion_Actual,Condicion_Entrada,estado as observaciones,nombre as posicion,tbldetalles_guia.fecha as fecha_entrada,tblRefacciones.aviso,"
        consult = consult + " (select top 1 nombre_origen from [tbldetalles_guia] inner join [tblnuevaentrada] on idnuevaentrada = identrada  inner join tblorigenes on idorigenes = idorigen where idref = idrefacciones  order by tbldetalles_guia.fecha desc) as origen,"
        consult = consult + " (select top 1 motivo_entrada from [tbldetalles_guia] inner join [tblnuevaentrada] on idnuevaentrada = identrada  inner join tblorigenes on idorigenes = idorigen where idref = idrefacciones  order by tbldetalles_guia.fecha desc) as Orden,"
        consult = consult + " (select top 1 aviso_entrada from [tbldetalles_guia] inner join [tblnuevaentrada] on idnuevaentrada = identrada  inner join tblorigenes on idorigenes = idorigen where idref = idrefacciones  order by tbldetalles_guia.fecha desc) as Aviso,"
        consult = consult + " (select top 1 idnuevaentrada from [tbldetalles_guia] inner join [tblnuevaentrada] on idnuevaentrada = identrada  inner join tblorigenes on idorigenes = idorigen where idref = idrefacciones  order by tbldetalles_guia.fecha desc) as idnuevaentrada from tblRefacciones"
        consult = consult + " left join tblrelacion on idrelacion = idrel"
        consult = consult + " inner join tblPosiciones on idposiciones = idalmacen"
        consult = consult + " inner join tblCondiciones on idcondiciones = idcondicion"
        consult = consult + " INNER JOIN tbldetalles_guia on idref = idRefacciones"
        consult = consult + " where estado_ref=0"

        consult = ""
        Dim txt_ref As String
        txt_ref = " (select top 1 idnuevaentrada from [tbldetalles_guia] inner join [tblnuevaentrada] on idnuevaentrada = identrada  inner join tblorigenes on idorigenes = idorigen where idref = idrefacciones  order by tbldetalles_guia.fecha desc) as idnuevaentrada"
        consult = "  select 'ENTRADA GENERAL' AS TIPO ," + txt_ref + ", tbldetalles_guia.fecha as fecha_entrada,tblrelacion.clave,linea, tblrelacion.modelo_terminal,No_inventario,tbldetalles_guia.cantidad,"
        consult = consult + " (select top 1 nombre_origen from [tbldetalles_guia] inner join [tblnuevaentrada] on idnuevaentrada = identrada  inner join tblorigenes on idorigenes = idorigen where idref = idrefacciones  order by tbldetalles_guia.fecha desc) as origen,"
        consult = consult + " descripcion,marca,modelo,serie,"
        consult = consult + " motivo_entrada  as Orden,"
        consult = consult + " nombre_condicion as Condicion_Actual,Condicion_Entrada,tblRefacciones.estado as observaciones,nombre as posicion,"
        consult = consult + " (select top 1 aviso_entrada from [tbldetalles_guia] inner join [tblnuevaentrada] on idnuevaentrada = identrada  inner join tblorigenes on idorigenes = idorigen where idref = idrefacciones  order by tbldetalles_guia.fecha desc) as Aviso"
        consult = consult + " ,(select top 1 tblnuevaentrada.guia from [tbldetalles_guia] inner join [tblnuevaentrada] on idnuevaentrada = identrada  inner join tblorigenes on idorigenes = idorigen where idref = idrefacciones  order by tbldetalles_guia.fecha desc) as Guia"
        consult = consult + " ,(select top 1 nombre_empresa_entrega from [tbldetalles_guia] inner join [tblnuevaentrada] on idnuevaentrada = identrada  inner join tblorigenes on idorigenes = idorigen inner join tblEmpresas_entrega on idEmpresas_entrega = idempresa where idref = idrefacciones  order by tbldetalles_guia.fecha desc) as Empresa"

        consult = consult + " from tblRefacciones left join tblrelacion on idrelacion = idrel"
        consult = consult + " inner join tblPosiciones on idposiciones = idalmacen"
        consult = consult + " inner join tblCondiciones on idcondiciones = idcondicion"
        consult = consult + " INNER JOIN tbldetalles_guia on idref = idRefacciones"
        consult = consult + " where estado_ref=0"

        consult = consult + " and tbldetalles_guia.fecha>=" & FechaSQLinicio(dti.Value) & " and tbldetalles_guia.fecha<=" & FechaSQLfin(dtf.Value)
        consult = consult + " union all "
        consult = consult + " select 'ENTRADA MANTENIMIENTO' AS TIPO ,folio_registro as Folio_Manto,tblsalidas_manto_ref.fecha_regreso,tblrelacion.clave,linea,tblrelacion.modelo_terminal,no_inventario,'1' as cantidad, "
        consult = consult + " (select top 1 nombre_origen from [tbldetalles_guia] inner join [tblnuevaentrada] on idnuevaentrada = identrada  inner join tblorigenes on idorigenes = idorigen where idref = idrefacciones  order by tbldetalles_guia.fecha desc) as origen, "
        consult = consult + " descripcion,marca,modelo,serie, "
        consult = consult + " (select top 1 motivo_entrada from [tbldetalles_guia] inner join [tblnuevaentrada] on idnuevaentrada = identrada  inner join tblorigenes on idorigenes = idorigen where idref = idrefacciones  order by tbldetalles_guia.fecha desc) as Orden,"
        consult = consult + " C1.nombre_condicion AS Condicion_Actual,C2.nombre_condicion AS Condicion_Entrada,tblRefacciones.estado as observaciones,nombre as posicion,"
        consult = consult + " (select top 1 aviso_entrada from [tbldetalles_guia] inner join [tblnuevaentrada] on idnuevaentrada = identrada  inner join tblorigenes on idorigenes = idorigen where idref = idrefacciones  order by tbldetalles_guia.fecha desc) as Aviso"
        consult = consult + " ,(select top 1 tblnuevaentrada.guia from [tbldetalles_guia] inner join [tblnuevaentrada] on idnuevaentrada = identrada  inner join tblorigenes on idorigenes = idorigen where idref = idrefacciones  order by tbldetalles_guia.fecha desc) as Guia"
        consult = consult + " ,(select top 1 nombre_empresa_entrega from [tbldetalles_guia] inner join [tblnuevaentrada] on idnuevaentrada = identrada  inner join tblorigenes on idorigenes = idorigen inner join tblEmpresas_entrega on idEmpresas_entrega = idempresa where idref = idrefacciones  order by tbldetalles_guia.fecha desc) as Empresa"
        consult = consult + " from tblRefacciones"
        consult = consult + " inner join tblcondiciones c1 on C1.idcondiciones= idcondicion"
        consult = consult + " inner join tblposiciones on idposiciones = idalmacen "
        consult = consult + " left join tblrelacion on idrelacion = idrel "
        consult = consult + " inner join tblsalidas_manto_ref on tblsalidas_manto_ref.idref = idRefacciones "
        consult = consult + " inner join tblorigenes or2 on or2.idorigenes = tblsalidas_manto_ref.iddestino "
        consult = consult + " inner join tblcondiciones c2 on C2.idcondiciones= idcondicion_regreso"
        consult = consult + " where tblsalidas_manto_ref.estado=2 "
        consult = consult + " and tblsalidas_manto_ref.fecha_regreso>=" & FechaSQLinicio(dti.Value) & " and tblsalidas_manto_ref.fecha_regreso<=" & FechaSQLfin(dtf.Value)

        consult = ""
        ' The second column carries idnuevaentrada for general entries and idsalidas_manto_ref for
        ' maintenance returns. The iddetalles_guia column, which Grid_RowEnter copies into iden
        ' for btnmotivo, is filled only by the general half; the maintenance half supplies '' for
        ' it.
        consult = consult + " Select 'ENTRADA GENERAL' AS TIPO,idnuevaentrada,tbldetalles_guia.fecha,tblRefacciones.clave,linea,tblrelacion.modelo_terminal,no_inventario,tbldetalles_guia.cantidad,"
        consult = consult + "  descripcion, marca, modelo, serie, tbldetalles_guia.motivo_entrada,or1.nombre_origen,tbldetalles_guia.cerrado as Detalles , tblCondiciones.nombre_condicion As Condicion_Actual,"
        consult = consult + " Condicion_Entrada, tblRefacciones.estado as Observaciones, tblPosiciones.nombre, Aviso, tblnuevaentrada.guia, nombre_empresa_entrega As Empresa_Proveedor,'NA' AS Recibe"
        consult = consult + " ,tblnuevaentrada.fecha as fecha_llegada__Salida_Manto,tblnuevaentrada.fecha_apertura as fecha_Apertura__Entrada_Manto,'' AS Comentarios_Regreso_Manto,iddetalles_guia, '' As Reparador"
        consult = consult + " From [tbldetalles_guia]"
        consult = consult + " INNER Join tblnuevaentrada ON idnuevaentrada = identrada INNER JOIN tblRefacciones on idref = idRefacciones  inner join tblrelacion on idrelacion = idrel  inner join tblPosiciones on idposiciones = idalmacen  inner join tblCondiciones on idcondiciones = tblRefacciones.idcondicion  inner join tblorigenes OR1 on idorigenes = tblnuevaentrada.idorigen inner join tblEmpresas_entrega on idEmpresas_entrega = idempresa"
        consult = consult + " where tbldetalles_guia.fecha >= " & FechaSQLinicio(dti.Value) & "  and tbldetalles_guia.fecha<= " & FechaSQLfin(dtf.Value) & " "
        consult = consult + " union all SELECT"
        consult = consult + " 'ENTRADA MANTENIMIENTO' AS TIPO,idsalidas_manto_ref,fecha_entrada,tblRefacciones.clave,linea,tblrelacion.modelo_terminal,no_inventario,'1',"
        ' For maintenance returns the order column is built as "FOLIO:" followed by the laboratory
        ' folio, and the maintenance destination fills the origin and supplier columns.
        consult = consult + " descripcion,marca,modelo,serie,CONCAT('FOLIO:',tblsalidas_manto_ref.folio_registro),or1.nombre_origen,'',C1.nombre_condicion as Condicion_Actual,"
        consult = consult + " C2.nombre_condicion, tblRefacciones.estado as Observaciones, tblPosiciones.nombre, Aviso, guia, or1.nombre_origen, recibe"
        consult = consult + " ,fecha_entrega as fecha_llegada__Salida_Manto,fecha_regreso as fecha_Apertura__Entrada_Manto, comentarios_recepcion AS Comentarios_Regreso_Manto,'',tblreparadores.nombre AS Reparador"
        consult = consult + " From tblsalidas_manto_ref  INNER Join tblRefacciones On idref = idRefacciones  left Join tblrelacion On idrelacion = idrel  inner Join tblPosiciones On idposiciones = idalmacen  inner Join tblCondiciones C1 on C1.idcondiciones = tblsalidas_manto_ref.idcondicion inner Join tblCondiciones C2 on C2.idcondiciones = tblsalidas_manto_ref.idcondicion_regreso inner Join tblorigenes OR1 on idorigenes = tblsalidas_manto_ref.iddestino left join tblreparadores on tblreparadores.idreparador = tblsalidas_manto_ref.idrepara "
        consult = consult + " Where tblsalidas_manto_ref.estado = 2 And tblsalidas_manto_ref.fecha_regreso >= " & FechaSQLinicio(dti.Value) & "  and tblsalidas_manto_ref.fecha_regreso<= " & FechaSQLfin(dtf.Value)

        Consultar(consult)
    End Sub

    ''' <summary>
    ''' Maintenance exits with estado &gt;= 0 whose fecha_entrega falls in the range. The return
    ''' condition uses a left join, so items that are not back yet still appear with that column
    ''' empty.
    ''' </summary>
    Private Sub salida_mantos()
        Dim consulta As String
        consulta = "select  tblsalidas_manto_ref.folio as folio,fecha_salida,tblrelacion.clave,linea,tblrelacion.modelo_terminal,no_inventario,descripcion,marca,modelo,serie, or2.nombre_origen destino_mantenimiento,"
        consulta = consulta & " folio_registro,C1.nombre_condicion as Condicion_Salida,C2.nombre_condicion as Condicion_Entrada, "
        ' Dias_con_proveedor counts whole days from fecha_entrega to the current date of the
        ' client, which is written into the SQL when the query is built. An item delivered 10 days
        ' ago shows 10.
        consulta = consulta + " (select top 1 nombre_origen from tblsalidas_manto_ref inner join tblorigenes on idorigenes = iddestino where idref = idrefacciones  order by fecha_salida desc) as Origen,DATEDIFF(day,fecha_entrega," & FechaSQL(Date.Now) & ") as Dias_con_proveedor, tblsalidas_manto_ref.comentarios as comentarios"
        consulta = consulta & ", CONVERT(VARCHAR,(select top 1 nombre_origen from [tbldetalles_guia] inner join [tblnuevaentrada] on idnuevaentrada = identrada  inner join tblorigenes on idorigenes = idorigen where idref = idrefacciones  order by tbldetalles_guia.fecha desc)) as origen "
        consulta = consulta & " , tblreparadores.nombre as Reparador"
        consulta = consulta & " from tblRefacciones "
        consulta = consulta & " inner join tblposiciones on idposiciones = idalmacen "
        consulta = consulta & " left join tblrelacion on idrelacion = idrel "
        consulta = consulta & " inner join tblsalidas_manto_ref on tblsalidas_manto_ref.idref = idRefacciones "
        consulta = consulta & " inner join tblorigenes or2 on or2.idorigenes = tblsalidas_manto_ref.iddestino "
        consulta = consulta & " inner join tblcondiciones C1 on C1.idcondiciones= tblsalidas_manto_ref.idcondicion"
        consulta = consulta & " left join tblcondiciones  C2 on C2.idcondiciones= tblsalidas_manto_ref.idcondicion_regreso"
        consulta = consulta & " left join tblreparadores on idrepara = idreparador"
        consulta = consulta & " where tblsalidas_manto_ref.estado>=0"

        consulta = consulta & " and fecha_entrega>=" & FechaSQLinicio(dti.Value) & " and fecha_entrega<=" & FechaSQLfin(dtf.Value)
        Consultar(consulta)
    End Sub


    ''' <summary>
    ''' Cancelled maintenance exits: only the query built in the second assignment of consulta runs.
    ''' It selects exits with estado -1 whose fecha_cancelacion is in range.
    ''' </summary>
    Private Sub salida_mantos_cancel()
        Dim consulta As String
        consulta = "  select DATEDIFF(day,fecha_entrega," & FechaSQL(Date.Now) & ") as Dias_con_proveedor, or2.nombre_origen destino_mantenimiento,"
        consulta = consulta + " tblrelacion.clave,linea,tblrelacion.modelo_terminal,no_inventario,descripcion,marca,modelo,serie,nombre_condicion, tblPosiciones.nombre as posicion, fecha_salida,folio_registro, "
        consulta = consulta + " (select top 1 nombre_origen from tblsalidas_manto_ref inner join tblorigenes on idorigenes = iddestino where idref = idrefacciones  order by fecha_salida desc) as Origen "

        consulta = consulta + " from tblRefacciones "
        consulta = consulta + " inner join tblcondiciones on idcondiciones= idcondicion"
        consulta = consulta + " inner join tblposiciones on idposiciones = idalmacen "
        consulta = consulta + " left join tblrelacion on idrelacion = idrel "
        consulta = consulta + " inner join tbldetalles_guia on idref = idRefacciones"
        consulta = consulta + " inner join tblorigenes or2 on or2.idorigenes = tblsalidas_manto_ref.iddestino "
        consulta = consulta + " where tblsalidas_manto_ref.estado=-1"
        consulta = consulta + " and fecha_cancelacion>=" & FechaSQLinicio(dti.Value) & " and fecha_cancelacion<=" & FechaSQLfin(dtf.Value)
        ' This assignment replaces everything built above it, so only this text reaches Consultar.
        consulta = "select  tblsalidas_manto_ref.folio as folio,fecha_salida,tblrelacion.clave,linea,tblrelacion.modelo_terminal,no_inventario,descripcion,marca,modelo,serie, or2.nombre_origen destino_mantenimiento,"
        consulta = consulta + " folio_registro,nombre_condicion, "
        consulta = consulta + " (select top 1 nombre_origen from tblsalidas_manto_ref inner join tblorigenes on idorigenes = iddestino where idref = idrefacciones  order by fecha_salida desc) as Origen,DATEDIFF(day,fecha_entrega," & FechaSQL(Date.Now) & ") as Dias_con_proveedor"
        consulta = consulta + " from tblRefacciones "
        consulta = consulta + " inner join tblcondiciones on idcondiciones= idcondicion"
        consulta = consulta + " inner join tblposiciones on idposiciones = idalmacen "
        consulta = consulta + " left join tblrelacion on idrelacion = idrel "
        consulta = consulta + " inner join tblsalidas_manto_ref on tblsalidas_manto_ref.idref = idRefacciones "
        consulta = consulta + " inner join tblorigenes or2 on or2.idorigenes = tblsalidas_manto_ref.iddestino "
        consulta = consulta + " where tblsalidas_manto_ref.estado=-1"
        consulta = consulta + " and fecha_cancelacion>=" & FechaSQLinicio(dti.Value) & " and fecha_cancelacion<=" & FechaSQLfin(dtf.Value)
        Consultar(consulta)
    End Sub

    ''' <summary>
    ''' Requests registered in the range. The nested IIF maps estado 0 to NO STOCK, 1 to ASIGNADA,
    ''' -1 to CANCELADA and any other value to ATENDIDA. Left joins keep requests that have no
    ''' recommended item, with modelo_terminal left empty.
    ''' </summary>
    Private Sub solicitudes()
        Dim consulta As String
        consulta = "  select  tblSolicitudes_Ref.linea,tblrelacion.modelo_terminal,tblSolicitudes_Ref.cant,tblSolicitudes_Ref.descripcion,nombre_origen as Destino,tblSolicitudes_Ref.motivo as Orden,tblSolicitudes_Ref.comentarios,tblSolicitudes_Ref.Folio_Laboratorio,IIF(tblSolicitudes_Ref.estado=0,'NO STOCK',IIF(tblSolicitudes_Ref.estado=1,'ASIGNADA',IIF(tblSolicitudes_Ref.estado=-1,'CANCELADA','ATENDIDA'))) as Estado,tblSolicitudes_Ref.Fecha_Registro, tblSolicitudes_Ref.fecha_Asignacion from tblSolicitudes_Ref inner join tblorigenes on idorigenes = idDestino"
        consulta = consulta + " left join tblRefacciones on tblRefacciones.idRefacciones = tblSolicitudes_Ref.idRef_recomendada "
        consulta = consulta + " left join tblrelacion on tblRefacciones.idrel = tblrelacion.idrelacion "
        consulta = consulta + " where fecha_registro>=" & FechaSQLinicio(dti.Value) & " and fecha_registro<=" & FechaSQLfin(dtf.Value)
        Consultar(consulta)
    End Sub

    ''' <summary>
    ''' Same query as solicitudes, limited to requests with estado -1.
    ''' </summary>
    Private Sub solicitudes_cancel()
        Dim consulta As String
        consulta = "  select  tblSolicitudes_Ref.linea,tblrelacion.modelo_terminal,tblSolicitudes_Ref.cant,tblSolicitudes_Ref.descripcion,nombre_origen as Destino,tblSolicitudes_Ref.motivo as Orden,tblSolicitudes_Ref.comentarios,tblSolicitudes_Ref.Folio_Laboratorio,IIF(tblSolicitudes_Ref.estado=0,'NO STOCK',IIF(tblSolicitudes_Ref.estado=1,'ASIGNADA',IIF(tblSolicitudes_Ref.estado=-1,'CANCELADA','ATENDIDA'))) as Estado,tblSolicitudes_Ref.Fecha_Registro, tblSolicitudes_Ref.fecha_Asignacion from tblSolicitudes_Ref inner join tblorigenes on idorigenes = idDestino"
        consulta = consulta + " left join tblRefacciones on tblRefacciones.idRefacciones = tblSolicitudes_Ref.idRef_recomendada "
        consulta = consulta + " left join tblrelacion on tblRefacciones.idrel = tblrelacion.idrelacion "
        consulta = consulta + " where fecha_registro>=" & FechaSQLinicio(dti.Value) & " and fecha_registro<=" & FechaSQLfin(dtf.Value) & " and tblSolicitudes_Ref.estado=-1"
        Consultar(consulta)
    End Sub

    ''' <summary>
    ''' Exits to rooms in the range. The first half covers inventoried items and reports, from the
    ''' newest assigned request, whether the exit is CANCELADA or ACTIVA. The second half covers
    ''' items listed in tblnoinv, matched to the exit by folio, with N/A or empty text in the
    ''' columns that do not apply.
    ''' </summary>
    Private Sub salida_salas()
        Dim consulta As String
        Dim cons1 As String = ""
        cons1 = ""
        cons1 = cons1 + "   select tblSalidas_salas.folio,fecha as Fecha_Salida,tblrelacion.clave,tblrelacion.linea, tblrelacion.modelo_terminal,
  No_inventario,cantidad,tblrelacion.descripcion,marca,modelo, serie,   nombre_origen as Sala_Salida,   
  tblSolicitudes_ref.motivo  as Orden_Salida,                      
  tblEmpresas_entrega.nombre_empresa_entrega as Empresa_Salida, tblSalidas_salas.guia as Guia_salida,  
  nombre_condicion as Condicion_Salida, 
  (select top 1 nombre_origen from tblsalidas_manto_ref inner join tblorigenes on idorigenes = iddestino 
  where idref = idrefacciones  order by fecha_salida desc) as Origen,   
  (select top 1 folio_registro from tblsalidas_manto_ref inner join tblorigenes on idorigenes = iddestino 
  where idref = idrefacciones order by fecha_salida desc) as Folio_Laboratorio,tblRefacciones.Observaciones as
  Observaciones_Entrada   ,(select top 1 IIF(estado=-1,'CANCELADA','ACTIVA') 
  
  from [tblSolicitudes_ref]   
  inner join tblorigenes on idorigenes = iddestino where idRef_asignada = idrefacciones 
  order by tblSolicitudes_ref.fecha_Asignacion desc) as Estado_Salida  
  from tblRefacciones 
  left join tblrelacion on idrelacion = idrel  inner join tblPosiciones on idposiciones = idalmacen   
  inner join tblSalidas_salas on idrefa = idRefacciones  
  inner join tblCondiciones on idcondiciones = idcondicion_salida 
  inner join tblorigenes on idorigenes = iddestino  
  left join tblSolicitudes_Ref on idSolicitudes_Ref = idsolicitud  
  inner join tblEmpresas_entrega on idEmpresas_entrega = idempresa  "

        cons1 = cons1 & " where fecha>=" & FechaSQLinicio(dti.Value) & " and fecha<=" & FechaSQLfin(dtf.Value)

        cons1 = cons1 + " union all"
        ' cantidad is cast to VARCHAR(10) so that the number lines up with the first half's column
        ' under UNION ALL.
        cons1 = cons1 + " select Folio_n,tblSalidas_salas.fecha as Fecha_Salida,Linea,'','N/A','N/A',CAST(cantidad AS VARCHAR(10)) as cantidad,Descripcion,Marca,Modelo,Serie,'','',"
        cons1 = cons1 + "  tblEmpresas_entrega.nombre_empresa_entrega as Empresa_Salida,tblSalidas_salas.guia as Guia_salida,'N/A','','','',''"
        cons1 = cons1 + " from tblnoinv inner join tblSalidas_salas on folio= Folio_n inner join tblEmpresas_entrega on idEmpresas_entrega = idempresa "

        cons1 = cons1 + " where tblSalidas_salas.fecha>=" & FechaSQLinicio(dti.Value) & " and tblSalidas_salas.fecha<=" & FechaSQLfin(dtf.Value)

        Dim consSalas As String
        consSalas = cons1
        consulta = consSalas
        Consultar(consulta)
    End Sub

    Private Sub cambiosgen()
        Dim consulta As String = ""
        consulta = consulta + "    select tblrelacion.modelo_terminal, NO_inventario,[cambio],[dato_anterior],[dato_nuevo],fecha"
        consulta = consulta + "   from tblRefacciones"
        consulta = consulta + "  inner join tblrelacion on idrelacion = idrel"
        consulta = consulta + "  inner join tblPosiciones on idposiciones = idalmacen"
        consulta = consulta + "  inner join tblCondiciones on idcondiciones = idcondicion"
        consulta = consulta + "  inner join tblLogRefacciones on idrefaccion = idRefacciones"
        consulta = consulta + "  where "

        consulta = consulta + "  fecha>=" & FechaSQLinicio(dti.Value) & " and fecha<=" & FechaSQLfin(dtf.Value)

        Consultar(consulta)
    End Sub

    ''' <summary>
    ''' Runs the report named in ComboBox1 by testing substrings of its text. The tests are
    ''' independent Ifs, so a text that matched several would run several queries and Grid would
    ''' keep the last result. The Button enable flags and ismanto are reset first, then set only by
    ''' the branch that ran.
    ''' </summary>
    Private Sub cmdBusquedaNext_Click(sender As Object, e As EventArgs) Handles cmdBusquedaNext.Click
        folio = ""
        btnmotivo.Visible = False
        Me.Cursor = Cursors.WaitCursor
        Dim viene As String
        Dim cons As String
        cons = ComboBox1.Text
        viene = cons
        ismanto = False
        btnimprimir.Enabled = False
        If viene.Contains("BAJA") Then
            btnimprimir.Enabled = True
            bajas()
        End If
        If viene.Contains("CAMBIOS REL") Then
            cambios()
        End If
        If viene.Contains("CAMBIOS GEN") Then
            cambiosgen()
        End If
        If viene.Contains("ENTRADAS") Then
            entradas()
            btnmotivo.Visible = True
        End If

        If viene.Contains("SALAS") Then
            btnimprimir.Enabled = True
            salida_salas()
        End If

        ' The cancelled test comes before the plain maintenance test because "MANTENIMIENTO
        ' CANCELADAS" also contains "MANTENIMI"; the Else keeps the cancelled report from also
        ' running salida_mantos.
        If viene.Contains("NTENIMIENTO CANCELADAS") Then

            salida_mantos_cancel()
        Else
            If viene.Contains("MANTENIMI") Then
                btnimprimir.Enabled = True
                ismanto = True
                salida_mantos()
            End If
        End If
        ' Same ordering for requests: the cancelled text is tested first, then the request-change
        ' text, and only then the plain request report, since each later substring is contained in
        ' the earlier texts.
        If viene.Contains("TUDES CANCELADAS") Then
            solicitudes_cancel()
        Else
            If viene.Contains("DE SOLICITUDE") Then
                cambiosol()
            Else
                If viene.Contains("SOLICITUDE") Then

                    solicitudes()
                End If
            End If
        End If
        ' The column list is cleared and rebuilt after every report so that cboFiltroColumna
        ' always offers the headers of the table now loaded.
        cboFiltroColumna.Items.Clear()
        lfCargarComboColumnas()
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Fills cboFiltroColumna with one entry per grid column and stores each column's grid index as
    ''' the item data through the VB6 compatibility helper. A header such as "Fecha (dd)" is cut to
    ''' "Fecha", and a column headed "Restringido" is left out.
    ''' </summary>
    Private Sub lfCargarComboColumnas()
        Dim Index As Integer
        Dim ItemIndex As Integer
        Dim Columna As String
        For Index = 0 To Grid.ColumnCount - 1
            Columna = Grid.Columns(Index).HeaderText
            If InStr(Columna, " (") <> 0 Then
                Columna = Microsoft.VisualBasic.Left(Columna, InStr(Columna, " (") - 1)
            End If
            If Columna <> "Restringido" Then
                ItemIndex = cboFiltroColumna.Items.Add(Columna)
                Microsoft.VisualBasic.Compatibility.VB6.Support.SetItemData(cboFiltroColumna, ItemIndex, Index)
            End If

        Next
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Per-tag histories: this and the other builders ending in Consultarh search by the text of
    ''' txttag, trimmed and upper-cased, with single quotes doubled so the value stays inside its
    ''' SQL string literal.
    ''' </summary>
    Private Sub entradash()
        Dim consulta As String = ""
        consulta = "  select idRefacciones,tblrelacion.clave,linea, tblrelacion.modelo_terminal,No_inventario,cantidad,descripcion,marca,modelo,serie,nombre_condicion,nombre as posicion,fecha_entrada,"
        consulta = consulta + " (select top 1 nombre_origen from [tbldetalles_guia] inner join [tblnuevaentrada] on idnuevaentrada = identrada  inner join tblorigenes on idorigenes = idorigen where idref = idrefacciones  order by tbldetalles_guia.fecha desc) as origen,"
        consulta = consulta + " (select top 1 motivo_entrada from [tbldetalles_guia] inner join [tblnuevaentrada] on idnuevaentrada = identrada  inner join tblorigenes on idorigenes = idorigen where idref = idrefacciones  order by tbldetalles_guia.fecha desc) as Orden,"
        consulta = consulta + " (select top 1 aviso_entrada from [tbldetalles_guia] inner join [tblnuevaentrada] on idnuevaentrada = identrada  inner join tblorigenes on idorigenes = idorigen where idref = idrefacciones  order by tbldetalles_guia.fecha desc) as Aviso,"
        consulta = consulta + " (select top 1 iddetalles_guia from [tbldetalles_guia] inner join [tblnuevaentrada] on idnuevaentrada = identrada  inner join tblorigenes on idorigenes = idorigen where idref = idrefacciones  order by tbldetalles_guia.fecha desc) as iddetalles_guia,"
        consulta = consulta + " (select top 1 idnuevaentrada from [tbldetalles_guia] inner join [tblnuevaentrada] on idnuevaentrada = identrada  inner join tblorigenes on idorigenes = idorigen where idref = idrefacciones  order by tbldetalles_guia.fecha desc) as idnuevaentrada from tblRefacciones"
        consulta = consulta + " left join tblrelacion on idrelacion = idrel"
        consulta = consulta + " inner join tblPosiciones on idposiciones = idalmacen"
        consulta = consulta + " inner join tblCondiciones on idcondiciones = idcondicion"
        consulta = consulta + " where No_inventario='" & txttag.Text.Trim.ToUpper.Replace("'", "''") & "'"

        Consultarh(consulta)
    End Sub

    ''' <summary>
    ''' Only the last assignment to consulta, the SALIDA SALA query by tag, is executed; the text
    ''' built before it is replaced.
    ''' </summary>
    Private Sub salida_salash()
        Dim consulta As String
        consulta = " select idRefacciones,tblrelacion.clave,linea, tblrelacion.modelo_terminal,No_inventario,cantidad,descripcion,marca,modelo,"
        consulta = consulta + " serie,nombre_condicion,nombre as posicion,fecha_entrada,fecha as Fecha_Salida, tblSalidas_salas.guia as Guia_salida, tblEmpresas_entrega.nombre_empresa_entrega as Empresa_Salida,nombre_origen as Sala_Salida,"
        consulta = consulta + " (select top 1 nombre_origen from [tbldetalles_guia] inner join [tblnuevaentrada] on idnuevaentrada = identrada  inner join tblorigenes on idorigenes = idorigen where idref = idrefacciones  order by tbldetalles_guia.fecha desc) as origen, "
        consulta = consulta + " (select top 1 motivo_entrada from [tbldetalles_guia] inner join [tblnuevaentrada] on idnuevaentrada = identrada  inner join tblorigenes on idorigenes = idorigen where idref = idrefacciones  order by tbldetalles_guia.fecha desc) as Orden, "
        consulta = consulta + " (select top 1 aviso_entrada from [tbldetalles_guia] inner join [tblnuevaentrada] on idnuevaentrada = identrada  inner join tblorigenes on idorigenes = idorigen where idref = idrefacciones  order by tbldetalles_guia.fecha desc) as Aviso, "
        consulta = consulta + " (select TOP 1 iddetalles_guia from [tbldetalles_guia] inner join [tblnuevaentrada] on idnuevaentrada = identrada  inner join tblorigenes on idorigenes = idorigen where idref = idrefacciones  order by tbldetalles_guia.fecha desc) as iddetalles_guia"
        consulta = consulta + " from tblRefacciones"
        consulta = consulta + " left join tblrelacion on idrelacion = idrel "
        consulta = consulta + " inner join tblPosiciones on idposiciones = idalmacen "
        consulta = consulta + " inner join tblCondiciones on idcondiciones = idcondicion"
        consulta = consulta + " inner join tblSalidas_salas on idrefa = idRefacciones"
        consulta = consulta + " inner join tblorigenes on idorigenes = iddestino"
        consulta = consulta + " inner join tblEmpresas_entrega on idEmpresas_entrega = idempresa"
        consulta = consulta + " where No_inventario='" & txttag.Text.Trim.ToUpper.Replace("'", "''") & "'"

        consulta = "Select  'SALIDA SALA' AS TIPO,tblrelacion.clave,tblrelacion.linea, 
tblrelacion.modelo_terminal,
  No_inventario, cantidad, tblrelacion.descripcion, marca, modelo, serie,   

   nombre_condicion as Condicion_Salida, 
   '' as posicion,fecha_entrada,


        tblSolicitudes_ref.motivo  as Orden_Salida,
     fecha As Fecha_Salida,
     tblSalidas_salas.guia as Guia_salida,
      tblEmpresas_entrega.nombre_empresa_entrega As Empresa_Salida,
  nombre_origen as Sala_Salida  ,
                     'N/A' as Fecha_Salida_Manto,0 as Folio_Manto,'N/A' as Dias_con_proveedor, 'N/A' as Destino_mantenimiento 
          ,'N/A' as [cambio],'N/A' as [dato_anterior],'N/A' as [dato_nuevo],fecha as Fecha_Comun  

  From tblRefacciones 
  Left Join tblrelacion on idrelacion = idrel  inner join tblPosiciones on idposiciones = idalmacen   
  inner Join tblSalidas_salas on idrefa = idRefacciones  
  inner Join tblCondiciones on idcondiciones = idcondicion_salida 
  inner Join tblorigenes on idorigenes = iddestino  
  Left Join tblSolicitudes_Ref on idSolicitudes_Ref = idsolicitud  
  inner Join tblEmpresas_entrega on idEmpresas_entrega = idempresa
  where No_inventario ='" & txttag.Text.Trim.ToUpper.Replace("'", "''") & "'"
        Consultarh(consulta)
    End Sub

    ''' <summary>
    ''' Open maintenance exits (estado 0) of the tagged item. The join through tbldetalles_guia and
    ''' tblnuevaentrada gives one row for each entry guide line of the item combined with each open
    ''' exit.
    ''' </summary>
    Private Sub salida_mantosh()
        Dim consulta As String
        consulta = "  select idrefacciones ,idsalidas_manto_ref,DATEDIFF(day,fecha_entrega," & FechaSQL(Date.Now) & ") as Dias_con_proveedor, or2.nombre_origen destino_mantenimiento,tblorigenes.nombre_origen as Origen,"
        consulta = consulta + " tblrefacciones.idcondicion as idcondicion,tblrelacion.clave, linea, tblrelacion.modelo_terminal,no_inventario,descripcion,marca,modelo,serie,nombre_condicion, tblPosiciones.nombre as posicion, fecha_salida,folio_registro  from tblRefacciones "
        consulta = consulta + " inner join tblcondiciones on idcondiciones= idcondicion"
        consulta = consulta + " inner join tblposiciones on idposiciones = idalmacen "
        consulta = consulta + " left join tblrelacion on idrelacion = idrel "
        consulta = consulta + " inner join tbldetalles_guia on idref = idRefacciones"
        consulta = consulta + " inner join tblnuevaentrada on idnuevaentrada = tbldetalles_guia.identrada"
        consulta = consulta + " inner join tblorigenes on idorigenes = idorigen"
        consulta = consulta + " inner join tblsalidas_manto_ref on tblsalidas_manto_ref.idref = idRefacciones "
        consulta = consulta + " inner join tblorigenes or2 on or2.idorigenes = tblsalidas_manto_ref.iddestino "
        consulta = consulta + " where tblsalidas_manto_ref.estado=0"
        consulta = consulta + " and No_inventario='" & txttag.Text.Trim.ToUpper.Replace("'", "''") & "'"
        Consultarh(consulta)
    End Sub

    ''' <summary>
    ''' Returns the full movement timeline of one tag as seven SELECTs joined with UNION: general
    ''' entries, exits to rooms, maintenance exits, general changes, relation changes, maintenance
    ''' returns and write-offs. Every part yields 26 columns in the same order, ending in
    ''' Fecha_Comun, the date used by the final ORDER BY, so rows from different sources interleave
    ''' chronologically. UNION also drops rows that are identical in all columns.
    ''' </summary>
    Function conagrupa(ByVal tagg As String) As String
        Dim ct As String
        ' Quotes are doubled here, so callers pass the raw tag text.
        tagg = Replace(tagg, "'", "''")
        ct = "  select 'ENTRADA GENERAL' AS TIPO,tblrelacion.clave,linea, tblrelacion.modelo_terminal,No_inventario,tbldetalles_guia.cantidad,descripcion,marca,modelo,serie,Condicion_Entrada AS Condicion_Movimiento,nombre as posicion,tbldetalles_guia.fecha as fecha_entrada,"
        ct = ct + " motivo_entrada,"
        ct = ct + " null as Fecha_Salida, null as Guia_salida, null as Empresa_Salida,null as Sala_Salida,"
        ct = ct + " null as Fecha_Salida_Manto,0 as Folio_Manto,null as Dias_con_proveedor, null as Destino_mantenimiento"
        ct = ct + " ,null as [cambio],null as [dato_anterior],null as [dato_nuevo],tbldetalles_guia.fecha as Fecha_Comun"

        ct = ct + " from tblRefacciones"
        ct = ct + " left join tblrelacion on idrelacion = idrel"
        ct = ct + " inner join tblPosiciones on idposiciones = idalmacen"
        ct = ct + " inner join tblCondiciones on idcondiciones = idcondicion"
        ct = ct + " INNER JOIN tbldetalles_guia on idref = idRefacciones"
        ct = ct + " where No_inventario='" & tagg & "'"


        ct = ct + " UNION "

        ct = ct + " select  'SALIDA SALA' AS TIPO,tblrelacion.clave,tblrelacion.linea, 
tblrelacion.modelo_terminal,
  No_inventario,cantidad,tblrelacion.descripcion,marca,modelo, serie,   

   nombre_condicion as Condicion_Salida, 
   '' as posicion,fecha_entrada,


   tblSolicitudes_ref.motivo  as Orden_Salida, 
     fecha as Fecha_Salida,
	 tblSalidas_salas.guia as Guia_salida,
	  tblEmpresas_entrega.nombre_empresa_entrega as Empresa_Salida,
  nombre_origen as Sala_Salida  ,
                     null as Fecha_Salida_Manto,0 as Folio_Manto,null as Dias_con_proveedor, null as Destino_mantenimiento 
          ,null as [cambio],null as [dato_anterior],null as [dato_nuevo],fecha as Fecha_Comun  

  from tblRefacciones 
  left join tblrelacion on idrelacion = idrel  inner join tblPosiciones on idposiciones = idalmacen   
  inner join tblSalidas_salas on idrefa = idRefacciones  
  inner join tblCondiciones on idcondiciones = idcondicion_salida 
  inner join tblorigenes on idorigenes = iddestino  
  left join tblSolicitudes_Ref on idSolicitudes_Ref = idsolicitud  
  inner join tblEmpresas_entrega on idEmpresas_entrega = idempresa
  where No_inventario='" & tagg & "'"



        ct = ct + " union"
        ct = ct + " select 'SALIDA MANTENIMIENTO' AS TIPO ,"
        ct = ct + " tblrelacion.clave, linea, tblrelacion.modelo_terminal,no_inventario, '1' as cantidad,descripcion,marca,modelo,serie,nombre_condicion, tblPosiciones.nombre as posicion,"
        ct = ct + " fecha_entrada,"
        ct = ct + " 'NA' as Orden, "
        ct = ct + " null as Fecha_Salida, null as Guia_salida, null as Empresa_Salida,null as Sala_Salida,"
        ct = ct + " CONVERT(VARCHAR,fecha_salida) as Fecha_Salida_Manto,folio_registro as Folio_Manto,'0' as Dias_con_proveedor, or2.nombre_origen as Destino_mantenimiento"
        ct = ct + " ,null as [cambio],null as [dato_anterior],null as [dato_nuevo],fecha_salida as Fecha_Comun"
        ct = ct + " from tblRefacciones"
        ct = ct + " inner join tblposiciones on idposiciones = idalmacen "
        ct = ct + " left join tblrelacion on idrelacion = idrel "
        ct = ct + " inner join tblsalidas_manto_ref on tblsalidas_manto_ref.idref = idRefacciones "
        ct = ct + " inner join tblcondiciones on idcondiciones= tblsalidas_manto_ref.idcondicion"
        ct = ct + " inner join tblorigenes or2 on or2.idorigenes = tblsalidas_manto_ref.iddestino "
        ct = ct + " where tblsalidas_manto_ref.estado>=0"
        ct = ct + " and No_inventario='" & tagg & "'"


        ct = ct + " UNION"
        ' Change-log parts have no item detail, so they are padded with empty strings up to the
        ' cambio, dato_anterior and dato_nuevo columns, keeping the positional alignment that
        ' UNION needs.
        ct = ct + " select 'CAMBIOS GENERALES','','','','','','','','','','','','','','','','','','','','','',[cambio],[dato_anterior],[dato_nuevo],fecha AS Fecha_Comun"
        ct = ct + " from tblRefacciones"
        ct = ct + " left join tblrelacion on idrelacion = idrel"
        ct = ct + " inner join tblPosiciones on idposiciones = idalmacen"
        ct = ct + " inner join tblCondiciones on idcondiciones = idcondicion"
        ct = ct + " inner join tblLogRefacciones on idrefaccion = idRefacciones"
        ct = ct + " where "
        ct = ct + " No_inventario='" & tagg & "'"

        ct = ct + " union "
        ct = ct + " select 'CAMBIOS DE RELACION','','','','','','','','','','','','','','','','','','','','','','RELACION' AS [cambio],r2.clave as [dato_anterior],r1.clave as [dato_nuevo],tblconversion.fecha AS Fecha_Comun"

        ct = ct + " from tblRefacciones"
        ct = ct + " inner join tblconversion on idref = idRefacciones"
        ct = ct + " LEFT JOIN tblrelacion r1 on r1.idrelacion = tblconversion.idrel"
        ct = ct + " LEFT JOIN tblrelacion r2 on r2.idrelacion = idrelant"
        ct = ct + " where "
        ct = ct + " No_inventario='" & tagg & "'"


        ct = ct + " union"
        ct = ct + " select 'ENTRADA MANTENIMIENTO' AS TIPO ,"
        ct = ct + " tblrelacion.clave, linea, tblrelacion.modelo_terminal,no_inventario, '1' as cantidad,descripcion,marca,modelo,serie,nombre_condicion, tblPosiciones.nombre as posicion,"
        ct = ct + " fecha_entrada,"
        ct = ct + " 'NA' as Orden, "
        ct = ct + " null as Fecha_Salida, null as Guia_salida, null as Empresa_Salida,null as Sala_Salida,"
        ct = ct + " CONVERT(VARCHAR,fecha_salida) as Fecha_Salida_Manto,folio_registro as Folio_Manto,'0' as Dias_con_proveedor, or2.nombre_origen as Destino_mantenimiento"
        ' Maintenance returns reuse the exit layout, but their timeline date is fecha_regreso and
        ' their condition comes from idcondicion_regreso.
        ct = ct + " ,null as [cambio],null as [dato_anterior],null as [dato_nuevo],fecha_regreso as Fecha_Comun"
        ct = ct + " from tblRefacciones"
        ct = ct + " inner join tblposiciones on idposiciones = idalmacen "
        ct = ct + " left join tblrelacion on idrelacion = idrel "
        ct = ct + " inner join tblsalidas_manto_ref on tblsalidas_manto_ref.idref = idRefacciones "
        ct = ct + " inner join tblcondiciones on idcondiciones= tblsalidas_manto_ref.idcondicion_regreso"
        ct = ct + " inner join tblorigenes or2 on or2.idorigenes = tblsalidas_manto_ref.iddestino "

        ct = ct + " where tblsalidas_manto_ref.estado=2"
        ct = ct + " and No_inventario='" & tagg & "'"

        ct = ct + " union"
        ' Write-off rows are taken through the maintenance-exit join, so only items with at least
        ' one maintenance record appear here. Their date is fecha_baja, and rows with no
        ' fecha_baja are excluded.
        ct = ct + " select 'BAJA' AS TIPO ,"
        ct = ct + " tblrelacion.clave, linea, tblrelacion.modelo_terminal,no_inventario, '1' as cantidad,descripcion,marca,modelo,serie,nombre_condicion, tblPosiciones.nombre as posicion,"
        ct = ct + " fecha_entrada,"
        ct = ct + " acta_baja as Orden, "
        ct = ct + " null as Fecha_Salida, null as Guia_salida, null as Empresa_Salida,null as Sala_Salida,"
        ct = ct + " CONVERT(VARCHAR,fecha_salida) as Fecha_Salida_Manto,folio_registro as Folio_Manto,'0' as Dias_con_proveedor, or2.nombre_origen as Destino_mantenimiento"
        ct = ct + " ,null as [cambio],null as [dato_anterior],null as [dato_nuevo],fecha_baja as Fecha_Comun"
        ct = ct + " from tblRefacciones"
        ct = ct + " inner join tblposiciones on idposiciones = idalmacen "
        ct = ct + " left join tblrelacion on idrelacion = idrel "
        ct = ct + " inner join tblsalidas_manto_ref on tblsalidas_manto_ref.idref = idRefacciones "
        ct = ct + " inner join tblcondiciones on idcondiciones= tblsalidas_manto_ref.idcondicion_regreso"
        ct = ct + " inner join tblorigenes or2 on or2.idorigenes = tblsalidas_manto_ref.iddestino "

        ct = ct + " where "
        ' This ORDER BY sorts the combined result of all the unions by Fecha_Comun.
        ct = ct + " " & " No_inventario='" & tagg & "' AND  fecha_baja is not null ORDER BY Fecha_Comun"
        Return ct
    End Function

    ''' <summary>
    ''' Item replacements within requests in the range: r1 is the item replaced and r2 the new one.
    ''' The responsible user's name comes from a left join, so changes with no matching user still
    ''' appear.
    ''' </summary>
    Private Sub cambiosol()
        Dim consulta As String
        consulta = "  SELECT  tblsolicitudes_ref.motivo as Orden,tblcambiosol.fecha_registro,funNombre_Usuario as Responsable, tblrelacion.linea,tblrelacion.modelo_terminal,r2.no_inventario as Nuevo,r1.no_inventario as Anterior,tblrelacion.descripcion,tblcambiosol.[motivo_cambio]"
        consulta = consulta + " FROM [tblcambiosol] left join tblFuncionarios on funId = iduser inner join tblRefacciones r1 on idrefant = r1.idRefacciones"
        consulta = consulta + " inner join tblRefacciones r2 on idrefnew  = r2.idRefacciones inner join tblrelacion on r1.idrel = idrelacion INNER JOIN tblsolicitudes_ref on idsolicitudes_ref=idsol"
        consulta = consulta + " where tblcambiosol.fecha_registro>=" & FechaSQLinicio(dti.Value) & " and tblcambiosol.fecha_registro<=" & FechaSQLfin(dtf.Value)
        Consultar(consulta)
    End Sub

    ''' <summary>
    ''' Shows the combined timeline in DataGridView1 and puts its SQL in TextBox2.
    ''' </summary>
    Private Sub agrupacionh()
        Dim consulta As String
        Dim ct As String = ""
        ct = conagrupa(txttag.Text.Trim.ToUpper)
        TextBox2.Text = ct
        consulta = ct
        Consultarh(consulta)
    End Sub

    Private Sub cambiosh()
        Dim consulta As String = ""
        consulta = consulta + "    select (IIF(tblconversion.estado=1,'ATENDIDA','NO ATENDIDA')) AS estado,NO_inventario,linea,descripcion,marca,modelo,serie,nombre_condicion,nombre as posicion,cantidad,fecha_entrada,(select nombre_origen from [tbldetalles_guia] inner join [tblnuevaentrada] on idnuevaentrada = identrada  inner join tblorigenes on idorigenes = idorigen where idref = idrefacciones) as origen "
        consulta = consulta + "   from tblRefacciones"
        consulta = consulta + "  left join tblrelacion on idrelacion = idrel"
        consulta = consulta + "  inner join tblPosiciones on idposiciones = idalmacen"
        consulta = consulta + "  inner join tblCondiciones on idcondiciones = idcondicion"
        consulta = consulta + "  inner join tblconversion on idref = idRefacciones"
        consulta = consulta + "  where "
        consulta = consulta + "  No_inventario='" & txttag.Text.Trim.ToUpper.Replace("'", "''") & "'"

        Consultarh(consulta)
    End Sub

    Private Sub cambiosgenh()
        Dim consulta As String = ""
        consulta = consulta + "    select NO_inventario,[cambio],[dato_anterior],[dato_nuevo],fecha"
        consulta = consulta + "   from tblRefacciones"
        consulta = consulta + "  left join tblrelacion on idrelacion = idrel"
        consulta = consulta + "  inner join tblPosiciones on idposiciones = idalmacen"
        consulta = consulta + "  inner join tblCondiciones on idcondiciones = idcondicion"
        consulta = consulta + "  inner join tblLogRefacciones on idrefaccion = idRefacciones"
        consulta = consulta + "  where "
        consulta = consulta + "  No_inventario='" & txttag.Text.Trim.ToUpper.Replace("'", "''") & "'"

        Consultarh(consulta)
    End Sub

    ''' <summary>
    ''' Runs every per-tag history whose key word appears in txthistorico. The Ifs are independent,
    ''' so when several match, DataGridView1 keeps the last one that ran.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If txthistorico.Text.Contains("MOVIMI") Then
            agrupacionh()
        End If
        If txthistorico.Text.Contains("ENTRA") Then
            entradash()
        End If
        If txthistorico.Text.Contains("SALIDAS A SALAS") Then
            salida_salash()
        End If
        If txthistorico.Text.Contains("SALIDAS A MANT") Then
            salida_mantosh()
        End If
        If txthistorico.Text.Contains("CAMBIOS REL") Then
            cambiosh()
        End If
        If txthistorico.Text.Contains("CAMBIOS GEN") Then
            cambiosgenh()
        End If
    End Sub

    ''' <summary>
    ''' Copies the folio, maintenance destination and guide-line id of the row entered. Each read
    ''' has its own Try, because a report that lacks one of these columns throws for that column
    ''' only and leaves the other values intact. iden alone is blanked first; folio and hacia keep
    ''' their previous values when their column is missing.
    ''' </summary>
    Private Sub Grid_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles Grid.RowEnter
        iden = ""
        Try
            folio = Convert.ToString(Grid.Rows(e.RowIndex).Cells("folio").Value)
        Catch ex As Exception

        End Try
        Try
            hacia = Grid.Rows(e.RowIndex).Cells("destino_mantenimiento").Value
        Catch ex As Exception

        End Try
        Try
            iden = Grid.Rows(e.RowIndex).Cells("iddetalles_guia").Value
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Prints the document of the selected folio. The saved setting "formatosws" chooses between
    ''' local printing and sending the data as JSON to a web service and then downloading the file
    ''' it generates. The route depends on the report: maintenance exits use frmAsignarGuiaSalida
    ''' with folio and hacia, write-offs use frmbajaconfirmar, and the remaining printable report,
    ''' exits to rooms, uses frmAsignarguiamov.
    ''' </summary>
    Private Sub btnimprimir_Click(sender As Object, e As EventArgs) Handles btnimprimir.Click
        If Not String.IsNullOrEmpty(folio) Then

            Me.Cursor = Cursors.WaitCursor
            If ismanto Then
                ' GetSetting reads the per-user VB application setting and returns "0" when
                ' nothing is stored. The test is a substring check, so a stored value such as "10"
                ' also takes the local print path.
                If GetSetting("ControldeActivos", "General", "formatosws", "0").Contains("0") Then
                    frmAsignarGuiaSalida.imprimemantofolio(folio, hacia)
                Else
                    Dim jsonData As String = frmAsignarGuiaSalida.GetDataFromSQLServer(folio)
                    If Not String.IsNullOrEmpty(jsonData) Then
                        Dim response As String = frmAsignarGuiaSalida.SendDataToWebService(jsonData)
                        MessageBox.Show(response)
                        ' Only the maintenance route checks the reply for the word "error" before
                        ' downloading; the other two routes download whatever the reply says.
                        If Not response.ToLower().Contains("error") Then
                            DownloadGeneratedFile()
                        End If
                        Console.WriteLine("Respuesta del servidor: " & response)
                    Else
                        Console.WriteLine("No se obtuvieron datos de la base de datos.")
                    End If


                End If
            Else
                If ComboBox1.Text.Contains("BAJA") Then
                    If GetSetting("ControldeActivos", "General", "formatosws", "0").Contains("0") Then
                        frmbajaconfirmar.imprimebaja(folio)
                    Else
                        Dim jsonData As String = frmbajaconfirmar.GetDataFromSQLServer(folio)
                        If Not String.IsNullOrEmpty(jsonData) Then
                            Dim response As String = frmbajaconfirmar.SendDataToWebService(jsonData)
                            MessageBox.Show(response)
                            DownloadGeneratedFile()
                            Console.WriteLine("Respuesta del servidor: " & response)
                        Else
                            Console.WriteLine("No se obtuvieron datos de la base de datos.")
                        End If

                    End If
                Else
                    If GetSetting("ControldeActivos", "General", "formatosws", "0").Contains("0") Then
                        frmAsignarguiamov.imprimesalida(folio)
                    Else
                        Dim jsonData As String = frmAsignarguiamov.GetDataFromSQLServer(folio)
                        If Not String.IsNullOrEmpty(jsonData) Then
                            Dim response As String = frmAsignarguiamov.SendDataToWebService(jsonData)
                            MessageBox.Show(response)
                            DownloadGeneratedFile()
                            Console.WriteLine("Respuesta del servidor: " & response)
                        Else
                            Console.WriteLine("No se obtuvieron datos de la base de datos.")
                        End If

                    End If

                End If
            End If

            Me.Cursor = Cursors.Default
        Else
            MessageBox.Show("Seleccione nuevamente el folio a imprimir")
        End If

    End Sub

    ''' <summary>
    ''' Downloads the generated workbook with a blocking HttpClient GET, writes it over a fixed
    ''' local path and opens it. It returns False on a non-success status or on any exception, such
    ''' as the file being locked, and reports the cause only to the console; callers here ignore the
    ''' result.
    ''' </summary>
    Public Function DownloadGeneratedFile() As Boolean
        Dim url As String = "http://reportes.example/refacciones/descargar.php?download=true"
        Dim path As String = "C:\ControlActivos\inventario.xlsx"

        Try
            Using client As New System.Net.Http.HttpClient()
                Dim response = client.GetAsync(url).Result
                If response.IsSuccessStatusCode Then
                    Dim content = response.Content.ReadAsByteArrayAsync().Result
                    File.WriteAllBytes(path, content)
                    Console.WriteLine("Archivo descargado en: " & path)
                    OpenExcelFile(path)
                    Return True
                Else
                    Console.WriteLine("Error al descargar el archivo: " & response.StatusCode.ToString())
                    Return False
                End If
            End Using
        Catch ex As Exception
            Console.WriteLine("Error en la descarga: " & ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' UseShellExecute True makes Process.Start open the file with the program registered for its
    ''' extension instead of trying to run it as an executable.
    ''' </summary>
    Public Sub OpenExcelFile(filePath As String)
        Try
            If File.Exists(filePath) Then
                Dim processStartInfo As New ProcessStartInfo(filePath) With {
                .UseShellExecute = True
            }
                Process.Start(processStartInfo)
            Else
                Console.WriteLine("El archivo no existe en la ruta especificada.")
            End If
        Catch ex As Exception
            Console.WriteLine("Error al abrir el archivo: " & ex.Message)
        End Try
    End Sub

    Private Sub ToolStripSeparator1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripSeparator1.Click

    End Sub

    Private Sub frmreportesrefa_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Filters the loaded report without querying again. Text shorter than 2 characters becomes a
    ''' LIKE search on no_inventario; an empty box gives '%%', which shows every row with a non-null
    ''' inventory number.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click

        Dim filtro As String = ""
        If txtBusqueda.Text.Length < 2 Then
            filtro = "no_inventario  like '%" & txtBusqueda.Text.Replace("'", "''") & "%'"
            Try
                busca.Filter = filtro
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
            Grid.Refresh()
            lbltot.Text = "Total: " & Val(Grid.Rows.Count - 1).ToString
            Exit Sub
        End If
        If cboFiltroColumna.Text.ToUpper.Contains("FOL") And ComboBox1.Text.ToUpper.Contains("MANT") Then

            filtro = cboFiltroColumna.Text & " = " & txtBusqueda.Text & ""
        Else
            filtro = cboFiltroColumna.Text & " = " & txtBusqueda.Text & ""
        End If


        ' The unquoted comparison is tried first so that numeric columns compare as numbers. For
        ' example, "folio = 125" works, but "folio = ABC" fails because ABC is read as a column
        ' name, so the Catch retries with "folio = 'ABC'" and the quotes inside the text doubled.
        Try
            filtro = cboFiltroColumna.Text & " = " & txtBusqueda.Text & ""
            busca.Filter = filtro
        Catch ex As Exception
            filtro = cboFiltroColumna.Text & " = '" & txtBusqueda.Text.Replace("'", "''") & "'"
            busca.Filter = filtro
        End Try
        Try
            Grid.Refresh()
        Catch ex As Exception
            filtro = cboFiltroColumna.Text & " = " & txtBusqueda.Text & ""
        End Try

        Grid.Refresh()

        ' Rows.Count - 1 leaves out the new-row placeholder in the filtered total.
        lbltot.Text = "Total: " & Val(Grid.Rows.Count - 1).ToString

    End Sub

    ''' <summary>
    ''' Clicking any cell puts that column's header into cboFiltroColumna, so the next filter
    ''' applies to it. A click on the row-header column has index -1; the lookup then throws and is
    ''' ignored.
    ''' </summary>
    Private Sub Grid_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles Grid.CellClick
        Try
            Dim mm As String = ""
            mm = sender.columns(e.ColumnIndex).headercell.value
            colsel = mm
            cboFiltroColumna.Text = colsel
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' This handler and ToolStripButton3_Click_1 both handle ToolStripButton3.Click; this one has
    ''' an empty body.
    ''' </summary>
    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click

    End Sub


    ''' <summary>
    ''' Pressing Enter (character 13) applies the same column = value filter as Button4, including
    ''' the retry with a quoted value, but without the short-text inventory-number search.
    ''' </summary>
    Private Sub txtBusqueda_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtBusqueda.KeyPress
        If e.KeyChar = Chr(13) Then
            Dim filtro As String = ""
            If cboFiltroColumna.Text.ToUpper.Contains("FOL") And ComboBox1.Text.ToUpper.Contains("MANT") Then

                filtro = cboFiltroColumna.Text & " = " & txtBusqueda.Text & ""
            Else
                filtro = cboFiltroColumna.Text & " = " & txtBusqueda.Text & ""
            End If


            Try
                filtro = cboFiltroColumna.Text & " = " & txtBusqueda.Text & ""
                busca.Filter = filtro
            Catch ex As Exception
                filtro = cboFiltroColumna.Text & " = '" & txtBusqueda.Text.Replace("'", "''") & "'"
                busca.Filter = filtro
            End Try
            Try
                Grid.Refresh()
            Catch ex As Exception
                filtro = cboFiltroColumna.Text & " = " & txtBusqueda.Text & ""
            End Try

            Grid.Refresh()

            lbltot.Text = "Total: " & Val(Grid.Rows.Count - 1).ToString
        End If
    End Sub

    Private Sub ToolStripButton3_Click_1(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        Me.Cursor = Cursors.WaitCursor
        Try

            ' Filtering descripcion with '%%' shows every row whose descripcion is not null. A
            ' report without a descripcion column makes the filter throw, and the error text is
            ' shown.
            busca.Filter = "descripcion like '%%'"

            Grid.Refresh()
            ' Unlike the other totals, this one uses Rows.Count without subtracting the new-row
            ' placeholder.
            lbltot.Text = "Total: " & Val(Grid.Rows.Count).ToString
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        End Try

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Opens frmmotivo as an MDI child of frmPrincipalEx for the guide line of the selected entry
    ''' row. iden must be set before Show, and the form refuses to open while no row with an
    ''' iddetalles_guia value has been entered.
    ''' </summary>
    Private Sub btnmotivo_Click(sender As Object, e As EventArgs) Handles btnmotivo.Click
        If Not String.IsNullOrEmpty(iden) Then
            With frmmotivo
                .iden = iden
                .MdiParent = frmPrincipalEx
                .StartPosition = FormStartPosition.CenterScreen
                .Show()
            End With
        Else
            MessageBox.Show("Seleccione nuevamente el dato de la lista")

        End If
    End Sub
End Class
