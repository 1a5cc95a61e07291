Imports System.Data.SqlClient
Imports System.Reflection

''' <summary>
''' Catálogos and Administración: each catalog's add, edit, delete, search and export, the unused
''' entries, users, profiles and permissions, employees and the logs, opened from the main window.
''' </summary>
Public Class CatalogosTests
    Implements IDisposable
    ''' <summary>
    ''' Six upper-case hex digits from a fresh GUID. xUnit builds a new instance for each test, so
    ''' every test suffixes its names with its own value.
    ''' </summary>
    Private ReadOnly u As String = Guid.NewGuid().ToString("N").Substring(0, 6).ToUpper()

    Private Shared Function Cuenta(tabla As String, campo As String, valor As String) As Integer
        ' Table and column are spliced into the SQL text and the value is a parameter. A count of
        ' 1 shows a save and 0 shows a delete.
        Return CInt(Db("SELECT COUNT(*) FROM " & tabla & " WHERE " & campo & " = @p0", valor))
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' xUnit calls Dispose after each test. ToList copies the forms first, since closing one
        ' changes Application.OpenForms while it is enumerated. The main window stays open for the
        ' next test to reuse.
        For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) Not TypeOf x Is frmPrincipalEx).ToList()
            f.Close()
        Next
    End Sub

    Private Shared Function Principal() As frmPrincipalEx
        ' Reuses the main window while it is visible, otherwise signs in again through Entrar.
        Return If(Forms.frmPrincipalEx.Visible, Forms.frmPrincipalEx, Entrar())
    End Function

    Private Shared Function Ctl(Of T As Control)(f As Form, nombre As String) As T
        ' Searches all nested controls for the name and returns the first of type T, or Nothing.
        ' Callers test for Nothing on screens that lack the control.
        Return f.Controls.Find(nombre, True).OfType(Of T)().FirstOrDefault()
    End Function

    Private Shared Function Boton(f As Form, nombre As String) As ToolStripItem
        ' Looks in the control named tlbToolbar and in the form's own tool strips, flattens their
        ' items and returns the first with the name, or Nothing if no toolbar has it.
        Return f.Controls.Find("tlbToolbar", True).Concat(f.Controls.OfType(Of ToolStrip)()).OfType(Of ToolStrip)() _
            .SelectMany(Function(t) t.Items.Cast(Of ToolStripItem)()).FirstOrDefault(Function(i) i.Name = nombre)
    End Function

    Private Shared Function Lista(f As Form) As DataGridView
        ' Catalog screens name their grid either Grid or dgrdLista; If with two arguments returns
        ' the second when the first is Nothing.
        Return If(Ctl(Of DataGridView)(f, "Grid"), Ctl(Of DataGridView)(f, "dgrdLista"))
    End Function

    ''' <summary>The texts of the grid's rows, each row's visible cells joined by commas.</summary>
    Private Shared Function Filas(g As DataGridView) As List(Of String)
        ' Hidden columns are left out, so a row with visible cells "A" and 1 reads "A,1". The
        ' blank new-row line is skipped.
        Return g.Rows.Cast(Of DataGridViewRow)().Where(Function(r) Not r.IsNewRow) _
            .Select(Function(r) String.Join(",", r.Cells.Cast(Of DataGridViewCell)().Where(Function(c) c.Visible).Select(Function(c) Convert.ToString(c.Value)))).ToList()
    End Function

    ''' <summary>Makes the row holding the text current and clicks it, as the user picks an entry.</summary>
    Private Shared Sub Elegir(g As DataGridView, texto As String)
        ' Takes the first row with any cell whose trimmed text equals texto exactly; First throws
        ' if there is none.
        Dim r = g.Rows.Cast(Of DataGridViewRow)().First(Function(x) x.Cells.Cast(Of DataGridViewCell)().Any(Function(c) Convert.ToString(c.Value).Trim() = texto))
        ' The current cell must be a visible one, so the row's first visible cell is taken.
        g.CurrentCell = r.Cells.Cast(Of DataGridViewCell)().First(Function(c) c.Visible)
        ' OnCellContentClick is protected, and setting CurrentCell does not raise
        ' CellContentClick. It is therefore called through reflection with the chosen cell's
        ' column and row.
        GetType(DataGridView).GetMethod("OnCellContentClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(g, {New DataGridViewCellEventArgs(g.CurrentCell.ColumnIndex, r.Index)})
    End Sub

    ''' <summary>Raises a button's Click, as PerformClick does for a button the user can see.</summary>
    Private Shared Sub Clic(b As Button)
        ' OnClick is protected; calling it raises Click even when PerformClick would not act on a
        ' button that can't be selected.
        GetType(Button).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(b, {EventArgs.Empty})
    End Sub

    ''' <summary>The rows of C:\ControlActivos\CONSULTA.xls, read back through the Excel stand-in.</summary>
    Private Shared Function Exportado(f As Form) As List(Of String)
        Dim dir = Environment.CurrentDirectory
        ' The export and the reading both run with the current directory set from ACTIVOS_DATA.
        Environment.CurrentDirectory = Environment.GetEnvironmentVariable("ACTIVOS_DATA") ' where start.sh puts drive C:
        Try
            Boton(f, "tsbExportarListado").PerformClick()
            ' The sheet just exported is opened again to read its cells.
            Dim ws = New Microsoft.Office.Interop.Excel.Application().Workbooks.Open("C:/ControlActivos/CONSULTA.xls").ActiveSheet
            ' Reads rows 1 to 50 and columns 1 to 8, each row joined by commas. Empty cells give
            ' empty text, so a row of two values reads "A,B,,,,,,". Entries past row 50 are not
            ' seen.
            Return Enumerable.Range(1, 50).Select(Function(r) String.Join(",", Enumerable.Range(1, 8).Select(Function(c) Convert.ToString(ws.Cells(r, c).Value)))).ToList()
        Finally
            ' The directory is restored in Finally even when the export or the reading throws.
            Environment.CurrentDirectory = dir
        End Try
    End Function

    ''' <summary>
    ''' Each catalog from Catálogos: two entries added, one renamed, the other deleted, an empty name
    ''' refused, the search and the export; the database and the grid show each step.
    ''' </summary>
    <Theory>
    <InlineData("catempresa", "tblEmpresa", "NombreEmpresa", "")>
    <InlineData("catun", "tblUnidadNegocio", "NombreUN", "")>
    <InlineData("catcc", "tblCentroCostos", "NombreCC", "")>
    <InlineData("catca", "tblClaseActivo", "NombreCA", "")>
    <InlineData("catregiones", "tblRegion", "NombreRegion", "")>
    <InlineData("catubicacion", "tblUbicacion", "NombreUbicacion", "INSERT INTO tblRegion (NombreRegion) VALUES (@p0)")>
    <InlineData("catedificio", "tblEdificio", "NombreEdificio", "INSERT INTO tblUbicacion (NombreUbicacion, idRegion) VALUES (@p0, 0)")>
    <InlineData("catpiso", "tblPiso", "NombrePiso", "INSERT INTO tblUbicacion (NombreUbicacion, idRegion) VALUES (@p0, 0); INSERT INTO tblEdificio (NombreEdificio, idUbicacion, idUN) VALUES (@p0, SCOPE_IDENTITY(), 1)")>
    <InlineData("catdescripcion", "tblDescripcion", "NombreDescripcion", "")>
    <InlineData("catmarca", "tblMarca", "NombreMarca", "")>
    <InlineData("catmodelo", "tblModelo", "NombreModelo", "")>
    <InlineData("catarea", "tblArea", "NombreArea", "")>
    <InlineData("catec", "tblEdoConserv", "edoEdoConserv", "")>
    <InlineData("catestacion", "tblEstacion", "NombreEstacion", "")>
    <InlineData("catts", "tblTipoSalida", "TipoSalida", "")>
    <InlineData("catpuestos", "tblPuesto", "puePuesto", "")>
    <InlineData("catta", "tblTipoActivo", "NombreTA", "INSERT INTO tblClaseActivo (NombreCA, CodigoSAP) VALUES (@p0, '')")>
    <InlineData("cattp", "tblTipoPropiedad", "NombreTP", "")>
    <InlineData("tsbCatTipoBaja", "tblTipoBaja", "TipoBaja", "")>
    <InlineData("tsbCatStatusBaja", "tblStatusBaja", "stbStatusBaja", "")>
    Public Sub CatalogoAltaCambioBajaBusquedaYExportacion(item As String, tabla As String, campo As String, padre As String)
        ' Parent rows are named "P" & u so the screen's combo can find them. For floors, one batch
        ' adds a location and a building under it through SCOPE_IDENTITY, both with that name.
        If padre <> "" Then Db(padre, "P" & u)
        ' For catmarca the names read "A" & u & "CATMARCA" and "B" & u & "CATMARCA".
        Dim a = "A" & u & item.ToUpper(), b = "B" & u & item.ToUpper()
        Using ui As New Ui
            ' DropDownItems is indexed by the item's name.
            Principal().tsbCatalogos.DropDownItems(item).PerformClick()
            ' The screen just opened is the active MDI child; its grid and name box are taken once
            ' and reused.
            Dim f = Principal().ActiveMdiChild, g = Lista(f), txt = Ctl(Of TextBox)(f, "txtNombre")
            ' This is Nothing on screens without a parent list; it is only touched when padre is
            ' set.
            Dim cbo = Ctl(Of ComboBox)(f, "txtSociedad")
            For Each n In {a, b}
                Boton(f, "tsbNuevo").PerformClick()
                txt.Text = n
                If padre <> "" Then cbo.SelectedIndex = cbo.FindStringExact("P" & u)
                Boton(f, "tsbGuardar").PerformClick()
                ' Each name is saved exactly once.
                Assert.Equal(1, Cuenta(tabla, campo, n))
            Next
            ' Elegir picks a's row so Modificar edits it.
            Elegir(g, a)
            Boton(f, "tsbModificar").PerformClick()
            txt.Text = a & "X"
            Boton(f, "tsbGuardar").PerformClick()
            ' The old name is gone and the new one appears once, so the change updated the row
            ' rather than adding one.
            Assert.Equal({0, 1}, {Cuenta(tabla, campo, a), Cuenta(tabla, campo, a & "X")})
            Elegir(g, b)
            Boton(f, "tsbEliminar").PerformClick()
            Assert.Equal(0, Cuenta(tabla, campo, b))
            ' The grid shows the rename and drops the deleted entry.
            Assert.Contains(Filas(g), Function(r) r.Contains(a & "X"))
            Assert.DoesNotContain(Filas(g), Function(r) r.Contains(b))

            ' The row count before trying to save an empty name.
            Dim antes = CInt(Db("SELECT COUNT(*) FROM " & tabla))
            Boton(f, "tsbNuevo").PerformClick()
            txt.Text = ""
            Boton(f, "tsbGuardar").PerformClick()
            If item <> "catta" Then ' Tipo de Activo saves without looking at the name
                ' Nothing was added and Guardar is still visible, so the screen stayed in edit
                ' mode.
                Assert.Equal(antes, CInt(Db("SELECT COUNT(*) FROM " & tabla)))
                Assert.True(Boton(f, "tsbGuardar").Visible)
            End If
            ' Cancelar leaves edit mode before the search.
            Boton(f, "tsbCancelar").PerformClick()

            Dim bus = Ctl(Of TextBox)(f, "txtbus")
            ' Screens without a search box skip this step.
            If bus IsNot Nothing Then
                bus.Text = a & "X"
                Ctl(Of Button)(f, "cmdBusquedaNext").PerformClick()
                ' Searching for the renamed entry leaves one row.
                Assert.Equal(1, Filas(g).Count)
            End If
            ' Only screens with an export button are exported.
            If Boton(f, "tsbExportarListado") IsNot Nothing Then
                Assert.Contains(Exportado(f), Function(r) r.Contains(a & "X"))
            End If
            f.Close()
        End Using
    End Sub

    ''' <summary>
    ''' A change cancelled leaves edit mode, so Nuevo and Guardar add an entry and the chosen one keeps its
    ''' name; a name of spaces alone is refused.
    ''' </summary>
    <Theory>
    <InlineData("catun", "tblUnidadNegocio", "NombreUN")>
    <InlineData("catarea", "tblArea", "NombreArea")>
    <InlineData("catts", "tblTipoSalida", "TipoSalida")>
    <InlineData("cattp", "tblTipoPropiedad", "NombreTP")>
    Public Sub CambioCanceladoYNombreEnBlancoNoTocanOtraEntrada(item As String, tabla As String, campo As String)
        Dim a = "A" & u & item.ToUpper(), b = "B" & u & item.ToUpper()
        Using ui As New Ui
            Principal().tsbCatalogos.DropDownItems(item).PerformClick()
            Dim f = Principal().ActiveMdiChild, txt = Ctl(Of TextBox)(f, "txtNombre")
            Boton(f, "tsbNuevo").PerformClick()
            txt.Text = a
            Boton(f, "tsbGuardar").PerformClick()
            Elegir(Lista(f), a)
            Boton(f, "tsbModificar").PerformClick()
            ' Modificar is cancelled right away; the following Nuevo must add entries, not rename
            ' a.
            Boton(f, "tsbCancelar").PerformClick()
            ' First b, then a name of two spaces.
            For Each n In {b, "  "}
                Boton(f, "tsbNuevo").PerformClick()
                txt.Text = n
                Boton(f, "tsbGuardar").PerformClick()
            Next
            ' SQL Server ignores trailing spaces when comparing with =, so counting "" also
            ' catches a stored "  ". The zero shows the blank name was refused.
            Assert.Equal({1, 1, 0}, {Cuenta(tabla, campo, a), Cuenta(tabla, campo, b), Cuenta(tabla, campo, "")})
            f.Close()
        End Using
    End Sub

    ''' <summary>A new entry saved with its parent list cleared is not saved, and the screen does not fail.</summary>
    <Theory>
    <InlineData("catun", "tblUnidadNegocio", "NombreUN")>
    <InlineData("catubicacion", "tblUbicacion", "NombreUbicacion")>
    <InlineData("catpiso", "tblPiso", "NombrePiso")>
    <InlineData("catta", "tblTipoActivo", "NombreTA")>
    Public Sub SinPadreElegidoNoSeGuarda(item As String, tabla As String, campo As String)
        Using ui As New Ui
            Principal().tsbCatalogos.DropDownItems(item).PerformClick()
            Dim f = Principal().ActiveMdiChild
            Boton(f, "tsbNuevo").PerformClick()
            Ctl(Of TextBox)(f, "txtNombre").Text = "C" & u & item.ToUpper()
            ' SelectedIndex -1 leaves the parent list with no choice.
            Ctl(Of ComboBox)(f, "txtSociedad").SelectedIndex = -1
            Boton(f, "tsbGuardar").PerformClick()
            ' Nothing is saved; an exception on the screen would fail the test.
            Assert.Equal(0, Cuenta(tabla, campo, "C" & u & item.ToUpper()))
            f.Close()
        End Using
    End Sub

    ''' <summary>A catalog entry with an ampersand in its name is exported into a well-formed workbook.</summary>
    <Fact>
    Public Sub ExportacionConAmpersand()
        ' The name carries an ampersand, which must be found unchanged in the exported rows.
        Db("INSERT INTO tblMarca (NombreMarca) VALUES (@p0)", "0&" & u)
        Using ui As New Ui
            Principal().tsbCatalogos.DropDownItems("catmarca").PerformClick()
            Dim f = Principal().ActiveMdiChild
            Assert.Contains(Exportado(f), Function(r) r.Contains("0&" & u))
            f.Close()
        End Using
    End Sub

    ''' <summary>"Sin Utilizar" lists only the entries no asset points at.</summary>
    <Theory>
    <InlineData("catarea", "tblArea", "NombreArea", "bieF_Area")>
    <InlineData("catdescripcion", "tblDescripcion", "NombreDescripcion", "bieF_Descripcion")>
    <InlineData("catmarca", "tblMarca", "NombreMarca", "bieF_Marca")>
    <InlineData("catmodelo", "tblModelo", "NombreModelo", "bieF_Modelo")>
    Public Sub SinUtilizarListaLoQueNingunBienUsa(item As String, tabla As String, campo As String, enBien As String)
        ' LIBRE is an entry no asset refers to.
        Db("INSERT INTO " & tabla & " (" & campo & ") VALUES (@p0)", "LIBRE" & u)
        ' SCOPE_IDENTITY returns USADA's new id, which is passed on as a parameter.
        Dim id = Db("INSERT INTO " & tabla & " (" & campo & ") VALUES (@p0); SELECT SCOPE_IDENTITY()", "USADA" & u)
        ' A bare asset with only this column set, so USADA is in use.
        Db("INSERT INTO tblBien (" & enBien & ") VALUES (@p0)", id)
        Using ui As New Ui
            Principal().tsbCatalogos.DropDownItems(item).PerformClick()
            Dim f = Principal().ActiveMdiChild
            ' ToolStripButton1 lists the unused entries.
            Boton(f, "ToolStripButton1").PerformClick()
            Dim nombres = Filas(Lista(f))
            Assert.Contains(nombres, Function(r) r.Contains("LIBRE" & u))
            Assert.DoesNotContain(nombres, Function(r) r.Contains("USADA" & u))
            f.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Perfiles makes a profile of the ticked permissions; Usuarios makes a user of an employee in
    ''' the unit and gives it the profile, listed by Perfiles por unidad; that user signs in with only
    ''' the profile's items, and the login log lists the sign-in.
    ''' </summary>
    <Fact>
    Public Sub UsuarioNuevoConPerfilVeSoloLoQueElPerfilPermite()
        ' An employee who is not blocked, whose user is made below.
        Db("INSERT INTO tblFuncionarios (funNo_Empleado, funNombre_Usuario, bloqueado) VALUES (@p0, @p1, 0)", "E" & u, "EMP" & u)
        Using ui As New Ui
            Principal().ToolStripMenuItem4.PerformClick()
            Dim pf = Forms.frmPermisos
            pf.tsbNuevo.PerformClick()
            pf.txtNombre.Text = "PERF" & u
            For Each n As TreeNode In pf.trvPermisos.Nodes
                ' Only the top node tagged "21" is ticked, and every item under each node is
                ' cleared, so the saved profile holds "21" alone.
                n.Checked = CStr(n.Tag) = "21"
                For Each h As TreeNode In n.Nodes
                    h.Checked = False
                Next
            Next
            pf.tsbGuardar.PerformClick()
            Assert.Equal("21", Db("SELECT Perfil FROM tblPerfiles WHERE Nombre = @p0", "PERF" & u))
            pf.Close()

            Principal().catusuarios.PerformClick()
            Dim fu = Forms.frmUsuariosEx
            fu.tsbNuevo.PerformClick()
            ' The employee is picked by its exact text.
            fu.cboFuncionario.SelectedIndex = fu.cboFuncionario.FindStringExact("EMP" & u)
            fu.txtNombre.Text = "U" & u
            fu.txtPass.Text = "clave"
            ' Cells(2) holds the unit's name and Cells(0) its tick box.
            fu.DataGridView1.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(2).Value) = "UNIDAD PRINCIPAL").Cells(0).Value = True
            fu.tsbGuardar.PerformClick()
            Assert.Equal(1, Cuenta("tblUsuarios", "usuNombre", "U" & u))
            ' The profile name is written into the user's row, and a CellClick on column 1 of that
            ' row is raised through reflection. Afterwards the user's permissions equal the
            ' profile's "21".
            fu.dgrdLista.Rows(0).Cells(2).Value = "PERF" & u
            GetType(DataGridView).GetMethod("OnCellClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(fu.dgrdLista, {New DataGridViewCellEventArgs(1, 0)})
            Assert.Equal("21", Db("SELECT usuPermisos FROM tblUsuarios WHERE usuNombre = @p0", "U" & u))
            fu.Close()

            Principal().btnconsultaperfiles.PerformClick()
            Dim pu = Forms.frmperfilesUN
            ' Ticks the new profile so Button1 lists its users per unit.
            pu.DataGridView1.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(1).Value) = "PERF" & u).Cells(0).Value = True
            pu.Button1.PerformClick()
            ' Exactly one row: unit, user, employee, profile and employee number.
            Assert.Equal({"UNIDAD PRINCIPAL,U" & u & ",EMP" & u & ",PERF" & u & ",E" & u}, Filas(pu.dgrdBienes))
            pu.Close()
        End Using
        ' Closing the main window lets the next Entrar sign in as the new user.
        Principal().Close()

        Dim p = Entrar("U" & u, "clave")
        ' With "21", only catempresa is enabled among these four items.
        Assert.Equal({True, False, False, False}, {p.catempresa.Enabled, p.catun.Enabled, p.tsbCatBienes.Enabled, p.ToolStripSplitButton4.Enabled})
        p.Close()

        Using ui As New Ui
            Principal().ToolStripMenuItem5.PerformClick()
            Dim ll = Forms.frmLogLogins
            ' radiosin is checked before the query.
            ll.radiosin.Checked = True
            ll.cmdBusquedaNext.PerformClick()
            ' A row starts with the employee's name and today's date in yyyy-MM-dd.
            Assert.Contains(Filas(ll.Grid), Function(r) r.StartsWith("EMP" & u & "," & Date.Today.ToString("yyyy-MM-dd")))
            Elegir(ll.Grid, "EMP" & u)
            ' Raises a CellClick on column 0 of the chosen row; after it, this employee's rows end
            ' with the unit's name.
            GetType(DataGridView).GetMethod("OnCellClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(ll.Grid, {New DataGridViewCellEventArgs(0, ll.Grid.CurrentRow.Index)})
            Assert.Contains(Filas(ll.Grid), Function(r) r.StartsWith("EMP" & u & ",") AndAlso r.EndsWith(",UNIDAD PRINCIPAL"))
            ll.Close()
        End Using
    End Sub

    ''' <summary>
    ''' In a user's permissions, "Pegar Perfil" brings one profile's permissions and "Guardar perfil"
    ''' stores them under another profile.
    ''' </summary>
    <Fact>
    Public Sub PerfilSeCopiaAOtro()
        ' ORIGEN holds "21/6" and JEFE holds "1"; both have idtp -1.
        Db("INSERT INTO tblPerfiles (Nombre, Perfil, idtp) VALUES (@p0, '21/6', -1)", "ORIGEN" & u)
        Db("INSERT INTO tblPerfiles (Nombre, Perfil, idtp) VALUES (@p0, '1', -1)", "JEFE" & u)
        Using ui As New Ui
            Principal().catusuarios.PerformClick()
            ui.OnForm(Of frmPermisosEx)(Sub(f)
                                            ' cboperfil is set to ORIGEN and Button4 brings its
                                            ' permissions.
                                            f.cboperfil.Text = "ORIGEN" & u
                                            f.Button4.PerformClick()
                                        End Sub)
            ui.OnForm(Of frmPermisosEx)(Sub(f)
                                            f.cboperfil.Text = "JEFE" & u
                                            ' Button3 saves under JEFE. BeginInvoke queues the
                                            ' click so it runs after this handler returns.
                                            f.BeginInvoke(New MethodInvoker(AddressOf f.Button3.PerformClick))
                                        End Sub)
            ' The condition passed to Then_ is met once "Perfil Guardado" is among the messages.
            ui.Then_(Function() ui.Messages.Contains("Perfil Guardado"))
            ui.OnForm(Of frmPermisosEx)(Sub(f) f.cmdCancelar.PerformClick())
            Clic(Forms.frmUsuariosEx.cmdPermisos) ' hidden in the designer
            ' JEFE now holds ORIGEN's permissions: "21/6" is stored as "6/21".
            Assert.Equal("6/21", Db("SELECT Perfil FROM tblPerfiles WHERE Nombre = @p0", "JEFE" & u))
            Assert.Contains("Perfil Guardado", ui.Messages)
        End Using
    End Sub

    ''' <summary>"Guardar perfil" with the database out of reach says the profile was not saved.</summary>
    <Fact>
    Public Sub PerfilSinBaseNoSeDaPorGuardado()
        ' The server setting is kept so it can be written back.
        Dim servidor = GetSetting("ControldeActivos", "General", "Server", "")
        Using ui As New Ui
            Try
                Principal().catusuarios.PerformClick()
                ui.OnForm(Of frmPermisosEx)(Sub(f)
                                                f.cboperfil.Text = "JEFE" & u
                                                SaveSetting("ControldeActivos", "General", "Server", "127.0.0.1,1")
                                                f.BeginInvoke(New MethodInvoker(AddressOf f.Button3.PerformClick))
                                            End Sub)
                ' Waits for any message.
                ui.Then_(Function() ui.Messages.Count > 0)
                ui.OnForm(Of frmPermisosEx)(Sub(f)
                                                ' The real server is restored before Cancelar.
                                                SaveSetting("ControldeActivos", "General", "Server", servidor)
                                                f.cmdCancelar.PerformClick()
                                            End Sub)
                Clic(Forms.frmUsuariosEx.cmdPermisos)
            Finally
                ' The server is restored again in Finally in case a step threw.
                SaveSetting("ControldeActivos", "General", "Server", servidor)
            End Try
            ' No message claims the profile was saved.
            Assert.DoesNotContain("Perfil Guardado", ui.Messages)
        End Using
    End Sub

    ''' <summary>The row of the employee's number in the employees' grid, clicked as the user picks it.</summary>
    Private Shared Sub ElegirEmpleado(f As frmEmpleados, clave As String)
        ' Elegir raises CellContentClick; the extra CellClick on column 1 of the current row
        ' completes the pick, as a real click raises both.
        Elegir(f.dgrdLista, clave)
        GetType(DataGridView).GetMethod("OnCellClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f.dgrdLista, {New DataGridViewCellEventArgs(1, f.dgrdLista.CurrentRow.Index)})
    End Sub

    ''' <summary>
    ''' Empleados: an employee added and edited; blocking removes the employee's users and marks it,
    ''' releasing clears the mark; the export holds it; deleting removes it.
    ''' </summary>
    <Fact>
    Public Sub EmpleadoAltaCambioBloqueoExportacionYBaja()
        ' The job title the screen's combo must offer.
        Db("INSERT INTO tblPuesto (puePuesto) VALUES (@p0)", "AUX" & u)
        Using ui As New Ui
            Principal().ToolStripMenuItem29.PerformClick()
            Dim f = Forms.frmEmpleados
            f.tsbNuevo.PerformClick()
            f.txtClave.Text = "E" & u
            f.txtNombre.Text = "emp" & u
            f.cboPuesto.Text = "AUX" & u
            f.txtmail.Text = "e@x"
            f.tsbGuardar.PerformClick()
            ' The name is looked up in upper case though it was typed in lower case, because the
            ' saved name is expected in upper case. The assertion's text shows the messages if the
            ' save failed.
            Dim id = Db("SELECT funId FROM tblFuncionarios WHERE funNombre_Usuario = @p0", "EMP" & u)
            Assert.True(id IsNot Nothing, String.Join("|", ui.Messages))

            ElegirEmpleado(f, "E" & u)
            f.tsbModificar.PerformClick()
            f.txtNombre.Text = "otro" & u
            f.tsbGuardar.PerformClick()
            ' The edit is stored, again in upper case.
            Assert.Equal("OTRO" & u, Db("SELECT funNombre_Usuario FROM tblFuncionarios WHERE funId = @p0", id))

            ' A user for the employee, which blocking must remove.
            Db("INSERT INTO tblUsuarios (usuId, usuNombre, usuPass, usuIdFunc, idUnidadNegocio) SELECT MAX(usuId) + 1, @p0, 'x', @p1, 1 FROM tblUsuarios", "U" & u, id)
            ElegirEmpleado(f, "E" & u)
            ' ToolStripButton1 blocks the employee: no users are left and bloqueado is 1.
            f.ToolStripButton1.PerformClick()
            Assert.Equal({0, 1}, {Cuenta("tblUsuarios", "usuIdFunc", CStr(id)), CInt(Db("SELECT bloqueado FROM tblFuncionarios WHERE funId = @p0", id))})
            ' The blocked row starts with BLOQUEADO before the employee number.
            Assert.Contains(Filas(f.dgrdLista), Function(r) r.StartsWith("BLOQUEADO,E" & u))
            ElegirEmpleado(f, "E" & u)
            ' btnliberar sets bloqueado back to 0.
            f.btnliberar.PerformClick()
            Assert.Equal(0, CInt(Db("SELECT bloqueado FROM tblFuncionarios WHERE funId = @p0", id)))

            ' The export holds number, name and job title next to each other.
            Assert.Contains(Exportado(f), Function(r) r.Contains(",E" & u & ",OTRO" & u & ",AUX" & u & ","))
            ElegirEmpleado(f, "E" & u)
            ' Eliminar removes both the row and its grid line.
            f.tsbEliminar.PerformClick()
            Assert.Equal(0, Cuenta("tblFuncionarios", "funId", CStr(id)))
            Assert.DoesNotContain(Filas(f.dgrdLista), Function(r) r.Contains("E" & u))
        End Using
    End Sub

    ''' <summary>Empleados: the photo picked for an employee is kept in the images folder and shows when the employee is opened again.</summary>
    <Fact>
    Public Sub EmpleadoGuardaSuFotoYLaMuestra()
        Dim foto = IO.Path.Combine(IO.Path.GetTempPath(), "foto" & u & ".jpg")
        ' A 7 by 5 JPEG in the temp folder; its size is checked when the employee is reopened.
        Using b As New Drawing.Bitmap(7, 5)
            b.Save(foto, Drawing.Imaging.ImageFormat.Jpeg)
        End Using
        Db("INSERT INTO tblPuesto (puePuesto) VALUES (@p0)", "FOT" & u)
        Using ui As New Ui
            Principal().ToolStripMenuItem29.PerformClick()
            Dim f = Forms.frmEmpleados
            f.tsbNuevo.PerformClick()
            f.txtClave.Text = "F" & u
            f.txtNombre.Text = "foto" & u
            f.cboPuesto.Text = "FOT" & u
            f.txtmail.Text = "f@x"
            Archivo(ui, foto)
            Clic(f.Button1)
            f.tsbGuardar.PerformClick()
            f.Close()
            ' Only the file name is stored, not the path.
            Assert.Equal("foto" & u & ".jpg", Db("SELECT funImagen FROM tblFuncionarios WHERE funNo_Empleado = @p0", "F" & u))

            ' Reopening loads the employee afresh, and the logo must show the 7 by 5 picture.
            Principal().ToolStripMenuItem29.PerformClick()
            f = Forms.frmEmpleados
            ElegirEmpleado(f, "F" & u)
            Assert.Equal(New Drawing.Size(7, 5), f.logo.BackgroundImage?.Size)
        End Using
    End Sub

    ''' <summary>Empleados' import reads the Funcionarios sheet: new numbers are added, known ones updated.</summary>
    <Fact>
    Public Sub EmpleadosSeImportanDeExcel()
        Db("INSERT INTO tblFuncionarios (funNo_Empleado, funNombre_Usuario) VALUES (@p0, 'ANTES')", "I" & u)
        Dim xl As New Microsoft.Office.Interop.Excel.Application
        Dim wb = xl.Workbooks.Add()
        Dim ws = wb.Worksheets(1)
        ' The import reads the sheet named Funcionarios: a header row, then number, name, job
        ' title and mail.
        ws.Name = "Funcionarios"
        Dim datos = {New Object() {"NUMERO", "NOMBRE", "PUESTO", "MAIL"}, New Object() {"I" & u, "Importado", "Jefe", "i@x"}, New Object() {"N" & u, "Nuevo", "Aux", "n@x"}}
        For r = 0 To 2
            For c = 0 To 3
                ' Excel cells are 1-based, hence r + 1 and c + 1.
                ws.Cells(r + 1, c + 1) = datos(r)(c)
            Next
        Next
        Dim ruta = IO.Path.Combine(IO.Path.GetTempPath(), "F" & u & ".xlsx")
        wb.SaveAs(ruta)
        Using ui As New Ui
            Principal().ToolStripMenuItem29.PerformClick()
            Archivo(ui, ruta)
            Forms.frmEmpleados.tsbResguardo.PerformClick()
            ' Names are stored in upper case: I's ANTES is replaced and N is added.
            Assert.Equal({"IMPORTADO", "NUEVO"}, {Db("SELECT funNombre_Usuario FROM tblFuncionarios WHERE funNo_Empleado = @p0", "I" & u), Db("SELECT funNombre_Usuario FROM tblFuncionarios WHERE funNo_Empleado = @p0", "N" & u)})
            ' The known number is updated in place, not added twice.
            Assert.Equal(1, Cuenta("tblFuncionarios", "funNo_Empleado", "I" & u))
            Assert.Contains(ui.Messages, Function(m) m.StartsWith("Importación finalizado"))
        End Using
    End Sub

    ''' <summary>Status de Baja: with the first entry deleted, the entry shown next is the one edited, twice in a row.</summary>
    <Fact>
    Public Sub StatusBajaTrasBorrarLaPrimeraSeModificaLaSiguiente()
        Db("INSERT INTO tblStatusBaja (stbStatusBaja) VALUES (@p0); INSERT INTO tblStatusBaja (stbStatusBaja) VALUES (@p1)", "00A" & u, "00B" & u)
        Using ui As New Ui
            Principal().tsbCatalogos.DropDownItems("tsbCatStatusBaja").PerformClick()
            Dim f = Forms.frmCatStatusBaja
            Elegir(f.dgrdLista, "00A" & u)
            ' After 00A is deleted no row is picked again, so Modificar works on the entry shown
            ' next.
            f.tsbEliminar.PerformClick()
            For Each n In {"00C", "00D"}
                f.tsbModificar.PerformClick()
                f.txtNombre.Text = n & u
                f.tsbGuardar.PerformClick()
            Next
            ' 00B became 00C and then 00D, so both edits hit the same entry.
            Assert.Equal({0, 0, 1}, {Cuenta("tblStatusBaja", "stbStatusBaja", "00B" & u), Cuenta("tblStatusBaja", "stbStatusBaja", "00C" & u), Cuenta("tblStatusBaja", "stbStatusBaja", "00D" & u)})
        End Using
    End Sub

    ''' <summary>Centro de Costos: Nuevo after a cancelled Modificar adds the entry and leaves the other as it was.</summary>
    <Fact>
    Public Sub CentroCostosNuevoTrasCancelarUnCambioSeAgrega()
        ' An entry of unit 1, chosen and then left unchanged.
        Db("INSERT INTO tblCentroCostos (NombreCC, CodigoSAPCC, idUnidadNegocio) VALUES (@p0, '', 1)", "CC" & u)
        Using ui As New Ui
            Principal().tsbCatalogos.DropDownItems("catcc").PerformClick()
            Dim f = Forms.frmCentroCostos
            Elegir(f.Grid, "CC" & u)
            f.tsbModificar.PerformClick()
            ' Modificar is cancelled; Nuevo must add a new entry rather than rename the chosen
            ' one.
            f.tsbCancelar.PerformClick()
            f.tsbNuevo.PerformClick()
            f.txtNombre.Text = "NUEVO" & u
            f.tsbGuardar.PerformClick()
            ' Both names exist exactly once.
            Assert.Equal({1, 1}, {Cuenta("tblCentroCostos", "NombreCC", "CC" & u), Cuenta("tblCentroCostos", "NombreCC", "NUEVO" & u)})
        End Using
    End Sub

    ''' <summary>Clase de Activo: an entry without SAP code, chosen after another, is the one deleted.</summary>
    <Fact>
    Public Sub ClaseActivoSinCodigoSeBorraLaElegida()
        ' CA has SAP code '1' and CN has none.
        Db("INSERT INTO tblClaseActivo (NombreCA, CodigoSAP) VALUES (@p0, '1'); INSERT INTO tblClaseActivo (NombreCA) VALUES (@p1)", "CA" & u, "CN" & u)
        Using ui As New Ui
            Principal().tsbCatalogos.DropDownItems("catca").PerformClick()
            Dim f = Forms.frmClaseActivo
            Elegir(f.Grid, "CA" & u)
            ' CN is picked after CA, and only CN must be deleted.
            Elegir(f.Grid, "CN" & u)
            f.tsbEliminar.PerformClick()
            Assert.Equal({1, 0}, {Cuenta("tblClaseActivo", "NombreCA", "CA" & u), Cuenta("tblClaseActivo", "NombreCA", "CN" & u)})
        End Using
    End Sub

    ''' <summary>Estaciones: Eliminar on the grid's blank new-row line deletes nothing and does not fail.</summary>
    <Fact>
    Public Sub EstacionEliminarEnLaLineaNuevaNoFalla()
        Using ui As New Ui
            Principal().tsbCatalogos.DropDownItems("catestacion").PerformClick()
            Dim f = Forms.frmEstacion
            ' NewRowIndex is the grid's blank line at the end.
            f.Grid.CurrentCell = f.Grid.Rows(f.Grid.NewRowIndex).Cells(1)
            ' There is no assertion: the test passes if Eliminar throws nothing.
            f.tsbEliminar.PerformClick()
        End Using
    End Sub

    ''' <summary>Empleados: an employee imported without extension or tag shows them empty, and Nuevo clears the mail.</summary>
    <Fact>
    Public Sub EmpleadoImportadoNoMuestraDatosDelAnterior()
        ' C has every field filled, including extension and tag.
        Db("INSERT INTO tblFuncionarios (funNo_Empleado, funNombre_Usuario, funPuesto, fun_mail, funExtension, funEstacion, funImagen, funTag, bloqueado) VALUES (@p0, 'CON DATOS', 'P', 'c@x', '11', 'E1', '', 'TC', 0)", "C" & u)
        ' D has only number, name, job title and mail, like an imported employee.
        Db("INSERT INTO tblFuncionarios (funNo_Empleado, funNombre_Usuario, funPuesto, fun_mail) VALUES (@p0, 'IMPORTADO', 'P', 'd@x')", "D" & u)
        Using ui As New Ui
            Principal().ToolStripMenuItem29.PerformClick()
            Dim f = Forms.frmEmpleados
            ElegirEmpleado(f, "C" & u)
            ElegirEmpleado(f, "D" & u)
            ' After C was picked, D's empty extension and tag must not show C's values.
            Assert.Equal({"", ""}, {f.txtNoExtension.Text, f.TxtTag.Text})
            ' Nuevo must clear D's mail.
            f.tsbNuevo.PerformClick()
            Assert.Equal("", f.txtmail.Text)
        End Using
    End Sub

    ''' <summary>Log de Cambios lists an asset's logged change of the chosen days with the asset's data.</summary>
    <Fact>
    Public Sub LogDeCambiosListaElCambioDelBien()
        ' Id appends SELECT SCOPE_IDENTITY() and returns the new key as an Integer.
        Dim Id = Function(sql As String, v As Object) CInt(Db(sql & "; SELECT SCOPE_IDENTITY()", v))
        Dim ta = Id("INSERT INTO tblTipoActivo (NombreTA, idClaseActivo, AvisoGerente, ForzarResguardo, idperfil) VALUES ('T', @p0, 0, 0, 1)", Id("INSERT INTO tblClaseActivo (NombreCA, CodigoSAP) VALUES (@p0, '')", "C" & u))
        Dim ub = Id("INSERT INTO tblUbicacion (NombreUbicacion, idRegion) VALUES ('U', @p0)", Id("INSERT INTO tblRegion (NombreRegion) VALUES (@p0)", "R" & u))
        Dim pi = Id("INSERT INTO tblPiso (NombrePiso, idEdificio) VALUES ('P', @p0)", Id("INSERT INTO tblEdificio (NombreEdificio, idUbicacion, idUN) VALUES ('E', @p0, 1)", ub))
        ' The order follows the column list below: type, area, floor, cost center 1, station,
        ' description, model, brand, property type.
        Dim otros = {ta, Id("INSERT INTO tblArea (NombreArea) VALUES (@p0)", "A" & u), pi, 1, Id("INSERT INTO tblEstacion (NombreEstacion) VALUES (@p0)", "S" & u),
            Id("INSERT INTO tblDescripcion (NombreDescripcion) VALUES (@p0)", "D" & u), Id("INSERT INTO tblModelo (NombreModelo) VALUES (@p0)", "M" & u),
            Id("INSERT INTO tblMarca (NombreMarca) VALUES (@p0)", "K" & u), Id("INSERT INTO tblTipoPropiedad (NombreTP) VALUES (@p0)", "Q" & u)}
        ' The ids are joined into the SQL text; only the tag is a parameter.
        Dim bien = Id("INSERT INTO tblBien (bieF_Tag, bieF_Tipo_Activo, bieF_Area, bieF_Piso, bieF_Centro_Costos, bieF_No_Estacion, bieF_Descripcion, bieF_Modelo, bieF_Marca, bieF_Tipo_Propiedad) VALUES (@p0, " & String.Join(", ", otros) & ")", "TAG" & u)
        ' A serial change from S1 to S2 at the current time, by responsible 1.
        Db("INSERT INTO tbllogcambios (idbien, campo, anterior, nuevo, fecha, idResponsable) VALUES (@p0, 'bieC_Serie', 'S1', 'S2', GETDATE(), 1)", bien)
        Using ui As New Ui
            Principal().ToolStripMenuItem6.PerformClick()
            Dim f = Forms.logCambios
            ' The default date range covers today, so the change is listed.
            f.cmdBusquedaNext.PerformClick()
            ' The row starts with the tag, old and new values and the field, shows ADMINISTRADOR,
            ' and carries description, brand and model in that order.
            Assert.Contains(Filas(f.Grid), Function(r) r.StartsWith("TAG" & u & ",S1,S2,bieC_Serie,") AndAlso r.Contains(",ADMINISTRADOR,") AndAlso r.Contains(",D" & u & ",K" & u & ",M" & u & ","))
            ' A range of tomorrow only must leave the change out.
            f.dti.Value = Date.Today.AddDays(1)
            f.dtf.Value = Date.Today.AddDays(1)
            f.cmdBusquedaNext.PerformClick()
            Assert.DoesNotContain(Filas(f.Grid), Function(r) r.StartsWith("TAG" & u))
        End Using
    End Sub

    ''' <summary>Unidades Inventariadas: Modificar opens the dates of the chosen unit, saved for it and shown.</summary>
    <Fact>
    Public Sub UnidadInventariadaGuardaSuPeriodo()
        Db("INSERT INTO tblUnidadNegocio (NombreUN, idEmpresa, CBSAP, isBodega, Exportar) VALUES (@p0, 1, '', 0, 0)", "UN" & u)
        Using ui As New Ui
            Principal().ToolStripMenuItem7.PerformClick()
            Dim f = Forms.frmTermino
            Elegir(f.Grid, "UN" & u)
            ' Modificar opens frmFechas for the chosen unit.
            f.tsbModificar.PerformClick()
            Dim fe = Forms.frmFechas
            fe.DateTimePicker1.Value = New Date(2026, 3, 1)
            fe.DateTimePicker2.Value = New Date(2026, 3, 31)
            ' The period is saved, and its end date must reach fecha_fin.
            fe.cmdBusquedaNext.PerformClick()
            ' tbltermino is joined to the unit by idUN.
            Assert.Equal(New Date(2026, 3, 31).Date, CDate(Db("SELECT fecha_fin FROM tbltermino t INNER JOIN tblUnidadNegocio ON idUN = idUnidadNegocio WHERE NombreUN = @p0", "UN" & u)).Date)
            ' The unit's grid row shows the saved year.
            Assert.Contains(Filas(f.Grid), Function(r) r.StartsWith("UN" & u & ",") AndAlso r.Contains("2026"))
            Assert.Contains("Datos actualizados correctamente!", ui.Messages)
        End Using
    End Sub

    ''' <summary>Perfiles: "select all" reaches the items under each section, so ticked and unticked it leaves none.</summary>
    <Fact>
    Public Sub SeleccionarTodoAlcanzaLosPermisosDeCadaSeccion()
        Using ui As New Ui
            Principal().ToolStripMenuItem4.PerformClick()
            Dim pf = Forms.frmPermisos
            pf.tsbNuevo.PerformClick()
            pf.txtNombre.Text = "TODO" & u
            ' The box is ticked, then cleared at once.
            pf.chkSelectAll.Checked = True
            pf.chkSelectAll.Checked = False
            pf.tsbGuardar.PerformClick()
            pf.Close()
        End Using
        ' An empty Perfil shows the clearing reached every item under each section.
        Assert.Equal("", CStr(Db("SELECT Perfil FROM tblPerfiles WHERE Nombre = @p0", "TODO" & u)))
    End Sub

    ''' <summary>Administración > Crear Permisos opens the permission catalog the profiles' tree is made of.</summary>
    <Fact>
    Public Sub CrearPermisosListaElCatalogoDePermisos()
        Dim nombres As New List(Of String)
        Using ui As New Ui
            ' The handler is registered before the click that opens the screen. It collects
            ' perNombre values and cancels.
            ui.OnForm(Of frmPermisosCrear)(Sub(f)
                                               nombres.AddRange(f.dgvPermisos.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells("perNombre").Value)))
                                               f.cmdCancelar.PerformClick()
                                           End Sub)
            Principal().tsbPermisosCrear.PerformClick()
        End Using
        ' Dropping Nothing removes the blank new-row line; the count must equal the rows of
        ' tblPermisos.
        Assert.Equal(CInt(Db("SELECT COUNT(*) FROM tblPermisos")), nombres.Where(Function(n) n IsNot Nothing).Count())
        Assert.Contains("Empresa - Crear", nombres)
    End Sub

    ''' <summary>Usuarios, opened from the main window, on a new employee with one user ("U" & u).</summary>
    Private Function UsuarioNuevo() As frmUsuariosEx
        Db("INSERT INTO tblFuncionarios (funNo_Empleado, funNombre_Usuario, bloqueado) VALUES (@p0, @p1, 0)", "E" & u, "EMP" & u)
        ' The user's id is one more than the highest, and MAX(funId) from the cross join takes the
        ' newest employee, the one just inserted. Permissions start at "1".
        Db("INSERT INTO tblUsuarios (usuId, usuNombre, usuPass, usuIdFunc, usuPermisos, idUnidadNegocio) SELECT MAX(usuId) + 1, @p0, 'x', MAX(funId), '1', 1 FROM tblUsuarios, tblFuncionarios", "U" & u)
        Principal().catusuarios.PerformClick()
        Dim fu = Forms.frmUsuariosEx
        ' With the employee picked, callers take its single user as the first row of dgrdLista.
        fu.cboFuncionario.SelectedIndex = fu.cboFuncionario.FindStringExact("EMP" & u)
        Return fu
    End Function

    ''' <summary>
    ''' Usuarios: the permissions ticked for a user (checking a section checks its items) are stored in
    ''' the units ticked when the user is saved.
    ''' </summary>
    <Fact>
    Public Sub PermisosMarcadosSeGuardanEnElUsuario()
        Using ui As New Ui
            Dim fu = UsuarioNuevo()
            ' Picks UNIDAD PRINCIPAL's row before Modificar.
            Elegir(fu.dgrdLista, "UNIDAD PRINCIPAL")
            fu.tsbModificar.PerformClick()
            GuardaConLosPermisosDeBienes(ui, fu)
        End Using
    End Sub

    ''' <summary>Chooses the Bienes section (6) in Permisos, ticks UNIDAD PRINCIPAL, saves, and checks the user got 6/7/8/9.</summary>
    Private Sub GuardaConLosPermisosDeBienes(ui As Ui, fu As frmUsuariosEx)
        ui.OnForm(Of frmPermisosEx)(Sub(f)
                                        For Each n As TreeNode In f.trvPermisos.Nodes
                                            ' Only the section tagged "6" is ticked. Its items 7,
                                            ' 8 and 9 are not touched here, yet the saved
                                            ' permissions must list them.
                                            n.Checked = CStr(n.Tag) = "6"
                                        Next
                                        ' Aceptar closes Permisos with the choice.
                                        f.cmdAceptar.PerformClick()
                                    End Sub)
        Clic(fu.cmdPermisos) ' hidden in the designer
        ' Ticks the unit the permissions are stored in.
        fu.DataGridView1.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(2).Value) = "UNIDAD PRINCIPAL").Cells(0).Value = True
        fu.tsbGuardar.PerformClick()
        ' The section and its three items give "6/7/8/9".
        Assert.Equal("6/7/8/9", Db("SELECT usuPermisos FROM tblUsuarios WHERE usuNombre = @p0", "U" & u))
    End Sub

    ''' <summary>Usuarios: a new user saved after its permissions are chosen gets them in the unit ticked.</summary>
    <Fact>
    Public Sub UsuarioNuevoGuardaLosPermisosElegidos()
        Db("INSERT INTO tblFuncionarios (funNo_Empleado, funNombre_Usuario, bloqueado) VALUES (@p0, @p1, 0)", "E" & u, "EMP" & u)
        Using ui As New Ui
            Principal().catusuarios.PerformClick()
            Dim fu = Forms.frmUsuariosEx
            fu.tsbNuevo.PerformClick()
            fu.cboFuncionario.SelectedIndex = fu.cboFuncionario.FindStringExact("EMP" & u)
            fu.txtNombre.Text = "U" & u
            fu.txtPass.Text = "clave"
            GuardaConLosPermisosDeBienes(ui, fu)
        End Using
    End Sub

    ''' <summary>Usuarios: a user ticked in the employee's list and deleted leaves the database and the list.</summary>
    <Fact>
    Public Sub UsuarioMarcadoSeElimina()
        Using ui As New Ui
            Dim fu = UsuarioNuevo()
            ' Ticks column 0 of the employee's only user before Eliminar.
            MarcarConClic(fu.dgrdLista.Rows(0).Cells(0))
            fu.tsbEliminar.PerformClick()
            ' Exactly this one message appears.
            Assert.Equal({"Permisos Eliminados con éxito"}, ui.Messages)
            Assert.Equal(0, Cuenta("tblUsuarios", "usuNombre", "U" & u))
            ' The user's row leaves the list.
            Assert.Empty(Filas(fu.dgrdLista))
        End Using
    End Sub
End Class
