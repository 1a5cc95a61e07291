''' <summary>
''' Maintains the station list in tblEstacion through a grid and one name text box: loading fills
''' the grid, and entering a row copies its name and id into the form. New and Modify switch to edit
''' mode and set ismod, which Save reads to build either a conditional INSERT or a conditional
''' UPDATE. Delete first checks tblBien for references. Each save or delete reloads the grid from
''' the database, and the form-level fields ismod and idselec carry state between these handlers.
''' </summary>
Public Class frmEstacion
    ''' <summary>
    ''' Chooses UPDATE (True) or INSERT (False) in tsbGuardar_Click; it is cleared again before the
    ''' statement runs.
    ''' </summary>
    Dim ismod As Boolean = False
    ''' <summary>
    ''' idEstacion of the last entered grid row, used as the key for update and delete.
    ''' </summary>
    Dim idselec As String = ""

    Private Sub tsbNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbNuevo.Click
        ismod = False
        lfHabilitarControles(True)

        txtNombre.Text = ""

    End Sub


    ''' <summary>
    ''' True enters edit mode and False returns to browse mode, each flipping the same set of
    ''' controls in opposite directions.
    ''' </summary>
    Private Sub lfHabilitarControles(ByVal pbolEnabled As Boolean)
        tsbNuevo.Enabled = Not pbolEnabled
        tsbModificar.Enabled = Not pbolEnabled
        tsbEliminar.Enabled = Not pbolEnabled

        tsbGuardar.Visible = pbolEnabled    'Visibles solo si puede manipular
        tsbCancelar.Visible = pbolEnabled
        txtNombre.Enabled = pbolEnabled
        txtNombre.ReadOnly = Not pbolEnabled
        ' Disabling the grid while editing keeps the user from moving to another row, so RowEnter
        ' cannot overwrite the text box or idselec mid-edit.
        Grid.Enabled = Not pbolEnabled


        If Not pbolEnabled Then
            ' Runs after the toolbar buttons are re-enabled above, so whatever it sets on them is
            ' what remains.
            lfVerificarPermisos(pEnumCatPermisos.epcEstacion)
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
    ''' Any exception here is swallowed, leaving the text box and idselec with their earlier values.
    ''' </summary>
    Private Sub lfCargarItemDesdeGrid(ByVal pintRowIndex As Integer)
        Try
            txtNombre.Text = Grid.Rows(pintRowIndex).Cells("NombreEstacion").Value
            txtNombre.Tag = txtNombre.Text
            idselec = Grid.Rows(pintRowIndex).Cells("idEstacion").Value
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Grid_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.RowEnter
        lfCargarItemDesdeGrid(e.RowIndex)
    End Sub

    ''' <summary>
    ''' Fills a DataSet from the given SELECT using the AccesoBD connection string and binds its
    ''' first table to the grid; on failure the message is shown and the previous binding stays.
    ''' </summary>
    Public Sub Consultar(ByVal consulta As String)
        Dim acceso As New AccesoBD
        Dim conn As String = ""
        Dim sql As String = ""
        sql = consulta
        conn = acceso.Cadena

        'objetos para el manejos de la consulta 
        Dim da As New SqlClient.SqlDataAdapter(sql, conn)
        Dim ds As New DataSet


        Try
            'llenar el dataset
            da.Fill(ds, "tabla1")
            da.Dispose()

            'asignar la tabla al control dataGridView
            Grid.DataSource = ds.Tables(0)
        Catch ex As Exception
            da.Dispose()
            MessageBox.Show(ex.Message)
        End Try

        Try
            Grid.Columns("idEstacion").Visible = False
            ' One is subtracted for the blank new-row line a DataGridView shows when user adds are
            ' allowed, e.g. 5 stations give 6 rows and "Total: 5"; errors such as a missing
            ' idEstacion column are ignored.
            lblTot.Text = "Total: " & (Val(Grid.Rows.Count - 1)).ToString
        Catch ex As Exception

        End Try


    End Sub

    Private Sub frmEstacion_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.WindowState = FormWindowState.Maximized
        lfHabilitarControles(False)

        Try
            Consultar("Select idEstacion, NombreEstacion as NombreEstacion from tblEstacion")
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        End Try

        txtNombre.Enabled = False

    End Sub

    Private Sub tsbGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbGuardar.Click

        ' A blank or whitespace-only name does nothing and the form stays in edit mode.
        If txtNombre.Text.Trim.Length > 0 Then
            Dim Sql As String = ""
            If ismod Then

                ' The name is trimmed, uppercased and has single quotes doubled, so " o'hara "
                ' becomes 'O''HARA'. The IF NOT EXISTS skips the update whenever that name already
                ' exists in any row, including the one being edited.
                Sql += "IF (NOT EXISTS(SELECT * FROM tblEstacion WHERE NombreEstacion = '" + txtNombre.Text.Trim.ToUpper.Replace("'", "''") + "')) "
                Sql += "  BEGIN"
                Sql += " UPDATE tblEstacion SET NombreEstacion = '" + txtNombre.Text.Trim.ToUpper.Replace("'", "''") + "' "
                Sql += " WHERE idEstacion = " + idselec
                Sql += " END"

            Else
                Sql += "IF (NOT EXISTS(SELECT * FROM tblEstacion WHERE NombreEstacion = '" + txtNombre.Text.Trim.ToUpper.Replace("'", "''") + "')) "
                Sql += "  BEGIN"
                Sql += " INSERT INTO tblEstacion(NombreEstacion) "
                Sql += " VALUES('" + txtNombre.Text.Trim.ToString.ToUpper.Replace("'", "''") + "') "
                Sql += "END"

            End If

            ismod = False
            Try
                Sql = pfExecQuery(Sql, Nothing)
                ' The string returned by pfExecQuery is read as failure when it contains the
                ' character "0".
                If Sql.Contains("0") Then
                    MessageBox.Show("Datos no insertados")

                Else
                    MessageBox.Show("Datos insertados correctamente!")
                End If

            Catch ex As Exception
                MessageBox.Show("Error al insertar")
            End Try
            Try
                Consultar("Select idEstacion, NombreEstacion as NombreEstacion from tblEstacion")
            Catch ex As Exception
                MessageBox.Show(ex.Message.ToString)
            End Try

            ' Browse mode returns whether or not the save succeeded.
            lfHabilitarControles(False)

        End If

    End Sub

    Private Sub Grid_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.CellContentClick

    End Sub

    Private Sub tsbSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSalir.Click
        Close()
    End Sub

    Private Sub tsbEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbEliminar.Click
        Dim sql As String = ""

        If idselec Is Nothing Then Exit Sub
        ' Deletion is refused while any tblBien row has this station in bieF_No_Estacion; Val
        ' turns the count text into a number.
        If Val(lfGetDato("Select count(bieF_No_Estacion) as conteo from tblBien where bieF_No_Estacion = '" + idselec.Replace("'", "''") + "'", "conteo")) > 0 Then
            MessageBox.Show("Esta Dato lo contiene algún elemento de la tabla de bienes", "TortebexTrack")
            Exit Sub
        End If

        sql = "DELETE FROM tblEstacion where idEstacion = '" + idselec.Replace("'", "''") + "'"


        Try
            sql = pfExecQuery(sql, Nothing)
            If sql.Contains("0") Then
                MessageBox.Show("Operación no realizada")
            Else
                MessageBox.Show("Dato eliminado correctamente!")
            End If

        Catch ex As Exception
            MessageBox.Show("Error al eliminar")
        End Try
        ' The grid is reloaded whatever the outcome of the delete.
        Try
            Consultar("Select idEstacion, NombreEstacion as NombreEstacion from tblEstacion")
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        End Try
    End Sub


End Class
