' Maintains one organization record, with its name, address, phones, two logos, report titles and
' a responsible official chosen through linked area, department and official combos. plCargarItem
' fills the controls from the business objects and plGuardar writes them back, inserting when
' lblId reads 0 and updating otherwise. plHabilitarControles switches between view and edit mode,
' and plLimpiarControles resets everything. lblId and the two picture boxes' Tags carry the
' current id and logo paths between loading and saving. The combos store each item's id in its
' last five characters.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports ADODB
Imports prjNegocios
Partial Friend Class frmOrganizacion
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Switches between edit mode (inputs enabled, Save and Cancel shown) and view mode (only
    ''' Modify enabled). Other handlers test txtOrganizacion.Enabled to tell which mode is active.
    ''' </summary>
    Public Sub plHabilitarControles(ByVal pbolEnabled As Boolean)
        txtOrganizacion.Enabled = pbolEnabled
        txtDireccion.Enabled = pbolEnabled
        txtTelefono1.Enabled = pbolEnabled
        txtTelefono2.Enabled = pbolEnabled
        cboArea.Enabled = pbolEnabled
        cboDepartamento.Enabled = pbolEnabled
        cboFuncionario.Enabled = pbolEnabled
        cmdAreas.Enabled = pbolEnabled
        cmdDepartamento.Enabled = pbolEnabled
        cmdFuncionario.Enabled = pbolEnabled
        chkAjustarImagen.Enabled = pbolEnabled
        cmdEliminar.Enabled = pbolEnabled
        cmdCargar.Enabled = pbolEnabled

        tsbGuardar.Visible = pbolEnabled
        tsbCancelar.Visible = pbolEnabled
        tsbModificar.Enabled = Not (pbolEnabled)
    End Sub

    ''' <summary>
    ''' Loads the record by id, or clears the form when the search leaves Id at 0. The area and
    ''' department are not stored on the organization. They are derived by walking from its official
    ''' to the official's department and then to that department's area.
    ''' </summary>
    Public Sub plCargarItem(ByVal plngId As Long)
        Dim intLoop As Integer
        Dim lngOrganizacionId As Long, lngDepartamentoId As Long, lngFuncionarioId As Long

        With New cOrganizacion
            .Id = plngId
            .pcfBuscar()
            If .Id = 0 Then
                Call plLimpiarControles()
            Else
                Dim clsFuncionario As New cFuncionarios
                lngFuncionarioId = .IdFuncionario
                clsFuncionario.Id = lngFuncionarioId
                clsFuncionario.pcfBuscar()
                Dim clsDepartamento As New cDepartamentos
                lngDepartamentoId = clsFuncionario.IdDepartamento
                clsDepartamento.Id = lngDepartamentoId
                clsDepartamento.pcfBuscar()
                lngOrganizacionId = clsDepartamento.IdArea

                ' The combos are filled parent first because each child catalog is filtered by the
                ' parent's id. Selecting an area also fires cboArea_SelectedIndexChanged, which
                ' reloads departments and clears officials before they are reloaded explicitly
                ' below.
                If Not lngOrganizacionId = 0 Then
                    Call pfCargarComboCat(cboArea, eCatalogo.eiArea, "")

                    For intLoop = 0 To cboArea.Items.Count - 1
                        ' Ids are read from the last five characters of each item. For example, an
                        ' item ending in "00012" gives Val = 12.
                        If Val(VB.Right(cboArea.Items(intLoop), 5)) = lngOrganizacionId Then
                            If Not (intLoop = -1) Then cboArea.SelectedItem = cboArea.Items(intLoop)
                            Exit For
                        End If
                    Next
                End If

                If Not lngDepartamentoId = 0 Then
                    Call pfCargarComboCat(Me.cboDepartamento, eCatalogo.eiDepartamentos, lngOrganizacionId)

                    For intLoop = 0 To Me.cboDepartamento.Items.Count - 1
                        If Val(VB.Right(cboDepartamento.Items(intLoop), 5)) = lngDepartamentoId Then
                            If Not intLoop = -1 Then cboDepartamento.SelectedItem = cboDepartamento.Items(intLoop)
                            Exit For
                        End If
                    Next
                End If
                If Not lngFuncionarioId = 0 Then
                    Call pfCargarComboCat(cboFuncionario, eCatalogo.eiFuncionarios, (lngDepartamentoId))

                    For intLoop = 0 To cboFuncionario.Items.Count - 1
                        If Val(VB.Right(cboFuncionario.Items(intLoop), 5)) = lngFuncionarioId Then
                            If Not (intLoop = -1) Then cboFuncionario.SelectedItem = cboFuncionario.Items(intLoop)
                            Exit For
                        End If
                    Next
                End If


                lblId.Text = .Id
                txtOrganizacion.Text = .Descripcion
                txtDireccion.Text = .Direccion
                txtTelefono1.Text = .Tel1
                txtTelefono2.Text = .Tel2

                ' A missing or unreadable logo file is ignored, and the form still loads. Tag is
                ' set only after the image loads, and plGuardar saves Tag as the logo path.
                Try
                    If FileIO.FileSystem.FileExists(.NombreLogo) = True Then
                        plAsignarLogo(picLogo1, System.Drawing.Image.FromFile(.NombreLogo))
                        picLogo1.Tag = .NombreLogo
                    End If
                Catch ex As Exception
                End Try
                Try
                    If FileIO.FileSystem.FileExists(.NombreLogo2) = True Then
                        plAsignarLogo(picLogo2, System.Drawing.Image.FromFile(.NombreLogo2))
                        picLogo2.Tag = .NombreLogo2
                    End If
                Catch ex As Exception
                End Try

                lblTitulo1.Text = .Titulo1
                lblTitulo2.Text = .Titulo2
                lblTitulo3.Text = .Titulo3
                lblTitulo4.Text = .Titulo4
            End If
        End With
    End Sub

    ''' <summary>
    ''' Setting chkAjustarImagen to False raises its CheckedChanged handler, which puts the logo on
    ''' the current tab back to Normal size mode.
    ''' </summary>
    Public Sub plLimpiarControles()
        ' The picture box images and Tags are both reset here.
        Me.cboArea.SelectedItem = Nothing
        Me.cboFuncionario.SelectedItem = Nothing
        Me.cboDepartamento.SelectedItem = Nothing
        Me.lblId.Text = ""
        Me.txtOrganizacion.Text = ""
        Me.txtDireccion.Text = ""
        Me.txtTelefono1.Text = ""
        Me.txtTelefono2.Text = ""
        Me.chkAjustarImagen.Checked = False
        plAsignarLogo(Me.picLogo1, Nothing)
        plAsignarLogo(Me.picLogo2, Nothing)
        Me.picLogo1.Tag = ""
        Me.picLogo2.Tag = ""
        Me.SSTab1.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' The record is reloaded from storage before editing, so any unsaved leftovers on screen are
    ''' replaced by the stored values.
    ''' </summary>
    Private Sub tsbModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbModificar.Click
        Me.plCargarItem(Val(lblId.Text))
        Me.plHabilitarControles(True)
        txtOrganizacion.Focus()
    End Sub

    ''' <summary>
    ''' Builds a cOrganizacion from the controls. lblId = 0 means a new record: pcfGuardar's return
    ''' value becomes the new id, and a result of 0 is treated as failure. Otherwise pcfModificar
    ''' updates the existing row. After either save path succeeds, the form is cleared and returns
    ''' to view mode.
    ''' </summary>
    Public Sub plGuardar()
        Dim clsOrgani_ As New cOrganizacion

        ' An empty name aborts before anything is written, and the form stays in edit mode.
        If txtOrganizacion.Text = "" Then
            MsgBox("No indico el nombre de la organizacion.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Falta Informacion")
            txtOrganizacion.Focus()
            Exit Sub
        End If

        clsOrgani_.Id = Val(lblId.Text)
        clsOrgani_.Descripcion = txtOrganizacion.Text
        clsOrgani_.Direccion = txtDireccion.Text
        clsOrgani_.Tel1 = txtTelefono1.Text
        clsOrgani_.Tel2 = txtTelefono2.Text
        clsOrgani_.NombreLogo = picLogo1.Tag
        clsOrgani_.NombreLogo2 = picLogo2.Tag
        clsOrgani_.Titulo1 = lblTitulo1.Text
        clsOrgani_.Titulo2 = lblTitulo2.Text
        clsOrgani_.Titulo3 = lblTitulo3.Text
        clsOrgani_.Titulo4 = lblTitulo4.Text

        ' IdFuncionario is assigned only when an official is selected. Otherwise it keeps whatever
        ' default cOrganizacion gives it.
        If Not (Me.cboFuncionario.SelectedItem = Nothing) Then
            clsOrgani_.IdFuncionario = Val(VB.Right(Me.cboFuncionario.SelectedItem, 5))
        End If


        If Val(lblId.Text) = 0 Then
            lblId.Text = clsOrgani_.pcfGuardar()
            If Val(lblId.Text) = 0 Then
                MsgBox("Error al guardar el registro.", MsgBoxStyle.Information, "Organizacion")
                Exit Sub
            Else
                MsgBox("Se ha guardado el registro correctamente.", MsgBoxStyle.Information, "Organizacion")
            End If
        Else
            clsOrgani_.Id = Val(lblId.Text)
            clsOrgani_.pcfModificar()
            MsgBox("Se ha modificado el registro.", MsgBoxStyle.Information, "Organizacion")
        End If

        Me.plLimpiarControles()
        Me.plHabilitarControles(False)

    End Sub

    ''' <summary>
    ''' A search with no Id set returns a collection, and only its first item is loaded. If the
    ''' collection is empty, nothing is loaded and the controls keep their current state.
    ''' </summary>
    Public Sub plCargarUltimoRegistro()
        Dim clsOrgani_ As New cOrganizacion

        For Each item As cOrganizacion In clsOrgani_.pcfBuscar()
            Call plCargarItem(item.Id)
            Exit For
        Next
    End Sub
    Private Sub tsbGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbGuardar.Click
        plGuardar()
        ' plGuardar leaves the controls enabled when nothing was saved, so the entered data stays.
        If Not txtOrganizacion.Enabled Then Call plCargarUltimoRegistro()
    End Sub

    ''' <summary>
    ''' Discards the edits and shows the stored record again in view mode.
    ''' </summary>
    Private Sub tsbCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbCancelar.Click
        plLimpiarControles()
        plHabilitarControles(False)
        Call plCargarUltimoRegistro()
    End Sub

    Private Sub tsbSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The area catalog is loaded once here. Department and official combos start empty because
    ''' they depend on a selected parent. If no organization exists yet, the form opens in edit mode
    ''' so the first record can be entered.
    ''' </summary>
    Private Sub frmOrganizacion_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        plLimpiarControles()
        plHabilitarControles(False)

        ' Shows the server saved in the registry settings, followed by the database path returned
        ' by pfRutaDB.
        Me.lblRutaDB.Text = GetSetting("ControldeActivos", "General", "Server", "") & " - " & pfRutaDB("")
        Call pfCargarComboCat(Me.cboArea, eCatalogo.eiArea, "")

        Me.cboDepartamento.Items.Clear()
        Me.cboFuncionario.Items.Clear()

        Call plCargarUltimoRegistro()

        If Val(lblId.Text) = 0 Then
            Call plHabilitarControles(True)
        End If

    End Sub

    ''' <summary>
    ''' The Tag checks prevent reopening a catalog form when this form was itself opened from that
    ''' form. The child receives "frmOrganizacion" as its Tag and has its cross-navigation buttons
    ''' hidden to limit nesting. The dialog is disposed as soon as it closes.
    ''' </summary>
    Private Sub cmdAreas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAreas.Click
        Dim mfrmArea As New frmareas
        If Me.Tag = "frmAreas" Then
            Exit Sub
        End If

        mfrmArea.Tag = "frmOrganizacion"
        mfrmArea.cmdDirector.Visible = False
        mfrmArea.ShowDialog()
        mfrmArea.Dispose()
    End Sub

    Private Sub cmdFuncionario_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFuncionario.Click
        Dim mfrmFuncionario As New frmFuncionarios
        If Me.Tag = "frmFuncionarios" Then
            Exit Sub
        End If

        mfrmFuncionario.Tag = "frmOrganizacion"
        mfrmFuncionario.cmdAreas.Visible = False
        mfrmFuncionario.cmdDepartamentos.Visible = False
        mfrmFuncionario.cmdUbicacion.Visible = False
        mfrmFuncionario.ShowDialog()
        mfrmFuncionario.Dispose()
    End Sub

    ''' <summary>
    ''' Choosing an area reloads departments for that area id and empties the officials, because
    ''' they belong to the previous department.
    ''' </summary>
    Private Sub cboArea_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboArea.SelectedIndexChanged
        If cboArea.SelectedItem Is Nothing Then Exit Sub

        Call pfCargarComboCat(cboDepartamento, eCatalogo.eiDepartamentos, Val(VB.Right(cboArea.SelectedItem, 5)))
        Me.cboFuncionario.Items.Clear()


    End Sub

    ''' <summary>
    ''' The new image is assigned before the old one is disposed, so the PictureBox never holds a
    ''' disposed image. Disposing also releases the file that Image.FromFile keeps locked.
    ''' </summary>
    Private Sub plAsignarLogo(ByVal pic As PictureBox, ByVal img As System.Drawing.Image)
        Dim imgAnterior As System.Drawing.Image = pic.Image
        pic.Image = img
        If imgAnterior IsNot Nothing Then imgAnterior.Dispose()
    End Sub

    ''' <summary>
    ''' The selected tab decides which logo is removed: tab 0 is picLogo1 and tab 1 is picLogo2.
    ''' Clearing Tag makes the next save store an empty path.
    ''' </summary>
    Private Sub cmdEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEliminar.Click
        If SSTab1.SelectedIndex = 0 Then
            plAsignarLogo(picLogo1, Nothing)
            picLogo1.Tag = ""
        ElseIf SSTab1.SelectedIndex = 1 Then
            plAsignarLogo(picLogo2, Nothing)
            picLogo2.Tag = ""
        End If
    End Sub

    ''' <summary>
    ''' An empty FileName ends the handler without changes. The image goes to the logo on the
    ''' current tab, and its path goes into Tag for saving. Load errors are reported rather than
    ''' thrown.
    ''' </summary>
    Private Sub cmdCargar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCargar.Click


        opdImagen.ShowDialog()

        If opdImagen.FileName = "" Then Exit Sub
        Try
            If SSTab1.SelectedIndex = 0 Then
                plAsignarLogo(picLogo1, System.Drawing.Image.FromFile(opdImagen.FileName))
                picLogo1.Tag = opdImagen.FileName


            End If

            If SSTab1.SelectedIndex = 1 Then
                plAsignarLogo(picLogo2, System.Drawing.Image.FromFile(opdImagen.FileName))
                picLogo2.Tag = opdImagen.FileName

            End If
        Catch ex As Exception
            MsgBox("Hubo un error al momento de abrir el archivo seleccionado.", MsgBoxStyle.Exclamation, "Error al abrir imagen.")
        End Try
    End Sub

    ''' <summary>
    ''' Applies the stretch setting only to the logo on the current tab, so each logo keeps its own
    ''' size mode.
    ''' </summary>
    Private Sub chkAjustarImagen_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAjustarImagen.CheckedChanged
        If Me.chkAjustarImagen.Checked = True Then
            If SSTab1.SelectedIndex = 0 Then
                picLogo1.SizeMode = PictureBoxSizeMode.StretchImage
            End If
            If SSTab1.SelectedIndex = 1 Then
                picLogo2.SizeMode = PictureBoxSizeMode.StretchImage
            End If

        Else
            If SSTab1.SelectedIndex = 0 Then
                picLogo1.SizeMode = PictureBoxSizeMode.Normal
            End If
            If SSTab1.SelectedIndex = 1 Then
                picLogo2.SizeMode = PictureBoxSizeMode.Normal
            End If
        End If
    End Sub


    ''' <summary>
    ''' Syncs the shared checkbox with the newly shown logo's size mode. Setting Checked fires
    ''' chkAjustarImagen_CheckedChanged, which reapplies that same mode to this tab.
    ''' </summary>
    Private Sub SSTab1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SSTab1.SelectedIndexChanged
        If Me.SSTab1.SelectedIndex = 0 Then
            If Me.picLogo1.SizeMode = PictureBoxSizeMode.StretchImage Then
                Me.chkAjustarImagen.Checked = True
            Else
                Me.chkAjustarImagen.Checked = False
            End If
        End If

        If Me.SSTab1.SelectedIndex = 1 Then
            If Me.picLogo2.SizeMode = PictureBoxSizeMode.StretchImage Then
                Me.chkAjustarImagen.Checked = True
            Else
                Me.chkAjustarImagen.Checked = False
            End If
        End If

    End Sub

    Private Sub cmdDepartamento_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDepartamento.Click
        Dim mfrmDepartamentos As New frmdepartamentos
        If Me.Tag = "frmDepartamentos" Then
            Exit Sub
        End If

        mfrmDepartamentos.Tag = "frmOrganizacion"
        mfrmDepartamentos.cmdArea.Visible = False
        mfrmDepartamentos.cmdFuncionario.Visible = False
        mfrmDepartamentos.ShowDialog()
        mfrmDepartamentos.Dispose()
    End Sub

    ''' <summary>
    ''' Choosing a department reloads the officials filtered by that department's id.
    ''' </summary>
    Private Sub cboDepartamento_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDepartamento.SelectedIndexChanged
        If cboDepartamento.SelectedItem Is Nothing Then Exit Sub

        Call pfCargarComboCat(Me.cboFuncionario, eCatalogo.eiFuncionarios, Val(VB.Right(cboDepartamento.SelectedItem, 5)))


    End Sub

    ''' <summary>
    ''' Runs only when a record is loaded. The organization id is passed through the form's Tag, and
    ''' the current titles go into both Text and Tag of each text box. After the dialog closes, the
    ''' record is reloaded so the labels show any titles it saved.
    ''' </summary>
    Private Sub EncabezadoDeReportesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EncabezadoDeReportesToolStripMenuItem.Click
        If Val(lblId.Text) = 0 Then

        Else

            Dim nForm As New frmEncabezadoReportes
            nForm.Tag = Val(lblId.Text)
            nForm.txtTexto1.Text = lblTitulo1.Text
            nForm.txtTexto2.Text = lblTitulo2.Text
            nForm.txtTexto3.Text = lblTitulo3.Text
            nForm.txtTexto4.Text = lblTitulo4.Text
            nForm.txtTexto1.Tag = lblTitulo1.Text
            nForm.txtTexto2.Tag = lblTitulo2.Text
            nForm.txtTexto3.Tag = lblTitulo3.Text
            nForm.txtTexto4.Tag = lblTitulo4.Text
            nForm.ShowDialog()
            plCargarUltimoRegistro()
        End If
    End Sub

    Private Sub ConfiguracionDeImpresorasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConfiguracionDeImpresorasToolStripMenuItem.Click
        Dim nForm As New frmImpEtiquetas
        nForm.ShowDialog()
    End Sub

    ''' <summary>
    ''' frmConfigDB is shown modeless through its default instance, so the wait cursor covers only
    ''' the call to Show.
    ''' </summary>
    Private Sub CambiarBaseDeDatosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CambiarBaseDeDatosToolStripMenuItem.Click
        Me.Cursor = Cursors.WaitCursor

        My.Forms.frmConfigDB.ShowInTaskbar = True
        My.Forms.frmConfigDB.Show()

        Me.Cursor = Cursors.Default


    End Sub

    Private Sub cboFuncionario_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboFuncionario.SelectedIndexChanged

    End Sub

    Private Sub tlbToolbar_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tlbToolbar.ItemClicked

    End Sub
End Class
