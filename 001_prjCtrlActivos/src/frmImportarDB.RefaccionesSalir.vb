Imports SD = System.Drawing
Imports System.Data.OleDb

Partial Public Class frmImportarDB
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Upserts one sheet into tabla. The sheet named hoj is read, column hoja gives the key matched
    ''' against columna, and column columna2 gives the value written to columna_tabla. One ERROR
    ''' grid row is added per failed row, then REPETIDOS, NUEVOS and ERRORES totals.
    ''' </summary>
    Private Sub catsimpleref2(ByVal tabla As String, ByVal columna As String, ByVal hoja As String, ByVal fname As String, ByVal hoj As String, ByVal columna2 As String, ByVal columna_tabla As String)
        Dim cn As OleDbConnection
        Dim ds As DataSet
        Dim nuevos As Integer = 0
        Dim repetidos As Integer = 0
        Dim errores As Integer = 0
        Try
            ' The sheet name gets "$" appended so OLE DB reads it as a worksheet. Any failure to
            ' open or read the workbook is shown, and the table is left untouched.
            cn = New OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0; Data Source='" & fname & " '; Extended Properties=Excel 8.0;")
            Dim dad As New OleDbDataAdapter("select * from [" & hoj & "$]", cn)
            dad.TableMappings.Add("Table", "Test")
            ds = New DataSet()
            dad.Fill(ds)
            Dim sheet1 As DataTable = ds.Tables(0)
        Catch ex As Exception
            MessageBox.Show("El archivo no está disponible: " & ex.Message.ToString)
            Return
        End Try
        Dim q As Integer = 0
        ' With 11 rows, Maximum is 10 and the bar starts at 1. With 0 or 1 rows, Maximum stays 1,
        ' so it never falls below Minimum.
        pgb.Maximum = Math.Max(ds.Tables(0).Rows.Count - 1, 1)
        pgb.Minimum = 1
        pgb.Value = 1
        Application.DoEvents()
        Dim cnt As Integer = 1
        pgb.Step = 1
        For Each row As DataRow In ds.Tables(0).Rows
            q += 1
            ' This is Exit For, not Exit Sub. The first blank key stops reading, but the three
            ' total rows below are still added.
            If row(hoja).ToString().Trim().ToUpper.Length <= 0 Then Exit For
            If cnt < 10 Then
                cnt += 1
            Else
                cnt = 1
            End If

            pgb.PerformStep()
            Application.DoEvents()
            Dim query As String = ""
            ' Key and value are trimmed and uppercased, so the existence test compares the same
            ' form that gets stored. Single quotes are doubled so the values fit inside the SQL
            ' literals.
            query &= "IF (NOT EXISTS(SELECT * FROM " & tabla & " WHERE " & columna & " = '" & row(hoja).ToString().Trim().ToUpper().Replace("'", "''") & "')) "
            query &= "  BEGIN"
            query &= " INSERT INTO " & tabla & "(" & columna & "," & columna_tabla & ") "
            query &= " VALUES('" & row(hoja).ToString().Trim.ToUpper.Replace("'", "''") & "','" & row(columna2).ToString().Trim().ToUpper().Replace("'", "''") & "') "
            query &= " END"
            query &= "  ELSE"
            query &= "  BEGIN"
            query &= " UPDATE " & tabla & " set " & columna_tabla & " = '" & row(columna2).ToString().Trim().ToUpper().Replace("'", "''") & "' where " & columna & " = '" & row(hoja).ToString().Trim.ToUpper.Replace("'", "''") & "'"
            query &= " END"
            Dim r As String = mdlFunciones.pfExecQuery(query, Nothing)
            ' A result containing "-" counts as repeated before "0" is tested, so "-1" is
            ' repeated. Any other result containing "0" is an error, reported with q, the 1-based
            ' row position.
            If r.Contains("-") Then
                repetidos += 1
            Else
                If r.Contains("0") Then
                    errores += 1
                    Try
                        Dim rw() As String = {tabla, row(hoja).ToString().Trim().ToUpper(), "ERROR", q.ToString()}
                        DataGridView1.Rows.Add(rw)
                    Catch ex As Exception
                    End Try
                    Continue For
                Else

                    nuevos += 1
                End If
            End If
        Next
        Try
            Dim rw() As String = {tabla, "", "REPETIDOS", repetidos.ToString}
            DataGridView1.Rows.Add(rw)
        Catch ex As Exception
        End Try
        Try
            Dim rw() As String = {tabla, "", "NUEVOS", nuevos.ToString}
            DataGridView1.Rows.Add(rw)
        Catch ex As Exception
        End Try
        Try
            Dim rw() As String = {tabla, "", "ERRORES", errores.ToString}
            DataGridView1.Rows.Add(rw)
        Catch ex As Exception
        End Try
    End Sub
    Private Sub tsbSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub

End Class
