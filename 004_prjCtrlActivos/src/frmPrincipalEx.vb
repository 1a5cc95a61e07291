''' <summary>
''' MDI main window of the asset-control program, which opens every catalog and process form as a
''' child placed at locLocation. On load it hides itself, shows frmacceso modally, and either ends
''' the program or shows the window with the process toolbar buttons. Two toolbar toggles,
''' tsbMenuCatalogos and tsbMenuProcesos, call lfMostrarCatalogos to switch between the catalog
''' button set and the process button set, and each clears the other's check mark. Most launch
''' handlers share one sequence on a default form instance: set MdiParent, Location and manual start
''' position, run any loader the form needs, then Show.
''' </summary>
Public Class frmPrincipalEx
    ''' <summary>
    ''' Top-left point for every child form opened here. Nothing in this class assigns it, so it
    ''' keeps the Point default of (0,0) unless other code writes to this public field.
    ''' </summary>
    Public locLocation As Point

#Region "Menu Principal"
    ''' <summary>
    ''' Switches between two button groups that are never visible together. True shows the sixteen
    ''' catalog buttons and hides the five process buttons; False does the reverse.
    ''' </summary>
    Private Sub lfMostrarCatalogos(ByVal pbolMostrar As Boolean)
        Me.tsbCatBienes.Visible = pbolMostrar
        Me.tsbCatAreas.Visible = pbolMostrar
        Me.tsbCatClaseActivo.Visible = pbolMostrar
        Me.tsbCatClaveRegion.Visible = pbolMostrar
        Me.tsbCatEstadoConservacion.Visible = pbolMostrar
        Me.tsbCatEmpresa.Visible = pbolMostrar
        Me.tsbCatMarca.Visible = pbolMostrar
        Me.tsbCatStatusActivo.Visible = pbolMostrar
        Me.tsbCatStatusBaja.Visible = pbolMostrar
        Me.tsbCatTipoConciliacion.Visible = pbolMostrar
        Me.tsbCatTipoDepreciacion.Visible = pbolMostrar
        Me.tsbCatTipoUsuario.Visible = pbolMostrar
        Me.tsbCatUbicacion.Visible = pbolMostrar
        Me.tsbCatFuncionarios.Visible = pbolMostrar
        Me.tsbCatPuestos.Visible = pbolMostrar
        Me.tsbCatUsuarios.Visible = pbolMostrar

        Me.tsbProImportarDB.Visible = Not pbolMostrar
        Me.tsbProConfigDB.Visible = Not pbolMostrar
        Me.tsbProSincronizar.Visible = Not pbolMostrar
        Me.tsbProInventarios.Visible = Not pbolMostrar
        Me.tsbProResguardos.Visible = Not pbolMostrar
    End Sub

    ''' <summary>
    ''' These handlers use the VB default instance of each form, so a second click reuses the same
    ''' window and runs its setup again rather than opening a copy.
    ''' </summary>
    Private Sub tsbCatClaseActivo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbCatClaseActivo.Click
        With frmCatGen
            .MdiParent = Me
            .Location = locLocation
            ' Manual start position makes the form use the Location set just above. Both must be
            ' set before the first Show, because that is when the start position takes effect.
            .StartPosition = FormStartPosition.Manual
            ' One generic catalog form serves many buttons, and the integer picks which catalog it
            ' loads. The handlers here pass 0 to 7 and 9 to 12, one per button. Loading happens
            ' before Show, so the list is filled when the form appears.
            .lfPrepararCatalogo(1)
            .Show()
        End With
    End Sub

    Private Sub tsbCatEstadoConservacion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbCatEstadoConservacion.Click
        With frmCatGen
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .lfPrepararCatalogo(3)
            .Show()
        End With
    End Sub

    Private Sub tsbCatMarca_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbCatMarca.Click
        With frmCatGen
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .lfPrepararCatalogo(5)
            .Show()
        End With
    End Sub

    Private Sub tsbCatStatusActivo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbCatStatusActivo.Click
        With frmCatGen
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .lfPrepararCatalogo(7)
            .Show()
        End With
    End Sub

    Private Sub tsbCatAreas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbCatAreas.Click
        With frmCatGen
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .lfPrepararCatalogo(0)
            .Show()
        End With
    End Sub

    Private Sub tsbCatClaveRegion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbCatClaveRegion.Click
        With frmCatGen
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .lfPrepararCatalogo(2)
            .Show()
        End With
    End Sub

    Private Sub tsbCatEmpresa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbCatEmpresa.Click
        With frmCatGen
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .lfPrepararCatalogo(4)
            .Show()
        End With
    End Sub

    ''' <summary>
    ''' Status-of-disposal and staff buttons open their own dedicated forms, not frmCatGen, and fill
    ''' them through lfCargarLista instead of a catalog number.
    ''' </summary>
    Private Sub tsbCatStatusBaja_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbCatStatusBaja.Click
        With frmCatStatusBaja
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .lfCargarLista()
            .Show()
        End With
    End Sub

    Private Sub tsbCatTipoConciliacion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbCatTipoConciliacion.Click
        With frmCatGen
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .lfPrepararCatalogo(9)
            .Show()
        End With
    End Sub

    Private Sub tsbCatTipoDepreciacion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbCatTipoDepreciacion.Click
        With frmCatGen
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .lfPrepararCatalogo(10)
            .Show()
        End With
    End Sub

    Private Sub tsbCatTipoUsuario_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbCatTipoUsuario.Click
        With frmCatGen
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .lfPrepararCatalogo(11)
            .Show()
        End With
    End Sub

    Private Sub tsbCatUbicacion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbCatUbicacion.Click
        With frmCatGen
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .lfPrepararCatalogo(12)
            .Show()
        End With
    End Sub

    Private Sub tsbCatFuncionarios_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbCatFuncionarios.Click
        With frmEmpleados
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .lfCargarLista()
            .Show()
        End With
    End Sub

    Private Sub tsbCatPuestos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbCatPuestos.Click
        With frmCatGen
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .lfPrepararCatalogo(6)
            .Show()
        End With
    End Sub

    Private Sub tsbProImportarDB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbProImportarDB.Click
        With frmImportarDB
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With
    End Sub

    ''' <summary>
    ''' The End statement stops the whole process at once. No FormClosing events run for this window
    ''' or its children.
    ''' </summary>
    Private Sub tsbSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSalir.Click
        End
    End Sub

    Private Sub tsbCatBienes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbCatBienes.Click

    End Sub

    ''' <summary>
    ''' Same sequence as the other launchers, but the list loads before StartPosition is set. That
    ''' is harmless because both calls still come before Show.
    ''' </summary>
    Private Sub tsbCatUsuarios_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbCatUsuarios.Click
        With frmUsuariosEx
            .MdiParent = Me
            .Location = Me.locLocation
            .lfCargarLista()
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With
    End Sub

#End Region

#Region "Sincronización"
    ''' <summary>
    ''' Wired to the sync toolbar button, and opens the mobile catalog form without a separate load
    ''' call.
    ''' </summary>
    Private Sub tsbProExportarResguardosExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbProSincronizar.Click
        With frmCrearCatalogoMobile
            .MdiParent = Me
            .Location = Me.locLocation
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With
    End Sub
#End Region

    ''' <summary>
    ''' Switches to process mode. The catalog toggle is unchecked so only one mode button appears
    ''' selected.
    ''' </summary>
    Private Sub tsbMenuProcesos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbMenuProcesos.Click
        Me.tsbMenuCatalogos.Checked = False
        Call lfMostrarCatalogos(False)
    End Sub

    ''' <summary>
    ''' Switches to catalog mode, the mirror of the process toggle above.
    ''' </summary>
    Private Sub tsbMenuCatalogos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbMenuCatalogos.Click
        Me.tsbMenuProcesos.Checked = False

        Call lfMostrarCatalogos(True)
    End Sub

    ''' <summary>
    ''' Startup gate for the program. The main window stays invisible while the login dialog runs.
    ''' </summary>
    Private Sub frmPrincipalEx_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Opacity 0 keeps the MDI window on screen but see-through, so only the modal login is
        ' visible until access is settled.
        Me.Opacity = 0
        ' ShowDialog blocks until frmacceso closes, so the label check below reads whatever state
        ' the label holds once the dialog is gone.
        frmacceso.ShowDialog()
        ' Only the exact text "no" ends the program. Any other value, including an empty label,
        ' lets startup continue.
        If Me.lblUsuario.Text = "no" Then
            End
        End If
        Me.Opacity = 1

        ' The window opens in process mode, with catalog buttons hidden, until the user picks the
        ' catalog toggle.
        Call lfMostrarCatalogos(False)
    End Sub

    Private Sub tsbProInventarios_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbProInventarios.Click
        With frmInventarios
            .MdiParent = Me
            .Location = Me.locLocation
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With
    End Sub


    Private Sub tsbConfigDB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbProConfigDB.Click
        With frmConfigDB
            .MdiParent = Me
            .Location = Me.locLocation
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With
    End Sub

    ''' <summary>
    ''' The wait cursor covers only the Show call. On a form's first display that call includes its
    ''' Load event, which is where any slow setup shows up.
    ''' </summary>
    Private Sub AltasMasivasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AltasMasivasToolStripMenuItem.Click
        Me.Cursor = Cursors.WaitCursor
        With frmBienesAltasMasivas
            .MdiParent = Me
            .Location = Me.locLocation
            .StartPosition = Windows.Forms.FormStartPosition.Manual
            .Show()
        End With
        Me.Cursor = Cursors.Default
    End Sub


    ''' <summary>
    ''' ButtonClick fires for the main face of a ToolStripSplitButton. The plain Click handler for
    ''' this button does nothing, so this is the path that opens the goods form.
    ''' </summary>
    Private Sub tsbCatBienes_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbCatBienes.ButtonClick
        Me.Cursor = Cursors.WaitCursor
        With frmBienesEx
            .MdiParent = Me
            .Location = Me.locLocation
            .StartPosition = Windows.Forms.FormStartPosition.Manual
            .Show()
        End With
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub BajasMasivasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BajasMasivasToolStripMenuItem.Click
        Me.Cursor = Cursors.WaitCursor
        With frmBienesBajasMasivas
            .MdiParent = Me
            .Location = Me.locLocation
            .StartPosition = Windows.Forms.FormStartPosition.Manual
            .Show()
        End With
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Custody-records form, opened with the same wait-cursor pattern as the goods forms above.
    ''' </summary>
    Private Sub tsbProResguardos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbProResguardos.Click
        Me.Cursor = Cursors.WaitCursor
        With frmResguardosEx
            .MdiParent = Me
            .Location = Me.locLocation
            .StartPosition = Windows.Forms.FormStartPosition.Manual
            .Show()
        End With
        Me.Cursor = Cursors.Default
    End Sub
End Class
