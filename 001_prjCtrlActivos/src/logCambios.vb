''' <summary>
''' Shows the change log for assets within a chosen date range in a grid, with a total count. The
''' search button builds one query that joins each change log row to its asset, the asset's
''' location, cost center and company chain, and the person responsible for the change. It narrows
''' that query with a permission filter stored for the current user and the two date pickers, then
''' passes it to Consultar. Consultar runs whatever query text it receives, binds the first result
''' table to the grid and updates the total label.
''' </summary>
Public Class logCambios

    Private Sub tsbSalir_Click(sender As Object, e As EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub

    Public Sub Consultar(ByVal consulta As String)

        ' The connection string comes from AccesoBD.Cadena, and the adapter opens and closes its
        ' own connection inside Fill.
        Dim gAcceso As New AccesoBD
        Dim gCadenaCnx As String = ""
        Dim gSql As String = ""

        gSql = consulta
        gCadenaCnx = gAcceso.Cadena

        Dim da As New SqlClient.SqlDataAdapter(gSql, gCadenaCnx)
        Dim ds As New DataSet

        Try
            ' If Fill throws, the message is shown and the grid keeps whatever data source it had
            ' before.
            da.Fill(ds, "tabla1")

            da.Dispose()
            Grid.DataSource = ds.Tables(0)

        Catch ex As Exception
            da.Dispose()
            MessageBox.Show(ex.Message)
        End Try

        ' Any failure in this block, such as a column name that is not in the result, is ignored
        ' and leaves the label as it was.
        Try

            Grid.Columns.Item("idModelo").Visible = False

            ' The total is the grid row count minus one, so a grid showing 11 rows reports "Total:
            ' 10".
            lblTot.Text = "Total: " & (Grid.Rows.Count - 1).ToString

        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmdBusquedaNext_Click(sender As Object, e As EventArgs) Handles cmdBusquedaNext.Click
        Dim gsql As String = ""
        Dim permisoql As String
        ' The saved "Usu" setting under ControldeActivos/General is passed through lfidUser to get
        ' the id used in the permission lookup.
        Dim Id_usuario As String = lfidUser(GetSetting("ControldeActivos", "General", "Usu"))
        ' The text stored in the user's unpermiso column is spliced into the SQL right after the
        ' last join. It therefore has to open the filter that the date conditions extend with "
        ' AND".
        permisoql = getdato("select unpermiso from tblFuncionarios where funId = " & Id_usuario, "unpermiso")

        gsql += " SELECT "
        gsql += " [bieF_Tag] as TAG"
        gsql += " ,[anterior] as Anterior"
        gsql += " ,[nuevo] as nuevo"
        gsql += " ,campo"
        gsql += " ,[fecha] as Fecha_Modificacion"
        gsql += " ,rtrim(ltrim([funnombre_usuario])) as Nombre_Responsable"
        gsql += " ,[bieF_Placa_Anterior] as TagAnterior"
        gsql += " ,[NombreDescripcion] as Descripcion"
        gsql += " ,[NombreMarca] as Marca"
        gsql += " ,[NombreModelo] as Modelo"
        gsql += " ,[bieC_Serie] AS Serie"
        gsql += " , bieF_OrdenCompra as OrdenCompra"
        gsql += " ,LTrim(RTrim(bieF_Observ)) AS Observacion"
        gsql += " ,NombreEmpresa as Empresa"
        gsql += " ,NombreUN as UnidadNegocio"
        gsql += " ,[NombreEdificio] as Edificio"
        gsql += " ,[NombrePiso] as Piso"
        gsql += " ,[NombreArea] as Area"
        gsql += " ,NombreCC as CentroCostos"
        gsql += " FROM [tblBien]"
        gsql += " INNER JOIN tblTipoActivo"
        gsql += " on tblBien.bieF_Tipo_Activo = tblTipoActivo.idTipoActivo"
        gsql += " INNER JOIN tblClaseActivo"
        gsql += " on tblClaseActivo.idClaseActivo = tblTipoActivo.idClaseActivo"
        gsql += " INNER JOIN tblArea"
        gsql += " on tblBien.bieF_Area = tblArea.idArea"
        gsql += " INNER JOIN tblPiso"
        gsql += " on tblBien.bieF_Piso = tblPiso.idPiso"
        gsql += " INNER JOIN tblEdificio"
        gsql += " on tblEdificio.idEdificio = tblPiso.idEdificio"
        gsql += " INNER JOIN tblUbicacion"
        gsql += " on tblUbicacion.idUbicacion = tblEdificio.idUbicacion"
        gsql += " INNER JOIN tblRegion"
        gsql += " on tblUbicacion.idRegion = tblRegion.idRegion"
        gsql += " INNER JOIN tblCentroCostos"
        gsql += " on tblBien.bieF_Centro_Costos = tblCentroCostos.idCentroCostos"
        gsql += " INNER JOIN tblUnidadNegocio"
        gsql += " on tblUnidadNegocio.idUnidadNegocio = tblCentroCostos.idUnidadNegocio"
        gsql += " INNER JOIN tblEmpresa"
        gsql += " on tblUnidadNegocio.idEmpresa = tblEmpresa.idEmpresa"
        gsql += " INNER JOIN tblEstacion"
        gsql += " on tblBien.bieF_No_Estacion = tblEstacion.idEstacion"
        gsql += " INNER JOIN tblDescripcion"
        gsql += " on tblBien.bieF_Descripcion = tblDescripcion.idDescripcion"
        gsql += " INNER JOIN tblModelo"
        gsql += " on tblBien.bieF_Modelo = tblModelo.idModelo"
        gsql += " INNER JOIN tblMarca"
        gsql += " on tblMarca.idMarca = tblBien.bieF_Marca"
        gsql += " INNER JOIN tblTipoPropiedad"
        gsql += " on tblBien.bieF_Tipo_Propiedad = tblTipoPropiedad.idTipoPropiedad"
        gsql += " INNER JOIN tbllogcambios"
        gsql += " on tblBien.bieIdBien = tbllogcambios.idbien"
        gsql += " INNER JOIN tblFuncionarios"
        gsql += " on tblFuncionarios.funId = tbllogcambios.idResponsable"
        ' Both bounds are inclusive and compare only the date part, so the same day in both
        ' pickers returns every change made on that day.
        gsql += permisoql & " AND CONVERT(DATE,fecha) >= " & FechaSQL(dti.Value) & " and CONVERT(DATE,fecha)  <= " & FechaSQL(dtf.Value)

        Consultar(gsql)

        ' The label is set again here, so the total is shown even when the column step inside
        ' Consultar fails.
        lblTot.Text = "Total: " & Grid.RowCount - 1
    End Sub

    Private Sub logCambios_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.WindowState = FormWindowState.Maximized
    End Sub

End Class
