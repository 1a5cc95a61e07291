' Main MDI window logic: it seeds connection settings, runs the login loop, sets menu captions and
' permission-based enabling, and opens child forms from menu clicks. Load runs in a fixed order.
' It seeds settings through def, applies captions for the idioma language, and hides the window.
' It then repeats the login dialog until it returns without an exception, ends the process if
' lblUsuario reads "no", shows the window, and applies permissions through lfVerificarPermisos and
' then provisional. Almost every click handler takes a form's default instance, makes it a child
' of this window placed at the shared locLocation, and shows it. Generic catalogues go through
' lfAbrirCatalago, while mdRegistro and mdEnabled read registration state from the
' ControldeActivos/General settings to lock or unlock the menus.
Imports System.IO
Imports Microsoft.VisualBasic.Compatibility.VB6
Imports System.Data.SqlClient
Imports OpenNETCF.Desktop.Communication
Imports AndroidLib
Partial Public Class frmPrincipalEx
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Treats each toolbar item's Tag as a permission id checked against lblPermisos.Text. Val
    ''' reads the leading number, so a Tag of "115" checks permission 115, while an empty or
    ''' non-numeric Tag gives 0 and leaves that item's Enabled state as it was. Only top-level items
    ''' and the direct drop-down items of split buttons are visited; drop-downs of other button
    ''' types and deeper nested menus are not.
    ''' </summary>
    Private Sub lfVerificarPermisosLocales()
        Dim barTemporal As ToolStripItem
        For Each barTemporal In tsPrincipal.Items
            ' The CInt conversion runs only for positive values, so items without a numeric Tag
            ' are never passed to lfTienePermisos.
            If Val(barTemporal.Tag) > 0 Then
                barTemporal.Enabled = lfTienePermisos(lblPermisos.Text, CInt(Val(barTemporal.Tag)))
            End If
            ' The split button itself was already handled above; this second pass applies the same
            ' Tag rule to each of its direct drop-down items.
            If TypeOf barTemporal Is ToolStripSplitButton Then
                Dim btnTemporal As ToolStripSplitButton = barTemporal
                Dim barTemporal2 As ToolStripItem
                For Each barTemporal2 In btnTemporal.DropDownItems
                    If Val(barTemporal2.Tag) > 0 Then
                        barTemporal2.Enabled = lfTienePermisos(lblPermisos.Text, CInt(Val(barTemporal2.Tag)))
                    End If
                Next

            End If
        Next
    End Sub


    ''' <summary>
    ''' Pattern shared by most handlers below. The form's default instance is used, so repeated
    ''' clicks bring back the same window while it is open instead of creating another.
    ''' StartPosition Manual makes the Location set just before take effect. The wait cursor covers
    ''' only the time needed to show the form.
    ''' </summary>
    Private Sub catca_Click(sender As System.Object, e As System.EventArgs) Handles catca.Click
        Me.Cursor = Cursors.WaitCursor
        Dim af As frmClaseActivo = frmClaseActivo
        af.MdiParent = Me
        af.Location = locLocation
        af.StartPosition = FormStartPosition.Manual
        af.Show()
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Estado de conservación has no dedicated form here; it goes through the generic catalogue
    ''' form, which lfAbrirCatalago prepares with id 3.
    ''' </summary>
    Private Sub catec_Click(sender As System.Object, e As System.EventArgs) Handles catec.Click
        lfAbrirCatalago(pEnumCatPermisos.ecpEstadodeConservacion)
    End Sub
    Private Sub catmarca_Click(sender As System.Object, e As System.EventArgs) Handles catmarca.Click
        Me.Cursor = Cursors.WaitCursor
        Dim af As frmMarcas = frmMarcas
        af.MdiParent = Me
        af.Location = locLocation
        af.StartPosition = FormStartPosition.Manual
        af.Show()
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub tsbCatStatusActivo_Click(sender As System.Object, e As System.EventArgs)
        lfAbrirCatalago(pEnumCatPermisos.ecpStatusActivo)
    End Sub
    Private Sub catarea_Click(sender As System.Object, e As System.EventArgs) Handles catarea.Click
        Me.Cursor = Cursors.WaitCursor
        Dim af As frmAreas = frmAreas
        af.MdiParent = Me
        af.Location = locLocation
        af.StartPosition = FormStartPosition.Manual
        af.Show()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Clave de región also uses the generic catalogue form and maps to catalogue id 2.
    ''' </summary>
    Private Sub tsbCatClaveRegion_Click(sender As System.Object, e As System.EventArgs)
        lfAbrirCatalago(pEnumCatPermisos.ecpClaveRegion)
    End Sub
    Private Sub catempresa_Click(sender As System.Object, e As System.EventArgs) Handles catempresa.Click
        Me.Cursor = Cursors.WaitCursor
        Dim af As frmEmpresas = frmEmpresas
        af.MdiParent = Me
        af.Location = locLocation
        af.StartPosition = FormStartPosition.Manual
        af.Show()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub catpuestos_Click(sender As System.Object, e As System.EventArgs) Handles catpuestos.Click
        lfAbrirCatalago(pEnumCatPermisos.ecpPuestos)
    End Sub
    Private Sub tsbCatTipoConciliacion_Click(sender As System.Object, e As System.EventArgs)
        lfAbrirCatalago(pEnumCatPermisos.ecpTipoConciliacion)
    End Sub

    Private Sub tsbCatTipoDepreciacion_Click(sender As System.Object, e As System.EventArgs)
        lfAbrirCatalago(pEnumCatPermisos.ecpTipoDepreciacion)
    End Sub
    Private Sub tsbCatTipoUsuario_Click(sender As System.Object, e As System.EventArgs)
        lfAbrirCatalago(pEnumCatPermisos.ecpTipoUsuario)
    End Sub
    Private Sub catubicacion_Click(sender As System.Object, e As System.EventArgs) Handles catubicacion.Click
        Me.Cursor = Cursors.WaitCursor
        Dim af As frmUbicacion = frmUbicacion
        af.MdiParent = Me
        af.Location = locLocation
        af.StartPosition = FormStartPosition.Manual
        af.Show()
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Configures the shared generic catalogue form for one catalogue type. It stores the enum on
    ''' the form, invokes the form's cancel handler, and makes it a positioned MDI child. It then
    ''' translates the enum into the numeric id that lfPrepararCatalogo expects and shows the form.
    ''' </summary>
    Private Sub lfAbrirCatalago(piCatalogo As pEnumCatPermisos)
        Dim af As frmCatGen = frmCatGen
        af.ppTipoCatalogo = piCatalogo
        ' The cancel handler is called directly with Nothing as sender, after ppTipoCatalogo is
        ' assigned and before lfPrepararCatalogo, so that handler has to work without a real
        ' sender.
        af.tsbCancelar_Click(Nothing, New System.EventArgs)
        af.MdiParent = Me
        af.Location = locLocation
        af.StartPosition = FormStartPosition.Manual

        ' The ids do not follow enum order and skip 13 to 15. For example, ecpEstadodeConservacion
        ' gives 3 but ecpEmpresa gives 4, and ecpTipoEqpmto gives 16 while ecpCategEq gives 17. An
        ' enum value not listed here, such as ecpPrincipal, gets no lfPrepararCatalogo call, yet
        ' the form is still shown.
        If piCatalogo = pEnumCatPermisos.ecpAreas Then af.lfPrepararCatalogo(0)
        If piCatalogo = pEnumCatPermisos.ecpClaseActivo Then af.lfPrepararCatalogo(1)
        If piCatalogo = pEnumCatPermisos.ecpClaveRegion Then af.lfPrepararCatalogo(2)
        If piCatalogo = pEnumCatPermisos.ecpEmpresa Then af.lfPrepararCatalogo(4)
        If piCatalogo = pEnumCatPermisos.ecpEstadodeConservacion Then af.lfPrepararCatalogo(3)
        If piCatalogo = pEnumCatPermisos.ecpMarca Then af.lfPrepararCatalogo(5)
        If piCatalogo = pEnumCatPermisos.ecpPuestos Then af.lfPrepararCatalogo(6)
        If piCatalogo = pEnumCatPermisos.ecpStatusActivo Then af.lfPrepararCatalogo(7)
        If piCatalogo = pEnumCatPermisos.ecpStatusBaja Then af.lfPrepararCatalogo(8)
        If piCatalogo = pEnumCatPermisos.ecpTipoConciliacion Then af.lfPrepararCatalogo(9)
        If piCatalogo = pEnumCatPermisos.ecpTipoDepreciacion Then af.lfPrepararCatalogo(10)
        If piCatalogo = pEnumCatPermisos.ecpTipoUsuario Then af.lfPrepararCatalogo(11)
        If piCatalogo = pEnumCatPermisos.ecpUbicacion Then af.lfPrepararCatalogo(12)
        If piCatalogo = pEnumCatPermisos.ecpCategEq Then af.lfPrepararCatalogo(17)
        If piCatalogo = pEnumCatPermisos.ecpTipoEqpmto Then af.lfPrepararCatalogo(16)
        If piCatalogo = pEnumCatPermisos.ecpEdificios Then af.lfPrepararCatalogo(18)
        If piCatalogo = pEnumCatPermisos.ecpPisos Then af.lfPrepararCatalogo(19)
        af.Show()
        ' Clears only the local variable; the shown form stays open and remains reachable through
        ' its default instance.
        af = Nothing
    End Sub
    ''' <summary>
    ''' The list is loaded before Show, so the window appears with its data already filled. This
    ''' handler makes no cursor change.
    ''' </summary>
    Private Sub tsbCatStatusBaja_Click(sender As System.Object, e As System.EventArgs) Handles tsbCatStatusBaja.Click
        With frmCatStatusBaja
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .lfCargarLista()
            .Show()
        End With
    End Sub
    ''' <summary>
    ''' As with the status-of-removal form, lfCargarLista runs before Show, and both happen under
    ''' the wait cursor.
    ''' </summary>
    Private Sub catempleados_Click(sender As System.Object, e As System.EventArgs) Handles catempleados.Click
        Me.Cursor = Cursors.WaitCursor

        Dim af As frmEmpleados = frmEmpleados
        af.MdiParent = Me
        af.Location = locLocation
        af.StartPosition = FormStartPosition.Manual
        af.lfCargarLista()
        af.Show()
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub catimportar_Click(sender As System.Object, e As System.EventArgs) Handles catimportar.Click
        Dim af As frmImportarDB = frmImportarDB
        af.MdiParent = Me
        af.Location = locLocation
        af.StartPosition = FormStartPosition.Manual
        af.Show()

    End Sub
    Private Sub tsbSalir_Click(sender As System.Object, e As System.EventArgs) Handles tsbSalir.Click

    End Sub
    Private Sub catusuarios_Click(sender As System.Object, e As System.EventArgs) Handles catusuarios.Click
        Me.Cursor = Cursors.WaitCursor
        Dim af As frmUsuariosEx = frmUsuariosEx
        af.MdiParent = Me
        af.Location = locLocation
        af.StartPosition = FormStartPosition.Manual
        af.Show()
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Derives strRutahh2 as the parent folder of strRutahh before opening the mobile catalogue
    ''' form. For example, "C:\App\Movil\" (13 characters) drops two characters to "C:\App\Movi",
    ''' finds the last backslash at index 6, and keeps the first 7 characters, giving "C:\App\".
    ''' </summary>
    Private Sub catsincronizar_Click(sender As System.Object, e As System.EventArgs) Handles catsincronizar.Click

        Try
            ' Assigned first so that, if a Substring below throws (for example when strRutahh is
            ' shorter than two characters), strRutahh2 still holds the full path when the form
            ' opens.
            strRutahh2 = strRutahh
            Dim leng As Integer = strRutahh.Length
            strRutahh2 = strRutahh.Substring(0, leng - 2)
            ' If no backslash remains, LastIndexOf gives -1, so Substring(0, 0) leaves strRutahh2
            ' as an empty string.
            leng = strRutahh2.LastIndexOf("\")
            strRutahh2 = strRutahh2.Substring(0, leng + 1)
        Catch ex As Exception
            Dim lsConn As New AccesoBD
            lsConn.ErrorLog(ex.Message, "metodo catsincronizar_Click")
        End Try
        Dim af As frmCrearCatalogoMobile = frmCrearCatalogoMobile
        af.MdiParent = Me
        af.Location = locLocation
        af.StartPosition = FormStartPosition.Manual
        af.Show()
    End Sub
    Private Sub tsbMenuProcesos_Click(sender As System.Object, e As System.EventArgs)

    End Sub
    Private Sub tsbMenuCatalogos_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Spanish captions, applied once at Load when idioma is "ESPANOL". Any other idioma value
    ''' except "INGLES" leaves the designer captions in place.
    ''' </summary>
    Private Sub espanol()

        catarea.Text = "Areas"
        tsbCatBienes.Text = "Bienes"
        catca.Text = "Clase de Activo"
        catedificio.Text = "Edificio"
        catempresa.Text = "Empresa"
        catec.Text = "Estado Conservación"
        catempleados.Text = "Funcionarios"
        catmarca.Text = "Marca"
        catpiso.Text = "Pisos"
        catpuestos.Text = "Puestos"
        catpuestos.Text = "Puestos"
        catubicacion.Text = "Ubicaciones"
        catusuarios.Text = "Usuarios"
        catincidencias.Text = "Incidencias"
        catconfigurar.Text = "Configurar BD"
        catimportar.Text = "Importar BD"
        catresguardos.Text = "Resguardo"
        catsincronizar.Text = "Sincronizar"
        catinventarios.Text = "Inventarios"


    End Sub
    ''' <summary>
    ''' English counterpart of espanol, covering the same menu items. catun and the buttons set in
    ''' provisional keep their designer text in both languages.
    ''' </summary>
    Private Sub ingles()
        catarea.Text = "Areas"
        tsbCatBienes.Text = "Items"
        catca.Text = "Item CLass"
        catedificio.Text = "Building"
        catempresa.Text = "Company"
        catec.Text = "Physical State"
        catempleados.Text = "Employees"
        catmarca.Text = "Brand"
        catpiso.Text = "Floor Name"
        catpuestos.Text = "Job Specification"
        catubicacion.Text = "Locations"
        catusuarios.Text = "Users"
        catincidencias.Text = "Incidences"
        catconfigurar.Text = "DB Configuration"
        catimportar.Text = "DB Import"
        catresguardos.Text = "Items Receipt"
        catinventarios.Text = "Inventory"
        catsincronizar.Text = "Synchronize"



    End Sub

    ''' <summary>
    ''' Enables fixed controls by hardcoded permission ids; for the btnNNN buttons the number in the
    ''' name equals the id checked. Load calls this last, so for these controls its result is the
    ''' state the user sees after login.
    ''' </summary>
    Sub provisional()
        btnaut.Enabled = lfTienePermisos(lblPermisos.Text, 115)
        cates.Enabled = lfTienePermisos(lblPermisos.Text, 121)
        btncambios.Enabled = lfTienePermisos(lblPermisos.Text, 114)
        btnpendiente.Enabled = lfTienePermisos(lblPermisos.Text, 118)
        btnreg.Enabled = lfTienePermisos(lblPermisos.Text, 117)
        btnsalida.Enabled = lfTienePermisos(lblPermisos.Text, 116)
        tsbRefacciones.Enabled = lfTienePermisos(lblPermisos.Text, 184)
        EmpleadosResguardosToolStripMenuItem.Enabled = lfTienePermisos(lblPermisos.Text, 200)

        btn185.Enabled = lfTienePermisos(lblPermisos.Text, 185)
        btn186.Enabled = lfTienePermisos(lblPermisos.Text, 186)
        btn187.Enabled = lfTienePermisos(lblPermisos.Text, 187)
        btn188.Enabled = lfTienePermisos(lblPermisos.Text, 188)
        btn189.Enabled = lfTienePermisos(lblPermisos.Text, 189)
        btn190.Enabled = lfTienePermisos(lblPermisos.Text, 190)
        btn191.Enabled = lfTienePermisos(lblPermisos.Text, 191)
        btn192.Enabled = lfTienePermisos(lblPermisos.Text, 192)
        btn196.Enabled = lfTienePermisos(lblPermisos.Text, 196)
        btn198.Enabled = lfTienePermisos(lblPermisos.Text, 198)
        btn199.Enabled = lfTienePermisos(lblPermisos.Text, 199)
        btn300.Enabled = lfTienePermisos(lblPermisos.Text, 300)
        btn301.Enabled = lfTienePermisos(lblPermisos.Text, 301)
        btn302.Enabled = lfTienePermisos(lblPermisos.Text, 302)
        btn303.Enabled = lfTienePermisos(lblPermisos.Text, 303)
        btn304.Enabled = lfTienePermisos(lblPermisos.Text, 304)
        btn305.Enabled = lfTienePermisos(lblPermisos.Text, 305)
        btn314.Enabled = lfTienePermisos(lblPermisos.Text, 314)

        btn307.Enabled = lfTienePermisos(lblPermisos.Text, 307)
        btn308.Enabled = lfTienePermisos(lblPermisos.Text, 308)
        btn315.Enabled = lfTienePermisos(lblPermisos.Text, 315)
        btn310.Enabled = lfTienePermisos(lblPermisos.Text, 310)
        btn311.Enabled = lfTienePermisos(lblPermisos.Text, 311)
        btn312.Enabled = lfTienePermisos(lblPermisos.Text, 312)
        btn313.Enabled = lfTienePermisos(lblPermisos.Text, 313)







        ' btnequipos is enabled for every user regardless of permissions.
        btnequipos.Enabled = True


    End Sub
    ''' <summary>
    ''' Seeds the three connection sets (P, P2 and unsuffixed) with the same values. Any stored
    ''' ServerP value, whatever server it names, counts as already seeded. Once written, later runs
    ''' leave every setting as it is. An
    ''' empty ServerP on first run always triggers the write.
    ''' </summary>
    Private Sub def()
        Dim ServerP As String
        Dim ip As String = "10.15.254.153"
        Dim BDPCo As String
        Dim usuarioCo As String
        Dim passCo As String
        Dim serverCo As String
        ServerP = GetSetting("ControldeActivos", "General", "ServerP", "")
        usuarioCo = "dbuser"
        passCo = "<password>"
        serverCo = ip
        BDPCo = "JalvofenBD"
        If ServerP = "" Then
            SaveSetting("ControldeActivos", "General", "SecurityP", "False")
            SaveSetting("ControldeActivos", "General", "ServerP", serverCo)
            SaveSetting("ControldeActivos", "General", "DBP", BDPCo)
            SaveSetting("ControldeActivos", "General", "UsuarioP", usuarioCo)
            SaveSetting("ControldeActivos", "General", "PassP", passCo)
            SaveSetting("ControldeActivos", "General", "SecurityP2", "False")
            SaveSetting("ControldeActivos", "General", "ServerP2", serverCo)
            SaveSetting("ControldeActivos", "General", "DBP2", BDPCo)
            SaveSetting("ControldeActivos", "General", "UsuarioP2", usuarioCo)
            SaveSetting("ControldeActivos", "General", "PassP2", passCo)
            SaveSetting("ControldeActivos", "General", "Security", "False")
            SaveSetting("ControldeActivos", "General", "Server", serverCo)
            SaveSetting("ControldeActivos", "General", "DB", BDPCo)
            SaveSetting("ControldeActivos", "General", "Usuario", usuarioCo)
            SaveSetting("ControldeActivos", "General", "Pass", passCo)

        End If

    End Sub

    Private Sub frmPrincipalEx_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' def runs before the login dialog, so on a first run the connection settings already
        ' exist when login starts.
        def()
        If idioma = "ESPANOL" Then espanol()
        If idioma = "INGLES" Then ingles()
        Me.BackgroundImageLayout = ImageLayout.Stretch
        ' Opacity 0 keeps the main window invisible while the modal login dialog is up; it is set
        ' back to 1 only after the check on lblUsuario.
        Me.Opacity = 0
        ' Loops until frmacceso.ShowDialog returns without throwing. Each exception shows its
        ' message and then the modal database configuration dialog, after which login is tried
        ' again. There is no retry limit.
        While True
            Try
                frmacceso.ShowDialog()

            Catch ex As Exception
                Dim msj As String = ex.Message.ToString
                MessageBox.Show("Por favor ingrese los datos de su conexión v jalvofen2: " & msj, "Error de conexión")
                frmConfigDB.ShowDialog()
                Continue While
            End Try

            Exit While
        End While

        ' End terminates the whole process at once, without the normal form closing sequence, when
        ' the label read after login still says "no".
        If lblUsuario.Text = "no" Then End
        Me.Opacity = 1
        ' Permissions are applied only after the window becomes visible, and provisional then sets
        ' its own controls.
        lfVerificarPermisos(pEnumCatPermisos.ecpPrincipal)

        Call provisional()

    End Sub


    ''' <summary>
    ''' Same child-form pattern, without the wait cursor.
    ''' </summary>
    Private Sub catconfigurar_Click(sender As System.Object, e As System.EventArgs) Handles catconfigurar.Click
        Dim asd As frmConfigDB = frmConfigDB
        asd.MdiParent = Me
        asd.Location = locLocation
        asd.StartPosition = FormStartPosition.Manual
        asd.Show()

    End Sub
    Private Sub AltasMasivasToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles AltasMasivasToolStripMenuItem.Click
        Me.Cursor = Cursors.WaitCursor
        Dim af As frmBienesAltasMasivas = frmBienesAltasMasivas
        af.MdiParent = Me
        af.Location = locLocation
        af.StartPosition = FormStartPosition.Manual
        af.Show()
        Me.Cursor = Cursors.Default

    End Sub

    Private Sub tsbCatBienes_ButtonClick(sender As System.Object, e As System.EventArgs)
        Me.Cursor = Cursors.WaitCursor
        Dim af As frmBienesEx = frmBienesEx
        af.MdiParent = Me
        af.Location = locLocation
        af.StartPosition = FormStartPosition.Manual
        af.Show()
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub tsbCatBienesBaja_ButtonClick(sender As System.Object, e As System.EventArgs)
        Me.Cursor = Cursors.WaitCursor
        Dim af As BienesInactivos = BienesInactivos
        af.MdiParent = Me
        af.Location = locLocation
        af.StartPosition = FormStartPosition.Manual
        af.Show()
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub catresguardos_Click(sender As System.Object, e As System.EventArgs) Handles catresguardos.Click
        Me.Cursor = Cursors.WaitCursor
        Dim af As frmResguardosEx = frmResguardosEx
        af.MdiParent = Me
        af.Location = locLocation
        af.StartPosition = FormStartPosition.Manual
        af.Show()
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub catinventarios_Click(sender As System.Object, e As System.EventArgs) Handles catinventarios.Click
        Me.Cursor = Cursors.WaitCursor
        Dim af As frmInventarios = frmInventarios
        af.MdiParent = Me
        af.Location = locLocation
        af.StartPosition = FormStartPosition.Manual
        af.Show()
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub tsbDemostracion_Click(sender As System.Object, e As System.EventArgs) Handles tsbDemostracion.Click
        Me.Cursor = Cursors.WaitCursor
        Dim af As frmEjemplo = frmEjemplo
        af.MdiParent = Me
        af.Location = locLocation
        af.StartPosition = FormStartPosition.Manual
        af.Show()
    End Sub
    ''' <summary>
    ''' Any exception while creating or showing the form is discarded, so a failure shows nothing to
    ''' the user.
    ''' </summary>
    Private Sub tsbEjemplos_Click(sender As System.Object, e As System.EventArgs) Handles tsbEjemplos.Click

        Try
            Dim af As frmEntradasSalidas = frmEntradasSalidas

            af.MdiParent = Me
            af.Location = locLocation
            af.StartPosition = FormStartPosition.Manual
            af.Show()
        Catch ex As Exception

        End Try

    End Sub

    Private Sub tsbRealizarResguardo_Click(sender As System.Object, e As System.EventArgs) Handles tsbRealizarResguardo.Click

        Dim af As frmNuevoResguardo = frmNuevoResguardo
        af.MdiParent = Me
        af.Location = locLocation
        af.StartPosition = FormStartPosition.Manual
        af.Show()

    End Sub
    Private Sub tspAcercaDe_Click(sender As System.Object, e As System.EventArgs) Handles tspAcercaDe.Click
        Dim af As frmAcercaD = frmAcercaD
        af.MdiParent = Me
        af.Location = locLocation
        af.StartPosition = FormStartPosition.Manual
        af.Show()

    End Sub
    ''' <summary>
    ''' Tracks registration and a trial-day counter in the ControldeActivos/General settings. The
    ''' registered path defers to verRegistro. The unregistered path adds one to Dias for each new
    ''' calendar day and disables the menus once the counter exceeds 90. Every exception is
    ''' swallowed.
    ''' </summary>
    Sub mdRegistro()
        Try
            ' Dates are compared as dd/MM/yyyy text against the stored FECHA, so the counter
            ' advances at most once per calendar day, however many runs happen that day.
            Dim fecha As String = Format(Now, "dd/MM/yyyy")
            Dim dias As Integer = Convert.ToInt32(GetSetting("ControldeActivos", "General", "Dias", 0))
            ' Both conditions are needed: the Registro setting must be true and the marker file
            ' must exist in the startup folder. And evaluates both operands. A stored Registro
            ' that is not a boolean string makes CBool throw, which skips everything below,
            ' including the FECHA save.
            If CBool(GetSetting("ControldeActivos", "General", "Registro", False)) And File.Exists(Application.StartupPath & "\Win_Sys.dll") Then
                Text = "Tortebex-Track   (Producto Registrado)"
                Dim visible As Boolean
                visible = verRegistro()
                If Not visible Then
                    mdEnabled(False)
                End If
            Else
                ' A different date (or no stored date) saves Dias + 1. The local dias keeps the
                ' value read before this increment.
                If Not fecha = GetSetting("ControldeActivos", "General", "FECHA", "") Then
                    SaveSetting("ControldeActivos", "General", "Dias", dias + 1)
                End If
                ' Because dias predates today's increment, a stored 90 becomes 91 on a new day,
                ' but 90 > 90 is false and the menus stay enabled. The next new day reads 91 and
                ' disables them.
                If dias > 90 Then
                    mdEnabled(False)
                    Text = "Tortebex-Track   (Producto Registrado)"
                Else
                    dias = Convert.ToInt32(GetSetting("ControldeActivos", "General", "Dias", 0))
                    Text = "Tortebex-Track   (Producto Registrado)"
                End If
            End If
            ' Saved on every run that gets this far, which is what stops a second run on the same
            ' day from counting again.
            SaveSetting("ControldeActivos", "General", "FECHA", fecha)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Sets the main catalogue and process menus to val together. tsbRegistrar is the one item that
    ''' can stay enabled independently.
    ''' </summary>
    Sub mdEnabled(ByVal val As Boolean)
        catinventarios.Enabled = val
        catarea.Enabled = val
        tsbCatBienes.Enabled = val
        tsbCatBienesBaja.Enabled = val
        catca.Enabled = val
        catempresa.Enabled = val
        catec.Enabled = val
        catempleados.Enabled = val
        catmarca.Enabled = val
        catpuestos.Enabled = val
        catubicacion.Enabled = val
        catedificio.Enabled = val
        catpiso.Enabled = val
        ' The Registro default here is True, unlike the False default in mdRegistro, so a missing
        ' key counts as registered and tsbRegistrar follows val. It stays enabled when NoActivos
        ' holds one specific stored code or Registro is explicitly false, which keeps registration
        ' reachable while everything else is disabled.
        If GetSetting("ControldeActivos", "General", "NoActivos", "") = "AF99K1" Or Not CBool(GetSetting("ControldeActivos", "General", "Registro", True)) Then
            tsbRegistrar.Enabled = True
        Else
            tsbRegistrar.Enabled = val
        End If

        catimportar.Enabled = val
        catresguardos.Enabled = val
        catsincronizar.Enabled = val
        catconfigurar.Enabled = val
    End Sub
    Private Sub tsbRegistrar_Click_1(sender As System.Object, e As System.EventArgs) Handles tsbRegistrar.Click
        Dim af As frmRegistro = frmRegistro
        af.MdiParent = Me
        af.Location = locLocation
        af.StartPosition = FormStartPosition.Manual
        af.Show()
    End Sub

    ''' <summary>
    ''' Referencing frmRegistro creates its default instance if none exists. Its cboNoActivos combo
    ''' is disabled before frmRegistrooEx is shown.
    ''' </summary>
    Private Sub tsbREgistro_Click(sender As System.Object, e As System.EventArgs) Handles tsbREgistro.Click
        Dim af As frmRegistrooEx = frmRegistrooEx
        frmRegistro.cboNoActivos.Enabled = False
        af.MdiParent = Me
        af.Location = locLocation
        af.StartPosition = FormStartPosition.Manual
        af.Show()
    End Sub
    Private Sub tsbCatagEq_Click(sender As System.Object, e As System.EventArgs)

    End Sub
    ''' <summary>
    ''' Tipo de equipo goes through the generic catalogue form, which lfAbrirCatalago prepares with
    ''' id 16.
    ''' </summary>
    Private Sub tsbTipoEqpmto_Click(sender As System.Object, e As System.EventArgs)
        lfAbrirCatalago(pEnumCatPermisos.ecpTipoEqpmto)
    End Sub

    Private Sub catedificio_Click(sender As System.Object, e As System.EventArgs) Handles catedificio.Click
        Me.Cursor = Cursors.WaitCursor
        Dim af As frmEdificio = frmEdificio
        af.MdiParent = Me
        af.Location = locLocation
        af.StartPosition = FormStartPosition.Manual
        af.Show()
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub catpiso_Click(sender As System.Object, e As System.EventArgs) Handles catpiso.Click
        Me.Cursor = Cursors.WaitCursor
        Dim af As frmPiso = frmPiso
        af.MdiParent = Me
        af.Location = locLocation
        af.StartPosition = FormStartPosition.Manual
        af.Show()
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Opened as its own top-level window rather than as an MDI child, with no Location or
    ''' StartPosition set.
    ''' </summary>
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        pruebas.Show()
    End Sub

    ''' <summary>
    ''' As in tsbREgistro_Click, this disables frmRegistro's cboNoActivos on its default instance,
    ''' creating that instance if needed, before the incidences form opens.
    ''' </summary>
    Private Sub catincidencias_Click(sender As System.Object, e As System.EventArgs) Handles catincidencias.Click
        Dim af As Insidencias = Insidencias
        frmRegistro.cboNoActivos.Enabled = False
        af.MdiParent = Me
        af.Location = locLocation
        af.StartPosition = FormStartPosition.Manual
        af.Show()
    End Sub

    ''' <summary>
    ''' Business-unit form, opened with the same default-instance and positioning steps under the
    ''' wait cursor.
    ''' </summary>
    Private Sub catun_Click(sender As System.Object, e As System.EventArgs) Handles catun.Click
        Me.Cursor = Cursors.WaitCursor
        Dim af As frmUnidadNegocio = frmUnidadNegocio
        af.MdiParent = Me
        af.Location = locLocation
        af.StartPosition = FormStartPosition.Manual
        af.Show()
        Me.Cursor = Cursors.Default
    End Sub
End Class
