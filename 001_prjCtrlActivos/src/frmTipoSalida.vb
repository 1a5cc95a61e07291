' Maintains the tblTipoSalida catalog from one form: a grid lists every row, and moving onto a row
' copies its name and five bit flags into the text box and check boxes. Toolbar buttons create,
' edit, delete, export or set the bloqueado flag of the row last entered. Two fields carry state
' between handlers: idselec names the target row, and ismod chooses between an UPDATE and a
' guarded INSERT on save. Nuevo or Modificar enter edit mode, and Guardar or Cancelar leave it.
' Each write ends by calling Consultar, so the grid is reloaded from the table.
Imports System.Data.SqlClient
Public Class frmTipoSalida
    Dim File As Object
    Dim ismod As Boolean = False
    Dim idselec As String = ""
    ''' <summary>
    ''' Nuevo is enabled only outside edit mode, where Cancelar, Guardar or Load have left ismod
    ''' False, so the save that follows takes the insert path.
    ''' </summary>
    Private Sub tsbNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbNuevo.Click
        checkDes.Checked = False
        checkFac.Checked = False
        checkPro.Checked = False
        checkUN.Checked = False
        checUbi.Checked = False
        lfHabilitarControles(True)
        txtNombre.Text = ""
    End Sub

    ''' <summary>
    ''' True locks the grid and the Nuevo, Modificar and Eliminar buttons and shows Guardar and
    ''' Cancelar, and False reverses this. The check boxes are never toggled here.
    ''' </summary>
    Private Sub lfHabilitarControles(ByVal pbolEnabled As Boolean)
        tsbNuevo.Enabled = Not pbolEnabled
        tsbModificar.Enabled = Not pbolEnabled
        tsbEliminar.Enabled = Not pbolEnabled
        tsbGuardar.Visible = pbolEnabled
        tsbCancelar.Visible = pbolEnabled
        txtNombre.Enabled = pbolEnabled
        txtNombre.ReadOnly = Not pbolEnabled
        ' A disabled grid cannot be moved, so RowEnter cannot overwrite the fields or change
        ' idselec while an edit is open.
        Grid.Enabled = Not pbolEnabled
        ' This call comes after the plain re-enable above, so whatever it sets on the toolbar is
        ' applied last.
        If Not pbolEnabled Then Call lfVerificarPermisos(pEnumCatPermisos.epcTipoSalida)
    End Sub

    Private Sub tsbCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbCancelar.Click
        ismod = False
        Call lfHabilitarControles(False)
    End Sub
    ''' <summary>
    ''' Modificar reuses the values RowEnter already loaded, and the update is keyed on the current
    ''' idselec.
    ''' </summary>
    Private Sub tsbModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbModificar.Click
        ' This stays True until the next save or Cancelar.
        ismod = True
        Call lfHabilitarControles(True)
    End Sub

    ''' <summary>
    ''' Errors are swallowed. If the name cell is DBNull or a column is missing, the fields after it
    ''' keep the previous row's values.
    ''' </summary>
    Private Sub lfCargarItemDesdeGrid(ByVal pintRowIndex As Integer)
        Try
            ' This is set first, so idselec always belongs to the row being loaded.
            idselec = Grid.Rows(pintRowIndex).Cells("idTipoSalida").Value
            txtNombre.Text = Grid.Rows(pintRowIndex).Cells("TipoSalida").Value
            txtNombre.Tag = txtNombre.Text
            checkDes.Checked = lfValorBit(Grid.Rows(pintRowIndex).Cells("Deshabilita").Value)
            checkFac.Checked = lfValorBit(Grid.Rows(pintRowIndex).Cells("Factura").Value)
            checkPro.Checked = lfValorBit(Grid.Rows(pintRowIndex).Cells("Proveedor").Value)
            checkUN.Checked = lfValorBit(Grid.Rows(pintRowIndex).Cells("CambiaUN").Value)
            checUbi.Checked = lfValorBit(Grid.Rows(pintRowIndex).Cells("CambiaUbi").Value)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' DBNull gives False and other values go through CBool, so 1 or True give True and 0 gives
    ''' False. A value CBool cannot convert, such as "abc", is caught and also gives False.
    ''' </summary>
    Private Function lfValorBit(ByVal pobjValor As Object) As Boolean
        Try
            Return Not IsDBNull(pobjValor) AndAlso CBool(pobjValor)
        Catch
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Outside edit mode this keeps the text box, the check boxes and idselec matched to the
    ''' current row.
    ''' </summary>
    Private Sub Grid_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.RowEnter
        Call lfCargarItemDesdeGrid(e.RowIndex)
    End Sub

    ''' <summary>
    ''' Runs any query text through a SqlDataAdapter on the connection string from AccesoBD.Cadena
    ''' and binds the first table to the grid. If Fill fails, the message is shown and the grid
    ''' keeps its old data source.
    ''' </summary>
    Public Sub Consultar(ByVal consulta As String)
        Dim bd As New AccesoBD
        Dim conn As String = ""
        Dim sql As String = ""
        sql = consulta
        conn = bd.Cadena
        Dim da1 As SqlDataAdapter = New SqlDataAdapter(sql, conn)
        Dim ds As DataSet = New DataSet
        Try
            da1.Fill(ds, "tabla1")
            da1.Dispose()
            Grid.DataSource = ds.Tables(0)
        Catch ex As Exception
            da1.Dispose()
            MessageBox.Show(ex.Message)
        End Try
        Try
            ' This is a separate Try, so a result without this column does not raise.
            Me.Grid.Columns("idTipoSalida").Visible = False
        Catch
        End Try
    End Sub

    Private Sub frmTipoSalida_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.WindowState = FormWindowState.Maximized
        ' Browse mode is set before loading, so the grid is enabled when rows arrive.
        Call lfHabilitarControles(False)
        Try
            Call Consultar("Select * from tblTipoSalida")
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        End Try
        txtNombre.Enabled = False
    End Sub

    ''' <summary>
    ''' Each flag becomes the text "0" or "1" and is written as a bare SQL literal. With only
    ''' Factura and Ubicación checked, the values are CambiaUN 0, Factura 1, Deshabilita 0,
    ''' Proveedor 0 and CambiaUbi 1.
    ''' </summary>
    Private Sub tsbGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbGuardar.Click
        Dim existuni As String = "0"
        Dim fact As String = "0"
        Dim deshabilitabien As String = "0"
        Dim proveedorentrega As String = "0"
        Dim cambia_ubicación As String = "0"
        If checkUN.Checked Then
            existuni = "1"
        End If
        If checkDes.Checked Then
            deshabilitabien = "1"
        End If
        If checkPro.Checked Then
            proveedorentrega = "1"
        End If
        If checkFac.Checked Then
            fact = "1"
        End If
        If checUbi.Checked Then
            cambia_ubicación = "1"
        End If

        ' An empty box saves nothing and the form stays in edit mode. The length is taken after
        ' Trim, so spaces alone do not pass.
        If txtNombre.Text.Trim.Length > 0 Then
            Dim bd As String = ""
            If ismod = True Then
                ' The name is trimmed, upper-cased and has single quotes doubled, so " o'neil " is
                ' sent as 'O''NEIL' and stored as O'NEIL.
                bd &= " UPDATE tblTipoSalida SET TipoSalida = '" & txtNombre.Text.Trim.ToUpper.Replace("'", "''") & "' "
                bd &= ", CambiaUN = " & existuni
                bd &= ", Factura = " & fact
                bd &= ", Deshabilita = " & deshabilitabien
                bd &= ", Proveedor = " & proveedorentrega
                bd &= ", CambiaUbi = " & cambia_ubicación
                bd &= " WHERE idTipoSalida = " & idselec

            Else
                ' The insert only runs when no row already has the same upper-cased name, so a
                ' duplicate inserts nothing. The update path has no such check.
                bd &= "IF (NOT EXISTS(SELECT * FROM tblTipoSalida WHERE TipoSalida = '" & txtNombre.Text.Trim.ToUpper.Replace("'", "''") & "')) "
                bd &= "  BEGIN"
                bd &= " INSERT INTO tblTipoSalida(TipoSalida, CambiaUN, Factura, Deshabilita, Proveedor, CambiaUbi) "
                bd &= " VALUES('" & txtNombre.Text.Trim.ToString.ToUpper.Replace("'", "''") & "'"
                bd &= ", " & existuni
                bd &= ", " & fact
                bd &= ", " & deshabilitabien
                bd &= ", " & proveedorentrega
                bd &= ", " & cambia_ubicación
                bd &= ") "
                bd &= "END"
            End If
            ' ismod is cleared before execution, so the form returns to insert mode even if the
            ' statement fails.
            ismod = False
            Try
                bd = pfExecQuery(bd, Nothing)
                ' The message depends only on whether the returned text contains a "0" anywhere.
                If bd.Contains("0") Then
                    MessageBox.Show("Datos no insertados")
                Else
                    MessageBox.Show("Datos insertados correctamente!")
                End If
            Catch ex As Exception
                MessageBox.Show("Error al insertar")
            End Try
            Try
                Call Consultar("Select * from tblTipoSalida")
            Catch ex As Exception
                MessageBox.Show(ex.Message.ToString)
            End Try
            ' Browse mode is restored whatever the outcome, but only when the name was non-empty.
            Call lfHabilitarControles(False)
        End If
    End Sub

    Private Sub Grid_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.CellContentClick
    End Sub

    Private Sub tsbSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Deletes the row named by idselec without a confirmation prompt. Here the id is quoted, while
    ''' the update and bloqueado statements pass it bare.
    ''' </summary>
    Private Sub tsbEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbEliminar.Click
        Dim bd As String
        bd = ""
        bd = "DELETE FROM tblTipoSalida where idTipoSalida = '" & idselec & "'"
        Try
            bd = pfExecQuery(bd, Nothing)
            If bd.Contains("0") Then
                MessageBox.Show("Operación no realizada")
            Else
                MessageBox.Show("Dato eliminado correctamente!")
            End If
        Catch ex As Exception
            MessageBox.Show("Error al eliminar")
        End Try
        Try
            Call Consultar("Select * from tblTipoSalida")
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Any old file at the fixed path is deleted first. If the delete fails, for example because
    ''' the file is open in another program, a message is shown, the cursor is restored and the
    ''' export stops.
    ''' </summary>
    Private Sub tsbExportarListado_Click(sender As Object, e As EventArgs) Handles tsbExportarListado.Click
        Me.Cursor = Cursors.WaitCursor
        Dim lstrFile As String = "C:\ControlActivos\CONSULTA.xls"
        Try
            If System.IO.File.Exists(lstrFile) = True Then
                System.IO.File.Delete(lstrFile)
            End If
        Catch ex As Exception
            MessageBox.Show("Cierre el documento CONSULTA antes de volver a generar", "TortebexTrack")
            Me.Cursor = Cursors.Arrow
            Exit Sub
        End Try
        ' The export is skipped when the grid is empty or holds only the new-row placeholder. The
        ' file is still opened afterwards, and a failure to open it is ignored.
        If Grid.RowCount > 0 AndAlso Not (Grid.RowCount = 1 AndAlso Grid.Rows(0).IsNewRow) Then
            ' The work is delegated to a shared method on the frmAreas default instance.
            Call frmAreas.ExportToExcel(Grid, lstrFile)
        End If
        Try
            Process.Start("C:\ControlActivos\CONSULTA.xls")
        Catch ex As Exception
        End Try

        ' A finished export sets the cursor to Default, while the early exit above sets it to
        ' Arrow.
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' After confirmation this sets bloqueado to 0 for the selected row, and an empty idselec is
    ''' rejected. The result of pfExecQuery is not checked, so the success message always follows.
    ''' </summary>
    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        If idselec.Length <= 0 Then
            MessageBox.Show("Seleccione nuevamente el dato de la tabla")
            Exit Sub
        End If
        If MessageBox.Show("Desea mostrar en control de bienes este dato?.", "Tortebex-Track", MessageBoxButtons.YesNo) = DialogResult.Yes Then
            Dim sqm As String = ""
            sqm = "update tblTipoSalida set bloqueado=0 where idTipoSalida=" & idselec
            sqm = pfExecQuery(sqm, Nothing)
            MessageBox.Show("Se ha cambiado el estado")
        Else
            MessageBox.Show("Proceso cancelado")
            Exit Sub
        End If
        Try
            Call Consultar("Select * from tblTipoSalida")
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' This mirrors the button above but sets bloqueado to 1. Answering No exits before the grid is
    ''' reloaded.
    ''' </summary>
    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        If idselec.Length <= 0 Then
            MessageBox.Show("Seleccione nuevamente el dato de la tabla")
            Exit Sub
        End If
        If MessageBox.Show("Desea ocultar este dato para los controles de bienes?.", "Tortebex-Track", MessageBoxButtons.YesNo) = DialogResult.Yes Then
            Dim sqm As String = ""
            sqm = "update tblTipoSalida set bloqueado=1 where idTipoSalida=" & idselec
            sqm = pfExecQuery(sqm, Nothing)
            MessageBox.Show("Se ha ocultado el dato")
        Else
            MessageBox.Show("Proceso cancelado")
            Exit Sub
        End If
        Try
            Call Consultar("Select * from tblTipoSalida")
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        End Try
    End Sub
End Class
