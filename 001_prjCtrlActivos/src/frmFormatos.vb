''' <summary>
''' Lets the user view and change eight settings under ControldeActivos/General in the registry:
''' four template paths, the two names and two flags. Load fills the controls, with 'USUARIO
''' ENTREGA' and 'USUARIO AUTORIZA' as the default names; ismx is checked when its value contains
''' '1' (default '1'), and formatosws when its value lacks '0' (default '0'). The four browse
''' buttons share one handler that picks the target box from the sender, starts the dialog at its
''' current path and writes back only on OK. Nothing is stored until Guardar writes all eight back,
''' with the flags as '1' or '0'.
''' </summary>
Public Class frmFormatos
    ' The templates and the names the spare-parts formats print (settings read by the salidas,
    ' mantenimiento and bajas screens).

    Private Sub frmFormatos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        txtpsalas.Text = GetSetting("ControldeActivos", "General", "PSALAS", "")
        txtpmantos.Text = GetSetting("ControldeActivos", "General", "PMANTOS", "")
        txtpbajas.Text = GetSetting("ControldeActivos", "General", "PBAJAS", "")
        txtpsalidas.Text = GetSetting("ControldeActivos", "General", "PlantillaSalidas", "")
        txtentrega.Text = GetSetting("ControldeActivos", "General", "refentrega", "USUARIO ENTREGA")
        txtautoriza.Text = GetSetting("ControldeActivos", "General", "refautoriza", "USUARIO AUTORIZA")
        chkmx.Checked = GetSetting("ControldeActivos", "General", "ismx", "1").Contains("1")
        chkws.Checked = Not GetSetting("ControldeActivos", "General", "formatosws", "0").Contains("0")
    End Sub

    Private Sub btnplantilla_Click(sender As Object, e As EventArgs) Handles btnpsalas.Click, btnpmantos.Click, btnpbajas.Click, btnpsalidas.Click
        Dim caja As TextBox = If(sender Is btnpsalas, txtpsalas, If(sender Is btnpmantos, txtpmantos, If(sender Is btnpbajas, txtpbajas, txtpsalidas)))
        Using dlg As New OpenFileDialog
            dlg.Filter = "Excel|*.xlsx;*.xls|Todos|*.*"
            dlg.FileName = caja.Text
            If dlg.ShowDialog() = DialogResult.OK Then caja.Text = dlg.FileName
        End Using
    End Sub

    Private Sub tsbGuardar_Click(sender As Object, e As EventArgs) Handles tsbGuardar.Click
        SaveSetting("ControldeActivos", "General", "PSALAS", txtpsalas.Text)
        SaveSetting("ControldeActivos", "General", "PMANTOS", txtpmantos.Text)
        SaveSetting("ControldeActivos", "General", "PBAJAS", txtpbajas.Text)
        SaveSetting("ControldeActivos", "General", "PlantillaSalidas", txtpsalidas.Text)
        SaveSetting("ControldeActivos", "General", "refentrega", txtentrega.Text)
        SaveSetting("ControldeActivos", "General", "refautoriza", txtautoriza.Text)
        SaveSetting("ControldeActivos", "General", "ismx", If(chkmx.Checked, "1", "0"))
        SaveSetting("ControldeActivos", "General", "formatosws", If(chkws.Checked, "1", "0"))
        MessageBox.Show("Guardado con éxito")
    End Sub

    Private Sub tsbSalir_Click(sender As Object, e As EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub
End Class
