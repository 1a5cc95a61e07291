''' <summary>
''' Lets the user pick one merchandise or software item, shows its details and price, and adds it as
''' a line through erpCotizacion.agregar. The caller must set tipo before the form loads, and every
''' handler branches on whether it contains "MERCANCIA" or "SOFTWARE". Loading fills the product
''' combo, a selection fills ListBox1 and txtprecio, and tsbNuevo re-reads the row, adds the line
''' and closes the form.
''' </summary>
Public Class erpagregar
    ''' <summary>
    ''' Also shown as the group box title; a null value would fail at the first Contains call.
    ''' </summary>
    Public tipo As String

    Private Sub erpagregar_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        GroupBox1.Text = tipo
        If tipo.Contains("MERCANCIA") Then
            lfCargarCatalogoIDConsulta(txtproducto, "idmercancias", "dato", "select idmercancias,Nombre as dato from tbl_mercancias")
        End If
        If tipo.Contains("SOFTWARE") Then
            lfCargarCatalogoIDConsulta(txtproducto, "idsoftwares", "dato", "select idsoftwares,Nombre as dato from tbl_softwares")
        End If
    End Sub

    Private Sub txtproducto_SelectedValueChanged(sender As Object, e As EventArgs) Handles txtproducto.SelectedValueChanged
        If txtproducto.SelectedValue.ToString.Contains(".") Then Exit Sub
        If tipo.Contains("MERCANCIA") Then
            Try
                ListBox1.Items.Clear()
                ' The query result is split on "@" and read by position in the select's column
                ' order, so a(4) is Precio_venta and a(5) is Moneda.
                Dim a() As String = getdatos("select Nombre,Descripcion,Marca,Modelo,Precio_venta,Moneda from tbl_mercancias where idmercancias=" & txtproducto.SelectedValue.ToString, 6).Split("@"c)
                ListBox1.Items.Add("Nombre: " & a(0))
                ListBox1.Items.Add("Descripcion: " & a(1))
                ListBox1.Items.Add("Precio: " & a(4))
                ListBox1.Items.Add("Moneda: " & a(5))
                txtprecio.Text = a(4)
            Catch ex As Exception
                ' Clears the price on failure so the previous item's price is not left in place.
                txtprecio.Text = ""
                MessageBox.Show("No se pudieron cargar los datos de la mercancia: " & ex.Message)

            End Try
        End If
        If tipo.Contains("SOFTWARE") Then
            Try
                ListBox1.Items.Clear()
                Dim b() As String = getdatos("select Nombre,Descripcion,Precio,Moneda from tbl_softwares where idsoftwares=" & txtproducto.SelectedValue.ToString, 4).Split("@"c)
                ListBox1.Items.Add("Nombre: " & b(0))
                ListBox1.Items.Add("Descripcion: " & b(1))
                ListBox1.Items.Add("Precio: " & b(2))
                ListBox1.Items.Add("Moneda: " & b(3))
                txtprecio.Text = b(2)
            Catch ex As Exception
                txtprecio.Text = ""
                MessageBox.Show("No se pudieron cargar los datos del software: " & ex.Message)

            End Try
        End If
    End Sub


    Private Sub tsbNuevo_Click(sender As Object, e As EventArgs) Handles tsbNuevo.Click
        If tipo.Contains("SOFTWARE") Then
            Dim a() As String = getdatos("select Nombre,Descripcion,Precio,Moneda from tbl_softwares where idsoftwares=" & txtproducto.SelectedValue.ToString, 4).Split("@"c)
            ' Software is always added with quantity "1" and "NA" for brand and model, and the
            ' possibly edited txtprecio is used as both unit price and total.
            erpCotizacion.agregar("1", a(0), "NA", "NA", a(1), txtprecio.Text, txtprecio.Text, a(3), txtproducto.SelectedValue.ToString, "-1", "-1")
        End If
        If tipo.Contains("MERCANCIA") Then
            ' Val gives 0 for blank or non-numeric text, so such quantities are rejected here.
            If Val(txtcantidad.Text) <= 0 Then
                MessageBox.Show("Ingrese nuevamente la cantidad")
                Exit Sub
            End If
            Dim a() As String = getdatos("select Nombre,Descripcion,Marca,Modelo,Precio_venta,Moneda from tbl_mercancias where idmercancias=" & txtproducto.SelectedValue.ToString, 6).Split("@"c)
            Dim total As Double
            ' An unparsable price leaves total at 0; for price "12.5" and quantity "3", total is
            ' 37.5.
            Double.TryParse(a(4), total)
            total *= Val(txtcantidad.Text)
            erpCotizacion.agregar(CStr(Val(txtcantidad.Text)), a(0), a(2), a(3), a(1), a(4), total.ToString, a(5), "-1", txtproducto.SelectedValue.ToString, "-1")
        End If

        ' Software items skip any quantity check before the form closes.
        Me.Close()
    End Sub

    Private Sub tsbSalir_Click(sender As Object, e As EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub
End Class
