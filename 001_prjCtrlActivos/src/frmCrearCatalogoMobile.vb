' Exports asset records and lookup catalogs from the database to text files, pushes each file to a
' connected handheld over RAPI, and then pulls inventory files back from the device. A timer tick
' opens the selection dialog and stores its filters in public fields. Consultar then queries
' tblBien with those filters and writes cBienes.txt. After that the steps run as a fixed chain:
' catalogoArea, catalogoEmleado, thirteen catalogos calls, VerificaInventarios and VerificaAso.
' Every file goes through CrearFilePC, which writes the grid's clipboard text locally and then
' calls ArchivosPalm to copy it to the device. A failing catalog step does not end the chain, so
' at least the inventory retrieval still runs.
Option Strict On
Imports System.Drawing.Printing
Partial Public Class frmCrearCatalogoMobile
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The first tick starts the whole export sequence. Timer1_Tick turns the timer off at once, so
    ''' the sequence runs only once.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    ''' <summary>
    ''' Holds the filtered tblBien result. The asset file text is taken from this grid's selection.
    ''' </summary>
    Friend WithEvents dgv As System.Windows.Forms.DataGridView
    ''' <summary>
    ''' Shared by the area, employee and generic catalog loads. Each load replaces the previous
    ''' DataSource, so the catalogs must be processed one after another.
    ''' </summary>
    Friend WithEvents dgvl As System.Windows.Forms.DataGridView
    Friend WithEvents pgbProgreso As System.Windows.Forms.ProgressBar
    ''' <summary>
    ''' Shows how many inventory files VerificaInventarios moved from the device.
    ''' </summary>
    Friend WithEvents lblContador As System.Windows.Forms.Label
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' Local folder prefix that is joined directly to each file name, so it must end with a path
    ''' separator. The value "@\tmp\" means the path is not configured, and CrearFilePC then refuses
    ''' to write.
    ''' </summary>
    Dim strRutaFolder As String
    ''' <summary>
    ''' A single writer shared by every CrearFilePC call. Each call closes it before returning, so
    ''' the next call can reuse the field.
    ''' </summary>
    Dim Stream As System.IO.StreamWriter
    ''' <summary>
    ''' Holds the asset text that Consultar builds. The catalog methods declare their own local
    ''' strDato, which hides this field.
    ''' </summary>
    Dim strDato As String
    ''' <summary>
    ''' Filters set by Timer1_Tick and read by Consultar. A value that is blank or only spaces trims
    ''' to empty and adds no condition.
    ''' </summary>
    Public vbFEmpresa, vbFRegion, vbFUbicacion, vbFArea, vbFClaseActivo, vbFTipoEqpmto As String
    ''' <summary>
    ''' When True, Consultar ignores every filter and exports all assets with bieIdBien &gt; 0.
    ''' </summary>
    Public vbFTodo As Boolean

    ''' <summary>
    ''' Writes prtDatoF as a text file named prtDArch in prtRutaFolder and then copies it to the
    ''' handheld. Both path parts are trimmed, so stray spaces in the configured folder or the name
    ''' do not break the path.
    ''' </summary>
    Public Sub CrearFilePC(prtDatoF As String, prtRutaFolder As String, prtDArch As String)
        If prtRutaFolder = "@\tmp\" Then
            MsgBox("Favor de Configurar la Ruta de Datos ", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        Try
            Try
                ' If the old copy cannot be deleted, the error is ignored and CreateText still
                ' tries to write the file.
                If IO.File.Exists(Trim(prtRutaFolder) & Trim(prtDArch)) Then
                    IO.File.Delete(Trim(prtRutaFolder) & Trim(prtDArch))
                End If
            Catch ex As Exception
            End Try

            Stream = IO.File.CreateText(Trim(prtRutaFolder) & Trim(prtDArch))
            Try
                Stream.Write(prtDatoF)
            Finally
                Stream.Close()
            End Try
            ' Each file is copied to the handheld right after it is written. A failure in
            ' writing or copying is shown in a message.
            ArchivosPalm(Trim(prtRutaFolder), Trim(prtDArch))
        Catch ex As Exception
            MsgBox("Exepcion " & ex.Message)
        End Try
    End Sub

    Public Sub Consultar()

        ' DefaultButton2 makes No the default answer. Only a Yes runs ObtenerDatosCe before the
        ' export begins.
        Dim respuesta As Integer = MsgBox("¿Actualizar los cambios de la Hand Held? ", MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2, "Tortebex-3000")
        If respuesta = MsgBoxResult.Yes Then
            ObtenerDatosCe()
        End If

        ' Both RAPI objects are disposed on every exit from this method: the no-device return, the
        ' normal path before the file steps, and the outer catch.
        Dim oRapi As New OpenNETCF.Desktop.Communication.RAPI
        Dim oRapiH As New OpenNETCF.Desktop.Communication.RAPI()
        Try
            Dim strQuery As String = " "
            Dim strWhere As String = " "
            Dim strAnd_ As String = " "

            Dim strUbi As String = " "
            Dim strAre As String = " "
            Dim strClaAct As String = " "
            Dim strTipEqpto As String = " "

            Dim icontador As Integer = 0
            ' Single quotes in a filter value are doubled, so a value such as O'Brien stays inside
            ' its SQL string literal.
            If Len(Trim(vbFUbicacion)) > 0 Then strUbi = " ltrim(rtrim(bieF_Ubicacion)) = '" & Replace(Trim(vbFUbicacion), "'", "''") & "' "
            If Len(Trim(vbFArea)) > 0 Then strAre = " ltrim(rtrim(bieF_Area)) = '" & Replace(Trim(vbFArea), "'", "''") & "' "
            If Len(Trim(vbFClaseActivo)) > 0 Then strClaAct = " ltrim(rtrim(bieC_Clase_Activo)) = '" & Replace(Trim(vbFClaseActivo), "'", "''") & "' "
            If Len(Trim(vbFTipoEqpmto)) > 0 Then strTipEqpto = " ltrim(rtrim(bieF_TipoEqmto)) = '" & Replace(Trim(vbFTipoEqpmto), "'", "''") & "' "

            strDato = " "
            ' Passes 1 to 4 append conditions in a fixed order: location, area, asset class,
            ' equipment type. Example: with area X and type Y set, strAnd_ becomes " and
            ' ltrim(rtrim(bieF_Area)) = 'X' and ltrim(rtrim(bieF_TipoEqmto)) = 'Y' ", with extra
            ' spaces.
            Do
                icontador = icontador + 1
                If Len(Trim(vbFUbicacion)) > 0 And icontador = 1 Then
                    strUbi = " ltrim(rtrim(bieF_Ubicacion)) = '" & Replace(Trim(vbFUbicacion), "'", "''") & "' "
                    strAnd_ = strAnd_ & " and " & strUbi
                End If
                If Len(Trim(vbFArea)) > 0 And icontador = 2 Then
                    strAre = " ltrim(rtrim(bieF_Area)) = '" & Replace(Trim(vbFArea), "'", "''") & "' "
                    strAnd_ = strAnd_ & " and " & strAre
                End If
                If Len(Trim(vbFClaseActivo)) > 0 And icontador = 3 Then
                    strClaAct = " ltrim(rtrim(bieC_Clase_Activo)) = '" & Replace(Trim(vbFClaseActivo), "'", "''") & "' "
                    strAnd_ = strAnd_ & " and " & strClaAct
                End If
                If Len(Trim(vbFTipoEqpmto)) > 0 And icontador = 4 Then
                    strTipEqpto = " ltrim(rtrim(bieF_TipoEqmto)) = '" & Replace(Trim(vbFTipoEqpmto), "'", "''") & "' "
                    strAnd_ = strAnd_ & " and " & strTipEqpto
                End If
            Loop Until icontador >= 4

            ' The always-true base condition lets each filter be appended with a leading "and"
            ' without checking whether it is the first one.
            strWhere = " where bieIdBien > 0 "
            If vbFTodo = False Then
                strWhere = strWhere & strAnd_
            End If

            ' The select list sets the column layout of cBienes.txt: twenty trimmed fields plus
            ' two literal zero columns, 22 in all. Adding, removing or reordering columns changes
            ' the file that the device reads.
            strQuery = "SELECT "
            strQuery = strQuery & "rtrim(ltrim([bieF_Tag]))"
            strQuery = strQuery & ",rtrim(ltrim( [bieF_Descripcion]))"
            strQuery = strQuery & ", rtrim(ltrim([bieF_Area]))"
            strQuery = strQuery & ", rtrim(ltrim([bieF_Nombre_Usuario])) "
            strQuery = strQuery & ", rtrim(ltrim([bieC_Serie])) "
            strQuery = strQuery & ", rtrim(ltrim([bieC_Status_Activo])) "
            strQuery = strQuery & ", rtrim(ltrim([bieF_Marca])) "
            strQuery = strQuery & ", rtrim(ltrim([bieF_Modelo])) "
            strQuery = strQuery & ", rtrim(ltrim([bieF_Estado_Conserv])) "
            strQuery = strQuery & ", rtrim(ltrim([bieF_Observ])) "
            strQuery = strQuery & ", rtrim(ltrim([bieF_Clave_Region])) "
            strQuery = strQuery & ", rtrim(ltrim([bieF_No_Edificio])) "
            strQuery = strQuery & ", rtrim(ltrim([bieF_Piso])) "
            strQuery = strQuery & ", rtrim(ltrim([bieF_Placa_Anterior])) "
            strQuery = strQuery & ", rtrim(ltrim([bieF_TipoEqmto])) "
            strQuery = strQuery & ", rtrim(ltrim([bieC_Clase_Activo])) "
            strQuery = strQuery & ", rtrim(ltrim([bieF_Empresa])) "
            strQuery = strQuery & ", rtrim(ltrim([bieF_Ubicacion])) "
            strQuery = strQuery & ", rtrim(ltrim([bieF_No_Folio_Resguardo])) "
            strQuery = strQuery & ", rtrim(ltrim([bieC_Status_Baja])), 0, 0 "
            strQuery = strQuery & "FROM [dbo].[tblBien] " & strWhere

            If Len(Trim(strQuery)) > 0 Then
                Try
                    Dim myDatasetBien As DataSet = pfExecQuerySelect(strQuery, Nothing)
                    If Not myDatasetBien Is Nothing Then
                        dgv.DataSource = myDatasetBien.Tables(0)
                        ' SelectAll followed by GetClipboardContent turns the whole grid into one
                        ' text block. Values are tab-separated and each row is on its own line,
                        ' following the grid's clipboard settings.
                        dgv.SelectAll()
                        ' With no rows there is nothing selected and no clipboard content to read.
                        ' strDato then stays " ", and a file holding only that space is still
                        ' written.
                        If myDatasetBien.Tables(0).Rows.Count > 0 Then
                            strDato = dgv.GetClipboardContent.GetText()
                        End If
                    End If

                    ' The device check runs only after the grid is filled. If there is no device,
                    ' the form closes and no file is written. If the query throws first, the catch
                    ' below passes the error on and no file is written.
                    If oRapiH.DevicePresent = False Then
                        MsgBox("No encontró conexión con HandHeld...Favor de Verificar ", MsgBoxStyle.Exclamation)
                        oRapi.Dispose()
                        oRapiH.Dispose()
                        Me.Close()
                        Exit Sub
                    End If
                Catch ex As Exception
                    Throw
                End Try
                oRapi.Dispose()
                oRapiH.Dispose()
                ' The asset file is written and copied first. catalogoArea then starts the rest of
                ' the catalog chain.
                CrearFilePC(strDato, strRutaFolder, "cBienes.txt")
                catalogoArea()
            Else
                oRapi.Dispose()
                oRapiH.Dispose()
                VerificaInventarios()
            End If

        Catch ex As Exception
            oRapi.Dispose()
            oRapiH.Dispose()
            MsgBox("Exepcion " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Runs the dialog, turns its choices into the public filter fields, and starts Consultar.
    ''' Checking CheckBox1 on the dialog closes this form without exporting anything.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' The timer is disabled before the modal dialog opens, so another tick cannot open the
        ' dialog again while it is showing.
        Timer1.Enabled = False
        vbFEmpresa = " " : vbFRegion = " " : vbFTodo = True

        frmBienesSelec.ShowDialog()
        vbFTodo = frmBienesSelec.ChKTodo.Checked

        If frmBienesSelec.CheckBox1.Checked = False Then
            If vbFTodo = True Then
                ' Choosing "all" sets every filter to a single space, which trims to empty in
                ' Consultar.
                vbFEmpresa = " " : vbFRegion = " " : vbFUbicacion = " " : vbFArea = " " : vbFClaseActivo = " " : vbFTipoEqpmto = " "
            Else
                vbFTodo = False
                If IsDBNull(frmBienesSelec.cboFEmpresa.Text) = False Then vbFEmpresa = frmBienesSelec.cboFEmpresa.Text
                If IsDBNull(frmBienesSelec.cboFClaveRegion.Text) = False Then vbFRegion = frmBienesSelec.cboFClaveRegion.Text
                If IsDBNull(frmBienesSelec.cboFUbicacion.Text) = False Then vbFUbicacion = frmBienesSelec.cboFUbicacion.Text
                If IsDBNull(frmBienesSelec.cboFArea.Text) = False Then vbFArea = frmBienesSelec.cboFArea.Text
                If IsDBNull(frmBienesSelec.cboFCActivo.Text) = False Then vbFClaseActivo = frmBienesSelec.cboFCActivo.Text
                If IsDBNull(frmBienesSelec.cboFTEqpmto.Text) = False Then vbFTipoEqpmto = frmBienesSelec.cboFTEqpmto.Text
            End If
            Consultar()
        Else
            Me.Close()
        End If
    End Sub


    'segunda parte 
    Public Sub ArchivosPalm(prtRutaFolder As String, prtDArch As String)
        Dim oRapi As New OpenNETCF.Desktop.Communication.RAPI
        Dim oRapiH As New OpenNETCF.Desktop.Communication.RAPI()
        Try
            If oRapiH.DevicePresent = False Then
                MsgBox("No encontró conexión con HandHeld...Favor de Verificar ", MsgBoxStyle.Exclamation)
                oRapi.Dispose()
                oRapiH.Dispose()
                Exit Sub
            Else
                oRapiH.Connect()
                Try
                    ' The device copy is removed first. Errors are ignored here, so a file that is
                    ' not yet on the device does not stop the copy.
                    oRapi.DeleteDeviceFile(strRutahh & Trim(prtDArch))
                Catch ex As Exception
                End Try
                Try
                    ' A failed copy is reported to the user, but control still returns normally to
                    ' CrearFilePC and the chain continues.
                    oRapi.CopyFileToDevice(Trim(prtRutaFolder) & Trim(prtDArch), strRutahh & Trim(prtDArch))
                Catch ex As Exception
                    MsgBox("Exepcion " & ex.Message)
                End Try
            End If

            oRapi.Dispose()
            oRapiH.Dispose()
        Catch ex As Exception
            oRapi.Dispose()
            oRapiH.Dispose()
        End Try
    End Sub


    'TERCER PARTE  AREAS
    Public Sub catalogoArea()

        pgbProgreso.Maximum = 100
        ' The progress bar rises in three steps. Starting from 0, it reaches 33 here, 66 in
        ' catalogoEmleado, and is set to 100 by catalogos.
        pgbProgreso.Value = pgbProgreso.Value + 33
        Dim strDato As String = ""
        Dim strQuery As String = "" 'select
        Try
            strQuery = "select distinct "
            strQuery = strQuery & "rtrim(ltrim([areArea]))"
            strQuery = strQuery & "FROM [dbo].[tblArea] "

            Dim myDatasetBien As DataSet = pfExecQuerySelect(strQuery, Nothing)
            If Not myDatasetBien Is Nothing Then
                dgvl.DataSource = myDatasetBien.Tables(0)
                dgvl.SelectAll()
                If myDatasetBien.Tables(0).Rows.Count > 0 Then
                    strDato = dgvl.GetClipboardContent.GetText()
                End If
            End If
            CrearFilePC(strDato, strRutaFolder, "cArea.txt")
            catalogoEmleado()
        Catch ex As Exception
            catalogoEmleado()
        End Try
    End Sub

    ''' <summary>
    ''' Exports employee names with their tags to cEmpleados.txt, then the thirteen generic
    ''' catalogs, then the inventory retrieval. If this method throws before the loop ends, the
    ''' remaining catalogs and VerificaAso are skipped and only VerificaInventarios runs.
    ''' </summary>
    Public Sub catalogoEmleado()

        pgbProgreso.Value = pgbProgreso.Value + 33
        Dim strDato As String = ""
        Dim strQuery As String = "" 'select
        Try
            strQuery = "select distinct "
            strQuery = strQuery & "rtrim(ltrim([funnombre_usuario])), rtrim(ltrim(funTag))"
            strQuery = strQuery & "FROM [dbo].[tblFuncionarios] "

            Dim myDatasetBien As DataSet = pfExecQuerySelect(strQuery, Nothing)
            If Not myDatasetBien Is Nothing Then
                dgvl.DataSource = myDatasetBien.Tables(0)
                dgvl.SelectAll()
                If myDatasetBien.Tables(0).Rows.Count > 0 Then
                    strDato = dgvl.GetClipboardContent.GetText()
                End If
            End If
            CrearFilePC(strDato, strRutaFolder, "cEmpleados.txt")

            ' Each value from 4 to 16 maps to exactly one catalog, so all thirteen files are
            ' produced in this order on each run.
            For icontador As Integer = 4 To 16
                Select Case icontador
                    Case Is = 4
                        catalogos("CategEquipo", "", "tblCategEq", "cCategEq.txt")
                    Case Is = 5
                        catalogos("cacClaseActivo", "", "tblClaseActivo", "cClaseActivo.txt")
                    Case Is = 6
                        catalogos("creClaveRegion", "", "tblClaveRegion", "cClaveRegion.txt")
                    Case Is = 7
                        catalogos("edoEdoConserv", "", "tblEdoConserv", "cEdoConserv.txt")
                    Case Is = 8
                        catalogos("marMarca", "", "tblMarca", "cMarca.txt")
                    Case Is = 9
                        catalogos("staStatusActivo", "", "tblStatusActivo", "cStatusActivo.txt")
                    Case Is = 10
                        catalogos("stbStatusBaja", "", "tblStatusBaja", "cStatusBaja.txt")
                    Case Is = 11
                        catalogos("TipoEqmto", "", "tblTipoEqpmto", "cTipoEqpmto.txt")
                    Case Is = 12
                        catalogos("ubiUbicacion", "", "tblUbicacion", "cUbicacion.txt")
                    Case Is = 13
                        catalogos("ed_Edificio", "", "tblEdificio", "cEdificio.txt")
                    Case Is = 14
                        catalogos("ps_piso", "", "tblPiso", "cPiso.txt")
                    Case Is = 15
                        catalogos("empEmpresa", "", "tblEmpresa", "cEmpresa.txt")
                    Case Is = 16
                        ' The second argument adds the password and permission columns to the user
                        ' catalog, so cUsuarios.txt has three columns instead of one.
                        catalogos("usuNombre", " ,ltrim(rtrim([usuPass]))  , ltrim(rtrim([usuPermisos]))   ", "tblUsuarios", "cUsuarios.txt")
                End Select

            Next icontador
            VerificaInventarios()
            VerificaAso()
        Catch ex As Exception
            VerificaInventarios()
        End Try
    End Sub

    ''' <summary>
    ''' Builds "select distinct" on one trimmed field, plus any extra column text in cField2, from
    ''' the named table. It writes the result to cTablaTxT. Errors are swallowed, so a failing table
    ''' produces no file and the next catalog still runs.
    ''' </summary>
    Public Sub catalogos(cField As String, cField2 As String, cTabla As String, cTablaTxT As String)
        pgbProgreso.Value = 100
        Dim strDato As String = ""
        Dim strQuery As String = "" 'select
        Dim myDatasetBien As DataSet = Nothing
        Try
            strQuery = "select distinct "
            ' The field and table names are placed in brackets as given. cField2 is added as raw
            ' SQL, so it must start with a comma when it is not empty.
            strQuery = strQuery & " rtrim(ltrim([" & Trim(cField) & "]))" & cField2
            strQuery = strQuery & " FROM [dbo].[" & Trim(cTabla) & "]"

            myDatasetBien = pfExecQuerySelect(strQuery, Nothing)
            If Not myDatasetBien Is Nothing Then
                dgvl.DataSource = myDatasetBien.Tables(0)
                dgvl.SelectAll()
                If myDatasetBien.Tables(0).Rows.Count > 0 Then
                    strDato = dgvl.GetClipboardContent.GetText()
                End If
            End If
            CrearFilePC(strDato, strRutaFolder, Trim(cTablaTxT))
        Catch ex As Exception
        End Try
        If Not myDatasetBien Is Nothing Then myDatasetBien.Dispose()
    End Sub


    ''' <summary>
    ''' Moves every file in the device's Inventarios folder to the local inventory folder and
    ''' deletes each one from the device after copying. It counts the files and offers to open the
    ''' inventory window when any were found.
    ''' </summary>
    Public Sub VerificaInventarios()
        Dim oRapi As New OpenNETCF.Desktop.Communication.RAPI
        Dim oRapiH As New OpenNETCF.Desktop.Communication.RAPI()
        Dim currDir As OpenNETCF.Desktop.Communication.FileList
        Dim currFile As OpenNETCF.Desktop.Communication.FileInformation
        Try

            Dim strLocal As String = lfRutaInventarios()
            Dim nContador As Integer
            ' Returns before the count label and status text are updated when the local folder is
            ' not configured.
            If strLocal = "@\tmp\" Then
                MsgBox("Debe Entrar a Configurar la Ruta de Datos ", MsgBoxStyle.Exclamation)
                oRapi.Dispose()
                oRapiH.Dispose()
                Exit Sub
            End If

            Try
                If oRapiH.DevicePresent = False Then
                    MsgBox("No encontró conexión con HandHeld...Favor de Verificar ", MsgBoxStyle.Exclamation)
                    oRapi.Dispose()
                    oRapiH.Dispose()
                    Exit Sub
                End If
                oRapiH.Connect()
                nContador = 0
                Try
                    ' If the listing fails, currDir stays Nothing. The loop below then throws, and
                    ' the retry path in its catch runs.
                    currDir = oRapiH.EnumFiles(strRutahh2 & "Inventarios\*")
                Catch ex As Exception

                End Try

                Try
                    For Each currFile In currDir
                        ' CopyFileFromDevice takes the local path first and the device path
                        ' second, and overwrites any existing local file.
                        oRapi.CopyFileFromDevice(strLocal & currFile.FileName, strRutahh2 & "Inventarios\" & currFile.FileName, True)
                        oRapi.DeleteDeviceFile(strRutahh2 & "Inventarios\" & currFile.FileName)
                        nContador = nContador + 1
                    Next
                Catch ex As Exception
                    ' The retry path enumerates the folder again and moves the files again. It
                    ' then handles MCtrlActivos.sdf separately.
                    Try
                        currDir = oRapiH.EnumFiles(strRutahh2 & "Inventarios\*")
                        For Each currFile In currDir
                            oRapi.CopyFileFromDevice(strLocal & currFile.FileName, strRutahh2 & "Inventarios\" & currFile.FileName, True)
                            oRapi.DeleteDeviceFile(strRutahh2 & "Inventarios\" & currFile.FileName)
                            nContador = nContador + 1
                        Next
                        For Each currFile In currDir
                            ' For the database file, the local copy is deleted and replaced with
                            ' the device's root-folder copy rather than the one inside
                            ' Inventarios.
                            If currFile.FileName = "MCtrlActivos.sdf" Then
                                Try
                                    If IO.File.Exists(strLocal & Trim(currFile.FileName)) Then
                                        IO.File.Delete(strLocal & Trim(currFile.FileName))
                                    End If
                                Catch ex2 As Exception
                                End Try

                                oRapi.DeleteDeviceFile(strRutahh2 & "Inventarios\" & currFile.FileName)

                                oRapi.CopyFileFromDevice(strLocal & currFile.FileName, strRutahh2 & currFile.FileName, True)
                                Exit For
                            End If
                        Next

                    Catch ex1 As Exception


                        ' A third attempt reconnects only when the device is still present, then
                        ' repeats the same move and database replacement.
                        If oRapiH.DevicePresent = True Then
                            oRapiH.Connect()
                            ' The count is kept, so files moved by the earlier passes are
                            ' included in the total shown.
                        End If

                        currDir = oRapiH.EnumFiles(strRutahh2 & "Inventarios\*")
                        For Each currFile In currDir
                            oRapi.CopyFileFromDevice(strLocal & currFile.FileName, strRutahh2 & "Inventarios\" & currFile.FileName, True)
                            oRapi.DeleteDeviceFile(strRutahh2 & "Inventarios\" & currFile.FileName)
                            nContador = nContador + 1

                        Next
                        For Each currFile In currDir
                            If currFile.FileName = "MCtrlActivos.sdf" Then
                                Try
                                    If IO.File.Exists(strLocal & Trim(currFile.FileName)) Then
                                        IO.File.Delete(strLocal & Trim(currFile.FileName))
                                    End If
                                Catch exFolListSync As Exception
                                End Try
                                oRapi.DeleteDeviceFile(strRutahh2 & "Inventarios\" & currFile.FileName)
                                oRapi.CopyFileFromDevice(strLocal & currFile.FileName, strRutahh2 & currFile.FileName, True)

                                Exit For
                            End If
                        Next
                    End Try

                    ' Reached only through the retry path. The normal path disposes the RAPI
                    ' objects further down.
                    oRapi.Dispose()
                    oRapiH.Dispose()
                End Try
            Catch ex As Exception
            End Try
            ' Runs even after device errors, because the surrounding catch swallows them. The
            ' label then shows however many files were moved before the failure.
            Me.lblContador.Text = CStr(nContador)

            ' Wrapped in its own Try so that a failure while disposing, for example after the
            ' retry path already disposed the objects, does not skip the prompt below.
            Try
                oRapi.Dispose()
                oRapiH.Dispose()
            Catch ex As Exception
            End Try

            If nContador > 0 Then
                Dim resp As Integer = MsgBox("Se han detectado " & nContador & " inventarios nuevos. ¿Desea abrir la ventana de manejo de inventarios?", vbQuestion Or vbYesNo, Me.Text)
                If resp = vbYes Then
                    ' Show is non-modal, so the inventory window opens while this method finishes
                    ' setting the status.
                    Inventario.Show()
                End If
            End If

            lblStatus.Text = "Sincronizacion Terminada"
            pgbProgreso.Style = ProgressBarStyle.Continuous

            oRapi.Dispose()
            oRapiH.Dispose()
        Catch ex As Exception

            ' Any error that escapes the steps above leaves a status asking the user to check the
            ' result.
            oRapi.Dispose()
            oRapiH.Dispose()
            lblStatus.Text = "Sincronizacion Terminada...Favor de Verificar"
        End Try
    End Sub
End Class
