' Validates and saves a new color through prjNegocios.cColores, then refreshes the listing form
' and closes.
Option Strict Off
Option Explicit On
Partial Public Class frmColoresAgregar
	Inherits System.Windows.Forms.Form

  Public Sub plGuardar()
    Dim objColor As New prjNegocios.cColores
    ' An empty description stops the save and returns focus to the box.
    If txtDescripcion.Text = "" Then
      MsgBox("No indico la descripcion del color.", MsgBoxStyle.Exclamation, "Falta Informacion")
      txtDescripcion.Focus()
      Exit Sub
    End If

    objColor.Color = txtDescripcion.Text
		'Se puede sobrecargar para guardar
		objColor.Id = CInt(objColor.pcfGuardar())

    If objColor.Id = 0 Then
      MsgBox("Error al guardar el registro.", MsgBoxStyle.Exclamation, "Colores")
    Else
      MsgBox("Exito al guardar el registro.", MsgBoxStyle.Information, "Colores")
      ' Refresh the default frmColores instance so the new color shows in its grid.
      frmColores.plCargarGrid()
      Me.Close()
    End If
  End Sub


    Private Sub cmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click
        plGuardar()
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        Me.Close()
    End Sub

End Class
