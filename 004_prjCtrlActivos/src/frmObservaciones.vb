''' <summary>
''' Edits an observation. Opened from frmRecepcionDeResguardo (Tag "frmRecepcionDeResguardo"), the
''' text goes back to that form's lblObservacion and is stored with the audit it saves. Opened from
''' frmauditorias (Tag "frmAuditorias"), lbId holds the audit id and lbId.Tag its observation id,
''' and the text is stored with that audit here.
''' </summary>
Partial Friend Class frmObservaciones
    Inherits System.Windows.Forms.Form

    Private Sub cmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click
        If Me.Tag = "frmRecepcionDeResguardo" Then
            frmRecepcionDeResguardo.lblObservacion.Text = txtObservaciones.Text
        ElseIf Me.Tag = "frmAuditorias" Then
            Dim lclsAud As New prjNegocios.cAuditoria
            lclsAud.Id = Val(lbId.Text)
            lclsAud.pcfBuscar()
            If lclsAud.Id = 0 Then Exit Sub
            lclsAud.Observacion = txtObservaciones.Text
            lclsAud.pcfGuardar()
        End If
        Me.Close()
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        Me.Close()
    End Sub
End Class
