Imports System.Data.SqlClient
Imports System.Reflection

''' <summary>Planificación de Recursos: the erp* screens, opened through the main window's (hidden) items.</summary>
Public Class ErpTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit creates a new instance of the class for each test and disposes it afterwards. Each
    ''' test therefore ends by closing the main window and waiting, with a limit of 5, until no form
    ''' is open. The next test then logs in again through Abrir or Sesion.Entrar.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Forms.frmPrincipalEx.Close()
        Ui.WaitUntil(Function() Application.OpenForms.Count = 0, 5)
    End Sub

    ''' <summary>A control or menu item of a form by its name (designer members are Friend).</summary>
    Private Shared Function C(f As Form, nombre As String) As Object
        ' VB exposes the controls a designer declares WithEvents as properties, so the member is
        ' read by reflection, non-public ones included. A misspelt name finds no property, and the
        ' GetValue call then fails. The result is Object, so callers use late binding for
        ' PerformClick and Text.
        Return f.GetType().GetProperty(nombre, BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic).GetValue(f)
    End Function

    Private Shared Function Nuevo() As String
        ' The key is "T" followed by the first eight hex digits of a new GUID in uppercase, for
        ' example "T3F9A0C21". Names built from it are unique across runs, so each test's SQL
        ' lookups find only the rows that test made.
        Return "T" & Guid.NewGuid.ToString("N").Substring(0, 8).ToUpper
    End Function

    ''' <summary>Opens the screen from the main window's item (or the form that holds it) and returns it.</summary>
    Private Shared Function Abrir(Of T As Form)(item As String, Optional desde As Form = Nothing) As T
        ' When a parent form is given, the item is looked up on it. Otherwise the main window is
        ' used if it is already shown, or else the form Sesion.Entrar returns, which logs in for
        ' the first screen of a test. The item must be a ToolStripItem, or DirectCast throws.
        DirectCast(C(If(desde, If(Forms.frmPrincipalEx.Visible, Forms.frmPrincipalEx, Sesion.Entrar())), item), ToolStripItem).PerformClick()
        ' The click may show the form later, so the wait polls until a form of type T exists and
        ' is visible, and only then returns it.
        Ui.WaitUntil(Function() Ui.Find(Of T)() IsNot Nothing AndAlso Ui.Find(Of T)().Visible)
        Return Ui.Find(Of T)()
    End Function

    ''' <summary>Puts the grid's current row on the row whose column holds the value.</summary>
    Private Shared Sub Fila(f As Form, columna As String, valor As String)
        Dim grid = DirectCast(C(f, "Grid"), DataGridView)
        ' First throws when no row holds the value, so an entry that was never saved fails here.
        ' Setting CurrentCell moves the selection, which the screens' Modificar and Eliminar then
        ' act on.
        grid.CurrentCell = grid.Rows.Cast(Of DataGridViewRow).First(Function(x) CStr(x.Cells(columna).Value) = valor).Cells(columna)
    End Sub

    ''' <summary>Adds an entry through Nuevo/Guardar, renames it through Modificar/Guardar and deletes it, checking the table.</summary>
    Private Shared Sub Catalogo(Of T As Form)(f As T, tabla As String, columna As String, llenar As Action(Of T))
        ' The test uses two distinct keys: the entry is created as nombre and renamed to otro, so
        ' each count can tell the old name from the new one.
        Dim nombre = Nuevo(), otro = Nuevo()
        Dim cuenta = Function(n As String) CInt(Db($"SELECT COUNT(*) FROM {tabla} WHERE {columna} = '{n}'"))
        ' Nuevo comes before llenar, so the caller's extra fields land on the blank entry.
        ' Examples are the lot check for merchandise types and a phone for delivery companies.
        C(f, "tsbNuevo").PerformClick()
        llenar(f)
        ' The name is typed in lowercase while the counts look for the uppercase key.
        C(f, "txtNombre").Text = nombre.ToLower
        C(f, "tsbGuardar").PerformClick()
        ' Exactly one row with the new name shows that a single Guardar inserted the entry once.
        Assert.Equal(1, cuenta(nombre))
        Fila(f, columna, nombre)
        C(f, "tsbModificar").PerformClick()
        C(f, "txtNombre").Text = otro
        C(f, "tsbGuardar").PerformClick()
        ' After the rename, the old name counts 0 and the new name counts 1. This shows the second
        ' Guardar changed the same row instead of adding another.
        Assert.Equal({0, 1}, {cuenta(nombre), cuenta(otro)})
        Fila(f, columna, otro)
        ' Eliminar acts on the current row, so Fila first selects the renamed entry. A count of 0
        ' afterwards shows that this row was removed.
        C(f, "tsbEliminar").PerformClick()
        Assert.Equal(0, cuenta(otro))
        f.Close()
    End Sub

    ''' <summary>A customer of a new giro, by SQL; returns its id.</summary>
    Private Shared Function NuevoCliente(k As String) As Integer
        ' The OUTPUT clause makes the INSERT return the new identity. Db hands it back as the giro
        ' id for the customer's idgiro.
        Dim giro = Db($"INSERT INTO tbl_giros (Giro) OUTPUT inserted.idgiros VALUES ('G{k}')")
        ' Every text field is built from k with an N, R or RFC prefix, so later tests can find the
        ' customer and read those values back, for example RFC plus k on the quotation PDF.
        Return CInt(Db($"INSERT INTO tbl_clientes (Nombre_Comercial, Nombre, Razon, RFC, idgiro, Estado_cliente) OUTPUT inserted.idclientes VALUES ('{k}', 'N{k}', 'R{k}', 'RFC{k}', {giro}, 'CLIENTE')"))
    End Function

    ''' <summary>A project of the customer, by SQL; returns its id.</summary>
    Private Shared Function NuevoProyecto(k As String, cliente As Integer) As Integer
        ' The project is given user 1, state PLATICAS and importance ALTA. Its name is P plus k,
        ' which the screens and the PDF show.
        Return CInt(Db($"INSERT INTO tbl_proyectos (idcliente, iduser, Nombre, Descripcion, Fecha_Alta, Estado, importancia) OUTPUT inserted.idproyectos VALUES ({cliente}, 1, 'P{k}', 'D{k}', GETDATE(), 'PLATICAS', 'ALTA')"))
    End Function

    ''' <summary>A quotation's folio of two lines for the project's contact, by SQL; returns the folio.</summary>
    Private Shared Function NuevaCotizacion(k As String, proyecto As Integer, contacto As Object) As Integer
        ' The folio is one more than the largest stored. If the table is empty and MAX comes back
        ' as DBNull, its text is empty, Val gives 0 and the folio is 1. Two calls in a row give
        ' consecutive folios.
        Dim folio = CInt(Val(Db("SELECT MAX(folio) FROM tbl_cotizaciones").ToString) + 1)
        ' Each of the two lines is 1 unit at 10 MXN, with PrecioTotal 10 and estado 0. A folio
        ' therefore totals 20, and the history test expects 23.2 on the PDF, which is 1.16 × 20.
        For Each n In {"LECTOR", "ANTENA"}
            Db("INSERT INTO tbl_cotizaciones (Nombre, Marca, Modelo, Descripcion, idsoftware, idproducto, idlicencia, estado, cantidad, PrecioUnitario, moneda, PrecioTotal, Cambio, idproyecto, folio, fecha, idcontacto) " &
                 $"VALUES ('{n} {k}', 'ACME', 'R1', 'RFID', -1, -1, -1, 0, 1, 10, 'MXN', 10, '20', {proyecto}, {folio}, GETDATE(), {contacto})")
        Next
        Return folio
    End Function

    ''' <summary>The text of a folio's PDF the program wrote; the folder is the one the folio screens create on first use.</summary>
    Private Shared Function TextoPdf(folio As Object) As String
        ' The file name is the folio followed by "_0", in the folder the screens print to.
        Dim ruta = $"C:/ControlActivos/Folios/Folios-{folio}_0.pdf"
        ' The -layout flag keeps columns aligned, and "-" sends the text to standard output, which
        ' is read to its end. That is why the assertions can match runs of spaces such as "Total
        ' $ 1392 MXN".
        Return Process.Start(New ProcessStartInfo("pdftotext", $"-layout ""{ruta}"" -") With {.UseShellExecute = False, .RedirectStandardOutput = True}).StandardOutput.ReadToEnd()
    End Function

    Private Shared Sub Folios()
        ' The folder path is joined under the directory named by ACTIVOS_DATA and created, with
        ' any missing parents. Tests call this before any screen opens.
        My.Computer.FileSystem.CreateDirectory(IO.Path.Combine(Environment.GetEnvironmentVariable("ACTIVOS_DATA"), "C:/ControlActivos/Folios"))
    End Sub

    <Fact>
    Public Sub Giros()
        Using ui As New Ui
            ' The giros screen gets no extra field, so llenar does nothing.
            Catalogo(Abrir(Of erpgiros)("GirosToolStripMenuItem"), "tbl_giros", "Giro", Sub(f) Return)
        End Using
    End Sub

    <Fact>
    Public Sub TiposDeMercancia()
        Using ui As New Ui
            ' Each new type is marked as a lot before it is saved.
            Catalogo(Abrir(Of erptipomercancia)("TiposDeMercancíasToolStripMenuItem"), "tbl_tiposmcia", "Tipo", Sub(f) f.eslote.Checked = True)
        End Using
    End Sub

    <Fact>
    Public Sub EmpresasDeEntrega()
        ' no item of the main window opens this screen: it is shown as the program's default instance
        Using ui As New Ui
            ' The default instance is shown directly rather than through Abrir, so the test logs
            ' in first.
            Sesion.Entrar()
            Forms.erpempresasentrega.Show()
            Catalogo(Forms.erpempresasentrega, "tbl_empresasentrega", "Nombre_Empresa_Entrega", Sub(f) f.txtTelefono.Text = "555")
        End Using
    End Sub

    <Fact>
    Public Sub EmpresasDeEntregaBuscaUnCorchete()
        Using ui As New Ui
            Sesion.Entrar()
            Dim k = Nuevo()
            ' The name starts with "[", and the search must treat that bracket as plain text. The
            ' key makes the row unique.
            Db($"INSERT INTO tbl_empresasentrega (Nombre_Empresa_Entrega) VALUES ('[{k}')")
            Dim f = Forms.erpempresasentrega
            f.Show()
            f.txtbus.Text = "[" & k
            f.cmdBusquedaNext.PerformClick()
            ' A grid that allows adding ends with a blank new row, so that row is left out and
            ' only data rows are counted.
            Assert.Equal(1, f.Grid.Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow))
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub Clientes()
        ' The giro is made by SQL so that the combo can select it by its id.
        Dim k = Nuevo(), giro = Db($"INSERT INTO tbl_giros (Giro) OUTPUT inserted.idgiros VALUES ('G{k}')")
        Dim campo = Function(col As String) Db($"SELECT {col} FROM tbl_clientes WHERE Nombre = 'N{k}'")
        Using ui As New Ui
            Dim f = Abrir(Of erpclientes)("ToolStripMenuItem13")
            f.tsbNuevo.PerformClick()
            f.txtNombre.Text = "n" & k
            f.txtNombreComercial.Text = k
            f.txtrfc.Text = "rfc"
            f.txtgiro.SelectedValue = giro
            f.txtestadocliente.SelectedIndex = 0
            f.txtpais.Text = "México"
            f.tsbGuardar.PerformClick()
            ' .NET string equality is exact, so this shows the save uppercased the RFC and the
            ' country ("rfc" becomes RFC, "México" becomes MÉXICO). It also shows that index 0 of
            ' the state list stores PROSPECTO.
            Assert.Equal($"{k}|RFC|MÉXICO|PROSPECTO|{giro}", campo("Nombre_Comercial + '|' + RFC + '|' + Pais + '|' + Estado_cliente + '|' + CAST(idgiro AS varchar)"))
            Fila(f, "Nombre", "N" & k)
            f.tsbModificar.PerformClick()
            ' Index 1 of the state list stores CLIENTE, which is read back next.
            f.txtestadocliente.SelectedIndex = 1
            f.tsbGuardar.PerformClick()
            Assert.Equal("CLIENTE", campo("Estado_cliente"))
            Fila(f, "Nombre", "N" & k)
            f.tsbEliminar.PerformClick()
            ' Once no row matches, the lookup is expected to give Nothing.
            Assert.Null(campo("idclientes"))
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub Contactos()
        ' The screen's contact goes to customer id. Customer otro holds a contact inserted by SQL
        ' with a mail address of its own, so later saves can be checked against it.
        Dim k = Nuevo(), id = NuevoCliente(k), otro = NuevoCliente(k & "B")
        Dim campo = Function(col As String) Db($"SELECT {col} FROM tbl_contactos WHERE idcliente = {id}")
        Db($"INSERT INTO tbl_contactos (idcliente, Nombre, Celular, Telefono, Extension, Correo, Empresa, Puesto, Rol_contacto) VALUES ({otro}, 'LUIS {k}', '', '', '', 'luis@x.mx', '', '', '')")
        Using ui As New Ui
            Dim f = Abrir(Of erpContactos)("ToolStripMenuItem14")
            f.tsbNuevo.PerformClick()
            f.txtclientes.SelectedValue = id
            f.txtnombre.Text = "Ana " & k
            f.txtcorreo.Text = "ana@x.mx"
            f.txttelefono.Text = "555"
            f.tsbGuardar.PerformClick()
            ' Empresa was never typed, yet it comes back as k, the chosen customer's
            ' Nombre_Comercial. Name and mail come back uppercased.
            Assert.Equal($"ANA {k}|ANA@X.MX|555|{k}", campo("Nombre + '|' + Correo + '|' + Telefono + '|' + Empresa"))
            Fila(f, "Nombre_Contacto", "ANA " & k)
            f.tsbModificar.PerformClick()
            f.txtpuesto.Text = "compras"
            f.tsbGuardar.PerformClick()
            Assert.Equal("COMPRAS", campo("Puesto"))
            Fila(f, "Nombre_Contacto", "ANA " & k)
            f.tsbEliminar.PerformClick()
            Assert.Null(campo("idcontactos"))
            ' a save keeps the chosen contact's own mail, and Cancelar ends Modificar, so Nuevo adds a contact
            Fila(f, "Nombre_Contacto", "LUIS " & k)
            f.tsbModificar.PerformClick()
            f.txtpuesto.Text = "ventas"
            f.tsbGuardar.PerformClick()
            Assert.Equal("LUIS@X.MX", Db($"SELECT Correo FROM tbl_contactos WHERE idcliente = {otro}"))
            Fila(f, "Nombre_Contacto", "LUIS " & k)
            f.tsbModificar.PerformClick()
            ' Cancelar right after Modificar saves nothing.
            f.tsbCancelar.PerformClick()
            f.tsbNuevo.PerformClick()
            f.txtclientes.SelectedValue = otro
            f.txtnombre.Text = "Eva " & k
            f.tsbGuardar.PerformClick()
            ' Two rows for customer otro, Luis and Eva, show that this Guardar inserted a contact
            ' rather than overwriting Luis.
            Assert.Equal(2, CInt(Db($"SELECT COUNT(*) FROM tbl_contactos WHERE idcliente = {otro}")))
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub Direcciones()
        Dim k = Nuevo(), id = NuevoCliente(k)
        Dim campo = Function(col As String) Db($"SELECT {col} FROM tbl_Direcciones WHERE idcliente = {id}")
        Using ui As New Ui
            Dim f = Abrir(Of erpDirecciones)("ToolStripMenuItem15")
            ' On this screen the customer is chosen before Nuevo. The address is then found by
            ' that customer's id.
            f.txtclientes.SelectedValue = id
            f.tsbNuevo.PerformClick()
            f.txtdescripcion.Text = "planta " & k
            f.txtdireccion.Text = "calle " & k
            f.txtcp.Text = "64000"
            f.tsbGuardar.PerformClick()
            ' Descripción and address are stored in uppercase, while the postal code stays as
            ' typed.
            Assert.Equal($"PLANTA {k}|CALLE {k}|64000", campo("Descripcion + '|' + Direccion + '|' + CP"))
            Fila(f, "Descripcion", "PLANTA " & k)
            f.tsbModificar.PerformClick()
            f.txtcp.Text = "64100"
            f.tsbGuardar.PerformClick()
            Assert.Equal("64100", campo("CP"))
            Fila(f, "Descripcion", "PLANTA " & k)
            f.tsbEliminar.PerformClick()
            Assert.Null(campo("idDirecciones"))
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub Softwares()
        Dim k = Nuevo()
        Dim campo = Function(col As String) Db($"SELECT {col} FROM tbl_softwares WHERE Nombre = '{k}'")
        Using ui As New Ui
            Dim f = Abrir(Of erpSoftwares)("ToolStripMenuItem19")
            f.tsbNuevo.PerformClick()
            f.txtNombre.Text = k
            f.txtdescripcion.Text = "erp"
            ' The price is typed with a comma and is expected back as 100.5. Index 1 of the
            ' currency list stores USD.
            f.txtprecio.Text = "100,5"
            f.txtmoneda.SelectedIndex = 1
            f.tsbGuardar.PerformClick()
            Assert.Equal("ERP|100.5|USD", campo("Descripcion + '|' + CAST(Precio AS varchar) + '|' + moneda"))
            Fila(f, "Nombre", k)
            f.tsbModificar.PerformClick()
            f.txtprecio.Text = "120"
            f.txtdescripcion.Text = "erp web"
            f.tsbGuardar.PerformClick()
            ' Precio is compared as a Decimal, so the scale the column stores does not affect the
            ' check.
            Assert.Equal(120D, CDec(campo("Precio")))
            Assert.Equal("ERP WEB", campo("Descripcion"))
            Fila(f, "Nombre", k)
            f.tsbEliminar.PerformClick()
            Assert.Null(campo("idsoftwares"))
            f.Close()
        End Using
    End Sub

    ''' <summary>A product of a lot type gets a component (a product of a raw-material type) through erpComponentes.</summary>
    <Fact>
    Public Sub MercanciasYComponentes()
        Dim k = Nuevo()
        ' Two types are made by SQL: L is a lot type with ismp 0 for the product, and M is a lot
        ' type with ismp 1 for the raw-material component.
        Dim lote = Db($"INSERT INTO tbl_tiposmcia (Tipo, islote, ismp, VentaDirecta, Fabricacion, istag) OUTPUT inserted.idtiposmcia VALUES ('L{k}', 1, 0, 0, 0, 0)")
        Dim mp = Db($"INSERT INTO tbl_tiposmcia (Tipo, islote, ismp, VentaDirecta, Fabricacion, istag) OUTPUT inserted.idtiposmcia VALUES ('M{k}', 1, 1, 0, 0, 0)")
        ' The component is a product of type M with quantity 9, inserted with no Descripcion. Its
        ' id comp is checked later in the components table.
        Dim comp = Db($"INSERT INTO tbl_mercancias (Nombre, Marca, Modelo, Cantidad, idtipomcia, Precio_Compra, Precio_Venta, Moneda) OUTPUT inserted.idmercancias VALUES ('C{k}', 'M', 'C{k}', 9, {mp}, 1, 2, 'MXN')")
        Dim campo = Function(col As String) Db($"SELECT {col} FROM tbl_mercancias WHERE Nombre = '{k}'")
        Using ui As New Ui
            Dim f = Abrir(Of erpMercancias)("ToolStripMenuItem18")
            f.tsbNuevo.PerformClick()
            f.txtNombre.Text = k
            f.txtmarca.Text = "ACME"
            f.txtmodelo.Text = "X" & k
            f.txtcantidad.Text = "5"
            f.txttipo.SelectedValue = lote
            f.txtmoneda.SelectedIndex = 0
            f.txtpreciocompra.Text = "10"
            f.txtprecioventa.Text = "12.5"
            f.tsbGuardar.PerformClick()
            ' Quantity 5 and currency index 0 (MXN) come back as entered.
            Assert.Equal("ACME|5|MXN", campo("Marca + '|' + CAST(Cantidad AS varchar) + '|' + Moneda"))
            Assert.Equal(12.5D, CDec(campo("Precio_Venta")))
            Fila(f, "Nombre", k)
            f.tsbModificar.PerformClick()
            f.txtprecioventa.Text = "15"
            f.tsbGuardar.PerformClick()
            Assert.Equal(15D, CDec(campo("Precio_Venta")))
            ' the component, stored without a description, is the product a save then changes
            Fila(f, "Nombre", "C" & k)
            f.tsbModificar.PerformClick()
            f.txtprecioventa.Text = "3"
            f.tsbGuardar.PerformClick()
            ' The component now has a sale price of 3 while the product keeps 15, so the save
            ' changed only the selected row.
            Assert.Equal({3D, 15D}, {CDec(Db($"SELECT Precio_Venta FROM tbl_mercancias WHERE idmercancias = {comp}")), CDec(campo("Precio_Venta"))})
            Fila(f, "Nombre", k)
            ' The components screen opens from the products form's ToolStripButton1 while the
            ' product is selected.
            Dim c = Abrir(Of erpComponentes)("ToolStripButton1", f)
            c.tsbNuevo.PerformClick()
            ' The component is chosen by typing its name.
            c.txtcomponente.Text = "C" & k
            c.txtcantidad.Text = "2"
            c.tsbGuardar.PerformClick()
            ' The link row must hold quantity 2, with comp as the component and the product, found
            ' by its name, as the master.
            Assert.Equal(2, CInt(Db($"SELECT cantidad FROM tbl_componentes WHERE idmercancia_comp = {comp} AND idmercancia_master = {campo("idmercancias")}")))
            Assert.Equal({"C" & k}, c.Grid.Rows.Cast(Of DataGridViewRow).Where(Function(x) Not x.IsNewRow).Select(Function(x) CStr(x.Cells("Nombre").Value)))
            c.Close()
            ' The product is still the current row, so Eliminar removes it, which the null check
            ' confirms.
            f.tsbEliminar.PerformClick()
            Assert.Null(campo("idmercancias"))
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub Viaticos()
        ' sinProyectos has no projects and is used to make the first save fail. otroCliente and
        ' otroProyecto go to a second trip, so the later unchanged edit can show the first trip
        ' does not take these values.
        Dim k = Nuevo(), cliente = NuevoCliente(k), proyecto = NuevoProyecto(k, cliente), sinProyectos = NuevoCliente(Nuevo())
        Dim otroCliente = NuevoCliente(Nuevo()), otroProyecto = NuevoProyecto(k, otroCliente)
        Dim campo = Function(col As String) Db($"SELECT {col} FROM tbl_viaticos WHERE Descripcion_viaticos = 'VIAJE {k}'")
        Using ui As New Ui
            Dim f = Abrir(Of erpViaticos)("ToolStripMenuItem8")
            f.tsbNuevo.PerformClick()
            f.txtdinero.Text = "500"
            f.txtdescripcion.Text = "viaje " & k
            ' a customer with no projects leaves no project to save with: the save asks for one
            f.txtcliente.SelectedValue = sinProyectos
            f.txtusuario.SelectedValue = 1
            f.tsbGuardar.PerformClick()
            ' ui.Messages collects the messages shown in the block. Exactly this one, and no row
            ' stored, means the save stopped at its check.
            Assert.Equal({"Seleccione el cliente, el proyecto y el usuario"}, ui.Messages)
            Assert.Null(campo("idviaticos"))
            f.txtcliente.SelectedValue = cliente
            f.txtproyecto.SelectedValue = proyecto
            f.isproyecto.Checked = True
            f.txtusuario.SelectedValue = 1
            f.tsbGuardar.PerformClick()
            ' The amount, the customer, the project and user 1 are stored as chosen.
            Assert.Equal($"500|{cliente}|{proyecto}|1", campo("CAST(Asignado AS varchar) + '|' + CAST(idcliente AS varchar) + '|' + CAST(idproyecto AS varchar) + '|' + CAST(idusuario AS varchar)"))
            Fila(f, "Descripcion_viaticos", "VIAJE " & k)
            f.tsbModificar.PerformClick()
            f.txtdinero.Text = "650"
            f.tsbGuardar.PerformClick()
            Assert.Equal("650", CStr(campo("Asignado")))
            ' an amount with a thousands separator is stored as its number, on an edit and on a new trip
            Fila(f, "Descripcion_viaticos", "VIAJE " & k)
            f.tsbModificar.PerformClick()
            ' "1,500" typed on an edit must be stored as 1500.
            f.txtdinero.Text = "1,500"
            f.tsbGuardar.PerformClick()
            Assert.Equal("1500", CStr(campo("Asignado")))
            f.tsbNuevo.PerformClick()
            f.txtdinero.Text = "2,500"
            f.txtdescripcion.Text = "otro " & k
            f.txtcliente.SelectedValue = otroCliente
            f.txtproyecto.SelectedValue = otroProyecto
            f.txtusuario.SelectedValue = 1
            f.tsbGuardar.PerformClick()
            ' The second trip is found by its own description, OTRO plus k.
            Assert.Equal("2500", CStr(Db($"SELECT Asignado FROM tbl_viaticos WHERE Descripcion_viaticos = 'OTRO {k}'")))
            ' an edit saved unchanged keeps the trip's amount, customer, project and user, not those of the trip saved before
            Fila(f, "Descripcion_viaticos", "VIAJE " & k)
            f.tsbModificar.PerformClick()
            f.tsbGuardar.PerformClick()
            Assert.Equal($"1500|{cliente}|{proyecto}|1", campo("Asignado + '|' + CAST(idcliente AS varchar) + '|' + CAST(idproyecto AS varchar) + '|' + CAST(idusuario AS varchar)"))
            ' a contact with the trip's id stays: the delete takes the trip alone
            Dim id = campo("idviaticos")
            ' IDENTITY_INSERT allows an explicit idcontactos. The INSERT runs only when no contact
            ' already has that id, so either way a contact sharing the trip's id exists.
            Db($"SET IDENTITY_INSERT tbl_contactos ON; INSERT INTO tbl_contactos (idcontactos, idcliente, Nombre) SELECT {id}, {cliente}, 'C{k}' WHERE NOT EXISTS (SELECT * FROM tbl_contactos WHERE idcontactos = {id})")
            ' The contact count is taken before the delete so the two counts can be compared.
            Dim contactos = Db($"SELECT COUNT(*) FROM tbl_contactos")
            Fila(f, "Descripcion_viaticos", "VIAJE " & k)
            f.tsbEliminar.PerformClick()
            ' After Eliminar, the trip lookup gives Nothing and the contact count equals the count
            ' taken before.
            Assert.Equal({Nothing, contactos}, {campo("idviaticos"), Db($"SELECT COUNT(*) FROM tbl_contactos")})
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub Proyectos()
        Dim k = Nuevo(), cliente = NuevoCliente(k)
        Dim campo = Function(col As String) Db($"SELECT {col} FROM tbl_proyectos WHERE idcliente = {cliente}")
        Using ui As New Ui
            Dim f = Abrir(Of erpProyectos)("ToolStripMenuItem23")
            ' The customer is chosen before Nuevo, and the new project is found by that customer's
            ' id.
            f.txtclientes.SelectedValue = cliente
            f.tsbNuevo.PerformClick()
            f.txtNombre.Text = "obra " & k
            f.txtDescripcion.Text = "red"
            f.txtestado.SelectedIndex = 1
            f.txtimportancia.SelectedIndex = 2
            f.tsbGuardar.PerformClick()
            ' Index 1 of the state list stores PLATICAS and index 2 of the importance list stores
            ' ALTA. The project is recorded for user 1.
            Assert.Equal($"OBRA {k}|RED|PLATICAS|ALTA|1", campo("Nombre + '|' + Descripcion + '|' + Estado + '|' + importancia + '|' + CAST(iduser AS varchar)"))
            Fila(f, "Nombre_Proyecto", "OBRA " & k)
            f.tsbModificar.PerformClick()
            ' Index 2 of the state list stores COTIZADO.
            f.txtestado.SelectedIndex = 2
            f.tsbGuardar.PerformClick()
            Assert.Equal("COTIZADO", campo("Estado"))
            Fila(f, "Nombre_Proyecto", "OBRA " & k)
            f.tsbEliminar.PerformClick()
            Assert.Null(campo("idproyectos"))
            f.Close()
        End Using
    End Sub

    ''' <summary>A quotation of a product and a software for a project's contact: its lines, totals and PDF.</summary>
    <Fact>
    Public Sub CotizacionConDosProductos()
        Dim k = Nuevo(), cliente = NuevoCliente(k), proyecto = NuevoProyecto(k, cliente)
        Dim contacto = Db($"INSERT INTO tbl_contactos (idcliente, Nombre, Telefono, Correo) OUTPUT inserted.idcontactos VALUES ({cliente}, 'ANA {k}', '555', 'ana@x.mx')")
        Dim tipo = Db($"INSERT INTO tbl_tiposmcia (Tipo, islote, ismp) OUTPUT inserted.idtiposmcia VALUES ('L{k}', 1, 0)")
        Dim merc = Db($"INSERT INTO tbl_mercancias (Nombre, Descripcion, Marca, Modelo, idtipomcia, Precio_Venta, Moneda) OUTPUT inserted.idmercancias VALUES ('LECTOR {k}', 'RFID', 'ACME', 'R1', {tipo}, 100, 'MXN')")
        ' The product costs 100 MXN and the software 50 USD, so the exchange rate matters for the
        ' total.
        Dim soft = Db($"INSERT INTO tbl_softwares (Nombre, Descripcion, Precio, moneda) OUTPUT inserted.idsoftwares VALUES ('SISTEMA {k}', 'ACTIVOS', 50, 'USD')")
        Folios()
        Using ui As New Ui
            Dim f = Abrir(Of erpCotizacion)("ToolStripMenuItem24")
            f.txtclientes.SelectedValue = cliente
            f.txtproyectos.SelectedValue = proyecto
            ' This combo takes the contact's id, which the saved lines keep as idcontacto.
            f.txtusuarios.SelectedValue = contacto
            ' The form's tsbModificar opens erpagregar for the product line, and later
            ' ToolStripButton1 opens it for the software line.
            Dim a = Abrir(Of erpagregar)("tsbModificar", f)
            a.txtproducto.SelectedValue = merc
            a.txtcantidad.Text = "2"
            a.tsbNuevo.PerformClick()
            a = Abrir(Of erpagregar)("ToolStripButton1", f)
            a.txtproducto.SelectedValue = soft
            a.tsbNuevo.PerformClick()
            ' The exchange rate is 20.
            f.txtcambio.Text = "20"
            f.Button1.PerformClick()
            ' 2 × 100 MXN is 200 and 50 USD × 20 is 1000, giving 1200. The expected 1392 is 1.16 ×
            ' 1200.
            Assert.Equal("Total: $1392 MXN", f.lbltotal.Text)
            f.tsbNuevo.PerformClick()
            ' The project is new, so its largest folio is the one this save made.
            Dim folio = Db($"SELECT MAX(folio) FROM tbl_cotizaciones WHERE idproyecto = {proyecto}")
            ' The folio must have 2 lines. PrecioTotal sums to 250 (200 + 50), because each line
            ' keeps its own currency. Both lines must also have estado 0 and the chosen contact.
            Assert.Equal($"2|250|{proyecto}", Db($"SELECT CAST(COUNT(*) AS varchar) + '|' + CAST(CAST(SUM(PrecioTotal) AS int) AS varchar) + '|' + CAST(MAX(idproyecto) AS varchar) FROM tbl_cotizaciones WHERE folio = {folio} AND estado = 0 AND idcontacto = {contacto}"))
            Dim texto = TextoPdf(folio)
            ' The PDF must show the project name, the contact, the customer's RFC, the product's
            ' description, brand and model, the software line with Marca:NA, and the converted
            ' total.
            For Each t In {"Proyecto:P" & k, "ANA " & k, "RFC" & k, "RFID, Marca:ACME, Modelo: R1", "ACTIVOS, Marca:NA", "Total      $ 1392 MXN"}
                Assert.Contains(t, texto)
            Next
            f.Close()
        End Using
    End Sub

    ''' <summary>A license and a free line (erpadicionales, which wants its concept, quantity and currency) join the quotation's grid and totals.</summary>
    <Fact>
    Public Sub LicenciaYAdicionalEnLaCotizacion()
        Dim k = Nuevo()
        ' The software is made by SQL, and the license screen picks it by its name.
        Db($"INSERT INTO tbl_softwares (Nombre, Descripcion, Precio, moneda) VALUES ('SISTEMA {k}', 'ACTIVOS', 50, 'USD')")
        Using ui As New Ui
            Dim f = Abrir(Of erpCotizacion)("ToolStripMenuItem24")
            Dim l = Abrir(Of erplicencia)("ToolStripButton3", f)
            l.txtproducto.Text = "SISTEMA " & k
            l.txtprecio.Text = "30"
            l.txtmoneda.SelectedIndex = 0
            ' RadioButton2 gives the renewal type PERMANENTE, as the expected row text shows.
            l.RadioButton2.Checked = True
            l.tsbNuevo.PerformClick()
            l.Close()
            Dim a = Abrir(Of erpadicionales)("ToolStripButton2", f)
            a.txtnombre.Text = "Flete"
            a.txtcantidad.Text = "2"
            a.txtprecio.Text = "15"
            a.tsbNuevo.PerformClick()
            ' With no currency chosen, the first Nuevo shows this message and adds no line. After
            ' index 0 is chosen, the second click adds it.
            Assert.Equal({"Ingrese el concepto, la cantidad y la moneda"}, ui.Messages)
            a.txtmoneda.SelectedIndex = 0
            a.tsbNuevo.PerformClick()
            ' Each data row becomes all of its cell values joined by "|".
            Dim filas = f.Grid.Rows.Cast(Of DataGridViewRow).Where(Function(x) Not x.IsNewRow).Select(Function(x) String.Join("|", x.Cells.Cast(Of DataGridViewCell).Select(Function(c) c.Value)))
            ' Row 1 is the license: quantity 1 at 30 MXN. Row 2 is Flete: quantity 2 at 15, for
            ' 30. Both use -1 for the ids they lack.
            Assert.Equal({$"1|Licencia|NA|NA|Licencia para:SISTEMA {k} de tipo de renovación PERMANENTE|30|30|MXN|-1|-1|1", "2|Flete|NA|NA||15|30|MXN|-1|-1|-1"}, filas)
            f.txtcambio.Text = "20"
            f.Button1.PerformClick()
            ' 30 + 30 is 60, and 60 × 1.16 is 69.6.
            Assert.Equal("Total: $69.6 MXN", f.lbltotal.Text)
            f.Close()
        End Using
    End Sub

    ''' <summary>The project's quotation history lists its folio and prints it again for its contact.</summary>
    <Fact>
    Public Sub HistorialDeCotizaciones()
        Dim k = Nuevo(), cliente = NuevoCliente(k), proyecto = NuevoProyecto(k, cliente)
        Dim contacto = Db($"INSERT INTO tbl_contactos (idcliente, Nombre, Telefono, Correo) OUTPUT inserted.idcontactos VALUES ({cliente}, 'ANA {k}', '555', 'ana@x.mx')")
        ' The quotation is made by SQL, so only the history screen is exercised.
        Dim folio = NuevaCotizacion(k, proyecto, contacto)
        Folios()
        Using ui As New Ui
            Dim p = Abrir(Of erpProyectos)("ToolStripMenuItem23")
            ' The project is selected before its history opens, so the history shows this
            ' project's folio.
            Fila(p, "Nombre_Proyecto", "P" & k)
            Dim h = Abrir(Of erpHistCot)("ToolStripButton1", p)
            ' Both lines of the folio are listed, in the order they were inserted.
            Assert.Equal({"LECTOR " & k, "ANTENA " & k}, h.Grid.Rows.Cast(Of DataGridViewRow).Where(Function(x) Not x.IsNewRow).Select(Function(x) CStr(x.Cells("nombre").Value)))
            ' The current cell is set on the second line's folio, and tsbNuevo then prints that
            ' folio again.
            h.Grid.CurrentCell = h.Grid.Rows(1).Cells("folio")
            h.tsbNuevo.PerformClick()
            Dim texto = TextoPdf(folio)
            Assert.Contains("ANA " & k, texto)
            Assert.Contains("Total      $ 23.2 MXN", texto)
            h.Close()
            p.Close()
        End Using
    End Sub

    ''' <summary>Orden de compra marks every line of the chosen folio ordered, and no other folio.</summary>
    <Fact>
    Public Sub OrdenDeCompra()
        Dim k = Nuevo(), cliente = NuevoCliente(k), proyecto = NuevoProyecto(k, cliente)
        ' Contact 0 is used for both folios. otro is created first, so folio is the next one and
        ' the orden test can tell the two apart.
        Dim otro = NuevaCotizacion(k, proyecto, 0), folio = NuevaCotizacion(k, proyecto, 0)
        Using ui As New Ui
            Dim f = Abrir(Of erpOrdendecompra)("ToolStripMenuItem25")
            f.txtclientes.SelectedValue = cliente
            f.txtproyectos.SelectedValue = proyecto
            f.txtfolios.SelectedValue = folio
            ' Before the order, both lines of the chosen folio, which have estado 0, are shown as
            ' PENDIENTE.
            Assert.Equal({"PENDIENTE", "PENDIENTE"}, f.Grid.Rows.Cast(Of DataGridViewRow).Select(Function(x) CStr(x.Cells("Estado").Value)))
            f.tsbNuevo.PerformClick()
            Assert.Equal({"ORDENADA", "ORDENADA"}, f.Grid.Rows.Cast(Of DataGridViewRow).Select(Function(x) CStr(x.Cells("Estado").Value)))
            Assert.Equal({$"Orden de compra generada de la cotización {folio}"}, ui.Messages)
            ' Each line of the ordered folio is expected to have estado 1, so the sum is 2, while
            ' the other folio's lines stay at 0.
            Assert.Equal("2|0", Db($"SELECT CAST(SUM(IIF(folio = {folio}, estado, 0)) AS varchar) + '|' + CAST(SUM(IIF(folio = {otro}, estado, 0)) AS varchar) FROM tbl_cotizaciones WHERE idproyecto = {proyecto}"))
            f.Close()
        End Using
    End Sub

    ''' <summary>A file kept in the project's repository (in the database) comes back as a file of its extension, and is deleted.</summary>
    <Fact>
    Public Sub Repositorio()
        ' The extension is the key in lowercase, so only files written in this test match "*."
        ' plus ext.
        Dim k = Nuevo(), cliente = NuevoCliente(k), proyecto = NuevoProyecto(k, cliente), ext = k.ToLower
        Dim ruta = IO.Path.Combine(IO.Path.GetTempPath(), "plano." & ext), bytes = Text.Encoding.UTF8.GetBytes("plano " & k)
        My.Computer.FileSystem.WriteAllBytes(ruta, bytes, False)
        ' The lookup scans the temp folder again on each call and leaves out the source file.
        Dim devueltos = Function() My.Computer.FileSystem.GetFiles(IO.Path.GetTempPath(), FileIO.SearchOption.SearchTopLevelOnly, "*." & ext).Where(Function(x) x <> ruta)
        Using ui As New Ui
            Dim p = Abrir(Of erpProyectos)("ToolStripMenuItem23")
            Fila(p, "Nombre_Proyecto", "P" & k)
            Dim f = Abrir(Of erpRepositorio)("ToolStripButton3", p)
            Archivo(ui, ruta)
            f.Button9.PerformClick()
            f.txtdescripcionarchivo.Text = "plano"
            f.tsbNuevo.PerformClick()
            ' The entry is stored under the project's id as idlink, with the description, the
            ' extension and tipo 1.
            Assert.Equal($"plano|{ext}|1", Db($"SELECT descripcion + '|' + extension + '|' + CAST(tipo AS varchar) FROM tbl_repositorio WHERE idlink = {proyecto}"))
            Fila(f, "descripcion", "plano")
            f.ToolStripButton2.PerformClick()
            ' Single requires that exactly one file of the extension was written back, and its
            ' bytes must equal the original.
            Assert.Equal(bytes, My.Computer.FileSystem.ReadAllBytes(devueltos().Single()))
            f.tsbCancelar.PerformClick()
            ' On this screen tsbCancelar removes the selected entry, which the null lookup
            ' confirms.
            Assert.Null(Db($"SELECT idrepositorio FROM tbl_repositorio WHERE idlink = {proyecto}"))
            f.Close()
            p.Close()
            ' Both the returned file and the source are deleted so that no files of the extension
            ' remain.
            For Each x In devueltos().Append(ruta)
                My.Computer.FileSystem.DeleteFile(x)
            Next
        End Using
    End Sub

    ''' <summary>An event with a contact and a project, listed on the screen and in the project's history of events.</summary>
    <Fact>
    Public Sub EventosYSuHistorial()
        Dim k = Nuevo(), cliente = NuevoCliente(k), proyecto = NuevoProyecto(k, cliente)
        Dim contacto = Db($"INSERT INTO tbl_contactos (idcliente, Nombre) OUTPUT inserted.idcontactos VALUES ({cliente}, 'ANA {k}')")
        Using ui As New Ui
            Dim f = Abrir(Of erpEventos)("EventosToolStripMenuItem")
            f.txtclientes.SelectedValue = cliente
            f.tsbNuevo.PerformClick()
            f.txtmedio.SelectedIndex = 0
            f.iscontacto.Checked = True
            f.txtcontactos.SelectedValue = contacto
            f.isproyecto.Checked = True
            f.txtproyectos.SelectedValue = proyecto
            f.txtresultado.Text = "pide cotización"
            f.tsbGuardar.PerformClick()
            ' Both grids are read as the same five columns, so one expected list checks both
            ' screens.
            Dim lista = Function(g As DataGridView) g.Rows.Cast(Of DataGridViewRow).Where(Function(x) Not x.IsNewRow).Select(Function(x) $"{x.Cells("Evento").Value}|{x.Cells("Medio").Value}|{x.Cells("Es_Proyecto").Value}|{x.Cells("Contacto").Value}|{x.Cells("Quien_Realiza").Value}")
            ' Medio index 0 gives TELEFONO, the project column shows P plus k, and the event's
            ' author is ADMINISTRADOR.
            Dim esperado = {$"PIDE COTIZACIÓN|TELEFONO|P{k}|ANA {k}|ADMINISTRADOR"}
            Assert.Equal(esperado, lista(f.Grid))
            Dim p = Abrir(Of erpProyectos)("ToolStripMenuItem23")
            ' Only the customer is chosen before the events history opens.
            p.txtclientes.SelectedValue = cliente
            Dim h = Abrir(Of erpHistEventos)("ToolStripButton2", p)
            Assert.Equal(esperado, lista(h.Grid))
            h.Close()
            p.Close()
            ' whoever recorded the event may delete it
            Fila(f, "Evento", "PIDE COTIZACIÓN")
            f.tsbEliminar.PerformClick()
            Assert.Null(Db($"SELECT ideventos FROM tbl_eventos WHERE idcliente = {cliente}"))
            f.Close()
        End Using
    End Sub

    ''' <summary>A task given to a user is recorded, mailed to the user from the mail screen it opens, listed in Mi agenda and deleted by whoever gave it.</summary>
    <Fact>
    Public Sub AgendarYMiAgenda()
        Dim k = Nuevo(), cliente = NuevoCliente(k), proyecto = NuevoProyecto(k, cliente)
        Dim contacto = Db($"INSERT INTO tbl_contactos (idcliente, Nombre) OUTPUT inserted.idcontactos VALUES ({cliente}, 'ANA {k}')")
        ' Port 0 lets the system pick a free loopback port. The listener stops at once so the SMTP
        ' process can bind that port.
        Dim l As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        l.Start()
        Dim puerto = CType(l.LocalEndpoint, Net.IPEndPoint).Port
        l.Stop()
        Dim buzon = IO.Path.Combine(IO.Path.GetTempPath(), k)
        ' The mail settings read before the test are restored in Finally.
        Dim antes = {GetSetting("ControldeActivos", "General", "SmtpServidor"), GetSetting("ControldeActivos", "General", "SmtpPuerto")}
        SaveSetting("ControldeActivos", "General", "SmtpServidor", "127.0.0.1")
        SaveSetting("ControldeActivos", "General", "SmtpPuerto", puerto.ToString)
        ' aiosmtpd's Mailbox handler stores each message it receives as a file under the buzon
        ' folder. Using disposes the process and the Ui together at the end of the block.
        Using smtp = Process.Start(New ProcessStartInfo("/usr/bin/python3", $"-m aiosmtpd -n -l 127.0.0.1:{puerto} -c aiosmtpd.handlers.Mailbox {buzon}") With {.UseShellExecute = False}), ui As New Ui
            Try
                ' The wait ends once the handler has created the mailbox folder, so the mail is
                ' sent only after the server has started.
                Ui.WaitUntil(Function() My.Computer.FileSystem.DirectoryExists(buzon))
                Dim f = Abrir(Of erpagendar)("ToolStripMenuItem11")
                f.txtclientes.SelectedValue = cliente
                f.iscontacto.Checked = True
                f.txtcontactos.SelectedValue = contacto
                f.isproyecto.Checked = True
                f.txtproyectos.SelectedValue = proyecto
                f.isuser.Checked = True
                f.txtuser.SelectedValue = 1
                ' The date is set as a VB literal and the time from the hour and minute boxes,
                ' which together give 2030-03-04 09:05.
                f.fecha.SetDate(#2030-03-04#)
                f.horas.Value = 9
                f.minutos.Value = 5
                f.txttarea.Text = "visita " & k
                f.tsbNuevo.PerformClick()
                ' The task must be stored with the chosen customer, contact, project and user,
                ' with user 1 as the one who assigned it.
                Assert.Equal("2030-03-04 09:05", CDate(Db($"SELECT Fecha_Acuerdo FROM tbl_acuerdos WHERE Descripcion_Acuerdo = 'VISITA {k}' AND idcliente = {cliente} AND idcontacto = {contacto} AND idproyecto = {proyecto} AND iduser = 1 AND idasigna = 1")).ToString("yyyy-MM-dd HH:mm"))
                Dim correo = Ui.Find(Of frmmail_refacciones)()
                ' The mail screen the save opened must be addressed to user 1's mail, with the
                ' subject Tarea Asignada.
                Assert.Equal("admin@localhost|Tarea Asignada", correo.txtpara.Text & "|" & correo.txtasunto.Text)
                correo.tsbEnviar.PerformClick()
                ' the body goes as base64 after the headers
                Dim cuerpo = Function(m As String) Text.Encoding.UTF8.GetString(Convert.FromBase64String(My.Computer.FileSystem.ReadAllText(m).Split({vbLf & vbLf}, 2, StringSplitOptions.None)(1)))
                ' WaitUntil returns whether the condition came true, and any message in the
                ' mailbox's "new" folder must contain the task text.
                Assert.True(Ui.WaitUntil(Function() My.Computer.FileSystem.GetFiles(IO.Path.Combine(buzon, "new")).Any(Function(m) cuerpo(m).Contains("actividad: visita " & k))))
                Dim a = Abrir(Of erpAgenda)("ToolStripMenuItem10")
                a.isclientes.Checked = True
                a.txtcliente.SelectedValue = cliente
                ' The search is run after choosing the customer.
                a.cmdBusquedaNext.PerformClick()
                Assert.Equal({$"VISITA {k}|P{k}|ANA {k}|ADMINISTRADOR"}, a.Grid.Rows.Cast(Of DataGridViewRow).Where(Function(x) Not x.IsNewRow).Select(Function(x) $"{x.Cells("Tarea").Value}|{x.Cells("Proyecto").Value}|{x.Cells("Contacto").Value}|{x.Cells("Asignado_a").Value}"))
                ' The label shows the count of the one task.
                Assert.Equal("Total: 1", a.lblTot.Text)
                a.Close()
                Fila(f, "Tarea", "VISITA " & k)
                ' On this screen tsbCancelar deletes the selected task.
                f.tsbCancelar.PerformClick()
                Assert.Null(Db($"SELECT idacuerdos FROM tbl_acuerdos WHERE idcliente = {cliente}"))
                f.Close()
            Finally
                ' The cleanup runs even when an assertion fails: the server is stopped, the
                ' mailbox is deleted and the mail settings get their earlier values back.
                If Not smtp.HasExited Then smtp.Kill()
                My.Computer.FileSystem.DeleteDirectory(buzon, FileIO.DeleteDirectoryOption.DeleteAllContents)
                SaveSetting("ControldeActivos", "General", "SmtpServidor", antes(0))
                SaveSetting("ControldeActivos", "General", "SmtpPuerto", antes(1))
            End Try
        End Using
    End Sub
End Class
