''' <summary>
''' Runs SQL typed by the user once a key unlocks Panel2. A query box fills the grid through
''' Consultarh and shows a row total, while a statement box goes to pfExecQuery and its result is
''' shown in a message.
''' </summary>
Public Class frmSQLMan

    Private Sub tsbSalir_Click(sender As Object, e As EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        ' Any text containing the key of the ClaveSQLMan setting unlocks the panel; with no key set it stays locked.
        ' The box is cleared either way.
        Dim clave As String = GetSetting("ControldeActivos", "General", "ClaveSQLMan", "")
        If clave <> "" AndAlso txtcon.Text.Contains(clave) Then
            Panel2.Enabled = True
            txtcon.Text = ""
        Else
            txtcon.Text = ""
            MessageBox.Show("Ingrese la clave correcta")
        End If


    End Sub

    Sub Consultarh(consulta As String)
        Dim con As New AccesoBD
        Dim cad As String = ""
        Dim sql As String = ""
        sql = consulta
        cad = con.Cadena

        Dim da As New SqlClient.SqlDataAdapter(sql, cad)

        Dim ds As New DataSet

        Try
            ' On failure the grid keeps its previous data source and only the error text is shown.
            da.Fill(ds, "tabla1")
            da.Dispose()
            DataGridView1.DataSource = ds.Tables(0)
        Catch ex As Exception
            da.Dispose()
            MessageBox.Show(ex.Message)
        End Try
        Try
            ' Subtracts the grid's trailing new-row line, so five data rows (Count 6) show "Total:
            ' 5"; any error here is ignored.
            lbltot.Text = "Total: " & Val(DataGridView1.Rows.Count() - 1).ToString
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Consultarh(txtconsulta.Text.Trim)
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Try
            ' The statement is trimmed and passed with Nothing as the second argument, and the
            ' returned value is converted to text for the message.
            Dim msg As String = CStr(pfExecQuery(txtsentencia.Text.Trim, Nothing))

            MessageBox.Show("Ejecutado msg:" & msg)
        Catch ex As Exception
            MessageBox.Show("Error " & ex.Message.ToString)

        End Try

    End Sub
End Class
