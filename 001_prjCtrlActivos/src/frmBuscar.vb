''' <summary>
''' Lists the assets frmResguardar found (dt) and returns the index of the chosen row in Reg;
''' Reg stays -1 when the user leaves without choosing.
''' </summary>
Public Class frmBuscar
    Public Reg As Integer = -1
    Public dt As DataTable

    Private Sub frmBuscar_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        dgvBienes.DataSource = dt
    End Sub

    Private Sub Elegir(sender As Object, e As EventArgs) Handles tsbAceptar.Click, dgvBienes.DoubleClick
        If dgvBienes.CurrentRow Is Nothing Then Return
        Reg = dgvBienes.CurrentRow.Index
        Me.Close()
    End Sub

    Private Sub tsbSalir_Click(sender As Object, e As EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub
End Class
