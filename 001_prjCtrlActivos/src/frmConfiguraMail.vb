Imports System.Configuration
Imports System.Net.Configuration

Public Class frmConfiguraMail
    ' The mail helpers send with SmtpClient's defaults, which come from system.net/mailSettings/smtp
    ' in this program's .config: the screen reads and saves that section.
    Private config As Configuration

    Private Function smtp() As SmtpSection
        If config Is Nothing Then
            Dim mapa As New ExeConfigurationFileMap
            mapa.ExeConfigFilename = AppDomain.CurrentDomain.SetupInformation.ConfigurationFile
            config = ConfigurationManager.OpenMappedExeConfiguration(mapa, ConfigurationUserLevel.None)
        End If
        Return CType(config.GetSection("system.net/mailSettings/smtp"), SmtpSection)
    End Function

    Private Sub frmConfiguraMail_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        With smtp()
            txtservidor.Text = .Network.Host
            txtpuerto.Text = .Network.Port.ToString
            txtusuario.Text = .Network.UserName
            txtpass.Text = .Network.Password
            txtremitente.Text = .From
            chkssl.Checked = .Network.EnableSsl
        End With
    End Sub

    Private Sub tsbGuardar_Click(sender As Object, e As EventArgs) Handles tsbGuardar.Click
        Try
            With smtp()
                .DeliveryMethod = Net.Mail.SmtpDeliveryMethod.Network
                .Network.Host = txtservidor.Text.Trim
                .Network.Port = CInt(Val(txtpuerto.Text))
                .Network.UserName = txtusuario.Text.Trim
                .Network.Password = txtpass.Text
                .From = txtremitente.Text.Trim
                .Network.EnableSsl = chkssl.Checked
            End With
            config.Save(ConfigurationSaveMode.Modified)
            ConfigurationManager.RefreshSection("system.net/mailSettings/smtp")
            MessageBox.Show("Configuración guardada")
        Catch ex As Exception
            MessageBox.Show("No se guardó la configuración: " & ex.Message)
        End Try
    End Sub

    Private Sub tsbSalir_Click(sender As Object, e As EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub
End Class
