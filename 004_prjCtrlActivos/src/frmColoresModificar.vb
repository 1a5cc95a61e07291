Partial Public Class frmColoresModificar
    Inherits frmDescripcionDialogo

    ''' <summary>
    ''' The constructor sets only the window and frame captions. Validation, saving and the refresh
    ''' of the list are done in plModificar.
    ''' </summary>
    Public Sub New()
        Text = "Modificar Color"
        Frame1.Text = "Descripción del Color"
    End Sub

    ''' <summary>The Id comes from txtDescripcion.Tag, filled by frmColores before showing this dialog.</summary>
    Public Sub plModificar()
        Dim objColor As New prjNegocios.cColores
        ' Only an empty description is refused. Nothing is saved, the dialog stays open and focus
        ' goes back to the box so it can be corrected.
        If txtDescripcion.Text = "" Then
            MsgBox("No indico la descripcion del color.", MsgBoxStyle.Exclamation, "Falta Informacion")
            txtDescripcion.Focus()
            Exit Sub
        End If
        ' Val reads the Tag as a number, so a Tag of "12" gives Id 12 and a Tag that is not
        ' numeric gives 0.
        objColor.Id = CInt(Val(txtDescripcion.Tag))
        objColor.Color = txtDescripcion.Text
        objColor.pcfModificar()
        MsgBox("Se ha modificado el registro.", MsgBoxStyle.Information, "Colores")
        ' Reloading the grid of frmColores before closing shows the changed description there at
        ' once.
        frmColores.plCargarGrid()
        Me.Close()
    End Sub

    Private Sub cmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click
        plModificar()
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        Me.Close()
    End Sub
End Class
