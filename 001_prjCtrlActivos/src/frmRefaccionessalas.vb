''' <summary>
''' Loads a grid of non-cancelled, non-retired parts from a single SQL query and shows its row
''' count, then lets the user step forward and backward through the cells that contain a search
''' text. The shared counter conteobuscar holds the ordinal of the selected match. Each button press
''' rescans the grid from the first column and first row, counting matches until it reaches that
''' ordinal. Editing the search text resets the counter, so stepping starts over.
''' </summary>
Public Class frmRefaccionessalas
    ''' <summary>
    ''' One-based ordinal of the currently selected match, counted column by column and then row by
    ''' row; 0 means no match is selected.
    ''' </summary>
    Dim conteobuscar As Integer = 0

    Private Sub frmRefaccionessalas_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cargag()
    End Sub
    Private Sub cargag()

        ' A row with a NULL isbaja or iscancel fails these `<>` tests under SQL comparison rules,
        ' so it is excluded too.
        Dim c As String = "    select no_inventario, tblrelacion.linea,tblrelacion.modelo_terminal,tblrelacion.descripcion,marca,modelo,serie,tblSalidas_salas.fecha,nombre_origen as destino, nombre_empresa_entrega,tblSalidas_salas.guia,tblSolicitudes_Ref.motivo as orden "
        ' Each correlated subquery picks the row with the latest fecha_salida for the part, and
        ' yields NULL when the part has no such row.
        c = c + " ,(select top 1 nombre_origen from tblsalidas_manto_ref inner join tblorigenes on idorigenes = iddestino where idref = idrefacciones  order by fecha_salida desc) as Origen  "
        c = c + " ,(select top 1 folio_registro from tblsalidas_manto_ref inner join tblorigenes on idorigenes = iddestino where idref = idrefacciones order by fecha_salida desc) as Folio_Laboratorio  "
        c = c + " from tblRefacciones"
        c = c + " inner join tblSalidas_salas on idrefa = idRefacciones  "
        c = c + " inner join tblrelacion on idrelacion = idrel    "
        c = c + " inner join tblSolicitudes_Ref on idRef_asignada = idRefacciones   "
        c = c + " inner join tblorigenes on idorigenes = tblSalidas_salas.iddestino  "
        c = c + " inner join tblEmpresas_entrega on tblSalidas_salas.idempresa = idEmpresas_entrega  "
        c = c + " where isbaja<>1 and iscancel <> 1 "
        Consultar(c)
    End Sub
    Public Sub Consultar(ByVal consulta As String)

        ' The adapter opens and closes the connection on its own during Fill, so no explicit Open
        ' is needed.
        Dim obtbd As New AccesoBD
        Dim cadena As String = ""

        cadena = obtbd.Cadena()
        Dim da As New SqlClient.SqlDataAdapter(consulta, cadena)
        Dim ds As New DataSet

        Try
            da.Fill(ds, "tabla1")
            da.Dispose()
            Grid.DataSource = ds.Tables(0)
        Catch er As Exception
            da.Dispose()
            MessageBox.Show(er.Message)
        End Try

        Try
            lbltot.Text = "Total: " + Val((Grid.Rows.Count)).ToString
        Catch ex As Exception

        End Try
    End Sub
    Private Sub carga()
    End Sub
    Private Sub tsbSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub


    Private Sub cmdBusquedaNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Steps to the next match. Example: with matches at column 0 row 3 and column 1 row 0, the
    ''' first click selects (0,3) and the second selects (1,0). A third click counts only 2 matches,
    ''' so it undoes its increment and reports the end.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        conteobuscar = conteobuscar + 1

        Dim y As Integer


        If txtBusquedagrid.Text.Length > 0 Then
            Try
                y = (Grid.Rows.Count - 1)
                Dim indice As Integer = (Grid.ColumnCount() - 1)
                Dim fila As Integer = 0
                Dim columna As Integer = 0
                Dim contador As Integer = 0
                Dim texto As String = (txtBusquedagrid.Text.ToUpper.Trim)
                For columna = 0 To indice
                    For fila = 0 To y
                        Try


                            ' A cell whose Value is Nothing throws on ToString; the inner Catch
                            ' skips that cell and the scan continues.
                            If Grid.Rows(fila).Cells(columna).Value.ToString.ToUpper.Contains(texto) Then
                                contador = contador + 1
                                If contador = conteobuscar Then
                                    Grid.CurrentCell = Grid.Rows(fila).Cells(columna)
                                    Exit Sub
                                End If
                            End If
                        Catch ex As Exception

                        End Try

                    Next
                Next


                ' Restores the ordinal of the last match found, so a following backward press
                ' still lands on the previous match.
                conteobuscar = conteobuscar - 1

                MessageBox.Show("Ha terminado la búsqueda")
                Exit Sub
            Catch ex As Exception

            End Try

        Else
            MessageBox.Show("Escriba el dato de búsqueda")
        End If

    End Sub

    Private Sub txtBusquedagrid_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBusquedagrid.TextChanged
        ' Any edit invalidates the current position, so the next forward press selects the first
        ' match again.
        conteobuscar = 0
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Decrements before scanning. If this reaches 0, no match can equal it, because contador
        ' is at least 1 at each comparison. The scan then falls through to the end message and the
        ' reset.
        conteobuscar = conteobuscar - 1
        If conteobuscar < 0 Then


            MessageBox.Show("Ha terminado la búsqueda")
            conteobuscar = 0
            Exit Sub
        End If

        Dim y As Integer


        If txtBusquedagrid.Text.Length > 0 Then
            Try
                y = (Grid.Rows.Count - 1)
                Dim indice As Integer = (Grid.ColumnCount() - 1)
                Dim fila As Integer = 0
                Dim columna As Integer = 0
                Dim contador As Integer = 0
                Dim texto As String = (txtBusquedagrid.Text.ToUpper.Trim)
                For columna = 0 To indice
                    For fila = 0 To y
                        Try


                            If Grid.Rows(fila).Cells(columna).Value.ToString.ToUpper.Contains(texto) Then
                                contador = contador + 1
                                If contador = conteobuscar Then
                                    Grid.CurrentCell = Grid.Rows(fila).Cells(columna)
                                    Exit Sub
                                End If
                            End If
                        Catch ex As Exception

                        End Try

                    Next
                Next


                ' Resets to 0 so the next forward press starts from the first match.
                conteobuscar = 0

                MessageBox.Show("Ha terminado la búsqueda")
                Exit Sub
            Catch ex As Exception

            End Try

        Else
            MessageBox.Show("Escriba el dato de búsqueda")
        End If
    End Sub
End Class
