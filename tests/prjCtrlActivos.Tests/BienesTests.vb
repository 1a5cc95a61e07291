Imports System.Data.SqlClient

''' <summary>Bienes: the asset catalogue and the screens beside it, opened from the main window.</summary>
Public Class BienesTests

    ''' <summary>
    ''' Returns "B" followed by the first eight hex digits of a fresh GUID in upper case, a
    ''' nine-character tag per call, so names built from it in one test don't meet rows left by
    ''' other tests.
    ''' </summary>
    Private Shared Function Nuevo() As String
        Return "B" & Guid.NewGuid.ToString("N").Substring(0, 8).ToUpper
    End Function

    ''' <summary>Adds a row with the given columns and values and returns its id.</summary>
    Private Shared Function Fila(tabla As String, columnas As String, ParamArray valores() As Object) As Integer
        ' One placeholder per value, numbered by position: three values give "@p0,@p1,@p2", in the
        ' same order as the column list.
        Dim ps = String.Join(",", valores.Select(Function(v, i) "@p" & i))
        ' The OUTPUT clause returns the new row's key. Its column is picked from the table name:
        ' bieIdBien for tblBien, funId for tblFuncionarios, otherwise "id" plus the name after its
        ' three-letter prefix, so tblMarca gives idMarca. Table and column names go into the SQL
        ' text; only the values travel as parameters.
        Return CInt(Db($"INSERT INTO {tabla} ({columnas}) OUTPUT inserted.{If(tabla = "tblBien", "bieIdBien", If(tabla = "tblFuncionarios", "funId", "id" & tabla.Substring(3)))} VALUES ({ps})", valores))
    End Function

    ''' <summary>An asset of the unit with every catalogue link the listings join; returns its id.</summary>
    Private Shared Function Bien(tag As String, Optional idUN As Integer = 1) As Integer
        ' The inner Fila runs first, so the class row exists and its id becomes the type's
        ' idClaseActivo. Every name carries the tag to keep catalogue rows apart between tests.
        Dim ta = Fila("tblTipoActivo", "NombreTA, idClaseActivo", "TA" & tag, Fila("tblClaseActivo", "NombreCA", "CA" & tag))
        ' The region is added first, then the location that points at it.
        Dim ub = Fila("tblUbicacion", "NombreUbicacion, idRegion", "UB" & tag, Fila("tblRegion", "NombreRegion", "RG" & tag))
        ' The building hangs from the location above and the floor from the building, so the
        ' asset's floor reaches a region through the whole chain.
        Dim pi = Fila("tblPiso", "NombrePiso, idEdificio", "PI" & tag, Fila("tblEdificio", "NombreEdificio, idUbicacion", "ED" & tag, ub))
        ' Values follow the column list one for one. The cost center is the only link tied to a
        ' unit, idUN, so passing another unit here is how a test places an asset outside unit 1.
        Return Fila("tblBien", "bieF_Tag, bieC_Serie, bieF_Tipo_Activo, bieF_Piso, bieF_Area, bieF_Centro_Costos, bieF_No_Estacion, bieF_Descripcion, bieF_Modelo, bieF_Marca, bieF_Tipo_Propiedad",
                    tag, "S" & tag, ta, pi, Fila("tblArea", "NombreArea", "AR" & tag), Fila("tblCentroCostos", "NombreCC, idUnidadNegocio", "CC" & tag, idUN),
                    Fila("tblEstacion", "NombreEstacion", "ES" & tag), Fila("tblDescripcion", "NombreDescripcion", "DE" & tag),
                    Fila("tblModelo", "NombreModelo", "MO" & tag), Fila("tblMarca", "NombreMarca", "MA" & tag), Fila("tblTipoPropiedad", "NombreTP", "TP" & tag))
    End Function

    ''' <summary>A movement of the asset between units of the given type, with the next folio; returns the folio.</summary>
    Private Shared Function Movimiento(idBien As Integer, tipo As String, Optional uns As Integer = 1, Optional une As Integer = 1) As Integer
        ' The next folio is one more than the highest in tblES. COALESCE turns an empty table's
        ' NULL into 0, so the first folio is 1; a highest of 41 gives 42.
        Dim folio = CInt(Db("SELECT COALESCE(MAX(Folio), 0) + 1 FROM tblES"))
        ' The movement is recorded with responsible 1, the current time and both flags at 0. Its
        ' output type is a new tblTipoSalida row named after tipo, which lets the history screen
        ' be checked by that name.
        Db("INSERT INTO tblES (Folio, idBien, idUNS, idUNE, idResponsable, idTipoSalida, feReg, iscancelado, iscompleto) VALUES (@p0, @p1, @p2, @p3, 1, @p4, GETDATE(), 0, 0)",
            folio, idBien, uns, une, Fila("tblTipoSalida", "TipoSalida", tipo))
        Return folio
    End Function

    ''' <summary>Signs in, clicks the main window's item and returns the screen it opened.</summary>
    Private Shared Function Abrir(Of T As Form)(item As Func(Of frmPrincipalEx, ToolStripItem)) As T
        ' The lambda picks the toolbar item from the main window returned by Entrar, and
        ' PerformClick opens the screen.
        item(Sesion.Entrar()).PerformClick()
        ' Find is called again inside the condition because the form may not exist yet; the
        ' condition only holds once the form exists and is visible.
        Ui.WaitUntil(Function() Ui.Find(Of T)() IsNot Nothing AndAlso Ui.Find(Of T)().Visible)
        Return Ui.Find(Of T)()
    End Function

    Private Shared Function Columna(grid As DataGridView, nombre As String) As List(Of String)
        ' The grid's blank new-row line is skipped, so an editable grid adds no empty entry. Each
        ' remaining cell of the named column is returned as text, in row order.
        Return grid.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) CStr(r.Cells(nombre).Value)).ToList()
    End Function

    Private Shared Sub Cerrar()
        ' Closing the main window is expected to take its child screens with it. Waiting until no
        ' form is open keeps the next test from finding leftovers.
        Forms.frmPrincipalEx.Close()
        Ui.WaitUntil(Function() Application.OpenForms.Count = 0, 5)
    End Sub

    <Fact>
    Public Sub CatalogoListaLosBienesDeLaUnidadYBuscaPorTag()
        Dim tag = Nuevo(), otro = Nuevo()
        ' This asset goes in unit 1 by default, which the signed-in user sees.
        Bien(tag)
        ' The second asset's cost center belongs to a new unit of company 1, so it must not be
        ' listed.
        Bien(otro, Fila("tblUnidadNegocio", "NombreUN, idEmpresa", "ZUN" & otro, 1))
        Using ui As New Ui
            Dim f = Abrir(Of frmBienesEx)(Function(p) p.tsbCatBienes)
            Assert.Contains(tag, Columna(f.dgrdBienes, "TAG"))
            Assert.DoesNotContain(otro, Columna(f.dgrdBienes, "TAG"))
            ' Substring(2) drops the "B" and the first hex digit, so the search has to match part
            ' of the tag. The seven digits left still single out this asset.
            f.txtBusqueda.Text = tag.Substring(2)
            f.cmdBuscar.PerformClick()
            ' An array as the expected value means the search leaves exactly this one row.
            Assert.Equal({tag}, Columna(f.dgrdBienes, "TAG"))
            Cerrar()
        End Using
    End Sub

    <Fact>
    Public Sub AltaRapidaAgregaDosBienesQueAparecen()
        Dim tags = {Nuevo(), Nuevo()}
        ' The current licence value is kept and written back in Finally, whatever the test does.
        Dim licencia = GetSetting("ControldeActivos", "General", "NoActivos", "")
        ' This is the value under which the test expects both saves to go through.
        SaveSetting("ControldeActivos", "General", "NoActivos", "AF40K")
        Try
            Using ui As New Ui
                Dim f = Abrir(Of frmBienesEx)(Function(p) p.tsbCatBienes)
                For Each tag In tags
                    ' The text in the search box becomes the new asset's tag, which is checked on
                    ' the opened form.
                    f.txtBusqueda.Text = tag
                    f.tsbAltaRapida.PerformClick()
                    Dim n = Ui.Find(Of frmBienesNew)()
                    Assert.Equal(tag, n.txtFTag.Text)
                    n.txtCSerie.Text = "S" & tag
                    n.btnGuardar.PerformClick()
                    ' Each save must close its form before the next round, or Find would return
                    ' the old one.
                    Ui.WaitUntil(Function() Ui.Find(Of frmBienesNew)() Is Nothing)
                Next
                ' One "guardado" message per save, two in all.
                Assert.Equal(2, ui.Messages.Where(Function(m) m.Contains("guardado")).Count)
                ' The typed serial is stored with the second tag.
                Assert.Equal(1, CInt(Db("SELECT COUNT(*) FROM tblBien WHERE bieF_Tag = @p0 AND bieC_Serie = @p1", tags(1), "S" & tags(1))))
                ' An empty search reloads the whole list, where both new tags must appear.
                f.txtBusqueda.Text = ""
                f.cmdBuscar.PerformClick()
                Assert.Contains(tags(0), Columna(f.dgrdBienes, "TAG"))
                Assert.Contains(tags(1), Columna(f.dgrdBienes, "TAG"))
                Cerrar()
            End Using
        Finally
            SaveSetting("ControldeActivos", "General", "NoActivos", licencia)
        End Try
    End Sub

    <Fact>
    Public Sub AltaRapidaSinLicenciaNoAgregaMasBienes()
        Dim tag = Nuevo()
        ' At least one asset exists before the save is tried.
        Bien(Nuevo())
        Dim licencia = GetSetting("ControldeActivos", "General", "NoActivos", "")
        ' With an empty licence value the save must be refused.
        SaveSetting("ControldeActivos", "General", "NoActivos", "")
        Try
            Using ui As New Ui
                Dim f = Abrir(Of frmBienesEx)(Function(p) p.tsbCatBienes)
                f.txtBusqueda.Text = tag
                f.tsbAltaRapida.PerformClick()
                ' The form is saved at once without other fields; the only outcome allowed is the
                ' licence message below.
                Ui.Find(Of frmBienesNew)().btnGuardar.PerformClick()
                Assert.Equal({"Su licencia no permite mas activos, es necesario que aplie su licencia"}, ui.Messages)
                ' No asset with the tag was written.
                Assert.Equal(0, CInt(Db("SELECT COUNT(*) FROM tblBien WHERE bieF_Tag = @p0", tag)))
                Cerrar()
            End Using
        Finally
            SaveSetting("ControldeActivos", "General", "NoActivos", licencia)
        End Try
    End Sub

    <Fact>
    Public Sub CatalogoDeUnPerfilConTiposDeActivoMuestraSoloEsos()
        Dim suyo = Nuevo(), otro = Nuevo()
        ' Bien runs inside the query's arguments; its type of asset is read back to give to the
        ' new profile.
        Dim tipo = CInt(Db("SELECT bieF_Tipo_Activo FROM tblBien WHERE bieIdBien = @p0", Bien(suyo)))
        Bien(otro)
        ' The new profile, named after the tag, copies profile 1's Perfil text and takes the type
        ' as idtp. OUTPUT returns its idPerfil.
        Dim perfil = CInt(Db("INSERT INTO tblPerfiles (Nombre, Perfil, idtp) OUTPUT inserted.idPerfil SELECT @p0, Perfil, @p1 FROM tblPerfiles WHERE idPerfil = 1", suyo, tipo))
        ' The type of asset is tied to the profile, which is what limits the listing to that
        ' type's assets.
        Db("UPDATE tblTipoActivo SET idperfil = @p0 WHERE idTipoActivo = @p1", perfil, tipo)
        ' Adds a user with the next usuId, user 1's permissions, unit 1 and the new profile,
        ' linked to a new employee named after the tag. It signs in with "clave".
        Db("INSERT INTO tblUsuarios (usuId, usuNombre, usuPass, usuIdFunc, usuPermisos, idUnidadNegocio, idperfil) SELECT MAX(usuId) + 1, @p0, 'clave', @p1, (SELECT usuPermisos FROM tblUsuarios WHERE usuId = 1), 1, @p2 FROM tblUsuarios",
            suyo, Fila("tblFuncionarios", "funNombre_Usuario", suyo), perfil)
        Using ui As New Ui
            ' Signs in as that user rather than the default one.
            Sesion.Entrar(suyo, "clave").tsbCatBienes.PerformClick()
            Dim tags = Columna(Ui.Find(Of frmBienesEx)().dgrdBienes, "TAG")
            Assert.Contains(suyo, tags)
            ' The other asset's type is not tied to the new profile, so it stays out.
            Assert.DoesNotContain(otro, tags)
            Cerrar()
        End Using
    End Sub

    <Fact>
    Public Sub HistorialMuestraLosMovimientosDelBien()
        Dim tag = Nuevo()
        ' Adds one movement whose output type is named after the tag.
        Movimiento(Bien(tag), "SALIDA " & tag)
        Using ui As New Ui
            Dim f = Abrir(Of frmBienesEx)(Function(p) p.tsbCatBienes)
            f.txtBusqueda.Text = tag
            f.cmdBuscar.PerformClick()
            ' The search leaves only this asset, so row 0 is its row; Historial works on the
            ' current row.
            f.dgrdBienes.CurrentCell = f.dgrdBienes.Rows(0).Cells("TAG")
            f.tsbHistorial.PerformClick()
            Dim h = Ui.Find(Of frmHistorial)()
            ' Exactly one movement is shown, with its type and the asset's tag.
            Assert.Equal({"SALIDA " & tag}, Columna(h.DataGridView1, "TipoSalida"))
            Assert.Equal({tag}, Columna(h.DataGridView1, "TAG"))
            Cerrar()
        End Using
    End Sub

    <Fact>
    Public Sub BienesInactivosListaExportaYOfreceElFolio()
        Dim tag = Nuevo(), otro = Nuevo()
        Dim id = Bien(tag)
        ' This is the folio the inactive list must offer to print for this asset.
        Dim folio = Movimiento(id, "BAJA " & tag)
        ' Copies the asset into tblBienBaja and deletes it from tblBien in one batch; the same @p0
        ' serves both statements. SELECT * relies on both tables having the same columns in the
        ' same order.
        Db("INSERT INTO tblBienBaja SELECT * FROM tblBien WHERE bieIdBien = @p0; DELETE FROM tblBien WHERE bieIdBien = @p0", id)
        ' A second inactive asset, from another unit, that the exact search below must not return.
        ' It also stays in tblBien.
        Db("INSERT INTO tblBienBaja SELECT * FROM tblBien WHERE bieIdBien = @p0", Bien(otro, Fila("tblUnidadNegocio", "NombreUN, idEmpresa", "ZUN" & otro, 1)))
        ' The export writes into this folder.
        My.Computer.FileSystem.CreateDirectory("C:/ControlActivos")
        Using ui As New Ui
            Dim f = Abrir(Of BienesInactivos)(Function(p) p.tsbCatBienesBaja)
            ' The row is found by its tag, as the list holds every inactive asset in view.
            f.dgrdBienes.CurrentCell = f.dgrdBienes.Rows(Columna(f.dgrdBienes, "TAG").IndexOf(tag)).Cells("TAG")
            ' The print button's caption carries the folio of the asset's BAJA movement.
            Assert.Equal("Imprimir Folio: " & folio, f.btnimprimir.Text)
            f.tsbExportarListado.PerformClick()
            Assert.Contains(tag, Celdas("C:/ControlActivos/CONSULTA.xls"))
            ' Exact search on the TAG column.
            f.cboFiltroColumna.Text = "TAG"
            f.checkexacto.Checked = True
            For Each t In {tag, otro}
                f.txtBusqueda.Text = t
                f.cmdBusquedaNext.PerformClick()
                ' If picks the expected rows: {tag} for this test's asset, and an empty String
                ' array for the asset from the other unit.
                Assert.Equal(If(t = tag, {tag}, New String() {}), Columna(f.dgrdBienes, "TAG"))
            Next
            ' Partial search on Descripcion: "DE" & tag is the description Bien gave the asset.
            f.cboFiltroColumna.Text = "Descripcion"
            f.checkexacto.Checked = False
            f.txtBusqueda.Text = "DE" & tag
            f.cmdBusquedaNext.PerformClick()
            Assert.Equal({tag}, Columna(f.dgrdBienes, "TAG"))
            Cerrar()
        End Using
    End Sub

    <Fact>
    Public Sub DuplicadosAplicaUnoYOmiteOtro()
        Dim a = Nuevo(), b = Nuevo(), c = Nuevo()
        Dim ida = Bien(a), idb = Bien(b)
        Bien(c)
        ' A new unit named after a; the duplicate entries claim their tags were found there.
        Dim un = Fila("tblUnidadNegocio", "NombreUN, idEmpresa", "ZUN" & a, 1)
        ' A cost center called PENDIENTE in that unit. Applying the duplicate is checked below to
        ' move the asset onto it.
        Dim pendiente = Fila("tblCentroCostos", "NombreCC, idUnidadNegocio", "PENDIENTE", un)
        For Each tag In {a, b, c}
            ' Each tag gets one duplicate entry, found in the new unit, registered from unit 1,
            ' neither attended nor applied.
            Db("INSERT INTO tblDuplicados (TAG, idUnidadNegocio, fecha, idUNRegistrado, isatendido, isaplicado) VALUES (@p0, @p1, GETDATE(), 1, 0, 0)", tag, un)
        Next
        Using ui As New Ui
            Dim f = Abrir(Of BienesDuplicados)(Function(p) p.DuplicadosToolStripMenuItem)
            ' The query runs with rbnatendida checked, under which the three fresh entries are
            ' expected to show.
            f.rbnatendida.Checked = True
            f.btnConsultar.PerformClick()
            ' fila looks the row up on every call, so it follows the grid after each action.
            Dim fila = Function(tag As String) f.dgrdbienes.Rows(Columna(f.dgrdbienes, "TAG").IndexOf(tag))
            f.dgrdbienes.CurrentCell = fila(a).Cells("TAG")
            f.ToolStripButton1.PerformClick()
            ' The detail screen shows the unit where a's duplicate was found.
            Assert.Equal({"ZUN" & a}, Columna(Ui.Find(Of BienesDup)().dgrdBienes, "UnidadNegocioEncontrado"))
            Ui.Find(Of BienesDup)().Close()
            ' Cells(0) is the row's tick box; Aplicar acts on the ticked rows.
            fila(a).Cells(0).Value = True
            f.btnAplicar.PerformClick()
            fila(b).Cells(0).Value = True
            f.btnOmitir.PerformClick()
            ' After Aplicar and Omitir only c is left of the three. Intersect keeps the grid's
            ' order and ignores other rows.
            Assert.Equal({c}, Columna(f.dgrdbienes, "TAG").Intersect({a, b, c}))
            Cerrar()
        End Using
        ' estado joins isatendido and isaplicado: "11" means attended and applied, "10" means
        ' attended only.
        Dim estado = Function(tag As String) CStr(Db("SELECT CONCAT(isatendido, isaplicado) FROM tblDuplicados WHERE TAG = @p0", tag))
        Assert.Equal({"11", "10"}, {estado(a), estado(b)})
        ' The applied asset now sits in PENDIENTE, with one movement from unit 1 into the new
        ' unit.
        Assert.Equal(pendiente, CInt(Db("SELECT bieF_Centro_Costos FROM tblBien WHERE bieIdBien = @p0", ida)))
        Assert.Equal(1, CInt(Db("SELECT COUNT(*) FROM tblES WHERE idBien = @p0 AND idUNS = 1 AND idUNE = @p1", ida, un)))
        ' The omitted asset got no movement.
        Assert.Equal(0, CInt(Db("SELECT COUNT(*) FROM tblES WHERE idBien = @p0", idb)))
    End Sub

    <Fact>
    Public Sub IncidenciasAplicaUnCambioYOmiteOtro()
        Dim tag = Nuevo()
        Dim id = Bien(tag)
        For Each c In {"bieC_Serie", "bieF_Placa_Anterior"}
            ' The new value is the column name's sixth character plus the tag: "bieC_Serie" gives
            ' "S" & tag and "bieF_Placa_Anterior" gives "P" & tag. The old value is empty, the
            ' change is not done, and the unit is 1.
            Db("INSERT INTO tblInsidencias (TAG, COLUMNA, ANTERIOR, NUEVO, FECHA, ISREALIZADO, IDRESP, IDAUTH, IDUN) VALUES (@p0, @p1, '', @p2, GETDATE(), 0, 1, 0, 1)", tag, c, c.Substring(5, 1) & tag)
        Next
        Using ui As New Ui
            Dim f = Abrir(Of Insidencias)(Function(p) p.catincidencias)
            f.rbnatendida.Checked = True
            f.btnConsultar.PerformClick()
            ' The export writes into this folder.
            My.Computer.FileSystem.CreateDirectory("C:/ControlActivos")
            f.tsbExportarListado.PerformClick()
            Dim hoja = Celdas("C:/ControlActivos/CONSULTA.xls")
            ' Both pending changes are in the exported sheet, named by their column.
            Assert.True(hoja.Contains("bieC_Serie") AndAlso hoja.Contains("bieF_Placa_Anterior"))
            ' fila finds the row by tag and column, skipping the blank new-row line.
            Dim fila = Function(c As String) f.Grid.Rows.Cast(Of DataGridViewRow).First(Function(r) Not r.IsNewRow AndAlso CStr(r.Cells("TAG").Value) = tag AndAlso CStr(r.Cells("COLUMNA").Value) = c)
            fila("bieC_Serie").Cells(0).Value = True
            f.btnAplicar.PerformClick()
            fila("bieF_Placa_Anterior").Cells(0).Value = True
            f.btnOmitir.PerformClick()
            ' Exactly these two messages appear, in this order: one change applied, one marked as
            ' read.
            Assert.Equal({"Incidencias aplicadas : 1", "Incidencias marcada como leidas: 1"}, ui.Messages)
            ' Both handled changes leave the list.
            Assert.DoesNotContain(tag, Columna(f.Grid, "TAG"))
            Cerrar()
        End Using
        ' The serial holds the applied value. CONCAT turns a NULL into empty text, so the omitted
        ' plate stays empty and the result ends in "|".
        Assert.Equal("S" & tag & "|", CStr(Db("SELECT CONCAT(bieC_Serie, '|', bieF_Placa_Anterior) FROM tblBien WHERE bieIdBien = @p0", id)))
        ' Whether omitted or applied, both changes count as done.
        Assert.Equal(2, CInt(Db("SELECT COUNT(*) FROM tblInsidencias WHERE TAG = @p0 AND ISREALIZADO = 1", tag)))
    End Sub

    <Fact>
    Public Sub DisponibilidadEnAlmacenesListaLosBienesDelAlmacen()
        Dim tag = Nuevo()
        ' A unit marked isBodega; Bien puts an asset in it through its cost center.
        Dim bodega = Fila("tblUnidadNegocio", "NombreUN, idEmpresa, isBodega", "ZBOD" & tag, 1, 1)
        Bien(tag, bodega)
        ' An asset in unit 1 that must not appear.
        Bien(Nuevo())
        Using ui As New Ui
            Dim f = Abrir(Of frmBodegas)(Function(p) p.ToolStripButton2)
            ' No warehouse is selected for the first query.
            f.txtbodegas.SelectedIndex = -1
            f.cmdBusquedaNext.PerformClick() ' no warehouse chosen: nothing to list
            ' Picks the warehouse by its id, the combo's value.
            f.txtbodegas.SelectedValue = bodega
            f.cmdBusquedaNext.PerformClick()
            Assert.Equal({tag}, Columna(f.Grid, "TAG"))
            ' The total label counts the one listed asset.
            Assert.Equal("Total: 1", f.lblTotal.Text)
            Cerrar()
        End Using
    End Sub

    <Fact>
    Public Sub AltasMasivasCargaUnLibroYGuardaSusBienes()
        Dim tags = {Nuevo(), Nuevo()}
        ' The id of this cost center is written to the sheet and must end up on both assets.
        Dim cc = Fila("tblCentroCostos", "NombreCC, idUnidadNegocio", "CC" & tags(0), 1)
        Dim libro = New Microsoft.Office.Interop.Excel.Application().Workbooks.Add()
        Dim hoja = libro.Worksheets(1)
        ' The header goes in row 1 and data starts in row 2. Column E is read as acquisition date,
        ' H as serial, AH as cost center and AN as tag, as the checks after the import show.
        hoja.Range("B1").Value = "CONSECUTIVO"
        For i = 0 To 1
            hoja.Range("B" & i + 2).Value = i + 1
            ' Day 5 + i gives two consecutive dates.
            hoja.Range("E" & i + 2).Value = New Date(2024, 3, 5 + i)
            hoja.Range("H" & i + 2).Value = "S" & tags(i)
            hoja.Range("AH" & i + 2).Value = cc
            hoja.Range("AN" & i + 2).Value = tags(i)
        Next
        Dim ruta = IO.Path.Combine(IO.Path.GetTempPath(), tags(0) & ".xlsx")
        libro.SaveAs(ruta)
        Using ui As New Ui
            Dim f = Abrir(Of frmBienesAltasMasivas)(Function(p) p.AltasMasivasToolStripMenuItem)
            f.txtRuta.Text = ruta
            f.cmdImportar.PerformClick()
            ' One grid row per data row.
            Assert.Equal(2, f.dgrdBienes.Rows.Count)
            f.cmdAceptar.PerformClick()
            ' The confirmation with the row count comes first, then the success message twice.
            Assert.Equal({"Se han detectado 2 registros en el documento. ¿Desea continuar con la importación?", "El proceso ha terminado exitosamente.", "El proceso ha terminado exitosamente."}, ui.Messages)
            Cerrar()
        End Using
        For i = 0 To 1
            ' Style 23 gives yyyy-mm-dd. "0" & (5 + i) yields days 05 and 06, so this works only
            ' while 5 + i stays below 10.
            Assert.Equal($"S{tags(i)}|{cc}|2024-03-0{5 + i}", CStr(Db("SELECT CONCAT(bieC_Serie, '|', bieF_Centro_Costos, '|', CONVERT(varchar(10), bieC_Fecha_Adquisicion, 23)) FROM tblBien WHERE bieF_Tag = @p0", tags(i))))
        Next
    End Sub

    <Fact>
    Public Sub AltasMasivasImportaLasCientoUnFilas()
        Dim libro = New Microsoft.Office.Interop.Excel.Application().Workbooks.Add()
        Dim hoja = libro.Worksheets(1)
        hoja.Range("B1").Value = "CONSECUTIVO"
        ' Rows 2 to 102 are numbered 1 to 101, one more than a round hundred.
        For i = 1 To 101
            hoja.Range("B" & i + 1).Value = i
        Next
        Dim ruta = IO.Path.Combine(IO.Path.GetTempPath(), Nuevo() & ".xlsx")
        libro.SaveAs(ruta)
        Using ui As New Ui
            Dim f = Abrir(Of frmBienesAltasMasivas)(Function(p) p.AltasMasivasToolStripMenuItem)
            f.txtRuta.Text = ruta
            f.cmdImportar.PerformClick()
            Assert.Equal(101, f.dgrdBienes.Rows.Count) ' the last block holds one row
            Cerrar()
        End Using
    End Sub
End Class
