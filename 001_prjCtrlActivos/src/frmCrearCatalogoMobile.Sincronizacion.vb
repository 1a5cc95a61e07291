Imports System.Net
Imports System.IO
Imports RegawMOD.Android
Imports System.Threading

Partial Public Class frmCrearCatalogoMobile
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the direction of the Timer2 height animation: 0 means the next run grows the form, and
    ''' 1 means it shrinks it. Timer2_Tick flips it once the target height is reached.
    ''' </summary>
    Private Estado As Integer

#Region " Android "

#End Region

    ''' <summary>
    ''' Adds up the Timer2 intervals that have passed during one animation run. It is reset to 0
    ''' whenever a run ends.
    ''' </summary>
    Private tiempo As Int32

    ''' <summary>
    ''' Runs the query and writes the result to archivo.TXT in the startup folder: the encabeza line
    ''' first, then one comma-joined line per row chosen by total. It then either pushes the file to
    ''' the first connected Android device or copies it into RutaHH. On success it adds a row to
    ''' DataGridView3 and returns Nothing. On any failure it returns the exception message and adds
    ''' no grid row.
    ''' </summary>
    Private Function genTXT(ByVal consulta As String, ByVal total As Int32, ByVal encabeza As String, ByVal archivo As String) As String
        Dim campos(2) As String
        Dim filaT As Integer = 0
        Try
            Dim rutaT As String = Application.StartupPath + "\" + archivo + ".TXT"
            Dim fila As String = ""

            fila = encabeza

            ' Creating the writer creates or overwrites the local file before the query runs. If
            ' the query fails, the file is left holding only what was written so far.
            Dim Stream As New StreamWriter(rutaT)

            'encabezado

            Try
                'CODIGO PRINCIPAL

                Dim com As String = consulta
                Dim pDataTable As New DataTable
                Dim inc As Double
                Dim contador As Double

                pDataTable = mdlFunciones.pfExecQuerySelect(com, Nothing).Tables(0)
                ' Used only for the progress step: 200 rows give inc = 0.25. With zero rows the
                ' Double division yields Infinity instead of throwing, and the loop body never
                ' runs.
                inc = 50 / pDataTable.Rows.Count
                contador = 0
                Stream.WriteLine(fila)
                For i% = 0 To pDataTable.Rows.Count - 1
                    contador = contador + inc
                    Dim intPart As Int32 = Int(contador)
                    ' Only total values 1 to 4, 10 and 1203 assign fila. For any other value the
                    ' previous fila is written again, which on the first row is the header.
                    If total = 1 Then
                        fila = pDataTable.Rows(i%).Item(0).ToString.Trim & ","
                        ' Fills an empty middle field with 0, so "A,,B," becomes "A,0,B,". Replace
                        ' scans without overlap: "A,,,B," becomes "A,0,,B,", so only the first of
                        ' two adjacent empty fields gets a 0.
                        fila = Replace(fila, ",,", ",0,")
                    End If
                    If total = 2 Then
                        fila = pDataTable.Rows(i%).Item(0).ToString.Trim & "," & pDataTable.Rows(i%).Item(1).ToString.Trim & ","
                        fila = Replace(fila, ",,", ",0,")
                    End If
                    If total = 3 Then
                        fila = pDataTable.Rows(i%).Item(0).ToString.Trim & "," & pDataTable.Rows(i%).Item(1).ToString.Trim & "," & pDataTable.Rows(i%).Item(2).ToString.Trim & ","
                        fila = Replace(fila, ",,", ",0,")
                    End If
                    If total = 4 Then
                        fila = pDataTable.Rows(i%).Item(0).ToString.Trim & "," & pDataTable.Rows(i%).Item(1).ToString.Trim & "," & pDataTable.Rows(i%).Item(2).ToString.Trim & "," & pDataTable.Rows(i%).Item(3).ToString.Trim & ","
                        fila = Replace(fila, ",,", ",0,")
                    End If
                    ' Writes the same password/user line once for every row the query returns. The
                    ' query serves only to set how many lines appear.
                    If total = 10 Then 'esto e para el password  read- write
                        ' Reads the stored user name from the VB application settings. "DEMO" is
                        ' used when no value has been saved.
                        Dim usuario As String = GetSetting("ControldeActivos", "General", "setuser", "DEMO")
                        Dim password As String = frmPrincipalEx.pass

                        fila = (password & ", " & usuario & " " & usuario)

                    End If
                    ' If the version lookup throws, the message is shown and fila keeps its
                    ' previous value, which is then written as this row.
                    If total = 1203 Then
                        Try
                            Dim version As String = lfGetDato("Select valor as dato from tblconfiguraciones where tipo= 'VERSION ANDROID'", "dato")
                            fila = version & ", " & version
                        Catch ex As Exception
                            MessageBox.Show("Necesita configurar la tabla del servidor, póngase en contacto con el administrador del sistema")
                        End Try

                    End If

                    ' Counts data lines only. The header is never counted, so the grid shows the
                    ' number of rows exported.
                    filaT = filaT + 1
                    Stream.WriteLine(fila)
                Next
            Catch ex As Exception
                genTXT = ex.Message
                Stream.Close()
                Exit Function
            End Try
            Stream.Close()
            Try

                Dim RutaOR As String = RutaHH & "\" & archivo & ".Txt"
                rutat = Application.StartupPath & "\" & archivo & ".Txt"

                ' CheckBox1 picks the transfer target. When checked, the file goes over the
                ' Android debug bridge to /sdcard; when unchecked, it is copied into the RutaHH
                ' folder.
                If CheckBox1.Checked = True Then
                    Dim subirDato = "/sdcard/" & archivo & ".Txt"
                    android.UpdateDeviceList()


                    ' Only the first device in the list is used. When no device is connected, only
                    ' TextBox1 reports it, and the method still falls through to add the grid row.
                    If android.HasConnectedDevices Then
                        Dim sn As String = android.ConnectedDevices(0)
                        device = android.GetConnectedDevice(sn)

                        TextBox1.Text = (device.SerialNumber & " subiendo info")

                        ' The 5000 ms value is the push time-out. An exception thrown here shows a
                        ' message box and returns its text.
                        device.PushFile(rutat, subirDato, 5000) ' 5 second time-out
                    Else
                        TextBox1.Text = ("Error - No Devices Connected")

                    End If
                Else
                    ' The True argument overwrites any existing file of the same name in RutaHH.
                    File.Copy(rutat, RutaOR, True)
                End If

            Catch ex As Exception
                MessageBox.Show(ex.Message)
                genTXT = ex.Message
                Exit Function
            End Try
        Catch ex As Exception
            genTXT = ex.Message
            Exit Function

        End Try

        ' The three grid cells are an empty first column, the file name, and the exported line
        ' count.
        campos(0) = ""

        campos(1) = archivo
        campos(2) = filaT.ToString

        DataGridView3.Rows.Add(campos)

    End Function

    ''' <summary>
    ''' Returns "OK" when the RutaHH folder exists and "ERROR" when it does not or when checking
    ''' throws. In either failure case the user sees a message box first.
    ''' </summary>
    Private Function conexion(ByVal archivo As String) As String
        'puede que pase las ruta desde un txt en el banco

        Try
            Dim archivoc = RutaHH
            Dim source As String = Application.StartupPath + archivo
            If Not Directory.Exists(archivoc) Then
                MessageBox.Show("No se ha encontrado ruta de conexion con el equipo")
                Return "ERROR"
            End If

        Catch ex As Exception
            MessageBox.Show("No se ha encontrado ruta de conexion con el equipo")
            MessageBox.Show(ex.Message)
            Return "ERROR"
        End Try
        Return "OK"

    End Function

    ''' <summary>
    ''' Exports every tblBIEN record to TORTEBEX.TXT under a 12-column header and copies the file
    ''' into RutaHH. It returns the exception text on failure and Nothing on success.
    ''' </summary>
    Private Function PC_A_Handheld() As String

        Try
            Dim rutaT As String = Application.StartupPath + "\TORTEBEX.TXT"
            Dim fila As String = ""

            fila = ("ID,TAG,USUARIO,AREA,ENCONTRADO,DESC,MARCA,SERIE,OBSERVACION,EDIFICIO,PISO,ESTACION")

            Dim Stream As New StreamWriter(rutaT)

            'encabezado

            Try
                'CODIGO PRINCIPAL

                Dim com As String = "  SELECT bieF_Tag As TAG, REPLACE(bieF_Nombre_Usuario,',','.') As USUARIO, REPLACE(bieF_Area,',','.') As AREA, REPLACE(bieF_Descripcion,',','.') As DESCRIPCION, REPLACE(bieF_Marca,',','.') As MARCA, REPLACE(bieC_Serie,',','.') As SERIE, REPLACE(bieF_Observ,',','.') As OBSERVACION, REPLACE(bieF_No_Edificio,',','.') As EDIFICIO, REPLACE(bieF_Piso,',','.') As PISO, REPLACE(bieF_No_Estacion,',','.') As ESTACION   from tblBIEN "
                Dim pDataTable As New DataTable
                Dim inc As Double
                Dim contador As Double

                pDataTable = mdlFunciones.pfExecQuerySelect(com, Nothing).Tables(0)
                ' Moves the progress bar across its upper half. With 100 rows, inc is 0.5 and the
                ' bar reaches 50 + 50 = 100 after the last row. This assignment is not guarded, so
                ' an out-of-range value ends the export through the catch below.
                inc = 50 / pDataTable.Rows.Count
                contador = 0
                Stream.WriteLine(fila)
                For i% = 0 To pDataTable.Rows.Count - 1
                    contador = contador + inc
                    Dim intPart As Int32 = Int(contador)
                    pgbProgreso.Value = 50 + intPart
                    ' The line starts with a fixed ID of 1 and a fixed ENCONTRADO of 0. Column 6
                    ' is skipped, and the "," & "," leaves OBSERVACION empty, so Replace writes it
                    ' as 0. When SERIE is also empty, "MARCA,,,EDIF" becomes "MARCA,0,,EDIF", and
                    ' OBSERVACION stays empty.
                    fila = ("1," + pDataTable.Rows(i%).Item(0).ToString.Trim & "," & pDataTable.Rows(i%).Item(1).ToString.Trim & "," & pDataTable.Rows(i%).Item(2).ToString.Trim & ",0," & pDataTable.Rows(i%).Item(3).ToString.Trim & "," & pDataTable.Rows(i%).Item(4).ToString.Trim & "," & pDataTable.Rows(i%).Item(5).ToString.Trim & "," & "," & pDataTable.Rows(i%).Item(7).ToString.Trim & "," & pDataTable.Rows(i%).Item(8).ToString.Trim & "," & pDataTable.Rows(i%).Item(9).ToString.Trim & ",")
                    fila = Replace(fila, ",,", ",0,")
                    Stream.WriteLine(fila)

                Next
            Catch ex As Exception
                PC_A_Handheld = ex.Message
                Stream.Close()
                Exit Function

            End Try
            Stream.Close()
            Try

                Dim RutaOR As String = RutaHH & "\TORTEBEX.Txt"

                File.Copy(Application.StartupPath + "\TORTEBEX.Txt", RutaOR, True)

            Catch ex As Exception
                PC_A_Handheld = ex.Message
                Exit Function

            End Try
        Catch ex As Exception
            PC_A_Handheld = ex.Message
        End Try

    End Function
    ''' <summary>
    ''' Downloads TORTEBEX.txt over FTP into the startup folder, counts its data lines, then inserts
    ''' each line into tblInv with the current server date. It fills the lower half of the progress
    ''' bar. A failed download shows a message and stops. Every later error is handled inside the
    ''' method, so callers never see an exception from it.
    ''' </summary>
    Private Sub Handheld_A_PC2()
        Try
            'Importa un TXT  de Dispositivo Movil a PC (Toma las Notas del Dispositivo Movil)
            Try

                Dim Source As String = "ftp://files.example/TORTEBEX.txt"
                Dim Destination As String = Application.StartupPath & "\" & "TORTEBEX.Txt"

                Dim request As FtpWebRequest = WebRequest.Create(Source)
                request.Credentials = New NetworkCredential("ftp1@files.example", "<FTP_PASSWORD>")
                ' KeepAlive False closes the control connection once this single download is done.
                request.KeepAlive = False
                request.UseBinary = True
                request.Method = WebRequestMethods.Ftp.DownloadFile
                Using response As FtpWebResponse = request.GetResponse()
                    Using responseStream As IO.Stream = response.GetResponseStream()
                        Using fileStream As New IO.FileStream(Destination, FileMode.Create)
                            'We read 2KB at a time until we are at the end
                            Dim readCount As Integer
                            ' Reads 2048 bytes at a time until Read returns 0 at end of stream.
                            ' The final zero-length Write adds nothing to the file.
                            Dim buffer(2047) As Byte
                            Do
                                readCount = responseStream.Read(buffer, 0, buffer.Length)
                                fileStream.Write(buffer, 0, readCount)
                            Loop Until readCount = 0
                            responseStream.Close()
                            fileStream.Flush()
                            fileStream.Close()
                        End Using
                        responseStream.Close()
                    End Using
                    response.Close()
                End Using
            Catch ex As Exception
                MessageBox.Show(ex.Message)
                Exit Sub
            End Try
            ' This first pass only counts lines, to size the progress steps. It skips the header.
            ' Because VB's = treats Nothing and "" as equal, a blank line reads like end of file.
            ' Only two blank-or-missing reads in a row stop the count. A header plus 3 data lines
            ' gives contador = 3.
            Dim stream As New StreamReader(Application.StartupPath + "\TORTEBEX.TXT")
            Dim contador As Integer = 0
            Try
                stream.ReadLine()

                Dim band As Boolean = True
                While band = True
                    If stream.ReadLine() = Nothing Then
                        If stream.ReadLine() = Nothing Then
                            band = False
                            Exit While
                        End If
                    End If
                    contador = contador + 1

                End While
                stream.Close()
            Catch ex As Exception
                stream.Close()
            End Try
            'Cargar en PC
            Dim tmp As Double = 0.0
            ' Three data lines give tmp of about 16.67, so the bar climbs to 50. When contador is
            ' 0, tmp is Infinity, and the Int32 conversion on the first pass throws. The catch at
            ' the end of this block then closes the connection and reader.
            tmp = 50 / contador
            Dim cont As Double = 0
            Dim stream3 As New StreamReader(Application.StartupPath + "\TORTEBEX.TXT")
            Dim conexion As SqlClient.SqlConnection = Nothing
            Try
                Dim str As String = stream3.ReadLine()
                Dim band As Boolean = True
                Dim sql As String = ""
                Dim comando As New SqlClient.SqlCommand
                conexion = mdlFunciones.pfAbrirConexionEx
                conexion.Open()
                comando.Connection = conexion
                comando.CommandType = CommandType.Text

                While band = True
                    cont = cont + tmp
                    Dim intPart As Int32 = Int(cont)
                    Try
                        ' Values outside the bar's range throw, and the empty catch ignores them,
                        ' so progress display never stops the import.
                        pgbProgreso.Value = intPart
                    Catch ex As Exception

                    End Try
                    ' A single blank line is skipped, and the line after it is imported. Two
                    ' consecutive blank or missing reads end the import, matching the counting
                    ' pass.
                    str = stream3.ReadLine()
                    If str = Nothing Then
                        str = stream3.ReadLine()
                        If str = Nothing Then
                            band = False
                            Exit While
                        End If
                    End If
                    ' par(0) is the ID column written by the export. par(1) to par(7) map to TAG,
                    ' USUARIO, AREA, ENCONTRADO, DESC, MARCA and SERIE. A line with fewer than
                    ' eight fields throws here, and the outer catch ends the whole import.
                    Dim par() As String = str.Split(",")
                    Dim sql2 As String = "INSERT INTO [ControlActivosD].[dbo].[tblInv] ([Tag] ,[Usuario],[Area],[Encontrado],[Descripcion],[Marca],[Serie],[Fecha])"
                    sql2 = sql2 + " VALUES(@p1,@p2,@p3,@p4,@p5,@p6,@p7,GETDATE())"
                    ' The same command object is reused for every line, so the old parameters must
                    ' be cleared before adding seven new ones.
                    comando.Parameters.Clear()
                    For k As Integer = 1 To 7
                        comando.Parameters.AddWithValue("@p" & k, par(k))
                    Next
                    Try
                        sql = sql2
                        comando.CommandText = sql
                        comando.ExecuteNonQuery()
                    Catch ex As Exception
                        conexion.Close()
                        MessageBox.Show(ex.Message)
                        conexion.Open()
                    End Try
                End While
                conexion.Close()
                stream3.Close()

            Catch ex As Exception
                If conexion IsNot Nothing Then conexion.Close()
                stream3.Close()
            End Try
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Rebuilds TORTEBEX.TXT with an 8-column header from tblBIEN and uploads it over FTP, filling
    ''' the upper half of the progress bar. Query errors are ignored, so the upload still runs with
    ''' whatever lines were written. Upload errors are rethrown to the caller.
    ''' </summary>
    Private Sub PC_A_Handheld2()

        Try
            Dim rutaT As String = Application.StartupPath + "\TORTEBEX.TXT"
            Dim fila As String = ""

            fila = ("ID,TAG,USUARIO,AREA,ENCONTRADO,DESC,MARCA,SERIE")

            Dim Stream As New StreamWriter(rutaT)

            'encabezado

            Try
                'CODIGO PRINCIPAL

                Dim com As String = "  SELECT bieF_Tag As TAG, REPLACE(bieF_Nombre_Usuario,',','.') As USUARIO, REPLACE(bieF_Area,',','.') As AREA,REPLACE(bieF_Descripcion,',','.') As DESCRIPCION,REPLACE( bieF_Marca,',','.') As MARCA, REPLACE(bieC_Serie,',','.') As SERIE   from tblBIEN"

                Dim pDataTable As New DataTable
                Dim inc As Double
                Dim contador As Double

                pDataTable = mdlFunciones.pfExecQuerySelect(com, Nothing).Tables(0)
                inc = 50 / pDataTable.Rows.Count
                contador = 0
                Stream.WriteLine(fila)
                For i% = 0 To pDataTable.Rows.Count - 1
                    contador = contador + inc
                    Dim intPart As Int32 = Int(contador)
                    Try
                        pgbProgreso.Value = 50 + intPart
                    Catch ex As Exception

                    End Try

                    ' Unlike the 12-column export, the last field has no trailing comma. An empty
                    ' SERIE at the end of the line therefore stays empty, because Replace only
                    ' fills empty fields between two commas.
                    fila = ("1," + pDataTable.Rows(i%).Item(0).ToString.Trim & "," & pDataTable.Rows(i%).Item(1).ToString.Trim & "," & pDataTable.Rows(i%).Item(2).ToString.Trim & ",0," & pDataTable.Rows(i%).Item(3).ToString.Trim & "," & pDataTable.Rows(i%).Item(4).ToString.Trim & "," & pDataTable.Rows(i%).Item(5).ToString.Trim)
                    fila = Replace(fila, ",,", ",0,")
                    Stream.WriteLine(fila)

                Next
            Catch ex As Exception

            End Try
            Stream.Close()
            Try

                Dim RutaOR As String = Application.StartupPath & "\TORTEBEX.Txt"

                Dim requestStream As IO.Stream = Nothing

                Dim request As Net.FtpWebRequest = Net.WebRequest.Create("ftp://files.example/TORTEBEX.txt")
                request.Method = Net.WebRequestMethods.Ftp.UploadFile
                request.Credentials = New System.Net.NetworkCredential("ftp1@files.example", "<FTP_PASSWORD>")

                ' The whole file is read into memory and written to the request stream in one
                ' call.
                Dim b() As Byte = IO.File.ReadAllBytes(RutaOR)
                requestStream = request.GetRequestStream()
                requestStream.Write(b, 0, b.Length)
                requestStream.Close()
                requestStream.Dispose()

            Catch ex As Exception
                ' Throw without an argument rethrows the same exception. Button1_Click then shows
                ' "Sincronización Incompleta" and keeps the message in lblStatus.Tag.
                Throw
            End Try
        Catch ex As Exception
            Throw
        End Try

    End Sub


    ''' <summary>
    ''' Imports the local TORTEBEX.TXT into tblInv with the same counting pass and line rules as
    ''' Handheld_A_PC2, but with no FTP download first. The file must already be in the startup
    ''' folder.
    ''' </summary>
    Private Sub Handheld_A_PC3()

        Try

            Dim stream As New StreamReader(Application.StartupPath + "\TORTEBEX.TXT")
            Dim contador As Integer = 0
            Try


                stream.ReadLine()
                Dim band As Boolean = True
                While band = True
                    If stream.ReadLine() = Nothing Then
                        If stream.ReadLine() = Nothing Then
                            band = False
                            Exit While
                        End If
                    End If
                    contador = contador + 1

                End While
                stream.Close()
            Catch ex As Exception
                stream.Close()
            End Try
            'Cargar en PC
            Dim tmp As Double = 0.0
            tmp = 50 / contador
            Dim cont As Double = 0
            Dim stream3 As New StreamReader(Application.StartupPath + "\TORTEBEX.TXT")
            Try
                Dim str As String = stream3.ReadLine()
                Dim band As Boolean = True
                Dim sql As String = ""
                Dim conexion As SqlClient.SqlConnection
                Dim comando As New SqlClient.SqlCommand
                conexion = mdlFunciones.pfAbrirConexionEx
                conexion.Open()
                comando.Connection = conexion
                comando.CommandType = CommandType.Text

                While band = True
                    cont = cont + tmp
                    Dim intPart As Int32 = Int(cont)
                    Try
                        pgbProgreso.Value = intPart
                    Catch ex As Exception

                    End Try
                    str = stream3.ReadLine()
                    If str = Nothing Then
                        str = stream3.ReadLine()
                        If str = Nothing Then
                            band = False
                            Exit While
                        End If
                    End If
                    Dim par() As String = str.Split(",")
                    Dim sql2 As String = "INSERT INTO [ControlActivosD].[dbo].[tblInv] ([Tag] ,[Usuario],[Area],[Encontrado],[Descripcion],[Marca],[Serie],[Fecha])"
                    sql2 = sql2 + " VALUES(@p1,@p2,@p3,@p4,@p5,@p6,@p7,GETDATE())"
                    comando.Parameters.Clear()
                    For k As Integer = 1 To 7
                        comando.Parameters.AddWithValue("@p" & k, par(k))
                    Next
                    Try
                        sql = sql2
                        comando.CommandText = sql
                        comando.ExecuteNonQuery()
                    Catch ex As Exception
                        conexion.Close()
                        MessageBox.Show(ex.Message)
                    End Try
                End While
                conexion.Close()
                stream3.Close()

            Catch ex As Exception

                stream3.Close()
            End Try
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Writes the same 8-column TORTEBEX.TXT as PC_A_Handheld2 and then calls ClientCode. If the
    ''' query fails, a message is shown and ClientCode is not called.
    ''' </summary>
    Private Sub PC_A_Handheld3()

        Try
            Dim rutaT As String = Application.StartupPath + "\TORTEBEX.TXT"
            Dim fila As String = ""

            fila = ("ID,TAG,USUARIO,AREA,ENCONTRADO,DESC,MARCA,SERIE")

            Dim Stream As New StreamWriter(rutaT)

            'encabezado

            Try
                'CODIGO PRINCIPAL

                Dim com As String = "  SELECT bieF_Tag As TAG, REPLACE(bieF_Nombre_Usuario,',','.') As USUARIO, REPLACE(bieF_Area,',','.') As AREA,REPLACE(bieF_Descripcion,',','.') As DESCRIPCION,REPLACE( bieF_Marca,',','.') As MARCA, REPLACE(bieC_Serie,',','.') As SERIE   from tblBIEN"

                Dim pDataTable As New DataTable
                Dim inc As Double
                Dim contador As Double

                pDataTable = mdlFunciones.pfExecQuerySelect(com, Nothing).Tables(0)
                inc = 50 / pDataTable.Rows.Count
                contador = 0
                Stream.WriteLine(fila)
                For i% = 0 To pDataTable.Rows.Count - 1
                    contador = contador + inc
                    Dim intPart As Int32 = Int(contador)
                    Try
                        pgbProgreso.Value = 50 + intPart
                    Catch ex As Exception

                    End Try

                    ' The " """ literal is a space followed by one double-quote character, so
                    ' every line ends with SERIE, a space and a quote.
                    fila = ("1," + pDataTable.Rows(i%).Item(0).ToString.Trim & "," & pDataTable.Rows(i%).Item(1).ToString.Trim & "," & pDataTable.Rows(i%).Item(2).ToString.Trim & ",0," & pDataTable.Rows(i%).Item(3).ToString.Trim & "," & pDataTable.Rows(i%).Item(4).ToString.Trim & "," & pDataTable.Rows(i%).Item(5).ToString.Trim & " """)
                    fila = Replace(fila, ",,", ",0,")
                    Stream.WriteLine(fila)

                Next
            Catch ex As Exception
                Stream.Close()
                MessageBox.Show(ex.Message)
                Exit Sub
            End Try
            Stream.Close()

            ClientCode()
        Catch ex As Exception

        End Try

    End Sub
#Region " Timers "

    ''' <summary>
    ''' Animates the form height. While growing, it adds 2 pixels and lengthens the interval by 1 ms
    ''' per tick, so starting at 237 pixels and 10 ms it stops after passing 310. While shrinking,
    ''' it removes 4 pixels per tick down to 237. Each end point disables the timer, resets the
    ''' interval to 10 and flips Estado.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        tiempo += Timer2.Interval
        If Estado = 0 Then
            If Me.Height >= 310 Then
                Estado = 1
                Timer2.Interval = 10
                Timer2.Enabled = False
                tiempo = 0
                Exit Sub
            End If
            Me.Height = Me.Height + 2
            Timer2.Interval = Timer2.Interval + 1
        Else
            If Me.Height <= 237 Then
                Estado = 0
                Timer2.Interval = 10
                Timer2.Enabled = False
                tiempo = 0
                Exit Sub
            End If
            Me.Height = Me.Height - 4
        End If
    End Sub

#End Region
    Private Sub GroupBox1_Enter(sender As Object, e As EventArgs) Handles GroupBox1.Enter

    End Sub

    ''' <summary>
    ''' Lets the user pick the folder genTXT3 copies its files into. The dialog starts at the
    ''' current TxtRutaDatos path, and the choice is saved as setting "Ruta1".
    ''' </summary>
    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click

        Try
            Dim folderDlg As New FolderBrowserDialog
            folderDlg.Description = "Ruta para Guardar Información del Sistema"
            folderDlg.RootFolder = System.Environment.SpecialFolder.MyComputer
            folderDlg.ShowNewFolderButton = True
            folderDlg.SelectedPath = TxtRutaDatos.Text
            If (folderDlg.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then
                TxtRutaDatos.Text = folderDlg.SelectedPath
                SaveSetting("ControldeActivos", "General", "Ruta1", TxtRutaDatos.Text)
            End If
            folderDlg = Nothing
        Catch ex As Exception
        End Try

    End Sub

    Private Sub TxtRutaDatos_TextChanged(sender As Object, e As EventArgs) Handles TxtRutaDatos.TextChanged
        ' Saves on every change, so the path typed or picked is restored from the same "Ruta1"
        ' setting. Setting Text in Button8_Click also triggers this handler.
        SaveSetting("ControldeActivos", "General", "Ruta1", TxtRutaDatos.Text)
    End Sub

    ''' <summary>
    ''' Runs a full exchange in a fixed order: the FTP import fills progress 0 to 50, then the
    ''' export and upload fill 50 to 100. Handheld_A_PC2 handles its own errors, so only upload
    ''' failures from PC_A_Handheld2 reach this catch.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        Try
            pgbProgreso.Minimum = 0
            pgbProgreso.Maximum = 100

            lblStatus.Text = "Sincronizando..."
            ' Clearing Tag means that after a successful run, clicking the label shows no stale
            ' error text.
            lblStatus.Tag = "" 'Reseteo

            Handheld_A_PC2()
            PC_A_Handheld2()
            lblStatus.Text = "Sincronización Terminada"
            pgbProgreso.Value = 100

        Catch ex As Exception
            lblStatus.Text = "Sincronización Incompleta"
            lblStatus.Tag = ex.Message
        End Try
    End Sub

    Private Sub lblStatus_Click(sender As Object, e As EventArgs) Handles lblStatus.Click
        ' Shows the message stored by the last failed synchronization.
        MessageBox.Show(lblStatus.Tag)
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs)

    End Sub
    ''' <summary>
    ''' Writes the first total columns of each row, each followed by "|". For example, the row ("A",
    ''' " B ", "") with total 3 becomes "A|B||". Empty fields are not filled with 0. The file is
    ''' copied into the TxtRutaDatos folder, and a grid row and a completion note in TextBox1 are
    ''' added. A total larger than the column count throws, and the method returns that message.
    ''' </summary>
    Private Function genTXT3(ByVal consulta As String, ByVal total As Int32, ByVal encabeza As String, ByVal archivo As String) As String
        Dim campos(2) As String
        Dim filaT As Integer = 0
        Try
            Dim rutaT As String = Application.StartupPath + "\" + archivo + ".TXT"
            Dim fila As String = ""

            fila = encabeza

            Dim Stream As New StreamWriter(rutaT)

            'encabezado

            Try
                'CODIGO PRINCIPAL

                Dim com As String = consulta
                Dim pDataTable As New DataTable
                Dim inc As Double
                Dim contador As Double
                pDataTable = mdlFunciones.pfExecQuerySelect(com, Nothing).Tables(0)
                inc = 50 / pDataTable.Rows.Count
                contador = 0
                Stream.WriteLine(fila)

                For i% = 0 To pDataTable.Rows.Count - 1
                    contador = contador + inc
                    Dim intPart As Int32 = Int(contador)
                    fila = ""
                    For col% = 0 To total - 1
                        fila = fila + pDataTable.Rows(i%).Item(col%).ToString.Trim & "|"
                    Next
                    filaT = filaT + 1
                    Stream.WriteLine(fila)
                Next
            Catch ex As Exception
                genTXT3 = ex.Message
                Stream.Close()
                Exit Function
            End Try
            Stream.Close()
            Try

                Dim RutaOR As String = TxtRutaDatos.Text & "\" & archivo & ".Txt"
                rutat = Application.StartupPath & "\" & archivo & ".Txt"
                Dim subirDato = "/sdcard/" & archivo & ".Txt"

                ' Overwrites any file of the same name in the chosen folder. If the folder path is
                ' empty or missing, the copy throws, and the method shows and returns the message.
                File.Copy(rutat, RutaOR, True)

            Catch ex As Exception
                MessageBox.Show(ex.Message)
                genTXT3 = ex.Message
                Exit Function
            End Try
        Catch ex As Exception
            genTXT3 = ex.Message
            Exit Function

        End Try

        campos(0) = ""

        campos(1) = archivo
        campos(2) = filaT.ToString

        DataGridView3.Rows.Add(campos)

        TextBox1.Text = (TextBox1.Text & vbCrLf & "Transferencia finalizada")

    End Function

End Class
