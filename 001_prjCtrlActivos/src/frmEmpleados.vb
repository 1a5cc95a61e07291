' Maintains the tblFuncionarios employee table through a Windows form: a grid lists employees, the
' selected row is copied into edit fields, and toolbar actions insert, update, delete, block,
' unblock, import from an Excel sheet or export the grid. The form switches between a view mode
' and an edit mode through lfHabilitarControles. tsbNuevo and tsbModificar enter edit mode, and
' tsbGuardar then picks lfGuardar or lfModificar by whether lblId holds a nonzero id. lblId and
' the clave field carry the selected row's id and its key at the start of an edit between grid
' handlers and save. Employee photos are picked by file dialog, copied into an images folder and
' later loaded back by file name alone.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.IO
Public Class frmEmpleados
    ''' <summary>
    ''' Full path of the image last picked in Button1_Click; GuardarImagen copies from it, so it
    ''' must be set in this session before a save can copy a photo.
    ''' </summary>
    Dim dir1 As String
    ''' <summary>
    ''' Destination path built by GuardarImagen from the images folder and the picked file's bare
    ''' name.
    ''' </summary>
    Dim dir2 As String
    ''' <summary>
    ''' Employee key as it stood when tsbModificar_Click entered edit mode; lfModificar compares
    ''' against it to skip the duplicate check when the key was not changed.
    ''' </summary>
    Dim clave As String = ""

    Public Sub lfCargarListaBus(ByVal colu As String)
        Dim cnn As SqlConnection
        Dim da As SqlDataAdapter
        Dim dtsPartes As DataSet
        Dim strSQL As String

        strSQL = "SELECT"
        strSQL = strSQL & " (funId) AS funId"
        ' SQL Server IIF yields DISPONIBLE for any value other than 1, including NULL, because a
        ' NULL comparison takes the false branch.
        strSQL = strSQL & ", IIF(bloqueado=1,'BLOQUEADO','DISPONIBLE') AS bloqueado"
        strSQL = strSQL & ", LTrim(RTrim(funNo_Empleado)) AS funNo_Empleado"
        strSQL = strSQL & ", LTrim(RTrim(funNombre_Usuario)) AS funNombre_Usuario"
        strSQL = strSQL & ", LTrim(RTrim(funPuesto)) AS funPuesto"
        strSQL = strSQL & ", LTrim(RTrim(funExtension)) AS funExtension"
        strSQL = strSQL & ", LTrim(RTrim(funEstacion)) AS funEstacion"
        strSQL = strSQL & ", LTrim(RTrim(funImagen)) AS funImagen"
        strSQL = strSQL & ", Ltrim(RTrim(funTag)) AS funTag"
        strSQL = strSQL & ", Ltrim(RTrim(fun_mail)) AS fun_mail"
        strSQL = strSQL & " FROM tblFuncionarios where " + colu + " LIKE @busqueda"
        strSQL = strSQL & " ORDER BY  funNombre_Usuario asc "

        cnn = pfAbrirConexionEx()
        da = New SqlDataAdapter(strSQL, cnn)
        ' The text is wrapped in % on both sides, so a search for 12 matches keys such as A120 or
        ' 312. With an empty box the pattern is %%, which matches every non-null value but drops
        ' rows whose searched column is NULL.
        da.SelectCommand.Parameters.AddWithValue("@busqueda", "%" & txtBusqueda.Text & "%")
        dtsPartes = New DataSet

        Try
            da.Fill(dtsPartes, "Bien")
            ' Columns are built by hand rather than generated, so each column's DataPropertyName
            ' must equal an alias in the SELECT above or that column stays blank.
            dgrdLista.AutoGenerateColumns = False
            ' With the new-row placeholder turned off, Rows.Count equals the number of data rows,
            ' which the Total label depends on.
            dgrdLista.AllowUserToAddRows = False
            dgrdLista.AllowUserToDeleteRows = False
            dgrdLista.AllowUserToOrderColumns = False
            dgrdLista.AllowUserToResizeRows = False

            ' The column set is rebuilt on every load, so repeated searches do not stack duplicate
            ' columns.
            dgrdLista.Columns.Clear()
            dgrdLista.Columns.Add("funId", "funId")
            dgrdLista.Columns.Add("bloqueado", "bloqueado")
            dgrdLista.Columns.Add("funNo_Empleado", "No. Empleado")
            dgrdLista.Columns.Add("funNombre_Usuario", "Nombre")
            dgrdLista.Columns.Add("funPuesto", "Puesto")
            dgrdLista.Columns.Add("funExtension", "No. Extensión")
            dgrdLista.Columns.Add("funEstacion", "No. Estación")
            dgrdLista.Columns.Add("funImagen", "Ruta Imagen")
            dgrdLista.Columns.Add("funTag", "Tag")
            dgrdLista.Columns.Add("fun_mail", "Mail")
            dgrdLista.Columns.Item("funId").DataPropertyName = "funId"
            dgrdLista.Columns.Item("bloqueado").DataPropertyName = "bloqueado"
            dgrdLista.Columns.Item("funNo_Empleado").DataPropertyName = "funNo_Empleado"
            dgrdLista.Columns.Item("funNombre_Usuario").DataPropertyName = "funNombre_Usuario"
            dgrdLista.Columns.Item("funPuesto").DataPropertyName = "funPuesto"
            dgrdLista.Columns.Item("funExtension").DataPropertyName = "funExtension"
            dgrdLista.Columns.Item("funEstacion").DataPropertyName = "funEstacion"
            dgrdLista.Columns.Item("funImagen").DataPropertyName = "funImagen"
            dgrdLista.Columns.Item("funTag").DataPropertyName = "funTag"
            dgrdLista.Columns.Item("fun_mail").DataPropertyName = "fun_mail"
            ' Widths and visibility are set after binding. funId stays as the first column because
            ' lfEliminar reads the id from cell index 0.
            dgrdLista.DataSource = dtsPartes.Tables("Bien")

            lblTot.Text = "Total: " & dgrdLista.Rows.Count

            dgrdLista.Columns.Item("funId").Visible = False
            dgrdLista.Columns.Item("bloqueado").Width = 50
            dgrdLista.Columns.Item("funNo_Empleado").Width = 60
            dgrdLista.Columns.Item("funNombre_Usuario").Width = 150
            dgrdLista.Columns.Item("funPuesto").Width = 100
            dgrdLista.Columns.Item("funExtension").Width = 50
            dgrdLista.Columns.Item("funEstacion").Width = 50
            dgrdLista.Columns.Item("funImagen").Width = 50
            dgrdLista.Columns.Item("funTag").Width = 80
            dgrdLista.Columns.Item("fun_mail").Width = 150

            ' No row is loaded into the fields after a reload, so the image path and picture are
            ' cleared to avoid showing the previous employee's photo.
            LimpImagen()

        Catch ex As Exception
            MessageBox.Show(ex.Message)

        Finally
            ' Only the adapter is disposed here; the connection comes from pfAbrirConexionEx and
            ' is left as that helper hands it over.
            da.Dispose()
        End Try
        ' Runs even after a failed fill, so the label then shows the count of whatever the grid
        ' still holds.
        lblTot.Text = "Total: " & dgrdLista.Rows.Count
    End Sub
    '==============================================
    Sub lfCargarLista()
        Dim cnn As SqlConnection
        Dim da As SqlDataAdapter
        Dim dtsPartes As DataSet
        Dim strSQL As String

        strSQL = "SELECT"
        strSQL = strSQL & " (funId) AS funId"
        strSQL = strSQL & ", IIF(bloqueado=1,'BLOQUEADO','DISPONIBLE') as bloqueado"
        strSQL = strSQL & ", LTrim(RTrim(funNo_Empleado)) AS funNo_Empleado"
        strSQL = strSQL & ", LTrim(RTrim(funNombre_Usuario)) AS funNombre_Usuario"
        strSQL = strSQL & ", LTrim(RTrim(funPuesto)) AS funPuesto"
        strSQL = strSQL & ", LTrim(RTrim(funExtension)) AS funExtension"
        strSQL = strSQL & ", LTrim(RTrim(funEstacion)) AS funEstacion"
        strSQL = strSQL & ", LTrim(RTrim(funImagen)) AS funImagen"
        strSQL = strSQL & ", Ltrim(RTrim(funTag)) AS funTag"
        strSQL = strSQL & ", Ltrim(RTrim(fun_mail)) AS fun_mail"
        strSQL = strSQL & " FROM tblFuncionarios "
        strSQL = strSQL & " ORDER BY  funNombre_Usuario asc "

        cnn = pfAbrirConexionEx()
        da = New SqlDataAdapter(strSQL, cnn)
        dtsPartes = New DataSet

        Try
            da.Fill(dtsPartes, "Bien")
            dgrdLista.AutoGenerateColumns = False
            dgrdLista.AllowUserToAddRows = False
            dgrdLista.AllowUserToDeleteRows = False
            dgrdLista.AllowUserToOrderColumns = False
            dgrdLista.AllowUserToResizeRows = False

            dgrdLista.Columns.Clear()

            dgrdLista.Columns.Add("funId", "funId")
            dgrdLista.Columns.Add("bloqueado", "bloqueado")
            dgrdLista.Columns.Add("funNo_Empleado", "No. Empleado")
            dgrdLista.Columns.Add("funNombre_Usuario", "Nombre")
            dgrdLista.Columns.Add("funPuesto", "Puesto")
            dgrdLista.Columns.Add("funExtension", "No. Extensión")
            dgrdLista.Columns.Add("funEstacion", "No. Estación")
            dgrdLista.Columns.Add("funImagen", "Ruta Imagen")
            dgrdLista.Columns.Add("funTag", "Tag")
            dgrdLista.Columns.Add("fun_mail", "Mail")
            dgrdLista.Columns.Item("funId").DataPropertyName = "funId"
            dgrdLista.Columns.Item("bloqueado").DataPropertyName = "bloqueado"
            dgrdLista.Columns.Item("funNo_Empleado").DataPropertyName = "funNo_Empleado"
            dgrdLista.Columns.Item("funNombre_Usuario").DataPropertyName = "funNombre_Usuario"
            dgrdLista.Columns.Item("funPuesto").DataPropertyName = "funPuesto"
            dgrdLista.Columns.Item("funExtension").DataPropertyName = "funExtension"
            dgrdLista.Columns.Item("funEstacion").DataPropertyName = "funEstacion"
            dgrdLista.Columns.Item("funImagen").DataPropertyName = "funImagen"
            dgrdLista.Columns.Item("funTag").DataPropertyName = "funTag"
            dgrdLista.Columns.Item("fun_mail").DataPropertyName = "fun_mail"
            dgrdLista.DataSource = dtsPartes.Tables("Bien")

            dgrdLista.Columns.Item("funId").Visible = False
            dgrdLista.Columns.Item("bloqueado").Width = 50
            dgrdLista.Columns.Item("funNo_Empleado").Width = 60
            dgrdLista.Columns.Item("funNombre_Usuario").Width = 150
            dgrdLista.Columns.Item("funPuesto").Width = 100
            dgrdLista.Columns.Item("funExtension").Width = 50
            dgrdLista.Columns.Item("funEstacion").Width = 50
            dgrdLista.Columns.Item("funImagen").Width = 50
            dgrdLista.Columns.Item("funTag").Width = 80
            dgrdLista.Columns.Item("fun_mail").Width = 150
            LimpImagen()

        Catch ex As Exception
            MessageBox.Show(ex.Message)

        Finally
            da.Dispose()
        End Try
        lblTot.Text = "Total: " & dgrdLista.Rows.Count
    End Sub
    '==============================================
    Private Sub frmEmpleados_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Enter and Escape act only in edit mode, which is when tsbGuardar is visible. The
        ' KeyEventArgs is passed as the sender argument, and the handlers do not use it.
        If tsbGuardar.Visible Then
            If e.KeyCode = Keys.Enter Then
                tsbGuardar_Click(e, New System.EventArgs)
            End If

            If e.KeyCode = Keys.Escape Then
                tsbCancelar_Click(e, New System.EventArgs)
            End If
        End If
    End Sub
    '=====================================================
    Private Sub esp()

    End Sub
    '=====================================================
    Private Sub ing()
        ' Relabels the toolbar and labels in English. It is called from Load only when the stored
        ' language setting is INGLES; Spanish is the text the form already carries.
        tsbCancelar.Text = "Cancel"
        tsbEliminar.Text = "Remove"
        tsbGuardar.Text = "Save"
        tsbModificar.Text = "Modify"
        tsbNuevo.Text = "New"
        tsbSalir.Text = "Exit"

        '---------------------------
        Label3.Text = "Employee Code"
        Label4.Text = "Job DEscription"
        Label7.Text = "TAG"
        Label2.Text = "Name"
        Label6.Text = "Image Path"
        Button1.Text = "Search"
    End Sub
    '=====================================================================================================
    Private Sub frmEmpleados_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The language comes from the VB registry settings, with ESPANOL as the default when
        ' nothing is stored.
        Me.WindowState = FormWindowState.Maximized

        If GetSetting("ControldeActivos", "General", "idioma", "ESPANOL") = "INGLES" Then
            ing()
        End If
        '------------------------------------------------------------------------

        Call lfHabilitarControles(False)
        ' Fills the position combo from column puePuesto of tblPuesto before any edit can use it.
        Call lfCargarCatalogo(cboPuesto, "puePuesto", "tblPuesto")

    End Sub

    Private Sub frmEmpleados_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Resize

    End Sub
    '=====================================================================================================
    Private Sub lfHabilitarControles(ByVal pbolEnabled As Boolean)
        tsbNuevo.Enabled = Not pbolEnabled
        tsbModificar.Enabled = Not pbolEnabled
        tsbEliminar.Enabled = Not pbolEnabled
        tsbGuardar.Visible = pbolEnabled
        tsbCancelar.Visible = pbolEnabled

        txtClave.ReadOnly = Not pbolEnabled
        txtNombre.ReadOnly = Not pbolEnabled
        txtNoEstacion.ReadOnly = Not pbolEnabled
        txtNoExtension.ReadOnly = Not pbolEnabled
        cboPuesto.Enabled = pbolEnabled
        dgrdLista.Enabled = Not pbolEnabled

        ' The permission check runs after the buttons are re-enabled, so any change it makes to
        ' them is the one that stays in view mode.
        If Not (pbolEnabled) Then
            Call lfVerificarPermisos(pEnumCatPermisos.ecpEmpleados)
        End If

    End Sub
    '=====================================================================================================
    Sub lfGuardar()
        Dim strID As String = ""

        ' The duplicate test trims the key, but the INSERT below stores txtClave as typed, so
        ' leading or trailing spaces reach the table.
        strID = getdato("SELECT count(funId) as dato from [tblFuncionarios] where funNo_Empleado ='" & txtClave.Text.Trim.Replace("'", "''") & "'", "dato")
        Dim nombre As String

        If Val(strID) > 0 Then
            nombre = getdato("SELECT [funNombre_Usuario] as dato from [tblFuncionarios] where funNo_Empleado ='" & txtClave.Text.Trim.Replace("'", "''") & "'", "dato")
            ' The insert is refused only when the existing holder's name is longer than three
            ' characters. For example, a match whose stored name is ANA lets the insert go ahead.
            If nombre.Length > 3 Then
                Try
                    ' The holder's name is fetched a second time to build the message; if that
                    ' lookup throws, strID keeps the count text from the first query.
                    strID = "Empleado: " + getdato("SELECT [funNombre_Usuario] as dato from [tblFuncionarios] where funNo_Empleado ='" & txtClave.Text.Trim.Replace("'", "''") & "'", "dato")

                Catch ex As Exception

                End Try

                MessageBox.Show("El número de empleado ya existe, asigne uno nuevo, pertenece a " + strID)
                Me.Cursor = System.Windows.Forms.Cursors.Default
                Exit Sub
            End If
        End If
        Try
            pfLastReg("tblFuncionarios", "funId")
            ' Each value has its single quotes doubled so the text stays inside its SQL string
            ' literal, e.g. O'NEIL is sent as O''NEIL. Only the name is uppercased and trimmed.
            pfExecQuery("INSERT INTO tblFuncionarios (" & " funNo_Empleado" & ", funNombre_Usuario" & ", funPuesto" & ", funExtension" & ", funEstacion" & ", funImagen" & ", funTag" & ", fun_mail" & ")" & " VALUES ( '" & txtClave.Text.Replace("'", "''") & "'" & ", '" & txtNombre.Text.ToUpper.Trim.Replace("'", "''") & "'" & ", '" & cboPuesto.Text.Replace("'", "''") & "'" & ", '" & txtNoExtension.Text.Replace("'", "''") & "'" & ", '" & txtNoEstacion.Text.Replace("'", "''") & "'" & ", '" & txtImagen.Text.Replace("'", "''") & "'" & ", '" & TxtTag.Text.Replace("'", "''") & "'" & ", '" & txtmail.Text.Replace("'", "''") & "'" & ") ", Nothing)

            Select Case GetSetting("ControldeActivos", "General", "idioma", "ESPANOL")
                Case "ESPANOL"
                Case "INGLES"
            End Select

            MsgBox("¡Se ha guardado el elemento con éxito!", MsgBoxStyle.Information, Me.Text)
            ' The full reload lets the new row, with its database-assigned funId, appear in the
            ' grid.
            Call lfCargarLista()

            Call lfHabilitarControles(False)
            dgrdLista.Focus()

        Catch ex As Exception
            MsgBox("Error " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, Me.Text)
        Finally

        End Try
    End Sub
    '=====================================================================================================
    Sub lfModificar()
        If clave <> txtClave.Text.Trim Then
            ' When the key changed, it must not belong to any other row; the row being edited is
            ' excluded by funId, so keeping one's own key is allowed.
            If Val(getdato("SELECT count(funId) as dato from [tblFuncionarios] where funNo_Empleado ='" & txtClave.Text.Trim.Replace("'", "''") & "' and funId<>" & Val(lblId.Text), "dato")) > 0 Then
                MessageBox.Show("El número de empleado ya existe, asigne uno nuevo")
                Me.Cursor = System.Windows.Forms.Cursors.Default
                Exit Sub
            End If
        End If

        Try
            ' The WHERE uses Val of lblId. An empty or non-numeric label gives 0, which matches no
            ' row.
            pfExecQuery("UPDATE tblFuncionarios SET " & " funNo_Empleado = '" & txtClave.Text.Replace("'", "''") & "'" & ", funNombre_Usuario = '" & txtNombre.Text.ToUpper.Trim.Replace("'", "''") & "'" & ", funPuesto = '" & cboPuesto.Text.Replace("'", "''") & "'" & ", funExtension = '" & txtNoExtension.Text.Replace("'", "''") & "'" & ", funEstacion = '" & txtNoEstacion.Text.Replace("'", "''") & "'" & ", funImagen = '" & txtImagen.Text.Replace("'", "''") & "'" & ", funTag = '" & TxtTag.Text.Replace("'", "''") & "'" & ", fun_mail = '" & txtmail.Text.Replace("'", "''") & "'" & " WHERE funId = " & Val(lblId.Text), Nothing)
            Dim var As String = GetSetting("ControldeActivos", "General", "idioma", "ESPANOL")

            Dim texto As String = ""
            ' For any language value other than these two, texto stays empty and the message box
            ' shows no text.
            If var = "ESPANOL" Then
                texto = "El elemento se ha modificado con éxito"
            End If
            If var = "INGLES" Then
                texto = "The item has been editted successfully!"
            End If

            MsgBox(texto, MsgBoxStyle.Information, Me.Text)

            ' These writes only affect the current grid row. The search reload below rebuilds the
            ' grid from the database anyway.
            dgrdLista.Rows(dgrdLista.CurrentRow.Index).Cells("funNo_Empleado").Value = txtClave.Text
            dgrdLista.Rows(dgrdLista.CurrentRow.Index).Cells("funNombre_Usuario").Value = txtNombre.Text
            dgrdLista.Rows(dgrdLista.CurrentRow.Index).Cells("funPuesto").Value = cboPuesto.Text
            dgrdLista.Rows(dgrdLista.CurrentRow.Index).Cells("funExtension").Value = txtNoExtension.Text
            dgrdLista.Rows(dgrdLista.CurrentRow.Index).Cells("funEstacion").Value = txtNoEstacion.Text
            dgrdLista.Rows(dgrdLista.CurrentRow.Index).Cells("funImagen").Value = txtImagen.Text
            dgrdLista.Rows(dgrdLista.CurrentRow.Index).Cells("funTag").Value = TxtTag.Text
            dgrdLista.Columns.Item("funImagen").Visible = False
            Call lfHabilitarControles(False)
            dgrdLista.Focus()
            txtBusqueda.Text = ""
            ' The search box is cleared first, so this reload uses the pattern %% on
            ' funNo_Empleado and lists every employee whose key is not NULL.
            lfCargarListaBus("funNo_Empleado")

        Catch ex As Exception
            MsgBox("Error " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, Me.Text)
        Finally

        End Try
    End Sub
    '=====================================================================================================
    Sub lfEliminar()
        If dgrdLista.SelectedCells.Count = 0 Then Exit Sub
        ' lblId briefly holds the row index, then is replaced by that row's first cell, which is
        ' funId because funId is the first grid column.
        lblId.Text = dgrdLista.SelectedCells.Item(0).RowIndex
        lblId.Text = dgrdLista.Rows.Item(Integer.Parse(lblId.Text)).Cells(0).Value()
        Try
            ' An id of 0, including an empty cell, stops the delete before any prompt.
            If Val(lblId.Text) = 0 Then Exit Sub

            Dim idioma As String = GetSetting("ControldeActivos", "General", "idioma", "ESPANOL")
            Dim texto As String = ""

            Select Case idioma
                Case "ESPANOL"
                    texto = "¿Está seguro de que desea eliminar el siguiente elemento?"
                Case "INGLES"
                    texto = "Continue to remove the item from Data Base?"
            End Select

            ' The prompt shows the key and name from the edit fields, which hold whichever row was
            ' last loaded into them.
            If MsgBox(texto & vbCrLf & vbCrLf & txtClave.Text & vbTab & txtNombre.Text, MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, Me.Text) = MsgBoxResult.No Then Exit Sub

            ' The grid row is removed only when pfExecQuery returns 1; any other result leaves the
            ' grid unchanged and shows no message.
            If pfExecQuery("DELETE FROM tblFuncionarios WHERE funId = " & Val(lblId.Text) & " ", Nothing) = 1 Then

                Select Case idioma
                    Case "ESPANOL"
                        texto = "¡Se ha eliminado  el elemento con exito!"
                    Case "INGLES"
                        texto = "The item has been delete successfully!"
                End Select

                MsgBox(texto, MsgBoxStyle.Information, Me.Text)
                dgrdLista.Rows.Remove(dgrdLista.CurrentRow)
                LimpImagen()
            End If
        Catch ex As Exception
            MsgBox("Error " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, Me.Text)
        Finally

        End Try

    End Sub

    ''' <summary>
    ''' Clears the image path and releases the picture box's image. Errors from the release are
    ''' ignored, so this can be called when no image is shown.
    ''' </summary>
    Private Sub LimpImagen()
        txtImagen.Text = ""
        Try
            lfLiberarImagen(logo)
        Catch ex As Exception

        End Try
    End Sub

    '=====================================================================================================
    Private Sub lfCargarItemDesdeGrid(ByVal pintRowIndex As Integer)
        Try
            txtImagen.Text = ""
            Try
                lfLiberarImagen(logo)
            Catch ex As Exception

            End Try

            ' Convert.ToString reads a DBNull cell as an empty string, so an empty cell no longer
            ' stops the load with the previous row's values left in the fields after it. A header
            ' click (RowIndex -1) still ends in the outer Try.
            lblId.Text = Convert.ToString(dgrdLista.Rows(pintRowIndex).Cells("funId").Value)
            txtClave.Text = Convert.ToString(dgrdLista.Rows(pintRowIndex).Cells("funNo_Empleado").Value)
            txtNombre.Text = Convert.ToString(dgrdLista.Rows(pintRowIndex).Cells("funNombre_Usuario").Value)
            cboPuesto.Text = Convert.ToString(dgrdLista.Rows(pintRowIndex).Cells("funPuesto").Value)
            Try
                ' The mail read has its own Try, so a missing mail value does not stop the rest of
                ' the fields from loading.
                txtmail.Text = dgrdLista.Rows(pintRowIndex).Cells("fun_mail").Value.ToString()
            Catch ex As Exception

            End Try

            ' A Nothing value in these cells throws here. The outer Catch then skips the remaining
            ' fields and cargarImagen.
            txtNoExtension.Text = dgrdLista.Rows(pintRowIndex).Cells("funExtension").Value.ToString()
            txtNoEstacion.Text = dgrdLista.Rows(pintRowIndex).Cells("funEstacion").Value.ToString()
            txtImagen.Text = dgrdLista.Rows(pintRowIndex).Cells("funImagen").Value.ToString()
            TxtTag.Text = dgrdLista.Rows(pintRowIndex).Cells("funTag").Value.ToString()
            cargarImagen()
        Catch ex As Exception
        End Try
    End Sub

    '=====================================================================================================
    Private Sub tsbNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbNuevo.Click
        ' Clearing lblId makes Val(lblId.Text) equal 0 in tsbGuardar_Click, which sends the save
        ' to lfGuardar as an insert.
        Me.Cursor = Cursors.WaitCursor
        Call lfHabilitarControles(True)
        lblId.Text = ""
        txtClave.Text = ""
        txtNombre.Text = ""
        cboPuesto.Text = ""
        TxtTag.Text = ""
        txtmail.Text = ""
        txtNoExtension.Text = ""
        txtNoEstacion.Text = ""
        txtImagen.Text = ""
        LimpImagen()
        txtClave.Focus()
        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub
    '=====================================================================================================
    Private Sub tsbModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbModificar.Click
        ' Editing needs a loaded row, which is judged by a non-empty key field.
        If Len(txtClave.Text) = 0 Then Exit Sub
        Me.Cursor = Cursors.WaitCursor
        Call lfHabilitarControles(True)

        txtClave.Focus()
        Me.Cursor = System.Windows.Forms.Cursors.Default
        ' The key is recorded after entering edit mode, so it is the row's value before any change
        ' the user types.
        clave = txtClave.Text.Trim
    End Sub
    '=====================================================================================================
    Private Sub tsbEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbEliminar.Click
        Me.Cursor = Cursors.WaitCursor
        lfEliminar()
        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub
    '=====================================================================================================
    Private Sub dgrdLista_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        ' Loads the row being entered into the edit fields, the same as a cell click.
        lfCargarItemDesdeGrid(e.RowIndex)

    End Sub
    '=====================================================================================================
    Private Sub tsbGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbGuardar.Click
        Dim texto As String
        Me.Cursor = Cursors.WaitCursor

        texto = GetSetting("ControldeActivos", "General", "idioma", "ESPANOL")

        ' All four of key, name, position and mail must be non-empty, or the save stops with a
        ' message before any query runs.
        If (txtClave.Text.Length > 0 And txtNombre.Text.Length > 0 And cboPuesto.Text.Length > 0 And txtmail.Text.Length > 0) = False Then
            MessageBox.Show("Complete todos los campos para continuar")
            Me.Cursor = System.Windows.Forms.Cursors.Default
            Exit Sub
        End If
        If txtClave.Text = "" Then
            MsgBox("No ha indicado la clave del funcionario.", MsgBoxStyle.Exclamation, Me.Text)
            txtClave.Focus()
        ElseIf txtNombre.Text = "" Then
            MsgBox("No ha indicado el nombre del funcionario.", MsgBoxStyle.Exclamation, Me.Text)
            txtNombre.Focus()
        Else
            ' lblId is 0 or empty after tsbNuevo and holds the row's funId after a row was loaded,
            ' which picks insert or update.
            If Val(lblId.Text) = 0 Then
                Call lfGuardar()
            Else
                Call lfModificar()
            End If

            ' The image copy runs after either branch returns, including when the save exits early
            ' on a duplicate key.
            GuardarImagen()
        End If

        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub
    '==============================================================================================
    Private Sub tsbCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbCancelar.Click
        Me.Cursor = Cursors.WaitCursor
        ' Reloads the current row to discard unsaved edits before returning to view mode; with no
        ' current row the fields keep what was typed.
        If Not (dgrdLista.CurrentRow Is Nothing) Then
            Call lfCargarItemDesdeGrid(dgrdLista.CurrentRow.Index)
        End If
        Call lfHabilitarControles(False)

        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub
    '=====================================================================================================
    Private Sub tsbSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub
    '======================================================================================================
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            ' The dialog opens in the images folder under the inventory path, and only .jpg files
            ' are offered.
            OpenFileDialog1.InitialDirectory = lfRutaInventarios() & "images\"
            OpenFileDialog1.Filter = "images(*.jpg)|*.jpg"
            OpenFileDialog1.FilterIndex = 1
            OpenFileDialog1.RestoreDirectory = True

            If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' dir1 keeps the full source path for GuardarImagen. The text box gets only the
                ' file name, which is what is saved to the table and later resolved against the
                ' images folder.
                dir1 = OpenFileDialog1.FileName
                txtImagen.Text = OpenFileDialog1.SafeFileName
            End If

            ' Runs even when the dialog was cancelled, reloading from the previous dir1; when none
            ' was set, the exception is swallowed.
            logo.BackgroundImage = Image.FromFile(dir1)
            logo.BackgroundImageLayout = ImageLayout.Stretch
        Catch ex As Exception

        End Try

    End Sub
    '======================================================================================================
    Sub GuardarImagen()
        Try
            If Not (System.IO.Directory.Exists(lfRutaInventarios() & "\tmp")) Then
                System.IO.Directory.CreateDirectory(lfRutaInventarios() & "\tmp")
            End If

            If Not (System.IO.Directory.Exists(lfRutaInventarios() & "\images")) Then
                System.IO.Directory.CreateDirectory(lfRutaInventarios() & "\images")
            End If

            ' The name comes from the dialog, so a photo from an earlier save in this session is
            ' copied again only if it is missing from the folder.
            dir2 = lfRutaInventarios() & "images\" & OpenFileDialog1.SafeFileName

            Try
                If Not System.IO.File.Exists(lfRutaInventarios() & "images\" & OpenFileDialog1.SafeFileName) Then
                    System.IO.File.Copy(dir1, dir2)
                End If
            Catch ex As Exception

            End Try
        Catch ex As Exception

        End Try
    End Sub
    '=======================================================================================================
    Sub cargarImagen()
        ' Releases the current picture before loading the one named in txtImagen from the images
        ' folder; a missing or empty name leaves the box empty and raises no message.
        Try
            lfLiberarImagen(logo)
            logo.BackgroundImage = Image.FromFile(lfRutaInventarios() & "images\" & Trim(txtImagen.Text))
            logo.BackgroundImageLayout = ImageLayout.Stretch

        Catch ex As Exception

        End Try
    End Sub

    Private Sub dgrdLista_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgrdLista.CellClick
        ' A header click gives RowIndex -1, which lfCargarItemDesdeGrid absorbs in its outer Try.
        lfCargarItemDesdeGrid(e.RowIndex)
    End Sub

    Private Sub dgrdLista_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgrdLista.CellContentClick

    End Sub

    '============================================================================================
    Private Sub tlbToolbar_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tlbToolbar.ItemClicked

    End Sub

    Private Sub GroupBox5_Enter(sender As Object, e As EventArgs)

    End Sub

    Private Sub txtNombre_TextChanged(sender As Object, e As EventArgs) Handles txtNombre.TextChanged

    End Sub

    Private Sub lblId_Click(sender As Object, e As EventArgs) Handles lblId.Click

    End Sub
    '========================================================================================================
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' The radio button picks the searched column: employee key when checked, otherwise name.
        If RadioButton1.Checked = True Then
            lfCargarListaBus("funNo_Empleado")
        Else
            lfCargarListaBus("funNombre_Usuario")
        End If
    End Sub
    '=======================================================================================================
    Private Sub tsbResguardo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbResguardo.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim openDialog As New OpenFileDialog()
            Dim est, errores, detectados As Integer
            Dim archivo As String
            Dim db As OleDbConnection
            Dim ds As DataSet
            Dim r As DataRow

            est = 0
            errores = 0
            detectados = 0

            openDialog.Filter = "Excel files(*.xlsx)|*.xlsx|All files (*.*)|*.*"
            openDialog.FilterIndex = 1
            openDialog.Title = "Import data from Excel file"

            If openDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
                archivo = openDialog.FileName
                ' DoEvents lets the form repaint while the workbook is opened and rows are
                ' processed.
                Application.DoEvents()
                ' Opened through the ACE OLE DB provider with Excel extended properties; the file
                ' name is quoted inside the connection string.
                db = New OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0; Data Source='" & archivo & " '; Extended Properties=Excel 8.0;")

                Dim da As New OleDbDataAdapter("select * from [Funcionarios$]", db)
                da.TableMappings.Add("Table", "Test")
                ds = New DataSet
                da.Fill(ds)
                For Each r In ds.Tables(0).Rows
                    ' The first row with an empty key ends the import, so rows after a blank key
                    ' are never read.
                    If r(0).ToString.Trim.ToUpper.Length > 0 Then
                        Application.DoEvents()

                        Dim strSQL As String = ""

                        ' The batch inserts when no row has this key and otherwise updates the
                        ' existing row, so importing the same sheet twice does not create
                        ' duplicates.
                        strSQL &= "IF (NOT EXISTS(SELECT * FROM tblFuncionarios WHERE funNo_Empleado = '" & r(0).ToString.Trim.ToUpper.Replace("'", "''") & "')) "
                        strSQL &= "  BEGIN"
                        strSQL &= " INSERT INTO tblFuncionarios(funNo_Empleado,funNombre_Usuario, funPuesto, fun_mail) "
                        strSQL &= " VALUES('" & r(0).ToString.Trim.ToUpper.Replace("'", "''") & "', '" & r(1).ToString.Trim.ToUpper.Replace("'", "''") & "', '" & r(2).ToString.Trim.ToUpper.Replace("'", "''") & "','" & r(3).ToString.Trim.ToUpper.Replace("'", "''") & "') "
                        strSQL &= " END"
                        strSQL &= " ELSE"
                        strSQL &= "  BEGIN"
                        strSQL &= " UPDATE tblFuncionarios SET funNo_Empleado = '" & r(0).ToString.Trim.ToUpper.Replace("'", "''") & "',funNombre_Usuario = '" & r(1).ToString.Trim.ToUpper.Replace("'", "''") & "', funPuesto = '" & r(2).ToString.Trim.ToUpper.Replace("'", "''") & "', fun_mail = '" & r(3).ToString.Trim.ToUpper.Replace("'", "''") & "' " & " WHERE funNo_Empleado = '" & r(0).ToString.Trim.ToUpper.Replace("'", "''") & "'"
                        strSQL &= " END"
                        Dim strError As String = pfExecQuery(strSQL, Nothing)

                        ' pfExecQuery's result is classified as text: a value containing - goes to
                        ' est, one containing 0 counts as an error, and anything else as detected.
                        ' For example, 1 is detected, -1 goes to est, and 10 counts as an error.
                        If strError.Contains("-") Then
                            est = est + 1
                        ElseIf strError.Contains("0") Then
                            errores = errores + 1
                            MessageBox.Show("Error con no. empleado: " & r(0).ToString.Trim.ToUpper)
                        Else
                            detectados = detectados + 1
                        End If
                    Else
                        Exit For
                    End If
                Next

            End If
            ' Shown even when the dialog was cancelled, with both counts at zero; est is not part
            ' of the message.
            MessageBox.Show("Importación finalizado con éxito." & vbCrLf & "Detectados: " & detectados & vbCrLf & "Errores: " & errores & vbCrLf)
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MessageBox.Show("Ha ocurrido un error al importar los datos " + ex.Message.ToString)
            Me.Cursor = Cursors.Default

        End Try
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        ' Comparison operators evaluate left to right, so this reads (Length > 0) = False and is
        ' true only when no id is loaded.
        If lblId.Text.Length > 0 = False Then
            MessageBox.Show("Seleccione nuevamente el dato de la tabla")
            Exit Sub
        End If

        If MessageBox.Show("Se eliminará el acceso al sistema del usuario, desea continuar?.", "Tortebex-Track", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            'eliminamos al usuario
            Dim str As String = pfExecQuery("DELETE FROM tblUsuarios " &
                            " where usuIdFunc = " & lblId.Text.Trim, Nothing)
            'bloquemos al empleado
            str = pfExecQuery("update tblfuncionarios set bloqueado=1 where funId=" & lblId.Text.Trim, Nothing)
            MessageBox.Show("Se ha bloqueado el usuario con éxito")
            ' The reload shows the new BLOQUEADO status, because the list query maps bloqueado = 1
            ' to that text.
            lfCargarLista()
        Else
            MessageBox.Show("Proceso cancelado")
            Exit Sub
        End If
    End Sub

    Private Sub tsbExportarListado_Click(sender As Object, e As EventArgs) Handles tsbExportarListado.Click
        Me.Cursor = Cursors.WaitCursor
        ' The export goes to a fixed file that is deleted first. If the delete fails, which
        ' happens when the file is open elsewhere, the export stops with a message.
        Dim fil As String = "C:\ControlActivos\CONSULTA.xls"
        Try
            If System.IO.File.Exists(fil) = True Then
                System.IO.File.Delete(fil)
            End If
        Catch ex As Exception
            MessageBox.Show("Cierre el documento CONSULTA antes de volver a generar", "TortebexTrack")
            Me.Cursor = Cursors.Arrow
            Exit Sub
        End Try

        If dgrdLista.RowCount > 0 Then
            ' The export is done by a method of another form. An empty grid writes nothing, and
            ' the open attempt below then fails silently.
            frmAreas.ExportToExcel(dgrdLista, fil)
        End If

        Try
            ' Opens the file with whatever program the system associates with .xls; errors are
            ' ignored.
            System.Diagnostics.Process.Start("C:\ControlActivos\CONSULTA.xls")
        Catch ex As Exception

        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Clears the blocked flag for the loaded employee. Logins removed when the employee was
    ''' blocked are not restored here.
    ''' </summary>
    Private Sub btnliberar_Click(sender As Object, e As EventArgs) Handles btnliberar.Click
        If lblId.Text.Length > 0 = False Then
            MessageBox.Show("Seleccione nuevamente el dato de la tabla")
            Exit Sub
        End If

        If MessageBox.Show("Desea liberar este Empleado?.", "Tortebex-Track", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            Dim str As String = pfExecQuery("update tblfuncionarios set bloqueado=0 where funId=" & lblId.Text.Trim, Nothing)
            MessageBox.Show("Se ha liberado el usuario con éxito")
        Else
            MessageBox.Show("Proceso cancelado")
            Exit Sub
        End If
        ' Reached only after a Yes, since the No branch exits; the reload shows DISPONIBLE for the
        ' released row.
        lfCargarLista()
    End Sub
End Class
