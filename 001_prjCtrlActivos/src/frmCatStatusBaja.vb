' Maintains the tblStatusBaja catalog in a Windows Forms screen: the grid lists every key, the
' text box shows the selected key, and toolbar buttons switch between browse and edit modes. The
' text box's Tag holds the stored key of the current row, and an empty Tag marks a new item. Save
' therefore inserts when Tag is empty and otherwise updates the row whose key equals Tag.
' Selecting a grid row or clicking a cell copies the key into both Text and Tag, and Edit, Delete
' and Cancel then act on that pair. Labels and messages are Spanish or English, chosen by a
' setting read once when the form is created.
Imports System.Data.SqlClient
Public Class frmCatStatusBaja

    ''' <summary>
    ''' Read once per form instance. Only "ESPANOL" and "INGLES" are matched; any other value leaves
    ''' the designer captions in place and the message strings empty.
    ''' </summary>
    Dim idioma As String = GetSetting("ControldeActivos", "General", "idioma", "ESPANOL")

    Sub New()
        InitializeComponent()
    End Sub


    ''' <summary>
    ''' Reloads the whole table into a new DataSet and rebinds the grid. It is called after insert
    ''' and delete; an update patches the grid cell directly instead of reloading.
    ''' </summary>
    Public Sub lfCargarLista()
        'Creamos una nueva conexion
        Dim cn As SqlConnection
        'Variable con la consulta SQL
        Dim strSQL As String
        'Objeto de conexion para la creacion del adaptador y almacenaje de la informacion en el dataset
        Dim da As SqlDataAdapter
        Dim ds As DataSet

        ' Keys are trimmed before display, so grid cells, Text and Tag carry no padding.
        strSQL = "SELECT "
        strSQL &= "LTrim(RTrim(stbStatusBaja)) AS stbStatusBaja"
        strSQL &= ", LTrim(RTrim(stbStatusBajaDesc)) AS stbStatusBajaDesc"
        strSQL &= " FROM tblStatusBaja "
        strSQL &= " ORDER BY stbStatusBaja ASC "

        'Mandamos llamar la funcion de conexion
        cn = mdlFunciones.pfAbrirConexionEx()

        ' Fill opens the closed connection itself and closes it when done.
        da = New SqlDataAdapter(strSQL, cn)
        ds = New DataSet
        Try
            da.Fill(ds, "Bien")
            ' Set before binding so only the column added below shows. stbStatusBajaDesc stays in
            ' the table but is not shown.
            dgrdLista.AutoGenerateColumns = False

            dgrdLista.AllowUserToAddRows = False
            dgrdLista.AllowUserToDeleteRows = False
            dgrdLista.AllowUserToOrderColumns = False
            dgrdLista.AllowUserToResizeRows = False

            ' Clearing first keeps repeated reloads from stacking duplicate columns.
            dgrdLista.Columns.Clear()

            ' The column name must match the Cells("stbStatusBaja") lookups elsewhere in the form.
            dgrdLista.Columns.Add("stbStatusBaja", "Status Baja")
            dgrdLista.Columns("stbStatusBaja").DataPropertyName = "stbStatusBaja"
            dgrdLista.DataSource = ds.Tables("Bien")
            dgrdLista.Columns("stbStatusBaja").Width = dgrdLista.Width - 120

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            da.Dispose()
        End Try
    End Sub


    ''' <summary>
    ''' Enter and Escape only act in edit mode, the only time Save is visible; they run the same
    ''' handlers as the Save and Cancel buttons.
    ''' </summary>
    Private Sub frmCatStatusBaja_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If tsbGuardar.Visible Then
            If e.KeyCode = Keys.Enter Then
                tsbGuardar_Click(e, New EventArgs)
            End If
            If e.KeyCode = Keys.Escape Then
                tsbCancelar_Click(e, New EventArgs)
            End If
        End If
    End Sub

    Private Sub cambiaidioma()
        If idioma = "ESPANOL" Then
            Me.tsbCancelar.Text = "Cancela"
            Me.tsbEliminar.Text = "Eliminar"
            Me.tsbGuardar.Text = "Guardar"
            Me.tsbModificar.Text = "Modificar"
            Me.tsbNuevo.Text = "Nuevo"
            Me.tsbSalir.Text = "Salir"
        End If
        If idioma = "INGLES" Then
            Me.tsbCancelar.Text = "Cancel"
            Me.tsbEliminar.Text = "Delete"
            Me.tsbGuardar.Text = "Save"
            Me.tsbModificar.Text = "Edit"
            Me.tsbNuevo.Text = "New"
            Me.tsbSalir.Text = "Exit"
        End If
    End Sub

    Private Sub frmCatStatusBaja_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cambiaidioma()

        lfHabilitarControles(False)
        ' Limits the key typed in the box to 30 characters.
        txtNombre.MaxLength = 30

    End Sub

    Private Sub frmCatStatusBaja_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
    End Sub

    ''' <summary>
    ''' True enters edit mode: it hides New, Edit and Delete, shows Save and Cancel, unlocks the
    ''' text box, and disables the grid so RowEnter cannot overwrite the text mid-edit. False
    ''' returns to browse mode. Permissions are applied last so they can override the Enabled values
    ''' set just above.
    ''' </summary>
    Private Sub lfHabilitarControles(ByVal pbolEnabled As Boolean)
        tsbNuevo.Enabled = Not pbolEnabled
        tsbModificar.Enabled = Not pbolEnabled
        tsbEliminar.Enabled = Not pbolEnabled

        tsbGuardar.Visible = pbolEnabled
        tsbCancelar.Visible = pbolEnabled

        txtNombre.ReadOnly = Not pbolEnabled

        dgrdLista.Enabled = Not pbolEnabled
        If pbolEnabled = False Then lfVerificarPermisos(pEnumCatPermisos.ecpStatusBaja)
    End Sub

    ''' <summary>
    ''' Inserts the typed key after a duplicate check. On success it reloads the list and returns to
    ''' browse mode. On failure the form stays in edit mode so the user can correct the key.
    ''' </summary>
    Public Sub lfGuardar()
        Try

            Dim strMensajeGeneral As String

            ' Any existing row with exactly this key blocks the insert.
            If lfBuscarNumClavesIguales(txtNombre.Text) > 0 Then
                Dim strMsg As String = ""
                If idioma = "ESPANOL" Then strMsg = "Ya existe un elemento con esa clave. Favor de indicar otra"
                If idioma = "INGLES" Then strMsg = "The item already has this key, change please"
                MsgBox(strMsg, MsgBoxStyle.Exclamation, Me.Text)
                txtNombre.Focus()
                txtNombre.SelectAll()
                Exit Sub
            End If


            ' Single quotes are doubled so a key such as O'Neil stays inside the SQL literal.
            mdlFunciones.pfExecQuery("INSERT INTO tblStatusBaja (" & _
                                     "stbStatusBaja" & _
                                       ") VALUES (" & _
                                     "'" & Replace(txtNombre.Text, "'", "''") & "'" & _
                                        ") ", Nothing)
            strMensajeGeneral = ""
            If idioma = "ESPANOL" Then strMensajeGeneral = "El elemento se ha guardado con éxito"
            If idioma = "INGLES" Then strMensajeGeneral = "The item has been saved successfully"

            MsgBox(strMensajeGeneral, MsgBoxStyle.Information, Me.Text)

            lfCargarLista()
            lfHabilitarControles(False)
            dgrdLista.Focus()
        Catch ex As Exception
            Dim strMensaje As String = ""
            If idioma = "ESPANOL" Then strMensaje = "Error al guardar el nuevo elemento."
            If idioma = "INGLES" Then strMensaje = "The item hasn't been saved"

            MsgBox(strMensaje & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Critical, Me.Text)
        End Try
    End Sub

    ''' <summary>
    ''' Renames the row whose key is in Tag to the text typed in the box.
    ''' </summary>
    Public Sub lfModificar()
        Try
            Dim strMensajeGeneral As String

            If lfBuscarNumClavesIguales(txtNombre.Text) > 0 Then
                ' A match is accepted when the text differs from Tag only in letter case. For
                ' example, with Tag "Robo" and Text "ROBO", the match found is the row being
                ' edited itself.
                If UCase(txtNombre.Text) = UCase(txtNombre.Tag) Then
                    'Si es el mismo, no hay pedo
                Else
                    Dim strMsgDuplicado As String = ""
                    If idioma = "ESPANOL" Then strMsgDuplicado = "Ya existe el elemento. Favor de indicar otro"
                    If idioma = "INGLES" Then strMsgDuplicado = "This item already exist, try with another item"

                    MsgBox(strMsgDuplicado, MsgBoxStyle.Information, Me.Text)
                    txtNombre.Focus()
                    txtNombre.SelectAll()
                    Exit Sub
                End If
            End If

            mdlFunciones.pfExecQuery("UPDATE tblStatusBaja SET " & _
                                      " stbStatusBaja = '" & Replace(txtNombre.Text, "'", "''") & "'" & _
                                      " WHERE stbStatusBaja = '" & Replace(CStr(txtNombre.Tag), "'", "''") & "'", Nothing)
            strMensajeGeneral = ""
            If idioma = "ESPANOL" Then strMensajeGeneral = "Se ha modificado con éxito!"
            If idioma = "INGLES" Then strMensajeGeneral = "The item has been edited!"

            MsgBox(strMensajeGeneral, MsgBoxStyle.Information, Me.Text)
            ' The visible cell is updated in place instead of reloading. Tag takes the new key so
            ' later edits and deletes target the renamed row.
            dgrdLista.Rows(dgrdLista.CurrentRow.Index).Cells("stbStatusBaja").Value = txtNombre.Text
            txtNombre.Tag = txtNombre.Text
            lfHabilitarControles(False)
            dgrdLista.Focus()
        Catch ex As Exception
            Dim strMensaje As String = ""
            If idioma = "ESPANOL" Then strMensaje = "Error al modificar el elemento"
            If idioma = "INGLES" Then strMensaje = "The item hasn't been edited"

            MsgBox(strMensaje & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Critical, Me.Text)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the row keyed by Tag after a Yes/No prompt. DefaultButton2 makes No the default
    ''' answer.
    ''' </summary>
    Public Sub lfEliminar()
        Try
            ' An empty Tag means no row is loaded, so there is nothing to delete.
            If txtNombre.Tag = "" Then Exit Sub
            Dim strMensaje As String = ""
            If idioma = "ESPANOL" Then strMensaje = "¿Está seguro de quere eliminar el elemento?"
            If idioma = "INGLES" Then strMensaje = "The current item will be removed, do you continue?"

            Dim intRpta As Integer = MsgBox(strMensaje & vbNewLine & vbNewLine & txtNombre.Text, MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, Me.Text)
            If intRpta = vbNo Then Exit Sub

            mdlFunciones.pfExecQuery("DELETE FROM tblStatusBaja WHERE stbStatusBaja = '" & Replace(CStr(txtNombre.Tag), "'", "''") & "'", Nothing)

            lfCargarLista()
            ' After the reload, the first row, if any, becomes the current item in both grid and
            ' text box. An empty table clears Text and Tag, which leaves the form in the new-item
            ' state.
            If dgrdLista.Rows.Count > 0 Then
                'Asignamos propiedad tag
                txtNombre.Tag = dgrdLista.Rows(0).Cells(0).Value
                'Asignamos valor
                txtNombre.Text = dgrdLista.Rows(0).Cells(0).Value
                dgrdLista.CurrentCell = dgrdLista.Rows(0).Cells(0)
                dgrdLista.Rows(0).Selected = True
            Else
                txtNombre.Tag = ""
                txtNombre.Text = ""
            End If

            If idioma = "ESPANOL" Then strMensaje = "El elemento se ha eliminado con éxito"
            If idioma = "INGLES" Then strMensaje = "The item has been removed successfully"


            MsgBox(strMensaje, MsgBoxStyle.Information, Me.Text)
        Catch ex As Exception
            MsgBox("Error al eliminar el elemento." & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Critical, Me.Text)
        End Try
    End Sub


    ''' <summary>
    ''' Copies the key of a grid row into Text and Tag. Any exception, such as an out-of-range
    ''' index, is swallowed and the box keeps its previous value.
    ''' </summary>
    Private Sub lfCargarItemDesdeGrid(ByVal pintRowIndex As Integer)
        Try

            txtNombre.Text = pfValidaStr(dgrdLista.Rows(pintRowIndex).Cells("stbStatusBaja").Value, False)
            txtNombre.Tag = txtNombre.Text


        Catch ex As Exception

        End Try
    End Sub


    Private Sub tsbNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbNuevo.Click
        Me.Cursor = Cursors.WaitCursor

        lfHabilitarControles(True)

        txtNombre.Text = ""

        ' An empty Tag is what makes Save insert instead of update.
        txtNombre.Tag = ""

        txtNombre.Focus()

        Me.Cursor = Cursors.Default
    End Sub

    Private Sub tsbModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbModificar.Click
        ' Edit mode is only entered when a stored row is loaded.
        If txtNombre.Tag <> "" Then
            Me.Cursor = Cursors.WaitCursor

            lfHabilitarControles(True)

            txtNombre.Focus()

            Me.Cursor = Cursors.Default
        End If
    End Sub


    Private Sub tsbEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbEliminar.Click
        Me.Cursor = Cursors.WaitCursor

        lfEliminar()

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Fires on every change of current row. The grid is disabled while editing, so this only loads
    ''' rows in browse mode.
    ''' </summary>
    Private Sub dgrdLista_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgrdLista.RowEnter
        Me.Cursor = Cursors.WaitCursor

        lfCargarItemDesdeGrid(e.RowIndex)
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub tsbGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbGuardar.Click
        Me.Cursor = Cursors.WaitCursor

        ' Empty text is ignored and the form stays in edit mode. Otherwise Tag decides between
        ' insert and update.
        If txtNombre.Text.Equals("") = False Then
            If txtNombre.Tag = "" Then
                lfGuardar()
            Else
                lfModificar()
            End If
        End If
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub tsbCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbCancelar.Click
        Me.Cursor = Cursors.WaitCursor

        ' Discards typed changes by reloading the key from the current grid row, if there is one.
        If dgrdLista.CurrentRow Is Nothing = False Then
            lfCargarItemDesdeGrid(dgrdLista.CurrentRow.Index)
        End If
        lfHabilitarControles(False)
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub tsbSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Counts the rows whose key equals pstrClave using a parameter, so no quote escaping is
    ''' needed. Failures propagate to the caller's Try block. The connection is disposed in Finally
    ''' because Fill leaves a connection open if it was already open.
    ''' </summary>
    Private Function lfBuscarNumClavesIguales(ByVal pstrClave As String) As Integer
        Dim strSQL As String = _
                "SELECT * FROM tblStatusBaja " & _
                "WHERE stbStatusBaja = @clave"

        Dim cn As SqlConnection = mdlFunciones.pfAbrirConexionEx
        Try
            cn.Open()

            'Creamos el adaptador con la instruccion y la conexión
            Dim da As New SqlDataAdapter(strSQL, cn)
            da.SelectCommand.Parameters.AddWithValue("@clave", pstrClave)
            Dim ds As New DataSet

            'LLenamos el dataset
            da.Fill(ds, "Bien")
            Return ds.Tables(0).Rows.Count
        Finally
            cn.Dispose()
        End Try

    End Function


    ''' <summary>
    ''' Loads the first selected cell's value into Tag and Text, the same pair RowEnter sets.
    ''' </summary>
    Private Sub dgrdLista_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgrdLista.CellContentClick
        txtNombre.Tag = dgrdLista.SelectedCells(0).Value
        txtNombre.Text = txtNombre.Tag
    End Sub
End Class
