' Loads an entry guide's header and lines into the form, lets the user set a position on one grid
' row, and prints the grid to PDF through Excel. cargarguia fills the header labels and the shared
' fields origen, empresa, idOrigen and idEmpresa. It then clears Grid and refills it through
' provisional when pending provisional rows exist, and resets filasel, the row Button6 writes to.
' imprime reads those labels and Grid, writes an embedded template to disk, fills one worksheet
' per 16 grid rows and passes the workbook to Pdf, which exports it, closes it and forces garbage
' collection.
Imports Microsoft.Office.Interop
Imports System.IO
Imports System.Text

Partial Public Class frmEntradasRef
    Inherits System.Windows.Forms.Form

    Private Sub cargarguia()
        Cursor = Cursors.WaitCursor

        filasel = 0

        ' When the combo text contains a period, the header lookup is skipped and the previous
        ' labels and fields are kept. Otherwise they are blanked first, so a failed lookup leaves
        ' nothing stale.
        If txtOrigen.Text.Contains(".") = False Then
            lblorigen.Text = ""
            origen = ""
            empresa = ""
            lblempresa.Text = ""
            idOrigen = Nothing
            idEmpresa = Nothing
            lblfecha.Text = ""
            Try

                ' Five columns come back joined by '@'. If there are fewer fields, the error is
                ' swallowed and the later labels stay blank.
                Dim info() As String = getdatos("SELECT nombre_origen,nombre_empresa_entrega,idorigen,idempresa,fecha FROM [tblnuevaentrada]" &
                                " inner join tblEmpresas_entrega on idEmpresas_entrega = idempresa" &
                                " inner join tblorigenes on idorigenes = idorigen" &
                                " where [idnuevaentrada] ='" & Me.txtOrigen.SelectedValue.ToString.Trim.Replace("'", "''") & "'", 5).Split("@"c)

                lblorigen.Text = info(0)
                origen = info(0)
                empresa = info(1)
                lblempresa.Text = info(1)
                idOrigen = info(2)
                idEmpresa = info(3)

                lblfecha.Text = "Fecha: " & info(4)

            Catch ex As Exception

            End Try
        End If

        Try

            Grid.Rows.Clear()
            ' Only a guide with at least one tblprovisional row whose status is null or 0 is
            ' reloaded into the grid. Otherwise the grid stays empty after Clear.
            If Val(getdato2("select count(guia) as dato from tblprovisional where guia ='" & Me.txtOrigen.SelectedValue.ToString.Replace("'", "''") & "' and (status is null or status = 0)", "dato")) > 0 Then
                provisional(txtOrigen.SelectedValue.ToString)
            End If

        Catch ex As Exception
            Debug.Print(ex.Message)
        End Try

        Cursor = Cursors.Default
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        cargarguia()
        ' Rows minus one is the same count ToolStripButton1_Click checks before printing, so one
        ' grid row is left out of the total.
        lbltot.Text = "Total: " & Grid.RowCount - 1
    End Sub
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Cursor = Cursors.WaitCursor

        cerraruno()

        Cursor = Cursors.Default
    End Sub

    Private Function getrows() As Boolean
        ' Only the number of selected rows decides the result: True when at least one is selected,
        ' otherwise a message and False.
        Dim rs As Integer = Grid.Rows.GetRowCount(DataGridViewElementStates.Selected)

        If rs > 0 Then

            Dim clave1 As String = ""
            Dim clave2 As String = ""

            For i As Integer = 0 To rs - 1
                clave1 = Grid.SelectedRows(i).Cells("idDestino").Value
                If i = 0 Then
                    clave2 = clave1
                Else
                    If clave1 = clave2 Then
                    Else
                    End If
                End If
            Next
            Return True
        Else
            MessageBox.Show("Seleccione al menos un registro de la tabla")
            Return False
        End If
    End Function

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        ' At least two grid rows are needed, using the same minus-one count as the total label.
        If Grid.Rows.Count - 1 > 0 Then
            Cursor = Cursors.WaitCursor
            imprime()
            Cursor = Cursors.Default
        Else
            MessageBox.Show("Debe tener al menos una refacción en la guía")
        End If
    End Sub
    Sub imprime()
        Dim contador, j As Integer, pgs As Double

        contador = 0
        ' pgs is the number of 16-row sheets as a fraction. The loop picks the first whole j with
        ' j <= pgs <= j+1, and sheets 0 to j are filled. With 20 rows, pgs = 19/16 ≈ 1.19 and j =
        ' 1, giving two sheets. With 17 rows, pgs = 1.0 matches j = 0 first, giving one sheet.
        pgs = (Grid.Rows.Count - 1) / 16

        Dim hojasnecesarias As Integer
        For hojasnecesarias = 0 To 100
            If pgs >= hojasnecesarias And pgs <= (hojasnecesarias + 1) Then
                j = hojasnecesarias
                Exit For
            End If
        Next

        Dim xlApp As New Excel.Application
        Dim xlBooK As Excel.Workbook

        Dim xlSheet As Excel.Worksheet

        Dim strRuta = GetSetting("ControldeActivos", "General", "PlantillaSalidas", "").ToString

        Dim strArchivo As String = Path.GetFileNameWithoutExtension("ENTRADAS.xlsx")

        ' The registry value read above is replaced by this fixed path, so the template is always
        ' taken from here.
        strRuta = "c:\ControlActivos\Plantillas\ENTRADAS.xlsx"
        Try
            strArchivo = Path.GetFileNameWithoutExtension("ENTRADAS.xlsx")
        Catch ex As Exception
            strArchivo = Path.GetFileNameWithoutExtension("ENTRADAS.xlsx")
        End Try

        Directory.CreateDirectory("c:\ControlActivos\Plantillas\")
        ' The template embedded as resource ENTRADAS is written out on every print and overwrites
        ' any copy on disk before the existence check below.
        IO.File.WriteAllBytes("c:\ControlActivos\Plantillas\ENTRADAS.xlsx", My.Resources.ResourceManager.GetObject(strArchivo))


        If My.Computer.FileSystem.FileExists(strRuta) = False Then
            lfPlantillaNoEncontrada(False, Text)
            xlApp.Quit()
            Exit Sub
        End If

        Try
            ' Workbooks.Add with a path creates a new unsaved workbook based on the template, so
            ' the file on disk is not changed.
            xlBooK = xlApp.Workbooks.Add(strRuta)
        Catch ex As Exception
            MessageBox.Show("Error archivo Excel: " & ex.Message)
            xlApp.Quit()
            Exit Sub
        End Try


        For contador = 0 To j

            If contador > j Then Exit Sub
            ' Whenever another sheet will follow, the current sheet is copied right after itself
            ' before it is filled. Each later page therefore starts from a sheet without the
            ' earlier page's rows.
            If contador + 1 <= j Then xlBooK.Worksheets(contador + 1).Copy(After:=xlBooK.Worksheets(contador + 1))

            xlSheet = xlBooK.Worksheets(contador + 1)

            Try
                xlSheet.Cells(9, "B").value = txtOrigen.Text.Trim
                xlSheet.Cells(10, "B").value = lblorigen.Text
                xlSheet.Cells(11, "B").value = lblempresa.Text

                ' The date label's "Fecha" prefix becomes "Fecha de Entrada" in the printed cell.
                xlSheet.Cells(4, "J").value = lblfecha.Text.Replace("Fecha", "Fecha de Entrada")
            Catch ex As Exception

            End Try

            If Grid.Rows.Count = 0 Then Continue For

            Dim ini As Integer = 0
            Dim fin As Integer = Grid.Rows.Count
            ' Each sheet takes 16 grid rows, from ini = contador*16 to fin = ini+15. The target
            ' row is i+15-contador*16, so every sheet fills rows 15 to 30. For contador = 1, grid
            ' rows 16 to 31 land in rows 15 to 30.
            ini = contador * 15 + contador
            fin = contador * 15 + 15 + contador

            For i = ini To fin
                ' An index past the last grid row, or a cell with no value, throws here. The
                ' exception is swallowed, which skips the rest of that row's columns while the
                ' loop goes on.
                Try
                    xlSheet.Cells((i + 15) - ((contador * 15)) - contador, "A").value = Grid.Rows.Item(i).Cells("Inventario").Value.ToString.Trim
                    xlSheet.Cells((i + 15) - ((contador * 15)) - contador, "B").value = Grid.Rows.Item(i).Cells("Clave").Value.ToString.Trim
                    xlSheet.Cells((i + 15) - ((contador * 15)) - contador, "C").value = Grid.Rows.Item(i).Cells("Cantidad").Value.ToString.Trim
                    xlSheet.Cells((i + 15) - ((contador * 15)) - contador, "D").value = Grid.Rows.Item(i).Cells("Linea").Value.ToString.Trim
                    xlSheet.Cells((i + 15) - ((contador * 15)) - contador, "E").value = Grid.Rows.Item(i).Cells("Descripcion").Value.ToString.Trim
                    xlSheet.Cells((i + 15) - ((contador * 15)) - contador, "F").value = Grid.Rows.Item(i).Cells("Marca").Value.ToString.Trim
                    xlSheet.Cells((i + 15) - ((contador * 15)) - contador, "G").value = Grid.Rows.Item(i).Cells("Modelo").Value.ToString.Trim
                    xlSheet.Cells((i + 15) - ((contador * 15)) - contador, "H").value = Grid.Rows.Item(i).Cells("Serie").Value.ToString.Trim
                    xlSheet.Cells((i + 15) - ((contador * 15)) - contador, "I").value = Grid.Rows.Item(i).Cells("Condicion").Value.ToString.Trim
                    xlSheet.Cells((i + 15) - ((contador * 15)) - contador, "J").value = Grid.Rows.Item(i).Cells("Motivo").Value.ToString.Trim
                    xlSheet.Cells((i + 15) - ((contador * 15)) - contador, "K").value = Grid.Rows.Item(i).Cells("Cerrado").Value.ToString.Trim
                    xlSheet.Cells((i + 15) - ((contador * 15)) - contador, "L").value = Grid.Rows.Item(i).Cells("Aviso").Value.ToString.Trim
                Catch ex As Exception

                End Try
            Next

            xlSheet = xlBooK.Worksheets(contador + 1)
            xlSheet.Select()
            xlApp.Visible = True

            Try
                ' The previous PDF is removed, so if the export fails there is no old file for
                ' Process.Start to open, and the error message is shown instead.
                Dim filetoDel As String = "C:\ControlActivos\Folios\entradas.pdf"
                If File.Exists(filetoDel) = True Then
                    File.Delete(filetoDel)
                End If

            Catch ex As Exception

            End Try


            If Directory.Exists("C:\ControlActivos\Folios\") = False Then
                Directory.CreateDirectory("C:\ControlActivos\Folios\")
            End If

        Next

        Try
            ' Pdf exports every filled sheet of the workbook to the fixed entradas.pdf path opened
            ' next, then closes the workbook, so only Quit is left to do here.
            Pdf(xlBooK, "Entrada", "0")

            Process.Start("C:\ControlActivos\Folios\entradas.pdf")
        Catch ex As Exception
            MessageBox.Show("Se ha detectado un error al intentar abrir el PDF")
        End Try

        xlApp.Quit()

    End Sub
    Public Sub Pdf(ByVal xlBook As Microsoft.Office.Interop.Excel.Workbook, ByVal folio As String, ByVal j As Integer)

        Dim fileName As String = "C:\ControlActivos\Folios\entradas.pdf"

        Dim Type As Excel.XlFixedFormatType = Excel.XlFixedFormatType.xlTypePDF

        Dim Quality As Excel.XlFixedFormatQuality = Excel.XlFixedFormatQuality.xlQualityStandard
        Dim OpenAfterPublish As Boolean = False
        Dim IncludeDocProps As Boolean = True
        Dim IgnorePrintAreas As Boolean = True

        ' Passing Type.Missing as the From and To page arguments exports all pages.
        ' IgnorePrintAreas set to True makes the export ignore the template's print areas.
        Dim omissing As Object = System.Type.Missing

        Dim omissing2 As Object = System.Type.Missing

        Try
            If xlBook IsNot Nothing Then
                ' Export errors are swallowed here. The caller only notices them when opening the
                ' PDF fails.
                xlBook.ExportAsFixedFormat(Type, fileName, Quality, IncludeDocProps, IgnorePrintAreas, omissing, omissing2, OpenAfterPublish)
            End If
        Catch ex As Exception
        Finally

            If xlBook IsNot Nothing Then
                ' The workbook is closed without saving whether or not the export succeeded.
                xlBook.Close(False)
            End If

            ' Collecting and waiting for finalizers twice releases the COM wrappers still held for
            ' the closed workbook.
            GC.Collect()

            GC.WaitForPendingFinalizers()

            GC.Collect()

            GC.WaitForPendingFinalizers()

        End Try
    End Sub

    Private Sub txtOrigen_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtOrigen.SelectedIndexChanged

    End Sub

    Private Sub GroupBox2_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox2.Enter

    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        ' The position name must exist in tblposiciones before it is written to the grid. Its id
        ' is looked up by that name.
        If Val(getdato("SELECT count(idposiciones) as dato from tblposiciones WHERE nombre = '" & txtposicion.Text.Trim.Replace("'", "''") & "'", "dato")) > 0 Then
            Dim pos As String = txtposicion.Text.Trim
            ' The id is read with a second query on the same trimmed, quote-escaped name that was
            ' checked above.
            Dim poss As String = getdato("SELECT idposiciones as dato from tblposiciones WHERE nombre = '" & txtposicion.Text.Trim.Replace("'", "''") & "'", "dato").ToString.Trim

            ' filasel selects the target row. cargarguia resets it to 0, so unless it is set
            ' again, the first row is the one updated.
            Grid.Rows(filasel).Cells("Posicion").Value = pos
            Grid.Rows(filasel).Cells("idposicion").Value = poss
        Else
            MessageBox.Show("No existe posición")
        End If
    End Sub

End Class
