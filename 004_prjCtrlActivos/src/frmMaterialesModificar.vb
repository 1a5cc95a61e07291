Partial Public Class frmMaterialesModificar
    Inherits frmDescripcionDialogo

    ''' <summary>
    ''' Only the captions are set here. The Id arrives in the Tag of txtDescripcion before the
    ''' dialog is shown.
    ''' </summary>
    Public Sub New()
        Text = "Modificar Material"
        Frame1.Text = "Descripción del Material"
    End Sub

    ''' <summary>The Id comes from txtDescripcion.Tag, filled by frmMateriales before showing this dialog.</summary>
    Public Sub plModificar()
        Dim objMateriales As New prjNegocios.cMateriales
        ' An empty description stops the save, warns, and returns focus to the box, leaving the
        ' dialog open.
        If txtDescripcion.Text = "" Then
            MsgBox("No indico la descripcion del material.", MsgBoxStyle.Exclamation, "Falta Informacion")
            txtDescripcion.Focus()
            Exit Sub
        End If
        ' Val turns the Tag into a number, for example "25" into 25. CInt narrows it to the Id,
        ' and a non-numeric Tag gives 0.
        objMateriales.Id = CInt(Val(txtDescripcion.Tag))
        objMateriales.Material = txtDescripcion.Text
        objMateriales.pcfModificar()
        MsgBox("Se ha modificado el registro.", MsgBoxStyle.Information, "Materiales")
        ' The grid of frmMateriales is refreshed before closing so the edited material shows
        ' there.
        frmMateriales.plCargarGrid()
        Close()
    End Sub

    Private Sub cmdAceptar_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAceptar.Click
        plModificar()
    End Sub

    Private Sub cmdCancelar_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancelar.Click
        Close()
    End Sub
End Class
