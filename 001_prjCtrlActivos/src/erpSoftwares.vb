' Maintains a table of software records through a form: it loads rows into a grid, copies the
' entered row into text boxes, and builds insert, update and delete SQL from those boxes. ismod
' decides whether Save updates or inserts, idselec holds the key of the row last entered, and
' busca binds the same loaded table for in-memory filtering. New or Modify switch the form into
' editing through lfHabilitarControles, and Save or Cancel switch it back. Every save or delete
' reloads the whole table through Consultar.
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports prjCtrlActivos.AccesoBD
Public Class erpSoftwares
    ''' <summary>
    ''' Set True only by Modify. Save reads it to choose UPDATE over INSERT and resets it to False
    ''' before executing; New also sets it False.
    ''' </summary>
    Dim ismod As Boolean = False
    ''' <summary>
    ''' Key of the grid row last entered, kept as text and quoted into the WHERE clause of both
    ''' update and delete.
    ''' </summary>
    Dim idselec As String = ""
    ''' <summary>
    ''' Consultar binds this to the same DataTable as the grid, so a filter set here narrows the
    ''' loaded rows without querying the database.
    ''' </summary>
    Dim busca As New BindingSource()
    Private Sub tsbNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbNuevo.Click
        ismod = False
        Call lfHabilitarControles(True)
        ' txtmoneda is not cleared, so the currency of the last entered row stays and already
        ' satisfies Save's required-field check.
        txtNombre.Text = ""
        txtprecio.Text = ""
        txtdescripcion.Text = ""
    End Sub

    ''' <summary>
    ''' Doubles every single quote so the text can sit inside a quoted SQL literal: O'NEIL becomes
    ''' O''NEIL. Nothing becomes an empty string.
    ''' </summary>
    Private Function lfSql(ByVal valor As String) As String
        If valor Is Nothing Then Return ""
        Return valor.Replace("'", "''")
    End Function

    ''' <summary>
    ''' True means editing mode. The grid is disabled while editing so that entering another row
    ''' cannot overwrite the boxes or idselec halfway through. Returning to browsing reapplies the
    ''' permission check.
    ''' </summary>
    Private Sub lfHabilitarControles(ByVal pbolEnabled As Boolean)
        tsbNuevo.Enabled = Not pbolEnabled
        tsbModificar.Enabled = Not pbolEnabled
        tsbEliminar.Enabled = Not pbolEnabled

        tsbGuardar.Visible = pbolEnabled
        tsbCancelar.Visible = pbolEnabled

        txtNombre.Enabled = pbolEnabled
        txtdescripcion.Enabled = pbolEnabled
        txtprecio.Enabled = pbolEnabled

        txtNombre.ReadOnly = Not pbolEnabled
        Grid.Enabled = Not pbolEnabled
        If Not pbolEnabled Then
            Call lfVerificarPermisos(pEnumCatPermisos.ecpAreas)
        End If
    End Sub

    ''' <summary>
    ''' Cancel does not restore the boxes; they keep the edited text until another grid row is
    ''' entered.
    ''' </summary>
    Private Sub tsbCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbCancelar.Click
        Call lfHabilitarControles(False)
    End Sub

    Private Sub tsbModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbModificar.Click
        ismod = True
        lfHabilitarControles(True)
    End Sub

    ''' <summary>
    ''' Cells are read by column name. If one assignment throws, the exception is swallowed and the
    ''' later boxes and idselec keep their previous values.
    ''' </summary>
    Private Sub lfCargarItemDesdeGrid(ByVal pintRowIndex As Integer)
        Try
            txtNombre.Text = Grid.Rows(pintRowIndex).Cells("Nombre").Value
            txtdescripcion.Text = Grid.Rows(pintRowIndex).Cells("Descripcion").Value
            txtmoneda.Text = Grid.Rows(pintRowIndex).Cells("Moneda").Value
            txtprecio.Text = Grid.Rows(pintRowIndex).Cells("Precio").Value
            idselec = Grid.Rows(pintRowIndex).Cells("idsoftwares").Value
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Fires on every change of current row, including while Consultar rebinds, so the boxes follow
    ''' the grid's current row.
    ''' </summary>
    Private Sub Grid_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.RowEnter
        Call lfCargarItemDesdeGrid(e.RowIndex)
    End Sub
    ''' <summary>
    ''' Fills a DataSet from the given SQL and binds its first table to both the grid and busca. If
    ''' the fill fails, the error is shown and the old binding stays.
    ''' </summary>
    Sub Consultar(ByVal consulta As String)
        Dim conn As New AccesoBD
        Dim strConn As String = ""
        Dim strSQL As String = ""

        strSQL = consulta
        strConn = conn.Cadena

        ' Creamos el objeto data adapter, el cual permite llenar el dataset con los registros resultantes de la consulta
        Dim miAdapter As New SqlClient.SqlDataAdapter(strSQL, strConn)

        Dim ds As New DataSet
        Try
            miAdapter.Fill(ds, "tabla1")
            miAdapter.Dispose()

            Grid.DataSource = ds.Tables(0)
            busca.DataSource = ds.Tables(0)
        Catch ex As Exception
            miAdapter.Dispose()
            MessageBox.Show(ex.Message)
        End Try
        ' Kept separate so that a result without an idsoftwares column only skips the hiding and
        ' the count, without reporting an error.
        Try
            Grid.Columns("idsoftwares").Visible = False

            ' Subtracts one for the grid's new-row placeholder. With 5 data rows and user
            ' row-adding on, this shows "Total: 5".
            lblTot.Text = "Total: " & (Grid.Rows.Count - 1).ToString
        Catch ex As Exception

        End Try

    End Sub
    Private Sub erpSoftwares_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try

            Call Consultar("Select * from tbl_softwares")
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

        Try
            Call lfHabilitarControles(False)
        Catch ex As Exception
        End Try


        With Grid
            .DefaultCellStyle.BackColor = Color.White
            .AlternatingRowsDefaultCellStyle.BackColor = Color.AliceBlue
        End With
    End Sub

    Private Sub tsbGuardar_Click(sender As Object, e As EventArgs) Handles tsbGuardar.Click
        ' Val reads only a dot as the decimal separator and stops at the first invalid character:
        ' "12,5" becomes 12.5, "abc" becomes 0. The invariant culture keeps a dot in the SQL.
        ' Price is not required, so an empty box saves 0.
        txtprecio.Text = txtprecio.Text.Replace(",", ".")
        If txtNombre.Text.Length > 0 And txtdescripcion.Text.Length > 0 And txtmoneda.Text.Length > 0 Then
            Dim StrSQL As String = ""
            Dim precioSQL As String = Val(txtprecio.Text.Trim()).ToString(System.Globalization.CultureInfo.InvariantCulture)
            If ismod Then
                StrSQL = ""
                ' Name and description are written trimmed and uppercased, the same form used on
                ' insert.
                StrSQL &= " UPDATE tbl_softwares SET Nombre = '" & lfSql(txtNombre.Text.Trim.ToUpper) & "', Descripcion = '" & lfSql(txtdescripcion.Text.Trim.ToUpper) & "', precio = " & precioSQL & " , moneda = '" & lfSql(txtmoneda.Text) & "'"
                StrSQL = StrSQL & " WHERE idsoftwares = '" & lfSql(idselec) & "'"
            Else
                ' A duplicate name and description stops the save with a message and leaves the
                ' form in editing mode. The IF NOT EXISTS below repeats the same test within the
                ' statement itself.
                If Val(lfGetDato("SELECT count(Nombre) as conteo FROM tbl_softwares WHERE Nombre = '" & lfSql(txtNombre.Text.Trim.ToUpper) & "' and Descripcion = '" & lfSql(txtdescripcion.Text.Trim.ToUpper) & "'", "conteo")) > 0 Then
                    MessageBox.Show("Este dato existe en softwares", "TortebexTrack")
                    Exit Sub
                End If
                StrSQL &= "IF (NOT EXISTS(SELECT * FROM tbl_softwares WHERE Nombre = '" & lfSql(txtNombre.Text.Trim.ToUpper) & "' and Descripcion = '" & lfSql(txtdescripcion.Text.Trim.ToUpper) & "')) "
                StrSQL &= "  BEGIN"
                StrSQL &= " INSERT INTO tbl_softwares(Nombre,Descripcion,Precio,moneda) "
                StrSQL = StrSQL & " VALUES('" & lfSql(txtNombre.Text.Trim.ToUpper) & "','" & lfSql(txtdescripcion.Text.ToUpper.Trim) & "'," & precioSQL & ",'" & lfSql(txtmoneda.Text.ToUpper.Trim) & "') "
                StrSQL &= "END"
            End If
            ismod = False
            Try
                StrSQL = pfExecQuery(StrSQL, Nothing)
                ' The returned value is treated as text, and any "0" in it is reported as not
                ' inserted.
                If StrSQL.Contains("0") Then
                    MessageBox.Show("Datos no insertados")
                Else
                    MessageBox.Show("Datos insertados correctamente!")
                End If
            Catch ex As Exception
                MessageBox.Show("Error al insertar")
            End Try

            Try
                Call Consultar("Select * from tbl_softwares")
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
            ' The form returns to browsing whatever the outcome of the save.
            lfHabilitarControles(False)
        Else
                MessageBox.Show("Complete todos los campos")
        End If
    End Sub

    Private Sub Grid_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.CellContentClick

    End Sub

    Private Sub tsbSalir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub

    Private Sub tsbEliminar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbEliminar.Click
        ' Deletes the row whose key was last loaded into idselec, not necessarily the one shown in
        ' the boxes after edits.
        If MessageBox.Show("Está seguro de eliminar?", "TortebexTrack", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            Dim StrSQL As String = ""
            StrSQL = "DELETE FROM tbl_softwares where idsoftwares = '" & lfSql(idselec) & "'"
            Try
                StrSQL = pfExecQuery(StrSQL, Nothing)
                If StrSQL.Contains("0") Then
                    MessageBox.Show("Operación no realizada")
                Else
                    MessageBox.Show("Dato eliminado correctamente!")
                End If
            Catch ex As Exception
                MessageBox.Show("Error al eliminar")
            End Try

            Try
                Call Consultar("Select * from tbl_softwares")
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        End If
    End Sub

    Private Sub txtbus_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtbus.KeyPress
        ' Enter runs a server-side search on the uppercased name and rebinds both the grid and
        ' busca to the result.
        If e.KeyChar = Chr(Keys.Enter) Then
            Try
                Call Consultar("Select * from tbl_softwares where Nombre like '%" & lfSql(txtbus.Text.Trim.ToUpper) & "%'")
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        End If
    End Sub

    Private Sub cmdBusquedaNext_Click(sender As Object, e As EventArgs) Handles cmdBusquedaNext.Click
        ' Sets a filter expression on busca over the rows already loaded. The output of
        ' lfEscaparLike is passed through lfSql so that quotes are doubled inside the filter
        ' literal.
        busca.Filter = "Nombre like '%" & lfSql(lfEscaparLike(txtbus.Text)) & "%'"
        Grid.Refresh()

    End Sub
End Class
