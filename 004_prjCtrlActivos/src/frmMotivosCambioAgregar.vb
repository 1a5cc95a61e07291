Partial Friend Class frmMotivosCambioAgregar
    Inherits frmDescripcionDialogo

    ''' <summary>
    ''' Only the captions are set, marking the shared description dialog as the one that adds a
    ''' change reason.
    ''' </summary>
    Public Sub New()
        Text = "Agregar Motivo de Cambio"
        Frame1.Text = "Descripción del Motivo"
    End Sub

    ''' <summary>A new reason is active; frmMotivosCambioEstado reloads its grid when this dialog closes.</summary>
    Public Sub plGuardar()
        Dim loMotivo As New prjNegocios.cMotivoCambioEstado
        ' An empty description shows a warning, puts focus back in the box and saves nothing.
        If txtDescripcion.Text = "" Then
            MsgBox("No indico la descripcion del motivo", MsgBoxStyle.Exclamation, "Falta Informacion")
            txtDescripcion.Focus()
            Exit Sub
        End If
        loMotivo.Descripcion = txtDescripcion.Text
        loMotivo.Activo = True
        ' A result of 0 from pcfGuardar is taken as failure. The dialog then stays open with the
        ' typed text, so Aceptar can be pressed again.
        If loMotivo.pcfGuardar() = 0 Then
            MsgBox("Error al guardar el registro.", MsgBoxStyle.Exclamation, "Motivos de Cambio de Estado")
        Else
            MsgBox("Exito al guardar el registro.", MsgBoxStyle.Information, "Motivos de Cambio de Estado")
            ' The dialog closes only after a save that returned a non-zero value.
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
