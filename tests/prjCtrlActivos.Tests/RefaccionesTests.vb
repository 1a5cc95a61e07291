Imports System.Data.SqlClient

''' <summary>
''' Refacciones: stock by line and key, modifying a part, requests, stock-takes and reports,
''' each opened from the main window's Refacciones menu.
''' </summary>
Public Class RefaccionesTests
    Implements IDisposable
    ''' <summary>
    ''' Random eight-character upper-case hex suffix taken from a GUID, for example "3F9A0C1B".
    ''' Every key, tag, line, motive and name the tests create ends in it, so a test finds its own
    ''' rows among others in the shared database. xUnit builds a new instance of the class for each
    ''' test, so each test gets a fresh suffix.
    ''' </summary>
    Private ReadOnly u As String = Guid.NewGuid().ToString("N").Substring(0, 8).ToUpper()

    ''' <summary>A part of key K{u}{n} in line L{u}, tag T{u}{n}, in stock; returns its id.</summary>
    Private Function Parte(n As String, Optional serie As String = "1") As Integer
        ' One batch inserts an aisle and then a position. SCOPE_IDENTITY() returns the aisle id
        ' from that same batch, which links the position to it. OUTPUT hands back the position id,
        ' and the part uses it as idalmacen. Both rows are named P{u}, so two calls in one test
        ' make two positions with the same name.
        Dim idpos = Db("INSERT INTO tblPasillos (nombre_pasillo) VALUES (@p0); INSERT INTO tblPosiciones (nombre, idpasillo) OUTPUT inserted.idposiciones VALUES (@p0, SCOPE_IDENTITY())", "P" & u)
        ' Each call adds its own 'BUENO' condition row rather than looking one up, so the part's
        ' idcondicion always points at an existing row.
        Dim idcon = Db("INSERT INTO tblCondiciones (nombre_condicion) OUTPUT inserted.idcondiciones VALUES ('BUENO')")
        ' The catalogue row carries the key, line and description that the search screens match
        ' on. The serie argument lands in llevaserie; the lot test passes "0" here.
        Dim idrel = Db("INSERT INTO tblrelacion (clave, linea, descripcion, marca, modelo, llevaserie, modelo_terminal) OUTPUT inserted.idrelacion VALUES (@p0, @p1, @p2, 'MARCA', 'MOD', @p3, 'TERM')", "K" & u & n, "L" & u, "D" & u & n, serie)
        ' The part starts with quantity 1, estado_ref 0 and serie S{u}{n}. The tests later expect
        ' estado_ref to become 11 when requested, 5 when pre-assigned, 6 after an exit, 10 after a
        ' write-off, and back to 0 when released.
        Return CInt(Db("INSERT INTO tblRefacciones (no_inventario, serie, cantidad, idalmacen, idcondicion, idrel, estado_ref, fecha_entrada, estado) OUTPUT inserted.idrefacciones VALUES (@p0, @p1, 1, @p2, @p3, @p4, 0, GETDATE(), '')", "T" & u & n, "S" & u & n, idpos, idcon, idrel))
    End Function

    ''' <summary>Closes the windows a test left open, the main one too.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        ' ToList takes a snapshot first, because closing a form removes it from OpenForms while
        ' the loop is still walking the list. Closing the main window too means the next Principal
        ' call finds it hidden and signs in again.
        For Each f In Application.OpenForms.Cast(Of Form)().ToList()
            f.Close()
        Next
    End Sub

    ''' <summary>Opens the stock list of line L{u} through Búsqueda por líneas.</summary>
    Private Function Lista() As frmRefacciones
        ' The line filter lists only line L{u}, which this test alone uses. That is why callers
        ' can treat Rows(0) of the returned grid as their own single part.
        Principal().BúsquedaPorLineasToolStripMenuItem.PerformClick()
        Forms.frmFiltro.txtSociedad.SelectedItem = "L" & u
        Forms.frmFiltro.cmdBusquedaNext.PerformClick()
        Return Forms.frmRefacciones
    End Function

    ''' <summary>The main window, signed in on first use in a test.</summary>
    Private Shared Function Principal() As frmPrincipalEx
        ' Visibility of the main form decides whether Entrar runs. After Dispose has closed every
        ' window, the first call in a test goes through Entrar again.
        Return If(Forms.frmPrincipalEx.Visible, Forms.frmPrincipalEx, Entrar())
    End Function

    ''' <summary>
    ''' Gathers one column's values as strings from every row except the grid's new-row placeholder.
    ''' Every other row must hold a value in that column, because ToString is called on each cell
    ''' value. The result is compared with Assert.Equal or Contains.
    ''' </summary>
    Private Shared Function Columna(g As DataGridView, col As String) As List(Of String)
        Return g.Rows.Cast(Of DataGridViewRow)().Where(Function(r) Not r.IsNewRow).Select(Function(r) CStr(r.Cells(col).Value.ToString())).ToList()
    End Function

    ''' <summary>Component C{u} needs two parts: K{u}A, in stock, and K{u}B, with none; destination D{u}.</summary>
    Private Function Componente() As Integer
        ' Part A is created with stock, but key B gets only a catalogue row and no tblRefacciones
        ' row. Key B therefore has nothing in stock until a test calls Parte("B").
        Dim id = Parte("A")
        Db("INSERT INTO tblrelacion (clave, linea, descripcion, marca, modelo, llevaserie) VALUES (@p0, @p1, @p2, 'MARCA', 'MOD', '1')", "K" & u & "B", "L" & u, "D" & u & "B")
        ' The tblbmc row ties both keys to component C{u} and subcomponent S{u}, which are the
        ' values Solicitar picks in its combos.
        Db("INSERT INTO tblbmc (clave1, clave2, clavecom, clavesub, componente, subcomponente) VALUES (@p0, @p1, @p2, @p3, @p4, 'N/A')", "K" & u & "A", "K" & u & "B", "C" & u, "S" & u, "COMP" & u)
        Db("INSERT INTO tblorigenes (nombre_origen) VALUES (@p0)", "D" & u)
        Return id
    End Function

    ''' <summary>
    ''' Fills the request form with this test's component, subcomponent, destination and motive,
    ''' then submits it with tsbNavNext. The motive M{u} is what the assertions later use to find
    ''' the request rows in tblSolicitudes_Ref.
    ''' </summary>
    Private Function Solicitar() As frmSolicitar
        Principal().btn314.PerformClick()
        Dim f = Forms.frmSolicitar
        f.txtclave.SelectedValue = "C" & u
        f.txtsubclave.SelectedValue = "S" & u
        f.txtdestino.Text = "D" & u
        f.txtestado.SelectedIndex = 0
        f.txtmotivo.Text = "M" & u
        f.tsbNavNext.PerformClick()
        Return f
    End Function

    ''' <summary>
    ''' Raises events that have no public trigger, such as a cell double-click or a key press, by
    ''' calling the control's protected On… method through reflection. If the name is not found,
    ''' GetMethod returns Nothing and the Invoke call throws.
    ''' </summary>
    Private Shared Sub Protegido(c As Control, metodo As String, e As EventArgs)
        c.GetType().GetMethod(metodo, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, {e})
    End Sub

    ''' <summary>A workbook with one sheet per name and its rows (header first), saved by the Excel stand-in.</summary>
    Private Function Libro(ParamArray hojas() As Object) As String
        ' The arguments alternate between a sheet name and that sheet's rows, each row being an
        ' array of cell values. So the loop steps by 2: h=0 is the first sheet and h=2 the second.
        Dim wb = New Microsoft.Office.Interop.Excel.Application().Workbooks.Add()
        For h = 0 To hojas.Length - 1 Step 2
            ' The first sheet reuses the workbook's default sheet. Later sheets are added after
            ' the last one, so the sheet order follows the argument order.
            Dim ws = If(h = 0, wb.Worksheets(1), wb.Worksheets.Add(After:=wb.Worksheets(wb.Worksheets.Count)))
            ws.Name = hojas(h)
            For r = 0 To hojas(h + 1).Length - 1
                For c = 0 To hojas(h + 1)(r).Length - 1
                    ' Excel cells are 1-based, so row r and column c of the array go to cell (r+1,
                    ' c+1). The header row lands on row 1.
                    ws.Cells(r + 1, c + 1) = hojas(h + 1)(r)(c)
                Next
            Next
        Next
        ' The file name is the test's suffix, so a second Libro call in the same test would save
        ' to the same path.
        Dim ruta = IO.Path.Combine(IO.Path.GetTempPath(), u & ".xlsx")
        wb.SaveAs(ruta)
        Return ruta
    End Function

    ''' <summary>
    ''' Makes current the first row whose column text equals valor, with the current cell placed in
    ''' that column. First throws if no row matches, which stops the test at that point. Numbers
    ''' must be passed as text, because the comparison is on strings.
    ''' </summary>
    Private Shared Sub Fila(g As DataGridView, col As String, valor As String)
        g.CurrentCell = g.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(col).Value.ToString()) = valor).Cells(col)
    End Sub

    ''' <summary>Today's entry of the part by guide G{u}; returns the detail's id.</summary>
    Private Function Entrada(id As Integer) As Object
        ' Creates a delivery company, an origin and an open entry with guide G{u}, all stamped
        ' today. The returned detail links the part to that entry with motive 'ORDEN' and
        ' condition 'BUENO'.
        Dim emp = Db("INSERT INTO tblEmpresas_entrega (nombre_empresa_entrega) OUTPUT inserted.idEmpresas_entrega VALUES (@p0)", "E" & u)
        Dim ori = Db("INSERT INTO tblorigenes (nombre_origen) OUTPUT inserted.idorigenes VALUES (@p0)", "O" & u)
        Dim ent = Db("INSERT INTO tblnuevaentrada (guia, idempresa, idorigen, fecha, fecha_apertura, estado) OUTPUT inserted.idnuevaentrada VALUES (@p0, @p1, @p2, GETDATE(), GETDATE(), 1)", "G" & u, emp, ori)
        ' The detail id is returned untyped, straight from Db. The reports test converts it with
        ' ToString to find the row in the grid.
        Return Db("INSERT INTO tbldetalles_guia (idref, identrada, guia, cantidad, fecha, motivo_entrada, Condicion_Entrada) OUTPUT inserted.iddetalles_guia VALUES (@p0, @p1, @p2, 1, GETDATE(), 'ORDEN', 'BUENO')", id, ent, "G" & u)
    End Function

    Private Shared Sub CondicionBaja()
        ' Inserts the 'BAJA' condition only when it is missing, so repeated calls across tests
        ' keep a single row. The assertions then join on that name.
        Db("IF NOT EXISTS (SELECT 1 FROM tblCondiciones WHERE nombre_condicion = 'BAJA') INSERT INTO tblCondiciones (nombre_condicion) VALUES ('BAJA')")
    End Sub

    <Fact>
    Public Sub BusquedaPorLineaListaLasPartesDeLaLinea()
        Parte("A")
        ' The line holds only the part created here, so its tag must appear in the tag column.
        Assert.Contains("T" & u & "A", Columna(Lista().Grid, "No_inventario"))
    End Sub

    <Fact>
    Public Sub BusquedaPorClaveFiltraElListadoCompleto()
        Parte("B")
        Parte("C")
        Using ui As New Ui
            Principal().BúsquedaPorLineasToolStripMenuItem.PerformClick()
            ' This button opens the full list instead of a single line. The key filter that
            ' follows is what narrows it down.
            Forms.frmFiltro.Button1.PerformClick()
            Dim r = Forms.frmRefacciones
            r.cboFiltroColumna.Text = "clave"
            r.txtBusqueda.Text = "K" & u & "C"
            r.cmdBusquedaNext.PerformClick()
            ' Equal against a one-element array requires that exactly one row is left: part C.
            ' Part B's key K{u}B does not match the search text K{u}C.
            Assert.Equal({"T" & u & "C"}, Columna(r.Grid, "No_inventario"))
        End Using
    End Sub

    <Fact>
    Public Sub ModificarDejaElCambioPendienteEnElLog()
        Dim id = Parte("M")
        Using ui As New Ui
            Dim r = Lista()
            ' Row 0 is this test's part, because line L{u} holds only one part.
            r.Grid.CurrentCell = r.Grid.Rows(0).Cells("clave")
            r.tsbModificar.PerformClick()
            r.txtobservaciones.Text = "GOLPEADA"
            r.tsbGuardar.PerformClick()
            ' Saving the edit is checked through the change log. The new observation must sit
            ' there with aplicada = 0, meaning the change is still pending.
            Assert.Equal("GOLPEADA", Db("SELECT dato_nuevo FROM tblLogRefacciones WHERE idrefaccion = @p0 AND cambio = 'Observaciones' AND aplicada = 0", id))
        End Using
    End Sub

    <Fact>
    Public Sub DobleClicAbreModificarRefaccionQueAplicaYRegistra()
        Dim id = Parte("N")
        ' The observation is set before the form opens, so the test can check at the end that it
        ' is still there.
        Db("UPDATE tblRefacciones SET Observaciones = @p1 WHERE idrefacciones = @p0", id, "ENTRADA " & u)
        Dim pos = Db("SELECT idalmacen FROM tblRefacciones WHERE idrefacciones = @p0", id)
        Using ui As New Ui
            Dim r = Lista()
            r.Grid.CurrentCell = r.Grid.Rows(0).Cells("clave")
            ' Cell (column 2, row 0) stands for a double-click on the first row. That opens the
            ' modify form for the part in that row.
            Protegido(r.Grid, "OnCellDoubleClick", New DataGridViewCellEventArgs(2, 0))
            Dim f = Forms.frmModificarRefaccion
            Assert.Equal("T" & u & "N", f.txtTag1.Text)
            f.txtSerie1.Text = "NUEVA" & u
            f.txtObservaciones1.Text = "rayada " & u
            f.tsbGuardar.PerformClick()
            Assert.Equal("NUEVA" & u, Db("SELECT serie FROM tblRefacciones WHERE idrefacciones = @p0", id))
            Protegido(r.Grid, "OnCellDoubleClick", New DataGridViewCellEventArgs(2, 0))
            ' The second double-click reopens the form. The observation typed in lower case comes
            ' back upper case.
            Assert.Equal("RAYADA " & u, Forms.frmModificarRefaccion.txtObservaciones1.Text)
            Forms.frmModificarRefaccion.Close()
            ' After the serie was saved, the part's own Observaciones and position are checked to
            ' be unchanged. The log must still hold the previous serie S{u}N.
            Assert.Equal("ENTRADA " & u, Db("SELECT Observaciones FROM tblRefacciones WHERE idrefacciones = @p0", id))
            Assert.Equal(pos, Db("SELECT idalmacen FROM tblRefacciones WHERE idrefacciones = @p0", id))
            Assert.Equal("S" & u & "N", Db("SELECT dato_anterior FROM tblLogRefacciones WHERE idrefaccion = @p0 AND cambio = 'Serie'", id))
            Assert.Empty(ui.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub SolicitudDeDosPartesSurteUnaYDejaLaOtraSinStock()
        Dim id = Componente()
        Using ui As New Ui
            Solicitar()
            ' One message is expected per part of the component, so the same text appears twice.
            Assert.Equal({"Solicitud elaborada de: C" & u, "Solicitud elaborada de: C" & u}, ui.Messages)
        End Using
        ' Part 1 (cual = 1) had stock. Its request row is fulfilled (estado 1) with part A
        ' recommended, and A is marked 11.
        Assert.Equal(id, Db("SELECT idRef_recomendada FROM tblSolicitudes_Ref WHERE motivo = @p0 AND cual = 1 AND estado = 1", "M" & u))
        Assert.Equal(11, Db("SELECT estado_ref FROM tblRefacciones WHERE idrefacciones = @p0", id))
        ' Part 2 had no stock, so its row stays at estado 0 with -1 in place of a recommended
        ' part.
        Assert.Equal(-1, Db("SELECT idRef_recomendada FROM tblSolicitudes_Ref WHERE motivo = @p0 AND cual = 2 AND estado = 0", "M" & u))
    End Sub

    <Fact>
    Public Sub SolicitudConClavesQueEmpiezanConDiagonalSurteLaSegundaParte()
        Componente()
        ' clave2 now starts with a backslash, so the request must still match key K{u}B.
        Db("UPDATE tblbmc SET clave2 = @p1 WHERE clavecom = @p0", "C" & u, "\K" & u & "B")
        ' A second catalogue row with key K{u}B is created here, and the stocked part B hangs from
        ' it.
        Dim idb = Parte("B")
        Using ui As New Ui
            Solicitar()
        End Using
        Assert.Equal(idb, Db("SELECT idRef_recomendada FROM tblSolicitudes_Ref WHERE motivo = @p0 AND cual = 2 AND estado = 1", "M" & u))
    End Sub

    <Fact>
    Public Sub ReintentoDeUnaOrdenSurteUnaVezLaMaquinaFueraDeServicio()
        Componente()
        ' A second part with tag T{u}A exists alongside Componente's, so two parts could satisfy
        ' the order.
        Parte("A")
        ' Inserts an order as a retry would find it: part 1 not yet supplied, recommendation -1,
        ' machine out of service. The destination id comes from the origin D{u} that Componente
        ' created.
        Db("INSERT INTO tblSolicitudes_Ref (motivo, idDestino, estado, idRef_recomendada, estado_maquina, clave1, clave2, cual, cant) SELECT @p0, idorigenes, 0, -1, 'FUERA DE SERVICIO', @p1, @p2, 1, 1 FROM tblorigenes WHERE nombre_origen = @p3", "M" & u, "C" & u, "S" & u, "D" & u)
        Principal()
        ' Principal signs in first. validaUno2 is then called directly with the motive instead of
        ' going through the screen.
        Forms.frmSolicitar.validaUno2("M" & u)
        ' Out of the two parts tagged T{u}A, exactly one must end up requested (11), so the retry
        ' supplies only once.
        Assert.Equal(1, Db("SELECT COUNT(*) FROM tblRefacciones WHERE no_inventario = @p0 AND estado_ref = 11", "T" & u & "A"))
    End Sub

    <Fact>
    Public Sub SinStockSeAsignaCuandoLlegaLaParteYSeSurte()
        Componente()
        Using ui As New Ui
            Solicitar()
            ' Part B arrives after the request was made without stock for it.
            Dim idb = Parte("B")
            Principal().btn307.PerformClick()
            Dim a = Forms.frmAtenderSolicitud
            Assert.Contains("D" & u & "B", Columna(a.DataGridView1, "descripcion"))
            ' This button fills pending lines from stock. B's description must leave the list, and
            ' its request row must become fulfilled with B recommended.
            a.ToolStripButton1.PerformClick()
            Assert.DoesNotContain("D" & u & "B", Columna(a.DataGridView1, "descripcion"))
            Assert.Equal(idb, Db("SELECT idRef_recomendada FROM tblSolicitudes_Ref WHERE motivo = @p0 AND cual = 2 AND estado = 1", "M" & u))
            Principal().btn308.PerformClick()
            Dim s = Forms.frmpreasignar
            For Each r As DataGridViewRow In s.Grid.Rows
                ' Selects only this test's order rows before confirming them. Other orders in the
                ' shared database may be listed too.
                r.Selected = CStr(r.Cells("Orden").Value) = "M" & u
            Next
            s.tsbNuevo.PerformClick()
            ' Confirming moves both request rows to estado 2, and the arrived part B to estado_ref
            ' 5.
            Assert.Equal(2, Db("SELECT COUNT(*) FROM tblSolicitudes_Ref WHERE motivo = @p0 AND estado = 2", "M" & u))
            Assert.Equal(5, Db("SELECT estado_ref FROM tblRefacciones WHERE idrefacciones = @p0", idb))
        End Using
    End Sub

    <Fact>
    Public Sub LiberarTrasConfirmarLaUltimaFilaNoReiniciaLaSolicitud()
        Dim id = Componente()
        Using ui As New Ui
            Solicitar()
            ui.Messages.Clear()
            ' Sets back to 0 every other test's fulfilled request. This leaves only M{u} to
            ' confirm, so the grid is empty after the confirmation.
            Db("UPDATE tblSolicitudes_Ref SET estado = 0 WHERE estado = 1 AND motivo <> @p0", "M" & u)
            Principal().btn308.PerformClick()
            Dim s = Forms.frmpreasignar
            Fila(s.Grid, "Orden", "M" & u)
            s.Grid.Rows(0).Selected = True
            s.tsbNuevo.PerformClick()
            Assert.Empty(Columna(s.Grid, "Orden"))
            ' Release is pressed with no row left, so it only asks for a new selection. The
            ' request stays at estado 2 and the part stays at 5.
            s.ToolStripButton3.PerformClick()
            Assert.Equal({"Seleccione el dato de la lista nuevamente"}, ui.Messages)
        End Using
        Assert.Equal(id, Db("SELECT idRef_recomendada FROM tblSolicitudes_Ref WHERE motivo = @p0 AND cual = 1 AND estado = 2", "M" & u))
        Assert.Equal(5, Db("SELECT estado_ref FROM tblRefacciones WHERE idrefacciones = @p0", id))
    End Sub

    <Fact>
    Public Sub CancelarUnaSolicitudAsignadaDevuelveLaParteAlAlmacen()
        Dim id = Componente()
        Using ui As New Ui
            Dim f = Solicitar()
            f.TabControl1.SelectedIndex = 1
            ' The tab is selected both by index and by the page that holds DataGridView2, before
            ' the folio search runs.
            f.TabControl1.SelectedTab = CType(f.DataGridView2.Parent, TabPage)
            f.txtbfolio.Text = "M" & u
            f.cmdBusquedaNext.PerformClick()
            ' The part supplied by the request is the row in state ASIGNADA, and that is the row
            ' being cancelled.
            Fila(f.DataGridView2, "Estado", "ASIGNADA")
            f.btncancelar.PerformClick()
            Forms.frmcancelsolicitud.txtguia.Text = "YA NO SE NECESITA"
            Forms.frmcancelsolicitud.tsbNuevo.PerformClick()
            Assert.Contains("Solicitud cancelada", ui.Messages)
            Assert.Contains("CANCELADA", Columna(f.DataGridView2, "Estado"))
        End Using
        ' Cancelling sets the request's part-1 row to -1 and returns part A to estado_ref 0.
        Assert.Equal(-1, Db("SELECT estado FROM tblSolicitudes_Ref WHERE motivo = @p0 AND cual = 1", "M" & u))
        Assert.Equal(0, Db("SELECT estado_ref FROM tblRefacciones WHERE idrefacciones = @p0", id))
    End Sub

    <Fact>
    Public Sub CambiarLaParteAsignadaLiberaLaAnteriorYRegistraElCambio()
        Dim id = Componente()
        ' Copies part A's position, condition and catalogue row into an available part tagged
        ' T{u}Z. That gives a second part with the same key to switch to.
        Dim otra = CInt(Db("INSERT INTO tblRefacciones (no_inventario, cantidad, idalmacen, idcondicion, idrel, estado_ref, fecha_entrada) OUTPUT inserted.idrefacciones SELECT @p0, 1, idalmacen, idcondicion, idrel, 0, GETDATE() FROM tblRefacciones WHERE idrefacciones = @p1", "T" & u & "Z", id))
        Using ui As New Ui
            Solicitar()
            Principal().btn308.PerformClick()
            Dim s = Forms.frmpreasignar
            Fila(s.Grid, "Orden", "M" & u)
            ' This button opens the change form for the current order row. The new part and a
            ' reason are chosen there.
            s.ToolStripButton1.PerformClick()
            Dim c = Forms.frmcambiarsolicitud
            Fila(c.DataGridView1, "no_inventario", "T" & u & "Z")
            c.txtguia.Text = "DAÑADA"
            c.tsbNuevo.PerformClick()
            Assert.Contains("Cambio realizado", ui.Messages)
            ' Once the change is made, the pre-assignment grid shows the new tag.
            Assert.Contains("T" & u & "Z", Columna(s.Grid, "no_inventario"))
        End Using
        ' The old part goes back to 0, the new one becomes 11, and tblcambiosol records old to new
        ' under the reason given.
        Assert.Equal(0, Db("SELECT estado_ref FROM tblRefacciones WHERE idrefacciones = @p0", id))
        Assert.Equal(11, Db("SELECT estado_ref FROM tblRefacciones WHERE idrefacciones = @p0", otra))
        Assert.Equal(otra, Db("SELECT idrefnew FROM tblcambiosol WHERE idrefant = @p0 AND motivo_cambio = 'DAÑADA'", id))
    End Sub

    <Fact>
    Public Sub AtenderUnaSolicitudSinStockAsignaLasPartesYPreparaElCorreo()
        Componente()
        Using ui As New Ui
            Solicitar()
            Dim idb = Parte("B")
            Principal().btn307.PerformClick()
            Dim a = Forms.frmAtenderSolicitud
            Fila(a.DataGridView1, "descripcion", "D" & u & "B")
            ' Selects the missing part and processes it with tsbNuevo, then Button1 finishes the
            ' process. The finish fills the mail form with the tag and the subject checked below.
            a.tsbNuevo.PerformClick()
            a.Button1.PerformClick()
            Assert.Contains("Proceso finalizado", ui.Messages)
            Assert.Contains("T" & u & "B", Forms.frmmail_refacciones.txtmensaje.Text)
            Assert.Equal("Refacciones listas para envio", Forms.frmmail_refacciones.txtasunto.Text)
            Assert.Equal(idb, Db("SELECT idRef_recomendada FROM tblSolicitudes_Ref WHERE motivo = @p0 AND cual = 2 AND estado = 1", "M" & u))
            Assert.Equal(5, Db("SELECT estado_ref FROM tblRefacciones WHERE idrefacciones = @p0", idb))
        End Using
    End Sub

    <Fact>
    Public Sub ConfirmarCantidadMueveParteDelLoteAlAlmacenSecundario()
        ' Tops up tblCondiciones to at least six rows with 'NUEVO' before the part's condition is
        ' set to id 2.
        While CInt(Db("SELECT COUNT(*) FROM tblCondiciones")) < 6
            Db("INSERT INTO tblCondiciones (nombre_condicion) VALUES ('NUEVO')")
        End While
        ' serie "0" lands in llevaserie, so the part is handled by lot.
        Dim id = Parte("L", serie:="0")
        Db("UPDATE tblRefacciones SET idcondicion = 2, disponible = 1 WHERE idrefacciones = @p0", id)
        ' A copy with the same tag, relation and condition makes a lot of two available units.
        ' That is why the quantity form proposes 2.
        Db("INSERT INTO tblRefacciones (no_inventario, serie, cantidad, idalmacen, idcondicion, idrel, estado_ref, disponible) SELECT no_inventario, serie, 1, idalmacen, 2, idrel, 0, 1 FROM tblRefacciones WHERE idrefacciones = @p0", id)
        Dim sec = Db("INSERT INTO tblPosiciones (nombre) OUTPUT inserted.idposiciones VALUES (@p0)", "SEC" & u)
        Using ui As New Ui
            Principal().ToolStripMenuItem40.PerformClick()
            Dim x = Forms.frmControlXLote
            x.ComboBox1.SelectedItem = "Disponibles"
            x.DataGridView1.ClearSelection()
            ' ClearSelection first, so that only this test's lot row (key K{u}L) is selected when
            ' ToolStripButton1 opens the quantity form.
            x.DataGridView1.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells("clave").Value.ToString()) = "K" & u & "L").Selected = True
            x.ToolStripButton1.PerformClick()
            Dim c = Ui.Find(Of frmConfirmarCantidad)()
            Assert.Equal(2D, c.nudCantidad.Value)
            c.cbAlmacen.SelectedValue = sec
            ' Moving 1 of 2 to position SEC{u} must leave exactly one row of the tag at disponible
            ' 0 with alm_secundario set to that position.
            c.nudCantidad.Value = 1
            c.btnAceptar.PerformClick()
            Assert.Contains("Refacciones movidas: 1", ui.Messages)
        End Using
        Assert.Equal(1, Db("SELECT COUNT(*) FROM tblRefacciones WHERE no_inventario = @p0 AND disponible = 0 AND alm_secundario = @p1", "T" & u & "L", sec))
    End Sub

    <Fact>
    Public Sub NuevoInventarioRegistraElMotivoYSuTotal()
        Using ui As New Ui
            Principal().ToolStripMenuItem33.PerformClick()
            Dim f = Forms.frmNuevoInv
            f.tsbNuevo.PerformClick()
            ' The name is typed in lower case and is expected back in upper case, both in the grid
            ' and in the message check.
            f.txtNombre.Text = "conteo " & u
            f.tsbGuardar.PerformClick()
            Assert.Contains("Datos insertados correctamente!", ui.Messages)
            Assert.Contains("CONTEO " & u, Columna(f.Grid, "motivo"))
        End Using
    End Sub

    <Fact>
    Public Sub ModificarElMotivoDeUnInventarioConservaSuLimite()
        ' MIN(funId) takes an existing user for the header. The limit is set directly, then
        ' compared after the rename by its date part only.
        Db("INSERT INTO tblrefCabInv (motivo, limite, creado, usuario, totalRefacciones) SELECT @p0, @p1, GETDATE(), MIN(funId), 0 FROM tblFuncionarios", "M" & u, New Date(2030, 1, 15))
        Using ui As New Ui
            Principal().ToolStripMenuItem33.PerformClick()
            Dim f = Forms.frmNuevoInv
            Fila(f.Grid, "motivo", "M" & u)
            f.tsbModificar.PerformClick()
            f.txtNombre.Text = "N" & u
            f.tsbGuardar.PerformClick()
        End Using
        Assert.Equal(New Date(2030, 1, 15), CDate(Db("SELECT limite FROM tblrefCabInv WHERE motivo = @p0", "N" & u)).Date)
    End Sub

    <Fact>
    Public Sub InventarioSeCreaUnaVezYSeAjustaUnaDeSusPartes()
        Dim id = Parte("I")
        Dim otra = Parte("J")
        Entrada(otra)
        CondicionBaja()
        ' Creates the export folder if needed, then deletes earlier Inventario_NORTE* files, so a
        ' file left from a previous run does not carry over.
        My.Computer.FileSystem.CreateDirectory("C:/ControlActivos")
        For Each f In My.Computer.FileSystem.GetFiles("C:/ControlActivos", FileIO.SearchOption.SearchTopLevelOnly, "Inventario_NORTE*") : My.Computer.FileSystem.DeleteFile(f) : Next
        Using ui As New Ui
            Principal().ToolStripMenuItem31.PerformClick()
            Dim f = Forms.frmInventories
            ' Two inventories are created in a row, both covering all parts. Only the second one
            ' may be refused, so exactly one message is expected: the first succeeds without any.
            For Each descripcion In {"NORTE 1", "SUR"}
                f.tsbNuevo.PerformClick()
                Dim c = Ui.Find(Of frmCrearInventario)()
                c.txtDescripcion.Text = descripcion
                c.chkTodos.Checked = True
                c.tsbGuardar.PerformClick()
                c.Close()
            Next
            Assert.Equal({"Ya cuenta con un inventario activo"}, ui.Messages)
            ' The folio of NORTE 1 is read from the database, then made current in the inventory
            ' grid. Its parts are listed in Grid.
            Dim folio = Db("SELECT idDatosInv FROM tblDatosInv WHERE descripcion = 'NORTE 1'").ToString()
            Fila(f.dgvInventarios, "Folio", folio)
            For Each ajuste In {"BAJA", "SALIDA"}
                Fila(f.Grid, "idref", If(ajuste = "BAJA", id, otra).ToString())
                f.tsbAjuste.PerformClick()
                Dim a = Ui.Find(Of frmAjusteInv)()
                If ajuste = "SALIDA" Then a.cboTipoAjuste.SelectedItem = ajuste
                a.txtObservaciones.Text = "NO SE ENCONTRÓ"
                a.txtGuia.Text = "G" & u
                a.tsbNuevo.PerformClick()
            Next
        End Using
        Assert.Equal("NO SE ENCONTRÓ", Db("SELECT detalles_baja FROM tblRefacciones INNER JOIN tblCondiciones ON idcondiciones = idcondicion WHERE idrefacciones = @p0 AND nombre_condicion = 'BAJA'", id))
        Assert.Equal(6, Db("SELECT estado_ref FROM tblRefacciones WHERE idrefacciones = @p0", otra))
        Assert.Equal("G" & u, Db("SELECT guia FROM tblSalidas_salas WHERE idrefa = @p0", otra))
    End Sub

    <Fact>
    Public Sub ReportesListanLosMovimientosDelDiaYSeExportan()
        Dim id = Componente()
        Dim det = Entrada(id)
        My.Computer.FileSystem.CreateDirectory("C:/ControlActivos")
        Using ui As New Ui
            Solicitar()
            ui.Messages.Clear()
            Principal().btn313.PerformClick()
            Dim f = Forms.frmreportesrefa
            ' Runs every report in the combo. No message may appear, meaning none of them reported
            ' an error.
            For Each reporte As String In f.ComboBox1.Items
                f.ComboBox1.Text = reporte
                f.cmdBusquedaNext.PerformClick()
            Next
            Assert.Empty(ui.Messages)
            f.ComboBox1.Text = "SOLICITUDES"
            f.cmdBusquedaNext.PerformClick()
            Assert.Contains("M" & u, Columna(f.Grid, "Orden"))
            ' Exporting writes CONSULTA.xls to the folder created above. Its text must contain the
            ' order motive.
            f.tsbExportarListado.PerformClick()
            Assert.Contains("M" & u, My.Computer.FileSystem.ReadAllText("C:/ControlActivos/CONSULTA.xls"))
            f.ComboBox1.Text = "ENTRADAS"
            f.cmdBusquedaNext.PerformClick()
            ' Selects the entry detail created by Entrada. frmmotivo then replaces its motive, and
            ' the refreshed grid must show the new one.
            Fila(f.Grid, "iddetalles_guia", det.ToString())
            f.btnmotivo.PerformClick()
            Forms.frmmotivo.txtpersona.Text = "GARANTIA " & u
            Forms.frmmotivo.tsbNuevo.PerformClick()
            Assert.Contains("GARANTIA " & u, Columna(f.Grid, "motivo_entrada"))
        End Using
    End Sub

    <Fact>
    Public Sub BuscarEnUnReporteUnValorConApostrofo()
        Using ui As New Ui
            Principal().btn313.PerformClick()
            Dim f = Forms.frmreportesrefa
            f.ComboBox1.Text = "SOLICITUDES"
            f.cmdBusquedaNext.PerformClick()
            f.cboFiltroColumna.Text = "Orden"
            ' A search value containing an apostrophe must just return no rows: the grid must end
            ' up empty.
            f.txtBusqueda.Text = "O'X" & u
            f.Button4.PerformClick()
            Assert.Empty(Columna(f.Grid, "Orden"))
        End Using
    End Sub

    <Fact>
    Public Sub ReportesHistoricosListanSinError()
        Componente()
        Using ui As New Ui
            Solicitar()
            ui.Messages.Clear()
            Principal().ReportesHistórico2023ToolStripMenuItem.PerformClick()
            Dim f = Forms.frmreportesRefaHist
            ' The historical report form is walked the same way as the current one. No message may
            ' appear, and SOLICITUDES must list this test's order.
            For Each reporte As String In f.ComboBox1.Items
                f.ComboBox1.Text = reporte
                f.cmdBusquedaNext.PerformClick()
            Next
            Assert.Empty(ui.Messages)
            f.ComboBox1.Text = "SOLICITUDES"
            f.cmdBusquedaNext.PerformClick()
            Assert.Contains("M" & u, Columna(f.Grid, "Orden"))
        End Using
    End Sub

    <Fact>
    Public Sub AtajosAbrenRefaccionesSolicitudesYSinStock()
        Dim p = Principal()
        For Each tecla In {Keys.R, Keys.A, Keys.P}
            ' Sends Ctrl+R, Ctrl+A and Ctrl+P as KeyDown on the main window's combo. The three
            ' windows must all end up open.
            Protegido(p.comboun, "OnKeyDown", New KeyEventArgs(Keys.Control Or tecla))
        Next
        Assert.True(Forms.frmRefacciones.Visible AndAlso Forms.frmAtenderSolicitud.Visible AndAlso Forms.frmSolicitar.Visible)
    End Sub

    <Fact>
    Public Sub BusquedaEspecificaAgrupaPorPalabrasYDetallaElGrupo()
        Parte("E")
        Using ui As New Ui
            Principal().BúsquedaEspecíficaToolStripMenuItem.PerformClick()
            Dim f = Forms.frmReporteRefa
            ' The search text is the line and the description as two words. The first grouped row
            ' must count one part.
            f.TextBox1.Text = "L" & u & " D" & u & "E"
            f.cmdBusquedaNext.PerformClick()
            Assert.Equal(1, f.Grid.Rows(0).Cells("total").Value)
            ' Button3 shows the group's detail, which must list only key K{u}E.
            f.Button3.PerformClick()
            Assert.Equal({"K" & u & "E"}, Columna(f.Grid, "clave"))
            Assert.Empty(ui.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub HistorialYExportacionDelListado()
        Dim id = Parte("H")
        Entrada(id)
        My.Computer.FileSystem.CreateDirectory("C:/ControlActivos")
        Using ui As New Ui
            Dim r = Lista()
            r.Grid.CurrentCell = r.Grid.Rows(0).Cells("clave")
            ' Opens the part's history, where the entry made by Entrada appears as ENTRADA
            ' GENERAL. The listing is then exported and read back cell by cell.
            r.ToolStripButton1.PerformClick()
            Assert.Contains("ENTRADA GENERAL", Columna(Forms.frmhistrefa.DataGridView1, "TIPO"))
            r.tsbExportarListado.PerformClick()
            Assert.Contains("T" & u & "H", Celdas("C:/ControlActivos/CONSULTA.xls"))
            Assert.Empty(ui.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub RefaccionesEnSalasListaLasSalidasASala()
        Dim id = Parte("R")
        ' A part marked 6 with an assigned request to origin SALA{u} is what the room list shows.
        ' Its exit room must be that origin's name.
        Db("UPDATE tblRefacciones SET estado_ref = 6 WHERE idrefacciones = @p0", id)
        Dim sala = Db("INSERT INTO tblorigenes (nombre_origen) OUTPUT inserted.idorigenes VALUES (@p0)", "SALA" & u)
        Db("INSERT INTO tblSolicitudes_Ref (idRef_asignada, idDestino, estado, fecha_Asignacion) VALUES (@p0, @p1, 2, GETDATE())", id, sala)
        Principal().ToolStripMenuItem34.PerformClick()
        Dim r = Forms.frmRefacciones
        Fila(r.Grid, "No_inventario", "T" & u & "R")
        Assert.Equal("SALA" & u, r.Grid.CurrentRow.Cells("Sala_Salida").Value)
    End Sub

    <Fact>
    Public Sub BajaForzadaPideLosDetallesYDejaElCambioPendiente()
        Dim id = Parte("F")
        CondicionBaja()
        Using ui As New Ui
            Dim r = Lista()
            r.Grid.CurrentCell = r.Grid.Rows(0).Cells("clave")
            r.tsbModificar.PerformClick()
            r.txtcondicion.Text = "BAJA"
            r.tsbGuardar.PerformClick()
            ' Saving condition BAJA first asks for the write-off details. The change is logged as
            ' pending only after frmbajaforzar is accepted.
            Assert.Contains("Ingrese antes los detalles de la baja", ui.Messages)
            Forms.frmbajaforzar.txtpersona.Text = "rota"
            Forms.frmbajaforzar.tsbNuevo.PerformClick()
        End Using
        Assert.Equal("BAJA", Db("SELECT dato_nuevo FROM tblLogRefacciones WHERE idrefaccion = @p0 AND cambio = 'Condición' AND aplicada = 0", id))
    End Sub

    <Fact>
    Public Sub ImportarUbicacionesYBajasDesdeExcel()
        Dim id = Parte("X")
        ' Renames the tag so it matches the TAG column of both sheets in the workbook.
        Db("UPDATE tblRefacciones SET no_inventario = @p0 WHERE idrefacciones = @p1", "SIS" & u, id)
        Dim ub = Db("INSERT INTO tblPosiciones (nombre) OUTPUT inserted.idposiciones VALUES (@p0)", "UB" & u)
        CondicionBaja()
        ' The UBICACION sheet moves the part to position UB{u}. The BAJAS sheet writes it off with
        ' reason ACTA{u}.
        Dim ruta = Libro("UBICACION", {({"TAG", "UBICACION"}), ({"SIS" & u, "UB" & u})}, "BAJAS", {({"TAG", "MOTIVO"}), ({"SIS" & u, "ACTA" & u})})
        Using ui As New Ui
            Dim r = Lista()
            ' The same workbook is handed to each import. tsbNavNext imports locations and
            ' tsbNavLast imports write-offs, each adding its own count message.
            Archivo(ui, ruta)
            r.tsbNavNext.PerformClick()
            Assert.Equal(ub, Db("SELECT idalmacen FROM tblRefacciones WHERE idrefacciones = @p0", id))
            Archivo(ui, ruta)
            r.tsbNavLast.PerformClick()
            Assert.Equal({"Terminado con éxito, equipos procesados: 1", "Terminado con éxito, equipos actualizados: 1"}, ui.Messages)
        End Using
        ' The write-off import leaves estado_ref 10 with acta_baja set, and adds one exit row
        ' marked isbaja.
        Assert.Equal(10, Db("SELECT estado_ref FROM tblRefacciones WHERE idrefacciones = @p0 AND acta_baja = @p1", id, "ACTA" & u))
        Assert.Equal(1, Db("SELECT COUNT(*) FROM tblSalidas_salas WHERE idrefa = @p0 AND isbaja = 1 AND motivo = @p1", id, "ACTA" & u))
    End Sub

    <Fact>
    Public Sub IncidenciasDelInventarioSeListanYSoloLasNoAtendidasSeAplican()
        Dim id = Parte("Q")
        Db("INSERT INTO tblrefinci (idref, Campo, DatoAnterior, Datonuevo, Observaciones, idusr, fecha_registro) VALUES (@p0, 'serie', 'S1', @p1, 'LEIDA EN CONTEO', 1, GETDATE())", id, "N" & u)
        Using ui As New Ui
            Principal().ToolStripMenuItem31.PerformClick()
            Forms.frmInventories.tsbIncidencias.PerformClick()
            Dim f = Ui.Find(Of frminciref)()
            ' dtf is set one day past today, the day the incidence was stamped. rbnatendida lists
            ' incidences not yet attended.
            f.dtf.Value = Today.AddDays(1)
            f.rbnatendida.Checked = True
            f.btnConsultar.PerformClick()
            Assert.Contains("N" & u, Columna(f.Grid, "Datonuevo"))
            Fila(f.Grid, "Datonuevo", "N" & u)
            ' Ticks the first cell of the incidence row, which btnAplicar uses to choose what to
            ' apply.
            f.Grid.CurrentRow.Cells(0).Value = True
            f.btnAplicar.PerformClick()
            f.rbatendida.Checked = True
            f.btnConsultar.PerformClick()
            ' Applying again while the attended list is shown must be refused with its own
            ' message. The serie change stays applied once, and idusa is set on the incidence.
            f.btnAplicar.PerformClick()
            Assert.Equal({"Incidencias aplicadas : 1", "Solo puede Aplicar incidencias no atendidas"}, ui.Messages)
        End Using
        Assert.Equal("N" & u, Db("SELECT serie FROM tblRefacciones WHERE idrefacciones = @p0", id))
        Assert.Equal(1, Db("SELECT COUNT(*) FROM tblrefinci WHERE idref = @p0 AND idusa IS NOT NULL", id))
    End Sub

    <Fact>
    Public Sub IncidenciaDeModeloMuestraLosNombresYSeOmite()
        Dim id = Parte("O")
        Dim ant = Db("INSERT INTO tblModelo (NombreModelo) OUTPUT inserted.idModelo VALUES (@p0)", "VIEJO" & u)
        Dim nue = Db("INSERT INTO tblModelo (NombreModelo) OUTPUT inserted.idModelo VALUES (@p0)", "NUEVO" & u)
        Db("UPDATE tblRefacciones SET idModelo = @p1 WHERE idrefacciones = @p0", id, ant)
        ' The model incidence stores both model ids as text. The form must show their names in
        ' lblAnt and lblNew.
        Db("INSERT INTO tblrefinci (idref, Campo, DatoAnterior, Datonuevo, Observaciones, idusr, fecha_registro) VALUES (@p0, 'idModelo', @p1, @p2, 'LEIDA EN CONTEO', 1, GETDATE())", id, ant.ToString(), nue.ToString())
        Using ui As New Ui
            Principal().ToolStripMenuItem31.PerformClick()
            Forms.frmInventories.tsbIncidencias.PerformClick()
            Dim f = Ui.Find(Of frminciref)()
            f.rbnatendida.Checked = True
            f.btnConsultar.PerformClick()
            Assert.Contains(id.ToString(), Columna(f.Grid, "idref"))
            Fila(f.Grid, "idref", id.ToString())
            Assert.Equal({"VIEJO" & u, "NUEVO" & u}, {f.lblAnt.Text, f.lblNew.Text})
            f.Grid.CurrentRow.Cells(0).Value = True
            ' Omitting marks the incidence read without applying it. The row leaves the pending
            ' list, and the part keeps the old model.
            f.btnOmitir.PerformClick()
            Assert.Equal({"Incidencias marcada como leidas: 1"}, ui.Messages)
            Assert.DoesNotContain(id.ToString(), Columna(f.Grid, "idref"))
        End Using
        Assert.Equal(ant, Db("SELECT idModelo FROM tblRefacciones WHERE idrefacciones = @p0", id))
    End Sub
End Class
