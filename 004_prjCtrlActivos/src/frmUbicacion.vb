' Lists locations from prjNegocios.cUbicacion in a flex grid, lets the user add, modify or delete
' them, and can hand the selected location back to the form named in Tag. plCargarGrid rebuilds
' the grid on load and after a delete. Column 0 holds the id, hidden by zero width, and column 1
' the description. The other handlers read both values from the grid's current row.
Option Strict Off
Option Explicit On
Friend Class frmUbicacion
    Inherits System.Windows.Forms.Form

    Private Sub frmUbicacion_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Call plCargarGrid()
    End Sub

    Public Sub plCargarGrid()
        Dim rs As ADODB.Recordset
        Dim i As Short
        Dim lobjUbicacion As New prjNegocios.cUbicacion
        ' Resetting to the header row alone clears any rows from an earlier load.
        grdGrid.Cols = 2
        grdGrid.Rows = 1
        grdGrid.FixedCols = 0
        grdGrid.set_TextMatrix(0, 0, "Id")
        grdGrid.set_TextMatrix(0, 1, "Ubicacion")

        ' A zero width hides the id, but handlers can still read it through TextMatrix.
        grdGrid.set_ColWidth(0, 0)
        grdGrid.set_ColWidth(1, 5750)

        rs = lobjUbicacion.pcfBuscarRS(0)
        ' With no recordset, the grid keeps just its header row.
        If rs Is Nothing Then Exit Sub
        ' Three records give four rows: header row 0, then rows 1 to 3 filled by the loop, which
        ' starts at i = 1.
        grdGrid.Rows = rs.RecordCount + 1

        i = 1
        Do While Not rs.EOF
            grdGrid.set_TextMatrix(i, 0, Val(pfCampo(rs, "ubiId")))
            grdGrid.set_TextMatrix(i, 1, pfCampo(rs, "ubiDescripcion"))
            i = i + 1
            rs.MoveNext()
        Loop

    End Sub

    Private Sub tsbSalir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub

    Private Sub tsbNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbNuevo.Click
        Dim frmUbicacionAgr As New frmUbicacionAgregar
        frmUbicacionAgr.ShowDialog()
        frmUbicacionAgr.Dispose()
    End Sub

    Private Sub tsbModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbModificar.Click
        Dim frmUbicacionMod As New frmUbicacionModificar
        ' The modify dialog receives the id in the description box's Tag and the text in its Text
        ' before it is shown.
        frmUbicacionMod.txtDescripcion.Tag = Val(grdGrid.get_TextMatrix(grdGrid.Row, 0))
        frmUbicacionMod.txtDescripcion.Text = grdGrid.get_TextMatrix(grdGrid.Row, 1)
        frmUbicacionMod.ShowDialog()
        frmUbicacionMod.Dispose()
    End Sub

    Private Sub tsbEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbEliminar.Click
        Dim liResp As MsgBoxResult
        Dim lobjUbicacion As New prjNegocios.cUbicacion

        ' Val gives 0 for the header text "Id" or an empty cell, so there is no record to delete.
        If Val(grdGrid.get_TextMatrix(grdGrid.Row, 0)) = 0 Then Exit Sub

        liResp = MsgBox("Esta seguro de que desea eliminar el registro: " & vbCrLf & grdGrid.get_TextMatrix(grdGrid.Row, 1), MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Eliminar Registro")
        If liResp = MsgBoxResult.No Then Exit Sub

        lobjUbicacion.Id = CInt(Val(grdGrid.get_TextMatrix(grdGrid.Row, 0)))
        lobjUbicacion.pcfEliminar()
        MsgBox("Se ha eliminado el registro con exito.", MsgBoxStyle.Information, "Ubicaciones")

        ' Reloading removes the deleted row from the grid.
        Call plCargarGrid()

    End Sub

    Private Sub grdGrid_KeyPressEvent(ByVal sender As System.Object, ByVal e As AxMSFlexGridLib.DMSFlexGridEvents_KeyPressEvent) Handles grdGrid.KeyPressEvent
        ' keyAscii is compared with the key codes 13 (Enter) and 27 (Escape).
        If e.keyAscii = System.Windows.Forms.Keys.Enter Then Call plRegresaPrevForm()
        If e.keyAscii = System.Windows.Forms.Keys.Escape Then Me.Close()
    End Sub

    Public Sub plRegresaPrevForm()
        Dim ltIndex As Integer

        ' With any other Tag value, Enter does nothing.
        If Me.Tag = "frmFuncionarios" Then
            ' The caller's combo is refilled first, so a location added here can be found in it.
            Call mdlFunciones.pfCargarComboCat(My.Forms.frmFuncionarios.cboUbicacion, mdlFunciones.eCatalogo.eiUbicacion, "")

            ' The search text is the description, 300 spaces, then the id. FindString returns -1
            ' when no item starts with it, and the form then stays open.
            ltIndex = My.Forms.frmFuncionarios.cboUbicacion.FindString(grdGrid.get_TextMatrix(grdGrid.Row, 1) & Space(300) & grdGrid.get_TextMatrix(grdGrid.Row, 0))
            If ltIndex < 0 Then Exit Sub
            My.Forms.frmFuncionarios.cboUbicacion.SelectedItem = My.Forms.frmFuncionarios.cboUbicacion.Items(ltIndex)
            Me.Close()
        ElseIf Me.Tag = "frmBienes" Then
            Call mdlFunciones.pfCargarComboCat(My.Forms.frmBienes.cboUbicacion, mdlFunciones.eCatalogo.eiUbicacion, "")

            ltIndex = My.Forms.frmBienes.cboUbicacion.FindString(grdGrid.get_TextMatrix(grdGrid.Row, 1) & Space(300) & grdGrid.get_TextMatrix(grdGrid.Row, 0))
            If ltIndex < 0 Then Exit Sub
            My.Forms.frmBienes.cboUbicacion.SelectedItem = My.Forms.frmBienes.cboUbicacion.Items(ltIndex)
            Me.Close()

        End If

    End Sub

End Class
