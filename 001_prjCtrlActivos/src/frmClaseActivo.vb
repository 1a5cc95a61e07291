' Maintains the asset-class table through one form. A grid lists rows from tblClaseActivo, and
' entering a row copies its name, SAP code and id into the text boxes and into idselec. Toolbar
' buttons switch between browse and edit modes. The ismod flag, set by Modificar and cleared by
' Cancelar or Guardar, decides whether saving builds an UPDATE or an INSERT batch. Saving,
' deleting and searching all reload the grid through Consultar, and leaving edit mode goes through
' lfHabilitarControles so that permissions are applied again.
Imports System.Data.SqlClient


Public Class frmClaseActivo

    ''' <summary>
    ''' True only between a Modificar click and the next save or cancel; tsbGuardar_Click reads it
    ''' to choose UPDATE over INSERT.
    ''' </summary>
    Dim ismod As Boolean = False
    ''' <summary>
    ''' Id of the row last entered in the grid, used in the WHERE clause of update and delete; it
    ''' starts as an empty string.
    ''' </summary>
    Dim idselec As String = ""

    Private Sub tsbNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbNuevo.Click
        lfHabilitarControles(True)
        txtNombre.Text = ""
        txtSociedad.Text = ""
    End Sub

    ''' <summary>
    ''' True enters edit mode: text boxes are enabled, Guardar and Cancelar are shown, and the other
    ''' buttons and the grid are locked. The grid is disabled so that a RowEnter cannot overwrite
    ''' the fields being edited.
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

        ' Permissions are checked only on the way back to browse mode, after the buttons were
        ' re-enabled above, so lfVerificarPermisos decides last which buttons stay usable.
        If Not pbolEnabled Then
            lfVerificarPermisos(pEnumCatPermisos.epcClaseActivo)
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
    ''' Tag keeps the value as loaded. Any exception, such as a row index with no row or a missing
    ''' column, is swallowed and can leave the fields partly filled.
    ''' </summary>
    Private Sub lfCargarItemDesdeGrid(ByVal pintRowIndex As Integer)
        Try
            txtNombre.Text = Convert.ToString(Grid.Rows(pintRowIndex).Cells("ClaseActivo").Value)
            txtNombre.Tag = txtNombre.Text

            txtSociedad.Text = Convert.ToString(Grid.Rows(pintRowIndex).Cells("CodigoSAP").Value)
            txtSociedad.Tag = txtSociedad.Text

            idselec = Grid.Rows(pintRowIndex).Cells("idClaseActivo").Value
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Grid_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.RowEnter
        lfCargarItemDesdeGrid(e.RowIndex)
    End Sub

    ''' <summary>
    ''' Fills a new DataSet from the given SELECT and binds its first table to the grid. A fill
    ''' error is shown in a message box, and the grid keeps its previous source.
    ''' </summary>
    Sub Consultar(consulta As String)
        Dim conn As New AccesoBD
        Dim cnn As String = ""
        Dim Sql As String = ""

        Sql = consulta
        cnn = conn.Cadena
        Dim dap As New SqlClient.SqlDataAdapter(Sql, cnn)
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
            Grid.Columns("idClaseActivo").Visible = False
            ' Subtracting one discounts the new-row placeholder at the end of the grid. For
            ' example, 5 data rows give 6 grid rows and the label shows "Total: 5".
            lblTot.Text = "Total: " & Val(Grid.Rows.Count - 1).ToString
        Catch ex As Exception
        End Try
    End Sub

    Private Sub frmClaseActivo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.WindowState = FormWindowState.Maximized
        lfHabilitarControles(False)

        Try
            Consultar("Select idClaseActivo, NombreCA as ClaseActivo, CodigoSAP from tblClaseActivo")
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        End Try

        txtNombre.Enabled = False
        txtSociedad.Enabled = False
    End Sub

    Private Sub tsbGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbGuardar.Click
        ' A blank name makes the click do nothing, and the form stays in edit mode.
        If txtNombre.Text.Trim.Length > 0 Then
            Dim Sql As String = ""

            If ismod Then

                ' If no row already has the new upper-cased name, both the name and the SAP code
                ' are updated. Otherwise, including when the row keeps its own name, only the SAP
                ' code changes, so names stay unique. Val reads a leading number, so "12ab"
                ' becomes 12 and "ab" becomes 0.
                Sql &= "IF (NOT EXISTS(SELECT * FROM tblClaseActivo WHERE NombreCA = '" & txtNombre.Text.Trim.ToUpper.Replace("'", "''") & "')) "
                Sql &= "  BEGIN"
                Sql &= " UPDATE tblClaseActivo SET NombreCA = '" & txtNombre.Text.Trim.ToUpper.Replace("'", "''") & "', CodigoSAP = " & Val(txtSociedad.Text) & " "
                Sql &= " WHERE idClaseActivo = " & idselec
                Sql &= " END"
                Sql &= " ELSE "
                Sql &= " BEGIN"
                Sql &= " UPDATE tblClaseActivo SET CodigoSAP = " & Val(txtSociedad.Text) & " "
                Sql &= " WHERE idClaseActivo = " & idselec
                Sql &= " END"

            Else
                ' The insert runs only when the upper-cased name is not taken; otherwise the batch
                ' changes nothing.
                Sql &= "IF (NOT EXISTS(SELECT * FROM tblClaseActivo WHERE NombreCA = '" & txtNombre.Text.Trim.ToUpper.Replace("'", "''") & "')) "
                Sql &= "  BEGIN"
                Sql &= " INSERT INTO tblClaseActivo(NombreCA, CodigoSAP) "
                Sql &= " VALUES('" & txtNombre.Text.Trim.ToString.ToUpper.Replace("'", "''") & "', " & Val(txtSociedad.Text) & ") "
                Sql &= "END"
            End If

            ' Cleared before executing, so the next save after Nuevo builds an insert even if this
            ' one fails.
            ismod = False

            Try
                Sql = pfExecQuery(Sql, Nothing)
                ' The result is read from the text pfExecQuery returns: if that text contains a
                ' "0", the save is reported as not done.
                If Sql.Contains("0") Then
                    MessageBox.Show("Datos no insertados")
                Else
                    MessageBox.Show("Datos insertados correctamente!")
                End If
            Catch ex As Exception
                MessageBox.Show("Error al insertar")
            End Try
            Try
                Consultar("Select idClaseActivo, NombreCA as ClaseActivo, CodigoSAP from tblClaseActivo")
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

    Private Sub cmdBusquedaNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBusquedaNext.Click
        Try
            Consultar("Select idClaseActivo, NombreCA as ClaseActivo, CodigoSAP from tblClaseActivo where NombreCA like '%" & txtbus.Text.Trim.ToUpper.Replace("'", "''") & "%'")
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        End Try
    End Sub

    Private Sub tsbEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbEliminar.Click
        Dim Sql As String = ""
        If idselec Is Nothing Then Exit Sub

        ' Here the id is written as a quoted literal, whereas the update inserts it unquoted.
        Sql = "DELETE FROM tblClaseActivo where idClaseActivo = '" & idselec.Replace("'", "''") & "'"
        ' Deletion is refused while any tblTipoActivo row references this class. lfGetDato returns
        ' the conteo column, and Val turns that text into a number.
        If Val(lfGetDato("Select count(idClaseActivo) as conteo from tblTipoActivo where idClaseActivo = '" & idselec.Replace("'", "''") & "'", "conteo")) > 0 Then
            MessageBox.Show("Este Dato lo contiene algún elemento de la tabla de Tipo de Activo", "TortebexTrack")
        Else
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
                Consultar("Select idClaseActivo, NombreCA as ClaseActivo, CodigoSAP from tblClaseActivo")
            Catch ex As Exception
                MessageBox.Show(ex.Message.ToString)
            End Try
        End If
    End Sub

    Private Sub tsbExportarListado_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbExportarListado.Click
        Cursor = Cursors.WaitCursor
        Dim ruta As String = "C:\ControlActivos\CONSULTA.xls"
        Try
            ' The previous export is deleted first. If the delete fails, the file is taken to be
            ' open elsewhere, so the export stops and the cursor is reset.
            If IO.File.Exists(ruta) Then
                IO.File.Delete(ruta)
            End If
        Catch ex As Exception
            MessageBox.Show("Cierre el documento CONSULTA antes de volver a generar", "TortebexTrack")
            Cursor = Cursors.Arrow
            Exit Sub
        End Try

        ' Exports only when the grid has at least one real row; a grid holding only the new-row
        ' placeholder counts as empty.
        If Grid.RowCount > 0 AndAlso Not (Grid.RowCount = 1 AndAlso Grid.Rows(0).IsNewRow) Then
            frmAreas.ExportToExcel(Grid, ruta)
        End If
        Try
            ' Opens the file with its associated program. Errors are ignored, for example when
            ' nothing was exported and no file exists.
            System.Diagnostics.Process.Start("C:\ControlActivos\CONSULTA.xls")
        Catch ex As Exception
        End Try
        Cursor = Cursors.Default
    End Sub
End Class
