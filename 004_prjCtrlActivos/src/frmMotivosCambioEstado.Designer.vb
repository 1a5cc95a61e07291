Option Strict Off
Option Explicit On

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Friend Class frmMotivosCambioEstado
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
	Friend WithEvents grpData As System.Windows.Forms.GroupBox
	Public WithEvents tlbToolbar As System.Windows.Forms.ToolStrip
	Friend WithEvents tsbNuevo As System.Windows.Forms.ToolStripButton
	Friend WithEvents tsbModificar As System.Windows.Forms.ToolStripButton
	Friend WithEvents tsbEliminar As System.Windows.Forms.ToolStripButton
	Friend WithEvents tsbSep1 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents tsbSalir As System.Windows.Forms.ToolStripButton
	Friend WithEvents tsbSep4 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents grdGrid As AxMSFlexGridLib.AxMSFlexGrid
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMotivosCambioEstado))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.grpData = New System.Windows.Forms.GroupBox
		Me.grdGrid = New AxMSFlexGridLib.AxMSFlexGrid
		Me.tlbToolbar = New System.Windows.Forms.ToolStrip
		Me.tsbNuevo = New System.Windows.Forms.ToolStripButton
		Me.tsbModificar = New System.Windows.Forms.ToolStripButton
		Me.tsbEliminar = New System.Windows.Forms.ToolStripButton
		Me.tsbSep1 = New System.Windows.Forms.ToolStripSeparator
		Me.tsbSalir = New System.Windows.Forms.ToolStripButton
		Me.tsbSep4 = New System.Windows.Forms.ToolStripSeparator
		Me.grpData.SuspendLayout()
		CType(Me.grdGrid, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.tlbToolbar.SuspendLayout()
		Me.SuspendLayout()
		Me.grpData.Controls.Add(Me.grdGrid)
		Me.grpData.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.grpData.Location = New System.Drawing.Point(12, 55)
		Me.grpData.Name = "grpData"
		Me.grpData.Size = New System.Drawing.Size(432, 320)
		Me.grpData.TabIndex = 0
		Me.grpData.TabStop = False
		Me.grpData.Text = "Motivos de Cambio de Estado"
		Me.grdGrid.Location = New System.Drawing.Point(6, 19)
		Me.grdGrid.Name = "grdGrid"
		Me.grdGrid.OcxState = CType(resources.GetObject("grdGrid.OcxState"), System.Windows.Forms.AxHost.State)
		Me.grdGrid.Size = New System.Drawing.Size(420, 295)
		Me.grdGrid.TabIndex = 0
		Me.tlbToolbar.ImageScalingSize = New System.Drawing.Size(32, 32)
		Me.tlbToolbar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbNuevo, Me.tsbModificar, Me.tsbEliminar, Me.tsbSep1, Me.tsbSalir, Me.tsbSep4})
		Me.tlbToolbar.Location = New System.Drawing.Point(0, 0)
		Me.tlbToolbar.Name = "tlbToolbar"
		Me.tlbToolbar.Size = New System.Drawing.Size(456, 52)
		Me.tlbToolbar.TabIndex = 48
		Me.tsbNuevo.Image = CType(resources.GetObject("tsbNuevo.Image"), System.Drawing.Image)
		Me.tsbNuevo.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.tsbNuevo.Name = "tsbNuevo"
		Me.tsbNuevo.Size = New System.Drawing.Size(42, 49)
		Me.tsbNuevo.Text = "Nuevo"
		Me.tsbNuevo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
		Me.tsbModificar.Image = CType(resources.GetObject("tsbModificar.Image"), System.Drawing.Image)
		Me.tsbModificar.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.tsbModificar.Name = "tsbModificar"
		Me.tsbModificar.Size = New System.Drawing.Size(54, 49)
		Me.tsbModificar.Text = "Modificar"
		Me.tsbModificar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
		Me.tsbEliminar.Image = CType(resources.GetObject("tsbEliminar.Image"), System.Drawing.Image)
		Me.tsbEliminar.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.tsbEliminar.Name = "tsbEliminar"
		Me.tsbEliminar.Size = New System.Drawing.Size(47, 49)
		Me.tsbEliminar.Text = "Eliminar"
		Me.tsbEliminar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
		Me.tsbSep1.Name = "tsbSep1"
		Me.tsbSep1.Size = New System.Drawing.Size(6, 52)
		Me.tsbSalir.Image = CType(resources.GetObject("tsbSalir.Image"), System.Drawing.Image)
		Me.tsbSalir.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.tsbSalir.Name = "tsbSalir"
		Me.tsbSalir.Size = New System.Drawing.Size(36, 49)
		Me.tsbSalir.Text = "Salir"
		Me.tsbSalir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
		Me.tsbSep4.Name = "tsbSep4"
		Me.tsbSep4.Size = New System.Drawing.Size(6, 52)
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(456, 387)
		Me.Controls.Add(Me.tlbToolbar)
		Me.Controls.Add(Me.grpData)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Location = New System.Drawing.Point(3, 29)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmMotivosCambioEstado"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.Text = "Motivos de Cambio de Estado"
		Me.grpData.ResumeLayout(False)
		CType(Me.grdGrid, System.ComponentModel.ISupportInitialize).EndInit()
		Me.tlbToolbar.ResumeLayout(False)
		Me.tlbToolbar.PerformLayout()
		Me.ResumeLayout(False)
		Me.PerformLayout()
	End Sub
#End Region 
End Class
