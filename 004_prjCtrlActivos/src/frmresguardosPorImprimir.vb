Imports prjNegocios
Imports System.Drawing.Printing

''' <summary>
''' The custody receipts not yet printed. Printing one sends its employee, date and assets to the
''' printer chosen in the print dialog and marks the receipt as printed.
''' </summary>
Partial Friend Class frmresguardosPorImprimir
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Lists the custody receipts still marked unprinted and prints the selected one.
    ''' cmdImprimir_Click takes the id from the current grid row, asks for a printer, loads that
    ''' receipt's asset lines into mrsDetalle and calls Print. mDocumento_PrintPage then draws from
    ''' the same current row and walks mrsDetalle. After printing, the receipt is stored as printed
    ''' and the grid is rebuilt, which drops it from the list.
    ''' </summary>
    Private WithEvents mDocumento As New PrintDocument
    ''' <summary>
    ''' Asset lines of the receipt being printed. Its cursor position carries over between PrintPage
    ''' calls, so a second page starts at the first line not yet drawn.
    ''' </summary>
    Private mrsDetalle As ADODB.Recordset

    Private Sub frmresguardosPorImprimir_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        plCargarGrid()
    End Sub

    Public Sub plCargarGrid()
        Dim rs As ADODB.Recordset = New cResguardos().pcfBuscarRS()
        ' Rows are cleared before the null check, so a failed query leaves the grid empty. Columns
        ' are 0 id, 1 full name, 2 description and 3 resFechaEnt, and the print code reads them by
        ' index.
        grdResguardos.Rows.Clear()
        If rs Is Nothing Then Exit Sub
        rs.Filter = "resImpreso = False"
        Do While Not rs.EOF
            grdResguardos.Rows.Add(Val(pfCampo(rs, "resIdResguardo")), pfCampo(rs, "funNombre") & " " & pfCampo(rs, "funApePat") & " " & pfCampo(rs, "funApeMat"),
                                   pfCampo(rs, "resDescripcion"), pfCampo(rs, "resFechaEnt"))
            rs.MoveNext()
        Loop
    End Sub

    Private Sub cmdImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdImprimir.Click
        Dim oRes As New cResguardos, oDlg As New PrintDialog
        If grdResguardos.CurrentRow Is Nothing Then Exit Sub
        oRes.Id = Val(grdResguardos.CurrentRow.Cells(0).Value)
        oDlg.Document = mDocumento
        ' Cancelling the dialog leaves the receipt unprinted and unchanged.
        If oDlg.ShowDialog() <> DialogResult.OK Then Exit Sub
        mDocumento.DocumentName = grdResguardos.CurrentRow.Cells(2).Value
        Dim oDet As New cResguardosDetalle
        oDet.IdResguardo = oRes.Id
        ' This must be loaded before Print, because PrintPage reads these rows.
        mrsDetalle = oDet.pcfBuscarRS()
        mDocumento.Print()
        oRes.pcfBuscar()
        oRes.Impreso = True
        oRes.pcfModificar()
        plCargarGrid()
    End Sub

    ''' <summary>One page: the receipt's heading, then one line per asset (description, brand, model, RFID key, state).</summary>
    Private Sub mDocumento_PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs) Handles mDocumento.PrintPage
        Dim oFuente As New Font("Arial", 10), y As Single = e.MarginBounds.Top
        Dim oFila As DataGridViewRow = grdResguardos.CurrentRow
        e.Graphics.DrawString(oFila.Cells(2).Value & " - " & oFila.Cells(1).Value & " - " & oFila.Cells(3).Value, New Font("Arial", 12, FontStyle.Bold), Brushes.Black, e.MarginBounds.Left, y)
        y += 30
        Do While mrsDetalle IsNot Nothing AndAlso Not mrsDetalle.EOF
            e.Graphics.DrawString(pfCampo(mrsDetalle, "bieBienDesc") & "   " & pfCampo(mrsDetalle, "marDescMarca") & "   " & pfCampo(mrsDetalle, "bieModelo") & "   " &
                                  pfCampo(mrsDetalle, "bieClave") & "   " & pfCampo(mrsDetalle, "estDescEstado_Ent"), oFuente, Brushes.Black, e.MarginBounds.Left, y)
            ' Example: with a top margin of 100, a bottom margin of 1000 and a line height of 16,
            ' the heading leaves y at 130 and each line adds 20. After the 44th line y reaches
            ' 1010, so the rest goes to the next page under a repeated heading.
            y += oFuente.GetHeight(e.Graphics) + 4
            mrsDetalle.MoveNext()
            If y > e.MarginBounds.Bottom Then
                e.HasMorePages = True
                Exit Sub
            End If
        Loop
    End Sub

    Private Sub cmdCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCerrar.Click
        Me.Close()
    End Sub
End Class
