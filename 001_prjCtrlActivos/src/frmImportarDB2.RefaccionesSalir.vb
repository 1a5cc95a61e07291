' Imports rows from an Excel worksheet into a SQL table as an upsert keyed on one column, showing
' progress and totals on the form. The worksheet is read whole into a DataSet through the ACE OLE
' DB provider. Each row with a non-blank key then becomes one IF NOT EXISTS insert-or-update batch
' sent through pfExecQuery, and the text it returns decides which counter grows. The three
' counters end up as summary rows in DataGridView1.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Partial Public Class frmImportarDB2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' tabla and columna name the target table and its key column, and columna_tabla names the
    ''' value column; hoja and columna2 name the worksheet columns read for key and value, hoj the
    ''' sheet name and fname the workbook path.
    ''' </summary>
    Private Sub catsimpleref2(ByVal tabla As String, ByVal columna As String, ByVal hoja As String, ByVal fname As String, ByVal hoj As String, ByVal columna2 As String, ByVal columna_tabla As String)


        Dim nuevos As Integer = 0
        Dim repetidos As Integer = 0
        Dim errores As Integer = 0
        Dim cnn As OleDbConnection
        Dim da As OleDbDataAdapter
        Dim ds As DataSet


        Try
            cnn = New OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0; Data Source='" & fname & " '; Extended Properties=Excel 8.0;")
            ' The sheet name is wrapped as [name$], the OLE DB form for a whole worksheet.
            da = New OleDbDataAdapter("select * from [" & hoj & "$]", cnn)
            da.TableMappings.Add("Table", "Test")
            ds = New DataSet

            da.Fill(ds)
        Catch ex As Exception
            ' Any failure to open or read the workbook ends the import before anything is written.
            MessageBox.Show("El archivo no está disponible: " + ex.Message.ToString())
            Exit Sub
        End Try

        Dim contador As Integer = 0
        ' Maximum is at least 1 so a sheet with one or zero rows still gives a valid range: with 1
        ' row, Rows.Count - 1 is 0 and Max lifts it to 1.
        pgb.Maximum = Math.Max(ds.Tables(0).Rows.Count - 1, 1)
        pgb.Minimum = 1
        pgb.Value = 1
        Application.DoEvents()

        Dim contBarra As Integer = 1
        pgb.Step = 1


        For Each row As DataRow In ds.Tables(0).Rows
            contador = contador + 1

            ' Rows whose key cell is blank after trimming are skipped and left out of every total,
            ' but contador still advances so the row numbers logged for errors follow sheet order.
            If row.Item(hoja).ToString.Trim.ToUpper.Length > 0 Then
                If contBarra < 10 Then
                    contBarra = contBarra + 1
                Else
                    contBarra = 1
                End If
                pgb.PerformStep()
                Application.DoEvents()


                Dim sCad As String = ""

                ' Key and value are trimmed and upper-cased, so keys differing only in case or
                ' surrounding spaces hit the same row; single quotes are doubled to keep them
                ' inside the SQL literal.
                sCad += "IF (NOT EXISTS(SELECT * FROM " & tabla & " WHERE " & columna & " = '" & row.Item(hoja).ToString.Trim.ToUpper.Replace("'", "''") & "')) "
                sCad += "  BEGIN"


                sCad += " INSERT INTO " & tabla & "(" & columna & "," & columna_tabla & ") "
                sCad += " VALUES('" & row.Item(hoja).ToString.Trim.ToUpper.Replace("'", "''") & "','" & row.Item(columna2).ToString.Trim.ToUpper.Replace("'", "''") & "') "
                sCad += " END"
                sCad += "  ELSE"
                ' An existing key has its value overwritten, so the last sheet row carrying that
                ' key decides the stored value.
                sCad += "  BEGIN"
                sCad += " UPDATE " & tabla & " set " & columna_tabla & " = '" & row.Item(columna2).ToString.Trim.ToUpper.Replace("'", "''") & "' where " & columna & " = '" & row.Item(hoja).ToString.Trim.ToUpper.Replace("'", "''") & "'"
                sCad += " END"


                Dim resp As String = CStr(pfExecQuery(sCad, Nothing))
                ' The returned text is classed by its characters: any '-' counts as repeated,
                ' otherwise any '0' counts as an error and is logged with the row number,
                ' otherwise the row counts as new.
                If resp.Contains("-") Then
                    repetidos += 1
                Else
                    If resp.Contains("0") Then
                        errores += 1
                        Try
                            DataGridView1.Rows.Add(New String() {tabla, row.Item(hoja).ToString.Trim.ToUpper, "ERROR", contador.ToString})
                            Continue For

                        Catch ex As Exception

                        End Try

                    Else
                        nuevos += 1
                    End If
                End If


            End If
        Next
        ' Each summary row is added in its own Try, so a failure on one does not stop the others.
        Try
            DataGridView1.Rows.Add(New String() {tabla, "", "REPETIDOS", repetidos.ToString})
        Catch ex As Exception

        End Try
        Try
            DataGridView1.Rows.Add(New String() {tabla, "", "NUEVOS", nuevos.ToString})
        Catch ex As Exception

        End Try
        Try
            DataGridView1.Rows.Add(New String() {tabla, "", "ERRORES", errores.ToString})
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Me.Close()
    End Sub

End Class
