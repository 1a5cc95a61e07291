' Shows the movement history of one asset whose id the caller puts in idbie. On load the form
' maximizes and builds a SQL query that joins the asset table to its catalog, location,
' cost-center and movement tables. It fills the grid with one row per movement record for that
' asset. A label then shows the row count. idbie must be set before the form is shown, because
' Load reads it only once.
Imports System.Data.SqlClient
Public Class frmHistorial
    Public idbie As String = ""
    Private Sub tsbSalir_Click(sender As Object, e As EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub
    Private Sub frmHistorial_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.WindowState = FormWindowState.Maximized

        Dim cadsql As String = ""
        cadsql = cadsql & " SELECT "
        cadsql = cadsql & " [Folio]"
        cadsql = cadsql & " , TipoSalida"
        ' Every returned row carries the same constant text in the TIPO column, whatever the
        ' movement type.
        cadsql = cadsql & " , 'HABILITADO' AS TIPO"
        cadsql = cadsql & " ,UNS.NombreUN as UN_Origen"
        cadsql = cadsql & " ,UNE.NombreUN as UN_Destino"
        cadsql = cadsql & " ,[bieF_Tag] as TAG"
        cadsql = cadsql & " ,[NombreDescripcion]"
        cadsql = cadsql & " ,[NombreMarca]"
        cadsql = cadsql & " ,[NombreModelo]"
        cadsql = cadsql & " ,[bieC_Serie] AS Serie"
        cadsql = cadsql & " ,[funNombre_Usuario] as Nombre_Responsable"
        cadsql = cadsql & " ,[funPuesto] as Puesto_Responsable"
        cadsql = cadsql & " ,[funExtension] as Extension_REsponsable"
        cadsql = cadsql & " ,[idResponsable]"
        cadsql = cadsql & " ,[feReg]"
        cadsql = cadsql & " ,[fePendiente]"
        cadsql = cadsql & " ,[feTransito]"
        cadsql = cadsql & " ,[feCompleto]"
        cadsql = cadsql & " ,[fePermisoProv]"

        ' All joins are INNER, so an asset missing any related catalog, location or movement row
        ' returns no rows at all; each matching tblES row becomes one grid row.
        cadsql = cadsql & " FROM [tblBien]"
        cadsql = cadsql & " INNER JOIN tblTipoActivo"
        cadsql = cadsql & " on tblBien.bieF_Tipo_Activo = tblTipoActivo.idTipoActivo"
        cadsql = cadsql & " INNER JOIN tblClaseActivo"
        cadsql = cadsql & " on tblClaseActivo.idClaseActivo = tblTipoActivo.idClaseActivo"
        cadsql = cadsql & " INNER JOIN tblArea"
        cadsql = cadsql & " on tblBien.bieF_Area = tblArea.idArea"
        cadsql = cadsql & " INNER JOIN tblPiso"
        cadsql = cadsql & " on tblBien.bieF_Piso = tblPiso.idPiso"
        cadsql = cadsql & " INNER JOIN tblEdificio"
        cadsql = cadsql & " on tblEdificio.idEdificio = tblPiso.idEdificio"
        cadsql = cadsql & " INNER JOIN tblUbicacion"
        cadsql = cadsql & " on tblUbicacion.idUbicacion = tblEdificio.idUbicacion"
        cadsql = cadsql & " INNER JOIN tblRegion"
        cadsql = cadsql & " on tblUbicacion.idRegion = tblRegion.idRegion"
        cadsql = cadsql & " INNER JOIN tblCentroCostos"
        cadsql = cadsql & " on tblBien.bieF_Centro_Costos = tblCentroCostos.idCentroCostos"
        cadsql = cadsql & " INNER JOIN tblUnidadNegocio"
        cadsql = cadsql & " on tblUnidadNegocio.idUnidadNegocio = tblCentroCostos.idUnidadNegocio"
        cadsql = cadsql & " INNER JOIN tblEmpresa"
        cadsql = cadsql & " on tblUnidadNegocio.idEmpresa = tblEmpresa.idEmpresa"
        cadsql = cadsql & " INNER JOIN tblEstacion"
        cadsql = cadsql & " on tblBien.bieF_No_Estacion = tblEstacion.idEstacion"
        cadsql = cadsql & " INNER JOIN tblDescripcion"
        cadsql = cadsql & " on tblBien.bieF_Descripcion = tblDescripcion.idDescripcion"
        cadsql = cadsql & " INNER JOIN tblModelo"
        cadsql = cadsql & " on tblBien.bieF_Modelo = tblModelo.idModelo"
        cadsql = cadsql & " INNER JOIN tblMarca"
        cadsql = cadsql & " on tblMarca.idMarca = tblBien.bieF_Marca"
        cadsql = cadsql & " INNER JOIN tblTipoPropiedad"
        cadsql = cadsql & " on tblBien.bieF_Tipo_Propiedad = tblTipoPropiedad.idTipoPropiedad"
        cadsql = cadsql & " INNER JOIN tblES"
        cadsql = cadsql & " on tblBien.bieIDBien = tblES.idBien"
        cadsql = cadsql & " INNER JOIN [tblTipoSalida] ON tblES.idTipoSalida = [tblTipoSalida].idTipoSalida"
        cadsql = cadsql & " INNER JOIN [tblFuncionarios] ON tblES.idResponsable = [tblFuncionarios].funId"
        ' tblUnidadNegocio is joined twice more under the aliases UNS and UNE so origin and
        ' destination units resolve independently; the aliases are required because the same table
        ' is already joined without an alias through the cost center.
        cadsql = cadsql & " INNER JOIN [tblUnidadNegocio] UNS ON tblES.IDuns = UNS.idUnidadNegocio "
        cadsql = cadsql & " INNER JOIN [tblUnidadNegocio] UNE ON tblES.IDunE = UNE.idUnidadNegocio "


        cadsql = cadsql & " where bieIDBien = @idbie"

        Dim con As SqlConnection
        Dim dap As SqlDataAdapter
        Dim ds As DataSet
        Dim str As String
        con = pfAbrirConexionEx()
        str = cadsql
        dap = New SqlDataAdapter(str, con)
        ' The id is passed as a parameter rather than concatenated into the SQL; AddWithValue
        ' infers the parameter type from the String value.
        dap.SelectCommand.Parameters.AddWithValue("@idbie", idbie)
        ds = New DataSet
        Try
            dap.Fill(ds, "BienCon")
            Me.DataGridView1.Columns.Clear()
            Me.DataGridView1.DataSource = ds.Tables("BienCon")
        Catch ex As Exception
            ' On a query failure the message is shown and the grid keeps its previous contents;
            ' the label is still updated below.
            MessageBox.Show(ex.Message)
        Finally
            dap.Dispose()
        End Try

        Try
            ' Subtracts 1 for the grid's blank new-row line; e.g. 3 movements give RowCount 4 and
            ' "Total: 3". Any error here is ignored and the label keeps its old text.
            lbltot.Text = "Total: " & (DataGridView1.RowCount - 1).ToString
        Catch ex As Exception

        End Try
    End Sub
End Class
