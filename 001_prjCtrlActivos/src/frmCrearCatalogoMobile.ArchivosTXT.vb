' Builds pipe-delimited catalog text files from database queries, pushes them to a connected
' Android device, and collects them back into a timestamped local backup folder. The button
' handler runs one generation call per catalog in a fixed order and advances an 18-step progress
' bar between calls. genTXT2 shows the full cycle for one file: query, write into the application
' folder, push to /sdcard/ on the first connected device, then log the file name and row count in
' DataGridView3. respaldarinfo runs the other way, pulling each known file from the device or
' copying it from the RutaHH folder, chosen by CheckBox1. The RutaHH path, the android helper and
' the device field are shared form state, and RutaHH is loaded from settings by the button
' handler.
Imports System.IO
Imports TortebexInfoSystem
Partial Public Class frmCrearCatalogoMobile
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Status label that genTXT2 sets to the serial number of the device being pushed to, or to a
    ''' no-device message.
    ''' </summary>
    Friend WithEvents Label1 As System.Windows.Forms.Label
    ''' <summary>
    ''' Read only by the button handler, which turns its checked state into an SI/NO value.
    ''' </summary>
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox


#Region "TXT"
    ''' <summary>
    ''' Runs consulta, writes the header and one line per row to &lt;StartupPath&gt;\archivo.TXT,
    ''' pushes that file to /sdcard/ on the first connected device, and logs the file and its row
    ''' count in DataGridView3. total is the number of leading columns written per row, so it must
    ''' not exceed the query's column count: with total 3 on a two-column result, dt.Rows(i)(2)
    ''' throws and the function returns that exception message. Every failure returns the exception
    ''' text; a run that reaches the end has no Return, so the caller gets Nothing.
    ''' </summary>
    Private Function genTXT2(ByVal consulta As String, ByVal total As Integer, ByVal encabeza As String, ByVal archivo As String) As String
        ' Rows written so far; it becomes the count shown in DataGridView3 and stays 0 for an
        ' empty result.
        Dim conteo As Integer = 0
        Try
            ' Local path, e.g. archivo "MARCA" gives <StartupPath>\MARCA.TXT; the StreamWriter
            ' overwrites an existing file of that name.
            Dim Ruta As String = Application.StartupPath & "\" & archivo & ".TXT"
            Dim Cadena As String = ""
            ' The header is written verbatim as the first line, e.g. "IDMARCA, NOMBRE_MARCA", so
            ' it is comma-separated while the data lines use "|".
            Cadena = encabeza
            ' Opened before the inner Try so its Catch can close it; if the constructor itself
            ' fails, the outer Catch returns the message and nothing is pushed.
            Dim objWriter As New System.IO.StreamWriter(Ruta)

            Try
                Dim str As String
                str = consulta
                Dim dt As New DataTable

                ' Only the first table of the returned set is read.
                dt = pfExecQuerySelect(str).Tables(0)
                Dim prg As Double
                Dim PrgAnterior As Double
                prg = 50 / (dt.Rows.Count)

                PrgAnterior = 0
                objWriter.WriteLine(Cadena)

                ' One output line per row, in the order the query returns the rows.
                For i = 0 To dt.Rows.Count - 1
                    PrgAnterior = PrgAnterior + prg
                    Cadena = ""
                    For j = 0 To total - 1 'columnas
                        ' Each value is trimmed and followed by a pipe, so a row holding "7 " and
                        ' "Dell" with total 2 becomes "7|Dell|", trailing pipe included.
                        Cadena = Cadena & dt.Rows(i)(j).ToString.Trim & "|"
                    Next
                    conteo = conteo + 1
                    objWriter.WriteLine(Cadena)
                Next
            Catch ex As Exception
                ' Closing before the early return releases the file handle, so a later run can
                ' rewrite the same file.
                objWriter.Close()
                Return (ex.Message)
            End Try

            ' The writer must be closed, which flushes its buffer, before the push below reads the
            ' file from disk.
            objWriter.Close()
            ''pasar el archivo de texto generado a la HH
            Try
                Dim RutaDestino As String
                RutaDestino = RutaHH & "\" & archivo & ".Txt"
                Dim RutaOrigen As String
                RutaOrigen = Application.StartupPath & "\" & archivo & ".Txt"
                Dim destinationPath As String
                ' Device path keeps the base name and uses a .Txt extension.
                destinationPath = "/sdcard/" & archivo & ".Txt"
                ' The list is refreshed before it is checked, so a device plugged in after the
                ' form opened is found.
                android.UpdateDeviceList()
                If android.HasConnectedDevices Then
                    ' With several devices attached, only the first serial number is used; the
                    ' form-level device field is overwritten on each call and is also used by
                    ' respaldarinfo.
                    Dim s As String = android.ConnectedDevices(0)
                    device = android.GetConnectedDevice(s)

                    Label1.Text = device.SerialNumber & " subiendo info"
                    ' The push gets 5000 as its timeout; an exception here shows a message box and
                    ' returns before DataGridView3 is updated.
                    device.PushFile(RutaOrigen, destinationPath, 5000)
                Else
                    ' A missing device does not end the function: it falls through, still logs the
                    ' file and appends the completion text.
                    Label1.Text = "Error - No Devices Connected"
                End If

            Catch ex As Exception
                MessageBox.Show(ex.Message)
                Return (ex.Message)
            End Try
        Catch ex As Exception
            Return (ex.Message)
        End Try

        ' Grid row: empty first cell, the base file name, and the number of data lines written,
        ' header excluded.
        Dim row As String() = New String() {"", archivo, conteo.ToString}
        DataGridView3.Rows.Add(row)
        ' Appends instead of replacing, so the text box gains one line per generated file.
        TextBox1.Text &= vbCrLf & "Transferencia finalizada"
    End Function
#End Region


    ''' <summary>
    ''' Regenerates every catalog file in sequence. CheckBox1's state is saved as av2 before
    ''' anything else, and when it is unchecked the conexion check below can stop the whole run. The
    ''' three grids are cleared first, so DataGridView3 lists only the files logged during this run.
    ''' </summary>
    Private Sub Button3_Click_1(sender As Object, e As EventArgs) Handles Button3.Click
        Me.Cursor = Cursors.WaitCursor
        If CheckBox1.Checked = True Then
            ' SaveSetting writes to the ControldeActivos/General section used by Visual Basic's
            ' GetSetting/SaveSetting functions, where the other settings read here also live.
            SaveSetting("ControldeActivos", "General", "av2", "SI")
        Else
            SaveSetting("ControldeActivos", "General", "av2", "NO")
        End If

        Dim av4x As String
        If CheckBox2.Checked = True Then
            av4x = "SI"
        Else
            av4x = "NO"
        End If
        'NO PUEDE A GENRA TXT TOTAL

        DataGridView1.Rows.Clear()
        DataGridView2.Rows.Clear()
        DataGridView3.Rows.Clear()
        ' Ruta1 supplies RutaHH, the folder respaldarinfo copies from when CheckBox1 is unchecked.
        RutaHH = GetSetting("ControldeActivos", "General", "Ruta1", "")
        If CheckBox1.Checked = False Then
            ' Applies only with CheckBox1 unchecked: if the text conexion returns for TORTEBEX.txt
            ' contains "RRO", the cursor is restored and the handler exits before any file is
            ' generated.
            If conexion("TORTEBEX.txt").Contains("RRO") = True Then

                Me.Cursor = Cursors.Default
                Exit Sub
            End If


        End If

        Dim func As Integer = cboFuncionario.Text.Length
        ' The bar has 18 steps, and the last value, 18, is set after genTXTBien finishes.
        pgbProgreso.Maximum = 18
        pgbProgreso.Minimum = 0
        pgbProgreso.Value = 1
        RutaHH = GetSetting("ControldeActivos", "General", "Ruta1", "")
        genTXT("SELECT top 1 * FROM tblMarca", 1203, "VERSION, VERSION", "VERSION")

        ' Value is set to 1 again here, and 2 is later set twice, so the bar does not move after
        ' every call.
        pgbProgreso.Value = 1

        genTXT("SELECT top 1 * FROM tblMarca", 10, "USERCODE, NOMBRE", "USER")
        pgbProgreso.Value = 2

        ''XREGION
        genTXT("SELECT * FROM tblMarca", 2, "IDMARCA, NOMBRE_MARCA", "MARCA")

        pgbProgreso.Value = 2
        ''XREGION
        genTXT("SELECT * FROM tblTipoPropiedad", 2, "IDTP, TIPO_PROPIEDAD", "TIPOPROPIEDAD")

        pgbProgreso.Value = 3
        ''XREGION
        genTXT("SELECT * FROM tblClaseActivo", 2, "IDCLASE_ACTIVO, CLASE_ACTIVO", "CLASEACTIVO")

        pgbProgreso.Value = 4
        'REGION

        Dim str As String = ""


        ' Companies linked to the configured business unit; REPLACE strips commas from
        ' NombreEmpresa in the result, and distinct collapses identical rows produced by the join.
        str += " SELECT  distinct (tblEmpresa.idEmpresa) , REPLACE(NombreEmpresa,',','') as NombreEmpresa , idUnidadNegocio FROM tblEmpresa"
        str += " inner join tblUnidadNegocio on tblEmpresa.idEmpresa = tblUnidadNegocio.idEmpresa "
        ' Val turns the stored idUnidadNegocio setting into a number before it is concatenated,
        ' e.g. a stored "7" ends the query with "= 7"; the same filter recurs in the unit-scoped
        ' queries below.
        str += " where tblUnidadNegocio.idunidadnegocio = " & Val(GetSetting("ControldeActivos", "General", "idUnidadNegocio", ""))

        ' 2 matches the two header names, while the query selects three columns: company id, name
        ' and unit id.
        genTXT(str, 2, "IDEMPRESA, NOMBRE_EMPRESA", "EMPRESA")
        pgbProgreso.Value = 5

        str = ""
        ' Regions that contain at least one building of this unit, reached through tblEdificio,
        ' tblUbicacion and tblRegion; distinct merges rows repeated by several buildings at one
        ' location.
        str += " Select distinct tblRegion.[idRegion]"
        str += " ,[NombreRegion]"
        str += " ,tblUbicacion.[idUbicacion]"
        str += " ,[idUN]"
        str += " FROM [tblEdificio]"
        str += " INNER JOIN tblUnidadNegocio on idUN = idUnidadNegocio"
        str += " INNER JOIN tblUbicacion on tblUbicacion.idUbicacion = tblEdificio.idUbicacion"


        str += " inner join tblRegion on tblRegion.idRegion = tblUbicacion.idRegion  where tblUnidadNegocio.idunidadnegocio = " & Val(GetSetting("ControldeActivos", "General", "idUnidadNegocio", ""))

        ' 2 matches the header's two names, though the query selects four columns in the order
        ' region id, region name, location id, unit id.
        genTXT(str, 2, "IDREGION, NOMBRE_REGION", "REGION")

        pgbProgreso.Value = 6
        ''XREGION
        genTXT("SELECT * FROM tblEstacion", 2, "IDESTACION, NOMBRE_ESTACION", "ESTACION")

        pgbProgreso.Value = 7
        genTXT("SELECT * FROM tblDescripcion", 2, "IDDESCRIPCION, DESCRIPCION", "DESCRIPCION")
        pgbProgreso.Value = 8
        ''XREGION
        genTXT("SELECT * FROM tblArea", 2, "IDAREA, NOMBRE_AREA", "AREA")
        pgbProgreso.Value = 9
        ' Filtered to the configured unit id, so this catalog holds only the rows carrying that
        ' id.
        genTXT("SELECT * FROM tblUnidadNegocio where idUnidadNegocio = " & Val(GetSetting("ControldeActivos", "General", "idUnidadNegocio", "")), 3, "IDUN, UNIDAD_NEGOCIO, IDEMPRESA", "UNIDADNEGOCIO")

        pgbProgreso.Value = 10

        str = ""
        ' The four aliased columns line up with the four header names passed below, and only cost
        ' centers of the configured unit are selected.
        str += " Select distinct idCentroCostos"
        str += ",NombreCC as CentroCostos"
        str += ",CodigoSAPCC as CodigoSAP"
        str += ",tblCentroCostos.idUnidadNegocio as UnidadNegocio"
        str += " from tblCentroCostos"
        str += " INNER JOIN tblUnidadNegocio"
        str += " on tblCentroCostos.idUnidadNegocio = tblUnidadNegocio.idUnidadNegocio where tblUnidadNegocio.idunidadnegocio =" & Val(GetSetting("ControldeActivos", "General", "idUnidadNegocio", ""))

        genTXT(str, 4, "IDCC, CENTRO_COSTOS, SAP,IDUN", "CENTROCOSTOS")
        pgbProgreso.Value = 11
        genTXT("SELECT * FROM tblTipoActivo", 3, "IDTP, TIPO_ACTIVO, IDCLASEACTIVO", "TIPOACTIVO")
        pgbProgreso.Value = 12
        genTXT("SELECT * FROM tblModelo", 2, "IDMODELO, MODELO", "MODELO")
        pgbProgreso.Value = 13


        str = ""
        ' Locations used by this unit's buildings, with their region; 3 is passed for the three
        ' header names while idUN is a fourth selected column.
        str += " Select distinct tblUbicacion.idUbicacion"
        str += " ,NombreUbicacion"
        str += " ,tblUbicacion.idRegion"
        str += " ,[idUN]"
        str += " FROM [tblEdificio]"
        str += " INNER JOIN tblUnidadNegocio on idUN = idUnidadNegocio"
        str += " INNER JOIN tblUbicacion on tblUbicacion.idUbicacion = tblEdificio.idUbicacion"

        str += " inner join tblRegion on tblRegion.idRegion = tblUbicacion.idRegion where tblUnidadNegocio.idunidadnegocio =" & Val(GetSetting("ControldeActivos", "General", "idUnidadNegocio", ""))

        genTXT(str, 3, "IDUBICACION, UBICACION, REGION", "UBICACION")


        pgbProgreso.Value = 14
        str = ""
        ' No progress step follows this query or the PISO one, so the bar stays at 14 across both
        ' calls.
        str += " SELECT  [idEdificio]"
        str += " ,[NombreEdificio]"
        str += " ,[idUbicacion]"
        str += " ,[idUN]"
        str += " FROM [tblEdificio]"
        str += " INNER JOIN tblUnidadNegocio on idUN = idUnidadNegocio where tblUnidadNegocio.idunidadnegocio = " & Val(GetSetting("ControldeActivos", "General", "idUnidadNegocio", ""))
        genTXT(str, 3, "IDEDIFICIO, EDIFICIO, UBICACION", "EDIFICIO")

        str = ""
        ' Floors reached through their building and the unit join; distinct removes repeated rows
        ' from that join chain.
        str += " SELECT distinct [idPiso]"
        str += " ,[NombrePiso]"
        str += " ,tblpiso.[idEdificio]"
        str += " , idubicacion"
        str += " , idUN"
        str += " FROM [tblPiso]"
        str += " inner join tblEdificio on tblPiso.idEdificio = tblEdificio.idEdificio"

        str += " INNER JOIN tblUnidadNegocio on idUN = idUnidadNegocio where tblUnidadNegocio.idunidadnegocio = " & Val(GetSetting("ControldeActivos", "General", "idUnidadNegocio", ""))

        genTXT(str, 3, "IDPISO, PISO, EDIFICIO", "PISO")


        pgbProgreso.Value = 15
        ' Like the other plain SELECT * catalogs, this one is not filtered by business unit.
        genTXT("SELECT * FROM tblFuncionarios", 3, "IDFUNCIONARIOS, NOMBRE, NUMERO", "FUNCIONARIOS")
        pgbProgreso.Value = 16
        'Fin REGION

        genTXT("SELECT * FROM tblEdoConserv", 1, "ESTADO", "EDOCONSERV")
        pgbProgreso.Value = 17

        ' genTXTBien produces the xBIENES catalog that respaldarinfo later collects as
        ' xBIENES.txt.
        genTXTBien("xBIENES")
        pgbProgreso.Value = 18

        ' Shown after every call has run; the values returned by the genTXT calls are not checked.
        MessageBox.Show("Proceso finalizado")
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Collects each known catalog file into a new folder under C:\ControlActivos\Sincronización\,
    ''' pulling from the device's /sdcard/ when CheckBox1 is checked and copying from RutaHH
    ''' otherwise. Each file has its own Try with an empty Catch, so a missing file or absent device
    ''' skips only that file and the rest continue. VERSION.txt, which the button handler generates,
    ''' is not among the files collected.
    ''' </summary>
    Private Sub respaldarinfo()
        '=============================================
        'Copiando archivos .txt al directorio base del equipo
        Dim subDirectorio As String = DateTime.Now.ToString("ddMMyyyy_HHmmss", System.Globalization.CultureInfo.InvariantCulture)
        ' The folder name is the current time as day, month, four-digit year, underscore, then
        ' 24-hour hours, minutes, seconds in the invariant culture, so two runs in the same second
        ' share a folder. A creation failure is ignored, and each copy below then fails inside its
        ' own Try.
        Try
            System.IO.Directory.CreateDirectory("C:\ControlActivos\Sincronización\" & subDirectorio)
        Catch ex As Exception

        End Try


        Try
            Dim FileName As String = "AREA.txt"
            ' RutaHH is joined to the name with no separator, so the Ruta1 setting must end in a
            ' backslash for this source path to resolve.
            Dim origen As String = RutaHH & FileName
            Dim destino As String = "C:\ControlActivos\Sincronización\" & subDirectorio & "\" & FileName
            ' CheckBox1 is read again in each block, so the source is decided per file at the
            ' moment the block runs.
            If CheckBox1.Checked = True Then

                Dim destinationPath As String
                destinationPath = "/sdcard/" & FileName
                ' Every block refreshes the list and fetches the first device again, so the shared
                ' device field ends up holding whichever device was first during the last pull.
                android.UpdateDeviceList()
                If android.HasConnectedDevices Then
                    Dim serialNumber As String = android.ConnectedDevices(0)
                    device = android.GetConnectedDevice(serialNumber)

                    ' Assignment replaces the text box content, so after the run it shows only the
                    ' last file's status, whereas genTXT2 appends to it.
                    TextBox1.Text = device.SerialNumber & " bajando info"
                    ' Pulls /sdcard/AREA.txt into the backup folder, with 5000 as the timeout.
                    device.PullFile(destinationPath, destino, 5000)
                Else
                    TextBox1.Text = "Error - No Devices Connected"
                End If
            Else
                ' The overwrite flag True lets a second run landing in the same folder replace the
                ' file instead of throwing.
                File.Copy(origen, destino, True)
            End If
        Catch ex As Exception

        End Try

        Try
            ' Same pattern as the AREA block; only FileName changes from block to block.
            Dim FileName As String = "CENTROCOSTOS.txt"
            Dim origen As String = RutaHH & FileName
            Dim destino As String = "C:\ControlActivos\Sincronización\" & subDirectorio & "\" & FileName
            If CheckBox1.Checked = True Then

                Dim destinationPath As String
                destinationPath = "/sdcard/" & FileName
                android.UpdateDeviceList()
                If android.HasConnectedDevices Then
                    Dim serialNumber As String = android.ConnectedDevices(0)
                    device = android.GetConnectedDevice(serialNumber)

                    TextBox1.Text = device.SerialNumber & " bajando info"
                    device.PullFile(destinationPath, destino, 5000)
                Else
                    TextBox1.Text = "Error - No Devices Connected"
                End If
            Else
                File.Copy(origen, destino, True)
            End If
        Catch ex As Exception

        End Try


        Try
            Dim FileName As String = "CLASEACTIVO.txt"
            Dim origen As String = RutaHH & FileName
            Dim destino As String = "C:\ControlActivos\Sincronización\" & subDirectorio & "\" & FileName
            If CheckBox1.Checked = True Then

                Dim destinationPath As String
                destinationPath = "/sdcard/" & FileName
                android.UpdateDeviceList()
                If android.HasConnectedDevices Then
                    Dim serialNumber As String = android.ConnectedDevices(0)
                    device = android.GetConnectedDevice(serialNumber)

                    TextBox1.Text = device.SerialNumber & " bajando info"
                    device.PullFile(destinationPath, destino, 5000)
                Else
                    TextBox1.Text = "Error - No Devices Connected"
                End If
            Else
                File.Copy(origen, destino, True)
            End If
        Catch ex As Exception

        End Try


        Try
            Dim FileName As String = "DESCRIPCION.txt"
            Dim origen As String = RutaHH & FileName
            Dim destino As String = "C:\ControlActivos\Sincronización\" & subDirectorio & "\" & FileName
            If CheckBox1.Checked = True Then

                Dim destinationPath As String
                destinationPath = "/sdcard/" & FileName
                android.UpdateDeviceList()
                If android.HasConnectedDevices Then
                    Dim serialNumber As String = android.ConnectedDevices(0)
                    device = android.GetConnectedDevice(serialNumber)

                    TextBox1.Text = device.SerialNumber & " bajando info"
                    device.PullFile(destinationPath, destino, 5000)
                Else
                    TextBox1.Text = "Error - No Devices Connected"
                End If
            Else
                File.Copy(origen, destino, True)
            End If
        Catch ex As Exception

        End Try


        Try
            Dim FileName As String = "EDIFICIO.txt"
            Dim origen As String = RutaHH & FileName
            Dim destino As String = "C:\ControlActivos\Sincronización\" & subDirectorio & "\" & FileName
            If CheckBox1.Checked = True Then

                Dim destinationPath As String
                destinationPath = "/sdcard/" & FileName
                android.UpdateDeviceList()
                If android.HasConnectedDevices Then
                    Dim serialNumber As String = android.ConnectedDevices(0)
                    device = android.GetConnectedDevice(serialNumber)

                    TextBox1.Text = device.SerialNumber & " bajando info"
                    device.PullFile(destinationPath, destino, 5000)
                Else
                    TextBox1.Text = "Error - No Devices Connected"
                End If
            Else
                File.Copy(origen, destino, True)
            End If
        Catch ex As Exception

        End Try


        Try
            ' EDOCONSERV is the one-column catalog that the button handler generates last among
            ' its genTXT calls.
            Dim FileName As String = "EDOCONSERV.txt"
            Dim origen As String = RutaHH & FileName
            Dim destino As String = "C:\ControlActivos\Sincronización\" & subDirectorio & "\" & FileName
            If CheckBox1.Checked = True Then

                Dim destinationPath As String
                destinationPath = "/sdcard/" & FileName
                android.UpdateDeviceList()
                If android.HasConnectedDevices Then
                    Dim serialNumber As String = android.ConnectedDevices(0)
                    device = android.GetConnectedDevice(serialNumber)

                    TextBox1.Text = device.SerialNumber & " bajando info"
                    device.PullFile(destinationPath, destino, 5000)
                Else
                    TextBox1.Text = "Error - No Devices Connected"
                End If
            Else
                File.Copy(origen, destino, True)
            End If
        Catch ex As Exception

        End Try


        Try
            Dim FileName As String = "EMPRESA.txt"
            Dim origen As String = RutaHH & FileName
            Dim destino As String = "C:\ControlActivos\Sincronización\" & subDirectorio & "\" & FileName
            If CheckBox1.Checked = True Then

                Dim destinationPath As String
                destinationPath = "/sdcard/" & FileName
                android.UpdateDeviceList()
                If android.HasConnectedDevices Then
                    Dim serialNumber As String = android.ConnectedDevices(0)
                    device = android.GetConnectedDevice(serialNumber)

                    TextBox1.Text = device.SerialNumber & " bajando info"
                    device.PullFile(destinationPath, destino, 5000)
                Else
                    TextBox1.Text = "Error - No Devices Connected"
                End If
            Else
                File.Copy(origen, destino, True)
            End If
        Catch ex As Exception

        End Try


        Try
            Dim FileName As String = "ESTACION.txt"
            Dim origen As String = RutaHH & FileName
            Dim destino As String = "C:\ControlActivos\Sincronización\" & subDirectorio & "\" & FileName
            If CheckBox1.Checked = True Then

                Dim destinationPath As String
                destinationPath = "/sdcard/" & FileName
                android.UpdateDeviceList()
                If android.HasConnectedDevices Then
                    Dim serialNumber As String = android.ConnectedDevices(0)
                    device = android.GetConnectedDevice(serialNumber)

                    TextBox1.Text = device.SerialNumber & " bajando info"
                    device.PullFile(destinationPath, destino, 5000)
                Else
                    TextBox1.Text = "Error - No Devices Connected"
                End If
            Else
                File.Copy(origen, destino, True)
            End If
        Catch ex As Exception

        End Try


        Try
            Dim FileName As String = "FUNCIONARIOS.txt"
            Dim origen As String = RutaHH & FileName
            Dim destino As String = "C:\ControlActivos\Sincronización\" & subDirectorio & "\" & FileName
            If CheckBox1.Checked = True Then

                Dim destinationPath As String
                destinationPath = "/sdcard/" & FileName
                android.UpdateDeviceList()
                If android.HasConnectedDevices Then
                    Dim serialNumber As String = android.ConnectedDevices(0)
                    device = android.GetConnectedDevice(serialNumber)

                    TextBox1.Text = device.SerialNumber & " bajando info"
                    device.PullFile(destinationPath, destino, 5000)
                Else
                    TextBox1.Text = "Error - No Devices Connected"
                End If
            Else
                File.Copy(origen, destino, True)
            End If
        Catch ex As Exception

        End Try


        Try
            Dim FileName As String = "MARCA.txt"
            Dim origen As String = RutaHH & FileName
            Dim destino As String = "C:\ControlActivos\Sincronización\" & subDirectorio & "\" & FileName
            If CheckBox1.Checked = True Then

                Dim destinationPath As String
                destinationPath = "/sdcard/" & FileName
                android.UpdateDeviceList()
                If android.HasConnectedDevices Then
                    Dim serialNumber As String = android.ConnectedDevices(0)
                    device = android.GetConnectedDevice(serialNumber)

                    TextBox1.Text = device.SerialNumber & " bajando info"
                    device.PullFile(destinationPath, destino, 5000)
                Else
                    TextBox1.Text = "Error - No Devices Connected"
                End If
            Else
                File.Copy(origen, destino, True)
            End If
        Catch ex As Exception

        End Try


        Try
            Dim FileName As String = "MODELO.txt"
            Dim origen As String = RutaHH & FileName
            Dim destino As String = "C:\ControlActivos\Sincronización\" & subDirectorio & "\" & FileName
            If CheckBox1.Checked = True Then

                Dim destinationPath As String
                destinationPath = "/sdcard/" & FileName
                android.UpdateDeviceList()
                If android.HasConnectedDevices Then
                    Dim serialNumber As String = android.ConnectedDevices(0)
                    device = android.GetConnectedDevice(serialNumber)

                    TextBox1.Text = device.SerialNumber & " bajando info"
                    device.PullFile(destinationPath, destino, 5000)
                Else
                    TextBox1.Text = "Error - No Devices Connected"
                End If
            Else
                File.Copy(origen, destino, True)
            End If
        Catch ex As Exception

        End Try


        Try
            Dim FileName As String = "PISO.txt"
            Dim origen As String = RutaHH & FileName
            Dim destino As String = "C:\ControlActivos\Sincronización\" & subDirectorio & "\" & FileName
            If CheckBox1.Checked = True Then

                Dim destinationPath As String
                destinationPath = "/sdcard/" & FileName
                android.UpdateDeviceList()
                If android.HasConnectedDevices Then
                    Dim serialNumber As String = android.ConnectedDevices(0)
                    device = android.GetConnectedDevice(serialNumber)

                    TextBox1.Text = device.SerialNumber & " bajando info"
                    device.PullFile(destinationPath, destino, 5000)
                Else
                    TextBox1.Text = "Error - No Devices Connected"
                End If
            Else
                File.Copy(origen, destino, True)
            End If
        Catch ex As Exception

        End Try


        Try
            Dim FileName As String = "REGION.txt"
            Dim origen As String = RutaHH & FileName
            Dim destino As String = "C:\ControlActivos\Sincronización\" & subDirectorio & "\" & FileName
            If CheckBox1.Checked = True Then

                Dim destinationPath As String
                destinationPath = "/sdcard/" & FileName
                android.UpdateDeviceList()
                If android.HasConnectedDevices Then
                    Dim serialNumber As String = android.ConnectedDevices(0)
                    device = android.GetConnectedDevice(serialNumber)

                    TextBox1.Text = device.SerialNumber & " bajando info"
                    device.PullFile(destinationPath, destino, 5000)
                Else
                    TextBox1.Text = "Error - No Devices Connected"
                End If
            Else
                File.Copy(origen, destino, True)
            End If
        Catch ex As Exception

        End Try


        Try
            Dim FileName As String = "TIPOACTIVO.txt"
            Dim origen As String = RutaHH & FileName
            Dim destino As String = "C:\ControlActivos\Sincronización\" & subDirectorio & "\" & FileName
            If CheckBox1.Checked = True Then

                Dim destinationPath As String
                destinationPath = "/sdcard/" & FileName
                android.UpdateDeviceList()
                If android.HasConnectedDevices Then
                    Dim serialNumber As String = android.ConnectedDevices(0)
                    device = android.GetConnectedDevice(serialNumber)

                    TextBox1.Text = device.SerialNumber & " bajando info"
                    device.PullFile(destinationPath, destino, 5000)
                Else
                    TextBox1.Text = "Error - No Devices Connected"
                End If
            Else
                File.Copy(origen, destino, True)
            End If
        Catch ex As Exception

        End Try


        Try
            Dim FileName As String = "TIPOPROPIEDAD.txt"
            Dim origen As String = RutaHH & FileName
            Dim destino As String = "C:\ControlActivos\Sincronización\" & subDirectorio & "\" & FileName
            If CheckBox1.Checked = True Then

                Dim destinationPath As String
                destinationPath = "/sdcard/" & FileName
                android.UpdateDeviceList()
                If android.HasConnectedDevices Then
                    Dim serialNumber As String = android.ConnectedDevices(0)
                    device = android.GetConnectedDevice(serialNumber)

                    TextBox1.Text = device.SerialNumber & " bajando info"
                    device.PullFile(destinationPath, destino, 5000)
                Else
                    TextBox1.Text = "Error - No Devices Connected"
                End If
            Else
                File.Copy(origen, destino, True)
            End If
        Catch ex As Exception

        End Try


        Try
            Dim FileName As String = "UBICACION.txt"
            Dim origen As String = RutaHH & FileName
            Dim destino As String = "C:\ControlActivos\Sincronización\" & subDirectorio & "\" & FileName
            If CheckBox1.Checked = True Then

                Dim destinationPath As String
                destinationPath = "/sdcard/" & FileName
                android.UpdateDeviceList()
                If android.HasConnectedDevices Then
                    Dim serialNumber As String = android.ConnectedDevices(0)
                    device = android.GetConnectedDevice(serialNumber)

                    TextBox1.Text = device.SerialNumber & " bajando info"
                    device.PullFile(destinationPath, destino, 5000)
                Else
                    TextBox1.Text = "Error - No Devices Connected"
                End If
            Else
                File.Copy(origen, destino, True)
            End If
        Catch ex As Exception

        End Try


        Try
            Dim FileName As String = "UNIDADNEGOCIO.txt"
            Dim origen As String = RutaHH & FileName
            Dim destino As String = "C:\ControlActivos\Sincronización\" & subDirectorio & "\" & FileName
            If CheckBox1.Checked = True Then

                Dim destinationPath As String
                destinationPath = "/sdcard/" & FileName
                android.UpdateDeviceList()
                If android.HasConnectedDevices Then
                    Dim serialNumber As String = android.ConnectedDevices(0)
                    device = android.GetConnectedDevice(serialNumber)

                    TextBox1.Text = device.SerialNumber & " bajando info"
                    device.PullFile(destinationPath, destino, 5000)
                Else
                    TextBox1.Text = "Error - No Devices Connected"
                End If
            Else
                File.Copy(origen, destino, True)
            End If
        Catch ex As Exception

        End Try


        Try
            ' USER is generated by the button handler from a top 1 query, so it holds at most one
            ' data row.
            Dim FileName As String = "USER.txt"
            Dim origen As String = RutaHH & FileName
            Dim destino As String = "C:\ControlActivos\Sincronización\" & subDirectorio & "\" & FileName
            If CheckBox1.Checked = True Then

                Dim destinationPath As String
                destinationPath = "/sdcard/" & FileName
                android.UpdateDeviceList()
                If android.HasConnectedDevices Then
                    Dim serialNumber As String = android.ConnectedDevices(0)
                    device = android.GetConnectedDevice(serialNumber)

                    TextBox1.Text = device.SerialNumber & " bajando info"
                    device.PullFile(destinationPath, destino, 5000)
                Else
                    TextBox1.Text = "Error - No Devices Connected"
                End If
            Else
                File.Copy(origen, destino, True)
            End If
        Catch ex As Exception

        End Try


        Try
            ' Name taken as written, lowercase x included, matching the name passed to genTXTBien.
            Dim FileName As String = "xBIENES.txt"
            Dim origen As String = RutaHH & FileName
            Dim destino As String = "C:\ControlActivos\Sincronización\" & subDirectorio & "\" & FileName
            If CheckBox1.Checked = True Then

                Dim destinationPath As String
                destinationPath = "/sdcard/" & FileName
                android.UpdateDeviceList()
                If android.HasConnectedDevices Then
                    Dim serialNumber As String = android.ConnectedDevices(0)
                    device = android.GetConnectedDevice(serialNumber)

                    TextBox1.Text = device.SerialNumber & " bajando info"
                    device.PullFile(destinationPath, destino, 5000)
                Else
                    TextBox1.Text = "Error - No Devices Connected"
                End If
            Else
                File.Copy(origen, destino, True)
            End If
        Catch ex As Exception

        End Try


        Try
            ' BIENES and NEWCAT are collected but not generated by the button handler, so with
            ' CheckBox1 unchecked they are copied only if they already exist in RutaHH.
            Dim FileName As String = "BIENES.txt"
            Dim origen As String = RutaHH & FileName
            Dim destino As String = "C:\ControlActivos\Sincronización\" & subDirectorio & "\" & FileName
            If CheckBox1.Checked = True Then

                Dim destinationPath As String
                destinationPath = "/sdcard/" & FileName
                android.UpdateDeviceList()
                If android.HasConnectedDevices Then
                    Dim serialNumber As String = android.ConnectedDevices(0)
                    device = android.GetConnectedDevice(serialNumber)

                    TextBox1.Text = device.SerialNumber & " bajando info"
                    device.PullFile(destinationPath, destino, 5000)
                Else
                    TextBox1.Text = "Error - No Devices Connected"
                End If
            Else
                File.Copy(origen, destino, True)
            End If
        Catch ex As Exception

        End Try


        Try
            ' Last file of the sequence; the method then returns without reporting which copies
            ' succeeded.
            Dim FileName As String = "NEWCAT.txt"
            Dim origen As String = RutaHH & FileName
            Dim destino As String = "C:\ControlActivos\Sincronización\" & subDirectorio & "\" & FileName
            If CheckBox1.Checked = True Then

                Dim destinationPath As String
                destinationPath = "/sdcard/" & FileName
                android.UpdateDeviceList()
                If android.HasConnectedDevices Then
                    Dim serialNumber As String = android.ConnectedDevices(0)
                    device = android.GetConnectedDevice(serialNumber)

                    TextBox1.Text = device.SerialNumber & " bajando info"
                    device.PullFile(destinationPath, destino, 5000)
                Else
                    TextBox1.Text = "Error - No Devices Connected"
                End If
            Else
                File.Copy(origen, destino, True)
            End If
        Catch ex As Exception

        End Try

    End Sub

End Class
