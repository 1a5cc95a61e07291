' Moves capture files from a handheld to the PC and loads them into SQL Server. TORTEBEX.Txt rows
' become inventory, asset, lookup and incident records. NEWCAT.Txt rows become catalog entries
' shown in DataGridView1. Each loader first places the file in Application.StartupPath, either by
' copying it from RutaHH or, when CheckBox1 is checked, by pulling /sdcard/NEWCAT.Txt from the
' first Android device through the android object. A first pass counts the data lines after the
' header, so each line of the second pass moves pgbProgreso by an equal share of 50; the second
' pass splits lines on commas and runs every statement through one reused SqlCommand whose
' CommandText lfConsultaTabla also switches for lookups.
Imports System.IO

Imports System.Net.Http

Imports Newtonsoft.Json

Imports System.Data.SqlClient
Imports System.Drawing.Imaging
Imports System.Web.HttpUtility
Imports RegawMOD
Imports RegawMOD.Android
Imports System.Security.Cryptography

Imports Newtonsoft.Json.Linq


Partial Public Class frmCrearCatalogoMobile
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set by nuevosgridins and nuevos to the first connected Android device, then used to pull
    ''' NEWCAT.Txt and to show its serial number in TextBox1.
    ''' </summary>
    Private device As Device

    ''' <summary>
    ''' Status output for the Android pull: the device serial during download, or a no-devices
    ''' message.
    ''' </summary>
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Copies TORTEBEX.Txt from RutaHH over the copy in the program folder, counts its data lines
    ''' for the progress bar, then imports each one. The file names differ only in case, which
    ''' Windows ignores. Returns "" on success or the exception message.
    ''' </summary>
    Private Function Handheld_A_PC() As String
        Try
            ' A failed copy returns before any reading, so in that case no local copy is imported.
            Dim strOrigenHH As String = RutaHH & "\" & "TORTEBEX.Txt"
            Dim strDestinoPC As String = Application.StartupPath & "\" & "TORTEBEX.Txt"
            Try
                File.Copy(strOrigenHH, strDestinoPC, True)
            Catch ex As Exception
                Return ex.Message
            End Try

            Dim sFile As New StreamReader(Application.StartupPath & "\" & "TORTEBEX.TXT")
            Dim nTotalLineas As Integer = 0
            Try
                ' Skips the header line so only data lines are counted.
                sFile.ReadLine()
                Dim bCont As Boolean = True
                Do While bCont = True
                    Dim strlinea As String = sFile.ReadLine()
                    ' In Visual Basic, comparing a String with = Nothing is also true for an empty
                    ' string, so a blank line and end of file look alike here. One blank line is
                    ' stepped over by reading the next line, while two blanks in a row, or a blank
                    ' followed by end of file, end the count. Example: header, A, blank, B, end
                    ' counts 2 (A, then B read in place of the blank).
                    If strlinea = Nothing Then
                        strlinea = sFile.ReadLine()
                        If strlinea = Nothing Then
                            bCont = False
                            Exit Do
                        End If
                    End If
                    nTotalLineas = nTotalLineas + 1
                Loop
                sFile.Close()
            Catch ex As Exception
                sFile.Close()
                Return ex.Message
            End Try

            Dim nPorcentajeAvance As Double = 0
            Dim nPorcentajeRef As Double = 0
            ' Progress is added before each read, including the last read that ends the loop. With
            ' 200 data lines each step is 0.25, the total ends at 50.25 and the bar shows Int of
            ' it, 50.
            nPorcentajeRef = 50 / nTotalLineas

            Dim sFileLectura As New StreamReader(Application.StartupPath & "\" & "TORTEBEX.TXT")
            Dim CnxBD As SqlClient.SqlConnection = Nothing
            Try
                ' Consumes the header so the loop starts at the first data line; the same
                ' blank-line rule as the counting pass applies below.
                Dim strLineaLeida As String = sFileLectura.ReadLine()
                Dim bCont2 As Boolean = True
                Dim sqlComando As New SqlClient.SqlCommand
                ' One open connection and one command serve every statement for the whole file;
                ' there is no transaction, so lines written before a failure stay written.
                CnxBD = pfAbrirConexionEx()
                CnxBD.Open()
                sqlComando.Connection = CnxBD
                sqlComando.CommandType = CommandType.Text
                Do While bCont2 = True

                    nPorcentajeAvance = nPorcentajeAvance + nPorcentajeRef
                    Dim nPorcentajeProgress As Integer
                    nPorcentajeProgress = Convert.ToInt32(Microsoft.VisualBasic.Int(nPorcentajeAvance))
                    pgbProgreso.Value = nPorcentajeProgress

                    strLineaLeida = sFileLectura.ReadLine()
                    If strLineaLeida = Nothing Then
                        strLineaLeida = sFileLectura.ReadLine()
                        If strLineaLeida = Nothing Then
                            bCont2 = False
                            Exit Do
                        End If

                    End If

                    Dim arrLinea() As String
                    ' Fields are split on every comma with no quoting. Index 0 is not read; the
                    ' rest are tag, user, area, found flag, description, brand, serial,
                    ' observation code, building, floor and station at indexes 1 to 11.
                    arrLinea = strLineaLeida.Split(",")
                    Try
                        ' Only lines whose found flag is exactly 1 are imported; other values skip
                        ' the line silently. A line with too few fields throws IndexOutOfRange and
                        ' ends the import through the catch below.
                        If arrLinea(4).ToString.Equals("1") Then
                            ' Clearing per imported line lets the incident parameters added later
                            ' (@DescFuera, @DescCambio, @DescNuevo) be added once each without
                            ' clashing with the previous line's.
                            sqlComando.Parameters.Clear()
                            ' Each text field is bound twice, as read and upper-cased: tblInv, the
                            ' tag lookups and the lookup tables use the upper-case forms, while
                            ' tblBien stores values as read.
                            sqlComando.Parameters.AddWithValue("@Tag", arrLinea(1))
                            sqlComando.Parameters.AddWithValue("@TagU", arrLinea(1).ToUpper)
                            sqlComando.Parameters.AddWithValue("@Usuario", arrLinea(2))
                            sqlComando.Parameters.AddWithValue("@UsuarioU", arrLinea(2).ToUpper)
                            sqlComando.Parameters.AddWithValue("@Area", arrLinea(3))
                            sqlComando.Parameters.AddWithValue("@AreaU", arrLinea(3).ToUpper)
                            sqlComando.Parameters.AddWithValue("@EncontradoU", arrLinea(4).ToUpper)
                            sqlComando.Parameters.AddWithValue("@Descripcion", arrLinea(5))
                            sqlComando.Parameters.AddWithValue("@DescripcionU", arrLinea(5).ToUpper)
                            sqlComando.Parameters.AddWithValue("@Marca", arrLinea(6))
                            sqlComando.Parameters.AddWithValue("@MarcaU", arrLinea(6).ToUpper)
                            sqlComando.Parameters.AddWithValue("@Serie", arrLinea(7))
                            sqlComando.Parameters.AddWithValue("@SerieU", arrLinea(7).ToUpper)
                            sqlComando.Parameters.AddWithValue("@Observ", arrLinea(8))
                            sqlComando.Parameters.AddWithValue("@Edificio", arrLinea(9))
                            sqlComando.Parameters.AddWithValue("@EdificioU", arrLinea(9).ToUpper)
                            sqlComando.Parameters.AddWithValue("@Piso", arrLinea(10))
                            sqlComando.Parameters.AddWithValue("@PisoU", arrLinea(10).ToUpper)
                            sqlComando.Parameters.AddWithValue("@Estacion", arrLinea(11))

                            Dim QUERYINV As String
                            QUERYINV = "INSERT INTO tblInv (Tag, Usuario, Area, Encontrado, Descripcion, Marca, Serie, Fecha)"
                            QUERYINV &= " VALUES(@TagU,@UsuarioU,@AreaU,@EncontradoU,@DescripcionU,@MarcaU,@SerieU,GETDATE())"
                            ' lfConsultaTabla overwrites CommandText, so this lookup runs before
                            ' the statements below set their own text. A match on the upper-cased
                            ' tag chooses between updating the existing asset and inserting a new
                            ' one.
                            Dim dtBienes As DataTable = lfConsultaTabla(sqlComando, "SELECT bieIdBien FROM tblBien WHERE bieF_Tag = @TagU")

                            Dim QUERYBIEN As String
                            If dtBienes.Rows.Count > 0 Then
                                ' Dates are spliced into the SQL through pfFechaSQL rather than
                                ' bound. The update branch also writes observation, building and
                                ' floor, which the insert branch does not.
                                QUERYBIEN = "UPDATE tblBien  SET  bieF_Fecha_Inventario = " & pfFechaSQL(Now) & ", bieF_Tag=@Tag, bieF_Nombre_Usuario=@Usuario, bieF_Area=@Area,bieF_Descripcion=@Descripcion, bieF_Marca=@Marca,bieC_Serie=@Serie,bieF_Observ=@Observ,bieF_No_Edificio=@Edificio,bieF_Piso=@Piso,bieF_No_Estacion=@Estacion WHERE bieF_Tag  = @TagU"
                            Else
                                QUERYBIEN = "INSERT INTO tblBien (bieF_Tag, bieF_Nombre_Usuario, bieF_Area, bieF_Descripcion, bieF_Marca, bieC_Serie, bieF_Fecha_Inventario, bieF_No_Estacion,bieC_Cons_Original)"
                                QUERYBIEN &= "VALUES (@Tag,@Usuario,@Area,@Descripcion,@Marca,@Serie," & pfFechaSQL(Now) & ",@Estacion, '0')"
                            End If

                            Dim QueryArea As String
                            ' These guarded inserts add area, building and floor to their lookup
                            ' tables only when the upper-cased name is absent, so repeated imports
                            ' do not duplicate them.
                            QueryArea = "IF NOT EXISTS(SELECT * FROM tblArea WHERE areArea = @AreaU) INSERT INTO tblArea VALUES (@AreaU)"

                            Dim QueryEdificio = "IF NOT EXISTS(SELECT * FROM tblEdificio WHERE ed_Edificio = @EdificioU) INSERT INTO tblEdificio VALUES (@EdificioU)"
                            Dim QueryPiso As String
                            QueryPiso = "IF NOT EXISTS(SELECT * FROM tblPiso WHERE ps_piso = @PisoU) INSERT INTO tblPiso VALUES (@PisoU)"

                            Dim QueryFuncionario As String
                            ' The new funId is pfLastReg plus one, evaluated while this string is
                            ' built, before any of the statements run; it is used only when the
                            ' user name is not yet in tblFuncionarios.
                            QueryFuncionario = "IF NOT EXISTS(SELECT * FROM tblFuncionarios WHERE funNombre_Usuario = @UsuarioU) INSERT INTO tblFuncionarios (funNombre_Usuario,funId) VALUES (@UsuarioU," & pfLastReg("tblFuncionarios", "funId") + 1 & ")"

                            ' Fixed order: inventory record, asset upsert, then lookup tables and
                            ' user. The incident block below reads the tblBien row for this tag,
                            ' so it must come after QUERYBIEN.
                            sqlComando.CommandText = QUERYINV
                            sqlComando.ExecuteNonQuery()
                            sqlComando.CommandText = QUERYBIEN
                            sqlComando.ExecuteNonQuery()
                            sqlComando.CommandText = QueryArea
                            sqlComando.ExecuteNonQuery()
                            sqlComando.CommandText = QueryEdificio
                            sqlComando.ExecuteNonQuery()
                            sqlComando.CommandText = QueryPiso
                            sqlComando.ExecuteNonQuery()
                            sqlComando.CommandText = QueryFuncionario
                            sqlComando.ExecuteNonQuery()

                            ' An observation of 0 means no incident. Otherwise incidents are
                            ' written only if none exists for this tag dated today, so
                            ' re-importing the same file on the same day adds none.
                            If Not arrLinea(8).ToString.Equals("0") Then
                                If lfConsultaTabla(sqlComando, "SELECT ID FROM tblInsidencias WHERE Fecha=" & FechaSQL(Now) & " AND Tag = @TagU").Rows.Count = 0 Then
                                    Dim dFilaBien As DataRow
                                    ' Rows(0) exists because QUERYBIEN has already inserted or
                                    ' updated this tag; dFilaBien therefore holds the values now
                                    ' stored in tblBien.
                                    dFilaBien = lfConsultaTabla(sqlComando, "SELECT bieF_Area, bieF_Descripcion,bieF_Nombre_Usuario,bieF_Marca,bieC_Serie,bieF_No_Edificio,bieF_Piso FROM tblBien WHERE bieF_Tag  = @TagU").Rows(0)
                                    Dim strAreaInsidencia As String = dFilaBien(0)
                                    ' FUERA, CAMBIO and NUEVO are tested independently, so one
                                    ' observation can produce up to three incidents. IDUN comes
                                    ' from the UnidadNegocio registry setting and is concatenated
                                    ' into the SQL.
                                    If arrLinea(8).ToString.Contains("FUERA") Then
                                        ' Takes the text between the first ':' and the first ';',
                                        ' e.g. 'FUERA:ALMACEN;' gives 'ALMACEN'. If ';' is missing
                                        ' the computed length is negative and Substring throws,
                                        ' ending the import.
                                        Dim strAreaNueva As String = arrLinea(8).ToString.Substring(arrLinea(8).IndexOf(":") + 1, arrLinea(8).IndexOf(";") - arrLinea(8).IndexOf(":") - 1)
                                        sqlComando.Parameters.AddWithValue("@DescFuera", dFilaBien(1) & " se encontraba en " & dFilaBien(0) & ", fue reasignada a la area de " & arrLinea(3))
                                        sqlComando.CommandText = "INSERT INTO tblInsidencias (Tipo,Descripcion,Fecha,Tag, IDUN) VALUES ('FUERA DE LUGAR',@DescFuera," & pfFechaSQL(Now) & ",@TagU, " & GetSetting("ControldeActivos", "General", "UnidadNegocio", "") & ")"
                                        sqlComando.ExecuteNonQuery()
                                    End If
                                    If arrLinea(8).ToString.Contains("CAMBIO") Then
                                        Dim arrInsidencia As String()
                                        ' Tokens are space-separated: the first is the marker, and
                                        ' each later two-letter code names a changed field read
                                        ' from dFilaBien (US user, AR area, SE serial, ED
                                        ' building, PI floor, MA brand); unknown codes add
                                        ' nothing.
                                        arrInsidencia = arrLinea(8).ToString.Split(" ")
                                        Dim Cambios As String = ""
                                        For n As Integer = 1 To arrInsidencia.Length - 1
                                            If arrInsidencia(n) = "US" Then
                                                Cambios &= "Usuario anterior: " & dFilaBien(2).ToString.Trim
                                            End If
                                            If arrInsidencia(n) = "AR" Then
                                                Cambios &= "Area anterior: " & dFilaBien(0).ToString.Trim
                                            End If
                                            If arrInsidencia(n) = "SE" Then
                                                Cambios &= "Serie anterior: " & dFilaBien(4).ToString.Trim
                                            End If
                                            If arrInsidencia(n) = "ED" Then
                                                Cambios &= "Edificio anterior: " & dFilaBien(5).ToString.Trim
                                            End If
                                            If arrInsidencia(n) = "PI" Then
                                                Cambios &= "Piso anterior: " & dFilaBien(6).ToString.Trim
                                            End If
                                            If arrInsidencia(n) = "MA" Then
                                                Cambios &= "Marca anterior: " & dFilaBien(3).ToString.Trim
                                            End If
                                            ' The separator is appended only while n is below
                                            ' Length-2. Example: 'CAMBIO US AR SE' has 4 tokens,
                                            ' so ' / ' follows the US entry (n=1) but not AR or
                                            ' SE.
                                            If n < arrInsidencia.Length - 2 Then
                                                Cambios &= " / "
                                            End If
                                        Next
                                        sqlComando.Parameters.AddWithValue("@DescCambio", Cambios)
                                        sqlComando.CommandText = "INSERT INTO tblInsidencias (Tipo,Descripcion,Fecha,Tag, IDUN) VALUES ('CAMBIO',@DescCambio," & pfFechaSQL(Now) & ",@TagU, " & GetSetting("ControldeActivos", "General", "UnidadNegocio", "") & ")"
                                        sqlComando.ExecuteNonQuery()
                                    End If
                                    If arrLinea(8).ToString.Contains("NUEVO") Then
                                        ' Takes the user from column 2 of the line, not from the
                                        ' stored asset.
                                        sqlComando.Parameters.AddWithValue("@DescNuevo", "Se registro un bien con un nuevo tag asignado a " & arrLinea(2))
                                        sqlComando.CommandText = "INSERT INTO tblInsidencias (Tipo,Descripcion,Fecha,Tag, IDUN) VALUES ('NUEVO',@DescNuevo," & pfFechaSQL(Now) & ",@TagU, " & GetSetting("ControldeActivos", "General", "UnidadNegocio", "") & ")"
                                        sqlComando.ExecuteNonQuery()
                                    End If
                                End If
                            End If
                        End If
                    Catch ex As Exception
                        ' Any failure inside a line closes both resources, logs through
                        ' AccesoBD.ErrorLog and ends the whole import with the message; later
                        ' lines are not read.
                        CnxBD.Close()
                        sFileLectura.Close()
                        Dim AC As New AccesoBD
                        AC.ErrorLog(ex.Message, "Handheld_A_PC")
                        Return ex.Message
                    End Try
                Loop
                CnxBD.Close()
                sFileLectura.Close()
            Catch ex As Exception
                ' CnxBD is still Nothing when pfAbrirConexionEx throws, hence the check.
                If CnxBD IsNot Nothing Then CnxBD.Close()
                sFileLectura.Close()
                Return ex.Message
            End Try

        Catch ex As Exception
            Return ex.Message
        End Try
        ' An empty string tells the caller the import succeeded.
        Return ""
    End Function

    ''' <summary>
    ''' Loads NEWCAT.Txt and inserts each listed catalog value into its lookup table, adding each
    ''' processed line to DataGridView1: green with the stored row's first column, or red on
    ''' failure. Returns OK on success, an exception message on failure, or Nothing when a value
    ''' cannot be confirmed.
    ''' </summary>
    Private Function nuevosgridins() As String
        Try
            Dim strOrigenHH As String = RutaHH & "\" & "NEWCAT.Txt"
            Dim strDestinoPC As String = Application.StartupPath & "\" & "NEWCAT.Txt"
            Try
                ' With CheckBox1 checked, the file is pulled from the first connected Android
                ' device with a 5000 ms timeout, and a failed pull throws into the catch below.
                ' With no device only TextBox1 reports it, and the method goes on with whatever
                ' NEWCAT.Txt is already in the program folder.
                If CheckBox1.Checked = True Then
                    Dim appDataPathOnHH = "/sdcard/NEWCAT.Txt"
                    android.UpdateDeviceList()
                    If android.HasConnectedDevices = True Then
                        Dim deviceSerialNumber As String
                        deviceSerialNumber = android.ConnectedDevices(0) 'Gets the serial number for the first connected device
                        device = android.GetConnectedDevice(deviceSerialNumber) 'Gets an object that references the first connected device
                        TextBox1.Text = device.SerialNumber + " bajando info"
                        If Not device.PullFile(appDataPathOnHH, strDestinoPC, 5000) Then Throw New IOException("No se pudo recibir " & appDataPathOnHH)
                    Else
                        TextBox1.Text = "Error - No Devices Connected"
                    End If
                Else
                    ' This route deletes the handheld's file after copying, so a second run from
                    ' the same source fails in File.Copy.
                    File.Copy(strOrigenHH, strDestinoPC, True)
                    File.Delete(strOrigenHH)
                End If
            Catch ex As Exception
                Return ex.Message
            End Try

            Dim sFile As New StreamReader(Application.StartupPath & "\" & "NEWCAT.TXT")
            Dim nTotalLineas As Integer = 0
            Try
                sFile.ReadLine()
                Dim bCont As Boolean = True
                Do While bCont = True
                    Dim strlinea As String = sFile.ReadLine()
                    If strlinea = Nothing Then
                        strlinea = sFile.ReadLine()
                        If strlinea = Nothing Then
                            bCont = False
                            Exit Do
                        End If
                    End If
                    nTotalLineas = nTotalLineas + 1
                Loop
                sFile.Close()
            Catch ex As Exception
                sFile.Close()
                Return ex.Message
            End Try

            Dim nPorcentajeAvance As Double = 0
            Dim nPorcentajeRef As Double = 0
            ' Same progress scheme as Handheld_A_PC: each loop pass adds 50 divided by the
            ' data-line count.
            nPorcentajeRef = 50 / nTotalLineas

            Dim sFileLectura As New StreamReader(Application.StartupPath & "\" & "NEWCAT.TXT")
            Try
                Dim strLineaLeida As String = sFileLectura.ReadLine()
                Dim bCont2 As Boolean = True

                Dim sqlComando As New SqlClient.SqlCommand
                Dim CnxBD As SqlClient.SqlConnection
                CnxBD = pfAbrirConexionEx()
                CnxBD.Open()
                sqlComando.Connection = CnxBD
                sqlComando.CommandType = CommandType.Text
                ' Index of the next grid row this method adds; coloring by it matches the added
                ' row only when DataGridView1 starts empty.
                Dim nRenglon As Integer = 0
                Do While bCont2 = True
                    nPorcentajeAvance = nPorcentajeAvance + nPorcentajeRef
                    Dim nPorcentajeProgress As Integer
                    nPorcentajeProgress = Convert.ToInt32(Microsoft.VisualBasic.Int(nPorcentajeAvance))
                    Try
                        ' Errors setting the progress bar, such as a value above its Maximum, are
                        ' ignored so they cannot stop the load.
                        pgbProgreso.Value = nPorcentajeProgress
                    Catch ex As Exception

                    End Try

                    strLineaLeida = sFileLectura.ReadLine()
                    If strLineaLeida = Nothing Then
                        strLineaLeida = sFileLectura.ReadLine()
                        If strLineaLeida = Nothing Then
                            bCont2 = False
                            Exit Do
                        End If
                    End If

                    Dim arrLinea() As String
                    arrLinea = strLineaLeida.Split(",")
                    Try
                        ' Per-line errors, including lines with too few fields, are swallowed here
                        ' and the loop moves on to the next line.
                        Try
                            ' Column 2 names the target table and must equal one of the ten names
                            ' below after upper-casing and trimming; only such a name is ever
                            ' concatenated into the SQL. Lines naming any other table are skipped
                            ' without a grid row.
                            Dim tabla As String = arrLinea(2).ToUpper.Trim
                            'tblmarca, tblmodelo, tblarea, tbldescripcion,tblTipopropiedad,tblempresa,tblclaseactivo,tblregion,tblestacion,tbledoconserv
                            If Array.IndexOf("TBLMARCA,TBLMODELO,TBLAREA,TBLDESCRIPCION,TBLTIPOPROPIEDAD,TBLEMPRESA,TBLCLASEACTIVO,TBLREGION,TBLESTACION,TBLEDOCONSERV".Split(","c), tabla) >= 0 Then


                                Dim strQuery As String = ""
                                ' Three tables have irregular column names, found by substring:
                                ' PROPIEDAD gives NombreTP, CLASE gives NombreCA, CONS gives
                                ' edoEdoConserv. Every other table uses Nombre plus the name after
                                ' its first three characters, so TBLMARCA gives NombreMARCA.
                                If tabla.Contains("PROPIEDAD") Then

                                    strQuery &= "IF (NOT EXISTS(SELECT * FROM " & tabla & " WHERE NombreTP = @Nombre)) "
                                    strQuery &= "  BEGIN"
                                    strQuery &= " INSERT INTO " & tabla & "(NombreTP) "
                                    strQuery &= " VALUES(@Nombre) "
                                    strQuery &= "END"
                                ElseIf tabla.Contains("CLASE") Then
                                    strQuery &= "IF (NOT EXISTS(SELECT * FROM " & tabla & " WHERE NombreCA = @Nombre)) "
                                    strQuery &= "  BEGIN"
                                    strQuery &= " INSERT INTO " & tabla & "(NombreCA) "
                                    strQuery &= " VALUES(@Nombre) "
                                    strQuery &= "END"
                                ElseIf tabla.Contains("CONS") Then
                                    strQuery &= "IF (NOT EXISTS(SELECT * FROM " & tabla & " WHERE edoEdoConserv = @Nombre)) "
                                    strQuery &= "  BEGIN"
                                    strQuery &= " INSERT INTO " & tabla & "(edoEdoConserv) "
                                    strQuery &= " VALUES(@Nombre) "
                                    strQuery &= "END"

                                Else
                                    strQuery &= "IF (NOT EXISTS(SELECT * FROM " & tabla & " WHERE Nombre" & tabla.Substring(3) & " = @Nombre)) "
                                    strQuery &= "  BEGIN"
                                    strQuery &= " INSERT INTO " & tabla & "(Nombre" & tabla.Substring(3) & ") "
                                    strQuery &= " VALUES(@Nombre) "
                                    strQuery &= "END"
                                End If
                                sqlComando.Parameters.Clear()
                                ' Column 1 is the value, upper-cased. The insert runs only when no
                                ' row has it yet, and an insert error is ignored, since the SELECT
                                ' below decides the outcome.
                                sqlComando.Parameters.AddWithValue("@Nombre", arrLinea(1).ToUpper)
                                sqlComando.CommandText = strQuery
                                Try
                                    sqlComando.ExecuteNonQuery()
                                Catch ex As Exception

                                End Try

                                ' Repeats the same column choice as above for the confirming
                                ' query.
                                Dim strColumna As String = If(tabla.Contains("PROPIEDAD"), "NombreTP", If(tabla.Contains("CLASE"), "NombreCA", If(tabla.Contains("CONS"), "edoEdoConserv", "Nombre" & tabla.Substring(3))))
                                sqlComando.CommandText = "SELECT * FROM " & tabla & " WHERE " & strColumna & " = @Nombre"
                                Try
                                    ' ExecuteScalar returns the first column of the first matching
                                    ' row, or Nothing when none matches; tabla is reused to hold
                                    ' that value, empty meaning not found.
                                    Dim oDato As Object = sqlComando.ExecuteScalar()
                                    If oDato Is Nothing OrElse IsDBNull(oDato) Then
                                        tabla = ""
                                    Else
                                        tabla = oDato.ToString
                                    End If
                                Catch ex As Exception
                                    tabla = ""
                                End Try
                                If tabla.Length > 0 Then

                                    ' The fifth cell carries the stored first-column value.
                                    Dim rFila = New String() {arrLinea(0).ToUpper, arrLinea(1).ToUpper, arrLinea(2).ToUpper, arrLinea(3).ToUpper, tabla}
                                    Me.DataGridView1.Rows.Add(rFila)
                                    DataGridView1.Rows(nRenglon).DefaultCellStyle.BackColor = Color.Green
                                    nRenglon += 1

                                Else
                                    Dim rFila22 = New String() {arrLinea(0).ToUpper, arrLinea(1).ToUpper, arrLinea(2).ToUpper, arrLinea(3).ToUpper}
                                    Me.DataGridView1.Rows.Add(rFila22)
                                    DataGridView1.Rows(nRenglon).DefaultCellStyle.BackColor = Color.Red
                                    nRenglon += 1
                                    ' Stops the whole load at the first value that cannot be
                                    ' confirmed. It shows the 1-based row number, closes the
                                    ' connection and reader, and Exit Function returns Nothing
                                    ' rather than OK.
                                    MessageBox.Show("ERROR INSERTAR FILA: " & nRenglon.ToString)
                                    CnxBD.Close()
                                    sFileLectura.Close()
                                    Exit Function
                                End If

                            End If
                        Catch ex As Exception

                        End Try

                    Catch ex As Exception
                        CnxBD.Close()
                        Dim AC As New AccesoBD
                        AC.ErrorLog(ex.Message, "Handheld_A_PC")
                        Return ex.Message
                    End Try
                Loop
                CnxBD.Close()
                sFileLectura.Close()
            Catch ex As Exception
                sFileLectura.Close()
                Return ex.Message
            End Try

        Catch ex As Exception
            Return ex.Message
        End Try
        Return "OK" 'Regresa OK, si todo esta correcto
    End Function

    ''' <summary>
    ''' Shows the contents of NEWCAT.Txt in DataGridView1 without writing to the database; each data
    ''' line becomes a row of its first four fields, upper-cased. Error paths return the exception
    ''' message; on success the function reaches End Function without a Return, so the caller gets
    ''' Nothing.
    ''' </summary>
    Private Function nuevosgrid() As String
        Try
            Dim strOrigenHH As String = RutaHH & "\" & "NEWCAT.Txt"
            Dim strDestinoPC As String = Application.StartupPath & "\" & "NEWCAT.Txt"
            Try
                ' Copies only from RutaHH: it neither checks CheckBox1 nor deletes the source.
                File.Copy(strOrigenHH, strDestinoPC, True)
            Catch ex As Exception
                Return ex.Message
            End Try

            Dim sFile As New StreamReader(Application.StartupPath & "\" & "NEWCAT.TXT")
            Dim nTotalLineas As Integer = 0
            Try
                sFile.ReadLine()
                Dim bCont As Boolean = True
                Do While bCont = True
                    Dim strlinea As String = sFile.ReadLine()
                    If strlinea = Nothing Then
                        strlinea = sFile.ReadLine()
                        If strlinea = Nothing Then
                            bCont = False
                            Exit Do
                        End If
                    End If
                    nTotalLineas = nTotalLineas + 1
                Loop
                sFile.Close()
            Catch ex As Exception
                sFile.Close()
                Return ex.Message
            End Try

            Dim nPorcentajeAvance As Double = 0
            Dim nPorcentajeRef As Double = 0
            nPorcentajeRef = 50 / nTotalLineas

            Dim sFileLectura As New StreamReader(Application.StartupPath & "\" & "NEWCAT.TXT")
            Try
                Dim strLineaLeida As String = sFileLectura.ReadLine()
                Dim bCont2 As Boolean = True

                Dim sqlComando As New SqlClient.SqlCommand
                Dim CnxBD As SqlClient.SqlConnection
                ' A connection is opened and closed here even though no command runs on it.
                CnxBD = pfAbrirConexionEx()
                CnxBD.Open()
                sqlComando.Connection = CnxBD
                sqlComando.CommandType = CommandType.Text

                Do While bCont2 = True
                    nPorcentajeAvance = nPorcentajeAvance + nPorcentajeRef
                    Dim nPorcentajeProgress As Integer
                    nPorcentajeProgress = Convert.ToInt32(Microsoft.VisualBasic.Int(nPorcentajeAvance))
                    pgbProgreso.Value = nPorcentajeProgress

                    strLineaLeida = sFileLectura.ReadLine()
                    If strLineaLeida = Nothing Then
                        strLineaLeida = sFileLectura.ReadLine()
                        If strLineaLeida = Nothing Then
                            bCont2 = False
                            Exit Do
                        End If
                    End If

                    Dim arrLinea() As String
                    arrLinea = strLineaLeida.Split(",")
                    Try

                        Try
                            ' Lines with fewer than four fields, or rows the grid rejects, are
                            ' skipped silently.
                            Dim rFila = New String() {arrLinea(0).ToUpper, arrLinea(1).ToUpper, arrLinea(2).ToUpper, arrLinea(3).ToUpper}
                            Me.DataGridView1.Rows.Add(rFila)
                        Catch ex As Exception

                        End Try

                    Catch ex As Exception
                        CnxBD.Close()
                        Dim AC As New AccesoBD
                        AC.ErrorLog(ex.Message, "Handheld_A_PC")
                        Return ex.Message
                    End Try
                Loop
                CnxBD.Close()
                sFileLectura.Close()
            Catch ex As Exception
                sFileLectura.Close()
                Return ex.Message
            End Try

        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Brings NEWCAT.Txt into the program folder by the same Android-or-copy route as
    ''' nuevosgridins, without deleting the source, and reports whether it holds at least one data
    ''' line after the header. Any failure while fetching returns False.
    ''' </summary>
    Private Function nuevos() As Boolean
        Dim strOrigenHH As String
        Dim strDestinoPC As String
        Try
            strOrigenHH = RutaHH & "\" & "NEWCAT.Txt"
            strDestinoPC = Application.StartupPath & "\" & "NEWCAT.Txt"
            If CheckBox1.Checked = True Then
                Dim appDataPathOnHH = "/sdcard/NEWCAT.Txt"
                android.UpdateDeviceList()
                ' With no device connected nothing throws; the count below then runs on the
                ' existing local NEWCAT.Txt.
                If android.HasConnectedDevices = True Then
                    Dim deviceSerialNumber As String
                    deviceSerialNumber = android.ConnectedDevices(0) 'Gets the serial number for the first connected device
                    device = android.GetConnectedDevice(deviceSerialNumber) 'Gets an object that references the first connected device
                    TextBox1.Text = device.SerialNumber + " bajando info"
                    If Not device.PullFile(appDataPathOnHH, strDestinoPC, 5000) Then Throw New IOException("No se pudo recibir " & appDataPathOnHH)
                Else
                    TextBox1.Text = "Error - No Devices Connected"
                End If
            Else
                File.Copy(strOrigenHH, strDestinoPC, True)
            End If
        Catch ex As Exception
            Return False
        End Try

        ' The reader is created outside the Try, so a missing NEWCAT.TXT raises
        ' FileNotFoundException to the caller instead of returning False.
        Dim sFile As New StreamReader(Application.StartupPath & "\" & "NEWCAT.TXT")
        Dim nTotalLineas As Integer = 0
        Try
            sFile.ReadLine()
            Dim bCont As Boolean = True
            Do While bCont = True
                Dim strlinea As String = sFile.ReadLine()
                If strlinea = Nothing Then
                    strlinea = sFile.ReadLine()
                    If strlinea = Nothing Then
                        bCont = False
                        Exit Do
                    End If
                End If
                nTotalLineas = nTotalLineas + 1
            Loop
            sFile.Close()
        Catch ex As Exception
            sFile.Close()
            Return False
        End Try
        ' A file holding only its header returns False.
        If nTotalLineas > 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    Private Function lfConsultaTabla(ByVal sqlComando As SqlClient.SqlCommand, ByVal strQuery As String) As DataTable
        Dim dtResultado As New DataTable
        sqlComando.CommandText = strQuery
        Using daConsulta As New SqlClient.SqlDataAdapter(sqlComando)
            daConsulta.Fill(dtResultado)
        End Using
        Return dtResultado
    End Function

End Class
