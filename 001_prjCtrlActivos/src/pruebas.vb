' A test form whose buttons drive an RFID reader object (connect, read, stop, disconnect) and
' which lists each reader response with the newest at the top. A separate button copies a PC file
' to a connected mobile device over RAPI. The copy reads the device folder from the first line of
' the message box and appends its result to that same box, colored by outcome.
Imports OpenNETCF.Desktop.Communication
Imports System.IO

Public Class pruebas

    ''' <summary>
    ''' WithEvents lets the Handles clauses below bind to this instance, which is created with the
    ''' form and lives as long as it does.
    ''' </summary>
    Public WithEvents rfid As New LectoresRFIDS

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        rfid.pfConectar(False, "COM1", 9600, 10002, "192.168.1.150", LectoresRFIDS.Antenas.China)

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        rfid.pfLeer()

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

        rfid.pfDetener()

    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click

        rfid.pfDesconectar()

    End Sub

    Private Sub rfid_ConexionTerminada() Handles rfid.ConexionTerminada

        MsgBox("Conexion terminada")

    End Sub

    Private Sub rfid_peRespuesta(ByRef pstrDato As String) Handles rfid.peRespuesta

        ' VB lambdas cannot capture ByRef parameters, so the value is copied into a local before
        ' being used in the lambda below.
        Dim strDato As String = pstrDato
        If ListBox1.InvokeRequired Then
            ' BeginInvoke queues the insert on the UI thread and returns without waiting, so a
            ' background reader thread is never blocked by the list.
            ListBox1.BeginInvoke(New MethodInvoker(Sub() ListBox1.Items.Insert(0, strDato)))
            Return
        End If
        ListBox1.Items.Insert(0, pstrDato)

    End Sub

    Private Sub pruebas_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Turns off the framework's cross-thread access checks for every control in the process,
        ' not only this form.
        Control.CheckForIllegalCrossThreadCalls = False
    End Sub

    Private Sub txtMSN_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMSN.TextChanged

    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged

    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click


        Dim objRAPI As New OpenNETCF.Desktop.Communication.RAPI
        Dim strPCPath As String = TextBox1.Text
        Dim strDevPath As String = "\"
        Dim rapiConexion As New RAPI
        Dim strMensaje As String = ""
        Dim strNuevaVersion As String = ""
        Dim strNombreArchivo As String
        Dim strMensajeAdvertencia As String = ""
        Dim strExtArchivo As String

        Cursor.Current = Cursors.WaitCursor
        ' Only the text before the first line break is used, and the file name is appended
        ' directly, so the folder must end with a backslash, e.g. "\Temp\" plus "data.txt" gives
        ' "\Temp\data.txt".
        strDevPath = txtMSN.Text.Split(New String() {vbNewLine}, StringSplitOptions.None)(0)

        Try
            'Verifica si la PDA esta conectada
            If rapiConexion.DevicePresent = False Then
                Cursor.Current = Cursors.Default
                strMensaje = strMensaje & "- No se ha conectado la PDA." & vbNewLine
            Else
                'En caso contrario, hace la conexión
                rapiConexion.Connect()

                If File.Exists(strPCPath) = False Then
                    Cursor.Current = Cursors.Default
                    strMensaje = strMensaje & "- El directorio no existe en el PC." & vbNewLine
                Else
                    If File.Exists(strPCPath) = False Then
                        Cursor.Current = Cursors.Default
                        strMensaje = strMensaje & "- No se encuentran el archivo para la sincronización verifique." & vbNewLine

                    Else
                        'Halla la extensión y el nombre del archivo.
                        strExtArchivo = My.Computer.FileSystem.GetFileInfo(strPCPath).Extension
                        ' Name includes the extension, so the device file keeps the same full name
                        ' as on the PC.
                        strNombreArchivo = My.Computer.FileSystem.GetFileInfo(strPCPath).Name

                        'Revisa si el archivo ya se encuentra instalado en la PDA.
                        If rapiConexion.DeviceFileExists(strDevPath & strNombreArchivo) = True Then
                            strMensaje = strMensaje & "- El archivo ya se encuentra instalado en la PDA." & vbNewLine
                        Else
                            If strMensaje = "" Then
                                ' The final True allows overwriting, but the existence check above
                                ' already prevents copying over a device file.
                                rapiConexion.CopyFileToDevice(strPCPath, strDevPath & strNombreArchivo, True)
                                strMensajeAdvertencia = strMensajeAdvertencia & " Archivo sincronizado correctamente." & vbNewLine
                            End If
                        End If
                    End If
                End If
            End If

            If strMensaje <> "" Then
                ' Results are appended rather than replacing the text, so the first line, the
                ' device folder, survives for the next click. The red or green color applies to
                ' the whole box.
                txtMSN.Text &= vbNewLine & vbNewLine & strMensaje
                txtMSN.ForeColor = Color.Red
            Else
                txtMSN.Text &= vbNewLine & vbNewLine & strMensajeAdvertencia
                txtMSN.ForeColor = Color.Green
            End If

        Catch ex As RAPIException
            Cursor.Current = Cursors.Default
            MsgBox(ex.Message)
        Finally
            ' Disposing in Finally releases the RAPI connection on every path. Exceptions other
            ' than RAPIException still propagate after this runs.
            rapiConexion.Dispose()
        End Try


        Cursor.Current = Cursors.Default

    End Sub
End Class
