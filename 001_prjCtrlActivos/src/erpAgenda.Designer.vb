<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class erpAgenda
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(erpAgenda))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lblTot = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Grid = New System.Windows.Forms.DataGridView()
        Me.txttarea = New System.Windows.Forms.TextBox()
        Me.istexto = New System.Windows.Forms.RadioButton()
        Me.cmdBusquedaNext = New System.Windows.Forms.Button()
        Me.isposterior = New System.Windows.Forms.RadioButton()
        Me.ismes = New System.Windows.Forms.RadioButton()
        Me.isdia = New System.Windows.Forms.RadioButton()
        Me.isclientes = New System.Windows.Forms.RadioButton()
        Me.fecha = New System.Windows.Forms.MonthCalendar()
        Me.txtcliente = New System.Windows.Forms.ComboBox()
        Me.tlbToolbar = New System.Windows.Forms.ToolStrip()
        Me.tsbNuevo = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbSalir = New System.Windows.Forms.ToolStripButton()
        Me.tsbSep3 = New System.Windows.Forms.ToolStripSeparator()
        Me.GroupBox1.SuspendLayout()
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tlbToolbar.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.GroupBox1.Controls.Add(Me.lblTot)
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Controls.Add(Me.Grid)
        Me.GroupBox1.Controls.Add(Me.txttarea)
        Me.GroupBox1.Controls.Add(Me.istexto)
        Me.GroupBox1.Controls.Add(Me.cmdBusquedaNext)
        Me.GroupBox1.Controls.Add(Me.isposterior)
        Me.GroupBox1.Controls.Add(Me.ismes)
        Me.GroupBox1.Controls.Add(Me.isdia)
        Me.GroupBox1.Controls.Add(Me.isclientes)
        Me.GroupBox1.Controls.Add(Me.fecha)
        Me.GroupBox1.Controls.Add(Me.txtcliente)
        Me.GroupBox1.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.GroupBox1.Location = New System.Drawing.Point(12, 53)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(817, 410)
        Me.GroupBox1.TabIndex = 144
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Consultar agenda"
        '
        'lblTot
        '
        Me.lblTot.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblTot.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTot.Location = New System.Drawing.Point(218, 383)
        Me.lblTot.Name = "lblTot"
        Me.lblTot.Size = New System.Drawing.Size(100, 14)
        Me.lblTot.TabIndex = 154
        Me.lblTot.Text = ".."
        Me.lblTot.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button1.Location = New System.Drawing.Point(701, 378)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(110, 26)
        Me.Button1.TabIndex = 152
        Me.Button1.Text = "Realizar evento"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Grid
        '
        Me.Grid.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Grid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Grid.Location = New System.Drawing.Point(221, 19)
        Me.Grid.Name = "Grid"
        Me.Grid.Size = New System.Drawing.Size(590, 358)
        Me.Grid.TabIndex = 151
        '
        'txttarea
        '
        Me.txttarea.Location = New System.Drawing.Point(7, 323)
        Me.txttarea.Name = "txttarea"
        Me.txttarea.Size = New System.Drawing.Size(208, 20)
        Me.txttarea.TabIndex = 150
        '
        'istexto
        '
        Me.istexto.AutoSize = True
        Me.istexto.Location = New System.Drawing.Point(6, 300)
        Me.istexto.Name = "istexto"
        Me.istexto.Size = New System.Drawing.Size(137, 17)
        Me.istexto.TabIndex = 149
        Me.istexto.Text = "Consultar texto en tarea"
        Me.istexto.UseVisualStyleBackColor = True
        '
        'cmdBusquedaNext
        '
        Me.cmdBusquedaNext.Image = CType(resources.GetObject("cmdBusquedaNext.Image"), System.Drawing.Image)
        Me.cmdBusquedaNext.Location = New System.Drawing.Point(147, 349)
        Me.cmdBusquedaNext.Name = "cmdBusquedaNext"
        Me.cmdBusquedaNext.Size = New System.Drawing.Size(68, 26)
        Me.cmdBusquedaNext.TabIndex = 148
        Me.cmdBusquedaNext.Text = "Buscar"
        Me.cmdBusquedaNext.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdBusquedaNext.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdBusquedaNext.UseVisualStyleBackColor = True
        '
        'isposterior
        '
        Me.isposterior.AutoSize = True
        Me.isposterior.Location = New System.Drawing.Point(7, 277)
        Me.isposterior.Name = "isposterior"
        Me.isposterior.Size = New System.Drawing.Size(123, 17)
        Me.isposterior.TabIndex = 147
        Me.isposterior.Text = "Consultar posteriores"
        Me.isposterior.UseVisualStyleBackColor = True
        '
        'ismes
        '
        Me.ismes.AutoSize = True
        Me.ismes.Location = New System.Drawing.Point(6, 254)
        Me.ismes.Name = "ismes"
        Me.ismes.Size = New System.Drawing.Size(91, 17)
        Me.ismes.TabIndex = 146
        Me.ismes.Text = "Consultar mes"
        Me.ismes.UseVisualStyleBackColor = True
        '
        'isdia
        '
        Me.isdia.AutoSize = True
        Me.isdia.Checked = True
        Me.isdia.Location = New System.Drawing.Point(6, 231)
        Me.isdia.Name = "isdia"
        Me.isdia.Size = New System.Drawing.Size(86, 17)
        Me.isdia.TabIndex = 145
        Me.isdia.TabStop = True
        Me.isdia.Text = "Consultar dia"
        Me.isdia.UseVisualStyleBackColor = True
        '
        'isclientes
        '
        Me.isclientes.AutoSize = True
        Me.isclientes.Location = New System.Drawing.Point(7, 183)
        Me.isclientes.Name = "isclientes"
        Me.isclientes.Size = New System.Drawing.Size(126, 17)
        Me.isclientes.TabIndex = 144
        Me.isclientes.Text = "Consultar por clientes"
        Me.isclientes.UseVisualStyleBackColor = True
        '
        'fecha
        '
        Me.fecha.Location = New System.Drawing.Point(15, 19)
        Me.fecha.Name = "fecha"
        Me.fecha.TabIndex = 143
        '
        'txtcliente
        '
        Me.txtcliente.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtcliente.FormattingEnabled = True
        Me.txtcliente.Location = New System.Drawing.Point(6, 204)
        Me.txtcliente.Name = "txtcliente"
        Me.txtcliente.Size = New System.Drawing.Size(209, 21)
        Me.txtcliente.TabIndex = 116
        '
        'tlbToolbar
        '
        Me.tlbToolbar.BackColor = System.Drawing.Color.Gray
        Me.tlbToolbar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbNuevo, Me.ToolStripSeparator1, Me.tsbSalir, Me.tsbSep3})
        Me.tlbToolbar.Location = New System.Drawing.Point(0, 0)
        Me.tlbToolbar.Name = "tlbToolbar"
        Me.tlbToolbar.Size = New System.Drawing.Size(841, 38)
        Me.tlbToolbar.TabIndex = 145
        '
        'tsbNuevo
        '
        Me.tsbNuevo.BackColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(50, Byte), Integer), CType(CType(50, Byte), Integer))
        Me.tsbNuevo.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.tsbNuevo.Image = CType(resources.GetObject("tsbNuevo.Image"), System.Drawing.Image)
        Me.tsbNuevo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbNuevo.Name = "tsbNuevo"
        Me.tsbNuevo.Size = New System.Drawing.Size(114, 35)
        Me.tsbNuevo.Tag = "62"
        Me.tsbNuevo.Text = "Nuevo recordatorio"
        Me.tsbNuevo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 38)
        '
        'tsbSalir
        '
        Me.tsbSalir.BackColor = System.Drawing.Color.FromArgb(CType(CType(110, Byte), Integer), CType(CType(110, Byte), Integer), CType(CType(110, Byte), Integer))
        Me.tsbSalir.ForeColor = System.Drawing.SystemColors.ControlLightLight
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
        'erpAgenda
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.ClientSize = New System.Drawing.Size(841, 480)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.tlbToolbar)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "erpAgenda"
        Me.Text = "Agenda programada"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tlbToolbar.ResumeLayout(False)
        Me.tlbToolbar.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents isposterior As System.Windows.Forms.RadioButton
    Friend WithEvents ismes As System.Windows.Forms.RadioButton
    Friend WithEvents isdia As System.Windows.Forms.RadioButton
    Friend WithEvents isclientes As System.Windows.Forms.RadioButton
    Friend WithEvents fecha As System.Windows.Forms.MonthCalendar
    Friend WithEvents txtcliente As System.Windows.Forms.ComboBox
    Public WithEvents tlbToolbar As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbNuevo As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSep3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents txttarea As System.Windows.Forms.TextBox
    Friend WithEvents istexto As System.Windows.Forms.RadioButton
    Friend WithEvents cmdBusquedaNext As System.Windows.Forms.Button
    Friend WithEvents Grid As System.Windows.Forms.DataGridView
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents lblTot As System.Windows.Forms.Label
End Class
