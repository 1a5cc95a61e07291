' Lists audits from a chosen date range in a flex grid, filtered by audit type and state. The
' selected row can be opened read-only in the shared frmRecepcionDeResguardo instance, can have
' its observations edited in frmObservaciones, or can be exported to a new Excel workbook. Every
' action takes the audit id from column 0 of the grid's current row, so the grid layout set by
' plDimensionarGrid and the row numbering used by plCargarGrid must agree. The export runs in
' stages: lfFiltraAuditorias builds an ADO filter, lfCargarListaAuditorias puts the distinct ids
' into lstLista, and that list drives the workbook loop.
Option Strict Off
Option Explicit On
Friend Class frmauditorias
    Inherits System.Windows.Forms.Form

    Private Sub frmauditorias_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        plDimensionarGrid()

        cboEstado.Items.Clear()
        cboEstado.Items.Add("Todos" & Space(300) & "-1")
        cboEstado.Items.Add("Pendiente" & Space(300) & "0")
        cboEstado.Items.Add("Realizada en Movil" & Space(300) & "1")
        cboEstado.Items.Add("Pendiente por Aclarar" & Space(300) & "2")
        cboEstado.Items.Add("Solventada" & Space(300) & "3")
        cboEstado.Items.Add("Cancelada" & Space(300) & "4")
        cboEstado.SelectedItem = cboEstado.Items(0)

        cboTipo.Items.Clear()
        cboTipo.Items.Add("Todos" & Space(300) & "-1")
        ' The codes here are the audTipo values used in the grid filter and in the row colouring
        ' of plCargarGrid.
        cboTipo.Items.Add("Auditoria Programada" & Space(300) & "0")
        cboTipo.Items.Add("Recepcion" & Space(300) & "1")
        cboTipo.Items.Add("Entrega - Recepcion" & Space(300) & "2")
        cboTipo.SelectedItem = cboTipo.Items(0)

        ' CDate parses these literals with the current culture, so "31/12/2099" requires
        ' day-month-year order.
        dtInicio.MinDate = CDate("01/01/1999")
        dtInicio.MaxDate = Today
        ' The end date starts no earlier than today and the start date no later than today. The
        ' two ValueChanged handlers then keep start no later than end.
        dtFin.MinDate = Today
        dtFin.MaxDate = CDate("31/12/2099")

        dtInicio.Value = Today
        dtFin.Value = Today


    End Sub

    Public Sub plCargarGrid()

        Dim lrecAud As ADODB.Recordset
        Dim lclsAuds As New prjNegocios.cAuditoria
        Dim lintCont As Integer
        Dim lintIni As Integer
        Dim lstrTemp As String
        Dim lclrColor As Color

        ' Removes every data row and keeps only the header row before reloading.
        grdGrid.Rows = 1

        ' Each picker value is turned into text, given a 00:00 time and converted back, so both
        ' bounds are passed as midnight of the chosen days.
        lrecAud = lclsAuds.pcfBuscarXFechasRS(CDate(CStr(dtInicio.Value) & " 00:00"), CDate(CStr(dtFin.Value) & " 00:00"))
        ' If there is no recordset, the grid stays with just its header.
        If lrecAud Is Nothing Then
            Exit Sub
        End If

        lstrTemp = ""
        If Val(Microsoft.VisualBasic.Right(cboTipo.SelectedItem, 5)) <> -1 Then
            lstrTemp = " (audTipo = " & Val(Microsoft.VisualBasic.Right(cboTipo.SelectedItem, 5)) & ")"
        End If
        If Val(Microsoft.VisualBasic.Right(cboEstado.SelectedItem, 5)) <> -1 Then
            If lstrTemp <> "" Then lstrTemp = lstrTemp & " AND"
            lstrTemp = lstrTemp & " (audEstado = " & Val(Microsoft.VisualBasic.Right(cboEstado.SelectedItem, 5)) & ")"
        End If
        lrecAud.Filter = lstrTemp

        ' Row 0 is the header, so records are written from row 1. Because the grid grows by one
        ' row per record, lintCont always equals Rows - 1.
        lintCont = 1
        Do While Not lrecAud.EOF

            grdGrid.Rows = grdGrid.Rows + 1
            ' Column positions follow the headers in plDimensionarGrid. The id columns 1, 3 and 5
            ' are zero-width but are still filled.
            grdGrid.set_TextMatrix(lintCont, 0, Val(pfCampo(lrecAud, "audIdAuditoria")))
            grdGrid.set_TextMatrix(lintCont, 1, Val(pfCampo(lrecAud, "areIdArea")))
            grdGrid.set_TextMatrix(lintCont, 2, pfCampo(lrecAud, "areDesc"))
            grdGrid.set_TextMatrix(lintCont, 3, Val(pfCampo(lrecAud, "depIdDepto")))
            grdGrid.set_TextMatrix(lintCont, 4, pfCampo(lrecAud, "depDescDepto"))
            grdGrid.set_TextMatrix(lintCont, 5, Val(pfCampo(lrecAud, "funIdFuncionario")))
            grdGrid.set_TextMatrix(lintCont, 6, pfCampo(lrecAud, "funNombre") & " " & pfCampo(lrecAud, "funApePat") & " " & pfCampo(lrecAud, "funApeMat"))
            grdGrid.set_TextMatrix(lintCont, 7, pfCampo(lrecAud, "resDescripcion"))
            ' The raw number is written first and then replaced by a label for codes 0 to 4. Any
            ' other value stays as a number.
            grdGrid.set_TextMatrix(lintCont, 8, Val(pfCampo(lrecAud, "resEstado")))

            Select Case Val(pfCampo(lrecAud, "resEstado"))
                Case 0
                    grdGrid.set_TextMatrix(lintCont, 8, "Activo")
                Case 1
                    grdGrid.set_TextMatrix(lintCont, 8, "Por Recibir Cancelado")
                Case 2
                    grdGrid.set_TextMatrix(lintCont, 8, "Recibido")
                Case 3
                    grdGrid.set_TextMatrix(lintCont, 8, "Cancelado")
                Case 4
                    grdGrid.set_TextMatrix(lintCont, 8, "Por Recibir")
            End Select

            grdGrid.set_TextMatrix(lintCont, 9, pfCampo(lrecAud, "audFechaProg"))
            grdGrid.set_TextMatrix(lintCont, 10, pfCampo(lrecAud, "audFechaAud"))

            ' Same numeric-then-label pattern for the audit state, using the labels of the state
            ' combo.
            grdGrid.set_TextMatrix(lintCont, 11, Val(pfCampo(lrecAud, "audEstado")))

            Select Case Val(pfCampo(lrecAud, "audEstado"))
                Case 0
                    grdGrid.set_TextMatrix(lintCont, 11, "Pendiente")
                Case 1
                    grdGrid.set_TextMatrix(lintCont, 11, "Realizada en Movil")
                Case 2
                    grdGrid.set_TextMatrix(lintCont, 11, "Pendiente por Aclarar")
                Case 3
                    grdGrid.set_TextMatrix(lintCont, 11, "Solventada")
                Case 4
                    grdGrid.set_TextMatrix(lintCont, 11, "Cancelada")
            End Select

            ' Type 0 rows keep the grid's default colour, type 1 is red, type 2 is blue, and any
            ' other positive type is black.
            If Val(pfCampo(lrecAud, "audTipo")) > 0 Then

                ' CellForeColor acts only on the current cell, so Row and Col are moved to each
                ' cell in turn. Afterwards the current row is the last coloured record, and the
                ' toolbar actions read that row unless the user picks another.
                grdGrid.Row = lintCont
                lclrColor = Color.Black
                If Val(pfCampo(lrecAud, "audTipo")) = 1 Then lclrColor = Color.Red
                If Val(pfCampo(lrecAud, "audTipo")) = 2 Then lclrColor = Color.Blue
                For lintIni = 0 To grdGrid.Cols - 1
                    grdGrid.Col = lintIni
                    grdGrid.CellForeColor = lclrColor
                Next
            End If

            lintCont = lintCont + 1
            lrecAud.MoveNext()
        Loop

    End Sub

    ''' <summary>
    ''' Sets up 12 columns and the header texts. Rows is 2 while the headers are written and is then
    ''' cut to 1, leaving only the header row. Zero widths hide the id columns 1, 3 and 5 and the
    ''' Fecha Registro column 10.
    ''' </summary>
    Public Sub plDimensionarGrid()


        grdGrid.Cols = 12
        grdGrid.Rows = 2
        grdGrid.FixedCols = 0

        grdGrid.set_TextMatrix(0, 0, "Num.")
        grdGrid.set_TextMatrix(0, 1, "Id Area")
        grdGrid.set_TextMatrix(0, 2, "Area")
        grdGrid.set_TextMatrix(0, 3, "Id Departamento")
        grdGrid.set_TextMatrix(0, 4, "Departamento")
        grdGrid.set_TextMatrix(0, 5, "Id Funcionario")
        grdGrid.set_TextMatrix(0, 6, "Funcionario")
        grdGrid.set_TextMatrix(0, 7, "Resguardo")
        grdGrid.set_TextMatrix(0, 8, "Edo Resguardo")
        grdGrid.set_TextMatrix(0, 9, "Fecha Creacion")
        grdGrid.set_TextMatrix(0, 10, "Fecha Registro")
        grdGrid.set_TextMatrix(0, 11, "Estado")

        grdGrid.Rows = 1

        grdGrid.set_ColWidth(0, 480)
        grdGrid.set_ColWidth(1, 0)
        grdGrid.set_ColWidth(2, 1500)
        grdGrid.set_ColWidth(3, 0)
        grdGrid.set_ColWidth(4, 1400)
        grdGrid.set_ColWidth(5, 0)
        grdGrid.set_ColWidth(6, 2800)
        grdGrid.set_ColWidth(7, 1254)
        grdGrid.set_ColWidth(8, 1200)
        grdGrid.set_ColWidth(9, 2000)
        grdGrid.set_ColWidth(10, 0)
        grdGrid.set_ColWidth(11, 1250)

        grdGrid.set_ColAlignment(9, MSFlexGridLib.AlignmentSettings.flexAlignLeftCenter)
        grdGrid.set_ColAlignment(10, MSFlexGridLib.AlignmentSettings.flexAlignLeftCenter)

    End Sub

    Private Sub tsbSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub

    Private Sub cmdBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscar.Click
        plCargarGrid()
    End Sub

    ''' <summary>
    ''' Keeps the end date from being earlier than the start date.
    ''' </summary>
    Private Sub dtInicio_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtInicio.ValueChanged
        dtFin.MinDate = dtInicio.Value
    End Sub

    ''' <summary>
    ''' Keeps the start date from being later than the end date.
    ''' </summary>
    Private Sub dtFin_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtFin.ValueChanged
        dtInicio.MaxDate = dtFin.Value
    End Sub

    Private Sub grdGrid_DblClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grdGrid.DblClick
        ' A double-click opens the selected audit just as the Abrir button does.
        tsbAbrir_Click(sender, e)
    End Sub

    Private Sub tsbObservacion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbObservacion.Click
        Dim fFrmObserv As New frmObservaciones
        Dim lclsAud As New prjNegocios.cAuditoria

        ' A grid with only its header row has no audit to open.
        If grdGrid.Rows = 1 Then
            Exit Sub
        End If

        ' Loads the audit whose id is in column 0 of the current row, so its observation text and
        ' observation id can be handed to the dialog.
        lclsAud.Id = Val(grdGrid.get_TextMatrix(grdGrid.Row, 0))
        lclsAud.pcfBuscar()

        ' Tag tells the dialog which form opened it, and lbId.Tag carries the id of the
        ' observation record.
        fFrmObserv.Tag = "frmAuditorias"
        fFrmObserv.lbId.Text = Val(grdGrid.get_TextMatrix(grdGrid.Row, 0))
        fFrmObserv.lbId.Tag = lclsAud.IdObser
        fFrmObserv.Text = "Observaciones - Auditoria No. " & grdGrid.get_TextMatrix(grdGrid.Row, 0)
        fFrmObserv.txtObservaciones.Text = lclsAud.Observacion

        fFrmObserv.ShowDialog()
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here
        ' explicitly.
        fFrmObserv.Dispose()

    End Sub

    Private Sub tsbAbrir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbAbrir.Click

        If grdGrid.Rows = 1 Then
            Exit Sub
        End If

        ' Val turns the id text from column 0 into the number plCargarAuditoria expects.
        plCargarAuditoria(Val(grdGrid.get_TextMatrix(grdGrid.Row, 0)))

    End Sub

    ''' <summary>
    ''' Loads one audit, its official and its detail lines into the shared frmRecepcionDeResguardo
    ''' instance, and shows it modally at a fixed screen position. That instance is reused between
    ''' calls, which is why the receiver controls are hidden first and shown again only when needed.
    ''' </summary>
    Public Sub plCargarAuditoria(ByVal plngId As Long)

        Dim lclsAud As New prjNegocios.cAuditoria
        Dim lclsAudDet As prjNegocios.cAuditoriaDetalle
        Dim lclsFun As New prjNegocios.cFuncionarios
        Dim lclsFunRec As prjNegocios.cFuncionarios
        Dim lrecDetalle As ADODB.Recordset
        Dim lintCont As Integer
        Dim lpntForma As Point

        lclsAud.Id = plngId
        lclsAud.pcfBuscar()

        frmRecepcionDeResguardo.lblId.Text = plngId
        frmRecepcionDeResguardo.lblObservacion.Text = lclsAud.Observacion
        frmRecepcionDeResguardo.lblObservacion.Tag = lclsAud.IdObser
        frmRecepcionDeResguardo.lblFechaAud.Text = lclsAud.FechaAud
        frmRecepcionDeResguardo.lblRecibe.Tag = lclsAud.IdFunRecibe
        frmRecepcionDeResguardo.lblFechaProg.Text = lclsAud.FechaProg
        frmRecepcionDeResguardo.lblIdFunSolventa.Tag = lclsAud.IdFunSolventa
        frmRecepcionDeResguardo.lblDeSistema.Text = lclsAud.DeSistema
        frmRecepcionDeResguardo.lblRecurrente.Text = lclsAud.Recurrente
        frmRecepcionDeResguardo.lblRealizadaMovil.Text = lclsAud.RealizadaMovil
        ' The receiver caption, label and combo start hidden. Only a type 2 audit shows the label
        ' and caption again, and the combo stays hidden in every case.
        frmRecepcionDeResguardo.Label1.Visible = False
        frmRecepcionDeResguardo.lblRecibe.Visible = False
        frmRecepcionDeResguardo.cboFunRecibe.Visible = False

        lclsFun.Id = lclsAud.IdFun
        lclsFun.pcfBuscar()
        frmRecepcionDeResguardo.lblFuncionario.Tag = lclsFun.Id
        frmRecepcionDeResguardo.lblFuncionario.Text = lclsFun.NombreFull

        ' Only a type 2 audit has a receiving official, who is looked up by IdFunRecibe for the
        ' display name.
        If lclsAud.Tipo = 2 Then
            lclsFunRec = New prjNegocios.cFuncionarios
            lclsFunRec.Id = lclsAud.IdFunRecibe
            lclsFunRec.pcfBuscar()
            frmRecepcionDeResguardo.lblRecibe.Text = lclsFunRec.NombreFull
            frmRecepcionDeResguardo.lblRecibe.Tag = lclsAud.IdFunRecibe
            frmRecepcionDeResguardo.Label1.Visible = True
            frmRecepcionDeResguardo.lblRecibe.Visible = True
        End If

        ' The numeric type goes in Tag and its description becomes both the label text and the
        ' window title.
        frmRecepcionDeResguardo.lblTipo.Tag = lclsAud.Tipo
        If lclsAud.Tipo = 0 Then
            frmRecepcionDeResguardo.lblTipo.Text = "Auditoria Programada"
        ElseIf lclsAud.Tipo = 1 Then
            frmRecepcionDeResguardo.lblTipo.Text = "Recepcion de Resguardo"
        ElseIf lclsAud.Tipo = 2 Then
            frmRecepcionDeResguardo.lblTipo.Text = "Entrega - Recepcion"
        End If
        frmRecepcionDeResguardo.Text = frmRecepcionDeResguardo.lblTipo.Text

        ' lblEstado holds the numeric state and lblEstadoAuditoria holds its description.
        frmRecepcionDeResguardo.lblEstado.Text = lclsAud.Estado

        Select Case lclsAud.Estado
            Case 4
                frmRecepcionDeResguardo.lblEstadoAuditoria.Text = "Cancelada"
            Case 0
                frmRecepcionDeResguardo.lblEstadoAuditoria.Text = "Pendiente"
            Case 2
                frmRecepcionDeResguardo.lblEstadoAuditoria.Text = "Pendiente Por Aclarar"
            Case 1
                frmRecepcionDeResguardo.lblEstadoAuditoria.Text = "Realizada En Movil"
            Case 3
                frmRecepcionDeResguardo.lblEstadoAuditoria.Text = "Solventada"
        End Select

        ' Editing is turned off and the detail grid is set up before the loop below appends rows
        ' to it.
        frmRecepcionDeResguardo.plHabilitarEdicion(False)
        frmRecepcionDeResguardo.plDimensionarGrid()

        lclsAudDet = New prjNegocios.cAuditoriaDetalle
        lclsAudDet.IdAuditoria = lclsAud.Id

        lrecDetalle = lclsAudDet.pcfBuscarRS(0)
        If Not lrecDetalle Is Nothing Then
            Do While Not lrecDetalle.EOF


                frmRecepcionDeResguardo.plAgregarItemDetalle( _
                        Val(pfCampo(lrecDetalle, "dtanIdCategoria")), _
                        pfCampo(lrecDetalle, "dtanCategoria"), _
                        Val(pfCampo(lrecDetalle, "dtanIdBien")), _
                        pfCampo(lrecDetalle, "dtanDescripcion"), _
                        Val(pfCampo(lrecDetalle, "dtanIdMarca")), _
                        pfCampo(lrecDetalle, "dtanMarca"), _
                        pfCampo(lrecDetalle, "dtanModelo"), _
                        pfCampo(lrecDetalle, "dtanClaveRFID"), _
                        Val(pfCampo(lrecDetalle, "dtanIdEstadoEntrega")), _
                        pfCampo(lrecDetalle, "dtanEstadoEntrega"), _
                        Val(pfCampo(lrecDetalle, "dtanIdEstadoActual")), _
                        pfCampo(lrecDetalle, "dtanEstadoActual"), _
                        Val(pfCampo(lrecDetalle, "dtanIdDetalleResguardo")))

                ' plAgregarItemDetalle has just appended a row, so Rows - 1 is that row. Columns
                ' 12, 13, 15 and 16 are filled here, outside that call.
                frmRecepcionDeResguardo.grdGrid.set_TextMatrix(frmRecepcionDeResguardo.grdGrid.Rows - 1, 12, pfCampo(lrecDetalle, "dtanIdEstado"))
                frmRecepcionDeResguardo.grdGrid.set_TextMatrix(frmRecepcionDeResguardo.grdGrid.Rows - 1, 13, pfCampo(lrecDetalle, "dtanEstado"))

                frmRecepcionDeResguardo.grdGrid.set_TextMatrix(frmRecepcionDeResguardo.grdGrid.Rows - 1, 15, Chr(254))

                frmRecepcionDeResguardo.grdGrid.set_TextMatrix(frmRecepcionDeResguardo.grdGrid.Rows - 1, 16, pfCampo(lrecDetalle, "dtanSolucion"))

                With frmRecepcionDeResguardo
                    ' A stored colour of 0 means black. Any other value is read as a packed ARGB
                    ' integer by Color.FromArgb.
                    If Val(pfCampo(lrecDetalle, "dtanColor")) = 0 Then
                        .plColorearItem(.grdGrid.Rows - 1, Color.Black)
                    Else
                        .plColorearItem(.grdGrid.Rows - 1, Color.FromArgb(pfCampo(lrecDetalle, "dtanColor")))
                    End If
                End With

                lrecDetalle.MoveNext()
            Loop
        End If

        ' Location takes effect only because StartPosition is set to Manual before the form is
        ' shown.
        lpntForma.X = 130
        lpntForma.Y = 50

        frmRecepcionDeResguardo.Location = lpntForma
        frmRecepcionDeResguardo.StartPosition = System.Windows.Forms.FormStartPosition.Manual

        ' ShowDialog blocks until the window closes, so Focus runs only after the user leaves it.
        frmRecepcionDeResguardo.ShowDialog()
        frmRecepcionDeResguardo.Focus()

    End Sub

    Private Sub tsbImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbImprimir.Click
        ' Exports with pbolChecked False, so only the audit in the grid's current row is written.
        plExportarAExcel(False)
    End Sub

    ''' <summary>
    ''' Writes each chosen audit to a new Excel sheet as a block of rows: a header row, a data row,
    ''' a second header row, a second data row, then the item header, one row per detail line, and a
    ''' thin dark-red separator. lintIni always points at the data row of the next block.
    ''' </summary>
    Public Sub plExportarAExcel(ByVal pbolChecked As Boolean)

        Dim lclsAud As prjNegocios.cAuditoria
        Dim lclsAudDet As prjNegocios.cAuditoriaDetalle
        Dim lintCont As Long
        Dim lintIni As Long
        Dim lrecAud As ADODB.Recordset
        Dim lrecDet As ADODB.Recordset
        Dim lexeApp As Microsoft.Office.Interop.Excel.Application
        Dim lwbkReporte As Microsoft.Office.Interop.Excel.Workbook
        Dim lwksReporte As Microsoft.Office.Interop.Excel.Worksheet

        If grdGrid.Rows = 0 Then
            Exit Sub
        End If

        Dim lstrAuds As String

        lclsAud = New prjNegocios.cAuditoria
        lclsAudDet = New prjNegocios.cAuditoriaDetalle

        If grdGrid.Rows = 0 Then
            Exit Sub
        End If

        ' Returns "audIdAuditoria = id" for the current row, or an empty string when the header
        ' row is current; an empty string ends the export.
        lstrAuds = lfFiltraAuditorias(pbolChecked)
        If lstrAuds = "" Then
            Exit Sub
        End If

        ' Loads audits through pcfBuscarRS(0), narrows them with the id filter, and copies the
        ' distinct ids into lstLista, which drives the block loop below.
        lrecAud = lclsAud.pcfBuscarRS(0)
        If lrecAud Is Nothing Then
            Exit Sub
        End If

        lrecAud.Filter = lstrAuds
        lfCargarListaAuditorias(lrecAud)

        ' Starts a new Excel instance through COM interop and writes into the active sheet of a
        ' fresh workbook.
        lexeApp = New Microsoft.Office.Interop.Excel.Application()
        lwbkReporte = lexeApp.Workbooks.Add

        lwksReporte = lwbkReporte.ActiveSheet


        lwksReporte.Cells(1, 1).Value = "Detalle de Auditorias - " & Format(Today, "dd/MMM/yyyy") & ""

        lwksReporte.Range("A1", "A2").Font.Bold = True
        lwksReporte.Range("A1", "A2").Font.Size = 16

        lwksReporte.Columns(1).ColumnWidth = 4
        lwksReporte.Columns(2).ColumnWidth = 33.29
        lwksReporte.Columns(3).ColumnWidth = 28.43
        lwksReporte.Columns(4).ColumnWidth = 18
        lwksReporte.Columns(5).ColumnWidth = 15
        lwksReporte.Columns(6).ColumnWidth = 15
        lwksReporte.Columns(7).ColumnWidth = 15
        lwksReporte.Columns(8).ColumnWidth = 17
        lwksReporte.Columns(9).ColumnWidth = 17
        lwksReporte.Columns(10).ColumnWidth = 19
        lwksReporte.Columns(11).ColumnWidth = 16
        lwksReporte.Columns(12).ColumnWidth = 10

        ' The first block has its data on row 6, its header on row 5 and a thin dark-red bar on
        ' row 4. For a block starting at 6 with two items, rows 5 to 8 hold the audit, row 10
        ' holds the item header, rows 11 and 12 hold the items, row 13 is the closing bar, and
        ' lintIni becomes 15. The closing bar at 13 then sits at lintIni - 2 and serves as the top
        ' bar of the next block.
        lintIni = 6
        lwksReporte.Rows(lintIni - 2).RowHeight = 4
        lwksReporte.Rows(lintIni - 2).EntireRow.Interior.Color = RGB(149, 55, 53)

        For lintCont = 0 To lstLista.Items.Count - 1

            ' Re-filtering by a single id replaces the earlier filter and moves the cursor to the
            ' first match. EOF means that id is not in the recordset.
            lrecAud.Filter = "audIdAuditoria = " & Val(lstLista.Items(lintCont))

            If lrecAud.EOF Then
            Else

                lclsAudDet = New prjNegocios.cAuditoriaDetalle
                lclsAudDet.IdAuditoria = Val(lstLista.Items(lintCont))
                lrecDet = lclsAudDet.pcfBuscarRS(0)
                ' A missing detail recordset skips the block but still moves lintIni on by 2 at
                ' sigues.
                If lrecDet Is Nothing Then
                    GoTo sigues
                End If

                lwksReporte.Cells(lintIni - 1, 1).value = "Num."
                lwksReporte.Cells(lintIni - 1, 2).value = "Area"
                lwksReporte.Cells(lintIni - 1, 3).value = "Departamento"
                lwksReporte.Cells(lintIni - 1, 4).value = "Funcionario"
                lwksReporte.Cells(lintIni + 1, 2).value = "Resguardo"
                lwksReporte.Cells(lintIni + 1, 3).value = "Edo Resguardo"
                lwksReporte.Cells(lintIni + 1, 4).value = "Fecha Creacion"
                lwksReporte.Cells(lintIni + 1, 5).value = "Fecha Registro"
                lwksReporte.Cells(lintIni + 1, 6).value = "Estado"
                lwksReporte.Cells(lintIni + 1, 7).value = "Tipo de Auditoria"

                ' Bold and the light-blue fill cover both header rows from column A to M, wider
                ' than the seven header cells used.
                lwksReporte.Range("A" & (lintIni - 1), "M" & (lintIni - 1)).Font.Bold = True
                lwksReporte.Rows(lintIni - 1).EntireRow.Interior.Color = RGB(184, 204, 228)

                lwksReporte.Range("A" & (lintIni + 1), "M" & (lintIni + 1)).Font.Bold = True
                lwksReporte.Rows(lintIni + 1).EntireRow.Interior.Color = RGB(184, 204, 228)

                lwksReporte.Cells(lintIni, 1).value = Val(pfCampo(lrecAud, "audIdAuditoria"))
                lwksReporte.Cells(lintIni, 2).value = pfCampo(lrecAud, "areDesc")
                lwksReporte.Cells(lintIni, 3).value = pfCampo(lrecAud, "depDescDepto")
                lwksReporte.Cells(lintIni, 4).value = pfCampo(lrecAud, "funNombre") & " " & pfCampo(lrecAud, "funApePat") & " " & pfCampo(lrecAud, "funApeMat")

                lwksReporte.Cells(lintIni + 2, 2).value = pfCampo(lrecAud, "resDescripcion")
                ' Same numeric-then-label pattern as the grid. A code outside 0 to 4 stays as a
                ' number.
                lwksReporte.Cells(lintIni + 2, 3).value = Val(pfCampo(lrecAud, "resEstado"))
                Select Case Val(pfCampo(lrecAud, "resEstado"))
                    Case 0
                        lwksReporte.Cells(lintIni + 2, 3).value = "Activo"
                    Case 1
                        lwksReporte.Cells(lintIni + 2, 3).value = "Por Recibir Cancelado"
                    Case 2
                        lwksReporte.Cells(lintIni + 2, 3).value = "Recibido"
                    Case 3
                        lwksReporte.Cells(lintIni + 2, 3).value = "Cancelado"
                    Case 4
                        lwksReporte.Cells(lintIni + 2, 3).value = "Por Recibir"
                End Select
                lwksReporte.Cells(lintIni + 2, 4).value = pfCampo(lrecAud, "audFechaProg")
                lwksReporte.Cells(lintIni + 2, 5).value = pfCampo(lrecAud, "audFechaAud")
                lwksReporte.Cells(lintIni + 2, 6).value = Val(pfCampo(lrecAud, "audEstado"))
                Select Case Val(pfCampo(lrecAud, "audEstado"))
                    Case 0
                        lwksReporte.Cells(lintIni + 2, 6).value = "Pendiente"
                    Case 1
                        lwksReporte.Cells(lintIni + 2, 6).value = "Realizada en Movil"
                    Case 2
                        lwksReporte.Cells(lintIni + 2, 6).value = "Pendiente por Aclarar"
                    Case 3
                        lwksReporte.Cells(lintIni + 2, 6).value = "Solventada"
                    Case 4
                        lwksReporte.Cells(lintIni + 2, 6).value = "Cancelada"
                End Select
                ' The type defaults to the type 0 label and is overwritten for types 1 and 2, so
                ' any other value also shows as a programmed audit.
                lwksReporte.Cells(lintIni + 2, 7).value = "Auditoria Programada"
                If Val(pfCampo(lrecAud, "audTipo")) = 1 Then
                    lwksReporte.Cells(lintIni + 2, 7).value = "Recepcion de Resguardo"
                End If
                If Val(pfCampo(lrecAud, "audTipo")) = 2 Then
                    lwksReporte.Cells(lintIni + 2, 7).value = "Entrega - Recepcion"
                End If


                ' Leaves one empty row after the second data row before the item header.
                lintIni = lintIni + 4

                lwksReporte.Cells(lintIni, 2).value = "Bien"
                lwksReporte.Cells(lintIni, 3).value = "Categoria"
                lwksReporte.Cells(lintIni, 4).value = "Marca"
                lwksReporte.Cells(lintIni, 5).value = "Modelo"
                lwksReporte.Cells(lintIni, 6).value = "Clave RFID"
                lwksReporte.Cells(lintIni, 7).value = "Estado Entrega"
                lwksReporte.Cells(lintIni, 8).value = "Estado"
                lwksReporte.Cells(lintIni, 9).value = "Solucion"

                lwksReporte.Range("B" & (lintIni), "M" & (lintIni)).Font.Bold = True
                lwksReporte.Rows(lintIni).EntireRow.Interior.Color = RGB(219, 229, 241)


                lintIni = lintIni + 1
                Do While Not lrecDet.EOF

                    lwksReporte.Cells(lintIni, 2).value = pfCampo(lrecDet, "dtanDescripcion")
                    lwksReporte.Cells(lintIni, 3).value = pfCampo(lrecDet, "dtanCategoria")
                    lwksReporte.Cells(lintIni, 4).value = pfCampo(lrecDet, "dtanMarca")
                    lwksReporte.Cells(lintIni, 5).value = pfCampo(lrecDet, "dtanModelo")
                    lwksReporte.Cells(lintIni, 6).value = pfCampo(lrecDet, "dtanClaveRFID")
                    lwksReporte.Cells(lintIni, 7).value = pfCampo(lrecDet, "dtanEstadoEntrega")
                    lwksReporte.Cells(lintIni, 8).value = pfCampo(lrecDet, "dtanEstado")

                    ' Maps each solution code to readable text. An unknown or empty code shows "No
                    ' Aplica".
                    Select Case pfCampo(lrecDet, "dtanSolucion")
                        Case "NA"
                            lwksReporte.Cells(lintIni, 9).value = "No Aplica"
                        Case "CE"
                            lwksReporte.Cells(lintIni, 9).value = "Registro Con Cambio de Estado"
                        Case "GAC"
                            lwksReporte.Cells(lintIni, 9).value = "Generacion de Actas"
                        Case "AGEX"
                            lwksReporte.Cells(lintIni, 9).value = "Bien Extra Agregado"
                        Case "GAA"
                            lwksReporte.Cells(lintIni, 9).value = "Generacion de Auditoria Programada"
                        Case "INAC"
                            lwksReporte.Cells(lintIni, 9).value = "Generacion de Acta e Inactivacion del Bien"
                        Case "DEV"
                            lwksReporte.Cells(lintIni, 9).value = "Devuelto"
                        Case Else
                            lwksReporte.Cells(lintIni, 9).value = "No Aplica"
                    End Select

                    lintIni = lintIni + 1
                    lrecDet.MoveNext()
                Loop

                ' The thin dark-red row at the current lintIni closes the block, and the + 2 at
                ' sigues places the next block's header just below it.
                lwksReporte.Rows(lintIni).RowHeight = 4
                lwksReporte.Rows(lintIni).EntireRow.Interior.Color = RGB(149, 55, 53)
            End If

sigues:
            lintIni = lintIni + 2
        Next

        ' Excel is made visible only after all blocks are written. The workbook is left unsaved
        ' for the user.
        lexeApp.Visible = True

    End Sub
    
    
    ''' <summary>
    ''' Builds the ADO filter used by plExportarAExcel. It returns an empty string when the header
    ''' row (row 0) is current, and otherwise returns a filter on the current row's id. The function
    ''' result is set to "" first, so the jump to sigues returns an empty string.
    ''' </summary>
    Private Function lfFiltraAuditorias(ByVal pbolChecked As Boolean) As String

        Dim lstrFiltro As String

        lstrFiltro = ""
        lfFiltraAuditorias = ""

        If pbolChecked Then
            GoTo todos
        End If

        If grdGrid.Row = 0 Then
            GoTo sigues
        End If

        lstrFiltro = " audIdAuditoria = " & Val(grdGrid.get_TextMatrix(grdGrid.Row, 0))


todos:
        lfFiltraAuditorias = lstrFiltro

sigues:

    End Function

    ''' <summary>
    ''' Reads the recordset to EOF and adds each audit id to lstLista only once. Every new id is
    ''' compared with the whole list, so a repeated id is skipped through siguiente. The recordset
    ''' is left at EOF, and the caller's next Filter assignment moves it back to the first matching
    ''' record.
    ''' </summary>
    Private Sub lfCargarListaAuditorias(ByVal pRS As ADODB.Recordset)

        Dim lintIni As Long

        lstLista.Items.Clear()

        Do While Not pRS.EOF

            For lintIni = 0 To lstLista.Items.Count - 1
                If Val(lstLista.Items(lintIni).ToString) = Val(pfCampo(pRS, "audIdAuditoria")) Then
                    GoTo siguiente
                End If
            Next

            lstLista.Items.Add(pfCampo(pRS, "audIdAuditoria"))
siguiente:
            pRS.MoveNext()
        Loop

    End Sub
End Class
