' Manages user accounts: a grid lists every user from the users business object, and the toolbar
' switches the form between a browse mode and an edit mode through plHabilitarControles. The area,
' department and employee combos cascade, each selection reloading the next one. Every combo item
' is expected to end in a five-character id, which Val(Right(item, 5)) turns into a number. Saving
' inserts when the hidden id label is empty or zero and updates otherwise, then clears the form,
' reloads the grid and returns to browse mode.
Imports Excel = Microsoft.Office.Interop.Excel

Friend Class frmUsuarios
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Order matters: clearing first fills the area combo, then the form starts in browse mode, and
    ''' the grid is filled last.
    ''' </summary>
    Private Sub frmUsuarios_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        plLimpiarControles()
        plHabilitarControles(False)
        plCargarGrid()
    End Sub
    ''' <summary>
    ''' True gives edit mode, with the fields enabled, the grid and the New/Modify/Delete buttons
    ''' disabled, and Save/Cancel shown. False reverses each of these, so exactly one set of actions
    ''' is usable at a time.
    ''' </summary>
    Public Sub plHabilitarControles(ByVal pbolEnabled As Boolean)

        cboArea.Enabled = pbolEnabled
        cboDepartamento.Enabled = pbolEnabled
        cboFuncionario.Enabled = pbolEnabled
        cmdPermisos.Enabled = pbolEnabled
        txtUsuario.Enabled = pbolEnabled
        txtPassword.Enabled = pbolEnabled
        grdGrid.Enabled = Not (pbolEnabled)

        tsbNuevo.Enabled = Not (pbolEnabled)
        tsbModificar.Enabled = Not (pbolEnabled)
        tsbEliminar.Enabled = Not (pbolEnabled)

        tsbGuardar.Visible = pbolEnabled
        tsbCancelar.Visible = pbolEnabled

    End Sub
    ''' <summary>
    ''' Rebuilds the grid with a header row and one row per user, in order of user key.
    ''' </summary>
    Public Sub plCargarGrid()
        Dim i As Short
        Dim loUsuarios As New prjNegocios.cUsuarios
        Dim lrsRecordset As ADODB.Recordset
        Dim lstrNombreCompleto As String
        Dim lstrCampo As String
        Dim lstrCampo1, lstrCampo2 As String

        ' Column 0 holds the user id at zero width, so it stays hidden but can still be read from
        ' the selected row.
        grdGrid.Cols = 3 'un columna mas para el ID (oculto)
        grdGrid.Rows = 2
        grdGrid.FixedCols = 0
        grdGrid.set_TextMatrix(0, 0, "Id")
        grdGrid.set_TextMatrix(0, 1, "Nombre de Usuario")
        grdGrid.set_TextMatrix(0, 2, "Empleado")
        grdGrid.set_ColWidth(0, 0)
        grdGrid.set_ColWidth(1, 1800)
        grdGrid.set_ColWidth(2, 2800)

        ' If no recordset comes back, the grid keeps the two rows set above: the header and one
        ' blank row with no id.
        lrsRecordset = loUsuarios.pcfBuscarRS(0)

        If lrsRecordset Is Nothing Then Exit Sub
        lrsRecordset.Sort = "usrCveUsuario"
        ' The extra row is the header, so an empty recordset leaves only the header (Rows = 1).
        grdGrid.Rows = lrsRecordset.RecordCount + 1
        i = 1
        Do While Not lrsRecordset.EOF
            ' Val stores the key as a number, so later reads of column 0 with Val get the id back.
            grdGrid.set_TextMatrix(i, 0, Val(pfCampo(lrsRecordset, "usrCveUsuario")))
            grdGrid.set_TextMatrix(i, 1, pfCampo(lrsRecordset, "usrNombre"))
            lstrCampo1 = "funNombre"
            lstrCampo2 = "funApePat"
            lstrCampo = "funApeMat"
            ' Joins first name and both surnames with single spaces, so "X", "Y" and an empty
            ' third field give "X Y " with a trailing space.
            lstrNombreCompleto = pfCampo(lrsRecordset, lstrCampo1) & " " _
                        & pfCampo(lrsRecordset, lstrCampo2) & " " _
                        & pfCampo(lrsRecordset, lstrCampo)
            grdGrid.set_TextMatrix(i, 2, lstrNombreCompleto)
            i = i + 1
            lrsRecordset.MoveNext()
        Loop
    End Sub
    ''' <summary>
    ''' Fills the edit fields for one user by walking from the user to their employee, the
    ''' employee's department and that department's area, then selecting each one in the cascading
    ''' combos.
    ''' </summary>
    Public Sub plCargarItem(ByVal plngId As Long)
        Dim lintContador As Integer
        Dim lintInicio As Integer
        Dim lintTope As Integer
        Dim llngIdArea As Long
        Dim llngIdDepartamento As Long
        Dim llngIdFuncionario As Long

        Dim loUsuarios As New prjNegocios.cUsuarios
        Dim loFuncionarios As prjNegocios.cFuncionarios
        Dim loDepartamentos As prjNegocios.cDepartamentos


        loUsuarios.Id = plngId
        loUsuarios.pcfBuscar()
        ' si el usuario no existe
        If loUsuarios.Id = 0 Then
            ' An id of zero after the search means no user was found, so the form is blanked
            ' instead.
            plLimpiarControles()
            Exit Sub
        End If

        'cargamos los combo de area, departamento y funcionario
        loFuncionarios = New prjNegocios.cFuncionarios
        'cargamos el funcionario del usuario solicitado
        llngIdFuncionario = loUsuarios.IdFuncionario
        loFuncionarios.Id = llngIdFuncionario
        loFuncionarios.pcfBuscar()

        loDepartamentos = New prjNegocios.cDepartamentos
        'cargamos el departamento del funcionario solicitado
        llngIdDepartamento = loFuncionarios.IdDepartamento
        loDepartamentos.Id = llngIdDepartamento
        loDepartamentos.pcfBuscar()
        'cargamos el area del departamento solicitado
        llngIdArea = loDepartamentos.IdArea
        'Cargamos el area
        If llngIdArea <> 0 Then
            ' Setting cboArea.SelectedItem below fires cboArea_SelectedIndexChanged, which reloads
            ' departments and empties the employee combo. For that reason the department and then
            ' the employee are selected after the area.
            pfCargarComboCat(cboArea, eCatalogo.eiArea, "")
            'cargamos el area...
            lintInicio = 0
            lintTope = cboArea.Items.Count - 1
            For lintContador = lintInicio To lintTope
                ' Matches on the last five characters of the item text. An item ending in "00012"
                ' parses to 12, and the first match is selected.
                If Val(Microsoft.VisualBasic.Right(cboArea.Items(lintContador), 5)) = llngIdArea Then
                    If lintContador <> -1 Then cboArea.SelectedItem = cboArea.Items(lintContador)
                    Exit For
                End If
            Next lintContador
        End If
        ' A zero id skips its combo, so a broken chain (for example an employee with no
        ' department) leaves the later combos as the earlier steps left them.
        If llngIdDepartamento <> 0 Then
            'cargamos los departamentos del área seleccionada...
            pfCargarComboCat(cboDepartamento, eCatalogo.eiDepartamentos, llngIdArea)
            'cargamos el departamento...
            lintInicio = 0
            lintTope = cboDepartamento.Items.Count - 1
            For lintContador = lintInicio To lintTope
                If Val(Microsoft.VisualBasic.Right(cboDepartamento.Items(lintContador), 5)) = llngIdDepartamento Then
                    If lintContador <> -1 Then cboDepartamento.SelectedItem = cboDepartamento.Items(lintContador)
                    Exit For
                End If
            Next lintContador
        End If
        If llngIdFuncionario <> 0 Then
            'cargamos los funcionarios del departamento seleccionado...
            pfCargarComboCat(cboFuncionario, eCatalogo.eiFuncionarios, llngIdDepartamento)
            'cargamos el funcionario...
            lintInicio = 0
            lintTope = cboFuncionario.Items.Count - 1
            For lintContador = lintInicio To lintTope
                If Val(Microsoft.VisualBasic.Right(cboFuncionario.Items(lintContador), 5)) = llngIdFuncionario Then
                    If lintContador <> -1 Then cboFuncionario.SelectedItem = cboFuncionario.Items(lintContador)
                    Exit For
                End If
            Next lintContador
        End If
        ' The stored password is placed in the text box so that saving without retyping keeps it.
        lblId.Text = loUsuarios.Id
        txtUsuario.Text = loUsuarios.Nombre
        txtPassword.Text = loUsuarios.Contra

    End Sub
    ''' <summary>
    ''' Setting SelectedItem to Nothing raises the change events, but both handlers exit on Nothing,
    ''' so no reload happens before the areas are refilled.
    ''' </summary>
    Public Sub plLimpiarControles()
        cboArea.SelectedItem = Nothing
        cboDepartamento.SelectedItem = Nothing
        cboFuncionario.SelectedItem = Nothing
        'cargamos todas las áreas
        pfCargarComboCat(cboArea, eCatalogo.eiArea, "")
        'limpiamos los departamentos y funcionarios
        cboDepartamento.Items.Clear()
        cboFuncionario.Items.Clear()

        lblId.Text = ""
        txtUsuario.Text = ""
        txtPassword.Text = ""
    End Sub

    ''' <summary>
    ''' Starts a new record: the id label is emptied, so plGuardar will insert.
    ''' </summary>
    Private Sub tsbNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbNuevo.Click
        plLimpiarControles()
        plHabilitarControles(True)
        txtUsuario.Focus()
        ' Hidden because permissions need a saved user; Save and Cancel show it again.
        cmdPermisos.Visible = False
    End Sub

    Private Sub tsbModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbModificar.Click
        ' Only the header row is present, so there is no user to edit.
        If grdGrid.Rows <= 1 Then Exit Sub
        ' Reads the hidden id from column 0 of the selected row; loading that user also sets
        ' lblId, so plGuardar will update.
        plCargarItem(Val(grdGrid.get_TextMatrix(grdGrid.Row, 0)))
        plHabilitarControles(True)
        txtUsuario.Focus()
    End Sub
    Private Sub tsbEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbEliminar.Click
        Dim lintConf As MsgBoxResult
        Dim loUsuarios As New prjNegocios.cUsuarios

        If grdGrid.Rows <= 1 Then Exit Sub
        ' Guards against the blank row left when the grid is built without data.
        If Val(grdGrid.get_TextMatrix(grdGrid.Row, 0)) = 0 Then Exit Sub

        lintConf = MsgBox("Esta seguro de que desea eliminar el registro: " & vbNewLine _
                        & grdGrid.get_TextMatrix(grdGrid.Row, 1), _
                        MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Eliminar Registro")
        If lintConf = MsgBoxResult.No Then Exit Sub
        ' Deletes by the hidden id after confirmation, then rebuilds the grid so the row
        ' disappears.
        loUsuarios.Id = Val(grdGrid.get_TextMatrix(grdGrid.Row, 0))
        loUsuarios.pcfEliminar()
        MsgBox("Se ha eliminado el registro con exito.", MsgBoxStyle.Information, "Usuarios")
        plCargarGrid()
    End Sub

    ''' <summary>
    ''' Checks the user name, password and employee in that order, focusing the first one missing,
    ''' and then inserts or updates.
    ''' </summary>
    Public Sub plGuardar()
        Dim loUsuarios As New prjNegocios.cUsuarios

        ' se toman los datos...
        If txtUsuario.Text = "" Then
            MsgBox("No indico el nombre de usuario.", MsgBoxStyle.Exclamation, "Falta Informacion")
            txtUsuario.Focus()
            Exit Sub
        End If
        If txtPassword.Text = "" Then
            MsgBox("No indico el password del usuario.", MsgBoxStyle.Exclamation, "Falta Informacion")
            txtPassword.Focus()
            Exit Sub
        End If
        If cboFuncionario.SelectedItem = Nothing Then
            MsgBox("No indico el funcionario.", MsgBoxStyle.Exclamation, "Falta Informacion")
            cboFuncionario.Focus()
            Exit Sub
        End If
        loUsuarios.Id = Val(lblId.Text)
        loUsuarios.Nombre = txtUsuario.Text
        loUsuarios.Contra = txtPassword.Text
        ' Each record saved from this form is marked active.
        loUsuarios.Activo = True

        ' The employee id comes from the five-character suffix of the selected employee item.
        loUsuarios.IdFuncionario = Val(Microsoft.VisualBasic.Right(cboFuncionario.SelectedItem, 5))

        If Val(lblId.Text) = 0 Then
            'Guardar...
            lblId.Text = loUsuarios.pcfGuardar()
            If Val(lblId.Text) = 0 Then
                MsgBox("Error al guardar el registro.", MsgBoxStyle.Information, "Usuarios")
                ' On failure the form stays in edit mode with its input, so the user can retry.
                Exit Sub
            Else
                MsgBox("Se ha guardado el registro correctamente.", MsgBoxStyle.Information, "Usuarios")
            End If
        Else
            'modificar...
            loUsuarios.Id = Val(lblId.Text)
            ' The id is already in lblId from plCargarItem, and the update uses it.
            loUsuarios.pcfModificar()
            MsgBox("Se ha modificado el registro correctamente.", MsgBoxStyle.Information, "Usuarios")
        End If
        ' The form is cleared and returned to browse mode after a save or a change; a failed insert
        ' left above.
        plLimpiarControles()  ' metodo que deja los txt, cmb y lbl en blanco    
        plCargarGrid()
        plHabilitarControles(False)
    End Sub

    ''' <summary>
    ''' Shows the permissions button hidden by tsbNuevo_Click again.
    ''' </summary>
    Private Sub tsbGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbGuardar.Click
        plGuardar()
        cmdPermisos.Visible = True
    End Sub

    ''' <summary>
    ''' Drops any input without saving and returns to browse mode.
    ''' </summary>
    Private Sub tsbCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbCancelar.Click
        plLimpiarControles()
        plHabilitarControles(False)
        cmdPermisos.Visible = True
    End Sub

    Private Sub tsbSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Choosing an area reloads the departments using the area's five-character id and empties the
    ''' employees, so no stale employee from another area stays selectable.
    ''' </summary>
    Private Sub cboArea_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboArea.SelectedIndexChanged
        If cboArea.SelectedItem = Nothing Then Exit Sub
        pfCargarComboCat(cboDepartamento, eCatalogo.eiDepartamentos, Val(Microsoft.VisualBasic.Right(cboArea.SelectedItem, 5)))
        cboFuncionario.Items.Clear()
    End Sub

    ''' <summary>
    ''' Choosing a department reloads the employees for that department's id.
    ''' </summary>
    Private Sub cboDepartamento_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDepartamento.SelectedIndexChanged
        If cboDepartamento.SelectedItem = Nothing Then Exit Sub
        pfCargarComboCat(cboFuncionario, eCatalogo.eiFuncionarios, Val(Microsoft.VisualBasic.Right(cboDepartamento.SelectedItem, 5)))
    End Sub


    Private Sub cmdPermisos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPermisos.Click
        ' Permissions open only for a user that has an id, meaning one loaded or just saved, and
        ' the dialog is modal.
        If Val(lblId.Text) = 0 Then Exit Sub
        Dim loFrm As New frmPermisos
        loFrm.ShowDialog()
    End Sub
End Class
