' Loads inventory records from SQL Server into dgvReporte2 and shows how many are found and not
' found. Consultar builds its own date-range query, and the other query methods take a ready SQL
' string. Each method fills a new DataSet through a SqlDataAdapter, using the connection string
' from AccesoBD.Cadena, and binds its first table to the grid. Consultar, ConsultarCom and
' ConsultarColumna then count column 7 into the three labels. getors turns the ticked rows of
' DataGridView1 into a WHERE clause on NombreUN that a caller can append to such a query.
#Region "Imports's"
Imports Tortebex.TorteBex
#End Region
Partial Public Class frmInventarios
    Inherits System.Windows.Forms.Form

    Public WithEvents tlbToolbar As System.Windows.Forms.ToolStrip

#Region "Method's"
#Region "Botones"
    Private Sub cmdBusquedaNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
#End Region
    Public Sub Consultar()


        Dim cnn As New AccesoBD()
        Dim sqlstr2 As String = ""
        ' Both bounds are written day first without padding, so 5 March 2024 becomes '5/3/2024
        ' 00:00:00.000'. The comparisons are strict, running from the start of dti's day to the
        ' end of dtf's day. The trailing space lets the Encontrado filters below be appended
        ' directly.
        sqlstr2 = "SELECT * FROM tblInv where Fecha > '" & dti.Value.Day & "/" & dti.Value.Month & "/" & dti.Value.Year & " 00:00:00.000' and Fecha < '" & dtf.Value.Day & "/" & dtf.Value.Month & "/" & dtf.Value.Year & " 23:59:59.999' "


        ' The Encontrado filter is added only when exactly one box is ticked. With both boxes
        ' ticked or neither, every record in the range is returned.
        If ChkEncontrados.Checked = True And ChkNoEncontrados.Checked = False Then

            sqlstr2 = sqlstr2 & "and Encontrado = 1"
        End If
        If ChkNoEncontrados.Checked = True And ChkEncontrados.Checked = False Then

            sqlstr2 = sqlstr2 & "and Encontrado = 0"
        End If

        Dim datosbd2 As String = ""
        datosbd2 = cnn.Cadena
        Dim adapter2 As New SqlClient.SqlDataAdapter(sqlstr2, datosbd2)
        Dim dataset2 As New DataSet
        Try
            adapter2.Fill(dataset2, "tabla1")
            ' The adapter is disposed on both paths. If Fill fails, the error is shown and the
            ' counts are left as they were.
            adapter2.Dispose()
            Me.dgvReporte2.DataSource = dataset2.Tables(0)

        Catch ex As Exception

            adapter2.Dispose()
            MessageBox.Show(ex.Message)
            Exit Sub
        End Try

        Dim enc As Integer = 0
        Dim ne As Integer = 0
        Try


            ' Column 7 is read as the found flag, and any value not equal to True counts as not
            ' found. An exception stops the loop silently and keeps whatever was counted so far.
            For renglon As Integer = 0 To dgvReporte2.Rows.Count - 1

                If dgvReporte2.Rows(renglon).Cells(7).Value = True Then
                    enc = enc + 1
                Else
                    ne = ne + 1
                End If

            Next
        Catch ex As Exception

        End Try
        Try

            ' The row count is taken straight from the grid, so it includes any new-row line the
            ' grid shows.
            lblRegistros.Text = dgvReporte2.Rows.Count.ToString
            lblEncontrados.Text = enc.ToString
            lblNoEncontrados.Text = ne.ToString
            ' This is set after binding, so it applies to the column the new DataSource produced.
            dgvReporte2.Columns(7).ReadOnly = True
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Runs the given SQL unchanged into the given grid and updates no counts. On failure the
    ''' message is shown and the grid keeps its previous data.
    ''' </summary>
    Public Sub ConsultarbYBIEN(ByVal consulta As String, ByVal donde As DataGridView)
        Dim cnn As New AccesoBD()
        Dim sqlstr2 As String = ""
        sqlstr2 = consulta

        Dim datosbd2 As String = ""
        datosbd2 = cnn.Cadena
        Dim adapter2 As New SqlClient.SqlDataAdapter(sqlstr2, datosbd2)
        Dim dataset2 As New DataSet
        Try
            adapter2.Fill(dataset2, "tabla1")
            adapter2.Dispose()
            donde.DataSource = dataset2.Tables(0)

        Catch ex As Exception
            adapter2.Dispose()
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' The filter text is appended with no leading space, so the query passed in must end in a way
    ''' that accepts "and Encontrado = …" directly.
    ''' </summary>
    Public Sub ConsultarCom(ByVal consulta As String)

        Dim cnn As New AccesoBD()
        Dim sqlstr2 As String = ""
        sqlstr2 = consulta
        If ChkEncontrados.Checked = True And ChkNoEncontrados.Checked = False Then

            sqlstr2 = sqlstr2 + "and Encontrado = 1"
        End If
        If ChkNoEncontrados.Checked = True And ChkEncontrados.Checked = False Then

            sqlstr2 = sqlstr2 + "and Encontrado = 0"
        End If

        Dim datosbd2 As String = ""
        datosbd2 = cnn.Cadena
        Dim adapter2 As New SqlClient.SqlDataAdapter(sqlstr2, datosbd2)
        Dim dataset2 As New DataSet
        Try
            adapter2.Fill(dataset2, "tabla1")
            adapter2.Dispose()
            Me.dgvReporte2.DataSource = dataset2.Tables(0)

        Catch ex As Exception

            adapter2.Dispose()
            MessageBox.Show(ex.Message)
            Exit Sub
        End Try

        Dim enc As Integer = 0
        Dim ne As Integer = 0
        Try


            For renglon As Integer = 0 To dgvReporte2.Rows.Count - 1

                If dgvReporte2.Rows(renglon).Cells(7).Value = True Then
                    enc = enc + 1
                Else
                    ne = ne + 1
                End If

            Next
        Catch ex As Exception

        End Try
        Try

            ' Shows one less than the grid's row count, so a grid with 10 rows shows 9, while the
            ' loop above counted all 10.
            lblRegistros.Text = (dgvReporte2.Rows.Count - 1).ToString
            lblEncontrados.Text = enc.ToString
            lblNoEncontrados.Text = ne.ToString
            dgvReporte2.Columns(7).ReadOnly = True
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Does the same as ConsultarCom but adds no Encontrado filter.
    ''' </summary>
    Public Sub ConsultarColumna(ByVal consulta As String)

        Dim cnn As New AccesoBD()
        Dim sqlstr2 As String = ""
        sqlstr2 = consulta

        Dim datosbd2 As String = ""
        datosbd2 = cnn.Cadena
        Dim adapter2 As New SqlClient.SqlDataAdapter(sqlstr2, datosbd2)
        Dim dataset2 As New DataSet
        Try
            adapter2.Fill(dataset2, "tabla1")
            adapter2.Dispose()
            Me.dgvReporte2.DataSource = dataset2.Tables(0)

        Catch ex As Exception

            adapter2.Dispose()
            MessageBox.Show(ex.Message)
            Exit Sub
        End Try

        Dim enc As Integer = 0
        Dim ne As Integer = 0
        Try


            For renglon As Integer = 0 To dgvReporte2.Rows.Count - 1

                If dgvReporte2.Rows(renglon).Cells(7).Value = True Then
                    enc = enc + 1
                Else
                    ne = ne + 1
                End If

            Next
        Catch ex As Exception

        End Try
        Try

            lblRegistros.Text = (dgvReporte2.Rows.Count - 1).ToString
            lblEncontrados.Text = enc.ToString
            lblNoEncontrados.Text = ne.ToString
            dgvReporte2.Columns(7).ReadOnly = True
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Column 0 holds the tick and column 1 holds the unit name. Ticking "A" and "O'B" gives "
    ''' where (NombreUN = 'A' or NombreUN = 'O''B' )", and ticking nothing returns the literal
    ''' "Error" for the caller to test.
    ''' </summary>
    Private Function getors() As String
        Dim i As Integer = 0

        Try
            ' Moving the current cell through every row ends any pending checkbox edit, so the
            ' loop below reads the latest ticks. The last row is left selected. The new-row line is
            ' skipped and the edit ended with EndEdit: on Mono, making its cell current adds a blank
            ' row that Todos would tick.
            For i = 0 To DataGridView1.Rows.Count - 1
                If DataGridView1.Rows(i).IsNewRow Then DataGridView1.EndEdit() : Continue For
                DataGridView1.ClearSelection()
                DataGridView1.CurrentCell = DataGridView1.Rows(i).Cells(0)
                DataGridView1.Rows(i).Selected = True
            Next
        Catch ex As Exception

        End Try
        Dim resultado As String = ""
        Dim ors As Integer = 0
        ' The clause is opened here, and later names are joined with " or ", so only the first
        ' name lacks that prefix.
        Dim clausula As String = " where (NombreUN = '"
        Dim marcados As Integer = 0

        For i = 0 To DataGridView1.Rows.Count - 1
            If CBool(DataGridView1(0, i).Value) Then
                ' marcados records that any row was ticked, and ors tells the first name apart
                ' from later ones.
                marcados = 1
                If ors = 0 Then
                    clausula += DataGridView1(1, i).Value.ToString.Replace("'", "''") & "'"
                Else
                    clausula += " or NombreUN = '" & DataGridView1(1, i).Value.ToString.Replace("'", "''") & "'"
                End If
                ors += 1
            End If
        Next
        If marcados = 1 Then
            resultado = clausula + " )"
            Return resultado
        Else
            resultado = "Error"
            Return resultado
        End If



    End Function
#End Region
End Class
