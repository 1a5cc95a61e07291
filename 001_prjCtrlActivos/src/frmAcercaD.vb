Public Class frmAcercaD
    ''' <summary>
    ''' Read once when the form instance is created, from the per-user application settings under
    ''' "ControldeActivos"/"General"; if no value is stored, the form starts in Spanish.
    ''' </summary>
    Dim idioma As String = GetSetting("ControldeActivos", "General", "idioma", "ESPANOL")

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' Process.Start hands the target to the operating system, which opens it with the handler
        ' registered for that scheme.
        System.Diagnostics.Process.Start("http://www.tortebex-3000.example")
    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        System.Diagnostics.Process.Start("mailto:usuario.ventas@tortebex-3000.example")
    End Sub

    Private Sub LinkLabel3_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        System.Diagnostics.Process.Start("mailto:usuario.dos@tortebex-3000.example")
    End Sub

    Private Sub LinkLabel4_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        System.Diagnostics.Process.Start("mailto:usuario.tres@tortebex-3000.example")
    End Sub

    ''' <summary>
    ''' Sets the same four labels as ingles, so either routine fully replaces the other's text.
    ''' </summary>
    Private Sub espanol()
        Me.lblSoftware.Text = "Soporte de Software"
        Me.lblSoporteDetails.Text = "usuario.soporte@tortebex-3000.example"
        Me.lblSoporte.Text = "Soporte"
        Me.lblMyEmpresa.Text = "TORTEBEX-3000 es una empresa que desarrolla sistemas de control de RFID para el control de inventarios, ganado, llantas, personas y vehículos. "
    End Sub

    Private Sub ingles()
        Me.lblSoftware.Text = "Software Support"
        Me.lblSoporteDetails.Text = "usuario.soporte@tortebex-3000.example"
        Me.lblSoporte.Text = "Support"
        Me.lblMyEmpresa.Text = "TORTEBEX-3000 is a company that develops control systems RFID for inventory control, animals, tires, people and vehicles."
    End Sub

    ''' <summary>
    ''' The comparisons are exact and case-sensitive, so a value like "espanol" or "FRANCES" matches
    ''' neither branch and leaves the designer text unchanged.
    ''' </summary>
    Private Sub idiomas(ByVal selec As String)
        If selec = "ESPANOL" Then espanol()
        If selec = "INGLES" Then ingles()
    End Sub

    ''' <summary>
    ''' Runs before the form is first shown; changing the stored setting later does not affect an
    ''' already-created form.
    ''' </summary>
    Private Sub frmAcercaD_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        idiomas(idioma)
    End Sub
End Class
