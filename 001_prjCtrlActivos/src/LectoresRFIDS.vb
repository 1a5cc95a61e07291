' Drives an RFID reader over either a serial port or a network client (`RFID`), and turns what the
' reader sends back into `peRespuesta` events. `pfConectar` must run first. It sets
' `mvarbolSerial`, which makes `lfEnviarComando` write to the port or hand the text to the client.
' It also sets `antenaElegida`, which picks the hex command that `pfLeer`, `pfDetener` and
' `pfDesconectar` send. Incoming data is cut into frames by the serial handler, `plExtraerTags` or
' the two `mdDatos` methods, which keep partial data in buffers between calls. Errors are caught
' by `On Error Resume Next` and kept for `DescError` instead of being thrown.
Imports System.Threading

Public Class LectoresRFIDS
    ''' <summary>
    ''' Raised with the raw hex text from the serial port and with the decoded payloads found by the
    ''' parsers. `ByRef` lets a handler change the string that was passed.
    ''' </summary>
    Public Event peRespuesta(ByRef pstrDato As String)
    ''' <summary>
    ''' Created anew on each serial `pfConectar`; its `DataReceived` is handled by
    ''' `SerialPort2_DataReceived`.
    ''' </summary>
    Public WithEvents SerialPort2 As System.IO.Ports.SerialPort
    Public WithEvents RFID As New prjCtrlActivos.cliente
    ''' <summary>
    ''' Values match the `Antena` argument of `pfConectar` and are compared with `antenaElegida` in
    ''' every `Select Case` below.
    ''' </summary>
    Public Enum Antenas
        Awid = 1
        China = 2
        LectorGrande = 3

    End Enum
    ''' <summary>
    ''' Holds the `Antena` number as text; each `Select Case` compares it with the integer `Antenas`
    ''' members.
    ''' </summary>
    Public antenaElegida As String
    Public Event ConexionTerminada()
    ''' <summary>
    ''' Last error as "number - description"; cleared at the end of each public operation and set
    ''' again only if `Err` is nonzero.
    ''' </summary>
    Private mvarDescError As String
    Private mvarbolSerial As Boolean
    ''' <summary>
    ''' Hex-text buffer shared by `mdDatosLectorGrande` and `mdDatosLectorChina`, so text left by
    ''' one is seen by the next call to either.
    ''' </summary>
    Private cadenota As String = ""
    ''' <summary>
    ''' Frame start marker that `mdDatosLectorGrande` looks for in `cadenota`.
    ''' </summary>
    Private marcaTrama As String = "5507"

    ''' <summary>
    ''' Returns the transport chosen by the last `pfConectar`; `vData` is ignored.
    ''' </summary>
    Public Function bolSerial(Optional ByVal vData As Boolean = False) As Boolean
        bolSerial = mvarbolSerial
    End Function

    ''' <summary>
    ''' Combined getter and setter: an empty argument reads the stored error, anything else stores
    ''' it. Because of this it cannot clear the error, which is why the other methods assign
    ''' `mvarDescError` directly.
    ''' </summary>
    Public Function DescError(Optional ByVal vData As String = "") As String
        If vData = "" Then
            DescError = mvarDescError
        Else
            mvarDescError = vData
            DescError = vData
        End If
    End Function

    Public Function lfConvertirHexATxt(ByVal pstrString As String,
                                       Optional ByVal pbolCortarEnNulo As Boolean = False) As String
        Dim vntTemp As String
        Dim vntResult As String
        Dim vntNum As Integer

        vntResult = ""
        ' Reads two hex digits per step, e.g. "414200" gives "AB" plus `Chr(0)`, or just "AB" when
        ' `pbolCortarEnNulo` stops at the "00" pair.
        For vntNum = 1 To Len(pstrString) Step 2
            If pbolCortarEnNulo Then
                If Mid(pstrString, vntNum, 2) = "00" Then Exit For
            End If
            ' With an odd length, the last step reads a single digit, so "414" ends with `Chr(4)`.
            vntTemp = Chr(Int("&H" & Mid(pstrString, vntNum, 2)))
            vntResult = vntResult & vntTemp
        Next
        lfConvertirHexATxt = vntResult
    End Function

    Public Function lfConvertirTxtAHex(ByVal pstrString As String) As String
        Dim vntTemp As String
        Dim vntResult As String
        Dim vntNum As Integer

        vntResult = ""
        For vntNum = 1 To Len(pstrString)
            ' Each character becomes its code in hex, e.g. "A" plus a line feed gives "41" and
            ' "A". The next line pads the latter to "0A", giving "410A".
            vntTemp = Hex(Asc(Mid(pstrString, vntNum, 1)))
            If Len(vntTemp) = 1 Then vntTemp = "0" & vntTemp
            vntResult = vntResult & vntTemp
        Next
        lfConvertirTxtAHex = vntResult
    End Function

    ''' <summary>
    ''' Splits the text into two-character chunks and parses each as one byte. "0A1" gives bytes 10
    ''' and 1.
    ''' </summary>
    Public Function gfHex2ByteArray(ByVal pstrHexString As String) As Byte()
        '--> sólo valores Hex
        Dim btChars() As Byte
        Dim intIndex As Integer
        Dim strHex As String
        ' Starting with one element means an empty input returns a one-byte array holding 0, not
        ' an empty array.
        ReDim btChars(0)
        intIndex = 0
        strHex = pstrHexString

        Do While strHex <> ""
            ReDim Preserve btChars(intIndex)
            ' Take first two characters to be converted to integer val
            Dim strTemp As String = Left(strHex, 2)
            strHex = Mid(strHex, 3)
            ' A non-hex chunk makes `CInt` throw, and nothing here catches it.
            btChars(intIndex) = CInt("&H" & strTemp)
            intIndex += 1
        Loop

        gfHex2ByteArray = btChars
    End Function

    Public Function gfASCII2Hex(ByVal pstrASCII As String, Optional ByVal pCharSep As String = "") As String
        Dim vntIndex As Integer
        Dim vntAscii As String
        Dim vntTxtHex As String
        Dim vntResultTxt As String

        vntResultTxt = ""
        For vntIndex = 0 To Len(pstrASCII) - 1
            vntAscii = Mid(pstrASCII, vntIndex + 1, 1)
            ' Prefixing "0" and keeping the right two characters pads single digits. The separator
            ' follows every byte, including the last: "AB" with " " gives "41 42 ".
            vntTxtHex = "0" & Hex(Asc(vntAscii))
            vntTxtHex = Right(vntTxtHex, 2) & pCharSep
            vntResultTxt = vntResultTxt & vntTxtHex
        Next
        gfASCII2Hex = vntResultTxt
    End Function

    Public Sub pfConectar(ByVal pbolSerial As Boolean,
                                Optional ByVal pintPuertoCOM As String = "COM1",
                                Optional ByVal pintBaud As Integer = 9600,
                                Optional ByVal pintPuerto As Integer = 10001,
                                Optional ByVal pstrIP As String = "10.1.3.3",
                                Optional Antena As Integer = 3)

        ' Any failure below is skipped and reported only through `DescError` at the end.
        On Error Resume Next
        ' Must be set before `lfEnviarComando` is called further down, since that method reads
        ' this flag to pick the transport.
        mvarbolSerial = pbolSerial
        If (pbolSerial) Then
            ' `DataReceived` is raised on a secondary thread, and `peRespuesta` handlers run on
            ' that thread. This setting turns off the cross-thread check on control access for the
            ' whole application.
            Windows.Forms.Control.CheckForIllegalCrossThreadCalls = False
            SerialPort2 = New System.IO.Ports.SerialPort
            SerialPort2.DtrEnable = True
            ' `Write` encodes the string it is given with this encoding. `lfEnviarComando` relies
            ' on this to send `Chr` values as bytes.
            SerialPort2.Encoding = System.Text.Encoding.Default
            SerialPort2.PortName = pintPuertoCOM
            SerialPort2.BaudRate = pintBaud
            SerialPort2.Open()
        Else
            RFID.IPDelHost = pstrIP
            RFID.PuertoDelHost = pintPuerto
            RFID.Conectar()

            ' In serial mode this is not set, so the `Select Case` blocks in the other commands
            ' see whatever value it held before.
            antenaElegida = Antena
            Select Case antenaElegida
                Case Antenas.Awid
                    RFID.setTipo(1)
                Case Antenas.China

                    'Se supone que deberia tener protocolo= 3  pero falla el descargapuertocom
                Case Antenas.LectorGrande

                    ' Sent during connect, before the caller can issue any other command.
                    lfEnviarComando("5501010320000146FE")

            End Select
        End If
        mvarbolSerial = pbolSerial
        mvarDescError = ""
        ' Only a nonzero `Err` sets the error text. A skipped failure in any earlier step still
        ' leaves it set.
        If Err.Number Then DescError(Err.Number & " - " & Err.Description)
    End Sub

    Public Sub pfDesconectar()
        On Error Resume Next
        ' Serial mode only closes the port; network mode sends any model-specific stop command
        ' before closing the client.
        If (bolSerial()) Then
            Me.SerialPort2.Close()
        Else

            Select Case antenaElegida
                Case Antenas.Awid

                Case Antenas.China

                Case Antenas.LectorGrande
                    ' Sent before `Setcerrar`, while the connection is still open.
                    lfEnviarComando("55030102010112A6")

            End Select

            RFID.Setcerrar(False)
        End If

        mvarDescError = ""
        If Err.Number Then DescError(Err.Number & " - " & Err.Description)
    End Sub


    Public Sub pfLeer()
        On Error Resume Next

        If (bolSerial()) Then
        Else

            ' Each model gets its own read command; in serial mode nothing is sent.
            Select Case antenaElegida

                Case Antenas.Awid
                    Dim crc As String
                    ' The Awid command is built from a fixed body plus the `CRC_16` result as hex
                    ' text, and sent as one string.
                    crc = CRC_16("052000")
                    Dim comando As String
                    comando = "052000" & crc
                    lfEnviarComando(comando)


                Case Antenas.China

                Case Antenas.LectorGrande
                    lfEnviarComando("55070104910001032CA0")
            End Select
        End If
        mvarDescError = ""
        If Err.Number Then DescError(Err.Number & " - " & Err.Description)
    End Sub


    Public Sub pfDetener()
        On Error Resume Next
        If (bolSerial()) Then
        Else

            Select Case antenaElegida
                Case Antenas.Awid
                    lfEnviarComando("00")

                Case Antenas.China


                Case Antenas.LectorGrande
                    lfEnviarComando("550B010320000176F4")


            End Select


        End If
        mvarDescError = ""
        If Err.Number Then DescError(Err.Number & " - " & Err.Description)
    End Sub

    ''' <summary>
    ''' Serial mode converts the hex command into characters (two hex digits per character) before
    ''' writing; network mode passes the hex text unchanged to `RFID.EnviarDatos`.
    ''' </summary>
    Public Sub lfEnviarComando(ByVal pstrComando As String)
        On Error Resume Next
        If (mvarbolSerial) Then
            SerialPort2.Write(lfConvertirHexATxt(pstrComando))
        Else
            RFID.EnviarDatos(pstrComando)
        End If
        mvarDescError = ""
        If Err.Number Then DescError(Err.Number & " - " & Err.Description)
    End Sub

    Private Sub SerialPort2_DataReceived(ByVal sender As System.Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) _
        Handles SerialPort2.DataReceived

        Dim pstrData As String
        Dim _PortData As String
        '   this code makes sure we actually receive the data and don't crash
        Try
            ' `ReadExisting` returns only what has arrived so far, so one event can hold part of a
            ' frame or several frames. This is why the parsers keep buffers.
            _PortData = SerialPort2.ReadExisting

            If (_PortData = "") Then
                Exit Sub
            End If

            ' Passes the data on as hex text with no separator: the two bytes 0x55 and 0x07 arrive
            ' as "5507", the form `mdDatosLectorGrande` searches for.
            pstrData = (gfASCII2Hex(_PortData))

            RaiseEvent peRespuesta(pstrData)
        Catch ex As Exception
            '   oops ... error ... let's display it so we can debug the program.
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Forwards the client's disconnect notice to this class's own listeners.
    ''' </summary>
    Private Sub RFID_ConexionTerminada() Handles RFID.ConexionTerminada
        RaiseEvent ConexionTerminada()
    End Sub

    ''' <summary>
    ''' Splits raw characters (not hex text) into tag frames. It looks for known three-byte headers,
    ''' checks each candidate with `CRC_16`, and raises the trimmed payload. Incomplete data is kept
    ''' for the next call.
    ''' </summary>
    Private Sub plExtraerTags(ByVal pstrData As String)

        On Error Resume Next

        Dim vntPos As Long
        Dim vntPos1Dp As Long
        Dim vntPos4Dp As Long

        Dim vntPos5Dp As Long
        Dim vntPos3Dp As Long
        Dim vntPosTrama As Long
        Dim vntPos2Gp As Long
        Dim vntPos3Gp As Long
        Dim vntPos5Gp As Long


        ' `Static`, so unparsed characters survive between calls and a frame split across two
        ' chunks can be joined.
        Static strData As String
        Dim vntPos2Dp As Long
        Dim vntPos6Gp As Long
        Dim vntPos4Gp As Long
        Dim vntPos6Dp As Long
        Dim vntPos15Gp As Long
        Dim vntPos16Gp As Long
        Dim pstrNumero As String

        strData = strData & pstrData

        ' The text is appended before this test, so an empty call changes nothing and returns.
        If pstrData = "" Then Exit Sub

        Do
            ' Case-insensitive search; once this text appears, the whole buffer is dropped and
            ' only "UHF MODULE" is reported.
            If InStr(1, strData, "iiAWI", CompareMethod.Text) <> 0 Then
                RaiseEvent peRespuesta("UHF MODULE")
                strData = ""
                Exit Do
            End If


            vntPos = InStr(1, strData, lfConvertirHexATxt("170000", False))
            vntPos2Gp = InStr(1, strData, lfConvertirHexATxt("162000", False))
            vntPos3Gp = InStr(1, strData, lfConvertirHexATxt("122000", False))
            vntPos2Dp = InStr(1, strData, lfConvertirHexATxt("12201E"))
            vntPos1Dp = InStr(1, strData, lfConvertirHexATxt("16201E"), CompareMethod.Binary)
            vntPos4Dp = InStr(1, strData, lfConvertirHexATxt("0D110E"))
            vntPos5Dp = InStr(1, strData, lfConvertirHexATxt("06FF03"))
            vntPos6Dp = InStr(1, strData, lfConvertirHexATxt("200D"), CompareMethod.Binary) - 1

            vntPos3Dp = InStr(1, strData, lfConvertirHexATxt("06FF06"))
            vntPos4Gp = InStr(1, strData, lfConvertirHexATxt("06FF0F"))
            vntPos6Gp = InStr(1, strData, lfConvertirHexATxt("06FF5F"))
            vntPos15Gp = InStr(1, strData, lfConvertirHexATxt("06FF35"))
            vntPos16Gp = InStr(1, strData, lfConvertirHexATxt("06FF25"))

            vntPos5Gp = InStr(1, strData, lfConvertirHexATxt("201D"), CompareMethod.Binary) - 1

            ' Each of these headers has a fallback form that is tried only when the main form is
            ' absent.
            If vntPos2Gp = 0 Then vntPos2Gp = InStr(1, strData, lfConvertirHexATxt("152000"))
            If vntPos3Gp = 0 Then vntPos3Gp = InStr(1, strData, lfConvertirHexATxt("112000"))
            If vntPos2Dp = 0 Then vntPos2Dp = InStr(1, strData, lfConvertirHexATxt("11201E"))
            If vntPos1Dp = 0 Then vntPos1Dp = InStr(1, strData, lfConvertirHexATxt("15201E"))

            ' Earlier tests win. A buffer holding both a "170000" header and a later frame is
            ' handled by the "170000" path alone.
            If vntPos > 0 Then

            ElseIf vntPos2Gp > 0 Then
                GoTo opVPos2
            ElseIf vntPos3Gp > 0 Then
                GoTo opVPos3
            ElseIf vntPos1Dp > 0 And vntPos2Dp > 0 Then
                ' When both headers are present, the one that starts first is handled, e.g.
                ' positions 4 and 20 choose the path for "16201E".
                If vntPos2Dp > vntPos1Dp Then
                    GoTo opVPos1D
                Else
                    GoTo opVPos2D
                End If
            ElseIf vntPos1Dp > 0 Then
                GoTo opVPos1D
            ElseIf vntPos2Dp > 0 Then
                GoTo opVPos2D
            ElseIf vntPos4Dp > 0 Then
                GoTo opVPos4
            ElseIf vntPos6Dp > 0 Then

                GoTo opVPos6
            ElseIf vntPos3Dp > 0 Then
                GoTo opVPos3D
            ElseIf vntPos4Gp > 0 Then
                GoTo opVPos4G
            ElseIf vntPos6Gp > 0 Then
                GoTo opVPos6G
            ElseIf vntPos15Gp > 0 Then
                GoTo opVPos15G
            ElseIf vntPos16Gp > 0 Then
                GoTo opVPos16G
            ElseIf vntPos5Gp > 0 Then
                GoTo opVPos5G
            ElseIf vntPos5Dp > 0 Then
                GoTo opVPos5D


            ElseIf Right(strData, 2) = lfConvertirHexATxt("00FF") Then

                ' A trailing 00 FF pair is reported as two raw characters and clears the buffer. A
                ' single trailing 00 or FF is reported without clearing it.
                RaiseEvent peRespuesta(Right(strData, 2))
                strData = ""
                Exit Do
            ElseIf Right(strData, 1) = lfConvertirHexATxt("00") Or Right(strData, 1) = lfConvertirHexATxt("FF") Then

                RaiseEvent peRespuesta(Right(strData, 1))
                Exit Do
            Else
                Exit Do


            End If

            If InStr(1, lfConvertirTxtAHex(strData), "170000", CompareMethod.Text) > 0 Then
                vntPos = InStr(1, strData, lfConvertirHexATxt("170000"), CompareMethod.Text)
                pstrData = strData
                ' Takes 0x17 characters from the header, drops 3 leading and 2 trailing
                ' characters, and so reports 18 characters before clearing the buffer.
                pstrData = Mid(strData, vntPos, CInt("&H17"))
                pstrData = Right(pstrData, Len(pstrData) - 3)
                pstrData = Left(pstrData, Len(pstrData) - 2)
                RaiseEvent peRespuesta(pstrData)
                strData = ""
            End If
            Exit Do

' Every frame path below works the same way. The first character of the frame is its length L. The
' path takes L characters from the header and checks them with `CRC_16`.
opVPos2:
            vntPos2Gp = InStr(1, strData, lfConvertirHexATxt("162000"), CompareMethod.Binary)
            If vntPos2Gp = 0 Then vntPos2Gp = InStr(1, strData, lfConvertirHexATxt("152000"), CompareMethod.Binary)

            pstrData = Mid(strData, vntPos2Gp, CDec("&H" & lfConvertirTxtAHex(Mid(strData, vntPos2Gp, 1))))
            ' A frame is accepted only when `CRC_16` over its hex text returns "FFFF".
            If CRC_16(lfConvertirTxtAHex(pstrData)) <> "FFFF" Then
                ' Fewer than L characters means the frame has not fully arrived. The method
                ' returns and keeps the buffer for the next call.
                If Len(pstrData) < CDec("&H" & lfConvertirTxtAHex(Mid(strData, vntPos2Gp, 1))) Then
                    Exit Sub
                End If
                ' A complete frame that fails the check loses the buffer's first character, and
                ' the search starts again.
                strData = Mid(strData, 2)
                Continue Do
            End If

            ' Keeps only what follows the frame. With the header at 4, L = 22 and 30 buffered
            ' characters, 30 - (3 + 22) = 5 characters remain.
            strData = Right(strData, Len(strData) - ((vntPos2Gp - 1) + Len(pstrData)))
            pstrData = Right(pstrData, Len(pstrData) - 5)
            ' Drops 5 header characters and keeps the next 12, so a 22-character frame yields
            ' characters 6 to 17.
            pstrData = Left(pstrData, 12)
            RaiseEvent peRespuesta(pstrData)
            Continue Do
opVPos3:
            vntPos3Gp = InStr(1, strData, lfConvertirHexATxt("122000"), CompareMethod.Binary)
            If vntPos3Gp = 0 Then vntPos3Gp = InStr(1, strData, lfConvertirHexATxt("112000"), CompareMethod.Binary)
            pstrData = Mid(strData, vntPos3Gp, CDec("&H" & lfConvertirTxtAHex(Mid(strData, vntPos3Gp, 1))))
            If CRC_16(lfConvertirTxtAHex(pstrData)) <> "FFFF" Then
                If Len(pstrData) < CDec("&H" & lfConvertirTxtAHex(Mid(strData, vntPos3Gp, 1))) Then
                    Exit Sub
                End If
                strData = Mid(strData, 2)
                Continue Do
            End If

            strData = Right(strData, Len(strData) - ((vntPos3Gp - 1) + Len(pstrData)))
            pstrData = Right(pstrData, Len(pstrData) - 5)
            ' This header keeps 8 payload characters instead of 12.
            pstrData = Left(pstrData, 8)
            RaiseEvent peRespuesta(pstrData)
            Continue Do
opVPos2D:
            vntPos2Dp = InStr(1, strData, lfConvertirHexATxt("12201E"), CompareMethod.Binary)
            If vntPos2Dp = 0 Then vntPos2Dp = InStr(1, strData, lfConvertirHexATxt("11201E"), CompareMethod.Binary)
            pstrData = Mid(strData, vntPos2Dp, CDec("&H" & lfConvertirTxtAHex(Mid(strData, vntPos2Dp, 1))))
            If CRC_16(lfConvertirTxtAHex(pstrData)) <> "FFFF" Then
                If Len(pstrData) < CDec("&H" & lfConvertirTxtAHex(Mid(strData, vntPos2Dp, 1))) Then
                    Exit Sub
                End If
                strData = Mid(strData, 2)
                Continue Do
            End If

            strData = Right(strData, Len(strData) - ((vntPos2Dp - 1) + Len(pstrData)))
            pstrData = Right(pstrData, Len(pstrData) - 5)
            pstrData = Left(pstrData, 8)
            RaiseEvent peRespuesta(pstrData)
            Continue Do
opVPos1D:
            vntPos1Dp = InStr(1, strData, lfConvertirHexATxt("16201E"), CompareMethod.Binary)
            If vntPos1Dp = 0 Then vntPos1Dp = InStr(1, strData, lfConvertirHexATxt("15201E"), CompareMethod.Binary)
            pstrData = Mid(strData, vntPos1Dp, CDec("&H" & lfConvertirTxtAHex(Mid(strData, vntPos1Dp, 1))))
            If CRC_16(lfConvertirTxtAHex(pstrData)) <> "FFFF" Then
                If Len(pstrData) < CDec("&H" & lfConvertirTxtAHex(Mid(strData, vntPos1Dp, 1))) Then
                    Exit Sub
                End If
                strData = Mid(strData, 2)
                Continue Do
            End If

            strData = Right(strData, Len(strData) - ((vntPos1Dp - 1) + Len(pstrData)))
            pstrData = Right(pstrData, Len(pstrData) - 5)
            pstrData = Left(pstrData, 12)
            RaiseEvent peRespuesta(pstrData)
            Continue Do
opVPos4:
            vntPos4Dp = InStr(1, strData, lfConvertirHexATxt("0D110E"), CompareMethod.Binary)
            If vntPos4Dp = 0 Then vntPos4Dp = InStr(1, strData, lfConvertirHexATxt("0D110E"), CompareMethod.Binary)
            pstrData = Mid(strData, vntPos4Dp, CDec("&H" & lfConvertirTxtAHex(Mid(strData, vntPos4Dp, 1))))
            If CRC_16(lfConvertirTxtAHex(pstrData)) <> "FFFF" Then
                If Len(pstrData) < CDec("&H" & lfConvertirTxtAHex(Mid(strData, vntPos4Dp, 1))) Then
                    Exit Sub
                End If
                strData = Mid(strData, 2)
                Continue Do
            End If

            strData = Right(strData, Len(strData) - ((vntPos4Dp - 1) + Len(pstrData)))
            ' This header drops 3 leading characters instead of 5 before keeping 8.
            pstrData = Right(pstrData, Len(pstrData) - 3)
            pstrData = Left(pstrData, 8)
            RaiseEvent peRespuesta(pstrData)
            Continue Do
opVPos6:
            ' Uses the position found for "200D" minus one, so the frame starts on the character
            ' before that pair.
            vntPos6Dp = vntPos6Dp
            pstrData = Mid(strData, vntPos6Dp, CDec("&H" & lfConvertirTxtAHex(Mid(strData, vntPos6Dp, 1))))
            If CRC_16(lfConvertirTxtAHex(pstrData)) <> "FFFF" Then
                If Len(pstrData) < CDec("&H" & lfConvertirTxtAHex(Mid(strData, vntPos6Dp, 1))) Then
                    Exit Sub
                End If
                strData = Mid(strData, 2)
                Continue Do
            End If

            strData = Right(strData, Len(strData) - ((vntPos6Dp - 1) + Len(pstrData)))
            ' The whole frame goes to `ShiftData`, and its result is reported instead of a
            ' substring.
            pstrNumero = ShiftData(pstrData)
            RaiseEvent peRespuesta(pstrNumero)
            Continue Do

' From here the "06FF.." headers keep the frame minus its 3-character header and its 2 trailing
' check characters.
opVPos3D:
            vntPosTrama = vntPos3Dp
            pstrData = Mid(strData, vntPosTrama, CDec("&H" & lfConvertirTxtAHex(Mid(strData, vntPosTrama, 1))))
            If CRC_16(lfConvertirTxtAHex(pstrData)) <> "FFFF" Then
                If Len(pstrData) < CDec("&H" & lfConvertirTxtAHex(Mid(strData, vntPosTrama, 1))) Then
                    Exit Sub
                End If
                strData = Mid(strData, 2)
                Continue Do
            End If

            strData = Right(strData, Len(strData) - ((vntPosTrama - 1) + Len(pstrData)))
            pstrData = pstrData
            pstrData = Right(pstrData, Len(pstrData) - 3)
            pstrData = Left(pstrData, Len(pstrData) - 2)
            RaiseEvent peRespuesta(pstrData)
            Continue Do

opVPos4G:
            vntPosTrama = vntPos4Gp
            pstrData = Mid(strData, vntPosTrama, CDec("&H" & lfConvertirTxtAHex(Mid(strData, vntPosTrama, 1))))
            If CRC_16(lfConvertirTxtAHex(pstrData)) <> "FFFF" Then
                If Len(pstrData) < CDec("&H" & lfConvertirTxtAHex(Mid(strData, vntPosTrama, 1))) Then
                    Exit Sub
                End If
                strData = Mid(strData, 2)
                Continue Do
            End If

            strData = Right(strData, Len(strData) - ((vntPosTrama - 1) + Len(pstrData)))
            pstrData = pstrData
            pstrData = Right(pstrData, Len(pstrData) - 3)
            pstrData = Left(pstrData, Len(pstrData) - 2)
            RaiseEvent peRespuesta(pstrData)
            Continue Do

opVPos6G:
            vntPosTrama = vntPos6Gp
            pstrData = Mid(strData, vntPosTrama, CDec("&H" & lfConvertirTxtAHex(Mid(strData, vntPosTrama, 1))))
            If CRC_16(lfConvertirTxtAHex(pstrData)) <> "FFFF" Then
                If Len(pstrData) < CDec("&H" & lfConvertirTxtAHex(Mid(strData, vntPosTrama, 1))) Then
                    Exit Sub
                End If
                strData = Mid(strData, 2)
                Continue Do
            End If

            strData = Right(strData, Len(strData) - ((vntPosTrama - 1) + Len(pstrData)))
            pstrData = pstrData
            pstrData = Right(pstrData, Len(pstrData) - 3)
            pstrData = Left(pstrData, Len(pstrData) - 2)
            RaiseEvent peRespuesta(pstrData)
            Continue Do


opVPos15G:
            vntPosTrama = vntPos15Gp
            pstrData = Mid(strData, vntPosTrama, CDec("&H" & lfConvertirTxtAHex(Mid(strData, vntPosTrama, 1))))
            If CRC_16(lfConvertirTxtAHex(pstrData)) <> "FFFF" Then
                If Len(pstrData) < CDec("&H" & lfConvertirTxtAHex(Mid(strData, vntPosTrama, 1))) Then
                    Exit Sub
                End If
                strData = Mid(strData, 2)
                Continue Do
            End If

            strData = Right(strData, Len(strData) - ((vntPosTrama - 1) + Len(pstrData)))
            pstrData = pstrData
            pstrData = Right(pstrData, Len(pstrData) - 3)
            pstrData = Left(pstrData, Len(pstrData) - 2)
            RaiseEvent peRespuesta(pstrData)
            Continue Do


opVPos16G:
            vntPosTrama = vntPos16Gp
            pstrData = Mid(strData, vntPosTrama, CDec("&H" & lfConvertirTxtAHex(Mid(strData, vntPosTrama, 1))))
            If CRC_16(lfConvertirTxtAHex(pstrData)) <> "FFFF" Then
                If Len(pstrData) < CDec("&H" & lfConvertirTxtAHex(Mid(strData, vntPosTrama, 1))) Then
                    Exit Sub
                End If
                strData = Mid(strData, 2)
                Continue Do
            End If

            strData = Right(strData, Len(strData) - ((vntPosTrama - 1) + Len(pstrData)))
            pstrData = pstrData
            pstrData = Right(pstrData, Len(pstrData) - 3)
            pstrData = Left(pstrData, Len(pstrData) - 2)
            RaiseEvent peRespuesta(pstrData)
            Continue Do


' Same as the "200D" path: starts one character before "201D" and reports `ShiftData` of the
' frame.
opVPos5G:
            vntPos5Gp = vntPos5Gp
            pstrData = Mid(strData, vntPos5Gp, CDec("&H" & lfConvertirTxtAHex(Mid(strData, vntPos5Gp, 1))))
            If CRC_16(lfConvertirTxtAHex(pstrData)) <> "FFFF" Then
                If Len(pstrData) < CDec("&H" & lfConvertirTxtAHex(Mid(strData, vntPos5Gp, 1))) Then
                    Exit Sub
                End If
                strData = Mid(strData, 2)
                Continue Do
            End If

            strData = Right(strData, Len(strData) - ((vntPos5Gp - 1) + Len(pstrData)))
            pstrNumero = ShiftData(pstrData)
            RaiseEvent peRespuesta(pstrNumero)
            Continue Do


opVPos5D:
            vntPosTrama = vntPos5Dp
            pstrData = Mid(strData, vntPosTrama, CDec("&H" & lfConvertirTxtAHex(Mid(strData, vntPosTrama, 1))))
            If CRC_16(lfConvertirTxtAHex(pstrData)) <> "FFFF" Then
                If Len(pstrData) < CDec("&H" & lfConvertirTxtAHex(Mid(strData, vntPosTrama, 1))) Then
                    Exit Sub
                End If
                strData = Mid(strData, 2)
                Continue Do
            End If

            strData = Right(strData, Len(strData) - ((vntPosTrama - 1) + Len(pstrData)))

            pstrData = pstrData
            pstrData = Right(pstrData, Len(pstrData) - 3)
            pstrData = Left(pstrData, Len(pstrData) - 2)
            ' Waits 50 ms before raising. After this path the loop repeats to look for more
            ' frames.
            Thread.Sleep(50)
            RaiseEvent peRespuesta(pstrData)
        Loop


    End Sub

    ''' <summary>
    ''' Frames are a fixed 38 hex characters (19 bytes) starting at marcaTrama, and anything before the
    ''' marker is discarded. A frame is passed on only once at least one more character follows it.
    ''' </summary>
    Public Sub mdDatosLectorGrande(cad As String)

        ' Appends hex text, e.g. from `SerialPort2_DataReceived`. Text from earlier calls,
        ' including any left by `mdDatosLectorChina`, is part of the search.
        cadenota &= cad
        Dim cadenita As String = ""
        Dim inicio As Integer = 0
        Dim fin As Integer = 38
        Dim trama As Boolean = cadenota.Contains("550101022000D450")

        While True
            ' `IndexOf` searches characters, so the marker can match at an odd offset as well as
            ' on a byte boundary.
            inicio = cadenota.IndexOf(marcaTrama)
            If (inicio <> -1) Then

                cadenota = cadenota.Substring(inicio)
                ' Needs more than 38 characters, so a buffer of exactly one frame waits. E.g. 40
                ' characters emit one frame and keep 2.
                If (cadenota.Length > fin) Then
                    Try
                        cadenita = cadenota.Substring(0, fin)
                        ' Each frame is decoded to characters, two hex digits at a time, before it
                        ' is reported.
                        RaiseEvent peRespuesta(lfConvertirHexATxt(cadenita))
                        cadenota = cadenota.Substring(fin)
                    Catch ex As Exception
                        Exit While
                    End Try
                Else
                    Exit While

                End If
            Else
                Exit While
            End If


        End While


    End Sub

    ''' <summary>
    ''' Passes on the bytes between a "23" marker and the next "3A", excluding both. The buffer is
    ''' kept from just after the "3A".
    ''' </summary>
    Public Sub mdDatosLectorChina(cad As String)
        cadenota &= cad
        Dim cadenita As String = ""
        Dim inicio As Integer = 0
        Dim fin As Integer = 0
        Do
            '23202253455249414C
            inicio = cadenota.IndexOf("23")
            ' Both markers are searched from the start of the buffer. "3A" appearing before the
            ' first "23" stops the loop until the text before it is removed.
            fin = cadenota.IndexOf("3A")
            Select Case lfConvertirHexATxt(cadenita)
            End Select
            If (inicio <> -1 And fin <> -1 And inicio < fin) Then
                Try
                    ' Skips the two characters of "23" and stops before "3A". With "2341423A",
                    ' `inicio` is 0 and `fin` is 6, so "4142" is taken and "AB" is reported.
                    cadenita = cadenota.Substring(inicio + 2, fin - inicio - 2)
                    RaiseEvent peRespuesta(lfConvertirHexATxt(cadenita))
                    ' Removes everything up to and including "3A"; in the example the buffer
                    ' becomes empty.
                    cadenota = cadenota.Substring(fin + 2)
                Catch ex As Exception

                    Exit Sub
                End Try
            Else
                Exit Do
            End If
        Loop While True
        ' Text with no complete pair is thrown away once the buffer passes 100 characters, which
        ' limits its growth.
        If cadenota.Length > 100 Then
            cadenota = ""
        End If
    End Sub
End Class
