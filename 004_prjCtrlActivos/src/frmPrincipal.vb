''' <summary>
''' Main MDI window that switches its tool strip between module groups and opens each catalog or
''' process screen as a child window. The module buttons call prsHabBotones with 0, 1 or 2; it sets
''' which module button is checked and which tool strip buttons and labels are visible. Every
''' launcher handler follows the same order: set MdiParent to this form, copy locLocation into
''' Location, set StartPosition to Manual, then Show the form's VB default instance. Some child
''' forms can be opened from two handlers (a tool strip button and a menu item). Both go through the
''' same default instance, so they reach the same window.
''' </summary>
Friend Class frmPrincipal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Top-left point given to every child form it opens. This form never assigns it, so it holds
    ''' whatever the caller put there, or the default Point of (0,0) if nothing did.
    ''' </summary>
    Public locLocation As System.Drawing.Point

    ''' <summary>
    ''' Switches the tool strip to the process module (mode 0).
    ''' </summary>
    Private Sub tsbMenuProcesos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbMenuProcesos.Click
        prsHabBotones(0)
    End Sub

    ''' <summary>
    ''' Switches the tool strip to the catalog module (mode 1).
    ''' </summary>
    Private Sub tsbMenuCatalogos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbMenuCatalogos.Click
        prsHabBotones(1)
    End Sub

    ''' <summary>
    ''' The process module is the one active at startup, so the process buttons are visible before
    ''' the user picks a module.
    ''' </summary>
    Private Sub frmPrincipal_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        prsHabBotones(0)
    End Sub

    ''' <summary>
    ''' Sets the check state of the three module buttons and the visibility of the module's items
    ''' from pintModulo. The three If blocks are independent tests, not ElseIf, and each one assigns
    ''' every button and label it manages. As a result, the last mode chosen fully replaces the
    ''' previous one. A value other than 0, 1 or 2 changes nothing except hiding tsbMenuHotel. Items
    ''' not named here, such as tsbProImportarDB and the menu items, keep their designer visibility
    ''' in every mode.
    ''' </summary>
    Private Sub prsHabBotones(ByVal pintModulo As Integer)
        ' Runs on every call before any branch, so the hotel module button stays hidden whichever
        ' mode is picked.
        tsbMenuHotel.Visible = False
        ' Mode 0 shows six process buttons: actas, auditoria, export to Excel, audit programming,
        ' resguardos and resguardos to print. It also shows labels 2 to 4. It hides the catalog
        ' buttons, ResguardosXRecibir, label 1 and the hotel buttons.
        If pintModulo = 0 Then
            tsbMenuProcesos.Checked = True
            tsbMenuCatalogos.Checked = False
            tsbMenuHotel.Checked = False

            tsbCatDeptos.Visible = False
            tsbCatBienes.Visible = False
            tsbCatBienEx.Visible = False
            tsbCatFuncionarios.Visible = False
            tsbCatAreas.Visible = False
            tsbCatOrganizacion.Visible = False
            tsbCatUsuarios.Visible = False
            tsbProActas.Visible = True
            tsbProAuditoria.Visible = True
            tsbProExportarResguardosExcel.Visible = True
            tsbProProgramacionAuditorias.Visible = True
            tsbProResguardos.Visible = True
            tsbProResguardosXImprimir.Visible = True
            tsbProResguardosXRecibir.Visible = False

            tslProLabel1.Visible = False
            tslProLabel2.Visible = True
            tslProLabel3.Visible = True
            tslProLabel4.Visible = True
            tsbHotHuespedes.Visible = False
            tsbHotLectores.Visible = False
            tsbHotHabitaciones.Visible = False
            tsbHotServicios.Visible = False
        End If
        ' Mode 1 shows six catalog buttons: departments, bienes, funcionarios, areas, organizacion
        ' and usuarios. It hides tsbCatBienEx, every process button, all four labels and the hotel
        ' buttons.
        If pintModulo = 1 Then
            tsbMenuProcesos.Checked = False
            tsbMenuCatalogos.Checked = True
            tsbMenuHotel.Checked = False

            tsbCatDeptos.Visible = True
            tsbCatBienes.Visible = True
            tsbCatBienEx.Visible = False
            tsbCatFuncionarios.Visible = True
            tsbCatAreas.Visible = True
            tsbCatOrganizacion.Visible = True
            tsbCatUsuarios.Visible = True
            tsbProActas.Visible = False
            tsbProAuditoria.Visible = False
            tsbProExportarResguardosExcel.Visible = False
            tsbProProgramacionAuditorias.Visible = False
            tsbProResguardos.Visible = False
            tsbProResguardosXImprimir.Visible = False
            tsbProResguardosXRecibir.Visible = False

            tslProLabel1.Visible = False
            tslProLabel2.Visible = False
            tslProLabel3.Visible = False
            tslProLabel4.Visible = False
            tsbHotHuespedes.Visible = False
            tsbHotLectores.Visible = False
            tsbHotHabitaciones.Visible = False
            tsbHotServicios.Visible = False
        End If

        ' Mode 2 checks the hotel module button and hides every catalog, process and hotel button
        ' and every label this method manages. After this call none of those items is visible.
        If pintModulo = 2 Then
            tsbMenuProcesos.Checked = False
            tsbMenuCatalogos.Checked = False
            tsbMenuHotel.Checked = True

            tsbCatDeptos.Visible = False
            tsbCatBienes.Visible = False
            tsbCatBienEx.Visible = False
            tsbCatFuncionarios.Visible = False
            tsbCatAreas.Visible = False
            tsbCatOrganizacion.Visible = False
            tsbCatUsuarios.Visible = False
            tsbProActas.Visible = False
            tsbProAuditoria.Visible = False
            tsbProExportarResguardosExcel.Visible = False
            tsbProProgramacionAuditorias.Visible = False
            tsbProResguardos.Visible = False
            tsbProResguardosXImprimir.Visible = False
            tsbProResguardosXRecibir.Visible = False

            tslProLabel1.Visible = False
            tslProLabel2.Visible = False
            tslProLabel3.Visible = False
            tslProLabel4.Visible = False
            tsbHotHuespedes.Visible = False
            tsbHotLectores.Visible = False
            tsbHotHabitaciones.Visible = False
            tsbHotServicios.Visible = False
        End If
    End Sub

    Private Sub tsbCatBienes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbCatBienes.Click

    End Sub

    ''' <summary>
    ''' ButtonClick is a ToolStripSplitButton event and fires only for the button part, not the
    ''' drop-down arrow. plCargarGrid is called before Show on every click, so it runs again even
    ''' when the form is already open.
    ''' </summary>
    Private Sub tsbCatBienes_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbCatBienes.ButtonClick
        frmBienes.MdiParent = Me
        frmBienes.Location = locLocation
        frmBienes.StartPosition = FormStartPosition.Manual
        frmBienes.plCargarGrid()
        frmBienes.Show()
    End Sub

    ''' <summary>
    ''' Not bound by a Handles clause; opens the category-of-bienes form, the same instance as
    ''' tsmiBienesCategoBienes_Click.
    ''' </summary>
    Private Sub tsbCatCategoBienes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        frmcategoriadebienes.MdiParent = Me
        frmcategoriadebienes.Location = locLocation
        frmcategoriadebienes.StartPosition = FormStartPosition.Manual
        frmcategoriadebienes.Show()
    End Sub

    ''' <summary>
    ''' Not bound by a Handles clause; opens frmmarcas, the same instance reached by
    ''' tsmiBienesMarcas_Click.
    ''' </summary>
    Private Sub tsbCatMarcas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        frmmarcas.MdiParent = Me
        frmmarcas.Location = locLocation
        frmmarcas.StartPosition = FormStartPosition.Manual
        frmmarcas.Show()
    End Sub

    ''' <summary>
    ''' Not bound by a Handles clause; opens frmEstadodeBienes.
    ''' </summary>
    Private Sub tsbCatMotCambioEstado_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        frmEstadodeBienes.MdiParent = Me
        frmEstadodeBienes.Location = locLocation
        frmEstadodeBienes.StartPosition = FormStartPosition.Manual
        frmEstadodeBienes.Show()
    End Sub

    ''' <summary>
    ''' Not bound by a Handles clause; opens frmMotivosCambioEstado.
    ''' </summary>
    Private Sub tsbCatEstBienes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        frmMotivosCambioEstado.MdiParent = Me
        frmMotivosCambioEstado.Location = locLocation
        frmMotivosCambioEstado.StartPosition = FormStartPosition.Manual
        frmMotivosCambioEstado.Show()
    End Sub

    ''' <summary>
    ''' Setting StartPosition to Manual is what makes the assigned Location take effect when the
    ''' form first shows. Without it, Windows Forms would choose the position and ignore
    ''' locLocation.
    ''' </summary>
    Private Sub tsbCatDeptos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbCatDeptos.Click
        frmdepartamentos.MdiParent = Me
        frmdepartamentos.Location = locLocation
        frmdepartamentos.StartPosition = FormStartPosition.Manual
        frmdepartamentos.Show()
    End Sub

    ''' <summary>
    ''' Bound to the click of tsbCatAreas and opens the areas form. The funcionarios screen is
    ''' opened by tsbCatFuncionarios_ButtonClick further down.
    ''' </summary>
    Private Sub tsbCatFuncionarios_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbCatAreas.Click
        frmareas.MdiParent = Me
        frmareas.Location = locLocation
        frmareas.StartPosition = FormStartPosition.Manual
        frmareas.Show()
    End Sub

    ''' <summary>
    ''' Opens the organizacion catalog form as a child of this window.
    ''' </summary>
    Private Sub tsbCatOrganizacion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbCatOrganizacion.Click
        frmOrganizacion.MdiParent = Me
        frmOrganizacion.Location = locLocation
        frmOrganizacion.StartPosition = FormStartPosition.Manual
        frmOrganizacion.Show()
    End Sub

    ''' <summary>
    ''' Opens frmUsuariosEx as a child of this window.
    ''' </summary>
    Private Sub tsbCatUsuarios_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbCatUsuarios.Click
        frmUsuariosEx.MdiParent = Me
        frmUsuariosEx.Location = locLocation
        frmUsuariosEx.StartPosition = FormStartPosition.Manual
        frmUsuariosEx.Show()
    End Sub

    ''' <summary>
    ''' Not bound by a Handles clause; opens the same frmUbicacion instance as
    ''' UbicacionToolStripMenuItem_Click.
    ''' </summary>
    Private Sub tsbCatUbicacion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        frmUbicacion.MdiParent = Me
        frmUbicacion.Location = locLocation
        frmUbicacion.StartPosition = FormStartPosition.Manual
        frmUbicacion.Show()
    End Sub

    ''' <summary>
    ''' Each launcher uses the VB default instance. If the form was closed and disposed, the next
    ''' reference creates a new instance, so the child can be reopened.
    ''' </summary>
    Private Sub tsbProResguardos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbProResguardos.Click
        frmResguardos.MdiParent = Me
        frmResguardos.Location = locLocation
        frmResguardos.StartPosition = FormStartPosition.Manual
        frmResguardos.Show()
    End Sub

    ''' <summary>
    ''' Opens the audits form; visible only in mode 0.
    ''' </summary>
    Private Sub tsbProAuditoria_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbProAuditoria.Click
        frmauditorias.MdiParent = Me
        frmauditorias.Location = locLocation
        frmauditorias.StartPosition = FormStartPosition.Manual
        frmauditorias.Show()
    End Sub

    ''' <summary>
    ''' Opens the resguardos-to-receive form. prsHabBotones hides its button in every mode.
    ''' </summary>
    Private Sub tsbProResguardosXRecibir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbProResguardosXRecibir.Click
        frmResguardosPorRecibir.MdiParent = Me
        frmResguardosPorRecibir.Location = locLocation
        frmResguardosPorRecibir.StartPosition = FormStartPosition.Manual
        frmResguardosPorRecibir.Show()
    End Sub

    ''' <summary>
    ''' Opens the resguardos-to-print form; visible only in mode 0.
    ''' </summary>
    Private Sub tsbProResguardosXImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbProResguardosXImprimir.Click
        frmresguardosPorImprimir.MdiParent = Me
        frmresguardosPorImprimir.Location = locLocation
        frmresguardosPorImprimir.StartPosition = FormStartPosition.Manual
        frmresguardosPorImprimir.Show()
    End Sub

    ''' <summary>
    ''' Opens frmGenerarAuditoriaMovil from the audit programming button.
    ''' </summary>
    Private Sub tsbProProgramacionAuditorias_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbProProgramacionAuditorias.Click
        frmGenerarAuditoriaMovil.MdiParent = Me
        frmGenerarAuditoriaMovil.Location = locLocation
        frmGenerarAuditoriaMovil.StartPosition = FormStartPosition.Manual
        frmGenerarAuditoriaMovil.Show()
    End Sub

    ''' <summary>
    ''' Opens the export-to-Excel form for resguardos.
    ''' </summary>
    Private Sub tsbProExportarResguardosExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbProExportarResguardosExcel.Click
        frmExportarResguardosAExcel.MdiParent = Me
        frmExportarResguardosAExcel.Location = locLocation
        frmExportarResguardosAExcel.StartPosition = FormStartPosition.Manual
        frmExportarResguardosAExcel.Show()
    End Sub

    ''' <summary>
    ''' Opens frmactasporfuncionario from the actas button.
    ''' </summary>
    Private Sub tsbProActas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbProActas.Click
        frmactasporfuncionario.MdiParent = Me
        frmactasporfuncionario.Location = locLocation
        frmactasporfuncionario.StartPosition = FormStartPosition.Manual
        frmactasporfuncionario.Show()
    End Sub

    ''' <summary>
    ''' Switches to mode 2. prsHabBotones hides this button itself on every call, so the handler
    ''' runs only if the button is shown some other way.
    ''' </summary>
    Private Sub tsbMenuHotel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbMenuHotel.Click
        prsHabBotones(2)
    End Sub

    ''' <summary>
    ''' Opens frmRegistroEntradasPrueba. Its button is hidden in every mode set by prsHabBotones.
    ''' </summary>
    Private Sub tsbHotHuespedes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbHotHuespedes.Click
        frmRegistroEntradasPrueba.MdiParent = Me
        frmRegistroEntradasPrueba.Location = locLocation
        frmRegistroEntradasPrueba.StartPosition = FormStartPosition.Manual
        frmRegistroEntradasPrueba.Show()
    End Sub

    ''' <summary>
    ''' Opens frmLectores; its button is likewise hidden in every mode.
    ''' </summary>
    Private Sub tsbHotLectores_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbHotLectores.Click
        frmLectores.MdiParent = Me
        frmLectores.Location = locLocation
        frmLectores.StartPosition = FormStartPosition.Manual
        frmLectores.Show()
    End Sub

    ''' <summary>
    ''' Opens frmHabitacion; its button is likewise hidden in every mode.
    ''' </summary>
    Private Sub tsbHotHabitaciones_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbHotHabitaciones.Click
        frmHabitacion.MdiParent = Me
        frmHabitacion.Location = locLocation
        frmHabitacion.StartPosition = FormStartPosition.Manual
        frmHabitacion.Show()
    End Sub

    ''' <summary>
    ''' Opens frmServiciosH; its button is likewise hidden in every mode.
    ''' </summary>
    Private Sub tsbHotServicios_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbHotServicios.Click
        frmServiciosH.MdiParent = Me
        frmServiciosH.Location = locLocation
        frmServiciosH.StartPosition = FormStartPosition.Manual
        frmServiciosH.Show()
    End Sub

    Private Sub tsPrincipal_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tsPrincipal.ItemClicked

    End Sub

    ''' <summary>
    ''' Not bound by a Handles clause; opens the same frmColores instance as
    ''' tsmiBienesColores_Click.
    ''' </summary>
    Private Sub tsbCatColores_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        frmColores.MdiParent = Me
        frmColores.Location = locLocation
        frmColores.StartPosition = FormStartPosition.Manual
        frmColores.Show()
    End Sub

    ''' <summary>
    ''' Not bound by a Handles clause; opens the same frmPuestos instance as
    ''' PuestosToolStripMenuItem_Click.
    ''' </summary>
    Private Sub tsbCatPuestos_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        frmPuestos.MdiParent = Me
        frmPuestos.Location = locLocation
        frmPuestos.StartPosition = FormStartPosition.Manual
        frmPuestos.Show()
    End Sub

    ''' <summary>
    ''' Not bound by a Handles clause; opens the same frmMateriales instance as
    ''' tsmiBienesMateriales_Click.
    ''' </summary>
    Private Sub tsbCatMateriales_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        frmMateriales.MdiParent = Me
        frmMateriales.Location = locLocation
        frmMateriales.StartPosition = FormStartPosition.Manual
        frmMateriales.Show()
    End Sub

    ''' <summary>
    ''' Not bound by a Handles clause; opens the same frmEquipos instance as
    ''' tsmiBienesDescBienes_Click.
    ''' </summary>
    Private Sub tsbCatEquipos_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        frmEquipos.MdiParent = Me
        frmEquipos.Location = locLocation
        frmEquipos.StartPosition = FormStartPosition.Manual
        frmEquipos.Show()
    End Sub

    ''' <summary>
    ''' Menu-item entry for frmmarcas. Because it uses the default instance, a second click
    ''' repositions the existing window to locLocation instead of opening another one.
    ''' </summary>
    Private Sub tsmiBienesMarcas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiBienesMarcas.Click
        frmmarcas.MdiParent = Me
        frmmarcas.Location = locLocation
        frmmarcas.StartPosition = FormStartPosition.Manual
        frmmarcas.Show()
    End Sub

    ''' <summary>
    ''' Menu-item entry for the category-of-bienes form.
    ''' </summary>
    Private Sub tsmiBienesCategoBienes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiBienesCategoBienes.Click
        frmcategoriadebienes.MdiParent = Me
        frmcategoriadebienes.Location = locLocation
        frmcategoriadebienes.StartPosition = FormStartPosition.Manual
        frmcategoriadebienes.Show()
    End Sub

    ''' <summary>
    ''' The bienes description menu item opens frmEquipos.
    ''' </summary>
    Private Sub tsmiBienesDescBienes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiBienesDescBienes.Click
        frmEquipos.MdiParent = Me
        frmEquipos.Location = locLocation
        frmEquipos.StartPosition = FormStartPosition.Manual
        frmEquipos.Show()
    End Sub

    ''' <summary>
    ''' Menu-item entry for frmColores.
    ''' </summary>
    Private Sub tsmiBienesColores_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiBienesColores.Click
        frmColores.MdiParent = Me
        frmColores.Location = locLocation
        frmColores.StartPosition = FormStartPosition.Manual
        frmColores.Show()
    End Sub

    ''' <summary>
    ''' Menu-item entry for frmMateriales.
    ''' </summary>
    Private Sub tsmiBienesMateriales_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiBienesMateriales.Click
        frmMateriales.MdiParent = Me
        frmMateriales.Location = locLocation
        frmMateriales.StartPosition = FormStartPosition.Manual
        frmMateriales.Show()
    End Sub

    ''' <summary>
    ''' Menu-item entry for frmUbicacion.
    ''' </summary>
    Private Sub UbicacionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UbicacionToolStripMenuItem.Click
        frmUbicacion.MdiParent = Me
        frmUbicacion.Location = locLocation
        frmUbicacion.StartPosition = FormStartPosition.Manual
        frmUbicacion.Show()
    End Sub

    ''' <summary>
    ''' Menu-item entry for frmPuestos.
    ''' </summary>
    Private Sub PuestosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PuestosToolStripMenuItem.Click
        frmPuestos.MdiParent = Me
        frmPuestos.Location = locLocation
        frmPuestos.StartPosition = FormStartPosition.Manual
        frmPuestos.Show()
    End Sub

    ''' <summary>
    ''' Opens the funcionarios form from the button part of tsbCatFuncionarios. The separate
    ''' tsbCatFuncionarios_Click method is bound to tsbCatAreas instead.
    ''' </summary>
    Private Sub tsbCatFuncionarios_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbCatFuncionarios.ButtonClick
        frmFuncionarios.MdiParent = Me
        frmFuncionarios.Location = locLocation
        frmFuncionarios.StartPosition = FormStartPosition.Manual
        frmFuncionarios.Show()
    End Sub

    ''' <summary>
    ''' The With block does the same four steps as the other launchers on frmBienesEx. tsbCatBienEx
    ''' is hidden in all three modes, so this form is normally reached through
    ''' BienesExToolStripMenuItem_Click.
    ''' </summary>
    Private Sub tsbCatBienEx_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbCatBienEx.Click
        With frmBienesEx
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With
    End Sub

    ''' <summary>
    ''' The End statement stops the process at once. Open child forms do not get their FormClosing
    ''' or FormClosed events, so nothing in those handlers runs on this exit path.
    ''' </summary>
    Private Sub tsbSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSalir.Click
        End
    End Sub

    ''' <summary>
    ''' Menu-item entry for frmBienesEx. It shares the default instance with tsbCatBienEx_Click.
    ''' </summary>
    Private Sub BienesExToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BienesExToolStripMenuItem.Click
        frmBienesEx.MdiParent = Me
        frmBienesEx.Location = locLocation
        frmBienesEx.StartPosition = FormStartPosition.Manual
        frmBienesEx.Show()
    End Sub

    ''' <summary>
    ''' Opens frmImportarDB. prsHabBotones never changes its button's visibility, so its designer
    ''' setting applies in every mode.
    ''' </summary>
    Private Sub tsbProImportarDB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbProImportarDB.Click
        With frmImportarDB
            .MdiParent = Me
            .Location = locLocation
            .StartPosition = FormStartPosition.Manual
            .Show()
        End With
    End Sub
End Class
