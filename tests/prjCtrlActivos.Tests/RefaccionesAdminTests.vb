Imports System.Data.SqlClient
Imports System.Reflection
Imports Excel = Microsoft.Office.Interop.Excel

''' <summary>Refacciones > Administración: the spare-parts catalogs and administration screens.</summary>
Public Class RefaccionesAdminTests
    Implements IDisposable

    ''' <summary>
    ''' Closing the main window is not enough on its own: the condition waited on is
    ''' Application.OpenForms.Count reaching zero, so it holds only once every form of the process
    ''' is gone, including screens a test opened directly with Show. Otherwise a later test's lookup
    ''' by form type could find them.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Forms.frmPrincipalEx.Close()
        Ui.WaitUntil(Function() Application.OpenForms.Count = 0, 5)
    End Sub

    ''' <summary>A control or menu item of a form by its name (designer members are Friend).</summary>
    Private Shared Function C(f As Form, nombre As String) As Object
        ' Designer controls are declared Friend WithEvents, and VB exposes a WithEvents field as a
        ' property, so GetProperty with NonPublic finds them. A misspelled name makes GetProperty
        ' return Nothing and GetValue throw. The Object result is used late-bound by callers
        ' (.Text, .PerformClick, .SelectedValue).
        Return f.GetType().GetProperty(nombre, BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic).GetValue(f)
    End Function

    Private Shared Function Nuevo() As String
        ' The result is "T" plus the first 8 hex digits of a GUID in "N" format, upper-cased, such
        ' as "T3F9A0C12". That is 9 characters, distinct enough per call that test rows never
        ' collide with existing data or with each other.
        Return "T" & Guid.NewGuid.ToString("N").Substring(0, 8).ToUpper
    End Function

    ''' <summary>Opens the screen from the main window's item and returns it.</summary>
    Private Shared Function Abrir(Of T As Form)(item As String) As T
        ' If the main window is not visible, the form returned by Sesion.Entrar is used instead,
        ' and the named menu or tool item is looked up on it through C. The item must be a
        ' ToolStripItem, or DirectCast throws InvalidCastException.
        DirectCast(C(If(Forms.frmPrincipalEx.Visible, Forms.frmPrincipalEx, Sesion.Entrar()), item), ToolStripItem).PerformClick()
        ' Clicking only starts opening the screen, so the method waits until a form of type T both
        ' exists and is visible before handing it back.
        Ui.WaitUntil(Function() Ui.Find(Of T)() IsNot Nothing AndAlso Ui.Find(Of T)().Visible)
        Return Ui.Find(Of T)()
    End Function

    ''' <summary>Puts the grid's current row on the row whose column holds the value.</summary>
    Private Shared Sub Fila(grid As DataGridView, columna As String, valor As String)
        ' First throws InvalidOperationException when no row holds the value, which makes a test
        ' fail at the point where an expected entry is missing from the grid. The new-row
        ' placeholder's empty cell never matches a non-empty value.
        Dim r = grid.Rows.Cast(Of DataGridViewRow).First(Function(x) CStr(x.Cells(columna).Value) = valor)
        ' Setting CurrentCell, not just selecting, moves CurrentRow, and the grid raises its
        ' current-cell change events. Tests rely on this to point the screen at the row before
        ' Modificar or Eliminar.
        grid.CurrentCell = r.Cells(columna)
    End Sub

    ''' <summary>A workbook of one sheet with the given rows (the first the header); returns its path.</summary>
    Private Shared Function Libro(hoja As String, ParamArray filas()() As Object) As String
        ' Each call starts its own Excel instance and adds a blank workbook. Its first sheet is
        ' the one filled and renamed.
        Dim wb = New Excel.Application().Workbooks.Add()
        ' The sheet name matters: the import tests use it to make a workbook the screen accepts
        ' (Relaciones, ORIGENES) or one it refuses (Hoja1).
        wb.Worksheets(1).Name = hoja
        For r = 0 To filas.Length - 1
            For j = 0 To filas(r).Length - 1
                ' Excel cells are 1-based while the arrays are 0-based. For example, filas(1)(2),
                ' the third value of the first data row, lands in cell (2, 3), and filas(0)
                ' becomes the header row 1.
                wb.Worksheets(1).Cells(r + 1, j + 1) = filas(r)(j)
            Next
        Next
        ' The name comes from Nuevo, so two workbooks built in one test, such as the refused and
        ' the accepted import in RelacionesImportaYExporta, never overwrite each other in the temp
        ' folder.
        Dim ruta = IO.Path.Combine(IO.Path.GetTempPath(), Nuevo() & ".xlsx")
        wb.SaveAs(ruta)
        Return ruta
    End Function

    ''' <summary>True when the first sheet of the workbook at the path holds the text in some cell.</summary>
    Private Shared Function Contiene(ruta As String, texto As String) As Boolean
        ' Range.Find returns Nothing when no cell of the first sheet matches, so the result is
        ' False both for a missing value and for an empty sheet. It opens the workbook in a fresh
        ' Excel instance.
        Return New Excel.Application().Workbooks.Open(ruta).Worksheets(1).Cells.Find(texto) IsNot Nothing
    End Function

    ''' <summary>Exports while the C:\ControlActivos folder is missing: the failure is reported and the screen is left ready.</summary>
    Private Shared Sub SinCarpeta(ui As Ui, f As Form)
        ' DirectoryInfo.MoveTo throws if C:/ControlActivos is absent or C:/ControlActivos.fuera
        ' already exists, so the helper expects the folder present and the .fuera name free before
        ' the export.
        Call New IO.DirectoryInfo("C:/ControlActivos").MoveTo("C:/ControlActivos.fuera")
        Try
            C(f, "tsbExportar").PerformClick()
        Finally
            ' The rename back sits in Finally, so the folder is restored even when the click
            ' throws. Callers export again right after and expect the file to be written there.
            Call New IO.DirectoryInfo("C:/ControlActivos.fuera").MoveTo("C:/ControlActivos")
        End Try
        ' Some message must start with this text; any other outcome of the failed export,
        ' including silence, fails the test.
        Assert.Contains(ui.Messages, Function(m) m.StartsWith("No se pudo generar el archivo"))
        ' After the failure the form's cursor must be back to Cursors.Default; a cursor left in
        ' any other state fails here.
        Assert.Equal(Cursors.Default, f.Cursor)
    End Sub

    ''' <summary>Adds, renames, finds and deletes an entry of a one-name catalog, checking table and grid.</summary>
    Private Shared Sub Catalogo(Of T As Form)(item As String, tabla As String, columna As String, Optional combo As String = Nothing, Optional valor As Object = Nothing, Optional vivos As String = "", Optional idArea As String = Nothing)
        ' Two fresh names: the entry is created as nombre and later renamed to otro, so counts of
        ' each show whether Guardar inserted, updated or duplicated.
        Dim nombre = Nuevo(), otro = Nuevo()
        ' vivos is appended to the WHERE clause verbatim. With Reparadores' "AND activo IS NULL"
        ' the query becomes "... WHERE nombre = 'T…' AND activo IS NULL", so a repairer kept but
        ' marked in activo (as -1 in ReparadoresBorradosNoSeBuscan) counts as gone.
        Dim cuenta = Function(n As String) CInt(Db($"SELECT COUNT(*) FROM {tabla} WHERE {columna} = '{n}' {vivos}"))
        Using ui As New Ui
            Dim f = Abrir(Of T)(item)
            Dim grid = DirectCast(C(f, "Grid"), DataGridView)
            C(f, "tsbNuevo").PerformClick()
            ' The name is typed in lower case while the count compares with the upper-case value
            ' Nuevo made, so the count of 1 expected next needs the stored name to match the
            ' upper-case value under the query's comparison.
            C(f, "txtNombre").Text = nombre.ToLower
            ' Screens whose entries belong to a parent (a model's brand, a position's aisle) need
            ' that parent chosen before saving. Catalogo passes the id through the control's
            ' SelectedValue.
            If combo IsNot Nothing Then C(f, combo).SelectedValue = valor
            C(f, "tsbGuardar").PerformClick()
            Assert.Equal(1, cuenta(nombre))
            ' The saved row must already be in the grid; Fila throws if Guardar did not refresh
            ' it.
            Fila(grid, columna, nombre)
            C(f, "tsbModificar").PerformClick()
            C(f, "txtNombre").Text = otro
            C(f, "tsbGuardar").PerformClick()
            ' The old name must be gone and the new one present exactly once, which shows
            ' Modificar updated the row instead of adding a second one.
            Assert.Equal({0, 1}, {cuenta(nombre), cuenta(otro)})
            C(f, "txtbus").Text = otro
            C(f, "cmdBusquedaNext").PerformClick()
            ' Rows where IsNewRow is true are skipped because the grid's empty add-row line would
            ' otherwise appear as a Nothing entry. The search must leave exactly the renamed
            ' entry.
            Assert.Equal({otro}, grid.Rows.Cast(Of DataGridViewRow).Where(Function(x) Not x.IsNewRow).Select(Function(x) CStr(x.Cells(columna).Value)))
            ' The search reloaded the grid, so the renamed row is made current again before
            ' Eliminar.
            Fila(grid, columna, otro)
            ' these screens refuse to delete an id that some asset holds as its area (bieF_Area), as the code checks
            Dim usado = idArea IsNot Nothing AndAlso CInt(Db($"SELECT COUNT(*) FROM tblBien WHERE bieF_Area IN (SELECT {idArea} FROM {tabla} WHERE {columna} = '{otro}')")) > 0
            C(f, "tsbEliminar").PerformClick()
            ' The expected count is 1 when the id is in use as an asset's area, else 0. For
            ' example, Conceptos passes "idConceptos_salidas"; a fresh concept no asset points to
            ' gives usado False and an expected count of 0.
            Assert.Equal(If(usado, 1, 0), cuenta(otro))
            f.Close()
        End Using
    End Sub

    ''' <summary>
    ''' On an open screen listing entry "A" + k, which the spare-parts data uses, and "B" + k, which it doesn't: Eliminar
    ''' keeps the first (when the table is given) and Sin Utilizar lists the second but not the first.
    ''' </summary>
    Private Shared Sub EnUso(f As Form, columna As String, k As String, Optional tabla As String = Nothing)
        ' The caller must have created both "A" + k and "B" + k before the screen was opened, so
        ' both rows are already in the grid.
        Dim grid = DirectCast(C(f, "Grid"), DataGridView)
        If tabla IsNot Nothing Then
            ' The delete check runs only when a table is given, because some screens covered here
            ' are checked just for the Sin Utilizar list.
            Fila(grid, columna, "A" & k)
            C(f, "tsbEliminar").PerformClick()
            ' The in-use entry must still be there exactly once after Eliminar.
            Assert.Equal(1, CInt(Db($"SELECT COUNT(*) FROM {tabla} WHERE {columna} = 'A{k}'")))
        End If
        ' Per the summary, ToolStripButton1 is Sin Utilizar; the grid is read again after it
        ' reloads.
        C(f, "ToolStripButton1").PerformClick()
        ' ToList takes a snapshot of the names right after the click, leaving out the empty
        ' add-row line.
        Dim nombres = grid.Rows.Cast(Of DataGridViewRow).Where(Function(x) Not x.IsNewRow).Select(Function(x) CStr(x.Cells(columna).Value)).ToList()
        Assert.Contains("B" & k, nombres)
        Assert.DoesNotContain("A" & k, nombres)
        f.Close()
    End Sub

    <Fact>
    Public Sub Lineas()
        ' The generic catalog round trip runs first with its own names. Then a second pair of
        ' names, A in use and B unused, exercises the in-use rules.
        Catalogo(Of frmLineas)("btn186", "tblLineas", "nombre_linea")
        Dim k = Nuevo()
        ' A relation row naming A{k} as its linea is what makes A in use; B{k} appears in no
        ' relation.
        Db($"INSERT INTO tblLineas (nombre_linea) VALUES ('A{k}'); INSERT INTO tblLineas (nombre_linea) VALUES ('B{k}'); INSERT INTO tblrelacion (clave, linea) VALUES ('{k}', 'A{k}')")
        Using ui As New Ui
            ' The Lineas screen is checked for both the refused delete and the Sin Utilizar list.
            EnUso(Abrir(Of frmLineas)("btn186"), "nombre_linea", k, "tblLineas")
            ' frmIncidencias is opened directly with Show instead of through a menu item. It lists
            ' the same nombre_linea column, so only its unused list is checked (no table
            ' argument).
            Dim g As New frmIncidencias
            g.Show()
            EnUso(g, "nombre_linea", k)
        End Using
    End Sub

    ''' <summary>A line some relation names stays when it is deleted after Nuevo and Cancelar left the name box empty.</summary>
    <Fact>
    Public Sub LineaEnUsoNoSeBorraTrasNuevo()
        Dim k = Nuevo()
        ' The line's name and the relation's clave are both k, and the relation names the line in
        ' its linea, so the line is in use.
        Db($"INSERT INTO tblLineas (nombre_linea) VALUES ('{k}'); INSERT INTO tblrelacion (clave, linea) VALUES ('{k}', '{k}')")
        Using ui As New Ui
            Dim f = Abrir(Of frmLineas)("btn186")
            Fila(DirectCast(C(f, "Grid"), DataGridView), "nombre_linea", k)
            C(f, "tsbNuevo").PerformClick()
            ' Nuevo followed by Cancelar leaves the name box empty while the grid row stays
            ' current. The delete that follows must still find the line in use.
            C(f, "tsbCancelar").PerformClick()
            C(f, "tsbEliminar").PerformClick()
            ' The in-use line must survive: exactly one row with that name remains.
            Assert.Equal(1, CInt(Db($"SELECT COUNT(*) FROM tblLineas WHERE nombre_linea = '{k}'")))
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub Descripciones()
        ' Same pattern as Lineas: generic round trip, then A{k} made in use through
        ' tblrelacion.descripcion.
        Catalogo(Of frmDescripcion_Ref)("btn300", "tblDescripcion_Ref", "NombreDescripcion")
        Dim k = Nuevo()
        Db($"INSERT INTO tblDescripcion_Ref (NombreDescripcion) VALUES ('A{k}'); INSERT INTO tblDescripcion_Ref (NombreDescripcion) VALUES ('B{k}'); INSERT INTO tblrelacion (clave, descripcion) VALUES ('{k}', 'A{k}')")
        Using ui As New Ui
            EnUso(Abrir(Of frmDescripcion_Ref)("btn300"), "NombreDescripcion", k, "tblDescripcion_Ref")
        End Using
    End Sub

    <Fact>
    Public Sub Marcas()
        ' Same pattern, with A{k} referenced through tblrelacion.marca.
        Catalogo(Of frmMarcasRef)("btn187", "tblMarcas_Ref", "nombre_marca_ref")
        Dim k = Nuevo()
        Db($"INSERT INTO tblMarcas_Ref (nombre_marca_ref) VALUES ('A{k}'); INSERT INTO tblMarcas_Ref (nombre_marca_ref) VALUES ('B{k}'); INSERT INTO tblrelacion (clave, marca) VALUES ('{k}', 'A{k}')")
        Using ui As New Ui
            EnUso(Abrir(Of frmMarcasRef)("btn187"), "nombre_marca_ref", k, "tblMarcas_Ref")
        End Using
    End Sub

    <Fact>
    Public Sub Modelos()
        ' A fresh brand's id is taken from the OUTPUT clause; models must belong to a brand, so
        ' the id is given to Catalogo for the txtmarca control's SelectedValue.
        Dim marca = CInt(Db($"INSERT INTO tblMarcas_Ref (nombre_marca_ref) OUTPUT inserted.idmarcas_ref VALUES ('{Nuevo()}')"))
        Catalogo(Of frmModelosRef)("btn188", "tblmodelos_Ref", "nombre_modelo_ref", "txtmarca", marca)
        Dim k = Nuevo()
        ' Both models belong to the same brand; only A{k} is named by a relation's modelo.
        Db($"INSERT INTO tblmodelos_Ref (nombre_modelo_ref, idmarca_ref) VALUES ('A{k}', {marca}); INSERT INTO tblmodelos_Ref (nombre_modelo_ref, idmarca_ref) VALUES ('B{k}', {marca}); INSERT INTO tblrelacion (clave, modelo) VALUES ('{k}', 'A{k}')")
        Using ui As New Ui
            EnUso(Abrir(Of frmModelosRef)("btn188"), "nombre_modelo_ref", k, "tblmodelos_Ref")
        End Using
    End Sub

    ''' <summary>A model keeps its name and moves to another brand.</summary>
    <Fact>
    Public Sub ModeloCambiaSoloDeMarca()
        Dim k = Nuevo()
        ' Two brands are inserted in one batch, but only the second INSERT has an OUTPUT clause,
        ' so otra is B{k}'s id.
        Dim otra = CInt(Db($"INSERT INTO tblMarcas_Ref (nombre_marca_ref) VALUES ('A{k}'); INSERT INTO tblMarcas_Ref (nombre_marca_ref) OUTPUT inserted.idmarcas_ref VALUES ('B{k}')"))
        ' The model is attached to A{k} by looking up that brand's id in the same statement, so
        ' its starting brand differs from otra.
        Db($"INSERT INTO tblmodelos_Ref (nombre_modelo_ref, idmarca_ref) SELECT '{k}', idmarcas_ref FROM tblMarcas_Ref WHERE nombre_marca_ref = 'A{k}'")
        Using ui As New Ui
            Dim f = Abrir(Of frmModelosRef)("btn188")
            Fila(DirectCast(C(f, "Grid"), DataGridView), "nombre_modelo_ref", k)
            C(f, "tsbModificar").PerformClick()
            ' Only the brand changes; the name box keeps k.
            C(f, "txtmarca").SelectedValue = otra
            C(f, "tsbGuardar").PerformClick()
            ' The lookup is by the old name, so it finds the row only if the name was kept, and
            ' then expects the brand id to be otra.
            Assert.Equal(otra, CInt(Db($"SELECT idmarca_ref FROM tblmodelos_Ref WHERE nombre_modelo_ref = '{k}'")))
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub Reparadores()
        ' vivos makes the counts ignore rows that have a value in activo, so a deletion that only
        ' marks the row still counts as gone.
        Catalogo(Of Reparadores)("ToolStripMenuItem39", "tblreparadores", "nombre", vivos:="AND activo IS NULL")
        Dim k = Nuevo()
        ' A maintenance-output row pointing at A{k}'s idreparador puts that repairer in use. EnUso
        ' gets no table, so only the unused list is checked.
        Db($"INSERT INTO tblreparadores (nombre) VALUES ('A{k}'); INSERT INTO tblreparadores (nombre) VALUES ('B{k}'); INSERT INTO tblsalidas_manto_ref (idrepara) SELECT idreparador FROM tblreparadores WHERE nombre = 'A{k}'")
        Using ui As New Ui
            EnUso(Abrir(Of Reparadores)("ToolStripMenuItem39"), "nombre", k)
        End Using
    End Sub

    ''' <summary>A deleted repairer (activo -1) is not found by the search.</summary>
    <Fact>
    Public Sub ReparadoresBorradosNoSeBuscan()
        Dim nombre = Nuevo()
        ' The row is written already marked with activo -1, never passing through the screen.
        Db($"INSERT INTO tblreparadores (nombre, activo) VALUES ('{nombre}', -1)")
        Using ui As New Ui
            Dim f = Abrir(Of Reparadores)("ToolStripMenuItem39")
            C(f, "txtbus").Text = nombre
            C(f, "cmdBusquedaNext").PerformClick()
            ' Only the grid's add-row line may remain; any data row means the marked repairer was
            ' found.
            Assert.Empty(DirectCast(C(f, "Grid"), DataGridView).Rows.Cast(Of DataGridViewRow).Where(Function(x) Not x.IsNewRow))
            f.Close()
        End Using
    End Sub

    ''' <summary>Delete with the grid's empty new-row line current deletes no description.</summary>
    <Fact>
    Public Sub DescripcionesEliminarEnLaFilaNuevaNoBorraNada()
        ' At least one description exists, so the grid has a real row besides the add-row line.
        Db($"INSERT INTO tblDescripcion_Ref (NombreDescripcion) VALUES ('{Nuevo()}')")
        ' The total count before, compared after the form is closed, catches a deletion of any
        ' row, not just one name.
        Dim antes = CInt(Db("SELECT COUNT(*) FROM tblDescripcion_Ref"))
        Using ui As New Ui
            Dim f = Abrir(Of frmDescripcion_Ref)("btn300")
            Dim grid = DirectCast(C(f, "Grid"), DataGridView)
            ' NewRowIndex is the empty add-row line at the bottom. Making it current leaves
            ' Eliminar with no data row selected.
            grid.CurrentCell = grid.Rows(grid.NewRowIndex).Cells("NombreDescripcion")
            C(f, "tsbEliminar").PerformClick()
            ' The success message must not appear.
            Assert.DoesNotContain("Dato eliminado correctamente!", ui.Messages)
            f.Close()
        End Using
        Assert.Equal(antes, CInt(Db("SELECT COUNT(*) FROM tblDescripcion_Ref")))
    End Sub

    <Fact>
    Public Sub EmpresasDeEntrega()
        Catalogo(Of frmEntregas)("btn190", "tblEmpresas_entrega", "nombre_empresa_entrega")
        Dim k = Nuevo()
        ' Same pattern; a tblSalidas_salas row holding A{k}'s id as idempresa puts that company in
        ' use.
        Db($"INSERT INTO tblEmpresas_entrega (nombre_empresa_entrega) VALUES ('A{k}'); INSERT INTO tblEmpresas_entrega (nombre_empresa_entrega) VALUES ('B{k}'); INSERT INTO tblSalidas_salas (idempresa) SELECT idEmpresas_entrega FROM tblEmpresas_entrega WHERE nombre_empresa_entrega = 'A{k}'")
        Using ui As New Ui
            EnUso(Abrir(Of frmEntregas)("btn190"), "nombre_empresa_entrega", k, "tblEmpresas_entrega")
        End Using
    End Sub

    <Fact>
    Public Sub Condiciones()
        ' Conditions get only the generic round trip here; the in-use rules are covered by
        ' CondicionEnUsoNoSeBorra.
        Catalogo(Of frmCondiciones)("btn191", "tblCondiciones", "nombre_condicion")
    End Sub

    ''' <summary>A condition a spare part holds stays and is not listed as unused; one whose id is only an asset's area goes.</summary>
    <Fact>
    Public Sub CondicionEnUsoNoSeBorra()
        Dim k = Nuevo()
        ' Both ids come from OUTPUT, so they can be placed in other tables as plain numbers.
        Dim usada = CInt(Db($"INSERT INTO tblCondiciones (nombre_condicion) OUTPUT inserted.idcondiciones VALUES ('A{k}')"))
        Dim libre = CInt(Db($"INSERT INTO tblCondiciones (nombre_condicion) OUTPUT inserted.idcondiciones VALUES ('B{k}')"))
        ' The used condition is referenced by a spare part's idcondicion. The free one's id is
        ' written into an asset's bieF_Area, which the test expects not to block its deletion.
        Db($"INSERT INTO tblRefacciones (clave, idcondicion) VALUES ('{k}', {usada}); INSERT INTO tblBien (bieF_Area) VALUES ({libre})")
        Using ui As New Ui
            Dim f = Abrir(Of frmCondiciones)("btn191")
            Dim grid = DirectCast(C(f, "Grid"), DataGridView)
            Fila(grid, "nombre_condicion", "A" & k)
            C(f, "tsbEliminar").PerformClick()
            Fila(grid, "nombre_condicion", "B" & k)
            C(f, "tsbEliminar").PerformClick()
            ' Expected outcome: A{k} kept (1 row), B{k} deleted (0 rows).
            Assert.Equal({1, 0}, {CInt(Db($"SELECT COUNT(*) FROM tblCondiciones WHERE nombre_condicion = 'A{k}'")), CInt(Db($"SELECT COUNT(*) FROM tblCondiciones WHERE nombre_condicion = 'B{k}'"))})
            C(f, "ToolStripButton1").PerformClick()
            ' No IsNewRow filter is needed here; the add-row line yields Nothing, which can never
            ' equal "A" + k.
            Assert.DoesNotContain("A" & k, grid.Rows.Cast(Of DataGridViewRow).Select(Function(x) CStr(x.Cells("nombre_condicion").Value)))
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub Conceptos()
        ' Passing idArea makes Catalogo predict the delete result from whether any asset's
        ' bieF_Area holds the renamed concept's id.
        Catalogo(Of frmConceptos)("btn192", "tblConceptos_salidas", "nombre_concepto_salida", idArea:="idConceptos_salidas")
    End Sub

    <Fact>
    Public Sub Pasillos()
        Catalogo(Of frmPasillos)("btn198", "tblPasillos", "nombre_pasillo")
        Dim k = Nuevo()
        ' A position whose idpasillo is A{k}'s id puts that aisle in use.
        Db($"INSERT INTO tblPasillos (nombre_pasillo) VALUES ('A{k}'); INSERT INTO tblPasillos (nombre_pasillo) VALUES ('B{k}'); INSERT INTO tblPosiciones (nombre, idpasillo) SELECT '{k}', idpasillos FROM tblPasillos WHERE nombre_pasillo = 'A{k}'")
        Using ui As New Ui
            EnUso(Abrir(Of frmPasillos)("btn198"), "nombre_pasillo", k, "tblPasillos")
        End Using
    End Sub

    <Fact>
    Public Sub Posiciones()
        ' Positions must belong to an aisle, so a fresh aisle's id is passed as the txtmarca
        ' control's SelectedValue.
        Dim pasillo = CInt(Db($"INSERT INTO tblPasillos (nombre_pasillo) OUTPUT inserted.idpasillos VALUES ('{Nuevo()}')"))
        Catalogo(Of frmPosiciones)("btn199", "tblPosiciones", "nombre", "txtmarca", pasillo)
        Dim k = Nuevo()
        ' A spare part stored at position A{k} (idalmacen) puts it in use.
        Db($"INSERT INTO tblPosiciones (nombre, idpasillo) VALUES ('A{k}', {pasillo}); INSERT INTO tblPosiciones (nombre, idpasillo) VALUES ('B{k}', {pasillo}); INSERT INTO tblRefacciones (clave, idalmacen) SELECT '{k}', idposiciones FROM tblPosiciones WHERE nombre = 'A{k}'")
        Using ui As New Ui
            EnUso(Abrir(Of frmPosiciones)("btn199"), "nombre", k, "tblPosiciones")
        End Using
    End Sub

    <Fact>
    Public Sub Origenes()
        Catalogo(Of frmOrigenes)("btn305", "tblOrigenes", "nombre_origen")
        Dim k = Nuevo()
        ' A request whose idDestino is A{k}'s id puts that origin in use; only the unused list is
        ' checked.
        Db($"INSERT INTO tblOrigenes (nombre_origen) VALUES ('A{k}'); INSERT INTO tblOrigenes (nombre_origen) VALUES ('B{k}'); INSERT INTO tblSolicitudes_Ref (idDestino) SELECT idorigenes FROM tblOrigenes WHERE nombre_origen = 'A{k}'")
        Using ui As New Ui
            EnUso(Abrir(Of frmOrigenes)("btn305"), "nombre_origen", k)
        End Using
    End Sub

    <Fact>
    Public Sub OrigenesImportaCorreoYZona()
        Dim origen = Nuevo()
        ' The origin starts with a known mail and zone, so the assertion can tell an updated row
        ' from an untouched one.
        Db($"INSERT INTO tblOrigenes (nombre_origen, correo, zona) VALUES ('{origen}', 'viejo@x', 'A')")
        Dim ruta = Libro("ORIGENES", {"ORIGENES", "CORREO", "ZONA"}, {origen.ToLower, "nuevo@sala.mx", "norte"})
        Using ui As New Ui
            Dim f = Abrir(Of frmOrigenes)("btn305")
            Archivo(ui, ruta)
            C(f, "ToolStripButton3").PerformClick()
            ' In SQL Server, '+' with a NULL operand yields NULL, so a missing mail or zone fails
            ' the equality instead of producing a partial string.
            Assert.Equal("NUEVO@SALA.MX|NORTE", Db($"SELECT correo + '|' + zona FROM tblOrigenes WHERE nombre_origen = '{origen}'"))
            Assert.Contains("Actualizado con éxito", ui.Messages)
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub Relaciones()
        Dim k = Nuevo()
        ' Each catalog gets its own prefixed name (L, D, M, O) so the four combo boxes can be set
        ' by Text to values that exist.
        Db($"INSERT INTO tblLineas (nombre_linea) VALUES ('L{k}'); INSERT INTO tblDescripcion_Ref (NombreDescripcion) VALUES ('D{k}');" &
             $"INSERT INTO tblMarcas_Ref (nombre_marca_ref) VALUES ('M{k}'); INSERT INTO tblmodelos_Ref (nombre_modelo_ref) VALUES ('O{k}')")
        ' campo reads one column expression from the relation keyed k; it is used both for the
        ' pipe-joined row and, after the delete, for the absent row.
        Dim campo = Function(col As String) Db($"SELECT {col} FROM tblrelacion WHERE clave = '{k}'")
        Using ui As New Ui
            Dim f = Abrir(Of frmrelaciones)("btn302")
            Dim grid = DirectCast(C(f, "Grid"), DataGridView)
            C(f, "tsbNuevo").PerformClick()
            C(f, "cblinea").Text = "L" & k
            C(f, "cbdescripcion").Text = "D" & k
            C(f, "cbmarca").Text = "M" & k
            C(f, "cbmodelo").Text = "O" & k
            C(f, "txtclave").Text = k
            C(f, "txtModeloTerminal").Text = "T1"
            C(f, "tsbGuardar").PerformClick()
            ' All five fields, pipe-joined, must match what was typed.
            Assert.Equal($"L{k}|D{k}|M{k}|O{k}|T1", campo("linea + '|' + descripcion + '|' + marca + '|' + modelo + '|' + modelo_terminal"))
            ' Saving a new relation is expected to also write a tblbmc row keyed by the clave with
            ' the description as its componente.
            Assert.Equal($"D{k}", Db($"SELECT componente FROM tblbmc WHERE clavecom = '{k}'"))
            Fila(grid, "clave", k)
            C(f, "tsbModificar").PerformClick()
            C(f, "txtModeloTerminal").Text = "T2"
            C(f, "tsbGuardar").PerformClick()
            Assert.Equal("T2", campo("modelo_terminal"))
            ' Modificar must not add a second tblbmc row for the same clave.
            Assert.Equal(1, CInt(Db($"SELECT COUNT(*) FROM tblbmc WHERE clavecom = '{k}'")))
            Assert.Contains("Datos actualizados correctamente!", ui.Messages)
            ' txtcolumna picks which column the search uses; "Clave" makes the search text match
            ' the relation's key.
            C(f, "txtcolumna").Text = "Clave"
            C(f, "txtbus").Text = k
            C(f, "cmdBusquedaNext").PerformClick()
            Assert.Equal({k}, grid.Rows.Cast(Of DataGridViewRow).Where(Function(x) Not x.IsNewRow).Select(Function(x) CStr(x.Cells("clave").Value)))
            ' The search left only k's row, which is what Eliminar acts on.
            C(f, "tsbEliminar").PerformClick()
            Assert.Null(campo("clave"))
            f.Close()
        End Using
    End Sub

    ''' <summary>
    ''' The import is offered to the importing profiles (2001...): a user of one opens the screen. A workbook without the
    ''' Relaciones sheet is refused with its message, and an export with no C:\ControlActivos folder is reported.
    ''' </summary>
    <Fact>
    Public Sub RelacionesImportaYExporta()
        Dim k = Nuevo()
        ' The relation starts with descripcion D and modelo_terminal T. The user row gets the next
        ' usuId and profile 2001, and its usuNombre is k.
        Db($"INSERT INTO tblrelacion (clave, linea, descripcion, modelo_terminal) VALUES ('{k}', 'L', 'D', 'T');" &
             $"INSERT INTO tblUsuarios (usuId, usuNombre, usuPass, idUnidadNegocio, idperfil) SELECT MAX(usuId) + 1, '{k}', 'x', 1, 2001 FROM tblUsuarios")
        ' The good workbook's sheet is named Relaciones and changes the two fields to ND and NT.
        Dim ruta = Libro("Relaciones", {"CLAVE", "LINEA", "MODELO_TERMINAL", "DESCRIPCION"}, {k, "L", "NT", "ND"})
        Dim principal = Sesion.Entrar()
        Dim usuario = principal.user
        Using ui As New Ui
            ' user is switched to k only for opening the screen, then restored at once, so the
            ' rest of the run keeps the original session user.
            principal.user = k
            Dim f = Abrir(Of frmrelaciones)("btn302")
            principal.user = usuario
            ' a workbook without the Relaciones sheet: the failure is shown and nothing is updated
            Archivo(ui, Libro("Hoja1", {"CLAVE", "LINEA", "MODELO_TERMINAL", "DESCRIPCION"}, {k, "L", "XT", "XD"}))
            C(f, "tsbImportar").PerformClick()
            ' The refusal message must mention "Relaciones$", the sheet the import looks for.
            Assert.Contains(ui.Messages, Function(m) m.Contains("Relaciones$"))
            ' The refused import must leave both fields as they were.
            Assert.Equal("D|T", Db($"SELECT descripcion + '|' + modelo_terminal FROM tblrelacion WHERE clave = '{k}'"))
            Archivo(ui, ruta)
            C(f, "tsbImportar").PerformClick()
            ' After the accepted import the relation holds the workbook's values.
            Assert.Equal("ND|NT", Db($"SELECT descripcion + '|' + modelo_terminal FROM tblrelacion WHERE clave = '{k}'"))
            C(f, "ToolStripButton2").PerformClick()
            ' SinCarpeta checks the failed export and restores the folder; the export that follows
            ' must then write RELACIONES.xlsx there.
            SinCarpeta(ui, f)
            C(f, "tsbExportar").PerformClick()
            Assert.True(Contiene("C:\ControlActivos\RELACIONES.xlsx", k))
            f.Close()
        End Using
    End Sub

    ''' <summary>Configurar points the mail at an SMTP server of this test; Reenviar sends a kept mail there.</summary>
    <Fact>
    Public Sub ReenviarUsaElCorreoConfigurado()
        ' The recipient is the lower-cased key, so the mail kept for this test can be picked out
        ' in the grid and in the delivered files.
        Dim k = Nuevo(), para = k.ToLower & "@sala.mx"
        Db("INSERT INTO tblcorreos (asunto, paras, saludo, mensaje, de, nombre, puesto, tabla, comentarios, fecha) " &
             $"VALUES ('Salida {k}', '{para}', 'Hola', 'Salida', 'almacen@x.mx', 'Almacén', 'Jefe', '<table></table>', 'ok', GETDATE())")
        ' Port 0 makes the OS choose a free port. The port number is read, and the listener is
        ' stopped at once so the SMTP process can bind that same port.
        Dim l As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        l.Start()
        Dim puerto = CType(l.LocalEndpoint, Net.IPEndPoint).Port
        l.Stop()
        ' The Mailbox handler stores delivered mail as a Maildir at this path, named by the test's
        ' key.
        Dim buzon = IO.Path.Combine(IO.Path.GetTempPath(), k)
        ' The Python aiosmtpd server runs as a child process on the chosen loopback port.
        ' UseShellExecute False lets the executable path be started directly.
        Using smtp = Process.Start(New ProcessStartInfo("/usr/bin/python3", $"-m aiosmtpd -n -l 127.0.0.1:{puerto} -c aiosmtpd.handlers.Mailbox {buzon}") With {.UseShellExecute = False}), ui As New Ui
            Try
                ' Python's Maildir creates the folder when the handler starts, so its existence is
                ' taken as the server being up before the mail is configured.
                Ui.WaitUntil(Function() My.Computer.FileSystem.DirectoryExists(buzon))
                Dim cfg = Abrir(Of frmConfiguraMail)("ConfigurarToolStripMenuItem")
                C(cfg, "txtservidor").Text = "127.0.0.1"
                C(cfg, "txtpuerto").Text = puerto.ToString
                ' Server and port are saved before the resend screen opens, so the resend uses
                ' this test's server.
                C(cfg, "tsbGuardar").PerformClick()
                cfg.Close()
                Dim f = Abrir(Of frmReenviomail)("ReenviarToolStripMenuItem")
                C(f, "cmdBusquedaNext").PerformClick()
                Dim grid = DirectCast(C(f, "Grid"), DataGridView)
                grid.ClearSelection()
                ' ClearSelection first, so exactly the one row with this test's recipient is
                ' selected for resending.
                grid.Rows.Cast(Of DataGridViewRow).First(Function(x) CStr(x.Cells("paras").Value) = para).Selected = True
                C(f, "btnimprimir").PerformClick()
                ' Exactly these two messages, in this order: the save confirmation, then the send
                ' result.
                Assert.Equal({"Configuración guardada", "Enviados con éxito"}, ui.Messages)
                ' Delivered messages land in the Maildir's "new" subfolder; any file there that
                ' contains the recipient counts as delivery.
                Assert.True(Ui.WaitUntil(Function() My.Computer.FileSystem.GetFiles(IO.Path.Combine(buzon, "new")).Any(Function(m) My.Computer.FileSystem.ReadAllText(m).Contains(para))))
                f.Close()
            Finally
                ' The server is killed only if still running; Using then disposes the Process
                ' object and the ui.
                If Not smtp.HasExited Then smtp.Kill()
            End Try
        End Using
    End Sub

    ''' <summary>Formatos keeps the templates and names the spare-parts formats read.</summary>
    <Fact>
    Public Sub FormatosGuardaPlantillasYNombres()
        ' These are the three keys the Formatos screen is expected to write under
        ' ControldeActivos\General.
        Dim k = Nuevo(), claves = {"PSALAS", "refentrega", "formatosws"}
        ' GetSetting returns "" for a missing key, so the prior values are captured, including
        ' absent ones.
        Dim antes = claves.Select(Function(n) GetSetting("ControldeActivos", "General", n)).ToArray
        Using ui As New Ui
            Dim f = Abrir(Of frmFormatos)("FormatosToolStripMenuItem")
            C(f, "txtpsalas").Text = $"C:\ControlActivos\Plantillas\{k}.xlsx"
            C(f, "txtentrega").Text = "ENTREGA " & k
            C(f, "chkws").Checked = True
            C(f, "tsbGuardar").PerformClick()
            f.Close()
        End Using
        Dim despues = claves.Select(Function(n) GetSetting("ControldeActivos", "General", n)).ToArray
        For i = 0 To claves.Length - 1
            ' Settings are restored before asserting, so a failed assertion still leaves the
            ' machine's settings as they were. A key that was "" (absent) is deleted rather than
            ' written as an empty value.
            If antes(i) = "" Then DeleteSetting("ControldeActivos", "General", claves(i)) Else SaveSetting("ControldeActivos", "General", claves(i), antes(i))
        Next
        ' The checked box is expected to be stored as the string "1".
        Assert.Equal({$"C:\ControlActivos\Plantillas\{k}.xlsx", "ENTREGA " & k, "1"}, despues)
    End Sub

    ''' <summary>A lot of five pieces without serie (condition 2) at position P&lt;k&gt;, a secondary warehouse S&lt;k&gt;; returns S's id.</summary>
    Private Shared Function Lote(k As String) As Integer
        ' The lot's main position; its id is interpolated into the inserts below.
        Dim p = Db($"INSERT INTO tblPosiciones (nombre) OUTPUT inserted.idposiciones VALUES ('P{k}')")
        Dim rel = Db($"INSERT INTO tblrelacion (clave, linea, descripcion, marca, modelo, llevaserie) OUTPUT inserted.idrelacion VALUES ('{k}', 'L', 'D', 'M', 'O', 0)")
        ' Condition 2 is created only if missing, so repeated runs and other helpers (Pieza) share
        ' one row.
        Db("IF NOT EXISTS (SELECT * FROM tblCondiciones WHERE idcondiciones = 2) INSERT INTO tblCondiciones (idcondiciones, nombre_condicion) VALUES (2, 'USADA')")
        For i = 1 To 5
            ' Five single pieces with blank serie and inventory, all at position P, make one lot
            ' of five in the screen.
            Db($"INSERT INTO tblRefacciones (clave, idrel, idalmacen, idcondicion, disponible, estado_ref, serie, no_inventario, llevaSerie) VALUES ('{k}', {rel}, {p}, 2, 1, 0, '', '', 0)")
        Next
        ' The returned id is the secondary warehouse S{k}, used as the destination when the lot is
        ' split.
        Return CInt(Db($"INSERT INTO tblPosiciones (nombre) OUTPUT inserted.idposiciones VALUES ('S{k}')"))
    End Function

    ''' <summary>The grid's rows of the lot: "cantidad" of each.</summary>
    Private Shared Function Cantidades(grid As DataGridView, k As String) As IEnumerable(Of String)
        ' ToList takes the values at call time, so each call reflects the grid after the last
        ' reload.
        Return grid.Rows.Cast(Of DataGridViewRow).Where(Function(x) CStr(x.Cells("clave").Value) = k).Select(Function(x) CStr(x.Cells("cantidad").Value)).ToList
    End Function

    ''' <summary>Moving two pieces of a lot of five to a secondary warehouse leaves it as two lots, of three and of two.</summary>
    <Fact>
    Public Sub LoteDivididoEnDos()
        Dim k = Nuevo(), secundario = Lote(k)
        Using ui As New Ui
            Dim f = Abrir(Of frmControlXLote)("ToolStripMenuItem40")
            Dim grid = DirectCast(C(f, "DataGridView1"), DataGridView)
            ' ComboBox1 chooses which warehouse the grid lists; index 0 is expected to show the
            ' lot at its main position.
            C(f, "ComboBox1").SelectedIndex = 0
            ' The five pieces appear as one row with cantidad 5.
            Assert.Equal({"5"}, Cantidades(grid, k))
            grid.ClearSelection()
            grid.Rows.Cast(Of DataGridViewRow).First(Function(x) CStr(x.Cells("clave").Value) = k).Selected = True
            ' ToolStripButton1 opens frmConfirmarCantidad, which is found by type and filled in
            ' directly.
            C(f, "ToolStripButton1").PerformClick()
            Dim confirma = Ui.Find(Of frmConfirmarCantidad)()
            confirma.nudCantidad.Value = 2
            confirma.cbAlmacen.SelectedValue = secundario
            confirma.btnAceptar.PerformClick()
            ' Of 5 pieces, 2 moved, so the main row now reads 3.
            Assert.Equal({"3"}, Cantidades(grid, k))
            C(f, "ComboBox1").SelectedIndex = 1
            ' Index 1 lists the secondary warehouse, where the 2 moved pieces form their own row.
            Assert.Equal({"2"}, Cantidades(grid, k))
            Assert.Contains("Refacciones movidas: 2", ui.Messages)
            f.Close()
        End Using
    End Sub

    ''' <summary>Dividir lote writes the lot's pieces to a workbook; filled in with series, Actualizar Lote reads them back.</summary>
    <Fact>
    Public Sub LoteDivididoSeActualizaYExporta()
        Dim k = Nuevo()
        Lote(k)
        ' libro is the fixed path the export writes to. llenado is a temp copy named by the key,
        ' so the filled-in version never overwrites the export.
        Dim libro = "C:\ControlActivos\Refacciones por lote.xlsx", llenado = IO.Path.Combine(IO.Path.GetTempPath(), k & ".xlsx")
        Using ui As New Ui
            Dim f = Abrir(Of frmControlXLote)("ToolStripMenuItem40")
            Dim grid = DirectCast(C(f, "DataGridView2"), DataGridView)
            grid.ClearSelection()
            grid.Rows.Cast(Of DataGridViewRow).First(Function(x) CStr(x.Cells("clave").Value) = k).Selected = True
            ' tsbDividir writes the selected lot's pieces to libro, which is then opened for
            ' editing.
            C(f, "tsbDividir").PerformClick()
            Dim wb = New Excel.Application().Workbooks.Open(libro)
            For r = 2 To 6
                ' Rows 2 to 6 are the five pieces under the header. Column 9 receives a distinct
                ' serie for each, from S{k}-2 to S{k}-6.
                wb.Worksheets(1).Cells(r, 9) = $"S{k}-{r}"
            Next
            wb.SaveAs(llenado)
            Archivo(ui, llenado)
            C(f, "ToolStripButton7").PerformClick()
            ' All five pieces must carry one of the new series and be marked llevaSerie 1.
            Assert.Equal(5, CInt(Db($"SELECT COUNT(*) FROM tblRefacciones WHERE clave = '{k}' AND serie LIKE 'S{k}-%' AND llevaSerie = 1")))
            C(f, "ToolStripButton4").PerformClick()
            ' ToolStripButton4 exports again, and the key must appear in the rewritten libro.
            Assert.True(Contiene(libro, k))
            f.Close()
        End Using
    End Sub

    ''' <summary>A part of a new relation at a new position; returns its id.</summary>
    Private Shared Function Pieza(k As String, Optional rel As Object = Nothing) As Integer
        Db("IF NOT EXISTS (SELECT * FROM tblCondiciones WHERE idcondiciones = 2) INSERT INTO tblCondiciones (idcondiciones, nombre_condicion) VALUES (2, 'USADA')")
        ' If with two arguments keeps rel when given; otherwise it creates a relation with
        ' llevaserie 1 for the key.
        rel = If(rel, Db($"INSERT INTO tblrelacion (clave, linea, llevaserie) OUTPUT inserted.idrelacion VALUES ('{k}', 'L', 1)"))
        Dim p = Db($"INSERT INTO tblPosiciones (nombre) OUTPUT inserted.idposiciones VALUES ('P{k}')")
        ' Each piece starts with serie 'ANTES' and uses the key as its no_inventario, so tests can
        ' find it by inventory and tell whether a change touched its serie.
        Return CInt(Db($"INSERT INTO tblRefacciones (clave, idrel, idalmacen, idcondicion, disponible, estado_ref, serie, no_inventario, cantidad) OUTPUT inserted.idrefacciones VALUES ('{k}', {rel}, {p}, 2, 1, 0, 'ANTES', '{k}', 1)"))
    End Function

    ''' <summary>Ticks the first column of the grid's row whose column holds the value.</summary>
    Private Shared Sub Marcar(grid As DataGridView, columna As Integer, valor As Object)
        ' CStr on both sides lets an id compare equal whatever type the cell and the value hold;
        ' for example, 57 matches a cell holding "57". The tick goes into column 0 of that row.
        grid(0, grid.Rows.Cast(Of DataGridViewRow).First(Function(x) CStr(x.Cells(columna).Value) = CStr(valor)).Index).Value = True
    End Sub

    ''' <summary>Pending changes to parts: the applied one sets the part's field, the omitted one leaves it and leaves the list.</summary>
    <Fact>
    Public Sub CambiosDeRefaccionAplicadosYOmitidos()
        ' Two parts, one to apply and one to omit, with inventories k & "A" and k & "B".
        Dim k = Nuevo(), a = Pieza(k & "A"), b = Pieza(k & "B")
        ' Each pending change (aplicada 0) asks to set the part's serie to 'NUEVA'.
        Dim logA = Db($"INSERT INTO tblLogRefacciones (idrefaccion, fecha, cambio, campo, valor, aplicada) OUTPUT inserted.idlogrefacciones VALUES ({a}, GETDATE(), 'SERIE', 'serie', 'NUEVA', 0)")
        Dim logB = Db($"INSERT INTO tblLogRefacciones (idrefaccion, fecha, cambio, campo, valor, aplicada) OUTPUT inserted.idlogrefacciones VALUES ({b}, GETDATE(), 'SERIE', 'serie', 'NUEVA', 0)")
        Using ui As New Ui
            Dim f = Abrir(Of frmcambiosrefacciones)("CambioRefaccionesToolStripMenuItem")
            Dim grid = DirectCast(C(f, "Grid"), DataGridView)
            ' rbnatendida makes Consultar list the pending changes.
            C(f, "rbnatendida").Checked = True
            C(f, "btnConsultar").PerformClick()
            Marcar(grid, 1, logA)
            C(f, "btnAplicar").PerformClick()
            Marcar(grid, 1, logB)
            C(f, "btnOmitir").PerformClick()
            ' Expected outcome: the applied change wrote 'NUEVA' and marked aplicada 1; the
            ' omitted one left 'ANTES' and marked aplicada -1.
            Assert.Equal({"NUEVA|1", "ANTES|-1"}, {a, b}.Select(Function(id) Db($"SELECT serie + '|' + CONVERT(varchar, aplicada) FROM tblRefacciones INNER JOIN tblLogRefacciones ON idrefaccion = idrefacciones WHERE idrefacciones = {id}")))
            ' Column 1 holds the log id; neither change may still be listed as pending.
            Assert.Empty(grid.Rows.Cast(Of DataGridViewRow).Where(Function(x) {logA, logB}.Contains(x.Cells(1).Value)))
            C(f, "rbatendida").Checked = True
            C(f, "btnConsultar").PerformClick()
            ' Among attended changes, the applied one must be listed exactly once.
            Assert.Single(grid.Rows.Cast(Of DataGridViewRow).Where(Function(x) logA.Equals(x.Cells(1).Value)))
            f.Close()
        End Using
    End Sub

    ''' <summary>Pending maintenance-relation changes: the row entered shows its new and old relation, the applied one moves the part to the new relation, the omitted one leaves it.</summary>
    <Fact>
    Public Sub CambiosDeRelacionAplicadosYOmitidos()
        ' The target relation has linea L and description D{k}; Pieza's relations only fill linea.
        Dim k = Nuevo(), nueva = Db($"INSERT INTO tblrelacion (clave, linea, descripcion) OUTPUT inserted.idrelacion VALUES ('N{k}', 'L', 'D{k}')")
        Dim a = Pieza(k & "A"), b = Pieza(k & "B")
        ' Each conversion records the part's current idrel as idrelant and nueva as the target,
        ' with estado 0 for pending.
        Dim conversion = Function(id As Integer) Db($"INSERT INTO tblconversion (idref, idrel, idrelant, fecha, estado) OUTPUT inserted.idconversion SELECT {id}, {nueva}, idrel, GETDATE(), 0 FROM tblRefacciones WHERE idrefacciones = {id}")
        Dim convA = conversion(a), convB = conversion(b)
        Using ui As New Ui
            Dim f = Abrir(Of frmcambiosrefacciones)("CambioRelaciónManttoToolStripMenuItem")
            Dim grid = DirectCast(C(f, "Grid"), DataGridView)
            C(f, "rbnatendida").Checked = True
            C(f, "btnConsultar").PerformClick()
            Fila(grid, "idconversion", CStr(convB))
            ' B is made current before A, so the labels are forced to change to A's row and
            ' reflect it.
            Fila(grid, "idconversion", CStr(convA))
            ' Labels show linea, descripcion, marca and modelo, one per line. The new relation
            ' gives "L", "D{k}" and two empty lines; the old one has only "L" filled.
            Assert.Equal({$"L{vbCrLf}D{k}{vbCrLf}{vbCrLf}", $"L{vbCrLf}{vbCrLf}{vbCrLf}"}, {C(f, "lblNew").Text, C(f, "lblant").Text})
            ' Column 12 holds the conversion id.
            Marcar(grid, 12, convA)
            C(f, "btnAplicar").PerformClick()
            Marcar(grid, 12, convB)
            C(f, "btnOmitir").PerformClick()
            ' A must now point at nueva, with estado 1; B's conversion must be estado -1.
            Assert.Equal({$"{nueva}|1", "-1"}, {$"SELECT CONVERT(varchar, r.idrel) + '|' + CONVERT(varchar, tblconversion.estado) FROM tblRefacciones r INNER JOIN tblconversion ON idref = idrefacciones WHERE idrefacciones = {a}",
                                                $"SELECT CONVERT(varchar, estado) FROM tblconversion WHERE idconversion = {convB}"}.Select(Function(q) Db(q)))
            ' The omitted conversion must not move B to the new relation.
            Assert.NotEqual(nueva, Db($"SELECT idrel FROM tblRefacciones WHERE idrefacciones = {b}"))
            f.Close()
        End Using
    End Sub

    ''' <summary>Each change item shows its own mode while the other's screen is still open.</summary>
    <Fact>
    Public Sub CadaCambioAbreSuModoConElOtroAbierto()
        Using ui As New Ui
            Abrir(Of frmcambiosrefacciones)("CambioRelaciónManttoToolStripMenuItem")
            Dim f = Abrir(Of frmcambiosrefacciones)("CambioRefaccionesToolStripMenuItem")
            ' The screen found after the second item opens must be in the Refacciones mode, with
            ' relacion False, even though the relation-mode instance is still open.
            Assert.False(f.relacion)
            f.Close()
        End Using
    End Sub

    ''' <summary>Visibilidad frees a hidden part (estado 11) found by its inventory number; one a pending request recommends is shown as related and stays hidden, and an inventory number that doesn't exist is refused.</summary>
    <Fact>
    Public Sub LiberarRefaccion()
        Dim k = Nuevo()
        ' Parts are added until the table has at least 10 rows, for the reason in the comment.
        While CInt(Db("SELECT COUNT(*) FROM tblRefacciones")) < 10 ' the screen takes a one-digit id for none
            Pieza(Nuevo())
        End While
        Dim libre = Pieza(k & "A"), pedida = Pieza(k & "B")
        ' Both parts are set to estado 11. The pending request (estado 0) that recommends pedida
        ' is what blocks freeing it.
        Db($"UPDATE tblRefacciones SET estado_ref = 11 WHERE idrefacciones IN ({libre}, {pedida}); INSERT INTO tblSolicitudes_Ref (idRef_recomendada, estado) VALUES ({pedida}, 0)")
        Using ui As New Ui
            Dim f = Abrir(Of frmLiberar)("ToolStripMenuItem28")
            For Each inventario In {k & "A", k & "B"}
                C(f, "txtbus").Text = inventario
                C(f, "cmdBusquedaNext").PerformClick()
                Assert.Equal(inventario, CStr(DirectCast(C(f, "Grid"), DataGridView).Rows(0).Cells("no_inventario").Value))
                ' The comparacion column reads "SI HAY RELACION SOLICITUDES" for the requested
                ' part and "NO HAY ..." for the free one.
                Assert.Equal(If(inventario = k & "B", "SI", "NO") & " HAY RELACION SOLICITUDES", CStr(DirectCast(C(f, "Grid"), DataGridView).Rows(0).Cells("comparacion").Value))
                C(f, "tsbNuevo").PerformClick()
            Next
            C(f, "txtbus").Text = k & "C"
            ' No search is run for k & "C", which no part holds, before tsbNuevo.
            C(f, "tsbNuevo").PerformClick()
            ' Only the free part returns to estado 0; the requested one stays at 11.
            Assert.Equal({"0", "11"}, {libre, pedida}.Select(Function(id) CStr(Db($"SELECT estado_ref FROM tblRefacciones WHERE idrefacciones = {id}"))))
            ' Exactly three messages, in order: one freed, one refused for the request, and the
            ' refusal for the inventory number that does not exist.
            Assert.Equal({"Liberada con éxito: 1", "No se puede liberar esta refacción existe relación con una solicitud", "No se puede liberar esta refacción consulte al administrador del sistema (lenght)"}, ui.Messages)
            f.Close()
        End Using
    End Sub

    ''' <summary>Deshabilitadas lists the parts given estado 10 and finds text in them.</summary>
    <Fact>
    Public Sub RefaccionesDeshabilitadas()
        Dim k = Nuevo(), baja = Pieza(k & "A")
        Pieza(k & "B")
        ' Only A is given estado 10; B stays as Pieza left it, so the list must hold A and not B.
        Db($"UPDATE tblRefacciones SET estado_ref = 10 WHERE idrefacciones = {baja}")
        Using ui As New Ui
            Dim f = Abrir(Of frmRefaccionesDes)("RefaccionesToolStripMenuItem")
            Dim grid = DirectCast(C(f, "Grid"), DataGridView)
            Dim inventarios = grid.Rows.Cast(Of DataGridViewRow).Select(Function(x) CStr(x.Cells("NO_inventario").Value)).ToList
            Assert.Contains(k & "A", inventarios)
            Assert.DoesNotContain(k & "B", inventarios)
            C(f, "txtBusquedagrid").Text = k & "A"
            C(f, "Button2").PerformClick()
            ' Button2 searches the grid and moves the current cell to the match.
            Assert.Equal(k & "A", CStr(grid.CurrentCell.Value))
            f.Close()
        End Using
    End Sub

    ''' <summary>Órdenes: the parts of an order kept aside are listed by its reason and entered, all that are selected, into the stock with their guide detail.</summary>
    <Fact>
    Public Sub OrdenOcultaIngresa()
        Dim k = Nuevo(), orden = "ORD" & k
        Db($"INSERT INTO tblDescripcion (NombreDescripcion) VALUES ('D{k}'); INSERT INTO tblMarcas_Ref (nombre_marca_ref) VALUES ('M{k}');" &
             $"INSERT INTO tblmodelos_Ref (nombre_modelo_ref, idmarca_ref) SELECT 'O{k}', MAX(idmarcas_ref) FROM tblMarcas_Ref")
        Dim rel = Db($"INSERT INTO tblrelacion (clave, linea, descripcion, marca, modelo, llevaserie) OUTPUT inserted.idrelacion VALUES ('{k}', 'L{k}', 'D{k}', 'M{k}', 'O{k}', 1)")
        ' The entry's id links the provisional rows to it (idprovisional) and is later checked as
        ' identrada.
        Dim entrada = Db($"INSERT INTO tblnuevaentrada (guia, fecha) OUTPUT inserted.idnuevaentrada VALUES ('G{k}', GETDATE())")
        For Each p In {"", "B"} ' two parts of one order
            Db("INSERT INTO tblProvisionalog (idprovisional, clave, linea, inventario, cantidad, descripcion, marca, modelo, serie, condicion, observaciones, idlinea, iddescripcion, idmarca, idmodelo, " &
                 "idcondicion, idposicion, motivo, esnueva, llevaserie, idrelacion, actualiza, cerrado, aviso, guia) " &
                 $"VALUES ({entrada}, '{k}', 'L{k}', 'I{k}{p}', '1', 'D{k}', 'M{k}', 'O{k}', 'S{k}', 'USADA', 'ok', 1, 'D{k}', 'M{k}', 'O{k}', 2, 1, '{orden}', '1', '1', {rel}, '0', '0', '', 'G{k}')")
        Next
        Using ui As New Ui
            Dim f = Abrir(Of frmOrdenesOcultas)("ÓrdenesToolStripMenuItem")
            Dim grid = DirectCast(C(f, "Grid"), DataGridView)
            C(f, "txtdato").Text = orden
            C(f, "Button4").PerformClick()
            ' Searching by order must list exactly the two rows, both with the relation's clave.
            Assert.Equal({k, k}, grid.Rows.Cast(Of DataGridViewRow).Where(Function(x) Not x.IsNewRow).Select(Function(x) CStr(x.Cells("Clave").Value)))
            grid.Rows(0).Selected = True
            grid.Rows(1).Selected = True
            C(f, "tsbNuevo").PerformClick()
            ' One guide-detail row per entered part, both tagged with the order as motivo_entrada.
            Assert.Equal(2, CInt(Db($"SELECT COUNT(*) FROM tbldetalles_guia WHERE motivo_entrada = '{orden}'")))
            ' The part with inventory I{k} must have kept its serie and be tied, through the guide
            ' detail, to this entry and its guide.
            Assert.Equal($"S{k}|G{k}", Db("SELECT serie + '|' + guia FROM tblRefacciones INNER JOIN tbldetalles_guia ON idref = idrefacciones " &
                                            $"WHERE no_inventario = 'I{k}' AND motivo_entrada = '{orden}' AND identrada = {entrada}"))
            f.Close()
        End Using
    End Sub

    ''' <summary>Exportar writes RELACIONESBMC.xlsx; with no C:\ControlActivos folder the failure is reported.</summary>
    <Fact>
    Public Sub RelacionBMCExporta()
        Dim k = Nuevo()
        Db($"INSERT INTO tblrelacion (clave, linea) VALUES ('{k}', 'L');" &
             $"INSERT INTO tblbmc (clavecom, componente, clavesub, subcomponente, clave1, clave2) VALUES ('9', 'C{k}', '1', 'N/A', '{k}', '')")
        Using ui As New Ui
            Dim f = Abrir(Of frmBMC)("btn303")
            ' First the failed export with no folder; then, with the folder restored, the real
            ' export.
            SinCarpeta(ui, f)
            C(f, "tsbExportar").PerformClick()
            Assert.True(Contiene("C:\ControlActivos\RELACIONESBMC.xlsx", "C" & k))
            f.Close()
        End Using
    End Sub

    ''' <summary>Modifying a relation whose second key holds an N keeps that key.</summary>
    <Fact>
    Public Sub RelacionBMCModificadaConservaLaClave2()
        Dim k = Nuevo()
        ' Two relations exist, k and N{k}; the tblbmc row uses both as clave1 and clave2.
        Db($"INSERT INTO tblrelacion (clave, linea) VALUES ('{k}', 'L'); INSERT INTO tblrelacion (clave, linea) VALUES ('N{k}', 'L');" &
             $"INSERT INTO tblbmc (clavecom, componente, clavesub, subcomponente, clave1, clave2) VALUES ('9', 'C{k}', '1', 'N/A', '{k}', 'N{k}')")
        Using ui As New Ui
            Dim f = Abrir(Of frmBMC)("btn303")
            Fila(DirectCast(C(f, "Grid"), DataGridView), "componente", "C" & k)
            C(f, "tsbModificar").PerformClick()
            C(f, "txtcomponente").Text = "E" & k
            C(f, "tsbGuardar").PerformClick()
            ' The componente changes to E{k} while clave2 still holds N{k}.
            Assert.Equal($"E{k}|N{k}", Db($"SELECT componente + '|' + clave2 FROM tblbmc WHERE clave1 = '{k}'"))
            f.Close()
        End Using
    End Sub

    ''' <summary>Deleting a relation that is already gone from the table says it was not deleted.</summary>
    <Fact>
    Public Sub RelacionBMCYaBorradaNoSeDaPorEliminada()
        Dim k = Nuevo()
        Db($"INSERT INTO tblrelacion (clave, linea) VALUES ('{k}', 'L');" &
             $"INSERT INTO tblbmc (clavecom, componente, clavesub, subcomponente, clave1, clave2) VALUES ('9', 'C{k}', '1', 'N/A', '{k}', '')")
        Using ui As New Ui
            Dim f = Abrir(Of frmBMC)("btn303")
            Fila(DirectCast(C(f, "Grid"), DataGridView), "componente", "C" & k)
            ' The row is deleted behind the screen after it was made current, so the grid still
            ' shows it.
            Db($"DELETE FROM tblbmc WHERE componente = 'C{k}'")
            C(f, "tsbEliminar").PerformClick()
            ' The screen must report "Dato no eliminado" instead of a success message.
            Assert.Contains("Dato no eliminado", ui.Messages)
            f.Close()
        End Using
    End Sub

    ''' <summary>Delete with the grid's empty new-row line current deletes no relation and raises no error.</summary>
    <Fact>
    Public Sub RelacionBMCEliminarEnLaFilaNuevaNoBorraNada()
        Dim k = Nuevo()
        Db($"INSERT INTO tblrelacion (clave, linea) VALUES ('{k}', 'L');" &
             $"INSERT INTO tblbmc (clavecom, componente, clavesub, subcomponente, clave1, clave2) VALUES ('9', 'C{k}', '1', 'N/A', '{k}', '')")
        ' Total count before, compared after the form closes, so a deletion of any row is caught.
        Dim antes = CInt(Db("SELECT COUNT(*) FROM tblbmc"))
        Using ui As New Ui
            Dim f = Abrir(Of frmBMC)("btn303")
            Dim grid = DirectCast(C(f, "Grid"), DataGridView)
            ' The empty add-row line is made current before Eliminar.
            grid.CurrentCell = grid.Rows(grid.NewRowIndex).Cells("componente")
            C(f, "tsbEliminar").PerformClick()
            f.Close()
        End Using
        ' No tblbmc row may have been removed.
        Assert.Equal(antes, CInt(Db("SELECT COUNT(*) FROM tblbmc")))
    End Sub
End Class
