<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmcambiosrefacciones
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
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

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmcambiosrefacciones))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lblant = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblNew = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.tlbToolbar = New System.Windows.Forms.ToolStrip()
        Me.btnOmitir = New System.Windows.Forms.ToolStripButton()
        Me.btnAplicar = New System.Windows.Forms.ToolStripButton()
        Me.tsbSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbSalir = New System.Windows.Forms.ToolStripButton()
        Me.tsbSep3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbExportarListado = New System.Windows.Forms.ToolStripButton()
        Me.Grid = New System.Windows.Forms.DataGridView()
        Me.Busqueda = New System.Windows.Forms.GroupBox()
        Me.chectodos = New System.Windows.Forms.CheckBox()
        Me.rbnatendida = New System.Windows.Forms.RadioButton()
        Me.rbatendida = New System.Windows.Forms.RadioButton()
        Me.btnConsultar = New System.Windows.Forms.Button()
        Me.dti = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dtf = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.GroupBox1.SuspendLayout()
        Me.tlbToolbar.SuspendLayout()
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Busqueda.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.lblant)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.lblNew)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Location = New System.Drawing.Point(643, 193)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(155, 256)
        Me.GroupBox1.TabIndex = 82
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Detalles de Selección"
        '
        'lblant
        '
        Me.lblant.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblant.Location = New System.Drawing.Point(6, 138)
        Me.lblant.Name = "lblant"
        Me.lblant.Size = New System.Drawing.Size(143, 94)
        Me.lblant.TabIndex = 5
        Me.lblant.Text = ".."
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(42, 123)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(69, 13)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Dato Anterior"
        '
        'lblNew
        '
        Me.lblNew.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNew.Location = New System.Drawing.Point(6, 30)
        Me.lblNew.Name = "lblNew"
        Me.lblNew.Size = New System.Drawing.Size(143, 94)
        Me.lblNew.TabIndex = 3
        Me.lblNew.Text = ".."
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(42, 16)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(65, 13)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "Dato Nuevo"
        '
        'tlbToolbar
        '
        Me.tlbToolbar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnOmitir, Me.btnAplicar, Me.tsbSep1, Me.tsbSalir, Me.tsbSep3, Me.tsbExportarListado})
        Me.tlbToolbar.Location = New System.Drawing.Point(0, 0)
        Me.tlbToolbar.Name = "tlbToolbar"
        Me.tlbToolbar.Size = New System.Drawing.Size(839, 38)
        Me.tlbToolbar.TabIndex = 81
        '
        'btnOmitir
        '
        Me.btnOmitir.Image = CType(resources.GetObject("btnOmitir.Image"), System.Drawing.Image)
        Me.btnOmitir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnOmitir.Name = "btnOmitir"
        Me.btnOmitir.Size = New System.Drawing.Size(107, 35)
        Me.btnOmitir.Text = "Omitir Incidencias"
        Me.btnOmitir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnOmitir.Visible = False
        '
        'btnAplicar
        '
        Me.btnAplicar.Image = CType(resources.GetObject("btnAplicar.Image"), System.Drawing.Image)
        Me.btnAplicar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnAplicar.Name = "btnAplicar"
        Me.btnAplicar.Size = New System.Drawing.Size(110, 35)
        Me.btnAplicar.Text = "Aplicar Incidencias"
        Me.btnAplicar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnAplicar.Visible = False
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
        'tsbExportarListado
        '
        Me.tsbExportarListado.Image = CType(resources.GetObject("tsbExportarListado.Image"), System.Drawing.Image)
        Me.tsbExportarListado.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbExportarListado.Name = "tsbExportarListado"
        Me.tsbExportarListado.Size = New System.Drawing.Size(49, 35)
        Me.tsbExportarListado.Text = "Listado"
        Me.tsbExportarListado.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Grid
        '
        Me.Grid.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Grid.AllowUserToAddRows = False
        Me.Grid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Grid.Location = New System.Drawing.Point(13, 144)
        Me.Grid.Name = "Grid"
        Me.Grid.Size = New System.Drawing.Size(785, 305)
        Me.Grid.TabIndex = 80
        '
        'Busqueda
        '
        Me.Busqueda.Controls.Add(Me.chectodos)
        Me.Busqueda.Controls.Add(Me.rbnatendida)
        Me.Busqueda.Controls.Add(Me.rbatendida)
        Me.Busqueda.Controls.Add(Me.btnConsultar)
        Me.Busqueda.Controls.Add(Me.dti)
        Me.Busqueda.Controls.Add(Me.Label2)
        Me.Busqueda.Controls.Add(Me.dtf)
        Me.Busqueda.Controls.Add(Me.Label1)
        Me.Busqueda.Location = New System.Drawing.Point(12, 73)
        Me.Busqueda.Name = "Busqueda"
        Me.Busqueda.Size = New System.Drawing.Size(786, 65)
        Me.Busqueda.TabIndex = 79
        Me.Busqueda.TabStop = False
        Me.Busqueda.Text = "Busqueda"
        '
        'chectodos
        '
        Me.chectodos.AutoSize = True
        Me.chectodos.Checked = True
        Me.chectodos.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chectodos.Enabled = False
        Me.chectodos.Location = New System.Drawing.Point(520, 15)
        Me.chectodos.Name = "chectodos"
        Me.chectodos.Size = New System.Drawing.Size(121, 17)
        Me.chectodos.TabIndex = 66
        Me.chectodos.Text = "Incluir Todos lo tags"
        Me.chectodos.UseVisualStyleBackColor = True
        '
        'rbnatendida
        '
        Me.rbnatendida.AutoSize = True
        Me.rbnatendida.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbnatendida.Location = New System.Drawing.Point(531, 38)
        Me.rbnatendida.Name = "rbnatendida"
        Me.rbnatendida.Size = New System.Drawing.Size(110, 19)
        Me.rbnatendida.TabIndex = 65
        Me.rbnatendida.Text = "No Atendidas"
        Me.rbnatendida.UseVisualStyleBackColor = True
        '
        'rbatendida
        '
        Me.rbatendida.AutoSize = True
        Me.rbatendida.Checked = True
        Me.rbatendida.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbatendida.Location = New System.Drawing.Point(417, 38)
        Me.rbatendida.Name = "rbatendida"
        Me.rbatendida.Size = New System.Drawing.Size(88, 19)
        Me.rbatendida.TabIndex = 64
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
        Me.btnConsultar.Location = New System.Drawing.Point(662, 19)
        Me.btnConsultar.Name = "btnConsultar"
        Me.btnConsultar.Size = New System.Drawing.Size(106, 38)
        Me.btnConsultar.TabIndex = 63
        Me.btnConsultar.Text = "Consultar"
        Me.btnConsultar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnConsultar.UseVisualStyleBackColor = False
        '
        'dti
        '
        Me.dti.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dti.Location = New System.Drawing.Point(6, 38)
        Me.dti.Name = "dti"
        Me.dti.Size = New System.Drawing.Size(146, 20)
        Me.dti.TabIndex = 52
        Me.dti.Value = New Date(2015, 5, 20, 0, 0, 0, 0)
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(197, 18)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(86, 15)
        Me.Label2.TabIndex = 55
        Me.Label2.Text = "Fecha Final:"
        '
        'dtf
        '
        Me.dtf.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtf.Location = New System.Drawing.Point(194, 36)
        Me.dtf.Name = "dtf"
        Me.dtf.Size = New System.Drawing.Size(146, 20)
        Me.dtf.TabIndex = 53
        Me.dtf.Value = New Date(2015, 5, 20, 14, 29, 0, 0)
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(6, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(93, 15)
        Me.Label1.TabIndex = 54
        Me.Label1.Text = "Fecha Inicial:"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(160, 47)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(544, 20)
        Me.TextBox1.TabIndex = 83
        Me.TextBox1.Visible = False
        '
        'frmcambiosrefacciones
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(839, 465)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.tlbToolbar)
        Me.Controls.Add(Me.Grid)
        Me.Controls.Add(Me.Busqueda)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "frmcambiosrefacciones"
        Me.Text = "Autorización de cambios en refacciones"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.tlbToolbar.ResumeLayout(False)
        Me.tlbToolbar.PerformLayout()
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Busqueda.ResumeLayout(False)
        Me.Busqueda.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblNew As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents tlbToolbar As System.Windows.Forms.ToolStrip
    Friend WithEvents btnOmitir As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnAplicar As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSep3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbExportarListado As System.Windows.Forms.ToolStripButton
    Friend WithEvents Grid As System.Windows.Forms.DataGridView
    Friend WithEvents Busqueda As System.Windows.Forms.GroupBox
    Friend WithEvents chectodos As System.Windows.Forms.CheckBox
    Friend WithEvents rbnatendida As System.Windows.Forms.RadioButton
    Friend WithEvents rbatendida As System.Windows.Forms.RadioButton
    Friend WithEvents btnConsultar As System.Windows.Forms.Button
    Friend WithEvents dti As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dtf As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblant As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
End Class
