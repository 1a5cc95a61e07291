''' <summary>
''' Shows the grouped history for one tag: the caller sets cual, then on load the query text comes
''' from frmreportesrefa.conagrupa, is run against AccesoBD's connection string, and the result
''' fills the grid and the total label.
''' </summary>
Public Class frmhistrefa
    ''' <summary>
    ''' Must be set before the form loads; if it is empty, no query runs and the user is asked to
    ''' pick the tag again.
    ''' </summary>
    Public cual As String = ""
    Private Sub tsbSalir_Click(sender As Object, e As EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub
    Private Sub frmhistrefa_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If cual.Length > 0 Then
            Dim consulta As String = frmreportesrefa.conagrupa(cual)
            Consultarh(consulta)
        Else
            MessageBox.Show("Seleccione nuevamente el tag de la lista")
        End If
    End Sub
    Public Sub Consultarh(consulta As String)
        Dim SDA As System.Data.SqlClient.SqlDataAdapter
        Dim dbDataSet As New DataSet
        Dim q As AccesoBD
        q = New AccesoBD
        Dim sSQL As String = ""
        Dim conn As String = ""
        Dim sConsult As String = ""
        sConsult = consulta
        sSQL = sConsult
        conn = q.Cadena
        SDA = New SqlClient.SqlDataAdapter(sSQL, conn)
        Try
            ' The DataSet is new, so the "tabla1" table filled here is the one bound below as
            ' Tables(0).
            SDA.Fill(dbDataSet, "tabla1")
            SDA.Dispose()
            DataGridView1.DataSource = dbDataSet.Tables(0)
        Catch ex As Exception
            ' On failure the grid keeps whatever source it had and only the error text is shown.
            SDA.Dispose()
            MessageBox.Show(ex.Message)
        End Try
        Try
            ' One row is subtracted for the grid's blank new-record row when users may add rows,
            ' so 5 data rows give Count 6 and "Total: 5".
            lbltot.Text = "Total: " & Val(DataGridView1.Rows.Count - 1).ToString
        Catch ex As Exception
        End Try
    End Sub
End Class
