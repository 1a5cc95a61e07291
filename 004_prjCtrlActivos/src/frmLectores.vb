' Lets the user keep a list of readers, each with a description, IP address, port, level and
' active flag: the grid lists them and the text fields edit one at a time. Data access here goes
' through prjNegocios.cLectores: pcfBuscarRS fills the grid, pcfBuscar loads one record, and
' pcfGuardar, pcfModificar or pcfEliminar write changes. The form switches between a browse mode
' (grid plus New, Modify and Delete) and an edit mode (fields plus Save and Cancel) through
' plHabilitarControles. lblID carries the record id from loading to saving, and an empty or zero
' id means a new record.
Imports prjNegocios.cLectores
Imports AxMSFlexGridLib

Public Class frmLectores

#Region "Declaraciones Globales"

#End Region

#Region "Subs y Funciones del Formulario"

    ''' <summary>
    ''' On load the fields are cleared, browse mode is set (0 converts to False) and the grid is
    ''' filled.
    ''' </summary>
    Private Sub frmLectoresH(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        plLimpiarControles()
        plHabilitarControles(0)
        plCargarGrid()
    End Sub

    'Habilita o desabilita controles en el formulario
    Public Sub plHabilitarControles(ByVal pbolEnabled As Boolean)
        ' Callers pass 0 or 1, which convert to False or True. The edit fields follow the flag
        ' while the grid and browse buttons take its inverse, so the two sets are never active
        ' together.
        txtDescripcion.Enabled = pbolEnabled
        txtIP.Enabled = pbolEnabled
        txtPuerto.Enabled = pbolEnabled
        numNivel.Enabled = pbolEnabled
        CheckBox1.Enabled = pbolEnabled

        grdGrid.Enabled = Not pbolEnabled
        tsbNuevo.Enabled = Not pbolEnabled
        tsbModificar.Enabled = Not pbolEnabled
        tsbEliminar.Enabled = Not pbolEnabled

        tsbGuardar.Visible = pbolEnabled
        tsbCancelar.Visible = pbolEnabled
    End Sub

    'Rellena el grid con todos los registros
    Public Sub plCargarGrid()
        Dim cnlLectores As New prjNegocios.cLectores
        Dim rsRecordSet As ADODB.Recordset
        Dim i As Short

        ' Row 0 is the header; column 0 holds the id at width 0, hidden but still read by
        ' Modificar and Eliminar.
        grdGrid.Cols = 5
        grdGrid.Rows = 1
        grdGrid.FixedCols = 0
        grdGrid.set_TextMatrix(0, 0, "Id")
        grdGrid.set_TextMatrix(0, 1, "Descripcion")
        grdGrid.set_TextMatrix(0, 2, "Direccion IP")
        grdGrid.set_TextMatrix(0, 3, "Puerto")
        grdGrid.set_TextMatrix(0, 4, "Nivel")
        grdGrid.set_ColWidth(0, 0)
        grdGrid.set_ColWidth(1, 1800)
        grdGrid.set_ColWidth(2, 1275)
        grdGrid.set_ColWidth(3, 630)
        grdGrid.set_ColWidth(4, 555)

        rsRecordSet = cnlLectores.pcfBuscarRS(0)

        ' With no recordset the grid keeps only the header row set above.
        If rsRecordSet Is Nothing Then
            Exit Sub
        End If

        ' One row per record plus the header, e.g. 3 records give 4 rows filled at indexes 1 to 3;
        ' i is a Short, so it can reach at most 32767.
        grdGrid.Rows = rsRecordSet.RecordCount + 1
        i = 1

        While rsRecordSet.EOF = False
            grdGrid.set_TextMatrix(i, 0, Val(pfCampo(rsRecordSet, "lecId")))
            grdGrid.set_TextMatrix(i, 1, pfCampo(rsRecordSet, "lecDescripcion"))
            grdGrid.set_TextMatrix(i, 2, pfCampo(rsRecordSet, "lecIP"))
            grdGrid.set_TextMatrix(i, 3, pfCampo(rsRecordSet, "lecPuerto"))
            grdGrid.set_TextMatrix(i, 4, Val(pfCampo(rsRecordSet, "lecNivel")))
            i += 1
            rsRecordSet.MoveNext()
        End While
    End Sub

    'Recupera un registro y los asigna en los controles
    Public Sub plCargarItem(ByVal plngId As Long)
        Dim cnlLectores As New prjNegocios.cLectores
        cnlLectores.Id = plngId
        cnlLectores.pcfBuscar()

        ' An Id of 0 after the lookup is taken as not found, so the fields are emptied instead of
        ' filled.
        If cnlLectores.Id = 0 Then
            plLimpiarControles()
        Else
            lblID.Text = cnlLectores.Id
            txtDescripcion.Text = cnlLectores.Descripcion
            txtIP.Text = cnlLectores.IP
            txtPuerto.Text = cnlLectores.Puerto
            numNivel.Value = cnlLectores.Nivel
            CheckBox1.Checked = cnlLectores.Activo
        End If

    End Sub

    'Limpia los controles.
    Public Sub plLimpiarControles()
        lblID.Text = ""
        txtDescripcion.Text = ""
        txtIP.Text = ""
        txtPuerto.Text = ""
        numNivel.Text = 0
        CheckBox1.Checked = False
    End Sub

#End Region

#Region "Eventos de Botones Barra"

    Private Sub tsbNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbNuevo.Click
        plLimpiarControles()
        ' lblID stays empty, so plGuardar will insert rather than update.
        plHabilitarControles(1)
        txtDescripcion.Focus()
    End Sub

    'Boton Modificar
    Private Sub tsbModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbModificar.Click
        ' A grid with only the header has no record to edit.
        If grdGrid.Rows <= 1 Then
            Exit Sub
        End If
        ' Reads the hidden id of the selected row; Val gives 0 for text that is not numeric.
        plCargarItem(Val(grdGrid.get_TextMatrix(grdGrid.Row, 0)))
        plHabilitarControles(1)
        txtDescripcion.Focus()
    End Sub

    'Boton eliminar.
    Private Sub tsbEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbEliminar.Click
        Dim vMsg As MsgBoxResult
        Dim pcllectores As New prjNegocios.cLectores

        If grdGrid.Rows <= 1 Then
            Exit Sub
        End If

        ' The header cell "Id" gives Val 0, so this also stops the header row from being deleted.
        If Val(grdGrid.get_TextMatrix(grdGrid.Row, 0)) = 0 Then Exit Sub

        vMsg = MsgBox("Esta seguro de que desea eliminar el registro: " _
                      & vbCrLf & grdGrid.get_TextMatrix(grdGrid.Row, 1) & vbTab & grdGrid.get_TextMatrix(grdGrid.Row, 2), MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Eliminar Registro")

        If vMsg = MsgBoxResult.No Then
            Exit Sub
        End If

        ' The grid is reloaded afterwards so the deleted row disappears.
        pcllectores.Id = Val(grdGrid.get_TextMatrix(grdGrid.Row, 0))
        pcllectores.pcfEliminar()
        MsgBox("Se ha eliminado el registro con exito.", MsgBoxStyle.Information, "Lectores")
        plCargarGrid()
    End Sub

    'Subrutina guardar
    Public Sub plGuardar()
        Dim pcllectores As New prjNegocios.cLectores

        ' Checks run in order description, IP, port; the first empty one shows a message, takes
        ' focus and leaves the form in edit mode with nothing saved.
        If txtDescripcion.Text = "" Then
            MsgBox("No indico la descripcion del lector.", MsgBoxStyle.Exclamation, "Falta Informacion")
            txtDescripcion.Focus()
            Exit Sub
        End If

        If txtIP.Text = "" Then
            MsgBox("No indico la direccion IP del lector.", MsgBoxStyle.Exclamation, "Falta Informacion")
            txtIP.Focus()
            Exit Sub
        End If

        If txtPuerto.Text = "" Then
            MsgBox("No indico el puerto del lector.", MsgBoxStyle.Exclamation, "Falta Informacion")
            txtPuerto.Focus()
            Exit Sub
        End If

        pcllectores.Id = Val(lblID.Text)
        pcllectores.Descripcion = txtDescripcion.Text
        pcllectores.IP = txtIP.Text
        pcllectores.Puerto = txtPuerto.Text
        pcllectores.Nivel = numNivel.Value
        pcllectores.Activo = CheckBox1.Checked

        ' Id 0 means insert: pcfGuardar's return becomes the new id. A 0 return keeps edit mode
        ' with lblID "0", so saving again retries the insert.
        If Val(lblID.Text) = 0 Then
            lblID.Text = pcllectores.pcfGuardar()
            If Val(lblID.Text) = 0 Then
                MsgBox("Error al guardar el registro.", MsgBoxStyle.Information, "Lectores")
                Exit Sub
            Else
                MsgBox("Se ha guardado el registro correctamente.", MsgBoxStyle.Information, "Lectores")
            End If
        Else
            ' Same id already set above; pcfModificar updates the existing record.
            pcllectores.Id = Val(lblID.Text)
            pcllectores.pcfModificar()
            MsgBox("Se ha modificado el registro correctamente.", MsgBoxStyle.Information, "Lectores")
        End If

        ' Only reached on success: clear, refresh, then return to browse mode.
        plLimpiarControles()
        plCargarGrid()
        plHabilitarControles(0)
    End Sub

    Private Sub tsbGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbGuardar.Click
        plGuardar()
    End Sub

    Private Sub tsbCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbCancelar.Click
        ' Discards the edits without calling the data layer.
        plLimpiarControles()
        plHabilitarControles(0)
    End Sub

    Private Sub tsbSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub

#End Region

#Region "Eventos del Grid"
    Private Sub grdGrid_KeyPressEvent(ByVal sender As Object, ByVal e As AxMSFlexGridLib.DMSFlexGridEvents_KeyPressEvent) Handles grdGrid.KeyPressEvent
        ' Keys.Enter and Keys.Escape equal ASCII codes 13 and 27, so they can be compared with
        ' keyAscii.
        If e.keyAscii = Keys.Enter Then
            plRegresaPrevForm()
        End If

        If e.keyAscii = Keys.Escape Then
        End If

    End Sub

    Public Sub plRegresaPrevForm()
        If grdGrid.Rows = 1 Then
        End If
    End Sub
#End Region

End Class
