Imports System.Data.SqlClient
Imports System.Reflection
Imports System.Drawing
Imports Excel = Microsoft.Office.Interop.Excel

''' <summary>Importar BD and Actualización masiva: workbooks made here, read through OleDb and Excel.</summary>
Public Class ImportarTests

    ''' <summary>
    ''' Gives a nine-character key: "I" plus the first 8 hex digits of a new GUID, upper-cased.
    ''' Every catalogue name, tag and consecutive a test creates is built from it, so the LIKE key
    ''' &amp; "%" queries only match rows of that test run.
    ''' </summary>
    Private Shared Function Nuevo() As String
        Return "I" & Guid.NewGuid.ToString("N").Substring(0, 8).ToUpper
    End Function

    ''' <summary>Adds a row with the given columns and values and returns its id (id + table name).</summary>
    Private Shared Function Fila(tabla As String, columnas As String, ParamArray valores() As Object) As Integer
        ' Builds one parameter name per value from its index. For three values this gives
        ' "@p0,@p1,@p2", in the same order as valores.
        Dim ps = String.Join(",", valores.Select(Function(v, i) "@p" & i))
        ' The key column is taken from the table name minus its first three characters, so
        ' "tblMarca" returns inserted.idMarca. Any table passed here must therefore start with a
        ' three-letter prefix and have an id column named after the rest.
        Return CInt(Db($"INSERT INTO {tabla} ({columnas}) OUTPUT inserted.id{tabla.Substring(3)} VALUES ({ps})", valores))
    End Function

    ''' <summary>A workbook written by the Excel stand-in: each sheet's name, then its rows (the first the header); returns its path.</summary>
    Private Shared Function Libro(ParamArray hojas() As Object) As String
        ' Each call starts its own Excel application through interop, and the new workbook comes
        ' with a first sheet that the loop reuses.
        Dim xl As New Excel.Application
        Dim wb = xl.Workbooks.Add()
        ' hojas alternates a sheet name and its rows, so the loop steps by 2. An odd number of
        ' arguments would fail when reading hojas(h + 1).
        For h = 0 To hojas.Length - 1 Step 2
            ' The first pair renames the existing sheet. Each later pair adds a sheet after the
            ' current last one, so the sheet order in the book follows the argument order.
            Dim ws = If(h = 0, wb.Worksheets(1), wb.Worksheets.Add(After:=wb.Worksheets(wb.Worksheets.Count)))
            ws.Name = CStr(hojas(h))
            ' The rows must arrive as a jagged Object()() array, one inner array per row. Row 0 is
            ' written first and becomes the header.
            Dim filas = CType(hojas(h + 1), Object()())
            For r = 0 To filas.Length - 1
                For c = 0 To filas(r).Length - 1
                    ' Excel cells are 1-based, so element (r, c) goes to row r + 1, column c + 1;
                    ' element (0, 1) lands in B1.
                    ws.Cells(r + 1, c + 1) = filas(r)(c)
                Next
            Next
        Next
        ' A fresh file name in the temp folder for every book, so books made by different tests,
        ' or twice in one test, never overwrite each other.
        Dim ruta = IO.Path.Combine(IO.Path.GetTempPath(), Nuevo() & ".xlsx")
        wb.SaveAs(ruta)
        Return ruta
    End Function

    ''' <summary>Signs in, clicks the main window's item and returns the screen it opened.</summary>
    Private Shared Function Abrir(Of T As Form)(item As Func(Of frmPrincipalEx, ToolStripItem)) As T
        ' The Func picks a toolbar or menu item from the frmPrincipalEx that Sesion.Entrar
        ' returns, and clicks it. Every call therefore starts from a new main window, which is why
        ' each test ends with Cerrar.
        item(Sesion.Entrar()).PerformClick()
        ' The wait condition needs the screen to exist and be visible; AndAlso stops the second
        ' lookup from running while the first is still Nothing.
        Ui.WaitUntil(Function() Ui.Find(Of T)() IsNot Nothing AndAlso Ui.Find(Of T)().Visible)
        Return Ui.Find(Of T)()
    End Function

    Private Shared Sub Cerrar()
        ' Closes the default instance of the main window; the wait then requires no form at all to
        ' stay open, so the next test's Abrir starts clean.
        Forms.frmPrincipalEx.Close()
        Ui.WaitUntil(Function() Application.OpenForms.Count = 0, 5)
    End Sub

    ''' <summary>
    ''' The ALTA header has 22 names: the tag, 12 catalogue columns from Marca to UnidadNegocio,
    ''' then 9 more. Index 2 is Modelo and index 12 is UnidadNegocio, which the tests below remove
    ''' or replace by those positions.
    ''' </summary>
    Private Shared ReadOnly Alta As Object() = {"TAG", "Marca", "Modelo", "Descripcion", "Edificio", "Piso", "Area", "ClaseActivo", "TipoPropiedad",
        "Ubicacion", "Region", "CentroCostos", "UnidadNegocio", "TagAnterior", "Serie", "OrdenCompra", "Observacion", "SAP", "SOCSAP", "MOI", "ADQUISICION", "TipoActivo"}

    ''' <summary>The catalogue rows an ALTA row names, made under the key; returns the row's cells after the tag and its ids.</summary>
    Private Shared Function Catalogos(k As String, ByRef ids As Dictionary(Of String, Integer)) As Object()
        ' Parents are inserted before the rows that point at them. This clase activo is given to
        ' the tipo activo, and the region inserted inline on the next line is given to the
        ' ubicación.
        Dim ca = Fila("tblClaseActivo", "NombreCA", "CA" & k)
        Dim ub = Fila("tblUbicacion", "NombreUbicacion, idRegion", "UB" & k, Fila("tblRegion", "NombreRegion", "RG" & k))
        ids = New Dictionary(Of String, Integer) From {
            {"marca", Fila("tblMarca", "NombreMarca", "MA" & k)}, {"modelo", Fila("tblModelo", "NombreModelo", "MO" & k)},
            {"desc", Fila("tblDescripcion", "NombreDescripcion", "DE" & k)}, {"area", Fila("tblArea", "NombreArea", "AR" & k)},
            {"tp", Fila("tblTipoPropiedad", "NombreTP", "TP" & k)}, {"ta", Fila("tblTipoActivo", "NombreTA, idClaseActivo", "", ca)},
            {"cc", Fila("tblCentroCostos", "NombreCC, idUnidadNegocio", "CC" & k, 1)},
            {"piso", Fila("tblPiso", "NombrePiso, idEdificio", "PI" & k, Fila("tblEdificio", "NombreEdificio, idUbicacion, idUN", "ED" & k, ub, 1))}}
        ' The names come back in the Alta column order Marca to UnidadNegocio, so cat(4) is the
        ' piso and index 12 of a full row is the unit name.
        Return {"MA" & k, "MO" & k, "DE" & k, "ED" & k, "PI" & k, "AR" & k, "CA" & k, "TP" & k, "UB" & k, "RG" & k, "CC" & k, "UNIDAD PRINCIPAL"}
    End Function

    ''' <summary>An ALTA row: the tag, the catalogue names, then serial, purchase order, notes, SAP, MOI and purchase date.</summary>
    Private Shared Function FilaAlta(tag As String, cat As Object(), serie As String) As Object()
        ' A row has 1 + 12 + 8 = 21 cells against 22 header names, so the final TipoActivo column
        ' gets no value. The eight trailing values fill TagAnterior through ADQUISICION in order,
        ' with serie in the Serie column.
        Return New Object() {tag}.Concat(cat).Concat(New Object() {"", serie, 12, "obs", "sap1", "soc1", 1500.5, New Date(2020, 3, 15)}).ToArray()
    End Function

    <Fact>
    Public Sub ImportarBienesDeLaHojaAltaLosDaDeAltaYLoRegistra()
        ' ids starts as Nothing and is filled by Catalogos through ByRef.
        Dim k = Nuevo(), ids As Dictionary(Of String, Integer) = Nothing
        Dim cat = Catalogos(k, ids)
        Dim ruta = Libro("ALTA", {Alta, FilaAlta(k & "A", cat, "S1"), FilaAlta(k & "B", cat, "S2")})
        Dim antes = CInt(Db("SELECT COUNT(*) FROM tblLog WHERE tipo = 'Importar de Layout'"))
        Using ui As New Ui
            Dim f = Abrir(Of frmImportarDB)(Function(p) p.catimportar)
            Archivo(ui, ruta)
            f.cmdImportar.PerformClick()
            ' The whole message list is compared in order, so an extra prompt or warning during
            ' the import fails the test.
            Assert.Equal({"Bienes actualizados: 2", "Terminado con éxito"}, ui.Messages)
            Cerrar()
        End Using
        ' The LIKE on the key matches tags A and B. Both rows must carry the ids of the marca,
        ' piso, centro de costos and tipo activo created for this key.
        Assert.Equal(2, CInt(Db("SELECT COUNT(*) FROM tblBien WHERE bieF_Tag LIKE @p0 AND bieF_Marca = @p1 AND bieF_Piso = @p2 AND bieF_Centro_Costos = @p3 AND bieF_Tipo_Activo = @p4", k & "%", ids("marca"), ids("piso"), ids("cc"), ids("ta"))))
        Assert.Equal("S2", Db("SELECT bieC_Serie FROM tblBien WHERE bieF_Tag = @p0", k & "B"))
        Assert.Equal(antes + 1, CInt(Db("SELECT COUNT(*) FROM tblLog WHERE tipo = 'Importar de Layout'")))
    End Sub

    <Fact>
    Public Sub ImportarBienesSeDetieneAnteUnaColumnaQueFaltaOUnCatalogoNuevo()
        Dim k = Nuevo(), ids As Dictionary(Of String, Integer) = Nothing
        Dim cat = Catalogos(k, ids)
        ' The Select drops the cell at index 2 (Modelo) from the header and from both rows alike.
        ' The book then has 21 columns and no Modelo, which is what the count check reports.
        Dim sinModelo = Libro("ALTA", {Alta, FilaAlta(k & "A", cat, ""), FilaAlta(k & "B", cat, "")}.Select(Function(r) r.Where(Function(c, i) i <> 2).ToArray()).ToArray())
        Dim nueva = FilaAlta(k & "A", cat, "")
        ' Index 1 of a row is the marca, so this row names a marca not found in tblMarca.
        nueva(1) = "MARCA NUEVA " & k
        Dim marcaNueva = Libro("ALTA", {Alta, nueva})
        Using ui As New Ui
            Dim f = Abrir(Of frmImportarDB)(Function(p) p.catimportar)
            Archivo(ui, sinModelo)
            f.cmdImportar.PerformClick()
            Assert.Contains("No coincide conteo de Modelo", ui.Messages)
            ui.Messages.Clear()
            Archivo(ui, marcaNueva)
            f.cmdImportar.PerformClick()
            Assert.Equal({"Atienda nuevos catálogos"}, ui.Messages)
            ' The new name must appear in the grid's column 1 with "NUEVO DATO Marca" in column 2,
            ' next to the "Atienda nuevos catálogos" message.
            Assert.Contains(f.DataGridView1.Rows.Cast(Of DataGridViewRow), Function(r) CStr(r.Cells(1).Value) = "MARCA NUEVA " & k AndAlso CStr(r.Cells(2).Value) = "NUEVO DATO Marca")
            Cerrar()
        End Using
        ' Both workbooks hold a row for tag A, and neither run may have stored it.
        Assert.Equal(0, CInt(Db("SELECT COUNT(*) FROM tblBien WHERE bieF_Tag = @p0", k & "A")))
        ' These log types are shared across runs, so the check is only that some entry exists, not
        ' a count difference.
        Assert.True(CInt(Db("SELECT COUNT(*) FROM tblLog WHERE tipo = 'Importar de Layout (conteo )'")) > 0)
        Assert.True(CInt(Db("SELECT COUNT(*) FROM tblLog WHERE tipo = 'Importar de Layout (validacion MARCAS NUEVAS)'")) > 0)
    End Sub

    ''' <summary>Importar (the CONSECUTIVO sheet) of either screen answered No updates the bien of each row's consecutive, whatever its id, and adds a new one.</summary>
    <Theory, InlineData(GetType(frmImportarDB)), InlineData(GetType(frmImportarDB2))>
    Public Sub ImportarBienesActualizandoCambiaElBienDelConsecutivoDeCadaFila(tipo As Type)
        Dim k = Nuevo()
        ' Two bienes with consecutives key1 and key2 and serial VIEJA. OUTPUT returns their
        ' bieIdBien values, so ids(0) belongs to key1 and ids(1) to key2.
        Dim ids = {k & "1", k & "2"}.Select(Function(c) CInt(Db("INSERT INTO tblBien (bieC_Cons_Original, bieC_Serie) OUTPUT inserted.bieIdBien VALUES (@p0, 'VIEJA')", c))).ToArray()
        ' An eight-cell row with the consecutive at index 1 and the serial at index 7; every other
        ' cell stays Nothing.
        Dim fila = Function(cons As String, serie As String)
                       Dim c(7) As Object
                       c(1) = cons : c(7) = serie ' B, H
                       Return c
                   End Function
        ' The header puts CONSECUTIVO in column B. Data rows come in the order 2, 1, 3, so the
        ' results only hold if each row is matched by its consecutive and not by its position.
        Dim ruta = Libro("Hoja1", {New Object() {Nothing, "CONSECUTIVO"}, fila(k & "2", "NUEVA2"), fila(k & "1", "NUEVA1"), fila(k & "3", "NUEVA3")})
        ' The NoActivos setting is read with an empty default and replaced for the test. The
        ' Finally block writes the old value back even when an assertion fails; if none was
        ' stored, the empty default is written.
        Dim licencia = GetSetting("ControldeActivos", "General", "NoActivos", "")
        SaveSetting("ControldeActivos", "General", "NoActivos", "AF40K")
        Try
            ' The WinForms timer ticks every millisecond on the UI thread while the import's
            ' dialogs are shown. The handler sets Answer to No only once at least one message has
            ' been recorded.
            Using ui As New Ui, t As New Timer With {.Interval = 1}
                AddHandler t.Tick, Sub() If ui.Messages.Count > 0 Then ui.Answer = DialogResult.No ' Yes to the count, No to Sustituir
                t.Start()
                ' frmImportarDB opens straight from the main window, while frmImportarDB2 is
                ' reached through the bienes catalogue's Importar button. In the second case Abrir
                ' waits for frmBienesEx, not for the import screen.
                If tipo Is GetType(frmImportarDB) Then Abrir(Of frmImportarDB)(Function(p) p.catimportar) Else Abrir(Of frmBienesEx)(Function(p) p.tsbCatBienes).tsbImportar.PerformClick()
                ' First throws if no open form has the theory's type, which stops the test before
                ' the reflection call.
                Dim f = Application.OpenForms.Cast(Of Form).First(Function(x) x.GetType() Is tipo)
                ' lfImportar is a non-public instance method taking the workbook path as its only
                ' argument. GetMethod returns Nothing if the type lacks it, and Invoke then
                ' throws.
                tipo.GetMethod("lfImportar", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {ruta})
                ' The count prompt says 3: the three data rows, without the header. The Sustituir
                ' question comes next, then the finish message.
                Assert.Equal({"Se han detectado 3 registros en el documento. ¿Desea continuar con la importación?",
                              "Sustituir la base de datos con la importación. " & vbCrLf & "Preciona NO para actualizar los datos existentes",
                              "El proceso ha terminado exitosamente."}, ui.Messages)
                Cerrar()
            End Using
        Finally
            SaveSetting("ControldeActivos", "General", "NoActivos", licencia)
        End Try
        ' Three rows carry the key: the two updated in place and one added for key3. Answering No
        ' therefore updated existing bienes instead of replacing the table.
        Assert.Equal(3, CInt(Db("SELECT COUNT(*) FROM tblBien WHERE bieC_Cons_Original LIKE @p0", k & "%")))
        ' Although key2's row came first in the sheet, each original id ends up holding its own
        ' consecutive with the serial of that consecutive's row.
        Assert.Equal(k & "1|NUEVA1", Db("SELECT CONCAT(bieC_Cons_Original, '|', bieC_Serie) FROM tblBien WHERE bieIdBien = @p0", ids(0)))
        Assert.Equal(k & "2|NUEVA2", Db("SELECT CONCAT(bieC_Cons_Original, '|', bieC_Serie) FROM tblBien WHERE bieIdBien = @p0", ids(1)))
        Assert.Equal("NUEVA3", Db("SELECT bieC_Serie FROM tblBien WHERE bieC_Cons_Original = @p0", k & "3")) ' a new consecutive is added
    End Sub

    <Fact>
    Public Sub ImportarCatalogosCargaEmpresaClaseCentrosDeCostosYFuncionarios()
        Dim k = Nuevo()
        Fila("tblEmpresa", "NombreEmpresa, SociedadSAP", "EM" & k, "VIEJA")
        ' CentroCostos has one row with a unit that does not exist. TipoPropiedad has a blank row
        ' between TA and TB, and Region has only its header.
        Dim ruta = Libro("Empresa", {New Object() {"EMPRESA", "SOCIEDAD"}, New Object() {"em" & k, "S1"}, New Object() {"EN" & k, "S2"}},
                         "Claseactivo", {New Object() {"CLASE", "SAP"}, New Object() {"CA" & k, 77}},
                         "CentroCostos", {New Object() {"CC", "SAP", "UN", "LINEA"}, New Object() {"CC" & k, "C1", "UNIDAD PRINCIPAL", "L1"}, New Object() {"CX" & k, "C2", "NO EXISTE " & k, "L2"}},
                         "Funcionarios", {New Object() {"NUM", "NOMBRE", "PUESTO", "MAIL"}, New Object() {"F" & k, "Ana", "Jefa", "ana@x"}},
                         "TipoPropiedad", {New Object() {"TP", "NOTA"}, New Object() {"TA" & k, ""}, New Object() {"", "-"}, New Object() {"TB" & k, ""}},
                         "Region", {New Object() {"REGION"}})
        Using ui As New Ui
            Dim f = Abrir(Of frmImportarDB)(Function(p) p.catimportar)
            ' Six boxes are checked, as many as the workbook has sheets.
            f.cem.Checked = True : f.cca.Checked = True : f.ccc.Checked = True : f.cfu.Checked = True
            f.ctp.Checked = True : f.cre.Checked = True ' a blank row inside one sheet, only the header in the other
            Archivo(ui, ruta)
            f.lfImportarCatalogos.PerformClick()
            ' Each grid row is flattened to "c0|c1|c2|c3" so that single strings can be checked
            ' with Contains.
            Dim grid = f.DataGridView1.Rows.Cast(Of DataGridViewRow).Select(Function(r) $"{r.Cells(0).Value}|{r.Cells(1).Value}|{r.Cells(2).Value}|{r.Cells(3).Value}").ToList()
            Assert.Contains("CENTRO DE COSTOS|CX" & k & "|SIN RELACION|2", grid)
            Assert.Contains("CENTRO DE COSTOS||ERRORES|1", grid)
            ' NUEVOS with 2 means both TA and TB were added, so the blank row between them did not
            ' end the read of that sheet.
            Assert.Contains("tblTipoPropiedad||NUEVOS|2", grid)
            Cerrar()
        End Using
        Assert.Equal("S1", Db("SELECT SociedadSAP FROM tblEmpresa WHERE NombreEmpresa = @p0", "EM" & k))
        Assert.Equal(1, CInt(Db("SELECT COUNT(*) FROM tblEmpresa WHERE NombreEmpresa = @p0", "EN" & k)))
        Assert.Equal(77, CInt(Db("SELECT CodigoSAP FROM tblClaseActivo WHERE NombreCA = @p0", "CA" & k)))
        ' The centro de costos named with "UNIDAD PRINCIPAL" is linked to unit id 1.
        Assert.Equal(1, CInt(Db("SELECT idUnidadNegocio FROM tblCentroCostos WHERE NombreCC = @p0", "CC" & k)))
        Assert.Equal(0, CInt(Db("SELECT COUNT(*) FROM tblCentroCostos WHERE NombreCC = @p0", "CX" & k)))
        ' Name and mail are stored upper-cased: "Ana" becomes ANA and "ana@x" becomes ANA@X.
        Assert.Equal("ANA@X", Db("SELECT fun_mail FROM tblFuncionarios WHERE funNo_Empleado = @p0 AND funNombre_Usuario = 'ANA'", "F" & k))
    End Sub

    <Fact>
    Public Sub ImportarCatalogosDeRefaccionesCargaCadaHoja()
        Dim k = Nuevo()
        ' The ALTA sheet names one item per catalogue on a single row. Each following sheet holds
        ' one catalogue of its own, and every sheet is expected to load on one click.
        Dim ruta = Libro("ALTA", {New Object() {"LINEA", "MARCA", "MODELO", "PASILLO", "POSICION", "ORIGEN", "DESCRIPCION", "CONDICION"},
                                  New Object() {"LI" & k, "MR" & k, "MD" & k, "PA" & k, "PO" & k, "OR" & k, "DE" & k, "CO" & k}},
                         "EMPRESA", {New Object() {"EMPRESA"}, New Object() {"EE" & k}},
                         "CONDICION", {New Object() {"CONDICION", "NUEVO"}, New Object() {"CO" & k, "si"}},
                         "UBICACION", {New Object() {"PASILLO", "POSICION"}, New Object() {"PB" & k, "PP" & k}},
                         "ORIGENES", {New Object() {"ORIGENES", "MANTENIMIENTO", "CORREO", "RESPONSABLE"}, New Object() {"OG" & k, 1, "o@x", "Luis"}},
                         "RELACION", {New Object() {"CLAVE", "LINEA", "DESCRIPCION", "MARCA", "MODELO", "LLEVA_SERIE"}, New Object() {"K" & k, "LR" & k, "DR" & k, "MR" & k, "MS" & k, 1}},
                         "BMC", {New Object() {"CLAVECOM", "COMPONENTE", "CLAVESUB", "SUBCOMPONENTE", "CLAVE1", "CLAVE2"}, New Object() {"B" & k, "COMP", "S1", "SUB", "C1", "C2"}})
        Using ui As New Ui
            Dim f = Abrir(Of frmImportarDB)(Function(p) p.catimportar)
            Archivo(ui, ruta)
            f.Button5.PerformClick()
            Assert.Equal({"Exportación finalizada con éxito"}, ui.Messages)
            Cerrar()
        End Using
        ' Each entry is a FROM and WHERE clause with {0} standing for the key. Several clauses
        ' expect upper-cased values: 'SI' from "si", 'O@X' and 'LUIS'.
        For Each t In {"tblLineas WHERE nombre_linea IN ('LI{0}', 'LR{0}')", "tblEmpresas_entrega WHERE nombre_empresa_entrega = 'EE{0}'",
                       "tblCondiciones WHERE nombre_condicion = 'CO{0}' AND nuevo = 'SI'", "tblDescripcion_Ref WHERE NombreDescripcion = 'DE{0}'",
                       "tblOrigenes WHERE nombre_origen = 'OR{0}'", "tblOrigenes WHERE nombre_origen = 'OG{0}' AND MANTENIMIENTO = 1 AND CORREO = 'O@X' AND RESPONSABLE = 'LUIS'",
                       "tblModelos_ref m JOIN tblMarcas_ref r ON m.idmarca_ref = r.idmarcas_ref WHERE nombre_modelo_ref = 'MD{0}' AND nombre_marca_ref = 'MR{0}'",
                       "tblPosiciones p JOIN tblPasillos a ON p.idpasillo = a.idpasillos WHERE nombre IN ('PO{0}', 'PP{0}') AND nombre_pasillo IN ('PA{0}', 'PB{0}')",
                       "tblrelacion WHERE clave = 'K{0}' AND modelo = 'MS{0}' AND llevaserie = '1'", "tblbmc WHERE clavecom = 'B{0}' AND subcomponente = 'SUB'"}
            ' String.Format fills in the key, and the clause itself is the assertion message, so a
            ' failure names the catalogue that was not loaded.
            Assert.True(CInt(Db("SELECT COUNT(*) FROM " & String.Format(t, k))) > 0, t)
        Next
    End Sub

    <Fact>
    Public Sub ActualizacionMasivaCambiaLosBienesDeLosTagsDelLibro()
        Dim k = Nuevo()
        ' Three bienes start with marca '1' and an empty observation; only A and B are named in
        ' the workbook.
        For Each t In {"A", "B", "C"}
            Db("INSERT INTO tblBien (bieF_Tag, bieF_Marca, bieF_Observ) VALUES (@p0, '1', '')", k & t)
        Next
        Dim marca = Fila("tblMarca", "NombreMarca", "MA" & k)
        Dim ruta = Libro("TAGS", {New Object() {"TAG"}, New Object() {k & "A"}, New Object() {k & "B"}})
        Using ui As New Ui
            Dim f = Abrir(Of frmActualiza)(Function(p) p.CatálogosToolStripMenuItem)
            ' Each field to change is enabled by its box and given its value. The marca is chosen
            ' by id through SelectedValue, and the observation by text.
            f.chma.Checked = True
            f.txtMarca.SelectedValue = marca
            f.chob.Checked = True
            f.txtObserva.Text = "revisado"
            Archivo(ui, ruta)
            f.lfImportarCatalogos.PerformClick()
            Assert.Equal({"Actualizados con éxito Total de Registros: 2"}, ui.Messages)
            Cerrar()
        End Using
        ' The marca is compared as text because the inserts wrote it as '1'. The observation is
        ' expected upper-cased, "REVISADO" from "revisado".
        Assert.Equal(2, CInt(Db("SELECT COUNT(*) FROM tblBien WHERE bieF_Tag LIKE @p0 AND bieF_Marca = @p1 AND bieF_Observ = 'REVISADO'", k & "%", marca.ToString)))
        ' Tag C is not in the workbook, so it keeps its original marca.
        Assert.Equal("1", Db("SELECT bieF_Marca FROM tblBien WHERE bieF_Tag = @p0", k & "C"))
        Assert.True(CInt(Db("SELECT COUNT(*) FROM tblLog WHERE tipo = 'Actualizar Masivo'")) > 0)
    End Sub

    <Fact>
    Public Sub ActualizarSerieCambiaLasSeriesDelLibroYRechazaOtroFormato()
        Dim k = Nuevo()
        Db("INSERT INTO tblBien (bieF_Tag, bieC_Serie) VALUES (@p0, 'VIEJA'), (@p1, 'OTRA')", k & "A", k & "B")
        Dim ruta = Libro("TAGS", {New Object() {"TAG", "SERIE"}, New Object() {k & "A", "NUEVA1"}})
        ' This book holds the same columns under a sheet named SERIES instead of TAGS, and the
        ' second click must refuse it.
        Dim sinHoja = Libro("SERIES", {New Object() {"TAG", "SERIE"}, New Object() {k & "B", "NUEVA2"}})
        Using ui As New Ui
            Dim f = Abrir(Of frmActualizaserie)(Function(p) p.SerieToolStripMenuItem)
            Archivo(ui, ruta)
            f.lfImportarCatalogos.PerformClick()
            Archivo(ui, sinHoja)
            f.lfImportarCatalogos.PerformClick()
            Assert.Equal({"Series actualizadas: 1", "El archivo no está disponible", "act masiva 1"}, ui.Messages)
            Cerrar()
        End Using
        Assert.Equal("NUEVA1", Db("SELECT bieC_Serie FROM tblBien WHERE bieF_Tag = @p0", k & "A"))
        Assert.Equal("OTRA", Db("SELECT bieC_Serie FROM tblBien WHERE bieF_Tag = @p0", k & "B"))
    End Sub

    <Fact>
    Public Sub ImportarDesdeElCatalogoDeBienesAbreLaSegundaVarianteYRecargaLaLista()
        Dim k = Nuevo(), ids As Dictionary(Of String, Integer) = Nothing
        Dim ruta = Libro("ALTA", {Alta, FilaAlta(k & "A", Catalogos(k, ids), "S1")})
        Using ui As New Ui
            Dim b = Abrir(Of frmBienesEx)(Function(p) p.tsbCatBienes)
            b.tsbImportar.PerformClick()
            Dim f = Ui.Find(Of frmImportarDB2)()
            ' Reached from the bienes catalogue, the import screen has its catalogue button
            ' disabled.
            Assert.False(f.lfImportarCatalogos.Enabled)
            Archivo(ui, ruta)
            f.cmdImportar.PerformClick()
            Ui.WaitUntil(Function() Ui.Find(Of frmImportarDB2)() Is Nothing, 5)
            Assert.Null(Ui.Find(Of frmImportarDB2)())
            ' The bienes grid must now contain the imported tag, so closing the import screen
            ' reloaded the list.
            Assert.Contains(b.dgrdBienes.Rows.Cast(Of DataGridViewRow), Function(r) CStr(r.Cells("TAG").Value) = k & "A")
            Cerrar()
        End Using
        Assert.Equal(ids("piso"), CInt(Db("SELECT bieF_Piso FROM tblBien WHERE bieF_Tag = @p0", k & "A")))
    End Sub

    <Fact>
    Public Sub AltasMasivasLeeElLibroConExcelYGuardaSusBienes()
        Dim k = Nuevo()
        Dim fila = Function(cons As String, serie As String, tag As String)
                       ' 40 cells: the consecutive at index 1 (B), the serial at 7 (H) and the tag
                       ' at 39 (AN).
                       Dim c(39) As Object
                       c(1) = cons : c(7) = serie : c(39) = tag ' B, H, AN
                       Return c
                   End Function
        Dim ruta = Libro("Hoja1", {New Object() {Nothing, "CONSECUTIVO"}, fila("1", "S1" & k, k & "A"), fila("2", "S2" & k, k & "B")})
        Using ui As New Ui
            Dim f = Abrir(Of frmBienesAltasMasivas)(Function(p) p.AltasMasivasToolStripMenuItem)
            ' The path is typed into txtRuta directly before clicking Importar.
            f.txtRuta.Text = ruta
            f.cmdImportar.PerformClick()
            ' TrimEnd removes any trailing apostrophes from the grid cells, so only the tag text
            ' is compared, in sheet order.
            Assert.Equal({k & "A", k & "B"}, f.dgrdBienes.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("bieF_Tag").Value).TrimEnd("'"c)))
            f.cmdAceptar.PerformClick()
            ' The count prompt counts 2 data rows, and the finish message is expected twice.
            Assert.Equal({"Se han detectado 2 registros en el documento. ¿Desea continuar con la importación?", "El proceso ha terminado exitosamente.", "El proceso ha terminado exitosamente."}, ui.Messages)
            Cerrar()
        End Using
        Assert.Equal("S2" & k, Db("SELECT bieC_Serie FROM tblBien WHERE bieF_Tag = @p0", k & "B"))
    End Sub

    <Fact>
    Public Sub FoliosDeProveedorDibujaSusFigurasYUnClicFiltraPorSuColor()
        ' The next folio is the largest one plus 1, or 1 when tblES is empty. All four rows share
        ' this folio, so filtering by it shows exactly them.
        Dim folio = CInt(Db("SELECT COALESCE(MAX(Folio), 0) + 1 FROM tblES"))
        Dim ts = Fila("tblTipoSalida", "TipoSalida, Proveedor", "PROV" & Nuevo(), 1)
        ' red (open, permit past), blue (open, permit ahead), green (closed before the permit date), yellow (closed after it)
        For Each e In {(0, -2, 0), (0, 2, 0), (1, 1, -1), (1, -1, 1)}
            ' e.Item1 = 1 passes a Boolean for iscompleto. feCompleto adds both offsets, so it is
            ' today for the two closed rows.
            Db("INSERT INTO tblES (Folio, idBien, iscompleto, idTipoSalida, feReg, fePermisoProv, feCompleto) VALUES (@p0, 0, @p1, @p2, GETDATE(), @p3, @p4)",
                folio, e.Item1 = 1, ts, Date.Now.AddDays(e.Item2), Date.Now.AddDays(e.Item2 + e.Item3))
        Next
        Using ui As New Ui
            Dim f = Abrir(Of frmFoliosProv)(Function(p) p.tsbSalidasProv)
            Dim caja = f.ShapeContainer1
            ' The shape container is rendered into a bitmap. A pixel 8 px inside each rectangle's
            ' corner must match that rectangle's FillColor, which shows that the shapes are drawn
            ' filled.
            Using bmp As New Bitmap(caja.Width, caja.Height)
                caja.DrawToBitmap(bmp, New Rectangle(Point.Empty, caja.Size))
                For Each r In {f.RectangleShape1, f.RectangleShape2, f.RectangleShape3, f.RectangleShape4}
                    Assert.Equal(r.FillColor.ToArgb(), bmp.GetPixel(r.Location.X + 8, r.Location.Y + 8).ToArgb())
                Next
            End Using
            f.TextBox1.Text = folio.ToString
            f.Button1.PerformClick()
            ' The lambda reads the grid afresh on each call. It returns the back colours of
            ' visible, non-new rows in grid order, which follows the insert order: red, blue,
            ' green, yellow.
            Dim visibles = Function() f.DataGridView1.Rows.Cast(Of DataGridViewRow).Where(Function(r) r.Visible AndAlso Not r.IsNewRow).Select(Function(r) r.DefaultCellStyle.BackColor).ToList()
            Assert.Equal({Color.Red, Color.Blue, Color.Green, Color.Yellow}, visibles())
            ' OnMouseClick is protected on Control, so it is reached through reflection. The
            ' clicks are raised on the container at points 5 px inside a rectangle, in container
            ' coordinates.
            Dim clic = GetType(Control).GetMethod("OnMouseClick", BindingFlags.NonPublic Or BindingFlags.Instance)
            clic.Invoke(caja, {New MouseEventArgs(MouseButtons.Left, 1, f.RectangleShape4.Location.X + 5, f.RectangleShape4.Location.Y + 5, 0)})
            ' Red rows are left out of this comparison, so it only requires that yellow is the one
            ' other colour still visible after clicking the yellow rectangle.
            Assert.Equal({Color.Yellow}, visibles().Where(Function(c) c <> Color.Red))
            clic.Invoke(caja, {New MouseEventArgs(MouseButtons.Left, 1, f.RectangleShape1.Location.X + 5, f.RectangleShape1.Location.Y + 5, 0)})
            Assert.Equal({Color.Red}, visibles())
            Cerrar()
        End Using
    End Sub

    <Fact>
    Public Sub FoliosDeProveedorDesdeUnaFechaDeLaTardeListaLosRegistradosDespues()
        ' The start time is at 14:30, in the afternoon. The three rows are registered at 13:30,
        ' 09:30 and 15:30, one, five hours before and one hour after it.
        Dim desde = New Date(2090, 3, 13, 14, 30, 0)
        Dim ts = Fila("tblTipoSalida", "TipoSalida, Proveedor", "PROV" & Nuevo(), 1)
        Dim folios As New List(Of Integer)
        For Each h In {-1, -5, 1}
            ' The folio is recomputed before each insert, so the three rows get consecutive folios
            ' and folios(2) is the 15:30 one.
            folios.Add(CInt(Db("SELECT COALESCE(MAX(Folio), 0) + 1 FROM tblES")))
            Db("INSERT INTO tblES (Folio, idBien, iscompleto, idTipoSalida, feReg, fePermisoProv, feCompleto) VALUES (@p0, 0, 0, @p1, @p2, @p2, @p2)",
                folios.Last, ts, desde.AddHours(h))
        Next
        ' The thread culture is switched to es-MX for the screen's date handling and restored in
        ' Finally, even when an assertion fails.
        Dim cultura = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("es-MX")
        Try
            Using ui As New Ui
                Dim f = Abrir(Of frmFoliosProv)(Function(p) p.tsbSalidasProv)
                f.DateTimePicker1.Value = desde
                f.Button2.PerformClick()
                Assert.Empty(ui.Messages)
                Assert.Equal({folios(2)}, f.DataGridView1.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) CInt(r.Cells("Folio").Value)))
                Cerrar()
            End Using
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = cultura
        End Try
    End Sub

    <Fact>
    Public Sub ImportarCatalogosTipoActivoAgregaUnNombreRepetidoEnOtraClase()
        Dim k = Nuevo()
        ' The tipo activo already exists under class CA, and a second class CB is created for the
        ' sheet's row.
        Fila("tblTipoActivo", "NombreTA, idClaseActivo", "TA" & k, Fila("tblClaseActivo", "NombreCA", "CA" & k))
        Fila("tblClaseActivo", "NombreCA", "CB" & k)
        ' The other four sheets hold only headers; the TipoActivo sheet asks for the same tipo
        ' name under class CB.
        Dim ruta = Libro("Empresa", {New Object() {"EMPRESA", "SOCIEDAD"}}, "Claseactivo", {New Object() {"CLASE", "SAP"}},
                         "CentroCostos", {New Object() {"CC", "SAP", "UN", "LINEA"}}, "Funcionarios", {New Object() {"NUM", "NOMBRE", "PUESTO", "MAIL"}},
                         "TipoActivo", {New Object() {"TIPO", "CLASE"}, New Object() {"TA" & k, "CB" & k}})
        Using ui As New Ui
            Dim f = Abrir(Of frmImportarDB)(Function(p) p.catimportar)
            f.cta.Checked = True
            Archivo(ui, ruta)
            f.lfImportarCatalogos.PerformClick()
            Cerrar()
        End Using
        ' Two distinct classes for the name mean the repeated name was added under CB and not
        ' rejected as a duplicate.
        Assert.Equal(2, CInt(Db("SELECT COUNT(DISTINCT idClaseActivo) FROM tblTipoActivo WHERE NombreTA = @p0", "TA" & k)))
    End Sub

    <Fact>
    Public Sub ImportarBienesListaUnPisoNuevoConSuFila()
        Dim k = Nuevo(), ids As Dictionary(Of String, Integer) = Nothing
        Dim cat = Catalogos(k, ids)
        ' cat(4) is the piso; "PX" & key names a piso that is not in tblPiso.
        cat(4) = "PX" & k
        Using ui As New Ui
            Dim f = Abrir(Of frmImportarDB)(Function(p) p.catimportar)
            Archivo(ui, Libro("ALTA", {Alta, FilaAlta(k & "A", cat, "")}))
            f.cmdImportar.PerformClick()
            ' The grid must list the new piso under "Piso" with "1" in its fourth column.
            Assert.Contains(f.DataGridView1.Rows.Cast(Of DataGridViewRow), Function(r) CStr(r.Cells(0).Value) = "Piso" AndAlso CStr(r.Cells(3).Value) = "1")
            Cerrar()
        End Using
    End Sub

    ''' <summary>An ALTA sheet of one row with its catalogs on file, without the UnidadNegocio column.</summary>
    Private Shared Function AltaSinUnidadDeNegocio() As String
        Dim k = Nuevo(), ids As Dictionary(Of String, Integer) = Nothing
        ' Index 12 is UnidadNegocio. Removing it from both header and row keeps them aligned, with
        ' one column fewer than a full ALTA sheet.
        Dim sinUN = Function(r As Object()) r.Where(Function(c, i) i <> 12).ToArray()
        Return Libro("ALTA", {sinUN(Alta), sinUN(FilaAlta(k & "A", Catalogos(k, ids), ""))})
    End Function

    <Fact>
    Public Sub ImportarBienesDeUnaFilaSinUnaColumnaSeDetieneEnElConteo()
        Using ui As New Ui
            Dim f = Abrir(Of frmImportarDB)(Function(p) p.catimportar)
            Archivo(ui, AltaSinUnidadDeNegocio())
            f.cmdImportar.PerformClick()
            Assert.Contains("No coincide conteo de Unidad de Negocio", ui.Messages)
            Cerrar()
        End Using
    End Sub

    <Fact>
    Public Sub ImportarDesdeBienesUnaFilaSinUnaColumnaSeDetieneEnElConteo()
        Using ui As New Ui
            Abrir(Of frmBienesEx)(Function(p) p.tsbCatBienes).tsbImportar.PerformClick()
            Archivo(ui, AltaSinUnidadDeNegocio())
            Ui.Find(Of frmImportarDB2)().cmdImportar.PerformClick()
            Assert.Contains("No coincide conteo de Unidad de Negocio", ui.Messages)
            Cerrar()
        End Using
    End Sub

    <Fact>
    Public Sub ImportarDesdeBienesRevisaCadaUnidadYCatalogoAunTrasUnRenglonEnBlanco()
        Dim k = Nuevo(), ids As Dictionary(Of String, Integer) = Nothing
        Dim cat = Catalogos(k, ids)
        Dim otra = FilaAlta(k & "A", cat, "S1")
        otra(12) = "ZZ OTRA " & k ' sorts after the unit signed in
        Dim nueva = FilaAlta(k & "B", cat, "S2")
        nueva(1) = "MARCA NUEVA " & k
        ' A row of 22 empty strings, one per header name.
        Dim blanca = Alta.Select(Function(c) CObj("")).ToArray() ' sorts first
        Using ui As New Ui
            Dim b = Abrir(Of frmBienesEx)(Function(p) p.tsbCatBienes)
            b.tsbImportar.PerformClick()
            Dim f = Ui.Find(Of frmImportarDB2)()
            ' This book's two rows name different units, and its click gives the first expected
            ' message.
            Archivo(ui, Libro("ALTA", {Alta, FilaAlta(k & "C", cat, "S3"), otra}))
            f.cmdImportar.PerformClick()
            ' This book pairs a row with a new marca with a blank row; the new catalogue must
            ' still be reported.
            Archivo(ui, Libro("ALTA", {Alta, nueva, blanca}))
            f.cmdImportar.PerformClick()
            Assert.Equal({"Diferentes Unidades de Negocio", "Atienda nuevos catálogos"}, ui.Messages)
            Cerrar()
        End Using
        ' Neither book stored any bien for the key.
        Assert.Equal(0, CInt(Db("SELECT COUNT(*) FROM tblBien WHERE bieF_Tag LIKE @p0", k & "%")))
    End Sub

    <Fact>
    Public Sub ImportarRelacionGuardaUnLlevaSerieCambiadoOEnBlanco()
        Dim k = Nuevo()
        Using ui As New Ui
            Dim f = Abrir(Of frmImportarDB)(Function(p) p.catimportar)
            ' The same clave is imported three times, with LLEVA_SERIE set to 0, then 1, then
            ' blank, and each value is checked after its own import.
            For Each serie In {CObj(0), 1, ""}
                Archivo(ui, Libro("RELACION", {New Object() {"CLAVE", "LINEA", "DESCRIPCION", "MARCA", "MODELO", "LLEVA_SERIE"}, New Object() {"K" & k, "L", "D", "M", "MO", serie}}))
                f.Button5.PerformClick()
                ' NULL is read back as -1, so the blank cell is expected to be stored as NULL. The
                ' 0 and 1 runs must each leave their own value on the clave's row.
                Assert.Equal(If(TypeOf serie Is String, -1, serie), CInt(Db("SELECT COALESCE(CAST(llevaserie AS INT), -1) FROM tblrelacion WHERE clave = @p0", "K" & k)))
            Next
            Cerrar()
        End Using
    End Sub
End Class
