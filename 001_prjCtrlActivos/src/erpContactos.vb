Imports System.Data
Imports System.Data.SqlClient
''' <summary>
''' Form for browsing and editing contacts that belong to clients. The fields below carry state from
''' one toolbar click to the next, so the order of clicks (row entered, then Modificar or Eliminar,
''' then Guardar) decides what a save or delete acts on.
''' </summary>
Public Class erpContactos
    ''' <summary>
    ''' Id of the row last entered in the grid, kept as text. It is concatenated straight into the
    ''' UPDATE and DELETE statements, so it must come from the row the user picked.
    ''' </summary>
    Dim idselec As String = ""
    ''' <summary>
    ''' Switches Guardar between UPDATE (True) and INSERT (False). Modificar sets it; Guardar and
    ''' Cancelar clear it.
    ''' </summary>
    Dim ismod As Boolean = False
    ''' <summary>
    ''' Trimmed name captured when Modificar is clicked. Guardar skips the duplicate check while the
    ''' name still equals this, so saving a contact unchanged does not count the contact itself as a
    ''' duplicate.
    ''' </summary>
    Dim ant As String = ""
    ''' <summary>
    ''' Second binding over the same DataTable as the grid, used only for filtering. Both resolve to
    ''' the table's default view, so a filter set here is what narrows the grid.
    ''' </summary>
    Dim busca As New BindingSource
    ''' <summary>
    ''' Runs the given SELECT against the AccesoBD connection string and binds the first result
    ''' table to the grid and to busca. On error it shows the message, and the grid keeps its
    ''' previous source.
    ''' </summary>
    Public Sub Consultar(ByVal consulta As String)
        Dim acceso As New AccesoBD()
        Dim scnx As String = ""
        Dim consult As String = ""
        consult = consulta

        Dim da As SqlDataAdapter
        Dim ds As DataSet
        scnx = acceso.Cadena()

        da = New SqlDataAdapter(consult, scnx)
        ds = New DataSet

        Try
            da.Fill(ds, "tabla1")
            da.Dispose()
            Grid.DataSource = ds.Tables.Item(0)
            busca.DataSource = ds.Tables.Item(0)
        Catch ex As Exception
            da.Dispose()
            MessageBox.Show(ex.Message)

        End Try
        ' Errors are swallowed here. If the query failed or has no idcontactos column, the hide
        ' and the total are skipped silently.
        Try
            Grid.Columns("idcontactos").Visible = False
            ' Subtracts one for the grid's trailing new-row line. For example, 10 contacts plus
            ' that line gives 11 rows, which shows as "Total: 10".
            lblTot.Text = "Total: " + (Grid.Rows.Count - 1).ToString
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Doubles single quotes so the value can sit inside a '...' SQL literal, for example O'Neil
    ''' becomes O''Neil.
    ''' </summary>
    Private Function lfTextoSql(ByVal valor As String) As String
        Return valor.Replace("'", "''")
    End Function

    ''' <summary>
    ''' Copies the row's cells into the edit controls and records its id. Any exception stops the
    ''' remaining assignments silently, leaving a mix of new and old values. Only Correo goes
    ''' through Convert.ToString, so a DBNull there becomes an empty string.
    ''' </summary>
    Private Sub lfCargarItemDesdeGrid(ByVal pintRowIndex As Integer)
        Try
            idselec = Grid.Rows(pintRowIndex).Cells("idcontactos").Value
            txtnombre.Text = Grid.Rows(pintRowIndex).Cells("Nombre_Contacto").Value
            txtcelular.Text = Grid.Rows(pintRowIndex).Cells("Celular").Value
            txtcorreo.Text = Convert.ToString(Grid.Rows(pintRowIndex).Cells("Correo").Value)
            txttelefono.Text = Grid.Rows(pintRowIndex).Cells("Telefono_Contacto").Value
            txtextension.Text = Grid.Rows(pintRowIndex).Cells("Extension").Value
            txtempresa.Text = Grid.Rows(pintRowIndex).Cells("Empresa").Value
            txtpuesto.Text = Grid.Rows(pintRowIndex).Cells("Puesto").Value
            txtrol.Text = Grid.Rows(pintRowIndex).Cells("Rol_contacto").Value
            ' If this changes the client selection, the SelectedValueChanged handler then
            ' overwrites txtempresa with the client's display text.
            txtclientes.Text = Grid.Rows(pintRowIndex).Cells("Nombre_Comercial").Value

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' RowEnter also fires when the grid is rebound or filtered, so the edit controls follow
    ''' whichever row becomes current.
    ''' </summary>
    Private Sub Grid_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.RowEnter
        lfCargarItemDesdeGrid(e.RowIndex)
    End Sub
    ''' <summary>
    ''' True enters edit mode: toolbar actions off, save and cancel shown, inputs on. With False,
    ''' the permission check runs after the buttons are re-enabled, so whatever it sets on them is
    ''' the final state.
    ''' </summary>
    Private Sub lfHabilitarControles(ByVal pbolEnabled As Boolean)
        tsbNuevo.Enabled = Not pbolEnabled
        tsbModificar.Enabled = Not pbolEnabled
        tsbEliminar.Enabled = Not pbolEnabled
        tsbGuardar.Visible = pbolEnabled
        tsbCancelar.Visible = pbolEnabled
        txtnombre.Enabled = pbolEnabled
        GroupBox1.Enabled = pbolEnabled
        txtcelular.Enabled = pbolEnabled
        txtcorreo.Enabled = pbolEnabled
        txtempresa.Enabled = pbolEnabled
        txtextension.Enabled = pbolEnabled
        txtnombre.Enabled = pbolEnabled
        txtpuesto.Enabled = pbolEnabled
        txtrol.Enabled = pbolEnabled
        txttelefono.Enabled = pbolEnabled
        If Not pbolEnabled Then
            mdlFunciones.lfVerificarPermisos(mdlFunciones.pEnumCatPermisos.epcMarcas)
        End If
    End Sub

    Private Sub erpContactos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cargar()
        With Grid
            .DefaultCellStyle.BackColor = Color.White
            .AlternatingRowsDefaultCellStyle.BackColor = Color.AliceBlue
        End With
    End Sub
    ''' <summary>
    ''' Returns to view mode and requeries the full contact list. Because of the inner joins,
    ''' contacts with no matching client or giro are not listed.
    ''' </summary>
    Public Sub cargar()
        lfHabilitarControles(False)
        Try
            Dim consultas As String = "select idcontactos,tbl_contactos.Nombre as Nombre_Contacto,Celular,tbl_contactos.Telefono as Telefono_Contacto,Extension,Correo,Empresa,Puesto,Rol_contacto,tbl_clientes.Nombre as Nombre_Empresa,Nombre_Comercial,Giro"
            consultas += " FROM JalvofenBD.dbo.tbl_contactos inner join tbl_clientes on idCliente = idclientes inner join tbl_giros on idgiro = idgiros"
            Consultar(consultas)
        Catch ex As Exception

        End Try
        ' Fills txtclientes with idclientes as the value and Nombre_Comercial as the text. Its
        ' SelectedValue later supplies idCliente in the save statements.
        mdlFunciones.lfCargarCatalogoIDConsulta(txtclientes, "idclientes", "dato", "select idclientes,Nombre_Comercial as dato from tbl_clientes")
    End Sub

    Private Sub tsbGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbGuardar.Click
        If txtnombre.Text.Length > 0 Then
            Dim consulta As String = ""
            If ismod Then
                If ant <> txtnombre.Text.Trim Then
                    ' The duplicate rule is the same trimmed, uppercased name under the same
                    ' client. The comparison with ant is case-sensitive, so changing only the case
                    ' (ANA to Ana) still runs the check.
                    If Val(mdlFunciones.lfGetDato("SELECT count(Nombre) as conteo FROM tbl_contactos WHERE Nombre = '" + lfTextoSql(txtnombre.Text.Trim().ToUpper()) + "' and idcliente =" + txtclientes.SelectedValue.ToString(), "conteo")) > 0 Then
                        MessageBox.Show("Este dato existe en la tabla", "TortebexTrack")
                        Exit Sub
                    End If
                End If
                consulta = ""
                ' Every text field is trimmed, uppercased and quoted. idCliente goes in unquoted,
                ' as the numeric SelectedValue.
                consulta += " UPDATE tbl_contactos SET idCliente= " + txtclientes.SelectedValue.ToString() + ",Nombre= '" + lfTextoSql(txtnombre.Text.Trim().ToUpper()) + "',Celular= '" + lfTextoSql(txtcelular.Text.Trim.ToUpper) + "',Telefono= '" + lfTextoSql(txttelefono.Text.Trim.ToUpper) + "',Extension= '" + lfTextoSql(txtextension.Text.Trim.ToUpper) + "',Correo= '" + lfTextoSql(txtcorreo.Text.Trim.ToUpper) + "',Empresa= '" + lfTextoSql(txtempresa.Text.Trim.ToUpper) + "',Puesto= '" + lfTextoSql(txtpuesto.Text.Trim.ToUpper) + "',Rol_contacto = '" + lfTextoSql(txtrol.Text.Trim.ToUpper) + "'"
                consulta += " WHERE idcontactos = " + idselec
            Else
                If Val(mdlFunciones.lfGetDato("SELECT count(Nombre) as conteo FROM tbl_contactos WHERE Nombre = '" + lfTextoSql(txtnombre.Text.Trim().ToUpper()) + "' and idcliente =" + txtclientes.SelectedValue.ToString(), "conteo")) > 0 Then
                    MessageBox.Show("Este dato existe en la tabla", "TortebexTrack")
                    Exit Sub
                End If
                ' Repeats the duplicate test on the server side, so if a matching row appears
                ' between the check above and this statement, nothing is inserted.
                consulta += "IF (NOT EXISTS(SELECT * FROM tbl_contactos WHERE nombre = '" + lfTextoSql(txtnombre.Text.Trim.ToUpper()) + "' and idcliente=" + txtclientes.SelectedValue.ToString() + ")) "
                consulta += "  BEGIN"
                consulta += " insert into tbl_contactos(idCliente,Nombre,Celular,Telefono,Extension,Correo,Empresa,Puesto,Rol_contacto) "
                consulta += " VALUES(" + txtclientes.SelectedValue.ToString() + ",'" + lfTextoSql(txtnombre.Text.Trim.ToUpper) + "','" + lfTextoSql(txtcelular.Text.Trim.ToUpper) + "','" + lfTextoSql(txttelefono.Text.Trim.ToUpper) + "','" + lfTextoSql(txtextension.Text.Trim.ToUpper) + "','" + lfTextoSql(txtcorreo.Text.Trim.ToUpper) + "','" + lfTextoSql(txtempresa.Text.Trim.ToUpper) + "','" + lfTextoSql(txtpuesto.Text.Trim.ToUpper) + "','" + lfTextoSql(txtrol.Text.Trim.ToUpper) + "') "
                consulta += "END"
            End If
            ' Cleared before execution, so even a failed save leaves the form in insert mode.
            ismod = False
            Try
                consulta = mdlFunciones.pfExecQuery(consulta, Nothing)
                ' The returned text is treated as a failure whenever it contains the character 0.
                If consulta.Contains("0") Then
                    MessageBox.Show("Datos no insertados")
                Else
                    MessageBox.Show("Datos insertados correctamente!")
                End If
            Catch ex As Exception
                MessageBox.Show("Error al insertar")
            End Try
            ' Reloads whatever the outcome; cargar also switches the controls back to view mode.
            cargar()
            lfHabilitarControles(False)
        Else
            MessageBox.Show("Ingrese el nombre del contacto")
        End If
    End Sub


    Private Sub tsbEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbEliminar.Click
        If MessageBox.Show("Está seguro de eliminar?, la información relacionada al dato se eliminará", "TortebexTrack", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            Dim consulta As String = ""
            If Val(mdlFunciones.lfGetDato("Select count(Giro) as conteo from tbl_contactos where idgiro = " + idselec + "", "conteo")) > 0 Then
                MessageBox.Show("Esta Dato lo contiene algún elemento de la tabla de contactos", "TortebexTrack")
                Exit Sub
            End If

            ' Deletes the row whose id was recorded by the last RowEnter.
            consulta = "DELETE FROM tbl_contactos where idcontactos = " + idselec
            Try
                consulta = mdlFunciones.pfExecQuery(consulta, Nothing)
                If consulta.Contains("0") Then
                    MessageBox.Show("Operación no realizada")
                Else
                    MessageBox.Show("Dato eliminado correctamente!")
                End If
            Catch ex As Exception
                MessageBox.Show("Error al eliminar")
            End Try
            Try

                cargar()
            Catch ex As Exception

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Keeps the current row's values in the boxes, so the edit starts from them. The client combo
    ''' stays as loaded from the row.
    ''' </summary>
    Private Sub tsbModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbModificar.Click
        ant = txtnombre.Text.Trim
        ismod = True
        lfHabilitarControles(True)
    End Sub

    ''' <summary>
    ''' Nuevo is enabled only outside edit mode, where ismod is already False, so Guardar will
    ''' insert. The client selection and idselec are left as they were.
    ''' </summary>
    Private Sub tsbNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbNuevo.Click
        lfHabilitarControles(True)
        txtcelular.Text = ""
        txtcorreo.Text = ""
        txtempresa.Text = ""
        txtextension.Text = ""
        txtnombre.Text = ""
        txtpuesto.Text = ""
        txtrol.Text = ""
        txttelefono.Text = ""
    End Sub

    ''' <summary>
    ''' Keeps the empresa box equal to the chosen client's display text, including when a grid row
    ''' is loaded.
    ''' </summary>
    Private Sub txtclientes_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtclientes.SelectedValueChanged
        txtempresa.Text = txtclientes.Text
    End Sub

    Private Sub tsbSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub

    Private Sub cmdBusquedaNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBusquedaNext.Click
        ' The filter expression is quoted like SQL, so quotes are doubled. An empty search box
        ' gives '%%', which matches any non-null value in those columns.
        Dim texto As String = txtbus.Text.Replace("'", "''")
        busca.Filter = "Nombre_Contacto like '%" + texto + "%' or Nombre_Comercial like '%" + texto + "%' or Nombre_Empresa like '%" + texto + "%'"
        Grid.Refresh()
    End Sub

    ''' <summary>
    ''' Leaves the edited text in place; the boxes show the stored values again only when another
    ''' row is entered or the grid reloads.
    ''' </summary>
    Private Sub tsbCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbCancelar.Click
        ismod = False
        lfHabilitarControles(False)
    End Sub
End Class
