' Lists stored email records between two chosen dates and resends the ones the user selects. The
' search button builds a date-range query and passes it to Consultar, which fills the grid and
' hides internal columns. The resend button then reads each selected row's cells by column name
' and passes them to enviacorreocodere2, so the grid must already be filled with those columns.
' Send failures are tallied into one closing message.
Imports System.Data.SqlClient

Public Class frmReenviomail

    Private Sub cmdBusquedaNext_Click(sender As Object, e As EventArgs) Handles cmdBusquedaNext.Click
        Dim consultasql As String = ""

        ' Both bounds come from FechaSQLinicio and FechaSQLfin and are concatenated straight into
        ' the SQL text.
        consultasql = "select * from tblcorreos where fecha >=" & FechaSQLinicio(dti.Value) & " and fecha <=" & FechaSQLfin(dtf.Value) & ""

        Consultar(consultasql)
    End Sub
    Sub Consultar(consulta As String)
        Dim conx As New AccesoBD
        Dim cnn As String = ""
        cnn = conx.Cadena
        Dim cmd As New SqlDataAdapter(consulta, cnn)
        Dim ds As New DataSet
        Try
            cmd.Fill(ds, "tabla1")
            cmd.Dispose()
            ' Clearing the binding first lets the new table fully replace the previous result.
            Grid.DataSource = Nothing
            Grid.DataSource = ds.Tables(0)
        Catch ex As Exception
            cmd.Dispose()
            MessageBox.Show(ex.Message)
        End Try
        ' This block runs even when Fill failed; with no matching columns the lookups throw, and
        ' the empty Catch swallows that.
        Try
            ' Subtracting one discounts the grid's blank new-row line, so 5 records shown as 6
            ' rows display "Total: 5".
            lbltot.Text = "Total: " & Val(Grid.Rows.Count - 1)
            ' These columns are hidden but stay in the grid, because the resend loop still reads
            ' their cells.
            Grid.Columns("idcorreo").Visible = False
            Grid.Columns("saludo").Visible = False
            Grid.Columns("puesto").Visible = False
            Grid.Columns("tabla").Visible = False
        Catch ex As Exception

        End Try


    End Sub

    Private Sub tsbSalir_Click(sender As Object, e As EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub

    Private Sub btnimprimir_Click(sender As Object, e As EventArgs) Handles btnimprimir.Click

        Dim selectedr As Integer

        ' The selected-row count is both the guard and the loop bound over SelectedRows.
        selectedr = Grid.Rows.GetRowCount(DataGridViewElementStates.Selected)

        If selectedr > 0 Then

            Me.Cursor = Cursors.WaitCursor

            Dim asunto As String
            Dim paras As String
            Dim saludo As String
            Dim mensaje As String
            Dim de As String
            Dim nombre As String
            Dim puesto As String
            Dim tabla As String
            Dim comentarios As String
            Dim fallos As Boolean = False


            For i As Integer = 0 To selectedr - 1

                ' Convert.ToString turns DBNull or Nothing cell values into empty strings, so a
                ' missing field is sent empty instead of throwing.
                asunto = Convert.ToString(Grid.SelectedRows.Item(i).Cells("asunto").Value)
                paras = Convert.ToString(Grid.SelectedRows.Item(i).Cells("paras").Value)
                saludo = Convert.ToString(Grid.SelectedRows.Item(i).Cells("saludo").Value)
                mensaje = Convert.ToString(Grid.SelectedRows.Item(i).Cells("mensaje").Value)
                de = Convert.ToString(Grid.SelectedRows.Item(i).Cells("de").Value)
                nombre = Convert.ToString(Grid.SelectedRows.Item(i).Cells("nombre").Value)
                puesto = Convert.ToString(Grid.SelectedRows.Item(i).Cells("puesto").Value)
                tabla = Convert.ToString(Grid.SelectedRows.Item(i).Cells("tabla").Value)
                comentarios = Convert.ToString(Grid.SelectedRows.Item(i).Cells("comentarios").Value)

                ' Each send has its own Try, so a failure shows its message and sets fallos while
                ' the remaining rows are still attempted.
                Try

                    enviacorreocodere2(asunto, paras, saludo, mensaje, de, nombre, puesto, tabla, comentarios)
                Catch ex As Exception
                    fallos = True
                    MessageBox.Show(ex.Message.ToString)
                End Try
            Next

            Me.Cursor = Cursors.Default

            ' Only one summary is shown, no matter how many rows failed.
            If fallos Then
                MessageBox.Show("Algunos correos no se pudieron enviar")
            Else
                MessageBox.Show("Enviados con éxito")
            End If

        Else
            MessageBox.Show("Seleccione al menos un dato de la tabla")
        End If


    End Sub
End Class
