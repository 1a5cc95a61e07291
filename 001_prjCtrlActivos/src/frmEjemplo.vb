' Drives a tag-reading station. Reads come either from the mprDevice object or from a serial port;
' each read is written into TextBox1 and then lblNoTag, and the change of lblNoTag starts the
' whole lookup. That handler loads the asset by tag from tblBien and sets an authorized, denied or
' not-found result through condicion and CargarDatos. It logs the read into tblregistro unless
' Verificar finds a recent one, then raises sound, SMS or mail alerts. Reads starting with "E" go
' to lblNoTagEX instead, which loads a person from tblFuncionarios to compare with the asset's
' assigned user. The TipoLectura setting picks the device or serial path in the connect, read,
' poll and stop handlers.
Imports System.Data.SqlClient
Public Class frmEjemplo
    ''' <summary>
    ''' Reader object used when TipoLectura is True. Its peRespuesta event delivers reads, and
    ''' condicion, CargarDatos and lblNoTag_TextChanged call its pfRelevador with True or False.
    ''' </summary>
    WithEvents mprDevice As New Tortebex3000
    ''' <summary>
    ''' A single player is shared by reproducir and stopsound, so starting a new sound or calling
    ''' stopsound cuts off whatever is playing.
    ''' </summary>
    Private WithEvents player As New System.Media.SoundPlayer
    Dim dato As String = ""
    ''' <summary>
    ''' TextBox3 is made read-only so the tag copy it holds changes only through code. Any failure
    ''' while loading the logo is swallowed, so the form opens either way.
    ''' </summary>
    Private Sub frmEjemplo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.TextBox3.ReadOnly = True
            cargarImagen()
        Catch ex As Exception

        End Try
    End Sub
    Sub cargarImagen()
        Try
            ' The logo file name comes from the logo setting, joined to lfRutaInventarios plus
            ' images\. If the setting is empty, the path names the folder itself, Image.FromFile
            ' throws, and the catch leaves the picture box without a logo.
            PictureBox1.BackgroundImage = Image.FromFile(mdlFunciones.lfRutaInventarios() & "images\" & GetSetting("ControldeActivos", "General", "logo", ""))


            ' GetSetting returns a string, so this comparison with 1 relies on loose conversion. A
            ' stored "1" stretches the logo and any other number centers it. A non-numeric value
            ' throws into the catch, leaving the default layout.
            If GetSetting("ControldeActivos", "General", "vallogo", "") = 1 Then
                PictureBox1.BackgroundImageLayout = ImageLayout.Stretch
            Else
                PictureBox1.BackgroundImageLayout = ImageLayout.Center
            End If
        Catch ex As Exception

        End Try

    End Sub
    Private Sub txtDetener_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    ''' <summary>
    ''' Blanks the asset detail labels but not lblNoTag, lblObservaciones or the person fields.
    ''' CargarDatos relies on lblDetalles being empty after this call to tell a tag with no matching
    ''' row from other errors.
    ''' </summary>
    Sub Limpiar()
        lblDetalles.Text = ""
        lblMarca.Text = ""
        lblArea.Text = ""
        lblFecha.Text = ""
        lblUbicacion.Text = ""
        lblUsuarioAsignado.Text = ""
        lblNoSerie.Text = ""
        lblModelo.Text = ""
        lblCodigoEquipo.Text = ""
        lblFactura.Text = ""
        lblNoEdificio.Text = ""
        lblPiso.Text = ""

        lblhora.Text = ""

        lblestatus.Text = ""
        lblIP.Text = ""

    End Sub
    ''' <summary>
    ''' Shows or hides the detail labels as a group. lblNoTag is hidden in both cases; its
    ''' TextChanged event, not its display, drives the lookup.
    ''' </summary>
    Sub Controles(ByVal valor As Boolean)
        lblNoTag.Visible = False
        If valor = False Then

            lblDetalles.Visible = False
            lblMarca.Visible = False
            lblNoTag.Visible = False
            lblArea.Visible = False
            lblFecha.Visible = False
            lblUbicacion.Visible = False
            lblUsuarioAsignado.Visible = False
            lblNoSerie.Visible = False
            lblModelo.Visible = False
            lblCodigoEquipo.Visible = False
            lblFactura.Visible = False
            lblNoEdificio.Visible = False
            lblPiso.Visible = False
            lblhora.Visible = False
            lblestatus.Visible = False
            lblIP.Visible = False

        Else

            lblDetalles.Visible = True
            lblMarca.Visible = True
            lblArea.Visible = True
            lblFecha.Visible = True
            lblUbicacion.Visible = True
            lblUsuarioAsignado.Visible = True
            lblNoSerie.Visible = True
            lblModelo.Visible = True
            lblCodigoEquipo.Visible = True
            lblFactura.Visible = True
            lblNoEdificio.Visible = True
            lblPiso.Visible = True
            lblhora.Visible = True
            lblestatus.Visible = True
            lblIP.Visible = True

        End If
    End Sub

    Private Sub frmEjemplo_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Clearing lblNoTag fires its TextChanged, and that handler does nothing for blank text.
        lblNoTag.Text = ""
    End Sub

    ''' <summary>
    ''' Only eeLectura is handled here. Null characters are stripped before the text lands in
    ''' TextBox1, whose TextChanged passes the tag on to lblNoTag or lblNoTagEX, just as serial
    ''' reads do through lfTagRead.
    ''' </summary>
    Private Sub mprDevice_peRespuesta(ByRef pintRespuesta As Tortebex3000.eTipoRespuesta, ByRef pstrDato As String) Handles mprDevice.peRespuesta

        Select Case pintRespuesta
            Case Tortebex3000.eTipoRespuesta.eeLectura
                TextBox1.Text = pstrDato.Replace(vbNullChar, "")
        End Select
    End Sub

    ''' <summary>
    ''' Doubles each single quote so the value stays inside the quoted SQL literal it is pasted
    ''' into. For example, 12'A becomes 12''A.
    ''' </summary>
    Private Function lfSql(ByVal valor As String) As String
        Return Replace(valor, "'", "''")
    End Function

    ' <summary>
    ' Esta funcion nos carga los datos en la interfaz grafica
    ' </summary>
    Sub CargarDatos(ByVal cadena As String)

        ' The Relevador setting is read as text and converted to Boolean. When it is True, a tag
        ' with no row leads to pfRelevador(False) in the catch below.
        Dim bEstatus As Boolean = GetSetting("ControldeActivos", "General", "Relevador", False)

        ' Looks up the asset by its tag. Each column is trimmed and given an alias, and those
        ' aliases are the names read back below. When no row matches, Rows(0) throws inside the
        ' Try that follows.
        Dim dsInformacion As DataSet = pfExecQuerySelect("Select LTrim(RTrim(bieF_Descripcion)) 'Descripcion', " & _
         "LTrim(RTrim(bieF_Marca)) 'Marca'," & _
         " LTrim(RTrim(bieF_Modelo)) 'Modelo'," & _
         "LTrim(RTrim(bieC_Serie)) 'Serie'," & _
         "LTrim(RTrim(bieF_Nombre_Usuario)) 'Usuario'" & _
         ",ltrim(rTrim(bieF_Area)) 'Area'," & _
         "LTrim(RTrim(bieF_Ubicacion)) 'Ubicacion'" & _
         ",ltrim(rTrim(bieC_Codigo_Equipo)) 'C. Equipo'" & _
         ",ltrim(rTrim(bieC_Factura)) 'Factura'" & _
         ",ltrim(rTrim(bieF_No_Edificio)) 'Edificio'" & _
         ",ltrim(rTrim((bieF_Piso))) 'Piso'" & _
         ",ltrim(rTrim(bieC_Fecha_Adquisicion)) 'Adquisicion'" & _
         ",ltrim(rTrim(bienImagen)) 'Imagen'" & _
         ",ltrim(rTrim(bieF_Restringido)) 'Restringido' from tblBien " & _
          "WHERE bieF_tag = '" & lfSql(cadena) & "'", Nothing)

        ' The previous asset is cleared first. That way, a failed lookup leaves lblDetalles empty,
        ' which the catch uses to report the tag as not found.
        Limpiar()
        lblObservaciones.Text = ""
        lblObservaciones2.Text = ""
        lfLiberarImagen(Imagen)
        ' Date and time are captured once and shared by the labels and the log row. Verificar
        ' formats the current moment the same way, so its yyyy/MM/dd comparison matches these
        ' strings.
        Dim sFecha As String = Format(Now(), "yyyy/MM/dd")
        Dim sTime As String = Format(Now(), "hh:mm")
        Try
            lblDetalles.Text = dsInformacion.Tables(0).Rows(0).Item("Descripcion").ToString()
            lblMarca.Text = dsInformacion.Tables(0).Rows(0).Item("Marca").ToString()
            lblModelo.Text = dsInformacion.Tables(0).Rows(0).Item("Modelo").ToString()
            lblNoSerie.Text = dsInformacion.Tables(0).Rows(0).Item("Serie").ToString()
            lblUsuarioAsignado.Text = dsInformacion.Tables(0).Rows(0).Item("Usuario").ToString()
            lblArea.Text = dsInformacion.Tables(0).Rows(0).Item("Area").ToString()
            lblUbicacion.Text = dsInformacion.Tables(0).Rows(0).Item("Ubicacion").ToString()
            lblCodigoEquipo.Text = dsInformacion.Tables(0).Rows(0).Item("C. Equipo").ToString()
            lblNoEdificio.Text = dsInformacion.Tables(0).Rows(0).Item("Edificio").ToString()
            lblPiso.Text = dsInformacion.Tables(0).Rows(0).Item("Piso").ToString()
            lblFecha.Text = sFecha
            lblhora.Text = sTime
            lblFactura.Text = (" ")
            ' lblIP shows the RFIDIP setting, the same value InsertarRegistros stores with each
            ' log row.
            lblIP.Text = GetSetting("ControldeActivos", "General", "RFIDIP", " ")
            Try
                ' The asset photo path comes from the Imagen column. A missing or unreadable file
                ' is swallowed by this inner Try, so the remaining steps for the row still run.
                Imagen.BackgroundImage = Image.FromFile(lfRutaInventarios() & "images\" & dsInformacion.Tables(0).Rows(0).Item("Imagen"))
                Imagen.BackgroundImageLayout = ImageLayout.Stretch


            Catch ex As Exception

            End Try

            ' Restringido is passed as text and converted to Boolean for condicion. condicion
            ' writes the authorized or denied text into lblObservaciones, and lblNoTag_TextChanged
            ' later matches that exact text to decide on the alarm.
            condicion(Trim(dsInformacion.Tables(0).Rows(0).Item("Restringido")), cadena)
            'Cargar datos Persona
            Try
                ' Shows the photo of the employee whose name equals the asset's assigned user.
                ' Failures here are swallowed and do not undo the asset data already shown.
                CargarDatosEmpleadoXNOM(lblUsuarioAsignado.Text)

            Catch ex As Exception

            End Try

        Catch ex As Exception
            ' The not-found message is set only when nothing was loaded. lblNoTag_TextChanged
            ' matches this exact string to play the Descono sound, so both places must change
            ' together.
            If lblDetalles.Text = "" Then
                lblObservaciones.Text = "¡Item No Encontrado: "
                lblObservaciones2.Text = cadena & "!"
                If bEstatus = True Then
                    mprDevice.pfRelevador(False)
                End If
            End If
        End Try
        Try
            ' Found or not, the read reaches this call, so unknown tags are logged too, with the
            ' not-found text as their status. InsertarRegistros itself decides whether the row is
            ' a repeat.
            InsertarRegistros(cadena, lblDetalles.Text, lblMarca.Text, lblModelo.Text, lblNoSerie.Text, lblUsuarioAsignado.Text, lblArea.Text, lblUbicacion.Text, lblCodigoEquipo.Text, lblFactura.Text, lblNoEdificio.Text, lblPiso.Text, lblFecha.Text, lblObservaciones.Text, sFecha, sTime)
        Catch ex As Exception

        End Try


    End Sub
    ''' <summary>
    ''' Builds one positional INSERT for tblregistro: the sixteen parameters, then RFIDIP, four
    ''' blank values and the name in lblNombreEmpleado, so the order must follow the table's
    ''' columns. Each value goes through lfSql first. The row is written only when Verificar(tag, 0)
    ''' returns False, meaning there is no log for this tag within the last five minutes.
    ''' </summary>
    Sub InsertarRegistros(ByVal tag As String, ByVal descripcion As String, ByVal Marca As String, ByVal Modelo As String, ByVal NoSerie As String, ByVal UsuarioAsignado As String, ByVal Area As String, ByVal Ubicacion As String, _
                          ByVal CodigoEquipo As String, ByVal Factura As String, ByVal NoEdificio As String, ByVal NoPiso As String, _
                          ByVal FechaAd As String, ByVal Status As String, ByVal fechaRegistro As String, ByVal timeRegistro As String)

        Dim iDep As String = GetSetting("ControldeActivos", "General", "10001", " ")
        Dim sQuery As String

        Dim RFIDIP As String
        RFIDIP = GetSetting("ControldeActivos", "General", "RFIDIP", " ")
        sQuery = "insert into tblregistro Values ('" & lfSql(tag) & "','" & lfSql(descripcion) & "','" & lfSql(Marca) & "','" & lfSql(Modelo) & "','" & lfSql(NoSerie) & "','" & lfSql(UsuarioAsignado) & "','" & lfSql(Area) & "','" & lfSql(Ubicacion) & "','" & lfSql(CodigoEquipo) & "','" & lfSql(Factura) & "','" & lfSql(NoEdificio) & "','" & lfSql(NoPiso) & "','" & lfSql(FechaAd) & "','" & lfSql(Status) & "','" & lfSql(fechaRegistro) & "','" & lfSql(timeRegistro) & "','" & lfSql(RFIDIP) & "', ' ', ' ', ' ', ' ','" & lfSql(lblNombreEmpleado.Text) & "' )"
        If Verificar(tag, 0) = False Then
            Call pfExecQuery(sQuery, Nothing)
        End If


    End Sub

    Sub IntroducirRegistro(ByVal valor As String)
        ' Adds the value as the first cell of a new dgvLista row.
        dgvLista.Rows.Add(valor)
    End Sub
    ''' <summary>
    ''' With valor1 = 0, returns True when the tag already has a row today logged less than five
    ''' minutes before now; InsertarRegistros then skips the insert. Falling out of the loop, or any
    ''' exception, leaves the result at its default False, so an error leads to a new row being
    ''' written.
    ''' </summary>
    Function Verificar(ByVal valor As String, ByVal valor1 As Integer) As Boolean
        Try
            Dim sFecha As String = Format(Now(), "yyyy/MM/dd")
            Dim sTime As String = Format(Now(), "hh:mm")
            Dim sRegMIN As String
            Dim sTimeMIN As String
            Dim sQuery As String = "Select LTrim(RTrim(regDate)) 'regDate', "
            sQuery = sQuery + "LTrim(RTrim(regTime)) 'regTime',"
            sQuery = sQuery + " LTrim(RTrim(regStatus)) 'regStatus' " & _
                " from tblregistro "
            ' Only today's rows for this tag are fetched, compared as plain yyyy/MM/dd text
            ' against the date string built just above.
            sQuery = sQuery + "WHERE regTag = '" & lfSql(valor) & "' and regDate = '" & sFecha & "'"

            Dim dsConsulta As DataSet = pfExecQuerySelect(sQuery, Nothing)
            Try
                If valor1 = 0 Then

                    ' If the tag has no row for today, no row matches and False is returned, so the
                    ' read is logged.
                    For Each drReg As DataRow In dsConsulta.Tables(0).Rows
                        If Trim(sFecha) = Trim(drReg.Item("regDate")) Then
                            ' Times are "hh:mm" on a 12-hour clock, so both are taken as minutes
                            ' past 12 and compared over 12 hours. Example: logged "10:42" and read
                            ' at "10:45" are 3 minutes apart, under 5, so the read is a repeat. At
                            ' "10:47" it is not.
                            sRegMIN = (Val(Mid(Trim(drReg.Item("regTime")), 1, 2)) Mod 12) * 60 + Val(Mid(Trim(drReg.Item("regTime")), 4, 2))
                            sTimeMIN = (Val(Mid(Trim(sTime), 1, 2)) Mod 12) * 60 + Val(Mid(Trim(sTime), 4, 2))

                            ' Adding 720 before Mod keeps the difference non-negative when the
                            ' clock has wrapped past 12. For example, logged 11:58 (718) and read
                            ' at 12:01 (1) gives (1 - 718 + 720) Mod 720 = 3, a repeat.
                            If (Val(sTimeMIN) - Val(sRegMIN) + 720) Mod 720 < 5 Then

                                Return True


                            End If

                        End If
                    Next
                Else
                    Verificar = False
                    If Trim(sFecha) = Trim(dsConsulta.Tables(0).Rows(0).Item("regDate")) Then
                        sRegMIN = Mid(Trim(dsConsulta.Tables(0).Rows(0).Item("regTime")), 1, 2)
                        sTimeMIN = Mid(Trim(sTime), 1, 2)
                    End If

                End If



            Catch ex As Exception

                Verificar = False
            End Try


        Catch ex As Exception

            Verificar = False

        End Try

    End Function
    ''' <summary>
    ''' True means the asset is restricted: the denied text is shown and, with Relevador on,
    ''' pfRelevador(True) is called. Otherwise pfRelevador(False) is called and "Autorizado" is
    ''' shown. lblNoTag_TextChanged matches the denied string literally.
    ''' </summary>
    Sub condicion(ByVal val As Boolean, ByVal valTAG As String)
        Try
            Dim bEstatus As Boolean = GetSetting("ControldeActivos", "General", "Relevador", False)
            If val = True Then
                lblObservaciones.Text = "Acceso denegado!!!!!!!"
                lblObservaciones2.Text = ""
                If bEstatus = True Then
                    mprDevice.pfRelevador(True)
                End If

            Else
                If bEstatus = True Then
                    mprDevice.pfRelevador(False)
                End If
                lblObservaciones.Text = "Autorizado"
                lblObservaciones2.Text = ""
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Central handler for each new tag. It fires only when the label's text actually changes and
    ''' is not blank, so the same tag read twice in a row is processed once until lblNoTag is
    ''' cleared, as btnDetener does.
    ''' </summary>
    Private Sub lblNoTag_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblNoTag.TextChanged
        If Len(Trim(lblNoTag.Text)) > 0 Then
            LimpiarPersona1()
            LimpiarPersona2()
            ' Resetting lblNoTagEX fires its own handler whenever it held a value, which reruns
            ' the person lookup with an empty number.
            lblNoTagEX.Text = ""
            ' Each new read starts with pfRelevador(False). For a found asset, condicion then sets
            ' it again according to Restringido.
            If GetSetting("ControldeActivos", "General", "Relevador", False) Then
                mprDevice.pfRelevador(False)
            End If

            Try
                lfLiberarImagen(Imagen)
                CargarDatos(lblNoTag.Text)
                ' The outcome is read back from lblObservaciones, so these literals must match the
                ' texts set in condicion and CargarDatos. If CargarDatosEmpleadoXNOM replaced the
                ' text with the not-assigned message, neither branch runs.
                If lblObservaciones.Text = "Acceso denegado!!!!!!!" Then
                    stopsound()
                    reproducir("Alarma")
                    Dim mensaje As String
                    ' The mail text names the asset and adds area, location and tag only when they
                    ' are not blank, then the Windows user name of the station.
                    mensaje = "(Mensaje de TORTEBEX-3000) Esta saliendo un producto NO AUTORIZADO: " & Trim(lblDetalles.Text) & ""
                    If Len(Trim(lblArea.Text)) > 0 Then
                        mensaje += " Area: " & Trim(lblArea.Text) & ""
                    End If
                    If Len(Trim(lblUbicacion.Text)) > 0 Then
                        mensaje += " Ubicación: " & Trim(lblUbicacion.Text) & ""
                    End If
                    If Len(Trim(lblNoTag.Text)) > 0 Then
                        mensaje += " ID: " & Trim(lblNoTag.Text) & ""
                    End If
                    Dim pcname As String
                    pcname = System.Environment.UserName.ToString()
                    mensaje += " Estación de Control de : " & Trim(pcname) & ""

                    ' The SMS text is shorter and has no location or station. The Compañia setting
                    ' chooses between the two SMS routines; any value other than Tel or Movi sends
                    ' nothing.
                    If GetSetting("ControldeActivos", "General", "SMSMail", False) Then
                        Dim cadena As String = ""
                        cadena = "(Mensaje de TORTEBEX-3000) Esta saliendo un producto NO AUTORIZADO: " & Trim(lblDetalles.Text) & ""
                        If Len(Trim(lblArea.Text)) > 0 Then
                            cadena += " de Area: " & Trim(lblArea.Text) & ""
                        End If
                        If Len(Trim(lblNoTag.Text)) > 0 Then
                            cadena += " ID: " & Trim(lblNoTag.Text) & ""
                        End If
                        If GetSetting("ControldeActivos", "General", "Compañia", "Compañia") = "Tel" Then
                            MandarmsjTelcel(cadena)
                        ElseIf GetSetting("ControldeActivos", "General", "Compañia", "Compañia") = "Movi" Then
                            MandarmsjMovi(cadena)
                        End If

                    End If
                    If GetSetting("ControldeActivos", "General", "WebMail", False) Then
                        ConfigMailMessage(mensaje, lblNoTag.Text)
                    End If


                ElseIf lblObservaciones.Text = "¡Item No Encontrado: " Then
                    stopsound()
                    reproducir("Descono")
                End If

                ' Requests the next read as soon as this tag is handled, either through the device
                ' object or by sending the serial read command. Reading therefore continues
                ' between Timer1 ticks.
                If GetSetting("ControldeActivos", "General", "TipoLectura", False) = True Then
                    mprDevice.pfSingleRead()
                Else
                    Try
                        Dim sComando As String = "05 20 00"

                        lfEnviarComando(sComando)
                    Catch ex As Exception
                    End Try
                End If


            Catch ex As Exception

            End Try

        End If


    End Sub

    ''' <summary>
    ''' While ControlesLeer has it enabled, each tick requests another read the same way. Serial
    ''' errors such as a closed port are swallowed so the timer keeps running.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If GetSetting("ControldeActivos", "General", "TipoLectura", False) = True Then


            mprDevice.pfSingleRead()
        Else


            Try
                Dim sComando As String = "05 20 00"

                lfEnviarComando(sComando)
            Catch ex As Exception
            End Try
        End If
    End Sub


    ''' <summary>
    ''' SerialPort raises DataReceived on a worker thread. ReadExisting returns whatever characters
    ''' have arrived, which may be part of a frame or several frames; lfObtenerTags reassembles
    ''' them.
    ''' </summary>
    Private Sub SerialPort1_DataReceived(ByVal sender As System.Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles SerialPort1.DataReceived
        Try

            Dim mensaje1 As String

            mensaje1 = SerialPort1.ReadExisting()

            lfObtenerTags(mensaje1)

        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Turns a spaced hex string into bytes and writes them. Spaces are removed, CRC_16 of the hex
    ''' text is appended unless the command is exactly "00", and gfHex2ByteArray converts the
    ''' result. For example, "05 20 00" is sent as 052000 followed by its CRC. A closed port raises
    ''' an exception to the caller.
    ''' </summary>
    Private Sub lfEnviarComando(ByVal psCmd As String)

        Dim bContenido As Byte()
        Dim sCadenaEnviar As String

        If SerialPort1.IsOpen = False Then
            Throw New Exception("Puerto Cerrado")
        End If

        Try
            sCadenaEnviar = psCmd
            sCadenaEnviar = Replace(sCadenaEnviar, " ", "")

            If sCadenaEnviar = "00" Then
                sCadenaEnviar = sCadenaEnviar
            Else
                sCadenaEnviar = sCadenaEnviar & CRC_16(sCadenaEnviar)
            End If


            bContenido = gfHex2ByteArray(sCadenaEnviar)

            SerialPort1.Write(bContenido, 0, bContenido.Length)

        Catch ex As Exception
            Throw ex

        End Try

    End Sub
    ''' <summary>
    ''' Reassembles frames from serial chunks. The Static sBuffer keeps unprocessed characters
    ''' between calls, so a frame split across two DataReceived events is completed on the next
    ''' call. On Error Resume Next skips a failing statement instead of ending the scan.
    ''' </summary>
    Private Sub lfObtenerTags(ByVal psCadena As String)
        On Error Resume Next
        Dim sTrama As String = psCadena
        Static sBuffer As String

        sBuffer = sBuffer & sTrama

        ' An empty chunk ends the call, leaving any buffered partial frame for a later one.
        If sTrama = "" Then Exit Sub


        Do
            If Len(sBuffer) = 0 Then Exit Do

            Application.DoEvents()

            ' Finding this marker anywhere in the buffer reports a status response and discards
            ' the whole buffer, including any frame data around it.
            If InStr(1, sBuffer, "iiAWID", vbTextCompare) Then

                lfTagRead(eTipoRespuesta.eeStatusCommand, "UHF MODULE")
                sBuffer = ""
                Exit Do
            End If

            Dim iLonTotal As Integer


            Dim sTipoTg As String

            sTipoTg = gfASCII2Hex(Mid(sBuffer, 1, 1), "")

            ' The first character's hex value is the full frame length. For example, hex 0C gives
            ' iLonTotal 12, so 12 characters are needed before the frame is examined. 00 and FF
            ' are handled as status bytes instead.
            iLonTotal = CInt("&H" & sTipoTg)

            If sTipoTg = "00" Or sTipoTg = "FF" Then ' 00:MAL      FF:BIEN
                lfTagRead(eTipoRespuesta.eeStatusCommand, gfHex2ASCII(sTipoTg))
                ' A status byte is consumed alone, and the loop continues with the next character.
                sBuffer = Mid(sBuffer, 2)
            Else

                ' A frame that is not yet complete stays buffered; the loop exits to wait for more
                ' data.
                If Len(sBuffer) < iLonTotal Then Exit Do

                sTrama = Mid(sBuffer, 1, iLonTotal)

                ' A frame is accepted only when CRC_16 over its whole hex text gives FFFF.
                ' Otherwise one character is dropped and the scan retries, sliding forward until a
                ' length byte and CRC line up.
                If CRC_16(gfASCII2Hex(sTrama, "")) <> "FFFF" Then
                    sBuffer = Mid(sBuffer, 2)
                    GoTo Siguiente
                End If

                ' Characters 2 and 3 hold the response code, which picks how the payload is cut.
                If Mid(sTrama, 2, 2) = gfHex2ASCII("0000") Then
                    sBuffer = Mid(sBuffer, iLonTotal + 1)

                    sTrama = Strings.Right(sTrama, Len(sTrama) - 3)

                    Dim sCRC As String
                    Dim iLonDato As Integer

                    ' Example: with iLonTotal 12, the first three characters are dropped, 12 - 3 -
                    ' 4 = 5 data characters go to lfTagRead, and the last 4 stay in sCRC.
                    iLonDato = iLonTotal - 3 'Estado,Versionx2
                    iLonDato = iLonDato - 4 'CRC

                    sCRC = Mid(sTrama, iLonDato + 1)
                    sTrama = Strings.Left(sTrama, iLonDato)

                    lfTagRead(eTipoRespuesta.eeFirmware, sTrama)
                    Application.DoEvents()

                ElseIf Mid(sTrama, 2, 2) = gfHex2ASCII("2000") OrElse Mid(sTrama, 2, 2) = gfHex2ASCII("201E") Then
                    ' The whole frame is removed from the buffer before its payload is cut, so
                    ' later frames from the same chunk are handled on the next pass.
                    sBuffer = Mid(sBuffer, iLonTotal + 1)

                    sTrama = Strings.Right(sTrama, Len(sTrama) - 5)

                    Dim sCRC As String
                    Dim iLonDato As Integer
                    Dim iAntena As Integer

                    ' Example: iLonTotal 21 leaves 16 characters after the first five, so iLonDato
                    ' is 12, sCRC holds the last 4, and the antenna is 1. With iLonTotal 22, 17
                    ' remain and 13 is rounded down to 12. sCRC then has 5 characters, and the
                    ' antenna number is taken from its third one.
                    iLonDato = iLonTotal - 5 'Estado,Cant
                    iLonDato = iLonDato - 4 'CRC

                    If iLonDato Mod 2 = 1 Then
                        iLonDato = iLonDato - 1
                    End If

                    sCRC = Mid(sTrama, iLonDato + 1)
                    iAntena = 1
                    If Len(sCRC) = 5 Then
                        iAntena = CInt(gfASCII2Hex(Mid(sCRC, 3, 1), ""))
                    End If
                    sTrama = Strings.Left(sTrama, iLonDato)

                    lfTagRead(eTipoRespuesta.eeLectura, sTrama, iAntena)
                    Application.DoEvents()

                ElseIf Mid(sTrama, 2, 2) = gfHex2ASCII("FF03") Then
                    sBuffer = Mid(sBuffer, iLonTotal + 1)
                    ' A write response keeps only the one operation character after the
                    ' three-character header.
                    sTrama = Strings.Right(sTrama, Len(sTrama) - 3)

                    Dim iLonDato As Integer

                    iLonDato = 1 'Operacion
                    sTrama = Strings.Left(sTrama, iLonDato)

                    lfTagRead(eTipoRespuesta.eeWrite, sTrama)
                    Application.DoEvents()


                ElseIf Mid(sTrama, 2, 2) = gfHex2ASCII("200D") Then
                    ' A block-data response ends the loop after one frame, so anything after it
                    ' waits for the next DataReceived.
                    sBuffer = Mid(sBuffer, iLonTotal + 1)

                    'Quitar estado,cant,fin
                    Dim sTmp As String

                    sTmp = ShiftData(sTrama)

                    lfTagRead(eTipoRespuesta.eeReadBlockData, Strings.Left(sTmp, Len(sTmp) - 5))
                    Exit Do
                Else
                    ' Unknown code: one character is dropped and the scan resumes.
                    sBuffer = Mid(sBuffer, 2)
                End If
            End If
Siguiente:
        Loop

    End Sub



    ''' <summary>
    ''' Only eeLectura changes the form: the tag text, without null characters, goes to TextBox1 and
    ''' then lblNoTag. Other response types from lfObtenerTags are ignored. Setting TextBox1 first
    ''' runs TextBox1_TextChanged, which handles the E prefix. The antenna number is not used here.
    ''' </summary>
    Private Sub lfTagRead(ByVal eTipoLectura As eTipoRespuesta, ByVal psData As String, Optional ByVal iAntena As Integer = 0)
        Dim sCadena As String

        Select Case eTipoLectura
            Case eTipoRespuesta.eeLectura
                sCadena = Replace(psData, vbNullChar, "")
                TextBox1.Text = sCadena
                lblNoTag.Text = TextBox1.Text

        End Select


    End Sub
    ''' <summary>
    ''' Connected state: only reading and disconnecting are offered, and Timer1 stays off until
    ''' ControlesLeer.
    ''' </summary>
    Sub ControlesConectar()

        btnConectar.Text = "Conectado"
        btnConectar.Enabled = False
        btnleer.Enabled = True
        btnDesconectar.Enabled = True
        btnDesconectar.Text = "Desconectar"
        Timer1.Enabled = False

    End Sub
    ''' <summary>
    ''' Reading state: Timer1 starts polling, and disconnecting is blocked until reading stops.
    ''' </summary>
    Sub ControlesLeer()

        btnleer.Text = "Leyendo"
        btnleer.Enabled = False
        btnDetener.Enabled = True
        btnDesconectar.Enabled = False
        btnDetener.Text = "Detener"
        Timer1.Enabled = True


    End Sub
    ''' <summary>
    ''' Stopped state: polling ends, and reading or disconnecting can be chosen again.
    ''' </summary>
    Sub ControlesDetener()

        btnDetener.Text = "Detenido"
        btnleer.Enabled = True
        btnDesconectar.Enabled = True
        btnleer.Text = "Leer"
        btnDetener.Enabled = False
        Timer1.Enabled = False
    End Sub
    ''' <summary>
    ''' Back to the initial state, where only Conectar is enabled and the timer is off.
    ''' </summary>
    Sub ControlesDesconectar()
        btnConectar.Enabled = True
        btnDesconectar.Enabled = False
        btnConectar.Text = "Conectar"
        btnDetener.Text = "Detener"
        btnDetener.Enabled = False
        btnDesconectar.Text = "Desconectado"
        btnleer.Enabled = False
        Timer1.Enabled = False

    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If TextBox1.Text <> "" Then
            If Mid(Trim(TextBox1.Text), 1, 1) = "E" Then
                lblNoTagEX.Text = Mid(Trim(TextBox1.Text), 2, Len(TextBox1.Text))
                TextBox1.Text = ""
                CargarDatosEmpleado(Mid(Trim(TextBox1.Text), 2, Len(TextBox1.Text)))
            Else
                TextBox3.Text = TextBox1.Text
                lblNoTag.Text = TextBox3.Text

            End If

        End If
    End Sub

    '< summary>
    '' Esta funcion carga datos de la persona en cuestion de los cuales depende atravez de la bd
    '<summary>
    Sub CargarDatosEmpleado(ByVal cadena As String)
        ' Looks a person up by employee number, matching against the stored number with its
        ' leading spaces removed. Shows the name and photo in lblNombreEmpleado and PictureBox3.
        ' When that name and the asset's assigned user are both present and differ,
        ' lblObservaciones gets the not-assigned text that lblNoTagEX_TextChanged alarms on.
        lblNoTagEX.Text = cadena.Trim
        Dim dsEmpleado As DataSet = pfExecQuerySelect("Select funNo_Empleado 'No', " & _
             " ltrim(rTrim(funNombre_Usuario)) 'Usuario' " & _
              ",ltrim(rTrim(funImagen)) 'Ruta' from tblFuncionarios " & _
              "WHERE ltrim(funNo_Empleado) = '" & lfSql(Trim(cadena)) & "'", Nothing)

        Try
            lblNombreEmpleado.Text = ""

            Try
                lfLiberarImagen(PictureBox3)

            Catch ex As Exception
            End Try
            ' Zero rows clears the scanned person. A failure reading the result lands in the outer
            ' catch, which also clears any not-assigned text.
            If dsEmpleado.Tables(0).Rows.Count > 0 Then
                Try
                    lblNombreEmpleado.Text = dsEmpleado.Tables(0).Rows(0).Item("Usuario")
                    Try
                        PictureBox3.Visible = True
                        PictureBox3.BackgroundImage = Image.FromFile(lfRutaInventarios() & "images\" & dsEmpleado.Tables(0).Rows(0).Item("Ruta"))
                        PictureBox3.BackgroundImageLayout = ImageLayout.Stretch

                    Catch ex As Exception

                    End Try
                    ' A previous not-assigned text is cleared before comparing, so the message
                    ' reflects only this person.
                    If lblObservaciones.Text = "Activo NO Asignado a Empleado !!" Then
                        lblObservaciones.Text = ""
                    End If
                    If Len(lblNombreEmpleado.Text) > 0 And Len(lblUsuarioAsignado.Text) > 0 Then
                        If Trim(lblNombreEmpleado.Text) <> Trim(lblUsuarioAsignado.Text) Then
                            lblObservaciones.Text = "Activo NO Asignado a Empleado !!"
                        End If
                    End If

                Catch ex As Exception

                End Try

            Else
                LimpiarPersona2()

            End If
        Catch ex As Exception
            LimpiarPersona2()
            If lblObservaciones.Text = "Activo NO Asignado a Empleado !!" Then
                lblObservaciones.Text = ""
            End If

        End Try
    End Sub

    Sub CargarDatosEmpleadoXNOM(ByVal cadena As String)
        ' Finds the employee whose trimmed name equals the asset's assigned user and shows that
        ' photo in PictureBox2. Both person areas are cleared first, and a photo that fails to
        ' load leaves PictureBox2 without an image.
        cadena = cadena.Trim()

        Dim dsEmpleado As DataSet = pfExecQuerySelect("Select funNo_Empleado 'No', " & _
             " ltrim(rTrim(funNombre_Usuario)) 'Usuario' " & _
              ",ltrim(rTrim(funImagen)) 'Ruta' from tblFuncionarios " & _
              "WHERE ltrim(rTrim(funNombre_Usuario)) = '" & lfSql(Trim(cadena)) & "'", Nothing)

        Try
            LimpiarPersona1()
            LimpiarPersona2()

            If dsEmpleado.Tables(0).Rows.Count > 0 Then

                Try
                    PictureBox2.BackgroundImage = Image.FromFile(lfRutaInventarios() & "images\" & dsEmpleado.Tables(0).Rows(0).Item("Ruta"))
                    PictureBox2.BackgroundImageLayout = ImageLayout.Stretch
                Catch ex As Exception

                End Try
                If lblObservaciones.Text = "Activo NO Asignado a Empleado !!" Then
                    lblObservaciones.Text = ""
                End If
                If Len(lblNombreEmpleado.Text) > 0 And Len(lblUsuarioAsignado.Text) > 0 Then
                    If Trim(lblNombreEmpleado.Text) <> Trim(lblUsuarioAsignado.Text) Then
                        lblObservaciones.Text = "Activo NO Asignado a Empleado !!"
                    End If
                End If

            End If
        Catch ex As Exception
            LimpiarPersona1()
        End Try
    End Sub
    ''' <summary>
    ''' Hides PictureBox2, which shows the asset's assigned user, and releases its image.
    ''' </summary>
    Sub LimpiarPersona1()
        PictureBox2.Visible = False
        Try
            lfLiberarImagen(PictureBox2)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Clears the scanned person's name and hides PictureBox3.
    ''' </summary>
    Sub LimpiarPersona2()

        lblNombreEmpleado.Text = ""
        PictureBox3.Visible = False
        Try
            lfLiberarImagen(PictureBox3)
        Catch ex As Exception

        End Try

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        ' Plays the sound file named by the text in TextBox3.
        reproducir(TextBox3.Text)

    End Sub
    Public Sub reproducir(ByVal sonido As String)
        Try
            ' The file is lfRutaSonidos plus the name plus .wav; for example, Alarma becomes
            ' Alarma.wav in that folder. Any error raised while setting the location or starting
            ' playback is swallowed.
            player.SoundLocation = lfRutaSonidos() & sonido & ".wav"
            player.Play()
        Catch ex As Exception

        End Try

    End Sub
    Private Sub lblporcentaje_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblporcentaje.TextChanged
        ' Any change of lblporcentaje stops the current sound.
        stopsound()
    End Sub
    Public Sub stopsound()
        Try
            player.Stop()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnConectar_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConectar.Click
        ' With TipoLectura True, connecting is handed to mprDevice.pfConectar, with the RFIDIP
        ' setting and the value stored under the 10001 key. Otherwise the serial port named by
        ' RFIDPort (default COM1) is opened and "00" is sent before the buttons switch to
        ' connected. A failure on the serial path leaves the buttons unchanged.
        Dim iDep As String = GetSetting("ControldeActivos", "General", "10001", "10001")

        If GetSetting("ControldeActivos", "General", "TipoLectura", False) = True Then
            mprDevice.pfConectar(False, _
                                  1, _
                                 "57600", GetSetting("ControldeActivos", "General", "RFIDIP", ""), iDep)
            ControlesConectar()
        Else

            Try
                ' The DataReceived chain writes to labels and text boxes from the port's worker
                ' thread. Turning this check off lets those writes proceed without the
                ' cross-thread exception.
                CheckForIllegalCrossThreadCalls = False

                ' The encoding decides how received bytes become the characters lfObtenerTags
                ' counts. The parser treats each character as one frame unit.
                SerialPort1.Encoding = System.Text.Encoding.Default

                SerialPort1.PortName = GetSetting("ControldeActivos", "General", "RFIDPort", "COM1")
                SerialPort1.Open()

                lfEnviarComando("00")
                ControlesConectar()
            Catch ex As Exception
            End Try
        End If


    End Sub

    Private Sub btnleer_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnleer.Click
        ' Shows the detail labels and requests the first read; Timer1 then keeps polling. On the
        ' serial path, the buttons change only if the command was sent without an exception.
        Controles(True)

        If GetSetting("ControldeActivos", "General", "TipoLectura", False) = True Then
            mprDevice.pfSingleRead()
            ControlesLeer()
        Else
            Try
                Dim sComando As String = "05 20 00"

                lfEnviarComando(sComando)
                ControlesLeer()
            Catch ex As Exception
            End Try
        End If

    End Sub

    Private Sub btnDetener_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDetener.Click
        ' Stops reading and resets the display. Clearing lblNoTag means the next read of the same
        ' tag counts as a change and is processed again.
        If GetSetting("ControldeActivos", "General", "TipoLectura", False) = True Then
            ControlesDetener()
            mprDevice.pfStop()
        Else
            lfEnviarComando("00")
            ControlesDetener()
        End If
        Limpiar()
        lblNoTag.Text = ""
        TextBox1.Text = ""
        TextBox3.Text = ""
        lblNoTagEX.Text = ""
        lblNombreEmpleado.Text = ""
        Controles(False)
        Imagen.BackgroundImage = Nothing
        PictureBox2.BackgroundImage = Nothing
        lblObservaciones.Text = ""
        lblObservaciones2.Text = ""
    End Sub

    Private Sub btnDesconectar_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDesconectar.Click
        ' The device path only disconnects and clears lblNoTag. The serial path also sends "00",
        ' clears the whole display and closes the port.
        If GetSetting("ControldeActivos", "General", "TipoLectura", False) = True Then
            mprDevice.pfDesconectar()
            lblNoTag.Text = ""
            ControlesDesconectar()
        Else
            lfEnviarComando("00")
            Limpiar()
            lblNoTag.Text = ""
            TextBox1.Text = ""
            Controles(False)
            Imagen.BackgroundImage = Nothing
            PictureBox2.BackgroundImage = Nothing
            TextBox3.Text = ""
            lblNoTagEX.Text = ""
            lblNombreEmpleado.Text = ""
            lblObservaciones.Text = ""
            lblObservaciones2.Text = ""
            SerialPort1.Close()
            ControlesDesconectar()
        End If

    End Sub

    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Manual entry: copies TextBox1 straight into lblNoTag, without the E-prefix check that
        ' TextBox1_TextChanged applies.
        lblNoTag.Text = TextBox1.Text
    End Sub

    'Enviar sms
    Sub MandarmsjMovi(ByVal cadena As String)

        Try
            ' Sends the text through an AT command sequence on the port from the COM2 setting.
            ' at+cmgf=1 selects text mode, at+cmgs gives the number read from settings, and
            ' Chr(26) ends the message. The port is opened and closed on each call, and on error
            ' it is closed if still open.
            Dim Telefono As String = GetSetting("ControldeActivos", "General", "4770000000", "4770000000")
            Dim Com2 As String = GetSetting("ControldeActivos", "General", "COM2", "COM2")
            If GetSetting("ControldeActivos", "General", "SMSMail", False) Then
                SerialPort2.PortName = Com2
                SerialPort2.Open()
                SerialPort2.Write("at+cmgf=1" & vbCr)
                ' Short pauses give the device time to take each command before the next one is
                ' written.
                System.Threading.Thread.Sleep(10)
                SerialPort2.Write("at+cmgs=" & Chr(34) & Telefono & Chr(34) & vbCr)
                System.Threading.Thread.Sleep(10)
                SerialPort2.Write(cadena & Chr(26) & "z" & vbCr)
                SerialPort2.Close()
            End If
        Catch ex As Exception
            Try
                If SerialPort2.IsOpen Then SerialPort2.Close()
            Catch
            End Try
        End Try


    End Sub
    Sub MandarmsjTelcel(ByVal cadena As String)
        ' Same sequence as the other SMS routine; the Compañia setting only decides which of the
        ' two is called.
        Try
            Dim Telefono As String = GetSetting("ControldeActivos", "General", "4770000000", "4770000000")
            Dim Com2 As String = GetSetting("ControldeActivos", "General", "COM2", "COM2")
            If GetSetting("ControldeActivos", "General", "SMSMail", False) Then
                SerialPort2.PortName = Com2
                SerialPort2.Open()
                SerialPort2.Write("at+cmgf=1" & vbCr)
                System.Threading.Thread.Sleep(10)
                SerialPort2.Write("at+cmgs=" & Chr(34) & Telefono & Chr(34) & vbCr)
                System.Threading.Thread.Sleep(10)
                SerialPort2.Write(cadena & Chr(26) & "z" & vbCr)
                SerialPort2.Close()
            End If
        Catch ex As Exception
            Try
                If SerialPort2.IsOpen Then SerialPort2.Close()
            Catch
            End Try
        End Try

    End Sub

    ''' <summary>
    ''' Routes each new text. A leading E marks a person, and the rest goes to lblNoTagEX; for
    ''' example, E0042 sets lblNoTagEX to 0042. Any other text is copied to TextBox3 and lblNoTag,
    ''' which starts the asset lookup.
    ''' </summary>
    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        Try

            If TextBox1.Text <> "" Then
                If Mid(Trim(TextBox1.Text), 1, 1) = "E" Then
                    lblNoTagEX.Text = Mid(Trim(TextBox1.Text), 2, Len(TextBox1.Text))
                Else
                    TextBox3.Text = TextBox1.Text
                    lblNoTag.Text = TextBox3.Text

                End If

            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub TextBox3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox3.TextChanged
    End Sub

    Private Sub PictureBox3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click

    End Sub

    Private Sub lblNoTagEX_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblNoTagEX.TextChanged
        ' Runs on each change, including the reset to empty from lblNoTag_TextChanged. It loads
        ' the person, and if CargarDatosEmpleado left the not-assigned text, it plays the alarm
        ' and sends SMS and mail built from the asset now on screen. It then requests the next
        ' read, as lblNoTag_TextChanged does.
        Try
            PictureBox2.Visible = True
            CargarDatosEmpleado(Trim(lblNoTagEX.Text))
            If lblObservaciones.Text = "Activo NO Asignado a Empleado !!" Then
                stopsound()
                reproducir("Alarma")
                Dim mensaje As String
                mensaje = "(Msj TORTEBEX-3000) " & "saliendo un activo con personal NO AUTORIZADO: " & Trim(lblDetalles.Text) & ""
                If Len(Trim(lblArea.Text)) > 0 Then
                    mensaje += " Area: " & Trim(lblArea.Text) & ""
                End If
                If Len(Trim(lblUbicacion.Text)) > 0 Then
                    mensaje += " Ubicación: " & Trim(lblUbicacion.Text) & ""
                End If
                If Len(Trim(lblNoTag.Text)) > 0 Then
                    mensaje += " ID: " & Trim(lblNoTag.Text) & ""
                End If
                Dim pcname As String
                pcname = System.Environment.UserName.ToString()
                mensaje += " Estación de Control de : " & Trim(pcname) & ""

                If GetSetting("ControldeActivos", "General", "SMSMail", False) Then
                    Dim cadena As String = ""
                    cadena = "(Msj TORTEBEX-3000) " & "saliendo un activo con personal NO AUTORIZADO: " & Trim(lblDetalles.Text) & ""
                    If Len(Trim(lblArea.Text)) > 0 Then
                        cadena += " de Area: " & Trim(lblArea.Text) & ""
                    End If
                    If Len(Trim(lblNoTag.Text)) > 0 Then
                        cadena += " ID: " & Trim(lblNoTag.Text) & ""
                    End If
                    If GetSetting("ControldeActivos", "General", "Compañia", "Compañia") = "Tel" Then
                        MandarmsjTelcel(cadena)
                    ElseIf GetSetting("ControldeActivos", "General", "Compañia", "Compañia") = "Movi" Then
                        MandarmsjMovi(cadena)
                    End If
                End If
                If GetSetting("ControldeActivos", "General", "WebMail", False) Then
                    ConfigMailMessage(mensaje, lblNoTag.Text)

                End If
            End If


            If GetSetting("ControldeActivos", "General", "TipoLectura", False) = True Then
                mprDevice.pfSingleRead()
            Else
                Try
                    Dim sComando As String = "05 20 00"

                    lfEnviarComando(sComando)
                Catch ex As Exception
                End Try
            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub lblhora_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblhora.Click

    End Sub

    Private Sub Label15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label15.Click

    End Sub
End Class
