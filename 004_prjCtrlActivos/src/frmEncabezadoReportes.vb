Option Strict Off
Option Explicit On
Friend Class frmEncabezadoReportes
    Inherits System.Windows.Forms.Form

    Private Sub cmdCancelar_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        Me.Close()
    End Sub

    Private Sub cmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click
        Dim objOrganizacion As prjNegocios.cOrganizacion
        objOrganizacion = New prjNegocios.cOrganizacion
        ' Val returns 0 for an empty or non-numeric Tag, so the caller must put the organization
        ' id in Tag before showing the form.
        objOrganizacion.Id = Val(Me.Tag)
        objOrganizacion.Titulo1 = txtTexto1.Text
        objOrganizacion.Titulo2 = txtTexto2.Text
        objOrganizacion.Titulo3 = txtTexto3.Text
        objOrganizacion.Titulo4 = txtTexto4.Text
        Try
            objOrganizacion.pcfModificar_Titulos()
            MsgBox("Se han guardado los encabezados exitosamente.", MsgBoxStyle.Information, "Encabezado de Reportes")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error en " & Me.ToString())
            ' cmdAceptar carries DialogResult Cancel, so resetting it to None keeps the dialog open.
            Me.DialogResult = System.Windows.Forms.DialogResult.None
            Exit Sub
        End Try
        ' Runs only after a successful save, so typed text is kept when saving fails.
        Me.Close()
    End Sub

End Class
