Imports System.Data.SqlClient
Imports System.Reflection

''' <summary>
''' Resguardos: assets given into an employee's custody, reassigned and released (frmResguardosEx,
''' frmResguardar), IT-equipment custody with its letter and signed copy (frmResguardosSistemas) and
''' its employees (frmEmpleadosSist), each opened from the main window.
''' </summary>
Public Class ResguardosTests
    Implements IDisposable
    ''' <summary>
    ''' Eight uppercase hex characters from a fresh GUID. xUnit builds a new instance for every
    ''' test, so each test tags, names and files its own rows with a different value and never sees
    ''' another test's data.
    ''' </summary>
    Private ReadOnly u As String = Guid.NewGuid().ToString("N").Substring(0, 8).ToUpper()

    ''' <summary>Adds a row to tblX and returns its idX.</summary>
    Private Shared Function Id(tabla As String, columnas As String, ParamArray v() As Object) As Integer
        ' The key column's name is built from the table name with its first three characters
        ' dropped, so "tblPiso" gives OUTPUT inserted.idPiso. One placeholder @p0, @p1… is made
        ' per value in v; two values give VALUES (@p0,@p1). The inserted key comes back through
        ' OUTPUT and is converted with CInt.
        Return CInt(Db($"INSERT INTO {tabla} ({columnas}) OUTPUT inserted.id{tabla.Substring(3)} VALUES ({String.Join(",", v.Select(Function(x, i) "@p" & i))})", v))
    End Function

    ''' <summary>An asset tagged T{u}{n} in the seeded business unit, with every catalogue it joins; returns its id.</summary>
    Private Function Bien(n As String, Optional forzar As Integer = 0) As Integer
        ' With u = "1A2B3C4D" and n = "A", k is "1A2B3C4DA", so the tag is "T1A2B3C4DA" and the
        ' serial is "S1A2B3C4DA".
        Dim k = u & n
        ' The nested calls insert from the inside out: region, then location, then building in
        ' unit 1, then floor. Each new key feeds the next insert.
        Dim piso = Id("tblPiso", "NombrePiso, idEdificio", "P" & k, Id("tblEdificio", "NombreEdificio, idUN, idUbicacion", "E" & k, 1, Id("tblUbicacion", "NombreUbicacion, idRegion", "U" & k, Id("tblRegion", "NombreRegion", "R" & k))))
        ' forzar is stored as ForzarResguardo. The Sistemas tests pass 1.
        Dim ta = Id("tblTipoActivo", "NombreTA, ForzarResguardo, idClaseActivo", "TA" & k, forzar, Id("tblClaseActivo", "NombreCA", "C" & k))
        ' The folio and user name are written as empty strings, so the asset starts out with no
        ' custody holder.
        Return CInt(Db("INSERT INTO tblBien (bieF_Tag, bieC_Serie, bieF_Piso, bieF_Tipo_Activo, bieF_Area, bieF_Centro_Costos, bieF_No_Estacion, bieF_Descripcion, bieF_Modelo, bieF_Marca, bieF_Tipo_Propiedad, bieF_No_Folio_Resguardo, bieF_Nombre_Usuario) OUTPUT inserted.bieIdBien VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8, @p9, @p10, '', '')",
            "T" & k, "S" & k, piso, ta, Id("tblArea", "NombreArea", "A" & k), Id("tblCentroCostos", "NombreCC, idUnidadNegocio", "CC" & k, 1), Id("tblEstacion", "NombreEstacion", "ES" & k),
            Id("tblDescripcion", "NombreDescripcion", "D" & k), Id("tblModelo", "NombreModelo", "MO" & k), Id("tblMarca", "NombreMarca", "MA" & k), Id("tblTipoPropiedad", "NombreTP", "TP" & k)))
    End Function

    ''' <summary>An employee named F{u}{n}.</summary>
    Private Function Empleado(n As String) As String
        ' The name, not the number, is returned, because Resguardo and the combo lookups in the
        ' tests match employees by name.
        Db("INSERT INTO tblFuncionarios (funNo_Empleado, funNombre_Usuario, funPuesto, funExtension, funEstacion) VALUES (@p0, @p1, 'PUESTO', '12', '3')", "N" & u & n, "F" & u & n)
        Return "F" & u & n
    End Function

    ''' <summary>An IT-custody employee numbered N{u}{n}, named FS{u}{n}; returns its funId.</summary>
    Private Function EmpleadoSis(n As String) As Integer
        Return CInt(Db("INSERT INTO tblFuncSistemas (funNo_Empleado, funNombre_Usuario, funPuesto, funExtension, fun_mail) OUTPUT inserted.funId VALUES (@p0, @p1, 'SOPORTE', '44', 'x@y')", "N" & u & n, "FS" & u & n))
    End Function

    ''' <summary>The assets given to the employee under a new receipt; returns its folio.</summary>
    Private Shared Function Resguardo(nombre As String, ParamArray bienes() As Integer) As String
        ' The employee's funId is taken by a SELECT on the name. The new id_Resguardo is turned
        ' into a string and used as the folio.
        Dim folio = CStr(Db("INSERT INTO tblResguardos (Tipo, Firmado, id_funcionario, activo, idunres) OUTPUT inserted.id_Resguardo SELECT 'Permanente', 0, funId, 1, 1 FROM tblFuncionarios WHERE funNombre_Usuario = @p0", nombre))
        For Each b In bienes
            ' Each listed asset gets the holder's name and the folio. These are the columns the
            ' later assertions read back.
            Db("UPDATE tblBien SET bieF_Nombre_Usuario = @p0, bieF_No_Folio_Resguardo = @p1 WHERE bieIdBien = @p2", nombre, folio, b)
        Next
        Return folio
    End Function

    ''' <summary>The assets given to the IT-custody employee under a new letter, as frmempsis does; returns its folio.</summary>
    Private Shared Function ResguardoSis(funId As Integer, ParamArray bienes() As Integer) As String
        ' The letter header is created before any asset, because its Id_Resguardo is the folio
        ' that every detail row and asset points to.
        Dim folio = CStr(Db("INSERT INTO tblResguardos_sis (Fecha_ini, Firmado, Activo) OUTPUT inserted.Id_Resguardo VALUES (GETDATE(), 0, 1)"))
        For Each b In bienes
            ' The UPDATE ... FROM joins tblFuncSistemas, so the employee's name and number are
            ' copied onto the asset in one statement.
            Db("UPDATE tblBien SET bieF_Nombre_Usuario = f.funNombre_Usuario, bieF_No_Empleado = f.funNo_Empleado, bieF_No_Folio_Resguardo = @p0 FROM tblFuncSistemas f WHERE f.funId = @p1 AND bieIdBien = @p2", folio, funId, b)
            ' A detail row with iscancelado 0 counts as an active folio.
            ' SistemasNoAsignaUnBienConFolioActivo relies on it, and SistemasLiberar expects it to
            ' flip.
            Db("INSERT INTO tbldetalles_res (idbien, idFolio, iscancelado, idgen) VALUES (@p0, @p1, 0, 1)", b, folio)
        Next
        Return folio
    End Function

    ''' <summary>A workbook with one sheet and its rows (header first), saved by the Excel stand-in; returns its path.</summary>
    Private Function Libro(hoja As String, ParamArray filas()() As String) As String
        Dim wb = New Microsoft.Office.Interop.Excel.Application().Workbooks.Add()
        Dim ws = wb.Worksheets(1)
        ws.Name = hoja
        For r = 0 To filas.Length - 1
            For c = 0 To filas(r).Length - 1
                ' filas is zero-based and Excel cells are one-based, so filas(0)(0), the first
                ' header, lands in A1.
                ws.Cells(r + 1, c + 1) = filas(r)(c)
            Next
        Next
        ' The file name is u, so each test's workbook gets its own path in the temp folder.
        Dim ruta = IO.Path.Combine(IO.Path.GetTempPath(), u & ".xlsx")
        wb.SaveAs(ruta)
        Return ruta
    End Function

    ''' <summary>The text of a PDF (pdftotext).</summary>
    Private Shared Function Texto(pdf As Byte()) As String
        Dim ruta = IO.Path.GetTempFileName()
        My.Computer.FileSystem.WriteAllBytes(ruta, pdf, False)
        ' The "-" argument sends pdftotext's output to standard output. Redirecting it needs
        ' UseShellExecute set to False. ReadToEnd returns once the process closes its output.
        Using p = Process.Start(New ProcessStartInfo("pdftotext", $"""{ruta}"" -") With {.UseShellExecute = False, .RedirectStandardOutput = True})
            Return p.StandardOutput.ReadToEnd()
        End Using
    End Function

    Private Shared Function Columna(g As DataGridView, col As String) As List(Of String)
        ' The new-row placeholder is skipped. Values come back as text in grid order, which is why
        ' callers sort them before comparing.
        Return g.Rows.Cast(Of DataGridViewRow)().Where(Function(r) Not r.IsNewRow).Select(Function(r) CStr(r.Cells(col).Value.ToString())).ToList()
    End Function

    Private Shared Sub Protegido(c As Control, metodo As String, e As EventArgs)
        ' Reflection reaches non-public instance methods such as DataGridView.OnCellClick. A test
        ' can't raise CellClick with PerformClick, so it calls the method directly with e as its
        ' only argument.
        c.GetType().GetMethod(metodo, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {e})
    End Sub

    ''' <summary>Closes the windows a test left open and the dialogs they own, the main one too.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Open forms are copied into a list first, because closing forms changes
        ' Application.OpenForms while it is being walked.
        Dim abiertas = Application.OpenForms.Cast(Of Form)().ToList()
        For Each o In abiertas.SelectMany(Function(f) f.OwnedForms)
            o.Dispose() ' before their owners: Mono's finalizer of a dialog whose owner is gone throws
        Next
        Forms.frmResguardar.Dispose() ' closed, it still owns frmBuscar
        ' The list is reversed so the newest windows close first and the earliest-opened ones
        ' close last.
        abiertas.Reverse()
        abiertas.ForEach(Sub(f) f.Close())
    End Sub

    ''' <summary>The main window, signed in on first use in a test.</summary>
    Private Shared Function Principal() As frmPrincipalEx
        ' If() short-circuits, so Entrar runs only while the main window isn't visible.
        Return If(Forms.frmPrincipalEx.Visible, Forms.frmPrincipalEx, Entrar())
    End Function

    ''' <summary>Chooses the employee in frmResguardosEx (from no choice, so the receipts always load).</summary>
    Private Shared Sub Elegir(r As frmResguardosEx, nombre As String)
        r.cboFuncionarios.SelectedIndex = -1
        ' If the name isn't listed, FindStringExact returns -1 and the combo is left with no
        ' choice.
        r.cboFuncionarios.SelectedIndex = r.cboFuncionarios.FindStringExact(nombre)
    End Sub

    ''' <summary>Chooses the employee in the receiving-employee dialog.</summary>
    Private Shared Sub Recibe(ui As Ui, nombre As String)
        ui.OnForm(Of frmResguardosExFuncRecibe)(Sub(f)
                                                    ' The receiving employee is picked by exact name,
                                                    ' then OK confirms the dialog.
                                                    f.cboFuncionarios.SelectedIndex = f.cboFuncionarios.FindStringExact(nombre)
                                                    f.OK_Button.PerformClick()
                                                End Sub)
    End Sub

    ''' <summary>Looks the tag up in frmResguardar and takes the first row frmBuscar shows.</summary>
    Private Shared Sub Agregar(ui As Ui, tag As String)
        ui.OnForm(Of frmResguardar)(Sub(f)
                                        f.cmbFiltro.SelectedItem = "Tag"
                                        f.txtBuscar.Text = tag
                                        ' The search button is clicked through BeginInvoke. The
                                        ' click is queued and runs only after this callback has
                                        ' returned. The next callback then accepts in frmBuscar.
                                        f.BeginInvoke(New Action(AddressOf f.btnBuscar.PerformClick))
                                    End Sub)
        ui.OnForm(Of frmBuscar)(Sub(f) f.tsbAceptar.PerformClick())
    End Sub

    ''' <summary>Opens Resguardos > Sistemas with the given assets selected (the first one current).</summary>
    Private Shared Function Sistemas(ParamArray bienes() As Integer) As frmResguardosSistemas
        Principal().catresguardos.PerformClick()
        Forms.frmResguardosEx.tsbResguardo.PerformClick()
        Dim s = Forms.frmResguardosSistemas
        ' Only rows whose bieIdBien is in bienes are kept. filas(0) below fails if none of them is
        ' listed.
        Dim filas = s.Grid.Rows.Cast(Of DataGridViewRow)().Where(Function(r) Not r.IsNewRow AndAlso bienes.Contains(CInt(r.Cells("bieIdBien").Value))).ToList()
        ' Moving the current cell can change the selection, so it is done before the selection is
        ' cleared and the wanted rows are selected again.
        s.Grid.CurrentCell = filas(0).Cells("TAG")
        s.Grid.ClearSelection()
        filas.ForEach(Sub(r) r.Selected = True)
        Return s
    End Function

    ''' <summary>Opens Empleados Resguardos and clicks the employee's row (Buscar by number lists it).</summary>
    Private Function EmpleadosSist(n As String) As frmEmpleadosSist
        Principal().EmpleadosResguardosToolStripMenuItem.PerformClick()
        Dim f = Forms.frmEmpleadosSist
        f.RadioButton1.Checked = True
        ' The number N{u}{n} is unique to this test, so the search should list just this employee.
        f.txtBusqueda.Text = "N" & u & n
        f.Button2.PerformClick()
        ' DataGridViewCellEventArgs(1, 0) is column 1 of row 0, the first listed row. Clicking it
        ' loads the employee into the edit fields.
        Protegido(f.dgrdLista, "OnCellClick", New DataGridViewCellEventArgs(1, 0))
        Return f
    End Function

    ''' <summary>
    ''' The dialogs are answered in the order they appear: receiving employee, two searches by tag,
    ''' then acceptance. All of this is set up before ToolStripButton1 starts the flow.
    ''' </summary>
    <Fact>
    Public Sub AsignarDosBienesLosMuestraEnElResguardoDelEmpleado()
        Dim a = Bien("A"), b = Bien("B")
        Dim e1 = Empleado("1")
        Using ui As New Ui
            Principal().catresguardos.PerformClick()
            Dim r = Forms.frmResguardosEx
            Recibe(ui, e1)
            Agregar(ui, "T" & u & "A")
            Agregar(ui, "T" & u & "B")
            ui.OnForm(Of frmResguardar)(Sub(f) f.BeginInvoke(New Action(AddressOf f.btnAceptar.PerformClick)))
            r.ToolStripButton1.PerformClick()
            ' The receipts window must be usable again once the dialogs are gone.
            Assert.True(r.Enabled)
            ' The folio is read from asset a. Asset b must carry the same one, and the stored Doc
            ' for that folio is turned into text for the checks below.
            Dim folio = CStr(Db("SELECT bieF_No_Folio_Resguardo FROM tblBien WHERE bieIdBien = @p0", a))
            Dim t = Texto(CType(Db("SELECT Doc FROM tblResguardos WHERE id_Resguardo = @p0", folio), Byte()))
            Assert.Equal(folio, CStr(Db("SELECT bieF_No_Folio_Resguardo FROM tblBien WHERE bieIdBien = @p0", b)))
            Elegir(r, e1)
            Assert.Equal(folio, r.lstResguardos.Text)
            ' The serials are sorted, so the assertion doesn't depend on the grid's row order.
            Assert.Equal({"S" & u & "A", "S" & u & "B"}, Columna(r.dgrdBienes, "Serie").OrderBy(Function(x) x))
            Assert.Contains("RESGUARDO DE BIENES", t)
            Assert.Contains(e1, t)
            Assert.Contains("T" & u & "A", t)
            Assert.Contains("T" & u & "B", t)
        End Using
    End Sub

    ''' <summary>
    ''' Button2 of frmResguardar adds the unit's assets without a search. Only asset a is checked
    ''' afterwards for the new holder.
    ''' </summary>
    <Fact>
    Public Sub AgregarTodosYAceptarResguardaLosBienesDeLaUnidad()
        Dim a = Bien("A")
        Dim e1 = Empleado("1")
        Using ui As New Ui
            Principal().catresguardos.PerformClick()
            Recibe(ui, e1)
            ui.OnForm(Of frmResguardar)(Sub(f)
                                            f.Button2.PerformClick()
                                            f.BeginInvoke(New Action(AddressOf f.btnAceptar.PerformClick))
                                        End Sub)
            Forms.frmResguardosEx.ToolStripButton1.PerformClick()
        End Using
        Assert.Equal(e1, Db("SELECT bieF_Nombre_Usuario FROM tblBien WHERE bieIdBien = @p0", a))
    End Sub

    <Fact>
    Public Sub BuscarNoOfreceUnBienQueYaTieneResguardo()
        Dim e1 = Empleado("1")
        Resguardo(e1, Bien("A"))
        ' -1 means the frmBuscar callback never ran. -2 flags that an asset still reached
        ' frmResguardar's grid.
        Dim filas = -1
        Using ui As New Ui
            Principal().catresguardos.PerformClick()
            Recibe(ui, e1)
            ui.OnForm(Of frmResguardar)(Sub(f)
                                            f.cmbFiltro.SelectedItem = "Tag"
                                            f.txtBuscar.Text = "T" & u & "A"
                                            f.BeginInvoke(New Action(AddressOf f.btnBuscar.PerformClick))
                                        End Sub)
            ui.OnForm(Of frmBuscar)(Sub(f)
                                        ' 0 means frmBuscar listed no row at all, not even a blank
                                        ' one, for a tag that already has a receipt.
                                        filas = f.dgvBienes.Rows.Count
                                        f.tsbSalir.PerformClick()
                                    End Sub)
            ui.OnForm(Of frmResguardar)(Sub(f)
                                            If f.dgv.Rows.Cast(Of DataGridViewRow).Any(Function(r) Not r.IsNewRow) Then filas = -2
                                            f.btnCancelar.PerformClick()
                                        End Sub)
            Forms.frmResguardosEx.ToolStripButton1.PerformClick()
        End Using
        Assert.Equal(0, filas)
    End Sub

    ''' <summary>
    ''' Elegir loads e1's receipt first. Then e2 is chosen as receiver and tsbEntregaRecepcion moves
    ''' the assets.
    ''' </summary>
    <Fact>
    Public Sub ReasignarPasaElResguardoAOtroEmpleadoConFolioNuevo()
        Dim a = Bien("A"), b = Bien("B")
        Dim e1 = Empleado("1"), e2 = Empleado("2")
        Dim folio = Resguardo(e1, a, b)
        Using ui As New Ui
            Principal().catresguardos.PerformClick()
            Dim r = Forms.frmResguardosEx
            Elegir(r, e1)
            Recibe(ui, e2)
            ui.OnForm(Of frmResguardar)(Sub(f) f.BeginInvoke(New Action(AddressOf f.btnAceptar.PerformClick)))
            r.tsbEntregaRecepcion.PerformClick()
            Dim nuevo = CStr(Db("SELECT bieF_No_Folio_Resguardo FROM tblBien WHERE bieIdBien = @p0", a))
            Assert.NotEqual(folio, nuevo)
            ' The query only matches if b carries both e2's name and the new folio. Otherwise the
            ' result differs from e2.
            Assert.Equal(e2, Db("SELECT bieF_Nombre_Usuario FROM tblBien WHERE bieIdBien = @p0 AND bieF_No_Folio_Resguardo = @p1", b, nuevo))
            Elegir(r, e2)
            Assert.Equal(nuevo, r.lstResguardos.Text)
            Assert.Equal({"S" & u & "A", "S" & u & "B"}, Columna(r.dgrdBienes, "Serie").OrderBy(Function(x) x))
            ' After the move, e1 is expected to be missing from cboFuncionarios.
            Assert.Equal(-1, r.cboFuncionarios.FindStringExact(e1))
        End Using
    End Sub

    <Fact>
    Public Sub LiberarDejaLosBienesSinResguardoYEscribeLaLiberacion()
        Dim a = Bien("A"), b = Bien("B")
        Dim e1 = Empleado("1")
        Resguardo(e1, a, b)
        Using ui As New Ui
            Principal().catresguardos.PerformClick()
            Dim r = Forms.frmResguardosEx
            Elegir(r, e1)
            Recibe(ui, e1)
            ui.OnForm(Of frmResguardar)(Sub(f)
                                            ' CheckBox1 plus Button3 in frmResguardar is the path
                                            ' that releases the assets instead of handing them to
                                            ' the chosen employee.
                                            f.CheckBox1.Checked = True
                                            f.BeginInvoke(New Action(AddressOf f.Button3.PerformClick))
                                        End Sub)
            r.tsbEntregaRecepcion.PerformClick()
            Dim folio = CStr(Db("SELECT bieF_No_Folio_Resguardo FROM tblBien WHERE bieIdBien = @p0", a))
            ' Released assets keep a folio, the liberation's own, but their holder name is an
            ' empty string.
            Assert.Equal("", Db("SELECT bieF_Nombre_Usuario FROM tblBien WHERE bieIdBien = @p0 AND bieF_No_Folio_Resguardo = @p1", b, folio))
            Assert.Equal("Liberado", Db("SELECT Tipo FROM tblResguardos WHERE id_Resguardo = @p0", folio))
            ' Each item in lstliberacion is a DataRowView. Its first column holds the folio.
            Assert.Contains(folio, r.lstliberacion.Items.Cast(Of DataRowView)().Select(Function(x) CStr(x(0).ToString())))
            Assert.Equal(-1, r.cboFuncionarios.FindStringExact(e1))
            Dim t = Texto(CType(Db("SELECT Doc FROM tblResguardos WHERE id_Resguardo = @p0", folio), Byte()))
            Assert.Contains("LIBERACION DE BIENES", t)
            Assert.Contains("T" & u & "B", t)
        End Using
    End Sub

    <Fact>
    Public Sub ImprimirPdfEscribeElDocumentoDelResguardoElegido()
        Dim e1 = Empleado("1")
        Dim folio = Resguardo(e1, Bien("A"))
        ' The bytes are ASCII text that starts with "%PDF-1.4" and contains u, so the written file
        ' can be compared byte for byte with the stored Doc.
        Dim doc = Text.Encoding.ASCII.GetBytes("%PDF-1.4 resguardo " & u)
        Db("UPDATE tblResguardos SET Doc = @p0 WHERE id_Resguardo = @p1", doc, folio)
        Using ui As New Ui
            Principal().catresguardos.PerformClick()
            Dim r = Forms.frmResguardosEx
            Elegir(r, e1)
            Dim antes = My.Computer.FileSystem.GetFiles(IO.Path.GetTempPath(), FileIO.SearchOption.SearchTopLevelOnly, "*.pdf")
            r.ToolStripButton2.PerformClick()
            ' The new file is found as the difference between two listings of the temp folder.
            ' Single fails if no PDF, or more than one, appears there in between.
            Dim escrito = My.Computer.FileSystem.GetFiles(IO.Path.GetTempPath(), FileIO.SearchOption.SearchTopLevelOnly, "*.pdf").Except(antes).Single()
            Assert.Equal(doc, My.Computer.FileSystem.ReadAllBytes(escrito))
        End Using
    End Sub

    <Fact>
    Public Sub SistemasAsignaElBienYEscribeLaCartaResponsiva()
        Dim a = Bien("A", 1)
        Dim id = EmpleadoSis("1")
        Using ui As New Ui
            Dim s = Sistemas(a)
            s.tsbModificar.PerformClick()
            Dim e = Forms.frmempsis
            ' SelectedValue is set to the funId returned by EmpleadoSis. OK then assigns the
            ' selected asset.
            e.cboFuncionarios.SelectedValue = id
            e.OK_Button.PerformClick()
            Dim folio = CStr(Db("SELECT idFolio FROM tbldetalles_res WHERE idbien = @p0 AND iscancelado = 0", a))
            ' The name and folio are concatenated in one query, for example "FS1A2B3C4D1" & "57".
            ' This checks both columns in a single comparison.
            Assert.Equal("FS" & u & "1" & folio, Db("SELECT bieF_Nombre_Usuario + bieF_No_Folio_Resguardo FROM tblBien WHERE bieIdBien = @p0", a))
            My.Computer.FileSystem.CreateDirectory("C:/ControlActivos/Folios") ' as opening frmFolios leaves it
            ' Sistemas is opened again so the grid reloads the folio just assigned before the
            ' letter is printed.
            Sistemas(a).ToolStripButton1.PerformClick()
            Dim t = Texto(My.Computer.FileSystem.ReadAllBytes("C:/ControlActivos/Folios/Folios-" & folio & "_0.pdf"))
            Assert.Contains("T" & u & "A", t)
            Assert.Contains("FS" & u & "1", t)
        End Using
    End Sub

    ''' <summary>The letter of eleven assets without a purchase date: the unit, N/A as the date and the eleventh serial on the second sheet's first row.</summary>
    <Fact>
    Public Sub SistemasCartaDeOnceBienes()
        ' The eleven letters A to K each make an asset that forces custody.
        Dim bienes = "ABCDEFGHIJK".Select(Function(n) Bien(n, 1)).ToArray()
        ' The LIKE on T{u}% gives the same acquisition date to every asset of this test and to no
        ' other test's assets.
        Db("UPDATE tblBien SET bieC_Fecha_Adquisicion = @p1 WHERE bieF_Tag LIKE @p0", "T" & u & "%", New Date(1900, 1, 1))
        ResguardoSis(EmpleadoSis("1"), bienes)
        Using ui As New Ui
            My.Computer.FileSystem.CreateDirectory("C:/ControlActivos/Folios")
            Sistemas(bienes).ToolStripButton1.PerformClick()
        End Using
        ' The newest salidas*.xlsx in Documents, by LastWriteTime, is taken as the letter just
        ' written.
        Dim hojas = New Microsoft.Office.Interop.Excel.Application().Workbooks.Open(New IO.DirectoryInfo(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)).GetFiles("salidas*.xlsx").OrderBy(Function(f) f.LastWriteTime).Last().FullName).Worksheets
        Assert.Equal(Db("SELECT NombreUN FROM tblUnidadNegocio WHERE idUnidadNegocio = 1"), hojas(1).Cells(10, "F").Value)
        Assert.Equal("N/A", hojas(1).Cells(4, "BJ").Value)
        ' The eleventh asset, K, is expected on the second sheet, at AL15.
        Assert.Equal("S" & u & "K", hojas(2).Cells(15, "AL").Value)
    End Sub

    <Fact>
    Public Sub SistemasNoAsignaUnBienConFolioActivo()
        Dim a = Bien("A", 1)
        ResguardoSis(EmpleadoSis("1"), a)
        Using ui As New Ui
            Sistemas(a).tsbModificar.PerformClick()
            ' The list must hold exactly this one message. frmempsis must not open.
            Assert.Equal({"Ha seleccionado bienes que tienen folios activos, liberelos antes de continuar"}, ui.Messages)
            Assert.Null(Ui.Find(Of frmempsis)())
        End Using
    End Sub

    <Fact>
    Public Sub SistemasLaFirmaSubidaSeDescargaIgual()
        Dim a = Bien("A", 1)
        Dim folio = ResguardoSis(EmpleadoSis("1"), a)
        Dim firma = IO.Path.Combine(IO.Path.GetTempPath(), "firma" & u & ".pdf")
        Dim bytes = Text.Encoding.ASCII.GetBytes("%PDF-1.4 firma " & u)
        My.Computer.FileSystem.WriteAllBytes(firma, bytes, False)
        Using ui As New Ui
            Dim s = Sistemas(a)
            ' Archivo is given the path of firma before btnfirmar asks for a file.
            Archivo(ui, firma)
            s.btnfirmar.PerformClick()
            Assert.Contains("¡Acción realizada!", ui.Messages)
            ' The upload marks the letter header as signed.
            Assert.Equal(1, Db("SELECT Firmado FROM tblResguardos_sis WHERE Id_Resguardo = @p0", folio))
            Dim antes = My.Computer.FileSystem.GetFiles(IO.Path.GetTempPath(), FileIO.SearchOption.SearchTopLevelOnly, "*.pdf")
            Sistemas(a).ToolStripButton2.PerformClick()
            Dim bajada = My.Computer.FileSystem.GetFiles(IO.Path.GetTempPath(), FileIO.SearchOption.SearchTopLevelOnly, "*.pdf").Except(antes).Single()
            ' Downloading with ToolStripButton2 must give back the uploaded bytes unchanged.
            Assert.Equal(bytes, My.Computer.FileSystem.ReadAllBytes(bajada))
        End Using
    End Sub

    <Fact>
    Public Sub SistemasLiberarQuitaElResguardoYCancelaElDetalle()
        Dim a = Bien("A", 1)
        Dim folio = ResguardoSis(EmpleadoSis("1"), a)
        Using ui As New Ui
            Dim s = Sistemas(a)
            s.btnLiberar.PerformClick()
            Assert.Contains("Liberados con éxito", ui.Messages)
            ' In SQL Server, concatenating with NULL yields NULL. An empty result therefore means
            ' all three columns hold empty strings, not NULLs.
            Assert.Equal("", Db("SELECT bieF_Nombre_Usuario + bieF_No_Empleado + bieF_No_Folio_Resguardo FROM tblBien WHERE bieIdBien = @p0", a))
            Assert.Equal(True, Db("SELECT iscancelado FROM tbldetalles_res WHERE idbien = @p0 AND idFolio = @p1", a, folio))
            ' The grid is opened again, so the check reads the reloaded row rather than the row
            ' that was on screen.
            Assert.Equal(DBNull.Value, Sistemas(a).Grid.CurrentRow.Cells("Folio_Resguardo").Value)
        End Using
    End Sub

    <Fact>
    Public Sub EmpleadosSistAltaCambioYBaja()
        ' The puesto row is inserted first, so cboPuesto can offer PU{u}.
        Db("INSERT INTO tblPuesto (puePuesto) VALUES (@p0)", "PU" & u)
        Using ui As New Ui
            Principal().EmpleadosResguardosToolStripMenuItem.PerformClick()
            Dim f = Forms.frmEmpleadosSist
            f.tsbNuevo.PerformClick()
            f.txtClave.Text = "N" & u & "1"
            ' The name is typed lowercased and padded with spaces. The query below expects "FS " &
            ' u, trimmed and uppercased.
            f.txtNombre.Text = " fs " & u.ToLower() & " "
            f.cboPuesto.SelectedItem = "PU" & u
            f.TxtTag.Text = "TAG" & u
            f.txtmail.Text = "fs@x"
            f.tsbGuardar.PerformClick()
            Assert.Equal("PU" & u & "|TAG" & u & "|fs@x", Db("SELECT funPuesto + '|' + funTag + '|' + fun_mail FROM tblFuncSistemas WHERE funNo_Empleado = @p0 AND funNombre_Usuario = @p1", "N" & u & "1", "FS " & u))
            f = EmpleadosSist("1")
            Assert.Equal("FS " & u, f.txtNombre.Text)
            f.tsbModificar.PerformClick()
            f.txtNombre.Text = "OTRO " & u
            f.txtmail.Text = "otro@x"
            f.tsbGuardar.PerformClick()
            Assert.Equal("OTRO " & u, Db("SELECT funNombre_Usuario FROM tblFuncSistemas WHERE funNo_Empleado = @p0", "N" & u & "1"))
            ' The same row is clicked again and saved with no edits. The mail read afterwards must
            ' still be "otro@x".
            Protegido(f.dgrdLista, "OnCellClick", New DataGridViewCellEventArgs(1, 0))
            f.tsbModificar.PerformClick()
            f.tsbGuardar.PerformClick()
            Assert.Equal("otro@x", Db("SELECT fun_mail FROM tblFuncSistemas WHERE funNo_Empleado = @p0", "N" & u & "1"))
            f.tsbEliminar.PerformClick()
            Assert.Equal(0, Db("SELECT COUNT(*) FROM tblFuncSistemas WHERE funNo_Empleado = @p0", "N" & u & "1"))
            ' After the delete, both the table row and the list are expected to be empty.
            Assert.Equal(0, f.dgrdLista.Rows.Count)
        End Using
    End Sub

    <Fact>
    Public Sub EmpleadosSistImportaAltasYCambiosPorNumero()
        ' The existing employee has extension '44'. Sheet row 1 matches it by number even though
        ' it is typed with a lowercase n.
        EmpleadoSis("1")
        Dim ruta = Libro("Funcionarios", {"NUMERO", "NOMBRE", "PUESTO", "MAIL"}, {"n" & u & "1", "Uno", "Jefe", "uno@x"}, {"n" & u & "2", "Dos", "Apoyo", "dos@x"})
        Using ui As New Ui
            Principal().EmpleadosResguardosToolStripMenuItem.PerformClick()
            Archivo(ui, ruta)
            Forms.frmEmpleadosSist.tsbResguardo.PerformClick()
            ' Assert.Single with a predicate needs exactly one message with this prefix.
            Assert.Single(ui.Messages, Function(m) m.StartsWith("Importación finalizado con éxito."))
        End Using
        ' The comparison runs in .NET and is case-sensitive, so the imported fields must come back
        ' uppercased. The extension the sheet doesn't supply stays '44'.
        Assert.Equal("UNO|JEFE|UNO@X|44", Db("SELECT funNombre_Usuario + '|' + funPuesto + '|' + fun_mail + '|' + funExtension FROM tblFuncSistemas WHERE funNo_Empleado = @p0", "N" & u & "1"))
        Assert.Equal("DOS|APOYO|DOS@X", Db("SELECT funNombre_Usuario + '|' + funPuesto + '|' + fun_mail FROM tblFuncSistemas WHERE funNo_Empleado = @p0", "N" & u & "2"))
    End Sub

    <Fact>
    Public Sub EmpleadosSistGuardaLaFotoElegida()
        EmpleadoSis("1")
        Dim foto = IO.Path.Combine(IO.Path.GetTempPath(), "foto" & u & ".jpg")
        ' An 8 by 8 bitmap saved as JPEG gives a small valid image file to choose.
        Using b As New Drawing.Bitmap(8, 8)
            b.Save(foto, Drawing.Imaging.ImageFormat.Jpeg)
        End Using
        Using ui As New Ui
            Dim f = EmpleadosSist("1")
            f.tsbModificar.PerformClick()
            Archivo(ui, foto)
            f.Button1.PerformClick()
            Assert.NotNull(f.logo.BackgroundImage)
            f.tsbGuardar.PerformClick()
            ' Only the file name is stored in funImagen. The file itself is expected to be copied
            ' under C:/ControlActivos/tmp/images.
            Assert.Equal("foto" & u & ".jpg", Db("SELECT funImagen FROM tblFuncSistemas WHERE funNo_Empleado = @p0", "N" & u & "1"))
            Assert.True(My.Computer.FileSystem.FileExists("C:/ControlActivos/tmp/images/foto" & u & ".jpg"))
        End Using
    End Sub
End Class
