Imports prjNegocios

''' <summary>
''' The catalogue of asset states. A state that inactivates the asset takes it out of use when an
''' asset is given that state. Opened from frmBienes (Tag "frmBienes"), Enter or a double click on
''' a state selects it in that form's state list and closes this one.
''' </summary>
Partial Friend Class frmEstadodeBienes
    Inherits System.Windows.Forms.Form

    Private Sub frmEstadodeBienes_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        plCargarGrid()
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from the states returned by pcfBuscarRS: column 0 is the Id, 1 the
    ''' description, and 2 "Si" or "No" for the inactivating flag. The grid is cleared first, so a
    ''' Nothing recordset leaves it empty.
    ''' </summary>
    Public Sub plCargarGrid()
        Dim rs As ADODB.Recordset = New cEstadoBien().pcfBuscarRS()
        grdEstados.Rows.Clear()
        If rs Is Nothing Then Exit Sub
        Do While Not rs.EOF
            ' The flag is stored as text in column 2. grdEstados_SelectionChanged turns it back
            ' into the check box by comparing it with "Si".
            grdEstados.Rows.Add(Val(pfCampo(rs, "estIdEstado")), pfCampo(rs, "estDescEstado"), IIf(pfCampo(rs, "estInactivaBien") = True, "Si", "No"))
            rs.MoveNext()
        Loop
    End Sub

    ''' <summary>The Id of the selected row, 0 when none is selected.</summary>
    Private Function lfIdSeleccionado() As Long
        ' cmdModificar_Click, cmdEliminar_Click and plRegresaPrevForm all read 0 as "no row", so
        ' none of them act without a selection.
        If grdEstados.CurrentRow Is Nothing Then Return 0
        Return Val(grdEstados.CurrentRow.Cells(0).Value)
    End Function

    Private Sub grdEstados_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdEstados.SelectionChanged
        ' Rows.Clear in plCargarGrid can leave no current row, and this exit keeps the edit fields
        ' as they were in that case.
        If grdEstados.CurrentRow Is Nothing Then Exit Sub
        txtDescripcion.Text = grdEstados.CurrentRow.Cells(1).Value
        chkInactivaBien.Checked = (grdEstados.CurrentRow.Cells(2).Value = "Si")
    End Sub

    ''' <summary>
    ''' Agregar ignores the selected row and inserts a new state from the edit fields.
    ''' </summary>
    Private Sub cmdAgregar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAgregar.Click
        Dim oEstado As New cEstadoBien
        If txtDescripcion.Text = "" Then
            MsgBox("No indico la descripcion del estado.", MsgBoxStyle.Exclamation, "Falta Informacion")
            txtDescripcion.Focus()
            Exit Sub
        End If
        oEstado.Descripcion = txtDescripcion.Text
        oEstado.InactivaBien = chkInactivaBien.Checked
        ' A result of 0 from pcfGuardar is read as failure, and the grid is then not reloaded.
        If oEstado.pcfGuardar() = 0 Then
            MsgBox("Error al guardar el registro.", MsgBoxStyle.Exclamation, "Estados de los Bienes")
            Exit Sub
        End If
        plCargarGrid()
    End Sub

    Private Sub cmdModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdModificar.Click
        Dim oEstado As New cEstadoBien
        ' The selection is checked before the description, so with no row selected the button does
        ' nothing and shows no message.
        If lfIdSeleccionado() = 0 Then Exit Sub
        If txtDescripcion.Text = "" Then
            MsgBox("No indico la descripcion del estado.", MsgBoxStyle.Exclamation, "Falta Informacion")
            txtDescripcion.Focus()
            Exit Sub
        End If
        oEstado.Id = lfIdSeleccionado()
        oEstado.Descripcion = txtDescripcion.Text
        oEstado.InactivaBien = chkInactivaBien.Checked
        ' The edit fields were filled from the selected row by grdEstados_SelectionChanged, so
        ' whatever was changed in them replaces that row's values. The grid is reloaded whatever
        ' pcfModificar does.
        oEstado.pcfModificar()
        plCargarGrid()
    End Sub

    Private Sub cmdEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEliminar.Click
        Dim oEstado As New cEstadoBien
        If lfIdSeleccionado() = 0 Then Exit Sub
        ' The question shows the description of the row about to be deleted, and only a No answer
        ' cancels.
        If MsgBox("Esta seguro de que desea eliminar el registro: " & vbCrLf & grdEstados.CurrentRow.Cells(1).Value, MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Eliminar Registro") = MsgBoxResult.No Then Exit Sub
        oEstado.Id = lfIdSeleccionado()
        oEstado.pcfEliminar()
        plCargarGrid()
    End Sub

    Private Sub cmdCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCerrar.Click
        Me.Close()
    End Sub

    Private Sub grdEstados_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdEstados.CellDoubleClick
        plRegresaPrevForm()
    End Sub

    Private Sub grdEstados_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grdEstados.KeyDown
        ' Enter is marked handled and then does the same as a double click.
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            plRegresaPrevForm()
        End If
    End Sub

    ''' <summary>
    ''' Acts only when the form was opened with Tag "frmBienes" and a row is selected. Otherwise
    ''' Enter and double click leave this form open.
    ''' </summary>
    Public Sub plRegresaPrevForm()
        Dim liIndice As Integer
        If Me.Tag = "frmBienes" AndAlso lfIdSeleccionado() <> 0 Then
            ' frmBienes.cboEstado is reloaded first, so a state added here is in its list before
            ' it is searched for.
            Call pfCargarComboCat(frmBienes.cboEstado, eCatalogo.eiEstado, "")
            ' FindString returns the first item that begins with this text: the description, 300
            ' spaces, then the Id. The state is found only if the combo lists it in that form, and
            ' -1 leaves the combo's selection unchanged.
            liIndice = frmBienes.cboEstado.FindString(grdEstados.CurrentRow.Cells(1).Value & Space(300) & lfIdSeleccionado())
            If liIndice <> -1 Then frmBienes.cboEstado.SelectedItem = frmBienes.cboEstado.Items.Item(liIndice)
            Me.Close()
        End If
    End Sub
End Class
