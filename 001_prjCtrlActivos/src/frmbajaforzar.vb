''' <summary>
''' Passes the uppercased details text to frmRefacciones.detalles before calling its guardar method,
''' then closes; setting detalles must come first.
''' </summary>
Public Class frmbajaforzar

    Private Sub tsbNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbNuevo.Click
        ' Needs at least two characters, so empty or one-letter input only shows a prompt.
        If txtpersona.Text.Length > 1 Then
            frmRefacciones.detalles = txtpersona.Text.ToString.ToUpper
            frmRefacciones.guardar()
            Me.Close()
        Else
            MessageBox.Show("Ingrese los detalles")
        End If

    End Sub

    Private Sub tsbSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub
End Class
