Imports prjNegocios

Partial Public Class frmEquiposModificar
    Inherits frmDescripcionDialogo

    ''' <summary>
    ''' Only the two captions set here distinguish this dialog from the other single-description
    ''' dialogs built on frmDescripcionDialogo.
    ''' </summary>
    Public Sub New()
        Text = "Modificar Equipo"
        Frame1.Text = "Descripción del Equipo"
    End Sub

    ''' <summary>The Id comes from txtDescripcion.Tag, filled by frmEquipos before showing this dialog.</summary>
    Public Sub plModificar()
        Dim objEquipos As New cEquipos
        ' An empty description ends the save with a warning. The dialog stays open with focus back
        ' in the box.
        If txtDescripcion.Text = "" Then
            MsgBox("No indico la descripcion del equipo.", MsgBoxStyle.Exclamation, "Falta Informacion")
            txtDescripcion.Focus()
            Exit Sub
        End If
        ' CInt(Val(...)) turns the Tag into the record Id. For example, "7" gives 7, and a Tag
        ' that is not a number gives 0.
        objEquipos.Id = CInt(Val(txtDescripcion.Tag))
        objEquipos.Equipo = txtDescripcion.Text
        objEquipos.pcfModificar()
        MsgBox("Se ha modificado el registro.", MsgBoxStyle.Information, "Equipos")
        ' The grid of frmEquipos is reloaded through its default instance before this dialog
        ' closes, so the new description shows there.
        My.Forms.frmEquipos.plCargarGrid()
        Me.Close()
    End Sub

    Private Sub cmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click
        plModificar()
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        Me.Close()
    End Sub
End Class
