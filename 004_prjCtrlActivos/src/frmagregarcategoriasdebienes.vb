Imports prjNegocios

Partial Friend Class frmagregarcategoriasdebienes
    Inherits frmDescripcionDialogo

    ''' <summary>
    ''' The constructor sets the captions that turn the shared description dialog into the one that
    ''' adds categories.
    ''' </summary>
    Public Sub New()
        Text = "Agregar Categoría"
        Frame1.Text = "Descripción de la Categoría"
    End Sub

    ''' <summary>A zero Id from pcfGuardar counts as a failure and keeps the dialog open.</summary>
    Public Sub plGuardar()
        Dim loCategoria As New cCategoBienes
        ' An empty description stops the save with a warning, and focus goes back to the box so it
        ' can be filled in.
        If txtDescripcion.Text = "" Then
            MsgBox("No indico la descripcion de la categoria", MsgBoxStyle.Exclamation, "Falta Informacion")
            txtDescripcion.Focus()
            Exit Sub
        End If
        loCategoria.Descripcion = txtDescripcion.Text
        ' The Id returned by pcfGuardar is stored on loCategoria, and the test below reads it from
        ' there.
        loCategoria.Id = loCategoria.pcfGuardar()
        If loCategoria.Id = 0 Then
            MsgBox("Error al guardar el registro.", MsgBoxStyle.Exclamation, "Categoria de Bienes")
        Else
            MsgBox("Exito al guardar el registro.", MsgBoxStyle.Information, "Categoria de Bienes")
            ' The dialog closes only after a save that returned a non-zero Id. Otherwise it stays
            ' open with the typed text.
            Me.Close()
        End If
    End Sub

    Private Sub cmdAceptar_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAceptar.Click
        Call plGuardar()
    End Sub

    Private Sub cmdCancelar_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancelar.Click
        Me.Close()
    End Sub
End Class
