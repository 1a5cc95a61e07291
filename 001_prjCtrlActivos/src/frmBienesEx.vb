''' <summary>
''' Catalogue of the assets (tblBien) of the business unit chosen at login: find by tag, quick add
''' (frmBienesNew), an asset's history (frmHistorial) and the Excel import (frmImportarDB2).
''' </summary>
Public Class frmBienesEx
    Dim AccesoSQL As New AccesoBD
    Dim idbien As String = ""

    Private Sub frmBienesEx_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call cargagrid()
    End Sub

    ''' <summary>
    ''' Reloads the whole list of the unit; frmImportarDB calls it after an import.
    ''' </summary>
    Public Sub cargagrid()
        lfCargarGrid("")
    End Sub

    ''' <summary>
    ''' The asset types of the user's profile in this unit as SQL text, e.g. "bieF_Tipo_Activo = 3 or
    ''' bieF_Tipo_Activo = 5". Callers put it inside parentheses when their count of the same links
    ''' is above zero.
    ''' </summary>
    Public Function getids() As String
        Dim ids As New List(Of String)
        Dim dt As DataTable = lfConsulta("select idTipoActivo from tblTipoActivo inner join tblPerfiles on idtp = idTipoActivo inner join tblUsuarios on tblUsuarios.idperfil = tblPerfiles.idperfil where usuIdFunc = @idUser and idUnidadNegocio = @unidad", "")
        For Each r As DataRow In dt.Rows
            ids.Add("bieF_Tipo_Activo = " & CInt(r("idTipoActivo")))
        Next
        Return String.Join(" or ", ids)
    End Function

    Private Function lfConsulta(ByVal sql As String, ByVal tag As String) As DataTable
        Dim dt As New DataTable
        Using cmd As New SqlClient.SqlCommand(sql, AccesoSQL.CadenaSQL())
            cmd.Parameters.AddWithValue("@idUser", lfidUser(GetSetting("ControldeActivos", "General", "Usu", "")))
            cmd.Parameters.AddWithValue("@unidad", GetSetting("ControldeActivos", "General", "idUnidadNegocio", ""))
            cmd.Parameters.AddWithValue("@tag", tag)
            Using sda As New SqlClient.SqlDataAdapter(cmd)
                sda.Fill(dt)
            End Using
        End Using
        Return dt
    End Function

    ''' <summary>
    ''' Assets whose cost centre belongs to the unit, or that have no cost centre yet (Alta Rápida
    ''' stores none). A tag narrows the list to the tags that contain it.
    ''' </summary>
    Private Sub lfCargarGrid(ByVal tag As String)
        Dim _sql As String = " SELECT bieIdBien, bieF_Tag as TAG, bieF_Placa_Anterior as TagAnterior, NombreDescripcion as Descripcion, NombreMarca as Marca, NombreModelo as Modelo, bieC_Serie AS Serie"
        _sql &= " ,NombreTA AS TipoActivo, NombreUN as UnidadNegocio, NombreCC as CentroCostos, NombreArea as Area, NombrePiso as Piso, bieF_Nombre_Usuario as Usuario, bieF_Fecha_Inventario as FechaInventario"
        _sql &= " FROM tblBien"
        _sql &= " LEFT JOIN tblTipoActivo on tblBien.bieF_Tipo_Activo = tblTipoActivo.idTipoActivo"
        _sql &= " LEFT JOIN tblCentroCostos on tblBien.bieF_Centro_Costos = tblCentroCostos.idCentroCostos"
        _sql &= " LEFT JOIN tblUnidadNegocio on tblUnidadNegocio.idUnidadNegocio = tblCentroCostos.idUnidadNegocio"
        _sql &= " LEFT JOIN tblArea on tblBien.bieF_Area = tblArea.idArea"
        _sql &= " LEFT JOIN tblPiso on tblBien.bieF_Piso = tblPiso.idPiso"
        _sql &= " LEFT JOIN tblDescripcion on tblBien.bieF_Descripcion = tblDescripcion.idDescripcion"
        _sql &= " LEFT JOIN tblModelo on tblBien.bieF_Modelo = tblModelo.idModelo"
        _sql &= " LEFT JOIN tblMarca on tblMarca.idMarca = tblBien.bieF_Marca"
        _sql &= " WHERE (tblCentroCostos.idUnidadNegocio = @unidad or tblBien.bieF_Centro_Costos is null)"
        If tag.Length > 0 Then _sql &= " and bieF_Tag LIKE '%' + @tag + '%'"
        ' Same profile check as BienesInactivos: a user linked to asset types sees only those.
        If Val(lfConsulta("select count(tblTipoActivo.idperfil) as dato from tblTipoActivo inner join tblPerfiles on idtp = idTipoActivo inner join tblUsuarios on tblUsuarios.idperfil = tblPerfiles.idperfil where usuIdFunc = @idUser and idUnidadNegocio=@unidad", "").Rows(0)(0).ToString) > 0 Then
            _sql &= " and (" & getids() & ")"
        End If
        _sql &= " ORDER BY bieF_Tag"
        Try
            dgrdBienes.DataSource = lfConsulta(_sql, tag)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        lblTot.Text = "Total: " & dgrdBienes.Rows.Count
    End Sub

    Private Sub cmdBuscar_Click(sender As Object, e As EventArgs) Handles cmdBuscar.Click
        lfCargarGrid(txtBusqueda.Text.Trim)
    End Sub

    Private Sub txtBusqueda_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtBusqueda.KeyPress
        If e.KeyChar = ChrW(13) Then lfCargarGrid(txtBusqueda.Text.Trim)
    End Sub

    Private Sub dgrdBienes_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgrdBienes.RowEnter
        Try
            idbien = dgrdBienes.Rows(e.RowIndex).Cells("bieIdBien").Value.ToString
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Alta Rápida starts with the tag typed in the search box; the list reloads when it closes.
    ''' </summary>
    Private Sub tsbAltaRapida_Click(sender As Object, e As EventArgs) Handles tsbAltaRapida.Click
        Dim f As New frmBienesNew
        f.SetTag(txtBusqueda.Text.Trim.ToUpper)
        f.MdiParent = Me.MdiParent
        AddHandler f.FormClosed, Sub() cargagrid()
        f.Show()
    End Sub

    Private Sub tsbHistorial_Click(sender As Object, e As EventArgs) Handles tsbHistorial.Click
        If idbien.Length = 0 Then
            MessageBox.Show("Seleccione un bien de la lista")
            Exit Sub
        End If
        Dim f As New frmHistorial
        f.idbie = idbien
        f.MdiParent = Me.MdiParent
        f.Show()
    End Sub

    Private Sub tsbImportar_Click(sender As Object, e As EventArgs) Handles tsbImportar.Click
        With frmImportarDB2
            .isbienes = True
            .MdiParent = Me.MdiParent
            .Show()
        End With
    End Sub

    Private Sub tsbSalir_Click(sender As Object, e As EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub
End Class
