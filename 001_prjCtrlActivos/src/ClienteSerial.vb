' Wraps a device link that runs either over a serial port or over a TCP socket, with one class for
' sending commands and receiving replies and a second, TCP-only class that reads byte by byte. In
' cliente, pfConectar picks the transport and stores that choice, which lfEnviarComando and
' pfDesconectar later read. Serial commands are hex strings turned into raw characters, while TCP
' commands are sent as ASCII text. Replies arrive on background threads: serial data is raised
' through peRespuesta as hex text, TCP data through DatosRecibidos, and ConexionTerminada fires
' when a read loop ends. ClienteSerial connects with Conectar, raises events for each byte on its
' own thread, and stops when DesConectar closes the stream.
Imports System

Imports System.IO
Imports System.IO.Ports
Imports System.Data
Imports System.Data.Common
Imports System.Data.SqlClient
Imports System.Net.Sockets
Imports System.Net.Mail

''Clase clienteSerial, para abstraer la comunicación serial
Public Class cliente
    ''' <summary>
    ''' Carries serial replies as uppercase hex pairs built by LeerSocket1, for example "4142" for
    ''' the bytes 0x41 0x42.
    ''' </summary>
    Public Event peRespuesta(ByVal pstrDato As String)
    ''' <summary>
    ''' WithEvents lets SerialPort2_DataReceived attach through its Handles clause.
    ''' </summary>
    Public WithEvents SerialPort2 As New System.IO.Ports.SerialPort
    Private mvarDescError As String
    ''' <summary>
    ''' True after pfConectar in serial mode or after SerialBol; lfEnviarComando and pfDesconectar
    ''' branch on it.
    ''' </summary>
    Private mvarbolSerial As Boolean

    Public Function bolSerial(Optional ByVal vData As Boolean = False) As Boolean
        bolSerial = mvarbolSerial
    End Function
    Public Function SerialBol()
        mvarbolSerial = True
    End Function
    ''' <summary>
    ''' Reads the stored error when given no argument or "", and otherwise stores and returns it.
    ''' Because "" only reads, the connection methods clear the error by assigning mvarDescError
    ''' directly.
    ''' </summary>
    Public Function DescError(Optional ByVal vData As String = "") As String
        If vData = "" Then
            DescError = mvarDescError
        Else
            mvarDescError = vData
            DescError = vData
        End If

    End Function

    ''' <summary>
    ''' Decodes two hex digits per character, for example "4142" gives "AB".
    ''' </summary>
    Public Function lfConvertirHexATxt(ByVal pstrString As String, Optional ByVal pbolCortarEnNulo As Boolean = False) As String
        Dim strTemp As String
        Dim intContadorHex As Integer
        Dim strCaracter As String

        Try
            strTemp = ""
            intContadorHex = 1
            Do Until (intContadorHex > Len(pstrString))
                If pbolCortarEnNulo Then
                    ' Stops at a "00" pair for null-terminated payloads, so "414200FF" gives "AB".
                    If Mid(pstrString, intContadorHex, 2) = "00" Then Exit Do
                End If
                ' A pair that is not valid hex throws, and the Catch returns the characters
                ' decoded so far.
                strCaracter = Chr(Int("&H" & Mid(pstrString, intContadorHex, 2)))
                strTemp = strTemp & strCaracter
                intContadorHex = intContadorHex + 2
            Loop
        Catch ex As Exception
        End Try
        lfConvertirHexATxt = strTemp
    End Function

    ''' <summary>
    ''' Encodes each character as two hex digits and pads single digits, so Chr(10) gives "0A" and
    ''' "AB" gives "4142".
    ''' </summary>
    Public Function lfConvertirTxtAHex(ByVal pstrString As String) As String
        Dim strTemp As String
        Dim intContador As Integer
        Dim strHex As String

        strTemp = ""
        For intContador = 1 To Len(pstrString)
            strHex = Hex(Asc(Mid(pstrString, intContador, 1)))
            If Len(strHex) = 1 Then strHex = "0" & strHex
            strTemp = strTemp & strHex
        Next
        lfConvertirTxtAHex = strTemp
    End Function

    Public Sub pfConectar(ByVal pbolSerial As Boolean, _
        Optional ByVal pintPuertoCOM As String = "COM1", _
        Optional ByVal pintBaud As Integer = 9600, _
        Optional ByVal pintPuerto As Integer = 10001, _
        Optional ByVal pstrIP As String = "10.1.3.3")
        ' With Resume Next, a failed Open or a rethrow from Conectar does not stop the routine, so
        ' the mode flag is stored even when the connection failed.
        On Error Resume Next

        If pbolSerial Then
            If SerialPort2.IsOpen = False Then
                ' Turns off the WinForms cross-thread check so peRespuesta handlers, which run on
                ' the serial port's event thread, can touch controls.
                Control.CheckForIllegalCrossThreadCalls = False
                SerialPort2.DtrEnable = True
                SerialPort2.Encoding = System.Text.Encoding.Default
                SerialPort2.PortName = pintPuertoCOM
                SerialPort2.BaudRate = pintBaud
                SerialPort2.Open()
            End If
        Else
            IPDelHost = pstrIP
            PuertoDelHost = pintPuerto
            Conectar()
        End If

        mvarbolSerial = pbolSerial
        ' The error text is cleared first so DescError reflects only this call; Err holds the most
        ' recent failure of any statement above.
        mvarDescError = ""
        If Err.Number <> 0 Then DescError(Err.Number & " - " & Err.Description)

    End Sub
    Private equipo As Boolean = False
    Private tiempo As Integer = 0
    Public Sub pfDesconectar()
        On Error Resume Next
        If bolSerial Then
            SerialPort2.Close()
        Else
            ' Over TCP, Setcerrar ends the LeerSocket loop and closes the client.
            Setcerrar(False)
        End If
        mvarDescError = ""
        If Err.Number <> 0 Then DescError(Err.Number & " - " & Err.Description)
    End Sub
    Public Sub lfEnviarComando(ByVal pstrComando As String)
        On Error Resume Next
        If mvarbolSerial Then
            ' A serial command such as "0A1B" goes out as the two characters 0x0A and 0x1B. A TCP
            ' command is sent unchanged as ASCII text.
            SerialPort2.Write(lfConvertirHexATxt(pstrComando))
        Else
            EnviarDatos(pstrComando)
        End If
        mvarDescError = ""
        If Err.Number <> 0 Then DescError(Err.Number & " - " & Err.Description)
    End Sub

    ''' <summary>
    ''' Reads two digits at a time: "0AFF" gives {10, 255}, and an odd trailing digit stands alone,
    ''' so "ABC" gives {171, 12}. An empty string returns one zero byte, because the array starts
    ''' with a single element. Non-hex input throws to the caller.
    ''' </summary>
    Public Function gfHex2ByteArray(ByVal pstrHexString As String) As Byte()
        'retorna un arreglo de bytes desde un hexstring
        Dim strString As String
        Dim strByte As String
        Dim bytBytes(0) As Byte
        Dim intContadorBytes As Integer

        strString = pstrHexString
        intContadorBytes = 0

        Do Until strString = ""
            ReDim Preserve bytBytes(intContadorBytes)
            strByte = Left(strString, 2)
            strString = Mid(strString, 3)

            bytBytes(intContadorBytes) = CInt("&H" & strByte)
            intContadorBytes = intContadorBytes + 1
        Loop

        gfHex2ByteArray = bytBytes
    End Function

    ' Convierte contenido de pstrASCII (solo caracteres entre 0 y 255) a Valor Hex (00-FF)
    Public Function gfASCII2Hex(ByVal pstrASCII As String, Optional ByVal pCharSep As String = "") As String
        Dim strASC As String
        Dim cnAsc As Integer
        Dim strCaracter As String
        Dim strDatoTransf As String

        strDatoTransf = ""

        For cnAsc = 0 To Len(pstrASCII) - 1
            strCaracter = Mid(pstrASCII, cnAsc + 1, 1)
            ' The zero prefix plus Right(…, 2) keeps exactly two digits: "0A" stays "0A" and "041"
            ' becomes "41". With the separator "-", "AB" gives "41-42-", with the separator after
            ' the last pair too.
            strASC = "0" & Hex(Asc(strCaracter))
            strASC = Right(strASC, 2) & pCharSep
            strDatoTransf = strDatoTransf + strASC
        Next
        gfASCII2Hex = strDatoTransf
    End Function

    ''' <summary>
    ''' Runs on a secondary thread. LeerSocket1 stays in its loop inside this handler until a Read
    ''' fails.
    ''' </summary>
    Private Sub SerialPort2_DataReceived(ByVal sender As Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles SerialPort2.DataReceived
        Try
            LeerSocket1()
        Catch
        End Try
    End Sub

    'Lee datos del socket por el puerto en una variable
    Private Sub LeerSocket1()
        Dim mvarBufferLectura(250) As Byte
        Dim iLink As Byte
        Dim strTag As String
        Dim strPropiedad As String
        Dim strLenDatos As String

        ' The loop runs while mcerrar is True; Setcerrar(False) or a read exception ends it.
        mcerrar = True
        strTag = 0
        strPropiedad = 0

        Dim lista(100) As Byte

        Do While (mcerrar = True)
            Try
                lista = New Byte(100) {}
                SerialPort2.Read(lista, 0, lista.Length)
                ' Bytes become characters and then hex pairs, so peRespuesta handlers receive hex
                ' text.
                Dim msg As String = mdByteArray2ASCII(lista)
                msg = gfASCII2Hex(msg, "")
                RaiseEvent peRespuesta(msg)
            Catch ex As Exception
                Exit Do
            End Try
        Loop
        RaiseEvent ConexionTerminada()
    End Sub
    ''' <summary>
    ''' A la conexion terminada //o desconectado
    ''' </summary>
    ''' <remarks></remarks>
    Public Event ConexionTerminada()
    Public Event DatosRecibidos(ByVal datos As String)
    Private tcpClnt As System.Net.Sockets.TcpClient
    ''' <summary>
    ''' Shared by LeerSocket1, LeerSocket and Setcerrar as the keep-reading flag.
    ''' </summary>
    Private mcerrar As Boolean

    ''' <summary>
    ''' Closing the client also breaks a Read blocked in LeerSocket. An exception is swallowed, for
    ''' example when no client exists yet on the first Conectar.
    ''' </summary>
    Public Sub Setcerrar(ByVal Value As Boolean)
        Try
            mcerrar = Value

            tcpClnt.Close()
        Catch ex As Exception
        End Try
    End Sub


    Public Property IPDelHost() As String
        Get
            Return m_IPDelHost
        End Get
        Set(ByVal value As String)
            m_IPDelHost = value
        End Set
    End Property
    Private m_IPDelHost As String

    Public Property PuertoDelHost() As Integer
        Get
            Return m_PuertoDelHost
        End Get
        Set(ByVal value As Integer)
            m_PuertoDelHost = value
        End Set
    End Property
    Private m_PuertoDelHost As Integer

    Private m_tipo As Integer

    Public Sub setTipo(ByVal m As Integer)
        m_tipo = m
    End Sub

    ''' <summary>
    ''' Setcerrar(False) closes any earlier client before a new one is made, so an old reader
    ''' thread's Read fails and its loop ends. LeerSocket sets mcerrar back to True.
    ''' </summary>
    Public Sub Conectar()
        Try
            Setcerrar(False)
            tcpClnt = New System.Net.Sockets.TcpClient
            tcpClnt.Connect(IPDelHost, PuertoDelHost)

            Stm = tcpClnt.GetStream

            ' Reading on its own thread lets Conectar return. DatosRecibidos and ConexionTerminada
            ' are raised on that thread.
            Dim hiloLectura As New Threading.Thread(AddressOf LeerSocket)
            hiloLectura.Start()
        Catch ex As Exception
            ' Failures show a message and are then passed on to the caller, so pfConectar records the error.
            MsgBox("No se puede Conectar")
            tcpClnt.Close()
            Throw
        End Try
    End Sub

    Public Sub EnviarDatos(ByVal Datos As String)
        Dim ByteDatos As Byte() = System.Text.Encoding.ASCII.GetBytes(Datos)
        ' Stm stays Nothing until a Conectar succeeds; until then the data is silently dropped.
        If Not (Stm Is Nothing) Then
            Stm.Write(ByteDatos, 0, ByteDatos.Length)
        End If
    End Sub
    Dim Stm As Stream
    Private Sub LeerSocket()
        'Lee datos del socket por el puerto en una variable
        Dim mvarBufferLectura(250) As Byte
        Dim iLink As Byte
        Dim strTag As String 'Integer setea la propiedad del tag que se va a modificar
        Dim strPropiedad As String
        Dim strLenDatos As String


        mcerrar = True
        strTag = 0
        strPropiedad = 0

        Dim lista(100) As Byte
        Try
            ' This first block is raised as an event like the blocks read in the loop.
            If Stm.Read(lista, 0, lista.Length) > 0 Then RaiseEvent DatosRecibidos(System.Text.Encoding.ASCII.GetString(lista))
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try


        ' The loop ends when mcerrar is False or the remote host closes the connection. Setcerrar(False) closes the client, and the
        ' blocked Read then throws. Other read errors are swallowed and the loop repeats.
        Do While (mcerrar = True)
            Try
                lista = New Byte(100) {}
                If Stm.Read(lista, 0, lista.Length) = 0 Then Exit Do
                Dim msg As String = mdByteArray2ASCII(lista)
                RaiseEvent DatosRecibidos(System.Text.Encoding.ASCII.GetString(lista))
            Catch ex As Exception

            End Try
        Loop
        RaiseEvent ConexionTerminada()
    End Sub

    ''' <summary>
    ''' Maps every element up to UBound through Chr, so a 101-byte buffer yields 101 characters.
    ''' </summary>
    Function mdByteArray2ASCII(ByVal pBytesArray() As Byte) As String
        Dim strCaracter As String
        Dim intContador As Integer
        Dim strRetorno As String

        strRetorno = ""
        For intContador = 0 To UBound(pBytesArray)
            strRetorno = strRetorno + Chr(pBytesArray(intContador))
        Next

        mdByteArray2ASCII = strRetorno
    End Function

End Class
''' <summary>
''' Despite the name, talks only over TCP and hands the stream to its handlers one byte at a time.
''' </summary>
Public Class ClienteSerial
    Public Delegate Sub ConexionTerminadaEventHandler()
    Public Event ConexionTerminada As ConexionTerminadaEventHandler

    Public Delegate Sub DatosRecibidosEventHandler(ByVal datos As String)
    Public Event DatosRecibidos As DatosRecibidosEventHandler

    Public Delegate Sub BytesRecibidosEventHandler(ByVal bytes As Byte)
    Public Event BytesRecibidos As BytesRecibidosEventHandler

    Public Property IPDelHost() As String
        Get
            Return m_IPDelHost
        End Get
        Set(ByVal value As String)
            m_IPDelHost = value
        End Set
    End Property
    Private m_IPDelHost As String

    ''' <summary>
    ''' Kept as a String, such as "10001", and converted to a number when passed to Connect.
    ''' </summary>
    Public Property PuertoDelHost() As String
        Get
            Return m_PuertoDelHost
        End Get
        Set(ByVal value As String)
            m_PuertoDelHost = value
        End Set
    End Property
    Private m_PuertoDelHost As String

    ''' <summary>
    ''' Has no error handling, so connection failures reach the caller.
    ''' </summary>
    Public Sub Conectar()
        Dim cliente As New TcpClient
        cliente.Connect(IPDelHost, PuertoDelHost)
        Stm = cliente.GetStream
        Dim hiloLectura As New Threading.Thread(AddressOf LeerSocket)
        hiloLectura.Start()
    End Sub
    Public Sub DesConectar()
        salirSocket()
    End Sub
    Public Sub EnviarDatos(ByVal Datos As String)
        Dim ByteDatos As Byte() = System.Text.Encoding.ASCII.GetBytes(Datos)
        If Not (Stm Is Nothing) Then
            Stm.Write(ByteDatos, 0, ByteDatos.Length)
        End If
    End Sub
    Public Sub EnviarBytes(ByVal bytes As Byte)
        Dim ByteDatos(0) As Byte
        ByteDatos(0) = bytes
        If Not (Stm Is Nothing) Then
            Stm.Write(ByteDatos, 0, ByteDatos.Length)
        End If
    End Sub

    ''' <summary>
    ''' Writes a fixed five-byte sequence. Any reply arrives through the LeerSocket2 events, not
    ''' here.
    ''' </summary>
    Public Sub Leer()
        Dim ByteDatos(4) As Byte
        ByteDatos(0) = (4)
        ByteDatos(1) = (0)
        ByteDatos(2) = (1)
        ByteDatos(3) = (219)
        ByteDatos(4) = (75)
        If Not (Stm Is Nothing) Then
            Stm.Write(ByteDatos, 0, ByteDatos.Length)
        End If
    End Sub

    ''' <summary>
    ''' Closing the stream makes a blocked Read throw, which ends the loop. Setting salirvar also
    ''' stops it on its next pass.
    ''' </summary>
    Private Sub salirSocket()
        Stm.Close()
        salirvar = 1
    End Sub
    Private salirvar As Integer

    Private Sub LeerSocket()
        ' Reset so that a new Conectar after DesConectar reads again.
        salirvar = 0 ''
        LeerSocket2()

    End Sub
    Private Stm As Stream

    Private Sub LeerSocket2()
        While True
            Try
                If salirvar = 1 Then
                    Stm.Close()
                    Exit While
                End If
                ' A one-byte buffer means each received byte raises both events: first the raw
                ' value, then a one-character ASCII string, where bytes above 127 become "?".
                Dim ByteDatos(0) As Byte
                ' A zero-byte read means the remote side closed the connection.
                If Stm.Read(ByteDatos, 0, ByteDatos.Length) = 0 Then Exit While
                RaiseEvent BytesRecibidos(ByteDatos(0))
                RaiseEvent DatosRecibidos(System.Text.Encoding.ASCII.GetString(ByteDatos))
            Catch ex As Exception
                Exit While
            End Try
        End While
        RaiseEvent ConexionTerminada()
    End Sub
End Class
