''' <summary>
''' Lets the user list, add, rename and delete delivery companies stored in tbl_empresasentrega,
''' each with a name and telephone. Consultar loads the table into the grid and into the busca
''' BindingSource. Grid_RowEnter copies the current row into the text boxes and the idselec field.
''' The toolbar switches between browse mode and edit mode through lfHabilitarControles, and
''' tsbGuardar_Click chooses UPDATE or INSERT from the ismod flag that Modificar or Nuevo set. After
''' every save, delete or cancel, the grid is reloaded from the database.
''' </summary>
Public Class erpempresasentrega
    Dim idselec As String = ""
    Dim ismod As Boolean = False
    Dim ant As String = ""
#Region "Funciones/procedimientos Generales"
    Dim busca As New BindingSource
    ''' <summary>
    ''' Binds the grid and busca to the same DataTable, so the search filter works over the rows
    ''' last loaded. A failed fill only shows the error text.
    ''' </summary>
    Public Sub Consultar(ByVal consulta As String)
        Dim conn As New AccesoBD
        Dim strConnection As String = ""
        Dim strSQL As String = ""
        strSQL = consulta
        strConnection = conn.Cadena()
        Dim mitabla As New Data.SqlClient.SqlDataAdapter(strSQL, strConnection)
        Dim DS As New Data.DataSet
        Try
            mitabla.Fill(DS, "tabla1")
            mitabla.Dispose()
            Me.Grid.DataSource = DS.Tables(0)
            busca.DataSource = DS.Tables(0)

        Catch ex As Exception
            mitabla.Dispose()
            MessageBox.Show(ex.Message)
        End Try
        ' Runs even when the fill failed; a missing id column throws here and is ignored. The
        ' total is the grid's row count minus one, so a grid holding 6 rows shows "Total: 5".
        Try
            Me.Grid.Columns("idempresasentrega").Visible = False
            Me.lblTot.Text = "Total: " & (Me.Grid.Rows.Count - 1).ToString
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Opens a fresh connection per call and returns the affected-row count that the save and
    ''' delete handlers test against zero.
    ''' </summary>
    Private Function lfEjecutar(ByVal pstrSQL As String, ByVal ParamArray pParametros() As Data.SqlClient.SqlParameter) As Integer
        Dim conn As New AccesoBD
        Using cn As New Data.SqlClient.SqlConnection(conn.Cadena())
            Using cmd As New Data.SqlClient.SqlCommand(pstrSQL, cn)
                cmd.Parameters.AddRange(pParametros)
                cn.Open()
                Return cmd.ExecuteNonQuery()
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Same pattern as lfEjecutar but returns the first column of the first row, used for the
    ''' duplicate-name count.
    ''' </summary>
    Private Function lfEscalar(ByVal pstrSQL As String, ByVal ParamArray pParametros() As Data.SqlClient.SqlParameter) As Object
        Dim conn As New AccesoBD
        Using cn As New Data.SqlClient.SqlConnection(conn.Cadena())
            Using cmd As New Data.SqlClient.SqlCommand(pstrSQL, cn)
                cmd.Parameters.AddRange(pParametros)
                cn.Open()
                Return cmd.ExecuteScalar()
            End Using
        End Using
    End Function
#End Region

    ''' <summary>
    ''' Sets idselec, the key later used by UPDATE and DELETE. The phone goes through
    ''' Convert.ToString, so a DBNull phone becomes an empty string. Any error here, such as a
    ''' DBNull name, is ignored and can leave idselec holding the previous row's key.
    ''' </summary>
    Private Sub lfCargarItemDesdeGrid(ByVal pintRowIndex As Integer)
        Try
            Me.txtNombre.Text = Me.Grid.Rows(pintRowIndex).Cells("Nombre_Empresa_Entrega").Value
            idselec = Me.Grid.Rows(pintRowIndex).Cells("idempresasentrega").Value
            Me.txtTelefono.Text = Convert.ToString(Me.Grid.Rows(pintRowIndex).Cells("telefono").Value)
        Catch ex As Exception

        End Try
    End Sub


    Private Sub Grid_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.RowEnter
        lfCargarItemDesdeGrid(e.RowIndex)
    End Sub


    ''' <summary>
    ''' True enters edit mode: the editing group box is enabled, only Guardar and Cancelar show, and
    ''' the other buttons are disabled. False returns to browse mode.
    ''' </summary>
    Private Sub lfHabilitarControles(ByVal pbolEnabled As Boolean)

        Me.tsbNuevo.Enabled = Not pbolEnabled
        Me.tsbModificar.Enabled = Not pbolEnabled
        Me.tsbEliminar.Enabled = Not pbolEnabled


        Me.tsbGuardar.Visible = pbolEnabled
        Me.tsbCancelar.Visible = pbolEnabled

        Me.GroupBox1.Enabled = pbolEnabled

        ' Runs after the three buttons are re-enabled, so the permission check is the last step to
        ' act on them.
        If Not pbolEnabled Then
            lfVerificarPermisos(pEnumCatPermisos.epcMarcas)

        End If
    End Sub

    Private Sub erpempresasentrega_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lfHabilitarControles(False)
        Try
            Consultar("select * from tbl_empresasentrega")
        Catch ex As Exception

        End Try
        With Me.Grid
            .DefaultCellStyle.BackColor = Color.White
            .AlternatingRowsDefaultCellStyle.BackColor = Color.AliceBlue
        End With
    End Sub

    Private Sub tsbGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbGuardar.Click
        If Me.txtNombre.Text.Trim().Length > 0 Then
            Dim strSQL As String = ""
            ' The name is saved trimmed and upper-cased, so the duplicate checks below compare the
            ' upper-cased form.
            Dim strNombre As String = Me.txtNombre.Text.Trim().ToUpper()
            Dim strTelefono As String = Me.txtTelefono.Text
            Dim parametros As New List(Of Data.SqlClient.SqlParameter)
            parametros.Add(New Data.SqlClient.SqlParameter("@nombre", strNombre))
            parametros.Add(New Data.SqlClient.SqlParameter("@telefono", strTelefono))
            If ismod Then
                ' The duplicate check runs only when the trimmed name differs from the one saved
                ' by Modificar, so renaming a row to its own name skips the count.
                If ant <> Me.txtNombre.Text.Trim() Then
                    Dim conteo As Object = Nothing
                    Try
                        conteo = lfEscalar("SELECT count(Nombre_Empresa_Entrega) as conteo FROM tbl_empresasentrega WHERE Nombre_Empresa_Entrega = @nombre", New Data.SqlClient.SqlParameter("@nombre", strNombre))
                    Catch ex As Exception
                    End Try
                    ' A failed count leaves conteo as Nothing and the update goes ahead.
                    If Val(conteo) > 0 Then
                        MessageBox.Show("Este dato existe en la tabla", "TortebexTrack")
                        Exit Sub
                    End If
                End If
                strSQL = ""
                strSQL = strSQL & " UPDATE tbl_empresasentrega SET Nombre_Empresa_Entrega = @nombre, telefono=@telefono"
                strSQL = strSQL & " WHERE idempresasentrega = @id"
                ' Targets the row last entered in the grid, not the one that was selected when
                ' Modificar was clicked.
                parametros.Add(New Data.SqlClient.SqlParameter("@id", idselec))

            Else
                ' The insert is skipped when the name already exists. ExecuteNonQuery then reports
                ' no affected rows, and the user sees "Datos no insertados".
                strSQL = strSQL & "IF (NOT EXISTS(SELECT * FROM tbl_empresasentrega WHERE Nombre_Empresa_Entrega = @nombre)) "
                strSQL = strSQL & "  BEGIN"
                strSQL = strSQL & " INSERT INTO tbl_empresasentrega(Nombre_Empresa_Entrega,telefono) "
                strSQL = strSQL & " VALUES(@nombre,@telefono) "
                strSQL = strSQL & "END"
            End If
            ' Cleared before the command runs, so a failed save still leaves the next save in
            ' insert mode.
            ismod = False
            Try
                Dim intFilas As Integer = lfEjecutar(strSQL, parametros.ToArray())
                If intFilas <= 0 Then
                    MessageBox.Show("Datos no insertados")
                Else
                    MessageBox.Show("Datos insertados correctamente!")
                End If


            Catch ex As Exception
                MessageBox.Show("Error al insertar")
            End Try
            Try
                Consultar("select * from tbl_empresasentrega")
            Catch ex As Exception
            End Try
            lfHabilitarControles(False)

        End If
    End Sub

    Private Sub tsbEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbEliminar.Click
        Dim strSQL As String = ""
        If MessageBox.Show("Está seguro de eliminar?, la información relacionada al dato se eliminará", "TortebexTrack", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            strSQL = "DELETE FROM tbl_empresasentrega where idempresasentrega = @id"
            Try
                ' Deletes by idselec, the key of the row last entered in the grid.
                Dim intFilas As Integer = lfEjecutar(strSQL, New Data.SqlClient.SqlParameter("@id", idselec))
                If intFilas <= 0 Then
                    MessageBox.Show("Operación no realizada")
                Else
                    MessageBox.Show("Dato eliminado correctamente!")
                End If

            Catch ex As Exception
                MessageBox.Show("Error al eliminar")
            End Try
            Try
                Consultar("Select idempresasentrega, Nombre_Empresa_Entrega from tbl_empresasentrega")
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try

        End If
    End Sub

    Private Sub tsbModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbModificar.Click
        ismod = True
        ' Stores the trimmed name as it was before editing, for the comparison in
        ' tsbGuardar_Click.
        ant = Me.txtNombre.Text.Trim()
        lfHabilitarControles(True)
    End Sub

    Private Sub tsbNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbNuevo.Click
        ' With ismod False, the next save takes the INSERT branch.
        ismod = False
        lfHabilitarControles(True)
        Me.txtNombre.Text = ""
        Me.txtTelefono.Text = ""
    End Sub

    Private Sub cmdBusquedaNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBusquedaNext.Click
        ' Single quotes in the search text are doubled so the text stays inside the filter's
        ' string literal.
        busca.Filter = "Nombre_Empresa_Entrega like '%" & lfEscaparLike(Me.txtbus.Text).Replace("'", "''") & "%'"
        Me.Grid.Refresh()
    End Sub

    Private Sub tsbSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub

    Private Sub tsbCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbCancelar.Click
        ' Leaves edit mode without saving, then reloads the grid from the database.
        lfHabilitarControles(False)
        Try
            Consultar("select * from tbl_empresasentrega")
        Catch ex As Exception

        End Try
    End Sub
End Class
