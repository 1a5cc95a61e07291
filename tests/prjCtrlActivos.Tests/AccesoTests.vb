Imports System.Data.SqlClient

''' <summary>
''' The start to the main window (login, business unit, permissions, sessions), the connection
''' settings screen, the SQL screen and the registration screens, through the program's own forms.
''' </summary>
Public Class AccesoTests

    ''' <summary>
    ''' Counts every row of tblloglogin. Tests read it before and after a login and expect exactly
    ''' one more, so each session must add one row.
    ''' </summary>
    Private Shared Function Sesiones() As Integer
        Return CInt(Db("SELECT COUNT(*) FROM tblloglogin"))
    End Function

    ''' <summary>A user with the password "Clave" and the given profile in the given unit; returns its name.</summary>
    Private Shared Function NuevoUsuario(permisos As String, Optional unidad As Integer = 1, Optional nombre As String = Nothing) As String
        ' Guid format "N" gives 32 hex digits with no hyphens; the first 8 make a name such as
        ' u3f9a0c1e that earlier runs are unlikely to have left behind.
        nombre = If(nombre, "u" & Guid.NewGuid().ToString("N").Substring(0, 8))
        ' usuId and usuIdFunc both take MAX(usuId) + 1 from the same statement, so the new row
        ' gets the next id after the highest. The password is stored as the literal 'Clave', and
        ' the profile text goes into usuPermisos as given.
        Db("INSERT INTO tblUsuarios (usuId, usuNombre, usuPass, usuIdFunc, usuPermisos, idUnidadNegocio) SELECT MAX(usuId) + 1, @p0, 'Clave', MAX(usuId) + 1, @p1, @p2 FROM tblUsuarios", nombre, permisos, unidad)
        Return nombre
    End Function

    ''' <summary>Clicks a button of frmConfigDB on its own tab, as the user does.</summary>
    Private Shared Sub Pulsar(f As frmConfigDB, b As Button)
        ' The button must sit somewhere under a TabPage; the loop climbs the parent chain from the
        ' button until it reaches that page.
        Dim c As Control = b
        While Not TypeOf c Is TabPage
            c = c.Parent
        End While
        ' PerformClick raises Click only when the button can be selected, which needs it and all
        ' its parents visible and enabled, so its tab has to be the selected one.
        f.TabControl1.SelectedTab = CType(c, TabPage)
        b.Visible = True ' Crear BDatos is kept hidden on its tab
        b.PerformClick()
    End Sub

    ''' <summary>
    ''' Closes the main window, disposing first the login and the dialogs and message boxes its windows
    ''' own: Mono's finalizer of a dialog whose owner is gone throws and ends the test run.
    ''' </summary>
    Private Shared Sub Salir(f As Form)
        ' Concat lists the MDI children first, then the main window, then the login window. Every
        ' dialog owned anywhere under them is disposed before its owner goes.
        For Each d In f.MdiChildren.Concat({f, Forms.frmacceso})
            Soltar(d)
        Next
        ' The login window is disposed only after its owned forms are gone; the main window is
        ' closed last.
        Forms.frmacceso.Dispose()
        f.Close()
    End Sub

    Private Shared Sub Soltar(f As Form)
        ' Recursing before disposing means a dialog owned by a dialog is disposed before its
        ' owner.
        For Each o In f.OwnedForms
            Soltar(o)
            o.Dispose()
        Next
    End Sub

    <Fact>
    Public Sub ElAdministradorEntraConSusPermisosYSusPendientes()
        ' Sesiones is read before Entrar, so the count checked at the end must grow by exactly the
        ' one row this login writes.
        Dim antes = Sesiones()
        Dim f = Entrar()
        Try
            Assert.Equal("si", f.lblUsuario.Text)
            Assert.Equal("Unidad de Negocio Seleccionada: UNIDAD PRINCIPAL", f.lblUnidadN.Text)
            Assert.True(f.catconfigurar.Enabled)
            ' Only the shape of the pending count is checked, since the number depends on the
            ' data.
            Assert.Matches("^Pendientes: \d+$", f.lblpendientes.Text)
            Assert.Equal(antes + 1, Sesiones())
        Finally
            ' Salir runs in Finally, so a failed assertion still releases the windows before the
            ' next test.
            Salir(f)
        End Try
    End Sub

    <Fact>
    Public Sub LosItemsSiguenElPerfilYLaContrasenaIgnoraMayusculas()
        ' The stored password is 'Clave' and the typed one is 'CLAVE', so the login succeeds only
        ' if the comparison ignores case. Profile 1/108 is expected to enable Configurar and
        ' disable Inventarios.
        Dim f = Entrar(NuevoUsuario("1/108"), "CLAVE")
        Try
            Assert.Equal("si", f.lblUsuario.Text)
            Assert.True(f.catconfigurar.Enabled)
            Assert.False(f.catinventarios.Enabled)
        Finally
            Salir(f)
        End Try
    End Sub

    <Fact>
    Public Sub UnUsuarioOContrasenaErroneosSeRechazanYElAccesoPideOtraVez()
        Using ui As New Ui
            ' One OnForm handler is registered for each failed attempt, and each fills the next
            ' login window that appears. The first attempt names an unknown user; the second gives
            ' admin a wrong password.
            For Each intento In {"nadie/admin", "admin/otra"}
                ui.OnForm(Of frmacceso)(Sub(a)
                                            a.comboun.SelectedIndex = 0
                                            a.txtUsuario.Text = intento.Split("/"c)(0)
                                            a.txtPassword.Text = intento.Split("/"c)(1)
                                            ' BeginInvoke posts the click to the message queue, so
                                            ' Aceptar runs after the handler has returned, not
                                            ' inside it.
                                            a.BeginInvoke(New Action(AddressOf a.btnAceptar.PerformClick))
                                        End Sub)
            Next
            ' The third login window gets the valid admin pair through Login, which lets the main
            ' window open.
            Login(ui, "admin", "admin")
            Forms.frmPrincipalEx.Show()
            ui.Drain()
            ' The two messages arrive in attempt order: unknown user first, then wrong password.
            ' The texts must match the program's exactly, spelling included.
            Assert.Equal({"El ususario indicado no es correcto", "La contraseña no es correcta"}, ui.Messages)
        End Using
        Assert.Equal("si", Forms.frmPrincipalEx.lblUsuario.Text)
        Salir(Forms.frmPrincipalEx)
    End Sub

    <Fact>
    Public Sub CambiarUnidadDeNegocioEntraEnLaOtraUnidadYNoEnUnaSinCuenta()
        Dim unidad = "ZZ UNIDAD " & Guid.NewGuid().ToString("N").Substring(0, 6)
        ' OUTPUT inserted.idUnidadNegocio makes the INSERT return the new identity, which Db hands
        ' back as the unit id. The second unit, with ' AJENA' appended, never gets a user.
        Dim id = CInt(Db("INSERT INTO tblUnidadNegocio (NombreUN, idEmpresa) OUTPUT inserted.idUnidadNegocio VALUES (@p0, 1)", unidad))
        Dim ajena = CInt(Db("INSERT INTO tblUnidadNegocio (NombreUN, idEmpresa) OUTPUT inserted.idUnidadNegocio VALUES (@p0, 1)", unidad & " AJENA"))
        ' The inner call creates the user in unit 1 with profile 1/108. The outer call reuses that
        ' name for a second row in the new unit with profile 1/106, so one name has accounts in
        ' two units with different profiles.
        Dim f = Entrar(NuevoUsuario("1/106", id, NuevoUsuario("1/108")), "Clave")
        Try
            Using ui As New Ui
                ' Switching to a unit where the name has no row must be refused with the
                ' unknown-user message.
                f.comboun.SelectedValue = ajena
                f.ToolStripButton4.PerformClick()
                Assert.Equal({"El ususario indicado no es correcto"}, ui.Messages)
            End Using
            f.comboun.SelectedValue = id
            f.ToolStripButton4.PerformClick()
            Assert.Equal("Unidad de Negocio Seleccionada: " & unidad, f.lblUnidadN.Text)
            Assert.True(f.catinventarios.Enabled)
            ' The profile now comes from the new unit's row, with Inventarios on and Configurar
            ' off, the reverse of the unit-1 profile 1/108.
            Assert.False(f.catconfigurar.Enabled)
            ' The unit is new, so exactly one session row tagged with its id shows that the switch
            ' logged one session there.
            Assert.Equal(1, CInt(Db("SELECT COUNT(*) FROM tblloglogin WHERE idun = @p0", id)))
        Finally
            Salir(f)
        End Try
    End Sub

    <Fact>
    Public Sub CerrarSesionPideElAccesoDeNuevo()
        Dim f = Entrar()
        ' Sesiones is read after Entrar, so the +1 checked at the end counts only the second
        ' login.
        Dim antes = Sesiones()
        Try
            Using ui As New Ui
                ' The login window that closing the session brings up is answered in advance with
                ' a new user whose profile is just '1'.
                Login(ui, NuevoUsuario("1"), "Clave")
                f.tsbCatCSesion.PerformClick()
                ui.Drain()
            End Using
            ' The main window must be fully opaque again, with Configurar off under the second
            ' user's profile.
            Assert.Equal(1.0, f.Opacity)
            Assert.False(f.catconfigurar.Enabled)
            Assert.Equal(antes + 1, Sesiones())
        Finally
            Salir(f)
        End Try
    End Sub

    ''' <summary>Opens Configurar BD from the main window and returns it.</summary>
    Private Shared Function ConfigDB(f As frmPrincipalEx) As frmConfigDB
        ' The click is expected to show the default instance, which Forms.frmConfigDB then
        ' returns.
        f.catconfigurar.PerformClick()
        Return Forms.frmConfigDB
    End Function

    <Fact>
    Public Sub VerificarLaConexionConElServidorYConUnoQueNoEsta()
        ' Finally writes this value back, so whatever the verify step saves under Server does not
        ' outlast the test.
        Dim servidor = GetSetting("ControldeActivos", "General", "Server", "")
        Dim f = Entrar()
        Try
            Dim c = ConfigDB(f)
            Using ui As New Ui
                c.sql.Checked = True
                c.cboDB.Text = GetSetting("ControldeActivos", "General", "DB", "")
                c.txtUsuario.Text = GetSetting("ControldeActivos", "General", "Usuario", "")
                c.txtPass.Text = GetSetting("ControldeActivos", "General", "Pass", "")
                For Each s In {servidor, "127.0.0.1,1"}
                    c.cboServer.Text = s
                    Pulsar(c, c.btnVerificar)
                Next
                Assert.Equal("La prueba de Conexión es Correcta", ui.Messages(0))
                ' The second message only has to differ from the success text; the test does not
                ' fix the failure wording.
                Assert.NotEqual(ui.Messages(0), ui.Messages(1))
            End Using
        Finally
            SaveSetting("ControldeActivos", "General", "Server", servidor)
            Salir(f)
        End Try
    End Sub

    ''' <summary>The server Configurar BD saved (in ServerP and Server) stays when the main window loads again.</summary>
    <Fact>
    Public Sub ElServidorConfiguradoSigueAlCargarLaVentanaPrincipal()
        ' GetAllSettings gives a two-dimensional array of name/value pairs for the section.
        ' Finally uses it to write every saved setting back.
        Dim antes = GetAllSettings("ControldeActivos", "General"), servidor = GetSetting("ControldeActivos", "General", "Server", "")
        SaveSetting("ControldeActivos", "General", "ServerP", servidor)
        Try
            ' def is private and is reached by reflection on the default main window without
            ' showing it. Server must come out equal to the ServerP value just saved.
            GetType(frmPrincipalEx).GetMethod("def", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Forms.frmPrincipalEx, Nothing) ' Load's first step
            Assert.Equal(servidor, GetSetting("ControldeActivos", "General", "Server", ""))
        Finally
            ' Column 0 of each row holds the setting name and column 1 its value.
            For i = 0 To antes.GetUpperBound(0)
                SaveSetting("ControldeActivos", "General", antes(i, 0), antes(i, 1))
            Next
        End Try
    End Sub

    <Fact>
    Public Sub RespaldarEscribeElRespaldoYRestaurarDevuelveLosDatos()
        Dim marca = Guid.NewGuid().ToString("N")
        Dim f = Entrar()
        Try
            Dim c = ConfigDB(f)
            Using ui As New Ui
                ' Through the path mapping, this Windows path lands in a folder literally named
                ' C:. That is why the existence check below combines ACTIVOS_DATA, "C:" and the
                ' file name.
                c.txtrutaserver.Text = "C:\respaldo_" & marca & ".bak"
                Pulsar(c, c.Button11)
                ' The row is written after the path is saved but before Respaldar, so it is inside
                ' the backup. After it is deleted, restoring must bring back exactly one.
                Db("INSERT INTO tblLog (fecha, tipo, usuario) VALUES (GETDATE(), 'respaldo', @p0)", marca)
                Pulsar(c, c.Button9)
                Assert.True(My.Computer.FileSystem.FileExists(IO.Path.Combine(Environment.GetEnvironmentVariable("ACTIVOS_DATA"), "C:", "respaldo_" & marca & ".bak")))
                Db("DELETE FROM tblLog WHERE usuario = @p0", marca)
                c.Button10.Enabled = True ' as the administrator's unlock leaves it
                Pulsar(c, c.Button10)
                ' Messages appear in click order: path saved (Button11), backup done (Button9),
                ' restore done (Button10).
                Assert.Equal({"Ruta de backup guardada con éxito", "La información fué respaldada con éxito", "La información fué restaurada"}, ui.Messages)
            End Using
            Assert.Equal(1, CInt(Db("SELECT COUNT(*) FROM tblLog WHERE usuario = @p0", marca)))
        Finally
            Salir(f)
        End Try
    End Sub

    <Fact>
    Public Sub ExportarInformacionEscribeCadaTablaEnLaCarpetaDelDia()
        Dim marca = Guid.NewGuid().ToString("N")
        Db("INSERT INTO tblArea (NombreArea) VALUES (@p0)", "AREA " & marca)
        ' The other columns copy MIN values from existing users, so they refer to values already
        ' in use. The marked password lets the check below see whether passwords are exported.
        Db("INSERT INTO tblUsuarios (usuId, usuNombre, usuPass, usuIdFunc, usuPermisos, idUnidadNegocio, idperfil) SELECT MAX(usuId) + 1, @p0, @p1, MIN(usuIdFunc), '1', MIN(idUnidadNegocio), MIN(idperfil) FROM tblUsuarios", "U" & marca, "P" & marca)
        Dim f = Entrar()
        Try
            Dim c = ConfigDB(f)
            Using ui As New Ui
                c.txtrutaserver.Text = "C:\exportar_" & marca & ".bak" ' the backup that ends the export goes where Respaldar's does
                Pulsar(c, c.Button11)
                Pulsar(c, c.Button12)
                ' Only the last message is checked, since the export's other messages are not
                ' fixed here.
                Assert.Equal("La información fué respaldada con éxito", ui.Messages.Last())
            End Using
            ' The folder name is RESPALDO followed by the unpadded day, the two-digit month and
            ' the year. For example, day 7 of month 9 gives RESPALDO709 followed by the four-digit
            ' year.
            Dim hoja = My.Computer.FileSystem.ReadAllText("C:/ControlActivos/RESPALDO" & Now.Day & Now.Month.ToString("00") & Now.Year & "/AREA.xls")
            ' The sheet is read as text and searched for the SpreadsheetML string cell holding the
            ' new area.
            Assert.Contains("<Data ss:Type=""String"">AREA " & marca & "</Data>", hoja)
            Dim usuarios = My.Computer.FileSystem.ReadAllText("C:/ControlActivos/RESPALDO" & Now.Day & Now.Month.ToString("00") & Now.Year & "/USUARIOS.xls")
            Assert.Contains("U" & marca, usuarios)
            Assert.DoesNotContain("P" & marca, usuarios) ' no password leaves the database
            Assert.True(My.Computer.FileSystem.FileExists("C:/exportar_" & marca & ".bak"))
        Finally
            Salir(f)
        End Try
    End Sub

    <Fact>
    Public Sub ElLogoGuardadoSeCopiaConSuNombreYSeVeEnLaVentanaPrincipal()
        Dim marca = Guid.NewGuid().ToString("N"), tmp = IO.Path.GetTempPath()
        Dim foto = IO.Path.Combine(tmp, "logo" & marca & ".jpg"), plantilla = IO.Path.Combine(tmp, "plantilla" & marca & ".xls")
        Using b As New Drawing.Bitmap(8, 8)
            b.Save(foto, Drawing.Imaging.ImageFormat.Jpeg)
        End Using
        ' The template is just a byte copy of the JPEG under an .xls name; nothing in this test
        ' reads it as a workbook.
        FileCopy(foto, plantilla)
        ' Both settings are kept so Finally can put back whatever the save step overwrites.
        Dim logo = GetSetting("ControldeActivos", "General", "logo", ""), inventario = GetSetting("ControldeActivos", "General", "PlantillaInventario", "")
        Dim f = Entrar()
        Try
            Dim c = ConfigDB(f)
            Using ui As New Ui
                Archivo(ui, foto)
                Pulsar(c, c.Button1)
                Archivo(ui, plantilla) ' a template picked afterwards goes through the same file dialog
                Pulsar(c, c.cmdPlantillaInventarios)
                Pulsar(c, c.btnGuardarImagen)
                Assert.Equal({"Cambios Guardados"}, ui.Messages)
            End Using
            ' The default "@" makes the path fail to exist when RutaDatos was never set, instead
            ' of pointing at the working folder. Backslashes become slashes before the check.
            Assert.True(My.Computer.FileSystem.FileExists((GetSetting("ControldeActivos", "General", "RutaDatos", "@") & "\tmp\images\logo" & marca & ".jpg").Replace("\", "/")))
            ' A non-null background shows that the saved logo was loaded into the main window.
            Assert.NotNull(f.BackgroundImage)
        Finally
            SaveSetting("ControldeActivos", "General", "logo", logo)
            SaveSetting("ControldeActivos", "General", "PlantillaInventario", inventario)
            Salir(f)
        End Try
    End Sub

    <Fact>
    Public Sub ConsultarMovimientosMasivosYCrearBDatosAbrenSusPantallas()
        Dim marca = Guid.NewGuid().ToString("N")
        Db("INSERT INTO tblLog (fecha, tipo, usuario) VALUES (GETDATE(), 'masivo', @p0)", marca)
        Dim f = Entrar()
        Try
            Dim c = ConfigDB(f)
            c.btnConsultar.Enabled = True ' as the administrator's unlock leaves it
            Pulsar(c, c.btnConsultar)
            Assert.True(Forms.frmLog.Visible)
            ' Grid.DataSource is cast to DataTable, so the log screen must bind a table. The row
            ' written above is found by its marca in the usuario column.
            Assert.Contains(CType(Forms.frmLog.Grid.DataSource, DataTable).Rows.Cast(Of DataRow)(), Function(r) r("usuario").ToString = marca)
            Forms.frmLog.Close()
            Dim aviso As String = Nothing
            Using ui As New Ui
                ' The handler runs when the create-database dialog appears, records its label and
                ' closes it, so the click on Button7 can return.
                ui.OnForm(Of frmCrearBD)(Sub(d)
                                             aviso = d.LabelInfo.Text
                                             d.Close()
                                         End Sub)
                Pulsar(c, c.Button7)
            End Using
            Assert.Equal("Indica la base de datos a crear y selecciona la instancia", aviso)
        Finally
            Salir(f)
        End Try
    End Sub

    <Fact>
    Public Sub SQLManEjecutaLaConsultaEscrita()
        Dim f = Entrar()
        Try
            f.ToolStripMenuItem37.PerformClick()
            Dim s = Forms.frmSQLMan
            Using ui As New Ui ' the key comes from the settings: none set keeps the panel locked, the set one opens it
                s.txtcon.Text = "clave del administrador"
                s.ToolStripButton2.PerformClick()
                Assert.False(s.Panel2.Enabled)
                ' Before ClaveSQLMan is saved, the typed key leaves Panel2 disabled; the same text
                ' after saving must unlock it.
                SaveSetting("ControldeActivos", "General", "ClaveSQLMan", "clave del administrador")
                s.txtcon.Text = "clave del administrador"
                s.ToolStripButton2.PerformClick()
                ' Only the first, refused attempt shows a message; the accepted one adds none.
                Assert.Equal({"Ingrese la clave correcta"}, ui.Messages)
            End Using
            Assert.True(s.Panel2.Enabled)
            s.txtconsulta.Text = "SELECT usuNombre, usuIdFunc FROM tblUsuarios WHERE usuNombre = 'ADMIN'"
            s.Button1.PerformClick()
            Assert.Equal("Total: 1", s.lbltot.Text)
            ' The filter 'ADMIN' matches the stored 'admin', so the database comparison ignores
            ' case, and the grid shows the stored lowercase value.
            Assert.Equal("admin", s.DataGridView1.Rows(0).Cells(0).Value)
        Finally
            Salir(f)
        End Try
    End Sub

    <Fact>
    Public Sub ElRegistroRechazaUnCodigoInventadoYLaSolicitudDelEquipo()
        Dim f = Entrar()
        Try
            Dim r = Forms.frmRegistro
            r.MdiParent = f
            r.Show()
            Using ui As New Ui
                r.Button1.PerformClick()
                ' The request code this machine produces is read from frmRegistrando and then
                ' typed as if it were the key; it must be refused just like the invented code.
                Forms.frmRegistrando.Button1.PerformClick()
                Dim solicitud = Forms.frmRegistrando.txtCode.Text
                Assert.NotEqual("", solicitud)
                For Each codigo In {solicitud, "AF350-0000-1111-2222"}
                    r.txtCode.Text = codigo
                    r.btnRegistrar.PerformClick()
                Next
                Assert.Equal({"Clave Incorrecta", "Clave Incorrecta"}, ui.Messages)
            End Using
            ' verRegistro staying false shows that neither refused code registered the program.
            Assert.False(verRegistro())
            Forms.frmRegistrando.Close()
        Finally
            Salir(f)
        End Try
    End Sub

    <Fact>
    Public Sub LosAyudantesDeDatosRecibenParametrosYLeenComoSqlServer()
        ' A random nine-digit folio keeps this run's rows apart from those of other runs.
        Dim folio = New Random().Next(100000000, 999999999)
        Dim fecha As New Date(2024, 3, 5, 14, 7, 9)
        Dim doc As Byte() = {0, 1, 2, 255, 128}
        Dim cmd As New SqlCommand With {.Connection = pfAbrirConexionEx()}
        cmd.Connection.Open()
        cmd.Parameters.AddWithValue("@folio", folio)
        cmd.Parameters.AddWithValue("@fecha", fecha)
        cmd.Parameters.AddWithValue("@cancelado", True)
        cmd.Parameters.AddWithValue("@doc", doc)
        ' Two single-row INSERTs in one batch are expected to report 2, the affected rows summed
        ' over both statements.
        Assert.Equal(2, pfExecQuery("INSERT INTO tblES (Folio, feReg, iscancelado) VALUES (@folio, @fecha, @cancelado); INSERT INTO tblrepofolios (idrepofolios, archivo) VALUES (@folio, @doc)", cmd))
        cmd.Connection.Close()
        Dim fila = pfExecQuerySelect("SELECT feReg, iscancelado, archivo FROM [tblES] INNER JOIN dbo.tblrepofolios ON idrepofolios = Folio WHERE Folio = " & folio).Tables(0).Rows(0)
        ' The date, bit and varbinary values must come back as the same Date, Boolean True and the
        ' same five bytes.
        Assert.Equal(fecha, fila("feReg"))
        Assert.Equal(True, fila("iscancelado"))
        Assert.Equal(doc, fila("archivo"))

        Dim donde = " FROM tblES WHERE Folio = " & folio
        ' getdato is expected to return the named column as text. FechaSQLinicio and FechaSQLfin
        ' must bound the stored date, time included, so that BETWEEN finds the row.
        Assert.Equal("1", getdato("SELECT TOP 1 COUNT(*) AS n" & donde & " AND iscancelado = 1 AND feReg BETWEEN " & FechaSQLinicio(fecha) & " AND " & FechaSQLfin(fecha), "n"))
        ' DATEDIFF counts 5 day boundaries from feReg (day 5, 14:07:09) to day 10 at midnight,
        ' with style 112 reading the string as yyyymmdd. YEAR and MONTH give 2024 and 3, and IIF
        ' adds F before the folio. The four columns come back joined by '@' in select order.
        Assert.Equal("5@2024@3@F" & folio, getdatos("SELECT DATEDIFF(day, feReg, CONVERT(DATETIME, '20240310', 112)), YEAR(feReg), MONTH(feReg), IIF(iscancelado = 1, 'F', 'X') + CAST(Folio AS VARCHAR(10))" & donde, 4))
        Assert.Equal("admin", lfGetDato("SELECT usuNombre FROM JalvofenBD.dbo.tblUsuarios WHERE usuNombre = 'ADMIN' AND usuPass LIKE 'AD%'", "usuNombre"))
        ' The row exists, so the IF skips the DELETE. A batch that runs no insert, update or
        ' delete reports -1.
        Assert.Equal(-1, pfExecQuery("IF NOT EXISTS (SELECT *" & donde & ") BEGIN DELETE FROM tblES END", Nothing))
        ' Here the IF takes the UPDATE branch on the one row, so 1 is reported, and the string
        ' 'False' is stored as bit 0.
        Assert.Equal(1, pfExecQuery("IF EXISTS (SELECT *" & donde & ") BEGIN UPDATE tblES SET iscancelado = 'False' WHERE Folio = " & folio & " END ELSE BEGIN DELETE FROM tblES END", Nothing))
        ' The bit column comes back from getdato as the text "False".
        Assert.Equal("False", getdato("SELECT iscancelado" & donde, "iscancelado"))
        ' getfolio must give a number above the folio just stored.
        Assert.True(getfolio() > folio)
        ' lfGetColumn must return the OUTPUT value of the INSERT as non-empty text.
        Assert.NotEqual("", lfGetColumn("INSERT INTO tblDatosInv (descripcion) OUTPUT inserted.idDatosInv VALUES ('inventario')"))
    End Sub
End Class
