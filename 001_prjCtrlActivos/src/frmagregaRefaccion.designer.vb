<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmagregaRefaccion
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmagregaRefaccion))
        Me.tlbToolbar = New System.Windows.Forms.ToolStrip()
        Me.tsbExportarListado = New System.Windows.Forms.ToolStripButton()
        Me.tsbSep4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbSalir = New System.Windows.Forms.ToolStripButton()
        Me.tsbSep3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbNavNext = New System.Windows.Forms.ToolStripButton()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.txtModeloTerminal = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.rbna = New System.Windows.Forms.RadioButton()
        Me.rbno = New System.Windows.Forms.RadioButton()
        Me.rbsi = New System.Windows.Forms.RadioButton()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtdet = New System.Windows.Forms.TextBox()
        Me.checkcerrado = New System.Windows.Forms.CheckBox()
        Me.chllevaser = New System.Windows.Forms.CheckBox()
        Me.chisnew = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtmotivo = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.txtposicion = New System.Windows.Forms.ComboBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.txtpasillo = New System.Windows.Forms.ComboBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtcant = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtcondicion = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtlinea = New System.Windows.Forms.ComboBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.txtModelo = New System.Windows.Forms.ComboBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.txtMarca = New System.Windows.Forms.ComboBox()
        Me.txtDescripcion = New System.Windows.Forms.ComboBox()
        Me.txtObservaciones = New System.Windows.Forms.TextBox()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.txtTag = New System.Windows.Forms.TextBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.txtclave = New System.Windows.Forms.TextBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.txtserie = New System.Windows.Forms.TextBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.tlbToolbar.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'tlbToolbar
        '
        Me.tlbToolbar.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.tlbToolbar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbExportarListado, Me.tsbSep4, Me.tsbSalir, Me.tsbSep3, Me.tsbNavNext})
        Me.tlbToolbar.Location = New System.Drawing.Point(0, 0)
        Me.tlbToolbar.Name = "tlbToolbar"
        Me.tlbToolbar.Size = New System.Drawing.Size(842, 42)
        Me.tlbToolbar.TabIndex = 5
        '
        'tsbExportarListado
        '
        Me.tsbExportarListado.Image = CType(resources.GetObject("tsbExportarListado.Image"), System.Drawing.Image)
        Me.tsbExportarListado.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbExportarListado.Name = "tsbExportarListado"
        Me.tsbExportarListado.Size = New System.Drawing.Size(57, 39)
        Me.tsbExportarListado.Text = "Importar"
        Me.tsbExportarListado.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbSep4
        '
        Me.tsbSep4.Name = "tsbSep4"
        Me.tsbSep4.Size = New System.Drawing.Size(6, 42)
        '
        'tsbSalir
        '
        Me.tsbSalir.Image = CType(resources.GetObject("tsbSalir.Image"), System.Drawing.Image)
        Me.tsbSalir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSalir.Name = "tsbSalir"
        Me.tsbSalir.Size = New System.Drawing.Size(33, 39)
        Me.tsbSalir.Text = "Salir"
        Me.tsbSalir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbSep3
        '
        Me.tsbSep3.Name = "tsbSep3"
        Me.tsbSep3.Size = New System.Drawing.Size(6, 42)
        Me.tsbSep3.Visible = False
        '
        'tsbNavNext
        '
        Me.tsbNavNext.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbNavNext.Image = CType(resources.GetObject("tsbNavNext.Image"), System.Drawing.Image)
        Me.tsbNavNext.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbNavNext.Name = "tsbNavNext"
        Me.tsbNavNext.Size = New System.Drawing.Size(60, 39)
        Me.tsbNavNext.Text = "Siguiente"
        Me.tsbNavNext.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsbNavNext.ToolTipText = "Siguiente"
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.txtModeloTerminal)
        Me.GroupBox8.Controls.Add(Me.GroupBox1)
        Me.GroupBox8.Controls.Add(Me.Label5)
        Me.GroupBox8.Controls.Add(Me.Label6)
        Me.GroupBox8.Controls.Add(Me.txtdet)
        Me.GroupBox8.Controls.Add(Me.checkcerrado)
        Me.GroupBox8.Controls.Add(Me.chllevaser)
        Me.GroupBox8.Controls.Add(Me.chisnew)
        Me.GroupBox8.Controls.Add(Me.Label4)
        Me.GroupBox8.Controls.Add(Me.txtmotivo)
        Me.GroupBox8.Controls.Add(Me.Label34)
        Me.GroupBox8.Controls.Add(Me.txtposicion)
        Me.GroupBox8.Controls.Add(Me.Label35)
        Me.GroupBox8.Controls.Add(Me.txtpasillo)
        Me.GroupBox8.Controls.Add(Me.Button1)
        Me.GroupBox8.Controls.Add(Me.Label3)
        Me.GroupBox8.Controls.Add(Me.txtcant)
        Me.GroupBox8.Controls.Add(Me.Label2)
        Me.GroupBox8.Controls.Add(Me.txtcondicion)
        Me.GroupBox8.Controls.Add(Me.Label1)
        Me.GroupBox8.Controls.Add(Me.txtlinea)
        Me.GroupBox8.Controls.Add(Me.Label33)
        Me.GroupBox8.Controls.Add(Me.Label40)
        Me.GroupBox8.Controls.Add(Me.txtModelo)
        Me.GroupBox8.Controls.Add(Me.Label32)
        Me.GroupBox8.Controls.Add(Me.Label61)
        Me.GroupBox8.Controls.Add(Me.txtMarca)
        Me.GroupBox8.Controls.Add(Me.txtDescripcion)
        Me.GroupBox8.Controls.Add(Me.txtObservaciones)
        Me.GroupBox8.Controls.Add(Me.Label60)
        Me.GroupBox8.Controls.Add(Me.txtTag)
        Me.GroupBox8.Controls.Add(Me.Label48)
        Me.GroupBox8.Controls.Add(Me.txtclave)
        Me.GroupBox8.Controls.Add(Me.Label47)
        Me.GroupBox8.Controls.Add(Me.txtserie)
        Me.GroupBox8.Location = New System.Drawing.Point(12, 47)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(818, 316)
        Me.GroupBox8.TabIndex = 12
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Datos Carga Inicial"
        '
        'txtModeloTerminal
        '
        Me.txtModeloTerminal.Location = New System.Drawing.Point(41, 121)
        Me.txtModeloTerminal.Name = "txtModeloTerminal"
        Me.txtModeloTerminal.ReadOnly = True
        Me.txtModeloTerminal.Size = New System.Drawing.Size(272, 20)
        Me.txtModeloTerminal.TabIndex = 39
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rbna)
        Me.GroupBox1.Controls.Add(Me.rbno)
        Me.GroupBox1.Controls.Add(Me.rbsi)
        Me.GroupBox1.Location = New System.Drawing.Point(320, 195)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(171, 67)
        Me.GroupBox1.TabIndex = 36
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Llegó aviso?"
        '
        'rbna
        '
        Me.rbna.AutoSize = True
        Me.rbna.Location = New System.Drawing.Point(104, 27)
        Me.rbna.Name = "rbna"
        Me.rbna.Size = New System.Drawing.Size(40, 17)
        Me.rbna.TabIndex = 2
        Me.rbna.TabStop = True
        Me.rbna.Text = "NA"
        Me.rbna.UseVisualStyleBackColor = True
        '
        'rbno
        '
        Me.rbno.AutoSize = True
        Me.rbno.Location = New System.Drawing.Point(62, 27)
        Me.rbno.Name = "rbno"
        Me.rbno.Size = New System.Drawing.Size(41, 17)
        Me.rbno.TabIndex = 1
        Me.rbno.TabStop = True
        Me.rbno.Text = "NO"
        Me.rbno.UseVisualStyleBackColor = True
        '
        'rbsi
        '
        Me.rbsi.AutoSize = True
        Me.rbsi.Checked = True
        Me.rbsi.Location = New System.Drawing.Point(21, 27)
        Me.rbsi.Name = "rbsi"
        Me.rbsi.Size = New System.Drawing.Size(35, 17)
        Me.rbsi.TabIndex = 0
        Me.rbsi.TabStop = True
        Me.rbsi.Text = "SI"
        Me.rbsi.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(621, 230)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(48, 13)
        Me.Label5.TabIndex = 35
        Me.Label5.Text = "Detalles:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(38, 105)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(88, 13)
        Me.Label6.TabIndex = 37
        Me.Label6.Text = "Modelo Terminal:"
        '
        'txtdet
        '
        Me.txtdet.Location = New System.Drawing.Point(624, 246)
        Me.txtdet.Name = "txtdet"
        Me.txtdet.Size = New System.Drawing.Size(188, 20)
        Me.txtdet.TabIndex = 34
        '
        'checkcerrado
        '
        Me.checkcerrado.AutoSize = True
        Me.checkcerrado.Location = New System.Drawing.Point(515, 242)
        Me.checkcerrado.Name = "checkcerrado"
        Me.checkcerrado.Size = New System.Drawing.Size(104, 17)
        Me.checkcerrado.TabIndex = 33
        Me.checkcerrado.Text = "Reporte Cerrado"
        Me.checkcerrado.UseVisualStyleBackColor = True
        '
        'chllevaser
        '
        Me.chllevaser.AutoSize = True
        Me.chllevaser.Enabled = False
        Me.chllevaser.Location = New System.Drawing.Point(235, 44)
        Me.chllevaser.Name = "chllevaser"
        Me.chllevaser.Size = New System.Drawing.Size(77, 17)
        Me.chllevaser.TabIndex = 32
        Me.chllevaser.Text = "Lleva serie"
        Me.chllevaser.UseVisualStyleBackColor = True
        '
        'chisnew
        '
        Me.chisnew.AutoSize = True
        Me.chisnew.Enabled = False
        Me.chisnew.Location = New System.Drawing.Point(235, 22)
        Me.chisnew.Name = "chisnew"
        Me.chisnew.Size = New System.Drawing.Size(79, 17)
        Me.chisnew.TabIndex = 31
        Me.chisnew.Text = "Es Nueva?"
        Me.chisnew.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(621, 189)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(39, 13)
        Me.Label4.TabIndex = 25
        Me.Label4.Text = "Orden:"
        '
        'txtmotivo
        '
        Me.txtmotivo.Location = New System.Drawing.Point(624, 205)
        Me.txtmotivo.Name = "txtmotivo"
        Me.txtmotivo.Size = New System.Drawing.Size(188, 20)
        Me.txtmotivo.TabIndex = 12
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        Me.Label34.Location = New System.Drawing.Point(543, 125)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(50, 13)
        Me.Label34.TabIndex = 24
        Me.Label34.Text = "Posición:"
        '
        'txtposicion
        '
        Me.txtposicion.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtposicion.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.txtposicion.FormattingEnabled = True
        Me.txtposicion.Location = New System.Drawing.Point(601, 121)
        Me.txtposicion.Name = "txtposicion"
        Me.txtposicion.Size = New System.Drawing.Size(211, 21)
        Me.txtposicion.TabIndex = 29
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.BackColor = System.Drawing.Color.Transparent
        Me.Label35.Location = New System.Drawing.Point(512, 105)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(40, 13)
        Me.Label35.TabIndex = 22
        Me.Label35.Text = "Pasillo:"
        Me.Label35.Visible = False
        '
        'txtpasillo
        '
        Me.txtpasillo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtpasillo.FormattingEnabled = True
        Me.txtpasillo.Location = New System.Drawing.Point(541, 122)
        Me.txtpasillo.Name = "txtpasillo"
        Me.txtpasillo.Size = New System.Drawing.Size(105, 21)
        Me.txtpasillo.TabIndex = 28
        Me.txtpasillo.Visible = False
        '
        'Button1
        '
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.Location = New System.Drawing.Point(189, 38)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(29, 23)
        Me.Button1.TabIndex = 20
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(512, 190)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(52, 13)
        Me.Label3.TabIndex = 18
        Me.Label3.Text = "Cantidad:"
        '
        'txtcant
        '
        Me.txtcant.Location = New System.Drawing.Point(542, 206)
        Me.txtcant.Multiline = True
        Me.txtcant.Name = "txtcant"
        Me.txtcant.Size = New System.Drawing.Size(65, 19)
        Me.txtcant.TabIndex = 11
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(512, 146)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(57, 13)
        Me.Label2.TabIndex = 17
        Me.Label2.Text = "Condición:"
        '
        'txtcondicion
        '
        Me.txtcondicion.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtcondicion.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.txtcondicion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtcondicion.FormattingEnabled = True
        Me.txtcondicion.Location = New System.Drawing.Point(541, 162)
        Me.txtcondicion.Name = "txtcondicion"
        Me.txtcondicion.Size = New System.Drawing.Size(271, 21)
        Me.txtcondicion.TabIndex = 30
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(39, 66)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(36, 13)
        Me.Label1.TabIndex = 15
        Me.Label1.Text = "Linea:"
        '
        'txtlinea
        '
        Me.txtlinea.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtlinea.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.txtlinea.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtlinea.FormattingEnabled = True
        Me.txtlinea.Location = New System.Drawing.Point(42, 82)
        Me.txtlinea.Name = "txtlinea"
        Me.txtlinea.Size = New System.Drawing.Size(272, 21)
        Me.txtlinea.TabIndex = 24
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        Me.Label33.Location = New System.Drawing.Point(41, 224)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(45, 13)
        Me.Label33.TabIndex = 5
        Me.Label33.Text = "Modelo:"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.BackColor = System.Drawing.Color.Transparent
        Me.Label40.Location = New System.Drawing.Point(40, 142)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(66, 13)
        Me.Label40.TabIndex = 9
        Me.Label40.Text = "Descripción:"
        '
        'txtModelo
        '
        Me.txtModelo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtModelo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.txtModelo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtModelo.FormattingEnabled = True
        Me.txtModelo.Location = New System.Drawing.Point(43, 241)
        Me.txtModelo.Name = "txtModelo"
        Me.txtModelo.Size = New System.Drawing.Size(271, 21)
        Me.txtModelo.TabIndex = 27
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.BackColor = System.Drawing.Color.Transparent
        Me.Label32.Location = New System.Drawing.Point(40, 184)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(40, 13)
        Me.Label32.TabIndex = 3
        Me.Label32.Text = "Marca:"
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.BackColor = System.Drawing.Color.Transparent
        Me.Label61.Location = New System.Drawing.Point(512, 74)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(81, 13)
        Me.Label61.TabIndex = 9
        Me.Label61.Text = "Observaciones:"
        '
        'txtMarca
        '
        Me.txtMarca.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtMarca.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.txtMarca.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtMarca.FormattingEnabled = True
        Me.txtMarca.Location = New System.Drawing.Point(43, 202)
        Me.txtMarca.Name = "txtMarca"
        Me.txtMarca.Size = New System.Drawing.Size(271, 21)
        Me.txtMarca.TabIndex = 26
        '
        'txtDescripcion
        '
        Me.txtDescripcion.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtDescripcion.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.txtDescripcion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtDescripcion.FormattingEnabled = True
        Me.txtDescripcion.Location = New System.Drawing.Point(42, 162)
        Me.txtDescripcion.Name = "txtDescripcion"
        Me.txtDescripcion.Size = New System.Drawing.Size(449, 21)
        Me.txtDescripcion.TabIndex = 25
        '
        'txtObservaciones
        '
        Me.txtObservaciones.Location = New System.Drawing.Point(601, 74)
        Me.txtObservaciones.Multiline = True
        Me.txtObservaciones.Name = "txtObservaciones"
        Me.txtObservaciones.Size = New System.Drawing.Size(211, 29)
        Me.txtObservaciones.TabIndex = 10
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.BackColor = System.Drawing.Color.Transparent
        Me.Label60.Location = New System.Drawing.Point(512, 25)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(77, 13)
        Me.Label60.TabIndex = 7
        Me.Label60.Text = "No. Inventario:"
        '
        'txtTag
        '
        Me.txtTag.Location = New System.Drawing.Point(601, 22)
        Me.txtTag.Name = "txtTag"
        Me.txtTag.Size = New System.Drawing.Size(213, 20)
        Me.txtTag.TabIndex = 8
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.BackColor = System.Drawing.Color.Transparent
        Me.Label48.Location = New System.Drawing.Point(18, 22)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(37, 13)
        Me.Label48.TabIndex = 5
        Me.Label48.Text = "Clave:"
        '
        'txtclave
        '
        Me.txtclave.Location = New System.Drawing.Point(50, 38)
        Me.txtclave.Name = "txtclave"
        Me.txtclave.Size = New System.Drawing.Size(133, 20)
        Me.txtclave.TabIndex = 6
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.BackColor = System.Drawing.Color.Transparent
        Me.Label47.Location = New System.Drawing.Point(512, 51)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(89, 13)
        Me.Label47.TabIndex = 3
        Me.Label47.Text = "Número de Serie:"
        '
        'txtserie
        '
        Me.txtserie.Location = New System.Drawing.Point(601, 48)
        Me.txtserie.Name = "txtserie"
        Me.txtserie.Size = New System.Drawing.Size(212, 20)
        Me.txtserie.TabIndex = 9
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'frmagregaRefaccion
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(842, 371)
        Me.Controls.Add(Me.GroupBox8)
        Me.Controls.Add(Me.tlbToolbar)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmagregaRefaccion"
        Me.Text = "Agregar Refacción"
        Me.tlbToolbar.ResumeLayout(False)
        Me.tlbToolbar.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout

End Sub
    Public WithEvents tlbToolbar As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbSep4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSep3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbNavNext As System.Windows.Forms.ToolStripButton
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtlinea As System.Windows.Forms.ComboBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents txtModelo As System.Windows.Forms.ComboBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents txtMarca As System.Windows.Forms.ComboBox
    Friend WithEvents txtDescripcion As System.Windows.Forms.ComboBox
    Friend WithEvents txtObservaciones As System.Windows.Forms.TextBox
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents txtTag As System.Windows.Forms.TextBox
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents txtclave As System.Windows.Forms.TextBox
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents txtserie As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtcant As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtcondicion As System.Windows.Forms.ComboBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents txtposicion As System.Windows.Forms.ComboBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents txtpasillo As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtmotivo As System.Windows.Forms.TextBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents chisnew As System.Windows.Forms.CheckBox
    Friend WithEvents chllevaser As System.Windows.Forms.CheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtdet As System.Windows.Forms.TextBox
    Friend WithEvents checkcerrado As System.Windows.Forms.CheckBox
    Friend WithEvents tsbExportarListado As System.Windows.Forms.ToolStripButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rbna As System.Windows.Forms.RadioButton
    Friend WithEvents rbno As System.Windows.Forms.RadioButton
    Friend WithEvents rbsi As System.Windows.Forms.RadioButton
    Friend WithEvents Label6 As Label
    Friend WithEvents txtModeloTerminal As TextBox
End Class
