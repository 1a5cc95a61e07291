' Runs the reception and audit of one custody record (resguardo): it loads the record's goods into
' a flex grid, lets the user set each good's state and resolve it, then saves the audit, its
' detail rows, the goods' flags and any generated actas. plCargarDatosResguardo fills the grid
' through plAgregarItemDetalle and plColorearItem, painting each loaded row red and marking it
' pending. The state combo and the add, ignore and acta buttons then recolor rows, write solution
' codes into column 17 and set the solved marker in column 15. pfGuardar refuses to go on while
' any row is pending, then calls plGuardarDatosAuditoria, plModificar_Estado_Disp_y_Activo_Bienes
' and plGuardarActasGeneradas in that order, because the actas read the audit id that the first
' call writes into lblIdAuditoria. Row foreground color is shared state: the save routines read it
' back to classify each row, so the colors used and the legend labels' BackColor must stay in
' step.
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

''' <summary>
''' Most form state lives in controls: lblTipo.Tag holds the audit type, lblRecibe.Tag and
''' lblFuncionario.Tag hold funcionario ids, and lblIdResguardo and lblIdAuditoria hold record ids
''' read back with Val. mblnCelda_In_Focus keeps grdGrid_RowColChange from re-entering while that
''' handler changes Col itself.
''' </summary>
Class frmRecepcionDeResguardo
	'--------------------------------------------------------------------
	' Propiedades y Atributos de la clase
	'--------------------------------------------------------------------
	Private mblnCelda_In_Focus As Boolean
	

	'--------------------------------------------------------------------
	' Nombre: plDimensionarGrid
	' Proposito: Configura la presentación del objeto GRID
	' Entradas:
	' Salidas:
	'--------------------------------------------------------------------
	Sub plDimensionarGrid()

		' Eighteen columns: 0 to 13 carry the good's data and states, 14 is the selection marker,
		' 15 the solved marker, 16 the resguardo detail id and 17 the solution code; the other
		' routines address them by these fixed indices.
		grdGrid.Cols = 18
        ' Rows = 1 leaves only the header row, so data rows start at index 1 in every loop below.
        grdGrid.Rows = 1
        grdGrid.FixedCols = 0
        grdGrid.TextMatrix( 0, 0) = "Id Categoria"
		grdGrid.TextMatrix( 0, 1) = "Categoria"
		grdGrid.TextMatrix( 0, 2) = "Id Bien"
		grdGrid.TextMatrix( 0, 3) = "Descripcion"
		grdGrid.TextMatrix( 0, 4) = "Id Marca"
		grdGrid.TextMatrix( 0, 5) = "Marca"
		grdGrid.TextMatrix( 0, 6) = "Modelo"
        grdGrid.TextMatrix( 0, 7) = "Clave RFID"
        grdGrid.TextMatrix( 0, 8) = "Id Estado Entrega"
		grdGrid.TextMatrix( 0, 9) = "Est. Entrega"
		grdGrid.TextMatrix( 0, 10) = "Id Estado Actual"
		grdGrid.TextMatrix( 0, 11) = "Est. Actual"
        grdGrid.TextMatrix( 0, 12) = "Id Estado"
        grdGrid.TextMatrix( 0, 13) = "Estado"
        grdGrid.TextMatrix( 0, 14) = "Seleccion"
		grdGrid.TextMatrix( 0, 15) = "Solucionado"
        grdGrid.TextMatrix( 0, 16) = "IdDetalleResguardo"
        grdGrid.TextMatrix( 0, 17) = "Solucion"

        ' Width 0 hides the id columns (0, 2, 4, 8, 10, 12, 16) and the code column 17, while
        ' their text stays readable for the save routines.
        grdGrid.ColWidth(0) = 0
        grdGrid.ColWidth(1) = 1500
        grdGrid.ColWidth(2) = 0
        grdGrid.ColWidth(3) = 1300
        grdGrid.ColWidth(4) = 0
        grdGrid.ColWidth(5) = 1500
        grdGrid.ColWidth(6) = 1200
        grdGrid.ColWidth(7) = 1200
        grdGrid.ColWidth(8) = 0
        grdGrid.ColWidth(9) = 1020
        grdGrid.ColWidth(10) = 0
        grdGrid.ColWidth(11) = 1020
        grdGrid.ColWidth(12) = 0
        grdGrid.ColWidth(13) = 1020
        grdGrid.ColWidth(14) = 800
        grdGrid.ColWidth(15) = 1000
        grdGrid.ColWidth(16) = 0
        grdGrid.ColWidth(17) = 0

	End Sub
	'--------------------------------------------------------------------
	' Nombre: plCargarDatosResguardo
	' Proposito: Carga los datos del Resguardo seleccionado.
	' Entradas: Id del Funcionario cuyo resguardo se va a auditar.
	' Salidas:
	'--------------------------------------------------------------------
	Sub plCargarDatosResguardo( ByVal plngId As Long)
        ' Resets the grid, looks up the resguardo by plngId to find its funcionario, shows that
        ' person's full name with the id kept in the label's Tag, then adds one grid row per
        ' detail record.
        Dim lngIdx As Integer
        Dim objResguardos As prjNegocios.cResguardos
        Dim objResguardosDetalle As prjNegocios.cResguardosDetalle
        Dim objFuncionarios As prjNegocios.cFuncionarios
        Dim objRS As ADODB.Recordset
        Dim lstrCampo As String

        Dim lngIdCategoria As Long
        Dim strCategoria As String
        Dim lngIdBien As Long
        Dim strBienDesc As String
        Dim lngIdMarca As Long
        Dim strMarcaDesc As String
        Dim strModelo As String
        Dim strClaveRFID As String
        Dim lngIdEstadoAnterior As Long
        Dim strEstadoAnteriorDesc As String
        Dim lngIdEstadoActual As Long
        Dim strEstadoActualDesc As String
        Dim lngIdDetalleResguardo As Long

        objResguardos = New prjNegocios.cResguardos
        objResguardosDetalle = New prjNegocios.cResguardosDetalle
        objRS = New ADODB.Recordset
        objFuncionarios = New prjNegocios.cFuncionarios

        ' Clearing the grid and the labels first lets cmdResetAuditoria_Click call this again to
        ' throw away every change made in the grid.
        grdGrid.Rows = 1
        lblFuncionario.Text = ""
        lblFuncionario.Tag = ""

        objResguardos.Id = plngId
        objResguardos.pcfBuscar()
        If objRS Is Nothing Then
            Exit Sub
        End If

        objFuncionarios.Id = objResguardos.IdFuncionario
        objFuncionarios.pcfBuscar()

        lblFuncionario.Text = objFuncionarios.Nombre & " " & objFuncionarios.APaterno & " " & objFuncionarios.AMaterno
        ' This id is later used as the solver of the audit, as the owner of the actas and, after
        ' saving, to reload frmResguardos.
        lblFuncionario.Tag = objFuncionarios.Id

        objResguardosDetalle.IdResguardo = plngId

        ' Details are fetched by resguardo id; a Nothing recordset leaves the grid with only its
        ' header while the funcionario label stays filled.
        objRS = objResguardosDetalle.pcfBuscarRS
        If objRS Is Nothing Then
            Exit Sub
        End If
        grdGrid.Rows = 1

        lngIdx = 1
        Do While Not objRS.EOF
            lstrCampo = "catIdCat"
            ' Val turns an empty or non-numeric field into 0.
            lngIdCategoria = Val(pfCampo(objRS, lstrCampo))
            lstrCampo = "catCatDesc"
            strCategoria = pfCampo(objRS, lstrCampo)

            lstrCampo = "bieIdBien"
            lngIdBien = pfCampo(objRS, lstrCampo)
            lstrCampo = "bieBienDesc"
            strBienDesc = pfCampo(objRS, lstrCampo)
            lstrCampo = "marIdMarca"
            lngIdMarca = pfCampo(objRS, lstrCampo)
            lstrCampo = "marDescMarca"
            strMarcaDesc = pfCampo(objRS, lstrCampo)
            lstrCampo = "bieModelo"
            strModelo = pfCampo(objRS, lstrCampo)
            lstrCampo = "bieClave"
            strClaveRFID = pfCampo(objRS, lstrCampo)

            ' The state recorded at delivery goes to columns 8 and 9 and the good's present state
            ' to columns 10 and 11; column 12 starts at -1 until the user picks a state.
            lstrCampo = "dtrIdEstadoEnt"
            lngIdEstadoAnterior = pfCampo(objRS, lstrCampo)
            lstrCampo = "estDescEstado_Ent"
            strEstadoAnteriorDesc = pfCampo(objRS, lstrCampo)

            lstrCampo = "bieIdEstado"
            lngIdEstadoActual = pfCampo(objRS, lstrCampo)
            lstrCampo = "estDescEstado"
            strEstadoActualDesc = pfCampo(objRS, lstrCampo)

            lstrCampo = "dtrIdDetResguardo"
            lngIdDetalleResguardo = Val(pfCampo(objRS, lstrCampo))

            Call plAgregarItemDetalle(lngIdCategoria, strCategoria, lngIdBien, strBienDesc, lngIdMarca, strMarcaDesc, strModelo, strClaveRFID, _
           lngIdEstadoAnterior, strEstadoAnteriorDesc, lngIdEstadoActual, strEstadoActualDesc, lngIdDetalleResguardo)
            ' Each loaded row starts red, with state -1 and the pending marker, so it must be
            ' resolved through the combo, Ignorar or actas before pfGuardar will save.
            Call plColorearItem(grdGrid.Rows - 1, Color.Red)
            lngIdx = lngIdx + 1
            objRS.MoveNext()
        Loop
	End Sub

	''' <summary>
	''' Saves in a fixed order: validation, audit and detail rows, goods' flags, resguardo status
	''' and then actas; it then offers to edit any actas, closes the form and refreshes
	''' frmResguardos for the same funcionario.
	''' </summary>
	Sub pfGuardar()
        Dim i As Integer
        Dim intResp As MsgBoxResult
        Dim objRes As prjNegocios.cResguardos
        Dim objFrmActasDatos As frmActasDatos
        Dim lblnTareasGuardadas As Boolean
        lblnTareasGuardadas = False

        ' Type 2 needs a receiving funcionario chosen in cboFunRecibe; Val of an empty Tag is 0,
        ' which is treated as none chosen.
        If Val(lblTipo.Tag) = 2 Then
            If Val(lblRecibe.Tag) = 0 Then
                MsgBox("Seleccione el funcionario a quien se le entrega el resguardo.", MsgBoxStyle.Exclamation, "Entrega - Recepcion")
                Exit Sub
            End If
        End If

        'Antes de todo, verificamos que se hayan solventado todos los items 
        'de los que hay alguna observacion.
        For i = 1 To grdGrid.Rows - 1
            ' Column 15 holds Chr(168) while a row is pending; one such row aborts the whole save
            ' before anything is written.
            If grdGrid.TextMatrix( i, 15) = Chr(168) Then
                MsgBox("Hay elementos la auditoria que aun no estan solucionados. No se puede continuar.", MsgBoxStyle.Exclamation, "Auditoria")
                Exit Sub
            End If
        Next i

        'Guardar los resultados de la auditoria
        Call plGuardarDatosAuditoria()
        ' Runs once the audit is stored; for entrega-recepcion it also places goods into a
        ' resguardo of the receiving funcionario.
        Call plModificar_Estado_Disp_y_Activo_Bienes()

        'El estado del resguardo cambia dependiendo el tipo de auditoria
        If Val(lblTipo.Tag) = 1 Or _
           Val(lblTipo.Tag) = 2 Then

            'El resguardo en el que se hizo la auditoria pasa a estado Recibido
            objRes = New prjNegocios.cResguardos
            objRes.Id = Val(lblIdResguardo.Text)
            objRes.pcfBuscar()
            ' Estado 2 is written for types 1 and 2; type 0 leaves the resguardo untouched.
            objRes.Estado = 2
            ' The reception date and the receiver come from lblFechaAud and lblRecibe.Tag; CDate
            ' throws if the label text is not a date.
            objRes.FechaRec = CDate(lblFechaAud.Text)
            objRes.IdUsuarioRec = Val(lblRecibe.Tag)
            objRes.pcfModificar()

        ElseIf Val(lblTipo.Tag) = 0 Then

        End If

        ' Needs lblIdAuditoria, which plGuardarDatosAuditoria set above; the flag is True when at
        ' least one acta was stored and listed in lstActas.
        lblnTareasGuardadas = plGuardarActasGeneradas()

        MsgBox("Se ha guardado la auditoria con exito.", MsgBoxStyle.Information, "Auditorias")

        If lblnTareasGuardadas = True Then
            intResp = MsgBox("Se han generado una o mas actas durante esta auditoria. ¿Desea editarlas ahora?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Auditorias")
            If intResp = MsgBoxResult.Yes Then
                ' Each acta id in lstActas opens its own modal frmActasDatos, so the user edits
                ' them one after another.
                For i = 0 To lstActas.Items.Count - 1
                    objFrmActasDatos = New frmActasDatos
                    objFrmActasDatos.plLimpiarControles()
                    objFrmActasDatos.plCargarActa(Val(lstActas.Items.Item(i)))
                    objFrmActasDatos.strMotherForm = "frmRecepcionDeResguardo"
                    objFrmActasDatos.ShowDialog()
                Next i
            End If
        End If

        ' lblFuncionario.Tag is still read after Close to refresh this funcionario's resguardo
        ' list.
        Me.Close()
        frmResguardos.plCargarResguardos(Val(lblFuncionario.Tag))

    End Sub
    ''' <summary>
    ''' Creates up to two actas and appends each returned id to lstActas. A type 0 acta, naming the
    ''' holder and the receiving funcionario with their positions, is made when the audit type is 2.
    ''' A type 1 acta for the holder is made when any row carries the GAC code.
    ''' </summary>
    Function plGuardarActasGeneradas() As Boolean
        Dim i As Integer
        Dim objAct As prjNegocios.cActas
        Dim lblnActas As Boolean
        Dim lblnHocGenerada As Boolean

        objAct = New prjNegocios.cActas

        lblnActas = False

        If Val(lblTipo.Tag) = 2 Then
            objAct.IdAuditoria = Val(lblIdAuditoria.Text)
            objAct.IdResguardo = Val(lblIdResguardo.Text)
            objAct.IdFunc = Val(lblFuncionario.Tag)
            objAct.Cargo1 = plCargoFunc(Val(lblFuncionario.Tag))
            objAct.IdFuncRecibe = Val(lblRecibe.Tag)
            objAct.Cargo2 = plCargoFunc(Val(lblRecibe.Tag))
            objAct.Tipo = 0
            objAct.Fecha = Now
            objAct.Hora1 = Now
            objAct.Hora2 = Now
            lstActas.Items.Add(objAct.pcfGuardar)
            lblnActas = True
        End If

        lblnHocGenerada = False
        For i = 1 To grdGrid.Rows - 1
            ' Only the first GAC row matters, since one acta covers all rows marked by
            ' cmdGenerarActas; rows relabelled INAC there do not trigger it.
            If Me.grdGrid.TextMatrix( i, 17) = "GAC" Then
                lblnHocGenerada = True
                Exit For
            End If
        Next i
        If lblnHocGenerada = True Then
            objAct = New prjNegocios.cActas
            objAct.IdAuditoria = Val(lblIdAuditoria.Text)
            objAct.IdResguardo = Val(lblIdResguardo.Text)
            objAct.IdFunc = Val(lblFuncionario.Tag)
            objAct.Cargo1 = plCargoFunc(Val(lblFuncionario.Tag))
            objAct.Tipo = 1
            objAct.Fecha = Now
            objAct.Hora1 = Now
            objAct.Hora2 = Now
            lstActas.Items.Add(objAct.pcfGuardar)
            lblnActas = True
        End If

        ' False skips the edit prompt in pfGuardar.
        plGuardarActasGeneradas = lblnActas
    End Function
    ''' <summary>
    ''' Returns the funcionario's funPuesto field, or an empty string when the lookup yields Nothing
    ''' or no rows, so an acta is still saved with a blank position.
    ''' </summary>
    Private Function plCargoFunc(ByVal plngIdFunc As Long) As String
        Dim objFuncionario As prjNegocios.cFuncionarios
        Dim objRS As ADODB.Recordset
        Dim strCampo As String

        objFuncionario = New prjNegocios.cFuncionarios
        objRS = objFuncionario.pcfBuscarRS(plngIdFunc)
        If objRS Is Nothing Then
            plCargoFunc = ""
            Exit Function
        End If

        If objRS.EOF = True Then
            plCargoFunc = ""
            Exit Function
        End If

        strCampo = "funPuesto"
        plCargoFunc = pfCampo(objRS, strCampo)
    End Function
    '--------------------------------------------------------------------
    ' Nombre: plGuardarDatosAuditoria
    ' Proposito: guarda el resultado de una auditoria en un resguardo
    ' Entradas:
    ' Salidas:
    '--------------------------------------------------------------------
    Sub plGuardarDatosAuditoria()
		' Builds one cAuditoria header and one cAuditoriaDetalle per grid row, then saves all
		' details with a single pcfGuardar call on the collection.
		Dim col As Collection
		Dim intFila As Integer
		Dim objAud As prjNegocios.cAuditoria
		Dim objAudDetalle As prjNegocios.cAuditoriaDetalle
		Dim lngResp As Long

		objAud = New prjNegocios.cAuditoria
		col = New Collection

        objAud.Id = Val(lblId.Text)
        objAud.IdResguardo = Val(lblIdResguardo.Text)
        objAud.IdObser = Val(lblObservacion.Tag)
        objAud.Observacion = lblObservacion.Text
        objAud.FechaAud = CDate(lblFechaAud.Text)
        objAud.IdFun = Val(frmPrincipal.lblUsuario.Tag)
        objAud.Tipo = Val(lblTipo.Tag)
        objAud.IdFunRecibe = Val(lblRecibe.Tag)
        objAud.FechaProg = CDate(lblFechaProg.Text)
        ' Estado 3 is written for every audit saved here, whatever its type.
        objAud.Estado = 3
        objAud.IdFunSolventa = Val(lblFuncionario.Tag)
        objAud.DeSistema = 0
        objAud.Recurrente = False
        objAud.RealizadaMovil = False
        ' pcfGuardar returns the stored id; it replaces the form's value and is kept in
        ' lblIdAuditoria for the actas.
        objAud.Id = objAud.pcfGuardar
        lblIdAuditoria.Text = CStr(objAud.Id)

        For intFila = 1 To grdGrid.Rows - 1
            objAudDetalle = New prjNegocios.cAuditoriaDetalle
            objAudDetalle.Id = 0
            objAudDetalle.IdAuditoria = objAud.Id
            objAudDetalle.IdBien = Val(grdGrid.TextMatrix(intFila, 2))
            objAudDetalle.IdDetResguardo = Val(grdGrid.TextMatrix(intFila, 16))
            objAudDetalle.Asignado = 0
            objAudDetalle.Asignado = 0
            ' Asignado is -1 only while column 12 still holds -1, the value plAgregarItemDetalle
            ' writes before any state is chosen.
            If Val(grdGrid.TextMatrix(intFila, 12)) = -1 Then objAudDetalle.Asignado = -1

            ' CellForeColor reads the current cell, so Row and Col are set first; column 12 is
            ' among the cells that plColorearItem paints.
            grdGrid.Row = intFila
            grdGrid.Col = 12
            If grdGrid.CellForeColor = lblColorNoCorrespondienteAsignado.BackColor Or _
               grdGrid.CellForeColor = lblColorNoCorrespondienteNoAsignado.BackColor Then
                ' Either 'no correspondiente' color marks a good added from outside this
                ' resguardo; such rows get Asignado -2 whatever column 12 holds.
                objAudDetalle.Asignado = -2
            End If
            ' Later checks override earlier ones, so the last matching color decides the code; a
            ' row still red, or painted in no legend color, keeps AC.
            objAudDetalle.Observacion = "AC"
            If grdGrid.CellForeColor = Color.Black Then objAudDetalle.Observacion = "AC"
            If grdGrid.CellForeColor = lblColorAsignadoConCambiodeEstado.BackColor Then objAudDetalle.Observacion = "ACE"
            If grdGrid.CellForeColor = lblColorAsignadoConCambiodeEstadoQueInactiva.BackColor Then objAudDetalle.Observacion = "ACIN"
            If grdGrid.CellForeColor = lblColorNoCorrespondienteAsignado.BackColor Or _
               grdGrid.CellForeColor = lblColorNoCorrespondienteNoAsignado.BackColor Then objAudDetalle.Observacion = "NC"
            If grdGrid.CellForeColor = lblColorNoEncontrado.BackColor Then objAudDetalle.Observacion = "NE"

            ' Solucion ends up as column 17's code: NA, CE, IG, GAC, INAC, AGEX or empty.
            objAudDetalle.Solucion = "NA"
            objAudDetalle.Solucion = grdGrid.TextMatrix(intFila, 17)

            ' The n-prefixed fields store a snapshot of every grid column, and below it the row
            ' color as an ARGB integer.
            objAudDetalle.nIdCategoria = CLng(Val(grdGrid.TextMatrix(intFila, 0)))
            objAudDetalle.nCategoria = grdGrid.TextMatrix(intFila, 1)
            objAudDetalle.nIdBien = CLng(Val(grdGrid.TextMatrix(intFila, 2)))
            objAudDetalle.nDescripcion = grdGrid.TextMatrix(intFila, 3)
            objAudDetalle.nIdMarca = CLng(Val(grdGrid.TextMatrix(intFila, 4)))
            objAudDetalle.nMarca = grdGrid.TextMatrix(intFila, 5)
            objAudDetalle.nModelo = grdGrid.TextMatrix(intFila, 6)
            objAudDetalle.nClaveRFID = grdGrid.TextMatrix(intFila, 7)
            objAudDetalle.nIdEstadoEntrega = CLng(Val(grdGrid.TextMatrix(intFila, 8)))
            objAudDetalle.nEstadoEntrega = grdGrid.TextMatrix(intFila, 9)
            objAudDetalle.nIdEstadoActual = CLng(Val(grdGrid.TextMatrix(intFila, 10)))
            objAudDetalle.nEstadoActual = grdGrid.TextMatrix(intFila, 11)
            objAudDetalle.nIdEstado = CLng(Val(grdGrid.TextMatrix(intFila, 12)))
            objAudDetalle.nEstado = grdGrid.TextMatrix(intFila, 13)
            objAudDetalle.nSeleccion = grdGrid.TextMatrix(intFila, 14)
            objAudDetalle.nSolucionado = grdGrid.TextMatrix(intFila, 15)
            objAudDetalle.nIdDetalleResguardo = CLng(Val(grdGrid.TextMatrix(intFila, 16)))
            objAudDetalle.nSolucion = grdGrid.TextMatrix(intFila, 17)

            grdGrid.Row = intFila
            ' Col is still 12 here, so the saved color is column 12's.
            objAudDetalle.nColor = grdGrid.CellForeColor.ToArgb

            col.Add(objAudDetalle)
        Next

        objAudDetalle = New prjNegocios.cAuditoriaDetalle
        ' A fresh cAuditoriaDetalle is used only to call pcfGuardar on the whole collection.
        lngResp = objAudDetalle.pcfGuardar(col)

	End Sub

    '--------------------------------------------------------------------
    ' Nombre: plAgregarItemDetalle
    ' Proposito: Agrega un item al detalle del resguardo
    ' Entradas:
    ' Salidas:
    '--------------------------------------------------------------------
    Sub plAgregarItemDetalle(ByVal plngIdCat As Long, ByVal pstrCatDesc As String, ByVal plngIdBien As Long, ByVal pstrBienDesc As String, _
                            ByVal plngIdMarca As Long, ByVal pstrMarcaDesc As String, ByVal pstrModelo As String, ByVal pstrClaveRFID As String, _
                            ByVal plngIdEstadoAnt As Long, ByVal pstrEstadoAntDesc As String, _
                            ByVal plngIdEstadoActual As Long, ByVal pstrEstadoActual As String, _
                            ByVal plngIdDetalleResguardo As Long)

        ' AddItem appends after the last row, so Rows - 1 is the new row's index for each
        ' assignment below; callers use that same index to color the row.
        grdGrid.AddItem("")
        grdGrid.TextMatrix(grdGrid.Rows - 1, 0) = plngIdCat
        grdGrid.TextMatrix(grdGrid.Rows - 1, 1) = pstrCatDesc
        grdGrid.TextMatrix(grdGrid.Rows - 1, 2) = plngIdBien
        grdGrid.TextMatrix(grdGrid.Rows - 1, 3) = pstrBienDesc
        grdGrid.TextMatrix(grdGrid.Rows - 1, 4) = plngIdMarca
        grdGrid.TextMatrix(grdGrid.Rows - 1, 5) = pstrMarcaDesc
        grdGrid.TextMatrix(grdGrid.Rows - 1, 6) = pstrModelo
        grdGrid.TextMatrix(grdGrid.Rows - 1, 7) = pstrClaveRFID
        grdGrid.TextMatrix(grdGrid.Rows - 1, 8) = plngIdEstadoAnt
        grdGrid.TextMatrix(grdGrid.Rows - 1, 9) = pstrEstadoAntDesc
        grdGrid.TextMatrix(grdGrid.Rows - 1, 10) = plngIdEstadoActual
        grdGrid.TextMatrix(grdGrid.Rows - 1, 11) = pstrEstadoActual
        ' New rows start with state -1 'Extraviado', both markers at Chr(168) (not selected,
        ' pending) and no solution code.
        grdGrid.TextMatrix(grdGrid.Rows - 1, 12) = "-1"
        grdGrid.TextMatrix(grdGrid.Rows - 1, 13) = "Extraviado"
        grdGrid.TextMatrix(grdGrid.Rows - 1, 14) = Chr(168)
        grdGrid.TextMatrix(grdGrid.Rows - 1, 15) = Chr(168)
        grdGrid.TextMatrix(grdGrid.Rows - 1, 16) = plngIdDetalleResguardo
        ' Only the two marker cells get Wingdings at size 14, centered; Row is left on the new
        ' row, which pfCargarItemDetalle_IdBien relies on right after.
        grdGrid.Row = grdGrid.Rows - 1
        grdGrid.Col = 14
        grdGrid.CellFontName = "Wingdings"
        grdGrid.CellFontSize = 14
        grdGrid.CellAlignment = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
        grdGrid.Col = 15
        grdGrid.CellFontName = "Wingdings"
        grdGrid.CellFontSize = 14
        grdGrid.CellAlignment = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
    End Sub

    ''' <summary>
    ''' Paints column 0 and columns 2 to Cols - 5, leaving the category name and columns 14 to 17 in
    ''' their own color; Row stays on plngIndex.
    ''' </summary>
    Sub plColorearItem(ByVal plngIndex As Long, ByVal pColor As System.Drawing.Color)
        Dim ColIdx As Integer

        grdGrid.Row = plngIndex
        grdGrid.Col = 0
        grdGrid.CellForeColor = pColor

        ' With Cols = 18 the loop runs ColIdx = 2 to 13, so adding columns in plDimensionarGrid
        ' moves this bound.
        For ColIdx = 2 To grdGrid.Cols - 5
            grdGrid.Col = ColIdx
            grdGrid.CellForeColor = pColor
        Next ColIdx
    End Sub
    ''' <summary>
    ''' Builds one cBien per grid row with its chosen state, sets its location and flags by audit
    ''' type, then saves all of them in one collection call; goods from outside the resguardo are
    ''' left out.
    ''' </summary>
    Sub plModificar_Estado_Disp_y_Activo_Bienes()
        Dim colBienes As New Collection
        Dim intIdx As Integer
        Dim objBien As prjNegocios.cBien
        Dim objEstados As prjNegocios.cEstadoBien
        Dim objRS As ADODB.Recordset
        Dim lblnInactivaBien As Boolean
        Dim strCampo As String

        objEstados = New prjNegocios.cEstadoBien
        ' The whole state catalogue is fetched once and then filtered per row.
        objRS = objEstados.pcfBuscarRS

        For intIdx = 1 To grdGrid.Rows - 1
            grdGrid.Row = intIdx
            ' Col 12 makes every CellForeColor read in this loop refer to column 12's color.
            grdGrid.Col = 12
            objBien = New prjNegocios.cBien
            objBien.Id = CInt(grdGrid.TextMatrix(intIdx, 2))
            ' Defaults are available and active; the audit type then adjusts availability and
            ' location, and the inactivation checks can clear both.
            objBien.Disponible = True
            objBien.Activo = True
            objBien.IdEstado = CInt(Val(grdGrid.TextMatrix(intIdx, 12)))
            ' A type matching none of the three branches keeps the defaults and sets no Ubicacion.
            If lblTipo.Tag = pEnumTipoAuditoria.taRecepcion Then
                objBien.Ubicacion = 0
            ElseIf lblTipo.Tag = pEnumTipoAuditoria.taEntregaRecepcion Then
                ' Goods go to the receiving funcionario and, unless they came from outside the
                ' resguardo, into one of that person's resguardos, with column 12 as the delivery
                ' state.
                objBien.Ubicacion = Val(lblRecibe.Tag)
                objBien.Disponible = False
                If grdGrid.CellForeColor <> lblColorNoCorrespondienteAsignado.BackColor And _
                    grdGrid.CellForeColor <> lblColorNoCorrespondienteNoAsignado.BackColor Then
                    Call plGuardarBienEnResguardo(Val(lblRecibe.Tag), objBien.Id, Val(grdGrid.TextMatrix(intIdx, 12)))
                End If
            ElseIf lblTipo.Tag = pEnumTipoAuditoria.taAuditoriaProgramada Then
                objBien.Ubicacion = Val(lblFuncionario.Tag)
                objBien.Disponible = False
            End If

            'Si el estado elegido Inactiva al bien, entonces éste debera colocarse como Inactivo en DB.
            If Not objRS Is Nothing Then
                ' Clearing the filter resets the recordset before the next state id is applied.
                objRS.Filter = ""
                ' This inactivation check uses column 12, the state chosen for the good, or column
                ' 10, the state it had when loaded, where none was chosen (-1: ignored or acta rows).
                ' A newly chosen inactivating state is caught by the purple check below.
                objRS.Filter = "estIdEstado = " & Val(grdGrid.TextMatrix(intIdx, IIf(Val(grdGrid.TextMatrix(intIdx, 12)) = -1, 10, 12)))
                If Not objRS.EOF Then
                    strCampo = "estInactivaBien"
                    lblnInactivaBien = pfCampo(objRS, strCampo)
                    If lblnInactivaBien = True Then
                        objBien.Activo = False
                        objBien.Disponible = False
                    End If
                End If
            End If
            'Si el color indica que se le asignó un estado que lo inactiva, su estado cambia como inactivo
            ' y queda a disposicion del resguardante para su uso inmediato en otra auditoria
            If grdGrid.CellForeColor = lblColorAsignadoConCambiodeEstadoQueInactiva.BackColor Then
                objBien.Activo = False
                objBien.Disponible = False
            End If

            ' Goods from outside the resguardo were also kept out of the resguardo placement
            ' above.
            If grdGrid.CellForeColor <> lblColorNoCorrespondienteAsignado.BackColor And _
               grdGrid.CellForeColor <> lblColorNoCorrespondienteNoAsignado.BackColor Then
                colBienes.Add(objBien)
            End If
        Next intIdx

        objBien = New prjNegocios.cBien
        objBien.pcfModificar_Estado_Disp_y_Activo_Bienes_Col(colBienes)

    End Sub

    ''' <summary>
    ''' Adds one good found by id as an extra row; returns False if it is already in the grid or is
    ''' not found, and True once it is added.
    ''' </summary>
    Function pfCargarItemDetalle_IdBien(ByVal plngId As Long) As Boolean
        Dim i As Integer
        Dim objBien As New prjNegocios.cBien
        Dim objRS As ADODB.Recordset

        pfCargarItemDetalle_IdBien = False

        ' The duplicate check uses column 2, so a good can appear only once per audit.
        For i = 1 To grdGrid.Rows - 1
            If Val(grdGrid.TextMatrix(i, 2)) = plngId Then
                MsgBox("El bien indicado ya esta agregado al detalle de la auditoria actual.", MsgBoxStyle.Exclamation, "Auditorias")
                Exit Function
            End If
        Next i

        objRS = objBien.pcfBuscarRS(plngId)

        If objRS Is Nothing Then
            Exit Function
        End If

        If objRS.EOF = True Then
            Exit Function
        End If

        ' Both the delivery and the current state take the good's present estIdEstado, and the
        ' detail id is 0 because the row belongs to no resguardo detail.
        Call plAgregarItemDetalle(Val(pfCampo(objRS, "catIdCat")), pfCampo(objRS, "catCatDesc"), Val(pfCampo(objRS, "bieIdBien")), _
                                   pfCampo(objRS, "bieBienDesc"), pfCampo(objRS, "marIdMarca"), pfCampo(objRS, "marDescMarca"), _
                                   pfCampo(objRS, "bieModelo"), pfCampo(objRS, "bieClave"), pfCampo(objRS, "estIdEstado"), _
                                   pfCampo(objRS, "estDescEstado"), pfCampo(objRS, "estIdEstado"), pfCampo(objRS, "estDescEstado"), 0)
        ' Row is the row just added; AGEX makes the state combo skip its color and code, and
        ' Chr(254) in column 15 counts it as solved.
        grdGrid.TextMatrix(grdGrid.Row, 17) = "AGEX"
        grdGrid.TextMatrix(grdGrid.Row, 15) = Chr(254)
        ' True is set before the resguardo lookup, so a failed lookup still reports the good as
        ' added.
        pfCargarItemDetalle_IdBien = True


        Dim objRes As New prjNegocios.cResguardosDetalle
        objRS = Nothing
        ' The row is painted 'not assigned' first and repainted 'assigned' only if the good
        ' appears in some resguardo detail; either color yields Asignado -2 and NC when saving.
        objRS = objRes.pcfBuscar_IdBienRS(plngId)
        Call plColorearItem(grdGrid.Rows - 1, lblColorNoCorrespondienteNoAsignado.BackColor)

        If objRS Is Nothing Then
            Exit Function
        End If
        If objRS.EOF Then
            Exit Function
        End If
        Call plColorearItem(grdGrid.Rows - 1, lblColorNoCorrespondienteAsignado.BackColor)

    End Function


    ''' <summary>
    ''' Fills cboEstado with the state catalogue; the search and split code below shows that each
    ''' item holds the description followed by the id at its end.
    ''' </summary>
    Private Sub frmRecepcionDeResguardo_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        pfCargarComboCat(Me.cboEstado, eCatalogo.eiEstado, "")
    End Sub

    Private Sub tsbSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Toggles the selection marker in column 14 only on rows not yet solved; cmdGenerarActas and
    ''' cmdIgnorarBien act on rows whose marker is Chr(254).
    ''' </summary>
    Private Sub grdGrid_DblClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grdGrid.DblClick


        If grdGrid.MouseCol = 14 Then
            If grdGrid.TextMatrix(grdGrid.Row, 15) = Chr(254) Then
                Exit Sub
            End If
            If grdGrid.TextMatrix(grdGrid.Row, 14) = Chr(168) Then
                grdGrid.TextMatrix(grdGrid.Row, 14) = Chr(254)
            Else
                grdGrid.TextMatrix(grdGrid.Row, 14) = Chr(168)
            End If
        End If

    End Sub
    ''' <summary>
    ''' Moves cboEstado over column 13 of the current row and preselects that row's state; it does
    ''' nothing when the audit is 'Solventada' or the grid has only its header.
    ''' </summary>
    Private Sub grdGrid_RowColChange(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grdGrid.RowColChange
        Dim lngIdx As Integer

        If lblEstadoAuditoria.Text = "Solventada" Then
            Exit Sub
        End If

        If grdGrid.Focused = False Then
            cboEstado.Visible = False
        Else

            If grdGrid.Rows = 1 Then
                Exit Sub
            End If

            ' Setting Col below raises this event again; the flag stops that nested call.
            If mblnCelda_In_Focus = True Then
                Exit Sub
            End If

            mblnCelda_In_Focus = True
            cboEstado.Visible = True
            ' CellTop, CellLeft and CellWidth are in twips; dividing by 15 converts them to pixels
            ' at 96 DPI, and the -3 nudges the combo upward.
            cboEstado.Top = grdGrid.Top + (grdGrid.CellTop / 15) - 3
            grdGrid.Col = 13
            cboEstado.Width = grdGrid.CellWidth / 15
            cboEstado.Left = grdGrid.Left + (grdGrid.CellLeft / 15)

            ' The search text is the description, 300 spaces and the id, matching the item format;
            ' FindString returns the first item that starts with it, or -1.
            lngIdx = cboEstado.FindString(grdGrid.TextMatrix(grdGrid.Row, 13) & Space(300) & grdGrid.TextMatrix(grdGrid.Row, 12))
            If lngIdx <> -1 Then cboEstado.SelectedItem = cboEstado.Items.Item(lngIdx)

            ' Col goes back to 0 so the next cell change raises this event again.
            grdGrid.Col = 0
            mblnCelda_In_Focus = False
        End If
    End Sub
    ''' <summary>
    ''' Applies the chosen state to the current row and decides the row's color, solution code and
    ''' solved marker.
    ''' </summary>
    Private Sub cboEstado_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboEstado.SelectedIndexChanged
        Dim objEstado As New prjNegocios.cEstadoBien

        ' The last five characters are taken as the id and the trimmed rest as the description; an
        ' item ending in '    7' gives Id 7.
        objEstado.Id = Val(Microsoft.VisualBasic.Right(cboEstado.SelectedItem, 5))
        objEstado.Descripcion = Trim(Microsoft.VisualBasic.Left(cboEstado.SelectedItem, _
                                                Len(cboEstado.SelectedItem) - 5))

        'Seleccionamos el item y buscamos los datos del estado
        Call objEstado.pcfBuscar()
        ' Branch order matters: extra goods (AGEX) keep their color and code, inactivating states
        ' are handled before ids are compared, and only then is the delivery state compared.
        If grdGrid.TextMatrix(grdGrid.Row, 17) = "AGEX" Then
            'Omitimos los bienes que se agregaron a la lista, pero no son del resguardo
        ElseIf objEstado.InactivaBien = True Then
            'Inactiva un bien.............................................................................
            'El usuario elige un estado que inactiva al bien. El bien se marca como inactivo.
            If grdGrid.TextMatrix(grdGrid.Row, 17) = "INAC" Then
                'Si el bien ya esta inactivado, no corregimos esta entrada.
            Else
                Call plColorearItem(grdGrid.Row, lblColorAsignadoConCambiodeEstadoQueInactiva.BackColor)
                ' Clearing the code and setting column 15 back to pending means an inactivating
                ' state still needs actas or Ignorar before saving.
                grdGrid.TextMatrix(grdGrid.Row, 17) = ""
                grdGrid.TextMatrix(grdGrid.Row, 15) = Chr(168)
            End If
        Else
            ' Compares with column 12, the state shown before this pick; picking the same state
            ' again changes only the text.
            If grdGrid.TextMatrix(grdGrid.Row, 12) <> objEstado.Id Then
                'El estado seleccionado es diferente al original
                If grdGrid.TextMatrix(grdGrid.Row, 8) = objEstado.Id Then
                    'El estado seleccionado coincide con el estado de entrega del bien
                    Call plColorearItem(grdGrid.Row, Color.Black)
                    grdGrid.TextMatrix(grdGrid.Row, 17) = "NA"
                    grdGrid.TextMatrix(grdGrid.Row, 15) = Chr(254)
                Else
                    'El estado no coincide con el estado original del bien. El bien es asignado al funcionario con un estado asignado diferente. El bien cambia de estado
                    Call plColorearItem(grdGrid.Row, lblColorAsignadoConCambiodeEstado.BackColor)
                    grdGrid.TextMatrix(grdGrid.Row, 17) = "CE"
                    grdGrid.TextMatrix(grdGrid.Row, 15) = Chr(254)
                End If
                ' -1 overrides the NA or CE result just set: the row gets the no encontrado color,
                ' its code is cleared and it goes back to pending; from a fresh row, whose column
                ' 12 is already -1, this branch is never reached.
                If (objEstado.Id) = -1 Then
                    'NO ENCONTRADO. Se asigna el bien a pesar de no haberse encontrado en campo.
                    plColorearItem(grdGrid.Row, lblColorNoEncontrado.BackColor)
                    grdGrid.TextMatrix(grdGrid.Row, 17) = ""
                    grdGrid.TextMatrix(grdGrid.Row, 15) = Chr(168)
                End If
            Else
                ' El usuario vuelve a configurar el estado inicial del bien.
            End If
        End If

        ' Written in every branch, AGEX included, so the save routines see the new state even when
        ' color and code stay.
        grdGrid.TextMatrix(grdGrid.Row, 12) = objEstado.Id
        grdGrid.TextMatrix(grdGrid.Row, 13) = objEstado.Descripcion

        ' Focus goes back to the grid, because RowColChange hides the combo when the grid has lost
        ' focus.
        grdGrid.Focus()
        cboEstado.Visible = True
    End Sub

    ''' <summary>
    ''' The wait cursor covers the whole save, including the modal acta editors pfGuardar may open.
    ''' </summary>
    Private Sub tsbSolventar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSolventar.Click
        Me.Cursor = Cursors.WaitCursor
        pfGuardar()
        Me.Cursor = Cursors.Default
    End Sub


    ''' <summary>
    ''' When the current row scrolls out of view, Row jumps to the top visible row, which raises
    ''' RowColChange; otherwise the combo is repositioned directly to follow the cell.
    ''' </summary>
    Private Sub grdGrid_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdGrid.Scroll
        If grdGrid.RowIsVisible(grdGrid.Row) = False Then
            grdGrid.Row = grdGrid.TopRow
        Else
            Call grdGrid_RowColChange(sender, e)
        End If
    End Sub
    ''' <summary>
    ''' Each selected row gets code GAC and is marked solved, or gets INAC when its state
    ''' inactivates the good, and then its selection is cleared; only GAC rows later trigger the
    ''' type 1 acta.
    ''' </summary>
    Private Sub cmdGenerarActas_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdGenerarActas.Click
        Dim i As Integer
        Dim objEstado As prjNegocios.cEstadoBien

        'Genera un acta de bienes marcados para ser generados posteriormente
        For i = 1 To grdGrid.Rows - 1
            If grdGrid.TextMatrix(i, 14) = Chr(254) Then
                grdGrid.TextMatrix(i, 17) = "GAC"
                grdGrid.TextMatrix(i, 15) = Chr(254)   'Los marco como "solventado" y quito de la lista de pendientes.

                objEstado = New prjNegocios.cEstadoBien
                objEstado.Id = Val(grdGrid.TextMatrix(i, 12))
                objEstado.Descripcion = grdGrid.TextMatrix(i, 13)
                ' The state is looked up by Id to read InactivaBien.
                objEstado.pcfBuscar()
                If objEstado.InactivaBien = True Then
                    grdGrid.TextMatrix(i, 17) = "INAC"
                End If
                grdGrid.TextMatrix(i, 14) = Chr(168)
            End If
        Next i
	End Sub

	''' <summary>
	''' DefaultButton2 makes No the default answer; on Yes the grid reloads from the database,
	''' discarding every pick, color and added good.
	''' </summary>
	Private Sub cmdResetAuditoria_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdResetAuditoria.Click
		Dim intResp As MsgBoxResult

		intResp = MsgBox("¿Esta seguro de que desea volver al estado original de la actual auditoria?", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2, "Auditorias")
		If intResp = MsgBoxResult.No Then
			Exit Sub
		End If
		Call plCargarDatosResguardo(Val(lblIdResguardo.Text))
	End Sub

	''' <summary>
	''' The search form gets this form's name in its Tag, runs modally and is disposed once it
	''' closes.
	''' </summary>
	Private Sub cmdAgregarBienes_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAgregarBienes.Click
        Dim objForm As frmBusquedaBienAdv

        objForm = New frmBusquedaBienAdv
        objForm.Tag = "frmRecepcionDeResguardo"
        Call objForm.plCargarGrid("")
        objForm.txtFiltro.Focus()
        objForm.ShowDialog()
        objForm.Dispose()
    End Sub

    ''' <summary>
    ''' Selected rows are painted black, coded IG and marked solved, so pfGuardar lets them through
    ''' and they save with observation AC.
    ''' </summary>
    Private Sub cmdIgnorarBien_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdIgnorarBien.Click
        Dim intIdx As Integer

        For intIdx = 1 To (grdGrid.Rows - 1)
            If grdGrid.TextMatrix(intIdx, 14) = Chr(254) Then
                Call plColorearItem(intIdx, Color.Black)
                grdGrid.TextMatrix(intIdx, 17) = "IG"
                grdGrid.TextMatrix(intIdx, 15) = Chr(254)   'Los marco como "solventado" y quito de la lista de pendientes.
                grdGrid.TextMatrix(intIdx, 14) = Chr(168)
            End If
        Next intIdx
    End Sub

    ''' <summary>
    ''' Hands the current observation text and its id from lblObservacion.Tag to frmObservaciones,
    ''' shown modally.
    ''' </summary>
    Private Sub tsbObservacion_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbObservacion.Click
        frmObservaciones.Tag = "frmRecepcionDeResguardo"
        frmObservaciones.txtObservaciones.Text = lblObservacion.Text
        frmObservaciones.lbId.Text = Val(lblObservacion.Tag)
        frmObservaciones.ShowDialog()
    End Sub

    ''' <summary>
    ''' Adds one good to a resguardo of plngIdFuncionario: it reuses the record returned by
    ''' pcfBuscar_X_IdFuncionarioRS, or else creates a new one with a numbered description, then
    ''' saves a single detail row with the given delivery state.
    ''' </summary>
    Public Sub plGuardarBienEnResguardo(ByVal plngIdFuncionario As Long, ByVal plngIdBien As Long, _
                                        ByVal plngIdEstadoEntrega As Long)
        Dim lngIdDetResguardo As Long
        Dim objResguardo As New prjNegocios.cResguardos
        Dim objRS As New ADODB.Recordset
        Dim strCampo As String
        Dim i As Integer
        Dim strDescripcion As String
        Dim lngId As Long
        Dim col As New Collection
        Dim objDetResguardo As prjNegocios.cResguardosDetalle

        objResguardo.IdFuncionario = plngIdFuncionario
        ' i = 1 means no existing resguardo was found, which gives the first description
        ' 'Resguardo - 1'.
        objRS = objResguardo.pcfBuscarRS(0, True)
        If objRS Is Nothing Then
            i = 1
        Else
            If objRS.EOF = True Then
                i = 1
            Else
                i = 0
            End If
        End If

        If i = 1 Then
            strDescripcion = "Resguardo - 1"
            lngId = 0
        Else
            strCampo = "resDescripcion"
            strDescripcion = pfCampo(objRS, strCampo)
            ' Takes the text after the last space and adds 1; 'Resguardo - 4' gives '4', then
            ' 'Resguardo - 5'.
            strDescripcion = Microsoft.VisualBasic.Right(strDescripcion, Len(strDescripcion) - InStrRev(strDescripcion, " "))
            strDescripcion = "Resguardo - " & Val(strDescripcion) + 1
            lngId = Val(strDescripcion) + 1
        End If

        objRS = objResguardo.pcfBuscar_X_IdFuncionarioRS(plngIdFuncionario)
        Call objResguardo.pcfBuscarRS(0, False)
        If objRS Is Nothing Then
            Exit Sub
        End If

        ' With no resguardo found, a new one is created with Estado 0 and the computed
        ' description, and the returned id is used for the detail.
        If objRS.EOF = True Then
            'Entonces habra que crear un resguardo nuevo
            strDescripcion = strDescripcion
            lngId = 0
            objResguardo.IdFuncionario = plngIdFuncionario
            objResguardo.Estado = 0
            objResguardo.Descripcion = strDescripcion
            objResguardo.FechaEnt = Now
            objResguardo.Impreso = False
            lngId = objResguardo.pcfGuardar
        Else
            strCampo = "resIdResguardo"
            lngId = pfCampo(objRS, strCampo)
        End If

        objDetResguardo = New prjNegocios.cResguardosDetalle
        objDetResguardo.IdResguardo = lngId
        objDetResguardo.IdBien = plngIdBien
        objDetResguardo.IdEstadoEnt = plngIdEstadoEntrega
        ' A freshly delivered good gets IdEstadoRec 0, Alterado False and PorAsignar 0.
        objDetResguardo.IdEstadoRec = 0
        objDetResguardo.Alterado = False
        objDetResguardo.PorAsignar = 0
        objDetResguardo.Id = plngIdFuncionario
        col.Add(objDetResguardo)

        objDetResguardo = New prjNegocios.cResguardosDetalle
        ' Saved through the collection form of pcfGuardar, with a single item.
        lngIdDetResguardo = objDetResguardo.pcfGuardar(col)

    End Sub

    ''' <summary>
    ''' lblRecibe.Tag gets the item data of the chosen entry, the funcionario id that pfGuardar
    ''' checks and the save routines use; a cleared selection changes nothing.
    ''' </summary>
    Private Sub cboFunRecibe_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboFunRecibe.SelectedIndexChanged
        If cboFunRecibe.SelectedItem Is Nothing Then Exit Sub
        lblRecibe.Text = cboFunRecibe.SelectedItem.ToString()
        lblRecibe.Tag = VB6.GetItemData(Me.cboFunRecibe, Me.cboFunRecibe.SelectedIndex)
    End Sub
    ''' <summary>
    ''' Enables or disables all editing controls together and hides the combo when disabling;
    ''' disabling also frees the grid selection mode, while enabling leaves that mode as it was.
    ''' </summary>
    Sub plHabilitarEdicion(ByVal pbolEnabled As Boolean)
        cboEstado.Visible = pbolEnabled
        cmdGenerarActas.Enabled = pbolEnabled
        cmdResetAuditoria.Enabled = pbolEnabled
        cmdAgregarBienes.Enabled = pbolEnabled
        cmdAuditoriaAutomatica.Enabled = pbolEnabled
        cmdIgnorarBien.Enabled = pbolEnabled
        tsbSolventar.Enabled = pbolEnabled
        If pbolEnabled = False Then
            grdGrid.SelectionMode = MSFlexGridLib.SelectionModeSettings.flexSelectionFree
        End If
    End Sub
End Class
