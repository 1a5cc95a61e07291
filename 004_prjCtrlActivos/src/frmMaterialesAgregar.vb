''' <summary>
''' Takes a new material's description and saves it through the business object. After a successful
''' save it refreshes the list on frmMateriales and closes; otherwise it stays open.
''' </summary>
Public Class frmMaterialesAgregar

    Public Sub plGuardar()
        Dim objMateriales As New prjNegocios.cMateriales

        'Valida
        If txtDescripcion.Text = "" Then
            MsgBox("No indico la descripcion del material.", MsgBoxStyle.Exclamation, "Falta Informacion")
            txtDescripcion.Focus()
            Exit Sub
        End If

        objMateriales.Material = txtDescripcion.Text
        objMateriales.Id = objMateriales.pcfGuardar
        ' The result of pcfGuardar becomes the Id, and 0 counts as a failed save, which leaves the
        ' dialog open for another try.
        If objMateriales.Id = 0 Then
            MsgBox("Error al guardar el registro.", MsgBoxStyle.Exclamation, "Materiales")
        Else
            MsgBox("Exito al guardar el registro.", MsgBoxStyle.Information, "Materiales")
            frmMateriales.plCargarGrid()
            Me.Close()
        End If
    End Sub

    Private Sub cmdAceptar_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAceptar.Click
        plGuardar()
    End Sub

    Private Sub cmdCancelar_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancelar.Click
        Close()
    End Sub
End Class
