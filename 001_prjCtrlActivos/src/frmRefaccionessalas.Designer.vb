<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRefaccionessalas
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRefaccionessalas))
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.txtBusquedagrid = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.TxtN = New System.Windows.Forms.TextBox()
        Me.BtnPaginar = New System.Windows.Forms.Button()
        Me.lbltot = New System.Windows.Forms.Label()
        Me.lblContador = New System.Windows.Forms.Label()
        Me.pgbProgreso = New System.Windows.Forms.ProgressBar()
        Me.dgrdTemp = New System.Windows.Forms.DataGridView()
        Me.lblIndex = New System.Windows.Forms.Label()
        Me.lblRegistros = New System.Windows.Forms.Label()
        Me.Grid = New System.Windows.Forms.DataGridView()
        Me.tlbToolbar = New System.Windows.Forms.ToolStrip()
        Me.tsbSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbSalir = New System.Windows.Forms.ToolStripButton()
        Me.tsbSep3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbSep4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbNavLast = New System.Windows.Forms.ToolStripButton()
        Me.tsbNavNext = New System.Windows.Forms.ToolStripButton()
        Me.tsbNavPrev = New System.Windows.Forms.ToolStripButton()
        Me.tsbNavFirst = New System.Windows.Forms.ToolStripButton()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.dgrdTemp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tlbToolbar.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Location = New System.Drawing.Point(12, 48)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(948, 499)
        Me.TabControl1.TabIndex = 7
        Me.TabControl1.TabStop = False
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Button2)
        Me.TabPage1.Controls.Add(Me.Button3)
        Me.TabPage1.Controls.Add(Me.Label65)
        Me.TabPage1.Controls.Add(Me.txtBusquedagrid)
        Me.TabPage1.Controls.Add(Me.Label31)
        Me.TabPage1.Controls.Add(Me.TxtN)
        Me.TabPage1.Controls.Add(Me.BtnPaginar)
        Me.TabPage1.Controls.Add(Me.lbltot)
        Me.TabPage1.Controls.Add(Me.lblContador)
        Me.TabPage1.Controls.Add(Me.pgbProgreso)
        Me.TabPage1.Controls.Add(Me.dgrdTemp)
        Me.TabPage1.Controls.Add(Me.lblIndex)
        Me.TabPage1.Controls.Add(Me.lblRegistros)
        Me.TabPage1.Controls.Add(Me.Grid)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(940, 473)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Listado de Refacciones en salas"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Image = CType(resources.GetObject("Button2.Image"), System.Drawing.Image)
        Me.Button2.Location = New System.Drawing.Point(908, 32)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(26, 26)
        Me.Button2.TabIndex = 22
        Me.Button2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.Image = CType(resources.GetObject("Button3.Image"), System.Drawing.Image)
        Me.Button3.Location = New System.Drawing.Point(736, 32)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(26, 26)
        Me.Button3.TabIndex = 21
        Me.Button3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Label65
        '
        Me.Label65.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label65.AutoSize = True
        Me.Label65.BackColor = System.Drawing.Color.Transparent
        Me.Label65.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label65.Location = New System.Drawing.Point(781, 17)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(106, 15)
        Me.Label65.TabIndex = 18
        Me.Label65.Text = "Buscar en Grid:"
        '
        'txtBusquedagrid
        '
        Me.txtBusquedagrid.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtBusquedagrid.Location = New System.Drawing.Point(768, 38)
        Me.txtBusquedagrid.Name = "txtBusquedagrid"
        Me.txtBusquedagrid.Size = New System.Drawing.Size(134, 20)
        Me.txtBusquedagrid.TabIndex = 19
        '
        'Label31
        '
        Me.Label31.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(219, 454)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(104, 13)
        Me.Label31.TabIndex = 15
        Me.Label31.Text = "Registros por página"
        Me.Label31.Visible = False
        '
        'TxtN
        '
        Me.TxtN.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.TxtN.Location = New System.Drawing.Point(359, 450)
        Me.TxtN.Name = "TxtN"
        Me.TxtN.Size = New System.Drawing.Size(44, 20)
        Me.TxtN.TabIndex = 14
        Me.TxtN.Visible = False
        '
        'BtnPaginar
        '
        Me.BtnPaginar.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.BtnPaginar.Location = New System.Drawing.Point(409, 448)
        Me.BtnPaginar.Name = "BtnPaginar"
        Me.BtnPaginar.Size = New System.Drawing.Size(75, 23)
        Me.BtnPaginar.TabIndex = 13
        Me.BtnPaginar.Text = "Asignar"
        Me.BtnPaginar.UseVisualStyleBackColor = True
        Me.BtnPaginar.Visible = False
        '
        'lbltot
        '
        Me.lbltot.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbltot.AutoSize = True
        Me.lbltot.Location = New System.Drawing.Point(786, 456)
        Me.lbltot.Name = "lbltot"
        Me.lbltot.Size = New System.Drawing.Size(13, 13)
        Me.lbltot.TabIndex = 12
        Me.lbltot.Text = ".."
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
        'pgbProgreso
        '
        Me.pgbProgreso.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pgbProgreso.Location = New System.Drawing.Point(560, 454)
        Me.pgbProgreso.Name = "pgbProgreso"
        Me.pgbProgreso.Size = New System.Drawing.Size(371, 16)
        Me.pgbProgreso.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.pgbProgreso.TabIndex = 10
        Me.pgbProgreso.Visible = False
        '
        'dgrdTemp
        '
        Me.dgrdTemp.AllowUserToDeleteRows = False
        Me.dgrdTemp.AllowUserToResizeRows = False
        DataGridViewCellStyle13.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.dgrdTemp.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle13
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
        'lblIndex
        '
        Me.lblIndex.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblIndex.AutoSize = True
        Me.lblIndex.Location = New System.Drawing.Point(895, 7)
        Me.lblIndex.Name = "lblIndex"
        Me.lblIndex.Size = New System.Drawing.Size(39, 13)
        Me.lblIndex.TabIndex = 6
        Me.lblIndex.Text = "Label1"
        Me.lblIndex.Visible = False
        '
        'lblRegistros
        '
        Me.lblRegistros.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblRegistros.AutoSize = True
        Me.lblRegistros.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRegistros.Location = New System.Drawing.Point(3, 456)
        Me.lblRegistros.Name = "lblRegistros"
        Me.lblRegistros.Size = New System.Drawing.Size(84, 15)
        Me.lblRegistros.TabIndex = 9
        Me.lblRegistros.Text = "lblRegistros"
        Me.lblRegistros.Visible = False
        '
        'Grid
        '
        Me.Grid.AllowUserToAddRows = False
        Me.Grid.AllowUserToDeleteRows = False
        Me.Grid.AllowUserToResizeRows = False
        DataGridViewCellStyle14.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Grid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle14
        Me.Grid.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Grid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.Grid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Grid.Location = New System.Drawing.Point(6, 60)
        Me.Grid.Name = "Grid"
        Me.Grid.ReadOnly = True
        Me.Grid.RowHeadersWidth = 30
        Me.Grid.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.Grid.RowTemplate.Height = 17
        Me.Grid.Size = New System.Drawing.Size(928, 388)
        Me.Grid.TabIndex = 7
        '
        'tlbToolbar
        '
        Me.tlbToolbar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbSep1, Me.tsbSalir, Me.tsbSep3, Me.tsbSep4, Me.tsbNavLast, Me.tsbNavNext, Me.tsbNavPrev, Me.tsbNavFirst})
        Me.tlbToolbar.Location = New System.Drawing.Point(0, 0)
        Me.tlbToolbar.Name = "tlbToolbar"
        Me.tlbToolbar.Size = New System.Drawing.Size(972, 38)
        Me.tlbToolbar.TabIndex = 6
        '
        'tsbSep1
        '
        Me.tsbSep1.Name = "tsbSep1"
        Me.tsbSep1.Size = New System.Drawing.Size(6, 38)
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
        'tsbNavLast
        '
        Me.tsbNavLast.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbNavLast.Image = CType(resources.GetObject("tsbNavLast.Image"), System.Drawing.Image)
        Me.tsbNavLast.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbNavLast.Name = "tsbNavLast"
        Me.tsbNavLast.Size = New System.Drawing.Size(47, 35)
        Me.tsbNavLast.Text = "Último"
        Me.tsbNavLast.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsbNavLast.ToolTipText = "Ultimo"
        Me.tsbNavLast.Visible = False
        '
        'tsbNavNext
        '
        Me.tsbNavNext.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbNavNext.Image = CType(resources.GetObject("tsbNavNext.Image"), System.Drawing.Image)
        Me.tsbNavNext.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbNavNext.Name = "tsbNavNext"
        Me.tsbNavNext.Size = New System.Drawing.Size(60, 35)
        Me.tsbNavNext.Text = "Siguiente"
        Me.tsbNavNext.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsbNavNext.ToolTipText = "Siguiente"
        Me.tsbNavNext.Visible = False
        '
        'tsbNavPrev
        '
        Me.tsbNavPrev.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbNavPrev.Image = CType(resources.GetObject("tsbNavPrev.Image"), System.Drawing.Image)
        Me.tsbNavPrev.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbNavPrev.Name = "tsbNavPrev"
        Me.tsbNavPrev.Size = New System.Drawing.Size(54, 35)
        Me.tsbNavPrev.Text = "Anterior"
        Me.tsbNavPrev.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsbNavPrev.ToolTipText = "Anterior"
        Me.tsbNavPrev.Visible = False
        '
        'tsbNavFirst
        '
        Me.tsbNavFirst.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbNavFirst.Image = CType(resources.GetObject("tsbNavFirst.Image"), System.Drawing.Image)
        Me.tsbNavFirst.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbNavFirst.Name = "tsbNavFirst"
        Me.tsbNavFirst.Size = New System.Drawing.Size(53, 35)
        Me.tsbNavFirst.Text = "Primero"
        Me.tsbNavFirst.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsbNavFirst.ToolTipText = "Primero"
        Me.tsbNavFirst.Visible = False
        '
        'frmRefaccionessalas
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(972, 525)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.tlbToolbar)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmRefaccionessalas"
        Me.Text = "Refacciones en salas"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.dgrdTemp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tlbToolbar.ResumeLayout(False)
        Me.tlbToolbar.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents txtBusquedagrid As System.Windows.Forms.TextBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents TxtN As System.Windows.Forms.TextBox
    Friend WithEvents BtnPaginar As System.Windows.Forms.Button
    Friend WithEvents lbltot As System.Windows.Forms.Label
    Friend WithEvents lblContador As System.Windows.Forms.Label
    Friend WithEvents pgbProgreso As System.Windows.Forms.ProgressBar
    Friend WithEvents dgrdTemp As System.Windows.Forms.DataGridView
    Friend WithEvents lblIndex As System.Windows.Forms.Label
    Friend WithEvents lblRegistros As System.Windows.Forms.Label
    Friend WithEvents Grid As System.Windows.Forms.DataGridView
    Public WithEvents tlbToolbar As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSep3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbSep4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbNavLast As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbNavNext As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbNavPrev As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbNavFirst As System.Windows.Forms.ToolStripButton
End Class
