''' <summary>
''' Maintains the goods catalogue on one form: it lists goods rows in Grid, mirrors the selected row
''' into detail controls, and lets the user create, edit or delete a row. cargar runs the list query
''' through Consultar and fills the lookup lists. Each RowEnter copies the row into the detail
''' controls and stores its key in idselec. Nuevo or Modificar sets ismod and unlocks the controls,
''' and tsbGuardar_Click checks the input and builds an INSERT or UPDATE from it. After a save or
''' delete, cargar reloads the grid and returns the form to browse mode.
''' </summary>
Public Class erpMercancias



    ''' <summary>
    ''' Runs any SELECT text against the connection string from AccesoBD and binds the first result
    ''' table to Grid. On a query error the message is shown and the grid keeps its previous source.
    ''' </summary>
    Sub Consultar(consulta As String)

        Dim MI_BD_1 As New AccesoBD
        Dim NOMBRE_TABLA As String = ""
        Dim SQL As String = ""
        SQL = consulta
        Dim cadena As String = ""
        cadena = MI_BD_1.Cadena

        ' The adapter opens and closes its own connection during Fill, so no connection object is
        ' managed here.
        Dim dataAdapter As New SqlClient.SqlDataAdapter(SQL, cadena)
        Dim ds As New DataSet()
        Try
            dataAdapter.Fill(ds, "tabla1")
            dataAdapter.Dispose()
            Grid.DataSource = ds.Tables(0)

        Catch ex As Exception
            dataAdapter.Dispose()
            MessageBox.Show(ex.Message)
        End Try
        ' Hiding the key column and counting rows are in a separate Try, so a result without
        ' idmercancias only skips these two steps. The total subtracts one row: 11 grid rows give
        ' "Total: 10".
        Try
            Grid.Columns("idmercancias").Visible = False
            lblTot.Text = "Total: " & (Grid.Rows.Count - 1).ToString
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Carga los datos del item seleccionado en los controles del detalle.
    ''' </summary>
    Private Sub lfCargarItemDesdeGrid(ByVal pintRowIndex As Int32)
        ' Any error, such as a missing column or a negative index, is swallowed and leaves the
        ' controls partly filled. Moneda is not selected by the query in cargar, so txtmoneda
        ' keeps whatever text it already had.
        Try

            ' Productos
            idselec = Grid.Rows(pintRowIndex).Cells("idmercancias").Value
            txtNombre.Text = Convert.ToString(Grid.Rows(pintRowIndex).Cells("Nombre").Value)
            txtdescripcion.Text = Convert.ToString(Grid.Rows(pintRowIndex).Cells("Descripcion").Value)
            txtmarca.Text = Convert.ToString(Grid.Rows(pintRowIndex).Cells("Marca").Value)
            txtmodelo.Text = Convert.ToString(Grid.Rows(pintRowIndex).Cells("Modelo").Value)
            txtserie.Text = Convert.ToString(Grid.Rows(pintRowIndex).Cells("Serie").Value)
            txtcantidad.Text = Convert.ToString(Grid.Rows(pintRowIndex).Cells("Cantidad").Value)
            txtalmacen.Text = Convert.ToString(Grid.Rows(pintRowIndex).Cells("Almacen").Value)
            txtposicion.Text = Convert.ToString(Grid.Rows(pintRowIndex).Cells("Posicion").Value)
            txtubicacion.Text = Convert.ToString(Grid.Rows(pintRowIndex).Cells("Ubicacion").Value)
            txttipo.Text = Convert.ToString(Grid.Rows(pintRowIndex).Cells("Tipo").Value)
            txtminstock.Text = Convert.ToString(Grid.Rows(pintRowIndex).Cells("min_stock").Value)
            txtpreciocompra.Text = Convert.ToString(Grid.Rows(pintRowIndex).Cells("Precio_Compra").Value)
            txtprecioventa.Text = Convert.ToString(Grid.Rows(pintRowIndex).Cells("Precio_Venta").Value)
            ' A checked ismp value disables the button that opens the components form for this
            ' row.
            ismp.Checked = Grid.Rows(pintRowIndex).Cells("ismp").Value
            If ismp.Checked = True Then
                ToolStripButton1.Enabled = False
            Else
                ToolStripButton1.Enabled = True
            End If

        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Key of the last row entered in the grid, kept as text. It stays empty until a row has been
    ''' entered.
    ''' </summary>
    Private idselec As String = ""


    ''' <summary>
    ''' Handles the RowEnter event of the Grid control.
    ''' </summary>
    ''' <param name="sender">The source of the event.</param>
    ''' <param name="e">The <see cref="DataGridViewCellEventArgs"/> instance containing the event data.</param>
    Private Sub dgrdLista_RowEnter(
    ByVal sender As Object,
    ByVal e As DataGridViewCellEventArgs
    ) Handles Grid.RowEnter

        ' Fires on every row change, including the first row bound by a reload, so the detail
        ' controls always follow the current row.
        lfCargarItemDesdeGrid(e.RowIndex)
    End Sub

    ''' <summary>
    ''' Controla los Enabled y visible de los controles del detalle, toolbar, toolstrip, etc. Según el estado de la interfaz.
    ''' </summary>
    ''' <param name="pbolEnabled">if set to <c>true</c> [pbol enabled].</param>
    Private Sub lfHabilitarControles(ByVal pbolEnabled As Boolean)

        ' True means edit mode: the navigation buttons lock, and Guardar and Cancelar appear with
        ' the detail controls unlocked. False reverses this.
        tsbNuevo.Enabled = Not pbolEnabled
        tsbModificar.Enabled = Not pbolEnabled
        tsbEliminar.Enabled = Not pbolEnabled
        tsbGuardar.Visible = pbolEnabled
        tsbCancelar.Visible = pbolEnabled

        ' Detalle de productos.
        txtNombre.Enabled = pbolEnabled
        GroupBox1.Enabled = pbolEnabled
        txtalmacen.Enabled = pbolEnabled
        txtbus.Enabled = pbolEnabled
        txtdescripcion.Enabled = pbolEnabled
        txtmarca.Enabled = pbolEnabled
        txtmodelo.Enabled = pbolEnabled
        txtminstock.Enabled = pbolEnabled
        txtmoneda.Enabled = pbolEnabled
        txtNombre.Enabled = pbolEnabled
        txtposicion.Enabled = pbolEnabled
        txtpreciocompra.Enabled = pbolEnabled
        txtprecioventa.Enabled = pbolEnabled
        txtserie.Enabled = pbolEnabled
        txttipo.Enabled = pbolEnabled
        txtubicacion.Enabled = pbolEnabled

        ' verificaciones de permisos
        If pbolEnabled = False Then
            ' Permissions are checked only when returning to browse mode, so they can override the
            ' buttons just re-enabled above.
            lfVerificarPermisos(pEnumCatPermisos.epcMarcas)
        End If

    End Sub

    Private Sub erpMercancias_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The grid is loaded before the row colours are set. The colours do not depend on the
        ' data.
        cargar()
        With Grid
            .DefaultCellStyle.BackColor = Color.White
            .AlternatingRowsDefaultCellStyle.BackColor = Color.AliceBlue
        End With
    End Sub
    Public Sub cargar()
        ' Every reload first returns the form to browse mode, so any edit in progress is
        ' abandoned.
        lfHabilitarControles(False)
        Try
            Dim consulta As String = ""
            ' The inner join drops goods whose idtipomcia has no matching row in tbl_tiposmcia, so
            ' such rows never appear in the grid.
            consulta = " select  idmercancias,Nombre,Descripcion,Marca,Modelo,Serie,Cantidad,Almacen,Posicion,Ubicacion,Tipo,estado,min_stock,Precio_Compra,Precio_Venta,ismp "
            consulta = consulta & " from tbl_mercancias"
            consulta = consulta & " inner join tbl_tiposmcia on tbl_tiposmcia.idtiposmcia = tbl_mercancias.idtipomcia"
            Consultar(consulta)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        ' Description, brand and model lists offer the distinct values already stored. The type
        ' list uses idtiposmcia as its value, which tsbGuardar_Click reads through SelectedValue.
        lfCargarCatalogoIDConsulta(txtdescripcion, "dato", "dato", "select distinct(Descripcion) as dato from tbl_mercancias")
        lfCargarCatalogoIDConsulta(txtmarca, "dato", "dato", "select distinct(Marca) as dato from tbl_mercancias")
        lfCargarCatalogoIDConsulta(txtmodelo, "dato", "dato", "select distinct(Modelo) as dato from tbl_mercancias")
        lfCargarCatalogoIDConsulta(txttipo, "idtiposmcia", "dato", "select idtiposmcia,Tipo as dato from tbl_tiposmcia")


    End Sub
    ''' <summary>
    ''' True after Modificar and false after Nuevo. It decides between UPDATE and INSERT and is
    ''' reset before the statement runs.
    ''' </summary>
    Private ismod As Boolean = False

    ''' <summary>
    ''' Duplica las comillas simples de un texto para usarlo dentro de una cadena SQL.
    ''' </summary>
    Private Function lfSqlTexto(ByVal pstrValor As String) As String
        ' Doubling quotes keeps a value such as O'Neil inside its SQL literal as 'O''Neil'.
        Return Replace(pstrValor, "'", "''")
    End Function

    Private Sub tsbGuardar_Click(sender As Object, e As EventArgs) Handles tsbGuardar.Click

        ' Decimal commas become points before parsing and before the prices are written unquoted
        ' into SQL, so "12,50" becomes "12.50".
        txtpreciocompra.Text = txtpreciocompra.Text.Replace(",", ".")
        txtprecioventa.Text = txtprecioventa.Text.Replace(",", ".")

        ' Val returns 0 for non-numeric text, so both "abc" and an empty box are rejected here.
        If Val(txtcantidad.Text) <= 0 Then
            MessageBox.Show("Ingrese la cantidad")
            Exit Sub
        End If
        If txtmoneda.Text.Length <= 0 Then
            MessageBox.Show("Ingrese el tipo de moneda")
            Exit Sub
        End If
        ' If name, purchase price or sale price is empty, the handler ends without any message.
        If txtNombre.Text.Length > 0 And txtpreciocompra.Text.Length > 0 And txtprecioventa.Text.Length > 0 Then
            If txttipo.SelectedValue Is Nothing Then
                MessageBox.Show("Seleccione el tipo de mercancia")
                Exit Sub
            End If
            ' The type's islote value is read as text. Any result containing "rue", such as
            ' "True", allows any quantity. Otherwise the quantity must be exactly 1.
            If Not getdato2("select islote as dato from tbl_tiposmcia where idtiposmcia=" & txttipo.SelectedValue.ToString, "dato").Contains("rue") Then
                If Val(txtcantidad.Text) <> 1 Then
                    MessageBox.Show("No puede ingresar cantidad mayor a 1 en este tipo de mercancia")
                    Exit Sub
                End If
            End If
            Dim compra As String = txtpreciocompra.Text
            Dim venta As String = txtprecioventa.Text
            Dim decimalcomp As Double
            Dim decimalventa As Double

            ' TryParse leaves 0 when parsing fails. The IsNumeric checks below catch that case,
            ' but only after this price comparison.
            Double.TryParse(compra, decimalcomp)
            Double.TryParse(venta, decimalventa)


            ' Purchase 10 and sale 8 are rejected, while equal prices pass.
            If decimalcomp > decimalventa Then
                MessageBox.Show("No se puede asignar menor precio de venta que de compra")
                Exit Sub
            End If
            If Not IsNumeric(compra) Then
                MessageBox.Show("Error en el formato de precio de compra")
                Exit Sub
            End If
            If Not IsNumeric(venta) Then
                MessageBox.Show("Error en el formato de precio de venta")
                Exit Sub
            End If
            Dim Sql As String = ""
            If ismod Then
                ' Checks for a duplicate name among other rows, excluding the row being edited, so
                ' saving an unchanged name is allowed.
                Dim nconsul As String = "SELECT count(Nombre) as conteo FROM tbl_mercancias WHERE Nombre = '" & lfSqlTexto(txtNombre.Text.Trim.ToUpper) & "' AND idmercancias <> " & idselec
                If Val(lfGetDato(nconsul, "conteo")) > 0 Then
                    MessageBox.Show("Este dato existe en la tabla", "TortebexTrack")
                    Exit Sub
                End If
                Sql = ""
                Sql = Sql & " UPDATE tbl_mercancias SET Nombre='" & lfSqlTexto(txtNombre.Text.ToUpper()) & "',Descripcion='" & lfSqlTexto(txtdescripcion.Text.ToUpper) & "',Marca='" & lfSqlTexto(txtmarca.Text.ToUpper) & "',Modelo='" & lfSqlTexto(txtmodelo.Text.ToUpper) & "',Serie='" & lfSqlTexto(txtserie.Text.ToUpper) & "',Cantidad=" & Val(txtcantidad.Text.ToUpper) & ",Almacen='" & lfSqlTexto(txtalmacen.Text.ToUpper) & "',Posicion='" & lfSqlTexto(txtposicion.Text.ToUpper) & "',Ubicacion='" & lfSqlTexto(txtubicacion.Text.ToUpper) & "',idtipomcia=" & Val(txttipo.SelectedValue.ToString) & ",min_stock=" & Val(txtminstock.Text.ToUpper) & ",Precio_Compra=" & txtpreciocompra.Text.ToUpper & ",Precio_Venta=" & txtprecioventa.Text & " ,Moneda='" & lfSqlTexto(txtmoneda.Text) & "' "
                Sql = Sql & " WHERE idmercancias = " & idselec
            Else
                ' The insert runs only when no row has the same brand and model or the same name.
                ' When a match exists, the batch does nothing.
                Sql = Sql & "IF (NOT EXISTS(SELECT * FROM tbl_mercancias WHERE (marca = '" & lfSqlTexto(txtmarca.Text.Trim.ToUpper()) & "' and modelo='" & lfSqlTexto(txtmodelo.Text) & "') or Nombre='" & lfSqlTexto(txtNombre.Text) & "')) "
                Sql = Sql & "  BEGIN"
                Sql = Sql & " insert into tbl_mercancias(Nombre,Descripcion,Marca,Modelo,Serie,Cantidad,Almacen,Posicion,Ubicacion,idtipomcia,estado,min_stock,Precio_Compra,Precio_Venta,Moneda) "
                ' New goods always start with estado 0. Prices go in as the already normalised
                ' text.
                Sql = Sql & " VALUES('" & lfSqlTexto(txtNombre.Text.ToUpper()) & "','" & lfSqlTexto(txtdescripcion.Text) & "','" & lfSqlTexto(txtmarca.Text) & "','" & lfSqlTexto(txtmodelo.Text) & "','" & lfSqlTexto(txtserie.Text) & "'," & Val(txtcantidad.Text) & ",'" & lfSqlTexto(txtalmacen.Text) & "','" & lfSqlTexto(txtposicion.Text) & "','" & lfSqlTexto(txtubicacion.Text) & "'," & Val(txttipo.SelectedValue.ToString) & ",0," & Val(txtminstock.Text) & "," & txtpreciocompra.Text & "," & txtprecioventa.Text & ",'" & lfSqlTexto(txtmoneda.Text) & "')"
                Sql = Sql & "END"
            End If
            ' Reset before execution, so the next save defaults to insert even if this one fails.
            ismod = False
            Try
                Sql = pfExecQuery(Sql, Nothing)

                ' Any result from pfExecQuery that contains the character 0 is reported as
                ' failure. An exception gives its own message.
                If Sql.Contains("0") Then
                    MessageBox.Show("Datos no insertados")
                Else
                    MessageBox.Show("Datos insertados correctamente!")
                End If
            Catch ex As Exception
                MessageBox.Show("Error al insertar")
            End Try
            ' Reloading also re-enters a grid row, which refreshes idselec and the detail
            ' controls.
            cargar()
            lfHabilitarControles(False)
        End If
    End Sub

    Private Sub tsbEliminar_Click(sender As Object, e As EventArgs) Handles tsbEliminar.Click
        If MessageBox.Show("Está seguro de eliminar?", "TortebexTrack", MessageBoxButtons.YesNo) = DialogResult.Yes Then
            Dim sqlcmd As String = ""
            ' Deletes by the last entered row's key. With no row entered, idselec is empty and the
            ' statement is incomplete.
            sqlcmd = "DELETE FROM tbl_mercancias where idmercancias = " & idselec
            Try
                sqlcmd = pfExecQuery(sqlcmd, Nothing)

                If sqlcmd.Contains("0") Then
                    MessageBox.Show("Operación no realizada")
                Else
                    MessageBox.Show("Dato eliminado correctamente!")
                End If
            Catch ex As Exception
                MessageBox.Show("Error al eliminar")
            End Try
            cargar()
        End If
    End Sub

    Private Sub tsbModificar_Click(sender As Object, e As EventArgs) Handles tsbModificar.Click
        ' Editing keeps the current detail values and idselec, which the UPDATE targets.
        ismod = True
        lfHabilitarControles(True)
    End Sub

    Private Sub tsbNuevo_Click(sender As Object, e As EventArgs) Handles tsbNuevo.Click
        ' Quantity and warehouse are not cleared, so they keep the values of the last selected
        ' row.
        ismod = False
        lfHabilitarControles(True)
        txtbus.Text = ""
        txtdescripcion.Text = ""
        txtmarca.Text = ""
        txtmodelo.Text = ""
        txtminstock.Text = ""
        txtmoneda.Text = ""
        txtNombre.Text = ""
        txtposicion.Text = ""
        txtpreciocompra.Text = ""
        txtprecioventa.Text = ""
        txtserie.Text = ""
        txttipo.Text = ""
        txtubicacion.Text = ""

    End Sub

    Private Sub tsbCancelar_Click(sender As Object, e As EventArgs) Handles tsbCancelar.Click
        ' Only the controls are locked again. Edited text stays on screen until another row is
        ' entered or the grid reloads.
        lfHabilitarControles(False)
    End Sub

    Private Sub tsbSalir_Click(sender As Object, e As EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Opens the components form as a child of the main MDI form, passing the selected key through
    ''' idmcia.
    ''' </summary>
    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        Me.Cursor = Cursors.WaitCursor
        With erpComponentes
            .MdiParent = frmPrincipalEx
            .idmcia = idselec
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With

        Me.Cursor = Cursors.Default

    End Sub
End Class
