<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmauditorias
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
	Public WithEvents cmdBuscar As System.Windows.Forms.Button
	Public WithEvents cboEstado As System.Windows.Forms.ComboBox
	Public WithEvents cboTipo As System.Windows.Forms.ComboBox
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents lblLabel As System.Windows.Forms.Label
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents ImageList1 As System.Windows.Forms.ImageList
	Public WithEvents Toolbar1 As System.Windows.Forms.ToolStrip
	Public WithEvents grdGrid As AxMSFlexGridLib.AxMSFlexGrid
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
Me.components = New System.ComponentModel.Container
Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmauditorias))
Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
Me.Frame1 = New System.Windows.Forms.GroupBox
Me.dtFin = New System.Windows.Forms.DateTimePicker
Me.dtInicio = New System.Windows.Forms.DateTimePicker
Me.cmdBuscar = New System.Windows.Forms.Button
Me.cboEstado = New System.Windows.Forms.ComboBox
Me.cboTipo = New System.Windows.Forms.ComboBox
Me.Label4 = New System.Windows.Forms.Label
Me.Label3 = New System.Windows.Forms.Label
Me.Label2 = New System.Windows.Forms.Label
Me.lblLabel = New System.Windows.Forms.Label
Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
Me.Toolbar1 = New System.Windows.Forms.ToolStrip
Me.tsbAbrir = New System.Windows.Forms.ToolStripButton
Me.tsbCancelar = New System.Windows.Forms.ToolStripButton
Me.tsbImprimir = New System.Windows.Forms.ToolStripButton
Me.tsbSep1 = New System.Windows.Forms.ToolStripSeparator
Me.tsbObservacion = New System.Windows.Forms.ToolStripButton
Me.tsbSep2 = New System.Windows.Forms.ToolStripSeparator
Me.tsbSalir = New System.Windows.Forms.ToolStripButton
Me.tsbSep3 = New System.Windows.Forms.ToolStripSeparator
Me.Frame2 = New System.Windows.Forms.GroupBox
Me.grdGrid = New AxMSFlexGridLib.AxMSFlexGrid
Me.Label1 = New System.Windows.Forms.Label
Me.Label5 = New System.Windows.Forms.Label
Me.Label6 = New System.Windows.Forms.Label
Me.Label7 = New System.Windows.Forms.Label
Me.Label8 = New System.Windows.Forms.Label
Me.Label9 = New System.Windows.Forms.Label
Me.lstLista = New System.Windows.Forms.ListBox
Me.Frame1.SuspendLayout()
Me.Toolbar1.SuspendLayout()
Me.Frame2.SuspendLayout()
CType(Me.grdGrid, System.ComponentModel.ISupportInitialize).BeginInit()
Me.SuspendLayout()
'
'Frame1
'
Me.Frame1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
Me.Frame1.BackColor = System.Drawing.SystemColors.Control
Me.Frame1.Controls.Add(Me.dtFin)
Me.Frame1.Controls.Add(Me.dtInicio)
Me.Frame1.Controls.Add(Me.cmdBuscar)
Me.Frame1.Controls.Add(Me.cboEstado)
Me.Frame1.Controls.Add(Me.cboTipo)
Me.Frame1.Controls.Add(Me.Label4)
Me.Frame1.Controls.Add(Me.Label3)
Me.Frame1.Controls.Add(Me.Label2)
Me.Frame1.Controls.Add(Me.lblLabel)
Me.Frame1.FlatStyle = System.Windows.Forms.FlatStyle.System
Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
Me.Frame1.Location = New System.Drawing.Point(10, 55)
Me.Frame1.Name = "Frame1"
Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Frame1.Size = New System.Drawing.Size(837, 60)
Me.Frame1.TabIndex = 1
Me.Frame1.TabStop = False
Me.Frame1.Text = "Consultar Auditorias:"
'
'dtFin
'
Me.dtFin.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
Me.dtFin.Location = New System.Drawing.Point(147, 30)
Me.dtFin.Name = "dtFin"
Me.dtFin.Size = New System.Drawing.Size(118, 20)
Me.dtFin.TabIndex = 1
'
'dtInicio
'
Me.dtInicio.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
Me.dtInicio.Location = New System.Drawing.Point(19, 30)
Me.dtInicio.Name = "dtInicio"
Me.dtInicio.Size = New System.Drawing.Size(118, 20)
Me.dtInicio.TabIndex = 0
'
'cmdBuscar
'
Me.cmdBuscar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
Me.cmdBuscar.BackColor = System.Drawing.SystemColors.Control
Me.cmdBuscar.Cursor = System.Windows.Forms.Cursors.Default
Me.cmdBuscar.ForeColor = System.Drawing.SystemColors.ControlText
Me.cmdBuscar.Image = CType(resources.GetObject("cmdBuscar.Image"), System.Drawing.Image)
Me.cmdBuscar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
Me.cmdBuscar.Location = New System.Drawing.Point(721, 25)
Me.cmdBuscar.Name = "cmdBuscar"
Me.cmdBuscar.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
Me.cmdBuscar.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.cmdBuscar.Size = New System.Drawing.Size(104, 29)
Me.cmdBuscar.TabIndex = 4
Me.cmdBuscar.Text = "Buscar"
Me.cmdBuscar.UseVisualStyleBackColor = False
'
'cboEstado
'
Me.cboEstado.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
Me.cboEstado.BackColor = System.Drawing.SystemColors.Window
Me.cboEstado.Cursor = System.Windows.Forms.Cursors.Default
Me.cboEstado.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
Me.cboEstado.ForeColor = System.Drawing.SystemColors.WindowText
Me.cboEstado.Location = New System.Drawing.Point(462, 30)
Me.cboEstado.Name = "cboEstado"
Me.cboEstado.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.cboEstado.Size = New System.Drawing.Size(252, 21)
Me.cboEstado.TabIndex = 3
'
'cboTipo
'
Me.cboTipo.BackColor = System.Drawing.SystemColors.Window
Me.cboTipo.Cursor = System.Windows.Forms.Cursors.Default
Me.cboTipo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
Me.cboTipo.ForeColor = System.Drawing.SystemColors.WindowText
Me.cboTipo.Location = New System.Drawing.Point(270, 30)
Me.cboTipo.Name = "cboTipo"
Me.cboTipo.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.cboTipo.Size = New System.Drawing.Size(186, 21)
Me.cboTipo.TabIndex = 2
'
'Label4
'
Me.Label4.AutoSize = True
Me.Label4.BackColor = System.Drawing.SystemColors.Control
Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
Me.Label4.Location = New System.Drawing.Point(459, 16)
Me.Label4.Name = "Label4"
Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Label4.Size = New System.Drawing.Size(40, 13)
Me.Label4.TabIndex = 6
Me.Label4.Text = "Estado"
'
'Label3
'
Me.Label3.AutoSize = True
Me.Label3.BackColor = System.Drawing.SystemColors.Control
Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
Me.Label3.Location = New System.Drawing.Point(268, 16)
Me.Label3.Name = "Label3"
Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Label3.Size = New System.Drawing.Size(87, 13)
Me.Label3.TabIndex = 4
Me.Label3.Text = "Tipo de Auditoria"
'
'Label2
'
Me.Label2.AutoSize = True
Me.Label2.BackColor = System.Drawing.SystemColors.Control
Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
Me.Label2.Location = New System.Drawing.Point(144, 16)
Me.Label2.Name = "Label2"
Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Label2.Size = New System.Drawing.Size(54, 13)
Me.Label2.TabIndex = 3
Me.Label2.Text = "Fecha Fin"
'
'lblLabel
'
Me.lblLabel.AutoSize = True
Me.lblLabel.BackColor = System.Drawing.SystemColors.Control
Me.lblLabel.Cursor = System.Windows.Forms.Cursors.Default
Me.lblLabel.ForeColor = System.Drawing.SystemColors.ControlText
Me.lblLabel.Location = New System.Drawing.Point(16, 16)
Me.lblLabel.Name = "lblLabel"
Me.lblLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.lblLabel.Size = New System.Drawing.Size(80, 13)
Me.lblLabel.TabIndex = 2
Me.lblLabel.Text = "Fecha de Inicio"
'
'ImageList1
'
Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
Me.ImageList1.TransparentColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
Me.ImageList1.Images.SetKeyName(0, "abrir")
Me.ImageList1.Images.SetKeyName(1, "cancelar")
Me.ImageList1.Images.SetKeyName(2, "imprimir")
Me.ImageList1.Images.SetKeyName(3, "observacion")
Me.ImageList1.Images.SetKeyName(4, "salir")
'
'Toolbar1
'
Me.Toolbar1.ImageScalingSize = New System.Drawing.Size(32, 32)
Me.Toolbar1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbAbrir, Me.tsbCancelar, Me.tsbImprimir, Me.tsbSep1, Me.tsbObservacion, Me.tsbSep2, Me.tsbSalir, Me.tsbSep3})
Me.Toolbar1.Location = New System.Drawing.Point(0, 0)
Me.Toolbar1.Name = "Toolbar1"
Me.Toolbar1.Size = New System.Drawing.Size(860, 52)
Me.Toolbar1.TabIndex = 0
'
'tsbAbrir
'
Me.tsbAbrir.Image = CType(resources.GetObject("tsbAbrir.Image"), System.Drawing.Image)
Me.tsbAbrir.ImageTransparentColor = System.Drawing.Color.Magenta
Me.tsbAbrir.Name = "tsbAbrir"
Me.tsbAbrir.Size = New System.Drawing.Size(52, 49)
Me.tsbAbrir.Text = "   Abrir   "
Me.tsbAbrir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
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
'tsbImprimir
'
Me.tsbImprimir.Image = CType(resources.GetObject("tsbImprimir.Image"), System.Drawing.Image)
Me.tsbImprimir.ImageTransparentColor = System.Drawing.Color.Magenta
Me.tsbImprimir.Name = "tsbImprimir"
Me.tsbImprimir.Size = New System.Drawing.Size(49, 49)
Me.tsbImprimir.Text = "Imprimir"
Me.tsbImprimir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
'
'tsbSep1
'
Me.tsbSep1.Name = "tsbSep1"
Me.tsbSep1.Size = New System.Drawing.Size(6, 52)
'
'tsbObservacion
'
Me.tsbObservacion.Image = CType(resources.GetObject("tsbObservacion.Image"), System.Drawing.Image)
Me.tsbObservacion.ImageTransparentColor = System.Drawing.Color.Magenta
Me.tsbObservacion.Name = "tsbObservacion"
Me.tsbObservacion.Size = New System.Drawing.Size(71, 49)
Me.tsbObservacion.Text = "Observacion"
Me.tsbObservacion.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
'
'tsbSep2
'
Me.tsbSep2.Name = "tsbSep2"
Me.tsbSep2.Size = New System.Drawing.Size(6, 52)
'
'tsbSalir
'
Me.tsbSalir.Image = CType(resources.GetObject("tsbSalir.Image"), System.Drawing.Image)
Me.tsbSalir.ImageTransparentColor = System.Drawing.Color.Black
Me.tsbSalir.Name = "tsbSalir"
Me.tsbSalir.Size = New System.Drawing.Size(36, 49)
Me.tsbSalir.Text = "Salir"
Me.tsbSalir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
'
'tsbSep3
'
Me.tsbSep3.Name = "tsbSep3"
Me.tsbSep3.Size = New System.Drawing.Size(6, 52)
'
'Frame2
'
Me.Frame2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
Me.Frame2.BackColor = System.Drawing.SystemColors.Control
Me.Frame2.Controls.Add(Me.lstLista)
Me.Frame2.Controls.Add(Me.grdGrid)
Me.Frame2.FlatStyle = System.Windows.Forms.FlatStyle.System
Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
Me.Frame2.Location = New System.Drawing.Point(10, 121)
Me.Frame2.Name = "Frame2"
Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Frame2.Size = New System.Drawing.Size(837, 338)
Me.Frame2.TabIndex = 9
Me.Frame2.TabStop = False
Me.Frame2.Text = " "
'
'grdGrid
'
Me.grdGrid.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
Me.grdGrid.Location = New System.Drawing.Point(10, 25)
Me.grdGrid.Name = "grdGrid"
Me.grdGrid.OcxState = CType(resources.GetObject("grdGrid.OcxState"), System.Windows.Forms.AxHost.State)
Me.grdGrid.Size = New System.Drawing.Size(815, 303)
Me.grdGrid.TabIndex = 5
'
'Label1
'
Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
Me.Label1.BackColor = System.Drawing.Color.Black
Me.Label1.Location = New System.Drawing.Point(17, 467)
Me.Label1.Name = "Label1"
Me.Label1.Size = New System.Drawing.Size(10, 11)
Me.Label1.TabIndex = 10
'
'Label5
'
Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
Me.Label5.AutoSize = True
Me.Label5.Location = New System.Drawing.Point(30, 466)
Me.Label5.Name = "Label5"
Me.Label5.Size = New System.Drawing.Size(108, 13)
Me.Label5.TabIndex = 11
Me.Label5.Text = "Auditoria Programada"
'
'Label6
'
Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
Me.Label6.AutoSize = True
Me.Label6.ForeColor = System.Drawing.Color.Red
Me.Label6.Location = New System.Drawing.Point(168, 465)
Me.Label6.Name = "Label6"
Me.Label6.Size = New System.Drawing.Size(59, 13)
Me.Label6.TabIndex = 13
Me.Label6.Text = "Recepcion"
'
'Label7
'
Me.Label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
Me.Label7.BackColor = System.Drawing.Color.Red
Me.Label7.Location = New System.Drawing.Point(154, 466)
Me.Label7.Name = "Label7"
Me.Label7.Size = New System.Drawing.Size(10, 11)
Me.Label7.TabIndex = 12
'
'Label8
'
Me.Label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
Me.Label8.AutoSize = True
Me.Label8.ForeColor = System.Drawing.Color.Blue
Me.Label8.Location = New System.Drawing.Point(306, 464)
Me.Label8.Name = "Label8"
Me.Label8.Size = New System.Drawing.Size(105, 13)
Me.Label8.TabIndex = 15
Me.Label8.Text = "Entrega - Recepcion"
'
'Label9
'
Me.Label9.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
Me.Label9.BackColor = System.Drawing.Color.Blue
Me.Label9.Location = New System.Drawing.Point(291, 465)
Me.Label9.Name = "Label9"
Me.Label9.Size = New System.Drawing.Size(10, 11)
Me.Label9.TabIndex = 14
'
'lstLista
'
Me.lstLista.FormattingEnabled = True
Me.lstLista.Location = New System.Drawing.Point(382, 161)
Me.lstLista.Name = "lstLista"
Me.lstLista.Size = New System.Drawing.Size(72, 17)
Me.lstLista.TabIndex = 17
Me.lstLista.Visible = False
'
'frmauditorias
'
Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
Me.BackColor = System.Drawing.SystemColors.Control
Me.ClientSize = New System.Drawing.Size(860, 485)
Me.Controls.Add(Me.Label8)
Me.Controls.Add(Me.Label9)
Me.Controls.Add(Me.Label6)
Me.Controls.Add(Me.Label7)
Me.Controls.Add(Me.Label5)
Me.Controls.Add(Me.Label1)
Me.Controls.Add(Me.Frame1)
Me.Controls.Add(Me.Toolbar1)
Me.Controls.Add(Me.Frame2)
Me.Cursor = System.Windows.Forms.Cursors.Default
Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
Me.Location = New System.Drawing.Point(3, 29)
Me.MaximizeBox = False
Me.MinimizeBox = False
Me.Name = "frmauditorias"
Me.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.ShowInTaskbar = False
Me.Text = "Auditorias"
Me.Frame1.ResumeLayout(False)
Me.Frame1.PerformLayout()
Me.Toolbar1.ResumeLayout(False)
Me.Toolbar1.PerformLayout()
Me.Frame2.ResumeLayout(False)
CType(Me.grdGrid, System.ComponentModel.ISupportInitialize).EndInit()
Me.ResumeLayout(False)
Me.PerformLayout()

End Sub
    Friend WithEvents tsbAbrir As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbCancelar As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbImprimir As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbSep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbSep3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbObservacion As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents dtInicio As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtFin As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lstLista As System.Windows.Forms.ListBox
#End Region
End Class
