' Builds a grid of RFID keys from a starting key, lets the user edit a key in an overlaid text
' box, and checks each key against the recordset returned by cBien. Generation always ends by
' calling verification, and saving an edit regenerates the keys from that row down. Column 1 holds
' a Wingdings marker: Chr(168) means unchecked or already in use, and Chr(254) means checked and
' free. Accept refuses while any Chr(168) marker remains; otherwise it fills colClaves with every
' key in grid order.
Imports prjNegocios
Public Class frmClavesRFID

    ''' <summary>
    ''' Set by plEditar and read by plGuardarEditado, so the save goes to the row where editing
    ''' began.
    ''' </summary>
    Private plngRow As Long

    Public Sub plDimensionarGrid()
        With grdGrid
            .Cols = 2
            .FixedCols = 0
            ' Row 0 is the header, so a quantity of 5 gives 6 rows, and non-numeric text gives
            ' only the header.
            .Rows = Val(lblCantidad.Text) + 1
            .set_TextMatrix(0, 0, "Clave RFID")
            .set_TextMatrix(0, 1, "Verificada")
            .set_ColWidth(0, 2000)
            .set_ColAlignment(0, MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
        End With
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        Me.Close()
    End Sub

    Public Sub plClavesAutomaticas(ByVal pstrInicial As String, Optional ByVal plngFila As Long = 1)
        Dim llngNumClave As Long, llngAux As Integer
        Dim lstrCeros, lstrParteClave As String
        Dim lblnCambia As Boolean
        Dim lintPrimerNumero, I, lintCantidad As Integer

        If plngFila = 0 Then plngFila = 1
        ' Finds the first digit; everything from it to the end is the numeric part. "AB0042" gives
        ' I=3, number 42, width 4, prefix "AB". With no digit the prefix is the whole text and the
        ' number starts at 0.
        For I = 1 To Len(pstrInicial)
            If IsNumeric(Mid(pstrInicial, I, 1)) Then
                llngNumClave = Val(Microsoft.VisualBasic.Right(pstrInicial, Len(pstrInicial) - (I - 1)))
                lintPrimerNumero = Len(pstrInicial) - (I - 1)
                Exit For
            End If
        Next
        ' The zero mask keeps the digit width, so 42 with width 4 prints "0042". Larger numbers
        ' simply grow longer.
        lstrCeros = StrDup(lintPrimerNumero, "0")
        lstrParteClave = Microsoft.VisualBasic.Left(pstrInicial, I - 1)

        grdGrid.set_ColAlignment(1, MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)

        lintCantidad = Val(lblCantidad.Text)
        ' Rows above plngFila are left untouched. After an edit, the edited row itself is rebuilt
        ' from its own text.
        For I = plngFila To lintCantidad
' Each candidate is compared with every earlier row. On a match the number rises and the GoTo
' restarts the scan, so the new value is checked against all rows again. Example: rows holding X01
' and X02 turn a third X01 into X03.
Buscar:
            For llngAux = 1 To I - 1
                If grdGrid.get_TextMatrix(llngAux, 0) = lstrParteClave & Format(llngNumClave, lstrCeros) Then
                    llngNumClave = llngNumClave + 1
                    GoTo Buscar
                End If
            Next
            grdGrid.set_TextMatrix(I, 0, lstrParteClave & Format(llngNumClave, lstrCeros))
            ' Marked as unchecked until lfVerificarRFIDs runs.
            grdGrid.set_TextMatrix(I, 1, Chr(168))

            ' Moving Row here selects the cell whose font is set below.
            grdGrid.Row = I
            grdGrid.Col = 1

            grdGrid.CellFontSize = 14
            grdGrid.CellFontName = "Wingdings"

            llngNumClave = llngNumClave + 1
        Next

        lfVerificarRFIDs()
    End Sub

    Private Sub grdGrid_DblClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdGrid.DblClick
        plEditar()
    End Sub

    Private Sub grdGrid_KeyDownEvent(ByVal sender As Object, ByVal e As AxMSFlexGridLib.DMSFlexGridEvents_KeyDownEvent) Handles grdGrid.KeyDownEvent
        If e.keyCode = Keys.F2 Then plEditar()
    End Sub

    Private Sub grdGrid_KeyPressEvent(ByVal sender As Object, ByVal e As AxMSFlexGridLib.DMSFlexGridEvents_KeyPressEvent) Handles grdGrid.KeyPressEvent
        ' Escape is ignored and Enter only opens the editor with the current text. Any other key
        ' opens it and replaces the text with the typed character, with the caret at the end.
        If grdGrid.Rows <= 1 Then Exit Sub
        If e.keyAscii = Keys.Escape Then Exit Sub

        plEditar()

        If e.keyAscii = Keys.Enter Then Exit Sub

        txtEdit.Text = Chr(e.keyAscii)
        txtEdit.SelectionStart = Len(txtEdit.Text)
    End Sub

    Public Sub plEditar()
        plngRow = grdGrid.Row
        grdGrid.Col = 0

        txtEdit.Visible = True
        txtEdit.Text = grdGrid.get_TextMatrix(grdGrid.Row, 0)
        txtEdit.Tag = grdGrid.get_TextMatrix(grdGrid.Row, 0)
        ' CellTop and CellWidth are in twips; dividing by 15 assumes 15 twips per pixel.
        txtEdit.Top = grdGrid.Top + (grdGrid.CellTop / 15)
        txtEdit.Width = grdGrid.CellWidth / 15
        txtEdit.Left = grdGrid.Left + 3
        txtEdit.Focus()
    End Sub

    Public Sub plGuardarEditado()
        grdGrid.set_TextMatrix(plngRow, 0, txtEdit.Text)
        grdGrid.set_TextMatrix(plngRow, 1, Chr(168))

        txtEdit.Visible = False
    End Sub

    Private Sub txtEdit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtEdit.KeyDown
        ' Escape hides the box without saving; the Leave handler likewise discards unsaved text.
        If e.KeyCode = Keys.Escape Then txtEdit.Visible = False
        If e.KeyCode = Keys.Enter Then
            plGuardarEditado()
            ' The edited text becomes the new starting key for this row and every row after it.
            plClavesAutomaticas(txtEdit.Text, grdGrid.Row)
        End If
    End Sub

    Private Sub cmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click
        Dim lintRow As Integer
        Dim lstrRFID As String
        For lintRow = 1 To grdGrid.Rows - 1
            ' Blocks both keys found in use and rows never verified, since both carry Chr(168).
            If grdGrid.get_TextMatrix(lintRow, 1) = Chr(168) Then
                MsgBox("Alguna de las claves RFID indicadas ya se ha asignado a un bien. No puede asignar la misma clave RFID a dos o mas bienes.", MsgBoxStyle.Exclamation, "Claves RFID")
                Exit Sub
            End If
        Next
        colClaves = New Collection
        For lintRow = 1 To grdGrid.Rows - 1
            lstrRFID = grdGrid.get_TextMatrix(lintRow, 0)
            colClaves.Add(lstrRFID)
        Next
        Me.Close()
    End Sub

    Private Sub lfVerificarRFIDs()
        Dim lintRow As Integer
        Dim objBien As New cBien
        Dim rsBienes As ADODB.Recordset

        ' A Nothing result stops the check and leaves every marker as it was.
        rsBienes = objBien.pcfBuscarRS(0)

        If rsBienes Is Nothing Then
            MsgBox("Hubo un error al momento de verificar los codigos RFID.", MsgBoxStyle.Critical, "Claves RFID")
            Exit Sub
        End If

        rsBienes.Sort = "bieClave ASC"

        For lintRow = 1 To grdGrid.Rows - 1
            ' Rows already marked free are skipped, so only new or edited rows are checked. A row
            ' is set free first and then reset on a case-insensitive match with any bieClave.
            If grdGrid.get_TextMatrix(lintRow, 1) = Chr(254) Then Continue For
            grdGrid.set_TextMatrix(lintRow, 1, Chr(254))

            While Not rsBienes.EOF
                If UCase(grdGrid.get_TextMatrix(lintRow, 0)) = UCase(pfCampo(rsBienes, "bieClave")) Then
                    grdGrid.set_TextMatrix(lintRow, 1, Chr(168))
                    Exit While
                End If
                rsBienes.MoveNext()
            End While

            ' Rewinds so the next row is compared from the first record, skipped when there are no
            ' records.
            If rsBienes.RecordCount <> 0 Then rsBienes.MoveFirst()
        Next
    End Sub

    Private Sub cmdAuto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAuto.Click
        ' Resizes the grid, then regenerates every row from row 1.
        plDimensionarGrid()
        plClavesAutomaticas(txtInicial.Text)
    End Sub

    Private Sub txtEdit_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEdit.Leave
        txtEdit.Visible = False
        grdGrid.Focus()
    End Sub

    Private Sub frmClavesRFID_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub cmdVerificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdVerificar.Click
        Me.Cursor = Cursors.WaitCursor
        lfVerificarRFIDs()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub txtInicial_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtInicial.KeyPress
        ' Only Enter triggers the same resize and full regeneration as the automatic button.
        If e.KeyChar <> ChrW(Keys.Enter) Then Exit Sub
        plDimensionarGrid()
        plClavesAutomaticas(txtInicial.Text, 1)
    End Sub
End Class
