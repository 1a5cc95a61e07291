' Maintains employee records in tblFuncionarios: the grid lists them, the selected row is copied
' into the edit fields, and the toolbar inserts, updates or deletes rows through SQL text run by
' pfExecQuery. The form switches between a browse mode and an edit mode through
' lfHabilitarControles. lblId carries the funId of the loaded record and is the state that decides
' the path. An empty or zero value means a new record, so Save inserts; otherwise Save updates.
' Enter and Escape act as Save and Cancel only while in edit mode.
Imports System.Data.SqlClient
Public Class frmEmpleados
    Public Sub lfCargarLista()
        Dim lstrSQL As String             'Variable para almacenar la consulta
        Dim lcnnConect As SqlConnection   ' Objeto conexión con la BBDD
        Dim ldtaAdapter As SqlDataAdapter 'Adaptador de datos para el control
        Dim ldtsDataSet As DataSet        'Contendrá los datos

        'Sentencia
        lstrSQL = "SELECT"
        ' funId is selected only as the key; it is hidden in the grid but copied into lblId for
        ' the UPDATE and DELETE statements.
        lstrSQL += " (funId) AS funId"
        ' LTrim(RTrim()) strips surrounding spaces so the text copied into the edit fields carries
        ' no padding.
        lstrSQL += ", LTrim(RTrim(funNo_Empleado)) AS funNo_Empleado"
        lstrSQL += ", LTrim(RTrim(funNombre_Usuario)) AS funNombre_Usuario"
        lstrSQL += ", LTrim(RTrim(funPuesto)) AS funPuesto"
        lstrSQL += " FROM tblFuncionarios "
        lstrSQL += " ORDER BY funNo_Empleado ASC "

        'Se abre la conexión con la base de datos
        lcnnConect = mdlFunciones.pfAbrirConexionEx

        'Cargamos los datos
        ldtaAdapter = New SqlDataAdapter(lstrSQL, lcnnConect)
        ldtsDataSet = New DataSet

        'Llenado del DataSet
        Try
            ' "Bien" is only the DataSet table name and must match the name read back when binding
            ' the grid.
            ldtaAdapter.Fill(ldtsDataSet, "Bien")

            'El origen de datos de la grilla
            dgrdLista.AutoGenerateColumns = False
            dgrdLista.AllowUserToAddRows = False
            dgrdLista.AllowUserToDeleteRows = False
            dgrdLista.AllowUserToOrderColumns = False
            dgrdLista.AllowUserToResizeRows = False
            dgrdLista.Columns.Clear()

            dgrdLista.DataSource = ldtsDataSet.Tables("Bien")

            'Columnas
            dgrdLista.Columns.Add("funId", "funId")
            dgrdLista.Columns.Add("funNo_Empleado", "No. Empleado")
            dgrdLista.Columns.Add("funNombre_Usuario", "Nombre")
            dgrdLista.Columns.Add("funPuesto", "Puesto")

            ' Each DataPropertyName must equal an alias in the SELECT above, or that column shows
            ' blank.
            dgrdLista.Columns("funId").DataPropertyName = "funId"
            dgrdLista.Columns("funNo_Empleado").DataPropertyName = "funNo_Empleado"
            dgrdLista.Columns("funNombre_Usuario").DataPropertyName = "funNombre_Usuario"
            dgrdLista.Columns("funPuesto").DataPropertyName = "funPuesto"

            'La ocultamos para usarlo en la alta-modificacion
            dgrdLista.Columns("funId").Visible = False
            dgrdLista.Columns("funNo_Empleado").Width = 100
            dgrdLista.Columns("funNombre_Usuario").Width = 250
            dgrdLista.Columns("funPuesto").Width = 250
        Catch exError As Exception
            MessageBox.Show(exError.Message)
        Finally
            ' Finally disposes the adapter whether Fill succeeded or not.
            ldtaAdapter.Dispose()
        End Try
    End Sub

    Private Sub frmCatGen_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Keys are ignored in browse mode, which is when Save is hidden.
        If tsbGuardar.Visible = False Then Exit Sub
        If e.KeyCode = Keys.Enter Then tsbGuardar_Click(e, New EventArgs)
        If e.KeyCode = Keys.Escape Then tsbCancelar_Click(e, New EventArgs)
    End Sub

    Private Sub frmCatGen_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The form starts in browse mode, and the position combo is filled from puePuesto in
        ' tblPuesto.
        lfHabilitarControles(False)
        mdlFunciones.lfCargarCatalogo(Me.cboPuesto, "puePuesto", "tblPuesto")
    End Sub

    Private Sub frmCatGen_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
    End Sub

    ''' <summary>
    ''' True enters edit mode. The grid is disabled then because a row change would fire RowEnter
    ''' and overwrite the fields being edited.
    ''' </summary>
    Private Sub lfHabilitarControles(ByVal pbolEnabled As Boolean)
        tsbNuevo.Enabled = Not pbolEnabled
        tsbModificar.Enabled = Not pbolEnabled
        tsbEliminar.Enabled = Not pbolEnabled
        tsbGuardar.Visible = pbolEnabled
        tsbCancelar.Visible = pbolEnabled

        txtClave.ReadOnly = Not pbolEnabled
        txtNombre.ReadOnly = Not pbolEnabled
        cboPuesto.Enabled = pbolEnabled

        dgrdLista.Enabled = Not pbolEnabled
    End Sub

    Public Sub lfGuardar()
        Try
            Dim lintResult As Integer           ' Para controlar el resultado de la consulta
            Dim llngLastSec As Long
            Dim lstrSQL As String

            'recupera el ultimo consecutivo libre
            llngLastSec = pfLastReg("tblFuncionarios", "funId") + 1
            lstrSQL = "INSERT INTO tblFuncionarios ("
            lstrSQL += "funId"
            lstrSQL += ", funNo_Empleado"
            lstrSQL += ", funNombre_Usuario"
            lstrSQL += ", funPuesto"
            lstrSQL += ") VALUES ("
            lstrSQL += "" & llngLastSec & ""
            ' Doubling quotes keeps text such as O'Neil inside one literal as 'O''Neil'.
            lstrSQL += ", '" & txtClave.Text.Replace("'", "''") & "'"
            lstrSQL += ", '" & txtNombre.Text.Replace("'", "''") & "'"
            lstrSQL += ", '" & cboPuesto.Text.Replace("'", "''") & "'"
            lstrSQL += ") "

            lintResult = pfExecQuery(lstrSQL, Nothing)
            ' The success message is reached only when pfExecQuery returns without throwing.
            MsgBox("¡Se ha guardado el elemento con exito!", vbInformation, Text)
            ' The whole list is reloaded so the new row appears in employee-number order along
            ' with its new funId.
            lfCargarLista()
            lfHabilitarControles(False)
            dgrdLista.Focus()
        Catch exError As Exception
            MsgBox("Error al guardar el nuevo elemento." & vbNewLine & vbNewLine & exError.Message, vbCritical, Text)
        End Try

    End Sub

    Public Sub lfModificar()
        Try
            Dim lintResult As Integer           ' Para controlar el resultado de la consulta
            Dim lstrSQL As String
            lstrSQL = "UPDATE tblFuncionarios SET "
            lstrSQL += " funNo_Empleado = '" & txtClave.Text.Replace("'", "''") & "'"
            lstrSQL += ", funNombre_Usuario = '" & txtNombre.Text.Replace("'", "''") & "'"
            lstrSQL += ", funPuesto = '" & cboPuesto.Text.Replace("'", "''") & "'"
            ' Val reads the leading number of lblId; tsbGuardar_Click only routes here when that
            ' value is non-zero.
            lstrSQL += " WHERE funId = " & Val(lblId.Text) & ""
            lintResult = pfExecQuery(lstrSQL, Nothing)
            MsgBox("¡Se ha modificado el elemento con exito!", vbInformation, Text)
            ' The current grid row is updated in place instead of reloading. Its position stays as
            ' it was even if the employee number changed.
            dgrdLista.Rows(dgrdLista.CurrentRow.Index).Cells("funNo_Empleado").Value = txtClave.Text
            dgrdLista.Rows(dgrdLista.CurrentRow.Index).Cells("funNombre_Usuario").Value = txtNombre.Text
            dgrdLista.Rows(dgrdLista.CurrentRow.Index).Cells("funPuesto").Value = cboPuesto.Text
            lfHabilitarControles(False)
            dgrdLista.Focus()
        Catch exError As Exception
            MsgBox("Error al modificar el elemento." & vbNewLine & vbNewLine & exError.Message, vbCritical, Text)
        End Try
    End Sub

    Public Sub lfEliminar()
        Try
            Dim llngResult As MsgBoxResult
            Dim lstrSQL As String
            Dim lintResult As Integer

            ' With no record loaded, Val("") is 0, so nothing is asked or deleted.
            If Val(lblId.Text) = 0 Then Exit Sub
            ' DefaultButton2 makes No the default answer. Chr(9) puts a tab between the employee
            ' number and the name in the prompt.
            llngResult = MsgBox("¿Está seguro de que desea eliminar el siguiente elemento?" & vbNewLine & vbNewLine & txtClave.Text & Chr(9) & txtNombre.Text, MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2, Text)
            If llngResult = MsgBoxResult.No Then Exit Sub
            lstrSQL = "DELETE FROM tblFuncionarios WHERE funId = " & Val(lblId.Text) & " "
            lintResult = pfExecQuery(lstrSQL, Nothing)
            MsgBox("¡Se ha eliminado  el elemento con exito!", vbInformation, Text)
            ' Only the current grid row is removed; the list is not reloaded from the database.
            dgrdLista.Rows.Remove(dgrdLista.CurrentRow)
        Catch exError As Exception
            MsgBox("Error al eliminar el elemento." & vbNewLine & vbNewLine & exError.Message, vbCritical, Text)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the four cells of the given row into lblId and the edit fields. It is shared by
    ''' RowEnter and Cancel.
    ''' </summary>
    Private Sub lfCargarItemDesdeGrid(ByVal pintRowIndex As Integer)
        Try
            ' The empty Catch means a failing cell stops the copy and leaves the later fields with
            ' their earlier values. Convert.ToString reads DBNull as an empty string.
            lblId.Text = Convert.ToString(dgrdLista.Rows(pintRowIndex).Cells("funId").Value)
            txtClave.Text = Convert.ToString(dgrdLista.Rows(pintRowIndex).Cells("funNo_Empleado").Value)
            txtNombre.Text = Convert.ToString(dgrdLista.Rows(pintRowIndex).Cells("funNombre_Usuario").Value)
            cboPuesto.Text = Convert.ToString(dgrdLista.Rows(pintRowIndex).Cells("funPuesto").Value)
        Catch exError As Exception
            ' No hacer nada.
        End Try
    End Sub

    Private Sub tsbNuevo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbNuevo.Click
        Me.Cursor = Cursors.WaitCursor
        lfHabilitarControles(True)
        ' Clearing lblId makes Val return 0, so Save later takes the insert path.
        lblId.Text = ""
        txtClave.Text = ""
        txtNombre.Text = ""
        cboPuesto.Text = ""

        txtClave.Focus()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub tsbModificar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbModificar.Click
        ' Modify needs a loaded record, the same check lfEliminar uses.
        If Val(lblId.Text) = 0 Then Exit Sub
        Me.Cursor = Cursors.WaitCursor
        lfHabilitarControles(True)
        txtClave.Focus()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub tsbEliminar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbEliminar.Click
        Me.Cursor = Cursors.WaitCursor
        lfEliminar()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub dgrdLista_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgrdLista.RowEnter
        ' The fields follow whichever row the grid moves to, while the grid is enabled in browse
        ' mode.
        lfCargarItemDesdeGrid(e.RowIndex)
    End Sub

    Private Sub tsbGuardar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbGuardar.Click
        Me.Cursor = Cursors.WaitCursor
        ' lblId decides the path: 0 inserts through lfGuardar, and any other number updates that
        ' funId through lfModificar.
        If Val(lblId.Text) = 0 Then
            lfGuardar()
        Else
            lfModificar()
        End If
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub tsbCancelar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbCancelar.Click
        Me.Cursor = Cursors.WaitCursor
        ' With no current row, the fields are left as typed; otherwise the row's stored values
        ' replace the unsaved edits.
        If dgrdLista.CurrentRow Is Nothing Then
        Else
            lfCargarItemDesdeGrid(dgrdLista.CurrentRow.Index)
        End If
        lfHabilitarControles(False)
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub tsbSalir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbSalir.Click
        ' Closing the form discards anything typed in edit mode without asking.
        Me.Close()
    End Sub
End Class
