' Lets the user pick an official from cboFuncionarios, lists the distinct custody folio numbers
' stored against that name in tblBien, and shows the assets of the chosen folio in dgrdBienes.
' Choosing an official fills lstResguardos and selects its first folio, and that selection loads
' the grid, so the grid is always filled by the list's selection handler. Both exports rebind the
' grid's table to dgrdTemp, select row ranges, take the grid's clipboard text, split it into a
' string matrix and assign it to a worksheet range in a workbook created from a template path kept
' in the application settings. The listing export writes blocks of 500 rows to one sheet; the
' hand-over form export writes ten assets per sheet plus the date and the delivering and receiving
' officials' data.
Option Strict Off
Option Explicit On

Imports Microsoft.Office.Interop
Imports prjCtrlActivos.mdlFunciones
Public Class frmResguardosEx

#Region "Move Bien Members"

    ''' <summary>
    ''' Fills lstResguardos with the folios of one official and shows their count in lblResguardos.
    ''' The list's own selection handler, not this method, loads the grid.
    ''' </summary>
    Private Sub lfCargarListaResguardosXFuncionario( _
            ByVal pstrNombreFuncionario As String)
        Dim i As Integer
        Dim conAdmin As SqlClient.SqlConnection
        Dim dtaBien As SqlClient.SqlDataAdapter
        Dim dstBien As DataSet
        Dim strSQL As String
        ' Kept in one variable so the SQL alias and the Item lookup in the fill loop below always
        ' use the same column name.
        Dim strCampoNoFolioResguardo As String = "bieF_No_Folio_Resguardo"

        '******************************
        'Prepara SQL para recuperar datos
        strSQL = "SELECT DISTINCT"
        ' DISTINCT applies to the trimmed value, so folios that differ only by leading or trailing
        ' spaces are listed once.
        strSQL &= " LTrim(RTrim(" & strCampoNoFolioResguardo & ")) AS " & strCampoNoFolioResguardo & ""
        strSQL &= " FROM tblBien"
        strSQL &= " WHERE bieF_Nombre_Usuario = @NombreFuncionario"
        strSQL &= " ORDER BY " & strCampoNoFolioResguardo & " ASC"

        'Recupera los datos SQL en un dataset
        conAdmin = pfAbrirConexionEx()
        ' The connection is opened before Fill, so Fill leaves it open and the Dispose call below
        ' is what closes it.
        conAdmin.Open()
        dtaBien = New SqlClient.SqlDataAdapter(strSQL, conAdmin)
        ' Appending an empty string turns a Nothing name, such as when no official is selected,
        ' into a string, so the parameter always gets a string value.
        dtaBien.SelectCommand.Parameters.AddWithValue("@NombreFuncionario", pstrNombreFuncionario & "")
        dstBien = New DataSet
        dtaBien.Fill(dstBien, "Bien")
        conAdmin.Dispose()

        'Asigna los datos del dataset al formulario
        lstResguardos.Items.Clear()
        ' One list entry per distinct folio row, in the ascending order the query returns.
        For i = 0 To dstBien.Tables(0).Rows.Count - 1
            lstResguardos.Items.Add(dstBien.Tables(0).Rows(i).Item(strCampoNoFolioResguardo))
        Next

        lblResguardos.Text = "Resguardos: " & dstBien.Tables(0).Rows.Count

    End Sub


    ''' <summary>
    ''' Builds the detail query for one folio. The 47 columns are listed in the exact order in which
    ''' lfCargarDetalleResguardo adds its grid columns, because that method pairs grid column i with
    ''' table column i by index. The column positions that both exports read from the clipboard text
    ''' also depend on this order. The function name serves as the result variable.
    ''' </summary>
    Private Function lfCrearCadenaSeleccion(ByVal pstrNoFolioResguardo As String) As String

        lfCrearCadenaSeleccion = "SELECT "
        ' Columns in double parentheses are returned untrimmed, keeping their database type; the
        ' grid loop reads that type to decide which columns become numeric and right-aligned.
        lfCrearCadenaSeleccion &= " ((bieIdBien)) AS bieIdBien"
        ' Text columns are trimmed on the server so padded values are shown and exported without
        ' surrounding spaces.
        lfCrearCadenaSeleccion &= ", LTrim(RTrim(bieC_Cons_Original)) AS bieC_Cons_Original"
        lfCrearCadenaSeleccion &= ", ((bieC_Cia)) AS bieC_Cia"
        lfCrearCadenaSeleccion &= ", LTrim(RTrim(bieC_No_Activo_SOLOMON)) AS bieC_No_Activo_SOLOMON"
        lfCrearCadenaSeleccion &= ", ((bieC_Fecha_Adquisicion)) AS bieC_Fecha_Adquisicion"
        lfCrearCadenaSeleccion &= ", LTrim(RTrim(bieC_CentroCostos)) AS bieC_CentroCostos"
        lfCrearCadenaSeleccion &= ", ((bieC_Codigo_Equipo)) AS bieC_Codigo_Equipo"
        lfCrearCadenaSeleccion &= ", LTrim(RTrim(bieC_Serie)) AS bieC_Serie"
        lfCrearCadenaSeleccion &= ", LTrim(RTrim(bieC_Status_Baja)) AS bieC_Status_Baja"
        lfCrearCadenaSeleccion &= ", ((bieC_Fecha_Baja)) AS bieC_Fecha_Baja"
        lfCrearCadenaSeleccion &= ", LTrim(RTrim(bieC_Factura)) AS bieC_Factura"
        lfCrearCadenaSeleccion &= ", ((bieC_Meses_de_Vida)) AS bieC_Meses_de_Vida"
        lfCrearCadenaSeleccion &= ", LTrim(RTrim(bieC_Status_Activo)) AS bieC_Status_Activo"
        lfCrearCadenaSeleccion &= ", LTrim(RTrim(bieC_Tipo_Dep)) AS bieC_Tipo_Dep"
        lfCrearCadenaSeleccion &= ", ((bieC_Fecha_Inicio_Dep)) AS bieC_Fecha_Inicio_Dep"
        lfCrearCadenaSeleccion &= ", ((bieC_Porc_Dep)) AS bieC_Porc_Dep"
        lfCrearCadenaSeleccion &= ", ((bieC_Clase_Activo)) AS bieC_Clase_Activo"
        lfCrearCadenaSeleccion &= ", ((bieC_MOI)) AS bieC_MOI"
        lfCrearCadenaSeleccion &= ", ((bieC_Dep_Mens)) AS bieC_Dep_Mens"
        lfCrearCadenaSeleccion &= ", ((bieC_Dep_Anual)) AS bieC_Dep_Anual"
        lfCrearCadenaSeleccion &= ", ((bieC_Dep_Acumulada)) AS bieC_Dep_Acumulada"
        lfCrearCadenaSeleccion &= ", ((bieC_Valor_Libros)) AS bieC_Valor_Libros"
        lfCrearCadenaSeleccion &= ", ((bieCN_Tipo_Concil)) AS bieCN_Tipo_Concil"
        lfCrearCadenaSeleccion &= ", ((bieF_Cons)) AS bieF_Cons"
        lfCrearCadenaSeleccion &= ", ((bieF_Fecha_Inventario)) AS bieF_Fecha_Inventario"
        lfCrearCadenaSeleccion &= ", LTrim(RTrim(bieF_Nombre_Usuario)) AS bieF_Nombre_Usuario"
        lfCrearCadenaSeleccion &= ", LTrim(RTrim(bieF_Puesto)) AS bieF_Puesto"
        lfCrearCadenaSeleccion &= ", LTrim(RTrim(bieF_Area)) AS bieF_Area"
        lfCrearCadenaSeleccion &= ", LTrim(RTrim(bieF_Empresa)) AS bieF_Empresa"
        lfCrearCadenaSeleccion &= ", LTrim(RTrim(bieF_Ubicacion)) AS bieF_Ubicacion"
        lfCrearCadenaSeleccion &= ", LTrim(RTrim(bieF_Clave_Region)) AS bieF_Clave_Region"
        lfCrearCadenaSeleccion &= ", ((bieF_No_Edificio)) AS bieF_No_Edificio"
        lfCrearCadenaSeleccion &= ", LTrim(RTrim(bieF_Piso)) AS bieF_Piso"
        lfCrearCadenaSeleccion &= ", LTrim(RTrim(bieF_Centro_Costos)) AS bieF_Centro_Costos"
        lfCrearCadenaSeleccion &= ", LTrim(RTrim(bieF_No_Empleado)) AS bieF_No_Empleado"
        lfCrearCadenaSeleccion &= ", LTrim(RTrim(bieF_No_Extension)) AS bieF_No_Extension"
        lfCrearCadenaSeleccion &= ", LTrim(RTrim(bieF_No_Estacion)) AS bieF_No_Estacion"
        lfCrearCadenaSeleccion &= ", LTrim(RTrim(bieF_Placa_Anterior)) AS bieF_Placa_Anterior"
        lfCrearCadenaSeleccion &= ", LTrim(RTrim(bieF_Etiq_Provisional)) AS bieF_Etiq_Provisional"
        lfCrearCadenaSeleccion &= ", LTrim(RTrim(bieF_Tag)) AS bieF_Tag"
        lfCrearCadenaSeleccion &= ", LTrim(RTrim(bieF_Descripcion)) AS bieF_Descripcion"
        lfCrearCadenaSeleccion &= ", LTrim(RTrim(bieF_Marca)) AS bieF_Marca"
        lfCrearCadenaSeleccion &= ", LTrim(RTrim(bieF_Modelo)) AS bieF_Modelo"
        lfCrearCadenaSeleccion &= ", LTrim(RTrim(bieF_Estado_Conserv)) AS bieF_Estado_Conserv"
        lfCrearCadenaSeleccion &= ", LTrim(RTrim(bieF_Tipo_Usuario)) AS bieF_Tipo_Usuario"
        lfCrearCadenaSeleccion &= ", LTrim(RTrim(bieF_Observ)) AS bieF_Observ"
        lfCrearCadenaSeleccion &= ", LTrim(RTrim(bieF_No_Folio_Resguardo)) AS bieF_No_Folio_Resguardo"
        lfCrearCadenaSeleccion &= " FROM tblBien "
        ' Each single quote in the folio is doubled, so a folio that contains an apostrophe stays
        ' inside the quoted literal.
        lfCrearCadenaSeleccion &= " WHERE bieF_No_Folio_Resguardo = '" & Replace(pstrNoFolioResguardo, "'", "''") & "'"

    End Function


    ''' <summary>
    ''' Loads the folio's assets into dgrdBienes, building the columns by hand. Fill opens and
    ''' closes the connection itself because it is passed closed. A query or binding error is shown
    ''' in a message box and the grid is left as it was at that point.
    ''' </summary>
    Private Sub lfCargarDetalleResguardo(ByVal pstrNoFolioResguardo As String)
        Dim strSQL As String
        Dim conAdmin As SqlClient.SqlConnection
        Dim dtaBienes As SqlClient.SqlDataAdapter
        Dim dstBienes As DataSet
        Dim intIndex As Integer
        '******************************
        'Prepara SQL para recuperar datos
        strSQL = Me.lfCrearCadenaSeleccion(pstrNoFolioResguardo)

        'Recupera los datos SQL en un dataset
        conAdmin = pfAbrirConexionEx()
        dtaBienes = New SqlClient.SqlDataAdapter(strSQL, conAdmin)
        dstBienes = New DataSet
        Try
            dtaBienes.Fill(dstBienes, "Bien")

            'Asigna los datos del dataset al formulario
            Me.dgrdBienes.AutoGenerateColumns = False
            ' No placeholder row for new entries, so RowCount equals the number of table rows,
            ' which the count label and both exports rely on.
            Me.dgrdBienes.AllowUserToAddRows = False
            Me.dgrdBienes.AllowUserToDeleteRows = False
            Me.dgrdBienes.AllowUserToOrderColumns = False
            Me.dgrdBienes.AllowUserToResizeRows = False
            ' Removes the previous folio's columns so adding them again does not create duplicate
            ' names.
            Me.dgrdBienes.Columns.Clear()
            Me.dgrdBienes.DataSource = dstBienes.Tables("Bien")
            Me.dgrdBienes.Columns.Add("bieIdBien", "IdBien")
            Me.dgrdBienes.Columns.Add("bieC_Cons_Original", "Consecutivo Original")
            Me.dgrdBienes.Columns.Add("bieC_Cia", "Cía.")
            Me.dgrdBienes.Columns.Add("bieC_No_Activo_SOLOMON", "No. Activo SOLOMON")
            Me.dgrdBienes.Columns.Add("bieC_Fecha_Adquisicion", "Fecha Adquisición")
            Me.dgrdBienes.Columns.Add("bieC_CentroCostos", "Centro Costos")
            Me.dgrdBienes.Columns.Add("bieC_Codigo_Equipo", "C. Equipo")
            Me.dgrdBienes.Columns.Add("bieC_Serie", "Serie")
            Me.dgrdBienes.Columns.Add("bieC_Status_Baja", "Status Baja")
            Me.dgrdBienes.Columns.Add("bieC_Fecha_Baja", "Fecha Baja")
            Me.dgrdBienes.Columns.Add("bieC_Factura", "Factura")
            Me.dgrdBienes.Columns.Add("bieC_Meses_de_Vida", "Meses de Vida")
            Me.dgrdBienes.Columns.Add("bieC_Status_Activo", "Status Activo")
            Me.dgrdBienes.Columns.Add("bieC_Tipo_Dep", "Tipo Dep.")
            Me.dgrdBienes.Columns.Add("bieC_Fecha_Inicio_Dep", "Fecha Inicio Dep.")
            Me.dgrdBienes.Columns.Add("bieC_Porc_Dep", "% Dep.")
            Me.dgrdBienes.Columns.Add("bieC_Clase_Activo", "Clase Activo")
            Me.dgrdBienes.Columns.Add("bieC_MOI", "MOI")
            Me.dgrdBienes.Columns.Add("bieC_Dep_Mens", "Dep. Mens")
            Me.dgrdBienes.Columns.Add("bieC_Dep_Anual", "Dep. Anual")
            Me.dgrdBienes.Columns.Add("bieC_Dep_Acumulada", "Dep. Acumulada")
            Me.dgrdBienes.Columns.Add("bieC_Valor_Libros", "Valor en Libros")
            Me.dgrdBienes.Columns.Add("bieCN_Tipo_Concil", "Tipo Conciliacion")
            Me.dgrdBienes.Columns.Add("bieF_Cons", "Consecutivo")
            Me.dgrdBienes.Columns.Add("bieF_Fecha_Inventario", "Fecha Ultimo Inventario")
            Me.dgrdBienes.Columns.Add("bieF_Nombre_Usuario", "Nombre Usuario")
            Me.dgrdBienes.Columns.Add("bieF_Puesto", "Puesto")
            Me.dgrdBienes.Columns.Add("bieF_Area", "Area")
            Me.dgrdBienes.Columns.Add("bieF_Empresa", "Empresa")
            Me.dgrdBienes.Columns.Add("bieF_Ubicacion", "Ubicacion")
            Me.dgrdBienes.Columns.Add("bieF_Clave_Region", "Clave Región")
            Me.dgrdBienes.Columns.Add("bieF_No_Edificio", "No. Edificio")
            Me.dgrdBienes.Columns.Add("bieF_Piso", "Piso")
            Me.dgrdBienes.Columns.Add("bieF_Centro_Costos", "Centro de Costos")
            Me.dgrdBienes.Columns.Add("bieF_No_Empleado", "No. Empleado")
            Me.dgrdBienes.Columns.Add("bieF_No_Extension", "No. Extension")
            Me.dgrdBienes.Columns.Add("bieF_No_Estacion", "No. Estacion")
            Me.dgrdBienes.Columns.Add("bieF_Placa_Anterior", "Placa Anterior")
            Me.dgrdBienes.Columns.Add("bieF_Etiq_Provisional", "Etiq. Provisional")
            Me.dgrdBienes.Columns.Add("bieF_Tag", "Tag")
            Me.dgrdBienes.Columns.Add("bieF_Descripcion", "Descripcion")
            Me.dgrdBienes.Columns.Add("bieF_Marca", "Marca")
            Me.dgrdBienes.Columns.Add("bieF_Modelo", "Modelo")
            Me.dgrdBienes.Columns.Add("bieF_Estado_Conserv", "Estado Conserv.")
            Me.dgrdBienes.Columns.Add("bieF_Tipo_Usuario", "Tipo Usuario")
            Me.dgrdBienes.Columns.Add("bieF_Observ", "Observ.")
            Me.dgrdBienes.Columns.Add("bieF_No_Folio_Resguardo", "No. Folio Resguardo")
            ' Walks grid and table columns by the same index; this requires the columns above to
            ' match the SELECT list in count (47) and order.
            For intIndex = 0 To dgrdBienes.ColumnCount - 1
                dgrdBienes.Columns(intIndex).DataPropertyName = dgrdBienes.Columns(intIndex).Name
                ' The header tag keeps the .NET type name of the source column, e.g.
                ' System.Decimal for a money column.
                dgrdBienes.Columns(intIndex).HeaderCell.Tag = dstBienes.Tables(0).Columns(intIndex).DataType.FullName
                If dstBienes.Tables(0).Columns(intIndex).DataType.FullName = "System.Int64" Or _
                        dstBienes.Tables(0).Columns(intIndex).DataType.FullName = "System.Int32" Or _
                        dstBienes.Tables(0).Columns(intIndex).DataType.FullName = "System.Decimal" Then
                    ' Only integer and decimal columns get a value type and right alignment; dates
                    ' and strings keep the defaults.
                    dgrdBienes.Columns(intIndex).ValueType = dstBienes.Tables(0).Columns(intIndex).DataType
                    dgrdBienes.Columns(intIndex).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                End If
            Next
            ' The identifier stays in the table and the grid but is hidden from view.
            dgrdBienes.Columns("bieIdBien").Visible = False
            lblRegistros.Text = CStr(dgrdBienes.RowCount) & " registros listados."
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally

            'Libera los objetos utilizados
            dtaBienes.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Builds the hand-over form: asks for the receiving official, fills the header on the first
    ''' sheet, copies that sheet once for every further block of ten assets, then writes each block
    ''' to its own sheet and shows the unsaved workbook.
    ''' </summary>
    Private Sub lfExportarResguardoFormatoER()
        Dim xlApp As Excel.Application
        Dim xlWSheet As Excel.Worksheet
        Dim xlWBook As Excel.Workbook
        Dim strTemplate As String
        Dim rowIndex As Integer
        Dim intCont As Integer
        Dim MaxRows As Integer
        Dim blnCancelado As MsgBoxResult
        Dim intCantFormatos As Integer
        Dim intIndex As Integer

        ' DataSource stays Nothing until a folio has been loaded at least once.
        If Me.dgrdBienes.DataSource Is Nothing Then
            Exit Sub 'Ocurre cuando no hay nada en la grid
        Else
            'Verificar la Plantilla y que exista
            strTemplate = GetSetting("ControldeActivos", "General", "FormatoEntregaRecepcion")
            ' The template path is read from the application settings; an empty or missing path
            ' ends the export after lfPlantillaNoEncontrada.
            If Not My.Computer.FileSystem.FileExists(strTemplate) Then
                Call lfPlantillaNoEncontrada(False, Me.Text)
                Exit Sub
            Else
                'Entrada del nombre del funcionario que recibe
                lblFuncRecibe.Text = ""
                ' The label is cleared first and read after this dialog as the receiving
                ' official's name. ShowDialog returns a DialogResult stored in a MsgBoxResult
                ' variable; the Cancel test works because both enumerations give Cancel the value
                ' 2.
                blnCancelado = frmResguardosExFuncRecibe.ShowDialog()
                frmResguardosExFuncRecibe.Close()
                If blnCancelado = MsgBoxResult.Cancel Then
                    Exit Sub
                End If

                'Pasa datos a grid temporal si fuera necesario
                dgrdTemp.DataSource = Nothing
                ' dgrdTemp is rebound to the same table as dgrdBienes, so it has the same rows and
                ' count; exports read its clipboard text instead of the visible grid's.
                dgrdTemp.Columns.Clear()
                'A continuación se llena el grid temporal con los datos actuales
                dgrdTemp.DataSource = dgrdBienes.DataSource
                dgrdTemp.Columns("bieIdBien").Visible = False


                'Crear nuevo libro con la plantilla
                xlApp = New Excel.ApplicationClass
                ' Workbooks.Add with a file path creates a new workbook based on that file; the
                ' template file itself is not modified.
                xlWBook = xlApp.Workbooks.Add(strTemplate)
                'Seleccionando la hoja actual ó la primera dependiendo la cantidad de registros
                xlWSheet = xlWBook.Worksheets(1)

                'Exporta los datos de los funcionarios
                Call Me.lfExportarDatosFuncionariosFormatoER(xlWSheet, Me.cboFuncionarios.SelectedItem, Me.lblFuncRecibe.Text)

                ' Each form sheet holds 10 assets in rows 20 to 29. A RowCount of 25 gives
                ' Fix(2.4) = 2 copies, so 3 sheets for blocks 0–9, 10–19 and 20–24. With 0 rows no
                ' copy is made and only the header is filled.
                MaxRows = 10

                'Determinar la cantidad de formatos incluyendo el original (por defecto es el no. 10)
                intCantFormatos = Fix((dgrdTemp.RowCount - 1) / 10)
                '--------------Copia de hoja con Formato---------------
                For intIndex = 1 To intCantFormatos
                    ' The copies are made after the header was written to sheet 1, so every copy
                    ' carries the same date and officials' data. Each copy goes after the current
                    ' last sheet, so sheet n receives block n.
                    xlWSheet.Copy(, xlWBook.Worksheets(xlWBook.Worksheets.Count))
                Next


                ' Sheet counter, advanced once per block of ten rows.
                intCont = 1
                'Recorre todas las filas para exportarlas a la página siguiente cuando rowIndex sea múltiplo de 10
                'Esto significa que el formato que posee 10 filas por página solo tiene espacio para 10 registros
                For rowIndex = 0 To Me.dgrdTemp.Rows.Count - 1 Step MaxRows
                    xlWSheet = xlWBook.Worksheets(intCont)

                    ' Shortens only the final block; with 25 rows, the block at 20 gets 25 - 20 =
                    ' 5 rows.
                    If rowIndex + MaxRows - 1 >= dgrdTemp.Rows.Count Then
                        MaxRows = dgrdTemp.Rows.Count - rowIndex
                    End If

                    Call Me.lfExportarFilasFormatoER(Me.dgrdTemp, xlWSheet, rowIndex, MaxRows, rowIndex)
                    ' Lets the form process pending window messages between blocks.
                    System.Windows.Forms.Application.DoEvents()
                    intCont = intCont + 1
                Next rowIndex

                'Muestra la hoja activa
                'Seleccionar la primera hoja para visualización
                'Por defecto Excel toma la primera hoja que tenga datos
                xlWSheet = xlWBook.Worksheets(1)
                xlWSheet.Select()

                ' The workbook is handed to the user visible and unsaved; setting the variables to
                ' Nothing only drops this form's references.
                xlApp.Visible = True

                'Limpieza de objetos
                xlWSheet = Nothing
                xlWBook = Nothing
                xlApp = Nothing
            End If
        End If
    End Sub
    ''' <summary>
    ''' Writes the current date and time to AV3, then the delivering and receiving officials'
    ''' details, taken from their asset rows in tblBien, into fixed header cells. An official with
    ''' no rows leaves those cells as the template has them.
    ''' </summary>
    Private Sub lfExportarDatosFuncionariosFormatoER(ByVal pxlSheet As Excel.Worksheet, _
                                                    ByVal pstrNombreEntrega As String, _
                                                    ByVal pstrNombreRecibe As String)
        Dim intCont As Integer
        Dim dstBien As DataSet
        Dim strSQL As String

        pxlSheet.Cells(3, "AV").Value = Now

        'Recupera los funcionarios que entregan
        strSQL = "SELECT * "
        strSQL &= " FROM tblBien"
        strSQL &= " WHERE bieF_Nombre_Usuario = '" & Replace(pstrNombreEntrega, "'", "''") & "'"
        dstBien = pfExecQuerySelect(strSQL, Nothing)

        'Estos datos se borran de la hoja ya que es una plantilla
        For intCont = 0 To CInt(dstBien.Tables(0).Rows.Count - 1)
            ' Only the first matching row is used, because the loop ends with Exit For after one
            ' pass.
            pxlSheet.Cells(8, "H").Value = pfValidaStr(dstBien.Tables(0).Rows(intCont).Item("bieF_Nombre_Usuario"), True)
            pxlSheet.Cells(10, "H").Value = pfValidaStr(dstBien.Tables(0).Rows(intCont).Item("bieF_Puesto"), True)
            pxlSheet.Cells(11, "H").Value = pfValidaStr(dstBien.Tables(0).Rows(intCont).Item("bieF_Area"), True)
            pxlSheet.Cells(12, "H").Value = pfValidaStr(dstBien.Tables(0).Rows(intCont).Item("bieF_Empresa"), True)
            pxlSheet.Cells(13, "H").Value = pfValidaStr(dstBien.Tables(0).Rows(intCont).Item("bieF_Ubicacion"), True)
            pxlSheet.Cells(14, "H").Value = pfValidaStr(dstBien.Tables(0).Rows(intCont).Item("bieF_Piso"), True)
            pxlSheet.Cells(8, "AA").Value = pfValidaStr(dstBien.Tables(0).Rows(intCont).Item("bieF_Centro_Costos"), True)
            pxlSheet.Cells(10, "AA").Value = pfValidaStr(dstBien.Tables(0).Rows(intCont).Item("bieF_No_Empleado"), True)
            pxlSheet.Cells(11, "AA").Value = pfValidaStr(dstBien.Tables(0).Rows(intCont).Item("bieF_No_Extension"), True)
            pxlSheet.Cells(13, "AA").Value = pfValidaStr(dstBien.Tables(0).Rows(intCont).Item("bieF_No_Edificio"), True)
            pxlSheet.Cells(14, "AA").Value = pfValidaStr(dstBien.Tables(0).Rows(intCont).Item("bieF_No_Estacion"), True)
            Exit For
        Next

        'Recupera el funcionario que recibe
        strSQL = "SELECT * "
        strSQL &= " FROM tblBien"
        strSQL &= " WHERE bieF_Nombre_Usuario = '" & Replace(pstrNombreRecibe, "'", "''") & "'"
        dstBien = pfExecQuerySelect(strSQL, Nothing)
        ' No Exit For here, so each matching row overwrites the same cells and the last row
        ' returned supplies the receiving official's values.
        For intCont = 0 To CInt(dstBien.Tables(0).Rows.Count - 1)
            pxlSheet.Cells(8, "AH").Value = pfValidaStr(dstBien.Tables(0).Rows(intCont).Item("bieF_Nombre_Usuario"), True)
            pxlSheet.Cells(10, "AH").Value = pfValidaStr(dstBien.Tables(0).Rows(intCont).Item("bieF_Puesto"), True)
            pxlSheet.Cells(11, "AH").Value = pfValidaStr(dstBien.Tables(0).Rows(intCont).Item("bieF_Area"), True)
            pxlSheet.Cells(12, "AH").Value = pfValidaStr(dstBien.Tables(0).Rows(intCont).Item("bieF_Empresa"), True)
            pxlSheet.Cells(13, "AH").Value = pfValidaStr(dstBien.Tables(0).Rows(intCont).Item("bieF_Ubicacion"), True)
            pxlSheet.Cells(14, "AH").Value = pfValidaStr(dstBien.Tables(0).Rows(intCont).Item("bieF_Piso"), True)
            pxlSheet.Cells(8, "AZ").Value = pfValidaStr(dstBien.Tables(0).Rows(intCont).Item("bieF_Centro_Costos"), True)
            pxlSheet.Cells(10, "AY").Value = pfValidaStr(dstBien.Tables(0).Rows(intCont).Item("bieF_No_Empleado"), True)
            pxlSheet.Cells(11, "AY").Value = pfValidaStr(dstBien.Tables(0).Rows(intCont).Item("bieF_No_Extension"), True)
            pxlSheet.Cells(13, "AY").Value = pfValidaStr(dstBien.Tables(0).Rows(intCont).Item("bieF_No_Edificio"), True)
            pxlSheet.Cells(14, "AY").Value = pfValidaStr(dstBien.Tables(0).Rows(intCont).Item("bieF_No_Estacion"), True)
        Next


    End Sub
    ''' <summary>
    ''' Writes one block of at most ten grid rows into rows 20 onward of one form sheet. Each line
    ''' of the clipboard text is split on tabs, and selected fields are placed at fixed offsets of a
    ''' 50-wide matrix, so most form columns stay empty.
    ''' </summary>
    Private Sub lfExportarFilasFormatoER(ByVal pgrdGrid As DataGridView, _
                                        ByVal pxlSheet As Excel.Worksheet, _
                                        ByVal pintRowIndex As Integer, _
                                        ByVal pintRowCount As Integer, _
                                        ByVal pintxlRowIndex As Integer)
        Dim introwIndex As Integer
        Dim arrTempStr() As String
        Dim strTempStr As String
        Dim arrLineSplited() As String
        ' One matrix row per exported grid row; the upper bound 49 gives offsets 0 to 49.
        Dim arrArrColumns(pintRowCount - 1, 49) As String
        Dim intArrRowIndex As Integer

        'Nota: No utilizar bloque WITH o se afectan los datos del excel

        'Selecciona las filas que se van a pasar a Excel
        pgrdGrid.ClearSelection()
        For introwIndex = pintRowIndex To (pintRowIndex + pintRowCount - 1)
            pgrdGrid.Rows(introwIndex).Selected = True
        Next introwIndex

        'Obtiene el contenido de la selección
        strTempStr = pgrdGrid.GetClipboardContent.GetText()
        'Separador de línea de registros
        arrTempStr = Split(strTempStr, vbCrLf)
        strTempStr = Nothing


        'Selecciona la hoja a trabajar
        pxlSheet.Select()
        'Recorre la variable que almacena los datos a exportar para acomodarlo en la matriz
        For intArrRowIndex = 0 To UBound(arrTempStr)
            arrLineSplited = Split(arrTempStr(intArrRowIndex), vbTab)

            arrArrColumns(intArrRowIndex, 0) = arrLineSplited(1)
            arrArrColumns(intArrRowIndex, 7) = arrLineSplited(3)
            arrArrColumns(intArrRowIndex, 14) = arrLineSplited(33)
            arrArrColumns(intArrRowIndex, 21) = arrLineSplited(6)
            arrArrColumns(intArrRowIndex, 24) = arrLineSplited(40)
            arrArrColumns(intArrRowIndex, 28) = arrLineSplited(41)
            arrArrColumns(intArrRowIndex, 30) = arrLineSplited(42)
            arrArrColumns(intArrRowIndex, 32) = arrLineSplited(7)
            arrArrColumns(intArrRowIndex, 34) = arrLineSplited(43)
            arrArrColumns(intArrRowIndex, 42) = arrLineSplited(11)
            arrArrColumns(intArrRowIndex, 48) = arrLineSplited(44)
        Next

        'Una vez terminado, pasa el recordset a la página de excel
        pxlSheet.Range("B" & CStr(20), "AX" & CStr(pintRowCount - 1 + 20)).Value = arrArrColumns

        arrLineSplited = Nothing
        arrTempStr = Nothing

    End Sub

    ''' <summary>
    ''' Exports every row of the loaded folio into the listing template, in blocks of 500 rows on
    ''' the first sheet starting at row 13, and shows a progress bar while it works.
    ''' </summary>
    Private Sub lfExportarListado()
        Dim xlApp As Excel.Application
        Dim xlWSheet As Excel.Worksheet
        Dim xlWBook As Excel.Workbook
        Dim strTemplate As String
        Dim intRowIndex As Integer
        Dim intRowCount As Integer

        'Validaciones
        If Me.dgrdBienes.DataSource Is Nothing Then
            Exit Sub 'Ocurre cuando no hay nada en la grid
        Else
            'Verificar la Plantilla y que exista
            strTemplate = GetSetting("ControldeActivos", "General", "PlantillaListado")
            ' The listing uses a different settings entry and passes True to
            ' lfPlantillaNoEncontrada.
            If Not My.Computer.FileSystem.FileExists(strTemplate) Then
                Call lfPlantillaNoEncontrada(True, Me.Text)
                Exit Sub
            End If
        End If

        'Proceso de Exportación

        'Pasa datos a grid temporal si fuera necesario
        dgrdTemp.DataSource = Nothing
        ' Reuses dgrdTemp, rebinding it to the current table so its columns start from the table's
        ' own layout.
        dgrdTemp.Columns.Clear()
        'A continuación se llena el grid temporal con los datos actuales
        dgrdTemp.DataSource = dgrdBienes.DataSource
        'Borra las columnas que sobran en la lista
        dgrdTemp.Columns.RemoveAt(0)
        'Agrega las columnas faltantes
        dgrdTemp.Columns.Insert(1, New DataGridViewTextBoxColumn)
        dgrdTemp.Columns.Insert(6, New DataGridViewTextBoxColumn)
        dgrdTemp.Columns.Insert(8, New DataGridViewTextBoxColumn)
        dgrdTemp.Columns.Insert(8, New DataGridViewTextBoxColumn)
        dgrdTemp.Columns.Insert(8, New DataGridViewTextBoxColumn)
        dgrdTemp.Columns.Insert(8, New DataGridViewTextBoxColumn)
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



        'Crear nuevo libro con la plantilla
        xlApp = New Excel.ApplicationClass
        xlWBook = xlApp.Workbooks.Add(strTemplate)
        'Seleccionando la hoja actual ó la primera dependiendo la cantidad de registros
        xlWSheet = xlWBook.Worksheets(1)


        ' Block size for each clipboard copy and range assignment.
        intRowCount = 500

        'Muestra el proceso
        Me.pgbProgreso.Visible = True
        Me.pgbProgreso.Minimum = 0
        ' With Option Strict Off the quotient is a Double rounded into the Integer property; 1200
        ' rows give 2.4 + 1 = 3.4, so 3, which matches the three blocks starting at 0, 500 and
        ' 1000.
        Me.pgbProgreso.Maximum = (Me.dgrdBienes.Rows.Count / intRowCount) + 1
        Me.pgbProgreso.Value = 0

        'Recorre todas las filas para exportarlas en bloques de intRowCount registros
        For intRowIndex = 0 To Me.dgrdBienes.Rows.Count - 1 Step intRowCount
            ' Shortens only the final block; with 1200 rows the block at 1000 gets 200 rows.
            If intRowIndex + intRowCount - 1 >= dgrdBienes.Rows.Count Then
                intRowCount = dgrdBienes.Rows.Count - intRowIndex
            End If
            ' The block's first row index also serves as its sheet offset, so the block starting
            ' at 500 is written to A513:BK1012.
            Call Me.lfExportarFilasListado(Me.dgrdTemp, xlWSheet, intRowIndex, intRowCount, intRowIndex)
            Me.pgbProgreso.Value += 1
            System.Windows.Forms.Application.DoEvents()
        Next intRowIndex

        xlApp.Visible = True


        Me.pgbProgreso.Visible = False

        'Limpia el libro de Excel
        xlWSheet = Nothing
        xlWBook = Nothing
        'Limpia la aplicación  de Excel
        xlApp = Nothing

    End Sub

    ''' <summary>
    ''' Copies one block of dgrdTemp rows to the sheet in a single range assignment, keeping every
    ''' tab-separated field in its position.
    ''' </summary>
    Private Sub lfExportarFilasListado(ByVal pgrdGrid As DataGridView, _
                                                        ByVal pxlSheet As Excel.Worksheet, _
                                                        ByVal pintRowIndex As Integer, _
                                                        ByVal pintRowCount As Integer, _
                                                        ByVal pintxlRowIndex As Integer)

        Dim intIndexRow As Integer
        Dim intIndexCol As Integer
        Dim arrLineSplited() As String
        Dim arrTempStr() As String
        Dim arrArrColumns(,) As String
        Dim strTempStr As String

        'Selecciona las filas que se van a pasar a Excel
        pgrdGrid.ClearSelection()
        For intIndexRow = pintRowIndex To (pintRowIndex + pintRowCount - 1)
            pgrdGrid.Rows(intIndexRow).Selected = True
        Next intIndexRow

        'Obtiene el contenido de la selección
        strTempStr = pgrdGrid.GetClipboardContent.GetText
        arrTempStr = Split(strTempStr, vbCrLf)
        strTempStr = Nothing

        ' The matrix has ColumnCount + 1 columns (indices 0 to ColumnCount); with 62 grid columns
        ' that is 63, the width of A through BK.
        ReDim arrArrColumns(UBound(arrTempStr), pgrdGrid.ColumnCount)

        For intIndexRow = 0 To UBound(arrTempStr)
            arrLineSplited = Split(arrTempStr(intIndexRow), vbTab)
            ' Reads ColumnCount + 1 fields from each line, so every clipboard line must split into
            ' at least that many fields.
            For intIndexCol = 0 To pgrdGrid.ColumnCount
                arrArrColumns(intIndexRow, intIndexCol) = arrLineSplited(intIndexCol)
            Next
        Next
        'Una vez terminado, pasa el recordset a la página de excel
        pxlSheet.Range("A" & CStr(13 + pintxlRowIndex), "BK" & CStr(13 + pintxlRowIndex + pintRowCount - 1)).Value = arrArrColumns

        arrLineSplited = Nothing
        arrTempStr = Nothing


    End Sub
#End Region


    ''' <summary>
    ''' The combo is filled once at load; every later load starts from its selection.
    ''' </summary>
    Private Sub frmResguardosEx_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Pasa el contenido de la tabla a los catálogos
        Call prjCtrlActivos.mdlFunciones.lfCargarCatalogo(Me.cboFuncionarios, "funNombre_Usuario", "tblFuncionarios")
    End Sub

    ''' <summary>
    ''' Selecting index 0 raises lstResguardos.SelectedIndexChanged, which loads the grid. When the
    ''' official has no folios, the method returns early and the grid keeps whatever was loaded
    ''' before.
    ''' </summary>
    Private Sub cboFuncionarios_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboFuncionarios.SelectedIndexChanged
        Me.Cursor = Cursors.WaitCursor
        Me.lfCargarListaResguardosXFuncionario(Me.cboFuncionarios.SelectedItem)
        If Me.lstResguardos.Items.Count = 0 Then
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        Me.lstResguardos.SelectedIndex = 0
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub lstResguardos_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstResguardos.SelectedIndexChanged
        Me.Cursor = Cursors.WaitCursor
        ' With Option Strict Off, the selected item is passed as the folio string without an
        ' explicit conversion.
        Me.lfCargarDetalleResguardo(Me.lstResguardos.SelectedItem)
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub tsbExportarListado_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbExportarListado.Click
        'Utiliza la plantilla PlantillaListado para exportar el contenido de la grid dgrdBienes
        Me.Cursor = Cursors.WaitCursor
        ' The wait cursor stays for the whole export, including the time Excel is started.
        Call lfExportarListado()
        Me.Cursor = Cursors.Default

    End Sub
    Private Sub tsbEntregaRecepcion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbEntregaRecepcion.Click
        Me.Cursor = Cursors.WaitCursor
        ' The receiving-official dialog opens inside this call while the wait cursor is set.
        Call Me.lfExportarResguardoFormatoER()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub tsbSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub
End Class
