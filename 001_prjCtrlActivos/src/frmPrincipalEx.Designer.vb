Partial Class frmPrincipalEx
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPrincipalEx))
        Me.ssStatus = New System.Windows.Forms.StatusStrip()
        Me.tsslblLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsslblUsuario = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblUnidadN = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblSistema = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsPrincipal = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.tsbSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbCatBienes = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSplitButton6 = New System.Windows.Forms.ToolStripSplitButton()
        Me.cates = New System.Windows.Forms.ToolStripMenuItem()
        Me.btncambios = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnreg = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnsalida = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSplitButton7 = New System.Windows.Forms.ToolStripSplitButton()
        Me.btnaut = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnpendiente = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem32 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem16 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSplitButton2 = New System.Windows.Forms.ToolStripSplitButton()
        Me.catps = New System.Windows.Forms.ToolStripMenuItem()
        Me.catsv = New System.Windows.Forms.ToolStripMenuItem()
        Me.catev = New System.Windows.Forms.ToolStripMenuItem()
        Me.catpu = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalidasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EntradasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.catcambios = New System.Windows.Forms.ToolStripMenuItem()
        Me.ResumenDePendientesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSplitButton3 = New System.Windows.Forms.ToolStripSplitButton()
        Me.FoliosDeMovimientosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.UnidadesDeNEgocioPermitidasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSplitButton1 = New System.Windows.Forms.ToolStripSplitButton()
        Me.catsincronizar = New System.Windows.Forms.ToolStripMenuItem()
        Me.catinventarios = New System.Windows.Forms.ToolStripMenuItem()
        Me.catresguardos = New System.Windows.Forms.ToolStripMenuItem()
        Me.catincidencias = New System.Windows.Forms.ToolStripMenuItem()
        Me.DuplicadosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EmpleadosResguardosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsbCatalogos = New System.Windows.Forms.ToolStripSplitButton()
        Me.catempresa = New System.Windows.Forms.ToolStripMenuItem()
        Me.catun = New System.Windows.Forms.ToolStripMenuItem()
        Me.catcc = New System.Windows.Forms.ToolStripMenuItem()
        Me.catca = New System.Windows.Forms.ToolStripMenuItem()
        Me.catregiones = New System.Windows.Forms.ToolStripMenuItem()
        Me.catubicacion = New System.Windows.Forms.ToolStripMenuItem()
        Me.catedificio = New System.Windows.Forms.ToolStripMenuItem()
        Me.catpiso = New System.Windows.Forms.ToolStripMenuItem()
        Me.catdescripcion = New System.Windows.Forms.ToolStripMenuItem()
        Me.catmarca = New System.Windows.Forms.ToolStripMenuItem()
        Me.catmodelo = New System.Windows.Forms.ToolStripMenuItem()
        Me.catarea = New System.Windows.Forms.ToolStripMenuItem()
        Me.catec = New System.Windows.Forms.ToolStripMenuItem()
        Me.catestacion = New System.Windows.Forms.ToolStripMenuItem()
        Me.catts = New System.Windows.Forms.ToolStripMenuItem()
        Me.catpuestos = New System.Windows.Forms.ToolStripMenuItem()
        Me.catta = New System.Windows.Forms.ToolStripMenuItem()
        Me.cattp = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.tsbCatBienesBaja = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSplitButton4 = New System.Windows.Forms.ToolStripSplitButton()
        Me.catusuarios = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem21 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem27 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem29 = New System.Windows.Forms.ToolStripMenuItem()
        Me.catempleados = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem37 = New System.Windows.Forms.ToolStripMenuItem()
        Me.catconfigurar = New System.Windows.Forms.ToolStripMenuItem()
        Me.catimportar = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem35 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CatálogosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SerieToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolPendientesUbicacion = New System.Windows.Forms.ToolStripMenuItem()
        Me.EntradasDeFoliosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EstadosGeneralesDeMovimientosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UnidadesDeNegocioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TiposDeActivosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnconsultaperfiles = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReporteInventariosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSplitButton5 = New System.Windows.Forms.ToolStripSplitButton()
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem11 = New System.Windows.Forms.ToolStripMenuItem()
        Me.EventosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem12 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem13 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem14 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem15 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GirosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem17 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem18 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem19 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem20 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TiposDeMercancíasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem22 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem23 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem24 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem25 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem26 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbRefacciones = New System.Windows.Forms.ToolStripSplitButton()
        Me.btn185 = New System.Windows.Forms.ToolStripMenuItem()
        Me.BúsquedaPorLineasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BúsquedaEspecíficaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EntradasToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.btn315 = New System.Windows.Forms.ToolStripMenuItem()
        Me.btn310 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalidasToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.btn196 = New System.Windows.Forms.ToolStripMenuItem()
        Me.btn311 = New System.Windows.Forms.ToolStripMenuItem()
        Me.btn312 = New System.Windows.Forms.ToolStripMenuItem()
        Me.btn304 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SolicitudesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.btn314 = New System.Windows.Forms.ToolStripMenuItem()
        Me.btn307 = New System.Windows.Forms.ToolStripMenuItem()
        Me.btn308 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem30 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem33 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem31 = New System.Windows.Forms.ToolStripMenuItem()
        Me.btn313 = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnequipos = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem36 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReenviarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConfigurarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FormatosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem34 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem40 = New System.Windows.Forms.ToolStripMenuItem()
        Me.btn186 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem38 = New System.Windows.Forms.ToolStripMenuItem()
        Me.btn300 = New System.Windows.Forms.ToolStripMenuItem()
        Me.btn187 = New System.Windows.Forms.ToolStripMenuItem()
        Me.btn188 = New System.Windows.Forms.ToolStripMenuItem()
        Me.btn302 = New System.Windows.Forms.ToolStripMenuItem()
        Me.btn303 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem39 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem28 = New System.Windows.Forms.ToolStripMenuItem()
        Me.btn189 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CambioRefaccionesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CambioRelaciónManttoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.btn301 = New System.Windows.Forms.ToolStripMenuItem()
        Me.RefaccionesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ÓrdenesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.btn190 = New System.Windows.Forms.ToolStripMenuItem()
        Me.btn191 = New System.Windows.Forms.ToolStripMenuItem()
        Me.btn305 = New System.Windows.Forms.ToolStripMenuItem()
        Me.btn192 = New System.Windows.Forms.ToolStripMenuItem()
        Me.btn198 = New System.Windows.Forms.ToolStripMenuItem()
        Me.btn199 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReportesHistórico2023ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.tsbSep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tspAcercaDe = New System.Windows.Forms.ToolStripButton()
        Me.tsbRegistrar = New System.Windows.Forms.ToolStripButton()
        Me.separador3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbCatCSesion = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.tsbSalir = New System.Windows.Forms.ToolStripButton()
        Me.lblUsuario = New System.Windows.Forms.Label()
        Me.lblPermisos = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.lblpendientes = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.comboun = New System.Windows.Forms.ComboBox()
        Me.ssStatus.SuspendLayout()
        Me.tsPrincipal.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ssStatus
        '
        Me.ssStatus.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsslblLabel, Me.tsslblUsuario, Me.lblUnidadN, Me.lblSistema})
        Me.ssStatus.Location = New System.Drawing.Point(221, 591)
        Me.ssStatus.Name = "ssStatus"
        Me.ssStatus.Size = New System.Drawing.Size(1125, 22)
        Me.ssStatus.TabIndex = 4
        Me.ssStatus.Text = "StatusStrip1"
        '
        'tsslblLabel
        '
        Me.tsslblLabel.Name = "tsslblLabel"
        Me.tsslblLabel.Size = New System.Drawing.Size(50, 17)
        Me.tsslblLabel.Text = "Usuario:"
        '
        'tsslblUsuario
        '
        Me.tsslblUsuario.Name = "tsslblUsuario"
        Me.tsslblUsuario.Size = New System.Drawing.Size(926, 17)
        Me.tsslblUsuario.Spring = True
        Me.tsslblUsuario.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblUnidadN
        '
        Me.lblUnidadN.Name = "lblUnidadN"
        Me.lblUnidadN.Size = New System.Drawing.Size(61, 17)
        Me.lblUnidadN.Text = "SinUnidad"
        '
        'lblSistema
        '
        Me.lblSistema.Name = "lblSistema"
        Me.lblSistema.Size = New System.Drawing.Size(73, 17)
        Me.lblSistema.Text = "N/A Sistema"
        '
        'tsPrincipal
        '
        Me.tsPrincipal.AutoSize = False
        Me.tsPrincipal.Dock = System.Windows.Forms.DockStyle.Left
        Me.tsPrincipal.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.tsbSep1, Me.tsbCatBienes, Me.ToolStripSplitButton6, Me.ToolStripSplitButton7, Me.ToolStripMenuItem32, Me.ToolStripMenuItem16, Me.ToolStripSplitButton2, Me.ToolStripSplitButton3, Me.ToolStripSplitButton1, Me.tsbCatalogos, Me.ToolStripButton2, Me.tsbCatBienesBaja, Me.ToolStripSeparator2, Me.ToolStripSplitButton4, Me.ToolStripSeparator4, Me.ToolStripSplitButton5, Me.ToolStripSeparator3, Me.tsbRefacciones, Me.ToolStripButton3, Me.tsbSep2, Me.tspAcercaDe, Me.tsbRegistrar, Me.separador3, Me.tsbCatCSesion, Me.ToolStripSeparator1, Me.ToolStripButton4, Me.tsbSalir})
        Me.tsPrincipal.Location = New System.Drawing.Point(0, 34)
        Me.tsPrincipal.Name = "tsPrincipal"
        Me.tsPrincipal.ShowItemToolTips = False
        Me.tsPrincipal.Size = New System.Drawing.Size(221, 579)
        Me.tsPrincipal.TabIndex = 3
        Me.tsPrincipal.Text = "ToolStrip1"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.AutoSize = False
        Me.ToolStripButton1.Font = New System.Drawing.Font("Segoe UI", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(178, 80)
        Me.ToolStripButton1.Tag = """"""
        Me.ToolStripButton1.Text = "TortebexTrack Jalvofen"
        Me.ToolStripButton1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbSep1
        '
        Me.tsbSep1.Name = "tsbSep1"
        Me.tsbSep1.Size = New System.Drawing.Size(219, 6)
        '
        'tsbCatBienes
        '
        Me.tsbCatBienes.Image = CType(resources.GetObject("tsbCatBienes.Image"), System.Drawing.Image)
        Me.tsbCatBienes.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsbCatBienes.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbCatBienes.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.tsbCatBienes.Name = "tsbCatBienes"
        Me.tsbCatBienes.Size = New System.Drawing.Size(209, 20)
        Me.tsbCatBienes.Tag = "1"
        Me.tsbCatBienes.Text = "Bienes"
        '
        'ToolStripSplitButton6
        '
        Me.ToolStripSplitButton6.DropDownButtonWidth = 30
        Me.ToolStripSplitButton6.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cates, Me.btncambios, Me.btnreg, Me.btnsalida, Me.tsbFoliosFact, Me.tsbSalidasProv})
        Me.ToolStripSplitButton6.Image = CType(resources.GetObject("ToolStripSplitButton6.Image"), System.Drawing.Image)
        Me.ToolStripSplitButton6.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripSplitButton6.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripSplitButton6.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.ToolStripSplitButton6.Name = "ToolStripSplitButton6"
        Me.ToolStripSplitButton6.Size = New System.Drawing.Size(209, 20)
        Me.ToolStripSplitButton6.Tag = "136"
        Me.ToolStripSplitButton6.Text = "Salidas"
        '
        'cates
        '
        Me.cates.Image = CType(resources.GetObject("cates.Image"), System.Drawing.Image)
        Me.cates.Name = "cates"
        Me.cates.Size = New System.Drawing.Size(285, 22)
        Me.cates.Tag = "121"
        Me.cates.Text = "Registro de CB (Ejecutivo Admin)"
        '
        'btncambios
        '
        Me.btncambios.Image = CType(resources.GetObject("btncambios.Image"), System.Drawing.Image)
        Me.btncambios.Name = "btncambios"
        Me.btncambios.Size = New System.Drawing.Size(285, 22)
        Me.btncambios.Tag = "114"
        Me.btncambios.Text = "Cancelación de folios (Ejecutivo Admin)"
        '
        'btnreg
        '
        Me.btnreg.Image = CType(resources.GetObject("btnreg.Image"), System.Drawing.Image)
        Me.btnreg.Name = "btnreg"
        Me.btnreg.Size = New System.Drawing.Size(285, 22)
        Me.btnreg.Tag = "117"
        Me.btnreg.Text = "Autorización de salidas (Gerente)"
        '
        'btnsalida
        '
        Me.btnsalida.Image = CType(resources.GetObject("btnsalida.Image"), System.Drawing.Image)
        Me.btnsalida.Name = "btnsalida"
        Me.btnsalida.Size = New System.Drawing.Size(285, 22)
        Me.btnsalida.Tag = "116"
        Me.btnsalida.Text = "Salidas de Vigilancia (Ejecutivo Admin)"
        '
        'ToolStripSplitButton7
        '
        Me.ToolStripSplitButton7.DropDownButtonWidth = 30
        Me.ToolStripSplitButton7.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnaut, Me.btnpendiente})
        Me.ToolStripSplitButton7.Image = CType(resources.GetObject("ToolStripSplitButton7.Image"), System.Drawing.Image)
        Me.ToolStripSplitButton7.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripSplitButton7.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripSplitButton7.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.ToolStripSplitButton7.Name = "ToolStripSplitButton7"
        Me.ToolStripSplitButton7.Size = New System.Drawing.Size(209, 20)
        Me.ToolStripSplitButton7.Tag = "136"
        Me.ToolStripSplitButton7.Text = "Entradas"
        '
        'btnaut
        '
        Me.btnaut.Image = CType(resources.GetObject("btnaut.Image"), System.Drawing.Image)
        Me.btnaut.Name = "btnaut"
        Me.btnaut.Size = New System.Drawing.Size(297, 22)
        Me.btnaut.Tag = "115"
        Me.btnaut.Text = "Autorización de entrada (Gerente)"
        '
        'btnpendiente
        '
        Me.btnpendiente.Image = CType(resources.GetObject("btnpendiente.Image"), System.Drawing.Image)
        Me.btnpendiente.Name = "btnpendiente"
        Me.btnpendiente.Size = New System.Drawing.Size(297, 22)
        Me.btnpendiente.Tag = "118"
        Me.btnpendiente.Text = "Pendiente de Ubicación (Ejecutivo Admin)"
        '
        'ToolStripMenuItem32
        '
        Me.ToolStripMenuItem32.Image = CType(resources.GetObject("ToolStripMenuItem32.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem32.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripMenuItem32.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.ToolStripMenuItem32.Name = "ToolStripMenuItem32"
        Me.ToolStripMenuItem32.Size = New System.Drawing.Size(209, 20)
        Me.ToolStripMenuItem32.Text = "Resumen de pendientes"
        '
        'ToolStripMenuItem16
        '
        Me.ToolStripMenuItem16.Image = CType(resources.GetObject("ToolStripMenuItem16.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem16.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripMenuItem16.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.ToolStripMenuItem16.Name = "ToolStripMenuItem16"
        Me.ToolStripMenuItem16.Size = New System.Drawing.Size(209, 20)
        Me.ToolStripMenuItem16.Tag = "137"
        Me.ToolStripMenuItem16.Text = "Consulta de Folios"
        '
        'ToolStripSplitButton2
        '
        Me.ToolStripSplitButton2.DropDownButtonWidth = 30
        Me.ToolStripSplitButton2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.catps, Me.catsv, Me.catev, Me.catpu, Me.SalidasToolStripMenuItem, Me.EntradasToolStripMenuItem, Me.catcambios, Me.ResumenDePendientesToolStripMenuItem})
        Me.ToolStripSplitButton2.Image = CType(resources.GetObject("ToolStripSplitButton2.Image"), System.Drawing.Image)
        Me.ToolStripSplitButton2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripSplitButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripSplitButton2.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.ToolStripSplitButton2.Name = "ToolStripSplitButton2"
        Me.ToolStripSplitButton2.Size = New System.Drawing.Size(209, 20)
        Me.ToolStripSplitButton2.Tag = "1"
        Me.ToolStripSplitButton2.Text = "Entradas y Salidas"
        Me.ToolStripSplitButton2.Visible = False
        '
        'catps
        '
        Me.catps.Image = CType(resources.GetObject("catps.Image"), System.Drawing.Image)
        Me.catps.Name = "catps"
        Me.catps.Size = New System.Drawing.Size(209, 22)
        Me.catps.Tag = "117"
        Me.catps.Text = "Permiso Salidas"
        Me.catps.Visible = False
        '
        'catsv
        '
        Me.catsv.Image = CType(resources.GetObject("catsv.Image"), System.Drawing.Image)
        Me.catsv.Name = "catsv"
        Me.catsv.Size = New System.Drawing.Size(209, 22)
        Me.catsv.Tag = "116"
        Me.catsv.Text = "Salidas Vigilancia"
        Me.catsv.Visible = False
        '
        'catev
        '
        Me.catev.Image = CType(resources.GetObject("catev.Image"), System.Drawing.Image)
        Me.catev.Name = "catev"
        Me.catev.Size = New System.Drawing.Size(209, 22)
        Me.catev.Tag = "115"
        Me.catev.Text = "Entradas Vigilancia"
        Me.catev.Visible = False
        '
        'catpu
        '
        Me.catpu.Image = CType(resources.GetObject("catpu.Image"), System.Drawing.Image)
        Me.catpu.Name = "catpu"
        Me.catpu.Size = New System.Drawing.Size(209, 22)
        Me.catpu.Tag = "118"
        Me.catpu.Text = "Pendientes de Ubicación"
        Me.catpu.Visible = False
        '
        'SalidasToolStripMenuItem
        '
        Me.SalidasToolStripMenuItem.Image = CType(resources.GetObject("SalidasToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SalidasToolStripMenuItem.Name = "SalidasToolStripMenuItem"
        Me.SalidasToolStripMenuItem.Size = New System.Drawing.Size(209, 22)
        Me.SalidasToolStripMenuItem.Text = "Salidas"
        '
        'EntradasToolStripMenuItem
        '
        Me.EntradasToolStripMenuItem.Image = CType(resources.GetObject("EntradasToolStripMenuItem.Image"), System.Drawing.Image)
        Me.EntradasToolStripMenuItem.Name = "EntradasToolStripMenuItem"
        Me.EntradasToolStripMenuItem.Size = New System.Drawing.Size(209, 22)
        Me.EntradasToolStripMenuItem.Text = "Entradas"
        '
        'catcambios
        '
        Me.catcambios.Image = CType(resources.GetObject("catcambios.Image"), System.Drawing.Image)
        Me.catcambios.Name = "catcambios"
        Me.catcambios.Size = New System.Drawing.Size(209, 22)
        Me.catcambios.Tag = "114"
        Me.catcambios.Text = "Cambios y Cancelaciones"
        Me.catcambios.Visible = False
        '
        'ResumenDePendientesToolStripMenuItem
        '
        Me.ResumenDePendientesToolStripMenuItem.Image = CType(resources.GetObject("ResumenDePendientesToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ResumenDePendientesToolStripMenuItem.Name = "ResumenDePendientesToolStripMenuItem"
        Me.ResumenDePendientesToolStripMenuItem.Size = New System.Drawing.Size(209, 22)
        Me.ResumenDePendientesToolStripMenuItem.Text = "Resumen de pendientes"
        '
        'ToolStripSplitButton3
        '
        Me.ToolStripSplitButton3.DropDownButtonWidth = 30
        Me.ToolStripSplitButton3.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FoliosDeMovimientosToolStripMenuItem, Me.ToolStripMenuItem3, Me.ToolStripMenuItem2, Me.UnidadesDeNEgocioPermitidasToolStripMenuItem})
        Me.ToolStripSplitButton3.Image = CType(resources.GetObject("ToolStripSplitButton3.Image"), System.Drawing.Image)
        Me.ToolStripSplitButton3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripSplitButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripSplitButton3.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.ToolStripSplitButton3.Name = "ToolStripSplitButton3"
        Me.ToolStripSplitButton3.Size = New System.Drawing.Size(209, 20)
        Me.ToolStripSplitButton3.Tag = "137"
        Me.ToolStripSplitButton3.Text = "Consulta de folios"
        Me.ToolStripSplitButton3.Visible = False
        '
        'FoliosDeMovimientosToolStripMenuItem
        '
        Me.FoliosDeMovimientosToolStripMenuItem.Image = CType(resources.GetObject("FoliosDeMovimientosToolStripMenuItem.Image"), System.Drawing.Image)
        Me.FoliosDeMovimientosToolStripMenuItem.Name = "FoliosDeMovimientosToolStripMenuItem"
        Me.FoliosDeMovimientosToolStripMenuItem.Size = New System.Drawing.Size(246, 22)
        Me.FoliosDeMovimientosToolStripMenuItem.Tag = "137"
        Me.FoliosDeMovimientosToolStripMenuItem.Text = "Folios de Movimientos"
        Me.FoliosDeMovimientosToolStripMenuItem.Visible = False
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Image = CType(resources.GetObject("ToolStripMenuItem3.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(246, 22)
        Me.ToolStripMenuItem3.Tag = "182"
        Me.ToolStripMenuItem3.Text = "Log de Cambios de Bienes"
        Me.ToolStripMenuItem3.Visible = False
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Image = CType(resources.GetObject("ToolStripMenuItem2.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(246, 22)
        Me.ToolStripMenuItem2.Tag = "181"
        Me.ToolStripMenuItem2.Text = "Logs de Inicios de Sesión"
        Me.ToolStripMenuItem2.Visible = False
        '
        'UnidadesDeNEgocioPermitidasToolStripMenuItem
        '
        Me.UnidadesDeNEgocioPermitidasToolStripMenuItem.Image = CType(resources.GetObject("UnidadesDeNEgocioPermitidasToolStripMenuItem.Image"), System.Drawing.Image)
        Me.UnidadesDeNEgocioPermitidasToolStripMenuItem.Name = "UnidadesDeNEgocioPermitidasToolStripMenuItem"
        Me.UnidadesDeNEgocioPermitidasToolStripMenuItem.Size = New System.Drawing.Size(246, 22)
        Me.UnidadesDeNEgocioPermitidasToolStripMenuItem.Tag = "139"
        Me.UnidadesDeNEgocioPermitidasToolStripMenuItem.Text = "Unidades de Negocio Permitidas"
        Me.UnidadesDeNEgocioPermitidasToolStripMenuItem.Visible = False
        '
        'ToolStripSplitButton1
        '
        Me.ToolStripSplitButton1.DropDownButtonWidth = 30
        Me.ToolStripSplitButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.catsincronizar, Me.catinventarios, Me.catresguardos, Me.catincidencias, Me.DuplicadosToolStripMenuItem, Me.EmpleadosResguardosToolStripMenuItem, Me.tsbDemostracion, Me.tsbEjemplos, Me.tsbRealizarResguardo, Me.tsbREgistro})
        Me.ToolStripSplitButton1.Image = CType(resources.GetObject("ToolStripSplitButton1.Image"), System.Drawing.Image)
        Me.ToolStripSplitButton1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripSplitButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripSplitButton1.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.ToolStripSplitButton1.Name = "ToolStripSplitButton1"
        Me.ToolStripSplitButton1.Size = New System.Drawing.Size(209, 20)
        Me.ToolStripSplitButton1.Tag = "1"
        Me.ToolStripSplitButton1.Text = "Procesos de inventario"
        '
        'catsincronizar
        '
        Me.catsincronizar.Image = CType(resources.GetObject("catsincronizar.Image"), System.Drawing.Image)
        Me.catsincronizar.Name = "catsincronizar"
        Me.catsincronizar.Size = New System.Drawing.Size(196, 22)
        Me.catsincronizar.Tag = "111"
        Me.catsincronizar.Text = "Sincronizar"
        '
        'catinventarios
        '
        Me.catinventarios.Image = CType(resources.GetObject("catinventarios.Image"), System.Drawing.Image)
        Me.catinventarios.Name = "catinventarios"
        Me.catinventarios.Size = New System.Drawing.Size(196, 22)
        Me.catinventarios.Tag = "106"
        Me.catinventarios.Text = "Inventarios"
        '
        'catresguardos
        '
        Me.catresguardos.Image = CType(resources.GetObject("catresguardos.Image"), System.Drawing.Image)
        Me.catresguardos.Name = "catresguardos"
        Me.catresguardos.Size = New System.Drawing.Size(196, 22)
        Me.catresguardos.Tag = "112"
        Me.catresguardos.Text = "Resguardos"
        '
        'catincidencias
        '
        Me.catincidencias.Image = CType(resources.GetObject("catincidencias.Image"), System.Drawing.Image)
        Me.catincidencias.Name = "catincidencias"
        Me.catincidencias.Size = New System.Drawing.Size(196, 22)
        Me.catincidencias.Tag = "113"
        Me.catincidencias.Text = "Incidencias"
        '
        'DuplicadosToolStripMenuItem
        '
        Me.DuplicadosToolStripMenuItem.Image = CType(resources.GetObject("DuplicadosToolStripMenuItem.Image"), System.Drawing.Image)
        Me.DuplicadosToolStripMenuItem.Name = "DuplicadosToolStripMenuItem"
        Me.DuplicadosToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.DuplicadosToolStripMenuItem.Tag = "135"
        Me.DuplicadosToolStripMenuItem.Text = "Duplicados"
        '
        'EmpleadosResguardosToolStripMenuItem
        '
        Me.EmpleadosResguardosToolStripMenuItem.Image = CType(resources.GetObject("EmpleadosResguardosToolStripMenuItem.Image"), System.Drawing.Image)
        Me.EmpleadosResguardosToolStripMenuItem.Name = "EmpleadosResguardosToolStripMenuItem"
        Me.EmpleadosResguardosToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.EmpleadosResguardosToolStripMenuItem.Tag = "200"
        Me.EmpleadosResguardosToolStripMenuItem.Text = "Empleados Resguardos"
        '
        'tsbCatalogos
        '
        Me.tsbCatalogos.DropDownButtonWidth = 30
        Me.tsbCatalogos.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.catempresa, Me.catun, Me.catcc, Me.catca, Me.catregiones, Me.catubicacion, Me.catedificio, Me.catpiso, Me.catdescripcion, Me.catmarca, Me.catmodelo, Me.catarea, Me.catec, Me.catestacion, Me.catts, Me.catpuestos, Me.catta, Me.cattp, Me.tsbCatTipoBaja, Me.tsbCatStatusBaja})
        Me.tsbCatalogos.Image = CType(resources.GetObject("tsbCatalogos.Image"), System.Drawing.Image)
        Me.tsbCatalogos.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsbCatalogos.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbCatalogos.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.tsbCatalogos.Name = "tsbCatalogos"
        Me.tsbCatalogos.Size = New System.Drawing.Size(209, 20)
        Me.tsbCatalogos.Tag = ""
        Me.tsbCatalogos.Text = "Catálogos"
        '
        'catempresa
        '
        Me.catempresa.Image = CType(resources.GetObject("catempresa.Image"), System.Drawing.Image)
        Me.catempresa.Name = "catempresa"
        Me.catempresa.Size = New System.Drawing.Size(184, 22)
        Me.catempresa.Tag = "21"
        Me.catempresa.Text = "Empresa"
        '
        'catun
        '
        Me.catun.Image = CType(resources.GetObject("catun.Image"), System.Drawing.Image)
        Me.catun.Name = "catun"
        Me.catun.Size = New System.Drawing.Size(184, 22)
        Me.catun.Tag = "130"
        Me.catun.Text = "Unidad de Negocios"
        '
        'catcc
        '
        Me.catcc.Image = CType(resources.GetObject("catcc.Image"), System.Drawing.Image)
        Me.catcc.Name = "catcc"
        Me.catcc.Size = New System.Drawing.Size(184, 22)
        Me.catcc.Tag = "124"
        Me.catcc.Text = "Centro de Costos"
        '
        'catca
        '
        Me.catca.Image = CType(resources.GetObject("catca.Image"), System.Drawing.Image)
        Me.catca.Name = "catca"
        Me.catca.Size = New System.Drawing.Size(184, 22)
        Me.catca.Tag = "11"
        Me.catca.Text = "Clase de Activo"
        '
        'catregiones
        '
        Me.catregiones.Image = CType(resources.GetObject("catregiones.Image"), System.Drawing.Image)
        Me.catregiones.Name = "catregiones"
        Me.catregiones.Size = New System.Drawing.Size(184, 22)
        Me.catregiones.Tag = "126"
        Me.catregiones.Text = "Regiones"
        '
        'catubicacion
        '
        Me.catubicacion.Image = CType(resources.GetObject("catubicacion.Image"), System.Drawing.Image)
        Me.catubicacion.Name = "catubicacion"
        Me.catubicacion.Size = New System.Drawing.Size(184, 22)
        Me.catubicacion.Tag = "71"
        Me.catubicacion.Text = "Ubicación"
        '
        'catedificio
        '
        Me.catedificio.Image = CType(resources.GetObject("catedificio.Image"), System.Drawing.Image)
        Me.catedificio.Name = "catedificio"
        Me.catedificio.Size = New System.Drawing.Size(184, 22)
        Me.catedificio.Tag = "61"
        Me.catedificio.Text = "Edificio"
        '
        'catpiso
        '
        Me.catpiso.Image = CType(resources.GetObject("catpiso.Image"), System.Drawing.Image)
        Me.catpiso.Name = "catpiso"
        Me.catpiso.Size = New System.Drawing.Size(184, 22)
        Me.catpiso.Tag = "66"
        Me.catpiso.Text = "Piso"
        '
        'catdescripcion
        '
        Me.catdescripcion.Image = CType(resources.GetObject("catdescripcion.Image"), System.Drawing.Image)
        Me.catdescripcion.Name = "catdescripcion"
        Me.catdescripcion.Size = New System.Drawing.Size(184, 22)
        Me.catdescripcion.Tag = "132"
        Me.catdescripcion.Text = "Descripción"
        '
        'catmarca
        '
        Me.catmarca.Image = CType(resources.GetObject("catmarca.Image"), System.Drawing.Image)
        Me.catmarca.Name = "catmarca"
        Me.catmarca.Size = New System.Drawing.Size(184, 22)
        Me.catmarca.Tag = "31"
        Me.catmarca.Text = "Marca"
        '
        'catmodelo
        '
        Me.catmodelo.Image = CType(resources.GetObject("catmodelo.Image"), System.Drawing.Image)
        Me.catmodelo.Name = "catmodelo"
        Me.catmodelo.Size = New System.Drawing.Size(184, 22)
        Me.catmodelo.Tag = "133"
        Me.catmodelo.Text = "Modelo"
        '
        'catarea
        '
        Me.catarea.Image = CType(resources.GetObject("catarea.Image"), System.Drawing.Image)
        Me.catarea.Name = "catarea"
        Me.catarea.Size = New System.Drawing.Size(184, 22)
        Me.catarea.Tag = "6"
        Me.catarea.Text = "Area"
        '
        'catec
        '
        Me.catec.Image = CType(resources.GetObject("catec.Image"), System.Drawing.Image)
        Me.catec.Name = "catec"
        Me.catec.Size = New System.Drawing.Size(184, 22)
        Me.catec.Tag = "26"
        Me.catec.Text = "Estado Conservación"
        '
        'catestacion
        '
        Me.catestacion.Image = CType(resources.GetObject("catestacion.Image"), System.Drawing.Image)
        Me.catestacion.Name = "catestacion"
        Me.catestacion.Size = New System.Drawing.Size(184, 22)
        Me.catestacion.Tag = "134"
        Me.catestacion.Text = "Estación"
        '
        'catts
        '
        Me.catts.Image = CType(resources.GetObject("catts.Image"), System.Drawing.Image)
        Me.catts.Name = "catts"
        Me.catts.Size = New System.Drawing.Size(184, 22)
        Me.catts.Tag = "123"
        Me.catts.Text = "Tipo de Salida"
        '
        'catpuestos
        '
        Me.catpuestos.Image = CType(resources.GetObject("catpuestos.Image"), System.Drawing.Image)
        Me.catpuestos.Name = "catpuestos"
        Me.catpuestos.Size = New System.Drawing.Size(184, 22)
        Me.catpuestos.Tag = "86"
        Me.catpuestos.Text = "Puestos"
        Me.catpuestos.Visible = False
        '
        'catta
        '
        Me.catta.Image = CType(resources.GetObject("catta.Image"), System.Drawing.Image)
        Me.catta.Name = "catta"
        Me.catta.Size = New System.Drawing.Size(184, 22)
        Me.catta.Tag = "129"
        Me.catta.Text = "Tipo de Activo"
        '
        'cattp
        '
        Me.cattp.Image = CType(resources.GetObject("cattp.Image"), System.Drawing.Image)
        Me.cattp.Name = "cattp"
        Me.cattp.Size = New System.Drawing.Size(184, 22)
        Me.cattp.Tag = "131"
        Me.cattp.Text = "Tipo de Propiedad"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Image = CType(resources.GetObject("ToolStripButton2.Image"), System.Drawing.Image)
        Me.ToolStripButton2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(209, 20)
        Me.ToolStripButton2.Tag = "183"
        Me.ToolStripButton2.Text = "Disponibilidad en Almacenes"
        '
        'tsbCatBienesBaja
        '
        Me.tsbCatBienesBaja.Image = CType(resources.GetObject("tsbCatBienesBaja.Image"), System.Drawing.Image)
        Me.tsbCatBienesBaja.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsbCatBienesBaja.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbCatBienesBaja.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.tsbCatBienesBaja.Name = "tsbCatBienesBaja"
        Me.tsbCatBienesBaja.Size = New System.Drawing.Size(209, 20)
        Me.tsbCatBienesBaja.Tag = "1"
        Me.tsbCatBienesBaja.Text = "Bienes Inactivos"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(219, 6)
        '
        'ToolStripSplitButton4
        '
        Me.ToolStripSplitButton4.DropDownButtonWidth = 30
        Me.ToolStripSplitButton4.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.catusuarios, Me.ToolStripMenuItem21, Me.catempleados, Me.ToolStripMenuItem37, Me.catconfigurar, Me.catimportar, Me.ToolStripMenuItem4, Me.tsbPermisosCrear, Me.ToolStripMenuItem35, Me.ToolStripMenuItem1, Me.ToolStripMenuItem5, Me.ToolStripMenuItem6, Me.ToolStripMenuItem7, Me.toolPendientesUbicacion, Me.EntradasDeFoliosToolStripMenuItem, Me.EstadosGeneralesDeMovimientosToolStripMenuItem, Me.btnconsultaperfiles, Me.ReporteInventariosToolStripMenuItem, Me.tsbSistemaAnterior})
        Me.ToolStripSplitButton4.Image = CType(resources.GetObject("ToolStripSplitButton4.Image"), System.Drawing.Image)
        Me.ToolStripSplitButton4.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripSplitButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripSplitButton4.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.ToolStripSplitButton4.Name = "ToolStripSplitButton4"
        Me.ToolStripSplitButton4.Size = New System.Drawing.Size(209, 20)
        Me.ToolStripSplitButton4.Tag = "108"
        Me.ToolStripSplitButton4.Text = "Administración"
        '
        'catusuarios
        '
        Me.catusuarios.Image = CType(resources.GetObject("catusuarios.Image"), System.Drawing.Image)
        Me.catusuarios.Name = "catusuarios"
        Me.catusuarios.Size = New System.Drawing.Size(256, 22)
        Me.catusuarios.Tag = "101"
        Me.catusuarios.Text = "Usuarios"
        '
        'ToolStripMenuItem21
        '
        Me.ToolStripMenuItem21.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem27, Me.ToolStripMenuItem29})
        Me.ToolStripMenuItem21.Image = CType(resources.GetObject("ToolStripMenuItem21.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem21.Name = "ToolStripMenuItem21"
        Me.ToolStripMenuItem21.Size = New System.Drawing.Size(256, 22)
        Me.ToolStripMenuItem21.Text = "Empleados"
        '
        'ToolStripMenuItem27
        '
        Me.ToolStripMenuItem27.Image = CType(resources.GetObject("ToolStripMenuItem27.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem27.Name = "ToolStripMenuItem27"
        Me.ToolStripMenuItem27.Size = New System.Drawing.Size(199, 22)
        Me.ToolStripMenuItem27.Tag = "86"
        Me.ToolStripMenuItem27.Text = "Puestos"
        '
        'ToolStripMenuItem29
        '
        Me.ToolStripMenuItem29.Image = CType(resources.GetObject("ToolStripMenuItem29.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem29.Name = "ToolStripMenuItem29"
        Me.ToolStripMenuItem29.Size = New System.Drawing.Size(199, 22)
        Me.ToolStripMenuItem29.Tag = "91"
        Me.ToolStripMenuItem29.Text = "Catálogo de Empleados"
        '
        'catempleados
        '
        Me.catempleados.Image = CType(resources.GetObject("catempleados.Image"), System.Drawing.Image)
        Me.catempleados.Name = "catempleados"
        Me.catempleados.Size = New System.Drawing.Size(256, 22)
        Me.catempleados.Tag = "91"
        Me.catempleados.Text = "Empleados"
        Me.catempleados.Visible = False
        '
        'ToolStripMenuItem37
        '
        Me.ToolStripMenuItem37.Image = CType(resources.GetObject("ToolStripMenuItem37.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem37.Name = "ToolStripMenuItem37"
        Me.ToolStripMenuItem37.Size = New System.Drawing.Size(256, 22)
        Me.ToolStripMenuItem37.Tag = "108"
        Me.ToolStripMenuItem37.Text = "BDUpdate"
        '
        'catconfigurar
        '
        Me.catconfigurar.Image = CType(resources.GetObject("catconfigurar.Image"), System.Drawing.Image)
        Me.catconfigurar.Name = "catconfigurar"
        Me.catconfigurar.Size = New System.Drawing.Size(256, 22)
        Me.catconfigurar.Tag = "108"
        Me.catconfigurar.Text = "Configurar BD"
        '
        'catimportar
        '
        Me.catimportar.Image = CType(resources.GetObject("catimportar.Image"), System.Drawing.Image)
        Me.catimportar.Name = "catimportar"
        Me.catimportar.Size = New System.Drawing.Size(256, 22)
        Me.catimportar.Tag = "107"
        Me.catimportar.Text = "Importar BD"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Image = CType(resources.GetObject("ToolStripMenuItem4.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(256, 22)
        Me.ToolStripMenuItem4.Tag = "180"
        Me.ToolStripMenuItem4.Text = "Perfiles"
        '
        'ToolStripMenuItem35
        '
        Me.ToolStripMenuItem35.Image = CType(resources.GetObject("ToolStripMenuItem35.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem35.Name = "ToolStripMenuItem35"
        Me.ToolStripMenuItem35.Size = New System.Drawing.Size(256, 22)
        Me.ToolStripMenuItem35.Tag = "107"
        Me.ToolStripMenuItem35.Text = "Cancelación de folios"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CatálogosToolStripMenuItem, Me.SerieToolStripMenuItem, Me.AltasMasivasToolStripMenuItem})
        Me.ToolStripMenuItem1.Image = CType(resources.GetObject("ToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(256, 22)
        Me.ToolStripMenuItem1.Tag = "107"
        Me.ToolStripMenuItem1.Text = "Actualización Masiva"
        '
        'CatálogosToolStripMenuItem
        '
        Me.CatálogosToolStripMenuItem.Name = "CatálogosToolStripMenuItem"
        Me.CatálogosToolStripMenuItem.Size = New System.Drawing.Size(127, 22)
        Me.CatálogosToolStripMenuItem.Text = "Catálogos"
        '
        'SerieToolStripMenuItem
        '
        Me.SerieToolStripMenuItem.Name = "SerieToolStripMenuItem"
        Me.SerieToolStripMenuItem.Size = New System.Drawing.Size(127, 22)
        Me.SerieToolStripMenuItem.Text = "Serie"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Image = CType(resources.GetObject("ToolStripMenuItem5.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(256, 22)
        Me.ToolStripMenuItem5.Tag = "181"
        Me.ToolStripMenuItem5.Text = "Logs de Inicios de Sesión"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Image = CType(resources.GetObject("ToolStripMenuItem6.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(256, 22)
        Me.ToolStripMenuItem6.Tag = "182"
        Me.ToolStripMenuItem6.Text = "Log de Cambios de Bienes"
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Image = CType(resources.GetObject("ToolStripMenuItem7.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(256, 22)
        Me.ToolStripMenuItem7.Tag = "108"
        Me.ToolStripMenuItem7.Text = "Unidades Inventariadas"
        '
        'toolPendientesUbicacion
        '
        Me.toolPendientesUbicacion.Image = CType(resources.GetObject("toolPendientesUbicacion.Image"), System.Drawing.Image)
        Me.toolPendientesUbicacion.Name = "toolPendientesUbicacion"
        Me.toolPendientesUbicacion.Size = New System.Drawing.Size(256, 22)
        Me.toolPendientesUbicacion.Tag = "179"
        Me.toolPendientesUbicacion.Text = "Ubicar pendientes"
        '
        'EntradasDeFoliosToolStripMenuItem
        '
        Me.EntradasDeFoliosToolStripMenuItem.Image = My.Resources.Resources.ok_24
        Me.EntradasDeFoliosToolStripMenuItem.Name = "EntradasDeFoliosToolStripMenuItem"
        Me.EntradasDeFoliosToolStripMenuItem.Size = New System.Drawing.Size(256, 22)
        Me.EntradasDeFoliosToolStripMenuItem.Tag = "179"
        Me.EntradasDeFoliosToolStripMenuItem.Text = "Salidas/Entradas de Folios"
        '
        'EstadosGeneralesDeMovimientosToolStripMenuItem
        '
        Me.EstadosGeneralesDeMovimientosToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UnidadesDeNegocioToolStripMenuItem, Me.TiposDeActivosToolStripMenuItem})
        Me.EstadosGeneralesDeMovimientosToolStripMenuItem.Image = CType(resources.GetObject("EstadosGeneralesDeMovimientosToolStripMenuItem.Image"), System.Drawing.Image)
        Me.EstadosGeneralesDeMovimientosToolStripMenuItem.Name = "EstadosGeneralesDeMovimientosToolStripMenuItem"
        Me.EstadosGeneralesDeMovimientosToolStripMenuItem.Size = New System.Drawing.Size(256, 22)
        Me.EstadosGeneralesDeMovimientosToolStripMenuItem.Text = "Estados generales de movimientos"
        '
        'UnidadesDeNegocioToolStripMenuItem
        '
        Me.UnidadesDeNegocioToolStripMenuItem.Name = "UnidadesDeNegocioToolStripMenuItem"
        Me.UnidadesDeNegocioToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.UnidadesDeNegocioToolStripMenuItem.Text = "Unidades de negocio"
        '
        'TiposDeActivosToolStripMenuItem
        '
        Me.TiposDeActivosToolStripMenuItem.Name = "TiposDeActivosToolStripMenuItem"
        Me.TiposDeActivosToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.TiposDeActivosToolStripMenuItem.Text = "Tipos de activos"
        '
        'btnconsultaperfiles
        '
        Me.btnconsultaperfiles.Image = CType(resources.GetObject("btnconsultaperfiles.Image"), System.Drawing.Image)
        Me.btnconsultaperfiles.Name = "btnconsultaperfiles"
        Me.btnconsultaperfiles.Size = New System.Drawing.Size(256, 22)
        Me.btnconsultaperfiles.Text = "Perfiles por unidad de Negocios"
        '
        'ReporteInventariosToolStripMenuItem
        '
        Me.ReporteInventariosToolStripMenuItem.Image = CType(resources.GetObject("ReporteInventariosToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ReporteInventariosToolStripMenuItem.Name = "ReporteInventariosToolStripMenuItem"
        Me.ReporteInventariosToolStripMenuItem.Size = New System.Drawing.Size(256, 22)
        Me.ReporteInventariosToolStripMenuItem.Text = "Reporte Inventarios"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(219, 6)
        Me.ToolStripSeparator4.Visible = False
        '
        'ToolStripSplitButton5
        '
        Me.ToolStripSplitButton5.DropDownButtonWidth = 30
        Me.ToolStripSplitButton5.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem9, Me.ToolStripMenuItem12, Me.ToolStripMenuItem17, Me.ToolStripMenuItem22, Me.ToolStripMenuItem8})
        Me.ToolStripSplitButton5.Image = CType(resources.GetObject("ToolStripSplitButton5.Image"), System.Drawing.Image)
        Me.ToolStripSplitButton5.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripSplitButton5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripSplitButton5.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.ToolStripSplitButton5.Name = "ToolStripSplitButton5"
        Me.ToolStripSplitButton5.Size = New System.Drawing.Size(209, 20)
        Me.ToolStripSplitButton5.Tag = ""
        Me.ToolStripSplitButton5.Text = "Planificación de Recursos"
        Me.ToolStripSplitButton5.Visible = False
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem10, Me.ToolStripMenuItem11, Me.EventosToolStripMenuItem})
        Me.ToolStripMenuItem9.Image = CType(resources.GetObject("ToolStripMenuItem9.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Size = New System.Drawing.Size(128, 22)
        Me.ToolStripMenuItem9.Text = "Agenda"
        '
        'ToolStripMenuItem10
        '
        Me.ToolStripMenuItem10.Image = CType(resources.GetObject("ToolStripMenuItem10.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        Me.ToolStripMenuItem10.Size = New System.Drawing.Size(130, 22)
        Me.ToolStripMenuItem10.Tag = "315"
        Me.ToolStripMenuItem10.Text = "Mi agenda"
        '
        'ToolStripMenuItem11
        '
        Me.ToolStripMenuItem11.Image = CType(resources.GetObject("ToolStripMenuItem11.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem11.Name = "ToolStripMenuItem11"
        Me.ToolStripMenuItem11.Size = New System.Drawing.Size(130, 22)
        Me.ToolStripMenuItem11.Tag = "310"
        Me.ToolStripMenuItem11.Text = "Agendar"
        '
        'EventosToolStripMenuItem
        '
        Me.EventosToolStripMenuItem.Image = CType(resources.GetObject("EventosToolStripMenuItem.Image"), System.Drawing.Image)
        Me.EventosToolStripMenuItem.Name = "EventosToolStripMenuItem"
        Me.EventosToolStripMenuItem.Size = New System.Drawing.Size(130, 22)
        Me.EventosToolStripMenuItem.Text = "Eventos"
        '
        'ToolStripMenuItem12
        '
        Me.ToolStripMenuItem12.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem13, Me.ToolStripMenuItem14, Me.ToolStripMenuItem15, Me.GirosToolStripMenuItem})
        Me.ToolStripMenuItem12.Image = CType(resources.GetObject("ToolStripMenuItem12.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem12.Name = "ToolStripMenuItem12"
        Me.ToolStripMenuItem12.Size = New System.Drawing.Size(128, 22)
        Me.ToolStripMenuItem12.Text = "Clientes"
        '
        'ToolStripMenuItem13
        '
        Me.ToolStripMenuItem13.Image = CType(resources.GetObject("ToolStripMenuItem13.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem13.Name = "ToolStripMenuItem13"
        Me.ToolStripMenuItem13.Size = New System.Drawing.Size(135, 22)
        Me.ToolStripMenuItem13.Tag = "196"
        Me.ToolStripMenuItem13.Text = "Catálogo"
        '
        'ToolStripMenuItem14
        '
        Me.ToolStripMenuItem14.Image = CType(resources.GetObject("ToolStripMenuItem14.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem14.Name = "ToolStripMenuItem14"
        Me.ToolStripMenuItem14.Size = New System.Drawing.Size(135, 22)
        Me.ToolStripMenuItem14.Tag = "311"
        Me.ToolStripMenuItem14.Text = "Contactos"
        '
        'ToolStripMenuItem15
        '
        Me.ToolStripMenuItem15.Image = CType(resources.GetObject("ToolStripMenuItem15.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem15.Name = "ToolStripMenuItem15"
        Me.ToolStripMenuItem15.Size = New System.Drawing.Size(135, 22)
        Me.ToolStripMenuItem15.Tag = "312"
        Me.ToolStripMenuItem15.Text = "Direcciones"
        '
        'GirosToolStripMenuItem
        '
        Me.GirosToolStripMenuItem.Image = CType(resources.GetObject("GirosToolStripMenuItem.Image"), System.Drawing.Image)
        Me.GirosToolStripMenuItem.Name = "GirosToolStripMenuItem"
        Me.GirosToolStripMenuItem.Size = New System.Drawing.Size(135, 22)
        Me.GirosToolStripMenuItem.Text = "Giros"
        '
        'ToolStripMenuItem17
        '
        Me.ToolStripMenuItem17.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem18, Me.ToolStripMenuItem19, Me.ToolStripMenuItem20, Me.TiposDeMercancíasToolStripMenuItem})
        Me.ToolStripMenuItem17.Image = CType(resources.GetObject("ToolStripMenuItem17.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem17.Name = "ToolStripMenuItem17"
        Me.ToolStripMenuItem17.Size = New System.Drawing.Size(128, 22)
        Me.ToolStripMenuItem17.Text = "Productos"
        '
        'ToolStripMenuItem18
        '
        Me.ToolStripMenuItem18.Image = CType(resources.GetObject("ToolStripMenuItem18.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem18.Name = "ToolStripMenuItem18"
        Me.ToolStripMenuItem18.Size = New System.Drawing.Size(181, 22)
        Me.ToolStripMenuItem18.Tag = "314"
        Me.ToolStripMenuItem18.Text = "Mercancías"
        '
        'ToolStripMenuItem19
        '
        Me.ToolStripMenuItem19.Image = CType(resources.GetObject("ToolStripMenuItem19.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem19.Name = "ToolStripMenuItem19"
        Me.ToolStripMenuItem19.Size = New System.Drawing.Size(181, 22)
        Me.ToolStripMenuItem19.Tag = "307"
        Me.ToolStripMenuItem19.Text = "Software"
        '
        'ToolStripMenuItem20
        '
        Me.ToolStripMenuItem20.Image = CType(resources.GetObject("ToolStripMenuItem20.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem20.Name = "ToolStripMenuItem20"
        Me.ToolStripMenuItem20.Size = New System.Drawing.Size(181, 22)
        Me.ToolStripMenuItem20.Tag = "308"
        Me.ToolStripMenuItem20.Text = "Componentes"
        '
        'TiposDeMercancíasToolStripMenuItem
        '
        Me.TiposDeMercancíasToolStripMenuItem.Image = CType(resources.GetObject("TiposDeMercancíasToolStripMenuItem.Image"), System.Drawing.Image)
        Me.TiposDeMercancíasToolStripMenuItem.Name = "TiposDeMercancíasToolStripMenuItem"
        Me.TiposDeMercancíasToolStripMenuItem.Size = New System.Drawing.Size(181, 22)
        Me.TiposDeMercancíasToolStripMenuItem.Text = "Tipos de mercancías"
        '
        'ToolStripMenuItem22
        '
        Me.ToolStripMenuItem22.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem23, Me.ToolStripMenuItem24, Me.ToolStripMenuItem25, Me.ToolStripMenuItem26})
        Me.ToolStripMenuItem22.Image = CType(resources.GetObject("ToolStripMenuItem22.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem22.Name = "ToolStripMenuItem22"
        Me.ToolStripMenuItem22.Size = New System.Drawing.Size(128, 22)
        Me.ToolStripMenuItem22.Tag = ""
        Me.ToolStripMenuItem22.Text = "Proyectos"
        '
        'ToolStripMenuItem23
        '
        Me.ToolStripMenuItem23.Image = CType(resources.GetObject("ToolStripMenuItem23.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem23.Name = "ToolStripMenuItem23"
        Me.ToolStripMenuItem23.Size = New System.Drawing.Size(167, 22)
        Me.ToolStripMenuItem23.Tag = "186"
        Me.ToolStripMenuItem23.Text = "Proyectos"
        '
        'ToolStripMenuItem24
        '
        Me.ToolStripMenuItem24.Image = CType(resources.GetObject("ToolStripMenuItem24.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem24.Name = "ToolStripMenuItem24"
        Me.ToolStripMenuItem24.Size = New System.Drawing.Size(167, 22)
        Me.ToolStripMenuItem24.Tag = "300"
        Me.ToolStripMenuItem24.Text = "Cotización"
        '
        'ToolStripMenuItem25
        '
        Me.ToolStripMenuItem25.Image = CType(resources.GetObject("ToolStripMenuItem25.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem25.Name = "ToolStripMenuItem25"
        Me.ToolStripMenuItem25.Size = New System.Drawing.Size(167, 22)
        Me.ToolStripMenuItem25.Tag = "187"
        Me.ToolStripMenuItem25.Text = "Orden de compra"
        '
        'ToolStripMenuItem26
        '
        Me.ToolStripMenuItem26.Image = CType(resources.GetObject("ToolStripMenuItem26.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem26.Name = "ToolStripMenuItem26"
        Me.ToolStripMenuItem26.Size = New System.Drawing.Size(167, 22)
        Me.ToolStripMenuItem26.Tag = "188"
        Me.ToolStripMenuItem26.Text = "Facturación"
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Image = CType(resources.GetObject("ToolStripMenuItem8.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(128, 22)
        Me.ToolStripMenuItem8.Tag = "185"
        Me.ToolStripMenuItem8.Text = "Viáticos"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(219, 6)
        '
        'tsbRefacciones
        '
        Me.tsbRefacciones.DropDownButtonWidth = 30
        Me.tsbRefacciones.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btn185, Me.EntradasToolStripMenuItem1, Me.SalidasToolStripMenuItem1, Me.SolicitudesToolStripMenuItem, Me.ToolStripMenuItem30, Me.btn313, Me.btnequipos, Me.ReportesHistórico2023ToolStripMenuItem})
        Me.tsbRefacciones.Image = CType(resources.GetObject("tsbRefacciones.Image"), System.Drawing.Image)
        Me.tsbRefacciones.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsbRefacciones.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbRefacciones.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.tsbRefacciones.Name = "tsbRefacciones"
        Me.tsbRefacciones.Size = New System.Drawing.Size(209, 20)
        Me.tsbRefacciones.Tag = "1"
        Me.tsbRefacciones.Text = "Refacciones"
        '
        'btn185
        '
        Me.btn185.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BúsquedaPorLineasToolStripMenuItem, Me.BúsquedaEspecíficaToolStripMenuItem})
        Me.btn185.Image = CType(resources.GetObject("btn185.Image"), System.Drawing.Image)
        Me.btn185.Name = "btn185"
        Me.btn185.Size = New System.Drawing.Size(204, 22)
        Me.btn185.Tag = "185"
        Me.btn185.Text = "Refacciones"
        '
        'BúsquedaPorLineasToolStripMenuItem
        '
        Me.BúsquedaPorLineasToolStripMenuItem.Name = "BúsquedaPorLineasToolStripMenuItem"
        Me.BúsquedaPorLineasToolStripMenuItem.Size = New System.Drawing.Size(181, 22)
        Me.BúsquedaPorLineasToolStripMenuItem.Text = "Búsqueda por lineas"
        '
        'BúsquedaEspecíficaToolStripMenuItem
        '
        Me.BúsquedaEspecíficaToolStripMenuItem.Name = "BúsquedaEspecíficaToolStripMenuItem"
        Me.BúsquedaEspecíficaToolStripMenuItem.Size = New System.Drawing.Size(181, 22)
        Me.BúsquedaEspecíficaToolStripMenuItem.Text = "Búsqueda específica"
        '
        'EntradasToolStripMenuItem1
        '
        Me.EntradasToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btn315, Me.btn310})
        Me.EntradasToolStripMenuItem1.Image = CType(resources.GetObject("EntradasToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.EntradasToolStripMenuItem1.Name = "EntradasToolStripMenuItem1"
        Me.EntradasToolStripMenuItem1.Size = New System.Drawing.Size(204, 22)
        Me.EntradasToolStripMenuItem1.Text = "Entradas"
        '
        'btn315
        '
        Me.btn315.Image = CType(resources.GetObject("btn315.Image"), System.Drawing.Image)
        Me.btn315.Name = "btn315"
        Me.btn315.Size = New System.Drawing.Size(159, 22)
        Me.btn315.Tag = "315"
        Me.btn315.Text = "Registro de guía"
        '
        'btn310
        '
        Me.btn310.Image = CType(resources.GetObject("btn310.Image"), System.Drawing.Image)
        Me.btn310.Name = "btn310"
        Me.btn310.Size = New System.Drawing.Size(159, 22)
        Me.btn310.Tag = "310"
        Me.btn310.Text = "Entrada de guía"
        '
        'SalidasToolStripMenuItem1
        '
        Me.SalidasToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btn196, Me.btn311, Me.btn312, Me.btn304})
        Me.SalidasToolStripMenuItem1.Image = CType(resources.GetObject("SalidasToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.SalidasToolStripMenuItem1.Name = "SalidasToolStripMenuItem1"
        Me.SalidasToolStripMenuItem1.Size = New System.Drawing.Size(204, 22)
        Me.SalidasToolStripMenuItem1.Text = "Salidas"
        '
        'btn196
        '
        Me.btn196.Image = CType(resources.GetObject("btn196.Image"), System.Drawing.Image)
        Me.btn196.Name = "btn196"
        Me.btn196.Size = New System.Drawing.Size(226, 22)
        Me.btn196.Tag = "196"
        Me.btn196.Text = "Salida a salas"
        '
        'btn311
        '
        Me.btn311.Image = CType(resources.GetObject("btn311.Image"), System.Drawing.Image)
        Me.btn311.Name = "btn311"
        Me.btn311.Size = New System.Drawing.Size(226, 22)
        Me.btn311.Tag = "311"
        Me.btn311.Text = "Reparación / Mantenimiento"
        '
        'btn312
        '
        Me.btn312.Image = My.Resources.Resources.Cancelar_24
        Me.btn312.Name = "btn312"
        Me.btn312.Size = New System.Drawing.Size(226, 22)
        Me.btn312.Tag = "312"
        Me.btn312.Text = "Baja de refacciones"
        '
        'btn304
        '
        Me.btn304.Image = CType(resources.GetObject("btn304.Image"), System.Drawing.Image)
        Me.btn304.Name = "btn304"
        Me.btn304.Size = New System.Drawing.Size(226, 22)
        Me.btn304.Tag = "304"
        Me.btn304.Text = "Salida de refacciones"
        Me.btn304.Visible = False
        '
        'SolicitudesToolStripMenuItem
        '
        Me.SolicitudesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btn314, Me.btn307, Me.btn308})
        Me.SolicitudesToolStripMenuItem.Image = CType(resources.GetObject("SolicitudesToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SolicitudesToolStripMenuItem.Name = "SolicitudesToolStripMenuItem"
        Me.SolicitudesToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        Me.SolicitudesToolStripMenuItem.Text = "Solicitudes"
        '
        'btn314
        '
        Me.btn314.Image = CType(resources.GetObject("btn314.Image"), System.Drawing.Image)
        Me.btn314.Name = "btn314"
        Me.btn314.Size = New System.Drawing.Size(186, 22)
        Me.btn314.Tag = "314"
        Me.btn314.Text = "Generar"
        '
        'btn307
        '
        Me.btn307.Image = CType(resources.GetObject("btn307.Image"), System.Drawing.Image)
        Me.btn307.Name = "btn307"
        Me.btn307.Size = New System.Drawing.Size(186, 22)
        Me.btn307.Tag = "307"
        Me.btn307.Text = "Refacciones sin stock"
        '
        'btn308
        '
        Me.btn308.Image = CType(resources.GetObject("btn308.Image"), System.Drawing.Image)
        Me.btn308.Name = "btn308"
        Me.btn308.Size = New System.Drawing.Size(186, 22)
        Me.btn308.Tag = "308"
        Me.btn308.Text = "Surtido"
        '
        'ToolStripMenuItem30
        '
        Me.ToolStripMenuItem30.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem33, Me.ToolStripMenuItem31})
        Me.ToolStripMenuItem30.Image = CType(resources.GetObject("ToolStripMenuItem30.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem30.Name = "ToolStripMenuItem30"
        Me.ToolStripMenuItem30.Size = New System.Drawing.Size(204, 22)
        Me.ToolStripMenuItem30.Text = "Inventarios"
        '
        'ToolStripMenuItem33
        '
        Me.ToolStripMenuItem33.Image = CType(resources.GetObject("ToolStripMenuItem33.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem33.Name = "ToolStripMenuItem33"
        Me.ToolStripMenuItem33.Size = New System.Drawing.Size(199, 22)
        Me.ToolStripMenuItem33.Tag = "307"
        Me.ToolStripMenuItem33.Text = "Nuevo inventario"
        '
        'ToolStripMenuItem31
        '
        Me.ToolStripMenuItem31.Image = CType(resources.GetObject("ToolStripMenuItem31.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem31.Name = "ToolStripMenuItem31"
        Me.ToolStripMenuItem31.Size = New System.Drawing.Size(199, 22)
        Me.ToolStripMenuItem31.Tag = "314"
        Me.ToolStripMenuItem31.Text = "Registros de inventarios"
        '
        'btn313
        '
        Me.btn313.Image = CType(resources.GetObject("btn313.Image"), System.Drawing.Image)
        Me.btn313.Name = "btn313"
        Me.btn313.Size = New System.Drawing.Size(204, 22)
        Me.btn313.Tag = "313"
        Me.btn313.Text = "Reportes"
        '
        'btnequipos
        '
        Me.btnequipos.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem36, Me.ToolStripMenuItem34, Me.ToolStripMenuItem40, Me.btn186, Me.ToolStripMenuItem38, Me.btn300, Me.btn187, Me.btn188, Me.btn302, Me.btn303, Me.ToolStripMenuItem39, Me.ToolStripMenuItem28, Me.btn189, Me.btn301, Me.btn190, Me.btn191, Me.btn305, Me.btn192, Me.btn198, Me.btn199})
        Me.btnequipos.Image = CType(resources.GetObject("btnequipos.Image"), System.Drawing.Image)
        Me.btnequipos.Name = "btnequipos"
        Me.btnequipos.Size = New System.Drawing.Size(204, 22)
        Me.btnequipos.Tag = ""
        Me.btnequipos.Text = "Administración"
        '
        'ToolStripMenuItem36
        '
        Me.ToolStripMenuItem36.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ReenviarToolStripMenuItem, Me.ConfigurarToolStripMenuItem, Me.FormatosToolStripMenuItem})
        Me.ToolStripMenuItem36.Image = CType(resources.GetObject("ToolStripMenuItem36.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem36.Name = "ToolStripMenuItem36"
        Me.ToolStripMenuItem36.Size = New System.Drawing.Size(263, 22)
        Me.ToolStripMenuItem36.Tag = "185"
        Me.ToolStripMenuItem36.Text = "Configuración"
        '
        'ReenviarToolStripMenuItem
        '
        Me.ReenviarToolStripMenuItem.Name = "ReenviarToolStripMenuItem"
        Me.ReenviarToolStripMenuItem.Size = New System.Drawing.Size(131, 22)
        Me.ReenviarToolStripMenuItem.Text = "Reenviar"
        '
        'ConfigurarToolStripMenuItem
        '
        Me.ConfigurarToolStripMenuItem.Name = "ConfigurarToolStripMenuItem"
        Me.ConfigurarToolStripMenuItem.Size = New System.Drawing.Size(131, 22)
        Me.ConfigurarToolStripMenuItem.Text = "Configurar"
        '
        'FormatosToolStripMenuItem
        '
        Me.FormatosToolStripMenuItem.Name = "FormatosToolStripMenuItem"
        Me.FormatosToolStripMenuItem.Size = New System.Drawing.Size(131, 22)
        Me.FormatosToolStripMenuItem.Text = "Formatos"
        '
        'ToolStripMenuItem34
        '
        Me.ToolStripMenuItem34.Image = CType(resources.GetObject("ToolStripMenuItem34.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem34.Name = "ToolStripMenuItem34"
        Me.ToolStripMenuItem34.Size = New System.Drawing.Size(263, 22)
        Me.ToolStripMenuItem34.Tag = "185"
        Me.ToolStripMenuItem34.Text = "Refacciones en Salas"
        '
        'ToolStripMenuItem40
        '
        Me.ToolStripMenuItem40.Image = CType(resources.GetObject("ToolStripMenuItem40.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem40.Name = "ToolStripMenuItem40"
        Me.ToolStripMenuItem40.Size = New System.Drawing.Size(263, 22)
        Me.ToolStripMenuItem40.Text = "Refacciones por lote"
        '
        'btn186
        '
        Me.btn186.Image = CType(resources.GetObject("btn186.Image"), System.Drawing.Image)
        Me.btn186.Name = "btn186"
        Me.btn186.Size = New System.Drawing.Size(263, 22)
        Me.btn186.Tag = "186"
        Me.btn186.Text = "Lineas"
        '
        'ToolStripMenuItem38
        '
        Me.ToolStripMenuItem38.Image = CType(resources.GetObject("ToolStripMenuItem38.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem38.Name = "ToolStripMenuItem38"
        Me.ToolStripMenuItem38.Size = New System.Drawing.Size(263, 22)
        Me.ToolStripMenuItem38.Tag = "108"
        Me.ToolStripMenuItem38.Text = "BDUpdate"
        '
        'btn300
        '
        Me.btn300.Image = CType(resources.GetObject("btn300.Image"), System.Drawing.Image)
        Me.btn300.Name = "btn300"
        Me.btn300.Size = New System.Drawing.Size(263, 22)
        Me.btn300.Tag = "300"
        Me.btn300.Text = "Descripciones"
        '
        'btn187
        '
        Me.btn187.Image = CType(resources.GetObject("btn187.Image"), System.Drawing.Image)
        Me.btn187.Name = "btn187"
        Me.btn187.Size = New System.Drawing.Size(263, 22)
        Me.btn187.Tag = "187"
        Me.btn187.Text = "Marcas"
        '
        'btn188
        '
        Me.btn188.Image = CType(resources.GetObject("btn188.Image"), System.Drawing.Image)
        Me.btn188.Name = "btn188"
        Me.btn188.Size = New System.Drawing.Size(263, 22)
        Me.btn188.Tag = "188"
        Me.btn188.Text = "Modelos"
        '
        'btn302
        '
        Me.btn302.Image = CType(resources.GetObject("btn302.Image"), System.Drawing.Image)
        Me.btn302.Name = "btn302"
        Me.btn302.Size = New System.Drawing.Size(263, 22)
        Me.btn302.Tag = "302"
        Me.btn302.Text = "Relaciones"
        '
        'btn303
        '
        Me.btn303.Image = CType(resources.GetObject("btn303.Image"), System.Drawing.Image)
        Me.btn303.Name = "btn303"
        Me.btn303.Size = New System.Drawing.Size(263, 22)
        Me.btn303.Tag = "303"
        Me.btn303.Text = "Relación BMC"
        '
        'ToolStripMenuItem39
        '
        Me.ToolStripMenuItem39.Image = CType(resources.GetObject("ToolStripMenuItem39.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem39.Name = "ToolStripMenuItem39"
        Me.ToolStripMenuItem39.Size = New System.Drawing.Size(263, 22)
        Me.ToolStripMenuItem39.Tag = "303"
        Me.ToolStripMenuItem39.Text = "Reparadores"
        '
        'ToolStripMenuItem28
        '
        Me.ToolStripMenuItem28.Image = CType(resources.GetObject("ToolStripMenuItem28.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem28.Name = "ToolStripMenuItem28"
        Me.ToolStripMenuItem28.Size = New System.Drawing.Size(263, 22)
        Me.ToolStripMenuItem28.Tag = "189"
        Me.ToolStripMenuItem28.Text = "Visibilidad de refacciones"
        '
        'btn189
        '
        Me.btn189.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CambioRefaccionesToolStripMenuItem, Me.CambioRelaciónManttoToolStripMenuItem})
        Me.btn189.Image = CType(resources.GetObject("btn189.Image"), System.Drawing.Image)
        Me.btn189.Name = "btn189"
        Me.btn189.Size = New System.Drawing.Size(263, 22)
        Me.btn189.Tag = "189"
        Me.btn189.Text = "Cambios Pendientes"
        '
        'CambioRefaccionesToolStripMenuItem
        '
        Me.CambioRefaccionesToolStripMenuItem.Name = "CambioRefaccionesToolStripMenuItem"
        Me.CambioRefaccionesToolStripMenuItem.Size = New System.Drawing.Size(203, 22)
        Me.CambioRefaccionesToolStripMenuItem.Text = "Cambio refacciones"
        '
        'CambioRelaciónManttoToolStripMenuItem
        '
        Me.CambioRelaciónManttoToolStripMenuItem.Name = "CambioRelaciónManttoToolStripMenuItem"
        Me.CambioRelaciónManttoToolStripMenuItem.Size = New System.Drawing.Size(203, 22)
        Me.CambioRelaciónManttoToolStripMenuItem.Text = "Cambio relación mantto"
        '
        'btn301
        '
        Me.btn301.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RefaccionesToolStripMenuItem, Me.ÓrdenesToolStripMenuItem})
        Me.btn301.Image = CType(resources.GetObject("btn301.Image"), System.Drawing.Image)
        Me.btn301.Name = "btn301"
        Me.btn301.Size = New System.Drawing.Size(263, 22)
        Me.btn301.Tag = "301"
        Me.btn301.Text = "Refacciones/órdenes Deshabilitadas"
        '
        'RefaccionesToolStripMenuItem
        '
        Me.RefaccionesToolStripMenuItem.Name = "RefaccionesToolStripMenuItem"
        Me.RefaccionesToolStripMenuItem.Size = New System.Drawing.Size(137, 22)
        Me.RefaccionesToolStripMenuItem.Text = "Refacciones"
        '
        'ÓrdenesToolStripMenuItem
        '
        Me.ÓrdenesToolStripMenuItem.Name = "ÓrdenesToolStripMenuItem"
        Me.ÓrdenesToolStripMenuItem.Size = New System.Drawing.Size(137, 22)
        Me.ÓrdenesToolStripMenuItem.Text = "Órdenes"
        '
        'btn190
        '
        Me.btn190.Image = CType(resources.GetObject("btn190.Image"), System.Drawing.Image)
        Me.btn190.Name = "btn190"
        Me.btn190.Size = New System.Drawing.Size(263, 22)
        Me.btn190.Tag = "190"
        Me.btn190.Text = "Empresas de Entrega"
        '
        'btn191
        '
        Me.btn191.Image = CType(resources.GetObject("btn191.Image"), System.Drawing.Image)
        Me.btn191.Name = "btn191"
        Me.btn191.Size = New System.Drawing.Size(263, 22)
        Me.btn191.Tag = "191"
        Me.btn191.Text = "Condiciones"
        '
        'btn305
        '
        Me.btn305.Image = CType(resources.GetObject("btn305.Image"), System.Drawing.Image)
        Me.btn305.Name = "btn305"
        Me.btn305.Size = New System.Drawing.Size(263, 22)
        Me.btn305.Tag = "305"
        Me.btn305.Text = "Orígenes y destinos"
        '
        'btn192
        '
        Me.btn192.Image = CType(resources.GetObject("btn192.Image"), System.Drawing.Image)
        Me.btn192.Name = "btn192"
        Me.btn192.Size = New System.Drawing.Size(263, 22)
        Me.btn192.Tag = "192"
        Me.btn192.Text = "Concepto"
        Me.btn192.Visible = False
        '
        'btn198
        '
        Me.btn198.Image = CType(resources.GetObject("btn198.Image"), System.Drawing.Image)
        Me.btn198.Name = "btn198"
        Me.btn198.Size = New System.Drawing.Size(263, 22)
        Me.btn198.Text = "Pasillos"
        '
        'btn199
        '
        Me.btn199.Image = CType(resources.GetObject("btn199.Image"), System.Drawing.Image)
        Me.btn199.Name = "btn199"
        Me.btn199.Size = New System.Drawing.Size(263, 22)
        Me.btn199.Text = "Posiciones"
        '
        'ReportesHistórico2023ToolStripMenuItem
        '
        Me.ReportesHistórico2023ToolStripMenuItem.Name = "ReportesHistórico2023ToolStripMenuItem"
        Me.ReportesHistórico2023ToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        Me.ReportesHistórico2023ToolStripMenuItem.Text = "Reportes histórico <2023"
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripButton3.Image = CType(resources.GetObject("ToolStripButton3.Image"), System.Drawing.Image)
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(209, 20)
        Me.ToolStripButton3.Text = "Salir"
        '
        'tsbSep2
        '
        Me.tsbSep2.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbSep2.Name = "tsbSep2"
        Me.tsbSep2.Size = New System.Drawing.Size(219, 6)
        '
        'tspAcercaDe
        '
        Me.tspAcercaDe.Image = CType(resources.GetObject("tspAcercaDe.Image"), System.Drawing.Image)
        Me.tspAcercaDe.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tspAcercaDe.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tspAcercaDe.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.tspAcercaDe.Name = "tspAcercaDe"
        Me.tspAcercaDe.Size = New System.Drawing.Size(209, 20)
        Me.tspAcercaDe.Tag = ""
        Me.tspAcercaDe.Text = "Acerca de..."
        Me.tspAcercaDe.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tspAcercaDe.Visible = False
        '
        'tsbRegistrar
        '
        Me.tsbRegistrar.Image = CType(resources.GetObject("tsbRegistrar.Image"), System.Drawing.Image)
        Me.tsbRegistrar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsbRegistrar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbRegistrar.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.tsbRegistrar.Name = "tsbRegistrar"
        Me.tsbRegistrar.Size = New System.Drawing.Size(209, 20)
        Me.tsbRegistrar.Tag = ""
        Me.tsbRegistrar.Text = "Registro"
        Me.tsbRegistrar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsbRegistrar.Visible = False
        '
        'separador3
        '
        Me.separador3.Name = "separador3"
        Me.separador3.Size = New System.Drawing.Size(219, 6)
        '
        'tsbCatCSesion
        '
        Me.tsbCatCSesion.Image = CType(resources.GetObject("tsbCatCSesion.Image"), System.Drawing.Image)
        Me.tsbCatCSesion.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsbCatCSesion.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbCatCSesion.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.tsbCatCSesion.Name = "tsbCatCSesion"
        Me.tsbCatCSesion.Size = New System.Drawing.Size(209, 20)
        Me.tsbCatCSesion.Tag = ""
        Me.tsbCatCSesion.Text = "Cerrar Sesión"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(219, 6)
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripButton4.Image = CType(resources.GetObject("ToolStripButton4.Image"), System.Drawing.Image)
        Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton4.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Size = New System.Drawing.Size(209, 20)
        Me.ToolStripButton4.Text = "Cambiar Unidad de negocio"
        '
        'tsbSalir
        '
        Me.tsbSalir.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbSalir.Enabled = False
        Me.tsbSalir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSalir.Margin = New System.Windows.Forms.Padding(1, 10, 0, 30)
        Me.tsbSalir.Name = "tsbSalir"
        Me.tsbSalir.Size = New System.Drawing.Size(218, 19)
        Me.tsbSalir.Text = "Seleccione la Unidad"
        '
        'lblUsuario
        '
        Me.lblUsuario.AutoSize = True
        Me.lblUsuario.Location = New System.Drawing.Point(224, 87)
        Me.lblUsuario.Name = "lblUsuario"
        Me.lblUsuario.Size = New System.Drawing.Size(19, 13)
        Me.lblUsuario.TabIndex = 5
        Me.lblUsuario.Text = "no"
        Me.lblUsuario.Visible = False
        '
        'lblPermisos
        '
        Me.lblPermisos.AutoSize = True
        Me.lblPermisos.Location = New System.Drawing.Point(224, 100)
        Me.lblPermisos.Name = "lblPermisos"
        Me.lblPermisos.Size = New System.Drawing.Size(19, 13)
        Me.lblPermisos.TabIndex = 7
        Me.lblPermisos.Text = "no"
        Me.lblPermisos.Visible = False
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(331, 39)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(117, 32)
        Me.Button1.TabIndex = 9
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'MenuStrip1
        '
        Me.MenuStrip1.AutoSize = False
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1346, 34)
        Me.MenuStrip1.TabIndex = 13
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'lblpendientes
        '
        Me.lblpendientes.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblpendientes.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpendientes.Location = New System.Drawing.Point(42, 0)
        Me.lblpendientes.Name = "lblpendientes"
        Me.lblpendientes.Size = New System.Drawing.Size(1304, 34)
        Me.lblpendientes.TabIndex = 14
        Me.lblpendientes.Text = "Pendientes:"
        Me.lblpendientes.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Timer1
        '
        Me.Timer1.Interval = 500
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(3, 3)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(33, 33)
        Me.PictureBox2.TabIndex = 16
        Me.PictureBox2.TabStop = False
        '
        'comboun
        '
        Me.comboun.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.comboun.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.comboun.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.comboun.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comboun.FormattingEnabled = True
        Me.comboun.Location = New System.Drawing.Point(0, 593)
        Me.comboun.Name = "comboun"
        Me.comboun.Size = New System.Drawing.Size(208, 20)
        Me.comboun.TabIndex = 108
        '
        'frmPrincipalEx
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(1346, 613)
        Me.Controls.Add(Me.comboun)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.lblpendientes)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.lblPermisos)
        Me.Controls.Add(Me.lblUsuario)
        Me.Controls.Add(Me.ssStatus)
        Me.Controls.Add(Me.tsPrincipal)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frmPrincipalEx"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Control de Activos - TORTEBEX-3000 V. 4.0.0.6"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ssStatus.ResumeLayout(False)
        Me.ssStatus.PerformLayout()
        Me.tsPrincipal.ResumeLayout(False)
        Me.tsPrincipal.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
