''' <summary>
''' Maintains the tblDescripcion catalog through a grid and one name text box. Loading fills the
''' grid, entering a row copies its name and id into the form, and the toolbar switches between a
''' browse state and an edit state. The fields ismod and idselec carry the edit mode and the
''' selected id from the row-enter and toolbar handlers to the save and delete handlers, so a row
''' must be entered before Modificar or Eliminar acts on it. Listings can be filtered by name,
''' limited to descriptions that no tblBien row uses, or exported to a spreadsheet.
''' </summary>
Public Class frmDescripcion
    ''' <summary>
    ''' True from Modificar until the next save, which makes Guardar build an UPDATE instead of an
    ''' INSERT; Nuevo and every save attempt set it back to False.
    ''' </summary>
    Dim ismod As Boolean = False
    ''' <summary>
    ''' Id of the last entered grid row, kept as text; it is empty until a row is entered.
    ''' </summary>
    Dim idselec As String = ""

    Private Sub tsbNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbNuevo.Click
        ismod = False
        lfHabilitarControles(True)
        txtNombre.Text = ""
    End Sub


    ''' <summary>
    ''' True enables the name box, shows Guardar and Cancelar, and disables the other buttons and
    ''' the grid, so the selection and idselec cannot change in the middle of an edit.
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

        ' lfVerificarPermisos runs after the buttons have been re-enabled, so any state it sets on
        ' them is not overwritten here.
        If pbolEnabled = False Then
            lfVerificarPermisos(pEnumCatPermisos.epcDescripcion)
        End If
    End Sub

    Private Sub tsbCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbCancelar.Click
        lfHabilitarControles(False)
    End Sub

    Private Sub tsbModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbModificar.Click
        ismod = True
        ' The name loaded from the row stays in the box so it can be edited in place.
        lfHabilitarControles(True)
    End Sub

    Private Sub lfCargarItemDesdeGrid(ByVal pintRowIndex As Integer)
        Try
            ' Any failure here, such as an empty cell in the new row, is swallowed, which leaves
            ' whatever was assigned before the failure.
            txtNombre.Text = Grid.Rows(pintRowIndex).Cells("NombreDescripcion").Value
            txtNombre.Tag = txtNombre.Text
            idselec = Grid.Rows(pintRowIndex).Cells("idDescripcion").Value
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Grid_RowEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.RowEnter
        lfCargarItemDesdeGrid(e.RowIndex)
    End Sub

    ''' <summary>
    ''' Runs any SELECT text and binds its first table to the grid; fill errors are shown in a
    ''' message box instead of being thrown to the caller.
    ''' </summary>
    Sub Consultar(ByVal consulta As String)
        Dim SqlDA As SqlClient.SqlDataAdapter
        Dim Ds As DataSet
        Dim Cn As String = ""
        Dim Sql As String = ""

        Dim conAcceso As New AccesoBD

        Sql = consulta
        Cn = conAcceso.Cadena()

        SqlDA = New SqlClient.SqlDataAdapter(Sql, Cn)
        Ds = New DataSet
        Try
            SqlDA.Fill(Ds, "tabla1")
            SqlDA.Dispose()
            Grid.DataSource = Ds.Tables(0)
        Catch ex As Exception
            SqlDA.Dispose()

            MessageBox.Show(ex.Message)
        End Try
        Try
            Grid.Columns("idDescripcion").Visible = False
            ' One is subtracted for the grid's new-row placeholder: with 5 records plus that row,
            ' Rows.Count is 6 and the label reads Total: 5.
            lblTot.Text = "Total: " & (Val(Grid.Rows.Count - 1)).ToString
        Catch ex As Exception
        End Try
    End Sub
    


    Private Sub frmDescripcion_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.WindowState = FormWindowState.Maximized
        lfHabilitarControles(False)
        Try
            Me.Consultar("Select idDescripcion, NombreDescripcion as NombreDescripcion from tblDescripcion")
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        End Try
        txtNombre.Enabled = False
    End Sub

    Private Sub tsbGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbGuardar.Click
        ' A blank or whitespace-only name does nothing, and the form stays in edit mode.
        If txtNombre.Text.Trim.Length > 0 Then

            Dim resultado As String
            Dim sSQLQuery As String = ""
            If ismod Then
                ' Both branches write only when no row already has the same upper-cased name, so
                ' renaming a row to its current name also writes nothing; names are stored trimmed
                ' and upper-cased with quotes doubled, so " o'neil " becomes 'O''NEIL'.
                sSQLQuery += "IF (NOT EXISTS(SELECT * FROM tblDescripcion WHERE NombreDescripcion = '" & txtNombre.Text.Trim.ToUpper.Replace("'", "''") & "')) "
                sSQLQuery += "  BEGIN"
                sSQLQuery += " UPDATE tblDescripcion SET NombreDescripcion = '" & txtNombre.Text.Trim.ToUpper.Replace("'", "''") & "' "
                sSQLQuery += " WHERE idDescripcion = " & idselec
                sSQLQuery += " END"
            Else
                sSQLQuery += "IF (NOT EXISTS(SELECT * FROM tblDescripcion WHERE NombreDescripcion = '" & txtNombre.Text.Trim.ToUpper.Replace("'", "''") & "')) "
                sSQLQuery += "  BEGIN"
                sSQLQuery += " INSERT INTO tblDescripcion(NombreDescripcion) "
                sSQLQuery += " VALUES('" & txtNombre.Text.Trim.ToString.ToUpper.Replace("'", "''") & "') "
                sSQLQuery += "END"
            End If
            ' Cleared before the query runs, so the modify mode applies to this save only.
            ismod = False
            Try
                resultado = pfExecQuery(sSQLQuery, Nothing)

                ' A result containing "0" counts as a failure, and the same messages are shown for
                ' updates as for inserts.
                If resultado.Contains("0") Then
                    MessageBox.Show("Datos no insertados")
                Else
                    MessageBox.Show("Datos insertados correctamente!")

                End If
            Catch ex As Exception
                MessageBox.Show("Error al insertar")

            End Try

            Try
                Me.Consultar("Select idDescripcion, NombreDescripcion as NombreDescripcion from tblDescripcion")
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
        Dim resultado As String
        Dim sSQLQuery As String = ""

        sSQLQuery = "DELETE FROM tblDescripcion where idDescripcion = '" & idselec & "'"

        ' Deletion is refused while any tblBien row references this id through bieF_Descripcion;
        ' Val turns an empty or non-numeric count into 0.
        If Val(lfGetDato("Select count(bieF_Descripcion) as conteo from tblBien where bieF_Descripcion = '" & idselec & "'", "conteo")) > 0 Then
            MessageBox.Show("Este Dato lo contiene algún elemento de la tabla de bienes", "TortebexTrack")
            Exit Sub
        End If

        Try
            resultado = pfExecQuery(sSQLQuery, Nothing)

            If resultado.Contains("0") Then
                MessageBox.Show("Operación no realizada")
            Else
                MessageBox.Show("Dato eliminado correctamente!")
            End If
        Catch ex As Exception
            MessageBox.Show("Error al eliminar")
        End Try
        Try
            Me.Consultar("Select idDescripcion, NombreDescripcion as NombreDescripcion from tblDescripcion")
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        End Try
    End Sub

    Private Sub cmdBusquedaNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBusquedaNext.Click
        Try
            ' An empty search text yields LIKE '%%', which lists every row.
            Me.Consultar("Select idDescripcion, NombreDescripcion as NombreDescripcion from tblDescripcion where NombreDescripcion like '%" & txtbus.Text.Trim.ToUpper.Replace("'", "''") & "%'")
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        End Try
    End Sub


    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        Try
            Dim sql As String = ""
            sql += " Select idDescripcion , NombreDescripcion  "
            sql += " From [tblDescripcion]  T1"
            sql += " Left Outer Join"
            sql += " tblBien T2"
            sql += " ON   T1.idDescripcion  = T2.bieF_Descripcion "
            ' The left join with the IS NULL test keeps only the descriptions that no tblBien row
            ' references.
            sql += " where T2.bieF_Descripcion Is null"
            Me.Consultar(sql)
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        End Try
    End Sub

    Private Sub tsbExportarListado_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbExportarListado.Click

        Me.Cursor = Cursors.WaitCursor
        Dim pathFile As String = "C:\ControlActivos\CONSULTA.xls"

        Try
            ' The previous export is deleted first; a failed delete is taken to mean the file is
            ' still open.
            If System.IO.File.Exists(pathFile) Then
                System.IO.File.Delete(pathFile)
            End If
        Catch ex As Exception
            MessageBox.Show("Cierre el documento CONSULTA antes de volver a generar", "TortebexTrack")
            Me.Cursor = Cursors.Arrow
            Exit Sub
        End Try

        ' The export is skipped when the grid holds no rows or only the new-row placeholder.
        If Grid.RowCount > 0 AndAlso Not (Grid.RowCount = 1 AndAlso Grid.Rows(0).IsNewRow) Then
            frmAreas.ExportToExcel(Grid, pathFile)


        End If
        Try
            ' Errors while opening the file, such as the file being missing after a skipped
            ' export, are ignored.
            System.Diagnostics.Process.Start("C:\ControlActivos\CONSULTA.xls")
        Catch ex As Exception

        End Try
        Me.Cursor = Cursors.Default
    End Sub
End Class
