Imports System.Data.SqlClient
Imports System.Windows.Forms
''' <summary>
''' Keeps the addresses stored for one client at a time. The client combo decides which rows
''' Consultar loads into the grid, entering a grid row copies its values into the edit boxes, and
''' the toolbar switches between browse and edit mode to insert, update or delete. Four fields carry
''' state across events: the selected row's id, whether the edit is a modification, the description
''' before editing, and a binding source for text search. Every write builds a SQL string with
''' quoted text passed through lfSql, runs it through pfExecQuery and then reloads the grid for the
''' current client.
''' </summary>
Public Class erpDirecciones
    ''' <summary>
    ''' Id of the grid row last entered, set by lfCargarItemDesdeGrid and spliced unquoted into the
    ''' UPDATE, duplicate check and DELETE.
    ''' </summary>
    Dim idselec As String = ""
    ''' <summary>
    ''' True from tsbModificar_Click until save or cancel; chooses UPDATE over INSERT in
    ''' tsbGuardar_Click.
    ''' </summary>
    Dim ismod As Boolean = False
    ''' <summary>
    ''' Description as it was when modification started, so the duplicate check only runs if it
    ''' changed.
    ''' </summary>
    Dim ant As String = ""
    ''' <summary>
    ''' Wraps the last loaded table so cmdBusquedaNext_Click can filter it.
    ''' </summary>
    Dim busca As New BindingSource
    Public Sub Consultar(ByVal consulta As String)
        ' The incoming query text is replaced below, so the rows always come from the selected
        ' client's id; a selected value whose text contains a dot skips the reload entirely.
        If Not txtclientes.SelectedValue.ToString.Contains(".") Then
            consulta = ""
            consulta += " Select iddirecciones"
            consulta += " ,tbl_clientes.Nombre as Nombre_Cliente,tbl_clientes.Nombre_Comercial as Nombre_Comercial"
            consulta += " ,Descripcion,Contacto,tbl_direcciones.Telefono,tbl_direcciones.Pais,tbl_direcciones.Estado"
            consulta += " ,tbl_direcciones.Municipio,Direccion,tbl_direcciones.CP"
            consulta += " FROM tbl_direcciones inner join tbl_clientes on idcliente =idclientes where idcliente=" + txtclientes.SelectedValue.ToString

            Dim oData As New AccesoBD
            Dim cad As String = ""
            Dim Sql As String = ""
            Sql = consulta
            cad = oData.Cadena()
            Dim da As New SqlDataAdapter(Sql, cad)
            Dim ds As New DataSet
            Try
                da.Fill(ds, "tabla1")
                da.Dispose()
                Me.Grid.DataSource = ds.Tables(0)
                ' The same table also goes to busca, which is where the search filter is applied.
                busca.DataSource = ds.Tables(0)
            Catch ex As Exception
                da.Dispose()
                MessageBox.Show(ex.Message())
            End Try
            Try
                Me.Grid.Columns("idDirecciones").Visible = False
                ' One row is subtracted because the last grid row is not counted as data, e.g. 6
                ' grid rows show "Total: 5"; errors such as a missing column are ignored.
                lblTot.Text = "Total: " & (Me.Grid.Rows.Count - 1).ToString
            Catch ex As Exception

            End Try
        End If
    End Sub
    ''' <summary>
    ''' Doubles single quotes so text can sit inside a quoted literal, e.g. O'HARA becomes O''HARA.
    ''' </summary>
    Private Function lfSql(ByVal valor As String) As String
        Return valor.Replace("'", "''")
    End Function
    Private Sub lfCargarItemDesdeGrid(ByVal pintRowIndex As Integer)
        ' CStr on a null cell value throws, and the catch then leaves the remaining boxes with
        ' their previous values.
        Try
            idselec = CStr(Grid.Rows(pintRowIndex).Cells("idDirecciones").Value)
            ' The client combo gets the trade name as text, matching the display column it was
            ' loaded with.
            txtclientes.Text = CStr(Grid.Rows(pintRowIndex).Cells("Nombre_Comercial").Value)
            txtdescripcion.Text = CStr(Grid.Rows(pintRowIndex).Cells("Descripcion").Value)
            txtnombre.Text = CStr(Grid.Rows(pintRowIndex).Cells("Contacto").Value)
            txttelefono.Text = CStr(Grid.Rows(pintRowIndex).Cells("Telefono").Value)
            txtpais.Text = CStr(Grid.Rows(pintRowIndex).Cells("Pais").Value)
            txtestado.Text = CStr(Grid.Rows(pintRowIndex).Cells("Estado").Value)
            txtmunicipio.Text = CStr(Grid.Rows(pintRowIndex).Cells("Municipio").Value)
            txtdireccion.Text = CStr(Grid.Rows(pintRowIndex).Cells("Direccion").Value)
            txtcp.Text = CStr(Grid.Rows(pintRowIndex).Cells("CP").Value)

        Catch ex As Exception

        End Try

    End Sub
    Private Sub Grid_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.RowEnter
        lfCargarItemDesdeGrid(e.RowIndex)
    End Sub

    ''' <summary>
    ''' True means edit mode: New, Modify and Delete are disabled and Save and Cancel appear.
    ''' </summary>
    Private Sub lfHabilitarControles(ByVal pbolEnabled As Boolean)

        tsbNuevo.Enabled = Not pbolEnabled
        tsbModificar.Enabled = Not pbolEnabled
        tsbEliminar.Enabled = Not pbolEnabled

        tsbGuardar.Visible = pbolEnabled
        tsbCancelar.Visible = pbolEnabled
        txtdescripcion.Enabled = pbolEnabled
        GroupBox1.Enabled = pbolEnabled
        txtcp.Enabled = pbolEnabled
        txtdescripcion.Enabled = pbolEnabled
        txtdireccion.Enabled = pbolEnabled
        txtestado.Enabled = pbolEnabled
        txtmunicipio.Enabled = pbolEnabled
        txtnombre.Enabled = pbolEnabled
        txtpais.Enabled = pbolEnabled
        txttelefono.Enabled = pbolEnabled
        ' On return to browse mode the permission check runs last, after the buttons were
        ' re-enabled, so anything it sets is not overwritten here.
        If Not pbolEnabled Then
            lfVerificarPermisos(pEnumCatPermisos.epcMarcas)
        End If
    End Sub

    Private Sub erpDirecciones_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Catalogs must load first because Consultar reads the client combo's selected value.
        cargar()
        Try
            ' If no client is selected, SelectedValue is Nothing and the error is ignored, leaving
            ' the grid empty.
            Consultar("select * from tbl_Direcciones inner join tbl_clientes on idclientes= idcliente where idcliente= " + txtclientes.SelectedValue.ToString)
        Catch ex As Exception

        End Try

        With Me.Grid
            .DefaultCellStyle.BackColor = System.Drawing.Color.White
            .AlternatingRowsDefaultCellStyle.BackColor = System.Drawing.Color.AliceBlue
        End With
    End Sub

    Sub cargar()
        lfHabilitarControles(False)
        ' The client combo holds idclientes as value and trade name as text; the other three lists
        ' offer values already used in addresses.
        Call lfCargarCatalogoIDConsulta(txtclientes, "idclientes", "dato", "select idclientes,Nombre_Comercial as dato from tbl_Clientes")
        Call lfCargarCatalogoIDConsulta(txtpais, "pais", "pais", "select distinct(pais) as pais from tbl_Direcciones")
        Call lfCargarCatalogoIDConsulta(txtestado, "estado", "estado", "select distinct(estado) as estado from tbl_Direcciones")
        Call lfCargarCatalogoIDConsulta(txtmunicipio, "municipio", "municipio", "select distinct(municipio) as municipio from tbl_Direcciones")
    End Sub
    Private Sub tsbGuardar_Click(sender As Object, e As EventArgs) Handles tsbGuardar.Click
        ' Nothing happens without a description, and the form stays in edit mode.
        If txtdescripcion.Text.Length > 0 Then
            Dim Sql As String = ""
            If ismod = True Then
                ' An unchanged description skips the duplicate check, even if the street address
                ' changed.
                If ant <> txtdescripcion.Text Then
                    ' Counts other rows, excluding the edited id, with the same description or the
                    ' same address; on a match it returns and edit mode stays on.
                    If Val(lfGetDato("SELECT count(iddirecciones) as conteo FROM tbl_Direcciones WHERE (Descripcion = '" + lfSql(txtdescripcion.Text.Trim.ToUpper) + "' or Direccion = '" + lfSql(txtdireccion.Text.Trim.ToUpper) + "') AND iddirecciones <> " + idselec, "conteo")) > 0 Then
                        MessageBox.Show("Este dato existe en la tabla", "TortebexTrack")
                        Return
                    End If
                End If

                Sql = ""
                ' All text is trimmed and upper-cased before saving, matching how the duplicate
                ' checks compare it.
                Sql += " UPDATE tbl_Direcciones SET Pais= '" + lfSql(txtpais.Text.Trim.ToUpper) + "',Estado= '" + lfSql(txtestado.Text.Trim.ToUpper) + "',Municipio= '" + lfSql(txtmunicipio.Text.Trim.ToUpper) + "',Direccion= '" + lfSql(txtdireccion.Text.Trim.ToUpper) + "',CP= '" + lfSql(txtcp.Text.Trim.ToUpper) + "',Telefono= '" + lfSql(txttelefono.Text.Trim.ToUpper) + "',idcliente= " + txtclientes.SelectedValue.ToString + ",Descripcion= '" + lfSql(txtdescripcion.Text.Trim.ToUpper) + "',Contacto= '" + lfSql(txtnombre.Text.Trim.ToUpper) + "' "
                Sql += " WHERE idDirecciones = " + idselec
            Else
                ' A new row is rejected if any row in the table has the same description or
                ' address.
                If Val(lfGetDato("SELECT count(iddirecciones) as conteo FROM tbl_Direcciones WHERE Descripcion = '" + lfSql(txtdescripcion.Text.Trim.ToUpper) + "' or Direccion = '" + lfSql(txtdireccion.Text.Trim.ToUpper) + "'", "conteo")) > 0 Then
                    MessageBox.Show("Este dato existe en la tabla", "TortebexTrack")
                    Return
                End If
                ' The insert repeats the same duplicate test in SQL, so a row added between the
                ' check and the insert is not duplicated.
                Sql += "IF (NOT EXISTS(SELECT * FROM tbl_Direcciones WHERE Descripcion = '" + lfSql(txtdescripcion.Text.Trim.ToUpper) + "' or Direccion='" + lfSql(txtdireccion.Text.Trim.ToUpper) + "')) "
                Sql += "  BEGIN"
                Sql += " insert into tbl_Direcciones(Pais,Estado,Municipio,Direccion,CP,Telefono,idcliente,Descripcion,Contacto) "
                ' The client id is inserted as a quoted string, unlike the UPDATE, which writes it
                ' unquoted.
                Sql += " VALUES('" + lfSql(txtpais.Text.Trim.ToUpper) + "','" + lfSql(txtestado.Text.Trim.ToUpper) + "','" + lfSql(txtmunicipio.Text.Trim.ToUpper) + "','" + lfSql(txtdireccion.Text.Trim.ToUpper) + "','" + lfSql(txtcp.Text.Trim.ToUpper) + "','" + lfSql(txttelefono.Text.Trim.ToUpper) + "','" + lfSql(txtclientes.SelectedValue.ToString) + "','" + lfSql(txtdescripcion.Text.Trim.ToUpper) + "','" + lfSql(txtnombre.Text.Trim.ToUpper) + "') "
                Sql += "END"
            End If
            ' Cleared before running the SQL, so a failed update leaves the next save as an
            ' insert.
            ismod = False

            Try
                Sql = CStr(pfExecQuery(Sql, Nothing))
                ' Any result text containing a 0 is reported as not saved; the same messages are
                ' shown for updates.
                If Sql.Contains("0") Then
                    MessageBox.Show("Datos no insertados")
                Else
                    MessageBox.Show("Datos insertados correctamente!")
                End If
            Catch ex As Exception
                MessageBox.Show("Error al insertar")
            End Try

            Try
                ' The argument is discarded by Consultar; this reloads the grid for the selected
                ' client.
                Consultar("select * from tbl_Direcciones inner join tbl_clientes on idclientes= idcliente where idcliente= " + txtclientes.SelectedValue.ToString)
            Catch ex As Exception

            End Try
            lfHabilitarControles(False)
        End If
    End Sub

    Private Sub tsbEliminar_Click(sender As Object, e As EventArgs) Handles tsbEliminar.Click
        If MessageBox.Show("Está seguro de eliminar?, la información relacionada al dato se eliminará", "TortebexTrack", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            Dim Sql As String = ""
            ' Deletes the row last entered in the grid; idselec is not checked for being empty.
            Sql = "DELETE FROM tbl_Direcciones where idDirecciones = " + idselec
            Try
                Sql = CStr(pfExecQuery(Sql, Nothing))
                If Sql.Contains("0") Then
                    MessageBox.Show("Operación no realizada")
                Else
                    MessageBox.Show("Dato eliminado correctamente!")
                End If
            Catch ex As Exception
                MessageBox.Show("Error al eliminar")
            End Try

            Try
                ' Consultar ignores this text and reloads the selected client's addresses.
                Consultar("select * from tbl_Direcciones inner join tbl_Direcciones on idDirecciones= idgiro")
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        End If
    End Sub

    Private Sub tsbModificar_Click(sender As Object, e As EventArgs) Handles tsbModificar.Click
        ' Remembers the description so tsbGuardar_Click can tell whether it was changed.
        ant = txtdescripcion.Text
        ismod = True
        lfHabilitarControles(True)
    End Sub

    Private Sub tsbNuevo_Click(sender As Object, e As EventArgs) Handles tsbNuevo.Click
        ' Only the text boxes are cleared; the client combo keeps its choice, so the new address
        ' belongs to the current client.
        lfHabilitarControles(True)
        txtcp.Text = ""
        txtdescripcion.Text = ""
        txtdireccion.Text = ""
        txtestado.Text = ""
        txtmunicipio.Text = ""
        txtnombre.Text = ""
        txtpais.Text = ""
        txttelefono.Text = ""
    End Sub

    Private Sub txtclientes_SelectedValueChanged(sender As Object, e As EventArgs) Handles txtclientes.SelectedValueChanged
        Try
            ' Reloads the grid whenever the chosen client changes, including while the combo is
            ' being filled.
            Consultar("select * from tbl_Direcciones inner join tbl_Direcciones on idDirecciones= idgiro where idcliente= " + txtclientes.SelectedValue.ToString)
        Catch ex As Exception

        End Try

    End Sub

    Private Sub Label1_Click(sender As Object, e As EventArgs) Handles Label1.Click

    End Sub

    Private Sub cmdBusquedaNext_Click(sender As Object, e As EventArgs) Handles cmdBusquedaNext.Click
        Dim texto As String = lfSql(txtbus.Text)
        ' Matches the contact or either client name containing the typed text; doubled quotes keep
        ' an apostrophe from breaking the filter expression.
        busca.Filter = "Contacto like '%" + texto + "%' or Nombre_Comercial like '%" + texto + "%' or Nombre_Cliente like '%" + texto + "%'"
        Grid.Refresh()
    End Sub

    Private Sub tsbSalir_Click(sender As Object, e As EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub

    Private Sub tsbCancelar_Click(sender As Object, e As EventArgs) Handles tsbCancelar.Click
        ' The edit boxes keep any typed text until another grid row is entered.
        ismod = False
        lfHabilitarControles(False)
    End Sub

End Class
