' Drives a reader device over either a serial port or a Winsock TCP connection. Public pf methods
' build hex command frames with a trailing CRC-16, turn them into raw character strings and send
' them. Incoming bytes are buffered and cut into CRC-checked frames that are reported through
' events. pfConectar must run first, since it opens the chosen transport and sets mvarbolSerial,
' which lfEnviarComando and bolSerial read afterwards. TCP replies pass through
' Winsock1_DataArrival to plExtraerTags, which raises peRespuesta; serial replies pass through
' sPort2_DataReceived to lfObtenerTagsCom, which raises lfTagReadCom, and each parser keeps its
' own static buffer so a frame split across deliveries is completed later.
Imports System.IO.Ports
Imports prjCtrlActivos.mdlFunciones
Imports System.Text
Imports AxMSWinsockLib
Imports Mensajes

Public Class Tortebex3000

    Private Sub Tortebex3000_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Serial transport; WithEvents wires its DataReceived event to sPort2_DataReceived. pfConectar
    ''' configures and opens it, and pfDesconectar closes it.
    ''' </summary>
    Private WithEvents Sport2 As SerialPort
    ''' <summary>
    ''' Two-hex-digit memory bank code shared by pfReadBlockData, pfReadMemory and pfWriteMemory.
    ''' Each of them sets it only for banks 0 to 3, so any other bank number reuses the code left by
    ''' the previous call, which starts as 00.
    ''' </summary>
    Private strBankID As String = "00"

    ''' <summary>
    ''' Kinds of reply reported through peRespuesta and lfTagReadCom. The parsers choose the value
    ''' from the frame's marker bytes, and some markers share one kind: both 06FF5F and 06FF25
    ''' frames are reported as eeLockMemory.
    ''' </summary>
    Public Enum eTipoRespuesta
        eeFirmware
        eeSingleTag
        eeMultiTag
        eeLectura
        eeStatusCommand
        eeReadBlockData
        eeKillTag
        eeLog
        eeWriteUserData
        eeWriteMemory
        eeUnlockMemory
        eeLockMemory
        eeReadMemory
        eeWrite
    End Enum

    ''' <summary>
    ''' Raised by the TCP parser plExtraerTags, by Winsock1_DataArrival with the raw data as eeLog,
    ''' and by pfGenerarEvento. Because the parameters are ByRef, a handler can change the values it
    ''' receives.
    ''' </summary>
    Public Event peRespuesta(ByRef pintRespuesta As eTipoRespuesta, ByRef pstrDato As String)
    ''' <summary>
    ''' Raised only by the serial parser lfObtenerTagsCom. iAntena is 0 for non-read frames and 1
    ''' for read frames unless the frame carries the extra antenna characters.
    ''' </summary>
    Public Event lfTagReadCom(ByVal eTipoLectura As eTipoRespuesta, ByVal psData As String, ByVal iAntena As Integer)

    Public Event respuesta(ByRef pstrDato As String)
    ''' <summary>
    ''' pfMultiRead sets this to True before sending its command; nothing in this class clears it.
    ''' </summary>
    Public bolMultilectura As Boolean
    ''' <summary>
    ''' Holds the last error as "number - description". Each command method empties it before
    ''' checking Err, so it describes only the most recent call.
    ''' </summary>
    Private mvarDescError As String
    Private mvarRBDMemoryBankID As Integer
    ''' <summary>
    ''' Selects the transport used by lfEnviarComando. Only pfConectar assigns it, so it stays False
    ''' until a connection attempt is made.
    ''' </summary>
    Private mvarbolSerial As Boolean
    Public Sub prueba()
    End Sub
    ''' <summary>
    ''' vData is not read; the function only returns mvarbolSerial, which is why the senders can
    ''' call it without arguments.
    ''' </summary>
    Public Function bolSerial(Optional ByVal vData As Boolean = Nothing) As Boolean
        bolSerial = mvarbolSerial
    End Function
    ''' <summary>
    ''' The argument is not read; callers get the text stored by the last command method.
    ''' </summary>
    Public Function DescError(ByVal vData As String) As String
        DescError = mvarDescError
    End Function
    ''' <summary>
    ''' Returns the bank number stored by the last read or write memory call; the argument is not
    ''' used.
    ''' </summary>
    Public Function RBDMemoryBankID(ByVal vData As Integer) As Integer
        RBDMemoryBankID = mvarRBDMemoryBankID
    End Function
    ''' <summary>
    ''' Computes a 16-bit CRC over hex text, two digits per byte. The register starts at FFFF, and
    ''' each byte is moved into the high half and fed in most significant bit first. Polynomial 1021
    ''' is applied whenever the top bit of data XOR register is set. The result is inverted and
    ''' returned as four uppercase hex digits, which the senders append after the data and the
    ''' parsers compare with "FFFF".
    ''' </summary>
    Public Function CRC_16(ByVal CRC_String As String) As String
        Dim i As Long, TmpStr As String, BuffStr As String, bytHex As Long, CRC_Long As Long, j As Long, _
        MSB_Bit As Long, CRC_Word As Long, TmpCRC_String As String
        CRC_Long = &HFFFF
        CRC_Word = &H1021
        ' With odd-length input the last slice is a single digit, which Val reads as one byte, so
        ' a trailing "5" counts as byte 05.
        For i = 1 To Len(CRC_String) Step 2
            BuffStr = Mid(CRC_String, i, 2)
            bytHex = Val(("&h" & BuffStr))
            ' Moving the byte into bits 8 to 15 lets bit 15 of bytHex be compared with bit 15 of
            ' the register on each of the eight passes.
            bytHex = bytHex * 256
            For j = 1 To 8
                MSB_Bit = (bytHex Xor CRC_Long) And &H8000
                If (MSB_Bit) Then
                    CRC_Long = CRC_Long * 2
                    CRC_Long = CRC_Word Xor CRC_Long
                    ' Masking after each doubling keeps the register within 16 bits, because the
                    ' Long would otherwise keep the bits shifted out at the top.
                    CRC_Long = CRC_Long And &HFFFF
                Else
                    CRC_Long = CRC_Long * 2
                    CRC_Long = CRC_Long And &HFFFF
                End If
                bytHex = bytHex * 2
                bytHex = bytHex And &HFFFF
            Next j
        Next i
        ' For an empty string the loop does nothing and FFFF XOR FFFF gives 0, which the padding
        ' below turns into "0000".
        CRC_Long = CRC_Long Xor &HFFFF
        TmpCRC_String = Hex(CRC_Long)
        ' Hex drops leading zeros, so a value such as 2BF gets one zero added and becomes "02BF".
        If Len(TmpCRC_String) < 4 Then
            For i = 1 To 4 - Len(TmpCRC_String)
                TmpCRC_String = "0" & TmpCRC_String
            Next i
        End If
        CRC_16 = TmpCRC_String
    End Function
    ''' <summary>
    ''' Turns hex text into one character per digit pair, which is the raw byte string the
    ''' transports send; "052000" becomes Chr(5), a space and Chr(0). With pbolCortarEnNulo the
    ''' result stops before the first "00" pair, so "4100" gives "A".
    ''' </summary>
    Public Function lfConvertirHexATxt(ByVal pstrString As String, Optional ByVal pbolCortarEnNulo As Boolean = False) As String
        Dim i As Integer
        Dim strHex As String
        Dim strResultado As String = ""
        For i = 1 To Len(pstrString) Step 2
            If pbolCortarEnNulo Then
                If Mid(pstrString, i, 2) = "00" Then Exit For
            End If
            ' The pair is converted with its &H prefix, and an odd trailing digit is converted on
            ' its own.
            strHex = Chr(Int(("&H" & Mid(pstrString, i, 2))))
            strResultado = strResultado & strHex
        Next
        Return strResultado
    End Function
    ''' <summary>
    ''' Reverse of lfConvertirHexATxt, used before every CRC check on received text. Each character
    ''' becomes two uppercase hex digits from its Asc value, padded so that Chr(5) gives "05".
    ''' </summary>
    Public Function lfConvertirTxtAHex(ByVal pstrString As String) As String
        Dim i As Integer
        Dim strHex As String
        Dim strResultado As String = ""
        For i = 1 To Len(pstrString)
            strHex = Hex(Asc(Mid(pstrString, i, 1)))
            If Len(strHex) = 1 Then strHex = "0" & strHex
            strResultado = strResultado & strHex
        Next
        lfConvertirTxtAHex = strResultado
    End Function
    ''' <summary>
    ''' The serial path passes spaced hex to lfEnviarComandoCom, which removes the spaces and adds
    ''' the CRC itself. The TCP path appends the CRC here and converts the frame to raw characters.
    ''' </summary>
    Public Sub pfSingleRead()
        On Error Resume Next

        Dim strDataCrc16 As String
        Dim strComando As String
        Dim strComandoAscii As String
        If bolSerial Then
            MsgBox("single read com")
            Dim comando As String = "05 20 00"
            lfEnviarComandoCom(comando)
        Else
            strDataCrc16 = CRC_16("052000")
            strComando = "052000" & strDataCrc16
            strComandoAscii = lfConvertirHexATxt(strComando)
            lfEnviarComando(strComandoAscii)
        End If
        ' Errors above are skipped under On Error Resume Next, so this reset followed by the Err
        ' check is the only failure report the caller gets; the other command methods end the same
        ' way.
        mvarDescError = ""
        If Err.Number <> 0 Then mvarDescError = Err.Number & " - " & Err.Description
    End Sub
    ''' <summary>
    ''' Unlike pfSingleRead it has no serial branch. The frame always goes through lfEnviarComando,
    ''' which on the serial port relies on the port's Encoding rather than gfHex2ByteArray.
    ''' </summary>
    Public Sub pfFirmwareVersion()
        On Error Resume Next

        Dim strDataCrc16 As String
        Dim strComando As String
        Dim strComandoAscii As String
        strDataCrc16 = CRC_16("050000")
        strComando = "050000" & strDataCrc16
        strComandoAscii = lfConvertirHexATxt(strComando)
        lfEnviarComando(strComandoAscii)
        mvarDescError = ""
        If Err.Number <> 0 Then mvarDescError = Err.Number & " - " & Err.Description
    End Sub
    ''' <summary>
    ''' Builds the five-byte body 07201E0000 plus its CRC and sets bolMultilectura before sending,
    ''' so the flag is already set when replies begin to arrive.
    ''' </summary>
    Public Sub pfMultiRead()
        On Error Resume Next

        Dim strDataCrc16 As String
        Dim strComando As String
        Dim strComandoAscii As String
        strDataCrc16 = CRC_16("07201E0000")
        strComando = "07201E0000" & strDataCrc16
        strComandoAscii = lfConvertirHexATxt(strComando)
        bolMultilectura = True
        lfEnviarComando(strComandoAscii)
        mvarDescError = ""
        If Err.Number <> 0 Then mvarDescError = Err.Number & " - " & Err.Description
    End Sub
    ''' <summary>
    ''' Sends a fixed sixteen-byte body followed by its CRC through lfEnviarComando.
    ''' </summary>
    Public Sub pfSingleTTSRead()
        On Error Resume Next

        Dim strDataCrc16 As String
        Dim strComando As String
        Dim strComandoAscii As String
        strDataCrc16 = CRC_16("12110E00000000000000000000002BF0")
        strComando = "12110E00000000000000000000002BF0" & strDataCrc16
        strComandoAscii = lfConvertirHexATxt(strComando)
        lfEnviarComando(strComandoAscii)
        mvarDescError = ""
        If Err.Number <> 0 Then mvarDescError = Err.Number & " - " & Err.Description
    End Sub

    ''' <summary>
    ''' Sends a lone 00 byte with no CRC. lfEnviarComandoCom treats "00" as a special case, so the
    ''' serial path also leaves out the CRC.
    ''' </summary>
    Public Sub pfStop()
        On Error Resume Next

        If bolSerial Then
            lfEnviarComandoCom("00")
        Else
            Dim strComandoAscii As String
            strComandoAscii = lfConvertirHexATxt("00")
            lfEnviarComando(strComandoAscii)
        End If
        mvarDescError = ""
        If Err.Number <> 0 Then mvarDescError = Err.Number & " - " & Err.Description
    End Sub
    ''' <summary>
    ''' RF power on and off share the same frame layout and differ only in the last byte of the
    ''' three-byte body, 05 here.
    ''' </summary>
    Public Sub pfRFPowerON()
        On Error Resume Next

        Dim strDataCrc16 As String
        Dim strComando As String
        Dim strComandoAscii As String
        strDataCrc16 = CRC_16("050005")
        strComando = "050005" & strDataCrc16
        strComandoAscii = lfConvertirHexATxt(strComando)
        lfEnviarComando(strComandoAscii)

        mvarDescError = ""
        If Err.Number <> 0 Then mvarDescError = Err.Number & " - " & Err.Description
    End Sub
    ''' <summary>
    ''' Same layout as pfRFPowerON, with 06 as the last body byte.
    ''' </summary>
    Public Sub pfRFPowerOFF()
        On Error Resume Next

        Dim strDataCrc16 As String
        Dim strComando As String
        Dim strComandoAscii As String
        strDataCrc16 = CRC_16("050006")
        strComando = "050006" & strDataCrc16
        strComandoAscii = lfConvertirHexATxt(strComando)
        lfEnviarComando(strComandoAscii)
        mvarDescError = ""
        If Err.Number <> 0 Then mvarDescError = Err.Number & " - " & Err.Description
    End Sub

    ''' <summary>
    ''' Opens the transport and records the choice in mvarbolSerial. The serial path builds the port
    ''' name from the number, for example 3 gives "COM3", and parses the baud rate text with CInt.
    ''' The TCP path asks Winsock1 to connect and treats a control state of 0 read right after the
    ''' call as a failure.
    ''' </summary>
    Public Sub pfConectar(ByVal pbolSerial As Boolean, Optional ByVal pintPuerto as Integer = 1, _
                          Optional ByVal pstrBaudrate As String = "57600", Optional ByVal pstrIP As String = "10.1.3.3", _
                          Optional ByVal psrtPuerto As String = "10001")
        On Error Resume Next
        If pbolSerial Then
            ' SerialPort uses this encoding both to write strings and to decode ReadExisting, so
            ' the raw characters built by lfConvertirHexATxt map to bytes through it.
            Sport2.Encoding = System.Text.Encoding.Default
            Sport2.PortName = "COM" & pintPuerto
            Sport2.BaudRate = CInt(pstrBaudrate)
            Sport2.Open()
        Else
            Winsock1.Connect(pstrIP, psrtPuerto)
            ' This exit leaves mvarbolSerial unchanged and skips the Err check, so the message set
            ' here is what callers see.
            If Winsock1.CtlState = 0 Then mvarDescError = "-1 - Error al conectar al dispositivo.": Exit Sub
        End If
        mvarbolSerial = pbolSerial
        mvarDescError = ""
        If Err.Number <> 0 Then mvarDescError = Err.Number & " - " & Err.Description
    End Sub

    ''' <summary>
    ''' Closes whichever transport mvarbolSerial selects. Before pfConectar has run, the flag is
    ''' False, so the TCP branch is taken.
    ''' </summary>
    Public Sub pfDesconectar()
        On Error Resume Next
        If bolSerial Then
            Sport2.Close()
        Else
            Winsock1.Close()
        End If
        mvarDescError = ""
        If Err.Number <> 0 Then mvarDescError = Err.Number & " - " & Err.Description
    End Sub

    ''' <summary>
    ''' Lets outside code raise peRespuesta through the same event that the TCP parser uses.
    ''' </summary>
    Public Sub pfGenerarEvento(ByVal pintTipoRespuesta As eTipoRespuesta, _
                               ByVal pstrTag As String)
        On Error Resume Next
        RaiseEvent peRespuesta(pintTipoRespuesta, pstrTag)
        mvarDescError = ""
        If Err.Number <> 0 Then mvarDescError = Err.Number & " - " & Err.Description
    End Sub

    ''' <summary>
    ''' Parses TCP data. New text is appended to a static buffer, and the loop then searches for
    ''' known three-byte or two-byte markers. It takes the frame length from the first byte of the
    ''' matched frame, checks the CRC, removes the frame from the buffer and raises peRespuesta with
    ''' the extracted payload. An incomplete frame ends the call and waits in the buffer for the
    ''' next DataArrival. A complete frame with a bad CRC costs one leading character, and the
    ''' search repeats.
    ''' </summary>
    Private Sub plExtraerTags(ByVal pstrData As String)
        On Error Resume Next
        Dim strChar As String
        Dim pstrDato As String
        Dim pstrValor As String
        Dim strCadena As String
        ' A Static local in an instance method keeps one value per instance, so the unparsed tail
        ' survives between calls.
        Static mstatic_pstrData As String
        Dim intLen As Long
        Dim lng170000 As Long
        Dim lng162000 As Long
        Dim lng122000 As Long
        Dim lng12201E As Long
        Dim lng16201E As Long
        Dim lng0D110E As Long
        Dim lng06FF03 As Long
        Dim lng200D As Long
        Dim lng06FF06 As Long
        Dim lng06FF0F As Long
        Dim lng06FF5F As Long
        Dim lng06FF35 As Long
        Dim lng06FF25 As Long
        Dim lng201D As Long
        strChar = pstrData
        ' The text is appended before the empty check, so an empty call leaves the buffer
        ' unchanged and parses nothing.
        mstatic_pstrData = mstatic_pstrData & strChar
        If strChar = "" Then
            Exit Sub
        End If

        Do
            ' A greeting containing this text clears the whole buffer and discards any frames
            ' received along with it.
            If InStr(1, mstatic_pstrData, "iiAWI", vbTextCompare) Then
                RaiseEvent peRespuesta(eTipoRespuesta.eeStatusCommand, "UHF MODULE")
                mstatic_pstrData = ""
                Exit Do
            End If
            lng170000 = InStr(1, mstatic_pstrData, lfConvertirHexATxt("170000")) 'Firmware
            lng162000 = InStr(1, mstatic_pstrData, lfConvertirHexATxt("162000")) 'Lectura simple
            lng122000 = InStr(1, mstatic_pstrData, lfConvertirHexATxt("122000")) 'Lectura simple TTS
            lng12201E = InStr(1, mstatic_pstrData, lfConvertirHexATxt("12201E")) 'Lectura multiple
            lng16201E = InStr(1, mstatic_pstrData, lfConvertirHexATxt("16201E")) 'Lectura multiple tts
            lng0D110E = InStr(1, mstatic_pstrData, lfConvertirHexATxt("0D110E")) 'kill
            lng06FF03 = InStr(1, mstatic_pstrData, lfConvertirHexATxt("06FF03")) 'lfReadblockData
            ' The 200D and 201D markers sit one byte after the frame start, so one is subtracted
            ' to point at the length byte. When the marker is absent InStr gives 0, and the
            ' resulting -1 fails the > 0 test below.
            lng200D = InStr(1, mstatic_pstrData, lfConvertirHexATxt("200D")) - 1 'lfReadblockData
            lng06FF06 = InStr(1, mstatic_pstrData, lfConvertirHexATxt("06FF06")) 'Write User Data
            lng06FF0F = InStr(1, mstatic_pstrData, lfConvertirHexATxt("06FF0F")) 'Write Memory
            lng06FF5F = InStr(1, mstatic_pstrData, lfConvertirHexATxt("06FF5F")) 'Lock Memory
            lng06FF35 = InStr(1, mstatic_pstrData, lfConvertirHexATxt("06FF35")) 'Unlock Memory
            lng06FF25 = InStr(1, mstatic_pstrData, lfConvertirHexATxt("06FF25")) 'Unlock Memory
            lng201D = InStr(1, mstatic_pstrData, lfConvertirHexATxt("201D")) - 1 'Read Memory
            ' Each of these four markers has an alternate form, which is searched only when the
            ' primary marker appears nowhere in the buffer.
            If lng162000 = 0 Then
                lng162000 = InStr(1, mstatic_pstrData, lfConvertirHexATxt("152000"))
            End If
            If lng122000 = 0 Then
                lng122000 = InStr(1, mstatic_pstrData, lfConvertirHexATxt("112000"))
            End If
            If lng12201E = 0 Then
                lng12201E = InStr(1, mstatic_pstrData, lfConvertirHexATxt("11201E"))
            End If
            If lng16201E = 0 Then
                lng16201E = InStr(1, mstatic_pstrData, lfConvertirHexATxt("15201E"))
            End If
            ' Branches are tried in this order, so when several markers are present the earlier
            ' test in the chain wins wherever the markers sit in the buffer. After each frame is
            ' handled the loop rescans from the top.
            If lng170000 > 0 Then 'Firmware
                If InStr(1, lfConvertirTxtAHex(mstatic_pstrData), "170000", vbTextCompare) > 0 Then
                    lng170000 = InStr(1, mstatic_pstrData, lfConvertirHexATxt("170000"), vbTextCompare)
                    pstrDato = mstatic_pstrData
                    ' The firmware reply length is fixed at 17 hex (23 bytes) instead of being
                    ' read from the frame. On a CRC failure the sub returns while the frame is
                    ' incomplete; otherwise one character is dropped from the front of the buffer
                    ' and the buffer is scanned again.
                    strCadena = Mid(mstatic_pstrData, lng170000, CInt("&H17"))
                    If CRC_16(lfConvertirTxtAHex(strCadena)) <> "FFFF" Then
                        If Len(strCadena) < CInt("&H17") Then Exit Sub
                        mstatic_pstrData = Mid(mstatic_pstrData, 2)
                        Continue Do
                    End If
                    ' A good frame loses three leading characters and the two CRC characters, so
                    ' 18 of its 23 characters are reported. The whole buffer is then cleared,
                    ' which drops anything received after the frame.
                    strCadena = Strings.Right(strCadena, Len(strCadena) - 3)
                    strCadena = Strings.Left(strCadena, Len(strCadena) - 2)
                    RaiseEvent peRespuesta(eTipoRespuesta.eeFirmware, strCadena)
                    mstatic_pstrData = ""
                End If
            ElseIf lng162000 > 0 Then 'Lectura simple
                GoTo prVerificacion_162000
            ElseIf lng122000 > 0 Then 'Lectura simple
                GoTo prVerificacion_122000
            ElseIf lng16201E > 0 And lng12201E > 0 Then    'Lectura multiple
                ' When both multi-read markers are present, the one found earlier in the buffer is
                ' parsed first.
                If lng12201E > lng16201E Then
                    GoTo prVerificacion_16201E
                Else
                    GoTo prVerificacion_12201E
                End If
            ElseIf lng16201E > 0 Then     'Lectura multiple
                GoTo prVerificacion_16201E
            ElseIf lng12201E > 0 Then     'Lectura multiple
                GoTo prVerificacion_12201E
            ElseIf lng0D110E > 0 Then 'kill
                GoTo prVerificacion_0D110E
            ElseIf lng200D > 0 Then 'lfReadblockData
                GoTo prVerificacion_200D
            ElseIf lng06FF06 > 0 Then 'Write User Data
                GoTo prVerificacion_06FF06
            ElseIf lng06FF0F > 0 Then 'Write Memory
                GoTo prVerificacion_06FF0F
            ElseIf lng06FF5F > 0 Then 'Lock Memory
                GoTo prVerificacion_06FF5F
            ElseIf lng06FF35 > 0 Then 'Unlock Memory
                GoTo prUnlockMemory
            ElseIf lng06FF25 > 0 Then 'Unlock Memory
                GoTo prVerificacion_06FF25
            ElseIf lng201D > 0 Then 'Read Memory
                GoTo prVerificacion_201D
            ElseIf lng06FF03 > 0 Then 'lfReadblockData
                GoTo prVerificacion_06FF03
            ElseIf Strings.Right(mstatic_pstrData, 2) = lfConvertirHexATxt("00FF") Then
                RaiseEvent peRespuesta(eTipoRespuesta.eeStatusCommand, Strings.Right(mstatic_pstrData, 2))
                mstatic_pstrData = ""
            ElseIf Strings.Right(mstatic_pstrData, 1) = lfConvertirHexATxt("00") Or Strings.Right(mstatic_pstrData, 1) = lfConvertirHexATxt("FF") Then
                RaiseEvent peRespuesta(eTipoRespuesta.eeStatusCommand, Strings.Right(mstatic_pstrData, 1))
            End If
            ' Reached after the firmware branch or when no frame marker matched. Each label below
            ' instead jumps back to the top of the loop.
            Exit Do


' Single read frame: the byte at the marker gives the frame size, so 16 hex gives 22 characters.
' After a good CRC, everything up to the frame end leaves the buffer, five header characters are
' skipped and 12 characters are reported as eeLectura.
prVerificacion_162000:
            lng162000 = InStr(1, mstatic_pstrData, lfConvertirHexATxt("162000"))
            If lng162000 = 0 Then
                lng162000 = InStr(1, mstatic_pstrData, lfConvertirHexATxt("152000"))
            End If
            strCadena = Mid(mstatic_pstrData, lng162000, Convert.ToInt32(CDec("&H" & lfConvertirTxtAHex(Mid(mstatic_pstrData, lng162000, 1)))))
            If CRC_16(lfConvertirTxtAHex(strCadena)) <> "FFFF" Then
                ' Mid stops at the end of the buffer, so a frame shorter than its length byte
                ' means more data is still coming; the call returns and the buffer waits. A
                ' declared length of 0 gives an empty string whose CRC is 0000, so the code falls
                ' through to dropping one character.
                If Len(strCadena) < CDec("&H" & lfConvertirTxtAHex(Mid(mstatic_pstrData, lng162000, 1))) Then Exit Sub
                mstatic_pstrData = Mid(mstatic_pstrData, 2)
                Continue Do
            End If
            ' Right keeps only the characters after position lng162000 - 1 + frame length. With
            ' the frame at position 3 and 22 characters long, the first 24 characters go,
            ' including any junk before the frame.
            mstatic_pstrData = Strings.Right(mstatic_pstrData, Len(mstatic_pstrData) - (lng162000 - 1 + Len(strCadena)))
            strCadena = Strings.Right(strCadena, Len(strCadena) - 5)
            strCadena = Strings.Left(strCadena, 12)
            RaiseEvent peRespuesta(eTipoRespuesta.eeLectura, strCadena)
            Continue Do


' Same steps as the single read, but the payload is eight characters after the five-character
' header.
prVerificacion_122000:
            lng122000 = InStr(1, mstatic_pstrData, lfConvertirHexATxt("122000"))
            If lng122000 = 0 Then
                lng122000 = InStr(1, mstatic_pstrData, lfConvertirHexATxt("112000"))
            End If
            strCadena = Mid(mstatic_pstrData, lng122000, Convert.ToInt32(CDec("&H" & lfConvertirTxtAHex(Mid(mstatic_pstrData, lng122000, 1)))))
            If CRC_16(lfConvertirTxtAHex(strCadena)) <> "FFFF" Then
                If Len(strCadena) < CDec("&H" & lfConvertirTxtAHex(Mid(mstatic_pstrData, lng122000, 1))) Then Exit Sub
                mstatic_pstrData = Mid(mstatic_pstrData, 2)
                Continue Do
            End If
            mstatic_pstrData = Strings.Right(mstatic_pstrData, Len(mstatic_pstrData) - (lng122000 - 1 + Len(strCadena)))
            strCadena = Strings.Right(strCadena, Len(strCadena) - 5)
            strCadena = Strings.Left(strCadena, 8)
            RaiseEvent peRespuesta(eTipoRespuesta.eeLectura, strCadena)
            Continue Do
' Multi-read frames follow the same pattern. 12201E and its 11201E form report eight characters,
' 16201E and 15201E report twelve, and all of them are reported as eeLectura.
prVerificacion_12201E:
            lng12201E = InStr(1, mstatic_pstrData, lfConvertirHexATxt("12201E"))
            If lng12201E = 0 Then
                lng12201E = InStr(1, mstatic_pstrData, lfConvertirHexATxt("11201E"))
            End If
            strCadena = Mid(mstatic_pstrData, lng12201E, Convert.ToInt32(CDec("&H" & lfConvertirTxtAHex(Mid(mstatic_pstrData, lng12201E, 1)))))
            If CRC_16(lfConvertirTxtAHex(strCadena)) <> "FFFF" Then
                If Len(strCadena) < CDec("&H" & lfConvertirTxtAHex(Mid(mstatic_pstrData, lng12201E, 1))) Then Exit Sub
                mstatic_pstrData = Mid(mstatic_pstrData, 2)
                Continue Do
            End If
            mstatic_pstrData = Strings.Right(mstatic_pstrData, Len(mstatic_pstrData) - (lng12201E - 1 + Len(strCadena)))
            strCadena = Strings.Right(strCadena, Len(strCadena) - 5)
            strCadena = Strings.Left(strCadena, 8)
            RaiseEvent peRespuesta(eTipoRespuesta.eeLectura, strCadena)
            Continue Do
prVerificacion_16201E:
            lng16201E = InStr(1, mstatic_pstrData, lfConvertirHexATxt("16201E"))
            If lng16201E = 0 Then
                lng16201E = InStr(1, mstatic_pstrData, lfConvertirHexATxt("15201E"))
            End If
            strCadena = Mid(mstatic_pstrData, lng16201E, Convert.ToInt32(CDec("&H" & lfConvertirTxtAHex(Mid(mstatic_pstrData, lng16201E, 1)))))
            If CRC_16(lfConvertirTxtAHex(strCadena)) <> "FFFF" Then
                If Len(strCadena) < CDec("&H" & lfConvertirTxtAHex(Mid(mstatic_pstrData, lng16201E, 1))) Then Exit Sub
                mstatic_pstrData = Mid(mstatic_pstrData, 2)
                Continue Do
            End If
            mstatic_pstrData = Strings.Right(mstatic_pstrData, Len(mstatic_pstrData) - (lng16201E - 1 + Len(strCadena)))
            strCadena = Strings.Right(strCadena, Len(strCadena) - 5)
            strCadena = Strings.Left(strCadena, 12)
            RaiseEvent peRespuesta(eTipoRespuesta.eeLectura, strCadena)
            Continue Do
' Kill frames skip a three-character header and report eight characters as eeLectura.
prVerificacion_0D110E:
            lng0D110E = InStr(1, mstatic_pstrData, lfConvertirHexATxt("0D110E"))
            If lng0D110E = 0 Then
                lng0D110E = InStr(1, mstatic_pstrData, lfConvertirHexATxt("0D110E"))
            End If
            strCadena = Mid(mstatic_pstrData, lng0D110E, Convert.ToInt32(CDec("&H" & lfConvertirTxtAHex(Mid(mstatic_pstrData, lng0D110E, 1)))))
            If CRC_16(lfConvertirTxtAHex(strCadena)) <> "FFFF" Then
                If Len(strCadena) < CDec("&H" & lfConvertirTxtAHex(Mid(mstatic_pstrData, lng0D110E, 1))) Then Exit Sub
                mstatic_pstrData = Mid(mstatic_pstrData, 2)
                Continue Do
            End If
            mstatic_pstrData = Strings.Right(mstatic_pstrData, Len(mstatic_pstrData) - (lng0D110E - 1 + Len(strCadena)))
            strCadena = Strings.Right(strCadena, Len(strCadena) - 3)
            strCadena = Strings.Left(strCadena, 8)
            RaiseEvent peRespuesta(eTipoRespuesta.eeLectura, strCadena)
            Continue Do

' intLen already points at the length byte before 200D. The whole checked frame goes to ShiftData,
' which rebuilds its data shifted by one bit, and the result is reported as eeReadBlockData.
prVerificacion_200D:
            intLen = lng200D
            strCadena = Mid(mstatic_pstrData, intLen, Convert.ToInt32(CDec("&H" & lfConvertirTxtAHex(Mid(mstatic_pstrData, intLen, 1)))))
            If CRC_16(lfConvertirTxtAHex(strCadena)) <> "FFFF" Then
                If Len(strCadena) < CDec("&H" & lfConvertirTxtAHex(Mid(mstatic_pstrData, intLen, 1))) Then Exit Sub
                mstatic_pstrData = Mid(mstatic_pstrData, 2)
                Continue Do
            End If
            mstatic_pstrData = Strings.Right(mstatic_pstrData, Len(mstatic_pstrData) - (intLen - 1 + Len(strCadena)))
            pstrValor = ShiftData(strCadena)
            RaiseEvent peRespuesta(eTipoRespuesta.eeReadBlockData, pstrValor)
            Continue Do

' The write, lock and unlock confirmations below share one shape. After the CRC check, the three
' header characters and the two CRC characters are stripped and the rest is reported.
prVerificacion_06FF06:
            intLen = lng06FF06
            strCadena = Mid(mstatic_pstrData, intLen, Convert.ToInt32(CDec("&H" & lfConvertirTxtAHex(Mid(mstatic_pstrData, intLen, 1)))))
            If CRC_16(lfConvertirTxtAHex(strCadena)) <> "FFFF" Then
                If Len(strCadena) < CDec("&H" & lfConvertirTxtAHex(Mid(mstatic_pstrData, intLen, 1))) Then Exit Sub
                mstatic_pstrData = Mid(mstatic_pstrData, 2)
                Continue Do
            End If
            mstatic_pstrData = Strings.Right(mstatic_pstrData, Len(mstatic_pstrData) - (intLen - 1 + Len(strCadena)))
            strCadena = strCadena
            strCadena = Strings.Right(strCadena, Len(strCadena) - 3)
            strCadena = Strings.Left(strCadena, Len(strCadena) - 2)
            RaiseEvent peRespuesta(eTipoRespuesta.eeWriteUserData, strCadena)
            Continue Do
prVerificacion_06FF0F:
            intLen = lng06FF0F
            strCadena = Mid(mstatic_pstrData, intLen, Convert.ToInt32(CDec("&H" & lfConvertirTxtAHex(Mid(mstatic_pstrData, intLen, 1)))))
            If CRC_16(lfConvertirTxtAHex(strCadena)) <> "FFFF" Then
                If Len(strCadena) < CDec("&H" & lfConvertirTxtAHex(Mid(mstatic_pstrData, intLen, 1))) Then Exit Sub
                mstatic_pstrData = Mid(mstatic_pstrData, 2)
                Continue Do
            End If
            mstatic_pstrData = Strings.Right(mstatic_pstrData, Len(mstatic_pstrData) - (intLen - 1 + Len(strCadena)))
            strCadena = strCadena
            strCadena = Strings.Right(strCadena, Len(strCadena) - 3)
            strCadena = Strings.Left(strCadena, Len(strCadena) - 2)
            RaiseEvent peRespuesta(eTipoRespuesta.eeWriteMemory, strCadena)
            Continue Do
prVerificacion_06FF5F:
            intLen = lng06FF5F
            strCadena = Mid(mstatic_pstrData, intLen, Convert.ToInt32(CDec("&H" & lfConvertirTxtAHex(Mid(mstatic_pstrData, intLen, 1)))))
            If CRC_16(lfConvertirTxtAHex(strCadena)) <> "FFFF" Then
                If Len(strCadena) < CDec("&H" & lfConvertirTxtAHex(Mid(mstatic_pstrData, intLen, 1))) Then Exit Sub
                mstatic_pstrData = Mid(mstatic_pstrData, 2)
                Continue Do
            End If
            mstatic_pstrData = Strings.Right(mstatic_pstrData, Len(mstatic_pstrData) - (intLen - 1 + Len(strCadena)))
            strCadena = strCadena
            strCadena = Strings.Right(strCadena, Len(strCadena) - 3)
            strCadena = Strings.Left(strCadena, Len(strCadena) - 2)
            RaiseEvent peRespuesta(eTipoRespuesta.eeLockMemory, strCadena)
            Continue Do

prUnlockMemory:
            intLen = lng06FF35
            strCadena = Mid(mstatic_pstrData, intLen, Convert.ToInt32(CDec("&H" & lfConvertirTxtAHex(Mid(mstatic_pstrData, intLen, 1)))))
            If CRC_16(lfConvertirTxtAHex(strCadena)) <> "FFFF" Then
                If Len(strCadena) < CDec("&H" & lfConvertirTxtAHex(Mid(mstatic_pstrData, intLen, 1))) Then Exit Sub
                mstatic_pstrData = Mid(mstatic_pstrData, 2)
                Continue Do
            End If
            mstatic_pstrData = Strings.Right(mstatic_pstrData, Len(mstatic_pstrData) - (intLen - 1 + Len(strCadena)))
            strCadena = strCadena
            strCadena = Strings.Right(strCadena, Len(strCadena) - 3)
            strCadena = Strings.Left(strCadena, Len(strCadena) - 2)
            RaiseEvent peRespuesta(eTipoRespuesta.eeUnlockMemory, strCadena)
            Continue Do

' 06FF25 frames are reported as eeLockMemory, the same kind as 06FF5F.
prVerificacion_06FF25:
            intLen = lng06FF25
            strCadena = Mid(mstatic_pstrData, intLen, Convert.ToInt32(CDec("&H" & lfConvertirTxtAHex(Mid(mstatic_pstrData, intLen, 1)))))
            If CRC_16(lfConvertirTxtAHex(strCadena)) <> "FFFF" Then
                If Len(strCadena) < CDec("&H" & lfConvertirTxtAHex(Mid(mstatic_pstrData, intLen, 1))) Then Exit Sub
                mstatic_pstrData = Mid(mstatic_pstrData, 2)
                Continue Do
            End If
            mstatic_pstrData = Strings.Right(mstatic_pstrData, Len(mstatic_pstrData) - (intLen - 1 + Len(strCadena)))
            strCadena = strCadena
            strCadena = Strings.Right(strCadena, Len(strCadena) - 3)
            strCadena = Strings.Left(strCadena, Len(strCadena) - 2)
            RaiseEvent peRespuesta(eTipoRespuesta.eeLockMemory, strCadena)
            Continue Do
' As with 200D, intLen points one byte before 201D, and ShiftData rebuilds the data that is
' reported as eeReadMemory.
prVerificacion_201D:
            intLen = lng201D
            strCadena = Mid(mstatic_pstrData, intLen, Convert.ToInt32(CDec("&H" & lfConvertirTxtAHex(Mid(mstatic_pstrData, intLen, 1)))))
            If CRC_16(lfConvertirTxtAHex(strCadena)) <> "FFFF" Then
                If Len(strCadena) < CDec("&H" & lfConvertirTxtAHex(Mid(mstatic_pstrData, intLen, 1))) Then Exit Sub
                mstatic_pstrData = Mid(mstatic_pstrData, 2)
                Continue Do
            End If
            mstatic_pstrData = Strings.Right(mstatic_pstrData, Len(mstatic_pstrData) - (intLen - 1 + Len(strCadena)))
            pstrValor = ShiftData(strCadena)
            RaiseEvent peRespuesta(eTipoRespuesta.eeReadMemory, pstrValor)
            Continue Do

' Reported as eeWriteUserData. This is the last label, so falling through to Loop rescans the
' buffer just as Continue Do would.
prVerificacion_06FF03:
            intLen = lng06FF03
            strCadena = Mid(mstatic_pstrData, intLen, Convert.ToInt32(CDec("&H" & lfConvertirTxtAHex(Mid(mstatic_pstrData, intLen, 1)))))
            If CRC_16(lfConvertirTxtAHex(strCadena)) <> "FFFF" Then
                If Len(strCadena) < CDec("&H" & lfConvertirTxtAHex(Mid(mstatic_pstrData, intLen, 1))) Then Exit Sub
                mstatic_pstrData = Mid(mstatic_pstrData, 2)
                Continue Do
            End If
            mstatic_pstrData = Strings.Right(mstatic_pstrData, Len(mstatic_pstrData) - (intLen - 1 + Len(strCadena)))
            strCadena = strCadena
            strCadena = Strings.Right(strCadena, Len(strCadena) - 3)
            strCadena = Strings.Left(strCadena, Len(strCadena) - 2)
            RaiseEvent peRespuesta(eTipoRespuesta.eeWriteUserData, strCadena)
        Loop
    End Sub

    ''' <summary>
    ''' Shifts a byte left and keeps it within 0 to 255 by subtracting 256 once; for one bit, C5
    ''' becomes 394 - 256 = 138, or 8A. ShiftData always passes a shift of one bit.
    ''' </summary>
    Public Function LShift(ByVal iVariable As Byte, ByVal iNumbits As Integer) As Integer
        LShift = iVariable * 2 ^ iNumbits
        If LShift > &HFF Then LShift = LShift - &HFF - 1
    End Function
    ''' <summary>
    ''' Integer division by 2 to the power iNumbits, so 144 shifted by 4 gives 9.
    ''' </summary>
    Public Function RShift(ByVal iVariable As Integer, ByVal iNumbits As Integer) As Integer
        RShift = iVariable \ 2 ^ iNumbits
    End Function
    ''' <summary>
    ''' Rebuilds reply data that was sent with a one-bit offset. Starting at the fourth byte, each
    ''' output byte is the frame byte shifted left one bit, with the top bit of the next byte
    ''' carried into bit 0. The frame's first byte sets the count: a length L yields L - 4 shifted
    ''' bytes, and the last two are dropped, so L = 10 returns 4 characters.
    ''' </summary>
    Public Function ShiftData(ByVal pstrByte As String) As String
        Dim abytString() As Byte
        Dim abytData() As Byte
        Dim i As Integer
        Dim strValor As String
        Dim bytLength As Integer
        If pstrByte = "" Then
            ShiftData = ""
            Exit Function
        End If

        ReDim abytString(Len(pstrByte) - 1)
        For i = 0 To Len(pstrByte) - 1
            abytString(i) = Asc(Mid$(pstrByte, i + 1, 1))
        Next i
        bytLength = abytString(0)
        If bytLength = 0 Then
            ShiftData = ""
            Exit Function
        End If

        ReDim abytData(bytLength - 5)
        For i = 0 To UBound(abytData)
            abytData(i) = abytString(i + 3)
            abytData(i) = LShift(abytString(i + 3), 1)
            ' Adding 1 sets bit 0, because a one-bit LShift always leaves that bit clear.
            If abytString(i + 4) >= &H80 Then abytData(i) = abytData(i) + 1
        Next i
        strValor = ""
        For i = 0 To UBound(abytData) - 2
            strValor = strValor & Chr(abytData(i))
        Next
        ShiftData = strValor
    End Function
 
    Private Sub UserControl_Terminate()
        
    End Sub

    ''' <summary>
    ''' Sends 06200D followed by a bank code and its CRC; a bank outside 0 to 3 keeps the previous
    ''' strBankID. The bank number is also stored in mvarRBDMemoryBankID, which RBDMemoryBankID
    ''' returns.
    ''' </summary>
    Public Sub pfReadBlockData(ByVal pMemoryBankID As Integer)
        On Error Resume Next

        Dim pintMemoryBank As String
        Dim strCrc16 As String
        Dim strComando As String
        Dim strComandoAscii As String
        Select Case pMemoryBankID
            Case 0
                strBankID = "00"
            Case 1
                strBankID = "01"
            Case 2
                strBankID = "02"
            Case 3
                strBankID = "03"
        End Select

        mvarRBDMemoryBankID = pMemoryBankID
        RBDMemoryBankID(pMemoryBankID)
        strCrc16 = CRC_16("06200D" & strBankID)
        strComando = "06200D" & strBankID & strCrc16
        strComandoAscii = lfConvertirHexATxt(strComando)
        lfEnviarComando(strComandoAscii)
        mvarDescError = ""
        If Err.Number <> 0 Then mvarDescError = Err.Number & " - " & Err.Description
    End Sub


    ''' <summary>
    ''' Word address and word count are each sent as one byte through Chr and gfASCII2Hex, so each
    ''' covers 0 to 255. Address 2 and count 6 add "0206" after the bank code.
    ''' </summary>
    Public Sub pfReadMemory(ByVal pMemoryBankID As Integer, _
                            ByVal pWordAddress As Integer, _
                            ByVal pWordCount As Integer)
        On Error Resume Next

        Dim strId As String
        Dim pintMemoryBank As String
        Dim pintWordAddress As String
        Dim pintWordCount As String
        Dim strCrc16 As String
        Dim strComando As String
        Dim strComandoAscii As String
        Select Case pMemoryBankID
            Case 0
                strBankID = "00"
            Case 1
                strBankID = "01"
            Case 2
                strBankID = "02"
            Case 3
                strBankID = "03"
        End Select

        mvarRBDMemoryBankID = pMemoryBankID
        RBDMemoryBankID(pMemoryBankID)
        pintWordAddress = gfASCII2Hex(Chr(pWordAddress), "")
        pintWordCount = gfASCII2Hex(Chr(pWordCount), "")
        strCrc16 = CRC_16("08201D" & strBankID & pintWordAddress & pintWordCount)
        strComando = "08201D" & strBankID & pintWordAddress & pintWordCount & strCrc16
        strComandoAscii = lfConvertirHexATxt(strComando)
        lfEnviarComando(strComandoAscii)

        mvarDescError = ""
        If Err.Number <> 0 Then mvarDescError = Err.Number & " - " & Err.Description
    End Sub

    ''' <summary>
    ''' Pads the text with NUL characters up to 12. The loop adds at most one per pass and stops
    ''' adding once the length reaches 12, so "ABC" gains nine NULs and longer text is sent as it
    ''' is. A 12-character input gives 3 + 12 + 1 body bytes plus 2 CRC bytes.
    ''' </summary>
    Public Sub pfWriteUserData(ByVal pstrUserData As String)
        On Error Resume Next

        Dim strCrc16 As String
        Dim strComando As String
        Dim strComandoAscii As String
        Dim pstrData As String
        Dim i As Integer
        ' Empty input sends nothing and leaves mvarDescError untouched.
        If pstrUserData = "" Then Exit Sub

        For i = 0 To 12
            If pstrUserData.Length < 12 Then
                pstrUserData = (pstrUserData & Chr(0))
            End If
        Next
        pstrData = lfConvertirTxtAHex(pstrUserData)
        strCrc16 = CRC_16("122003" & pstrData & "00")
        strComando = "122003" & pstrData & "00" & strCrc16
        strComandoAscii = lfConvertirHexATxt(strComando)
        lfEnviarComando(strComandoAscii)
        mvarDescError = ""
        If Err.Number <> 0 Then mvarDescError = Err.Number & " - " & Err.Description
    End Sub

    ''' <summary>
    ''' Builds a variable-length write. Text of odd length gets a NUL so it fills whole 16-bit
    ''' words, the word count is half the character count, and the word address is always 00.
    ''' </summary>
    Public Sub pfWriteMemory(ByVal pMemoryBankID As Integer, ByVal pstrUserData As String)
        On Error Resume Next

        If pstrUserData = "" Then Exit Sub
        Dim strCrc16 As String
        Dim strComando As String
        Dim strComandoAscii As String
        Dim pstrData As String
        Dim strLongitudAscii As String
        Dim strManufacturer As String
        Dim strWordAddress As String
        Dim strWordCount As String
        Dim strDataLength As String
        Dim strData As String
        Dim strPassWord As String
        Dim strBuild As String
        Select Case pMemoryBankID
            Case 0
                strBankID = "00"
            Case 1
                strBankID = "01"
            Case 2
                strBankID = "02"
            Case 3
                strBankID = "03"
        End Select
        mvarRBDMemoryBankID = pMemoryBankID
        RBDMemoryBankID(pMemoryBankID)
        If Len(pstrUserData) Mod 2 <> 0 Then pstrUserData = pstrUserData + Chr(0)

        strLongitudAscii = "00"
        strManufacturer = "205F"
        strBankID = strBankID
        strWordAddress = "00"
        strWordCount = lfConvertirTxtAHex(Chr(Len(pstrUserData) / 2))
        strData = lfConvertirTxtAHex(pstrUserData)
        strPassWord = "00"
        strBuild = "0000"
        ' strCrc16 briefly holds every field only to measure the frame. strBuild's two bytes are
        ' counted but never sent, and the CRC appended later adds two bytes, so the length byte
        ' equals the size of the frame that is sent. For "ABCD" this gives 1 + 2 + 1 + 1 + 1 + 4 +
        ' 1 + 2 = 13, so the length byte is 0D.
        strCrc16 = strLongitudAscii & strManufacturer & strBankID & strWordAddress & strWordCount & strData & strPassWord & strBuild
        strLongitudAscii = lfConvertirTxtAHex(Chr(Len(strCrc16) / 2))
        ' strBuild is left out here; the CRC covers everything from the length byte through the
        ' password.
        strComando = strLongitudAscii & strManufacturer & strBankID & strWordAddress & strWordCount & strData & strPassWord
        strCrc16 = CRC_16(strComando)
        strComando = strComando & strCrc16
        strComandoAscii = lfConvertirHexATxt(strComando)
        lfEnviarComando(strComandoAscii)
        mvarDescError = ""
        If Err.Number <> 0 Then mvarDescError = Err.Number & " - " & Err.Description
    End Sub

    ''' <summary>
    ''' Sends the raw character string on the transport chosen by mvarbolSerial. On the serial port
    ''' each character becomes a byte through the Encoding set in pfConectar.
    ''' </summary>
    Private Sub lfEnviarComando(ByVal pstrComando As String)
        On Error Resume Next

        If mvarbolSerial Then Sport2.Write(pstrComando) Else Winsock1.SendData(pstrComando)
        mvarDescError = ""
        If Err.Number <> 0 Then mvarDescError = Err.Number & " - " & Err.Description
    End Sub

    ''' <summary>
    ''' Sends fixed ASCII text with no hex conversion and no CRC.
    ''' </summary>
    Public Sub pfRelevador(ByVal pbolActivar As Boolean)
        On Error Resume Next

        If pbolActivar Then _
            lfEnviarComando("#QA#") _
        Else _
            lfEnviarComando("#WC#")
        mvarDescError = ""
        If Err.Number <> 0 Then mvarDescError = Err.Number & " - " & Err.Description
    End Sub

    Public Function pfStatus() As Integer

    End Function
    
    Public Sub pfPort()
        MsgBox("estado de la señan de interrupcion--" & CStr(Sport2.BreakState))
        MsgBox("esta abierto--" & CStr(Sport2.IsOpen))
    End Sub

    Public Function gfASCII2Hex(ByVal pstrASCII As String, Optional ByVal pCharSep As String = "") As String
        'Descripción: Convierte caracter ASCII a valor hexadecimal
        '               con el caracter de separación deseado
        '               Ej. gfASCII2Hex("+")="2B"
        '                   gfASCII2Hex("+","")= "2B"
        'Parámetros:        pstrASCII -> Caracter en formato ASCII de 0x00 a 0xFF
        '                   pCharSep -> Caracter de separación (coma,punto,etc.)
        Dim mstrHex As String
        Dim mstrChar As String
        Dim mintCounter As Integer
        Dim strChar As String
        Dim strHex As String
        mstrHex = ""
        For mintCounter = 0 To Len(pstrASCII) - 1
            strChar = Mid(pstrASCII, mintCounter + 1, 1)
            ' Prefixing a 0 and keeping the last two digits pads single digits, so Chr(5) gives
            ' "05".
            strHex = "0" & Hex(Asc(strChar))
            strHex = Strings.Right(strHex, 2) & pCharSep
            mstrHex = mstrHex & strHex
        Next
        gfASCII2Hex = mstrHex
    End Function


    ''' <summary>
    ''' SerialPort raises DataReceived on a secondary thread, so parsing and the lfTagReadCom
    ''' handlers run off the UI thread. Exceptions from reading or parsing are discarded here.
    ''' </summary>
    Private Sub sPort2_DataReceived(sender As Object, e As SerialDataReceivedEventArgs) Handles Sport2.DataReceived
        Try
            Dim data As String = Sport2.ReadExisting()
            lfObtenerTagsCom(data)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Serial-only sender. Spaces are removed, a CRC is appended unless the command is exactly
    ''' "00", and the hex is written as bytes through gfHex2ByteArray without going through
    ''' Encoding; "05 20 00" becomes 052000 followed by its CRC. A closed port throws instead of
    ''' setting mvarDescError.
    ''' </summary>
    Public Sub lfEnviarComandoCom(ByVal psCmd As String)
        MsgBox("enviar comando------" & psCmd)
        If Not Sport2.IsOpen Then Throw New Exception("Puerto Cerrado")
        Try
            Dim lsCadena As String = psCmd
            lsCadena = Replace(lsCadena, " ", "")
            Dim lsCmdCRC As String
            If lsCadena = "00" Then lsCmdCRC = lsCadena Else lsCmdCRC = lsCadena & CRC_16(lsCadena)
            Dim msg As Byte() = gfHex2ByteArray(lsCmdCRC)
            sPort2.Write(msg, 0, msg.Length)
        Catch ex As Exception
            ' The exception goes back to the caller. Callers such as pfSingleRead run under On
            ' Error Resume Next and turn it into mvarDescError.
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Serial-side parser with its own static buffer, kept apart from the one in plExtraerTags. The
    ''' first buffered byte is read as the frame length. A full frame whose CRC check gives FFFF is
    ''' dispatched on its second and third bytes, and the parsed frame is removed before the next
    ''' pass. Anything unrecognised, or any frame failing the CRC, costs one leading character.
    ''' </summary>
    Public Sub lfObtenerTagsCom(ByVal psCadena As String)
        System.Diagnostics.Debug.WriteLine("if obtener tags-------" & psCadena)
        On Error Resume Next
        Dim pstrData As String
        Dim i As Integer
        Dim Bytes As Integer
        Static mstatic_pstrData As String
        pstrData = psCadena
        mstatic_pstrData = mstatic_pstrData & pstrData
        If pstrData = "" Then
            Exit Sub
        End If
        Do

            If Len(mstatic_pstrData) = 0 Then Exit Sub
            ' DoEvents is called on every pass and after most raised events, so queued window
            ' messages are processed while parsing goes on.
            System.Windows.Forms.Application.DoEvents()
            ' The greeting check here uses iiAWID, one character longer than the text the TCP
            ' parser looks for.
            If InStr(1, mstatic_pstrData, "iiAWID", vbTextCompare) Then
                RaiseEvent lfTagReadCom(eTipoRespuesta.eeStatusCommand, "UHF MODULE", 0)
                mstatic_pstrData = ""
                Exit Do
            Else
                Dim strByte As String
                strByte = mdlFunciones.gfASCII2Hex(Mid(mstatic_pstrData, 1, 1), "")
                Bytes = Convert.ToInt32(CDec("&H" & strByte))
                ' A leading 00 or FF byte is reported as a status and is then dropped by the
                ' shared step at pasPrueba.
                If strByte = "00" Or strByte = "FF" Then
                    RaiseEvent lfTagReadCom(eTipoRespuesta.eeStatusCommand, gfHex2ASCII(strByte), 0)
                ElseIf Len(mstatic_pstrData) >= Bytes Then
                    pstrData = Mid(mstatic_pstrData, 1, Bytes)
                    Dim strAux As String
                    Dim intLongitudBuscada As Integer
                    If CRC_16(mdlFunciones.gfASCII2Hex(pstrData, "")) <> "FFFF" Then GoTo pasPrueba
                    ' Second and third bytes 0000: the frame is removed, and three header
                    ' characters and four trailing characters are cut, so a 23-byte frame yields
                    ' 16 characters for eeFirmware.
                    If Mid(pstrData, 2, 2) = gfHex2ASCII("0000") Then
                        mstatic_pstrData = Mid(mstatic_pstrData, Bytes + 1)
                        pstrData = Strings.Right(pstrData, Len(pstrData) - 3)
                        intLongitudBuscada = Bytes - 3
                        intLongitudBuscada = intLongitudBuscada - 4
                        strAux = Mid(pstrData, intLongitudBuscada + 1)
                        pstrData = Strings.Left(pstrData, intLongitudBuscada)
                        RaiseEvent lfTagReadCom(eTipoRespuesta.eeFirmware, pstrData, 0)
                        System.Windows.Forms.Application.DoEvents()
                        Continue Do

                    ElseIf Mid(pstrData, 2, 2) = gfHex2ASCII("2000") Then
                        mstatic_pstrData = Mid(mstatic_pstrData, Bytes + 1)
                        pstrData = Strings.Right(pstrData, Len(pstrData) - 5)
                        intLongitudBuscada = Bytes - 5
                        intLongitudBuscada = intLongitudBuscada - 4
                        If intLongitudBuscada Mod 2 = 1 Then intLongitudBuscada = intLongitudBuscada - 1
                        strAux = Mid(pstrData, intLongitudBuscada + 1)
                        Dim bytAntena As Integer
                        bytAntena = 1
                        If Len(strAux) = 5 Then bytAntena = mdlFunciones.gfASCII2Hex(Mid(strAux, 3, 1), "")
                        pstrData = Strings.Left(pstrData, intLongitudBuscada)
                        RaiseEvent lfTagReadCom(eTipoRespuesta.eeLectura, pstrData, bytAntena)
                        System.Windows.Forms.Application.DoEvents()
                        Continue Do
                    ElseIf Mid(pstrData, 2, 2) = gfHex2ASCII("201E") Then
                        mstatic_pstrData = Mid(mstatic_pstrData, Bytes + 1)
                        pstrData = Strings.Right(pstrData, Len(pstrData) - 5)
                        intLongitudBuscada = Bytes - 5
                        intLongitudBuscada = intLongitudBuscada - 4
                        Dim bytAntena As Integer
                        bytAntena = 1
                        pstrData = Strings.Left(pstrData, intLongitudBuscada)
                        RaiseEvent lfTagReadCom(eTipoRespuesta.eeWrite, pstrData, bytAntena)
                        System.Windows.Forms.Application.DoEvents()
                        Continue Do
                    ElseIf Mid(pstrData, 2, 2) = gfHex2ASCII("FF03") Then
                        mstatic_pstrData = Mid(mstatic_pstrData, Bytes + 1)
                        pstrData = Strings.Right(pstrData, Len(pstrData) - 3)
                        intLongitudBuscada = 1
                        pstrData = Strings.Left(pstrData, intLongitudBuscada)
                        RaiseEvent lfTagReadCom(eTipoRespuesta.eeWrite, pstrData, 0)
                        System.Windows.Forms.Application.DoEvents()
                        Continue Do
                   
                    ElseIf Mid(pstrData, 2, 2) = gfHex2ASCII("200D") Then
                        mstatic_pstrData = Mid(mstatic_pstrData, Bytes + 1)
                        Dim pintValor As String
                        Dim intLongitudBuscada1 As Integer
                        pintValor = ShiftData(pstrData)
                        pintValor = Strings.Left(pintValor, Len(pintValor) - 5)
                        RaiseEvent lfTagReadCom(eTipoRespuesta.eeReadBlockData, pintValor, 0)
                        Exit Do
                    End If
                Else
                    Exit Sub
                End If
            End If
' Reached after a status byte, a CRC failure, or a frame whose second and third bytes match no
' branch. One character is dropped so the next pass tries the following position.
pasPrueba:
            mstatic_pstrData = Strings.Right(mstatic_pstrData, Len(mstatic_pstrData) - 1)
        Loop
    End Sub
    
    ''' <summary>
    ''' GetData fills strData with the pending TCP data. Each non-empty delivery is raised raw as
    ''' eeLog before plExtraerTags parses it.
    ''' </summary>
    Private Sub Winsock1_DataArrival(sender As Object, e As AxMSWinsockLib.DMSWinsockControlEvents_DataArrivalEvent) Handles Winsock1.DataArrival
        Dim strData As String = ""
        On Error Resume Next
        Winsock1.GetData(strData)
        If strData = "" Then Exit Sub
        RaiseEvent peRespuesta(eTipoRespuesta.eeLog, strData)
        plExtraerTags(strData)
    End Sub


    Private Sub Winsock1_ConnectEvent(sender As Object, e As EventArgs) Handles Winsock1.ConnectEvent

    End Sub
End Class
