' Lets the user pick an area, then a department, then an official through three chained combo
' boxes, and lists that official's actas in a flex grid. Each combo selection refills only the
' next level down, using an ID read from the end of the chosen item's text. From the grid, a
' double-click, Enter or the edit button opens the selected acta in frmActasDatos, and the print
' button prints it, both keyed by the hidden IdActa column.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports prjNegocios.cTrasladosDetalle
Imports prjNegocios.cTraslados
Imports prjNegocios.cActivos
Imports prjNegocios.cResguardos
Imports prjNegocios.cResguardosDetalle
Imports prjNegocios.cActas
Imports prjNegocios.cActasMovs
Imports prjNegocios.cActasMovsDet


Friend Class frmactasporfuncionario
    Inherits System.Windows.Forms.Form

	Private Sub frmactasporfuncionario_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		' Only the area list is filled at start; the department and official lists stay empty
		' until a choice is made above them.
		Call pfCargarComboCat(Me.cboAreas, eCatalogo.eiArea, "")
		Me.cboDepartamentos.Items.Clear()
		Me.cboFuncionarios.Items.Clear()
        Call plDimensionarGrid()
	End Sub

	''' <summary>
	''' Resetting Rows to 1 keeps only the header row, so every reload of actas starts from an empty
	''' grid.
	''' </summary>
	Public Sub plDimensionarGrid()
		With Me.grdGrid
			.Cols = 6
			.set_TextMatrix(0, 0, "IdActa")
			.set_TextMatrix(0, 1, "Resguardo")
			.set_TextMatrix(0, 2, "Folio")
			.set_TextMatrix(0, 3, "Tipo De Acta")
            .set_TextMatrix(0, 4, "Auditoria")
            .set_TextMatrix(0, 5, "Fecha")
			' Column widths of 0 hide IdActa and Auditoria, but their values can still be read
			' through get_TextMatrix.
			.set_ColWidth(0, 0)
			.set_ColWidth(1, 2000)
			.set_ColWidth(2, 1500)
			.set_ColWidth(3, 2500)
            .set_ColWidth(4, 0)
            .set_ColWidth(5, 2000)
			.Rows = 1
			
		End With
	End Sub

	''' <summary>
	''' pcfBuscarRS runs with IdFunc set to the given official, and each returned record becomes one
	''' grid row.
	''' </summary>
	Public Sub plCargarActas(ByVal plngIdFuncionario As Long)
        Dim lobjActas As New prjNegocios.cActas
		Dim lrsActas As ADODB.Recordset
		Call plDimensionarGrid()

		lobjActas.IdFunc = plngIdFuncionario
		lrsActas = lobjActas.pcfBuscarRS(0)
		Do While lrsActas.EOF = False
            ' AddItem appends a row holding only the first column, so the remaining cells are
            ' written to the new last row, Rows - 1.
            grdGrid.AddItem(pfCampo(lrsActas, "actidActa"))
            grdGrid.set_TextMatrix(grdGrid.Rows - 1, 1, pfCampo(lrsActas, "resDescripcion"))
            grdGrid.set_TextMatrix(grdGrid.Rows - 1, 2, pfCampo(lrsActas, "actFolio"))
            ' An actTipo of 0, or text that Val turns into 0, is shown as Entrega-Recepcion; any
            ' other value is shown as Bienes Faltantes.
            If Val(pfCampo(lrsActas, "actTipo")) = 0 Then
                grdGrid.set_TextMatrix(grdGrid.Rows - 1, 3, "Acta de Entrega-Recepcion")
            Else
                grdGrid.set_TextMatrix(grdGrid.Rows - 1, 3, "Acta de Bienes Faltantes")
            End If
            grdGrid.set_TextMatrix(grdGrid.Rows - 1, 4, pfCampo(lrsActas, "actIdAuditoria"))
            grdGrid.set_TextMatrix(grdGrid.Rows - 1, 5, pfCampo(lrsActas, "actFecha"))
			lrsActas.MoveNext()
		Loop
	End Sub

	Private Sub tsbSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSalir.Click
		Me.Close()
	End Sub

	Private Sub cboAreas_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboAreas.SelectedIndexChanged
		If Me.cboAreas.SelectedItem = Nothing Then Exit Sub

		' The ID is the last five characters of the item text read through Val, so an item ending
		' in "00012" gives 12.
		Call pfCargarComboCat(Me.cboDepartamentos, eCatalogo.eiDepartamentos, Val(VB.Right(Me.cboAreas.SelectedItem, 5)))
		' The official list is cleared because it belonged to the previously chosen department.
		Me.cboFuncionarios.Items.Clear()
	End Sub


	Private Sub cboDepartamentos_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDepartamentos.SelectedIndexChanged
		If Me.cboDepartamentos.SelectedItem = Nothing Then Exit Sub

		Call pfCargarComboCat(Me.cboFuncionarios, eCatalogo.eiFuncionarios, Val(VB.Right(Me.cboDepartamentos.SelectedItem, 5)))
	End Sub

	Private Sub cboFuncionarios_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboFuncionarios.SelectedIndexChanged
		If Me.cboFuncionarios.SelectedItem = Nothing Then Exit Sub

		Call plCargarActas(Val(VB.Right(Me.cboFuncionarios.SelectedItem, 5)))
	End Sub

    Private Sub grdGrid_DblClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdGrid.DblClick
        ' A single row means only the header is present, so there is no acta to open.
        If Me.grdGrid.Rows = 1 Then
            Exit Sub
        End If
        Dim llngActa As Long
        llngActa = Val(Me.grdGrid.get_TextMatrix(Me.grdGrid.Row, 0))
        ' Clearing the shared form first keeps data from a previously opened acta from remaining
        ' visible.
        Call My.Forms.frmActasDatos.plLimpiarControles()
        Call My.Forms.frmActasDatos.plCargarActa(llngActa)
        Call My.Forms.frmActasDatos.Show(Me)
    End Sub

    Private Sub grdGrid_KeyPressEvent(ByVal sender As System.Object, ByVal e As AxMSFlexGridLib.DMSFlexGridEvents_KeyPressEvent) Handles grdGrid.KeyPressEvent
        ' Enter opens the report just like a double-click.
        If e.keyAscii = Keys.Enter Then Call grdGrid_DblClick(sender, New System.EventArgs)
    End Sub

    Private Sub tsbImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbImprimir.Click
        If Me.grdGrid.Rows = 1 Then
            Exit Sub
        End If
        ' The hidden IdActa text of the current row is passed as shown, without conversion.
        Call pfImprimirActa(Me.grdGrid.get_TextMatrix(Me.grdGrid.Row, 0))
    End Sub

    Private Sub tsbEditarActa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbEditarActa.Click
        Call grdGrid_DblClick(sender, New System.EventArgs)
    End Sub

End Class
