''' <summary>
''' Maintains the list of models in tblModelo through a grid and a single name box, where entering a
''' grid row copies its name and id into the form. New and Modify put the form into edit mode
''' through lfHabilitarControles, and ismod records which of the two was chosen so that Save builds
''' an insert or an update. Save runs its statement only when no row already has the trimmed,
''' uppercased name. Delete first counts tblBien rows that reference the selected id and refuses if
''' any exist. Every save, delete, search and filter ends by calling Consultar, which rebinds the
''' grid and recomputes the total.
''' </summary>
Public Class frmModelo
    ''' <summary>
    ''' True only between Modify and Save, and decides whether Save issues an UPDATE or an INSERT;
    ''' New and Save set it back to False.
    ''' </summary>
    Dim ismod As Boolean = False
    ''' <summary>
    ''' Id of the last grid row entered, used by update and delete; each RowEnter overwrites it.
    ''' </summary>
    Dim idselec As String = ""

    Private Sub tsbNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbNuevo.Click
        ismod = False
        lfHabilitarControles(True)
        txtNombre.Text = ""
    End Sub

    ''' <summary>
    ''' True enters edit mode: the toolbar actions are disabled, Save and Cancel appear, the name
    ''' box opens and the grid is locked so the selection and idselec cannot change mid-edit; False
    ''' reverses all of this.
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

        ' The permission check runs after the buttons have been re-enabled, so whatever it sets is
        ' not overwritten here.
        If pbolEnabled = False Then
            lfVerificarPermisos(pEnumCatPermisos.epcModelos)
        End If
    End Sub

    Private Sub tsbCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbCancelar.Click
        lfHabilitarControles(False)
    End Sub

    Private Sub tsbModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbModificar.Click
        ismod = True
        lfHabilitarControles(True)
    End Sub


    Private Sub lfCargarItemDesdeGrid(ByVal pintRowIndex As Integer)
        Try


            txtNombre.Text = Grid.Rows.Item(pintRowIndex).Cells.Item("NombreModelo").Value

            ' Tag keeps the name as loaded, apart from later typing in the box.
            txtNombre.Tag = txtNombre.Text

            idselec = Grid.Rows.Item(pintRowIndex).Cells.Item("idModelo").Value

        Catch ex As Exception


        End Try
    End Sub

    Private Sub Grid_RowEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.RowEnter
        lfCargarItemDesdeGrid(e.RowIndex)
    End Sub
    ''' <summary>
    ''' Runs any SQL text through a data adapter on the AccesoBD connection string and binds the
    ''' first result table; a failed query shows its message and leaves the grid with its previous
    ''' data.
    ''' </summary>
    Sub Consultar(ByVal consulta As String)
        Dim sqlconex As New AccesoBD
        Dim strConn As String = ""
        Dim strSql As String = ""

        strSql = consulta

        strConn = sqlconex.Cadena

        Dim sqlDatAdapter As New SqlClient.SqlDataAdapter(strSql, strConn)
        Dim dstTemp As New System.Data.DataSet

        Try
            sqlDatAdapter.Fill(dstTemp, "tabla1")
            sqlDatAdapter.Dispose()
            Grid.DataSource = dstTemp.Tables(0)
        Catch eSql As Exception
            sqlDatAdapter.Dispose()
            MessageBox.Show(eSql.Message)
        End Try
        Try
            Grid.Columns("idModelo").Visible = False


            ' Subtracting one assumes the grid shows a blank new-entry row, e.g. 5 models give 6
            ' grid rows and "Total: 5".
            lblTot.Text = "Total: " + Val(Grid.Rows.Count - 1).ToString

        Catch ex As Exception

        End Try
    End Sub

    Private Sub frmModelo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lfHabilitarControles(False)
        Me.WindowState = FormWindowState.Maximized
        Try

            Consultar("Select idModelo, NombreModelo as NombreModelo from tblModelo")


        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)

        End Try

        txtNombre.Enabled = False
    End Sub

    Private Sub tsbGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbGuardar.Click
        ' A blank or all-space name does nothing and leaves the form in edit mode.
        If txtNombre.Text.Trim.Length > 0 Then
            Dim sqlQueryHead As String = ""

            If ismod = True Then
                ' The name is trimmed, uppercased and has single quotes doubled each time it is
                ' used, so the existence check compares exactly the value that would be stored; "
                ' o'neil " becomes 'O''NEIL'. A name that already exists makes the guarded
                ' statement do nothing.
                sqlQueryHead = sqlQueryHead & "IF (NOT EXISTS(SELECT * FROM tblModelo WHERE NombreModelo = '" & txtNombre.Text.Trim.ToUpper.Replace("'", "''") & "')) "
                sqlQueryHead = sqlQueryHead & "  BEGIN"
                sqlQueryHead = sqlQueryHead & " UPDATE tblModelo SET NombreModelo = '" & txtNombre.Text.Trim.ToUpper.Replace("'", "''") & "' "
                sqlQueryHead = sqlQueryHead & " WHERE idModelo = " & idselec
                sqlQueryHead = sqlQueryHead & " END"
            Else
                sqlQueryHead = sqlQueryHead & "IF (NOT EXISTS(SELECT * FROM tblModelo WHERE NombreModelo = '" & txtNombre.Text.Trim.ToUpper.Replace("'", "''") & "')) "
                sqlQueryHead = sqlQueryHead & "  BEGIN"
                sqlQueryHead = sqlQueryHead & " INSERT INTO tblModelo(NombreModelo) "
                sqlQueryHead = sqlQueryHead & " VALUES('" & txtNombre.Text.Trim.ToString.ToUpper.Replace("'", "''") & "') "
                sqlQueryHead = sqlQueryHead & "END"

            End If
            ismod = False

            Try
                sqlQueryHead = pfExecQuery(sqlQueryHead, Nothing)
                ' Success is judged only by whether the text returned by pfExecQuery contains the
                ' character 0.
                If sqlQueryHead.Contains("0") Then
                    MessageBox.Show("Datos no insertados")
                Else
                    MessageBox.Show("Datos insertados correctamente!")
                End If

            Catch ex As Exception
                MessageBox.Show("Error al insertar")
            End Try

            Try

                Consultar("Select idModelo, NombreModelo as NombreModelo from tblModelo")


            Catch ex As Exception
                MessageBox.Show(ex.Message.ToString)

            End Try
            ' Edit mode ends only after the grid has been reloaded.
            lfHabilitarControles(False)
        End If
    End Sub

    Private Sub Grid_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.CellContentClick

    End Sub
    Private Sub tsbSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub

    Private Sub tsbEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbEliminar.Click
        Dim sqlQueryHead As String = ""


        ' The statement is built here but runs only if the reference check below finds no bien
        ' using this model.
        sqlQueryHead = "DELETE FROM tblModelo where idModelo = '" & idselec & "'"

        ' lfGetDato returns the count as text, and Val turns it into a number for the comparison.
        If (Val(lfGetDato("Select count(bieF_Modelo) as conteo from tblBien where bieF_Modelo = '" & idselec & "'", "conteo")) > 0) Then
            MessageBox.Show("Esta Dato lo contiene algún elemento de la tabla de bienes", "TortebexTrack")
            Exit Sub
        End If
        Try
            sqlQueryHead = pfExecQuery(sqlQueryHead, Nothing)
            If sqlQueryHead.Contains("0") Then
                MessageBox.Show("Operación no realizada")
            Else
                MessageBox.Show("Dato eliminado correctamente!")
            End If
        Catch ex As Exception
            MessageBox.Show("Error al eliminar")
        End Try


        Try

            Consultar("Select idModelo, NombreModelo as NombreModelo from tblModelo")


        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)

        End Try
    End Sub

    Private Sub cmdBusquedaNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBusquedaNext.Click
        Try
            ' Matches names containing the search text anywhere; an empty box gives '%%', which
            ' lists every model.
            Consultar("Select idModelo, NombreModelo as NombreModelo from tblModelo where NombreModelo like '%" & txtbus.Text.Trim().ToUpper.Replace("'", "''") & "%'")


        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)

        End Try
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        Try
            Dim consulta As String = ""


            ' The left join with the IS NULL filter keeps only models that no tblBien row
            ' references, which are the ones Delete would accept.
            consulta = consulta + " Select idModelo , NombreModelo  "
            consulta = consulta + " From [tblModelo]  T1"
            consulta = consulta + " Left Outer Join"
            consulta = consulta + " tblBien T2"
            consulta = consulta + " ON   T1.idModelo  = T2.bieF_Modelo "
            consulta = consulta + " where T2.bieF_Modelo Is null"

            Consultar(consulta)
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)

        End Try
    End Sub

    Private Sub tsbExportarListado_Click(sender As Object, e As EventArgs) Handles tsbExportarListado.Click
        Me.Cursor = Cursors.WaitCursor
        Dim sFile As String = "C:\ControlActivos\CONSULTA.xls"
        Try
            ' The previous export is deleted first; if that fails, usually because the file is
            ' still open, the export stops and the cursor is restored.
            If System.IO.File.Exists(sFile) = True Then
                System.IO.File.Delete(sFile)
            End If
        Catch ex As Exception
            MessageBox.Show("Cierre el documento CONSULTA antes de volver a generar", "TortebexTrack")
            Me.Cursor = Cursors.Arrow
            Exit Sub
        End Try

        ' A grid whose only row is the blank new-entry row counts as empty, so nothing is
        ' exported.
        If Grid.RowCount > 0 AndAlso Not (Grid.RowCount = 1 AndAlso Grid.Rows(0).IsNewRow) Then
            frmAreas.ExportToExcel(Grid, sFile)
        End If
        Try
            ' The file is opened whether or not this run exported anything; if it does not exist,
            ' the error is ignored.
            System.Diagnostics.Process.Start("C:\ControlActivos\CONSULTA.xls")
        Catch ex As Exception

        End Try
        Me.Cursor = Cursors.Default
    End Sub
End Class
