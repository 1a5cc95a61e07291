' Maintains the tblFuncSistemas employee list in a Windows Forms grid, with a detail editor, a
' photo preview, and bulk import from an Excel sheet. The grid is filled by lfCargarLista, or by
' lfCargarListaBus for searches. Clicking a row copies its values into the editor through
' lfCargarItemDesdeGrid. New and Modify switch the form into edit mode with lfHabilitarControles.
' Save then sends the editor to lfGuardar (insert) or lfModificar (update), depending on whether
' lblId holds an id, and afterwards copies the chosen photo into the inventory images folder.
Imports System.IO
Imports System.Data.SqlClient
Public Class frmEmpleadosSist

    ''' <summary>
    ''' Employee number captured when Modify is pressed, so lfModificar only runs its duplicate
    ''' check when the number was actually changed.
    ''' </summary>
    Private clave As String = ""

    ''' <summary>
    ''' Doubles every single quote so a value can sit inside a quoted SQL literal; for example
    ''' O'Neil becomes O''Neil.
    ''' </summary>
    Private Function lfSql(ByVal pstrValor As String) As String
        Return Replace(pstrValor, "'", "''")
    End Function

    Public Sub lfCargarListaBus(ByVal colu As String)
        Dim strSQL As String
        strSQL = "SELECT"
        strSQL = strSQL & " (funId) AS funId"
        strSQL = strSQL & ", LTrim(RTrim(funNo_Empleado)) AS funNo_Empleado"
        strSQL = strSQL & ", LTrim(RTrim(funNombre_Usuario)) AS funNombre_Usuario"
        strSQL = strSQL & ", LTrim(RTrim(funPuesto)) AS funPuesto"
        strSQL = strSQL & ", LTrim(RTrim(funExtension)) AS funExtension"
        strSQL = strSQL & ", LTrim(RTrim(funEstacion)) AS funEstacion"
        strSQL = strSQL & ", LTrim(RTrim(funImagen)) AS funImagen"
        strSQL = strSQL & ", Ltrim(RTrim(funTag)) AS funTag"
        strSQL = strSQL & ", Ltrim(RTrim(fun_mail)) AS fun_mail"
        ' Every column alias in this SELECT must match a DataPropertyName below, or that grid
        ' column binds to nothing.
        strSQL = strSQL & " FROM tblFuncSistemas where " & colu & " LIKE @busqueda"
        strSQL = strSQL & " ORDER BY  funNombre_Usuario asc "

        Dim conGRP As SqlClient.SqlConnection
        Dim sdaGRP As SqlClient.SqlDataAdapter
        Dim dtsGRP As DataSet

        conGRP = pfAbrirConexionEx()
        sdaGRP = New SqlClient.SqlDataAdapter(strSQL, conGRP)
        ' The wildcards are added to the value rather than the SQL, so the user's text is matched
        ' as a substring.
        sdaGRP.SelectCommand.Parameters.AddWithValue("@busqueda", "%" & txtBusqueda.Text & "%")
        dtsGRP = New DataSet

        Try

            sdaGRP.Fill(dtsGRP, "Bien")
            ' AutoGenerateColumns is turned off so that only the columns added below appear, with
            ' their captions and widths, instead of one column per field.
            dgrdLista.AutoGenerateColumns = False
            dgrdLista.AllowUserToAddRows = False
            dgrdLista.AllowUserToDeleteRows = False
            dgrdLista.AllowUserToOrderColumns = False
            dgrdLista.AllowUserToResizeRows = False

            ' Columns are rebuilt on every load; funId is added first because lfEliminar reads the
            ' id from Cells(0).
            dgrdLista.Columns.Clear()
            lblTot.Text = "Total: " & dgrdLista.Rows.Count
            dgrdLista.Columns.Add("funId", "funId")
            dgrdLista.Columns.Add("funNo_Empleado", "No. Empleado")
            dgrdLista.Columns.Add("funNombre_Usuario", "Nombre")
            dgrdLista.Columns.Add("funPuesto", "Puesto")
            dgrdLista.Columns.Add("funExtension", "No. Extensión")
            dgrdLista.Columns.Add("funEstacion", "No. Estación")
            dgrdLista.Columns.Add("funImagen", "Ruta Imagen")
            dgrdLista.Columns.Add("funTag", "Tag")
            dgrdLista.Columns.Add("fun_mail", "Mail")

            dgrdLista.Columns("funId").DataPropertyName = "funId"
            dgrdLista.Columns("funNo_Empleado").DataPropertyName = "funNo_Empleado"
            dgrdLista.Columns("funNombre_Usuario").DataPropertyName = "funNombre_Usuario"
            dgrdLista.Columns("funPuesto").DataPropertyName = "funPuesto"
            dgrdLista.Columns("funExtension").DataPropertyName = "funExtension"
            dgrdLista.Columns("funEstacion").DataPropertyName = "funEstacion"
            dgrdLista.Columns("funImagen").DataPropertyName = "funImagen"
            dgrdLista.Columns("funTag").DataPropertyName = "funTag"
            dgrdLista.Columns("fun_mail").DataPropertyName = "fun_mail"
            ' The data source is bound after the columns exist, so the rows attach to these named
            ' columns.
            dgrdLista.DataSource = dtsGRP.Tables("Bien")

            ' funId is hidden but still read by lfCargarItemDesdeGrid and lfEliminar to find the
            ' record.
            dgrdLista.Columns("funId").Visible = False
            dgrdLista.Columns("funNo_Empleado").Width = 60
            dgrdLista.Columns("funNombre_Usuario").Width = 150
            dgrdLista.Columns("funPuesto").Width = 100
            dgrdLista.Columns("funExtension").Width = 50
            dgrdLista.Columns("funEstacion").Width = 50
            dgrdLista.Columns("funImagen").Width = 50
            dgrdLista.Columns("funTag").Width = 80
            dgrdLista.Columns("fun_mail").Width = 150

            ' The preview is cleared because the reloaded list no longer matches the item that was
            ' shown.
            LimpImagen()

        Catch ex As Exception
            MessageBox.Show(ex.Message)

        Finally
            ' Only the adapter is disposed here; the connection comes from pfAbrirConexionEx.
            sdaGRP.Dispose()

        End Try
        ' Runs after the Try, so the total matches the bound rows. If Fill failed, it shows the
        ' count of whatever the grid still holds.
        lblTot.Text = "Total: " & dgrdLista.Rows.Count
    End Sub

    ''' <summary>
    ''' Same query and grid setup as lfCargarListaBus but with no filter; lfGuardar calls it after
    ''' an insert to show the new row.
    ''' </summary>
    Public Sub lfCargarLista()

        Dim strSQL As String
        strSQL = "SELECT"
        strSQL = strSQL & " (funId) AS funId"
        strSQL = strSQL & ", LTrim(RTrim(funNo_Empleado)) AS funNo_Empleado"
        strSQL = strSQL & ", LTrim(RTrim(funNombre_Usuario)) AS funNombre_Usuario"
        strSQL = strSQL & ", LTrim(RTrim(funPuesto)) AS funPuesto"
        strSQL = strSQL & ", LTrim(RTrim(funExtension)) AS funExtension"
        strSQL = strSQL & ", LTrim(RTrim(funEstacion)) AS funEstacion"
        strSQL = strSQL & ", LTrim(RTrim(funImagen)) AS funImagen"
        strSQL = strSQL & ", Ltrim(RTrim(funTag)) AS funTag"
        strSQL = strSQL & ", Ltrim(RTrim(fun_mail)) AS fun_mail"
        strSQL = strSQL & " FROM tblFuncSistemas "
        strSQL = strSQL & " ORDER BY  funNombre_Usuario asc "

        Dim conGRP As SqlClient.SqlConnection
        Dim sdaGRP As SqlClient.SqlDataAdapter
        Dim dtsGRP As DataSet

        conGRP = pfAbrirConexionEx()
        sdaGRP = New SqlClient.SqlDataAdapter(strSQL, conGRP)
        dtsGRP = New DataSet

        Try

            sdaGRP.Fill(dtsGRP, "Bien")
            dgrdLista.AutoGenerateColumns = False
            dgrdLista.AllowUserToAddRows = False
            dgrdLista.AllowUserToDeleteRows = False
            dgrdLista.AllowUserToOrderColumns = False
            dgrdLista.AllowUserToResizeRows = False

            dgrdLista.Columns.Clear()
            dgrdLista.Columns.Add("funId", "funId")
            dgrdLista.Columns.Add("funNo_Empleado", "No. Empleado")
            dgrdLista.Columns.Add("funNombre_Usuario", "Nombre")
            dgrdLista.Columns.Add("funPuesto", "Puesto")
            dgrdLista.Columns.Add("funExtension", "No. Extensión")
            dgrdLista.Columns.Add("funEstacion", "No. Estación")
            dgrdLista.Columns.Add("funImagen", "Ruta Imagen")
            dgrdLista.Columns.Add("funTag", "Tag")
            dgrdLista.Columns.Add("fun_mail", "Mail")

            dgrdLista.Columns("funId").DataPropertyName = "funId"
            dgrdLista.Columns("funNo_Empleado").DataPropertyName = "funNo_Empleado"
            dgrdLista.Columns("funNombre_Usuario").DataPropertyName = "funNombre_Usuario"
            dgrdLista.Columns("funPuesto").DataPropertyName = "funPuesto"
            dgrdLista.Columns("funExtension").DataPropertyName = "funExtension"
            dgrdLista.Columns("funEstacion").DataPropertyName = "funEstacion"
            dgrdLista.Columns("funImagen").DataPropertyName = "funImagen"
            dgrdLista.Columns("funTag").DataPropertyName = "funTag"
            dgrdLista.Columns("fun_mail").DataPropertyName = "fun_mail"
            dgrdLista.DataSource = dtsGRP.Tables("Bien")

            dgrdLista.Columns("funId").Visible = False
            dgrdLista.Columns("funNo_Empleado").Width = 60
            dgrdLista.Columns("funNombre_Usuario").Width = 150
            dgrdLista.Columns("funPuesto").Width = 100
            dgrdLista.Columns("funExtension").Width = 50
            dgrdLista.Columns("funEstacion").Width = 50
            dgrdLista.Columns("funImagen").Width = 50
            dgrdLista.Columns("funTag").Width = 80
            dgrdLista.Columns("fun_mail").Width = 150
            LimpImagen()

        Catch ex As Exception
            MessageBox.Show(ex.Message)

        Finally
            sdaGRP.Dispose()

        End Try

        lblTot.Text = "Total: " & dgrdLista.Rows.Count

    End Sub

    ''' <summary>
    ''' Enter and Escape act as Save and Cancel only while tsbGuardar is enabled; the click handlers
    ''' are called directly with new EventArgs.
    ''' </summary>
    Private Sub frmEmpleadosSist_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown

        If tsbGuardar.Enabled = True Then
            If e.KeyCode = Keys.Enter Then
                tsbGuardar_Click(e, New System.EventArgs)
            End If

            If e.KeyCode = Keys.Escape Then
                tsbCancelar_Click(e, New System.EventArgs)
            End If
        End If

    End Sub

    Private Sub esp()

    End Sub

    ''' <summary>
    ''' Replaces the toolbar and label captions with English text; only called when the saved
    ''' language setting is INGLES.
    ''' </summary>
    Private Sub ing()

        tsbCancelar.Text = "Cancel"
        tsbEliminar.Text = "Remove"
        tsbGuardar.Text = "Save"
        tsbModificar.Text = "Modify"
        tsbNuevo.Text = "New"
        tsbSalir.Text = "Exit"

        Label3.Text = "Employee Code"

        Label4.Text = "Job DEscription"
        Label7.Text = "TAG"
        Label2.Text = "Name"
        Label6.Text = "Image Path"
        Button1.Text = "Search"

    End Sub
    ''' <summary>
    ''' Opens maximised, applies the language from the ControldeActivos registry settings (default
    ''' ESPANOL), starts in browse mode and fills the position combo from the tblPuesto catalog.
    ''' </summary>
    Private Sub frmEmpleadosSist_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        Me.WindowState = FormWindowState.Maximized
        If GetSetting("ControldeActivos", "General", "idioma", "ESPANOL") = "INGLES" Then
            Call ing()
        End If

        lfHabilitarControles(False)

        lfCargarCatalogo(cboPuesto, "puePuesto", "tblPuesto")

    End Sub
    Private Sub frmEmpleadosSist_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Resize

    End Sub

    ''' <summary>
    ''' Switches between browse mode (False) and edit mode (True). In edit mode the New, Modify and
    ''' Delete buttons are disabled, Save and Cancel are shown, the fields become editable, and the
    ''' grid is disabled so the selected row cannot change mid-edit.
    ''' </summary>
    Private Sub lfHabilitarControles(ByVal pbolEnabled As Boolean)
        Dim strCadena As String

        tsbNuevo.Enabled = Not pbolEnabled
        tsbModificar.Enabled = Not pbolEnabled
        tsbEliminar.Enabled = Not pbolEnabled
        tsbGuardar.Visible = pbolEnabled
        tsbCancelar.Visible = pbolEnabled
        TxtTag.Enabled = pbolEnabled
        txtClave.ReadOnly = Not pbolEnabled
        txtNombre.ReadOnly = Not pbolEnabled
        txtNoEstacion.ReadOnly = Not pbolEnabled
        txtNoExtension.ReadOnly = Not pbolEnabled
        cboPuesto.Enabled = pbolEnabled
        dgrdLista.Enabled = Not pbolEnabled

        ' lfVerificarPermisos runs after the buttons are re-enabled, so any state it sets on them
        ' is not overwritten by the assignments above.
        If pbolEnabled = False Then
            Call lfVerificarPermisos(pEnumCatPermisos.ecpEmpleados)
        End If
    End Sub
    ''' <summary>
    ''' Inserts the editor's values as a new tblFuncSistemas row after checking that the employee
    ''' number is not already in use.
    ''' </summary>
    Public Sub lfGuardar()
        Dim strSQL As String
        Dim intID As Integer
        Dim objCeldaCla As DataGridViewCell
        Dim existe As String = ""

        ' getdato returns the count as text; Val turns it into a number, and non-numeric text
        ' yields 0.
        existe = getdato("SELECT count(funId) as dato from [tblFuncSistemas] where funNo_Empleado ='" & lfSql(txtClave.Text.Trim) & "'", "dato")

        If Val(existe) > 0 Then
            ' The insert is refused only when the existing owner's name is longer than three
            ' characters. For example, a match whose name is "ANA" (length 3) falls through and
            ' the insert still runs.
            If getdato("SELECT [funNombre_Usuario] as dato from [tblFuncSistemas] where funNo_Empleado ='" & lfSql(txtClave.Text.Trim) & "'", "dato").Length > 3 Then
                Try
                    existe = "Empleado: " & getdato("SELECT [funNombre_Usuario] as dato from [tblFuncSistemas] where funNo_Empleado ='" & lfSql(txtClave.Text.Trim) & "'", "dato")
                Catch ex As Exception

                End Try

                MessageBox.Show("El número de empleado ya existe, asigne uno nuevo, pertenece a " & existe)
                ' The cursor is reset before leaving early because tsbGuardar_Click set it to
                ' WaitCursor.
                Cursor = Cursors.Default
                Exit Sub
            End If
        End If
        Try
            intID = pfLastReg("tblFuncSistemas", "funId")


            strSQL = "INSERT INTO tblFuncSistemas ("
            strSQL = strSQL & " funNo_Empleado"
            strSQL = strSQL & ", funNombre_Usuario"
            strSQL = strSQL & ", funPuesto"
            strSQL = strSQL & ", funExtension"
            strSQL = strSQL & ", funEstacion"
            strSQL = strSQL & ", funImagen"
            strSQL = strSQL & ", funTag"
            strSQL = strSQL & ", fun_mail"
            strSQL = strSQL & ") VALUES ("
            ' The name is stored trimmed and upper-cased; the other fields go in as typed, each
            ' escaped with lfSql.
            strSQL = strSQL & " '" & lfSql(txtClave.Text) & "'"
            strSQL = strSQL & ", '" & lfSql(txtNombre.Text.ToUpper.Trim) & "'"
            strSQL = strSQL & ", '" & lfSql(cboPuesto.Text) & "'"
            strSQL = strSQL & ", '" & lfSql(txtNoExtension.Text) & "'"
            strSQL = strSQL & ", '" & lfSql(txtNoEstacion.Text) & "'"
            strSQL = strSQL & ", '" & lfSql(txtImagen.Text) & "'"
            strSQL = strSQL & ", '" & lfSql(TxtTag.Text) & "'"
            strSQL = strSQL & ", '" & lfSql(txtmail.Text) & "'"
            strSQL = strSQL & ") "

            pfExecQuery(strSQL, Nothing)

            Select Case GetSetting("ControldeActivos", "General", "idioma", "ESPANOL")
                Case "ESPANOL"
                Case "INGLES"
            End Select

            MsgBox("¡Se ha guardado el elemento con éxito!", MsgBoxStyle.Information, Me.Text)
            ' funId is not in the insert, so the list is reloaded to pick up the value the
            ' database gave the new row. Then the form returns to browse mode.
            Call lfCargarLista()
            lfHabilitarControles(False)
            dgrdLista.Focus()

        Catch ex As Exception
            MsgBox("Error " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, Me.Text)
        Finally
        End Try

    End Sub

    ''' <summary>
    ''' Updates the record whose funId is in lblId with the editor's values, then mirrors them into
    ''' the current grid row instead of reloading.
    ''' </summary>
    Public Sub lfModificar()
        Dim strSQL As String
        Dim objCeldaCla As DataGridViewCell
        Dim elemento As Byte
        Dim nfilas As Integer

        Dim existe As String = ""


        ' The check excludes the row's own funId, so keeping the same number never counts as a
        ' duplicate.
        If clave <> txtClave.Text.Trim Then
            existe = getdato("SELECT count(funId) as dato from [tblFuncSistemas] where funNo_Empleado ='" & lfSql(txtClave.Text.Trim) & "' and funId<>" & Val(lblId.Text), "dato")

            If Val(existe) > 0 Then
                MessageBox.Show("El número de empleado ya existe, asigne uno nuevo")
                Cursor = Cursors.Default
                Exit Sub
            End If

        End If
        Try
            strSQL = "UPDATE tblFuncSistemas SET "
            strSQL = strSQL & " funNo_Empleado = '" & lfSql(txtClave.Text) & "'"
            strSQL = strSQL & ", funNombre_Usuario = '" & lfSql(txtNombre.Text.ToUpper.Trim) & "'"
            strSQL = strSQL & ", funPuesto = '" & lfSql(cboPuesto.Text) & "'"
            strSQL = strSQL & ", funExtension = '" & lfSql(txtNoExtension.Text) & "'"
            strSQL = strSQL & ", funEstacion = '" & lfSql(txtNoEstacion.Text) & "'"
            strSQL = strSQL & ", funImagen = '" & lfSql(txtImagen.Text) & "'"
            strSQL = strSQL & ", funTag = '" & lfSql(TxtTag.Text) & "'"
            strSQL = strSQL & ", fun_mail = '" & lfSql(txtmail.Text) & "'"
            ' lblId was filled from the hidden funId cell by lfCargarItemDesdeGrid; Val turns
            ' blank text into 0.
            strSQL = strSQL & " WHERE funId = " & Val(lblId.Text)
            pfExecQuery(strSQL, Nothing)
            Dim idioma As String
            idioma = (GetSetting("ControldeActivos", "General", "idioma", "ESPANOL"))
            Dim msg As String = ""
            If idioma = "ESPANOL" Then

                msg = "El elemento se ha modificado con éxito"
            End If
            If idioma = "INGLES" Then

                msg = "The item has been editted successfully!"
            End If


            MsgBox(msg, MsgBoxStyle.Information, Me.Text)
            ' These lines rely on CurrentRow being the row that was loaded into the editor. If it
            ' is Nothing, the exception is shown by the Catch, but the database update has already
            ' run.
            dgrdLista.Rows(dgrdLista.CurrentRow.Index).Cells("funNo_Empleado").Value = txtClave.Text
            dgrdLista.Rows(dgrdLista.CurrentRow.Index).Cells("funNombre_Usuario").Value = txtNombre.Text
            dgrdLista.Rows(dgrdLista.CurrentRow.Index).Cells("funPuesto").Value = cboPuesto.Text
            dgrdLista.Rows(dgrdLista.CurrentRow.Index).Cells("funExtension").Value = txtNoExtension.Text
            dgrdLista.Rows(dgrdLista.CurrentRow.Index).Cells("funEstacion").Value = txtNoEstacion.Text
            dgrdLista.Rows(dgrdLista.CurrentRow.Index).Cells("funImagen").Value = txtImagen.Text
            dgrdLista.Rows(dgrdLista.CurrentRow.Index).Cells("funTag").Value = TxtTag.Text
            dgrdLista.Rows(dgrdLista.CurrentRow.Index).Cells("fun_mail").Value = txtmail.Text

            ' After an edit the image-path column is hidden in the grid until the next full reload
            ' rebuilds the columns.
            dgrdLista.Columns("funImagen").Visible = False

            lfHabilitarControles(False)
            dgrdLista.Focus()
        Catch ex As Exception
            MsgBox("Error " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, Me.Text)
        Finally
        End Try

    End Sub

    ''' <summary>
    ''' Deletes the record of the selected grid row after a Yes/No confirmation in the saved
    ''' language, then removes that row from the grid.
    ''' </summary>
    Public Sub lfEliminar()
        Dim strSQL As String
        Dim bolEsta As Boolean
        Dim intReg As Integer
        Dim conConsulta As SqlClient.SqlConnection
        Dim comConsulta As SqlClient.SqlCommand
        Dim lngNumReg As Long
        Dim strSQLCon As String

        If dgrdLista.SelectedCells.Count = 0 Then
            Exit Sub
        End If
        ' Two steps: first the selected row index, then the hidden funId in Cells(0) of that row.
        ' For example, selecting a cell in row 3 stores "3" and then that row's id, such as 57.
        lblId.Text = (dgrdLista.SelectedCells(0).RowIndex)
        lblId.Text = (dgrdLista.Rows(Integer.Parse(lblId.Text)).Cells(0).Value)
        Try
            ' An id of 0 means no stored record is selected, so nothing is deleted.
            If Val(lblId.Text) = 0 Then
                Exit Sub
            End If
            Dim idioma As String = GetSetting("ControldeActivos", "General", "idioma", "ESPANOL")
            Dim strMsg As String = ""
            If idioma = "ESPANOL" Then
                strMsg = "¿Está seguro de que desea eliminar el siguiente elemento?"
            End If
            If idioma = "INGLES" Then
                strMsg = "Continue to remove the item from Data Base?"
            End If

            ' DefaultButton2 makes No the default answer, so pressing Enter does not confirm. The
            ' prompt shows the number and name currently in the editor.
            If MsgBox(strMsg & vbCrLf & vbCrLf & txtClave.Text & vbTab & txtNombre.Text, MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo + MsgBoxStyle.Question, Me.Text) = MsgBoxResult.No Then
                Exit Sub
            End If


            strSQL = "DELETE FROM tblFuncSistemas "
            strSQL = strSQL & "WHERE funId = " & Val(lblId.Text) & " "

            ' The grid row is removed and the preview cleared only when pfExecQuery returns 1; any
            ' other result leaves the grid as it is.
            If pfExecQuery(strSQL, Nothing) = 1 Then
                If idioma = "ESPANOL" Then
                    strMsg = "¡Se ha eliminado  el elemento con exito!"
                End If
                If idioma = "INGLES" Then
                    strMsg = "The item has been delete successfully!"
                End If
                MsgBox(strMsg, MsgBoxStyle.Information, Me.Text)
                dgrdLista.Rows.Remove(dgrdLista.CurrentRow)
                LimpImagen()
            End If
        Catch ex As Exception
            MsgBox("Error " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, Me.Text)
        Finally
        End Try

    End Sub

    ''' <summary>
    ''' Clears the image path and the preview; an error while clearing the picture is ignored.
    ''' </summary>
    Private Sub LimpImagen()
        txtImagen.Text = ""
        Try
            logo.BackgroundImage = Nothing


        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Copies a grid row into the editor fields and loads its photo. A header click passes RowIndex
    ''' -1, so Rows(-1) throws and the outer Catch silently leaves the fields as they were.
    ''' </summary>
    Private Sub lfCargarItemDesdeGrid(ByVal pintRowIndex As Integer)
        Try

            txtImagen.Text = ""
            Try
                ' The previous picture is released before another is loaded into logo.
                lfLiberarImagen(logo)
            Catch ex As Exception

            End Try

            lblId.Text = dgrdLista.Rows(pintRowIndex).Cells("funId").Value
            txtClave.Text = dgrdLista.Rows(pintRowIndex).Cells("funNo_Empleado").Value
            txtNombre.Text = dgrdLista.Rows(pintRowIndex).Cells("funNombre_Usuario").Value
            cboPuesto.Text = dgrdLista.Rows(pintRowIndex).Cells("funPuesto").Value
            Try
                ' The mail field has its own Try, so a failure reading it does not stop the
                ' remaining fields from loading.
                txtmail.Text = dgrdLista.Rows(pintRowIndex).Cells("fun_mail").Value.ToString
            Catch ex As Exception

            End Try
            ' ToString turns a DBNull cell into an empty string, so NULL columns show as blank
            ' boxes.
            txtNoExtension.Text = dgrdLista.Rows(pintRowIndex).Cells("funExtension").Value.ToString
            txtNoEstacion.Text = dgrdLista.Rows(pintRowIndex).Cells("funEstacion").Value.ToString
            txtImagen.Text = dgrdLista.Rows(pintRowIndex).Cells("funImagen").Value.ToString
            TxtTag.Text = dgrdLista.Rows(pintRowIndex).Cells("funTag").Value.ToString
            Call cargarImagen()

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Enters edit mode with empty fields. Clearing lblId makes Val(lblId.Text) 0, which is how
    ''' tsbGuardar_Click chooses an insert rather than an update.
    ''' </summary>
    Private Sub tsbNuevo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbNuevo.Click
        Me.Cursor = Cursors.WaitCursor

        lfHabilitarControles(True)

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

        Me.Cursor = Cursors.Default
    End Sub

    Private Sub tsbModificar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbModificar.Click

        ' Edit mode is entered only when an employee is loaded, and the current number is
        ' remembered in clave for lfModificar's duplicate check.
        If Len(txtClave.Text) <> 0 Then
            Me.Cursor = Cursors.WaitCursor

            lfHabilitarControles(True)

            txtClave.Focus()

            Me.Cursor = Cursors.Default
            clave = txtClave.Text.Trim
        End If
    End Sub
    Private Sub tsbEliminar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbEliminar.Click

        Me.Cursor = Cursors.WaitCursor
        lfEliminar()


        Me.Cursor = Cursors.Default
    End Sub

    Private Sub dgrdLista_RowEnter(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
        lfCargarItemDesdeGrid(e.RowIndex)
    End Sub

    ''' <summary>
    ''' Checks that the number and name are filled in, then inserts when lblId is 0 or updates
    ''' otherwise. GuardarImagen runs after either call, whether or not the save succeeded.
    ''' </summary>
    Private Sub tsbGuardar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbGuardar.Click
        Me.Cursor = Cursors.WaitCursor
        Dim idioma As String = GetSetting("ControldeActivos", "General", "idioma", "ESPANOL")

        Dim msg As String
        If txtClave.Text = "" Or txtNombre.Text = "" Or TxtTag.Text = "" Then
            If idioma = "ESPANOL" Then
                msg = "Necesita completar todos los campos"
            End If
            If idioma = "INGLES" Then
                msg = msg = "You must complete all information"
            End If
        End If
        ' The checks run in order, so only the first missing field is reported and focused.
        If txtClave.Text = "" Then
            MsgBox("No ha indicado la clave del funcionario.", MsgBoxStyle.Exclamation, Me.Text)

            txtClave.Focus()

        ElseIf txtNombre.Text = "" Then
            MsgBox("No ha indicado el nombre del funcionario.", MsgBoxStyle.Exclamation, Me.Text)

            txtNombre.Focus()

        Else

            Dim lngLenTag As Long = 0


            lngLenTag = TxtTag.Text.Length

            If Val(lblId.Text) = 0 Then
                Call lfGuardar()

            Else
                Call lfModificar()
            End If
            GuardarImagen()
        End If

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Discards edits by reloading the current grid row into the editor, then returns to browse
    ''' mode. With no current row, the typed values stay in the fields.
    ''' </summary>
    Private Sub tsbCancelar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbCancelar.Click
        Me.Cursor = Cursors.WaitCursor

        If dgrdLista.CurrentRow IsNot Nothing Then
            Call lfCargarItemDesdeGrid(dgrdLista.CurrentRow.Index)
        End If
        lfHabilitarControles(False)

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' dir1 is the full path of the photo picked in Button1_Click; dir2 is its destination inside
    ''' the inventory images folder.
    ''' </summary>
    Dim dir1, dir2 As String
    Private Sub tsbSalir_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Lets the user pick a .jpg, starting in the inventory images folder. Only the file name goes
    ''' into txtImagen, while the full path is kept in dir1 for GuardarImagen and the preview.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button1.Click
        Try
            OpenFileDialog1.InitialDirectory = lfRutaInventarios() & "images\"
            OpenFileDialog1.Filter = "images(*.jpg)|*.jpg"
            OpenFileDialog1.FilterIndex = 1
            OpenFileDialog1.RestoreDirectory = True

            If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                dir1 = OpenFileDialog1.FileName
                txtImagen.Text = OpenFileDialog1.SafeFileName
            End If

            ' Loads from dir1 even when the dialog was cancelled, showing the previously picked
            ' file. If nothing was ever picked, the load throws and the empty Catch ignores it.
            logo.BackgroundImage = Image.FromFile(dir1)
            logo.BackgroundImageLayout = ImageLayout.Stretch

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Makes sure the tmp and images folders exist, then copies the picked photo into images under
    ''' its own file name. An existing file with that name is kept, not overwritten.
    ''' </summary>
    Public Sub GuardarImagen()
        Try


            If Not System.IO.Directory.Exists(lfRutaInventarios() & "\tmp") Then
                System.IO.Directory.CreateDirectory(lfRutaInventarios() & "\tmp")
            End If
            If Not System.IO.Directory.Exists(lfRutaInventarios() & "\images") Then
                System.IO.Directory.CreateDirectory(lfRutaInventarios() & "\images")
            End If

            dir2 = lfRutaInventarios() & "images\" & OpenFileDialog1.SafeFileName

            Try
                If Not System.IO.File.Exists(lfRutaInventarios() & "images\" & OpenFileDialog1.SafeFileName) Then
                    ' If no photo was picked in this session, dir1 is Nothing and the copy throws;
                    ' the inner Catch ignores this, so saving a record without a new photo still
                    ' completes.
                    System.IO.File.Copy(dir1, dir2)
                End If


            Catch ex As Exception

            End Try

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Shows the photo named in txtImagen from the inventory images folder. A missing or unreadable
    ''' file leaves the preview empty because the error is ignored.
    ''' </summary>
    Public Sub cargarImagen()
        Try
            lfLiberarImagen(logo)

            logo.BackgroundImage = Image.FromFile(lfRutaInventarios() & "images\" & Trim(txtImagen.Text))
            logo.BackgroundImageLayout = ImageLayout.Stretch

        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Clicking any cell loads that row into the editor; the grid is disabled during edit mode, so
    ''' this cannot overwrite unsaved changes.
    ''' </summary>
    Private Sub dgrdLista_CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgrdLista.CellClick
        Call lfCargarItemDesdeGrid(e.RowIndex)
    End Sub

    Private Sub dgrdLista_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgrdLista.CellContentClick

    End Sub

    Private Sub tlbToolbar_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles tlbToolbar.ItemClicked

    End Sub

    Private Sub GroupBox5_Enter(sender As Object, e As EventArgs)

    End Sub


    Private Sub txtNombre_TextChanged(sender As Object, e As EventArgs) Handles txtNombre.TextChanged

    End Sub

    Private Sub lblId_Click(sender As Object, e As EventArgs) Handles lblId.Click

    End Sub

    ''' <summary>
    ''' RadioButton1 selects a search by employee number; otherwise the search is by name.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click

        If RadioButton1.Checked = True Then
            lfCargarListaBus("funNo_Empleado")
        Else
            lfCargarListaBus("funNombre_Usuario")
        End If

    End Sub

    ''' <summary>
    ''' Imports employees from the Funcionarios sheet of an Excel workbook. Columns 1 to 4 are read
    ''' as number, name, position and mail, trimmed and upper-cased. Each row is inserted when its
    ''' number is new, or updates the existing row with that number.
    ''' </summary>
    Private Sub tsbResguardo_Click(sender As Object, e As EventArgs) Handles tsbResguardo.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim openFD As New OpenFileDialog
            Dim countInsert As Integer = 0, countErrors As Integer = 0, countNoR As Integer = 0
            Dim rutaArchivo As String

            Dim strSQL As String


            openFD.Filter = "Excel files(*.xlsx)|*.xlsx|All files (*.*)|*.*"
            openFD.FilterIndex = 1
            openFD.Title = "Import data from Excel file"

            If openFD.ShowDialog() = Windows.Forms.DialogResult.OK Then
                rutaArchivo = openFD.FileName

                ' DoEvents lets the form repaint after the dialog closes and between rows, since
                ' the import runs on the UI thread.
                Application.DoEvents()
                Dim strConn As String
                strConn = "Provider=Microsoft.ACE.OLEDB.12.0; Data Source='" & rutaArchivo & " '; Extended Properties=Excel 8.0;"

                ' The closing bracket is part of the sheet name, so the query text becomes select
                ' * from [Funcionarios$].
                Dim sheetName As String = "Funcionarios$]"
                Dim da As New OleDb.OleDbDataAdapter("select * from [" & sheetName & "", New OleDb.OleDbConnection(strConn))

                ' The mapping renames the table, but the loop reads Tables(0), so the name does
                ' not matter.
                da.TableMappings.Add("Table", "Test")
                Dim rs As New DataSet
                da.Fill(rs)


                For Each r As DataRow In rs.Tables(0).Rows
                    ' The import stops at the first row whose number column is blank; rows after a
                    ' gap are not read.
                    If r(0).ToString.Trim.ToUpper.Length > 0 Then
                        Application.DoEvents()
                        strSQL = ""
                        ' IF NOT EXISTS chooses insert or update inside one statement, so each row
                        ' takes a single round trip.
                        strSQL = strSQL & "IF (NOT EXISTS(SELECT * FROM tblFuncSistemas WHERE funNo_Empleado = '" & lfSql(r(0).ToString.Trim.ToUpper) & "')) "
                        strSQL = strSQL & "  BEGIN"
                        strSQL = strSQL & " INSERT INTO tblFuncSistemas(funNo_Empleado,funNombre_Usuario, funPuesto, fun_mail) "
                        strSQL = strSQL & " VALUES('" & lfSql(r(0).ToString.Trim.ToUpper) & "', '" & lfSql(r(1).ToString.Trim.ToUpper) & "', '" & lfSql(r(2).ToString.Trim.ToUpper) & "','" & lfSql(r(3).ToString.Trim.ToUpper) & "') "
                        strSQL = strSQL & " END"
                        strSQL = strSQL & " ELSE"
                        strSQL = strSQL & "  BEGIN"
                        strSQL = strSQL & " UPDATE tblFuncSistemas SET funNo_Empleado = '" & lfSql(r(0).ToString.Trim.ToUpper) & "',funNombre_Usuario = '" & lfSql(r(1).ToString.Trim.ToUpper) & "', funPuesto = '" & lfSql(r(2).ToString.Trim.ToUpper) & "', fun_mail = '" & lfSql(r(3).ToString.Trim.ToUpper) & "'  WHERE funNo_Empleado = '" & lfSql(r(0).ToString.Trim.ToUpper) & "'"
                        strSQL = strSQL & " END"
                        Dim resp As String
                        resp = pfExecQuery(strSQL, Nothing)

                        ' The result is classified by its text. For example, "-1" counts as an
                        ' insert, "0" as an error with a message naming the row, and "1" as
                        ' detected. Any text containing 0, such as "10", is also counted as an
                        ' error.
                        If resp.Contains("-") Then
                            countInsert = countInsert + 1
                        ElseIf resp.Contains("0") Then
                            countErrors = countErrors + 1
                            MessageBox.Show("Error con no. empleado: " & r(0).ToString.Trim.ToUpper)
                        Else
                            countNoR = countNoR + 1
                        End If

                    Else
                        Exit For
                    End If
                Next

            End If

            ' The summary shows only the detected and error counts, and it also appears with zeros
            ' when the file dialog is cancelled.
            MessageBox.Show("Importación finalizado con éxito." & vbCrLf &
                            "Detectados: " & countNoR & vbCrLf &
                            "Errores: " & countErrors & vbCrLf)

            Me.Cursor = Cursors.Default
        Catch ex As Exception
            ' The cursor is reset here as well, because an exception skips the reset above.
            Me.Cursor = Cursors.Default
            MessageBox.Show("Ha ocurrido un error al importar los datos " & ex.Message.ToString)
        End Try
    End Sub
End Class
