<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrincipalEx
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPrincipalEx))
        Me.ssStatus = New System.Windows.Forms.StatusStrip
        Me.tsslblLabel = New System.Windows.Forms.ToolStripStatusLabel
        Me.tsslblUsuario = New System.Windows.Forms.ToolStripStatusLabel
        Me.tsPrincipal = New System.Windows.Forms.ToolStrip
        Me.tsbMenuProcesos = New System.Windows.Forms.ToolStripButton
        Me.tsbMenuCatalogos = New System.Windows.Forms.ToolStripButton
        Me.tsbSep1 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbCatBienes = New System.Windows.Forms.ToolStripSplitButton
        Me.AltasMasivasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.BajasMasivasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.tsbCatAreas = New System.Windows.Forms.ToolStripButton
        Me.tsbCatClaseActivo = New System.Windows.Forms.ToolStripButton
        Me.tsbCatClaveRegion = New System.Windows.Forms.ToolStripButton
        Me.tsbCatEstadoConservacion = New System.Windows.Forms.ToolStripButton
        Me.tsbCatEmpresa = New System.Windows.Forms.ToolStripButton
        Me.tsbCatMarca = New System.Windows.Forms.ToolStripButton
        Me.tsbCatStatusActivo = New System.Windows.Forms.ToolStripButton
        Me.tsbCatStatusBaja = New System.Windows.Forms.ToolStripButton
        Me.tsbCatTipoConciliacion = New System.Windows.Forms.ToolStripButton
        Me.tsbCatTipoDepreciacion = New System.Windows.Forms.ToolStripButton
        Me.tsbCatTipoUsuario = New System.Windows.Forms.ToolStripButton
        Me.tsbCatUbicacion = New System.Windows.Forms.ToolStripButton
        Me.tsbCatFuncionarios = New System.Windows.Forms.ToolStripButton
        Me.tsbCatPuestos = New System.Windows.Forms.ToolStripButton
        Me.tsbCatUsuarios = New System.Windows.Forms.ToolStripButton
        Me.tsbProImportarDB = New System.Windows.Forms.ToolStripButton
        Me.tsbProConfigDB = New System.Windows.Forms.ToolStripButton
        Me.tsbProSincronizar = New System.Windows.Forms.ToolStripButton
        Me.tsbSalir = New System.Windows.Forms.ToolStripButton
        Me.tsbSep2 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbProInventarios = New System.Windows.Forms.ToolStripButton
        Me.tsbProExportarResguardosAExcel = New System.Windows.Forms.ToolStripButton
        Me.lblUsuario = New System.Windows.Forms.Label
        Me.tsbProResguardos = New System.Windows.Forms.ToolStripButton
        Me.ssStatus.SuspendLayout()
        Me.tsPrincipal.SuspendLayout()
        Me.SuspendLayout()
        '
        'ssStatus
        '
        Me.ssStatus.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsslblLabel, Me.tsslblUsuario})
        Me.ssStatus.Location = New System.Drawing.Point(144, 612)
        Me.ssStatus.Name = "ssStatus"
        Me.ssStatus.Size = New System.Drawing.Size(715, 22)
        Me.ssStatus.TabIndex = 4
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
        Me.tsslblUsuario.Size = New System.Drawing.Size(653, 17)
        Me.tsslblUsuario.Spring = True
        Me.tsslblUsuario.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tsPrincipal
        '
        Me.tsPrincipal.AutoSize = False
        Me.tsPrincipal.Dock = System.Windows.Forms.DockStyle.Left
        Me.tsPrincipal.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbMenuProcesos, Me.tsbMenuCatalogos, Me.tsbSep1, Me.tsbCatBienes, Me.tsbCatAreas, Me.tsbCatClaseActivo, Me.tsbCatClaveRegion, Me.tsbCatEstadoConservacion, Me.tsbCatEmpresa, Me.tsbCatMarca, Me.tsbCatStatusActivo, Me.tsbCatStatusBaja, Me.tsbCatTipoConciliacion, Me.tsbCatTipoDepreciacion, Me.tsbCatTipoUsuario, Me.tsbCatUbicacion, Me.tsbCatFuncionarios, Me.tsbCatPuestos, Me.tsbCatUsuarios, Me.tsbProImportarDB, Me.tsbProConfigDB, Me.tsbProSincronizar, Me.tsbSalir, Me.tsbSep2, Me.tsbProInventarios, Me.tsbProResguardos, Me.tsbProExportarResguardosAExcel})
        Me.tsPrincipal.Location = New System.Drawing.Point(0, 0)
        Me.tsPrincipal.Name = "tsPrincipal"
        Me.tsPrincipal.ShowItemToolTips = False
        Me.tsPrincipal.Size = New System.Drawing.Size(144, 634)
        Me.tsPrincipal.TabIndex = 3
        Me.tsPrincipal.Text = "ToolStrip1"
        '
        'tsbMenuProcesos
        '
        Me.tsbMenuProcesos.CheckOnClick = True
        Me.tsbMenuProcesos.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbMenuProcesos.Image = CType(resources.GetObject("tsbMenuProcesos.Image"), System.Drawing.Image)
        Me.tsbMenuProcesos.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbMenuProcesos.Name = "tsbMenuProcesos"
        Me.tsbMenuProcesos.Size = New System.Drawing.Size(142, 17)
        Me.tsbMenuProcesos.Text = "Procesos"
        Me.tsbMenuProcesos.TextDirection = System.Windows.Forms.ToolStripTextDirection.Horizontal
        '
        'tsbMenuCatalogos
        '
        Me.tsbMenuCatalogos.CheckOnClick = True
        Me.tsbMenuCatalogos.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbMenuCatalogos.Image = CType(resources.GetObject("tsbMenuCatalogos.Image"), System.Drawing.Image)
        Me.tsbMenuCatalogos.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbMenuCatalogos.Name = "tsbMenuCatalogos"
        Me.tsbMenuCatalogos.Size = New System.Drawing.Size(142, 17)
        Me.tsbMenuCatalogos.Text = "Catálogos"
        '
        'tsbSep1
        '
        Me.tsbSep1.Name = "tsbSep1"
        Me.tsbSep1.Size = New System.Drawing.Size(142, 6)
        '
        'tsbCatBienes
        '
        Me.tsbCatBienes.DropDownButtonWidth = 30
        Me.tsbCatBienes.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AltasMasivasToolStripMenuItem, Me.BajasMasivasToolStripMenuItem})
        Me.tsbCatBienes.Image = CType(resources.GetObject("tsbCatBienes.Image"), System.Drawing.Image)
        Me.tsbCatBienes.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsbCatBienes.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbCatBienes.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.tsbCatBienes.Name = "tsbCatBienes"
        Me.tsbCatBienes.Size = New System.Drawing.Size(132, 20)
        Me.tsbCatBienes.Text = "Bienes"
        '
        'AltasMasivasToolStripMenuItem
        '
        Me.AltasMasivasToolStripMenuItem.Name = "AltasMasivasToolStripMenuItem"
        Me.AltasMasivasToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.AltasMasivasToolStripMenuItem.Text = "Altas Masivas"
        '
        'BajasMasivasToolStripMenuItem
        '
        Me.BajasMasivasToolStripMenuItem.Name = "BajasMasivasToolStripMenuItem"
        Me.BajasMasivasToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.BajasMasivasToolStripMenuItem.Text = "Bajas Masivas"
        '
        'tsbCatAreas
        '
        Me.tsbCatAreas.Image = CType(resources.GetObject("tsbCatAreas.Image"), System.Drawing.Image)
        Me.tsbCatAreas.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsbCatAreas.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbCatAreas.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.tsbCatAreas.Name = "tsbCatAreas"
        Me.tsbCatAreas.Size = New System.Drawing.Size(132, 20)
        Me.tsbCatAreas.Text = "Área"
        '
        'tsbCatClaseActivo
        '
        Me.tsbCatClaseActivo.Image = CType(resources.GetObject("tsbCatClaseActivo.Image"), System.Drawing.Image)
        Me.tsbCatClaseActivo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsbCatClaseActivo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbCatClaseActivo.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.tsbCatClaseActivo.Name = "tsbCatClaseActivo"
        Me.tsbCatClaseActivo.Size = New System.Drawing.Size(132, 20)
        Me.tsbCatClaseActivo.Text = "Clase Activo"
        '
        'tsbCatClaveRegion
        '
        Me.tsbCatClaveRegion.Image = CType(resources.GetObject("tsbCatClaveRegion.Image"), System.Drawing.Image)
        Me.tsbCatClaveRegion.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsbCatClaveRegion.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbCatClaveRegion.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.tsbCatClaveRegion.Name = "tsbCatClaveRegion"
        Me.tsbCatClaveRegion.Size = New System.Drawing.Size(132, 20)
        Me.tsbCatClaveRegion.Text = "Clave Región"
        '
        'tsbCatEstadoConservacion
        '
        Me.tsbCatEstadoConservacion.Image = CType(resources.GetObject("tsbCatEstadoConservacion.Image"), System.Drawing.Image)
        Me.tsbCatEstadoConservacion.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsbCatEstadoConservacion.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbCatEstadoConservacion.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.tsbCatEstadoConservacion.Name = "tsbCatEstadoConservacion"
        Me.tsbCatEstadoConservacion.Size = New System.Drawing.Size(132, 20)
        Me.tsbCatEstadoConservacion.Text = "Edo Conservacion"
        '
        'tsbCatEmpresa
        '
        Me.tsbCatEmpresa.Image = CType(resources.GetObject("tsbCatEmpresa.Image"), System.Drawing.Image)
        Me.tsbCatEmpresa.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsbCatEmpresa.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbCatEmpresa.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.tsbCatEmpresa.Name = "tsbCatEmpresa"
        Me.tsbCatEmpresa.Size = New System.Drawing.Size(132, 20)
        Me.tsbCatEmpresa.Text = "Empresa"
        '
        'tsbCatMarca
        '
        Me.tsbCatMarca.Image = CType(resources.GetObject("tsbCatMarca.Image"), System.Drawing.Image)
        Me.tsbCatMarca.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsbCatMarca.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbCatMarca.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.tsbCatMarca.Name = "tsbCatMarca"
        Me.tsbCatMarca.Size = New System.Drawing.Size(132, 20)
        Me.tsbCatMarca.Text = "Marca"
        '
        'tsbCatStatusActivo
        '
        Me.tsbCatStatusActivo.Image = CType(resources.GetObject("tsbCatStatusActivo.Image"), System.Drawing.Image)
        Me.tsbCatStatusActivo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsbCatStatusActivo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbCatStatusActivo.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.tsbCatStatusActivo.Name = "tsbCatStatusActivo"
        Me.tsbCatStatusActivo.Size = New System.Drawing.Size(132, 20)
        Me.tsbCatStatusActivo.Text = "Status Activo"
        '
        'tsbCatStatusBaja
        '
        Me.tsbCatStatusBaja.Image = CType(resources.GetObject("tsbCatStatusBaja.Image"), System.Drawing.Image)
        Me.tsbCatStatusBaja.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsbCatStatusBaja.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbCatStatusBaja.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.tsbCatStatusBaja.Name = "tsbCatStatusBaja"
        Me.tsbCatStatusBaja.Size = New System.Drawing.Size(132, 20)
        Me.tsbCatStatusBaja.Text = "Status Baja"
        '
        'tsbCatTipoConciliacion
        '
        Me.tsbCatTipoConciliacion.Image = CType(resources.GetObject("tsbCatTipoConciliacion.Image"), System.Drawing.Image)
        Me.tsbCatTipoConciliacion.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsbCatTipoConciliacion.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbCatTipoConciliacion.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.tsbCatTipoConciliacion.Name = "tsbCatTipoConciliacion"
        Me.tsbCatTipoConciliacion.Size = New System.Drawing.Size(132, 20)
        Me.tsbCatTipoConciliacion.Text = "Tipo Conciliacion"
        '
        'tsbCatTipoDepreciacion
        '
        Me.tsbCatTipoDepreciacion.Image = CType(resources.GetObject("tsbCatTipoDepreciacion.Image"), System.Drawing.Image)
        Me.tsbCatTipoDepreciacion.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsbCatTipoDepreciacion.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbCatTipoDepreciacion.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.tsbCatTipoDepreciacion.Name = "tsbCatTipoDepreciacion"
        Me.tsbCatTipoDepreciacion.Size = New System.Drawing.Size(132, 20)
        Me.tsbCatTipoDepreciacion.Text = "Tipo Depreciacion"
        '
        'tsbCatTipoUsuario
        '
        Me.tsbCatTipoUsuario.Image = CType(resources.GetObject("tsbCatTipoUsuario.Image"), System.Drawing.Image)
        Me.tsbCatTipoUsuario.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsbCatTipoUsuario.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbCatTipoUsuario.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.tsbCatTipoUsuario.Name = "tsbCatTipoUsuario"
        Me.tsbCatTipoUsuario.Size = New System.Drawing.Size(132, 20)
        Me.tsbCatTipoUsuario.Text = "Tipo Usuario"
        '
        'tsbCatUbicacion
        '
        Me.tsbCatUbicacion.Image = CType(resources.GetObject("tsbCatUbicacion.Image"), System.Drawing.Image)
        Me.tsbCatUbicacion.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsbCatUbicacion.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbCatUbicacion.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.tsbCatUbicacion.Name = "tsbCatUbicacion"
        Me.tsbCatUbicacion.Size = New System.Drawing.Size(132, 20)
        Me.tsbCatUbicacion.Text = "Ubicación"
        '
        'tsbCatFuncionarios
        '
        Me.tsbCatFuncionarios.Image = CType(resources.GetObject("tsbCatFuncionarios.Image"), System.Drawing.Image)
        Me.tsbCatFuncionarios.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsbCatFuncionarios.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbCatFuncionarios.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.tsbCatFuncionarios.Name = "tsbCatFuncionarios"
        Me.tsbCatFuncionarios.Size = New System.Drawing.Size(132, 20)
        Me.tsbCatFuncionarios.Text = "Empleados"
        '
        'tsbCatPuestos
        '
        Me.tsbCatPuestos.Image = CType(resources.GetObject("tsbCatPuestos.Image"), System.Drawing.Image)
        Me.tsbCatPuestos.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsbCatPuestos.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbCatPuestos.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.tsbCatPuestos.Name = "tsbCatPuestos"
        Me.tsbCatPuestos.Size = New System.Drawing.Size(132, 20)
        Me.tsbCatPuestos.Text = "Puestos"
        '
        'tsbCatUsuarios
        '
        Me.tsbCatUsuarios.Image = CType(resources.GetObject("tsbCatUsuarios.Image"), System.Drawing.Image)
        Me.tsbCatUsuarios.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsbCatUsuarios.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbCatUsuarios.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.tsbCatUsuarios.Name = "tsbCatUsuarios"
        Me.tsbCatUsuarios.Size = New System.Drawing.Size(132, 20)
        Me.tsbCatUsuarios.Text = "Usuarios"
        '
        'tsbProImportarDB
        '
        Me.tsbProImportarDB.Image = CType(resources.GetObject("tsbProImportarDB.Image"), System.Drawing.Image)
        Me.tsbProImportarDB.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsbProImportarDB.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbProImportarDB.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.tsbProImportarDB.Name = "tsbProImportarDB"
        Me.tsbProImportarDB.Size = New System.Drawing.Size(132, 20)
        Me.tsbProImportarDB.Text = "Importar DB"
        '
        'tsbProConfigDB
        '
        Me.tsbProConfigDB.Image = CType(resources.GetObject("tsbProConfigDB.Image"), System.Drawing.Image)
        Me.tsbProConfigDB.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsbProConfigDB.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbProConfigDB.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.tsbProConfigDB.Name = "tsbProConfigDB"
        Me.tsbProConfigDB.Size = New System.Drawing.Size(132, 20)
        Me.tsbProConfigDB.Text = "Configurar DB"
        '
        'tsbProSincronizar
        '
        Me.tsbProSincronizar.Image = CType(resources.GetObject("tsbProSincronizar.Image"), System.Drawing.Image)
        Me.tsbProSincronizar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsbProSincronizar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbProSincronizar.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.tsbProSincronizar.Name = "tsbProSincronizar"
        Me.tsbProSincronizar.Size = New System.Drawing.Size(132, 20)
        Me.tsbProSincronizar.Text = "Sincronizar"
        '
        'tsbSalir
        '
        Me.tsbSalir.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbSalir.Image = CType(resources.GetObject("tsbSalir.Image"), System.Drawing.Image)
        Me.tsbSalir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSalir.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.tsbSalir.Name = "tsbSalir"
        Me.tsbSalir.Size = New System.Drawing.Size(132, 20)
        Me.tsbSalir.Text = "Salir"
        '
        'tsbSep2
        '
        Me.tsbSep2.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbSep2.Name = "tsbSep2"
        Me.tsbSep2.Size = New System.Drawing.Size(142, 6)
        '
        'tsbProInventarios
        '
        Me.tsbProInventarios.Image = CType(resources.GetObject("tsbProInventarios.Image"), System.Drawing.Image)
        Me.tsbProInventarios.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsbProInventarios.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbProInventarios.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.tsbProInventarios.Name = "tsbProInventarios"
        Me.tsbProInventarios.Size = New System.Drawing.Size(132, 20)
        Me.tsbProInventarios.Text = "Inventarios"
        '
        'tsbProExportarResguardosAExcel
        '
        Me.tsbProExportarResguardosAExcel.Image = CType(resources.GetObject("tsbProExportarResguardosAExcel.Image"), System.Drawing.Image)
        Me.tsbProExportarResguardosAExcel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsbProExportarResguardosAExcel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbProExportarResguardosAExcel.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.tsbProExportarResguardosAExcel.Name = "tsbProExportarResguardosAExcel"
        Me.tsbProExportarResguardosAExcel.Size = New System.Drawing.Size(132, 20)
        Me.tsbProExportarResguardosAExcel.Text = "Exp Resguardos"
        Me.tsbProExportarResguardosAExcel.Visible = False
        '
        'lblUsuario
        '
        Me.lblUsuario.AutoSize = True
        Me.lblUsuario.Location = New System.Drawing.Point(194, 30)
        Me.lblUsuario.Name = "lblUsuario"
        Me.lblUsuario.Size = New System.Drawing.Size(19, 13)
        Me.lblUsuario.TabIndex = 5
        Me.lblUsuario.Text = "no"
        Me.lblUsuario.Visible = False
        '
        'tsbProResguardos
        '
        Me.tsbProResguardos.Image = CType(resources.GetObject("tsbProResguardos.Image"), System.Drawing.Image)
        Me.tsbProResguardos.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsbProResguardos.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbProResguardos.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.tsbProResguardos.Name = "tsbProResguardos"
        Me.tsbProResguardos.Size = New System.Drawing.Size(132, 20)
        Me.tsbProResguardos.Text = "Resguardos"
        '
        'frmPrincipalEx
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(859, 634)
        Me.Controls.Add(Me.lblUsuario)
        Me.Controls.Add(Me.ssStatus)
        Me.Controls.Add(Me.tsPrincipal)
        Me.IsMdiContainer = True
        Me.Name = "frmPrincipalEx"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Control de Activos - TORTEBEX-3000"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ssStatus.ResumeLayout(False)
        Me.ssStatus.PerformLayout()
        Me.tsPrincipal.ResumeLayout(False)
        Me.tsPrincipal.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ssStatus As System.Windows.Forms.StatusStrip
    Friend WithEvents tsslblLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsslblUsuario As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsPrincipal As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbMenuProcesos As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbMenuCatalogos As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbCatClaseActivo As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbCatEstadoConservacion As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbCatUsuarios As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbCatMarca As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbCatStatusActivo As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbCatStatusBaja As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbCatTipoConciliacion As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbCatTipoDepreciacion As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbCatTipoUsuario As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbCatAreas As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbProImportarDB As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblUsuario As System.Windows.Forms.Label
    Friend WithEvents tsbProSincronizar As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbCatClaveRegion As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbCatEmpresa As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbCatUbicacion As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbCatPuestos As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbCatFuncionarios As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbProExportarResguardosAExcel As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbProInventarios As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbProConfigDB As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbCatBienes As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents AltasMasivasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BajasMasivasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbProResguardos As System.Windows.Forms.ToolStripButton

End Class
