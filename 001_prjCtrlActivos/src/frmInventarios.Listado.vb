' Queries inventoried assets and exports them to Excel. The query and export handlers join each
' asset to its descriptive lookup tables and append the filter clause returned by getors. Assets
' are split by whether their inventory date falls inside the range picked in dti and dtf. Results
' go to dgvReporte2 for display, to a template workbook filled in 500-row blocks through the
' grid's clipboard text, or to a dated .xls file through ExportToExceldt. On load, the form
' applies the language stored in the "idioma" setting and fills DataGridView1 with the current
' user's business units.
Imports System.IO
Imports System.Drawing
Imports System.Data.SqlClient
Imports Excel = Microsoft.Office.Interop.Excel
Imports System.Runtime.InteropServices
Imports System.Globalization
Imports System.Threading
Partial Public Class frmInventarios
    Inherits System.Windows.Forms.Form

    Private Sub btnConsultar_Click(sender As System.Object, e As System.EventArgs) Handles btnConsultar.Click
        Me.Cursor = Cursors.WaitCursor

        ' The check passes only when exactly one of the two boxes is ticked. It rejects both
        ' unticked and both ticked, so only one of the two query branches below can run.
        If ((ChkEncontrados.Checked = False And ChkNoEncontrados.Checked = False) Or (ChkEncontrados.Checked = True And ChkNoEncontrados.Checked = True)) Then
            ' The language comes from the stored application setting and defaults to ESPANOL. Any
            ' value other than ESPANOL or INGLES leaves the message text empty.
            Dim idioma As String = GetSetting("ControldeActivos", "General", "idioma", "ESPANOL")
            Dim MssgBox As String = ""
            If idioma = "ESPANOL" Then MssgBox = "Debe seleccionar una opción"
            If idioma = "INGLES" Then MssgBox = "You must select an option"
            MessageBox.Show(MssgBox)
            Me.Cursor = Cursors.Default
            Return
        End If
        Dim or_ As String
        Dim consulta As String = ""
        ' Every join is INNER, so an asset missing any referenced row (area, floor, cost centre,
        ' model and so on) is left out of the result.
        consulta = consulta + " SELECT "
        consulta = consulta + " [bieIdBien]"
        consulta = consulta + " ,[bieF_Tag] as TAG"
        consulta = consulta + " ,[bieF_Placa_Anterior] as TagAnterior"
        consulta = consulta + " ,[NombreDescripcion] as Descripcion"
        consulta = consulta + " ,[NombreMarca] as Marca"
        consulta = consulta + " ,[NombreModelo] as Modelo"
        consulta = consulta + " ,[bieC_Serie] AS Serie"
        consulta = consulta + " , bieF_OrdenCompra as OrdenCompra"
        consulta = consulta + " ,LTrim(RTrim(bieF_Observ)) AS Observacion"
        consulta = consulta + " ,NombreEmpresa as Empresa"
        consulta = consulta + " ,NombreUN as UnidadNegocio"
        consulta = consulta + " ,[NombreEdificio] as Edificio"
        consulta = consulta + " ,[NombrePiso] as Piso"
        consulta = consulta + " ,[NombreArea] as Area"
        consulta = consulta + " ,NombreCC as CentroCostos"
        consulta = consulta + " ,[NombreCA] AS ClaseActivo"
        consulta = consulta + " ,[NombreTP] as TipoPropiedad"
        consulta = consulta + " ,[NombreTA] AS TipoActivo"
        consulta = consulta + " ,[bieF_Fecha_Inventario]as FechaInventario"
        consulta = consulta + " ,[NombreUbicacion] as Ubicacion"
        consulta = consulta + " ,[NombreRegion] as Region"
        consulta = consulta + " ,[NombreEstacion] as Estacion"
        consulta = consulta + " FROM [tblBien]"
        consulta = consulta + " INNER JOIN tblTipoActivo"
        consulta = consulta + " on tblBien.bieF_Tipo_Activo = tblTipoActivo.idTipoActivo"
        consulta = consulta + " INNER JOIN tblClaseActivo"
        consulta = consulta + " on tblClaseActivo.idClaseActivo = tblTipoActivo.idClaseActivo"
        consulta = consulta + " INNER JOIN tblArea"
        consulta = consulta + " on tblBien.bieF_Area = tblArea.idArea"
        ' Location is resolved as a chain: floor to building, building to site, site to region.
        ' Likewise, cost centre resolves to business unit, and business unit to company.
        consulta = consulta + " INNER JOIN tblPiso"
        consulta = consulta + " on tblBien.bieF_Piso = tblPiso.idPiso"
        consulta = consulta + " INNER JOIN tblEdificio"
        consulta = consulta + " on tblEdificio.idEdificio = tblPiso.idEdificio"
        consulta = consulta + " INNER JOIN tblUbicacion"
        consulta = consulta + " on tblUbicacion.idUbicacion = tblEdificio.idUbicacion"
        consulta = consulta + " INNER JOIN tblRegion"
        consulta = consulta + " on tblUbicacion.idRegion = tblRegion.idRegion"
        consulta = consulta + " INNER JOIN tblCentroCostos"
        consulta = consulta + " on tblBien.bieF_Centro_Costos = tblCentroCostos.idCentroCostos"
        consulta = consulta + " INNER JOIN tblUnidadNegocio"
        consulta = consulta + " on tblUnidadNegocio.idUnidadNegocio = tblCentroCostos.idUnidadNegocio"
        consulta = consulta + " INNER JOIN tblEmpresa"
        consulta = consulta + " on tblUnidadNegocio.idEmpresa = tblEmpresa.idEmpresa"
        consulta = consulta + " INNER JOIN tblEstacion"
        consulta = consulta + " on tblBien.bieF_No_Estacion = tblEstacion.idEstacion"
        consulta = consulta + " INNER JOIN tblDescripcion"
        consulta = consulta + " on tblBien.bieF_Descripcion = tblDescripcion.idDescripcion"
        consulta = consulta + " INNER JOIN tblModelo"
        consulta = consulta + " on tblBien.bieF_Modelo = tblModelo.idModelo"
        consulta = consulta + " INNER JOIN tblMarca"
        consulta = consulta + " on tblMarca.idMarca = tblBien.bieF_Marca"
        consulta = consulta + " INNER JOIN tblTipoPropiedad"
        consulta = consulta + " on tblBien.bieF_Tipo_Propiedad = tblTipoPropiedad.idTipoPropiedad "

        ' The getors text is appended straight after the last join, and the date filter that
        ' follows starts with "and". The getors text therefore has to supply the WHERE with an
        ' open condition.
        or_ = getors()
        ' Any getors result containing the word Error is taken to mean no units were selected, and
        ' the query is not run.
        If or_.Contains("Error") Then
            Me.Cursor = Cursors.Default
            MessageBox.Show("No ha seleccionado las unidades de Consulta")
            Return
        End If
        consulta = consulta + or_

        If ChkNoEncontrados.Checked Then
            Dim consulta2 As String
            ' Only the date part is compared, because the time is dropped by CONVERT(DATE, ...).
            ' For example, with dti and dtf on the same day, an asset inventoried that day at
            ' 17:00 is not in this set. Rows with a NULL inventory date match neither this filter
            ' nor the found filter.
            consulta2 = consulta + " and (CONVERT(DATE,bieF_Fecha_Inventario) < " + FechaSQL(dti.Value) + " or" + " CONVERT(DATE,bieF_Fecha_Inventario) > " + FechaSQL(dtf.Value) + ")"
            ConsultarbYBIEN(consulta2, dgvReporte2)
        End If
        If ChkEncontrados.Checked Then
            Dim consulta2 As String
            ' Both bounds are inclusive on the date alone, so the whole of the dtf day counts as
            ' found.
            consulta2 = consulta + " and CONVERT(DATE,bieF_Fecha_Inventario) >= " + FechaSQL(dti.Value) + " and" + " CONVERT(DATE,bieF_Fecha_Inventario) <= " + FechaSQL(dtf.Value) + ""
            ConsultarbYBIEN(consulta2, dgvReporte2)
        End If

        Me.Cursor = Cursors.Default
        ' One grid row is treated as not being data: Count - 1 is shown as the total, and the
        ' group box is enabled only when Count exceeds 1.
        If dgvReporte2.Rows.Count > 1 Then
            GroupBox4.Enabled = True
        Else
            GroupBox4.Enabled = False

        End If

        lblTot.Text = "Total: " & CStr(dgvReporte2.Rows.Count - 1)
    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click

        If ((ChkEncontrados.Checked = False And ChkNoEncontrados.Checked = False) Or (ChkEncontrados.Checked = True And ChkNoEncontrados.Checked = True)) Then
            Dim idioma As String = GetSetting("ControldeActivos", "General", "idioma", "ESPANOL")
            Dim MssgBox As String = ""
            If idioma = "ESPANOL" Then MssgBox = "Debe seleccionar una opción"
            If idioma = "INGLES" Then MssgBox = "You must select an option"
            MessageBox.Show(MssgBox)
            Me.Cursor = Cursors.Default
            Return
        End If


        ' Checks run in this order: one checkbox ticked, then a search value typed, then a search
        ' column chosen.
        If Me.ComboBox1.Text.Length > 0 Then
            If Me.cboFiltroColumna.Text.Length <> 0 Then
                Try
                    Me.Cursor = Cursors.WaitCursor
                    Dim consulta As String = ""
                    Dim campo As String
                    ' "Area" maps to bieF_Area, and any other column choice filters on
                    ' bieF_Nombre_Usuario.
                    If (Me.cboFiltroColumna.Text.Trim = "Area") Then
                        campo = "bieF_Area"

                    Else
                        campo = "bieF_Nombre_Usuario"
                    End If
                    If ChkNoEncontrados.Checked Then

                        ' These dates are written as day/month/year text with explicit
                        ' start-of-day and end-of-day times, unlike the FechaSQL values used in
                        ' the other handlers.
                        consulta = "SELECT * FROM tblBien where (bieF_Fecha_Inventario < '" & dti.Value.Day & "/" & dti.Value.Month & "/" & dti.Value.Year & " 00:00:00.000' or bieF_Fecha_Inventario > '" & dtf.Value.Day & "/" & dtf.Value.Month & "/" & dtf.Value.Year & " 23:59:59.999')"
                        ' Single quotes in the typed value are doubled so the value stays inside
                        ' the SQL string literal.
                        consulta = consulta & " and " & campo & " = '" & Me.ComboBox1.Text.Replace("'", "''") & "'"
                    End If
                    If ChkEncontrados.Checked Then
                        ' The bounds here are strict (> and <). A record stamped exactly
                        ' 00:00:00.000 on the dti day is therefore not returned.
                        consulta = "SELECT * FROM tblBien where bieF_Fecha_Inventario > '" & dti.Value.Day & "/" & dti.Value.Month & "/" & dti.Value.Year & " 00:00:00.000' and bieF_Fecha_Inventario < '" & dtf.Value.Day & "/" & dtf.Value.Month & "/" & dtf.Value.Year & " 23:59:59.999'"
                        consulta = consulta & " and " & campo & " = '" & Me.ComboBox1.Text.Replace("'", "''") & "'"
                    End If

                    ConsultarColumna(consulta)
                    Me.Cursor = Cursors.Default
                Catch ex As Exception
                    MessageBox.Show(ex.ToString)
                    Me.Cursor = Cursors.Default

                End Try
            Else
                Dim idioma As String = GetSetting("ControldeActivos", "General", "idioma", "ESPANOL")
                Dim MssgBox As String = ""
                If idioma = "ESPANOL" Then MssgBox = "Seleccione la columna búsqueda"
                If idioma = "INGLES" Then MssgBox = "You must select a column to search"
                MessageBox.Show(MssgBox, "Tortebex-Track")
                Return
            End If
        Else
            Dim idioma As String = GetSetting("ControldeActivos", "General", "idioma", "ESPANOL")
            Dim MssgBox As String = ""
            If idioma = "ESPANOL" Then MssgBox = "No ha ingresado dato para búsqueda"
            If idioma = "INGLES" Then MssgBox = "You must write the data to search"
            MessageBox.Show(MssgBox, "Tortebex-Track")
        End If
    End Sub

    ''' <summary>
    ''' Writes one block of grid rows into the sheet. It selects the rows, takes the grid's
    ''' clipboard text (tab between columns, CRLF between rows) and turns that into a 2-D array. The
    ''' array is assigned to a seven-column range starting at sheet row 6 + pintxlRowIndex.
    ''' </summary>
    Private Sub lfExportarFilas(ByVal pgrdGrid As DataGridView, ByVal pxlSheet As Excel.Worksheet, ByVal pintRowIndex As Integer, ByVal pintRowCount As Integer, ByVal pintxlRowIndex As Integer)
        Try
            Dim xlRange As Excel.Range
            Dim strData() As String
            Dim strRowData() As String
            Dim intRow As Integer
            Dim intColumn As Integer
            Dim strContent(,) As String

            ' The selection is cleared first so that the clipboard content holds only this block's
            ' rows.
            pgrdGrid.ClearSelection()
            For intRow = pintRowIndex To pintRowIndex + pintRowCount - 1
                pgrdGrid.Rows(intRow).Selected = True
            Next

            strData = Strings.Split(pgrdGrid.GetClipboardContent().GetText, vbCrLf)
            ' The array gets one row per text line and ColumnCount + 1 columns, but only the first
            ' seven columns fit the A:G range.
            ReDim strContent(UBound(strData), pgrdGrid.ColumnCount)
            For intRow = 0 To UBound(strData)
                strRowData = Strings.Split(strData(intRow), vbTab)
                For intColumn = 0 To pgrdGrid.ColumnCount
                    ' Columns 0-6 are copied unchanged, column 7 is skipped, and later columns
                    ' shift left by one. For example, with ColumnCount 10, source 8 goes to index
                    ' 7 and source 9 to index 8. Index 10 equals ColumnCount and is never
                    ' assigned.
                    If intColumn < 7 Then
                        strContent(intRow, intColumn) = strRowData(intColumn)
                    ElseIf intColumn > 7 And intColumn < pgrdGrid.ColumnCount Then
                        strContent(intRow, intColumn - 1) = strRowData(intColumn)
                    End If
                Next
            Next

            ' For example, pintxlRowIndex 500 with a count of 500 gives the range A506:G1005.
            xlRange = pxlSheet.Range("A" & 6 + pintxlRowIndex, "G" & 6 + pintxlRowIndex + pintRowCount - 1)
            xlRange.Value = strContent

            Erase strRowData
            Erase strData

        Catch exc As Exception
            MessageBox.Show(exc.Message)

        End Try

    End Sub

    ''' <summary>
    ''' Loads all assets through the CargarBienes stored procedure and binds them to dgvReporte2. It
    ''' then opens a new workbook from the template path in the PlantillaListado setting and copies
    ''' the grid into it block by block.
    ''' </summary>
    Private Sub lfExportarListado()
        Dim DtBienes As DataTable
        Dim Dst As DataSet
        Dim Da As SqlDataAdapter
        Dim Cn As SqlConnection = AccesoSQL.CadenaSQL

        Da = New SqlDataAdapter("CargarBienes", Cn)
        Da.SelectCommand.CommandType = CommandType.StoredProcedure

        Try
            Dst = New DataSet
            Da.Fill(Dst, "tabla")

            DtBienes = Dst.Tables("tabla")
            Da.Dispose()
            Cn.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            ' A load failure exits before Excel is started, so no COM object needs releasing on
            ' this path.
            Exit Sub

        End Try

        Dim xlApp As Excel.Application
        Dim xlSheet As Excel.Worksheet
        Dim strFile As String
        Dim intRow As Integer
        Dim intMaxRows As Integer

        xlApp = New Excel.Application
        strFile = GetSetting("ControldeActivos", "General", "PlantillaListado")

        ' If the template file is missing, the Excel instance just created is quit and released
        ' before returning.
        If Not My.Computer.FileSystem.FileExists(strFile) Then
            lfPlantillaNoEncontrada(True, Me.Text)
            xlApp.Quit()
            Marshal.ReleaseComObject(xlApp)
            Exit Sub
        End If

        'Intenta cargar el dgvReporte
        dgvReporte2.DataSource = Nothing
        dgvReporte2.Columns.Clear()
        dgvReporte2.DataSource = DtBienes
        ' The first data column is removed from the grid only. The DataTable keeps it, but the
        ' clipboard copy and therefore the sheet do not.
        dgvReporte2.Columns.RemoveAt(0)

        ' After these four lines the thread culture is en-US. The saved original is put back only
        ' in the middle, so en-US stays in force for the Excel calls until the export finishes,
        ' when the original is restored.
        Dim originalCulture As CultureInfo = Thread.CurrentThread.CurrentCulture
        Thread.CurrentThread.CurrentCulture = New CultureInfo("en-US")
        Thread.CurrentThread.CurrentCulture = originalCulture
        Thread.CurrentThread.CurrentCulture = CultureInfo.CreateSpecificCulture("en-US")

        'Carga el archivo
        xlSheet = xlApp.Workbooks.Add(strFile).Worksheets(1)

        ' Rows are sent in blocks of 500. For 1,234 rows, blocks start at 0, 500 and 1000. At
        ' 1000, 1000 + 499 >= 1234, so the last block is cut to 234. With exactly 1,000 rows, no
        ' block is cut.
        intMaxRows = 500
        For intRow = 0 To DtBienes.Rows.Count - 1 Step intMaxRows
            If (intRow + intMaxRows - 1) >= DtBienes.Rows.Count Then
                intMaxRows = DtBienes.Rows.Count - intRow
            End If
            ' The same index is passed as the grid start and as the sheet offset, so grid row r
            ' lands on sheet row 6 + r.
            lfExportarFilas(dgvReporte2, xlSheet, intRow, intMaxRows, intRow)
        Next
        ' The workbook is left open and visible for the user and is not saved here.
        xlApp.Visible = True
        Thread.CurrentThread.CurrentCulture = originalCulture

        xlSheet = Nothing
        xlApp = Nothing
    End Sub

    Private Sub btnExportar_Click(sender As System.Object, e As System.EventArgs) Handles btnExportar.Click
        Dim or_ As String
        or_ = getors()
        If or_.Contains("Error") Then
            Me.Cursor = Cursors.Default
            MessageBox.Show("No ha seleccionado las unidades para exportar")
            Return
        End If

        ' The wait cursor is set only after the getors check, so an early return leaves the cursor
        ' as it was.
        Me.Cursor = Cursors.WaitCursor

        Dim Cmnd As New SqlCommand
        Dim Cn As SqlConnection = pfAbrirConexionEx()
        Cn.Open()
        Cmnd.Connection = Cn
        Cmnd.CommandType = CommandType.Text

        Dim consulta As String = ""
        consulta = consulta + " SELECT "
        consulta = consulta + " [bieF_Tag] as TAG"
        consulta = consulta + " ,[bieF_Placa_Anterior] as TagAnterior"
        consulta = consulta + " ,[NombreDescripcion] as Descripcion"
        consulta = consulta + " ,[NombreMarca] as Marca"
        consulta = consulta + " ,[NombreModelo] as Modelo"
        consulta = consulta + " ,[bieC_Serie] AS Serie"
        consulta = consulta + " , bieF_OrdenCompra as OrdenCompra"
        consulta = consulta + " ,LTrim(RTrim(bieF_Observ)) AS Observacion"
        consulta = consulta + " ,NombreEmpresa as Empresa"
        consulta = consulta + " ,NombreUN as UnidadNegocio"
        consulta = consulta + " ,[NombreEdificio] as Edificio"
        consulta = consulta + " ,[NombrePiso] as Piso"
        consulta = consulta + " ,[NombreArea] as Area"
        consulta = consulta + " ,NombreCC as CentroCostos"
        consulta = consulta + " ,[NombreCA] AS ClaseActivo"
        consulta = consulta + " ,[NombreTP] as TipoPropiedad"
        consulta = consulta + " ,[NombreTA] AS TipoActivo"
        consulta = consulta + " ,[bieF_Fecha_Inventario]as FechaInventario"
        consulta = consulta + " ,[NombreUbicacion] as Ubicacion"
        consulta = consulta + " ,[NombreRegion] as Region"
        consulta = consulta + " ,[NombreEstacion] as Estacion"
        consulta = consulta + " ,[funNombre_Usuario]"
        ' ESTADO_INVENTARIO uses the same inclusive, date-only range as the found query. A NULL
        ' inventory date makes the WHEN unknown, so it falls to NO ENCONTRADO.
        consulta = consulta + " ,CASE WHEN CONVERT(DATE,bieF_Fecha_Inventario) >= " + FechaSQL(dti.Value) + " AND CONVERT(DATE,bieF_Fecha_Inventario) <= " + FechaSQL(dtf.Value) + " THEN 'ENCONTRADO'"
        consulta = consulta + " ELSE 'NO ENCONTRADO' END AS ESTADO_INVENTARIO"
        consulta = consulta + " FROM [tblBien]"
        ' This is a LEFT JOIN, so assets with no matching employee are kept and show a NULL user
        ' name, while the INNER joins after it still drop rows.
        consulta = consulta + " LEFT JOIN tblFuncionarios"
        consulta = consulta + " on tblBien.bieF_No_Empleado = tblFuncionarios.[funNo_Empleado]"
        consulta = consulta + " INNER JOIN tblTipoActivo"
        consulta = consulta + " on tblBien.bieF_Tipo_Activo = tblTipoActivo.idTipoActivo"
        consulta = consulta + " INNER JOIN tblClaseActivo"
        consulta = consulta + " on tblClaseActivo.idClaseActivo = tblTipoActivo.idClaseActivo"
        consulta = consulta + " INNER JOIN tblArea"
        consulta = consulta + " on tblBien.bieF_Area = tblArea.idArea"
        consulta = consulta + " INNER JOIN tblPiso"
        consulta = consulta + " on tblBien.bieF_Piso = tblPiso.idPiso"
        consulta = consulta + " INNER JOIN tblEdificio"
        consulta = consulta + " on tblEdificio.idEdificio = tblPiso.idEdificio"
        consulta = consulta + " INNER JOIN tblUbicacion"
        consulta = consulta + " on tblUbicacion.idUbicacion = tblEdificio.idUbicacion"
        consulta = consulta + " INNER JOIN tblRegion"
        consulta = consulta + " on tblUbicacion.idRegion = tblRegion.idRegion"
        consulta = consulta + " INNER JOIN tblCentroCostos"
        consulta = consulta + " on tblBien.bieF_Centro_Costos = tblCentroCostos.idCentroCostos"
        consulta = consulta + " INNER JOIN tblUnidadNegocio"
        consulta = consulta + " on tblUnidadNegocio.idUnidadNegocio = tblCentroCostos.idUnidadNegocio"
        consulta = consulta + " INNER JOIN tblEmpresa"
        consulta = consulta + " on tblUnidadNegocio.idEmpresa = tblEmpresa.idEmpresa"
        consulta = consulta + " INNER JOIN tblEstacion"
        consulta = consulta + " on tblBien.bieF_No_Estacion = tblEstacion.idEstacion"
        consulta = consulta + " INNER JOIN tblDescripcion"
        consulta = consulta + " on tblBien.bieF_Descripcion = tblDescripcion.idDescripcion"
        consulta = consulta + " INNER JOIN tblModelo"
        consulta = consulta + " on tblBien.bieF_Modelo = tblModelo.idModelo"
        consulta = consulta + " INNER JOIN tblMarca"
        consulta = consulta + " on tblMarca.idMarca = tblBien.bieF_Marca"
        consulta = consulta + " INNER JOIN tblTipoPropiedad"
        consulta = consulta + " on tblBien.bieF_Tipo_Propiedad = tblTipoPropiedad.idTipoPropiedad"
        consulta = consulta + or_

        Dim sqlgroupc As String = "SELECT NombreArea, NombreDescripcion, NombreMarca, NombreModelo,"
        sqlgroupc = sqlgroupc + " CASE WHEN CONVERT(DATE,bieF_Fecha_Inventario) >= " + FechaSQL(dti.Value) + " AND CONVERT(DATE,bieF_Fecha_Inventario) <= " + FechaSQL(dtf.Value) + " THEN 'ENCONTRADO'"
        sqlgroupc = sqlgroupc + " ELSE 'NO ENCONTRADO' END AS ESTADO_INVENTARIO"
        sqlgroupc = sqlgroupc + " FROM tblBien "
        sqlgroupc = sqlgroupc + " INNER JOIN tblArea "
        sqlgroupc = sqlgroupc + " on tblBien.bieF_Area = tblArea.idArea "
        sqlgroupc = sqlgroupc + " INNER JOIN tblDescripcion "
        sqlgroupc = sqlgroupc + " on tblBien.bieF_Descripcion = tblDescripcion.idDescripcion "
        sqlgroupc = sqlgroupc + " INNER JOIN tblModelo "
        sqlgroupc = sqlgroupc + " on tblBien.bieF_Modelo = tblModelo.idModelo "
        sqlgroupc = sqlgroupc + " INNER JOIN tblMarca "
        sqlgroupc = sqlgroupc + " on tblMarca.idMarca = tblBien.bieF_Marca "
        sqlgroupc = sqlgroupc + " INNER JOIN tblCentroCostos"
        sqlgroupc = sqlgroupc + " on tblBien.bieF_Centro_Costos = tblCentroCostos.idCentroCostos"
        sqlgroupc = sqlgroupc + " INNER JOIN tblUnidadNegocio"
        sqlgroupc = sqlgroupc + " on tblUnidadNegocio.idUnidadNegocio = tblCentroCostos.idUnidadNegocio"
        sqlgroupc = sqlgroupc + or_

        ' The connection is closed once the data is read. The Excel export works only on the
        ' in-memory table.
        Dim o_data As DataTable = pfExecQuerySelect(consulta, Cn).Tables(0)
        Cn.Close()
        ' The file name uses day-month-year without zero padding. A new run on the same day
        ' targets the same file.
        FlNm = "C:\ControlActivos\INVENTARIOS\" & "INVENTARIO " & Now.Day & "-" & Now.Month & "-" & Now.Year
        FlNm = FlNm & ".xls"
        Try
            ' A failed delete is treated as the file being open in Excel, and the export is
            ' abandoned.
            If System.IO.File.Exists(FlNm) Then System.IO.File.Delete(FlNm)
        Catch ex As Exception
            MessageBox.Show("Cierre el documento de Encontrados Excel antes de volver a generar", "TortebexTrack")
            Me.Cursor = Cursors.Arrow
            Return
        End Try


        ' There are 23 headers, in the same order as the 23 columns selected above. Adding or
        ' reordering a SELECT column requires the same change here.
        Dim colm As String() = {"TAG", "TAG ANTERIOR", "DESCRIPCION", "MARCA", "MODELO", "SERIE", "ORDEN DE COMPRA", "OBSERVACION", "EMPRESA", "UNIDAD DE NEGOCIO", "EDIFICIO", "PISO", "AREA", "CENTRO DE COSTOS", "CLASE DE ACTIVO", "TIPO DE PROPIEDAD", "TIPO DE ACTIVO", "FECHA DE ULTIMO INVENTARIO", "UBICACION", "REGION", "ESTACION", "USUARIO QUIEN RESGUARDA", "ESTADO DE INVENTARIO"}
        If o_data.Rows.Count > 0 Then
            ExportToExceldt(o_data, colm)
        Else
            MessageBox.Show("No hay datos para exportar", "TortebexTrack")
        End If
        Try
            ' The dated path is opened with its associated application. Any failure, such as no
            ' file having been written when there was no data, is silently ignored.
            Process.Start("C:\ControlActivos\INVENTARIOS\" & "INVENTARIO " & Now.Day & "-" & Now.Month & "-" & Now.Year & ".xls")
        Catch ex As Exception
        End Try

        Me.Cursor = Cursors.Arrow
    End Sub
    ''' <summary>
    ''' Fills DataGridView1 from the given query. The unbound checkbox column is added first, so it
    ''' stays at index 0 and the bound columns follow it. If Fill throws, the grid keeps its
    ''' previous columns.
    ''' </summary>
    Public Sub lfCargarGrid(ByVal consulta As String)
        Dim sqlconsulta As String
        sqlconsulta = consulta
        Dim Cnn As SqlConnection = pfAbrirConexionEx()
        Dim Adaptador As New SqlDataAdapter(sqlconsulta, Cnn)
        Dim Data As DataSet = New DataSet

        Try


            Adaptador.Fill(Data, "BienCon")
            DataGridView1.Columns.Clear()

            Dim ck As DataGridViewCheckBoxColumn = New DataGridViewCheckBoxColumn
            DataGridView1.Columns.Add(ck)
            DataGridView1.DataSource = Data.Tables("BienCon")

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            Adaptador.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Saves the workbook as a PDF named with year-month-day under C:\ControlActivos. The workbook
    ''' is closed without saving even when the export throws.
    ''' </summary>
    Public Sub Pdf(ByVal xlBook As Excel.Workbook)

        Dim fileName As String = "C:\ControlActivos\Inventarios-" & Now.Year & "-" & Now.Month & "-" & Now.Day & ".pdf"
        Dim missingValue1 As Object = Type.Missing
        Dim missingValue2 As Object = Type.Missing

        Try
            xlBook.ExportAsFixedFormat(Microsoft.Office.Interop.Excel.XlFixedFormatType.xlTypePDF, fileName)
        Finally
            ' Close the Workbook and Application objects
            If (Not (xlBook Is Nothing)) Then
                xlBook.Close(False, System.Reflection.Missing.Value, _
                    System.Reflection.Missing.Value)
            End If

            ' Release the unmanaged COM object
            GC.Collect()
            GC.WaitForPendingFinalizers()

            GC.Collect()
            GC.WaitForPendingFinalizers()
        End Try
    End Sub
    ''' <summary>
    ''' Runs the query and loads the first column of each result row into ComboBox1 as text. The
    ''' previous items and any typed text are cleared first.
    ''' </summary>
    Private Sub cargarcombo(ByVal consulta As String)
        Dim conex As New AccesoBD
        Dim con As String = ""
        Dim consulta_sql As String = ""

        consulta_sql = consulta
        Dim dt As New DataTable

        con = conex.Cadena
        Dim cmdDatos As New SqlDataAdapter(consulta_sql, con)
        Dim Ds As New DataSet

        Dim iCount As Integer
        Try
            cmdDatos.Fill(Ds, "tabla1")
            cmdDatos.Fill(dt)
            cmdDatos.Dispose()
        Catch ex As Exception
            cmdDatos.Dispose()
        End Try
        Me.ComboBox1.Text = ""
        Me.ComboBox1.Items.Clear()

        'se agrega el cmbarea al combobox 
        iCount = 0
        For iCount = 0 To dt.Rows.Count - 1
            Me.ComboBox1.Items.Add(dt.Rows(iCount)(0).ToString)
        Next iCount
    End Sub

    Private Sub cboFiltroColumna_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboFiltroColumna.SelectedIndexChanged
        ' Choosing a column reloads ComboBox1 with that column's distinct trimmed values, which
        ' then serve as search values for Button2.
        If Me.cboFiltroColumna.Text.Length > 0 Then
            Dim campo As String
            If (Me.cboFiltroColumna.Text.Trim = "Area") Then
                campo = "bieF_Area"

            Else
                campo = "bieF_Nombre_Usuario"
            End If
            cargarcombo("Select distinct LTrim(RTrim(" + campo + ")) from tblBien")
        End If
    End Sub
    ''' <summary>
    ''' Replaces the Spanish designer captions with English ones. It is called from the load handler
    ''' only when the setting is INGLES.
    ''' </summary>
    Private Sub ing()
        TabPage1.Text = "Inventaries Detail"
        TabPage2.Text = "Graph"

        btnConsultar.Text = "Consult"
        btnExportar.Text = "Export"
        ChkEncontrados.Text = "Found"
        ChkNoEncontrados.Text = "Not Found"
        Label1.Text = "Start Date"
        Label2.Text = "End Date"

        Label5.Text = "Start Date"
        Label3.Text = "End Date"
        Button1.Text = "Graph"

    End Sub
    Private Sub frmInventarios_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.WindowState = FormWindowState.Maximized

        ' All four date pickers start at the current date and time.
        dti.Value = Now
        dtf.Value = Now
        dti2.Value = Now
        dtf2.Value = Now
        TabControl1.TabIndex = 4
        Dim idioma As String = GetSetting("ControldeActivos", "General", "idioma", "ESPANOL")
        If idioma = "ESPANOL" Then
        ElseIf idioma = "INGLES" Then
            ing()
        End If

        ' The stored user name is turned into an employee id. An empty id stops the load before
        ' the business-unit grid is filled.
        Dim idFuncionario As String = lfidUser(GetSetting("ControldeActivos", "General", "Usu", ""))
        If idFuncionario.Length <= 0 Then
            MessageBox.Show("Error obteniendo idFuncionario")
            Exit Sub
        End If

        Dim consulta As String = ""
        consulta = consulta + "  Select "
        consulta = consulta + "  tblUnidadNegocio.NombreUN "
        consulta = consulta + "  FROM [tblUsuarios]"
        consulta = consulta + "  INNER JOIN tblUnidadNegocio on tblUsuarios.idUnidadNegocio = tblUnidadNegocio.idUnidadNegocio"
        ' The id is embedded as a quoted literal, with single quotes doubled.
        consulta = consulta + "  where [usuIdFunc] = '" & idFuncionario.Replace("'", "''") & "'"

        Dim ck As DataGridViewCheckBoxColumn = New DataGridViewCheckBoxColumn
        DataGridView1.Columns.Add(ck)

        lfCargarGrid(consulta)

    End Sub
    ''' <summary>
    ''' When cual is 0, it returns the first cell of the first row converted to Integer, or -1 if
    ''' there are no rows. Any other cual returns the row count. A failed query leaves the table
    ''' empty, giving -1 or 0 respectively.
    ''' </summary>
    Private Function getcount(ByVal consulta As String, ByVal cual As Integer) As Integer

        Dim conex As New AccesoBD
        Dim con As String = ""
        Dim consulta_sql As String = ""
        consulta_sql = consulta
        Dim dt As New DataTable

        con = conex.Cadena
        Dim cmdDatos As New SqlDataAdapter(consulta_sql, con)
        Dim Ds As New DataSet

        Dim iCount As Integer
        Try
            cmdDatos.Fill(Ds, "tabla1")
            cmdDatos.Fill(dt)
            cmdDatos.Dispose()
        Catch ex As Exception
            cmdDatos.Dispose()
        End Try

        If cual = 0 Then
            iCount = 0
            If dt.Rows.Count > 0 Then
                getcount = CInt(dt.Rows(iCount)(0).ToString)
            Else
                getcount = -1
            End If
        Else
            getcount = dt.Rows.Count
        End If
    End Function
End Class
