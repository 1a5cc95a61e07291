Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports System.Windows.Forms.ToolStripButton
Imports System.Data.SqlClient
Imports System.Data.OleDb

''' <summary>
''' Form that manages the login rows in tblUsuarios for one employee at a time. Picking an employee
''' in cboFuncionario loads that employee's rows, one per business unit, into dgrdLista. The row
''' under the cursor is copied into the edit boxes, and saving writes one row for each business unit
''' ticked in DataGridView1. Column 0 of both grids holds the tick boxes that the bulk actions read,
''' so any code that rebuilds those grids must keep that column first.
''' </summary>
Public Class frmUsuariosEx
    ''' <summary>
    ''' Business-unit id of the row last loaded from dgrdLista, copied from its UN column.
    ''' </summary>
    Dim idselec As String = ""
    ''' <summary>
    ''' Login name as it stood when the row was loaded from the grid. lfModificar2 and lfModificar3
    ''' use it as their WHERE key, so a rename typed into txtNombre still finds the old rows.
    ''' </summary>
    Dim nom As String = ""
    ''' <summary>
    ''' True after Modificar and False after Nuevo. tsbGuardar_Click reads it to choose between
    ''' updating existing rows and inserting new ones.
    ''' </summary>
    Dim ismod As Boolean = False
    ''' <summary>
    ''' Employee text saved by eliminar so the combo can be restored before the list is reloaded.
    ''' </summary>
    Dim nombre As String = ""
    ''' <summary>
    ''' Permission string last accepted in the permissions dialog. Nuevo resets it to empty, and
    ''' tsbGuardar_Click writes it into each row it inserts or updates.
    ''' </summary>
    Dim permisoD As String
    ''' <summary>
    ''' Wraps the business-unit table loaded by lfCargarGrid; Button2_Click sets its Filter to
    ''' narrow the units listed.
    ''' </summary>
    Dim busca As New BindingSource

    ''' <summary>
    ''' Doubles each single quote so a value can sit inside a quoted SQL or filter literal; for
    ''' example O'Neil becomes O''Neil. Numbers that are concatenated without quotes get no such
    ''' treatment.
    ''' </summary>
    Private Shared Function lfSqlTexto(ByVal valor As String) As String
        Return Replace(valor, "'", "''")
    End Function

    ''' <summary>
    ''' Loads the tblUsuarios rows whose linked employee has the given funNombre_Usuario, together
    ''' with each row's profile name and business-unit name, and binds the result to dgrdLista. The
    ''' generated columns land after the tick, button and profile columns that the Load handler
    ''' added, which keeps those at indexes 0, 1 and 2.
    ''' </summary>
    Public Sub lfCargarLista2(ByVal username As String)

        '---------------------------------------------------------------------------------
        'Definición de variables locales.
        '---------------------------------------------------------------------------------
        Dim cnnConnection As SqlConnection
        Dim sdaAdapter As SqlDataAdapter
        Dim dstDataSet As DataSet
        Dim strSQL As String

        '---------------------------------------------------------------------------------
        'Definición de la consulta base.
        '---------------------------------------------------------------------------------
        strSQL = "SELECT "
        strSQL = strSQL & "tblUsuarios.usuId as usuId"
        strSQL = strSQL & ", LTrim(RTrim(tblUsuarios.usuNombre)) AS usuNombre"
        strSQL = strSQL & ", LTrim(RTrim(tblUsuarios.usuPass)) AS usuPass"
        strSQL = strSQL & ", tblUsuarios.usuIdFunc"
        strSQL = strSQL & ", LTrim(RTrim(tblUsuarios.usuPermisos)) AS usuPermisos"
        strSQL = strSQL & ", LTrim(RTrim(tblFuncionarios.funNo_Empleado)) AS funNo_Empleado"
        strSQL = strSQL & ", LTrim(RTrim(tblFuncionarios.funNombre_Usuario)) AS Nombre_Usuario"
        strSQL = strSQL & ", LTrim(RTrim(tblUsuarios.idUnidadNegocio)) AS UN"
        strSQL = strSQL & ", NombreUN AS NombreUnidadNegocio"
        strSQL = strSQL & ", Nombre AS Perfil"

        strSQL = strSQL & " FROM "
        ' The profile and employee joins are outer, so a user without a profile still appears with
        ' a blank Perfil. The business-unit join is inner, so a user whose idUnidadNegocio matches
        ' no unit is left out.
        strSQL = strSQL & " tblUsuarios left outer join tblPerfiles on tblPerfiles.idPErfil = tblUsuarios.idPerfil " & _
            " LEFT OUTER JOIN tblFuncionarios ON tblUsuarios.usuIdFunc = tblFuncionarios.funId INNER JOIN tblUnidadNegocio ON tblUnidadNegocio.idUnidadNegocio = tblUsuarios.idUnidadNegocio " & _
            " where funNombre_Usuario = @username "
        strSQL = strSQL & " ORDER BY NombreUnidadNegocio ASC "

        '---------------------------------------------------------------------------------
        'Obtención de la cadena de conexión y apertura de la misma.
        '---------------------------------------------------------------------------------
        cnnConnection = pfAbrirConexionEx()

        '---------------------------------------------------------------------------------
        'Creación del adaptador, del dataset...
        '---------------------------------------------------------------------------------
        sdaAdapter = New SqlDataAdapter(strSQL, cnnConnection)
        ' A Nothing username is sent as an empty string, so the query then matches only employees
        ' whose name is empty.
        sdaAdapter.SelectCommand.Parameters.AddWithValue("@username", If(username, ""))
        dstDataSet = New DataSet

        '---------------------------------------------------------------------------------
        'Relleno del Data Adapter y asignación al grid para los datos a visualizar.
        '---------------------------------------------------------------------------------
        Try

            sdaAdapter.Fill(dstDataSet, "Bien")
            sdaAdapter.Dispose()

            Dim dgcCat As New DataGridViewComboBoxColumn
            dgcCat.HeaderText = "Nuevo Perfil Asignado"
            Dim execBtn As New DataGridViewButtonColumn
            execBtn.Text = "Modificar"

            ' Binding the DataTable directly makes the grid generate one column per query alias.
            ' Those aliases are the names used by lfCargarItemDesdeGrid and by the hiding block
            ' below.
            dgrdLista.DataSource = dstDataSet.Tables(0)

        Catch excError As Exception
            ' On failure the grid keeps its previous data source, and the message shows the
            ' database error text.
            MsgBox("Error al cargar la lista." & vbCrLf & vbCrLf & excError.Message, MsgBoxStyle.Critical, Me.Text)
        Finally
            sdaAdapter.Dispose()
        End Try

        Try
            strSQL = strSQL & "tblUsuarios."
            strSQL = strSQL & ", LTrim(RTrim(tblUsuarios.usuNombre)) AS "
            strSQL = strSQL & ", LTrim(RTrim(tblUsuarios.usuPass)) AS "
            strSQL = strSQL & ", tblUsuarios."
            strSQL = strSQL & ", LTrim(RTrim(tblUsuarios.usuPermisos)) AS "
            strSQL = strSQL & ", LTrim(RTrim(tblFuncionarios.funNo_Empleado)) AS "
            strSQL = strSQL & ", LTrim(RTrim(tblFuncionarios.funNombre_Usuario)) AS funNombre_Usuario"
            strSQL = strSQL & ", NombreUN AS NombreUnidadNegocio"

            ' Hides the keys, the password and the other technical columns, so only the unit name
            ' and the profile name stay visible beside the added columns. If the Fill above
            ' failed, these names may not exist, and the empty Catch swallows the resulting error.
            dgrdLista.Columns("usuId").Visible = False
            dgrdLista.Columns("usuPermisos").Visible = False
            dgrdLista.Columns("funNo_Empleado").Visible = False
            dgrdLista.Columns("usuNombre").Visible = False
            dgrdLista.Columns("usuPass").Visible = False
            dgrdLista.Columns("usuIdFunc").Visible = False
            dgrdLista.Columns("UN").Visible = False
            dgrdLista.Columns("Nombre_Usuario").Visible = False
        Catch ex As Exception

        End Try

    End Sub


    ''' <summary>
    ''' Alternative loader that matches usuNombre, the login name, instead of the employee name, and
    ''' replaces every grid column with a fixed set. Columns.Clear also removes the tick, button and
    ''' profile columns added at Load. The resulting grid has no UN, Nombre_Usuario or
    ''' NombreUnidadNegocio column for lfCargarItemDesdeGrid to read.
    ''' </summary>
    Public Sub lfCargarLista(ByVal username As String)

        '---------------------------------------------------------------------------------
        'Definición de variables locales.
        '---------------------------------------------------------------------------------
        Dim cnnConnection As SqlConnection
        Dim sdaAdapter As SqlDataAdapter
        Dim dstDataSet As DataSet
        Dim strSQL As String

        '---------------------------------------------------------------------------------
        'Definición de la consulta base.
        '---------------------------------------------------------------------------------
        strSQL = "SELECT "
        strSQL = strSQL & "tblUsuarios.usuId"
        strSQL = strSQL & ", LTrim(RTrim(tblUsuarios.usuNombre)) AS usuNombre"
        strSQL = strSQL & ", LTrim(RTrim(tblUsuarios.usuPass)) AS usuPass"
        strSQL = strSQL & ", tblUsuarios.usuIdFunc"
        strSQL = strSQL & ", LTrim(RTrim(tblUsuarios.usuPermisos)) AS usuPermisos"
        strSQL = strSQL & ", LTrim(RTrim(tblFuncionarios.funNo_Empleado)) AS funNo_Empleado"
        strSQL = strSQL & ", LTrim(RTrim(tblFuncionarios.funNombre_Usuario)) AS funNombre_Usuario"


        strSQL = strSQL & " FROM "
        strSQL = strSQL & " tblUsuarios LEFT OUTER JOIN tblFuncionarios ON tblUsuarios.usuIdFunc = tblFuncionarios.funId " & _
            " where usuNombre = @username "
        strSQL = strSQL & " ORDER BY usuNombre ASC "

        '---------------------------------------------------------------------------------
        'Obtención de la cadena de conexión y apertura de la misma.
        '---------------------------------------------------------------------------------
        cnnConnection = pfAbrirConexionEx()

        '---------------------------------------------------------------------------------
        'Creación del adaptador, del dataset...
        '---------------------------------------------------------------------------------
        sdaAdapter = New SqlDataAdapter(strSQL, cnnConnection)
        sdaAdapter.SelectCommand.Parameters.AddWithValue("@username", If(username, ""))
        dstDataSet = New DataSet

        '---------------------------------------------------------------------------------
        'Relleno del Data Adapter y asignación al grid para los datos a visualizar.
        '---------------------------------------------------------------------------------
        Try

            sdaAdapter.Fill(dstDataSet, "Bien")

            'Ajustes al grid para sólo mostrar columnas que desea visualizar el usuario.
            dgrdLista.AutoGenerateColumns = False
            dgrdLista.AllowUserToAddRows = False
            dgrdLista.AllowUserToDeleteRows = False
            dgrdLista.AllowUserToOrderColumns = False
            dgrdLista.AllowUserToResizeRows = False

            dgrdLista.Columns.Clear()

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
            dgrdLista.DataSource = dstDataSet.Tables("Bien")

            dgrdLista.Columns("usuId").Visible = False
            dgrdLista.Columns("usuNombre").Width = 100
            dgrdLista.Columns("usuPass").Visible = False
            dgrdLista.Columns("usuIdFunc").Visible = False
            dgrdLista.Columns("usuPermisos").Visible = False
            dgrdLista.Columns("funNombre_Usuario").Width = 397

        Catch excError As Exception
        Finally
            sdaAdapter.Dispose()
        End Try


    End Sub
    ''' <summary>
    ''' Switches between browse mode (False) and edit mode (True). In edit mode the toolbar actions
    ''' are locked, Guardar and Cancelar appear, and the name and password boxes accept typing. The
    ''' list is also disabled, so selecting another row cannot overwrite the boxes mid-edit. The
    ''' permissions button stays enabled in both modes.
    ''' </summary>
    Private Sub lfHabilitarControles(ByVal pbolEnabled As Boolean)

        '---------------------------------------------------------------------------------------------
        'Habilita/Deshabilita los controles según lo indique el valor enviado en el parámetro.
        '---------------------------------------------------------------------------------------------
        tsbNuevo.Enabled = Not pbolEnabled
        tsbModificar.Enabled = Not pbolEnabled
        tsbEliminar.Enabled = Not pbolEnabled
        tsbGuardar.Visible = pbolEnabled
        tsbCancelar.Visible = pbolEnabled

        txtPass.ReadOnly = Not pbolEnabled
        txtNombre.ReadOnly = Not pbolEnabled

        cmdPermisos.Enabled = True

        dgrdLista.Enabled = Not pbolEnabled

    End Sub

    ''' <summary>
    ''' Sets the login name and password on every tblUsuarios row whose usuNombre equals the name
    ''' loaded from the grid (field nom). All business-unit rows of that login therefore change
    ''' together.
    ''' </summary>
    Public Sub lfModificar2(ByVal uni As String)

        '---------------------------------------------------------------------------------------------
        'Actualiza los datos del registro en la tabla.
        '---------------------------------------------------------------------------------------------
        Try

            'Obtiene el mayor id de la tabla para incrementar el contador y asignarlo al nuevo registro.
            'Lo anterior con el fin de evitar errores de indexación.
            pfLastReg("tblUsuarios", "usuId")

            pfExecQuery("UPDATE tblUsuarios SET " & _
                        " usuNombre = '" & lfSqlTexto(txtNombre.Text) & "'" & _
                        ", usuPass = '" & lfSqlTexto(txtPass.Text) & "'" & _
                        " where usuNombre = '" & lfSqlTexto(nom) & "'" _
                         , Nothing)

        Catch excError As Exception
            MsgBox("Error al guardar el nuevo elemento." & vbCrLf & vbCrLf & excError.Message, MsgBoxStyle.Critical, Me.Text)
        End Try

    End Sub

    ''' <summary>
    ''' Sets usuPermisos on the row for login nom in business unit uni, then reloads the list and
    ''' returns to browse mode. uni is appended without quotes, so it must be numeric text, such as
    ''' the idUnidadNegocio taken from column 1 of DataGridView1.
    ''' </summary>
    Public Sub lfModificar3(ByVal uni As String, ByVal permisos As String)

        '---------------------------------------------------------------------------------------------
        'Actualiza los datos del registro en la tabla.
        '---------------------------------------------------------------------------------------------
        Try

            Dim strSql As String

            strSql = "UPDATE tblUsuarios SET "
            strSql += " usuPermisos = '" & lfSqlTexto(permisos) & "'"
            strSql = strSql & " where usuNombre = '" & lfSqlTexto(nom) & "' and idUnidadNegocio = " & uni
            pfExecQuery(strSql, Nothing)

            ' Called once per ticked unit from tsbGuardar_Click, so the list is reloaded after
            ' each unit rather than once at the end.
            lfCargarLista2(cboFuncionario.Text)

            lfHabilitarControles(False)

            dgrdLista.Focus()
        Catch excError As Exception
            MsgBox("Error al guardar el nuevo elemento." & vbCrLf & vbCrLf & excError.Message, MsgBoxStyle.Critical, Me.Text)
        End Try

    End Sub

    ''' <summary>
    ''' Writes the permission string and the profile id to one user row chosen by usuId. Here nom is
    ''' the parameter carrying the usuId text, and it hides the form field of the same name.
    ''' </summary>
    Public Sub modificaboton(ByVal nom As String, ByVal permisos As String, ByVal idperfil As String)

        '---------------------------------------------------------------------------------------------
        'Actualiza los datos del registro en la tabla.
        '---------------------------------------------------------------------------------------------
        Try

            pfExecQuery("UPDATE tblUsuarios SET " & _
                        " usuPermisos = '" & lfSqlTexto(permisos) & "'" & _
                        " ,idperfil = '" & lfSqlTexto(idperfil) & "'" & _
                        " where usuId = '" & lfSqlTexto(nom) & "'" _
                         , Nothing)


        Catch excError As Exception
            MsgBox("Error al guardar el nuevo elemento." & vbCrLf & vbCrLf & excError.Message, MsgBoxStyle.Critical, Me.Text)
        End Try

    End Sub


    ''' <summary>
    ''' Saves the name and password for the single row whose usuId is in lblId, then confirms,
    ''' reloads the employee's list and leaves edit mode. Val turns an empty or non-numeric lblId
    ''' into 0, so the WHERE then matches only a row with usuId 0.
    ''' </summary>
    Public Sub lfModificar(ByVal uni As String)

        '---------------------------------------------------------------------------------------------
        'Actualiza los datos del registro en la tabla.
        '---------------------------------------------------------------------------------------------
        Try

            'Obtiene el mayor id de la tabla para incrementar el contador y asignarlo al nuevo registro.
            'Lo anterior con el fin de evitar errores de indexación.
            pfLastReg("tblUsuarios", "usuId")

            pfExecQuery("UPDATE tblUsuarios SET " & _
                        " usuNombre = '" & lfSqlTexto(txtNombre.Text) & "'" & _
                        ", usuPass = '" & lfSqlTexto(txtPass.Text) & "'" & _
                        " where usuId = " & Val(lblId.Text) _
                         , Nothing)

            MsgBox("¡Se ha actualizado el elemento con exito!", MsgBoxStyle.Information, Me.Text)

            lfCargarLista2(cboFuncionario.Text)

            lfHabilitarControles(False)

            dgrdLista.Focus()
        Catch excError As Exception
            MsgBox("Error al guardar el nuevo elemento." & vbCrLf & vbCrLf & excError.Message, MsgBoxStyle.Critical, Me.Text)
        End Try

    End Sub

    ''' <summary>
    ''' Deletes the row whose usuId is in lblId without a confirmation prompt, then reloads the
    ''' employee's list and returns to browse mode. A failure shows the same text as a failed save.
    ''' </summary>
    Public Sub lfEliminar(ByVal uni As String)

        Try
            pfExecQuery("DELETE FROM tblUsuarios " & _
                        " where usuId = " & Val(lblId.Text) _
                         , Nothing)

            MsgBox("¡Se ha eliminado el elemento con exito!", MsgBoxStyle.Information, Me.Text)

            lfCargarLista2(cboFuncionario.Text)

            lfHabilitarControles(False)

            dgrdLista.Focus()

        Catch excError As Exception
            MsgBox("Error al guardar el nuevo elemento." & vbCrLf & vbCrLf & excError.Message, MsgBoxStyle.Critical, Me.Text)
        End Try

    End Sub

    ''' <summary>
    ''' Inserts a new row for business unit uni from the edit boxes and lblPermisos. The new usuId
    ''' is pfLastReg's result plus one, so a result of 41 gives the row id 42.
    ''' </summary>
    Public Sub lfModFunc(ByVal uni As String)

        '---------------------------------------------------------------------------------------------
        'Inserta los datos de un nuevo registro en la tabla.
        '---------------------------------------------------------------------------------------------
        Try


            'Obtiene el mayor id de la tabla para incrementar el contador y asignarlo al nuevo registro.
            'Lo anterior con el fin de evitar errores de indexación.
            Dim nid As Long = pfLastReg("tblUsuarios", "usuId") + 1

            Dim queryum As String = "UPDATE tblUsuarios SET " & _
                    " usuNombre = '" & lfSqlTexto(txtNombre.Text) & "'" & _
                    ", usuPass = '" & lfSqlTexto(txtPass.Text) & "'" & _
                    ", usuPermisos = '" & lfSqlTexto(lblPermisos.Text) & "'" & _
                    " where usuNombre = " & Val(lblId.Text)

            ' uni and the employee id go in as bare numbers, and Val turns an empty lblIdFunc into
            ' 0.
            pfExecQuery("INSERT INTO tblUsuarios (" & _
                  "usuId" & _
                  ", usuNombre" & _
                  ", usuPass" & _
                  ", usuIdFunc" & _
                   ", usuPermisos" & _
                   ", idUnidadNegocio" & _
                   ") VALUES (" & _
                    nid & "" & _
                    ", '" & lfSqlTexto(txtNombre.Text) & "'" & _
                    ", '" & lfSqlTexto(txtPass.Text) & "'" & _
                    ", " & Val(lblIdFunc.Text) & "" & _
                    ", '" & lfSqlTexto(lblPermisos.Text) & "'" & _
                    ", " & uni & "" & _
                  ") ", Nothing)

            MsgBox("¡Se ha guardado el elemento con exito!", MsgBoxStyle.Information, Me.Text)


            lfCargarLista2(cboFuncionario.Text)

            lfHabilitarControles(False)

            dgrdLista.Focus()
        Catch excError As Exception
            MsgBox("Error al guardar el nuevo elemento." & vbCrLf & vbCrLf & excError.Message, MsgBoxStyle.Critical, Me.Text)
        End Try
    End Sub

    ''' <summary>
    ''' Inserts one new row for business unit uni with the given permission string, reusing the
    ''' name, password and employee id in the edit area, then reloads the list and leaves edit mode.
    ''' tsbGuardar_Click calls it once per ticked unit, and each call takes pfLastReg's current
    ''' result plus one as the new id.
    ''' </summary>
    Public Sub lfGuardar(ByVal uni As String, ByVal permisos As String)

        '---------------------------------------------------------------------------------------------
        'Inserta los datos de un nuevo registro en la tabla.
        '---------------------------------------------------------------------------------------------
        Try

            'Obtiene el mayor id de la tabla para incrementar el contador y asignarlo al nuevo registro.
            'Lo anterior con el fin de evitar errores de indexación.
            Dim nid As Long = pfLastReg("tblUsuarios", "usuId") + 1
            pfExecQuery("INSERT INTO tblUsuarios (" & _
                  "usuId" & _
                  ", usuNombre" & _
                  ", usuPass" & _
                  ", usuIdFunc" & _
                   ", usuPermisos" & _
                   ", idUnidadNegocio" & _
                   ") VALUES (" & _
                    nid & "" & _
                    ", '" & lfSqlTexto(txtNombre.Text) & "'" & _
                    ", '" & lfSqlTexto(txtPass.Text) & "'" & _
                    ", " & Val(lblIdFunc.Text) & "" & _
                    ", '" & lfSqlTexto(permisos) & "'" & _
                    ", " & uni & "" & _
                  ") ", Nothing)

            lfCargarLista2(cboFuncionario.Text)

            lfHabilitarControles(False)

            dgrdLista.Focus()
        Catch excError As Exception
            MsgBox("Error al guardar el nuevo elemento." & vbCrLf & vbCrLf & excError.Message, MsgBoxStyle.Critical, Me.Text)
        End Try
    End Sub

    ''' <summary>
    ''' Updates every editable field of the lblId row, then copies the same values into the current
    ''' grid row instead of reloading, so the grid shows the change without a new query. The cell
    ''' names follow the column set built by lfCargarLista.
    ''' </summary>
    Public Sub lfModificar()

        '---------------------------------------------------------------------------------------------
        'Actualiza los datos del registro en la tabla.
        '---------------------------------------------------------------------------------------------
        Try
            pfExecQuery("UPDATE tblUsuarios SET " & _
                        "usuNombre = '" & lfSqlTexto(txtNombre.Text) & "'" & _
                        ", usuPass = '" & lfSqlTexto(txtPass.Text) & "'" & _
                        ", usuIdFunc = '" & Val(lblIdFunc.Text) & "'" & _
                        ", usuPermisos = '" & lfSqlTexto(lblPermisos.Text) & "'" & _
                        " WHERE usuId = " & Val(lblId.Text) & "" _
                         , Nothing)

            MsgBox("¡Se ha modificado el elemento con exito!", MsgBoxStyle.Information, Me.Text)

            dgrdLista.Rows(dgrdLista.CurrentRow.Index).Cells("usuNombre").Value = txtNombre.Text
            dgrdLista.Rows(dgrdLista.CurrentRow.Index).Cells("usuPass").Value = txtPass.Text
            dgrdLista.Rows(dgrdLista.CurrentRow.Index).Cells("usuIdFunc").Value = Val(lblIdFunc.Text)
            dgrdLista.Rows(dgrdLista.CurrentRow.Index).Cells("usuPermisos").Value = lblPermisos.Text
            dgrdLista.Rows(dgrdLista.CurrentRow.Index).Cells("funNombre_Usuario").Value = cboFuncionario.Text

            lfHabilitarControles(False)

            dgrdLista.Focus()
        Catch excError As Exception
            MsgBox("Error al modificar el elemento." & vbCrLf & vbCrLf & excError.Message, MsgBoxStyle.Critical, Me.Text)
        End Try

    End Sub

    ''' <summary>
    ''' Deletes the lblId row after a Yes/No prompt whose default button is No. It then removes the
    ''' current row from the grid instead of reloading. An empty or zero id makes it exit without
    ''' any prompt.
    ''' </summary>
    Public Sub lfEliminar()

        Try

            If Val(lblId.Text) = 0 Then Exit Sub

            If MsgBox("¿Está seguro de que desea eliminar el siguiente elemento?" & vbCrLf & vbCrLf & _
                      txtNombre.Text, MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, Me.Text) = MsgBoxResult.No Then Exit Sub

            pfExecQuery("DELETE FROM tblUsuarios WHERE usuId = " & Val(lblId.Text) & " " _
                         , Nothing)

            MsgBox("¡Se ha eliminado  el elemento con exito!", MsgBoxStyle.Information, Me.Text)

            dgrdLista.Rows.Remove(dgrdLista.CurrentRow)

        Catch excError As Exception
            MsgBox("Error al eliminar el elemento." & vbCrLf & vbCrLf & excError.Message, MsgBoxStyle.Critical, Me.Text)

        End Try

    End Sub

    ''' <summary>
    ''' Copies the grid row at the given index into the edit area, recording the original login name
    ''' in nom and the unit id in idselec. Convert.ToString turns a DBNull cell into an empty
    ''' string. A missing column throws into the empty Catch, so the fields after it keep their
    ''' values from the previous row.
    ''' </summary>
    Private Sub lfCargarItemDesdeGrid(ByVal pintRowIndex As Integer)

        '---------------------------------------------------------------------------------------------
        'Carga en las cajas de texto los valores implicados en la fila del grid indicada.
        '---------------------------------------------------------------------------------------------
        Try

            lblId.Text = Convert.ToString(dgrdLista.Rows(pintRowIndex).Cells("usuId").Value)

            txtPass.Text = Convert.ToString(dgrdLista.Rows(pintRowIndex).Cells("usuPass").Value)
            txtNombre.Text = Convert.ToString(dgrdLista.Rows(pintRowIndex).Cells("usuNombre").Value)
            nom = Convert.ToString(dgrdLista.Rows(pintRowIndex).Cells("usuNombre").Value)
            lblPermisos.Text = Convert.ToString(dgrdLista.Rows(pintRowIndex).Cells("usuPermisos").Value)

            cboFuncionario.Text = Convert.ToString(dgrdLista.Rows(pintRowIndex).Cells("Nombre_Usuario").Value)

            idselec = Convert.ToString(dgrdLista.Rows(pintRowIndex).Cells("UN").Value)

            lblUN.Text = Convert.ToString(dgrdLista.Rows(pintRowIndex).Cells("NombreUnidadNegocio").Value)

        Catch excError As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Runs the given query and binds the result to DataGridView1 behind a fresh tick-box column,
    ''' then hands the same table to busca. Because the tick column is added first, the generated
    ''' data columns start at index 1. With the Load query, column 1 is idUnidadNegocio and column 2
    ''' is UnidadNegocio, the indexes tsbGuardar_Click relies on.
    ''' </summary>
    Public Sub lfCargarGrid(ByVal consulta As String)
        Dim cnnConnection As SqlConnection
        Dim sdaAdapter As SqlDataAdapter
        Dim dstDataSet As DataSet
        Dim strSQL As String

        strSQL = consulta

        cnnConnection = pfAbrirConexionEx()


        sdaAdapter = New SqlDataAdapter(strSQL, cnnConnection)
        dstDataSet = New DataSet


        Try


            sdaAdapter.Fill(dstDataSet, "BienCon")


            DataGridView1.Columns.Clear()
            Dim execBtn As New DataGridViewCheckBoxColumn
            DataGridView1.Columns.Add(execBtn)

            DataGridView1.DataSource = dstDataSet.Tables("BienCon")
            ' busca wraps the same table the grid shows, so a filter set on busca narrows the rows
            ' DataGridView1 displays.
            busca.DataSource = dstDataSet.Tables(0)
        Catch excError As Exception
        Finally
            sdaAdapter.Dispose()
        End Try

    End Sub


    ''' <summary>
    ''' While the save button is enabled, Enter acts as Guardar and Escape as Cancelar. The
    ''' KeyEventArgs is passed as the sender argument, which neither handler reads.
    ''' </summary>
    Private Sub frmUsuariosEx_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        If Me.tsbGuardar.Enabled = True Then
            If e.KeyCode = Keys.Enter Then
                tsbGuardar_Click(e, New EventArgs)
            End If

            If e.KeyCode = Keys.Escape Then
                tsbCancelar_Click(e, New EventArgs)
            End If

        End If
    End Sub

    ''' <summary>
    ''' Adds dgrdLista's extra columns in a fixed order: the tick box at index 0, the Modificar
    ''' button at 1 and the profile combo at 2. The CellClick handler and the bulk loops address
    ''' these columns by number. The handler then fills the employee combo and the business-unit
    ''' grid.
    ''' </summary>
    Private Sub frmUsuariosEx_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Me.WindowState = FormWindowState.Maximized
        Dim execBtn As New DataGridViewCheckBoxColumn
        dgrdLista.Columns.Add(execBtn)


        Dim dgcCat As New DataGridViewComboBoxColumn
        dgcCat.HeaderText = "Nuevo Perfil Asignado"
        Dim execBtn2 As New DataGridViewButtonColumn
        execBtn2.Text = "Modificar"
        dgrdLista.Columns.Add(execBtn2)

        ' The combo column receives the profile catalogue from tblPerfiles before it is added to
        ' the grid.
        lfCargarCatalogoConIdgrid(dgcCat, "Nombre", "Perfil", "tblPerfiles")
        dgrdLista.Columns.Add(dgcCat)

        execBtn2.Text = "Modificar"
        ' With UseColumnTextForButtonValue, every button shows the column's Text, "Modificar",
        ' instead of a cell value.
        execBtn2.UseColumnTextForButtonValue = True

        lfHabilitarControles(False)

        ' Blocked employees are left out. The IS NULL branch is needed because bloqueado <> 1 is
        ' not true when bloqueado is NULL, so employees never flagged would otherwise be dropped.
        lfCargarCatalogoIDConsulta(cboFuncionario, "funId", "funNombre_Usuario", "Select funId, LTRIM(RTRIM(funNombre_Usuario)) AS funNombre_Usuario from tblfuncionarios where bloqueado <> 1 or bloqueado IS NULL order by funNombre_Usuario asc")

        Dim strSQL As String = ""

        ' The column order of this SELECT fixes the grid indexes: after the tick column,
        ' idUnidadNegocio becomes column 1 and UnidadNegocio column 2. UnidadNegocio is also the
        ' name Button2's filter uses.
        strSQL = strSQL & " Select idUnidadNegocio"
        strSQL = strSQL & ",NombreUN as UnidadNegocio"
        strSQL = strSQL & ",NombreEmpresa"

        strSQL = strSQL & " from tblUnidadNegocio"
        strSQL = strSQL & " INNER JOIN tblEmpresa"
        strSQL = strSQL & " on tblUnidadNegocio.idEmpresa = tblEmpresa.idEmpresa"

        Dim execBtn3 As New DataGridViewCheckBoxColumn
        DataGridView1.Columns.Add(execBtn3)

        lfCargarGrid(strSQL)


    End Sub

    Private Sub frmUsuariosEx_Resize(sender As Object, e As System.EventArgs) Handles MyBase.Resize
    End Sub

    ''' <summary>
    ''' Starts a new user: clears every unit tick, switches to edit mode and empties the edit area.
    ''' lblIdFunc is left as is, so the new rows go to the employee still selected in the combo.
    ''' </summary>
    Private Sub tsbNuevo_Click(sender As Object, e As System.EventArgs) Handles tsbNuevo.Click

        Dim c As Integer = 0
        Try


            For c = 0 To DataGridView1.RowCount - 1

                DataGridView1.Item(0, c).Value = False

            Next

        Catch ex As Exception

        End Try

        Me.Cursor = Cursors.WaitCursor

        lfHabilitarControles(True)

        lblId.Text = ""
        txtNombre.Text = ""
        txtPass.Text = ""
        lblPermisos.Text = ""
        permisoD = ""

        txtNombre.Focus()

        Me.Cursor = Cursors.Default
        ' With ismod False, Guardar only inserts rows.
        ismod = False

    End Sub

    ''' <summary>
    ''' Enters edit mode only when a row id is loaded. With ismod True, Guardar first renames the
    ''' login and then updates or inserts a row per ticked unit.
    ''' </summary>
    Private Sub tsbModificar_Click(sender As Object, e As System.EventArgs) Handles tsbModificar.Click

        If Val(lblId.Text) <> 0 Then

            Me.Cursor = Cursors.WaitCursor

            lfHabilitarControles(True)

            txtNombre.Focus()

            Me.Cursor = Cursors.Default
            ismod = True
        End If

    End Sub

    ''' <summary>
    ''' Bulk delete of all ticked user rows, carried out by eliminar.
    ''' </summary>
    Private Sub tsbEliminar_Click(sender As Object, e As System.EventArgs) Handles tsbEliminar.Click
        Me.Cursor = Cursors.WaitCursor

        eliminar()

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Each time a row gains focus its values are copied into the edit area, so while browsing the
    ''' boxes reflect the row under the cursor.
    ''' </summary>
    Private Sub dgrdLista_RowEnter(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgrdLista.RowEnter

        lfCargarItemDesdeGrid(e.RowIndex)

        Dim actualCol As Integer = e.ColumnIndex
    End Sub


    ''' <summary>
    ''' Handles a click in the Modificar button column (index 1). The profile chosen in that row's
    ''' combo cell is applied to that user and then to every ticked user, and the list is reloaded.
    ''' </summary>
    Private Sub dgrdLista_RowEn(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgrdLista.CellClick
        Dim combo As String = cboFuncionario.Text

        If e.ColumnIndex = 1 Then
            Dim hh As String = ""
            Dim no As String
            Dim perfid As String
            Try
                ' A combo cell with no choice holds Nothing, so ToString throws and the handler
                ' stops with a prompt to choose again.
                hh = dgrdLista.Rows(e.RowIndex).Cells(2).Value.ToString
            Catch ex As Exception
                MessageBox.Show("Seleccione nuevamente el dato y sólo uno a la vez")
                Exit Sub
            End Try
            ' A value shorter than two characters is treated as no profile selected.
            If hh.Length < 2 Then
                MessageBox.Show("Debe seleccionar el perfil deseado")
                Exit Sub
            End If

            hh = dgrdLista.Rows(e.RowIndex).Cells(2).Value.ToString

            ' Both lookups find the profile by its display name. The perfil column supplies the
            ' permission string written to usuPermisos, and idperfil supplies the profile key.
            no = lfGetDato("select perfil from tblperfiles where Nombre = '" + lfSqlTexto(hh) + "'", "perfil")
            perfid = lfGetDato("select idperfil from tblperfiles where Nombre = '" + lfSqlTexto(hh) + "'", "idperfil")



            Dim id As String = dgrdLista.Rows(e.RowIndex).Cells("usuId").Value.ToString


            modificaboton(id, no, perfid)


            Dim c As Integer = 0
            Try
                ' Moving CurrentCell through every row ends any pending cell edit, so a tick still
                ' being edited in column 0 is committed before the next loop reads it. An
                ' exception simply ends this pass.
                For c = 0 To dgrdLista.Rows.Count - 1
                    dgrdLista.ClearSelection()
                    dgrdLista.CurrentCell = dgrdLista.Rows.Item(c).Cells(0)
                    dgrdLista.Rows(c).Selected = True
                Next
            Catch ex As Exception

            End Try

            Try
                For c = 0 To dgrdLista.Rows.Count - 1

                    Dim idUsuario As String = dgrdLista.Rows(c).Cells("usuId").Value.ToString

                    ' An unset tick holds Nothing, which converts to False, so that row is
                    ' skipped. The clicked row is written again if it is also ticked. An exception
                    ' ends the loop and leaves the remaining rows unchanged.
                    If (dgrdLista.Rows(c).Cells(0).Value) Then
                        modificaboton(idUsuario, no, perfid)
                    End If
                Next
            Catch ex As Exception

            End Try

            ' The employee text saved on entry is put back so the list reloads for the same
            ' employee.
            cboFuncionario.Text = combo
            lfCargarLista2(cboFuncionario.Text)

            lfHabilitarControles(False)

            dgrdLista.Focus()

            ' When CheckBox2 was ticked, unticking it clears all row ticks through its
            ' CheckedChanged handler.
            CheckBox2.Checked = False
        End If

    End Sub

    ''' <summary>
    ''' Deletes each dgrdLista row whose tick in column 0 is set, reporting each failed delete
    ''' separately, then reloads the list for the same employee. The closing success message appears
    ''' even when nothing was ticked.
    ''' </summary>
    Private Sub eliminar()
        Dim c As Integer = 0
        nombre = cboFuncionario.Text

        Try
            For c = 0 To dgrdLista.Rows.Count - 1
                ' The new-row placeholder has no usuId, so it is skipped once its edit has been
                ' ended.
                If dgrdLista.Rows(c).IsNewRow Then dgrdLista.EndEdit() : Continue For
                dgrdLista.ClearSelection()
                dgrdLista.CurrentCell = dgrdLista.Rows.Item(c).Cells(0)
                dgrdLista.Rows(c).Selected = True
            Next
        Catch ex As Exception

        End Try

        Try
            Dim fila As Integer = 0
            For fila = 0 To dgrdLista.RowCount - 1
                ' Comparing an unset tick (Nothing) with True yields False under late binding, so
                ' such rows are not deleted.
                If dgrdLista(0, fila).Value = True Then
                    Dim d As String = dgrdLista.Rows(fila).Cells("usuId").Value
                    Try
                        pfExecQuery("DELETE FROM tblUsuarios " & _
                                    " where usuId = " & Val(d) _
                                     , Nothing)
                    Catch excError As Exception
                        MsgBox("Error al eliminar el elemento." & vbCrLf & vbCrLf & excError.Message, MsgBoxStyle.Critical, Me.Text)
                    End Try
                End If
            Next
        Catch ex As Exception

        End Try

        ' Restores the employee text captured at the start, so the reload targets the same
        ' employee.
        cboFuncionario.Text = nombre
        lfCargarLista2(nombre)

        lfHabilitarControles(False)
        MessageBox.Show("Permisos Eliminados con éxito")
    End Sub

    ''' <summary>
    ''' Saves the edit area as one tblUsuarios row per business unit ticked in DataGridView1. It
    ''' first refuses a blocked employee and an empty name, password or employee. In edit mode it
    ''' renames the login across its rows, then asks whether to go on to the unit step.
    ''' </summary>
    Private Sub tsbGuardar_Click(sender As Object, e As System.EventArgs) Handles tsbGuardar.Click
        Me.Cursor = Cursors.WaitCursor

        ' The block test is a substring check: any returned text containing "rue", as "True" does,
        ' stops the save.
        Dim bloqueando As String = getdato2("select bloqueado as dato from tblfuncionarios where funId=" & Val(lblIdFunc.Text), "dato")

        If bloqueando.Contains("rue") Then

            MessageBox.Show("El usuario está bloqueado, necesita liberarlo antes de continuar", "TortebexTrack mensaje de alerta")
            Me.Cursor = Cursors.Default
            Exit Sub
        End If


        Dim c As Integer = 0

        Try
            ' Walking CurrentCell across DataGridView1 commits any unit tick still in edit mode
            ' before the loop below reads column 0.
            For c = 0 To DataGridView1.Rows.Count - 1
                DataGridView1.ClearSelection()
                DataGridView1.CurrentCell = DataGridView1.Rows.Item(c).Cells(0)
                DataGridView1.Rows(c).Selected = True
            Next
        Catch ex As Exception

        End Try

        If txtNombre.Text = "" Then

            MsgBox("No ha indicado el nombre de usuario.", MsgBoxStyle.Exclamation, Me.Text)
            txtNombre.Focus()
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        If txtPass.Text = "" Then

            MsgBox("No ha indicado el password del usuario.", MsgBoxStyle.Exclamation, Me.Text)
            txtPass.Focus()
            Me.Cursor = Cursors.Default
            Exit Sub

        End If

        If cboFuncionario.Text = "" Then

            MsgBox("No ha indicado funcionario relacionado al usuario.", MsgBoxStyle.Exclamation, Me.Text)
            cboFuncionario.Focus()
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        ' In edit mode the login is renamed on all of its rows, matched by the old name, and the
        ' lblId row gets the new name and password. Any answer other than Yes ends the save at
        ' that point.
        If ismod = True Then
            lfModificar2("")
            lfModificar("")
            If MsgBox("Desea agregar las unidades de negocio al usuario seleccionado?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Tortebex-3000") <> MsgBoxResult.Yes Then
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

        End If
        Dim permisos As String
        permisos = permisoD

        ' Maximum equals the row count while Value only reaches RowCount - 1, so the bar stops one
        ' step short of full before it is reset.
        ProgressBar1.Maximum = DataGridView1.RowCount
        ProgressBar1.Value = 0
        Try
            Dim j As Integer = 0
            ' For each ticked unit, permiso reports whether this login is still free in that unit.
            ' If it is free, a new row is inserted. If it is taken, edit mode updates that row's
            ' permissions, while new-user mode reports the unit as already assigned.
            For j = 0 To DataGridView1.RowCount - 1
                Dim a As Boolean = DataGridView1(0, j).Value
                If DataGridView1.Item(0, j).Value = True Then
                    If ismod = True Then
                        If (permiso(DataGridView1.Item(1, j).Value.ToString)) = True Then
                            lfGuardar(DataGridView1.Item(1, j).Value.ToString, permisos)
                        Else
                            lfModificar3(DataGridView1.Item(1, j).Value.ToString, permisos)
                        End If
                    Else
                        If (permiso(DataGridView1.Item(1, j).Value.ToString)) = True Then
                            lfGuardar(DataGridView1.Item(1, j).Value.ToString, permisos)
                        Else
                            ' permiso also returns False when its query fails, which is why the
                            ' message mentions a configuration error.
                            MessageBox.Show("El nombre de usuario ya se asigno a " + DataGridView1.Item(2, j).Value.ToString + ", o tiene un error de configuración")
                        End If

                    End If
                End If
                Try
                    ProgressBar1.Value = j
                    ' DoEvents lets the progress bar repaint while the loop runs.
                    Application.DoEvents()
                Catch ex As Exception

                End Try
            Next
        Catch ex As Exception
            ' On an exception the loop stops, the bar is reset and no success message appears.
            ' Units handled before the failure stay saved.
            MsgBox("Error al guardar el nuevo elemento." & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, Me.Text)
            ProgressBar1.Value = 0
            Me.Cursor = Cursors.Default
            Exit Sub
        End Try
        ' After a complete pass, the two master boxes and every unit tick are cleared for the next
        ' save.
        ProgressBar1.Value = 0
        MsgBox("¡Se ha actualizado el elemento con exito!", MsgBoxStyle.Information, Me.Text)
        CheckBox1.Checked = False
        CheckBox2.Checked = False
        Try
            Dim c2 As Integer = 0
            For c2 = 0 To DataGridView1.RowCount - 1
                DataGridView1.Item(0, c2).Value = False
            Next
        Catch ex As Exception

        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Returns True only when no tblUsuarios row has the trimmed txtNombre login in business unit
    ''' un; an existing row or any failure returns False. The name goes in as a command parameter,
    ''' but un is appended as text and must be numeric.
    ''' </summary>
    Private Function permiso(ByVal un As String) As Boolean
        Dim acceso As New AccesoBD
        Dim str As String = ""
        Dim sql As String = ""
        sql = "Select usuNombre from tblUsuarios where usuNombre = @nombre and idUnidadNegocio = " + un

        Dim Dt As New DataTable
        str = acceso.Cadena
        ' An adapter built from a connection string opens and closes its own connection during
        ' Fill.
        Dim da As New SqlDataAdapter(sql, str)
        da.SelectCommand.Parameters.AddWithValue("@nombre", txtNombre.Text.Trim)
        Dim ds As New DataSet
        Try

            da.Fill(ds, "tabla1")
            da.Fill(Dt)
            da.Dispose()


        Catch
            Return False

        End Try
        ' The decision rests on the rows loaded into Dt.
        If (Dt.Rows.Count > 0) Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Discards edits by reloading the current grid row into the edit area, then returns to browse
    ''' mode. With no current row, the boxes keep whatever was typed.
    ''' </summary>
    Private Sub tsbCancelar_Click(sender As Object, e As System.EventArgs) Handles tsbCancelar.Click

        Me.Cursor = Cursors.WaitCursor

        If dgrdLista.CurrentRow IsNot Nothing Then
            lfCargarItemDesdeGrid(dgrdLista.CurrentRow.Index)
        End If

        lfHabilitarControles(False)

        Me.Cursor = Cursors.Default


    End Sub

    Private Sub tsbSalir_Click(sender As Object, e As System.EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' lblIdFunc mirrors the funId of the selected employee. SelectedValue is Nothing while nothing
    ''' is selected, and the resulting exception is ignored.
    ''' </summary>
    Private Sub cboFuncionario_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cboFuncionario.SelectedIndexChanged
        Try

            lblIdFunc.Text = cboFuncionario.SelectedValue.ToString()

        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Opens the default instance of frmPermisosEx, seeded with the current permission string. OK
    ''' keeps the returned string in lblPermisos and permisoD, and Cancel keeps the old value. Retry
    ''' loads the copy saved in the application settings under PermisoCopia and reopens the dialog
    ''' through a nested call, one more level for each Retry.
    ''' </summary>
    Private Sub boton()


        frmPermisosEx.ppPermisos = Me.lblPermisos.Text

        Dim a As DialogResult

        a = frmPermisosEx.ShowDialog()

        Dim permisos As String = frmPermisosEx.ppPermisos

        If a = Windows.Forms.DialogResult.OK Then

            lblPermisos.Text = permisos
            permisoD = lblPermisos.Text
            frmPermisosEx.Close()
        End If
        If a = Windows.Forms.DialogResult.Cancel Then
            frmPermisosEx.Close()
        End If

        If a = Windows.Forms.DialogResult.Retry Then

            ' GetSetting returns the empty default when nothing has been saved under that key.
            lblPermisos.Text = GetSetting("ControldeActivos", "General", "PermisoCopia", "")
            frmPermisosEx.ppPermisos = GetSetting("ControldeActivos", "General", "PermisoCopia", "")
            permisoD = lblPermisos.Text
            frmPermisosEx.Close()
            Me.boton()
        End If
    End Sub

    Private Sub cmdPermisos_Click(sender As Object, e As System.EventArgs) Handles cmdPermisos.Click
        Me.boton()
    End Sub

    Private Sub Button1_Click(sender As Object, e As System.EventArgs) Handles Button1.Click

        ' Reloads the list for the trimmed employee text, whatever the combo's selected item is.
        lfCargarLista2(cboFuncionario.Text.Trim)

    End Sub

    Private Sub dgrdLista_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgrdLista.CellContentClick

    End Sub

    ''' <summary>
    ''' Ticks or unticks every business unit at once; any error while setting the cells is ignored.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox1.CheckedChanged
        Dim c As Integer = 0
        Try


            For c = 0 To DataGridView1.RowCount - 1

                DataGridView1.Item(0, c).Value = CheckBox1.Checked

            Next

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Ticks or unticks every user row in dgrdLista, so that eliminar or the Modificar button then
    ''' act on all of them.
    ''' </summary>
    Private Sub CheckBox2_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox2.CheckedChanged
        Me.Cursor = Cursors.WaitCursor

        Dim c As Integer = 0
        Try


            For c = 0 To dgrdLista.RowCount - 1

                dgrdLista.Item(0, c).Value = CheckBox2.Checked

            Next

        Catch ex As Exception

        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Choosing another employee clears the login boxes and reloads the list for the trimmed
    ''' employee name.
    ''' </summary>
    Private Sub cboFuncionario_SelectedValueChanged(sender As System.Object, e As System.EventArgs) Handles cboFuncionario.SelectedValueChanged
        txtNombre.Text = ""
        txtPass.Text = ""
        lfCargarLista2(cboFuncionario.Text.Trim)
    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        ' The filter is a DataView expression. UnidadNegocio LIKE '%text%' keeps units whose name
        ' contains the typed text; with the table's default case-insensitive comparison, "nor"
        ' keeps "Norte". Quotes are doubled, which is also how the expression syntax escapes them.
        busca.Filter = "UnidadNegocio like " & "'%" & lfSqlTexto(txtBusqueda.Text) & "%'"
        DataGridView1.Refresh()
    End Sub

    ''' <summary>
    ''' Exports dgrdLista to a fixed spreadsheet path and opens it. An existing file is deleted
    ''' first. If the delete fails, as it does when another program holds the file open, the export
    ''' stops with a prompt to close it.
    ''' </summary>
    Private Sub tsbExportarListado_Click(sender As System.Object, e As System.EventArgs) Handles tsbExportarListado.Click
        Me.Cursor = Cursors.WaitCursor
        Dim filetocreate As String = "C:\ControlActivos\CONSULTA.xls"

        Try
            If System.IO.File.Exists(filetocreate) = True Then
                System.IO.File.Delete(filetocreate)
            End If
        Catch ex As Exception
            MessageBox.Show("Cierre el documento CONSULTA antes de volver a generar", "TortebexTrack")
            Me.Cursor = Cursors.Arrow
            Exit Sub
        End Try



        ' With no rows nothing is exported, and the open attempt below then fails quietly when no
        ' file exists.
        If dgrdLista.RowCount > 0 Then

            frmAreas.ExportToExcel(Me.dgrdLista, filetocreate)

        End If

        Try
            System.Diagnostics.Process.Start("C:\ControlActivos\CONSULTA.xls")
        Catch ex As Exception

        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Imports user rows from the USUARIOS sheet of a chosen workbook, where each row names a
    ''' business unit (UDN), an employee number (EMPLEADO) and a profile (PERFIL). A row is skipped
    ''' with a message when any of these is unknown, or when the employee has no existing login to
    ''' copy. The first sheet row for an employee deletes all of that employee's rows. Every valid
    ''' row then inserts one row with the copied login and password, the unit and the profile.
    ''' </summary>
    Private Sub ToolStripButton1_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton1.Click
        Dim cn As SqlConnection = Nothing
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim fd As OpenFileDialog = New OpenFileDialog()
            Dim rows As Integer = 0
            Dim rowserror As Integer = 0
            Dim y As Integer = 0
            Dim strFileName As [String]

            fd.Filter = "Excel files(*.xlsx)|*.xlsx|All files (*.*)|*.*"
            fd.FilterIndex = 1
            fd.Title = "Import data from Excel file"
            If fd.ShowDialog() = Windows.Forms.DialogResult.OK Then

                strFileName = fd.FileName()

                Application.DoEvents()
                Dim sqlnoemp As String = " select * from tblPerfiles"

                Dim cmdd As SqlCommand = New SqlCommand()

                cn = pfAbrirConexionEx()
                cn.Open()
                cmdd.Connection = cn
                cmdd.CommandType = CommandType.Text
                ' The profile table is loaded once and searched in memory for each sheet row.
                Dim dtt As DataTable = pfExecQuerySelect(sqlnoemp, cn).Tables(0)
                Dim filaPerfil As Integer = 0
                ' countrow is the last valid index, or -1 when there are no profiles. In that case
                ' the match loop never runs and every row is reported as an unknown profile.
                Dim countrow As Integer = dtt.Rows.Count() - 1
                Dim allusers As String = ""

                '----------------------------------------------
                Dim connect As System.Data.OleDb.OleDbConnection = New System.Data.OleDb.OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0; Data Source='" & strFileName & " '; Extended Properties=Excel 8.0;")
                Dim myData As System.Data.OleDb.OleDbDataAdapter = New System.Data.OleDb.OleDbDataAdapter("select * from [USUARIOS$]", connect)

                myData.TableMappings.Add("Table", "Test")
                Dim dtSet As New DataSet

                myData.Fill(dtSet)


                For Each xrow As DataRow In dtSet.Tables(0).Rows

                    ' The first row with an empty first cell ends the import, so rows after a
                    ' blank line are never read.
                    If xrow.Item(0).ToString().Trim().ToUpper().Length <= 0 Then
                        Exit For
                    End If
                    Dim idunidad As String = getdato("select idUnidadNegocio from tblUnidadNegocio where NombreUN='" & lfSqlTexto(xrow("UDN").ToString().Trim().ToUpper()) & "'", "idUnidadNegocio")
                    ' A lookup result containing "-" is treated as not found, so the row is
                    ' counted as an error and skipped.
                    If idunidad.Contains("-") Then
                        rowserror += 1
                        MessageBox.Show("La unidad de negocio no existe (" & xrow("UDN").ToString().Trim().ToUpper() & ")")
                        Continue For
                    End If

                    Dim idfunc As String = getdato("select funid from tblFuncionarios where funNo_Empleado='" & lfSqlTexto(xrow("EMPLEADO").ToString().Trim().ToUpper()) & "'", "funid")
                    If idfunc.Contains("-") Then
                        rowserror += 1
                        MessageBox.Show("El número de empleado (" & xrow("EMPLEADO").ToString().Trim().ToUpper() & ") no existe")
                        Continue For
                    End If


                    ' The result is split on "@" into login and password. Fewer than two parts
                    ' means the employee has no login yet to copy.
                    Dim aryuser As String() = getdatos("select top 1 usunombre,usupass from tblUsuarios where usuidfunc=" & idfunc, 2).Split("@")

                    If (aryuser.Length <= 1) Then
                        rowserror += 1
                        MessageBox.Show("Ingrese al menos un usuario manualmente del empleado " & xrow("EMPLEADO").ToString().Trim().ToUpper())
                        Continue For
                    End If
                    Dim existperfil As Boolean = False
                    Dim fila As Integer = 0
                    ' Profile names are compared after trimming the sheet value and upper-casing
                    ' both sides, so "admin" in the sheet matches "Admin" in tblPerfiles.
                    For fila = 0 To countrow
                        Dim rowper As String = xrow("PERFIL").ToString().Trim().ToUpper()
                        Dim fromd As String = dtt.Rows(fila)("Nombre").ToString.ToUpper

                        If rowper = fromd Then
                            existperfil = True
                            filaPerfil = fila
                            Exit For
                        End If
                    Next
                    If (Not existperfil) Then
                        rowserror += 1
                        MessageBox.Show("El perfil (" & xrow("PERFIL").ToString().Trim().ToUpper() & ") no existe")
                        Continue For
                    End If
                    '---DELETE USERS 
                    Dim sqldeleteusers As String = ("delete from tblusuarios where usuIdFunc=" & idfunc)

                    ' allusers records each processed employee as ",number,", so the delete runs
                    ' only for an employee's first sheet row, and later rows add more units. With
                    ' allusers ",123,", a row for employee 12 still triggers a delete, because
                    ' ",12," is not contained.
                    If (Not allusers.Contains("," & xrow("EMPLEADO").ToString().Trim().ToUpper() & ",")) Then
                        sqldeleteusers = pfExecQuery(sqldeleteusers, Nothing)
                        allusers = allusers & "," & xrow("EMPLEADO").ToString().Trim().ToUpper() & ","
                    End If

                    Dim idperfil As String = dtt.Rows(filaPerfil)("idPerfil").ToString.ToUpper
                    ' The Perfil column of the matched profile row holds the permission string
                    ' stored in usuPermisos, as in the Modificar button handler.
                    Dim perfil As String = dtt.Rows(filaPerfil)("Perfil").ToString.ToUpper


                    ' Each insert takes pfLastReg's result plus one, read fresh for every sheet
                    ' row.
                    Dim newid As Long = pfLastReg("tblUsuarios", "usuId") + 1


                    Dim sqlquery As String = "insert into tblUsuarios(usuId,usuNombre,usuPass,usuIdFunc,usuPermisos,idUnidadNegocio,idperfil)values("
                    sqlquery = sqlquery & newid & ",'" & lfSqlTexto(aryuser(0).Trim()) & "','" & lfSqlTexto(aryuser(1).Trim()) & "'," & idfunc
                    sqlquery = sqlquery & ",'" & lfSqlTexto(perfil) & "'," & idunidad & "," & idperfil & ")"

                    Application.DoEvents()

                    Dim resultado As String = ""
                    resultado = pfExecQuery(sqlquery, Nothing)


                    ' A result containing "-" is counted in y, which the summary does not report.
                    ' Any other result containing the digit 0 counts as an error, and the rest
                    ' count as imported rows.
                    If (resultado.Contains("-")) Then
                        y += 1
                    ElseIf (resultado.Contains("0")) Then
                        rowserror += 1
                        MessageBox.Show("Error con no. empleado: " & xrow("EMPLEADO").ToString().Trim().ToUpper())
                    Else
                        rows += 1
                    End If

                Next
            End If


            ' This summary also appears after the file dialog is cancelled, with both counts at 0.
            MessageBox.Show("Importación finalizado con éxito." & vbCrLf & "Detectados: " & rows & vbCrLf & "Errores: " & rowserror & vbCrLf)

            Me.Cursor = Cursors.Default

        Catch ex As Exception
            MessageBox.Show("Ha ocurrido un error al importar los datos " & ex.Message.ToString)
        Finally
            ' Only the SQL connection is disposed here.
            If cn IsNot Nothing Then
                cn.Dispose()
            End If
        End Try
    End Sub
End Class
