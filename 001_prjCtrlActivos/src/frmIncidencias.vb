' Drives a form that lists incidence records (tblInsidencias) and edits the names in tblLineas
' through one text box. Entering a grid row copies its line name and id into txtNombre,
' txtNombre.Tag and idselec. New, Modify and Save then use those values through
' lfHabilitarControles, which switches the form between browsing and editing. Save and Delete
' build SQL text, run it through pfExecQuery and reload the grid with Consultar. The ismod flag
' tells Save whether to update or insert.
Imports System.Data.SqlClient
Public Class frmIncidencias
    ''' <summary>
    ''' True only from Modificar until Guardar or Cancelar; it makes Guardar build an UPDATE instead
    ''' of an INSERT and skip the confirmation prompt.
    ''' </summary>
    Private ismod As Boolean = False
    ''' <summary>
    ''' Id of the last grid row entered, read from its idLineas cell; it goes into the WHERE clause
    ''' of both UPDATE and DELETE.
    ''' </summary>
    Dim idselec As String = ""
    Private Sub tsbNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbNuevo.Click
        lfHabilitarControles(True)
        ' Clears only the text; idselec and Tag keep the last row's values, so Cancelar brings
        ' that row's name back.
        txtNombre.Text = ""
    End Sub

    ''' <summary>
    ''' The single switch between browsing and editing: while editing, the toolbar buttons and grid
    ''' are disabled and Guardar/Cancelar are shown.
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
        ' Runs after the buttons are re-enabled, so anything it sets on them is applied last.
        If Not pbolEnabled Then mdlFunciones.lfVerificarPermisos(mdlFunciones.pEnumCatPermisos.ecpAreas)
    End Sub

    Private Sub tsbCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbCancelar.Click
        ismod = False
        txtNombre.Text = CStr(txtNombre.Tag)
        lfHabilitarControles(False)
    End Sub

    Private Sub tsbModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbModificar.Click
        ismod = True
        lfHabilitarControles(True)
    End Sub

    ''' <summary>
    ''' Results without nombre_linea or idLineas columns, such as incidence queries, make the cell
    ''' lookup throw; the empty Catch then leaves the text box, Tag and idselec as they were.
    ''' </summary>
    Private Sub lfCargarItemDesdeGrid(ByVal pintRowIndex As Integer)
        Try
            txtNombre.Text = Grid.Rows(pintRowIndex).Cells("nombre_linea").Value
            ' Tag holds the restore point that Cancelar copies back.
            txtNombre.Tag = txtNombre.Text
            idselec = Grid.Rows(pintRowIndex).Cells("idLineas").Value
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Grid_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.RowEnter
        lfCargarItemDesdeGrid(e.RowIndex)
    End Sub

    Public Sub Consultar(ByVal consulta As String)
        Dim p_Accesobd As New AccesoBD
        Dim CadCon As String = "", SSQL As String = ""
        SSQL = consulta
        CadCon = p_Accesobd.Cadena()
        Dim Da As SqlDataAdapter = New SqlDataAdapter(SSQL, CadCon)
        Dim Ds As DataSet = New DataSet

        Try
            ' On a failed fill the message is shown and the grid keeps its previous data source.
            Da.Fill(Ds, "tabla1")
            Da.Dispose()
            Grid.DataSource = Ds.Tables(0)
        Catch ex As Exception
            Da.Dispose()
            MessageBox.Show(ex.Message)
        End Try
        Try
            ' Only incidence results have these columns; the Try absorbs the lookup for other
            ' results.
            Grid.Columns("IDUN").Visible = False
            Grid.Columns("ID").Visible = False
            ' One is subtracted from the row count, e.g. 11 grid rows give "Total: 10".
            lblTot.Text = "Total: " + Val(Grid.Rows.Count - 1).ToString
        Catch ex As Exception

        End Try
    End Sub

    Private Sub frmIncidencias_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            ' The join adds the business-unit name, matched on IDUN.
            Consultar("Select ID, TAG, COLUMNA, ANTERIOR, NUEVO, FECHA, IDRESP, IDUN, NombreUN from tblInsidencias
                        inner join tblUnidadNegocio on idUnidadNegocio = IDUN")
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
        ' OrElse means only new items ask for confirmation; modifications go straight on.
        If ismod = True OrElse MessageBox.Show("Está seguro de agregar el elemento?", _
                    "TortebexTrack", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            ' With an empty name nothing is saved, yet the cursor change and frmrelaciones.carga
            ' below still run.
            If txtNombre.Text.Length > 0 Then
                Dim Sql As String = ""
                If ismod Then
                    ' The name is compared trimmed and uppercased, as it is stored; returning here
                    ' skips the reset of ismod, so the form stays in edit mode.
                    If Val(lfGetDato("SELECT count(nombre_linea) as conteo FROM tblLineas WHERE nombre_linea = '" & txtNombre.Text.Trim.ToUpper.Replace("'", "''") & "'", "conteo")) > 0 Then
                        MessageBox.Show("Este dato existe en la tabla", "TortebexTrack")
                        Return
                    End If
                    Sql = ""
                    ' Single quotes are doubled so the name stays one SQL string literal.
                    Sql &= " UPDATE tblLineas SET nombre_linea = '" & txtNombre.Text.Trim.ToUpper.Replace("'", "''") & "' "

                    Sql &= " WHERE idLineas = " & idselec
                Else
                    If Val(lfGetDato("SELECT count(nombre_linea) as conteo FROM tblLineas WHERE nombre_linea = '" & txtNombre.Text.Trim.ToUpper.Replace("'", "''") & "'", "conteo")) > 0 Then
                        MessageBox.Show("Este dato existe en la tabla", "TortebexTrack")
                        Return
                    End If
                    ' The same existence test is repeated inside the batch, so the INSERT runs
                    ' only if the name is still absent when the statement executes.
                    Sql &= "IF (NOT EXISTS(SELECT * FROM tblLineas WHERE nombre_linea = '" & txtNombre.Text.Trim.ToUpper.Replace("'", "''") & "')) "
                    Sql &= "  BEGIN"

                    Sql &= " INSERT INTO tblLineas(nombre_linea) "
                    Sql &= " VALUES('" & txtNombre.Text.Trim.ToString.ToUpper.Replace("'", "''") & "') "

                    Sql &= "END"
                End If
                ' Reset before executing, so a failed execution still leaves the next save in
                ' insert mode.
                ismod = False

                Try
                    Sql = pfExecQuery(Sql, Nothing)
                    If Sql.Contains("0") Then
                        MessageBox.Show("Datos no insertados")
                    Else
                        MessageBox.Show("Datos insertados correctamente!")
                    End If
                Catch ex As Exception
                    MessageBox.Show("Error al insertar")
                End Try

                Try
                    ' After a save the grid shows the lines table instead of incidences.
                    Consultar("Select idLineas, nombre_linea as nombre_linea from tblLineas")
                Catch ex As Exception
                    MessageBox.Show(ex.Message.ToString)
                End Try

                lfHabilitarControles(False)
            End If
            Me.Cursor = Cursors.WaitCursor
            ' Runs after every confirmed save, whether or not a name was given.
            frmrelaciones.carga()
            Me.Cursor = Cursors.Default
        End If

    End Sub

    Private Sub Grid_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.CellContentClick

    End Sub

    Private Sub tsbSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub

    Private Sub tsbEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbEliminar.Click
        If idselec Is Nothing Then Exit Sub
        If MessageBox.Show("Está seguro de eliminar?, la información relacionada al dato se eliminará", _
                "TortebexTrack", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            Dim Sql As String = ""
            ' A line referenced in tblRelacion cannot be deleted; the match is on the name in the
            ' text box, not on idselec.
            If Val(lfGetDato("Select count(linea) as conteo from tblRelacion where linea = '" & txtNombre.Text.Trim().Replace("'", "''") & "'", "conteo")) > 0 Then
                MessageBox.Show("Esta Dato lo contiene algún elemento de la tabla de relación", "TortebexTrack")
                Return
            End If
            ' The id is written as a quoted literal with its quotes doubled.
            Sql = "DELETE FROM tblLineas where idLineas = '" & idselec.Replace("'", "''") & "'"

            Try
                Sql = pfExecQuery(Sql, Nothing)
                If Sql.Contains("0") Then
                    MessageBox.Show("Operación no realizada")
                Else
                    MessageBox.Show("Dato eliminado correctamente!")
                End If
            Catch ex As Exception
                MessageBox.Show("Error al eliminar")
            End Try

            Try
                ' Refreshes the lines list; the controls stay in browse mode because the delete
                ' never left it.
                Consultar("Select idLineas, nombre_linea as nombre_linea from tblLineas")
            Catch ex As Exception
                MessageBox.Show(ex.Message.ToString)
            End Try

        End If
    End Sub

    Private Sub cmdBusquedaNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBusquedaNext.Click
        Try
            ' Substring search on TAG over all incidence columns, without the business-unit join.
            Consultar("select * from tblInsidencias where TAG like '%" & txtbus.Text.Trim.Replace("'", "''") & "%';")
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Lists lines that no tblRelacion row names, matched by name as Eliminar checks.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        Try
            Dim consulta As String = ""
            consulta &= " Select idLineas , nombre_linea  "
            consulta &= " From [tblLineas]  T1"
            consulta &= " Left Outer Join"
            consulta &= " tblRelacion T2"
            consulta &= " ON   T1.nombre_linea  = T2.linea "
            consulta &= " where T2.linea Is null"
            Consultar(consulta)
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Returns to the unfiltered incidence list, without the join, so NombreUN is not among the
    ''' columns.
    ''' </summary>
    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        Try
            Consultar("select * from tblInsidencias")
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        End Try
        txtNombre.Enabled = False
        Try
            lfHabilitarControles(False)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub txtbus_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtbus.KeyPress
        ' Only Enter (character 13) starts the search, which matches the uppercased text as a
        ' substring of line names.
        If e.KeyChar = ChrW(13) Then
            Try
                Consultar("Select idLineas, nombre_linea as nombre_linea from tblLineas where nombre_linea like '%" & txtbus.Text.Trim.ToUpper.Replace("'", "''") & "%'")
            Catch ex As Exception
                MessageBox.Show(ex.Message.ToString)
            End Try
        End If
    End Sub
End Class
