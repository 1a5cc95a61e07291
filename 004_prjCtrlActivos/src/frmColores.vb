' Lists the color catalog from prjNegocios.cColores in a grid with a hidden Id column and a
' visible name column, and handles add, modify and delete from the toolbar. Every action reads the
' selected row's Id in column 0, and an Id of 0 means no record is selected. Delete asks for
' confirmation and then reloads the grid.
Option Strict Off
Option Explicit On
Partial Public Class frmColores
	Inherits System.Windows.Forms.Form

    Private Sub frmColores_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        plCargarGrid()
    End Sub


	Public Sub plCargarGrid() 
        Dim intI As Short
        Dim oColores As New prjNegocios.cColores

        Dim rs As ADODB.Recordset
        Dim stCampo As String
        
        ' Reset the grid to the header row only, so a reload drops the old rows before the
        ' recordset is read.
        grdGrid.Cols = 2
        grdGrid.Rows = 1
        grdGrid.FixedCols = 0
        grdGrid.set_TextMatrix(0, 0, "Id")
        grdGrid.set_TextMatrix(0, 1, "Color")
        ' Width 0 hides the Id column while keeping its values available to the toolbar actions.
        grdGrid.set_ColWidth(0, 0)
        grdGrid.set_ColWidth(1, Me.Width * 12)
        rs = oColores.pcfBuscarRS(0)
        ' With no recordset, the grid keeps only the header row.
        If rs Is Nothing Then Exit Sub
        ' One row per record plus the fixed header at index 0, so records fill the grid from row
        ' 1.
        grdGrid.Rows = rs.RecordCount + 1
        intI = 1

        Do While Not rs.EOF
            stCampo = "colId"
            grdGrid.set_TextMatrix(intI, 0, Val(pfCampo(rs, stCampo)))
            stCampo = "colColor"
            grdGrid.set_TextMatrix(intI, 1, pfCampo(rs, stCampo))
            intI = intI + 1
            rs.MoveNext()
        Loop 
	End Sub

    Private Sub tsbSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub

    Private Sub tsbNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbNuevo.Click
        Dim oFrm As New frmColoresAgregar
        oFrm.ShowDialog()
        oFrm.Dispose()
    End Sub

    Private Sub tsbModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbModificar.Click
        Dim oFrm As New frmColoresModificar

        ' The header row's text "Id" gives Val 0, so selecting the header or an empty row skips
        ' editing.
        If Val(Me.grdGrid.get_TextMatrix(Me.grdGrid.Row, 0)) = 0 Then
            oFrm.Dispose()
            Exit Sub
        End If
        oFrm.txtDescripcion.Tag = Val(Me.grdGrid.get_TextMatrix(Me.grdGrid.Row, 0))
        oFrm.txtDescripcion.Text = Me.grdGrid.get_TextMatrix(Me.grdGrid.Row, 1)
        oFrm.ShowDialog()
        oFrm.Dispose()

    End Sub

    Private Sub tsbEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbEliminar.Click
        Dim objColor As New prjNegocios.cColores

        If Val(Me.grdGrid.get_TextMatrix(Me.grdGrid.Row, 0)) = 0 Then
            Exit Sub
        End If
        Dim result As MsgBoxResult = MsgBox("Esta seguro de que desea eliminar el registro: " & vbCrLf & Me.grdGrid.get_TextMatrix(Me.grdGrid.Row, 1), MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Eliminar Registro")
        If (result = MsgBoxResult.No) Then
            Exit Sub
        End If
        objColor.Id = CInt(Val(Me.grdGrid.get_TextMatrix(Me.grdGrid.Row, 0)))
        objColor.pcfEliminar()
        MsgBox("Se ha eliminado el registro con exito.", MsgBoxStyle.Information, "Colores")
        ' Reload so the deleted record no longer appears in the grid.
        plCargarGrid()

    End Sub

    Private Sub grdGrid_KeyPressEvent(ByVal sender As Object, ByVal e As AxMSFlexGridLib.DMSFlexGridEvents_KeyPressEvent) Handles grdGrid.KeyPressEvent
        ' keyAscii 13 is Enter and 27 is Escape.
        If e.keyAscii = System.Windows.Forms.Keys.Enter Then
            plRegresaPrevForm()
        End If
        If e.keyAscii = System.Windows.Forms.Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Public Sub plRegresaPrevForm()

        ' Tag holds the caller's name, and only when it is "frmBienes" does Enter return the
        ' selection.
        If Me.Tag = "frmBienes" Then         'Carga el Color en el Combo de la forma que llamo
            If Val(Me.grdGrid.get_TextMatrix(Me.grdGrid.Row, 0)) = 0 Then
                Exit Sub
            End If
            ' Reload the combo before selecting, so its items match the current catalog when the
            ' Id is looked up.
            pfCargarComboCat(frmBienes.cboColor, eCatalogo.eiColores, "")
            pfSelectComboItem(frmBienes.cboColor, CLng(Me.grdGrid.get_TextMatrix(Me.grdGrid.Row, 0)))
            Me.Close()
        End If
    End Sub
End Class
