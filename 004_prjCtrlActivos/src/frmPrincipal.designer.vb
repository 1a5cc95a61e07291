<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrincipal
#Region "Código generado por el Diseñador de Windows Forms "
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents tsPrincipal As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbMenuProcesos As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbMenuCatalogos As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbCatAreas As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbCatDeptos As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbCatOrganizacion As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbCatUsuarios As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbProResguardos As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbProAuditoria As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbProResguardosXRecibir As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbProResguardosXImprimir As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbProProgramacionAuditorias As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbProExportarResguardosExcel As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbProActas As System.Windows.Forms.ToolStripButton
    Friend WithEvents tslProLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tslProLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tslProLabel3 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tslProLabel4 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents lblUsuario As System.Windows.Forms.Label
    Friend WithEvents ssStatus As System.Windows.Forms.StatusStrip
    Friend WithEvents tsslblLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsslblUsuario As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsbMenuHotel As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbHotHuespedes As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbHotLectores As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbHotHabitaciones As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbHotServicios As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbCatBienes As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents tsmiBienesCategoBienes As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiBienesMarcas As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiBienesDescBienes As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiBienesColores As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiBienesMateriales As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbCatFuncionarios As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents UbicacionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PuestosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbCatBienEx As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BienesExToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbProImportarDB As System.Windows.Forms.ToolStripButton
    'NOTA: el Diseñador de Windows Forms requiere el siguiente procedimiento
    'Puede modificarse utilizando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPrincipal))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.tsPrincipal = New System.Windows.Forms.ToolStrip
        Me.tsbMenuProcesos = New System.Windows.Forms.ToolStripButton
        Me.tsbMenuHotel = New System.Windows.Forms.ToolStripButton
        Me.tsbMenuCatalogos = New System.Windows.Forms.ToolStripButton
        Me.tsbSep1 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbCatBienes = New System.Windows.Forms.ToolStripSplitButton
        Me.tsmiBienesCategoBienes = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiBienesMarcas = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiBienesDescBienes = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiBienesColores = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiBienesMateriales = New System.Windows.Forms.ToolStripMenuItem
        Me.BienesExToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.tsbCatAreas = New System.Windows.Forms.ToolStripButton
        Me.tsbCatDeptos = New System.Windows.Forms.ToolStripButton
        Me.tsbCatFuncionarios = New System.Windows.Forms.ToolStripSplitButton
        Me.UbicacionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PuestosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.tsbCatUsuarios = New System.Windows.Forms.ToolStripButton
        Me.tsbCatOrganizacion = New System.Windows.Forms.ToolStripButton
        Me.tsbProResguardos = New System.Windows.Forms.ToolStripButton
        Me.tsbProAuditoria = New System.Windows.Forms.ToolStripButton
        Me.tsbProResguardosXRecibir = New System.Windows.Forms.ToolStripButton
        Me.tslProLabel1 = New System.Windows.Forms.ToolStripLabel
        Me.tsbProResguardosXImprimir = New System.Windows.Forms.ToolStripButton
        Me.tslProLabel2 = New System.Windows.Forms.ToolStripLabel
        Me.tsbProProgramacionAuditorias = New System.Windows.Forms.ToolStripButton
        Me.tslProLabel3 = New System.Windows.Forms.ToolStripLabel
        Me.tsbProExportarResguardosExcel = New System.Windows.Forms.ToolStripButton
        Me.tslProLabel4 = New System.Windows.Forms.ToolStripLabel
        Me.tsbProActas = New System.Windows.Forms.ToolStripButton
        Me.tsbHotHuespedes = New System.Windows.Forms.ToolStripButton
        Me.tsbHotLectores = New System.Windows.Forms.ToolStripButton
        Me.tsbHotHabitaciones = New System.Windows.Forms.ToolStripButton
        Me.tsbHotServicios = New System.Windows.Forms.ToolStripButton
        Me.tsbCatBienEx = New System.Windows.Forms.ToolStripButton
        Me.tsbSalir = New System.Windows.Forms.ToolStripButton
        Me.tsbSep2 = New System.Windows.Forms.ToolStripSeparator
        Me.lblUsuario = New System.Windows.Forms.Label
        Me.ssStatus = New System.Windows.Forms.StatusStrip
        Me.tsslblLabel = New System.Windows.Forms.ToolStripStatusLabel
        Me.tsslblUsuario = New System.Windows.Forms.ToolStripStatusLabel
        Me.tsbProImportarDB = New System.Windows.Forms.ToolStripButton
        Me.tsPrincipal.SuspendLayout()
        Me.ssStatus.SuspendLayout()
        Me.SuspendLayout()
        '
        'tsPrincipal
        '
        Me.tsPrincipal.AutoSize = False
        Me.tsPrincipal.Dock = System.Windows.Forms.DockStyle.Left
        Me.tsPrincipal.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.tsPrincipal.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbMenuProcesos, Me.tsbMenuHotel, Me.tsbMenuCatalogos, Me.tsbSep1, Me.tsbCatBienes, Me.tsbCatAreas, Me.tsbCatDeptos, Me.tsbCatFuncionarios, Me.tsbCatUsuarios, Me.tsbCatOrganizacion, Me.tsbProResguardos, Me.tsbProAuditoria, Me.tsbProResguardosXRecibir, Me.tslProLabel1, Me.tsbProResguardosXImprimir, Me.tslProLabel2, Me.tsbProProgramacionAuditorias, Me.tslProLabel3, Me.tsbProExportarResguardosExcel, Me.tslProLabel4, Me.tsbProActas, Me.tsbHotHuespedes, Me.tsbHotLectores, Me.tsbHotHabitaciones, Me.tsbHotServicios, Me.tsbCatBienEx, Me.tsbSalir, Me.tsbSep2, Me.tsbProImportarDB})
        Me.tsPrincipal.Location = New System.Drawing.Point(0, 0)
        Me.tsPrincipal.Name = "tsPrincipal"
        Me.tsPrincipal.ShowItemToolTips = False
        Me.tsPrincipal.Size = New System.Drawing.Size(114, 445)
        Me.tsPrincipal.TabIndex = 0
        Me.tsPrincipal.Text = "ToolStrip1"
        '
        'tsbMenuProcesos
        '
        Me.tsbMenuProcesos.CheckOnClick = True
        Me.tsbMenuProcesos.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbMenuProcesos.Image = CType(resources.GetObject("tsbMenuProcesos.Image"), System.Drawing.Image)
        Me.tsbMenuProcesos.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbMenuProcesos.Name = "tsbMenuProcesos"
        Me.tsbMenuProcesos.Size = New System.Drawing.Size(112, 17)
        Me.tsbMenuProcesos.Text = "Procesos"
        Me.tsbMenuProcesos.TextDirection = System.Windows.Forms.ToolStripTextDirection.Horizontal
        '
        'tsbMenuHotel
        '
        Me.tsbMenuHotel.CheckOnClick = True
        Me.tsbMenuHotel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbMenuHotel.Image = CType(resources.GetObject("tsbMenuHotel.Image"), System.Drawing.Image)
        Me.tsbMenuHotel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbMenuHotel.Name = "tsbMenuHotel"
        Me.tsbMenuHotel.Size = New System.Drawing.Size(112, 17)
        Me.tsbMenuHotel.Text = "Hoteleria"
        '
        'tsbMenuCatalogos
        '
        Me.tsbMenuCatalogos.CheckOnClick = True
        Me.tsbMenuCatalogos.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbMenuCatalogos.Image = CType(resources.GetObject("tsbMenuCatalogos.Image"), System.Drawing.Image)
        Me.tsbMenuCatalogos.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbMenuCatalogos.Name = "tsbMenuCatalogos"
        Me.tsbMenuCatalogos.Size = New System.Drawing.Size(112, 17)
        Me.tsbMenuCatalogos.Text = "Catálogos"
        '
        'tsbSep1
        '
        Me.tsbSep1.Name = "tsbSep1"
        Me.tsbSep1.Size = New System.Drawing.Size(112, 6)
        '
        'tsbCatBienes
        '
        Me.tsbCatBienes.DropDownButtonWidth = 20
        Me.tsbCatBienes.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiBienesCategoBienes, Me.tsmiBienesMarcas, Me.tsmiBienesDescBienes, Me.tsmiBienesColores, Me.tsmiBienesMateriales, Me.BienesExToolStripMenuItem})
        Me.tsbCatBienes.Image = CType(resources.GetObject("tsbCatBienes.Image"), System.Drawing.Image)
        Me.tsbCatBienes.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbCatBienes.Name = "tsbCatBienes"
        Me.tsbCatBienes.Size = New System.Drawing.Size(112, 41)
        Me.tsbCatBienes.Text = "Bienes"
        Me.tsbCatBienes.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsbCatBienes.Visible = False
        '
        'tsmiBienesCategoBienes
        '
        Me.tsmiBienesCategoBienes.Image = CType(resources.GetObject("tsmiBienesCategoBienes.Image"), System.Drawing.Image)
        Me.tsmiBienesCategoBienes.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsmiBienesCategoBienes.Name = "tsmiBienesCategoBienes"
        Me.tsmiBienesCategoBienes.Size = New System.Drawing.Size(188, 22)
        Me.tsmiBienesCategoBienes.Text = "Categoria de Bienes"
        '
        'tsmiBienesMarcas
        '
        Me.tsmiBienesMarcas.Image = CType(resources.GetObject("tsmiBienesMarcas.Image"), System.Drawing.Image)
        Me.tsmiBienesMarcas.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsmiBienesMarcas.Name = "tsmiBienesMarcas"
        Me.tsmiBienesMarcas.Size = New System.Drawing.Size(188, 22)
        Me.tsmiBienesMarcas.Text = "Marcas"
        '
        'tsmiBienesDescBienes
        '
        Me.tsmiBienesDescBienes.Image = CType(resources.GetObject("tsmiBienesDescBienes.Image"), System.Drawing.Image)
        Me.tsmiBienesDescBienes.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsmiBienesDescBienes.Name = "tsmiBienesDescBienes"
        Me.tsmiBienesDescBienes.Size = New System.Drawing.Size(188, 22)
        Me.tsmiBienesDescBienes.Text = "Descripcion de Bienes"
        '
        'tsmiBienesColores
        '
        Me.tsmiBienesColores.Image = CType(resources.GetObject("tsmiBienesColores.Image"), System.Drawing.Image)
        Me.tsmiBienesColores.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsmiBienesColores.Name = "tsmiBienesColores"
        Me.tsmiBienesColores.Size = New System.Drawing.Size(188, 22)
        Me.tsmiBienesColores.Text = "Colores"
        '
        'tsmiBienesMateriales
        '
        Me.tsmiBienesMateriales.Image = CType(resources.GetObject("tsmiBienesMateriales.Image"), System.Drawing.Image)
        Me.tsmiBienesMateriales.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsmiBienesMateriales.Name = "tsmiBienesMateriales"
        Me.tsmiBienesMateriales.Size = New System.Drawing.Size(188, 22)
        Me.tsmiBienesMateriales.Text = "Materiales"
        '
        'BienesExToolStripMenuItem
        '
        Me.BienesExToolStripMenuItem.Name = "BienesExToolStripMenuItem"
        Me.BienesExToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.BienesExToolStripMenuItem.Text = "Bienes Ex"
        '
        'tsbCatAreas
        '
        Me.tsbCatAreas.Image = CType(resources.GetObject("tsbCatAreas.Image"), System.Drawing.Image)
        Me.tsbCatAreas.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbCatAreas.Name = "tsbCatAreas"
        Me.tsbCatAreas.Size = New System.Drawing.Size(112, 41)
        Me.tsbCatAreas.Text = "Áreas"
        Me.tsbCatAreas.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsbCatAreas.Visible = False
        '
        'tsbCatDeptos
        '
        Me.tsbCatDeptos.Image = CType(resources.GetObject("tsbCatDeptos.Image"), System.Drawing.Image)
        Me.tsbCatDeptos.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbCatDeptos.Name = "tsbCatDeptos"
        Me.tsbCatDeptos.Size = New System.Drawing.Size(112, 41)
        Me.tsbCatDeptos.Text = "Departamentos"
        Me.tsbCatDeptos.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsbCatDeptos.Visible = False
        '
        'tsbCatFuncionarios
        '
        Me.tsbCatFuncionarios.DropDownButtonWidth = 20
        Me.tsbCatFuncionarios.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UbicacionToolStripMenuItem, Me.PuestosToolStripMenuItem})
        Me.tsbCatFuncionarios.Image = CType(resources.GetObject("tsbCatFuncionarios.Image"), System.Drawing.Image)
        Me.tsbCatFuncionarios.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbCatFuncionarios.Name = "tsbCatFuncionarios"
        Me.tsbCatFuncionarios.Size = New System.Drawing.Size(112, 41)
        Me.tsbCatFuncionarios.Text = "Empleados"
        Me.tsbCatFuncionarios.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsbCatFuncionarios.Visible = False
        '
        'UbicacionToolStripMenuItem
        '
        Me.UbicacionToolStripMenuItem.Image = CType(resources.GetObject("UbicacionToolStripMenuItem.Image"), System.Drawing.Image)
        Me.UbicacionToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.UbicacionToolStripMenuItem.Name = "UbicacionToolStripMenuItem"
        Me.UbicacionToolStripMenuItem.Size = New System.Drawing.Size(130, 22)
        Me.UbicacionToolStripMenuItem.Text = "Ubicacion"
        '
        'PuestosToolStripMenuItem
        '
        Me.PuestosToolStripMenuItem.Image = CType(resources.GetObject("PuestosToolStripMenuItem.Image"), System.Drawing.Image)
        Me.PuestosToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.PuestosToolStripMenuItem.Name = "PuestosToolStripMenuItem"
        Me.PuestosToolStripMenuItem.Size = New System.Drawing.Size(130, 22)
        Me.PuestosToolStripMenuItem.Text = "Puestos"
        '
        'tsbCatUsuarios
        '
        Me.tsbCatUsuarios.Image = CType(resources.GetObject("tsbCatUsuarios.Image"), System.Drawing.Image)
        Me.tsbCatUsuarios.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbCatUsuarios.Name = "tsbCatUsuarios"
        Me.tsbCatUsuarios.Size = New System.Drawing.Size(112, 41)
        Me.tsbCatUsuarios.Text = "Usuarios"
        Me.tsbCatUsuarios.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsbCatUsuarios.Visible = False
        '
        'tsbCatOrganizacion
        '
        Me.tsbCatOrganizacion.Image = CType(resources.GetObject("tsbCatOrganizacion.Image"), System.Drawing.Image)
        Me.tsbCatOrganizacion.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbCatOrganizacion.Name = "tsbCatOrganizacion"
        Me.tsbCatOrganizacion.Size = New System.Drawing.Size(112, 41)
        Me.tsbCatOrganizacion.Text = "Organización"
        Me.tsbCatOrganizacion.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsbCatOrganizacion.Visible = False
        '
        'tsbProResguardos
        '
        Me.tsbProResguardos.Image = CType(resources.GetObject("tsbProResguardos.Image"), System.Drawing.Image)
        Me.tsbProResguardos.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbProResguardos.Name = "tsbProResguardos"
        Me.tsbProResguardos.Size = New System.Drawing.Size(112, 41)
        Me.tsbProResguardos.Text = "Resguardos"
        Me.tsbProResguardos.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsbProResguardos.Visible = False
        '
        'tsbProAuditoria
        '
        Me.tsbProAuditoria.Image = CType(resources.GetObject("tsbProAuditoria.Image"), System.Drawing.Image)
        Me.tsbProAuditoria.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbProAuditoria.Name = "tsbProAuditoria"
        Me.tsbProAuditoria.Size = New System.Drawing.Size(112, 41)
        Me.tsbProAuditoria.Text = "Auditoria"
        Me.tsbProAuditoria.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsbProAuditoria.Visible = False
        '
        'tsbProResguardosXRecibir
        '
        Me.tsbProResguardosXRecibir.Image = CType(resources.GetObject("tsbProResguardosXRecibir.Image"), System.Drawing.Image)
        Me.tsbProResguardosXRecibir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbProResguardosXRecibir.Name = "tsbProResguardosXRecibir"
        Me.tsbProResguardosXRecibir.Size = New System.Drawing.Size(87, 41)
        Me.tsbProResguardosXRecibir.Text = "Resguardos por"
        Me.tsbProResguardosXRecibir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsbProResguardosXRecibir.Visible = False
        '
        'tslProLabel1
        '
        Me.tslProLabel1.Name = "tslProLabel1"
        Me.tslProLabel1.Size = New System.Drawing.Size(39, 13)
        Me.tslProLabel1.Text = "Recibir"
        Me.tslProLabel1.Visible = False
        '
        'tsbProResguardosXImprimir
        '
        Me.tsbProResguardosXImprimir.Image = CType(resources.GetObject("tsbProResguardosXImprimir.Image"), System.Drawing.Image)
        Me.tsbProResguardosXImprimir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbProResguardosXImprimir.Name = "tsbProResguardosXImprimir"
        Me.tsbProResguardosXImprimir.Size = New System.Drawing.Size(87, 41)
        Me.tsbProResguardosXImprimir.Text = "Resguardos por"
        Me.tsbProResguardosXImprimir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsbProResguardosXImprimir.Visible = False
        '
        'tslProLabel2
        '
        Me.tslProLabel2.Name = "tslProLabel2"
        Me.tslProLabel2.Size = New System.Drawing.Size(45, 13)
        Me.tslProLabel2.Text = "Imprimir"
        Me.tslProLabel2.Visible = False
        '
        'tsbProProgramacionAuditorias
        '
        Me.tsbProProgramacionAuditorias.Image = CType(resources.GetObject("tsbProProgramacionAuditorias.Image"), System.Drawing.Image)
        Me.tsbProProgramacionAuditorias.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbProProgramacionAuditorias.Name = "tsbProProgramacionAuditorias"
        Me.tsbProProgramacionAuditorias.Size = New System.Drawing.Size(91, 41)
        Me.tsbProProgramacionAuditorias.Text = "Programación de"
        Me.tsbProProgramacionAuditorias.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsbProProgramacionAuditorias.Visible = False
        '
        'tslProLabel3
        '
        Me.tslProLabel3.Name = "tslProLabel3"
        Me.tslProLabel3.Size = New System.Drawing.Size(55, 13)
        Me.tslProLabel3.Text = "Auditorias"
        Me.tslProLabel3.Visible = False
        '
        'tsbProExportarResguardosExcel
        '
        Me.tsbProExportarResguardosExcel.Image = CType(resources.GetObject("tsbProExportarResguardosExcel.Image"), System.Drawing.Image)
        Me.tsbProExportarResguardosExcel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbProExportarResguardosExcel.Name = "tsbProExportarResguardosExcel"
        Me.tsbProExportarResguardosExcel.Size = New System.Drawing.Size(113, 41)
        Me.tsbProExportarResguardosExcel.Text = "Exportar Resguardos"
        Me.tsbProExportarResguardosExcel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsbProExportarResguardosExcel.Visible = False
        '
        'tslProLabel4
        '
        Me.tslProLabel4.Name = "tslProLabel4"
        Me.tslProLabel4.Size = New System.Drawing.Size(41, 13)
        Me.tslProLabel4.Text = "a Excel"
        Me.tslProLabel4.Visible = False
        '
        'tsbProActas
        '
        Me.tsbProActas.Image = CType(resources.GetObject("tsbProActas.Image"), System.Drawing.Image)
        Me.tsbProActas.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbProActas.Name = "tsbProActas"
        Me.tsbProActas.Size = New System.Drawing.Size(38, 41)
        Me.tsbProActas.Text = "Actas"
        Me.tsbProActas.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsbProActas.Visible = False
        '
        'tsbHotHuespedes
        '
        Me.tsbHotHuespedes.Image = CType(resources.GetObject("tsbHotHuespedes.Image"), System.Drawing.Image)
        Me.tsbHotHuespedes.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbHotHuespedes.Name = "tsbHotHuespedes"
        Me.tsbHotHuespedes.Size = New System.Drawing.Size(64, 41)
        Me.tsbHotHuespedes.Text = "Huespedes"
        Me.tsbHotHuespedes.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbHotLectores
        '
        Me.tsbHotLectores.Image = CType(resources.GetObject("tsbHotLectores.Image"), System.Drawing.Image)
        Me.tsbHotLectores.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbHotLectores.Name = "tsbHotLectores"
        Me.tsbHotLectores.Size = New System.Drawing.Size(52, 41)
        Me.tsbHotLectores.Text = "Lectores"
        Me.tsbHotLectores.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsbHotLectores.Visible = False
        '
        'tsbHotHabitaciones
        '
        Me.tsbHotHabitaciones.Image = CType(resources.GetObject("tsbHotHabitaciones.Image"), System.Drawing.Image)
        Me.tsbHotHabitaciones.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbHotHabitaciones.Name = "tsbHotHabitaciones"
        Me.tsbHotHabitaciones.Size = New System.Drawing.Size(72, 41)
        Me.tsbHotHabitaciones.Text = "Habitaciones"
        Me.tsbHotHabitaciones.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbHotServicios
        '
        Me.tsbHotServicios.Image = CType(resources.GetObject("tsbHotServicios.Image"), System.Drawing.Image)
        Me.tsbHotServicios.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbHotServicios.Name = "tsbHotServicios"
        Me.tsbHotServicios.Size = New System.Drawing.Size(53, 41)
        Me.tsbHotServicios.Text = "Servicios"
        Me.tsbHotServicios.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbCatBienEx
        '
        Me.tsbCatBienEx.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbCatBienEx.Image = CType(resources.GetObject("tsbCatBienEx.Image"), System.Drawing.Image)
        Me.tsbCatBienEx.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbCatBienEx.Name = "tsbCatBienEx"
        Me.tsbCatBienEx.Size = New System.Drawing.Size(28, 28)
        Me.tsbCatBienEx.Text = "BienesEx"
        Me.tsbCatBienEx.Visible = False
        '
        'tsbSalir
        '
        Me.tsbSalir.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbSalir.Image = CType(resources.GetObject("tsbSalir.Image"), System.Drawing.Image)
        Me.tsbSalir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSalir.Name = "tsbSalir"
        Me.tsbSalir.Size = New System.Drawing.Size(31, 41)
        Me.tsbSalir.Text = "Salir"
        Me.tsbSalir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbSep2
        '
        Me.tsbSep2.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbSep2.Name = "tsbSep2"
        Me.tsbSep2.Size = New System.Drawing.Size(112, 6)
        '
        'lblUsuario
        '
        Me.lblUsuario.AutoSize = True
        Me.lblUsuario.Location = New System.Drawing.Point(294, 40)
        Me.lblUsuario.Name = "lblUsuario"
        Me.lblUsuario.Size = New System.Drawing.Size(19, 13)
        Me.lblUsuario.TabIndex = 1
        Me.lblUsuario.Text = "no"
        Me.lblUsuario.Visible = False
        '
        'ssStatus
        '
        Me.ssStatus.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsslblLabel, Me.tsslblUsuario})
        Me.ssStatus.Location = New System.Drawing.Point(114, 423)
        Me.ssStatus.Name = "ssStatus"
        Me.ssStatus.Size = New System.Drawing.Size(633, 22)
        Me.ssStatus.TabIndex = 2
        Me.ssStatus.Text = "StatusStrip1"
        '
        'tsslblLabel
        '
        Me.tsslblLabel.Name = "tsslblLabel"
        Me.tsslblLabel.Size = New System.Drawing.Size(47, 17)
        Me.tsslblLabel.Text = "Usuario:"
        '
        'tsslblUsuario
        '
        Me.tsslblUsuario.Name = "tsslblUsuario"
        Me.tsslblUsuario.Size = New System.Drawing.Size(571, 17)
        Me.tsslblUsuario.Spring = True
        Me.tsslblUsuario.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tsbProImportarDB
        '
        Me.tsbProImportarDB.Image = CType(resources.GetObject("tsbProImportarDB.Image"), System.Drawing.Image)
        Me.tsbProImportarDB.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbProImportarDB.Name = "tsbProImportarDB"
        Me.tsbProImportarDB.Size = New System.Drawing.Size(112, 41)
        Me.tsbProImportarDB.Text = "Importar DB"
        Me.tsbProImportarDB.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'frmPrincipal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(747, 445)
        Me.Controls.Add(Me.ssStatus)
        Me.Controls.Add(Me.lblUsuario)
        Me.Controls.Add(Me.tsPrincipal)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.IsMdiContainer = True
        Me.Location = New System.Drawing.Point(337, 69)
        Me.Name = "frmPrincipal"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Control de Activos - TORTEBEX-3000"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.tsPrincipal.ResumeLayout(False)
        Me.tsPrincipal.PerformLayout()
        Me.ssStatus.ResumeLayout(False)
        Me.ssStatus.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region
End Class
