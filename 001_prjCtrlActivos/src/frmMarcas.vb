Imports System.Data.SqlClient
Imports TortebexInfoSystem

''' <summary>
''' Maintains the brand catalogue table tblMarca through a grid and one name box. Entering a grid
''' row copies its name and id into txtNombre and idselec, and the toolbar switches between browse
''' mode and edit mode through lfHabilitarControles. Nuevo and Modificar set ismod, which Guardar
''' reads to choose between INSERT and UPDATE. Guardar and Eliminar build SQL text, run it through
''' pfExecQuery and reload the grid with Consultar. Modificar and Eliminar act on whichever row was
''' last entered, so that row must be selected first.
''' </summary>
Public Class frmMarcas

    ''' <summary>
    ''' True only from Modificar until Guardar, which resets it. Nuevo and Modificar both set it
    ''' before any save, so Cancelar leaves it unchanged.
    ''' </summary>
    Dim ismod As Boolean = False
    ''' <summary>
    ''' Id of the row last entered in the grid; it is spliced into the UPDATE, DELETE and
    ''' usage-count queries.
    ''' </summary>
    Dim idselec As String = ""

    Private Sub tsbNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbNuevo.Click
        ismod = False
        lfHabilitarControles(True)
        txtNombre.Text = ""
    End Sub

    ''' <summary>
    ''' True means edit mode: the other toolbar actions are off, Guardar and Cancelar are shown, and
    ''' the grid is locked so idselec cannot change during an edit. False means browse mode.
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
        If pbolEnabled = False Then
            ' Runs after the assignments above, so whatever it sets on the controls is not
            ' overwritten by them.
            lfVerificarPermisos(pEnumCatPermisos.epcMarcas)
        End If


    End Sub

    Private Sub tsbCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbCancelar.Click
        lfHabilitarControles(False)
    End Sub

    Private Sub tsbModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbModificar.Click
        ismod = True
        lfHabilitarControles(True)
    End Sub

    Private Sub lfCargarItemDesdeGrid(ByVal pintRowIndex As Integer)
        Try
            ' Cell values are Objects and are converted implicitly. A null cell or a bad index
            ' throws, and the empty Catch then keeps the previous name and id.
            txtNombre.Text = Grid.Rows(pintRowIndex).Cells("NombreMarca").Value
            ' Tag keeps the name as loaded, apart from later edits in the box.
            txtNombre.Tag = txtNombre.Text
            idselec = Grid.Rows(pintRowIndex).Cells("idMarca").Value

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Fires on every change of current row, including when Consultar rebinds the grid, so the box
    ''' and idselec follow the current row.
    ''' </summary>
    Private Sub Grid_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.RowEnter
        lfCargarItemDesdeGrid(e.RowIndex)

    End Sub
    ''' <summary>
    ''' Runs any SELECT text with the connection string from AccesoBD and binds the first result
    ''' table to the grid. If the query fails, a message is shown and the grid keeps its previous
    ''' source.
    ''' </summary>
    Public Sub Consultar(ByVal consulta As String)

        Dim ocAccesoBD As New AccesoBD
        Dim lstrconex As String = ""
        Dim sql As String = ""
        sql = consulta
        lstrconex = ocAccesoBD.Cadena()

        Dim tabla As SqlDataAdapter = New SqlDataAdapter(sql, lstrconex)
        Dim datos As DataSet = New DataSet
        Try
            tabla.Fill(datos, "tabla1")
            tabla.Dispose() 'cerrar la tabla
            Grid.DataSource = datos.Tables(0)
        Catch ex As Exception
            tabla.Dispose() 'cerrar la tabla
            MessageBox.Show(ex.Message)
        End Try

        Try
            ' Errors here are ignored, for example when the column is absent after a failed query.
            Grid.Columns("idMarca").Visible = False
            ' Subtracts one for the grid's blank new-row line, so 5 brands plus that line show
            ' "Total: 5".
            lblTot.Text = "Total: " + Val(Grid.Rows.Count - 1).ToString


        Catch ex As Exception

        End Try

    End Sub

    Private Sub frmMarcas_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lfHabilitarControles(False)
        Me.WindowState = FormWindowState.Maximized

        Try

            Call Consultar("Select idMarca, NombreMarca as NombreMarca from tblMarca")
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        End Try

        txtNombre.Enabled = False

    End Sub

    Private Sub tsbGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbGuardar.Click
        ' A blank or all-space name does nothing, and the form stays in edit mode.
        If txtNombre.Text.Trim.Length > 0 Then
            Dim sql As String = ""
            If ismod = True Then
                ' The name is trimmed, uppercased and has its quotes doubled, so O'Neil becomes
                ' 'O''NEIL'. Both branches skip the write when that name already exists, so saving
                ' "Acme" when "ACME" is stored writes nothing.
                sql = sql + "IF (NOT EXISTS(SELECT * FROM tblMarca WHERE NombreMarca = '" + txtNombre.Text.Trim.ToUpper.Replace("'", "''") + "')) "
                sql = sql + "  BEGIN"
                sql = sql + " UPDATE tblMarca SET NombreMarca = '" + txtNombre.Text.Trim.ToUpper.Replace("'", "''") + "' "
                sql = sql + " WHERE idMarca = " + idselec
                sql = sql + " END"
            Else
                sql = sql + "IF (NOT EXISTS(SELECT * FROM tblMarca WHERE NombreMarca = '" + txtNombre.Text.Trim.ToUpper.Replace("'", "''") + "')) "
                sql = sql + "  BEGIN"
                sql = sql + " INSERT INTO tblMarca(NombreMarca) "
                sql = sql + " VALUES('" + txtNombre.Text.Trim.ToString.ToUpper.Replace("'", "''") + "') "
                sql = sql + "END"

            End If

            ' Reset before running the query, so the next save defaults to insert even if this one
            ' fails.
            ismod = False
            Try
                sql = pfExecQuery(sql, Nothing)
                ' Any returned text containing the character 0 is reported as not saved; any other
                ' text is reported as success.
                If sql.Contains("0") Then
                    MessageBox.Show("Datos no insertados")
                Else
                    MessageBox.Show("Datos insertados correctamente!")
                End If


            Catch ex As Exception
                MessageBox.Show("Error al insertar")
            End Try
            Try

                Call Consultar("Select idMarca, NombreMarca as NombreMarca from tblMarca")
            Catch ex As Exception
                MessageBox.Show(ex.Message.ToString)
            End Try
            ' Returns to browse mode whatever the outcome was.
            lfHabilitarControles(False)
        End If

    End Sub

    Private Sub Grid_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.CellContentClick

    End Sub

    Private Sub tsbSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub

    Private Sub tsbEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbEliminar.Click
        Dim sql As String = ""

        ' Counts the tblBien rows that use this brand, and any use blocks the delete. Val turns
        ' empty or non-numeric results into 0.
        Dim myquery As String = "Select count(bieF_Marca) as conteo from tblBien where bieF_Marca = '" + idselec + "'"
        Dim found As Double = Val(lfGetDato(myquery, "conteo"))
        If found > 0 Then
            MessageBox.Show("Esta Dato lo contiene algún elemento de la tabla de bienes", "TortebexTrack")
            Exit Sub
        End If
        ' Here the id is quoted as a string literal, unlike in the UPDATE.
        sql = "DELETE FROM tblMarca where idMarca = '" + idselec + "'"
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
        Try

            Call Consultar("Select idMarca, NombreMarca as NombreMarca from tblMarca")
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        End Try
    End Sub

    Private Sub cmdBusquedaNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBusquedaNext.Click
        Try
            ' Matches the text anywhere in the name, uppercased. An empty box gives '%%' and lists
            ' every brand.
            Call Consultar("Select idMarca, NombreMarca as NombreMarca from tblMarca where NombreMarca like '%" + txtbus.Text.Trim.ToUpper.Replace("'", "''") + "%'")
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        End Try
    End Sub

    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click

    End Sub

    Private Sub txtbus_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtbus.TextChanged

    End Sub

    ''' <summary>
    ''' Lists only brands that no tblBien row references. The left join gives unmatched brands NULL
    ''' T2 columns, and the WHERE keeps just those.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        Try
            Dim myQuery As String = ""

            myQuery += " Select idMarca , NombreMarca  "

            myQuery += " From [tblMarca]  T1"

            myQuery += " Left Outer Join"
            myQuery += " tblBien T2"
            myQuery += " ON   T1.idMarca  = T2.bieF_Marca "


            myQuery += " where T2.bieF_Marca Is null"

            Call Consultar(myQuery)
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        End Try
    End Sub

    Private Sub tsbExportarListado_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbExportarListado.Click
        Dim psNombreArch As String
        Dim pst As String
        Cursor = Cursors.WaitCursor


        ' The old file is deleted first. If deletion fails, usually because the file is open, the
        ' export stops with a message.
        psNombreArch = "C:\ControlActivos\CONSULTA.xls"
        Try

            If IO.File.Exists(psNombreArch) Then
                IO.File.Delete(psNombreArch)
            End If
        Catch generatedExceptionName As Exception
            MessageBox.Show("Cierre el documento CONSULTA antes de volver a generar", "TortebexTrack")
            ' Restores the cursor before leaving, since the normal reset at the end is skipped.
            Me.Cursor = Cursors.Arrow

            Exit Sub
        End Try

        ' Exports only when there is a real row, not just the blank new-row line.
        If Grid.RowCount > 0 AndAlso Not (Grid.RowCount = 1 AndAlso Grid.Rows(0).IsNewRow) Then
            frmAreas.ExportToExcel(Grid, psNombreArch)
        End If


        Try
            pst = "C:\ControlActivos\CONSULTA.xls"
            ' Opens the file with its associated program, and any failure is ignored. This is
            ' attempted even when nothing was exported.
            Process.Start(pst)
        Catch ex As Exception

        End Try

        Me.Cursor = Cursors.Default

    End Sub
End Class
