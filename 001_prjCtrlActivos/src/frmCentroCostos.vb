Imports System.Data.SqlClient
Public Class frmCentroCostos
    ''' <summary>
    ''' Chooses what tsbGuardar_Click does: True sends an UPDATE of the selected row, False an
    ''' INSERT. tsbModificar_Click sets it, and tsbCancelar_Click and tsbGuardar_Click clear it.
    ''' </summary>
    Dim ismod As Boolean = False
    ''' <summary>
    ''' Id of the grid row last entered, copied in by lfCargarItemDesdeGrid. The UPDATE and DELETE
    ''' statements place it into their WHERE clause.
    ''' </summary>
    Dim idselec As String = ""

    Private Sub frmCentroCostos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.WindowState = FormWindowState.Maximized
        lfHabilitarControles(False)
        ' GetSetting reads the stored application setting and gives "" when it is missing. The
        ' same "ControldeActivos/General" section supplies idUnidadNegocio, which every query
        ' below uses to limit rows to one business unit.
        lblUN.Text = GetSetting("ControldeActivos", "General", "UnidadNegocio", "")
        txtSociedad.Text = lblUN.Text
        Dim consult As String = ""
        consult = consult + " Select idCentroCostos"
        consult = consult + ",NombreCC as CentroCostos"
        consult = consult + ",CodigoSAPCC as CodigoSAP"
        consult = consult + ",NombreUN as UnidadNegocio"
        consult = consult + ",LineaNegocio"
        consult = consult + " from tblCentroCostos"
        consult = consult + " INNER JOIN tblUnidadNegocio"
        ' The unit id is added without quotes as a number. An empty setting leaves the WHERE
        ' clause ending in "=", so the query fails and Consultar shows the error.
        consult = consult + " on tblCentroCostos.idUnidadNegocio = tblUnidadNegocio.idUnidadNegocio where tblUnidadNegocio.idunidadnegocio =" + GetSetting("ControldeActivos", "General", "idUnidadNegocio", "")
        Try
            Consultar(consult)
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        End Try

        txtNombre.Enabled = False
        txtcodigosap.Enabled = False
    End Sub

    Private Sub tsbNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbNuevo.Click
        ' ismod stays False here, so the next save inserts. txtlinea is not cleared and keeps the
        ' value already shown.
        lfHabilitarControles(True)
        txtNombre.Text = ""
        txtcodigosap.Text = ""
    End Sub

    ''' <summary>
    ''' Switches between browse mode and edit mode. In edit mode only Save and Cancel are offered,
    ''' and the grid is locked so idselec cannot change mid-edit. On return to browse mode,
    ''' lfVerificarPermisos runs last so it can override the buttons just re-enabled.
    ''' </summary>
    Private Sub lfHabilitarControles(ByVal pbolEnabled As Boolean)
        tsbNuevo.Enabled = Not pbolEnabled
        tsbModificar.Enabled = Not pbolEnabled
        tsbEliminar.Enabled = Not pbolEnabled
        tsbGuardar.Visible = pbolEnabled
        tsbCancelar.Visible = pbolEnabled

        txtNombre.Enabled = pbolEnabled
        txtcodigosap.Enabled = pbolEnabled
        txtNombre.ReadOnly = Not pbolEnabled

        Grid.Enabled = Not pbolEnabled
        If (pbolEnabled = False) Then
            lfVerificarPermisos(pEnumCatPermisos.epcCentroCostos)
        End If

    End Sub

    Private Sub tsbCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbCancelar.Click
        ' Typed text stays in the boxes; the originals kept in each box's Tag are not put back
        ' here.
        lfHabilitarControles(False)
        ismod = False


    End Sub

    Private Sub tsbModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbModificar.Click

        ' A plain, case-sensitive substring test on the trimmed name. Saved names are upper-cased
        ' by tsbGuardar_Click, so stored names match in upper case.
        If txtNombre.Text.Trim.Contains("ENDIENTE") Then
            MessageBox.Show("No puede modificar este Centro de Costos")
            Exit Sub
        Else
            ismod = True
            lfHabilitarControles(True)
        End If


    End Sub


    ''' <summary>
    ''' Copies one grid row into the edit boxes and keeps the shown values in Tag. Convert.ToString
    ''' turns a DBNull code into "". Any error is swallowed, so the boxes keep their previous
    ''' values.
    ''' </summary>
    Private Sub lfCargarItemDesdeGrid(ByVal pintRowIndex As Integer)
        Try
            txtNombre.Text = Grid.Rows(pintRowIndex).Cells("CentroCostos").Value
            txtNombre.Tag = txtNombre.Text
            txtcodigosap.Text = Convert.ToString(Grid.Rows(pintRowIndex).Cells("CodigoSAP").Value)
            txtcodigosap.Tag = txtcodigosap.Text
            ' On the grid's blank new row this cell holds Nothing, so idselec becomes Nothing;
            ' tsbEliminar_Click checks for that case.
            idselec = Grid.Rows(pintRowIndex).Cells("idCentroCostos").Value
        Catch ex As Exception

        End Try



    End Sub

    Private Sub Grid_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.RowEnter
        lfCargarItemDesdeGrid(e.RowIndex)
    End Sub

    ''' <summary>
    ''' Runs the given SELECT with a SqlDataAdapter on the connection string from AccesoBD.Cadena;
    ''' Fill opens and closes the connection itself. The first table is bound to Grid. If Fill
    ''' fails, the grid keeps its previous data source.
    ''' </summary>
    Public Sub Consultar(ByVal consulta As String)
        Dim datos1 As New AccesoBD : Dim cadenadeconexion As String = "" : Dim dataadapter4 As SqlDataAdapter : Dim dataset4 As DataSet
        Dim sql As String = ""
        sql = consulta
        cadenadeconexion = datos1.Cadena
        dataadapter4 = New SqlDataAdapter(sql, cadenadeconexion)
        dataset4 = New DataSet()

        Try
            dataadapter4.Fill(dataset4, "tabla1")
            dataadapter4.Dispose()
            Grid.DataSource = dataset4.Tables(0)

        Catch ex As Exception
            dataadapter4.Dispose()
            MessageBox.Show(ex.Message)
        End Try

        ' The id column is only hidden, because lfCargarItemDesdeGrid still reads it by name.
        If Grid.Columns.Contains("idCentroCostos") Then Grid.Columns("idCentroCostos").Visible = False
        ' Subtracts one for the grid's trailing new row. For example, 5 data rows plus the new row
        ' give 6, which shows "Total: 5".
        lblTot.Text = "Total: " + Val(Grid.Rows.Count - 1).ToString

    End Sub


    Private Sub tsbGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbGuardar.Click
        ' A blank name makes the click do nothing, and the form stays in edit mode.
        If txtNombre.Text.Trim.Length > 0 Then

            Dim sqlstring As String = ""
            If ismod = True Then
                ' For an update, the IF checks whether the new name already exists in this unit.
                ' If it does not, name, SAP code and line are all updated. If it does, only the
                ' SAP code and line change. Keeping a row's own name finds that row itself, so the
                ' ELSE branch runs. Renaming "A" to an existing "B" leaves the row named "A".
                sqlstring = sqlstring + "IF (NOT EXISTS(SELECT * FROM tblCentroCostos WHERE NombreCC = '" + txtNombre.Text.Trim.ToUpper.Replace("'", "''") + "' and idUnidadNegocio = " + GetSetting("ControldeActivos", "General", "idUnidadNegocio", "") + ")) "
                sqlstring = sqlstring + "  BEGIN"
                sqlstring = sqlstring + " UPDATE tblCentroCostos SET NombreCC = '" + txtNombre.Text.Trim.ToUpper.Replace("'", "''") + "'" + ", CodigoSAPCC = '" + txtcodigosap.Text.ToUpper.Replace("'", "''") + "', LineaNegocio = '" + txtlinea.Text.ToString.Trim.ToUpper.Replace("'", "''") + "'"
                sqlstring = sqlstring + " WHERE idCentroCostos = " + idselec
                sqlstring = sqlstring + " END"
                sqlstring = sqlstring + " ELSE "
                sqlstring = sqlstring + " BEGIN"
                sqlstring = sqlstring + " UPDATE tblCentroCostos SET CodigoSAPCC = '" + txtcodigosap.Text.ToUpper.Replace("'", "''") + "' , LineaNegocio = '" + txtlinea.Text.ToString.Trim.ToUpper.Replace("'", "''") + "'"
                sqlstring = sqlstring + " WHERE idCentroCostos = " + idselec
                sqlstring = sqlstring + " END"

            Else
                ' For an insert, a name already present in the unit makes the whole batch do
                ' nothing. Single quotes are doubled in every text value.
                sqlstring = sqlstring + "IF (NOT EXISTS(SELECT * FROM tblCentroCostos WHERE NombreCC = '" + txtNombre.Text.Trim.ToUpper.Replace("'", "''") + "' and idUnidadNegocio = " + GetSetting("ControldeActivos", "General", "idUnidadNegocio", "") + ")) "

                sqlstring = sqlstring + "  BEGIN"
                sqlstring = sqlstring + " INSERT INTO tblCentroCostos(NombreCC, CodigoSAPCC, idUnidadNegocio, LineaNegocio) "
                sqlstring = sqlstring + " VALUES('" + (txtNombre.Text.Trim.ToString.ToUpper.Replace("'", "''")) + "', '" + txtcodigosap.Text.ToUpper.Replace("'", "''") + "', " + GetSetting("ControldeActivos", "General", "idUnidadNegocio", "") + ", '" + txtlinea.Text.Trim.ToUpper.ToString.Replace("'", "''") + "') "
                sqlstring = sqlstring + "END"
            End If
            ' Cleared before execution, so a failed save also returns the form to insert mode.
            ismod = False
            Try
                sqlstring = pfExecQuery(sqlstring, Nothing)
                ' Success is judged by whether the text returned from pfExecQuery contains the
                ' character "0". A returned "0" shows "Datos no insertados".
                If sqlstring.Contains("0") Then
                    MessageBox.Show("Datos no insertados")
                Else
                    MessageBox.Show("Datos insertados correctamente!")
                End If


            Catch ex As Exception
                MessageBox.Show("Error al insertar")
            End Try

            ' Reloads all cost centers of the unit and ignores the search text, unlike the reload
            ' after a delete.
            Dim consult As String = ""
            consult = consult + " Select idCentroCostos"
            consult = consult + ",NombreCC as CentroCostos"
            consult = consult + ",CodigoSAPCC as CodigoSAP"
            consult = consult + ",NombreUN as UnidadNegocio"
            consult = consult + ",LineaNegocio"
            consult = consult + " from tblCentroCostos"
            consult = consult + " INNER JOIN tblUnidadNegocio"
            consult = consult + " on tblCentroCostos.idUnidadNegocio = tblUnidadNegocio.idUnidadNegocio where tblUnidadNegocio.idunidadnegocio =" + GetSetting("ControldeActivos", "General", "idUnidadNegocio", "")
            Try
                Consultar(consult)
            Catch ex As Exception
                MessageBox.Show(ex.Message.ToString)
            End Try

            ' Returns to browse mode whether or not the save succeeded.
            lfHabilitarControles(False)
        End If
    End Sub

    Private Sub Grid_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.CellContentClick

    End Sub

    Private Sub tsbSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub

    Private Sub GroupBox1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox1.Enter

    End Sub

    ''' <summary>
    ''' Filters by name with LIKE '%text%', using the upper-cased search text. An empty search box
    ''' gives '%%', which lists every center of the unit.
    ''' </summary>
    Private Sub cmdBusquedaNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBusquedaNext.Click
        Try
            Dim consult As String = ""
            consult = consult + " Select idCentroCostos"
            consult = consult + ",NombreCC as CentroCostos"
            consult = consult + ",CodigoSAPCC as CodigoSAP"
            consult = consult + ",NombreUN as UnidadNegocio"
            consult = consult + ",LineaNegocio"
            consult = consult + " from tblCentroCostos"
            consult = consult + " INNER JOIN tblUnidadNegocio"
            consult = consult + " on tblCentroCostos.idUnidadNegocio = tblUnidadNegocio.idUnidadNegocio where tblUnidadNegocio.idunidadnegocio =" + GetSetting("ControldeActivos", "General", "idUnidadNegocio", "") + " and NombreCC like '%" + txtbus.Text.Trim.ToUpper.Replace("'", "''") + "%'"

            Consultar(consult)
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        End Try
    End Sub

    Private Sub tsbEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbEliminar.Click
        Dim sqlstring As String = ""
        ' Nothing here means the blank new row is selected, so there is no record to delete.
        If idselec Is Nothing Then Exit Sub
        sqlstring = "DELETE FROM tblCentroCostos where idCentroCostos = '" + idselec.Replace("'", "''") + "'"
        ' Deletion is refused while any tblBien row has this id in bieF_Centro_Costos. Val turns a
        ' non-numeric or empty result into 0, which lets the delete go ahead.
        If Val(lfGetDato("Select count(bieF_Centro_Costos) as conteo from tblBien where bieF_Centro_Costos = '" + idselec.Replace("'", "''") + "'", "conteo")) > 0 Then
            MessageBox.Show("Este Dato lo contiene algún elemento de la tabla de Bienes", "TortebexTrack")
            Exit Sub
        End If
        Try

            ' As in tsbGuardar_Click, any "0" in the returned text is reported as failure.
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
            Dim consult As String = ""
            consult = consult + " Select idCentroCostos"
            consult = consult + ",NombreCC as CentroCostos"
            consult = consult + ",CodigoSAPCC as CodigoSAP"
            consult = consult + ",NombreUN as UnidadNegocio"
            consult = consult + ",LineaNegocio"
            consult = consult + " from tblCentroCostos"
            consult = consult + " INNER JOIN tblUnidadNegocio"
            ' Reloads the list with the current search filter kept.
            consult = consult + " on tblCentroCostos.idUnidadNegocio = tblUnidadNegocio.idUnidadNegocio where tblUnidadNegocio.idunidadnegocio =" + GetSetting("ControldeActivos", "General", "idUnidadNegocio", "") + " and NombreCC like '%" + txtbus.Text.Trim.ToUpper.Replace("'", "''") + "%'"
            Consultar(consult)
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        End Try
    End Sub

    Private Sub tsbExportarListado_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbExportarListado.Click


        Me.Cursor = Cursors.WaitCursor
        ' A fixed file path that every export overwrites.
        Dim lstrPath As String = "C:\ControlActivos\CONSULTA.xls"


        Try

            ' Deleting first detects a file still held open by another program. The delete then
            ' throws, and the user is asked to close it.
            If System.IO.File.Exists(lstrPath) Then
                System.IO.File.Delete(lstrPath)
            End If

        Catch ex As Exception
            MessageBox.Show("Cierre el documento CONSULTA antes de volver a generar", "TortebexTrack")
            Cursor = Cursors.Arrow
            Exit Sub
        End Try

        ' Skips the export when the grid holds only its blank new row.
        If Grid.RowCount > 0 AndAlso Not (Grid.RowCount = 1 AndAlso Grid.Rows(0).IsNewRow) Then
            ' Uses the export routine of frmAreas on this form's grid.
            frmAreas.ExportToExcel(Grid, lstrPath)
        End If

        Try
            ' Opens the file with its associated program. Errors, such as no file when nothing was
            ' exported, are ignored.
            System.Diagnostics.Process.Start("C:\ControlActivos\CONSULTA.xls")
        Catch ex As Exception

        End Try

        Me.Cursor = Cursors.Default
    End Sub
End Class
