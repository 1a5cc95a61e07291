' Loads, clears and lists asset records on the frmBienes form, using prjNegocios business objects
' that return ADODB recordsets. plCargarItem looks up one record by id and copies its fields into
' the edit controls. When the id is 0 or the record is not found, it falls back to
' plLimpiarControles. plLimpiarControles also rebuilds the custodian combo with a leading "No
' Asignar" entry and refreshes the description autocomplete list. plCargarGrid fills the flex grid
' from all records, narrowed by an ADO filter built from the category, state and availability
' combos, and plHabilitarControles switches the form between browsing and editing.
Imports prjNegocios
Partial Class frmBienes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads the record with the given id into the edit controls, selects its related combo entries
    ''' and, when it is not available, finds its custodian.
    ''' </summary>
    Public Sub plCargarItem(ByVal plngId As Long)
        'Para obtener el indice del elemento en el combo
        Dim lintIndex As Integer
        Dim l2ObjCBien As New cBien
        ' An id of 0 means no record, so the form is simply cleared.
        If plngId = 0 Then
            Call plLimpiarControles()
            Exit Sub
        End If
        l2ObjCBien.Id = plngId
        l2ObjCBien.pcfBuscar()

        ' Comparing a Long with Nothing tests for 0, so a search that leaves Id at 0 is treated as
        ' not found.
        If l2ObjCBien.Id = Nothing Then
            Call plLimpiarControles()
            Exit Sub
        End If

        ' Selections are reset first so a combo whose lookup fails below is left blank instead of
        ' showing the previous record's value. SelectedIndex 0 needs at least one item, which
        ' plLimpiarControles provides by inserting "No Asignar".
        Me.cboCategoria.SelectedItem = Nothing
        Me.cboEstado.SelectedItem = Nothing
        Me.cboMarca.SelectedItem = Nothing
        Me.cboEmpleado.SelectedIndex = 0
        Me.cboEmpleado.Tag = 0

        Me.txtCantidad.Text = ""
        Me.lblId.Text = l2ObjCBien.Id
        Me.txtDescripcion.Text = l2ObjCBien.BienDesc
        Me.txtModelo.Text = l2ObjCBien.Modelo
        Me.txtNoSerie.Text = l2ObjCBien.NumSerie
        Me.dtFecha.Value = l2ObjCBien.FechaIngreso
        Me.txtClave.Text = l2ObjCBien.Clave
        Me.txtCodBarGob.Text = l2ObjCBien.CBGobierno
        Me.cboGarantia.Text = l2ObjCBien.CBDependencia
        Me.txtObservaciones.Text = l2ObjCBien.Observaciones
        ' The Tag keeps the observation's own id beside its text.
        Me.txtObservaciones.Tag = l2ObjCBien.IdObser
        Me.chkDisponible.Checked = l2ObjCBien.Disponible
        Me.ntxtCosto.Value = l2ObjCBien.Costo
        Me.txtNoCompañia.Text = l2ObjCBien.NoCompañia
        Me.cboUbicacion.Text = l2ObjCBien.Ubicacion1
        pfSelectComboItem(Me.cboUbicacion, l2ObjCBien.Ubicacion1)
        Me.txtPiso.Text = l2ObjCBien.Piso
        Me.txtCodigoEntidad.Text = l2ObjCBien.CodigoEntidad
        Me.txtCentroCostos.Text = l2ObjCBien.CentroCostos
        Me.txtNoActivo.Text = l2ObjCBien.NoDeActivo
        Me.txtInventarioAnt.Text = l2ObjCBien.InventarioAnt
        Me.cboColor.Text = l2ObjCBien.Color
        Me.cboMaterial.Text = l2ObjCBien.Material
        pfSelectComboItem(Me.cboStatusActivo, l2ObjCBien.StatusActivo)
        Me.txtActivoPadre.Text = l2ObjCBien.ActivoPadre
        Me.txtNoFactura.Text = l2ObjCBien.NoFactura
        Me.txtNoProveedor.Text = l2ObjCBien.NoProveedor
        Me.txtConvenioAdquisicion.Text = l2ObjCBien.ConvenioAdquisicion
        Me.dtFechaAdquisicion.Value = l2ObjCBien.FechaAdquisicion
        Me.dtFechaInicioDepreciacion.Value = l2ObjCBien.FechaInicioDepreciacion
        Me.txtTipoDepreciacion.Text = l2ObjCBien.TipoDepreciacion
        Me.txtPorcDepreciacion.Text = l2ObjCBien.PorcDepreciacion
        Me.txtMesesVidaUtilTotal.Text = l2ObjCBien.MesesVidaUtilTotal
        Me.txtMesesAcumulados.Text = l2ObjCBien.MesesAcumulados
        Me.txtVidaEnMesesPorAmortizar.Text = l2ObjCBien.VidaMesesPorAmortizar
        Me.txtCodigoDistribucionContable.Text = l2ObjCBien.CodigoDistribucionContable
        Me.txtDepreciacionAcumulada.Text = l2ObjCBien.DepreciacionAcumulada
        Me.txtDepreciacionAñoAnterior.Text = l2ObjCBien.DepreciacionAñoAnterior
        Me.txtDepreciacionPeriodo.Text = l2ObjCBien.DepreciacionPeriodo
        Me.ntxtValorEnLibros.Value = l2ObjCBien.ValorLibros


        'PONE EL COMBO DE CATEGORIA EN LA CATEGORIA RELACIONADA
        lintIndex = Me.cboCategoria.FindString(l2ObjCBien.ObjCategoBien.Descripcion & Space(300) & l2ObjCBien.ObjCategoBien.Id)
        ' Combo items are built as description, 300 spaces, then id, so the padding pushes the id
        ' out of view. FindString does a case-insensitive prefix match, so searching with the full
        ' key (e.g. "Laptop" + 300 spaces + "7") picks the entry with that id even when
        ' descriptions repeat. A result of -1 leaves the combo unselected.
        If lintIndex <> -1 Then Me.cboCategoria.SelectedItem = Me.cboCategoria.Items(lintIndex)

        'PONE EL COMBO DE ESTADO EN ESTADO RELACIONADO
        lintIndex = Me.cboEstado.FindString(l2ObjCBien.ObjEstadoBien.Descripcion & Space(300) & l2ObjCBien.ObjEstadoBien.Id)
        If lintIndex <> -1 Then Me.cboEstado.SelectedItem = Me.cboEstado.Items(lintIndex)

        'PONE EL COMBO DE MARCA EN MARCA RELACIONADA
        lintIndex = Me.cboMarca.FindString(l2ObjCBien.ObjMarca.Descripcion & Space(300) & l2ObjCBien.ObjMarca.Id)
        If lintIndex <> -1 Then Me.cboMarca.SelectedItem = Me.cboMarca.Items(lintIndex)


        ' Variable para saber el nombre del empleado que está resguardando ese equipo
        Dim lstrEmpleado As String
        'Si está disponible no buscar, ponerlo a si mismo
        If l2ObjCBien.Disponible Then Exit Sub
        ' Only records that are not available get this far. For available ones the employee combo
        ' stays on "No Asignar" with Tag 0.
        Dim lobjResguardosDetalle As New prjNegocios.cResguardosDetalle
        ' llamar a la funcion de wsf que me traiga el recordeset del grid
        Dim lrsRecordSet As ADODB.Recordset = New ADODB.RecordsetClass
        lrsRecordSet = lobjResguardosDetalle.pcfBuscar_IdBienRS(l2ObjCBien.Id)
        If lrsRecordSet Is Nothing Then
            Exit Sub
        End If
        ' Only the first custodian row is used; an empty result keeps "No Asignar".
        If Not lrsRecordSet.EOF Then
            lstrEmpleado = CStr(pfCampo(lrsRecordSet, "funNombre") & " " & pfCampo(lrsRecordSet, "funApePat") & " " & pfCampo(lrsRecordSet, "funApeMat"))

            ' The name is built as first name, paternal and maternal surnames with single spaces,
            ' and must match the start of a combo item.
            lintIndex = Me.cboEmpleado.FindString(lstrEmpleado)
            If lintIndex <> -1 Then Me.cboEmpleado.SelectedItem = Me.cboEmpleado.Items(lintIndex)
            ' The custodian id is stored in Tag even if the name was not found in the combo.
            Me.cboEmpleado.Tag = Val(pfCampo(lrsRecordSet, "funIdFuncionario"))
        End If
    End Sub
    ''' <summary>
    ''' Resets every edit control to its empty default, rebuilds the custodian list and reloads the
    ''' description suggestions.
    ''' </summary>
    Public Sub plLimpiarControles()
        Me.cboCategoria.SelectedItem = Nothing
        Me.cboEstado.SelectedItem = Nothing
        Me.cboMarca.SelectedItem = Nothing
        Me.cboEmpleado.SelectedIndex = 0
        Me.cboEmpleado.Tag = 0

        Me.lblId.Text = "0"
        Me.txtDescripcion.Text = ""
        Me.txtModelo.Text = ""
        Me.cboColor.Text = ""
        Me.cboMaterial.Text = ""
        Me.txtNoSerie.Text = ""
        Me.dtFecha.Value = Date.Today
        Me.txtClave.Text = ""
        Me.txtCodBarGob.Text = ""
        Me.cboGarantia.Text = "No"
        Me.txtObservaciones.Text = ""
        Me.txtObservaciones.Tag = ""
        Me.chkDisponible.Checked = False
        Me.ntxtCosto.Value = 0
        Me.txtNoCompañia.Text = ""
        Me.cboUbicacion.Text = ""
        Me.txtPiso.Text = ""
        Me.txtCodigoEntidad.Text = ""
        Me.txtCentroCostos.Text = ""
        Me.txtNoActivo.Text = ""
        Me.txtInventarioAnt.Text = ""
        Me.cboColor.Text = ""
        Me.cboMaterial.Text = ""
        Me.txtActivoPadre.Text = ""
        Me.txtNoFactura.Text = ""
        Me.txtNoProveedor.Text = ""
        Me.txtConvenioAdquisicion.Text = ""
        Me.dtFechaAdquisicion.Value = Date.Today
        Me.dtFechaInicioDepreciacion.Value = Date.Today
        Me.txtTipoDepreciacion.Text = ""
        Me.txtPorcDepreciacion.Text = ""
        Me.txtMesesVidaUtilTotal.Text = ""
        Me.txtMesesAcumulados.Text = ""
        Me.txtVidaEnMesesPorAmortizar.Text = ""
        Me.txtCodigoDistribucionContable.Text = ""
        Me.txtDepreciacionAcumulada.Text = ""
        Me.txtDepreciacionAñoAnterior.Text = ""
        Me.txtDepreciacionPeriodo.Text = ""
        Me.txtValorEnLibros.Text = ""
        Me.ntxtValorEnLibros.Value = 0

        ' The custodian list is reloaded each time, and "No Asignar" is put at index 0 so index 0
        ' with Tag 0 means no custodian.
        pfCargarComboCat(Me.cboEmpleado, eCatalogo.eiEmpleadosResguardos, "")
        Me.cboEmpleado.Items.Insert(0, "No Asignar")
        Me.cboEmpleado.SelectedItem = Me.cboEmpleado.Items(0)
        Dim lobjAutoComplete As New System.Windows.Forms.AutoCompleteStringCollection
        Dim lRsRecordset As ADODB.Recordset
        Dim lobjTMPEquipos As New cEquipos
        lRsRecordset = lobjTMPEquipos.pcfBuscarRS(0)
        ' Without an equipment recordset the method stops here, leaving any earlier autocomplete
        ' list on the description box.
        If lRsRecordset Is Nothing Then
            Exit Sub
        End If
        ' parte para pintar el autocomplete de descripcion equipo
        Do While Not lRsRecordset.EOF
            lobjAutoComplete.Add(pfCampo(lRsRecordset, "equEquipo"))
            lRsRecordset.MoveNext()
        Loop
        ' Suggest mode shows matching equipment names in a drop-down without filling the text in.
        Me.txtDescripcion.AutoCompleteMode = AutoCompleteMode.Suggest
        Me.txtDescripcion.AutoCompleteSource = AutoCompleteSource.CustomSource
        Me.txtDescripcion.AutoCompleteCustomSource = lobjAutoComplete
    End Sub
    ''' <summary>
    ''' Rebuilds the grid from all records, keeping those that pass the selected filters, with the
    ''' custodian's name in the last column.
    ''' </summary>
    Public Sub plCargarGrid()
        Dim i As Short
        Dim l2ObjCBien As New cBien
        Dim l2ObjCEmpleados As New cFuncionarios
        Dim lrsTemp As ADODB.Recordset
        Dim lrsTemp2 As ADODB.Recordset
        Dim strSql As String

        Me.grdGrid.Cols = 9
        Me.grdGrid.Rows = 2
        Me.grdGrid.FixedCols = 0

        'Encabezado del grid
        Me.grdGrid.set_TextMatrix(0, 0, "Id")
        Me.grdGrid.set_TextMatrix(0, 1, "Categoria")
        Me.grdGrid.set_TextMatrix(0, 2, "Descripcion")
        Me.grdGrid.set_TextMatrix(0, 3, "Marca")
        Me.grdGrid.set_TextMatrix(0, 4, "Modelo")
        Me.grdGrid.set_TextMatrix(0, 5, "Clave RFID")
        Me.grdGrid.set_TextMatrix(0, 6, "Estado")
        Me.grdGrid.set_TextMatrix(0, 7, "Disponible")
        Me.grdGrid.set_TextMatrix(0, 8, "Depto.")

        'Anchos de las columnas
        Me.grdGrid.set_ColWidth(0, 0)
        ' The zero width given to column 0 just above keeps each row's id in the grid but hidden.
        Me.grdGrid.set_ColWidth(1, 2000)
        Me.grdGrid.set_ColWidth(2, 2000)
        Me.grdGrid.set_ColWidth(3, 1000)
        Me.grdGrid.set_ColWidth(4, 1000)
        Me.grdGrid.set_ColWidth(5, 1100)
        Me.grdGrid.set_ColWidth(6, 800)
        Me.grdGrid.set_ColWidth(7, 800)
        Me.grdGrid.set_ColWidth(8, 3000)


        With l2ObjCBien

            'Llenar el recordsert
            lrsTemp = .pcfBuscarRS(0)
            If lrsTemp Is Nothing Then
                Exit Sub
            End If

            ' The employee recordset is fetched once and re-filtered per grid row instead of
            ' querying for each record.
            lrsTemp2 = l2ObjCEmpleados.pcfBuscarRS(0)
            'Hay que quitar el ultimo char de la estructura del combo box
            strSql = ""
            ' The id is read from the last 5 characters of the selected item. For example, a
            ' padded item ending in "   12" gives Val 12 and the filter "(catIdCat = 12)". An
            ' entry with no numeric suffix gives 0 and adds no condition.
            If Val(Microsoft.VisualBasic.Right(Me.cboCategoBienes.SelectedItem, 5)) <> 0 Then
                ' i is a Short, so ids taken here must fit its range.
                i = Val(Microsoft.VisualBasic.Right(Me.cboCategoBienes.SelectedItem, 5))
                strSql = "(catIdCat = " & i & ")"
            End If
            If Val(Microsoft.VisualBasic.Right(Me.cboFiltroEstado.SelectedItem, 5)) <> 0 Then
                i = Val(Microsoft.VisualBasic.Right(Me.cboFiltroEstado.SelectedItem, 5))
                If strSql <> "" Then
                    strSql = strSql & " AND "
                End If
                strSql = strSql & "(bieIdEstado = " & i & ")"
            End If


            ' Index 0 means no availability filter; 1 filters for True and any later index for
            ' False. The Boolean concatenates as "True" or "False", giving e.g. "(catIdCat = 12)
            ' AND (bieDisponible = True)".
            If cboDisponibles.SelectedIndex > 0 Then
                If strSql <> "" Then strSql &= " AND "
                strSql &= "(bieDisponible = " & IIf(cboDisponibles.SelectedIndex = 1, True, False) & ")"
            End If

            'Aplicar el filtro
            lrsTemp.Filter = strSql
            If lrsTemp Is Nothing Then
                Exit Sub
            End If
            'Mientras haya info
            Me.grdGrid.Rows = lrsTemp.RecordCount + 1
            ' The row count set just above is the filtered record count plus the header row, so
            ' with no matches only the header remains.
            Me.grdGrid.set_ColAlignment(4, MSFlexGridLib.AlignmentSettings.flexAlignLeftCenter)
            Me.grdGrid.set_ColAlignment(7, MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
            Me.grdGrid.set_ColAlignment(5, MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
            'Listar los datos
            i = 1
            Do While Not lrsTemp.EOF
                Me.grdGrid.set_TextMatrix(i, 0, Val(pfCampo(lrsTemp, "bieIdBien")))
                Me.grdGrid.set_TextMatrix(i, 1, CStr(pfCampo(lrsTemp, "catCatDesc")))
                Me.grdGrid.set_TextMatrix(i, 2, CStr(pfCampo(lrsTemp, "bieBienDesc")))
                Me.grdGrid.set_TextMatrix(i, 3, CStr(pfCampo(lrsTemp, "marDescMarca")))
                Me.grdGrid.set_TextMatrix(i, 4, CStr(pfCampo(lrsTemp, "bieModelo")))
                Me.grdGrid.set_TextMatrix(i, 5, CStr(pfCampo(lrsTemp, "bieClave")))
                Me.grdGrid.set_TextMatrix(i, 6, CStr(pfCampo(lrsTemp, "estDescEstado")))
                ' The two character codes are drawn as glyphs because this cell's font is set to
                ' Wingdings just below.
                Me.grdGrid.set_TextMatrix(i, 7, IIf(CBool(pfCampo(lrsTemp, "bieDisponible")), Chr(254), Chr(168)))
                ' Row and Col pick the current cell so CellFontSize and CellFontName apply only to
                ' this row's availability cell.
                Me.grdGrid.Row = i
                Me.grdGrid.Col = 7
                Me.grdGrid.CellFontSize = 14
                Me.grdGrid.CellFontName = "Wingdings"
                Me.grdGrid.set_TextMatrix(i, 8, "")
                ' The custodian name is looked up only when the record has an assigned employee id
                ' above 0; otherwise the column stays empty.
                If lrsTemp2 IsNot Nothing And pfCampo(lrsTemp, "bieIdEmpleadoAsignado") > 0 Then
                    ' The previous row's filter is cleared before applying the new employee id.
                    lrsTemp2.Filter = ""
                    lrsTemp2.Filter = "funIdFuncionario = " & pfCampo(lrsTemp, "bieIdEmpleadoAsignado")
                    If Not lrsTemp2.EOF Then
                        Me.grdGrid.set_TextMatrix(i, 8, CStr(pfCampo(lrsTemp2, "funNombre") & " " & pfCampo(lrsTemp2, "funApePat") & " " & pfCampo(lrsTemp2, "funApeMat")))
                    End If
                End If

                i = i + 1

                lrsTemp.MoveNext()
            Loop

        End With
    End Sub
    ''' <summary>
    ''' Passing True enters edit mode: it enables the data group and disables searching, filtering,
    ''' the grid and the New/Modify/Delete buttons. False reverses this.
    ''' </summary>
    Public Sub plHabilitarControles(ByVal pbolEnabled As Boolean)
        Me.grpDatosBien.Enabled = pbolEnabled
        Me.txtBusqueda.Enabled = Not pbolEnabled
        Me.cmdBusqueda.Enabled = Not pbolEnabled
        Me.cboCategoBienes.Enabled = Not pbolEnabled
        Me.grdGrid.Enabled = Not pbolEnabled
        Me.cboDisponibles.Enabled = Not pbolEnabled
        Me.cboFiltroEstado.Enabled = Not pbolEnabled
        Me.tsbNuevo.Enabled = Not pbolEnabled
        Me.tsbModificar.Enabled = Not pbolEnabled
        Me.tsbEliminar.Enabled = Not pbolEnabled

        ' Save and Cancel are shown only while editing, so they cannot be used while browsing.
        Me.tsbGuardar.Visible = pbolEnabled
        Me.tsbCancelar.Visible = pbolEnabled
    End Sub
End Class
