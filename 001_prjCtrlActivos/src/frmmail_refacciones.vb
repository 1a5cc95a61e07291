Public Class frmmail_refacciones
    ' Filled by the spare-parts screens before Show. With iscod the screen composed the mail:
    ' saludo and mensaje hold the text and tabla the HTML table; without it mensaje holds the body.
    Public asunto, de, para, nombre, puesto, saludo, mensaje, tabla As String
    Public iscod As Boolean

    ' The screens reuse the default instance: a second fill of the open window shows the new mail.
    Public Shadows Sub Show()
        txtasunto.Text = asunto
        txtde.Text = de
        txtpara.Text = para
        txtnombre.Text = nombre
        txtpuesto.Text = puesto
        txtsaludo.Text = saludo
        txtmensaje.Text = mensaje
        txttabla.Text = tabla
        lbltabla.Visible = iscod
        txttabla.Visible = iscod
        MyBase.Show()
    End Sub

    Private Sub tsbEnviar_Click(sender As Object, e As EventArgs) Handles tsbEnviar.Click
        If txtpara.Text.Trim.Length = 0 Then
            MessageBox.Show("Ingrese al menos un destinatario")
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor
        ' enviacorreocodere also keeps the mail in tblcorreos, from where Reenviar sends it again.
        Dim enviado As Boolean = enviacorreocodere(txtasunto.Text, txtpara.Text.Trim, txtsaludo.Text, txtmensaje.Text, txtde.Text, txtnombre.Text, txtpuesto.Text, txttabla.Text, txtcomentarios.Text)
        Me.Cursor = Cursors.Default
        If enviado Then
            MessageBox.Show("Correo enviado")
            Me.Close()
        Else
            MessageBox.Show("No se pudo enviar el correo, revise la configuración de correo")
        End If
    End Sub

    Private Sub tsbSalir_Click(sender As Object, e As EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub
End Class
