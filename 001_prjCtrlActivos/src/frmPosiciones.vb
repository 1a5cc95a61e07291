''' <summary>
''' A Windows form for maintaining tblPosiciones rows, each tied to a row in tblPasillos through
''' idpasillo. Consultar binds query results to Grid. Entering a row copies its name and id into
''' txtNombre and idselec, which the edit, save and delete handlers then use. Nuevo and Modificar
''' set ismod and switch the form into edit mode. Guardar either updates the selected id or inserts
''' a new row, then reloads the grid and leaves edit mode.
''' </summary>
Public Class frmPosiciones
  Dim ismod As Boolean = False
  Dim idselec As String = ""
  Private Sub tsbNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbNuevo.Click
    ismod = False
    lfHabilitarControles(True)
    txtNombre.Text = ""
  End Sub
  ''' <summary>
  ''' Toggles between browse mode and edit mode. Passing True locks the toolbar and Grid and unlocks
  ''' txtNombre. Passing False does the reverse.
  ''' </summary>
  Private Sub lfHabilitarControles(ByVal pbolEnabled As Boolean)

    ''Botones menu
    tsbNuevo.Enabled = Not (pbolEnabled)
    tsbModificar.Enabled = Not (pbolEnabled)
    tsbEliminar.Enabled = Not (pbolEnabled)
    tsbGuardar.Visible = pbolEnabled
    tsbCancelar.Visible = pbolEnabled

    txtNombre.Enabled = pbolEnabled
    txtNombre.ReadOnly = Not pbolEnabled
    Grid.Enabled = Not pbolEnabled

    ' The permission check runs only when returning to browse mode, after the toolbar buttons have
    ' been re-enabled, so the check gets the final say over them.
    If (pbolEnabled = False) Then
      mdlFunciones.lfVerificarPermisos(mdlFunciones.pEnumCatPermisos.ecpAreas)
    End If

  End Sub

  Private Sub tsbCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbCancelar.Click
    lfHabilitarControles(False)
  End Sub

  Private Sub tsbModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbModificar.Click
    ismod = True
    lfHabilitarControles(True)
  End Sub
  ''' <summary>
  ''' Any failure reading the row is swallowed, which leaves the previous selection in place.
  ''' </summary>
  Private Sub lfCargarItemDesdeGrid(ByVal pintRowIndex As Integer)

    Try
      txtNombre.Text = Grid.Rows(pintRowIndex).Cells("nombre").Value
      ' The Tag keeps the name as it was loaded from the grid.
      txtNombre.Tag = txtNombre.Text
      idselec = Grid.Rows(pintRowIndex).Cells("idposiciones").Value
    Catch ex As Exception

    End Try

  End Sub

  Private Sub Grid_RowEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.RowEnter

    lfCargarItemDesdeGrid(e.RowIndex)

  End Sub
  ''' <summary>
  ''' Reads the connection string from AccesoBD.Cadena and fills a DataSet with the query. The first
  ''' table is then bound to Grid. A failed query is shown to the user, and the grid keeps its old
  ''' source.
  ''' </summary>
  Public Sub Consultar(ByVal consulta As String)


    Dim accesobd As New AccesoBD()
    Dim coneccion As String = ""


    coneccion = accesobd.Cadena
    Dim dataAdaptador As New SqlClient.SqlDataAdapter(consulta, coneccion)
    Dim dataTabla As New DataSet()
    Try

      dataAdaptador.Fill(dataTabla, "tabla1")
      dataAdaptador.Dispose()
      Grid.DataSource = dataTabla.Tables(0)

    Catch ex As Exception
      dataAdaptador.Dispose()
      MessageBox.Show(ex.Message)
    End Try

    ' This block is separate so it still runs after a failed load. The label shows the row count
    ' minus one, so 11 grid rows read "Total: 10".
    Try
      Grid.Columns("idposiciones").Visible = False
      lblTot.Text = "Total: " & Val(Grid.Rows.Count - 1).ToString
    Catch ex As Exception

    End Try

  End Sub

  Private Sub frmPosiciones_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    Try
      Consultar("Select idposiciones, nombre as nombre,nombre_pasillo from tblPosiciones inner join tblPasillos on idpasillos= idpasillo")
    Catch ex As Exception
      MessageBox.Show(ex.Message.ToString)
    End Try
    txtNombre.Enabled = False
    Try
      lfHabilitarControles(False)
    Catch ex As Exception

    End Try

    Try
      ' Fills the txtmarca list with aisles, using idpasillos as the value and nombre_pasillo as
      ' the text.
      lfCargarCatalogoID(txtmarca, "idpasillos", "nombre_pasillo", "tblPasillos")
    Catch ex As Exception

    End Try

  End Sub

  Private Sub tsbGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbGuardar.Click

    Dim query As String = ""

    If txtNombre.Text.Length > 0 Then

      If txtmarca.SelectedValue Is Nothing Then
        MessageBox.Show("Seleccione un pasillo", "TortebexTrack")
        Return
      End If

      ' The duplicate check compares the trimmed, upper-cased name against every other row,
      ' leaving out the one being edited, so an unchanged name can still be saved.
      If ismod = True Then
        If Val(lfGetDato("SELECT count(nombre) as conteo FROM tblPosiciones WHERE nombre = '" & txtNombre.Text.Trim.ToUpper.Replace("'", "''") & "' AND idposiciones <> '" & Convert.ToString(idselec).Replace("'", "''") & "'", "conteo")) > 0 Then
          MessageBox.Show("Este dato existe en la tabla", "TortebexTrack")
          Return
        End If
        query = ""
        query = query & " UPDATE tblPosiciones SET nombre = '" & txtNombre.Text.Trim.ToUpper.Replace("'", "''") & "', idpasillo=  " & txtmarca.SelectedValue.ToString
        query = query & " WHERE idposiciones = " & idselec
      Else
        ' The insert is guarded by IF NOT EXISTS, so a name that is already taken inserts nothing
        ' and raises no error.
        query = query & "IF (NOT EXISTS(SELECT * FROM tblPosiciones WHERE nombre = '" & txtNombre.Text.Trim.ToUpper.Replace("'", "''") & "')) "
        query = query & "  " & "BEGIN"
        query = query & " INSERT INTO tblPosiciones(nombre,idpasillo) "
        query = query & " VALUES('" & txtNombre.Text.Trim.ToString.ToUpper.Replace("'", "''") & "'," & txtmarca.SelectedValue.ToString & ") "
        query = query & "END"

      End If
      ' The mode resets before the query runs, so a failed save still leaves the form in insert
      ' mode.
      ismod = False
      Try
        query = pfExecQuery(query, Nothing)
        ' The string returned by pfExecQuery replaces the query. Any result that contains the
        ' character 0 is reported as not inserted.
        If query.Contains("0") Then
          MessageBox.Show("Datos no insertados")
        Else
          MessageBox.Show("Datos insertados correctamente!")
        End If
      Catch ex As Exception
        MessageBox.Show("Error al insertar")
      End Try
      Try
        Consultar("Select idposiciones, nombre as nombre,nombre_pasillo from tblPosiciones inner join tblPasillos on idpasillos= idpasillo")
      Catch ex As Exception
        MessageBox.Show(ex.Message.ToString)
      End Try
      lfHabilitarControles(False)
    End If

  End Sub


  Private Sub Grid_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.CellContentClick

  End Sub

  Private Sub tsbSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSalir.Click
    Me.Close()
  End Sub

  Private Sub tsbEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbEliminar.Click
    ' The id comes from the last row entered in the grid.
    If idselec Is Nothing Then Exit Sub

    Dim query As String = ""

    If MessageBox.Show("Está seguro de eliminar?, la información relacionada al dato se eliminará", "TortebexTrack", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
      query = ""

      ' Deletion is refused while any tblRefacciones row has an idalmacen equal to the selected
      ' position id.
      If Val(lfGetDato("Select count(idalmacen) as conteo from tblRefacciones where idalmacen = '" & idselec.Replace("'", "''") & "'", "conteo")) > 0 Then
        MessageBox.Show("Esta Dato lo contiene algún elemento de la tabla de refacciones", "TortebexTrack")
        Exit Sub
      End If

      query = "DELETE FROM tblPosiciones where idposiciones = '" & idselec.Replace("'", "''") & "'"

      Try
        query = pfExecQuery(query, Nothing)
        ' The same rule applies as for saving: a result containing 0 is reported as not done.
        If query.Contains("0") Then
          MessageBox.Show("Operación no realizada")
        Else
          MessageBox.Show("Dato eliminado correctamente!")

        End If
      Catch ex As Exception
        MessageBox.Show("Error al eliminar")
      End Try

      Try
        Consultar("Select idposiciones, nombre as nombre,nombre_pasillo from tblPosiciones inner join tblPasillos on idpasillos= idpasillo")
      Catch ex As Exception
        MessageBox.Show(ex.Message.ToString)
      End Try
    End If
  End Sub

  Private Sub txtbus_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtbus.KeyPress
    If e.KeyChar = ChrW(Keys.Enter) Then
      Try
        ' The search matches any position whose name contains the trimmed, upper-cased text.
        ' Single quotes are doubled.
        Consultar("Select idposiciones, nombre as nombre,nombre_pasillo from tblPosiciones inner join tblPasillos on idpasillos= idpasillo where nombre like '%" & txtbus.Text.Trim.ToUpper.Replace("'", "''") & "%'")

      Catch ex As Exception
        MessageBox.Show(ex.Message.ToString)
      End Try
    End If
  End Sub
  'BUSQUEDA
  Private Sub cmdBusquedaNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBusquedaNext.Click
    Try
      Consultar("Select idposiciones, nombre as nombre,nombre_pasillo from tblPosiciones inner join tblPasillos on idpasillos= idpasillo where nombre like '%" & txtbus.Text.Trim.ToUpper.Replace("'", "''") & "%'")
    Catch ex As Exception
      MessageBox.Show(ex.Message.ToString)
    End Try
  End Sub

  ''' <summary>
  ''' Lists the positions that no tblRefacciones row references through idalmacen. This query does
  ''' not return nombre_pasillo.
  ''' </summary>
  Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click

    Try
      Dim consulta As String = ""

      consulta = consulta & " Select idposiciones , nombre  "
      consulta = consulta & " From [tblPosiciones]  T1"
      consulta = consulta & " Left Outer Join"
      consulta = consulta & " tblRefacciones T2"
      consulta = consulta & " ON   T1.idposiciones  = T2.idalmacen "
      consulta = consulta & " where T2.idalmacen Is null"

      Consultar(consulta)
    Catch ex As Exception
      MessageBox.Show(ex.Message.ToString)
    End Try
  End Sub

  ''' <summary>
  ''' Reloads the full joined list, undoing any search or filter.
  ''' </summary>
  Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
    Try
      Consultar("Select idposiciones, nombre as nombre,nombre_pasillo from tblPosiciones inner join tblPasillos on idpasillos= idpasillo")
    Catch ex As Exception
      MessageBox.Show(ex.Message.ToString)
    End Try
  End Sub
End Class
