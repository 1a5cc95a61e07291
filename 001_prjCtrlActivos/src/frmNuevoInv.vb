''' <summary>
''' Shows inventory header records (tblrefCabInv joined to tblFuncionarios) in a grid. The user can
''' create or edit a header's reason text and limit date, search by reason, and export the listing
''' to an Excel file. The form has two modes, browsing and editing, and lfHabilitarControles
''' switches between them. Entering a grid row copies that row into the editors and records its
''' folio in idselec. The modify button sets ismod, so tsbGuardar_Click then builds an UPDATE keyed
''' on idselec instead of an INSERT. After every save the grid is reloaded and the form returns to
''' browsing.
''' </summary>
Public Class frmNuevoInv

    ''' <summary>
    ''' True only between Modificar and Guardar or Cancelar; it decides whether saving issues an
    ''' UPDATE or an INSERT.
    ''' </summary>
    Dim ismod As Boolean = False
    ''' <summary>
    ''' Folio of the last grid row entered, used as the UPDATE key; cleared before each row load so
    ''' a failed read leaves it empty.
    ''' </summary>
    Dim idselec As String = ""
    Private Sub tsbNuevo_Click(sender As Object, e As EventArgs) Handles tsbNuevo.Click
        ' ismod is left unchanged (False unless Modificar was pressed), so saving from here
        ' inserts a new header.
        Call lfHabilitarControles(True)
        txtNombre.Text = ""
    End Sub

    ''' <summary>
    ''' True enters editing: the toolbar actions are disabled, Guardar and Cancelar are shown and
    ''' the editors are unlocked. The grid is disabled so the selected row, and with it idselec,
    ''' cannot change mid-edit. False restores browsing and then reapplies lfVerificarPermisos for
    ''' epcMarcas.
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
        dti.Enabled = pbolEnabled
        If pbolEnabled = False Then
            lfVerificarPermisos(pEnumCatPermisos.epcMarcas)
        End If
    End Sub

    Private Sub tsbCancelar_Click(sender As Object, e As EventArgs) Handles tsbCancelar.Click

        ismod = False
        Call lfHabilitarControles(False)

    End Sub

    Private Sub tsbModificar_Click(sender As Object, e As EventArgs) Handles tsbModificar.Click

        ismod = True

        Call lfHabilitarControles(True)


        ' Overrides the enabling done just above, so an UPDATE rewrites limite with the date
        ' already loaded from the row.
        dti.Enabled = False

    End Sub

    ''' <summary>
    ''' Copies motivo, folio and limite of the given row into the editors. Any exception, such as
    ''' CDate on a null limite, is swallowed, leaving the fields filled only up to the failing step.
    ''' </summary>
    Private Sub lfCargarItemDesdeGrid(ByVal pintRowIndex As Integer)

        Try
            idselec = ""
            txtNombre.Text = Convert.ToString(Grid.Rows(pintRowIndex).Cells("motivo").Value)
            idselec = Convert.ToString(Grid.Rows(pintRowIndex).Cells("folio").Value)
            dti.Value = CDate(Grid.Rows(pintRowIndex).Cells("limite").Value)
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Fires whenever the current row changes, including after the grid is rebound, so the editors
    ''' and idselec follow the selection.
    ''' </summary>
    Private Sub Grid_RowEnter(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles Grid.RowEnter

        Call lfCargarItemDesdeGrid(e.RowIndex)

    End Sub

    ''FUNCION PARA CONSULTAR
    Sub [Consultar](ByVal consulta As String)
        ' Runs the given SELECT and binds the first result table to Grid. On a fill error it shows
        ' the message and keeps the previous data.
        Dim Ac As New AccesoBD
        Dim Con As String = ""
        Dim Consul As String = ""
        Consul = consulta
        Con = Ac.Cadena
        Dim Da As New SqlClient.SqlDataAdapter(Consul, Con)
        Dim Ds As New DataSet
        Try
            Da.Fill(Ds, "tabla1")
            Da.Dispose()
            Grid.DataSource = Ds.Tables(0)

        Catch ex As Exception
            Da.Dispose()
            MessageBox.Show(ex.Message)
        End Try

        Try
            ' One row is subtracted from the grid count; for example, 11 grid rows display "Total:
            ' 10".
            lblTot.Text = "Total: " & Val(Grid.Rows.Count - 1).ToString
            ' When the result has no idMarca column this throws and is silently skipped.
            Grid.Columns("idMarca").Visible = False
        Catch ex As Exception
        End Try

    End Sub


    Private Sub frmNuevoInv_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Starts in browsing mode, then loads every inventory header.
        Call lfHabilitarControles(False)

        Me.WindowState = FormWindowState.Maximized

        Try
            Consultar("  select folio,totalRefacciones, motivo, limite, creado, funNombre_Usuario from tblrefCabInv
  inner join tblFuncionarios on funId = usuario")
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        End Try

        txtNombre.Enabled = False
    End Sub

    Private Sub tsbGuardar_Click(sender As Object, e As EventArgs) Handles tsbGuardar.Click

        ' The user id comes from the saved "Usu" setting. The count of serial-bearing parts in
        ' states 0 to 2 is taken before branching but is only written by the INSERT.
        Dim id As String = lfidUser(GetSetting("ControldeActivos", "General", "Usu", ""))
        Dim totalrefacciones As String = getdato("  select count(*) as dato " &
            " from tblRefacciones" &
            " inner join tblrelacion on idrelacion = idrel" &
            " inner join tblPosiciones on idposiciones = idalmacen" &
            " inner join tblCondiciones on idcondiciones = idcondicion" &
            " where (estado_ref=0 OR estado_ref=1 OR estado_ref=2) and tblrelacion.llevaserie=1",
            "dato")
        ' An empty reason saves nothing and leaves the form in editing mode.
        If (txtNombre.Text.Length > 0) Then

            Dim Q As String = ""

            If ismod = True Then
                ' The reason is trimmed, uppercased and has single quotes doubled before being
                ' placed in the SQL text.
                Q = Q & " UPDATE tblrefCabInv SET motivo = '" & txtNombre.Text.Trim.ToUpper.Replace("'", "''") & "', usuario = " & " " & id
                Q = Q & ", limite = " & FechaSQL(dti.Value) & " WHERE folio = " & idselec

            Else
                Q = Q & "  INSERT INTO tblrefCabInv(motivo,limite,creado,usuario, totalRefacciones)values
                ('" & txtNombre.Text.Trim.ToUpper.Replace("'", "''") & "'," & FechaSQL(dti.Value) & "," & pfFechaSQL(Now) & "," & id & ", " & totalrefacciones & ") "
            End If

            ' Reset before executing, so the next save inserts unless Modificar is pressed again.
            ismod = False
            Try
                Q = pfExecQuery(Q, Nothing)
                ' Any "0" anywhere in the returned text is reported as not inserted; everything
                ' else is reported as success.
                If Q.Contains("0") = True Then
                    MessageBox.Show("Datos no insertados")
                Else
                    MessageBox.Show("Datos insertados correctamente!")
                End If
            Catch ex As Exception
                MessageBox.Show("Error al insertar")
            End Try
            Try
                Consultar("  select folio,totalRefacciones , motivo, limite, creado, funNombre_Usuario from tblrefCabInv
  inner join tblFuncionarios on funId = usuario")
            Catch ex As Exception
                MessageBox.Show(ex.Message.ToString)
            End Try
            Call lfHabilitarControles(False)


        End If

    End Sub

    Private Sub Grid_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.CellContentClick

    End Sub

    Private Sub tsbSalir_Click(sender As Object, e As EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub

    Private Sub tsbEliminar_Click(sender As Object, e As EventArgs) Handles tsbEliminar.Click

    End Sub

    Private Sub cmdBusquedaNext_Click(sender As Object, e As EventArgs) Handles cmdBusquedaNext.Click
        Try
            ' Substring search on motivo using the uppercased, quote-doubled search text.
            Consultar("  select folio,totalRefacciones, motivo, limite, creado, funNombre_Usuario from tblrefCabInv
  inner join tblFuncionarios on funId = usuario where motivo like '%" & txtbus.Text.Trim.ToUpper.Replace("'", "''") & "%'")
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        End Try
    End Sub

    Private Sub txtbus_TextChanged(sender As Object, e As EventArgs) Handles txtbus.TextChanged

    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs)
        Try
            Dim Q As String = ""

            Q &= " Select idMarca , NombreMarca  "
            Q &= " From [tblMarca]  T1"
            Q &= " Left Outer Join"
            Q &= " tblBien T2"
            Q &= " ON   T1.idMarca  = T2.bieF_Marca "
            Q &= " where T2.bieF_Marca Is null"

            Consultar(Q)
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        End Try
    End Sub

    Private Sub tsbExportarListado_Click(sender As Object, e As EventArgs) Handles tsbExportarListado.Click
        Me.Cursor = Cursors.WaitCursor

        ' An existing export file is deleted first. If deletion fails, usually because the file is
        ' open, the export is aborted and the cursor is restored.
        Dim pathFile As String = "C:\ControlActivos\CONSULTA.xls"
        Try
            If System.IO.File.Exists(pathFile) Then
                System.IO.File.Delete(pathFile)
            End If
        Catch ex As Exception
            MessageBox.Show("Cierre el documento CONSULTA antes de volver a generar", "TortebexTrack")
            Me.Cursor = Cursors.Arrow
            Exit Sub
        End Try

        If (Grid.RowCount > 0) Then
            ' The file is written only when the grid has rows, but opening it is attempted either
            ' way, with errors ignored.
            My.Forms.frmAreas.ExportToExcel(Grid, pathFile)
        End If
        Try
            System.Diagnostics.Process.Start("C:\ControlActivos\CONSULTA.xls")
        Catch ex As Exception

        End Try

        Me.Cursor = Cursors.Default
    End Sub

End Class
