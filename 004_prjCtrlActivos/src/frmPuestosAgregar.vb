' Dialog for adding a job position. It requires a non-empty description and saves it through
' cPuestos.pcfGuardar, whose returned id is 0 on failure. On success, it reloads the list grid and
' closes. Cancel closes without saving.
Option Explicit On

Imports prjNegocios.cPuestos

Public Class frmPuestosAgregar
    Public Sub plGuardar()
        Dim oPuesto As New prjNegocios.cPuestos
        ' An empty description stops the save, and focus returns to the text box.
        If txtDescripcion.Text = "" Then
            MsgBox("No indico la descripcion del puesto.", MsgBoxStyle.Exclamation, "Falta Informacion")
            txtDescripcion.Focus()
            Exit Sub
        End If

        oPuesto.Puesto = txtDescripcion.Text

        ' pcfGuardar returns the new record's id, which is stored back on the object.
        oPuesto.Id = oPuesto.pcfGuardar
        If oPuesto.Id = 0 Then
            MsgBox("Error al guardar el registro.", MsgBoxStyle.Exclamation, "Puestos")
            ' cmdAceptar carries DialogResult Cancel, so resetting it to None keeps the dialog open.
            Me.DialogResult = System.Windows.Forms.DialogResult.None
            Exit Sub
        End If

        MsgBox("Exito al guardar el registro.", MsgBoxStyle.Information, "Puestos")

        ' Refreshes the grid through the default frmPuestos instance.
        frmPuestos.plCargarGrid()
        Me.Close()
    End Sub

    Private Sub cmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click
        Call plGuardar()

    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        Me.Close()
    End Sub

End Class
