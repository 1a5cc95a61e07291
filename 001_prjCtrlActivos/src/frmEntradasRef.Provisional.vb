' Turns rows of the entry form's grid into SQL statement text and runs them through pfExecQuery,
' escaping every cell value with sqlTexto first. guarda walks the rows and chooses a duplicate
' check from the length of the inventario cell: long values are matched on inventario, short ones
' on clave plus motivo. Each guarded insert into tblProvisional is then run a second time with its
' table names switched to tblProvisionalog. The delete button marks selected rows with status -1,
' using a WHERE clause that getrowsdel leaves in the form-level idselecv field, so getrowsdel must
' run before that update is built. Grid_RowEnter keeps filasel pointing at the row the user last
' entered.
Partial Public Class frmEntradasRef
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Saves each grid row to tblProvisional and copies it to tblProvisionalog, unless a pending
    ''' match already exists. Any exception skips only the current row and is shown to the user.
    ''' </summary>
    Sub guarda()
        Dim i As Integer = 0

        ' The bound RowCount - 2 leaves out the grid's last row: with 5 rows, i runs 0 to 3. With
        ' 0 or 1 rows the loop body never runs.
        For i = 0 To Grid.RowCount - 2

            Try
                ' A row whose clave cell holds Nothing throws on ToString here. The Catch below
                ' then shows why, skips that row and the loop goes on with the next one.
                If Grid.Rows(i).Cells("clave").Value.ToString.Length > 0 Then


                    ' An inventario with more than two non-blank characters picks the
                    ' inventario-based duplicate check. For example, " AB " trims to 2 characters
                    ' and goes to the clave/motivo branch instead. A Nothing inventario throws
                    ' here and is caught below.
                    If Grid.Rows(i).Cells("inventario").Value.ToString.Trim.Length > 2 Then
                        Dim inve As String = CStr(Grid.Rows(i).Cells("clave").Value)
                        Dim invsinclave As String = CStr(Grid.Rows(i).Cells("inventario").Value)
                        Dim descripcion As String = CStr(Grid.Rows(i).Cells("descripcion").Value)

                        Dim marca As String = CStr(Grid.Rows(i).Cells("marca").Value)

                        Dim modelo As String = CStr(Grid.Rows(i).Cells("modelo").Value)

                        Dim serie As String = CStr(Grid.Rows(i).Cells("serie").Value)

                        Dim condicion As String = CStr(Grid.Rows(i).Cells("condicion").Value)

                        Dim observaciones As String = CStr(Grid.Rows(i).Cells("observaciones").Value)
                        Dim idlinea As String = CStr(Grid.Rows(i).Cells("idlinea").Value)
                        Dim iddescripcion As String = CStr(Grid.Rows(i).Cells("iddescripcion").Value)
                        Dim idmarca As String = CStr(Grid.Rows(i).Cells("idmarca").Value)
                        Dim idmodelo As String = CStr(Grid.Rows(i).Cells("idmodelo").Value)
                        Dim idcondicion As String = CStr(Grid.Rows(i).Cells("idcondicion").Value)

                        Dim pasillo As String = CStr(Grid.Rows(i).Cells("pasillo").Value)
                        Dim posicion As String = CStr(Grid.Rows(i).Cells("posicion").Value)
                        Dim idPosicion As String = CStr(Grid.Rows(i).Cells("idPosicion").Value)
                        Dim motivo As String = CStr(Grid.Rows(i).Cells("motivo").Value)
                        Dim esnueva As String = CStr(Grid.Rows(i).Cells("esnueva").Value)
                        Dim llevaserie As String = CStr(Grid.Rows(i).Cells("llevaserie").Value)
                        Dim idrelacion As String = CStr(Grid.Rows(i).Cells("idrelacion").Value)
                        Dim actualiza As String = CStr(Grid.Rows(i).Cells("actualiza").Value)
                        Dim cerrado As String = CStr(Grid.Rows(i).Cells("cerrado").Value)

                        Dim aviso As String = CStr(Grid.Rows(i).Cells("aviso").Value)
                        Dim linea As String = CStr(Grid.Rows(i).Cells("linea").Value)
                        Dim cantidad As String = CStr(Grid.Rows(i).Cells("cantidad").Value)
                        ' The insert runs only if no tblProvisional row with this inventario still
                        ' has status 0, so saving the same grid twice adds no second pending row.
                        ' Every value passes through sqlTexto, so a quote inside a cell cannot
                        ' close the SQL literal.
                        Dim query As String = "If not exists(select * from tblProvisional where inventario='" & sqlTexto(Grid.Rows(i).Cells("inventario").Value) & "' and status = 0)" & " " _
                           & "BEGIN insert into tblProvisional(clave,inventario,descripcion"
                        query = query & " ,marca,modelo,serie,"


                        query = query & " condicion,observaciones,idlinea"
                        query = query & " ,iddescripcion,idmarca,idmodelo,"
                        ' The idpasillo column is filled from a grid cell named idpasillo, which
                        ' is separate from the idPosicion cell and the pasillo text.
                        query = query & " idcondicion,pasillo,posicion,idpasillo,"
                        query = query & " idPosicion,motivo,esnueva,"
                        query = query & " llevaserie,idrelacion,actualiza,"

                        ' The column order here must match the value order built below, one quoted
                        ' value per column, with status last as a literal 0.
                        query = query & " cerrado,aviso,guia,linea,cantidad,status)values"
                        query = query & "('" & sqlTexto(Grid.Rows(i).Cells("clave").Value) & "','" & sqlTexto(Grid.Rows(i).Cells("inventario").Value) & "','" & sqlTexto(Grid.Rows(i).Cells("descripcion").Value) & "'"

                        query = query & ",'" & sqlTexto(Grid.Rows(i).Cells("marca").Value) & "','" & sqlTexto(Grid.Rows(i).Cells("modelo").Value) & "','" & sqlTexto(Grid.Rows(i).Cells("serie").Value) & "'"

                        query = query & ",'" & sqlTexto(Grid.Rows(i).Cells("condicion").Value) & "','" & sqlTexto(Grid.Rows(i).Cells("observaciones").Value) & "','" & sqlTexto(Grid.Rows(i).Cells("idlinea").Value) & "'"
                        query = query & ",'" & sqlTexto(Grid.Rows(i).Cells("iddescripcion").Value) & "','" & sqlTexto(Grid.Rows(i).Cells("idmarca").Value) & "','" & sqlTexto(Grid.Rows(i).Cells("idmodelo").Value) & "'"
                        query = query & ",'" & sqlTexto(Grid.Rows(i).Cells("idcondicion").Value) & "','" & sqlTexto(Grid.Rows(i).Cells("pasillo").Value) & "','" & sqlTexto(Grid.Rows(i).Cells("posicion").Value) & "','" & sqlTexto(Grid.Rows(i).Cells("idpasillo").Value) & "'"
                        query = query & ",'" & sqlTexto(Grid.Rows(i).Cells("idPosicion").Value) & "','" & sqlTexto(Grid.Rows(i).Cells("motivo").Value) & "','" & sqlTexto(Grid.Rows(i).Cells("esnueva").Value) & "'"
                        query = query & ",'" & sqlTexto(Grid.Rows(i).Cells("llevaserie").Value) & "','" & sqlTexto(Grid.Rows(i).Cells("idrelacion").Value) & "','" & sqlTexto(Grid.Rows(i).Cells("actualiza").Value) & "'"
                        ' The guia column takes the origin selector's SelectedValue rather than a
                        ' grid cell. If nothing is selected, ToString on Nothing throws, and the
                        ' row is reported through the Catch.
                        query = query & ",'" & sqlTexto(Grid.Rows(i).Cells("cerrado").Value) & "','" & sqlTexto(Grid.Rows(i).Cells("aviso").Value) & "','" & sqlTexto(txtOrigen.SelectedValue.ToString) & "','" & sqlTexto(Grid.Rows(i).Cells("linea").Value) & "','" & sqlTexto(Grid.Rows(i).Cells("cantidad").Value) & "'" & ",0)"
                        query = query & " END"
                        ' In this branch TextBox1 keeps growing, because each statement is
                        ' appended to whatever text it already holds.
                        Me.TextBox1.Text = Me.TextBox1.Text & query
                        pfExecQuery(query, Nothing)
                        ' Replace changes every occurrence, so both the existence check and the
                        ' insert target become tblProvisionalog. The log copy is therefore skipped
                        ' only when the log table itself already holds a pending match. This is
                        ' independent of whether the first insert ran.
                        query = query.Replace("tblProvisional", "tblProvisionalog")
                        Me.TextBox1.Text = Me.TextBox1.Text & query
                        pfExecQuery(query, Nothing)
                    Else
                        ' For short or blank inventario values, a pending duplicate is one with
                        ' the same clave and the same motivo and status 0. Two rows with one clave
                        ' but different motivo values are both inserted.
                        Dim query As String = "If not exists(select * from tblProvisional where clave='" & sqlTexto(Grid.Rows(i).Cells("clave").Value) & "' and motivo = '" & sqlTexto(Grid.Rows(i).Cells("motivo").Value) & "' and status = 0)" & " " _
                          & "BEGIN insert into tblProvisional(clave,inventario,descripcion"
                        query = query & " ,marca,modelo,serie,"


                        query = query & " condicion,observaciones,idlinea"
                        query = query & " ,iddescripcion,idmarca,idmodelo,"
                        query = query & " idcondicion,pasillo,posicion,idpasillo,"
                        query = query & " idPosicion,motivo,esnueva,"
                        query = query & " llevaserie,idrelacion,actualiza,"

                        query = query & " cerrado,aviso,guia,linea,cantidad,status)values"
                        query = query & "('" & sqlTexto(Grid.Rows(i).Cells("clave").Value) & "','" & sqlTexto(Grid.Rows(i).Cells("inventario").Value) & "','" & sqlTexto(Grid.Rows(i).Cells("descripcion").Value) & "'"

                        query = query & ",'" & sqlTexto(Grid.Rows(i).Cells("marca").Value) & "','" & sqlTexto(Grid.Rows(i).Cells("modelo").Value) & "','" & sqlTexto(Grid.Rows(i).Cells("serie").Value) & "'"

                        query = query & ",'" & sqlTexto(Grid.Rows(i).Cells("condicion").Value) & "','" & sqlTexto(Grid.Rows(i).Cells("observaciones").Value) & "','" & sqlTexto(Grid.Rows(i).Cells("idlinea").Value) & "'"
                        query = query & ",'" & sqlTexto(Grid.Rows(i).Cells("iddescripcion").Value) & "','" & sqlTexto(Grid.Rows(i).Cells("idmarca").Value) & "','" & sqlTexto(Grid.Rows(i).Cells("idmodelo").Value) & "'"
                        query = query & ",'" & sqlTexto(Grid.Rows(i).Cells("idcondicion").Value) & "','" & sqlTexto(Grid.Rows(i).Cells("pasillo").Value) & "','" & sqlTexto(Grid.Rows(i).Cells("posicion").Value) & "','" & sqlTexto(Grid.Rows(i).Cells("idpasillo").Value) & "'"
                        query = query & ",'" & sqlTexto(Grid.Rows(i).Cells("idPosicion").Value) & "','" & sqlTexto(Grid.Rows(i).Cells("motivo").Value) & "','" & sqlTexto(Grid.Rows(i).Cells("esnueva").Value) & "'"
                        query = query & ",'" & sqlTexto(Grid.Rows(i).Cells("llevaserie").Value) & "','" & sqlTexto(Grid.Rows(i).Cells("idrelacion").Value) & "','" & sqlTexto(Grid.Rows(i).Cells("actualiza").Value) & "'"
                        query = query & ",'" & sqlTexto(Grid.Rows(i).Cells("cerrado").Value) & "','" & sqlTexto(Grid.Rows(i).Cells("aviso").Value) & "','" & sqlTexto(txtOrigen.SelectedValue.ToString) & "','" & sqlTexto(Grid.Rows(i).Cells("linea").Value) & "','" & sqlTexto(Grid.Rows(i).Cells("cantidad").Value) & "'" & ",0)"
                        query = query & " END"
                        ' Unlike the other branch, this assignment replaces the text box content,
                        ' so it shows only the most recent tblProvisional statement.
                        Me.TextBox1.Text = query
                        pfExecQuery(query, Nothing)
                        query = query.Replace("tblProvisional", "tblProvisionalog")
                        pfExecQuery(query, Nothing)
                    End If
                Else

                    ' Reached when clave converts to an empty string. This text has no If not
                    ' exists guard, so it carries no pending-match check.
                    Dim query As String = "insert into tblProvisional(clave,inventario,descripcion"
                    query = query & " ,marca,modelo,serie,"


                    query = query & " condicion,observaciones,idlinea"
                    query = query & " ,iddescripcion,idmarca,idmodelo,"
                    query = query & " idcondicion,pasillo,posicion,idpasillo,"
                    query = query & " idPosicion,motivo,esnueva,"
                    query = query & " llevaserie,idrelacion,actualiza,"

                    query = query & " cerrado,aviso,guia,linea,cantidad,status)values"
                    query = query & "('" & sqlTexto(Grid.Rows(i).Cells("clave").Value) & "','" & sqlTexto(Grid.Rows(i).Cells("inventario").Value) & "','" & sqlTexto(Grid.Rows(i).Cells("descripcion").Value) & "'"

                    query = query & ",'" & sqlTexto(Grid.Rows(i).Cells("marca").Value) & "','" & sqlTexto(Grid.Rows(i).Cells("modelo").Value) & "','" & sqlTexto(Grid.Rows(i).Cells("serie").Value) & "'"

                    query = query & ",'" & sqlTexto(Grid.Rows(i).Cells("condicion").Value) & "','" & sqlTexto(Grid.Rows(i).Cells("observaciones").Value) & "','" & sqlTexto(Grid.Rows(i).Cells("idlinea").Value) & "'"
                    query = query & ",'" & sqlTexto(Grid.Rows(i).Cells("iddescripcion").Value) & "','" & sqlTexto(Grid.Rows(i).Cells("idmarca").Value) & "','" & sqlTexto(Grid.Rows(i).Cells("idmodelo").Value) & "'"
                    query = query & ",'" & sqlTexto(Grid.Rows(i).Cells("idcondicion").Value) & "','" & sqlTexto(Grid.Rows(i).Cells("pasillo").Value) & "','" & sqlTexto(Grid.Rows(i).Cells("posicion").Value) & "','" & sqlTexto(Grid.Rows(i).Cells("idpasillo").Value) & "'"
                    query = query & ",'" & sqlTexto(Grid.Rows(i).Cells("idPosicion").Value) & "','" & sqlTexto(Grid.Rows(i).Cells("motivo").Value) & "','" & sqlTexto(Grid.Rows(i).Cells("esnueva").Value) & "'"
                    query = query & ",'" & sqlTexto(Grid.Rows(i).Cells("llevaserie").Value) & "','" & sqlTexto(Grid.Rows(i).Cells("idrelacion").Value) & "','" & sqlTexto(Grid.Rows(i).Cells("actualiza").Value) & "'"
                    query = query & ",'" & sqlTexto(Grid.Rows(i).Cells("cerrado").Value) & "','" & sqlTexto(Grid.Rows(i).Cells("aviso").Value) & "','" & sqlTexto(txtOrigen.SelectedValue.ToString) & "','" & sqlTexto(Grid.Rows(i).Cells("linea").Value) & "','" & sqlTexto(Grid.Rows(i).Cells("cantidad").Value) & "'" & ",0)"


                    Me.TextBox1.Text = query
                    query = query.Replace("tblProvisional", "tblProvisionalog")
                End If

            Catch ex As Exception
                MessageBox.Show("Refacción no guardada: " & ex.Message)
            End Try

        Next

    End Sub


    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click

        update()
    End Sub
    Private Sub Grid_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles Grid.RowEnter
        ' e.RowIndex is the zero-based index of the row just entered, kept in the form-level
        ' filasel.
        filasel = e.RowIndex
    End Sub
    ''' <summary>
    ''' Builds a WHERE clause from the selected rows and returns whether at least one row was
    ''' selected. The idnueva cell of each row is compared with the idprovisional column. For two
    ''' selected rows holding 7 and 9, idselecv becomes " where idprovisional = '7' or idprovisional
    ''' = '9'".
    ''' </summary>
    Private Function getrowsdel() As Boolean
        Dim numrows As Integer

        numrows = Grid.Rows.GetRowCount(DataGridViewElementStates.Selected)
        ' Clearing idselecv first keeps an earlier selection's clause from leaking into this one
        ' when nothing is selected.
        idselecv = ""
        Dim i As Integer
        If numrows > 0 Then
            For i = 0 To numrows - 1
                ' The first row opens the clause with where, and each later row is joined with or.
                ' With no selected rows the loop is skipped and the Else branch reports it.
                If i = 0 Then
                    idselecv = " where idprovisional = '" & sqlTexto(Grid.SelectedRows(i).Cells("idnueva").Value) & "'"

                Else
                    idselecv = idselecv & " or idprovisional = '" & sqlTexto(Grid.SelectedRows(i).Cells("idnueva").Value) & "'"
                End If
            Next
            getrowsdel = True
        Else
            MessageBox.Show("Seleccione al menos un registro de la tabla")
            getrowsdel = False
        End If
    End Function
    ''' <summary>
    ''' Removal is a status change to -1 rather than a delete, so the rows stay in tblProvisional.
    ''' This status differs from the 0 that guarda's duplicate checks look for.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Dim query As String
        Try
            ' getrowsdel has to run first because it fills idselecv. When it returns False,
            ' nothing is sent to the database.
            If getrowsdel() Then
                ' Setting the label before the update means that if the update or cargarguia
                ' throws, the label is left reading "Total:" without a count.
                lbltot.Text = "Total:"
                query = "update tblProvisional set status = -1 " & idselecv
                pfExecQuery(query, Nothing)
                cargarguia()
                ' The count leaves out one row, the same way guarda's loop does: a grid of 6 rows
                ' shows "Total: 5".
                lbltot.Text = "Total: " & CStr(Grid.RowCount - 1)
            End If

        Catch ex As Exception
            ' This message covers a failure anywhere in the block, whether in building the clause,
            ' running the update or calling cargarguia.
            MessageBox.Show("No se puede eliminar registro, seleccione nuevamente de la tabla o verifique que la guia ya este almacenada provisionalmente")
        End Try

    End Sub

    ''' <summary>
    ''' Convert.ToString turns Nothing and DBNull into an empty string, so empty cells become '' in
    ''' the SQL. Each single quote is doubled, so O'Brien becomes O''Brien inside the literal.
    ''' </summary>
    Private Function sqlTexto(valor As Object) As String
        Return Convert.ToString(valor).Replace("'", "''")
    End Function

End Class
