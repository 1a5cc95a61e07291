Imports System.Data.SqlClient

''' <summary>
''' Exit folios (tblES) through the Salidas and Entradas screens of the main window: registered,
''' authorized, recorded by the guard, received at the destination and placed.
''' </summary>
Public Class MovimientosTests

    ''' <summary>The program runs in the data folder (start.sh), whose C: is the code's drive C.</summary>
    Public Sub New()
        ' xUnit creates a new instance of the class for every test, so each test starts with the
        ' working directory set to the ACTIVOS_DATA folder. Relative paths the program opens then
        ' resolve there. If the variable is unset, GetEnvironmentVariable returns Nothing and
        ' setting CurrentDirectory throws before the test body runs.
        Environment.CurrentDirectory = Environment.GetEnvironmentVariable("ACTIVOS_DATA")
    End Sub

    Private Shared Function Ins(sql As String, ParamArray p() As Object) As Integer
        Return CInt(Db(sql & "; SELECT CAST(SCOPE_IDENTITY() AS int)", p))
    End Function

    ''' <summary>
    ''' Two assets of the signed-in unit (1) and a receiving unit, named to sort after it in the
    ''' login list, with its PENDIENTE and a working cost centre, a floor and admin as a user; a
    ''' manager of unit 1 gets the exit mails.
    ''' </summary>
    Private Class Datos
        ''' <summary>
        ''' In VB, Tags(1) and Ids(1) declare two-element arrays, indices 0 and 1, one per asset. S
        ''' is the random suffix shared by every name Preparar creates. Une is the key of the
        ''' receiving unit.
        ''' </summary>
        Public S As String, Tags(1) As String, Ids(1) As Integer, Une As Integer
        ''' <summary>
        ''' These are the keys the tests choose in combo boxes or compare in SQL. Rows used only as
        ''' foreign keys inside Preparar stay local there.
        ''' </summary>
        Public CcPendiente, Cc, Tipo, Region, Ubicacion, Edificio, Piso, Area, TipoActivo As Integer
    End Class

    ''' <summary>
    ''' Every call inserts a fresh set of rows instead of reusing existing ones. The suffix keeps
    ''' names unique across runs, so no earlier run's data is counted. The inserts run in
    ''' foreign-key order, because each row needs the keys of the rows made before it.
    ''' </summary>
    Private Shared Function Preparar() As Datos
        ' Format "N" gives 32 hex digits without hyphens, and the first 8 are kept in upper case
        ' (for example "3F9A0C12"). Every tag and name ends with this suffix, so the patterns LIKE
        ' '%' & S used later match only this run's two assets.
        Dim d As New Datos With {.S = Guid.NewGuid().ToString("N").Substring(0, 8).ToUpper}
        d.Une = Ins("INSERT INTO tblUnidadNegocio (NombreUN, idEmpresa, isBodega, Exportar) VALUES (@p0, 1, 0, 0)", "UNIDAD RECEPTORA " & d.S)
        ' The receiving unit's PENDIENTE cost centre. A guard exit is expected to move the assets
        ' here, and several tests set them here directly to imitate that step.
        d.CcPendiente = Ins("INSERT INTO tblCentroCostos (NombreCC, idUnidadNegocio) VALUES ('PENDIENTE', @p0)", d.Une)
        ' The working cost centre of the receiving unit. Placement is expected to move the assets
        ' from PENDIENTE to this one.
        d.Cc = Ins("INSERT INTO tblCentroCostos (NombreCC, idUnidadNegocio) VALUES (@p0, @p1)", "CC " & d.S, d.Une)
        ' This cost centre belongs to unit 1 and is where both assets start. Only its key is
        ' needed, so it is not kept in Datos.
        Dim cc = Ins("INSERT INTO tblCentroCostos (NombreCC, idUnidadNegocio) VALUES (@p0, 1)", "CC " & d.S)
        ' usuId is computed as MAX + 1 inside the insert instead of through Ins, so it is supplied
        ' explicitly. The new admin row copies the permissions of usuId 1 and gives official 1 a
        ' second sign-in unit: the receiving unit that Unidad switches to.
        Db("INSERT INTO tblUsuarios (usuId, usuNombre, usuPass, usuIdFunc, usuPermisos, idUnidadNegocio, idperfil) SELECT MAX(usuId) + 1, 'admin', 'admin', 1, (SELECT usuPermisos FROM tblUsuarios WHERE usuId = 1), @p0, 1 FROM tblUsuarios", d.Une)
        Dim perfil = Ins("INSERT INTO tblPerfiles (Nombre, Perfil, idtp) VALUES (@p0, '', 0)", "GERENTE " & d.S)
        Dim fun = Ins("INSERT INTO tblFuncionarios (funNombre_Usuario, fun_mail) VALUES (@p0, @p1)", "GERENTE " & d.S, "gerente" & d.S & "@localhost")
        ' This unit-1 user is linked to the manager's official and profile. Its address is the one
        ' searched for in tblcorreos.paras when the authorization and cancellation mails are
        ' checked.
        Db("INSERT INTO tblUsuarios (usuId, usuNombre, usuPass, usuIdFunc, usuPermisos, idUnidadNegocio, idperfil) SELECT MAX(usuId) + 1, @p0, 'x', @p1, '', 1, @p2 FROM tblUsuarios", "ger" & d.S, fun, perfil)
        ' Region, location, building and floor form a chain where each row points to the previous
        ' one. The placement screens choose them in the same order. The building is tied to the
        ' receiving unit.
        d.Region = Ins("INSERT INTO tblRegion (NombreRegion) VALUES (@p0)", "REGION " & d.S)
        d.Ubicacion = Ins("INSERT INTO tblUbicacion (NombreUbicacion, idRegion) VALUES (@p0, @p1)", "UBICACION " & d.S, d.Region)
        d.Edificio = Ins("INSERT INTO tblEdificio (NombreEdificio, idUbicacion, idUN) VALUES (@p0, @p1, @p2)", "EDIFICIO " & d.S, d.Ubicacion, d.Une)
        d.Piso = Ins("INSERT INTO tblPiso (NombrePiso, idEdificio) VALUES (@p0, @p1)", "PISO " & d.S, d.Edificio)
        d.Area = Ins("INSERT INTO tblArea (NombreArea) VALUES (@p0)", "AREA " & d.S)
        ' This is the exit type used by every folio that Folio builds and that the first test
        ' registers. It is stored with CambiaUN 1 and Factura 1, and all other flags 0.
        d.Tipo = Ins("INSERT INTO tblTipoSalida (TipoSalida, CambiaUN, Factura, Deshabilita, Proveedor, CambiaUbi) VALUES (@p0, 1, 1, 0, 0, 0)", "TRASPASO " & d.S)
        Dim clase = Ins("INSERT INTO tblClaseActivo (NombreCA) VALUES (@p0)", "CLASE " & d.S)
        ' AvisoGerente is 1 here. The reports test temporarily moves every type from 1 to 2, so
        ' this type counts while the value is 1.
        Dim ta = Ins("INSERT INTO tblTipoActivo (NombreTA, idClaseActivo, ForzarResguardo, AvisoGerente) VALUES (@p0, @p1, 0, 1)", "TIPO " & d.S, clase)
        Dim tp = Ins("INSERT INTO tblTipoPropiedad (NombreTP) VALUES (@p0)", "PROPIA " & d.S)
        Dim est = Ins("INSERT INTO tblEstacion (NombreEstacion) VALUES (@p0)", "ESTACION " & d.S)
        Dim des = Ins("INSERT INTO tblDescripcion (NombreDescripcion) VALUES (@p0)", "MONITOR " & d.S)
        Dim mar = Ins("INSERT INTO tblMarca (NombreMarca) VALUES (@p0)", "MARCA " & d.S)
        Dim model = Ins("INSERT INTO tblModelo (NombreModelo) VALUES (@p0)", "MODELO " & d.S)
        d.TipoActivo = ta
        ' Makes two assets, tags "T0" & S and "T1" & S. Both start on the new floor and area but
        ' in unit 1's cost centre, with their own serials.
        For i = 0 To 1
            d.Tags(i) = "T" & i & d.S
            d.Ids(i) = Ins("INSERT INTO tblBien (bieF_Tag, bieC_Serie, bieF_Tipo_Activo, bieF_Area, bieF_Piso, bieF_Centro_Costos, bieF_No_Estacion, bieF_Descripcion, bieF_Modelo, bieF_Marca, bieF_Tipo_Propiedad) VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8, @p9, @p10)",
                           d.Tags(i), "SERIE" & i & d.S, ta, d.Area, d.Piso, cc, est, des, model, mar, tp)
        Next
        ' The caller receives only the keys held in Datos.
        Return d
    End Function

    ''' <summary>A folio of both assets from unit 1 to the receiving unit, at the step the flags give.</summary>
    Private Shared Function Folio(d As Datos, Optional flags As String = "0, 0, 0") As Integer
        ' Next folio number: the highest folio plus one, or 1 when tblES is empty because COALESCE
        ' turns the NULL MAX into 0.
        Dim f = CInt(Db("SELECT COALESCE(MAX(Folio), 0) + 1 FROM tblES"))
        ' Each asset gets its own tblES row, and all rows share the folio number f. Every folio
        ' built here therefore has exactly two rows.
        For Each id In d.Ids
            ' The flags text is spliced into VALUES as ispendiente, istransito and iscompleto.
            ' Going by the first test, "0, 0, 0" is a folio just registered, "1, 1, 0" is one the
            ' guard has let out, and "1, 1, 1" is one received at the destination. The folio comes
            ' from unit 1, and entrega and firmasol are fixed.
            Db("INSERT INTO tblES (Folio, idBien, ispendiente, istransito, iscompleto, isfacturado, iscambiofolio, iscancelado, idPisoS, idUNS, idUNE, idResponsable, idTipoSalida, feReg, folioAnt, entrega, firmasol)" &
               " VALUES (@p0, @p1, " & flags & ", 0, 0, 0, @p2, 1, @p3, 1, @p4, GETDATE(), 0, 'RECEPTOR', '1_firma')", f, id, d.Piso, d.Une, d.Tipo)
        Next
        Return f
    End Function

    ''' <summary>
    ''' The label reads like "Pendientes: 5". Removing the prefix leaves " 5", and CInt accepts the
    ''' surrounding space, giving 5.
    ''' </summary>
    Private Shared Function Pendientes(p As frmPrincipalEx) As Integer
        Return CInt(p.lblpendientes.Text.Replace("Pendientes:", ""))
    End Function

    ''' <summary>The step the pending summary (frmpendientes) shows for the tag, "" when it lists none.</summary>
    Private Shared Function Resumen(p As frmPrincipalEx, tag As String) As String
        ' The summary is opened through the main window's menu, so its rows are loaded from the
        ' data as it stands at that moment.
        p.ToolStripMenuItem32.PerformClick()
        Dim f = Forms.frmpendientes
        ' FirstOrDefault gives Nothing when no row carries the tag, and the next line turns that
        ' into "".
        Dim fila = f.dgrdBienes.Rows.Cast(Of DataGridViewRow).FirstOrDefault(Function(r) CStr(r.Cells("TAG").Value) = tag)
        Dim paso = If(fila Is Nothing, "", CStr(fila.Cells("TIPO").Value))
        ' The summary is closed before returning so it is not left open between the steps of a
        ' test.
        f.Close()
        Return paso
    End Function

    ''' <summary>The values of the unit's row in a report grid.</summary>
    Private Shared Function Fila(g As DataGridView, unidad As String) As DataGridViewRow
        ' First throws when no row's first cell equals the unit name, so a missing unit fails the
        ' test at this point.
        Return g.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(0).Value) = unidad)
    End Function

    ''' <summary>
    ''' Finds the mail body whose subject matches exactly and whose table text contains the heading
    ''' anywhere, for example '%PENDIENTES DE UBICACION%'.
    ''' </summary>
    Private Shared Function Correo(asunto As String, encabezado As String) As String
        Return CStr(Db("SELECT tabla FROM tblcorreos WHERE asunto = @p0 AND tabla LIKE @p1", asunto, "%" & encabezado & "%"))
    End Function

    ''' <summary>
    ''' Chooses the unit in the main window's combo, then confirms with the toolbar button. The
    ''' entry and placement screens then act for that unit.
    ''' </summary>
    Private Shared Sub Unidad(p As frmPrincipalEx, id As Integer)
        p.comboun.SelectedValue = id
        p.ToolStripButton4.PerformClick()
    End Sub

    <Fact>
    Public Sub FolioGoesFromRegistrationToPlacement()
        Dim d = Preparar()
        Dim p = Sesion.Entrar()
        Using ui As New Ui
            Try
                ' Other rows in the database may already be pending, so this baseline is read
                ' first. Later counts are checked relative to it, two per folio.
                Dim antes = Pendientes(p)
                p.cates.PerformClick()
                Dim m = Forms.frmMovimientos
                ' Each tag is typed in and added separately, so the folio carries both assets.
                For Each t In d.Tags
                    m.txtTag.Text = t
                    m.cmdAgregar.PerformClick()
                Next
                m.cboUNE.SelectedValue = d.Une
                m.cboTipoSalida.SelectedValue = d.Tipo
                m.txtEntrega.Text = "receptor"
                m.tsbGuardar.PerformClick()
                m.Close()
                ' Both assets are new, so asset 0 appears in only the folio just saved, and MAX
                ' returns it.
                Dim folio = CInt(Db("SELECT MAX(Folio) FROM tblES WHERE idBien = @p0", d.Ids(0)))
                ' Both rows must be saved with ispendiente 0, the registered step, and addressed
                ' to the receiving unit.
                Assert.Equal(2, CInt(Db("SELECT COUNT(*) FROM tblES WHERE Folio = @p0 AND ispendiente = 0 AND idUNE = @p1 AND entrega = 'RECEPTOR'", folio, d.Une)))
                Assert.Equal(antes + 2, Pendientes(p))
                Assert.Equal("Autorización de salida(Gerente)", Resumen(p, d.Tags(1)))

                ' Authorization screen. Choosing the folio and confirming should set ispendiente
                ' to 1 and write the signature.
                p.btnreg.PerformClick()
                Dim a = Forms.frmPermisosES
                a.txtFolios.SelectedItem = folio.ToString
                a.tsbModificar.PerformClick()
                a.Close()
                ' In LIKE, [_] matches a literal underscore instead of any one character. The
                ' pattern therefore requires firmapen to start exactly with "1_".
                Assert.Equal(2, CInt(Db("SELECT COUNT(*) FROM tblES WHERE Folio = @p0 AND ispendiente = 1 AND firmapen LIKE '1[_]%'", folio)))
                ' The manager created in Preparar must have been sent a mail whose table lists
                ' both tags.
                Dim correo = CStr(Db("SELECT tabla FROM tblcorreos WHERE paras LIKE @p0", "%gerente" & d.S & "@localhost%"))
                Assert.Contains(d.Tags(0), correo)
                Assert.Contains(d.Tags(1), correo)
                ' Authorization moves the folio to the next step without changing how many rows
                ' are pending.
                Assert.Equal(antes + 2, Pendientes(p))
                Assert.Equal("Salida de vigilancia(Ejecutivo)", Resumen(p, d.Tags(1)))

                p.btnsalida.PerformClick()
                Dim g = Forms.frmSalidaVig
                ' FindStringExact returns the index of the exactly matching item, or -1, which
                ' leaves nothing selected.
                g.txtFolios.SelectedIndex = g.txtFolios.FindStringExact(folio.ToString)
                g.tsbGuardar.PerformClick()
                g.Close()
                ' The join checks both effects of the guard exit: the rows are in transit, and the
                ' assets now sit in the receiving unit's PENDIENTE cost centre.
                Assert.Equal(2, CInt(Db("SELECT COUNT(*) FROM tblES INNER JOIN tblBien ON bieIdBien = idBien WHERE Folio = @p0 AND istransito = 1 AND bieF_Centro_Costos = @p1", folio, d.CcPendiente)))
                ' Once the folio is out, unit 1 is back to its baseline count and the summary no
                ' longer lists the tag.
                Assert.Equal(antes, Pendientes(p))
                Assert.Equal("", Resumen(p, d.Tags(1)))

                ' The receiving unit is new, so after switching to it its count is exactly the
                ' folio's 2 rows.
                Unidad(p, d.Une)
                Assert.Equal(2, Pendientes(p))
                Assert.Equal("Autorización de Entrada(Gerente)", Resumen(p, d.Tags(1)))
                p.btnaut.PerformClick()
                Dim v = Forms.frmEntradaVig
                v.txtFolios.SelectedItem = folio.ToString
                v.tsbGuardar.PerformClick()
                v.Close()
                ' Receiving the folio marks both rows complete. The assets stay pending for
                ' placement, so the count remains 2.
                Assert.Equal(2, CInt(Db("SELECT COUNT(*) FROM tblES WHERE Folio = @p0 AND iscompleto = 1", folio)))
                Assert.Equal(2, Pendientes(p))
                Assert.Equal("Pendientes de ubicación(Ejecutivo)", Resumen(p, d.Tags(1)))

                p.btnpendiente.PerformClick()
                Dim u = Forms.frmPendienteUbica
                ' The location combos are set from region down to floor, the same order in which
                ' each row points to the one before it. The cost centre and area follow.
                u.txtRegion.SelectedValue = d.Region
                u.txtUbicacion.SelectedValue = d.Ubicacion
                u.txtEdificio.SelectedValue = d.Edificio
                u.txtPiso.SelectedValue = d.Piso
                u.txtCC.SelectedValue = d.Cc
                u.txtArea.SelectedValue = d.Area
                u.CheckBox1.Checked = True
                u.tsbModificar.PerformClick()
                u.Grid.DrawToBitmap(New Drawing.Bitmap(u.Grid.Width, u.Grid.Height), u.Grid.ClientRectangle) ' the reloaded list is painted
                u.Close()
                ' Both assets must now be on the chosen cost centre and floor, and nothing is left
                ' pending for the receiving unit.
                Assert.Equal(2, CInt(Db("SELECT COUNT(*) FROM tblBien WHERE bieF_Centro_Costos = @p0 AND bieF_Piso = @p1", d.Cc, d.Piso)))
                Assert.Equal(0, Pendientes(p))
                Assert.Equal("", Resumen(p, d.Tags(1)))
            Finally
                ' Runs on success and failure alike. It writes every message text collected by Ui
                ' in order, so a failing run shows which messages appeared.
                Console.WriteLine(String.Join(" | ", ui.Messages))
                ' The main window is closed even when an assertion fails.
                p.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub GuardReadsEachTagOfTheFolioAndPermitsItsEntry()
        Dim d = Preparar()
        ' The folio starts already let out by the guard, which is the state the entry screen works
        ' on.
        Dim f = Folio(d, "1, 1, 0")
        Dim p = Sesion.Entrar()
        Using ui As New Ui
            Try
                Unidad(p, d.Une)
                p.btnaut.PerformClick()
                Dim v = Forms.frmEntradaVig
                ' Each tag is read in turn, and the entry is confirmed after both.
                v.txtFolios.SelectedItem = f.ToString
                For Each t In d.Tags
                    v.txtTag.Text = t
                    v.Button2.PerformClick()
                Next
                v.tsbModificar.PerformClick()
                v.Close()
                ' The message list must be exactly these two texts in this order: the folio is
                ' complete, then the permission is granted.
                Assert.Equal({"El folio de Entrada esta completo, tiene autorización para entrar!", "Permiso asignado"}, ui.Messages)
                Assert.Equal(2, CInt(Db("SELECT COUNT(*) FROM tblES WHERE Folio = @p0 AND iscompleto = 1", f)))
            Finally
                Console.WriteLine(String.Join(" | ", ui.Messages))
                p.Close()
            End Try
        End Using
    End Sub

    ''' <summary>Reads taken on one folio do not count for another folio chosen before authorizing.</summary>
    <Fact>
    Public Sub GuardReadsCountOnlyForTheChosenFolio()
        Dim d = Preparar()
        ' Both folios hold the same two assets, so a read could match either folio unless it is
        ' tied to the folio chosen when it was taken.
        Dim uno = Folio(d, "1, 1, 0"), otro = Folio(d, "1, 1, 0")
        Dim p = Sesion.Entrar()
        Using ui As New Ui
            Try
                Unidad(p, d.Une)
                p.btnaut.PerformClick()
                Dim v = Forms.frmEntradaVig
                ' For each folio, confirming before any read gives the "total of assets" message
                ' once. The tags are then read while that folio is chosen.
                For Each f In {uno, otro}
                    v.txtFolios.SelectedItem = f.ToString
                    v.tsbModificar.PerformClick()
                    For Each t In d.Tags
                        v.txtTag.Text = t
                        v.Button2.PerformClick()
                    Next
                Next
                ' The final confirm applies to otro, the folio chosen last. The reads taken while
                ' uno was chosen must not count for it.
                v.tsbModificar.PerformClick()
                v.Close()
                Assert.Equal({"Debe ingresar el total de bienes para continuar", "Debe ingresar el total de bienes para continuar", "El folio de Entrada esta completo, tiene autorización para entrar!", "Permiso asignado"}, ui.Messages)
                ' Expected rows marked complete: 0 for uno and 2 for otro.
                Assert.Equal({0, 2}, {uno, otro}.Select(Function(f) CInt(Db("SELECT COUNT(*) FROM tblES WHERE Folio = @p0 AND iscompleto = 1", f))))
            Finally
                Console.WriteLine(String.Join(" | ", ui.Messages))
                p.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub FolioQueryListsAndExportsItsAssets()
        Dim d = Preparar()
        Dim f = Folio(d)
        Dim p = Sesion.Entrar()
        Using ui As New Ui
            Try
                p.ToolStripMenuItem16.PerformClick()
                Dim c = Forms.frmFolios
                c.TextBox1.Text = f.ToString
                c.Button8.PerformClick()
                ' Only rows carrying this run's tags are counted, so rows of other folios in the
                ' grid do not affect the expected 2.
                Assert.Equal(2, c.Grid.Rows.Cast(Of DataGridViewRow).Count(Function(r) d.Tags.Contains(CStr(r.Cells("TAG").Value))))
                c.tsbExportarListado.PerformClick()
                ' The export goes to C:/ControlActivos/CONSULTA.xls, which the constructor's
                ' working directory places in the data folder. Its cells must include tag 1.
                Assert.Contains(d.Tags(1), Celdas("C:/ControlActivos/CONSULTA.xls"))
                c.Close()
            Finally
                Console.WriteLine(String.Join(" | ", ui.Messages))
                p.Close()
            End Try
        End Using
    End Sub
    ''' <summary>The detail of several ticked folios leaves out the cancelled rows of each.</summary>
    <Fact>
    Public Sub TickedFoliosDetailLeavesOutCancelledRows()
        Dim d = Preparar()
        Dim uno = Folio(d), otro = Folio(d)
        ' Cancels only asset 0's row of uno. Three live rows remain across the two folios.
        Db("UPDATE tblES SET iscancelado = 1 WHERE Folio = @p0 AND idBien = @p1", uno, d.Ids(0))
        Dim p = Sesion.Entrar()
        Using ui As New Ui
            Try
                p.ToolStripMenuItem16.PerformClick()
                Dim c = Forms.frmFolios
                c.txtTipoMov.Text = "REQUIEREN FACTURAR"
                c.txtTipoReporte.Text = "PENDIENTES DE FACTURAR"
                ' Both dates are today, which is the date Folio stored through GETDATE(), so both
                ' folios fall in the listed range.
                c.dti.Value = Today
                c.dtf.Value = Today
                c.Button7.PerformClick()
                ' Ticks the first cell of every listed row of the two folios, so both feed the
                ' detail.
                For Each r In c.DataGridView1.Rows.Cast(Of DataGridViewRow).Where(Function(x) {uno.ToString, otro.ToString}.Contains(Convert.ToString(x.Cells("Folio").Value)))
                    r.Cells(0).Value = True
                Next
                c.Button2.PerformClick()
                ' The new-row placeholder is skipped, and each row is reduced to "folio tag".
                Dim filas = c.Grid.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) Convert.ToString(r.Cells("Folio").Value) & " " & CStr(r.Cells("TAG").Value)).ToList()
                c.Close()
                ' Both sides are sorted so that only the set of rows matters. Uno's cancelled tag
                ' 0 must be missing.
                Assert.Equal({uno & " " & d.Tags(1), otro & " " & d.Tags(0), otro & " " & d.Tags(1)}.OrderBy(Function(x) x), filas.OrderBy(Function(x) x))
            Finally
                Console.WriteLine(String.Join(" | ", ui.Messages))
                p.Close()
            End Try
        End Using
    End Sub
    <Fact>
    Public Sub FolioPrintsAsPdfWithItsAssets()
        Dim d = Preparar()
        Dim f = Folio(d)
        ' The printed file is named after the folio with the suffix _0.
        Dim pdf = "C:/ControlActivos/Folios/Folios-" & f & "_0.pdf"
        Dim p = Sesion.Entrar()
        Using ui As New Ui
            Try
                p.ToolStripMenuItem16.PerformClick()
                Dim c = Forms.frmFolios
                c.TextBox1.Text = f.ToString
                c.Button8.PerformClick()
                MarcarConClic(c.DataGridView1.Rows(0).Cells(0))
                c.btnimprimir.PerformClick()
                ' Searching again after printing must still list the folio once, and no other
                ' folio.
                c.Button8.PerformClick()
                Assert.Equal({f.ToString}, c.DataGridView1.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) Convert.ToString(r.Cells("Folio").Value)))
                c.Close()
                ' pdftotext writes the text to standard output when the output name is "-".
                ' Redirecting it lets the PDF's text be read as a string.
                Using t = Process.Start(New ProcessStartInfo("pdftotext", pdf & " -") With {.UseShellExecute = False, .RedirectStandardOutput = True})
                    Dim texto = t.StandardOutput.ReadToEnd()
                    Assert.Contains(d.Tags(0), texto)
                    Assert.Contains("UNIDAD RECEPTORA " & d.S, texto)
                End Using
            Finally
                Console.WriteLine(String.Join(" | ", ui.Messages))
                p.Close()
            End Try
        End Using
    End Sub
    ''' <summary>The exported list of assets pending placement has each heading over its values.</summary>
    <Fact>
    Public Sub PendingPlacementExportHeadsEachColumn()
        Dim d = Preparar()
        Folio(d, "1, 1, 1")
        ' Puts the arrived assets in the receiving unit's PENDIENTE cost centre, the state in
        ' which placement lists them.
        Db("UPDATE tblBien SET bieF_Centro_Costos = @p0 WHERE bieF_Tag LIKE @p1", d.CcPendiente, "%" & d.S)
        Dim p = Sesion.Entrar()
        Using ui As New Ui
            Try
                Unidad(p, d.Une)
                p.btnpendiente.PerformClick()
                Dim u = Forms.frmPendienteUbica
                u.tsbExportarListado.PerformClick()
                u.Close()
                ' The export text is split on line feeds, so filas(0) is the heading line.
                Dim filas = Celdas("C:/ControlActivos/CONSULTA.xls").Split(CChar(vbLf))
                Assert.StartsWith("TAG,TagAnterior,Descripcion,", filas(0))
                ' Tag 0's line must read tag, an empty TagAnterior, then the description, for
                ' example "T0<S>,,MONITOR <S>,".
                Assert.Contains(filas, Function(f) f.StartsWith(d.Tags(0) & ",,MONITOR " & d.S & ","))
            Finally
                Console.WriteLine(String.Join(" | ", ui.Messages))
                p.Close()
            End Try
        End Using
    End Sub
    <Fact>
    Public Sub CancelledFolioRestoresItsAssets()
        Dim d = Preparar()
        Dim registrado = Folio(d)
        Dim p = Sesion.Entrar()
        Using ui As New Ui
            Try
                ' The folio is still only registered, so it counts among unit 1's pending rows.
                Dim antes = Pendientes(p)
                p.btncambios.PerformClick()
                Dim c = Forms.frmCambiosCancel
                c.txtFolios.SelectedItem = registrado.ToString
                c.txtdetalles.Text = "no sale"
                c.Button2.PerformClick()
                c.Close()
                ' The cancelled rows keep the typed details, which are checked here as 'NO SALE'.
                Assert.Equal(2, CInt(Db("SELECT COUNT(*) FROM tblES WHERE Folio = @p0 AND iscancelado = 1 AND detalles = 'NO SALE'", registrado)))
                ' Cancelling removes the folio's two rows from the pending count.
                Assert.Equal(antes - 2, Pendientes(p))
                ' The cancellation mail to the manager must list tag 1.
                Assert.Contains(d.Tags(1), CStr(Db("SELECT tabla FROM tblcorreos WHERE asunto = 'Cancelacion de folio' AND paras LIKE @p0", "%gerente" & d.S & "@localhost%")))

                ' once out, an admin cancellation sends them back to the origin's PENDIENTE
                Dim enCamino = Folio(d, "1, 1, 0")
                ' Puts the assets in the receiving unit's PENDIENTE, as a guard exit would, before
                ' the administrator cancels.
                Db("UPDATE tblBien SET bieF_Centro_Costos = @p0 WHERE bieF_Tag LIKE @p1", d.CcPendiente, "%" & d.S)
                p.ToolStripMenuItem35.PerformClick()
                Dim a = Forms.frmCancelarFolios
                a.txtFolios.Text = enCamino.ToString
                a.Button3.PerformClick()
                a.Button2.PerformClick()
                a.Close()
                Assert.Equal(2, CInt(Db("SELECT COUNT(*) FROM tblES WHERE Folio = @p0 AND iscancelado = 1", enCamino)))
                ' The join on idUnidadNegocio = 1 tells the origin's PENDIENTE apart from the
                ' receiving unit's PENDIENTE that Preparar created.
                Assert.Equal(2, CInt(Db("SELECT COUNT(*) FROM tblBien INNER JOIN tblCentroCostos ON bieF_Centro_Costos = idCentroCostos WHERE bieF_Tag LIKE @p0 AND NombreCC = 'PENDIENTE' AND idUnidadNegocio = 1", "%" & d.S)))
            Finally
                Console.WriteLine(String.Join(" | ", ui.Messages))
                p.Close()
            End Try
        End Using
    End Sub
    <Fact>
    Public Sub ReportsCountAndMailEachUnitsMovements()
        Dim d = Preparar()
        Folio(d, "1, 1, 0")
        ' With the folio in transit and the assets in the receiving unit's PENDIENTE, both reports
        ' should count 2 for that unit.
        Db("UPDATE tblBien SET bieF_Centro_Costos = @p0 WHERE bieF_Tag LIKE @p1", d.CcPendiente, "%" & d.S)
        Dim unidad = "UNIDAD RECEPTORA " & d.S, asunto = "TortebexTrack notifica a: " & unidad
        Dim p = Sesion.Entrar()
        Using ui As New Ui
            Try
                p.UnidadesDeNegocioToolStripMenuItem.PerformClick()
                Dim r = Forms.frmReportePendientesubicacion
                ' The receiving unit's row must show both rows as awaiting the manager's entry
                ' authorization.
                Assert.Equal(2, CInt(Fila(r.Grid, unidad).Cells("Autorizacion_Entrada_Gerente").Value))
                r.ToolStripButton1.PerformClick()
                r.Close()
                ' The mailed report for the unit must carry the same 2 as a table cell.
                Assert.Contains("<td>2</td>", Correo(asunto, "PENDIENTES DE UBICACION"))

                p.ReporteInventariosToolStripMenuItem.PerformClick()
                Dim i = Forms.frmReporteInventarios
                i.txttipoactivo.SelectedValue = d.TipoActivo
                i.checktipo.Checked = True
                i.btnConsultar.PerformClick()
                Dim f = Fila(i.Grid, unidad)
                ' For the asset type of this run, the unit has 2 assets in total, 2 entries and no
                ' exits.
                Assert.Equal({"2", "2", "0"}, {"Total_Activos", "Total_Entradas", "Total_Salidas"}.Select(Function(c) CStr(f.Cells(c).Value)))
                i.ToolStripButton1.PerformClick()
                i.Close()
                Assert.Contains("<td>2</td>", Correo(asunto, "TOTAL DE ACTIVOS"))

                ' a user of the receiving unit whose address was mistyped: its mail can't go, and the screen does not say it went
                Dim mal = Ins("INSERT INTO tblFuncionarios (funNombre_Usuario, fun_mail) VALUES (@p0, @p1)", "MAL " & d.S, "gerente sin arroba")
                Db("INSERT INTO tblUsuarios (usuId, usuNombre, usuPass, usuIdFunc, usuPermisos, idUnidadNegocio, idperfil) SELECT MAX(usuId) + 1, @p0, 'x', @p1, '', @p2, 1 FROM tblUsuarios", "mal" & d.S, mal, d.Une)
                ' Only messages added after this point are checked.
                Dim antes = ui.Messages.Count
                p.UnidadesDeNegocioToolStripMenuItem.PerformClick()
                r = Forms.frmReportePendientesubicacion
                r.ToolStripButton1.PerformClick()
                r.Close()
                ' The user is removed straight after the send, so later steps do not mail the bad
                ' address.
                Db("DELETE FROM tblUsuarios WHERE usuIdFunc = @p0", mal)
                Assert.Contains("Algunos correos no se pudieron enviar", ui.Messages.Skip(antes))
                Assert.DoesNotContain("Correo enviados correctamente", ui.Messages.Skip(antes))

                ' by asset type while no type is marked for the manager's notice: Buscar, with no type to count, does not throw
                Db("UPDATE tblTipoActivo SET AvisoGerente = 2 WHERE AvisoGerente = 1")
                p.TiposDeActivosToolStripMenuItem.PerformClick()
                r = Forms.frmReportePendientesubicacion
                ' Nothing is asserted. The step passes as long as the search completes.
                r.Button1.PerformClick()
                r.Close()
                Db("UPDATE tblTipoActivo SET AvisoGerente = 1 WHERE AvisoGerente = 2")
            Finally
                Console.WriteLine(String.Join(" | ", ui.Messages))
                p.Close()
            End Try
        End Using
    End Sub
    <Fact>
    Public Sub AdministratorPlacesAndReceivesForAnyUnit()
        Dim d = Preparar()
        ' The folio has already arrived, and its assets are moved to PENDIENTE next, so the
        ' placement screen for any unit lists them.
        Dim llegado = Folio(d, "1, 1, 1")
        Db("UPDATE tblBien SET bieF_Centro_Costos = @p0 WHERE bieF_Tag LIKE @p1", d.CcPendiente, "%" & d.S)
        Dim p = Sesion.Entrar()
        Using ui As New Ui
            Try
                p.toolPendientesUbicacion.PerformClick()
                Dim u = Forms.frmPendienteUbicaMas
                ' The administrator's screen is given the unit first. Button1 loads that unit's
                ' assets before the location is chosen.
                u.txtUN.SelectedValue = d.Une
                u.Button1.PerformClick()
                u.txtRegion.SelectedValue = d.Region
                u.txtUbicacion.SelectedValue = d.Ubicacion
                u.txtEdificio.SelectedValue = d.Edificio
                u.txtPiso.SelectedValue = d.Piso
                u.txtCC.SelectedValue = d.Cc
                u.txtArea.SelectedValue = d.Area
                u.CheckBox1.Checked = True
                u.tsbModificar.PerformClick()
                u.Grid.DrawToBitmap(New Drawing.Bitmap(u.Grid.Width, u.Grid.Height), u.Grid.ClientRectangle) ' the reloaded list is painted
                u.Close()
                ' Both assets must end on the chosen working cost centre.
                Assert.Equal(2, CInt(Db("SELECT COUNT(*) FROM tblBien WHERE bieF_Centro_Costos = @p0", d.Cc)))

                ' Salidas/Entradas de Folios: the entries of a unit the administrator belongs to; the list reloads with the folio left
                Dim enCamino = Folio(d, "1, 1, 0"), otro = Folio(d, "1, 1, 0")
                p.EntradasDeFoliosToolStripMenuItem.PerformClick()
                Dim e = Forms.frmUNPendientes
                ' Ticks the receiving unit's row by its id, so the loaded movements are that
                ' unit's.
                e.DataGridView1.Rows.Cast(Of DataGridViewRow).First(Function(r) CInt(r.Cells("id").Value) = d.Une).Cells(0).Value = True
                e.txtopcion.Text = "MOVIMIENTOS PENDIENTES"
                e.ToolStripButton1.PerformClick()
                ' Ticks both rows of enCamino and leaves otro unticked.
                For Each r In e.dgrdBienes.Rows.Cast(Of DataGridViewRow).Where(Function(x) Convert.ToString(x.Cells("Folio").Value) = enCamino.ToString)
                    r.Cells(0).Value = True
                Next
                e.ToolStripButton2.PerformClick()
                ' After the ticked folio is received, the reloaded grid must hold only otro's two
                ' rows.
                Assert.Equal({otro.ToString, otro.ToString}, e.dgrdBienes.Rows.Cast(Of DataGridViewRow).Where(Function(x) Not x.IsNewRow).Select(Function(x) Convert.ToString(x.Cells("Folio").Value)))
                e.Close()
                ' The received rows are complete, and firmavige starts with "1_", the underscore
                ' matched literally through [_].
                Assert.Equal(2, CInt(Db("SELECT COUNT(*) FROM tblES WHERE Folio = @p0 AND iscompleto = 1 AND firmavige LIKE '1[_]%'", enCamino)))
            Finally
                Console.WriteLine(String.Join(" | ", ui.Messages))
                p.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub InvoiceableFoliosAreInvoiced()
        Dim d = Preparar()
        Dim uno = Folio(d, "1, 1, 1"), otro = Folio(d, "1, 1, 1")
        Dim p = Sesion.Entrar()
        Using ui As New Ui
            Try
                p.tsbFoliosFact.PerformClick()
                Dim f = Forms.frmFoliosFacturados
                f.txtFolios.SelectedItem = uno.ToString
                ' Choosing the folio loads its assets, and both tags must be listed.
                Assert.Equal(2, f.Grid.Rows.Cast(Of DataGridViewRow).Count(Function(r) d.Tags.Contains(CStr(r.Cells("TAG").Value))))
                f.tsbModificar.PerformClick()
                ' Once invoiced, the folio is no longer offered in the list.
                Assert.DoesNotContain(uno.ToString, f.txtFolios.Items.Cast(Of String))
                f.Close()

                p.ToolStripMenuItem16.PerformClick()
                Dim c = Forms.frmFolios
                c.txtTipoMov.Text = "REQUIEREN FACTURAR"
                c.txtTipoReporte.Text = "PENDIENTES DE FACTURAR"
                c.dti.Value = Today
                c.dtf.Value = Today
                c.Button7.PerformClick()
                ' Otro is invoiced from the folio query instead, by ticking its row in the
                ' pending-invoicing list.
                c.DataGridView1.Rows.Cast(Of DataGridViewRow).First(Function(r) Convert.ToString(r.Cells("Folio").Value) = otro.ToString).Cells(0).Value = True
                c.tsbModificar.PerformClick()
                c.txtTipoReporte.Text = "FOLIOS FACTURADOS"
                c.Button7.PerformClick()
                ' The invoiced report must show both folios, each invoiced through a different
                ' screen.
                Assert.Equal(2, c.DataGridView1.Rows.Cast(Of DataGridViewRow).Count(Function(r) {uno.ToString, otro.ToString}.Contains(Convert.ToString(r.Cells("Folio").Value))))
                c.Close()
                ' Two folios with two rows each give 4 rows marked invoiced.
                Assert.Equal(4, CInt(Db("SELECT COUNT(*) FROM tblES WHERE Folio IN (@p0, @p1) AND isfacturado = 1", uno, otro)))
            Finally
                Console.WriteLine(String.Join(" | ", ui.Messages))
                p.Close()
            End Try
        End Using
    End Sub
    <Fact>
    Public Sub SupplierExitIsOverdueAfterItsReturnDate()
        Dim d = Preparar()
        ' A second exit type that only sets Proveedor to 1. The folio registered with it carries a
        ' return date.
        Dim proveedor = Ins("INSERT INTO tblTipoSalida (TipoSalida, CambiaUN, Factura, Deshabilita, Proveedor, CambiaUbi) VALUES (@p0, 0, 0, 0, 1, 0)", "PROVEEDOR " & d.S)
        Dim p = Sesion.Entrar()
        Using ui As New Ui
            Try
                p.cates.PerformClick()
                Dim m = Forms.frmMovimientos
                m.txtTag.Text = d.Tags(0)
                m.cmdAgregar.PerformClick()
                m.cboUNE.SelectedValue = d.Une
                m.cboTipoSalida.SelectedValue = proveedor
                ' The return date is yesterday, so the exit is already overdue when it is queried.
                m.dtpRegreso.Value = Today.AddDays(-1)
                m.tsbGuardar.PerformClick()
                m.Close()
                ' Asset 0 is new and used only here with this type, so the query returns a single
                ' folio.
                Dim folio = CInt(Db("SELECT Folio FROM tblES WHERE idBien = @p0 AND idTipoSalida = @p1", d.Ids(0), proveedor))

                p.tsbSalidasProv.PerformClick()
                Dim f = Forms.frmFoliosProv
                Assert.Contains(folio.ToString, f.txtFolios.Items.Cast(Of String))
                f.TextBox1.Text = folio.ToString
                f.Button1.PerformClick()
                ' The overdue folio's first row must be painted red.
                Assert.Equal(Drawing.Color.Red, f.DataGridView1.Rows(0).DefaultCellStyle.BackColor)
                f.Close()
            Finally
                Console.WriteLine(String.Join(" | ", ui.Messages))
                p.Close()
            End Try
        End Using
    End Sub
    <Fact>
    Public Sub PermittedUnitsWidenTheFolioQuery()
        Dim d = Preparar()
        Dim f = Folio(d)
        Dim p = Sesion.Entrar()
        Using ui As New Ui
            Try
                ' The query screen is opened fresh on each call and searched by entry with the
                ' folio's number. The call returns whether the folio appears.
                Dim porEntrada = Function() As Boolean
                                     p.ToolStripMenuItem16.PerformClick()
                                     Dim c = Forms.frmFolios
                                     c.radioentrada.Checked = True
                                     c.TextBox1.Text = f.ToString
                                     c.Button8.PerformClick()
                                     Dim hay = c.DataGridView1.Rows.Cast(Of DataGridViewRow).Any(Function(r) Convert.ToString(r.Cells("Folio").Value) = f.ToString)
                                     c.Close()
                                     Return hay
                                 End Function
                ' Before any units are permitted, the entry search must not find the folio.
                Assert.False(porEntrada())
                p.UnidadesDeNEgocioPermitidasToolStripMenuItem.PerformClick()
                Dim u = Forms.frmUNS
                ' Ticks the permitted-unit rows named UNIDAD PRINCIPAL and this run's receiving
                ' unit, then saves them.
                For Each r In u.DataGridView1.Rows.Cast(Of DataGridViewRow).Where(Function(x) {"UNIDAD PRINCIPAL", "UNIDAD RECEPTORA " & d.S}.Contains(Convert.ToString(x.Cells("NombreUN").Value)))
                    r.Cells(0).Value = True
                Next
                u.tsbModificar.PerformClick()
                Assert.True(porEntrada())
            Finally
                Console.WriteLine(String.Join(" | ", ui.Messages))
                p.Close()
            End Try
        End Using
    End Sub
    ''' <summary>todas stores the units the user signs in to (two after Preparar) as one filter the unit queries can use.</summary>
    <Fact>
    Public Sub AllSignInUnitsBecomeOnePermissionFilter()
        ' Preparar gives official 1 a sign-in user on the receiving unit, in addition to the users
        ' it already has.
        Preparar()
        Sesion.Entrar().Close()
        ' The current filter is kept so it can be written back before asserting. A failing
        ' assertion then still leaves the column as it was.
        Dim antes = Db("SELECT unpermiso FROM tblFuncionarios WHERE funId = 1")
        Forms.frmFolios.todas("")
        Dim filtro = CStr(Db("SELECT unpermiso FROM tblFuncionarios WHERE funId = 1"))
        Db("UPDATE tblFuncionarios SET unpermiso = @p0 WHERE funId = 1", antes)
        ' The filter is appended to a count over tblUnidadNegocio. It must select as many units as
        ' official 1's users have distinct sign-in units.
        Assert.Equal(Db("SELECT COUNT(DISTINCT idUnidadNegocio) FROM tblUsuarios WHERE usuIdFunc = 1"), Db("SELECT COUNT(*) FROM tblUnidadNegocio " & filtro))
    End Sub
    <Fact>
    Public Sub SignedFolioUploadIsKeptWithTheFolio()
        Dim d = Preparar()
        Dim f = Folio(d)
        Dim pdf = IO.Path.Combine(IO.Path.GetTempPath(), "firmado" & d.S & ".pdf")
        ' Writes a small file that starts with a PDF header and names the folio. Its exact bytes
        ' are later compared with the stored upload.
        My.Computer.FileSystem.WriteAllBytes(pdf, Text.Encoding.ASCII.GetBytes("%PDF-1.4 folio " & f), False)
        Dim p = Sesion.Entrar()
        Using ui As New Ui
            Try
                p.ToolStripMenuItem16.PerformClick()
                Dim c = Forms.frmFolios
                c.TextBox1.Text = f.ToString
                c.Button8.PerformClick()
                ' Selecting a cell of the folio's row decides which folio the upload belongs to.
                c.DataGridView1.CurrentCell = c.DataGridView1.Rows(0).Cells(1)
                ' The first queued step looks for the open-file dialog by its type name and
                ' returns False when none is open yet. When it finds one, it types the path into
                ' the editable combo and presses Open.
                ui.Then_(Function()
                             Dim dlg = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(x) x.GetType.Name = "DialogForm")
                             If dlg Is Nothing Then Return False
                             Controles(dlg).OfType(Of ComboBox).First(Function(x) x.DropDownStyle = ComboBoxStyle.DropDown).Text = pdf
                             Controles(dlg).OfType(Of Button).First(Function(b) b.Text = "Open").PerformClick()
                             Return True
                         End Function)
                ui.Then_(Function()
                             ' a dialog the step could not fill is closed, so the test ends
                             For Each dlg In Application.OpenForms.Cast(Of Form).Where(Function(x) x.GetType.Name = "DialogForm").ToList()
                                 dlg.DialogResult = DialogResult.Cancel
                             Next
                             Return True
                         End Function)
                ' The upload button opens the dialog that the queued steps handle.
                c.ToolStripButton3.PerformClick()
                c.Close()
                ' The stored bytes, keyed by the folio number with extension pdf, must equal the
                ' file's bytes exactly.
                Assert.Equal(My.Computer.FileSystem.ReadAllBytes(pdf), CType(Db("SELECT archivo FROM tblrepofolios WHERE idrepofolios = @p0 AND extension = 'pdf'", f), Byte()))
            Finally
                Console.WriteLine(String.Join(" | ", ui.Messages))
                p.Close()
                ' The temporary file is deleted whether or not the test passes.
                My.Computer.FileSystem.DeleteFile(pdf)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Flattens a control tree depth first: each child is followed by all of its own descendants.
    ''' This lets the dialog's combo and button be found however deeply they are nested.
    ''' </summary>
    Private Shared Function Controles(c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control).SelectMany(Function(h) {h}.Concat(Controles(h)))
    End Function
End Class
