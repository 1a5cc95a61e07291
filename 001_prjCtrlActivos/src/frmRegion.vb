' Maintains the list of regions in tblRegion through a grid and a single name text box. Entering a
' grid row copies its name and id into the form, and the toolbar switches between a browsing mode
' and an editing mode. Saving or deleting builds a SQL string, runs it through pfExecQuery, then
' reloads the grid through Consultar. The ismod flag, set by Modificar and cleared by Cancelar or
' Guardar, decides whether saving updates the selected row or inserts a new one, while idselec
' holds the id of the last row entered for update and delete.
Imports System.Data.SqlClient

Public Class frmRegion

    ''' <summary>
    ''' True only between Modificar and the next save or cancel; tells tsbGuardar_Click to emit an
    ''' UPDATE instead of an INSERT.
    ''' </summary>
    Private ismod As Boolean = False
    ''' <summary>
    ''' Id of the row last entered in the grid, kept as text and concatenated into the UPDATE and
    ''' DELETE statements; empty until a row is entered.
    ''' </summary>
    Private idselec As String = ""

    Private Sub tsbNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbNuevo.Click
        ' ismod is left untouched here, and it is False after load, cancel or save, so the next
        ' save inserts a new region.
        lfHabilitarControles(True)
        Me.txtNombre.Text = ""
    End Sub

    ''' <summary>
    ''' Editing and browsing are mirror images: while editing, New, Modify, Delete and the grid are
    ''' disabled so the selection cannot change mid-edit, and Save and Cancel appear. Returning to
    ''' browsing re-applies the region permission check, which may disable buttons again.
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
        If pbolEnabled = False Then lfVerificarPermisos(pEnumCatPermisos.epcRegion)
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
    ''' Tag keeps the name as loaded. Any failure, such as a missing column, is swallowed so row
    ''' navigation never raises.
    ''' </summary>
    Private Sub lfCargarItemDesdeGrid(ByVal pintRowIndex As Integer)
        Try
            Me.txtNombre.Text = Me.Grid.Rows(pintRowIndex).Cells("NombreRegion").Value
            Me.txtNombre.Tag = Me.txtNombre.Text
            idselec = Me.Grid.Rows(pintRowIndex).Cells("idRegion").Value
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Grid_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.RowEnter
        lfCargarItemDesdeGrid(e.RowIndex)
    End Sub

    ''' <summary>
    ''' Runs any SELECT against the connection string from AccesoBD and binds the first table of the
    ''' result to the grid. A Fill error is shown to the user and leaves the previous data source in
    ''' place.
    ''' </summary>
    Sub Consultar(ByVal consulta As String)

        Dim Objeto As New AccesoBD
        Dim Conex As String = ""
        Dim sql As String = ""
        sql = consulta
        Conex = Objeto.Cadena()

        Dim Datos As New SqlDataAdapter(sql, Conex)
        Dim DS As New DataSet
        Try
            Datos.Fill(DS, "tabla1")
            Datos.Dispose()
            Me.Grid.DataSource = DS.Tables(0)
        Catch ex As Exception
            Datos.Dispose()
            MessageBox.Show(ex.Message)
        End Try

        Try
            ' The id column stays in the data for lookups but is hidden. The count treats the last
            ' grid row as the blank new-row line, so 6 grid rows show "Total: 5".
            Me.Grid.Columns("idRegion").Visible = False
            lblTot.Text = "Total: " + Val(Me.Grid.Rows.Count - 1).ToString()
        Catch ex As Exception
        End Try

    End Sub

    Private Sub frmRegion_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.WindowState = FormWindowState.Maximized
        lfHabilitarControles(False)

        Try
            Consultar("Select idRegion, NombreRegion as NombreRegion from tblRegion")
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        End Try

        Me.txtNombre.Enabled = False
    End Sub

    Private Sub tsbGuardar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbGuardar.Click

        ' A blank or whitespace-only name is ignored silently, and the form stays in edit mode.
        If Me.txtNombre.Text.Trim().Length > 0 Then
            Dim sql As String = ""

            If ismod = True Then
                ' Both branches wrap the statement in IF NOT EXISTS on the trimmed, upper-cased
                ' name, so a name already present makes the statement do nothing. Single quotes
                ' are doubled to keep the literal intact, e.g. "o'higgins " becomes 'O''HIGGINS'.
                sql = sql + "IF (NOT EXISTS(SELECT * FROM tblRegion WHERE NombreRegion = '" + txtNombre.Text.Trim().ToUpper().Replace("'", "''") + "')) "
                sql = sql + "  BEGIN"
                sql = sql + " UPDATE tblRegion SET NombreRegion = '" + Me.txtNombre.Text.Trim().ToUpper().Replace("'", "''") + "' "
                sql = sql + " WHERE idRegion = " + Me.idselec
                sql = sql + " END"

            Else
                sql = sql + "IF (NOT EXISTS(SELECT * FROM tblRegion WHERE NombreRegion = '" + txtNombre.Text.Trim().ToUpper().Replace("'", "''") + "')) "
                sql = sql + "  BEGIN"
                sql = sql + " INSERT INTO tblRegion(NombreRegion) "
                sql = sql + " VALUES('" + txtNombre.Text.Trim().ToString().ToUpper().Replace("'", "''") + "') "
                sql = sql + "END"
            End If

            ' Cleared before execution, so a failed save still leaves the form in insert mode.
            ismod = False
            Try
                sql = pfExecQuery(sql, Nothing)
                ' The result of pfExecQuery is read as text, and any "0" in it is reported as
                ' failure, including when the IF NOT EXISTS guard skipped the write.
                If sql.Contains("0") = True Then
                    MessageBox.Show("Datos no insertados")
                Else
                    MessageBox.Show("Datos insertados correctamente!")
                End If
            Catch ex As Exception
                MessageBox.Show("Error al insertar")
            End Try

            Try
                Consultar("Select idRegion, NombreRegion as NombreRegion from tblRegion")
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
        Dim sql As String = ""
        sql = "DELETE FROM tblRegion where idRegion = '" + idselec.Replace("'", "''") + "'"

        ' Deletion is refused while any tblUbicacion row references this region. The count goes
        ' through Val, so a non-numeric result counts as 0.
        If Val(lfGetDato("Select count(NombreUbicacion) as conteo from tblUbicacion where idRegion = '" & idselec.Replace("'", "''") & "'", "conteo")) > 0 Then
            MessageBox.Show("Esta Dato lo contiene algún elemento de la tabla de Ubicación", "TortebexTrack")
            Exit Sub
        End If

        Try
            sql = pfExecQuery(sql, Nothing)
            If sql.Contains("0") = True Then
                MessageBox.Show("Operación no realizada")
            Else
                MessageBox.Show("Dato eliminado correctamente!")
            End If
        Catch ex As Exception
            MessageBox.Show("Error al eliminar")
        End Try

        Try
            Consultar("Select idRegion, NombreRegion as NombreRegion from tblRegion")
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        End Try
    End Sub

    Private Sub cmdBusquedaNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBusquedaNext.Click
        Try
            Consultar("Select idRegion, NombreRegion as NombreRegion from tblRegion where NombreRegion like '%" + txtbus.Text.Trim().ToUpper().Replace("'", "''") + "%'")
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        End Try
    End Sub

    Private Sub tsbExportarListado_Click(sender As Object, e As EventArgs) Handles tsbExportarListado.Click
        Me.Cursor = Cursors.WaitCursor

        ' The export always goes to this fixed path. Deleting the old file fails while the file is
        ' open elsewhere, and that failure is reported as a request to close the document.
        Dim ArchivoExcel As String = "C:\ControlActivos\CONSULTA.xls"

        Try
            If System.IO.File.Exists(ArchivoExcel) Then
                System.IO.File.Delete(ArchivoExcel)
            End If
        Catch ex As Exception
            MessageBox.Show("Cierre el documento " & "CONSULTA" & " antes de volver a generar", "TortebexTrack")
            Me.Cursor = Cursors.Arrow
            Exit Sub
        End Try

        ' Exports only when the grid holds at least one row besides the blank new-row line. The
        ' file is opened afterwards either way, and any failure to open it is ignored.
        If Me.Grid.RowCount > 0 AndAlso Not (Me.Grid.RowCount = 1 AndAlso Me.Grid.Rows(0).IsNewRow) Then frmAreas.ExportToExcel(Me.Grid, ArchivoExcel)

        Try
            Process.Start("C:\ControlActivos\CONSULTA.xls")
        Catch ex As Exception
        End Try

        Me.Cursor = Cursors.Default
    End Sub
End Class
