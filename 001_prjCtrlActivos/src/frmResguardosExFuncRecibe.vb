''' <summary>
''' Dialog for picking a name in cboFuncionarios, loaded on startup through lfCargarCatalogoFast
''' with the funNombre_Usuario column of tblFuncionarios; OK copies the chosen text into
''' frmResguardosEx.lblFuncRecibe and returns OK, while Cancel returns Cancel.
''' </summary>
Public Class frmResguardosExFuncRecibe

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' With nothing selected, OK does nothing and the dialog stays open.
        If cboFuncionarios.SelectedIndex <> -1 Then
            Try
                frmResguardosEx.lblFuncRecibe.Text = cboFuncionarios.Text
                Me.DialogResult = System.Windows.Forms.DialogResult.OK
                Me.Close()
            Catch ex As Exception

            End Try
        End If
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub frmResguardosExFuncRecibe_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lfCargarCatalogoFast(cboFuncionarios, "funNombre_Usuario", "tblFuncionarios")
    End Sub
End Class
