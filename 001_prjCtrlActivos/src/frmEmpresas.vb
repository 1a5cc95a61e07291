' Lists, adds, edits, deletes and exports the rows of tblEmpresa through a single grid and two
' text boxes. Consultar binds the grid, and entering a row copies it into the text boxes and
' remembers its key in idselec. Nuevo and Modificar set ismod and switch the form to edit mode
' through lfHabilitarControles. Guardar builds a T-SQL batch that depends on ismod, runs it
' through pfExecQuery, reloads the grid and returns to browse mode. Eliminar first checks
' tblUnidadNegocio for rows that still use the selected company.
Imports TortebexInfoSystem.Modulo
Public Class frmEmpresas

    ''' <summary>
    ''' Set to False by Nuevo and True by Modificar, read by Guardar to choose between UPDATE and
    ''' INSERT, and reset to False once the query text is built.
    ''' </summary>
    Private ismod As Boolean = False
    ''' <summary>
    ''' Key of the row last entered in the grid, kept as text and concatenated into the UPDATE,
    ''' DELETE and reference-count queries; it stays empty until a row is entered.
    ''' </summary>
    Private idselec As String = ""

    Private Sub tsbNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbNuevo.Click
        ismod = False
        Call lfHabilitarControles(True)
        txtNombre.Text = ""
        txtSociedad.Text = ""

    End Sub

    ''' <summary>
    ''' True enables the text boxes, shows Guardar and Cancelar, and disables the toolbar buttons
    ''' and the grid, so the selection cannot change mid-edit; False reverses all of this.
    ''' </summary>
    Private Sub lfHabilitarControles(ByVal pbolEnabled As Boolean)
        Me.tsbNuevo.Enabled = Not pbolEnabled
        Me.tsbModificar.Enabled = Not pbolEnabled
        Me.tsbEliminar.Enabled = Not pbolEnabled
        Me.tsbGuardar.Visible = pbolEnabled
        Me.tsbCancelar.Visible = pbolEnabled
        Me.txtNombre.Enabled = pbolEnabled
        Me.txtSociedad.Enabled = pbolEnabled
        Me.txtNombre.ReadOnly = Not pbolEnabled
        Me.Grid.Enabled = Not pbolEnabled
        ' Permissions are applied after the buttons are re-enabled, so lfVerificarPermisos can
        ' switch off any button the user may not use.
        If Not pbolEnabled Then
            lfVerificarPermisos(pEnumCatPermisos.epcEmpresas)
        End If
    End Sub

    Private Sub tsbCancelar_Click(sender As Object, e As EventArgs) Handles tsbCancelar.Click
        Call lfHabilitarControles(False)
    End Sub

    Private Sub tsbModificar_Click(sender As Object, e As EventArgs) Handles tsbModificar.Click
        ismod = True
        Call lfHabilitarControles(True)
    End Sub

    Private Sub lfCargarItemDesdeGrid(ByVal pintRowIndex As Integer)
        Try
            ' CStr throws on a DBNull cell; for example, a null SociedadSAP jumps to the Catch,
            ' which blanks only txtSociedad while the name and key already loaded stay set.
            idselec = CStr(Grid.Rows(pintRowIndex).Cells("idEmpresa").Value)
            txtNombre.Text = CStr(Grid.Rows(pintRowIndex).Cells("NombreEmpresa").Value)
            ' Tag keeps the value as loaded, alongside whatever the user types into Text.
            txtNombre.Tag = txtNombre.Text
            txtSociedad.Text = CStr(Grid.Rows(pintRowIndex).Cells("SociedadSAP").Value)
            txtSociedad.Tag = txtSociedad.Text
        Catch ex As Exception
            txtSociedad.Text = ""
        End Try
    End Sub
    Private Sub Grid_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.RowEnter
        Call lfCargarItemDesdeGrid(e.RowIndex)
    End Sub
    Private Sub cargagrid()
        Dim sql As String = "SELECT * from tblEmpresa"
        Dim cnn As SqlClient.SqlConnection = pfAbrirConexionEx()
        Dim da As New SqlClient.SqlDataAdapter(sql, cnn)
        Dim ds As New DataSet
        Try
            da.Fill(ds, "Bien")
            Grid.AutoGenerateColumns = False
            Grid.AllowUserToAddRows = False
            Grid.AllowUserToDeleteRows = False
            Grid.AllowUserToOrderColumns = False
            Grid.AllowUserToResizeRows = False
            Grid.Columns.Clear()
            Grid.DataSource = ds.Tables("Bien")
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            da.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Runs any query text with the connection string from AccesoBD.Cadena and binds the first
    ''' table; the adapter opens and closes the connection itself.
    ''' </summary>
    Public Sub Consultar(ByVal consulta As String)
        Dim c As New AccesoBD
        Dim str As String = ""
        Dim consult As String = ""
        consult = consulta
        str = c.Cadena()
        Dim da As New SqlClient.SqlDataAdapter(consult, str)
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
            Grid.Columns("idEmpresa").Visible = False
            ' Shows the row count less one, which matches the data rows when the grid shows its
            ' extra new-entry row (6 grid rows give "Total: 5"); errors here, such as a missing
            ' idEmpresa column, are ignored.
            Me.lblTot.Text = "Total: " & Val(Grid.Rows.Count - 1).ToString
        Catch ex As Exception

        End Try
    End Sub


    Private Sub frmEmpresas_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.WindowState = FormWindowState.Maximized
        lfHabilitarControles(False)
        Try
            Consultar("Select * from tblEmpresa")
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        End Try
        ' The text boxes are disabled again after loading the grid, and permissions are reapplied
        ' last.
        txtNombre.Enabled = False
        txtSociedad.Enabled = False
        lfVerificarPermisos(pEnumCatPermisos.epcEmpresas)
    End Sub
    Private Sub tsbGuardar_Click(sender As Object, e As EventArgs) Handles tsbGuardar.Click
        Dim rowaffected As String
        ' A blank or whitespace-only name does nothing, and the form stays in edit mode.
        If txtNombre.Text.Trim.Length > 0 Then

            Dim querystring As String = ""
            ' If no row has the new name, both fields are updated; otherwise only SociedadSAP
            ' changes. For example, keeping the same name, or renaming to a name that already
            ' exists, leaves NombreEmpresa as it was.
            If ismod = True Then
                ' Values are trimmed, uppercased, and have each single quote doubled, so O'NEIL is
                ' written as 'O''NEIL' inside the literal.
                querystring &= "IF (NOT EXISTS(SELECT * FROM tblEmpresa WHERE NombreEmpresa = '" & txtNombre.Text.Trim.ToUpper.Replace("'", "''") & "')) "
                querystring &= "  BEGIN"
                querystring &= " UPDATE tblEmpresa SET NombreEmpresa = '" & txtNombre.Text.Trim.ToUpper.Replace("'", "''") & "', SociedadSAP = '" & txtSociedad.Text.Trim.ToUpper.Replace("'", "''") & "' "
                querystring &= " WHERE idempresa = " & idselec
                querystring &= " END"
                querystring &= " ELSE "
                querystring &= " BEGIN"
                querystring &= " UPDATE tblEmpresa SET SociedadSAP = '" & txtSociedad.Text.Trim.ToUpper.Replace("'", "''") & "' "
                querystring &= " WHERE idempresa = " & idselec
                querystring &= " END"
            Else

                ' The insert runs only when the name is not already in the table; otherwise the
                ' batch changes nothing.
                querystring &= "IF (NOT EXISTS(SELECT * FROM tblEmpresa WHERE NombreEmpresa = '" & txtNombre.Text.Trim.ToUpper.Replace("'", "''") & "')) "
                querystring &= "  BEGIN"
                querystring &= " INSERT INTO tblEmpresa(NombreEmpresa, SociedadSAP) "
                querystring &= " VALUES('" & txtNombre.Text.Trim.ToString.ToUpper.Replace("'", "''") & "', '" & txtSociedad.Text.ToString.Trim.ToUpper.Replace("'", "''") & "') "
                querystring &= "END"
            End If
            ismod = False
            Try
                rowaffected = CStr(pfExecQuery(querystring, Nothing))
                ' The result, converted to text, is treated as a failure when it contains the
                ' digit 0.
                If rowaffected.Contains("0") Then
                    MessageBox.Show("Datos no insertados")
                Else
                    MessageBox.Show("Datos insertados correctamente!")
                End If
            Catch ex As Exception
                MessageBox.Show("Error al insertar")
            End Try
            Try
                ' The grid is reloaded whether or not the save succeeded.
                Consultar("Select * from tblEmpresa")
            Catch ex As Exception
                MessageBox.Show(ex.Message.ToString)
            End Try
            lfHabilitarControles(False)
        End If
    End Sub

    Private Sub Grid_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles Grid.CellContentClick

    End Sub

    Private Sub tsbSalir_Click(sender As Object, e As EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub

    Private Sub tsbEliminar_Click(sender As Object, e As EventArgs) Handles tsbEliminar.Click
        Dim querystring As String = ""
        querystring = "DELETE FROM tblEmpresa where idEmpresa = '" & idselec & "'"
        ' Val turns a non-numeric or empty result into 0, so deletion goes ahead unless a positive
        ' count comes back.
        If Val(lfGetDato("Select count(NombreUN) as conteo from tblUnidadNegocio where idEmpresa = '" & idselec & "'",
                          "conteo")) > 0 Then
            MessageBox.Show("Este Dato lo contiene algún elemento de la tabla de Unidades de Negocio", "TortebexTrack")
            Return

        End If
        Dim rowaffected As String
        Try
            rowaffected = CStr(pfExecQuery(querystring, Nothing))
            If rowaffected.Contains("0") Then
                MessageBox.Show("Operación no realizada")
            Else
                MessageBox.Show("Dato eliminado correctamente!")
            End If
        Catch ex As Exception
            MessageBox.Show("Error al eliminar")
        End Try
        Try
            Consultar("Select * from tblEmpresa")
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' The previous export is deleted first; if the delete fails, the file is taken to be open
    ''' elsewhere and the export stops.
    ''' </summary>
    Private Sub tsbExportarListado_Click(sender As Object, e As EventArgs) Handles tsbExportarListado.Click
        Me.Cursor = Cursors.WaitCursor
        Dim archivo As String = "C:\ControlActivos\CONSULTA.xls"

        Try
            If System.IO.File.Exists(archivo) Then
                System.IO.File.Delete(archivo)
            End If
        Catch ex As Exception
            MessageBox.Show("Cierre el documento CONSULTA antes de volver a generar", "TortebexTrack")
            Me.Cursor = Cursors.Arrow
            Return
        End Try


        ' The export is done through frmAreas.ExportToExcel and is skipped for an empty grid, but
        ' opening the file is still attempted, and any error from it is ignored.
        If Grid.RowCount > 0 Then
            My.Forms.frmAreas.ExportToExcel(Grid, archivo)
        End If
        Try
            Process.Start("C:\ControlActivos\CONSULTA.xls")
        Catch ex As Exception

        End Try
        ' The cursor is reset here only on the path that reaches the end; the early return sets
        ' Arrow itself.
        Me.Cursor = Cursors.Default
    End Sub
End Class
