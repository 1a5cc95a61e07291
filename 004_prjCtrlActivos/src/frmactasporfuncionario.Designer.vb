Option Strict Off
Option Explicit On
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmactasporfuncionario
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
	Public WithEvents ImageList1 As System.Windows.Forms.ImageList
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	Public WithEvents cboFuncionarios As System.Windows.Forms.ComboBox
	Public WithEvents cboDepartamentos As System.Windows.Forms.ComboBox
	Public WithEvents cboAreas As System.Windows.Forms.ComboBox
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmactasporfuncionario))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.ImageList1 = New System.Windows.Forms.ImageList(components)
		Me.Frame2 = New System.Windows.Forms.GroupBox
		Me.grdGrid = New AxMSFlexGridLib.AxMSFlexGrid
		Me.Frame1 = New System.Windows.Forms.GroupBox
		Me.cboFuncionarios = New System.Windows.Forms.ComboBox
		Me.cboDepartamentos = New System.Windows.Forms.ComboBox
		Me.cboAreas = New System.Windows.Forms.ComboBox
		Me.Label3 = New System.Windows.Forms.Label
		Me.Label2 = New System.Windows.Forms.Label
		Me.Label1 = New System.Windows.Forms.Label
		Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
		Me.tsbImprimir = New System.Windows.Forms.ToolStripButton
		Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
		Me.tsbEditarActa = New System.Windows.Forms.ToolStripButton
		Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
		Me.tsbSalir = New System.Windows.Forms.ToolStripButton
		Me.Frame2.SuspendLayout()
		CType(Me.grdGrid, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Frame1.SuspendLayout()
		Me.ToolStrip1.SuspendLayout()
		Me.SuspendLayout()
		'
		'ImageList1
		'
		Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
		Me.ImageList1.TransparentColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.ImageList1.Images.SetKeyName(0, "imprimircopia")
		Me.ImageList1.Images.SetKeyName(1, "Salir")
		'
		'Frame2
		'
		Me.Frame2.BackColor = System.Drawing.SystemColors.Control
		Me.Frame2.Controls.Add(Me.grdGrid)
		Me.Frame2.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.Frame2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame2.Location = New System.Drawing.Point(9, 158)
		Me.Frame2.Name = "Frame2"
		Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame2.Size = New System.Drawing.Size(593, 233)
		Me.Frame2.TabIndex = 1
		Me.Frame2.TabStop = False
		Me.Frame2.Text = "Actas"
		'
		'grdGrid
		'
		Me.grdGrid.Location = New System.Drawing.Point(6, 16)
		Me.grdGrid.Name = "grdGrid"
		Me.grdGrid.OcxState = CType(resources.GetObject("grdGrid.OcxState"), System.Windows.Forms.AxHost.State)
		Me.grdGrid.Size = New System.Drawing.Size(584, 214)
		Me.grdGrid.TabIndex = 0
		'
		'Frame1
		'
		Me.Frame1.BackColor = System.Drawing.SystemColors.Control
		Me.Frame1.Controls.Add(Me.cboFuncionarios)
		Me.Frame1.Controls.Add(Me.cboDepartamentos)
		Me.Frame1.Controls.Add(Me.cboAreas)
		Me.Frame1.Controls.Add(Me.Label3)
		Me.Frame1.Controls.Add(Me.Label2)
		Me.Frame1.Controls.Add(Me.Label1)
		Me.Frame1.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.Location = New System.Drawing.Point(9, 47)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame1.Size = New System.Drawing.Size(593, 105)
		Me.Frame1.TabIndex = 0
		Me.Frame1.TabStop = False
		Me.Frame1.Text = "Seleccione el Funcionario"
		'
		'cboFuncionarios
		'
		Me.cboFuncionarios.BackColor = System.Drawing.SystemColors.Window
		Me.cboFuncionarios.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboFuncionarios.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboFuncionarios.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboFuncionarios.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboFuncionarios.Location = New System.Drawing.Point(27, 70)
		Me.cboFuncionarios.Name = "cboFuncionarios"
		Me.cboFuncionarios.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboFuncionarios.Size = New System.Drawing.Size(553, 22)
		Me.cboFuncionarios.TabIndex = 5
		'
		'cboDepartamentos
		'
		Me.cboDepartamentos.BackColor = System.Drawing.SystemColors.Window
		Me.cboDepartamentos.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboDepartamentos.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboDepartamentos.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboDepartamentos.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboDepartamentos.Location = New System.Drawing.Point(256, 29)
		Me.cboDepartamentos.Name = "cboDepartamentos"
		Me.cboDepartamentos.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboDepartamentos.Size = New System.Drawing.Size(324, 22)
		Me.cboDepartamentos.TabIndex = 3
		'
		'cboAreas
		'
		Me.cboAreas.BackColor = System.Drawing.SystemColors.Window
		Me.cboAreas.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboAreas.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboAreas.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboAreas.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboAreas.Location = New System.Drawing.Point(27, 29)
		Me.cboAreas.Name = "cboAreas"
		Me.cboAreas.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboAreas.Size = New System.Drawing.Size(223, 22)
		Me.cboAreas.TabIndex = 1
		'
		'Label3
		'
		Me.Label3.AutoSize = True
		Me.Label3.BackColor = System.Drawing.SystemColors.Control
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(24, 54)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(102, 14)
		Me.Label3.TabIndex = 4
		Me.Label3.Text = "Empleado Asignado"
		'
		'Label2
		'
		Me.Label2.AutoSize = True
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(253, 13)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(80, 14)
		Me.Label2.TabIndex = 2
		Me.Label2.Text = "Departamentos"
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(24, 13)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(37, 14)
		Me.Label1.TabIndex = 0
		Me.Label1.Text = "Areas"
		'
		'ToolStrip1
		'
		Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
		Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbImprimir, Me.ToolStripSeparator2, Me.tsbEditarActa, Me.ToolStripSeparator1, Me.tsbSalir})
		Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
		Me.ToolStrip1.Name = "ToolStrip1"
		Me.ToolStrip1.Size = New System.Drawing.Size(614, 44)
		Me.ToolStrip1.TabIndex = 2
		Me.ToolStrip1.Text = "ToolStrip1"
		'
		'tsbImprimir
		'
		Me.tsbImprimir.Image = CType(resources.GetObject("tsbImprimir.Image"), System.Drawing.Image)
		Me.tsbImprimir.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.tsbImprimir.Name = "tsbImprimir"
		Me.tsbImprimir.Size = New System.Drawing.Size(53, 41)
		Me.tsbImprimir.Text = "Exportar"
		Me.tsbImprimir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
		'
		'ToolStripSeparator2
		'
		Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
		Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 44)
		'
		'tsbEditarActa
		'
		Me.tsbEditarActa.Image = CType(resources.GetObject("tsbEditarActa.Image"), System.Drawing.Image)
		Me.tsbEditarActa.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.tsbEditarActa.Name = "tsbEditarActa"
		Me.tsbEditarActa.Size = New System.Drawing.Size(64, 41)
		Me.tsbEditarActa.Text = "Editar Acta"
		Me.tsbEditarActa.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
		'
		'ToolStripSeparator1
		'
		Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
		Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 44)
		'
		'tsbSalir
		'
		Me.tsbSalir.Image = CType(resources.GetObject("tsbSalir.Image"), System.Drawing.Image)
		Me.tsbSalir.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.tsbSalir.Name = "tsbSalir"
		Me.tsbSalir.Size = New System.Drawing.Size(49, 41)
		Me.tsbSalir.Text = "   Salir   "
		Me.tsbSalir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
		'
		'frmactasporfuncionario
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(614, 400)
		Me.Controls.Add(Me.ToolStrip1)
		Me.Controls.Add(Me.Frame2)
		Me.Controls.Add(Me.Frame1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Location = New System.Drawing.Point(3, 29)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmactasporfuncionario"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.Text = "Actas por Funcionario"
		Me.Frame2.ResumeLayout(False)
		CType(Me.grdGrid, System.ComponentModel.ISupportInitialize).EndInit()
		Me.Frame1.ResumeLayout(False)
		Me.Frame1.PerformLayout()
		Me.ToolStrip1.ResumeLayout(False)
		Me.ToolStrip1.PerformLayout()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
	Friend WithEvents tsbEditarActa As System.Windows.Forms.ToolStripButton
	Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents tsbSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents grdGrid As AxMSFlexGridLib.AxMSFlexGrid
    Friend WithEvents tsbImprimir As System.Windows.Forms.ToolStripButton
	Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
#End Region 
End Class
