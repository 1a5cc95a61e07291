' Lists asset categories in a flex grid and lets the user add, edit or delete them, rebuilding the
' grid after each dialog or deletion. pCargarGrid fills the grid from the recordset returned by
' cCategoBienes, with the id in hidden column 0 and the description in column 1. Edit, delete and
' selection all read the current row, and a zero id marks the header row. When the form's Tag is
' "frmBienes", pressing Enter hands the chosen category back to that form's combo box.
Imports prjNegocios

Friend Class frmcategoriadebienes
	Inherits System.Windows.Forms.Form

    Private Sub frmcategoriadebienes_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        pCargarGrid()

    End Sub
    Public Sub pCargarGrid()
        Dim lRs As ADODB.Recordset
        Dim x As Short
        Dim oCategBienes As New cCategoBienes
        ' The grid is cut back to the header row first, so repeated calls leave no stale rows.
        grdGrid.Cols = 2
        grdGrid.Rows = 1
        grdGrid.FixedCols = 0
        grdGrid.set_TextMatrix(0, 0, "Id")
        grdGrid.set_TextMatrix(0, 1, "Categorias")
        ' Width 0 hides the id column while its value stays readable by the handlers.
        grdGrid.set_ColWidth(0, 0)
        grdGrid.set_ColWidth(1, 5750)

        With oCategBienes
            lRs = .pcfBuscarRS
        End With
        ' With no recordset, the grid keeps only its header row.
        If lRs Is Nothing Then Exit Sub

        ' There is one row per record plus the fixed header, which is why x starts at 1.
        grdGrid.Rows = lRs.RecordCount + 1

        x = 1
        Do While Not lRs.EOF
            grdGrid.set_TextMatrix(x, 0, Val(pfCampo(lRs, "catIdCat")))
            grdGrid.set_TextMatrix(x, 1, pfCampo(lRs, "catCatDesc"))
            x = x + 1
            lRs.MoveNext()
        Loop
        lRs.Close()

    End Sub

    Private Sub tsbSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub

    Private Sub tsbNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbNuevo.Click
        Dim lfrmNuevo As New frmagregarcategoriasdebienes
        lfrmNuevo.ShowDialog()
        lfrmNuevo.Dispose()

        pCargarGrid()
    End Sub

    Private Sub tsbModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbModificar.Click
        ' As in delete, the header row (Val gives 0) has no category to edit.
        If Val(grdGrid.get_TextMatrix(grdGrid.Row, 0)) = 0 Then Exit Sub
        Dim lfrmNuevo As New frmModificarCategoriadeBienes
        ' The Tag carries the category id into the edit dialog.
        lfrmNuevo.txtDescripcion.Tag = Val(grdGrid.get_TextMatrix(grdGrid.Row, 0))
        lfrmNuevo.txtDescripcion.Text = grdGrid.get_TextMatrix(grdGrid.Row, 1)
        lfrmNuevo.ShowDialog()
        lfrmNuevo.Dispose()

        pCargarGrid()
    End Sub

    Private Sub tsbEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbEliminar.Click
        Dim liResp As MsgBoxResult
        Dim loCategoria As New cCategoBienes
        If Val(grdGrid.get_TextMatrix(grdGrid.Row, 0)) = 0 Then Exit Sub

        liResp = MsgBox("Esta seguro de que desea eliminar el registro: " & vbCrLf & grdGrid.get_TextMatrix(grdGrid.Row, 1), _
                        MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Eliminar Registro")

        If liResp = MsgBoxResult.No Then Exit Sub
        loCategoria.Id = Val(grdGrid.get_TextMatrix(grdGrid.Row, 0))
        loCategoria.pcfEliminar()

        MsgBox("Se ha eliminado el registro con exito.", MsgBoxStyle.Information, "Categoria de Bienes")

        pCargarGrid()
    End Sub

    Private Sub grdGrid_KeyPressEvent(ByVal sender As System.Object, ByVal e As AxMSFlexGridLib.DMSFlexGridEvents_KeyPressEvent) Handles grdGrid.KeyPressEvent
        ' keyAscii holds a character code, and Keys.Enter and Keys.Escape equal the codes 13 and
        ' 27 of those keys.
        If e.keyAscii = Keys.Enter Then
            plRegresaPrevForm()
        End If
        If e.keyAscii = Keys.Escape Then
            Me.Close()
        End If
    End Sub
    Sub plRegresaPrevForm()
        Dim liIndice As Integer
        ' From any other caller, Enter does nothing and the form stays open.
        If Me.Tag = "frmBienes" Then
            ' The combo is reloaded first, so a category added here can be found.
            Call pfCargarComboCat(frmBienes.cboCategoria, eCatalogo.eiCategoriaBien, "")
            ' The search text joins the description, 300 spaces and the id, so FindString only
            ' matches an item whose text begins with that same layout.
            liIndice = frmBienes.cboCategoria.FindString(grdGrid.get_TextMatrix(grdGrid.Row, 1) & Space(300) & grdGrid.get_TextMatrix(grdGrid.Row, 0))
            If liIndice <> -1 Then
                frmBienes.cboCategoria.SelectedItem = frmBienes.cboCategoria.Items.Item(liIndice)
            End If
            Me.Close()
        End If

    End Sub


    Private Sub tlbToolbar_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tlbToolbar.ItemClicked


    End Sub
End Class
