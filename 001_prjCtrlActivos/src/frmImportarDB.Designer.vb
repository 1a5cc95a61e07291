Partial Class frmImportarDB
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmImportarDB))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pgbProgreso = New System.Windows.Forms.ProgressBar()
        Me.txtRuta = New System.Windows.Forms.TextBox()
        Me.cmdBuscarArchivo = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.cmdImportar = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.lblProgreso = New System.Windows.Forms.Label()
        Me.lfImportarCatalogos = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmdLimpiarDB = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.pgb = New System.Windows.Forms.ProgressBar()
        Me.ctp = New System.Windows.Forms.CheckBox()
        Me.cca = New System.Windows.Forms.CheckBox()
        Me.cta = New System.Windows.Forms.CheckBox()
        Me.ccc = New System.Windows.Forms.CheckBox()
        Me.cun = New System.Windows.Forms.CheckBox()
        Me.cem = New System.Windows.Forms.CheckBox()
        Me.cde = New System.Windows.Forms.CheckBox()
        Me.cmo = New System.Windows.Forms.CheckBox()
        Me.cma = New System.Windows.Forms.CheckBox()
        Me.cub = New System.Windows.Forms.CheckBox()
        Me.cre = New System.Windows.Forms.CheckBox()
        Me.car = New System.Windows.Forms.CheckBox()
        Me.ces = New System.Windows.Forms.CheckBox()
        Me.cpi = New System.Windows.Forms.CheckBox()
        Me.ced = New System.Windows.Forms.CheckBox()
        Me.cpu = New System.Windows.Forms.CheckBox()
        Me.cfu = New System.Windows.Forms.CheckBox()
        Me.cec = New System.Windows.Forms.CheckBox()
        Me.ctodo = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.tlbToolbar = New System.Windows.Forms.ToolStrip()
        Me.tsbSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbSalir = New System.Windows.Forms.ToolStripButton()
        Me.tsbSep3 = New System.Windows.Forms.ToolStripSeparator()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.GroupBox1.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tlbToolbar.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(15, 100)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(197, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Seleccione el archivo de base de datos."
        '
        'pgbProgreso
        '
        Me.pgbProgreso.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pgbProgreso.Location = New System.Drawing.Point(12, 633)
        Me.pgbProgreso.Name = "pgbProgreso"
        Me.pgbProgreso.Size = New System.Drawing.Size(638, 22)
        Me.pgbProgreso.TabIndex = 1
        '
        'txtRuta
        '
        Me.txtRuta.Location = New System.Drawing.Point(218, 97)
        Me.txtRuta.Name = "txtRuta"
        Me.txtRuta.Size = New System.Drawing.Size(312, 20)
        Me.txtRuta.TabIndex = 2
        '
        'cmdBuscarArchivo
        '
        Me.cmdBuscarArchivo.Image = CType(resources.GetObject("cmdBuscarArchivo.Image"), System.Drawing.Image)
        Me.cmdBuscarArchivo.Location = New System.Drawing.Point(536, 100)
        Me.cmdBuscarArchivo.Name = "cmdBuscarArchivo"
        Me.cmdBuscarArchivo.Size = New System.Drawing.Size(71, 34)
        Me.cmdBuscarArchivo.TabIndex = 3
        Me.cmdBuscarArchivo.Text = "Buscar"
        Me.cmdBuscarArchivo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdBuscarArchivo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdBuscarArchivo.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'cmdImportar
        '
        Me.cmdImportar.Image = CType(resources.GetObject("cmdImportar.Image"), System.Drawing.Image)
        Me.cmdImportar.Location = New System.Drawing.Point(181, 303)
        Me.cmdImportar.Name = "cmdImportar"
        Me.cmdImportar.Size = New System.Drawing.Size(261, 34)
        Me.cmdImportar.TabIndex = 4
        Me.cmdImportar.Text = "Importar Bienes de Excel"
        Me.cmdImportar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdImportar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdImportar.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(153, 124)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(40, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Status:"
        '
        'lblStatus
        '
        Me.lblStatus.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatus.Location = New System.Drawing.Point(199, 123)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(227, 25)
        Me.lblStatus.TabIndex = 6
        Me.lblStatus.Text = "Status:"
        '
        'lblProgreso
        '
        Me.lblProgreso.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblProgreso.AutoSize = True
        Me.lblProgreso.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgreso.Location = New System.Drawing.Point(12, 617)
        Me.lblProgreso.Name = "lblProgreso"
        Me.lblProgreso.Size = New System.Drawing.Size(47, 13)
        Me.lblProgreso.TabIndex = 7
        Me.lblProgreso.Text = "Status:"
        '
        'lfImportarCatalogos
        '
        Me.lfImportarCatalogos.Image = CType(resources.GetObject("lfImportarCatalogos.Image"), System.Drawing.Image)
        Me.lfImportarCatalogos.Location = New System.Drawing.Point(181, 260)
        Me.lfImportarCatalogos.Name = "lfImportarCatalogos"
        Me.lfImportarCatalogos.Size = New System.Drawing.Size(261, 34)
        Me.lfImportarCatalogos.TabIndex = 9
        Me.lfImportarCatalogos.Text = "Importar Catalogos"
        Me.lfImportarCatalogos.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lfImportarCatalogos.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.lfImportarCatalogos.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Silver
        Me.Label4.Location = New System.Drawing.Point(15, 93)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(601, 3)
        Me.Label4.TabIndex = 11
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(225, 51)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(169, 13)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "Actualizar bienes de Excel a la BD"
        '
        'cmdLimpiarDB
        '
        Me.cmdLimpiarDB.Enabled = False
        Me.cmdLimpiarDB.Image = CType(resources.GetObject("cmdLimpiarDB.Image"), System.Drawing.Image)
        Me.cmdLimpiarDB.Location = New System.Drawing.Point(181, 62)
        Me.cmdLimpiarDB.Name = "cmdLimpiarDB"
        Me.cmdLimpiarDB.Size = New System.Drawing.Size(261, 29)
        Me.cmdLimpiarDB.TabIndex = 13
        Me.cmdLimpiarDB.Text = "Actualizar Bienes"
        Me.cmdLimpiarDB.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdLimpiarDB.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdLimpiarDB.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Silver
        Me.Label6.Location = New System.Drawing.Point(12, 297)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(638, 3)
        Me.Label6.TabIndex = 14
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(132, 151)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(380, 13)
        Me.Label7.TabIndex = 15
        Me.Label7.Text = "Importar los catalogos basandose en los datos guardados en la tabla de Bienes"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Silver
        Me.Label8.Location = New System.Drawing.Point(15, 145)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(601, 3)
        Me.Label8.TabIndex = 22
        '
        'pgb
        '
        Me.pgb.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pgb.Location = New System.Drawing.Point(12, 658)
        Me.pgb.Name = "pgb"
        Me.pgb.Size = New System.Drawing.Size(638, 10)
        Me.pgb.TabIndex = 23
        '
        'ctp
        '
        Me.ctp.AutoSize = True
        Me.ctp.Location = New System.Drawing.Point(18, 200)
        Me.ctp.Name = "ctp"
        Me.ctp.Size = New System.Drawing.Size(95, 17)
        Me.ctp.TabIndex = 24
        Me.ctp.Text = "TipoPropiedad"
        Me.ctp.UseVisualStyleBackColor = True
        '
        'cca
        '
        Me.cca.AutoSize = True
        Me.cca.Location = New System.Drawing.Point(18, 155)
        Me.cca.Name = "cca"
        Me.cca.Size = New System.Drawing.Size(85, 17)
        Me.cca.TabIndex = 25
        Me.cca.Text = "Clase Activo"
        Me.cca.UseVisualStyleBackColor = True
        '
        'cta
        '
        Me.cta.AutoSize = True
        Me.cta.Location = New System.Drawing.Point(18, 178)
        Me.cta.Name = "cta"
        Me.cta.Size = New System.Drawing.Size(80, 17)
        Me.cta.TabIndex = 26
        Me.cta.Text = "Tipo Activo"
        Me.cta.UseVisualStyleBackColor = True
        '
        'ccc
        '
        Me.ccc.AutoSize = True
        Me.ccc.Location = New System.Drawing.Point(125, 223)
        Me.ccc.Name = "ccc"
        Me.ccc.Size = New System.Drawing.Size(92, 17)
        Me.ccc.TabIndex = 29
        Me.ccc.Text = "Centro Costos"
        Me.ccc.UseVisualStyleBackColor = True
        '
        'cun
        '
        Me.cun.AutoSize = True
        Me.cun.Location = New System.Drawing.Point(125, 200)
        Me.cun.Name = "cun"
        Me.cun.Size = New System.Drawing.Size(103, 17)
        Me.cun.TabIndex = 28
        Me.cun.Text = "Unidad Negocio"
        Me.cun.UseVisualStyleBackColor = True
        '
        'cem
        '
        Me.cem.AutoSize = True
        Me.cem.Location = New System.Drawing.Point(125, 177)
        Me.cem.Name = "cem"
        Me.cem.Size = New System.Drawing.Size(67, 17)
        Me.cem.TabIndex = 27
        Me.cem.Text = "Empresa"
        Me.cem.UseVisualStyleBackColor = True
        '
        'cde
        '
        Me.cde.AutoSize = True
        Me.cde.Location = New System.Drawing.Point(231, 223)
        Me.cde.Name = "cde"
        Me.cde.Size = New System.Drawing.Size(82, 17)
        Me.cde.TabIndex = 32
        Me.cde.Text = "Descripción"
        Me.cde.UseVisualStyleBackColor = True
        '
        'cmo
        '
        Me.cmo.AutoSize = True
        Me.cmo.Location = New System.Drawing.Point(231, 200)
        Me.cmo.Name = "cmo"
        Me.cmo.Size = New System.Drawing.Size(61, 17)
        Me.cmo.TabIndex = 31
        Me.cmo.Text = "Modelo"
        Me.cmo.UseVisualStyleBackColor = True
        '
        'cma
        '
        Me.cma.AutoSize = True
        Me.cma.Location = New System.Drawing.Point(231, 177)
        Me.cma.Name = "cma"
        Me.cma.Size = New System.Drawing.Size(56, 17)
        Me.cma.TabIndex = 30
        Me.cma.Text = "Marca"
        Me.cma.UseVisualStyleBackColor = True
        '
        'cub
        '
        Me.cub.AutoSize = True
        Me.cub.Location = New System.Drawing.Point(334, 223)
        Me.cub.Name = "cub"
        Me.cub.Size = New System.Drawing.Size(74, 17)
        Me.cub.TabIndex = 35
        Me.cub.Text = "Ubicación"
        Me.cub.UseVisualStyleBackColor = True
        '
        'cre
        '
        Me.cre.AutoSize = True
        Me.cre.Location = New System.Drawing.Point(334, 200)
        Me.cre.Name = "cre"
        Me.cre.Size = New System.Drawing.Size(60, 17)
        Me.cre.TabIndex = 34
        Me.cre.Text = "Región"
        Me.cre.UseVisualStyleBackColor = True
        '
        'car
        '
        Me.car.AutoSize = True
        Me.car.Location = New System.Drawing.Point(334, 177)
        Me.car.Name = "car"
        Me.car.Size = New System.Drawing.Size(53, 17)
        Me.car.TabIndex = 33
        Me.car.Text = "Areas"
        Me.car.UseVisualStyleBackColor = True
        '
        'ces
        '
        Me.ces.AutoSize = True
        Me.ces.Location = New System.Drawing.Point(428, 223)
        Me.ces.Name = "ces"
        Me.ces.Size = New System.Drawing.Size(67, 17)
        Me.ces.TabIndex = 38
        Me.ces.Text = "Estación"
        Me.ces.UseVisualStyleBackColor = True
        '
        'cpi
        '
        Me.cpi.AutoSize = True
        Me.cpi.Location = New System.Drawing.Point(428, 200)
        Me.cpi.Name = "cpi"
        Me.cpi.Size = New System.Drawing.Size(46, 17)
        Me.cpi.TabIndex = 37
        Me.cpi.Text = "Piso"
        Me.cpi.UseVisualStyleBackColor = True
        '
        'ced
        '
        Me.ced.AutoSize = True
        Me.ced.Location = New System.Drawing.Point(428, 177)
        Me.ced.Name = "ced"
        Me.ced.Size = New System.Drawing.Size(60, 17)
        Me.ced.TabIndex = 36
        Me.ced.Text = "Edificio"
        Me.ced.UseVisualStyleBackColor = True
        '
        'cpu
        '
        Me.cpu.AutoSize = True
        Me.cpu.Location = New System.Drawing.Point(509, 223)
        Me.cpu.Name = "cpu"
        Me.cpu.Size = New System.Drawing.Size(64, 17)
        Me.cpu.TabIndex = 41
        Me.cpu.Text = "Puestos"
        Me.cpu.UseVisualStyleBackColor = True
        '
        'cfu
        '
        Me.cfu.AutoSize = True
        Me.cfu.Location = New System.Drawing.Point(509, 200)
        Me.cfu.Name = "cfu"
        Me.cfu.Size = New System.Drawing.Size(81, 17)
        Me.cfu.TabIndex = 40
        Me.cfu.Text = "Funcionario"
        Me.cfu.UseVisualStyleBackColor = True
        '
        'cec
        '
        Me.cec.AutoSize = True
        Me.cec.Location = New System.Drawing.Point(509, 177)
        Me.cec.Name = "cec"
        Me.cec.Size = New System.Drawing.Size(127, 17)
        Me.cec.TabIndex = 39
        Me.cec.Text = "Estado Conservación"
        Me.cec.UseVisualStyleBackColor = True
        '
        'ctodo
        '
        Me.ctodo.AutoSize = True
        Me.ctodo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctodo.Location = New System.Drawing.Point(279, 241)
        Me.ctodo.Name = "ctodo"
        Me.ctodo.Size = New System.Drawing.Size(58, 19)
        Me.ctodo.TabIndex = 42
        Me.ctodo.Text = "Todo"
        Me.ctodo.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.DataGridView1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 453)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(638, 161)
        Me.GroupBox1.TabIndex = 43
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Detalles de Carga"
        '
        'DataGridView1
        '
        Me.DataGridView1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(7, 20)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.Size = New System.Drawing.Size(619, 135)
        Me.DataGridView1.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Silver
        Me.Label3.Location = New System.Drawing.Point(12, 341)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(637, 3)
        Me.Label3.TabIndex = 44
        '
        'Button1
        '
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.Location = New System.Drawing.Point(448, 260)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(261, 34)
        Me.Button1.TabIndex = 45
        Me.Button1.Text = "Importar Restauracion"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'Button2
        '
        Me.Button2.Image = CType(resources.GetObject("Button2.Image"), System.Drawing.Image)
        Me.Button2.Location = New System.Drawing.Point(448, 303)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(261, 34)
        Me.Button2.TabIndex = 46
        Me.Button2.Text = "Restaura ES"
        Me.Button2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button2.UseVisualStyleBackColor = True
        Me.Button2.Visible = False
        '
        'Button3
        '
        Me.Button3.Image = CType(resources.GetObject("Button3.Image"), System.Drawing.Image)
        Me.Button3.Location = New System.Drawing.Point(-85, 302)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(261, 34)
        Me.Button3.TabIndex = 47
        Me.Button3.Text = "Restaura MOVS"
        Me.Button3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button3.UseVisualStyleBackColor = True
        Me.Button3.Visible = False
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Silver
        Me.Label9.Location = New System.Drawing.Point(12, 384)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(637, 3)
        Me.Label9.TabIndex = 49
        '
        'Button4
        '
        Me.Button4.Image = CType(resources.GetObject("Button4.Image"), System.Drawing.Image)
        Me.Button4.Location = New System.Drawing.Point(181, 347)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(261, 34)
        Me.Button4.TabIndex = 48
        Me.Button4.Text = "Reubicación de bienes"
        Me.Button4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button4.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button4.UseVisualStyleBackColor = True
        Me.Button4.Visible = False
        '
        'Button5
        '
        Me.Button5.Image = CType(resources.GetObject("Button5.Image"), System.Drawing.Image)
        Me.Button5.Location = New System.Drawing.Point(181, 347)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(261, 34)
        Me.Button5.TabIndex = 51
        Me.Button5.Text = "Importar Catálogos de Refacciones"
        Me.Button5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button5.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button5.UseVisualStyleBackColor = True
        '
        'tlbToolbar
        '
        Me.tlbToolbar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbSep1, Me.tsbSalir, Me.tsbSep3})
        Me.tlbToolbar.Location = New System.Drawing.Point(0, 0)
        Me.tlbToolbar.Name = "tlbToolbar"
        Me.tlbToolbar.Size = New System.Drawing.Size(662, 38)
        Me.tlbToolbar.TabIndex = 72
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
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(19, 391)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(631, 56)
        Me.TextBox1.TabIndex = 73
        '
        'frmImportarDB
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(662, 671)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.tlbToolbar)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ctodo)
        Me.Controls.Add(Me.cpu)
        Me.Controls.Add(Me.cfu)
        Me.Controls.Add(Me.cec)
        Me.Controls.Add(Me.ces)
        Me.Controls.Add(Me.cpi)
        Me.Controls.Add(Me.ced)
        Me.Controls.Add(Me.cub)
        Me.Controls.Add(Me.cre)
        Me.Controls.Add(Me.car)
        Me.Controls.Add(Me.cde)
        Me.Controls.Add(Me.cmo)
        Me.Controls.Add(Me.cma)
        Me.Controls.Add(Me.ccc)
        Me.Controls.Add(Me.cun)
        Me.Controls.Add(Me.cem)
        Me.Controls.Add(Me.cta)
        Me.Controls.Add(Me.cca)
        Me.Controls.Add(Me.ctp)
        Me.Controls.Add(Me.pgb)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.cmdLimpiarDB)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lfImportarCatalogos)
        Me.Controls.Add(Me.lblProgreso)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmdImportar)
        Me.Controls.Add(Me.cmdBuscarArchivo)
        Me.Controls.Add(Me.txtRuta)
        Me.Controls.Add(Me.pgbProgreso)
        Me.Controls.Add(Me.Label1)
        Me.MaximizeBox = False
        Me.Name = "frmImportarDB"
        Me.Text = "Importar Base de Datos de Excel - TORTEBEX-3000"
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tlbToolbar.ResumeLayout(False)
        Me.tlbToolbar.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As Label
    Friend WithEvents pgbProgreso As ProgressBar
    Friend WithEvents txtRuta As TextBox
    Friend WithEvents cmdBuscarArchivo As Button
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents cmdImportar As Button
    Friend WithEvents Label2 As Label
    Friend WithEvents lblStatus As Label
    Friend WithEvents lblProgreso As Label
    Friend WithEvents lfImportarCatalogos As Button
    Friend WithEvents Label4 As Label
End Class
