<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmFuncionarios
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents grdGrid As AxMSFlexGridLib.AxMSFlexGrid
	Public WithEvents fraListaBienes As System.Windows.Forms.GroupBox
	Public WithEvents txtPuesto As System.Windows.Forms.TextBox
	Public WithEvents cboUbicacion As System.Windows.Forms.ComboBox
	Public WithEvents txtClaveNomina As System.Windows.Forms.TextBox
	Public WithEvents txtNombre As System.Windows.Forms.TextBox
	Public WithEvents cboDepartamento As System.Windows.Forms.ComboBox
	Public WithEvents cboArea As System.Windows.Forms.ComboBox
	Public WithEvents txtAPaterno As System.Windows.Forms.TextBox
	Public WithEvents txtAMaterno As System.Windows.Forms.TextBox
	Public WithEvents _lblLabel_4 As System.Windows.Forms.Label
	Public WithEvents _lblLabel_8 As System.Windows.Forms.Label
	Public WithEvents _lblLabel_3 As System.Windows.Forms.Label
	Public WithEvents _lblLabel_0 As System.Windows.Forms.Label
	Public WithEvents _lblLabel_1 As System.Windows.Forms.Label
	Public WithEvents _lblLabel_2 As System.Windows.Forms.Label
	Public WithEvents _lblLabel_6 As System.Windows.Forms.Label
	Public WithEvents _lblLabel_9 As System.Windows.Forms.Label
	Public WithEvents _lblLabel_15 As System.Windows.Forms.Label
	Public WithEvents _lblLabel_17 As System.Windows.Forms.Label
	Public WithEvents _lblLabel_18 As System.Windows.Forms.Label
	Public WithEvents fraInfoBien As System.Windows.Forms.GroupBox
	Public WithEvents cboFiltroDepartamento As System.Windows.Forms.ComboBox
	Public WithEvents cboFiltroArea As System.Windows.Forms.ComboBox
	Public WithEvents _lblLabel_21 As System.Windows.Forms.Label
	Public WithEvents _lblLabel_20 As System.Windows.Forms.Label
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents ImageList1 As System.Windows.Forms.ImageList
	Public WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
	Friend WithEvents tsbNuevo As System.Windows.Forms.ToolStripButton
	Friend WithEvents tsbGuardar As System.Windows.Forms.ToolStripButton
	Friend WithEvents tsbCancelar As System.Windows.Forms.ToolStripButton
	Friend WithEvents tsbModificar As System.Windows.Forms.ToolStripButton
	Friend WithEvents tsbEliminar As System.Windows.Forms.ToolStripButton
	Friend WithEvents tsbSep1 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents tsbSalir As System.Windows.Forms.ToolStripButton
	Friend WithEvents tsbSep4 As System.Windows.Forms.ToolStripSeparator
	Public WithEvents cmdDepartamentos As System.Windows.Forms.Button
	Public WithEvents cmdAreas As System.Windows.Forms.Button
	Public WithEvents cmdUbicacion As System.Windows.Forms.Button
	Public WithEvents _lblLabel_14 As System.Windows.Forms.Label
	Friend WithEvents lblId As System.Windows.Forms.Label
	Friend WithEvents cmdLeer As System.Windows.Forms.Button
	Friend WithEvents Winsock1 As AxMSWinsockLib.AxWinsock
	Friend WithEvents chkAutorizado As System.Windows.Forms.CheckBox
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim ComponentManager As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFuncionarios))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.fraListaBienes = New System.Windows.Forms.GroupBox
		Me.grdGrid = New AxMSFlexGridLib.AxMSFlexGrid
		Me.fraInfoBien = New System.Windows.Forms.GroupBox
		Me.chkAutorizado = New System.Windows.Forms.CheckBox
		Me.cmdLeer = New System.Windows.Forms.Button
		Me.lblId = New System.Windows.Forms.Label
		Me.cmdUbicacion = New System.Windows.Forms.Button
		Me.txtPuesto = New System.Windows.Forms.TextBox
		Me.cboUbicacion = New System.Windows.Forms.ComboBox
		Me.txtClaveNomina = New System.Windows.Forms.TextBox
		Me.txtNombre = New System.Windows.Forms.TextBox
		Me.cboDepartamento = New System.Windows.Forms.ComboBox
		Me.cboArea = New System.Windows.Forms.ComboBox
		Me.txtAPaterno = New System.Windows.Forms.TextBox
		Me.txtAMaterno = New System.Windows.Forms.TextBox
		Me._lblLabel_4 = New System.Windows.Forms.Label
		Me._lblLabel_8 = New System.Windows.Forms.Label
		Me._lblLabel_3 = New System.Windows.Forms.Label
		Me._lblLabel_0 = New System.Windows.Forms.Label
		Me._lblLabel_1 = New System.Windows.Forms.Label
		Me._lblLabel_2 = New System.Windows.Forms.Label
		Me._lblLabel_6 = New System.Windows.Forms.Label
		Me._lblLabel_9 = New System.Windows.Forms.Label
		Me._lblLabel_15 = New System.Windows.Forms.Label
		Me._lblLabel_17 = New System.Windows.Forms.Label
		Me._lblLabel_18 = New System.Windows.Forms.Label
		Me.Frame1 = New System.Windows.Forms.GroupBox
		Me.cmdDepartamentos = New System.Windows.Forms.Button
		Me.cmdAreas = New System.Windows.Forms.Button
		Me.cboFiltroDepartamento = New System.Windows.Forms.ComboBox
		Me.cboFiltroArea = New System.Windows.Forms.ComboBox
		Me._lblLabel_21 = New System.Windows.Forms.Label
		Me._lblLabel_20 = New System.Windows.Forms.Label
		Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
		Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
		Me.tsbNuevo = New System.Windows.Forms.ToolStripButton
		Me.tsbGuardar = New System.Windows.Forms.ToolStripButton
		Me.tsbCancelar = New System.Windows.Forms.ToolStripButton
		Me.tsbModificar = New System.Windows.Forms.ToolStripButton
		Me.tsbEliminar = New System.Windows.Forms.ToolStripButton
		Me.tsbSep1 = New System.Windows.Forms.ToolStripSeparator
		Me.tsbSalir = New System.Windows.Forms.ToolStripButton
		Me.tsbSep4 = New System.Windows.Forms.ToolStripSeparator
		Me._lblLabel_14 = New System.Windows.Forms.Label
		Me.Winsock1 = New AxMSWinsockLib.AxWinsock
		Me.fraListaBienes.SuspendLayout()
		CType(Me.grdGrid, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.fraInfoBien.SuspendLayout()
		Me.Frame1.SuspendLayout()
		Me.ToolStrip1.SuspendLayout()
		CType(Me.Winsock1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'fraListaBienes
		'
		Me.fraListaBienes.BackColor = System.Drawing.SystemColors.Control
		Me.fraListaBienes.Controls.Add(Me.grdGrid)
		Me.fraListaBienes.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.fraListaBienes.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraListaBienes.Location = New System.Drawing.Point(8, 165)
		Me.fraListaBienes.Name = "fraListaBienes"
		Me.fraListaBienes.Padding = New System.Windows.Forms.Padding(0)
		Me.fraListaBienes.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraListaBienes.Size = New System.Drawing.Size(465, 332)
		Me.fraListaBienes.TabIndex = 15
		Me.fraListaBienes.TabStop = False
		Me.fraListaBienes.Text = "Empleados Asignados"
		'
		'grdGrid
		'
		Me.grdGrid.Location = New System.Drawing.Point(8, 16)
		Me.grdGrid.Name = "grdGrid"
		Me.grdGrid.OcxState = CType(ComponentManager.GetObject("grdGrid.OcxState"), System.Windows.Forms.AxHost.State)
		Me.grdGrid.Size = New System.Drawing.Size(449, 305)
		Me.grdGrid.TabIndex = 4
		'
		'fraInfoBien
		'
		Me.fraInfoBien.BackColor = System.Drawing.SystemColors.Control
		Me.fraInfoBien.Controls.Add(Me.chkAutorizado)
		Me.fraInfoBien.Controls.Add(Me.cmdLeer)
		Me.fraInfoBien.Controls.Add(Me.lblId)
		Me.fraInfoBien.Controls.Add(Me.cmdUbicacion)
		Me.fraInfoBien.Controls.Add(Me.txtPuesto)
		Me.fraInfoBien.Controls.Add(Me.cboUbicacion)
		Me.fraInfoBien.Controls.Add(Me.txtClaveNomina)
		Me.fraInfoBien.Controls.Add(Me.txtNombre)
		Me.fraInfoBien.Controls.Add(Me.cboDepartamento)
		Me.fraInfoBien.Controls.Add(Me.cboArea)
		Me.fraInfoBien.Controls.Add(Me.txtAPaterno)
		Me.fraInfoBien.Controls.Add(Me.txtAMaterno)
		Me.fraInfoBien.Controls.Add(Me._lblLabel_4)
		Me.fraInfoBien.Controls.Add(Me._lblLabel_8)
		Me.fraInfoBien.Controls.Add(Me._lblLabel_3)
		Me.fraInfoBien.Controls.Add(Me._lblLabel_0)
		Me.fraInfoBien.Controls.Add(Me._lblLabel_1)
		Me.fraInfoBien.Controls.Add(Me._lblLabel_2)
		Me.fraInfoBien.Controls.Add(Me._lblLabel_6)
		Me.fraInfoBien.Controls.Add(Me._lblLabel_9)
		Me.fraInfoBien.Controls.Add(Me._lblLabel_15)
		Me.fraInfoBien.Controls.Add(Me._lblLabel_17)
		Me.fraInfoBien.Controls.Add(Me._lblLabel_18)
		Me.fraInfoBien.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.fraInfoBien.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraInfoBien.Location = New System.Drawing.Point(479, 58)
		Me.fraInfoBien.Name = "fraInfoBien"
		Me.fraInfoBien.Padding = New System.Windows.Forms.Padding(0)
		Me.fraInfoBien.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraInfoBien.Size = New System.Drawing.Size(377, 401)
		Me.fraInfoBien.TabIndex = 2
		Me.fraInfoBien.TabStop = False
		Me.fraInfoBien.Text = "Información del Empleado"
		'
		'chkAutorizado
		'
		Me.chkAutorizado.AutoSize = True
		Me.chkAutorizado.Location = New System.Drawing.Point(19, 211)
		Me.chkAutorizado.Name = "chkAutorizado"
		Me.chkAutorizado.Size = New System.Drawing.Size(161, 17)
		Me.chkAutorizado.TabIndex = 10
		Me.chkAutorizado.Text = "Autorizado Para Resguardos"
		Me.chkAutorizado.UseVisualStyleBackColor = True
		'
		'cmdLeer
		'
		Me.cmdLeer.Location = New System.Drawing.Point(214, 255)
		Me.cmdLeer.Name = "cmdLeer"
		Me.cmdLeer.Size = New System.Drawing.Size(78, 20)
		Me.cmdLeer.TabIndex = 12
		Me.cmdLeer.Text = "Leer Tarjeta"
		Me.cmdLeer.UseVisualStyleBackColor = True
		'
		'lblId
		'
		Me.lblId.AutoSize = True
		Me.lblId.Location = New System.Drawing.Point(99, 21)
		Me.lblId.Name = "lblId"
		Me.lblId.Size = New System.Drawing.Size(39, 13)
		Me.lblId.TabIndex = 33
		Me.lblId.Text = "Label1"
		Me.lblId.Visible = False
		'
		'cmdUbicacion
		'
		Me.cmdUbicacion.BackColor = System.Drawing.SystemColors.Control
		Me.cmdUbicacion.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdUbicacion.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdUbicacion.Image = CType(ComponentManager.GetObject("cmdUbicacion.Image"), System.Drawing.Image)
		Me.cmdUbicacion.Location = New System.Drawing.Point(224, 360)
		Me.cmdUbicacion.Name = "cmdUbicacion"
		Me.cmdUbicacion.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdUbicacion.Size = New System.Drawing.Size(129, 31)
		Me.cmdUbicacion.TabIndex = 15
		Me.cmdUbicacion.TabStop = False
		Me.cmdUbicacion.Text = "Nueva Ubicación"
		Me.cmdUbicacion.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
		Me.cmdUbicacion.UseVisualStyleBackColor = False
		'
		'txtPuesto
		'
		Me.txtPuesto.AcceptsReturn = True
		Me.txtPuesto.BackColor = System.Drawing.SystemColors.Window
		Me.txtPuesto.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtPuesto.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtPuesto.Location = New System.Drawing.Point(16, 294)
		Me.txtPuesto.MaxLength = 0
		Me.txtPuesto.Name = "txtPuesto"
		Me.txtPuesto.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPuesto.Size = New System.Drawing.Size(337, 20)
		Me.txtPuesto.TabIndex = 13
		'
		'cboUbicacion
		'
		Me.cboUbicacion.BackColor = System.Drawing.SystemColors.Window
		Me.cboUbicacion.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboUbicacion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboUbicacion.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboUbicacion.Location = New System.Drawing.Point(16, 333)
		Me.cboUbicacion.Name = "cboUbicacion"
		Me.cboUbicacion.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboUbicacion.Size = New System.Drawing.Size(337, 21)
		Me.cboUbicacion.TabIndex = 14
		'
		'txtClaveNomina
		'
		Me.txtClaveNomina.AcceptsReturn = True
		Me.txtClaveNomina.BackColor = System.Drawing.SystemColors.Window
		Me.txtClaveNomina.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtClaveNomina.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtClaveNomina.Location = New System.Drawing.Point(16, 255)
		Me.txtClaveNomina.MaxLength = 0
		Me.txtClaveNomina.Name = "txtClaveNomina"
		Me.txtClaveNomina.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtClaveNomina.Size = New System.Drawing.Size(192, 20)
		Me.txtClaveNomina.TabIndex = 11
		'
		'txtNombre
		'
		Me.txtNombre.AcceptsReturn = True
		Me.txtNombre.BackColor = System.Drawing.SystemColors.Window
		Me.txtNombre.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtNombre.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtNombre.Location = New System.Drawing.Point(16, 175)
		Me.txtNombre.MaxLength = 0
		Me.txtNombre.Name = "txtNombre"
		Me.txtNombre.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtNombre.Size = New System.Drawing.Size(337, 20)
		Me.txtNombre.TabIndex = 9
		'
		'cboDepartamento
		'
		Me.cboDepartamento.BackColor = System.Drawing.SystemColors.Window
		Me.cboDepartamento.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboDepartamento.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboDepartamento.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboDepartamento.Location = New System.Drawing.Point(16, 88)
		Me.cboDepartamento.Name = "cboDepartamento"
		Me.cboDepartamento.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboDepartamento.Size = New System.Drawing.Size(337, 21)
		Me.cboDepartamento.TabIndex = 6
		'
		'cboArea
		'
		Me.cboArea.BackColor = System.Drawing.SystemColors.Window
		Me.cboArea.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboArea.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboArea.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboArea.Location = New System.Drawing.Point(16, 40)
		Me.cboArea.Name = "cboArea"
		Me.cboArea.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboArea.Size = New System.Drawing.Size(337, 21)
		Me.cboArea.TabIndex = 5
		'
		'txtAPaterno
		'
		Me.txtAPaterno.AcceptsReturn = True
		Me.txtAPaterno.BackColor = System.Drawing.SystemColors.Window
		Me.txtAPaterno.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtAPaterno.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtAPaterno.Location = New System.Drawing.Point(16, 136)
		Me.txtAPaterno.MaxLength = 0
		Me.txtAPaterno.Name = "txtAPaterno"
		Me.txtAPaterno.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtAPaterno.Size = New System.Drawing.Size(167, 20)
		Me.txtAPaterno.TabIndex = 7
		'
		'txtAMaterno
		'
		Me.txtAMaterno.AcceptsReturn = True
		Me.txtAMaterno.BackColor = System.Drawing.SystemColors.Window
		Me.txtAMaterno.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtAMaterno.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtAMaterno.Location = New System.Drawing.Point(206, 136)
		Me.txtAMaterno.MaxLength = 0
		Me.txtAMaterno.Name = "txtAMaterno"
		Me.txtAMaterno.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtAMaterno.Size = New System.Drawing.Size(147, 20)
		Me.txtAMaterno.TabIndex = 8
		'
		'_lblLabel_4
		'
		Me._lblLabel_4.AutoSize = True
		Me._lblLabel_4.BackColor = System.Drawing.SystemColors.Control
		Me._lblLabel_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblLabel_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblLabel_4.Location = New System.Drawing.Point(16, 278)
		Me._lblLabel_4.Name = "_lblLabel_4"
		Me._lblLabel_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblLabel_4.Size = New System.Drawing.Size(40, 13)
		Me._lblLabel_4.TabIndex = 31
		Me._lblLabel_4.Text = "Puesto"
		'
		'_lblLabel_8
		'
		Me._lblLabel_8.AutoSize = True
		Me._lblLabel_8.BackColor = System.Drawing.SystemColors.Control
		Me._lblLabel_8.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblLabel_8.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblLabel_8.Location = New System.Drawing.Point(16, 317)
		Me._lblLabel_8.Name = "_lblLabel_8"
		Me._lblLabel_8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblLabel_8.Size = New System.Drawing.Size(55, 13)
		Me._lblLabel_8.TabIndex = 29
		Me._lblLabel_8.Text = "Ubicación"
		'
		'_lblLabel_3
		'
		Me._lblLabel_3.AutoSize = True
		Me._lblLabel_3.BackColor = System.Drawing.SystemColors.Control
		Me._lblLabel_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblLabel_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblLabel_3.Location = New System.Drawing.Point(16, 159)
		Me._lblLabel_3.Name = "_lblLabel_3"
		Me._lblLabel_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblLabel_3.Size = New System.Drawing.Size(55, 13)
		Me._lblLabel_3.TabIndex = 25
		Me._lblLabel_3.Text = "Nombre(s)"
		'
		'_lblLabel_0
		'
		Me._lblLabel_0.AutoSize = True
		Me._lblLabel_0.BackColor = System.Drawing.SystemColors.Control
		Me._lblLabel_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblLabel_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblLabel_0.Location = New System.Drawing.Point(16, 24)
		Me._lblLabel_0.Name = "_lblLabel_0"
		Me._lblLabel_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblLabel_0.Size = New System.Drawing.Size(34, 13)
		Me._lblLabel_0.TabIndex = 14
		Me._lblLabel_0.Text = "Áreas"
		'
		'_lblLabel_1
		'
		Me._lblLabel_1.AutoSize = True
		Me._lblLabel_1.BackColor = System.Drawing.SystemColors.Control
		Me._lblLabel_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblLabel_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblLabel_1.Location = New System.Drawing.Point(16, 72)
		Me._lblLabel_1.Name = "_lblLabel_1"
		Me._lblLabel_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblLabel_1.Size = New System.Drawing.Size(79, 13)
		Me._lblLabel_1.TabIndex = 13
		Me._lblLabel_1.Text = "Departamentos"
		'
		'_lblLabel_2
		'
		Me._lblLabel_2.AutoSize = True
		Me._lblLabel_2.BackColor = System.Drawing.SystemColors.Control
		Me._lblLabel_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblLabel_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblLabel_2.Location = New System.Drawing.Point(16, 120)
		Me._lblLabel_2.Name = "_lblLabel_2"
		Me._lblLabel_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblLabel_2.Size = New System.Drawing.Size(84, 13)
		Me._lblLabel_2.TabIndex = 12
		Me._lblLabel_2.Text = "Apellido Paterno"
		'
		'_lblLabel_6
		'
		Me._lblLabel_6.AutoSize = True
		Me._lblLabel_6.BackColor = System.Drawing.SystemColors.Control
		Me._lblLabel_6.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblLabel_6.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblLabel_6.Location = New System.Drawing.Point(206, 120)
		Me._lblLabel_6.Name = "_lblLabel_6"
		Me._lblLabel_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblLabel_6.Size = New System.Drawing.Size(86, 13)
		Me._lblLabel_6.TabIndex = 11
		Me._lblLabel_6.Text = "Apellido Materno"
		'
		'_lblLabel_9
		'
		Me._lblLabel_9.AutoSize = True
		Me._lblLabel_9.BackColor = System.Drawing.SystemColors.Control
		Me._lblLabel_9.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblLabel_9.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblLabel_9.Location = New System.Drawing.Point(16, 239)
		Me._lblLabel_9.Name = "_lblLabel_9"
		Me._lblLabel_9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblLabel_9.Size = New System.Drawing.Size(62, 13)
		Me._lblLabel_9.TabIndex = 10
		Me._lblLabel_9.Text = "Clave RFID"
		'
		'_lblLabel_15
		'
		Me._lblLabel_15.AutoSize = True
		Me._lblLabel_15.BackColor = System.Drawing.SystemColors.Control
		Me._lblLabel_15.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblLabel_15.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblLabel_15.Location = New System.Drawing.Point(360, 178)
		Me._lblLabel_15.Name = "_lblLabel_15"
		Me._lblLabel_15.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblLabel_15.Size = New System.Drawing.Size(11, 13)
		Me._lblLabel_15.TabIndex = 9
		Me._lblLabel_15.Text = "*"
		'
		'_lblLabel_17
		'
		Me._lblLabel_17.AutoSize = True
		Me._lblLabel_17.BackColor = System.Drawing.SystemColors.Control
		Me._lblLabel_17.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblLabel_17.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblLabel_17.Location = New System.Drawing.Point(189, 136)
		Me._lblLabel_17.Name = "_lblLabel_17"
		Me._lblLabel_17.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblLabel_17.Size = New System.Drawing.Size(11, 13)
		Me._lblLabel_17.TabIndex = 8
		Me._lblLabel_17.Text = "*"
		'
		'_lblLabel_18
		'
		Me._lblLabel_18.AutoSize = True
		Me._lblLabel_18.BackColor = System.Drawing.SystemColors.Control
		Me._lblLabel_18.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblLabel_18.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblLabel_18.Location = New System.Drawing.Point(360, 88)
		Me._lblLabel_18.Name = "_lblLabel_18"
		Me._lblLabel_18.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblLabel_18.Size = New System.Drawing.Size(11, 13)
		Me._lblLabel_18.TabIndex = 7
		Me._lblLabel_18.Text = "*"
		'
		'Frame1
		'
		Me.Frame1.BackColor = System.Drawing.SystemColors.Control
		Me.Frame1.Controls.Add(Me.cmdDepartamentos)
		Me.Frame1.Controls.Add(Me.cmdAreas)
		Me.Frame1.Controls.Add(Me.cboFiltroDepartamento)
		Me.Frame1.Controls.Add(Me.cboFiltroArea)
		Me.Frame1.Controls.Add(Me._lblLabel_21)
		Me.Frame1.Controls.Add(Me._lblLabel_20)
		Me.Frame1.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.Location = New System.Drawing.Point(9, 57)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame1.Size = New System.Drawing.Size(465, 102)
		Me.Frame1.TabIndex = 0
		Me.Frame1.TabStop = False
		Me.Frame1.Text = " "
		'
		'cmdDepartamentos
		'
		Me.cmdDepartamentos.BackColor = System.Drawing.SystemColors.Control
		Me.cmdDepartamentos.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdDepartamentos.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdDepartamentos.Image = CType(ComponentManager.GetObject("cmdDepartamentos.Image"), System.Drawing.Image)
		Me.cmdDepartamentos.Location = New System.Drawing.Point(423, 72)
		Me.cmdDepartamentos.Name = "cmdDepartamentos"
		Me.cmdDepartamentos.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdDepartamentos.Size = New System.Drawing.Size(33, 25)
		Me.cmdDepartamentos.TabIndex = 3
		Me.cmdDepartamentos.TabStop = False
		Me.cmdDepartamentos.UseVisualStyleBackColor = False
		'
		'cmdAreas
		'
		Me.cmdAreas.BackColor = System.Drawing.SystemColors.Control
		Me.cmdAreas.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdAreas.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdAreas.Image = CType(ComponentManager.GetObject("cmdAreas.Image"), System.Drawing.Image)
		Me.cmdAreas.Location = New System.Drawing.Point(424, 29)
		Me.cmdAreas.Name = "cmdAreas"
		Me.cmdAreas.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdAreas.Size = New System.Drawing.Size(33, 25)
		Me.cmdAreas.TabIndex = 1
		Me.cmdAreas.TabStop = False
		Me.cmdAreas.UseVisualStyleBackColor = False
		'
		'cboFiltroDepartamento
		'
		Me.cboFiltroDepartamento.BackColor = System.Drawing.SystemColors.Window
		Me.cboFiltroDepartamento.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboFiltroDepartamento.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboFiltroDepartamento.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboFiltroDepartamento.Location = New System.Drawing.Point(8, 72)
		Me.cboFiltroDepartamento.Name = "cboFiltroDepartamento"
		Me.cboFiltroDepartamento.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboFiltroDepartamento.Size = New System.Drawing.Size(409, 21)
		Me.cboFiltroDepartamento.TabIndex = 2
		'
		'cboFiltroArea
		'
		Me.cboFiltroArea.BackColor = System.Drawing.SystemColors.Window
		Me.cboFiltroArea.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboFiltroArea.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboFiltroArea.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboFiltroArea.Location = New System.Drawing.Point(8, 32)
		Me.cboFiltroArea.Name = "cboFiltroArea"
		Me.cboFiltroArea.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboFiltroArea.Size = New System.Drawing.Size(409, 21)
		Me.cboFiltroArea.TabIndex = 0
		'
		'_lblLabel_21
		'
		Me._lblLabel_21.AutoSize = True
		Me._lblLabel_21.BackColor = System.Drawing.SystemColors.Control
		Me._lblLabel_21.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblLabel_21.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblLabel_21.Location = New System.Drawing.Point(8, 56)
		Me._lblLabel_21.Name = "_lblLabel_21"
		Me._lblLabel_21.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblLabel_21.Size = New System.Drawing.Size(79, 13)
		Me._lblLabel_21.TabIndex = 21
		Me._lblLabel_21.Text = "Departamentos"
		'
		'_lblLabel_20
		'
		Me._lblLabel_20.AutoSize = True
		Me._lblLabel_20.BackColor = System.Drawing.SystemColors.Control
		Me._lblLabel_20.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblLabel_20.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblLabel_20.Location = New System.Drawing.Point(8, 16)
		Me._lblLabel_20.Name = "_lblLabel_20"
		Me._lblLabel_20.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblLabel_20.Size = New System.Drawing.Size(34, 13)
		Me._lblLabel_20.TabIndex = 18
		Me._lblLabel_20.Text = "Áreas"
		'
		'ImageList1
		'
		Me.ImageList1.ImageStream = CType(ComponentManager.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
		Me.ImageList1.TransparentColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.ImageList1.Images.SetKeyName(0, "nuevo")
		Me.ImageList1.Images.SetKeyName(1, "guardar")
		Me.ImageList1.Images.SetKeyName(2, "modificar")
		Me.ImageList1.Images.SetKeyName(3, "eliminar")
		Me.ImageList1.Images.SetKeyName(4, "salir")
		'
		'ToolStrip1
		'
		Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
		Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbNuevo, Me.tsbGuardar, Me.tsbCancelar, Me.tsbModificar, Me.tsbEliminar, Me.tsbSep1, Me.tsbSalir, Me.tsbSep4})
		Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
		Me.ToolStrip1.Name = "ToolStrip1"
		Me.ToolStrip1.Size = New System.Drawing.Size(872, 52)
		Me.ToolStrip1.TabIndex = 48
		'
		'tsbNuevo
		'
		Me.tsbNuevo.Image = CType(ComponentManager.GetObject("tsbNuevo.Image"), System.Drawing.Image)
		Me.tsbNuevo.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.tsbNuevo.Name = "tsbNuevo"
		Me.tsbNuevo.Size = New System.Drawing.Size(42, 49)
		Me.tsbNuevo.Text = "Nuevo"
		Me.tsbNuevo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
		'
		'tsbGuardar
		'
		Me.tsbGuardar.Image = CType(ComponentManager.GetObject("tsbGuardar.Image"), System.Drawing.Image)
		Me.tsbGuardar.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.tsbGuardar.Name = "tsbGuardar"
		Me.tsbGuardar.Size = New System.Drawing.Size(50, 49)
		Me.tsbGuardar.Text = "Guardar"
		Me.tsbGuardar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
		Me.tsbGuardar.Visible = False
		'
		'tsbCancelar
		'
		Me.tsbCancelar.Image = CType(ComponentManager.GetObject("tsbCancelar.Image"), System.Drawing.Image)
		Me.tsbCancelar.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.tsbCancelar.Name = "tsbCancelar"
		Me.tsbCancelar.Size = New System.Drawing.Size(53, 49)
		Me.tsbCancelar.Text = "Cancelar"
		Me.tsbCancelar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
		Me.tsbCancelar.Visible = False
		'
		'tsbModificar
		'
		Me.tsbModificar.Image = CType(ComponentManager.GetObject("tsbModificar.Image"), System.Drawing.Image)
		Me.tsbModificar.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.tsbModificar.Name = "tsbModificar"
		Me.tsbModificar.Size = New System.Drawing.Size(54, 49)
		Me.tsbModificar.Text = "Modificar"
		Me.tsbModificar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
		'
		'tsbEliminar
		'
		Me.tsbEliminar.Image = CType(ComponentManager.GetObject("tsbEliminar.Image"), System.Drawing.Image)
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
		'tsbSalir
		'
		Me.tsbSalir.Image = CType(ComponentManager.GetObject("tsbSalir.Image"), System.Drawing.Image)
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
		'_lblLabel_14
		'
		Me._lblLabel_14.AutoSize = True
		Me._lblLabel_14.BackColor = System.Drawing.SystemColors.Control
		Me._lblLabel_14.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblLabel_14.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblLabel_14.Location = New System.Drawing.Point(560, 473)
		Me._lblLabel_14.Name = "_lblLabel_14"
		Me._lblLabel_14.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblLabel_14.Size = New System.Drawing.Size(296, 13)
		Me._lblLabel_14.TabIndex = 49
		Me._lblLabel_14.Text = "*  Datos necesarios para guardar la información del empleado"
		'
		'Winsock1
		'
		Me.Winsock1.Enabled = True
		Me.Winsock1.Location = New System.Drawing.Point(431, 18)
		Me.Winsock1.Name = "Winsock1"
		Me.Winsock1.OcxState = CType(ComponentManager.GetObject("Winsock1.OcxState"), System.Windows.Forms.AxHost.State)
		Me.Winsock1.Size = New System.Drawing.Size(28, 28)
		Me.Winsock1.TabIndex = 50
		'
		'frmFuncionarios
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(872, 507)
		Me.Controls.Add(Me.Winsock1)
		Me.Controls.Add(Me._lblLabel_14)
		Me.Controls.Add(Me.ToolStrip1)
		Me.Controls.Add(Me.fraListaBienes)
		Me.Controls.Add(Me.fraInfoBien)
		Me.Controls.Add(Me.Frame1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Location = New System.Drawing.Point(3, 29)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmFuncionarios"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.Text = "Empleados Asignados"
		Me.fraListaBienes.ResumeLayout(False)
		CType(Me.grdGrid, System.ComponentModel.ISupportInitialize).EndInit()
		Me.fraInfoBien.ResumeLayout(False)
		Me.fraInfoBien.PerformLayout()
		Me.Frame1.ResumeLayout(False)
		Me.Frame1.PerformLayout()
		Me.ToolStrip1.ResumeLayout(False)
		Me.ToolStrip1.PerformLayout()
		CType(Me.Winsock1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region 
End Class
