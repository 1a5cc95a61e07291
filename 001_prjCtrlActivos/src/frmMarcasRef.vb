Imports System.Data.SqlClient


Public Class frmMarcasRef

    ''' <summary>
    ''' Selects the UPDATE branch in tsbGuardar_Click. Modificar sets it to True. Cancelar resets
    ''' it, and so does a save with a non-blank name, so the next Nuevo inserts instead.
    ''' </summary>
    Dim ismod As Boolean = False
    ''' <summary>
    ''' Key of the row the grid last entered, kept as text. It is spliced into the UPDATE and DELETE
    ''' statements, so it must hold a numeric idmarcas_ref from the bound table.
    ''' </summary>
    Dim idselec As String = ""

    ''' <summary>
    ''' Opens edit mode with a blank name. ismod is left as it is, so the later save is an insert
    ''' only when no modification is still pending.
    ''' </summary>
    Private Sub tsbNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbNuevo.Click
        Call lfHabilitarControles(True)

        txtNombre.Text = ""
    End Sub

    ''' <summary>
    ''' Switches between browse mode (True hides Guardar/Cancelar and enables the grid) and edit
    ''' mode. In edit mode the grid is disabled, so RowEnter cannot change idselec or the name while
    ''' the user is typing.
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
        ' lfVerificarPermisos runs after the buttons are re-enabled, so any state it sets is not
        ' overwritten by the lines above.
        If Not pbolEnabled Then
            Call lfVerificarPermisos(pEnumCatPermisos.ecpAreas)
        End If
    End Sub

    Private Sub tsbCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbCancelar.Click
        ismod = False
        Call lfHabilitarControles(False)
    End Sub
    Private Sub tsbModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbModificar.Click
        ismod = True
        Call lfHabilitarControles(True)
    End Sub

    ''' <summary>
    ''' Loads the entered row into the editor. Tag keeps the name exactly as stored, because
    ''' tsbEliminar_Click checks references by that value and not by the edited text.
    ''' </summary>
    Private Sub lfCargarItemDesdeGrid(ByVal pintRowIndex As Integer)

        ' Any exception is swallowed, such as a lookup of a column that is not bound yet. The
        ' previous name and idselec then stay in place.
        Try
            txtNombre.Text = Grid.Rows(pintRowIndex).Cells("nombre_marca_ref").Value
            txtNombre.Tag = txtNombre.Text
            idselec = Grid.Rows(pintRowIndex).Cells("idmarcas_ref").Value
        Catch ex As Exception


        End Try


    End Sub

    Private Sub Grid_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.RowEnter
        Call lfCargarItemDesdeGrid(e.RowIndex)
    End Sub

    ''' <summary>
    ''' Runs any SELECT text, fills table "tabla1" and binds the first table to the grid. If Fill
    ''' fails, the message is shown and the grid keeps its earlier source.
    ''' </summary>
    Public Sub Consultar(ByVal consulta As String)
        Dim dba As New AccesoBD
        Dim cn As String = ""
        Dim strselect As String = ""

        strselect = consulta
        cn = dba.Cadena()
        Dim da As New System.Data.SqlClient.SqlDataAdapter(strselect, cn)
        Dim dt As New System.Data.DataSet


        Try
            da.Fill(dt, "tabla1")
            da.Dispose()
            Grid.DataSource = dt.Tables(0)

        Catch ex As Exception
            da.Dispose()
            MessageBox.Show(ex.Message)
        End Try

        Try
            Grid.Columns("idmarcas_ref").Visible = False
            ' Subtracts one from the row count so the grid's trailing new-row line is not counted.
            ' For example, 5 records plus that line give 6 rows and "Total: 5". If the id column
            ' is absent, the Try skips this label update.
            lblTot.Text = "Total: " & Val(Grid.Rows.Count - 1).ToString
        Catch ex As Exception
        End Try

    End Sub

    Private Sub frmMarcasRef_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' The "as" alias keeps the column name that lfCargarItemDesdeGrid looks up.
            Consultar("Select idmarcas_ref, nombre_marca_ref as nombre_marca_ref from tblMarcas_Ref")
        Catch ex As Exception

            MessageBox.Show(ex.Message.ToString())
        End Try

        txtNombre.Enabled = False

        Try
            Call lfHabilitarControles(False)

        Catch ex As Exception

        End Try


    End Sub


    Private Sub tsbGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbGuardar.Click
        ' Only new items ask for confirmation. A modification goes straight to validation.
        If ismod Then

        ElseIf MessageBox.Show("Está seguro de agregar el elemento?", "TortebexTrack", MessageBoxButtons.YesNo) <> Windows.Forms.DialogResult.Yes Then
            Exit Sub
        End If

        Dim resultado As String


        ' A blank or all-space name saves nothing and shows no message. Control still falls
        ' through to the reload at the end.
        If txtNombre.Text.Trim.Length > 0 Then


            Dim strsql2 As String = ""
            If ismod = True Then
                ' Names are stored trimmed and upper-cased, with single quotes doubled. For an
                ' update, an unchanged name counts as an existing row and is rejected.
                If Val(lfGetDato("SELECT count(nombre_marca_ref) as conteo FROM tblMarcas_Ref WHERE nombre_marca_ref = '" & txtNombre.Text.Trim.ToUpper.Replace("'", "''") & "'", "conteo")) > 0 Then
                    MessageBox.Show("Este dato existe en la tabla", "TortebexTrack")
                    Exit Sub
                End If
                strsql2 = ""
                strsql2 &= " UPDATE tblMarcas_Ref SET nombre_marca_ref = '" & txtNombre.Text.Trim.ToUpper.Replace("'", "''") & "' "
                strsql2 &= " WHERE idmarcas_ref = " & idselec
            Else
                If Val(lfGetDato("SELECT count(nombre_marca_ref) as conteo FROM tblMarcas_Ref WHERE nombre_marca_ref = '" & txtNombre.Text.Trim.ToUpper.Replace("'", "''") & "'", "conteo")) > 0 Then
                    MessageBox.Show("Este dato existe en la tabla", "TortebexTrack")
                    Exit Sub
                End If
                ' The IF NOT EXISTS wrapper repeats the duplicate test on the server, so a name
                ' added between the count and the insert is skipped.
                strsql2 &= "IF (NOT EXISTS(SELECT * FROM tblMarcas_Ref WHERE nombre_marca_ref = '" & txtNombre.Text.Trim.ToUpper.Replace("'", "''") & "')) "
                strsql2 &= "  BEGIN"
                strsql2 &= " INSERT INTO tblMarcas_Ref(nombre_marca_ref) "
                strsql2 &= " VALUES('" & txtNombre.Text.Trim.ToString.ToUpper.Replace("'", "''") & "') "
                strsql2 &= "END"
            End If
            ' Cleared before execution, so even a failed save leaves the form in insert mode.
            ismod = False
            Try
                resultado = pfExecQuery(strsql2, Nothing)


                ' The result is read as text. When it contains the character "0" anywhere, the
                ' operation is reported as not done.
                If resultado.Contains("0") Then
                    MessageBox.Show("Datos no insertados")
                Else
                    MessageBox.Show("Datos insertados correctamente!")

                End If
            Catch ex As Exception

                MessageBox.Show("Error al insertar")

            End Try
            Try
                Consultar("Select idmarcas_ref, nombre_marca_ref as nombre_marca_ref from tblMarcas_Ref")
            Catch ex As Exception

                MessageBox.Show(ex.Message.ToString())

            End Try
            Call lfHabilitarControles(False)
        End If



        ' frmrelaciones.carga() runs after every confirmed save attempt, including one skipped for
        ' a blank or duplicate name. The wait cursor covers that call.
        Me.Cursor = Cursors.WaitCursor
        frmrelaciones.carga()
        Me.Cursor = Cursors.Default
    End Sub


    Private Sub Grid_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.CellContentClick

    End Sub

    Private Sub tsbSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub

    Private Sub tsbEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbEliminar.Click
        ' The deletion targets idselec, the last row entered in the grid.
        If MessageBox.Show("Está seguro de eliminar?, la información relacionada al dato se eliminará", "TortebexTrack", MessageBoxButtons.YesNo) <> Windows.Forms.DialogResult.Yes Then
            Exit Sub
        End If

        Dim resultado As String
        'Base de datos

        If Val(lfGetDato("Select count(marca) as conteo from tblRelacion where marca = '" & Convert.ToString(txtNombre.Tag).Trim.Replace("'", "''") & "'", "conteo")) > 0 Then

            MessageBox.Show("Esta Dato lo contiene algún elemento de la tabla de relacion", "TortebexTrack")
            Exit Sub

        End If

        Dim strsql2 As String = ""
        ' The id is quoted as a string literal here, unlike in the UPDATE, which leaves it
        ' unquoted.
        strsql2 = "DELETE FROM tblMarcas_Ref where idmarcas_ref = '" & idselec & "'"

        Try
            resultado = pfExecQuery(strsql2, Nothing)


            If resultado.Contains("0") Then
                MessageBox.Show("Operación no realizada")
            Else
                MessageBox.Show("Dato eliminado correctamente!")

            End If
        Catch ex As Exception

            MessageBox.Show("Error al eliminar")
        End Try
        ' The grid is re-queried so the deleted row disappears. Toolbar mode is not changed here.
        Try
            Consultar("Select idmarcas_ref, nombre_marca_ref as nombre_marca_ref from tblMarcas_Ref")
        Catch ex As Exception

            MessageBox.Show(ex.Message.ToString())

        End Try

    End Sub

    Private Sub cmdBusquedaNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBusquedaNext.Click

        Try
            ' Substring match on the upper-cased text. Empty text produces '%%', which lists every
            ' row.
            Consultar("Select idmarcas_ref, nombre_marca_ref as nombre_marca_ref from tblMarcas_Ref where nombre_marca_ref like '%" & txtbus.Text.Trim.ToUpper().Replace("'", "''") & "%'")
        Catch ex As Exception

            MessageBox.Show(ex.Message.ToString())

        End Try

    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        ' The left join keeps only brands with no matching tblRelacion.marca, meaning names that
        ' nothing references and that tsbEliminar_Click's reference check would not block.
        Try
            Dim stmsql As String = ""
            stmsql &= " Select idmarcas_ref , nombre_marca_ref  "
            stmsql &= " From [tblMarcas_Ref]  T1"
            stmsql &= " Left Outer Join"
            stmsql &= " tblRelacion T2"
            stmsql &= " ON   T1.nombre_marca_ref  = T2.marca "
            stmsql &= " where T2.marca Is null"
            Consultar(stmsql)
        Catch ex As Exception

            MessageBox.Show(ex.Message.ToString())

        End Try

    End Sub

    ''' <summary>
    ''' Resets the view to the full list and browse mode, repeating what the form does on load.
    ''' </summary>
    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        Try
            Consultar("Select idmarcas_ref, nombre_marca_ref as nombre_marca_ref from tblMarcas_Ref")
        Catch ex As Exception

            MessageBox.Show(ex.Message.ToString())
        End Try

        txtNombre.Enabled = False

        Try
            Call lfHabilitarControles(False)

        Catch ex As Exception

        End Try

    End Sub

    Private Sub txtbus_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtbus.KeyPress
        ' Chr(13) is the Enter key, which runs the same search as cmdBusquedaNext.
        If e.KeyChar = Chr(13) Then
            Try
                Consultar("Select idmarcas_ref, nombre_marca_ref as nombre_marca_ref from tblMarcas_Ref where nombre_marca_ref like '%" & txtbus.Text.Trim.ToUpper().Replace("'", "''") & "%'")
            Catch ex As Exception

                MessageBox.Show(ex.Message.ToString())

            End Try
        End If
    End Sub
End Class
