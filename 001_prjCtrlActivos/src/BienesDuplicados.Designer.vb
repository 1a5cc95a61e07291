<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BienesDuplicados
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(BienesDuplicados))
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.dgrdbienes = New System.Windows.Forms.DataGridView()
        Me.rbnatendida = New System.Windows.Forms.RadioButton()
        Me.rbatendida = New System.Windows.Forms.RadioButton()
        Me.btnConsultar = New System.Windows.Forms.Button()
        Me.lblTot = New System.Windows.Forms.Label()
        Me.checkexacto = New System.Windows.Forms.CheckBox()
        Me.lblContador = New System.Windows.Forms.Label()
        Me.dgrdTemp = New System.Windows.Forms.DataGridView()
        Me.cboFiltroColumna = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblIndex = New System.Windows.Forms.Label()
        Me.cmdBusquedaNext = New System.Windows.Forms.Button()
        Me.txtBusqueda = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.tlbToolbar = New System.Windows.Forms.ToolStrip()
        Me.tsbSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbSep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbSalir = New System.Windows.Forms.ToolStripButton()
        Me.tsbSep3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbSep4 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnAplicar = New System.Windows.Forms.ToolStripButton()
        Me.btnOmitir = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.dgrdbienes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgrdTemp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tlbToolbar.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Location = New System.Drawing.Point(12, 41)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(980, 521)
        Me.TabControl1.TabIndex = 5
        Me.TabControl1.TabStop = False
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.dgrdbienes)
        Me.TabPage1.Controls.Add(Me.rbnatendida)
        Me.TabPage1.Controls.Add(Me.rbatendida)
        Me.TabPage1.Controls.Add(Me.btnConsultar)
        Me.TabPage1.Controls.Add(Me.lblTot)
        Me.TabPage1.Controls.Add(Me.checkexacto)
        Me.TabPage1.Controls.Add(Me.lblContador)
        Me.TabPage1.Controls.Add(Me.dgrdTemp)
        Me.TabPage1.Controls.Add(Me.cboFiltroColumna)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.lblIndex)
        Me.TabPage1.Controls.Add(Me.cmdBusquedaNext)
        Me.TabPage1.Controls.Add(Me.txtBusqueda)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(972, 495)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Listado de Activos"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'dgrdbienes
        '
        Me.dgrdbienes.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgrdbienes.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.dgrdbienes.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgrdbienes.DefaultCellStyle = DataGridViewCellStyle4
        Me.dgrdbienes.Location = New System.Drawing.Point(6, 95)
        Me.dgrdbienes.Name = "dgrdbienes"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgrdbienes.RowHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgrdbienes.Size = New System.Drawing.Size(948, 383)
        Me.dgrdbienes.TabIndex = 74
        '
        'rbnatendida
        '
        Me.rbnatendida.AutoSize = True
        Me.rbnatendida.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbnatendida.Location = New System.Drawing.Point(9, 35)
        Me.rbnatendida.Name = "rbnatendida"
        Me.rbnatendida.Size = New System.Drawing.Size(110, 19)
        Me.rbnatendida.TabIndex = 73
        Me.rbnatendida.Text = "No Atendidas"
        Me.rbnatendida.UseVisualStyleBackColor = True
        '
        'rbatendida
        '
        Me.rbatendida.AutoSize = True
        Me.rbatendida.Checked = True
        Me.rbatendida.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbatendida.Location = New System.Drawing.Point(9, 10)
        Me.rbatendida.Name = "rbatendida"
        Me.rbatendida.Size = New System.Drawing.Size(88, 19)
        Me.rbatendida.TabIndex = 72
        Me.rbatendida.TabStop = True
        Me.rbatendida.Text = "Atendidas"
        Me.rbatendida.UseVisualStyleBackColor = True
        '
        'btnConsultar
        '
        Me.btnConsultar.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.btnConsultar.Font = New System.Drawing.Font("Modern No. 20", 12.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnConsultar.Image = CType(resources.GetObject("btnConsultar.Image"), System.Drawing.Image)
        Me.btnConsultar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnConsultar.Location = New System.Drawing.Point(125, 10)
        Me.btnConsultar.Name = "btnConsultar"
        Me.btnConsultar.Size = New System.Drawing.Size(106, 44)
        Me.btnConsultar.TabIndex = 71
        Me.btnConsultar.Text = "Consultar"
        Me.btnConsultar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnConsultar.UseVisualStyleBackColor = False
        '
        'lblTot
        '
        Me.lblTot.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTot.AutoSize = True
        Me.lblTot.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTot.Location = New System.Drawing.Point(887, 478)
        Me.lblTot.Name = "lblTot"
        Me.lblTot.Size = New System.Drawing.Size(19, 15)
        Me.lblTot.TabIndex = 18
        Me.lblTot.Text = "..."
        '
        'checkexacto
        '
        Me.checkexacto.AutoSize = True
        Me.checkexacto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.checkexacto.Location = New System.Drawing.Point(687, 72)
        Me.checkexacto.Name = "checkexacto"
        Me.checkexacto.Size = New System.Drawing.Size(176, 17)
        Me.checkexacto.TabIndex = 17
        Me.checkexacto.Text = "Habilitar Búsqueda Exacta"
        Me.checkexacto.UseVisualStyleBackColor = True
        '
        'lblContador
        '
        Me.lblContador.AutoSize = True
        Me.lblContador.Location = New System.Drawing.Point(90, 569)
        Me.lblContador.Name = "lblContador"
        Me.lblContador.Size = New System.Drawing.Size(39, 13)
        Me.lblContador.TabIndex = 11
        Me.lblContador.Text = "Label5"
        Me.lblContador.Visible = False
        '
        'dgrdTemp
        '
        Me.dgrdTemp.AllowUserToDeleteRows = False
        Me.dgrdTemp.AllowUserToResizeRows = False
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.dgrdTemp.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle2
        Me.dgrdTemp.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgrdTemp.Location = New System.Drawing.Point(52, 125)
        Me.dgrdTemp.Name = "dgrdTemp"
        Me.dgrdTemp.RowHeadersWidth = 30
        Me.dgrdTemp.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgrdTemp.RowTemplate.Height = 17
        Me.dgrdTemp.Size = New System.Drawing.Size(38, 38)
        Me.dgrdTemp.TabIndex = 8
        Me.dgrdTemp.Visible = False
        '
        'cboFiltroColumna
        '
        Me.cboFiltroColumna.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFiltroColumna.FormattingEnabled = True
        Me.cboFiltroColumna.Location = New System.Drawing.Point(124, 68)
        Me.cboFiltroColumna.Name = "cboFiltroColumna"
        Me.cboFiltroColumna.Size = New System.Drawing.Size(188, 21)
        Me.cboFiltroColumna.Sorted = True
        Me.cboFiltroColumna.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(318, 72)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(43, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Buscar:"
        '
        'lblIndex
        '
        Me.lblIndex.AutoSize = True
        Me.lblIndex.Location = New System.Drawing.Point(810, 11)
        Me.lblIndex.Name = "lblIndex"
        Me.lblIndex.Size = New System.Drawing.Size(39, 13)
        Me.lblIndex.TabIndex = 6
        Me.lblIndex.Text = "Label1"
        Me.lblIndex.Visible = False
        '
        'cmdBusquedaNext
        '
        Me.cmdBusquedaNext.Image = CType(resources.GetObject("cmdBusquedaNext.Image"), System.Drawing.Image)
        Me.cmdBusquedaNext.Location = New System.Drawing.Point(599, 65)
        Me.cmdBusquedaNext.Name = "cmdBusquedaNext"
        Me.cmdBusquedaNext.Size = New System.Drawing.Size(82, 26)
        Me.cmdBusquedaNext.TabIndex = 4
        Me.cmdBusquedaNext.Text = "Buscar"
        Me.cmdBusquedaNext.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdBusquedaNext.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdBusquedaNext.UseVisualStyleBackColor = True
        '
        'txtBusqueda
        '
        Me.txtBusqueda.Location = New System.Drawing.Point(367, 68)
        Me.txtBusqueda.Name = "txtBusqueda"
        Me.txtBusqueda.Size = New System.Drawing.Size(225, 20)
        Me.txtBusqueda.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(6, 72)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(112, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Buscar en la columna:"
        '
        'tlbToolbar
        '
        Me.tlbToolbar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbSep1, Me.ToolStripButton1, Me.tsbSep2, Me.tsbSalir, Me.tsbSep3, Me.tsbSep4, Me.btnAplicar, Me.btnOmitir})
        Me.tlbToolbar.Location = New System.Drawing.Point(0, 0)
        Me.tlbToolbar.Name = "tlbToolbar"
        Me.tlbToolbar.Size = New System.Drawing.Size(1002, 38)
        Me.tlbToolbar.TabIndex = 4
        '
        'tsbSep1
        '
        Me.tsbSep1.Name = "tsbSep1"
        Me.tsbSep1.Size = New System.Drawing.Size(6, 38)
        '
        'tsbSep2
        '
        Me.tsbSep2.Name = "tsbSep2"
        Me.tsbSep2.Size = New System.Drawing.Size(6, 38)
        '
        'tsbSalir
        '
        Me.tsbSalir.Image = CType(resources.GetObject("tsbSalir.Image"), System.Drawing.Image)
        Me.tsbSalir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSalir.Name = "tsbSalir"
        Me.tsbSalir.Size = New System.Drawing.Size(33, 35)
        Me.tsbSalir.Text = "Salir"
        Me.tsbSalir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbSep3
        '
        Me.tsbSep3.Name = "tsbSep3"
        Me.tsbSep3.Size = New System.Drawing.Size(6, 38)
        Me.tsbSep3.Visible = False
        '
        'tsbSep4
        '
        Me.tsbSep4.Name = "tsbSep4"
        Me.tsbSep4.Size = New System.Drawing.Size(6, 38)
        '
        'btnAplicar
        '
        Me.btnAplicar.Image = CType(resources.GetObject("btnAplicar.Image"), System.Drawing.Image)
        Me.btnAplicar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnAplicar.Name = "btnAplicar"
        Me.btnAplicar.Size = New System.Drawing.Size(121, 35)
        Me.btnAplicar.Text = "Aplicar Movimientos"
        Me.btnAplicar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnAplicar.Visible = False
        '
        'btnOmitir
        '
        Me.btnOmitir.Image = CType(resources.GetObject("btnOmitir.Image"), System.Drawing.Image)
        Me.btnOmitir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnOmitir.Name = "btnOmitir"
        Me.btnOmitir.Size = New System.Drawing.Size(107, 35)
        Me.btnOmitir.Text = "Omitir Duplicados"
        Me.btnOmitir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnOmitir.Visible = False
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(124, 35)
        Me.ToolStripButton1.Text = "Consultar log de bien"
        Me.ToolStripButton1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'BienesDuplicados
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1002, 574)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.tlbToolbar)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "BienesDuplicados"
        Me.Text = "Bienes Duplicados"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.dgrdbienes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgrdTemp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tlbToolbar.ResumeLayout(False)
        Me.tlbToolbar.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents lblTot As System.Windows.Forms.Label
    Friend WithEvents checkexacto As System.Windows.Forms.CheckBox
    Friend WithEvents lblContador As System.Windows.Forms.Label
    Friend WithEvents dgrdTemp As System.Windows.Forms.DataGridView
    Friend WithEvents cboFiltroColumna As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblIndex As System.Windows.Forms.Label
    Friend WithEvents cmdBusquedaNext As System.Windows.Forms.Button
    Friend WithEvents txtBusqueda As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents tlbToolbar As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbSep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSep3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbSep4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnAplicar As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnOmitir As System.Windows.Forms.ToolStripButton
    Friend WithEvents rbnatendida As System.Windows.Forms.RadioButton
    Friend WithEvents rbatendida As System.Windows.Forms.RadioButton
    Friend WithEvents btnConsultar As System.Windows.Forms.Button
    Friend WithEvents dgrdbienes As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
End Class
