' Tracks RFID-tagged assets at a checkpoint. Tag reads arrive from reader clients (RFID events
' through mdDatos, RFIDZ replies through mdDatosZ, or raw bytes on SerialPort1), and most of them
' end in TextBox1. Its TextChanged handler drops tags listed in iList, looks the tag up in tblBien
' and tblFuncionarios, shifts the six thumbnails, fills the labels, pushes a row into the
' Contenidos history and inserts into tblregistro unless Verificar finds a recent row. Restricted
' assets raise CheckBox1, which plays a sound on a background thread and sends an SMS once per
' Mensaje timer cycle. Timer2 hands serials parsed off the UI thread to TextBox1 and empties iList
' every 31 ticks.
Imports OpenNETCF.Net
Imports prjCtrlActivos.mdlFunciones
Imports prjCtrlActivos.mdlfunciones2
Imports System.IO.Ports
Imports System.Threading

Public Class frmEntradasSalidas

    Dim clientSocket As New System.Net.Sockets.TcpClient()
    Dim serverStream As System.Net.Sockets.NetworkStream

    ''' <summary>
    ''' History of the last six processed tags, with row 0 the newest. LlenarArreglo writes columns
    ''' 0 (tag), 1 to 4 (description, brand, model, serial), 6 and 7 (user), 10 and 11 (asset and
    ''' employee image file names), 12 (restricted "1"/"0") and 13 (inventory). The thumbnail click
    ''' handlers read it back by matching column 0.
    ''' </summary>
    Dim Contenidos(5, 13) As String

    ''' <summary>
    ''' Its DatosRecibidos and peRespuesta events both feed mdDatos, which parses "#tag$" frames out
    ''' of the text.
    ''' </summary>
    Private WithEvents RFID As New cliente()

    ''' <summary>
    ''' Receive buffer shared by mdDatos and mdDatosZ. Both append incoming text and cut consumed
    ''' frames off the front, so a frame split across two events can be joined on the second one.
    ''' </summary>
    Dim cadenota As String
    ''' <summary>
    ''' Handoff from mdDatos, which runs on the event's thread, to EscribirTXT, which runs on the UI
    ''' thread through Invoke.
    ''' </summary>
    Dim tag1 As String = ""


    ''' <summary>
    ''' DoUpdate forwards every byte read from SerialPort1 through this client, one byte per call.
    ''' </summary>
    Private WithEvents WinSockCliente As New ClienteSerial
    Dim cadenahex As String

    Dim cadenabyte As String
    Dim readByte As String = ""

    Dim readBuffer As String
    Dim datoswifi As String

    ''' <summary>
    ''' Lectura holds the bytes of the current read in indices 1 to 30, and the 19, 0, 1 pattern
    ''' search in SerialPort1_DataReceived indexes it directly.
    ''' </summary>
    Dim Lectura = New Byte(30) {}
    Dim axLectura = New Byte(30) {}
    Dim bytes = New Byte(100) {}

    Dim tot As Integer
    Dim envio As Integer
    Dim bytesrec As Byte
    ''' <summary>
    ''' Single-byte handoff between the serial handlers and DoUpdate. Invoke waits for DoUpdate to
    ''' finish, so the value is sent before the handler stores the next byte.
    ''' </summary>
    Dim enviobyte As Byte
    Dim evento As Integer
    Dim contador As Integer

    ''' <summary>
    ''' Text handed to insertartag on the UI thread. insertartag clears it after showing it.
    ''' </summary>
    Dim Cadena2 As String = ""

    ''' <summary>
    ''' Created anew on each click of btnConectar. Its peRespuesta1 event feeds mdDatosZ.
    ''' </summary>
    Private WithEvents RFIDZ As clienteZ


    Dim cadenotaZ As String
    Dim serierefri As String
    ''' <summary>
    ''' Set to 1 by mdDatosZ off the UI thread when serierefri holds a new serial. Timer2_Tick
    ''' resets it and copies serierefri into TextBox1.
    ''' </summary>
    Public seriePendiente As Integer = 0
    Private Sub RFID_DatosRecibidos(ByVal datos As String) Handles RFID.DatosRecibidos
        'Create your private sub to handle the data (since this event handler /delegate is not on the GUI thread
        'you have to invoke the sub, using a delegate. Here I avoid that by simply creating a handler on the GUI thread
        'which then calls my subroutine.
        mdDatos(datos)
    End Sub
    Private Sub respuestaSocket(ByVal datos As String) Handles RFID.peRespuesta
        mdDatos(datos)
    End Sub
    ''' <summary>
    ''' Extracts every complete "#...$" frame from cadenota. Example: with buffer "xx#ABC$#D", the
    ''' junk before '#' is dropped, tag "ABC" is shown and the buffer becomes "$#D". The next pass
    ''' keeps "#D", and with no '$' after it, the loop exits and leaves "#D" for the next event to
    ''' complete.
    ''' </summary>
    Public Sub mdDatos(ByVal cad As String)
        cadenota += cad
        Dim tag As String
        Dim i As Integer = 0
        Dim a As Integer = 38
        While i > -1
            ' After the Substring on the next line the buffer starts at '#', so the second IndexOf
            ' returns 0 and the Substring after it removes nothing.
            i = cadenota.IndexOf("#")
            If i = -1 Then Exit While
            cadenota = cadenota.Substring(i)
            i = cadenota.IndexOf("#")
            a = cadenota.IndexOf("$")
            cadenota = cadenota.Substring(i)
            Try
                If (a > i And i >= 0) Then
                    tag = cadenota.Substring(i + 1, a - i - 1)
                    tag1 = tag
                    ' A tag made of a single space is ignored. Invoke runs EscribirTXT on the UI
                    ' thread and blocks until it returns, so tag1 cannot change while it is
                    ' copied.
                    If tag1 <> " " Then
                        Invoke(New System.EventHandler(AddressOf EscribirTXT))
                    End If
                    ' Cuts at the '$', so the next IndexOf("#") skips this frame.
                    cadenota = cadenota.Substring(a)
                Else
                    Exit While
                End If
            Catch ex As Exception
            End Try
        End While
    End Sub
    Public Sub EscribirTXT(ByVal sender As System.Object, ByVal e As System.EventArgs)
        TextBox1.Text = tag1
        LblNoTag.Text = tag1
    End Sub
    Public Sub Limpiar()
        LblDetalles.Text = ""
        LblMarca.Text = ""
        LblModelo.Text = ""
        LblNoSerie.Text = ""
        LblNoEmpleado.Text = ""
        LblEmpleado.Text = ""
        LblAsignadoA.Text = ""
        LblEntSal.Text = ""
        LblEstatus.Text = ""
    End Sub
    ''' <summary>
    ''' Pushes the record currently shown in the labels into row 0 of Contenidos, after moving rows
    ''' 0 to 4 down by one. The loop starts at the bottom (row 5 takes row 4 first), so each row is
    ''' copied before it is overwritten and the old row 5 is dropped.
    ''' </summary>
    Public Sub LlenarArreglo(ByVal imagenBn As String, ByVal imagenEmp As String, ByVal Restringido As String, ByVal Inventario As String)
        Try
            For i As Integer = 0 To 4
                For c As Integer = 0 To 13
                    Contenidos(5 - i, c) = Contenidos(4 - i, c)

                Next
            Next

            Contenidos(0, 0) = LblNoTag.Text
            Contenidos(0, 1) = LblDetalles.Text
            Contenidos(0, 2) = LblMarca.Text
            Contenidos(0, 3) = LblModelo.Text
            Contenidos(0, 4) = LblNoSerie.Text
            Contenidos(0, 6) = LblEmpleado.Text
            Contenidos(0, 7) = LblAsignadoA.Text
            Contenidos(0, 10) = imagenBn 'tblbien....bienImagen
            Contenidos(0, 11) = imagenEmp        'tblFuncionarios....funImagen
            Contenidos(0, 12) = Restringido  'Si es restringido ó no. Validar tblBien... bieF_Restringido
            Contenidos(0, 13) = Inventario   ' tblBien... bieC_Inventario
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Returns True when any of the six history rows has NoTag in column 0. Empty rows hold Nothing
    ''' and compare equal to "" in VB string comparison.
    ''' </summary>
    Public Function ValidaArreglo(ByVal NoTag As String) As Boolean
        For i As Integer = 0 To 5
            If Contenidos(i, 0) = NoTag Then Return True
        Next

        Return False
    End Function

    Private Sub frmEntradasSalidas_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ImgBn1.BackgroundImageLayout = ImageLayout.Stretch
        ImgBn2.BackgroundImageLayout = ImageLayout.Stretch
        ImgBn3.BackgroundImageLayout = ImageLayout.Stretch
        ImgBn4.BackgroundImageLayout = ImageLayout.Stretch
        ImgBn5.BackgroundImageLayout = ImageLayout.Stretch
        ImgBn6.BackgroundImageLayout = ImageLayout.Stretch
    End Sub
    ''' <summary>
    ''' Doubles single quotes so the value can sit inside a quoted SQL literal. Example: it's
    ''' becomes it''s.
    ''' </summary>
    Private Function SqlTexto(ByVal valor As String) As String
        Return Replace(valor, "'", "''")
    End Function
    ''' <summary>
    ''' With valor1 = 0, returns True when one of today's tblregistro rows for the tag is less than
    ''' 5 minutes old. Times are "hh:mm" on a 12-hour clock, so they are compared as minutes past 12
    ''' over 12 hours. Example: stored "10:42" and now "10:45" are 3 minutes apart, so it returns
    ''' True and the insert is skipped. With no row today the result is False. Any other valor1
    ''' always returns False.
    ''' </summary>
    Public Function Verificar(ByVal valor As String, ByVal valor1 As Integer) As Boolean
        Dim dsRegistro As DataSet
        Try

            ' Dates are stored and compared as "yyyy/MM/dd" text, so only rows written today by
            ' InsertarRegistros, which uses the same format, match.
            Dim FechaHoy As String = Format(Now, "yyyy/MM/dd")
            Dim horaHoy As String = Format(Now, "hh:mm")
            Dim horaDb As String
            Dim Cmd As String

            Cmd = "Select LTrim(RTrim(regDate)) 'regDate', "
            Cmd = Cmd & "LTrim(RTrim(regTime)) 'regTime',"
            Cmd = Cmd & " LTrim(RTrim(regStatus)) 'regStatus'  from tblregistro "
            Cmd = Cmd & "WHERE regTag = '" & SqlTexto(valor) & "' and regDate = '" & FechaHoy & "'"

            dsRegistro = pfExecQuerySelect(Cmd, Nothing)
            Try

                If valor1 = 0 Then

                    For Each drReg As DataRow In dsRegistro.Tables(0).Rows
                        If Trim(FechaHoy) = Trim(drReg.Item("regDate")) Then

                            ' Converts "hh:mm" to minutes past 12. Example: "10:42" gives (10 Mod
                            ' 12) * 60 + 42 = 642, and "12:05" gives 0 * 60 + 5 = 5.
                            Dim horaDB1 As String = (Val(Mid(Trim(drReg.Item("regTime")), 1, 2)) Mod 12) * 60 + Val(Mid(Trim(drReg.Item("regTime")), 4, 2))
                            horaDb = (Val(Mid(Trim(horaHoy), 1, 2)) Mod 12) * 60 + Val(Mid(Trim(horaHoy), 4, 2))

                            ' Adding 720 before Mod 720 keeps the difference positive across 12
                            ' o'clock. Example: stored "11:58" (718) and now "12:01" (1) give (1 -
                            ' 718 + 720) Mod 720 = 3, which is under 5. When no row qualifies the
                            ' function keeps its default of False.
                            If (Val(horaDb) - Val(horaDB1) + 720) Mod 720 < 5 Then
                                Verificar = True    'Existe...
                            End If

                        End If
                    Next

                Else


                    Verificar = False

                    If Trim(FechaHoy) = Trim(dsRegistro.Tables(0).Rows(0).Item("regDate")) Then
                        horaDb = Mid(Trim(dsRegistro.Tables(0).Rows(0).Item("regTime")), 1, 2)
                        horaHoy = Mid(Trim(horaHoy), 1, 2)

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
    ''' Button-state helpers: connected disables Conectar and enables Desconectar, and disconnected
    ''' does the reverse. ControlesLeer and ControlesDetener only toggle Desconectar.
    ''' </summary>
    Public Sub ControlesConectar()
        btnConectar.Text = "Conectado"
        btnConectar.Enabled = False
        btnDesconectar.Enabled = True
        btnDesconectar.Text = "Desconectar"
    End Sub

    Public Sub ControlesLeer()
        btnDesconectar.Enabled = False
    End Sub
    Public Sub ControlesDetener()
        btnDesconectar.Enabled = True
    End Sub
    Public Sub ControlesDesconectar()
        btnConectar.Enabled = True
        btnDesconectar.Enabled = False
        btnConectar.Text = "Conectar"
        btnDesconectar.Text = "Desconectado"
    End Sub
    Public Sub InsertarRegistros(ByVal tag As String,
                                ByVal descripcion As String,
                                ByVal Marca As String,
                                ByVal Modelo As String,
                                ByVal NoSerie As String,
                                ByVal UsuarioAsignado As String,
                                ByVal Status As String)
        Dim query As String
        ' Positional insert of 22 values in this order: tag, description, brand, model, serial and
        ' assigned user, then seven blanks, then status as the 14th value, the day and time as
        ' Verificar reads them (regDate, regTime), then six blanks. The order must match the columns
        ' of tblregistro.
        query = "insert into tblregistro Values ('" & SqlTexto(tag) & "','" & SqlTexto(descripcion) & "','" & SqlTexto(Marca) & "','" & SqlTexto(Modelo) & "','" & SqlTexto(NoSerie) & "','" & SqlTexto(UsuarioAsignado) & "',' ',' ',' ',' ',' ',' ',' ','" & SqlTexto(Status) & "','" & Format(Now, "yyyy/MM/dd") & "','" & Format(Now, "hh:mm") & "',' ', ' ', ' ', ' ', ' ',' ' )"
        ' The insert runs only when Verificar reports no row for this tag in the last five
        ' minutes, so repeated reads of the same tag in that window add nothing.
        If Not Verificar(tag, 0) Then
            pfExecQuery(query, Nothing)
        Else
            'Datos identicos, registro ya existe
        End If
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Redisplays the history row whose tag matches this thumbnail's Tag. The loop does not stop at
    ''' the first match, so if a tag sits in several rows the last, oldest one wins. A failed load
    ''' of the employee image leaves the previous picture in PictureBox1.
    ''' </summary>
    Private Sub ImgBn1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImgBn1.Click
        Dim i As Integer
        Dim Tag As String
        Tag = ImgBn1.Tag
        For i = 0 To 5
            If Contenidos(i, 0) = Tag Then
                LblNoTag.Text = ImgBn1.Tag
                LblDetalles.Text = Contenidos(i, 1)
                LblMarca.Text = Contenidos(i, 2)
                LblModelo.Text = Contenidos(i, 3)
                LblNoSerie.Text = Contenidos(i, 4)
                LblEmpleado.Text = Contenidos(i, 6)
                LblAsignadoA.Text = Contenidos(i, 7)
                LblNoEmpleado.Text = Contenidos(i, 5)
                LblEntSal.Text = Contenidos(i, 8)
                LblEstatus.Text = Contenidos(i, 9)
                Try
                    PictureBox1.BackgroundImage = System.Drawing.Bitmap.FromFile(lfRutaInventarios() & "images\" & Contenidos(i, 11))
                    PictureBox1.BackgroundImageLayout = ImageLayout.Stretch
                Catch ex As Exception
                End Try
            End If
        Next
    End Sub

    ''' <summary>
    ''' Same lookup as ImgBn1_Click, for the second thumbnail.
    ''' </summary>
    Private Sub ImgBn2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImgBn2.Click
        Dim i As Integer
        Dim Tag As String
        Tag = ImgBn2.Tag
        For i = 0 To 5
            If Contenidos(i, 0) = Tag Then
                LblNoTag.Text = ImgBn2.Tag
                LblDetalles.Text = Contenidos(i, 1)
                LblMarca.Text = Contenidos(i, 2)
                LblModelo.Text = Contenidos(i, 3)
                LblNoSerie.Text = Contenidos(i, 4)
                LblEmpleado.Text = Contenidos(i, 6)
                LblAsignadoA.Text = Contenidos(i, 7)
                LblNoEmpleado.Text = Contenidos(i, 5)
                LblEntSal.Text = Contenidos(i, 8)
                LblEstatus.Text = Contenidos(i, 9)
                Try
                    PictureBox1.BackgroundImage = System.Drawing.Bitmap.FromFile(lfRutaInventarios() & "images\" & Contenidos(i, 11))
                    PictureBox1.BackgroundImageLayout = ImageLayout.Stretch
                Catch ex As Exception
                End Try

            End If
        Next
    End Sub

    ''' <summary>
    ''' Same lookup as ImgBn1_Click, for the third thumbnail.
    ''' </summary>
    Private Sub ImgBn3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImgBn3.Click
        Dim i As Integer
        Dim Tag As String
        Tag = ImgBn3.Tag
        For i = 0 To 5
            If Contenidos(i, 0) = Tag Then
                LblNoTag.Text = ImgBn3.Tag
                LblDetalles.Text = Contenidos(i, 1)
                LblMarca.Text = Contenidos(i, 2)
                LblModelo.Text = Contenidos(i, 3)
                LblNoSerie.Text = Contenidos(i, 4)
                LblEmpleado.Text = Contenidos(i, 6)
                LblAsignadoA.Text = Contenidos(i, 7)
                LblNoEmpleado.Text = Contenidos(i, 5)
                LblEntSal.Text = Contenidos(i, 8)
                LblEstatus.Text = Contenidos(i, 9)
                Try
                    PictureBox1.BackgroundImage = System.Drawing.Bitmap.FromFile(lfRutaInventarios() & "images\" & Contenidos(i, 11))
                    PictureBox1.BackgroundImageLayout = ImageLayout.Stretch
                Catch ex As Exception

                End Try

            End If
        Next
    End Sub

    ''' <summary>
    ''' Same lookup as ImgBn1_Click, for the fourth thumbnail.
    ''' </summary>
    Private Sub ImgBn4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImgBn4.Click
        Dim i As Integer
        Dim Tag As String
        Tag = ImgBn4.Tag
        For i = 0 To 5
            If Contenidos(i, 0) = Tag Then
                LblNoTag.Text = ImgBn4.Tag
                LblDetalles.Text = Contenidos(i, 1)
                LblMarca.Text = Contenidos(i, 2)
                LblModelo.Text = Contenidos(i, 3)
                LblNoSerie.Text = Contenidos(i, 4)
                LblEmpleado.Text = Contenidos(i, 6)
                LblAsignadoA.Text = Contenidos(i, 7)
                LblNoEmpleado.Text = Contenidos(i, 5)
                LblEntSal.Text = Contenidos(i, 8)
                LblEstatus.Text = Contenidos(i, 9)
                Try
                    PictureBox1.BackgroundImage = System.Drawing.Bitmap.FromFile(lfRutaInventarios() & "images\" & Contenidos(i, 11))
                    PictureBox1.BackgroundImageLayout = ImageLayout.Stretch
                Catch ex As Exception

                End Try

            End If
        Next
    End Sub

    ''' <summary>
    ''' Same lookup as ImgBn1_Click, for the fifth thumbnail.
    ''' </summary>
    Private Sub ImgBn5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImgBn5.Click
        Dim i As Integer
        Dim Tag As String
        Tag = ImgBn5.Tag
        For i = 0 To 5
            If Contenidos(i, 0) = Tag Then
                LblNoTag.Text = ImgBn5.Tag
                LblDetalles.Text = Contenidos(i, 1)
                LblMarca.Text = Contenidos(i, 2)
                LblModelo.Text = Contenidos(i, 3)
                LblNoSerie.Text = Contenidos(i, 4)
                LblEmpleado.Text = Contenidos(i, 6)
                LblAsignadoA.Text = Contenidos(i, 7)
                LblNoEmpleado.Text = Contenidos(i, 5)
                LblEntSal.Text = Contenidos(i, 8)
                LblEstatus.Text = Contenidos(i, 9)
                Try
                    PictureBox1.BackgroundImage = System.Drawing.Bitmap.FromFile(lfRutaInventarios() & "images\" & Contenidos(i, 11))
                    PictureBox1.BackgroundImageLayout = ImageLayout.Stretch
                Catch ex As Exception
                End Try
            End If
        Next
    End Sub

    ''' <summary>
    ''' Same lookup as ImgBn1_Click, for the sixth thumbnail.
    ''' </summary>
    Private Sub ImgBn6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImgBn6.Click
        Dim i As Integer
        Dim Tag As String
        Tag = ImgBn6.Tag
        For i = 0 To 5
            If Contenidos(i, 0) = Tag Then
                LblNoTag.Text = ImgBn6.Tag
                LblDetalles.Text = Contenidos(i, 1)
                LblMarca.Text = Contenidos(i, 2)
                LblModelo.Text = Contenidos(i, 3)
                LblNoSerie.Text = Contenidos(i, 4)
                LblEmpleado.Text = Contenidos(i, 6)
                LblAsignadoA.Text = Contenidos(i, 7)
                LblNoEmpleado.Text = Contenidos(i, 5)
                LblEntSal.Text = Contenidos(i, 8)
                LblEstatus.Text = Contenidos(i, 9)
                Try
                    PictureBox1.BackgroundImage = System.Drawing.Bitmap.FromFile(lfRutaInventarios() & "images\" & Contenidos(i, 11))
                    PictureBox1.BackgroundImageLayout = ImageLayout.Stretch
                Catch ex As Exception
                End Try
            End If
        Next
    End Sub

    ''' <summary>
    ''' Connects a new reader client with the address read from the ControldeActivos/General
    ''' registry settings and sends one command right away. Only when that succeeds does it turn the
    ''' indicator green, start Timer2 and swap the buttons. Any exception is swallowed, and the form
    ''' then stays in its disconnected state.
    ''' </summary>
    Private Sub btnConectar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConectar.Click

        Try
            RFIDZ = New clienteZ

            Dim RFIDIP As String = GetSetting("ControldeActivos", "General", "RFIDIP", "192.168.0.238")
            RFIDZ.pfConectar(False, "COM3", 19200, CInt("7086"), RFIDIP, "10000000000")
            RFIDZ.lfEnviarComando("55070104910001032CA0", "10000000000")
            PictureBox2.BackColor = Color.Green
            Timer2.Enabled = True
            btnConectar.Enabled = False
            btnDesconectar.Enabled = True
        Catch ex As Exception

        End Try
    End Sub
    Private Sub RFID_peRespuesta(ByRef pstrDato As String) Handles RFIDZ.peRespuesta1
        '' pstrDato = String que viene por el puerto serial/red.
        mdDatosZ(pstrDato)
    End Sub
    ''' <summary>
    ''' Parses hex text from the reader. In the first loop, for each "5507" marker, it drops the 14
    ''' characters starting at the marker and takes the next 24 hex digits (12 bytes) as text,
    ''' stopping at the first "00" byte. A serial longer than 5 characters after trimming is handed
    ''' to Timer2. When 24 or fewer characters remain, the buffer is cleared instead of kept.
    ''' </summary>
    Public Sub mdDatosZ(ByVal cad As String)
        cadenota += cad
        Dim tag As String = ""
        Dim i As Integer = 0
        Dim a As Integer = 24
        i = cadenota.IndexOf("5507")

        While i > -1
            cadenota = cadenota.Substring(i + 14)

            If cadenota.Length > a Then

                Try

                    tag = cadenota.Substring(0, a)
                    serierefri = lfConvertirHexATxt(tag, True)
                    If serierefri.Trim.Length > 5 Then
                        ' The UI is not touched here. Timer2 sees seriePendiente = 1 and copies serierefri
                        ' into TextBox1 on the UI thread.
                        seriePendiente = 1

                    End If

                    cadenota = cadenota.Substring(a)
                    i = cadenota.IndexOf("5507")
                Catch ex As Exception
                End Try
            Else
                cadenota = ""
                Exit While
            End If

        End While
        ' The second pass keeps the marker inside the 24 taken characters, converts them all
        ' without stopping at "00" and needs more than 10 characters. It updates TextBox1 itself,
        ' through Invoke when called off the UI thread. After the first frame, the search looks
        ' for "5508" instead.
        i = cadenota.IndexOf("5501")

        While i > -1
            cadenota = cadenota.Substring(i)
            If cadenota.Length > a Then

                Try

                    tag = cadenota.Substring(0, a)
                    serierefri = lfConvertirHexATxt(tag, False)
                    If serierefri.Length > 10 Then
                        If TextBox1.InvokeRequired Then
                            TextBox1.Invoke(Sub() TextBox1.Text = serierefri) ' Si no esta en el hilo principal, invocarlo
                        Else
                            TextBox1.Text = serierefri  ' Si esta en el hilo principal, actualizarlo directamente
                        End If
                    End If

                    cadenota = cadenota.Substring(a)
                    i = cadenota.IndexOf("5508")
                Catch ex As Exception
                End Try
            Else
                cadenota = ""
                Exit While
            End If

        End While
    End Sub

    ''' <summary>
    ''' Reads one byte per DataReceived event, which System.IO.Ports raises on a worker thread. The
    ''' byte is forwarded to the network client through DoUpdate on the UI thread.
    ''' </summary>
    Private Sub SD(ByVal sender As System.Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles SerialPort1.DataReceived
        Dim sp As SerialPort = CType(sender, SerialPort)

        Dim bytesrec As Byte
        Dim comandohex As String

        envio = 0
        Try
            bytesrec = CType(sp.ReadByte(), Byte)
            enviobyte = bytesrec

            Invoke(New System.EventHandler(AddressOf DoUpdate))
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Sends the byte in enviobyte through WinSockCliente and clears readBuffer, so readBuffer
    ''' holds at most the text of the byte being processed.
    ''' </summary>
    Public Sub DoUpdate(ByVal sender As System.Object, ByVal e As System.EventArgs)
        WinSockCliente.EnviarBytes((enviobyte))
        readBuffer = ""
    End Sub
    ''' <summary>
    ''' Reads tot bytes into Lectura starting at index 1. Every 30 bytes it scans the window for a
    ''' tag frame, and for every byte it also runs the printable-character collector and forwards
    ''' the byte to the network client.
    ''' </summary>
    Private Sub SerialPort1_DataReceived(ByVal sender As System.Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles SerialPort1.DataReceived
        Dim sp As SerialPort = CType(sender, SerialPort)
        Dim bytesrec As Byte
        Dim comandohex As String
        Dim i As Integer
        envio = 0
        Dim CadenaX As String = ""
        Dim TCont(11) As Byte
        Dim t As Integer = 0
        Dim CuentaX As Integer = 0
        Try

            tot = 0
            tot = sp.ReadBufferSize

            If tot > 0 Then
                For i = 1 To tot
                    bytesrec = CType(sp.ReadByte(), Byte)

                    Lectura(i) = bytesrec

                    If (i Mod 30 = 0) Then
                        Dim lectura2 As String
                        Dim TCont2(11) As Byte
                        ' Example: with i = 30, a runs from 3 to 30 and the pattern checked is
                        ' Lectura(a - 3), Lectura(a - 2), Lectura(a - 1) = 19, 0, 1. The 12 bytes
                        ' from a + 4 to a + 15 become the tag text. A match whose bytes run past
                        ' index 30 throws, and the Catch skips it.
                        For a As Integer = i - 27 To i
                            If (Lectura(a - 3) = 19 And Lectura(a - 2) = 0 And Lectura(a - 1) = 1) Then
                                Try
                                    TCont2(0) = CType(Lectura(a + 4), Byte)
                                    TCont2(1) = CType(Lectura(a + 5), Byte)
                                    TCont2(2) = CType(Lectura(a + 6), Byte)
                                    TCont2(3) = CType(Lectura(a + 7), Byte)
                                    TCont2(4) = CType(Lectura(a + 8), Byte)
                                    TCont2(5) = CType(Lectura(a + 9), Byte)
                                    TCont2(6) = CType(Lectura(a + 10), Byte)
                                    TCont2(7) = CType(Lectura(a + 11), Byte)
                                    TCont2(8) = CType(Lectura(a + 12), Byte)
                                    TCont2(9) = CType(Lectura(a + 13), Byte)
                                    TCont2(10) = CType(Lectura(a + 14), Byte)
                                    TCont2(11) = CType(Lectura(a + 15), Byte)

                                    lectura2 = System.Text.Encoding.UTF8.GetString(TCont2)
                                    Cadena2 = lectura2
                                    Invoke(New System.EventHandler(AddressOf insertartag))
                                Catch ex As Exception
                                End Try
                            End If
                        Next
                    End If
                    comandohex = (Hex(bytesrec)).ToString

                    ' Pads to two hex digits. Example: byte 10 gives Hex "A", then "0A".
                    If Len(comandohex) < 2 Then
                        comandohex = "0" & comandohex
                    End If

                    Try
                        ' Only bytes 48 to 122 are collected. The first two such bytes are counted
                        ' and skipped, and the following ones fill TCont. Every 12 collected bytes
                        ' are appended to Cadena2 as UTF-8 text.
                        If bytesrec > 47 And bytesrec < 123 Then
                            Try
                                Dim ultimos As String = Lectura(i - 3) & " " & Lectura(i - 2) & " " & Lectura(i - 1)
                            Catch ex As Exception
                            End Try

                            If CuentaX = 2 Then
                                TCont(t) = bytesrec
                                t += 1

                                CadenaX = CadenaX & bytesrec & " "

                                If t = 12 Then
                                    t = 0
                                    Cadena2 = Cadena2 & (System.Text.Encoding.UTF8.GetString(TCont))

                                    If (Cadena2.Length > 10) Then

                                        ' When Cadena2 holds exactly one 12-character tag, CuentaX
                                        ' resets, so the next two printable bytes are skipped
                                        ' again before the next tag starts.
                                        If Cadena2.Length = 12 Then
                                            CadenaX = ""
                                            CuentaX = 0
                                        End If
                                    End If
                                End If

                            Else
                                CuentaX += 1
                            End If

                        End If

                    Catch ex As Exception
                    End Try
                    ' Keeps the decimal byte log from growing past about tot - 20 characters by
                    ' restarting it.
                    If readByte.Length > tot - 20 Then
                        readByte = ""
                    End If
                    readByte = readByte & (" " & bytesrec.ToString)
                    readBuffer = readBuffer & (" " & (comandohex).ToString)

                    axLectura(1) = Lectura(i)
                    enviobyte = bytesrec
                    Invoke(New System.EventHandler(AddressOf DoUpdate))

                Next

            End If

        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Shows the frame in LblNoTag only. LblNoTag_TextChanged is empty, so this path triggers no
    ''' database lookup, and clearing Cadena2 starts the next frame empty.
    ''' </summary>
    Private Sub insertartag(ByVal sender As System.Object, ByVal e As System.EventArgs)

        LblNoTag.Text = Cadena2
        Cadena2 = ""

    End Sub

    Private Sub btnDesconectar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDesconectar.Click
        ' Needs RFIDZ created by btnConectar. Before the first connect it is Nothing and this call
        ' throws.
        RFIDZ.pfDesconectar(1)
        btnDesconectar.Enabled = False
        btnConectar.Enabled = True
    End Sub
    ''' <summary>
    ''' Writes a fixed 8-byte command to SerialPort1 on each tick. Write throws if the port is not
    ''' open.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Dim cadenas1 = HexToString("0AFF058501000864")
        Dim Dato(7) As Byte
        Dato(0) = 10
        Dato(1) = 255
        Dato(2) = 5
        Dato(3) = 133
        Dato(4) = 1
        Dato(5) = 0
        Dato(6) = 8
        Dato(7) = 100
        SerialPort1.Write(Dato, 0, Dato.Length)

    End Sub
    ''' <summary>
    ''' Turns each pair of hex digits into one character. Example: "414200" gives "AB" when
    ''' pbolCortarEnNulo is True, because the loop stops at "00", and "AB" plus Chr(0) when it is
    ''' False. Invalid hex digits throw, and both callers catch that.
    ''' </summary>
    Public Function lfConvertirHexATxt(ByVal pstrString As String, Optional ByVal pbolCortarEnNulo As Boolean = False) As String
        Dim lstrRetorno As String = ""
        For i As Integer = 1 To Len(pstrString) Step 2
            If pbolCortarEnNulo Then
                If Mid(pstrString, i, 2) = "00" Then Exit For
            End If
            lstrRetorno &= Chr(CInt(Int("&H" & Mid(pstrString, i, 2))))
        Next
        Return lstrRetorno
    End Function
    ''' <summary>
    ''' Same pair-by-pair conversion using Substring and Convert, building the result in the
    ''' function's return variable. An odd length makes the last Substring throw.
    ''' </summary>
    Public Function HexToString(ByVal st As String) As String
        Dim HexValue As String
        Dim byteValue() As Byte
        For i As Integer = 0 To st.Length - 1 Step 2
            HexValue = st.Substring(i, 2)
            HexToString += Convert.ToChar(Convert.ToUInt32(HexValue, 16)).ToString()
        Next i
    End Function

    Dim j As Integer = 0
    Private Sub SerialPort2_DataReceived(ByVal sender As System.Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs)
    End Sub

    ''' <summary>
    ''' Recently processed tags. A tag already in the list is skipped (and counted in j) until
    ''' Timer2_Tick clears the list.
    ''' </summary>
    Dim iList As New List(Of String)

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        Dim i As Object
        Dim TAG As String
        Dim dsBien As DataSet
        Dim Cmd As String
        Dim cwnImagen As String


        ' TextChanged fires for every assignment to TextBox1, from the reader paths and from
        ' typing, so only values longer than 10 characters are treated as tags.
        If TextBox1.Text.Length > 10 Then
            i = TextBox1.Text

            If iList.Contains(i) Then

                j = j + 1
                Exit Sub
            Else

                ' With six entries held, the entry at index 5, which is the one added last, is
                ' replaced by the new tag.
                If iList.Count >= 6 Then
                    iList.RemoveAt(5)
                    iList.Add(i)
                Else
                    iList.Add(i)
                End If
            End If

            LblNoTag.Text = TextBox1.Text

            If TextBox1.Text <> "" Then
                Limpiar()
                TAG = Trim(TextBox1.Text)
                Dim strUsuario = GetSetting("ControldeActivos", "General", "Usuario", "sa")
                Dim strPassword = GetSetting("ControldeActivos", "General", "Password", "<password>")
                Dim strDB = GetSetting("ControldeActivos", "General", "DB", "")
                Dim strServer = GetSetting("ControldeActivos", "General", "Server", "MSSQLSERVER")

                Cmd = "Select count(*) from tblBien where bieF_tag = '" & SqlTexto(TAG) & "';"
                dsBien = pfExecQuerySelect(Cmd, Nothing)
                Dim reg As Integer = 0
                Try
                    ' reg stays 0 when the count is zero or the query result cannot be read, so
                    ' unknown tags stop here with only LblNoTag set.
                    If Integer.Parse(dsBien.Tables(0).Rows(0).Item(0)) = 0 Then
                        reg = 0
                    Else
                        reg = 1
                    End If
                Catch ex As Exception
                End Try
                If reg = 1 Then
                    LblNoTag.Text = TAG.Trim
                    Cmd = "Select LTrim(Rtrim(bienImagen)) 'Imagen' from tblBien "
                    Cmd = Cmd & "WHERE bieF_tag = '" & SqlTexto(TAG) & "';"
                    Try
                        dsBien = pfExecQuerySelect(Cmd, Nothing)
                        Try
                            ' "No.jpg" is used when the query has no image or returns a name
                            ' shorter than 2 characters, so ImgBn1 always gets a file name to
                            ' load.
                            cwnImagen = "No.jpg"
                            Try
                                cwnImagen = CStr(dsBien.Tables(0).Rows(0).Item("Imagen"))
                            Catch ex As Exception
                            End Try

                            ' Slides the thumbnails right starting from the end, so each image is
                            ' copied before it is overwritten. ImgBn6's old image is released unless
                            ' ImgBn5 shows it too, and empty slots are skipped.
                            Try
                                If ImgBn5.BackgroundImage IsNot Nothing Then
                                    If ImgBn6.BackgroundImage IsNot Nothing AndAlso ImgBn6.BackgroundImage IsNot ImgBn5.BackgroundImage Then ImgBn6.BackgroundImage.Dispose()
                                    ImgBn6.BackgroundImage = ImgBn5.BackgroundImage
                                    ImgBn6.Tag = ImgBn5.Tag
                                End If

                                If ImgBn4.BackgroundImage IsNot Nothing Then
                                    ImgBn5.BackgroundImage = ImgBn4.BackgroundImage
                                    ImgBn5.Tag = ImgBn4.Tag
                                End If

                                If ImgBn3.BackgroundImage IsNot Nothing Then
                                    ImgBn4.BackgroundImage = ImgBn3.BackgroundImage
                                    ImgBn4.Tag = ImgBn3.Tag
                                End If

                                If ImgBn2.BackgroundImage IsNot Nothing Then
                                    ImgBn3.BackgroundImage = ImgBn2.BackgroundImage
                                    ImgBn3.Tag = ImgBn2.Tag
                                End If

                                If ImgBn1.BackgroundImage IsNot Nothing Then
                                    ImgBn2.BackgroundImage = ImgBn1.BackgroundImage
                                    ImgBn2.Tag = ImgBn1.Tag
                                End If
                            Catch ex As Exception
                                Dim err As String = ex.Message
                            End Try

                            If cwnImagen.Length < 2 Then
                                cwnImagen = "No.jpg"
                            End If
                            ' If this load fails, the Catch clears the labels but keeps the tag
                            ' shown. ImgBn1 then keeps the previous image and Tag, while the slots
                            ' behind it were already shifted.
                            ImgBn1.BackgroundImage = System.Drawing.Bitmap.FromFile(lfRutaInventarios() & "images\" & cwnImagen)
                            ImgBn1.BackgroundImageLayout = ImageLayout.Stretch
                            ImgBn1.Tag = TAG
                            LblNoTag.Text = TAG
                        Catch ex As Exception
                            Limpiar()
                            LblNoTag.Text = TAG
                        End Try

                    Catch ex As Exception
                    End Try

                    Cmd = "Select LTrim(RTrim(bieF_Descripcion)) 'Descripcion', LTrim(RTrim(bieF_Placa_Anterior)) 'Placa', "
                    Cmd = Cmd & "LTrim(RTrim(bieF_Marca)) 'Marca',"
                    Cmd = Cmd & "LTrim(RTrim(bieF_Modelo)) 'Modelo',"
                    Cmd = Cmd & "LTrim(RTrim(bieC_Serie)) 'Serie',"
                    Cmd = Cmd & "LTrim(RTrim(bieF_Nombre_Usuario)) 'Usuario',"
                    Cmd = Cmd & "ltrim(rTrim(bieF_Restringido)) 'Restringido' from tblBien "
                    Cmd = Cmd & "WHERE bieF_tag = '" & SqlTexto(TAG) & "';"
                    Try

                        dsBien = pfExecQuerySelect(Cmd, Nothing)

                        If LblNoTag.Text <> "" Then
                            ' TAG, not ImgBn1.Tag: that one still holds the previous tag when the
                            ' image load above failed.
                            LblNoTag.Text = TAG
                            Dim Inventario As String
                            Dim Restringido1 As String
                            Inventario = dsBien.Tables(0).Rows(0).Item("Placa").ToString()
                            LblDetalles.Text = dsBien.Tables(0).Rows(0).Item("Descripcion").ToString()
                            LblMarca.Text = dsBien.Tables(0).Rows(0).Item("Marca").ToString()
                            LblModelo.Text = dsBien.Tables(0).Rows(0).Item("Modelo").ToString()
                            LblNoSerie.Text = dsBien.Tables(0).Rows(0).Item("Serie").ToString()
                            LblEmpleado.Text = dsBien.Tables(0).Rows(0).Item("Usuario").ToString()
                            LblAsignadoA.Text = dsBien.Tables(0).Rows(0).Item("Usuario").ToString()
                            ' A DBNull in Restringido makes this comparison throw. The outer Catch
                            ' then skips the history row, the insert and the alarm for this tag.
                            If dsBien.Tables(0).Rows(0).Item("Restringido") = 1 Then
                                Restringido1 = "1"
                            Else
                                Restringido1 = "0"
                            End If
                            CheckBox1.Checked = False

                            ' The employee is matched by user name. When no row comes back,
                            ' Imagençyp stays Nothing and LlenarArreglo stores Nothing as the
                            ' employee image.
                            Cmd = "select funImagen, funNo_Empleado from tblFuncionarios where  funNombre_Usuario = '" & SqlTexto(LblEmpleado.Text) & "';"
                            dsBien = pfExecQuerySelect(Cmd, Nothing)
                            Dim Imagençyp As String
                            Try
                                Imagençyp = CStr(dsBien.Tables(0).Rows(0).Item("funImagen"))
                                ' The old picture is disposed only after the new bitmap has
                                ' loaded, so a failed load keeps the old picture on screen.
                                Dim imgAnterior As System.Drawing.Image = PictureBox1.BackgroundImage
                                PictureBox1.BackgroundImage = System.Drawing.Bitmap.FromFile(lfRutaInventarios() & "images\" & dsBien.Tables(0).Rows(0).Item("funImagen"))
                                If imgAnterior IsNot Nothing Then imgAnterior.Dispose()
                                PictureBox1.BackgroundImageLayout = ImageLayout.Stretch
                            Catch ex As Exception

                            End Try

                            ' The history row is written before the insert, and only after every
                            ' label has its new value.
                            LlenarArreglo(cwnImagen, Imagençyp, Restringido1, Inventario)
                            InsertarRegistros(LblNoTag.Text, LblDetalles.Text, LblMarca.Text, LblModelo.Text, LblNoSerie.Text, LblAsignadoA.Text, Restringido1)

                            If Restringido1 = "1" Then
                                LblRestringido.Visible = True
                                ' Setting the box to True runs CheckBox1_CheckedChanged, which
                                ' raises the alarm. Setting it back to False lets the next
                                ' restricted asset raise it again, and the label is shown once
                                ' more because the False pass hid it.
                                CheckBox1.Checked = True
                                CheckBox1.Checked = False
                                LblRestringido.Visible = True
                            Else
                                LblRestringido.Visible = False
                            End If
                        End If
                    Catch ex As Exception
                    End Try
                End If
            End If
        End If
    End Sub
    Dim alarma As Integer = 0
    Dim contador1 As Integer = 0
    Dim thr As Thread
    ''' <summary>
    ''' alarma stays 1 until Mensaje_Tick resets it, so restricted reads during one Mensaje interval
    ''' sound and send only once. The sound plays on a background thread because Audio.Play with
    ''' WaitToComplete blocks until playback ends. IsBackground lets the application exit while it
    ''' plays.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        Dim CadenaTXTCel As String
        If CheckBox1.Checked = True Then
            If alarma = 0 Then
                alarma = 1
                Mensaje.Enabled = True
                thr = New Thread(New ThreadStart(AddressOf PlayBackgroundSoundFile))
                thr.IsBackground = True
                thr.Start()
                LblRestringido.Visible = True
                Try
                    CadenaTXTCel = ""
                    ' The SMS body carries the asset description from LblDetalles, which
                    ' TextBox1_TextChanged fills before it sets the check box.
                    CadenaTXTCel = "(Msj TORTEBEX-3000) saliendo un activo con personal NO AUTORIZADO: " & Trim(LblDetalles.Text)
                    MandarmsjTelcel(CadenaTXTCel)
                Catch ex As Exception
                End Try
            End If
        Else
            LblRestringido.Visible = False
        End If
    End Sub
    Public Sub PlayBackgroundSoundFile()
        Try

            My.Computer.Audio.Play("C:\ControlActivos\Sonidos\Descono.wav", AudioPlayMode.WaitToComplete)
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Sends one SMS through a modem on SerialPort2 using text-mode AT commands, with Chr(26)
    ''' (Ctrl+Z) ending the message body. The port is opened and closed for each message and no
    ''' reply is read. Any failure closes the port and is swallowed, so the pass is still processed.
    ''' </summary>
    Public Sub MandarmsjTelcel(ByVal cadena As String)
        Try
            ' Both the destination number and the port name come from the ControldeActivos/General
            ' settings read with GetSetting, and the defaults shown apply when a setting is
            ' absent.
            Dim Numero As String = GetSetting("ControldeActivos", "General", "4770000000", "4770000000")
            Dim Puerto As String = GetSetting("ControldeActivos", "General", "COM2", "COM10")
            SerialPort2.PortName = Puerto
            SerialPort2.Open()
            SerialPort2.Write("at+cmgf=1" & vbCr)
            ' Each AT command is followed only by a 10 ms pause, since no modem reply is read
            ' before the next write.
            System.Threading.Thread.Sleep(10)

            SerialPort2.Write("at+cmgs=" & Chr(34) & Numero & Chr(34) & vbCr)

            System.Threading.Thread.Sleep(10)
            SerialPort2.Write(cadena & Chr(26) + "z" & vbCr)
            SerialPort2.Close()
        Catch ex As Exception
            Try
                If SerialPort2.IsOpen Then SerialPort2.Close()
            Catch
            End Try
        End Try
    End Sub
    Private Sub LblNoTag_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LblNoTag.TextChanged

    End Sub


    ''' <summary>
    ''' Sends the same command that btnConectar sends right after connecting. It needs RFIDZ to
    ''' exist.
    ''' </summary>
    Private Sub TimerReaderNegro_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        RFIDZ.lfEnviarComando("55070104910001032CA0", "10000000000")
    End Sub
    ''' <summary>
    ''' English captions for the labels, check box and buttons.
    ''' </summary>
    Private Sub ing()
        Label4.Text = "TAG"
        Label5.Text = "Description"
        Label6.Text = "Brand"
        Label7.Text = "Model"
        Label8.Text = "Serial Number"
        Label9.Text = "Employee Code"
        Label10.Text = "Employee Name"
        Label11.Text = "Asigned to"
        Label12.Text = "I/O"
        Label13.Text = "Status"
        CheckBox1.Text = "Unauthorized"
        btnConectar.Text = "Connect"
        btnDesconectar.Text = "Disconnect"
    End Sub

    Private Sub GroupBox2_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox2.Enter
        ' Applied when GroupBox2 receives focus, and only when the idioma setting is "INGLES".
        ' Otherwise the captions from the designer stay.
        If GetSetting("ControldeActivos", "General", "idioma", "ESPANOL") = "INGLES" Then
            ing()
        End If
    End Sub

    ''' <summary>
    ''' seriePendiente is cleared before TextBox1 is assigned. The assignment runs
    ''' TextBox1_TextChanged synchronously, and a new serial flagged meanwhile is not lost.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        If seriePendiente = 1 Then
            seriePendiente = 0
            TextBox1.Text = serierefri
        End If

        contador = contador + 1


        ' The counter goes 1 to 31, and on the 31st tick iList is emptied and the counter
        ' restarts. A tag skipped as a repeat is then processed again on its next read.
        If contador > 30 Then
            iList.Clear()
            contador = 0
        End If
    End Sub
    ''' <summary>
    ''' Runs once per alarm. It stops itself and reopens the alarma gate, so the next restricted
    ''' asset can sound and send again.
    ''' </summary>
    Private Sub Mensaje_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mensaje.Tick
        Mensaje.Enabled = False
        alarma = 0
    End Sub

End Class
