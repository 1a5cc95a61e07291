' A Windows Forms screen for maintaining the names in tblLineas. It lists the rows in a grid, lets
' the user add, rename or delete a name, and can filter the list by a search text or show only the
' names that no tblRelacion row uses. Consultar fills the grid from any SQL string, and saving,
' deleting and searching all call it afterwards to refresh the grid. Entering a grid row copies
' its name and id into txtNombre and idselec, which Modificar and Eliminar then act on.
' lfHabilitarControles switches between browse mode and edit mode, and the ismod flag set by Nuevo
' or Modificar tells Guardar whether to build an UPDATE or an INSERT.
Imports System.Data.Sql
Imports System.Data.SqlClient
Public Class frmLineas
    ''' <summary>
    ''' True after Modificar. False after Nuevo and after each save attempt. It chooses between
    ''' UPDATE and INSERT in tsbGuardar_Click.
    ''' </summary>
    Dim ismod As Boolean = False
    ''' <summary>
    ''' Holds the idLineas of the row last entered, as text, and is concatenated into the UPDATE and
    ''' DELETE statements.
    ''' </summary>
    Dim idselec As String = ""

    Private Sub tsbNuevo_Click(sender As System.Object, e As System.EventArgs) Handles tsbNuevo.Click
        ismod = False
        lfHabilitarControles(True)
        ' Clears the box so the user types the new name from scratch.
        txtNombre.Text = ""
    End Sub

    ''' <summary>
    ''' Passing True puts the form in edit mode: the text box is editable, Guardar and Cancelar are
    ''' shown, and the toolbar and grid are locked. Because the grid is locked, the selected row,
    ''' and with it idselec, cannot change while the user is editing.
    ''' </summary>
    Private Sub lfHabilitarControles(ByVal pbolEnabled As Boolean)
        tsbNuevo.Enabled = Not pbolEnabled
        tsbModificar.Enabled = Not pbolEnabled
        tsbEliminar.Enabled = Not pbolEnabled

        tsbGuardar.Visible = pbolEnabled
        tsbCancelar.Visible = pbolEnabled

        txtNombre.Enabled = pbolEnabled
        txtNombre.ReadOnly = Not pbolEnabled

        Grid.Enabled = Not pbolEnabled

        ' Runs only when returning to browse mode, after the three toolbar buttons have been
        ' re-enabled, so any permission change it makes is not overwritten here.
        If Not pbolEnabled Then lfVerificarPermisos(pEnumCatPermisos.ecpAreas)

    End Sub

    Private Sub tsbCancelar_Click(sender As System.Object, e As System.EventArgs) Handles tsbCancelar.Click
        ' Only leaves edit mode. txtNombre keeps any typed text until another row is entered.
        lfHabilitarControles(False)
    End Sub

    Private Sub tsbModificar_Click(sender As System.Object, e As System.EventArgs) Handles tsbModificar.Click
        ' Keeps the loaded row's text and idselec, so Guardar updates that row.
        ismod = True
        lfHabilitarControles(True)
    End Sub

    ''' <summary>
    ''' Also stores the unedited name in txtNombre.Tag, which Eliminar uses for its relation check.
    ''' Any error, such as a DBNull cell, is swallowed and the previous values stay.
    ''' </summary>
    Private Sub lfCargarItemDesdeGrid(ByVal pintRowIndex As Integer)
        Try
            txtNombre.Text = Grid.Rows(pintRowIndex).Cells("nombre_linea").Value
            txtNombre.Tag = txtNombre.Text
            idselec = Grid.Rows(pintRowIndex).Cells("idLineas").Value
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Grid_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles Grid.RowEnter
        lfCargarItemDesdeGrid(e.RowIndex)
    End Sub

    ''' <summary>
    ''' Runs the given SELECT through a SqlDataAdapter using the connection string from
    ''' AccesoBD.Cadena, then binds the first result table to Grid. If Fill fails, the error is
    ''' shown and the grid keeps its old source.
    ''' </summary>
    Public Sub Consultar(ByVal consulta As String)
        Dim ObjetoConexion As New AccesoBD
        Dim Conexion As String = ""
        Dim strSQL As String = ""
        strSQL = consulta
        Conexion = ObjetoConexion.Cadena

        Dim cmd As New SqlDataAdapter(strSQL, Conexion)
        Dim ds1 As New DataSet
        Try
            cmd.Fill(ds1, "tabla1")
            cmd.Dispose()
            Grid.DataSource = ds1.Tables(0)
        Catch ex As Exception
            cmd.Dispose()
            MessageBox.Show(ex.Message)
        End Try
        Try
            ' Errors here are ignored, for example when the query has no idLineas column. The
            ' count subtracts one from Grid.Rows.Count, so 6 grid rows show as "Total: 5".
            Grid.Columns("idLineas").Visible = False
            lblTot.Text = "Total: " + Val(Grid.Rows.Count - 1).ToString
        Catch ex As Exception

        End Try
    End Sub
    Private Sub frmLineas_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Try
            Consultar("Select idLineas, nombre_linea as nombre_linea from tblLineas")
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString())
        End Try

        txtNombre.Enabled = False
        Try
            lfHabilitarControles(False)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub tsbGuardar_Click(sender As System.Object, e As System.EventArgs) Handles tsbGuardar.Click
        ' Only additions ask for confirmation. Modifications save without a prompt.
        If Not ismod Then
            If MessageBox.Show("Está seguro de agregar el elemento?", "TortebexTrack", MessageBoxButtons.YesNo) <> Windows.Forms.DialogResult.Yes Then
                Return
            End If
        End If
        If txtNombre.Text.Length > 0 Then
            Dim sqlinsert As String = ""
            If ismod Then
                ' Names are compared and stored trimmed and upper-cased, with single quotes
                ' doubled for the SQL literal, so "abc " and "ABC" count as the same name. Val
                ' turns a non-numeric result into 0. A rename that keeps the current name is
                ' refused too, because the row itself matches.
                If Val(lfGetDato("SELECT count(nombre_linea) as conteo FROM tblLineas WHERE nombre_linea = '" & txtNombre.Text.Trim.ToUpper.ToString.Replace("'", "''") & "'", "conteo")) > 0 Then
                    MessageBox.Show("Este dato existe en la tabla", "TortebexTrack")
                    Return
                End If
                sqlinsert = ""
                sqlinsert += " UPDATE tblLineas SET nombre_linea = '" & txtNombre.Text.Trim.ToUpper.ToString.Replace("'", "''") & "' "
                sqlinsert += " WHERE idLineas = " & idselec
            Else
                If Val(lfGetDato("SELECT count(nombre_linea) as conteo FROM tblLineas WHERE nombre_linea = '" & txtNombre.Text.Trim.ToUpper.ToString.Replace("'", "''") & "'", "conteo")) > 0 Then
                    MessageBox.Show("Este dato existe en la tabla", "TortebexTrack")
                    Return
                End If
                ' Wrapping the INSERT in IF NOT EXISTS makes the server repeat the duplicate check
                ' when the statement runs.
                sqlinsert += "IF (NOT EXISTS(SELECT * FROM tblLineas WHERE nombre_linea = '" & txtNombre.Text.Trim.ToUpper.ToString.Replace("'", "''") & "')) "
                sqlinsert += "  BEGIN"
                sqlinsert += " INSERT INTO tblLineas(nombre_linea) "
                sqlinsert += " VALUES('" & txtNombre.Text.Trim.ToString.ToUpper.Replace("'", "''") & "') "
                sqlinsert += "END"
            End If
            ' The flag is reset before the statement runs, so after a failed update the next save
            ' builds an INSERT unless Modificar is pressed again.
            ismod = False
            Try
                sqlinsert = pfExecQuery(sqlinsert, Nothing)
                ' The text returned by pfExecQuery counts as a failure whenever it contains the
                ' character "0" anywhere.
                If (sqlinsert.Contains("0")) Then
                    MessageBox.Show("Datos no insertados")
                Else
                    MessageBox.Show("Datos insertados correctamente!")
                End If
            Catch ex As Exception
                MessageBox.Show("Error al insertar")
            End Try
            Try
                Consultar("Select idLineas, nombre_linea as nombre_linea from tblLineas")
            Catch ex As Exception
                MessageBox.Show(ex.Message.ToString())
            End Try
            lfHabilitarControles(False)
        End If
        ' Runs after every Guardar click that passes the confirmation, even when the name box is
        ' empty.
        Me.Cursor = Cursors.WaitCursor
        frmrelaciones.carga()
        Me.Cursor = Cursors.Default
    End Sub


    Private Sub Grid_CellContentClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.CellContentClick

    End Sub

    Private Sub tsbSalir_Click(sender As System.Object, e As System.EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub

    Private Sub tsbEliminar_Click(sender As System.Object, e As System.EventArgs) Handles tsbEliminar.Click
        If idselec Is Nothing Then Exit Sub

        If MessageBox.Show("Está seguro de eliminar?, la información relacionada al dato se eliminará", "TortebexTrack", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            Dim sqlinsert As String = ""
            ' Deletion is refused when a tblRelacion row's linea equals the name held in
            ' txtNombre.Tag, that is, the name as loaded from the grid and not as edited. The link
            ' between the tables is by name, not by id.
            If Val(lfGetDato("Select count(linea) as conteo from tblRelacion where linea = '" & Convert.ToString(txtNombre.Tag).Trim.Replace("'", "''") & "'", "conteo")) > 0 Then
                MessageBox.Show("Esta Dato lo contiene algún elemento de la tabla de relación", "TortebexTrack")
                Return
            End If
            ' The id goes in as a quoted literal with any single quotes doubled.
            sqlinsert = "DELETE FROM tblLineas where idLineas = '" & idselec.Replace("'", "''") & "'"

            Try
                sqlinsert = pfExecQuery(sqlinsert, Nothing)
                ' Uses the same "contains 0" failure rule as Guardar.
                If (sqlinsert.Contains("0")) Then
                    MessageBox.Show("Operación no realizada")
                Else
                    MessageBox.Show("Dato eliminado correctamente!")
                End If
            Catch ex As Exception
                MessageBox.Show("Error al eliminar")
            End Try
            Try
                Consultar("Select idLineas, nombre_linea as nombre_linea from tblLineas")
            Catch ex As Exception
                MessageBox.Show(ex.Message.ToString())
            End Try
        End If
    End Sub

    Private Sub cmdBusquedaNext_Click(sender As System.Object, e As System.EventArgs) Handles cmdBusquedaNext.Click
        Try
            ' Finds names containing the trimmed, upper-cased search text, which matches the
            ' upper-cased form the names are stored in. An empty search lists every row.
            Consultar("Select idLineas, nombre_linea as nombre_linea from tblLineas where nombre_linea like '%" & txtbus.Text.Trim.ToUpper.Replace("'", "''") & "%'")
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString())
        End Try
    End Sub

    Private Sub ToolStripButton1_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton1.Click
        Try
            Dim sqlstr As String = ""
            sqlstr += " Select idLineas , nombre_linea  "
            sqlstr += " From [tblLineas]  T1"
            sqlstr += " Left Outer Join"
            sqlstr += " tblRelacion T2"
            ' Lists only lines that no tblRelacion row names, matched by name as Eliminar checks.
            sqlstr += " ON   T1.nombre_linea  = T2.linea "
            sqlstr += " where T2.linea Is null"

            Consultar(sqlstr)
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString())
        End Try
    End Sub

    Private Sub ToolStripButton2_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton2.Click
        Try
            ' Resets the screen the same way Load does: full list, name box disabled, browse mode.
            Consultar("Select idLineas, nombre_linea as nombre_linea from tblLineas")
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString())
        End Try

        txtNombre.Enabled = False
        Try
            lfHabilitarControles(False)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub txtbus_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtbus.KeyPress
        ' Pressing Enter (character 13) in the search box runs the same search as cmdBusquedaNext.
        If e.KeyChar = Chr(13) Then
            Try
                Consultar("Select idLineas, nombre_linea as nombre_linea from tblLineas where nombre_linea like '%" & txtbus.Text.Trim.ToUpper.Replace("'", "''") & "%'")
            Catch ex As Exception
                MessageBox.Show(ex.Message.ToString())
            End Try
        End If
    End Sub

End Class
