' Maintains the employee catalog: a grid lists the employees of the department chosen in two
' filter combos, and an edit panel adds, changes or deletes one record through
' prjNegocios.cFuncionarios. plHabilitarControles switches between browse mode (grid, filters and
' toolbar actions live) and edit mode (fields plus Save/Cancel), and each save or cancel clears
' the panel and returns to browse mode. Combo entries carry their record id in their last five
' characters, read everywhere with Val(Strings.Right(..., 5)). The form's Tag names the form that
' opened it, and pressing Enter in the grid hands the chosen employee back to that form. A card
' reader reached over Winsock can fill the payroll key.
Option Strict Off
Option Explicit On
Friend Class frmFuncionarios
    Inherits System.Windows.Forms.Form

    Private Sub frmFuncionarios_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        ' Clearing first also builds the job-title autocomplete list, so it is ready before any
        ' edit starts.
        Call plLimpiarControles()
        ' Passing 0 converts to False under Option Strict Off, so the form opens in browse mode.
        Call plHabilitarControles(0)
        ' No filter department is selected yet, so the department id parses as 0 and the grid
        ' normally shows only headers or no matching rows.
        Call plCargarGrid()

        '---Cargar el combo que filtra las areas existentes.
        pfCargarComboCat(cboFiltroArea, eCatalogo.eiArea, "")
        pfCargarComboCat(cboArea, eCatalogo.eiArea, "")
        '---Cargar el combo de las ubicaciones
        pfCargarComboCat(cboUbicacion, eCatalogo.eiUbicacion, "")
    End Sub

    ''' <summary>
    ''' Every control is set from the one flag, edit widgets to the flag and browse widgets to its
    ''' negation, so the two groups are never live together. Callers pass 0 or 1, which convert to
    ''' False or True.
    ''' </summary>
    Public Sub plHabilitarControles(ByVal pbolEnabled As Boolean)

        cboArea.Enabled = pbolEnabled
        cboDepartamento.Enabled = pbolEnabled
        cboUbicacion.Enabled = pbolEnabled
        cmdUbicacion.Enabled = pbolEnabled

        txtNombre.Enabled = pbolEnabled
        txtAPaterno.Enabled = pbolEnabled
        txtAMaterno.Enabled = pbolEnabled
        txtPuesto.Enabled = pbolEnabled
        txtClaveNomina.Enabled = pbolEnabled

        cmdLeer.Enabled = pbolEnabled

        chkAutorizado.Enabled = pbolEnabled

        grdGrid.Enabled = Not pbolEnabled
        cboFiltroArea.Enabled = Not pbolEnabled
        cboFiltroDepartamento.Enabled = Not pbolEnabled
        cmdAreas.Enabled = Not pbolEnabled
        cmdDepartamentos.Enabled = Not pbolEnabled

        tsbNuevo.Enabled = Not pbolEnabled
        tsbModificar.Enabled = Not pbolEnabled
        tsbEliminar.Enabled = Not pbolEnabled

        tsbGuardar.Visible = pbolEnabled
        tsbCancelar.Visible = pbolEnabled

    End Sub

    ''' <summary>
    ''' Rebuilds the grid from every employee record, keeping only those whose department id matches
    ''' the filter department combo. It is called after saves and deletes and whenever the filter
    ''' department changes.
    ''' </summary>
    Public Sub plCargarGrid()

        Dim oFuncionarios As prjNegocios.cFuncionarios
        Dim rs As ADODB.Recordset
        Dim intI As Short

        oFuncionarios = New prjNegocios.cFuncionarios

        '---Seleccionar los registros que ya han sido guardados en la BD para poder imprimirlos en el grid.
        grdGrid.Cols = 4
        ' Two rows leave one blank data row under the headers if no recordset comes back; that
        ' blank row has an empty Id, which the delete handler rejects.
        grdGrid.Rows = 2
        grdGrid.FixedCols = 0
        grdGrid.set_TextMatrix(0, 0, "Id")
        grdGrid.set_TextMatrix(0, 1, "Apellido Paterno")
        grdGrid.set_TextMatrix(0, 2, "Apellido Materno")
        grdGrid.set_TextMatrix(0, 3, "Nombre(s)")
        ' Column 0 holds the record id at zero width, so it stays hidden but lets the edit and
        ' delete handlers read the selected row's id.
        grdGrid.set_ColWidth(0, 0)
        grdGrid.set_ColWidth(1, 1800)
        grdGrid.set_ColWidth(2, 1800)
        grdGrid.set_ColWidth(3, 2700)

        rs = oFuncionarios.pcfBuscarRS(0)

        If rs Is Nothing Then

        Else
            ' With no department selected, CStr gives an empty string and Val gives 0, so the
            ' filter becomes funIdDepto = 0.
            rs.Filter = "(funIdDepto = " & Val(Strings.Right(CStr(cboFiltroDepartamento.SelectedItem), 5)) & ")"
            ' The row count follows the filtered record count plus the header row; no matches
            ' leaves Rows = 1, which the toolbar handlers treat as an empty grid.
            grdGrid.Rows = rs.RecordCount + 1
            intI = 1
            Do While Not rs.EOF
                grdGrid.set_TextMatrix(intI, 0, Val(pfCampo(rs, "funIdFuncionario")))
                grdGrid.set_TextMatrix(intI, 1, pfCampo(rs, "funApePat"))
                grdGrid.set_TextMatrix(intI, 2, pfCampo(rs, "funApeMat"))
                grdGrid.set_TextMatrix(intI, 3, pfCampo(rs, "funNombre"))
                intI = intI + 1
                rs.MoveNext()
            Loop
        End If

    End Sub

    ''' <summary>
    ''' Loads one employee by id into the edit panel; an id that comes back as 0 after the lookup
    ''' means no record was found, and the panel is cleared instead.
    ''' </summary>
    Public Sub plCargarItem(ByVal plngId As Long)

        Dim oFuncionarios As prjNegocios.cFuncionarios
        Dim oDeptos As prjNegocios.cDepartamentos
        Dim intI As Integer

        oFuncionarios = New prjNegocios.cFuncionarios

        oFuncionarios.Id = plngId
        oFuncionarios.pcfBuscar()

        If oFuncionarios.Id = 0 Then
            Call plLimpiarControles()
        Else
            'cargar el combo de areas
            '---Cargar el departamento del funcionario en el combo
            oDeptos = New prjNegocios.cDepartamentos
            oDeptos.Id = oFuncionarios.IdDepartamento
            oDeptos.pcfBuscar()

            ' Any nonzero department id counts as True here, so area and department combos are
            ' only positioned when the department lookup found a record.
            If oDeptos.Id Then
                For intI = 0 To cboArea.Items.Count - 1
                    ' An area entry ending in "   12" gives Val 12 and matches a department whose
                    ' IdArea is 12.
                    If Val(Strings.Right(cboArea.Items(intI), 5)) = oDeptos.IdArea Then
                        ' Selecting the area fires cboArea_SelectedIndexChanged, which already
                        ' reloads the department combo for that area.
                        If intI <> -1 Then cboArea.SelectedItem = cboArea.Items(intI)
                        Exit For
                    End If
                Next

                'cargar el combo de departamentos
                pfCargarComboCat(cboDepartamento, eCatalogo.eiDepartamentos, oDeptos.IdArea)

                ' The department list has just been reloaded for this area, so the search only
                ' looks among that area's departments.
                For intI = 0 To cboDepartamento.Items.Count - 1
                    If Val(Strings.Right(cboDepartamento.Items(intI), 5)) = oFuncionarios.IdDepartamento Then
                        If intI <> -1 Then cboDepartamento.SelectedItem = cboDepartamento.Items(intI)
                        Exit For
                    End If
                Next
            End If

            lblId.Text = oFuncionarios.Id
            txtAPaterno.Text = oFuncionarios.APaterno
            txtAMaterno.Text = oFuncionarios.AMaterno
            txtNombre.Text = oFuncionarios.Nombre
            txtPuesto.Text = oFuncionarios.Puesto
            txtClaveNomina.Text = oFuncionarios.ClaveNomina
            chkAutorizado.Checked = oFuncionarios.Activo

            ' If no location entry matches, the combo keeps whatever selection it had before.
            For intI = 0 To cboUbicacion.Items.Count - 1
                If Val(Strings.Right(cboUbicacion.Items(intI), 5)) = oFuncionarios.IdUbicacion Then
                    If intI <> -1 Then cboUbicacion.SelectedItem = cboUbicacion.Items(intI)
                    Exit For
                End If
            Next

        End If

    End Sub

    ''' <summary>
    ''' Resets the edit panel and rebuilds the job-title autocomplete list from the whole job
    ''' catalog on every call, so titles added elsewhere show up the next time the panel is cleared.
    ''' </summary>
    Public Sub plLimpiarControles()

        Dim rs As ADODB.Recordset
        Dim oPuestos As prjNegocios.cPuestos
        Dim hacCadena As AutoCompleteStringCollection

        ' Setting the area to Nothing fires its change handler, which exits early, so the
        ' department combo keeps its current items.
        cboArea.SelectedItem = Nothing
        cboDepartamento.SelectedItem = Nothing
        cboUbicacion.SelectedItem = Nothing

        lblId.Text = ""
        txtAPaterno.Text = ""
        txtAMaterno.Text = ""
        txtNombre.Text = ""
        txtPuesto.Text = ""
        txtClaveNomina.Text = ""
        chkAutorizado.Checked = False

        oPuestos = New prjNegocios.cPuestos
        ' A new collection is built each time rather than appended to, so repeated clears do not
        ' duplicate titles.
        hacCadena = New AutoCompleteStringCollection

        rs = oPuestos.pcfBuscarRS(0)

        If rs Is Nothing Then

        Else
            Do While Not rs.EOF
                hacCadena.Add(pfCampo(rs, "pstPuesto"))
                rs.MoveNext()
            Loop

            txtPuesto.AutoCompleteMode = AutoCompleteMode.Suggest
            txtPuesto.AutoCompleteSource = AutoCompleteSource.CustomSource
            txtPuesto.AutoCompleteCustomSource = hacCadena
        End If

    End Sub

    ''' <summary>
    ''' Starts a new record with Id blank, so plGuardar later inserts rather than updates.
    ''' </summary>
    Private Sub tsbNuevo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbNuevo.Click

        Call plLimpiarControles()
        Call plHabilitarControles(1)

        If Not cboFiltroArea.SelectedItem Is Nothing Then
            ' The area is copied first because its change handler reloads the department combo;
            ' the department selection below only sticks if that reloaded list contains an equal
            ' item.
            cboArea.SelectedItem = cboFiltroArea.SelectedItem
        End If
        If Not cboFiltroDepartamento.SelectedItem Is Nothing Then
            cboDepartamento.SelectedItem = cboFiltroDepartamento.SelectedItem
        End If
        cboArea.Focus()

    End Sub

    Private Sub tsbModificar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbModificar.Click

        ' Rows <= 1 means only the header row is present, so there is no employee to edit.
        If grdGrid.Rows <= 1 Then Exit Sub

        ' The id comes from the hidden column 0 of the current grid row.
        Call plCargarItem(Val(grdGrid.get_TextMatrix(grdGrid.Row, 0)))
        Call plHabilitarControles(1)
        cboArea.Focus()

    End Sub

    Private Sub tsbEliminar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbEliminar.Click

        Dim Button As MsgBoxResult
        Dim oFuncionarios As prjNegocios.cFuncionarios

        oFuncionarios = New prjNegocios.cFuncionarios

        ' Same empty-grid guard as Modify; the next check also rejects a blank data row whose Id
        ' parses as 0.
        If grdGrid.Rows <= 1 Then Exit Sub

        If Val(grdGrid.get_TextMatrix(grdGrid.Row, 0)) = 0 Then Exit Sub

        Button = MsgBox("Esta seguro de que desea eliminar el registro: " & vbCrLf _
                & grdGrid.get_TextMatrix(grdGrid.Row, 1) & " " & grdGrid.get_TextMatrix(grdGrid.Row, 2) & " " & grdGrid.get_TextMatrix(grdGrid.Row, 3), _
            MsgBoxStyle.Question + MsgBoxStyle.YesNo, _
            "Eliminar Registro")

        If Button = MsgBoxResult.No Then Exit Sub

        ' Deletes by id only; the name columns are used solely in the confirmation text.
        oFuncionarios.Id = Val(grdGrid.get_TextMatrix(grdGrid.Row, 0))
        oFuncionarios.pcfEliminar()
        MsgBox("Se ha eliminado el registro con exito.", MsgBoxStyle.Information, "Empleados Asignados")

        Call plCargarGrid()

    End Sub

    ''' <summary>
    ''' Validates the required fields, then inserts when the panel has no id and updates when it has
    ''' one, and finally returns the form to browse mode with a refreshed grid.
    ''' </summary>
    Public Sub plGuardar()

        Dim oFuncionarios As prjNegocios.cFuncionarios

        oFuncionarios = New prjNegocios.cFuncionarios

        ' Department, paternal surname and first name are required; each failure focuses the
        ' missing field and leaves the form in edit mode.
        If cboDepartamento.SelectedItem = Nothing Then
            MsgBox("No indico el departamento del funcionario.", MsgBoxStyle.Exclamation, "Falta Informacion")
            cboDepartamento.Focus()
            Exit Sub
        End If

        If txtAPaterno.Text = "" Then
            MsgBox("No indico el apellido paterno del funcionario.", MsgBoxStyle.Exclamation, "Falta Informacion")
            txtAPaterno.Focus()
            Exit Sub
        End If

        If txtNombre.Text = "" Then
            MsgBox("No indico el nombre del funcionario.", MsgBoxStyle.Exclamation, "Falta Informacion")
            txtNombre.Focus()
            Exit Sub
        End If

        oFuncionarios.Id = Val(lblId.Text)
        oFuncionarios.APaterno = txtAPaterno.Text
        oFuncionarios.AMaterno = txtAMaterno.Text
        oFuncionarios.Nombre = txtNombre.Text
        oFuncionarios.Puesto = txtPuesto.Text
        oFuncionarios.ClaveNomina = txtClaveNomina.Text
        oFuncionarios.IdDepartamento = Val(Strings.Right(CStr(cboDepartamento.SelectedItem), 5))
        ' With no location selected, CStr gives an empty string, so IdUbicacion is saved as 0.
        oFuncionarios.IdUbicacion = Val(Strings.Right(CStr(cboUbicacion.SelectedItem), 5))
        oFuncionarios.Activo = chkAutorizado.Checked

        If Val(lblId.Text) = 0 Then
            ' The returned new id is written back to lblId; a return of 0 is treated as a failed
            ' insert.
            lblId.Text = CStr(oFuncionarios.pcfGuardar())

            If Val(lblId.Text) = 0 Then
                MsgBox("Error al guardar el registro.", MsgBoxStyle.Information, "Empleados Asignados")
                ' On failure the method stops before the reset, so the entered data stays on
                ' screen in edit mode for another try.
                Exit Sub
            Else
                MsgBox("Se ha guardado el registro correctamente.", MsgBoxStyle.Information, "Empleados Asignados")
            End If
        Else
            oFuncionarios.Id = Val(lblId.Text)
            oFuncionarios.pcfModificar()
            MsgBox("Se ha modificado el registro correctamente.", MsgBoxStyle.Information, "Empleados Asignados")
        End If

        ' Clear, reload and switch mode in that order so the grid shows the saved record and the
        ' panel is empty before browsing resumes.
        Call plLimpiarControles()
        Call plCargarGrid()
        Call plHabilitarControles(0)

    End Sub

    Private Sub tsbGuardar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbGuardar.Click

        Call plGuardar()

    End Sub

    Private Sub tsbCancelar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbCancelar.Click

        Call plLimpiarControles()
        Call plHabilitarControles(0)

    End Sub

    Private Sub tsbSalir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Opens the area catalog modally, tagged so it knows this form opened it.
    ''' </summary>
    Private Sub cmdAreas_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAreas.Click

        Dim frw As frmareas
        frw = New frmareas

        '---Si ya esta desplegada la forma, no desplegarla de nuevo
        If Me.Tag = "frmAreas" Then Exit Sub

        frw.Tag = "frmFuncionarios"

        frw.cmdDirector.Visible = False
        frw.ShowDialog()
        frw.Dispose()

    End Sub

    Private Sub grdGrid_KeyPressEvent(ByVal sender As Object, ByVal e As AxMSFlexGridLib.DMSFlexGridEvents_KeyPressEvent) Handles grdGrid.KeyPressEvent

        Const ENTER As Short = 13
        Const ESC As Short = 27

        If e.keyAscii = ENTER Then
            Call plRegresaPrevForm()
        ElseIf e.keyAscii = ESC Then

        End If
    End Sub

    ''' <summary>
    ''' Returns the selected grid row to the form named in Tag and closes. Each caller's combo is
    ''' reloaded first, then the employee is located by FindString with the text name, paternal and
    ''' maternal surnames, 300 spaces and the hidden id, which matches the start of the combo entry.
    ''' </summary>
    Public Sub plRegresaPrevForm()

        Dim strCadena1 As String
        Dim strCadena2 As String
        Dim strCadena3 As String
        Dim intI As Integer


        ' Only the header row is present, so there is nothing to hand back.
        If grdGrid.Rows = 1 Then Exit Sub

        '---Si la forma de desplego de la forma de areas solo pasar el funcionario.
        If Me.Tag = "frmAreas" Then
            pfCargarComboCat(My.Forms.frmareas.cboDirector, eCatalogo.eiFuncionarios, "")
            strCadena1 = grdGrid.get_TextMatrix(grdGrid.Row, 3) & " " & grdGrid.get_TextMatrix(grdGrid.Row, 1) & " " & grdGrid.get_TextMatrix(grdGrid.Row, 2)
            intI = My.Forms.frmareas.cboDirector.FindString(strCadena1 & Space(300) & grdGrid.get_TextMatrix(grdGrid.Row, 0))
            If intI <> -1 Then My.Forms.frmareas.cboDirector.SelectedItem = My.Forms.frmareas.cboDirector.Items(intI)

            Me.Close()
        End If

        '---Si la forma de desplego de la forma de departamentos solo pasar el funcionario.
        If Me.Tag = "frmDepartamentos" Then
            pfCargarComboCat(My.Forms.frmdepartamentos.cboFuncionario, eCatalogo.eiFuncionarios, "")
            strCadena2 = grdGrid.get_TextMatrix(grdGrid.Row, 3) & " " & grdGrid.get_TextMatrix(grdGrid.Row, 1) & " " & grdGrid.get_TextMatrix(grdGrid.Row, 2)
            intI = My.Forms.frmdepartamentos.cboFuncionario.FindString(strCadena2 & Space(300) & grdGrid.get_TextMatrix(grdGrid.Row, 0))
            If intI <> -1 Then My.Forms.frmdepartamentos.cboFuncionario.SelectedItem = My.Forms.frmdepartamentos.cboFuncionario.Items(intI)

            Me.Close()
        End If

        '---Si la forma de desplego de la forma de organizacion 
        '---se estan pasando lo selected
        If Me.Tag = "frmOrganizacion" Then
            '---cargar el combo de areas
            pfCargarComboCat(My.Forms.frmOrganizacion.cboArea, eCatalogo.eiArea, "")
            ' The caller's area combo is set from this form's filter area, so the caller opens on
            ' the same area and department the user browsed here.
            My.Forms.frmOrganizacion.cboArea.SelectedItem = Me.cboFiltroArea.SelectedItem

            '---Cargar el combo de departamentos
            pfCargarComboCat(My.Forms.frmOrganizacion.cboDepartamento, eCatalogo.eiDepartamentos, Val(Strings.Right(CStr(Me.cboFiltroArea.SelectedItem), 5)))
            My.Forms.frmOrganizacion.cboDepartamento.SelectedItem = Me.cboFiltroDepartamento.SelectedItem

            '---Cargar el combo de funcionarios
            pfCargarComboCat(My.Forms.frmOrganizacion.cboFuncionario, eCatalogo.eiFuncionarios, Val(Strings.Right(CStr(Me.cboFiltroDepartamento.SelectedItem), 5)))

            strCadena3 = grdGrid.get_TextMatrix(grdGrid.Row, 3) & " " & grdGrid.get_TextMatrix(grdGrid.Row, 1) & " " & grdGrid.get_TextMatrix(grdGrid.Row, 2)
            intI = My.Forms.frmOrganizacion.cboFuncionario.FindString(strCadena3 & Space(300) & grdGrid.get_TextMatrix(grdGrid.Row, 0))
            If intI <> -1 Then My.Forms.frmOrganizacion.cboFuncionario.SelectedItem = My.Forms.frmOrganizacion.cboFuncionario.Items(intI)

            Me.Close()
        End If

        '---Si la forma de desplego de la forma de resguardo
        '---hay que ver que combos hay que pasar como selected
        If Me.Tag = "frmResguardos" Then
            '---Cargar el combo de areas
            pfCargarComboCat(My.Forms.frmResguardos.cboAreas, eCatalogo.eiArea, "")
            ' This branch passes only area and department, not the employee row.
            My.Forms.frmResguardos.cboAreas.SelectedItem = Me.cboFiltroArea.SelectedItem
            '---Cargar el combo de departamentos
            pfCargarComboCat(My.Forms.frmResguardos.cboDepartamento, eCatalogo.eiDepartamentos, Val(Strings.Right(CStr(Me.cboFiltroArea.SelectedItem), 5)))
            My.Forms.frmResguardos.cboDepartamento.SelectedItem = Me.cboFiltroDepartamento.SelectedItem
            Me.Close()
        End If

    End Sub

    ''' <summary>
    ''' Opens the department catalog modally with the same Tag guard used for the area form.
    ''' </summary>
    Private Sub cmdDepartamentos_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDepartamentos.Click


        Dim frw As frmdepartamentos
        frw = New frmdepartamentos

        '---Si ya esta desplegada la forma, no desplegarla de nuevo
        If Me.Tag = "frmDepartamentos" Then Exit Sub

        frw.Tag = "frmFuncionarios"
        frw.Visible = False
        frw.ShowDialog()
        frw.Dispose()

    End Sub

    Private Sub cmdUbicacion_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdUbicacion.Click

        Dim frw As frmUbicacion
        frw = New frmUbicacion

        '---Si ya esta desplegada la forma, no desplegarla de nuevo
        If Me.Tag = "frmUbicacion" Then Exit Sub

        ' The default My.Forms instance is tagged and shown here; disposing it afterwards makes
        ' the next access create a fresh instance.
        My.Forms.frmUbicacion.Tag = "frmFuncionarios"
        My.Forms.frmUbicacion.ShowDialog()
        My.Forms.frmUbicacion.Dispose()

    End Sub

    ''' <summary>
    ''' Keeps the edit panel's department list limited to the chosen area; the Nothing check covers
    ''' the clear in plLimpiarControles.
    ''' </summary>
    Private Sub cboArea_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboArea.SelectedIndexChanged

        '---cargar el combo de departamentos
        If cboArea.SelectedItem = Nothing Then Exit Sub

        pfCargarComboCat(cboDepartamento, eCatalogo.eiDepartamentos, Val(Strings.Right(CStr(cboArea.SelectedItem), 5)))

    End Sub

    Private Sub cboFiltroArea_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboFiltroArea.SelectedIndexChanged

        '-- Cargar los departamentos que perteneceen a la area
        If cboFiltroArea.SelectedItem = Nothing Then Exit Sub

        Call pfCargarComboCat(cboFiltroDepartamento, eCatalogo.eiDepartamentos, Val(Strings.Right(CStr(cboFiltroArea.SelectedItem), 5)))
        ' The grid is emptied to its header row until a filter department is chosen, whose change
        ' handler then reloads it.
        grdGrid.Rows = 1

    End Sub

    Private Sub cboFiltroDepartamento_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboFiltroDepartamento.SelectedIndexChanged

        Call plCargarGrid()

    End Sub

    Private Sub Frame1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Frame1.Enter

    End Sub

    ''' <summary>
    ''' Closing first lets Connect start from a closed socket even after an earlier read left it
    ''' open. The host comes from the registry setting, with a built-in default when it is absent.
    ''' </summary>
    Private Sub cmdLeer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdLeer.Click

        Call Winsock1.Close()
        Winsock1.RemoteHost = GetSetting("ControldeActivos", "General", "LectorIP1", "192.168.1.200")
        Winsock1.RemotePort = CInt("10001")
        Call Winsock1.Connect()

    End Sub

    Private Sub Winsock1_DataArrival(ByVal sender As Object, ByVal e As AxMSWinsockLib.DMSWinsockControlEvents_DataArrivalEvent) Handles Winsock1.DataArrival

        Dim Cadena As String
        Cadena = " "

        ' Cadena starts as a string so GetData returns the received bytes as text.
        Winsock1.GetData(Cadena)

        ' An empty packet, a lone Chr(2) packet or one shorter than three characters is ignored and
        ' the socket stays open for the next packet.
        If Cadena = Nothing Then

        ElseIf Cadena = Chr(2) OrElse Len(Cadena) < 3 Then

        Else
            ' The reader's reply carries three trailing characters that are not part of the card
            ' number, so a 10-character reply keeps its first 7.
            Cadena = Strings.Left(Cadena, Len(Cadena) - 3)
            ' Only the payroll key field is filled; the record is not saved until Save is pressed.
            txtClaveNomina.Text = Cadena
            ' The socket is closed after one good read, so each click on cmdLeer yields a single
            ' card number.
            Winsock1.Close()

        End If


    End Sub

    Private Sub Winsock1_ConnectEvent(ByVal sender As Object, ByVal e As System.EventArgs) Handles Winsock1.ConnectEvent

    End Sub


End Class
