Imports System.Data.SqlClient

Public Class erpclientes
    ''' <summary>
    ''' idselec holds the idclientes of the row last entered in the grid. It is joined unquoted into
    ''' the duplicate check, UPDATE and DELETE statements, so a row must have been entered before
    ''' those run.
    ''' </summary>
    Private idselec As String = ""
    ''' <summary>
    ''' ismod decides in tsbGuardar_Click between UPDATE (True, set by tsbModificar) and INSERT
    ''' (False, set by tsbNuevo). It is reset to False on every save that gets past the
    ''' required-field checks.
    ''' </summary>
    Private ismod As Boolean = False
    ''' <summary>
    ''' ant keeps the name as it was when editing began, so the duplicate check on update runs only
    ''' when that name changed.
    ''' </summary>
    Private ant As String = ""
    ''' <summary>
    ''' busca and the grid are bound to the same DataTable, and cmdBusquedaNext sets busca's Filter
    ''' to narrow the listing.
    ''' </summary>
    Private busca As BindingSource = New BindingSource
    ''' <summary>
    ''' Consultar runs the given SELECT and binds the resulting table to both the grid and busca. It
    ''' then hides the ID columns and shows the count. A failed fill shows its message and keeps the
    ''' previous bindings, and any error in the column step is ignored.
    ''' </summary>
    Public Sub Consultar(ByVal consulta As String)
        Dim Comm As New AccesoBD
        Dim conex As String = ""
        Dim dato As String = ""
        dato = consulta
        conex = Comm.Cadena()
        Dim da As New SqlDataAdapter(dato, conex)
        Dim ds As New DataSet
        Try
            da.Fill(ds, "tabla1")
            da.Dispose()
            Grid.DataSource = ds.Tables(0)
            busca.DataSource = ds.Tables(0)
        Catch ex As Exception
            da.Dispose()
            MessageBox.Show(ex.Message)
        End Try
        Try
            ' The join with tbl_giros brings in idclientes, idgiro and idgiros, which are keys the
            ' user never edits.
            Grid.Columns("idclientes").Visible = False
            Grid.Columns("idgiro").Visible = False
            Grid.Columns("idgiros").Visible = False
            ' One is subtracted for the grid's blank new-entry row when it is shown. For example,
            ' 6 rows for 5 clients display as "Total: 5".
            lblTot.Text = "Total: " + (Grid.Rows.Count - 1).ToString()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Copies the given row's columns into the edit fields and records its id in idselec. Errors
    ''' such as a missing column are swallowed, so fields set before the failure keep their new
    ''' values.
    ''' </summary>
    Private Sub lfCargarItemDesdeGrid(ByVal pintRowIndex As Integer)
        Try
            idselec = Grid.Rows(pintRowIndex).Cells("idclientes").Value
            txtNombreComercial.Text = Convert.ToString(Grid.Rows(pintRowIndex).Cells("Nombre_Comercial").Value)
            txtNombre.Text = Convert.ToString(Grid.Rows(pintRowIndex).Cells("Nombre").Value)
            txtrazon.Text = Convert.ToString(Grid.Rows(pintRowIndex).Cells("Razon").Value)
            txtrfc.Text = Convert.ToString(Grid.Rows(pintRowIndex).Cells("RFC").Value)
            txtpais.Text = Convert.ToString(Grid.Rows(pintRowIndex).Cells("Pais").Value)
            txtestado.Text = Convert.ToString(Grid.Rows(pintRowIndex).Cells("Estado").Value)
            txtmunicipio.Text = Convert.ToString(Grid.Rows(pintRowIndex).Cells("Municipio").Value)
            txtcp.Text = Convert.ToString(Grid.Rows(pintRowIndex).Cells("CP").Value)
            txtestadocliente.Text = Convert.ToString(Grid.Rows(pintRowIndex).Cells("Estado_cliente").Value)
            txtgiro.Text = Convert.ToString(Grid.Rows(pintRowIndex).Cells("Giro").Value)
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' RowEnter also fires while the grid is being bound, so the edit fields follow whichever row
    ''' is current.
    ''' </summary>
    Private Sub Grid_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.RowEnter
        lfCargarItemDesdeGrid(e.RowIndex)
    End Sub
    ''' <summary>
    ''' True switches to editing: fields on, Guardar/Cancelar shown, Nuevo/Modificar/Eliminar off.
    ''' False reverses all of this.
    ''' </summary>
    Private Sub lfHabilitarControles(ByVal pbolEnabled As Boolean)
        Me.tsbNuevo.Enabled = Not pbolEnabled
        Me.tsbModificar.Enabled = Not pbolEnabled
        Me.tsbEliminar.Enabled = Not pbolEnabled
        Me.tsbGuardar.Visible = pbolEnabled
        Me.tsbCancelar.Visible = pbolEnabled
        txtNombre.Enabled = pbolEnabled
        GroupBox1.Enabled = pbolEnabled
        txtcp.Enabled = pbolEnabled
        txtestado.Enabled = pbolEnabled
        txtestadocliente.Enabled = pbolEnabled
        txtgiro.Enabled = pbolEnabled
        txtmunicipio.Enabled = pbolEnabled
        txtNombre.Enabled = pbolEnabled
        txtNombreComercial.Enabled = pbolEnabled
        txtpais.Enabled = pbolEnabled
        txtrazon.Enabled = pbolEnabled
        txtrfc.Enabled = pbolEnabled
        ' Permissions are applied after the toolbar buttons are re-enabled above, so the
        ' permission check has the last word on them.
        If pbolEnabled = False Then
            lfVerificarPermisos(pEnumCatPermisos.epcMarcas)
        End If
    End Sub

    ''' <summary>
    ''' Doubles single quotes so the value fits inside a SQL string literal, e.g. O'Brien becomes
    ''' O''Brien.
    ''' </summary>
    Private Function lfTextoSql(ByVal valor As String) As String
        Return valor.Replace("'", "''")
    End Function

    Private Sub erpclientes_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        cargar()
        With Me.Grid
            .DefaultCellStyle.BackColor = Color.White
            .AlternatingRowsDefaultCellStyle.BackColor = Color.AliceBlue
        End With
    End Sub
    ''' <summary>
    ''' Order matters here: browse mode is set first, then the grid is loaded, then the dropdown
    ''' lists are filled. The country, state and municipality lists come from the distinct values
    ''' already stored in tbl_clientes.
    ''' </summary>
    Sub cargar()
        lfHabilitarControles(False)

        Try
            Me.Consultar("select * from tbl_clientes inner join tbl_giros on idgiros= idgiro")
        Catch ex As Exception

        End Try
        ' The giro list is loaded with idgiros as its ID column; its SelectedValue is later
        ' written unquoted into idgiro.
        lfCargarCatalogoIDConsulta(txtgiro, "idgiros", "dato", "select idgiros,giro as dato from tbl_giros")
        lfCargarCatalogoIDConsulta(txtpais, "pais", "pais", "select distinct(pais) as pais from tbl_clientes")
        lfCargarCatalogoIDConsulta(txtestado, "estado", "estado", "select distinct(estado) as estado from tbl_clientes")
        lfCargarCatalogoIDConsulta(txtmunicipio, "municipio", "municipio", "select distinct(municipio) as municipio from tbl_clientes")

    End Sub

    Private Sub tsbGuardar_Click(sender As Object, e As EventArgs) Handles tsbGuardar.Click
        ' Both names must be non-empty; otherwise the click does nothing and shows no message. And
        ' evaluates both sides.
        If txtNombre.Text.Length > 0 And txtNombreComercial.Text.Length > 0 Then
            Dim miSQL As String = ""
            If txtgiro.SelectedValue Is Nothing Then
                MessageBox.Show("Seleccione un giro", "TortebexTrack")
                Exit Sub
            End If

            'Verificamos si se están modificando o ingresando datos
            If ismod = True Then 'Se actualiza
                If ant <> txtNombre.Text Then
                    ' idclientes <> idselec stops the edited row from matching itself. A conflict
                    ' on either name, compared trimmed and uppercased as stored, blocks the
                    ' update.
                    If Val(lfGetDato("SELECT count(Nombre_Comercial) as conteo FROM tbl_clientes WHERE (Nombre = '" & lfTextoSql(txtNombre.Text.Trim.ToUpper) & "' or Nombre_Comercial = '" & lfTextoSql(txtNombreComercial.Text.Trim.ToUpper) & "') and idclientes <> " & idselec, "conteo")) > 0 Then
                        MessageBox.Show("Este dato existe en la tabla", "TortebexTrack")
                        Exit Sub
                    End If
                End If

                miSQL = ""
                ' Every text field is trimmed and uppercased before quoting. idgiro goes in as a
                ' bare number taken from the selected giro.
                miSQL += " UPDATE tbl_clientes SET nombre = '" & lfTextoSql(txtNombre.Text.Trim.ToUpper) & "',Nombre_Comercial = '" & lfTextoSql(txtNombreComercial.Text.Trim.ToUpper) & "',Razon = '" & lfTextoSql(txtrazon.Text.Trim.ToUpper) & "',RFC = '" & lfTextoSql(txtrfc.Text.Trim.ToUpper) & "',Pais = '" & lfTextoSql(txtpais.Text.Trim.ToUpper) & "',Estado = '" & lfTextoSql(txtestado.Text.Trim.ToUpper) & "',Municipio = '" & lfTextoSql(txtmunicipio.Text.Trim.ToUpper) & "',CP = '" & lfTextoSql(txtcp.Text.Trim.ToUpper) & "',idgiro = " & txtgiro.SelectedValue.ToString.Trim & ",Estado_cliente = '" & lfTextoSql(txtestadocliente.Text.Trim.ToUpper) & "'"

                miSQL += " WHERE idclientes = " & idselec

            Else 'Guardar datos
                ' On insert any existing row with the same Nombre or the same Nombre_Comercial
                ' blocks the save.
                If Val(lfGetDato("SELECT count(Nombre_Comercial) as conteo FROM tbl_clientes WHERE Nombre = '" & lfTextoSql(txtNombre.Text.Trim.ToUpper) & "' or Nombre_Comercial = '" & lfTextoSql(txtNombreComercial.Text.Trim.ToUpper) & "'", "conteo")) > 0 Then
                    MessageBox.Show("Este dato existe en la tabla", "TortebexTrack")
                    Exit Sub
                End If

                ' The IF NOT EXISTS repeats the duplicate test inside the statement itself, so a
                ' row added between the check above and this insert is still not duplicated.
                miSQL += "IF (NOT EXISTS(SELECT * FROM tbl_clientes WHERE nombre = '" & lfTextoSql(txtNombre.Text.Trim.ToUpper) & "' or Nombre_Comercial='" & lfTextoSql(txtNombreComercial.Text.Trim.ToUpper) & "')) "
                miSQL += "  BEGIN"
                miSQL += " insert into tbl_clientes(Nombre_Comercial,Nombre,Razon,RFC,Pais,Estado,Municipio,CP,idgiro,Estado_cliente) "
                miSQL += " VALUES('" & lfTextoSql(txtNombreComercial.Text.Trim.ToUpper) & "','" & lfTextoSql(txtNombre.Text.Trim.ToUpper) & "','" & lfTextoSql(txtrazon.Text.Trim.ToUpper) & "','" & lfTextoSql(txtrfc.Text.Trim.ToUpper) & "','" & lfTextoSql(txtpais.Text.Trim.ToUpper) & "','" & lfTextoSql(txtestado.Text.Trim.ToUpper) & "','" & lfTextoSql(txtmunicipio.Text.Trim.ToUpper) & "','" & lfTextoSql(txtcp.Text.Trim.ToUpper) & "'," & txtgiro.SelectedValue.ToString & ",'" & lfTextoSql(txtestadocliente.Text.Trim.ToUpper) & "') "
                miSQL += "END"
            End If

            ' Reset before execution, so a failed update leaves the form in insert mode for the
            ' next save.
            ismod = False

            Try
                miSQL = pfExecQuery(miSQL, Nothing)
                ' The outcome is judged only by whether the text returned from pfExecQuery
                ' contains the character 0.
                If miSQL.Contains("0") Then
                    MessageBox.Show("Datos no insertados")
                Else
                    MessageBox.Show("Datos insertados correctamente!")
                End If
            Catch ex As Exception
                MessageBox.Show("Error al insertar")
            End Try

            Try
                Me.Consultar("select * from tbl_clientes inner join tbl_giros on idgiros= idgiro")
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
            ' Browse mode is restored only on this path. When the name check fails, the form stays
            ' in editing.
            lfHabilitarControles(False)
        End If
    End Sub

    Private Sub tsbEliminar_Click(sender As Object, e As EventArgs) Handles tsbEliminar.Click
        If MessageBox.Show("Está seguro de eliminar?, la información relacionada al dato se eliminará", "TortebexTrack", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then


            Dim miSQL As String = ""

            ' The delete is refused when this count query returns more than zero.
            If Val(lfGetDato("Select count(Giro) as conteo from tbl_clientes where idgiro = " & idselec & "", "conteo")) > 0 Then
                MessageBox.Show("Esta Dato lo contiene algún elemento de la tabla de Clientes", "TortebexTrack")
                Exit Sub
            End If

            ' Deletes only the row whose id was last loaded into idselec by lfCargarItemDesdeGrid.
            miSQL += "DELETE FROM tbl_clientes where idclientes = " & idselec

            Try
                miSQL = pfExecQuery(miSQL, Nothing)
                If miSQL.Contains("0") Then
                    MessageBox.Show("Operación no realizada")
                Else
                    MessageBox.Show("Dato eliminado correctamente!")
                End If
            Catch ex As Exception
                MessageBox.Show("Error al eliminar")
            End Try

            Try
                Me.Consultar("select * from tbl_clientes inner join tbl_giros on idgiros= idgiro")
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try

        End If
    End Sub

    Private Sub tsbModificar_Click(sender As Object, e As EventArgs) Handles tsbModificar.Click
        ' Records the current name before the fields unlock, so tsbGuardar can tell whether it was
        ' edited.
        ismod = True
        ant = txtNombre.Text
        lfHabilitarControles(True)
    End Sub

    Private Sub tsbNuevo_Click(sender As Object, e As EventArgs) Handles tsbNuevo.Click
        ' Clearing the fields after enabling them starts the form blank, although the grid row
        ' remains selected.
        ismod = False
        lfHabilitarControles(True)
        txtcp.Text = ""
        txtestado.Text = ""
        txtestadocliente.Text = ""
        txtgiro.Text = ""
        txtmunicipio.Text = ""
        txtNombre.Text = ""
        txtNombreComercial.Text = ""
        txtpais.Text = ""
        txtrazon.Text = ""
        txtrfc.Text = ""
    End Sub

    Private Sub tsbSalir_Click(sender As Object, e As EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub

    Private Sub tsbCancelar_Click(sender As Object, e As EventArgs) Handles tsbCancelar.Click
        lfHabilitarControles(False)
    End Sub

    Private Sub cmdBusquedaNext_Click(sender As Object, e As EventArgs) Handles cmdBusquedaNext.Click
        ' The filter uses DataView expression syntax: quotes are doubled and each name is matched
        ' with % on both sides. For example, "SA" keeps rows whose Nombre or Nombre_Comercial
        ' contains SA.
        busca.Filter = "Nombre like '%" & lfTextoSql(lfEscaparLike(txtbus.Text)) & "%' or Nombre_Comercial like '%" & lfTextoSql(lfEscaparLike(txtbus.Text)) & "%'"
        Grid.Refresh()
    End Sub
End Class
