''' <summary>
''' Maintains reference models, each a name linked to a brand, in the table tblmodelos_Ref, using a
''' data grid, a name text box and a brand list. Consultar fills the grid with SQL, and selecting a
''' row copies its name and id into txtNombre and the shared field idselec. New or Modify sets the
''' ismod flag and unlocks editing. Save then checks for a duplicate name and builds an INSERT or
''' UPDATE, and Delete checks tblRelacion first. After each change the grid is reloaded so that
''' idselec and the total label follow the new data.
''' </summary>
Public Class frmModelosRef
    ''' <summary>
    ''' Set to True by Modify and cleared by Cancel and Save; Save uses it to choose UPDATE over
    ''' INSERT and to skip the confirmation prompt.
    ''' </summary>
    Private ismod As Boolean = False
    ''' <summary>
    ''' Id of the grid row last entered, kept as text and pasted straight into the UPDATE and DELETE
    ''' statements, so a row must be selected before either runs.
    ''' </summary>
    Private idselec As String = ""
    Private Sub tsbNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbNuevo.Click
        Me.lfHabilitarControles(True)
        Me.txtNombre.Text = ""


    End Sub

    ''' <summary>
    ''' Switches the form between browsing (False) and editing (True): the editing buttons and the
    ''' name box mirror the browse buttons and the grid, so only one set is usable at a time. Only
    ''' on leaving edit mode does it call lfVerificarPermisos with ecpAreas.
    ''' </summary>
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
            lfVerificarPermisos(pEnumCatPermisos.ecpAreas)
        End If
    End Sub

    Private Sub tsbCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbCancelar.Click
        ismod = False
        lfHabilitarControles(False)
    End Sub

    Private Sub tsbModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbModificar.Click
        ismod = True
        lfHabilitarControles(True)
    End Sub
    ''' <summary>
    ''' Keeps the loaded name in the Tag so that Delete checks relations against the stored name
    ''' rather than any unsaved edit. Any error, such as a missing column or an invalid row index,
    ''' is swallowed, which leaves the earlier values in place.
    ''' </summary>
    Private Sub lfCargarItemDesdeGrid(ByVal pintRowIndex As Integer)
        Try
            Me.txtNombre.Text = Me.Grid.Rows(pintRowIndex).Cells("nombre_modelo_ref").Value
            Me.txtNombre.Tag = Me.txtNombre.Text
            idselec = Me.Grid.Rows(pintRowIndex).Cells("idmodelos_ref").Value


        Catch ex As Exception

        End Try
    End Sub

    Private Sub Grid_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.RowEnter
        Me.lfCargarItemDesdeGrid(e.RowIndex)

    End Sub
    ''' <summary>
    ''' Runs any SELECT through a SqlDataAdapter built on the connection string from AccesoBD, then
    ''' binds the first table of the filled DataSet to the grid. A failed fill shows the error and
    ''' leaves the old binding.
    ''' </summary>
    Sub Consultar(ByVal consulta As String)

        Dim mobjAccesoBD As AccesoBD = New AccesoBD

        Dim mstrConnectionString As String = ""
        Dim mstrSQL As String = ""

        mstrSQL = consulta

        mstrConnectionString = mobjAccesoBD.Cadena
        Dim mdad_Datos As SqlClient.SqlDataAdapter = _
            New SqlClient.SqlDataAdapter(mstrSQL, mstrConnectionString)
        Dim mds_Datos As New DataSet()
        Try
            mdad_Datos.Fill(mds_Datos, "tabla1")
            mdad_Datos.Dispose()

            Me.Grid.DataSource = mds_Datos.Tables(0)

        Catch ex As Exception
            mdad_Datos.Dispose()
            MessageBox.Show(ex.Message)

        End Try

        Try

            ' The id column stays bound so that lfCargarCatalogoID and idselec can read it, but it
            ' is hidden. The count subtracts one for the grid's extra row: 6 grid rows show
            ' "Total: 5". Errors here, such as a missing id column, are ignored.
            Me.Grid.Columns("idmodelos_ref").Visible = False

            Me.lblTot.Text = "Total: " & Val(Me.Grid.Rows.Count - 1).ToString

        Catch ex As Exception

        End Try

    End Sub

    Private Sub frmModelosRef_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            Me.Consultar("Select idmodelos_ref, nombre_modelo_ref as nombre_modelo_ref from tblmodelos_Ref inner join tblmarcas_ref on idmarcas_ref = idmarca_ref")
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        End Try

        Me.txtNombre.Enabled = False
        Try
            Call Me.lfHabilitarControles(False)
        Catch ex As Exception

        End Try


        Try
            ' Fills the brand list from tblMarcas_Ref with idmarcas_ref as the value column. Save
            ' reads its SelectedValue as the brand id.
            lfCargarCatalogoID(Me.txtmarca, "idmarcas_ref", "nombre_marca_ref", "tblMarcas_Ref")
        Catch ex As Exception

        End Try


    End Sub

    Private Sub tsbGuardar_Click(sender As Object, e As EventArgs) Handles tsbGuardar.Click

        ' An edit jumps past the confirmation straight to the label inst, so only a new item asks
        ' "add?".
        If ismod = True Then
            GoTo inst


        End If

        If MessageBox.Show("Está seguro de agregar el elemento?", "TortebexTrack", MessageBoxButtons.YesNo) = _
            Windows.Forms.DialogResult.Yes Then
inst:
            ' With an empty name nothing is saved, but the relations form is still reloaded below.
            If Me.txtNombre.Text.Length > 0 Then


                Dim sqlstring As String = ""




                If ismod = True Then

                    ' The name is trimmed, uppercased and has its quotes doubled, the same way it
                    ' is stored, so " o'neil" is compared as 'O''NEIL'. Excluding the row's own id
                    ' lets a model be saved under its unchanged name.
                    Dim conteo As Double = Val(lfGetDato("SELECT count(nombre_modelo_ref) as conteo FROM tblmodelos_Ref WHERE nombre_modelo_ref = '" & txtNombre.Text.Trim.ToUpper.Replace("'", "''") & "' AND idmodelos_ref <> " & idselec, "conteo"))

                    If conteo > 0 Then
                        MessageBox.Show("Este dato existe en la tabla", "TortebexTrack")

                        Exit Sub

                    End If
                    sqlstring = ""
                    sqlstring &= " UPDATE tblmodelos_Ref SET nombre_modelo_ref = '" & Me.txtNombre.Text.Trim.ToUpper.Replace("'", "''") & "', idmarca_ref=  " & txtmarca.SelectedValue.ToString
                    sqlstring &= " WHERE idmodelos_ref = " & idselec

                Else


                    Dim conteo As Double = Val(lfGetDato("SELECT count(nombre_modelo_ref) as conteo FROM tblmodelos_Ref WHERE nombre_modelo_ref = '" & txtNombre.Text.Trim.ToUpper.Replace("'", "''") & "'", "conteo"))

                    If conteo > 0 Then
                        MessageBox.Show("Este dato existe en la tabla", "TortebexTrack")

                        Exit Sub

                    End If



                    ' The NOT EXISTS guard repeats the duplicate check inside the same SQL batch,
                    ' so the row is inserted only if no matching name exists when the batch runs.
                    sqlstring &= "IF (NOT EXISTS(SELECT * FROM tblmodelos_Ref WHERE nombre_modelo_ref = '" & txtNombre.Text.Trim.ToUpper.Replace("'", "''") & "')) "
                    sqlstring &= "  BEGIN"
                    sqlstring &= " INSERT INTO tblmodelos_Ref(nombre_modelo_ref,idmarca_ref) "
                    sqlstring &= " VALUES('" & Me.txtNombre.Text.Trim.ToString.ToUpper.Replace("'", "''") & "'," & Me.txtmarca.SelectedValue.ToString & ") "
                    sqlstring &= "END"
                End If
                ' The flag is reset before the statement runs, so a failed update still leaves the
                ' form in add mode.
                ismod = False
                Try
                    sqlstring = pfExecQuery(sqlstring, Nothing)
                    ' Any result text from pfExecQuery that contains the character 0 is reported
                    ' as not saved.
                    If sqlstring.Contains("0") Then
                        MessageBox.Show("Datos no insertados")
                    Else
                        MessageBox.Show("Datos insertados correctamente!")
                    End If
                Catch ex As Exception
                    MessageBox.Show("Error al insertar")
                End Try


                Try
                    Me.Consultar("Select idmodelos_ref, nombre_modelo_ref as nombre_modelo_ref from tblmodelos_Ref inner join tblmarcas_ref on idmarcas_ref = idmarca_ref")
                Catch ex As Exception
                    MessageBox.Show(ex.Message.ToString)
                End Try
                lfHabilitarControles(False)


            End If



            Cursor = Cursors.WaitCursor
            ' Reloads the relations form, which may list these models, with a wait cursor shown
            ' during the load.
            frmrelaciones.carga()
            Cursor = Cursors.Default
        End If
    End Sub

    Private Sub Grid_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles Grid.CellContentClick

    End Sub

    Private Sub tsbSalir_Click(sender As Object, e As EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub

    Private Sub tsbEliminar_Click(sender As Object, e As EventArgs) Handles tsbEliminar.Click
        If MessageBox.Show("Está seguro de eliminar?, la información relacionada al dato se eliminará", "TortebexTrack", MessageBoxButtons.YesNo) = _
Windows.Forms.DialogResult.Yes Then
            Dim sqlstring As String = ""

            ' A model whose stored name appears in tblRelacion.modelo cannot be deleted. The check
            ' uses the Tag, that is the name as loaded from the grid.
            Dim conteo As Double = Val(lfGetDato("Select count(modelo) as conteo from tblRelacion where modelo = '" & Convert.ToString(txtNombre.Tag).Trim.Replace("'", "''") & "'", "conteo"))

            If conteo > 0 Then
                MessageBox.Show("Esta Dato lo contiene algún elemento de la tabla de relación", "TortebexTrack")

                Exit Sub

            End If

            ' The id is quoted here as a string literal and left to the server to convert.
            sqlstring = "DELETE FROM tblmodelos_Ref where idmodelos_ref = '" & idselec & "'"

            Try
                sqlstring = pfExecQuery(sqlstring, Nothing)
                If sqlstring.Contains("0") Then
                    MessageBox.Show("Operación no realizada")
                Else
                    MessageBox.Show("Dato eliminado correctamente!")
                End If
            Catch ex As Exception
                MessageBox.Show("Error al eliminar")
            End Try


            Try
                Me.Consultar("Select idmodelos_ref, nombre_modelo_ref as nombre_modelo_ref from tblmodelos_Ref inner join tblmarcas_ref on idmarcas_ref = idmarca_ref")
            Catch ex As Exception
                MessageBox.Show(ex.Message.ToString)
            End Try

        End If
    End Sub



    Private Sub txtbus_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtbus.KeyPress
        ' Chr(13) is the Enter key, so pressing Enter runs the same partial-name search as the
        ' search button.
        If e.KeyChar = Chr(13) Then
            Try
                Me.Consultar("Select idmodelos_ref, nombre_modelo_ref as nombre_modelo_ref from tblmodelos_Ref inner join tblmarcas_ref on idmarcas_ref = idmarca_ref where nombre_modelo_ref like '%" & txtbus.Text.Trim.ToUpper.Replace("'", "''") & "%'")
            Catch ex As Exception
                MessageBox.Show(ex.Message.ToString)
            End Try
        End If
    End Sub

    Private Sub cmdBusquedaNext_Click(sender As Object, e As EventArgs) Handles cmdBusquedaNext.Click
        Try
            Me.Consultar("Select idmodelos_ref, nombre_modelo_ref as nombre_modelo_ref from tblmodelos_Ref inner join tblmarcas_ref on idmarcas_ref = idmarca_ref where nombre_modelo_ref like '%" & txtbus.Text.Trim.ToUpper.Replace("'", "''") & "%'")
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' The left outer join keeps each model and leaves T2 null where no relation row has the same
    ''' name, so the result lists models that no relation uses. Unlike the other queries, it does
    ''' not join on brand.
    ''' </summary>
    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        Try
            Dim cadena As String = ""
            cadena &= " Select idmodelos_ref , nombre_modelo_ref  "
            cadena &= " From [tblmodelos_Ref]  T1"
            cadena &= " Left Outer Join"
            cadena &= " tblRelacion T2"
            cadena &= " ON   T1.nombre_modelo_ref  = T2.modelo "
            cadena &= " where T2.modelo Is null"

            Consultar(cadena)
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)

        End Try
    End Sub

    ''' <summary>
    ''' Repeats the form's load steps: the full list, browse mode and a fresh brand list. This
    ''' clears any search or filter.
    ''' </summary>
    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        Try
            Me.Consultar("Select idmodelos_ref, nombre_modelo_ref as nombre_modelo_ref from tblmodelos_Ref inner join tblmarcas_ref on idmarcas_ref = idmarca_ref")
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        End Try

        Me.txtNombre.Enabled = False
        Try
            Call Me.lfHabilitarControles(False)
        Catch ex As Exception

        End Try


        Try
            lfCargarCatalogoID(Me.txtmarca, "idmarcas_ref", "nombre_marca_ref", "tblMarcas_Ref")
        Catch ex As Exception

        End Try
    End Sub
End Class
