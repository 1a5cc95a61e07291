' Lists the reasons for a state change in a flex grid, and opens the add, edit and delete actions
' from the toolbar. After each action, plCargarGrid rebuilds the grid from the recordset of
' cMotivoCambioEstado. Each row holds the record id in a hidden column 0. The edit and delete
' handlers read that id from the current row and stop when it is 0. The edit handler passes the id
' and description to frmMotivosCambioModificar through its txtDescripcion control.
Option Strict Off
Option Explicit On
Imports ADODB
Imports prjNegocios

Friend Class frmMotivosCambioEstado
	Inherits System.Windows.Forms.Form
	
	Private Sub frmMotivosCambioEstado_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Call plCargarGrid()
	End Sub
	
	''' <summary>
	''' Resets the grid to just the header row before loading, so a reload drops old rows. If the
	''' search returns Nothing, the grid stays with only its header.
	''' </summary>
	Public Sub plCargarGrid()
		Dim lintContRows As Short
		Dim loMotivos As New cMotivoCambioEstado
		Dim lrsMotivos As ADODB.Recordset
		Dim lstrCampo As String
		
		With grdGrid
			.Cols = 2
			.Rows = 1
			
			.FixedCols = 0
			
			.set_TextMatrix(0, 0, "Id")
			.set_TextMatrix(0, 1, "Categorias")
			
			' A width of 0 hides the id column, but its text can still be read through
			' get_TextMatrix by the edit and delete handlers.
			.set_ColWidth(0, 0)
			.set_ColWidth(1, 5750)
		End With
		
		lrsMotivos = loMotivos.pcfBuscarRS(0)
		If lrsMotivos Is Nothing Then
			Exit Sub
		End If
		
		' Adds one row for the header, so record n lands in grid row n.
		grdGrid.Rows = lrsMotivos.RecordCount + 1
		lintContRows = 1
		While Not lrsMotivos.EOF
			grdGrid.set_TextMatrix(lintContRows, 0, Val(pfCampo(lrsMotivos, "motIdMotCambio")))
			grdGrid.set_TextMatrix(lintContRows, 1, pfCampo(lrsMotivos, "motDescMotCambio"))
			
			lintContRows = lintContRows + 1
			lrsMotivos.MoveNext()
		End While
	End Sub
	
	Private Sub tsbSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSalir.Click
		Me.Close()
	End Sub
	
	Private Sub tsbNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbNuevo.Click
		Dim loForm As New frmMotivosCambioAgregar
		
		loForm.ShowDialog()
		loForm.Dispose()
		
		Call plCargarGrid()
	End Sub
	
	Private Sub tsbModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbModificar.Click
		' As in delete, the header row (Val gives 0) has no reason to edit.
		If (Val(grdGrid.get_TextMatrix(grdGrid.Row, 0)) = 0) Then
			Exit Sub
		End If
		Dim loForm As New frmMotivosCambioModificar
		
		' The id goes in the Tag so the modify form can send it back with the edited description.
		loForm.txtDescripcion.Tag = Val(grdGrid.get_TextMatrix(grdGrid.Row, 0))
		loForm.txtDescripcion.Text = grdGrid.get_TextMatrix(grdGrid.Row, 1)
		loForm.ShowDialog()
		loForm.Dispose()
		
		Call plCargarGrid()
	End Sub
	
	Private Sub tsbEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbEliminar.Click
		Dim loMotivo As New cMotivoCambioEstado
		Dim liResp As MsgBoxResult
		
		If (Val(grdGrid.get_TextMatrix(grdGrid.Row, 0)) = 0) Then
			Exit Sub
		End If
		
		liResp = MsgBox("Esta seguro de que desea eliminar el registro: " & vbCrLf & grdGrid.get_TextMatrix(grdGrid.Row, 1), MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Eliminar Registro")
		
		If liResp = MsgBoxResult.No Then
			Exit Sub
		End If
		
		' The confirmed row's id sets which record pcfEliminar removes. The success message
		' appears once that call returns.
		loMotivo.Id = CInt(Val(grdGrid.get_TextMatrix(grdGrid.Row, 0)))
		loMotivo.pcfEliminar()
		
		MsgBox("Se ha eliminado el registro con exito.", MsgBoxStyle.Information, "Motivos de Cambio de Estado")
		
		Call plCargarGrid()
	End Sub
	
	''' <summary>
	''' keyAscii is compared with the Keys values for Enter and Escape. Enter calls
	''' plRegresaPrevForm and Escape closes the form.
	''' </summary>
	Private Sub grdGrid_KeyPressEvent(ByVal eventSender As System.Object, ByVal eventArgs As AxMSFlexGridLib.DMSFlexGridEvents_KeyPressEvent) Handles grdGrid.KeyPressEvent
		If eventArgs.keyAscii = Keys.Enter Then
			Call plRegresaPrevForm()
		End If
		If eventArgs.keyAscii = Keys.Escape Then
			Me.Close()
		End If
	End Sub
	
	Public Sub plRegresaPrevForm()
	End Sub
End Class
