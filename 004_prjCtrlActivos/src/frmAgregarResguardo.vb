' Lets the user pick a category, search its bienes into grdBusqueda, copy chosen rows into
' grdAsignados, and save them as one resguardo header plus one detail record per row through the
' prjNegocios classes. lblModificado.Text selects the mode: 0 creates a new resguardo, and any
' other value edits the one whose id plCargarDetalle stored in lblResguardo.Tag. The category
' combo, the search button, Enter in txtBuscar and the availability checkbox all lead to
' plBusquedaBienes, which filters a recordset and passes it to plCargarGrid_RS. grdAsignados holds
' two category columns followed by the search columns shifted by two, and cmdAgregar_Click,
' plCargarDetalle and plGuardarResguardo all read ids from it by column index.
Imports System.Math
Imports prjNegocios

Friend Class frmAgregarResguardo
	Inherits System.Windows.Forms.Form
	
    ''' <summary>
    ''' In new mode (lblModificado 0) the grids are laid out fresh and the date and time are set to
    ''' now. In edit mode the grids are not reset, so rows already placed in grdAsignados stay. The
    ''' category combo is filled in both modes.
    ''' </summary>
    Private Sub frmAgregarResguardo_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        If Val(lblModificado.Text) = 0 Then
            plDimensionarGrids()
            dtFecha.Value = Today
            ' Joins today's date and TimeString into a string that converts implicitly to a Date;
            ' tmrHora_Tick repeats this so the shown time keeps running.
            dtHora.Value = (Today & " " & TimeString)
        End If
        pfCargarComboCat(cboCategoria, eCatalogo.eiCategoriaBien, "")

    End Sub
	
	''' <summary>
	''' Sets headers and widths for both grids. A width of 0 hides a column, such as an id column,
	''' that is only read back by index.
	''' </summary>
	Public Sub plDimensionarGrids()
        With grdBusqueda
            ' Sixteen columns whose order must match the fields written by plCargarGrid_RS and the
            ' copy in cmdAgregar_Click.
            .Cols = 16
            .Rows = 1
            .FixedCols = 0

            .TextMatrix(0, 0) = "Id Bien"
            .TextMatrix(0, 1) = "Descripcion"
            .TextMatrix(0, 2) = "Id Marca"
            .TextMatrix(0, 3) = "Marca"
            .TextMatrix(0, 4) = "Modelo"
            .TextMatrix(0, 5) = "Num. Serie"
            .TextMatrix(0, 6) = "Id Estado"
            .TextMatrix(0, 7) = "Estado"
            .TextMatrix(0, 8) = "Disponible"
            .TextMatrix(0, 9) = "Color"
            .TextMatrix(0, 10) = "Material"
            .TextMatrix(0, 11) = "Clave RFID"
            .TextMatrix(0, 12) = "Cod. Barras 1"
            .TextMatrix(0, 13) = "Cod. Barras 2"
            .TextMatrix(0, 14) = "Id Obser"
            .TextMatrix(0, 15) = "Observaciones"

            .Rows = 1
            .ColWidth(0) = 0
            .ColWidth(1) = 1890
            .ColWidth(2) = 0
            .ColWidth(3) = 1300
            .ColWidth(4) = 1500
            .ColWidth(5) = 1020
            .ColWidth(6) = 0
            .ColWidth(7) = 1020
            .ColWidth(8) = 1020
            .ColWidth(9) = 1020
            .ColWidth(10) = 1020
            .ColWidth(11) = 1020
            .ColWidth(12) = 0
            .ColWidth(13) = 0
            .ColWidth(14) = 0
            .ColWidth(15) = 1890
        End With
        With grdAsignados
            ' Eighteen columns: category id and name, then the sixteen search columns, so search
            ' column n lands in column n+2 here.
            .Cols = 18
            .Rows = 1
            .FixedCols = 0

            .TextMatrix(0, 0) = "Id Categoria"
            .TextMatrix(0, 1) = "Categoria"
            .TextMatrix(0, 2) = "Id Bien"
            .TextMatrix(0, 3) = "Descripcion"
            .TextMatrix(0, 4) = "Id Marca"
            .TextMatrix(0, 5) = "Marca"
            .TextMatrix(0, 6) = "Modelo"
            .TextMatrix(0, 7) = "Num. Serie"
            .TextMatrix(0, 8) = "Id Estado"
            .TextMatrix(0, 9) = "Estado"
            .TextMatrix(0, 10) = "Disponible"
            .TextMatrix(0, 11) = "Color"
            .TextMatrix(0, 12) = "Material"
            .TextMatrix(0, 13) = "Clave RFID"
            .TextMatrix(0, 14) = "Cod. Barras 1"
            .TextMatrix(0, 15) = "Cod. Barras 2"
            .TextMatrix(0, 16) = "Id Obser"
            .TextMatrix(0, 17) = "Observaciones"

            .Rows = 1
            .ColWidth(0) = 0
            .ColWidth(1) = 1890
            .ColWidth(2) = 0
            .ColWidth(3) = 1300
            .ColWidth(4) = 0
            .ColWidth(5) = 1020
            .ColWidth(6) = 1020
            .ColWidth(7) = 1020
            .ColWidth(8) = 0
            .ColWidth(9) = 1020
            .ColWidth(10) = 1500
            .ColWidth(11) = 1020
            .ColWidth(12) = 1200
            .ColWidth(13) = 1020
            .ColWidth(14) = 0
            .ColWidth(15) = 0
            .ColWidth(16) = 0
            .ColWidth(17) = 1890
        End With
    End Sub

    ''' <summary>
    ''' Loads goods with pcfBuscarRS(0), narrows them on the client with an ADO Filter built from
    ''' the category, the search text and the checkbox, then fills grdBusqueda.
    ''' </summary>
    Public Sub plBusquedaBienes()
        'Realizar una Consulta a la tabla de bienes
        Dim mobjNBien As New cBien
        Dim mrsBienes As ADODB.Recordset
        Dim mstrFiltro As String

        'Seguridad de datos :P
        grdBusqueda.Rows = 1
        ' The grid is cleared before this guard, so leaving early shows an empty grid instead of
        ' rows from a previous category.
        If cboCategoria.SelectedItem = Nothing Then Exit Sub

        mrsBienes = mobjNBien.pcfBuscarRS(0)

        If mrsBienes Is Nothing Then Exit Sub

        ' The category id is parsed from the last five characters of the combo item. For category
        ' 3, text "silla" and the box unchecked, the filter becomes (bieIdCat = 3) AND
        ' (bieBienDesc LIKE '*silla*') AND (bieDisponible = TRUE ).
        mstrFiltro = "(bieIdCat = " & Val(Microsoft.VisualBasic.Right(cboCategoria.SelectedItem, 5)) & ")"
        If txtBuscar.Text <> "" Then
            ' Doubling apostrophes keeps typed quotes inside the literal. The * wildcards on both
            ' sides match the text anywhere in the description.
            mstrFiltro = mstrFiltro & " AND (bieBienDesc LIKE '*" & Replace(txtBuscar.Text, "'", "''") & "*')"
        End If
        ' With the box unchecked, only available goods are listed.
        If chkNoDisponibles.Checked = False Then
            mstrFiltro = mstrFiltro & " AND (bieDisponible = TRUE )"
        End If

        mrsBienes.Filter = mstrFiltro
        Call plCargarGrid_RS(mrsBienes)
    End Sub

    ''' <summary>
    ''' Sizes grdBusqueda to the filtered record count plus the header row, then writes one row per
    ''' record in the column order set by plDimensionarGrids. Columns 12 and 13 are not written
    ''' here.
    ''' </summary>
    Public Sub plCargarGrid_RS(ByVal pRS As ADODB.Recordset)

        With grdBusqueda
            .Rows = 1

            If cboCategoria.SelectedItem = Nothing Then Exit Sub

            With pRS
                If pRS Is Nothing Then Exit Sub

                ' RecordCount reflects the Filter already applied, so row 0 stays the header and
                ' data rows run from 1 to RecordCount.
                grdBusqueda.Rows = .RecordCount + 1
                Dim i As Integer = 1
                Do Until .EOF
                    ' Val turns id fields into numeric text, so a blank id becomes "0".
                    grdBusqueda.TextMatrix(i, 0) = Val(pfCampo(pRS, "bieIdBien"))
                    grdBusqueda.TextMatrix(i, 1) = pfCampo(pRS, "bieBienDesc")
                    grdBusqueda.TextMatrix(i, 2) = Val(pfCampo(pRS, "marIdMarca"))
                    grdBusqueda.TextMatrix(i, 3) = pfCampo(pRS, "marDescMarca")
                    grdBusqueda.TextMatrix(i, 4) = (pfCampo(pRS, "bieModelo"))
                    grdBusqueda.TextMatrix(i, 5) = (pfCampo(pRS, "bieNumSerie"))
                    grdBusqueda.TextMatrix(i, 6) = Val((pfCampo(pRS, "estIdEstado")))
                    grdBusqueda.TextMatrix(i, 7) = (pfCampo(pRS, "estDescEstado"))
                    ' The Disponible cell holds one of two character codes drawn with Wingdings
                    ' below. cmdAgregar_Click compares against Chr(168) to reject unavailable
                    ' goods, so a change to the codes must also change that check.
                    grdBusqueda.TextMatrix(i, 8) = (IIf((pfCampo(pRS, "bieDisponible")), Chr(254), Chr(168)))
                    grdBusqueda.TextMatrix(i, 9) = (pfCampo(pRS, "bieColor"))
                    grdBusqueda.TextMatrix(i, 10) = (pfCampo(pRS, "bieMaterial"))
                    grdBusqueda.TextMatrix(i, 11) = (pfCampo(pRS, "bieClave"))
                    grdBusqueda.TextMatrix(i, 14) = Val((pfCampo(pRS, "obsIdObser")))
                    grdBusqueda.TextMatrix(i, 15) = (pfCampo(pRS, "obsDetalleObs"))
                    ' MSFlexGrid cell formatting applies to the current Row and Col, so each row's
                    ' Disponible cell is selected before it is styled.
                    grdBusqueda.Row = i
                    grdBusqueda.Col = 8
                    grdBusqueda.CellFontName = "Wingdings"
                    grdBusqueda.CellFontSize = 14
                    grdBusqueda.CellAlignment = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter

                    .MoveNext()
                    i = i + 1
                Loop
            End With
        End With
    End Sub

    Private Sub tsbSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Opens frmBienes modally with its catalogue buttons hidden and its Tag set to this form's
    ''' name. grdBusqueda keeps its rows until the next search.
    ''' </summary>
    Private Sub cmdCatAgregar_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCatAgregar.Click
        Dim frmBien As New frmBienes
        frmBien.Tag = "frmAgregarResguardo"
        frmBien.cmdCategoria.Visible = False
        frmBien.cmdCatEstado.Visible = False
        frmBien.cmdCatMarca.Visible = False
        frmBien.plCargarGrid()
        frmBien.ShowDialog()
    End Sub
	
    Private Sub cboCategoria_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboCategoria.SelectedIndexChanged
        ' Fires on every selection change; the wait cursor covers the reload.
        If cboCategoria.SelectedItem = Nothing Then Exit Sub

        Me.Cursor = Cursors.WaitCursor
        plBusquedaBienes()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub cmdBuscar_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdBuscar.Click
        If cboCategoria.SelectedItem = Nothing Then Exit Sub

        Me.Cursor = Cursors.WaitCursor
        plBusquedaBienes()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub txtBuscar_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtBuscar.KeyPress
        ' Only Enter starts a search; other keys type normally.
        If eventArgs.KeyChar = ChrW(Keys.Enter) Then
            If cboCategoria.SelectedItem = Nothing Then Exit Sub

            Me.Cursor = Cursors.WaitCursor
            plBusquedaBienes()
            Me.Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Keeps dtHora on the current time while the form is open. plGuardarResguardo saves whatever
    ''' value it shows when the save runs.
    ''' </summary>
    Private Sub tmrHora_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrHora.Tick
        dtHora.Value = (Today & " " & TimeString)
    End Sub
	
    Private Sub chkNoDisponibles_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkNoDisponibles.CheckedChanged
        If cboCategoria.SelectedItem = Nothing Then Exit Sub

        Me.Cursor = Cursors.WaitCursor
        plBusquedaBienes()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Copies the selected search row into grdAsignados after rejecting an empty grid, an
    ''' unavailable good, or a good already in the resguardo.
    ''' </summary>
    Private Sub cmdAgregar_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAgregar.Click
        Dim llngIndice As Integer

        ' A grid with Rows = 1 holds only its header.
        If grdBusqueda.Rows = 1 Then Exit Sub

        If grdBusqueda.TextMatrix(grdBusqueda.Row, 8) = Chr(168) Then
            MsgBox("El bien indicado no se puede agregar por que no esta disponible.", MsgBoxStyle.Exclamation, "Agregar Resguardo")
            Exit Sub
        End If

        For llngIndice = 1 To grdAsignados.Rows - 1
            ' Duplicates are detected by Id Bien: column 2 in grdAsignados against column 0 in
            ' grdBusqueda, compared numerically with Val.
            If Val(grdAsignados.TextMatrix(llngIndice, 2)) = Val(grdBusqueda.TextMatrix(grdBusqueda.Row, 0)) Then
                MsgBox("El bien indicado ya esta agregado al resguardo actual.", MsgBoxStyle.Exclamation, "Agregar Resguardo")
                Exit Sub
            End If
        Next

        ' The new row index equals the old row count. With a header and 3 rows, Rows is 4, the new
        ' row is 4, Rows becomes 5 and lblActuales shows 4.
        llngIndice = grdAsignados.Rows
        grdAsignados.Rows = grdAsignados.Rows + 1

        ' The combo item is taken to end in a five-character id. Right parses it with Val, and
        ' Left keeps the rest as the category name, so an item ending in "   12" gives id 12.
        grdAsignados.TextMatrix(llngIndice, 0) = Val(Microsoft.VisualBasic.Right(cboCategoria.SelectedItem, 5))
        grdAsignados.TextMatrix(llngIndice, 1) = (Microsoft.VisualBasic.Left(cboCategoria.SelectedItem, Len(cboCategoria.SelectedItem) - 5))
        ' Columns 0 to 15 of the search row go to columns 2 to 17, following the shifted layout.
        grdAsignados.TextMatrix(llngIndice, 2) = grdBusqueda.TextMatrix(grdBusqueda.Row, 0)
        grdAsignados.TextMatrix(llngIndice, 3) = grdBusqueda.TextMatrix(grdBusqueda.Row, 1)
        grdAsignados.TextMatrix(llngIndice, 4) = grdBusqueda.TextMatrix(grdBusqueda.Row, 2)
        grdAsignados.TextMatrix(llngIndice, 5) = grdBusqueda.TextMatrix(grdBusqueda.Row, 3)
        grdAsignados.TextMatrix(llngIndice, 6) = grdBusqueda.TextMatrix(grdBusqueda.Row, 4)
        grdAsignados.TextMatrix(llngIndice, 7) = grdBusqueda.TextMatrix(grdBusqueda.Row, 5)
        grdAsignados.TextMatrix(llngIndice, 8) = grdBusqueda.TextMatrix(grdBusqueda.Row, 6)
        grdAsignados.TextMatrix(llngIndice, 9) = grdBusqueda.TextMatrix(grdBusqueda.Row, 7)
        grdAsignados.TextMatrix(llngIndice, 10) = grdBusqueda.TextMatrix(grdBusqueda.Row, 8)
        grdAsignados.TextMatrix(llngIndice, 11) = grdBusqueda.TextMatrix(grdBusqueda.Row, 9)
        grdAsignados.TextMatrix(llngIndice, 12) = grdBusqueda.TextMatrix(grdBusqueda.Row, 10)
        grdAsignados.TextMatrix(llngIndice, 13) = grdBusqueda.TextMatrix(grdBusqueda.Row, 11)
        grdAsignados.TextMatrix(llngIndice, 14) = grdBusqueda.TextMatrix(grdBusqueda.Row, 12)
        grdAsignados.TextMatrix(llngIndice, 15) = grdBusqueda.TextMatrix(grdBusqueda.Row, 13)
        grdAsignados.TextMatrix(llngIndice, 16) = grdBusqueda.TextMatrix(grdBusqueda.Row, 14)
        grdAsignados.TextMatrix(llngIndice, 17) = grdBusqueda.TextMatrix(grdBusqueda.Row, 15)

        ' Styles the copied Disponible cell (column 10 here) the same way as the search grid.
        grdAsignados.Row = llngIndice
        grdAsignados.Col = 10
        grdAsignados.CellFontName = "Wingdings"
        grdAsignados.CellFontSize = 14
        grdAsignados.CellAlignment = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter

        lblActuales.Text = llngIndice
    End Sub

    Private Sub cmdQuitar_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdQuitar.Click
        ' Asks for confirmation, showing description, marca id and marca of the selected row; No
        ' is the default button.
        If grdAsignados.Rows = 1 Then Exit Sub

        Dim marrResp As MsgBoxResult
        marrResp = MsgBox( _
        "¿Esta seguro de que quiere eliminar el siguiente bien del resguardo actual?" & vbNewLine & _
        grdAsignados.TextMatrix(grdAsignados.Row, 3) & vbTab & _
        grdAsignados.TextMatrix(grdAsignados.Row, 4) & vbTab & _
        grdAsignados.TextMatrix(grdAsignados.Row, 5), _
        MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, _
        "Agregar Resguardo")

        If marrResp = MsgBoxResult.Yes Then
            ' A row other than the last is removed with RemoveItem. The last row is dropped by
            ' reducing Rows. Both branches then show the remaining data-row count.
            If grdAsignados.Row <> grdAsignados.Rows - 1 Then
                grdAsignados.RemoveItem(grdAsignados.Row)
                lblActuales.Text = grdAsignados.Rows - 1
            Else
                grdAsignados.Rows = grdAsignados.Rows - 1
                lblActuales.Text = grdAsignados.Rows - 1
            End If
        End If
    End Sub

    Private Sub tsbGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbGuardar.Click
        Call plGuardarResguardo()
    End Sub

    ''' <summary>
    ''' Validates that at least one good is assigned, then saves or updates the header, then saves
    ''' one detail per grid row as a single collection. In new mode the header is removed again if
    ''' the details fail. The form closes only on success.
    ''' </summary>
    Public Sub plGuardarResguardo()
        Dim mcolDetalle As New Collection
        Dim mobjResguardos As New prjNegocios.cResguardos
        Dim mobjDetalle As prjNegocios.cResguardosDetalle
        Dim mobjNDetalle As prjNegocios.cResguardosDetalle
        'Seguridad de datos.
        Dim llngIndice As Integer
        Dim mlngIdResguardo As Long
        Dim mlngIdResguardoDet As Long
        If grdAsignados.Rows = 1 Then
            MsgBox("No ha agregado ningun bien al resguardo.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Agregar Resguardo")
            Exit Sub
        End If
        'Generacion del resguardo principal.
        mobjResguardos.IdFuncionario = Val(lblFuncionario.Tag)
        mobjResguardos.Estado = 0
        mobjResguardos.Descripcion = lblResguardo.Text
        ' FechaEnt is a string: the date as dd/MM/yyyy, a space, then the time in the long-time
        ' "T" format.
        mobjResguardos.FechaEnt = Format(dtFecha.Value, "dd/MM/yyyy") & " " & Format(dtHora.Value, "T")
        mobjResguardos.Impreso = False
        If Val(lblModificado.Text) = 0 Then 'Nuevo Resguardo
            ' pcfGuardar returns the new header id, and 0 is treated as failure.
            mlngIdResguardo = mobjResguardos.pcfGuardar
            If mlngIdResguardo = 0 Then
                MsgBox("Hubo un error al momento de guardar el resguardo.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Agregar Resguardo")
                Exit Sub
            End If
        Else 'Modificamos el Resguardo seleccionado
            ' The id comes from lblResguardo.Tag, set by plCargarDetalle. All existing details are
            ' deleted and then recreated from the grid, so rows removed with cmdQuitar disappear
            ' from the saved resguardo.
            mlngIdResguardo = Val(lblResguardo.Tag)
            mobjResguardos.Id = mlngIdResguardo
            Call mobjResguardos.pcfModificar()
            'Eliminamos todos los detalles del resguardo y creamos de nuevo
            mobjNDetalle = New cResguardosDetalle
            mobjNDetalle.IdResguardo = mobjResguardos.Id
            Call mobjNDetalle.pcfEliminar()
        End If

        'Generamos los detalles del Resguardo
        For llngIndice = 1 To grdAsignados.Rows - 1
            ' One detail per data row: IdBien from column 2 and IdEstadoEnt from column 8 (the
            ' good's current state), with IdEstadoRec 0.
            mobjDetalle = New prjNegocios.cResguardosDetalle

            mobjDetalle.IdResguardo = mlngIdResguardo
            mobjDetalle.IdBien = Val(grdAsignados.TextMatrix(llngIndice, 2))
            mobjDetalle.IdEstadoEnt = Val(grdAsignados.TextMatrix(llngIndice, 8)) 'Aqui va el estado en que se encuentra el bien.
            mobjDetalle.IdEstadoRec = 0
            mobjDetalle.Alterado = False
            mobjDetalle.PorAsignar = False
            mobjDetalle.Id = Val(lblDepartamento.Tag)

            mcolDetalle.Add(mobjDetalle)
            ' Setting the variable to Nothing only drops the local reference; the collection still
            ' holds the object.
            mobjDetalle = Nothing
        Next

        'Guardamos los detalles del resguardo
        mobjNDetalle = New prjNegocios.cResguardosDetalle
        ' All details are saved in one call, and a zero result is treated as failure.
        mlngIdResguardoDet = mobjNDetalle.pcfGuardar(mcolDetalle)

        If Val(lblModificado.Text) = 0 Then
            If mlngIdResguardoDet = 0 Then
                MsgBox("Hubo un error al momento de guardar el resguardo.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Agregar Resguardo")
                'Aqui Hay que tratar de destruir el Resguardo Creado para evitar datos supérfluos
                mobjResguardos.Id = mlngIdResguardo
                Call mobjResguardos.pcfEliminar()
                Exit Sub
            Else
                MsgBox("Se ha guardado el resguardo exitosamente.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Agregar Resguardo")
                Me.Close()
            End If
        Else
            ' In edit mode the form stays open on failure so the user can retry.
            If mlngIdResguardo = 0 Or mlngIdResguardoDet = 0 Then
                MsgBox("Hubo un error al momento de actualizar el resguardo.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Agregar Resguardo")
                Exit Sub
            Else
                MsgBox("Se ha modificado el resguardo exitosamente.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Agregar Resguardo")
                Me.Close()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Clears grdAsignados, records the resguardo's description and id in lblResguardo, and fills
    ''' one row per detail record whose dtrIdResguardo matches. It also sets the initial and current
    ''' counters.
    ''' </summary>
    Public Sub plCargarDetalle(ByVal plngIdResguardo As Long, ByVal pstrDescResguardo As String)
        'Cargar los detalles del resguardo seleccionado.
        Dim mobjNResguardos As New prjNegocios.cResguardos
        Dim mrsDetalleRes As ADODB.Recordset
        Dim mobjNDetalleRes As New prjNegocios.cResguardosDetalle

        'Seguridad de datos.
        grdAsignados.Rows = 1
        ' Fetches details with argument 0 and narrows them to this resguardo through Filter.
        mrsDetalleRes = mobjNDetalleRes.pcfBuscarRS(0)

        If mrsDetalleRes Is Nothing Then Exit Sub

        lblResguardo.Text = pstrDescResguardo
        ' The Tag holds the id that plGuardarResguardo uses in edit mode.
        lblResguardo.Tag = plngIdResguardo

        mrsDetalleRes.Filter = "(dtrIdResguardo = " & plngIdResguardo & ")"

        Dim llngIndice As Integer = 1
        Do Until mrsDetalleRes.EOF
            ' Header text is rewritten on each pass. Columns 13 to 15 get labels that differ from
            ' the ones in plDimensionarGrids.
            grdAsignados.TextMatrix(0, 0) = "Id Categoria"
            grdAsignados.TextMatrix(0, 1) = "Categoria"
            grdAsignados.TextMatrix(0, 2) = "Id Bien"
            grdAsignados.TextMatrix(0, 3) = "Descripcion"
            grdAsignados.TextMatrix(0, 4) = "Id Marca"
            grdAsignados.TextMatrix(0, 5) = "Marca"
            grdAsignados.TextMatrix(0, 6) = "Modelo"
            grdAsignados.TextMatrix(0, 7) = "Num. Serie"
            grdAsignados.TextMatrix(0, 8) = "Id Estado"
            grdAsignados.TextMatrix(0, 9) = "Estado"
            grdAsignados.TextMatrix(0, 10) = "Disponible"
            grdAsignados.TextMatrix(0, 11) = "Color"
            grdAsignados.TextMatrix(0, 12) = "Material"
            grdAsignados.TextMatrix(0, 13) = "Clave"
            grdAsignados.TextMatrix(0, 14) = "Cod. Barras Gobierno"
            grdAsignados.TextMatrix(0, 15) = "Cod. Barras Dependencia"
            grdAsignados.TextMatrix(0, 16) = "Id Obser"
            grdAsignados.TextMatrix(0, 17) = "Observaciones"

            ' Adds one row per record, so after the loop Rows minus 1 equals the number of details
            ' loaded.
            grdAsignados.Rows = grdAsignados.Rows + 1
            grdAsignados.TextMatrix(llngIndice, 0) = (pfCampo(mrsDetalleRes, "catIdCat"))
            grdAsignados.TextMatrix(llngIndice, 1) = (pfCampo(mrsDetalleRes, "catCatDesc"))
            grdAsignados.TextMatrix(llngIndice, 2) = (pfCampo(mrsDetalleRes, "bieIdBien"))
            grdAsignados.TextMatrix(llngIndice, 3) = (pfCampo(mrsDetalleRes, "bieBienDesc"))
            grdAsignados.TextMatrix(llngIndice, 4) = (pfCampo(mrsDetalleRes, "marIdMarca"))
            grdAsignados.TextMatrix(llngIndice, 5) = (pfCampo(mrsDetalleRes, "marDescMarca"))
            grdAsignados.TextMatrix(llngIndice, 6) = (pfCampo(mrsDetalleRes, "bieModelo"))
            grdAsignados.TextMatrix(llngIndice, 7) = (pfCampo(mrsDetalleRes, "bieNumSerie"))
            ' Qualified names pick the entry-state fields from the recordset, matching the
            ' IdEstadoEnt that plGuardarResguardo saves from column 8.
            grdAsignados.TextMatrix(llngIndice, 8) = (pfCampo(mrsDetalleRes, "EstadoBien_Ent.estIdEstado"))
            grdAsignados.TextMatrix(llngIndice, 9) = (pfCampo(mrsDetalleRes, "EstadoBien_Ent.estDescEstado"))
            ' Uses the same two Wingdings codes as the search grid, so cmdAgregar_Click and
            ' cmdQuitar_Click see the same values.
            grdAsignados.TextMatrix(llngIndice, 10) = (IIf((pfCampo(mrsDetalleRes, "bieDisponible")), Chr(254), Chr(168)))
            grdAsignados.TextMatrix(llngIndice, 11) = (pfCampo(mrsDetalleRes, "bieColor"))
            grdAsignados.TextMatrix(llngIndice, 12) = (pfCampo(mrsDetalleRes, "bieMaterial"))
            grdAsignados.TextMatrix(llngIndice, 13) = (pfCampo(mrsDetalleRes, "bieClave"))
            grdAsignados.TextMatrix(llngIndice, 14) = (pfCampo(mrsDetalleRes, "bieCBGobierno"))
            grdAsignados.TextMatrix(llngIndice, 15) = (pfCampo(mrsDetalleRes, "bieCBDependencia"))
            grdAsignados.TextMatrix(llngIndice, 16) = (pfCampo(mrsDetalleRes, "obsIdObser"))
            grdAsignados.TextMatrix(llngIndice, 17) = (pfCampo(mrsDetalleRes, "obsDetalleObs"))

            grdAsignados.Row = llngIndice
            grdAsignados.Col = 10
            grdAsignados.CellFontName = "Wingdings"
            grdAsignados.CellFontSize = 14
            grdAsignados.CellAlignment = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter

            llngIndice = llngIndice + 1

            mrsDetalleRes.MoveNext()
        Loop

        ' lblIniciales keeps the loaded count, while lblActuales changes as goods are added or
        ' removed.
        lblIniciales.Text = grdAsignados.Rows - 1
        lblActuales.Text = grdAsignados.Rows - 1
    End Sub

    ''' <summary>
    ''' Opens frmBienes for the selected search row with its catalogue buttons hidden, its combos
    ''' filled here before the item is loaded by Id Bien from column 0, and its controls enabled.
    ''' </summary>
    Private Sub cmdModificar_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdModificar.Click
        Dim frmBien As New frmBienes

        If grdBusqueda.Rows = 1 Then Exit Sub

        frmBien.Tag = "frmAgregarResguardo"
        frmBien.cmdCategoria.Visible = False
        frmBien.cmdCatEstado.Visible = False
        frmBien.cmdCatMarca.Visible = False

        pfCargarComboCat(frmBien.cboCategoria, eCatalogo.eiCategoriaBien, "")
        pfCargarComboCat(frmBien.cboEstado, eCatalogo.eiEstado, "")
        frmBien.plCargarItem(Val(grdBusqueda.TextMatrix(grdBusqueda.Row, 0)))
        frmBien.plHabilitarControles(True)
        frmBien.ShowDialog()

    End Sub

    Private Sub txtBuscar_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtBuscar.TextChanged

    End Sub
End Class
