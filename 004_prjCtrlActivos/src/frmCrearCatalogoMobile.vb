''' <summary>
''' Reads one column of a database table, writes its trimmed values to a local text file and copies
''' that file to a USB-connected mobile device over RAPI. It then pulls every file back from the
''' device folder, removes the .a3k inventory files from the device and reports how many came in.
''' The button handler runs both steps, catalog first and inventories second, and each step opens
''' and closes its own device connection.
''' </summary>
Public Class frmCrearCatalogoMobile


    ''' <summary>
    ''' Errors are shown in a message box and not rethrown, so the button handler still goes on to
    ''' the inventory sync after a failure here.
    ''' </summary>
    Private Sub lfCrearFileCatalogo(ByVal pstrTableName As String, ByVal pstrFldName As String)
        ' --------------------------------------------------------------
        'Proposito: Extraer de la base de datos la información del catalogo
        '           y copiarla a un archivo texto.
        'parametros:
        '           pstrTableName
        '           pstrFldName
        ' --------------------------------------------------------------
        Dim lComCmd As SqlClient.SqlCommand = New SqlClient.SqlCommand
        Dim lstrSQL As String
        Dim lintCont As Integer
        Dim lConn As SqlClient.SqlConnection
        Dim lDtAaptr As SqlClient.SqlDataAdapter
        Dim lDset As DataSet
        Dim lstrConten As String

        ' Lets the form repaint before the query blocks the UI thread.
        Application.DoEvents()
        Try
            lstrSQL = "SELECT "
            ' The alias keeps the column name unchanged so Item(pstrFldName) in the loop finds it;
            ' for tblArea and areArea the text becomes "SELECT LTrim(RTrim(areArea)) AS areArea
            ' FROM tblArea".
            lstrSQL = lstrSQL & "LTrim(RTrim(" & pstrFldName & ")) AS " & pstrFldName & " "
            lstrSQL = lstrSQL & " FROM " & pstrTableName & ""
            lConn = pfAbrirConexionEx()
            lConn.Open()
            lDtAaptr = New SqlClient.SqlDataAdapter(lstrSQL, lConn)
            lDset = New DataSet()
            ' The table is named "Bien" here, but the loop reads Tables(0), the only table this
            ' Fill creates.
            lDtAaptr.Fill(lDset, "Bien")
            lstrConten = ""

            ' Every value, the last included, is followed by CRLF; a table with no rows produces
            ' an empty file.
            For lintCont = 0 To lDset.Tables(0).Rows.Count - 1
                lstrConten = lstrConten + (lDset.Tables(0).Rows(lintCont).Item(pstrFldName) & vbCrLf)
            Next lintCont
            Dim ruta = "c:\ACTCK\ctlg.txt"
            Try
                ' CreateDirectory does nothing if the folder already exists, and CreateText
                ' replaces any previous ctlg.txt.
                System.IO.Directory.CreateDirectory("c:\ACTCK\")
                Dim fs As System.IO.StreamWriter = System.IO.File.CreateText(ruta)
                fs.Write(lstrConten)
                fs.Close()
                ' Runs only after the writer is closed, so the device receives the complete file;
                ' a write failure skips the copy.
                lfSincronizarCatalogos()
            Catch ex As Exception
                MsgBox("Hubo un error al momento de preparar los archivos." & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, Me.Text)
            End Try

        Catch ex As Exception
            MsgBox("Hubo un error al momento de preparar los archivos." & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, Me.Text)
        Finally
            ' The DataSet is already filled, so the connection can be released on every path.
            If lConn IsNot Nothing Then lConn.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Returns quietly when no device is attached or the local file is missing; only RAPI
    ''' exceptions are caught here.
    ''' </summary>
    Private Sub lfSincronizarCatalogos()
        ' --------------------------------------------------------------
        'Proposito: Localizando el dispositivo conectado por USB y bajar la 
        '           información del catalogo Área
        ' --------------------------------------------------------------
        Dim Rapi As New OpenNETCF.Desktop.Communication.RAPI
        Dim lRAPI As New OpenNETCF.Desktop.Communication.RAPI
        Dim lstrFileNameDest As String = "\My Documents\ACTCK\ctlg.txt"
        Dim lstrFileNameSource As String = "c:\ACTCK\ctlg.txt"
        lRAPI = New OpenNETCF.Desktop.Communication.RAPI
        Try
            If Not lRAPI.DevicePresent Then Exit Sub
            lRAPI.Connect()
            If Not System.IO.File.Exists(lstrFileNameSource) Then Exit Sub
            ' The True argument overwrites a catalog already on the device.
            lRAPI.CopyFileToDevice(lstrFileNameSource, lstrFileNameDest, True)
        Catch ex As OpenNETCF.Desktop.Communication.RAPIException
            MsgBox(ex.Message)
        Finally
            ' Finally also runs after Exit Sub, so the connection is only closed when Connect
            ' actually succeeded.
            If lRAPI.Connected Then lRAPI.Disconnect()
            lRAPI.Dispose()
            Rapi.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Copies each file in the device folder to C:\ACTCK, overwriting local copies. Only files
    ''' ending in A3K are deleted from the device and counted. For example, ctlg.txt is copied and
    ''' stays on the device, while INV01.a3k is copied, deleted and raises the count to 1.
    ''' </summary>
    Private Sub lfSincronizarInventarios()
        ' --------------------------------------------------------------
        'Proposito: El equipo móvil debe dar de alta inventarios (archivos .a3k dentro de la carpeta 
        '           C:\ACTCK); ahora buscamos si existen, en el dispositivo, archivos a enviar.
        '           para cada archivo .a3k en el dispositivo móvil, lo copiamos al computador personal.
        ' --------------------------------------------------------------
        Dim Rapi As New OpenNETCF.Desktop.Communication.RAPI
        Dim lRAPI As New OpenNETCF.Desktop.Communication.RAPI
        Dim lRCFI As OpenNETCF.Desktop.Communication.FileInformation
        Dim lRFLI As OpenNETCF.Desktop.Communication.FileList
        Dim lintCont As Integer

        Try
            If lRAPI.DevicePresent Then
                lRAPI.Connect()
                lintCont = 0
                lRFLI = lRAPI.EnumFiles("\My Documents\ACTCK\*")
                For Each lRCFI In lRFLI
                    ' The copy comes before the delete, so a failed copy raises before the device
                    ' file is removed.
                    lRAPI.CopyFileFromDevice("C:\ACTCK\" & lRCFI.FileName, "\My Documents\ACTCK\" & lRCFI.FileName, True)
                    ' UCase makes the extension test case-insensitive, so "a3k" and "A3K" both
                    ' match.
                    If UCase(Microsoft.VisualBasic.Right(lRCFI.FileName, 3)) = "A3K" Then
                        lRAPI.DeleteDeviceFile("\My Documents\ACTCK\" & lRCFI.FileName)
                        lintCont = lintCont + 1
                    End If
                Next
            End If

            ' With no device present the count stays 0 and the success message is shown.
            lblContador.Text = lintCont

            If lintCont > 0 Then
                If (MsgBox("Se han detectado " & lintCont & " inventarios nuevos. ¿Desea abrir la ventana de manejo de inventarios?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.Yes) Then
                    frmInventarios.Show()
                End If
            Else
                MsgBox("Se ha terminado la sincronizacion exitosamente.", MsgBoxStyle.Information, Me.Text)
            End If


        Catch ex As OpenNETCF.Desktop.Communication.RAPIException
            MsgBox(ex.Message, MsgBoxStyle.Critical, Me.Text)
        Finally
            If lRAPI.Connected Then lRAPI.Disconnect()
            lRAPI.Dispose()
            Rapi.Dispose()
        End Try


    End Sub
    Private Sub cmdCrearCatalogo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCrearCatalogo.Click
        lfCrearFileCatalogo("tblArea", "areArea")
        lfSincronizarInventarios()
    End Sub
End Class
