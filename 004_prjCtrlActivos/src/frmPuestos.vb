' Lists job positions in a two-column flex grid, loaded from prjNegocios.cPuestos.pcfBuscarRS(0),
' with the numeric id in a hidden column 0 and the name in column 1. Toolbar buttons open the add
' and modify dialogs, close the form, or delete the selected position after a confirmation and
' then reload the grid. Modify and delete take the id from column 0 of the current row. They do
' nothing when that id reads as 0.
Option Explicit On

Public Class frmPuestos

    Private Sub frmPuestos_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        plCargarGrid()
    End Sub
    ''' <summary>
    ''' Rebuilds the grid from scratch, so it can be called again after any change.
    ''' </summary>
    Sub plCargarGrid()
        Dim rs As ADODB.Recordset
        Dim nRow As Short
        Dim oPuesto As New prjNegocios.cPuestos
        With grdGrid
            .Cols = 2
            .Rows = 1
            .FixedCols = 0
            .set_TextMatrix(0, 0, "Id")
            .set_TextMatrix(0, 1, "Puesto")
            ' A zero width hides the id column. The id stays readable through get_TextMatrix.
            .set_ColWidth(0, 0)
            .set_ColWidth(1, Me.Width * 12)
        End With
        With oPuesto
            rs = .pcfBuscarRS(0)
        End With
        ' With no recordset, only the header row remains.
        If rs Is Nothing Then Return
        ' One extra row keeps row 0 as the header. For example, 3 records give Rows = 4, and the
        ' data fills rows 1 to 3.
        grdGrid.Rows = rs.RecordCount + 1
        For nRow = 1 To rs.RecordCount
            With grdGrid
                .set_TextMatrix(nRow, 0, Val(pfCampo(rs, "pstId")))
                .set_TextMatrix(nRow, 1, pfCampo(rs, "pstPuesto"))
            End With
            rs.MoveNext()
        Next
    End Sub

    Private Sub tsbSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub

    Private Sub tsbNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbNuevo.Click
        Dim frmPuestosAgregar As New frmPuestosAgregar
        frmPuestosAgregar.ShowDialog()
        frmPuestosAgregar.Dispose()

    End Sub

    Private Sub tsbModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbModificar.Click
        ' On the header row, Val("Id") is 0, so the button does nothing.
        If Val(grdGrid.get_TextMatrix(grdGrid.Row, 0)) = 0 Then
            Exit Sub
        End If
        Dim frmPuestosModificar As New frmPuestosModificar
        With frmPuestosModificar
            ' Tag passes the id to the modify dialog, and Text prefills the current name.
            .txtDescripcion.Tag = Val(grdGrid.get_TextMatrix(grdGrid.Row, 0))
            .txtDescripcion.Text = grdGrid.get_TextMatrix(grdGrid.Row, 1)
        End With
        frmPuestosModificar.ShowDialog()
        frmPuestosModificar.Dispose()
    End Sub

    Private Sub tsbEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbEliminar.Click
        Dim nRespuesta As Microsoft.VisualBasic.MsgBoxResult
        Dim oPuesto As New prjNegocios.cPuestos
        If Val(grdGrid.get_TextMatrix(grdGrid.Row, 0)) = 0 Then
            Exit Sub
        End If
        nRespuesta = MsgBox("Esta seguro de que desea eliminar el registro: " & vbNewLine & grdGrid.get_TextMatrix(grdGrid.Row, 1), MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Eliminar Registro")
        If nRespuesta = MsgBoxResult.No Then
            Exit Sub
        End If
        ' Only the id is set before pcfEliminar is called.
        oPuesto.Id = Val(grdGrid.get_TextMatrix(grdGrid.Row, 0))
        oPuesto.pcfEliminar()
        MsgBox("Se ha eliminado el registro con exito.", MsgBoxStyle.Information, "Puestos")
        ' Reloads the grid so the deleted row disappears.
        plCargarGrid()
    End Sub

    Private Sub grdGrid_KeyPressEvent(ByVal sender As Object, ByVal e As AxMSFlexGridLib.DMSFlexGridEvents_KeyPressEvent) Handles grdGrid.KeyPressEvent

        ' KeyAscii is compared with Keys values: Enter is 13 and Escape is 27.
        If e.keyAscii = System.Windows.Forms.Keys.Enter Then
            plRegresaPrevForm()
        End If
        If e.keyAscii = System.Windows.Forms.Keys.Escape Then
            Me.Close()
        End If

    End Sub
    Public Sub plRegresaPrevForm()
    End Sub
End Class
