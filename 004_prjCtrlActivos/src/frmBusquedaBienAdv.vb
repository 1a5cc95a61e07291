' Shows a searchable list of assets in a flex grid and passes the chosen asset's id back to the
' form that opened it. plCargarGrid gets all records from cBien.pcfBuscarRS(0), narrows them with
' an ADO Filter on the description, and writes one grid row per record. Enter in the filter box
' runs the search because the form's AcceptButton is switched to the search button while that box
' has focus. Accepting reads the hidden id column of the selected row and hands it on only when
' Tag names frmRecepcionDeResguardo.
Imports prjNegocios
Imports ADODB
Public Class frmBusquedaBienAdv
    ''' <summary>
    ''' Rebuilds the grid on every call; an empty pstrCoincidencia applies no filter, so every
    ''' record is listed.
    ''' </summary>
    Public Sub plCargarGrid(ByVal pstrCoincidencia As String)
        Dim lrecBienes As Recordset
        Dim lobjBien As New cBien
        Dim lintFila As Short
        Dim lstrCampo As String

        With grdGrid
            'inicializamos el grid indicando titulo de columnas y ancho
            .Cols = 8
            .Rows = 2
            .FixedCols = 0

            ' Width 0 hides the id column, but cmdAceptar_Click still reads it back from the grid.
            .set_TextMatrix(0, 0, "Id") : .set_ColWidth(0, 0)
            .set_TextMatrix(0, 1, "Categorias") : .set_ColWidth(1, 2000)
            .set_TextMatrix(0, 2, "Descripcion") : .set_ColWidth(2, 2190)
            .set_TextMatrix(0, 3, "Marca") : .set_ColWidth(3, 1425)
            .set_TextMatrix(0, 4, "Modelo") : .set_ColWidth(4, 1215)
            .set_TextMatrix(0, 5, "Num serie") : .set_ColWidth(5, 1635)
            .set_TextMatrix(0, 6, "Estado") : .set_ColWidth(6, 930)
            .set_TextMatrix(0, 7, "Disponible") : .set_ColWidth(7, 870)
            .Rows = 2

        End With
        With lobjBien
            ' If no recordset comes back, the grid keeps its header and one blank row.
            lrecBienes = .pcfBuscarRS(0)

            If lrecBienes Is Nothing Then
                Exit Sub
            End If
            If pstrCoincidencia <> "" Then

                ' Single quotes are doubled so the text stays inside the literal, e.g. O'Neil
                ' becomes LIKE '*O''Neil*', matching the text anywhere in the description.
                lstrCampo = "(bieBienDesc LIKE '*" + Replace(pstrCoincidencia, "'", "''") + "*')"
                lrecBienes.Filter = lstrCampo

            End If
            If lrecBienes Is Nothing Then
                Exit Sub
            End If
            With grdGrid
                ' One row per record plus the header, e.g. 3 matches give 4 rows; Row/Col are then
                ' set per cell so the font change reaches only column 7.
                .Rows = lrecBienes.RecordCount + 1
                .set_ColAlignment(4, MSFlexGridLib.AlignmentSettings.flexAlignLeftCenter)
                .set_ColAlignment(7, MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
                lintFila = 1
                While Not lrecBienes.EOF
                    .set_TextMatrix(lintFila, 0, Val(pfCampo(lrecBienes, "bieIdBien")))
                    .set_TextMatrix(lintFila, 1, pfCampo(lrecBienes, "catCatDesc"))
                    .set_TextMatrix(lintFila, 2, pfCampo(lrecBienes, "bieBienDesc"))
                    .set_TextMatrix(lintFila, 3, pfCampo(lrecBienes, "marDescMarca"))
                    .set_TextMatrix(lintFila, 4, pfCampo(lrecBienes, "bieModelo"))
                    .set_TextMatrix(lintFila, 5, pfCampo(lrecBienes, "bieNumSerie"))
                    .set_TextMatrix(lintFila, 6, pfCampo(lrecBienes, "estDescEstado"))
                    ' The availability flag picks one of two characters, shown as symbols by the
                    ' Wingdings font set just below.
                    .set_TextMatrix(lintFila, 7, IIf(pfCampo(lrecBienes, "bieDisponible"), Chr(254), Chr(168)))
                    .Row = lintFila
                    .Col = 7
                    .CellFontSize = 14
                    .CellFontName = "Wingdings"
                    lintFila = lintFila + 1
                    lrecBienes.MoveNext()
                End While
                lblItems.Text = CStr(grdGrid.Rows - 1) + " bienes encontrados"
            End With
        End With
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        Me.Close()
    End Sub

    Private Sub cmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click
        Dim llngIdBien As Long
        ' A grid with only the header row has no result to pass on.
        If grdGrid.Rows <> 1 Then
            llngIdBien = Val(grdGrid.get_TextMatrix(grdGrid.Row, 0))
            If Me.Tag = "frmRecepcionDeResguardo" Then
                frmRecepcionDeResguardo.pfCargarItemDetalle_IdBien(llngIdBien)
            End If
        End If
        Me.Close()
    End Sub

    Private Sub txtFiltro_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFiltro.Enter
        Me.AcceptButton = cmdBusqueda
    End Sub

    Private Sub txtFiltro_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFiltro.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then

            plCargarGrid(txtFiltro.Text)

        End If
    End Sub

    Private Sub cmdBusqueda_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBusqueda.Click
        plCargarGrid(txtFiltro.Text)

    End Sub

    Private Sub txtFiltro_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFiltro.Leave
        Me.AcceptButton = cmdAceptar
    End Sub

End Class
