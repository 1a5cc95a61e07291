<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Insidencias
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Insidencias))
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dtf = New System.Windows.Forms.DateTimePicker()
        Me.dti = New System.Windows.Forms.DateTimePicker()
        Me.Busqueda = New System.Windows.Forms.GroupBox()
        Me.chectodos = New System.Windows.Forms.CheckBox()
        Me.rbnatendida = New System.Windows.Forms.RadioButton()
        Me.rbatendida = New System.Windows.Forms.RadioButton()
        Me.btnConsultar = New System.Windows.Forms.Button()
        Me.xTag = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Grid = New System.Windows.Forms.DataGridView()
        Me.tlbToolbar = New System.Windows.Forms.ToolStrip()
        Me.btnOmitir = New System.Windows.Forms.ToolStripButton()
        Me.btnAplicar = New System.Windows.Forms.ToolStripButton()
        Me.tsbSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbSalir = New System.Windows.Forms.ToolStripButton()
        Me.tsbSep3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbExportarListado = New System.Windows.Forms.ToolStripButton()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lblNew = New System.Windows.Forms.Label()
        Me.lblAnt = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Busqueda.SuspendLayout()
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tlbToolbar.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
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
        'dtf
        '
        Me.dtf.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtf.Location = New System.Drawing.Point(194, 36)
        Me.dtf.Name = "dtf"
        Me.dtf.Size = New System.Drawing.Size(146, 20)
        Me.dtf.TabIndex = 53
        Me.dtf.Value = New Date(2015, 5, 20, 14, 29, 0, 0)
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
        Me.Busqueda.Location = New System.Drawing.Point(12, 58)
        Me.Busqueda.Name = "Busqueda"
        Me.Busqueda.Size = New System.Drawing.Size(786, 65)
        Me.Busqueda.TabIndex = 56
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
        'xTag
        '
        Me.xTag.Location = New System.Drawing.Point(625, 363)
        Me.xTag.Name = "xTag"
        Me.xTag.Size = New System.Drawing.Size(115, 20)
        Me.xTag.TabIndex = 57
        Me.xTag.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(622, 345)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(35, 15)
        Me.Label3.TabIndex = 56
        Me.Label3.Text = "Tag:"
        Me.Label3.Visible = False
        '
        'Grid
        '
        Me.Grid.AllowUserToAddRows = False
        Me.Grid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Grid.Location = New System.Drawing.Point(13, 129)
        Me.Grid.Name = "Grid"
        Me.Grid.Size = New System.Drawing.Size(623, 305)
        Me.Grid.TabIndex = 66
        '
        'tlbToolbar
        '
        Me.tlbToolbar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnOmitir, Me.btnAplicar, Me.tsbSep1, Me.tsbSalir, Me.tsbSep3, Me.tsbExportarListado})
        Me.tlbToolbar.Location = New System.Drawing.Point(0, 0)
        Me.tlbToolbar.Name = "tlbToolbar"
        Me.tlbToolbar.Size = New System.Drawing.Size(798, 38)
        Me.tlbToolbar.TabIndex = 76
        '
        'btnOmitir
        '
        Me.btnOmitir.Image = CType(resources.GetObject("btnOmitir.Image"), System.Drawing.Image)
        Me.btnOmitir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnOmitir.Name = "btnOmitir"
        Me.btnOmitir.Size = New System.Drawing.Size(107, 35)
        Me.btnOmitir.Text = "Omitir Incidencias"
        Me.btnOmitir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'btnAplicar
        '
        Me.btnAplicar.Image = CType(resources.GetObject("btnAplicar.Image"), System.Drawing.Image)
        Me.btnAplicar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnAplicar.Name = "btnAplicar"
        Me.btnAplicar.Size = New System.Drawing.Size(110, 35)
        Me.btnAplicar.Text = "Aplicar Incidencias"
        Me.btnAplicar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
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
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Location = New System.Drawing.Point(12, 440)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(110, 17)
        Me.CheckBox2.TabIndex = 77
        Me.CheckBox2.Text = "Seleccionar Todo"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lblNew)
        Me.GroupBox1.Controls.Add(Me.lblAnt)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Location = New System.Drawing.Point(643, 129)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(155, 137)
        Me.GroupBox1.TabIndex = 78
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Detalles de Selección"
        '
        'lblNew
        '
        Me.lblNew.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNew.Location = New System.Drawing.Point(6, 88)
        Me.lblNew.Name = "lblNew"
        Me.lblNew.Size = New System.Drawing.Size(143, 38)
        Me.lblNew.TabIndex = 3
        Me.lblNew.Text = ".."
        Me.lblNew.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblAnt
        '
        Me.lblAnt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAnt.Location = New System.Drawing.Point(6, 29)
        Me.lblAnt.Name = "lblAnt"
        Me.lblAnt.Size = New System.Drawing.Size(143, 38)
        Me.lblAnt.TabIndex = 2
        Me.lblAnt.Text = ".."
        Me.lblAnt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(43, 75)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(65, 13)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "Dato Nuevo"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(41, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(69, 13)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Dato Anterior"
        '
        'Insidencias
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(798, 463)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.CheckBox2)
        Me.Controls.Add(Me.tlbToolbar)
        Me.Controls.Add(Me.Grid)
        Me.Controls.Add(Me.Busqueda)
        Me.Controls.Add(Me.xTag)
        Me.Controls.Add(Me.Label3)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Insidencias"
        Me.Text = "Insidencias"
        Me.Busqueda.ResumeLayout(False)
        Me.Busqueda.PerformLayout()
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tlbToolbar.ResumeLayout(False)
        Me.tlbToolbar.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents dtf As DateTimePicker
    Friend WithEvents dti As DateTimePicker
    Friend WithEvents Busqueda As GroupBox
    Friend WithEvents xTag As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents btnConsultar As Button
    Friend WithEvents Grid As DataGridView
    Public WithEvents tlbToolbar As ToolStrip
    Friend WithEvents btnAplicar As ToolStripButton
    Friend WithEvents tsbSep1 As ToolStripSeparator
    Friend WithEvents tsbSalir As ToolStripButton
    Friend WithEvents tsbSep3 As ToolStripSeparator
    Friend WithEvents rbnatendida As RadioButton
    Friend WithEvents rbatendida As RadioButton
    Friend WithEvents chectodos As CheckBox
    Friend WithEvents CheckBox2 As CheckBox
    Friend WithEvents btnOmitir As ToolStripButton
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents lblNew As Label
    Friend WithEvents lblAnt As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents tsbExportarListado As ToolStripButton
End Class
