Imports System.Data.Sql
Imports System.Data.SqlClient
Public Class erpProyectos
    ''' <summary>
    ''' True while the form is editing an existing project, False while creating one.
    ''' tsbGuardar_Click reads it to choose UPDATE or INSERT, and Nuevo and Modificar set it before
    ''' Guardar becomes visible.
    ''' </summary>
    Dim ismod As Boolean = False
    Dim idcli As String = ""
    ''' <summary>
    ''' Key of the selected grid row. Delete, save and the history forms read it;
    ''' lfCargarCatalogoIDConsulta's row loader writes it on each RowEnter.
    ''' </summary>
    Dim idselec As String = ""
    ''' <summary>
    ''' Wraps the table that Consultar loads. cmdBusquedaNext_Click filters through it to narrow the
    ''' rows the grid shows.
    ''' </summary>
    Dim busca As New BindingSource

    ''' <summary>
    ''' Only name and description are cleared, so estado, importancia and the client list keep the
    ''' last selected row's values as defaults for the new project.
    ''' </summary>
    Private Sub tsbNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbNuevo.Click
        ismod = False
        lfHabilitarControles(True)
        txtNombre.Text = ""

        txtDescripcion.Text = ""


    End Sub
    ''' <summary>
    ''' Switches between browse mode (True = editing off) and edit mode. In edit mode the grid is
    ''' disabled, so RowEnter cannot overwrite the editors or idselec halfway through an edit.
    ''' </summary>
    Private Sub lfHabilitarControles(ByVal pbolEnabled As Boolean)
        '/* Modo de operación */
        tsbNuevo.Enabled = Not pbolEnabled
        tsbModificar.Enabled = Not pbolEnabled
        tsbEliminar.Enabled = Not pbolEnabled
        tsbGuardar.Visible = pbolEnabled
        tsbCancelar.Visible = pbolEnabled
        '/* Estado de controles */
        txtNombre.Enabled = pbolEnabled
        txtDescripcion.Enabled = pbolEnabled

        txtNombre.ReadOnly = Not pbolEnabled
        Grid.Enabled = Not pbolEnabled
        If Not pbolEnabled Then
            ' The permission check runs after the buttons are re-enabled, so whatever it sets on
            ' the toolbar is not overwritten by the lines above.
            Call lfVerificarPermisos(pEnumCatPermisos.ecpAreas)
        End If

    End Sub
    ''' <summary>
    ''' Typed text is not rolled back; the editors keep it until the next RowEnter reloads a row.
    ''' </summary>
    Private Sub tsbCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbCancelar.Click
        lfHabilitarControles(False)
    End Sub

    Private Sub tsbModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbModificar.Click
        ismod = True
        lfHabilitarControles(True)
    End Sub
    ''' <summary>
    ''' Copies the row's cells into the editors. Any failure, such as a DBNull cell that cannot
    ''' become a string, is swallowed, so the fields after the failing one keep the previous row's
    ''' values.
    ''' </summary>
    Private Sub lfCargarItemDesdeGrid(ByVal pintRowIndex As Integer)

        Try
            txtNombre.Text = Grid.Rows(pintRowIndex).Cells("Nombre_Proyecto").Value
            txtDescripcion.Text = Grid.Rows(pintRowIndex).Cells("Descripcion").Value
            txtestado.Text = Grid.Rows(pintRowIndex).Cells("Estado").Value
            txtimportancia.Text = Grid.Rows(pintRowIndex).Cells("Importancia").Value
            ' Setting the combo's text selects the matching client, which raises
            ' txtclientes_SelectedValueChanged_1.
            txtclientes.Text = Grid.Rows(pintRowIndex).Cells("Nombre_Comercial").Value
            idselec = Grid.Rows(pintRowIndex).Cells("idproyectos").Value
            idselec = Grid.Rows(pintRowIndex).Cells("idclientes").Value

        Catch ex As Exception

        End Try
    End Sub

    Private Sub Grid_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.RowEnter
        Call lfCargarItemDesdeGrid(e.RowIndex)
    End Sub


    ''' <summary>
    ''' Fills a fresh DataSet table and binds it to both the grid and busca, so any earlier search
    ''' filter is dropped.
    ''' </summary>
    Sub Consultar(ByVal consulta As String)
        consulta = "SELECT idproyectos,tbl_proyectos.Nombre as Nombre_Proyecto,Descripcion,Fecha_Alta,tbl_proyectos.Estado as Estado,importancia,tbl_clientes.Nombre as Nombre_cliente,tbl_clientes.Nombre_Comercial as Nombre_Comercial FROM tbl_proyectos inner join tbl_clientes on idcliente = idclientes"
        Dim acceso As New AccesoBD
        Dim cs As String = ""
        Dim query As String = ""


        query = consulta
        cs = acceso.Cadena()
        Dim adp As New SqlDataAdapter(query, cs)
        Dim ds As New DataSet
        ' On a failed Fill the error is shown and the old data source stays bound.
        Try
            adp.Fill(ds, "tabla1")
            adp.Dispose()
            Grid.DataSource = ds.Tables(0)
            busca.DataSource = ds.Tables(0)
        Catch ex As Exception
            adp.Dispose()
            MessageBox.Show(ex.Message)
        End Try
        ' Kept in its own Try because the idproyectos column may not exist if the load failed.
        Try
            Grid.Columns("idproyectos").Visible = False
            lblTot.Text = "Total: " & (Grid.Rows.Count - 1).ToString
        Catch ex As Exception

        End Try

    End Sub
    Private Sub erpProyectos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Loads the client combo with idclientes as its value and Nombre_Comercial as its display
        ' text. The grid itself is first filled by the combo's SelectedValueChanged handler, while
        ' Grid.DataSource is still Nothing.
        Call lfCargarCatalogoIDConsulta(txtclientes, "idclientes", "dato", "select idclientes,Nombre_Comercial as dato from tbl_clientes")
        With Grid
            .DefaultCellStyle.BackColor = System.Drawing.Color.White
            .AlternatingRowsDefaultCellStyle.BackColor = System.Drawing.Color.AliceBlue
        End With

        Try
            ' Wrapped so that a failing permission check does not stop the form from opening.
            lfHabilitarControles(False)
        Catch ex As Exception

        End Try

    End Sub

    Private Sub tsbGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbGuardar.Click
        ' Val turns a non-numeric result into 0, so the row is then stored with iduser 0.
        Dim uid As Integer = Val(lfidUser(GetSetting("ControldeActivos", "General", "Usu")))

        ' All four text fields must be non-empty; the client selection is not checked here.
        If txtNombre.Text.Length > 0 And txtDescripcion.Text.Length > 0 And txtimportancia.Text.Length > 0 And txtestado.Text.Length > 0 Then
            Dim sql As String = ""
            If ismod Then
                sql = ""

                ' Unlike the insert, the update trims no field and keeps estado and importancia in
                ' the case typed. Doubling single quotes keeps each value inside its SQL literal.
                sql &= " UPDATE tbl_proyectos SET idcliente= " & txtclientes.SelectedValue.ToString.Trim & ",iduser=" & uid & ",Nombre= '" & txtNombre.Text.ToUpper.Replace("'", "''") & "',Descripcion= '" & txtDescripcion.Text.ToUpper.Replace("'", "''") & "',Estado= '" & txtestado.Text.Replace("'", "''") & "',importancia= '" & txtimportancia.Text.Replace("'", "''") & "'"
                sql &= " WHERE idproyectos = " & idselec


            Else
                ' The INSERT runs only if no project with the same trimmed, upper-cased name
                ' already exists for this client; otherwise the batch does nothing.
                sql &= "IF (NOT EXISTS(SELECT * FROM tbl_proyectos WHERE Nombre = '" & txtNombre.Text.Trim.ToUpper.Replace("'", "''") & "' and idcliente = '" & txtclientes.SelectedValue.ToString.Trim & "')) "
                sql &= "  BEGIN"


                sql &= " INSERT INTO tbl_proyectos(idcliente,iduser,Nombre,Descripcion,Fecha_Alta,Estado,importancia) "
                ' FechaSQL's result is concatenated without quotes, so it must return a complete
                ' SQL date literal for the current local time.
                sql &= " VALUES(" & txtclientes.SelectedValue.ToString & "," & uid & ",'" & txtNombre.Text.ToUpper.Trim.Replace("'", "''") & "','" & txtDescripcion.Text.ToUpper.Trim.Replace("'", "''") & "'," & FechaSQL(Now) & ",'" & txtestado.Text.ToUpper.Trim.Replace("'", "''") & "','" & txtimportancia.Text.ToUpper.Trim.Replace("'", "''") & "') "
                sql &= "END"

            End If
            ' Reset before running the SQL, so the next save defaults to insert even if this one
            ' fails.
            ismod = False

            Try
                sql = pfExecQuery(sql, Nothing)
                ' pfExecQuery's result is treated as text; any "0" character in it shows the
                ' failure message, otherwise success.
                If sql.Contains("0") Then
                    MessageBox.Show("Datos no insertados")
                Else
                    MessageBox.Show("Datos insertados correctamente!")

                End If

            Catch ex As Exception
                MessageBox.Show("Error al insertar")
            End Try
            Try
                ' The list is reloaded whether or not the statement succeeded.
                Consultar("Select * from tbl_proyectos")
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
            lfHabilitarControles(False)

        Else
            MessageBox.Show("Complete todos los campos")
        End If
    End Sub

    Private Sub Grid_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.CellContentClick

    End Sub

    Private Sub tsbSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub


    Private Sub tsbEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbEliminar.Click
        If idselec Is Nothing Then Exit Sub
        If MessageBox.Show("Está seguro de eliminar?", "TortebexTrack", MessageBoxButtons.YesNo) = DialogResult.Yes Then

            Dim sql As String = ""
            ' The id is sent as a quoted string literal, leaving SQL Server to convert it for the
            ' comparison with idproyectos.
            sql = "DELETE FROM tbl_proyectos where idproyectos = '" & idselec.Replace("'", "''") & "'"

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
            Try
                Consultar("Select * from tbl_proyectos")
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try


        End If
    End Sub


    Private Sub txtbus_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtbus.KeyPress
        ' Chr(13) is the Enter key.
        If e.KeyChar = Chr(13) Then
            Try
                Consultar("Select idcondiciones, nombre_condicion as nombre_condicion from tblCondiciones where nombre_condicion like '%" & txtbus.Text.Trim.ToUpper.Replace("'", "''") & "%'")
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try

        End If


    End Sub

    Private Sub cmdBusquedaNext_Click(sender As Object, e As EventArgs) Handles cmdBusquedaNext.Click
        ' The text is passed through lfEscaparLike and then has its quotes doubled so it can sit
        ' inside the quoted DataView filter literal. An empty box gives LIKE '%%', which shows
        ' every row.
        Dim texto As String = lfEscaparLike(txtbus.Text).Replace("'", "''")
        ' These column names are the aliases produced by Consultar's SELECT, so the filter fails
        ' if those aliases change.
        busca.Filter = "Nombre_Proyecto LIKE '%" & texto & "%' or Nombre_Comercial LIKE '%" & texto & "%' or Descripcion LIKE '%" & texto & "%'"

        Grid.Refresh()
    End Sub

    Private Sub txtclientes_SelectedValueChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        Me.Cursor = Cursors.WaitCursor

        ' Uses the default form instance, so repeated clicks reuse and re-show the same window as
        ' an MDI child of frmPrincipalEx.
        With erpHistCot
            ' Receives idselec as it was last written by lfCargarItemDesdeGrid for the current
            ' row.
            .idcliente = idselec
            .MdiParent = frmPrincipalEx
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub txtclientes_SelectedValueChanged_1(sender As Object, e As EventArgs) Handles txtclientes.SelectedValueChanged
        Try

            ' Consultar lists every project whatever the client, so it runs once here: a row's RowEnter selects its
            ' client in this list, and listing again from there rebinds the grid inside its own binding.
            If txtclientes.SelectedValue.ToString.Contains(".") = False AndAlso Grid.DataSource Is Nothing Then
                Consultar("Select * from tbl_proyectos where idclientes=" & txtclientes.SelectedValue.ToString)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        Me.Cursor = Cursors.WaitCursor
        With erpRepositorio
            .idproy = idselec
            .tipo = 1
            .MdiParent = frmPrincipalEx
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        Me.Cursor = Cursors.WaitCursor
        With erpHistEventos
            ' Unlike the other two buttons, this one takes the client straight from the combo's
            ' current selection instead of from idselec.
            .idcliente = txtclientes.SelectedValue.ToString
            .MdiParent = frmPrincipalEx
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With
        Me.Cursor = Cursors.Default
    End Sub
End Class
