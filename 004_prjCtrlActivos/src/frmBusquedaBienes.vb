' Shows a search list of assets and hands the chosen asset's Id to frmBienes. plCargarGrid fills
' the grid from a business-layer recordset, optionally filtered by a description substring. It
' writes each asset's Id into column 0, which is given zero width so it stays hidden.
' Double-clicking a row or pressing Accept reads that Id, calls frmBienes.plCargarItem with it and
' closes this form.
Option Strict Off
Option Explicit On
Friend Class frmBusquedaBienes
    Inherits System.Windows.Forms.Form
    Private Sub cmdCancelar_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancelar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Rebuilds titles and widths on every call, then sizes the grid to the matching record count.
    ''' </summary>
    Public Sub plCargarGrid(ByVal pstrCoincidencia As String)
        
        Dim rs As ADODB.Recordset
        Dim vstrFiltro As String
        Dim i As Short
        Dim oBien As prjNegocios.cBien

        'Columnas a utilizar
        Me.grdGrid.Cols = 8
        'Filas a utilizar
        Me.grdGrid.Rows = 2
        'Columnas llaves
        Me.grdGrid.FixedCols = 0
        'Titulos de las columnas del grid
        Me.grdGrid.TextMatrix(0, 0) = "Id"
        Me.grdGrid.TextMatrix(0, 1) = "Categorias"
        Me.grdGrid.TextMatrix(0, 2) = "Descripcion"
        Me.grdGrid.TextMatrix(0, 3) = "Marca"
        Me.grdGrid.TextMatrix(0, 4) = "Modelo"
        Me.grdGrid.TextMatrix(0, 5) = "Num serie"
        Me.grdGrid.TextMatrix(0, 6) = "Estado"
        Me.grdGrid.TextMatrix(0, 7) = "Disponible"
        'Ajuste de de lineas
        Me.grdGrid.Rows = 2
        'Tamaños de las columnas
        Me.grdGrid.ColWidth(0) = 0
        Me.grdGrid.ColWidth(1) = 2000
        Me.grdGrid.ColWidth(2) = 2190
        Me.grdGrid.ColWidth(3) = 1425
        Me.grdGrid.ColWidth(4) = 1215
        Me.grdGrid.ColWidth(5) = 1635
        Me.grdGrid.ColWidth(6) = 930
        Me.grdGrid.ColWidth(7) = 870


        'Declaracion de Instancia
        oBien = New prjNegocios.cBien
        'Obteniendo Recordset de Negocio
        rs = oBien.pcfBuscarRS(0)
        If rs Is Nothing Then Exit Sub
        
        If pstrCoincidencia <> "" Then
            ' Doubling single quotes keeps an apostrophe in the search text from ending the
            ' literal, and the '*' wildcards match anywhere, so "mesa" gives (bieBienDesc LIKE
            ' '*mesa*'). Empty text skips filtering and lists every record.
            vstrFiltro = "(bieBienDesc LIKE '*" & Replace(pstrCoincidencia, "'", "''") & "*')"
            rs.Filter = vstrFiltro
        End If

        If rs Is Nothing Then Exit Sub

        ' RecordCount here counts only the filtered rows, plus one row for the titles: three
        ' matches give four rows.
        grdGrid.Rows = rs.RecordCount + 1

        grdGrid.set_ColAlignment(4, MSFlexGridLib.AlignmentSettings.flexAlignLeftCenter)
        grdGrid.set_ColAlignment(7, MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
        i = 1
        While Not rs.EOF

            grdGrid.TextMatrix(i, 0) = Val(pfCampo(rs, "bieIdBien"))
            grdGrid.TextMatrix(i, 1) = pfCampo(rs, "catCatDesc")
            grdGrid.TextMatrix(i, 2) = pfCampo(rs, "bieBienDesc")
            grdGrid.TextMatrix(i, 3) = pfCampo(rs, "marDescMarca")
            grdGrid.TextMatrix(i, 4) = pfCampo(rs, "bieModelo")
            grdGrid.TextMatrix(i, 5) = pfCampo(rs, "bieNumSerie")
            grdGrid.TextMatrix(i, 6) = pfCampo(rs, "estDescEstado")
            ' Chooses one of two characters from the availability flag. They show as symbols only
            ' because the next lines set this cell's font to Wingdings.
            grdGrid.TextMatrix(i, 7) = IIf(pfCampo(rs, "bieDisponible"), Chr(254), Chr(168))

            ' CellFontSize and CellFontName act on the current cell, so Row and Col must select it
            ' first.
            grdGrid.Row = i
            grdGrid.Col = 7
            grdGrid.CellFontSize = 14
            grdGrid.CellFontName = "Wingdings"


            i = i + 1
            rs.MoveNext()
        End While

        ' Subtracting one leaves the title row out of the count.
        lblItems.Text = grdGrid.Rows - 1 & " bienes encontrados"

    End Sub

    Private Sub grdGrid_DblClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdGrid.DblClick
        ' Column 0 holds the Id, hidden by its zero width. Row 0 holds the titles, so there is no
        ' asset to load.
        If grdGrid.Row < 1 Then Exit Sub
        ' The Id text goes through Val before CLng, so text that is not a number gives 0 instead
        ' of an error.
        frmBienes.plCargarItem(CLng(Val(grdGrid.TextMatrix(grdGrid.Row, 0))))
        Me.Close()
    End Sub

    Private Sub cmdAceptar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click
        ' Row 0 holds the titles, so there is no asset to load.
        If grdGrid.Row < 1 Then Exit Sub
        frmBienes.plCargarItem(CLng(Val(grdGrid.TextMatrix(grdGrid.Row, 0))))
        Me.Close()
    End Sub

    Private Sub frmBusquedaBienes_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
