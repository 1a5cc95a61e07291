Imports System.Data.SqlClient
Imports System.Reflection
Imports AxMSFlexGridLib

''' <summary>004's own screens, reached from its main window frmPrincipal (Administración > Sistema anterior).</summary>
Public Class Sistema004Tests
    Implements IDisposable

    ' 004 reads and writes dates as the Mexican machines it was written for do (CDate("31/12/2099"), CStr(Today) into a date picker)
    Private ReadOnly cultura As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture

    ''' <summary>
    ''' xUnit builds a new instance of this class for each test, so every test starts under es-MX.
    ''' The field initializer above has already run by now and holds the culture that was current
    ''' before, which Dispose puts back.
    ''' </summary>
    Public Sub New()
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("es-MX")
    End Sub

    ''' <summary>
    ''' Runs after each test. The test's screens are closed first, while es-MX is still current, and
    ''' only then is the earlier culture restored.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Sesion.CerrarTodo()
        Threading.Thread.CurrentThread.CurrentCulture = cultura
    End Sub

    ''' <summary>
    ''' Reaches a control by name through its property, public or not, so it works on forms whose
    ''' type the test doesn't name. The result is Object, so callers use late binding (.Text,
    ''' .PerformClick). A name with no such property makes GetProperty return Nothing, and the
    ''' GetValue call then throws.
    ''' </summary>
    Private Shared Function C(f As Form, nombre As String) As Object
        Return f.GetType().GetProperty(nombre, BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic).GetValue(f)
    End Function

    ''' <summary>
    ''' Makes a fresh value that can't clash with data from earlier runs: "T" and the first 8 hex
    ''' digits of a new GUID in upper case. That gives 9 characters, such as "T3F9A0C12". NuevoBien
    ''' relies on the leading T when it swaps it for a 9.
    ''' </summary>
    Private Shared Function Nuevo() As String
        Return "T" & Guid.NewGuid.ToString("N").Substring(0, 8).ToUpper
    End Function

    ''' <summary>Signs in and opens 004's main window from frmPrincipalEx, unless it is open; returns it.</summary>
    Private Shared Function Principal() As frmPrincipal
        ' Signing in again through Entrar would run CerrarTodo and close the window already open.
        ' So a visible frmPrincipal is reused, and only a hidden one leads to a new sign-in and a
        ' click on the old-system button.
        If Not Forms.frmPrincipal.Visible Then Sesion.Entrar().tsbSistemaAnterior.PerformClick()
        Return Forms.frmPrincipal
    End Function

    ''' <summary>Clicks the item of 004's main window and returns the screen it opens.</summary>
    Private Shared Function Abrir(Of T As Form)(item As Func(Of frmPrincipal, ToolStripItem)) As T
        ' The selector runs against the main window returned by Principal(), so the window is open
        ' before the item is looked up.
        Dim it = item(Principal())
        ' A split button's own action is its ButtonClick event, which PerformButtonClick raises. A
        ' plain PerformClick on it would not run that handler.
        If TypeOf it Is ToolStripSplitButton Then CType(it, ToolStripSplitButton).PerformButtonClick() Else it.PerformClick()
        ' The screen can become visible after the click returns, so the wait holds until an
        ' instance of T is both found and visible. Only then is that instance looked up again and
        ' returned.
        Ui.WaitUntil(Function() Ui.Find(Of T)() IsNot Nothing AndAlso Ui.Find(Of T)().Visible)
        Return Ui.Find(Of T)()
    End Function

    ''' <summary>Puts the grid's current row on the row whose column holds the value.</summary>
    Private Shared Sub Fila(grid As AxMSFlexGrid, col As Integer, valor As String)
        ' Scans every row from 0, the header included, and moves the current row to the first
        ' match. If no row holds the value, First throws InvalidOperationException, which fails
        ' the test right at the missing row.
        grid.Row = Enumerable.Range(0, grid.Rows).First(Function(r) grid.get_TextMatrix(r, col) = valor)
    End Sub

    ''' <summary>Queues the answer of the add/edit dialog that shows a txtDescripcion: the text, then Aceptar.</summary>
    Private Shared Sub Dialogo(ui As Ui, texto As String)
        ' The dialog's type isn't named here: the first visible modal form with a txtDescripcion
        ' property is taken. The function returns False while no such dialog is open and True once
        ' it has been filled and its Aceptar queued.
        ui.Then_(Function()
                     ' Properties are searched public or not, the same as in C, so a
                     ' designer-generated control property is found either way.
                     Dim d = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(x) x.Modal AndAlso x.Visible AndAlso x.GetType().GetProperty("txtDescripcion", BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic) IsNot Nothing)
                     If d Is Nothing Then Return False
                     C(d, "txtDescripcion").Text = texto
                     ' after the tick: the message box the click shows is answered by the next ticks
                     d.BeginInvoke(Sub() C(d, "cmdAceptar").PerformClick())
                     Return True
                 End Function)
    End Sub

    ''' <summary>Adds, renames and deletes an entry of a one-text catalog kept in the flex grid's column 1.</summary>
    Private Shared Sub Catalogo(f As Form, tabla As String, columna As String)
        ' Two fresh names: the entry is created as nombre, renamed to otro, then deleted as otro.
        Dim nombre = Nuevo(), otro = Nuevo()
        ' Table and column are inserted into the SQL text because only values can be parameters.
        ' Both come from the fixed names passed by the tests below. The value goes in as @p0.
        Dim cuenta = Function(n As String) CInt(Db($"SELECT COUNT(*) FROM {tabla} WHERE {columna} = @p0", n))
        Using ui As New Ui
            Dim grid = CType(C(f, "grdGrid"), AxMSFlexGrid)
            ' The answer is queued before the click, because tsbNuevo opens the modal dialog and
            ' PerformClick only returns once it closes.
            Dialogo(ui, nombre)
            C(f, "tsbNuevo").PerformClick()
            ' Exactly one row proves the add saved once and didn't duplicate.
            Assert.Equal(1, cuenta(nombre))
            Fila(grid, 1, nombre)
            Dialogo(ui, otro)
            C(f, "tsbModificar").PerformClick()
            ' After the rename the old name has no row and the new one has exactly one, so the
            ' edit changed the same row rather than adding another.
            Assert.Equal({0, 1}, {cuenta(nombre), cuenta(otro)})
            Fila(grid, 1, otro)
            C(f, "tsbEliminar").PerformClick()
            Assert.Equal(0, cuenta(otro))
            ' Checks the grid as well as the table, so the screen must have reloaded its list
            ' after deleting.
            Assert.DoesNotContain(otro, Enumerable.Range(0, grid.Rows).Select(Function(r) grid.get_TextMatrix(r, 1)))
            ' The form is closed inside the Using, while the Ui is still alive to answer anything
            ' the close shows.
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub Colores()
        ' Each catalogue test passes the menu item that opens its screen, plus the table and the
        ' text column that Catalogo counts in.
        Catalogo(Abrir(Of frmColores)(Function(p) p.tsmiBienesColores), "Colores", "colColor")
    End Sub

    <Fact>
    Public Sub Materiales()
        Catalogo(Abrir(Of frmMateriales)(Function(p) p.tsmiBienesMateriales), "Materiales", "matMaterial")
    End Sub

    <Fact>
    Public Sub Equipos()
        Catalogo(Abrir(Of frmEquipos)(Function(p) p.tsmiBienesDescBienes), "Equipos", "equEquipo")
    End Sub

    <Fact>
    Public Sub Puestos()
        Catalogo(Abrir(Of frmPuestos)(Function(p) p.PuestosToolStripMenuItem), "Puestos", "pstPuesto")
    End Sub

    <Fact>
    Public Sub CategoriasDeBienes()
        Catalogo(Abrir(Of frmcategoriadebienes)(Function(p) p.tsmiBienesCategoBienes), "CategoBienes", "catCatDesc")
    End Sub

    <Fact>
    Public Sub MotivosDeCambioDeEstado()
        ' no item of the main window is wired to it: its own handler tsbCatEstBienes_Click opens it
        GetType(frmPrincipal).GetMethod("tsbCatEstBienes_Click", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Principal(), {Nothing, EventArgs.Empty})
        ' The catalogue is driven through the default instance from My.Forms. The handler invoked
        ' above is expected to have shown that instance.
        Catalogo(Forms.frmMotivosCambioEstado, "MotivosCambioEstado", "motDescMotCambio")
    End Sub

    ''' <summary>A new area in the program's catalogue tblArea, which 004 reads as its areas; returns its id.</summary>
    Private Shared Function Area() As Integer
        ' OUTPUT inserted.idArea makes the insert return the new id as a one-field result, which
        ' Db hands back as the scalar.
        Return CInt(Db("INSERT INTO tblArea (NombreArea) OUTPUT inserted.idArea VALUES (@p0)", Nuevo()))
    End Function

    Private Shared Function Depto(idArea As Integer, Optional nombre As String = Nothing) As Integer
        ' The department gets a fresh name unless one is given, and is created active (depActivo =
        ' 1) so the screens list it.
        Return CInt(Db("INSERT INTO Departamentos (depDescDepto, depIdArea, depActivo) OUTPUT inserted.depIdDepto VALUES (@p0, @p1, 1)", If(nombre, Nuevo()), idArea))
    End Function

    Private Shared Function Funcionario(idDepto As Integer, Optional nombre As String = Nothing) As Integer
        ' Every employee is saved with surnames PAT and MAT. Tests therefore look for the full
        ' name as funNombre followed by " PAT MAT".
        Return CInt(Db("INSERT INTO Funcionarios (funNombre, funApePat, funApeMat, funIdDepto, funActivo) OUTPUT inserted.funIdFuncionario VALUES (@p0, 'PAT', 'MAT', @p1, 1)", If(nombre, Nuevo()), idDepto))
    End Function

    ''' <summary>Selects the combo's item that ends with the id (004's combos carry it after 300 spaces).</summary>
    Private Shared Sub Elegir(cbo As ComboBox, id As Integer)
        ' Val reads the number in the item's last 5 characters and skips the leading spaces. For
        ' example, an item ending in "   42" gives 42 and is chosen for id 42. Only ids of up to 5
        ' digits can be matched, and First throws when no item carries the id.
        cbo.SelectedItem = cbo.Items.Cast(Of Object).First(Function(x) Val(Strings.Right(CStr(x), 5)) = id)
    End Sub

    <Fact>
    Public Sub EstadosDeBienesDesdeBienes()
        ' The count requires estInactivaBien = 1, so it also proves the ticked chkInactivaBien was
        ' saved with the state.
        Dim nombre = Nuevo(), otro = Nuevo(), cuenta = Function(n As String) CInt(Db("SELECT COUNT(*) FROM EstadoBien WHERE estDescEstado = @p0 AND estInactivaBien = 1", n))
        ' The counts are gathered inside the dialog's callback and asserted only after the Ui is
        ' disposed.
        Dim vistos As New List(Of Integer)
        Using ui As New Ui
            Dim b = Abrir(Of frmBienes)(Function(p) p.tsbCatBienes)
            ' frmEstadodeBienes is opened from frmBienes by cmdCatEstado. This callback runs once
            ' it is showing, while that click is still waiting for it.
            ui.OnForm(Of frmEstadodeBienes)(Sub(f)
                                                f.txtDescripcion.Text = nombre
                                                f.chkInactivaBien.Checked = True
                                                f.cmdAgregar.PerformClick()
                                                vistos.Add(cuenta(nombre))
                                                ' The row is found by its text in column 1. Making
                                                ' one of its cells current is what tells the form
                                                ' which state to modify.
                                                f.grdEstados.CurrentCell = f.grdEstados.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(1).Value) = nombre).Cells(1)
                                                f.txtDescripcion.Text = otro
                                                f.cmdModificar.PerformClick()
                                                ' Packs two counts into one number: the old name's
                                                ' count in the ones and the new name's count in the
                                                ' tens. A clean rename gives 0 + 10 × 1 = 10, while
                                                ' a rename that added a row would give 11.
                                                vistos.Add(cuenta(nombre) + 10 * cuenta(otro))
                                                f.grdEstados.CurrentCell = f.grdEstados.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(1).Value) = otro).Cells(1)
                                                ' The delete runs after this callback returns, so
                                                ' whatever the click shows can be answered by the
                                                ' Ui's later steps.
                                                f.BeginInvoke(Sub() f.cmdEliminar.PerformClick())
                                            End Sub)
            ' Returns False until the renamed state is gone from the table. Only after that is the
            ' states screen closed, which lets the cmdCatEstado click below return.
            ui.Then_(Function()
                         If cuenta(otro) > 0 Then Return False
                         Ui.Find(Of frmEstadodeBienes).Close()
                         Return True
                     End Function)
            ' The states screen is reached from a new asset, so tsbNuevo comes first. tsbCancelar
            ' then drops that unsaved asset before the screen closes.
            b.tsbNuevo.PerformClick()
            b.cmdCatEstado.PerformClick()
            b.tsbCancelar.PerformClick()
            b.Close()
        End Using
        ' 1 after the add, and 10 after the rename, as worked out above.
        Assert.Equal({1, 10}, vistos)
    End Sub

    <Fact>
    Public Sub Departamentos()
        ' ocupado is a department that already holds an employee. That employee, jefe, is made
        ' head of the new department, and the department is later used to check that a non-empty
        ' department can't be deleted.
        Dim idArea = Area(), ocupado = Nuevo(), idDepto = Depto(idArea, ocupado), jefe = Funcionario(idDepto), nombre = Nuevo(), otro = Nuevo()
        ' Reads the saved area and head as "area/head". When no department has the name the query
        ' returns no row, and ExecuteScalar gives Nothing.
        Dim guardado = Function(n As String) Db("SELECT CAST(depIdArea AS varchar(10)) + '/' + CAST(depIdFuncionario AS varchar(10)) FROM Departamentos WHERE depDescDepto = @p0", n)
        Using ui As New Ui
            Dim f = Abrir(Of frmdepartamentos)(Function(p) p.tsbCatDeptos)
            ' Choosing the area filter first places the new department under the test's own area.
            Elegir(f.cboAreaFiltro, idArea)
            f.tsbNuevo.PerformClick()
            f.txtDescripcion.Text = nombre
            Elegir(f.cboFuncionario, jefe)
            f.tsbGuardar.PerformClick()
            Assert.Equal(idArea & "/" & jefe, guardado(nombre))
            Fila(f.grdGrid, 1, nombre)
            ' Column 2 of the grid shows the head by full name, so it must start with the
            ' employee's name followed by " PAT MAT".
            Assert.StartsWith(Db("SELECT funNombre FROM Funcionarios WHERE funIdFuncionario = @p0", jefe) & " PAT MAT", f.grdGrid.get_TextMatrix(f.grdGrid.Row, 2))
            f.tsbModificar.PerformClick()
            f.txtDescripcion.Text = otro
            f.tsbGuardar.PerformClick()
            ' After the rename, the old name finds no row and the new one keeps the same area and
            ' head.
            Assert.Equal({Nothing, idArea & "/" & jefe}, {guardado(nombre), guardado(otro)})
            Fila(f.grdGrid, 1, otro)
            f.tsbEliminar.PerformClick()
            ' Nothing here means no department row is left under that name.
            Assert.Null(guardado(otro))
            ' a department its employees still belong to is not deleted: it stays, and they stay in it
            Fila(f.grdGrid, 1, ocupado)
            f.tsbEliminar.PerformClick()
            ' The refusal is read from the last message box the Ui answered.
            Assert.StartsWith("No se puede eliminar", ui.Messages.Last())
            ' If the department had been deleted, the join would return no row, and CInt(Nothing)
            ' is 0, which can't equal jefe.
            Assert.Equal(jefe, CInt(Db("SELECT funIdFuncionario FROM Funcionarios JOIN Departamentos ON depIdDepto = funIdDepto WHERE depIdDepto = @p0", idDepto)))
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub Empleados()
        Dim idArea = Area(), idDepto = Depto(idArea), nombre = Nuevo(), otro = Nuevo()
        ' Saved surname, job title and department as "surname/title/department". The result is
        ' Nothing when no employee has the name.
        Dim guardado = Function(n As String) Db("SELECT funApePat + '/' + funPuesto + '/' + CAST(funIdDepto AS varchar(10)) FROM Funcionarios WHERE funNombre = @p0", n)
        Using ui As New Ui
            Dim f = Abrir(Of frmFuncionarios)(Function(p) p.tsbCatFuncionarios)
            ' Choosing the area and then the department filter places the new employee in the
            ' test's department, as the first assert checks.
            Elegir(f.cboFiltroArea, idArea)
            Elegir(f.cboFiltroDepartamento, idDepto)
            f.tsbNuevo.PerformClick()
            f.txtNombre.Text = nombre
            f.txtAPaterno.Text = "PEREZ"
            f.txtPuesto.Text = "JEFE"
            f.tsbGuardar.PerformClick()
            Assert.Equal("PEREZ/JEFE/" & idDepto, guardado(nombre))
            ' In this screen's grid the first name is in column 3.
            Fila(f.grdGrid, 3, nombre)
            f.tsbModificar.PerformClick()
            f.txtNombre.Text = otro
            f.tsbGuardar.PerformClick()
            ' The rename keeps surname, title and department while the old name finds no row.
            Assert.Equal({Nothing, "PEREZ/JEFE/" & idDepto}, {guardado(nombre), guardado(otro)})
            Fila(f.grdGrid, 3, otro)
            f.tsbEliminar.PerformClick()
            Assert.Null(guardado(otro))
            f.Close()
        End Using
    End Sub

    ''' <summary>A category, a brand (tblMarca, listed under every category) and a state; returns their ids.</summary>
    Private Shared Function Catalogos() As Integer()
        ' Returns {category, brand, state}. The state has estInactivaBien = 0, so assets put in it
        ' stay active.
        Return {CInt(Db("INSERT INTO CategoBienes (catCatDesc) OUTPUT inserted.catIdCat VALUES (@p0)", Nuevo())),
                CInt(Db("INSERT INTO tblMarca (NombreMarca) OUTPUT inserted.idMarca VALUES (@p0)", Nuevo())),
                CInt(Db("INSERT INTO EstadoBien (estDescEstado, estInactivaBien) OUTPUT inserted.estIdEstado VALUES (@p0, 0)", Nuevo()))}
    End Function

    ''' <summary>Fills frmBienes' required fields for a new asset of the given description.</summary>
    Private Shared Sub NuevoBien(b As frmBienes, desc As String, ids As Integer())
        ' Starts a new asset. The combos are then set by the ids that Catalogos returned.
        b.tsbNuevo.PerformClick()
        Elegir(b.cboCategoria, ids(0))
        Elegir(b.cboMarca, ids(1))
        Elegir(b.cboEstado, ids(2))
        b.txtDescripcion.Text = desc
        b.txtModelo.Text = "M1"
        b.cboStatusActivo.SelectedIndex = 0 ' Alta
        ' The key is the description with its leading T replaced by 9. For example, T3F9A0C12
        ' gives 93F9A0C12, so the test can rebuild the key from the description.
        b.txtClave.Text = "9" & desc.Substring(1)
    End Sub

    <Fact>
    Public Sub Bienes()
        Dim ids = Catalogos(), desc = Nuevo()
        ' Model, category, brand and key of the asset with this description, joined by "/". The
        ' result is Nothing once no such asset exists.
        Dim guardado = Function() Db("SELECT bieModelo + '/' + CAST(bieIdCat AS varchar(10)) + '/' + CAST(bieIdMarca AS varchar(10)) + '/' + bieClave FROM Bienes WHERE bieBienDesc = @p0", desc)
        Using ui As New Ui
            Dim b = Abrir(Of frmBienes)(Function(p) p.tsbCatBienes)
            NuevoBien(b, desc, ids)
            b.tsbGuardar.PerformClick()
            Assert.Equal($"M1/{ids(0)}/{ids(1)}/9{desc.Substring(1)}", guardado())
            Assert.Equal(1, CInt(Db("SELECT COUNT(*) FROM Equipos WHERE equEquipo = @p0", desc)))  ' a new description joins the equipment list
            ' Column 2 of the asset grid holds the description.
            Fila(b.grdGrid, 2, desc)
            b.tsbModificar.PerformClick()
            b.txtModelo.Text = "M2"
            b.tsbGuardar.PerformClick()
            ' Only the model changed from M1 to M2; the category, brand and key are kept.
            Assert.Equal($"M2/{ids(0)}/{ids(1)}/9{desc.Substring(1)}", guardado())
            Fila(b.grdGrid, 2, desc)
            b.tsbEliminar.PerformClick()
            Assert.Null(guardado())
            ' an asset that is not available (held in a custody receipt) is not deleted
            Dim d = Resguardante()
            ' The asset is made unavailable directly in the table, as a custody receipt would
            ' leave it.
            Db("UPDATE Bienes SET bieDisponible = 0 WHERE bieIdBien = @p0", d(3))
            ' The screen is reloaded by hand because the change above went straight to the
            ' database.
            b.plCargarGrid()
            ' Column 0 holds the asset id, so the row is found by d(3).
            Fila(b.grdGrid, 0, CStr(d(3)))
            b.tsbEliminar.PerformClick()
            ' The asset is still there after the delete click.
            Assert.Equal(1, CInt(Db("SELECT COUNT(*) FROM Bienes WHERE bieIdBien = @p0", d(3))))
            Assert.Contains("El bien no se puede eliminar por que no esta disponible.", ui.Messages)
            b.Close()
        End Using
    End Sub

    ''' <summary>The holder column follows the first listed asset when the list is filtered again.</summary>
    <Fact>
    Public Sub BienesFiltradosConSuResguardante()
        ' Two holders, each with their own category. Only con's asset is given a location below,
        ' so sin's asset keeps the location 0 that Resguardante gives it.
        Dim con = Resguardante(), sin = Resguardante()
        ' bieUbicacion is set to con's employee id, which the grid shows as the asset's holder.
        Db("UPDATE Bienes SET bieUbicacion = @p0 WHERE bieIdBien = @p1", con(2), con(3))
        Using ui As New Ui
            Dim b = Abrir(Of frmBienes)(Function(p) p.tsbCatBienes)
            Elegir(b.cboCategoBienes, con(4))
            ' Filtering on con's own category puts its asset in row 1. Column 8 must then start
            ' with that employee's name.
            Assert.StartsWith(CStr(Db("SELECT funNombre FROM Funcionarios WHERE funIdFuncionario = @p0", con(2))), b.grdGrid.get_TextMatrix(1, 8))
            Elegir(b.cboCategoBienes, sin(4))
            ' After filtering on sin's category, row 1 is sin's asset and column 8 is empty. The
            ' holder shown for the earlier list must not carry over.
            Assert.Equal({CStr(sin(3)), ""}, {b.grdGrid.get_TextMatrix(1, 0), b.grdGrid.get_TextMatrix(1, 8)})
            b.Close()
        End Using
    End Sub

    <Fact>
    Public Sub Organizacion()
        Dim idArea = Area(), idDepto = Depto(idArea), director = Funcionario(idDepto), nombre = Nuevo(), otro = Nuevo()
        ' Saved director and address as "director/address". The result is Nothing when no
        ' organisation has the name.
        Dim guardado = Function(n As String) Db("SELECT CAST(orgIdFuncionario AS varchar(10)) + '/' + orgDireccion FROM Organizacion WHERE orgDescOrg = @p0", n)
        Using ui As New Ui
            Dim f = Abrir(Of frmOrganizacion)(Function(p) p.tsbCatOrganizacion)
            If f.lblId.Text <> "" Then f.tsbModificar.PerformClick() ' the one organisation is edited once it exists
            f.txtOrganizacion.Text = nombre
            f.txtDireccion.Text = "CALLE 1"
            Elegir(f.cboArea, idArea)
            Elegir(f.cboDepartamento, idDepto)
            ' Area and department are chosen before the director, and the director id is one the
            ' screen lists under them.
            Elegir(f.cboFuncionario, director)
            f.tsbGuardar.PerformClick()
            Assert.Equal(director & "/CALLE 1", guardado(nombre))
            ' After the save the screen still shows the name, and the employee combo still shows
            ' the director, read back from its item's last 5 characters.
            Assert.Equal({nombre, CStr(director)}, {f.txtOrganizacion.Text, Trim(Strings.Right(CStr(f.cboFuncionario.SelectedItem), 5))})
            f.tsbModificar.PerformClick()
            f.txtOrganizacion.Text = otro
            f.tsbGuardar.PerformClick()
            ' The old name finds no row and the renamed organisation keeps its director and
            ' address.
            Assert.Equal({Nothing, director & "/CALLE 1"}, {guardado(nombre), guardado(otro)})
            ' saving without a name is refused, and the other edits stay on screen
            f.tsbModificar.PerformClick()
            f.txtDireccion.Text = "CALLE 2"
            f.txtOrganizacion.Text = ""
            f.tsbGuardar.PerformClick()
            ' The address typed before the refused save is still on screen.
            Assert.Equal("CALLE 2", f.txtDireccion.Text)
            f.Close()
        End Using
    End Sub

    ''' <summary>Generating the RFID keys again from the same first key gives the same keys.</summary>
    <Fact>
    Public Sub ClavesRFIDGeneradasDeNuevo()
        ' The screen is created directly, not through Abrir, and disposed by the Using along with
        ' the Ui.
        Using ui As New Ui, f As New frmClavesRFID
            f.lblCantidad.Text = "3"
            f.txtInicial.Text = "K001"
            ' The grid is sized and filled once from K001 before the screen is shown. cmdAuto then
            ' generates the keys a second time over that content.
            f.plDimensionarGrid()
            f.plClavesAutomaticas("K001", 1)
            f.Show()
            f.cmdAuto.PerformClick()
            ' Rows 1 to 3 of column 0 must hold the same three consecutive keys after the
            ' regeneration.
            Assert.Equal({"K001", "K002", "K003"}, Enumerable.Range(1, 3).Select(Function(r) f.grdGrid.get_TextMatrix(r, 0)))
        End Using
    End Sub

    ''' <summary>An employee in a new area and department, and an available asset of a new category in a new state; returns {area, department, employee, asset, category, state}.</summary>
    Private Shared Function Resguardante() As Integer()
        ' The returned array is indexed by the rest of this class: 0 area, 1 department, 2
        ' employee, 3 asset, 4 category, 5 state.
        Dim idArea = Area(), idDepto = Depto(idArea), idFun = Funcionario(idDepto), ids = Catalogos()
        ' The asset starts available (bieDisponible = 1), active, with key K1 and location 0. Its
        ' description is fresh, so every call gets a distinct asset.
        Dim idBien = CInt(Db("INSERT INTO Bienes (bieIdCat, bieIdMarca, bieIdEstado, bieBienDesc, bieModelo, bieClave, bieDisponible, bieActivo, bieUbicacion) OUTPUT inserted.bieIdBien VALUES (@p0, @p1, @p2, @p3, 'M1', 'K1', 1, 1, 0)", ids(0), ids(1), ids(2), Nuevo()))
        Return {idArea, idDepto, idFun, idBien, ids(0), ids(2)}
    End Function

    ''' <summary>A receipt of the employee holding the asset, delivered in the state; returns its id.</summary>
    Private Shared Function Resguardo(d As Integer()) As Integer
        ' The receipt is created delivered but not yet received (resEstado = 0) and not printed.
        ' It is always named "Resguardo - 1", which the tests look for.
        Dim id = CInt(Db("INSERT INTO Resguardos (resIdFuncionario, resDescripcion, resEstado, resFechaEnt, resImpreso) OUTPUT inserted.resIdResguardo VALUES (@p0, 'Resguardo - 1', 0, GETDATE(), 0)", d(2)))
        ' One detail line puts the asset in the receipt, delivered in state d(5). Its received
        ' state is 0.
        Db("INSERT INTO ResguardosDetalle (dtrIdResguardo, dtrIdBien, dtrIdEstadoEnt, dtrIdEstadoRec, dtrAlterado, dtrPorAsignar) VALUES (@p0, @p1, @p2, 0, 0, 0)", id, d(3), d(5))
        Return id
    End Function

    ''' <summary>
    ''' Chosen in the screen's top-down order. Each id must be present in its combo by the time it
    ''' is chosen, or Elegir throws.
    ''' </summary>
    Private Shared Sub ElegirFuncionario(f As frmResguardos, d As Integer())
        Elegir(f.cboAreas, d(0))
        Elegir(f.cboDepartamento, d(1))
        Elegir(f.cboFuncionario, d(2))
    End Sub

    <Fact>
    Public Sub ResguardoNuevoYPorRecibir()
        Dim d = Resguardante()
        Using ui As New Ui
            Dim f = Abrir(Of frmResguardos)(Function(p) p.tsbProResguardos)
            ElegirFuncionario(f, d)
            ' Runs once the add screen is showing. It finds the asset by its id in column 0 of the
            ' search grid, adds it, and then saves after the callback returns.
            ui.OnForm(Of frmAgregarResguardo)(Sub(a)
                                                  Elegir(a.cboCategoria, d(4))
                                                  Fila(a.grdBusqueda, 0, CStr(d(3)))
                                                  a.cmdAgregar.PerformClick()
                                                  a.BeginInvoke(Sub() a.tsbGuardar.PerformClick())
                                              End Sub)
            ' cmdNuevo opens frmAgregarResguardo, which the callback above answers.
            f.cmdNuevo.PerformClick()
            Assert.Equal("Resguardo - 1", Db("SELECT resDescripcion FROM Resguardos WHERE resIdFuncionario = @p0 AND resEstado = 0", d(2)))
            ' The detail line carries the state the asset was in when added, d(5).
            Assert.Equal(d(5), Db("SELECT dtrIdEstadoEnt FROM ResguardosDetalle t JOIN Resguardos r ON r.resIdResguardo = t.dtrIdResguardo WHERE r.resIdFuncionario = @p0 AND t.dtrIdBien = @p1", d(2), d(3)))
            Assert.Equal("Resguardo - 1", f.grdResguardos.Rows(0).Cells(1).Value)
            f.Close()
            ' the receipts to receive list it under its employee's area and department
            Dim r = Abrir(Of frmResguardosPorRecibir)(Function(p) p.tsbProResguardosXRecibir)
            ' Row 0 is the header, so the search starts at 1. Single requires exactly one row for
            ' the employee in column 4.
            Dim i0 = Enumerable.Range(1, r.grdGrid.Rows - 1).Single(Function(i) r.grdGrid.get_TextMatrix(i, 4) = CStr(d(2)))
            ' Columns 0, 2 and 7 hold the area id, the department id and the receipt's
            ' description.
            Assert.Equal({CStr(d(0)), CStr(d(1)), "Resguardo - 1"}, {r.grdGrid.get_TextMatrix(i0, 0), r.grdGrid.get_TextMatrix(i0, 2), r.grdGrid.get_TextMatrix(i0, 7)})
            r.Close()
        End Using
    End Sub

    <Fact>
    Public Sub RecepcionAuditadaYExportada()
        Dim d = Resguardante(), idRes = Resguardo(d)
        ' the asset was since put in a state that inactivates it, and is found in working order
        Db("UPDATE Bienes SET bieIdEstado = @p0, bieActivo = 0 WHERE bieIdBien = @p1", Db("INSERT INTO EstadoBien (estDescEstado, estInactivaBien) OUTPUT inserted.estIdEstado VALUES (@p0, 1)", Nuevo()), d(3))
        Using ui As New Ui
            Dim f = Abrir(Of frmResguardos)(Function(p) p.tsbProResguardos)
            ElegirFuncionario(f, d)
            ui.OnForm(Of frmRecepcionDeResguardo)(Sub(r)
                                                      ' the asset is found in the state it was delivered in
                                                      r.grdGrid.Row = 1
                                                      Elegir(r.cboEstado, d(5))
                                                      ' Solventar runs after the callback returns, so its
                                                      ' message boxes are answered by the Ui.
                                                      r.BeginInvoke(Sub() r.tsbSolventar.PerformClick())
                                                  End Sub)
            f.cmdRecepcion.PerformClick()
            ' A received receipt ends with resEstado = 2.
            Assert.Equal(2, CInt(Db("SELECT resEstado FROM Resguardos WHERE resIdResguardo = @p0", idRes)))
            ' The reception left an audit of type 1 in state 3 for this receipt. CInt throws if
            ' there is none.
            Dim idAud = CInt(Db("SELECT audIdAuditoria FROM Auditorias WHERE audIdResguardo = @p0 AND audTipo = 1 AND audEstado = 3", idRes))
            Assert.Equal("AC/NA", Db("SELECT dtanObservacion + '/' + dtanSolucion FROM AuditoriasDetalle WHERE dtanIdAuditoria = @p0 AND dtanIdBien = @p1", idAud, d(3)))
            ' Found in the state it was delivered in, the asset returns to d(5) and to active (1).
            Assert.Equal(d(5) & "/1", Db("SELECT CAST(bieIdEstado AS varchar(10)) + '/' + CAST(bieActivo AS varchar(10)) FROM Bienes WHERE bieIdBien = @p0", d(3)))
            Assert.Equal("Recibido", f.grdResguardos.Rows(0).Cells(3).Value)
            f.Close()
            ' the audits of today list it, and it is exported to a workbook Excel shows
            Dim a = Abrir(Of frmauditorias)(Function(p) p.tsbProAuditoria)
            a.cmdBuscar.PerformClick()
            Fila(a.grdGrid, 0, CStr(idAud))
            ' Lists the documents folder before printing, so the one file the print adds can be
            ' picked out by difference.
            Dim antes = Libros()
            a.tsbImprimir.PerformClick()
            ' Single fails the test if the print wrote no file or wrote more than one.
            Dim libro = Libros().Except(antes).Single()
            ' Range.Find returns Nothing when no cell holds the asset's description.
            Assert.NotNull(New Microsoft.Office.Interop.Excel.Application().Workbooks.Open(libro).Worksheets(1).Cells.Find(Db("SELECT bieBienDesc FROM Bienes WHERE bieIdBien = @p0", d(3))))
            ' an observation written on the listed audit is kept with it
            ui.OnForm(Of frmObservaciones)(Sub(o)
                                               o.txtObservaciones.Text = "FALTA ETIQUETA"
                                               o.cmdAceptar.PerformClick()
                                           End Sub)
            a.tsbObservacion.PerformClick()
            ' The observation is linked to the audit through audIdObser.
            Assert.Equal("FALTA ETIQUETA", Db("SELECT o.obsDetalleObs FROM Auditorias a JOIN Observaciones o ON o.obsIdObser = a.audIdObser WHERE a.audIdAuditoria = @p0", idAud))
            a.Close()
        End Using
    End Sub

    ''' <summary>The files Excel and Word have shown (the stand-ins write them in the user's documents).</summary>
    Private Shared Function Libros() As String()
        Dim dir = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
        ' Gives an empty list when the documents folder doesn't exist, so the difference taken
        ' after a print still works.
        Return If(My.Computer.FileSystem.DirectoryExists(dir), My.Computer.FileSystem.GetFiles(dir).ToArray(), {})
    End Function

    ''' <summary>The text of a Word document (the stand-in writes .docx).</summary>
    Private Shared Function Texto(ruta As String) As String
        Using s = New IO.FileInfo(ruta).OpenRead()
            ' The text is taken from the document's paragraphs, one a line.
            Return String.Join(vbLf, New NPOI.XWPF.UserModel.XWPFDocument(s).Paragraphs.Select(Function(p) p.Text))
        End Using
    End Function

    <Fact>
    Public Sub EntregaRecepcionPasaLosBienesYGeneraElActa()
        ' recibe is a second employee in the same department, who takes over the asset. The folio
        ' is fresh so the acta can be found by it.
        Dim d = Resguardante(), idRes = Resguardo(d), recibe = Funcionario(d(1)), folio = Nuevo()
        Using ui As New Ui
            Dim f = Abrir(Of frmResguardos)(Function(p) p.tsbProResguardos)
            ElegirFuncionario(f, d)
            ui.OnForm(Of frmRecepcionDeResguardo)(Sub(r)
                                                      ' The employee combo carries ids as VB6 item data,
                                                      ' not in its text, so the index is found by
                                                      ' GetItemData rather than by Elegir.
                                                      r.cboFunRecibe.SelectedIndex = Enumerable.Range(0, r.cboFunRecibe.Items.Count).First(Function(i) Microsoft.VisualBasic.Compatibility.VB6.GetItemData(r.cboFunRecibe, i) = recibe)
                                                      r.grdGrid.Row = 1
                                                      Elegir(r.cboEstado, d(5))
                                                      r.BeginInvoke(Sub() r.tsbSolventar.PerformClick())
                                                  End Sub)
            ' the saved audit offers to edit the hand-over acta it generated (the Ui answers Yes)
            ui.OnForm(Of frmActasDatos)(Sub(a)
                                            a.txtFolio.Text = folio
                                            ' The folio is saved after the callback returns,
                                            ' leaving the Ui free to answer what the save shows.
                                            a.BeginInvoke(Sub() a.tsbGuardar.PerformClick())
                                        End Sub)
            ui.Then_(Function()
                         ' Returns False until the acta holds the new folio; only then is the acta
                         ' screen closed.
                         If CStr(Db("SELECT actFolio FROM Actas WHERE actIdResguardo = @p0", idRes)) <> folio Then Return False
                         Ui.Find(Of frmActasDatos).Close()
                         Return True
                     End Function)
            f.cmdEntregaRecepcion.PerformClick()
            f.Close()
        End Using
        ' The hand-over acta (actTipo 0) records the giver d(2) and the receiver.
        Assert.Equal(folio, Db("SELECT actFolio FROM Actas WHERE actIdResguardo = @p0 AND actTipo = 0 AND actIdFunc = @p1 AND actIdFuncRecibe = @p2", idRes, d(2), recibe))
        Assert.Equal(2, CInt(Db("SELECT resEstado FROM Resguardos WHERE resIdResguardo = @p0", idRes)))
        ' The asset now sits with the receiver (bieUbicacion) and is marked unavailable (0).
        Assert.Equal(recibe & "/0", Db("SELECT CAST(bieUbicacion AS varchar(10)) + '/' + CAST(bieDisponible AS varchar(10)) FROM Bienes WHERE bieIdBien = @p0", d(3)))
        ' A receipt of the receiver now holds the asset, under the same description.
        Assert.Equal("Resguardo - 1", Db("SELECT r.resDescripcion FROM Resguardos r JOIN ResguardosDetalle t ON t.dtrIdResguardo = r.resIdResguardo WHERE r.resIdFuncionario = @p0 AND t.dtrIdBien = @p1", recibe, d(3)))
    End Sub

    <Fact>
    Public Sub ActaLlenadaDesdeSuPlantilla()
        ' The receiver is named RECEPTOR so the printed acta can be searched for "RECEPTOR PAT
        ' MAT".
        Dim d = Resguardante(), idRes = Resguardo(d), recibe = Funcionario(d(1), "RECEPTOR"), folio = Nuevo()
        ' The acta is written straight to the table with actTipo 0, which the screen lists as an
        ' Entrega-Recepcion acta.
        Db("INSERT INTO Actas (actIdAuditoria, actIdResguardo, actIdFunc, actIdFuncRecibe, actCargo1, actFecha, actHora1, actHora2, actFolio, actTipo) VALUES (0, @p0, @p1, @p2, 'JEFE', GETDATE(), GETDATE(), GETDATE(), @p3, 0)", idRes, d(2), recibe, folio)
        Using ui As New Ui
            Dim f = Abrir(Of frmactasporfuncionario)(Function(p) p.tsbProActas)
            Elegir(f.cboAreas, d(0))
            Elegir(f.cboDepartamentos, d(1))
            Elegir(f.cboFuncionarios, d(2))
            ' The folio is in column 2; column 1 holds the receipt and column 3 the acta's kind.
            Fila(f.grdGrid, 2, folio)
            Assert.Equal({"Resguardo - 1", "Acta de Entrega-Recepcion"}, {f.grdGrid.get_TextMatrix(f.grdGrid.Row, 1), f.grdGrid.get_TextMatrix(f.grdGrid.Row, 3)})
            Dim antes = Libros()
            f.tsbImprimir.PerformClick()
            Dim acta = Texto(Libros().Except(antes).Single())
            Assert.Contains(folio, acta)
            Assert.Contains(Db("SELECT funNombre FROM Funcionarios WHERE funIdFuncionario = @p0", d(2)) & " PAT MAT", acta)
            Assert.Contains("RECEPTOR PAT MAT", acta)
            ' No "<<" may be left in the printed document.
            Assert.DoesNotContain("<<", acta)
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub AuditoriaParaElMovilConLosBienesDelEmpleado()
        Dim d = Resguardante(), nombre = Nuevo(), idFun = Funcionario(d(1), nombre)
        ' The test's asset is placed with the new employee.
        Db("UPDATE Bienes SET bieUbicacion = @p0 WHERE bieIdBien = @p1", idFun, d(3))
        ' A second asset with only a description, a key and a location, also placed with the
        ' employee.
        Db("INSERT INTO Bienes (bieBienDesc, bieClave, bieUbicacion, bieDisponible) VALUES ('SILLA', 'K2', @p0, 0)", idFun)
        Using ui As New Ui
            Dim f = Abrir(Of frmGenerarAuditoriaMovil)(Function(p) p.tsbProProgramacionAuditorias)
            ' The tree is searched at every level for the node with key "F" followed by the
            ' employee id. Single requires exactly one.
            f.trvArbol.Nodes.Find("F" & idFun, True).Single().Checked = True
            f.cmdGenerar.PerformClick()
            f.Close()
        End Using
        ' The generated file is named after the employee's full name with .pdb, and is read from
        ' the path Path.Combine builds from the current directory and "C:".
        Dim pdb = My.Computer.FileSystem.ReadAllBytes(IO.Path.Combine(Environment.CurrentDirectory, "C:", nombre & " PAT MAT.pdb"))
        Dim ansi = Text.Encoding.GetEncoding(1252)
        ' The name is read at offset 0 and the type text at offset 60.
        Assert.Equal({"BIENES", "DATAINVE"}, {ansi.GetString(pdb, 0, 6), ansi.GetString(pdb, 60, 8)})
        ' Bytes 76 and 77 form a big-endian count: 0 × 256 + 2 = 2 records, one for each asset.
        Assert.Equal(2, pdb(76) * 256 + pdb(77))
        ' the records, after the list and its two padding bytes: key and description, each closed by a NUL
        Dim registros = ansi.GetString(pdb, 78 + 8 * 2 + 2, pdb.Length - 96).Split(ChrW(0))
        ' SILLA comes first because "S" sorts before the "T" that every fresh description begins
        ' with.
        Assert.Equal({"K2", "SILLA", "K1", CStr(Db("SELECT bieBienDesc FROM Bienes WHERE bieIdBien = @p0", d(3))), ""}, registros) ' in the order of the descriptions
    End Sub

    <Fact>
    Public Sub ResguardosDeUnAreaExportadosAExcel()
        ' Two holders in different areas, each with a receipt. Only the first holder's area is
        ' exported.
        Dim d = Resguardante(), otra = Resguardante()
        Resguardo(d)
        Resguardo(otra)
        Dim desc = Function(x As Integer()) Db("SELECT bieBienDesc FROM Bienes WHERE bieIdBien = @p0", x(3))
        Using ui As New Ui
            Dim f = Abrir(Of frmExportarResguardosAExcel)(Function(p) p.tsbProExportarResguardosExcel)
            Elegir(f.cboAreas, d(0))
            Dim antes = Libros()
            f.cmdAceptar.PerformClick()
            Dim hoja = New Microsoft.Office.Interop.Excel.Application().Workbooks.Open(Libros().Except(antes).Single()).Worksheets(1)
            ' The first 40 rows by 13 columns of the first sheet are read into one flat list.
            Dim textos = (From r In Enumerable.Range(1, 40) From c In Enumerable.Range(1, 13) Select CStr(hoja.Cells(r, c).Value)).ToList()
            Assert.Contains(desc(d), textos)
            Assert.Contains(Db("SELECT funNombre FROM Funcionarios WHERE funIdFuncionario = @p0", d(2)) & " PAT MAT", textos)
            ' The other area's asset must not appear in the export.
            Assert.DoesNotContain(desc(otra), textos)
            f.Close()
        End Using
    End Sub

    ''' <summary>
    ''' A card reader on this machine (004's hotel readers, reached over TCP): to each connection it sends a
    ''' lone STX, then the card and three closing characters (CR, LF, ETX), which the screens strip.
    ''' </summary>
    Private Class Lector
        Implements IDisposable
        ''' <summary>
        ''' Listens on the given address. The port is fixed or, with 0, chosen by the system.
        ''' </summary>
        Private ReadOnly srv As Net.Sockets.TcpListener
        Public ReadOnly Id As Integer
        ''' <summary>The first byte the screen answered with (65 accepts the card, 66 refuses it); -1 until one comes.</summary>
        Public Respuesta As Integer = -1

        Public Sub New(ip As String, tarjeta As String, Optional sistema As Boolean = False, Optional puerto As Integer = 0)
            srv = New Net.Sockets.TcpListener(Net.IPAddress.Parse(ip), puerto)
            srv.Start()
            ' The reader is registered with the port actually bound, read from LocalEndpoint, so a
            ' port of 0 still stores a usable number. The sistema flag is stored in lecActivo.
            Id = CInt(Db("INSERT INTO Lectores (lecDescripcion, lecIP, lecPuerto, lecNivel, lecActivo) OUTPUT inserted.lecId VALUES (@p0, @p1, @p2, 0, @p3)", Nuevo(), ip, CType(srv.LocalEndpoint, Net.IPEndPoint).Port, sistema))
            Dim t As New Threading.Thread(Sub()
                                              Try
                                                  Do
                                                      ' Connections are served one after another.
                                                      ' AcceptTcpClient blocks until a screen connects.
                                                      Dim s = srv.AcceptTcpClient().GetStream()
                                                      s.WriteByte(2)
                                                      ' The pause makes the STX and the card arrive as
                                                      ' separate reads. ClavesLeidasDelLectorDelSistema
                                                      ' counts those two arrivals.
                                                      Threading.Thread.Sleep(200)
                                                      Dim b = Text.Encoding.ASCII.GetBytes(tarjeta & vbCrLf & Chr(3))
                                                      s.Write(b, 0, b.Length)
                                                      ' The answer is read on another task so the loop can
                                                      ' accept the next connection. Math.Max keeps an
                                                      ' answer already received: ReadByte's -1 at end of
                                                      ' stream can't replace a 65.
                                                      Threading.Tasks.Task.Run(Sub() Respuesta = Math.Max(Respuesta, s.ReadByte()))
                                                  Loop
                                              Catch ex As Exception ' stopped
                                              End Try
                                          End Sub) With {.IsBackground = True}
            t.Start()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            ' Stopping the listener also ends the background thread. The reader's row is removed
            ' so later screens don't connect to it.
            srv.Stop()
            Db("DELETE FROM Lectores WHERE lecId = @p0", Id)
        End Sub
    End Class

    <Fact>
    Public Sub LectoresYHabitaciones()
        Dim lector = Nuevo(), cuarto = Nuevo()
        Using ui As New Ui
            Dim l = Abrir(Of frmLectores)(Function(p) p.tsbHotLectores)
            l.tsbNuevo.PerformClick()
            l.txtDescripcion.Text = lector
            l.txtIP.Text = "127.0.0.1"
            ' Port 10001 is only stored here; nothing listens on it in this test.
            l.txtPuerto.Text = "10001"
            l.tsbGuardar.PerformClick()
            ' The reader's id is read back by its description, address and port, which also checks
            ' that all three were saved.
            Dim idLector = CInt(Db("SELECT lecId FROM Lectores WHERE lecDescripcion = @p0 AND lecIP = '127.0.0.1' AND lecPuerto = 10001", lector))
            Dim h = Abrir(Of frmHabitacion)(Function(p) p.tsbHotHabitaciones)
            h.tsbNuevo.PerformClick()
            h.txtHabitacion.Text = cuarto
            ' The room's reader combo carries reader ids, so it is chosen by the new reader's id.
            Elegir(h.cboLectores, idLector)
            h.tsbGuardar.PerformClick()
            Assert.Equal(idLector, CInt(Db("SELECT habIdLector FROM Habitaciones WHERE habHabitacion = @p0", cuarto)))
            Fila(h.grdGrid, 1, cuarto)
            ' Column 2 of the rooms grid shows the reader by its description.
            Assert.Equal(lector, h.grdGrid.get_TextMatrix(h.grdGrid.Row, 2))
            ' The room is deleted before its reader.
            h.tsbEliminar.PerformClick()
            Fila(l.grdGrid, 1, lector)
            l.tsbEliminar.PerformClick()
            ' Both counts must be 0, so their sum is 0 only when the room and the reader are both
            ' gone.
            Assert.Equal(0, CInt(Db("SELECT COUNT(*) FROM Habitaciones WHERE habHabitacion = @p0", cuarto)) + CInt(Db("SELECT COUNT(*) FROM Lectores WHERE lecId = @p0", idLector)))
            h.Close()
            l.Close()
        End Using
    End Sub

    <Fact>
    Public Sub ServicioTerminadoPorLaTarjetaLeidaEnLaHabitacion()
        ' The card is "N" followed by a fresh value, stored below as the employee's payroll key so
        ' the read card identifies them.
        Dim idArea = Area(), idDepto = Depto(idArea), idFun = Funcionario(idDepto), tarjeta = "N" & Nuevo()
        Db("UPDATE Funcionarios SET funClaveNomina = @p0 WHERE funIdFuncionario = @p1", tarjeta, idFun)
        ' a loopback address of its own: the screen tells its readers apart by address
        Using lector As New Lector("127.0.0." & (idFun Mod 200 + 20), tarjeta), ui As New Ui
            ' The room is occupied and bound to this test's reader.
            Dim idHab = CInt(Db("INSERT INTO Habitaciones (habHabitacion, habIdLector, habOcupada) OUTPUT inserted.habId VALUES (@p0, @p1, 1)", Nuevo(), lector.Id))
            ' An open request (status 0) for the room, assigned to the employee's department.
            Dim idSrv = CInt(Db("INSERT INTO ServiciosH (srhIdHabitacion, srhIdDepartamento, srhFechaAlta, srhStatus) OUTPUT inserted.srhId VALUES (@p0, @p1, GETDATE(), 0)", idHab, idDepto))
            Dim f = Abrir(Of frmServiciosH)(Function(p) p.tsbHotServicios)
            ' Opening the screen is enough: once it reads the card at the room's reader, the
            ' request must reach status 1.
            Assert.True(Ui.WaitUntil(Function() CInt(Db("SELECT srhStatus FROM ServiciosH WHERE srhId = @p0", idSrv)) = 1))
            ' The finished request records who closed it and the card that was read.
            Assert.Equal(idFun & "/" & tarjeta, Db("SELECT CAST(srhIdFuncionario AS varchar(10)) + '/' + srhClaveRFID FROM ServiciosH WHERE srhId = @p0", idSrv))
            ' focus goes to another screen while this one stays open: its reconnect timer's next tick still finds its readers
            f.GetType().GetMethod("OnLeave", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f, {EventArgs.Empty})
            ' The reconnect is run directly rather than by waiting for the timer.
            f.plReConectar()
            f.Close()
        End Using
    End Sub

    ''' <summary>Editing a finished request moves it to the department and room chosen and keeps how it was closed.</summary>
    <Fact>
    Public Sub ServicioTerminadoEditadoConservaSuCierre()
        ' Fixed start and end times, 90 minutes apart, so the values saved after the edit can be
        ' compared exactly.
        Dim idArea = Area(), idDepto = Depto(idArea), otroDepto = Depto(idArea), idFun = Funcionario(idDepto), alta = New Date(2024, 1, 2, 8, 0, 0), termino = alta.AddMinutes(90)
        ' A room with no reader (habIdLector 0), so nothing reads a card during this test.
        Dim idHab = CInt(Db("INSERT INTO Habitaciones (habHabitacion, habIdLector, habOcupada) OUTPUT inserted.habId VALUES (@p0, 0, 1)", Nuevo()))
        ' The request is already finished (status 1), closed by idFun with card N77.
        Dim idSrv = CInt(Db("INSERT INTO ServiciosH (srhIdHabitacion, srhIdDepartamento, srhIdFuncionario, srhFechaAlta, srhFechaTermino, srhStatus, srhClaveRFID) OUTPUT inserted.srhId VALUES (@p0, @p1, @p2, @p3, @p4, 1, 'N77')", idHab, idDepto, idFun, alta, termino))
        Dim campo = Function(c As String) Db($"SELECT {c} FROM ServiciosH WHERE srhId = @p0", idSrv)
        Using ui As New Ui
            Dim f = Abrir(Of frmServiciosH)(Function(p) p.tsbHotServicios)
            ' Column 0 holds the request id.
            Fila(f.grdGrid, 0, CStr(idSrv))
            f.tsbModificar.PerformClick()
            Elegir(f.cboArea, idArea)
            Elegir(f.cboDepartamento, otroDepto)
            ' Department and room are chosen by id through their combos.
            Elegir(f.cboHabitacion, idHab)
            ' The save is made only once the clock label shows a date.
            Assert.True(Ui.WaitUntil(Function() IsDate(f.lblFecha.Text))) ' the clock label has ticked
            f.tsbGuardar.PerformClick()
            f.Close()
        End Using
        ' The department moved to otroDepto while the status and the closing employee stayed the
        ' same.
        Assert.Equal({otroDepto, 1, idFun}, {"srhIdDepartamento", "srhStatus", "srhIdFuncionario"}.Select(Function(c) CInt(campo(c))))
        Assert.Equal("N77", campo("srhClaveRFID"))
        ' Both saved times are unchanged by the edit.
        Assert.Equal({alta, termino}, {CDate(campo("srhFechaAlta")), CDate(campo("srhFechaTermino"))})
    End Sub

    <Fact>
    Public Sub ClavesLeidasDelLectorDelSistema()
        ' sistema:=True registers this reader with lecActivo set, which is where the department
        ' and asset screens read keys from.
        Using lector As New Lector("127.0.0.1", "123456", sistema:=True), ui As New Ui
            Dim d = Abrir(Of frmdepartamentos)(Function(p) p.tsbCatDeptos)
            d.tsbNuevo.PerformClick()
            d.cmdLeer.PerformClick()
            ' The key arrives asynchronously, so the test waits for the text box to show it.
            Assert.True(Ui.WaitUntil(Function() d.txtRFID.Text = "123456"))
            d.Close()
            Dim b = Abrir(Of frmBienes)(Function(p) p.tsbCatBienes)
            b.tsbNuevo.PerformClick()
            b.cmdLeer.PerformClick()
            Assert.True(Ui.WaitUntil(Function() b.txtClave.Text = "123456"))
            b.Close()
        End Using
        ' a reply with no number in it carries no key: frmBienes ignores it without throwing out of the reader's
        ' event (a handler after its own still gets the reply), and the key typed stays
        Using lector As New Lector("127.0.0.1", "ABC", sistema:=True), ui As New Ui
            Dim b = Abrir(Of frmBienes)(Function(p) p.tsbCatBienes)
            b.tsbNuevo.PerformClick()
            b.txtClave.Text = "777"
            Dim llegadas = 0
            ' An extra handler added after the form's own. It counts every arrival, so the test
            ' sees whether the form's handler let the event go on.
            AddHandler b.Winsock1.DataArrival, Sub() llegadas += 1
            b.cmdLeer.PerformClick()
            ' Two arrivals: the lone STX, then the card with its closing characters.
            Assert.True(Ui.WaitUntil(Function() llegadas = 2)) ' the STX, then the reply
            Assert.Equal("777", b.txtClave.Text)
            b.Close()
        End Using
    End Sub
    ''' <summary>A guest's card read at the first reader of the guest entries (its address is setting LectorIP1) is accepted.</summary>
    <Fact>
    Public Sub EntradaDeHuesped()
        ' The setting is written before the screen opens. Each reader test uses its own loopback
        ' address, so two listeners can share port 10001.
        SaveSetting("ControldeActivos", "General", "LectorIP1", "127.0.0.2")
        Using lector As New Lector("127.0.0.2", "N123", puerto:=10001), ui As New Ui
            Dim f = Abrir(Of frmRegistroEntradasPrueba)(Function(p) p.tsbHotHuespedes)
            f.cboIP.SelectedIndex = 0
            f.cmdConectar.PerformClick()
            ' 65 is the byte that accepts the card, so the wait ends once the screen has answered
            ' with it.
            Assert.True(Ui.WaitUntil(Function() lector.Respuesta = 65))
            f.cmdConectar.PerformClick()
            ' A second click disconnects, and the button's caption returns to Conectar.
            Assert.Equal("Conectar", f.cmdConectar.Text)
            f.Close()
        End Using
    End Sub

    ''' <summary>Leer in the employees screen puts the card read at the reader (setting LectorIP1) in the payroll key.</summary>
    <Fact>
    Public Sub ClaveNominaLeidaDelLector()
        ' A loopback address of its own, so this listener on port 10001 can coexist with the one
        ' in EntradaDeHuesped.
        SaveSetting("ControldeActivos", "General", "LectorIP1", "127.0.0.3")
        Using lector As New Lector("127.0.0.3", "N555", puerto:=10001), ui As New Ui
            Dim f = Abrir(Of frmFuncionarios)(Function(p) p.tsbCatFuncionarios)
            f.tsbNuevo.PerformClick()
            f.cmdLeer.PerformClick()
            ' The card read at the reader lands in the payroll key field.
            Assert.True(Ui.WaitUntil(Function() f.txtClaveNomina.Text = "N555"))
            f.Close()
        End Using
    End Sub

    ''' <summary>The receipts to print list the receipts not printed yet, and only those.</summary>
    <Fact>
    Public Sub ResguardosPorImprimir()
        ' Two receipts for the same holder. The second is marked printed below, so exactly one of
        ' them is still to print.
        Dim d = Resguardante(), porImprimir = Resguardo(d), impreso = Resguardo(d)
        Db("UPDATE Resguardos SET resImpreso = 1 WHERE resIdResguardo = @p0", impreso)
        Using ui As New Ui
            Dim f = Abrir(Of frmresguardosPorImprimir)(Function(p) p.tsbProResguardosXImprimir)
            ' Column 0 of the grid holds the receipt ids.
            Dim ids = f.grdResguardos.Rows.Cast(Of DataGridViewRow).Select(Function(r) CInt(r.Cells(0).Value)).ToList
            Assert.Contains(porImprimir, ids)
            Assert.DoesNotContain(impreso, ids)
            f.Close()
        End Using
    End Sub

    ''' <summary>The users item of 004's main window opens the users screen, which lists the users.</summary>
    <Fact>
    Public Sub UsuariosDesdeLaVentanaAnterior()
        Using ui As New Ui
            Dim f = Abrir(Of frmUsuariosEx)(Function(p) p.tsbCatUsuarios)
            ' The list may fill after the screen shows, so the test waits until some cell,
            ' trimmed, reads admin.
            Assert.True(Ui.WaitUntil(Function() f.dgrdLista.Rows.Cast(Of DataGridViewRow).Any(Function(r) r.Cells.Cast(Of DataGridViewCell).Any(Function(c) Convert.ToString(c.Value).Trim = "admin"))))
            f.Close()
        End Using
    End Sub
End Class
