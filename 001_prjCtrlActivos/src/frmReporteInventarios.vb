' Runs inventory progress queries against SQL Server for each business unit. It shows the results
' in a grid and puts a four-figure summary in a label, and it can export the grid to a
' SpreadsheetML workbook or email each unit's figures. The Consultar button picks one of two query
' builders, depending on whether the asset type filter is checked. Each builder fills Grid from a
' freshly built SQL string, sets the row-count label, then runs a single-row query whose four
' '@'-separated values go into the summary label. The export button deletes and rewrites a fixed
' workbook path, kept in Flnm, before ExportToExcel reads it, and then opens the file. The mail
' button walks the grid rows, looks up the users attached to each row's unit name, and sends them
' an HTML table of that row's figures.
Imports System.IO
Imports System.Data.SqlClient

''' <summary>
''' Form holding the grid, the date pickers dti and dtf, the type list and its check box, the two
''' labels and the progress bar that the methods below read and write.
''' </summary>
Public Class frmReporteInventarios


    ''' <summary>
    ''' Path of the export file. tsbExportarListado_Click sets it before calling ExportToExcel,
    ''' which opens its stream on it, so ExportToExcel must not run before that assignment.
    ''' </summary>
    Dim Flnm As String

    Private Sub tsbSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Export flow: remove the previous file, write a new one only when the grid holds real data
    ''' rows, then ask the shell to open the path with whatever program is associated with .xls.
    ''' </summary>
    Private Sub tsbExportarListado_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbExportarListado.Click
        Me.Cursor = Cursors.WaitCursor

        Flnm = "C:\ControlActivos\CONSULTA.xls"
        Try
            ' Deleting first means a file locked by an open spreadsheet fails here, with a message
            ' and an early exit, rather than partway through writing. The cursor is restored
            ' before leaving because the reset at the end is skipped.
            If File.Exists(Flnm) Then
                File.Delete(Flnm)
            End If
        Catch ex As Exception
            MessageBox.Show("Cierre el documento CONSULTA antes de volver a generar", "TortebexTrack")
            Me.Cursor = Cursors.Arrow
            Exit Sub
        End Try

        ' A grid that allows adding rows shows one empty placeholder row, so RowCount = 1 with row
        ' 0 being IsNewRow means there is nothing to export, and no file is written.
        If Grid.RowCount > 0 AndAlso Not (Grid.RowCount = 1 AndAlso Grid.Rows(0).IsNewRow) Then
            ExportToExcel(Grid)
        End If

        ' When nothing was written, the file was just deleted, so the start fails and the empty
        ' catch hides it. The same catch hides a missing file association.
        Try
            Process.Start("C:\ControlActivos\CONSULTA.xls")
        Catch ex As Exception
        End Try

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Writes the grid as Excel 2003 XML Spreadsheet text, and the mso-application processing
    ''' instruction lets Excel open it despite the .xls name. Style hdr is for header cells (bold,
    ''' centered, borders on three sides), ksg is the row style, and isi is for data cells with
    ''' borders on all four sides. The first row holds the column header texts, and each later row
    ''' holds one grid row.
    ''' </summary>
    Private Sub ExportToExcel(ByVal DGV As DataGridView)
        Dim strm As New StreamWriter(Flnm, False)

        strm.WriteLine("<?xml version=""1.0""?>")
        strm.WriteLine("<?mso-application progid=""Excel.Sheet""?>")
        strm.WriteLine("<Workbook xmlns=""urn:schemas-microsoft-com:office:spreadsheet"" xmlns:ss=""urn:schemas-microsoft-com:office:spreadsheet"">")

        strm.WriteLine("    <Styles>")
        strm.WriteLine("        <Style ss:ID=""hdr"">")
        strm.WriteLine("            <Alignment ss:Horizontal=""Center""/>")
        strm.WriteLine("            <Borders>")
        strm.WriteLine("                <Border ss:Position=""Left"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        strm.WriteLine("                <Border ss:Position=""Right"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        strm.WriteLine("                <Border ss:Position=""Top"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        strm.WriteLine("            </Borders>")
        strm.WriteLine("            <Font ss:FontName=""Calibri"" ss:Size=""11"" ss:Bold=""1""/>")
        strm.WriteLine("        </Style>")
        strm.WriteLine("        <Style ss:ID=""ksg"">")
        strm.WriteLine("            <Alignment ss:Vertical=""Bottom""/>")
        strm.WriteLine("            <Borders/>")
        strm.WriteLine("            <Font ss:FontName=""Calibri""/>")
        strm.WriteLine("        </Style>")
        strm.WriteLine("        <Style ss:ID=""isi"">")
        strm.WriteLine("            <Borders>")
        strm.WriteLine("                <Border ss:Position=""Bottom"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        strm.WriteLine("                <Border ss:Position=""Left"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        strm.WriteLine("                <Border ss:Position=""Right"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        strm.WriteLine("                <Border ss:Position=""Top"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        strm.WriteLine("            </Borders>")
        strm.WriteLine("            <Font ss:FontName=""Calibri"" ss:Size=""10""/>")
        strm.WriteLine("        </Style>")
        strm.WriteLine("    </Styles>")

        strm.WriteLine("    <Worksheet ss:Name=""Pendientes"">")
        strm.WriteLine("        <Table>")
        ' Only the first five columns get an explicit width of 100 points; any further grid
        ' columns fall back to Excel's default width.
        strm.WriteLine("            <Column ss:Width=""100""/>")
        strm.WriteLine("            <Column ss:Width=""100""/>")
        strm.WriteLine("            <Column ss:Width=""100""/>")
        strm.WriteLine("            <Column ss:Width=""100""/>")
        strm.WriteLine("            <Column ss:Width=""100""/>")

        strm.WriteLine("            <Row ss:StyleID=""ksg"">")
        For colCont As Integer = 0 To DGV.Columns.Count - 1
            ' DoEvents lets the form repaint and handle input during long exports, since the whole
            ' write runs on the UI thread.
            Application.DoEvents()
            strm.WriteLine("            <Cell ss:StyleID=""hdr"">")
            strm.WriteLine("                <Data ss:Type=""String"">{0}</Data>", DGV.Columns(colCont).HeaderText)
            strm.WriteLine("            </Cell>")
        Next
        strm.WriteLine("            </Row>")

        ' Stops at RowCount - 2 to leave out the last row, taken to be the new-row placeholder.
        ' With 10 data rows plus the placeholder, RowCount is 11 and rows 0 through 9 are written.
        For RowCont As Integer = 0 To DGV.RowCount - 2
            Application.DoEvents()
            strm.WriteLine("        <Row ss:StyleID=""ksg"" ss:utoFitHeight =""0"">")
            For colCont As Integer = 0 To DGV.Columns.Count - 1
                Application.DoEvents()
                strm.WriteLine("        <Cell ss:StyleID=""isi"">")
                Try
                    ' SecurityElement.Escape turns <, >, &, quotes and apostrophes into XML
                    ' entities so cell text cannot break the markup. A Nothing cell value makes
                    ' ToString throw, and the catch then writes an empty Data element so the row
                    ' keeps one cell per column.
                    strm.WriteLine("            <Data ss:Type=""String"">{0}</Data>", System.Security.SecurityElement.Escape(DGV.Item(colCont, RowCont).Value.ToString.Trim))
                Catch ex As Exception
                    strm.WriteLine("            <Data ss:Type=""String"">{0}</Data>", "")
                End Try
                strm.WriteLine("        </Cell>")
            Next
            strm.WriteLine("        </Row>")
        Next

        strm.WriteLine("        </Table>")
        strm.WriteLine("    </Worksheet>")
        strm.WriteLine("</Workbook>")
        ' Close flushes the buffered text to disk; the file is incomplete until this runs.
        strm.Close()
        strm = Nothing
    End Sub

    ''' <summary>
    ''' Per-unit figures restricted to the asset type chosen in txttipoactivo, one row per
    ''' tblUnidadNegocio entry. Each column is a subquery correlated with the outer un1 row. The
    ''' columns are: assets of that type whose cost center belongs to the unit; those inventoried
    ''' within dti..dtf; the percentage of the two; and non-cancelled tblES movements into and out
    ''' of the unit within the range.
    ''' </summary>
    Private Sub consultacontipo()
        Dim sSQl As String

        sSQl = ""
        sSQl = sSQl + " select  NombreUN,"
        ' Dates are compared after CONVERT(DATE, ...), so time of day is ignored and both ends of
        ' the range are inclusive. FechaSQL supplies the literal for each picker value.
        sSQl = sSQl + " (select COUNT(bieidbien) from tblBien inner join tblCentroCostos cc1 on cc1.idCentroCostos = tblBien.bieF_Centro_Costos inner join tblTipoActivo on bieF_Tipo_Activo=idTipoActivo " & _
                      " where cc1.idUnidadNegocio = un1.idUnidadNegocio" & _
                     " and idTipoActivo=" & txttipoactivo.SelectedValue.ToString & ") as Total_Activos,"

        sSQl = sSQl + " (select COUNT(bieidbien) from tblBien inner join tblCentroCostos cc1 on cc1.idCentroCostos = tblBien.bieF_Centro_Costos inner join tblTipoActivo on bieF_Tipo_Activo=idTipoActivo " & _
                      " where cc1.idUnidadNegocio = un1.idUnidadNegocio  and CONVERT(DATE,bieF_Fecha_Inventario) >= " & mdlFunciones.FechaSQL(dti.Value) + _
                      " and CONVERT(DATE,bieF_Fecha_Inventario) <= " & mdlFunciones.FechaSQL(dtf.Value) & " and idTipoActivo=" & txttipoactivo.SelectedValue.ToString & ") as Total_Consolidados,"

        ' IIF yields 'NA' when the unit has no assets of the type, so the division is never
        ' reached with a zero denominator. Otherwise both counts are multiplied by 1.0 to force
        ' decimal instead of integer division, which would give 0 for any partial count. For
        ' example, 37 inventoried of 120 gives 37/120*100 = 30.8333, which ROUND to 2 places makes
        ' 30.83, shown as '30.83%'.
        sSQl = sSQl + " IIF ( (select COUNT(bieidbien) from tblBien inner join tblCentroCostos cc1 on cc1.idCentroCostos = tblBien.bieF_Centro_Costos inner join tblTipoActivo on bieF_Tipo_Activo=idTipoActivo " & _
                        " where cc1.idUnidadNegocio = un1.idUnidadNegocio and idTipoActivo=" & txttipoactivo.SelectedValue.ToString & ")=0, 'NA', "
        sSQl = sSQl + " CONCAT(CAST(ROUND((((select COUNT(bieidbien) from tblBien inner join tblCentroCostos cc1 on cc1.idCentroCostos = tblBien.bieF_Centro_Costos inner join tblTipoActivo on bieF_Tipo_Activo=idTipoActivo " & _
                    " where cc1.idUnidadNegocio = un1.idUnidadNegocio and idTipoActivo=" & txttipoactivo.SelectedValue.ToString & " and CONVERT(DATE,bieF_Fecha_Inventario) >= " + mdlFunciones.FechaSQL(dti.Value) + _
                    " and CONVERT(DATE,bieF_Fecha_Inventario) <= " + mdlFunciones.FechaSQL(dtf.Value) + _
                    ")*1.0/(select COUNT(bieidbien) from tblBien inner join tblCentroCostos cc1 on cc1.idCentroCostos = tblBien.bieF_Centro_Costos inner join tblTipoActivo on bieF_Tipo_Activo=idTipoActivo " & _
                    " where cc1.idUnidadNegocio = un1.idUnidadNegocio and idTipoActivo=" & txttipoactivo.SelectedValue.ToString & ")*1.0)*100.0),2) AS float),'%')) as Avance,"

        ' Entries are counted by destination unit (idUNE) and exits by source unit (idUNS), so a
        ' transfer between two units shows as an entry in one row and an exit in the other.
        ' iscancelado = 0 drops cancelled folios.
        sSQl = sSQl + " (select COUNT(Folio) from tblES ES1 inner join tblbien on idbien = bieidBien inner join tblTipoActivo on bieF_Tipo_Activo=idTipoActivo " & _
                      " where ES1.idUNE   = un1.idUnidadNegocio and iscancelado =0 and CONVERT(DATE,feReg) >= " + mdlFunciones.FechaSQL(dti.Value) + _
                      " and CONVERT(DATE,feReg) <= " + mdlFunciones.FechaSQL(dtf.Value) & " and idTipoActivo=" & txttipoactivo.SelectedValue.ToString & ") as Total_Entradas,"
        sSQl = sSQl + " (select COUNT(Folio) from tblES ES2 inner join tblbien on idbien = bieidBien inner join tblTipoActivo on bieF_Tipo_Activo=idTipoActivo " & _
                      " where ES2.idUNS   = un1.idUnidadNegocio and iscancelado =0 and CONVERT(DATE,feReg) >= " + mdlFunciones.FechaSQL(dti.Value) + _
                      " and CONVERT(DATE,feReg) <= " + mdlFunciones.FechaSQL(dtf.Value) + " and idTipoActivo=" + txttipoactivo.SelectedValue.ToString + ") as Total_Salidas"

        sSQl = sSQl & " from tblUnidadNegocio UN1"
        sSQl = sSQl & " order by NombreUN "


        ' Fill opens the connection if it is closed and closes it again afterwards, leaving an
        ' already open connection as it was.
        Dim myConnection As SqlConnection = pfAbrirConexionEx()
        Dim dad = New SqlDataAdapter(sSQl, myConnection)
        Dim dSet = New DataSet()

        ' If the query fails, its message is shown and the grid keeps its previous contents; the
        ' adapter is disposed in either case.
        Try
            dad.Fill(dSet, "BienCon")
            ' Clears the old columns before rebinding, because the two queries return different
            ' column sets.
            ' Mono's grid sizes every column to all cells as each column is added, before the new
            ' row has a cell for it: the columns are sized once they are all in.
            Grid.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None
            Grid.Columns.Clear()
            Grid.DataSource = dSet.Tables("BienCon")
            Grid.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            dad.Dispose()
        End Try

        Try
            ' Subtracts one for the trailing placeholder row, matching the export's assumption: 10
            ' data rows give RowCount 11 and the label reads 'Total: 10'.
            lbltot.Text = "Total: " & (Grid.RowCount - 1).ToString
        Catch ex As Exception

        End Try

        ' Summary query with the same measures but no per-unit correlation, so each subquery gives
        ' a total across all units for the type. The outer FROM over tblUnidadNegocio only
        ' supplies a row for TOP 1 to return. Any exception here stops the label update at the
        ' point where it occurs and is swallowed.
        Try
            sSQl = ""
            sSQl = sSQl + " select top 1 "
            sSQl = sSQl + " (select COUNT(bieidbien) from tblBien inner join tblTipoActivo on bieF_Tipo_Activo=idTipoActivo inner join tblCentroCostos cc1 on cc1.idCentroCostos = tblBien.bieF_Centro_Costos where idTipoActivo=" & txttipoactivo.SelectedValue.ToString & ") as Total_Activos,"
            ' The date range sits in the ON clause of the inner join, which filters rows the same
            ' way a WHERE clause would.
            sSQl = sSQl + " (select COUNT(bieidbien) from tblBien inner join tblTipoActivo on bieF_Tipo_Activo=idTipoActivo  inner join tblCentroCostos cc1 on cc1.idCentroCostos = tblBien.bieF_Centro_Costos and CONVERT(DATE,bieF_Fecha_Inventario) >= " + mdlFunciones.FechaSQL(dti.Value) + _
                          " and CONVERT(DATE,bieF_Fecha_Inventario) <= " + mdlFunciones.FechaSQL(dtf.Value) & "and idTipoActivo=" & txttipoactivo.SelectedValue.ToString & ") as Total_Consolidados,"
            sSQl = sSQl + " IIF ( (select COUNT(bieidbien) from tblBien inner join tblTipoActivo on bieF_Tipo_Activo=idTipoActivo  inner join tblCentroCostos cc1 on cc1.idCentroCostos = tblBien.bieF_Centro_Costos where idTipoActivo=" & txttipoactivo.SelectedValue.ToString & ")=0, 'NA', "
            sSQl = sSQl + " CONCAT(CAST(ROUND((((select COUNT(bieidbien) from tblBien inner join tblTipoActivo on bieF_Tipo_Activo=idTipoActivo  inner join tblCentroCostos cc1 on cc1.idCentroCostos = tblBien.bieF_Centro_Costos" & _
                        " and CONVERT(DATE,bieF_Fecha_Inventario) >= " + mdlFunciones.FechaSQL(dti.Value) + _
                        " and CONVERT(DATE,bieF_Fecha_Inventario) <= " + mdlFunciones.FechaSQL(dtf.Value) & " and idTipoActivo=" & txttipoactivo.SelectedValue.ToString & ")" & _
                        "*1.0/(select COUNT(bieidbien) from tblBien inner join tblTipoActivo on bieF_Tipo_Activo=idTipoActivo  inner join tblCentroCostos cc1 on cc1.idCentroCostos = tblBien.bieF_Centro_Costos where idTipoActivo=" & txttipoactivo.SelectedValue.ToString & ")*1.0)*100.0),2) AS float),'%')) as Avance,"
            ' Unlike the per-unit columns, movements are counted once per folio with no entry/exit
            ' split, so a transfer counts one time.
            sSQl = sSQl + " (select COUNT(Folio) from tblES ES1 " & _
                            " inner join tblbien on idbien = bieidBien inner join tblTipoActivo on bieF_Tipo_Activo=idTipoActivo  where iscancelado =0 and CONVERT(DATE,feReg) >= " + mdlFunciones.FechaSQL(dti.Value) + _
                          " and CONVERT(DATE,feReg) <= " + mdlFunciones.FechaSQL(dtf.Value) & " and idTipoActivo=" & txttipoactivo.SelectedValue.ToString & ") as Total_Movimientos"


            sSQl = sSQl & " from tblUnidadNegocio UN1"

            ' The result is split on '@', and the pieces are read in select order: total assets,
            ' inventoried assets, progress and movements.
            Dim saux() As String = getdatos(sSQl, 4).Split("@")

            lblresumen.Text = "Total de bienes: " & saux(0) & ControlChars.NewLine
            lblresumen.Text = lblresumen.Text & "Bienes Consolidados: " & saux(1) & ControlChars.NewLine
            lblresumen.Text = lblresumen.Text & "Avance: " & saux(2) & ControlChars.NewLine
            lblresumen.Text = lblresumen.Text & "Total de Movimientos: " & saux(3) & ControlChars.NewLine


        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' Used when checktipo is unchecked. It fills the grid with a breakdown by business unit and
    ''' asset class across all asset types, and fills the summary label with totals over all assets.
    ''' </summary>
    Private Sub consultasintipo()
        Dim sSQl As String

        sSQl = ""
        sSQl = sSQl + " select  NombreUN,"
        sSQl = sSQl + " (select COUNT(bieidbien) from tblBien inner join tblCentroCostos cc1 on cc1.idCentroCostos = tblBien.bieF_Centro_Costos where cc1.idUnidadNegocio = un1.idUnidadNegocio) as Total_Activos,"
        sSQl = sSQl + " (select COUNT(bieidbien) from tblBien inner join tblCentroCostos cc1 on cc1.idCentroCostos = tblBien.bieF_Centro_Costos where cc1.idUnidadNegocio = un1.idUnidadNegocio  and CONVERT(DATE,bieF_Fecha_Inventario) >= " + mdlFunciones.FechaSQL(dti.Value) + _
                      " and CONVERT(DATE,bieF_Fecha_Inventario) <= " + mdlFunciones.FechaSQL(dtf.Value) & ") as Inventariados,"
        sSQl = sSQl + " (select COUNT(Folio) from tblES ES1 where ES1.idUNE   = un1.idUnidadNegocio and iscancelado =0 and CONVERT(DATE,feReg) >= " + mdlFunciones.FechaSQL(dti.Value) + _
                      " and CONVERT(DATE,feReg) <= " + mdlFunciones.FechaSQL(dtf.Value) & ") as Total_Entradas,"
        sSQl = sSQl + " (select COUNT(Folio) from tblES ES2 where ES2.idUNS   = un1.idUnidadNegocio and iscancelado =0 and CONVERT(DATE,feReg) >= " + mdlFunciones.FechaSQL(dti.Value) + _
                      " and CONVERT(DATE,feReg) <= " + mdlFunciones.FechaSQL(dtf.Value) & ") as Total_Salidas,"
        sSQl = sSQl + " IIF ( (select COUNT(bieidbien) from tblBien inner join tblCentroCostos cc1 on cc1.idCentroCostos = tblBien.bieF_Centro_Costos" & _
                        " where cc1.idUnidadNegocio = un1.idUnidadNegocio)=0, 'NA', "
        sSQl = sSQl + " CONCAT(CAST(ROUND((((select COUNT(bieidbien) from tblBien inner join tblCentroCostos cc1 on cc1.idCentroCostos = tblBien.bieF_Centro_Costos" & _
                    " where cc1.idUnidadNegocio = un1.idUnidadNegocio and CONVERT(DATE,bieF_Fecha_Inventario) >= " + mdlFunciones.FechaSQL(dti.Value) + _
                    " and CONVERT(DATE,bieF_Fecha_Inventario) <= " + mdlFunciones.FechaSQL(dtf.Value) & ")" & _
                    "*1.0/(select COUNT(bieidbien) from tblBien inner join tblCentroCostos cc1 on cc1.idCentroCostos = tblBien.bieF_Centro_Costos" & _
                    " where cc1.idUnidadNegocio = un1.idUnidadNegocio)*1.0)*100.0),2) AS float),'%')) as Avance "
        sSQl = sSQl & " from tblUnidadNegocio UN1"
        sSQl = sSQl & " order by NombreUN "

        sSQl = ""
        ' The outer FROM joins every asset to its cost center, unit, type and class, giving one
        ' row per asset. DISTINCT over the whole select list collapses these to one row per unit
        ' and class combination, since every other column is a subquery depending only on those
        ' two. Rows are ordered by unit name.
        sSQl = sSQl & " select  distinct (CLASE.NombreCA),NombreUN,"

        sSQl = sSQl + " (select COUNT(Folio) from tblES ES1 " & _
            " inner join tblBien on bieIdBien = idBien " & _
            " inner join tblCentroCostos cc1 on cc1.idCentroCostos = tblBien.bieF_Centro_Costos " & _
            " inner join tblTipoActivo on idTipoActivo = bieF_Tipo_Activo " & _
            " inner join tblClaseActivo CLA on CLA.idClaseActivo = tblTipoActivo.idClaseActivo " & _
            " where ES1.idUNE   = un1.idUnidadNegocio AND CLA.idClaseActivo = CLASE.idClaseActivo " & _
            " and iscancelado =0 and CONVERT(DATE,feReg) >=  " + mdlFunciones.FechaSQL(dti.Value) + _
                      " and CONVERT(DATE,feReg) <=  " + mdlFunciones.FechaSQL(dtf.Value) & " ) as Total_Entradas,"

        ' Exits are split by the Deshabilita flag of their exit type: flag 0 counts here as
        ' Total_Salidas, flag 1 below as Total_Bajas.
        sSQl = sSQl + " (select COUNT(Folio) from tblES ES2 " & _
          " inner join tblBien on bieIdBien = idBien " & _
          " inner join tblCentroCostos cc1 on cc1.idCentroCostos = tblBien.bieF_Centro_Costos " & _
          " inner join tblTipoActivo on idTipoActivo = bieF_Tipo_Activo " & _
          " inner join tblClaseActivo CLA on CLA.idClaseActivo = tblTipoActivo.idClaseActivo " & _
          " inner join tblTipoSalida on es2.idTipoSalida = tblTipoSalida.idTipoSalida " & _
          " where ES2.idUNS   = un1.idUnidadNegocio AND CLA.idClaseActivo = CLASE.idClaseActivo and tblTipoSalida.Deshabilita =0 " & _
          " and iscancelado =0 and CONVERT(DATE,feReg) >=  " + mdlFunciones.FechaSQL(dti.Value) + _
                      " and CONVERT(DATE,feReg) <=  " + mdlFunciones.FechaSQL(dtf.Value) & " ) as Total_Salidas,"


        ' Registrations come from tblLogAlta, matched to assets by tag and to the unit by idun,
        ' within the date range.
        sSQl = sSQl + " (select COUNT(idlog) from tblLogAlta ES2 " & _
            " inner join tblBien on tblbien.bieF_Tag = tag " & _
            " inner join tblTipoActivo on idTipoActivo = bieF_Tipo_Activo " & _
            " inner join tblClaseActivo CLA on CLA.idClaseActivo = tblTipoActivo.idClaseActivo " & _
            " where idun   = un1.idUnidadNegocio AND CLA.idClaseActivo = CLASE.idClaseActivo " & _
            " and CONVERT(DATE,fecha) >=  " + mdlFunciones.FechaSQL(dti.Value) + _
                      " and CONVERT(DATE,fecha) <=  " + mdlFunciones.FechaSQL(dtf.Value) & " ) as Total_Altas,"


        sSQl = sSQl + " (select COUNT(Folio) from tblES ES2 " & _
     " inner join tblBien on bieIdBien = idBien " & _
     " inner join tblCentroCostos cc1 on cc1.idCentroCostos = tblBien.bieF_Centro_Costos " & _
     " inner join tblTipoActivo on idTipoActivo = bieF_Tipo_Activo " & _
     " inner join tblClaseActivo CLA on CLA.idClaseActivo = tblTipoActivo.idClaseActivo " & _
     " inner join tblTipoSalida on es2.idTipoSalida = tblTipoSalida.idTipoSalida " & _
     " where ES2.idUNS   = un1.idUnidadNegocio AND CLA.idClaseActivo = CLASE.idClaseActivo and tblTipoSalida.Deshabilita =1 " & _
     " and iscancelado =0 and CONVERT(DATE,feReg) >=  " + mdlFunciones.FechaSQL(dti.Value) + _
                 " and CONVERT(DATE,feReg) <=  " + mdlFunciones.FechaSQL(dtf.Value) & " ) as Total_Bajas,"

        ' Net movement for the period: entries plus registrations minus exits minus retirements,
        ' each subquery repeating a column above. For example, 5 entries, 2 registrations, 3 exits
        ' and 1 retirement give 5 + 2 - 3 - 1 = 3.
        sSQl = sSQl + " ((select COUNT(Folio) from tblES ES1 " & _
            " inner join tblBien on bieIdBien = idBien " & _
            " inner join tblCentroCostos cc1 on cc1.idCentroCostos = tblBien.bieF_Centro_Costos " & _
            " inner join tblTipoActivo on idTipoActivo = bieF_Tipo_Activo " & _
            " inner join tblClaseActivo CLA on CLA.idClaseActivo = tblTipoActivo.idClaseActivo " & _
            " where ES1.idUNE   = un1.idUnidadNegocio AND CLA.idClaseActivo = CLASE.idClaseActivo " & _
            " and iscancelado =0 and CONVERT(DATE,feReg) >=  " + mdlFunciones.FechaSQL(dti.Value) + _
                      " and CONVERT(DATE,feReg) <=  " + mdlFunciones.FechaSQL(dtf.Value) & " )" & _
          "+(select COUNT(idlog) from tblLogAlta ES2 " & _
            " inner join tblBien on tblbien.bieF_Tag = tag " & _
            " inner join tblTipoActivo on idTipoActivo = bieF_Tipo_Activo" & _
            " inner join tblClaseActivo CLA on CLA.idClaseActivo = tblTipoActivo.idClaseActivo " & _
            " where idun   = un1.idUnidadNegocio AND CLA.idClaseActivo = CLASE.idClaseActivo" & _
            " and CONVERT(DATE,fecha) >=  " + mdlFunciones.FechaSQL(dti.Value) & _
                      " and CONVERT(DATE,fecha) <=  " + mdlFunciones.FechaSQL(dtf.Value) & " )" & _
            "-(select COUNT(Folio) from tblES ES2 " & _
     " inner join tblBien on bieIdBien = idBien " & _
     " inner join tblCentroCostos cc1 on cc1.idCentroCostos = tblBien.bieF_Centro_Costos " & _
     " inner join tblTipoActivo on idTipoActivo = bieF_Tipo_Activo " & _
     " inner join tblClaseActivo CLA on CLA.idClaseActivo = tblTipoActivo.idClaseActivo " & _
     " inner join tblTipoSalida on es2.idTipoSalida = tblTipoSalida.idTipoSalida " & _
     " where ES2.idUNS   = un1.idUnidadNegocio AND CLA.idClaseActivo = CLASE.idClaseActivo and tblTipoSalida.Deshabilita =0 " & _
     " and iscancelado =0 and CONVERT(DATE,feReg) >=  " + mdlFunciones.FechaSQL(dti.Value) + _
                 " and CONVERT(DATE,feReg) <=  " + mdlFunciones.FechaSQL(dtf.Value) & " )" & _
             "-(select COUNT(Folio) from tblES ES2 " & _
    " inner join tblBien on bieIdBien = idBien " & _
    " inner join tblCentroCostos cc1 on cc1.idCentroCostos = tblBien.bieF_Centro_Costos " & _
    " inner join tblTipoActivo on idTipoActivo = bieF_Tipo_Activo " & _
    " inner join tblClaseActivo CLA on CLA.idClaseActivo = tblTipoActivo.idClaseActivo " & _
    " inner join tblTipoSalida on es2.idTipoSalida = tblTipoSalida.idTipoSalida " & _
    " where ES2.idUNS   = un1.idUnidadNegocio AND CLA.idClaseActivo = CLASE.idClaseActivo and tblTipoSalida.Deshabilita =1 " & _
    " and iscancelado =0 and CONVERT(DATE,feReg) >=  " + mdlFunciones.FechaSQL(dti.Value) + _
                 " and CONVERT(DATE,feReg) <=  " + mdlFunciones.FechaSQL(dtf.Value) & " )) as Movimientos_Periodo,"


        ' Actualizado and Inventario_final both count every asset of the unit and class regardless
        ' of date. Inventariados counts those inventoried within the range, and Por_Inventariar
        ' those with an inventory date before the start. An asset dated after dtf, or with no
        ' date, falls in neither of the last two.
        sSQl = sSQl + " (select COUNT(bieidbien) from tblBien" & _
                        " inner join tblCentroCostos cc1 on cc1.idCentroCostos = tblBien.bieF_Centro_Costos" & _
                        " inner join tblTipoActivo on idTipoActivo = bieF_Tipo_Activo" & _
                        " inner join tblClaseActivo CLA on CLA.idClaseActivo = tblTipoActivo.idClaseActivo" & _
                        " where cc1.idUnidadNegocio = un1.idUnidadNegocio AND CLA.idClaseActivo = CLASE.idClaseActivo) as Actualizado, " & _
                         " (select COUNT(bieidbien) from tblBien" & _
                        " inner join tblCentroCostos cc1 on cc1.idCentroCostos = tblBien.bieF_Centro_Costos" & _
                        " inner join tblTipoActivo on idTipoActivo = bieF_Tipo_Activo" & _
                        " inner join tblClaseActivo CLA on CLA.idClaseActivo = tblTipoActivo.idClaseActivo" & _
                        " where cc1.idUnidadNegocio = un1.idUnidadNegocio AND CLA.idClaseActivo = CLASE.idClaseActivo" & _
                        " and CONVERT(DATE,bieF_Fecha_Inventario) >=  " + mdlFunciones.FechaSQL(dti.Value) & _
                        " and CONVERT(DATE,bieF_Fecha_Inventario) <=  " + mdlFunciones.FechaSQL(dtf.Value) & " ) as Inventariados, " & _
                         " (select COUNT(bieidbien) from tblBien" & _
                        " inner join tblCentroCostos cc1 on cc1.idCentroCostos = tblBien.bieF_Centro_Costos" & _
                        " inner join tblTipoActivo on idTipoActivo = bieF_Tipo_Activo" & _
                        " inner join tblClaseActivo CLA on CLA.idClaseActivo = tblTipoActivo.idClaseActivo" & _
                        " where cc1.idUnidadNegocio = un1.idUnidadNegocio AND CLA.idClaseActivo = CLASE.idClaseActivo" & _
                        " and CONVERT(DATE,bieF_Fecha_Inventario) <  " + mdlFunciones.FechaSQL(dti.Value) & "  ) as Por_Inventariar, " & _
                        " (select COUNT(bieidbien) from tblBien" & _
                        " inner join tblCentroCostos cc1 on cc1.idCentroCostos = tblBien.bieF_Centro_Costos" & _
                        " inner join tblTipoActivo on idTipoActivo = bieF_Tipo_Activo" & _
                        " inner join tblClaseActivo CLA on CLA.idClaseActivo = tblTipoActivo.idClaseActivo" & _
                        " where cc1.idUnidadNegocio = un1.idUnidadNegocio AND CLA.idClaseActivo = CLASE.idClaseActivo) as Inventario_final, "

        ' There is no 'NA' guard here, yet the denominator cannot be zero. Every outer row comes
        ' from an asset of that unit and class, and the count uses the same joins, so it includes
        ' at least that asset. Rounding and the '%' suffix work as in consultacontipo.
        sSQl = sSQl + " CONCAT(CAST(ROUND((((select COUNT(bieidbien) from tblBien inner join tblCentroCostos cc1 on cc1.idCentroCostos = tblBien.bieF_Centro_Costos" & _
                    " inner join tblTipoActivo on idTipoActivo = bieF_Tipo_Activo" & _
                    " inner join tblClaseActivo CLA on CLA.idClaseActivo = tblTipoActivo.idClaseActivo " & _
                    " where cc1.idUnidadNegocio = un1.idUnidadNegocio " & _
                    " AND CLA.idClaseActivo = CLASE.idClaseActivo" & _
                    " and CONVERT(DATE,bieF_Fecha_Inventario) >=  " + mdlFunciones.FechaSQL(dti.Value) & _
                    " and CONVERT(DATE,bieF_Fecha_Inventario) <=  " + mdlFunciones.FechaSQL(dtf.Value) & " )" & _
                    "*1.0/(select COUNT(bieidbien) from tblBien inner join tblCentroCostos cc1 on cc1.idCentroCostos = tblBien.bieF_Centro_Costos " & _
                    " inner join tblTipoActivo on idTipoActivo = bieF_Tipo_Activo" & _
                    " inner join tblClaseActivo CLA on CLA.idClaseActivo = tblTipoActivo.idClaseActivo " & _
                    " where cc1.idUnidadNegocio = un1.idUnidadNegocio " & _
                    " AND CLA.idClaseActivo = CLASE.idClaseActivo)*1.0)*100.0),2) AS float),'%') AS AVANCE"

        sSQl = sSQl & " from tblBien inner join tblCentroCostos on tblCentroCostos.idCentroCostos = tblBien.bieF_Centro_Costos" & _
       " inner join tblUnidadNegocio UN1 on UN1.idUnidadNegocio = tblCentroCostos.idUnidadNegocio " & _
       " INNER JOIN tblTipoActivo on tblBien.bieF_Tipo_Activo = tblTipoActivo.idTipoActivo" & _
       " INNER JOIN tblClaseActivo CLASE on CLASE.idClaseActivo = tblTipoActivo.idClaseActivo order by NombreUN "


        Dim myConnection As SqlConnection = pfAbrirConexionEx()
        Dim dad = New SqlDataAdapter(sSQl, myConnection)
        Dim dSet = New DataSet()

        Try
            dad.Fill(dSet, "BienCon")
            ' Same rebinding sequence as in consultacontipo, for the same reasons.
            Grid.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None
            Grid.Columns.Clear()
            Grid.DataSource = dSet.Tables("BienCon")
            Grid.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            dad.Dispose()
        End Try

        Try
            lbltot.Text = "Total: " & (Grid.RowCount - 1).ToString
        Catch ex As Exception

        End Try

        ' Summary over all assets: the values are totals across every unit, and movements count
        ' every non-cancelled tblES folio in the range, with no join to assets.
        Try
            sSQl = ""
            sSQl = sSQl + " select top 1 "
            ' Because of the inner join, only assets whose cost center exists in tblCentroCostos
            ' are counted.
            sSQl = sSQl + " (select COUNT(bieidbien) from tblBien inner join tblCentroCostos cc1 on cc1.idCentroCostos = tblBien.bieF_Centro_Costos) as Total_Activos,"
            sSQl = sSQl + " (select COUNT(bieidbien) from tblBien inner join tblCentroCostos cc1 " & _
                            "on cc1.idCentroCostos = tblBien.bieF_Centro_Costos and CONVERT(DATE,bieF_Fecha_Inventario) >= " + mdlFunciones.FechaSQL(dti.Value) + _
                          " and CONVERT(DATE,bieF_Fecha_Inventario) <= " + mdlFunciones.FechaSQL(dtf.Value) & ") as Total_Consolidados,"
            sSQl = sSQl + " IIF ( (select COUNT(bieidbien) from tblBien inner join tblCentroCostos cc1 on cc1.idCentroCostos = tblBien.bieF_Centro_Costos)=0, 'NA', "
            sSQl = sSQl + " CONCAT(CAST(ROUND((((select COUNT(bieidbien) from tblBien inner join tblCentroCostos cc1 on cc1.idCentroCostos = tblBien.bieF_Centro_Costos" & _
                        " and CONVERT(DATE,bieF_Fecha_Inventario) >= " + mdlFunciones.FechaSQL(dti.Value) + _
                        " and CONVERT(DATE,bieF_Fecha_Inventario) <= " + mdlFunciones.FechaSQL(dtf.Value) & ")" & _
                        "*1.0/(select COUNT(bieidbien) from tblBien inner join tblCentroCostos cc1 on cc1.idCentroCostos = tblBien.bieF_Centro_Costos)*1.0)*100.0),2) AS float),'%')) as Avance,"
            sSQl = sSQl + " (select COUNT(Folio) from tblES ES1 where iscancelado =0 and CONVERT(DATE,feReg) >= " + mdlFunciones.FechaSQL(dti.Value) + _
                          " and CONVERT(DATE,feReg) <= " + mdlFunciones.FechaSQL(dtf.Value) & ") as Total_Movimientos"


            sSQl = sSQl & " from tblUnidadNegocio UN1"

            Dim saux() As String = getdatos(sSQl, 4).Split("@")

            lblresumen.Text = "Total de bienes: " & saux(0) & ControlChars.NewLine
            lblresumen.Text = lblresumen.Text & "Bienes Consolidados: " & saux(1) & ControlChars.NewLine
            lblresumen.Text = lblresumen.Text & "Avance: " & saux(2) & ControlChars.NewLine
            lblresumen.Text = lblresumen.Text & "Total de Movimientos: " & saux(3) & ControlChars.NewLine


        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Shows the wait cursor while the chosen query runs; Fill errors are caught inside both query
    ''' methods, so the cursor is reset afterwards.
    ''' </summary>
    Private Sub btnConsultar_Click(sender As System.Object, e As System.EventArgs) Handles btnConsultar.Click
        Me.Cursor = Cursors.WaitCursor
        If checktipo.Checked Then
            consultacontipo()
        Else
            consultasintipo()
        End If
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Unit name of the row being mailed. It is set for each row and used as the key when looking
    ''' up that row's recipients.
    ''' </summary>
    Dim idselec As String = ""
    ''' <summary>
    ''' Sends one mail per grid row, containing an HTML table with that unit's total assets,
    ''' progress, entries and exits. It is addressed to every user whose unit has the row's unit
    ''' name. Cells are read by the column names the type-filtered query produces. A row where a
    ''' lookup or the send throws is skipped by the empty catch, and the loop goes on.
    ''' </summary>
    Private Sub ToolStripButton1_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton1.Click

        Dim sMensaje As String = "Que tal buen dia, confirmo la recepcion de la siguiente guia: <br>"

        Dim cont As Integer
        Dim i As Integer

        cont = Grid.RowCount - 1

        i = 0
        ' Math.Max keeps the maximum from going negative on an empty grid: RowCount 0 gives cont =
        ' -1, the maximum becomes 0, and the loop body never runs.
        ProgressBar1.Maximum = Math.Max(cont, 0)

        Dim msgbody As String = ""

        ' The loop is inclusive up to RowCount - 1, so it reaches the last grid row as well.
        For i = 0 To cont
            Try
                ' The table is rebuilt from scratch for each row, so each mail carries only its
                ' own unit's figures.
                sMensaje = ""

                sMensaje = sMensaje & "<table border=""2"" bordercolor=""#000000"" cellpadding=""3"" >"
                sMensaje = sMensaje & " <tr>"
                sMensaje = sMensaje & " <th bgcolor=""#006600"">TOTAL DE ACTIVOS</th>"
                sMensaje = sMensaje & " <th bgcolor=""#006600"">AVANCE</th>"
                sMensaje = sMensaje & " <th bgcolor=""#006600"">TOTAL DE ENTRADAS</th>"
                sMensaje = sMensaje & " <th bgcolor=""#006600"">TOTAL DE SALIDAS</th>"
                sMensaje = sMensaje & " </tr>"

                idselec = Grid.Rows(i).Cells("nombreUN").Value
                Dim asubject As String = "Buen dia, se deja el reporte de inventario al dia de hoy <br>"
                Dim adjuntos As String = ""
                Dim sNotfica As String = "TortebexTrack notifica a: " & idselec

                Dim Total_Activos As String = Grid.Rows(i).Cells("Total_Activos").Value
                Dim Avance As String = Grid.Rows(i).Cells("Avance").Value
                Dim Total_Entradas As String = Grid.Rows(i).Cells("Total_Entradas").Value
                Dim Total_salidas As String = Grid.Rows(i).Cells("Total_salidas").Value

                Dim sSQl = " select fun_mail,funNombre_Usuario,Nombre,NombreUN from tblusuarios" & _
                    " inner join tblPerfiles on tblPerfiles.idPerfil = tblUsuarios.idperfil" & _
                         " inner join tblUnidadNegocio on tblUnidadNegocio.idUnidadNegocio = tblUsuarios.idUnidadNegocio" & _
                         " inner join tblFuncionarios on tblFuncionarios.funId = tblUsuarios.usuIdFunc" & _
                    " where NombreUN='" & Replace(idselec, "'", "''") & "'"


                Dim sMensaje2 As String = ""

                sMensaje2 = sMensaje2 & " <tr>"
                sMensaje2 = sMensaje2 & " <td>" & Total_Activos & "</td> "
                sMensaje2 = sMensaje2 & " <td>" & Avance & "</td>"
                sMensaje2 = sMensaje2 & " <td>" & Total_Entradas & "</td>"
                sMensaje2 = sMensaje2 & " <td>" & Total_salidas & "</td>"
                sMensaje2 = sMensaje2 & " </tr>"
                sMensaje = sMensaje & sMensaje2


                'datos encargados
                Dim pftabla As String = mdlFunciones.lfGetColumnsMail(sSQl, 3)
                Dim acont As Integer = 0
                Dim correos As String
                ' The helper's result is read as records separated by backslashes, with fields
                ' separated by pipes. Field 0 is used as the mail address, field 1 as the name and
                ' field 2 as the profile.
                Dim adata() As String = pftabla.Split("\")
                Dim destinatarios As Integer = 0
                correos = ""
                msgbody = "Atencion a: <br>"

                For acont = 0 To adata.Length - 1
                    Dim aregistro() As String = adata(acont).Split("|")

                    ' Records whose address has two characters or fewer are skipped. This also
                    ' drops the empty trailing piece left when the text ends with a separator:
                    ' "abc|N|P\" splits into "abc|N|P" and "".
                    If (aregistro(0).Length > 2) Then
                        msgbody = msgbody & "Perfil: " & aregistro(2) & ", Nombre: " & aregistro(1) & "<br>"

                        ' Addresses are joined with commas, the first without a leading comma, so
                        ' three users give "a,b,c".
                        If destinatarios = 0 Then
                            correos = aregistro(0)
                        Else
                            correos = correos + "," + aregistro(0)
                        End If
                        destinatarios = destinatarios + 1
                    End If

                Next acont

                sMensaje += "</table>"

                ' A unit with no usable address gets no mail, but the progress bar still advances.
                If destinatarios > 0 Then
                    ' A False return from the send helper ends the loop, so no further units are
                    ' mailed. The recipient list goes in the second argument and the HTML table in
                    ' the eighth.
                    If Not (mdlFunciones.enviacorreocodere(sNotfica, correos, asubject, asubject, "JPEREZ@EMPRESA.EXAMPLE", "JUAN PEREZ", "GERENTE", sMensaje, "")) Then
                        Exit For
                    End If
                End If
                ' Set after the send, so the bar shows rows already handled. The maximum is the
                ' last row index, so the final row fills the bar.
                ProgressBar1.Value = i
            Catch ex As Exception
            End Try
        Next i
        MessageBox.Show("Correo enviados correctamente")

    End Sub



    Private Sub tsbSep3_Click(sender As System.Object, e As System.EventArgs) Handles tsbSep3.Click

    End Sub

    ''' <summary>
    ''' Maximizes the form and fills the asset-type list with the types flagged AvisoGerente = 1,
    ''' passing idTipoActivo and NombreTA as the catalog columns. A failure leaves the list unfilled
    ''' without a message.
    ''' </summary>
    Private Sub frmReporteInventarios_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.WindowState = FormWindowState.Maximized
        Try
            lfCargarCatalogoID3(txttipoactivo, "idTipoActivo", "NombreTA", "SELECT  idTipoActivo,NombreTA FROM tblTipoActivo where AvisoGerente = 1")
        Catch ex As Exception

        End Try
    End Sub
End Class
