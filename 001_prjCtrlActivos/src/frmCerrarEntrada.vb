''' <summary>
''' Closes an entry detail by writing the typed text into its cerrado column, for the detail id the
''' caller puts in ids.
''' </summary>
Public Class frmCerrarEntrada

    Public consulta As String = ""
    Public ids As String = ""

    Private Sub frmCerrarEntrada_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub tsbNuevo_Click(sender As Object, e As EventArgs) Handles tsbNuevo.Click
        Dim query As String = "update tbldetalles_guia set cerrado = '" & txtOR.Text.Replace("'", "''") & "' where iddetalles_guia = " & ids
        Try
            query = pfExecQuery(query, Nothing)
            ' Any "0" in the string returned by pfExecQuery is reported as not closed.
            If query.Contains("0") Then
                MessageBox.Show("Entrada no cerrada")
            Else
                MessageBox.Show("Entrada cerrada correctamente!")
            End If
        Catch ex As Exception
            MessageBox.Show("Error al insertar")
        End Try

    End Sub
End Class
