' A Windows Forms screen for browsing, creating, editing, deleting and searching rows of
' tbl_tiposmcia, each made of a name and five 0/1 flags. Consultar runs a query and binds the
' resulting table to both the grid and the busca BindingSource. Entering a grid row copies its
' values into the editor and records its key in idselec. New and Modify switch to edit mode
' through lfHabilitarControles, and ismod tells Save whether to build an UPDATE for idselec or a
' guarded INSERT. After a save or delete, the whole table is queried again.
Imports System.Data.SqlClient
Public Class erptipomercancia
    ''' <summary>
    ''' True only between Modify and Save or Cancel; Save reads it to choose UPDATE over INSERT.
    ''' </summary>
    Dim ismod As Boolean = False
    ''' <summary>
    ''' Save's UPDATE and Delete both read this key, and New leaves it unchanged.
    ''' </summary>
    Dim idselec As String = "" ' id seleccionado de la grilla
    ''' <summary>
    ''' Shares the grid's DataTable once Consultar has run, so its Filter narrows the rows already
    ''' loaded.
    ''' </summary>
    Dim busca As New BindingSource 'utilizado en la grilla para la busqueda
    ''' <summary>
    ''' ismod is already False here, since New is enabled only after load, Cancel or Save.
    ''' </summary>
    Private Sub tsbNuevo_Click(sender As Object, e As EventArgs) Handles tsbNuevo.Click
        lfHabilitarControles(True)
        txtNombre.Text = ""
    End Sub
    ''' <summary>
    ''' One flag switches between browse mode and edit mode. Browse mode enables the toolbar actions
    ''' and the grid, hides Save and Cancel, and makes the name read-only; edit mode does the
    ''' reverse.
    ''' </summary>
    Private Sub lfHabilitarControles(ByVal pbolEnabled As Boolean)

        tsbNuevo.Enabled = Not (pbolEnabled)
        tsbModificar.Enabled = Not (pbolEnabled)
        tsbEliminar.Enabled = Not (pbolEnabled)

        tsbGuardar.Visible = pbolEnabled
        tsbCancelar.Visible = pbolEnabled

        txtNombre.Enabled = pbolEnabled
        txtNombre.ReadOnly = Not (pbolEnabled)

        Grid.Enabled = Not (pbolEnabled)

        ' Runs after the toolbar buttons were re-enabled above, so any button state it sets is not
        ' overwritten here.
        If Not (pbolEnabled) Then lfVerificarPermisos(pEnumCatPermisos.ecpAreas)

    End Sub
    ''' <summary>
    ''' The editor is not reloaded, so edited values stay on screen until another row is entered.
    ''' </summary>
    Private Sub tsbCancelar_Click(sender As Object, e As EventArgs) Handles tsbCancelar.Click
        ismod = False
        lfHabilitarControles(False)

    End Sub

    Private Sub tsbModificar_Click(sender As Object, e As EventArgs) Handles tsbModificar.Click
        ismod = True
        lfHabilitarControles(True)
    End Sub

    Private Sub lfCargarItemDesdeGrid(ByVal pintRowIndex As Integer)
        Try
            ' A DBNull flag cell loads as unchecked. If another cell is DBNull or a column is
            ' missing, the exception stops the load here.
            ' Fields set before it keep the new row's values, and the rest keep the previous row's
            ' values.
            txtNombre.Text = Grid.Rows(pintRowIndex).Cells("Tipo").Value
            ' AndAlso skips CBool when the cell is DBNull, so only a true value checks the box.
            esdirecto.Checked = Not IsDBNull(Grid.Rows(pintRowIndex).Cells("VentaDirecta").Value) AndAlso CBool(Grid.Rows(pintRowIndex).Cells("VentaDirecta").Value)
            eslote.Checked = Not IsDBNull(Grid.Rows(pintRowIndex).Cells("islote").Value) AndAlso CBool(Grid.Rows(pintRowIndex).Cells("islote").Value)
            esmp.Checked = Not IsDBNull(Grid.Rows(pintRowIndex).Cells("ismp").Value) AndAlso CBool(Grid.Rows(pintRowIndex).Cells("ismp").Value)
            esrequierefab.Checked = Not IsDBNull(Grid.Rows(pintRowIndex).Cells("Fabricacion").Value) AndAlso CBool(Grid.Rows(pintRowIndex).Cells("Fabricacion").Value)
            estag.Checked = Not IsDBNull(Grid.Rows(pintRowIndex).Cells("istag").Value) AndAlso CBool(Grid.Rows(pintRowIndex).Cells("istag").Value)
            ' Set last, so after an earlier failure idselec still holds the previous row's key.
            idselec = Grid.Rows(pintRowIndex).Cells("idtiposmcia").Value
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Each row change reloads the editor from that row.
    ''' </summary>
    Private Sub Grid_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles Grid.RowEnter
        lfCargarItemDesdeGrid(e.RowIndex)
    End Sub

    'consultar
    Public Sub Consultar(ByVal consulta As String)
        Dim bd As New AccesoBD
        Dim conex As String
        Dim query As String = ""
        query = consulta
        conex = bd.Cadena

        ' The SQL text is run exactly as passed; callers build it with quotes already doubled.
        Dim da1 As New SqlDataAdapter(query, conex)
        Dim ds1 As New DataSet

        Try 'trata de ejecutar
            da1.Fill(ds1, "tabla1")
            da1.Dispose()
            Grid.DataSource = ds1.Tables(0)
            busca.DataSource = ds1.Tables(0)
        Catch ex As Exception 'captura las excepciones 
            ' On failure the grid keeps whatever data it had before.
            da1.Dispose()
            MessageBox.Show(ex.Message)
        End Try
        Try
            Grid.Columns("idtiposmcia").Visible = False

            ' Subtracts the grid's new-row placeholder; 12 loaded rows plus the placeholder show
            ' "Total: 12". Errors here, such as a missing key column, are ignored.
            lblTot.Text = "Total: " & (Grid.Rows.Count - 1).ToString
        Catch ex As Exception

        End Try
    End Sub
    Private Sub erptipomercancia_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' The table is loaded before the controls are set to browse mode.
            Consultar("Select * from tbl_tiposmcia")
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        Try
            lfHabilitarControles(False)
        Catch ex As Exception

        End Try

        With Grid
            .DefaultCellStyle.BackColor = Color.White
            .AlternatingRowsDefaultCellStyle.BackColor = Color.AliceBlue
        End With
    End Sub
    Private Sub tsbGuardar_Click(sender As Object, e As EventArgs) Handles tsbGuardar.Click
        If txtNombre.Text.Trim.Length > 0 Then
            ' Each flag goes into the SQL as an unquoted 1 or 0.
            Dim xesLote As String = "0"
            Dim xesMp As String = "0"
            Dim xesDirecto As String = "0"
            Dim xesReqfab As String = "0"
            Dim xesTag As String = "0"
            If esdirecto.Checked Then xesDirecto = "1"
            If eslote.Checked Then xesLote = "1"
            If esmp.Checked Then xesMp = "1"
            If esrequierefab.Checked Then xesReqfab = "1"
            If estag.Checked Then xesTag = "1"

            Dim query As String = ""
            If ismod Then
                query = ""
                ' The name is trimmed, uppercased and has its single quotes doubled, so o'neil is
                ' stored as O'NEIL, written 'O''NEIL' in the SQL.
                query = query & " UPDATE tbl_tiposmcia SET Tipo = '" & txtNombre.Text.Trim().ToUpper.Replace("'", "''") & "' ,islote=" & xesLote & ",ismp=" & xesMp & ",VentaDirecta=" & xesDirecto & ",Fabricacion=" & xesReqfab & ",istag=" & xesTag & ""
                query = query & " WHERE idtiposmcia = " & idselec

            Else

                ' If a row with the same name already exists, Save stops here and the editor stays
                ' in edit mode.
                If Val(lfGetDato("SELECT count(Tipo) as conteo FROM tbl_tiposmcia WHERE Tipo = '" & txtNombre.Text.Trim().ToUpper.Replace("'", "''") & "'", "conteo")) > 0 Then
                    MessageBox.Show("Este dato existe en Tipos de mercancías", "TortebexTrack")
                    Exit Sub
                End If


                ' The batch checks for the name again itself, so the INSERT is skipped if the name
                ' appeared after the count above.
                query = query & "IF (NOT EXISTS(SELECT * FROM tbl_tiposmcia WHERE Tipo = '" & txtNombre.Text.Trim().ToUpper.Replace("'", "''") & "')) "
                query = query & "  BEGIN"
                query = query & " INSERT INTO tbl_tiposmcia(Tipo,islote,ismp,VentaDirecta,Fabricacion,istag) "
                query = query & " VALUES('" & txtNombre.Text.Trim.ToUpper.Replace("'", "''") & "'," & xesLote & "," & xesMp & "," & xesDirecto & "," & xesReqfab & "," & xesTag & ") "
                query = query & "END"
            End If

            ' Reset before execution, so even a failed update leaves the form in insert mode.
            ismod = False
            Try
                query = pfExecQuery(query, Nothing)
                ' Any "0" character in the returned text is reported as not inserted.
                If query.Contains("0") Then
                    MessageBox.Show("Datos no insertados")
                Else
                    MessageBox.Show("Datos insertados correctamente!")
                End If
            Catch ex As Exception
                MessageBox.Show("Error al insertar")
            End Try
            Try
                Consultar("Select * from tbl_tiposmcia")

            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
            ' The form returns to browse mode whether or not the statement succeeded.
            lfHabilitarControles(False)
        Else
            MessageBox.Show("Complete todos los campos")
        End If
    End Sub
    Private Sub Grid_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles Grid.CellContentClick

    End Sub

    Private Sub tsbSalir_Click(sender As Object, e As EventArgs) Handles tsbSalir.Click
        Close()
    End Sub

    Private Sub tsbEliminar_Click(sender As Object, e As EventArgs) Handles tsbEliminar.Click
        If idselec Is Nothing Then Exit Sub
        If MessageBox.Show("Está seguro de eliminar?", "TortebexTrack", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then

            Dim query As String = ""

            ' The key is sent as a quoted string literal with its quotes doubled.
            query = "DELETE FROM tbl_tiposmcia where idtiposmcia = '" & idselec.Replace("'", "''") & "'"


            Try
                query = pfExecQuery(query, Nothing)
                ' Uses the same rule as Save: returned text containing "0" counts as not done.
                If query.Contains("0") Then
                    MessageBox.Show("Operación no realizada")
                Else
                    MessageBox.Show("Dato eliminado correctamente!")
                End If
            Catch ex As Exception
                MessageBox.Show("Error al eliminar")
            End Try
            ' Consultar con todos los datos
            Try
                Consultar("Select * from tbl_tiposmcia")

            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        End If
    End Sub

    Private Sub txtbus_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtbus.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            Try
                ' Pressing Enter searches on the server, replacing the loaded data. For example,
                ' typing ab queries LIKE '%AB%'.
                Consultar("Select * from tbl_tiposmcia where Tipo like '%" & txtbus.Text.Trim().ToUpper().Replace("'", "''") & "%'")
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        End If

    End Sub

    Private Sub cmdBusquedaNext_Click(sender As Object, e As EventArgs) Handles cmdBusquedaNext.Click
        ' Filters the already loaded rows without going back to the server. The text is not
        ' uppercased here; quotes are doubled for the filter expression.
        busca.Filter = "Tipo like '%" + txtbus.Text.Replace("'", "''") + "%'"
        Grid.Refresh()
    End Sub
End Class
