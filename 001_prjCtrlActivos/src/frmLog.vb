' Shows the rows of tblLog in a grid on a maximized form, with a count label. Consultar runs the
' given query text against the SQL Server connection string from AccesoBD and binds the first
' result table; the load handler calls it once.
Imports System.Data.OleDb
Public Class frmLog

    Private Sub tsbSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub
    Public Sub Consultar(ByVal consulta As String)
        Dim cs As New AccesoBD
        Dim cadena As String = ""
        Dim miConsulta As String = ""
        miConsulta = consulta
        cadena = cs.Cadena()

        Dim da As New SqlClient.SqlDataAdapter(miConsulta, cadena)
        Dim ds As New DataSet
        Try
            da.Fill(ds, "tabla1")
            da.Dispose()
            Grid.DataSource = ds.Tables(0)
        Catch ex As System.Exception
            ' On a failed query the grid keeps its previous source and the error is shown.
            da.Dispose()
            MessageBox.Show(ex.Message)
        End Try
        Try
            Grid.Columns("idArea").Visible = False
            ' The total is the grid's row count minus one; hiding idArea and setting the label
            ' share one Try, so a missing idArea column leaves the label unchanged.
            lblTot.Text = "Total: " & Val(Grid.Rows.Count - 1).ToString
        Catch ex As Exception

        End Try
    End Sub

    Private Sub frmLog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.WindowState = FormWindowState.Maximized
        Try
            Consultar("Select * from tblLog")
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString())
        End Try

    End Sub
End Class
