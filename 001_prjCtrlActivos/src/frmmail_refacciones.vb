Public Class frmmail_refacciones
    ' Filled by the spare-parts screens before Show. With iscod the screen composed the mail:
    ' saludo and mensaje hold the text and tabla the HTML table; without it mensaje holds the body.
    Public asunto, de, para, nombre, puesto, saludo, mensaje, tabla As String
    Public iscod As Boolean
    ' What the calling screen does once the mail has gone (frmMovimientoSalas: the reminder's state change); set
    ' after Show, which clears it, so a new mail in the open window does not carry it.
    Public alEnviar As Action

    ' The screens reuse the default instance: a second fill of the open window shows the new mail.
    Public Shadows Sub Show()
        alEnviar = Nothing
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
        ' Most screens fill de with the sender's name and nombre with the address (frmbajaconfirmar the other
        ' way round); the helper takes the address first. It also keeps the mail in tblcorreos for Reenviar.
        Dim correo As String = If(txtnombre.Text.Contains("@"), txtnombre.Text, txtde.Text)
        Dim remitente As String = If(correo = txtde.Text, txtnombre.Text, txtde.Text)
        Dim enviado As Boolean = enviacorreocodere(txtasunto.Text, txtpara.Text.Trim, txtsaludo.Text, txtmensaje.Text, correo, remitente, txtpuesto.Text, txttabla.Text, txtcomentarios.Text)
        Me.Cursor = Cursors.Default
        If enviado Then
            If alEnviar IsNot Nothing Then alEnviar()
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
