<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmreportesrefa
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmreportesrefa))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.cboFiltroColumna = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtBusqueda = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.cmdBusquedaNext = New System.Windows.Forms.Button()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dti = New System.Windows.Forms.DateTimePicker()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.dtf = New System.Windows.Forms.DateTimePicker()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.txtBusquedagrid = New System.Windows.Forms.TextBox()
        Me.lbltot = New System.Windows.Forms.Label()
        Me.Grid = New System.Windows.Forms.DataGridView()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.lbltag = New System.Windows.Forms.Label()
        Me.txttag = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.txthistorico = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.tlbToolbar = New System.Windows.Forms.ToolStrip()
        Me.btnimprimir = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnmotivo = New System.Windows.Forms.ToolStripButton()
        Me.tsbSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbExportarListado = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbSalir = New System.Windows.Forms.ToolStripButton()
        Me.tsbSep3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbNavLast = New System.Windows.Forms.ToolStripButton()
        Me.tsbNavNext = New System.Windows.Forms.ToolStripButton()
        Me.tsbNavPrev = New System.Windows.Forms.ToolStripButton()
        Me.tsbNavFirst = New System.Windows.Forms.ToolStripButton()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tlbToolbar.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(12, 50)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(980, 496)
        Me.TabControl1.TabIndex = 11
        Me.TabControl1.TabStop = False
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Controls.Add(Me.TextBox1)
        Me.TabPage1.Controls.Add(Me.cmdBusquedaNext)
        Me.TabPage1.Controls.Add(Me.ComboBox1)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.dti)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.dtf)
        Me.TabPage1.Controls.Add(Me.Button2)
        Me.TabPage1.Controls.Add(Me.Button3)
        Me.TabPage1.Controls.Add(Me.Label65)
        Me.TabPage1.Controls.Add(Me.txtBusquedagrid)
        Me.TabPage1.Controls.Add(Me.lbltot)
        Me.TabPage1.Controls.Add(Me.Grid)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(972, 470)
        Me.TabPage1.TabIndex = 5
        Me.TabPage1.Text = "Detalles de consultas"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Button4)
        Me.GroupBox1.Controls.Add(Me.cboFiltroColumna)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txtBusqueda)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Location = New System.Drawing.Point(475, 7)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(267, 78)
        Me.GroupBox1.TabIndex = 134
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Búsqueda"
        '
        'Button4
        '
        Me.Button4.Image = CType(resources.GetObject("Button4.Image"), System.Drawing.Image)
        Me.Button4.Location = New System.Drawing.Point(221, 46)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(26, 26)
        Me.Button4.TabIndex = 133
        Me.Button4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button4.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button4.UseVisualStyleBackColor = True
        '
        'cboFiltroColumna
        '
        Me.cboFiltroColumna.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFiltroColumna.FormattingEnabled = True
        Me.cboFiltroColumna.Location = New System.Drawing.Point(52, 25)
        Me.cboFiltroColumna.Name = "cboFiltroColumna"
        Me.cboFiltroColumna.Size = New System.Drawing.Size(163, 21)
        Me.cboFiltroColumna.Sorted = True
        Me.cboFiltroColumna.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(6, 55)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(43, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Buscar:"
        '
        'txtBusqueda
        '
        Me.txtBusqueda.Location = New System.Drawing.Point(52, 52)
        Me.txtBusqueda.Name = "txtBusqueda"
        Me.txtBusqueda.Size = New System.Drawing.Size(163, 20)
        Me.txtBusqueda.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(6, 10)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(112, 13)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Buscar en la columna:"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(475, 7)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(267, 78)
        Me.TextBox1.TabIndex = 133
        Me.TextBox1.Visible = False
        '
        'cmdBusquedaNext
        '
        Me.cmdBusquedaNext.Image = CType(resources.GetObject("cmdBusquedaNext.Image"), System.Drawing.Image)
        Me.cmdBusquedaNext.Location = New System.Drawing.Point(349, 46)
        Me.cmdBusquedaNext.Name = "cmdBusquedaNext"
        Me.cmdBusquedaNext.Size = New System.Drawing.Size(100, 29)
        Me.cmdBusquedaNext.TabIndex = 132
        Me.cmdBusquedaNext.Text = "Buscar"
        Me.cmdBusquedaNext.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdBusquedaNext.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdBusquedaNext.UseVisualStyleBackColor = True
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {"BAJAS", "CAMBIOS GENERALES", "CAMBIOS RELACION", "ENTRADAS", "SALIDAS A SALAS", "SALIDAS A MANTENIMIENTO", "SALIDAS A MANTENIMIENTO CANCELADAS", "SOLICITUDES", "SOLICITUDES CANCELADAS", "CAMBIOS DE SOLICITUDES"})
        Me.ComboBox1.Location = New System.Drawing.Point(185, 19)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(264, 21)
        Me.ComboBox1.TabIndex = 131
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(182, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(200, 15)
        Me.Label1.TabIndex = 130
        Me.Label1.Text = "Seleccione el tipo de consulta"
        '
        'dti
        '
        Me.dti.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dti.Location = New System.Drawing.Point(8, 21)
        Me.dti.Name = "dti"
        Me.dti.Size = New System.Drawing.Size(146, 20)
        Me.dti.TabIndex = 129
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(7, 46)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(86, 15)
        Me.Label5.TabIndex = 126
        Me.Label5.Text = "Fecha Final:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(6, 3)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(93, 15)
        Me.Label6.TabIndex = 125
        Me.Label6.Text = "Fecha Inicial:"
        '
        'dtf
        '
        Me.dtf.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtf.Location = New System.Drawing.Point(8, 65)
        Me.dtf.Name = "dtf"
        Me.dtf.Size = New System.Drawing.Size(146, 20)
        Me.dtf.TabIndex = 124
        '
        'Button2
        '
        Me.Button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Image = CType(resources.GetObject("Button2.Image"), System.Drawing.Image)
        Me.Button2.Location = New System.Drawing.Point(931, 56)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(26, 26)
        Me.Button2.TabIndex = 57
        Me.Button2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.Image = CType(resources.GetObject("Button3.Image"), System.Drawing.Image)
        Me.Button3.Location = New System.Drawing.Point(759, 56)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(26, 26)
        Me.Button3.TabIndex = 56
        Me.Button3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Label65
        '
        Me.Label65.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label65.AutoSize = True
        Me.Label65.BackColor = System.Drawing.Color.Transparent
        Me.Label65.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label65.Location = New System.Drawing.Point(804, 41)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(106, 15)
        Me.Label65.TabIndex = 54
        Me.Label65.Text = "Buscar en Grid:"
        '
        'txtBusquedagrid
        '
        Me.txtBusquedagrid.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtBusquedagrid.Location = New System.Drawing.Point(791, 62)
        Me.txtBusquedagrid.Name = "txtBusquedagrid"
        Me.txtBusquedagrid.Size = New System.Drawing.Size(134, 20)
        Me.txtBusquedagrid.TabIndex = 55
        '
        'lbltot
        '
        Me.lbltot.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbltot.AutoSize = True
        Me.lbltot.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltot.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.lbltot.Location = New System.Drawing.Point(870, 452)
        Me.lbltot.Name = "lbltot"
        Me.lbltot.Size = New System.Drawing.Size(55, 15)
        Me.lbltot.TabIndex = 8
        Me.lbltot.Text = "Total: 0"
        '
        'Grid
        '
        Me.Grid.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Grid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Grid.Location = New System.Drawing.Point(7, 91)
        Me.Grid.Name = "Grid"
        Me.Grid.Size = New System.Drawing.Size(950, 358)
        Me.Grid.TabIndex = 52
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.lbltag)
        Me.TabPage2.Controls.Add(Me.txttag)
        Me.TabPage2.Controls.Add(Me.Button1)
        Me.TabPage2.Controls.Add(Me.txthistorico)
        Me.TabPage2.Controls.Add(Me.Label2)
        Me.TabPage2.Controls.Add(Me.DataGridView1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(972, 470)
        Me.TabPage2.TabIndex = 6
        Me.TabPage2.Text = "Histórico de selección"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'lbltag
        '
        Me.lbltag.AutoSize = True
        Me.lbltag.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltag.Location = New System.Drawing.Point(3, 6)
        Me.lbltag.Name = "lbltag"
        Me.lbltag.Size = New System.Drawing.Size(116, 15)
        Me.lbltag.TabIndex = 136
        Me.lbltag.Text = "No de inventario:"
        '
        'txttag
        '
        Me.txttag.Location = New System.Drawing.Point(6, 28)
        Me.txttag.Name = "txttag"
        Me.txttag.Size = New System.Drawing.Size(171, 20)
        Me.txttag.TabIndex = 135
        '
        'Button1
        '
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.Location = New System.Drawing.Point(398, 6)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(100, 42)
        Me.Button1.TabIndex = 133
        Me.Button1.Text = "Buscar"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button1.UseVisualStyleBackColor = True
        '
        'txthistorico
        '
        Me.txthistorico.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txthistorico.FormattingEnabled = True
        Me.txthistorico.Items.AddRange(New Object() {"MOVIMIENTOS", "CAMBIOS RELACION", "CAMBIOS GENERALES"})
        Me.txthistorico.Location = New System.Drawing.Point(195, 27)
        Me.txthistorico.Name = "txthistorico"
        Me.txthistorico.Size = New System.Drawing.Size(197, 21)
        Me.txthistorico.TabIndex = 132
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(192, 3)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(201, 15)
        Me.Label2.TabIndex = 131
        Me.Label2.Text = "Seleccione el tipo de histórico"
        '
        'DataGridView1
        '
        Me.DataGridView1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.DataGridView1.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.DataGridView1.BackgroundColor = System.Drawing.SystemColors.ButtonHighlight
        Me.DataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.GridColor = System.Drawing.SystemColors.ButtonHighlight
        Me.DataGridView1.Location = New System.Drawing.Point(6, 54)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.Size = New System.Drawing.Size(960, 410)
        Me.DataGridView1.TabIndex = 1
        '
        'tlbToolbar
        '
        Me.tlbToolbar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnimprimir, Me.ToolStripSeparator2, Me.btnmotivo, Me.tsbSep1, Me.tsbExportarListado, Me.ToolStripButton3, Me.ToolStripSeparator1, Me.tsbSalir, Me.tsbSep3, Me.tsbNavLast, Me.tsbNavNext, Me.tsbNavPrev, Me.tsbNavFirst})
        Me.tlbToolbar.Location = New System.Drawing.Point(0, 0)
        Me.tlbToolbar.Name = "tlbToolbar"
        Me.tlbToolbar.Size = New System.Drawing.Size(1012, 38)
        Me.tlbToolbar.TabIndex = 10
        '
        'btnimprimir
        '
        Me.btnimprimir.Image = CType(resources.GetObject("btnimprimir.Image"), System.Drawing.Image)
        Me.btnimprimir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnimprimir.Name = "btnimprimir"
        Me.btnimprimir.Size = New System.Drawing.Size(86, 35)
        Me.btnimprimir.Text = "Imprimir Folio"
        Me.btnimprimir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 38)
        '
        'btnmotivo
        '
        Me.btnmotivo.Image = CType(resources.GetObject("btnmotivo.Image"), System.Drawing.Image)
        Me.btnmotivo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnmotivo.Name = "btnmotivo"
        Me.btnmotivo.Size = New System.Drawing.Size(97, 35)
        Me.btnmotivo.Text = "Cambiar motivo"
        Me.btnmotivo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbSep1
        '
        Me.tsbSep1.Name = "tsbSep1"
        Me.tsbSep1.Size = New System.Drawing.Size(6, 38)
        '
        'tsbExportarListado
        '
        Me.tsbExportarListado.Image = CType(resources.GetObject("tsbExportarListado.Image"), System.Drawing.Image)
        Me.tsbExportarListado.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbExportarListado.Name = "tsbExportarListado"
        Me.tsbExportarListado.Size = New System.Drawing.Size(55, 35)
        Me.tsbExportarListado.Text = "Exportar"
        Me.tsbExportarListado.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.Image = My.Resources.Resources.ok_24
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(63, 35)
        Me.ToolStripButton3.Text = "Actualizar"
        Me.ToolStripButton3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 38)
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
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(634, 24)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(366, 20)
        Me.TextBox2.TabIndex = 12
        '
        'frmreportesrefa
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1012, 561)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.tlbToolbar)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmreportesrefa"
        Me.Text = "Reportes de Movimientos de refacciones"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tlbToolbar.ResumeLayout(False)
        Me.tlbToolbar.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents lbltot As System.Windows.Forms.Label
    Friend WithEvents Grid As System.Windows.Forms.DataGridView
    Public WithEvents tlbToolbar As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSep3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbNavLast As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbNavNext As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbNavPrev As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbNavFirst As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbExportarListado As System.Windows.Forms.ToolStripButton
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents txtBusquedagrid As System.Windows.Forms.TextBox
    Friend WithEvents dti As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents dtf As System.Windows.Forms.DateTimePicker
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdBusquedaNext As System.Windows.Forms.Button
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents txthistorico As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lbltag As System.Windows.Forms.Label
    Friend WithEvents txttag As System.Windows.Forms.TextBox
    Friend WithEvents btnimprimir As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents cboFiltroColumna As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtBusqueda As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnmotivo As System.Windows.Forms.ToolStripButton
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
End Class
