''' <summary>
''' Loads the database connection and file-location settings that the application keeps in the VB
''' per-user settings store, lets the user change them, and offers two database actions: checking a
''' connection and restoring a backup. On load, every field is filled from `GetSetting` under the
''' "ControldeActivos" application and "General" section, and the two server lists are filled with
''' SQL Server instances found on the network. Choosing a server queries it for its user databases
''' to fill the database list. Connection values are written back only by Accept, but each template
''' or folder path is saved as soon as it is picked. Restores use a separate server list, integrated
''' security and a connection to master.
''' </summary>
Public Class frmConfigDB

    Private Sub frmConfigDB_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        txtProvider.Text = GetSetting("ControldeActivos", _
                                        "General", _
                                        "Provider", _
                                        "SQLNCLI")
        txtUsuario.Text = GetSetting("ControldeActivos", _
                                        "General", _
                                        "Usuario", _
                                        "sa")
        txtPass.Text = GetSetting("ControldeActivos", _
                                        "General", _
                                        "Password", _
                                        "<contraseña>")

        txtPlantillaListado.Text = GetSetting("ControldeActivos", _
                                        "General", _
                                        "PlantillaListado", _
                                        "")

        txtFormatoEntregaRecepcion.Text = GetSetting("ControldeActivos", _
                                        "General", _
                                        "FormatoEntregaRecepcion", _
                                        "")

        txtCarpetaInventarios.Text = GetSetting("ControldeActivos", _
                                        "General", _
                                        "CarpetaInventarios", _
                                        "")

        txtPlantillaInventarios.Text = GetSetting("ControldeActivos", _
                                        "General", _
                                        "PlantillaInventario", _
                                        "")

        ' Network discovery of SQL Server instances can take several seconds and can return only
        ' some of the servers present, so the combo boxes also accept typed names.
        Dim tableDataSources As DataTable = System.Data.Sql.SqlDataSourceEnumerator.Instance.GetDataSources()
        Dim r As DataRow
        Dim col As DataColumn
        cboServer.Items.Clear()
        cboServerRestaurar.Items.Clear()

        ' The inner loop acts only on the ServerName column, so each discovered row adds exactly
        ' one entry to both lists.
        For Each r In tableDataSources.Rows
            For Each col In tableDataSources.Columns
                If col.ColumnName = "ServerName" Then
                    Dim nombreServidor As String = r(col).ToString()
                    ' A named instance is appended with a backslash, so ServerName "PC1" with
                    ' InstanceName "SQLEXPRESS" becomes "PC1\SQLEXPRESS". A null or empty
                    ' InstanceName leaves just "PC1", which is the default instance.
                    If Not IsDBNull(r("InstanceName")) AndAlso r("InstanceName").ToString() <> "" Then nombreServidor &= "\" & r("InstanceName").ToString()
                    cboServer.Items.Add(nombreServidor)
                    cboServerRestaurar.Items.Add(nombreServidor)
                End If
            Next col
        Next r

        ' The saved server is assigned after the lists are filled, so a value that was not
        ' discovered still appears as typed text.
        cboServer.Text = GetSetting("ControldeActivos", _
                                        "General", _
                                        "Server", _
                                        "(LOCAL)")
        cboServerRestaurar.Text = GetSetting("ControldeActivos", _
                                        "General", _
                                        "Server", _
                                        "(LOCAL)")
        cboDB.Text = GetSetting("ControldeActivos", _
                                     "General", _
                                     "DB", _
                                     "ControlActivos")
        ' The restore target defaults to the same saved database name as the connection.
        txtBase.Text = GetSetting("ControldeActivos", _
                                      "General", _
                                      "DB", _
                                      "ControlActivos")

    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Only the five connection values are stored here. The template and folder paths were already
    ''' saved when they were chosen, so closing with Cancel does not undo those.
    ''' </summary>
    Private Sub cmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click
        SaveSetting("ControldeActivos", _
                                        "General", _
                                        "Provider", _
                                        txtProvider.Text)
        SaveSetting("ControldeActivos", _
                                        "General", _
                                        "Server", _
                                        cboServer.Text)
        SaveSetting("ControldeActivos", _
                                        "General", _
                                        "DB", _
                                        cboDB.Text)
        SaveSetting("ControldeActivos", _
                                        "General", _
                                        "Usuario", _
                                        txtUsuario.Text)
        SaveSetting("ControldeActivos", _
                                        "General", _
                                        "Password", _
                                        txtPass.Text)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Fills the database list from the selected server, using the provider and credentials
    ''' currently typed in the form rather than the saved ones.
    ''' </summary>
    Private Sub cboServer_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboServer.SelectedIndexChanged

        Dim R As New ADODB.Recordset
        Dim Cn As New ADODB.Connection
        Dim strTemp As String
        Dim campo As String

        Try
            ' Returns without connecting when no list item is selected, for example when the list
            ' is cleared or the text was typed by hand.
            If cboServer.SelectedItem = Nothing Then
                Exit Sub
            End If

            ' The connection has no Initial Catalog, so it opens the login's default database,
            ' which is enough to read `sys.databases`.
            Cn.Open("Provider=" & txtProvider.Text & "; Data Source=" & cboServer.Text, txtUsuario.Text, txtPass.Text)
            R.Open("SELECT NAME AS strDB From sys.databases ORDER BY NAME;", Cn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockReadOnly)

            cboDB.Items.Clear()
            Do Until R.EOF
                campo = "strDB"
                strTemp = pfCampo(R, campo)
                ' System and reporting databases are skipped by name, so only application
                ' databases are offered. A user database that happens to have one of these names
                ' is hidden as well.
                If strTemp = "master" Or strTemp = "model" Or
                    strTemp = "msdb" Or strTemp = "ReportServer" Or
                    strTemp = "ReportServerTempDB" Or strTemp = "tempdb" Then
                Else
                    cboDB.Items.Add(strTemp)
                End If
                R.MoveNext()
            Loop

            R.Close()
            Cn.Close()
            R = Nothing
            Cn = Nothing
            ' After the list is rebuilt, the previously saved database name is put back as the
            ' text.
            cboDB.Text = GetSetting("ControldeActivos", _
                                            "General", _
                                            "DB", _
                                            "ControlActivos")

        Catch ex As Exception
            ' Errors that happen while the form is hidden are swallowed without a message.
            If Me.Visible = False Then
                Exit Sub
            End If
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Configuracion de DB")
        Finally
            ' If the query or the loop failed partway through, the recordset and connection are
            ' still open here and are closed; on success they were already closed and released.
            If R IsNot Nothing AndAlso R.State = ADODB.ObjectStateEnum.adStateOpen Then R.Close()
            If Cn IsNot Nothing AndAlso Cn.State = ADODB.ObjectStateEnum.adStateOpen Then Cn.Close()
        End Try

    End Sub

    Private Sub btnVerificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVerificar.Click
        ' The wait cursor covers the connection attempt, which blocks the UI thread until it
        ' succeeds or times out.
        Me.Cursor = Cursors.WaitCursor
        plVerificar()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Checks the typed provider, server, database and credentials by opening a connection with
    ''' that database as the Initial Catalog. A wrong login or a missing database therefore fails at
    ''' `Open`, before the query runs.
    ''' </summary>
    Public Sub plVerificar()

        Dim R As New ADODB.Recordset
        Dim Cn As New ADODB.Connection

        Try

            Cn.Open("Provider=" & txtProvider.Text & "; Data Source=" & _
                cboServer.Text & "; Initial Catalog=" & cboDB.Text, _
                txtUsuario.Text, txtPass.Text)
            R.Open("SELECT NAME AS strDB From sys.databases ORDER BY NAME;", Cn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockReadOnly)
            MsgBox("Se ha verificado la base de datos exitosamente.", MsgBoxStyle.Information, "Configuracion de DB")
            R.Close()
            Cn.Close()
            R = Nothing
            Cn = Nothing

        Catch ex As Exception
            ' `Err` is filled from the caught exception, and its number decides the message: one
            ' value is reported as wrong user or password, another as a wrong database name. Any
            ' other error shows the exception text.
            If Err.Number = -2147217843 Then
                MsgBox("Los datos del usuario o la contraseña son incorrectos.", MsgBoxStyle.Critical, "Configuracion de DB")
                Exit Sub
            ElseIf Err.Number = -2147467259 Then
                MsgBox("La base de datos indicada es incorrecta. " & _
                "Verifique el nombre de la base de datos.", MsgBoxStyle.Critical, "Configuracion de DB")
                Exit Sub
            Else
                MsgBox(ex.Message, MsgBoxStyle.Critical, "Configuracion de DB")
                Exit Sub
            End If
        Finally
            If R IsNot Nothing AndAlso R.State = ADODB.ObjectStateEnum.adStateOpen Then R.Close()
            If Cn IsNot Nothing AndAlso Cn.State = ADODB.ObjectStateEnum.adStateOpen Then Cn.Close()
        End Try
    End Sub

    Private Sub btnRestore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRestore.Click
        ' The button is disabled and repainted before the blocking restore call, so the user sees
        ' the "Restoring..." state and cannot start a second restore while the UI thread is busy.
        btnRestore.Enabled = False
        btnRestore.Text = "Restaurando..."
        btnRestore.Refresh()

        ' `RESTORE DATABASE` accepts variables for both the database name and the backup path, so
        ' both are sent as parameters instead of being joined into the text. `REPLACE` overwrites
        ' an existing database of that name.
        Dim Consulta As String = "RESTORE DATABASE @Base " & _
        "FROM DISK = @Archivo " & _
        "WITH REPLACE"

        ' The connection uses Windows authentication, not the stored SQL login, and its catalog is
        ' master. It must not be connected to the database being restored, because that database
        ' cannot be in use during the restore.
        Dim SQLConnectionStringBuilder As New SqlClient.SqlConnectionStringBuilder
        With SQLConnectionStringBuilder
            .DataSource = cboServerRestaurar.Text
            .InitialCatalog = "master"
            .IntegratedSecurity = True
        End With

        Using Conexion As New SqlClient.SqlConnection(SQLConnectionStringBuilder.ConnectionString)
            Try
                Conexion.Open()
                Dim comando As New SqlClient.SqlCommand(Consulta, Conexion)
                ' A timeout of 0 lets the command run with no time limit, since a large restore
                ' can take much longer than the default 30 seconds.
                comando.CommandTimeout = 0
                comando.Parameters.AddWithValue("@Base", txtBase.Text)
                ' The path is opened by the SQL Server service, so it must be a location that this
                ' server can reach, not only the client machine.
                comando.Parameters.AddWithValue("@Archivo", txtBackup.Text)
                comando.ExecuteNonQuery()
                MessageBox.Show("Se ha restaurado la copia de la base de datos.", _
                                "Restaurar base de datos", _
                                MessageBoxButtons.OK, _
                                MessageBoxIcon.Information)
                Conexion.Close()
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Error al restaurar la base de datos", _
                           MessageBoxButtons.OK, _
                           MessageBoxIcon.Error)

            End Try
        End Using


        ' The button is restored whether the restore succeeded or failed, because the Catch block
        ' handles the error without leaving the method.
        btnRestore.Text = "Restaurar copia"
        btnRestore.Enabled = True
        btnRestore.Refresh()
    End Sub

    ''' <summary>
    ''' The chosen backup path only fills the text box for the restore and is never saved as a
    ''' setting.
    ''' </summary>
    Private Sub cmdBuscarDisp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscarDisp.Click

        OpenFileDialog1.Filter = "Backup de SQL (*.bak)|*.bak|Todos los archivos (*.*)|*.*"
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtBackup.Text = OpenFileDialog1.FileName
        End If

    End Sub

    Private Sub cmdPlantillaListado_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPlantillaListado.Click
        Dim resDialog As DialogResult

        OpenFileDialog1.Filter = "Libro de Excel (*.xls, *.xlsx)|*.xls; *.xlsx|Todos los archivos (*.*)|*.*"
        resDialog = OpenFileDialog1.ShowDialog

        ' Any result other than Cancel is taken as a confirmed choice, and the new path is saved
        ' right away instead of waiting for Accept.
        If resDialog = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If

        txtPlantillaListado.Text = OpenFileDialog1.FileName

        SaveSetting("ControldeActivos", _
                    "General", _
                    "PlantillaListado", _
                    txtPlantillaListado.Text)

    End Sub

    ''' <summary>
    ''' Works the same way as the listing template: it picks an Excel file and saves the path at
    ''' once under its own key.
    ''' </summary>
    Private Sub cmdFormatoEntregaRecepcion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFormatoEntregaRecepcion.Click
        Dim resDialog As DialogResult

        OpenFileDialog1.Filter = "Libro de Excel (*.xls, *.xlsx)|*.xls; *.xlsx|Todos los archivos (*.*)|*.*"
        resDialog = OpenFileDialog1.ShowDialog

        If resDialog = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If

        txtFormatoEntregaRecepcion.Text = OpenFileDialog1.FileName

        SaveSetting("ControldeActivos", _
                    "General", _
                    "FormatoEntregaRecepcion", _
                    txtFormatoEntregaRecepcion.Text)
    End Sub

    ''' <summary>
    ''' The selected folder is saved immediately, and Cancel leaves both the text box and the stored
    ''' value unchanged.
    ''' </summary>
    Private Sub cmdCarpetaInventarios_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCarpetaInventarios.Click
        Dim resDialog As DialogResult

        resDialog = FolderBrowserDialog1.ShowDialog

        If resDialog = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If

        txtCarpetaInventarios.Text = FolderBrowserDialog1.SelectedPath

        SaveSetting("ControldeActivos", _
                    "General", _
                    "CarpetaInventarios", _
                    txtCarpetaInventarios.Text)

    End Sub

    Private Sub cmdPlantillaInventarios_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPlantillaInventarios.Click
        Dim resDialog As DialogResult

        OpenFileDialog1.Filter = "Libro de Excel (*.xls, *.xlsx)|*.xls; *.xlsx|Todos los archivos (*.*)|*.*"
        resDialog = OpenFileDialog1.ShowDialog

        If resDialog = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If

        txtPlantillaInventarios.Text = OpenFileDialog1.FileName

        ' The key name "PlantillaInventario" is singular, matching the key read on load. Both must
        ' change together or the saved path will no longer be found.
        SaveSetting("ControldeActivos", _
                    "General", _
                    "PlantillaInventario", _
                    txtPlantillaInventarios.Text)

    End Sub

End Class
