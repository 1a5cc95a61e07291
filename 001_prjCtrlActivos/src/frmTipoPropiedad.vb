''' <summary>
''' Maintains the list of property types stored in tblTipoPropiedad through a grid and a single name
''' box. On load the form enters browse mode and fills the grid with Consultar. Entering a row
''' copies its name and key into txtNombre and idselec. New or Modify switches to edit mode, and
''' ismod decides whether Save builds an INSERT or an UPDATE. Save and Delete run their SQL through
''' pfExecQuery, reload the grid and return to browse mode. Export hands the grid to frmAreas to
''' write a spreadsheet.
''' </summary>
Public Class frmTipoPropiedad
    ''' <summary>
    ''' True only between Modify and the next Save or Cancel; Save builds an UPDATE when it is set
    ''' and an INSERT otherwise.
    ''' </summary>
    Dim ismod As Boolean = False
    ''' <summary>
    ''' Key of the grid row last entered; Save uses it to target an UPDATE and Delete uses it to
    ''' target a DELETE.
    ''' </summary>
    Dim idselec As String = ""

    Private Sub tsbNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbNuevo.Click
        lfHabilitarControles(True)
        txtNombre.Text = ""
    End Sub
    ''' <summary>
    ''' True gives edit mode and False gives browse mode; the grid is disabled while editing so the
    ''' selected row and idselec cannot change mid-edit.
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
        ' Permissions are checked only on return to browse mode, after the toolbar buttons above
        ' have been re-enabled, so that check comes last.
        If pbolEnabled = False Then
            Call mdlFunciones.lfVerificarPermisos(pEnumCatPermisos.epcTipoPropiedad)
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
    ''' Tag keeps the name as loaded; any error, such as a row index of -1, is swallowed and leaves
    ''' the previous name and key in place.
    ''' </summary>
    Private Sub lfCargarItemDesdeGrid(ByVal pintRowIndex As Integer)
        Try
            txtNombre.Text = Grid.Rows(pintRowIndex).Cells("TipoPropiedad").Value
            txtNombre.Tag = txtNombre.Text
            idselec = Grid.Rows(pintRowIndex).Cells("idTipoPropiedad").Value

        Catch ex As Exception

        End Try
    End Sub

    Private Sub Grid_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.RowEnter
        lfCargarItemDesdeGrid(e.RowIndex)
    End Sub

    ''' <summary>
    ''' Runs the given SELECT on the connection string from AccesoBD and binds the first result
    ''' table to the grid; if the query fails, the message is shown and the old data source stays
    ''' bound.
    ''' </summary>
    Sub Consultar(ByVal consulta As String)
        Dim db As New AccesoBD

        Dim sqlcon As String = ""
        Dim sql As String = ""
        sql = consulta
        sqlcon = db.Cadena()
        Dim da As New SqlClient.SqlDataAdapter(sql, sqlcon)
        Dim ds As New DataSet
        Try
            da.Fill(ds, "tabla1")
            da.Dispose()
            Grid.DataSource = ds.Tables(0)
        Catch ex As Exception
            da.Dispose()
            MessageBox.Show(ex.Message)
        End Try
        ' Kept in its own Try so that a missing key column after a failed query raises nothing.
        Try
            'Configurar columnas
            Grid.Columns("idTipoPropiedad").Visible = False
            ' Subtracting one drops the grid's blank entry row, so 5 records plus that row give 6
            ' and show as Total: 5.
            lblTot.Text = "Total: " & Val(Grid.Rows.Count - 1).ToString
        Catch ex As Exception

        End Try

    End Sub
    Private Sub frmTipoPropiedad_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.WindowState = FormWindowState.Maximized
        lfHabilitarControles(False)

        Try
            Consultar("Select idTipoPropiedad, NombreTP as TipoPropiedad from tblTipoPropiedad")
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        End Try

        txtNombre.Enabled = False
    End Sub

    Private Sub tsbGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbGuardar.Click
        If txtNombre.Text.Trim.Length > 0 Then
            Dim resp As String = ""
            Dim strSql As String = ""
            ' The name is trimmed, uppercased and has its single quotes doubled so it fits a SQL
            ' literal: o'neil becomes O''NEIL.
            Dim nombre As String = txtNombre.Text.Trim.ToUpper.Replace("'", "''")
            If ismod = True Then
                ' The statement is one batch guarded by NOT EXISTS, so a name that is already
                ' stored, including an unchanged one, leaves the table untouched.
                strSql = strSql & "IF (NOT EXISTS(SELECT * FROM tblTipoPropiedad WHERE NombreTP = '" & nombre & "')) "
                strSql = strSql & "  BEGIN"
                strSql = strSql & " UPDATE tblTipoPropiedad SET NombreTP = '" & nombre & "' "
                strSql = strSql & " WHERE idTipoPropiedad = " & idselec

                strSql = strSql & " END"

            Else
                strSql = strSql & "IF (NOT EXISTS(SELECT * FROM tblTipoPropiedad WHERE NombreTP = '" & nombre & "')) "
                strSql = strSql & "  BEGIN"
                strSql = strSql & " INSERT INTO tblTipoPropiedad(NombreTP) "
                strSql = strSql & " VALUES('" & nombre & "') "
                strSql = strSql & "END"
            End If

            ' Cleared before the query runs, so a failed save still returns the form to insert
            ' mode.
            ismod = False
            Try
                resp = pfExecQuery(strSql, Nothing)
                ' Success is judged only by whether the returned text contains the character 0.
                If resp.Contains("0") Then
                    MessageBox.Show("Datos no insertados")
                Else
                    MessageBox.Show("Datos insertados correctamente!")
                End If
            Catch ex As Exception
                MessageBox.Show("Error al insertar")
            End Try
            Try
                ' Reloaded whatever the outcome, so the grid shows the table's current state.
                Consultar("Select idTipoPropiedad, NombreTP as TipoPropiedad from tblTipoPropiedad")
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

    Private Sub tsbEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbEliminar.Click
        If idselec Is Nothing Then Exit Sub
        Dim resp As String = ""
        Dim strSQL As String = ""

        ' Refuses to delete while any tblBien row references this key; Val turns a blank or
        ' non-numeric count into 0.
        If Val(lfGetDato("Select count(bieF_Tipo_Propiedad) as conteo from tblBien where bieF_Tipo_Propiedad = '" & idselec.Replace("'", "''") & "'", "conteo")) > 0 Then
            MessageBox.Show("Esta Dato lo contiene algún elemento de la tabla de bienes", "TortebexTrack")
            Return
        End If

        strSQL = "DELETE FROM tblTipoPropiedad where idTipoPropiedad = '" & idselec.Replace("'", "''") & "'"

        Try
            resp = pfExecQuery(strSQL, Nothing)
            If resp.Contains("0") Then
                MessageBox.Show("Operación no realizada")
            Else
                MessageBox.Show("Dato eliminado correctamente!")
            End If
        Catch ex As Exception
            MessageBox.Show("Error al eliminar")
        End Try
        Try
            Consultar("Select idTipoPropiedad, NombreTP as TipoPropiedad from tblTipoPropiedad")
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        End Try
    End Sub

    Private Sub cmdBusquedaNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBusquedaNext.Click
        Try
            Consultar("Select idTipoPropiedad, NombreTP as TipoPropiedad from tblTipoPropiedad where NombreTP like '%" & txtbus.Text.Trim.ToUpper.Replace("'", "''") & "%'")
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        End Try
    End Sub

    Private Sub tsbExportarListado_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbExportarListado.Click
        Me.Cursor = Cursors.WaitCursor
        Dim Archivo As String = "C:\ControlActivos\CONSULTA.xls"
        Try
            ' A failed delete is taken to mean the spreadsheet is still open elsewhere, and the
            ' export stops.
            If System.IO.File.Exists(Archivo) = True Then
                System.IO.File.Delete(Archivo)
            End If
        Catch ex As Exception
            MessageBox.Show("Cierre el documento CONSULTA antes de volver a generar", "TortebexTrack")
            Me.Cursor = Cursors.Arrow
            Exit Sub
        End Try
        ' Export runs only if the grid holds at least one real record; a lone blank entry row is
        ' skipped.
        If Grid.RowCount > 0 AndAlso Not (Grid.RowCount = 1 AndAlso Grid.Rows(0).IsNewRow) Then
            My.Forms.frmAreas.ExportToExcel(Grid, Archivo)

        End If
        ' The file is opened even when nothing was exported; an error from Process.Start, such as
        ' a missing file, is ignored.
        Try
            System.Diagnostics.Process.Start("C:\ControlActivos\CONSULTA.xls")
        Catch
        End Try
        Me.Cursor = Cursors.Default
    End Sub
End Class
