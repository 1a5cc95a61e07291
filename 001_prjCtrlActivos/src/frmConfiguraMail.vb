''' <summary>
''' Shows and saves the SMTP settings the mail senders use. Load fills each field from its stored
''' setting. Save writes the fields back under the same keys, so the two must stay in step.
''' </summary>
Public Class frmConfiguraMail
    ' The SMTP server the mail senders (mdlFunciones, "Correo") read on each send, kept in the
    ' settings; until it is saved here they use the program's .config (system.net/mailSettings).

    Private Sub frmConfiguraMail_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' This client is created only to read its Host, Port and EnableSsl, which the framework
        ' fills from mailSettings. They serve as defaults for keys not yet saved.
        Using oSmtp As New Net.Mail.SmtpClient
            txtservidor.Text = GetSetting(cstAplicacion, cstGeneral, "SmtpServidor", oSmtp.Host)
            txtpuerto.Text = GetSetting(cstAplicacion, cstGeneral, "SmtpPuerto", oSmtp.Port.ToString)
            ' CBool accepts the stored "True" or "False". Any other stored text throws here.
            chkssl.Checked = CBool(GetSetting(cstAplicacion, cstGeneral, "SmtpSSL", oSmtp.EnableSsl.ToString))
        End Using
        txtusuario.Text = GetSetting(cstAplicacion, cstGeneral, "SmtpUsuario", "")
        txtpass.Text = GetSetting(cstAplicacion, cstGeneral, "SmtpPass", "")
        txtremitente.Text = GetSetting(cstAplicacion, cstGeneral, "SmtpRemitente", "")
    End Sub

    Private Sub tsbGuardar_Click(sender As Object, e As EventArgs) Handles tsbGuardar.Click
        SaveSetting(cstAplicacion, cstGeneral, "SmtpServidor", txtservidor.Text.Trim)
        ' Val keeps only the leading number, so "587x" saves as 587 and non-numeric text saves as
        ' 0.
        SaveSetting(cstAplicacion, cstGeneral, "SmtpPuerto", CInt(Val(txtpuerto.Text)).ToString)
        SaveSetting(cstAplicacion, cstGeneral, "SmtpSSL", chkssl.Checked.ToString)
        SaveSetting(cstAplicacion, cstGeneral, "SmtpUsuario", txtusuario.Text.Trim)
        SaveSetting(cstAplicacion, cstGeneral, "SmtpPass", txtpass.Text)
        SaveSetting(cstAplicacion, cstGeneral, "SmtpRemitente", txtremitente.Text.Trim)
        MessageBox.Show("Configuración guardada")
    End Sub

    Private Sub tsbSalir_Click(sender As Object, e As EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub
End Class
