Imports System.Data.SqlClient

Public Class frmmail_refacciones
    ' Filled by the spare-parts screens before Show. With iscod the screen composed the mail:
    ' saludo and mensaje hold the text and tabla the HTML table; without it mensaje holds the body.
    Public asunto, de, para, nombre, puesto, saludo, mensaje, tabla As String
    Public iscod As Boolean

    Private Sub frmmail_refacciones_Load(sender As Object, e As EventArgs) Handles MyBase.Load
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
    End Sub

    Private Sub tsbEnviar_Click(sender As Object, e As EventArgs) Handles tsbEnviar.Click
        If txtpara.Text.Trim.Length = 0 Then
            MessageBox.Show("Ingrese al menos un destinatario")
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor
        ' The mail is kept in tblcorreos first, so Reenviar can send it again if this send fails.
        Try
            Using con As SqlConnection = pfAbrirConexionEx()
                Using cmd As New SqlCommand("insert into tblcorreos(fecha,asunto,paras,saludo,mensaje,de,nombre,puesto,tabla,comentarios) values(GETDATE(),@asunto,@paras,@saludo,@mensaje,@de,@nombre,@puesto,@tabla,@comentarios)", con)
                    cmd.Parameters.AddWithValue("@asunto", txtasunto.Text)
                    cmd.Parameters.AddWithValue("@paras", txtpara.Text.Trim)
                    cmd.Parameters.AddWithValue("@saludo", txtsaludo.Text)
                    cmd.Parameters.AddWithValue("@mensaje", txtmensaje.Text)
                    cmd.Parameters.AddWithValue("@de", txtde.Text)
                    cmd.Parameters.AddWithValue("@nombre", txtnombre.Text)
                    cmd.Parameters.AddWithValue("@puesto", txtpuesto.Text)
                    cmd.Parameters.AddWithValue("@tabla", txttabla.Text)
                    cmd.Parameters.AddWithValue("@comentarios", txtcomentarios.Text)
                    con.Open()
                    cmd.ExecuteNonQuery()
                End Using
            End Using
        Catch ex As Exception
            MessageBox.Show("No se registró el correo: " & ex.Message)
        End Try
        Try
            enviacorreocodere2(txtasunto.Text, txtpara.Text.Trim, txtsaludo.Text, txtmensaje.Text, txtde.Text, txtnombre.Text, txtpuesto.Text, txttabla.Text, txtcomentarios.Text)
            Me.Cursor = Cursors.Default
            MessageBox.Show("Correo enviado")
            Me.Close()
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show("No se envió el correo: " & ex.Message)
        End Try
    End Sub

    Private Sub tsbSalir_Click(sender As Object, e As EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub
End Class
