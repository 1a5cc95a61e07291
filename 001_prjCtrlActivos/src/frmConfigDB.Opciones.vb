Imports System.Data.SqlClient
Imports System.IO

Partial Public Class frmConfigDB
    Inherits System.Windows.Forms.Form

    Public Sub plVerificar()

        ' The server and database names are saved before the connection is tested, so they stay in
        ' the registry whether or not the test below succeeds. SaveSetting writes under the
        ' ControldeActivos application name, General section, like every other setting on this
        ' form.
        SaveSetting("ControldeActivos", "General", "Server", cboServer.Text)
        SaveSetting("ControldeActivos", "General", "DB", cboDB.Text)

        ' Checking wind selects integrated Windows security. It is stored as the string "True",
        ' and no user or password is written. The Else branch stores "False" together with the
        ' typed credentials.
        If wind.Checked Then
            SaveSetting("ControldeActivos", "General", "Security", "True")

            Try

                ' Opening and then at once closing pfAbrirConexionEx is the whole test. Any
                ' failure to reach the server, the database or the login surfaces as an exception
                ' in the Catch below.
                pfAbrirConexionEx.Open()
                pfAbrirConexionEx.Close()
                Dim msg As String = ""
                ' The message text depends on idioma. If idioma is neither "ESPANOL" nor "INGLES",
                ' msg keeps its initial value and the box shows no text.
                If idioma = "ESPANOL" Then
                    msg = "La prueba de Conexión es Correcta"
                End If
                If idioma = "INGLES" Then
                    msg = "The Conection has been done"
                End If
                MsgBox(msg, MsgBoxStyle.Information, Me.Text)
            Catch ex As Exception
                Dim msg As String = ""
                If idioma = "ESPANOL" Then
                    msg = "La prueba de Conexión falló"

                End If
                If idioma = "INGLES" Then
                    msg = "The Conection has not been done"
                End If
                ' On failure the box shows the exception's own Message, so the user sees the
                ' provider's error text.
                MsgBox(ex.Message, MsgBoxStyle.Critical, Me.Text)
            End Try

        Else
            ' This is the SQL authentication path. The user and password are stored exactly as
            ' typed, then the same open/close test runs as in the Windows branch.
            SaveSetting("ControldeActivos", "General", "Security", "False")
            SaveSetting("ControldeActivos", "General", "Usuario", txtUsuario.Text)
            SaveSetting("ControldeActivos", "General", "Password", txtPass.Text)
            Try

                pfAbrirConexionEx.Open()
                pfAbrirConexionEx.Close()
                Dim msg As String = ""
                If idioma = "ESPANOL" Then
                    msg = "La prueba de Conexión es Correcta"
                End If
                If idioma = "INGLES" Then
                    msg = "The Conection has been done"
                End If
                MsgBox(msg, MsgBoxStyle.Information, Me.Text)
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, Me.Text)
            End Try
        End If
    End Sub


    ''' <summary>
    ''' Opens a SqlConnection, executes the command as a non-query, and then disposes the command
    ''' and closes the connection. Any exception is shown with its full ToString text, which
    ''' includes the stack trace.
    ''' </summary>
    Private Sub verificacon()

        Dim connexionString As String
        connexionString = ("")
        Dim connexion As New SqlConnection(connexionString)

        ' A SqlCommand's CommandType defaults to Text, so this string is sent to the server as a
        ' command batch.
        Dim sqlstring As String = "Insertar"
        Dim consulta As New SqlCommand(sqlstring, connexion)


        Try
            connexion.Open()
            consulta.ExecuteNonQuery()
            consulta.Dispose()
            connexion.Close()
        Catch ex As Exception
            MessageBox.Show("Error tipo " & ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' On any dialog result other than Cancel, the chosen workbook path goes into the textbox and
    ''' is stored under PlantillaListado. On Cancel both keep their previous values.
    ''' </summary>
    Private Sub cmdPlantillaListado_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPlantillaListado.Click
        ' Filter entries come in label|pattern pairs. The first pair matches both .xls and .xlsx
        ' through the semicolon-separated pattern list; the second matches any file.
        OpenFileDialog1.Filter = "Libro de Excel (*.xls, *.xlsx)|*.xls; *.xlsx|Todos los archivos (*.*)|*.*"
        If OpenFileDialog1.ShowDialog() <> Windows.Forms.DialogResult.Cancel Then
            txtPlantillaListado.Text = OpenFileDialog1.FileName
            SaveSetting("ControldeActivos", "General", "PlantillaListado", txtPlantillaListado.Text)
        End If
    End Sub

    ''' <summary>
    ''' Same flow as the listing template, but the path is stored under FormatoEntregaRecepcion.
    ''' </summary>
    Private Sub cmdFormatoEntregaRecepcion_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdFormatoEntregaRecepcion.Click
        OpenFileDialog1.Filter = "Libro de Excel (*.xls, *.xlsx)|*.xls; *.xlsx|Todos los archivos (*.*)|*.*"
        If OpenFileDialog1.ShowDialog() <> Windows.Forms.DialogResult.Cancel Then
            txtFormatoEntregaRecepcion.Text = OpenFileDialog1.FileName
            SaveSetting("ControldeActivos", "General", "FormatoEntregaRecepcion", txtFormatoEntregaRecepcion.Text)
        End If
    End Sub

    ''' <summary>
    ''' Stores the chosen folder under CarpetaInventarios. Button8_Click can also fill this textbox,
    ''' but only this handler writes the setting.
    ''' </summary>
    Private Sub cmdCarpetaInventarios_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCarpetaInventarios.Click

        If FolderBrowserDialog1.ShowDialog() <> Windows.Forms.DialogResult.Cancel Then
            txtCarpetaInventarios.Text = FolderBrowserDialog1.SelectedPath
            SaveSetting("ControldeActivos", "General", "CarpetaInventarios", txtCarpetaInventarios.Text)
        End If
    End Sub

    ''' <summary>
    ''' The registry key here is PlantillaInventario, in the singular, unlike the control name. Code
    ''' that reads it back must use this exact key.
    ''' </summary>
    Private Sub cmdPlantillaInventarios_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPlantillaInventarios.Click
        OpenFileDialog1.Filter = "Libro de Excel (*.xls, *.xlsx)|*.xls; *.xlsx|Todos los archivos (*.*)|*.*"
        If OpenFileDialog1.ShowDialog() <> Windows.Forms.DialogResult.Cancel Then
            txtPlantillaInventarios.Text = OpenFileDialog1.FileName
            SaveSetting("ControldeActivos", "General", "PlantillaInventario", txtPlantillaInventarios.Text)
        End If
    End Sub

    ''' <summary>
    ''' Saves the reader settings in one step: the port, the IP text, the reading type, and the port
    ''' number under the key "10001". The text-changed and selection handlers further down also
    ''' write the same keys on their own.
    ''' </summary>
    Private Sub cmdGuardarPort_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdGuardarPort.Click
        SaveSetting("ControldeActivos", "General", "RFIDPort", cboPuerto.Text)
        SaveSetting("ControldeActivos", "General", "RFIDIP", TXTTITANIO.Text)
        ' RadioButton2.Checked is a Boolean that VB converts to the string "True" or "False"
        ' before it is stored. RadioButton1_CheckedChanged and RadioButton2_CheckedChanged write
        ' the same key.
        SaveSetting("ControldeActivos", "General", "TipoLectura", RadioButton2.Checked)
        SaveSetting("ControldeActivos", "General", "10001", txtPuertoTitanio.Text)
        ' The caption concatenates chkrelevador.Checked, so it reads "Guardado..True" or
        ' "Guardado..False".
        MsgBox("Cambios Guardados", MsgBoxStyle.OkOnly, "Guardado.." & chkrelevador.Checked)
    End Sub


    Private Sub GroupBox4_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox4.Enter

    End Sub
    ''' <summary>
    ''' Lets the user pick a .jpg and previews it in logo. The full path goes into dirImagen and the
    ''' bare file name into nomImagen, which GuardarImagen and btnGuardarImagen_Click later use to
    ''' copy and register the logo.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Try
            ' lfRutaInventarios is concatenated directly with "images\", so its result must
            ' already end with a path separator.
            OpenFileDialog1.InitialDirectory = lfRutaInventarios() & "images\"

            OpenFileDialog1.Filter = "images(*.jpg)|*.jpg"
            OpenFileDialog1.FilterIndex = 1
            ' RestoreDirectory puts the process's current directory back after the dialog closes,
            ' so a relative path such as "@\tmp" in GuardarImagen still resolves against the
            ' original directory.
            OpenFileDialog1.RestoreDirectory = True


            If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then

                dirImagen = OpenFileDialog1.FileName
                nomImagen = OpenFileDialog1.SafeFileName

            End If
            ' The previous image is disposed only after the new one is assigned. Image.FromFile
            ' keeps its source file locked until disposal, so this releases the old file. If
            ' dirImagen does not name a readable image, for example after Cancel with no earlier
            ' pick, FromFile throws and the empty Catch leaves the preview unchanged.
            Dim imagenAnterior As System.Drawing.Image = logo.BackgroundImage
            logo.BackgroundImage = Image.FromFile(dirImagen)
            If imagenAnterior IsNot Nothing Then imagenAnterior.Dispose()
            logo.BackgroundImageLayout = ImageLayout.Center
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Creates tmp\images under the executable's folder and returns that path with a trailing
    ''' backslash. CreateDirectory does nothing when the folder already exists, and any error is
    ''' ignored, so the path is returned even if it could not be created.
    ''' </summary>
    Public Function lfRutaPrincipal() As String

        Try
            My.Computer.FileSystem.CreateDirectory(Application.StartupPath & "\tmp\images\")
        Catch ex As Exception
        End Try

        Return Application.StartupPath & "\tmp\images\"
    End Function
    ''' <summary>
    ''' Stores the logo name and layout flag, then copies the picked file into the inventory images
    ''' folder through GuardarImagen. The main form's background is updated only if the file is
    ''' present there afterwards.
    ''' </summary>
    Private Sub btnGuardarImagen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGuardarImagen.Click
        SaveSetting("ControldeActivos", "General", "logo", nomImagen)
        ' valLogo is 0 for a centred logo and 1 for a stretched one. cbx_CheckedChanged flips it,
        ' and cargarImagen reads it back as "vallogo".
        SaveSetting("ControldeActivos", "General", "vallogo", valLogo)
        GuardarImagen()
        ' If the copy did not produce the file, the handler exits silently. The settings written
        ' above remain stored.
        If Not File.Exists(lfRutaInventarios() & "images\" & nomImagen) Then
            Exit Sub
        End If
        Try
            ' New Bitmap copies the pixels into a separate image, so the main form does not share
            ' the preview object that Button1_Click disposes when another picture is chosen.
            frmPrincipalEx.BackgroundImage = New Bitmap(logo.BackgroundImage)
            frmPrincipalEx.BackgroundImageLayout = ImageLayout.Stretch
        Catch ex As Exception
            frmPrincipalEx.BackgroundImage = Nothing
        End Try

        Dim msg As String = ""
        If idioma = "ESPANOL" Then

            msg = "Cambios Guardados"
        End If
        If idioma = "INGLES" Then

            msg = "Data has been Saved"
        End If
        MsgBox(msg)

    End Sub

    ''' <summary>
    ''' The handler toggles valLogo instead of reading cbx.Checked, so the flag follows the checkbox
    ''' only while both start out in agreement. Example: valLogo 0 plus a click gives Stretch and 1,
    ''' and a second click gives Center and 0. When cargarImagen sets cbx.Checked to a new value,
    ''' this handler also runs.
    ''' </summary>
    Private Sub cbx_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbx.CheckedChanged
        If valLogo = 0 Then
            logo.BackgroundImageLayout = ImageLayout.Stretch
            valLogo = 1
        Else
            logo.BackgroundImageLayout = ImageLayout.Center
            valLogo = 0

        End If

    End Sub

    ''' <summary>
    ''' Ensures RutaDatos\tmp and the inventory images folder exist, then copies dirImagen into the
    ''' images folder under nomImagen. If GetSetting finds no RutaDatos it returns "@", and the
    ''' folder becomes the relative path "@\tmp".
    ''' </summary>
    Sub GuardarImagen()
        If Not Directory.Exists(GetSetting("ControldeActivos", "General", "RutaDatos", "@") & "\tmp") Then
            Directory.CreateDirectory(GetSetting("ControldeActivos", "General", "RutaDatos", "@") & "\tmp")
        End If
        If Not Directory.Exists(lfRutaInventarios() & "images") Then
            Directory.CreateDirectory(lfRutaInventarios() & "images")
        End If
        ' dir2 keeps the destination path after this method returns.
        dir2 = lfRutaInventarios() & "images\" & nomImagen
        Try

            ' An existing file with the same name is never overwritten. Picking a different
            ' picture that has the same file name therefore keeps the older copy.
            If Not File.Exists(lfRutaInventarios() & "images\" & nomImagen) Then

                File.Copy(dirImagen, dir2)
            End If


        Catch ex As Exception
            ' Copy errors, such as a missing source or a denied destination, are reported in a
            ' critical message box and not rethrown.
            MsgBox(ex.Message, MsgBoxStyle.Critical, Me.Text)
        End Try

    End Sub

    ''' <summary>
    ''' Reverses what btnGuardarImagen_Click saves. It loads the stored logo file from the inventory
    ''' images folder when present and restores its layout and the checkbox from "vallogo".
    ''' </summary>
    Public Sub cargarImagen()
        Try
            If File.Exists(lfRutaInventarios() & "images\" & GetSetting("ControldeActivos", "General", "logo", "")) Then
                logo.BackgroundImage = Image.FromFile(lfRutaInventarios() & "images\" & GetSetting("ControldeActivos", "General", "logo", ""))
                ' Comparing the stored string with the number 1 makes VB convert the string to a
                ' number. "1" gives Stretch and "0" gives Center, while non-numeric text throws
                ' and the empty Catch leaves the layout as it was.
                If GetSetting("ControldeActivos", "General", "vallogo", "") = 1 Then
                    logo.BackgroundImageLayout = ImageLayout.Stretch
                    cbx.Checked = True
                Else
                    logo.BackgroundImageLayout = ImageLayout.Center
                    cbx.Checked = False
                End If

            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub GroupBox5_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox5.Enter

    End Sub

    ''' <summary>
    ''' RadioButton1 and RadioButton2 keep each other opposite and both write TipoLectura, with
    ''' RadioButton2 checked meaning True. Trace: checking RadioButton2 saves True, and unchecking
    ''' RadioButton1 runs its handler, which also saves True. RadioButton2 is already checked, so no
    ''' further event fires and the stored value stays consistent.
    ''' </summary>
    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        If RadioButton2.Checked = True Then
            SaveSetting("ControldeActivos", "General", "TipoLectura", True)
            RadioButton1.Checked = False
        Else
            SaveSetting("ControldeActivos", "General", "TipoLectura", False)
            RadioButton1.Checked = True
        End If

    End Sub

    ''' <summary>
    ''' Runs on every keystroke. One exact value reveals the registration label and field instead of
    ''' being stored; any other text is saved immediately as RFIDIP.
    ''' </summary>
    Private Sub TXTTITANIO_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TXTTITANIO.TextChanged
        If TXTTITANIO.Text = "<CLAVE_REGISTRO>" Then
            lblRegistar.Visible = True
            txtSeguridad.Visible = True
        Else
            SaveSetting("ControldeActivos", "General", "RFIDIP", TXTTITANIO.Text)

        End If


    End Sub

    ''' <summary>
    ''' Marks Registro as False, deletes Win_Sys.dll from the startup folder if it exists while
    ''' ignoring any error, and then closes frmPrincipalEx.
    ''' </summary>
    Private Sub Button2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        SaveSetting("ControldeActivos", "General", "Registro", False)
        Try
            If File.Exists(Application.StartupPath & "\Win_Sys.dll") Then
                File.Delete(Application.StartupPath & "\Win_Sys.dll")
            End If
        Catch ex As Exception

        End Try
        frmPrincipalEx.Close()
    End Sub


    Private Sub txtSeguridad_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSeguridad.TextChanged
        If txtSeguridad.Text = "<CLAVE_SEGURIDAD>" Then
        End If
    End Sub

    ''' <summary>
    ''' Unchecking rdtTelcel runs rdtTelcel_CheckedChanged, which writes "Tel" after this handler's
    ''' write. Trace: with rdtTelcel checked, clicking rdtMovi unchecks rdtTelcel, whose handler
    ''' writes "Tel"; control then returns here and "Movi" is written last and kept.
    ''' </summary>
    Private Sub rdtMovi_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdtMovi.CheckedChanged
        If rdtMovi.Checked = True Then
            rdtTelcel.Checked = False
        End If
        SaveSetting("ControldeActivos", "General", "Compañia", "Movi")
    End Sub

    ''' <summary>
    ''' Enables the carrier choice only while messaging is on. The flag is stored under SMSMail as
    ''' "True" or "False".
    ''' </summary>
    Private Sub cbMsj_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbMsj.CheckedChanged
        If cbMsj.Checked = True Then
            rdtMovi.Enabled = True
            rdtTelcel.Enabled = True
        Else
            rdtMovi.Enabled = False
            rdtTelcel.Enabled = False
        End If
        SaveSetting("ControldeActivos", "General", "SMSMail", cbMsj.Checked)

    End Sub

    ''' <summary>
    ''' Mirror of rdtMovi_CheckedChanged. The write that runs last is the one kept, so checking
    ''' rdtTelcel ends with "Tel" stored.
    ''' </summary>
    Private Sub rdtTelcel_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdtTelcel.CheckedChanged
        If rdtTelcel.Checked = True Then
            rdtMovi.Checked = False
        End If
        SaveSetting("ControldeActivos", "General", "Compañia", "Tel")
    End Sub

    ''' <summary>
    ''' Stored as the string "True" or "False", converted from the Boolean.
    ''' </summary>
    Private Sub chkrelevador_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkrelevador.CheckedChanged
        SaveSetting("ControldeActivos", "General", "Relevador", chkrelevador.Checked)
    End Sub

    Private Sub chkAlarmapantalla_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAlarmapantalla.CheckedChanged
        SaveSetting("ControldeActivos", "General", False, chkAlarmapantalla.Checked)
    End Sub

    ''' <summary>
    ''' Stored as "True" or "False" under WebMail.
    ''' </summary>
    Private Sub chkMail_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkMail.CheckedChanged
        SaveSetting("ControldeActivos", "General", "WebMail", chkMail.Checked)

    End Sub


    ''' <summary>
    ''' Runs on every keystroke, so each partial address is written to "To" as it is typed.
    ''' </summary>
    Private Sub txtMail_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMail.TextChanged
        SaveSetting("ControldeActivos", "General", "To", txtMail.Text)

    End Sub

    ''' <summary>
    ''' The chosen port name is stored under the key "COM2".
    ''' </summary>
    Private Sub cboPuertoMjs_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPuertoMjs.SelectedIndexChanged

        SaveSetting("ControldeActivos", "General", "COM2", cboPuertoMjs.Text)
    End Sub


    Private Sub txtCel_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCel.TextChanged
        SaveSetting("ControldeActivos", "General", "4770000000", txtCel.Text)

    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub TextBox2_TextChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Shows a fixed help text that lists mail server host names, port numbers and the encryption
    ''' they use.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        MsgBox("Para Hotmail smtp.live.com Puerto: 587 / pop3.live.com Puerto: 995 " & vbCrLf & " Para Gmail  imap.gmail.com Puerto: 993 / pop.gmail.com Puerto: TLS/STARTTLS-> 587 / SSL-> 465  / Utilizan conexión cifrada SSL ", MsgBoxStyle.Information)



    End Sub


    Private Sub TxtConfigPuerto_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub


    Private Sub TxtCUsu_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub


    Private Sub TxtConfigContras_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub


    Private Sub ChkConfigSSL_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub


    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

    End Sub


    ''' <summary>
    ''' Selecting any tab hides Button7, whichever tab is chosen.
    ''' </summary>
    Private Sub TabControl1_Selected(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlEventArgs) Handles TabControl1.Selected
        Button7.Visible = False
    End Sub

    ''' <summary>
    ''' Network.IsAvailable only reports whether a network connection exists, and the message is
    ''' based on that alone.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If My.Computer.Network.IsAvailable Then
            MessageBox.Show("El equipo tiene conexion a internet")
        Else
            MessageBox.Show("El equipo no esta conectado a internet")
        End If
    End Sub

    ''' <summary>
    ''' Shows frmCrearBD modally with a wait cursor and then checks the outcome through pfRutaDB.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click

        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

        frmCrearBD.ShowDialog()

        Me.Cursor = System.Windows.Forms.Cursors.Default
        ' VB's Or evaluates both sides, so pfRutaDB("") is called twice. A result of "DB" or an
        ' empty one counts as no database located and stops the handler before the success
        ' message.
        If pfRutaDB("") = "DB" Or pfRutaDB("") = "" Then

            Dim msg As String = ""
            If idioma = "ESPANOL" Then

                msg = "La base de Datos no ha sido Ubicada"
            End If
            If idioma = "INGLES" Then

                msg = "The Data BAse is not Located"
            End If
            MsgBox(msg, MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If

        Dim ms As String = ""
        If idioma = "ESPANOL" Then

            ms = "Se creó la Base de Datos Correctamente"
        End If
        If idioma = "INGLES" Then

            ms = "Data Base Created correctly"
        End If

        MsgBox(ms, MsgBoxStyle.Information, "Creación de Base de datos")
    End Sub
    ''' <summary>
    ''' Returns a SELECT that lists duplicated tags with each asset's descriptive data. Assigning to
    ''' the function name sets its return value.
    ''' </summary>
    Private Function cadenaduplicados() As String
        cadenaduplicados = ""
        ' All joins are INNER, so a row in tblDuplicados appears only if its tag matches tblBien
        ' and the asset has a matching row in every catalog table. The location chain is tblPiso
        ' to tblEdificio to tblUbicacion to tblRegion, and the business chain is tblCentroCostos
        ' to tblUnidadNegocio to tblEmpresa.
        cadenaduplicados = cadenaduplicados &
                    " SELECT " &
                    " tblUnidadNegocio.NombreUN AS UnidadNegocioExistente" &
                    " ,[bieF_Tag] as TAG" &
                    " ,[bieF_Placa_Anterior] as TagAnterior" &
                    " ,[NombreDescripcion] as Descripcion" &
                    " ,[NombreMarca] as Marca" &
                    " ,[NombreModelo] as Modelo" &
                    " ,[bieC_Serie] AS Serie" &
                    " , bieF_OrdenCompra as OrdenCompra" &
                    " ,LTrim(RTrim(bieF_Observ)) AS Observacion" &
                    " ,NombreEmpresa as Empresa" &
                    " ,NombreUN as UnidadNegocio" &
                    " ,[NombreEdificio] as Edificio" &
                    " ,[NombrePiso] as Piso" &
                    " ,[NombreArea] as Area" &
                    " ,NombreCC as CentroCostos" &
                    " ,[NombreCA] AS ClaseActivo" &
                    " ,[NombreTP] as TipoPropiedad" &
                    " ,[NombreTA] AS TipoActivo" &
                    " ,[bieF_Fecha_Inventario]as FechaInventario" &
                    " ,[NombreUbicacion] as Ubicacion" &
                    " ,[NombreRegion] as Region" &
                    " ,[NombreEstacion] as Estacion" &
                    " FROM [tblDuplicados]" &
                    " INNER JOIN tblBien" &
                    " on tblBien.bieF_Tag = tblDuplicados.TAG" &
                    " INNER JOIN tblTipoActivo" &
                    " on tblBien.bieF_Tipo_Activo = tblTipoActivo.idTipoActivo" &
                    " INNER JOIN tblClaseActivo" &
                    " on tblClaseActivo.idClaseActivo = tblTipoActivo.idClaseActivo" &
                    " INNER JOIN tblArea" &
                    " on tblBien.bieF_Area = tblArea.idArea" &
                    " INNER JOIN tblPiso" &
                    " on tblBien.bieF_Piso = tblPiso.idPiso" &
                    " INNER JOIN tblEdificio" &
                    " on tblEdificio.idEdificio = tblPiso.idEdificio" &
                    " INNER JOIN tblUbicacion" &
                    " on tblUbicacion.idUbicacion = tblEdificio.idUbicacion" &
                    " INNER JOIN tblRegion" &
                    " on tblUbicacion.idRegion = tblRegion.idRegion" &
                    " INNER JOIN tblCentroCostos" &
                    " on tblBien.bieF_Centro_Costos = tblCentroCostos.idCentroCostos" &
                    " INNER JOIN tblUnidadNegocio" &
                    " on tblUnidadNegocio.idUnidadNegocio = tblCentroCostos.idUnidadNegocio" &
                    " INNER JOIN tblEmpresa" &
                    " on tblUnidadNegocio.idEmpresa = tblEmpresa.idEmpresa" &
                    " INNER JOIN tblEstacion" &
                    " on tblBien.bieF_No_Estacion = tblEstacion.idEstacion" &
                    " INNER JOIN tblDescripcion" &
                    " on tblBien.bieF_Descripcion = tblDescripcion.idDescripcion" &
                    " INNER JOIN tblModelo" &
                    " on tblBien.bieF_Modelo = tblModelo.idModelo" &
                    " INNER JOIN tblMarca" &
                    " on tblMarca.idMarca = tblBien.bieF_Marca" &
                    " INNER JOIN tblTipoPropiedad" &
                    " on tblBien.bieF_Tipo_Propiedad = tblTipoPropiedad.idTipoPropiedad"

    End Function

    ''' <summary>
    ''' Lets the user choose the data folder, starting from the current TxtRutaDatos. On OK it
    ''' stores RutaDatos and builds the standard subfolders beneath it.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        Try
            Dim dlg As New FolderBrowserDialog
            dlg.Description = "Ruta para Guardar Información del Sistema"
            dlg.RootFolder = Environment.SpecialFolder.MyComputer
            dlg.ShowNewFolderButton = True
            dlg.SelectedPath = TxtRutaDatos.Text
            If dlg.ShowDialog() = DialogResult.OK Then

                TxtRutaDatos.Text = dlg.SelectedPath
                SaveSetting("ControldeActivos", "General", "RutaDatos", TxtRutaDatos.Text)

                ' Each folder is built from the value just read back from the registry, so the
                ' tree matches what other code will later read with GetSetting.
                If Not Directory.Exists(GetSetting("ControldeActivos", "General", "RutaDatos", "@") & "\tmp") Then
                    Directory.CreateDirectory(GetSetting("ControldeActivos", "General", "RutaDatos", "@") & "\tmp")
                End If
                If Not Directory.Exists(GetSetting("ControldeActivos", "General", "RutaDatos", "@") & "\Resguardos") Then
                    Directory.CreateDirectory(GetSetting("ControldeActivos", "General", "RutaDatos", "@") & "\Resguardos")
                End If
                If Not Directory.Exists(GetSetting("ControldeActivos", "General", "RutaDatos", "@") & "\Inventarios") Then
                    Directory.CreateDirectory(GetSetting("ControldeActivos", "General", "RutaDatos", "@") & "\Inventarios")
                End If
                ' tmp\images is created after tmp. CreateDirectory also creates any missing parent
                ' folders.
                If Not Directory.Exists(GetSetting("ControldeActivos", "General", "RutaDatos", "@") & "\tmp\images") Then
                    Directory.CreateDirectory(GetSetting("ControldeActivos", "General", "RutaDatos", "@") & "\tmp\images")
                End If
                ' This only fills the textbox. The CarpetaInventarios setting is written by
                ' cmdCarpetaInventarios_Click.
                txtCarpetaInventarios.Text = GetSetting("ControldeActivos", "General", "RutaDatos", "@") & "\tmp"

            End If

            dlg = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, Me.Text)
        End Try


    End Sub


    ''' <summary>
    ''' Runs on every keystroke and writes the same key as cmdGuardarPort_Click, so whichever runs
    ''' last sets the stored value.
    ''' </summary>
    Private Sub txtPuertoTitanio_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPuertoTitanio.TextChanged
        SaveSetting("ControldeActivos", "General", "10001", txtPuertoTitanio.Text)

    End Sub

    ''' <summary>
    ''' The selection is saved as soon as it changes, without waiting for the save button.
    ''' </summary>
    Private Sub cboPuerto_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPuerto.SelectedIndexChanged

        SaveSetting("ControldeActivos", "General", "RFIDPort", cboPuerto.Text)
    End Sub

    ''' <summary>
    ''' The folder path is written on every keystroke under CarpetaHandHeld.
    ''' </summary>
    Private Sub txtRutaHH_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRutaHH.TextChanged
        SaveSetting("ControldeActivos", "General", "CarpetaHandHeld", txtRutaHH.Text)

    End Sub

    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        If RadioButton1.Checked = True Then
            SaveSetting("ControldeActivos", "General", "TipoLectura", False)
            RadioButton2.Checked = False
        Else
            SaveSetting("ControldeActivos", "General", "TipoLectura", True)
            RadioButton2.Checked = True
        End If

    End Sub

    ''' <summary>
    ''' Sends a fixed test message through frmEntradasSalidas.MandarmsjTelcel. Any exception is
    ''' ignored, so a failure gives no feedback.
    ''' </summary>
    Private Sub Button4_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Try
            frmEntradasSalidas.MandarmsjTelcel("Mensaje de prueba TORTEBEX-3000")
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' CBool accepts the stored strings "True" and "False". When the key is missing, the default ""
    ''' cannot be converted and CBool throws InvalidCastException to the caller.
    ''' </summary>
    Private Function GetValor(ByVal p1 As String) As Boolean
        Return CBool(GetSetting("ControldeActivos", "General", p1, ""))
    End Function

    ''' <summary>
    ''' Windows security needs no credentials, so the user and password boxes are hidden while wind
    ''' is checked and shown again otherwise.
    ''' </summary>
    Private Sub VerificarTipo(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles wind.CheckedChanged
        If wind.Checked Then
            txtUsuario.Visible = False
            txtPass.Visible = False

        Else
            txtUsuario.Visible = True
            txtPass.Visible = True

        End If

    End Sub

    ''' <summary>
    ''' Stores the language chosen in ComboBox2 and then calls Application.Restart, which shuts the
    ''' application down and starts a new instance.
    ''' </summary>
    Private Sub Button5_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        SaveSetting("ControldeActivos", "General", "idioma", ComboBox2.Text)
        Application.Restart()
    End Sub


    Private Sub TxtRutaDatos_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtRutaDatos.TextChanged

    End Sub


    Private Sub Label14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label14.Click

    End Sub


End Class
