Imports System.Data.SqlClient
Public Class Reparadores
    ''' <summary>
    ''' Picks what tsbGuardar_Click writes: True runs an UPDATE of the selected row, False runs a
    ''' guarded INSERT. It is set by tsbModificar and tsbNuevo and reset before each save runs.
    ''' </summary>
    Dim ismod As Boolean = False
    ''' <summary>
    ''' Id of the grid row last entered, set by lfCargarItemDesdeGrid. It is used as the target of
    ''' the UPDATE and of the soft delete.
    ''' </summary>
    Dim idselec As String = ""

    Private Sub tsbNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbNuevo.Click
        ' idselec is left as it was, since the insert path never reads it.
        ismod = False
        lfHabilitarControles(True)
        txtNombre.Text = ""
    End Sub
    'Habilita los diferentes controles que se hayan inhabilitado
    Private Sub lfHabilitarControles(ByVal pbolEnabled As Boolean)
        Me.tsbNuevo.Enabled = Not pbolEnabled
        Me.tsbModificar.Enabled = Not pbolEnabled
        Me.tsbEliminar.Enabled = Not pbolEnabled
        Me.tsbGuardar.Visible = pbolEnabled
        Me.tsbCancelar.Visible = pbolEnabled
        Me.txtNombre.Enabled = pbolEnabled
        Me.txtNombre.ReadOnly = Not pbolEnabled
        Me.Grid.Enabled = Not pbolEnabled

        If pbolEnabled = False Then
            ' Runs only when returning to browse mode, after the three toolbar buttons are
            ' re-enabled, so whatever the permission check sets on them is applied last.
            Call mdlFunciones.lfVerificarPermisos(pEnumCatPermisos.ecpAreas)
        End If
    End Sub

    Private Sub tsbCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbCancelar.Click
        Call lfHabilitarControles(False)
    End Sub
    Private Sub tsbModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbModificar.Click
        ismod = True
        Call lfHabilitarControles(True)
    End Sub
    ''' <summary>
    ''' Any error while reading the row is swallowed, and the previous name and idselec remain.
    ''' </summary>
    Private Sub lfCargarItemDesdeGrid(ByVal pintRowIndex As Integer)
        Try
            Me.txtNombre.Text = Grid.Rows(pintRowIndex).Cells("nombre").Value
            ' The Tag keeps the name as it was loaded from the grid.
            txtNombre.Tag = txtNombre.Text
            idselec = Grid.Rows(pintRowIndex).Cells("idreparador").Value

        Catch ex As Exception

        End Try

    End Sub
    Private Sub Grid_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.RowEnter
        Call lfCargarItemDesdeGrid(e.RowIndex)
    End Sub
    ''' <summary>
    ''' Fills a DataSet from the given SQL text through the connection string from AccesoBD and
    ''' binds its first table to the grid. A failed fill shows the error and leaves the previous
    ''' data source bound.
    ''' </summary>
    Public Sub Consultar(ByVal consulta As String)

        Dim acceso As New AccesoBD

        Dim cnx As String = ""
        Dim Sql As String = ""

        Sql = consulta
        cnx = acceso.Cadena

        Dim dap As New SqlDataAdapter(Sql, cnx)
        Dim ds As New DataSet

        Try
            dap.Fill(ds, "tabla1")
            dap.Dispose()
            Grid.DataSource = ds.Tables(0)
        Catch ex As Exception
            dap.Dispose()
            MessageBox.Show(ex.Message)
        End Try
        Try
            ' Errors here are ignored, for example when no idreparador column is bound.
            Grid.Columns("idreparador").Visible = False
            ' Shows the grid's row count minus one, e.g. 5 grid rows display "Total: 4".
            lblTot.Text = "Total: " & (Grid.Rows.Count - 1).ToString
        Catch ex As Exception
        End Try


    End Sub
    Private Sub Reparadores_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Only rows whose activo is null are listed, so soft-deleted rows stay hidden.
            Consultar("Select idreparador, nombre as nombre from tblreparadores where activo is null")

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        txtNombre.Enabled = False
        Try
            lfHabilitarControles(False)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub tsbGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbGuardar.Click
        ' A blank or all-space name does nothing, and the form stays in edit mode.
        If Me.txtNombre.Text.Trim.Length > 0 Then
            Dim Sql As String = ""
            If ismod Then
                ' Names are compared trimmed and uppercased, with single quotes doubled so O'Neil
                ' becomes 'O''NEIL'. The count has no activo filter, so any existing row with that
                ' name blocks the update, including the row being edited and soft-deleted rows.
                If Val(mdlFunciones.lfGetDato("SELECT count(nombre) as conteo FROM tblreparadores WHERE nombre = '" + Me.txtNombre.Text.Trim.ToUpper.Replace("'", "''") + "'", "conteo")) > 0 Then
                    Call MessageBox.Show("Este dato existe en la tabla", "TortebexTrack")
                    Exit Sub
                End If
                Sql = ""
                Sql = Sql + " UPDATE tblreparadores SET nombre = '" + Me.txtNombre.Text.Trim.ToUpper.Replace("'", "''") + "' "
                Sql = Sql + " WHERE idreparador = " + idselec
            Else
                ' The existence check runs on the server inside the same batch, so a duplicate
                ' name makes the INSERT skip without raising an error.
                Sql = Sql + "IF (NOT EXISTS(SELECT * FROM tblreparadores WHERE nombre = '" + Me.txtNombre.Text.Trim.ToUpper.Replace("'", "''") + "')) "
                Sql += "  BEGIN"
                Sql = Sql + " INSERT INTO tblreparadores(nombre) "
                Sql += " VALUES('" + Me.txtNombre.Text.Trim.ToUpper.Replace("'", "''") + "') "
                Sql += "END"
            End If
            ' Cleared before execution, so a failed save still leaves the next one on the insert
            ' path unless Modificar is pressed again.
            ismod = False


            Try
                Sql = pfExecQuery(Sql, Nothing)
                ' The text returned by pfExecQuery picks the message: a result containing "0" is
                ' reported as not inserted.
                If Sql.Contains("0") Then
                    MessageBox.Show("Datos no insertados")
                Else
                    MessageBox.Show("Datos insertados correctamente!")
                End If
            Catch ex As Exception
                MessageBox.Show("Error al insertar")
            End Try
            Try
                ' The grid is reloaded whatever the outcome, and the form then returns to browse
                ' mode.
                Consultar("Select idreparador, nombre as nombre from tblreparadores where activo is null")

            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
            lfHabilitarControles(False)
        End If
    End Sub

    Private Sub Grid_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.CellContentClick

    End Sub

    Private Sub tsbSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub

    Private Sub tsbEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbEliminar.Click
        If MessageBox.Show("Está seguro de eliminar?, la información relacionada al dato se eliminará", "TortebexTrack", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            Dim Sql As String = ""

            ' Deletion is soft: activo is set to -1, and the list queries filter on activo is
            ' null, so the row drops out of view but stays in the table.
            Sql = "UPDATE tblreparadores set activo = -1 where idreparador = '" + idselec + "'"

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
                Consultar("Select idreparador, nombre as nombre from tblreparadores where activo is null")

            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        End If

    End Sub

    Private Sub txtbus_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtbus.KeyPress
        ' Enter (character 13) runs the same substring search as cmdBusquedaNext, uppercased and
        ' quote-escaped.
        If e.KeyChar = Chr(13) Then
            Try
                Consultar("Select idreparador, nombre as nombre from tblreparadores where activo is null and nombre like '%" + Me.txtbus.Text.Trim.ToUpper.Replace("'", "''") + "%'")
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        End If
    End Sub

    Private Sub cmdBusquedaNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBusquedaNext.Click
        Try
            Consultar("Select idreparador, nombre as nombre from tblreparadores where activo is null and nombre like '%" + Me.txtbus.Text.Trim.ToUpper.Replace("'", "''") + "%'")
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        Try
            Dim consulta As String = ""
            consulta += " Select idreparador , nombre  "
            ' The left join plus the "Is null" filter keeps only repairers with no matching
            ' idrepara in tblsalidas_manto_ref. No activo filter is applied, so soft-deleted
            ' repairers can appear.
            consulta += " From [tblreparadores]  T1"
            consulta += " Left Outer Join"
            consulta += " tblsalidas_manto_ref T2"
            consulta += " ON   T1.idreparador  = T2.idrepara "
            consulta += " where T2.idrepara Is null"
            Consultar(consulta)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        Try
            ' Restores the full list of active repairers after a search or the unreferenced-only
            ' view.
            Consultar("Select idreparador, nombre as nombre from tblreparadores where activo is null")

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
End Class
