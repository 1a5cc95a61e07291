' Builds a report of asset registration reads for a chosen date range, optionally filtered by the
' restriction flag, and shows it in a grid with counts, a column search and an Excel export. A
' consult click validates the check boxes, has mdCargarData build and run the SQL, then has
' Resumen tally restricted and unrestricted rows, and on the first filled result it loads the
' search column list. Search keeps its position in txtBusqueda.Tag, which the clear button resets.
' Export copies the grid's source into dgrdTemp and writes it to a new worksheet in batches
' through the clipboard text of selected rows.
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Excel
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Public Class frmRegistrooEx

    '/////////////////////////////////////////////////////////////
    '//  Variables locales
    '/////////////////////////////////////////////////////////////  
    Dim strquery As String
    ''' <summary>
    ''' Stays True until the search column combo has been filled once, so later consults do not add
    ''' the column names again.
    ''' </summary>
    Dim bandera As Boolean = True

    '/////////////////////////////////////////////////////////////
    '//  Botones
    '/////////////////////////////////////////////////////////////  

    Private Sub btnConsultar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConsultar.Click
        ' With no criterion ticked nothing is queried; ValidarBusqueda only shows the warning.
        If chkCorrectos.Checked = False And chkDesconocidos.Checked = False And chkdengdos.Checked = False And chktodo.Checked = False Then
            ValidarBusqueda()
            Exit Sub
        End If
        mdCargarData()
        Resumen()
        If bandera And dgvReporte.DataSource IsNot Nothing Then
            ' Needs the grid already bound, because the combo is filled from the grid's column
            ' headers.
            lfCargarComboColumnas()
            bandera = False
        End If
    
        cboFiltroColumna.Enabled = True

    End Sub
    Sub ValidarBusqueda()
        If chkCorrectos.Checked = False And chkDesconocidos.Checked = False And chkdengdos.Checked = False And chktodo.Checked = False Then
            MsgBox("Debe de seleccionar un criterio de busqueda", MsgBoxStyle.Information, "Renovado")
            Return
        End If

    End Sub

    '/////////////////////////////////////////////////////////////
    '//  Metodos locales
    '/////////////////////////////////////////////////////////////

    Private Sub lfCargarComboColumnas()
        Dim lintI As Integer
        Dim lstrColumna As String
        Dim lintPos As Integer

        ' Starts at column 1, so the first grid column is never offered for search.
        For lintI = 1 To dgvReporte.ColumnCount - 1

            lstrColumna = dgvReporte.Columns(lintI).HeaderText
            ' Cuts a header at its first " (", so "Serie (x)" is listed as "Serie".
            If InStr(lstrColumna, " (", vbBinaryCompare) Then lstrColumna = Microsoft.VisualBasic.Left(lstrColumna, InStr(lstrColumna, " (") - 1)

            lintPos = cboFiltroColumna.Items.Add(lstrColumna)
            ' The grid column index is stored as item data, which lfBusqueda reads back to find
            ' the column; the combo position alone would be off by one.
            VB6.SetItemData(cboFiltroColumna, lintPos, lintI)

        Next

    End Sub
    Public Sub Resumen()
        Dim i As Integer
        Dim verde As Integer
        Dim desconocidos As Integer
        Dim denegado As Integer
        ' Tests with Contains rather than equality, so a value holding both digits, such as "10",
        ' is counted in both totals.
        For i = 0 To dgvReporte.RowCount - 1
            Dim lstrValor As String = CStr(dgvReporte.Rows(i).Cells("Restringido").Value)
            If lstrValor.Contains("0") Then
                verde = verde + 1
            End If
            If lstrValor.Contains("1") Then
                denegado = denegado + 1
            End If
        Next
        lblCorrecto.Text = verde & ""
        ' lblDesconocidos is the count shown beside "Registros Restringidos:"; lbldenegados and its
        ' caption are hidden, so the restricted count goes to lblDesconocidos as meant.
        lblDesconocidos.Text = denegado & ""
        lbldenegados.Text = desconocidos & ""
    End Sub

    Public Sub mdCargarData(Optional ByVal str As String = "")

        ' Each selected field gets a display alias; later code finds columns by these aliases, for
        ' example "Restringido" in Resumen.
        strquery = "Select "
        strquery &= " (regDetalle) as 'Detalles',"
        strquery &= " (regTag) as 'No. Tag',"
        strquery &= " (regMarca) as 'Marca',"
        strquery &= " (regModelo) as 'Modelo',"
        strquery &= " (regNoSerie  ) as 'Serie',"
        strquery &= " (regUsuarioAsignado) as 'Usuario Asignado',"
        strquery &= " (regArea) as 'Area',"
        strquery &= " (regUbicacion) as 'Ubicacion',"
        strquery &= " (regCodigoEquipo) as 'Tipo Equipo',"
        strquery &= " (regFactura) as 'Factura',"
        strquery &= " (regNoEdificio) as 'No. Edificio',"
        strquery &= " (regNoPiso) as 'No. Piso' ,"
        strquery &= " (regFechaAdquisicion) as 'Fecha Adquisicion' ,"
        strquery &= " (regStatus) as 'Status' ,"
        strquery &= " CONVERT(CHAR(10), regDate, 111) as 'Fecha Registro' ,"
        strquery &= " (regTime) as 'Hora Registro' ,"
        strquery &= " (regIP) as 'IP' ,"
        strquery &= " (regAnt) as 'Ant' ,"
        strquery &= " (regUbic) as 'Ubicacion' ,"
        strquery &= " (regResting) as 'Restringido' ,"
        strquery &= " (regsts) as 'Estatus' ,"
        strquery &= " (regnom) as 'Nombre Registrado' "
        strquery &= " from tblRegistro "
        ''''Wheres
        If chktodo.Checked Or (chkCorrectos.Checked And chkdengdos.Checked) Then 'todo
            strquery &= " where "
        Else

            strquery &= " where "
            If Not chktodo.Checked Then
                ' Correct with unknown also ticked, or unknown alone, adds no restriction filter
                ' either. Each filter ends in "and" because the date condition is always appended
                ' after it.
                If chkCorrectos.Checked And chkDesconocidos.Checked = False Then
                    strquery &= "regResting= '0' and"
                ElseIf chkCorrectos.Checked = False And chkdengdos.Checked Then
                    strquery &= "regResting= '1' and"
                End If
            End If
        End If
        ' Style 111 turns regDate into yyyy/mm/dd text. The picker dates are built in the same
        ' zero-padded form (month 3 becomes "03"), so string comparison matches date order. Both
        ' ends are inclusive and cover whole days.
        strquery &= " CONVERT(CHAR(10), regDate, 111) >= '" & dti.Value.Date.Year & "/" & Format(dti.Value.Date.Month, "00") & "/" & Format(dti.Value.Date.Day, "00") & "' and CONVERT(CHAR(10), regDate, 111) <= '" & dtf.Value.Date.Year & "/" & Format(dtf.Value.Date.Month, "00") & "/" & Format(dtf.Value.Date.Day, "00") & "' "

        'end wheres
        strquery &= " order by 'Fecha Registro', 'Hora Registro'"

        Try
            ' Unbinding first drops the previous result's columns before the new table is bound.
            dgvReporte.DataSource = Nothing
            ' Only the first table of the returned data set is shown; any error goes to the
            ' message box below and leaves the grid empty.
            dgvReporte.DataSource = mdlFunciones.pfExecQuerySelect(Me.strquery, Nothing).Tables(0)
            
            lblRegistros.Text = dgvReporte.RowCount
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub

    Private Sub chktodo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chktodo.CheckedChanged

    End Sub

    Private Sub chktodo_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chktodo.CheckStateChanged
        ' Unticking "all" enables the three criteria again. It clears correct and denied when
        ' correct or unknown was ticked, so the user starts from a clean choice.
        If chktodo.Checked = False Then
            chkCorrectos.Enabled = True
            chkdengdos.Enabled = True
            chkDesconocidos.Enabled = True
            If chkCorrectos.Checked Or chkDesconocidos.Checked Then
                chkCorrectos.Checked = False
                chkdengdos.Checked = False
            End If
        Else
            ' Ticking "all" clears and locks correct and denied. Unknown stays enabled, and the
            ' query logic ignores it while "all" is ticked.
            If chkCorrectos.Checked Or chkdengdos.Checked Then
                chkCorrectos.Checked = False
                chkdengdos.Checked = False
            End If
            chkCorrectos.Enabled = False
            chkdengdos.Enabled = False
        End If
    End Sub

    Private Sub cboFiltroColumna_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboFiltroColumna.SelectedIndexChanged
        txtBusqueda.Enabled = True
    End Sub
    Private Sub lfBusqueda(ByVal pbolNext As Boolean)
        ' Both a column and a search text are needed before any row is scanned.
        If cboFiltroColumna.SelectedIndex = -1 Then
            MsgBox("No indico en que columna quiere realizar la búsqueda.", MsgBoxStyle.Exclamation, Me.Text)
            cboFiltroColumna.Focus()
            Exit Sub
        End If

        If txtBusqueda.Text = "" Then
            MsgBox("No indico el parámetro que quiere buscar.", MsgBoxStyle.Exclamation, Me.Text)
            txtBusqueda.Focus()
            Exit Sub
        End If

        Dim lintI As Integer
        Dim lintInicio As Integer
        Dim lintFin As Integer
        Dim lstrColumnName As String

        ' Maps the combo position back through its item data to the grid column's name.
        lstrColumnName = dgvReporte.Columns(VB6.GetItemData(cboFiltroColumna, cboFiltroColumna.SelectedIndex)).Name

        ' A header cell tagged with the DateTime type name requires the search text to parse as a
        ' date.
        If dgvReporte.Columns(lstrColumnName).HeaderCell.Tag = "System.DateTime" Then
            If Not IsDate(txtBusqueda.Text) Then
                MsgBox("El parámetro indicado no es una fecha válida.", MsgBoxStyle.Exclamation, Me.Text)
                txtBusqueda.Focus()
                Exit Sub
            End If
        End If

        ' Forward search resumes one row after the last match stored in txtBusqueda.Tag, or at row
        ' 0 when no match is stored. It matches on substring, highlights the row, moves the
        ' current cell there and stores the new index.
        If pbolNext Then
            lintInicio = IIf(IsNumeric(txtBusqueda.Tag), Val(txtBusqueda.Tag) + 1, 0)
            lintFin = dgvReporte.RowCount - 1
            For lintI = lintInicio To lintFin
                If dgvReporte.Rows(lintI).Cells(lstrColumnName).Value.ToString.Contains(txtBusqueda.Text) Then
                    dgvReporte.Rows(lintI).DefaultCellStyle.BackColor = Color.GreenYellow
                    dgvReporte.CurrentCell = dgvReporte.Rows(lintI).Cells(lstrColumnName)
                    txtBusqueda.Tag = lintI
                    Exit Sub
                End If
            Next
        Else
            ' Backward search starts one row before the last match, or at the last row, and needs
            ' the cell to equal the text exactly.
            lintInicio = IIf(IsNumeric(txtBusqueda.Tag), Val(txtBusqueda.Tag) - 1, dgvReporte.RowCount - 1)
            lintFin = 0
            For lintI = lintInicio To lintFin Step -1
                If dgvReporte.Rows(lintI).Cells(lstrColumnName).Value = txtBusqueda.Text Then
                    dgvReporte.Rows(lintI).DefaultCellStyle.BackColor = Color.GreenYellow
                    dgvReporte.CurrentCell = dgvReporte.Rows(lintI).Cells(lstrColumnName)
                    txtBusqueda.Tag = lintI
                    Exit Sub
                End If
            Next
        End If

        ' Adds "más" when an earlier match is stored, so the user knows the scan went past
        ' previous hits.
        MsgBox("No se encontraron " & IIf(IsNumeric(txtBusqueda.Tag), "más ", "") & "coincidencias", MsgBoxStyle.Information, Me.Text)
    End Sub

    Private Sub lfExportarListado()
        ' Excel is started through late binding, and the result is left open for the user.
        Dim oExcel As Microsoft.Office.Interop.Excel.Application = CreateObject("Excel.Application")
        dgrdTemp.DataSource = Nothing
        dgrdTemp.Columns.Clear()
        ' The export reads a second grid bound to the same data source, so selecting rows for
        ' copying does not disturb the visible report.
        dgrdTemp.DataSource = dgvReporte.DataSource


        Dim oBooks As Microsoft.Office.Interop.Excel.Workbook
        Dim oSheet As Microsoft.Office.Interop.Excel.Worksheet
        Dim oRngATA As Microsoft.Office.Interop.Excel.Range

        Dim lintI As Integer
        Dim lintLimit As Integer
        Dim lintOffset As Integer
        Dim OBJcultura As System.Globalization.CultureInfo = System.Threading.Thread.CurrentThread.CurrentCulture

        '''''''''''''''''
        ' tratamiento de configuracion regional
        ' para exportar con correcto formato
        System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("en-US")
        System.Threading.Thread.CurrentThread.CurrentCulture = OBJcultura
        ' From here until the final restore, the thread runs under en-US, so Excel receives values
        ' formatted under that culture.
        System.Threading.Thread.CurrentThread.CurrentCulture = System.Globalization.CultureInfo.CreateSpecificCulture("en-US")
        '''''''''''''''''

        oExcel.Workbooks.Add()
        oSheet = oExcel.Worksheets.Add
        oRngATA = oSheet.Range("D:I")

        oRngATA.HorizontalAlignment = Microsoft.Office.Interop.Excel.Constants.xlCenter
        oRngATA.VerticalAlignment = Microsoft.Office.Interop.Excel.Constants.xlCenter

        ' Rows 1 to 4 hold the merged title and date range lines. Row 6 holds the 22 column
        ' headings A to V, and data starts at row 7.
        oSheet.Range("D1", "I2").Cells.Merge()

        oRngATA = oSheet.Range("D:E")

        oRngATA.HorizontalAlignment = Microsoft.Office.Interop.Excel.Constants.xlCenter
        oRngATA.VerticalAlignment = Microsoft.Office.Interop.Excel.Constants.xlCenter

        oSheet.Range("D3", "F4").Cells.Merge()
        oSheet.Cells(1, 4) = "Reporte de lectura de activos realizado el " & Format(Date.Now(), "dd/MM/yyyy")
        oSheet.Cells(3, 4) = "Reporte del : " & dti.Value.Date & " al " & dtf.Value.Date
        oSheet.Cells(6, 1) = "Descripcion"
        oSheet.Cells(6, 2) = "No. Tag"
        oSheet.Cells(6, 3) = "Marca"
        oSheet.Cells(6, 4) = "Modelo"
        oSheet.Cells(6, 5) = "Serie"
        oSheet.Cells(6, 6) = "Usuario Asignado"
        oSheet.Cells(6, 7) = "Area"
        oSheet.Cells(6, 8) = "Ubicacion"
        oSheet.Cells(6, 9) = "Tipo Equipo"
        oSheet.Cells(6, 10) = "Factura"
        oSheet.Cells(6, 11) = "No. Edificio"
        oSheet.Cells(6, 12) = "No. Piso"
        oSheet.Cells(6, 13) = "Fecha Adquisicion"
        oSheet.Cells(6, 14) = "Status"
        oSheet.Cells(6, 15) = "Fecha Registro"
        oSheet.Cells(6, 16) = "Hora Registro"
        oSheet.Cells(6, 17) = "IP"
        oSheet.Cells(6, 18) = "Ant"
        oSheet.Cells(6, 19) = "Ubicacion"
        oSheet.Cells(6, 20) = "Restringido"
        oSheet.Cells(6, 21) = "Estatus"
        oSheet.Cells(6, 22) = "Nombre Registrado"


        oSheet.Range("A1", "P6").Font.Size = 11
        oSheet.Range("A2", "G2").Font.Size = 12
        oSheet.Range("A1", "P6").Font.Bold = False
        oSheet.Range("D1", "D1").Font.Size = 15
        oSheet.Range("D1", "D1").Font.Underline = True
        oSheet.Range("A:P").HorizontalAlignment = Microsoft.Office.Interop.Excel.Constants.xlLeft

        oRngATA = oSheet.Range("D1:I2")
        oRngATA.HorizontalAlignment = Microsoft.Office.Interop.Excel.Constants.xlCenter
        oRngATA.VerticalAlignment = Microsoft.Office.Interop.Excel.Constants.xlCenter

        oSheet.Range("D1", "I2").Cells.Merge()
        oRngATA = oSheet.Range("D3:E4")

        oRngATA.HorizontalAlignment = Microsoft.Office.Interop.Excel.Constants.xlCenter
        oRngATA.VerticalAlignment = Microsoft.Office.Interop.Excel.Constants.xlCenter

        oSheet.Range("D3", "E4").Cells.Merge()
        oSheet.Columns(1).ColumnWidth = 45
        oSheet.Columns(2).ColumnWidth = 8
        oSheet.Columns(3).ColumnWidth = 8
        oSheet.Columns(4).ColumnWidth = 15
        oSheet.Columns(5).ColumnWidth = 30
        oSheet.Columns(6).ColumnWidth = 25
        oSheet.Columns(7).ColumnWidth = 8
        oSheet.Columns(8).ColumnWidth = 25
        oSheet.Columns(9).ColumnWidth = 8
        oSheet.Columns(10).ColumnWidth = 8
        oSheet.Columns(11).ColumnWidth = 8
        oSheet.Columns(12).ColumnWidth = 8
        oSheet.Columns(13).ColumnWidth = 25
        oSheet.Columns(14).ColumnWidth = 20
        oSheet.Columns(15).ColumnWidth = 25
        oSheet.Columns(16).ColumnWidth = 25
        oSheet.Columns(17).ColumnWidth = 20
        oSheet.Columns(18).ColumnWidth = 10
        oSheet.Columns(19).ColumnWidth = 25
        oSheet.Columns(20).ColumnWidth = 10
        oSheet.Columns(21).ColumnWidth = 10
        oSheet.Columns(22).ColumnWidth = 25
        ' Rows are written in batches of 500 to limit the size of each clipboard string and each
        ' range assignment.
        lintLimit = 500
        PGBPROGRESO.Visible = True
        PGBPROGRESO.Minimum = 0
        ' One progress step per batch. For example, 1203 rows gives 1203/500 + 1 ≈ 3.4, stored as
        ' 3, matching the three batches starting at rows 0, 500 and 1000.
        PGBPROGRESO.Maximum = (dgvReporte.Rows.Count / lintLimit) + 1
        PGBPROGRESO.Value = 0

        For lintI = 0 To dgrdTemp.Rows.Count - 1 Step lintLimit
            ' The last batch is cut to the rows left; at row 1000 of 1203, 1000 + 499 ≥ 1203, so
            ' only 203 rows are sent.
            If (lintI + lintLimit - 1) >= dgrdTemp.Rows.Count Then lintLimit = (dgrdTemp.Rows.Count - lintI)
            lfExportarFilas(dgrdTemp, oSheet, lintI, lintLimit, lintI)
            PGBPROGRESO.Value += 1
            ' Lets the form repaint the progress bar between batches.
            System.Windows.Forms.Application.DoEvents()
        Next

        oExcel.Visible = True
        PGBPROGRESO.Visible = False
        oSheet = Nothing
        oExcel = Nothing
        ' Returns the thread to the culture saved before export.
        System.Threading.Thread.CurrentThread.CurrentCulture = OBJcultura


    End Sub

    Private Sub lfExportarFilas(ByVal pgrdGrid As DataGridView, ByVal pxlSheet As Microsoft.Office.Interop.Excel.Worksheet, ByVal pintRowIndex As Integer, ByVal pintRowCount As Integer, ByVal pintxlRowIndex As Integer)
        Dim objRows() As String
        Dim objCells() As String

        Dim lintI As Integer
        Dim lintJ As Integer

        Dim arrNumbers(,) As String

        ' GetClipboardContent only returns selected cells, so the selection is reset to exactly
        ' this batch.
        pgrdGrid.ClearSelection()

        For lintI = pintRowIndex To (pintRowIndex + pintRowCount) - 1
            pgrdGrid.Rows(lintI).Selected = True
        Next

        ' The clipboard text has one line per row and tab-separated cells. Cell 0 of each line is
        ' skipped, and cells 1 to ColumnCount fill array columns 0 upward.
        objRows = Split(pgrdGrid.GetClipboardContent.GetText, vbCrLf)
        ' The array has one row per clipboard line and ColumnCount + 1 columns, so every copied
        ' cell fits.
        ReDim arrNumbers(UBound(objRows), pgrdGrid.ColumnCount)

        For lintI = 0 To UBound(objRows)
            objCells = Split(objRows(lintI), vbTab)
            For lintJ = 1 To pgrdGrid.ColumnCount
                arrNumbers(lintI, lintJ - 1) = objCells(lintJ)
            Next
        Next

        ' Grid row 0 lands on sheet row 7, below the headings. A batch starting at 500 with 500
        ' rows fills A507 to V1006, and the fixed V end assumes 22 report columns.
        pxlSheet.Range("A" & (pintxlRowIndex + 7), "V" & (pintxlRowIndex + pintRowCount + 6)).Value = arrNumbers
        objCells = Nothing
        objRows = Nothing
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim lintI As Integer

        ' Clears the stored match index, so the next forward search starts again at row 0, and
        ' removes all highlights.
        txtBusqueda.Tag = Nothing
        For lintI = 0 To dgvReporte.RowCount - 1
            dgvReporte.Rows(lintI).DefaultCellStyle.BackColor = Color.White
        Next
    End Sub

    Private Sub txtBusqueda_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBusqueda.KeyPress
        ' Enter (code 13) continues the forward search from the last match without clearing it.
        If Asc(e.KeyChar) = 13 Then
            lfBusqueda(True)
        End If
    End Sub

    Private Sub btnExportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExportar.Click
        lfExportarListado()
    End Sub

    Private Sub chkDesconocidos_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDesconocidos.CheckedChanged
        abiltarcheks()
    End Sub

    Private Sub chkdengdos_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkdengdos.CheckedChanged
        abiltarcheks()
    End Sub

    Private Sub chkCorrectos_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCorrectos.CheckedChanged
        abiltarcheks()
    End Sub
    Sub abiltarcheks()
        ' Ticking all three criteria turns into "all": the three are cleared and disabled, and
        ' chktodo is ticked. Each reset re-enters this method through CheckedChanged, but the
        ' condition is then false, so it stops.
        If chkCorrectos.Checked And chkDesconocidos.Checked And chkdengdos.Checked Then
            chkCorrectos.Checked = False
            chkdengdos.Checked = False
            chkDesconocidos.Enabled = False
            chkCorrectos.Enabled = False
            chkdengdos.Enabled = False
            chkDesconocidos.Checked = False
            chktodo.Checked = True
        End If
    End Sub
    Private Sub cmdBusquedaNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBusquedaNext.Click
        ' Clears highlights and the stored position first, so this button always finds the first
        ' matching row from the top.
        Button1_Click_1(Nothing, Nothing)

        Me.Cursor = Cursors.WaitCursor
        lfBusqueda(True)
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub cmdBusquedaPrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Button1_Click_1(Nothing, Nothing)

        Me.Cursor = Cursors.WaitCursor
        lfBusqueda(False)
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub frmRegistrooEx_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Both pickers default to today, so the first consult covers just the current day.
        dti.Value = Date.Now().Date
        dtf.Value = Date.Now().Date
    End Sub

    Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.Click

    End Sub

    Private Sub GroupBox1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox1.Enter

    End Sub
End Class
