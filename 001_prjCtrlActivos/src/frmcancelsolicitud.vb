''' <summary>
''' Cancels a request whose id the caller sets in idsol, records who cancelled it and why, then
''' resets related records using idrecom and refreshes frmSolicitar's last query.
''' </summary>
Public Class frmcancelsolicitud

    Public idsol As String = ""
    Public idrecom As String = ""

    Private Sub tsbSalir_Click(sender As System.Object, e As System.EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub

    Private Sub tsbNuevo_Click(sender As System.Object, e As System.EventArgs) Handles tsbNuevo.Click
        ' A reason is required before anything is written.
        If txtguia.Text.Length <= 0 Then
            MessageBox.Show("Debe ingresar un motivo")
            Exit Sub
        End If
        ' The user id comes from the login name saved in the ControldeActivos/General/Usu setting.
        Dim idfuncionario As String = lfidUser(GetSetting("ControldeActivos", "General", "Usu", ""))
        If idfuncionario.Length <= 0 Then
            MessageBox.Show("Error obteniendo idFuncionario")
            Exit Sub
        End If
        Dim ident As String = pfExecQuery("update tblSolicitudes_Ref set estado=-1,idcancel=" & Val(idfuncionario).ToString & ", motivo_cancelacion='" & txtguia.Text.Replace("'", "''") & "', fecha_cancelacion=" & pfFechaSQL(Now()) & " where idSolicitudes_Ref=" & idsol, Nothing)
        ' Close does not leave the method, so the updates below still run after success.
        If ident.Contains("1") Then
            MessageBox.Show("Solicitud cancelada")
            Me.Close()
        Else
            MessageBox.Show("Error al cancelar, intente nuevamente")
            Exit Sub
        End If
        ' An idrecom without "-" also clears the iscancel flag on the request's room exits.
        If Not idrecom.Contains("-") Then
            pfExecQuery(If("update tblRefacciones set estado_ref = 0 where idRefacciones = " & idrecom, ""), Nothing)
            pfExecQuery(If("update tblSalidas_salas set iscancel = 0 where idsolicitud = " & idsol, ""), Nothing)
        End If
        pfExecQuery(If("update tblRefacciones set estado_ref = 0 where idRefacciones = " & idrecom, ""), Nothing)
        Cursor = Cursors.WaitCursor
        Try
            ' Errors while re-running frmSolicitar's last query are ignored.
            frmSolicitar.consult(frmSolicitar.ultimaConsulta)
        Catch ex As Exception

        End Try
        Cursor = Cursors.Default
        Me.Close()
    End Sub

    Private Sub frmcancelsolicitud_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
