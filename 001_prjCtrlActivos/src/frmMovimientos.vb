''' <summary>
''' Registro de CB: registers an exit folio (tblES) for assets of this unit, read by tag, going to
''' another unit. The assets stay where they are until the guard records the exit (frmSalidaVig),
''' which moves them to the destination's PENDIENTE cost centre.
''' </summary>
Public Class frmMovimientos
    Dim AccesoSQL As New AccesoBD
    ''' <summary>
    ''' Stays Nothing until the first accepted tag. It then holds the assets to save, with the
    ''' query's columns, and is the grid's data source.
    ''' </summary>
    Dim dtBienes As DataTable

    Private Sub frmMovimientos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lfCargarCatalogoID(cboUNE, "idUnidadNegocio", "NombreUN", "tblUnidadNegocio")
        lfCargarCatalogoID(cboTipoSalida, "idTipoSalida", "TipoSalida", "tblTipoSalida")
    End Sub

    Private Function lfConsulta(ByVal sql As String, ByVal ParamArray prm() As Object) As DataTable
        Dim dt As New DataTable
        Using cmd As New SqlClient.SqlCommand(sql, AccesoSQL.CadenaSQL())
            ' Same pairing rule as elsewhere: alternating name and value, and an unpaired trailing
            ' name is ignored.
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
    ''' Adds the asset with the typed tag when it belongs to this unit and has no open movement
    ''' (same rule as BienesDuplicados: not cancelled and not both in transit and complete).
    ''' </summary>
    Private Sub agregar()
        Dim tag As String = txtTag.Text.Trim
        ' An empty tag is ignored without a message.
        If tag.Length = 0 Then Exit Sub
        Dim _sql As String = " SELECT bieIdBien, bieF_Tag AS TAG, NombreDescripcion AS Descripcion, NombreMarca AS Marca, NombreModelo AS Modelo, bieC_Serie AS Serie, bieF_Piso"
        ' Abiertos counts non-cancelled tblES rows that are not both in transit and complete. An
        ' asset whose only rows have istransito = 1 and iscompleto = 1 counts 0 and can be added.
        _sql &= " ,(SELECT COUNT(*) FROM tblES WHERE idBien = bieIdBien AND iscancelado = 0 AND (istransito = 0 OR iscompleto = 0)) AS Abiertos"
        _sql &= " FROM tblBien INNER JOIN tblCentroCostos ON tblBien.bieF_Centro_Costos = tblCentroCostos.idCentroCostos"
        _sql &= " LEFT JOIN tblDescripcion ON tblBien.bieF_Descripcion = tblDescripcion.idDescripcion"
        _sql &= " LEFT JOIN tblMarca ON tblMarca.idMarca = tblBien.bieF_Marca"
        _sql &= " LEFT JOIN tblModelo ON tblBien.bieF_Modelo = tblModelo.idModelo"
        _sql &= " WHERE bieF_Tag = @tag AND tblCentroCostos.idUnidadNegocio = @uns"
        Dim dt As DataTable = lfConsulta(_sql, "@tag", tag, "@uns", GetSetting("ControldeActivos", "General", "idUnidadNegocio", ""))
        If dt.Rows.Count = 0 Then
            MessageBox.Show("El TAG " & tag & " no existe en la unidad de negocio")
        ElseIf Val(dt.Rows(0)("Abiertos").ToString) > 0 Then
            MessageBox.Show("El TAG " & tag & " ya tiene un folio sin concluir")
        ElseIf dtBienes IsNot Nothing AndAlso dtBienes.Select("bieIdBien = " & CInt(dt.Rows(0)("bieIdBien"))).Length > 0 Then
            MessageBox.Show("El TAG " & tag & " ya está en la lista")
        Else
            If dtBienes Is Nothing Then
                ' Clone copies only the schema. bieF_Piso and Abiertos stay in the table but are
                ' hidden, and bieF_Piso later supplies @piso.
                dtBienes = dt.Clone
                Grid.DataSource = dtBienes
                Grid.Columns("bieF_Piso").Visible = False
                Grid.Columns("Abiertos").Visible = False
            End If
            dtBienes.ImportRow(dt.Rows(0))
        End If
        ' The tag box is cleared on every outcome, accepted or rejected, ready for the next read.
        txtTag.Text = ""
        lblTotal.Text = "Total: " & Grid.Rows.Count
    End Sub

    Private Sub cmdAgregar_Click(sender As Object, e As EventArgs) Handles cmdAgregar.Click
        agregar()
    End Sub

    Private Sub txtTag_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtTag.KeyPress
        If e.KeyChar = ChrW(13) Then agregar()
    End Sub

    Private Sub Grid_UserDeletedRow(sender As Object, e As DataGridViewRowEventArgs) Handles Grid.UserDeletedRow
        ' The grid is bound to dtBienes, so a row the user deletes also leaves the table that
        ' tsbGuardar_Click saves.
        lblTotal.Text = "Total: " & Grid.Rows.Count
    End Sub

    ''' <summary>
    ''' One tblES row per asset under a new folio (getfolio), signed by the user in firmasol the way
    ''' the later steps sign (id_md5(id_folio_Sol)). An exit to a supplier (tblTipoSalida.Proveedor)
    ''' keeps the date it must come back by in fePermisoProv (frmFoliosProv, frmFolios' reports).
    ''' </summary>
    Private Sub tsbGuardar_Click(sender As Object, e As EventArgs) Handles tsbGuardar.Click
        If dtBienes Is Nothing OrElse dtBienes.Rows.Count = 0 Then
            MessageBox.Show("Agregue al menos un bien")
            Exit Sub
        End If
        If cboUNE.SelectedValue Is Nothing Or cboTipoSalida.SelectedValue Is Nothing Then
            MessageBox.Show("Seleccione la unidad de negocio destino y el tipo de salida")
            Exit Sub
        End If
        ' One folio number is taken for the whole list, so every asset saved here shares it.
        Dim folio As String = getfolio().ToString
        Dim iduser As String = lfidUser(GetSetting("ControldeActivos", "General", "Usu", ""))
        ' The signature is the user id, an underscore, then the MD5 of "iduser_folio_Sol".
        ' Example: user 7 and folio 120 hash "7_120_Sol".
        Dim firma As String = iduser & "_" & New cMd5Hash().Md5FromString(iduser & "_" & folio & "_" & "Sol")
        Dim _sql As String = "INSERT INTO tblES (Folio, idBien, ispendiente, istransito, iscompleto, isfacturado, iscambiofolio, iscancelado, idPisoS, idUNS, idUNE, idResponsable, idTipoSalida, feReg, folioAnt, entrega, notas, firmasol, fePermisoProv)"
        _sql &= " VALUES (@folio, @idbien, 0, 0, 0, 0, 0, 0, @piso, @uns, @une, @resp, @tipo, @fecha, 0, @entrega, @notas, @firma,"
        ' The CASE has no ELSE, so fePermisoProv gets @regreso only when the exit type's Proveedor
        ' is 1 and is NULL otherwise. @regreso is still sent every time.
        _sql &= " CASE WHEN (SELECT Proveedor FROM tblTipoSalida WHERE idTipoSalida = @tipo) = 1 THEN @regreso END)"
        Try
            Using cn As SqlClient.SqlConnection = AccesoSQL.CadenaSQL()
                cn.Open()
                ' Rows are inserted one at a time on the single open connection with no
                ' transaction, so rows written before an error stay in tblES.
                For Each r As DataRow In dtBienes.Rows
                    Using cmd As New SqlClient.SqlCommand(_sql, cn)
                        cmd.Parameters.AddWithValue("@folio", CInt(folio))
                        cmd.Parameters.AddWithValue("@idbien", r("bieIdBien"))
                        cmd.Parameters.AddWithValue("@piso", r("bieF_Piso"))
                        ' Val turns a missing or non-numeric unit setting into 0.
                        cmd.Parameters.AddWithValue("@uns", CInt(Val(GetSetting("ControldeActivos", "General", "idUnidadNegocio", ""))))
                        cmd.Parameters.AddWithValue("@une", cboUNE.SelectedValue)
                        cmd.Parameters.AddWithValue("@resp", CInt(Val(iduser)))
                        cmd.Parameters.AddWithValue("@tipo", cboTipoSalida.SelectedValue)
                        ' Now is read for each row, so the feReg values within one folio can
                        ' differ slightly.
                        cmd.Parameters.AddWithValue("@fecha", Now)
                        cmd.Parameters.AddWithValue("@entrega", txtEntrega.Text.Trim.ToUpper)
                        cmd.Parameters.AddWithValue("@notas", txtNotas.Text.Trim)
                        cmd.Parameters.AddWithValue("@firma", firma)
                        cmd.Parameters.AddWithValue("@regreso", dtpRegreso.Value.Date)
                        cmd.ExecuteNonQuery()
                    End Using
                Next
            End Using
            MessageBox.Show("Se ha registrado el folio de salida " & folio)
        Catch ex As Exception
            MessageBox.Show("Error al registrar el folio: " & ex.Message)
            ' On error the list and text boxes are kept for another attempt, and the next attempt
            ' calls getfolio again.
            Exit Sub
        End Try
        ' Clear removes the rows but keeps dtBienes and the grid binding, so the next agregar
        ' skips the Clone step.
        dtBienes.Clear()
        txtEntrega.Text = ""
        txtNotas.Text = ""
        lblTotal.Text = "Total: 0"
        ' Reached only after every insert has succeeded.
        frmacceso.pendientes()
    End Sub

    Private Sub tsbSalir_Click(sender As Object, e As EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub
End Class
