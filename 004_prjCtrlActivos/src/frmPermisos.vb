''' <summary>
''' Fills a four-column permissions grid with generated sample rows when the form loads, and the
''' cancel handler closes the form. Section and module labels come from fixed row ranges, while the
''' function name and the Permitir flag come from Rnd, so they can change between loads.
''' </summary>
Friend Class frmPermisos
	Inherits System.Windows.Forms.Form
    Private Sub cmdCancelar_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Me.Close()
    End Sub
    Private Sub frmPermisos_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        pCargarGrid()
    End Sub
    Sub pCargarGrid()
        grdGrid.Cols = 4
        grdGrid.FixedCols = 0
        grdGrid.set_TextMatrix(0, 0, "Seccion")
        grdGrid.set_TextMatrix(0, 1, "Modulo")
        grdGrid.set_TextMatrix(0, 2, "Funcion")
        grdGrid.set_TextMatrix(0, 3, "Permitir")
        ' Row 0 holds the headers, so 50 rows leave 49 data rows, which matches the loop from 1 to
        ' 49.
        grdGrid.Rows = 50
        grdGrid.set_ColWidth(0, 1635)
        grdGrid.set_ColWidth(1, 2925)
        grdGrid.set_ColWidth(2, 5280)
        grdGrid.set_ColWidth(3, 735)

        Dim i As Short
        For i = 1 To 49
            If i <= 20 Then grdGrid.set_TextMatrix(i, 0, "Procesos")
            If i > 20 Then grdGrid.set_TextMatrix(i, 0, "Catalogos")

            If i <= 10 Then grdGrid.set_TextMatrix(i, 1, "Resguardos")
            If i > 10 And i <= 20 Then grdGrid.set_TextMatrix(i, 1, "Auditoria")
            If i > 20 And i <= 30 Then grdGrid.set_TextMatrix(i, 1, "Resguardos por Recibir")
            If i > 30 And i <= 40 Then grdGrid.set_TextMatrix(i, 1, "Resguardos por Imprimir")
            ' The bound of 50 is never reached, so rows 41 to 49 get this module.
            If i > 40 And i <= 50 Then grdGrid.set_TextMatrix(i, 1, "Programacion de Auditorias")
            grdGrid.set_TextMatrix(i, 2, "funcion " & VB6.Format((Rnd(i) * 100), "00"))

            grdGrid.Row = i
            grdGrid.Col = 3
            grdGrid.CellFontName = "Wingdings"
            grdGrid.CellFontSize = 14
            grdGrid.CellAlignment = 4

            ' Rnd is called again here, so the flag does not depend on the function number. An
            ' even digit picks one Wingdings glyph and an odd digit picks the other.
            If Fix(Rnd(i) * 10) Mod 2 = 0 Then
                grdGrid.set_TextMatrix(i, 3, Chr(168))
            Else
                grdGrid.set_TextMatrix(i, 3, Chr(254))
            End If

        Next i
        grdGrid.MergeCells = 3
        ' Repeated section and module labels in consecutive rows merge into single spans.
        grdGrid.set_MergeCol(0, True)
        grdGrid.set_MergeCol(1, True)

    End Sub
End Class
