Imports System.Data.SqlClient

Public Class frmEntregas
    ''' <summary>
    ''' ismod decides whether tsbGuardar_Click builds an UPDATE (True) or an INSERT (False).
    ''' Modificar sets it, while Cancelar and every save attempt that passes the duplicate check
    ''' clear it.
    ''' </summary>
    Dim ismod As Boolean = False
    ''' <summary>
    ''' idselec holds, as text, the id of the grid row last entered. It is joined straight into the
    ''' SQL of the UPDATE, the DELETE and the usage check.
    ''' </summary>
    Dim idselec As String = ""
    Private Sub tsbNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbNuevo.Click
        lfHabilitarControles(True)
        txtNombre.Text = ""
    End Sub
    ''' <summary>
    ''' True puts the form in edit mode: the name box becomes editable, Guardar and Cancelar appear,
    ''' and Nuevo, Modificar, Eliminar and the grid are disabled. Disabling the grid keeps RowEnter
    ''' from overwriting txtNombre and idselec during an edit. False restores browse mode.
    ''' </summary>
    Private Sub lfHabilitarControles(ByVal pbolEnabled As Boolean)
        tsbNuevo.Enabled = Not (pbolEnabled)
        tsbModificar.Enabled = Not (pbolEnabled)
        tsbEliminar.Enabled = Not (pbolEnabled)
        tsbGuardar.Visible = (pbolEnabled)
        tsbCancelar.Visible = (pbolEnabled)
        txtNombre.Enabled = (pbolEnabled)
        txtNombre.ReadOnly = Not (pbolEnabled)
        Grid.Enabled = Not (pbolEnabled)
        ' Permissions are checked again only when returning to browse mode, so this step can
        ' change the buttons just re-enabled above.
        If pbolEnabled = False Then
            lfVerificarPermisos(pEnumCatPermisos.ecpAreas)
        End If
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
    ''' Copies the row's name into txtNombre and its Tag, and the row's id into idselec. If the row
    ''' or either column cannot be read, the error is swallowed and the fields keep whatever values
    ''' they already had.
    ''' </summary>
    Private Sub lfCargarItemDesdeGrid(ByVal pintRowIndex As Integer)
        Try

            txtNombre.Text = Grid.Rows(pintRowIndex).Cells("nombre_empresa_entrega").Value
            txtNombre.Tag = txtNombre.Text
            idselec = Grid.Rows(pintRowIndex).Cells("idEmpresas_entrega").Value
        Catch ex As Exception
        End Try
    End Sub
    Private Sub Grid_RowEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.RowEnter
        lfCargarItemDesdeGrid(e.RowIndex)
    End Sub
    ''' <summary>
    ''' Runs any SELECT text through a SqlDataAdapter, using AccesoBD's connection string, and binds
    ''' the first table to the grid. Fill errors are shown in a message box. The column-hiding and
    ''' count step fails silently, for example when the result has no idEmpresas_entrega column.
    ''' </summary>
    Public Sub Consultar(ByVal consulta As String)
        Dim cn As New AccesoBD
        Dim cs As String = ""
        Dim sql As String = ""
        sql = consulta
        cs = cn.Cadena

        Dim da As New SqlDataAdapter(sql, cs)
        Dim ds As New DataSet
        Try
            da.Fill(ds, "tabla1")
            da.Dispose()
            Grid.DataSource = ds.Tables(0)
        Catch ex As Exception
            da.Dispose()
            MessageBox.Show(ex.Message)
        End Try
        Try
            Grid.Columns("idEmpresas_entrega").Visible = False

            ' The label shows Rows.Count minus one. When the grid shows its trailing empty new
            ' row, this equals the number of data rows: 6 rows give "Total: 5".
            lblTot.Text = "Total: " + CStr(Val(Me.Grid.Rows.Count - 1))
        Catch ex As Exception
        End Try

    End Sub
    Private Sub frmEntregas_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Consultar("Select idEmpresas_entrega, nombre_empresa_entrega as nombre_empresa_entrega from tblEmpresas_entrega")
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        End Try
        txtNombre.Enabled = False
        Try
            lfHabilitarControles(False)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub tsbGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbGuardar.Click
        If txtNombre.Text.Length <= 0 Then
            Exit Sub
        End If

        Dim squery As String = ""
        '************************VALIDACION DE QUE EL DATO NO SE REPITA**********************************
        Dim rn As Double = 0
        ' In modify mode, a separate count query looks for the trimmed, upper-cased name, with
        ' single quotes doubled for the SQL literal. If any row already has that name, the save
        ' stops, and the form stays in edit mode with ismod still True.
        If ismod = True Then
            rn = Val(lfGetDato("SELECT count(nombre_empresa_entrega) as conteo " + _
            "FROM tblEmpresas_entrega WHERE nombre_empresa_entrega = '" + txtNombre.Text.Trim.ToUpper.Replace("'", "''") + "'", "conteo"))
            If rn > 0 Then
                MessageBox.Show("Este dato existe en la tabla", "TortebexTrack")
                Exit Sub
            End If
            squery = ""
            squery = squery + " UPDATE tblEmpresas_entrega SET nombre_empresa_entrega = '" + txtNombre.Text.Trim.ToUpper.Replace("'", "''") + "' "
            squery = squery + " WHERE idEmpresas_entrega = " + idselec
        Else
            ' In insert mode, the duplicate check is part of the batch itself. IF NOT EXISTS skips
            ' the INSERT, so nothing is added when the name is already present.
            squery = squery + "IF (NOT EXISTS(SELECT * FROM tblEmpresas_entrega WHERE nombre_empresa_entrega = '" + txtNombre.Text.Trim.ToUpper().Replace("'", "''") + "')) "
            squery = squery + "  BEGIN"
            squery = squery + " INSERT INTO tblEmpresas_entrega(nombre_empresa_entrega) "
            squery = squery + " VALUES('" + txtNombre.Text.Trim.ToString.ToUpper().Replace("'", "''") + "') "
            squery = squery + "END"
        End If
        ' Cleared before running the query, so a failed save does not leave the next save in
        ' modify mode.
        ismod = False
        Try
            squery = CStr(pfExecQuery(squery, Nothing))
            ' Success is judged only by whether the returned text contains the character "0"
            ' anywhere in it.
            If squery.Contains("0") Then
                MessageBox.Show("Datos no insertados")
            Else
                MessageBox.Show("Datos insertados correctamente!")
            End If
        Catch ex As Exception
            MessageBox.Show("Error al insertar")
        End Try

        Try
            ' Reloads the full list so the grid shows the saved name. Edit mode is then closed by
            ' the call below.
            Consultar("Select idEmpresas_entrega, nombre_empresa_entrega as nombre_empresa_entrega from tblEmpresas_entrega")
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        End Try

        lfHabilitarControles(False)
    End Sub

    Private Sub Grid_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.CellContentClick
    End Sub

    Private Sub tsbSalir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub

    Private Sub tsbEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbEliminar.Click
        Dim squery As String = ""
        '************************VALIDACION **********************************
        Dim rn As Double = 0
        ' Deletion is refused when idselec appears as idempresa in tblnuevaentrada or
        ' tblSalidas_salas. UNION ALL keeps repeated ids, so the count is the total number of
        ' references, and any value above zero stops the delete.
        rn = Val(lfGetDato("Select count(idempresa) as conteo from (select idempresa from tblnuevaentrada union all select idempresa from tblSalidas_salas) T where idempresa = '" & idselec & "'", "conteo"))
        If rn > 0 Then
            MessageBox.Show("Esta Dato lo contiene algún elemento de la tabla de entradas o salidas", "TortebexTrack")
            Exit Sub
        End If

        ' No confirmation is asked for. The DELETE runs as soon as the reference check finds zero
        ' uses.
        squery = "DELETE FROM tblEmpresas_entrega where idEmpresas_entrega = '" & idselec & "'"

        Try
            squery = CStr(pfExecQuery(squery, Nothing))
            If squery.Contains("0") Then
                MessageBox.Show("Operación no realizada")
            Else
                MessageBox.Show("Dato eliminado correctamente!")
            End If
        Catch ex As Exception
            MessageBox.Show("Error al eliminar")

        End Try

        Try
            Consultar("Select idEmpresas_entrega, nombre_empresa_entrega as nombre_empresa_entrega from tblEmpresas_entrega")
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        End Try
    End Sub

    Private Sub cmdBusquedaNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBusquedaNext.Click
        Try
            ' The search text is trimmed, upper-cased and quote-escaped, then used as a LIKE
            ' '%text%' substring filter. Empty search text therefore lists every row.
            Consultar("Select idEmpresas_entrega, nombre_empresa_entrega as nombre_empresa_entrega from tblEmpresas_entrega where nombre_empresa_entrega like '%" + txtbus.Text.Trim.ToUpper.Replace("'", "''") + "%'")
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Lists only the companies never used: a left join against the ids found in either movement
    ''' table, keeping the rows where no id matched (T2.idempresa is null).
    ''' </summary>
    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        Try
            Dim sConsulta As String = ""
            sConsulta += " Select idEmpresas_entrega , nombre_empresa_entrega  "
            sConsulta += " From [tblEmpresas_entrega]  T1"
            sConsulta += " Left Outer Join"
            sConsulta += " (select idempresa from tblnuevaentrada union select idempresa from tblSalidas_salas) T2"
            sConsulta += " ON   T1.idEmpresas_entrega  = T2.idempresa "
            sConsulta += " where T2.idempresa Is null"
            Consultar(sConsulta)
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        End Try
    End Sub
End Class
