''' <summary>
''' Form that lets the user pick a software product, shows its details and adds a licence line for
''' it to a quotation. On load the product list is filled from tbl_softwares. Choosing a product
''' reads its four fields for that id, splits the "@"-joined result, lists the fields and copies the
''' price into txtprecio. The Nuevo button reads the product again and passes the licence text, the
''' txtprecio value and the txtmoneda currency to erpCotizacion.agregar.
''' </summary>
Public Class erplicencia

    Private Sub erplicencia_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call lfCargarCatalogoIDConsulta(txtproducto, "idsoftwares", "dato", "select idsoftwares,Nombre as dato from tbl_softwares")
    End Sub

    Private Sub tsbSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub
    Private Sub txtproducto_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtproducto.SelectedValueChanged
        ' If SelectedValue is Nothing or fewer than four fields come back, the exception is caught
        ' and the list simply stays cleared.
        Try
            ListBox1.Items.Clear()
            Dim datos As String = getdatos("select Nombre,Descripcion,Precio,Moneda from tbl_softwares where idsoftwares=" & txtproducto.SelectedValue.ToString, 4)
            Dim datoA() As String = datos.Split("@")

            ListBox1.Items.Add("Nombre: " & datoA(0))
            ListBox1.Items.Add("Descripcion: " & datoA(1))
            ListBox1.Items.Add("Precio: " & datoA(2))
            ListBox1.Items.Add("Moneda: " & datoA(3))
            txtprecio.Text = datoA(2)

        Catch ex As Exception

        End Try

    End Sub
    Private Sub tsbNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbNuevo.Click
        ' Nothing is added until a currency is entered, and then a product must be selected.
        If txtmoneda.Text.Length > 0 Then
            If txtproducto.SelectedValue Is Nothing Then
                MessageBox.Show("Seleccione el producto")
                Exit Sub
            End If

        Dim datos As String = getdatos("select Nombre,Descripcion,Precio,Moneda from tbl_softwares where idsoftwares=" & txtproducto.SelectedValue.ToString, 4)
        Dim datoA() As String = datos.Split("@")
        ' The renewal type is ANUAL unless RadioButton2 is checked.
        Dim rtp As String = "ANUAL"

            If RadioButton2.Checked = True Then
                rtp = "PERMANENTE"
            End If

        ' The price comes from txtprecio, not from the query, so a price the user has edited is
        ' the one used, for both price arguments.
        erpCotizacion.agregar("1", "Licencia", "NA", "NA", "Licencia para:" & datoA(0) & " de tipo de renovación " & rtp, txtprecio.Text, txtprecio.Text, txtmoneda.Text, "-1", "-1", "1")
        Else
            MessageBox.Show("Seleccione la moneda")
        End If
    End Sub

End Class
