Imports System.Data.OleDb
Imports System.Collections.Generic
Imports System.IO
Imports RegawMOD.Android

Partial Public Class frmCrearCatalogoMobile
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Button2 and Button4 enable Timer2 in two cases: when the stored Ruta1 path is one character
    ''' or less, or when their transfer throws.
    ''' </summary>
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    ''' <summary>
    ''' Filled from the Ruta1 setting on load. getinventario2 copies BIENES.txt from the folder it
    ''' names, and the sync paths overwrite it with RutaHH.
    ''' </summary>
    Friend WithEvents TxtRutaDatos As System.Windows.Forms.TextBox
    Friend WithEvents cboFuncionario As System.Windows.Forms.ComboBox
    Friend WithEvents lblNombre As System.Windows.Forms.Label
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridView3 As System.Windows.Forms.DataGridView

    ''' <summary>
    ''' Re-read from the Ruta1 setting at the start of the sync and transfer handlers, so a changed
    ''' setting takes effect on the next click without reloading the form.
    ''' </summary>
    Dim RutaHH As String 'Ruta Local donde se alojaran los archivos de Inventario
    ''' <summary>
    ''' Assigned only in the Load handler. getinventario uses it, so it relies on the form having
    ''' loaded first.
    ''' </summary>
    Dim android As AndroidController

    ''' <summary>
    ''' Drains the Aso folder on the handheld over two RAPI sessions and then applies each drained
    ''' file to tblBien. In each file, the first non-empty line names a user and every later
    ''' non-empty line is a tag assigned to that user.
    ''' </summary>
    Public Sub VerificaAso()
        Dim rapiBaja As New OpenNETCF.Desktop.Communication.RAPI
        'Verifica lo que esta en dispositivo.
        Dim rapiSubir As New OpenNETCF.Desktop.Communication.RAPI

        Dim LdtFiles As OpenNETCF.Desktop.Communication.FileList
        Dim LdtFileInfo As OpenNETCF.Desktop.Communication.FileInformation

        ' Counts device files copied and deleted. It is shown in lblContador and gates the
        ' database pass below, but the fallback passes reset it or keep adding to it without
        ' adding to archivos.
        Dim i As Integer
        ' Only files copied in the first pass are listed here, so only those are read back and
        ' applied to the database.
        Dim archivos As New List(Of String)
        Try

            'Cargamos el path donde se encuentran las configuraciones del sistema
            Dim RutaInv As String 'Ruta Inventarios C:iNVENTARIOS
            'Cargamos el path donde estan los Programas para todas las Areas
            RutaInv = lfRutaInventarios()
            ' A result of "@\tmp\" from lfRutaInventarios is treated as an unconfigured data path,
            ' and the method stops before touching the device.
            If RutaInv = "@\tmp\" Then
                MsgBox("Debe Entrar a Configurar la Ruta de Datos ", MsgBoxStyle.Exclamation, Nothing)
                Exit Sub
            End If

            Try


                ' rapiSubir checks presence, connects and enumerates, while rapiBaja copies and
                ' deletes. Both are disposed on every early exit.
                If rapiSubir.DevicePresent = False Then
                    MsgBox("No encontró conexión con HandHeld...Favor de Verificar ", MsgBoxStyle.Exclamation, Nothing)
                    rapiBaja.Dispose()
                    rapiSubir.Dispose()
                    Exit Sub
                End If
                rapiSubir.Connect()
                i = 0
                Try
                    Try
                        ' An enumeration failure is swallowed here and leaves LdtFiles unset. The
                        ' loop below then throws, and control moves to the fallback pass.
                        LdtFiles = rapiSubir.EnumFiles(strRutahh2 & "Aso\" & "*")
                    Catch ex As Exception

                    End Try

                    ' Each file is copied to RutaInv under its own name, recorded, and then
                    ' deleted from the device, so a file is removed only after its copy call
                    ' returns.
                    For Each LdtFileInfo In LdtFiles
                        rapiBaja.CopyFileFromDevice(RutaInv & LdtFileInfo.FileName, strRutahh2 & "Aso\" & LdtFileInfo.FileName, True)
                        archivos.Add(RutaInv & LdtFileInfo.FileName)
                        rapiBaja.DeleteDeviceFile(strRutahh2 & "Aso\" & LdtFileInfo.FileName)
                        i = i + 1
                    Next

                Catch ex As Exception
                    ' The fallback copies every file to the single local name a1.a3k, overwriting
                    ' it each time, and deletes the device copy. These files are never added to
                    ' archivos.
                    Try
                        LdtFiles = rapiSubir.EnumFiles(strRutahh2 & "Aso\" & "*")
                        For Each LdtFileInfo In LdtFiles
                            rapiBaja.CopyFileFromDevice(RutaInv & "a1.a3k", strRutahh2 & "Aso\" & LdtFileInfo.FileName, True)
                            rapiBaja.DeleteDeviceFile(strRutahh2 & "Aso\" & LdtFileInfo.FileName)
                            i = i + 1
                        Next

                        For Each LdtFileInfo In LdtFiles
                            If LdtFileInfo.FileName = "MCtrlActivos.sdf" Then
                                Try
                                    If File.Exists(RutaInv & Trim(LdtFileInfo.FileName)) Then File.Delete(RutaInv & Trim(LdtFileInfo.FileName))
                                Catch ex1 As Exception

                                End Try
                                rapiBaja.CopyFileFromDevice(RutaInv & "a1.a3k", strRutahh2 & "Aso\" & LdtFileInfo.FileName, True)
                                rapiBaja.DeleteDeviceFile(strRutahh2 & "Aso\" & LdtFileInfo.FileName)
                                Exit For
                            End If
                        Next
                    Catch ex1 As Exception
                        ' The second fallback reconnects if the device is still present, restarts
                        ' the count at zero and repeats the same copy-and-delete pass.
                        If rapiSubir.DevicePresent Then
                            rapiSubir.Connect()
                            i = 0
                        End If
                        LdtFiles = rapiSubir.EnumFiles(strRutahh2 & "Aso\" & "*")
                        For Each LdtFileInfo In LdtFiles
                            rapiBaja.CopyFileFromDevice(RutaInv & "a1.a3k", strRutahh2 & "Aso\" & LdtFileInfo.FileName, True)
                            rapiBaja.DeleteDeviceFile(strRutahh2 & "Aso\" & LdtFileInfo.FileName)
                            i = i + 1
                        Next

                        For Each LdtFileInfo In LdtFiles
                            If LdtFileInfo.FileName = "MCtrlActivos.sdf" Then
                                Try
                                    If File.Exists(RutaInv & Trim(LdtFileInfo.FileName)) Then File.Delete(RutaInv & Trim(LdtFileInfo.FileName))
                                Catch ex2 As Exception

                                End Try
                                rapiBaja.CopyFileFromDevice(RutaInv & "a1.a3k", strRutahh2 & "Aso\" & LdtFileInfo.FileName, True)
                                rapiBaja.DeleteDeviceFile(strRutahh2 & "Aso\" & LdtFileInfo.FileName)
                                Exit For
                            End If
                        Next

                    End Try
                    rapiBaja.Dispose()
                    rapiSubir.Dispose()
                End Try
            Catch ex As Exception
                ' The rethrow reaches the outer handler, which only sets the status text, so
                ' lblContador is not updated after a failure.
                Throw
            End Try
            Me.lblContador.Text = CStr(i)
            Try
                rapiBaja.Dispose()
                rapiSubir.Dispose()
            Catch ex1 As Exception
            End Try
            ' Skipped entirely when no file was moved.
            If i > 0 Then
                Dim cCap As String
                Dim cCapAnt As String
                cCap = ""
                cCapAnt = ""
                For Each archivo As String In archivos
                    ' cCapAnt is reset for each file, so the user line of one file never carries
                    ' over to the next.
                    cCapAnt = ""
                    Dim ArchTexto As New StreamReader(archivo)
                    Dim reg As String
                    reg = ""
                    Dim LstRegLeidos As New ArrayList
                    Do
                        reg = ArchTexto.ReadLine()
                        ' Blank lines are skipped wherever they appear, and a Nothing from
                        ' ReadLine ends the loop. For example, a file with lines U, blank, T1, T2
                        ' gives user U with tags T1 and T2.
                        If (Not reg Is Nothing) AndAlso (reg <> "") Then
                            If cCapAnt = "" Then
                                cCapAnt = reg
                            Else
                                LstRegLeidos.Add(reg)
                            End If
                        End If
                    Loop While Not reg Is Nothing
                    ArchTexto.Close()
                    ' Each tag costs one SELECT plus one UPDATE or INSERT. Each statement opens
                    ' and closes the connection taken from a fresh AccesoBD.
                    For Each reg In LstRegLeidos
                        Dim cnn As New AccesoBD
                        Dim sqlCnn As SqlClient.SqlConnection
                        sqlCnn = cnn.CadenaSQL
                        'Validamos la existencia del Bien 
                        cCap = "SELECT * FROM " + "tblBien" + " where bieF_Tag = @tag"

                        sqlCnn.Open()

                        Dim dt As New DataTable
                        Using da As New SqlClient.SqlDataAdapter(cCap, sqlCnn)
                            da.SelectCommand.Parameters.AddWithValue("@tag", reg)
                            da.Fill(dt)
                        End Using
                        sqlCnn.Close()

                        'Verificamos si es movimiento de bienes o agregar nuevos
                        If dt.Rows.Count > 0 Then
                            ' An existing tag only has its user name replaced by the file's first
                            ' line; no other column is touched.
                            cCap = "UPDATE [dbo].[tblBien] SET [bieF_Nombre_Usuario] = @usuario where [bieF_Tag] = @tag"
                            Dim cmdSql5 = New SqlClient.SqlCommand(cCap, sqlCnn)
                            cmdSql5.Parameters.AddWithValue("@usuario", cCapAnt)
                            cmdSql5.Parameters.AddWithValue("@tag", reg)
                            sqlCnn.Open()
                            cmdSql5.ExecuteNonQuery()
                            sqlCnn.Close()
                            'Es un bien Nuevo y se agrega al catalago de bienes
                        Else

                            ' A new tag gets an id from pfLastReg on tblBien plus one, and
                            ' pfLastReg is called anew for every insert.
                            cCap = "INSERT INTO [dbo].[tblBien] ([bieIdBien],[bieF_Tag],[bieF_Nombre_Usuario]) values (@id, @tag, @usuario)"
                            Dim cmdSql5 = New SqlClient.SqlCommand(cCap, sqlCnn)
                            cmdSql5.Parameters.AddWithValue("@id", CStr(pfLastReg("tblBien", "bieIdBien") + 1))
                            cmdSql5.Parameters.AddWithValue("@tag", reg)
                            cmdSql5.Parameters.AddWithValue("@usuario", cCapAnt)
                            sqlCnn.Open()
                            cmdSql5.ExecuteNonQuery()
                            sqlCnn.Close()

                        End If
                    Next
                Next
            End If
            ' Reached both on success and after the swallowed-enumeration fallbacks. Only an
            ' exception that escapes to the outer handler sets the "Favor de Verificar" status
            ' instead.
            Me.lblStatus.Text = "Sincronizacion Terminada"
            Me.pgbProgreso.Style = ProgressBarStyle.Continuous
            rapiBaja.Dispose()
            rapiSubir.Dispose()

        Catch e As Exception
            rapiBaja.Dispose()
            rapiSubir.Dispose()
            Me.lblStatus.Text = "Sincronizacion Terminada...Favor de Verificar"

            Exit Sub
        End Try

    End Sub

    Public Function ConexionCe() As Boolean
    End Function

    'Datos a copiar del Ce a la Lap

    Private Sub ObtenerDatosCe()
        Dim i As Integer
        'Cargamos el path donde estan los Programas para todas las Areas
        Dim RutaInv As String 'Ruta Inventarios C:iNVENTARIOS
        'Cargamos el path donde se encuentran las configuraciones del sistema
        RutaInv = lfRutaInventarios()
        If RutaInv = "@\tmp\" Then
            MsgBox("Debe Entrar a Configurar la Ruta de Datos ", MsgBoxStyle.Exclamation, Nothing)
            Exit Sub
        End If

        ' Works as in VerificaAso: rapi2 checks presence and enumerates, and rapi1 copies.
        Dim rapi1 As New OpenNETCF.Desktop.Communication.RAPI
        Dim rapi2 As New OpenNETCF.Desktop.Communication.RAPI

        Dim LdtFiles As OpenNETCF.Desktop.Communication.FileList
        Dim LdtFileInfo As OpenNETCF.Desktop.Communication.FileInformation
        'Verifica lo que esta en dispositivo. 
        Try
            If rapi2.DevicePresent = False Then
                MsgBox("No encontró conexión con HandHeld...Favor de Verificar ", MsgBoxStyle.Exclamation, Nothing)
                rapi1.Dispose()
                rapi2.Dispose()

                Exit Sub
            End If
            rapi2.Connect()
            Try
                LdtFiles = rapi2.EnumFiles(strRutahh2 & "*")
            Catch ex As Exception
                MsgBox("No se pudo obtener la Base de Datos...Favor de Verificar ", MsgBoxStyle.Exclamation, Nothing)
                ' The outer handler catches this rethrow, disposes both sessions and leaves, so
                ' this message is the only one shown.
                Throw
            End Try


            Try
                For Each LdtFileInfo In LdtFiles
                    ' Only the first entry named MCtrlActivos.sdf is taken, and errors in this
                    ' loop are swallowed. The local copy is deleted first, so a failed copy leaves
                    ' no older database in RutaInv.
                    If LdtFileInfo.FileName = "MCtrlActivos.sdf" Then
                        Try
                            If File.Exists(RutaInv & Trim(LdtFileInfo.FileName)) Then File.Delete(RutaInv & Trim(LdtFileInfo.FileName))
                        Catch ex11 As Exception

                        End Try
                        Try
                            rapi1.CopyFileFromDevice(RutaInv & LdtFileInfo.FileName, strRutahh2 & LdtFileInfo.FileName, True)
                        Catch ex10 As Exception
                            MsgBox("No se pudo obtener la Base de Datos...Favor de Verificar ", MsgBoxStyle.Exclamation, Nothing)
                        End Try
                        Exit For
                    End If
                Next
            Catch ex As Exception

            End Try
            If ConexionCe() Then
                ' Select Case matches by value, so although cases 13 and 14 are written after 15,
                ' the tables are read in numeric order and Empresa comes last.
                For i = 1 To 15
                    Select Case i
                        Case 1 ' Bienes...
                            Call LeerDatos("bieF_Tag", "tblBienM", "bieF_Tag", "tblBien")
                        Case 2 ' Área...
                            Call LeerDatos("areArea", "tblAreaM", "areArea", "tblArea")
                        Case 3 ' Funcionarios...
                            Call LeerDatos("funNombre_Usuario", "tblFuncionariosM", "funNombre_Usuario", "tblFuncionarios")
                        Case 4 ' Categoria de Equipo...
                            Call LeerDatos("catEquip", "tblCEquipo", "CategEquipo", "tblCategEq")
                        Case 5 ' Clase de Activo...
                            Call LeerDatos("cacCActivo", "tblClaseActivo", "cacClaseActivo", "tblClaseActivo")
                        Case 6 ' Clave de region...
                            Call LeerDatos("creCRegion", "tblCRegion", "creClaveRegion", "tblClaveRegion")
                        Case 7 ' Estado de Conservacion...
                            Call LeerDatos("edoEConserv", "tblEConserv", "edoEdoConserv", "tblEdoConserv")
                        Case 8 ' Marcas...
                            Call LeerDatos("marMarca", "tblMarca", "marMarca", "tblMarca")
                        Case 9 ' Status del Activo...
                            Call LeerDatos("staSActivo", "tblSActivo", "staStatusActivo", "tblStatusActivo")
                        Case 10 ' Status de Mantenimiento...
                            Call LeerDatos("stbSBaja", "tblSBaja", "stbStatusBaja", "tblStatusBaja")
                        Case 11 ' Tipo de Equipo...
                            Call LeerDatos("tipoEqmto", "tblEqpmto", "TipoEqmto", "tblTipoEqpmto")
                        Case 12 ' Ubicación del Bien...
                            Call LeerDatos("ubiUbica", "tblUbica", "ubiUbicacion", "tblUbicacion")
                        Case 15 'Empresa...
                            Call LeerDatos("empEmpresa", "tblEmpresa", "empEmpresa", "tblEmpresa")
                        Case 13 'Edificio
                            Call LeerDatos("ed_Edificio", "tblEdificio", "ed_Edificio", "tblEdificio")
                        Case 14 'Piso
                            Call LeerDatos("ps_Piso", "tblPiso", "ps_piso", "tblPiso")
                    End Select
                Next i

            End If
            rapi1.Dispose()
            rapi2.Dispose()
        Catch e As Exception
            rapi1.Dispose()
            rapi2.Dispose()
            Exit Sub
        End Try

    End Sub


    Public Function LeerDatos(ByVal cFieldCe As String, ByVal LdtTablaCe As String, ByVal cField As String, ByVal LdtTabla As String) As Boolean

    End Function

    Private Sub lfCrearCadenaGuardar(ByVal plngId_X_Agregar As Long, ByVal bieFTag As String)

    End Sub

    Private Sub lfCrearCadenaGuardarB(ByVal stbSBaja As String)

    End Sub

    Private Sub lfCrearCadenaModificar(ByVal bieFTag As String)

    End Sub

    ''' <summary>
    ''' Actualiza and Agrega pass the text straight to pfExecQuery and discard any exception. With
    ''' no Return, both give back Nothing, so a caller cannot tell success from failure.
    ''' </summary>
    Public Function Actualiza(ByVal lfCrearCadenaMod As String) As Object
        Try
            pfExecQuery(lfCrearCadenaMod, Nothing)
        Catch ex As Exception
        End Try
    End Function
    Public Function Agrega(ByVal lfCrearCadenaGuarda As String) As Object
        Try
            pfExecQuery(lfCrearCadenaGuarda, Nothing)
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' True only when the query returns a row and that first row's field, trimmed, equals the
    ''' trimmed value. A query error or a Nothing result gives False.
    ''' </summary>
    Public Function ValidaExist(ByVal cField As String, ByVal cValField As String, ByVal cTabla As String) As Boolean
        Dim sSQL As String

        ValidaExist = False
        Try
            sSQL = "select * FROM [dbo].[" + cTabla + "] "
            ' Single quotes in the value are doubled for the literal, so " A'B " becomes 'A''B'.
            ' The table and field names go inside brackets.
            sSQL = sSQL + " WHERE rtrim(ltrim([" + cField + "])) = '" + Trim(cValField).Replace("'", "''") + "'"

            Dim dstTemp As DataSet = pfExecQuerySelect(sSQL, Nothing)
            If Not dstTemp Is Nothing Then
                If dstTemp.Tables(0).Rows.Count > 0 Then
                    If Trim(CStr(dstTemp.Tables(0).Rows(0).Item(cField))) = Trim(cValField) Then ValidaExist = True
                End If
            End If
        Catch ex As Exception
            ValidaExist = False

        End Try
    End Function
    ''' <summary>
    ''' Restores CheckBox1 from the av2 setting that Button4 saves. Any value containing "SI" checks
    ''' it, and a missing setting defaults to "NO".
    ''' </summary>
    Private Sub frmCrearCatalogoMobile_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        If GetSetting("ControldeActivos", "General", "av2", "NO").Contains("SI") Then
            CheckBox1.Checked = True
        Else
            CheckBox1.Checked = False
        End If


        Me.WindowState = FormWindowState.Maximized
        ' This is the controller that getinventario queries for connected devices.
        android = AndroidController.Instance
        ' The column layouts of the three grids are set only here. The sync handlers clear rows
        ' but keep these columns.
        Me.DataGridView1.ColumnCount = 5
        lblNombre.Text = ""

        Me.DataGridView1.Columns(0).Name = "ID"
        Me.DataGridView1.Columns(1).Name = "DATO"
        Me.DataGridView1.Columns(2).Name = "CATALOGO"
        Me.DataGridView1.Columns(3).Name = "RELACION"
        Me.DataGridView1.Columns(4).Name = "NUEVO_ID"

        Me.DataGridView2.ColumnCount = 5

        Me.DataGridView2.Columns(0).Name = "TAG"
        Me.DataGridView2.Columns(1).Name = "COLUMNA"
        Me.DataGridView2.Columns(2).Name = "ANTERIOR"
        Me.DataGridView2.Columns(3).Name = "NUEVO"
        Me.DataGridView2.Columns(4).Name = "FECHA"

        Me.DataGridView3.ColumnCount = 3

        Me.DataGridView3.Columns(0).Name = "TAG"
        Me.DataGridView3.Columns(1).Name = "DETALLES"
        Me.DataGridView3.Columns(2).Name = "TOTAL"

        ' DISTINCT applies to the whole selected row despite the parentheses, so an employee
        ' number appears once for each distinct name linked to a user.
        Dim cCap As String = ""
        cCap = cCap & " SELECT "
        cCap = cCap & " distinct(funNo_Empleado) AS funNo_Empleado"
        cCap = cCap & " ,funNombre_Usuario"
        cCap = cCap & " FROM tblUsuarios"
        cCap = cCap & " inner join tblfuncionarios on funid = usuIdFunc "
        lfCargarCatalogoID2(Me.cboFuncionario, "funNombre_Usuario", "funNo_Empleado", cCap)


        TxtRutaDatos.Text = GetSetting("ControldeActivos", "General", "Ruta1", "")

    End Sub

    Private Sub cmdCrearCatalogo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub

    Private Sub cmdCrearCatalogo_Click_1(sender As Object, e As EventArgs) Handles cmdCrearCatalogo.Click
        ' The click only starts Timer1.
        Timer1.Enabled = True

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click


        'buscamos si el dispositivo PPC esta conectada
        Try

            pgbProgreso.Minimum = 0
            pgbProgreso.Maximum = 100

            RutaHH = GetSetting("ControldeActivos", "General", "Ruta1", "")
            ' A Ruta1 of one character or less counts as no path. Nothing is then transferred and
            ' Timer2 is enabled, the same as on any exception.
            If RutaHH.Length > 1 Then
                TxtRutaDatos.Text = RutaHH
                'Se hace uso de la Funcion Handheld_A_PC para realizar las inserciones y actualizaciones en t_Handheld
                Handheld_A_PC()
                'Se hace uso de la Funcion PC_A_Handheld para realizar las actualizaciones en la PC
                PC_A_Handheld()
                ' The bar reaches 100 only when both transfers return without throwing.
                pgbProgreso.Value = 100
            Else
                Timer2.Enabled = True
            End If
        Catch ex As Exception
            Timer2.Enabled = True
        End Try
    End Sub
    ''' <summary>
    ''' Reads BIENES.txt from the program folder twice. The first pass counts data lines for the
    ''' progress step; the second writes each line whose field 4 contains "1" to tblInv and then
    ''' updates or creates the matching tblBien row. Returns the count of such lines, or the text of
    ''' the error that ended reading.
    ''' </summary>
    Private Function Handheld_A_PC_INV() As String


        ' Counts lines that passed the field-4 check, including lines whose database commands
        ' later failed.
        Dim entro_registro As Short = 0

        Try

            'Se crea el objeto de tipo StreamReader para poder leer los archivos y
            Dim ArchTexto As StreamReader = New StreamReader(Application.StartupPath + "\BIENES.txt")

            Dim rows As Integer = 0

            Try
                Dim Reg As String
                'Contador: Sirve obtener las filas a procesar
                'Esta linea se salta porque contiene los encabezados de las columnas
                ArchTexto.ReadLine()
                Dim Contador_Leyendo As Boolean = True
                While Contador_Leyendo = True
                    Reg = ArchTexto.ReadLine()
                    ' For strings, = Nothing is also true for "", so a blank line makes the loop
                    ' read one more line. Two blank lines in a row, or the end of file, stop the
                    ' count, and a single blank line plus the line after it count as one.
                    If Reg = Nothing Then
                        Reg = ArchTexto.ReadLine()
                        If Reg = Nothing Then
                            'romper while
                            Contador_Leyendo = False
                            Exit While
                        End If
                    End If
                    rows = rows + 1
                End While
                'Se da por terminado la lectura del contador 
                ArchTexto.Close()
            Catch ex As Exception
                ArchTexto.Close()
                Return ex.Message

            End Try

            Dim progress As Double = 0

            Dim total_linea As Double = 0

            ' Each pass adds 50/rows to the bar. With 4 data lines the step is 12.5, so the bar
            ' reads 12, 25, 37, 50, then 62 on the pass that finds the end. With no data lines the
            ' step is infinite, the integer conversion below throws, and the method returns that
            ' error text.
            progress = 50 / rows

            Dim i As Integer = 0 'Acumulador para el porcentaje de progres


            'Se hace uso de la funcion getdato
            Dim area As String
            Dim piso As String
            Dim CentroC As String


            ' These lookups run once before the loop, so every new or relocated item in the file
            ' gets the same values. Those are the area named TERMINALES, the floor 0 PLANTA BAJA
            ' in a building of the signed-in unit, and that unit's cost center.
            area = getdato("select idArea as dato from tblArea where NombreArea = 'TERMINALES'", "dato")
            piso = getdato("select idPiso as dato from tblPiso" + vbCrLf +
                           "inner join tblEdificio on tblPiso.idEdificio = tblEdificio.idEdificio" + vbCrLf +
                           "where idUN=" + GetSetting("ControldeActivos", "General", "idUnidadNegocio", "") + " and NombrePiso='0 PLANTA BAJA'", "dato")
            CentroC = getdato(" select  idCentroCostos as dato from  tblCentroCostos where idUnidadNegocio = " + GetSetting("ControldeActivos", "General", "idUnidadNegocio", ""), "dato")



            Dim ArchTexto2 As StreamReader = New StreamReader(Application.StartupPath + "\BIENES.txt")

            Try
                Dim Reg As String

                ' The header line is read and discarded before the loop.
                Reg = ArchTexto2.ReadLine()

                Dim Contador_Leyendo As Boolean = True
                While Contador_Leyendo = True

                    total_linea = total_linea + progress

                    Dim p As Integer = Convert.ToInt32(Int(total_linea))

                    pgbProgreso.Value = p
                    'Lee la segunda linea
                    Reg = ArchTexto2.ReadLine()
                    If Reg = Nothing Then
                        'Lee la tercera linea si la segunda es nula
                        'porque no siempre va a estar el espacio vacio antes del fin del archivo
                        Reg = ArchTexto2.ReadLine()
                        If Reg = Nothing Then
                            i = i + 1
                            'romper while
                            Contador_Leyendo = False
                            Exit While
                        End If
                    End If

                    i = i + 1

                    ' A line must split on "|" into at least 13 fields. A shorter line makes the
                    ' indexing below throw outside the per-line handler; the outer handler then
                    ' closes the file and returns the error, so later lines are not processed.
                    Dim SingleLine As String() = Reg.Split(New Char() {"|"c})

                    ' Despite its name, this holds field 4, which the insert writes to the
                    ' Encontrado column. Only lines where it contains "1" are written.
                    Dim Tag As String = SingleLine(4).ToString
                    Dim marca As String = SingleLine(6).ToString
                    Dim modelo As String = SingleLine(12).ToString
                    Dim descripcion As String = SingleLine(5).ToString
                    Dim Insert As String
                    Dim Update_Piso As String
                    Dim Update_Valores As Object()

                    'Insertamos creamos las sentencias 
                    Try

                        If Tag.Contains("1") Then

                            Insert = "INSERT INTO tblInv (Tag, Usuario, Area, Encontrado, Descripcion, Marca, Serie, Fecha, Modelo, status)"
                            Insert += " VALUES(@p0,@p1,@p2,@p3,@p4,@p5,@p6,GETDATE(),@p7,0)"
                            ' By default the tag's tblBien row only gets today's inventory date.
                            ' The NUEVO and REUBICAR checks below replace this command.
                            Update_Piso = "UPDATE tblBien " +
                                          " SET  bieF_Fecha_Inventario = " + pfFechaSQL(Now) +
                                          " WHERE bieF_Tag  = @p0"
                            Update_Valores = New Object() {SingleLine(1).ToUpper}
                            entro_registro = entro_registro + 1

                            ' Fields 1 to 7 and field 12, upper-cased, fill @p0 to @p7. The tblInv
                            ' row is inserted before the tblBien command, so it stays even if that
                            ' command fails.
                            EjecutarComando(Insert, SingleLine(1).ToUpper, SingleLine(2).ToUpper, SingleLine(3).ToUpper, SingleLine(4).ToUpper, SingleLine(5).ToUpper, SingleLine(6).ToUpper, SingleLine(7).ToUpper, SingleLine(12).ToUpper) 'hacemos la inserccion del Hh al inventario

                            ' Field 8 decides the tblBien command. If it contains both NUEVO and
                            ' REUBICAR, the relocation check runs last and its command is the one
                            ' executed.
                            If SingleLine(8).Contains("NUEVO") Then
                                'Buscamos las marcas 
                                Dim sqlq As String = "select idMarca as dato from tblMarca where NombreMarca = '" + marca.Replace("'", "''") + "'"
                                Dim marca_x As String = getdato(sqlq, "dato")
                                'Buscamos los modelos 
                                sqlq = "select idModelo as dato from tblModelo where NombreModelo = '" + modelo.Replace("'", "''") + "'"
                                Dim modelo_x As String = getdato(sqlq, "dato")
                                'Buscamos la descripcion 
                                sqlq = "select idDescripcion as dato from tblDescripcion where NombreDescripcion = '" + descripcion.Replace("'", "''") + "'"
                                Dim descripcion_x As String = getdato(sqlq, "dato")
                                ' When the description lookup returns "1", the description is
                                ' inserted and then looked up again with the same query.
                                If descripcion_x = "1" Then
                                    EjecutarComando("insert into tblDescripcion(NombreDescripcion)values(@p0)", descripcion)
                                    descripcion_x = getdato(sqlq, "dato")
                                End If
                                Dim Sql_Insert As String = "" 'Guarda el sql para un nuevo bien que no estaba registrado
                                ' The tag check guards the insert, so a NUEVO line for a tag
                                ' already in tblBien changes nothing there. The parameters are @p0
                                ' tag, @p1 cost center, @p2 description, @p3 model, @p4 area, @p5
                                ' field 7, @p6 floor and @p7 brand.
                                Sql_Insert = Sql_Insert + "IF (NOT EXISTS(SELECT * FROM tblBien WHERE bieF_Tag = @p0 ) )"
                                Sql_Insert = Sql_Insert + "  BEGIN "
                                Sql_Insert = Sql_Insert + " INSERT INTO tblBien (bieF_Tipo_Propiedad, bieF_Tipo_Activo, bieF_Centro_Costos, bieF_No_Estacion, bieF_Descripcion, bieF_Modelo, bieF_Area,bieC_Serie,bieF_Placa_Anterior,bieF_Observ,bieF_Tag, bieF_Fecha_Inventario, bieF_Piso, bieF_Marca, bieF_OrdenCompra, bieC_Fecha_Adquisicion, bieC_No_Activo_SOLOMON, SOC_SAP, bieC_Num1)"
                                Sql_Insert = Sql_Insert + " VALUES ('1','17',@p1,'1',@p2,@p3,@p4,@p5,'','',@p0," + pfFechaSQL(Now) + ",@p6, @p7, 0, " + pfFechaSQL(Now) + ",'','',1)"
                                Sql_Insert = Sql_Insert + " END"
                                Update_Piso = Sql_Insert
                                Update_Valores = New Object() {SingleLine(1).ToUpper, CentroC, descripcion_x, modelo_x, area, SingleLine(7), piso, marca_x}
                            End If
                            If SingleLine(8).Contains("REUBICAR") Then
                                Dim sql_reubicar = ""
                                sql_reubicar = " UPDATE tblBien "
                                ' Moves the item to the cost center and floor found before the
                                ' loop and stamps the inventory date.
                                sql_reubicar = sql_reubicar + " SET bieF_Centro_Costos = @p0, bieF_Piso = @p1, bieF_Fecha_Inventario = " + pfFechaSQL(Now) + " where bieF_TAG =@p2"
                                Update_Piso = sql_reubicar
                                Update_Valores = New Object() {CentroC, piso, SingleLine(1).ToUpper}
                            End If
                            EjecutarComando(Update_Piso, Update_Valores)
                        End If
                    Catch ex As Exception
                        ' A failure on one line is logged through AccesoBD.ErrorLog and shown, and
                        ' reading continues with the next line.
                        Dim cnn As AccesoBD = New AccesoBD
                        cnn.ErrorLog(ex.Message, "Handheld_A_PC")
                        MessageBox.Show(ex.Message)
                    End Try
                End While
                'Se da por terminado la lectura del contador 
                ArchTexto2.Close()

            Catch ex As Exception
                ArchTexto2.Close()
                Return ex.Message
            End Try

        Catch ex As Exception
            Return ex.Message

        End Try


        Return "Bienes actualizados: " + entro_registro.ToString
    End Function

    Private Sub EjecutarComando(ByVal sql As String, ByVal ParamArray valores() As Object)
        Dim cnn As New AccesoBD
        Dim sqlCnn As SqlClient.SqlConnection = cnn.CadenaSQL
        Using cmd As New SqlClient.SqlCommand(sql, sqlCnn)
            For n As Integer = 0 To valores.Length - 1
                cmd.Parameters.AddWithValue("@p" & n, valores(n))
            Next
            sqlCnn.Open()
            Try
                cmd.ExecuteNonQuery()
            Finally
                sqlCnn.Close()
            End Try
        End Using
    End Sub

End Class
