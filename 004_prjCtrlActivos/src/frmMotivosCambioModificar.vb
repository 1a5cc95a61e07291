' Edits one reason for a state change, using the id placed in txtDescripcion.Tag and the text
' filled in by the calling list form. It rejects an empty description and keeps the form open.
' Otherwise it saves through pcfModificar, reports success and closes, and the caller then reloads
' its grid.
Option Strict Off
Option Explicit On

Friend Class frmMotivosCambioModificar
	Inherits System.Windows.Forms.Form
	
	Public Sub plModificar()
		Dim loMotivo As New prjNegocios.cMotivoCambioEstado
		
		If txtDescripcion.Text = "" Then
			MsgBox("No indico la descripcion de la categoria", MsgBoxStyle.Exclamation, "Falta Informacion")
			txtDescripcion.Focus()
			Exit Sub
		End If
		
		With loMotivo
			' Val and then CInt turn the Tag back into the integer id.
			.Id = CInt(Val(txtDescripcion.Tag))
			.Descripcion = txtDescripcion.Text
			' The record is saved as active whatever its previous state.
			.Activo = True
			.pcfModificar()
			MsgBox("Se ha modificado el registro.", MsgBoxStyle.Information, "Motivos de Cambio de Estado")
			
			Me.Close()
		End With
	End Sub
	
	Private Sub cmdAceptar_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAceptar.Click
		Call plModificar()
	End Sub
	
	Private Sub cmdCancelar_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancelar.Click
		Me.Close()
	End Sub
	
End Class
