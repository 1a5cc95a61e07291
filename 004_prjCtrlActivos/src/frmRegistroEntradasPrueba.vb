''' <summary>
''' A test form links to a reader over TCP through a Winsock control and answers what the reader
''' sends. Load fills the address list from saved settings. The connect button opens or closes a
''' session to the chosen address on port 10001, and its caption holds the connection state. Each
''' arrival is read, screened, trimmed and answered with one of two values, and results go to the
''' log.
''' </summary>
Public Class frmRegistroEntradasPrueba

    Private Sub frmRegistroEntradasPrueba_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Each address comes from the stored setting and falls back to the literal default when
        ' unset, so LectorIP1 lands at index 0.
        cboIP.Items.Add(GetSetting("ControldeActivos", "General", "LectorIP1", "192.168.1.200"))
        cboIP.Items.Add(GetSetting("ControldeActivos", "General", "LectorIP2", "192.168.1.201"))

    End Sub

    Private Sub cmdConectar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdConectar.Click
        ' The caption doubles as the connection state, so these comparisons must match the
        ' captions assigned below exactly.
        If cmdConectar.Text = "Conectar" Then
            If cboIP.SelectedItem = Nothing Then
                Exit Sub
            End If

            ' Closing first resets the control, so Connect works even after an earlier session.
            Winsock1.Close()

            Winsock1.RemoteHost = cboIP.SelectedItem
            Winsock1.RemotePort = "10001"

            Winsock1.Connect()
            ' The caption changes as soon as Connect is called, before ConnectEvent confirms it.
            cmdConectar.Text = "Desconectar"
        ElseIf cmdConectar.Text = "Desconectar" Then
            With Winsock1
                .Close()
                cmdConectar.Text = "Conectar"
            End With
        End If


    End Sub

    Private Sub Winsock1_CloseEvent(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Winsock1.CloseEvent
        txtLog.Text = txtLog.Text & vbNewLine & StrDup(20, "-") & vbNewLine & "Desconectado"
    End Sub

    Private Sub Winsock1_ConnectEvent(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Winsock1.ConnectEvent

    End Sub

    Private Sub Winsock1_DataArrival(ByVal sender As System.Object, ByVal e As AxMSWinsockLib.DMSWinsockControlEvents_DataArrivalEvent) Handles Winsock1.DataArrival
        Dim strData As String = " "
        Dim var As Object = New Object

        ' GetData fills var with the received data, which the next line converts to a string.
        Winsock1.GetData(var)
        strData = var

        If strData = Nothing Then
            Exit Sub
        End If

        ' A message made only of character 2 gets no reply.
        If strData = Chr(2) Then
            Exit Sub
        End If

        ' Drops the last three characters, so a 10-character message keeps its first 7. A
        ' message shorter than three characters is cut to an empty
        ' string.
        strData = Strings.Left(strData, Math.Max(0, Len(strData) - 3))

        Dim buscar As String = " "

        ' When buscar is empty the reply is 66 and an invalid-user note is logged; otherwise the
        ' reply is 65 and buscar is appended.
        If buscar = "" Then
            Winsock1.SendData(66)
            txtLog.Text = txtLog.Text & "Usuario No Válido"
        Else
            Winsock1.SendData(65)
            txtLog.Text = txtLog.Text & buscar
        End If

    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If (cmdConectar.Text = "Conectar") Then

        End If
    End Sub
End Class
