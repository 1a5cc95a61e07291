' Routes the main MDI window's toolbar, menu and keyboard actions to the screens they open. Almost
' every handler takes a form's default instance, makes this window its MDI parent, places it at
' the shared locLocation with manual positioning and shows it modelessly, with a wait cursor
' around the work. Ending a session goes through cierra, which closes the MDI children, re-applies
' the language and hides this window behind the modal frmacceso dialog. After that dialog it
' either ends the process or re-checks permissions. A timer makes PictureBox2 blink, and Ctrl-key
' shortcuts in HandleKeyDown open further screens the same way.
Partial Public Class frmPrincipalEx
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' frmCentroCostos is used as the form's Visual Basic default instance, so clicking again while
    ''' it is open reuses the same window instead of creating another. Once that window is closed,
    ''' the next access builds a fresh instance.
    ''' </summary>
    Private Sub catcc_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles catcc.Click
        Me.Cursor = Cursors.WaitCursor
        With frmCentroCostos
            ' As an MDI child it stays inside this window's client area and appears in
            ' MdiChildren, which cierra and ToolStripButton3_Click walk to close every open
            ' screen.
            .MdiParent = Me
            .Location = locLocation
            ' StartPosition has to be Manual before Show runs, otherwise Windows Forms ignores the
            ' Location set just above and places the child by its own rules.
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With
        ' The wait cursor spans Show, so on first display it also covers the child's Load work.
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub catta_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles catta.Click
        Me.Cursor = Cursors.WaitCursor
        ' This follows the same default-instance pattern as catcc_Click. Every handler that passes
        ' locLocation opens its child at that one point, so screens stack on top of each other
        ' rather than cascade.
        With frmTipoActivo
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub cattp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cattp.Click
        Me.Cursor = Cursors.WaitCursor
        With frmTipoPropiedad
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub catmodelo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles catmodelo.Click
        Me.Cursor = Cursors.WaitCursor
        With frmModelo
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub catregiones_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles catregiones.Click
        Me.Cursor = Cursors.WaitCursor
        With frmRegion
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub catestacion_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles catestacion.Click
        Me.Cursor = Cursors.WaitCursor
        ' frmEstacion goes through the same sequence; only the form reached differs from the
        ' handlers above.
        With frmEstacion
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub catdescripcion_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles catdescripcion.Click
        Me.Cursor = Cursors.WaitCursor
        With frmDescripcion
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub tsPrincipal_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tsPrincipal.ItemClicked

    End Sub

    Private Sub catusuarios_ButtonClick(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Unlike its neighbours, this handler leaves the cursor unchanged while frmUsuariosEx loads.
    ''' </summary>
    Private Sub UsuariosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        With frmUsuariosEx
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With
    End Sub

    ''' <summary>
    ''' Logging out reuses the full cierra sequence, so the window is only usable again after
    ''' frmacceso has run.
    ''' </summary>
    Private Sub tsbCatCSesion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbCatCSesion.Click
        cierra()
    End Sub

    Private Sub tsbCatTipoBaja_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbCatTipoBaja.Click
        Me.Cursor = Cursors.WaitCursor
        With frmTipoBaja
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub catts_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles catts.Click
        Me.Cursor = Cursors.WaitCursor
        With frmTipoSalida
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Cursor = Cursors.WaitCursor
        ' frmMovimientos is opened with the same parent, location and positioning as the catalog
        ' screens.
        With frmMovimientos
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' frmPendienteUbica is also opened by DosToolStripMenuItem_Click. Both handlers reach one
    ''' default instance, so the second one to run brings up the window already open.
    ''' </summary>
    Private Sub catpu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles catpu.Click
        Me.Cursor = Cursors.WaitCursor
        With frmPendienteUbica
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' RegistrarSaToolStripMenuItem_Click opens the same frmPermisosES default instance, so both
    ''' entries lead to a single shared window.
    ''' </summary>
    Private Sub catps_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles catps.Click
        Me.Cursor = Cursors.WaitCursor
        With frmPermisosES
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' OTRAToolStripMenuItem_Click shows this same frmSalidaVig instance as well.
    ''' </summary>
    Private Sub catsv_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles catsv.Click
        Me.Cursor = Cursors.WaitCursor
        With frmSalidaVig
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' UnoToolStripMenuItem_Click shows this same frmEntradaVig instance as well.
    ''' </summary>
    Private Sub catev_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles catev.Click
        Me.Cursor = Cursors.WaitCursor
        With frmEntradaVig
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub catcambios_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles catcambios.Click
        Me.Cursor = Cursors.WaitCursor
        With frmCambiosCancel
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub tsbFoliosFact_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbFoliosFact.Click
        Me.Cursor = Cursors.WaitCursor
        With frmFoliosFacturados
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub tsbSalidasProv_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSalidasProv.Click
        Me.Cursor = Cursors.WaitCursor
        With frmFoliosProv
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub tsbCatBienesBaja_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbCatBienesBaja.Click
        Me.Cursor = Cursors.WaitCursor
        ' BienesInactivos here and BienesDuplicados below are default instances too, opened
        ' exactly like the frm-prefixed screens.
        With BienesInactivos
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub DuplicadosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DuplicadosToolStripMenuItem.Click
        Me.Cursor = Cursors.WaitCursor
        With BienesDuplicados
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub tsbCatBienes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbCatBienes.Click
        Me.Cursor = Cursors.WaitCursor
        With frmBienesEx
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' frmUNS opens in the MDI area at locLocation like the other catalogs.
    ''' </summary>
    Private Sub UnidadesDeNEgocioPermitidasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UnidadesDeNEgocioPermitidasToolStripMenuItem.Click
        Me.Cursor = Cursors.WaitCursor
        With frmUNS
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub FoliosDeMovimientosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FoliosDeMovimientosToolStripMenuItem.Click
        Me.Cursor = Cursors.WaitCursor
        With frmFolios
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' frmInventarios follows the same sequence as the other screens.
    ''' </summary>
    Private Sub ReportesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Cursor = Cursors.WaitCursor
        With frmInventarios
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub tsslblLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsslblLabel.Click

    End Sub

    Private Sub tsslblUsuario_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsslblUsuario.Click

    End Sub

    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click

    End Sub

    Private Sub tsbCatalogos_ButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbCatalogos.ButtonClick

    End Sub

    Private Sub ToolStripSplitButton4_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripSplitButton4.ButtonClick

    End Sub

    Private Sub EntradasDeFoliosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EntradasDeFoliosToolStripMenuItem.Click
        Me.Cursor = Cursors.WaitCursor
        With frmUNPendientes
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' frmLogLogins is also opened from ToolStripMenuItem5_Click. Both menu entries share one
    ''' window, so a second click focuses the existing one.
    ''' </summary>
    Private Sub ToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem2.Click
        Me.Cursor = Cursors.WaitCursor
        With frmLogLogins
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Each tick flips parpadea and copies it into PictureBox2.Visible, so one full on/off cycle
    ''' lasts two timer intervals. With a 500 ms Interval, for example, the picture shows for 500
    ''' ms, hides for 500 ms, and then repeats. The starting value of parpadea decides whether the
    ''' first tick hides or shows the picture.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If parpadea Then
            parpadea = False
            PictureBox2.Visible = False
        Else
            parpadea = True
            PictureBox2.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' logCambios is also opened by ToolStripMenuItem6_Click, and both reach the same instance.
    ''' </summary>
    Private Sub ToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem3.Click
        Me.Cursor = Cursors.WaitCursor
        With logCambios
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        Me.Cursor = Cursors.WaitCursor
        ' frmBodegas is shown as an MDI child at locLocation like the catalog screens.
        With frmBodegas
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub ToolStripMenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem4.Click
        Me.Cursor = Cursors.WaitCursor
        With frmPermisos
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' This form is shown modally and without MdiParent, because a form shown with ShowDialog
    ''' cannot be an MDI child. The handler blocks until the dialog closes and sets no wait cursor.
    ''' </summary>
    Private Sub tsbPermisosCrear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbPermisosCrear.Click
        frmPermisosCrear.ShowDialog()
    End Sub

    Private Sub ToolStripMenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem5.Click
        Me.Cursor = Cursors.WaitCursor
        With frmLogLogins
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub ToolStripMenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem6.Click
        Me.Cursor = Cursors.WaitCursor
        With logCambios
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub ToolStripMenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem7.Click
        Me.Cursor = Cursors.WaitCursor
        ' frmTermino follows the usual child-window sequence.
        With frmTermino
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub EstadosGeneralesDeMovimientosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EstadosGeneralesDeMovimientosToolStripMenuItem.Click

    End Sub

    Private Sub toolPendientesUbicacion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles toolPendientesUbicacion.Click
        Me.Cursor = Cursors.WaitCursor
        ' frmPendienteUbicaMas is a separate screen from frmPendienteUbica, reached only from this
        ' toolbar item.
        With frmPendienteUbicaMas
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub RegistrarSaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Cursor = Cursors.WaitCursor
        With frmPermisosES
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub OTRAToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Cursor = Cursors.WaitCursor
        With frmSalidaVig
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub UnoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Cursor = Cursors.WaitCursor
        With frmEntradaVig
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub DosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Cursor = Cursors.WaitCursor
        With frmPendienteUbica
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub ResumenDePendientesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResumenDePendientesToolStripMenuItem.Click
        Me.Cursor = Cursors.WaitCursor
        ' frmpendientes is opened as an MDI child in the same way as the other screens.
        With frmpendientes
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' MouseHover fires only after the pointer rests over the button, so the hand cursor appears
    ''' after a short pause. The cursor is set on the whole form, and MouseLeave below puts the
    ''' default back.
    ''' </summary>
    Private Sub ToolStripButton3_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Cursor = Cursors.Hand
    End Sub

    Private Sub ToolStripButton3_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Resets the session. All MDI children close first so no screen of the previous user stays
    ''' open. Then the language and background are applied, and only after that does the login
    ''' dialog run.
    ''' </summary>
    Private Sub cierra()
        Dim frmChildMenu As Form
        ' MdiChildren returns an array built when it is read, so closing forms inside the loop
        ' does not disturb the iteration.
        For Each frmChildMenu In Me.MdiChildren
            frmChildMenu.Close()
        Next

        ' idioma is compared to two exact literals. "ESPANOL" runs espanol, "INGLES" runs ingles,
        ' and any other value runs neither, leaving the current texts as they are.
        If idioma = "ESPANOL" Then
            espanol()
        End If
        If idioma = "INGLES" Then
            ingles()
        End If

        Me.BackgroundImageLayout = ImageLayout.Stretch
        ' Opacity 0 hides the main window without closing it while frmacceso is shown. ShowDialog
        ' blocks here until that dialog closes.
        Me.Opacity = 0
        frmacceso.ShowDialog()

        ' The login outcome is read back from lblUsuario's text. The value "no" reaches End, which
        ' stops the whole process at once, so nothing below runs and the window never becomes
        ' visible again.
        If lblUsuario.Text = "no" Then
            End
        End If

        ' This is reached for any other label text. The window becomes visible again and its
        ' controls are checked against the ecpPrincipal permission set.
        Me.Opacity = 1
        lfVerificarPermisos(pEnumCatPermisos.ecpPrincipal)
    End Sub

    ''' <summary>
    ''' Refreshes the current session without showing the login. Open children are closed, then the
    ''' user is looked up again with the user and pass kept on this form. Permissions for
    ''' ecpPrincipal are then re-checked, and after that pendientes on frmacceso and then
    ''' provisional run.
    ''' </summary>
    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Cursor = Cursors.WaitCursor
        Dim frmChildMenu As Form
        For Each frmChildMenu In Me.MdiChildren
            frmChildMenu.Close()
        Next

        lfBuscarXUsuariofast(Me.user, Me.pass)
        lfVerificarPermisos(pEnumCatPermisos.ecpPrincipal)

        ' pendientes is called on the frmacceso default instance without showing that form.
        frmacceso.pendientes()
        provisional()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Every key press that reaches this handler switches to the wait cursor, even when no shortcut
    ''' matches, and the last line restores the default. Each check needs Modifiers to equal Control
    ''' exactly. Ctrl+B opens frmBajaRefacciones, but Ctrl+Shift+B gives Control Or Shift, which
    ''' fails the comparison, so nothing opens.
    ''' </summary>
    Private Sub HandleKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Me.Cursor = Cursors.WaitCursor
        If e.KeyCode = System.Windows.Forms.Keys.B AndAlso e.Modifiers = System.Windows.Forms.Keys.Control Then
            With frmBajaRefacciones
                .MdiParent = Me
                .Location = locLocation
                .StartPosition = FormStartPosition.Manual
                .Show()
            End With
        End If
        ' The checks are separate If blocks, but each compares the same KeyCode, so one key press
        ' matches at most one of them.
        If e.KeyCode = System.Windows.Forms.Keys.R AndAlso e.Modifiers = System.Windows.Forms.Keys.Control Then
            With frmRefacciones
                .MdiParent = Me
                .Location = locLocation
                .StartPosition = FormStartPosition.Manual
                .Show()
            End With
        End If
        If e.KeyCode = System.Windows.Forms.Keys.A AndAlso e.Modifiers = System.Windows.Forms.Keys.Control Then
            With frmAtenderSolicitud
                .MdiParent = Me
                .Location = locLocation
                .StartPosition = FormStartPosition.Manual
                .Show()
            End With
        End If

        ' Ctrl+P opens frmSolicitar, while Ctrl+A above opens frmAtenderSolicitud.
        If e.KeyCode = System.Windows.Forms.Keys.P AndAlso e.Modifiers = System.Windows.Forms.Keys.Control Then
            With frmSolicitar
                .MdiParent = Me
                .Location = locLocation
                .StartPosition = FormStartPosition.Manual
                .Show()
            End With
        End If

        If e.KeyCode = System.Windows.Forms.Keys.M AndAlso e.Modifiers = System.Windows.Forms.Keys.Control Then
            With frmsalidasmanto
                .MdiParent = Me
                .Location = locLocation
                .StartPosition = FormStartPosition.Manual
                .Show()
            End With
        End If

        ' Ctrl+G opens frmNueva.
        If e.KeyCode = System.Windows.Forms.Keys.G AndAlso e.Modifiers = System.Windows.Forms.Keys.Control Then
            With frmNueva
                .MdiParent = Me
                .Location = locLocation
                .StartPosition = FormStartPosition.Manual
                .Show()
            End With
        End If

        If e.KeyCode = System.Windows.Forms.Keys.E AndAlso e.Modifiers = System.Windows.Forms.Keys.Control Then
            With frmEntradasRef
                .MdiParent = Me
                .Location = locLocation
                .StartPosition = FormStartPosition.Manual
                .Show()
            End With
        End If

        ' Ctrl+S opens frmMovimientoSalas; as with the other shortcuts, an open window is brought
        ' up again rather than duplicated.
        If e.KeyCode = System.Windows.Forms.Keys.S AndAlso e.Modifiers = System.Windows.Forms.Keys.Control Then
            With frmMovimientoSalas
                .MdiParent = Me
                .Location = locLocation
                .StartPosition = FormStartPosition.Manual
                .Show()
            End With
        End If

        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>Opens 004's main window, from which its own screens are reached.</summary>
    Private Sub tsbSistemaAnterior_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSistemaAnterior.Click
        ' frmPrincipal opens as a separate top-level window, since neither MdiParent nor
        ' locLocation is set. Show returns at once, so this window stays usable alongside it.
        frmPrincipal.Show()
    End Sub
End Class
