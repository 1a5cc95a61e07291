' Windows Forms screen that lists, adds, edits and deletes areas, each with a responsible
' official, through the prjNegocios.cArea business object. A grid shows all areas, and an edit
' panel toggles with the grid and toolbar between browse mode and edit mode. Load fills the grid,
' clears and locks the panel, then fills the official combo. Save inserts when the hidden id label
' is empty or zero and updates otherwise, then reloads and returns to browse mode. When Tag holds
' another form's name, pressing Enter on the grid pushes the highlighted area into that form's
' area combo and closes.
Option Strict Off
Option Explicit On
Imports OpenNETCF.Desktop.Communication
Friend Class frmareas
	Inherits System.Windows.Forms.Form
	
	
	Private Sub frmareas_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		plCargarGrid()
		plLimpiarControles()
		plHabilitarControles(False)

        pfCargarComboCat(cboDirector, eCatalogo.eiFuncionarios, "")
    End Sub
	
	''' <summary>
	''' Edit fields are enabled exactly when the grid and the New/Modify/Delete buttons are
	''' disabled, and Save/Cancel are visible only in edit mode, so a record cannot be picked from
	''' the grid while one is being edited.
	''' </summary>
	Public Sub plHabilitarControles(ByVal pbolEnabled As Boolean)
		txtDescripcion.Enabled = pbolEnabled
		cboDirector.Enabled = pbolEnabled
		cmdDirector.Enabled = pbolEnabled

		grdGrid.Enabled = Not pbolEnabled
		
		tsbNuevo.Enabled = Not pbolEnabled
		tsbModificar.Enabled = Not pbolEnabled
		tsbEliminar.Enabled = Not pbolEnabled
		tsbGuardar.Visible = pbolEnabled
		tsbCancelar.Visible = pbolEnabled
	End Sub
	
	Public Sub plCargarGrid()
		Dim rsData As ADODB.Recordset
		Dim icount As Short
		
		Dim objArea As New prjNegocios.cArea
		With objArea
			
			With grdGrid
				' Columns 0 and 3 have width 0, so the area id and official id are hidden but
				' still readable by the handlers that take the id from column 0.
				.Cols = 4
				.Rows = 2
				.FixedCols = 0
				.set_TextMatrix(0, 0, "Id")
				.set_TextMatrix(0, 1, "Area")
				.set_TextMatrix(0, 2, "Empleado")
				.set_TextMatrix(0, 3, "ID Funcionario")
				
				.set_ColWidth(0, 0)
				.set_ColWidth(1, 3000)
                .set_ColWidth(2, 3000)
                .set_ColWidth(3, 0)
            End With
			rsData = .pcfBuscarRS()
			
			' With no recordset the grid keeps the header plus one empty row from Rows = 2, and
			' that empty row's id reads as 0 through Val.
			If (rsData Is Nothing) Then Exit Sub
			
			With grdGrid
				' Row 0 is the header, so data starts at row 1; for example three records give
				' Rows = 4, filled at rows 1 to 3.
				.Rows = rsData.RecordCount + 1
				
				icount = 1
				
				Do While Not rsData.EOF
					.set_TextMatrix(icount, 0, Val(pfCampo(rsData, "areIdArea")))
					.set_TextMatrix(icount, 1, pfCampo(rsData, "areDesc"))
                    .set_TextMatrix(icount, 2, pfCampo(rsData, "funNombre") & " " & pfCampo(rsData, "funApePat") & " " & pfCampo(rsData, "funApeMat"))
					.set_TextMatrix(icount, 3, pfCampo(rsData, "areIdFun"))
					
					icount = icount + 1
					rsData.MoveNext()
				Loop 
			End With
		End With
	End Sub
	
	Public Sub plCargarItem(ByVal plngId As Long)
		Dim objArea As New prjNegocios.cArea
		Dim iReg As Integer
		
		With objArea
			.Id = plngId
			.pcfBuscar()
			
			' An Id of 0 after the lookup is treated as no record found, and the panel is cleared.
			If .Id = 0 Then
				plLimpiarControles()
			Else
				' The search text is the name, 300 spaces, then the id; FindString matches by
				' prefix, and on -1 the current selection is left as it was.
				iReg = cboDirector.FindString(.Funcionario & Space(300) & CStr(.IdFuncionario))
                If iReg <> -1 Then cboDirector.SelectedItem = cboDirector.Items.Item(iReg)
				
				lblId.Text = CStr(.Id)
				txtDescripcion.Text = .Descripcion
			End If
		End With
	End Sub
	
	Public Sub plLimpiarControles()
		cboDirector.SelectedItem = Nothing
		lblId.Text = ""
		txtDescripcion.Text = ""
	End Sub
	
	Private Sub tsbNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbNuevo.Click
		plLimpiarControles()
		plHabilitarControles(True)
		
		txtDescripcion.Focus()
	End Sub
	
	Private Sub tsbModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbModificar.Click
		' One row means only the header is present, so there is no record to edit.
		If grdGrid.Rows <= 1 Then Exit Sub
		
		plCargarItem(Val(grdGrid.get_TextMatrix(CInt(grdGrid.Row), 0)))
		plHabilitarControles(True)
		txtDescripcion.Focus()
	End Sub
	
	Private Sub tsbEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbEliminar.Click
		Dim nResp As MsgBoxResult
        Dim objArea As New prjNegocios.cArea

		If grdGrid.Rows <= 1 Then Exit Sub
		
		' An id of 0, as in the empty placeholder row, is skipped.
		If Val(grdGrid.get_TextMatrix(CInt(grdGrid.Row), 0)) = 0 Then Exit Sub
		
		nResp = MsgBox("Esta seguro de que desea eliminar el registro: " & vbCrLf & grdGrid.get_TextMatrix(CInt(grdGrid.Row), 1), MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Eliminar Registro")
		If nResp = MsgBoxResult.No Then Exit Sub
		
		Try
			With objArea
				.Id = Val(grdGrid.get_TextMatrix(CInt(grdGrid.Row), 0))
				.pcfEliminar()
			End With
			
			MsgBox("Se ha eliminado el registro con exito.", MsgBoxStyle.Information, "Áreas")
		Catch excep As Exception
			' One specific error number gets the related-department message; any other error shows
			' the raw exception text.
			If Err.Number = -2147217873 Then
				MsgBox("No se puede eliminar el registro por que hay un departamento relacionado a esta Área." & vbCrLf & vbCrLf & excep.Message, MsgBoxStyle.Critical, Me.Text)
			Else
				MsgBox(excep.Message, MsgBoxStyle.Critical, "Error en " & Me.Text)
			End If
		End Try
		
		' The grid is reloaded whether or not the deletion succeeded.
		plCargarGrid()
    End Sub

    Public Sub plGuardar()
        Dim objEstado As New prjNegocios.cEstadoBien
        Dim objArea As prjNegocios.cArea

        objArea = New prjNegocios.cArea

        If txtDescripcion.Text = "" Then
            MsgBox("No indico la descripcion del estado del bien.", MsgBoxStyle.Exclamation, "Falta Informacion")
            txtDescripcion.Focus()
        Else
            With objArea
                .Id = Val(lblId.Text)
                .Descripcion = txtDescripcion.Text
                ' The official id is read from the last five characters of the selected item's
                ' text; for example "Juan" + 300 spaces + "42" ends in "   42", and Val gives 42.
                ' With no selection CStr gives an empty string, and Val gives 0.
                .IdFuncionario = Val(Strings.Right(CStr(cboDirector.SelectedItem), 5))
                .Activo = True

                ' An empty or zero id means a new record; pcfGuardar's result becomes the id, and
                ' 0 is taken as failure, which exits early and leaves the form in edit mode.
                If Val(lblId.Text) = 0 Then
                    lblId.Text = CStr(.pcfGuardar())
                    If Val(lblId.Text) = 0 Then
                        MsgBox("Error al guardar el registro.", MsgBoxStyle.Information, "Áreas")
                        Exit Sub
                    Else
                        MsgBox("Se ha guardado el registro correctamente.", MsgBoxStyle.Information, "Áreas")
                    End If
                Else
                    .Id = Val(lblId.Text)
                    .pcfModificar()
                    MsgBox("Se ha modificado el registro.", MsgBoxStyle.Information, "Áreas")
                End If

                ' Reached only on success: the panel is cleared, the grid refreshed and browse
                ' mode restored.
                plLimpiarControles()
                Call plCargarGrid()
                plHabilitarControles(False)
        End With
        End If
    End Sub

    Private Sub tsbGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbGuardar.Click
        plGuardar()
    End Sub
	
	Private Sub tsbCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbCancelar.Click
		plLimpiarControles()
		plHabilitarControles(False)
	End Sub
	
	Private Sub tsbSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSalir.Click
        Close()
    End Sub

    Private Sub cmdDirector_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDirector.Click
        ' Stops the officials form from being opened again from an areas form that the officials
        ' form itself opened, which would otherwise nest the two dialogs.
        If Me.Tag = "frmFuncionarios" Then Exit Sub

        Dim nForm As New frmFuncionarios

        ' The Tag marks the caller, and the navigation buttons to other catalogs are hidden in the
        ' child form.
        nForm.Tag = "frmAreas"

        nForm.cmdAreas.Visible = False
        nForm.cmdDepartamentos.Visible = False
        nForm.cmdUbicacion.Visible = False

        ' Shown modally; the form is disposed once the user closes it.
        nForm.ShowDialog()
        nForm.Dispose()
    End Sub

    Private Sub grdGrid_DblClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grdGrid.DblClick

        If grdGrid.Rows <= 1 Then Exit Sub

        plCargarItem(Val(grdGrid.get_TextMatrix(CInt(grdGrid.Row), 0)))

    End Sub

    Private Sub grdGrid_KeyPressEvent(ByVal sender As System.Object, ByVal e As AxMSFlexGridLib.DMSFlexGridEvents_KeyPressEvent) Handles grdGrid.KeyPressEvent

        ' Enter (13) sends the highlighted row back to the form named in Tag.
        If e.keyAscii = 13 Then
            Call plRegresaPrevForm()
        End If

        If e.keyAscii = 27 Then
        End If

    End Sub

    Public Sub plRegresaPrevForm()
        Dim iReg As Integer

        'empleados
        If Me.Tag = "frmFuncionarios" Then
            ' The default instance's combo is reloaded first so that newly added areas appear,
            ' then the row is matched by name, 300 spaces and id, taken from grid columns 1 and 0.
            Call pfCargarComboCat(frmFuncionarios.cboFiltroArea, eCatalogo.eiArea, "")
            iReg = frmFuncionarios.cboFiltroArea.FindString(grdGrid.get_TextMatrix(CInt(grdGrid.Row), 1) & Space(300) & grdGrid.get_TextMatrix(CInt(grdGrid.Row), 0))
            If iReg <> -1 Then frmFuncionarios.cboFiltroArea.SelectedItem = frmFuncionarios.cboFiltroArea.Items.Item(iReg)

            ' The form closes only inside a matching Tag branch; with any other Tag, Enter does
            ' nothing.
            Me.Close()
        End If

        'departamentos
        If Me.Tag = "frmDepartamentos" Then
            Call pfCargarComboCat(frmdepartamentos.cboAreaFiltro, eCatalogo.eiArea, "")
            iReg = CInt(frmdepartamentos.cboAreaFiltro.FindString(grdGrid.get_TextMatrix(CInt(grdGrid.Row), 1) & Space(300) & grdGrid.get_TextMatrix(CInt(grdGrid.Row), 0)))
            If iReg <> -1 Then frmdepartamentos.cboAreaFiltro.SelectedItem = frmdepartamentos.cboAreaFiltro.Items.Item(iReg)

            Me.Close()
        End If

        If Me.Tag = "frmOrganizacion" Then
            pfCargarComboCat(frmOrganizacion.cboArea, eCatalogo.eiArea, "")
            iReg = CInt(frmOrganizacion.cboArea.FindString(grdGrid.get_TextMatrix(CInt(grdGrid.Row), 1) & Space(300) & grdGrid.get_TextMatrix(CInt(grdGrid.Row), 0)))
            If iReg <> -1 Then frmOrganizacion.cboArea.SelectedItem = frmOrganizacion.cboArea.Items.Item(iReg)

            Me.Close()
        End If

        'resguardos
        If Me.Tag = "frmResguardos" Then
            Call pfCargarComboCat(frmResguardos.cboAreas, eCatalogo.eiArea, "")
            iReg = frmResguardos.cboAreas.FindString(grdGrid.get_TextMatrix(CInt(grdGrid.Row), 1) & Space(300) & grdGrid.get_TextMatrix(CInt(grdGrid.Row), 0))
            If iReg <> -1 Then frmResguardos.cboAreas.SelectedItem = frmResguardos.cboAreas.Items.Item(iReg)

            Me.Close()
        End If

    End Sub
End Class
