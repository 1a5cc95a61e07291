''' <summary>
''' Loads into a grid every spare-part row whose estado_ref is 10, joined with its relation,
''' position and condition names, and lets the user step through text matches in that grid. On load,
''' cargag builds the query and passes it to Consultar, which fills the grid and the total label.
''' The two search buttons share the conteobuscar counter, which holds which match, counted column
''' by column, should be selected next; editing the search text resets it to zero. Choosing a brand
''' or an aisle refills the dependent model or position combo, and clicking a cell copies its column
''' header into the column-filter combo.
''' </summary>
Public Class frmRefaccionesDes
    Dim conteobuscar As Integer = 0
    Dim colsel As String = ""

    Private Sub frmRefaccionesDes_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        cargag()

    End Sub

    'estado de baja estado_ref=10
    Private Sub cargag()
        ' Each join swaps an id for a readable name, so a part with no matching relation, position
        ' or condition row is left out of the grid; the header of the position column comes from
        ' the alias "posicion".
        Dim consultagrid As String = "  select NO_inventario,linea,tblrelacion.modelo_terminal,descripcion,marca,modelo,serie,nombre_condicion,nombre as posicion,cantidad,fecha_entrada from tblRefacciones"
        consultagrid += " inner join tblrelacion on idrelacion = idrel"
        consultagrid += " inner join tblPosiciones on idposiciones = idalmacen"
        consultagrid += " inner join tblCondiciones on idcondiciones = idcondicion where estado_ref=10"
        Consultar(consultagrid)
    End Sub

    Sub Consultar(ByVal consulta As String)
        Dim Datos As New AccesoBD
        Dim Cadena As String = ""


        Cadena = Datos.Cadena

        ' Fill opens and closes the connection itself, so no explicit Open is needed.
        Dim resultado As New SqlClient.SqlDataAdapter(consulta, Cadena)
        Dim ds As New DataSet
        Try
            resultado.Fill(ds, "tabla1")
            resultado.Dispose()
            Grid.DataSource = ds.Tables(0)

        Catch ex As Exception
            resultado.Dispose()
            MessageBox.Show(ex.Message)
        End Try

        ' This runs even when the query failed, so the label then counts the rows of the previous
        ' data.
        Try
            lbltot.Text = "Total: " + Val(Grid.Rows.Count - 1).ToString
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Each catalogue load has its own Try, so one failing table does not stop the combos after it
    ''' from loading.
    ''' </summary>
    Private Sub carga()
        Try
            lfCargarCatalogoID(txtMarca, "idmarcas_ref", "nombre_marca_ref", "tblMarcas_Ref")
        Catch ex As Exception

        End Try

        Try
            lfCargarCatalogoID(txtpasillo, "idpasillos", "nombre_pasillo", "tblpasillos")
        Catch ex As Exception

        End Try

        Try
            lfCargarCatalogoID(txtorigen, "idorigenes", "nombre_origen", "tblorigenes")
        Catch ex As Exception

        End Try

        Try
            lfCargarCatalogoID(txtcondicion, "idcondiciones", "nombre_condicion", "tblcondiciones")
        Catch ex As Exception

        End Try

        Try
            lfCargarCatalogoID(txtDescripcion, "iddescripcion", "nombredescripcion", "tbldescripcion")
        Catch ex As Exception

        End Try

    End Sub

    Private Sub txtpasillo_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtpasillo.SelectedValueChanged
        Try
            ' CLng needs the selected value to be numeric; if it is not, the empty Catch leaves
            ' the position list unchanged.
            Dim consulta As String = "SELECT idposiciones,nombre from tblposiciones where idpasillo = " & CLng(txtpasillo.SelectedValue.ToString.Trim) & " order by nombre asc"
            lfCargarCatalogoIDConsulta(txtposicion, "idposiciones", "nombre", consulta)
        Catch ex As Exception

        End Try

    End Sub

    Private Sub txtMarca_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMarca.SelectedValueChanged
        Try
            ' Filters models by the chosen brand, so the model combo only offers models of that
            ' brand.
            Dim consulta As String = "SELECT idmodelos_ref,nombre_modelo_ref from tblModelos_Ref where idmarca_ref = " & CLng(txtMarca.SelectedValue.ToString.Trim) & " order by nombre_modelo_ref asc"
            lfCargarCatalogoIDConsulta(txtModelo, "idmodelos_ref", "nombre_modelo_ref", consulta)
        Catch ex As Exception

        End Try

    End Sub

    Private Sub tsbSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub

    Private Sub cmdBusquedaNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdBusquedaNext.Click

    End Sub


    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' conteobuscar is raised before the scan, so it names the match to select. Example: if
        ' column 0 holds matches in rows 3 and 7, the first click selects row 3, the second
        ' selects row 7, and the third moves on to the first match in column 1.
        conteobuscar += 1
        If txtBusquedagrid.Text.Length > 0 Then
            Try
                Dim nrows As Integer = Grid.Rows.Count - 1
                Dim ncols As Integer = Grid.ColumnCount - 1
                Dim crow As Integer = 0
                Dim ccol As Integer = 0
                Dim encontrados As Integer = 0

                Dim buscar As String = txtBusquedagrid.Text.ToUpper.Trim


                ' The outer loop runs over columns, so every match in one column is counted before
                ' any match in the next.
                For ccol = 0 To ncols
                    For crow = 0 To nrows
                        Try
                            ' A cell whose Value is Nothing throws on ToString, and the inner
                            ' Catch skips that cell.
                            If Grid.Rows(crow).Cells(ccol).Value.ToString.ToUpper.Contains(buscar) Then
                                encontrados += 1
                                If encontrados = conteobuscar Then
                                    Grid.CurrentCell = Grid.Rows(crow).Cells(ccol)
                                    Exit Sub
                                End If
                            End If
                        Catch ex As Exception

                        End Try

                    Next
                Next

                ' No match with that number was found, so the counter goes back one and the next
                ' click looks for the same match again.
                conteobuscar -= 1
                MessageBox.Show("Ha terminado la búsqueda")
            Catch ex As Exception

            End Try

        Else
            MessageBox.Show("Escriba el dato de búsqueda")
        End If
    End Sub

    Private Sub txtBusquedagrid_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBusquedagrid.TextChanged
        ' Any change to the search text restarts the count from the first match.
        conteobuscar = 0
    End Sub
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Going back from match 1 leaves 0. No match can equal 0, so the scan runs to the end,
        ' resets the counter and reports the end of the search. Going back from 0 gives -1 and is
        ' stopped here.
        conteobuscar -= 1
        If conteobuscar < 0 Then
            MessageBox.Show("Ha terminado la búsqueda")
            conteobuscar = 0
            Exit Sub
        End If

        If Me.txtBusquedagrid.Text.Length > 0 Then
            Try
                Dim nrows As Integer = Me.Grid.Rows.Count - 1
                Dim ncols As Integer = Me.Grid.ColumnCount - 1
                Dim crow As Integer = 0
                Dim ccol As Integer = 0
                Dim encontrados As Integer = 0

                Dim buscar As String = txtBusquedagrid.Text.ToUpper.Trim


                For ccol = 0 To ncols
                    For crow = 0 To nrows
                        Try
                            If Grid.Rows(crow).Cells(ccol).Value.ToString.ToUpper.Contains(buscar) Then
                                encontrados += 1
                                If encontrados = conteobuscar Then
                                    Grid.CurrentCell = Grid.Rows(crow).Cells(ccol)
                                    Exit Sub
                                End If
                            End If
                        Catch ex As Exception

                        End Try

                    Next
                Next

                conteobuscar = 0
                MessageBox.Show("Ha terminado la búsqueda")
            Catch ex As Exception

            End Try

        Else
            MessageBox.Show("Escriba el dato de búsqueda")
        End If
    End Sub

    Private Sub Grid_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.CellClick
        Try
            ' sender is used late-bound as the grid, and its header cell value gives the caption
            ' of the clicked column.
            Dim nombre_col As String = sender.columns(e.ColumnIndex).headercell.value
            colsel = nombre_col
            ' The header caption is stored in colsel and also shown as the text of the filter
            ' combo.
            cboFiltroColumna.Text = colsel
        Catch ex As Exception

        End Try

    End Sub

End Class
