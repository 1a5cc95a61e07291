' Maintains a reference table of description names in a grid, with toolbar buttons that switch the
' form between browsing and editing through lfHabilitarControles. Entering a grid row copies its
' name and id into the text box and idselec. Save then builds an insert or an update depending on
' ismod, and delete is refused while tblRelacion still names the entry. Every write ends by
' calling Consultar again so the grid and total reflect the table.
Imports AccesoDatos.AccesoBD

Public Class frmDescripcion_Ref
    ''' <summary>
    ''' Chooses update (True) or insert (False) on save. Modificar sets it, and Nuevo and every save
    ''' attempt clear it.
    ''' </summary>
    Dim ismod As Boolean = False
    ''' <summary>
    ''' Id of the last grid row entered, kept as text. Update and delete use it in their WHERE
    ''' clause, and it stays empty until a row has been entered.
    ''' </summary>
    Dim idselec As String = ""
    Private Sub tsbNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbNuevo.Click
        ismod = False
        lfHabilitarControles(True)
        txtNombre.Text = ""
    End Sub
    ''' <summary>
    ''' In edit mode the New, Modify and Delete buttons are disabled, Save and Cancel are shown, and
    ''' the name is editable. Returning to browse mode reverses all of this.
    ''' </summary>
    Private Sub lfHabilitarControles(ByVal pbolEnabled As Boolean)

        tsbNuevo.Enabled = Not pbolEnabled
        tsbModificar.Enabled = Not pbolEnabled
        tsbEliminar.Enabled = Not pbolEnabled

        tsbGuardar.Visible = pbolEnabled
        tsbCancelar.Visible = pbolEnabled

        txtNombre.Enabled = pbolEnabled
        txtNombre.ReadOnly = Not pbolEnabled


        ' Locking the grid stops RowEnter from replacing txtNombre and idselec while an edit is
        ' pending.
        Grid.Enabled = Not pbolEnabled


        ' Runs after the buttons were re-enabled above, so the permission check can disable them
        ' again for this category.
        If pbolEnabled = False Then
            lfVerificarPermisos(pEnumCatPermisos.epcDescripcion)
        End If
    End Sub

    Private Sub tsbCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbCancelar.Click
        lfHabilitarControles(False)
    End Sub


    Private Sub tsbModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbModificar.Click
        ismod = True
        lfHabilitarControles(True)
    End Sub


    ''' <summary>
    ''' Tag keeps the name as loaded, so delete checks relations against the stored name even if the
    ''' text box was later edited. Any error, such as a bad index or a missing column, is swallowed
    ''' and the previous values stay.
    ''' </summary>
    Private Sub lfCargarItemDesdeGrid(ByVal pintRowIndex As Integer)
        Try

            txtNombre.Text = Grid.Rows(pintRowIndex).Cells("NombreDescripcion").Value
            txtNombre.Tag = txtNombre.Text
            ' Convert.ToString turns a null cell into an empty string.
            idselec = Convert.ToString(Grid.Rows(pintRowIndex).Cells("idDescripcion").Value)

        Catch ex As Exception
        End Try


    End Sub

    Private Sub Grid_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.RowEnter
        lfCargarItemDesdeGrid(e.RowIndex)

    End Sub


    ''' <summary>
    ''' Runs any select text, fills table "tabla1" and binds the first table. If the fill fails, the
    ''' error is shown and the grid keeps its old data source.
    ''' </summary>
    Sub Consultar(ByVal consulta As String)
        Dim objConsulta As New AccesoBD
        Dim strSql As String = ""
        Dim strConn As String = ""

        strSql = consulta
        strConn = objConsulta.Cadena


        Dim da As New SqlClient.SqlDataAdapter(strSql, strConn)
        Dim ds As New DataSet

        Try
            da.Fill(ds, "tabla1")
            da.Dispose()
            Grid.DataSource = ds.Tables(0)
        Catch er As Exception
            da.Dispose()
            MessageBox.Show(er.Message)
        End Try

        ' Errors here, such as a result without an idDescripcion column, are ignored.
        Try
            Grid.Columns("idDescripcion").Visible = False
            ' Subtracts one from the grid's row count, so six grid rows give "Total: 5".
            lblTot.Text = "Total: " & Val(Grid.Rows.Count - 1).ToString
        Catch ex As Exception

        End Try


    End Sub

    Private Sub frmDescripcion_Ref_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lfHabilitarControles(False)

        Try
            Consultar("Select idDescripcion, NombreDescripcion as NombreDescripcion from tblDescripcion_Ref")
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)

        End Try

        txtNombre.Enabled = False
    End Sub
    ''' <summary>
    ''' Only new entries ask for confirmation. A blank or whitespace-only name does nothing and
    ''' leaves the form in edit mode.
    ''' </summary>
    Private Sub tsbGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbGuardar.Click

        If ismod = False Then
            Dim respuesta As DialogResult = MessageBox.Show("Está seguro de agregar el elemento?", "TortebexTrack", MessageBoxButtons.YesNo)
            If Not respuesta = Windows.Forms.DialogResult.Yes Then Exit Sub
        End If

        'validar que no este vacio
        If txtNombre.Text.Trim.Length > 0 Then
            Dim strSQL As String = ""
            ' Trimmed, uppercased and with single quotes doubled for the SQL literal, so "o'neil"
            ' becomes "O''NEIL".
            Dim strNombre As String = Me.txtNombre.Text.Trim.ToUpper.Replace("'", "''")

            If ismod = True Then
                ' The update runs only if no row already has the new name. Renaming to an existing
                ' name, including saving the name unchanged, changes nothing.
                strSQL = strSQL & "IF (NOT EXISTS(SELECT * FROM tblDescripcion_Ref WHERE NombreDescripcion = '" & strNombre & "')) "
                strSQL = strSQL & "  BEGIN"
                strSQL = strSQL & " UPDATE tblDescripcion_Ref SET NombreDescripcion = '" & strNombre & "' "
                strSQL = strSQL & " WHERE idDescripcion = '" & idselec.Replace("'", "''") & "'"
                strSQL = strSQL & " END"

            Else
                ' The same guard keeps an insert from adding a duplicate name.
                strSQL = strSQL & "IF (NOT EXISTS(SELECT * FROM tblDescripcion_Ref WHERE NombreDescripcion = '" & strNombre & "')) "
                strSQL = strSQL & "  BEGIN"
                strSQL = strSQL & " INSERT INTO tblDescripcion_Ref(NombreDescripcion) "
                strSQL = strSQL & " VALUES('" & strNombre & "') "
                strSQL = strSQL & "END"
            End If

            ' Cleared before executing, so the next save is an insert even if this one fails.
            ismod = False
            Try 'Inserto y valido
                strSQL = pfExecQuery(strSQL, Nothing)

                ' Any result text containing the character "0" is reported as not saved.
                If strSQL.Contains("0") Then
                    MessageBox.Show("Datos no insertados")
                Else
                    MessageBox.Show("Datos insertados correctamente!")
                End If
            Catch ex As Exception
                MessageBox.Show("Error al insertar")
            End Try

            Try
                Consultar("Select idDescripcion, NombreDescripcion as NombreDescripcion from tblDescripcion_Ref")

            Catch ex As Exception
                MessageBox.Show(ex.Message.ToString)

            End Try
            ' Only a non-empty name gets this far, so only then does the form return to browse
            ' mode.
            lfHabilitarControles(False)
        End If
    End Sub


    Private Sub Grid_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.CellContentClick

    End Sub

    Private Sub tsbSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' There is no confirmation. The delete is aborted if any tblRelacion row uses the loaded name,
    ''' matched by name rather than id.
    ''' </summary>
    Private Sub tsbEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbEliminar.Click

        Dim strSQL As String = ""
        strSQL = "DELETE FROM tblDescripcion_Ref where idDescripcion = '" & Me.idselec.Replace("'", "''") & "'"

        'Valida
        If Val(lfGetDato("Select count(descripcion) as conteo from tblRelacion where descripcion = '" & Convert.ToString(txtNombre.Tag).Trim.Replace("'", "''") & "'", "conteo")) > 0 Then
            MessageBox.Show("Este Dato lo contiene algún elemento de la tabla de relación", "TortebexTrack")
            Exit Sub
        End If

        Try 'Inserto y valido
            strSQL = pfExecQuery(strSQL, Nothing)

            If strSQL.Contains("0") Then
                MessageBox.Show("Operación no realizada")
            Else
                MessageBox.Show("Dato eliminado correctamente!")
            End If
        Catch ex As Exception
            MessageBox.Show("Error al eliminar")
        End Try

        Try
            Consultar("Select idDescripcion, NombreDescripcion as NombreDescripcion from tblDescripcion_Ref")

        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)

        End Try
    End Sub

    ''' <summary>
    ''' Case-insensitive by uppercasing the input, and matches the text anywhere in the name.
    ''' </summary>
    Private Sub cmdBusquedaNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBusquedaNext.Click
        Try
            Consultar("Select idDescripcion, NombreDescripcion as NombreDescripcion from tblDescripcion_Ref where NombreDescripcion like '%" & Me.txtbus.Text.Trim.ToUpper.Replace("'", "''") & "%'")
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)

        End Try
    End Sub

    ''' <summary>
    ''' Lists descriptions not referenced by any relation row.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click

        Try
            Dim strSQL As String = ""
            strSQL += " Select idDescripcion , NombreDescripcion  "
            strSQL += " From [tblDescripcion_Ref]  T1"
            strSQL += " Left Outer Join"
            strSQL += " tblRelacion T2"
            strSQL += " ON   T1.NombreDescripcion  = T2.descripcion "
            ' The left join keeps descriptions that no relation names, so only unused entries are
            ' listed.
            strSQL += " where T2.descripcion Is null"

            Consultar(strSQL)

        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)

        End Try

    End Sub

    ''' <summary>
    ''' Resets to browse mode and reloads the whole table, dropping any search filter.
    ''' </summary>
    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        lfHabilitarControles(False)

        Try
            Consultar("Select idDescripcion, NombreDescripcion as NombreDescripcion from tblDescripcion_Ref")
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)

        End Try

        txtNombre.Enabled = False
    End Sub

    Private Sub txtbus_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtbus.KeyPress
        ' ChrW(13) is the Enter key, which runs the same search as cmdBusquedaNext.
        If e.KeyChar = ChrW(13) Then
            Try
                Consultar("Select idDescripcion, NombreDescripcion as NombreDescripcion from tblDescripcion_Ref where NombreDescripcion like '%" & Me.txtbus.Text.Trim.ToUpper.Replace("'", "''") & "%'")
            Catch ex As Exception
                MessageBox.Show(ex.Message.ToString)

            End Try
        End If
    End Sub
End Class
