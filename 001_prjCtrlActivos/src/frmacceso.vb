''' <summary>
''' Login: the user picks the business unit and signs in with a user of that unit. On success the
''' main window gets the user, the profile's permissions and the unit, the session is logged in
''' tblloglogin and the dialog closes; frmPrincipalEx ends the program when it closes without one.
''' </summary>
Public Class frmacceso
    Dim idioma As String = GetSetting("ControldeActivos", "General", "idioma", "ESPANOL")

    ''' <summary>
    ''' Each login starts signed out, with the units read again and the last unit and user offered.
    ''' A failure to read the units reaches the caller, which then opens the connection settings.
    ''' </summary>
    Public Shadows Function ShowDialog() As DialogResult
        frmPrincipalEx.lblUsuario.Text = "no"
        lfCargarCatalogoID(comboun, "idUnidadNegocio", "NombreUN", "tblUnidadNegocio")
        comboun.Text = GetSetting("ControldeActivos", "General", "UnidadNegocio", "")
        txtUsuario.Text = GetSetting("ControldeActivos", "General", "Usu", "")
        txtPassword.Text = ""
        ActiveControl = If(txtUsuario.Text = "", CType(txtUsuario, Control), txtPassword)
        Return MyBase.ShowDialog()
    End Function

    ''' <summary>
    ''' The user must exist in the chosen unit and the password match it, case ignored; a refusal
    ''' leaves the dialog open for another try.
    ''' </summary>
    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        If comboun.SelectedIndex < 0 Then
            MessageBox.Show("Seleccione antes la Unidad de Negocio")
            Exit Sub
        End If
        Dim dtUsuario As DataTable = lfTabla("SELECT LTrim(RTrim(usuNombre)) AS usuNombre, LTrim(RTrim(usuPass)) AS usuPass, usuIdFunc, LTrim(RTrim(usuPermisos)) AS usuPermisos FROM tblUsuarios WHERE usuNombre = @p0 AND idUnidadNegocio = @p1", txtUsuario.Text.Trim, comboun.SelectedValue)
        If dtUsuario.Rows.Count = 0 Then
            MsgBox(If(idioma = "INGLES", "Current user don't exist", "El ususario indicado no es correcto"), MsgBoxStyle.Critical, Me.Text)
            Exit Sub
        End If
        If UCase(dtUsuario.Rows(0)("usuPass").ToString) <> UCase(txtPassword.Text) Then
            MsgBox(If(idioma = "INGLES", "Wrong Password, try again", "La contraseña no es correcta"), MsgBoxStyle.Critical, Me.Text)
            txtPassword.Text = ""
            txtPassword.Focus()
            Exit Sub
        End If

        SaveSetting("ControldeActivos", "General", "Usu", dtUsuario.Rows(0)("usuNombre").ToString)
        SaveSetting("ControldeActivos", "General", "setuser", txtUsuario.Text.Trim)
        SaveSetting("ControldeActivos", "General", "UnidadNegocio", comboun.Text)
        SaveSetting("ControldeActivos", "General", "idUnidadNegocio", comboun.SelectedValue.ToString)
        With frmPrincipalEx
            .user = txtUsuario.Text.Trim
            .pass = txtPassword.Text
            .lblUsuario.Text = "si"
            .tsslblUsuario.Text = dtUsuario.Rows(0)("usuNombre").ToString
            .lblPermisos.Text = dtUsuario.Rows(0)("usuPermisos").ToString
            .lblUnidadN.Text = "Unidad de Negocio Seleccionada: " + comboun.Text
            lfCargarCatalogoID(.comboun, "idUnidadNegocio", "NombreUN", "tblUnidadNegocio")
            .comboun.Text = comboun.Text
        End With
        lfTabla("INSERT INTO tblloglogin (iduser, idun, fecha) VALUES (@p0, @p1, GETDATE())", dtUsuario.Rows(0)("usuIdFunc"), comboun.SelectedValue)
        pendientes()
        DialogResult = DialogResult.OK
    End Sub

    ''' <summary>
    ''' Shows on the main window how many movements of the signed-in unit wait for a step
    ''' (frmpendientes lists them): exits from the unit still to be authorised or to pass security,
    ''' entries to the unit still to be received, and received assets still to be located. The icon
    ''' blinks while there are any.
    ''' </summary>
    Public Sub pendientes()
        Dim intPendientes As Integer = CInt(lfTabla("SELECT COUNT(*) FROM tblES INNER JOIN tblBien ON bieIdBien = idBien INNER JOIN tblCentroCostos ON bieF_Centro_Costos = idCentroCostos" &
            " WHERE tblES.iscancelado = 0 AND ((idUNS = @p0 AND (ispendiente = 0 OR istransito = 0)) OR (idUNE = @p0 AND ispendiente = 1 AND istransito = 1" &
            " AND (iscompleto = 0 OR (NombreCC = 'PENDIENTE' AND tblCentroCostos.idUnidadNegocio = @p0))))", CInt(Val(GetSetting("ControldeActivos", "General", "idUnidadNegocio", "")))).Rows(0)(0))
        frmPrincipalEx.lblpendientes.Text = "Pendientes: " & intPendientes
        frmPrincipalEx.Timer1.Enabled = intPendientes > 0
        frmPrincipalEx.PictureBox2.Visible = intPendientes > 0
    End Sub
End Class
