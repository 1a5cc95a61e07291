Imports System.Data.SqlClient
Public Class frmPermisosES
    'parametros para Exportar el listado a Excel
    Private Flnm As String
    ''' <summary>
    ''' Maximizes the form, then fills the folio combo and resets the header labels through load.
    ''' </summary>
    Private Sub frmPermisosES_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.WindowState = FormWindowState.Maximized

        Call load()
    End Sub
    ''' <summary>
    ''' Fills the folio combo and resets the six header labels to bare captions. tsbModificar_Click
    ''' puts the form back into this same state after a folio is processed.
    ''' </summary>
    Private Sub load()

        ' Lists only folios with ispendiente = 0 and iscancelado = 0 whose origin unit (idUNS)
        ' equals the business-unit id read by GetSetting from the ControldeActivos/General
        ' settings. DISTINCT folds the several tblES rows a folio can have into one entry.
        lfCargarCatalogoCon(txtFolios, "  select distinct Folio from tblES where ispendiente = 0 and iscancelado =0 and idUNS = " & GetSetting("ControldeActivos", "General", "idUnidadNegocio", ""), "Folio")

        lblorigen.Text = "Origen:"
        lbldestino.Text = "Destino:"
        lblrecibe.Text = "Receptor:"
        lblfecha.Text = "Fecha:"
        lblgenera.Text = "Emisor:"
        lbltipo.Text = "Tipo de salida:"
    End Sub
    ''' <summary>
    ''' Rebinds the grid with one row per asset of the selected folio. Each row carries tag,
    ''' description, brand, model, serial, the origin and destination unit names, the responsible
    ''' user, entrega, feReg and the exit type.
    ''' </summary>
    Private Sub cargagrid()

        Dim Consulta As String = ""

        Consulta = ""


        Consulta = Consulta & " SELECT "


        Consulta = Consulta & " [bieIdBien]"

        Consulta = Consulta & " ,[bieF_Tag] as TAG"
        Consulta = Consulta & " ,[NombreDescripcion]"

        Consulta = Consulta & " ,[NombreMarca]"
        Consulta = Consulta & " ,[NombreModelo]"
        Consulta = Consulta & " ,[bieC_Serie] AS Serie"
        Consulta = Consulta & " ,UNS.NombreUN as UN_Origen"
        Consulta = Consulta & " ,[funNombre_Usuario] as Nombre_Responsable"
        Consulta = Consulta & " ,UNE.NombreUN as UN_Destino"
        Consulta = Consulta & " ,entrega"
        Consulta = Consulta & " ,[feReg]"
        Consulta = Consulta & " ,TipoSalida"

        ' Every join is INNER, so an asset that lacks any related catalog row (type, area, floor,
        ' station, model, brand and so on) drops out of the grid. It then also drops out of the
        ' total shown in lblTotal.
        Consulta = Consulta & " FROM [tblBien]"
        Consulta = Consulta & " INNER JOIN tblTipoActivo"
        Consulta = Consulta & " on tblBien.bieF_Tipo_Activo = tblTipoActivo.idTipoActivo"

        Consulta = Consulta & " INNER JOIN tblClaseActivo"
        Consulta = Consulta & " on tblClaseActivo.idClaseActivo = tblTipoActivo.idClaseActivo"

        Consulta = Consulta & " INNER JOIN tblArea"
        Consulta = Consulta & " on tblBien.bieF_Area = tblArea.idArea"

        Consulta = Consulta & " INNER JOIN tblPiso"
        Consulta = Consulta & " on tblBien.bieF_Piso = tblPiso.idPiso"

        Consulta = Consulta & " INNER JOIN tblEdificio"
        Consulta = Consulta & " on tblEdificio.idEdificio = tblPiso.idEdificio"

        Consulta = Consulta & " INNER JOIN tblUbicacion"
        Consulta = Consulta & " on tblUbicacion.idUbicacion = tblEdificio.idUbicacion"

        Consulta = Consulta & " INNER JOIN tblRegion"
        Consulta = Consulta & " on tblUbicacion.idRegion = tblRegion.idRegion"

        Consulta = Consulta & " INNER JOIN tblCentroCostos"
        Consulta = Consulta & " on tblBien.bieF_Centro_Costos = tblCentroCostos.idCentroCostos"

        Consulta = Consulta & " INNER JOIN tblUnidadNegocio"
        Consulta = Consulta & " on tblUnidadNegocio.idUnidadNegocio = tblCentroCostos.idUnidadNegocio"

        Consulta = Consulta & " INNER JOIN tblEmpresa"
        Consulta = Consulta & " on tblUnidadNegocio.idEmpresa = tblEmpresa.idEmpresa"

        Consulta = Consulta & " INNER JOIN tblEstacion"
        Consulta = Consulta & " on tblBien.bieF_No_Estacion = tblEstacion.idEstacion"

        Consulta = Consulta & " INNER JOIN tblDescripcion"
        Consulta = Consulta & " on tblBien.bieF_Descripcion = tblDescripcion.idDescripcion"

        Consulta = Consulta & " INNER JOIN tblModelo"
        Consulta = Consulta & " on tblBien.bieF_Modelo = tblModelo.idModelo"

        Consulta = Consulta & " INNER JOIN tblMarca"
        Consulta = Consulta & " on tblMarca.idMarca = tblBien.bieF_Marca"

        Consulta = Consulta & " INNER JOIN tblTipoPropiedad"
        Consulta = Consulta & " on tblBien.bieF_Tipo_Propiedad = tblTipoPropiedad.idTipoPropiedad"

        ' Joining tblES on idBien gives one grid row per tblES row of the folio; tblES also
        ' supplies the exit type, responsible and unit ids used by the joins below.
        Consulta = Consulta & " INNER JOIN tblES"
        Consulta = Consulta & " on tblBien.bieIDBien = tblES.idBien"

        Consulta = Consulta & " INNER JOIN [tblTipoSalida]"
        Consulta = Consulta & " ON tblES.idTipoSalida = [tblTipoSalida].idTipoSalida"

        Consulta = Consulta & " INNER JOIN [tblFuncionarios]"
        Consulta = Consulta & " ON tblES.idResponsable = [tblFuncionarios].funId"

        ' tblUnidadNegocio is joined twice, under the aliases UNS and UNE, so one row gets both
        ' the origin unit name (IDuns) and the destination unit name (IDunE).
        Consulta = Consulta & " INNER JOIN [tblUnidadNegocio] UNS"
        Consulta = Consulta & " ON tblES.IDuns = UNS.idUnidadNegocio "

        Consulta = Consulta & " INNER JOIN [tblUnidadNegocio] UNE"
        Consulta = Consulta & " ON tblES.IDunE = UNE.idUnidadNegocio "
        ' Val reads the leading number of the combo text and yields 0 for text that doesn't start
        ' with a digit. For example "1024" filters on 1024 and an empty box filters on 0.
        Consulta = Consulta & " where Folio = " & Val(txtFolios.Text)
        ' Pending and cancelled rows are excluded, matching the combo's filter, so a folio that is
        ' already pending shows no rows here.
        Consulta = Consulta & " and  isPendiente = 0 and iscancelado =0"

        lfCargarGrid(Consulta)

    End Sub
    ''' <summary>
    ''' Rebinds the grid to a reduced column set. tsbModificar_Click uses it to remove the processed
    ''' folio's assets from view.
    ''' </summary>
    Private Sub limpiagrid()

        Dim Consulta As String = ""

        Consulta = ""


        Consulta = Consulta & " SELECT "
        Consulta = Consulta & " [bieIdBien]"

        Consulta = Consulta & " ,[bieC_Serie] AS Serie"
        Consulta = Consulta & " ,[bieF_Tag] as TAG"
        Consulta = Consulta & " ,[NombreDescripcion]"
        Consulta = Consulta & " ,[NombreModelo]"

        Consulta = Consulta & " ,[NombreMarca]"
        Consulta = Consulta & " FROM [tblBien]"
        Consulta = Consulta & " INNER JOIN tblTipoActivo"
        Consulta = Consulta & " on tblBien.bieF_Tipo_Activo = tblTipoActivo.idTipoActivo"

        Consulta = Consulta & " INNER JOIN tblClaseActivo"
        Consulta = Consulta & " on tblClaseActivo.idClaseActivo = tblTipoActivo.idClaseActivo"

        Consulta = Consulta & " INNER JOIN tblArea"
        Consulta = Consulta & " on tblBien.bieF_Area = tblArea.idArea"

        Consulta = Consulta & " INNER JOIN tblPiso"
        Consulta = Consulta & " on tblBien.bieF_Piso = tblPiso.idPiso"

        Consulta = Consulta & " INNER JOIN tblEdificio"
        Consulta = Consulta & " on tblEdificio.idEdificio = tblPiso.idEdificio"

        Consulta = Consulta & " INNER JOIN tblUbicacion"
        Consulta = Consulta & " on tblUbicacion.idUbicacion = tblEdificio.idUbicacion"

        Consulta = Consulta & " INNER JOIN tblRegion"
        Consulta = Consulta & " on tblUbicacion.idRegion = tblRegion.idRegion"

        Consulta = Consulta & " INNER JOIN tblCentroCostos"
        Consulta = Consulta & " on tblBien.bieF_Centro_Costos = tblCentroCostos.idCentroCostos"

        Consulta = Consulta & " INNER JOIN tblUnidadNegocio"
        Consulta = Consulta & " on tblUnidadNegocio.idUnidadNegocio = tblCentroCostos.idUnidadNegocio"

        Consulta = Consulta & " INNER JOIN tblEmpresa"
        Consulta = Consulta & " on tblUnidadNegocio.idEmpresa = tblEmpresa.idEmpresa"

        Consulta = Consulta & " INNER JOIN tblEstacion"
        Consulta = Consulta & " on tblBien.bieF_No_Estacion = tblEstacion.idEstacion"

        Consulta = Consulta & " INNER JOIN tblDescripcion"
        Consulta = Consulta & " on tblBien.bieF_Descripcion = tblDescripcion.idDescripcion"

        Consulta = Consulta & " INNER JOIN tblModelo"
        Consulta = Consulta & " on tblBien.bieF_Modelo = tblModelo.idModelo"

        Consulta = Consulta & " INNER JOIN tblMarca"
        Consulta = Consulta & " on tblMarca.idMarca = tblBien.bieF_Marca"

        Consulta = Consulta & " INNER JOIN tblTipoPropiedad"
        Consulta = Consulta & " on tblBien.bieF_Tipo_Propiedad = tblTipoPropiedad.idTipoPropiedad"

        Consulta = Consulta & " INNER JOIN tblES"
        Consulta = Consulta & " on tblBien.bieIDBien = tblES.idBien"
        ' The filter is Folio = -1, so as long as no tblES row carries that folio the grid gets
        ' these column headers and zero rows.
        Consulta = Consulta & " where Folio = -1 and  isPendiente = 0 and iscancelado =0"

        lfCargarGrid(Consulta)

    End Sub

    ''' <summary>
    ''' Runs any SELECT text into a DataSet table named BienCon and binds it to Grid. Fill opens the
    ''' connection if it is closed and returns it to its prior state, so no explicit Open is needed.
    ''' If Fill throws, the message is shown and the grid keeps its previous contents, because Clear
    ''' and the binding are never reached.
    ''' </summary>
    Public Sub lfCargarGrid(ByVal consulta As String)
        'Abrir conexión a la BD de SQL Server.
        Dim objConExSQL As SqlConnection = pfAbrirConexionEx()
        'Crear objeto DataAdapter de SQL Server.
        Dim objDataAdapter As SqlDataAdapter = New SqlDataAdapter(consulta, objConExSQL)
        'Crear objeto Dataset.
        Dim objDataSet As DataSet = New DataSet
        Try
            'Llenar el dataset con los datos.
            objDataAdapter.Fill(objDataSet, "BienCon")
            'Limpiar las columnas del control DataGridView.

            'Enlazar el control DataGrid con los datos obtenidos.
            Grid.Columns.Clear()
            Grid.DataSource = objDataSet.Tables("BienCon")

        Catch ex As Exception
            'Error al cargar la tabla, imprimir el mensaje de excepción.
            MessageBox.Show(ex.Message)
        Finally
            ' Only the adapter is disposed. The DataSet table stays in use because the grid
            ' remains bound to it.
            objDataAdapter.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Runs on folio selection: builds a header query for the folio, reloads the asset grid through
    ''' cargagrid, then fills the six header labels and the total.
    ''' </summary>
    Private Sub txtFolios_SelectedValueChanged(sender As System.Object, e As System.EventArgs) Handles txtFolios.SelectedValueChanged
        Dim consulta As String = ""


        consulta = consulta & " SELECT "
        consulta = consulta & " UNS.NombreUN as UN_Origen"
        consulta = consulta & " ,[funNombre_Usuario] as Nombre_Responsable"
        consulta = consulta & " ,UNE.NombreUN as UN_Destino"
        consulta = consulta & " ,entrega"
        consulta = consulta & " ,[feReg]"
        consulta = consulta & " ,TipoSalida"

        consulta = consulta & " FROM [tblBien]"
        consulta = consulta & " INNER JOIN tblTipoActivo"
        consulta = consulta & " on tblBien.bieF_Tipo_Activo = tblTipoActivo.idTipoActivo"

        consulta = consulta & " INNER JOIN tblClaseActivo"
        consulta = consulta & " on tblClaseActivo.idClaseActivo = tblTipoActivo.idClaseActivo"

        consulta = consulta & " INNER JOIN tblArea"
        consulta = consulta & " on tblBien.bieF_Area = tblArea.idArea"

        consulta = consulta & " INNER JOIN tblPiso"
        consulta = consulta & " on tblBien.bieF_Piso = tblPiso.idPiso"

        consulta = consulta & " INNER JOIN tblEdificio"
        consulta = consulta & " on tblEdificio.idEdificio = tblPiso.idEdificio"

        consulta = consulta & " INNER JOIN tblUbicacion"
        consulta = consulta & " on tblUbicacion.idUbicacion = tblEdificio.idUbicacion"

        consulta = consulta & " INNER JOIN tblRegion"
        consulta = consulta & " on tblUbicacion.idRegion = tblRegion.idRegion"

        consulta = consulta & " INNER JOIN tblCentroCostos"
        consulta = consulta & " on tblBien.bieF_Centro_Costos = tblCentroCostos.idCentroCostos"

        consulta = consulta & " INNER JOIN tblUnidadNegocio"
        consulta = consulta & " on tblUnidadNegocio.idUnidadNegocio = tblCentroCostos.idUnidadNegocio"

        consulta = consulta & " INNER JOIN tblEmpresa"
        consulta = consulta & " on tblUnidadNegocio.idEmpresa = tblEmpresa.idEmpresa"

        consulta = consulta & " INNER JOIN tblEstacion"
        consulta = consulta & " on tblBien.bieF_No_Estacion = tblEstacion.idEstacion"

        consulta = consulta & " INNER JOIN tblDescripcion"
        consulta = consulta & " on tblBien.bieF_Descripcion = tblDescripcion.idDescripcion"

        consulta = consulta & " INNER JOIN tblModelo"
        consulta = consulta & " on tblBien.bieF_Modelo = tblModelo.idModelo"

        consulta = consulta & " INNER JOIN tblMarca"
        consulta = consulta & " on tblMarca.idMarca = tblBien.bieF_Marca"

        consulta = consulta & " INNER JOIN tblTipoPropiedad"
        consulta = consulta & " on tblBien.bieF_Tipo_Propiedad = tblTipoPropiedad.idTipoPropiedad"

        consulta = consulta & " INNER JOIN tblES"
        consulta = consulta & " on tblBien.bieIDBien = tblES.idBien"

        consulta = consulta & " INNER JOIN [tblTipoSalida]"
        consulta = consulta & " ON tblES.idTipoSalida = [tblTipoSalida].idTipoSalida"

        consulta = consulta & " INNER JOIN [tblFuncionarios]"
        consulta = consulta & " ON tblES.idResponsable = [tblFuncionarios].funId"

        consulta = consulta & " INNER JOIN [tblUnidadNegocio] UNS"
        consulta = consulta & " ON tblES.IDuns = UNS.idUnidadNegocio "

        consulta = consulta & " INNER JOIN [tblUnidadNegocio] UNE"
        consulta = consulta & " ON tblES.IDunE = UNE.idUnidadNegocio "
        ' Unlike cargagrid, this query doesn't filter on isPendiente or iscancelado, so the header
        ' values come from any tblES rows with this folio number.
        consulta = consulta & " where folio = " & Val(txtFolios.Text)
        cargagrid()
        ' getdatos is asked for 6 fields and returns them joined with "@". The split positions
        ' follow the SELECT order: 0 origin unit, 1 responsible, 2 destination unit, 3 entrega, 4
        ' feReg, 5 exit type.
        Dim datos As String = getdatos(consulta, 6)
        Dim campos() As String = datos.Split("@")
        ' Labels are reset before they are filled, so if the lookup below throws they show bare
        ' captions rather than the previous folio's values.
        lblorigen.Text = "Origen:"
        lbldestino.Text = "Destino:"
        lblrecibe.Text = "Receptor:"
        lblfecha.Text = "Fecha:"
        lblgenera.Text = "Emisor:"
        lbltipo.Text = "Tipo de salida:"

        ' Any failure is swallowed, such as getdatos returning fewer than six fields so that a
        ' campos index is out of range. Labels already filled before the failure keep their new
        ' values.
        Try
            ' Reads the Deshabilita column of the folio's exit type by joining tblES to
            ' tblTipoSalida on idTipoSalida.
            Dim destino As String = getdato("select Deshabilita  FROM [tblES] inner join tblTipoSalida on tbltiposalida.idTipoSalida = tblES.idTipoSalida where folio = '" & Val(txtFolios.Text) & "'", "Deshabilita")

            lblorigen.Text = "Origen:           " & campos(0)

            lblgenera.Text = "Emisor:           " & campos(1)

            ' When the flag's text contains "Tru", as the text of a True boolean does, destination
            ' and receiver are shown as N/A instead of campos(2) and campos(3).
            If destino.Contains("Tru") Then
                lbldestino.Text = "Destino:          N/A"
                lblrecibe.Text = "Receptor:         N/A"
            Else
                lbldestino.Text = "Destino:          " & campos(2)
                lblrecibe.Text = "Receptor:        " & campos(3)
            End If

            lblfecha.Text = "Fecha:" & campos(4)
            lbltipo.Text = "Tipo de salida: " & campos(5)
        Catch ex As Exception
        End Try
        Try
            ' One row is subtracted for the last grid row, which ExportToExcel also skips as the
            ' new-row line. For example, 4 assets give 5 grid rows and "Total: 4".
            lblTotal.Text = "Total: " & (Grid.Rows.Count - 1).ToString
        Catch ex As Exception
        End Try

    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs)
    End Sub
    ''' <summary>
    ''' Returns True when the folio holds assets the current user may not move, and
    ''' tsbModificar_Click then refuses the folio. The first count checks whether the user has any
    ''' type-permission rows for the configured unit; if that count is 0 the method returns False
    ''' without looking at the folio. Otherwise it compares the number of folio assets the user's
    ''' profile covers with the number of all folio assets. For example, 5 assets of which 3 are
    ''' covered gives 3 &lt;&gt; 5, so the result is True.
    ''' </summary>
    Public Function perm(ByVal fol As String) As Boolean
        Dim folio As String
        Dim claves2 As String
        ' CStr(Val(fol)) reduces the combo text to its numeric value, so "1024" stays "1024" and
        ' text without a leading number becomes "0".
        folio = CStr(Val(fol))
        ' claves2 is inserted inside parentheses as an extra WHERE condition, so getids must
        ' return text that forms a valid SQL boolean expression.
        claves2 = frmBienesEx.getids()
        Dim unidad As String
        Dim uid As String

        unidad = GetSetting("ControldeActivos", "General", "idUnidadNegocio", "")
        ' The user name from the settings is mapped to an id through lfidUser. Both uid and unidad
        ' are pasted unquoted into the SQL text below.
        uid = lfidUser(GetSetting("ControldeActivos", "General", "Usu", ""))

        If Val(getdato("select count(tblTipoActivo.idperfil) as dato from tblTipoActivo inner join tblPerfiles on idtp = idTipoActivo inner join tblUsuarios on tblUsuarios.idperfil = tblPerfiles.idperfil where usuIdFunc = " & uid & " and idUnidadNegocio=" & unidad, "dato")) > 0 Then

            Dim permisos As String
            permisos = getdato("select count(bieidbien) as dato from tblBien inner join tblES on idBien = bieIdBien inner join tblTipoActivo on bieF_Tipo_Activo = idTipoActivo inner join tblPerfiles on idtp = idTipoActivo inner join tblUsuarios on tblUsuarios.idperfil = tblPerfiles.idPerfil  where usuIdFunc = " & uid & " and idUnidadNegocio=" & unidad & " and Folio= " & folio & " and (" & claves2 & ")", "dato")
            Dim total As String

            total = getdato("select count(bieidbien) as dato from tblBien inner join tblES on idBien = bieIdBien where Folio= " & folio & "", "dato")

            ' The counts arrive as text and are compared through Val, so "3" and "5" compare as
            ' numbers. Equal counts mean every asset of the folio passed the permission filter, so
            ' the method falls through to False.
            If (Val(permisos) <> Val(total)) Then
                Return True
            End If
        End If
        Return False
    End Function
    ''' <summary>
    ''' Mails an HTML notice about a folio's exit. Recipients are users of the origin business unit
    ''' whose asset-type permission matches an asset in the folio, plus the MAIL2 configuration
    ''' address. The method returns silently when the folio query yields no rows.
    ''' </summary>
    Public Sub enviasalida(ByVal folio As String)

        Dim cnn As System.Data.SqlClient.SqlConnection
        Dim consulta As String = ""
        Dim SqlCmd As System.Data.SqlClient.SqlCommand
        Dim dtbRecordSet As System.Data.DataTable
        Dim RecordSet As System.Data.DataSet
        Dim consulta_bienes As String
        Dim tag As String
        Dim Descripcion_t As String
        Dim marca As String
        Dim modelo As String
        Dim serie As String

        ' consulta_bienes starts as Nothing, and VB string concatenation treats Nothing as an
        ' empty string, so the first append yields " SELECT".
        consulta_bienes = consulta_bienes & " SELECT "
        consulta_bienes = consulta_bienes & " [bieF_Tag] as TAG"
        consulta_bienes = consulta_bienes & " ,[NombreDescripcion]"
        consulta_bienes = consulta_bienes & " ,[NombreMarca]"
        consulta_bienes = consulta_bienes & " ,[NombreModelo]"
        consulta_bienes = consulta_bienes & " ,[bieC_Serie] AS Serie"
        consulta_bienes = consulta_bienes & " ,UNS.NombreUN as UN_Origen"
        consulta_bienes = consulta_bienes & " ,[funNombre_Usuario] as Nombre_Responsable"
        consulta_bienes = consulta_bienes & " ,UNE.NombreUN as UN_Destino"

        consulta_bienes = consulta_bienes & " ,TipoSalida"
        consulta_bienes = consulta_bienes & " ,bieF_Tipo_Activo"
        consulta_bienes = consulta_bienes & " FROM [tblBien]"
        consulta_bienes = consulta_bienes & " INNER JOIN tblTipoActivo"
        consulta_bienes = consulta_bienes & " on tblBien.bieF_Tipo_Activo = tblTipoActivo.idTipoActivo"

        consulta_bienes = consulta_bienes & " INNER JOIN tblClaseActivo"
        consulta_bienes = consulta_bienes & " on tblClaseActivo.idClaseActivo = tblTipoActivo.idClaseActivo"

        consulta_bienes = consulta_bienes & " INNER JOIN tblArea"
        consulta_bienes = consulta_bienes & " on tblBien.bieF_Area = tblArea.idArea"

        consulta_bienes = consulta_bienes & " INNER JOIN tblPiso"
        consulta_bienes = consulta_bienes & " on tblBien.bieF_Piso = tblPiso.idPiso"

        consulta_bienes = consulta_bienes & " INNER JOIN tblEdificio"
        consulta_bienes = consulta_bienes & " on tblEdificio.idEdificio = tblPiso.idEdificio"

        consulta_bienes = consulta_bienes & " INNER JOIN tblUbicacion"
        consulta_bienes = consulta_bienes & " on tblUbicacion.idUbicacion = tblEdificio.idUbicacion"

        consulta_bienes = consulta_bienes & " INNER JOIN tblRegion"
        consulta_bienes = consulta_bienes & " on tblUbicacion.idRegion = tblRegion.idRegion"

        consulta_bienes = consulta_bienes & " INNER JOIN tblCentroCostos"
        consulta_bienes = consulta_bienes & " on tblBien.bieF_Centro_Costos = tblCentroCostos.idCentroCostos"

        consulta_bienes = consulta_bienes & " INNER JOIN tblUnidadNegocio"
        consulta_bienes = consulta_bienes & " on tblUnidadNegocio.idUnidadNegocio = tblCentroCostos.idUnidadNegocio"

        consulta_bienes = consulta_bienes & " INNER JOIN tblEmpresa"
        consulta_bienes = consulta_bienes & " on tblUnidadNegocio.idEmpresa = tblEmpresa.idEmpresa"

        consulta_bienes = consulta_bienes & " INNER JOIN tblEstacion"
        consulta_bienes = consulta_bienes & " on tblBien.bieF_No_Estacion = tblEstacion.idEstacion"

        consulta_bienes = consulta_bienes & " INNER JOIN tblDescripcion"
        consulta_bienes = consulta_bienes & " on tblBien.bieF_Descripcion = tblDescripcion.idDescripcion"

        consulta_bienes = consulta_bienes & " INNER JOIN tblModelo"
        consulta_bienes = consulta_bienes & " on tblBien.bieF_Modelo = tblModelo.idModelo"

        consulta_bienes = consulta_bienes & " INNER JOIN tblMarca"
        consulta_bienes = consulta_bienes & " on tblMarca.idMarca = tblBien.bieF_Marca"

        consulta_bienes = consulta_bienes & " INNER JOIN tblTipoPropiedad"
        consulta_bienes = consulta_bienes & " on tblBien.bieF_Tipo_Propiedad = tblTipoPropiedad.idTipoPropiedad"

        consulta_bienes = consulta_bienes & " INNER JOIN tblES"
        consulta_bienes = consulta_bienes & " on tblBien.bieIDBien = tblES.idBien"

        consulta_bienes = consulta_bienes & " INNER JOIN [tblTipoSalida]"
        consulta_bienes = consulta_bienes & " ON tblES.idTipoSalida = [tblTipoSalida].idTipoSalida"

        consulta_bienes = consulta_bienes & " INNER JOIN [tblFuncionarios]"
        consulta_bienes = consulta_bienes & " ON tblES.idResponsable = [tblFuncionarios].funId"

        consulta_bienes = consulta_bienes & " INNER JOIN [tblUnidadNegocio] UNS"
        consulta_bienes = consulta_bienes & " ON tblES.IDuns = UNS.idUnidadNegocio "

        consulta_bienes = consulta_bienes & " INNER JOIN [tblUnidadNegocio] UNE"
        consulta_bienes = consulta_bienes & " ON tblES.IDunE = UNE.idUnidadNegocio "
        ' No isPendiente or iscancelado filter is applied here, so every asset row of the folio is
        ' listed. tsbModificar_Click calls this method before it sets the pending flag.
        consulta_bienes = consulta_bienes & " where Folio = " & Val(folio)


        If consulta_bienes Is Nothing Then
            consulta_bienes = ""

        End If

        consulta = ""

        ' The connection is opened explicitly for pfExecQuerySelect and closed in Finally, even
        ' when the query throws.
        cnn = pfAbrirConexionEx()
        cnn.Open()
        SqlCmd = New SqlCommand
        SqlCmd.Connection = cnn
        SqlCmd.CommandType = CommandType.Text
        Try
            RecordSet = pfExecQuerySelect(consulta_bienes, cnn)
        Finally
            cnn.Close()
        End Try
        dtbRecordSet = RecordSet.Tables(0)
        ' An empty result ends the method before Rows(0) is read, so no mail is sent and no
        ' message box appears.
        If dtbRecordSet.Rows.Count = 0 Then
            Exit Sub
        End If


        Dim mensaje As String = "NotificaciOn de movimientos  <br>"
        ' Header values for the notice are taken from row 0 of the result only.
        Dim EnvioOrigen As String = dtbRecordSet.Rows(0)("UN_Origen").ToString.Trim
        Dim EnvioDestino As String = dtbRecordSet.Rows(0)("UN_Origen").ToString.Trim
        Dim EnvioDestinatario As String = dtbRecordSet.Rows(0)("UN_Destino").ToString.Trim
        Dim EnvioResponsable As String = dtbRecordSet.Rows(0)("Nombre_Responsable").ToString.Trim
        Dim EnvioTipoSalida As String = dtbRecordSet.Rows(0)("TipoSalida").ToString.Trim
        Dim y As Integer
        ' total_ is the last row index, so the loop below runs once per row; with 3 rows, ct takes
        ' 0, 1 and 2.
        Dim total_ As Integer = dtbRecordSet.Rows.Count() - 1

        Dim txt As String = ""
        Dim ct As Integer = 0
        Dim encabezado As String
        encabezado = "Se le notifica el envio de los siguientes activos<br>"
        encabezado = encabezado & "Folio: " & folio & "<br>"
        encabezado = encabezado & "Origen: " & EnvioDestino & "<br>"
        encabezado = encabezado & "Destino: " & EnvioDestinatario & "<br>"
        encabezado = encabezado & "Tipo Salida: " & EnvioTipoSalida & "<br>"
        encabezado = encabezado & "Responsable: " & EnvioResponsable & "<br>"

        ' Any exception while building the table, choosing recipients or sending is caught, and
        ' its message is shown.
        Try
            mensaje = ""
            mensaje = mensaje & "<table border=""2"" bordercolor=""#000000"" cellpadding=""3"" >"
            mensaje = mensaje & " <tr>"
            mensaje = mensaje & " <th bgcolor=""#006600"">TAG</th>"
            mensaje = mensaje & " <th bgcolor=""#006600"">DESCRIPCION</th>"
            mensaje = mensaje & " <th bgcolor=""#006600"">MARCA</th>"
            mensaje = mensaje & " <th bgcolor=""#006600"">MODELO</th>"
            mensaje = mensaje & " <th bgcolor=""#006600"">SERIE</th>"
            mensaje = mensaje & " </tr>"

            Dim correos As String = "NotificaciOn de movimientos <br>"
            Dim movimiento As String = ""
            Dim tp As String = dtbRecordSet.Rows(0)("TipoSalida").ToString.Trim

            Consulta = " select " & _
                        " fun_mail,funNombre_Usuario,Nombre,NombreUN,idtp" & _
                        " from tblusuarios" & _
                        " inner join tblPerfiles on tblPerfiles.idPerfil = tblUsuarios.idperfil" & _
                       " inner join tblUnidadNegocio on tblUnidadNegocio.idUnidadNegocio = tblUsuarios.idUnidadNegocio" & _
                       " inner join tblFuncionarios on tblFuncionarios.funId = tblUsuarios.usuIdFunc"
            ' Recipients are users whose unit name equals the origin unit name, excluding profiles
            ' whose name contains ADMIN. Single quotes in the unit name are doubled so the value
            ' stays inside the SQL string literal.
            Consulta = Consulta & " where NombreUN='" & Replace(EnvioOrigen, "'", "''") & "' and Nombre NOT LIKE '%ADMIN%'"

            For ct = 0 To total_
                ' Asset type ids are gathered as ",id," pieces; for example, types 3 and 7 give
                ' ",3,,7,". Wrapping each id in commas lets the recipient test match ",7," exactly
                ' without 17 or 70 also matching.
                txt = txt & "," & dtbRecordSet.Rows(ct)("bieF_Tipo_Activo").ToString.Trim & ","
                tag = dtbRecordSet.Rows(ct)("TAG").ToString.Trim
                Descripcion_t = dtbRecordSet.Rows(ct)("NombreDescripcion").ToString.Trim
                marca = dtbRecordSet.Rows(ct)("NombreMarca").ToString.Trim
                modelo = dtbRecordSet.Rows(ct)("NombreModelo").ToString.Trim
                serie = dtbRecordSet.Rows(ct)("Serie").ToString.Trim

                Dim tabla As String = ""
                tabla = tabla & " <tr>"
                tabla = tabla & " <td>" & tag & "</td> "
                tabla = tabla & " <td>" & Descripcion_t & "</td>"
                tabla = tabla & " <td>" & marca & "</td>"
                tabla = tabla & " <td>" & modelo & "</td>"
                tabla = tabla & " <td>" & serie & "</td>"
                tabla = tabla & " </tr>"
                ' Each asset becomes one HTML table row with tag, description, brand, model and
                ' serial, appended in query order.
                mensaje = mensaje & tabla
            Next
            ' lfGetColumnsMail returns the recipient rows as one string. The code splits it into
            ' records on "\" and into fields on "|", reading field 0 as the address and field 4 as
            ' the type id, matching fun_mail and idtp in the SELECT order.
            Dim adm_conta As String = lfGetColumnsMail(Consulta, 5)

            y = 0
            Dim coreos_adms() As String = adm_conta.Split("\")
            Dim coreos_select As Integer = 0
            movimiento = ""

            For y = 0 To coreos_adms.Length - 1
                Dim temp() As String = coreos_adms(y).Split("|")
                Dim tp_ As String = ""
                ' A record with fewer than five fields gets type "0", and the Val(tp_) <= 0 test
                ' below then accepts it whatever the folio's asset types are.
                Try
                    tp_ = temp(4)
                Catch ex As Exception
                    tp_ = "0"
                End Try
                ' A recipient is kept when its address is longer than two characters and its type
                ' id either appears in txt or is not positive. For example, with txt ",3,,7,", a
                ' user with idtp 7 is kept and one with idtp 5 is not.
                If temp(0).Length > 2 AndAlso (txt.Contains("," & tp_ & ",") Or Val(tp_) <= 0) Then

                    ' The first address starts the list and each later one is prefixed with a
                    ' comma, giving "a,b,c" with no leading separator.
                    If coreos_select = 0 Then
                        movimiento = temp(0)
                    Else
                        movimiento = movimiento & "," & temp(0)
                    End If

                    coreos_select = coreos_select + 1

                End If
            Next
            ' The MAIL2 configuration value is read once and appended to the recipient list of
            ' every send from this method.
            Dim gm_mail1 As Object = lfGetDato("Select valor as dato from tblconfiguraciones where tipo= 'MAIL2'", "dato")

            mensaje = mensaje & "</table>"

            ' Mail goes out only when at least one user matched, so the MAIL2 address alone never
            ' triggers a send.
            If coreos_select > 0 Then


                ' correos is emptied here, so the two correos arguments and the prefix of
                ' movimiento are all empty strings.
                correos = ""

                movimiento = correos & movimiento & "," & gm_mail1

                Dim footer As String = ""
                footer = "<br><br>Este correo es informativo, no es necesario que lo responda.<br>"
                footer = footer & "Reporte de incidencias con la Mesa de ayuda de Control de Bienes.<br>"

                ' Passes the exit type text, the comma-separated recipients, the HTML asset table,
                ' the header and the footer. The sender address and the display names are fixed
                ' literals.
                enviacorreocoderesala(tp, movimiento, correos, correos, "control.bienes@empresa.example", "ADMINISTRACION Y FINANZAS", "CONTROL DE BIENES", (mensaje), encabezado, footer)

                MessageBox.Show("Correo enviados correctamente")
            End If
        Catch ex As Exception
            MessageBox.Show("Envio de correo ex: " & ex.Message.ToString)
        End Try

    End Sub
    ''' <summary>
    ''' Builds the same notice as enviasalida, but recipients are users whose profile name contains
    ''' LOGISTICA in any business unit, and no MAIL2 address is added.
    ''' </summary>
    Public Sub enviasalidalogistica(ByVal folio As String)

        Dim cnn As System.Data.SqlClient.SqlConnection
        Dim consulta As String = ""
        Dim SqlCmd As System.Data.SqlClient.SqlCommand
        Dim dtbRecordSet As System.Data.DataTable
        Dim RecordSet As System.Data.DataSet
        Dim consulta_bienes As String
        Dim tag As String
        Dim Descripcion_t As String
        Dim marca As String
        Dim modelo As String
        Dim serie As String

        consulta_bienes = consulta_bienes & " SELECT "
        consulta_bienes = consulta_bienes & " [bieF_Tag] as TAG"
        consulta_bienes = consulta_bienes & " ,[NombreDescripcion]"
        consulta_bienes = consulta_bienes & " ,[NombreMarca]"
        consulta_bienes = consulta_bienes & " ,[NombreModelo]"
        consulta_bienes = consulta_bienes & " ,[bieC_Serie] AS Serie"
        consulta_bienes = consulta_bienes & " ,UNS.NombreUN as UN_Origen"
        consulta_bienes = consulta_bienes & " ,[funNombre_Usuario] as Nombre_Responsable"
        consulta_bienes = consulta_bienes & " ,UNE.NombreUN as UN_Destino"

        consulta_bienes = consulta_bienes & " ,TipoSalida"
        consulta_bienes = consulta_bienes & " ,bieF_Tipo_Activo"
        consulta_bienes = consulta_bienes & " FROM [tblBien]"
        consulta_bienes = consulta_bienes & " INNER JOIN tblTipoActivo"
        consulta_bienes = consulta_bienes & " on tblBien.bieF_Tipo_Activo = tblTipoActivo.idTipoActivo"

        consulta_bienes = consulta_bienes & " INNER JOIN tblClaseActivo"
        consulta_bienes = consulta_bienes & " on tblClaseActivo.idClaseActivo = tblTipoActivo.idClaseActivo"

        consulta_bienes = consulta_bienes & " INNER JOIN tblArea"
        consulta_bienes = consulta_bienes & " on tblBien.bieF_Area = tblArea.idArea"

        consulta_bienes = consulta_bienes & " INNER JOIN tblPiso"
        consulta_bienes = consulta_bienes & " on tblBien.bieF_Piso = tblPiso.idPiso"

        consulta_bienes = consulta_bienes & " INNER JOIN tblEdificio"
        consulta_bienes = consulta_bienes & " on tblEdificio.idEdificio = tblPiso.idEdificio"

        consulta_bienes = consulta_bienes & " INNER JOIN tblUbicacion"
        consulta_bienes = consulta_bienes & " on tblUbicacion.idUbicacion = tblEdificio.idUbicacion"

        consulta_bienes = consulta_bienes & " INNER JOIN tblRegion"
        consulta_bienes = consulta_bienes & " on tblUbicacion.idRegion = tblRegion.idRegion"

        consulta_bienes = consulta_bienes & " INNER JOIN tblCentroCostos"
        consulta_bienes = consulta_bienes & " on tblBien.bieF_Centro_Costos = tblCentroCostos.idCentroCostos"

        consulta_bienes = consulta_bienes & " INNER JOIN tblUnidadNegocio"
        consulta_bienes = consulta_bienes & " on tblUnidadNegocio.idUnidadNegocio = tblCentroCostos.idUnidadNegocio"

        consulta_bienes = consulta_bienes & " INNER JOIN tblEmpresa"
        consulta_bienes = consulta_bienes & " on tblUnidadNegocio.idEmpresa = tblEmpresa.idEmpresa"

        consulta_bienes = consulta_bienes & " INNER JOIN tblEstacion"
        consulta_bienes = consulta_bienes & " on tblBien.bieF_No_Estacion = tblEstacion.idEstacion"

        consulta_bienes = consulta_bienes & " INNER JOIN tblDescripcion"
        consulta_bienes = consulta_bienes & " on tblBien.bieF_Descripcion = tblDescripcion.idDescripcion"

        consulta_bienes = consulta_bienes & " INNER JOIN tblModelo"
        consulta_bienes = consulta_bienes & " on tblBien.bieF_Modelo = tblModelo.idModelo"

        consulta_bienes = consulta_bienes & " INNER JOIN tblMarca"
        consulta_bienes = consulta_bienes & " on tblMarca.idMarca = tblBien.bieF_Marca"

        consulta_bienes = consulta_bienes & " INNER JOIN tblTipoPropiedad"
        consulta_bienes = consulta_bienes & " on tblBien.bieF_Tipo_Propiedad = tblTipoPropiedad.idTipoPropiedad"

        consulta_bienes = consulta_bienes & " INNER JOIN tblES"
        consulta_bienes = consulta_bienes & " on tblBien.bieIDBien = tblES.idBien"

        consulta_bienes = consulta_bienes & " INNER JOIN [tblTipoSalida]"
        consulta_bienes = consulta_bienes & " ON tblES.idTipoSalida = [tblTipoSalida].idTipoSalida"

        consulta_bienes = consulta_bienes & " INNER JOIN [tblFuncionarios]"
        consulta_bienes = consulta_bienes & " ON tblES.idResponsable = [tblFuncionarios].funId"

        consulta_bienes = consulta_bienes & " INNER JOIN [tblUnidadNegocio] UNS"
        consulta_bienes = consulta_bienes & " ON tblES.IDuns = UNS.idUnidadNegocio "

        consulta_bienes = consulta_bienes & " INNER JOIN [tblUnidadNegocio] UNE"
        consulta_bienes = consulta_bienes & " ON tblES.IDunE = UNE.idUnidadNegocio "
        consulta_bienes = consulta_bienes & " where Folio = " & Val(folio)


        If consulta_bienes Is Nothing Then
            consulta_bienes = ""

        End If

        consulta = ""

        cnn = pfAbrirConexionEx()
        cnn.Open()
        SqlCmd = New SqlCommand
        SqlCmd.Connection = cnn
        SqlCmd.CommandType = CommandType.Text
        Try
            RecordSet = pfExecQuerySelect(consulta_bienes, cnn)
        Finally
            cnn.Close()
        End Try
        dtbRecordSet = RecordSet.Tables(0)


        Dim mensaje As String = "NotificaciOn de movimientos  <br>"
        Dim EnvioOrigen As String = dtbRecordSet.Rows(0)("UN_Origen").ToString.Trim
        Dim EnvioDestino As String = dtbRecordSet.Rows(0)("UN_Origen").ToString.Trim
        Dim EnvioDestinatario As String = dtbRecordSet.Rows(0)("UN_Destino").ToString.Trim
        Dim EnvioResponsable As String = dtbRecordSet.Rows(0)("Nombre_Responsable").ToString.Trim
        Dim EnvioTipoSalida As String = dtbRecordSet.Rows(0)("TipoSalida").ToString.Trim
        Dim y As Integer
        Dim total_ As Integer = dtbRecordSet.Rows.Count() - 1

        Dim txt As String = ""
        Dim ct As Integer = 0
        Dim encabezado As String
        encabezado = "Se le notifica el envio de los siguientes activos<br>"
        encabezado = encabezado & "Folio: " & folio & "<br>"
        encabezado = encabezado & "Origen: " & EnvioDestino & "<br>"
        encabezado = encabezado & "Destino: " & EnvioDestinatario & "<br>"
        encabezado = encabezado & "Tipo Salida: " & EnvioTipoSalida & "<br>"
        encabezado = encabezado & "Responsable: " & EnvioResponsable & "<br>"

        Try
            mensaje = ""
            mensaje = mensaje & "<table border=""2"" bordercolor=""#000000"" cellpadding=""3"" >"
            mensaje = mensaje & " <tr>"
            mensaje = mensaje & " <th bgcolor=""#006600"">TAG</th>"
            mensaje = mensaje & " <th bgcolor=""#006600"">DESCRIPCION</th>"
            mensaje = mensaje & " <th bgcolor=""#006600"">MARCA</th>"
            mensaje = mensaje & " <th bgcolor=""#006600"">MODELO</th>"
            mensaje = mensaje & " <th bgcolor=""#006600"">SERIE</th>"
            mensaje = mensaje & " </tr>"

            Dim correos As String = "NotificaciOn de movimientos <br>"
            Dim movimiento As String = ""
            Dim tp As String = dtbRecordSet.Rows(0)("TipoSalida").ToString.Trim

            Consulta = " select " & _
                        " fun_mail,funNombre_Usuario,Nombre,NombreUN,idtp" & _
                        " from tblusuarios" & _
                        " inner join tblPerfiles on tblPerfiles.idPerfil = tblUsuarios.idperfil" & _
                       " inner join tblUnidadNegocio on tblUnidadNegocio.idUnidadNegocio = tblUsuarios.idUnidadNegocio" & _
                       " inner join tblFuncionarios on tblFuncionarios.funId = tblUsuarios.usuIdFunc"
            ' There is no unit filter; the only conditions are on the profile name, and the
            ' asset-type test below narrows the candidates further.
            Consulta = Consulta & " where Nombre NOT LIKE '%ADMIN%' and Nombre like '%LOGISTICA%'"

            For ct = 0 To total_
                txt = txt & "," & dtbRecordSet.Rows(ct)("bieF_Tipo_Activo").ToString.Trim & ","
                tag = dtbRecordSet.Rows(ct)("TAG").ToString.Trim
                Descripcion_t = dtbRecordSet.Rows(ct)("NombreDescripcion").ToString.Trim
                marca = dtbRecordSet.Rows(ct)("NombreMarca").ToString.Trim
                modelo = dtbRecordSet.Rows(ct)("NombreModelo").ToString.Trim
                serie = dtbRecordSet.Rows(ct)("Serie").ToString.Trim

                Dim tabla As String = ""
                tabla = tabla & " <tr>"
                tabla = tabla & " <td>" & tag & "</td> "
                tabla = tabla & " <td>" & Descripcion_t & "</td>"
                tabla = tabla & " <td>" & marca & "</td>"
                tabla = tabla & " <td>" & modelo & "</td>"
                tabla = tabla & " <td>" & serie & "</td>"
                tabla = tabla & " </tr>"
                mensaje = mensaje & tabla
            Next
            Dim adm_conta As String = lfGetColumnsMail(Consulta, 5)

            y = 0
            Dim coreos_adms() As String = adm_conta.Split("\")
            Dim coreos_select As Integer = 0
            movimiento = ""

            For y = 0 To coreos_adms.Length - 1
                Dim temp() As String = coreos_adms(y).Split("|")
                Dim tp_ As String = ""
                Try
                    tp_ = temp(4)
                Catch ex As Exception
                    tp_ = "0"
                End Try
                ' Uses the same rule as enviasalida: the address must be longer than two
                ' characters, and the type id must appear in txt or be zero or negative.
                If temp(0).Length > 2 AndAlso (txt.Contains("," & tp_ & ",") Or Val(tp_) <= 0) Then

                    If coreos_select = 0 Then
                        movimiento = temp(0)
                    Else
                        movimiento = movimiento & "," & temp(0)
                    End If

                    coreos_select = coreos_select + 1

                End If
            Next

            mensaje = mensaje & "</table>"

            If coreos_select > 0 Then


                correos = ""

                ' Without the MAIL2 append, the recipient list is exactly the users who matched.
                movimiento = correos & movimiento

                Dim footer As String = ""
                footer = "<br><br>Este correo es informativo, no es necesario que lo responda.<br>"
                footer = footer & "Reporte de incidencias con la Mesa de ayuda de Control de Bienes.<br>"

                enviacorreocoderesala(tp, movimiento, correos, correos, "control.bienes@empresa.example", "ADMINISTRACION Y FINANZAS", "CONTROL DE BIENES", (mensaje), encabezado, footer)

            End If
        Catch ex As Exception
            MessageBox.Show("Envio de correo ex: " & ex.Message.ToString)
        End Try

        MessageBox.Show("Correo enviados correctamente")

    End Sub

    ''' <summary>
    ''' Marks the selected folio pending, and the order of steps matters. perm blocks folios with
    ''' unpermitted assets before anything is sent or written. The mail goes out before the update,
    ''' and the folio list is reloaded afterwards so the now-pending folio leaves the combo.
    ''' </summary>
    Private Sub tsbModificar_Click(sender As System.Object, e As System.EventArgs) Handles tsbModificar.Click
        Dim folio As String
        folio = txtFolios.Text

        Dim idUsuario As String
        idUsuario = lfidUser(GetSetting("ControldeActivos", "General", "Usu", ""))

        If perm(folio) Then
            MessageBox.Show("El folio tiene activos que no tiene permiso a mover")
            Exit Sub
        End If
        ' Errors raised while building or sending the mail are caught inside enviasalida, so they
        ' don't stop the update below.
        Call enviasalida(folio)
        Dim consulta As String
        consulta = ""

        Dim md5 As New cMd5Hash
        Dim admincadena As String

        Dim uid As String
        ' Looks up a funcionario id by a fixed name pattern; that id becomes the prefix of the
        ' administrator signature.
        uid = getdato("select FUNID AS dato from tblFuncionarios where funNombre_Usuario like '%ANA TORRES%'", "dato")

        ' The administrator signature is "<uid>_" followed by the MD5 of "<uid>_<folio>_Adm". For
        ' example, uid 12 and folio 1024 hash the text "12_1024_Adm".
        admincadena = md5.Md5FromString(uid & "_" & folio & "_" & "Adm")
        admincadena = uid & "_" & admincadena

        Dim clave As String
        ' The pending signature follows the same pattern with the current user's id and the suffix
        ' "Pen". For example, user 5 and folio 1024 give "5_" plus the MD5 of "5_1024_Pen".
        clave = md5.Md5FromString(idUsuario & "_" & folio & "_" & "Pen")
        clave = idUsuario & "_" & clave

        ' Sets ispendiente = 1 with the current time as formatted by pfFechaSQL, and stores both
        ' signatures. The combo and cargagrid both filter on ispendiente = 0, so the folio
        ' disappears from this form's lists afterwards.
        consulta = "Update tblES SET ispendiente = 1, fePendiente = " & pfFechaSQL(Now) & ", firmapen='" & clave & "',firmaadmin='" & admincadena & "' where Folio = " & Val(txtFolios.Text)

        Try
            Dim error1 As String
            error1 = pfExecQuery(consulta, Nothing)
            ' The confirmation is shown as soon as pfExecQuery returns without throwing; only an
            ' exception leads to the error message.
            MessageBox.Show("Permiso asignado")

            If error1.Contains("0") Then
            End If

        Catch ex As Exception
            MessageBox.Show("Error al insertar permiso")
        End Try
        ' Reloads the folio list with the same filter as load, which now leaves out the folio just
        ' marked pending.
        lfCargarCatalogoCon(txtFolios, "  select distinct Folio from tblES where ispendiente = 0 and iscancelado = 0 and idUNS = " & GetSetting("ControldeActivos", "General", "idUnidadNegocio", ""), "Folio")

        Try
            ' limpiagrid empties the grid. Its errors are ignored so that the labels and the total
            ' below are still reset.
            limpiagrid()
        Catch ex As Exception

        End Try

        lblorigen.Text = "Origen:"
        lbldestino.Text = "Destino:"
        lblrecibe.Text = "Receptor:"
        lblfecha.Text = "Fecha:"
        lblgenera.Text = "Emisor:"
        lbltipo.Text = "Tipo de salida:"
        lblTotal.Text = "Total:0"


        ' frmacceso.pendientes runs only after the update has been issued and this form has been
        ' reset.
        frmacceso.pendientes()

    End Sub

    Private Sub tsbSalir_Click(sender As System.Object, e As System.EventArgs) Handles tsbSalir.Click

        Me.Close()

    End Sub

    ''' <summary>
    ''' Reprints the selected folio through frmFolios.reimpreime2 while the wait cursor shows. Val
    ''' turns an empty or non-numeric selection into 0, which is passed as "0". Any exception is
    ''' shown, and the default cursor is restored either way.
    ''' </summary>
    Private Sub ToolStripButton2_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton2.Click
        Me.Cursor = Cursors.WaitCursor

        Dim folio As Integer
        Try
            folio = Val(txtFolios.Text)

            frmFolios.reimpreime2(folio.ToString)
        Catch exc As Exception
            MessageBox.Show("Error al reimprimir Folio permisos ES: " & exc.Message.ToString)
        End Try
        Me.Cursor = Cursors.Default

    End Sub

    Private Sub txtFolios_SelectedIndexChanged(sender As Object, e As EventArgs) Handles txtFolios.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Exports the grid to a fixed file path, then opens that file with the program associated with
    ''' .xls.
    ''' </summary>
    Private Sub tsbExportarListado_Click(sender As Object, e As EventArgs) Handles tsbExportarListado.Click


        Me.Cursor = Cursors.WaitCursor


        Flnm = "C:\ControlActivos\CONSULTA.xls"
        Try
            ' The old file is deleted first. Deletion fails when another program holds the file
            ' open, and the user is then told to close it before retrying, and the export is
            ' abandoned.
            If System.IO.File.Exists(Flnm) Then System.IO.File.Delete(Flnm)
        Catch exc As Exception
            MessageBox.Show("Cierre el documento CONSULTA antes de volver a generar", "TortebexTrack")
            Me.Cursor = Cursors.Arrow
            Exit Sub
        End Try

        ' The export runs only when the grid holds a real row; a grid whose single row is the
        ' new-row placeholder counts as empty. When the export is skipped, the file has already
        ' been deleted, so the start attempt below fails and its exception is ignored.
        If Grid.RowCount > 0 AndAlso Not (Grid.RowCount = 1 AndAlso Grid.Rows(0).IsNewRow) Then ExportToExcel(Grid)

        Try
            ' Process.Start with a document path opens it in the application registered for its
            ' extension. Any failure, such as a missing file, is swallowed.
            System.Diagnostics.Process.Start("C:\ControlActivos\CONSULTA.xls")
        Catch

        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Writes the grid as an XML Spreadsheet 2003 workbook with one sheet named Pendientes. The
    ''' sheet has a header row of column captions, then one row per grid row except the last, and
    ''' every cell is typed as String.
    ''' </summary>
    Private Sub ExportToExcel(DGV As DataGridView)

        Dim StreamWriter As New System.IO.StreamWriter(Flnm, False)

        StreamWriter.WriteLine("<?xml version=""1.0""?>")
        StreamWriter.WriteLine("<?mso-application progid=""Excel.Sheet""?>")
        StreamWriter.WriteLine("<Workbook xmlns=""urn:schemas-microsoft-com:office:spreadsheet"" xmlns:ss=""urn:schemas-microsoft-com:office:spreadsheet"">")

        ' Defines three styles: hdr for bold, centered headers with left, right and top borders;
        ' ksg as the plain row style; and isi for fully bordered 10-point data cells.
        StreamWriter.WriteLine("    <Styles>")
        StreamWriter.WriteLine("        <Style ss:ID=""hdr"">")
        StreamWriter.WriteLine("            <Alignment ss:Horizontal=""Center""/>")
        StreamWriter.WriteLine("            <Borders>")
        StreamWriter.WriteLine("                <Border ss:Position=""Left"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        StreamWriter.WriteLine("                <Border ss:Position=""Right"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        StreamWriter.WriteLine("                <Border ss:Position=""Top"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        StreamWriter.WriteLine("            </Borders>")
        StreamWriter.WriteLine("            <Font ss:FontName=""Calibri"" ss:Size=""11"" ss:Bold=""1""/>")
        StreamWriter.WriteLine("        </Style>")
        StreamWriter.WriteLine("        <Style ss:ID=""ksg"">")
        StreamWriter.WriteLine("            <Alignment ss:Vertical=""Bottom""/>")
        StreamWriter.WriteLine("            <Borders/>")
        StreamWriter.WriteLine("            <Font ss:FontName=""Calibri""/>")
        StreamWriter.WriteLine("        </Style>")
        StreamWriter.WriteLine("        <Style ss:ID=""isi"">")
        StreamWriter.WriteLine("            <Borders>")
        StreamWriter.WriteLine("                <Border ss:Position=""Bottom"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        StreamWriter.WriteLine("                <Border ss:Position=""Left"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        StreamWriter.WriteLine("                <Border ss:Position=""Right"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        StreamWriter.WriteLine("                <Border ss:Position=""Top"" ss:LineStyle=""Continuous"" ss:Weight=""1""/>")
        StreamWriter.WriteLine("            </Borders>")
        StreamWriter.WriteLine("            <Font ss:FontName=""Calibri"" ss:Size=""10""/>")
        StreamWriter.WriteLine("        </Style>")
        StreamWriter.WriteLine("    </Styles>")

        'Ajuste del Encabezado del libro.
        StreamWriter.WriteLine("    <Worksheet ss:Name=""Pendientes"">")
        StreamWriter.WriteLine("        <Table>")
        ' Width is set for five columns only; any further grid columns take the default width.
        StreamWriter.WriteLine("            <Column ss:Width=""100""/>")
        StreamWriter.WriteLine("            <Column ss:Width=""100""/>")
        StreamWriter.WriteLine("            <Column ss:Width=""100""/>")
        StreamWriter.WriteLine("            <Column ss:Width=""100""/>")
        StreamWriter.WriteLine("            <Column ss:Width=""100""/>")
        StreamWriter.WriteLine("            <Row ss:StyleID=""ksg"">")

        ' DoEvents lets the form process pending messages during the write, so the window keeps
        ' repainting during a long export.
        For i As Integer = 0 To DGV.Columns.Count - 1
            Application.DoEvents()
            StreamWriter.WriteLine("            <Cell ss:StyleID=""hdr"">")
            ' SecurityElement.Escape turns &, <, >, quotes and apostrophes into XML entities, so a
            ' caption like "A&B" doesn't break the file.
            StreamWriter.WriteLine(String.Format("                <Data ss:Type=""String"">{0}</Data>", System.Security.SecurityElement.Escape(DGV.Columns(i).HeaderText)))
            StreamWriter.WriteLine("            </Cell>")
        Next
        StreamWriter.WriteLine("            </Row>")

        'Ajuste de las Filas del libro.
        For x As Integer = 0 To (DGV.RowCount - 2)
            ' The enclosing loop stops at RowCount - 2, leaving out the last grid row as the
            ' new-row line. For example, 5 grid rows write rows 0 to 3.
            Application.DoEvents()
            StreamWriter.WriteLine("        <Row ss:StyleID=""ksg"" ss:AutoFitHeight=""0"">")
            For y As Integer = 0 To DGV.Columns.Count - 1
                Application.DoEvents()
                StreamWriter.WriteLine("        <Cell ss:StyleID=""isi"">")

                Try
                    ' A cell whose Value is Nothing throws on ToString. The catch then writes an
                    ' empty Data element, so every row keeps one cell per column.
                    StreamWriter.WriteLine(String.Format("            <Data ss:Type=""String"">{0}</Data>", System.Security.SecurityElement.Escape(DGV(y, x).Value.ToString.Trim)))
                Catch ex As Exception
                    StreamWriter.WriteLine(String.Format("            <Data ss:Type=""String"">{0}</Data>", ""))

                End Try

                StreamWriter.WriteLine("        </Cell>")
            Next
            StreamWriter.WriteLine("        </Row>")
        Next

        'Ajuste del cierre del libro.
        StreamWriter.WriteLine("        </Table>")
        StreamWriter.WriteLine("    </Worksheet>")
        StreamWriter.WriteLine("</Workbook>")
        ' Closing flushes the buffered text to disk, so the file is complete before
        ' tsbExportarListado_Click opens it.
        StreamWriter.Close()
        StreamWriter = Nothing
    End Sub


End Class
