''' <summary>
''' Lets the user pick a line from the distinct linea values in tblrelacion, then opens
''' frmRefacciones as a child of frmPrincipalEx for that line. The two open buttons differ only in
''' setting _todo to False or True.
''' </summary>
Public Class frmFiltro
    Private Sub frmFiltro_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lfCargarCatalogoCon(txtSociedad, "select distinct(linea) as dato from tblrelacion", "dato")
    End Sub

    Private Sub cmdBusquedaNext_Click(sender As Object, e As EventArgs) Handles cmdBusquedaNext.Click
        Me.Cursor = Cursors.WaitCursor
        ' frmRefacciones is used through its default instance, so opening it again reuses that
        ' same form with the new settings.
        With frmRefacciones
            .MdiParent = frmPrincipalEx
            ._todo = False
            ' The control's Text is passed as _linea, not a selected item, so whatever text it
            ' holds is used.
            ._linea = txtSociedad.Text.ToString
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With
        Me.Cursor = Cursors.Default
        Me.Close()
    End Sub

    Private Sub ToolStripButton6_Click(sender As Object, e As EventArgs) Handles ToolStripButton6.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Cursor = Cursors.WaitCursor
        With frmRefacciones
            .MdiParent = frmPrincipalEx
            ._todo = True
            ._linea = txtSociedad.Text.ToString
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With
        Me.Cursor = Cursors.Default
        Me.Close()
    End Sub
End Class
