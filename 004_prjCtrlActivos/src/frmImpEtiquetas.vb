''' <summary>
''' Loads the label printer, barcode label size in millimetres and label count from the
''' ControldeActivos/General settings when the form opens, and saves them back when Aceptar is
''' clicked.
''' </summary>
Friend Class frmImpEtiquetas
    Inherits System.Windows.Forms.Form

    Private Sub frmImpEtiquetas_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer
        Dim i1 As Integer
        Dim s As String

        For i = 0 To Printing.PrinterSettings.InstalledPrinters.Count - 1
            cboImpresora.Items.Add(Printing.PrinterSettings.InstalledPrinters.Item(i))
        Next
        s = GetSetting("ControldeActivos", "General", "DefaultPRT")
        ' Selects the installed printer whose name matches the saved one; if none matches, as when
        ' nothing was saved, no printer is selected.
        For i1 = 0 To cboImpresora.Items.Count - 1
            If s = cboImpresora.Items.Item(i1) Then
                cboImpresora.SelectedItem = cboImpresora.Items.Item(i1)
            End If
        Next
        txtMilimetros.Text = GetSetting("ControldeActivos", "General", "MedidaEtiCodBar")
        txtNoEtiquetas.Text = GetSetting("ControldeActivos", "General", "NoEtiquetas")
    End Sub


    Private Sub cmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click
        ' Saves the printer only when one is selected, so an empty choice keeps the previous
        ' default.
        If Not cboImpresora.SelectedItem = Nothing Then
            SaveSetting("ControldeActivos", "General", "DefaultPRT", cboImpresora.SelectedItem)
        End If

        SaveSetting("ControldeActivos", "General", "MedidaEtiCodBar", txtMilimetros.Text)
        SaveSetting("ControldeActivos", "General", "NoEtiquetas", txtNoEtiquetas.Text)
    End Sub

End Class
