Imports System.Data.SqlClient
Imports System.Reflection
Imports Excel = Microsoft.Office.Interop.Excel

''' <summary>Refacciones > Entradas and Salidas: guides, parts received, rooms, maintenance and retirement.</summary>
Public Class RefaccionesMovTests
    ''' <summary>start.sh starts the mail server without waiting for it: the mails sent here need it listening.</summary>
    Public Sub New()
        ' Each test builds a new instance, so every test first polls until a TCP connection to
        ' port 2525 on the loopback address succeeds. The limit passed is 10.
        Ui.WaitUntil(Function()
                         Try
                             ' The client is opened and disposed at once. A connection that opens
                             ' at all means something is accepting on the port, and that is all
                             ' the probe needs.
                             Using t As New Net.Sockets.TcpClient("127.0.0.1", 2525)
                             End Using
                             Return True
                         Catch ex As Net.Sockets.SocketException
                             ' A refused connection is turned into False so WaitUntil tries again.
                             ' Only SocketException is caught, so any other exception escapes the
                             ' constructor.
                             Return False
                         End Try
                     End Function, 10)
    End Sub

    ''' <summary>Adds a row and returns its identity (named as the code names it).</summary>
    Private Shared Function Fila(tabla As String, id As String, columnas As String, ParamArray valores() As Object) As Integer
        ' Builds one placeholder per value from the index overload of Select. For example, three
        ' values give "@p0,@p1,@p2". The column list must name the same number of columns, in the
        ' same order as valores.
        Dim ps = String.Join(",", valores.Select(Function(v, i) "@p" & i))
        ' OUTPUT inserted.{id} makes the INSERT return the new row's key column as a single value,
        ' which CInt converts. Table and column names are spliced into the text rather than passed
        ' as parameters, so only the literal names written in this class go there.
        Return CInt(Db($"INSERT INTO {tabla} ({columnas}) OUTPUT inserted.{id} VALUES ({ps})", valores))
    End Function

    ''' <summary>A unique key for this test's names; numeric so the guide checks that read it as a number apply.</summary>
    Private Shared Function Nuevo() As String
        ' Next(899999999) returns 0 to 899999998, so the result runs from 100000000 to 999999998.
        ' It is always nine digits and still fits Int32, which is why later tests can use
        ' CInt(c.k) as a folio.
        Return (100000000 + New Random().Next(899999999)).ToString
    End Function

    ''' <summary>The catalogues a part needs: origin, company, line, description, brand, model, relation, aisle, position, conditions.</summary>
    Private Class Cat
        ''' <summary>
        ''' k is the shared suffix. Every name below is built from it, so rows made by different
        ''' tests never match each other's queries.
        ''' </summary>
        Public k, origen, empresa, clave, posicion As String
        Public idOrigen, idEmpresa, idRel, idRelSerie, idPos, idNueva, idDanada, idBaja, idReparada, idProveedor As Integer
        Sub New()
            ' The key is drawn first because every other value in the constructor is built from
            ' it.
            k = Nuevo()
            origen = "ORIGEN " & k : empresa = "EMPRESA " & k : clave = "CL" & k : posicion = "POS" & k
            ' The origin gets two addresses joined by "; " and MANTENIMIENTO 0. The entry and
            ' room-exit tests later expect both addresses in the mail's To header, separated by a
            ' comma.
            idOrigen = Fila("tblorigenes", "idorigenes", "nombre_origen, CORREO, MANTENIMIENTO", origen, $"sitio{k}@example.com; jefe{k}@example.com", 0)
            idEmpresa = Fila("tblEmpresas_entrega", "idEmpresas_entrega", "nombre_empresa_entrega", empresa)
            Fila("tblLineas", "idLineas", "nombre_linea", "LIN" & k)
            Fila("tblDescripcion", "idDescripcion", "NombreDescripcion", "DESC" & k)
            ' The brand row is created before the model because the model row stores the brand's
            ' identity.
            Dim marca = Fila("tblMarcas_ref", "idmarcas_ref", "nombre_marca_ref", "MAR" & k)
            Fila("tblmodelos_Ref", "idmodelos_ref", "nombre_modelo_ref, idmarca_ref", "MOD" & k, marca)
            ' The relation refers to line, description, brand and model by their names, not by
            ' ids. With llevaserie 0 this key stands for parts counted by quantity, without a
            ' serial.
            idRel = Fila("tblrelacion", "idrelacion", "clave, linea, descripcion, marca, modelo, llevaserie, modelo_terminal",
                         clave, "LIN" & k, "DESC" & k, "MAR" & k, "MOD" & k, 0, "TERM" & k)
            ' A second model, MODS, is made for the serial-tracked relation. Its key is "S"
            ' followed by clave and its llevaserie is 1.
            Fila("tblmodelos_Ref", "idmodelos_ref", "nombre_modelo_ref, idmarca_ref", "MODS" & k, marca)
            idRelSerie = Fila("tblrelacion", "idrelacion", "clave, linea, descripcion, marca, modelo, llevaserie, modelo_terminal",
                         "S" & clave, "LIN" & k, "DESC" & k, "MAR" & k, "MODS" & k, 1, "TERM" & k)
            ' The inner Fila runs first and creates the aisle. Its identity becomes the position's
            ' idpasillo.
            idPos = Fila("tblposiciones", "idposiciones", "nombre, idpasillo", posicion, Fila("tblpasillos", "idpasillos", "nombre_pasillo", "PAS" & k))
            ' Only this condition has nuevo "1". The damaged, retired and repaired conditions
            ' below all have "0".
            idNueva = Fila("tblcondiciones", "idcondiciones", "nombre_condicion, nuevo", "NUEVA " & k, "1")
            idDanada = Fila("tblcondiciones", "idcondiciones", "nombre_condicion, nuevo", "DAÑADA " & k, "0")
            idBaja = Fila("tblcondiciones", "idcondiciones", "nombre_condicion, nuevo", "BAJA " & k, "0")
            idReparada = Fila("tblcondiciones", "idcondiciones", "nombre_condicion, nuevo", "REPARADA " & k, "0")
            ' The provider is another tblorigenes row, with MANTENIMIENTO 1 and a single address.
            ' The maintenance tests use it as the exit's destination and expect only this address
            ' in the mail.
            idProveedor = Fila("tblorigenes", "idorigenes", "nombre_origen, CORREO, MANTENIMIENTO", "PROVEEDOR " & k, $"taller{k}@example.com", 1)
        End Sub
    End Class

    ''' <summary>Signs in, clicks the main window's item and returns the screen it opened.</summary>
    Private Shared Function Abrir(Of T As Form)(item As Func(Of frmPrincipalEx, ToolStripItem)) As T
        ' Sesion.Entrar returns the main window. The caller's selector picks which of its items is
        ' clicked.
        item(Sesion.Entrar()).PerformClick()
        ' Find is called again on each poll because the form may not exist yet when the click
        ' returns. The form must also be visible before it is used.
        Ui.WaitUntil(Function() Ui.Find(Of T)() IsNot Nothing AndAlso Ui.Find(Of T)().Visible)
        Return Ui.Find(Of T)()
    End Function

    ''' <summary>Signs in and presses Ctrl+key on the main window's unit list (its shortcuts).</summary>
    Private Shared Function Atajo(Of T As Form)(tecla As Keys) As T
        Dim p = Sesion.Entrar()
        ' OnKeyDown is protected on Control, so reflection calls it directly on comboun. This runs
        ' its KeyDown handlers as if Ctrl plus the key were pressed, with no need for focus or
        ' real input.
        GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(p.comboun, {New KeyEventArgs(Keys.Control Or tecla)})
        Ui.WaitUntil(Function() Ui.Find(Of T)() IsNot Nothing AndAlso Ui.Find(Of T)().Visible)
        Return Ui.Find(Of T)()
    End Function

    Private Shared Sub Cerrar()
        ' Closes the main window through its default instance, then waits up to the limit 5 until
        ' no form is open. Tests call this in Finally, so the next test starts from an empty
        ' application even after a failed assertion.
        Forms.frmPrincipalEx.Close()
        Ui.WaitUntil(Function() Application.OpenForms.Count = 0, 5)
    End Sub

    ''' <summary>Registers a guide on frmNueva; returns the messages shown.</summary>
    Private Shared Function Registrar(f As frmNueva, origen As String, idEmpresa As Integer, guia As String, ui As Ui) As List(Of String)
        ' The origin is typed as text, not chosen by value. That is how the first registration in
        ' the next test reaches the refusal for an unknown origin.
        f.txtOrigen.Text = origen
        f.txtEmpresa.SelectedValue = idEmpresa
        f.txtguia.Text = guia
        ' Messages are cleared first so the list holds only this registration's messages. The
        ' returned list is the live object, so callers compare it at once, before the next call
        ' clears it.
        ui.Messages.Clear()
        f.tsbNuevo.PerformClick()
        Return ui.Messages
    End Function

    <Fact>
    Public Sub RegistroDeGuiaAbreLaGuia()
        ' The prefix "9" plus the nine-digit key gives a ten-digit numeric guide.
        Dim c As New Cat, guia = "9" & c.k
        Try
            Using ui As New Ui
                Dim f = Abrir(Of frmNueva)(Function(p) p.btn315)
                Assert.Equal({"Datos insertados correctamente!"}, Registrar(f, c.origen, c.idEmpresa, guia, ui))
                Assert.Equal("", f.txtguia.Text)
            End Using
            ' Checked after the Ui scope ends: one row with this guide, origin and company now
            ' exists, and it is open (finalizado 0).
            Assert.Equal(CLng(0), CLng(Db("SELECT finalizado FROM tblnuevaentrada WHERE guia = @p0 AND idorigen = @p1 AND idempresa = @p2", guia, c.idOrigen, c.idEmpresa)))
        Finally
            Cerrar()
        End Try
    End Sub

    ''' <summary>A PDF the code wrote under C:\ControlActivos\Folios (the data folder's C:, where the program runs).</summary>
    Private Shared Function Pdf(nombre As String) As Boolean
        Return My.Computer.FileSystem.FileExists(IO.Path.Combine(Environment.GetEnvironmentVariable("ACTIVOS_DATA"), "C:", "ControlActivos", "Folios", nombre))
    End Function

    <Fact>
    Public Sub RegistroDeGuiaRechazaLaAbiertaYReabreLaCerrada()
        ' filas counts every row of this guide, whatever its company or state.
        Dim c As New Cat, guia = "5" & c.k
        Dim mudanza = Fila("tblEmpresas_entrega", "idEmpresas_entrega", "nombre_empresa_entrega", "MUDANZAS " & c.k)
        Dim filas = Function() CInt(Db("SELECT count(*) FROM tblnuevaentrada WHERE guia = @p0", guia))
        Try
            Using ui As New Ui
                ' Ctrl+G from the unit list opens the same screen that the btn315 item opens.
                Dim f = Atajo(Of frmNueva)(Keys.G)
                ' An origin typed with no matching catalogue row is refused, and nothing is
                ' inserted.
                Assert.Equal({"Seleccione nuevamente le destino"}, Registrar(f, "OTRO " & c.k, c.idEmpresa, guia, ui))
                Assert.Equal({"Datos insertados correctamente!"}, Registrar(f, c.origen, c.idEmpresa, guia, ui))
                ' A second registration of the same guide, origin and company while the first is
                ' open is refused, so the count stays at 1.
                Assert.Equal({"La guía se encuentra abierta"}, Registrar(f, c.origen, c.idEmpresa, guia, ui))
                Assert.Equal(1, filas())
                ' The same guide under the MUDANZAS company is accepted, which makes the count 2.
                Assert.Equal({"Datos insertados correctamente!"}, Registrar(f, c.origen, mudanza, guia, ui))
                ' The UPDATE closes every row of the guide, both companies included. This leads
                ' the next registration to the "already registered" question.
                Db("UPDATE tblnuevaentrada SET finalizado = 1 WHERE guia = @p0", guia)
                ' Answer sets the reply given to the confirmation dialog. No cancels the
                ' registration, so the count stays at 2.
                ui.Answer = DialogResult.No
                Assert.Equal({"Esta guia ya se ha registrado, desea volver a habilitar la guía?", "Proceso cancelado"}, Registrar(f, c.origen, c.idEmpresa, guia, ui))
                Assert.Equal(2, filas())
                ui.Answer = DialogResult.Yes
                Assert.Equal({"Esta guia ya se ha registrado, desea volver a habilitar la guía?", "Datos insertados correctamente!"}, Registrar(f, c.origen, c.idEmpresa, guia, ui))
            End Using
            ' After the Yes answer, exactly one row of the guide is open again.
            Assert.Equal(1, CInt(Db("SELECT count(*) FROM tblnuevaentrada WHERE guia = @p0 AND finalizado = 0", guia)))
        Finally
            Cerrar()
        End Try
    End Sub

    ''' <summary>A guía that starts with a letter is open after its entry, so a second one is refused.</summary>
    <Fact>
    Public Sub RegistroDeGuiaConLetraRechazaLaAbierta()
        Dim c As New Cat, guia = "G" & c.k
        Try
            Using ui As New Ui
                Dim f = Atajo(Of frmNueva)(Keys.G)
                Assert.Equal({"Datos insertados correctamente!"}, Registrar(f, c.origen, c.idEmpresa, guia, ui))
                Assert.Equal({"La guía se encuentra abierta"}, Registrar(f, c.origen, c.idEmpresa, guia, ui))
            End Using
        Finally
            Cerrar()
        End Try
    End Sub

    ''' <summary>Adds a part on frmagregaRefaccion, opened from frmEntradasRef's Agregar: found by its key, at the position, new.</summary>
    Private Shared Sub Agregar(f As frmEntradasRef, c As Cat, clave As String, cantidad As String, tag As String, serie As String, orden As String)
        ' tsbModificar opens frmagregaRefaccion. Button1 is pressed after the key is typed so the
        ' key lookup runs before position and condition are set.
        f.tsbModificar.PerformClick()
        Dim a = Ui.Find(Of frmagregaRefaccion)()
        a.txtclave.Text = clave
        a.Button1.PerformClick()
        a.txtposicion.Text = c.posicion
        a.txtcondicion.SelectedValue = c.idNueva
        ' In this single-line If the colon binds both assignments to the Else branch. A part
        ' without a tag gets only a quantity; a tagged part gets its tag and serial and no
        ' quantity.
        If tag = "" Then a.txtcant.Text = cantidad Else a.txtTag.Text = tag : a.txtserie.Text = serie
        ' The order text is stored as the part's motivo, which the tests later query.
        a.txtmotivo.Text = orden
        a.rbsi.Checked = True
        a.tsbNavNext.PerformClick()
    End Sub

    ''' <summary>The mail with this subject and this text that reached the SMTP stand-in (start.sh's Maildir): headers and decoded body.</summary>
    Private Shared Function Correo(asunto As String, dato As String) As String
        ' buzon is the Maildir's new folder under ACTIVOS_DATA. texto is written by the lambda and
        ' read once the wait ends.
        Dim buzon = IO.Path.Combine(Environment.GetEnvironmentVariable("ACTIVOS_DATA"), "mail", "new"), texto As String = Nothing
        Ui.WaitUntil(Function()
                         ' Each file is split at its first blank line into headers and body. The
                         ' subject must be followed by a line feed, so a longer subject that
                         ' starts the same way does not match. The body is decoded as base64 UTF-8
                         ' and appended to the headers. The first result containing dato wins. A
                         ' missing folder yields Nothing, and the wait goes on.
                         texto = If(My.Computer.FileSystem.DirectoryExists(buzon), My.Computer.FileSystem.GetFiles(buzon).Select(Function(m) My.Computer.FileSystem.ReadAllText(m).Split({vbLf & vbLf}, 2, StringSplitOptions.None)).
                             Where(Function(t) t(0).Contains("Subject: " & asunto & vbLf)).Select(Function(t) t(0) & vbLf & Text.Encoding.UTF8.GetString(Convert.FromBase64String(t(1)))).FirstOrDefault(Function(t) t.Contains(dato)), Nothing)
                         Return texto IsNot Nothing
                     End Function, 10)
        ' If no matching mail arrived within the wait, the test fails here rather than on a later
        ' Contains.
        Assert.NotNull(texto)
        Return texto
    End Function

    <Fact>
    Public Sub EntradaDeGuiaRecibeDosRefaccionesYCierra()
        Dim c As New Cat, guia = "8" & c.k
        ' The entry is inserted open (finalizado 0) so the screen lists it. Its identity, as text,
        ' is the guia value that tblProvisional rows carry.
        Dim idEntrada = Fila("tblnuevaentrada", "idnuevaentrada", "guia, idempresa, idorigen, fecha, fecha_apertura, finalizado", guia, c.idEmpresa, c.idOrigen, Now, Now, 0)
        Try
            Using ui As New Ui
                Dim f = Atajo(Of frmEntradasRef)(Keys.E)
                f.txtOrigen.SelectedValue = idEntrada
                ' Button4 loads the chosen guide; the label then shows the origin's name.
                f.Button4.PerformClick()
                Assert.Equal(c.origen, f.lblorigen.Text)
                ' Two units of the serial-less key make one pending row. At closing they become
                ' two stock rows of cantidad 1, as checked after the Ui scope.
                Agregar(f, c, c.clave, "2", "", "", "OR" & c.k)
                Agregar(f, c, "S" & c.clave, "", "T" & c.k, "SER" & c.k, "OS" & c.k)
                ' A stock part already holds the tag "O'T"+k, apostrophe included. Adding a part
                ' with that tag is refused with the "asignado a otra refacción" message.
                Db("INSERT INTO tblRefacciones (idrel, no_inventario, estado_ref) VALUES (@p0, @p1, 0)", c.idRel, "O'T" & c.k)
                Agregar(f, c, "S" & c.clave, "", "O'T" & c.k, "SEO" & c.k, "OO" & c.k)
                Assert.Contains($"Ese número de inventario (O'T{c.k}) ha sido asignado a otra refacción, asigne uno nuevo", ui.Messages)
                ' a serial already in tblRefacciones for this key is asked about, and refusing leaves the part out
                Db("INSERT INTO tblRefacciones (idrel, no_inventario, serie, estado_ref) VALUES (@p0, @p1, @p2, 0)", c.idRelSerie, "Z" & c.k, "SEZ" & c.k)
                ' The serial SEZ is already stored for this key, so the screen asks about it.
                ' Answering No gives "Proceso cancelado", and the part is left out.
                ui.Answer = DialogResult.No
                Agregar(f, c, "S" & c.clave, "", "TZ" & c.k, "SEZ" & c.k, "OZ" & c.k)
                Assert.Contains("Proceso cancelado, ingrese nuevamente el serie", ui.Messages)
                ui.Answer = DialogResult.Yes
                ' Only two pending rows remain: the quantity-2 part and tag T. The two refused
                ' parts added none.
                Assert.Equal(2, CInt(Db("SELECT count(*) FROM tblProvisional WHERE guia = @p0 AND status = 0", idEntrada.ToString)))
                Assert.Equal(2, CInt(Db("SELECT count(*) FROM tblProvisionalog WHERE guia = @p0", idEntrada.ToString)))
                Assert.DoesNotContain(ui.Messages, Function(t) t.StartsWith("Refacción no guardada"))
                ' ToolStripButton1 writes entradas.pdf under the Folios folder.
                f.ToolStripButton1.PerformClick()
                Assert.True(Pdf("entradas.pdf"))
                ' tsbNuevo closes the guide and opens the mail form. Sending it gives "Correo
                ' enviado", and the closed guide drops out of txtOrigen's list, whose "dato"
                ' column holds the guide text.
                f.tsbNuevo.PerformClick()
                Ui.Find(Of frmmail_refacciones)().tsbEnviar.PerformClick()
                Assert.Contains("Correo enviado", ui.Messages)
                Assert.DoesNotContain(f.txtOrigen.Items.Cast(Of DataRowView), Function(r) CStr(r("dato")) = guia)
            End Using
            ' Two stock rows of cantidad 1 with motivo OR come from the one pending row of
            ' quantity 2.
            Assert.Equal(2, CInt(Db("SELECT count(*) FROM tblRefacciones WHERE idrel = @p0 AND cantidad = 1 AND motivo = @p1 AND estado_ref = 0", c.idRel, "OR" & c.k)))
            Assert.Equal("SER" & c.k, Db("SELECT serie FROM tblRefacciones WHERE idrel = @p0 AND no_inventario = @p1 AND idalmacen = @p2", c.idRelSerie, "T" & c.k, c.idPos))
            ' tbldetalles_guia gets two rows, matching the two pending rows rather than the three
            ' stock rows.
            Assert.Equal(2, CInt(Db("SELECT count(*) FROM tbldetalles_guia WHERE identrada = @p0 AND guia = @p1", idEntrada, guia)))
            Assert.Equal(1, CInt(Db("SELECT finalizado FROM tblnuevaentrada WHERE idnuevaentrada = @p0", idEntrada)))
            Assert.Equal(0, CInt(Db("SELECT count(*) FROM tblProvisional WHERE guia = @p0 AND status = 0", idEntrada.ToString)))
            ' The subject is "Entrada:" then origin, company and guide. The body must contain the
            ' serial of the tagged part.
            Dim m = Correo($"Entrada: {c.origen} {c.empresa} {guia}", "SER" & c.k)
            Assert.Contains($"To: sitio{c.k}@example.com, jefe{c.k}@example.com", m)
            ' Cells run as tag, quantity, description, brand, model, serial for the serial-tracked
            ' relation.
            Assert.Contains($"<td>T{c.k}</td> <td>1</td> <td>DESC{c.k}</td> <td>MAR{c.k}</td> <td>MODS{c.k}</td> <td>SER{c.k}</td>", m)
        Finally
            Cerrar()
        End Try
    End Sub

    <Fact>
    Public Sub EntradaCierraSoloLaElegidaQuitaOtraYEliminaLaGuia()
        Dim c As New Cat, guia = "4" & c.k
        Dim idEntrada = Fila("tblnuevaentrada", "idnuevaentrada", "guia, idempresa, idorigen, fecha, fecha_apertura, finalizado", guia, c.idEmpresa, c.idOrigen, Now, Now, 0)
        ' Joins the status of the T row (found by inventario) and of the OR row (found by motivo),
        ' as one parameter matches either column. For example, "1,0" means T is closed and OR is
        ' still pending.
        Dim estados = Function() String.Join(",", {"T" & c.k, "OR" & c.k}.Select(Function(m) Db("SELECT status FROM tblProvisional WHERE guia = @p0 AND (inventario = @p1 OR motivo = @p1)", idEntrada.ToString, m)))
        Try
            Using ui As New Ui
                Dim f = Abrir(Of frmEntradasRef)(Function(p) p.btn310)
                f.txtOrigen.SelectedValue = idEntrada
                Agregar(f, c, c.clave, "1", "", "", "OR" & c.k)
                Agregar(f, c, "S" & c.clave, "", "T" & c.k, "SER" & c.k, "OS" & c.k)
                ' This relation names a model, "MOD'"+k, that has no tblmodelos_Ref row and
                ' contains an apostrophe. It has no modelo_terminal either. Adding a part with its
                ' key still makes one pending row.
                Fila("tblrelacion", "idrelacion", "clave, linea, descripcion, marca, modelo, llevaserie", "Q" & c.clave, "LIN" & c.k, "DESC" & c.k, "MAR" & c.k, "MOD'" & c.k, 0)
                Agregar(f, c, "Q" & c.clave, "1", "", "", "OQ" & c.k)
                Assert.Equal(1, CInt(Db("SELECT count(*) FROM tblProvisional WHERE guia = @p0 AND motivo = @p1", idEntrada.ToString, "OQ" & c.k)))
                ' Button4 reloads the grid so the three added parts can be chosen.
                f.Button4.PerformClick()
                Elegir(f.Grid, "Inventario", "T" & c.k)
                ' Button5 closes only the selected row, giving "1,0". It also fills the mail
                ' form's subject, which is left unsent.
                f.Button5.PerformClick()
                Assert.Equal("1,0", estados())
                Assert.Equal($"Entrada: {c.origen} {c.empresa} {guia}", Ui.Find(Of frmmail_refacciones)().txtasunto.Text)
                Elegir(f.Grid, "Motivo", "OR" & c.k)
                ' Button3 on the OR row sets its status to -1. That part never reaches
                ' tblRefacciones, as checked after the Ui scope.
                f.Button3.PerformClick()
                Assert.Equal("1,-1", estados())
                ui.Messages.Clear()
                ' Button1 asks for confirmation and then deletes the guide. The entry's estado
                ' becomes -1 and it leaves the list.
                f.Button1.PerformClick()
                Assert.Equal({"Está seguro de eliminar esta guía?", "Guía eliminada"}, ui.Messages)
                Assert.DoesNotContain(f.txtOrigen.Items.Cast(Of DataRowView), Function(r) CStr(r("dato")) = guia)
            End Using
            Assert.Equal("SER" & c.k, Db("SELECT serie FROM tblRefacciones WHERE no_inventario = @p0 AND idrel = @p1", "T" & c.k, c.idRelSerie))
            Assert.Equal(0, CInt(Db("SELECT count(*) FROM tblRefacciones WHERE motivo = @p0", "OR" & c.k)))
            Assert.Equal(-1, CInt(Db("SELECT estado FROM tblnuevaentrada WHERE idnuevaentrada = @p0", idEntrada)))
        Finally
            Cerrar()
        End Try
    End Sub

    ''' <summary>Closing with no guide chosen, or with the guide's parts not loaded, is refused and leaves its parts pending.</summary>
    <Fact>
    Public Sub EntradaNoCierraSinGuiaNiSinPartesYLasDejaPendientes()
        Dim c As New Cat, guia = "2" & c.k
        Dim idEntrada = Fila("tblnuevaentrada", "idnuevaentrada", "guia, idempresa, idorigen, fecha, fecha_apertura, finalizado", guia, c.idEmpresa, c.idOrigen, Now, Now, 0)
        ' A pending part is inserted directly, so the guide has parts without anything being added
        ' on screen.
        Fila("tblProvisional", "idprovisional", "clave, guia, motivo, status", c.clave, idEntrada.ToString, "OR" & c.k, 0)
        Try
            Using ui As New Ui
                Dim f = Abrir(Of frmEntradasRef)(Function(p) p.btn310)
                ' With no guide chosen (index -1), closing is refused with "Seleccione antes la
                ' guia".
                f.txtOrigen.SelectedIndex = -1
                f.tsbNuevo.PerformClick()
                ' Choosing the guide without pressing Button4 leaves its parts unloaded. Closing
                ' is then refused with "Debe antes ingresar las refaciones de la guia".
                f.txtOrigen.SelectedValue = idEntrada
                f.tsbNuevo.PerformClick()
                Assert.Equal({"Seleccione antes la guia", "Debe antes ingresar las refaciones de la guia"}, ui.Messages)
            End Using
            Assert.Equal(0, CInt(Db("SELECT status FROM tblProvisional WHERE guia = @p0", idEntrada.ToString)))
        Finally
            Cerrar()
        End Try
    End Sub

    <Fact>
    Public Sub EntradaRechazaUnInventarioYaRegistradoOEnExistencia()
        Dim c As New Cat, guia = "3" & c.k
        Dim idEntrada = Fila("tblnuevaentrada", "idnuevaentrada", "guia, idempresa, idorigen, fecha, fecha_apertura, finalizado", guia, c.idEmpresa, c.idOrigen, Now, Now, 0)
        ' Puts a stock part with tag E into tblRefacciones, so tag E counts as already assigned.
        Refaccion(c, c.idNueva, "E" & c.k)
        Try
            Using ui As New Ui
                Dim f = Abrir(Of frmEntradasRef)(Function(p) p.btn310)
                f.txtOrigen.SelectedValue = idEntrada
                Agregar(f, c, "S" & c.clave, "", "T" & c.k, "SER" & c.k, "OS" & c.k)
                ' Reusing tag T in the same guide, even with another serial, is refused. The
                ' message names the guide's text, not the entry id.
                Agregar(f, c, "S" & c.clave, "", "T" & c.k, "SEX" & c.k, "OT" & c.k)
                Agregar(f, c, "S" & c.clave, "", "E" & c.k, "SEY" & c.k, "OU" & c.k)
                Assert.Equal({$"Ese número de inventario (T{c.k}) ha sido registrado en la guía: {guia}", $"Ese número de inventario (E{c.k}) ha sido asignado a otra refacción, asigne uno nuevo"}, ui.Messages)
            End Using
            ' Of the three attempts only the first made a pending row.
            Assert.Equal(1, CInt(Db("SELECT count(*) FROM tblProvisional WHERE guia = @p0", idEntrada.ToString)))
        Finally
            Cerrar()
        End Try
    End Sub

    ''' <summary>A part in stock (estado_ref 0) under the condition, with its relation and position; returns its id.</summary>
    Private Shared Function Refaccion(c As Cat, idCond As Integer, tag As String, Optional estado As Integer = 0) As Integer
        ' Parts are made for the serial-tracked key, with serial "SER"+tag and motivo "OR"+tag.
        ' For example, tag "H"+k gives serial "SERH"+k. Callers pass estado 5 for parts assigned
        ' to a room request and 2 for parts already out with a maintenance folio.
        Return Fila("tblRefacciones", "idrefacciones", "clave, idrel, idalmacen, idcondicion, no_inventario, serie, cantidad, estado_ref, llevaSerie, isnew, motivo",
                    "S" & c.clave, c.idRelSerie, c.idPos, idCond, tag, "SER" & tag, 1, estado, 1, 0, "OR" & tag)
    End Function

    <Fact>
    Public Sub HistorialMuestraLaGuiaYCierraLaOrden()
        Dim c As New Cat, guia = "7" & c.k
        ' The entry is made closed (finalizado 1), with one detail row whose cerrado is empty.
        Dim idEntrada = Fila("tblnuevaentrada", "idnuevaentrada", "guia, idempresa, idorigen, fecha, fecha_apertura, finalizado", guia, c.idEmpresa, c.idOrigen, Now, Now, 1)
        Dim idDet = Fila("tbldetalles_guia", "iddetalles_guia", "guia, idref, identrada, cantidad, fecha, cerrado, motivo_entrada", guia, Refaccion(c, c.idNueva, "H" & c.k), idEntrada, 1, Now, "", "OH" & c.k)
        Try
            Using ui As New Ui
                ' On the entries screen tsbGuardar opens the history screen.
                Abrir(Of frmEntradasRef)(Function(p) p.btn310).tsbGuardar.PerformClick()
                Dim h = Ui.Find(Of frmHistorialEntradas)()
                h.TextBox1.Text = guia
                h.cmdBusquedaNext.PerformClick()
                ' Grid columns 1 and 2 show the guide and "CERRADA" for an entry with finalizado
                ' 1.
                Assert.Equal({guia, "CERRADA"}, {h.DataGridView1.Item(1, 0).Value, h.DataGridView1.Item(2, 0).Value})
                ' With no row ticked, Button2 lists nothing (Total 0). Ticking the check column 0
                ' and pressing it again lists the guide's part (Total 1).
                h.Button2.PerformClick()
                Assert.Equal("Total: 0", h.lblTotal.Text)
                h.DataGridView1.Item(0, 0).Value = True
                h.Button2.PerformClick()
                Assert.Equal("H" & c.k, h.Grid.Rows(0).Cells("NO_inventario").Value)
                Assert.Equal("Total: 1", h.lblTotal.Text)
                ' The current cell picks the row that frmCerrarEntrada closes. The text typed
                ' there becomes the detail's cerrado value.
                h.Grid.CurrentCell = h.Grid.Rows(0).Cells(1)
                h.tsbModificar.PerformClick()
                Dim ce = Ui.Find(Of frmCerrarEntrada)()
                ce.txtOR.Text = "CERRADA OH" & c.k
                ce.tsbNuevo.PerformClick()
                Assert.Equal({"Consulta realizada con éxito", "Entrada cerrada correctamente!"}, ui.Messages)
            End Using
            Assert.Equal("CERRADA OH" & c.k, Db("SELECT cerrado FROM tbldetalles_guia WHERE iddetalles_guia = @p0", idDet))
        Finally
            Cerrar()
        End Try
    End Sub

    ''' <summary>The text of a PDF the code wrote under C:\ControlActivos\Folios (pdftotext).</summary>
    Private Shared Function TextoPdf(nombre As String) As String
        Dim ruta = IO.Path.Combine(Environment.GetEnvironmentVariable("ACTIVOS_DATA"), "C:", "ControlActivos", "Folios", nombre)
        ' pdftotext writes the text to standard output when given "-". The output is read to its
        ' end before the process is disposed.
        Using p = Process.Start(New ProcessStartInfo("pdftotext", $"""{ruta}"" -") With {.UseShellExecute = False, .RedirectStandardOutput = True})
            Return p.StandardOutput.ReadToEnd()
        End Using
    End Function

    <Fact>
    Public Sub HistorialImprimeLasDiecisieteRefaccionesDeLaGuia()
        Dim c As New Cat, guia = "2" & c.k
        Dim idEntrada = Fila("tblnuevaentrada", "idnuevaentrada", "guia, idempresa, idorigen, fecha, fecha_apertura, finalizado", guia, c.idEmpresa, c.idOrigen, Now, Now, 1)
        ' Seventeen detail rows with tags G01 to G17, padded by {n:00}, all under one closed
        ' entry.
        For n = 1 To 17
            Fila("tbldetalles_guia", "iddetalles_guia", "guia, idref, identrada, cantidad, fecha, cerrado, motivo_entrada", guia, Refaccion(c, c.idNueva, $"G{n:00}{c.k}"), idEntrada, 1, Now, "", "OG" & c.k)
        Next
        Try
            Using ui As New Ui
                Abrir(Of frmEntradasRef)(Function(p) p.btn310).tsbGuardar.PerformClick()
                Dim h = Ui.Find(Of frmHistorialEntradas)()
                h.TextBox1.Text = guia
                h.cmdBusquedaNext.PerformClick()
                h.DataGridView1.Item(0, 0).Value = True
                h.Button2.PerformClick()
                h.Button3.PerformClick()
            End Using
            ' The last of the seventeen, G17, must appear in the printed PDF's text.
            Assert.Contains($"G17{c.k}", TextoPdf("entradas.pdf"))
        Finally
            Cerrar()
        End Try
    End Sub

    ''' <summary>Starts the spare-parts web service stand-in and points the program's HTTP at it as its proxy; returns the file of the calls it records.</summary>
    Private Shared Function Servicio(ByRef proceso As Process) As String
        ' Uses a temporary folder named from a fresh key and a port from 20000 to 29999, since
        ' Next's upper bound is exclusive.
        Dim dir = IO.Path.Combine(IO.Path.GetTempPath(), "ws" & Nuevo()), puerto = New Random().Next(20000, 30000)
        ' The script path climbs five folders from the test's output folder to reach the stubs
        ' folder.
        Dim script = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "..", "stubs", "WebService", "refacciones_ws.py")
        proceso = Process.Start(New ProcessStartInfo("/usr/bin/python3", $"""{script}"" --listen 127.0.0.1:{puerto} --dir ""{dir}"" --record ""{dir}.jsonl""") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        ' Reading the first output line blocks until the service reports it is listening, so no
        ' request is made before it can answer.
        Assert.StartsWith("http: listening", proceso.StandardOutput.ReadLine())
        ' http_proxy is set for this process only. The returned path is the record file, one JSON
        ' call per line.
        Environment.SetEnvironmentVariable("http_proxy", $"http://127.0.0.1:{puerto}")
        Return dir & ".jsonl"
    End Function

    <Fact>
    Public Sub SalidaASalaEnviaLaGuiaConCorreoYServicio()
        Dim c As New Cat, guia = "GS" & c.k, ws As Process = Nothing
        ' The part has estado 5 and the request estado 2, pointing at the catalogue's origin.
        ' Sending moves them to 6 and 3.
        Dim idRef = Refaccion(c, c.idNueva, "R" & c.k, 5)
        Dim idSol = Fila("tblSolicitudes_Ref", "idSolicitudes_Ref", "idRef_asignada, cant, motivo, estado, idDestino, Fecha_Registro, fecha_Asignacion", idRef, 1, "OS" & c.k, 2, c.idOrigen, Now, Now)
        Dim registro = Servicio(ws)
        ' formatosws "1" switches the web service calls on for this test. Finally writes "0" back.
        SaveSetting("ControldeActivos", "General", "formatosws", "1")
        Try
            Using ui As New Ui
                Dim f = Atajo(Of frmMovimientoSalas)(Keys.S)
                f.Grid.ClearSelection()
                ' Single selects exactly the row of this request and fails if it is missing or
                ' doubled.
                f.Grid.Rows.Cast(Of DataGridViewRow).Single(Function(r) CInt(r.Cells("idSolicitudes_Ref").Value) = idSol).Selected = True
                f.tsbNuevo.PerformClick()
                Dim g = Ui.Find(Of frmAsignarguiamov)()
                g.txtguia.Text = guia
                g.txtEmpresa.SelectedValue = c.idEmpresa
                ' Button2 opens frmagregacolumna for items without inventory. The row added there,
                ' quantity 3, is stored in tblnoinv under the exit's folio.
                g.Button2.PerformClick()
                Dim a = Ui.Find(Of frmagregacolumna)()
                a.DataGridView1.Rows.Add("3", "NI" & c.k, "CABLE", "MARCA", "MODELO", "", "OS" & c.k)
                a.Button1.PerformClick()
                g.tsbNuevo.PerformClick()
                Ui.Find(Of frmmail_refacciones)().tsbEnviar.PerformClick()
                Assert.Contains("Correo enviado", ui.Messages)
                Assert.Contains(ui.Messages, Function(t) t.StartsWith("Archivo generado:"))
                ' The sent request leaves the grid; the new row placeholder is skipped.
                Assert.DoesNotContain(f.Grid.Rows.Cast(Of DataGridViewRow), Function(r) Not r.IsNewRow AndAlso CInt(r.Cells("idSolicitudes_Ref").Value) = idSol)
            End Using
            Dim folio = CInt(Db("SELECT folio FROM tblSalidas_salas WHERE idrefa = @p0 AND guia = @p1 AND iddestino = @p2 AND idsolicitud = @p3", idRef, guia, c.idOrigen, idSol))
            Assert.Equal(6, CInt(Db("SELECT estado_ref FROM tblRefacciones WHERE idrefacciones = @p0", idRef)))
            Assert.Equal(3, CInt(Db("SELECT estado FROM tblSolicitudes_Ref WHERE idSolicitudes_Ref = @p0", idSol)))
            Assert.Equal(3, CInt(Db("SELECT Cantidad FROM tblnoinv WHERE Folio_n = @p0 AND inventario = @p1", folio, "NI" & c.k)))
            ' The first recorded call posts the part's inventory to salas.php; the second
            ' downloads the file saved as inventario.xlsx.
            Dim llamadas = My.Computer.FileSystem.ReadAllText(registro).Split({vbLf}, StringSplitOptions.RemoveEmptyEntries)
            Assert.Contains($"""INVENTARIO"": ""R{c.k}""", llamadas(0))
            Assert.Contains("/salas.php", llamadas(0))
            Assert.Contains("/descargar.php?download=true", llamadas(1))
            Assert.True(My.Computer.FileSystem.FileExists(IO.Path.Combine(Environment.GetEnvironmentVariable("ACTIVOS_DATA"), "C:", "ControlActivos", "inventario.xlsx")))
            Dim m = Correo($"Envio {c.empresa} {guia}", "R" & c.k)
            Assert.Contains($"To: sitio{c.k}@example.com, jefe{c.k}@example.com", m)
            Assert.Contains($"<td>R{c.k}</td>", m)
            Assert.Contains($"<td>NI{c.k}</td> <td>3</td> <td>CABLE</td>", m)
            ' This runs after the Ui scope. The rooms list then shows the part with its
            ' destination, guide and order.
            Forms.frmPrincipalEx.btn304.PerformClick()
            Dim sala = Ui.Find(Of frmRefaccionessalas)().Grid.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("no_inventario").Value) = "R" & c.k)
            Assert.Equal({c.origen, guia, "OS" & c.k}, {sala.Cells("destino").Value, sala.Cells("guia").Value, sala.Cells("orden").Value})
        Finally
            SaveSetting("ControldeActivos", "General", "formatosws", "0")
            Environment.SetEnvironmentVariable("http_proxy", Nothing)
            ' Killed in Finally so the service never outlives the test.
            ws.Kill()
            Cerrar()
        End Try
    End Sub

    <Fact>
    Public Sub SalidaASalaADosDestinosSoloConMudanzaYRecordatorio()
        ' A second room destination with its own address, for a selection that points at two
        ' places.
        Dim c As New Cat, sala2 = Fila("tblorigenes", "idorigenes", "nombre_origen, CORREO", "SALA2 " & c.k, $"sala2{c.k}@example.com")
        Dim mudanza = Fila("tblEmpresas_entrega", "idEmpresas_entrega", "nombre_empresa_entrega", "MUDANZAS " & c.k)
        ' sol makes a part with estado 5 and a request with estado 2 whose order is "O"+tag.
        Dim sol = Function(tag As String, destino As Integer) Fila("tblSolicitudes_Ref", "idSolicitudes_Ref", "idRef_asignada, cant, motivo, estado, idDestino, Fecha_Registro, fecha_Asignacion", Refaccion(c, c.idNueva, tag, 5), 1, "O" & tag, 2, destino, Now, Now)
        Dim s1 = sol("Q1" & c.k, c.idOrigen), s2 = sol("Q2" & c.k, sala2), s3 = sol("Q3" & c.k, c.idOrigen)
        ' Copies the part of s3 into a finished request (estado 3) for sala2 dated tomorrow. The
        ' test expects that part to get a reminder mail.
        Db("INSERT INTO tblSolicitudes_Ref (idRef_asignada, cant, motivo, estado, idDestino, Fecha_Registro, fecha_Asignacion) SELECT idRef_asignada, 1, 'OTRA', 3, @p1, @p2, @p2 FROM tblSolicitudes_Ref WHERE idSolicitudes_Ref = @p0", s3, sala2, Now.AddDays(1))
        ' Gives "estado/Correos_Enviados". A null count shows as empty, so "2/" is pending with no
        ' mail and "3/1" is done with one mail.
        Dim estado = Function(idSol As Integer) $"{Db("SELECT estado FROM tblSolicitudes_Ref WHERE idSolicitudes_Ref = @p0", idSol)}/{Db("SELECT Correos_Enviados FROM tblSolicitudes_Ref WHERE idSolicitudes_Ref = @p0", idSol)}"
        Try
            Using ui As New Ui
                Dim f = Abrir(Of frmMovimientoSalas)(Function(p) p.btn196)
                Elegir(f.Grid, "inventario", "Q1" & c.k)
                f.Grid.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("inventario").Value) = "Q2" & c.k).Selected = True
                f.tsbNuevo.PerformClick()
                Dim g = Ui.Find(Of frmAsignarguiamov)()
                g.txtguia.Text = "GX" & c.k
                g.txtEmpresa.SelectedValue = c.idEmpresa
                g.tsbNuevo.PerformClick()
                ' Two destinations with an ordinary company are refused, and s1 stays "2/".
                Assert.Equal({"La selección va dirigida a diferentes destinos, no puede mandarla con la empresa seleccionada"}, ui.Messages)
                Assert.Equal("2/", estado(s1))
                ' With MUDANZAS the same two requests go out together. After the Ui scope they
                ' share one folio with two rows.
                g.txtEmpresa.SelectedValue = mudanza
                g.tsbNuevo.PerformClick()
                Elegir(f.Grid, "inventario", "Q3" & c.k)
                f.ToolStripButton1.PerformClick()
                ' Closing the mail form with tsbSalir sends nothing, so s3 stays "2/".
                Ui.Find(Of frmmail_refacciones)().tsbSalir.PerformClick()
                Assert.Equal("2/", estado(s3))
                Elegir(f.Grid, "inventario", "Q3" & c.k)
                f.ToolStripButton1.PerformClick()
                ' Sending this time marks s3 "3/1". A "Recordatorio" mail listing Q3 goes to the
                ' origin's addresses.
                Ui.Find(Of frmmail_refacciones)().tsbEnviar.PerformClick()
                Assert.Contains("Correo enviado", ui.Messages)
                Assert.DoesNotContain(f.Grid.Rows.Cast(Of DataGridViewRow), Function(r) Not r.IsNewRow AndAlso CStr(r.Cells("inventario").Value) = "Q3" & c.k)
            End Using
            Dim folio = CInt(Db("SELECT folio FROM tblSalidas_salas WHERE guia = @p0 AND idsolicitud = @p1", "GX" & c.k, s2))
            Assert.Equal(2, CInt(Db("SELECT count(*) FROM tblSalidas_salas WHERE folio = @p0", folio)))
            Assert.True(Pdf($"Folios-SALA-{folio}_0.pdf"))
            ' The printed room exit names the MUDANZAS company.
            Assert.Contains("MUDANZAS " & c.k, TextoPdf($"Folios-SALA-{folio}_0.pdf"))
            Assert.Equal({"3/", "3/", "3/1"}, {estado(s1), estado(s2), estado(s3)})
            Assert.Contains($"To: sitio{c.k}@example.com, jefe{c.k}@example.com", Correo("Recordatorio", $"<td>Q3{c.k}</td>"))
        Finally
            Cerrar()
        End Try
    End Sub

    ''' <summary>The reprint of a room exit of eleven items not inventoried: ten on the first sheet, the eleventh under the second's header.</summary>
    <Fact>
    Public Sub SalidaASalaReimprimeOnceRefaccionesEnDosHojas()
        Dim c As New Cat
        For n = 1 To 11
            ' Eleven items without inventory under the folio CInt(c.k). They are only printed, so
            ' no exit row is needed.
            Db("INSERT INTO tblnoinv (Folio_n, inventario, Cantidad, Linea, Descripcion, Marca, Modelo, Serie, Motivo, fecha) VALUES (@p0, @p1, 1, 'CABLES', @p2, 'MARCA', 'MODELO', '', @p3, @p4)", CInt(c.k), $"N{n:00}{c.k}", $"CABLE {n:00}", "ON" & c.k, Now)
        Next
        Try
            Using ui As New Ui
                Sesion.Entrar()
                Forms.frmAsignarguiamov.imprimesalida(c.k)
            End Using
            Dim t = TextoPdf($"Folios-SALA-{c.k}_0.pdf")
            Assert.Contains("CABLE 11", t)
            ' Split gives one more piece than the count of "Descripción", so minus one counts the
            ' headers: two pages.
            Assert.Equal(2, Split(t, "Descripción").Length - 1)
        Finally
            Cerrar()
        End Try
    End Sub

    ''' <summary>Selects the grid's row whose cell holds the value and makes it current, as a click does.</summary>
    Private Shared Sub Elegir(g As DataGridView, columna As String, valor As String)
        ' Selection is cleared first so only the chosen row ends selected. Single fails when no
        ' row, or more than one, holds the value.
        g.ClearSelection()
        Dim fila = g.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells(columna).Value) = valor)
        g.CurrentCell = fila.Cells(columna)
        fila.Selected = True
    End Sub

    ''' <summary>Loads frmsalidasmanto's list of the given kind, selects the part in it and takes the list's action.</summary>
    Private Shared Sub Lista(f As frmsalidasmanto, tipo As Integer, tag As String, Optional cancelar As Boolean = False)
        ' Index 0 opens frmsalida_manto for an exit. Index 1 opens frmAsignarGuiaSalida, or
        ' frmcancelarsalida through btncancel. Index 2 opens frmEntradaManto for the return.
        ' Button1 then loads the list.
        f.txttipo.SelectedIndex = tipo
        f.Button1.PerformClick()
        Elegir(f.Grid, "no_inventario", tag)
        If cancelar Then f.btncancel.PerformClick() Else f.tsbNuevo.PerformClick()
    End Sub

    Private Shared Function Dato(columna As String, idRef As Integer) As Object
        ' The column name is spliced into the SQL text, so only literal names go there.
        Return Db($"SELECT {columna} FROM tblRefacciones WHERE idrefacciones = @p0", idRef)
    End Function

    <Fact>
    Public Sub MantenimientoSaleAlProveedorYRegresaAlAlmacen()
        Dim c As New Cat, tag = "D" & c.k
        Dim idRef = Refaccion(c, c.idDanada, tag)
        Try
            Using ui As New Ui
                Dim f = Atajo(Of frmsalidasmanto)(Keys.M)
                ' Sending to the provider moves estado_ref from 0 to 1.
                Lista(f, 0, tag)
                Dim s = Ui.Find(Of frmsalida_manto)()
                s.txtOrigen.SelectedValue = c.idProveedor
                s.txtmotivo.Text = "NO ENCIENDE " & c.k
                s.tsbNuevo.PerformClick()
                Assert.Equal(1, CInt(Dato("estado_ref", idRef)))
                Lista(f, 1, tag)
                Dim a = Ui.Find(Of frmAsignarGuiaSalida)()
                a.txtpersona.Text = "RECIBE " & c.k
                ' Assigning who receives it and sending the mail moves estado_ref to 2.
                a.tsbNuevo.PerformClick()
                Ui.Find(Of frmmail_refacciones)().tsbEnviar.PerformClick()
                Assert.Equal(2, CInt(Dato("estado_ref", idRef)))
                Lista(f, 2, tag)
                Dim e = Ui.Find(Of frmEntradaManto)()
                e.txtposicion.Text = c.posicion
                e.txtestado.SelectedValue = c.idReparada
                e.txtpersona.Text = "CAMBIO DE FUENTE " & c.k
                ' With checkreparador ticked and no repairer chosen the return is refused.
                ' Unticking it lets the return through and sends the mail.
                e.checkreparador.Checked = True
                e.tsbNuevo.PerformClick()
                Assert.Equal("seleccione el reparador", ui.Messages.Last)
                e.checkreparador.Checked = False
                e.tsbNuevo.PerformClick()
                Assert.Contains("Correo enviado", ui.Messages)
            End Using
            ' After the return the part is back in stock (0), repaired and at the catalogue's
            ' position.
            Assert.Equal({0, c.idReparada, c.idPos}, {CInt(Dato("estado_ref", idRef)), CInt(Dato("idcondicion", idRef)), CInt(Dato("idalmacen", idRef))})
            Assert.Equal("RECIBE " & c.k, Db("SELECT recibe FROM tblsalidas_manto_ref WHERE idref = @p0 AND iddestino = @p1 AND estado = 2 AND comentarios = @p2 AND comentarios_recepcion = @p3", idRef, c.idProveedor, "NO ENCIENDE " & c.k, "CAMBIO DE FUENTE " & c.k))
            Dim folio = CStr(Db("SELECT folio FROM tblsalidas_manto_ref WHERE idref = @p0", idRef))
            Assert.True(Pdf($"Folios-MANTO-{folio}_0.pdf"))
            ' The subject is built from the provider's name and the folio. The mail goes only to
            ' the provider's address, and its row adds the line after the serial.
            Dim m = Correo($"Envio a PROVEEDOR {c.k} MANTO-{folio}", tag)
            Assert.Contains($"To: taller{c.k}@example.com", m)
            Assert.Contains($"<td>{tag}</td> <td>1</td> <td>DESC{c.k}</td> <td>MAR{c.k}</td> <td>MODS{c.k}</td> <td>SER{tag}</td> <td>LIN{c.k}</td>", m)
        Finally
            Cerrar()
        End Try
    End Sub

    ''' <summary>Two damaged parts sent together after one was opened on its own: each exit keeps its own part's condition.</summary>
    <Fact>
    Public Sub MantenimientoSalidaMultipleLlevaLaCondicionDeCadaRefaccion()
        Dim c As New Cat
        Dim verificar = Fila("tblcondiciones", "idcondiciones", "nombre_condicion, nuevo", "VERIFICAR " & c.k, "0")
        ' Y carries its own VERIFICAR condition and Z the damaged one, so the two exit rows must
        ' differ.
        Dim y = Refaccion(c, verificar, "Y" & c.k), z = Refaccion(c, c.idDanada, "Z" & c.k)
        Refaccion(c, c.idDanada, "X" & c.k)
        Try
            Using ui As New Ui
                Dim f = Atajo(Of frmsalidasmanto)(Keys.M)
                ' X is opened alone and its form closed with tsbSalir, leaving no exit before Y
                ' and Z are sent together.
                Lista(f, 0, "X" & c.k)
                Ui.Find(Of frmsalida_manto)().tsbSalir.PerformClick()
                Elegir(f.Grid, "no_inventario", "Y" & c.k)
                f.Grid.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("no_inventario").Value) = "Z" & c.k).Selected = True
                f.tsbNuevo.PerformClick()
                Dim s = Ui.Find(Of frmsalida_manto)()
                s.txtOrigen.SelectedValue = c.idProveedor
                s.txtmotivo.Text = "NO ENCIENDE " & c.k
                s.tsbNuevo.PerformClick()
            End Using
            ' The exit rows are read in the order Y, Z and compared with their parts' conditions.
            Assert.Equal({verificar, c.idDanada}, {y, z}.Select(Function(r) CInt(Db("SELECT idcondicion FROM tblsalidas_manto_ref WHERE idref = @p0", r))))
        Finally
            Cerrar()
        End Try
    End Sub

    <Fact>
    Public Sub MantenimientoCorreoListaLasDoceRefaccionesDelFolio()
        Dim c As New Cat
        For n = 1 To 12
            ' Twelve exit rows share folio CInt(c.k); their parts have estado_ref 2.
            Fila("tblsalidas_manto_ref", "idsalidas_manto_ref", "idref, iddestino, estado, folio, recibe", Refaccion(c, c.idDanada, $"M{n:00}{c.k}", 2), c.idProveedor, 1, CInt(c.k), "RECIBE " & c.k)
        Next
        Try
            Using ui As New Ui
                Sesion.Entrar()
                ' The print routine is called directly with an empty first argument and the folio.
                ' The mail form's table must list the twelfth part, M12.
                Forms.frmAsignarGuiaSalida.imprimemanto("", c.k)
                Assert.Contains($"<td>M12{c.k}</td>", Ui.Find(Of frmmail_refacciones)().tabla)
            End Using
        Finally
            Cerrar()
        End Try
    End Sub

    <Fact>
    Public Sub MantenimientoReimprimeLaSalidaDeUnBienPorSuFolio()
        Dim c As New Cat, tag = "B" & c.k
        ' The asset, with its description, model and brand rows, is made for the reprint's tables.
        Dim bien = Fila("tblBien", "bieIdBien", "bieF_Tag, bieC_Serie, bieF_Descripcion, bieF_Modelo, bieF_Marca", tag, "SER" & tag,
                        Fila("tblDescripcion", "idDescripcion", "NombreDescripcion", "BIEN " & c.k), Fila("tblModelo", "idModelo", "NombreModelo", "MOD" & c.k), Fila("tblMarca", "idMarca", "NombreMarca", "MAR" & c.k))
        ' A non-cancelled exit of type MANTENIMIENTO, whose Folio is the key as a number.
        Fila("tblES", "Folio", "Folio, idBien, idUNS, idUNE, idResponsable, idTipoSalida, feReg, iscancelado", CInt(c.k), bien, 1, 1,
             Fila("tblFuncionarios", "funId", "funNombre_Usuario", "RESP " & c.k), Fila("tblTipoSalida", "idTipoSalida", "TipoSalida", "MANTENIMIENTO"), Now, 0)
        Try
            Using ui As New Ui
                Sesion.Entrar()
                Forms.frmsalidasmanto.reimpreime2(c.k)
            End Using
            ' The reprint by folio writes Folios-{k}_0.pdf containing the asset's tag.
            Assert.Contains(tag, TextoPdf($"Folios-{c.k}_0.pdf"))
        Finally
            Cerrar()
        End Try
    End Sub

    <Fact>
    Public Sub MantenimientoPideFolioDeLaboratorioYCancelaLaSalida()
        Dim c As New Cat, tag = "L" & c.k
        Dim idRef = Refaccion(c, c.idDanada, tag)
        ' The laboratory is a maintenance origin without an address. Choosing it shows the folio
        ' field.
        Dim lab = Fila("tblorigenes", "idorigenes", "nombre_origen, MANTENIMIENTO", "LABORATORIO " & c.k, 1)
        ' Fila returns folio_registro here, the first six digits of the key. For example, k
        ' 123456789 gives 123456, so the next try uses 123457.
        Dim usado = Fila("tblsalidas_manto_ref", "folio_registro", "idref, iddestino, estado, folio_registro", Refaccion(c, c.idDanada, "U" & c.k), lab, 2, CInt(c.k.Substring(0, 6)))
        Try
            Using ui As New Ui
                Dim f = Abrir(Of frmsalidasmanto)(Function(p) p.btn311)
                Lista(f, 0, tag)
                Dim s = Ui.Find(Of frmsalida_manto)()
                s.txtOrigen.SelectedValue = lab
                Assert.True(s.txtfolio.Visible)
                s.txtfolio.Text = usado.ToString
                s.tsbNuevo.PerformClick()
                ' A folio already used by another exit is refused.
                Assert.Equal({"El folio ya existe, ingrese uno distinto"}, ui.Messages)
                s.txtfolio.Text = (usado + 1).ToString
                s.tsbNuevo.PerformClick()
                ' With cancelar, btncancel opens frmcancelarsalida for the part that is out.
                Lista(f, 1, tag, cancelar:=True)
                Dim x = Ui.Find(Of frmcancelarsalida)()
                x.txtpersona.Text = "SIN PRESUPUESTO " & c.k
                x.tsbNuevo.PerformClick()
            End Using
            ' Cancelling returns the part to stock (0), and its exit row gets estado -1 with the
            ' reason.
            Assert.Equal(0, CInt(Dato("estado_ref", idRef)))
            Assert.Equal(-1, CInt(Db("SELECT estado FROM tblsalidas_manto_ref WHERE idref = @p0 AND folio_registro = @p1 AND motivo_cancelacion = @p2", idRef, usado + 1, "SIN PRESUPUESTO " & c.k)))
        Finally
            Cerrar()
        End Try
    End Sub

    <Fact>
    Public Sub BajaRetiraLaRefaccionConSuActa()
        Dim c As New Cat, tag = "B" & c.k
        Dim idRef = Refaccion(c, c.idBaja, tag)
        ' The Folios folder is created before the retirement so its act PDF can be written there.
        My.Computer.FileSystem.CreateDirectory(IO.Path.Combine(Environment.GetEnvironmentVariable("ACTIVOS_DATA"), "C:", "ControlActivos", "Folios"))
        Try
            Using ui As New Ui
                Dim f = Atajo(Of frmBajaRefacciones)(Keys.B)
                Elegir(f.Grid, "no_inventario", tag)
                f.tsbNuevo.PerformClick()
                Dim b = Ui.Find(Of frmbajaconfirmar)()
                ' Button2 opens frmnoinv. Its row of quantity 2 is stored in tblnoinvref under the
                ' retirement folio.
                b.Button2.PerformClick()
                Dim n = Ui.Find(Of frmnoinv)()
                n.DataGridView1.Rows.Add("2", "NB" & c.k, "MOUSE", "MARCA", "MODELO", "", "ROTO")
                n.Button1.PerformClick()
                ' The text typed here is stored as the part's acta_baja.
                b.txtpersona.Text = "ACTA " & c.k
                b.tsbNuevo.PerformClick()
                Dim m = Ui.Find(Of frmmail_refacciones)()
                m.txtpara.Text = $"bajas{c.k}@example.com"
                m.tsbEnviar.PerformClick()
                ' Only the first and last messages are checked: the confirmation and "Correo
                ' enviado".
                Assert.Equal({"Las refacciones seleccionadas se deshabilitarán del sistema, desea continuar?", "Correo enviado"}, {ui.Messages.First, ui.Messages.Last})
                Assert.DoesNotContain(f.Grid.Rows.Cast(Of DataGridViewRow), Function(r) CStr(r.Cells("no_inventario").Value) = tag)
            End Using
            ' A retired part has estado_ref 10.
            Assert.Equal({"10", "ACTA " & c.k}, {CStr(Dato("estado_ref", idRef)), CStr(Dato("acta_baja", idRef))})
            Dim folio = CInt(Db("SELECT folio FROM tblSalidas_salas WHERE idrefa = @p0 AND isbaja = 1", idRef))
            Assert.Equal(2, CInt(Db("SELECT Cantidad FROM tblnoinvref WHERE Folio_n = @p0 AND inventario = @p1", folio, "NB" & c.k)))
            Assert.True(Pdf($"Folios-BAJA-BAJA-{folio}_0.pdf"))
            ' The check needs only "NB" followed by the first six digits of the key in the PDF
            ' text.
            Assert.Contains("NB" & c.k.Substring(0, 6), TextoPdf($"Folios-BAJA-BAJA-{folio}_0.pdf"))
            Assert.Contains($"BAJA-{folio}", TextoPdf($"Folios-BAJA-BAJA-{folio}_0.pdf"))
            Dim mail = Correo("Registro de baja", tag)
            Assert.Contains($"<td>{tag}</td> <td>1</td> <td>DESC{c.k}</td>", mail)
        Finally
            Cerrar()
        End Try
    End Sub

    ''' <summary>Answers the next open-file dialog with a workbook, made by the Excel stand-in, of one sheet and its rows (the first the header).</summary>
    Private Shared Sub Libro(ui As Ui, hoja As String, ParamArray filas()() As Object)
        ' The workbook is built through Excel interop. Cells are 1-based, hence r + 1 and c + 1.
        Dim wb = New Excel.Application().Workbooks.Add()
        wb.Worksheets(1).Name = hoja
        For r = 0 To filas.Length - 1
            For c = 0 To filas(r).Length - 1
                wb.Worksheets(1).Cells(r + 1, c + 1) = filas(r)(c)
            Next
        Next
        ' A fresh key gives the saved workbook a name no other test uses.
        Dim ruta = IO.Path.Combine(IO.Path.GetTempPath(), Nuevo() & ".xlsx")
        wb.SaveAs(ruta)
        Const bf = BindingFlags.NonPublic Or BindingFlags.Instance
        ' Then_ receives a step that returns False until a visible DialogForm exists. The step
        ' then fills the dialog's file name and presses its open button.
        ui.Then_(Function()
                     Dim f = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(x) x.GetType().Name = "DialogForm" AndAlso x.Visible)
                     If f Is Nothing Then Return False
                     ' The dialog form's private owner field holds the FileDialog. Its private
                     ' combo box and open handler are reached by reflection, so the step depends
                     ' on those private members of the WinForms in use.
                     Dim d = f.GetType().GetField("owner", bf).GetValue(f)
                     CType(GetType(FileDialog).GetField("fileNameComboBox", bf).GetValue(d), ComboBox).Text = ruta
                     GetType(FileDialog).GetMethod("OnClickOpenSaveButton", bf).Invoke(d, {Nothing, EventArgs.Empty})
                     Return True
                 End Function)
    End Sub

    <Fact>
    Public Sub EntradaImportaLasRefaccionesDeExcel()
        Dim c As New Cat, guia = "6" & c.k
        Dim idEntrada = Fila("tblnuevaentrada", "idnuevaentrada", "guia, idempresa, idorigen, fecha, fecha_apertura, finalizado", guia, c.idEmpresa, c.idOrigen, Now, Now, 0)
        Try
            Using ui As New Ui
                Dim f = Abrir(Of frmEntradasRef)(Function(p) p.btn310)
                f.txtOrigen.SelectedValue = idEntrada
                f.tsbModificar.PerformClick()
                ' Pressing tsbExportarListado shows the file dialog that Libro answers. Each of
                ' the three rows after the header tests one case.
                Libro(ui, "ENTRADAS", {"CLAVE", "INVENTARIO", "SERIE", "OBSERVACIONES", "POSICION", "CONDICION", "CERRADO", "MOTIVO", "CANTIDAD", "AVISO", "DETALLES"},
                      {c.clave, "", "", "CAJA", c.posicion, "NUEVA " & c.k, "SI", "OX" & c.k, "4", "NA", ""},
                      {"S" & c.clave, "X" & c.k, "SX" & c.k, "", c.posicion, "NUEVA " & c.k, "NO", "OY" & c.k, "1", "SI", "PENDIENTE"},
                      {"S" & c.clave, "", "SZ" & c.k, "", c.posicion, "NUEVA " & c.k, "SI", "OZ" & c.k, "1", "NA", ""})
                Ui.Find(Of frmagregaRefaccion)().tsbExportarListado.PerformClick()
                ' The third row is serial-tracked and has no inventory, so it is refused with
                ' "Ingrese un no. de inventario".
                Assert.Contains("Ingrese un no. de inventario", ui.Messages)
                ' The CERRADO "SI" row shows its MOTIVO in Cerrado and the "NO" row shows its
                ' DETALLES. So the grid holds "/4/OX" and "X/1/PENDIENTE", and the refused row is
                ' absent.
                Assert.Equal({"/4/OX" & c.k, "X" & c.k & "/1/PENDIENTE"}, f.Grid.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) $"{r.Cells("Inventario").Value}/{r.Cells("Cantidad").Value}/{r.Cells("Cerrado").Value}"))
            End Using
            ' The serial-tracked row is stored pending with its serial, PENDIENTE and llevaserie
            ' '1'.
            Assert.Equal("SX" & c.k, Db("SELECT serie FROM tblProvisional WHERE guia = @p0 AND inventario = @p1 AND cerrado = 'PENDIENTE' AND llevaserie = '1'", idEntrada.ToString, "X" & c.k))
        Finally
            Cerrar()
        End Try
    End Sub
End Class
