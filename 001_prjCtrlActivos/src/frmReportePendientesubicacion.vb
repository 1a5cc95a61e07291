' Shows, for each business unit, how many assets sit at each of four movement stages, and lets the
' user export the grid to a spreadsheet or mail each unit's counts to its users. Load reads istipo
' to pick a mode. When it is set, the asset-type list and Button1 appear and ubicat fills the grid
' for the chosen type; otherwise ubica fills it at once and the mail button is shown. Both queries
' write into the same grid, which the export and the mail loop read back. The mail loop looks
' cells up by ubica's column names, and the mail button is visible only in that mode.
Imports System.IO
Imports System.Data.SqlClient
Imports System.Drawing.Printing

Public Class frmReportePendientesubicacion
    Public tipo As String = ""
    ''' <summary>
    ''' The caller must set this before the form loads; Load reads it once to choose between the
    ''' type-filtered report and the unfiltered report with mailing.
    ''' </summary>
    Public istipo As Boolean = False

    ''' <summary>
    ''' Path of the export file, set by the export click handler before ExportToExcel opens it for
    ''' writing.
    ''' </summary>
    Private Flnm As String
    ''' <summary>
    ''' Business-unit name of the grid row last entered, or of the row the mail loop is on; the mail
    ''' loop overwrites it for every row.
    ''' </summary>
    Private idselec As String = ""
    Private Sub frmReportePendientesubicacion_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        Me.WindowState = FormWindowState.Maximized
        If istipo = True Then
            ToolStripButton1.Visible = False
            Try
                Label1.Visible = True
                txttipoactivo.Visible = True
                Button1.Visible = True
                ' Only asset types flagged AvisoGerente = 1 are offered; a load failure is
                ' swallowed, so the form still opens.
                lfCargarCatalogoID3(txttipoactivo, "idTipoActivo", "NombreTA", "SELECT  idTipoActivo,NombreTA FROM tblTipoActivo where AvisoGerente = 1")
            Catch ex As Exception
            End Try
        Else
            Label1.Visible = False
            txttipoactivo.Visible = False
            Button1.Visible = False
            ToolStripButton1.Visible = True
            ' In this mode the grid is filled straight away, with no type filter.
            ubica()
        End If

       

    End Sub
    ''' <summary>
    ''' Runs the per-unit stage counts for the asset type chosen in txttipoactivo and binds them to
    ''' the grid; Button1 calls it, so each click replaces the previous result.
    ''' </summary>
    Private Sub ubicat()
        Dim strSQL As String

        strSQL = ""
        strSQL += "  select nombreUN, "
        ' Each stage is a correlated subquery per unit row. Movements from the unit (idUNS) count
        ' as exits and movements into it (idUNE) as entries, cancelled movements are excluded, and
        ' distinct idBien makes an asset with several movement rows count once. ispendiente = 0
        ' marks exit authorization, ispendiente = 1 with istransito = 0 the security exit, and
        ' istransito = 1 with iscompleto = 0 entry authorization.
        strSQL += " (select count(distinct(idBien)) from tblES inner join tblbien on idbien = bieidBien inner join tblTipoActivo on bieF_Tipo_Activo=idTipoActivo where idUNS = idUnidadNegocio and ispendiente =0  and iscancelado =0 and idTipoActivo=@idTipoActivo) as Autorizacion_de_salida_Gerente,"
        strSQL += " (select count(distinct(idBien)) from tblES inner join tblbien on idbien = bieidBien inner join tblTipoActivo on bieF_Tipo_Activo=idTipoActivo where idUNS = idUnidadNegocio and ispendiente =1 and istransito=0  and iscancelado =0 and idTipoActivo=@idTipoActivo) as Salida_vigilancia_Ejecutivo,"
        strSQL += " (select count(distinct(idBien)) from tblES inner join tblbien on idbien = bieidBien inner join tblTipoActivo on bieF_Tipo_Activo=idTipoActivo where idUNE = idUnidadNegocio and ispendiente =1 and istransito=1 and iscompleto = 0  and iscancelado =0 and idTipoActivo=@idTipoActivo) as Autorizacion_Entrada_Gerente,"
        ' The last stage counts completed entries into the unit whose asset's cost center is named
        ' PENDIENTE and belongs to the same unit; it counts joined rows rather than distinct
        ' assets.
        strSQL += " (select count(bieidbien) as Pendientes_Ubicacion_Ejecutivo from tblbien "
        strSQL += " INNER JOIN tblCentroCostos on tblBien.bieF_Centro_Costos = tblCentroCostos.idCentroCostos INNER JOIN tblES on tblES.idBien = tblBien.bieIdBien  inner join tblTipoActivo on bieF_Tipo_Activo=idTipoActivo "
        strSQL += " where  NombreCC = 'PENDIENTE' and tblCentroCostos.idUnidadNegocio = tblUnidadNegocio.idUnidadNegocio and iscompleto=1  and iscancelado = 0 and idUNE=tblUnidadNegocio.idUnidadNegocio and idTipoActivo=@idTipoActivo) as Pendientes_ubicacion_Ejecutivo"

        strSQL += " from tblUnidadNegocio order by NombreUN"

        Dim cnx As SqlConnection = pfAbrirConexionEx()
        Dim dta As New SqlDataAdapter(strSQL, cnx)
        ' The combo's selected value becomes the @idTipoActivo parameter shared by all four
        ' subqueries.
        dta.SelectCommand.Parameters.AddWithValue("@idTipoActivo", CStr(txttipoactivo.SelectedValue))
        Dim dts As New DataSet

        'Al llenar el dataset se trae toda la informacion de la tabla
        Try
            dta.Fill(dts, "BienCon")
            ' The old columns are cleared first because ubica() and ubicat() return different
            ' column names. Otherwise columns from the previous query would stay in the grid.
            ' Mono's grid sizes every column to all cells as each column is added, before the new
            ' row has a cell for it: the columns are sized once they are all in.
            Grid.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None
            Grid.Columns.Clear()
            Grid.DataSource = dts.Tables("BienCon")
            Grid.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)
        Catch exc As Exception
            MessageBox.Show(exc.Message)
        Finally
            dta.Dispose()
        End Try
        Try
            ' One is subtracted because the last grid row is treated as the new-entry row, as in
            ' the export; the empty Catch keeps a failed label update from interrupting the
            ' report.
            lbltot.Text = "Total: " & Grid.RowCount - 1
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Same four stage counts as ubicat over all asset types, so the first three need no tblbien or
    ''' tblTipoActivo join; its column names are the ones the mail loop reads.
    ''' </summary>
    Private Sub ubica()
        Dim strSQL As String

        strSQL = ""
        strSQL += "  select nombreUN, "
        strSQL += " (select count(distinct(idBien)) from tblES where idUNS = idUnidadNegocio and ispendiente =0  and iscancelado =0) as Autorizacion_de_salida_Gerente,"
        strSQL += " (select count(distinct(idBien)) from tblES where idUNS = idUnidadNegocio and ispendiente =1 and istransito=0  and iscancelado =0) as Falta_salida_vigilancia_Ejecutivo,"
        strSQL += " (select count(distinct(idBien)) from tblES where idUNE = idUnidadNegocio and ispendiente =1 and istransito=1 and iscompleto = 0  and iscancelado =0) as Autorizacion_Entrada_Gerente,"
        strSQL += " (select count(bieidbien) as Pendientes_Ubicacion_Ejecutivo from tblbien "
        strSQL += " INNER JOIN tblCentroCostos on tblBien.bieF_Centro_Costos = tblCentroCostos.idCentroCostos INNER JOIN tblES on tblES.idBien = tblBien.bieIdBien "
        strSQL += " where  NombreCC = 'PENDIENTE' and tblCentroCostos.idUnidadNegocio = tblUnidadNegocio.idUnidadNegocio and iscompleto=1  and iscancelado = 0 and idUNE=tblUnidadNegocio.idUnidadNegocio) as Pendientes_ubicacion"

        strSQL += " from tblUnidadNegocio order by NombreUN"

        Dim cnx As SqlConnection = pfAbrirConexionEx()
        Dim dta As New SqlDataAdapter(strSQL, cnx)
        Dim dts As New DataSet

        'Al llenar el dataset se trae toda la informacion de la tabla
        Try
            dta.Fill(dts, "BienCon")
            Grid.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None
            Grid.Columns.Clear()
            Grid.DataSource = dts.Tables("BienCon")
            Grid.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)
        Catch exc As Exception
            MessageBox.Show(exc.Message)
        Finally
            dta.Dispose()
        End Try
        Try
            lbltot.Text = "Total: " & Grid.RowCount - 1
        Catch ex As Exception
        End Try
    End Sub

    Private Sub tsbSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Deletes any previous export, writes the grid if it holds real rows and asks the shell to
    ''' open the file.
    ''' </summary>
    Private Sub tsbExportarListado_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbExportarListado.Click
        Cursor = Cursors.WaitCursor

        Flnm = "C:\ControlActivos\CONSULTA.xls"

        Try
            ' The delete fails when the spreadsheet is still open in another program; the user is
            ' told to close it and the export stops with the cursor restored.
            If File.Exists(Flnm) Then File.Delete(Flnm)
        Catch exc As Exception
            MessageBox.Show("Cierre el documento CONSULTA antes de volver a generar", "TortebexTrack")
            Cursor = Cursors.Arrow
            Exit Sub
        End Try

        ' A grid holding only the new-entry row counts as empty. Then no file is written, and
        ' since the old one was deleted, the Process.Start below throws and the error is ignored.
        If Grid.RowCount > 0 AndAlso Not (Grid.RowCount = 1 AndAlso Grid.Rows(0).IsNewRow) Then
            ExportToExcel(Grid)
        End If

        Try
            ' Opens the file with whatever program the system associates with .xls.
            Process.Start("C:\ControlActivos\CONSULTA.xls")
        Catch exc As Exception
        End Try

        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Writes the grid line by line to Flnm as an XML Spreadsheet 2003 workbook: a styles block,
    ''' one worksheet named Pendientes, a header row and one row per data row. Every cell is typed
    ''' String, so counts reach the spreadsheet as text.
    ''' </summary>
    Private Sub ExportToExcel(ByVal DGV As DataGridView)
        Dim sw As New StreamWriter(Flnm, False)

        'Writing header
        sw.WriteLine("<?xml version=""1.0""?>")
        sw.WriteLine("<?mso-application progid=""Excel.Sheet""?>")
        sw.WriteLine("<Workbook xmlns=""urn:schemas-microsoft-com:office:spreadsheet"" xmlns:ss=""urn:schemas-microsoft-com:office:spreadsheet"">")

        ' hdr styles header cells (bold, centered, bordered), ksg is the plain row style and isi
        ' gives data cells a full border at size 10.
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

        sw.WriteLine("    <Worksheet ss:Name=""Pendientes"">")

        sw.WriteLine("        <Table>")

        ' Five fixed widths, one for each of the five columns both queries return.
        sw.WriteLine("            <Column ss:Width=""100""/>")
        sw.WriteLine("            <Column ss:Width=""100""/>")
        sw.WriteLine("            <Column ss:Width=""100""/>")
        sw.WriteLine("            <Column ss:Width=""100""/>")
        sw.WriteLine("            <Column ss:Width=""100""/>")

        'Writing the headers
        sw.WriteLine("            <Row ss:StyleID=""ksg"">")
        For j As Integer = 0 To DGV.Columns.Count - 1
            ' DoEvents lets the form repaint while the file is written.
            Application.DoEvents()
            sw.WriteLine("            <Cell ss:StyleID=""hdr"">")
            sw.WriteLine("                <Data ss:Type=""String"">{0}</Data>", DGV.Columns(j).HeaderText)
            sw.WriteLine("            </Cell>")
        Next j
        sw.WriteLine("            </Row>")

        'Writing all rows
        For i As Integer = 0 To DGV.RowCount - 2
            ' The row loop stops at RowCount - 2, skipping the last grid row, which is treated as
            ' the new-entry row.
            Application.DoEvents()
            sw.WriteLine("        <Row ss:StyleID=""ksg"" ss:utoFitHeight =""0"">")
            For j As Integer = 0 To DGV.Columns.Count - 1
                Application.DoEvents()
                sw.WriteLine("        <Cell ss:StyleID=""isi"">")
                Try
                    ' Escape turns characters such as & and < into entities so a value cannot
                    ' break the XML. A cell whose Value is Nothing throws on ToString, and the
                    ' Catch writes an empty string instead.
                    sw.WriteLine("            <Data ss:Type=""String"">{0}</Data>", System.Security.SecurityElement.Escape(DGV.Item(j, i).Value.ToString().Trim()))
                Catch
                    sw.WriteLine("            <Data ss:Type=""String"">{0}</Data>", "")
                End Try
                sw.WriteLine("        </Cell>")

            Next j
            sw.WriteLine("        </Row>")
        Next i

        sw.WriteLine("        </Table>")
        sw.WriteLine("    </Worksheet>")
        sw.WriteLine("</Workbook>")
        ' Closing the writer flushes the buffered text to disk before the shell opens the file.
        sw.Close()

        sw = Nothing
    End Sub

    ''' <summary>
    ''' Copies the unit name of the given row into idselec; an invalid index or missing column is
    ''' ignored and leaves the previous value.
    ''' </summary>
    Private Sub lfCargarItemDesdeGrid(ByVal pintRowIndex As Integer)
        Try
            idselec = Grid.Rows(pintRowIndex).Cells("nombreUN").Value
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Grid_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.RowEnter
        Call lfCargarItemDesdeGrid(e.RowIndex)
    End Sub

    ''' <summary>
    ''' Sends one HTML mail per grid row to the users registered for that business unit, listing the
    ''' unit's four stage counts, and reports at the end whether any send failed.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        Dim contenidoMsg As String

        contenidoMsg = "Que tal buen dia, confirmo la recepcion de la siguiente guia: <br>"

        Dim total As Integer = 0
        Dim fila As Integer = 0

        total = Grid.RowCount - 1
        fila = 0
        ' fila runs from 0 to total, so ProgressBar1.Value never goes past this Maximum.
        ProgressBar1.Maximum = total
        Dim atencion As String = ""
        Dim fallos As Boolean = False

        ' total is RowCount - 1, so this loop also visits the last grid row.
        For fila = 0 To total
            Try
                contenidoMsg = ""
                ' Each unit gets a fresh message: a four-column header row, then one data row
                ' built from the unit's cells. For example, counts 2, 0, 1 and 3 become four table
                ' cells in that order.
                contenidoMsg += "<table border=""2"" bordercolor=""#000000"" cellpadding=""3"" >"
                contenidoMsg += " <tr>"
                contenidoMsg += " <th bgcolor=""#006600"">AUTORIZACION DE SALIDA</th>"
                contenidoMsg += " <th bgcolor=""#006600"">SALIDA DE VIGILANCIA</th>"
                contenidoMsg += " <th bgcolor=""#006600"">AUTORIZACION DE ENTRADA</th>"
                contenidoMsg += " <th bgcolor=""#006600"">PENDIENTES DE UBICACION</th>"
                contenidoMsg += " </tr>"

                idselec = Grid.Rows(fila).Cells("nombreUN").Value


                Dim asunto As String = "Buen dia, agradecemos atienda los siguientes pendientes <br>"
                Dim correos As String = ""
                Dim nombre As String = "TortebexTrack notifica a: " & idselec


                ' These names must match ubica's column aliases exactly; a missing column throws,
                ' and the Catch marks the run as failed and moves on to the next unit.
                Dim autorizacionSalida As String = Grid.Rows(fila).Cells("Autorizacion_de_salida_Gerente").Value
                Dim faltaSalidaVigilancia As String = Grid.Rows(fila).Cells("Falta_salida_vigilancia_Ejecutivo").Value
                Dim autorizacionEntrada As String = Grid.Rows(fila).Cells("Autorizacion_Entrada_Gerente").Value
                Dim pendientesUbicacion As String = Grid.Rows(fila).Cells("Pendientes_ubicacion").Value

                Dim sql As String = ""
                sql = " select fun_mail,funNombre_Usuario,Nombre,NombreUN from tblusuarios inner join tblPerfiles on tblPerfiles.idPerfil = tblUsuarios.idperfil inner join tblUnidadNegocio "
                sql += " on tblUnidadNegocio.idUnidadNegocio = tblUsuarios.idUnidadNegocio inner join tblFuncionarios on tblFuncionarios.funId = tblUsuarios.usuIdFunc"
                ' Single quotes in the unit name are doubled so the name stays inside the SQL
                ' string literal; for example, a name D'ORO becomes D''ORO.
                sql += " where NombreUN='" & Replace(idselec, "'", "''") & "'"

                Dim datos As String = ""
                datos += " <tr>"
                datos = datos + " <td>" & autorizacionSalida & "</td> "
                datos = datos + " <td>" & faltaSalidaVigilancia & "</td>"
                datos = datos + " <td>" & autorizacionEntrada & "</td>"
                datos = datos + " <td>" & pendientesUbicacion & "</td>"

                datos += " </tr>"

                contenidoMsg += datos

                Dim columnas As String = ""

                ' lfGetColumnsMail returns one record per user separated by backslashes, with
                ' mail, user name and profile separated by pipes; the loop below builds the
                ' recipient list and the attention block from it.
                columnas = lfGetColumnsMail(sql, 3)

                Dim tm As Integer = 0
                Dim salto As String() = columnas.Split("\")
                Dim acum As Integer = 0
                correos = ""
                atencion = "Atencion a: <br>"
                For tm = 0 To salto.Length - 1
                    Dim saltoel As String() = salto(tm).Split("|")
                    ' Records whose mail field is two characters or shorter, such as an empty
                    ' piece, are skipped. For example, mail1|name1|profile1\mail2|name2|profile2
                    ' gives correos mail1,mail2 and acum 2.
                    If saltoel(0).Length > 2 Then
                        atencion += "Perfil: " & saltoel(2) & ", Nombre: " & saltoel(1) & "<br>"
                        If acum = 0 Then
                            correos = saltoel(0)
                        Else
                            correos += "," & saltoel(0)
                        End If
                        acum += 1
                    End If
                Next

                contenidoMsg += "</table>"

                ' Units with no qualifying user get no mail and are not counted as failures.
                If acum > 0 Then
                    ' asunto is emptied first, so correos keeps only the joined addresses and both
                    ' subject arguments are passed as empty strings.
                    asunto = ""
                    correos = asunto + correos

                    ' A False result stops mailing to the remaining units. An exception only skips
                    ' the current unit, because the Catch below notes it and the loop goes on. Either
                    ' way the closing message says that some mails were not sent.
                    If Not enviacorreocodereact(nombre, correos, asunto, asunto, "controldebienes.mx@empresa.example", "ADMINISTRACION Y FINANZAS", "CONTROL DE BIENES", contenidoMsg, atencion) Then
                        fallos = True
                        Exit For
                    End If

                End If

                ' The bar moves only after a unit's work finishes without an exception.
                ProgressBar1.Value = fila
            Catch exc As Exception
                fallos = True
            End Try

        Next


        ' fallos is set either by a False send result or by any exception in a row.
        If fallos Then
            MessageBox.Show("Algunos correos no se pudieron enviar")
        Else
            MessageBox.Show("Correo enviados correctamente")
        End If
    End Sub

    ''' <summary>
    ''' Reloads the grid for the asset type selected in txttipoactivo.
    ''' </summary>
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        ubicat()
    End Sub

    Private Sub Label1_Click(sender As System.Object, e As System.EventArgs) Handles Label1.Click

    End Sub

    
End Class
