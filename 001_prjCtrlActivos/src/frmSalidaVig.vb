''' <summary>
''' Salidas de Vigilancia: the guard records that an authorized exit folio of this unit left
''' (istransito): its assets go to the destination's PENDIENTE cost centre, where frmEntradaVig
''' receives them and frmPendienteUbica places them.
''' </summary>
Public Class frmSalidaVig
    ''' <summary>
    ''' AccesoSQL.CadenaSQL() is passed where SqlCommand expects a connection, and each query below
    ''' uses what it returns.
    ''' </summary>
    Dim AccesoSQL As New AccesoBD

    Private Sub frmSalidaVig_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        cargafolios()
    End Sub

    Private Function lfConsulta(ByVal sql As String, ByVal ParamArray prm() As Object) As DataTable
        Dim dt As New DataTable
        Using cmd As New SqlClient.SqlCommand(sql, AccesoSQL.CadenaSQL())
            For i As Integer = 0 To prm.Length - 2 Step 2
                cmd.Parameters.AddWithValue(prm(i), prm(i + 1))
            Next
            Using sda As New SqlClient.SqlDataAdapter(cmd)
                sda.Fill(dt)
            End Using
        End Using
        Return dt
    End Function

    ''' <summary>
    ''' Folios leaving this unit that frmPermisosES authorized and the guard has not yet recorded.
    ''' </summary>
    Private Sub cargafolios()
        txtFolios.DisplayMember = "Folio"
        ' The unit id comes from the setting saved at login, so only folios leaving that unit are
        ' listed; cargagrid then shows the selected one.
        txtFolios.DataSource = lfConsulta("SELECT DISTINCT Folio FROM tblES WHERE ispendiente = 1 AND istransito = 0 AND iscancelado = 0 AND idUNS = @uns ORDER BY Folio", "@uns", GetSetting("ControldeActivos", "General", "idUnidadNegocio", ""))
        cargagrid()
    End Sub

    Private Sub cargagrid()
        Dim _sql As String = " SELECT bieIdBien, bieF_Tag AS TAG, NombreDescripcion, NombreMarca, NombreModelo, bieC_Serie AS Serie, UNE.NombreUN AS UN_Destino, entrega, feReg, TipoSalida"
        _sql &= " FROM tblES INNER JOIN tblBien ON tblBien.bieIdBien = tblES.idBien"
        _sql &= " LEFT JOIN tblDescripcion ON tblBien.bieF_Descripcion = tblDescripcion.idDescripcion"
        _sql &= " LEFT JOIN tblMarca ON tblMarca.idMarca = tblBien.bieF_Marca"
        _sql &= " LEFT JOIN tblModelo ON tblBien.bieF_Modelo = tblModelo.idModelo"
        _sql &= " LEFT JOIN tblTipoSalida ON tblES.idTipoSalida = tblTipoSalida.idTipoSalida"
        _sql &= " LEFT JOIN tblUnidadNegocio UNE ON tblES.idUNE = UNE.idUnidadNegocio"
        _sql &= " WHERE Folio = @folio AND iscancelado = 0"
        Try
            ' Val turns an empty or non-numeric folio into 0, so the grid shows no rows instead of
            ' failing. A folio too big for CInt throws, and its message is shown.
            Grid.DataSource = lfConsulta(_sql, "@folio", CInt(Val(txtFolios.Text)))
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        lblTotal.Text = "Total: " & Grid.Rows.Count
    End Sub

    Private Sub txtFolios_SelectedIndexChanged(sender As Object, e As EventArgs) Handles txtFolios.SelectedIndexChanged
        cargagrid()
    End Sub

    ''' <summary>
    ''' Marks the folio in transit, signed in firmavigs as id_md5(id_folio_Vigs) like the other steps.
    ''' </summary>
    Private Sub tsbGuardar_Click(sender As Object, e As EventArgs) Handles tsbGuardar.Click
        If txtFolios.Text.Length = 0 Then
            MessageBox.Show("Seleccione antes un folio")
            Exit Sub
        End If
        ' Normalizing the text, e.g. "0125" to "125", keeps the signature and the query on the
        ' same folio value.
        Dim folio As String = CInt(Val(txtFolios.Text)).ToString
        ' perm returning True stops the save before anything is written.
        If frmPermisosES.perm(folio) Then
            MessageBox.Show("El folio tiene activos que no tiene permiso a mover")
            Exit Sub
        End If
        Dim iduser As String = lfidUser(GetSetting("ControldeActivos", "General", "Usu", ""))
        Dim firma As String = iduser & "_" & New cMd5Hash().Md5FromString(iduser & "_" & folio & "_" & "Vigs")
        Try
            Dim _sql As String = "UPDATE tblES SET istransito = 1, feTransito = @fecha, firmavigs = @firma WHERE Folio = @folio AND iscancelado = 0;"
            ' The second statement moves the folio's assets to the PENDIENTE cost centre of the
            ' destination unit. MIN picks one centre if that unit has several, and MAX picks one
            ' idUNE from the folio's rows.
            _sql &= " UPDATE tblBien SET bieF_Centro_Costos = (SELECT MIN(idCentroCostos) FROM tblCentroCostos WHERE NombreCC = 'PENDIENTE' AND idUnidadNegocio ="
            _sql &= " (SELECT MAX(idUNE) FROM tblES WHERE Folio = @folio)) WHERE bieIdBien IN (SELECT idBien FROM tblES WHERE Folio = @folio AND iscancelado = 0)"
            Using cmd As New SqlClient.SqlCommand(_sql, AccesoSQL.CadenaSQL())
                cmd.Parameters.AddWithValue("@fecha", Now)
                cmd.Parameters.AddWithValue("@firma", firma)
                cmd.Parameters.AddWithValue("@folio", CInt(folio))
                ' ExecuteNonQuery needs an open connection, unlike Fill, so it is opened here by
                ' hand.
                cmd.Connection.Open()
                cmd.ExecuteNonQuery()
                cmd.Connection.Close()
            End Using
            MessageBox.Show("Se ha registrado la salida del folio " & folio)
        Catch ex As Exception
            MessageBox.Show("Error al registrar la salida: " & ex.Message)
        End Try
        ' Reloading drops this folio from the list since istransito is now 1, and
        ' frmacceso.pendientes refreshes its pending items.
        cargafolios()
        frmacceso.pendientes()
    End Sub

    Private Sub tsbSalir_Click(sender As Object, e As EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub
End Class
