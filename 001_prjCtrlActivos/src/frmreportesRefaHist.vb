' Runs report queries against SQL Server and shows the results in two grids. Date-range reports
' picked in ComboBox1 go to Grid, and per-inventory-number histories picked in txthistorico go to
' DataGridView1. cmdBusquedaNext_Click and Button1_Click choose builder methods by substrings of
' those texts; the builders concatenate SQL and pass it to Consultar or Consultarh, which fill a
' DataSet through a SqlDataAdapter. After a Grid report, the filter-column combo is rebuilt from
' the headers, and user filters go through the busca BindingSource over the same table. Entering a
' Grid row stores folio, hacia and iden for the print and motivo buttons, and conteobuscar carries
' the text-search position between clicks.
Imports System.Data.SqlClient
Imports System.IO
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Public Class frmreportesRefaHist
    ''' <summary>
    ''' Target path of the spreadsheet export. tsbExportarListado_Click sets it, and ExportToExcel
    ''' opens it. ExportToExcel therefore depends on that handler running first.
    ''' </summary>
    Dim Flnm As String
    Private Sub tsbSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Exports Grid in three steps: remove the old file, write a new one only when Grid holds real
    ''' data, then open the path with its associated program. The open step runs even when nothing
    ''' was written, and its failure is silently ignored.
    ''' </summary>
    Private Sub tsbExportarListado_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbExportarListado.Click
        Me.Cursor = Cursors.WaitCursor
        Flnm = "C:\ControlActivos\CONSULTA.xls"
        Try
            ' Deleting first is what detects a file still open in another program: Delete throws,
            ' the user is asked to close it, the cursor is restored and the export is abandoned
            ' before any writing starts.
            If File.Exists(Flnm) Then File.Delete(Flnm)
        Catch ex As Exception
            MessageBox.Show("Cierre el documento CONSULTA antes de volver a generar", "TortebexTrack")
            Me.Cursor = Cursors.Arrow
            Return
        End Try
        ' The second test skips a grid whose only row is the new-row placeholder. For example, a
        ' report that returned no rows still shows RowCount = 1 with Rows(0).IsNewRow True, so
        ' nothing is exported.
        If Grid.RowCount > 0 AndAlso Not (Grid.RowCount = 1 AndAlso Grid.Rows(0).IsNewRow) Then ExportToExcel(Grid)
        Try
            ' The path is opened through the shell, so the program associated with .xls is used.
            ' When no file exists, for example because the grid was empty, the exception is caught
            ' and nothing happens.
            Process.Start("C:\ControlActivos\CONSULTA.xls")
        Catch ex As Exception

        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Writes the grid as XML Spreadsheet markup line by line. The sequence is the workbook header,
    ''' three named styles, one header row built from column HeaderText, then one row per grid row
    ''' with every value typed as String. The False argument makes the writer overwrite Flnm rather
    ''' than append to it.
    ''' </summary>
    Public Sub ExportToExcel(ByVal DGV As DataGridView)
        Dim Writer As New StreamWriter(Flnm, False)
        ' Write the workbook and worksheet to the file

        Writer.WriteLine("<?xml version=""1.0""?>")
        Writer.WriteLine("<?mso-application progid=""Excel.Sheet""?>")
        Writer.WriteLine("<Workbook xmlns=""urn:schemas-microsoft-com:office:spreadsheet"" xmlns:ss=""urn:schemas-microsoft-com:office:spreadsheet"">")

        ' Write Styles
        Writer.WriteLine("    <Styles>")
        ' Three style IDs are referenced further down. hdr (centered, bold, bordered) is used on
        ' header cells, ksg on every Row element, and isi (all four borders, size 10) on data
        ' cells.
        Writer.WriteLine("        <Style ss:ID=""hdr"">")
        Writer.WriteLine("            <Alignment ss:Horizontal=""Center""/>")
        Writer.WriteLine("            <Borders>")
        Writer.WriteLine("                <Border ss:Position=""Left"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        Writer.WriteLine("                <Border ss:Position=""Right"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        Writer.WriteLine("                <Border ss:Position=""Top"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        Writer.WriteLine("            </Borders>")
        Writer.WriteLine("            <Font ss:FontName=""Calibri"" ss:Size=""11"" ss:Bold=""1""/>")
        Writer.WriteLine("        </Style>")
        Writer.WriteLine("        <Style ss:ID=""ksg"">")
        Writer.WriteLine("            <Alignment ss:Vertical=""Bottom""/>")
        Writer.WriteLine("            <Borders/>")
        Writer.WriteLine("            <Font ss:FontName=""Calibri""/>")
        Writer.WriteLine("        </Style>")
        Writer.WriteLine("        <Style ss:ID=""isi"">")
        Writer.WriteLine("            <Borders>")
        Writer.WriteLine("                <Border ss:Position=""Bottom"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        Writer.WriteLine("                <Border ss:Position=""Left"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        Writer.WriteLine("                <Border ss:Position=""Right"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        Writer.WriteLine("                <Border ss:Position=""Top"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        Writer.WriteLine("            </Borders>")
        Writer.WriteLine("            <Font ss:FontName=""Calibri"" ss:Size=""10""/>")
        Writer.WriteLine("        </Style>")
        Writer.WriteLine("    </Styles>")

        ' Start the worksheet
        Writer.WriteLine("    <Worksheet ss:Name=""Reporte"">")
        Writer.WriteLine("        <Table>")

        ' Set the column widths
        Writer.WriteLine("            <Column ss:Width=""100""/>")
        Writer.WriteLine("            <Column ss:Width=""100""/>")
        Writer.WriteLine("            <Column ss:Width=""100""/>")
        Writer.WriteLine("            <Column ss:Width=""100""/>")
        Writer.WriteLine("            <Column ss:Width=""100""/>")

        ' Write the columns name header row
        Writer.WriteLine("            <Row ss:StyleID=""ksg"">")
        ' One Cell per entry in DGV.Columns, in collection order. DoEvents inside the loops lets
        ' the form repaint and process other events while a large grid is written.
        For col As Integer = 0 To DGV.Columns.Count - 1

            Application.DoEvents()
            Writer.WriteLine("            <Cell ss:StyleID=""hdr"">")
            Writer.WriteLine("                <Data ss:Type=""String"">{0}</Data>", DGV.Columns(col).HeaderText)
            Writer.WriteLine("            </Cell>")
        Next
        Writer.WriteLine("            </Row>")

        ' Write the regular rows of data
        For row As Integer = 0 To DGV.RowCount - 2
            Application.DoEvents()
            Writer.WriteLine("        <Row ss:StyleID=""ksg"" ss:utoFitHeight =""0"">")
            For col As Integer = 0 To DGV.Columns.Count - 1
                Application.DoEvents()
                Writer.WriteLine("        <Cell ss:StyleID=""isi"">")
                ' SecurityElement.Escape replaces XML-special characters such as & and < so the
                ' markup stays well formed. Bound values that are DBNull turn into empty strings
                ' through ToString.
                Writer.WriteLine("            <Data ss:Type=""String"">{0}</Data>", System.Security.SecurityElement.Escape(DGV.Item(col, row).Value.ToString.Trim))
                Writer.WriteLine("        </Cell>")
            Next
            Writer.WriteLine("        </Row>")
        Next

        ' Write the ending tags
        Writer.WriteLine("        </Table>")
        Writer.WriteLine("    </Worksheet>")
        Writer.WriteLine("</Workbook>")

        ' Clean up
        Writer.Close()
        Writer = Nothing
    End Sub

    ''' <summary>
    ''' Which match the text search currently points at, counted from 1. Button2 increments it,
    ''' Button3 decrements it, and any edit to txtBusquedagrid resets it to 0.
    ''' </summary>
    Dim conteobuscar As Integer = 0
    ''' <summary>
    ''' Forward search. It bumps conteobuscar, then scans column by column (all rows of column 0,
    ''' then column 1, and so on), counting cells whose upper-cased text contains the upper-cased,
    ''' trimmed search text, and selects the match whose count equals conteobuscar. If the scan ends
    ''' first, the counter is stepped back so it stays on the last match. For example, with 3
    ''' matches it goes 3 to 4, finds nothing, returns to 3 and reports the end.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        conteobuscar += 1

        If txtBusquedagrid.Text.Length > 0 Then
            Try
                ' FilasQGrid is Rows.Count - 1, and the inner loop ends at FilasQGrid - 1, so the
                ' last row (the new-row entry) is never scanned. With Rows.Count = 10, rows 0 to 8
                ' are searched.
                Dim FilasQGrid As Integer = Grid.Rows.Count - 1
                Dim ColQGrid As Integer = Grid.ColumnCount - 1
                Dim cont As Integer = 0, CR As Integer = 0, CC As Integer = 0
                Dim Busqueda As String = txtBusquedagrid.Text.ToUpper.Trim
                For CC = 0 To ColQGrid
                    For CR = 0 To FilasQGrid - 1
                        ' Per-cell guard: a cell whose Value is Nothing throws on ToString. That
                        ' cell is skipped without counting, and the scan goes on.
                        Try
                            If Grid.Rows(CR).Cells(CC).Value.ToString.ToUpper.Contains(Busqueda) Then
                                cont += 1
                                If cont = conteobuscar Then
                                    Grid.CurrentCell = Grid.Rows(CR).Cells(CC)
                                    Return
                                End If
                            End If
                        Catch ex As Exception

                        End Try
                    Next
                Next

                conteobuscar -= 1
                MessageBox.Show("Ha terminado la búsqueda")
            Catch ex As Exception

            End Try
        Else
            MessageBox.Show("Escriba el dato de búsqueda")
        End If
    End Sub

    ''' <summary>
    ''' Clearing conteobuscar makes the next forward click start again from the first match of the
    ''' new text. When the text contains the literal in the condition, TextBox1 is shown; Consultar
    ''' writes the last query text into that box.
    ''' </summary>
    Private Sub txtBusquedagrid_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBusquedagrid.TextChanged
        If txtBusquedagrid.Text.Contains("120388") Then TextBox1.Visible = True
        conteobuscar = 0
    End Sub

    

    ''' <summary>
    ''' Backward search. It decrements conteobuscar and rescans from the start for that match
    ''' number. Since cont is at least 1 on any match, a counter that drops to 0 matches nothing;
    ''' the scan then ends, the counter stays 0 and the end is reported. For example, the counter
    ''' goes 2 to 1 and selects the first match; on the next click it goes 1 to 0 and ends.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        conteobuscar -= 1
        If conteobuscar < 0 Then
            MessageBox.Show("Ha terminado la búsqueda")
            conteobuscar = 0
            Return
        End If
        If txtBusquedagrid.Text.Length > 0 Then
            Try
                Dim FilasQGrid As Integer = Grid.Rows.Count - 1
                Dim ColQGrid As Integer = Grid.ColumnCount - 1
                Dim cont As Integer = 0, CR As Integer = 0, CC As Integer = 0
                Dim Busqueda As String = txtBusquedagrid.Text.ToUpper.Trim
                For CC = 0 To ColQGrid
                    For CR = 0 To FilasQGrid - 1
                        Try
                            If Grid.Rows(CR).Cells(CC).Value.ToString.ToUpper.Contains(Busqueda) Then
                                cont += 1
                                If cont = conteobuscar Then
                                    Grid.CurrentCell = Grid.Rows(CR).Cells(CC)
                                    Return
                                End If
                            End If
                        Catch ex As Exception

                        End Try
                    Next
                Next

                conteobuscar = 0
                MessageBox.Show("Ha terminado la búsqueda")
            Catch ex As Exception

            End Try
        Else
            MessageBox.Show("Escriba el dato de búsqueda")
        End If

    End Sub

    ''' <summary>
    ''' Decommissioned-item report, built as two branches joined by UNION ALL. Both keep estado_ref
    ''' = 10 with fecha_baja inside the chosen dates. Serialized relations (llevaserie = 1) give one
    ''' row per item, with Qty 1 and details of the item's most recent maintenance exit.
    ''' Non-serialized ones are grouped and counted. The query text is also shown in TextBox2.
    ''' </summary>
    Private Sub bajas()
        Dim consulta As String = "  select (select max(folio) from  tblSalidas_salas where idrefa  = idrefacciones ) as folio, 1 as Qty,tblrelacion.clave,linea,tblrelacion.modelo_terminal,NO_inventario,descripcion,marca,modelo,serie"
        ' Each of these correlated TOP 1 subqueries reads the same latest tblsalidas_manto_ref row
        ' for the item, ordered by fecha_salida descending. An item with no maintenance exit gets
        ' NULL in these columns.
        consulta += " ,(select top 1 nombre_origen from tblsalidas_manto_ref inner join tblorigenes on idorigenes = iddestino where idref = idrefacciones  order by fecha_salida desc) as Origen "
        consulta += " ,(select top 1 Fecha_Salida from tblsalidas_manto_ref inner join tblorigenes on idorigenes = iddestino where idref = idrefacciones  order by fecha_salida desc) as Fecha_Salida_Almacen "
        consulta += " ,(select top 1 Fecha_Entrega from tblsalidas_manto_ref inner join tblorigenes on idorigenes = iddestino where idref = idrefacciones  order by fecha_salida desc) as Fecha_Devolucion "
        consulta += " ,(select top 1 comentarios_recepcion from tblsalidas_manto_ref inner join tblorigenes on idorigenes = iddestino where idref = idrefacciones  order by fecha_salida desc) as Comentarios_Recepcion "
        consulta += "  "
        consulta += " ,(select top 1 folio_registro from tblsalidas_manto_ref inner join tblorigenes on idorigenes = iddestino where idref = idrefacciones  order by fecha_salida desc) as Folio_laboratorio "
        consulta += " ,detalles_baja AS Detalles_baja,acta_baja as ACTA,fecha_baja as Fecha_de_Baja,fecha_entrada from tblRefacciones"
        consulta += " left join tblrelacion on idrelacion = idrel"
        consulta += " inner join tblPosiciones on idposiciones = idalmacen"
        consulta += " inner join tblPasillos on idpasillos = idpasillo"
        consulta += " inner join tblCondiciones on idcondiciones = idcondicion where estado_ref=10"
        ' The date bounds are whatever FechaSQLinicio and FechaSQLfin return, pasted into the SQL
        ' text. Both comparisons are inclusive.
        consulta += " and fecha_baja>=" & FechaSQLinicio(dti.Value) & " and fecha_baja<=" & FechaSQLfin(dtf.Value) & " and tblrelacion.llevaserie = 1"
        consulta += " UNION ALL "
        ' The grouped branch has no single item id, so its folio is looked up by matching the
        ' decommission record (acta_baja) against tblSalidas_salas.motivo. Its empty literals hold
        ' the places of the first branch's per-item columns, and UNION ALL takes column names from
        ' the first branch.
        consulta += " select (select max(folio) from  tblSalidas_salas where acta_baja  = tblSalidas_salas.motivo ) as folio,count(*) as total,tblrelacion.clave,linea,tblrelacion.modelo_terminal,'',descripcion,marca,modelo," & vbCrLf & _
        vbTab & "'' ," & vbCrLf & _
        vbTab & "'' as Origen  ," & vbCrLf & _
        vbTab & "'' as Fecha_Salida_Almacen  ," & vbCrLf & _
        vbTab & "'' as Fecha_Devolucion  ," & vbCrLf & _
        vbTab & "'' as Comentarios_Recepcion    ," & vbCrLf & _
        vbTab & "'' as Folio_laboratorio , detalles_baja AS Detalles_baja," & _
        "acta_baja as ACTA,fecha_baja as Fecha_de_Baja,fecha_entrada"
        consulta += "  from tblRefacciones"
        consulta += " left join tblrelacion on idrelacion = idrel"
        consulta += " inner join tblPosiciones on idposiciones = idalmacen"
        consulta += " inner join tblPasillos on idpasillos = idpasillo"
        consulta += " inner join tblCondiciones on idcondiciones = idcondicion where estado_ref=10"
        consulta += " and fecha_baja>=" & FechaSQLinicio(dti.Value) & " and fecha_baja<=" & FechaSQLfin(dtf.Value) & " and tblrelacion.llevaserie = 0"
        ' Every non-aggregated column in the second branch's select list must appear in this GROUP
        ' BY. A column added to that list has to be added here as well, or SQL Server rejects the
        ' query.
        consulta += " GROUP BY tblrelacion.clave,linea,tblrelacion.modelo_terminal,descripcion,marca,modelo" & vbCrLf & _
        vbTab & ",detalles_baja ,acta_baja ,fecha_baja ,fecha_entrada"

        TextBox2.Text = consulta
        Consultar(consulta)
    End Sub
    ''' <summary>
    ''' History counterpart of Consultar. It binds DataGridView1 instead of Grid and touches neither
    ''' busca nor TextBox1. When Fill fails, the error text is shown, the grid keeps its previous
    ''' source, and the total label is still refreshed.
    ''' </summary>
    Sub Consultarh(ByVal consulta As String)
        Dim auxAcceso As New AccesoBD
        Dim cadcon As String = ""
        Dim sql As String = ""
        sql = consulta
        cadcon = auxAcceso.Cadena
        Dim da As New SqlDataAdapter(sql, cadcon)
        Dim ds As New DataSet
        Try
            da.Fill(ds, "tabla1")
            da.Dispose()
            DataGridView1.DataSource = ds.Tables(0)
        Catch ex As Exception
            da.Dispose()
            MessageBox.Show(ex.Message)
        End Try
        Try
            ' The total subtracts one for the grid's new-row entry. For example, Rows.Count = 8
            ' displays "Total: 7".
            lbltot.Text = "Total: " & Val(DataGridView1.Rows.Count - 1).ToString
        Catch EX As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Bound to the table of the latest Consultar result. The filter handlers set their expressions
    ''' on it, so its Filter must be rebuilt whenever a new report replaces the table.
    ''' </summary>
    Dim busca As New BindingSource
    ''' <summary>
    ''' Runs a report query and binds the result to Grid and to busca. The query text is copied into
    ''' TextBox1 first. The adapter opens and closes its own connection, using the connection string
    ''' from AccesoBD.Cadena, and is disposed on both paths.
    ''' </summary>
    Sub Consultar(ByVal consulta As String)
        TextBox1.Text = consulta
        Dim auxAcceso As New AccesoBD
        Dim cadcon As String = ""
        Dim sql As String = ""
        sql = consulta
        cadcon = auxAcceso.Cadena
        Dim da As New SqlDataAdapter(sql, cadcon)
        Dim ds As New DataSet
        Try
            da.Fill(ds, "tabla1")
            da.Dispose()
            Grid.DataSource = Nothing
            Grid.DataSource = ds.Tables(0)
            busca.DataSource = ds.Tables(0)
        Catch ex As Exception
            da.Dispose()
            MessageBox.Show(ex.Message)
        End Try
        Try
            lbltot.Text = "Total: " & Val(Grid.Rows.Count - 1).ToString
        Catch EX As Exception

        End Try
    End Sub
    Private Sub cambios()
        Dim sql As String = ""
        sql += "    select (IIF(tblconversion.estado=1,'ATENDIDA','NO ATENDIDA')) AS estado,linea,tblrelacion.modelo_terminal,NO_inventario,cantidad,descripcion,marca,modelo,serie,nombre_condicion,nombre as posicion,fecha_entrada,(select nombre_origen from [tbldetalles_guia] inner join [tblnuevaentrada] on idnuevaentrada = identrada  inner join tblorigenes on idorigenes = idorigen where idref = idrefacciones) as origen "
        sql += "  from tblRefacciones"
        sql += "  inner join tblrelacion on idrelacion = idrel"
        sql += "  inner join tblPosiciones on idposiciones = idalmacen"
        sql += "  inner join tblCondiciones on idcondiciones = idcondicion"
        sql += "  inner join tblconversion on idref = idRefacciones"
        sql += "  where "
        sql += "  tblconversion.fecha >=" & FechaSQLinicio(dti.Value) & " and tblconversion.fecha <=" & FechaSQLfin(dtf.Value)
        Dim sql1 As String = ""

        ' Relation-change report. tblrelacion is joined twice: r1 is the new relation from
        ' tblconversion.idrel, and r2 is the previous one from idrelant. Both are inner joins, so
        ' a conversion missing either relation produces no row.
        sql1 += " select 'CAMBIOS DE RELACION' AS TIPO, no_inventario,r2.clave as [dato_anterior],r1.clave as [dato_nuevo],tblconversion.fecha AS Fecha_Registro, r1.modelo_terminal"
        sql1 += " from tblRefacciones"
        sql1 += " inner join tblconversion on idref = idRefacciones"
        sql1 += " INNER JOIN tblrelacion r1 on r1.idrelacion = tblconversion.idrel"
        sql1 += " INNER JOIN tblrelacion r2 on r2.idrelacion = idrelant"
        sql1 += " where  tblconversion.fecha >=" & FechaSQLinicio(dti.Value) & " and tblconversion.fecha <=" & FechaSQLfin(dtf.Value)
        Consultar(sql1)
    End Sub
    Sub entradas()
        Dim consulta As String = "  select tblrelacion.clave,linea,tblrelacion.modelo_terminal,tbldetalles_guia.cantidad,descripcion,marca,modelo,serie,nombre_condicion as Condicion_Actual,Condicion_Entrada,estado as observaciones,nombre as posicion,tbldetalles_guia.fecha as fecha_entrada,tblRefacciones.aviso,"
        consulta += " (select top 1 nombre_origen from [tbldetalles_guia] inner join [tblnuevaentrada] on idnuevaentrada = identrada  inner join tblorigenes on idorigenes = idorigen where idref = idrefacciones  order by tbldetalles_guia.fecha desc) as origen,"
        consulta += " (select top 1 motivo_entrada from [tbldetalles_guia] inner join [tblnuevaentrada] on idnuevaentrada = identrada  inner join tblorigenes on idorigenes = idorigen where idref = idrefacciones  order by tbldetalles_guia.fecha desc) as Orden,"
        consulta += " (select top 1 aviso_entrada from [tbldetalles_guia] inner join [tblnuevaentrada] on idnuevaentrada = identrada  inner join tblorigenes on idorigenes = idorigen where idref = idrefacciones  order by tbldetalles_guia.fecha desc) as Aviso,"

        consulta += " (select top 1 idnuevaentrada from [tbldetalles_guia] inner join [tblnuevaentrada] on idnuevaentrada = identrada  inner join tblorigenes on idorigenes = idorigen where idref = idrefacciones  order by tbldetalles_guia.fecha desc) as idnuevaentrada from tblRefacciones"
        consulta += " left join tblrelacion on idrelacion = idrel"
        consulta += " inner join tblPosiciones on idposiciones = idalmacen"
        consulta += " inner join tblCondiciones on idcondiciones = idcondicion"
        consulta += " INNER JOIN tbldetalles_guia on idref = idRefacciones"
        consulta += " where estado_ref=0"
        consulta = ""
        Dim aumsql As String = " (select top 1 idnuevaentrada from [tbldetalles_guia] inner join [tblnuevaentrada] on idnuevaentrada = identrada  inner join tblorigenes on idorigenes = idorigen where idref = idrefacciones  order by tbldetalles_guia.fecha desc) as idnuevaentrada"
        consulta = "  select 'ENTRADA GENERAL' AS TIPO ," & aumsql & ", tbldetalles_guia.fecha as fecha_entrada,tblrelacion.clave,linea, tblrelacion.modelo_terminal,No_inventario,tbldetalles_guia.cantidad,"
        consulta += " (select top 1 nombre_origen from [tbldetalles_guia] inner join [tblnuevaentrada] on idnuevaentrada = identrada  inner join tblorigenes on idorigenes = idorigen where idref = idrefacciones  order by tbldetalles_guia.fecha desc) as origen,"
        consulta += " descripcion,marca,modelo,serie,"
        consulta += " motivo_entrada  as Orden,"
        consulta += " nombre_condicion as Condicion_Actual,Condicion_Entrada,tblRefacciones.estado as observaciones,nombre as posicion,"
        consulta += " (select top 1 aviso_entrada from [tbldetalles_guia] inner join [tblnuevaentrada] on idnuevaentrada = identrada  inner join tblorigenes on idorigenes = idorigen where idref = idrefacciones  order by tbldetalles_guia.fecha desc) as Aviso"
        consulta += " ,(select top 1 tblnuevaentrada.guia from [tbldetalles_guia] inner join [tblnuevaentrada] on idnuevaentrada = identrada  inner join tblorigenes on idorigenes = idorigen where idref = idrefacciones  order by tbldetalles_guia.fecha desc) as Guia"
        consulta += " ,(select top 1 nombre_empresa_entrega from [tbldetalles_guia] inner join [tblnuevaentrada] on idnuevaentrada = identrada  inner join tblorigenes on idorigenes = idorigen inner join tblEmpresas_entrega on idEmpresas_entrega = idempresa where idref = idrefacciones  order by tbldetalles_guia.fecha desc) as Empresa"
        consulta += " from tblRefacciones left join tblrelacion on idrelacion = idrel"
        consulta += " inner join tblPosiciones on idposiciones = idalmacen"
        consulta += " inner join tblCondiciones on idcondiciones = idcondicion"
        consulta += " INNER JOIN tbldetalles_guia on idref = idRefacciones"
        consulta += " where estado_ref=0"
        consulta += " and tbldetalles_guia.fecha>=" & FechaSQLinicio(dti.Value) & " and tbldetalles_guia.fecha<=" & FechaSQLfin(dtf.Value)
        consulta += " union all "
        consulta += " select 'ENTRADA MANTENIMIENTO' AS TIPO ,folio_registro as Folio_Manto,tblsalidas_manto_ref.fecha_regreso,tblrelacion.clave,linea,tblrelacion.modelo_terminal,no_inventario,'1' as cantidad, "
        consulta += " (select top 1 nombre_origen from [tbldetalles_guia] inner join [tblnuevaentrada] on idnuevaentrada = identrada  inner join tblorigenes on idorigenes = idorigen where idref = idrefacciones  order by tbldetalles_guia.fecha desc) as origen, "
        consulta += " descripcion,marca,modelo,serie, "
        consulta += " (select top 1 motivo_entrada from [tbldetalles_guia] inner join [tblnuevaentrada] on idnuevaentrada = identrada  inner join tblorigenes on idorigenes = idorigen where idref = idrefacciones  order by tbldetalles_guia.fecha desc) as Orden,"
        consulta += " C1.nombre_condicion AS Condicion_Actual,C2.nombre_condicion AS Condicion_Entrada,tblRefacciones.estado as observaciones,nombre as posicion,"
        consulta += " (select top 1 aviso_entrada from [tbldetalles_guia] inner join [tblnuevaentrada] on idnuevaentrada = identrada  inner join tblorigenes on idorigenes = idorigen where idref = idrefacciones  order by tbldetalles_guia.fecha desc) as Aviso"
        consulta += " ,(select top 1 tblnuevaentrada.guia from [tbldetalles_guia] inner join [tblnuevaentrada] on idnuevaentrada = identrada  inner join tblorigenes on idorigenes = idorigen where idref = idrefacciones  order by tbldetalles_guia.fecha desc) as Guia"
        consulta += " ,(select top 1 nombre_empresa_entrega from [tbldetalles_guia] inner join [tblnuevaentrada] on idnuevaentrada = identrada  inner join tblorigenes on idorigenes = idorigen inner join tblEmpresas_entrega on idEmpresas_entrega = idempresa where idref = idrefacciones  order by tbldetalles_guia.fecha desc) as Empresa"
        consulta += " from tblRefacciones"
        consulta += " inner join tblcondiciones c1 on C1.idcondiciones= idcondicion"
        consulta += " inner join tblposiciones on idposiciones = idalmacen "
        consulta += " left join tblrelacion on idrelacion = idrel "
        consulta += " inner join tblsalidas_manto_ref on tblsalidas_manto_ref.idref = idRefacciones "
        consulta += " inner join tblorigenes or2 on or2.idorigenes = tblsalidas_manto_ref.iddestino "
        consulta += " inner join tblcondiciones c2 on C2.idcondiciones= idcondicion_regreso"
        consulta += " where tblsalidas_manto_ref.estado=2 "
        consulta += " and tblsalidas_manto_ref.fecha_regreso>=" & FechaSQLinicio(dti.Value) & " and tblsalidas_manto_ref.fecha_regreso<=" & FechaSQLfin(dtf.Value)


        consulta = ""


        ' The query that runs is two branches under UNION ALL. General entries are selected by
        ' detail date, and maintenance returns (estado = 2) by fecha_regreso. Columns line up by
        ' position, and names come from the first branch: the return's idsalidas_manto_ref appears
        ' under idnuevaentrada, and its fecha_entrada appears under fecha.
        consulta += " Select 'ENTRADA GENERAL' AS TIPO,idnuevaentrada,tbldetalles_guia.fecha,tblRefacciones.clave,linea,tblrelacion.modelo_terminal,no_inventario,tbldetalles_guia.cantidad,"
        consulta += "  descripcion, marca, modelo, serie, tbldetalles_guia.motivo_entrada,or1.nombre_origen,tbldetalles_guia.cerrado as Detalles , tblCondiciones.nombre_condicion As Condicion_Actual,"
        consulta += " Condicion_Entrada, tblRefacciones.estado as Observaciones, tblPosiciones.nombre, Aviso, tblnuevaentrada.guia, nombre_empresa_entrega As Empresa_Proveedor,'NA' AS Recibe"
        ' iddetalles_guia is the column Grid_RowEnter reads into iden. The maintenance branch
        ' supplies '' in this position, so entering one of those rows leaves iden empty, and
        ' btnmotivo then asks the user to select again.
        consulta += " ,tblnuevaentrada.fecha as fecha_llegada__Salida_Manto,tblnuevaentrada.fecha_apertura as fecha_Apertura__Entrada_Manto,'' AS Comentarios_Regreso_Manto,iddetalles_guia, '' As Reparador"
        consulta += " From [JalvofenBD].[dbo].[tbldetalles_guia]"
        consulta += " INNER Join tblnuevaentrada ON idnuevaentrada = identrada "
        consulta += "INNER JOIN tblRefacciones on idref = idRefacciones "
        consulta += " inner join tblrelacion on idrelacion = idrel "
        consulta += " inner join tblPosiciones on idposiciones = idalmacen "
        consulta += " inner join tblCondiciones on idcondiciones = tblRefacciones.idcondicion "
        consulta += " inner join tblorigenes OR1 on idorigenes = tblnuevaentrada.idorigen inner join tblEmpresas_entrega on idEmpresas_entrega = idempresa"
        consulta += " where tbldetalles_guia.fecha >= " & FechaSQLinicio(dti.Value) & "  and tbldetalles_guia.fecha<= " & FechaSQLfin(dtf.Value) & " "
        consulta += " union all SELECT"
        consulta += " 'ENTRADA MANTENIMIENTO' AS TIPO,idsalidas_manto_ref,fecha_entrada,tblRefacciones.clave,linea,tblrelacion.modelo_terminal,no_inventario,'1',"
        ' The return branch puts CONCAT('FOLIO:', folio_registro) into the motivo_entrada
        ' position, so the Orden-style column of a return shows its lab folio with a prefix.
        consulta += " descripcion,marca,modelo,serie,CONCAT('FOLIO:',tblsalidas_manto_ref.folio_registro),or1.nombre_origen,'',C1.nombre_condicion as Condicion_Actual,"
        consulta += " C2.nombre_condicion, tblRefacciones.estado as Observaciones, tblPosiciones.nombre, Aviso, guia, or1.nombre_origen, recibe"
        consulta += " ,fecha_entrega as fecha_llegada__Salida_Manto,fecha_regreso as fecha_Apertura__Entrada_Manto, comentarios_recepcion AS Comentarios_Regreso_Manto,'',tblreparadores.nombre AS Reparador"
        consulta += " From tblsalidas_manto_ref  INNER Join tblRefacciones On idref = idRefacciones  left Join tblrelacion On idrelacion = idrel  inner Join tblPosiciones On idposiciones = idalmacen  inner Join tblCondiciones C1 on C1.idcondiciones = tblsalidas_manto_ref.idcondicion inner Join tblCondiciones C2 on C2.idcondiciones = tblsalidas_manto_ref.idcondicion_regreso inner Join tblorigenes OR1 on idorigenes = tblsalidas_manto_ref.iddestino left join tblreparadores on tblreparadores.idreparador = tblsalidas_manto_ref.idrepara "
        consulta += " Where tblsalidas_manto_ref.estado = 2 And tblsalidas_manto_ref.fecha_regreso >= " & FechaSQLinicio(dti.Value) & "  and tblsalidas_manto_ref.fecha_regreso<= " & FechaSQLfin(dtf.Value)





        Consultar(consulta)
    End Sub
    ''' <summary>
    ''' Maintenance exits delivered within the dates, with estado &gt;= 0. Cancelled ones (-1) are
    ''' reported by salida_mantos_cancel instead. The folio and destino_mantenimiento aliases are
    ''' what Grid_RowEnter reads for printing.
    ''' </summary>
    Private Sub salida_mantos()
        Dim consulta As String = "select  tblsalidas_manto_ref.folio as folio,fecha_salida,tblrelacion.clave,linea,tblrelacion.modelo_terminal,no_inventario,descripcion,marca,modelo,serie, or2.nombre_origen destino_mantenimiento,"
        consulta += " folio_registro,C1.nombre_condicion as Condicion_Salida,C2.nombre_condicion as Condicion_Entrada, "
        ' Dias_con_proveedor counts day boundaries from fecha_entrega to the FechaSQL(Now) value;
        ' an exit delivered 10 days ago shows 10. The left joins to the return condition and the
        ' repairer keep rows that have no return yet, with NULLs in those columns.
        consulta += " (select top 1 nombre_origen from tblsalidas_manto_ref inner join tblorigenes on idorigenes = iddestino where idref = idrefacciones  order by fecha_salida desc) as Origen,DATEDIFF(day,fecha_entrega," & FechaSQL(Now) & ") as Dias_con_proveedor, tblsalidas_manto_ref.comentarios as comentarios"
        consulta += ", CONVERT(VARCHAR,(select top 1 nombre_origen from [tbldetalles_guia] inner join [tblnuevaentrada] on idnuevaentrada = identrada  inner join tblorigenes on idorigenes = idorigen where idref = idrefacciones  order by tbldetalles_guia.fecha desc)) as origen "
        consulta += " , tblreparadores.nombre as Reparador"
        consulta += " from tblRefacciones "
        consulta += " inner join tblposiciones on idposiciones = idalmacen "
        consulta += " left join tblrelacion on idrelacion = idrel "
        consulta += " inner join tblsalidas_manto_ref on tblsalidas_manto_ref.idref = idRefacciones "
        consulta += " inner join tblorigenes or2 on or2.idorigenes = tblsalidas_manto_ref.iddestino "
        consulta += " inner join tblcondiciones C1 on C1.idcondiciones= tblsalidas_manto_ref.idcondicion"
        consulta += " left join tblcondiciones  C2 on C2.idcondiciones= tblsalidas_manto_ref.idcondicion_regreso"
        consulta += " left join tblreparadores on idrepara = idreparador"
        consulta += " where tblsalidas_manto_ref.estado>=0"
        consulta += " and fecha_entrega>=" & FechaSQLinicio(dti.Value) & " and fecha_entrega<=" & FechaSQLfin(dtf.Value)

        Consultar(consulta)
    End Sub

    Private Sub salida_mantos_cancel()
        Dim conss As String = "  select DATEDIFF(day,fecha_entrega," & FechaSQL(Now) & ") as Dias_con_proveedor, or2.nombre_origen destino_mantenimiento,"
        conss += " tblrelacion.clave,linea,tblrelacion.modelo_terminal,no_inventario,descripcion,marca,modelo,serie,nombre_condicion, tblPosiciones.nombre as posicion, fecha_salida,folio_registro, "
        conss += " (select top 1 nombre_origen from tblsalidas_manto_ref inner join tblorigenes on idorigenes = iddestino where idref = idrefacciones  order by fecha_salida desc) as Origen "
        conss += " from tblRefacciones "
        conss += " inner join tblcondiciones on idcondiciones= idcondicion"
        conss += " inner join tblposiciones on idposiciones = idalmacen "
        conss += " left join tblrelacion on idrelacion = idrel "
        conss += " inner join tbldetalles_guia on idref = idRefacciones"
        conss += " inner join tblorigenes or2 on or2.idorigenes = tblsalidas_manto_ref.iddestino "
        conss += " where tblsalidas_manto_ref.estado=-1"
        conss += " and fecha_cancelacion>=" & FechaSQLinicio(dti.Value) & " and fecha_cancelacion<=" & FechaSQLfin(dtf.Value)

        ' The query run lists cancelled maintenance exits (estado = -1) whose fecha_cancelacion
        ' falls in the dates. It keeps the folio and destino_mantenimiento names used by the other
        ' maintenance report.
        Dim consulta As String = "select  tblsalidas_manto_ref.folio as folio,fecha_salida,tblrelacion.clave,linea,tblrelacion.modelo_terminal,no_inventario,descripcion,marca,modelo,serie, or2.nombre_origen destino_mantenimiento,"
        consulta += " folio_registro,nombre_condicion, "
        consulta += " (select top 1 nombre_origen from tblsalidas_manto_ref inner join tblorigenes on idorigenes = iddestino where idref = idrefacciones  order by fecha_salida desc) as Origen,DATEDIFF(day,fecha_entrega," & FechaSQL(Now) & ") as Dias_con_proveedor"
        consulta += " from tblRefacciones "
        consulta += " inner join tblcondiciones on idcondiciones= idcondicion"
        consulta += " inner join tblposiciones on idposiciones = idalmacen "
        consulta += " left join tblrelacion on idrelacion = idrel "
        consulta += " inner join tblsalidas_manto_ref on tblsalidas_manto_ref.idref = idRefacciones "
        consulta += " inner join tblorigenes or2 on or2.idorigenes = tblsalidas_manto_ref.iddestino "
        consulta += " where tblsalidas_manto_ref.estado=-1"
        consulta += " and fecha_cancelacion>=" & FechaSQLinicio(dti.Value) & " and fecha_cancelacion<=" & FechaSQLfin(dtf.Value)

        Consultar(consulta)
    End Sub
    ''' <summary>
    ''' Requests registered in the date range. The nested IIF maps estado 0, 1 and -1 to labels, and
    ''' any other value is labeled ATENDIDA. The left joins keep requests that have no recommended
    ''' item, with NULL modelo_terminal.
    ''' </summary>
    Private Sub solicitudes()
        Dim consulta As String = "  select  tblSolicitudes_Ref.linea,tblrelacion.modelo_terminal,tblSolicitudes_Ref.cant,tblSolicitudes_Ref.descripcion,nombre_origen as Destino,tblSolicitudes_Ref.motivo as Orden,tblSolicitudes_Ref.comentarios,tblSolicitudes_Ref.Folio_Laboratorio,IIF(tblSolicitudes_Ref.estado=0,'NO STOCK',IIF(tblSolicitudes_Ref.estado=1,'ASIGNADA',IIF(tblSolicitudes_Ref.estado=-1,'CANCELADA','ATENDIDA'))) as Estado,tblSolicitudes_Ref.Fecha_Registro, tblSolicitudes_Ref.fecha_Asignacion from tblSolicitudes_Ref inner join tblorigenes on idorigenes = idDestino"
        consulta += " left join tblRefacciones on tblRefacciones.idRefacciones = tblSolicitudes_Ref.idRef_recomendada "
        consulta += " left join tblrelacion on tblRefacciones.idrel = tblrelacion.idrelacion "
        consulta += " where fecha_registro>=" & FechaSQLinicio(dti.Value) & " and fecha_registro<=" & FechaSQLfin(dtf.Value)
        Consultar(consulta)
    End Sub
    ''' <summary>
    ''' Same projection as solicitudes, restricted to estado = -1, so every row shows CANCELADA.
    ''' </summary>
    Private Sub solicitudes_cancel()
        Dim consulta As String = "  select  tblSolicitudes_Ref.linea,tblrelacion.modelo_terminal,tblSolicitudes_Ref.cant,tblSolicitudes_Ref.descripcion,nombre_origen as Destino,tblSolicitudes_Ref.motivo as Orden,tblSolicitudes_Ref.comentarios,tblSolicitudes_Ref.Folio_Laboratorio,IIF(tblSolicitudes_Ref.estado=0,'NO STOCK',IIF(tblSolicitudes_Ref.estado=1,'ASIGNADA',IIF(tblSolicitudes_Ref.estado=-1,'CANCELADA','ATENDIDA'))) as Estado,tblSolicitudes_Ref.Fecha_Registro, tblSolicitudes_Ref.fecha_Asignacion from tblSolicitudes_Ref inner join tblorigenes on idorigenes = idDestino"
        consulta += " left join tblRefacciones on tblRefacciones.idRefacciones = tblSolicitudes_Ref.idRef_recomendada "
        consulta += " left join tblrelacion on tblRefacciones.idrel = tblrelacion.idrelacion "
        consulta += " where fecha_registro>=" & FechaSQLinicio(dti.Value) & " and fecha_registro<=" & FechaSQLfin(dtf.Value) & " and tblSolicitudes_Ref.estado=-1"
        Consultar(consulta)
    End Sub

    ''' <summary>
    ''' Exits to rooms, as two branches under UNION ALL. The first takes assigned requests by
    ''' fecha_Asignacion, with Estado_Salida taken from the item's latest assigned request. The
    ''' second takes tblnoinv rows joined to tblSalidas_salas by folio, filtered on that table's
    ''' date. The folio column feeds printing through Grid_RowEnter.
    ''' </summary>
    Private Sub salida_salas()
        Dim consulta As String = ""
        consulta = ""
        consulta &= "" & _
        "   SELECT" & vbCrLf & _
        "" & vbCrLf & _
        "" & vbCrLf & _
        "" & vbCrLf & _
        "[tblSolicitudes_Ref].idsolicitudes_ref as folio,[tblSolicitudes_Ref].fecha_Asignacion as Fecha_Salida,tblrelacion.clave,tblrelacion.linea, tblrelacion.modelo_terminal," & vbCrLf & _
"  No_inventario,cantidad,tblrelacion.descripcion,marca,modelo, serie,   nombre_origen as Sala_Salida,   " & vbCrLf & _
"  [tblSolicitudes_ref].motivo  as Orden_Salida,                      " & vbCrLf & _
"  '' as Empresa_Salida, '' as Guia_salida,  " & vbCrLf & _
"  '' as Condicion_Salida, " & vbCrLf & _
"  (select top 1 nombre_origen from tblsalidas_manto_ref inner join tblorigenes on idorigenes = iddestino " & vbCrLf & _
"  where idref = idrefacciones  order by fecha_salida desc) as Origen,   " & vbCrLf & _
"  (select top 1 folio_registro from tblsalidas_manto_ref inner join tblorigenes on idorigenes = iddestino " & vbCrLf & _
"  where idref = idrefacciones order by fecha_salida desc) as Folio_Laboratorio,'' as" & vbCrLf & _
"  Observaciones_Entrada   ,(select top 1 IIF(estado=-1,'CANCELADA','ACTIVA') " & vbCrLf & _
"  " & vbCrLf & _
"  from [tblSolicitudes_ref]   " & vbCrLf & _
"  inner join tblorigenes on idorigenes = iddestino where idRef_asignada = idrefacciones " & vbCrLf & _
"  order by tblSolicitudes_ref.fecha_Asignacion desc) as Estado_Salida  " & vbCrLf & _
"" & vbCrLf & _
"" & vbCrLf & _
"" & vbCrLf & _
"  FROM [tblSolicitudes_Ref]" & vbCrLf & _
"  inner join tblRefacciones ref on ref.idRefacciones = idRef_asignada" & vbCrLf & _
"  inner join tblorigenes dest on dest.idorigenes = tblSolicitudes_Ref.idDestino" & vbCrLf & _
"" & vbCrLf & _
"  " & vbCrLf & _
"    left join tblrelacion on idrelacion = idrel  " & vbCrLf & _
"  inner join tblPosiciones on idposiciones = idalmacen   " & vbCrLf & _
"" & vbCrLf & _
""
        consulta &= " where [tblSolicitudes_Ref].fecha_Asignacion>=" & FechaSQLinicio(dti.Value) & " and [tblSolicitudes_Ref].fecha_Asignacion<=" & FechaSQLfin(dtf.Value)
        consulta &= " union all"
        ' The second branch fills item columns the first branch has, but it lacks, with '' or
        ' 'N/A' literals, keeping the column count and order equal to the first branch. Any change
        ' to one branch's list must be mirrored in the other.
        consulta &= " select Folio_n,tblSalidas_salas.fecha as Fecha_Salida,Linea,'','N/A','N/A',CAST(cantidad AS VARCHAR(10)) as cantidad,Descripcion,Marca,Modelo,Serie,'','',"
        consulta &= "  tblEmpresas_entrega.nombre_empresa_entrega as Empresa_Salida,tblSalidas_salas.guia as Guia_salida,'N/A','','','',''"
        consulta &= " from tblnoinv inner join tblSalidas_salas on folio= Folio_n inner join tblEmpresas_entrega on idEmpresas_entrega = idempresa "
        consulta &= " where tblSalidas_salas.fecha>=" & FechaSQLinicio(dti.Value) & " and tblSalidas_salas.fecha<=" & FechaSQLfin(dtf.Value)



        Consultar(consulta)
    End Sub

    ''' <summary>
    ''' One row per tblLogRefacciones entry dated in the range. The inner joins to relation,
    ''' position and condition drop entries whose item lacks any of them.
    ''' </summary>
    Private Sub cambiosgen()
        Dim consulta As String = ""
        consulta += "    select tblrelacion.modelo_terminal, NO_inventario,[cambio],[dato_anterior],[dato_nuevo],fecha"
        consulta += "   from tblRefacciones"
        consulta += "  inner join tblrelacion on idrelacion = idrel"
        consulta += "  inner join tblPosiciones on idposiciones = idalmacen"
        consulta += "  inner join tblCondiciones on idcondiciones = idcondicion"
        consulta += "  inner join tblLogRefacciones on idrefaccion = idRefacciones"
        consulta += "  where "
        consulta += "  fecha>=" & FechaSQLinicio(dti.Value) & " and fecha<=" & FechaSQLfin(dtf.Value)
        Consultar(consulta)
    End Sub
    ''' <summary>
    ''' Folio of the entered Grid row, used by btnimprimir. It is cleared on every report run, so
    ''' printing needs a row entered after the new report loads.
    ''' </summary>
    Dim folio As String
    ''' <summary>
    ''' Chooses reports from substrings of ComboBox1.Text. Each If is independent, so a text
    ''' matching several substrings runs several queries, and the last Consultar call decides what
    ''' Grid shows. ismanto and btnimprimir are reset before the checks, and only decommission,
    ''' room-exit and maintenance-exit reports enable printing.
    ''' </summary>
    Private Sub cmdBusquedaNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBusquedaNext.Click
        folio = ""
        btnmotivo.Visible = False
        Me.Cursor = Cursors.WaitCursor
        Dim opc As String = ComboBox1.Text
        ismanto = False
        btnimprimir.Enabled = False
        If opc.Contains("BAJA") Then
            btnimprimir.Enabled = True
            bajas()
        End If
        If opc.Contains("CAMBIOS REL") Then
            cambios()
        End If
        If opc.Contains("CAMBIOS GEN") Then
            cambiosgen()
        End If
        If opc.Contains("ENTRADAS") Then
            entradas()
            btnmotivo.Visible = True
        End If
        If opc.Contains("SALAS") Then
            btnimprimir.Enabled = True
            salida_salas()
        End If
        ' The cancelled-maintenance text also contains MANTENIMI, so it must be tested first.
        ' Likewise TUDES CANCELADAS and DE SOLICITUDE come before the plain SOLICITUDE test, or
        ' those options would fall into the general request report.
        If opc.Contains("NTENIMIENTO CANCELADAS") Then
            salida_mantos_cancel()
        ElseIf opc.Contains("MANTENIMI") Then
            btnimprimir.Enabled = True
            ismanto = True
            salida_mantos()
        End If
        If opc.Contains("TUDES CANCELADAS") Then
            solicitudes_cancel()
        ElseIf opc.Contains("DE SOLICITUDE") Then
            cambiosol()
        ElseIf opc.Contains("SOLICITUDE") Then
            solicitudes()
        End If
        ' The combo is emptied before reloading, so columns of the previous report do not stay
        ' listed.
        cboFiltroColumna.Items.Clear()
        lfCargarComboColumnas()
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Fills cboFiltroColumna with Grid's header texts in column order. Any suffix starting at " ("
    ''' is cut off, and a header named Restringido is skipped. InStr gives a 1-based position or 0,
    ''' so for "Total (pz)" it returns 6 and Left keeps "Total".
    ''' </summary>
    Private Sub lfCargarComboColumnas()
        Dim intColumnas As Integer
        Dim intCuenta As Integer
        Dim strTextoColumna As String


        intColumnas = Grid.ColumnCount - 1
        For intCuenta = 0 To intColumnas
            strTextoColumna = Grid.Columns(intCuenta).HeaderText

            If InStr(strTextoColumna, " (") Then
                strTextoColumna = Microsoft.VisualBasic.Left(strTextoColumna, InStr(strTextoColumna, " (") - 1)
            End If
            If strTextoColumna = "Restringido" Then
            Else
                Dim int_item As Integer = cboFiltroColumna.Items.Add(strTextoColumna)
                ' The item data pairs each combo entry with its Grid column index. The index does
                ' not shift when Restringido is skipped.
                VB6.SetItemData(cboFiltroColumna, int_item, intCuenta)
            End If
        Next

    End Sub
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged

    End Sub
    ''' <summary>
    ''' Item history for the inventory number in txttag, which is trimmed, upper-cased and has
    ''' quotes doubled. It returns one row per matching item, with its latest entry's origin, order,
    ''' notice and ids taken by TOP 1 subqueries ordered by detail date descending.
    ''' </summary>
    Private Sub entradash()
        Dim consulta As String = "  select idRefacciones,tblrelacion.clave,linea, tblrelacion.modelo_terminal,No_inventario,cantidad,descripcion,marca,modelo,serie,nombre_condicion,nombre as posicion,fecha_entrada,"
        consulta += " (select top 1 nombre_origen from [tbldetalles_guia] inner join [tblnuevaentrada] on idnuevaentrada = identrada  inner join tblorigenes on idorigenes = idorigen where idref = idrefacciones  order by tbldetalles_guia.fecha desc) as origen,"
        consulta += " (select top 1 motivo_entrada from [tbldetalles_guia] inner join [tblnuevaentrada] on idnuevaentrada = identrada  inner join tblorigenes on idorigenes = idorigen where idref = idrefacciones  order by tbldetalles_guia.fecha desc) as Orden,"
        consulta += " (select top 1 aviso_entrada from [tbldetalles_guia] inner join [tblnuevaentrada] on idnuevaentrada = identrada  inner join tblorigenes on idorigenes = idorigen where idref = idrefacciones  order by tbldetalles_guia.fecha desc) as Aviso,"
        consulta += " (select top 1 iddetalles_guia from [tbldetalles_guia] inner join [tblnuevaentrada] on idnuevaentrada = identrada  inner join tblorigenes on idorigenes = idorigen where idref = idrefacciones  order by tbldetalles_guia.fecha desc) as iddetalles_guia,"
        consulta += " (select top 1 idnuevaentrada from [tbldetalles_guia] inner join [tblnuevaentrada] on idnuevaentrada = identrada  inner join tblorigenes on idorigenes = idorigen where idref = idrefacciones  order by tbldetalles_guia.fecha desc) as idnuevaentrada from tblRefacciones"
        consulta += " left join tblrelacion on idrelacion = idrel"
        consulta += " inner join tblPosiciones on idposiciones = idalmacen"
        consulta += " inner join tblCondiciones on idcondiciones = idcondicion"
        consulta += " where No_inventario='" & txttag.Text.Trim.ToUpper.Replace("'", "''") & "'"
        Consultarh(consulta)
    End Sub
    ''' <summary>
    ''' The first branch of salida_salas, filtered by inventory number instead of dates and without
    ''' the tblnoinv branch.
    ''' </summary>
    Sub salida_salash()
        Dim consulta As String = "  SELECT" & vbCrLf & _
"" & vbCrLf & _
"" & vbCrLf & _
"" & vbCrLf & _
"[tblSolicitudes_Ref].idsolicitudes_ref as folio,[tblSolicitudes_Ref].fecha_Asignacion as Fecha_Salida,tblrelacion.clave,tblrelacion.linea, tblrelacion.modelo_terminal," & vbCrLf & _
"  No_inventario,cantidad,tblrelacion.descripcion,marca,modelo, serie,   nombre_origen as Sala_Salida,   " & vbCrLf & _
"  [tblSolicitudes_ref].motivo  as Orden_Salida,                      " & vbCrLf & _
"  '' as Empresa_Salida, '' as Guia_salida,  " & vbCrLf & _
"  '' as Condicion_Salida, " & vbCrLf & _
"  (select top 1 nombre_origen from tblsalidas_manto_ref inner join tblorigenes on idorigenes = iddestino " & vbCrLf & _
"  where idref = idrefacciones  order by fecha_salida desc) as Origen,   " & vbCrLf & _
"  (select top 1 folio_registro from tblsalidas_manto_ref inner join tblorigenes on idorigenes = iddestino " & vbCrLf & _
"  where idref = idrefacciones order by fecha_salida desc) as Folio_Laboratorio,'' as" & vbCrLf & _
"  Observaciones_Entrada   ,(select top 1 IIF(estado=-1,'CANCELADA','ACTIVA') " & vbCrLf & _
"  " & vbCrLf & _
"  from [tblSolicitudes_ref]   " & vbCrLf & _
"  inner join tblorigenes on idorigenes = iddestino where idRef_asignada = idrefacciones " & vbCrLf & _
"  order by tblSolicitudes_ref.fecha_Asignacion desc) as Estado_Salida  " & vbCrLf & _
"" & vbCrLf & _
"" & vbCrLf & _
"" & vbCrLf & _
"  FROM [tblSolicitudes_Ref]" & vbCrLf & _
"  inner join tblRefacciones ref on ref.idRefacciones = idRef_asignada" & vbCrLf & _
"  inner join tblorigenes dest on dest.idorigenes = tblSolicitudes_Ref.idDestino" & vbCrLf & _
"" & vbCrLf & _
"  " & vbCrLf & _
"    left join tblrelacion on idrelacion = idrel  " & vbCrLf & _
"  inner join tblPosiciones on idposiciones = idalmacen   "

        consulta &= " where No_inventario='" & txttag.Text.Trim.ToUpper.Replace("'", "''") & "'"
        Consultarh(consulta)
    End Sub
    ''' <summary>
    ''' Open maintenance exits (estado = 0) for one inventory number. Because both tbldetalles_guia
    ''' and tblsalidas_manto_ref are inner-joined on the same item, rows multiply: an item with two
    ''' entry details and one open exit yields two rows.
    ''' </summary>
    Private Sub salida_mantosh()
        Dim consulta As String = "  select idrefacciones ,idsalidas_manto_ref,DATEDIFF(day,fecha_entrega," & FechaSQL(Now) & ") as Dias_con_proveedor, or2.nombre_origen destino_mantenimiento,tblorigenes.nombre_origen as Origen,"
        consulta += " tblrefacciones.idcondicion as idcondicion,tblrelacion.clave, linea, tblrelacion.modelo_terminal,no_inventario,descripcion,marca,modelo,serie,nombre_condicion, tblPosiciones.nombre as posicion, fecha_salida,folio_registro  from tblRefacciones "
        consulta += " inner join tblcondiciones on idcondiciones= idcondicion"
        consulta += " inner join tblposiciones on idposiciones = idalmacen "
        consulta += " left join tblrelacion on idrelacion = idrel "
        consulta += " inner join tbldetalles_guia on idref = idRefacciones"
        consulta += " inner join tblnuevaentrada on idnuevaentrada = tbldetalles_guia.identrada"
        consulta += " inner join tblorigenes on idorigenes = idorigen"
        consulta += " inner join tblsalidas_manto_ref on tblsalidas_manto_ref.idref = idRefacciones "
        consulta += " inner join tblorigenes or2 on or2.idorigenes = tblsalidas_manto_ref.iddestino "
        consulta += " where tblsalidas_manto_ref.estado=0"
        consulta += " and No_inventario='" & txttag.Text.Trim.ToUpper.Replace("'", "''") & "'"
        Consultarh(consulta)
    End Sub
    ''' <summary>
    ''' Builds the full movement history of one item as a chain of UNION sections. The sections are
    ''' general entries, room exits, maintenance exits, general changes, relation changes,
    ''' maintenance returns and decommissions. Each section projects the same columns in the same
    ''' order, labeled by TIPO, and UNION removes duplicate rows. tagg is placed inside quotes as
    ''' given, so callers must double its quotes, as agrupacionh does.
    ''' </summary>
    Function conagrupa(ByVal tagg As String) As String
        Dim conagru As String = "  select 'ENTRADA GENERAL' AS TIPO,tblrelacion.clave,linea, tblrelacion.modelo_terminal,No_inventario,tbldetalles_guia.cantidad,descripcion,marca,modelo,serie,Condicion_Entrada AS Condicion_Movimiento,nombre as posicion,tbldetalles_guia.fecha as fecha_entrada,"
        conagru &= " motivo_entrada,"
        conagru &= " 'N/A' as Fecha_Salida, 'N/A' as Guia_salida, 'N/A' as Empresa_Salida,'N/A' as Sala_Salida,"
        conagru &= " 'N/A' as Fecha_Salida_Manto,0 as Folio_Manto,'N/A' as Dias_con_proveedor, 'N/A' as Destino_mantenimiento"

        conagru &= " ,'N/A' as [cambio],'N/A' as [dato_anterior],'N/A' as [dato_nuevo],tbldetalles_guia.fecha as Fecha_Comun"
        conagru &= " from tblRefacciones"
        conagru &= " left join tblrelacion on idrelacion = idrel"
        conagru &= " inner join tblPosiciones on idposiciones = idalmacen"
        conagru &= " inner join tblCondiciones on idcondiciones = idcondicion"
        conagru &= " INNER JOIN tbldetalles_guia on idref = idRefacciones"
        conagru &= " where No_inventario='" & tagg & "'"
        conagru &= " UNION"
        ' A multi-line string literal continues this section. Its placeholder columns
        ' (Condicion_Salida, posicion and the others) fill positions whose names come from the
        ' entry section above.
        conagru &= "    select 'SALIDA SALA' AS TIPO,tblrelacion.clave,tblrelacion.linea, tblrelacion.modelo_terminal,No_inventario,cantidad,tblrelacion.descripcion,marca,modelo, serie, '' as Condicion_Salida, '' as posicion,fecha_entrada,
    [tblSolicitudes_ref].motivo  as Orden_Salida,
    Convert(VARCHAR, [tblSolicitudes_Ref].fecha_Asignacion) as Fecha_Salida, '' as Guia_salida,  nombre_origen as Sala_Salida,   '' as Empresa_Salida,
       
    'N/A' as Fecha_Salida_Manto,0 as Folio_Manto,'N/A' as Dias_con_proveedor, 'N/A' as Destino_mantenimiento
    ,'N/A' as [cambio],'N/A' as [dato_anterior],'N/A' as [dato_nuevo],[tblSolicitudes_Ref].fecha_Asignacion as Fecha_Comun

     FROM [tblSolicitudes_Ref]
  inner join tblRefacciones ref on ref.idRefacciones = idRef_asignada
  inner join tblorigenes dest on dest.idorigenes = tblSolicitudes_Ref.idDestino

  
    left join tblrelacion on idrelacion = idrel  
  inner join tblPosiciones on idposiciones = idalmacen  
    where No_inventario='" & tagg & "'"
        conagru &= " union"
        conagru &= " select 'SALIDA MANTENIMIENTO' AS TIPO ,"
        conagru &= " tblrelacion.clave, linea, tblrelacion.modelo_terminal,no_inventario, '1' as cantidad,descripcion,marca,modelo,serie,nombre_condicion, tblPosiciones.nombre as posicion,"
        conagru &= " fecha_entrada,"
        conagru &= " 'NA' as Orden, "
        conagru &= " 'N/A' as Fecha_Salida, 'N/A' as Guia_salida, 'N/A' as Empresa_Salida,'N/A' as Sala_Salida,"
        conagru &= " CONVERT(VARCHAR,fecha_salida) as Fecha_Salida_Manto,folio_registro as Folio_Manto,'0' as Dias_con_proveedor, or2.nombre_origen as Destino_mantenimiento"
        conagru &= " ,'N/A' as [cambio],'N/A' as [dato_anterior],'N/A' as [dato_nuevo],fecha_salida as Fecha_Comun"
        conagru &= " from tblRefacciones"
        conagru &= " inner join tblposiciones on idposiciones = idalmacen "
        conagru &= " left join tblrelacion on idrelacion = idrel "
        conagru &= " inner join tblsalidas_manto_ref on tblsalidas_manto_ref.idref = idRefacciones "
        conagru &= " inner join tblcondiciones on idcondiciones= tblsalidas_manto_ref.idcondicion"
        conagru &= " inner join tblorigenes or2 on or2.idorigenes = tblsalidas_manto_ref.iddestino "
        conagru &= " where tblsalidas_manto_ref.estado>=0"
        conagru &= " and No_inventario='" & tagg & "'"
        conagru &= " UNION"
        ' The change sections carry data only in the last four columns and fill every earlier
        ' position with ''. Adding a column to the other sections requires one more '' here at the
        ' same position.
        conagru &= " select 'CAMBIOS GENERALES','','','','','','','','','','','','','','','','','','','','','',[cambio],[dato_anterior],[dato_nuevo],fecha AS Fecha_Comun"
        conagru &= " from tblRefacciones"
        conagru &= " left join tblrelacion on idrelacion = idrel"
        conagru &= " inner join tblPosiciones on idposiciones = idalmacen"
        conagru &= " inner join tblCondiciones on idcondiciones = idcondicion"
        conagru &= " inner join tblLogRefacciones on idrefaccion = idRefacciones"
        conagru &= " where "
        conagru &= " No_inventario='" & tagg & "'"
        conagru &= " union "
        conagru &= " select 'CAMBIOS DE RELACION','','','','','','','','','','','','','','','','','','','','','','RELACION' AS [cambio],r2.clave as [dato_anterior],r1.clave as [dato_nuevo],tblconversion.fecha AS Fecha_Comun"
        conagru &= " from tblRefacciones"
        conagru &= " inner join tblconversion on idref = idRefacciones"
        conagru &= " LEFT JOIN tblrelacion r1 on r1.idrelacion = tblconversion.idrel"
        conagru &= " LEFT JOIN tblrelacion r2 on r2.idrelacion = idrelant"
        conagru &= " where "
        conagru &= " No_inventario='" & tagg & "'"
        conagru &= " union"
        conagru &= " select 'ENTRADA MANTENIMIENTO' AS TIPO ,"
        conagru &= " tblrelacion.clave, linea, tblrelacion.modelo_terminal,no_inventario, '1' as cantidad,descripcion,marca,modelo,serie,nombre_condicion, tblPosiciones.nombre as posicion,"
        conagru &= " fecha_entrada,"
        conagru &= " 'NA' as Orden, "
        conagru &= " 'N/A' as Fecha_Salida, 'N/A' as Guia_salida, 'N/A' as Empresa_Salida,'N/A' as Sala_Salida,"
        conagru &= " CONVERT(VARCHAR,fecha_salida) as Fecha_Salida_Manto,folio_registro as Folio_Manto,'0' as Dias_con_proveedor, or2.nombre_origen as Destino_mantenimiento"
        conagru &= " ,'N/A' as [cambio],'N/A' as [dato_anterior],'N/A' as [dato_nuevo],fecha_regreso as Fecha_Comun"
        conagru &= " from tblRefacciones"
        conagru &= " inner join tblposiciones on idposiciones = idalmacen "
        conagru &= " left join tblrelacion on idrelacion = idrel "
        conagru &= " inner join tblsalidas_manto_ref on tblsalidas_manto_ref.idref = idRefacciones "
        conagru &= " inner join tblcondiciones on idcondiciones= tblsalidas_manto_ref.idcondicion_regreso"
        conagru &= " inner join tblorigenes or2 on or2.idorigenes = tblsalidas_manto_ref.iddestino "
        conagru &= " where tblsalidas_manto_ref.estado=2"
        conagru &= " and No_inventario='" & tagg & "'"
        conagru &= " union"
        conagru &= " select 'BAJA' AS TIPO ,"
        conagru &= " tblrelacion.clave, linea, tblrelacion.modelo_terminal,no_inventario, '1' as cantidad,descripcion,marca,modelo,serie,nombre_condicion, tblPosiciones.nombre as posicion,"
        conagru &= " fecha_entrada,"
        conagru &= " acta_baja as Orden, "
        conagru &= " 'N/A' as Fecha_Salida, 'N/A' as Guia_salida, 'N/A' as Empresa_Salida,'N/A' as Sala_Salida,"
        conagru &= " CONVERT(VARCHAR,fecha_salida) as Fecha_Salida_Manto,folio_registro as Folio_Manto,'0' as Dias_con_proveedor, or2.nombre_origen as Destino_mantenimiento"
        conagru &= " ,'N/A' as [cambio],'N/A' as [dato_anterior],'N/A' as [dato_nuevo],fecha_baja as Fecha_Comun"
        conagru &= " from tblRefacciones"
        conagru &= " inner join tblposiciones on idposiciones = idalmacen "
        conagru &= " left join tblrelacion on idrelacion = idrel "
        conagru &= " inner join tblsalidas_manto_ref on tblsalidas_manto_ref.idref = idRefacciones "
        conagru &= " inner join tblcondiciones on idcondiciones= tblsalidas_manto_ref.idcondicion_regreso"
        conagru &= " inner join tblorigenes or2 on or2.idorigenes = tblsalidas_manto_ref.iddestino "
        conagru &= " where "
        ' ORDER BY applies to the whole UNION result and uses the name Fecha_Comun given in the
        ' first section, so events come out in chronological order across all sections.
        conagru &= "  No_inventario='" & tagg & "' AND  fecha_baja is not null ORDER BY Fecha_Comun"
        Return conagru
    End Function
    ''' <summary>
    ''' Item substitutions on requests, in the date range. r1 is the item replaced and r2 the new
    ''' one. The left join to tblFuncionarios keeps changes whose user is missing, with a NULL
    ''' Responsable.
    ''' </summary>
    Sub cambiosol()
        Dim consulta As String = "  SELECT  tblsolicitudes_ref.motivo as Orden,tblcambiosol.fecha_registro,funNombre_Usuario as Responsable, tblrelacion.linea,tblrelacion.modelo_terminal,r2.no_inventario as Nuevo,r1.no_inventario as Anterior,tblrelacion.descripcion,tblcambiosol.[motivo_cambio]"
        consulta &= " FROM [JalvofenBD].[dbo].[tblcambiosol] left join tblFuncionarios on funId = iduser inner join tblRefacciones r1 on idrefant = r1.idRefacciones"
        consulta &= " inner join tblRefacciones r2 on idrefnew  = r2.idRefacciones inner join tblrelacion on r1.idrel = idrelacion INNER JOIN tblsolicitudes_ref on idsolicitudes_ref=idsol"
        consulta &= " where tblcambiosol.fecha_registro>=" & FechaSQLinicio(dti.Value) & " and tblcambiosol.fecha_registro<=" & FechaSQLfin(dtf.Value)

        Consultar(consulta)
    End Sub

    ''' <summary>
    ''' Escapes the inventory number, builds the combined history, shows the SQL in TextBox2 and
    ''' fills the history grid.
    ''' </summary>
    Private Sub agrupacionh()
        Dim conagru As String = conagrupa(txttag.Text.Trim.ToUpper.Replace("'", "''"))
        TextBox2.Text = conagru
        Consultarh(conagru)
    End Sub
    ''' <summary>
    ''' Relation conversions of one inventory number, with the conversion state mapped to ATENDIDA
    ''' when estado = 1 and NO ATENDIDA otherwise.
    ''' </summary>
    Private Sub cambiosh()
        Dim consulta As String = ""
        consulta += "    select (IIF(tblconversion.estado=1,'ATENDIDA','NO ATENDIDA')) AS estado,NO_inventario,linea,descripcion,marca,modelo,serie,nombre_condicion,nombre as posicion,cantidad,fecha_entrada,(select nombre_origen from [tbldetalles_guia] inner join [tblnuevaentrada] on idnuevaentrada = identrada  inner join tblorigenes on idorigenes = idorigen where idref = idrefacciones) as origen "
        consulta += "   from tblRefacciones"
        consulta += "  left join tblrelacion on idrelacion = idrel"
        consulta += "  inner join tblPosiciones on idposiciones = idalmacen"
        consulta += "  inner join tblCondiciones on idcondiciones = idcondicion"
        consulta += "  inner join tblconversion on idref = idRefacciones"
        consulta += "  where "
        consulta += "  No_inventario='" & txttag.Text.Trim.ToUpper.Replace("'", "''") & "'"
        Consultarh(consulta)
    End Sub
    Private Sub hisbaja()
        Dim consulta As String = "    select NO_inventario,'BAJA',detalles_baja ,acta_baja ,fecha_baja"
        consulta &= vbCrLf & _
                "" & vbCrLf & _
"          from tblRefacciones" & vbCrLf & _
"         left join tblrelacion on idrelacion = idrel" & vbCrLf & _
"         inner join tblPosiciones on idposiciones = idalmacen" & vbCrLf & _
"" & vbCrLf & _
"         inner join tblCondiciones on idcondiciones = idcondicion" & vbCrLf & _
"         inner join tblLogRefacciones on idrefaccion = idRefacciones" & vbCrLf & _
"         where " & vbCrLf & _
"     No_inventario='" & txttag.Text.Trim.ToUpper & "' AND fecha_baja is not null"


    End Sub
    ''' <summary>
    ''' Change-log entries of one inventory number, one row per tblLogRefacciones record.
    ''' </summary>
    Private Sub cambiosgenh()
        Dim consulta As String = ""
        consulta += "    select NO_inventario,[cambio],[dato_anterior],[dato_nuevo],fecha"
        consulta += "   from tblRefacciones"
        consulta += "  left join tblrelacion on idrelacion = idrel"
        consulta += "  inner join tblPosiciones on idposiciones = idalmacen"
        consulta += "  inner join tblCondiciones on idcondiciones = idcondicion"
        consulta += "  inner join tblLogRefacciones on idrefaccion = idRefacciones"
        consulta += "  where "
        consulta += "  No_inventario='" & txttag.Text.Trim.ToUpper.Replace("'", "''") & "'"
        Consultarh(consulta)
    End Sub

    ''' <summary>
    ''' Chooses history queries from substrings of txthistorico.Text. The checks are independent,
    ''' and each match calls Consultarh, so if several match, the last one decides what
    ''' DataGridView1 shows.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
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
    ''' Maintenance destination of the entered row, passed with folio when a maintenance exit is
    ''' printed.
    ''' </summary>
    Dim hacia As String = ""
    ''' <summary>
    ''' iddetalles_guia of the entered row, passed to frmmotivo by btnmotivo.
    ''' </summary>
    Dim iden As String = ""
    ''' <summary>
    ''' Each lookup has its own Try because the column exists only in some reports. Cells("name")
    ''' throws for a missing column, and a DBNull hacia fails to convert to String. In both cases
    ''' folio and hacia keep their previous values; a DBNull folio reads as "".
    ''' iden is cleared first, so it is non-empty only
    ''' when the entered row has a usable iddetalles_guia.
    ''' </summary>
    Private Sub Grid_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.RowEnter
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
    ''' Selects the print routine. It starts True, but cmdBusquedaNext sets it False before every
    ''' report and True only for maintenance exits.
    ''' </summary>
    Dim ismanto As Boolean = True
    ''' <summary>
    ''' Prints the entered row's folio. Maintenance reports take priority, then a ComboBox1 text
    ''' containing BAJA, and every other case prints a room exit. Only the maintenance routine also
    ''' receives hacia. An empty folio, for example right after a new report, shows a reselect
    ''' message instead.
    ''' </summary>
    Private Sub btnimprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnimprimir.Click
        If Len(folio) > 0 Then
            Me.Cursor = Cursors.WaitCursor
            If ismanto Then
                frmAsignarGuiaSalida.imprimemantofolio(folio, hacia)
            ElseIf ComboBox1.Text.Contains("BAJA") Then
                frmbajaconfirmar.imprimebaja(folio)
            Else
                frmAsignarguiamov.imprimesalida(folio)
            End If
            Me.Cursor = Cursors.Default
        Else
            MessageBox.Show("Seleccione nuevamente el folio a imprimir")
        End If
    End Sub

    Private Sub ToolStripSeparator1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripSeparator1.Click

    End Sub

    Private Sub frmreportesRefaHist_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Filters Grid through busca. Search text shorter than 2 characters gives a LIKE '%text%' on
    ''' no_inventario, with quotes doubled; empty text matches every non-null value. Longer text
    ''' filters the chosen column by equality, first unquoted, then quoted if that expression is
    ''' rejected.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim consult As String = ""
        If txtBusqueda.Text.Length < 2 Then
            consult = "no_inventario  like '%" & txtBusqueda.Text.Replace("'", "''") & "%'"
            Try
                busca.Filter = consult
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
            Grid.Refresh()

            lbltot.Text = "Total: " & Val(Grid.Rows.Count - 1).ToString
            Return
        End If
        If cboFiltroColumna.Text.ToUpper.Contains("FOL") And ComboBox1.Text.ToUpper.Contains("MANT") Then
            consult = cboFiltroColumna.Text & " = " & txtBusqueda.Text & ""
        Else
            consult = cboFiltroColumna.Text & " = " & txtBusqueda.Text & ""
        End If

        ' The unquoted form suits numeric columns, such as folio = 120. Text like ABC is read as a
        ' column name and makes the Filter assignment throw, so the catch retries it as
        ' descripcion = 'ABC' with quotes doubled.
        Try
            consult = cboFiltroColumna.Text & " = " & txtBusqueda.Text & ""
            busca.Filter = consult
        Catch ex As Exception
            consult = cboFiltroColumna.Text & " = '" & txtBusqueda.Text.Replace("'", "''") & "'"
            busca.Filter = consult
        End Try

        Try
            Grid.Refresh()
        Catch ex As Exception
            consult = cboFiltroColumna.Text & " = " & txtBusqueda.Text & ""
        End Try
        Grid.Refresh()

        lbltot.Text = "Total: " & Val(Grid.Rows.Count - 1).ToString
    End Sub
    Dim colsel As String = ""
    ''' <summary>
    ''' Clicking a cell copies that column's header text into cboFiltroColumna, so the next filter
    ''' applies to it. A click with ColumnIndex -1, such as on the row header, throws inside the Try
    ''' and changes nothing.
    ''' </summary>
    Private Sub Grid_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.CellClick
        Try
            Dim selsc As String = sender.columns(e.ColumnIndex).headercell.value
            colsel = selsc
            cboFiltroColumna.Text = colsel

        Catch ex As Exception

        End Try
    End Sub

    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click

    End Sub


    ''' <summary>
    ''' Pressing Enter in txtBusqueda applies the same equality filter as Button4's long-text path,
    ''' unquoted first and quoted on failure. It has no short-text LIKE path.
    ''' </summary>
    Private Sub txtBusqueda_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBusqueda.KeyPress
        If (e.KeyChar = ChrW(Keys.Enter)) Then
            Dim consult As String = ""
            If cboFiltroColumna.Text.ToUpper.Contains("FOL") And ComboBox1.Text.ToUpper.Contains("MANT") Then
                consult = cboFiltroColumna.Text & " = " & txtBusqueda.Text & ""
            Else
                consult = cboFiltroColumna.Text & " = " & txtBusqueda.Text & ""
            End If

            Try
                consult = cboFiltroColumna.Text & " = " & txtBusqueda.Text & ""
                busca.Filter = consult
            Catch ex As Exception
                consult = cboFiltroColumna.Text & " = '" & txtBusqueda.Text.Replace("'", "''") & "'"
                busca.Filter = consult
            End Try

            Try
                Grid.Refresh()
            Catch ex As Exception
                consult = cboFiltroColumna.Text & " = " & txtBusqueda.Text & ""
            End Try
            Grid.Refresh()

            lbltot.Text = "Total: " & Val(Grid.Rows.Count - 1).ToString

        End If
    End Sub

    ''' <summary>
    ''' Replaces any earlier filter with a LIKE '%%' test on descripcion, which matches any
    ''' descripcion value. A report without that column makes the assignment throw, and the message
    ''' is shown.
    ''' </summary>
    Private Sub ToolStripButton3_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            busca.Filter = "descripcion like '%%'"
            Grid.Refresh()
            lbltot.Text = "Total: " & Val(Grid.Rows.Count).ToString
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Opens frmmotivo as an MDI child of frmPrincipalEx and hands it iden. It requires iden to be
    ''' set, which happens only for rows whose iddetalles_guia holds a value, such as general-entry
    ''' rows of the entries report.
    ''' </summary>
    Private Sub btnmotivo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnmotivo.Click
        If iden.Length > 0 Then
            With frmmotivo
                .iden = Me.iden
                .MdiParent = frmPrincipalEx
                .StartPosition = FormStartPosition.CenterScreen
                .Show()
            End With
        Else
            MessageBox.Show("Seleccione nuevamente el dato de la lista")
        End If
    End Sub
End Class
