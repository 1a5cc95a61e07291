' Maintains the department catalogue: a grid lists the departments of the area chosen in
' cboAreaFiltro, and a side panel edits one department at a time through
' prjNegocios.cDepartamentos. plHabilitarControles switches the form between browse mode and edit
' mode. Nuevo and Modificar enter edit mode, Guardar and Cancelar leave it, and plCargarGrid
' reloads the list after each save or delete. Combo items carry their record id in their last five
' characters, which lookups read back with Val(Right(..., 5)). When another form opens this one,
' Tag names that caller, and Enter on the grid pushes the chosen area and department into the
' caller's combos before closing.
Imports prjNegocios
Imports VB = Microsoft.VisualBasic
Friend Class frmdepartamentos
	Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Edit mode enables the detail controls and shows Guardar and Cancelar. Browse mode enables
    ''' the grid, the filter and the toolbar. Each group always gets the opposite state, so the two
    ''' modes never overlap.
    ''' </summary>
    Public Sub plHabilitarControles(ByVal pbolEnabled As Boolean)
        Me.txtDescripcion.Enabled = pbolEnabled
        Me.txtRFID.Enabled = pbolEnabled
        Me.cmdLeer.Enabled = pbolEnabled
        Me.cboArea.Enabled = pbolEnabled
        Me.cboFuncionario.Enabled = pbolEnabled
        Me.cmdFuncionario.Enabled = pbolEnabled

        Me.grdGrid.Enabled = Not pbolEnabled
        Me.cboAreaFiltro.Enabled = Not pbolEnabled
        Me.cmdArea.Enabled = Not pbolEnabled
        Me.tsbNuevo.Enabled = Not pbolEnabled
        Me.tsbModificar.Enabled = Not pbolEnabled
        Me.tsbEliminar.Enabled = Not pbolEnabled

        Me.tsbGuardar.Visible = pbolEnabled
        Me.tsbCancelar.Visible = pbolEnabled
    End Sub

    ''' <summary>
    ''' Rebuilds the header on every call, then fills one row per department in the filtered area.
    ''' With no area selected or no recordset, only the header row remains.
    ''' </summary>
    Public Sub plCargarGrid()
        Dim lrsRecordSet As ADODB.Recordset
        Dim itmX As Short
        Dim lobjDepartamentos As New prjNegocios.cDepartamentos

        With Me.grdGrid
            .Cols = 4
            .Rows = 1
            .FixedCols = 0
            .set_TextMatrix(0, 0, "Id")
            .set_TextMatrix(0, 1, "Departamento")
            .set_TextMatrix(0, 2, "Jefe de Departamento")
            .set_TextMatrix(0, 3, "ID Funcionario")
            ' Columns 0 and 3 get zero width, so the department id and the employee id stay hidden
            ' but can still be read with get_TextMatrix.
            .set_ColWidth(0, 0)
            .set_ColWidth(1, 3000)
            .set_ColWidth(2, 3550)
            .set_ColWidth(3, 0)
        End With
        If Me.cboAreaFiltro.SelectedItem = Nothing Then
            Exit Sub
        End If
        ' Loads the recordset with argument 0 and narrows it client-side with the ADO Filter
        ' below.
        lrsRecordSet = lobjDepartamentos.pcfBuscarRS(0)
        If lrsRecordSet Is Nothing Then
            Exit Sub
        End If
        ' The area id comes from the last five characters of the selected item. For an item ending
        ' in "   12", Val gives 12 and the filter becomes "(depIdArea = 12)".
        lrsRecordSet.Filter = "(depIdArea = " & Val(VB.Right(Me.cboAreaFiltro.SelectedItem, 5)) & ")"
        ' After the Filter is applied, RecordCount counts only the matching records, so the grid
        ' gets one row per department plus the header row 0.
        Me.grdGrid.Rows = lrsRecordSet.RecordCount + 1
        itmX = 1
        Do While Not lrsRecordSet.EOF
            Me.grdGrid.set_TextMatrix(itmX, 0, Val(mdlFunciones.pfCampo(lrsRecordSet, "depIdDepto")))
            Me.grdGrid.set_TextMatrix(itmX, 1, CStr(mdlFunciones.pfCampo(lrsRecordSet, "depDescDepto")))
            ' Column 2 joins the first name and both surnames with single spaces.
            Me.grdGrid.set_TextMatrix(itmX, 2, mdlFunciones.pfCampo(lrsRecordSet, "funNombre") & " " & mdlFunciones.pfCampo(lrsRecordSet, "funApePat") & " " & mdlFunciones.pfCampo(lrsRecordSet, "funApeMat"))
            Me.grdGrid.set_TextMatrix(itmX, 3, mdlFunciones.pfCampo(lrsRecordSet, "depIdFuncionario"))
            itmX = itmX + 1
            lrsRecordSet.MoveNext()
        Loop
    End Sub
    ''' <summary>
    ''' Loads one department by id and copies it into the edit controls. An Id of 0 after pcfBuscar
    ''' is treated as not found and clears the panel instead.
    ''' </summary>
    Public Sub plCargarItem(ByVal plngId As Long)
        Dim lintCounter As Integer
        Dim lobjDepartamento As New prjNegocios.cDepartamentos

        lobjDepartamento.Id = plngId
        'Cargar los datos
        lobjDepartamento.pcfBuscar()
        If lobjDepartamento.Id = 0 Then
            plLimpiarControles()
        Else
            ' Selects the cboArea item whose trailing five-character id equals IdArea. If no item
            ' matches, the previous selection is left as it was.
            For lintCounter = 0 To cboArea.Items.Count - 1
                If Val(VB.Right(CStr(cboArea.Items.Item(lintCounter)), 5)) = lobjDepartamento.IdArea Then
                    cboArea.SelectedItem = cboArea.Items.Item(lintCounter)
                    Exit For
                End If
            Next
            Me.lblId.Text = lobjDepartamento.Id
            Me.txtDescripcion.Text = lobjDepartamento.Descripcion
            Me.txtRFID.Text = lobjDepartamento.RFID
            ' Same lookup for the department head. Exit Sub leaves at the first match, because
            ' nothing follows the loop.
            For lintCounter = 0 To Me.cboFuncionario.Items.Count - 1
                If Val(VB.Right(CStr(Me.cboFuncionario.Items.Item(lintCounter)), 5)) = lobjDepartamento.IdFuncionario Then
                    Me.cboFuncionario.SelectedItem = Me.cboFuncionario.Items.Item(lintCounter)
                    Exit Sub
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' The empty lblId makes the next plGuardar call perform an insert.
    ''' </summary>
    Public Sub plLimpiarControles()
        Me.cboArea.SelectedItem = Nothing
        Me.cboFuncionario.SelectedItem = Nothing
        Me.lblId.Text = ""
        Me.txtDescripcion.Text = ""
        Me.txtRFID.Text = ""
    End Sub

    Private Sub tsbNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbNuevo.Click
        plLimpiarControles()
        plHabilitarControles(True)
        ' A new department defaults to the area currently used as the grid filter.
        If Not Me.cboAreaFiltro.SelectedItem = Nothing Then
            Me.cboArea.SelectedItem = Me.cboAreaFiltro.SelectedItem
        End If
        Me.cboArea.Focus()
    End Sub

    Private Sub tsbModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbModificar.Click
        ' Rows <= 1 means only the header row exists, so there is nothing to edit.
        If Me.grdGrid.Rows <= 1 Then
            Exit Sub
        End If
        ' The id is taken from hidden column 0 of the current grid row.
        Call plCargarItem(Val(Me.grdGrid.get_TextMatrix(Me.grdGrid.Row, 0)))
        plHabilitarControles(True)
        Me.cboArea.Focus()
    End Sub

    Private Sub tsbEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbEliminar.Click
        Dim lmsgResponse As VB.MsgBoxResult
        Dim lobjDepartamento As New prjNegocios.cDepartamentos

        If Me.grdGrid.Rows <= 1 Then
            Exit Sub
        End If

        ' A zero id in column 0 means no real department row is selected.
        If Val(Me.grdGrid.get_TextMatrix(Me.grdGrid.Row, 0)) = 0 Then
            Exit Sub
        End If

        lmsgResponse = VB.MsgBox("Esta seguro de que desea eliminar el registro: " & vbCrLf & Me.grdGrid.get_TextMatrix(Me.grdGrid.Row, 1), MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Eliminar Registro")
        If lmsgResponse = MsgBoxResult.No Then
            Exit Sub
        End If
        Try
            lobjDepartamento.Id = Val(Me.grdGrid.get_TextMatrix(Me.grdGrid.Row, 0))
            lobjDepartamento.pcfEliminar()
            VB.MsgBox("Se ha eliminado el registro con exito.", MsgBoxStyle.Information, "Departamentos")
        Catch ex As Exception
            ' This specific error number is answered with a message that employees still reference
            ' the department. Any other error shows the raw exception message.
            If Err.Number = -2147217873 Then
                VB.MsgBox("No se puede eliminar el registro por que hay por lo menos un empleado relacionado a este Departamento." + vbCrLf + vbCrLf + ex.Message, MsgBoxStyle.Critical, Me.Text)
            Else
                VB.MsgBox(ex.Message, MsgBoxStyle.Critical, "Error en " & Me.Text)
            End If
        End Try
        ' The grid is reloaded whether the delete succeeded or failed.
        plCargarGrid()
    End Sub
    ''' <summary>
    ''' Validates the area and the description, then copies the controls into a cDepartamentos. It
    ''' inserts when lblId holds 0 and modifies otherwise. On success it clears the panel, reloads
    ''' the grid and returns to browse mode.
    ''' </summary>
    Public Sub plGuardar()
        Dim lobjDepartamento As New prjNegocios.cDepartamentos

        If Me.cboArea.Text = "" Then
            VB.MsgBox("No indico el area del departamento.", MsgBoxStyle.Exclamation, "Falta Informacion")
            Me.cboArea.Focus()
            Exit Sub
        End If
        If Me.txtDescripcion.Text = "" Then
            VB.MsgBox("No indico la descripcion del departamento.", MsgBoxStyle.Exclamation, "Falta Informacion")
            Me.txtDescripcion.Focus()
            Exit Sub
        End If
        lobjDepartamento.Id = Val(Me.lblId.Text)
        lobjDepartamento.Descripcion = Me.txtDescripcion.Text
        ' IdFuncionario is set only when a department head has been chosen.
        If Not Me.cboFuncionario.SelectedItem = Nothing Then
            lobjDepartamento.IdFuncionario = Val(VB.Right(Me.cboFuncionario.SelectedItem, 5))
        End If
        lobjDepartamento.IdArea = Val(VB.Right(Me.cboArea.SelectedItem, 5))
        lobjDepartamento.Activo = True
        lobjDepartamento.RFID = Me.txtRFID.Text
        ' For an insert, the value returned by pcfGuardar becomes the id shown in lblId. A result
        ' of 0 counts as failure and leaves the form in edit mode with its data intact.
        If Val(Me.lblId.Text) = 0 Then
            Me.lblId.Text = lobjDepartamento.pcfGuardar()
            If Val(Me.lblId.Text) = 0 Then
                VB.MsgBox("Error al guardar el registro.", MsgBoxStyle.Critical, "Departamentos")
                Exit Sub
            Else
                VB.MsgBox("Se ha guardado el registro correctamente.", MsgBoxStyle.Information, "Departamentos")
            End If
        Else
            lobjDepartamento.Id = Val(Me.lblId.Text)
            lobjDepartamento.pcfModificar()
            VB.MsgBox("Se ha modificado el registro.", MsgBoxStyle.Information, "Departamentos")
        End If
        Me.plLimpiarControles()
        Me.plCargarGrid()
        Me.plHabilitarControles(False)
    End Sub

    Private Sub tsbGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbGuardar.Click
        plGuardar()
        Exit Sub
    End Sub

    Private Sub tsbCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbCancelar.Click
        Call plLimpiarControles()
        Call plHabilitarControles(False)
    End Sub

    Private Sub tsbSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Controls are reset and set to browse mode before the combos are filled. plCargarGrid runs
    ''' last because it reads cboAreaFiltro, and it draws only the header while nothing is selected
    ''' there.
    ''' </summary>
    Private Sub frmdepartamentos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call plLimpiarControles()
        Call plHabilitarControles(False)
        Call pfCargarComboCat(Me.cboAreaFiltro, eCatalogo.eiArea, "")
        Call pfCargarComboCat(Me.cboArea, eCatalogo.eiArea, "")
        Call pfCargarComboCat(Me.cboFuncionario, eCatalogo.eiFuncionarios, "")
        Call plCargarGrid()
    End Sub
    ''' <summary>
    ''' Uses Tag, set by the form that opened this one, to choose whose area and department combos
    ''' receive the current selection. Each branch reloads the caller's combos, selects the matching
    ''' items and closes this form. With no area filter selected, it returns without closing.
    ''' </summary>
    Public Sub plRegresaPrevForm()
        Dim lintIndice As Integer

        If Me.Tag = "frmFuncionarios" Then
            If Me.cboAreaFiltro.SelectedItem = Nothing Then
                Exit Sub
            End If
            Call pfCargarComboCat(My.Forms.frmFuncionarios.cboFiltroArea, eCatalogo.eiArea, "")
            ' FindString matches by prefix, so the full text of the area item locates the same
            ' item in the caller's freshly loaded list, or returns -1 when it is absent.
            lintIndice = My.Forms.frmFuncionarios.cboFiltroArea.FindString(Me.cboAreaFiltro.SelectedItem)
            If lintIndice <> -1 Then
                My.Forms.frmFuncionarios.cboFiltroArea.SelectedItem = My.Forms.frmFuncionarios.cboFiltroArea.Items.Item(lintIndice)
            End If
            Call pfCargarComboCat(My.Forms.frmFuncionarios.cboFiltroDepartamento, eCatalogo.eiDepartamentos, Val(VB.Right(CStr(Me.cboAreaFiltro.SelectedItem), 5)))
            ' The search text rebuilds a department item as description, 300 spaces and the id
            ' from hidden column 0. It matches only when the caller's combo items use that same
            ' layout.
            lintIndice = My.Forms.frmFuncionarios.cboFiltroDepartamento.FindString(Me.grdGrid.get_TextMatrix(Me.grdGrid.Row, 1) & Space(300) & Me.grdGrid.get_TextMatrix(Me.grdGrid.Row, 0))
            If lintIndice <> -1 Then
                My.Forms.frmFuncionarios.cboFiltroDepartamento.SelectedItem = My.Forms.frmFuncionarios.cboFiltroDepartamento.Items.Item(lintIndice)
            End If
            Me.Close()
        End If
        ' Same steps for frmOrganizacion's cboArea and cboDepartamento.
        If Me.Tag = "frmOrganizacion" Then
            If Me.cboAreaFiltro.SelectedItem = Nothing Then
                Exit Sub
            End If
            Call pfCargarComboCat(My.Forms.frmOrganizacion.cboArea, eCatalogo.eiArea, "")
            lintIndice = My.Forms.frmOrganizacion.cboArea.FindString(Me.cboAreaFiltro.SelectedItem)
            If lintIndice <> -1 Then
                My.Forms.frmOrganizacion.cboArea.SelectedItem = My.Forms.frmOrganizacion.cboArea.Items.Item(lintIndice)
            End If

            Call pfCargarComboCat(My.Forms.frmOrganizacion.cboDepartamento, eCatalogo.eiDepartamentos, Val(VB.Right(CStr(Me.cboAreaFiltro.SelectedItem), 5)))
            lintIndice = My.Forms.frmOrganizacion.cboDepartamento.FindString(Me.grdGrid.get_TextMatrix(Me.grdGrid.Row, 1) + Space(300) + Me.grdGrid.get_TextMatrix(Me.grdGrid.Row, 0))
            If lintIndice <> -1 Then
                My.Forms.frmOrganizacion.cboDepartamento.SelectedItem = My.Forms.frmOrganizacion.cboDepartamento.Items.Item(lintIndice)
            End If
            Me.Close()
        End If

        ' Same steps for frmResguardos, whose area combo is cboAreas.
        If Me.Tag = "frmResguardos" Then
            If Me.cboAreaFiltro.SelectedItem = Nothing Then
                Exit Sub
            End If
            Call pfCargarComboCat(My.Forms.frmResguardos.cboAreas, eCatalogo.eiArea, "")
            lintIndice = My.Forms.frmResguardos.cboAreas.FindString(Me.cboAreaFiltro.SelectedItem)
            If lintIndice <> -1 Then
                My.Forms.frmResguardos.cboAreas.SelectedItem = My.Forms.frmResguardos.cboAreas.Items.Item(lintIndice)
            End If

            Call pfCargarComboCat(My.Forms.frmResguardos.cboDepartamento, eCatalogo.eiDepartamentos, Val(VB.Right(CStr(Me.cboAreaFiltro.SelectedItem), 5)))
            lintIndice = My.Forms.frmResguardos.cboDepartamento.FindString(Me.grdGrid.get_TextMatrix(Me.grdGrid.Row, 1) + Space(300) + Me.grdGrid.get_TextMatrix(Me.grdGrid.Row, 0))
            If lintIndice <> -1 Then
                My.Forms.frmResguardos.cboDepartamento.SelectedItem = My.Forms.frmResguardos.cboDepartamento.Items.Item(lintIndice)
            End If
            Me.Close()
        End If
    End Sub

    Private Sub grdGrid_DblClick(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles grdGrid.DblClick
        ' Double-click only shows the row in the panel. It does not enter edit mode, so the
        ' controls stay disabled.
        If Me.grdGrid.Rows <= 1 Then
            Exit Sub
        End If
        Call plCargarItem(Val(Me.grdGrid.get_TextMatrix(Me.grdGrid.Row, 0)))
    End Sub

    Private Sub grdGrid_KeyPressEvent(ByVal sender As System.Object, ByVal e As AxMSFlexGridLib.DMSFlexGridEvents_KeyPressEvent) Handles grdGrid.KeyPressEvent
        ' Enter on the grid hands the selection back to the calling form.
        If e.keyAscii = Keys.Enter Then
            Call plRegresaPrevForm()
        End If
        If e.keyAscii = Keys.Escape Then
        End If
    End Sub

    ''' <summary>
    ''' Opens the areas form modally, tagged so it knows this form called it. The guard skips
    ''' opening when this form was itself opened from the areas form.
    ''' </summary>
    Private Sub cmdArea_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdArea.Click
        Dim lfrm As New frmareas
        If Me.Tag = "frmAreas" Then
            Exit Sub
        End If
        lfrm.Tag = "frmDepartamentos"
        lfrm.cmdDirector.Visible = False
        lfrm.ShowDialog()
        lfrm.Dispose()
    End Sub

    ''' <summary>
    ''' Same modal pattern for employees. The child's cmdAreas, cmdDepartamentos and cmdUbicacion
    ''' buttons are hidden for this call.
    ''' </summary>
    Private Sub cmdFuncionario_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFuncionario.Click
        Dim lfrm As New frmFuncionarios
        If Me.Tag = "frmFuncionarios" Then
            Exit Sub
        End If
        lfrm.Tag = "frmDepartamentos"
        lfrm.cmdAreas.Visible = False
        lfrm.cmdDepartamentos.Visible = False
        lfrm.cmdUbicacion.Visible = False
        lfrm.ShowDialog()
        lfrm.Dispose()
    End Sub

    Private Sub cboAreaFiltro_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboAreaFiltro.SelectedIndexChanged
        ' Clearing the filter leaves the grid untouched; only a real selection reloads it.
        If Me.cboAreaFiltro.SelectedItem Is Nothing Then
            Exit Sub
        Else
            plCargarGrid()
        End If
    End Sub

    Private Sub grdGrid_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grdGrid.Enter

    End Sub

    ''' <summary>
    ''' Looks up the system's reader and connects Winsock1 to its IP and port. The read value
    ''' arrives later in Winsock1_DataArrival.
    ''' </summary>
    Private Sub cmdLeer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLeer.Click
        Dim lobjLector As New prjNegocios.cLectores

        lobjLector.pcfBuscarDeSistema()
        ' Comparing with Nothing tests Id against its type's default value, so an unset reader id
        ' takes the warning branch.
        If lobjLector.Id = Nothing Then
            VB.MsgBox("No ha indicado un lector del sistema.", MsgBoxStyle.Exclamation, "Departamentos")
        Else
            ' Any earlier connection is closed before the new host and port are set and Connect is
            ' called.
            Winsock1.Close()
            Winsock1.RemoteHost = lobjLector.IP
            Winsock1.RemotePort = lobjLector.Puerto

            Winsock1.Connect()
        End If
    End Sub

    Private Sub Winsock1_DataArrival(ByVal sender As Object, ByVal e As AxMSWinsockLib.DMSWinsockControlEvents_DataArrivalEvent) Handles Winsock1.DataArrival
        Dim lstrTemp As String = " "
        Winsock1.GetData(lstrTemp)

        ' Empty data, a lone Chr(2), or fewer than three characters are ignored, and the
        ' connection stays open for the next chunk.
        If lstrTemp = Nothing Then
            Exit Sub
        End If
        If lstrTemp = Chr(2) Then
            Exit Sub
        End If
        If Len(lstrTemp) < 3 Then
            Exit Sub
        End If
        ' The last three characters are dropped before the value reaches txtRFID; for "A1B2C3xyz"
        ' the field gets "A1B2C3". The connection then closes, so each read needs another cmdLeer
        ' click.
        lstrTemp = VB.Left(lstrTemp, Len(lstrTemp) - 3)
        Me.txtRFID.Text = lstrTemp
        Winsock1.Close()
    End Sub

    Private Sub Winsock1_ConnectEvent(ByVal sender As Object, ByVal e As System.EventArgs) Handles Winsock1.ConnectEvent

    End Sub

End Class
