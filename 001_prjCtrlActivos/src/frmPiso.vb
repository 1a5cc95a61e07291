''' <summary>
''' Maintains the floor records (tblPiso) of the buildings in the business unit whose id is read
''' with GetSetting, showing them in a grid with their building and location names. Load and every
''' save, delete or search rebuild a query and pass it to Consultar, which rebinds the grid.
''' Entering a grid row copies it into the edit boxes and into idselec. Nuevo or Modificar switch
''' the form into edit mode, and ismod tells Guardar whether to build an INSERT or an UPDATE batch.
''' Eliminar refuses to delete a floor that assets in tblBien still reference.
''' </summary>
Public Class frmPiso
    ''' <summary>
    ''' Picks the UPDATE branch in tsbGuardar_Click. Only Modificar sets it to True; Cancelar and
    ''' any save that passes validation set it back to False.
    ''' </summary>
    Dim ismod As Boolean = False
    ''' <summary>
    ''' idPiso of the row most recently entered in the grid. UPDATE and DELETE use it, so it stays
    ''' empty until a row has been entered.
    ''' </summary>
    Dim idselec As String = ""

    Private Sub frmPiso_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Starts in browse mode, which also applies the user's permissions to the toolbar.
        lfHabilitarControles(False)
        WindowState = FormWindowState.Maximized
        Dim strSql As String = ""

        strSql = strSql & " Select idPiso"
        strSql = strSql & ",NombrePiso as NombrePiso"
        strSql = strSql & ",NombreEdificio as NombreEdificio"
        strSql = strSql & ",NombreUbicacion as NombreUbicacion"
        strSql = strSql & " from tblPiso"
        strSql = strSql & " INNER JOIN tblEdificio"
        strSql = strSql & " on tblPiso.idEdificio = tblEdificio.idEdificio"
        strSql = strSql & " INNER JOIN tblUbicacion"
        strSql = strSql & " on tblEdificio.idUbicacion = tblUbicacion.idUbicacion"
        ' The business unit id is appended as raw text from the stored setting. Every listing
        ' query in this form repeats the same joins and filter.
        strSql = strSql & " INNER JOIN tblUnidadNegocio on idUN = idUnidadNegocio where tblUnidadNegocio.idunidadnegocio = " & GetSetting("ControldeActivos", "General", "idUnidadNegocio")

        Try
            Consultar(strSql)
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        End Try
        ' Buildings of the same business unit fill both combos. txtEdificio feeds the building
        ' filter in Button1_Click, and txtSociedad supplies the floor's idEdificio in Guardar.
        strSql = ""
        strSql = strSql & " Select idEdificio"
        strSql = strSql & ",NombreEdificio as NombreEdificio"
        strSql = strSql & ",NombreUbicacion as NombreUbicacion"
        strSql = strSql & " from tblEdificio"
        strSql = strSql & " INNER JOIN tblUbicacion"
        strSql = strSql & " on tblEdificio.idUbicacion = tblUbicacion.idUbicacion"
        strSql = strSql & " INNER JOIN tblUnidadNegocio on idUN = idUnidadNegocio where tblUnidadNegocio.idunidadnegocio = " & GetSetting("ControldeActivos", "General", "idUnidadNegocio")
        lfCargarCatalogoID2(Me.txtEdificio, "idEdificio", "NombreEdificio", strSql)
        lfCargarCatalogoID2(Me.txtSociedad, "idEdificio", "NombreEdificio", strSql)

        txtNombre.Enabled = False
        txtSociedad.Enabled = False


    End Sub

    Private Sub tsbNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbNuevo.Click
        lfHabilitarControles(True)
        ' Nuevo can rely on ismod already being False, because edit mode is only left through
        ' Cancelar or a validated Guardar, and both reset it. idselec is not cleared here, but
        ' INSERT does not use it.
        txtNombre.Text = ""
        txtSociedad.Text = ""
    End Sub

    ''' <summary>
    ''' Switches between browse mode (grid and toolbar active) and edit mode (boxes active, Guardar
    ''' and Cancelar shown). The grid is disabled while editing so that RowEnter cannot overwrite
    ''' the boxes or idselec in the middle of an edit.
    ''' </summary>
    Private Sub lfHabilitarControles(ByVal pbolEnabled As Boolean)
        tsbNuevo.Enabled = Not pbolEnabled
        tsbModificar.Enabled = Not pbolEnabled
        tsbEliminar.Enabled = Not pbolEnabled
        tsbGuardar.Visible = pbolEnabled
        tsbCancelar.Visible = pbolEnabled
        txtNombre.Enabled = pbolEnabled
        txtSociedad.Enabled = pbolEnabled
        txtNombre.ReadOnly = Not pbolEnabled
        Grid.Enabled = Not pbolEnabled
        ' Permissions are re-applied only on return to browse mode, and they may disable toolbar
        ' buttons that the line above enabled.
        If pbolEnabled = False Then
            lfVerificarPermisos(pEnumCatPermisos.epcPiso)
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
    ''' Tag keeps the value as loaded from the row. Any error while reading the cells, such as a
    ''' missing column or a value that cannot be converted, is swallowed. Fields assigned before the
    ''' error keep their new values.
    ''' </summary>
    Private Sub lfCargarItemDesdeGrid(ByVal pintRowIndex As Integer)
        Try
            txtNombre.Text = Grid.Rows(pintRowIndex).Cells("NombrePiso").Value
            txtNombre.Tag = txtNombre.Text
            txtSociedad.Text = Grid.Rows(pintRowIndex).Cells("NombreEdificio").Value
            txtSociedad.Tag = txtSociedad.Text
            idselec = Grid.Rows(pintRowIndex).Cells("idPiso").Value

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Fires on every row change, including the first row entered after Consultar binds new data.
    ''' This keeps idselec in step with the visible selection.
    ''' </summary>
    Private Sub Grid_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.RowEnter
        lfCargarItemDesdeGrid(e.RowIndex)
    End Sub

    ''' <summary>
    ''' Fills a DataSet from the connection string of AccesoBD and binds its first table to the
    ''' grid. If the fill fails, the message is shown and the grid keeps its previous data. Errors
    ''' while hiding the key column or counting rows are ignored.
    ''' </summary>
    Public Sub Consultar(ByVal consulta As String)
        Dim cadbase As New AccesoBD
        Dim strconex As String = ""
        strconex = cadbase.Cadena
        Dim Adaptador As New SqlClient.SqlDataAdapter(consulta, strconex)
        Dim Ds As New DataSet
        Try
            Adaptador.Fill(Ds, "tabla1")
            Adaptador.Dispose()
            Grid.DataSource = Ds.Tables(0)

        Catch ex As Exception
            Adaptador.Dispose()
            MessageBox.Show(ex.Message)
        End Try
        Try
            Me.Grid.Columns("idPiso").Visible = 0
            ' Subtracts one for the trailing new-row placeholder. For example, 5 data rows plus
            ' the placeholder give 6 rows and show "Total: 5".
            Me.lblTot.Text = "Total: " & (Val(Grid.Rows.Count - 1)).ToString

        Catch ex As Exception

        End Try

    End Sub

    Private Sub tsbGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbGuardar.Click
        ' Needs a non-blank name and a selected building. Otherwise nothing happens, no message is
        ' shown, and the form stays in edit mode.
        If txtNombre.Text.Trim.Length > 0 AndAlso txtSociedad.SelectedValue IsNot Nothing Then
            Dim strSql As String = ""

            If ismod = True Then
                ' Names are stored trimmed and in upper case, with single quotes doubled. Val
                ' turns the building value into a number, and a value that is not numeric becomes
                ' 0. If no floor in the target building has this name, both name and building are
                ' updated. Otherwise only idEdificio is set: editing a floor to "PB" in building 3
                ' when "PB" already exists there just sets idEdificio = 3 and keeps the old name.
                strSql = strSql & "IF (NOT EXISTS(SELECT * FROM tblPiso WHERE NombrePiso = '" & txtNombre.Text.Trim.ToUpper.Replace("'", "''") & "' and idEdificio = " & Val(txtSociedad.SelectedValue.ToString) & " )) "

                strSql = strSql & "  BEGIN"
                strSql = strSql & " UPDATE tblPiso SET NombrePiso = '" & txtNombre.Text.Trim.ToUpper.Replace("'", "''") & "', idEdificio = " & Val(txtSociedad.SelectedValue.ToString) & " "
                strSql = strSql & " WHERE idPiso = " & idselec & ""
                strSql = strSql & " END"
                strSql = strSql & " ELSE "
                strSql = strSql & " BEGIN"
                strSql = strSql & " UPDATE tblPiso SET idEdificio = " & Val(txtSociedad.SelectedValue.ToString) & " "
                strSql = strSql & " WHERE idPiso = " & idselec & ""
                strSql = strSql & " END"
            Else
                ' The INSERT runs only if the target building has no floor with the same
                ' upper-cased name, so a duplicate is silently skipped inside the batch.
                strSql = strSql & "IF (NOT EXISTS(SELECT * FROM tblPiso WHERE NombrePiso = '" & txtNombre.Text.Trim.ToUpper.Replace("'", "''") & "' and idEdificio = " & Val(txtSociedad.SelectedValue.ToString) & ")) "
                strSql = strSql & "  BEGIN"
                strSql = strSql & " INSERT INTO tblPiso(NombrePiso, idEdificio) "
                strSql = strSql & " VALUES('" & txtNombre.Text.Trim.ToString.ToUpper.Replace("'", "''") & "', " & Val(txtSociedad.SelectedValue.ToString) & ") "
                strSql = strSql & "END"
            End If
            ' Reset before running the batch, so the next save is an insert unless Modificar is
            ' pressed again.
            ismod = False
            Try
                strSql = pfExecQuery(strSql, Nothing)
                ' The string returned by pfExecQuery counts as failure whenever it contains the
                ' character "0".
                If strSql.Contains("0") Then
                    MessageBox.Show("Datos no insertados")
                Else
                    MessageBox.Show("Datos insertados correctamente!")
                End If
            Catch ex As Exception
                MessageBox.Show("Error al insertar")
            End Try
            ' Reloads the full, unfiltered list after any save attempt, then returns to browse
            ' mode.
            Dim strSql2 As String = ""
            strSql2 = strSql2 & " Select idPiso"
            strSql2 = strSql2 & ",NombrePiso as NombrePiso"
            strSql2 = strSql2 & ",NombreEdificio as NombreEdificio"
            strSql2 = strSql2 & ",NombreUbicacion as NombreUbicacion"
            strSql2 = strSql2 & " from tblPiso"
            strSql2 = strSql2 & " INNER JOIN tblEdificio"
            strSql2 = strSql2 & " on tblPiso.idEdificio = tblEdificio.idEdificio"
            strSql2 = strSql2 & " INNER JOIN tblUbicacion"
            strSql2 = strSql2 & " on tblEdificio.idUbicacion = tblUbicacion.idUbicacion"
            strSql2 = strSql2 & " INNER JOIN tblUnidadNegocio on idUN = idUnidadNegocio where tblUnidadNegocio.idunidadnegocio = " & GetSetting("ControldeActivos", "General", "idUnidadNegocio")
            Try
                Consultar(strSql2)
            Catch ex As Exception
                MessageBox.Show(ex.Message.ToString)
            End Try
            lfHabilitarControles(False)
        End If
    End Sub

    Private Sub Grid_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.CellContentClick

    End Sub

    Private Sub tsbSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Filters by a substring of the floor name. The search text is upper-cased to match the
    ''' upper-cased stored names, and its quotes are doubled.
    ''' </summary>
    Private Sub cmdBusquedaNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBusquedaNext.Click
        Try
            Dim strSql As String = ""
            strSql = strSql & " Select idPiso"
            strSql = strSql & ",NombrePiso as NombrePiso"
            strSql = strSql & ",NombreEdificio as NombreEdificio"
            strSql = strSql & ",NombreUbicacion as NombreUbicacion"
            strSql = strSql & " from tblPiso"
            strSql = strSql & " INNER JOIN tblEdificio"
            strSql = strSql & " on tblPiso.idEdificio = tblEdificio.idEdificio"
            strSql = strSql & " INNER JOIN tblUbicacion"
            strSql = strSql & " on tblEdificio.idUbicacion = tblUbicacion.idUbicacion "
            strSql = strSql & " INNER JOIN tblUnidadNegocio on idUN = idUnidadNegocio where tblUnidadNegocio.idunidadnegocio = " & GetSetting("ControldeActivos", "General", "idUnidadNegocio") & " and NombrePiso like '%" & txtbus.Text.Trim.ToUpper.Replace("'", "''") & "%' "
            Consultar(strSql)
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Adds a building filter on top of the name search. With no building selected, SelectedValue
    ''' is Nothing, so the exception is caught and its message shown.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            Dim strSql As String = ""
            strSql = strSql & " Select idPiso"
            strSql = strSql & ",NombrePiso as NombrePiso"
            strSql = strSql & ",NombreEdificio as NombreEdificio"
            strSql = strSql & ",NombreUbicacion as NombreUbicacion"
            strSql = strSql & " from tblPiso"
            strSql = strSql & " INNER JOIN tblEdificio"
            strSql = strSql & " on tblPiso.idEdificio = tblEdificio.idEdificio"
            strSql = strSql & " INNER JOIN tblUbicacion"
            strSql = strSql & " on tblEdificio.idUbicacion = tblUbicacion.idUbicacion "
            strSql = strSql & " INNER JOIN tblUnidadNegocio on idUN = idUnidadNegocio where tblUnidadNegocio.idunidadnegocio = " & GetSetting("ControldeActivos", "General", "idUnidadNegocio") & " and NombrePiso like '%" & txtbus.Text.Trim.ToUpper.Replace("'", "''") & "%' and tblEdificio.idEdificio = " & txtEdificio.SelectedValue.ToString.Trim


            Consultar(strSql)
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        End Try
    End Sub

    Private Sub tsbEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbEliminar.Click
        Dim strSql As String = ""
        ' Here idPiso is compared as a quoted string, unlike the numeric comparison in UPDATE.
        strSql = "DELETE FROM tblPiso where idPiso = '" & idselec & "'"

        ' Val turns the count of tblBien rows that point to this floor into a number. Any count
        ' above zero blocks the delete and leaves the grid as it is.
        If Val(lfGetDato("Select count(bieF_Piso) as conteo from tblBien where bieF_Piso = '" & idselec & "'", "conteo")) > 0 Then
            MessageBox.Show("Esta Dato lo contiene algún elemento de la tabla de Bienes", "TortebexTrack")
            Return
        End If
        Try
            strSql = pfExecQuery(strSql, Nothing)
            If strSql.Contains("0") Then
                MessageBox.Show("Operación no realizada")
            Else
                MessageBox.Show("Dato eliminado correctamente!")
            End If
        Catch ex As Exception
            MessageBox.Show("Error al eliminar")
        End Try
        ' The grid is reloaded whether or not the delete succeeded.
        Dim strSql2 As String = ""

        strSql2 = strSql2 & " Select idPiso"
        strSql2 = strSql2 & ",NombrePiso as NombrePiso"
        strSql2 = strSql2 & ",NombreEdificio as NombreEdificio"
        strSql2 = strSql2 & ",NombreUbicacion as NombreUbicacion"
        strSql2 = strSql2 & " from tblPiso"
        strSql2 = strSql2 & " INNER JOIN tblEdificio"
        strSql2 = strSql2 & " on tblPiso.idEdificio = tblEdificio.idEdificio"
        strSql2 = strSql2 & " INNER JOIN tblUbicacion"
        strSql2 = strSql2 & " on tblEdificio.idUbicacion = tblUbicacion.idUbicacion"
        strSql2 = strSql2 & " INNER JOIN tblUnidadNegocio on idUN = idUnidadNegocio where tblUnidadNegocio.idunidadnegocio = " & GetSetting("ControldeActivos", "General", "idUnidadNegocio")
        Try
            Consultar(strSql2)
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        End Try
    End Sub

    Private Sub tsbExportarListado_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbExportarListado.Click
        Me.Cursor = Cursors.WaitCursor
        ' The export always goes to this fixed path, and any existing copy is deleted first. A
        ' failed delete, for example while the file is open, aborts the export and restores the
        ' cursor.
        Dim strDocNombre As String = "C:\ControlActivos\CONSULTA.xls"
        Try
            If IO.File.Exists(strDocNombre) Then
                IO.File.Delete(strDocNombre)
            End If
        Catch ex As Exception
            MessageBox.Show("Cierre el documento CONSULTA antes de volver a generar", "TortebexTrack")
            Me.Cursor = Cursors.Arrow
            Return
        End Try
        ' Exports only if the grid has at least one real row. A grid whose single row is the
        ' new-row placeholder is skipped. The export routine is taken from the default instance of
        ' frmAreas.
        If Grid.RowCount > 0 AndAlso Not (Grid.RowCount = 1 AndAlso Grid.Rows(0).IsNewRow) Then
            My.Forms.frmAreas.ExportToExcel(Grid, strDocNombre)
        End If
        Try
            ' Opening is tried even when nothing was exported, and any error, such as the file not
            ' existing, is ignored.
            System.Diagnostics.Process.Start("C:\ControlActivos\CONSULTA.xls")
        Catch ex As Exception
        End Try
        Me.Cursor = Cursors.Default
    End Sub

End Class
