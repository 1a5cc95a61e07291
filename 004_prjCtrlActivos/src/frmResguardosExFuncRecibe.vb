''' <summary>
''' Dialog for choosing an official: on load it hands the combo box, a field name and a table name
''' to lfCargarCatalogo; OK copies the selected item into a label on frmResguardosEx and closes with
''' OK, while Cancel closes with Cancel.
''' </summary>
Public Class frmResguardosExFuncRecibe

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click

        ' With nothing selected, the dialog stays open and no DialogResult is set.
        If (cboFuncionarios.SelectedIndex = -1) Then
            Exit Sub
        Else
            ' Writes through the default instance of frmResguardosEx.
            frmResguardosEx.lblFuncRecibe.Text = cboFuncionarios.SelectedItem
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub frmResguardosExFuncRecibe_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lfCargarCatalogo(cboFuncionarios, "funNombre_Usuario", "tblFuncionarios")
    End Sub
End Class
