Imports System.Data.SqlClient
Public Class frmConceptos
    ''' <summary>
    ''' True only from a Modificar click until the next save or cancel; tsbGuardar_Click reads it to
    ''' choose the UPDATE path over the conditional INSERT.
    ''' </summary>
    Dim ismod As Boolean = False
    ''' <summary>
    ''' Holds the id of whichever grid row last received focus, as copied by lfCargarItemDesdeGrid;
    ''' the UPDATE and DELETE statements splice it into their WHERE clauses.
    ''' </summary>
    Private idselec As String = ""
    Private Sub tsbNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbNuevo.Click
        ' Nuevo leaves ismod as it is, and both save and cancel reset it to False, so saving after
        ' Nuevo takes the insert path.
        lfHabilitarControles(True)
        txtNombre.Text = ""


    End Sub
    ''' <summary>
    ''' Switches the form between browse mode (False) and edit mode (True) by flipping the toolbar
    ''' actions, the grid and the text box together, so the current row cannot change while a name
    ''' is being edited.
    ''' </summary>
    Private Sub lfHabilitarControles(ByVal pbolEnabled As Boolean)
        tsbNuevo.Enabled = Not pbolEnabled
        tsbModificar.Enabled = Not pbolEnabled
        tsbEliminar.Enabled = Not pbolEnabled


        tsbGuardar.Visible = pbolEnabled
        tsbCancelar.Visible = pbolEnabled
        txtNombre.Enabled = pbolEnabled
        txtNombre.ReadOnly = Not pbolEnabled
        Grid.Enabled = Not pbolEnabled

        ' The permission call runs after the buttons are re-enabled, so any state it applies to
        ' them is not overwritten by the lines above.
        If Not pbolEnabled = True Then mdlFunciones.lfVerificarPermisos(mdlFunciones.pEnumCatPermisos.ecpAreas)

    End Sub
    Private Sub tsbCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbCancelar.Click
        ismod = False
        lfHabilitarControles(False)
    End Sub
    Private Sub tsbModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbModificar.Click
        ismod = True
        lfHabilitarControles(True)

    End Sub
    ''' <summary>
    ''' Copies the row's name into txtNombre and its id into idselec. If reading a cell throws, the
    ''' exception is swallowed and the fields keep whatever had been assigned before the failure.
    ''' </summary>
    Private Sub lfCargarItemDesdeGrid(ByVal pintRowIndex As Integer)
        Try

            txtNombre.Text = Grid.Rows(pintRowIndex).Cells("nombre_concepto_salida").Value

            txtNombre.Tag = txtNombre.Text
            idselec = Grid.Rows(pintRowIndex).Cells("idConceptos_salidas").Value

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' RowEnter fires both when the user moves through the grid and when Consultar rebinds it, so
    ''' idselec tracks the current row without a separate selection step.
    ''' </summary>
    Private Sub Grid_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.RowEnter
        lfCargarItemDesdeGrid(e.RowIndex)
    End Sub

    ''' <summary>
    ''' Runs the given SELECT through a new SqlDataAdapter that uses the AccesoBD connection string,
    ''' fills a fresh DataSet and binds its first table to the grid in place of the previous data.
    ''' If the query fails, the message is shown and the old binding stays.
    ''' </summary>
    Public Sub Consultar(ByVal consulta As String)
        Dim conex As New AccesoBD
        Dim miCadena As String = ""
        Dim strselect As String = ""
        strselect = consulta
        miCadena = conex.Cadena

        Dim AdaptadorSql As SqlDataAdapter
        AdaptadorSql = New SqlDataAdapter(strselect, miCadena)
        Dim DS As New DataSet
        Try
            AdaptadorSql.Fill(DS, "tabla1")
            AdaptadorSql.Dispose()
            Me.Grid.DataSource = DS.Tables(0)
        Catch ex As Exception
            AdaptadorSql.Dispose()
            MessageBox.Show(ex.Message)
        End Try

        ' This block is separate, so a missing id column or count error is silently ignored and
        ' does not undo the binding above.
        Try
            Grid.Columns("idConceptos_salidas").Visible = False
            ' Rows.Count includes the blank new-row placeholder when the grid allows adding rows,
            ' hence the minus one: 5 data rows show "Total: 5".
            lblTot.Text = "Total: " + Val(Grid.Rows.Count - 1).ToString()
        Catch ex As Exception

        End Try

    End Sub
    Private Sub frmConceptos_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Loads the full list at startup. Save and delete reuse this same SELECT to refresh
            ' the grid afterward.
            Consultar("Select idConceptos_salidas, nombre_concepto_salida as nombre_concepto_salida from tblConceptos_salidas")
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        End Try

        txtNombre.Enabled = False
        Try
            lfHabilitarControles(False)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' A blank or whitespace-only name is ignored without any message. Names are stored trimmed and
    ''' upper-cased, and single quotes are doubled so that A'B becomes 'A''B' inside the SQL
    ''' literal.
    ''' </summary>
    Private Sub tsbGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbGuardar.Click
        If txtNombre.Text.Trim.Length > 0 Then

        Else
            Exit Sub
        End If
        Dim strSQL As String = ""
        If ismod = True Then
            ' For an update, any row already holding the normalized name blocks the change, and
            ' that includes the row being edited.
            If Val(lfGetDato("SELECT count(nombre_concepto_salida) as conteo FROM tblConceptos_salidas WHERE nombre_concepto_salida = '" & txtNombre.Text.Trim().ToUpper().Replace("'", "''") & "'", "conteo")) > 0 Then
                MessageBox.Show("Este dato existe en la tabla", "TortebexTrack")
                Exit Sub
            End If
            strSQL = ""
            strSQL += " UPDATE tblConceptos_salidas SET nombre_concepto_salida = '" & txtNombre.Text.Trim().ToUpper().Replace("'", "''") & "' "
            strSQL += " WHERE idConceptos_salidas = " & idselec
        Else
            ' For a new entry, the duplicate test runs in the same server batch: the INSERT
            ' executes only when no row has that name, and otherwise the batch does nothing.
            strSQL += "IF (NOT EXISTS(SELECT * FROM tblConceptos_salidas WHERE nombre_concepto_salida = '" & txtNombre.Text.Trim().ToUpper().Replace("'", "''") & "')) "
            strSQL += "  BEGIN"
            strSQL += " INSERT INTO tblConceptos_salidas(nombre_concepto_salida) "
            strSQL += " VALUES('" & txtNombre.Text.Trim().ToString().ToUpper().Replace("'", "''") & "') "
            strSQL += "END"
        End If
        ' The flag is reset before execution, so even a failed save leaves the form out of update
        ' mode.
        ismod = False
        Try
            strSQL = pfExecQuery(strSQL, Nothing)
            ' The outcome is judged only by whether pfExecQuery's returned text contains the
            ' character 0. Delete uses the same test.
            If strSQL.Contains("0") Then
                MessageBox.Show("Datos no insertados")
            Else
                MessageBox.Show("Datos insertados correctamente!")
            End If

        Catch ex As Exception
            MessageBox.Show("Error al insertar")
        End Try
        Try
            Consultar("Select idConceptos_salidas, nombre_concepto_salida as nombre_concepto_salida from tblConceptos_salidas")
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        End Try
        lfHabilitarControles(False)
    End Sub

    Private Sub Grid_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.CellContentClick

    End Sub

    Private Sub tsbSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Asks for confirmation, then refuses to delete when any tblBien row has bieF_Area equal to
    ''' the selected id. The form stays in browse mode throughout, so no mode switch follows.
    ''' </summary>
    Private Sub tsbEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbEliminar.Click
        Dim resp As DialogResult = MessageBox.Show("Está seguro de eliminar?, la información relacionada al dato se eliminará", "TortebexTrack", MessageBoxButtons.YesNo)
        If resp = DialogResult.Yes Then

        Else : Exit Sub

        End If
        Dim strSQL As String = ""
        If Val(lfGetDato("Select count(bieF_Area) as conteo from tblBien where bieF_Area = '" & idselec & "'", "conteo")) > 0 Then
            MessageBox.Show("Esta Dato lo contiene algún elemento de la tabla de bienes", "TortebexTrack")
            Exit Sub
        End If
        strSQL = "DELETE FROM tblConceptos_salidas where idConceptos_salidas = '" & idselec & "'"
        Try

            strSQL = pfExecQuery(strSQL, Nothing)
            If strSQL.Contains("0") Then
                MessageBox.Show("Operación no realizada")
            Else
                MessageBox.Show("Dato eliminado correctamente!")
            End If

        Catch ex As Exception
            MessageBox.Show("Error al eliminar")
        End Try
        Try
            Consultar("Select idConceptos_salidas, nombre_concepto_salida as nombre_concepto_salida from tblConceptos_salidas")
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        End Try
    End Sub
    Private Sub txtbus_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtbus.KeyPress
        ' Character 13 is Enter. It runs the same LIKE filter as cmdBusquedaNext, and the
        ' upper-cased text is wrapped in % so that it matches any name containing it.
        If e.KeyChar = Chr(13) Then
            Try
                Consultar("Select idConceptos_salidas, nombre_concepto_salida as nombre_concepto_salida from tblConceptos_salidas where nombre_concepto_salida like '%" & txtbus.Text.Trim().ToUpper().Replace("'", "''") & "%'")
            Catch ex As Exception
                MessageBox.Show(ex.Message.ToString)
            End Try
        End If
    End Sub

    Private Sub cmdBusquedaNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBusquedaNext.Click
        Try
            Consultar("Select idConceptos_salidas, nombre_concepto_salida as nombre_concepto_salida from tblConceptos_salidas where nombre_concepto_salida like '%" & txtbus.Text.Trim().ToUpper().Replace("'", "''") & "%'")
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Lists only the entries that no tblBien row refers to. The left join keeps every concept, and
    ''' T2.bieF_Area is null exactly for those without a match, which are the entries the delete
    ''' check would allow.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        Try
            Dim strsql As String = ""
            strsql += " Select idConceptos_salidas , nombre_concepto_salida  "
            strsql += " From [tblConceptos_salidas]  T1"
            strsql += " Left Outer Join"
            strsql += " tblBien T2"
            strsql += " ON   T1.idConceptos_salidas  = T2.bieF_Area "
            strsql += " where T2.bieF_Area Is null"
            Consultar(strsql)
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        End Try

    End Sub

End Class
