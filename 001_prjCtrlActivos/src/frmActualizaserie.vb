' Bulk-updates asset serial numbers from an Excel workbook. The click handler lets the user pick a
' file, and catsimple reads the TAGS sheet and runs one update per row. The shared counter tot
' carries the number of rows sent back for the final message, and catsimple returns the last SQL
' it built, which the handler uses as its success test.
Imports System.Data.OleDb

Public Class frmActualizaserie
    ''' <summary>
    ''' Reset at the start of each import and incremented once per row sent, whether or not the
    ''' update matched a record.
    ''' </summary>
    Dim tot As Integer = 0
    Private Sub tsbSalir_Click(sender As System.Object, e As System.EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub

    Private Sub lfImportarCatalogos_Click(sender As Object, e As EventArgs) Handles lfImportarCatalogos.Click
        Application.DoEvents()
        tot = 0

        Dim diagOpen As New OpenFileDialog

        diagOpen.Filter = "Excel files(*.xlsx)|*.xlsx|All files (*.*)|*.*"
        diagOpen.FilterIndex = 1
        diagOpen.Title = "Import data from Excel file"

        If diagOpen.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim fileName As String = diagOpen.FileName

            Application.DoEvents()

            Dim strError As String = ""

            strError = catsimple("TAGS", fileName)

            Try
                ' An empty result means no data row was read. Nothing, returned when the file
                ' fails to open, makes Length throw, which lands in the Catch.
                If strError.Length <= 3 Then
                    MessageBox.Show("No es el formato esperado")
                    Return
                End If
            Catch ex As Exception
                MessageBox.Show("act masiva 1")
                Return
            End Try

            MessageBox.Show("Series actualizadas: " & tot)
        End If
    End Sub

    Private Function catsimple(hoja As String, fname As String) As String
        Dim cnn As OleDbConnection
        Dim ds As DataSet
        Dim strError As String = ""
        Dim strResult As String
        Dim iRec As Integer = 0
        Dim iRecIns As Integer = 0

        Try
            cnn = New OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0; Data Source='" & fname & " '; Extended Properties=Excel 8.0;")

            Dim da As New OleDbDataAdapter("select * from [" & hoja & "$]", cnn)

            da.TableMappings.Add("Table", "Test")

            ds = New DataSet

            ' Fill maps the sheet into Tables(0), which the loop below reads.
            da.Fill(ds)
        Catch ex As Exception
            MessageBox.Show("El archivo no está disponible")
            Return Nothing
        End Try

        iRec = 0
        Application.DoEvents()
        iRecIns = 0

        Dim row0 As DataRow

        For Each row0 In ds.Tables(0).Rows
            iRec += 1

            ' Reading stops at the first row whose tag cell is blank, so later rows are never
            ' processed.
            If row0(0).ToString.Trim.ToUpper.Length <= 0 Then
                Return strError
            End If

            iRecIns += 1

            tot += 1

            ' Column 0 is the tag and column 1 the new serial, with quotes doubled. For example,
            ' tag A1 with serial X'9 yields bieC_Serie='X''9' where bieF_Tag = 'A1'.
            strError = "update tblbien set bieC_Serie='" & row0(1).ToString.Trim.Replace("'", "''") & "' where bieF_Tag = '" & row0(0).ToString.Trim.Replace("'", "''") & "'"

            strResult = pfExecQuery(strError, Nothing)

            Application.DoEvents()

        Next

        Return strError
    End Function
End Class
