Imports Microsoft.VisualBasic.Compatibility.VB6

''' <summary>
''' Maintains the rows of tblUsuarios. A grid lists the users, and the edit controls hold the
''' selected row. lblId decides whether saving inserts a new row (empty or zero) or updates the
''' existing one.
''' </summary>
Public Class frmUsuariosEx

#Region "Constructores"

    ''' <summary>
    ''' Returns early while the save button is unavailable, so that Enter and Escape act only in
    ''' edit mode, which lfHabilitarControles(True) turns on. The handlers ignore their sender, so
    ''' passing e there is harmless.
    ''' </summary>
    Private Sub frmUsuariosEx_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        If tsbGuardar.Available = False Then Exit Sub

        If e.KeyCode = Keys.Enter Then
            tsbGuardar_Click(e, New EventArgs)
        End If

        If e.KeyCode = Keys.Escape Then
            tsbCancelar_Click(e, New EventArgs)
        End If
    End Sub

    ''' <summary>
    ''' Starts in browse mode and fills cboFuncionario. lfCargarCatalogoConId receives the display
    ''' column, the id column and the table of employees.
    ''' </summary>
    Private Sub frmUsuariosEx_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call lfHabilitarControles(False)
        Call lfCargarCatalogoConId(cboFuncionario, "funNombre_Usuario", "funId", "tblFuncionarios")

    End Sub

    Private Sub frmUsuariosEx_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Resize

    End Sub

#End Region

#Region "Metodos Generales"

    ''' <summary>
    ''' The LEFT OUTER JOIN keeps users whose usuIdFunc matches no funcionario, and those rows show
    ''' an empty Empleado. The trimmed aliases keep the original column names, so the grid's
    ''' DataPropertyName bindings below find them. funNo_Empleado is selected but never gets a grid
    ''' column.
    ''' </summary>
    Public Sub lfCargarLista()
        Dim lstrSQL As String
        Dim lcnConexion As SqlClient.SqlConnection

        lstrSQL = "SELECT "
        lstrSQL = lstrSQL + "tblUsuarios.usuId"
        lstrSQL = lstrSQL + ", LTrim(RTrim(tblUsuarios.usuNombre)) AS usuNombre"
        lstrSQL = lstrSQL + ", LTrim(RTrim(tblUsuarios.usuPass)) AS usuPass"
        lstrSQL = lstrSQL + ", tblUsuarios.usuIdFunc"
        lstrSQL = lstrSQL + ", LTrim(RTrim(tblUsuarios.usuPermisos)) AS usuPermisos"
        lstrSQL = lstrSQL + ", LTrim(RTrim(tblFuncionarios.funNo_Empleado)) AS funNo_Empleado"
        lstrSQL = lstrSQL + ", LTrim(RTrim(tblFuncionarios.funNombre_Usuario)) AS funNombre_Usuario"
        lstrSQL = lstrSQL + " FROM "
        lstrSQL = lstrSQL + " tblUsuarios LEFT OUTER JOIN tblFuncionarios ON tblUsuarios.usuIdFunc = tblFuncionarios.funId "
        lstrSQL = lstrSQL + " ORDER BY usuNombre ASC "

        lcnConexion = pfAbrirConexionEx()
        Dim oda As New SqlClient.SqlDataAdapter(lstrSQL, lcnConexion)
        Dim ds As New System.Data.DataSet

        Try
            oda.Fill(ds, "Bien")
            ' With automatic columns off, only the six columns added below appear. Clearing the
            ' columns first stops repeated reloads from piling up duplicate columns.
            dgrdLista.AutoGenerateColumns = False
            dgrdLista.AllowUserToAddRows = False
            dgrdLista.AllowUserToDeleteRows = False
            dgrdLista.AllowUserToOrderColumns = False
            dgrdLista.AllowUserToResizeRows = False
            dgrdLista.Columns.Clear()
            dgrdLista.DataSource = ds.Tables("Bien")
            ' These column names are the cell keys that lfCargarItemDesdeGrid and lfModificar read
            ' and write, so renaming one here breaks them.
            dgrdLista.Columns.Add("usuId", "usuId")
            dgrdLista.Columns.Add("usuNombre", "Nombre")
            dgrdLista.Columns.Add("usuPass", "Password")
            dgrdLista.Columns.Add("usuIdFunc", "Id Funcionario")
            dgrdLista.Columns.Add("usuPermisos", "Permisos")
            dgrdLista.Columns.Add("funNombre_Usuario", "Empleado")

            dgrdLista.Columns("usuId").DataPropertyName = "usuId"
            dgrdLista.Columns("usuNombre").DataPropertyName = "usuNombre"
            dgrdLista.Columns("usuPass").DataPropertyName = "usuPass"
            dgrdLista.Columns("usuIdFunc").DataPropertyName = "usuIdFunc"
            dgrdLista.Columns("usuPermisos").DataPropertyName = "usuPermisos"
            dgrdLista.Columns("funNombre_Usuario").DataPropertyName = "funNombre_Usuario"

            ' Hidden columns still carry their values, which is how the id, password, employee id
            ' and permissions reach the edit controls.
            dgrdLista.Columns("usuId").Visible = False
            dgrdLista.Columns("usuNombre").Width = 100
            dgrdLista.Columns("usuPass").Visible = False
            dgrdLista.Columns("usuIdFunc").Visible = False
            dgrdLista.Columns("usuPermisos").Visible = False
            dgrdLista.Columns("funNombre_Usuario").Width = 397

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            oda.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' A single flag switches between browse mode (False) and edit mode (True). Disabling the grid
    ''' while editing stops RowEnter from overwriting the fields being edited, and keeps CurrentRow
    ''' on the row that lfModificar updates.
    ''' </summary>
    Private Sub lfHabilitarControles(ByVal pbolEnabled As Boolean)
        tsbNuevo.Enabled = Not pbolEnabled
        tsbModificar.Enabled = Not pbolEnabled
        tsbEliminar.Enabled = Not pbolEnabled

        tsbGuardar.Visible = pbolEnabled
        tsbCancelar.Visible = pbolEnabled

        txtPass.ReadOnly = Not pbolEnabled
        txtNombre.ReadOnly = Not pbolEnabled
        cboFuncionario.Enabled = pbolEnabled
        cmdPermisos.Enabled = pbolEnabled

        dgrdLista.Enabled = Not pbolEnabled
    End Sub

#End Region

#Region "Metodos de Tablas"
    ''' <summary>
    ''' The new key is the highest stored usuId plus one. For example, if pfLastReg returns 7, the
    ''' row is inserted with usuId 8. Single quotes in the text values are doubled so they stay
    ''' inside the SQL literals. An empty lblIdFunc becomes 0 through Val.
    ''' </summary>
    Public Sub lfGuardar()
        Try
            Dim lintRes As Integer
            Dim llngNewId As Long

            llngNewId = pfLastReg("tblUsuarios", "usuId") + 1

            Dim pstrSQL As String = "INSERT INTO tblUsuarios ("
            pstrSQL += "usuId"
            pstrSQL += ", usuNombre"
            pstrSQL += ", usuPass"
            pstrSQL += ", usuIdFunc"
            pstrSQL += ", usuPermisos"
            pstrSQL += ") VALUES ("
            pstrSQL += "" & llngNewId & ""
            pstrSQL += ", '" & Replace(txtNombre.Text, "'", "''") & "'"
            pstrSQL += ", '" & Replace(txtPass.Text, "'", "''") & "'"
            pstrSQL += ", " & Val(lblIdFunc.Text) & ""
            pstrSQL += ", '" & Replace(lblPermisos.Text, "'", "''") & "'"
            pstrSQL += ") "

            lintRes = pfExecQuery(pstrSQL, Nothing)

            MsgBox("¡Se ha guardado el elemento con exito!", MsgBoxStyle.Information, Text)
            ' The inserted row is not in the grid yet, so the whole list is reloaded before the
            ' form returns to browse mode.
            Call lfCargarLista()
            Call lfHabilitarControles(False)
            dgrdLista.Focus()

        Catch ex As Exception
            MsgBox("Error al guardar el nuevo elemento." & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, Text)
        End Try
    End Sub

    ''' <summary>
    ''' The row to change is chosen by lblId, the usuId loaded from the grid when the row was
    ''' entered.
    ''' </summary>
    Public Sub lfModificar()
        Try
            Dim lintRes As Integer

            Dim pstrSQL As String = "UPDATE tblUsuarios SET "
            pstrSQL += "usuNombre = '" & Replace(txtNombre.Text, "'", "''") & "'"
            pstrSQL += ", usuPass = '" & Replace(txtPass.Text, "'", "''") & "'"
            pstrSQL += ", usuIdFunc = '" & Val(lblIdFunc.Text) & "'"
            pstrSQL += ", usuPermisos = '" & Replace(lblPermisos.Text, "'", "''") & "'"
            pstrSQL += " WHERE usuId = " & Val(lblId.Text) & ""

            lintRes = pfExecQuery(pstrSQL, Nothing)

            MsgBox("¡Se ha modificado el elemento con exito!", MsgBoxStyle.Information, Text)
            ' The grid row is patched in place instead of reloaded, which keeps the current
            ' position. The employee name shown is copied from the combo's text.
            dgrdLista.Rows(dgrdLista.CurrentRow.Index).Cells("usuNombre").Value = txtNombre.Text
            dgrdLista.Rows(dgrdLista.CurrentRow.Index).Cells("usuPass").Value = txtPass.Text
            dgrdLista.Rows(dgrdLista.CurrentRow.Index).Cells("usuIdFunc").Value = Val(lblIdFunc.Text)
            dgrdLista.Rows(dgrdLista.CurrentRow.Index).Cells("usuPermisos").Value = lblPermisos.Text
            dgrdLista.Rows(dgrdLista.CurrentRow.Index).Cells("funNombre_Usuario").Value = cboFuncionario.Text

            Call lfHabilitarControles(False)
            dgrdLista.Focus()
        Catch ex As Exception
            MsgBox("Error al modificar el elemento." & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, Text)
        End Try


    End Sub

    ''' <summary>
    ''' Does nothing unless a row with a nonzero id is loaded. The confirmation defaults to No, so
    ''' pressing Enter on it does not delete.
    ''' </summary>
    Public Sub lfEliminar()
        Try
            If Val(lblId.Text) = 0 Then Exit Sub

            Dim result As MsgBoxResult = MsgBox("¿Está seguro de que desea eliminar el siguiente elemento?" + vbNewLine + vbNewLine + txtNombre.Text, MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2, Text)
            If result = vbNo Then Exit Sub

            Dim lintRes As Integer
            Dim pstrSQL As String = "DELETE FROM tblUsuarios WHERE usuId = " & Val(lblId.Text) & " "

            lintRes = pfExecQuery(pstrSQL, Nothing)

            MsgBox("¡Se ha eliminado  el elemento con exito!", MsgBoxStyle.Information, Text)
            ' The grid row is removed only after the DELETE ran without throwing.
            dgrdLista.Rows.Remove(dgrdLista.CurrentRow)
        Catch ex As Exception
            MsgBox("Error al eliminar el elemento." & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, Text)
        End Try


    End Sub

#End Region

#Region "Metodos de DataGridView"
    ''' <summary>
    ''' Copies a grid row into the edit controls. Convert.ToString turns DBNull into an empty string
    ''' for the nullable columns, such as the employee name from the outer join. Any error is
    ''' swallowed, so a failing cell leaves that control and the ones after it with their previous
    ''' values.
    ''' </summary>
    Private Sub lfCargarItemDesdeGrid(ByVal pintRowIndex As Integer)
        Try
            lblId.Text = dgrdLista.Rows(pintRowIndex).Cells("usuId").Value
            txtPass.Text = dgrdLista.Rows(pintRowIndex).Cells("usuPass").Value
            txtNombre.Text = dgrdLista.Rows(pintRowIndex).Cells("usuNombre").Value
            lblPermisos.Text = Convert.ToString(dgrdLista.Rows(pintRowIndex).Cells("usuPermisos").Value)
            lblIdFunc.Text = Convert.ToString(dgrdLista.Rows(pintRowIndex).Cells("usuIdFunc").Value)
            cboFuncionario.Text = Convert.ToString(dgrdLista.Rows(pintRowIndex).Cells("funNombre_Usuario").Value)
        Catch ex As Exception

        End Try

    End Sub
#End Region

#Region "Controles del Formulario"

    ''' <summary>
    ''' Clearing lblId is what makes the next save an insert instead of an update.
    ''' </summary>
    Private Sub tsbNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbNuevo.Click
        Cursor = Cursors.WaitCursor
        Call lfHabilitarControles(True)

        lblId.Text = ""
        txtNombre.Text = ""
        txtPass.Text = ""
        lblPermisos.Text = ""
        lblIdFunc.Text = ""
        cboFuncionario.Text = ""

        txtNombre.Focus()
        Cursor = Cursors.Default
    End Sub

    Private Sub tsbModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbModificar.Click
        ' Editing needs a loaded row. Without one, there would be no usuId for the UPDATE.
        If Val(lblId.Text) = 0 Then Exit Sub

        Cursor = Cursors.WaitCursor
        Call lfHabilitarControles(True)
        txtNombre.Focus()
        Cursor = Cursors.Default
    End Sub

    Private Sub tsbEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbEliminar.Click
        Cursor = Cursors.WaitCursor
        Call lfEliminar()
        Cursor = Cursors.Default
    End Sub

    Private Sub dgrdLista_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgrdLista.RowEnter
        Call lfCargarItemDesdeGrid(e.RowIndex)
    End Sub


    Private Sub tsbGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbGuardar.Click
        Cursor = Cursors.WaitCursor

        ' After Nuevo, lblId is empty, Val gives 0, and the row is inserted. After entering a row
        ' with usuId "5", the same click updates WHERE usuId = 5.
        If Val(lblId.Text) = 0 Then
            Call lfGuardar()
        Else
            Call lfModificar()
        End If

        Cursor = Cursors.Default
    End Sub

    Private Sub tsbCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbCancelar.Click
        Cursor = Cursors.WaitCursor

        ' Discards the edits by reloading the fields from the selected row. After Nuevo, this
        ' brings back the row that was selected before.
        If dgrdLista.CurrentRow IsNot Nothing Then Call lfCargarItemDesdeGrid(dgrdLista.CurrentRow.Index)

        Call lfHabilitarControles(False)
        Cursor = Cursors.Default
    End Sub

    Private Sub tsbSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSalir.Click
        Close()
    End Sub

#End Region

    Private Sub cboFuncionario_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboFuncionario.SelectedIndexChanged
        Try
            ' The item data at the selected index becomes lblIdFunc, which lfGuardar and
            ' lfModificar store as usuIdFunc. Errors are swallowed, so lblIdFunc keeps its
            ' previous value.
            lblIdFunc.Text = GetItemData(cboFuncionario, cboFuncionario.SelectedIndex)
        Catch ex As Exception

        End Try
    End Sub
End Class
