Imports System.Data.SqlClient
''' <summary>
''' Lets the user cancel a whole exit folio and swap selected goods between two open folios, using
''' the tblES movement rows and the tblBien goods table. On load, three combo boxes are filled with
''' folio lists. Button3 shows the goods of the chosen folio in Grid, and Button2 marks that folio
''' cancelled, refreshes the form and emails a notice through enviacancel. Button1 and Button5 load
''' two folios into Grid2 and DataGridView1. Button4 first calls mismotipo to check that the checked
''' goods on both sides pair up, then rewrites folio, unit, exit type and cost centre for both sets.
''' Every SQL statement is built by concatenating combo-box text, and the acting user id in idfunc
''' is written into the responsible-user columns.
''' </summary>
Public Class frmCambiosCancel
    ''' <summary>
    ''' Computed once when the form is created by passing the user name stored in the
    ''' ControldeActivos/General/Usu registry setting (empty string if absent) to lfidUser. It is
    ''' written unquoted into idRespC on cancellation and idRespCF on folio swaps.
    ''' </summary>
    Dim idfunc As String = lfidUser(GetSetting("ControldeActivos", "General", "Usu", ""))
    ''' <summary>
    ''' Counts every CheckBox1 change for the life of the form and is never reset. From the
    ''' fifteenth change on, TextBox2 is shown.
    ''' </summary>
    Dim contador As Integer = 0

    Private Sub frmCambiosCancel_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.WindowState = FormWindowState.Maximized
        ' Lists folios that are neither pending, in transit, complete nor cancelled, limited to
        ' the source business unit stored in the idUnidadNegocio setting. These are the folios
        ' Button2 can cancel.
        lfCargarCatalogoCon(txtFolios, "  select distinct Folio from tblES where ispendiente = 0 and istransito = 0 and iscompleto =0 and iscancelado =0 and idUNS = " & GetSetting("ControldeActivos", "General", "idUnidadNegocio", ""), "Folio")
        ' txtFolios2 and txtFolios3 get the same list of in-transit, open folios, with no unit
        ' filter, so the user can pick the two folios whose goods are swapped.
        lfCargarCatalogoCon(txtFolios2, "  select distinct Folio from tblES where istransito=1 and iscompleto =0 and iscancelado =0", "Folio")
        lfCargarCatalogoCon(txtFolios3, "  select distinct Folio from tblES where istransito=1 and iscompleto =0 and iscancelado =0", "Folio")
        ' The second tab page (index 1) is taken out of TabControl1 and kept in a local collection
        ' keyed by its name. Once Load returns, nothing in this class puts it back.
        Dim cColl As New Collection
        Dim page As TabPage = TabControl1.TabPages(1)
        cColl.Add(page, page.Name)
        TabControl1.Controls.Remove(page)
    End Sub

    ''' <summary>
    ''' Runs the same goods query as consultacancel but with Folio = -1 instead of the selected
    ''' folio. Grid is rebuilt with the same columns after a cancellation, keeping only rows whose
    ''' folio is -1.
    ''' </summary>
    Private Sub consultalimpia()


        Dim SQL As String = ""
        SQL += " SELECT "
        SQL += " [bieIdBien]"
        SQL += " ,[bieC_Serie] AS Serie"
        SQL += " ,[bieF_Tag] as TAG"
        SQL += " ,[NombreDescripcion]"
        SQL += " ,[NombreModelo]"
        SQL += " ,[NombreMarca]"
        SQL += " ,idUNS"
        SQL += " FROM [tblBien]"
        ' All joins are inner joins, so a good appears only if every linked catalogue row (type,
        ' class, area, floor, building, location, region, cost centre, unit, company, station,
        ' description, model, brand, property type) exists.
        SQL += " INNER JOIN tblTipoActivo"
        SQL += " on tblBien.bieF_Tipo_Activo = tblTipoActivo.idTipoActivo"
        SQL += " INNER JOIN tblClaseActivo"
        SQL += " on tblClaseActivo.idClaseActivo = tblTipoActivo.idClaseActivo"
        SQL += " INNER JOIN tblArea"
        SQL += " on tblBien.bieF_Area = tblArea.idArea"
        SQL += " INNER JOIN tblPiso"
        SQL += " on tblBien.bieF_Piso = tblPiso.idPiso"
        SQL += " INNER JOIN tblEdificio"
        SQL += " on tblEdificio.idEdificio = tblPiso.idEdificio"
        SQL += " INNER JOIN tblUbicacion"
        SQL += " on tblUbicacion.idUbicacion = tblEdificio.idUbicacion"
        SQL += " INNER JOIN tblRegion"
        SQL += " on tblUbicacion.idRegion = tblRegion.idRegion"
        SQL += " INNER JOIN tblCentroCostos"
        SQL += " on tblBien.bieF_Centro_Costos = tblCentroCostos.idCentroCostos"
        SQL += " INNER JOIN tblUnidadNegocio"
        SQL += " on tblUnidadNegocio.idUnidadNegocio = tblCentroCostos.idUnidadNegocio"
        SQL += " INNER JOIN tblEmpresa"
        SQL += " on tblUnidadNegocio.idEmpresa = tblEmpresa.idEmpresa"
        SQL += " INNER JOIN tblEstacion"
        SQL += " on tblBien.bieF_No_Estacion = tblEstacion.idEstacion"
        SQL += " INNER JOIN tblDescripcion"
        SQL += " on tblBien.bieF_Descripcion = tblDescripcion.idDescripcion"
        SQL += " INNER JOIN tblModelo"
        SQL += " on tblBien.bieF_Modelo = tblModelo.idModelo"
        SQL += " INNER JOIN tblMarca"
        SQL += " on tblMarca.idMarca = tblBien.bieF_Marca"
        SQL += " INNER JOIN tblTipoPropiedad"
        SQL += " on tblBien.bieF_Tipo_Propiedad = tblTipoPropiedad.idTipoPropiedad"
        SQL += " INNER JOIN tblES"
        SQL += " on tblBien.bieIDBien = tblES.idBien"
        SQL += " where Folio = -1 and iscancelado =0 and iscompleto =0 and istransito =0"

        lfCargarGrid(SQL, Grid)
    End Sub

    ''' <summary>
    ''' Loads into Grid the goods of the folio selected in txtFolios, with the same status flags
    ''' used to build that list. The folio text goes into the WHERE clause as a bare number, so
    ''' empty or non-numeric text makes the query fail, and lfCargarGrid shows the error.
    ''' </summary>
    Private Sub consultacancel()
        Dim SQL As String = ""
        SQL += " SELECT "
        SQL += " [bieIdBien]"
        SQL += " ,[bieC_Serie] AS Serie"
        SQL += " ,[bieF_Tag] as TAG"
        SQL += " ,[NombreDescripcion]"
        SQL += " ,[NombreModelo]"
        SQL += " ,[NombreMarca]"
        ' idUNS is selected only so that Button3 can hide it once the grid is filled.
        SQL += " ,idUNS"
        SQL += " FROM [tblBien]"
        SQL += " INNER JOIN tblTipoActivo"
        SQL += " on tblBien.bieF_Tipo_Activo = tblTipoActivo.idTipoActivo"
        SQL += " INNER JOIN tblClaseActivo"
        SQL += " on tblClaseActivo.idClaseActivo = tblTipoActivo.idClaseActivo"
        SQL += " INNER JOIN tblArea"
        SQL += " on tblBien.bieF_Area = tblArea.idArea"
        SQL += " INNER JOIN tblPiso"
        SQL += " on tblBien.bieF_Piso = tblPiso.idPiso"
        SQL += " INNER JOIN tblEdificio"
        SQL += " on tblEdificio.idEdificio = tblPiso.idEdificio"
        SQL += " INNER JOIN tblUbicacion"
        SQL += " on tblUbicacion.idUbicacion = tblEdificio.idUbicacion"
        SQL += " INNER JOIN tblRegion"
        SQL += " on tblUbicacion.idRegion = tblRegion.idRegion"
        SQL += " INNER JOIN tblCentroCostos"
        SQL += " on tblBien.bieF_Centro_Costos = tblCentroCostos.idCentroCostos"
        SQL += " INNER JOIN tblUnidadNegocio"
        SQL += " on tblUnidadNegocio.idUnidadNegocio = tblCentroCostos.idUnidadNegocio"
        SQL += " INNER JOIN tblEmpresa"
        SQL += " on tblUnidadNegocio.idEmpresa = tblEmpresa.idEmpresa"
        SQL += " INNER JOIN tblEstacion"
        SQL += " on tblBien.bieF_No_Estacion = tblEstacion.idEstacion"
        SQL += " INNER JOIN tblDescripcion"
        SQL += " on tblBien.bieF_Descripcion = tblDescripcion.idDescripcion"
        SQL += " INNER JOIN tblModelo"
        SQL += " on tblBien.bieF_Modelo = tblModelo.idModelo"
        SQL += " INNER JOIN tblMarca"
        SQL += " on tblMarca.idMarca = tblBien.bieF_Marca"
        SQL += " INNER JOIN tblTipoPropiedad"
        SQL += " on tblBien.bieF_Tipo_Propiedad = tblTipoPropiedad.idTipoPropiedad"
        SQL += " INNER JOIN tblES"
        SQL += " on tblBien.bieIDBien = tblES.idBien"
        SQL += " where Folio = " & txtFolios.Text & "  and iscancelado =0 and iscompleto =0 and istransito =0"

        lfCargarGrid(SQL, Grid)
    End Sub

    ''' <summary>
    ''' Refreshes Grid for the chosen folio. The column lookup is wrapped in Try because, if the
    ''' query failed, the idUNS column does not exist and Columns.Item throws.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        consultacancel()
        Try
            Grid.Columns.Item("idUNS").Visible = False
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Fills the DataSet table BienCon from the query. It then clears the target grid's columns and
    ''' adds an unbound checkbox column before binding, so the checkbox sits at index 0 and the
    ''' query's columns follow from index 1. Button4 relies on this, reading bieIdBien from index 1
    ''' and the checkbox from index 0.
    ''' </summary>
    Public Sub lfCargarGrid(ByVal consulta As String, ByVal dg As DataGridView)
        Dim sSQL As String = consulta
        Dim cnn As SqlConnection = pfAbrirConexionEx()
        Dim da As New SqlDataAdapter(sSQL, cnn)
        Dim ds As New DataSet
        Try
            ' SqlDataAdapter.Fill opens the connection itself when it is closed and closes it
            ' again afterwards, so no explicit Open is needed here.
            da.Fill(ds, "BienCon")

            dg.Columns.Clear()

            Dim colCheckBox As New DataGridViewCheckBoxColumn
            dg.Columns.Add(colCheckBox)
            dg.DataSource = ds.Tables("BienCon")
            Grid.Columns.Item(0).Visible = False
        Catch ex As Exception
            ' If Fill throws, Columns.Clear is never reached, so the grid keeps its previous
            ' contents while the error is shown.
            MessageBox.Show(ex.Message)
        Finally
            da.Dispose()
        End Try
    End Sub


    ''' <summary>
    ''' Loads the goods of the folio in txtFolios2 into Grid2, the left side of a swap. Unlike the
    ''' cancel query, it does not filter on istransito and does not select idUNS, so bieIdBien stays
    ''' at column index 1 and TAG at index 3.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim SQL As String = ""
        SQL += " SELECT "
        SQL += " [bieIdBien]"
        SQL += " ,[bieC_Serie] AS Serie"
        SQL += " ,[bieF_Tag] as TAG"
        SQL += " ,[NombreDescripcion]"
        SQL += " ,[NombreModelo]"
        SQL += " ,[NombreMarca]"
        SQL += " FROM [tblBien]"
        SQL += " INNER JOIN tblTipoActivo"
        SQL += " on tblBien.bieF_Tipo_Activo = tblTipoActivo.idTipoActivo"
        SQL += " INNER JOIN tblClaseActivo"
        SQL += " on tblClaseActivo.idClaseActivo = tblTipoActivo.idClaseActivo"
        SQL += " INNER JOIN tblArea"
        SQL += " on tblBien.bieF_Area = tblArea.idArea"
        SQL += " INNER JOIN tblPiso"
        SQL += " on tblBien.bieF_Piso = tblPiso.idPiso"
        SQL += " INNER JOIN tblEdificio"
        SQL += " on tblEdificio.idEdificio = tblPiso.idEdificio"
        SQL += " INNER JOIN tblUbicacion"
        SQL += " on tblUbicacion.idUbicacion = tblEdificio.idUbicacion"
        SQL += " INNER JOIN tblRegion"
        SQL += " on tblUbicacion.idRegion = tblRegion.idRegion"
        SQL += " INNER JOIN tblCentroCostos"
        SQL += " on tblBien.bieF_Centro_Costos = tblCentroCostos.idCentroCostos"
        SQL += " INNER JOIN tblUnidadNegocio"
        SQL += " on tblUnidadNegocio.idUnidadNegocio = tblCentroCostos.idUnidadNegocio"
        SQL += " INNER JOIN tblEmpresa"
        SQL += " on tblUnidadNegocio.idEmpresa = tblEmpresa.idEmpresa"
        SQL += " INNER JOIN tblEstacion"
        SQL += " on tblBien.bieF_No_Estacion = tblEstacion.idEstacion"
        SQL += " INNER JOIN tblDescripcion"
        SQL += " on tblBien.bieF_Descripcion = tblDescripcion.idDescripcion"
        SQL += " INNER JOIN tblModelo"
        SQL += " on tblBien.bieF_Modelo = tblModelo.idModelo"
        SQL += " INNER JOIN tblMarca"
        SQL += " on tblMarca.idMarca = tblBien.bieF_Marca"
        SQL += " INNER JOIN tblTipoPropiedad"
        SQL += " on tblBien.bieF_Tipo_Propiedad = tblTipoPropiedad.idTipoPropiedad"
        SQL += " INNER JOIN tblES"
        SQL += " on tblBien.bieIDBien = tblES.idBien"
        SQL += " where Folio = " & txtFolios2.Text & "  and iscancelado =0 and iscompleto =0"

        lfCargarGrid(SQL, Grid2)
    End Sub
    Private Sub quitades(ByVal cual As Integer)

    End Sub

    ''' <summary>
    ''' Cancels every tblES row of the folio chosen in txtFolios after three checks: a folio is
    ''' chosen, details are given, and the user confirms.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        If (txtFolios.Text.Length <= 0) Then
            MessageBox.Show("Seleccione el folio de cancelación")
            Exit Sub
        End If
        Dim nvofolio As String = ""
        ' Captured before the folio list is reloaded further down, so enviacancel still gets the
        ' folio that was just cancelled.
        nvofolio = txtFolios.Text.Trim
        ' A details text of one character or fewer is rejected. "OK" passes, "X" does not, and the
        ' length is measured before trimming.
        If (txtdetalles.Text.Length <= 1) Then
            MessageBox.Show("Debe ingresar los detalles de la cancelación")
            Exit Sub
        End If
        If (System.Windows.Forms.MessageBox.Show("Se eliminará el folio completo, desea continuar?.", "Tortebex-Track", System.Windows.Forms.MessageBoxButtons.YesNo) = DialogResult.Yes) Then
            ' Updates every row with that folio number, storing idfunc as idRespC and the details
            ' upper-cased and trimmed. Single quotes are doubled for the SQL literal, so "it's" is
            ' stored as IT''S in the statement and reads back as IT'S.
            Dim sSQL As String = "Update tblES set iscancelado = 1, idRespC= " & idfunc & ", detalles = '" & txtdetalles.Text.ToUpper.Trim.Replace("'", "''") & "' where Folio = " & txtFolios.Text
            Me.Cursor = Cursors.WaitCursor
            pfExecQuery(sSQL, Nothing)
            MessageBox.Show("Se ha cancelado el Folio de Salida")
            Try
                ' Clearing the grid is wrapped in Try so that a failed refresh does not stop the
                ' notification and list reload that follow.
                consultalimpia()
            Catch ex As Exception

            End Try
            frmacceso.pendientes()
            ' Setting Checked here raises CheckBox1_CheckedChanged, which also increments
            ' contador.
            CheckBox1.Checked = False
            ' Runs after the update, so the query in enviacancel reads the new detalles and
            ' idRespC values.
            enviacancel(nvofolio)
            txtdetalles.Text = ""
            ' The cancelled folio now has iscancelado = 1, so it drops out of the reloaded list.
            lfCargarCatalogoCon(txtFolios, "  select distinct Folio from tblES where ispendiente = 0 and istransito = 0 and iscompleto =0 and iscancelado =0 and idUNS = " & GetSetting("ControldeActivos", "General", "idUnidadNegocio", ""), "Folio")
            Me.Cursor = Cursors.Default
        End If

    End Sub
    ''' <summary>
    ''' Builds and sends an HTML notice for a cancelled folio. Header fields come from the first
    ''' movement row, one table row is added per good, and recipients are the non-admin users of the
    ''' origin unit whose asset-type filter matches.
    ''' </summary>
    Public Sub enviacancel(ByVal folio As String)
        Dim carta As String = ""

        Dim sSQL As String = ""
        sSQL += " SELECT "
        sSQL += " [bieF_Tag] as TAG"
        sSQL += " ,[NombreDescripcion]"
        sSQL += " ,[NombreMarca]"
        sSQL += " ,[NombreModelo]"
        sSQL += " ,[bieC_Serie] AS Serie"
        sSQL += " ,UNS.NombreUN as UN_Origen"
        sSQL += " ,[funNombre_Usuario] as Nombre_Responsable"
        sSQL += " ,UNE.NombreUN as UN_Destino"
        sSQL += " ,TipoSalida"
        sSQL += " ,bieF_Tipo_Activo"
        sSQL += " ,detalles"
        sSQL += " ,idRespC"
        sSQL += " FROM [tblBien]"
        sSQL += " INNER JOIN tblTipoActivo"
        sSQL += " on tblBien.bieF_Tipo_Activo = tblTipoActivo.idTipoActivo"
        sSQL += " INNER JOIN tblClaseActivo"
        sSQL += " on tblClaseActivo.idClaseActivo = tblTipoActivo.idClaseActivo"
        sSQL += " INNER JOIN tblArea"
        sSQL += " on tblBien.bieF_Area = tblArea.idArea"
        sSQL += " INNER JOIN tblPiso"
        sSQL += " on tblBien.bieF_Piso = tblPiso.idPiso"
        sSQL += " INNER JOIN tblEdificio"
        sSQL += " on tblEdificio.idEdificio = tblPiso.idEdificio"
        sSQL += " INNER JOIN tblUbicacion"
        sSQL += " on tblUbicacion.idUbicacion = tblEdificio.idUbicacion"
        sSQL += " INNER JOIN tblRegion"
        sSQL += " on tblUbicacion.idRegion = tblRegion.idRegion"
        sSQL += " INNER JOIN tblCentroCostos"
        sSQL += " on tblBien.bieF_Centro_Costos = tblCentroCostos.idCentroCostos"
        sSQL += " INNER JOIN tblUnidadNegocio"
        sSQL += " on tblUnidadNegocio.idUnidadNegocio = tblCentroCostos.idUnidadNegocio"
        sSQL += " INNER JOIN tblEmpresa"
        sSQL += " on tblUnidadNegocio.idEmpresa = tblEmpresa.idEmpresa"
        sSQL += " INNER JOIN tblEstacion"
        sSQL += " on tblBien.bieF_No_Estacion = tblEstacion.idEstacion"
        sSQL += " INNER JOIN tblDescripcion"
        sSQL += " on tblBien.bieF_Descripcion = tblDescripcion.idDescripcion"
        sSQL += " INNER JOIN tblModelo"
        sSQL += " on tblBien.bieF_Modelo = tblModelo.idModelo"
        sSQL += " INNER JOIN tblMarca"
        sSQL += " on tblMarca.idMarca = tblBien.bieF_Marca"
        sSQL += " INNER JOIN tblTipoPropiedad"
        sSQL += " on tblBien.bieF_Tipo_Propiedad = tblTipoPropiedad.idTipoPropiedad"
        sSQL += " INNER JOIN tblES"
        sSQL += " on tblBien.bieIDBien = tblES.idBien"
        sSQL += " INNER JOIN [tblTipoSalida] ON tblES.idTipoSalida = [tblTipoSalida].idTipoSalida"
        sSQL += " INNER JOIN [tblFuncionarios] ON tblES.idResponsable = [tblFuncionarios].funId"
        ' tblUnidadNegocio is joined a second and third time under the aliases UNS and UNE, so the
        ' source (IDuns) and destination (IDunE) unit names can be selected side by side.
        sSQL += " INNER JOIN [tblUnidadNegocio] UNS ON tblES.IDuns = UNS.idUnidadNegocio "
        sSQL += " INNER JOIN [tblUnidadNegocio] UNE ON tblES.IDunE = UNE.idUnidadNegocio "
        sSQL += " where Folio = " & folio

        If sSQL Is Nothing Then
            sSQL = ""
        End If
        carta = ""
        Dim cmd1 As SqlCommand = New SqlCommand
        Dim cnn As SqlConnection = pfAbrirConexionEx()
        ' The connection is opened for pfExecQuerySelect and disposed right after. The returned
        ' DataSet is disconnected, so dt stays readable.
        cnn.Open()
        cmd1.Connection = cnn
        cmd1.CommandType = CommandType.Text
        Dim ds As DataSet = pfExecQuerySelect(sSQL, cnn)
        cnn.Dispose()
        Dim dt As DataTable = ds.Tables(0)
        Dim tabla As String = "NotificaciOn de movimientos  <br>"
        ' Header values come from row 0 only. A folio with no matching rows makes Rows(0) throw
        ' here, outside the Try below, so the exception reaches the caller after the cancellation
        ' update has already run.
        Dim un As String = dt.Rows(0).Item("UN_Origen").ToString().Trim()
        Dim origen As String = dt.Rows(0).Item("UN_Origen").ToString().Trim()
        Dim destino As String = dt.Rows(0).Item("UN_Destino").ToString().Trim()
        Dim responsable As String = dt.Rows(0).Item("Nombre_Responsable").ToString().Trim()
        Dim tiposalida As String = dt.Rows(0).Item("TipoSalida").ToString().Trim()
        Dim detalles As String = ""
        Dim responsablec As String = ""
        ' idRespC and detalles are read inside Try blocks, so a failed read leaves the empty
        ' defaults.
        Try
            responsablec = dt.Rows(0).Item("idRespC").ToString().Trim()
        Catch ex As Exception

        End Try
        Try
            detalles = dt.Rows(0).Item("detalles").ToString().Trim()
        Catch ex As Exception

        End Try
        ' Turns the canceller's id stored in idRespC into a user name through getdato.
        Dim rcancela As String = getdato("select funNombre_Usuario as dato from tblFuncionarios where funId = " & responsablec, "dato")
        ' This is the last row index, not the row count; the loop below runs while fila <= count.
        Dim count As Integer = dt.Rows.Count - 1
        Dim tipoactivo As String = ""
        Dim contadortipos As Integer = 0

        Dim bodypublico As String = "NOTIFICACION CANCELACION DEL FOLIO: " & folio & "<br>"
        bodypublico = bodypublico & "Motivo: " & detalles & "<br>"
        bodypublico = bodypublico & "Origen: " & origen & "<br>"
        bodypublico = bodypublico & "Destino: " & destino & "<br>"
        bodypublico = bodypublico & "Tipo Salida: " & tiposalida & "<br>"
        bodypublico = bodypublico & "Responsable de movimiento: " & responsable & "<br>"
        bodypublico = bodypublico & "Responsable de cancelacion: " & rcancela & "<br>"


        Try
            Dim tag As String
            Dim Descripcion As String
            Dim Marca As String
            Dim Modelo As String
            Dim Serie As String
            Dim auxiliartab As String

            tabla = ""
            tabla += "<table border=" & """2""" & " bordercolor=" & """#000000""" & " cellpadding=" & """3""" & " >"
            tabla += " <tr>"
            tabla += " <th bgcolor=" & """#006600""" & ">TAG</th>"
            tabla += " <th bgcolor=" & """#006600""" & ">DESCRIPCION</th>"
            tabla += " <th bgcolor=" & """#006600""" & ">MARCA</th>"
            tabla += " <th bgcolor=" & """#006600""" & ">MODELO</th>"
            tabla += " <th bgcolor=" & """#006600""" & ">SERIE</th>"
            tabla += " </tr>"
            Dim st As String = "NotificaciOn de movimientos <br>"
            Dim correos As String = ""
            Dim asuntos As String = "Cancelacion de folio"
            ' Recipient query: users whose unit name equals the origin unit name, with single
            ' quotes doubled, and whose profile name does not contain ADMIN.
            carta = " select fun_mail,funNombre_Usuario,Nombre,NombreUN,idtp from tblusuarios inner join tblPerfiles on tblPerfiles.idPerfil = tblUsuarios.idperfil inner join tblUnidadNegocio on tblUnidadNegocio.idUnidadNegocio = tblUsuarios.idUnidadNegocio inner join tblFuncionarios on tblFuncionarios.funId = tblUsuarios.usuIdFunc"
            carta = carta & " where NombreUN='" & un.Replace("'", "''") & "' and Nombre NOT LIKE '%ADMIN%'"
            Dim fila As Integer = 0
            fila = 0
            While fila <= count
                ' Each row's asset type is wrapped in commas. Types 5 and 12 give ",5,,12,", so
                ' the later test for ",12," matches type 12 but not 112.
                tipoactivo = tipoactivo + "," + dt.Rows(fila).Item("bieF_Tipo_Activo").ToString().Trim() + ","


                tag = dt.Rows(fila).Item("TAG").ToString().Trim()
                Descripcion = dt.Rows(fila).Item("NombreDescripcion").ToString().Trim()
                Marca = dt.Rows(fila).Item("NombreMarca").ToString().Trim()
                Modelo = dt.Rows(fila).Item("NombreModelo").ToString().Trim()
                Serie = dt.Rows(fila).Item("Serie").ToString().Trim()
                auxiliartab = ""
                auxiliartab += " <tr>"
                auxiliartab += " <td>" & tag & "</td> "
                auxiliartab += " <td>" & Descripcion & "</td>"
                auxiliartab += " <td>" & Marca & "</td>"
                auxiliartab += " <td>" & Modelo & "</td>"
                auxiliartab += " <td>" & Serie & "</td>"
                auxiliartab += " </tr>"
                tabla += auxiliartab
                fila += 1
            End While
            Dim listacorreos() As String
            ' The result of lfGetColumnsMail is split on backslashes into records, and each record
            ' is split on "|". Field 0 is used as the address and field 4 as the recipient's
            ' asset-type filter, matching fun_mail and idtp in the select order of carta.
            listacorreos = lfGetColumnsMail(carta, 5).Split(New Char() {"\"c})
            Dim numcorreos As Integer = 0
            fila = 0
            Dim destinatarios As String
            destinatarios = ""

            While fila <= listacorreos.Length - 1
                Dim columnas() As String
                columnas = listacorreos(fila).Split(New Char() {"|"c})
                Dim tidact As String = ""
                Try
                    ' A record with fewer than five fields throws here, and the filter falls back
                    ' to "0", which means no filter.
                    tidact = columnas(4)

                Catch ex As Exception
                    tidact = "0"
                End Try
                ' Addresses of two characters or fewer are skipped. A recipient is kept when their
                ' type appears in tipoactivo, or when Val gives zero or less, which includes
                ' non-numeric text. For example, tidact "12" matches ",5,,12,", and "0" matches
                ' any folio.
                If (columnas(0).Length > 2 AndAlso (tipoactivo.Contains("," + tidact + ",") Or Val(tidact) <= 0)) Then

                    ' Builds a comma-separated address list, with no leading comma before the
                    ' first address.
                    If (numcorreos = 0) Then
                        destinatarios = columnas(0)
                    Else
                        destinatarios = destinatarios + "," + columnas(0)
                    End If
                    numcorreos += 1
                End If
                fila += 1
            End While
            tabla += "</table>"

            ' Mail is sent only when at least one recipient qualified.
            If (numcorreos > 0) Then
                st = ""
                ' st is emptied here, so both st arguments passed to enviacorreocoderesala are
                ' empty strings.
                correos = st + destinatarios

                Dim pie As String = "<br><br>Este correo es informativo, no es necesario que lo responda.<br>"
                pie &= "Reporte de incidencias con la Mesa de ayuda de Control de Bienes.<br>"
                ' Ñ is replaced by N only in the summary text; the table and subject are passed
                ' unchanged.
                bodypublico = bodypublico.Replace("Ñ", "N")
                enviacorreocoderesala(asuntos, correos, st, st, "controldebienes@empresa.example", "ADMINISTRACION Y FINANZAS", "CONTROL DE BIENES", tabla, bodypublico, pie)
            End If
        Catch ex As Exception
            MessageBox.Show("Envio de correo ex: " + ex.Message.ToString())
        End Try

    End Sub

    ''' <summary>
    ''' Checks a swap before Button4 writes anything. It returns "ERROR" after showing a message
    ''' when either grid has no checked rows, when the counts differ, or when a checked Grid2 row
    ''' has no partner. Otherwise it returns "OKEI".
    ''' </summary>
    Private Function mismotipo() As String

        Dim fila As Integer = 0
        Dim cont2 As Integer = 0

        Try

            For fila = 0 To Grid2.Rows.Count - 1 Step 1
                Grid2.ClearSelection()
                Grid2.CurrentCell = Grid.Rows(fila).Cells(0)
                Grid2.Rows(fila).Selected = True
            Next
        Catch ex As Exception

        End Try


        Try

            For fila = 0 To DataGridView1.Rows.Count - 1 Step 1
                DataGridView1.ClearSelection()
                DataGridView1.CurrentCell = Grid.Rows(fila).Cells(0)
                DataGridView1.Rows(fila).Selected = True
            Next
        Catch ex As Exception

        End Try


        Dim cont As Integer = 0
        Dim cont3 As Integer = 0
        ' CBool turns an unset checkbox (Nothing) into False. A value that cannot be converted
        ' throws, and the Catch skips it, so such a row is not counted.
        For fila = 0 To Grid2.RowCount - 1 Step 1
            Try
                If (CBool(Grid2.Item(0, fila).Value)) Then
                    cont += 1
                End If

            Catch ex As Exception

            End Try
        Next
        For fila = 0 To DataGridView1.RowCount - 1 Step 1
            Try
                If (CBool(DataGridView1.Item(0, fila).Value)) Then
                    cont3 += 1
                End If

            Catch ex As Exception

            End Try
        Next
        ' Both sides need at least one checked row and the same number of them. Three checked on
        ' the left against two on the right is rejected.
        If (cont = 0 Or cont3 = 0) Then
            MessageBox.Show("No seleccionó datos de las tablas")
            mismotipo = "ERROR"
        ElseIf (cont <> cont3) Then
            MessageBox.Show("No ha seleccionado el mismo numero de bienes de un folio a otro")
            mismotipo = "ERROR"
        Else
            ' revisados holds the DataGridView1 row indices already paired, such as ",0,,3,", so
            ' each right-hand row can pair with only one left-hand row. Without it, two left rows
            ' with equal values could both pair with the same right row.
            Dim revisados As String = ""
            Dim fila2 As Integer = 0
            For fila = 0 To Grid2.RowCount - 1 Step 1

                If (CBool(Grid2.Item(0, fila).Value)) Then
                    cont = 0
                    Dim tag1 As String = ""
                    Try
                        ' Pairing compares column 4 of each grid as trimmed text. If the value is
                        ' missing, tag1 stays empty.
                        tag1 = Grid2.Item(4, fila).Value.ToString().Trim()

                    Catch ex As Exception

                    End Try

                    For fila2 = 0 To DataGridView1.RowCount - 1

                        Try
                            If (CBool(DataGridView1.Item(0, fila2).Value)) Then
                                ' An empty left-hand value counts as paired with the first checked
                                ' right-hand row, and that row is not recorded in revisados.
                                If (tag1.Length <= 0) Then
                                    cont = 1
                                    Exit For
                                End If
                                Dim tag2 As String = DataGridView1.Item(4, fila2).Value.ToString().Trim()
                                If (tag1 = tag2 AndAlso (Not revisados.Contains("," + fila2.ToString() + ","))) Then
                                    revisados = revisados + "," + fila2.ToString() + ","

                                    cont = 1
                                    Exit For
                                End If
                            End If

                        Catch ex As Exception

                        End Try
                    Next
                    ' The first unpaired left row stops the check. Its column 3 value is shown in
                    ' the message.
                    If (cont = 0) Then
                        MessageBox.Show("El elemento con tag " + Grid2.Item(3, fila).Value.ToString() + " no conincide con elementos del segundo folio ")
                        mismotipo = "ERROR"
                        Exit Function
                    End If
                End If
            Next
            mismotipo = "OKEI"

        End If

    End Function
    ''' <summary>
    ''' Swaps the checked goods between the folio in txtFolios2 (Grid2) and the folio in txtFolios3
    ''' (DataGridView1). Each set takes on the other folio's number, destination unit and exit type,
    ''' and its cost centre becomes the PENDIENTE cost centre of that unit.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim mismotipomaus As String = mismotipo()
        ' mismotipo returns "ERROR" on failure, and this Contains test catches it.
        If (mismotipomaus.Contains("RROR")) Then

            Exit Sub
        End If
        Dim fila1 As Integer = 0
        Dim sSQL3 As String = "Select * from tblES where Folio =" + txtFolios3.Text
        Dim cnn2 As SqlConnection = pfAbrirConexionEx()
        Dim da2 As New SqlDataAdapter(sSQL3, cnn2)
        Dim ds2 As New DataSet
        Dim unet1 As String = ""
        Dim tiposalidaUNEt1 As String = ""
        Dim centrcostot1 As String = ""

        Dim unet2 As String = ""
        Dim tiposalidaUNEt2 As String = ""
        Dim centrcostot2 As String = ""
        Try
            da2.Fill(ds2, "TipoSal")
            ' Only the first tblES row of the folio supplies idUNE and idTipoSalida. A folio with
            ' no rows throws here and exits before any update.
            Dim row As DataRow = ds2.Tables(0).Rows(0)
            unet1 = row("idUNE").ToString()
            tiposalidaUNEt1 = row("idTipoSalida").ToString()
            ' getdato looks up the cost centre named PENDIENTE in the destination unit of folio 3.
            ' That id becomes the new cost centre of the goods moving into folio 3.
            centrcostot1 = getdato("select idcentrocostos, idunidadnegocio, NombreCC from tblCentroCostos where NombreCC = 'PENDIENTE' AND idunidadnegocio = " & unet1, "idcentrocostos")

        Catch ex As Exception
            MessageBox.Show("Error folio : " + ex.Message)
            Exit Sub
        Finally
            da2.Dispose()
        End Try
        sSQL3 = "Select * from tblES where Folio =" + txtFolios2.Text
        cnn2 = pfAbrirConexionEx()
        da2 = New SqlDataAdapter(sSQL3, cnn2)
        ds2 = New DataSet

        Try
            da2.Fill(ds2, "TipoSal")
            Dim row As DataRow = ds2.Tables(0).Rows(0)
            unet2 = row("idUNE").ToString()
            tiposalidaUNEt2 = row("idTipoSalida").ToString()
            centrcostot2 = getdato("select idcentrocostos, idunidadnegocio, NombreCC from tblCentroCostos where NombreCC = 'PENDIENTE' AND idunidadnegocio = " & unet2, "idcentrocostos")


        Catch ex As Exception
            MessageBox.Show("Error folio : " + ex.Message)
            Exit Sub
        Finally
            da2.Dispose()
        End Try
        ' Moves goods from folio 2 into folio 3 with folio 3's unit and exit type, and records
        ' folio 2 in folioAnt. The opening parenthesis is closed where the id list is appended.
        Dim sSQL As String = "Update tblES set iscambiofolio = 1, folioAnt = " + txtFolios2.Text + ", idRespCF= " & idfunc & ", idUNE = " & unet1 & ", idTipoSalida = " & tiposalidaUNEt1 & ", Folio = " + txtFolios3.Text + " where (idBien = "
        Dim sSQL22 As String = "Update tblBien set bieF_Centro_Costos = " & centrcostot1 & " where bieIdBien = "

        ' The reverse of the update above: goods from folio 3 move into folio 2, take folio 2's
        ' unit and exit type, and record folio 3 in folioAnt.
        Dim sSQL2 As String = "Update tblES set iscambiofolio = 1, folioAnt = " + txtFolios3.Text + ", idRespCF= " & idfunc & ", idUNE = " & unet2 & ", idTipoSalida = " & tiposalidaUNEt2 & ", Folio = " + txtFolios2.Text + " where (idBien = "
        Dim sSQL23 As String = "Update tblBien set bieF_Centro_Costos = " & centrcostot2 & " where bieIdBien = "
        Dim IdEquipos As String = ""
        Dim IdEquipos2 As String = ""
        Dim IdEquipos3 As String = ""
        Dim IdEquipos4 As String = ""
        Dim nosel As Integer = 0
        Dim fila As Integer

        Try


            For fila = 0 To Grid2.Rows.Count - 1 Step 1
                Grid2.ClearSelection()
                Grid2.CurrentCell = Grid.Rows(fila).Cells(0)
                Grid2.Rows(fila).Selected = True
            Next
        Catch ex As Exception

        End Try

        nosel = 0


        ' Column 1 holds bieIdBien. Checked ids 10 and 14 give "10 or IdBien = 14", so the final
        ' statement reads "where (idBien = 10 or IdBien = 14) and Folio = <folio 2>". IdEquipos4
        ' builds the same list against bieIdBien for tblBien.
        For fila = 0 To Grid2.RowCount - 1 Step 1
            Try
                If (CBool(Grid2.Item(0, fila).Value)) Then


                    If (nosel = 0) Then
                        IdEquipos &= Grid2.Item(1, fila).Value
                        IdEquipos4 &= Grid2.Item(1, fila).Value
                    Else
                        IdEquipos = IdEquipos & " or IdBien = " & Grid2.Item(1, fila).Value
                        IdEquipos4 = IdEquipos4 & " or bieIdBien = " & Grid2.Item(1, fila).Value
                    End If

                    nosel = 1
                End If

            Catch ex As Exception

            End Try
        Next

        nosel = 0

        For fila = 0 To DataGridView1.RowCount - 1 Step 1
            Try
                If (CBool(DataGridView1.Item(0, fila).Value)) Then


                    If (nosel = 0) Then
                        IdEquipos2 &= DataGridView1.Item(1, fila).Value
                        IdEquipos3 &= DataGridView1.Item(1, fila).Value
                    Else
                        IdEquipos2 = IdEquipos2 & " or IdBien = " & DataGridView1.Item(1, fila).Value
                        IdEquipos3 = IdEquipos3 & " or bieIdBien = " & DataGridView1.Item(1, fila).Value
                    End If
                    nosel = 1

                End If

            Catch ex As Exception

            End Try
        Next
        ' nosel was reset before the DataGridView1 loop, so this test only reflects the right-hand
        ' grid. mismotipo has already required checked rows on the left.
        If (nosel = 0) Then
            MessageBox.Show("No seleccionó ningún bien")
            Exit Sub
        End If
        Try


            ' Each update is also limited to the folio the goods came from. After the first
            ' statement the left goods already carry folio 3, but the second statement touches
            ' only ids from DataGridView1, so the two sets end up swapped rather than moved back.
            pfExecQuery(sSQL + IdEquipos + ") and Folio = " & txtFolios2.Text, Nothing)
            pfExecQuery(sSQL2 + IdEquipos2 + ") and Folio = " & txtFolios3.Text, Nothing)
            MessageBox.Show("Se ha cambiado el Folio de Salida")
            ' Cost centres are updated only after both folio updates. Any exception in these four
            ' statements shows a single generic message, and statements already run are not
            ' undone.
            pfExecQuery(sSQL22 + IdEquipos4, Nothing)
            pfExecQuery(sSQL23 + IdEquipos3, Nothing)
            MessageBox.Show("Se actualizaron los bienes")

            ' These reloads differ from the Load queries. txtFolios no longer filters on
            ' ispendiente, and txtFolios2 and txtFolios3 drop the istransito filter and filter by
            ' the source unit instead.
            lfCargarCatalogoCon(txtFolios, "  select distinct Folio from tblES where istransito = 0 and iscompleto =0 and iscancelado =0 and idUNS = " & GetSetting("ControldeActivos", "General", "idUnidadNegocio", ""), "Folio")

            lfCargarCatalogoCon(txtFolios2, "  select distinct Folio from tblES where iscompleto =0 and iscancelado =0 and idUNS = " & GetSetting("ControldeActivos", "General", "idUnidadNegocio", ""), "Folio")

            lfCargarCatalogoCon(txtFolios3, "  select distinct Folio from tblES where iscompleto =0 and iscancelado =0 and idUNS = " & GetSetting("ControldeActivos", "General", "idUnidadNegocio", ""), "Folio")
        Catch ex As Exception
            MessageBox.Show("Error al cancelar folio")
        End Try


        Dim cont As Integer = 0
        Try
            ' Indices shift after each RemoveAt, so one pass does not remove every row and stops
            ' with an exception once i passes the shrinking count. The pass is repeated up to 21
            ' times, and every exception is ignored.
            For cont = 0 To 20
                Try
                    For i = 0 To DataGridView1.RowCount - 1 Step 1
                        DataGridView1.Rows.RemoveAt(i)
                    Next

                Catch ex As Exception

                End Try
                Try
                    For i = 0 To Grid2.RowCount - 1 Step 1
                        Grid2.Rows.RemoveAt(i)
                    Next

                Catch ex As Exception

                End Try

            Next
        Catch ex As Exception

        End Try
        frmacceso.pendientes()

    End Sub


    Public Function lfCargarOpc(ByVal consulta As String) As String
        Return Nothing
    End Function

    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim cont As Integer = 0

        For cont = 0 To Grid2.RowCount - 1 Step 1
            If (CheckBox1.Checked = True) Then
                Grid2.Item(0, cont).Value = True
            Else
                Grid2.Item(0, cont).Value = False
            End If


        Next
    End Sub


    ''' <summary>
    ''' Checks or unchecks Grid rows to match CheckBox1. The loop stops at RowCount - 2, so the last
    ''' grid row is never toggled. It also counts each change in contador.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        Dim cont As Integer = 0
        contador += 1
        If contador >= 15 Then
            TextBox2.Visible = True
        End If
        For cont = 0 To Grid.RowCount - 2 Step 1
            If (CheckBox1.Checked = True) Then
                Grid.Item(0, cont).Value = True
            Else
                Grid.Item(0, cont).Value = False
            End If


        Next
    End Sub

    Private Sub tsbSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Loads the folio in txtFolios3 into DataGridView1, the right side of a swap. It refuses when
    ''' both combo boxes hold the same text, although the comparison is on raw text, so "12" and "
    ''' 12" count as different.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        If (txtFolios2.Text = txtFolios3.Text) Then

            MessageBox.Show("No puede consultar el mismo folio para reemplazo")
            Exit Sub
        End If
        Dim SQL As String = ""
        SQL += " SELECT "
        SQL += " [bieIdBien]"
        SQL += " ,[bieC_Serie] AS Serie"
        SQL += " ,[bieF_Tag] as TAG"
        SQL += " ,[NombreDescripcion]"
        SQL += " ,[NombreModelo]"
        SQL += " ,[NombreMarca]"
        SQL += " FROM [tblBien]"
        SQL += " INNER JOIN tblTipoActivo"
        SQL += " on tblBien.bieF_Tipo_Activo = tblTipoActivo.idTipoActivo"
        SQL += " INNER JOIN tblClaseActivo"
        SQL += " on tblClaseActivo.idClaseActivo = tblTipoActivo.idClaseActivo"
        SQL += " INNER JOIN tblArea"
        SQL += " on tblBien.bieF_Area = tblArea.idArea"
        SQL += " INNER JOIN tblPiso"
        SQL += " on tblBien.bieF_Piso = tblPiso.idPiso"
        SQL += " INNER JOIN tblEdificio"
        SQL += " on tblEdificio.idEdificio = tblPiso.idEdificio"
        SQL += " INNER JOIN tblUbicacion"
        SQL += " on tblUbicacion.idUbicacion = tblEdificio.idUbicacion"
        SQL += " INNER JOIN tblRegion"
        SQL += " on tblUbicacion.idRegion = tblRegion.idRegion"
        SQL += " INNER JOIN tblCentroCostos"
        SQL += " on tblBien.bieF_Centro_Costos = tblCentroCostos.idCentroCostos"
        SQL += " INNER JOIN tblUnidadNegocio"
        SQL += " on tblUnidadNegocio.idUnidadNegocio = tblCentroCostos.idUnidadNegocio"
        SQL += " INNER JOIN tblEmpresa"
        SQL += " on tblUnidadNegocio.idEmpresa = tblEmpresa.idEmpresa"
        SQL += " INNER JOIN tblEstacion"
        SQL += " on tblBien.bieF_No_Estacion = tblEstacion.idEstacion"
        SQL += " INNER JOIN tblDescripcion"
        SQL += " on tblBien.bieF_Descripcion = tblDescripcion.idDescripcion"
        SQL += " INNER JOIN tblModelo"
        SQL += " on tblBien.bieF_Modelo = tblModelo.idModelo"
        SQL += " INNER JOIN tblMarca"
        SQL += " on tblMarca.idMarca = tblBien.bieF_Marca"
        SQL += " INNER JOIN tblTipoPropiedad"
        SQL += " on tblBien.bieF_Tipo_Propiedad = tblTipoPropiedad.idTipoPropiedad"
        SQL += " INNER JOIN tblES"
        SQL += " on tblBien.bieIDBien = tblES.idBien"
        SQL += " where Folio = " & txtFolios3.Text & "  and iscancelado =0 and iscompleto =0"


        lfCargarGrid(SQL, DataGridView1)
    End Sub

End Class
