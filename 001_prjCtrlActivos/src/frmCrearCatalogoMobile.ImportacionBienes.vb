Imports System.Data.SqlClient
Imports System.IO
Imports RegawMOD.Android
Imports TortebexInfoSystem.Constantes
Partial Public Class frmCrearCatalogoMobile
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Imports one comma-separated handheld file into tblBien. It brings the file into the
    ''' application folder and counts its data lines to size the progress steps. It then re-reads
    ''' the file and inserts, updates or logs duplicates line by line over one open connection. Any
    ''' error before the database pass, and the first failing line, ends the call with the exception
    ''' message. Success adds five summary rows to DataGridView3 and returns no message text.
    ''' </summary>
    Private Function Handheld_A_PC_JALVOFEN(ByVal archivo As String) As String
        ' Counters for the summary rows: no counts lines whose field 11 is "1" and is shown as
        ' ENCONTRADOS, while si counts the other lines and is shown as NO ENCONTRADOS; nuevos and
        ' actualizados count inserts and updates of existing tags.
        Dim nuevos As Integer = 0
        Dim actualizados As Integer = 0
        Dim total As Integer = 0
        Dim si As Integer = 0
        Dim no As Integer = 0

        Dim resultados() As String
        Try
            Try
                ' Both paths are built by plain concatenation, so archivo must carry its own
                ' leading separator wherever one is needed.
                Dim rutaorigen As String = RutaHH & archivo
                Dim ruta As String = Application.StartupPath & archivo

                ' With CheckBox1 checked, the file comes over ADB from the device's /sdcard
                ' folder; otherwise it is moved from RutaHH.
                If CheckBox1.Checked Then

                    Dim sdc As String = "/sdcard/" & archivo
                    ' The device list is refreshed first so HasConnectedDevices reflects what is
                    ' plugged in now.
                    android.UpdateDeviceList()
                    If android.HasConnectedDevices Then
                        ' Only the first connected device is used, and it is kept in the shared
                        ' device field.
                        Dim serial As String = android.ConnectedDevices(0)
                        device = android.GetConnectedDevice(serial)
                        TextBox1.Text = device.SerialNumber + " bajando info"
                        ' A failed pull is turned into an exception, so the inner catch returns
                        ' its message and nothing is imported.
                        If Not device.PullFile(sdc, ruta, 5000) Then Throw New IOException("No se pudo recibir " & sdc)

                    Else
                        ' With no device the call does not stop here: the read below uses whatever
                        ' copy already sits in the application folder, and it fails there if there
                        ' is none.
                        TextBox1.Text = "Error - No Devices Connected"
                    End If

                Else
                    ' The file is copied with overwrite and its source is then deleted, so the
                    ' same handheld file is not picked up by a later import.
                    File.Copy(rutaorigen, ruta, True)

                    File.Delete(rutaorigen)
                End If


            Catch ep As Exception
                Return ep.Message
            End Try
            Dim sr As StreamReader
            ' This first pass only counts data lines to size the progress steps.
            sr = New StreamReader(Application.StartupPath & archivo)
            Dim lineas As Integer = 0
            Try
                ' The first line is the header row and is skipped.
                sr.ReadLine()
                Dim NotEOF As Boolean = True
                While NotEOF
                    ' In Visual Basic, comparing a string with Nothing using = is also true for an
                    ' empty string, so this matches both end of file and a blank line. A second
                    ' empty read in a row ends the count, so a single blank line between rows is
                    ' tolerated. Example: a header plus 3 rows gives lineas = 3.
                    If sr.ReadLine() = Nothing Then
                        If sr.ReadLine() = Nothing Then
                            NotEOF = False
                            Exit While
                        End If
                    End If

                    lineas += 1
                End While
                sr.Close()
            Catch ex As Exception
                sr.Close()
                Return ex.Message
            End Try
            Dim valor As Double = 0
            ' The step is 50 / lineas and is added before each read, so the pass that finds the
            ' end also advances it. With 4 lines the bar is set to 12, 25, 37 and 50, then 62 on
            ' the final pass.
            valor = 50 / lineas
            Dim Avance As Double = 0
            Dim s2 As StreamReader = New StreamReader(Application.StartupPath & archivo)
            Try
                ' Reading once before the loop skips the header again.
                Dim linea As String = s2.ReadLine()
                Dim NotEOF As Boolean = True
                Dim oCmd As New SqlCommand
                ' One connection serves the whole file and is shared by oCmd and
                ' pfExecQuerySelect; it is closed on the normal exit and in the per-line catch.
                Dim sqlconectado As SqlConnection = pfAbrirConexionEx()
                sqlconectado.Open()
                oCmd.Connection = sqlconectado
                oCmd.CommandType = CommandType.Text
                While NotEOF

                    Avance += valor
                    Dim avanceTruncado As Integer = Convert.ToInt32(Int(Avance))
                    Try
                        ' An out-of-range Value throws; the error is swallowed so progress display
                        ' never stops the import.
                        pgbProgreso.Value = avanceTruncado
                    Catch exS As Exception

                    End Try

                    linea = s2.ReadLine()
                    ' Same end-of-data rule as the counting pass: one blank line is skipped, and
                    ' two empty reads in a row end the loop.
                    If linea = Nothing Then
                        linea = s2.ReadLine()
                        If linea = Nothing Then
                            NotEOF = False
                            Exit While
                        End If
                    End If
                    ' Fields are positional, in the order genTXTBien writes them: 0 to 10 run from
                    ' property type to tag, 11 is the read flag, 12 the inventory date, 13 the
                    ' floor, and 16 the brand.
                    resultados = linea.Split(",")
                    For indice As Integer = 0 To resultados.Length - 1
                        ' Single quotes are doubled because every value is pasted into SQL string
                        ' literals below.
                        resultados(indice) = resultados(indice).Replace("'", "''")
                    Next

                    Dim sqlstring As String
                    Try
                        ' total counts every data line, whether read or not, and it is also shown
                        ' in the duplicate row.
                        total += 1
                        ' A line with fewer than 12 fields throws here, and through the catch
                        ' below it ends the whole import.
                        If resultados(11).ToString.Equals("1") Then
                            no += 1
                            Dim sqlString1 As String = "INSERT INTO tblInv (Tag, Usuario, Area, Encontrado, Descripcion, Marca, Serie, Fecha)"
                            sqlString1 &= " VALUES('" & resultados(1).ToUpper & "','" & resultados(2).ToUpper & "','" & resultados(3).ToUpper & "','" & resultados(4).ToUpper & "','" & resultados(5).ToUpper & "','" & resultados(6).ToUpper & "','" & resultados(7).ToUpper & "',GETDATE())"
                            Dim result0 As String = ""
                            result0 = resultados(0)
                            Dim result6 As String
                            Dim result7 As String
                            Dim result14 As String
                            Dim result15 As String
                            result6 = resultados(1)
                            result7 = resultados(2)
                            Dim result8 As String
                            Dim result9 As String
                            Dim result10 As String
                            Dim result11 As String
                            result8 = resultados(3)
                            result9 = resultados(4)
                            result10 = resultados(5)
                            result11 = resultados(6)
                            result14 = resultados(13)
                            result15 = resultados(14)
                            ' For file names containing "xB" (a case-sensitive match), the brand
                            ' comes from field 16 instead of field 14.
                            If archivo.Contains("xB") Then
                                result15 = resultados(16)
                            End If
                            'here is the tag duplicado validation
                            Dim iddup As Integer = 0

                            ' The duplicate check runs only for names without "xB". A tag counts
                            ' as duplicated when tblBien already holds it under a cost center of a
                            ' business unit other than the one stored in the ControldeActivos
                            ' settings.
                            If Not archivo.Contains("xB") Then
                                Dim sqlDup As String = ""
                                sqlDup += "Select count(bieF_Tag) as conteo from tblBien"
                                sqlDup += " inner join tblCentroCostos on bieF_Centro_Costos = idCentroCostos"
                                sqlDup += " inner join tblUnidadNegocio on tblCentroCostos.idUnidadNegocio = tblUnidadNegocio.idUnidadNegocio"
                                sqlDup += " where bieF_Tag = '" & resultados(10).ToUpper & "' and tblCentroCostos.idUnidadNegocio <> " & GetSetting("ControldeActivos", "General", "idUnidadNegocio", "")

                                If Val(lfGetDato(sqlDup, "conteo")) > 0 Then
                                    Dim rowdup As String() = {resultados(10).ToUpper, "TAG DUPLICADO", total.ToString, "", ""}
                                    DataGridView2.Rows.Add(rowdup)


                                    ' The old cost center and its business unit are looked up so
                                    ' the duplicate record can name the unit the tag was
                                    ' registered under.
                                    Dim centroCostosAnt As String = lfGetDato("select [bieF_Centro_Costos] as conteo from tblBien where bief_Tag = '" + resultados(10).ToUpper.Trim + "'", "conteo")
                                    Dim unidadneg As String = lfGetDato("select idUnidadNegocio as conteo from tblCentroCostos where idCentroCostos = " & centroCostosAnt, "conteo")

                                    Dim req As String
                                    ' The existing tblBien rows for the tag are copied into
                                    ' tblBienDup. The highest bieidbien found there afterwards is
                                    ' stored as iddup in TBLDUPLICADOS.
                                    req = pfExecQuery("INSERT INTO tblBienDup SELECT * FROM tblBien where bief_tag = '" + resultados(10).ToUpper + "'", Nothing)

                                    Dim obtencion As String
                                    obtencion = getdato("select bieidbien from tblbiendup order by bieidbien desc", "bieidbien")

                                    ' The duplicate record starts with isatendido, isaplicado and
                                    ' idresponsable all at 0.
                                    Dim sqlInsertDuplicado As String = "INSERT INTO TBLDUPLICADOS(TAG, idUnidadNegocio, fecha,idUNRegistrado,isatendido,isaplicado,idresponsable,iddup) VALUES ('" & resultados(10).ToUpper & "'," & GetSetting("ControldeActivos", "General", "idUnidadNegocio", "") & ", " & FechaSQL(Now()) & "," & unidadneg & ",0,0,0," & obtencion & ")"
                                    oCmd.CommandText = sqlInsertDuplicado
                                    oCmd.ExecuteNonQuery()
                                    ' This flag sends the line to the update that keeps the
                                    ' existing cost center, bypassing the insert-or-update path.
                                    iddup = 1

                                End If
                            End If
                            If iddup = 0 Then

                                Dim dtBusca As DataSet
                                ' The tag is looked up through the shared connection: a found row
                                ' means update, and no row means insert.
                                dtBusca = pfExecQuerySelect("SELECT bieIdBien FROM tblBien WHERE bieF_Tag = '" & resultados(10).ToUpper & "'", sqlconectado)

                                If dtBusca.Tables(0).Rows.Count > 0 Then
                                    actualizados += 1


                                    ' Any name containing a lowercase "x" (so every "xB" file)
                                    ' updates only the inventory date. Other files rewrite every
                                    ' column from the line, including the cost center.
                                    If archivo.Contains("x") Then
                                        sqlstring = "UPDATE tblBien "
                                        sqlstring &= "SET bieF_Fecha_Inventario =" & pfFechaSQL(resultados(12)) & " where bieF_Tag ='" & resultados(10) & "'"
                                    Else
                                        sqlstring = "UPDATE tblBien "
                                        sqlstring &= "SET bieF_Tipo_Propiedad = '" & result0 & "', bieF_Tipo_Activo = '" & result6 & "',bieF_Centro_Costos = '" & result7 & "',bieF_No_Estacion ='" & result8 & "',bieF_Descripcion = '" & result9 & "',bieF_Modelo = '" & result10 & "',bieF_Area ='" & result11 & "',bieC_Serie ='" & resultados(7) & "',bieF_Placa_Anterior ='" & resultados(8) & "',bieF_Observ ='" & resultados(9) & "',bieF_Fecha_Inventario =" & pfFechaSQL(resultados(12)) & ", bieF_Piso = '" & result14 & "', bieF_Marca = '" & result15 & "' where bieF_Tag ='" & resultados(10) & "'"
                                    End If


                                Else
                                    'insertar
                                    sqlstring = "INSERT INTO tblBien (bieF_Tipo_Propiedad, bieF_Tipo_Activo, bieF_Centro_Costos, bieF_No_Estacion, bieF_Descripcion, bieF_Modelo, bieF_Area,bieC_Serie,bieF_Placa_Anterior,bieF_Observ,bieF_Tag, bieF_Fecha_Inventario, bieF_Piso, bieF_Marca,bieC_Fecha_Adquisicion)"
                                    ' New rows take the current time as their acquisition date.
                                    sqlstring &= "VALUES ('" & result0 & "','" & result6 & "','" & result7 & "','" & result8 & "','" & result9 & "','" & result10 & "','" & result11 & "','" & resultados(7) & "','" & resultados(8) & "','" & resultados(9) & "','" & resultados(10) & "'," & pfFechaSQL(resultados(12)) & ",'" & result14 & "', '" & result15 & "'," & pfFechaSQL(Now) & ")"
                                    nuevos += 1

                                End If
                                oCmd.CommandText = sqlstring
                                oCmd.ExecuteNonQuery()


                            Else 'actualizar
                                ' Duplicated tags are updated in place, but bieF_Centro_Costos is
                                ' left out, so the row keeps its cost center. This path adds to
                                ' neither nuevos nor actualizados.
                                sqlstring = "UPDATE tblBien "
                                sqlstring &= "SET bieF_Tipo_Propiedad = '" & result0 & "', bieF_Tipo_Activo = '" & result6 & "',bieF_No_Estacion ='" & result8 & "',bieF_Descripcion = '" & result9 & "',bieF_Modelo = '" & result10 & "',bieF_Area ='" & result11 & "',bieC_Serie ='" & resultados(7) & "',bieF_Placa_Anterior ='" & resultados(8) & "',bieF_Observ ='" & resultados(9) & "',bieF_Fecha_Inventario =" & pfFechaSQL(resultados(12)) & ", bieF_Piso = '" & result14 & "', bieF_Marca = '" & result15 & "' where bieF_Tag ='" & resultados(10) & "'"

                                oCmd.CommandText = sqlstring
                                oCmd.ExecuteNonQuery()


                            End If

                        Else
                            ' Lines whose field 11 is anything other than "1" are only counted;
                            ' the database is not touched.
                            si += 1
                        End If

                    Catch ex As Exception
                        ' The first failing line closes the connection, logs through
                        ' AccesoBD.ErrorLog and returns its message. Later lines are not imported
                        ' and no summary rows are added, but lines already written stay in the
                        ' database.
                        sqlconectado.Close()
                        Dim corresp As AccesoBD = New AccesoBD()
                        corresp.ErrorLog(ex.Message, "Handheld_A_PC")
                        Return ex.Message
                    End Try

                End While
                sqlconectado.Close()
                s2.Close()
            Catch s2ex As Exception
                s2.Close()
                Return s2ex.Message
            End Try
        Catch exg As Exception
            Return exg.Message
        End Try


        ' Each summary row carries the file name in its first column.
        Dim rowtotal1 As String() = {archivo, "ENCONTRADOS", no.ToString}
        DataGridView3.Rows.Add(rowtotal1)
        Dim rowtotal2 As String() = {archivo, "NO ENCONTRADOS", si.ToString}
        DataGridView3.Rows.Add(rowtotal2)
        Dim rowtotal3 As String() = {archivo, "NUEVOS", nuevos.ToString}
        DataGridView3.Rows.Add(rowtotal3)
        Dim rowtotal4 As String() = {archivo, "ACTUALIZADOS", actualizados.ToString}
        DataGridView3.Rows.Add(rowtotal4)
        Dim rowtotal5 As String() = {archivo, "TOTAL", total.ToString}
        DataGridView3.Rows.Add(rowtotal5)

        ' Success returns no message text, while every failure path above returns an exception
        ' message instead.
        Return ""
    End Function
    ''' <summary>
    ''' Translates a value from the handheld file into the column 4 value of a DataGridView1 row.
    ''' The row's column 2 must name the table tabla (trimmed, case-insensitive), and its column 0
    ''' must equal ids (only the cell is trimmed, and the comparison is case-sensitive). The first
    ''' matching row in grid order wins.
    ''' </summary>
    Private Function getIDS(ByVal tabla As String, ByVal ids As String) As String
        Dim contador As Integer = 0

        ' Rows are scanned from index 0 to Count - 1.
        Dim total As Integer = DataGridView1.Rows.Count - 1
        Try

            For contador = 0 To total
                If DataGridView1.Item(2, contador).Value.ToString.Trim.ToUpper = tabla.Trim.Trim.ToUpper Then
                    If DataGridView1.Item(0, contador).Value.ToString.Trim = ids Then
                        Return DataGridView1.Item(4, contador).Value.ToString
                    End If
                End If

            Next

        Catch

        End Try


        ' "NEL" is the not-found result, also returned when a null cell makes the scan throw.
        ' Callers test it with Contains, so a mapped value containing those letters is also
        ' treated as no match.
        Return "NEL"

    End Function
    ''' <summary>
    ''' Imports the fixed file BIENES.Txt much like Handheld_A_PC_JALVOFEN, with three differences.
    ''' Each coded field is mapped through getIDS before writing. Duplicates are checked only for
    ''' tags already in tblBien. A failing line becomes an error row in DataGridView3 and the loop
    ''' moves on. Returns "NUEVOS DATOS, OK" after the summary rows, or an exception message.
    ''' </summary>
    Private Function Handheld_A_PC_JALVOFEN_IDS() As String
        ' Always True, so the field-11 test below never decides anything: every line is processed
        ' and counted in no, and si stays 0.
        Dim verPisosAreas As Boolean = True

        Dim resultados() As String
        Dim nuevos As Integer = 0
        Dim actualizados As Integer = 0
        Dim total As Integer = 0
        Dim si As Integer = 0
        Dim no As Integer = 0

        Dim sqlstring As String


        Try
            Try
                ' The fixed name already starts with a backslash, so the concatenated paths are
                ' complete.
                Dim rutaorigen As String = RutaHH & "\BIENES.Txt"
                Dim ruta As String = Application.StartupPath & "\BIENES.Txt"

                If CheckBox1.Checked Then

                    Dim sdc As String = "/sdcard/BIENES.Txt"
                    android.UpdateDeviceList()
                    If android.HasConnectedDevices Then
                        Dim serial As String = android.ConnectedDevices(0)
                        device = android.GetConnectedDevice(serial)
                        TextBox1.Text = device.SerialNumber + " bajando info"
                        If Not device.PullFile(sdc, ruta, 5000) Then Throw New IOException("No se pudo recibir " & sdc)

                    Else
                        TextBox1.Text = "Error - No Devices Connected"
                    End If

                Else
                    File.Copy(rutaorigen, ruta, True)

                    File.Delete(rutaorigen)
                End If


            Catch ep As Exception
                ' When fetching BIENES.Txt fails and RutaHH holds xBIENES.Txt, the import is
                ' handed to Handheld_A_PC_JALVOFEN. Its result is discarded, and Exit Function
                ' makes this call return Nothing.
                If File.Exists(RutaHH & "\xBIENES.Txt") Then
                    Handheld_A_PC_JALVOFEN("xBIENES.txt")
                    Exit Function
                Else
                    Return ep.Message
                End If

            End Try
            Dim sr As StreamReader
            ' The counting pass and progress steps follow the same rules as in
            ' Handheld_A_PC_JALVOFEN: the header is skipped, one blank line is tolerated, and two
            ' empty reads end the data.
            sr = New StreamReader(Application.StartupPath & "\BIENES.TXT")
            Dim lineas As Integer = 0
            Try
                sr.ReadLine()
                Dim NotEOF As Boolean = True
                While NotEOF
                    If sr.ReadLine() = Nothing Then
                        If sr.ReadLine() = Nothing Then
                            NotEOF = False
                            Exit While
                        End If
                    End If

                    lineas += 1
                End While
                sr.Close()
            Catch ex As Exception
                sr.Close()
                Return ex.Message
            End Try
            Dim valor As Double = 0
            valor = 50 / lineas
            Dim Avance As Double = 0

            Dim s2 As StreamReader = New StreamReader(Application.StartupPath & "\BIENES.TXT")
            Try
                Dim linea As String = s2.ReadLine()
                Dim NotEOF As Boolean = True
                Dim oCmd As New SqlCommand
                Dim sqlconectado As SqlConnection = pfAbrirConexionEx()
                sqlconectado.Open()
                oCmd.Connection = sqlconectado
                oCmd.CommandType = CommandType.Text
                ' numLinea identifies the line in the fallback error row when not even the tag can
                ' be read.
                Dim numLinea As Integer = 0


                While NotEOF
                    numLinea += 1
                    Avance += valor
                    Dim avanceTruncado As Integer = Convert.ToInt32(Int(Avance))
                    Try
                        pgbProgreso.Value = avanceTruncado
                    Catch exS As Exception

                    End Try

                    linea = s2.ReadLine()
                    If linea = Nothing Then
                        linea = s2.ReadLine()
                        If linea = Nothing Then
                            NotEOF = False
                            Exit While
                        End If
                    End If
                    resultados = linea.Split(",")
                    For indice As Integer = 0 To resultados.Length - 1
                        resultados(indice) = resultados(indice).Replace("'", "''")
                    Next
                    ' depuracion records the current step, and later the SQL text, so the error
                    ' row shows where the line failed.
                    Dim depuracion As String

                    Try
                        ' Or does not short-circuit, so resultados(11) is still evaluated; a line
                        ' with fewer than 12 fields throws here and becomes an error row.
                        If resultados(11).ToString.Equals("1") Or verPisosAreas Then
                            no += 1
                            depuracion = " antes de arreglos TP"

                            Dim result0 As String

                            depuracion = " ERROR OBTENIENDO TIPO DE PROPIEDAD"
                            result0 = resultados(0)
                            Dim result6 As String
                            Dim result7 As String
                            Dim result14 As String
                            Dim result15 As String

                            depuracion = " ERROR OBTENIENDO TIPO DE ACTIVO"
                            result6 = resultados(1)
                            Dim result8 As String
                            Dim result9 As String
                            Dim result10 As String
                            Dim result11 As String

                            depuracion = " ERROR OBTENIENDO CECOS"
                            result7 = resultados(2)
                            depuracion = " ERROR OBTENIENDO ESTACION"
                            result8 = resultados(3)
                            depuracion = " ERROR OBTENIENDO DESCRIPCION"
                            result9 = resultados(4)
                            depuracion = " ERROR OBTENIENDO MODELO"
                            result10 = resultados(5)
                            depuracion = " ERROR OBTENIENDO AR"
                            result11 = resultados(6)
                            depuracion = " ERROR OBTENIENDO PISO"
                            result14 = resultados(13)
                            depuracion = " ERROR OBTENIENDO MARCA"
                            result15 = resultados(14)
                            depuracion = " ERROR OBTENIENDO DESCRIPCION"
                            Dim resultadoscodigos As String = ""
                            depuracion = " despues de arreglos "
                            ' Each coded field is replaced by the value getIDS maps it to; when
                            ' getIDS finds no match, the raw file value is written unchanged.
                            resultadoscodigos = getIDS("TBLTIPOPROPIEDAD", result0)
                            If resultadoscodigos.Contains("NEL") = False Then
                                result0 = resultadoscodigos
                            End If

                            resultadoscodigos = getIDS("TBLTIPOACTIVO", result6)
                            If resultadoscodigos.Contains("NEL") = False Then
                                result6 = resultadoscodigos
                            End If
                            resultadoscodigos = getIDS("TBLESTACION", result8)
                            If resultadoscodigos.Contains("NEL") = False Then
                                result8 = resultadoscodigos
                            End If

                            resultadoscodigos = getIDS("TBLCENTROCOSTOS", result7)
                            If resultadoscodigos.Contains("NEL") = False Then
                                result7 = resultadoscodigos
                            End If

                            resultadoscodigos = getIDS("TBLDESCRIPCION", result9)
                            If resultadoscodigos.Contains("NEL") = False Then
                                result9 = resultadoscodigos
                            End If
                            resultadoscodigos = getIDS("TBLMARCA", result15)
                            If resultadoscodigos.Contains("NEL") = False Then
                                result15 = resultadoscodigos
                            End If
                            resultadoscodigos = getIDS("TBLMODELO", result10)
                            If resultadoscodigos.Contains("NEL") = False Then
                                result10 = resultadoscodigos
                            End If

                            resultadoscodigos = getIDS("TBLAREA", result11)
                            If resultadoscodigos.Contains("NEL") = False Then
                                result11 = resultadoscodigos
                            End If


                            resultadoscodigos = getIDS("TBLPISO", result14)
                            If resultadoscodigos.Contains("NEL") = False Then
                                result14 = resultadoscodigos
                            End If
                            ' result15 is looked up a second time, now under TBLTIPOACTIVO,
                            ' starting from whatever the TBLMARCA lookup left in it.
                            resultadoscodigos = getIDS("TBLTIPOACTIVO", result15)
                            If resultadoscodigos.Contains("NEL") = False Then
                                result15 = resultadoscodigos
                            End If

                            ' depuracion now holds the query itself, so a failing lookup is
                            ' reported with its SQL.
                            depuracion = "SELECT bieIdBien FROM tblBien WHERE bieF_Tag = '" & resultados(10).ToUpper & "'"
                            Dim dtBusca As DataSet
                            dtBusca = pfExecQuerySelect(depuracion, sqlconectado)

                            ' Only tags already in tblBien get the duplicate check here; new tags
                            ' are inserted without it.
                            If dtBusca.Tables(0).Rows.Count > 0 Then
                                'checar duplicados
                                actualizados += 1
                                Dim sqlDup As String = ""
                                sqlDup += "Select count(bieF_Tag) as conteo from tblBien"
                                sqlDup += " inner join tblCentroCostos on bieF_Centro_Costos = idCentroCostos"
                                sqlDup += " inner join tblUnidadNegocio on tblCentroCostos.idUnidadNegocio = tblUnidadNegocio.idUnidadNegocio"
                                sqlDup += " where bieF_Tag = '" & resultados(10).ToUpper & "' and tblCentroCostos.idUnidadNegocio <> " & GetSetting("ControldeActivos", "General", "idUnidadNegocio", "")

                                ' Logging a duplicate does not stop the update below, which in
                                ' this method also overwrites bieF_Centro_Costos.
                                If Val(lfGetDato(sqlDup, "conteo")) > 0 Then
                                    Dim rowdup As String() = {resultados(10).ToUpper, "TAG DUPLICADO", total.ToString, "", ""}
                                    DataGridView2.Rows.Add(rowdup)


                                    Dim centroCostosAnt As String = lfGetDato("select [bieF_Centro_Costos] as conteo from tblBien where bief_Tag = '" + resultados(10).ToUpper.Trim + "'", "conteo")
                                    Dim unidadneg As String = lfGetDato("select idUnidadNegocio as conteo from tblCentroCostos where idCentroCostos = " & centroCostosAnt, "conteo")

                                    Dim req As String
                                    req = pfExecQuery("INSERT INTO tblBienDup SELECT * FROM tblBien where bief_tag = '" + resultados(10).ToUpper + "'", Nothing)

                                    Dim obtencion As String
                                    obtencion = getdato("select bieidbien from tblbiendup order by bieidbien desc", "bieidbien")

                                    ' The record has the same shape as in Handheld_A_PC_JALVOFEN,
                                    ' but here the tag is also trimmed.
                                    Dim sqlInsertDuplicado As String = "INSERT INTO TBLDUPLICADOS(TAG, idUnidadNegocio, fecha,idUNRegistrado,isatendido,isaplicado,idresponsable,iddup) VALUES ('" & resultados(10).ToUpper.Trim & "'," & GetSetting("ControldeActivos", "General", "idUnidadNegocio", "") & ", " & FechaSQL(Now()) & "," & unidadneg & ",0,0,0," & obtencion & ")"
                                    oCmd.CommandText = sqlInsertDuplicado
                                    oCmd.ExecuteNonQuery()

                                End If


                                sqlstring = "UPDATE tblBien "
                                sqlstring &= "SET bieF_Tipo_Propiedad = '" & result0 & "', bieF_Tipo_Activo = '" & result6 & "',bieF_Centro_Costos = '" & result7 & "',bieF_No_Estacion ='" & result8 & "',bieF_Descripcion = '" & result9 & "',bieF_Modelo = '" & result10 & "',bieF_Area ='" & result11 & "',bieC_Serie ='" & resultados(7) & "',bieF_Placa_Anterior ='" & resultados(8) & "',bieF_Observ ='" & resultados(9) & "',bieF_Fecha_Inventario =" & pfFechaSQL(resultados(12)) & ", bieF_Piso = '" & result14 & "', bieF_Marca = '" & result15 & "' where bieF_Tag ='" & resultados(10) & "'"


                            Else
                                'insertar
                                sqlstring = "INSERT INTO tblBien (bieF_Tipo_Propiedad, bieF_Tipo_Activo, bieF_Centro_Costos, bieF_No_Estacion, bieF_Descripcion, bieF_Modelo, bieF_Area,bieC_Serie,bieF_Placa_Anterior,bieF_Observ,bieF_Tag, bieF_Fecha_Inventario, bieF_Piso, bieF_Marca,bieC_Fecha_Adquisicion)"
                                sqlstring &= "VALUES ('" & result0 & "','" & result6 & "','" & result7 & "','" & result8 & "','" & result9 & "','" & result10 & "','" & result11 & "','" & resultados(7) & "','" & resultados(8) & "','" & resultados(9) & "','" & resultados(10) & "'," & pfFechaSQL(resultados(12)) & ",'" & result14 & "', '" & result15 & "'," & pfFechaSQL(Now) & ")"
                                nuevos += 1

                            End If
                            ' The statement is kept in depuracion so a failure in ExecuteNonQuery
                            ' is reported together with it.
                            depuracion = sqlstring
                            oCmd.CommandText = sqlstring
                            oCmd.ExecuteNonQuery()
                            depuracion = sqlstring

                        Else
                            si += 1
                        End If

                    Catch ex As Exception
                        Try
                            ' The error row goes to DataGridView3 and the loop continues with the
                            ' next line. If even the tag cannot be read, the fallback row names
                            ' the line number instead.
                            Dim rowtotaldup As String() = {resultados(10).ToUpper, "ERROR", ex.Message + " consulta: " + depuracion}
                            DataGridView3.Rows.Add(rowtotaldup)
                        Catch exex As Exception
                            Dim rowtotaldup As String() = {"LINEA: " + numLinea.ToString, "ERROR tag", exex.Message + " consulta: " + depuracion}
                            DataGridView3.Rows.Add(rowtotaldup)
                        End Try

                    End Try

                End While
                ' The connection and the reader are closed only after the loop, so one connection
                ' serves every line.
                sqlconectado.Close()
                s2.Close()
            Catch s2ex As Exception
                s2.Close()
                Return s2ex.Message
            End Try
        Catch exg As Exception
            Return exg.Message
        End Try

        ' The summary rows here leave the file column empty, since the file name is fixed.
        Dim rowtotal1 As String() = {"", "ENCONTRADOS", no.ToString}
        DataGridView3.Rows.Add(rowtotal1)
        Dim rowtotal2 As String() = {"", "NO ENCONTRADOS", si.ToString}
        DataGridView3.Rows.Add(rowtotal2)
        Dim rowtotal3 As String() = {"", "NUEVOS", nuevos.ToString}
        DataGridView3.Rows.Add(rowtotal3)
        Dim rowtotal4 As String() = {"", "ACTUALIZADOS", actualizados.ToString}
        DataGridView3.Rows.Add(rowtotal4)
        Dim rowtotal5 As String() = {"", "TOTAL", total.ToString}
        DataGridView3.Rows.Add(rowtotal5)


        Return "NUEVOS DATOS, OK"


    End Function
    ''' <summary>
    ''' Exports the tblBien rows of the configured business unit to archivo.TXT in the application
    ''' folder, in the column layout the import methods read back. It then sends the file to the
    ''' device over ADB or copies it to RutaHH. Failures return the exception message; success
    ''' reaches the end with no Return and yields Nothing.
    ''' </summary>
    Private Function genTXTBien(archivo As String) As String
        Try
            Dim rutadestino As String = Application.StartupPath & "\" & archivo & ".TXT"

            ' This header row has 17 names, matching the field positions 0 to 16 that the imports
            ' read.
            Dim sqlstring As String = "TIPOPROPIEDAD,TIPOACTIVO,CENTROCOSTOS,ESTACION,DESCRIPCION,MODELO,AREA,NOSERIE,TAG_ANTERIOR,DETALLES,TAG,LEIDO,FECHA,PISO, INCIDENCIA, DETINCI, MARCA"
            Dim sw As StreamWriter = New StreamWriter(rutadestino)
            Try

                Dim sqlconsulta As String
                sqlconsulta = ""
                sqlconsulta &= "Select "
                sqlconsulta &= " bieF_Tipo_Propiedad"
                sqlconsulta &= " ,bieF_Tipo_Activo"
                sqlconsulta &= " ,bieF_Centro_Costos"
                sqlconsulta &= " ,bieF_No_Estacion"
                sqlconsulta &= " ,bieF_Descripcion"
                sqlconsulta &= " ,bieF_Modelo"
                sqlconsulta &= " ,bieF_Area"
                sqlconsulta &= " ,bieC_Serie"
                sqlconsulta &= " ,bieF_Placa_Anterior"
                sqlconsulta &= " ,bieF_Observ"
                sqlconsulta &= " ,bieF_Tag"
                sqlconsulta &= " ,bieF_Fecha_Inventario"
                sqlconsulta &= " ,bieF_Piso"
                sqlconsulta &= " ,bieF_Marca"
                sqlconsulta &= " FROM [tblBien] "
                sqlconsulta &= " INNER JOIN tblCentroCostos on tblBien.bieF_Centro_Costos = tblCentroCostos.idCentroCostos"
                ' Only assets whose cost center belongs to the business unit stored under
                ' ControldeActivos/General/idUnidadNegocio are exported.
                sqlconsulta &= " WHERE idUnidadNegocio = " & GetSetting("ControldeActivos", "General", "idUnidadNegocio", "")

                Dim dtDatos As DataTable = New DataTable()
                dtDatos = pfExecQuerySelect(sqlconsulta, Nothing).Tables(0)
                Dim valor As Double = 0
                valor = 50 / dtDatos.Rows.Count
                Dim Avance As Double = 0

                sw.WriteLine(sqlstring)

                For Fila As Integer = 0 To dtDatos.Rows.Count - 1
                    Avance += valor
                    Dim avanceTruncado As Integer = Convert.ToInt32(Int(Avance))

                    ' The 14 selected columns are trimmed and joined with commas in the header's
                    ' order.
                    sqlstring = dtDatos.Rows(Fila)(0).ToString.Trim & "," & dtDatos.Rows(Fila)(1).ToString.Trim & "," & dtDatos.Rows(Fila)(2).ToString.Trim & "," & dtDatos.Rows(Fila)(3).ToString.Trim() & ","
                    sqlstring &= dtDatos.Rows(Fila)(4).ToString.Trim() & "," & dtDatos.Rows(Fila)(5).ToString.Trim() & "," & dtDatos.Rows(Fila)(6).ToString.Trim() & "," & dtDatos.Rows(Fila)(7).ToString.Trim() & ","
                    ' LEIDO is written as 0 right after the tag; the import counts a line as found
                    ' only when this field reads "1".
                    sqlstring &= dtDatos.Rows(Fila)(8).ToString.Trim() & "," & dtDatos.Rows(Fila)(9).ToString.Trim & "," & dtDatos.Rows(Fila)(10).ToString.Trim & ",0,"
                    ' Two blank placeholders fill INCIDENCIA and DETINCI so the brand lands at
                    ' field 16, and a trailing comma closes the row.
                    sqlstring &= dtDatos.Rows(Fila)(11).ToString.Trim() & "," & dtDatos.Rows(Fila)(12).ToString.Trim & ", , ," & dtDatos.Rows(Fila)(13).ToString.Trim & ","
                    ' Replace does not rescan its own output, so one pass turns ",,," into ", ,,"
                    ' and the second pass gives ", , ,". After both passes no two commas stay
                    ' adjacent, so every empty field holds a space.
                    sqlstring = Replace(sqlstring, ",,", ", ,")
                    sqlstring = Replace(sqlstring, ",,", ", ,")
                    sw.WriteLine(sqlstring)
                Next
            Catch exa As Exception
                Return exa.Message
            End Try

            ' The writer is closed before the copy so the whole file is on disk when it is pushed
            ' or copied.
            sw.Close()
            Try
                Dim rutaorigen As String = RutaHH & "\" & archivo & ".Txt"
                Dim ruta As String = Application.StartupPath & "\" & archivo & ".Txt"

                If CheckBox1.Checked Then

                    Dim sdc As String = "/sdcard/" & archivo & ".Txt"
                    android.UpdateDeviceList()
                    If android.HasConnectedDevices Then
                        Dim serial As String = android.ConnectedDevices(0)
                        device = android.GetConnectedDevice(serial)
                        TextBox1.Text = device.SerialNumber + " subiendo info"
                        ' The file is pushed to /sdcard on the first connected device, the same
                        ' folder the imports pull from.
                        device.PushFile(ruta, sdc, 5000)

                    Else
                        TextBox1.Text = "Error - No Devices Connected"
                    End If

                Else
                    ' The file is copied with overwrite into RutaHH and, unlike in the imports,
                    ' the local file is kept.
                    File.Copy(ruta, rutaorigen, True)

                End If
            Catch ep As Exception
                Return ep.Message
            End Try

        Catch ex As Exception
            Return ex.Message
        End Try

    End Function
End Class
