' Imports comma-separated files from a handheld collector into the SQL Server database and the
' form's grid. Each import first brings its file into the startup folder. The user file and the
' catalog file are always copied from RutaHH. The unit and incident files can instead be pulled
' from the first connected Android device when CheckBox1 is checked. Each import then counts the
' file's records and reads it again line by line, moving pgbProgreso about 50 units over the whole
' file. The catalog pass writes assets to tblBien, the incident pass adds rows to tblinsidencias
' and DataGridView2, and the unit and user passes keep only the last line's value in IDUSERHH.
Imports System.Data.SqlClient
Imports System.IO
Imports RegawMOD.Android


Partial Public Class frmCrearCatalogoMobile
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Operator id looked up in Handheld_A_PC_INCI from the user name in the ControldeActivos
    ''' settings, then written into each incident INSERT as IDRESP.
    ''' </summary>
    Private idfunc As String
    ''' <summary>
    ''' Set by the unit and user imports. Each record overwrites it, so it ends with the last line's
    ''' value and keeps it across calls until another import sets it.
    ''' </summary>
    Dim IDUSERHH As String


#Region "From Handheld to PC"
    ''' <summary>
    ''' Reads NEWCAT.Txt and writes each flagged record to tblBien, updating the row with the same
    ''' tag or inserting a new one. Returns "" on success or the first exception message, which
    ''' stops the import.
    ''' </summary>
    Private Function Handheld_A_PC_CATALOG() As String
        Try
            Dim archivo, archivoHH As String
            Dim inReader As StreamReader
            Dim cont As Integer

            ' The file name is fixed here, while the other imports take it from the caller. The
            ' copy overwrites any earlier local copy.
            archivoHH = RutaHH & "\NEWCAT.Txt"
            archivo = Application.StartupPath & "\NEWCAT.Txt"
            Try
                File.Copy(archivoHH, archivo, True)
            Catch ex As Exception
                Return ex.Message
            End Try

            'conta los regs
            inReader = New StreamReader(Application.StartupPath & "\NEWCAT.TXT")
            cont = 0
            Try
                ' The first line is a header and is never counted or imported.
                inReader.ReadLine()
                While True
                    ' Comparing with vbNullString matches both an empty line and end of file, and
                    ' AndAlso reads a second line only after an empty one. So one blank line is
                    ' skipped, and two in a row end the count. Example: for header, A, blank, B,
                    ' the loop counts A, then reads the blank line and B and counts again, so cont
                    ' is 2.
                    If inReader.ReadLine() = vbNullString AndAlso inReader.ReadLine() = vbNullString Then
                        Exit While
                    End If
                    cont = cont + 1
                End While
                inReader.Close()
            Catch ex As Exception
                inReader.Close()
                Return ex.Message
            End Try

            Dim diferencia As Double = 0
            ' Each record moves the bar by 50 / cont; with cont = 4 the passes give 12, 25, 37,
            ' 50. If cont is 0 the result is infinity, and the Convert.ToInt32 below throws inside
            ' the Try, so the import returns that message.
            diferencia = 50 / cont
            Dim diferencia2 As Double = 0
            inReader = New StreamReader(Application.StartupPath & "\NEWCAT.TXT")
            Dim cn As SqlConnection = Nothing
            Try
                Dim linea As String
                ' Skips the header again so the second pass lines up with the count.
                linea = inReader.ReadLine
                Dim cmdreader As SqlCommand = New SqlCommand

                cn = pfAbrirConexionEx()
                cn.Open()
                cmdreader.Connection = cn
                cmdreader.CommandType = CommandType.Text

                While True
                    ' The step is added before the line is read, so the pass that hits end of file
                    ' goes one step past 50.
                    diferencia2 = diferencia2 + diferencia
                    Dim dif2int As Integer = Convert.ToInt32(Int(diferencia2))

                    Try
                        ' A value the bar rejects is ignored so the import goes on.
                        pgbProgreso.Value = dif2int
                    Catch ex As Exception

                    End Try

                    Dim SQL As String
                    Dim line() As String
                    linea = inReader.ReadLine
                    'chequea que no haya ningun enter suelto
                    If linea = vbNullString Then
                        ' Skips one blank line the same way the count did; a second blank line or
                        ' end of file ends the import.
                        linea = inReader.ReadLine
                        If linea = vbNullString Then
                            Exit While
                        End If
                    End If
                    ' A plain split with no quoting, so a comma inside a field shifts every later
                    ' column.
                    line = linea.Split(",")
                    Try
                        ' Field 11 is a flag; only records with "1" touch the database.
                        If line(11).ToString.Equals("1") Then
                            SQL = "INSERT INTO tblInv (Tag, Usuario, Area, Encontrado, Descripcion, Marca, Serie, Fecha)"
                            SQL = SQL & " VALUES('" & line(1).ToUpper & "','" & line(2).ToUpper & "','" & line(3).ToUpper & "','" & line(4).ToUpper & "','" & line(5).ToUpper & "','" & line(6).ToUpper & "','" & line(7).ToUpper & "',GETDATE())"

                            Dim rs As DataSet
                            Dim strSql As String = ""
                            ' Field 10 is the tag. It goes into the query text, so single quotes
                            ' are doubled first.
                            rs = pfExecQuerySelect("SELECT bieIdBien FROM tblBien WHERE bieF_Tag = '" & line(10).ToUpper.Replace("'", "''") & "'", cn)
                            If (rs.Tables(0).Rows.Count > 0) Then ' Si ya existe
                                strSql = "UPDATE tblBien "
                                strSql = strSql & "SET bieF_Tipo_Propiedad = @p0, bieF_Tipo_Activo = @p1,bieF_Centro_Costos = @p2,bieF_No_Estacion =@p3,bieF_Descripcion = @p4,bieF_Modelo = @p5,bieF_Area =@p6,bieC_Serie =@p7,bieF_Placa_Anterior =@p8,bieF_Observ =@p9,bieF_Fecha_Inventario =" & pfFechaSQL(CDate(line(12))) & ", bieF_Piso = @p13 where bieF_Tag =@p10"
                            Else
                                ' Only a new asset gets an acquisition date, set to the current
                                ' time. An update leaves the existing one unchanged.
                                strSql = "INSERT INTO tblBien (bieF_Tipo_Propiedad, bieF_Tipo_Activo, bieF_Centro_Costos, bieF_No_Estacion, bieF_Descripcion, bieF_Modelo, bieF_Area,bieC_Serie,bieF_Placa_Anterior,bieF_Observ,bieF_Tag, bieF_Fecha_Inventario, bieF_Piso, bieC_Fecha_Adquisicion)"
                                strSql = strSql & "VALUES (@p0,@p1,@p2,@p3,@p4,@p5,@p6,@p7,@p8,@p9,@p10," & pfFechaSQL(CDate(line(12))) & ",@p13," & pfFechaSQL(Now) & ")"
                            End If

                            ' Binds field N to @pN but skips 11, the flag, and 12, the inventory
                            ' date already written into the SQL text. A record needs at least 14
                            ' fields, or the indexing here or above throws.
                            cmdreader.Parameters.Clear()
                            For i As Integer = 0 To 13
                                If i <> 11 AndAlso i <> 12 Then
                                    cmdreader.Parameters.AddWithValue("@p" & i, line(i))
                                End If
                            Next
                            cmdreader.CommandText = strSql
                            ' Each statement runs on its own with no transaction. Records written
                            ' before a failure stay in the table.
                            cmdreader.ExecuteNonQuery()
                        End If
                    Catch ex As Exception
                        ' Any failing record is logged through AccesoBD.ErrorLog and ends the
                        ' import with its message.
                        cn.Close()
                        inReader.Close()
                        Dim oAcceso = New AccesoBD
                        oAcceso.ErrorLog(ex.Message, "Handheld_A_PC")
                        Return (ex.Message)
                    End Try
                End While

                cn.Close()
                inReader.Close()
            Catch ex As Exception
                If cn IsNot Nothing Then cn.Close()
                inReader.Close()
                Return (ex.Message)
            End Try
        Catch ex As Exception

            Return (ex.Message)
        End Try

        Return ""
    End Function


    ''' <summary>
    ''' Loads the unit file and returns the last record's first two fields, joined by a comma, after
    ''' showing them in DataGridView2.
    ''' </summary>
    Private Function Handheld_A_PC_UN(ByVal archivo As String) As String
        Try


            Dim archivoORG, archivoDES As String
            Dim inReader As StreamReader
            Dim cont As Integer
            Try
                ' archivo is added to the paths as it stands, so it must begin with a path
                ' separator.
                archivoORG = RutaHH & archivo
                archivoDES = Application.StartupPath & archivo
                '*********************************************SOF ANDROID
                If CheckBox1.Checked Then

                    Dim androidFileName = "/sdcard/" & archivo
                    android.UpdateDeviceList()
                    If android.HasConnectedDevices Then
                        ' Only the first listed device is used when several are attached.
                        Dim serial As String = android.ConnectedDevices(0)
                        device = android.GetConnectedDevice(serial)

                        TextBox1.Text = device.SerialNumber & " " & "bajando info"

                        ' PullFile gets a 5000 timeout. A false result is raised as an IOException
                        ' so the catch below returns its message.
                        If Not device.PullFile(androidFileName, archivoDES, 5000) Then Throw New IOException("No se pudo recibir " & androidFileName)
                    Else
                        ' This branch does not return, so the method goes on to read any file
                        ' already at the destination. If there is none, opening it throws and the
                        ' outer catch returns the message.
                        TextBox1.Text = "Error - No Devices Connected"
                    End If
                Else
                    File.Copy(archivoORG, archivoDES, True)
                End If
                '*********************************************EOF ANDROID
            Catch ex As Exception
                Return (ex.Message)
            End Try

            'conta los regs
            inReader = New StreamReader(Application.StartupPath & archivo)
            cont = 0
            Try
                inReader.ReadLine()
                While True
                    If inReader.ReadLine() = vbNullString AndAlso inReader.ReadLine() = vbNullString Then
                        Exit While
                    End If
                    cont = cont + 1
                End While
                inReader.Close()
            Catch ex As Exception
                inReader.Close()
                Return (ex.Message)
            End Try

            Dim diferencia As Double = 0
            ' Same progress step as the catalog import, with the same result for a file with no
            ' records.
            diferencia = 50 / cont
            Dim diferencia2 As Double = 0
            inReader = New StreamReader(Application.StartupPath & archivo)
            Dim cn As SqlConnection = Nothing
            Try

                Dim linea As String
                linea = inReader.ReadLine

                Dim cmdreader As SqlCommand = New SqlCommand

                cn = pfAbrirConexionEx()
                cn.Open()
                cmdreader.Connection = cn
                cmdreader.CommandType = CommandType.Text

                While True
                    diferencia2 = diferencia2 + diferencia
                    Dim dif2int As Integer = Convert.ToInt32(Int(diferencia2))

                    Try
                        pgbProgreso.Value = dif2int
                    Catch ex As Exception

                    End Try

                    Dim line() As String
                    linea = inReader.ReadLine
                    'chequea que no haya ningun enter suelto
                    If linea = vbNullString Then
                        linea = inReader.ReadLine
                        If linea = vbNullString Then
                            Exit While
                        End If
                    End If
                    line = linea.Split(",")
                    Try
                        ' Each record replaces the value, so only the last line's first two fields
                        ' remain. A line with no comma throws and is logged.
                        IDUSERHH = line(0) & "," & line(1)
                    Catch ex As Exception
                        cn.Close()
                        inReader.Close()
                        Dim oAcceso = New AccesoBD
                        oAcceso.ErrorLog(ex.Message, "Handheld_A_PC")
                        Return (ex.Message)
                    End Try
                End While

                cn.Close()
                inReader.Close()

            Catch ex As Exception
                If cn IsNot Nothing Then cn.Close()
                inReader.Close()
                Return (ex.Message)
            End Try

        Catch ex As Exception
            Return (ex.Message)
        End Try

        'nuevas labels

        Dim labelsSRC() As String = {"", "UNHH", IDUSERHH, "", ""}
        ' The label goes in the grid's second column and the value in the third.
        DataGridView2.Rows.Add(labelsSRC)

        ' Success returns the id itself, not "". A caller cannot use an empty string to tell
        ' success from failure here.
        Return IDUSERHH
    End Function

    ''' <summary>
    ''' Loads the user file and resolves the last record's first field to an id through lfidUserNO,
    ''' showing the result in DataGridView2.
    ''' </summary>
    Private Function Handheld_A_PC_USER(ByVal archivo As String) As String
        Try


            Dim archivoORG, archivoDES As String
            Dim inReader As StreamReader
            Dim cont As Integer
            Try

                '<<<<<<<<<<<<<<<<<<<<<<<<<<
                '  TAKE IN A HANDHELD
                '<<<<<<<<<<<<<<<<<<<<<<<<<<

                archivoORG = RutaHH & archivo
                archivoDES = Application.StartupPath & archivo
                ' This import has no Android option and always copies from RutaHH.
                File.Copy(archivoORG, archivoDES, True)
            Catch ex As Exception
                Return (ex.Message)
            End Try

            'conta los regs
            '<<<<<<<<<<<<<<<<<<<<<<<<<<<
            ' COUNT ALL LINES
            '<<<<<<<<<<<<<<<<<<<<<<<<<<<


            inReader = New StreamReader(Application.StartupPath & archivo)

            cont = 0
            Try
                inReader.ReadLine()
                While True
                    If inReader.ReadLine() = vbNullString AndAlso inReader.ReadLine() = vbNullString Then
                        Exit While
                    End If
                    cont = cont + 1
                End While
                inReader.Close()
            Catch ex As Exception
                inReader.Close()
                Return (ex.Message)
            End Try

            Dim diferencia As Double = 0
            ' Same progress step as the other imports, with the same result for a file with no
            ' records.
            diferencia = 50 / cont

            Dim diferencia2 As Double = 0

            inReader = New StreamReader(Application.StartupPath & archivo)

            Dim cn As SqlConnection = Nothing
            Try

                Dim linea As String
                linea = inReader.ReadLine

                Dim line() As String
                Dim cmdreader As SqlCommand = New SqlCommand

                cn = pfAbrirConexionEx()
                cn.Open()
                cmdreader.Connection = cn
                cmdreader.CommandType = CommandType.Text

                While True
                    diferencia2 = diferencia2 + diferencia
                    Dim dif2int As Integer = Convert.ToInt32(Int(diferencia2))

                    Try
                        pgbProgreso.Value = dif2int
                    Catch ex As Exception

                    End Try

                    linea = inReader.ReadLine
                    'chequea que no haya ningun enter suelto
                    If linea = vbNullString Then
                        linea = inReader.ReadLine
                        If linea = vbNullString Then
                            Exit While
                        End If
                    End If
                    line = linea.Split(",")
                    Try
                        ' Each record replaces IDUSERHH, so the id from the last line is what the
                        ' grid shows.
                        IDUSERHH = lfidUserNO(line(0))
                    Catch ex As Exception
                        cn.Close()
                        Dim oAcceso = New AccesoBD
                        oAcceso.ErrorLog(ex.Message, "Handheld_A_PC")
                        Return (ex.Message)
                    End Try
                End While

                cn.Close()
                inReader.Close()
            Catch ex As Exception
                If cn IsNot Nothing Then cn.Close()
                inReader.Close()
                Return (ex.Message)
            End Try

        Catch ex As Exception
            Return (ex.Message)
        End Try

        'nuevas labels

        Dim labelsSRC() As String = {"", "UserHH", IDUSERHH, "", ""}
        DataGridView2.Rows.Add(labelsSRC)

        ' Returns "" on success; the resolved id is left in IDUSERHH.
        Return ""
    End Function

    ''' <summary>
    ''' Loads the incident file, inserts each record into tblinsidencias and lists it in
    ''' DataGridView2, then adds a total row. Returns "" on success or the first exception message.
    ''' </summary>
    Private Function Handheld_A_PC_INCI(ByVal archivo As String) As String
        ' Counts records shown in the grid. It is declared outside the Try so the total row after
        ' it can use it.
        Dim totalReg As Integer = 0
        Try
            Dim archivoORG, archivoDES As String
            Dim cont As Integer
            Try

                '<<<<<<<<<<<<<<<<<<<<<<<<<<
                '  TAKE IN A HANDHELD
                '<<<<<<<<<<<<<<<<<<<<<<<<<<

                archivoORG = RutaHH & archivo
                archivoDES = Application.StartupPath & archivo
                '*********************************************SOF ANDROID
                If CheckBox1.Checked Then

                    Dim androidFileName = "/sdcard/" & archivo
                    android.UpdateDeviceList()
                    If android.HasConnectedDevices Then
                        Dim serial As String = android.ConnectedDevices(0)
                        device = android.GetConnectedDevice(serial)

                        TextBox1.Text = device.SerialNumber & " " & "bajando info"

                        If Not device.PullFile(androidFileName, archivoDES, 5000) Then Throw New IOException("No se pudo recibir " & androidFileName)
                    Else
                        TextBox1.Text = "Error - No Devices Connected"
                        ' With no device attached, this import stops and returns the status text.
                        Return TextBox1.Text
                    End If
                Else
                    File.Copy(archivoORG, archivoDES, True)
                End If
                '*********************************************EOF ANDROID

            Catch ex As Exception
                Return (ex.Message)
            End Try

            'conta los regs
            '<<<<<<<<<<<<<<<<<<<<<<<<<<<
            ' COUNT ALL LINES
            '<<<<<<<<<<<<<<<<<<<<<<<<<<<

            Dim inReaderA As StreamReader
            inReaderA = New StreamReader(Application.StartupPath & archivo)

            cont = 0
            Try
                inReaderA.ReadLine()
                While True
                    If inReaderA.ReadLine() = vbNullString AndAlso inReaderA.ReadLine() = vbNullString Then
                        Exit While
                    End If
                    cont = cont + 1
                End While
                inReaderA.Close()
            Catch ex As Exception
                inReaderA.Close()
                Return (ex.Message)
            End Try

            Dim dif As Double = 0
            ' With no records, this division gives infinity and the progress conversion below
            ' throws into the catch.
            dif = 50 / cont

            Dim difInt As Double = 0

            Dim inReaderP As StreamReader
            inReaderP = New StreamReader(Application.StartupPath & archivo)
            Dim cn As SqlConnection = Nothing
            Try

                Dim linea As String
                linea = inReaderP.ReadLine

                Dim line() As String
                Dim cmdreader As SqlCommand = New SqlCommand

                cn = pfAbrirConexionEx()
                cn.Open()
                ' Resolves the operator once per import from the stored user name, with "" as the
                ' fallback name.
                idfunc = lfidUser(GetSetting("ControldeActivos", "General", "Usu", ""))

                cmdreader.Connection = cn
                cmdreader.CommandType = CommandType.Text


                While True

                    difInt = difInt + dif
                    Dim difTemp As Integer = Convert.ToInt32(Int(difInt))
                    ' This setter is not guarded as in the other imports. A value the bar rejects
                    ' ends the import through the outer catch.
                    pgbProgreso.Value = difTemp

                    linea = inReaderP.ReadLine
                    'chequea que no haya ningun enter suelto
                    If linea = vbNullString Then
                        linea = inReaderP.ReadLine
                        If linea = vbNullString Then
                            Exit While
                        End If
                    End If
                    line = linea.Split(",")

                    Try

                        Dim SQLf As String

                        SQLf = "INSERT INTO tblinsidencias (TAG, COLUMNA, ANTERIOR, NUEVO, FECHA, ISREALIZADO, IDRESP,IDAUTH, IDUN)"
                        ' The operator id and the idUnidadNegocio setting go into the SQL text,
                        ' not parameters. ISREALIZADO and IDAUTH always start at 0.
                        SQLf = SQLf & "VALUES ( @p1,@p2,@p3,@p4,@p5,0," & idfunc.ToString.Trim & ",0, " & GetSetting("ControldeActivos", "General", "idUnidadNegocio", "") & ")"

                        Dim labelsSRC() As String = {line(1), line(2), line(3), line(4), line(5)}
                        ' The row is shown and counted before its insert runs. If the insert
                        ' fails, the row stays visible, but the total row is never added.
                        DataGridView2.Rows.Add(labelsSRC)
                        totalReg = totalReg + 1

                        cmdreader.CommandText = SQLf
                        cmdreader.Parameters.Clear()
                        ' Fields 1 to 5 bind to @p1 to @p5 and field 0 is not used, so a record
                        ' needs at least six fields.
                        For i As Integer = 1 To 5
                            cmdreader.Parameters.AddWithValue("@p" & i, line(i))
                        Next
                        cmdreader.ExecuteNonQuery()
                    Catch ex As Exception
                        cn.Close()
                        inReaderP.Close()
                        Dim oAcceso = New AccesoBD
                        oAcceso.ErrorLog(ex.Message, "Handheld_A_PC")
                        Return (ex.Message)
                    End Try
                End While
                cn.Close()
                inReaderP.Close()
                ' The handheld copy is removed once all its rows are inserted, so a later run
                ' finds no source file and returns the copy error instead of inserting the same
                ' incidents again, while a failed run leaves it to be taken again. The Android
                ' path leaves the phone file in place.
                If Not CheckBox1.Checked Then File.Delete(archivoORG)
            Catch ex As Exception
                If cn IsNot Nothing Then cn.Close()
                inReaderP.Close()
                Return (ex.Message)
            End Try
        Catch ex As Exception
            Return (ex.Message)
        End Try

        'nuevas labels

        Dim labelsSRC2() As String = {"", "TOTAL", totalReg.ToString, "", ""}
        ' The total row lists how many records were added to the grid in this run.
        DataGridView2.Rows.Add(labelsSRC2)

        Return ""
    End Function

#End Region


End Class
