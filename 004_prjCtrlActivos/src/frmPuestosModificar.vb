Partial Public Class frmPuestosModificar
    Inherits frmDescripcionDialogo

    ''' <summary>
    ''' The constructor sets the captions. The Id arrives in the Tag of txtDescripcion before the
    ''' dialog is shown.
    ''' </summary>
    Public Sub New()
        Text = "Modificar Puesto"
        Frame1.Text = "Descripción del Puesto"
    End Sub

    ''' <summary>The Id comes from txtDescripcion.Tag, filled by frmPuestos before showing this dialog.</summary>
    Public Sub plModificar()
        Dim oPuesto As New prjNegocios.cPuestos
        ' An empty description is refused with a warning and focus back in the box, and the dialog
        ' stays open.
        If txtDescripcion.Text = "" Then
            MsgBox("No indico la descripcion del puesto.", MsgBoxStyle.Exclamation, "Falta Informacion")
            txtDescripcion.Focus()
            Exit Sub
        End If
        ' Val reads the Tag as a number, so "3" gives Id 3 and text that is not numeric gives 0.
        oPuesto.Id = CInt(Val(txtDescripcion.Tag))
        oPuesto.Puesto = txtDescripcion.Text
        oPuesto.pcfModificar()
        MsgBox("Se ha modificado el registro.", MsgBoxStyle.Information, "Puestos")
        ' Reloading the grid of frmPuestos before closing shows the changed position at once.
        frmPuestos.plCargarGrid()
        Me.Close()
    End Sub

    Private Sub cmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click
        Call plModificar()
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        Me.Close()
    End Sub
End Class
