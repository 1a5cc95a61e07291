' Shows the brands of the asset category chosen in the combo box in a two-column flex grid whose
' hidden first column holds each brand id. Changing the category reloads the grid from the full
' brand recordset, filtered by category. The new, modify and delete actions open a dialog or call
' the business object, then reload the grid. When Tag is "frmBienes", pressing Enter on a row
' copies the chosen category and brand back into frmBienes's combo boxes and closes this form.
Imports prjNegocios

Friend Class frmmarcas
	
	Private Sub frmmarcas_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        pLimpiarGrid()
        pfCargarComboCat(cboCategoria, eCatalogo.eiCategoriaBien, "")
        ' Copying the caller's category triggers SelectedIndexChanged when the index changes,
        ' which fills the grid.
        If Me.Tag = "frmBienes" Then
            cboCategoria.SelectedItem = frmBienes.cboCategoria.SelectedItem
        End If
	End Sub
	
    ''' <summary>
    ''' Leaves only the header row. Column 0 has width 0, so the id is hidden but the actions below
    ''' can still read it.
    ''' </summary>
    Sub pLimpiarGrid()
        grdGrid.Cols = 2
        grdGrid.Rows = 1
        grdGrid.FixedCols = 0
        grdGrid.TextMatrix(0, 0) = "Id"
        grdGrid.TextMatrix(0, 1) = "Marcas"
        grdGrid.ColWidth(0) = 0
        grdGrid.ColWidth(1) = 5150
    End Sub

    Sub pCargarGrid()
        Dim i As Short
        Dim lclsMarcas As New cMarca
        Dim lrsMarcas As ADODB.Recordset
        Dim lstrTabla As String
        pLimpiarGrid()
        If cboCategoria.SelectedItem = Nothing Then Exit Sub
        lrsMarcas = lclsMarcas.pcfBuscarRS(0)
        If lrsMarcas Is Nothing Then Exit Sub

        ' The category id is taken from the last five characters of the item text, which Val reads
        ' past leading spaces. For example, an item ending in "   12" gives the filter marIdCat =
        ' 12.
        lrsMarcas.Filter = "(marIdCat = " & Val(Microsoft.VisualBasic.Right(cboCategoria.SelectedItem, 5)) & ")"
        ' Adding 1 to the filtered record count leaves room for the header row, so data rows start
        ' at index 1.
        grdGrid.Rows = lrsMarcas.RecordCount + 1
        grdGrid.ColAlignment(1) = MSFlexGridLib.AlignmentSettings.flexAlignLeftCenter
        i = 1
        Do While Not lrsMarcas.EOF
            grdGrid.TextMatrix(i, 0) = Val(pfCampo(lrsMarcas, lstrTabla & "marIdMarca"))
            grdGrid.TextMatrix(i, 1) = pfCampo(lrsMarcas, lstrTabla & "marDescMarca")
            i = i + 1
            lrsMarcas.MoveNext()
        Loop
    End Sub

    Private Sub tsbSalir_Click(ByVal sender As Object, _
                               ByVal e As System.EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub

    Private Sub cboCategoria_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCategoria.SelectedIndexChanged
        If cboCategoria.SelectedItem = Nothing Then Exit Sub
        pCargarGrid()
    End Sub

    Private Sub tsbNuevo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbNuevo.Click
        Dim frmAgregar As New frmagregarmarcas1
        Dim Indice As Integer

        pfCargarComboCat(frmAgregar.cboCategoria, eCatalogo.eiCategoriaBien, "")

        ' FindString does a prefix match on the category text and returns -1 when nothing matches,
        ' in which case the dialog opens with no category selected.
        If Not cboCategoria.SelectedItem = Nothing Then
            Indice = frmAgregar.cboCategoria.FindString(cboCategoria.SelectedItem)
            If Not Indice = -1 Then
                frmAgregar.cboCategoria.SelectedItem = frmAgregar.cboCategoria.Items(Indice)
            End If
        End If

        frmAgregar.ShowDialog()
        frmAgregar.Dispose()
        pCargarGrid()
    End Sub

    Private Sub tsbModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbModificar.Click
        Dim frmModificar As New frmmodificarmarcas1
        Dim Indice As Integer
        ' A row count of 1 or less means only the header exists, so there is nothing to modify.
        If grdGrid.Rows <= 1 Then Exit Sub
        pfCargarComboCat(frmModificar.cboCategoria, eCatalogo.eiCategoriaBien, "")

        If Not cboCategoria.SelectedItem = Nothing Then
            Indice = frmModificar.cboCategoria.FindString(cboCategoria.SelectedItem)
            If Not Indice = -1 Then
                frmModificar.cboCategoria.SelectedItem = frmModificar.cboCategoria.Items(Indice)
            End If
        End If

        ' The dialog gets the brand id through its Tag and gets the current description in its
        ' text box.
        frmModificar.Tag = Val(grdGrid.TextMatrix(grdGrid.Row, 0))
        frmModificar.txtDescripcion.Text = grdGrid.TextMatrix(grdGrid.Row, 1)

        frmModificar.ShowDialog()
        frmModificar.Dispose()
        pCargarGrid()
    End Sub

    Private Sub tsbEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbEliminar.Click
        Dim lclsMarcas As New cMarca
        Dim llngResp As MsgBoxResult
        ' The header row's "Id" and any blank id both give Val 0, so this exits when no real brand
        ' is selected.
        If Val(grdGrid.TextMatrix(grdGrid.Row, 0)) = 0 Then Exit Sub

        llngResp = MsgBox("Esta seguro de que desea eliminar el registro: " & vbCrLf & grdGrid.TextMatrix(grdGrid.Row, 1), MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Eliminar Registro")
        If llngResp = vbNo Then Exit Sub
        lclsMarcas.Id = Val(grdGrid.TextMatrix(grdGrid.Row, 0))
        lclsMarcas.pcfEliminar()
        MsgBox("Se ha eliminado el registro con exito.", MsgBoxStyle.Information, "Categoria de Bienes")
        pCargarGrid()
    End Sub

    Private Sub grdGrid_KeyPressEvent(ByVal sender As Object, ByVal e As AxMSFlexGridLib.DMSFlexGridEvents_KeyPressEvent) Handles grdGrid.KeyPressEvent
        ' Enter returns the selection to the calling form, and Escape closes this form.
        If e.keyAscii = System.Windows.Forms.Keys.Return Then
            plRegresaPrevForm()
        End If
        If e.keyAscii = System.Windows.Forms.Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Sub plRegresaPrevForm()
        Dim Indice As Integer
        Dim lclsMarcas As cMarca
        Dim lclsCatBienes As cCategoBienes
        ' If the form was opened from elsewhere, Enter does nothing.
        If Me.Tag = "frmBienes" Then
            lclsMarcas = New cMarca
            lclsCatBienes = New cCategoBienes
            lclsMarcas.Id = Val(grdGrid.TextMatrix(grdGrid.Row, 0))
            lclsMarcas.pcfBuscar()
            lclsCatBienes.Id = lclsMarcas.IdCatBienes
            lclsCatBienes.pcfBuscar()
            ' Combo items are built as the description, then 300 spaces, then the id, so the same
            ' key is rebuilt here to find the matching item.
            Indice = cboCategoria.FindString((lclsCatBienes.Descripcion & Space(300)) & lclsCatBienes.Id)
            If Not Indice = -1 Then
                cboCategoria.SelectedItem = cboCategoria.Items(Indice)
            End If
            ' The brand combo on frmBienes is reloaded with that category's brands before the
            ' brand is selected in it.
            pfCargarComboCat(frmBienes.cboMarca, eCatalogo.eiMarca, CStr(lclsMarcas.IdCatBienes))
            Indice = frmBienes.cboMarca.FindString((lclsMarcas.Descripcion & Space(300)) & lclsMarcas.Id)
            If Not Indice = -1 Then
                frmBienes.cboMarca.SelectedItem = frmBienes.cboMarca.Items(Indice)
            End If
            Me.Close()
        End If
    End Sub

    Private Sub grdGrid_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdGrid.Enter
    End Sub
End Class
