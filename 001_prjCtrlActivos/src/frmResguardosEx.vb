' Lets a user browse asset custody records: pick a custodian, list that custodian's folio numbers,
' see the assets under a folio, export them to Excel templates, and store or open the signed PDF
' for a folio. Control runs in a chain: the radio-button handler fills cboFuncionarios, a change
' there fills lstResguardos, and a change there loads dgrdBienes through lfCargarDetalleResguardo
' and lfCrearCadenaSeleccion. Both exports copy dgrdBienes' source into dgrdTemp and read row
' blocks back as clipboard text by column position. Most queries splice in the permission text
' from tblFuncionarios.unpermiso directly after their joins, so that text must fit there and be
' extended by a following " and ".
Imports Microsoft.Office.Interop
Imports System.Math
Imports System.IO

Public Class frmResguardosEx

    ''' <summary>
    ''' Connection helper used only by lfCargarDetalleResguardo. The other queries go through
    ''' pfExecQuerySelect, pfExecQuery or pfAbrirConexionEx.
    ''' </summary>
    Dim AccesoSQL As New AccesoBD()

    ''' <summary>
    ''' Returns the asset-detail query for one folio and one custodian name. Because all the joins
    ''' are INNER, an asset missing any lookup row (area, floor, model and so on) is left out.
    ''' DISTINCT applies to the whole selected row, not only to bieIdBien. The export code reads
    ''' these columns by position, so reordering them changes what lands in the Excel cells.
    ''' </summary>
    Private Function lfCrearCadenaSeleccion(ByVal pstrNoFolioResguardo As String, ByVal pstrFuncionario As String) As String

        ' The function name doubles as the accumulator for the SQL text, so it must start empty
        ' before the appends.
        lfCrearCadenaSeleccion = ""

        lfCrearCadenaSeleccion += " SELECT "
        lfCrearCadenaSeleccion += " DISTINCT([bieIdBien])"
        lfCrearCadenaSeleccion += " ,[bieC_Serie] AS Serie"
        lfCrearCadenaSeleccion += " ,[NombreTA] AS TipoActivo"
        lfCrearCadenaSeleccion += " ,[NombreCA] AS ClaseActivo"
        lfCrearCadenaSeleccion += " ,[bieF_Fecha_Inventario]as FechaInventario"
        lfCrearCadenaSeleccion += " ,[NombreArea]"
        lfCrearCadenaSeleccion += " ,[NombrePiso]"
        lfCrearCadenaSeleccion += " ,[NombreEdificio]"
        lfCrearCadenaSeleccion += " ,[NombreUbicacion]"
        lfCrearCadenaSeleccion += " ,[NombreRegion]"
        lfCrearCadenaSeleccion += " ,NombreEmpresa"
        lfCrearCadenaSeleccion += " ,NombreCC as CentroCostos"
        lfCrearCadenaSeleccion += " ,NombreUN as UnidadNegocio"
        lfCrearCadenaSeleccion += " ,[NombreEstacion]"
        lfCrearCadenaSeleccion += " ,[bieF_Placa_Anterior] as TagAnterior"
        lfCrearCadenaSeleccion += " ,[bieF_Tag] as TAG"
        lfCrearCadenaSeleccion += " ,[NombreDescripcion]"
        lfCrearCadenaSeleccion += " ,[NombreModelo]"
        lfCrearCadenaSeleccion += " ,[NombreMarca]"
        lfCrearCadenaSeleccion += " ,[bieF_Observ] as Observacion"
        lfCrearCadenaSeleccion += " ,[NombreTP] as TipoPropiedad"
        lfCrearCadenaSeleccion += " FROM [tblBien]"
        lfCrearCadenaSeleccion += " INNER JOIN tblTipoActivo"
        lfCrearCadenaSeleccion += " on tblBien.bieF_Tipo_Activo = tblTipoActivo.idTipoActivo"
        lfCrearCadenaSeleccion += " INNER JOIN tblClaseActivo"
        lfCrearCadenaSeleccion += " on tblClaseActivo.idClaseActivo = tblTipoActivo.idClaseActivo"
        lfCrearCadenaSeleccion += " INNER JOIN tblArea"
        lfCrearCadenaSeleccion += " on tblBien.bieF_Area = tblArea.idArea"
        lfCrearCadenaSeleccion += " INNER JOIN tblPiso"
        lfCrearCadenaSeleccion += " on tblBien.bieF_Piso = tblPiso.idPiso"
        lfCrearCadenaSeleccion += " INNER JOIN tblEdificio"
        lfCrearCadenaSeleccion += " on tblEdificio.idEdificio = tblPiso.idEdificio"
        lfCrearCadenaSeleccion += " INNER JOIN tblUbicacion"
        lfCrearCadenaSeleccion += " on tblUbicacion.idUbicacion = tblEdificio.idUbicacion"
        lfCrearCadenaSeleccion += " INNER JOIN tblRegion"
        lfCrearCadenaSeleccion += " on tblUbicacion.idRegion = tblRegion.idRegion"
        lfCrearCadenaSeleccion += " INNER JOIN tblCentroCostos"
        lfCrearCadenaSeleccion += " on tblBien.bieF_Centro_Costos = tblCentroCostos.idCentroCostos"
        lfCrearCadenaSeleccion += " INNER JOIN tblUnidadNegocio"
        lfCrearCadenaSeleccion += " on tblUnidadNegocio.idUnidadNegocio = tblCentroCostos.idUnidadNegocio"
        lfCrearCadenaSeleccion += " INNER JOIN tblEmpresa"
        lfCrearCadenaSeleccion += " on tblUnidadNegocio.idEmpresa = tblEmpresa.idEmpresa"
        lfCrearCadenaSeleccion += " INNER JOIN tblEstacion"
        lfCrearCadenaSeleccion += " on tblBien.bieF_No_Estacion = tblEstacion.idEstacion"
        lfCrearCadenaSeleccion += " INNER JOIN tblDescripcion"
        lfCrearCadenaSeleccion += " on tblBien.bieF_Descripcion = tblDescripcion.idDescripcion"
        lfCrearCadenaSeleccion += " INNER JOIN tblModelo"
        lfCrearCadenaSeleccion += " on tblBien.bieF_Modelo = tblModelo.idModelo"
        lfCrearCadenaSeleccion += " INNER JOIN tblMarca"
        lfCrearCadenaSeleccion += " on tblMarca.idMarca = tblBien.bieF_Marca"
        lfCrearCadenaSeleccion += " INNER JOIN tblTipoPropiedad"
        lfCrearCadenaSeleccion += " on tblBien.bieF_Tipo_Propiedad = tblTipoPropiedad.idTipoPropiedad"

        Dim UNPermisos = GetSetting("ControldeActivos", "General", "UNPermisos", "")
        ' The user id comes from the "Usu" registry setting through lfidUser and is concatenated
        ' unquoted into the next query.
        Dim id As String = lfidUser(GetSetting("ControldeActivos", "General", "Usu", ""))

        ' The permission text read here is pasted verbatim after the last join, so it has to begin
        ' the filter that the appended " and ..." conditions extend.
        UNPermisos = getdato("select unpermiso from tblFuncionarios where funId = " & id, "unpermiso")

        ' A result containing "rror" is treated as "no units chosen". Only the message is shown,
        ' and the query is still assembled with that text.
        If UNPermisos.Contains("rror") Then
            MessageBox.Show("No ha seleccionado las unidades de negocio de Consultas")
        End If

        ' Single quotes are doubled, so a folio A'1 becomes 'A''1'. Both arms of the If emit the
        ' same equality, so an empty folio matches only rows whose folio is stored as an empty
        ' string.
        lfCrearCadenaSeleccion = lfCrearCadenaSeleccion & " " & UNPermisos & " and bieF_No_Folio_Resguardo  " & If(pstrNoFolioResguardo = "", " = '" & Replace(pstrNoFolioResguardo, "'", "''") & "'", " = '" & Replace(pstrNoFolioResguardo, "'", "''") & "'") & " and bieF_Nombre_Usuario='" & Replace(pstrFuncionario, "'", "''") & "'"

    End Function

    ''' <summary>
    ''' Sets the signed/unsigned icon for the folio in lstResguardos, then fills dgrdBienes with
    ''' that folio's assets for the custodian in cboFuncionarios. The icon always follows
    ''' lstResguardos.Text, not pstrNoFolioResguardo, so calls that pass "-1" still show the icon of
    ''' the folio selected in lstResguardos.
    ''' </summary>
    Private Sub lfCargarDetalleResguardo(ByVal pstrNoFolioResguardo As String)
        Dim strQuery As String
        Dim sqlConnection1 As SqlClient.SqlConnection
        Dim dtb As New DataTable

        Dim consulta As String = "SELECT id_Resguardo FROM tblResguardos WHERE id_Resguardo= '" & Replace(lstResguardos.Text, "'", "''") & "' AND Firmado= 1"
        Dim resultado As DataSet = pfExecQuerySelect(consulta, Nothing)
        ' Exactly one signed row means the folio is signed. Zero rows, or duplicate ids, show the
        ' cancel icon.
        If resultado.Tables(0).Rows.Count = 1 Then
            lblDoc.Image = My.Resources.ok_24
        Else
            lblDoc.Image = My.Resources.Cancelar_24
        End If


        ' The custodian filter is the visible combo text, so it must match bieF_Nombre_Usuario
        ' exactly.
        strQuery = lfCrearCadenaSeleccion(pstrNoFolioResguardo, cboFuncionarios.Text)
        sqlConnection1 = AccesoSQL.CadenaSQL()
        Try
            Using sqlcommand As New SqlClient.SqlCommand(strQuery, sqlConnection1)
                Using sdp As New SqlClient.SqlDataAdapter(sqlcommand)
                    sqlcommand.Connection.Open()
                    sdp.Fill(dtb)
                    sqlcommand.Connection.Close()
                End Using
            End Using

        Catch excepErr As Exception
            ' Exit Sub skips the rebinding, so dgrdBienes keeps whatever it showed before. The
            ' Finally block still closes the connection.
            MessageBox.Show("Error de Consulta de bienes Resguardo :" & excepErr.Message.ToString)
            Exit Sub
        Finally
            sqlConnection1.Close()
        End Try
        ' dgrdBienes' DataSource is what both export routines copy into dgrdTemp, so it defines
        ' what gets exported.
        dgrdBienes.DataSource = dtb
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Handover export. It asks for the receiving employee and proposes the next folio (the highest
    ''' stored folio plus one), letting the user change it. It then writes the rows onto template
    ''' sheets of ten rows each. Finally it reassigns every listed asset in tblBien to the receiving
    ''' employee under the chosen folio. Cancelling the employee dialog or leaving the folio empty
    ''' exits before Excel starts or tblBien is changed.
    ''' </summary>
    Private Sub lfExportarResguardoFormatoER()
        Dim xlApp As Excel.Application

        ' An unbound grid means nothing has been loaded, so the whole export is skipped silently.
        If Not dgrdBienes.DataSource Is Nothing Then

            Dim rowIndex As Integer, strFormato As String
            Dim numRows As Integer, xlRowIndex As Integer
            Dim wbExcel As Excel.Workbook
            Dim wsMain As Excel.Worksheet
            Dim strNumFolio2 As String
            Dim blnOK As Boolean

            ' The template path comes from the registry, falling back to a file under the
            ' application's Plantillas folder.
            strFormato = GetSetting("ControldeActivos", "General", "FormatoEntregaRecepcion", Application.StartupPath & "\Plantillas\Formato Resguardo.xls")
            If Not My.Computer.FileSystem.FileExists(strFormato) Then
                lfPlantillaNoEncontrada(False, Me.Text)
                Exit Sub
            End If

            ' The label is cleared so that, after the dialog, it holds only a name chosen during
            ' this run.
            lblFuncRecibe.Text = ""

            Dim xRes As DialogResult
            ' The dialog's default instance is closed right after it returns. Cancel aborts before
            ' any folio is read or any workbook is created.
            xRes = frmResguardosExFuncRecibe.ShowDialog()
            frmResguardosExFuncRecibe.Close()
            If xRes = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If

            ' Clearing the columns before rebinding drops the blank columns that lfExportarListado
            ' inserts into dgrdTemp, so this export sees only the query's own columns.
            dgrdTemp.DataSource = Nothing
            dgrdTemp.Columns.Clear()
            dgrdTemp.DataSource = dgrdBienes.DataSource

            'Creando Folio Resguardo
            Dim numFolio = ""
            Dim sqlConexion As SqlClient.SqlConnection
            Dim sqlDA As SqlClient.SqlDataAdapter
            Dim dsDatos As DataSet
            ' An empty tblBien returns a single NULL row, which is handled below as folio 0.
            Dim CMA As String = "SELECT MAX(bieF_No_Folio_Resguardo) From tblBien"
            sqlConexion = pfAbrirConexionEx()
            sqlConexion.Open()
            sqlDA = New SqlClient.SqlDataAdapter(CMA, sqlConexion)
            dsDatos = New DataSet
            sqlDA.Fill(dsDatos, "folio")
            sqlConexion.Close()

            Try
                Dim lngFolioMaximo As Integer = 0

                ' NULL gives 0, and a value that Integer.Parse rejects also gives 0. Either way
                ' the proposal becomes 1; a stored maximum of 41 proposes 42.
                If dsDatos.Tables(0).Rows(0).Item(0) Is DBNull.Value Then
                    lngFolioMaximo = 0
                Else
                    Try
                        lngFolioMaximo = Integer.Parse(dsDatos.Tables(0).Rows(0).Item(0))
                    Catch ex As Exception
                        lngFolioMaximo = 0
                    End Try
                End If

                numFolio = lngFolioMaximo + 1
            Catch Err2 As Exception
            End Try

            ' If anything above threw before numFolio was set, it is still empty and the proposal
            ' falls back to "1".
            If numFolio = "" Then
                numFolio = "1"
            End If

            strNumFolio2 = ""
            'Pide folio al usuario al iniciar
            Try
                blnOK = True
                ' InputBox takes the prompt, then the title, then the default, so numFolio appears
                ' pre-filled. Cancel returns an empty string, which ends the export here.
                strNumFolio2 = InputBox(strNumFolio2, "Favor de Capturar el Folio: ", numFolio)
                If strNumFolio2 = "" Then Exit Sub
            Catch Err As Exception
            End Try

            'Ocultar columna id de bien
            dgrdTemp.Columns.Item("bieIdBien").Visible = False

            ' Holds the thread's culture so it can be put back after the workbook is shown.
            Dim lcultAnterior As Globalization.CultureInfo
            lcultAnterior = System.Threading.Thread.CurrentThread.CurrentCulture
            System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("en-US")
            System.Threading.Thread.CurrentThread.CurrentCulture = lcultAnterior

            ' The Excel automation calls below run under en-US. The previous thread culture is put
            ' back once the workbook is shown.
            System.Threading.Thread.CurrentThread.CurrentCulture = Globalization.CultureInfo.CreateSpecificCulture("en-US")

            ' Each export starts a new Excel instance. Workbooks.Add with a file path creates a
            ' new workbook based on that template rather than opening the template itself.
            xlApp = New Excel.Application
            wbExcel = xlApp.Workbooks.Add(strFormato)
            wsMain = wbExcel.Worksheets(1)

            'Exporta datos de Funcionarios al Formato
            lfExportarDatosFuncionariosFormatoER(wsMain, cboFuncionarios.SelectedItem, lblFuncRecibe.Text)

            ' Ten grid rows go onto each sheet. The copy loop below and the fill loop that follows
            ' both rely on this block size.
            numRows = 10

            ' Sheet 1 already holds the employee header, so every copy carries it too. One copy is
            ' added per further 10 of dgrdTemp.RowCount after the first 10: a count of 25 gives two
            ' copies, three sheets in all.
            For rowIndex = 1 To (dgrdTemp.RowCount - 1) \ numRows
                wsMain.Copy(, wbExcel.Worksheets(wbExcel.Worksheets.Count))
            Next

            xlRowIndex = 1
            ' xlRowIndex is the 1-based sheet number for each block. Within this For, the Step is
            ' fixed when the loop starts, so shrinking numRows for the last block does not change
            ' the stride. With 25 rows, blocks start at 0, 10 and 20. At 20, 20+9 >= 25, so
            ' numRows becomes 5.
            For rowIndex = 0 To dgrdTemp.Rows.Count - 1 Step numRows
                wsMain = wbExcel.Worksheets(xlRowIndex)
                If rowIndex + numRows - 1 >= dgrdTemp.Rows.Count Then
                    numRows = dgrdTemp.Rows.Count - rowIndex
                End If
                lfExportarFilasFormatoER(dgrdTemp, wsMain, rowIndex, numRows, rowIndex, strNumFolio2)
                ' DoEvents lets the form repaint between blocks while Excel is driven from the UI
                ' thread.
                Application.DoEvents()
                xlRowIndex += 1
            Next

            If blnOK Then
                Dim sqlConexionCat As SqlClient.SqlConnection
                Dim sqlDACat As SqlClient.SqlDataAdapter
                Dim dsDatosCat As DataSet

                ' The receiving employee is looked up by exact name. The UPDATE below reads the
                ' columns by ordinal (1 employee no., 2 name, 3 post, 4 extension, 5 station), so
                ' their order here matters.
                Dim strConsultaCat As String = "SELECT"
                strConsultaCat += " (funId) AS funId"
                strConsultaCat += ", LTrim(RTrim(funNo_Empleado)) AS funNo_Empleado"
                strConsultaCat += ", LTrim(RTrim(funNombre_Usuario)) AS funNombre_Usuario"
                strConsultaCat += ", LTrim(RTrim(funPuesto)) AS funPuesto"
                strConsultaCat += ", LTrim(RTrim(funExtension)) AS funExtension"
                strConsultaCat += ", LTrim(RTrim(funEstacion)) AS funEstacion"
                strConsultaCat += " FROM tblFuncionarios "
                strConsultaCat += " Where  funNombre_Usuario=" & "'" & Replace(lblFuncRecibe.Text, "'", "''") & "'"

                sqlConexionCat = pfAbrirConexionEx()
                sqlDACat = New SqlClient.SqlDataAdapter(strConsultaCat, sqlConexionCat)
                dsDatosCat = New DataSet
                ' Fill opens and closes the connection by itself, so no explicit Open is needed.
                sqlDACat.Fill(dsDatosCat)

                ' Conectar bien con funcionario.
                Dim tblFuncionario As DataTable = dsDatosCat.Tables(0)
                strConsultaCat = ""

                Dim intFila As Integer
                Dim strNoFolio As String
                Dim intIdFuncionario As Integer
                ' Builds one UPDATE per grid row. Cell 0 is bieIdBien, which is hidden but still
                ' in the grid. The inner loop takes only the first matching employee row because
                ' of Exit For.
                For intFila = 0 To dgrdTemp.Rows.Count - 1
                    dgrdTemp.Rows(intFila).Selected = True
                    strNoFolio = dgrdTemp.Item(0, intFila).Value

                    For intIdFuncionario = 0 To tblFuncionario.Rows.Count - 1
                        strConsultaCat = "UPDATE tblBien SET "
                        strConsultaCat += " bieF_Nombre_Usuario = '" & Replace(tblFuncionario.Rows(intIdFuncionario).Item(2).ToString, "'", "''") & "'"
                        strConsultaCat += ", bieF_Puesto = '" & Replace(tblFuncionario.Rows(intIdFuncionario).Item(3).ToString, "'", "''") & "'"
                        strConsultaCat += ", bieF_No_Empleado = '" & Replace(tblFuncionario.Rows(intIdFuncionario).Item(1).ToString, "'", "''") & "'"
                        strConsultaCat += ", bieF_No_Extension = '" & Replace(tblFuncionario.Rows(intIdFuncionario).Item(4).ToString, "'", "''") & "'"
                        strConsultaCat += ", bieF_No_Estacion = '" & Replace(tblFuncionario.Rows(intIdFuncionario).Item(5).ToString, "'", "''") & "'"
                        Exit For
                    Next
                    strConsultaCat += ", bieF_No_Folio_Resguardo = '" & Replace(strNumFolio2, "'", "''") & "'"

                    ' Val turns the id text into a number. Text that does not start with digits
                    ' yields 0.
                    strConsultaCat += " WHERE bieIdBien = " & Val(strNoFolio)

                    ' Each asset is updated in its own statement, so a failure partway through
                    ' leaves the earlier rows already changed.
                    pfExecQuery(strConsultaCat, Nothing)
                Next

            End If


            ' The first sheet is re-selected so Excel opens on the first page of the form rather
            ' than the last one filled.
            wsMain = wbExcel.Worksheets(1)

            wsMain.Select()
            xlApp.Visible = True

            ' Clearing the references lets the COM objects be released while the visible Excel
            ' instance stays open for the user.
            wsMain = Nothing
            wbExcel = Nothing
            xlApp = Nothing
            ' Restores the culture saved before Excel was started.
            System.Threading.Thread.CurrentThread.CurrentCulture = lcultAnterior

        End If

    End Sub

    ''' <summary>
    ''' Writes the current date into Q3 and fills the header cells from the first tblBien row whose
    ''' custodian equals pstrNombreRecibe. If that employee has no assets, only the date is written.
    ''' </summary>
    Private Sub lfExportarDatosFuncionariosFormatoER(ByVal pxlSheet As Excel.Worksheet, ByVal pstrNombreEntrega As String, ByVal pstrNombreRecibe As String)
        Dim dtsDatos As DataSet
        Dim intRowCount As Integer
        Dim strCadena As String
        Dim strFecha As Date

        strFecha = Now
        pxlSheet.Cells.Item(3, "q").Value = strFecha


        strCadena = "SELECT * "
        strCadena = strCadena & " FROM tblBien"
        strCadena = strCadena & " WHERE bieF_Nombre_Usuario = '" & Replace(pstrNombreRecibe, "'", "''") & "'"

        dtsDatos = pfExecQuerySelect(strCadena, Nothing)

        ' Exit For at the end of the body means at most one row is used, namely the first one
        ' returned.
        For intRowCount = 0 To dtsDatos.Tables(0).Rows.Count - 1
            ' Every value passes through pfValidaStr before going into a cell.
            pxlSheet.Cells.Item(9, "D").Value = pfValidaStr(dtsDatos.Tables.Item(0).Rows(intRowCount).Item("bieF_Nombre_Usuario"), True)
            pxlSheet.Cells.Item(10, "D").Value = pfValidaStr(dtsDatos.Tables.Item(0).Rows(intRowCount).Item("bieF_Puesto"), True)
            pxlSheet.Cells.Item(12, "D").Value = pfValidaStr(dtsDatos.Tables.Item(0).Rows(intRowCount).Item("bieF_Area"), True)
            pxlSheet.Cells.Item(11, "D").Value = pfValidaStr(dtsDatos.Tables.Item(0).Rows(intRowCount).Item("bieF_Empresa"), True)
            pxlSheet.Cells.Item(4, "Q").Value = pfValidaStr(dtsDatos.Tables.Item(0).Rows(intRowCount).Item("bieF_Ubicacion"), True)
            pxlSheet.Cells.Item(11, "R").Value = pfValidaStr(dtsDatos.Tables.Item(0).Rows(intRowCount).Item("bieF_Centro_Costos"), True)
            pxlSheet.Cells.Item(10, "R").Value = pfValidaStr(dtsDatos.Tables.Item(0).Rows(intRowCount).Item("bieF_No_Empleado"), True)
            pxlSheet.Cells.Item(13, "D").Value = pfValidaStr(dtsDatos.Tables.Item(0).Rows(intRowCount).Item("bieF_No_Extension"), True)
            pxlSheet.Cells.Item(13, "N").Value = pfValidaStr(dtsDatos.Tables.Item(0).Rows(intRowCount).Item("bieF_No_Estacion"), True)

            Exit For
        Next

    End Sub

    ''' <summary>
    ''' Copies one block of grid rows onto a template sheet. It selects the rows, takes their
    ''' clipboard text, and writes chosen fields by position into sheet rows starting at 22. Clip
    ''' line i goes to row 22+i, so a five-line block fills rows 22 to 26. Column B always gets "0",
    ''' and the folio goes to Q2 on every sheet.
    ''' </summary>
    Private Sub lfExportarFilasFormatoER(ByVal pgrdGrid As DataGridView, ByVal pxlSheet As Excel.Worksheet, ByVal pintRowIndex As Integer, ByVal pintRowCount As Integer, ByVal pintxlRowIndex As Integer, ByVal pstrNumFolio2 As String)
        Dim strCells(pintRowCount - 1, 49) As String
        Dim strClipText() As String
        Dim strClipRow() As String

        Dim intRowIndex As Integer, intCellIndex As Integer


        ' Clearing the selection first ensures the clipboard text holds only this block's rows.
        pgrdGrid.ClearSelection()
        For intRowIndex = pintRowIndex To pintRowIndex + pintRowCount - 1

            pgrdGrid.Rows(intRowIndex).Selected = True
        Next

        ' GetClipboardContent builds the data object without touching the system clipboard. Its
        ' text is tab-separated cells with lines separated by CRLF, which is why it is split
        ' twice.
        strClipText = Split(pgrdGrid.GetClipboardContent.GetText, vbCrLf)

        pxlSheet.Select()

        For intRowIndex = 0 To UBound(strClipText)
            strClipRow = Split(strClipText(intRowIndex), vbTab)
            ' Field 1 is written to both column R and column N. Fields 16, 18 and 17 fill columns
            ' D, J and L.
            pxlSheet.Cells.Item(intRowIndex + 22, "R").Value = strClipRow(1)
            pxlSheet.Cells.Item(intRowIndex + 22, "B").Value = "0"
            pxlSheet.Cells.Item(intRowIndex + 22, "D").Value = strClipRow(16)
            pxlSheet.Cells.Item(intRowIndex + 22, "J").Value = strClipRow(18)
            pxlSheet.Cells.Item(intRowIndex + 22, "L").Value = strClipRow(17)
            pxlSheet.Cells.Item(intRowIndex + 22, "N").Value = strClipRow(1)
        Next

        pxlSheet.Range("Q2", "Q2").Value = pstrNumFolio2

        strClipRow = Nothing
        strClipText = Nothing

    End Sub


    ''' <summary>
    ''' Full-list export. It copies the grid into dgrdTemp, drops its first column, and inserts
    ''' blank unbound columns at fixed positions. It then sends the rows to the listing template in
    ''' blocks of 500 through lfExportarFilasListado, with a progress bar advanced once per block.
    ''' </summary>
    Private Sub lfExportarListado()
        Dim xlApp As Excel.Application
        Dim wsMain As Excel.Worksheet
        Dim strFormato As String
        Dim rowIndex As Integer, numRows As Integer

        If Not dgrdBienes.DataSource Is Nothing Then

            strFormato = GetSetting("ControldeActivos", "General", "PlantillaListado", Application.StartupPath & "\Plantillas\Plantilla Listado.xls")
            If Not My.Computer.FileSystem.FileExists(strFormato) Then
                lfPlantillaNoEncontrada(True, Me.Text)
                Exit Sub
            End If

            dgrdTemp.DataSource = Nothing
            dgrdTemp.Columns.Clear()
            dgrdTemp.DataSource = dgrdBienes.DataSource

            ' Removing column 0 (bieIdBien) first makes every Insert index below count from the
            ' remaining columns.
            dgrdTemp.Columns.RemoveAt(0)
            dgrdTemp.Columns.Insert(1, New DataGridViewTextBoxColumn)
            dgrdTemp.Columns.Insert(6, New DataGridViewTextBoxColumn)

            ' Four inserts at the same index leave four adjacent blanks at positions 8 to 11, each
            ' one pushing the previous one to the right.
            dgrdTemp.Columns.Insert(8, New DataGridViewTextBoxColumn)
            dgrdTemp.Columns.Insert(8, New DataGridViewTextBoxColumn)
            dgrdTemp.Columns.Insert(8, New DataGridViewTextBoxColumn)
            dgrdTemp.Columns.Insert(8, New DataGridViewTextBoxColumn)

            ' Each insert shifts every later column, so these indexes refer to the grid as it
            ' stands after the preceding inserts.
            dgrdTemp.Columns.Insert(17, New DataGridViewTextBoxColumn)
            dgrdTemp.Columns.Insert(22, New DataGridViewTextBoxColumn)
            dgrdTemp.Columns.Insert(22, New DataGridViewTextBoxColumn)
            dgrdTemp.Columns.Insert(30, New DataGridViewTextBoxColumn)
            dgrdTemp.Columns.Insert(30, New DataGridViewTextBoxColumn)
            dgrdTemp.Columns.Insert(33, New DataGridViewTextBoxColumn)
            dgrdTemp.Columns.Insert(33, New DataGridViewTextBoxColumn)
            dgrdTemp.Columns.Insert(52, New DataGridViewTextBoxColumn)
            dgrdTemp.Columns.Insert(56, New DataGridViewTextBoxColumn)
            dgrdTemp.Columns.Insert(58, New DataGridViewTextBoxColumn)


            xlApp = New Excel.Application
            wsMain = xlApp.Workbooks.Add(strFormato).Worksheets(1)
            ' Rows are sent to Excel in blocks of 500 to keep each clipboard string and range
            ' write bounded.
            numRows = 500

            pgbProgreso.Visible = True
            pgbProgreso.Minimum = 0
            ' The / operator divides as floating point and CInt rounds. With 1200 rows, 1200/500+1
            ' = 3.4 becomes 3, which matches the three blocks starting at 0, 500 and 1000.
            pgbProgreso.Maximum = CInt(dgrdBienes.Rows.Count / numRows + 1)
            pgbProgreso.Value = 0

            For rowIndex = 0 To dgrdBienes.Rows.Count - 1 Step numRows
                If rowIndex + numRows - 1 >= dgrdBienes.Rows.Count Then
                    numRows = dgrdBienes.Rows.Count - rowIndex
                End If
                ' The grid row index doubles as the sheet offset, so the block starting at grid
                ' row 500 lands at sheet row 503.
                lfExportarFilasListado(dgrdTemp, wsMain, rowIndex, numRows, rowIndex)
                pgbProgreso.Value += 1
                Application.DoEvents()
            Next
            ' Excel becomes visible only after every block has been written.
            xlApp.Visible = True
            pgbProgreso.Visible = False

            wsMain = Nothing
            xlApp = Nothing
        End If

    End Sub

    ''' <summary>
    ''' Turns one block of grid rows into a 2-D string array and assigns it to a sheet range in a
    ''' single call. It does this by dropping a fixed set of clipboard positions from each row and
    ''' packing the remaining cells to the left.
    ''' </summary>
    Private Sub lfExportarFilasListado(ByVal pgrdGrid As DataGridView, ByVal pxlSheet As Excel.Worksheet, ByVal pintRowIndex As Integer, ByVal pintRowCount As Integer, ByVal pintxlRowIndex As Integer)
        Dim strClipText() As String
        Dim strClipRow() As String

        Dim intRowIndex As Integer, intCellIndex As Integer
        Dim intCount As Integer

        Dim strCells(,) As String


        pgrdGrid.ClearSelection()
        For intRowIndex = pintRowIndex To pintRowIndex + pintRowCount - 1

            pgrdGrid.Rows(intRowIndex).Selected = True
        Next

        strClipText = Split(pgrdGrid.GetClipboardContent.GetText, vbCrLf)
        ' VB array bounds are inclusive, so this holds (lines) × (ColumnCount+1) cells.
        ReDim strCells(UBound(strClipText), pgrdGrid.ColumnCount)


        For intRowIndex = 0 To UBound(strClipText)
            strClipRow = Split(strClipText(intRowIndex), vbTab)
            intCount = 0
            ' The loop runs to ColumnCount inclusive, so each clipboard row is read at
            ' ColumnCount+1 positions.
            For intCellIndex = 0 To pgrdGrid.ColumnCount
                ' intCount counts the positions skipped so far, and each kept cell moves left by
                ' that amount. Index 3 lands at 2 after position 2 is skipped; index 8 lands at 6
                ' after 2 and 7 are skipped.
                If intCellIndex = 2 Or intCellIndex = 7 Or intCellIndex = 20 Or (intCellIndex > 8 And intCellIndex < 13) Or intCellIndex = 23 Or intCellIndex = 24 Or intCellIndex = 31 Or intCellIndex = 32 Or intCellIndex = 34 Or intCellIndex = 35 Or intCellIndex = 53 Or intCellIndex = 57 Or intCellIndex = 61 Then
                    intCount += 1
                Else
                    strCells(intRowIndex, (intCellIndex - intCount)) = strClipRow(intCellIndex)
                End If
            Next
        Next
        ' The block starts at sheet row 3 plus the offset and spans A to BK. An offset of 0 with
        ' 500 rows fills A3:BK502.
        pxlSheet.Range("A" & 3 + pintxlRowIndex, "BK" & 3 + pintxlRowIndex + pintRowCount - 1).Value = strCells


        strClipRow = Nothing
        strClipText = Nothing


    End Sub

    ''' <summary>
    ''' Maximizes the form and loads the custodian combo and both history lists. It then enables
    ''' tsbResguardo according to lfTienePermisos applied to the permission text shown on
    ''' frmPrincipalEx.
    ''' </summary>
    Private Sub frmResguardosEx_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.WindowState = FormWindowState.Maximized

        ' The radio handler is called directly so the combo is filled for whichever option is
        ' checked on opening.
        RadioButton1_CheckedChanged(sender, Nothing)

        Try
            ' A failure while loading the history lists is reported, and the form still opens.
            cargalistas()
        Catch ex As Exception
            MessageBox.Show("Error al cargar historial")
        End Try

        tsbResguardo.Enabled = lfTienePermisos(frmPrincipalEx.lblPermisos.Text, 201)
    End Sub


    ''' <summary>
    ''' Fills lsthistorial with resguardos whose Tipo is not 'Liberado' and lstliberacion with those
    ''' whose Tipo is 'Liberado', both restricted to the user's permitted business units.
    ''' </summary>
    Private Sub cargalistas()


        Dim unidad, id As String
        id = lfidUser(GetSetting("ControldeActivos", "General", "Usu", ""))
        ' Permission text shorter than 7 characters is treated as "no units chosen": the user is
        ' told and Close is requested.
        unidad = getdato("select unpermiso from tblFuncionarios where funId = " & id, "unpermiso")
        ''Permite tener una cadena de unidades o unidad seleccionada del funcionario
        If unidad.Length < 7 Then
            MessageBox.Show("Seleccione antes sus unidades de negocio de consultas")
            Close()
        End If


        dgrdBienes.DataSource = Nothing

        Dim JOINunidadNegocio As String = ""

        JOINunidadNegocio = JOINunidadNegocio & " INNER JOIN tblCentroCostos"
        JOINunidadNegocio = JOINunidadNegocio & " on tblBien.bieF_Centro_Costos = tblCentroCostos.idCentroCostos"
        JOINunidadNegocio = JOINunidadNegocio & " INNER JOIN tblUnidadNegocio"
        JOINunidadNegocio = JOINunidadNegocio & " on tblUnidadNegocio.idUnidadNegocio = tblCentroCostos.idUnidadNegocio"


        Cursor = Cursors.WaitCursor

        Dim Usuario As String = GetSetting("ControldeActivos", "General", "Usu", "NOUSER")


        dgrdBienes.DataSource = Nothing
        unidad = getdato("select unpermiso from tblFuncionarios where funId = " & id, "unpermiso")
        ' The permission text sits right after the join on idunres and must be text that " and
        ' Tipo ..." can extend. Sorting is by id_Resguardo ascending.
        Dim dtHistorial = pfExecQuerySelect("select id_Resguardo from tblresguardos inner join tblUnidadNegocio on idUnidadNegocio = idunres " & unidad & " and Tipo <> 'Liberado' ORDER BY id_Resguardo ASC ", Nothing).Tables(0)
        lsthistorial.DataSource = dtHistorial
        lsthistorial.DisplayMember = "id_Resguardo"

        Dim dtLiberar = pfExecQuerySelect("select id_Resguardo from tblresguardos inner join tblUnidadNegocio on idUnidadNegocio = idunres " & unidad & " and Tipo = 'Liberado' ORDER BY id_Resguardo ASC ", Nothing).Tables(0)
        lstliberacion.DataSource = dtLiberar
        lstliberacion.DisplayMember = "id_Resguardo"
        Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Loads the distinct, trimmed folios of the selected custodian within the permitted units,
    ''' leaving out blank and 'N/A' folios. Changing the selection in lstResguardos then loads the
    ''' assets through lstResguardos_SelectedIndexChanged.
    ''' </summary>
    Private Sub cboFuncionarios_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboFuncionarios.SelectedIndexChanged

        Cursor = Cursors.WaitCursor
        Dim UNPermisos As String


        Dim id As String = lfidUser(GetSetting("ControldeActivos", "General", "Usu", ""))
        UNPermisos = getdato("select unpermiso from tblFuncionarios where funId = " & id, "unpermiso")

        ''Permite tener una cadena de unidades o unidad seleccionada del funcionario
        If UNPermisos.Length < 7 Then
            ' Unlike cargalistas, this path also exits, so no query runs once Close has been
            ' requested.
            MessageBox.Show("Seleccione antes sus unidades de negocio de consultas")
            Close()
            Exit Sub
        End If

        Dim strCadena As String


        ' The asset grid is cleared first, so a custodian with no folios leaves it empty.
        dgrdBienes.DataSource = Nothing


        Dim JOINunidadNegocio As String = ""
        JOINunidadNegocio = JOINunidadNegocio & " INNER JOIN tblCentroCostos"
        JOINunidadNegocio = JOINunidadNegocio & " on tblBien.bieF_Centro_Costos = tblCentroCostos.idCentroCostos"
        JOINunidadNegocio = JOINunidadNegocio & " INNER JOIN tblUnidadNegocio"
        JOINunidadNegocio = JOINunidadNegocio & " on tblUnidadNegocio.idUnidadNegocio = tblCentroCostos.idUnidadNegocio"

        strCadena = "SELECT DISTINCT ((RTRIM(bieF_No_Folio_Resguardo))) AS Folio FROM tblBien  " & JOINunidadNegocio & vbCrLf & UNPermisos & "and bieF_Nombre_Usuario = '" & Replace(cboFuncionarios.Text, "'", "''") & "' and (rtrim(bieF_No_Folio_Resguardo) <> ''  " & vbCrLf & "and rTRIM(bieF_No_Folio_Resguardo) <> 'N/A') ORDER BY Folio ASC "
        Dim dt = pfExecQuerySelect(strCadena, Nothing).Tables(0)
        lstResguardos.DataSource = dt
        lstResguardos.DisplayMember = "Folio"
        Cursor = Cursors.Default


        ' With no folios, nothing is selected and dgrdBienes stays unbound from the earlier reset.
        If lstResguardos.Items.Count <> 0 Then
            lstResguardos.SelectedIndex = 0
            Cursor = Cursors.Default
        End If

    End Sub

    ''' <summary>
    ''' Loads the assets of the folio now shown in lstResguardos and makes the grid visible.
    ''' </summary>
    Private Sub lstResguardos_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstResguardos.SelectedIndexChanged

        Cursor = Cursors.WaitCursor
        lfCargarDetalleResguardo(lstResguardos.Text)
        Cursor = Cursors.Default
        dgrdBienes.Visible = True

    End Sub

    Private Sub tsbExportarListado_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbExportarListado.Click

        Cursor = Cursors.WaitCursor
        lfExportarListado()
        Cursor = Cursors.Default

    End Sub

    Private Sub tsbSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSalir.Click

        Close()

    End Sub


    ''' <summary>
    ''' Removes the current row from dgrdBienes after a Yes/No prompt whose default is No. No
    ''' database command is issued here. With no current row the exception is caught and the user is
    ''' asked to pick one.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Try
            If MsgBox("Desea eliminar un renglón?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = vbNo Then
                Exit Sub
            End If
            dgrdBienes.Rows.Remove(dgrdBienes.CurrentRow)
        Catch
            MsgBox("Selecione un renglón a eliminar")
        End Try
    End Sub

    Private Sub lstResguardos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstResguardos.Click
        Dim descmbresguardo As String = lstResguardos.Text

    End Sub

    ''' <summary>
    ''' Reloads cboFuncionarios for the checked option. RadioButton1 lists custodians holding any
    ''' folio. RadioButton2 lists employees with no asset under their name. RadioButton3 lists
    ''' custodians with signed resguardos, and RadioButton4 those with unsigned ones. Checking a
    ''' radio also raises CheckedChanged on the one being unchecked, so the handler runs twice. Each
    ''' run reads the current Checked states, so both runs load the same list.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged, RadioButton2.CheckedChanged, RadioButton4.CheckedChanged, RadioButton3.CheckedChanged
        Cursor = Cursors.WaitCursor
        Dim strCadena As String = ""

        Dim UNPermisos As String = GetSetting("ControldeActivos", "General", "UNPermisos", "")

        Dim id As String = lfidUser(GetSetting("ControldeActivos", "General", "Usu", ""))
        UNPermisos = getdato("select unpermiso from tblFuncionarios where funId = " & id, "unpermiso")


        If RadioButton1.Checked Then
            strCadena = "SELECT DISTINCT (RTRIM(funNombre_Usuario)) as Nombre, funId  from tblFuncionarios "
            strCadena = strCadena & " INNER JOIN tblBien ON bieF_Nombre_Usuario = funNombre_Usuario "
            strCadena = strCadena & " INNER JOIN tblCentroCostos"
            strCadena = strCadena & " on tblBien.bieF_Centro_Costos = tblCentroCostos.idCentroCostos"
            strCadena = strCadena & " INNER JOIN tblUnidadNegocio"
            strCadena = strCadena & " on tblUnidadNegocio.idUnidadNegocio = tblCentroCostos.idUnidadNegocio"
            ' The parenthesis opened here is closed only in the Else branch. When the "rror"
            ' message shows, the query is never run.
            strCadena = strCadena & " " & UNPermisos & " and (RTRIM(bieF_No_Folio_Resguardo) <> '' AND "


            If UNPermisos.Contains("rror") Then
                MessageBox.Show("No ha seleccionado las unidades de negocio de Consultas")
            Else
                strCadena = strCadena & " RTRIM(bieF_No_Folio_Resguardo) <> 'N/A')"

                lfCargarCatalogoID2(cboFuncionarios, "funId", "Nombre", strCadena)
            End If
        ElseIf RadioButton2.Checked Then
            ' The correlated count is zero only for employees whose name appears on no tblBien
            ' row. This option applies no permission filter.
            strCadena = "SELECT (RTRIM(funNombre_Usuario)) as Nombre FROM tblFuncionarios " & vbCrLf & _
                        "WHERE (SELECT DISTINCT count(bieF_Nombre_Usuario) from tblBien where bieF_Nombre_Usuario = funNombre_Usuario) = 0 " & vbCrLf & _
                        " "
            lfCargarCatalogoID2(cboFuncionarios, "funId", "Nombre", strCadena)

        ElseIf RadioButton3.Checked Then
            strCadena = "SELECT DISTINCT (RTRIM(funNombre_Usuario)) as Nombre  from tblFuncionarios  " & vbCrLf & _
                        "INNER JOIN tblBien ON bieF_Nombre_Usuario = funNombre_Usuario " & vbCrLf & _
                        "INNER JOIN tblResguardos ON funId = id_funcionario " & vbCrLf & _
                        "WHERE (RTRIM(bieF_No_Folio_Resguardo) = '' OR  " & vbCrLf & _
                        "RTRIM(bieF_No_Folio_Resguardo) = 'N/A') AND firmado = 1  ORDER BY Nombre ASC "

            ' Also requires a tblResguardos row for the employee. firmado = 1 is appended below,
            ' so only custodians with a signed resguardo are listed.
            strCadena = "SELECT DISTINCT (RTRIM(funNombre_Usuario)) as Nombre, funId  from tblFuncionarios "
            strCadena = strCadena & " INNER JOIN tblBien ON bieF_Nombre_Usuario = funNombre_Usuario "
            strCadena = strCadena & " INNER JOIN tblResguardos ON funId = id_funcionario "
            strCadena = strCadena & " INNER JOIN tblCentroCostos"
            strCadena = strCadena & " on tblBien.bieF_Centro_Costos = tblCentroCostos.idCentroCostos"
            strCadena = strCadena & " INNER JOIN tblUnidadNegocio"
            strCadena = strCadena & " on tblUnidadNegocio.idUnidadNegocio = tblCentroCostos.idUnidadNegocio"
            strCadena = strCadena & " " & UNPermisos & " and (RTRIM(bieF_No_Folio_Resguardo) <> '' AND "


            If UNPermisos.Contains("rror") Then
                MessageBox.Show("No ha seleccionado las unidades de negocio de Consultas")
            Else
                strCadena = strCadena & " RTRIM(bieF_No_Folio_Resguardo) <> 'N/A') AND firmado = 1 ORDER BY Nombre ASC"
                lfCargarCatalogoID2(cboFuncionarios, "funId", "Nombre", strCadena)
            End If
        Else
            strCadena = "SELECT DISTINCT (RTRIM(funNombre_Usuario)) as Nombre  from tblFuncionarios  " & vbCrLf & _
                        "INNER JOIN tblBien ON bieF_Nombre_Usuario = funNombre_Usuario " & vbCrLf & _
                        "INNER JOIN tblResguardos ON funId = id_funcionario " & vbCrLf & _
                        "WHERE (RTRIM(bieF_No_Folio_Resguardo) = '' OR  " & vbCrLf & _
                        "RTRIM(bieF_No_Folio_Resguardo) = 'N/A') AND firmado = 0  ORDER BY Nombre ASC "
            ' Same as the signed case above, except that the filter appended below is firmado = 0.
            strCadena = "SELECT DISTINCT (RTRIM(funNombre_Usuario)) as Nombre, funId  from tblFuncionarios "
            strCadena = strCadena & " INNER JOIN tblBien ON bieF_Nombre_Usuario = funNombre_Usuario "
            strCadena = strCadena & " INNER JOIN tblResguardos ON funId = id_funcionario "
            strCadena = strCadena & " INNER JOIN tblCentroCostos"
            strCadena = strCadena & " on tblBien.bieF_Centro_Costos = tblCentroCostos.idCentroCostos"
            strCadena = strCadena & " INNER JOIN tblUnidadNegocio"
            strCadena = strCadena & " on tblUnidadNegocio.idUnidadNegocio = tblCentroCostos.idUnidadNegocio"
            strCadena = strCadena & " " & UNPermisos & " and (RTRIM(bieF_No_Folio_Resguardo) <> '' AND "


            If UNPermisos.Contains("rror") Then
                MessageBox.Show("No ha seleccionado las unidades de negocio de Consultas")
            Else
                strCadena = strCadena & " RTRIM(bieF_No_Folio_Resguardo) <> 'N/A') AND firmado = 0 ORDER BY Nombre ASC"
                lfCargarCatalogoID2(cboFuncionarios, "funId", "Nombre", strCadena)
            End If
        End If
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Both buttons open frmResguardar after the receiving employee has been chosen.
    ''' tsbEntregaRecepcion additionally needs a custodian with folios, and passes that custodian as
    ''' the giver along with the current folio as FolioAnt.
    ''' </summary>
    Private Sub tsbEntregaRecepcion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbEntregaRecepcion.Click, ToolStripButton1.Click
        Dim iniciar As Boolean = True
        ' Disposing the default instance makes the next reference to frmResguardar create a fresh
        ' form, so no values from a previous run remain.
        frmResguardar.Dispose()

        If sender.Equals(tsbEntregaRecepcion) Then
            ' RadioButton2 lists employees without assets, so a handover from them is refused, as
            ' it is when no folio is listed.
            If RadioButton2.Checked Or lstResguardos.Items.Count = 0 Then
                MessageBox.Show("¡No se puede continuar," & vbCrLf & "Seleccione un funcionario que tenga asignado bienes a su resguardo.!")
                Exit Sub
            End If
        End If
        lblFuncRecibe.Text = ""

        Dim xRes As DialogResult
        xRes = frmResguardosExFuncRecibe.ShowDialog()
        frmResguardosExFuncRecibe.Close()

        If xRes = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If


        ' When no employee matches the chosen name, Nombre comes back as Nothing and the run is
        ' stopped below.
        Dim INfuncR As frmResguardar.Info_Funcionarios = GetInfoFuncionario(lblFuncRecibe.Text)

        If IsNothing(INfuncR.Nombre) Then
            iniciar = False
        Else
            frmResguardar.QuienResguarda = INfuncR
        End If


        If sender.Equals(tsbEntregaRecepcion) Then

            Dim INfuncE As New frmResguardar.Info_Funcionarios

            INfuncE = GetInfoFuncionario(cboFuncionarios.Text)


            If IsNothing(INfuncE.Nombre) Then
                iniciar = False
            Else
                frmResguardar.QuienEntrega = INfuncE

                frmResguardar.FolioAnt = lstResguardos.Text
            End If
        End If

        If Not iniciar Then
            MessageBox.Show("¡No se puede continuar, falta información por ingresar!")
            Exit Sub
        End If



        'Configurar Nombre/Folio del Resguardo Actual
        'asignando resguardo de explorador de resguardos

        frmResguardar.ShowDialog()
        ' After the dialog closes, the combo and history lists are reloaded so that folios created
        ' or changed there appear.
        RadioButton1_CheckedChanged(sender, Nothing)
        Try
            cargalistas()
        Catch ex As Exception
            MessageBox.Show("Error al cargar historial")
        End Try
    End Sub

    ''' <summary>
    ''' Looks up an employee by exact name and copies the first match, trimmed, into an
    ''' Info_Funcionarios. With no match the fields are left unset. IdResguardo is always taken from
    ''' lstResguardos.Text.
    ''' </summary>
    Function GetInfoFuncionario(Nombre As String)
        Dim tmpInfo As frmResguardar.Info_Funcionarios
        Dim tmpTabla As DataTable

        tmpTabla = pfExecQuerySelect("SELECT " & vbCrLf &
                                     "dbo.tblFuncionarios.funId AS Id, " & vbCrLf &
                                     "dbo.tblFuncionarios.funNo_Empleado AS No_empleado, " & vbCrLf &
                                     "dbo.tblFuncionarios.funNombre_Usuario AS Nombre, " & vbCrLf &
                                     "dbo.tblFuncionarios.funPuesto AS Puesto, " & vbCrLf &
                                     "dbo.tblFuncionarios.funExtension AS Extencion, " & vbCrLf &
                                     "dbo.tblFuncionarios.funEstacion AS Estacion " & vbCrLf &
                                     "FROM " & vbCrLf &
                                     "dbo.tblFuncionarios " & vbCrLf &
                                     "WHERE " & vbCrLf &
                                     "dbo.tblFuncionarios.funNombre_Usuario = '" & Replace(Nombre, "'", "''") & "'", Nothing).Tables(0)


        If tmpTabla.Rows.Count > 0 Then
            With tmpTabla
                tmpInfo.Id = .Rows(0).Item("Id").ToString
                tmpInfo.noEmpleado = .Rows(0).Item("No_Empleado").ToString.Trim
                tmpInfo.Nombre = .Rows(0).Item("Nombre").ToString.Trim
                tmpInfo.Puesto = .Rows(0).Item("Puesto").ToString.Trim
                tmpInfo.NoEstacion = .Rows(0).Item("Estacion").ToString.Trim
                tmpInfo.Ext = .Rows(0).Item("Extencion").ToString.Trim
                tmpInfo.IdResguardo = lstResguardos.Text
            End With
        End If


        Return tmpInfo

    End Function

    ''' <summary>
    ''' Stores the PDF bytes on the resguardo and marks it signed, using parameters rather than
    ''' spliced text. It returns True only when at least one row changed, so an unknown folio
    ''' returns False with a message. Open runs outside the Try, so a connection failure reaches the
    ''' caller.
    ''' </summary>
    Function GuardarPdf(Folio As String, Pdf As Byte()) As Boolean

        Dim Conn As SqlClient.SqlConnection = pfAbrirConexionEx()
        Conn.Open()
        Dim sentencia As String = "UPDATE dbo.tblResguardos SET Doc = @Doc, Firmado = 1 WHERE Id_Resguardo = @Folio"

        Dim cmd As New SqlClient.SqlCommand(sentencia, Conn)

        cmd.Parameters.AddWithValue("@Folio", Folio)
        cmd.Parameters.AddWithValue("@Doc", Pdf)


        Try

            If cmd.ExecuteNonQuery > 0 Then
                MessageBox.Show("¡Acción realizada!", "Tortebex-Track", MessageBoxButtons.OK)
                Return True
            Else
                MessageBox.Show("¡Error al actualizar Resguardo!", "Tortebex-Track", MessageBoxButtons.OK)
                Return False
            End If

        Catch ex As Exception
            MessageBox.Show("¡Error al actualizar Resguardo!", "Tortebex-Track", MessageBoxButtons.OK)
            Return False
        Finally
            cmd.Dispose()
            Conn.Dispose()
        End Try

    End Function


    ''' <summary>
    ''' Writes the byte array to destFile unchanged. An existing file is deleted first because
    ''' FileMode.CreateNew throws when the file is already there.
    ''' </summary>
    Sub DecodeFile(bt64() As Byte, destFile As String)

        If File.Exists(destFile) Then
            File.Delete(destFile)
        End If

        Dim strm As New FileStream(destFile, FileMode.CreateNew)
        strm.Write(bt64, 0, bt64.Length)
        strm.Close()
    End Sub
    ''' <summary>
    ''' Reads the whole file into an array sized to its length. FileShare.ReadWrite allows reading a
    ''' file that another program still has open. CInt throws OverflowException for files of 2 GB or
    ''' more.
    ''' </summary>
    Function EncodeFile(srcFile As String)

        Dim strm As New FileStream(srcFile, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
        Dim bt64(CInt(strm.Length) - 1) As Byte

        strm.Read(bt64, 0, strm.Length)
        strm.Close()

        Return bt64
    End Function

    ''' <summary>
    ''' Opens the stored PDF for the folio in whichever list its checkbox selects (active, history
    ''' or released) by writing it to a randomly named temp .pdf and starting it with the default
    ''' program. A missing row or a NULL Doc does nothing. The button does nothing at all when
    ''' lstResguardos is empty, even for the other two lists.
    ''' </summary>
    Private Sub ToolStripButton2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click

        If lstResguardos.Items.Count > 0 Then

            Dim resguardo As String

            If checkactivos.Checked Then
                resguardo = lstResguardos.Text
            ElseIf checkhistorial.Checked Then
                resguardo = lsthistorial.Text
            Else
                resguardo = lstliberacion.Text
            End If


            Dim Consulta As String = "SELECT Doc FROM tblResguardos where id_resguardo = '" & Replace(resguardo, "'", "''") & "'"
            Dim Resultado As DataTable = pfExecQuerySelect(Consulta, Nothing).Tables(0)
            Dim RutaPDFTmp As String = System.IO.Path.GetTempPath & System.IO.Path.GetRandomFileName & ".pdf"

            If Resultado.Rows.Count = 1 Then
                If Not IsDBNull(Resultado.Rows(0).Item(0)) Then
                    Dim Docu As Byte() = Resultado.Rows(0).Item(0)
                    DecodeFile(Docu, RutaPDFTmp)
                    Try
                        Process.Start(RutaPDFTmp)
                    Catch ex As Exception
                        MessageBox.Show("No se pudo abrir el documento: " & ex.Message)
                    End Try

                End If
            End If

        End If


    End Sub

    ''' <summary>
    ''' Lets the user pick a PDF and stores it as the signed document of the folio in lstResguardos.
    ''' It then reruns the custodian handler, which reloads the folio list and the signed icon.
    ''' </summary>
    Sub btnFirmar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFirmar.Click

        If lstResguardos.Items.Count = 0 Then
            MessageBox.Show("¡Seleccione un registro valido!")
            Exit Sub
        End If

        Dim AbrirArchivo As New OpenFileDialog

        AbrirArchivo.Filter = "PDF (*.pdf;)|*.pdf;)"

        If AbrirArchivo.ShowDialog() = DialogResult.OK Then
            Dim Pdf As Byte() = EncodeFile(AbrirArchivo.FileName)
            GuardarPdf(lstResguardos.Text, Pdf)

            cboFuncionarios_SelectedIndexChanged(sender, Nothing)
        End If

    End Sub

    ''' <summary>
    ''' Loads assets under folio '-1' for the current custodian. The signed icon still reflects
    ''' lstResguardos.Text.
    ''' </summary>
    Private Sub lsthistorial_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lsthistorial.SelectedIndexChanged
        Cursor = Cursors.WaitCursor
        lfCargarDetalleResguardo("-1")
        Cursor = Cursors.Default

    End Sub

    Private Sub lstliberacion_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstliberacion.SelectedIndexChanged
        Cursor = Cursors.WaitCursor
        lfCargarDetalleResguardo("-1")
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Shows the default instance of frmResguardosSistemas as an MDI child of frmPrincipalEx,
    ''' placed at its own saved position because StartPosition is Manual.
    ''' </summary>
    Private Sub tsbResguardo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbResguardo.Click
        Cursor = Cursors.WaitCursor
        Dim resguardosSistemas As frmResguardosSistemas = frmResguardosSistemas
        resguardosSistemas.MdiParent = frmPrincipalEx
        resguardosSistemas.StartPosition = FormStartPosition.Manual
        resguardosSistemas.Show()
        Cursor = Cursors.Default
    End Sub

End Class
