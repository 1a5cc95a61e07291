Partial Class frmImportarDB2
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmImportarDB2))
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.ctodo = New System.Windows.Forms.CheckBox()
        Me.cpu = New System.Windows.Forms.CheckBox()
        Me.cfu = New System.Windows.Forms.CheckBox()
        Me.cec = New System.Windows.Forms.CheckBox()
        Me.ces = New System.Windows.Forms.CheckBox()
        Me.cpi = New System.Windows.Forms.CheckBox()
        Me.ced = New System.Windows.Forms.CheckBox()
        Me.cub = New System.Windows.Forms.CheckBox()
        Me.cre = New System.Windows.Forms.CheckBox()
        Me.car = New System.Windows.Forms.CheckBox()
        Me.cde = New System.Windows.Forms.CheckBox()
        Me.cmo = New System.Windows.Forms.CheckBox()
        Me.cma = New System.Windows.Forms.CheckBox()
        Me.ccc = New System.Windows.Forms.CheckBox()
        Me.cun = New System.Windows.Forms.CheckBox()
        Me.cem = New System.Windows.Forms.CheckBox()
        Me.cta = New System.Windows.Forms.CheckBox()
        Me.cca = New System.Windows.Forms.CheckBox()
        Me.ctp = New System.Windows.Forms.CheckBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cmdLimpiarDB = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lfImportarCatalogos = New System.Windows.Forms.Button()
        Me.lblProgreso = New System.Windows.Forms.Label()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmdImportar = New System.Windows.Forms.Button()
        Me.cmdBuscarArchivo = New System.Windows.Forms.Button()
        Me.txtRuta = New System.Windows.Forms.TextBox()
        Me.pgbProgreso = New System.Windows.Forms.ProgressBar()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pgb = New System.Windows.Forms.ProgressBar()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.Button6 = New System.Windows.Forms.Button()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Button5
        '
        Me.Button5.Image = CType(resources.GetObject("Button5.Image"), System.Drawing.Image)
        Me.Button5.Location = New System.Drawing.Point(206, 96)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(261, 34)
        Me.Button5.TabIndex = 92
        Me.Button5.Text = "Importar Catálogos de Refacciones"
        Me.Button5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button5.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Silver
        Me.Label9.Location = New System.Drawing.Point(37, 90)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(637, 3)
        Me.Label9.TabIndex = 91
        Me.Label9.Visible = False
        '
        'Button4
        '
        Me.Button4.Image = CType(resources.GetObject("Button4.Image"), System.Drawing.Image)
        Me.Button4.Location = New System.Drawing.Point(206, 53)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(261, 34)
        Me.Button4.TabIndex = 90
        Me.Button4.Text = "Reubicación de bienes"
        Me.Button4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button4.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Image = CType(resources.GetObject("Button3.Image"), System.Drawing.Image)
        Me.Button3.Location = New System.Drawing.Point(-60, 8)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(261, 34)
        Me.Button3.TabIndex = 89
        Me.Button3.Text = "Restaura MOVS"
        Me.Button3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button3.UseVisualStyleBackColor = True
        Me.Button3.Visible = False
        '
        'Button2
        '
        Me.Button2.Image = CType(resources.GetObject("Button2.Image"), System.Drawing.Image)
        Me.Button2.Location = New System.Drawing.Point(473, 9)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(261, 34)
        Me.Button2.TabIndex = 88
        Me.Button2.Text = "Restaura ES"
        Me.Button2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button2.UseVisualStyleBackColor = True
        Me.Button2.Visible = False
        '
        'Button1
        '
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.Location = New System.Drawing.Point(473, -34)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(261, 34)
        Me.Button1.TabIndex = 87
        Me.Button1.Text = "Importar Restauracion"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Silver
        Me.Label3.Location = New System.Drawing.Point(37, 47)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(637, 3)
        Me.Label3.TabIndex = 86
        '
        'DataGridView1
        '
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(43, 53)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.Size = New System.Drawing.Size(619, 135)
        Me.DataGridView1.TabIndex = 0
        '
        'ctodo
        '
        Me.ctodo.AutoSize = True
        Me.ctodo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctodo.Location = New System.Drawing.Point(304, -53)
        Me.ctodo.Name = "ctodo"
        Me.ctodo.Size = New System.Drawing.Size(58, 19)
        Me.ctodo.TabIndex = 84
        Me.ctodo.Text = "Todo"
        Me.ctodo.UseVisualStyleBackColor = True
        '
        'cpu
        '
        Me.cpu.AutoSize = True
        Me.cpu.Location = New System.Drawing.Point(534, -71)
        Me.cpu.Name = "cpu"
        Me.cpu.Size = New System.Drawing.Size(64, 17)
        Me.cpu.TabIndex = 83
        Me.cpu.Text = "Puestos"
        Me.cpu.UseVisualStyleBackColor = True
        '
        'cfu
        '
        Me.cfu.AutoSize = True
        Me.cfu.Location = New System.Drawing.Point(534, -94)
        Me.cfu.Name = "cfu"
        Me.cfu.Size = New System.Drawing.Size(81, 17)
        Me.cfu.TabIndex = 82
        Me.cfu.Text = "Funcionario"
        Me.cfu.UseVisualStyleBackColor = True
        '
        'cec
        '
        Me.cec.AutoSize = True
        Me.cec.Location = New System.Drawing.Point(534, -117)
        Me.cec.Name = "cec"
        Me.cec.Size = New System.Drawing.Size(127, 17)
        Me.cec.TabIndex = 81
        Me.cec.Text = "Estado Conservación"
        Me.cec.UseVisualStyleBackColor = True
        '
        'ces
        '
        Me.ces.AutoSize = True
        Me.ces.Location = New System.Drawing.Point(453, -71)
        Me.ces.Name = "ces"
        Me.ces.Size = New System.Drawing.Size(67, 17)
        Me.ces.TabIndex = 80
        Me.ces.Text = "Estación"
        Me.ces.UseVisualStyleBackColor = True
        '
        'cpi
        '
        Me.cpi.AutoSize = True
        Me.cpi.Location = New System.Drawing.Point(453, -94)
        Me.cpi.Name = "cpi"
        Me.cpi.Size = New System.Drawing.Size(46, 17)
        Me.cpi.TabIndex = 79
        Me.cpi.Text = "Piso"
        Me.cpi.UseVisualStyleBackColor = True
        '
        'ced
        '
        Me.ced.AutoSize = True
        Me.ced.Location = New System.Drawing.Point(453, -117)
        Me.ced.Name = "ced"
        Me.ced.Size = New System.Drawing.Size(60, 17)
        Me.ced.TabIndex = 78
        Me.ced.Text = "Edificio"
        Me.ced.UseVisualStyleBackColor = True
        '
        'cub
        '
        Me.cub.AutoSize = True
        Me.cub.Location = New System.Drawing.Point(359, -71)
        Me.cub.Name = "cub"
        Me.cub.Size = New System.Drawing.Size(74, 17)
        Me.cub.TabIndex = 77
        Me.cub.Text = "Ubicación"
        Me.cub.UseVisualStyleBackColor = True
        '
        'cre
        '
        Me.cre.AutoSize = True
        Me.cre.Location = New System.Drawing.Point(359, -94)
        Me.cre.Name = "cre"
        Me.cre.Size = New System.Drawing.Size(60, 17)
        Me.cre.TabIndex = 76
        Me.cre.Text = "Región"
        Me.cre.UseVisualStyleBackColor = True
        '
        'car
        '
        Me.car.AutoSize = True
        Me.car.Location = New System.Drawing.Point(359, -117)
        Me.car.Name = "car"
        Me.car.Size = New System.Drawing.Size(53, 17)
        Me.car.TabIndex = 75
        Me.car.Text = "Areas"
        Me.car.UseVisualStyleBackColor = True
        '
        'cde
        '
        Me.cde.AutoSize = True
        Me.cde.Location = New System.Drawing.Point(256, -71)
        Me.cde.Name = "cde"
        Me.cde.Size = New System.Drawing.Size(82, 17)
        Me.cde.TabIndex = 74
        Me.cde.Text = "Descripción"
        Me.cde.UseVisualStyleBackColor = True
        '
        'cmo
        '
        Me.cmo.AutoSize = True
        Me.cmo.Location = New System.Drawing.Point(256, -94)
        Me.cmo.Name = "cmo"
        Me.cmo.Size = New System.Drawing.Size(61, 17)
        Me.cmo.TabIndex = 73
        Me.cmo.Text = "Modelo"
        Me.cmo.UseVisualStyleBackColor = True
        '
        'cma
        '
        Me.cma.AutoSize = True
        Me.cma.Location = New System.Drawing.Point(256, -117)
        Me.cma.Name = "cma"
        Me.cma.Size = New System.Drawing.Size(56, 17)
        Me.cma.TabIndex = 72
        Me.cma.Text = "Marca"
        Me.cma.UseVisualStyleBackColor = True
        '
        'ccc
        '
        Me.ccc.AutoSize = True
        Me.ccc.Location = New System.Drawing.Point(150, -71)
        Me.ccc.Name = "ccc"
        Me.ccc.Size = New System.Drawing.Size(92, 17)
        Me.ccc.TabIndex = 71
        Me.ccc.Text = "Centro Costos"
        Me.ccc.UseVisualStyleBackColor = True
        '
        'cun
        '
        Me.cun.AutoSize = True
        Me.cun.Location = New System.Drawing.Point(150, -94)
        Me.cun.Name = "cun"
        Me.cun.Size = New System.Drawing.Size(103, 17)
        Me.cun.TabIndex = 70
        Me.cun.Text = "Unidad Negocio"
        Me.cun.UseVisualStyleBackColor = True
        '
        'cem
        '
        Me.cem.AutoSize = True
        Me.cem.Location = New System.Drawing.Point(150, -117)
        Me.cem.Name = "cem"
        Me.cem.Size = New System.Drawing.Size(67, 17)
        Me.cem.TabIndex = 69
        Me.cem.Text = "Empresa"
        Me.cem.UseVisualStyleBackColor = True
        '
        'cta
        '
        Me.cta.AutoSize = True
        Me.cta.Location = New System.Drawing.Point(43, -64)
        Me.cta.Name = "cta"
        Me.cta.Size = New System.Drawing.Size(80, 17)
        Me.cta.TabIndex = 68
        Me.cta.Text = "Tipo Activo"
        Me.cta.UseVisualStyleBackColor = True
        '
        'cca
        '
        Me.cca.AutoSize = True
        Me.cca.Location = New System.Drawing.Point(43, -87)
        Me.cca.Name = "cca"
        Me.cca.Size = New System.Drawing.Size(85, 17)
        Me.cca.TabIndex = 67
        Me.cca.Text = "Clase Activo"
        Me.cca.UseVisualStyleBackColor = True
        '
        'ctp
        '
        Me.ctp.AutoSize = True
        Me.ctp.Location = New System.Drawing.Point(43, -117)
        Me.ctp.Name = "ctp"
        Me.ctp.Size = New System.Drawing.Size(95, 17)
        Me.ctp.TabIndex = 66
        Me.ctp.Text = "TipoPropiedad"
        Me.ctp.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Silver
        Me.Label8.Location = New System.Drawing.Point(40, -149)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(601, 3)
        Me.Label8.TabIndex = 65
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(157, -143)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(380, 13)
        Me.Label7.TabIndex = 64
        Me.Label7.Text = "Importar los catalogos basandose en los datos guardados en la tabla de Bienes"
        '
        'Label6
        '
        Me.Label6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.BackColor = System.Drawing.Color.Silver
        Me.Label6.Location = New System.Drawing.Point(37, 3)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(638, 3)
        Me.Label6.TabIndex = 63
        '
        'cmdLimpiarDB
        '
        Me.cmdLimpiarDB.Enabled = False
        Me.cmdLimpiarDB.Image = CType(resources.GetObject("cmdLimpiarDB.Image"), System.Drawing.Image)
        Me.cmdLimpiarDB.Location = New System.Drawing.Point(206, -232)
        Me.cmdLimpiarDB.Name = "cmdLimpiarDB"
        Me.cmdLimpiarDB.Size = New System.Drawing.Size(261, 29)
        Me.cmdLimpiarDB.TabIndex = 62
        Me.cmdLimpiarDB.Text = "Actualizar Bienes"
        Me.cmdLimpiarDB.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdLimpiarDB.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdLimpiarDB.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Silver
        Me.Label4.Location = New System.Drawing.Point(40, -201)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(601, 3)
        Me.Label4.TabIndex = 61
        '
        'lfImportarCatalogos
        '
        Me.lfImportarCatalogos.Image = CType(resources.GetObject("lfImportarCatalogos.Image"), System.Drawing.Image)
        Me.lfImportarCatalogos.Location = New System.Drawing.Point(206, -34)
        Me.lfImportarCatalogos.Name = "lfImportarCatalogos"
        Me.lfImportarCatalogos.Size = New System.Drawing.Size(261, 34)
        Me.lfImportarCatalogos.TabIndex = 60
        Me.lfImportarCatalogos.Text = "Importar Catalogos"
        Me.lfImportarCatalogos.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lfImportarCatalogos.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.lfImportarCatalogos.UseVisualStyleBackColor = True
        '
        'lblProgreso
        '
        Me.lblProgreso.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblProgreso.AutoSize = True
        Me.lblProgreso.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgreso.Location = New System.Drawing.Point(34, -140)
        Me.lblProgreso.Name = "lblProgreso"
        Me.lblProgreso.Size = New System.Drawing.Size(47, 13)
        Me.lblProgreso.TabIndex = 59
        Me.lblProgreso.Text = "Status:"
        '
        'lblStatus
        '
        Me.lblStatus.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatus.Location = New System.Drawing.Point(224, -171)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(227, 25)
        Me.lblStatus.TabIndex = 58
        Me.lblStatus.Text = "Status:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(178, -170)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(40, 13)
        Me.Label2.TabIndex = 57
        Me.Label2.Text = "Status:"
        '
        'cmdImportar
        '
        Me.cmdImportar.Image = CType(resources.GetObject("cmdImportar.Image"), System.Drawing.Image)
        Me.cmdImportar.Location = New System.Drawing.Point(206, 9)
        Me.cmdImportar.Name = "cmdImportar"
        Me.cmdImportar.Size = New System.Drawing.Size(261, 34)
        Me.cmdImportar.TabIndex = 56
        Me.cmdImportar.Text = "Importar Bienes de Excel"
        Me.cmdImportar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdImportar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdImportar.UseVisualStyleBackColor = True
        '
        'cmdBuscarArchivo
        '
        Me.cmdBuscarArchivo.Image = CType(resources.GetObject("cmdBuscarArchivo.Image"), System.Drawing.Image)
        Me.cmdBuscarArchivo.Location = New System.Drawing.Point(561, -194)
        Me.cmdBuscarArchivo.Name = "cmdBuscarArchivo"
        Me.cmdBuscarArchivo.Size = New System.Drawing.Size(71, 34)
        Me.cmdBuscarArchivo.TabIndex = 55
        Me.cmdBuscarArchivo.Text = "Buscar"
        Me.cmdBuscarArchivo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdBuscarArchivo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdBuscarArchivo.UseVisualStyleBackColor = True
        '
        'txtRuta
        '
        Me.txtRuta.Location = New System.Drawing.Point(243, -197)
        Me.txtRuta.Name = "txtRuta"
        Me.txtRuta.Size = New System.Drawing.Size(312, 20)
        Me.txtRuta.TabIndex = 54
        '
        'pgbProgreso
        '
        Me.pgbProgreso.Location = New System.Drawing.Point(34, 206)
        Me.pgbProgreso.Name = "pgbProgreso"
        Me.pgbProgreso.Size = New System.Drawing.Size(638, 22)
        Me.pgbProgreso.TabIndex = 53
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(40, -194)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(197, 13)
        Me.Label1.TabIndex = 52
        Me.Label1.Text = "Seleccione el archivo de base de datos."
        '
        'pgb
        '
        Me.pgb.Location = New System.Drawing.Point(34, 234)
        Me.pgb.Name = "pgb"
        Me.pgb.Size = New System.Drawing.Size(638, 10)
        Me.pgb.TabIndex = 93
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'Button6
        '
        Me.Button6.Image = My.Resources.Resources.Cancelar_24
        Me.Button6.Location = New System.Drawing.Point(575, 10)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(87, 34)
        Me.Button6.TabIndex = 94
        Me.Button6.Text = "Cancelar"
        Me.Button6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button6.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button6.UseVisualStyleBackColor = True
        '
        'frmImportarDB2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(712, 251)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.pgb)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label3)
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
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.cmdLimpiarDB)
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
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmImportarDB2"
        Me.Text = "Importar bienes"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#Region "objetos"
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents ctodo As System.Windows.Forms.CheckBox
    Friend WithEvents cpu As System.Windows.Forms.CheckBox
    Friend WithEvents cfu As System.Windows.Forms.CheckBox
    Friend WithEvents cec As System.Windows.Forms.CheckBox
    Friend WithEvents ces As System.Windows.Forms.CheckBox
    Friend WithEvents cpi As System.Windows.Forms.CheckBox
    Friend WithEvents ced As System.Windows.Forms.CheckBox
    Friend WithEvents cub As System.Windows.Forms.CheckBox
    Friend WithEvents cre As System.Windows.Forms.CheckBox
#End Region

End Class
