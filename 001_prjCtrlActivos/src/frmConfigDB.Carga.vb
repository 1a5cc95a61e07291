' Shows and saves the program's configuration from the per-user settings store that Visual Basic's
' GetSetting and SaveSetting use, all under application "ControldeActivos", section "General". On
' load, the form sets its captions to the language in idioma, then fills the controls from stored
' settings. It also reads two values from table tblconfiguraciones through lfGetDato. Accepting
' writes two connection sets, one with keys ending in P and one ending in P2, plus an unsuffixed
' copy of the first set, then closes. Cancelling closes without writing anything.
Partial Public Class frmConfigDB
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' WithEvents lets Handles clauses on this form bind to the toolbar's events.
    ''' </summary>
    Public WithEvents tlbToolbar As System.Windows.Forms.ToolStrip

    ''' <summary>
    ''' Sets the Spanish captions. ingles sets exactly the same controls, so switching between the
    ''' two always replaces every caption either one touches.
    ''' </summary>
    Private Sub espa()
        TabPage1.Text = "Conexión"
        TabPage3.Text = "Plantilla y Carpetas"
        TabPage4.Text = "Conexión RFID"
        TabPage5.Text = "Configuración"
        tabSeguridad.Text = "Seguridad"
        GroupBox1.Text = "Datos de Conexión Productivo"
        GroupBox2.Text = "Autenticación"
        GroupBox3.Text = "Configuración de plantillas y carpetas del sistema"
        GroupBox4.Text = "Conexión de RFID"
        GroupBox5.Text = "Imagen"
        GroupBox6.Text = "Seguridad"
        GroupBox7.Text = "Seleccionar Idioma"
        btnGuardarImagen.Text = "Guardar Imagen"
        btnVerificar.Text = "Verificar"
        cmdAceptar.Text = "Aceptar"
        cmdCancelar.Text = "Cancelar"
        Button1.Text = "Examinar"
        Button5.Text = "Guardar y Aplicar"
        Label6.Text = "Todos los datos son necesarios. Si alguno de ellos es erroneo, el sistema no podrá operar correctamente."
        Label2.Text = "Servidor"
        Label3.Text = "Base de Datos"
        Label4.Text = "Usuario"
        Label5.Text = "Contraseña"
        Label26.Text = "Ruta para guardar información del Sistema"
        Label12.Text = "Plantilla para exportar listado"
        Label10.Text = "Formato de Resguardos"
        Label11.Text = "Carpeta temporal de Inventarios"
        Label13.Text = "Plantilla para exportar inventarios"
        Label27.Text = "Ruta de BD en HandHeld"
        Label14.Text = "Puerto"
        Label15.Text = "IP"
        Label21.Text = "Puerto"
        Label19.Text = "Celular"
        Label18.Text = "Puerto"
        Label1.Text = "Idioma"
    End Sub
    ''' <summary>
    ''' English counterpart of espa, covering the same controls in the same order.
    ''' </summary>
    Private Sub ingles()
        TabPage1.Text = "Connection"
        TabPage3.Text = "Folders and Templates"
        TabPage4.Text = "RFID Connection"
        TabPage5.Text = "Configuration"
        tabSeguridad.Text = "Security"
        GroupBox1.Text = "Data Connection"
        GroupBox2.Text = "Authentication"
        GroupBox3.Text = "Folders and Templates Configuration"
        GroupBox4.Text = "RFID Conection"
        GroupBox5.Text = "Image"
        GroupBox6.Text = "Security"
        GroupBox7.Text = "Select Language"
        btnGuardarImagen.Text = "Save Image"
        btnVerificar.Text = "Verify"
        cmdAceptar.Text = "Accept"
        cmdCancelar.Text = "Cancel"
        Button1.Text = "Find"
        Button5.Text = "Save and Apply"
        Label6.Text = "All information is necesary to our System works correctly."
        Label2.Text = "Server"
        Label3.Text = "Data Base"
        Label4.Text = "User"
        Label5.Text = "PassWord"
        Label26.Text = "Path to save general Information"
        Label12.Text = "Item List Template"
        Label10.Text = "Items Receipt Template"
        Label11.Text = "Temporary inventories folder"
        Label13.Text = "Inventories Template"
        Label27.Text = "Data Base Path (HandHeld)"
        Label14.Text = "Port"
        Label15.Text = "IP"
        Label21.Text = "Port"
        Label19.Text = "CellPhone"
        Label18.Text = "Port"
        Label1.Text = "Language"
    End Sub

    Private Sub frmConfigDB_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The form always opens maximized, whatever size the designer gave it.
        Me.WindowState = FormWindowState.Maximized

        ' idioma is compared as an exact uppercase string. Any other value, including an empty
        ' one, matches neither branch, so the designer captions stay.
        If idioma = "ESPANOL" Then
            espa()
        End If
        If idioma = "INGLES" Then
            ingles()
        End If


        ' Each GetSetting falls back to its last argument when the key is absent. For example, a
        ' first run shows "C:\" here and "(LOCAL)" for the server.
        txtrutaserver.Text = GetSetting("ControldeActivos", "General", "UbicaRespaldo", "C:\").Trim
        txtUsuario.Text = GetSetting("ControldeActivos", "General", "Usuario", "sa")
        txtPass.Text = GetSetting("ControldeActivos", "General", "Password", "<password>")
        txtMail.Text = GetSetting("ControldeActivos", "General", "To", "para@test.com")
        ' GetSetting returns a string, so assigning it to Checked relies on VB's string-to-Boolean
        ' conversion. A stored "True" or "False" converts, but other text throws. Because this
        ' line is outside the Try block, that exception would end the load.
        chkMail.Checked = GetSetting("ControldeActivos", "General", "WebMail", False)
        cbMsj.Checked = GetSetting("ControldeActivos", "General", "SMSMail", False)
        ComboBox2.Text = GetSetting("ControldeActivos", "General", "idioma", "ESPANOL")
        txtPlantillaListado.Text = GetSetting("ControldeActivos", "General", "PlantillaListado", "")
        txtPlantillaSalidas.Text = GetSetting("ControldeActivos", "General", "PlantillaSalidas", "")
        TxtRutaDatos.Text = GetSetting("ControldeActivos", "General", "RutaDatos", "@")
        txtFormatoEntregaRecepcion.Text = GetSetting("ControldeActivos", "General", "FormatoEntregaRecepcion", "")
        ' The inventory folder comes from lfRutaInventarios, not from a setting read here. The box
        ' is made read-only so the user cannot edit it on this form.
        txtCarpetaInventarios.Text = lfRutaInventarios()
        txtCarpetaInventarios.ReadOnly = True
        txtPlantillaInventarios.Text = GetSetting("ControldeActivos", "General", "PlantillaInventario", "")
        txtRutaHH.Text = GetSetting("ControldeActivos", "General", "CarpetaHandHeld")
        cboServer.Text = GetSetting("ControldeActivos", "General", "Server", "(LOCAL)")
        cboDB.Text = GetSetting("ControldeActivos", "General", "DB", "ControlActivosD")
        cboServer2.Text = GetSetting("ControldeActivos", "General", "ServerP2", "(LOCAL)")
        cboDB2.Text = GetSetting("ControldeActivos", "General", "DBP2", "ControlActivosD")
        txtUsuario2.Text = GetSetting("ControldeActivos", "General", "UsuarioP2", "sa")
        txtPass2.Text = GetSetting("ControldeActivos", "General", "PassP2", "<password>")
        ' These four reads replace the values just placed in cboServer, cboDB, txtUsuario and
        ' txtPass from the unsuffixed keys. The P-suffixed keys that cmdAceptar writes are
        ' therefore what the form shows.
        cboServer.Text = GetSetting("ControldeActivos", "General", "ServerP", "(LOCAL)")
        cboDB.Text = GetSetting("ControldeActivos", "General", "DBP", "ControlActivosD")
        txtUsuario.Text = GetSetting("ControldeActivos", "General", "UsuarioP", "sa")
        txtPass.Text = GetSetting("ControldeActivos", "General", "PassP", "<password>")
        ' Both port lists get the same names from the serial ports currently present. Setting Text
        ' later on a ComboBox can still show a port that is not in this list.
        For Each sp As String In My.Computer.Ports.SerialPortNames
            cboPuerto.Items.Add(sp)
            cboPuertoMjs.Items.Add(sp)
        Next
        ' Any conversion failure inside this block skips its remaining reads and shows a single
        ' error message. Controls after the failing line keep whatever value they already had.
        Try
            cboPuertoMjs.Text = GetSetting("ControldeActivos", "General", "COM2", "COM2")
            cbMsj.Checked = GetSetting("ControldeActivos", "General", "SMSMail", False)
            ' Only "Tel" or "Movi" selects a radio button. Any other value, including the default,
            ' leaves both as the designer set them.
            If GetSetting("ControldeActivos", "General", "Compañia", "Comañia") = "Tel" Then
                rdtTelcel.Checked = True
            Else
                If GetSetting("ControldeActivos", "General", "Compañia", "Comañia") = "Movi" Then
                    rdtMovi.Checked = True
                End If
            End If
            chkMail.Checked = GetSetting("ControldeActivos", "General", "WebMail", False)
            chkAlarmapantalla.Checked = GetSetting("ControldeActivos", "General", False, False)
            txtMail.Text = GetSetting("ControldeActivos", "General", "To", "ejemplo@test.com")
            cboPuertoMjs.Text = GetSetting("ControldeActivos", "General", "COM2", "COM2")
            txtCel.Text = GetSetting("ControldeActivos", "General", "4770000000", "4770000000")
            cboPuerto.Text = GetSetting("ControldeActivos", "General", "RFIDPort", "COM1")
            TXTTITANIO.Text = GetSetting("ControldeActivos", "General", "RFIDIP", "10.1.3.10")
            ' The stored string is converted to Boolean for the comparison. For example, "True"
            ' selects RadioButton2, while the default False or "False" selects RadioButton1.
            If GetSetting("ControldeActivos", "General", "TipoLectura", False) = True Then
                RadioButton1.Checked = False
                RadioButton2.Checked = True
            Else
                RadioButton1.Checked = True
                RadioButton2.Checked = False
            End If
            ' With the default "True", the user and password boxes for the first connection are
            ' hidden. They become visible only when the stored value converts to False.
            If GetSetting("ControldeActivos", "General", "SecurityP", "True") = True Then
                txtUsuario.Visible = False
                txtPass.Visible = False

            Else
                txtUsuario.Visible = True
                txtPass.Visible = True
            End If
            If GetSetting("ControldeActivos", "General", "SecurityP2", "True") = True Then
                txtUsuario2.Visible = False
                txtPass2.Visible = False

            Else
                txtUsuario2.Visible = True
                txtPass2.Visible = True
            End If
            ' Here the default is an empty string, so a missing key selects wind or wind2. Only
            ' the exact text "False" selects the sql option.
            If GetSetting("ControldeActivos", "General", "SecurityP", "") = "False" Then sql.Checked = True Else wind.Checked = True
            If GetSetting("ControldeActivos", "General", "SecurityP2", "") = "False" Then sql2.Checked = True Else wind2.Checked = True
            chkrelevador.Checked = GetSetting("ControldeActivos", "General", "Relevador", True)
            txtPuertoTitanio.Text = GetSetting("ControldeActivos", "General", "10001", "10001")

        Catch ex As Exception
            MsgBox("Error al cargar variables del sistema", MsgBoxStyle.Critical, "Tortebex-Track")
        End Try
        ' cargarImagen is called outside any Try, so an exception from it is not caught in this
        ' handler.
        cargarImagen()
        Try
            ' If the query fails, the user is told the server table needs configuring, and the
            ' version box keeps its previous text.
            txtversion.Text = lfGetDato("Select valor as dato from tblconfiguraciones where tipo= 'VERSION ANDROID'", "dato")
        Catch ex As Exception
            MessageBox.Show("Necesita configurar la tabla del servidor, póngase en contacto con el administrador del sistema")
        End Try
        Try
            ' Errors are swallowed here, so a missing MAIL row or a failed query leaves txtcorreos
            ' unchanged without any message.
            txtcorreos.Text = lfGetDato("Select valor as dato from tblconfiguraciones where tipo= 'MAIL'", "dato")
        Catch ex As Exception
        End Try
        txtpbajas.Text = GetSetting("ControldeActivos", "General", "PBAJAS", "")
        txtpsalidamanto.Text = GetSetting("ControldeActivos", "General", "PMANTOS", "")
        txtpsalidasala.Text = GetSetting("ControldeActivos", "General", "PSALAS", "")
    End Sub

    ''' <summary>
    ''' Closing without any SaveSetting call discards every edit made on the form.
    ''' </summary>
    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        Close()
    End Sub

    ''' <summary>
    ''' Writes the unsuffixed Security, Server, DB, Usuario and Pass keys from the first-connection
    ''' controls. These are the same writes cmdAceptar makes in its last block.
    ''' </summary>
    Private Sub saveant()
        If wind.Checked = True Then
            SaveSetting("ControldeActivos", "General", "Security", "True")
        Else
            SaveSetting("ControldeActivos", "General", "Security", "False")
        End If
        SaveSetting("ControldeActivos", "General", "Server", cboServer.Text)
        SaveSetting("ControldeActivos", "General", "DB", cboDB.Text)
        SaveSetting("ControldeActivos", "General", "Usuario", txtUsuario.Text)
        SaveSetting("ControldeActivos", "General", "Pass", txtPass.Text)
    End Sub
    ''' <summary>
    ''' The first connection is stored under keys ending in P and the second under keys ending in
    ''' P2. The security choice is saved as the strings "True" or "False", matching what the load
    ''' code compares against. Only these connection values are written here.
    ''' </summary>
    Private Sub cmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click
        If wind.Checked = True Then
            SaveSetting("ControldeActivos", "General", "SecurityP", "True")
        Else
            SaveSetting("ControldeActivos", "General", "SecurityP", "False")
        End If

        SaveSetting("ControldeActivos", "General", "ServerP", cboServer.Text)
        SaveSetting("ControldeActivos", "General", "DBP", cboDB.Text)
        SaveSetting("ControldeActivos", "General", "UsuarioP", txtUsuario.Text)
        SaveSetting("ControldeActivos", "General", "PassP", txtPass.Text)

        If wind2.Checked = True Then
            SaveSetting("ControldeActivos", "General", "SecurityP2", "True")
        Else
            SaveSetting("ControldeActivos", "General", "SecurityP2", "False")
        End If

        SaveSetting("ControldeActivos", "General", "ServerP2", cboServer2.Text)
        SaveSetting("ControldeActivos", "General", "DBP2", cboDB2.Text)
        SaveSetting("ControldeActivos", "General", "UsuarioP2", txtUsuario2.Text)
        SaveSetting("ControldeActivos", "General", "PassP2", txtPass2.Text)


        ' Repeats the first connection under the unsuffixed keys, so both key sets hold the same
        ' server, database, user and password after accepting.
        If wind.Checked = True Then
            SaveSetting("ControldeActivos", "General", "Security", "True")
        Else
            SaveSetting("ControldeActivos", "General", "Security", "False")
        End If
        SaveSetting("ControldeActivos", "General", "Server", cboServer.Text)
        SaveSetting("ControldeActivos", "General", "DB", cboDB.Text)
        SaveSetting("ControldeActivos", "General", "Usuario", txtUsuario.Text)
        SaveSetting("ControldeActivos", "General", "Pass", txtPass.Text)
        ' Close comes only after every write, so the form stays open if a SaveSetting call throws.
        Close()
    End Sub

    Private Sub btnVerificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVerificar.Click
        ' The wait cursor is shown while plVerificar runs synchronously on the UI thread, then
        ' reset to the default once the call returns.
        Me.Cursor = Cursors.WaitCursor
        plVerificar()
        Me.Cursor = Cursors.Default
    End Sub


End Class
