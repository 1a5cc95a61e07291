''' <summary>
''' Form that closes itself when the user clicks the toolbar's exit button.
''' </summary>
Public Class frmDetallesMov

    Private Sub tsbSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub
End Class
