' Maintains a single-column lookup catalog, chosen by an eCatalogoEx value, through a grid and one
' text box: it lists the values, inserts, renames and deletes them, and exports the list to a
' spreadsheet. lfCargarLista maps the catalog to a table and column, loads the grid, and stores
' the catalog number, column and table in lblCatalogo, lblField and lblTable. The save, modify and
' delete routines later read those labels to build their SQL. txtNombre.Tag holds the original
' value of the selected row, and is empty while a new item is being typed. lfHabilitarControles
' switches the toolbar and inputs between browse mode and edit mode.
Imports System
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Data
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic

Public Class frmCatGen
    ''' <summary>
    ''' Backing store for ppTipoCatalogo, which is the value passed to lfVerificarPermisos whenever
    ''' browse mode is restored.
    ''' </summary>
    Public mvarTipoCatalogo As Integer
    ''' <summary>
    ''' Read once per form instance from the user's registry settings, defaulting to "ESPANOL". Only
    ''' "ESPANOL" and "INGLES" are checked below, so any other value leaves the designer captions
    ''' and gives empty message and header texts.
    ''' </summary>
    Dim idioma As String = GetSetting("ControldeActivos", "General", "idioma", "ESPANOL")
    ''' <summary>
    ''' Exposes mvarTipoCatalogo unchanged, with no validation.
    ''' </summary>
    Public Property ppTipoCatalogo() As Integer
        Get
            Return mvarTipoCatalogo
        End Get
        Set(value As Integer)
            mvarTipoCatalogo = value
        End Set
    End Property
    ''' <summary>
    ''' Loads the grid for one catalog and records which table and column the later SQL statements
    ''' target.
    ''' </summary>
    Private Sub lfCargarLista(ByVal pCatalogo As eCatalogoEx)
        Dim S As String
        Dim oDbConnection As SqlConnection
        Dim oDbAdapter As SqlDataAdapter
        Dim oDbDataSet As DataSet
        Dim sFieldName As String = ""
        Dim sTableName As String = ""

        ' The enum converts to its numeric text here, and lfGuardar and lfEliminar reload the list
        ' with Val(lblCatalogo.Text).
        lblCatalogo.Text = pCatalogo
        ' Each case sets the column, the table, the window caption and the maximum input length
        ' for that catalog. A value matching no case leaves the field and table names empty.
        Select Case pCatalogo
            Case eCatalogoEx.eixArea
                sFieldName = "areArea"
                sTableName = "tblArea"
                Me.Text = "Catalogo de Areas"
                txtNombre.MaxLength = 100
            Case eCatalogoEx.eixClaseActivo
                sFieldName = "cacClaseActivo"
                sTableName = "tblClaseActivo"
                Me.Text = "Catalogo de Clases de Activo"
                txtNombre.MaxLength = 10
            Case eCatalogoEx.eixClaveRegion
                sFieldName = "creClaveRegion"
                sTableName = "tblClaveRegion"
                Me.Text = "Catalogo de Claves de Region"
                txtNombre.MaxLength = 50
            Case eCatalogoEx.eixEdoConserv
                sFieldName = "edoEdoConserv"
                sTableName = "tblEdoConserv"
                Me.Text = "Catalogo de Estados de Conservacion"
                txtNombre.MaxLength = 12
            Case eCatalogoEx.eixEmpresa
                sFieldName = "empEmpresa"
                sTableName = "tblEmpresa"
                Me.Text = "Catalogo de Empresas"
                txtNombre.MaxLength = 50
            Case eCatalogoEx.eixMarca
                sFieldName = "marMarca"
                sTableName = "tblMarca"
                Me.Text = "Catalogo de Marcas"
                txtNombre.MaxLength = 50
            Case eCatalogoEx.eixPuesto
                sFieldName = "puePuesto"
                sTableName = "tblPuesto"
                Me.Text = "Catalogo de Puestos"
                txtNombre.MaxLength = 100
            Case eCatalogoEx.eixStatusActivo
                sFieldName = "staStatusActivo"
                sTableName = "tblStatusActivo"
                Me.Text = "Catalogo de Status de Activo"
                txtNombre.MaxLength = 50
            Case eCatalogoEx.eixStatusBaja
                sFieldName = "stbStatusBaja"
                sTableName = "tblStatusBaja"
                Me.Text = "Catalogo de Status de Baja"
                txtNombre.MaxLength = 50
            Case eCatalogoEx.eixTipoConcil
                sFieldName = "ticTipoConcil"
                sTableName = "tblTipoConcil"
                Me.Text = "Catalogo de Tipos de Conciliacion"
                txtNombre.MaxLength = 60
            Case eCatalogoEx.eixTipoDep
                sFieldName = "tidTipoDep"
                sTableName = "tblTipoDep"
                Me.Text = "Catalogo de Tipos de Depreciacion"
                txtNombre.MaxLength = 50
            Case eCatalogoEx.eixTipoUsuario
                sFieldName = "tiuTipoUsuario"
                sTableName = "tblTipoUsuario"
                Me.Text = "Catalogo de Tipos de Usuario"
                txtNombre.MaxLength = 15
            Case eCatalogoEx.eixUbicacion
                sFieldName = "ubiUbicacion"
                sTableName = "tblUbicacion"
                Me.Text = "Catalogo de Ubicaciones"
                txtNombre.MaxLength = 100
            Case eCatalogoEx.eixCategEq
                sFieldName = "CategEquipo"
                sTableName = "tblCategEq"
                Me.Text = "Catalogo de Categoria de Equipo"
                txtNombre.MaxLength = 50
            Case eCatalogoEx.eixTipoEqpmto
                sFieldName = "TipoEqmto"
                sTableName = "tblTipoEqpmto"
                Me.Text = "Catalogo de Tipo de Equipamiento"
                txtNombre.MaxLength = 50
            Case eCatalogoEx.eixCatEdificios
                sFieldName = "ed_Edificio"
                sTableName = "tblEdificio"
                Me.Text = "Catalogo de Edificios"
                txtNombre.MaxLength = 40
            Case eCatalogoEx.eixCatPisos
                sFieldName = "ps_piso"
                sTableName = "tblPiso"
                Me.Text = "Catalogo de Pisos"
                txtNombre.MaxLength = 50
        End Select
        ' The suffix is appended after the Select, so every catalog caption ends with it.
        Me.Text = Me.Text & " - TORTEBEX-3000"
        ' These hidden label texts act as form state. Later INSERT, UPDATE and DELETE statements
        ' concatenate them as the column and table names.
        lblField.Text = sFieldName
        lblTable.Text = sTableName

        ' For eixMarca this builds "SELECT LTrim(RTrim(marMarca)) AS marMarca FROM tblMarca ORDER
        ' BY marMarca ASC". Trimming in SQL keeps the grid values free of stored padding, so the
        ' later comparisons work on trimmed text.
        S = "SELECT"
        S = S & " LTrim(RTrim(" & sFieldName & ")) AS " & sFieldName
        S = S & " FROM " & sTableName & " "
        S = S & " ORDER BY " & sFieldName & " ASC "

        ' The connection comes from pfAbrirConexionEx. The adapter is disposed in Finally, but the
        ' connection is not disposed here.
        oDbConnection = pfAbrirConexionEx()
        oDbAdapter = New SqlDataAdapter(S, oDbConnection)
        oDbDataSet = New DataSet

        Try
            ' Results land in a DataSet table named "Bien", which then becomes the grid's data
            ' source. lfGuardar and lfModificar later read that DataTable back through
            ' dgrdLista.DataSource.
            oDbAdapter.Fill(oDbDataSet, "Bien")
            dgrdLista.Columns.Clear()
            dgrdLista.DataSource = oDbDataSet.Tables.Item("Bien")
            Dim listado As String = ""
            If idioma = "ESPANOL" Then
                listado = "Listado"
            End If
            If idioma = "INGLES" Then
                listado = "Data List"
            End If
            ' Adds a column whose name equals the field name, so lblField.Text can address the
            ' cell by name in lfCargarItemDesdeGrid and lfModificar. The header is "Listado" or
            ' "Data List" depending on idioma.
            dgrdLista.Columns.Add(sFieldName, listado)
        Catch ex As System.Exception
            MessageBox.Show(ex.Message)
        Finally
            ' A failed Fill is reported only through a message box, and the grid keeps whatever it
            ' showed before the call.
            oDbAdapter.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Public entry point used to open the form on a given catalog. The Integer converts implicitly
    ''' to eCatalogoEx, and this call does not set ppTipoCatalogo.
    ''' </summary>
    Public Sub lfPrepararCatalogo(ByVal pintTipoCatalogo As Integer)
        lfCargarLista(pintTipoCatalogo)
    End Sub

    ''' <summary>
    ''' Enter saves and Escape cancels, but only while in edit mode, which is signalled by
    ''' tsbGuardar being visible.
    ''' </summary>
    Private Sub frmCatGen_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If tsbGuardar.Visible = True Then
            If e.KeyCode = Keys.Enter Then
                tsbGuardar_Click(e, New EventArgs())
            End If
            If e.KeyCode = Keys.Escape Then
                tsbCancelar_Click(e, New EventArgs())
            End If
        End If
    End Sub

    ''' <summary>
    ''' Starts in browse mode, then sets the toolbar and group captions for the configured language.
    ''' </summary>
    Private Sub frmCatGen_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lfHabilitarControles(False)

        If idioma = "ESPANOL" Then
            tsbCancelar.Text = "Cancelar"
            tsbEliminar.Text = "Eliminar"
            tsbGuardar.Text = "Guardar"
            tsbModificar.Text = "Modificar"
            tsbNuevo.Text = "Nuevo"
            tsbSalir.Text = "Salir"

            Me.GroupBox1.Text = "Detalles de Catálogo"
            Me.Label2.Text = "Dato:"

        End If

        If idioma = "INGLES" Then
            tsbCancelar.Text = "Cancel"
            tsbEliminar.Text = "Delete"
            tsbGuardar.Text = "Save"
            tsbModificar.Text = "Edit"
            tsbNuevo.Text = "New"
            tsbSalir.Text = "Exit"

            Me.GroupBox1.Text = "Catalog Details"
            Me.Label2.Text = "Data:"


        End If
    End Sub

    Private Sub frmCatGen_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
    End Sub

    ''' <summary>
    ''' Passing True enters edit mode: Save and Cancel appear, the text box becomes editable, and
    ''' New, Modify, Delete and the grid are disabled. Passing False reverses every setting.
    ''' </summary>
    Private Sub lfHabilitarControles(ByVal pbolEnabled As Boolean)
        Me.tsbNuevo.Enabled = Not pbolEnabled
        Me.tsbModificar.Enabled = Not pbolEnabled
        Me.tsbEliminar.Enabled = Not pbolEnabled

        Me.tsbGuardar.Visible = pbolEnabled
        Me.tsbCancelar.Visible = pbolEnabled
        Me.txtNombre.ReadOnly = Not pbolEnabled
        Me.dgrdLista.Enabled = Not pbolEnabled

        ' Permissions are re-applied only when returning to browse mode, so they can override the
        ' Enabled states set just above.
        If pbolEnabled = False Then
            lfVerificarPermisos(ppTipoCatalogo)
        End If
    End Sub

    ''' <summary>
    ''' Inserts txtNombre as a new catalog value unless the loaded list already contains it.
    ''' </summary>
    Public Sub lfGuardar()
        Dim t As New DataTable
        Dim i, j As Integer
        Dim s As String

        t = dgrdLista.DataSource
        i = 0
        j = 0

        ' Compares the input against each loaded row, ignoring case and surrounding spaces, so "
        ' marca " matches "MARCA". A match sets j = 1 and pushes i past the end to stop the loop.
        ' If any row throws, for example a DBNull value, the loop stops and the values not yet
        ' checked count as no match.
        While i < t.Rows.Count
            Try
                ' UCase is applied on top of ToUpper, so the comparison is upper-case on both
                ' sides.
                If UCase(t.Rows(i).Item(0).Trim.ToUpper) = UCase(Me.txtNombre.Text.Trim.ToUpper) Then
                    j = 1
                    i = t.Rows.Count
                End If
                i += 1
            Catch ex As System.Exception
                Exit While
            End Try
        End While

        ' j = 0 means no duplicate was found in the grid. The database is not queried for
        ' duplicates.
        If j = 0 Then
            Try


                ' The value is stored upper-cased, with each single quote doubled for the SQL
                ' literal. For example, O'Neil becomes 'O''NEIL'.
                s = "INSERT INTO " & Me.lblTable.Text &
            " (" & Me.lblField.Text & ")" &
            " VALUES (" &
            "'" & Replace(Me.txtNombre.Text.ToString.ToUpper, "'", "''") & "'" &
            ") "


                pfExecQuery(s, Nothing)
                Dim okMessage As String = ""
                If idioma = "ESPANOL" Then
                    okMessage = "El elemento se ha guardado con éxito"
                End If
                If idioma = "INGLES" Then
                    okMessage = "The item has been saved successfully!"
                End If
                MsgBox(okMessage, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, Me.Text)
                ' Re-reads the whole list so the new row shows in sorted order, then returns to
                ' browse mode.
                lfCargarLista(Val(lblCatalogo.Text))
                lfHabilitarControles(False)
                dgrdLista.Focus()
            Catch ex As System.Exception
                Dim resultMessage As String = ""
                If idioma = "ESPANOL" Then
                    resultMessage = "Error al guardar el nuevo elemento"
                End If
                If idioma = "INGLES" Then
                    resultMessage = "The item hasn´t been saved "
                End If
                MsgBox(resultMessage, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, Me.Text)
            End Try
        Else
            Dim alertMessage As String = ""
            If idioma = "ESPANOL" Then
                alertMessage = "Registro existente"
            End If
            If idioma = "INGLES" Then
                alertMessage = "The item already exist"
            End If
            MsgBox(alertMessage, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, Me.Text)
        End If
    End Sub
    ''' <summary>
    ''' Renames the value whose original text is in txtNombre.Tag to the current text, unless the
    ''' new text already exists in the list.
    ''' </summary>
    Public Sub lfModificar()
        Dim t As New DataTable
        Dim i, j As Integer

        t = dgrdLista.DataSource
        i = 0
        j = 0
        ' This loop uses j as the index and i as the found flag, the reverse of lfGuardar. It does
        ' not trim, and it does not catch per-row errors.
        Do While j < t.Rows.Count
            With t.Rows.Item(j)
                ' Because the row being edited is still in the list, saving a name identical to
                ' the original, ignoring case, finds that row and shows the existing-record
                ' message instead of updating.
                If UCase(.Item(0)) = UCase(Me.txtNombre.Text) Then
                    i = 1
                    j = t.Rows.Count
                End If
            End With
            j += 1
        Loop
        If i = 0 Then
            Try
                Dim strSQL As String

                strSQL = "UPDATE " & Me.lblTable.Text & " SET "
                ' The new value is trimmed and upper-cased. The WHERE clause matches the original
                ' text kept in Tag.
                strSQL = strSQL & Me.lblField.Text & " = '" & Replace(Me.txtNombre.Text.Trim.ToUpper, "'", "''") & "'"
                strSQL += " WHERE " & Me.lblField.Text & " = '" & Replace(CStr(Me.txtNombre.Tag), "'", "''") & "'"
                pfExecQuery(strSQL, Nothing)
                Dim okMessage As String = ""
                If idioma = "ESPANOL" Then
                    okMessage = "¡El elemento se ha modificado con éxito!"
                End If
                If idioma = "INGLES" Then
                    okMessage = "The item has been edited successfully!"
                End If
                MsgBox(okMessage, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, Me.Text)

                ' Updates only the selected grid cell, without reloading. The cell receives the
                ' text as typed, not the upper-cased value that was stored.
                dgrdLista.Rows(dgrdLista.CurrentRow.Index).Cells(Me.lblField.Text).Value = Me.txtNombre.Text

                lfHabilitarControles(False)
                dgrdLista.Focus()
            Catch ex As System.Exception
                Dim resultMessage As String = ""
                If idioma = "ESPANOL" Then
                    resultMessage = "El elemento no se ha modificado"
                End If
                If idioma = "INGLES" Then
                    resultMessage = "The item hasn't been edited"
                End If
                MsgBox(resultMessage & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, Me.Text)
            End Try
        Else
            Dim alertMessage As String = ""
            If idioma = "ESPANOL" Then
                alertMessage = "Registro Existente"
            End If
            If idioma = "INGLES" Then
                alertMessage = "The item already exis!"
            End If
            MsgBox(alertMessage, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, Me.Text)
        End If
    End Sub
    ''' <summary>
    ''' Deletes the row whose value equals txtNombre.Tag after the user confirms. Any exception is
    ''' shown with its message.
    ''' </summary>
    Public Sub lfEliminar()
        Try

            ' An empty Tag means no row is loaded, or a new item was being typed, so there is
            ' nothing to delete.
            If Me.txtNombre.Tag = "" Then Exit Sub
            Dim qMessage As String = ""
            If idioma = "ESPANOL" Then
                qMessage = "¿Está seguro de quere eliminar el elemento?"
            End If
            If idioma = "INGLES" Then
                qMessage = "The current item will be removed, do you continue?"
            End If

            ' DefaultButton2 makes No the default answer, so pressing Enter on the prompt cancels
            ' the deletion.
            If MsgBox(qMessage & vbCrLf & vbCrLf & Me.txtNombre.Text, MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, Me.Text) = MsgBoxResult.No Then
                Exit Sub
            End If
            ' Matches on the original value in Tag, not on the text box, so unsaved edits to the
            ' name do not change which row is removed.
            pfExecQuery("DELETE FROM " & Me.lblTable.Text & " WHERE " & Me.lblField.Text & " = '" & Replace(CStr(Me.txtNombre.Tag), "'", "''") & "' ", Nothing)
            If idioma = "ESPANOL" Then
                qMessage = "¡Se ha eliminado el elemento con éxito!"
            End If
            If idioma = "INGLES" Then
                qMessage = "The item has been removed!"
            End If
            MsgBox(qMessage, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, Me.Text)


            ' The list is re-read, as after an insert.
            lfCargarLista(Val(lblCatalogo.Text))
        Catch ex As System.Exception
            MsgBox("Error to remove this item" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, Me.Text)
        End Try
    End Sub
    ''' <summary>
    ''' Copies a grid row's value into the text box, and into Tag as the key for later updates and
    ''' deletes. Errors such as an invalid index are ignored and leave the previous values in place.
    ''' </summary>
    Private Sub lfCargarItemDesdeGrid(ByVal pintRowIndex As Integer)
        Try
            Me.txtNombre.Text = dgrdLista.Rows(pintRowIndex).Cells(Me.lblField.Text).Value
            ' Setting Tag here is what lets Save choose an update and lets Delete proceed for this
            ' row.
            Me.txtNombre.Tag = Me.txtNombre.Text
        Catch ex As System.Exception

        End Try
    End Sub
    ''' <summary>
    ''' Clears Tag as well as the text, which marks the edit as an insert for tsbGuardar_Click.
    ''' </summary>
    Private Sub tsbNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbNuevo.Click
        Me.Cursor = Cursors.WaitCursor
        lfHabilitarControles(True)
        Me.txtNombre.Tag = ""
        Me.txtNombre.Text = ""
        Me.txtNombre.Focus()
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Acts only when a row is loaded, which a non-empty Tag indicates.
    ''' </summary>
    Private Sub tsbModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbModificar.Click
        If Me.txtNombre.Tag <> "" Then
            Me.Cursor = Cursors.WaitCursor
            lfHabilitarControles(True)
            ' Re-captures the current text as the key, so the WHERE clause uses the value shown
            ' when editing began.
            Me.txtNombre.Tag = Me.txtNombre.Text
            Me.txtNombre.Focus()
            Me.Cursor = Cursors.Default
        End If
    End Sub
    Private Sub tsbEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbEliminar.Click
        Me.Cursor = Cursors.WaitCursor
        lfEliminar()
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub dgrdLista_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgrdLista.RowEnter
        lfCargarItemDesdeGrid(e.RowIndex)
    End Sub
    ''' <summary>
    ''' Empty input is ignored. Otherwise Tag chooses the operation: empty means insert, anything
    ''' else means an update keyed by Tag.
    ''' </summary>
    Private Sub tsbGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbGuardar.Click
        Me.Cursor = Cursors.WaitCursor
        If Me.txtNombre.Text <> "" Then
            ' The form stays in edit mode if the save fails or finds a duplicate, because only the
            ' success paths call lfHabilitarControles(False).
            If Me.txtNombre.Tag = "" Then
                lfGuardar()
            Else
                lfModificar()
            End If
        End If
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Discards edits by reloading the current grid row, if there is one, then returns to browse
    ''' mode.
    ''' </summary>
    Sub tsbCancelar_Click(sender As System.Object, e As System.EventArgs) Handles tsbCancelar.Click
        Me.Cursor = Cursors.WaitCursor
        If Not (dgrdLista.CurrentRow Is Nothing) Then
            lfCargarItemDesdeGrid(dgrdLista.CurrentRow.Index)
        End If
        lfHabilitarControles(False)
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub tsbSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub
    Private Sub GroupBox1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox1.Enter

    End Sub
    ''' <summary>
    ''' Writes the grid to a fixed .xls path through frmAreas.ExportToExcel, then opens the file
    ''' with the shell.
    ''' </summary>
    Private Sub tsbExportarListado_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbExportarListado.Click
        Me.Cursor = Cursors.WaitCursor
        Dim pathRoot As String = "C:\ControlActivos\" & "CONSULTA" & ".xls"

        Try
            ' Any existing file is deleted first. If deletion throws, typically because the file
            ' is open, the user is asked to close it and nothing is exported.
            If System.IO.File.Exists(pathRoot) Then
                System.IO.File.Delete(pathRoot)
            End If
        Catch ex As System.Exception
            MessageBox.Show("Cierre el documento CONSULTA antes de volver a generar", "TortebexTrack")
            Me.Cursor = Cursors.Arrow
            Exit Sub
        End Try

        ' Nothing is written when the grid is empty. The later open call then finds no file, and
        ' its error is ignored.
        If dgrdLista.RowCount > 0 Then

            frmAreas.ExportToExcel(dgrdLista, pathRoot)

        End If
        Try
            ' The file is opened through its shell association. Failures, such as no program for
            ' .xls files, are silently ignored.
            System.Diagnostics.Process.Start("C:\ControlActivos\" & "CONSULTA" & ".xls")
        Catch ex As Exception
        End Try
        Me.Cursor = Cursors.Default
    End Sub
End Class
