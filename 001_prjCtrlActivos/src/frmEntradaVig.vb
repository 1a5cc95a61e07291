' Lists the incoming folios for this site, loads a folio's assets into Grid, checks each asset by
' its scanned tag and marks the folio complete in tblES. The folio list holds tblES folios still
' in transit, not complete and not cancelled, whose destination unit idUNE equals the unit stored
' in the user settings. Choosing a folio resets the read state and loads its assets through
' cargagrid and lfCargarGrid. Each scanned tag that matches a row turns that row green and, the
' first time it is seen, is added to cadena and counted in contador. aceptar completes the folio
' only when contador reaches the grid's row count less one, while tsbGuardar_Click checks move
' permissions and then calls aceptar2, which also stores a signature but does no count check.
Imports System.Runtime.InteropServices
Imports System.Data.SqlClient
Imports System.IO
Imports System.Runtime.InteropServices.Marshal
Imports System.Runtime.ConstrainedExecution
Imports System.Drawing.Printing
Imports System.Security.Cryptography
Imports System.Windows.Forms.DataVisualization.Charting


Public Class frmEntradaVig
    ''' <summary>
    ''' Number of distinct values read for the current folio. Choosing a folio resets it to 0,
    ''' and aceptar and aceptar2 reset it after authorization.
    ''' </summary>
    Dim contador As Integer = 0
    ''' <summary>
    ''' Tags already counted for the current folio, each wrapped in commas, e.g. ",AB12,,CD34,". A
    ''' tag is counted only when ",TAG," is not already in the string. Choosing a folio empties it,
    ''' but aceptar and aceptar2 leave it as is.
    ''' </summary>
    Dim cadena As String = ""
    ''' <summary>
    ''' Path of the export file; tsbExportarListado_Click sets it before calling ExportToExcel,
    ''' which opens the file at this path, so ExportToExcel depends on that order.
    ''' </summary>
    Dim Flnm As String
    Private Sub frmEntradaVig_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.WindowState = FormWindowState.Maximized
        
        ' GetSetting reads the business unit from the "ControldeActivos"/"General" settings;
        ' single quotes are doubled so a quote in the value stays inside the SQL literal. The same
        ' query refills the list after each authorization.
        lfCargarCatalogoCon(txtFolios, " " & " select distinct Folio from tblES where iscompleto = 0 and istransito=1 and iscancelado =0 and idUNE = '" & GetSetting("ControldeActivos", "General", "idUnidadNegocio", "").Replace("'", "''") & "'", "Folio")
        
    End Sub
    ''' <summary>
    ''' Reloads Grid with the same asset joins but with the filter Folio = -1 in place of the
    ''' selected folio, so the selected folio's assets leave the grid after a folio is authorized.
    ''' </summary>
    Private Sub limpiagrid()

        Dim SQL As String = ""
        SQL = SQL & " SELECT "
        SQL = SQL & " [bieIdBien]"
        SQL = SQL & " ,[bieC_Serie] AS Serie"
        SQL = SQL & " ,[bieF_Tag] as TAG"

        SQL = SQL & " ,[NombreDescripcion]"
        SQL = SQL & " ,[NombreModelo]"
        SQL = SQL & " ,[NombreMarca]"
        SQL = SQL & " FROM [tblBien]"
        SQL = SQL & " INNER JOIN tblTipoActivo"
        SQL = SQL & " on tblBien.bieF_Tipo_Activo = tblTipoActivo.idTipoActivo"
        SQL = SQL & " INNER JOIN tblClaseActivo"
        SQL = SQL & " on tblClaseActivo.idClaseActivo = tblTipoActivo.idClaseActivo"
        SQL = SQL & " INNER JOIN tblArea"
        SQL = SQL & " on tblBien.bieF_Area = tblArea.idArea"
        SQL = SQL & " INNER JOIN tblPiso"
        SQL = SQL & " on tblBien.bieF_Piso = tblPiso.idPiso"
        SQL = SQL & " INNER JOIN tblEdificio"
        SQL = SQL & " on tblEdificio.idEdificio = tblPiso.idEdificio"
        SQL = SQL & " INNER JOIN tblUbicacion"
        SQL = SQL & " on tblUbicacion.idUbicacion = tblEdificio.idUbicacion"
        SQL = SQL & " INNER JOIN tblRegion"
        SQL = SQL & " on tblUbicacion.idRegion = tblRegion.idRegion"
        SQL = SQL & " INNER JOIN tblCentroCostos"
        SQL = SQL & " on tblBien.bieF_Centro_Costos = tblCentroCostos.idCentroCostos"
        SQL = SQL & " INNER JOIN tblUnidadNegocio"
        SQL = SQL & " on tblUnidadNegocio.idUnidadNegocio = tblCentroCostos.idUnidadNegocio"
        SQL = SQL & " INNER JOIN tblEmpresa"
        SQL = SQL & " on tblUnidadNegocio.idEmpresa = tblEmpresa.idEmpresa"
        SQL = SQL & " INNER JOIN tblEstacion"
        SQL = SQL & " on tblBien.bieF_No_Estacion = tblEstacion.idEstacion"
        SQL = SQL & " INNER JOIN tblDescripcion"
        SQL = SQL & " on tblBien.bieF_Descripcion = tblDescripcion.idDescripcion"
        SQL = SQL & " INNER JOIN tblModelo"
        SQL = SQL & " on tblBien.bieF_Modelo = tblModelo.idModelo"
        SQL = SQL & " INNER JOIN tblMarca"
        SQL = SQL & " on tblMarca.idMarca = tblBien.bieF_Marca"
        SQL = SQL & " INNER JOIN tblTipoPropiedad"
        SQL = SQL & " on tblBien.bieF_Tipo_Propiedad = tblTipoPropiedad.idTipoPropiedad"
        SQL = SQL & " INNER JOIN tblES"
        SQL = SQL & " on tblBien.bieIDBien = tblES.idBien"
        SQL = SQL & " where Folio = -1 and  iscompleto = 0 and istransito =1 and iscancelado =0"
        lfCargarGrid(SQL)


        Try

            ' Count - 1 leaves out the grid's last row; aceptar's completion check and the export
            ' loop leave out that same row. The Try keeps a failed label update from reaching the
            ' user.
            Me.lblTotal.Text = "Total: " & (Me.Grid.Rows.Count - 1).ToString

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Loads the selected folio's in-transit assets. All joins are INNER, so an asset missing any
    ''' linked row (area, floor, cost center, model, brand and so on) is not listed and cannot be
    ''' scanned.
    ''' </summary>
    Private Sub cargagrid()

        Dim SQL As String = ""
        SQL = SQL & " SELECT "
        SQL = SQL & " [bieIdBien]"
        SQL = SQL & " ,[bieF_Tag] as TAG"
        SQL = SQL & " ,[NombreDescripcion]"
        SQL = SQL & " ,[NombreMarca]"
        SQL = SQL & " ,[NombreModelo]"
        SQL = SQL & " ,[bieC_Serie] AS Serie"
        SQL = SQL & " ,UNS.NombreUN as UN_Origen"
        SQL = SQL & " ,[funNombre_Usuario] as Nombre_Responsable"
        SQL = SQL & " ,UNE.NombreUN as UN_Destino"
        SQL = SQL & " ,entrega"
        SQL = SQL & " ,[feReg]"
        SQL = SQL & " ,TipoSalida"
        SQL = SQL & " FROM [tblBien]"
        SQL = SQL & " INNER JOIN tblTipoActivo"
        SQL = SQL & " on tblBien.bieF_Tipo_Activo = tblTipoActivo.idTipoActivo"
        SQL = SQL & " INNER JOIN tblClaseActivo"
        SQL = SQL & " on tblClaseActivo.idClaseActivo = tblTipoActivo.idClaseActivo"
        SQL = SQL & " INNER JOIN tblArea"
        SQL = SQL & " on tblBien.bieF_Area = tblArea.idArea"
        SQL = SQL & " INNER JOIN tblPiso"
        SQL = SQL & " on tblBien.bieF_Piso = tblPiso.idPiso"
        SQL = SQL & " INNER JOIN tblEdificio"
        SQL = SQL & " on tblEdificio.idEdificio = tblPiso.idEdificio"
        SQL = SQL & " INNER JOIN tblUbicacion"
        SQL = SQL & " on tblUbicacion.idUbicacion = tblEdificio.idUbicacion"
        SQL = SQL & " INNER JOIN tblRegion"
        SQL = SQL & " on tblUbicacion.idRegion = tblRegion.idRegion"
        SQL = SQL & " INNER JOIN tblCentroCostos"
        SQL = SQL & " on tblBien.bieF_Centro_Costos = tblCentroCostos.idCentroCostos"
        SQL = SQL & " INNER JOIN tblUnidadNegocio"
        SQL = SQL & " on tblUnidadNegocio.idUnidadNegocio = tblCentroCostos.idUnidadNegocio"
        SQL = SQL & " INNER JOIN tblEmpresa"
        SQL = SQL & " on tblUnidadNegocio.idEmpresa = tblEmpresa.idEmpresa"
        SQL = SQL & " INNER JOIN tblEstacion"
        SQL = SQL & " on tblBien.bieF_No_Estacion = tblEstacion.idEstacion"
        SQL = SQL & " INNER JOIN tblDescripcion"
        SQL = SQL & " on tblBien.bieF_Descripcion = tblDescripcion.idDescripcion"
        SQL = SQL & " INNER JOIN tblModelo"
        SQL = SQL & " on tblBien.bieF_Modelo = tblModelo.idModelo"
        SQL = SQL & " INNER JOIN tblMarca"
        SQL = SQL & " on tblMarca.idMarca = tblBien.bieF_Marca"
        SQL = SQL & " INNER JOIN tblTipoPropiedad"
        SQL = SQL & " on tblBien.bieF_Tipo_Propiedad = tblTipoPropiedad.idTipoPropiedad"
        SQL = SQL & " INNER JOIN tblES"
        SQL = SQL & " on tblBien.bieIDBien = tblES.idBien"
        ' tblUnidadNegocio is joined three times: once through the cost center, then as UNS for
        ' the origin unit and UNE for the destination unit shown as UN_Origen and UN_Destino.
        SQL = SQL & " INNER JOIN [tblTipoSalida] ON tblES.idTipoSalida = [tblTipoSalida].idTipoSalida"
        SQL = SQL & " INNER JOIN [tblFuncionarios] ON tblES.idResponsable = [tblFuncionarios].funId"
        SQL = SQL & " INNER JOIN [tblUnidadNegocio] UNS ON tblES.IDuns = UNS.idUnidadNegocio "
        SQL = SQL & " INNER JOIN [tblUnidadNegocio] UNE ON tblES.IDunE = UNE.idUnidadNegocio "
        ' The folio text is quoted as a string literal with single quotes doubled; the same
        ' in-transit, not complete, not cancelled filter as the folio list applies.
        SQL = SQL & " where Folio = '" & txtFolios.Text.Replace("'", "''") & "' and  iscompleto = 0 and istransito =1 and iscancelado =0"
        lfCargarGrid(SQL)

    End Sub

    ''' <summary>
    ''' Runs any SELECT text and binds its result as the table "BienCon" to Grid. Used by cargagrid
    ''' and limpiagrid.
    ''' </summary>
    Sub lfCargarGrid(ByVal consulta As String)
        Dim Sql As String
        Dim connection As SqlConnection
        Dim dataadapter As SqlDataAdapter
        Dim dataset As DataSet

        Sql = consulta

        connection = pfAbrirConexionEx()

        dataadapter = New SqlDataAdapter(Sql, connection)
        dataset = New DataSet()

        Try
            ' Fill runs before the grid is touched, so if the query fails the message box shows
            ' the error and Grid keeps its previous columns and rows.
            dataadapter.Fill(dataset, "BienCon")

            ' Old columns are cleared before binding so columns from the previous query do not
            ' stay next to the new ones.
            Grid.Columns.Clear()
            Grid.DataSource = dataset.Tables("BienCon")

        Catch exc As Exception
            MessageBox.Show(exc.Message)
        Finally

            dataadapter.Dispose()
        End Try

        Exit Sub
    End Sub

    ''' <summary>
    ''' Choosing a folio starts a new count: contador, cadena and lblLeidos are reset before the
    ''' folio's assets load. An empty selection only shows a message, and the total label is
    ''' refreshed either way.
    ''' </summary>
    Private Sub txtFolios_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFolios.SelectedValueChanged
        If Me.txtFolios.Text.Length > 0 Then

            contador = 0
            cadena = ""
            lblLeidos.Text = "0"
            cargagrid()


        Else
            MessageBox.Show("No ha seleccionado el folio")

        End If

        Try

            Me.lblTotal.Text = "Total: " & (Me.Grid.Rows.Count - 1).ToString

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Reloads the current folio's assets without resetting contador or cadena, so tags read before
    ''' the reload stay counted.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If Me.txtFolios.Text.Length > 0 Then

            cargagrid()

        Else

            MessageBox.Show("No ha seleccionado el folio")
        End If

        Try

            Me.lblTotal.Text = "Total: " & (Me.Grid.Rows.Count - 1).ToString

        Catch ex As Exception

        End Try
    End Sub

    Private Sub tsbModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbModificar.Click

        aceptar()

    End Sub
    ''' <summary>
    ''' Authorizes the folio with a signature. Unlike aceptar it does not compare contador with the
    ''' grid rows, and tsbGuardar_Click reaches it only after the permission check.
    ''' </summary>
    Private Sub aceptar2()
        If txtFolios.Text.Length > 0 Then
            Dim SQL As String

            Dim total As Integer = Me.Grid.Rows.Count

            MessageBox.Show("El folio de Entrada esta completo, tiene autorización para entrar!")

            SQL = ""

            Dim xhash As cMd5Hash = New cMd5Hash
            Dim hashref As String
            Dim firma As String

            Dim iduser As String = lfidUser(GetSetting("ControldeActivos", "General", "Usu", ""))

            Dim idx As String = txtFolios.Text


            ' The signature hashes "user_folio_Vige" with cMd5Hash; for user id "7" and folio
            ' "120" the hashed text is "7_120_Vige" and firma becomes "7_" followed by that hash.
            hashref = xhash.Md5FromString(iduser & "_" & idx & "_" & "Vige")
            firma = iduser & "_" & hashref

            ' Marks every tblES row of the folio complete, stamps the completion date built by
            ' pfFechaSQL from the current local time, and stores the signature in firmavige.
            SQL = "Update tblES SET iscompleto = 1, feCompleto = " & pfFechaSQL(Now.ToString.Trim) & ",firmavige='" & firma.Replace("'", "''") & "' where Folio = '" & txtFolios.Text.Replace("'", "''") & "'"

            Dim resp As String
            Try

                ' Any exception from pfExecQuery is caught and shown as "Error al insertar
                ' permiso"; after either outcome the form reloads the folio list and clears the
                ' grid.
                resp = pfExecQuery(SQL, Nothing)
                MessageBox.Show("Permiso asignado")
                If resp.Contains("0") Then

                End If

            Catch ex As Exception

                MessageBox.Show("Error al insertar permiso")

            End Try
            txtFolios.Enabled = True
            Button3.Enabled = True

            lfCargarCatalogoCon(txtFolios, " " & " select distinct Folio from tblES where iscompleto = 0 and istransito=1 and iscancelado =0 and idUNE = '" & GetSetting("ControldeActivos", "General", "idUnidadNegocio", "").Replace("'", "''") & "'", "Folio")
            limpiagrid()
            lblLeidos.Text = "0"
            ' Only contador is reset here; cadena keeps the tags until the next folio is chosen.
            contador = 0
        Else
            MessageBox.Show("Seleccione antes un folio")
        End If

    End Sub
    ''' <summary>
    ''' Marks the folio complete only when every listed asset has been read. With 4 grid rows, Count
    ''' - 1 is 3, so 3 distinct tags must have been counted; otherwise the user is asked to read all
    ''' assets.
    ''' </summary>
    Private Sub aceptar()
        If Me.Grid.Rows.Count - 1 = contador Then

            MessageBox.Show("El folio de Entrada esta completo, tiene autorización para entrar!")

            Dim SQL As String = ""


            ' Same update as aceptar2 but without writing firmavige.
            SQL = "Update tblES SET iscompleto = 1, feCompleto = " & pfFechaSQL(Now.ToString.Trim) & " where Folio = '" & txtFolios.Text.Replace("'", "''") & "'"

            Dim resp As String
            Try

                resp = pfExecQuery(SQL, Nothing)
                MessageBox.Show("Permiso asignado")
                If resp.Contains("0") Then

                End If

            Catch ex As Exception

                MessageBox.Show("Error al insertar permiso")

            End Try
            txtFolios.Enabled = True
            Button3.Enabled = True

            lfCargarCatalogoCon(txtFolios, " " & " select distinct Folio from tblES where iscompleto = 0 and istransito=1 and iscancelado =0 and idUNE = '" & GetSetting("ControldeActivos", "General", "idUnidadNegocio", "").Replace("'", "''") & "'", "Folio")
            limpiagrid()
            lblLeidos.Text = "0"
            contador = 0
        Else
            MessageBox.Show("Debe ingresar el total de bienes para continuar")
        End If

    End Sub

    Private Sub tsbSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSalir.Click
        Me.Close()

    End Sub

    ''' <summary>
    ''' Looks up the tag in txtTag among the grid rows, marks the first matching row and counts it
    ''' once. Reaching the end of the loop without a match shows the not-found message.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim i As Integer = 0
        For i = 0 To Me.Grid.RowCount - 1
            ' A row whose TAG cell has no value, such as the grid's blank last row, throws on
            ' ToString and is skipped by the empty Catch.
            Try
                ' Rows are matched by the TAG column. Both sides are trimmed and upper-cased, so a
                ' scan of " ab12 " matches a stored "AB12".
                If Me.Grid.Item("TAG", i).Value.ToString.Trim.ToUpper = Me.txtTag.Text.ToString.Trim.ToUpper Then
                    ' Only the first row with this tag turns green, because the method exits right
                    ' after handling it.
                    Me.Grid.Rows(i).DefaultCellStyle.BackColor = Color.Green
                    Dim total As Integer = Me.Grid.Rows.Count - 1
                    'sum gridlines to collection
                    If Not cadena.Contains("," & Me.Grid.Item("TAG", i).Value.ToString.Trim.ToUpper & ",") Then
                        cadena = cadena & "," & Me.Grid.Item("TAG", i).Value.ToString.Trim.ToUpper & ","
                        contador = contador + 1
                        Me.lblLeidos.Text = contador.ToString
                    End If


                    ' The tag box is cleared only on a match; an unknown tag stays in the box
                    ' after the message.
                    Me.txtTag.Text = ""


                    If total = contador And 0 Then


                        MessageBox.Show("El folio de Entrada esta completo, tiene autorización para entrar!")

                        Dim SQL As String = ""

                        SQL = "Update tblES SET iscompleto = 1, feCompleto = '" & Now.ToString.Substring(0, 20).Trim & "' where Folio = '" & txtFolios.Text.Replace("'", "''") & "'"

                        Dim resp As String
                        Try

                            resp = pfExecQuery(SQL, Nothing)
                            MessageBox.Show("Permiso asignado")
                            If resp.Contains("0") Then

                            End If

                        Catch ex As Exception

                            MessageBox.Show("Error al insertar permiso")

                        End Try
                    End If

                    Exit Sub
                End If
            Catch

            End Try


        Next
        MessageBox.Show("Este bien no exite en el permiso de Salida!")
    End Sub

    Private Sub txtTag_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTag.KeyPress
        ' Runs the same tag lookup as Button2_Click when Enter (character 13) is pressed in
        ' txtTag.
        If e.KeyChar = Microsoft.VisualBasic.ChrW(13) Then
            Dim i As Integer = 0
            For i = 0 To Me.Grid.RowCount - 1
                Try
                    If Me.Grid.Item("TAG", i).Value.ToString.Trim.ToUpper = Me.txtTag.Text.ToString.Trim.ToUpper Then
                        Me.Grid.Rows(i).DefaultCellStyle.BackColor = Color.Green
                        Dim total As Integer = Me.Grid.Rows.Count - 1
                        'sum gridlines to collection
                        If Not cadena.Contains("," & Me.Grid.Item("TAG", i).Value.ToString.Trim.ToUpper & ",") Then
                            cadena = cadena & "," & Me.Grid.Item("TAG", i).Value.ToString.Trim.ToUpper & ","
                            contador = contador + 1
                            Me.lblLeidos.Text = contador.ToString
                        End If
                        If total = contador And 0 Then

                            MessageBox.Show("El folio de Entrada esta completo, tiene autorización para entrar!")

                            Dim SQL As String = ""

                            SQL = "Update tblES SET iscompleto = 1, feCompleto = '" & Now.ToString.Substring(0, 20).Trim & "' where Folio = '" & txtFolios.Text.Replace("'", "''") & "'"

                            Dim resp As String
                            Try

                                resp = pfExecQuery(SQL, Nothing)
                                MessageBox.Show("Permiso asignado")
                                If resp.Contains("0") Then

                                End If

                            Catch ex As Exception

                                MessageBox.Show("Error al insertar permiso")
                            End Try

                        End If
                        ' On a match the box is cleared for the next scan, and the method returns
                        ' before the not-found message.
                        Me.txtTag.Text = ""
                        Exit Sub
                    End If
                Catch

                End Try


            Next
            MessageBox.Show("Este bien no existe en el permiso de Salida!")
            ' Unlike Button2_Click, an unknown tag is also cleared from the box, so the next scan
            ' starts empty.
            Me.txtTag.Text = ""

        End If
    End Sub

    ''' <summary>
    ''' Saves the folio: if frmPermisosES.perm reports assets without move permission it stops,
    ''' otherwise it signs and completes the folio through aceptar2, then refreshes the list, grid
    ''' and pending items.
    ''' </summary>
    Private Sub tsbGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbGuardar.Click

        Dim idx As String = txtFolios.Text
        Dim iduser As String = lfidUser(GetSetting("ControldeActivos", "General", "Usu", ""))

        ' idx is the folio text passed as is, even when empty; aceptar2 then shows its own message
        ' for an empty folio.
        If frmPermisosES.perm(idx) Then
            MessageBox.Show("El folio tiene activos que no tiene permiso a mover")

            Exit Sub
        End If
        aceptar2()

        lfCargarCatalogoCon(txtFolios, " " & " select distinct Folio from tblES where iscompleto = 0 and istransito=1 and iscancelado =0 and idUNE = '" & GetSetting("ControldeActivos", "General", "idUnidadNegocio", "").Replace("'", "''") & "'", "Folio")
        limpiagrid()

        ' frmacceso.pendientes is called before the folio list is loaded again, and the form also
        ' calls it when closing.
        frmacceso.pendientes()
        lfCargarCatalogoCon(txtFolios, " " & " select distinct Folio from tblES where iscompleto = 0 and istransito=1 and iscancelado =0 and idUNE = '" & GetSetting("ControldeActivos", "General", "idUnidadNegocio", "").Replace("'", "''") & "'", "Folio")
        txtFolios.Enabled = True
        Button3.Enabled = True
    End Sub

    ''' <summary>
    ''' Calls frmacceso.pendientes each time this form closes, whatever the state of the folio.
    ''' </summary>
    Private Sub frmEntradaVig_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        frmacceso.pendientes()
    End Sub

   
    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim intFolio As Integer = 0

            ' Val reads the leading number of the folio text, so "12A" gives 12 and text with no
            ' leading digits gives 0; CInt then makes it an Integer, and an overflow lands in the
            ' Catch with the error message.
            intFolio = CInt(Val(Me.txtFolios.Text))
            Call frmFolios.reimpreime2(intFolio.ToString)

        Catch ex As Exception
            MessageBox.Show("Error al reimprimir Folio permisos ES: " & ex.Message.ToString)
        End Try
        Me.Cursor = Cursors.Default
    End Sub



    Private Sub tsbExportarListado_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbExportarListado.Click
        Me.Cursor = Cursors.WaitCursor
        ' Always the same fixed file, replaced on each export.
        Flnm = "C:\ControlActivos\CONSULTA.xls"
        Try
            ' Deleting first means a file held open by another program raises an error here, and
            ' the export stops with a message asking to close CONSULTA.
            If File.Exists(Flnm) Then
                File.Delete(Flnm)
            End If
        Catch ex As Exception
            MessageBox.Show("Cierre el documento CONSULTA antes de volver a generar", "TortebexTrack")
            Me.Cursor = Cursors.Arrow
            Exit Sub
        End Try

        ' Writes the file only when the grid has at least one row that is not just the new-entry
        ' row; otherwise the deleted file is not written again.
        If Me.Grid.RowCount > 0 AndAlso Not (Me.Grid.RowCount = 1 AndAlso Me.Grid.Rows(0).IsNewRow) Then
            Call ExportToExcel(Me.Grid)
        End If

        'Procedimiento para abrir los archivos con las aplicaciones predeterminadas
        Try
            ' Opens the file with the system's default program for .xls; if no file was written or
            ' no program is registered, the error is ignored.
            System.Diagnostics.Process.Start("C:\ControlActivos\CONSULTA.xls") ' Archivos .xls
        Catch ex As Exception
        End Try

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Writes the grid as an XML spreadsheet with the Excel.Sheet processing instruction, so
    ''' spreadsheet programs can open it despite the .xls name. Every cell is written with type
    ''' String, and the header row uses the bold centered "hdr" style.
    ''' </summary>
    Private Sub ExportToExcel(ByVal DGV As DataGridView)
        ' The False argument makes StreamWriter overwrite any file at Flnm instead of appending.
        Dim sw As StreamWriter = New StreamWriter(Flnm, False)

        sw.WriteLine("<?xml version=""1.0""?>")
        sw.WriteLine("<?mso-application progid=""Excel.Sheet""?>")
        sw.WriteLine("<Workbook xmlns=""urn:schemas-microsoft-com:office:spreadsheet"" xmlns:ss=""urn:schemas-microsoft-com:office:spreadsheet"">")

        'Estilo para la primera fila
        sw.WriteLine("    <Styles>")

        sw.WriteLine("        <Style ss:ID=""hdr"">") ' orden, tipo letra
        sw.WriteLine("            <Alignment ss:Horizontal=""Center""/>")
        sw.WriteLine("            <Borders>")
        sw.WriteLine("                <Border ss:Position=""Left"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        sw.WriteLine("                <Border ss:Position=""Right"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        sw.WriteLine("                <Border ss:Position=""Top"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        sw.WriteLine("            </Borders>")
        sw.WriteLine("            <Font ss:FontName=""Calibri"" ss:Size=""11"" ss:Bold=""1""/>")
        sw.WriteLine("        </Style>")

        'Estilo general
        sw.WriteLine("        <Style ss:ID=""ksg"">")
        sw.WriteLine("            <Alignment ss:Vertical=""Bottom""/>")
        sw.WriteLine("            <Borders/>")
        sw.WriteLine("            <Font ss:FontName=""Calibri""/>")
        sw.WriteLine("        </Style>")

        'Cuadricula para los Datos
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

        'Inicio de la Hoja
        sw.WriteLine("    <Worksheet ss:Name=""Pendientes"">")
        sw.WriteLine("        <Table>")

        'Columnas
        sw.WriteLine("            <Column ss:Width=""100""/>")
        sw.WriteLine("            <Column ss:Width=""100""/>")
        sw.WriteLine("            <Column ss:Width=""100""/>")
        sw.WriteLine("            <Column ss:Width=""100""/>")
        sw.WriteLine("            <Column ss:Width=""100""/>")

        'Encabezado
        sw.WriteLine("            <Row ss:StyleID=""ksg"">")

        ' DoEvents lets the form handle pending window messages while the file is written, so the
        ' form keeps responding during long exports.
        For j As Integer = 0 To DGV.Columns.Count - 1
            Application.DoEvents()
            sw.WriteLine("            <Cell ss:StyleID=""hdr"">")
            sw.WriteLine("                <Data ss:Type=""String"">{0}</Data>", DGV.Columns(j).HeaderText)
            sw.WriteLine("            </Cell>")
        Next

        sw.WriteLine("            </Row>")

        'Datos
        For i As Integer = 0 To DGV.RowCount - 2
            Application.DoEvents()
            sw.WriteLine("        <Row ss:StyleID=""ksg"" ss:utoFitHeight =""0"">")
            For j As Integer = 0 To DGV.Columns.Count - 1
                Application.DoEvents()
                sw.WriteLine("        <Cell ss:StyleID=""isi"">")
                Try
                    ' SecurityElement.Escape turns characters such as & and < into XML entities so
                    ' a cell value cannot break the XML.
                    sw.WriteLine("            <Data ss:Type=""String"">{0}</Data>", System.Security.SecurityElement.Escape(DGV.Item(j, i).Value.ToString.Trim))
                Catch ex As Exception
                    ' A cell with no value throws on ToString, and an empty String cell is written
                    ' so each row keeps the same column count.
                    sw.WriteLine("            <Data ss:Type=""String"">{0}</Data>", "")
                End Try

                sw.WriteLine("        </Cell>")
            Next
            sw.WriteLine("        </Row>")
        Next

        sw.WriteLine("        </Table>")
        sw.WriteLine("    </Worksheet>")
        sw.WriteLine("</Workbook>")

        ' Close flushes the buffered text to disk; the file is complete only after this call.
        sw.Close()
        sw = Nothing
    End Sub

End Class
