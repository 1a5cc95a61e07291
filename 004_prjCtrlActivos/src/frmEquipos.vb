' Lists equipment records in a two-column flex grid and lets the user add, edit or delete them
' from toolbar buttons. plCargarGrid rebuilds the grid from the recordset returned by
' cEquipos.pcfBuscarRS(0) and keeps each record's id in a hidden first column. The edit and delete
' handlers read that id from the selected row. Delete asks for confirmation, calls pcfEliminar and
' then reloads the grid. Pressing Escape in the grid closes the form.
Imports prjCtrlActivos.mdlFunciones
Imports prjNegocios

Public Class frmEquipos

    Private Sub frmEquipos_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        plCargarGrid()
    End Sub

    Public Sub plCargarGrid()
        Dim lintFila As Short
        Dim objEquipos As New cEquipos
        Dim rst As ADODB.Recordset

        '//Carga grid
        grdGrid.Cols = 2
        ' Cutting the grid back to the header row drops any rows from an earlier load, so a reload
        ' after a delete leaves no stale rows.
        grdGrid.Rows = 1
        grdGrid.FixedCols = 0
        grdGrid.set_TextMatrix(0, 0, "Id")
        grdGrid.set_TextMatrix(0, 1, "Equipo")
        ' A width of zero hides the id column, but the value stays readable for edit and delete.
        grdGrid.set_ColWidth(0, 0)
        grdGrid.set_ColWidth(1, Me.Width * 12)

        rst = objEquipos.pcfBuscarRS(0)

        ' With no recordset the grid keeps only its header row.
        If rst Is Nothing Then Exit Sub


        ' The grid has one row per record plus the header at index 0, so data rows start at 1.
        grdGrid.Rows = rst.RecordCount + 1

        lintFila = 1
        Do While Not rst.EOF
            ' Val turns the id text into a number, and non-numeric text becomes 0, which edit and
            ' delete treat as no record.
            grdGrid.set_TextMatrix(lintFila, 0, Val(pfCampo(rst, "equId")))
            grdGrid.set_TextMatrix(lintFila, 1, pfCampo(rst, "equEquipo"))
            lintFila = lintFila + 1
            rst.MoveNext()
        Loop
    End Sub

    Private Sub tsbSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub

    Private Sub tsbNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbNuevo.Click
        Dim objfrmEquiposAgregar As New frmEquiposAgregar

        objfrmEquiposAgregar.ShowDialog()
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
        objfrmEquiposAgregar.Dispose()
    End Sub

    Private Sub tsbModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbModificar.Click
        ' As in delete, the header row (Val gives 0) has no equipment to edit.
        If Val(grdGrid.get_TextMatrix(grdGrid.Row, 0)) = 0 Then Exit Sub
        Dim objfrmEquiposModificar As New frmEquiposModificar

        ' The Tag passes the record id to the edit form, and the Text fills in the current
        ' description.
        objfrmEquiposModificar.txtDescripcion.Tag = Val(grdGrid.get_TextMatrix(grdGrid.Row, 0))
        objfrmEquiposModificar.txtDescripcion.Text = grdGrid.get_TextMatrix(grdGrid.Row, 1)

        objfrmEquiposModificar.ShowDialog()
        objfrmEquiposModificar.Dispose()
    End Sub

    Private Sub tsbEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbEliminar.Click
        Dim lintResp As MsgBoxResult
        Dim objEquipos As New cEquipos

        If Val(grdGrid.get_TextMatrix(grdGrid.Row, 0)) = 0 Then Exit Sub

        lintResp = MsgBox("Esta seguro de que desea eliminar el registro: " & vbCrLf & grdGrid.get_TextMatrix(grdGrid.Row, 1), MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Eliminar Registro")
        If lintResp = MsgBoxResult.No Then Exit Sub

        objEquipos.Id = Val(grdGrid.get_TextMatrix(grdGrid.Row, 0))
        objEquipos.pcfEliminar()
        MsgBox("Se ha eliminado el registro con exito.", MsgBoxStyle.Information, "Equipos")
        ' The grid is reloaded so the deleted row disappears.
        plCargarGrid()
    End Sub

    Private Sub grdGrid_KeyPressEvent(ByVal sender As Object, ByVal e As AxMSFlexGridLib.DMSFlexGridEvents_KeyPressEvent) Handles grdGrid.KeyPressEvent
        ' keyAscii holds a character code, and the Keys values for Enter (13) and Escape (27)
        ' match those codes.
        If e.keyAscii = Keys.Enter Then
            plRegresaPrevForm()
        End If

        If e.keyAscii = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Public Sub plRegresaPrevForm()
    End Sub

End Class
