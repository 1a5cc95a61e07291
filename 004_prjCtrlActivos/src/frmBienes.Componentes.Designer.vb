Partial Friend Class frmBienes
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBienes))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cboFiltroEstado = New System.Windows.Forms.ComboBox
        Me.fraBusqueda = New System.Windows.Forms.GroupBox
        Me.cmdBusqueda = New System.Windows.Forms.Button
        Me.txtBusqueda = New System.Windows.Forms.TextBox
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.cboCategoBienes = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.cboDisponibles = New System.Windows.Forms.ComboBox
        Me._lblLabel_13 = New System.Windows.Forms.Label
        Me.ntxtCosto = New System.Windows.Forms.NumericUpDown
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.cboEmpleado = New System.Windows.Forms.ComboBox
        Me.cboGarantia = New System.Windows.Forms.ComboBox
        Me.cmdLeer = New System.Windows.Forms.Button
        Me.txtCantidad = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtDescripcion = New System.Windows.Forms.TextBox
        Me.chkDisponible = New System.Windows.Forms.CheckBox
        Me.lblId = New System.Windows.Forms.Label
        Me.dtFecha = New System.Windows.Forms.DateTimePicker
        Me.txtObservaciones = New System.Windows.Forms.TextBox
        Me.txtCodBarGob = New System.Windows.Forms.TextBox
        Me.txtClave = New System.Windows.Forms.TextBox
        Me.cboEstado = New System.Windows.Forms.ComboBox
        Me.cmdCatEstado = New System.Windows.Forms.Button
        Me.txtNoSerie = New System.Windows.Forms.TextBox
        Me.txtModelo = New System.Windows.Forms.TextBox
        Me.cboMarca = New System.Windows.Forms.ComboBox
        Me.cmdCatMarca = New System.Windows.Forms.Button
        Me.cboCategoria = New System.Windows.Forms.ComboBox
        Me.cmdCategoria = New System.Windows.Forms.Button
        Me._lblLabel_19 = New System.Windows.Forms.Label
        Me._lblLabel_18 = New System.Windows.Forms.Label
        Me._lblLabel_17 = New System.Windows.Forms.Label
        Me._lblLabel_16 = New System.Windows.Forms.Label
        Me._lblLabel_15 = New System.Windows.Forms.Label
        Me._lblLabel_12 = New System.Windows.Forms.Label
        Me._lblLabel_11 = New System.Windows.Forms.Label
        Me._lblLabel_10 = New System.Windows.Forms.Label
        Me._lblLabel_9 = New System.Windows.Forms.Label
        Me._lblLabel_7 = New System.Windows.Forms.Label
        Me._lblLabel_6 = New System.Windows.Forms.Label
        Me._lblLabel_5 = New System.Windows.Forms.Label
        Me._lblLabel_4 = New System.Windows.Forms.Label
        Me._lblLabel_3 = New System.Windows.Forms.Label
        Me._lblLabel_2 = New System.Windows.Forms.Label
        Me._lblLabel_1 = New System.Windows.Forms.Label
        Me._lblLabel_0 = New System.Windows.Forms.Label
        Me.fraListaBienes = New System.Windows.Forms.GroupBox
        Me.grdGrid = New AxMSFlexGridLib.AxMSFlexGrid
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.tlbToolbar = New System.Windows.Forms.ToolStrip
        Me.tsbNuevo = New System.Windows.Forms.ToolStripButton
        Me.tsbGuardar = New System.Windows.Forms.ToolStripButton
        Me.tsbCancelar = New System.Windows.Forms.ToolStripButton
        Me.tsbModificar = New System.Windows.Forms.ToolStripButton
        Me.tsbEliminar = New System.Windows.Forms.ToolStripButton
        Me.tsbSep1 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbEtiqueta = New System.Windows.Forms.ToolStripButton
        Me.tsbSep2 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbResguardo = New System.Windows.Forms.ToolStripButton
        Me.tsbSep3 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbSalir = New System.Windows.Forms.ToolStripButton
        Me.tsbSep4 = New System.Windows.Forms.ToolStripSeparator
        Me.Label2 = New System.Windows.Forms.Label
        Me.Winsock1 = New AxMSWinsockLib.AxWinsock
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.grpDatosBien = New System.Windows.Forms.GroupBox
        Me.cboStatusActivo = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label65 = New System.Windows.Forms.Label
        Me.Label39 = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me.grpDatosContables = New System.Windows.Forms.GroupBox
        Me.ntxtValorEnLibros = New System.Windows.Forms.NumericUpDown
        Me.dtFechaInicioDepreciacion = New System.Windows.Forms.DateTimePicker
        Me.dtFechaAdquisicion = New System.Windows.Forms.DateTimePicker
        Me.txtValorEnLibros = New System.Windows.Forms.TextBox
        Me.txtDepreciacionPeriodo = New System.Windows.Forms.TextBox
        Me.Label35 = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.txtDepreciacionAñoAnterior = New System.Windows.Forms.TextBox
        Me.txtDepreciacionAcumulada = New System.Windows.Forms.TextBox
        Me.txtCodigoDistribucionContable = New System.Windows.Forms.TextBox
        Me.txtVidaEnMesesPorAmortizar = New System.Windows.Forms.TextBox
        Me.txtMesesAcumulados = New System.Windows.Forms.TextBox
        Me.txtMesesVidaUtilTotal = New System.Windows.Forms.TextBox
        Me.txtPorcDepreciacion = New System.Windows.Forms.TextBox
        Me.txtTipoDepreciacion = New System.Windows.Forms.TextBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.txtConvenioAdquisicion = New System.Windows.Forms.TextBox
        Me.txtNoProveedor = New System.Windows.Forms.TextBox
        Me.txtNoFactura = New System.Windows.Forms.TextBox
        Me.txtActivoPadre = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.cmdColor = New System.Windows.Forms.Button
        Me.cmdMaterial = New System.Windows.Forms.Button
        Me.cboMaterial = New System.Windows.Forms.ComboBox
        Me.cboColor = New System.Windows.Forms.ComboBox
        Me.txtInventarioAnt = New System.Windows.Forms.TextBox
        Me.cmdUbicacion = New System.Windows.Forms.Button
        Me.txtNoActivo = New System.Windows.Forms.TextBox
        Me.txtCentroCostos = New System.Windows.Forms.TextBox
        Me.cboUbicacion = New System.Windows.Forms.ComboBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.txtCodigoEntidad = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.txtPiso = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.txtNoCompañia = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.chkDatosContables = New System.Windows.Forms.CheckBox
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel
        Me.tcboCategoBienes = New System.Windows.Forms.ToolStripComboBox
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel
        Me.tcboDisponibles = New System.Windows.Forms.ToolStripComboBox
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel
        Me.tcboFiltroEstado = New System.Windows.Forms.ToolStripComboBox
        Me.fraBusqueda.SuspendLayout()
        Me.Frame1.SuspendLayout()
        CType(Me.ntxtCosto, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraListaBienes.SuspendLayout()
        CType(Me.grdGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tlbToolbar.SuspendLayout()
        CType(Me.Winsock1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.grpDatosBien.SuspendLayout()
        Me.grpDatosContables.SuspendLayout()
        CType(Me.ntxtValorEnLibros, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cboFiltroEstado
        '
        Me.cboFiltroEstado.BackColor = System.Drawing.SystemColors.Window
        Me.cboFiltroEstado.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboFiltroEstado.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFiltroEstado.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboFiltroEstado.Location = New System.Drawing.Point(342, 28)
        Me.cboFiltroEstado.Name = "cboFiltroEstado"
        Me.cboFiltroEstado.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboFiltroEstado.Size = New System.Drawing.Size(145, 21)
        Me.cboFiltroEstado.TabIndex = 2
        '
        'fraBusqueda
        '
        Me.fraBusqueda.BackColor = System.Drawing.SystemColors.Control
        Me.fraBusqueda.Controls.Add(Me.cmdBusqueda)
        Me.fraBusqueda.Controls.Add(Me.txtBusqueda)
        Me.fraBusqueda.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.fraBusqueda.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraBusqueda.Location = New System.Drawing.Point(503, 0)
        Me.fraBusqueda.Name = "fraBusqueda"
        Me.fraBusqueda.Padding = New System.Windows.Forms.Padding(0)
        Me.fraBusqueda.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraBusqueda.Size = New System.Drawing.Size(369, 57)
        Me.fraBusqueda.TabIndex = 2
        Me.fraBusqueda.TabStop = False
        Me.fraBusqueda.Text = "Búsqueda"
        '
        'cmdBusqueda
        '
        Me.cmdBusqueda.BackColor = System.Drawing.SystemColors.Control
        Me.cmdBusqueda.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdBusqueda.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdBusqueda.Image = CType(resources.GetObject("cmdBusqueda.Image"), System.Drawing.Image)
        Me.cmdBusqueda.Location = New System.Drawing.Point(329, 26)
        Me.cmdBusqueda.Name = "cmdBusqueda"
        Me.cmdBusqueda.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdBusqueda.Size = New System.Drawing.Size(33, 25)
        Me.cmdBusqueda.TabIndex = 1
        Me.cmdBusqueda.UseVisualStyleBackColor = False
        '
        'txtBusqueda
        '
        Me.txtBusqueda.AcceptsReturn = True
        Me.txtBusqueda.BackColor = System.Drawing.SystemColors.Window
        Me.txtBusqueda.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtBusqueda.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtBusqueda.Location = New System.Drawing.Point(16, 28)
        Me.txtBusqueda.MaxLength = 0
        Me.txtBusqueda.Name = "txtBusqueda"
        Me.txtBusqueda.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtBusqueda.Size = New System.Drawing.Size(306, 20)
        Me.txtBusqueda.TabIndex = 0
        '
        'Frame1
        '
        Me.Frame1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.Label7)
        Me.Frame1.Controls.Add(Me.cboCategoBienes)
        Me.Frame1.Controls.Add(Me.Label1)
        Me.Frame1.Controls.Add(Me.cboDisponibles)
        Me.Frame1.Controls.Add(Me.cboFiltroEstado)
        Me.Frame1.Controls.Add(Me._lblLabel_13)
        Me.Frame1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(0, 0)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(497, 57)
        Me.Frame1.TabIndex = 0
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Filtrar Listado de Bienes"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Location = New System.Drawing.Point(23, 13)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(77, 13)
        Me.Label7.TabIndex = 103
        Me.Label7.Text = "C. Eq. (Familia)"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cboCategoBienes
        '
        Me.cboCategoBienes.BackColor = System.Drawing.SystemColors.Window
        Me.cboCategoBienes.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboCategoBienes.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCategoBienes.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboCategoBienes.Location = New System.Drawing.Point(18, 28)
        Me.cboCategoBienes.Name = "cboCategoBienes"
        Me.cboCategoBienes.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboCategoBienes.Size = New System.Drawing.Size(174, 21)
        Me.cboCategoBienes.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(208, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(72, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Disponibilidad"
        '
        'cboDisponibles
        '
        Me.cboDisponibles.BackColor = System.Drawing.SystemColors.Window
        Me.cboDisponibles.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboDisponibles.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDisponibles.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboDisponibles.Location = New System.Drawing.Point(198, 28)
        Me.cboDisponibles.Name = "cboDisponibles"
        Me.cboDisponibles.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboDisponibles.Size = New System.Drawing.Size(138, 21)
        Me.cboDisponibles.TabIndex = 1
        '
        '_lblLabel_13
        '
        Me._lblLabel_13.AutoSize = True
        Me._lblLabel_13.BackColor = System.Drawing.SystemColors.Control
        Me._lblLabel_13.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLabel_13.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblLabel_13.Location = New System.Drawing.Point(352, 13)
        Me._lblLabel_13.Name = "_lblLabel_13"
        Me._lblLabel_13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblLabel_13.Size = New System.Drawing.Size(40, 13)
        Me._lblLabel_13.TabIndex = 2
        Me._lblLabel_13.Text = "Estado"
        '
        'ntxtCosto
        '
        Me.ntxtCosto.DecimalPlaces = 2
        Me.ntxtCosto.InterceptArrowKeys = False
        Me.ntxtCosto.Location = New System.Drawing.Point(771, 146)
        Me.ntxtCosto.Maximum = New Decimal(New Integer() {9999999, 0, 0, 0})
        Me.ntxtCosto.Name = "ntxtCosto"
        Me.ntxtCosto.Size = New System.Drawing.Size(80, 20)
        Me.ntxtCosto.TabIndex = 25
        Me.ntxtCosto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ntxtCosto.ThousandsSeparator = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(737, 150)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(34, 13)
        Me.Label6.TabIndex = 54
        Me.Label6.Text = "Costo"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(718, 170)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(11, 13)
        Me.Label5.TabIndex = 52
        Me.Label5.Text = "*"
        '
        'cboEmpleado
        '
        Me.cboEmpleado.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEmpleado.FormattingEnabled = True
        Me.cboEmpleado.Location = New System.Drawing.Point(517, 170)
        Me.cboEmpleado.Name = "cboEmpleado"
        Me.cboEmpleado.Size = New System.Drawing.Size(201, 21)
        Me.cboEmpleado.TabIndex = 28
        '
        'cboGarantia
        '
        Me.cboGarantia.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboGarantia.FormattingEnabled = True
        Me.cboGarantia.Location = New System.Drawing.Point(99, 170)
        Me.cboGarantia.Name = "cboGarantia"
        Me.cboGarantia.Size = New System.Drawing.Size(76, 21)
        Me.cboGarantia.TabIndex = 26
        '
        'cmdLeer
        '
        Me.cmdLeer.Location = New System.Drawing.Point(547, 76)
        Me.cmdLeer.Name = "cmdLeer"
        Me.cmdLeer.Size = New System.Drawing.Size(40, 21)
        Me.cmdLeer.TabIndex = 10
        Me.cmdLeer.Text = "Leer"
        Me.cmdLeer.UseVisualStyleBackColor = True
        '
        'txtCantidad
        '
        Me.txtCantidad.AcceptsReturn = True
        Me.txtCantidad.BackColor = System.Drawing.SystemColors.Window
        Me.txtCantidad.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCantidad.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCantidad.Location = New System.Drawing.Point(100, 19)
        Me.txtCantidad.MaxLength = 0
        Me.txtCantidad.Name = "txtCantidad"
        Me.txtCantidad.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCantidad.Size = New System.Drawing.Size(44, 20)
        Me.txtCantidad.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(22, 22)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(49, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Cantidad"
        '
        'txtDescripcion
        '
        Me.txtDescripcion.AcceptsReturn = True
        Me.txtDescripcion.BackColor = System.Drawing.SystemColors.Window
        Me.txtDescripcion.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDescripcion.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDescripcion.Location = New System.Drawing.Point(99, 99)
        Me.txtDescripcion.MaxLength = 0
        Me.txtDescripcion.Name = "txtDescripcion"
        Me.txtDescripcion.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDescripcion.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDescripcion.Size = New System.Drawing.Size(227, 20)
        Me.txtDescripcion.TabIndex = 13
        '
        'chkDisponible
        '
        Me.chkDisponible.AutoSize = True
        Me.chkDisponible.Enabled = False
        Me.chkDisponible.Location = New System.Drawing.Point(160, 0)
        Me.chkDisponible.Name = "chkDisponible"
        Me.chkDisponible.Size = New System.Drawing.Size(75, 17)
        Me.chkDisponible.TabIndex = 9
        Me.chkDisponible.Text = "Disponible"
        Me.chkDisponible.UseVisualStyleBackColor = True
        Me.chkDisponible.Visible = False
        '
        'lblId
        '
        Me.lblId.AutoSize = True
        Me.lblId.BackColor = System.Drawing.SystemColors.Control
        Me.lblId.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblId.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblId.Location = New System.Drawing.Point(105, 0)
        Me.lblId.Name = "lblId"
        Me.lblId.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblId.Size = New System.Drawing.Size(39, 13)
        Me.lblId.TabIndex = 46
        Me.lblId.Text = "Label1"
        Me.lblId.Visible = False
        '
        'dtFecha
        '
        Me.dtFecha.CustomFormat = "dd/MMM/yyyy"
        Me.dtFecha.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtFecha.Location = New System.Drawing.Point(381, 146)
        Me.dtFecha.Name = "dtFecha"
        Me.dtFecha.Size = New System.Drawing.Size(121, 20)
        Me.dtFecha.TabIndex = 23
        '
        'txtObservaciones
        '
        Me.txtObservaciones.AcceptsReturn = True
        Me.txtObservaciones.BackColor = System.Drawing.SystemColors.Window
        Me.txtObservaciones.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtObservaciones.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtObservaciones.Location = New System.Drawing.Point(260, 170)
        Me.txtObservaciones.MaxLength = 0
        Me.txtObservaciones.Name = "txtObservaciones"
        Me.txtObservaciones.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtObservaciones.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtObservaciones.Size = New System.Drawing.Size(176, 20)
        Me.txtObservaciones.TabIndex = 27
        '
        'txtCodBarGob
        '
        Me.txtCodBarGob.AcceptsReturn = True
        Me.txtCodBarGob.BackColor = System.Drawing.SystemColors.Window
        Me.txtCodBarGob.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCodBarGob.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCodBarGob.Location = New System.Drawing.Point(584, 146)
        Me.txtCodBarGob.MaxLength = 0
        Me.txtCodBarGob.Name = "txtCodBarGob"
        Me.txtCodBarGob.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCodBarGob.Size = New System.Drawing.Size(134, 20)
        Me.txtCodBarGob.TabIndex = 24
        '
        'txtClave
        '
        Me.txtClave.AcceptsReturn = True
        Me.txtClave.BackColor = System.Drawing.SystemColors.Window
        Me.txtClave.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtClave.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtClave.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtClave.Location = New System.Drawing.Point(443, 76)
        Me.txtClave.MaxLength = 0
        Me.txtClave.Name = "txtClave"
        Me.txtClave.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtClave.Size = New System.Drawing.Size(101, 20)
        Me.txtClave.TabIndex = 9
        '
        'cboEstado
        '
        Me.cboEstado.BackColor = System.Drawing.SystemColors.Window
        Me.cboEstado.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboEstado.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEstado.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboEstado.Location = New System.Drawing.Point(99, 146)
        Me.cboEstado.Name = "cboEstado"
        Me.cboEstado.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboEstado.Size = New System.Drawing.Size(175, 21)
        Me.cboEstado.TabIndex = 22
        '
        'cmdCatEstado
        '
        Me.cmdCatEstado.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCatEstado.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCatEstado.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCatEstado.Image = CType(resources.GetObject("cmdCatEstado.Image"), System.Drawing.Image)
        Me.cmdCatEstado.Location = New System.Drawing.Point(278, 146)
        Me.cmdCatEstado.Name = "cmdCatEstado"
        Me.cmdCatEstado.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCatEstado.Size = New System.Drawing.Size(33, 21)
        Me.cmdCatEstado.TabIndex = 21
        Me.cmdCatEstado.TabStop = False
        Me.cmdCatEstado.UseVisualStyleBackColor = False
        '
        'txtNoSerie
        '
        Me.txtNoSerie.AcceptsReturn = True
        Me.txtNoSerie.BackColor = System.Drawing.SystemColors.Window
        Me.txtNoSerie.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNoSerie.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNoSerie.Location = New System.Drawing.Point(659, 122)
        Me.txtNoSerie.MaxLength = 0
        Me.txtNoSerie.Name = "txtNoSerie"
        Me.txtNoSerie.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNoSerie.Size = New System.Drawing.Size(192, 20)
        Me.txtNoSerie.TabIndex = 21
        '
        'txtModelo
        '
        Me.txtModelo.AcceptsReturn = True
        Me.txtModelo.BackColor = System.Drawing.SystemColors.Window
        Me.txtModelo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtModelo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtModelo.Location = New System.Drawing.Point(659, 99)
        Me.txtModelo.MaxLength = 0
        Me.txtModelo.Name = "txtModelo"
        Me.txtModelo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtModelo.Size = New System.Drawing.Size(192, 20)
        Me.txtModelo.TabIndex = 16
        '
        'cboMarca
        '
        Me.cboMarca.BackColor = System.Drawing.SystemColors.Window
        Me.cboMarca.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboMarca.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMarca.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboMarca.Location = New System.Drawing.Point(380, 99)
        Me.cboMarca.Name = "cboMarca"
        Me.cboMarca.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboMarca.Size = New System.Drawing.Size(153, 21)
        Me.cboMarca.TabIndex = 14
        '
        'cmdCatMarca
        '
        Me.cmdCatMarca.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCatMarca.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCatMarca.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCatMarca.Image = CType(resources.GetObject("cmdCatMarca.Image"), System.Drawing.Image)
        Me.cmdCatMarca.Location = New System.Drawing.Point(539, 99)
        Me.cmdCatMarca.Name = "cmdCatMarca"
        Me.cmdCatMarca.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCatMarca.Size = New System.Drawing.Size(33, 21)
        Me.cmdCatMarca.TabIndex = 15
        Me.cmdCatMarca.TabStop = False
        Me.cmdCatMarca.UseVisualStyleBackColor = False
        '
        'cboCategoria
        '
        Me.cboCategoria.BackColor = System.Drawing.SystemColors.Window
        Me.cboCategoria.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboCategoria.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCategoria.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboCategoria.Location = New System.Drawing.Point(659, 76)
        Me.cboCategoria.Name = "cboCategoria"
        Me.cboCategoria.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboCategoria.Size = New System.Drawing.Size(153, 21)
        Me.cboCategoria.TabIndex = 11
        '
        'cmdCategoria
        '
        Me.cmdCategoria.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCategoria.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCategoria.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCategoria.Image = CType(resources.GetObject("cmdCategoria.Image"), System.Drawing.Image)
        Me.cmdCategoria.Location = New System.Drawing.Point(818, 76)
        Me.cmdCategoria.Name = "cmdCategoria"
        Me.cmdCategoria.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCategoria.Size = New System.Drawing.Size(33, 21)
        Me.cmdCategoria.TabIndex = 12
        Me.cmdCategoria.TabStop = False
        Me.cmdCategoria.UseVisualStyleBackColor = False
        '
        '_lblLabel_19
        '
        Me._lblLabel_19.AutoSize = True
        Me._lblLabel_19.BackColor = System.Drawing.SystemColors.Control
        Me._lblLabel_19.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLabel_19.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblLabel_19.Location = New System.Drawing.Point(312, 149)
        Me._lblLabel_19.Name = "_lblLabel_19"
        Me._lblLabel_19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblLabel_19.Size = New System.Drawing.Size(11, 13)
        Me._lblLabel_19.TabIndex = 45
        Me._lblLabel_19.Text = "*"
        '
        '_lblLabel_18
        '
        Me._lblLabel_18.AutoSize = True
        Me._lblLabel_18.BackColor = System.Drawing.SystemColors.Control
        Me._lblLabel_18.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLabel_18.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblLabel_18.Location = New System.Drawing.Point(325, 101)
        Me._lblLabel_18.Name = "_lblLabel_18"
        Me._lblLabel_18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblLabel_18.Size = New System.Drawing.Size(11, 13)
        Me._lblLabel_18.TabIndex = 44
        Me._lblLabel_18.Text = "*"
        '
        '_lblLabel_17
        '
        Me._lblLabel_17.AutoSize = True
        Me._lblLabel_17.BackColor = System.Drawing.SystemColors.Control
        Me._lblLabel_17.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLabel_17.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblLabel_17.Location = New System.Drawing.Point(573, 101)
        Me._lblLabel_17.Name = "_lblLabel_17"
        Me._lblLabel_17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblLabel_17.Size = New System.Drawing.Size(11, 13)
        Me._lblLabel_17.TabIndex = 43
        Me._lblLabel_17.Text = "*"
        '
        '_lblLabel_16
        '
        Me._lblLabel_16.AutoSize = True
        Me._lblLabel_16.BackColor = System.Drawing.SystemColors.Control
        Me._lblLabel_16.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLabel_16.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblLabel_16.Location = New System.Drawing.Point(853, 79)
        Me._lblLabel_16.Name = "_lblLabel_16"
        Me._lblLabel_16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblLabel_16.Size = New System.Drawing.Size(11, 13)
        Me._lblLabel_16.TabIndex = 42
        Me._lblLabel_16.Text = "*"
        '
        '_lblLabel_15
        '
        Me._lblLabel_15.AutoSize = True
        Me._lblLabel_15.BackColor = System.Drawing.SystemColors.Control
        Me._lblLabel_15.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLabel_15.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblLabel_15.Location = New System.Drawing.Point(587, 79)
        Me._lblLabel_15.Name = "_lblLabel_15"
        Me._lblLabel_15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblLabel_15.Size = New System.Drawing.Size(11, 13)
        Me._lblLabel_15.TabIndex = 0
        Me._lblLabel_15.Text = "*"
        '
        '_lblLabel_12
        '
        Me._lblLabel_12.AutoSize = True
        Me._lblLabel_12.BackColor = System.Drawing.SystemColors.Control
        Me._lblLabel_12.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLabel_12.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblLabel_12.Location = New System.Drawing.Point(179, 174)
        Me._lblLabel_12.Name = "_lblLabel_12"
        Me._lblLabel_12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblLabel_12.Size = New System.Drawing.Size(78, 13)
        Me._lblLabel_12.TabIndex = 36
        Me._lblLabel_12.Text = "Observaciones"
        '
        '_lblLabel_11
        '
        Me._lblLabel_11.AutoSize = True
        Me._lblLabel_11.BackColor = System.Drawing.SystemColors.Control
        Me._lblLabel_11.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLabel_11.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblLabel_11.Location = New System.Drawing.Point(22, 174)
        Me._lblLabel_11.Name = "_lblLabel_11"
        Me._lblLabel_11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblLabel_11.Size = New System.Drawing.Size(47, 13)
        Me._lblLabel_11.TabIndex = 34
        Me._lblLabel_11.Text = "Garantia"
        '
        '_lblLabel_10
        '
        Me._lblLabel_10.AutoSize = True
        Me._lblLabel_10.BackColor = System.Drawing.SystemColors.Control
        Me._lblLabel_10.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLabel_10.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblLabel_10.Location = New System.Drawing.Point(520, 150)
        Me._lblLabel_10.Name = "_lblLabel_10"
        Me._lblLabel_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblLabel_10.Size = New System.Drawing.Size(62, 13)
        Me._lblLabel_10.TabIndex = 32
        Me._lblLabel_10.Text = "Cód. Barras"
        '
        '_lblLabel_9
        '
        Me._lblLabel_9.AutoSize = True
        Me._lblLabel_9.BackColor = System.Drawing.SystemColors.Control
        Me._lblLabel_9.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLabel_9.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblLabel_9.Location = New System.Drawing.Point(380, 64)
        Me._lblLabel_9.Name = "_lblLabel_9"
        Me._lblLabel_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblLabel_9.Size = New System.Drawing.Size(62, 13)
        Me._lblLabel_9.TabIndex = 30
        Me._lblLabel_9.Text = "Clave RFID"
        Me._lblLabel_9.Visible = False
        '
        '_lblLabel_7
        '
        Me._lblLabel_7.BackColor = System.Drawing.SystemColors.Control
        Me._lblLabel_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLabel_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblLabel_7.Location = New System.Drawing.Point(328, 143)
        Me._lblLabel_7.Name = "_lblLabel_7"
        Me._lblLabel_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblLabel_7.Size = New System.Drawing.Size(56, 26)
        Me._lblLabel_7.TabIndex = 25
        Me._lblLabel_7.Text = "Fecha de Ingreso"
        '
        '_lblLabel_6
        '
        Me._lblLabel_6.AutoSize = True
        Me._lblLabel_6.BackColor = System.Drawing.SystemColors.Control
        Me._lblLabel_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLabel_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblLabel_6.Location = New System.Drawing.Point(571, 126)
        Me._lblLabel_6.Name = "_lblLabel_6"
        Me._lblLabel_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblLabel_6.Size = New System.Drawing.Size(86, 13)
        Me._lblLabel_6.TabIndex = 23
        Me._lblLabel_6.Text = "Número de Serie"
        '
        '_lblLabel_5
        '
        Me._lblLabel_5.AutoSize = True
        Me._lblLabel_5.BackColor = System.Drawing.SystemColors.Control
        Me._lblLabel_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLabel_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblLabel_5.Location = New System.Drawing.Point(333, 126)
        Me._lblLabel_5.Name = "_lblLabel_5"
        Me._lblLabel_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblLabel_5.Size = New System.Drawing.Size(44, 13)
        Me._lblLabel_5.TabIndex = 21
        Me._lblLabel_5.Text = "Material"
        '
        '_lblLabel_4
        '
        Me._lblLabel_4.AutoSize = True
        Me._lblLabel_4.BackColor = System.Drawing.SystemColors.Control
        Me._lblLabel_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLabel_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblLabel_4.Location = New System.Drawing.Point(22, 126)
        Me._lblLabel_4.Name = "_lblLabel_4"
        Me._lblLabel_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblLabel_4.Size = New System.Drawing.Size(31, 13)
        Me._lblLabel_4.TabIndex = 19
        Me._lblLabel_4.Text = "Color"
        '
        '_lblLabel_3
        '
        Me._lblLabel_3.AutoSize = True
        Me._lblLabel_3.BackColor = System.Drawing.SystemColors.Control
        Me._lblLabel_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLabel_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblLabel_3.Location = New System.Drawing.Point(612, 103)
        Me._lblLabel_3.Name = "_lblLabel_3"
        Me._lblLabel_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblLabel_3.Size = New System.Drawing.Size(42, 13)
        Me._lblLabel_3.TabIndex = 17
        Me._lblLabel_3.Text = "Modelo"
        '
        '_lblLabel_2
        '
        Me._lblLabel_2.AutoSize = True
        Me._lblLabel_2.BackColor = System.Drawing.SystemColors.Control
        Me._lblLabel_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLabel_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblLabel_2.Location = New System.Drawing.Point(340, 103)
        Me._lblLabel_2.Name = "_lblLabel_2"
        Me._lblLabel_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblLabel_2.Size = New System.Drawing.Size(37, 13)
        Me._lblLabel_2.TabIndex = 14
        Me._lblLabel_2.Text = "Marca"
        '
        '_lblLabel_1
        '
        Me._lblLabel_1.AutoSize = True
        Me._lblLabel_1.BackColor = System.Drawing.SystemColors.Control
        Me._lblLabel_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLabel_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblLabel_1.Location = New System.Drawing.Point(22, 103)
        Me._lblLabel_1.Name = "_lblLabel_1"
        Me._lblLabel_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblLabel_1.Size = New System.Drawing.Size(63, 13)
        Me._lblLabel_1.TabIndex = 12
        Me._lblLabel_1.Text = "Descripción"
        '
        '_lblLabel_0
        '
        Me._lblLabel_0.AutoSize = True
        Me._lblLabel_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblLabel_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLabel_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblLabel_0.Location = New System.Drawing.Point(642, 60)
        Me._lblLabel_0.Name = "_lblLabel_0"
        Me._lblLabel_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblLabel_0.Size = New System.Drawing.Size(54, 13)
        Me._lblLabel_0.TabIndex = 10
        Me._lblLabel_0.Text = "Categoría"
        Me._lblLabel_0.Visible = False
        '
        'fraListaBienes
        '
        Me.fraListaBienes.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.fraListaBienes.BackColor = System.Drawing.SystemColors.Control
        Me.fraListaBienes.Controls.Add(Me.grdGrid)
        Me.fraListaBienes.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.fraListaBienes.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraListaBienes.Location = New System.Drawing.Point(0, 57)
        Me.fraListaBienes.Name = "fraListaBienes"
        Me.fraListaBienes.Padding = New System.Windows.Forms.Padding(0)
        Me.fraListaBienes.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraListaBienes.Size = New System.Drawing.Size(872, 163)
        Me.fraListaBienes.TabIndex = 2
        Me.fraListaBienes.TabStop = False
        Me.fraListaBienes.Text = "0 Bienes Encontrados"
        '
        'grdGrid
        '
        Me.grdGrid.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdGrid.Location = New System.Drawing.Point(6, 21)
        Me.grdGrid.Name = "grdGrid"
        Me.grdGrid.OcxState = CType(resources.GetObject("grdGrid.OcxState"), System.Windows.Forms.AxHost.State)
        Me.grdGrid.Size = New System.Drawing.Size(858, 135)
        Me.grdGrid.TabIndex = 0
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ImageList1.Images.SetKeyName(0, "nuevo")
        Me.ImageList1.Images.SetKeyName(1, "guardar")
        Me.ImageList1.Images.SetKeyName(2, "modificar")
        Me.ImageList1.Images.SetKeyName(3, "eliminar")
        Me.ImageList1.Images.SetKeyName(4, "etiqueta")
        Me.ImageList1.Images.SetKeyName(5, "resguardo")
        Me.ImageList1.Images.SetKeyName(6, "salir")
        '
        'tlbToolbar
        '
        Me.tlbToolbar.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.tlbToolbar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbNuevo, Me.tsbGuardar, Me.tsbCancelar, Me.tsbEliminar, Me.tsbModificar, Me.tsbSep1, Me.tsbEtiqueta, Me.tsbSep2, Me.tsbResguardo, Me.tsbSep3, Me.tsbSalir, Me.tsbSep4})
        Me.tlbToolbar.Location = New System.Drawing.Point(0, 0)
        Me.tlbToolbar.Name = "tlbToolbar"
        Me.tlbToolbar.Size = New System.Drawing.Size(897, 52)
        Me.tlbToolbar.TabIndex = 46
        '
        'tsbNuevo
        '
        Me.tsbNuevo.Image = CType(resources.GetObject("tsbNuevo.Image"), System.Drawing.Image)
        Me.tsbNuevo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbNuevo.Name = "tsbNuevo"
        Me.tsbNuevo.Size = New System.Drawing.Size(42, 49)
        Me.tsbNuevo.Text = "Nuevo"
        Me.tsbNuevo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbGuardar
        '
        Me.tsbGuardar.Image = CType(resources.GetObject("tsbGuardar.Image"), System.Drawing.Image)
        Me.tsbGuardar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbGuardar.Name = "tsbGuardar"
        Me.tsbGuardar.Size = New System.Drawing.Size(50, 49)
        Me.tsbGuardar.Text = "Guardar"
        Me.tsbGuardar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsbGuardar.Visible = False
        '
        'tsbCancelar
        '
        Me.tsbCancelar.Image = CType(resources.GetObject("tsbCancelar.Image"), System.Drawing.Image)
        Me.tsbCancelar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbCancelar.Name = "tsbCancelar"
        Me.tsbCancelar.Size = New System.Drawing.Size(53, 49)
        Me.tsbCancelar.Text = "Cancelar"
        Me.tsbCancelar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsbCancelar.Visible = False
        '
        'tsbModificar
        '
        Me.tsbModificar.Image = CType(resources.GetObject("tsbModificar.Image"), System.Drawing.Image)
        Me.tsbModificar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbModificar.Name = "tsbModificar"
        Me.tsbModificar.Size = New System.Drawing.Size(54, 49)
        Me.tsbModificar.Text = "Modificar"
        Me.tsbModificar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbEliminar
        '
        Me.tsbEliminar.Image = CType(resources.GetObject("tsbEliminar.Image"), System.Drawing.Image)
        Me.tsbEliminar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbEliminar.Name = "tsbEliminar"
        Me.tsbEliminar.Size = New System.Drawing.Size(47, 49)
        Me.tsbEliminar.Text = "Eliminar"
        Me.tsbEliminar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbSep1
        '
        Me.tsbSep1.Name = "tsbSep1"
        Me.tsbSep1.Size = New System.Drawing.Size(6, 52)
        '
        'tsbEtiqueta
        '
        Me.tsbEtiqueta.Image = CType(resources.GetObject("tsbEtiqueta.Image"), System.Drawing.Image)
        Me.tsbEtiqueta.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbEtiqueta.Name = "tsbEtiqueta"
        Me.tsbEtiqueta.Size = New System.Drawing.Size(65, 49)
        Me.tsbEtiqueta.Text = "Clave RFID"
        Me.tsbEtiqueta.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsbEtiqueta.Visible = False
        '
        'tsbSep2
        '
        Me.tsbSep2.Name = "tsbSep2"
        Me.tsbSep2.Size = New System.Drawing.Size(6, 52)
        Me.tsbSep2.Visible = False
        '
        'tsbResguardo
        '
        Me.tsbResguardo.Image = CType(resources.GetObject("tsbResguardo.Image"), System.Drawing.Image)
        Me.tsbResguardo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbResguardo.Name = "tsbResguardo"
        Me.tsbResguardo.Size = New System.Drawing.Size(63, 49)
        Me.tsbResguardo.Text = "Resguardo"
        Me.tsbResguardo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsbResguardo.Visible = False
        '
        'tsbSep3
        '
        Me.tsbSep3.Name = "tsbSep3"
        Me.tsbSep3.Size = New System.Drawing.Size(6, 52)
        Me.tsbSep3.Visible = False
        '
        'tsbSalir
        '
        Me.tsbSalir.Image = CType(resources.GetObject("tsbSalir.Image"), System.Drawing.Image)
        Me.tsbSalir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSalir.Name = "tsbSalir"
        Me.tsbSalir.Size = New System.Drawing.Size(36, 49)
        Me.tsbSalir.Text = "Salir"
        Me.tsbSalir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbSep4
        '
        Me.tsbSep4.Name = "tsbSep4"
        Me.tsbSep4.Size = New System.Drawing.Size(6, 52)
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.Color.Blue
        Me.Label2.Location = New System.Drawing.Point(583, 144)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(269, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "* Datos obligatorios para guardar la informacion del bien"
        '
        'Winsock1
        '
        Me.Winsock1.Enabled = True
        Me.Winsock1.Location = New System.Drawing.Point(735, 12)
        Me.Winsock1.Name = "Winsock1"
        Me.Winsock1.OcxState = CType(resources.GetObject("Winsock1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Winsock1.Size = New System.Drawing.Size(28, 28)
        Me.Winsock1.TabIndex = 52
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.IsSplitterFixed = True
        Me.SplitContainer1.Location = New System.Drawing.Point(12, 55)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.Frame1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.fraBusqueda)
        Me.SplitContainer1.Panel1.Controls.Add(Me.fraListaBienes)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.grpDatosBien)
        Me.SplitContainer1.Size = New System.Drawing.Size(872, 588)
        Me.SplitContainer1.SplitterDistance = 220
        Me.SplitContainer1.TabIndex = 53
        '
        'grpDatosBien
        '
        Me.grpDatosBien.Controls.Add(Me.cboStatusActivo)
        Me.grpDatosBien.Controls.Add(Me.Label4)
        Me.grpDatosBien.Controls.Add(Me.Label65)
        Me.grpDatosBien.Controls.Add(Me.Label39)
        Me.grpDatosBien.Controls.Add(Me.Label38)
        Me.grpDatosBien.Controls.Add(Me.Label37)
        Me.grpDatosBien.Controls.Add(Me.grpDatosContables)
        Me.grpDatosBien.Controls.Add(Me.cmdColor)
        Me.grpDatosBien.Controls.Add(Me.cmdMaterial)
        Me.grpDatosBien.Controls.Add(Me.cboMaterial)
        Me.grpDatosBien.Controls.Add(Me.cboColor)
        Me.grpDatosBien.Controls.Add(Me.Label5)
        Me.grpDatosBien.Controls.Add(Me.ntxtCosto)
        Me.grpDatosBien.Controls.Add(Me.cboEmpleado)
        Me.grpDatosBien.Controls.Add(Me.Label6)
        Me.grpDatosBien.Controls.Add(Me._lblLabel_0)
        Me.grpDatosBien.Controls.Add(Me.txtObservaciones)
        Me.grpDatosBien.Controls.Add(Me.txtInventarioAnt)
        Me.grpDatosBien.Controls.Add(Me._lblLabel_12)
        Me.grpDatosBien.Controls.Add(Me.cmdUbicacion)
        Me.grpDatosBien.Controls.Add(Me.txtNoActivo)
        Me.grpDatosBien.Controls.Add(Me.cboGarantia)
        Me.grpDatosBien.Controls.Add(Me.lblId)
        Me.grpDatosBien.Controls.Add(Me.txtCentroCostos)
        Me.grpDatosBien.Controls.Add(Me.dtFecha)
        Me.grpDatosBien.Controls.Add(Me._lblLabel_11)
        Me.grpDatosBien.Controls.Add(Me.txtCodBarGob)
        Me.grpDatosBien.Controls.Add(Me.txtDescripcion)
        Me.grpDatosBien.Controls.Add(Me.cboUbicacion)
        Me.grpDatosBien.Controls.Add(Me.Label13)
        Me.grpDatosBien.Controls.Add(Me._lblLabel_10)
        Me.grpDatosBien.Controls.Add(Me.cboEstado)
        Me.grpDatosBien.Controls.Add(Me.cmdCatEstado)
        Me.grpDatosBien.Controls.Add(Me.cmdLeer)
        Me.grpDatosBien.Controls.Add(Me._lblLabel_7)
        Me.grpDatosBien.Controls.Add(Me._lblLabel_19)
        Me.grpDatosBien.Controls.Add(Me.chkDisponible)
        Me.grpDatosBien.Controls.Add(Me.txtNoSerie)
        Me.grpDatosBien.Controls.Add(Me.Label14)
        Me.grpDatosBien.Controls.Add(Me.Label3)
        Me.grpDatosBien.Controls.Add(Me.Label15)
        Me.grpDatosBien.Controls.Add(Me.txtModelo)
        Me.grpDatosBien.Controls.Add(Me.txtCantidad)
        Me.grpDatosBien.Controls.Add(Me._lblLabel_6)
        Me.grpDatosBien.Controls.Add(Me.cboMarca)
        Me.grpDatosBien.Controls.Add(Me.txtClave)
        Me.grpDatosBien.Controls.Add(Me.cmdCatMarca)
        Me.grpDatosBien.Controls.Add(Me.Label19)
        Me.grpDatosBien.Controls.Add(Me.txtCodigoEntidad)
        Me.grpDatosBien.Controls.Add(Me._lblLabel_5)
        Me.grpDatosBien.Controls.Add(Me._lblLabel_17)
        Me.grpDatosBien.Controls.Add(Me._lblLabel_4)
        Me.grpDatosBien.Controls.Add(Me._lblLabel_18)
        Me.grpDatosBien.Controls.Add(Me.Label18)
        Me.grpDatosBien.Controls.Add(Me.txtPiso)
        Me.grpDatosBien.Controls.Add(Me._lblLabel_3)
        Me.grpDatosBien.Controls.Add(Me.Label17)
        Me.grpDatosBien.Controls.Add(Me._lblLabel_15)
        Me.grpDatosBien.Controls.Add(Me.cboCategoria)
        Me.grpDatosBien.Controls.Add(Me.cmdCategoria)
        Me.grpDatosBien.Controls.Add(Me.txtNoCompañia)
        Me.grpDatosBien.Controls.Add(Me.Label16)
        Me.grpDatosBien.Controls.Add(Me._lblLabel_9)
        Me.grpDatosBien.Controls.Add(Me._lblLabel_2)
        Me.grpDatosBien.Controls.Add(Me._lblLabel_16)
        Me.grpDatosBien.Controls.Add(Me._lblLabel_1)
        Me.grpDatosBien.Location = New System.Drawing.Point(0, -1)
        Me.grpDatosBien.Name = "grpDatosBien"
        Me.grpDatosBien.Size = New System.Drawing.Size(872, 364)
        Me.grpDatosBien.TabIndex = 0
        Me.grpDatosBien.TabStop = False
        Me.grpDatosBien.Text = "Datos del Bien"
        '
        'cboStatusActivo
        '
        Me.cboStatusActivo.FormattingEnabled = True
        Me.cboStatusActivo.Location = New System.Drawing.Point(771, 170)
        Me.cboStatusActivo.Name = "cboStatusActivo"
        Me.cboStatusActivo.Size = New System.Drawing.Size(80, 21)
        Me.cboStatusActivo.TabIndex = 29
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(729, 167)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(37, 26)
        Me.Label4.TabIndex = 105
        Me.Label4.Text = "Status Activo"
        '
        'Label65
        '
        Me.Label65.BackColor = System.Drawing.Color.Transparent
        Me.Label65.Location = New System.Drawing.Point(441, 167)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(74, 27)
        Me.Label65.TabIndex = 104
        Me.Label65.Text = "No. Empleado (Usuario)"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.BackColor = System.Drawing.Color.Transparent
        Me.Label39.Location = New System.Drawing.Point(22, 150)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(71, 13)
        Me.Label39.TabIndex = 103
        Me.Label39.Text = "Edo Conserv."
        '
        'Label38
        '
        Me.Label38.BackColor = System.Drawing.Color.Transparent
        Me.Label38.Location = New System.Drawing.Point(608, 73)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(46, 26)
        Me.Label38.TabIndex = 102
        Me.Label38.Text = "C. Eq. (Familia)"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.BackColor = System.Drawing.Color.Transparent
        Me.Label37.Location = New System.Drawing.Point(357, 80)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(85, 13)
        Me.Label37.TabIndex = 101
        Me.Label37.Text = "Inventario (TAG)"
        '
        'grpDatosContables
        '
        Me.grpDatosContables.Controls.Add(Me.ntxtValorEnLibros)
        Me.grpDatosContables.Controls.Add(Me.dtFechaInicioDepreciacion)
        Me.grpDatosContables.Controls.Add(Me.Label2)
        Me.grpDatosContables.Controls.Add(Me.dtFechaAdquisicion)
        Me.grpDatosContables.Controls.Add(Me.txtValorEnLibros)
        Me.grpDatosContables.Controls.Add(Me.txtDepreciacionPeriodo)
        Me.grpDatosContables.Controls.Add(Me.Label35)
        Me.grpDatosContables.Controls.Add(Me.Label36)
        Me.grpDatosContables.Controls.Add(Me.txtDepreciacionAñoAnterior)
        Me.grpDatosContables.Controls.Add(Me.txtDepreciacionAcumulada)
        Me.grpDatosContables.Controls.Add(Me.txtCodigoDistribucionContable)
        Me.grpDatosContables.Controls.Add(Me.txtVidaEnMesesPorAmortizar)
        Me.grpDatosContables.Controls.Add(Me.txtMesesAcumulados)
        Me.grpDatosContables.Controls.Add(Me.txtMesesVidaUtilTotal)
        Me.grpDatosContables.Controls.Add(Me.txtPorcDepreciacion)
        Me.grpDatosContables.Controls.Add(Me.txtTipoDepreciacion)
        Me.grpDatosContables.Controls.Add(Me.Label25)
        Me.grpDatosContables.Controls.Add(Me.Label26)
        Me.grpDatosContables.Controls.Add(Me.Label27)
        Me.grpDatosContables.Controls.Add(Me.Label28)
        Me.grpDatosContables.Controls.Add(Me.Label29)
        Me.grpDatosContables.Controls.Add(Me.Label30)
        Me.grpDatosContables.Controls.Add(Me.Label32)
        Me.grpDatosContables.Controls.Add(Me.Label33)
        Me.grpDatosContables.Controls.Add(Me.Label34)
        Me.grpDatosContables.Controls.Add(Me.txtConvenioAdquisicion)
        Me.grpDatosContables.Controls.Add(Me.txtNoProveedor)
        Me.grpDatosContables.Controls.Add(Me.txtNoFactura)
        Me.grpDatosContables.Controls.Add(Me.txtActivoPadre)
        Me.grpDatosContables.Controls.Add(Me.Label20)
        Me.grpDatosContables.Controls.Add(Me.Label21)
        Me.grpDatosContables.Controls.Add(Me.Label22)
        Me.grpDatosContables.Controls.Add(Me.Label23)
        Me.grpDatosContables.Controls.Add(Me.Label24)
        Me.grpDatosContables.Location = New System.Drawing.Point(9, 196)
        Me.grpDatosContables.Name = "grpDatosContables"
        Me.grpDatosContables.Size = New System.Drawing.Size(855, 160)
        Me.grpDatosContables.TabIndex = 100
        Me.grpDatosContables.TabStop = False
        Me.grpDatosContables.Text = "Datos Contables"
        '
        'ntxtValorEnLibros
        '
        Me.ntxtValorEnLibros.DecimalPlaces = 2
        Me.ntxtValorEnLibros.InterceptArrowKeys = False
        Me.ntxtValorEnLibros.Location = New System.Drawing.Point(140, 134)
        Me.ntxtValorEnLibros.Maximum = New Decimal(New Integer() {9999999, 0, 0, 0})
        Me.ntxtValorEnLibros.Name = "ntxtValorEnLibros"
        Me.ntxtValorEnLibros.Size = New System.Drawing.Size(120, 20)
        Me.ntxtValorEnLibros.TabIndex = 14
        Me.ntxtValorEnLibros.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ntxtValorEnLibros.ThousandsSeparator = True
        '
        'dtFechaInicioDepreciacion
        '
        Me.dtFechaInicioDepreciacion.CustomFormat = "dd/MMM/yyyy"
        Me.dtFechaInicioDepreciacion.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtFechaInicioDepreciacion.Location = New System.Drawing.Point(175, 65)
        Me.dtFechaInicioDepreciacion.Name = "dtFechaInicioDepreciacion"
        Me.dtFechaInicioDepreciacion.Size = New System.Drawing.Size(117, 20)
        Me.dtFechaInicioDepreciacion.TabIndex = 5
        '
        'dtFechaAdquisicion
        '
        Me.dtFechaAdquisicion.CustomFormat = "dd/MMM/yyyy"
        Me.dtFechaAdquisicion.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtFechaAdquisicion.Location = New System.Drawing.Point(441, 41)
        Me.dtFechaAdquisicion.Name = "dtFechaAdquisicion"
        Me.dtFechaAdquisicion.Size = New System.Drawing.Size(120, 20)
        Me.dtFechaAdquisicion.TabIndex = 4
        '
        'txtValorEnLibros
        '
        Me.txtValorEnLibros.Location = New System.Drawing.Point(297, 0)
        Me.txtValorEnLibros.Name = "txtValorEnLibros"
        Me.txtValorEnLibros.Size = New System.Drawing.Size(53, 20)
        Me.txtValorEnLibros.TabIndex = 14
        Me.txtValorEnLibros.Visible = False
        '
        'txtDepreciacionPeriodo
        '
        Me.txtDepreciacionPeriodo.Location = New System.Drawing.Point(723, 110)
        Me.txtDepreciacionPeriodo.Name = "txtDepreciacionPeriodo"
        Me.txtDepreciacionPeriodo.Size = New System.Drawing.Size(116, 20)
        Me.txtDepreciacionPeriodo.TabIndex = 13
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.BackColor = System.Drawing.Color.Transparent
        Me.Label35.Location = New System.Drawing.Point(606, 110)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(109, 13)
        Me.Label35.TabIndex = 126
        Me.Label35.Text = "Depreciación Periodo"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.BackColor = System.Drawing.Color.Transparent
        Me.Label36.Location = New System.Drawing.Point(12, 133)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(77, 13)
        Me.Label36.TabIndex = 125
        Me.Label36.Text = "Valor en Libros"
        '
        'txtDepreciacionAñoAnterior
        '
        Me.txtDepreciacionAñoAnterior.Location = New System.Drawing.Point(441, 110)
        Me.txtDepreciacionAñoAnterior.Name = "txtDepreciacionAñoAnterior"
        Me.txtDepreciacionAñoAnterior.Size = New System.Drawing.Size(120, 20)
        Me.txtDepreciacionAñoAnterior.TabIndex = 12
        '
        'txtDepreciacionAcumulada
        '
        Me.txtDepreciacionAcumulada.Location = New System.Drawing.Point(140, 110)
        Me.txtDepreciacionAcumulada.Name = "txtDepreciacionAcumulada"
        Me.txtDepreciacionAcumulada.Size = New System.Drawing.Size(120, 20)
        Me.txtDepreciacionAcumulada.TabIndex = 11
        '
        'txtCodigoDistribucionContable
        '
        Me.txtCodigoDistribucionContable.Location = New System.Drawing.Point(441, 133)
        Me.txtCodigoDistribucionContable.Name = "txtCodigoDistribucionContable"
        Me.txtCodigoDistribucionContable.Size = New System.Drawing.Size(120, 20)
        Me.txtCodigoDistribucionContable.TabIndex = 15
        '
        'txtVidaEnMesesPorAmortizar
        '
        Me.txtVidaEnMesesPorAmortizar.Location = New System.Drawing.Point(723, 87)
        Me.txtVidaEnMesesPorAmortizar.Name = "txtVidaEnMesesPorAmortizar"
        Me.txtVidaEnMesesPorAmortizar.Size = New System.Drawing.Size(116, 20)
        Me.txtVidaEnMesesPorAmortizar.TabIndex = 10
        '
        'txtMesesAcumulados
        '
        Me.txtMesesAcumulados.Location = New System.Drawing.Point(441, 87)
        Me.txtMesesAcumulados.Name = "txtMesesAcumulados"
        Me.txtMesesAcumulados.Size = New System.Drawing.Size(120, 20)
        Me.txtMesesAcumulados.TabIndex = 9
        '
        'txtMesesVidaUtilTotal
        '
        Me.txtMesesVidaUtilTotal.Location = New System.Drawing.Point(175, 87)
        Me.txtMesesVidaUtilTotal.Name = "txtMesesVidaUtilTotal"
        Me.txtMesesVidaUtilTotal.Size = New System.Drawing.Size(117, 20)
        Me.txtMesesVidaUtilTotal.TabIndex = 8
        '
        'txtPorcDepreciacion
        '
        Me.txtPorcDepreciacion.Location = New System.Drawing.Point(723, 64)
        Me.txtPorcDepreciacion.Name = "txtPorcDepreciacion"
        Me.txtPorcDepreciacion.Size = New System.Drawing.Size(116, 20)
        Me.txtPorcDepreciacion.TabIndex = 7
        '
        'txtTipoDepreciacion
        '
        Me.txtTipoDepreciacion.Location = New System.Drawing.Point(441, 64)
        Me.txtTipoDepreciacion.Name = "txtTipoDepreciacion"
        Me.txtTipoDepreciacion.Size = New System.Drawing.Size(120, 20)
        Me.txtTipoDepreciacion.TabIndex = 6
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Location = New System.Drawing.Point(302, 110)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(131, 13)
        Me.Label25.TabIndex = 111
        Me.Label25.Text = "Depreciación Año Anterior"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Location = New System.Drawing.Point(12, 110)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(126, 13)
        Me.Label26.TabIndex = 112
        Me.Label26.Text = "Depreciación Acumulada"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Location = New System.Drawing.Point(275, 133)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(158, 13)
        Me.Label27.TabIndex = 113
        Me.Label27.Text = "Código de Distribución Contable"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.Location = New System.Drawing.Point(334, 87)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(99, 13)
        Me.Label28.TabIndex = 115
        Me.Label28.Text = "Meses Acumulados"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.Location = New System.Drawing.Point(12, 87)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(152, 13)
        Me.Label29.TabIndex = 116
        Me.Label29.Text = "Meses de Vida (Vida Útil Total)"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.Location = New System.Drawing.Point(619, 64)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(96, 13)
        Me.Label30.TabIndex = 110
        Me.Label30.Text = "% de Depreciacion"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.BackColor = System.Drawing.Color.Transparent
        Me.Label32.Location = New System.Drawing.Point(324, 64)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(109, 13)
        Me.Label32.TabIndex = 109
        Me.Label32.Text = "Tipo de Depreciacion"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        Me.Label33.Location = New System.Drawing.Point(12, 64)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(161, 13)
        Me.Label33.TabIndex = 108
        Me.Label33.Text = "Fecha de Inicio de Depreciacion"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        Me.Label34.Location = New System.Drawing.Point(574, 87)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(141, 13)
        Me.Label34.TabIndex = 114
        Me.Label34.Text = "Vida en Meses por Amortizar"
        '
        'txtConvenioAdquisicion
        '
        Me.txtConvenioAdquisicion.Location = New System.Drawing.Point(140, 41)
        Me.txtConvenioAdquisicion.Name = "txtConvenioAdquisicion"
        Me.txtConvenioAdquisicion.Size = New System.Drawing.Size(120, 20)
        Me.txtConvenioAdquisicion.TabIndex = 3
        '
        'txtNoProveedor
        '
        Me.txtNoProveedor.Location = New System.Drawing.Point(723, 18)
        Me.txtNoProveedor.Name = "txtNoProveedor"
        Me.txtNoProveedor.Size = New System.Drawing.Size(116, 20)
        Me.txtNoProveedor.TabIndex = 2
        '
        'txtNoFactura
        '
        Me.txtNoFactura.Location = New System.Drawing.Point(441, 18)
        Me.txtNoFactura.Name = "txtNoFactura"
        Me.txtNoFactura.Size = New System.Drawing.Size(120, 20)
        Me.txtNoFactura.TabIndex = 1
        '
        'txtActivoPadre
        '
        Me.txtActivoPadre.Location = New System.Drawing.Point(140, 18)
        Me.txtActivoPadre.Name = "txtActivoPadre"
        Me.txtActivoPadre.Size = New System.Drawing.Size(120, 20)
        Me.txtActivoPadre.TabIndex = 0
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Location = New System.Drawing.Point(324, 41)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(109, 13)
        Me.Label20.TabIndex = 103
        Me.Label20.Text = "Fecha de Adquisición"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Location = New System.Drawing.Point(12, 41)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(124, 13)
        Me.Label21.TabIndex = 102
        Me.Label21.Text = "Convenio de Adquisicion"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Location = New System.Drawing.Point(604, 18)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(111, 13)
        Me.Label22.TabIndex = 101
        Me.Label22.Text = "Numero de Proveedor"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Location = New System.Drawing.Point(370, 18)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(63, 13)
        Me.Label23.TabIndex = 100
        Me.Label23.Text = "No. Factura"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Location = New System.Drawing.Point(12, 18)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(68, 13)
        Me.Label24.TabIndex = 99
        Me.Label24.Text = "Activo Padre"
        '
        'cmdColor
        '
        Me.cmdColor.BackColor = System.Drawing.SystemColors.Control
        Me.cmdColor.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdColor.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdColor.Image = CType(resources.GetObject("cmdColor.Image"), System.Drawing.Image)
        Me.cmdColor.Location = New System.Drawing.Point(278, 122)
        Me.cmdColor.Name = "cmdColor"
        Me.cmdColor.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdColor.Size = New System.Drawing.Size(33, 21)
        Me.cmdColor.TabIndex = 18
        Me.cmdColor.TabStop = False
        Me.cmdColor.UseVisualStyleBackColor = False
        '
        'cmdMaterial
        '
        Me.cmdMaterial.BackColor = System.Drawing.SystemColors.Control
        Me.cmdMaterial.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdMaterial.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMaterial.Image = CType(resources.GetObject("cmdMaterial.Image"), System.Drawing.Image)
        Me.cmdMaterial.Location = New System.Drawing.Point(539, 122)
        Me.cmdMaterial.Name = "cmdMaterial"
        Me.cmdMaterial.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdMaterial.Size = New System.Drawing.Size(33, 21)
        Me.cmdMaterial.TabIndex = 20
        Me.cmdMaterial.TabStop = False
        Me.cmdMaterial.UseVisualStyleBackColor = False
        '
        'cboMaterial
        '
        Me.cboMaterial.FormattingEnabled = True
        Me.cboMaterial.Location = New System.Drawing.Point(380, 122)
        Me.cboMaterial.Name = "cboMaterial"
        Me.cboMaterial.Size = New System.Drawing.Size(153, 21)
        Me.cboMaterial.TabIndex = 19
        '
        'cboColor
        '
        Me.cboColor.FormattingEnabled = True
        Me.cboColor.Location = New System.Drawing.Point(99, 122)
        Me.cboColor.Name = "cboColor"
        Me.cboColor.Size = New System.Drawing.Size(175, 21)
        Me.cboColor.TabIndex = 17
        '
        'txtInventarioAnt
        '
        Me.txtInventarioAnt.Location = New System.Drawing.Point(264, 76)
        Me.txtInventarioAnt.Name = "txtInventarioAnt"
        Me.txtInventarioAnt.Size = New System.Drawing.Size(90, 20)
        Me.txtInventarioAnt.TabIndex = 8
        '
        'cmdUbicacion
        '
        Me.cmdUbicacion.BackColor = System.Drawing.SystemColors.Control
        Me.cmdUbicacion.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdUbicacion.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdUbicacion.Image = CType(resources.GetObject("cmdUbicacion.Image"), System.Drawing.Image)
        Me.cmdUbicacion.Location = New System.Drawing.Point(779, 20)
        Me.cmdUbicacion.Name = "cmdUbicacion"
        Me.cmdUbicacion.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdUbicacion.Size = New System.Drawing.Size(33, 21)
        Me.cmdUbicacion.TabIndex = 3
        Me.cmdUbicacion.TabStop = False
        Me.cmdUbicacion.UseVisualStyleBackColor = False
        '
        'txtNoActivo
        '
        Me.txtNoActivo.Location = New System.Drawing.Point(99, 76)
        Me.txtNoActivo.Name = "txtNoActivo"
        Me.txtNoActivo.Size = New System.Drawing.Size(87, 20)
        Me.txtNoActivo.TabIndex = 7
        '
        'txtCentroCostos
        '
        Me.txtCentroCostos.Location = New System.Drawing.Point(771, 41)
        Me.txtCentroCostos.Name = "txtCentroCostos"
        Me.txtCentroCostos.Size = New System.Drawing.Size(78, 20)
        Me.txtCentroCostos.TabIndex = 6
        '
        'cboUbicacion
        '
        Me.cboUbicacion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUbicacion.FormattingEnabled = True
        Me.cboUbicacion.Location = New System.Drawing.Point(550, 19)
        Me.cboUbicacion.Name = "cboUbicacion"
        Me.cboUbicacion.Size = New System.Drawing.Size(221, 21)
        Me.cboUbicacion.TabIndex = 2
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Location = New System.Drawing.Point(201, 80)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(59, 13)
        Me.Label13.TabIndex = 76
        Me.Label13.Text = "Inven. Ant."
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Location = New System.Drawing.Point(22, 80)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(72, 13)
        Me.Label14.TabIndex = 73
        Me.Label14.Text = "No. de Activo"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Location = New System.Drawing.Point(677, 45)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(88, 13)
        Me.Label15.TabIndex = 75
        Me.Label15.Text = "Centro de Costos"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Location = New System.Drawing.Point(212, 22)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(89, 13)
        Me.Label19.TabIndex = 71
        Me.Label19.Text = "No. de Compañia"
        '
        'txtCodigoEntidad
        '
        Me.txtCodigoEntidad.Location = New System.Drawing.Point(307, 41)
        Me.txtCodigoEntidad.Name = "txtCodigoEntidad"
        Me.txtCodigoEntidad.Size = New System.Drawing.Size(152, 20)
        Me.txtCodigoEntidad.TabIndex = 4
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Location = New System.Drawing.Point(492, 20)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(55, 13)
        Me.Label18.TabIndex = 77
        Me.Label18.Text = "Ubicacion"
        '
        'txtPiso
        '
        Me.txtPiso.Location = New System.Drawing.Point(550, 41)
        Me.txtPiso.Name = "txtPiso"
        Me.txtPiso.Size = New System.Drawing.Size(78, 20)
        Me.txtPiso.TabIndex = 5
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Location = New System.Drawing.Point(493, 45)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(27, 13)
        Me.Label17.TabIndex = 74
        Me.Label17.Text = "Piso"
        '
        'txtNoCompañia
        '
        Me.txtNoCompañia.Location = New System.Drawing.Point(307, 19)
        Me.txtNoCompañia.Name = "txtNoCompañia"
        Me.txtNoCompañia.Size = New System.Drawing.Size(152, 20)
        Me.txtNoCompañia.TabIndex = 1
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Location = New System.Drawing.Point(196, 44)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(105, 13)
        Me.Label16.TabIndex = 72
        Me.Label16.Text = "Código de la Entidad"
        '
        'chkDatosContables
        '
        Me.chkDatosContables.AutoSize = True
        Me.chkDatosContables.Location = New System.Drawing.Point(348, 273)
        Me.chkDatosContables.Name = "chkDatosContables"
        Me.chkDatosContables.Size = New System.Drawing.Size(104, 17)
        Me.chkDatosContables.TabIndex = 3
        Me.chkDatosContables.TabStop = False
        Me.chkDatosContables.Text = "Datos Contables"
        Me.chkDatosContables.UseVisualStyleBackColor = True
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.ToolStripLabel2, Me.tcboCategoBienes, Me.ToolStripLabel3, Me.tcboDisponibles, Me.ToolStripLabel4, Me.tcboFiltroEstado})
        Me.ToolStrip1.Location = New System.Drawing.Point(487, 9)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(140, 22)
        Me.ToolStrip1.TabIndex = 54
        Me.ToolStrip1.Text = "ToolStrip1"
        Me.ToolStrip1.Visible = False
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(54, 19)
        Me.ToolStripLabel1.Text = "Filtrar Por"
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(84, 13)
        Me.ToolStripLabel2.Text = "C. Eq. (Familia):"
        '
        'tcboCategoBienes
        '
        Me.tcboCategoBienes.Name = "tcboCategoBienes"
        Me.tcboCategoBienes.Size = New System.Drawing.Size(121, 21)
        '
        'ToolStripLabel3
        '
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        Me.ToolStripLabel3.Size = New System.Drawing.Size(75, 13)
        Me.ToolStripLabel3.Text = "Disponibilidad:"
        '
        'tcboDisponibles
        '
        Me.tcboDisponibles.Name = "tcboDisponibles"
        Me.tcboDisponibles.Size = New System.Drawing.Size(121, 21)
        '
        'ToolStripLabel4
        '
        Me.ToolStripLabel4.Name = "ToolStripLabel4"
        Me.ToolStripLabel4.Size = New System.Drawing.Size(44, 13)
        Me.ToolStripLabel4.Text = "Estado:"
        '
        'tcboFiltroEstado
        '
        Me.tcboFiltroEstado.Name = "tcboFiltroEstado"
        Me.tcboFiltroEstado.Size = New System.Drawing.Size(121, 21)
        '
        'frmBienes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(897, 648)
        Me.Controls.Add(Me.chkDatosContables)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.Winsock1)
        Me.Controls.Add(Me.tlbToolbar)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmBienes"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.Text = "Bienes"
        Me.fraBusqueda.ResumeLayout(False)
        Me.fraBusqueda.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        CType(Me.ntxtCosto, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraListaBienes.ResumeLayout(False)
        CType(Me.grdGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tlbToolbar.ResumeLayout(False)
        Me.tlbToolbar.PerformLayout()
        CType(Me.Winsock1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.grpDatosBien.ResumeLayout(False)
        Me.grpDatosBien.PerformLayout()
        Me.grpDatosContables.ResumeLayout(False)
        Me.grpDatosContables.PerformLayout()
        CType(Me.ntxtValorEnLibros, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
