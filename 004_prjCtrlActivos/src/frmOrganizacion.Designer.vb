<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOrganizacion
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
	Public WithEvents cmdCargar As System.Windows.Forms.Button
	Public WithEvents cmdEliminar As System.Windows.Forms.Button
	Public WithEvents chkAjustarImagen As System.Windows.Forms.CheckBox
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	Public WithEvents picLogo1 As System.Windows.Forms.PictureBox
	Public WithEvents _SSTab1_TabPage0 As System.Windows.Forms.TabPage
	Public WithEvents _SSTab1_TabPage1 As System.Windows.Forms.TabPage
	Public WithEvents SSTab1 As System.Windows.Forms.TabControl
	Public WithEvents cboFuncionario As System.Windows.Forms.ComboBox
	Public WithEvents cboDepartamento As System.Windows.Forms.ComboBox
	Public WithEvents cboArea As System.Windows.Forms.ComboBox
	Public WithEvents txtTelefono2 As System.Windows.Forms.TextBox
	Public WithEvents txtTelefono1 As System.Windows.Forms.TextBox
	Public WithEvents txtDireccion As System.Windows.Forms.TextBox
	Public WithEvents txtOrganizacion As System.Windows.Forms.TextBox
	Public WithEvents _lblLabel_6 As System.Windows.Forms.Label
	Public WithEvents _lblLabel_5 As System.Windows.Forms.Label
	Public WithEvents _lblLabel_4 As System.Windows.Forms.Label
	Public WithEvents _lblLabel_3 As System.Windows.Forms.Label
	Public WithEvents _lblLabel_2 As System.Windows.Forms.Label
	Public WithEvents _lblLabel_1 As System.Windows.Forms.Label
	Public WithEvents _lblLabel_0 As System.Windows.Forms.Label
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents ImageList1 As System.Windows.Forms.ImageList
	Public WithEvents lblRutaDB As System.Windows.Forms.Label
	Public WithEvents lblLabel As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOrganizacion))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.Frame2 = New System.Windows.Forms.GroupBox
		Me.cmdCargar = New System.Windows.Forms.Button
		Me.cmdEliminar = New System.Windows.Forms.Button
		Me.chkAjustarImagen = New System.Windows.Forms.CheckBox
		Me.SSTab1 = New System.Windows.Forms.TabControl
		Me._SSTab1_TabPage0 = New System.Windows.Forms.TabPage
		Me.picLogo1 = New System.Windows.Forms.PictureBox
		Me._SSTab1_TabPage1 = New System.Windows.Forms.TabPage
		Me.picLogo2 = New System.Windows.Forms.PictureBox
		Me.Frame1 = New System.Windows.Forms.GroupBox
		Me.lblTitulo4 = New System.Windows.Forms.Label
		Me.lblTitulo3 = New System.Windows.Forms.Label
		Me.lblTitulo2 = New System.Windows.Forms.Label
		Me.lblTitulo1 = New System.Windows.Forms.Label
		Me.lblId = New System.Windows.Forms.Label
		Me.cmdAreas = New System.Windows.Forms.Button
		Me.cmdDepartamento = New System.Windows.Forms.Button
		Me.cmdFuncionario = New System.Windows.Forms.Button
		Me.cboFuncionario = New System.Windows.Forms.ComboBox
		Me.cboDepartamento = New System.Windows.Forms.ComboBox
		Me.cboArea = New System.Windows.Forms.ComboBox
		Me.txtTelefono2 = New System.Windows.Forms.TextBox
		Me.txtTelefono1 = New System.Windows.Forms.TextBox
		Me.txtDireccion = New System.Windows.Forms.TextBox
		Me.txtOrganizacion = New System.Windows.Forms.TextBox
		Me._lblLabel_6 = New System.Windows.Forms.Label
		Me._lblLabel_5 = New System.Windows.Forms.Label
		Me._lblLabel_4 = New System.Windows.Forms.Label
		Me._lblLabel_3 = New System.Windows.Forms.Label
		Me._lblLabel_2 = New System.Windows.Forms.Label
		Me._lblLabel_1 = New System.Windows.Forms.Label
		Me._lblLabel_0 = New System.Windows.Forms.Label
		Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
		Me.lblRutaDB = New System.Windows.Forms.Label
		Me.lblLabel = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
		Me.tlbToolbar = New System.Windows.Forms.ToolStrip
		Me.tsbGuardar = New System.Windows.Forms.ToolStripButton
		Me.tsbCancelar = New System.Windows.Forms.ToolStripButton
		Me.tsbModificar = New System.Windows.Forms.ToolStripButton
		Me.tsbSep1 = New System.Windows.Forms.ToolStripSeparator
		Me.tsddbConfiguracion = New System.Windows.Forms.ToolStripDropDownButton
		Me.EncabezadoDeReportesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
		Me.ConfiguracionDeProcesosDeSistemaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
		Me.ConfiguracionDeImpresorasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
		Me.CambiarBaseDeDatosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
		Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
		Me.tsbSalir = New System.Windows.Forms.ToolStripButton
		Me.tsbSep4 = New System.Windows.Forms.ToolStripSeparator
		Me.opdImagen = New System.Windows.Forms.OpenFileDialog
		Me.ofdBaseDatos = New System.Windows.Forms.OpenFileDialog
		Me.Frame2.SuspendLayout()
		Me.SSTab1.SuspendLayout()
		Me._SSTab1_TabPage0.SuspendLayout()
		CType(Me.picLogo1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me._SSTab1_TabPage1.SuspendLayout()
		CType(Me.picLogo2, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Frame1.SuspendLayout()
		CType(Me.lblLabel, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.tlbToolbar.SuspendLayout()
		Me.SuspendLayout()
		'
		'Frame2
		'
		Me.Frame2.BackColor = System.Drawing.SystemColors.Control
		Me.Frame2.Controls.Add(Me.cmdCargar)
		Me.Frame2.Controls.Add(Me.cmdEliminar)
		Me.Frame2.Controls.Add(Me.chkAjustarImagen)
		Me.Frame2.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame2.Location = New System.Drawing.Point(400, 344)
		Me.Frame2.Name = "Frame2"
		Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame2.Size = New System.Drawing.Size(385, 49)
		Me.Frame2.TabIndex = 21
		Me.Frame2.TabStop = False
		Me.Frame2.Text = "Logotipo"
		'
		'cmdCargar
		'
		Me.cmdCargar.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCargar.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCargar.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCargar.Image = CType(resources.GetObject("cmdCargar.Image"), System.Drawing.Image)
		Me.cmdCargar.Location = New System.Drawing.Point(289, 16)
		Me.cmdCargar.Name = "cmdCargar"
		Me.cmdCargar.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCargar.Size = New System.Drawing.Size(41, 25)
		Me.cmdCargar.TabIndex = 12
		Me.cmdCargar.UseVisualStyleBackColor = False
		'
		'cmdEliminar
		'
		Me.cmdEliminar.BackColor = System.Drawing.SystemColors.Control
		Me.cmdEliminar.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdEliminar.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdEliminar.Image = CType(resources.GetObject("cmdEliminar.Image"), System.Drawing.Image)
		Me.cmdEliminar.Location = New System.Drawing.Point(336, 16)
		Me.cmdEliminar.Name = "cmdEliminar"
		Me.cmdEliminar.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdEliminar.Size = New System.Drawing.Size(41, 25)
		Me.cmdEliminar.TabIndex = 13
		Me.cmdEliminar.UseVisualStyleBackColor = False
		'
		'chkAjustarImagen
		'
		Me.chkAjustarImagen.BackColor = System.Drawing.SystemColors.Control
		Me.chkAjustarImagen.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkAjustarImagen.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkAjustarImagen.Location = New System.Drawing.Point(16, 23)
		Me.chkAjustarImagen.Name = "chkAjustarImagen"
		Me.chkAjustarImagen.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkAjustarImagen.Size = New System.Drawing.Size(121, 17)
		Me.chkAjustarImagen.TabIndex = 11
		Me.chkAjustarImagen.Text = "Ajustar Imagen"
		Me.chkAjustarImagen.UseVisualStyleBackColor = False
		'
		'SSTab1
		'
		Me.SSTab1.Controls.Add(Me._SSTab1_TabPage0)
		Me.SSTab1.Controls.Add(Me._SSTab1_TabPage1)
		Me.SSTab1.ItemSize = New System.Drawing.Size(42, 18)
		Me.SSTab1.Location = New System.Drawing.Point(400, 57)
		Me.SSTab1.Name = "SSTab1"
		Me.SSTab1.SelectedIndex = 1
		Me.SSTab1.Size = New System.Drawing.Size(385, 284)
		Me.SSTab1.TabIndex = 10
		'
		'_SSTab1_TabPage0
		'
		Me._SSTab1_TabPage0.Controls.Add(Me.picLogo1)
		Me._SSTab1_TabPage0.Location = New System.Drawing.Point(4, 22)
		Me._SSTab1_TabPage0.Name = "_SSTab1_TabPage0"
		Me._SSTab1_TabPage0.Size = New System.Drawing.Size(377, 258)
		Me._SSTab1_TabPage0.TabIndex = 0
		Me._SSTab1_TabPage0.Text = "Logotipo 1"
		'
		'picLogo1
		'
		Me.picLogo1.BackColor = System.Drawing.SystemColors.Control
		Me.picLogo1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.picLogo1.Cursor = System.Windows.Forms.Cursors.Default
		Me.picLogo1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.picLogo1.Location = New System.Drawing.Point(3, 5)
		Me.picLogo1.Name = "picLogo1"
		Me.picLogo1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.picLogo1.Size = New System.Drawing.Size(370, 250)
		Me.picLogo1.TabIndex = 20
		Me.picLogo1.TabStop = False
		'
		'_SSTab1_TabPage1
		'
		Me._SSTab1_TabPage1.Controls.Add(Me.picLogo2)
		Me._SSTab1_TabPage1.Location = New System.Drawing.Point(4, 22)
		Me._SSTab1_TabPage1.Name = "_SSTab1_TabPage1"
		Me._SSTab1_TabPage1.Size = New System.Drawing.Size(377, 258)
		Me._SSTab1_TabPage1.TabIndex = 1
		Me._SSTab1_TabPage1.Text = "Logotipo 2"
		'
		'picLogo2
		'
		Me.picLogo2.BackColor = System.Drawing.SystemColors.Control
		Me.picLogo2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.picLogo2.Cursor = System.Windows.Forms.Cursors.Default
		Me.picLogo2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.picLogo2.Location = New System.Drawing.Point(3, 4)
		Me.picLogo2.Name = "picLogo2"
		Me.picLogo2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.picLogo2.Size = New System.Drawing.Size(370, 251)
		Me.picLogo2.TabIndex = 21
		Me.picLogo2.TabStop = False
		'
		'Frame1
		'
		Me.Frame1.BackColor = System.Drawing.SystemColors.Control
		Me.Frame1.Controls.Add(Me.lblTitulo4)
		Me.Frame1.Controls.Add(Me.lblTitulo3)
		Me.Frame1.Controls.Add(Me.lblTitulo2)
		Me.Frame1.Controls.Add(Me.lblTitulo1)
		Me.Frame1.Controls.Add(Me.lblId)
		Me.Frame1.Controls.Add(Me.cmdAreas)
		Me.Frame1.Controls.Add(Me.cmdDepartamento)
		Me.Frame1.Controls.Add(Me.cmdFuncionario)
		Me.Frame1.Controls.Add(Me.cboFuncionario)
		Me.Frame1.Controls.Add(Me.cboDepartamento)
		Me.Frame1.Controls.Add(Me.cboArea)
		Me.Frame1.Controls.Add(Me.txtTelefono2)
		Me.Frame1.Controls.Add(Me.txtTelefono1)
		Me.Frame1.Controls.Add(Me.txtDireccion)
		Me.Frame1.Controls.Add(Me.txtOrganizacion)
		Me.Frame1.Controls.Add(Me._lblLabel_6)
		Me.Frame1.Controls.Add(Me._lblLabel_5)
		Me.Frame1.Controls.Add(Me._lblLabel_4)
		Me.Frame1.Controls.Add(Me._lblLabel_3)
		Me.Frame1.Controls.Add(Me._lblLabel_2)
		Me.Frame1.Controls.Add(Me._lblLabel_1)
		Me.Frame1.Controls.Add(Me._lblLabel_0)
		Me.Frame1.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.Location = New System.Drawing.Point(8, 56)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame1.Size = New System.Drawing.Size(385, 337)
		Me.Frame1.TabIndex = 0
		Me.Frame1.TabStop = False
		Me.Frame1.Text = "Informacion de la Organización"
		'
		'lblTitulo4
		'
		Me.lblTitulo4.AutoSize = True
		Me.lblTitulo4.Location = New System.Drawing.Point(239, 152)
		Me.lblTitulo4.Name = "lblTitulo4"
		Me.lblTitulo4.Size = New System.Drawing.Size(39, 13)
		Me.lblTitulo4.TabIndex = 25
		Me.lblTitulo4.Text = "Label4"
		Me.lblTitulo4.Visible = False
		'
		'lblTitulo3
		'
		Me.lblTitulo3.AutoSize = True
		Me.lblTitulo3.Location = New System.Drawing.Point(239, 139)
		Me.lblTitulo3.Name = "lblTitulo3"
		Me.lblTitulo3.Size = New System.Drawing.Size(39, 13)
		Me.lblTitulo3.TabIndex = 24
		Me.lblTitulo3.Text = "Label3"
		Me.lblTitulo3.Visible = False
		'
		'lblTitulo2
		'
		Me.lblTitulo2.AutoSize = True
		Me.lblTitulo2.Location = New System.Drawing.Point(239, 124)
		Me.lblTitulo2.Name = "lblTitulo2"
		Me.lblTitulo2.Size = New System.Drawing.Size(39, 13)
		Me.lblTitulo2.TabIndex = 23
		Me.lblTitulo2.Text = "Label2"
		Me.lblTitulo2.Visible = False
		'
		'lblTitulo1
		'
		Me.lblTitulo1.AutoSize = True
		Me.lblTitulo1.Location = New System.Drawing.Point(239, 111)
		Me.lblTitulo1.Name = "lblTitulo1"
		Me.lblTitulo1.Size = New System.Drawing.Size(39, 13)
		Me.lblTitulo1.TabIndex = 22
		Me.lblTitulo1.Text = "Label1"
		Me.lblTitulo1.Visible = False
		'
		'lblId
		'
		Me.lblId.AutoSize = True
		Me.lblId.Location = New System.Drawing.Point(194, 23)
		Me.lblId.Name = "lblId"
		Me.lblId.Size = New System.Drawing.Size(39, 13)
		Me.lblId.TabIndex = 21
		Me.lblId.Text = "Label1"
		Me.lblId.Visible = False
		'
		'cmdAreas
		'
		Me.cmdAreas.BackColor = System.Drawing.SystemColors.Control
		Me.cmdAreas.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdAreas.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdAreas.Image = CType(resources.GetObject("cmdAreas.Image"), System.Drawing.Image)
		Me.cmdAreas.Location = New System.Drawing.Point(344, 221)
		Me.cmdAreas.Name = "cmdAreas"
		Me.cmdAreas.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdAreas.Size = New System.Drawing.Size(33, 25)
		Me.cmdAreas.TabIndex = 5
		Me.cmdAreas.TabStop = False
		Me.cmdAreas.UseVisualStyleBackColor = False
		'
		'cmdDepartamento
		'
		Me.cmdDepartamento.BackColor = System.Drawing.SystemColors.Control
		Me.cmdDepartamento.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdDepartamento.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdDepartamento.Image = CType(resources.GetObject("cmdDepartamento.Image"), System.Drawing.Image)
		Me.cmdDepartamento.Location = New System.Drawing.Point(344, 261)
		Me.cmdDepartamento.Name = "cmdDepartamento"
		Me.cmdDepartamento.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdDepartamento.Size = New System.Drawing.Size(33, 25)
		Me.cmdDepartamento.TabIndex = 7
		Me.cmdDepartamento.TabStop = False
		Me.cmdDepartamento.UseVisualStyleBackColor = False
		'
		'cmdFuncionario
		'
		Me.cmdFuncionario.BackColor = System.Drawing.SystemColors.Control
		Me.cmdFuncionario.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdFuncionario.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdFuncionario.Image = CType(resources.GetObject("cmdFuncionario.Image"), System.Drawing.Image)
		Me.cmdFuncionario.Location = New System.Drawing.Point(344, 301)
		Me.cmdFuncionario.Name = "cmdFuncionario"
		Me.cmdFuncionario.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdFuncionario.Size = New System.Drawing.Size(33, 25)
		Me.cmdFuncionario.TabIndex = 9
		Me.cmdFuncionario.TabStop = False
		Me.cmdFuncionario.UseVisualStyleBackColor = False
		'
		'cboFuncionario
		'
		Me.cboFuncionario.BackColor = System.Drawing.SystemColors.Window
		Me.cboFuncionario.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboFuncionario.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboFuncionario.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboFuncionario.Location = New System.Drawing.Point(16, 304)
		Me.cboFuncionario.Name = "cboFuncionario"
		Me.cboFuncionario.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboFuncionario.Size = New System.Drawing.Size(322, 21)
		Me.cboFuncionario.TabIndex = 8
		'
		'cboDepartamento
		'
		Me.cboDepartamento.BackColor = System.Drawing.SystemColors.Window
		Me.cboDepartamento.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboDepartamento.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboDepartamento.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboDepartamento.Location = New System.Drawing.Point(16, 264)
		Me.cboDepartamento.Name = "cboDepartamento"
		Me.cboDepartamento.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboDepartamento.Size = New System.Drawing.Size(322, 21)
		Me.cboDepartamento.TabIndex = 6
		'
		'cboArea
		'
		Me.cboArea.BackColor = System.Drawing.SystemColors.Window
		Me.cboArea.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboArea.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboArea.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboArea.Location = New System.Drawing.Point(16, 224)
		Me.cboArea.Name = "cboArea"
		Me.cboArea.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboArea.Size = New System.Drawing.Size(322, 21)
		Me.cboArea.TabIndex = 4
		'
		'txtTelefono2
		'
		Me.txtTelefono2.AcceptsReturn = True
		Me.txtTelefono2.BackColor = System.Drawing.SystemColors.Window
		Me.txtTelefono2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtTelefono2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtTelefono2.Location = New System.Drawing.Point(16, 184)
		Me.txtTelefono2.MaxLength = 0
		Me.txtTelefono2.Name = "txtTelefono2"
		Me.txtTelefono2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtTelefono2.Size = New System.Drawing.Size(217, 20)
		Me.txtTelefono2.TabIndex = 3
		'
		'txtTelefono1
		'
		Me.txtTelefono1.AcceptsReturn = True
		Me.txtTelefono1.BackColor = System.Drawing.SystemColors.Window
		Me.txtTelefono1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtTelefono1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtTelefono1.Location = New System.Drawing.Point(16, 136)
		Me.txtTelefono1.MaxLength = 0
		Me.txtTelefono1.Name = "txtTelefono1"
		Me.txtTelefono1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtTelefono1.Size = New System.Drawing.Size(217, 20)
		Me.txtTelefono1.TabIndex = 2
		'
		'txtDireccion
		'
		Me.txtDireccion.AcceptsReturn = True
		Me.txtDireccion.BackColor = System.Drawing.SystemColors.Window
		Me.txtDireccion.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtDireccion.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtDireccion.Location = New System.Drawing.Point(16, 88)
		Me.txtDireccion.MaxLength = 0
		Me.txtDireccion.Name = "txtDireccion"
		Me.txtDireccion.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtDireccion.Size = New System.Drawing.Size(361, 20)
		Me.txtDireccion.TabIndex = 1
		'
		'txtOrganizacion
		'
		Me.txtOrganizacion.AcceptsReturn = True
		Me.txtOrganizacion.BackColor = System.Drawing.SystemColors.Window
		Me.txtOrganizacion.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtOrganizacion.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtOrganizacion.Location = New System.Drawing.Point(16, 40)
		Me.txtOrganizacion.MaxLength = 0
		Me.txtOrganizacion.Name = "txtOrganizacion"
		Me.txtOrganizacion.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtOrganizacion.Size = New System.Drawing.Size(361, 20)
		Me.txtOrganizacion.TabIndex = 0
		'
		'_lblLabel_6
		'
		Me._lblLabel_6.AutoSize = True
		Me._lblLabel_6.BackColor = System.Drawing.SystemColors.Control
		Me._lblLabel_6.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblLabel_6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblLabel.SetIndex(Me._lblLabel_6, CType(6, Short))
		Me._lblLabel_6.Location = New System.Drawing.Point(16, 288)
		Me._lblLabel_6.Name = "_lblLabel_6"
		Me._lblLabel_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblLabel_6.Size = New System.Drawing.Size(135, 13)
		Me._lblLabel_6.TabIndex = 13
		Me._lblLabel_6.Text = "Director de la Organización"
		'
		'_lblLabel_5
		'
		Me._lblLabel_5.AutoSize = True
		Me._lblLabel_5.BackColor = System.Drawing.SystemColors.Control
		Me._lblLabel_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblLabel_5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblLabel.SetIndex(Me._lblLabel_5, CType(5, Short))
		Me._lblLabel_5.Location = New System.Drawing.Point(16, 248)
		Me._lblLabel_5.Name = "_lblLabel_5"
		Me._lblLabel_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblLabel_5.Size = New System.Drawing.Size(74, 13)
		Me._lblLabel_5.TabIndex = 11
		Me._lblLabel_5.Text = "Departamento"
		'
		'_lblLabel_4
		'
		Me._lblLabel_4.AutoSize = True
		Me._lblLabel_4.BackColor = System.Drawing.SystemColors.Control
		Me._lblLabel_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblLabel_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblLabel.SetIndex(Me._lblLabel_4, CType(4, Short))
		Me._lblLabel_4.Location = New System.Drawing.Point(16, 208)
		Me._lblLabel_4.Name = "_lblLabel_4"
		Me._lblLabel_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblLabel_4.Size = New System.Drawing.Size(34, 13)
		Me._lblLabel_4.TabIndex = 9
		Me._lblLabel_4.Text = "Áreas"
		'
		'_lblLabel_3
		'
		Me._lblLabel_3.AutoSize = True
		Me._lblLabel_3.BackColor = System.Drawing.SystemColors.Control
		Me._lblLabel_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblLabel_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblLabel.SetIndex(Me._lblLabel_3, CType(3, Short))
		Me._lblLabel_3.Location = New System.Drawing.Point(16, 168)
		Me._lblLabel_3.Name = "_lblLabel_3"
		Me._lblLabel_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblLabel_3.Size = New System.Drawing.Size(58, 13)
		Me._lblLabel_3.TabIndex = 7
		Me._lblLabel_3.Text = "Teléfono 2"
		'
		'_lblLabel_2
		'
		Me._lblLabel_2.AutoSize = True
		Me._lblLabel_2.BackColor = System.Drawing.SystemColors.Control
		Me._lblLabel_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblLabel_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblLabel.SetIndex(Me._lblLabel_2, CType(2, Short))
		Me._lblLabel_2.Location = New System.Drawing.Point(16, 120)
		Me._lblLabel_2.Name = "_lblLabel_2"
		Me._lblLabel_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblLabel_2.Size = New System.Drawing.Size(58, 13)
		Me._lblLabel_2.TabIndex = 5
		Me._lblLabel_2.Text = "Teléfono 1"
		'
		'_lblLabel_1
		'
		Me._lblLabel_1.AutoSize = True
		Me._lblLabel_1.BackColor = System.Drawing.SystemColors.Control
		Me._lblLabel_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblLabel_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblLabel.SetIndex(Me._lblLabel_1, CType(1, Short))
		Me._lblLabel_1.Location = New System.Drawing.Point(16, 72)
		Me._lblLabel_1.Name = "_lblLabel_1"
		Me._lblLabel_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblLabel_1.Size = New System.Drawing.Size(52, 13)
		Me._lblLabel_1.TabIndex = 3
		Me._lblLabel_1.Text = "Dirección"
		'
		'_lblLabel_0
		'
		Me._lblLabel_0.AutoSize = True
		Me._lblLabel_0.BackColor = System.Drawing.SystemColors.Control
		Me._lblLabel_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblLabel_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblLabel.SetIndex(Me._lblLabel_0, CType(0, Short))
		Me._lblLabel_0.Location = New System.Drawing.Point(16, 24)
		Me._lblLabel_0.Name = "_lblLabel_0"
		Me._lblLabel_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblLabel_0.Size = New System.Drawing.Size(69, 13)
		Me._lblLabel_0.TabIndex = 1
		Me._lblLabel_0.Text = "Organización"
		'
		'ImageList1
		'
		Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
		Me.ImageList1.TransparentColor = System.Drawing.Color.FromArgb(192, 192, 192)
		Me.ImageList1.Images.SetKeyName(0, "guardar")
		Me.ImageList1.Images.SetKeyName(1, "modificar")
		Me.ImageList1.Images.SetKeyName(2, "configuracion")
		Me.ImageList1.Images.SetKeyName(3, "salir")
		'
		'lblRutaDB
		'
		Me.lblRutaDB.BackColor = System.Drawing.SystemColors.Control
		Me.lblRutaDB.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblRutaDB.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblRutaDB.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblRutaDB.Location = New System.Drawing.Point(8, 402)
		Me.lblRutaDB.Name = "lblRutaDB"
		Me.lblRutaDB.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblRutaDB.Size = New System.Drawing.Size(777, 17)
		Me.lblRutaDB.TabIndex = 25
		Me.lblRutaDB.Text = "Ruta Base de Datos"
		Me.lblRutaDB.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'tlbToolbar
		'
		Me.tlbToolbar.ImageScalingSize = New System.Drawing.Size(32, 32)
		Me.tlbToolbar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbGuardar, Me.tsbCancelar, Me.tsbModificar, Me.tsbSep1, Me.tsddbConfiguracion, Me.ToolStripSeparator1, Me.tsbSalir, Me.tsbSep4})
		Me.tlbToolbar.Location = New System.Drawing.Point(0, 0)
		Me.tlbToolbar.Name = "tlbToolbar"
		Me.tlbToolbar.Size = New System.Drawing.Size(791, 52)
		Me.tlbToolbar.TabIndex = 49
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
		'tsbSep1
		'
		Me.tsbSep1.Name = "tsbSep1"
		Me.tsbSep1.Size = New System.Drawing.Size(6, 52)
		'
		'tsddbConfiguracion
		'
		Me.tsddbConfiguracion.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EncabezadoDeReportesToolStripMenuItem, Me.ConfiguracionDeProcesosDeSistemaToolStripMenuItem, Me.ConfiguracionDeImpresorasToolStripMenuItem, Me.CambiarBaseDeDatosToolStripMenuItem})
		Me.tsddbConfiguracion.Image = CType(resources.GetObject("tsddbConfiguracion.Image"), System.Drawing.Image)
		Me.tsddbConfiguracion.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.tsddbConfiguracion.Name = "tsddbConfiguracion"
		Me.tsddbConfiguracion.Size = New System.Drawing.Size(86, 49)
		Me.tsddbConfiguracion.Text = "Configuración"
		Me.tsddbConfiguracion.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
		'
		'EncabezadoDeReportesToolStripMenuItem
		'
		Me.EncabezadoDeReportesToolStripMenuItem.Name = "EncabezadoDeReportesToolStripMenuItem"
		Me.EncabezadoDeReportesToolStripMenuItem.Size = New System.Drawing.Size(267, 22)
		Me.EncabezadoDeReportesToolStripMenuItem.Text = "Encabezado de Reportes"
		'
		'ConfiguracionDeProcesosDeSistemaToolStripMenuItem
		'
		Me.ConfiguracionDeProcesosDeSistemaToolStripMenuItem.Name = "ConfiguracionDeProcesosDeSistemaToolStripMenuItem"
		Me.ConfiguracionDeProcesosDeSistemaToolStripMenuItem.Size = New System.Drawing.Size(267, 22)
		Me.ConfiguracionDeProcesosDeSistemaToolStripMenuItem.Text = "Configuración de Procesos de Sistema"
		'
		'ConfiguracionDeImpresorasToolStripMenuItem
		'
		Me.ConfiguracionDeImpresorasToolStripMenuItem.Name = "ConfiguracionDeImpresorasToolStripMenuItem"
		Me.ConfiguracionDeImpresorasToolStripMenuItem.Size = New System.Drawing.Size(267, 22)
		Me.ConfiguracionDeImpresorasToolStripMenuItem.Text = "Configuración de Impresoras"
		'
		'CambiarBaseDeDatosToolStripMenuItem
		'
		Me.CambiarBaseDeDatosToolStripMenuItem.Name = "CambiarBaseDeDatosToolStripMenuItem"
		Me.CambiarBaseDeDatosToolStripMenuItem.Size = New System.Drawing.Size(267, 22)
		Me.CambiarBaseDeDatosToolStripMenuItem.Text = "Cambiar Base de Datos"
		'
		'ToolStripSeparator1
		'
		Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
		Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 52)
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
		'opdImagen
		'
		Me.opdImagen.Filter = "Todos los archivos|*.*"
		'
		'ofdBaseDatos
		'
		Me.ofdBaseDatos.Filter = "Base de Datos de Access|*.mdb"
		'
		'frmOrganizacion
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(791, 426)
		Me.Controls.Add(Me.tlbToolbar)
		Me.Controls.Add(Me.Frame2)
		Me.Controls.Add(Me.SSTab1)
		Me.Controls.Add(Me.Frame1)
		Me.Controls.Add(Me.lblRutaDB)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Location = New System.Drawing.Point(3, 29)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmOrganizacion"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.Text = "Organización"
		Me.Frame2.ResumeLayout(False)
		Me.SSTab1.ResumeLayout(False)
		Me._SSTab1_TabPage0.ResumeLayout(False)
		CType(Me.picLogo1, System.ComponentModel.ISupportInitialize).EndInit()
		Me._SSTab1_TabPage1.ResumeLayout(False)
		CType(Me.picLogo2, System.ComponentModel.ISupportInitialize).EndInit()
		Me.Frame1.ResumeLayout(False)
		Me.Frame1.PerformLayout()
		CType(Me.lblLabel, System.ComponentModel.ISupportInitialize).EndInit()
		Me.tlbToolbar.ResumeLayout(False)
		Me.tlbToolbar.PerformLayout()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Public WithEvents tlbToolbar As System.Windows.Forms.ToolStrip
	Friend WithEvents tsbGuardar As System.Windows.Forms.ToolStripButton
	Friend WithEvents tsbCancelar As System.Windows.Forms.ToolStripButton
	Friend WithEvents tsbModificar As System.Windows.Forms.ToolStripButton
	Friend WithEvents tsbSep1 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents tsbSalir As System.Windows.Forms.ToolStripButton
	Friend WithEvents tsbSep4 As System.Windows.Forms.ToolStripSeparator
	Public WithEvents picLogo2 As System.Windows.Forms.PictureBox
	Public WithEvents cmdAreas As System.Windows.Forms.Button
	Public WithEvents cmdDepartamento As System.Windows.Forms.Button
	Public WithEvents cmdFuncionario As System.Windows.Forms.Button
	Friend WithEvents tsddbConfiguracion As System.Windows.Forms.ToolStripDropDownButton
	Friend WithEvents EncabezadoDeReportesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents ConfiguracionDeProcesosDeSistemaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents ConfiguracionDeImpresorasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents CambiarBaseDeDatosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents lblId As System.Windows.Forms.Label
	Friend WithEvents opdImagen As System.Windows.Forms.OpenFileDialog
	Friend WithEvents lblTitulo4 As System.Windows.Forms.Label
	Friend WithEvents lblTitulo3 As System.Windows.Forms.Label
	Friend WithEvents lblTitulo2 As System.Windows.Forms.Label
	Friend WithEvents lblTitulo1 As System.Windows.Forms.Label
	Friend WithEvents ofdBaseDatos As System.Windows.Forms.OpenFileDialog
#End Region
End Class
