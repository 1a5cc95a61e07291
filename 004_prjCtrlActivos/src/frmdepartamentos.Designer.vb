<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmdepartamentos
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
	Public WithEvents cboAreaFiltro As System.Windows.Forms.ComboBox
	Public WithEvents Frame3 As System.Windows.Forms.GroupBox
	Public WithEvents cboArea As System.Windows.Forms.ComboBox
	Public WithEvents txtDescripcion As System.Windows.Forms.TextBox
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	Public WithEvents grdGrid As AxMSFlexGridLib.AxMSFlexGrid
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents ImageList1 As System.Windows.Forms.ImageList
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmdepartamentos))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.Frame3 = New System.Windows.Forms.GroupBox
		Me.cmdArea = New System.Windows.Forms.Button
		Me.cboAreaFiltro = New System.Windows.Forms.ComboBox
		Me.Frame2 = New System.Windows.Forms.GroupBox
		Me.cmdLeer = New System.Windows.Forms.Button
		Me.txtRFID = New System.Windows.Forms.TextBox
		Me._lblLabel_9 = New System.Windows.Forms.Label
		Me.lblId = New System.Windows.Forms.Label
		Me.cmdFuncionario = New System.Windows.Forms.Button
		Me.cboFuncionario = New System.Windows.Forms.ComboBox
		Me.cboArea = New System.Windows.Forms.ComboBox
		Me.txtDescripcion = New System.Windows.Forms.TextBox
		Me.Label3 = New System.Windows.Forms.Label
		Me.Label2 = New System.Windows.Forms.Label
		Me.Label1 = New System.Windows.Forms.Label
		Me.Frame1 = New System.Windows.Forms.GroupBox
		Me.grdGrid = New AxMSFlexGridLib.AxMSFlexGrid
		Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
		Me.tlbToolbar = New System.Windows.Forms.ToolStrip
		Me.tsbNuevo = New System.Windows.Forms.ToolStripButton
		Me.tsbGuardar = New System.Windows.Forms.ToolStripButton
		Me.tsbCancelar = New System.Windows.Forms.ToolStripButton
		Me.tsbModificar = New System.Windows.Forms.ToolStripButton
		Me.tsbEliminar = New System.Windows.Forms.ToolStripButton
		Me.tsbSep1 = New System.Windows.Forms.ToolStripSeparator
		Me.tsbSalir = New System.Windows.Forms.ToolStripButton
		Me.tsbSep4 = New System.Windows.Forms.ToolStripSeparator
		Me.Winsock1 = New AxMSWinsockLib.AxWinsock
		Me.Frame3.SuspendLayout()
		Me.Frame2.SuspendLayout()
		Me.Frame1.SuspendLayout()
		CType(Me.grdGrid, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.tlbToolbar.SuspendLayout()
		CType(Me.Winsock1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'Frame3
		'
		Me.Frame3.BackColor = System.Drawing.SystemColors.Control
		Me.Frame3.Controls.Add(Me.cmdArea)
		Me.Frame3.Controls.Add(Me.cboAreaFiltro)
		Me.Frame3.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame3.Location = New System.Drawing.Point(12, 55)
		Me.Frame3.Name = "Frame3"
		Me.Frame3.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame3.Size = New System.Drawing.Size(489, 65)
		Me.Frame3.TabIndex = 9
		Me.Frame3.TabStop = False
		Me.Frame3.Text = "Áreas"
		'
		'cmdArea
		'
		Me.cmdArea.BackColor = System.Drawing.SystemColors.Control
		Me.cmdArea.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdArea.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdArea.Image = CType(resources.GetObject("cmdArea.Image"), System.Drawing.Image)
		Me.cmdArea.Location = New System.Drawing.Point(442, 22)
		Me.cmdArea.Name = "cmdArea"
		Me.cmdArea.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdArea.Size = New System.Drawing.Size(33, 25)
		Me.cmdArea.TabIndex = 1
		Me.cmdArea.TabStop = False
		Me.cmdArea.UseVisualStyleBackColor = False
		'
		'cboAreaFiltro
		'
		Me.cboAreaFiltro.BackColor = System.Drawing.SystemColors.Window
		Me.cboAreaFiltro.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboAreaFiltro.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboAreaFiltro.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboAreaFiltro.Location = New System.Drawing.Point(16, 25)
		Me.cboAreaFiltro.Name = "cboAreaFiltro"
		Me.cboAreaFiltro.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboAreaFiltro.Size = New System.Drawing.Size(420, 21)
		Me.cboAreaFiltro.TabIndex = 0
		'
		'Frame2
		'
		Me.Frame2.BackColor = System.Drawing.SystemColors.Control
		Me.Frame2.Controls.Add(Me.cmdLeer)
		Me.Frame2.Controls.Add(Me.txtRFID)
		Me.Frame2.Controls.Add(Me._lblLabel_9)
		Me.Frame2.Controls.Add(Me.lblId)
		Me.Frame2.Controls.Add(Me.cmdFuncionario)
		Me.Frame2.Controls.Add(Me.cboFuncionario)
		Me.Frame2.Controls.Add(Me.cboArea)
		Me.Frame2.Controls.Add(Me.txtDescripcion)
		Me.Frame2.Controls.Add(Me.Label3)
		Me.Frame2.Controls.Add(Me.Label2)
		Me.Frame2.Controls.Add(Me.Label1)
		Me.Frame2.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame2.Location = New System.Drawing.Point(507, 55)
		Me.Frame2.Name = "Frame2"
		Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame2.Size = New System.Drawing.Size(347, 232)
		Me.Frame2.TabIndex = 3
		Me.Frame2.TabStop = False
		Me.Frame2.Text = "Información del Área "
		'
		'cmdLeer
		'
		Me.cmdLeer.Location = New System.Drawing.Point(254, 136)
		Me.cmdLeer.Name = "cmdLeer"
		Me.cmdLeer.Size = New System.Drawing.Size(78, 20)
		Me.cmdLeer.TabIndex = 6
		Me.cmdLeer.Text = "Leer Tarjeta"
		Me.cmdLeer.UseVisualStyleBackColor = True
		'
		'txtRFID
		'
		Me.txtRFID.AcceptsReturn = True
		Me.txtRFID.BackColor = System.Drawing.SystemColors.Window
		Me.txtRFID.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtRFID.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtRFID.Location = New System.Drawing.Point(11, 136)
		Me.txtRFID.MaxLength = 0
		Me.txtRFID.Name = "txtRFID"
		Me.txtRFID.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtRFID.Size = New System.Drawing.Size(237, 20)
		Me.txtRFID.TabIndex = 5
		'
		'_lblLabel_9
		'
		Me._lblLabel_9.AutoSize = True
		Me._lblLabel_9.BackColor = System.Drawing.SystemColors.Control
		Me._lblLabel_9.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblLabel_9.ForeColor = System.Drawing.SystemColors.ControlText
		Me._lblLabel_9.Location = New System.Drawing.Point(11, 120)
		Me._lblLabel_9.Name = "_lblLabel_9"
		Me._lblLabel_9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblLabel_9.Size = New System.Drawing.Size(62, 13)
		Me._lblLabel_9.TabIndex = 35
		Me._lblLabel_9.Text = "Clave RFID"
		'
		'lblId
		'
		Me.lblId.AutoSize = True
		Me.lblId.Location = New System.Drawing.Point(78, 22)
		Me.lblId.Name = "lblId"
		Me.lblId.Size = New System.Drawing.Size(39, 13)
		Me.lblId.TabIndex = 16
		Me.lblId.Text = "Label4"
		Me.lblId.Visible = False
		'
		'cmdFuncionario
		'
		Me.cmdFuncionario.BackColor = System.Drawing.SystemColors.Control
		Me.cmdFuncionario.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdFuncionario.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdFuncionario.Image = CType(resources.GetObject("cmdFuncionario.Image"), System.Drawing.Image)
		Me.cmdFuncionario.Location = New System.Drawing.Point(299, 187)
		Me.cmdFuncionario.Name = "cmdFuncionario"
		Me.cmdFuncionario.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdFuncionario.Size = New System.Drawing.Size(33, 25)
		Me.cmdFuncionario.TabIndex = 8
		Me.cmdFuncionario.TabStop = False
		Me.cmdFuncionario.UseVisualStyleBackColor = False
		'
		'cboFuncionario
		'
		Me.cboFuncionario.BackColor = System.Drawing.SystemColors.Window
		Me.cboFuncionario.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboFuncionario.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboFuncionario.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboFuncionario.Location = New System.Drawing.Point(11, 190)
		Me.cboFuncionario.Name = "cboFuncionario"
		Me.cboFuncionario.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboFuncionario.Size = New System.Drawing.Size(282, 21)
		Me.cboFuncionario.TabIndex = 7
		'
		'cboArea
		'
		Me.cboArea.BackColor = System.Drawing.SystemColors.Window
		Me.cboArea.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboArea.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboArea.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboArea.Location = New System.Drawing.Point(11, 33)
		Me.cboArea.Name = "cboArea"
		Me.cboArea.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboArea.Size = New System.Drawing.Size(321, 21)
		Me.cboArea.TabIndex = 3
		'
		'txtDescripcion
		'
		Me.txtDescripcion.AcceptsReturn = True
		Me.txtDescripcion.BackColor = System.Drawing.SystemColors.Window
		Me.txtDescripcion.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtDescripcion.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtDescripcion.Location = New System.Drawing.Point(11, 85)
		Me.txtDescripcion.MaxLength = 0
		Me.txtDescripcion.Name = "txtDescripcion"
		Me.txtDescripcion.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtDescripcion.Size = New System.Drawing.Size(321, 20)
		Me.txtDescripcion.TabIndex = 4
		'
		'Label3
		'
		Me.Label3.AutoSize = True
		Me.Label3.BackColor = System.Drawing.SystemColors.Control
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(11, 69)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(150, 13)
		Me.Label3.TabIndex = 12
		Me.Label3.Text = "Descripción del Departamento"
		'
		'Label2
		'
		Me.Label2.AutoSize = True
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(11, 172)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(146, 13)
		Me.Label2.TabIndex = 6
		Me.Label2.Text = "Encargado del Departamento"
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(11, 17)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(29, 13)
		Me.Label1.TabIndex = 4
		Me.Label1.Text = "Área"
		'
		'Frame1
		'
		Me.Frame1.BackColor = System.Drawing.SystemColors.Control
		Me.Frame1.Controls.Add(Me.grdGrid)
		Me.Frame1.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.Location = New System.Drawing.Point(12, 125)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame1.Size = New System.Drawing.Size(489, 333)
		Me.Frame1.TabIndex = 1
		Me.Frame1.TabStop = False
		Me.Frame1.Text = "Áreas"
		'
		'grdGrid
		'
		Me.grdGrid.Location = New System.Drawing.Point(16, 24)
		Me.grdGrid.Name = "grdGrid"
		Me.grdGrid.OcxState = CType(resources.GetObject("grdGrid.OcxState"), System.Windows.Forms.AxHost.State)
		Me.grdGrid.Size = New System.Drawing.Size(459, 297)
		Me.grdGrid.TabIndex = 2
		'
		'ImageList1
		'
		Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
		Me.ImageList1.TransparentColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.ImageList1.Images.SetKeyName(0, "nuevo")
		Me.ImageList1.Images.SetKeyName(1, "guardar")
		Me.ImageList1.Images.SetKeyName(2, "modificar")
		Me.ImageList1.Images.SetKeyName(3, "eliminar")
		Me.ImageList1.Images.SetKeyName(4, "salir")
		'
		'tlbToolbar
		'
		Me.tlbToolbar.ImageScalingSize = New System.Drawing.Size(32, 32)
		Me.tlbToolbar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbNuevo, Me.tsbGuardar, Me.tsbCancelar, Me.tsbModificar, Me.tsbEliminar, Me.tsbSep1, Me.tsbSalir, Me.tsbSep4})
		Me.tlbToolbar.Location = New System.Drawing.Point(0, 0)
		Me.tlbToolbar.Name = "tlbToolbar"
		Me.tlbToolbar.Size = New System.Drawing.Size(859, 52)
		Me.tlbToolbar.TabIndex = 48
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
		'Winsock1
		'
		Me.Winsock1.Enabled = True
		Me.Winsock1.Location = New System.Drawing.Point(555, 341)
		Me.Winsock1.Name = "Winsock1"
		Me.Winsock1.OcxState = CType(resources.GetObject("Winsock1.OcxState"), System.Windows.Forms.AxHost.State)
		Me.Winsock1.Size = New System.Drawing.Size(28, 28)
		Me.Winsock1.TabIndex = 49
		'
		'frmdepartamentos
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(859, 466)
		Me.Controls.Add(Me.Winsock1)
		Me.Controls.Add(Me.tlbToolbar)
		Me.Controls.Add(Me.Frame3)
		Me.Controls.Add(Me.Frame2)
		Me.Controls.Add(Me.Frame1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Location = New System.Drawing.Point(3, 29)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmdepartamentos"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.Text = "Departamentos "
		Me.Frame3.ResumeLayout(False)
		Me.Frame2.ResumeLayout(False)
		Me.Frame2.PerformLayout()
		Me.Frame1.ResumeLayout(False)
		CType(Me.grdGrid, System.ComponentModel.ISupportInitialize).EndInit()
		Me.tlbToolbar.ResumeLayout(False)
		Me.tlbToolbar.PerformLayout()
		CType(Me.Winsock1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Public WithEvents tlbToolbar As System.Windows.Forms.ToolStrip
	Friend WithEvents tsbNuevo As System.Windows.Forms.ToolStripButton
	Friend WithEvents tsbGuardar As System.Windows.Forms.ToolStripButton
	Friend WithEvents tsbCancelar As System.Windows.Forms.ToolStripButton
	Friend WithEvents tsbModificar As System.Windows.Forms.ToolStripButton
	Friend WithEvents tsbEliminar As System.Windows.Forms.ToolStripButton
	Friend WithEvents tsbSep1 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents tsbSalir As System.Windows.Forms.ToolStripButton
	Friend WithEvents tsbSep4 As System.Windows.Forms.ToolStripSeparator
	Public WithEvents cmdArea As System.Windows.Forms.Button
	Public WithEvents cmdFuncionario As System.Windows.Forms.Button
	Public WithEvents cboFuncionario As System.Windows.Forms.ComboBox
	Friend WithEvents lblId As System.Windows.Forms.Label
	Friend WithEvents cmdLeer As System.Windows.Forms.Button
	Public WithEvents txtRFID As System.Windows.Forms.TextBox
	Public WithEvents _lblLabel_9 As System.Windows.Forms.Label
	Friend WithEvents Winsock1 As AxMSWinsockLib.AxWinsock
#End Region 
End Class
