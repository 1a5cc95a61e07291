' Exports the custody records of one selected area to a new Excel workbook. Loading the form fills
' the area combo, and Accept runs the export. The export gets one recordset from the business
' layer and filters it to the chosen area. It collects the distinct record ids into lstLista, then
' filters the recordset again for each id and writes a header block followed by one row per asset.
' Excel is made visible at the end, leaving the workbook open and unsaved.
Imports Microsoft.Office.Interop

Friend Class frmExportarResguardosAExcel
	Inherits System.Windows.Forms.Form
	
	Private Sub cmdCancelar_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancelar.Click
		Me.Close()
	End Sub
	
	Private Sub frmExportarResguardosAExcel_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		pfCargarComboCat(Me.cboAreas, eCatalogo.eiArea, "")
		
		
	End Sub
	
	Private Sub cmdAceptar_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAceptar.Click
		plExportarAExcel()
	End Sub
	
	Public Sub plExportarAExcel()
		
		' With no area selected the export stops without any message.
		If Me.cboAreas.SelectedItem Is Nothing Then
			Exit Sub
		End If
		
		
		Dim lclsResguardos As prjNegocios.cResguardos
		lclsResguardos = New prjNegocios.cResguardos
		
		'Creamos un objeto ADO Recordset para leer la informacion
		Dim lRSResguardo As ADODB.Recordset
		lRSResguardo = lclsResguardos.pcfBuscarParaExportarRS
		
		If lRSResguardo Is Nothing Then
			Exit Sub
		End If
		
		
		' The area id is read from the last six characters of the combo text, so "Compras     12"
		' gives Val("    12") = 12.
		lRSResguardo.Filter = "areIdArea = " & Val(Strings.Right(Me.cboAreas.Text, 6)) & ""
		' Fills lstLista from the area-filtered rows and leaves the recordset at EOF. Each later
		' Filter assignment moves it back to the first matching row.
		lfCargarListaResguardos((lRSResguardo))
		
		Dim lExcelApp As Excel.Application
		lExcelApp = New Excel.ApplicationClass
		
		Dim lExcelBook As Excel.Workbook
		lExcelBook = lExcelApp.Workbooks.Add
		Dim lExcelSheet As Excel.Worksheet
		lExcelSheet = lExcelBook.ActiveSheet
		
		lExcelSheet.Cells(1, 1).Value = "Detalle de Resguardos - " & Format(Today, "dd/MMM/yyyy") & ""
		' Drops the trailing six-character id to get the area name. If the combo text is shorter
		' than six characters, Len - 6 is negative and Left raises an error.
		lExcelSheet.Cells(2, 1).Value = "Area: " & Trim(Strings.Left(Me.cboAreas.Text, Len(Me.cboAreas.Text) - 6))
		
		lExcelSheet.Range("A1", "A2").Font.Bold = True
		lExcelSheet.Range("A1", "A2").Font.Size = 16
		
		
		lExcelSheet.Columns(1).ColumnWidth = 3
		lExcelSheet.Columns(2).ColumnWidth = 33.29
		lExcelSheet.Columns(3).ColumnWidth = 28.43
		lExcelSheet.Columns(4).ColumnWidth = 18
		lExcelSheet.Columns(5).ColumnWidth = 15
		lExcelSheet.Columns(6).ColumnWidth = 15
		lExcelSheet.Columns(7).ColumnWidth = 15
		lExcelSheet.Columns(8).ColumnWidth = 17
		lExcelSheet.Columns(9).ColumnWidth = 17
		lExcelSheet.Columns(10).ColumnWidth = 19
		lExcelSheet.Columns(11).ColumnWidth = 16
		lExcelSheet.Columns(12).ColumnWidth = 10
		
		Dim lngFila As Long
		' Row 6 is the first data row, row 5 holds its column headers and row 4 is a thin coloured
		' separator.
		lngFila = 6
		
		lExcelSheet.Rows(lngFila - 2).RowHeight = 4
		lExcelSheet.Rows(lngFila - 2).EntireRow.Interior.Color = RGB(149, 55, 53)
		
		Dim i As Long
		For i = 0 To Me.lstLista.Items.Count - 1
			Dim dblTexto As Double
			
			
			' This filter replaces the area filter instead of adding to it. The ids already come
			' from the area-filtered list.
			lRSResguardo.Filter = "resIdResguardo = " & Val(Me.lstLista.Items.Item(i))
			
			If lRSResguardo.EOF Then
				
			Else
				lExcelSheet.Cells(lngFila - 1, 1).value = "Id"
				lExcelSheet.Cells(lngFila - 1, 2).value = "Empleado Asignado"
				lExcelSheet.Cells(lngFila - 1, 3).value = "Resguardo"
				lExcelSheet.Cells(lngFila - 1, 4).value = "Fecha de Entrega"
				lExcelSheet.Cells(lngFila - 1, 5).value = "Estado"
				lExcelSheet.Cells(lngFila - 1, 6).value = "Impresion"
				lExcelSheet.Range("A" & lngFila - 1, "M" & lngFila - 1).Font.Bold = True
				
				lExcelSheet.Rows(lngFila - 1).EntireRow.Interior.Color = RGB(184, 204, 228)
				
				lExcelSheet.Cells(lngFila, 1).value = Val(pfCampo(lRSResguardo, "resIdResguardo"))
				lExcelSheet.Cells(lngFila, 2).value = pfCampo(lRSResguardo, "funNombre") & " " & pfCampo(lRSResguardo, "funApePat") & " " & pfCampo(lRSResguardo, "funApeMat")
				lExcelSheet.Cells(lngFila, 3).value = pfCampo(lRSResguardo, "resDescripcion")
				lExcelSheet.Cells(lngFila, 4).value = pfCampo(lRSResguardo, "resFechaEnt")
				' Only status codes 0 to 4 get a label, and any other value leaves column 5 empty.
				dblTexto = Val(pfCampo(lRSResguardo, "resEstado"))
				If dblTexto = 0 Then
					lExcelSheet.Cells(lngFila, 5).value = "Activo"
				ElseIf dblTexto = 1 Then 
					lExcelSheet.Cells(lngFila, 5).value = "Por Recibir Cancelado"
				ElseIf dblTexto = 2 Then 
					lExcelSheet.Cells(lngFila, 5).value = "Recibido"
				ElseIf dblTexto = 3 Then 
					lExcelSheet.Cells(lngFila, 5).value = "Cancelado"
				ElseIf dblTexto = 4 Then 
					lExcelSheet.Cells(lngFila, 5).value = "Por Recibir"
				End If
				' IIf evaluates both branches, and resImpreso is used as a Boolean condition.
				lExcelSheet.Cells(lngFila, 6).value = IIf(pfCampo(lRSResguardo, "resImpreso"), "Impreso", "No Impreso")
				
				' Leaves one blank row between the record row and the asset headers.
				lngFila = lngFila + 2
				
				
				lExcelSheet.Cells(lngFila, 2).value = "Bien"
				lExcelSheet.Cells(lngFila, 3).value = "Categoria"
				lExcelSheet.Cells(lngFila, 4).value = "Marca"
				lExcelSheet.Cells(lngFila, 5).value = "Modelo"
				lExcelSheet.Cells(lngFila, 6).value = "No. Serie"
				lExcelSheet.Cells(lngFila, 7).value = "Clave RFID"
				lExcelSheet.Cells(lngFila, 8).value = "Estado Entrega"
				lExcelSheet.Cells(lngFila, 9).value = "Estado Actual"
				
				lExcelSheet.Cells(lngFila, 10).value = "Color"
				lExcelSheet.Cells(lngFila, 11).value = "Material"
				lExcelSheet.Cells(lngFila, 12).value = "Fecha de Ingreso"
				lExcelSheet.Cells(lngFila, 13).value = "Observaciones"
				
				
				lExcelSheet.Range("B" & lngFila, "M" & lngFila).Font.Bold = True
				
				lExcelSheet.Rows(lngFila).EntireRow.Interior.Color = RGB(219, 229, 241)
				
				lngFila = lngFila + 1
				
				
				' Each row of the per-id filter is one asset of that record, written from column 2
				' onward.
				Do While Not lRSResguardo.EOF
					lExcelSheet.Cells(lngFila, 5).value = "Por Recibir"
					lExcelSheet.Cells(lngFila, 1).value = ""
					lExcelSheet.Cells(lngFila, 2).value = pfCampo(lRSResguardo, "bieBienDesc")
					lExcelSheet.Cells(lngFila, 3).value = pfCampo(lRSResguardo, "catCatDesc")
					lExcelSheet.Cells(lngFila, 4).value = pfCampo(lRSResguardo, "marDescMarca")
					lExcelSheet.Cells(lngFila, 5).value = pfCampo(lRSResguardo, "bieModelo")
					lExcelSheet.Cells(lngFila, 6).value = pfCampo(lRSResguardo, "bieNumSerie")
					lExcelSheet.Cells(lngFila, 7).value = pfCampo(lRSResguardo, "bieClave")
					lExcelSheet.Cells(lngFila, 8).value = pfCampo(lRSResguardo, "estDescEstado_Ent")
					lExcelSheet.Cells(lngFila, 9).value = pfCampo(lRSResguardo, "estDescEstado")
					
					lExcelSheet.Cells(lngFila, 10).value = pfCampo(lRSResguardo, "bieColor")
					lExcelSheet.Cells(lngFila, 11).value = pfCampo(lRSResguardo, "bieMaterial")
					lExcelSheet.Cells(lngFila, 12).value = pfCampo(lRSResguardo, "bieFechaIngreso")
					lExcelSheet.Cells(lngFila, 13).value = pfCampo(lRSResguardo, "obsDetalleObs")
					
					lngFila = lngFila + 1
					
					lRSResguardo.MoveNext()
				Loop 
				
				lExcelSheet.Rows(lngFila).RowHeight = 4
				lExcelSheet.Rows(lngFila).EntireRow.Interior.Color = RGB(149, 55, 53)
				
				
			End If 'lRSResguardo.EOF
			
			lngFila = lngFila + 2
		Next 
		
		'se hacen VISIBLES
		lExcelApp.Visible = True
		
	End Sub
	
	''' <summary>
	''' Builds a list of distinct record ids by checking each recordset row against every entry
	''' already listed, which costs quadratic time in the row count. It reads the recordset through
	''' to EOF.
	''' </summary>
	Private Sub lfCargarListaResguardos(ByVal pRS As ADODB.Recordset)
		lstLista.Items.Clear()
		
		Do While Not pRS.EOF
			Dim lngIndex As Long
			
			For lngIndex = 0 To lstLista.Items.Count - 1
				' Ids are compared with Val, so text forms of the same number count as duplicates.
				If Val(lstLista.Items.Item(lngIndex).ToString) = Val(pfCampo(pRS, "resIdResguardo")) Then
					' Jumps past the Add so a repeated id is not listed twice.
					GoTo Siguiente
				End If
			Next lngIndex
			
			lstLista.Items.Add(pfCampo(pRS, "resIdResguardo"))
Siguiente:
			pRS.MoveNext()
		Loop 
	End Sub
End Class
