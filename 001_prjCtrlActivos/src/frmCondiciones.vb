''' <summary>
''' Maintains the tblCondiciones catalog in a Windows Forms screen: a grid lists conditions, a text
''' box edits the selected name, and toolbar buttons create, modify, delete, search and filter. Each
''' change is sent as SQL text through lfGetDato or pfExecQuery, and Consultar then reloads the
''' grid. Two fields carry state between events: ismod tells Guardar whether to update or insert,
''' and idselec holds the id of the row last entered in the grid. Editing is unlocked by Nuevo or
''' Modificar and relocked by Guardar or Cancelar.
''' </summary>
Public Class frmCondiciones
    ''' <summary>
    ''' Set True only by Modificar; Guardar and Cancelar reset it, so the next save after those
    ''' defaults to an insert.
    ''' </summary>
    Dim ismod As Boolean = False
    ''' <summary>
    ''' Stays empty until a grid row is entered; UPDATE and DELETE both build their WHERE clause
    ''' from it.
    ''' </summary>
    Dim idselec As String = ""
    Private Sub tsbNuevo_Click(sender As Object, e As EventArgs) Handles tsbNuevo.Click

        ' Unlocks editing with a blank name; ismod is left as it is here.
        Call lfHabilitarControles(True)
        txtNombre.Text = ""

    End Sub
    ''' <summary>
    ''' True switches to edit mode (name editable, Guardar and Cancelar shown), False switches back
    ''' to browse mode.
    ''' </summary>
    Private Sub lfHabilitarControles(ByVal pbolEnabled As Boolean)

        'Controles de botones
        tsbNuevo.Enabled = Not (pbolEnabled)
        tsbModificar.Enabled = Not (pbolEnabled)
        tsbEliminar.Enabled = Not (pbolEnabled)
        tsbGuardar.Visible = (pbolEnabled)
        tsbCancelar.Visible = (pbolEnabled)

        txtNombre.Enabled = (pbolEnabled)
        txtNombre.ReadOnly = Not (pbolEnabled)
        ' Locking the grid while editing stops RowEnter from replacing txtNombre and idselec under
        ' the edit in progress.
        Grid.Enabled = Not (pbolEnabled)

        'Permisos y botones generales
        If pbolEnabled = False Then Call lfVerificarPermisos(pEnumCatPermisos.ecpAreas)

    End Sub

    Private Sub tsbCancelar_Click(sender As Object, e As EventArgs) Handles tsbCancelar.Click
        ismod = False
        Call lfHabilitarControles(False)

    End Sub

    Private Sub tsbModificar_Click(sender As Object, e As EventArgs) Handles tsbModificar.Click
        ismod = True
        Call lfHabilitarControles(True)
    End Sub
    Private Sub lfCargarItemDesdeGrid(pintRowIndex As Integer)

        Try
            ' Column names must match the aliases selected in Consultar; any failure reading the
            ' row is silently ignored.
            txtNombre.Text = Grid.Rows(pintRowIndex).Cells("nombre_condicion").Value
            ' Keeps the name as loaded from the grid, apart from later edits to Text.
            txtNombre.Tag = txtNombre.Text
            idselec = Grid.Rows(pintRowIndex).Cells("idcondiciones").Value
        Catch ex As Exception

        End Try

    End Sub

    Private Sub Grid_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles Grid.RowEnter
        Call lfCargarItemDesdeGrid(e.RowIndex)
    End Sub
    ''' <summary>
    ''' Fills a DataSet from the given SQL using the connection string from AccesoBD and binds its
    ''' first table to the grid. Fill errors are shown to the user, while errors hiding the id
    ''' column or counting rows are ignored, for example when a query omits idcondiciones.
    ''' </summary>
    Public Sub Consultar(consulta As String)
        Dim acceso As New AccesoBD
        Dim cadena = ""
        Dim Sql = ""

        Sql = consulta

        cadena = acceso.Cadena

        Dim da As New SqlClient.SqlDataAdapter(Sql, cadena)
        Dim ds As New DataSet
        Try
            da.Fill(ds, "tabla1")
            da.Dispose()
            Dim mytable = ds.Tables(0)
            Grid.DataSource = mytable

        Catch ex As Exception
            da.Dispose()
            MessageBox.Show(ex.Message)
        End Try

        Try

            Grid.Columns("idcondiciones").Visible = False
            ' Shows one less than the grid's row count, so a grid with 5 rows displays "Total: 4".
            lblTot.Text = "Total: " & Val(Grid.Rows.Count - 1)

        Catch ex As Exception

        End Try

    End Sub
    Private Sub frmCondiciones_Load(sender As Object, e As EventArgs) Handles Me.Load

        Try

            Consultar("Select idcondiciones, nombre_condicion as nombre_condicion from tblCondiciones")

        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)

        End Try

        ' Disabled before lfHabilitarControles runs, so the box stays locked even if that call
        ' throws.
        txtNombre.Enabled = False

        Try
            lfHabilitarControles(False)

        Catch ex As Exception

        End Try

    End Sub

    Private Sub tsbGuardar_Click(sender As Object, e As EventArgs) Handles tsbGuardar.Click
        ' A blank or whitespace-only name makes Guardar do nothing.
        If txtNombre.Text.Trim.Length > 0 Then
            Dim Sql = ""
            If ismod Then

                ' Compares the trimmed uppercase name; saving a name identical to the current one
                ' counts itself and is refused.
                If Val(lfGetDato("SELECT count(nombre_condicion) as conteo FROM tblCondiciones WHERE nombre_condicion = '" & txtNombre.Text.Trim.ToUpper.Replace("'", "''") & "'", "conteo")) > 0 Then
                    MessageBox.Show("Este dato existe en la tabla", "TortebexTrack")
                    Exit Sub
                End If


                Sql = ""

                Sql = Sql & " UPDATE tblCondiciones SET nombre_condicion = '" & txtNombre.Text.Trim.ToUpper.Replace("'", "''") & "' "
                ' idselec is appended unquoted, so it must hold the numeric id loaded from the
                ' grid.
                Sql = Sql & " WHERE idcondiciones = " & idselec
            Else


                ' The insert is wrapped in IF NOT EXISTS, so a duplicate name leaves the table
                ' unchanged instead of raising an error.
                Sql = Sql & "IF (NOT EXISTS(SELECT * FROM tblCondiciones WHERE nombre_condicion = '" & txtNombre.Text.Trim.ToUpper.Replace("'", "''") & "')) "
                Sql = Sql & "  BEGIN"
                Sql = Sql & " INSERT INTO tblCondiciones(nombre_condicion) "
                Sql = Sql & " VALUES('" & txtNombre.Text.Trim.ToString.ToUpper.Replace("'", "''") & "') "
                Sql = Sql & "END"

            End If
            ismod = False

            Try

                Sql = pfExecQuery(Sql, Nothing)
                ' The text returned by pfExecQuery counts as failure whenever it contains the
                ' character 0.
                If Sql.Contains("0") Then

                    MessageBox.Show("Datos no insertados")

                Else
                    MessageBox.Show("Datos insertados correctamente!")

                End If
            Catch ex As Exception

                MessageBox.Show("Error al insertar")
            End Try
            Try
                Consultar("Select idcondiciones, nombre_condicion as nombre_condicion from tblCondiciones")

            Catch ex As Exception
                MessageBox.Show(ex.Message.ToString)

            End Try

            lfHabilitarControles(False)
        End If
    End Sub

    Private Sub Grid_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles Grid.CellContentClick

    End Sub

    Private Sub tsbSalir_Click(sender As Object, e As EventArgs) Handles tsbSalir.Click
        Close()
    End Sub

    Private Sub tsbEliminar_Click(sender As Object, e As EventArgs) Handles tsbEliminar.Click

        If MessageBox.Show("Está seguro de eliminar?, la información relacionada al dato se eliminará", "TortebexTrack", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then

            Dim Sql = ""

            ' Deletion is refused while any tblRefacciones row still references this condition
            ' through idcondicion.
            If Val(lfGetDato("Select count(idcondicion) as conteo from tblRefacciones where idcondicion = '" & idselec & "'", "conteo")) > 0 Then
                MessageBox.Show("Esta Dato lo contiene algún elemento de la tabla de refacciones", "TortebexTrack")
                Exit Sub
            End If

            Sql = "DELETE FROM tblCondiciones where idcondiciones = '" & idselec & "'"
            Try

                Sql = pfExecQuery(Sql, Nothing)
                If Sql.Contains("0") Then

                    MessageBox.Show("Operación no realizada")

                Else
                    MessageBox.Show("Dato eliminado correctamente!")

                End If
            Catch ex As Exception

                MessageBox.Show("Error al eliminar")
            End Try
            Try

                Consultar("Select idcondiciones, nombre_condicion as nombre_condicion from tblCondiciones")

            Catch ex As Exception
                MessageBox.Show(ex.Message.ToString)

            End Try
        End If
    End Sub

    Private Sub txtbus_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtbus.KeyPress

        ' Character 13 is the Enter key, so pressing Enter in the search box runs the search.
        If e.KeyChar = Chr(13) Then
            Try
                ' Substring match on the uppercased text; an empty box yields '%%' and lists every
                ' condition.
                Consultar("Select idcondiciones, nombre_condicion as nombre_condicion from tblCondiciones where nombre_condicion like '%" & txtbus.Text.Trim.ToUpper.Replace("'", "''") & "%'")

            Catch ex As Exception
                MessageBox.Show(ex.Message.ToString)

            End Try
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Runs the same search as pressing Enter in txtbus.
    ''' </summary>
    Private Sub cmdBusquedaNext_Click(sender As Object, e As EventArgs) Handles cmdBusquedaNext.Click
        Try
            Consultar("Select idcondiciones, nombre_condicion as nombre_condicion from tblCondiciones where nombre_condicion like '%" & txtbus.Text.Trim.ToUpper.Replace("'", "''") & "%'")

        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)

        End Try
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        Try

            Dim Sql = ""
            ' A left join keeps every condition, and requiring a null T2.idcondicion leaves only
            ' conditions no tblRefacciones row uses.
            Sql = Sql & " Select idcondiciones , nombre_condicion  "
            Sql = Sql & " From [tblCondiciones]  T1"
            Sql = Sql & " Left Outer Join"
            Sql = Sql & " tblRefacciones T2"
            Sql = Sql & " ON   T1.idcondiciones  = T2.idcondicion "
            Sql = Sql & " where T2.idcondicion Is null"

            Consultar(Sql)

        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)

        End Try
    End Sub
End Class
