<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class erpagendar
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(erpagendar))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lblTot = New System.Windows.Forms.Label()
        Me.Grid = New System.Windows.Forms.DataGridView()
        Me.isuser = New System.Windows.Forms.CheckBox()
        Me.txtuser = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.minutos = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.horas = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.fecha = New System.Windows.Forms.MonthCalendar()
        Me.iscontacto = New System.Windows.Forms.CheckBox()
        Me.txtcontactos = New System.Windows.Forms.ComboBox()
        Me.isproyecto = New System.Windows.Forms.CheckBox()
        Me.txtproyectos = New System.Windows.Forms.ComboBox()
        Me.txttarea = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtclientes = New System.Windows.Forms.ComboBox()
        Me.tlbToolbar = New System.Windows.Forms.ToolStrip()
        Me.tsbNuevo = New System.Windows.Forms.ToolStripButton()
        Me.tsbCancelar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbSalir = New System.Windows.Forms.ToolStripButton()
        Me.tsbSep3 = New System.Windows.Forms.ToolStripSeparator()
        Me.GroupBox1.SuspendLayout()
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.minutos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.horas, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tlbToolbar.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.GroupBox1.Controls.Add(Me.lblTot)
        Me.GroupBox1.Controls.Add(Me.Grid)
        Me.GroupBox1.Controls.Add(Me.isuser)
        Me.GroupBox1.Controls.Add(Me.txtuser)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.minutos)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.horas)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.fecha)
        Me.GroupBox1.Controls.Add(Me.iscontacto)
        Me.GroupBox1.Controls.Add(Me.txtcontactos)
        Me.GroupBox1.Controls.Add(Me.isproyecto)
        Me.GroupBox1.Controls.Add(Me.txtproyectos)
        Me.GroupBox1.Controls.Add(Me.txttarea)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.txtclientes)
        Me.GroupBox1.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.GroupBox1.Location = New System.Drawing.Point(12, 46)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(545, 440)
        Me.GroupBox1.TabIndex = 142
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Datos"
        '
        'lblTot
        '
        Me.lblTot.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTot.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTot.Location = New System.Drawing.Point(439, 422)
        Me.lblTot.Name = "lblTot"
        Me.lblTot.Size = New System.Drawing.Size(100, 14)
        Me.lblTot.TabIndex = 153
        Me.lblTot.Text = ".."
        Me.lblTot.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Grid
        '
        Me.Grid.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Grid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Grid.Location = New System.Drawing.Point(12, 200)
        Me.Grid.Name = "Grid"
        Me.Grid.Size = New System.Drawing.Size(527, 219)
        Me.Grid.TabIndex = 152
        '
        'isuser
        '
        Me.isuser.AutoSize = True
        Me.isuser.Location = New System.Drawing.Point(224, 100)
        Me.isuser.Name = "isuser"
        Me.isuser.Size = New System.Drawing.Size(73, 17)
        Me.isuser.TabIndex = 150
        Me.isuser.Text = "Asignar a:"
        Me.isuser.UseVisualStyleBackColor = True
        '
        'txtuser
        '
        Me.txtuser.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtuser.FormattingEnabled = True
        Me.txtuser.Location = New System.Drawing.Point(311, 99)
        Me.txtuser.Name = "txtuser"
        Me.txtuser.Size = New System.Drawing.Size(228, 21)
        Me.txtuser.TabIndex = 149
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label4.Location = New System.Drawing.Point(439, 177)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(35, 13)
        Me.Label4.TabIndex = 148
        Me.Label4.Text = "Horas"
        '
        'minutos
        '
        Me.minutos.Location = New System.Drawing.Point(390, 174)
        Me.minutos.Maximum = New Decimal(New Integer() {60, 0, 0, 0})
        Me.minutos.Name = "minutos"
        Me.minutos.Size = New System.Drawing.Size(45, 20)
        Me.minutos.TabIndex = 147
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label3.Location = New System.Drawing.Point(377, 177)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(10, 13)
        Me.Label3.TabIndex = 146
        Me.Label3.Text = ":"
        '
        'horas
        '
        Me.horas.Location = New System.Drawing.Point(329, 174)
        Me.horas.Maximum = New Decimal(New Integer() {24, 0, 0, 0})
        Me.horas.Name = "horas"
        Me.horas.Size = New System.Drawing.Size(45, 20)
        Me.horas.TabIndex = 145
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label1.Location = New System.Drawing.Point(221, 177)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(107, 13)
        Me.Label1.TabIndex = 144
        Me.Label1.Text = "Hora de recordatorio:"
        '
        'fecha
        '
        Me.fecha.Location = New System.Drawing.Point(12, 27)
        Me.fecha.MaxSelectionCount = 1
        Me.fecha.Name = "fecha"
        Me.fecha.TabIndex = 143
        '
        'iscontacto
        '
        Me.iscontacto.AutoSize = True
        Me.iscontacto.Location = New System.Drawing.Point(224, 73)
        Me.iscontacto.Name = "iscontacto"
        Me.iscontacto.Size = New System.Drawing.Size(72, 17)
        Me.iscontacto.TabIndex = 142
        Me.iscontacto.Text = "Contacto:"
        Me.iscontacto.UseVisualStyleBackColor = True
        '
        'txtcontactos
        '
        Me.txtcontactos.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtcontactos.FormattingEnabled = True
        Me.txtcontactos.Location = New System.Drawing.Point(311, 72)
        Me.txtcontactos.Name = "txtcontactos"
        Me.txtcontactos.Size = New System.Drawing.Size(228, 21)
        Me.txtcontactos.TabIndex = 141
        '
        'isproyecto
        '
        Me.isproyecto.AutoSize = True
        Me.isproyecto.Location = New System.Drawing.Point(224, 46)
        Me.isproyecto.Name = "isproyecto"
        Me.isproyecto.Size = New System.Drawing.Size(85, 17)
        Me.isproyecto.TabIndex = 132
        Me.isproyecto.Text = "Es proyecto:"
        Me.isproyecto.UseVisualStyleBackColor = True
        '
        'txtproyectos
        '
        Me.txtproyectos.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtproyectos.FormattingEnabled = True
        Me.txtproyectos.Location = New System.Drawing.Point(311, 45)
        Me.txtproyectos.Name = "txtproyectos"
        Me.txtproyectos.Size = New System.Drawing.Size(228, 21)
        Me.txtproyectos.TabIndex = 131
        '
        'txttarea
        '
        Me.txttarea.Location = New System.Drawing.Point(311, 124)
        Me.txttarea.Multiline = True
        Me.txttarea.Name = "txttarea"
        Me.txttarea.Size = New System.Drawing.Size(228, 44)
        Me.txttarea.TabIndex = 126
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label2.Location = New System.Drawing.Point(221, 124)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(88, 13)
        Me.Label2.TabIndex = 125
        Me.Label2.Text = "Tarea a Realizar:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label8.Location = New System.Drawing.Point(221, 22)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(42, 13)
        Me.Label8.TabIndex = 117
        Me.Label8.Text = "Cliente:"
        '
        'txtclientes
        '
        Me.txtclientes.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtclientes.FormattingEnabled = True
        Me.txtclientes.Location = New System.Drawing.Point(311, 19)
        Me.txtclientes.Name = "txtclientes"
        Me.txtclientes.Size = New System.Drawing.Size(228, 21)
        Me.txtclientes.TabIndex = 116
        '
        'tlbToolbar
        '
        Me.tlbToolbar.BackColor = System.Drawing.Color.Gray
        Me.tlbToolbar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbNuevo, Me.tsbCancelar, Me.ToolStripSeparator1, Me.tsbSalir, Me.tsbSep3})
        Me.tlbToolbar.Location = New System.Drawing.Point(0, 0)
        Me.tlbToolbar.Name = "tlbToolbar"
        Me.tlbToolbar.Size = New System.Drawing.Size(569, 38)
        Me.tlbToolbar.TabIndex = 143
        '
        'tsbNuevo
        '
        Me.tsbNuevo.BackColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(50, Byte), Integer), CType(CType(50, Byte), Integer))
        Me.tsbNuevo.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.tsbNuevo.Image = CType(resources.GetObject("tsbNuevo.Image"), System.Drawing.Image)
        Me.tsbNuevo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbNuevo.Name = "tsbNuevo"
        Me.tsbNuevo.Size = New System.Drawing.Size(52, 35)
        Me.tsbNuevo.Tag = "62"
        Me.tsbNuevo.Text = "Aceptar"
        Me.tsbNuevo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbCancelar
        '
        Me.tsbCancelar.BackColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.tsbCancelar.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.tsbCancelar.Image = CType(resources.GetObject("tsbCancelar.Image"), System.Drawing.Image)
        Me.tsbCancelar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbCancelar.Name = "tsbCancelar"
        Me.tsbCancelar.Size = New System.Drawing.Size(57, 35)
        Me.tsbCancelar.Text = "Cancelar"
        Me.tsbCancelar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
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
        'erpagendar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.ClientSize = New System.Drawing.Size(569, 498)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.tlbToolbar)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "erpagendar"
        Me.Text = "Agendar recordatorio"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.minutos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.horas, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tlbToolbar.ResumeLayout(False)
        Me.tlbToolbar.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents iscontacto As CheckBox
    Friend WithEvents txtcontactos As ComboBox
    Friend WithEvents isproyecto As CheckBox
    Friend WithEvents txtproyectos As ComboBox
    Friend WithEvents txttarea As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents txtclientes As ComboBox
    Public WithEvents tlbToolbar As ToolStrip
    Friend WithEvents tsbNuevo As ToolStripButton
    Friend WithEvents tsbCancelar As ToolStripButton
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents tsbSalir As ToolStripButton
    Friend WithEvents tsbSep3 As ToolStripSeparator
    Friend WithEvents Label4 As Label
    Friend WithEvents minutos As NumericUpDown
    Friend WithEvents Label3 As Label
    Friend WithEvents horas As NumericUpDown
    Friend WithEvents Label1 As Label
    Friend WithEvents fecha As MonthCalendar
    Friend WithEvents isuser As CheckBox
    Friend WithEvents txtuser As ComboBox
    Friend WithEvents Grid As DataGridView
    Friend WithEvents lblTot As Label
End Class
