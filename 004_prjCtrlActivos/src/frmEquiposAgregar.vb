' Collects a description for a new equipment record and saves it through cEquipos when Accept is
' pressed, while Cancel closes without saving. After a successful save it refreshes the list on
' the default frmEquipos instance and closes.
Imports prjNegocios

Public Class frmEquiposAgregar

    Public Sub plGuardar()
        Dim objEquipos As New cEquipos

        If txtDescripcion.Text = "" Then
            MsgBox("No indico la descripcion del equipo.", MsgBoxStyle.Exclamation, "Falta Informacion")
            txtDescripcion.Focus()
            ' Setting DialogResult to None keeps the modal dialog open so the user can correct the
            ' input.
            Me.DialogResult = System.Windows.Forms.DialogResult.None
            Exit Sub
        End If

        objEquipos.Equipo = txtDescripcion.Text
        ' The value from pcfGuardar becomes the new id, and 0 is treated as a failed save.
        objEquipos.Id = objEquipos.pcfGuardar()

        If objEquipos.Id = 0 Then
            MsgBox("Error al guardar el registro.", MsgBoxStyle.Exclamation, "Equipos")
            Me.DialogResult = System.Windows.Forms.DialogResult.None
            Exit Sub
        End If

        MsgBox("Exito al guardar el registro.", MsgBoxStyle.Information, "Equipos")

        ' Reloading the list makes the new record show up there.
        My.Forms.frmEquipos.plCargarGrid()
        Me.Close()

    End Sub

    Private Sub cmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click
        plGuardar()
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        Me.Close()
    End Sub
End Class
