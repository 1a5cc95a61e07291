Public Class erpadicionales
    ' An additional line of the quotation that no catalog holds (service, freight, ...): it goes to
    ' erpCotizacion's grid with brand and model "NA" and no catalog ids.

    Private Sub tsbNuevo_Click(sender As Object, e As EventArgs) Handles tsbNuevo.Click
        If txtnombre.Text.Trim.Length = 0 OrElse Val(txtcantidad.Text) <= 0 OrElse txtmoneda.Text.Length = 0 Then
            MessageBox.Show("Ingrese el concepto, la cantidad y la moneda")
            Exit Sub
        End If
        Dim precio As Double
        Double.TryParse(txtprecio.Text, precio)
        erpCotizacion.agregar(CStr(Val(txtcantidad.Text)), txtnombre.Text.Trim, "NA", "NA", txtdescripcion.Text.Trim, txtprecio.Text, (precio * Val(txtcantidad.Text)).ToString, txtmoneda.Text, "-1", "-1", "-1")
        Me.Close()
    End Sub

    Private Sub tsbSalir_Click(sender As Object, e As EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub
End Class
