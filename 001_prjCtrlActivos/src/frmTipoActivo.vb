' Maintains the asset-type catalogue in a maximized form. The grid is filled from a join of
' tblTipoActivo with tblClaseActivo and tblperfiles, and entering a grid row copies its values
' into the edit controls and stores its id in idselec. New and Modify switch the form into edit
' mode and set ismod, which Save reads to build either an insert batch or an update batch. Load,
' Save and Delete each rebuild the same listing query and pass it to Consultar. Delete is refused
' while tblBien still references the type, and the listing can be exported to a spreadsheet file
' and opened.
Imports System.Data.SqlClient

Public Class frmTipoActivo

    ''' <summary>
    ''' Set to False by New and True by Modify, read by Save to choose update or insert, then reset
    ''' to False by Save.
    ''' </summary>
    Dim ismod As Boolean = False
    ''' <summary>
    ''' Id of the last grid row entered; it stays "" until RowEnter fires, and it feeds the WHERE
    ''' clause of both update and delete.
    ''' </summary>
    Dim idselec As String = ""

    Private Sub frmTipoActivo_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.WindowState = FormWindowState.Maximized

        ' Starts in browse mode, which also runs the permission check.
        lfHabilitarControles(False)

        ' Save reads these two lists' SelectedValue as the profile and class ids it concatenates
        ' into SQL.
        lfCargarCatalogoID(txtperfil, "idPerfil", "Nombre", "tblPerfiles")

        lfCargarCatalogoID(txtSociedad, "idClaseActivo", "NombreCA", "tblClaseActivo")

        ' Inner joins mean a type whose class or profile row is missing never appears in the grid.
        Dim consulta As String
        consulta = ""
        consulta += " Select idTipoActivo"
        consulta += ",NombreTA as TipoActivo"
        consulta += ",NombreCA as ClaseActivo"
        consulta += ",AvisoGerente,ForzarResguardo,Nombre"
        consulta += " from tblTipoActivo"
        consulta += " INNER JOIN tblClaseActivo"
        consulta += " on tblTipoActivo.idClaseActivo = tblClaseActivo.idClaseActivo"
        consulta += " INNER JOIN tblperfiles"
        consulta += " on tblperfiles.idperfil = tblTipoActivo.idperfil"
        Try
            Consultar(consulta)
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString())
        End Try

        Me.txtNombre.Enabled = False
        Me.txtSociedad.Enabled = False

    End Sub

    ''' <summary>
    ''' Only the name and class text are cleared; the check boxes and profile keep whatever the last
    ''' entered row left.
    ''' </summary>
    Private Sub tsbNuevo_Click(sender As Object, e As EventArgs) Handles tsbNuevo.Click
        ismod = False
        lfHabilitarControles(True)
        txtNombre.Text = ""
        Me.txtSociedad.Text = ""
    End Sub

    ''' <summary>
    ''' True means edit mode: New, Modify, Delete and the grid are disabled and Save and Cancel are
    ''' shown. False restores browse mode.
    ''' </summary>
    Private Sub lfHabilitarControles(pbolEnabled As Boolean)

        Me.tsbNuevo.Enabled = Not pbolEnabled
        Me.tsbModificar.Enabled = Not pbolEnabled
        Me.tsbEliminar.Enabled = Not pbolEnabled
        Me.tsbGuardar.Visible = pbolEnabled
        Me.tsbCancelar.Visible = pbolEnabled
        Me.txtNombre.Enabled = pbolEnabled
        Me.txtSociedad.Enabled = pbolEnabled
        Me.txtNombre.ReadOnly = Not pbolEnabled
        Me.Grid.Enabled = Not pbolEnabled

        If pbolEnabled = False Then
            ' Runs after the toolbar buttons are re-enabled, so any state it sets on them is the
            ' one that stays.
            lfVerificarPermisos(pEnumCatPermisos.epcTipoActivo)
        End If

    End Sub

    ''' <summary>
    ''' Only leaves edit mode; text typed into the controls stays until another row is entered.
    ''' </summary>
    Private Sub tsbCancelar_Click(sender As Object, e As EventArgs) Handles tsbCancelar.Click
        lfHabilitarControles(False)
    End Sub

    Private Sub tsbModificar_Click(sender As Object, e As EventArgs) Handles tsbModificar.Click
        ismod = True
        lfHabilitarControles(True)


    End Sub

    ''' <summary>
    ''' The flag cells are converted to integers to become CheckState, so 1 gives Checked and 0
    ''' gives Unchecked. Any failure, such as a null cell, is swallowed and leaves the remaining
    ''' controls as they were.
    ''' </summary>
    Private Sub lfCargarItemDesdeGrid(pintRowIndex As Integer)

        Try
            Me.txtNombre.Text = Me.Grid.Rows(pintRowIndex).Cells("TipoActivo").Value
            Me.txtNombre.Tag = Me.txtNombre.Text
            Me.txtSociedad.Text = Me.Grid.Rows(pintRowIndex).Cells("ClaseActivo").Value
            Me.txtSociedad.Tag = Me.txtSociedad.Text
            idselec = Me.Grid.Rows(pintRowIndex).Cells("idTipoActivo").Value
            Me.checkaviso.CheckState = CInt(Me.Grid.Rows(pintRowIndex).Cells("AvisoGerente").Value)
            Me.checkforzar.CheckState = CInt(Me.Grid.Rows(pintRowIndex).Cells("ForzarResguardo").Value)
        Catch ex As Exception


        End Try
    End Sub

    ''' <summary>
    ''' This is the only place idselec is set, so Modify and Delete act on the row last entered.
    ''' </summary>
    Private Sub Grid_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles Grid.RowEnter

        lfCargarItemDesdeGrid(e.RowIndex)

    End Sub

    ''' <summary>
    ''' Fills a new DataSet through an adapter and binds its first table. On error a message is
    ''' shown and the grid keeps its previous source.
    ''' </summary>
    Sub Consultar(ByVal consulta As String)
        Dim oData As New AccesoBD
        Dim strConexion As String = ""
        Dim SQL As String = ""
        Dim adp As SqlDataAdapter
        SQL = consulta


        strConexion = oData.Cadena()


        adp = New SqlDataAdapter(SQL, strConexion)
        Dim ds As New DataSet
        Try
            adp.Fill(ds, "tabla1")
            adp.Dispose()
            Me.Grid.DataSource = ds.Tables(0)
        Catch ex As Exception
            adp.Dispose()
            MessageBox.Show(ex.Message)
        End Try

        '/****  OCULTAR COLUMNAS ******/
        Try
            ' One is subtracted from Rows.Count, so 6 grid rows show "Total: 5".
            Me.Grid.Columns("idTipoActivo").Visible = False
            Me.lblTot.Text = "Total: " & (Val(Me.Grid.Rows.Count - 1)).ToString
        Catch ex As Exception

        End Try
    End Sub

    Private Sub tsbGuardar_Click(sender As Object, e As EventArgs) Handles tsbGuardar.Click

        ' The check boxes become 0/1 integers so they can be written straight into the SQL.
        Dim forzarres As Integer = 0
        Dim avisogerente As Integer = 0

        If Me.checkaviso.Checked = True Then
            avisogerente = 1
        End If
        If Me.checkforzar.Checked = True Then
            forzarres = 1
        End If
        ' Both ids must be chosen before any SQL is built. This exit leaves the form in edit mode.
        If Me.txtSociedad.SelectedValue Is Nothing OrElse Me.txtperfil.SelectedValue Is Nothing Then
            MessageBox.Show("Seleccione la clase de activo y el perfil")
            Exit Sub
        End If
        Dim select_query As String = ""

        ' If no row of the chosen class already has this name, the name is updated along with the
        ' class, flags and profile. Otherwise only the class, flags and profile change. Keeping
        ' the same name also hits the ELSE branch, with the same result.
        If ismod = True Then

            ' The name is trimmed, upper-cased and has its quotes doubled, so " d'oro " becomes
            ' 'D''ORO'. The ids are written unquoted.
            select_query += "IF (NOT EXISTS(SELECT * FROM tblTipoActivo WHERE NombreTA = '" & Me.txtNombre.Text.Trim().ToUpper().Replace("'", "''") & "' and idClaseActivo=" & Me.txtSociedad.SelectedValue.ToString() & ")) "
            select_query += "  BEGIN"
            select_query += " UPDATE tblTipoActivo SET NombreTA = '" & Me.txtNombre.Text.Trim().ToUpper().Replace("'", "''") & "', idClaseActivo = " & Val(Me.txtSociedad.SelectedValue.ToString()) & ",AvisoGerente=" & avisogerente & ",ForzarResguardo=" & forzarres & ",idperfil=" & Me.txtperfil.SelectedValue.ToString() & " "
            select_query += " WHERE idTipoActivo = " & idselec
            select_query += " END"
            select_query += " ELSE "
            select_query += " BEGIN"
            select_query += " UPDATE tblTipoActivo SET idClaseActivo = " & Val(Me.txtSociedad.SelectedValue.ToString()) & " ,AvisoGerente=" & avisogerente & ",ForzarResguardo=" & forzarres & ",idperfil=" & Me.txtperfil.SelectedValue.ToString() & " "
            select_query += " WHERE idTipoActivo = " & idselec
            select_query += " END"

        Else

            ' The insert runs only when the name/class pair is new. Otherwise the batch does
            ' nothing.
            select_query += "IF (NOT EXISTS(SELECT * FROM tblTipoActivo WHERE NombreTA = '" & Me.txtNombre.Text.Trim().ToUpper().Replace("'", "''") & "' and idClaseActivo=" & Me.txtSociedad.SelectedValue.ToString() & ")) "
            select_query += "  BEGIN"
            select_query += " INSERT INTO tblTipoActivo(NombreTA, idClaseActivo,AvisoGerente,ForzarResguardo,idperfil) "
            select_query += " VALUES('" & txtNombre.Text.Trim().ToString().ToUpper().Replace("'", "''") & "', " & Val(txtSociedad.SelectedValue.ToString()) & "," & avisogerente & "," & forzarres & "," & Me.txtperfil.SelectedValue.ToString() & ") "
            select_query += "END"
        End If

        ' Reset before executing, so a later Save inserts unless Modify is pressed again.
        ismod = False

        Dim consulta As String
        Try
            ' Any "0" character in the text returned by pfExecQuery is reported as failure.
            select_query = pfExecQuery(select_query, Nothing)
            If select_query.Contains("0") Then
                MessageBox.Show("Datos no insertados")
            Else
                MessageBox.Show("Datos insertados correctamente!")
            End If

        Catch ex As Exception
            MessageBox.Show("Error al insertar")
        End Try

        consulta = ""
        consulta += " Select idTipoActivo"
        consulta += ",NombreTA as TipoActivo"
        consulta += ",NombreCA as ClaseActivo"
        consulta += ",AvisoGerente,ForzarResguardo,Nombre"
        consulta += " from tblTipoActivo"
        consulta += " INNER JOIN tblClaseActivo"
        consulta += " on tblTipoActivo.idClaseActivo = tblClaseActivo.idClaseActivo"
        consulta += " INNER JOIN tblperfiles"
        consulta += " on tblperfiles.idperfil = tblTipoActivo.idperfil"
        Try
            Consultar(consulta)
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString())
        End Try

        ' Browse mode is restored only after the grid has been refreshed.
        lfHabilitarControles(False)
    End Sub

    Private Sub Grid_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles Grid.CellContentClick

    End Sub

    Private Sub tsbSalir_Click(sender As Object, e As EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub


    Private Sub tsbEliminar_Click(sender As Object, e As EventArgs) Handles tsbEliminar.Click
        Dim select_query As String = ""
        ' Here the id is compared as a quoted string.
        select_query = "DELETE FROM tblTipoActivo where idTipoActivo = '" & idselec & "'"

        ' Deletion is blocked when any tblBien row's bieF_Tipo_Activo equals the selected id.
        If Val(lfGetDato("Select count(bieF_Tipo_Activo) as conteo from tblBien where bieF_Tipo_Activo = '" & idselec & "'", "conteo")) > 0 Then
            MessageBox.Show("Este Dato lo contiene algún elemento de la tabla de Bienes", "TortebexTrack")
            Exit Sub
        End If

        Dim consulta As String
        Try
            select_query = pfExecQuery(select_query, Nothing)
            ' Uses the same "0" test on the result as Save.
            If select_query.Contains("0") Then
                MessageBox.Show("Operación no realizada")
            Else
                MessageBox.Show("Dato eliminado correctamente!")
            End If
        Catch ex As Exception
            MessageBox.Show("Error al eliminar")
        End Try
        consulta = ""
        consulta += " Select idTipoActivo"
        consulta += ",NombreTA as TipoActivo"
        consulta += ",NombreCA as ClaseActivo"
        consulta += ",AvisoGerente,ForzarResguardo,Nombre"
        consulta += " from tblTipoActivo"
        consulta += " INNER JOIN tblClaseActivo"
        consulta += " on tblTipoActivo.idClaseActivo = tblClaseActivo.idClaseActivo"
        consulta += " INNER JOIN tblperfiles"
        consulta += " on tblperfiles.idperfil = tblTipoActivo.idperfil"
        Try
            Consultar(consulta)
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString())
        End Try
    End Sub

    Private Sub tsbExportarListado_Click(sender As Object, e As EventArgs) Handles tsbExportarListado.Click
        'Manejo de la interfaz de usuario
        Me.Cursor = Cursors.WaitCursor

        ' The file is deleted first so the export writes a fresh copy. If deletion fails, for
        ' example because the file is open, the export stops and the cursor is restored.
        Dim rutadoc As String = "C:\ControlActivos\CONSULTA.xls"
        'Eliminar el archivo si existe en el directorio
        Try
            If System.IO.File.Exists(rutadoc) Then
                System.IO.File.Delete(rutadoc)
            End If
        Catch ioEx As Exception
            MessageBox.Show("Cierre el documento CONSULTA antes de volver a generar", "TortebexTrack")
            Me.Cursor = Cursors.Arrow
            Exit Sub
        End Try
        ' The export runs only when the grid has rows, but opening the file is still attempted and
        ' any failure is ignored.
        If Me.Grid.RowCount > 0 Then
            My.Forms.frmAreas.ExportToExcel(Me.Grid, rutadoc)
        End If
        'Abrir el archivo
        Try
            System.Diagnostics.Process.Start("C:\ControlActivos\CONSULTA.xls")
        Catch ex As Exception
        End Try
        'Manejo de la interfaz de usuario
        Me.Cursor = Cursors.Default
    End Sub
End Class
