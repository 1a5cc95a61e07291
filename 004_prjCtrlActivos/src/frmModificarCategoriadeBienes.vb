Imports prjNegocios

Partial Friend Class frmModificarCategoriadeBienes
    Inherits frmDescripcionDialogo

    ''' <summary>
    ''' The constructor only sets the captions that mark this use of the shared description dialog.
    ''' </summary>
    Public Sub New()
        Text = "Modificar Categoría"
        Frame1.Text = "Descripción de la Categoría"
    End Sub

    ''' <summary>The Id comes from txtDescripcion.Tag; frmcategoriadebienes reloads its grid when this dialog closes.</summary>
    Public Sub plModificar()
        Dim loCategoria As New cCategoBienes
        ' With an empty description nothing is sent to cCategoBienes, and the dialog waits for a
        ' new entry.
        If txtDescripcion.Text = "" Then
            MsgBox("No indico la descripcion de la categoria", MsgBoxStyle.Exclamation, "Falta Informacion")
            txtDescripcion.Focus()
            Exit Sub
        End If
        ' The Tag becomes the Id through Val, so "4" gives 4 and a Tag without a leading number
        ' gives 0.
        loCategoria.Id = CInt(Val(txtDescripcion.Tag))
        loCategoria.Descripcion = txtDescripcion.Text
        ' No grid is reloaded here. The success message is shown after pcfModificar and the dialog
        ' then closes.
        loCategoria.pcfModificar()
        MsgBox("Se ha modificado el registro.", MsgBoxStyle.Information, "Categoria de Bienes")
        Me.Close()
    End Sub

    Private Sub cmdAceptar_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAceptar.Click
        Call plModificar()
    End Sub

    Private Sub cmdCancelar_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancelar.Click
        Me.Close()
    End Sub
End Class
