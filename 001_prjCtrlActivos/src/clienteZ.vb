' Moves data between the program and a device over either a serial port or a TCP socket, sending
' commands written as hex text and raising events whose payload is the received bytes as hex text.
' pfConectar picks the transport: the serial path opens SerialPort2, while the TCP path stores
' host, port and an eleven-character "0"/"1" selector in properties and calls Conectar, which
' opens tcpClnt1 and Stm1 and starts LeerSocket1 on a new thread. lfEnviarComando hands a hex
' command to EnviarDatos, which turns it into bytes and writes them to the stream chosen by the
' first "1" in the selector. Serial data comes back through SerialPort2_DataReceived as
' peRespuesta, and socket data through LeerSocket1 as peRespuesta1, followed by ConexionTerminada
' when that loop ends. pfConectar, pfDesconectar and lfEnviarComando record errors instead of
' throwing them, and the reader loops and Setcerrar share the mcerrar flag.
Imports System
Imports System.IO
Imports System.Net.Sockets
Imports System.Windows.Forms
Imports System.IO.Ports


Public Class clienteZ

    ''' <summary>
    ''' Payloads are uppercase hex with two digits per byte, so bytes 0x41 0x0A arrive as "410A".
    ''' peRespuesta is raised for serial data and by LeerSocket, and peRespuesta1 by LeerSocket1.
    ''' Because the argument is ByRef, a handler can replace the string.
    ''' </summary>
    Event peRespuesta(ByRef pstrDato As String)
    Event peRespuesta1(ByRef pstrDato As String)
    Event peRespuesta2(ByRef pstrDato As String)
    Event peRespuesta3(ByRef pstrDato As String)
    Event peRespuesta4(ByRef pstrDato As String)
    Event peRespuesta5(ByRef pstrDato As String)
    Event peRespuesta6(ByRef pstrDato As String)
    Event peRespuesta7(ByRef pstrDato As String)
    Event peRespuesta8(ByRef pstrDato As String)
    Event peRespuesta9(ByRef pstrDato As String)
    Event peRespuesta10(ByRef pstrDato As String)
    Event peRespuesta11(ByRef pstrDato As String)

    ''' <summary>
    ''' Declared WithEvents so that SerialPort2_DataReceived is attached. Each serial pfConectar
    ''' replaces the instance.
    ''' </summary>
    Public WithEvents SerialPort2 As SerialPort
    ''' <summary>
    ''' Holds the last connection error as "number - description", or an empty string after a
    ''' pfConectar with no error. Only pfConectar writes it.
    ''' </summary>
    Private mvarDescError As String 'local copy
    ''' <summary>
    ''' Records which transport the last pfConectar chose. pfDesconectar reads it through bolSerial
    ''' to decide what to close.
    ''' </summary>
    Private mvarbolSerial As Boolean 'local copy
    ''' <summary>
    ''' Stm1 to Stm11 are the write slots for EnviarDatos, where selector position n maps to Stm n.
    ''' Conectar fills Stm1, and LeerSocket reads from Stm.
    ''' </summary>
    Dim Stm As Stream
    Dim Stm1 As Stream
    Dim Stm2 As Stream
    Dim Stm3 As Stream
    Dim Stm4 As Stream
    Dim Stm5 As Stream
    Dim Stm6 As Stream
    Dim Stm7 As Stream
    Dim Stm8 As Stream
    Dim Stm9 As Stream
    Dim Stm10 As Stream
    Dim Stm11 As Stream

    ''' <summary>
    ''' Returns the stored transport flag. vData is ignored.
    ''' </summary>
    Public Function bolSerial(Optional ByVal vData As Boolean = False) As Boolean
        bolSerial = mvarbolSerial
    End Function

    ''' <summary>
    ''' With an empty vData it returns the stored error text; otherwise it returns vData itself.
    ''' Nothing is stored, so calls such as DescError("") in pfDesconectar and lfEnviarComando leave
    ''' mvarDescError unchanged.
    ''' </summary>
    Public Function DescError(Optional ByVal vData As String = "") As String
        If vData = "" Then
            DescError = mvarDescError
        Else
            DescError = vData
        End If
    End Function

    ''' <summary>
    ''' Reads the string as pairs of hex digits and appends the character with each pair's code, so
    ''' "4142" gives "AB". When pbolCortarEnNulo is True, it stops at the first "00" pair, so
    ''' "410042" gives "A". With an odd length, the final single digit is parsed by itself.
    ''' </summary>
    Public Function lfConvertirHexATxt(ByVal pstrString As String, Optional ByVal pbolCortarEnNulo As Boolean = False) As String
        Dim lintI As Integer
        Dim lstrTxt As String
        Dim lstrLetra As String

        lstrTxt = ""
        ' Mid is 1-based, so the pairs start at positions 1, 3, 5 and so on.
        For lintI = 1 To Len(pstrString) Step 2
            If pbolCortarEnNulo = True Then
                If Mid(pstrString, lintI, 2) = "00" Then Exit For
            End If
            ' Int converts the "&H" string to its numeric value, so "4A" becomes 74 and then "J".
            lstrLetra = Chr(Int("&H" & Mid(pstrString, lintI, 2)))
            lstrTxt = lstrTxt & lstrLetra
        Next
        lfConvertirHexATxt = lstrTxt
    End Function

    ''' <summary>
    ''' This is the reverse of lfConvertirHexATxt: each character becomes two hex digits, so "AB"
    ''' gives "4142". A one-digit code gets a leading zero, so a newline (10) becomes "0A".
    ''' </summary>
    Public Function lfConvertirTxtAHex(ByVal pstrString As String) As String
        Dim lintI As Integer
        Dim lstrHex As String
        Dim lstrCharHex As String

        lstrHex = ""
        For lintI = 1 To Len(pstrString)
            lstrCharHex = Hex(Asc(Mid(pstrString, lintI, 1)))
            If Len(lstrCharHex) = 1 Then lstrCharHex = "0" & lstrCharHex
            lstrHex = lstrHex & lstrCharHex
        Next
        lfConvertirTxtAHex = lstrHex
    End Function

    ''' <summary>
    ''' pbolSerial selects the serial port when True and TCP when False. The serial path uses only
    ''' pintPuertoCOM and pintBaud, and the TCP path uses only pintPuerto, pstrIP and pstrQuien.
    ''' Under On Error Resume Next a failing step is skipped and the following lines still run, and
    ''' Err keeps the last error for the check at the end.
    ''' </summary>
    Public Sub pfConectar(ByVal pbolSerial As Boolean, Optional ByVal pintPuertoCOM As String = "COM1", Optional ByVal pintBaud As Integer = 9600, Optional ByVal pintPuerto As Integer = 10001, Optional ByVal pstrIP As String = "10.1.3.3", Optional ByVal pstrQuien As String = "10000000000")
        On Error Resume Next
        If pbolSerial = True Then
            ' DataReceived runs on a thread other than the UI thread, and peRespuesta handlers
            ' raised from there may touch controls. This static setting turns off the cross-thread
            ' check for every control in the process.
            Control.CheckForIllegalCrossThreadCalls = False
            ' The previous port is released first so that reopening the same COM name does not
            ' fail because the old instance still holds it.
            If SerialPort2 IsNot Nothing AndAlso SerialPort2.IsOpen Then SerialPort2.Close()
            SerialPort2 = New System.IO.Ports.SerialPort()
            SerialPort2.DtrEnable = True
            ' ReadExisting decodes the bytes with the system default code page, and gfASCII2Hex
            ' then maps each character back to a code through Asc.
            SerialPort2.Encoding = System.Text.Encoding.Default
            SerialPort2.PortName = pintPuertoCOM
            SerialPort2.BaudRate = pintBaud
            SerialPort2.Open()
        Else
            ' The properties are set before Conectar is called because Conectar reads them.
            IPDelHost = pstrIP
            PuertoDelHost = pintPuerto
            poscon = pstrQuien
            ' Conectar rethrows connection failures. With Resume Next in effect, control continues
            ' here and the error reaches the Err check below.
            Conectar()
        End If

        ' The flag is stored even if opening failed, so a later pfDesconectar takes the same
        ' branch.
        mvarbolSerial = pbolSerial

        mvarDescError = ""
        If Err.Number <> 0 Then mvarDescError = Err.Number & " - " & Err.Description
    End Sub

    ''' <summary>
    ''' valor is passed on to Setcerrar. On the TCP path, passing False stops the reader loops that
    ''' test mcerrar.
    ''' </summary>
    Public Sub pfDesconectar(valor As Integer)

        On Error Resume Next
        If bolSerial = True Then
            SerialPort2.Close()
        Else
            Setcerrar(False, valor)
        End If
        DescError("")
        If Err.Number <> 0 Then DescError(Err.Number & " - " & Err.Description)
    End Sub

    ''' <summary>
    ''' pstrComando is a hex string such as "0A41", and pstrPosi is the eleven-character selector
    ''' that EnviarDatos reads. Errors from the write, such as writing to a closed stream, are
    ''' absorbed by Resume Next instead of reaching the caller.
    ''' </summary>
    Public Sub lfEnviarComando(ByVal pstrComando As String, ByVal pstrPosi As String)
        On Error Resume Next
        EnviarDatos(pstrComando, pstrPosi)
        DescError("")
        If Err.Number <> 0 Then DescError(Err.Number & " - " & Err.Description)
    End Sub

    ''' <summary>
    ''' Consumes two characters at a time from the front, so "0A41" gives {10, 65}. An empty string
    ''' returns the one-element array {0} because of the initial ReDim. An odd length ends with a
    ''' single-digit byte, so "0A4" gives {10, 4). A non-hex pair makes CInt throw.
    ''' </summary>
    Public Function gfHex2ByteArray(ByVal pstrHexString As String) As Byte()
        Dim lbytBytes() As Byte
        ReDim lbytBytes(0)

        Dim lintI As Integer
        Dim lstrCadena As String

        lstrCadena = pstrHexString
        lintI = 0
        ' The loop ends once the string is used up, because Mid past the end returns an empty
        ' string.
        While lstrCadena <> ""
            ' The array grows by one element per pair, and ReDim Preserve copies the earlier bytes
            ' each time.
            ReDim Preserve lbytBytes(lintI)
            Dim lstrCodigoHex As String
            lstrCodigoHex = Left(lstrCadena, 2)
            lstrCadena = Mid(lstrCadena, 3)
            lbytBytes(lintI) = CInt("&H" & lstrCodigoHex)
            lintI = lintI + 1
        End While

        gfHex2ByteArray = lbytBytes
    End Function

    ''' <summary>
    ''' Turns each character into two hex digits and appends pCharSep after every pair, including
    ''' the last, so "AB" with " " gives "41 42 ". Prefixing "0" and keeping the right two
    ''' characters pads "A" to "0A" and trims "041" to "41". If Asc returns a value with more than
    ''' two hex digits, only the last two are kept.
    ''' </summary>
    Public Function gfASCII2Hex(ByVal pstrASCII As String, Optional ByVal pCharSep As String = "") As String
        Dim lintI As Integer
        Dim lstrElem As String, lstrCad As String
        Dim lstrHex As String

        lstrHex = ""
        For lintI = 0 To Len(pstrASCII) - 1
            lstrElem = Mid(pstrASCII, lintI + 1, 1)
            lstrCad = "0" & Hex(Asc(lstrElem))
            lstrCad = Right(lstrCad, 2) & pCharSep
            lstrHex = lstrHex & lstrCad
        Next
        gfASCII2Hex = lstrHex
    End Function

    ''' <summary>
    ''' Performs the same conversion as gfASCII2Hex. LeerSocket1 uses this copy on the text from
    ''' mdByteArray2ASCII1.
    ''' </summary>
    Public Function gfASCII2Hex1(ByVal pstrASCII As String, Optional ByVal pCharSep As String = "") As String
        Dim lintI As Integer
        Dim lstrElem As String, lstrCad As String
        Dim lstrHex As String

        lstrHex = ""
        For lintI = 0 To Len(pstrASCII) - 1
            lstrElem = Mid(pstrASCII, lintI + 1, 1)
            lstrCad = "0" & Hex(Asc(lstrElem))
            lstrCad = Right(lstrCad, 2) & pCharSep
            lstrHex = lstrHex & lstrCad
        Next
        gfASCII2Hex1 = lstrHex
    End Function


    ''' <summary>
    ''' Performs the same steps as gfASCII2Hex, so "1" with ":" gives "31:".
    ''' </summary>
    Public Function gfASCII2Hex2(ByVal pstrASCII As String, Optional ByVal pCharSep As String = "") As String
        Dim lintI As Integer
        Dim lstrElem As String, lstrCad As String
        Dim lstrHex As String

        lstrHex = ""
        For lintI = 0 To Len(pstrASCII) - 1
            lstrElem = Mid(pstrASCII, lintI + 1, 1)
            lstrCad = "0" & Hex(Asc(lstrElem))
            lstrCad = Right(lstrCad, 2) & pCharSep
            lstrHex = lstrHex & lstrCad
        Next
        gfASCII2Hex2 = lstrHex
    End Function

    ''' <summary>
    ''' Same conversion: each character becomes a padded pair followed by pCharSep.
    ''' </summary>
    Public Function gfASCII2Hex3(ByVal pstrASCII As String, Optional ByVal pCharSep As String = "") As String
        Dim lintI As Integer
        Dim lstrElem As String, lstrCad As String
        Dim lstrHex As String

        lstrHex = ""
        For lintI = 0 To Len(pstrASCII) - 1
            lstrElem = Mid(pstrASCII, lintI + 1, 1)
            lstrCad = "0" & Hex(Asc(lstrElem))
            lstrCad = Right(lstrCad, 2) & pCharSep
            lstrHex = lstrHex & lstrCad
        Next
        gfASCII2Hex3 = lstrHex
    End Function

    ''' <summary>
    ''' Same conversion, so an empty input returns an empty string because the loop runs zero times.
    ''' </summary>
    Public Function gfASCII2Hex4(ByVal pstrASCII As String, Optional ByVal pCharSep As String = "") As String
        Dim lintI As Integer
        Dim lstrElem As String, lstrCad As String
        Dim lstrHex As String

        lstrHex = ""
        For lintI = 0 To Len(pstrASCII) - 1
            lstrElem = Mid(pstrASCII, lintI + 1, 1)
            lstrCad = "0" & Hex(Asc(lstrElem))
            lstrCad = Right(lstrCad, 2) & pCharSep
            lstrHex = lstrHex & lstrCad
        Next
        gfASCII2Hex4 = lstrHex
    End Function

    ''' <summary>
    ''' Same conversion, so Chr(0) becomes "00".
    ''' </summary>
    Public Function gfASCII2Hex5(ByVal pstrASCII As String, Optional ByVal pCharSep As String = "") As String
        Dim lintI As Integer
        Dim lstrElem As String, lstrCad As String
        Dim lstrHex As String

        lstrHex = ""
        For lintI = 0 To Len(pstrASCII) - 1
            lstrElem = Mid(pstrASCII, lintI + 1, 1)
            lstrCad = "0" & Hex(Asc(lstrElem))
            lstrCad = Right(lstrCad, 2) & pCharSep
            lstrHex = lstrHex & lstrCad
        Next
        gfASCII2Hex5 = lstrHex
    End Function

    ''' <summary>
    ''' Same conversion, so "Z" gives "5A".
    ''' </summary>
    Public Function gfASCII2Hex6(ByVal pstrASCII As String, Optional ByVal pCharSep As String = "") As String
        Dim lintI As Integer
        Dim lstrElem As String, lstrCad As String
        Dim lstrHex As String

        lstrHex = ""
        For lintI = 0 To Len(pstrASCII) - 1
            lstrElem = Mid(pstrASCII, lintI + 1, 1)
            lstrCad = "0" & Hex(Asc(lstrElem))
            lstrCad = Right(lstrCad, 2) & pCharSep
            lstrHex = lstrHex & lstrCad
        Next
        gfASCII2Hex6 = lstrHex
    End Function

    ''' <summary>
    ''' Same conversion, using Right to keep each code at two digits.
    ''' </summary>
    Public Function gfASCII2Hex7(ByVal pstrASCII As String, Optional ByVal pCharSep As String = "") As String
        Dim lintI As Integer
        Dim lstrElem As String, lstrCad As String
        Dim lstrHex As String

        lstrHex = ""
        For lintI = 0 To Len(pstrASCII) - 1
            lstrElem = Mid(pstrASCII, lintI + 1, 1)
            lstrCad = "0" & Hex(Asc(lstrElem))
            lstrCad = Right(lstrCad, 2) & pCharSep
            lstrHex = lstrHex & lstrCad
        Next
        gfASCII2Hex7 = lstrHex
    End Function

    ''' <summary>
    ''' Same conversion, so a tab (9) becomes "09".
    ''' </summary>
    Public Function gfASCII2Hex8(ByVal pstrASCII As String, Optional ByVal pCharSep As String = "") As String
        Dim lintI As Integer
        Dim lstrElem As String, lstrCad As String
        Dim lstrHex As String

        lstrHex = ""
        For lintI = 0 To Len(pstrASCII) - 1
            lstrElem = Mid(pstrASCII, lintI + 1, 1)
            lstrCad = "0" & Hex(Asc(lstrElem))
            lstrCad = Right(lstrCad, 2) & pCharSep
            lstrHex = lstrHex & lstrCad
        Next
        gfASCII2Hex8 = lstrHex
    End Function

    ''' <summary>
    ''' Same conversion, so with no separator "OK" gives "4F4B".
    ''' </summary>
    Public Function gfASCII2Hex9(ByVal pstrASCII As String, Optional ByVal pCharSep As String = "") As String
        Dim lintI As Integer
        Dim lstrElem As String, lstrCad As String
        Dim lstrHex As String

        lstrHex = ""
        For lintI = 0 To Len(pstrASCII) - 1
            lstrElem = Mid(pstrASCII, lintI + 1, 1)
            lstrCad = "0" & Hex(Asc(lstrElem))
            lstrCad = Right(lstrCad, 2) & pCharSep
            lstrHex = lstrHex & lstrCad
        Next
        gfASCII2Hex9 = lstrHex
    End Function

    ''' <summary>
    ''' Same conversion, where the separator follows every pair including the last.
    ''' </summary>
    Public Function gfASCII2Hex10(ByVal pstrASCII As String, Optional ByVal pCharSep As String = "") As String
        Dim lintI As Integer
        Dim lstrElem As String, lstrCad As String
        Dim lstrHex As String

        lstrHex = ""
        For lintI = 0 To Len(pstrASCII) - 1
            lstrElem = Mid(pstrASCII, lintI + 1, 1)
            lstrCad = "0" & Hex(Asc(lstrElem))
            lstrCad = Right(lstrCad, 2) & pCharSep
            lstrHex = lstrHex & lstrCad
        Next
        gfASCII2Hex10 = lstrHex
    End Function

    ''' <summary>
    ''' Same conversion, so a space becomes "20".
    ''' </summary>
    Public Function gfASCII2Hex11(ByVal pstrASCII As String, Optional ByVal pCharSep As String = "") As String
        Dim lintI As Integer
        Dim lstrElem As String, lstrCad As String
        Dim lstrHex As String

        lstrHex = ""
        For lintI = 0 To Len(pstrASCII) - 1
            lstrElem = Mid(pstrASCII, lintI + 1, 1)
            lstrCad = "0" & Hex(Asc(lstrElem))
            lstrCad = Right(lstrCad, 2) & pCharSep
            lstrHex = lstrHex & lstrCad
        Next
        gfASCII2Hex11 = lstrHex
    End Function

    ''' <summary>
    ''' Same conversion, so "~" gives "7E".
    ''' </summary>
    Public Function gfASCII2Hex12(ByVal pstrASCII As String, Optional ByVal pCharSep As String = "") As String
        Dim lintI As Integer
        Dim lstrElem As String, lstrCad As String
        Dim lstrHex As String

        lstrHex = ""
        For lintI = 0 To Len(pstrASCII) - 1
            lstrElem = Mid(pstrASCII, lintI + 1, 1)
            lstrCad = "0" & Hex(Asc(lstrElem))
            lstrCad = Right(lstrCad, 2) & pCharSep
            lstrHex = lstrHex & lstrCad
        Next
        gfASCII2Hex12 = lstrHex
    End Function

    ''' <summary>
    ''' SerialPort raises this on a secondary thread. ReadExisting returns whatever is buffered at
    ''' that moment, so one device reply can arrive split across several peRespuesta events, or
    ''' several replies can arrive in one. The Try also swallows exceptions thrown by peRespuesta
    ''' handlers.
    ''' </summary>
    Private Sub SerialPort2_DataReceived(sender As Object, e As SerialDataReceivedEventArgs) Handles SerialPort2.DataReceived
        Try
            Dim respuesta As String = ""

            respuesta = SerialPort2.ReadExisting
            ' An empty read returns without raising an event.
            If respuesta = "" Then Exit Sub
            respuesta = gfASCII2Hex(respuesta)
            RaiseEvent peRespuesta(respuesta)
        Catch ex As Exception
        End Try
    End Sub

    Event DatosRecibidos(ByVal datos As String)
    ''' <summary>
    ''' Raised on the reader thread once LeerSocket or LeerSocket1 leaves its loop.
    ''' </summary>
    Event ConexionTerminada()


    ''' <summary>
    ''' These are the clients that go with the stream slots. Conectar creates tcpClnt1, and
    ''' Setcerrar closes all twelve.
    ''' </summary>
    Dim tcpClnt As TcpClient
    Dim tcpClnt1 As TcpClient
    Dim tcpClnt2 As TcpClient
    Dim tcpClnt3 As TcpClient
    Dim tcpClnt4 As TcpClient
    Dim tcpClnt5 As TcpClient
    Dim tcpClnt6 As TcpClient
    Dim tcpClnt7 As TcpClient
    Dim tcpClnt8 As TcpClient
    Dim tcpClnt9 As TcpClient
    Dim tcpClnt10 As TcpClient
    Dim tcpClnt11 As TcpClient

    ''' <summary>
    ''' Stores Value in mcerrar and then closes each client in its own Try, so a client that is
    ''' Nothing does not stop the others from closing. Closing tcpClnt1 also disposes Stm1, so a
    ''' blocked Read in LeerSocket1 throws and its loop ends through the IOException or
    ''' ObjectDisposedException catch.
    ''' </summary>
    Public Sub Setcerrar(ByVal Value As Boolean, ByVal cual As Integer)
        Try
            mcerrar = Value
            tcpClnt.Close()
        Catch ex As Exception
        End Try
        Try
            mcerrar = Value
            tcpClnt1.Close()
        Catch ex As Exception
        End Try
        Try
            mcerrar = Value
            tcpClnt2.Close()
        Catch ex As Exception
        End Try
        Try
            mcerrar = Value
            tcpClnt3.Close()
        Catch ex As Exception
        End Try
        Try
            mcerrar = Value
            tcpClnt4.Close()
        Catch ex As Exception
        End Try
        Try
            mcerrar = Value
            tcpClnt5.Close()
        Catch ex As Exception
        End Try
        Try
            mcerrar = Value
            tcpClnt6.Close()
        Catch ex As Exception
        End Try
        Try
            mcerrar = Value
            tcpClnt7.Close()
        Catch ex As Exception
        End Try
        Try
            mcerrar = Value
            tcpClnt8.Close()
        Catch ex As Exception
        End Try
        Try
            mcerrar = Value
            tcpClnt9.Close()
        Catch ex As Exception
        End Try
        Try
            mcerrar = Value
            tcpClnt10.Close()
        Catch ex As Exception
        End Try
        Try
            mcerrar = Value
            tcpClnt11.Close()
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Reader loops run while this is True. Conectar sets it True before starting LeerSocket1,
    ''' LeerSocket sets it True when it starts, and Setcerrar sets it to its Value.
    ''' </summary>
    Private mcerrar As Boolean

    ''' <summary>
    ''' Backing fields for IPDelHost, poscon and PuertoDelHost, which pfConectar sets before calling
    ''' Conectar.
    ''' </summary>
    Dim m_IPDelHost As String
    Dim m_poscon As String
    Dim m_PuertoDelHost As Integer
    Dim equipo As Boolean = False

    Dim m_tipo As Integer
    Dim tiempo As Integer = 0

    Public Sub setTipo(m As Integer)

        m_tipo = m
    End Sub

    Public Property IPDelHost() As String
        Get
            Return m_IPDelHost
        End Get

        Set(ByVal value As String)
            m_IPDelHost = value
        End Set

    End Property
    ''' <summary>
    ''' poscon holds the selector string of "0" and "1" characters. Conectar reads it one character
    ''' at a time with Substring.
    ''' </summary>
    Public Property poscon() As String
        Get
            Return m_poscon
        End Get

        Set(ByVal value As String)
            m_poscon = value
        End Set

    End Property
    Public Property PuertoDelHost() As Integer
        Get
            Return m_PuertoDelHost
        End Get

        Set(ByVal value As Integer)
            m_PuertoDelHost = value
        End Set

    End Property

    ''' <summary>
    ''' Opens a TCP connection to IPDelHost:PuertoDelHost, always in slot 1 (tcpClnt1 and Stm1), and
    ''' starts LeerSocket1 to read from it.
    ''' </summary>
    Sub Conectar()
        Dim xconta As Integer = 0


        ' Scans for the first "1", so "10000000000" stops at index 0. Without an earlier "1",
        ' reaching index 10 needs at least eleven characters, otherwise Substring throws before
        ' any connection is attempted.
        For xconta = 0 To 10
            Dim pos As String = poscon.Substring(xconta, 1)
            If pos = "1" Then
                Exit For
            End If
        Next

        ' A failure in Connect or GetStream is caught below and thrown on to pfConectar's error
        ' check, and no reader thread is started.
        Try
            'instanciamos un nuevo TcpClient
            Dim fun As Integer = 0
            ' Closing the previous client disposes the stream its reader holds, so that reader
            ' ends. Its ConexionTerminada can then arrive after the new connection is already up.
            If tcpClnt1 IsNot Nothing Then tcpClnt1.Close()
            tcpClnt1 = New TcpClient()
            'Nos conectamos
            tcpClnt1.Connect(IPDelHost, PuertoDelHost)
            'Obtenemos el stream para leer y escribir datos
            Stm1 = tcpClnt1.GetStream()

            ' A new Thread is a foreground thread by default, so while it is blocked in Read it
            ' keeps the process alive until the client is closed.
            Dim hiloLectura As New System.Threading.Thread(AddressOf LeerSocket1)
            ' This is set before Start because LeerSocket1 does not set it itself. After a
            ' Setcerrar(False), the new loop would otherwise exit at once.
            mcerrar = True
            hiloLectura.Start()
            fun = 1

        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Converts the hex text with gfHex2ByteArray and writes the bytes to the first selected slot
    ''' only. With "01000000000", index 1 maps to Case 2 and the bytes go to Stm2. If that slot's
    ''' stream is Nothing, nothing is written and no error is raised. With no "1" in the first
    ''' eleven characters, nothing is sent.
    ''' </summary>
    Sub EnviarDatos(ByVal Datos As String, ByVal pstrPosi As String)
        Dim bytesSend() As Byte
        bytesSend = gfHex2ByteArray(Datos)
        '0000000000
        ' si esta marcado envie ****
        Dim Items As String
        Dim Cnt As Integer
        ' A selector shorter than eleven characters makes Substring throw, unless a "1" appears
        ' before its end.
        For Cnt = 0 To 10
            Items = pstrPosi.Substring(Cnt, 1)
            If Items = "1" Then


                ' Adding 1 turns the 0-based index into the slot number.
                Select Case Cnt + 1
                    Case 1

                        If Not Stm1 Is Nothing Then
                            Stm1.Write(bytesSend, 0, bytesSend.Length)
                        End If

                    Case 2

                        If Not Stm2 Is Nothing Then
                            Stm2.Write(bytesSend, 0, bytesSend.Length)
                        End If

                    Case 3

                        If Not Stm3 Is Nothing Then
                            Stm3.Write(bytesSend, 0, bytesSend.Length)
                        End If

                    Case 4

                        If Not Stm4 Is Nothing Then
                            Stm4.Write(bytesSend, 0, bytesSend.Length)
                        End If

                    Case 5

                        If Not Stm5 Is Nothing Then
                            Stm5.Write(bytesSend, 0, bytesSend.Length)
                        End If

                    Case 6

                        If Not Stm6 Is Nothing Then
                            Stm6.Write(bytesSend, 0, bytesSend.Length)
                        End If

                    Case 7

                        If Not Stm7 Is Nothing Then
                            Stm7.Write(bytesSend, 0, bytesSend.Length)
                        End If

                    Case 8

                        If Not Stm8 Is Nothing Then
                            Stm8.Write(bytesSend, 0, bytesSend.Length)
                        End If

                    Case 9

                        If Not Stm9 Is Nothing Then
                            Stm9.Write(bytesSend, 0, bytesSend.Length)
                        End If

                    Case 10

                        If Not Stm10 Is Nothing Then
                            Stm10.Write(bytesSend, 0, bytesSend.Length)
                        End If

                    Case 11

                        If Not Stm11 Is Nothing Then
                            Stm11.Write(bytesSend, 0, bytesSend.Length)
                        End If

                End Select
                ' This exit makes later "1" characters ignored, so "11000000000" writes only to
                ' Stm1.
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Sets mcerrar to True, then loops until something stores False. Each pass converts the whole
    ''' 101-byte buffer whatever Read returned, so unfilled positions appear as "00" pairs and every
    ''' peRespuesta carries 202 hex digits. Errors, including a zero-byte read, do not end the loop.
    ''' </summary>
    Private Sub LeerSocket()
        Dim bb(250) As Byte
        mcerrar = True
        Dim cadena As String = 0
        Dim i As String = 0
        Dim bytes(100) As Byte

        Try
            ' The bytes from this first read are replaced by a new array before they are used, so
            ' they are not reported.
            Stm.Read(bytes, 0, bytes.Length)
        Catch ex As Exception

        End Try

        While mcerrar = True
            Try
                'declaramos el objeto bytes, para contener los datos que se
                'transmitan en el stream
                bytes = New Byte(100) {}

                'Leemos del flujo, los datos recibidos
                Stm.Read(bytes, 0, bytes.Length)


                cadena = mdByteArray2ASCII(bytes)
                cadena = gfASCII2Hex(cadena)
                ' This is raised on the reader thread, so handlers run off the UI thread.
                RaiseEvent peRespuesta(cadena)

            Catch ex As Exception

            End Try
        End While
        RaiseEvent ConexionTerminada()
    End Sub
    ''' <summary>
    ''' Keeps reading the connection that Conectar opened and raises peRespuesta1 for each chunk
    ''' received, then ConexionTerminada when the loop ends.
    ''' </summary>
    Private Sub LeerSocket1()
        Dim bb(250) As Byte
        ' The stream is taken once, so a later Conectar does not move this reader to a new client.
        Dim lStm As Stream = Stm1
        Dim cadena As String = 0
        Dim i As String = 0
        Dim bytes(100) As Byte

        Try
            ' The buffer is reallocated at the top of the loop, so whatever this first read
            ' receives never reaches peRespuesta1. If the remote end has already closed, the zero
            ' returned here is ignored and the loop's own read returns zero again.
            Stm1.Read(bytes, 0, bytes.Length)
        Catch ex As Exception

        End Try

        ' Runs until Setcerrar stores False, the remote end closes, or the stream fails. Only the
        ' bytes that Read returned are converted, so each peRespuesta1 carries two hex digits per
        ' byte received. Other errors are swallowed and the loop reads again.
        While mcerrar = True
            Try
                'declaramos el objeto bytes, para contener los datos que se
                'transmitan en el stream
                bytes = New Byte(100) {}

                'Leemos del flujo, los datos recibidos
                Dim lintLeidos As Integer = lStm.Read(bytes, 0, bytes.Length)
                If lintLeidos = 0 Then Exit While
                ' Trimming limits mdByteArray2ASCII1's UBound loop to the received bytes, so 5
                ' bytes read leave UBound 4 and give 10 hex digits.
                ReDim Preserve bytes(lintLeidos - 1)

                cadena = mdByteArray2ASCII1(bytes)
                cadena = gfASCII2Hex1(cadena)
                ' Handlers run on this reader thread. An exception thrown by a handler falls into
                ' the generic Catch, and the loop goes on reading.
                RaiseEvent peRespuesta1(cadena)

            Catch ex As IOException
                Exit While
            Catch ex As ObjectDisposedException
                Exit While
            Catch ex As Exception

            End Try
        End While
        RaiseEvent ConexionTerminada()
    End Sub

    ''' <summary>
    ''' Maps each byte to Chr of its value, so {72, 0} gives "H" followed by Chr(0), which
    ''' gfASCII2Hex turns into "4800". A zero-length array has UBound -1, so the result is an empty
    ''' string. LeerSocket uses this copy.
    ''' </summary>
    Public Function mdByteArray2ASCII(ByVal pBytesArray() As Byte) As String
        Dim lintN As Integer
        Dim lstrTxt As String

        lstrTxt = ""
        For lintN = 0 To UBound(pBytesArray)
            lstrTxt = lstrTxt & Chr(pBytesArray(lintN))
        Next
        mdByteArray2ASCII = lstrTxt
    End Function

    ''' <summary>
    ''' Performs the same mapping as mdByteArray2ASCII. LeerSocket1 passes it an array already
    ''' trimmed to the bytes read.
    ''' </summary>
    Public Function mdByteArray2ASCII1(ByVal pBytesArray() As Byte) As String
        Dim lintN As Integer
        Dim lstrTxt As String

        lstrTxt = ""
        For lintN = 0 To UBound(pBytesArray)
            lstrTxt = lstrTxt & Chr(pBytesArray(lintN))
        Next
        mdByteArray2ASCII1 = lstrTxt
    End Function

    ''' <summary>
    ''' Same byte-to-character mapping, one character per element from index 0 to UBound.
    ''' </summary>
    Public Function mdByteArray2ASCII2(ByVal pBytesArray() As Byte) As String
        Dim lintN As Integer
        Dim lstrTxt As String

        lstrTxt = ""
        For lintN = 0 To UBound(pBytesArray)
            lstrTxt = lstrTxt & Chr(pBytesArray(lintN))
        Next
        mdByteArray2ASCII2 = lstrTxt
    End Function

    ''' <summary>
    ''' Same mapping, so {79, 75} gives "OK".
    ''' </summary>
    Public Function mdByteArray2ASCII3(ByVal pBytesArray() As Byte) As String
        Dim lintN As Integer
        Dim lstrTxt As String

        lstrTxt = ""
        For lintN = 0 To UBound(pBytesArray)
            lstrTxt = lstrTxt & Chr(pBytesArray(lintN))
        Next
        mdByteArray2ASCII3 = lstrTxt
    End Function

    ''' <summary>
    ''' Same mapping, so a one-element array gives a one-character string.
    ''' </summary>
    Public Function mdByteArray2ASCII4(ByVal pBytesArray() As Byte) As String
        Dim lintN As Integer
        Dim lstrTxt As String

        lstrTxt = ""
        For lintN = 0 To UBound(pBytesArray)
            lstrTxt = lstrTxt & Chr(pBytesArray(lintN))
        Next
        mdByteArray2ASCII4 = lstrTxt
    End Function

    ''' <summary>
    ''' Same mapping, so byte 10 becomes a newline character.
    ''' </summary>
    Public Function mdByteArray2ASCII5(ByVal pBytesArray() As Byte) As String
        Dim lintN As Integer
        Dim lstrTxt As String

        lstrTxt = ""
        For lintN = 0 To UBound(pBytesArray)
            lstrTxt = lstrTxt & Chr(pBytesArray(lintN))
        Next
        mdByteArray2ASCII5 = lstrTxt
    End Function

    ''' <summary>
    ''' Same mapping, which keeps zero bytes as Chr(0) instead of stopping at them.
    ''' </summary>
    Public Function mdByteArray2ASCII6(ByVal pBytesArray() As Byte) As String
        Dim lintN As Integer
        Dim lstrTxt As String

        lstrTxt = ""
        For lintN = 0 To UBound(pBytesArray)
            lstrTxt = lstrTxt & Chr(pBytesArray(lintN))
        Next
        mdByteArray2ASCII6 = lstrTxt
    End Function

    ''' <summary>
    ''' Same mapping, so {65} gives "A".
    ''' </summary>
    Public Function mdByteArray2ASCII7(ByVal pBytesArray() As Byte) As String
        Dim lintN As Integer
        Dim lstrTxt As String

        lstrTxt = ""
        For lintN = 0 To UBound(pBytesArray)
            lstrTxt = lstrTxt & Chr(pBytesArray(lintN))
        Next
        mdByteArray2ASCII7 = lstrTxt
    End Function

    ''' <summary>
    ''' Same mapping, where the output length equals the array length.
    ''' </summary>
    Public Function mdByteArray2ASCII8(ByVal pBytesArray() As Byte) As String
        Dim lintN As Integer
        Dim lstrTxt As String

        lstrTxt = ""
        For lintN = 0 To UBound(pBytesArray)
            lstrTxt = lstrTxt & Chr(pBytesArray(lintN))
        Next
        mdByteArray2ASCII8 = lstrTxt
    End Function

    ''' <summary>
    ''' Same mapping, so {49, 50} gives "12".
    ''' </summary>
    Public Function mdByteArray2ASCII9(ByVal pBytesArray() As Byte) As String
        Dim lintN As Integer
        Dim lstrTxt As String

        lstrTxt = ""
        For lintN = 0 To UBound(pBytesArray)
            lstrTxt = lstrTxt & Chr(pBytesArray(lintN))
        Next
        mdByteArray2ASCII9 = lstrTxt
    End Function

    ''' <summary>
    ''' Same mapping, so byte 32 gives a space.
    ''' </summary>
    Public Function mdByteArray2ASCII10(ByVal pBytesArray() As Byte) As String
        Dim lintN As Integer
        Dim lstrTxt As String

        lstrTxt = ""
        For lintN = 0 To UBound(pBytesArray)
            lstrTxt = lstrTxt & Chr(pBytesArray(lintN))
        Next
        mdByteArray2ASCII10 = lstrTxt
    End Function

    ''' <summary>
    ''' Same mapping as mdByteArray2ASCII, so {90} gives "Z".
    ''' </summary>
    Public Function mdByteArray2ASCII11(ByVal pBytesArray() As Byte) As String
        Dim lintN As Integer
        Dim lstrTxt As String

        lstrTxt = ""
        For lintN = 0 To UBound(pBytesArray)
            lstrTxt = lstrTxt & Chr(pBytesArray(lintN))
        Next
        mdByteArray2ASCII11 = lstrTxt
    End Function

End Class
