<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Friend Class frmareas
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
	Public WithEvents cboDirector As System.Windows.Forms.ComboBox
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	Public WithEvents grdGrid As AxMSFlexGridLib.AxMSFlexGrid
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents ImageList1 As System.Windows.Forms.ImageList
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmareas))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.Frame2 = New System.Windows.Forms.GroupBox
		Me.lblId = New System.Windows.Forms.Label
		Me.cmdDirector = New System.Windows.Forms.Button
		Me.txtDescripcion = New System.Windows.Forms.TextBox
		Me.cboDirector = New System.Windows.Forms.ComboBox
		Me.Label1 = New System.Windows.Forms.Label
		Me.Label2 = New System.Windows.Forms.Label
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
		Me.Frame2.SuspendLayout()
		Me.Frame1.SuspendLayout()
		CType(Me.grdGrid, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.tlbToolbar.SuspendLayout()
		Me.SuspendLayout()
		Me.Frame2.BackColor = System.Drawing.SystemColors.Control
		Me.Frame2.Controls.Add(Me.lblId)
		Me.Frame2.Controls.Add(Me.cmdDirector)
		Me.Frame2.Controls.Add(Me.txtDescripcion)
		Me.Frame2.Controls.Add(Me.cboDirector)
		Me.Frame2.Controls.Add(Me.Label1)
		Me.Frame2.Controls.Add(Me.Label2)
		Me.Frame2.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame2.Location = New System.Drawing.Point(468, 55)
		Me.Frame2.Name = "Frame2"
		Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame2.Size = New System.Drawing.Size(393, 125)
		Me.Frame2.TabIndex = 3
		Me.Frame2.TabStop = False
		Me.Frame2.Text = "Información del Área "
		'lblId
		'
		Me.lblId.AutoSize = True
		Me.lblId.Location = New System.Drawing.Point(148, 26)
		Me.lblId.Name = "lblId"
		Me.lblId.Size = New System.Drawing.Size(39, 13)
		Me.lblId.TabIndex = 11
		Me.lblId.Text = "Label3"
		Me.lblId.Visible = False
		'cmdDirector
		'
		Me.cmdDirector.BackColor = System.Drawing.SystemColors.Control
		Me.cmdDirector.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdDirector.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdDirector.Image = CType(resources.GetObject("cmdDirector.Image"), System.Drawing.Image)
		Me.cmdDirector.Location = New System.Drawing.Point(348, 84)
		Me.cmdDirector.Name = "cmdDirector"
		Me.cmdDirector.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdDirector.Size = New System.Drawing.Size(33, 25)
		Me.cmdDirector.TabIndex = 3
		Me.cmdDirector.TabStop = False
		Me.cmdDirector.UseVisualStyleBackColor = False
		'txtDescripcion
		'
		Me.txtDescripcion.Location = New System.Drawing.Point(8, 42)
		Me.txtDescripcion.Name = "txtDescripcion"
		Me.txtDescripcion.Size = New System.Drawing.Size(373, 20)
		Me.txtDescripcion.TabIndex = 1
		'cboDirector
		'
		Me.cboDirector.BackColor = System.Drawing.SystemColors.Window
		Me.cboDirector.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboDirector.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboDirector.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboDirector.Location = New System.Drawing.Point(8, 88)
		Me.cboDirector.Name = "cboDirector"
		Me.cboDirector.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboDirector.Size = New System.Drawing.Size(334, 21)
		Me.cboDirector.TabIndex = 2
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(5, 24)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(108, 13)
		Me.Label1.TabIndex = 8
		Me.Label1.Text = "Descripción del Área "
		'Label2
		'
		Me.Label2.AutoSize = True
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(5, 72)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(87, 13)
		Me.Label2.TabIndex = 7
		Me.Label2.Text = "Director de Área "
		'Frame1
		'
		Me.Frame1.BackColor = System.Drawing.SystemColors.Control
		Me.Frame1.Controls.Add(Me.grdGrid)
		Me.Frame1.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.Location = New System.Drawing.Point(9, 55)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame1.Size = New System.Drawing.Size(453, 334)
		Me.Frame1.TabIndex = 1
		Me.Frame1.TabStop = False
		Me.Frame1.Text = "Áreas"
		'grdGrid
		'
		Me.grdGrid.Location = New System.Drawing.Point(15, 24)
		Me.grdGrid.Name = "grdGrid"
		Me.grdGrid.OcxState = CType(resources.GetObject("grdGrid.OcxState"), System.Windows.Forms.AxHost.State)
		Me.grdGrid.Size = New System.Drawing.Size(425, 297)
		Me.grdGrid.TabIndex = 0
		'ImageList1
		'
		Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
		Me.ImageList1.TransparentColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.ImageList1.Images.SetKeyName(0, "nuevo")
		Me.ImageList1.Images.SetKeyName(1, "guardar")
		Me.ImageList1.Images.SetKeyName(2, "modificar")
		Me.ImageList1.Images.SetKeyName(3, "eliminar")
		Me.ImageList1.Images.SetKeyName(4, "salir")
		'tlbToolbar
		'
		Me.tlbToolbar.ImageScalingSize = New System.Drawing.Size(32, 32)
		Me.tlbToolbar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbNuevo, Me.tsbGuardar, Me.tsbCancelar, Me.tsbModificar, Me.tsbEliminar, Me.tsbSep1, Me.tsbSalir, Me.tsbSep4})
		Me.tlbToolbar.Location = New System.Drawing.Point(0, 0)
		Me.tlbToolbar.Name = "tlbToolbar"
		Me.tlbToolbar.Size = New System.Drawing.Size(871, 52)
		Me.tlbToolbar.TabIndex = 47
		'tsbNuevo
		'
		Me.tsbNuevo.Image = CType(resources.GetObject("tsbNuevo.Image"), System.Drawing.Image)
		Me.tsbNuevo.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.tsbNuevo.Name = "tsbNuevo"
		Me.tsbNuevo.Size = New System.Drawing.Size(42, 49)
		Me.tsbNuevo.Text = "Nuevo"
		Me.tsbNuevo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
		'tsbGuardar
		'
		Me.tsbGuardar.Image = CType(resources.GetObject("tsbGuardar.Image"), System.Drawing.Image)
		Me.tsbGuardar.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.tsbGuardar.Name = "tsbGuardar"
		Me.tsbGuardar.Size = New System.Drawing.Size(50, 49)
		Me.tsbGuardar.Text = "Guardar"
		Me.tsbGuardar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
		Me.tsbGuardar.Visible = False
		'tsbCancelar
		'
		Me.tsbCancelar.Image = CType(resources.GetObject("tsbCancelar.Image"), System.Drawing.Image)
		Me.tsbCancelar.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.tsbCancelar.Name = "tsbCancelar"
		Me.tsbCancelar.Size = New System.Drawing.Size(53, 49)
		Me.tsbCancelar.Text = "Cancelar"
		Me.tsbCancelar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
		Me.tsbCancelar.Visible = False
		'tsbModificar
		'
		Me.tsbModificar.Image = CType(resources.GetObject("tsbModificar.Image"), System.Drawing.Image)
		Me.tsbModificar.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.tsbModificar.Name = "tsbModificar"
		Me.tsbModificar.Size = New System.Drawing.Size(54, 49)
		Me.tsbModificar.Text = "Modificar"
		Me.tsbModificar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
		'tsbEliminar
		'
		Me.tsbEliminar.Image = CType(resources.GetObject("tsbEliminar.Image"), System.Drawing.Image)
		Me.tsbEliminar.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.tsbEliminar.Name = "tsbEliminar"
		Me.tsbEliminar.Size = New System.Drawing.Size(47, 49)
		Me.tsbEliminar.Text = "Eliminar"
		Me.tsbEliminar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
		'tsbSep1
		'
		Me.tsbSep1.Name = "tsbSep1"
		Me.tsbSep1.Size = New System.Drawing.Size(6, 52)
		'tsbSalir
		'
		Me.tsbSalir.Image = CType(resources.GetObject("tsbSalir.Image"), System.Drawing.Image)
		Me.tsbSalir.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.tsbSalir.Name = "tsbSalir"
		Me.tsbSalir.Size = New System.Drawing.Size(36, 49)
		Me.tsbSalir.Text = "Salir"
		Me.tsbSalir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
		'tsbSep4
		'
		Me.tsbSep4.Name = "tsbSep4"
		Me.tsbSep4.Size = New System.Drawing.Size(6, 52)
		'frmareas
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(871, 400)
		Me.Controls.Add(Me.tlbToolbar)
		Me.Controls.Add(Me.Frame2)
		Me.Controls.Add(Me.Frame1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Location = New System.Drawing.Point(3, 29)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmareas"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.Text = "Áreas "
		Me.Frame2.ResumeLayout(False)
		Me.Frame2.PerformLayout()
		Me.Frame1.ResumeLayout(False)
		CType(Me.grdGrid, System.ComponentModel.ISupportInitialize).EndInit()
		Me.tlbToolbar.ResumeLayout(False)
		Me.tlbToolbar.PerformLayout()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Friend WithEvents txtDescripcion As System.Windows.Forms.TextBox
    Public WithEvents tlbToolbar As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbNuevo As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbGuardar As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbCancelar As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbModificar As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbEliminar As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSep4 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents cmdDirector As System.Windows.Forms.Button
    Friend WithEvents lblId As System.Windows.Forms.Label
#End Region 
End Class
