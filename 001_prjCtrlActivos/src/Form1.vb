' Copies a PC file, whose path is typed into TextBox1, to the root folder of a device connected
' through RAPI when Button1 is clicked. Each failed check appends a line to a message string. The
' outcome is then appended to txtMSN, either as red text listing the problems or as green text
' with the success note. A RAPI error is shown in a message box instead, and the RAPI objects are
' disposed in every case.
Imports OpenNETCF.Desktop.Communication
Imports System.IO

Public Class Form1
 
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        Dim rapi As New RAPI
        Dim nombreArchivo As String = TextBox1.Text
        ' Device paths start at the root, so a PC file "C:\data\activos.txt" is copied to
        ' "\activos.txt".
        Dim driveDispositivo As String = "\"

        Dim rapiLocal As New RAPI

        Dim archivoCargaInicial As String
        Dim msgInstall As String = ""
        Dim extensionArchivo As String

        Dim strMensaje As String = ""

        Cursor.Current = Cursors.WaitCursor

        Try
            If Not rapiLocal.DevicePresent Then
                Cursor.Current = Cursors.Default
                strMensaje = strMensaje & "- No se ha conectado la PDA." & vbNewLine
            Else

                rapiLocal.Connect()

                If Not File.Exists(nombreArchivo) Then
                    Cursor.Current = Cursors.Default
                    strMensaje = strMensaje & "- El directorio no existe en el PC." & vbNewLine
                Else
                    archivoCargaInicial = nombreArchivo

                    If Not File.Exists(archivoCargaInicial) Then
                        Cursor.Current = Cursors.Default
                        strMensaje = strMensaje & "- No se encuentran el archivo para la sincronización verifique." & vbNewLine
                    Else
                        extensionArchivo = My.Computer.FileSystem.GetFileInfo(nombreArchivo).Extension
                        ' Only the file name is kept for the device path, while
                        ' archivoCargaInicial still holds the full PC path as the copy source.
                        nombreArchivo = My.Computer.FileSystem.GetFileInfo(nombreArchivo).Name

                        ' An existing file with the same name stops the copy, so nothing already
                        ' on the device is replaced.
                        If rapiLocal.DeviceFileExists(driveDispositivo & nombreArchivo) Then
                            strMensaje = strMensaje & "- El archivo ya se encuentra instalado en la PDA." & vbNewLine
                        Else
                            If strMensaje = "" Then
                                rapiLocal.CopyFileToDevice(archivoCargaInicial, driveDispositivo & nombreArchivo, True)
                                msgInstall = msgInstall & " Archivo sincronizado correctamente." & vbNewLine
                            End If
                        End If

                    End If

                End If

            End If

            ' Any collected problem turns the whole result red, and each result follows two blank
            ' lines so earlier results stay visible.
            If strMensaje <> "" Then
                txtMSN.Text &= vbNewLine & vbNewLine & strMensaje
                txtMSN.ForeColor = Color.Red
            Else
                txtMSN.Text &= vbNewLine & vbNewLine & msgInstall
                txtMSN.ForeColor = Color.Green
            End If
        Catch exrapi As OpenNETCF.Desktop.Communication.RAPIException
            Cursor.Current = Cursors.Default
            MsgBox(exrapi.Message)
        Finally
            ' Runs on success, on a caught RAPI error and on any other exception.
            rapiLocal.Dispose()
            rapi.Dispose()
        End Try

        Cursor.Current = Cursors.Default

    End Sub

    Private Sub txtMSN_TextChanged(sender As Object, e As EventArgs) Handles txtMSN.TextChanged

    End Sub

    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles TextBox1.TextChanged

    End Sub
End Class
