Option Explicit On
Imports System.Data
Imports System.Data.SqlClient
Public Class frmEdificio
    ''' <summary>
    ''' True while the form is editing an existing building, so Guardar builds the UPDATE statement
    ''' instead of the INSERT. Modificar sets it, and both Cancelar and Guardar clear it.
    ''' </summary>
    Dim ismod As Boolean = False
    ''' <summary>
    ''' Text id of the building in the grid row last entered. Guardar's UPDATE and Eliminar's DELETE
    ''' both depend on it, so it must be set before either runs.
    ''' </summary>
    Dim idselec As String = ""

    ''' <summary>
    ''' Starts in browse mode, fills the location combo and loads the grid with only the buildings
    ''' whose idUN matches the business-unit id saved in the application's settings.
    ''' </summary>
    Private Sub frmEdificio_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.WindowState = FormWindowState.Maximized
        lfHabilitarControles(False)
        Call lfCargarCatalogoID(Me.txtSociedad, "idUbicacion", "NombreUbicacion", "tblUbicacion")
        Dim sql As String = ""
        sql = sql + " Select idEdificio"
        sql = sql + ",NombreEdificio as NombreEdificio"
        sql = sql + ",NombreUbicacion as NombreUbicacion"
        sql = sql + " from tblEdificio"
        sql = sql + " INNER JOIN tblUbicacion"
        sql = sql + " on tblEdificio.idUbicacion = tblUbicacion.idUbicacion"
        sql = sql + " INNER JOIN tblUnidadNegocio on idUN = idUnidadNegocio where tblUnidadNegocio.idunidadnegocio = " & GetSetting("ControldeActivos", "General", "idUnidadNegocio", "")
        Try
            Call Consultar(sql)
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        End Try
        Me.txtNombre.Enabled = False
        Me.txtSociedad.Enabled = False
    End Sub

    ''' <summary>
    ''' ismod is not touched here. It is already False, because this button is disabled while
    ''' editing, and Cancelar and Guardar both clear the flag.
    ''' </summary>
    Private Sub tsbNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbNuevo.Click
        lfHabilitarControles(True)

        Me.txtNombre.Text = ""
        Me.txtSociedad.Text = ""
    End Sub


    ''' <summary>
    ''' Switches between browse mode (toolbar and grid usable) and edit mode (text fields usable,
    ''' Guardar and Cancelar visible). The permission check runs last, so it can disable buttons
    ''' that this method has just re-enabled.
    ''' </summary>
    Private Sub lfHabilitarControles(ByVal pbolEnabled As Boolean)
        tsbNuevo.Enabled = Not pbolEnabled
        tsbModificar.Enabled = Not pbolEnabled
        tsbEliminar.Enabled = Not pbolEnabled
        tsbGuardar.Visible = pbolEnabled
        tsbCancelar.Visible = pbolEnabled
        Me.txtNombre.Enabled = pbolEnabled
        Me.txtSociedad.Enabled = pbolEnabled
        Me.txtNombre.ReadOnly = Not pbolEnabled
        ' The grid is locked while editing so RowEnter cannot overwrite the fields or idselec in
        ' the middle of an edit.
        Grid.Enabled = Not pbolEnabled
        If Not pbolEnabled Then
            Call lfVerificarPermisos(pEnumCatPermisos.epcEdificio)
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
    ''' Copies the row's cells into the fields and keeps the original text in Tag. Any cast failure,
    ''' such as CStr on a DBNull cell, is swallowed and leaves the fields partly filled.
    ''' </summary>
    Private Sub lfCargarItemDesdeGrid(ByVal pintRowIndex As Integer)
        Try
            Me.txtNombre.Text = CStr(Grid.Rows(pintRowIndex).Cells("NombreEdificio").Value)
            Me.txtNombre.Tag = txtNombre.Text
            ' Setting Text to the location name lets the combo select its matching item. Guardar
            ' later reads that item through SelectedValue.
            txtSociedad.Text = CStr(Grid.Rows.Item(pintRowIndex).Cells("NombreUbicacion").Value)
            Me.txtSociedad.Tag = txtSociedad.Text
            idselec = CStr(Grid.Rows.Item(pintRowIndex).Cells("idEdificio").Value)
        Catch Ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' RowEnter also fires when Consultar rebinds the grid, so the first row is loaded into the
    ''' fields without a click.
    ''' </summary>
    Private Sub Grid_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.RowEnter
        lfCargarItemDesdeGrid(e.RowIndex)
    End Sub
    ''' <summary>
    ''' Fills a DataSet through a SqlDataAdapter using the connection string from AccesoBD, then
    ''' binds its first table to the grid. If the fill fails, the message is shown and the grid
    ''' keeps its previous data.
    ''' </summary>
    Public Sub Consultar(ByVal consulta As String)
        Dim catalogos As New AccesoBD()
        Dim cadenaConexion As String = ""
        Dim cons1 As String = ""
        cons1 = consulta
        cadenaConexion = catalogos.Cadena
        Dim dat As New SqlDataAdapter(cons1, cadenaConexion)
        'cargar en el DataGrid por medio de DataSet
        Dim ds As New DataSet
        Try
            dat.Fill(ds, "tabla1")
            dat.Dispose()
            Grid.DataSource = ds.Tables(0)
        Catch ex As Exception
            dat.Dispose()
            MessageBox.Show(ex.Message)
        End Try

        ' The column hiding and total are in their own try block, so a failed fill that leaves no
        ' idEdificio column raises no second error.
        Try
            Grid.Columns("idEdificio").Visible = False
            ' One is subtracted for the new-row placeholder counted in Rows. For example, 5
            ' buildings give 6 rows and show "Total: 5".
            lblTot.Text = "Total: " & Val(Grid.Rows.Count - 1).ToString
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' A blank name makes the click do nothing and the form stays in edit mode. A missing location
    ''' shows a message and keeps the form in edit mode.
    ''' </summary>
    Private Sub tsbGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbGuardar.Click
        Dim sql As String = ""
        If txtNombre.Text.Trim.Length > 0 Then
            If txtSociedad.SelectedValue Is Nothing Then
                MessageBox.Show("Seleccione una ubicación")
                Exit Sub
            End If
            ' If no other building in the unit has the new upper-case name at the chosen location,
            ' both name and location are updated. Otherwise only the location is written. For
            ' example, renaming to a name already used at that location leaves the old name in
            ' place.
            If ismod Then
                sql = sql + "IF (NOT EXISTS(SELECT * FROM tblEdificio WHERE NombreEdificio = '" & Replace(Me.txtNombre.Text.Trim.ToUpper, "'", "''") & "' and idUbicacion = " & Val(txtSociedad.SelectedValue.ToString) & " and idUN = '" & GetSetting("ControldeActivos", "General", "idUnidadNegocio", "") & "')) "
                sql = sql + "  BEGIN"
                sql = sql + " UPDATE tblEdificio SET NombreEdificio = '" & Replace(Me.txtNombre.Text.Trim.ToUpper, "'", "''") & "', idUbicacion = " & Val(txtSociedad.SelectedValue.ToString) & " "
                sql = sql + " WHERE idEdificio = " & idselec
                sql = sql + " END"
                sql = sql + " ELSE "
                sql = sql + " BEGIN"
                sql = sql + " UPDATE tblEdificio SET idUbicacion = " & Val(txtSociedad.SelectedValue.ToString) & " "
                sql = sql + " WHERE idEdificio = " & idselec
                sql = sql + " END"
            Else
                ' Insert checks the name against the whole business unit, whatever the location. A
                ' duplicate name inserts nothing and produces the "not inserted" path.
                sql = sql + "IF (NOT EXISTS(SELECT * FROM tblEdificio WHERE NombreEdificio = '" & Replace(Me.txtNombre.Text.Trim.ToUpper, "'", "''") & "' and idUN = '" & GetSetting("ControldeActivos", "General", "idUnidadNegocio", "") & "')) "
                sql = sql + "  BEGIN"
                sql = sql + " INSERT INTO tblEdificio(NombreEdificio, idUbicacion, idUN) "
                sql = sql + " VALUES('" & Replace(Me.txtNombre.Text.Trim.ToString.ToUpper, "'", "''") & "', " & Val(txtSociedad.SelectedValue.ToString) & ", " & GetSetting("ControldeActivos", "General", "idUnidadNegocio", "") & ") "
                sql = sql + "END"
            End If

            ' The flag is cleared before execution, so after any outcome the next Nuevo saves as
            ' an insert.
            ismod = False
            Try
                sql = pfExecQuery(sql, Nothing)
                ' The text returned by pfExecQuery is searched for the character "0" to choose
                ' between the failure and success messages.
                If sql.Contains("0") Then
                    MessageBox.Show("Datos no insertados")
                Else
                    MessageBox.Show("Datos insertados correctamente!")
                End If
            Catch ex As Exception
                MessageBox.Show("Error al insertar")
            End Try

            ' Re-runs the listing query used at load so the grid reflects the saved row, then
            ' returns to browse mode.
            Dim sql2 As String = ""
            sql2 = sql2 + " Select idEdificio"
            sql2 = sql2 + ",NombreEdificio as NombreEdificio"
            sql2 = sql2 + ",NombreUbicacion as NombreUbicacion"
            sql2 = sql2 + " from tblEdificio"
            sql2 = sql2 + " INNER JOIN tblUbicacion"
            sql2 = sql2 + " on tblEdificio.idUbicacion = tblUbicacion.idUbicacion"
            sql2 = sql2 + " INNER JOIN tblUnidadNegocio on idUN = idUnidadNegocio where tblUnidadNegocio.idunidadnegocio = " & GetSetting("ControldeActivos", "General", "idUnidadNegocio", "")
            Try
                Call Consultar(sql2)
            Catch ex As Exception
                MessageBox.Show(ex.Message.ToString)
            End Try
            lfHabilitarControles(False)
        End If

    End Sub

    Private Sub Grid_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.CellContentClick

    End Sub

    Private Sub tsbSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSalir.Click
        Close()
    End Sub

    ''' <summary>
    ''' Same listing as the load, filtered by name with LIKE on the upper-cased search text with
    ''' quotes doubled. An empty search box therefore lists every building of the unit.
    ''' </summary>
    Private Sub cmdBusquedaNext_Click(sender As Object, e As EventArgs) Handles cmdBusquedaNext.Click
        Try
            Dim sql As String = ""
            sql = sql + " Select idEdificio"
            sql = sql + ",NombreEdificio as NombreEdificio"
            sql = sql + ",NombreUbicacion as NombreUbicacion"
            sql = sql + " from tblEdificio"
            sql = sql + " INNER JOIN tblUbicacion"
            sql = sql + " on tblEdificio.idUbicacion = tblUbicacion.idUbicacion"
            sql = sql + " INNER JOIN tblUnidadNegocio on idUN = idUnidadNegocio where tblUnidadNegocio.idunidadnegocio = " & GetSetting("ControldeActivos", "General", "idUnidadNegocio", "") & " and NombreEdificio like '%" & Replace(Me.txtbus.Text.Trim.ToUpper, "'", "''") & "%'"
            Call Consultar(sql)
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the selected building without a confirmation prompt, but only when no floor in
    ''' tblPiso refers to it. Afterwards it reports the result and reloads the grid.
    ''' </summary>
    Private Sub tsbEliminar_Click(sender As Object, e As EventArgs) Handles tsbEliminar.Click
        Dim sql As String = ""
        sql = "DELETE FROM tblEdificio where idEdificio = '" & idselec & "'"

        ' The count passes through Val, so an empty or non-numeric answer becomes 0 and the delete
        ' goes ahead.
        If Val(lfGetDato("Select count(NombrePiso) as conteo from tblPiso where idEdificio = '" & idselec & "'", "conteo")) > 0 Then
            MessageBox.Show("Esta Dato lo contiene algún elemento de la tabla de Piso", "TortebexTrack")
            Exit Sub
        End If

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

        Dim sql2 As String = ""
        sql2 = sql2 + " Select idEdificio"
        sql2 = sql2 + ",NombreEdificio as NombreEdificio"
        sql2 = sql2 + ",NombreUbicacion as NombreUbicacion"
        sql2 = sql2 + " from tblEdificio"
        sql2 = sql2 + " INNER JOIN tblUbicacion"
        sql2 = sql2 + " on tblEdificio.idUbicacion = tblUbicacion.idUbicacion"
        sql2 = sql2 + " INNER JOIN tblUnidadNegocio on idUN = idUnidadNegocio where tblUnidadNegocio.idunidadnegocio = " & GetSetting("ControldeActivos", "General", "idUnidadNegocio", "")

        Try
            Call Consultar(sql2)
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the current grid contents to a spreadsheet and opens it with the program associated
    ''' with that file type.
    ''' </summary>
    Private Sub tsbExportarListado_Click(sender As Object, e As EventArgs) Handles tsbExportarListado.Click
        Cursor = Cursors.WaitCursor
        Dim myDocumentsPath As String = "C:\ControlActivos\CONSULTA.xls"
        Try
            ' The old export is deleted first. A failure usually means the file is open elsewhere,
            ' so the export stops and the cursor is restored.
            If System.IO.File.Exists(myDocumentsPath) = True Then
                System.IO.File.Delete(myDocumentsPath)
            End If
        Catch ex As Exception
            MessageBox.Show("Cierre el documento CONSULTA antes de volver a generar", "TortebexTrack")
            Cursor = Cursors.Arrow
            Exit Sub
        End Try

        ' Skips the export when the only row is the new-row placeholder, meaning there is no data.
        If Grid.RowCount > 0 AndAlso Not (Grid.RowCount = 1 AndAlso Grid.Rows(0).IsNewRow) Then
            frmAreas.ExportToExcel(Grid, myDocumentsPath)
        End If


        Try
            ' Opening is attempted even when nothing was exported. If the file does not exist,
            ' Process.Start throws and the error is swallowed.
            System.Diagnostics.Process.Start("C:\ControlActivos\CONSULTA.xls")
        Catch ex As Exception

        End Try
        Cursor = Cursors.Default
    End Sub
End Class
