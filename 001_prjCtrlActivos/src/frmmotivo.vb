Public Class frmmotivo
    ''' <summary>
    ''' Inserted unquoted into the update's where clause, so it must hold the numeric detail id
    ''' before the save button is pressed.
    ''' </summary>
    Public iden As String = ""
    Private Sub tsbNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbNuevo.Click
        ' Needs at least two characters; a single character shows the prompt instead.
        If txtpersona.Text.ToString.Length > 1 Then
            ' Single quotes are doubled so the reason text stays inside its SQL string literal.
            Dim resultado As String = CStr(pfExecQuery("update tbldetalles_guia set motivo_entrada = '" & txtpersona.Text.Replace("'", "''") & "' where iddetalles_guia=" & iden, Nothing))
            frmreportesrefa.entradas()
            Me.Close()
        Else
            MessageBox.Show("Ingrese el nuevo motivo")
        End If
    End Sub

    Private Sub tsbSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub
End Class
