Imports TortebexInfoSystem
Imports System.Data.SqlClient

Public Class frmUnidadNegocio
    ''' <summary>
    ''' True only between Modificar and the next Guardar or Cancelar; Guardar builds an UPDATE when
    ''' it is set and an INSERT otherwise.
    ''' </summary>
    Dim ismod As Boolean = False
    ''' <summary>
    ''' Id of the grid row entered last, set by lfCargarItemDesdeGrid and placed into the UPDATE,
    ''' DELETE and reference-count statements.
    ''' </summary>
    Dim idselec As String = ""


    Private Sub frmUnidadNegocio_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.WindowState = FormWindowState.Maximized
        ' Starts in browse mode; passing False also runs the permission check.
        lfHabilitarControles(False)

        ' The combo's value member is idEmpresa, which Guardar reads through SelectedValue.
        mdlFunciones.lfCargarCatalogoID(Me.txtSociedad, "idEmpresa", "NombreEmpresa", "tblEmpresa")
        Dim Consult As String = ""

        ' lfCargarItemDesdeGrid reads cells by these aliases (UnidadNegocio, CentroBeneficoSAP,
        ' Importar_Bienes), and the same query is repeated in save, delete and search, so a
        ' renamed column must change in all of them. The inner join leaves out units whose
        ' idEmpresa matches no company.
        Consult &= " Select idUnidadNegocio"
        Consult &= ",NombreUN as UnidadNegocio"
        Consult &= ",NombreEmpresa"
        Consult &= ",CBSAP as CentroBeneficoSAP"
        Consult &= ",isBodega "
        Consult &= ",Exportar as Importar_Bienes "
        Consult &= " from tblUnidadNegocio"
        Consult &= " INNER JOIN tblEmpresa"
        Consult &= " on tblUnidadNegocio.idEmpresa = tblEmpresa.idEmpresa"

        Try
            Call Consultar(Consult)
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        End Try

        txtNombre.Enabled = False
        txtSociedad.Enabled = False
    End Sub

    Private Sub tsbNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbNuevo.Click
        lfHabilitarControles(True)
        ' txtcb and both check boxes keep the last entered row's values, so a new record is saved
        ' with them unless the user changes them.
        txtNombre.Text = ""
        txtSociedad.Text = ""
    End Sub

    ''' <summary>
    ''' Browse mode enables Nuevo, Modificar and Eliminar and the grid; edit mode enables the name
    ''' and company fields and shows Guardar and Cancelar. txtcb and the check boxes are not toggled
    ''' here.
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

        ' With the grid disabled, no row change can reload the fields or idselec during an edit.
        Me.Grid.Enabled = Not pbolEnabled

        If pbolEnabled = False Then
            ' Runs last so the permission rules can override the button states set above.
            lfVerificarPermisos(pEnumCatPermisos.epcUnidadNegocio)
        End If
    End Sub

    Private Sub tsbCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbCancelar.Click
        ' Field edits are not reverted; they stay until another row is entered.
        ismod = False
        lfHabilitarControles(False)
    End Sub

    Private Sub tsbModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbModificar.Click
        ismod = True
        lfHabilitarControles(True)
    End Sub

    ''' <summary>
    ''' The Tag properties keep the loaded name and company text. The outer Catch swallows any
    ''' failure, so the fields can be left partly loaded.
    ''' </summary>
    Private Sub lfCargarItemDesdeGrid(ByVal pintRowIndex As Integer)
        Try

            txtNombre.Text = Me.Grid.Rows(pintRowIndex).Cells("UnidadNegocio").Value
            Me.txtNombre.Tag = Me.txtNombre.Text

            txtSociedad.Text = Me.Grid.Rows(pintRowIndex).Cells("NombreEmpresa").Value
            Me.txtSociedad.Tag = Me.txtSociedad.Text
            idselec = Me.Grid.Rows(pintRowIndex).Cells("idUnidadNegocio").Value

            ' Convert.ToString turns a DBNull cell into an empty string instead of failing.
            Me.txtcb.Text = Convert.ToString(Me.Grid.Rows(pintRowIndex).Cells("CentroBeneficoSAP").Value)

            Try
                ' A cell that cannot convert to Boolean, such as DBNull, leaves the box unchecked.
                Me.checkbodega.Checked = Me.Grid.Rows(pintRowIndex).Cells("isBodega").Value
            Catch ex As Exception
                Me.checkbodega.Checked = False
            End Try

            Try
                Me.Checkimportar.Checked = Me.Grid.Rows(pintRowIndex).Cells("Importar_Bienes").Value
            Catch ex As Exception
                Me.Checkimportar.Checked = False
            End Try

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Fires each time the current row changes, keeping the edit fields and idselec in step with
    ''' the selection.
    ''' </summary>
    Private Sub Grid_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.RowEnter
        lfCargarItemDesdeGrid(e.RowIndex)
    End Sub

    ''' <summary>
    ''' Fills a DataSet from the AccesoBD connection string and binds its first table. If Fill
    ''' fails, the error is shown and the grid keeps its previous source.
    ''' </summary>
    Sub Consultar(ByVal consulta As String)

        Dim conx As AccesoBD = New AccesoBD
        Dim StrConex As String = ""
        Dim strComando As String = ""
        strComando = consulta
        StrConex = conx.Cadena
        Dim dataadapter1 As SqlClient.SqlDataAdapter = New SqlDataAdapter(strComando, StrConex)
        Dim ds1 As New DataSet

        Try

            dataadapter1.Fill(ds1, "tabla1")
            dataadapter1.Dispose()

            Me.Grid.DataSource = ds1.Tables(0)

        Catch ex As Exception
            dataadapter1.Dispose()
            MessageBox.Show(ex.Message)
        End Try

        Try
            Me.Grid.Columns("idUnidadNegocio").Visible = False
            ' Subtracts one for a trailing new-row line. With 5 data rows plus that line,
            ' Rows.Count is 6 and the label reads "Total: 5". Errors here, such as a missing id
            ' column after a failed load, are ignored.
            lblTot.Text = "Total: " & (Val(Grid.Rows.Count - 1)).ToString
        Catch ex As Exception

        End Try

    End Sub

    Private Sub tsbGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbGuardar.Click

        ' The check boxes become 0 or 1 and are concatenated into the SQL as numbers.
        Dim bod As Integer = 0
        Try
            If Me.checkbodega.Checked Then
                bod = 1
            End If
        Catch ex As Exception
        End Try

        Dim importar As Integer = 0
        Try
            If Me.Checkimportar.Checked Then
                importar = 1
            End If
        Catch ex As Exception
        End Try

        ' A blank name does nothing: no message is shown and the form stays in edit mode.
        If Me.txtNombre.Text.Trim.Length > 0 Then
            ' Quotes are doubled so the text stays inside its SQL literal, e.g. d'oro becomes
            ' D''ORO.
            Dim nombre As String = Me.txtNombre.Text.Trim.ToUpper.Replace("'", "''")
            Dim cb As String = Me.txtcb.Text.Trim.ToUpper.Replace("'", "''")
            Dim cad As String = ""
            ' If no row has the new name, every field is updated. Otherwise the name is left
            ' unchanged and only company, SAP centre and flags are written. An unchanged name
            ' matches the row itself and takes the second branch, which gives the same result.
            If ismod Then
                cad &= "IF (NOT EXISTS(SELECT * FROM tblUnidadNegocio WHERE NombreUN = '" & nombre & "')) "
                cad &= "  BEGIN"
                cad &= " UPDATE tblUnidadNegocio SET NombreUN = '" & nombre & "', idEmpresa = " & Val(Me.txtSociedad.SelectedValue.ToString()) & ", CBSAP = '" & cb & "', isBodega = " & bod & ", Exportar = " & importar
                cad &= " WHERE idUnidadNegocio = " & idselec
                cad &= " END"
                cad &= " ELSE "
                cad &= " BEGIN"
                cad &= " UPDATE tblUnidadNegocio SET idEmpresa = " & Val(Me.txtSociedad.SelectedValue.ToString()) & ", CBSAP = '" & cb & "', isBodega= " & bod & ", Exportar = " & importar
                cad &= " WHERE idUnidadNegocio = " & idselec
                cad &= " END"
            Else
                ' Only the insert path checks that a company is chosen.
                If Me.txtSociedad.SelectedValue Is Nothing Then
                    MessageBox.Show("Seleccione una sociedad")
                    Exit Sub
                End If
                ' The insert runs only if no row already has this name; a duplicate name inserts
                ' nothing.
                cad &= "IF (NOT EXISTS(SELECT * FROM tblUnidadNegocio WHERE NombreUN = '" & nombre & "')) "
                cad &= "  BEGIN"
                cad &= " INSERT INTO tblUnidadNegocio(NombreUN, idEmpresa, CBSAP, isBodega,Exportar) "
                cad &= " VALUES('" & nombre & "', " & Val(Me.txtSociedad.SelectedValue.ToString()) & ", '" & cb & "', " & bod & ", " & importar & ") "
                cad &= "END"
            End If
            ' Cleared before execution, so the next save is an insert whatever the outcome.
            ismod = False

            Try
                cad = pfExecQuery(cad, Nothing)
                ' Any returned text containing the character 0 is reported as failure.
                If cad.Contains("0") Then
                    MessageBox.Show("Datos no insertados")
                Else
                    MessageBox.Show("Datos insertados correctamente!")
                End If

            Catch ex As Exception
                MessageBox.Show("Error al insertar")
            End Try

            ' The grid reloads and the form returns to browse mode whether or not the save
            ' succeeded.
            Dim Consult As String = ""

            Consult &= " Select idUnidadNegocio"
            Consult &= ",NombreUN as UnidadNegocio"
            Consult &= ",NombreEmpresa"
            Consult &= ",CBSAP as CentroBeneficoSAP"
            Consult &= ",isBodega"
            Consult &= ",Exportar as Importar_Bienes "
            Consult &= " from tblUnidadNegocio"
            Consult &= " INNER JOIN tblEmpresa"
            Consult &= " on tblUnidadNegocio.idEmpresa = tblEmpresa.idEmpresa"

            Try
                Call Consultar(Consult)
            Catch ex As Exception
                MessageBox.Show(ex.Message.ToString)
            End Try

            lfHabilitarControles(False)
        End If
    End Sub

    Private Sub Grid_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Grid.CellContentClick

    End Sub

    Private Sub tsbSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub

    Private Sub GroupBox1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox1.Enter

    End Sub

    Private Sub cmdBusquedaNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBusquedaNext.Click
        Try
            Dim Consult As String = ""

            Consult &= " Select idUnidadNegocio"
            Consult &= ",NombreUN as UnidadNegocio"
            Consult &= ",NombreEmpresa"
            Consult &= ",CBSAP as CentroBeneficoSAP"
            Consult &= ",isBodega"
            Consult &= ",Exportar as Importar_Bienes "
            Consult &= " from tblUnidadNegocio"
            Consult &= " INNER JOIN tblEmpresa"
            Consult &= " on tblUnidadNegocio.idEmpresa = tblEmpresa.idEmpresa"
            ' Matches the upper-cased search text anywhere in the name; an empty box becomes '%%',
            ' which returns all units.
            Consult &= " where NombreUN like '%" & Me.txtbus.Text.Trim.ToUpper.Replace("'", "''") & "%'"

            Call Consultar(Consult)

        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        End Try
    End Sub

    Private Sub tsbEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbEliminar.Click
        Dim Delete As String = ""
        ' Built first but executed only after both reference checks pass.
        Delete = "DELETE FROM tblUnidadNegocio where idUnidadNegocio = '" & idselec & "'"

        ' Val turns the returned count text into a number, and text with no leading digits gives
        ' 0, which lets the delete go ahead. tblEdificio holds the reference in column idUN.
        Dim canedificio As Double = Val(lfGetDato("Select count(idUN) as conteo from tblEdificio where idUN = '" & idselec & "'", "conteo"))
        If canedificio > 0 Then
            MessageBox.Show("Este Dato lo contiene algún elemento de la tabla de Edificios", "TortebexTrack")
            Exit Sub
        End If

        Dim cantipo As Double = Val(lfGetDato("Select count(idUnidadNegocio) as conteo from tblCentroCostos where idUnidadNegocio = '" & idselec & "'", "conteo"))
        If cantipo > 0 Then
            MessageBox.Show("Este Dato lo contiene algún elemento de la tabla de Centro de Costos", "TortebexTrack")
            Exit Sub
        End If

        Try
            Delete = pfExecQuery(Delete, Nothing)
            ' Uses the same rule as Guardar: text containing 0 means the operation failed.
            If Delete.Contains("0") Then
                MessageBox.Show("Operación no realizada")
            Else
                MessageBox.Show("Dato eliminado correctamente!")
            End If
        Catch ex As Exception
            MessageBox.Show("Error al eliminar")
        End Try

        Try

            Dim Consult As String = ""

            Consult &= " Select idUnidadNegocio"
            Consult &= ",NombreUN as UnidadNegocio"
            Consult &= ",NombreEmpresa"
            Consult &= ",CBSAP as CentroBeneficoSAP"
            Consult &= ",isBodega "
            Consult &= ",Exportar as Importar_Bienes "
            Consult &= " from tblUnidadNegocio"
            Consult &= " INNER JOIN tblEmpresa"
            Consult &= " on tblUnidadNegocio.idEmpresa = tblEmpresa.idEmpresa"

            Try
                Call Consultar(Consult)
            Catch ex As Exception
                MessageBox.Show(ex.Message.ToString)
            End Try

        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
        End Try
    End Sub

    Private Sub tsbExportarListado_Click(sender As Object, e As EventArgs) Handles tsbExportarListado.Click
        Me.Cursor = Cursors.WaitCursor
        ' Fixed output path; each export overwrites the previous file.
        Dim FileToCreate As String = "C:\ControlActivos\CONSULTA.xls"

        Try
            ' If the old file cannot be deleted, for example while it is open, the export stops
            ' and the cursor is reset.
            If System.IO.File.Exists(FileToCreate) Then System.IO.File.Delete(FileToCreate)
        Catch
            MessageBox.Show("Cierre el documento CONSULTA antes de volver a generar", "TortebexTrack")
            Me.Cursor = Cursors.Arrow
            Exit Sub
        End Try

        ' Exports only when the grid holds at least one row besides the new-row line; the export
        ' routine belongs to frmAreas.
        If Me.Grid.RowCount > 0 AndAlso Not (Me.Grid.RowCount = 1 AndAlso Me.Grid.Rows(0).IsNewRow) Then
            My.Forms.frmAreas.ExportToExcel(Me.Grid, FileToCreate)
        End If

        Try
            ' Opens the file with its default application. Errors are ignored, including when
            ' nothing was exported and the file is missing.
            System.Diagnostics.Process.Start("C:\ControlActivos\CONSULTA.xls")
        Catch ex As Exception

        End Try

        Me.Cursor = Cursors.Default
    End Sub
End Class
