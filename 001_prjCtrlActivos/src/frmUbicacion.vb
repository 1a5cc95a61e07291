' Maintains the location catalog stored in tblUbicacion, each location tied to a region from
' tblRegion. Consultar loads the joined location and region list into Grid. Entering a row copies
' its values into the edit boxes and its id into idselec. The toolbar switches the form between
' browse and edit modes, and the ismod flag decides whether saving updates that row or inserts a
' new one. Save, delete and the initial load all rebuild the full list, while the search button
' reloads it filtered by name.
Imports System.Data.SqlClient
Public Class frmUbicacion
    ''' <summary>
    ''' Set only by Modificar, and cleared by Cancelar and by each save attempt, so a later save
    ''' goes back to inserting.
    ''' </summary>
    Dim ismod As Boolean = False
    ''' <summary>
    ''' Id of the row last entered in Grid, written by lfCargarItemDesdeGrid and used by save and
    ''' delete to target that row.
    ''' </summary>
    Dim idselec As String = ""
    Private Sub frmUbicacion_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        WindowState = FormWindowState.Maximized
        lfHabilitarControles(False)
        lfCargarCatalogoID(txtSociedad, "idRegion", "NombreRegion", "tblRegion")

        Dim strSQL As String = ""
        strSQL = strSQL & " Select idUbicacion"
        strSQL = strSQL & ",NombreUbicacion as Ubicacion"
        strSQL = strSQL & ",NombreRegion as NombreRegion"
        strSQL = strSQL & " from tblUbicacion"
        strSQL = strSQL & " INNER JOIN tblRegion"
        strSQL = strSQL & " on tblUbicacion.idRegion = tblRegion.idRegion"
        Try
            Consultar(strSQL)

        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        End Try


        txtNombre.Enabled = False
        txtSociedad.Enabled = False
    End Sub

    Private Sub tsbNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbNuevo.Click
        lfHabilitarControles(True)
        txtNombre.Text = ""
        txtSociedad.Text = ""
    End Sub

    ''' <summary>
    ''' Switches between edit mode (True: boxes editable, Guardar and Cancelar shown, grid and other
    ''' buttons locked) and browse mode (False: the reverse).
    ''' </summary>
    Private Sub lfHabilitarControles(ByVal pbolEnabled As Boolean)

        tsbNuevo.Enabled = Not pbolEnabled
        tsbModificar.Enabled = Not pbolEnabled
        tsbEliminar.Enabled = Not pbolEnabled
        tsbGuardar.Visible = pbolEnabled
        tsbCancelar.Visible = pbolEnabled
        txtNombre.Enabled = pbolEnabled
        txtSociedad.Enabled = pbolEnabled
        txtNombre.ReadOnly = Not pbolEnabled
        Grid.Enabled = Not pbolEnabled

        ' lfVerificarPermisos runs only on the way back to browse mode, after the buttons have
        ' been re-enabled here.
        If pbolEnabled = False Then
            lfVerificarPermisos(pEnumCatPermisos.epcUbicacion)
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
    ''' Tag keeps the loaded text next to the visible value. Any error, such as an empty cell that
    ''' cannot become a string or a bad row index, is swallowed and leaves earlier values in place.
    ''' </summary>
    Private Sub lfCargarItemDesdeGrid(ByVal pintRowIndex As Integer)

        Try
            txtNombre.Text = Grid.Rows(pintRowIndex).Cells("Ubicacion").Value
            txtNombre.Tag = txtNombre.Text

            txtSociedad.Text = Grid.Rows(pintRowIndex).Cells("NombreRegion").Value
            txtSociedad.Tag = txtSociedad.Text

            idselec = Grid.Rows(pintRowIndex).Cells("idUbicacion").Value

        Catch ex As Exception

        End Try
    End Sub

    Private Sub Grid_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.RowEnter
        lfCargarItemDesdeGrid(e.RowIndex)
    End Sub
    ''' <summary>
    ''' Fills a new DataSet through a SqlDataAdapter on the connection string from AccesoBD.Cadena
    ''' and binds its first table to Grid. If the fill fails, the message is shown and the grid
    ''' keeps its previous source.
    ''' </summary>
    Public Sub Consultar(ByVal consulta As String)
        Dim obj As New AccesoBD
        Dim conexion As String = ""
        Dim sql As String = ""
        sql = consulta


        conexion = obj.Cadena()

        Dim adap As New SqlDataAdapter(sql, conexion)
        Dim datsListadoEdificacion As New DataSet

        Try
            adap.Fill(datsListadoEdificacion, "tabla1")
            adap.Dispose()

            Grid.DataSource = datsListadoEdificacion.Tables(0)

        Catch ex As Exception
            adap.Dispose()
            MessageBox.Show(ex.Message)
        End Try

        ' Errors here are ignored, for example when the id column is missing because the fill
        ' failed.
        Try
            Grid.Columns("idUbicacion").Visible = False
            ' Shows the grid row count minus one, so 5 grid rows give "Total: 4".
            lblTot.Text = "Total: " & Val(Grid.Rows.Count - 1).ToString

        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' A blank name does nothing and leaves the form in edit mode. The name is trimmed, upper-cased
    ''' and has its quotes doubled before it goes into the SQL.
    ''' </summary>
    Private Sub tsbGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbGuardar.Click
        If txtNombre.Text.Trim.Length > 0 Then
            If txtSociedad.SelectedValue Is Nothing Then
                MessageBox.Show("Error al insertar")
                Exit Sub
            End If
            Dim Ssql As String = ""


            ' When editing, if no row already has the new name, both name and region are updated.
            ' Otherwise only the region changes, so renaming a row to an existing name such as
            ' "NORTE" keeps its old name but still moves it to the chosen region.
            If ismod = True Then
                Ssql = Ssql & "IF (NOT EXISTS(SELECT * FROM tblUbicacion WHERE NombreUbicacion = " & "'" & txtNombre.Text.Trim.ToUpper.Replace("'", "''") & "'" & ")) "
                Ssql = Ssql & "  BEGIN"
                Ssql = Ssql & " UPDATE tblUbicacion SET NombreUbicacion = '" & txtNombre.Text.Trim.ToUpper.Replace("'", "''") & "'" & ", idRegion = " & Val(txtSociedad.SelectedValue.ToString) & " "
                Ssql = Ssql & " WHERE idUbicacion = " & idselec
                Ssql = Ssql & " END"
                Ssql = Ssql & " ELSE "
                Ssql = Ssql & " BEGIN"
                Ssql = Ssql & " UPDATE tblUbicacion SET idRegion = " & Val(txtSociedad.SelectedValue.ToString) & " "
                Ssql = Ssql & " WHERE idUbicacion = " & idselec
                Ssql = Ssql & " END"
            Else
                ' When inserting, the whole insert is skipped if the name already exists.
                Ssql = Ssql & "IF (NOT EXISTS(SELECT * FROM tblUbicacion WHERE NombreUbicacion = " & "'" & txtNombre.Text.Trim.ToUpper.Replace("'", "''") & "'" & ")) "
                Ssql = Ssql & "  BEGIN"
                Ssql = Ssql & " INSERT INTO tblUbicacion(NombreUbicacion, idRegion) "
                Ssql = Ssql & " VALUES(" & "'" & txtNombre.Text.Trim.ToString.ToUpper.Replace("'", "''") & "', " & Val(txtSociedad.SelectedValue.ToString) & ") "
                Ssql = Ssql & "END"

            End If
            ' Cleared before the query runs, so a failed save still returns the form to insert
            ' mode.
            ismod = False

            Try
                Ssql = pfExecQuery(Ssql, Nothing)

                ' Any "0" character in the string returned by pfExecQuery is reported as a
                ' failure.
                If Ssql.Contains("0") Then
                    MessageBox.Show("Datos no insertados")
                Else
                    MessageBox.Show("Datos insertados correctamente!")
                End If

            Catch ex As Exception
                MessageBox.Show("Error al insertar")
            End Try

            Dim strSQL As String = ""
            strSQL = strSQL & " Select idUbicacion"
            strSQL = strSQL & ",NombreUbicacion as Ubicacion"
            strSQL = strSQL & ",NombreRegion as NombreRegion"
            strSQL = strSQL & " from tblUbicacion"
            strSQL = strSQL & " INNER JOIN tblRegion"
            strSQL = strSQL & " on tblUbicacion.idRegion = tblRegion.idRegion"
            Try
                Consultar(strSQL)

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

  
    Private Sub cmdBusquedaNext_Click(sender As Object, e As EventArgs) Handles cmdBusquedaNext.Click

        Try
            Dim strSQL As String = ""
            strSQL = strSQL & " Select idUbicacion"
            strSQL = strSQL & ",NombreUbicacion as Ubicacion"
            strSQL = strSQL & ",NombreRegion as NombreRegion"
            strSQL = strSQL & " from tblUbicacion"
            strSQL = strSQL & " INNER JOIN tblRegion"
            strSQL = strSQL & " on tblUbicacion.idRegion = tblRegion.idRegion where NombreUbicacion like " & "'%" & txtbus.Text.Trim.ToUpper.Replace("'", "''") & "%'"
            Consultar(strSQL)

        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Refuses to delete while any tblEdificio row still points at idselec, counted through
    ''' lfGetDato and converted with Val. After the delete is attempted the full list is reloaded,
    ''' but the form's mode is left as it was.
    ''' </summary>
    Private Sub tsbEliminar_Click(sender As Object, e As EventArgs) Handles tsbEliminar.Click
        Dim Ssql As String = ""
        Ssql = "DELETE FROM tblUbicacion where idUbicacion = " & "'" & idselec & "'"


        If Val(lfGetDato("Select count(NombreEdificio) as conteo from tblEdificio where idUbicacion = " & "'" & idselec & "'", "conteo")) > 0 Then
            MessageBox.Show("Este Dato lo contiene algún elemento de la tabla de Edificio", "TortebexTrack")
            Exit Sub
        End If

        Try
            Ssql = pfExecQuery(Ssql, Nothing)

            If Ssql.Contains("0") Then
                MessageBox.Show("Operación no realizada")
            Else
                MessageBox.Show("Dato eliminado correctamente!")
            End If

        Catch ex As Exception
            MessageBox.Show("Error al eliminar")
        End Try

        Dim strSQL As String = ""
        strSQL = strSQL & " Select idUbicacion"
        strSQL = strSQL & ",NombreUbicacion as Ubicacion"
        strSQL = strSQL & ",NombreRegion as NombreRegion"
        strSQL = strSQL & " from tblUbicacion"
        strSQL = strSQL & " INNER JOIN tblRegion"
        strSQL = strSQL & " on tblUbicacion.idRegion = tblRegion.idRegion"
        Try
            Consultar(strSQL)

        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        End Try
    End Sub
End Class
