Imports System.Data.SqlClient

''' <summary>Procesos de inventario: Inventarios, Sincronizar and the RFID screens, on the device stand-ins.</summary>
Public Class InventarioTests
    ''' <summary>pfAbrirConexionEx reads Password, which a machine set up through frmConfigDB holds next to Pass.</summary>
    Shared Sub New()
        SaveSetting("ControldeActivos", "General", "Password", GetSetting("ControldeActivos", "General", "Pass"))
    End Sub

    Private Shared Function Dato(sql As String, ParamArray v() As Object) As Object
        Using cn As New SqlConnection(New TortebexInfoSystem.AccesoBD().Cadena), cmd As New SqlCommand(sql, cn)
            For i = 0 To v.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, v(i))
            Next
            cn.Open()
            Return cmd.ExecuteScalar()
        End Using
    End Function

    Private Shared Function Nuevo() As String
        Return "T" & Guid.NewGuid.ToString("N").Substring(0, 10).ToUpper
    End Function

    ''' <summary>An asset of the signed-in unit with its own catalog rows; returns its id.</summary>
    Private Shared Function Bien(tag As String, Optional inventario As Object = Nothing, Optional restringido As Boolean = False) As Integer
        Dim ins = Function(tabla As String, col As String, id As String) CInt(Dato($"INSERT INTO {tabla} ({col}) OUTPUT inserted.{id} VALUES (@p0)", tag))
        Dim ubi = CInt(Dato("INSERT INTO tblUbicacion (NombreUbicacion, idRegion) OUTPUT inserted.idUbicacion VALUES (@p0, @p1)", tag, ins("tblRegion", "NombreRegion", "idRegion")))
        Dim edif = CInt(Dato("INSERT INTO tblEdificio (NombreEdificio, idUbicacion, idUN) OUTPUT inserted.idEdificio VALUES (@p0, @p1, 1)", tag, ubi))
        Dim piso = CInt(Dato("INSERT INTO tblPiso (NombrePiso, idEdificio) OUTPUT inserted.idPiso VALUES (@p0, @p1)", tag, edif))
        Dim tipo = CInt(Dato("INSERT INTO tblTipoActivo (NombreTA, idClaseActivo) OUTPUT inserted.idTipoActivo VALUES (@p0, @p1)", tag, ins("tblClaseActivo", "NombreCA", "idClaseActivo")))
        Return CInt(Dato("INSERT INTO tblBien (bieF_Tag, bieC_Serie, bieF_Nombre_Usuario, bieF_Fecha_Inventario, bieF_Restringido, bieF_Tipo_Activo, bieF_Area, bieF_Piso, bieF_Centro_Costos, " &
                         "bieF_No_Estacion, bieF_Descripcion, bieF_Modelo, bieF_Marca, bieF_Tipo_Propiedad, bieF_Ubicacion, bieF_No_Edificio, bieC_Codigo_Equipo, bieF_Placa_Anterior, bieC_Fecha_Adquisicion, bienImagen) " &
                         "OUTPUT inserted.bieIdBien VALUES (@p0, @p0, @p0, @p1, @p2, @p3, @p4, @p5, 1, @p6, @p7, @p8, @p9, @p10, @p0, @p0, @p0, @p0, GETDATE(), '')",
                         tag, If(inventario, DBNull.Value), restringido, tipo, ins("tblArea", "NombreArea", "idArea"), piso, ins("tblEstacion", "NombreEstacion", "idEstacion"),
                         ins("tblDescripcion", "NombreDescripcion", "idDescripcion"), ins("tblModelo", "NombreModelo", "idModelo"), ins("tblMarca", "NombreMarca", "idMarca"), ins("tblTipoPropiedad", "NombreTP", "idTipoPropiedad")))
    End Function

    ''' <summary>The signed-in main window: the one already up, or a new sign-in.</summary>
    Private Shared Function Principal() As frmPrincipalEx
        Dim f = Ui.Find(Of frmPrincipalEx)()
        Return If(f IsNot Nothing AndAlso f.Visible, f, Sesion.Entrar())
    End Function

    ''' <summary>Opens the screen from the main window's Procesos de inventario item and returns it.</summary>
    Private Shared Function Abrir(Of T As Form)(item As ToolStripItem) As T
        item.PerformClick()
        Ui.WaitUntil(Function() Ui.Find(Of T)() IsNot Nothing AndAlso Ui.Find(Of T)().Visible)
        Return Ui.Find(Of T)()
    End Function

    <Fact>
    Public Sub InventariosListaEncontradosYNoEncontrados()
        Dim hallado = Nuevo(), perdido = Nuevo()
        Bien(hallado, Date.Today)
        Bien(perdido, Date.Today.AddYears(-1))
        Using ui As New Ui
            Dim f = Abrir(Of frmInventarios)(Principal().catinventarios)
            f.ChkEncontrados.Checked = True
            f.btnConsultar.PerformClick()
            Assert.Equal({"No ha seleccionado las unidades de Consulta"}, ui.Messages)
            f.CheckBox1.Checked = True
            f.btnConsultar.PerformClick()
            Dim tags = Function() f.dgvReporte2.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) CStr(r.Cells("TAG").Value)).ToList()
            Assert.Contains(hallado, tags())
            Assert.DoesNotContain(perdido, tags())
            f.ChkNoEncontrados.Checked = True
            f.btnConsultar.PerformClick()
            Assert.Contains(perdido, tags())
            Assert.DoesNotContain(hallado, tags())
            My.Computer.FileSystem.CreateDirectory("C:/ControlActivos/INVENTARIOS")
            f.btnExportar.PerformClick()
            Dim libro = My.Computer.FileSystem.ReadAllText($"C:/ControlActivos/INVENTARIOS/INVENTARIO {Now.Day}-{Now.Month}-{Now.Year}.xls")
            Assert.Matches(hallado & "<(.|\n)*?>ENCONTRADO<", libro)
            Assert.Matches(perdido & "<(.|\n)*?>NO ENCONTRADO<", libro)
            f.Close()
        End Using
    End Sub

    ''' <summary>Avance por mes: assets of the unit verified up to each month of the chosen year, and its export.</summary>
    <Fact>
    Public Sub InventariosAvancePorMes()
        Dim b = Bien(Nuevo(), New Date(2018, 3, 15))
        Dato("INSERT INTO tblES (Folio, idBien, ispendiente, istransito, iscompleto, iscambiofolio, iscancelado, idUNS, idUNE, feReg) VALUES (@p0, @p1, 1, 1, 1, 0, 0, 1, 1, @p2)", New Random().Next(100000, 999999), b, New Date(2018, 3, 20))
        Using ui As New Ui
            Dim f = Abrir(Of frmInventarios)(Principal().catinventarios)
            f.TabControl1.SelectedTab = f.TabPage5
            f.comboano.Text = "2018"
            f.Button8.PerformClick()
            Dim mes = Function(m As Integer) f.DGV.Rows.Cast(Of DataGridViewRow).First(Function(r) CInt(r.Cells("idm").Value) = m)
            Assert.Equal(0, CInt(mes(2).Cells("Verificados").Value))
            Assert.True(CInt(mes(3).Cells("Verificados").Value) >= 1)
            Assert.EndsWith("%", CStr(mes(3).Cells("Avance").Value))
            Assert.True(CInt(mes(3).Cells("Total_Entradas").Value) >= 1) ' the year is the entry's, not tblmes's
            f.Button9.PerformClick()
            Assert.Contains(">March<", My.Computer.FileSystem.ReadAllText("C:/ControlActivos/CONSULTA.xls"))
            f.Close()
        End Using
    End Sub

    ''' <summary>Entradas y Salidas: the folios in the chosen state, exported as a workbook and as a PDF.</summary>
    <Fact>
    Public Sub InventariosEntradasYSalidas()
        Dim transito = Nuevo(), completo = Nuevo()
        Dim folio = New Random().Next(100000, 999999)
        Dato("INSERT INTO tblES (Folio, idBien, ispendiente, istransito, iscompleto, iscambiofolio, iscancelado, idUNS, idUNE, feReg) VALUES (@p0, @p1, 1, 1, 0, 0, 0, 1, 1, GETDATE())", folio, Bien(transito))
        Dato("INSERT INTO tblES (Folio, idBien, ispendiente, istransito, iscompleto, iscambiofolio, iscancelado, idUNS, idUNE, feReg) VALUES (@p0, @p1, 1, 1, 1, 0, 0, 1, 1, GETDATE())", folio + 1, Bien(completo))
        Using ui As New Ui
            Dim f = Abrir(Of frmInventarios)(Principal().catinventarios)
            f.TabControl1.SelectedTab = f.TabPage4
            f.radTipoConsulta.Checked = True
            f.ComboBox2.SelectedIndex = 1
            f.Button5.PerformClick()
            Dim tags = f.DataGridView2.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) CStr(r.Cells("TAG").Value)).ToList()
            Assert.Contains(transito, tags)
            Assert.DoesNotContain(completo, tags)
            f.Button7.PerformClick()
            Assert.Contains(transito, My.Computer.FileSystem.ReadAllText("C:/ControlActivos/ENTRADAS Y SALIDAS.xls"))
            f.RadioButton1.Checked = True
            f.Button7.PerformClick()
            Assert.StartsWith("%PDF", My.Computer.FileSystem.ReadAllText($"C:/ControlActivos/Inventarios-{Now.Year}-{Now.Month}-{Now.Day}.pdf"))
            f.Close()
        End Using
    End Sub

    Private Shared Function Lineas(archivo As String) As String()
        Return My.Computer.FileSystem.ReadAllText(archivo).Split({vbCrLf, vbLf}, StringSplitOptions.RemoveEmptyEntries)
    End Function

    Private Shared Sub Escribir(archivo As String, lineas As String())
        My.Computer.FileSystem.WriteAllText(archivo, String.Join(vbCrLf, lineas) & vbCrLf, False)
    End Sub

    ''' <summary>A fresh folder playing the device, its path ending in a separator as a drive root's does.</summary>
    Private Shared Function Carpeta() As String
        Dim dir = IO.Path.Combine(IO.Path.GetTempPath(), Nuevo())
        My.Computer.FileSystem.CreateDirectory(dir)
        Return dir & "/"
    End Function

    ''' <summary>Sincronizar through the Ruta1 folder: Enviar bienes writes the asset list, Recibir inventario applies the readings.</summary>
    <Fact>
    Public Sub SincronizarCarpetaEnviaBienesYRecibeInventario()
        Dim tag = Nuevo(), dev = Carpeta()
        Bien(tag)
        SaveSetting("ControldeActivos", "General", "Ruta1", dev)
        SaveSetting("ControldeActivos", "General", "av2", "NO")
        Using ui As New Ui
            Dim f = Abrir(Of frmCrearCatalogoMobile)(Principal().catsincronizar)
            f.CheckBox4.Checked = True
            f.Button10.PerformClick()
            Dim linea = Lineas(dev & "NBIENES.Txt").Single(Function(l) l.Contains(tag)).Split("|"c)
            Assert.Equal("0", linea(4))
            linea(4) = "1"
            Escribir(dev & "BIENES.txt", {"ID,TAG", String.Join("|", linea)})
            f.Button11.PerformClick()
            Assert.Equal(Date.Today, CDate(Dato("SELECT bieF_Fecha_Inventario FROM tblBien WHERE bieF_Tag = @p0", tag)).Date)
            Assert.Equal(1, CInt(Dato("SELECT COUNT(*) FROM tblInv WHERE Tag = @p0", tag)))
            Assert.Equal(dev, GetSetting("ControldeActivos", "General", "Ruta1"))
            f.Close()
        End Using
    End Sub

    ''' <summary>Sincronizar through the Ruta1 folder: a found reading of TORTEBEX.Txt is logged once and adds its new asset once.</summary>
    <Fact>
    Public Sub SincronizarCarpetaRegistraLecturaUnaVez()
        Dim tag = Nuevo(), dev = Carpeta()
        Dato("INSERT INTO tblArea (areArea) VALUES (@p0)", tag)
        Dato("INSERT INTO tblEdificio (ed_Edificio) VALUES (@p0)", tag)
        Dato("INSERT INTO tblPiso (ps_piso) VALUES (@p0)", tag)
        Dato("INSERT INTO tblFuncionarios (funNombre_Usuario) VALUES (@p0)", tag)
        SaveSetting("ControldeActivos", "General", "Ruta1", dev)
        SaveSetting("ControldeActivos", "General", "av2", "NO")
        ' A TORTEBEX.TXT left by an earlier run would be read instead of the copy TORTEBEX.Txt; the names differ in case only
        For Each viejo In My.Computer.FileSystem.GetFiles(Application.StartupPath, FileIO.SearchOption.SearchTopLevelOnly, "TORTEBEX.*")
            My.Computer.FileSystem.DeleteFile(viejo)
        Next
        Escribir(dev & "TORTEBEX.Txt", {"ID,TAG,USUARIO,AREA,ENCONTRADO,DESC,MARCA,SERIE,OBSERVACION,EDIFICIO,PISO,ESTACION", $"1,{tag},{tag},{tag},1,{tag},{tag},{tag},0,{tag},{tag},{tag}"})
        Using ui As New Ui
            Dim f = Abrir(Of frmCrearCatalogoMobile)(Principal().catsincronizar)
            f.Button2.PerformClick()
            Assert.Equal(1, CInt(Dato("SELECT COUNT(*) FROM tblInv WHERE Tag = @p0", tag)))
            Assert.Equal(1, CInt(Dato("SELECT COUNT(*) FROM tblBien WHERE bieF_Tag = @p0", tag)))
            f.Close()
        End Using
    End Sub

    ''' <summary>Sincronizar through the Ruta1 folder: the new property type and asset class of NEWCAT.Txt are added and read back.</summary>
    <Fact>
    Public Sub SincronizarCarpetaAgregaNuevosCatalogos()
        Dim tipo = Nuevo(), clase = Nuevo(), dev = Carpeta()
        SaveSetting("ControldeActivos", "General", "Ruta1", dev)
        SaveSetting("ControldeActivos", "General", "av2", "NO")
        Escribir(dev & "NEWCAT.Txt", {"ID,DATO,CATALOGO,RELACION", $"1,{tipo},tblTipoPropiedad,0", $"2,{clase},tblClaseActivo,0"})
        Using ui As New Ui
            Dim f = Abrir(Of frmCrearCatalogoMobile)(Principal().catsincronizar)
            f.Button6.PerformClick()
            Assert.Equal(2, f.DataGridView1.Rows.Cast(Of DataGridViewRow).Count(Function(r) r.DefaultCellStyle.BackColor = Drawing.Color.Green))
            Assert.Equal(1, CInt(Dato("SELECT COUNT(*) FROM tblClaseActivo WHERE NombreCA = @p0", clase)))
            f.Close()
        End Using
    End Sub

    ''' <summary>Sincronizar through the Ruta1 folder: the incidents of INCI.txt are recorded; a run that cannot reach the database leaves the file for the next one.</summary>
    <Fact>
    Public Sub SincronizarCarpetaRegistraIncidencias()
        Dim tag = Nuevo(), dev = Carpeta(), servidor = GetSetting("ControldeActivos", "General", "Server")
        SaveSetting("ControldeActivos", "General", "Ruta1", dev)
        SaveSetting("ControldeActivos", "General", "av2", "NO")
        Escribir(dev & "INCI.txt", {"ID,TAG,COLUMNA,ANTERIOR,NUEVO,FECHA", $"1,{tag},bieC_Serie,S1,S2,2018-05-04"})
        Using ui As New Ui
            Dim f = Abrir(Of frmCrearCatalogoMobile)(Principal().catsincronizar)
            SaveSetting("ControldeActivos", "General", "Server", "127.0.0.1,1")
            Try
                f.Button9.PerformClick()
            Finally
                SaveSetting("ControldeActivos", "General", "Server", servidor)
            End Try
            f.Button9.PerformClick()
            Assert.Equal(1, CInt(Dato("SELECT COUNT(*) FROM tblInsidencias WHERE TAG = @p0", tag)))
            f.Close()
        End Using
    End Sub

    ''' <summary>Sincronizar with the Android handheld: Enviar catálogos pushes them, Cargar lecturas applies the tags it read.</summary>
    <Fact>
    Public Sub SincronizarAndroidEnviaCatalogosYCargaLecturas()
        Dim tag = Nuevo(), dev = Carpeta(), viejo = Nuevo()
        Bien(tag)
        Environment.SetEnvironmentVariable("ANDROID_DEVICE_DIR", dev)
        SaveSetting("ControldeActivos", "General", "Ruta1", dev)
        SaveSetting("ControldeActivos", "General", "av2", "SI")
        Using ui As New Ui
            Dim f = Abrir(Of frmCrearCatalogoMobile)(Principal().catsincronizar)
            Assert.True(f.CheckBox1.Checked)
            ' Recibir inventario from a device without BIENES.txt: the one left in the program folder is not imported
            Escribir(IO.Path.Combine(Application.StartupPath, "BIENES.txt"), {"H", $"0|{viejo}|U|A|1|D|M|S|X|X|X|X|MO"})
            f.CheckBox3.Checked = True
            f.Button11.PerformClick()
            Assert.Equal(0, CInt(Dato("SELECT COUNT(*) FROM tblInv WHERE Tag = @p0", viejo)))
            f.Button3.PerformClick()
            Dim sd = dev & "sdcard/"
            Assert.Contains(tag, My.Computer.FileSystem.ReadAllText(sd & "MARCA.Txt"))
            Assert.Equal("admin, admin admin", Lineas(sd & "USER.Txt")(1)) ' the handheld's login, from the session and not from the settings
            Assert.Equal("", GetSetting("ControldeActivos", "General", "setpass", ""))
            Dim bienes = Lineas(sd & "xBIENES.Txt")
            Dim linea = bienes.Single(Function(l) l.Contains(tag)).Split(","c)
            linea(11) = "1"
            linea(12) = "2018-05-04 10:00:00"
            Escribir(sd & "xBIENES.txt", {bienes(0), String.Join(",", linea)})
            Escribir(sd & "UNIDADNEGOCIO.txt", Lineas(sd & "UNIDADNEGOCIO.Txt"))
            ' Cargar lecturas from a device without NEWCAT.Txt: the one left in the program folder adds no catalog
            Escribir(IO.Path.Combine(Application.StartupPath, "NEWCAT.Txt"), {"ID,DATO,CATALOGO,RELACION", $"1,{viejo},tblClaseActivo,0"})
            f.Button4.PerformClick()
            Assert.Equal(0, CInt(Dato("SELECT COUNT(*) FROM tblClaseActivo WHERE NombreCA = @p0", viejo)))
            Escribir(sd & "NEWCAT.Txt", {"ID,DATO,CATALOGO"})
            f.Button4.PerformClick()
            Assert.Equal(New Date(2018, 5, 4, 10, 0, 0), CDate(Dato("SELECT bieF_Fecha_Inventario FROM tblBien WHERE bieF_Tag = @p0", tag)))
            f.Close()
        End Using
    End Sub

    ''' <summary>Starts a device stand-in of stubs/Devices and waits for its first line (listening or linked).</summary>
    Private Shared Function Dispositivo(script As String, argumentos As String) As Process
        Dim raiz = IO.Path.GetFullPath(IO.Path.Combine(IO.Path.GetDirectoryName(GetType(InventarioTests).Assembly.Location), "..", "..", "..", "..", ".."))
        Dim p = Process.Start(New ProcessStartInfo("python3", $"""{IO.Path.Combine(raiz, "stubs", "Devices", script)}"" --lifetime 120 {argumentos}") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        p.StandardOutput.ReadLine()
        Threading.Tasks.Task.Run(Function() p.StandardOutput.ReadToEnd())
        Return p
    End Function

    ''' <summary>
    ''' Lets the program's message loop run, as a modal pause, until cond holds or the time is up. DoEvents
    ''' would not return while the reader screens poll every 20 ms.
    ''' </summary>
    Private Shared Function Esperar(cond As Func(Of Boolean), Optional segundos As Integer = 20) As Boolean
        Dim limite = Date.Now.AddSeconds(segundos)
        Using pausa As New Form With {.ShowInTaskbar = False, .StartPosition = FormStartPosition.Manual, .Location = New Drawing.Point(-200, -200), .Size = New Drawing.Size(10, 10)}, reloj As New Timer With {.Interval = 100}
            AddHandler reloj.Tick, Sub() If cond() OrElse Date.Now > limite Then pausa.Close()
            reloj.Start()
            pausa.ShowDialog()
        End Using
        Return cond()
    End Function

    Private Shared Sub Parar(p As Process)
        If Not p.HasExited Then p.Kill()
    End Sub

    Private Shared Sub Ajustes(ParamArray pares() As String)
        For i = 0 To pares.Length - 1 Step 2
            SaveSetting("ControldeActivos", "General", pares(i), pares(i + 1))
        Next
    End Sub

    Private Shared Function Registros(tag As String) As String
        Dim r = Dato("SELECT MAX(regStatus) FROM tblregistro WHERE regTag = @p0", tag)
        Return If(IsDBNull(r), Nothing, CStr(r))
    End Function

    ''' <summary>Demostración over TCP: the reader's two tags are shown, looked up and logged; the unknown one as not found.</summary>
    <Fact>
    Public Sub DemostracionLeePorRed()
        Dim tag = Nuevo(), otro = Nuevo()
        Bien(tag)
        Ajustes("RFIDIP", "127.0.11.1", "10001", "15111", "TipoLectura", "True", "Relevador", "False")
        Dim lector = Dispositivo("rfid_tortebex.py", $"--tcp 127.0.11.1:15111 --interval 0.3 {tag} {otro}")
        Dim f As frmEjemplo = Nothing
        Try
            Using ui As New Ui
                f = Abrir(Of frmEjemplo)(Principal().tsbDemostracion)
                f.btnConectar.PerformClick()
                f.btnleer.PerformClick()
                Assert.True(Esperar(Function() Registros(tag) IsNot Nothing AndAlso Registros(otro) IsNot Nothing))
                Assert.Equal("Autorizado", Registros(tag))
                Assert.Equal("¡Item No Encontrado: ", Registros(otro))
                Assert.Equal(otro & "!", f.lblObservaciones2.Text)
                f.btnDetener.PerformClick()
            End Using
        Finally
            f?.btnDesconectar.PerformClick()
            f?.Close()
            Parar(lector)
        End Try
    End Sub

    ''' <summary>Demostración on the serial reader: a restricted asset is denied and an SMS goes out through the GSM modem.</summary>
    <Fact>
    Public Sub DemostracionLeePorSerieYAvisaPorSms()
        Dim tag = Nuevo(), pty = "/tmp/" & tag, sms = IO.Path.GetTempFileName()
        Bien(tag, restringido:=True)
        Ajustes("TipoLectura", "False", "RFIDPort", pty & ".rfid", "Relevador", "False", "SMSMail", "True", "WebMail", "False", "Compañia", "Tel", "COM2", pty & ".gsm", "4770000000", "4771234567")
        Dim lector = Dispositivo("rfid_tortebex.py", $"--pty {pty}.rfid --interval 0.3 {tag}")
        Dim modem = Dispositivo("gsm_modem.py", $"--pty {pty}.gsm --record {sms}")
        Dim f As frmEjemplo = Nothing
        Try
            Using ui As New Ui
                f = Abrir(Of frmEjemplo)(Principal().tsbDemostracion)
                f.btnConectar.PerformClick()
                f.btnleer.PerformClick()
                Assert.True(Esperar(Function() Registros(tag) IsNot Nothing AndAlso My.Computer.FileSystem.ReadAllText(sms).Contains(tag)), $"{Registros(tag)} {f.lblObservaciones.Text} {My.Computer.FileSystem.ReadAllText(sms)}")
                Assert.Equal("Acceso denegado!!!!!!!", Registros(tag))
                Assert.Contains("""number"": ""4771234567""", My.Computer.FileSystem.ReadAllText(sms))
                f.btnDetener.PerformClick()
            End Using
        Finally
            f?.btnDesconectar.PerformClick()
            f?.Close()
            Parar(lector)
            Parar(modem)
        End Try
    End Sub

    ''' <summary>Demostración on a machine where the reading mode and relay were never saved: connecting fails quietly with no reader, and a restricted asset with no serial typed in is denied.</summary>
    <Fact>
    Public Sub DemostracionSinAjustesDeniegaRestringidoSinSerie()
        Dim tag = Nuevo()
        Dato("UPDATE tblBien SET bieC_Serie = NULL WHERE bieIdBien = @p0", Bien(tag, restringido:=True))
        Ajustes("SMSMail", "False", "WebMail", "False", "RFIDPort", "/tmp/" & tag)
        For Each ajuste In {"TipoLectura", "Relevador"}
            Try
                DeleteSetting("ControldeActivos", "General", ajuste)
            Catch ex As ArgumentException
            End Try
        Next
        Dim f As frmEjemplo = Nothing
        Try
            Using ui As New Ui
                f = Abrir(Of frmEjemplo)(Principal().tsbDemostracion)
                f.btnConectar.PerformClick()
                f.TextBox1.Text = tag
                Assert.Equal("Acceso denegado!!!!!!!", f.lblObservaciones.Text)
                Assert.Equal("Acceso denegado!!!!!!!", Registros(tag))
            End Using
        Finally
            f?.Close()
        End Try
    End Sub

    ''' <summary>Demostración by hand: a tag logged today two hours earlier is logged again.</summary>
    <Fact>
    Public Sub DemostracionRegistraLecturaDeOtraHora()
        Dim tag = Nuevo()
        Bien(tag)
        Dato("INSERT INTO tblregistro (regTag, regStatus, regDate, regTime) VALUES (@p0, 'Autorizado', @p1, @p2)", tag, Format(Now(), "yyyy/MM/dd"), Format(Now().AddHours(-2), "hh") & ":59")
        Ajustes("TipoLectura", "False", "Relevador", "False")
        Dim f As frmEjemplo = Nothing
        Try
            Using ui As New Ui
                f = Abrir(Of frmEjemplo)(Principal().tsbDemostracion)
                f.TextBox1.Text = tag
                Assert.Equal(2, CInt(Dato("SELECT COUNT(*) FROM tblregistro WHERE regTag = @p0", tag)))
            End Using
        Finally
            f?.Close()
        End Try
    End Sub

    ''' <summary>
    ''' A data folder (setting RutaDatos) whose tmp\images holds the fallback No.jpg, both as the program's path
    ''' names it and as libgdiplus opens it (it does not map the backslashes, MONO_IOMAP does).
    ''' </summary>
    Private Shared Function Datos() As String
        Dim dir = Carpeta().TrimEnd("/"c)
        Dim png = Convert.FromBase64String("iVBORw0KGgoAAAANSUhEUgAAAAEAAAABCAIAAACQd1PeAAAADElEQVR4nGP4z8AAAAMBAQDJ/pLvAAAAAElFTkSuQmCC")
        My.Computer.FileSystem.CreateDirectory(dir & "/tmp/images")
        My.Computer.FileSystem.WriteAllBytes(dir & "/tmp/images/No.jpg", png, False)
        Process.Start(New ProcessStartInfo("cp", $"{dir}/tmp/images/No.jpg ""{dir}\tmp\images\No.jpg""") With {.UseShellExecute = False}).WaitForExit()
        SaveSetting("ControldeActivos", "General", "RutaDatos", dir)
        Return dir
    End Function

    ''' <summary>Entradas y Salidas RFID: the reader's restricted asset is shown, logged and reported by SMS; an unknown tag is only shown.</summary>
    <Fact>
    Public Sub EntradasYSalidasLeeEtiquetasYAvisaRestringidos()
        Dim tag = Nuevo(), otro = Nuevo(), pty = "/tmp/" & tag, sms = IO.Path.GetTempFileName()
        Bien(tag, restringido:=True)
        Datos()
        Ajustes("RFIDIP", "127.0.11.1", "COM2", pty & ".gsm", "4770000000", "4771234567")
        Dim lector = Dispositivo("rfid_clientez.py", $"--listen 127.0.11.1:7086 --interval 0.5 {tag} {otro}")
        Dim modem = Dispositivo("gsm_modem.py", $"--pty {pty}.gsm --record {sms}")
        Dim f As frmEntradasSalidas = Nothing
        Try
            Using ui As New Ui
                f = Abrir(Of frmEntradasSalidas)(Principal().tsbEjemplos)
                f.btnConectar.PerformClick()
                Assert.True(Esperar(Function() f.LblNoTag.Text = otro))
                Assert.Equal("1", Registros(tag))
                Assert.Null(Registros(otro))
                Assert.Equal(tag, f.ImgBn1.Tag)
                Assert.True(Esperar(Function() My.Computer.FileSystem.ReadAllText(sms).Contains("NO AUTORIZADO")))
                Assert.Contains("""number"": ""4771234567""", My.Computer.FileSystem.ReadAllText(sms))
            End Using
        Finally
            f?.btnDesconectar.PerformClick()
            f?.Close()
            Parar(lector)
            Parar(modem)
        End Try
    End Sub

    ''' <summary>Entradas y Salidas: a whole "#tag$" frame from the framed reader shows its tag; an asset whose image file is missing is shown and logged under its own tag; a pass logged today, read again minutes later, is not logged twice; a frame holding a single space is passed over.</summary>
    <Fact>
    Public Sub EntradasYSalidasLeeUnaTramaCompleta()
        Dim tag = Nuevo(), sinImagen = Nuevo()
        Dato("UPDATE tblBien SET bienImagen = 'falta.jpg' WHERE bieIdBien = @p0", Bien(sinImagen))
        Datos()
        Dim f As frmEntradasSalidas = Nothing
        Try
            Using ui As New Ui
                f = Abrir(Of frmEntradasSalidas)(Principal().tsbEjemplos)
                f.mdDatos("#" & tag & "$")
                Assert.Equal(tag, f.LblNoTag.Text)
                f.mdDatos("#" & sinImagen & "$")
                Assert.Equal(sinImagen, f.LblNoTag.Text)
                Assert.Equal("0", Registros(sinImagen))
                f.mdDatos("#" & tag & "$")
                f.mdDatos("#" & sinImagen & "$")
                Assert.Equal(1, CInt(Dato("SELECT COUNT(*) FROM tblregistro WHERE regTag = @p0 AND regDate = @p1", sinImagen, Format(Now, "yyyy/MM/dd"))))
                ' on the reader's thread, as the reader's events come: the frame after the blank one is read and the call returns
                Dim lector As New Threading.Thread(Sub() f.mdDatos("# $#" & tag & "$")) With {.IsBackground = True}
                lector.Start()
                Assert.True(Esperar(Function() Not lector.IsAlive, 10))
                Assert.Equal(tag, f.LblNoTag.Text)
            End Using
        Finally
            f?.Close()
        End Try
    End Sub

    ''' <summary>Realizar Resguardo: the serial reader's tags are listed once each and saved as the cubicle's workbook, once its folder is there.</summary>
    <Fact>
    Public Sub ResguardoListaEtiquetasYLasGuarda()
        Dim tag = Nuevo(), otro = Nuevo(), pty = "/tmp/" & tag, dir = Datos()
        Ajustes("TipoLectura", "False", "RFIDPort", pty)
        Dim lector = Dispositivo("rfid_tortebex.py", $"--pty {pty} --interval 0.2 --rounds 2 {tag} {otro}")
        Dim f As frmNuevoResguardo = Nothing
        Try
            Using ui As New Ui
                f = Abrir(Of frmNuevoResguardo)(Principal().tsbRealizarResguardo)
                Dim ajenas = 0 ' rows added off the UI thread
                AddHandler f.dgvResguardos.RowsAdded, Sub() If f.InvokeRequired Then ajenas += 1
                Dim cultura = Threading.Thread.CurrentThread.CurrentCulture.Name
                f.btnConectar.PerformClick()
                f.btnLeer.PerformClick()
                Dim tags = Function() f.dgvResguardos.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("Tag").Value)).ToList()
                Assert.True(Esperar(Function() tags().Count = 2))
                Esperar(Function() False, 1)
                Assert.Equal({tag, otro}, tags())
                Assert.Equal(0, ajenas)
                f.btnDetener.PerformClick()
                f.txtCubiculo.Text = tag
                ' no Resguardos folder yet: the failed save is reported, not as saved, and the screen is left ready
                f.btnGuardarDirecto.PerformClick()
                Assert.Contains(ui.Messages, Function(m) m.StartsWith("No se pudo guardar el archivo"))
                Assert.DoesNotContain(ui.Messages, Function(m) m.StartsWith("Se Guardo"))
                Assert.Equal(Cursors.Default, f.Cursor)
                Assert.Equal(cultura, Threading.Thread.CurrentThread.CurrentCulture.Name)
                My.Computer.FileSystem.CreateDirectory(dir & "/Resguardos")
                f.btnGuardarDirecto.PerformClick()
                Dim libro = Process.Start(New ProcessStartInfo("unzip", $"-p {dir}/Resguardos/{tag}.xlsx") With {.UseShellExecute = False, .RedirectStandardOutput = True}).StandardOutput.ReadToEnd()
                Assert.Contains(otro, libro)
                Assert.Contains("TOTAL DE ACTIVOS : 2", libro)
            End Using
        Finally
            f?.btnDesconectar.PerformClick()
            f?.Close()
            Parar(lector)
        End Try
    End Sub

    ''' <summary>Registro RFID: the day's reads by verdict and their summary (its export button is hidden).</summary>
    <Fact>
    Public Sub RegistroConsultaLecturasDelDia()
        Dim bien = Nuevo(), negado = Nuevo()
        For Each r In {(bien, "0"), (negado, "1")}
            Dato("INSERT INTO tblregistro (regTag, regDetalle, regStatus, regDate, regTime, regResting) VALUES (@p0, @p0, 'Autorizado', @p1, '10:00', @p2)", r.Item1, Format(Now, "yyyy/MM/dd"), r.Item2)
        Next
        Using ui As New Ui
            Dim f = Abrir(Of frmRegistrooEx)(Principal().tsbREgistro)
            Dim tags = Function() f.dgvReporte.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) CStr(r.Cells("No. Tag").Value)).ToList()
            f.chktodo.Checked = False
            f.btnConsultar.PerformClick() ' no criterion: the warning, and no query
            Assert.Empty(tags())
            f.chkCorrectos.Checked = True
            f.btnConsultar.PerformClick()
            Assert.Contains(bien, tags())
            Assert.DoesNotContain(negado, tags())
            f.chktodo.Checked = True
            f.btnConsultar.PerformClick()
            Assert.Contains(negado, tags())
            Assert.True(CInt(f.lbldesconocidos.Text) >= 1)
            f.Close()
        End Using
    End Sub

    ''' <summary>Preparar inventario with a Windows CE handheld: the assets chosen in the filter go to the device, its inventories come back.</summary>
    <Fact>
    Public Sub SincronizarWindowsCeFiltraBienesYTraeInventarios()
        Dim tag = Nuevo(), otro = Nuevo(), dev = Carpeta(), dir = Datos()
        Bien(tag)
        Bien(otro)
        Dato("UPDATE tblUbicacion SET ubiUbicacion = NombreUbicacion WHERE NombreUbicacion = @p0", tag)
        My.Computer.FileSystem.CreateDirectory(dev & "Activos/Datos")
        My.Computer.FileSystem.CreateDirectory(dev & "Activos/Inventarios")
        My.Computer.FileSystem.WriteAllText(dev & "Activos/Inventarios/" & tag & ".txt", tag, False)
        Dim quien = Nuevo()
        My.Computer.FileSystem.CreateDirectory(dev & "Activos/Aso")
        Escribir(dev & "Activos/Aso/" & tag & ".a3k", {quien, tag})
        Environment.SetEnvironmentVariable("RAPI_DEVICE_DIR", dev)
        Ajustes("CarpetaHandHeld", "\Activos\Datos\")
        Using ui As New Ui
            Dim f = Abrir(Of frmCrearCatalogoMobile)(Principal().catsincronizar)
            ui.OnForm(Of frmBienesSelec)(Sub(d)
                                             d.cboFUbicacion.SelectedItem = tag
                                             d.cmdAceptar.PerformClick()
                                         End Sub)
            f.cmdCrearCatalogo.PerformClick()
            Assert.True(Esperar(Function() Ui.Find(Of Inventario)() IsNot Nothing))
            Dim bienes = My.Computer.FileSystem.ReadAllText(dev & "Activos/Datos/cBienes.txt")
            Assert.Contains(tag, bienes)
            Assert.DoesNotContain(otro, bienes)
            Assert.True(My.Computer.FileSystem.FileExists(dir & "/tmp/" & tag & ".txt"))
            Assert.False(My.Computer.FileSystem.FileExists(dev & "Activos/Inventarios/" & tag & ".txt"))
            Assert.True(Esperar(Function() CStr(Dato("SELECT bieF_Nombre_Usuario FROM tblBien WHERE bieF_Tag = @p0", tag)) = quien))
            Assert.Equal(0, CInt(Dato("SELECT COUNT(*) FROM tblBien WHERE bieF_Tag = @p0", quien)))
            Ui.Find(Of Inventario)().Close()
            f.Close()
        End Using
    End Sub
End Class
