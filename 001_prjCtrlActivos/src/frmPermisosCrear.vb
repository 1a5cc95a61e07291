''' <summary>
''' Maintains the permission catalog in tblPermisos through a two-column grid. On load, the rows are
''' read in perId order. The user edits them through a right-click menu that adds, removes or
''' bulk-inserts rows. Accept deletes the whole table and re-inserts the grid rows inside one
''' transaction, numbering perId by grid position. A separate button rebuilds the table from a fixed
''' list of sections. The column names set in lfCargarDatos are the keys lfGuardarDatos reads cells
''' by, so loading must happen before saving.
''' </summary>
Public Class frmPermisosCrear
    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        Me.Close()
    End Sub

    Private Sub AgregarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AgregarToolStripMenuItem.Click
        If Me.dgvPermisos.SelectedCells.Count = 0 Then
            ' With nothing selected, a blank row goes in at the top.
            Me.dgvPermisos.Rows.Insert(0)
        Else
            ' Inserting at the selected row's index puts the blank row above it and pushes the
            ' selected row down.
            Me.dgvPermisos.Rows.Insert(Me.dgvPermisos.SelectedCells.Item(0).RowIndex)
        End If

    End Sub

    Private Sub dgvPermisos_CellMouseDown(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgvPermisos.CellMouseDown
    End Sub

    Private Sub EliminarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EliminarToolStripMenuItem.Click
        If Me.dgvPermisos.SelectedCells.Count = 0 Then
            Exit Sub
        Else
            ' The last row is never removed, which matches the save loop stopping before the last
            ' row.
            If Me.dgvPermisos.SelectedCells.Item(0).RowIndex = Me.dgvPermisos.RowCount - 1 Then Exit Sub
            Me.dgvPermisos.Rows.Remove(Me.dgvPermisos.Rows(Me.dgvPermisos.SelectedCells.Item(0).RowIndex))
        End If
    End Sub

    Private Sub dgvPermisos_MouseDown(sender As Object, e As MouseEventArgs) Handles dgvPermisos.MouseDown
        If e.Button = MouseButtons.Right Then
            ' e.X and e.Y are relative to the grid, so the menu opens at the click point.
            Me.ContextMenuStrip1.Show(Me.dgvPermisos, e.X, e.Y)
        End If
    End Sub

    Private Sub frmPermisosCrear_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.WindowState = FormWindowState.Maximized
        Call lfCargarDatos()
    End Sub


    Private Sub lfCargarDatos()
        Const cnstOrdenColumnas As String = "ORDER BY perId ASC"

        Dim dtsDatos As DataSet
        Dim strSelect As String

        Me.dgvPermisos.Columns.Clear()
        ' These names are the cell keys used when saving; renaming them here breaks
        ' lfGuardarDatos.
        Me.dgvPermisos.Columns.Add("perNombre", "Nombre")
        Me.dgvPermisos.Columns.Add("perDescripcion", "Descripcion")

        strSelect = "SELECT * FROM tblPermisos " & cnstOrdenColumnas
        dtsDatos = pfExecQuerySelect(strSelect, Nothing)

        Me.dgvPermisos.Rows.Clear()

        ' A Nothing result from the query leaves the grid empty instead of failing.
        If Not dtsDatos Is Nothing Then
            Dim dr As DataRow

            For Each dr In dtsDatos.Tables(0).Rows
                Me.dgvPermisos.Rows.Add(dr("perNombre"), dr("perDescripcion"))
            Next
        End If
    End Sub

    Private Sub lfGuardarDatos()
        Dim i As Integer
        Dim intFilas As Integer
        Dim cmd As System.Data.SqlClient.SqlCommand = New System.Data.SqlClient.SqlCommand()
        Dim con As SqlClient.SqlConnection
        Dim dr As DataGridViewRow
        Dim trn As SqlClient.SqlTransaction

        Dim strSQL As String

        con = pfAbrirConexionEx()
        con.Open()
        cmd.CommandType = CommandType.Text
        ' The single command carries both the connection and the transaction, so every pfExecQuery
        ' call below runs inside that transaction.
        cmd.Connection = con
        trn = con.BeginTransaction()
        cmd.Transaction = trn
        Try

        '--Borrar contenido 
        strSQL = "DELETE FROM tblPermisos"
        ' The delete and the re-inserts commit together, so a failed insert rolls back the delete
        ' too.
        pfExecQuery(strSQL, cmd)

        '--Catalogo
        intFilas = Me.dgvPermisos.RowCount
        ' Stopping at RowCount - 2 leaves out the last row. For example, 4 grid rows give indices
        ' 0 to 2 and perId values 1 to 3, so ids follow display order, and the next load reads
        ' them back in that order.
        For i = 0 To intFilas - 2
            dr = Me.dgvPermisos.Rows(i)
            strSQL = "INSERT INTO tblPermisos ("
            strSQL = strSQL & "perId"
            strSQL = strSQL & ", perNombre"
            strSQL = strSQL & ", perDescripcion"
            ' Doubling single quotes keeps names that contain an apostrophe inside the SQL
            ' literal. Convert.ToString turns an empty cell's Nothing into an empty string.
            strSQL = strSQL & ") VALUES (" & i + 1 & "" & ", '" & Replace(Convert.ToString(dr.Cells("perNombre").Value), "'", "''") & "'" & ", '" & Replace(Convert.ToString(dr.Cells("perDescripcion").Value), "'", "''") & "'" & ")"
            pfExecQuery(strSQL, cmd)
        Next
            trn.Commit()
        Catch
            ' Rollback is attempted only while the transaction is still tied to a connection.
            ' Throw then passes the original error on to the caller.
            If trn.Connection IsNot Nothing Then trn.Rollback()
            Throw
        End Try

        con.Close()
        con = Nothing
    End Sub

    Private Sub cmdAceptar_Click(sender As Object, e As EventArgs) Handles cmdAceptar.Click
        Me.Cursor = Cursors.WaitCursor
        Call lfGuardarDatos()
        Me.Cursor = Cursors.Default
        ' Close is reached only when saving returned without throwing.
        Me.Close()
    End Sub

    Private Sub cmdMostrarPrincipal_Click(sender As Object, e As EventArgs) Handles cmdMostrarPrincipal.Click
        frmPrincipalEx.Show()
    End Sub

    Private Sub InsertarFullToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles InsertarFullToolStripMenuItem.Click
        Dim strNombre As String
        Try
            strNombre = InputBox("Introduzca el nombre del apartado:", "Nuevo Apartado")
            ' InputBox returns an empty string on Cancel, which ends the action.
            If strNombre = "" Then Exit Sub
            Call lfInsertarFull(strNombre)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub InsertarEnCadenaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles InsertarEnCadenaToolStripMenuItem.Click
        Dim strNombre As String
        Try
            ' The loop repeats until an empty name is entered. Each block goes in where the
            ' selection points, and lfInsertarFull moves the selection below the new block, so
            ' consecutive sections stay in entry order.
            Do
                strNombre = InputBox("Introduzca el nombre del apartado:", "Nuevo Apartado")
                If strNombre = "" Then Exit Sub
                Call lfInsertarFull(strNombre)
            Loop
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The debugger steps over this method instead of into it.
    ''' </summary>
    <DebuggerStepThrough()> _
    Private Sub lfInsertarFull(pstrNombre As String)
        Dim intRow As Integer

        intRow = If(Me.dgvPermisos.SelectedCells.Count = 0, 0, Me.dgvPermisos.SelectedCells.Item(0).RowIndex)
        Me.dgvPermisos.Rows.Insert(intRow, pstrNombre, "Acceso a " & pstrNombre)
        intRow += 1
        Me.dgvPermisos.Rows.Insert(intRow, pstrNombre & " - Nuevo", "Alta de " & pstrNombre)
        intRow += 1
        Me.dgvPermisos.Rows.Insert(intRow, pstrNombre & " - Modificar", "Modificacion de " & pstrNombre)
        intRow += 1
        Me.dgvPermisos.Rows.Insert(intRow, pstrNombre & " - Eliminar", "Eliminacion de " & pstrNombre)
        intRow += 1
        Me.dgvPermisos.Rows.Insert(intRow, pstrNombre & " - Listado", "Listado de " & pstrNombre)
        ' If no row exists past the block, this throws, and the callers' empty Catch blocks
        ' swallow the error.
        Me.dgvPermisos.Rows.Item(intRow + 1).Selected = True
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim i As Integer
        Dim cmd As System.Data.SqlClient.SqlCommand = New System.Data.SqlClient.SqlCommand()
        Dim con As SqlClient.SqlConnection
        Dim strSQL As String
        Dim trn As SqlClient.SqlTransaction

        con = pfAbrirConexionEx()
        con.Open()
        cmd.CommandType = CommandType.Text
        cmd.Connection = con
        ' As in saving, the delete and the inserts are one transaction, so a failed insert
        ' leaves the table as it was.
        trn = con.BeginTransaction()
        cmd.Transaction = trn
        Try

        strSQL = "DELETE FROM tblPermisos"
        pfExecQuery(strSQL, cmd)

        ' Each of these 20 sections gets four permission rows.
        Dim strSections() As String = {"Bienes", "Area", "Clase de Activo", "Clave Region", "Empresa", "Estado de Conservacion", "Marca", "Estatus Activo", "Estatus Baja", "Tipo Conciliación", "Depreciación", "Tipo Usuario", "Edificios", "Pisos", "Ubicacion", "Categoria Equipo", "Tipo Equipamiento", "Puesto", "Empleados", "Usuarios"}
        Dim iteration As Integer = 1

        For i = 0 To strSections.Length - 1
            strSQL = "INSERT INTO tblPermisos (perId, perNombre, perDescripcion"
            strSQL = strSQL & ") VALUES (" & iteration & ",'" & strSections(i) & "','Ver ventana de " & strSections(i) & "')"
            pfExecQuery(strSQL, cmd)
            strSQL = "INSERT INTO tblPermisos (perId, perNombre, perDescripcion"
            strSQL = strSQL & ") VALUES (" & iteration + 1 & ",'" & strSections(i) & " - Crear','Crear " & strSections(i) & "')"
            pfExecQuery(strSQL, cmd)
            strSQL = "INSERT INTO tblPermisos (perId, perNombre, perDescripcion"
            strSQL = strSQL & ") VALUES (" & iteration + 2 & ",'" & strSections(i) & " - Modificar','Modificar " & strSections(i) & "')"
            pfExecQuery(strSQL, cmd)
            strSQL = "INSERT INTO tblPermisos (perId, perNombre, perDescripcion"
            strSQL = strSQL & ") VALUES (" & iteration + 3 & ",'" & strSections(i) & " - Eliminar','Eliminar " & strSections(i) & "')"
            pfExecQuery(strSQL, cmd)
            ' The step is 5 but only four ids are used per section, so the ids run 1–4, 6–9 and so
            ' on, and the 20th section gets 96–99.
            iteration += 5
        Next
            trn.Commit()
        Catch
            If trn.Connection IsNot Nothing Then trn.Rollback()
            Throw
        End Try

        ' The connection is closed only after a successful commit.
        con.Close()
        con = Nothing
    End Sub

End Class
