Partial Class frmEntradasRef
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEntradasRef))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.lbltot = New System.Windows.Forms.Label()
        Me.Grid = New System.Windows.Forms.DataGridView()
        Me.Clave = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Linea = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.modelo_terminal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Inventario = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Cantidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Descripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Marca = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Modelo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Serie = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Condicion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Observaciones = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idLinea = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idMarca = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idModelo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idCondicion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Pasillo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Posicion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idPasillo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idPosicion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Motivo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.EsNueva = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LlevaSerie = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idRelacion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Actualiza = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Cerrado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Aviso = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idnueva = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.txtposicion = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.lblfecha = New System.Windows.Forms.Label()
        Me.txtOrigen = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblguia = New System.Windows.Forms.Label()
        Me.lblmotivo = New System.Windows.Forms.Label()
        Me.lblempresa = New System.Windows.Forms.Label()
        Me.lblorigen = New System.Windows.Forms.Label()
        Me.lbl4 = New System.Windows.Forms.Label()
        Me.lbl3 = New System.Windows.Forms.Label()
        Me.lbl2 = New System.Windows.Forms.Label()
        Me.lbl1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.tlbToolbar = New System.Windows.Forms.ToolStrip()
        Me.tsbNuevo = New System.Windows.Forms.ToolStripButton()
        Me.tsbModificar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbExportarListado = New System.Windows.Forms.ToolStripButton()
        Me.tsbGuardar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.tsbSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbSalir = New System.Windows.Forms.ToolStripButton()
        Me.tsbSep3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbNavLast = New System.Windows.Forms.ToolStripButton()
        Me.tsbNavNext = New System.Windows.Forms.ToolStripButton()
        Me.tsbNavPrev = New System.Windows.Forms.ToolStripButton()
        Me.tsbNavFirst = New System.Windows.Forms.ToolStripButton()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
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
        Me.TabControl1.Size = New System.Drawing.Size(1019, 534)
        Me.TabControl1.TabIndex = 5
        Me.TabControl1.TabStop = False
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.lbltot)
        Me.TabPage1.Controls.Add(Me.Grid)
        Me.TabPage1.Controls.Add(Me.GroupBox2)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(1011, 508)
        Me.TabPage1.TabIndex = 5
        Me.TabPage1.Text = "Detalles de Entrada"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'lbltot
        '
        Me.lbltot.AutoSize = True
        Me.lbltot.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltot.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.lbltot.Location = New System.Drawing.Point(917, 95)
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
        Me.Grid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Clave, Me.Linea, Me.modelo_terminal, Me.Inventario, Me.Cantidad, Me.Descripcion, Me.Marca, Me.Modelo, Me.Serie, Me.Condicion, Me.Observaciones, Me.idLinea, Me.idDescripcion, Me.idMarca, Me.idModelo, Me.idCondicion, Me.Pasillo, Me.Posicion, Me.idPasillo, Me.idPosicion, Me.Motivo, Me.EsNueva, Me.LlevaSerie, Me.idRelacion, Me.Actualiza, Me.Cerrado, Me.Aviso, Me.idnueva})
        Me.Grid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.Grid.Location = New System.Drawing.Point(7, 115)
        Me.Grid.Name = "Grid"
        Me.Grid.Size = New System.Drawing.Size(989, 387)
        Me.Grid.TabIndex = 52
        '
        'Clave
        '
        Me.Clave.HeaderText = "Clave"
        Me.Clave.Name = "Clave"
        Me.Clave.ReadOnly = True
        Me.Clave.Width = 59
        '
        'Linea
        '
        Me.Linea.HeaderText = "Linea"
        Me.Linea.Name = "Linea"
        Me.Linea.ReadOnly = True
        Me.Linea.Width = 58
        '
        'modelo_terminal
        '
        Me.modelo_terminal.HeaderText = "modelo_terminal"
        Me.modelo_terminal.Name = "modelo_terminal"
        Me.modelo_terminal.ReadOnly = True
        Me.modelo_terminal.Width = 108
        '
        'Inventario
        '
        Me.Inventario.HeaderText = "Inventario"
        Me.Inventario.Name = "Inventario"
        Me.Inventario.ReadOnly = True
        Me.Inventario.Width = 79
        '
        'Cantidad
        '
        Me.Cantidad.HeaderText = "Cantidad"
        Me.Cantidad.Name = "Cantidad"
        Me.Cantidad.ReadOnly = True
        Me.Cantidad.Width = 74
        '
        'Descripcion
        '
        Me.Descripcion.HeaderText = "Descripcion"
        Me.Descripcion.Name = "Descripcion"
        Me.Descripcion.ReadOnly = True
        Me.Descripcion.Width = 88
        '
        'Marca
        '
        Me.Marca.HeaderText = "Marca"
        Me.Marca.Name = "Marca"
        Me.Marca.ReadOnly = True
        Me.Marca.Width = 62
        '
        'Modelo
        '
        Me.Modelo.HeaderText = "Modelo"
        Me.Modelo.Name = "Modelo"
        Me.Modelo.ReadOnly = True
        Me.Modelo.Width = 67
        '
        'Serie
        '
        Me.Serie.HeaderText = "Serie"
        Me.Serie.Name = "Serie"
        Me.Serie.ReadOnly = True
        Me.Serie.Width = 56
        '
        'Condicion
        '
        Me.Condicion.HeaderText = "Condicion"
        Me.Condicion.Name = "Condicion"
        Me.Condicion.ReadOnly = True
        Me.Condicion.Width = 79
        '
        'Observaciones
        '
        Me.Observaciones.HeaderText = "Observaciones"
        Me.Observaciones.Name = "Observaciones"
        Me.Observaciones.Width = 103
        '
        'idLinea
        '
        Me.idLinea.HeaderText = "idLinea"
        Me.idLinea.Name = "idLinea"
        Me.idLinea.Visible = False
        Me.idLinea.Width = 83
        '
        'idDescripcion
        '
        Me.idDescripcion.HeaderText = "idDescripcion"
        Me.idDescripcion.Name = "idDescripcion"
        Me.idDescripcion.Visible = False
        Me.idDescripcion.Width = 122
        '
        'idMarca
        '
        Me.idMarca.HeaderText = "idMarca"
        Me.idMarca.Name = "idMarca"
        Me.idMarca.Visible = False
        Me.idMarca.Width = 87
        '
        'idModelo
        '
        Me.idModelo.HeaderText = "idModelo"
        Me.idModelo.Name = "idModelo"
        Me.idModelo.Visible = False
        Me.idModelo.Width = 94
        '
        'idCondicion
        '
        Me.idCondicion.HeaderText = "idCondicion"
        Me.idCondicion.Name = "idCondicion"
        Me.idCondicion.Visible = False
        Me.idCondicion.Width = 110
        '
        'Pasillo
        '
        Me.Pasillo.HeaderText = "Pasillo"
        Me.Pasillo.Name = "Pasillo"
        Me.Pasillo.ReadOnly = True
        Me.Pasillo.Visible = False
        Me.Pasillo.Width = 78
        '
        'Posicion
        '
        Me.Posicion.HeaderText = "Posicion"
        Me.Posicion.Name = "Posicion"
        Me.Posicion.ReadOnly = True
        Me.Posicion.Width = 72
        '
        'idPasillo
        '
        Me.idPasillo.HeaderText = "idPasillo"
        Me.idPasillo.Name = "idPasillo"
        Me.idPasillo.Visible = False
        Me.idPasillo.Width = 89
        '
        'idPosicion
        '
        Me.idPosicion.HeaderText = "idPosicion"
        Me.idPosicion.Name = "idPosicion"
        Me.idPosicion.ReadOnly = True
        Me.idPosicion.Visible = False
        Me.idPosicion.Width = 101
        '
        'Motivo
        '
        Me.Motivo.HeaderText = "Motivo"
        Me.Motivo.Name = "Motivo"
        Me.Motivo.Width = 64
        '
        'EsNueva
        '
        Me.EsNueva.HeaderText = "EsNueva"
        Me.EsNueva.Name = "EsNueva"
        Me.EsNueva.ReadOnly = True
        Me.EsNueva.Visible = False
        Me.EsNueva.Width = 94
        '
        'LlevaSerie
        '
        Me.LlevaSerie.HeaderText = "LlevaSerie"
        Me.LlevaSerie.Name = "LlevaSerie"
        Me.LlevaSerie.Visible = False
        Me.LlevaSerie.Width = 104
        '
        'idRelacion
        '
        Me.idRelacion.HeaderText = "idRelacion"
        Me.idRelacion.Name = "idRelacion"
        Me.idRelacion.Visible = False
        Me.idRelacion.Width = 103
        '
        'Actualiza
        '
        Me.Actualiza.HeaderText = "Actualiza"
        Me.Actualiza.Name = "Actualiza"
        Me.Actualiza.ReadOnly = True
        Me.Actualiza.Visible = False
        Me.Actualiza.Width = 94
        '
        'Cerrado
        '
        Me.Cerrado.HeaderText = "Cerrado"
        Me.Cerrado.Name = "Cerrado"
        Me.Cerrado.Width = 69
        '
        'Aviso
        '
        Me.Aviso.HeaderText = "Aviso"
        Me.Aviso.Name = "Aviso"
        Me.Aviso.Width = 58
        '
        'idnueva
        '
        Me.idnueva.HeaderText = "idnueva"
        Me.idnueva.Name = "idnueva"
        Me.idnueva.Visible = False
        Me.idnueva.Width = 87
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Button6)
        Me.GroupBox2.Controls.Add(Me.txtposicion)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Button5)
        Me.GroupBox2.Controls.Add(Me.Button4)
        Me.GroupBox2.Controls.Add(Me.Button3)
        Me.GroupBox2.Controls.Add(Me.Button2)
        Me.GroupBox2.Controls.Add(Me.Button1)
        Me.GroupBox2.Controls.Add(Me.lblfecha)
        Me.GroupBox2.Controls.Add(Me.txtOrigen)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.lblguia)
        Me.GroupBox2.Controls.Add(Me.lblmotivo)
        Me.GroupBox2.Controls.Add(Me.lblempresa)
        Me.GroupBox2.Controls.Add(Me.lblorigen)
        Me.GroupBox2.Controls.Add(Me.lbl4)
        Me.GroupBox2.Controls.Add(Me.lbl3)
        Me.GroupBox2.Controls.Add(Me.lbl2)
        Me.GroupBox2.Controls.Add(Me.lbl1)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(7, 3)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(989, 86)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Detalles de origen de refacciones"
        '
        'Button6
        '
        Me.Button6.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button6.Location = New System.Drawing.Point(859, 39)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(99, 23)
        Me.Button6.TabIndex = 31
        Me.Button6.Text = "Cambiar"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'txtposicion
        '
        Me.txtposicion.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtposicion.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.txtposicion.FormattingEnabled = True
        Me.txtposicion.Location = New System.Drawing.Point(764, 40)
        Me.txtposicion.Name = "txtposicion"
        Me.txtposicion.Size = New System.Drawing.Size(80, 23)
        Me.txtposicion.TabIndex = 30
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label3.Location = New System.Drawing.Point(548, 43)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(159, 15)
        Me.Label3.TabIndex = 17
        Me.Label3.Text = "Asignar nueva posición:"
        '
        'Button5
        '
        Me.Button5.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.Location = New System.Drawing.Point(859, 13)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(99, 23)
        Me.Button5.TabIndex = 16
        Me.Button5.Text = "Ingresar refacciones"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.Location = New System.Drawing.Point(546, 14)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(41, 23)
        Me.Button4.TabIndex = 15
        Me.Button4.Text = "Cargar"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.Location = New System.Drawing.Point(764, 13)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(89, 23)
        Me.Button3.TabIndex = 14
        Me.Button3.Text = "Eliminar registros"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(683, 13)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 23)
        Me.Button2.TabIndex = 13
        Me.Button2.Text = "Guardar guía"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(602, 13)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 11
        Me.Button1.Text = "Eliminar guía"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'lblfecha
        '
        Me.lblfecha.AutoSize = True
        Me.lblfecha.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblfecha.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblfecha.Location = New System.Drawing.Point(548, 67)
        Me.lblfecha.Name = "lblfecha"
        Me.lblfecha.Size = New System.Drawing.Size(142, 15)
        Me.lblfecha.TabIndex = 10
        Me.lblfecha.Text = "Fecha:......................."
        '
        'txtOrigen
        '
        Me.txtOrigen.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtOrigen.FormattingEnabled = True
        Me.txtOrigen.Location = New System.Drawing.Point(156, 15)
        Me.txtOrigen.Name = "txtOrigen"
        Me.txtOrigen.Size = New System.Drawing.Size(386, 23)
        Me.txtOrigen.TabIndex = 9
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label1.Location = New System.Drawing.Point(6, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(150, 15)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Seleccione la guía:....."
        '
        'lblguia
        '
        Me.lblguia.AutoSize = True
        Me.lblguia.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblguia.ForeColor = System.Drawing.Color.FromArgb(CType(CType(54, Byte), Integer), CType(CType(54, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.lblguia.Location = New System.Drawing.Point(153, 84)
        Me.lblguia.Name = "lblguia"
        Me.lblguia.Size = New System.Drawing.Size(11, 15)
        Me.lblguia.TabIndex = 7
        Me.lblguia.Text = " "
        '
        'lblmotivo
        '
        Me.lblmotivo.AutoSize = True
        Me.lblmotivo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblmotivo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(54, Byte), Integer), CType(CType(54, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.lblmotivo.Location = New System.Drawing.Point(153, 84)
        Me.lblmotivo.Name = "lblmotivo"
        Me.lblmotivo.Size = New System.Drawing.Size(11, 15)
        Me.lblmotivo.TabIndex = 6
        Me.lblmotivo.Text = " "
        Me.lblmotivo.Visible = False
        '
        'lblempresa
        '
        Me.lblempresa.AutoSize = True
        Me.lblempresa.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblempresa.ForeColor = System.Drawing.Color.FromArgb(CType(CType(54, Byte), Integer), CType(CType(54, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.lblempresa.Location = New System.Drawing.Point(153, 64)
        Me.lblempresa.Name = "lblempresa"
        Me.lblempresa.Size = New System.Drawing.Size(11, 15)
        Me.lblempresa.TabIndex = 5
        Me.lblempresa.Text = " "
        '
        'lblorigen
        '
        Me.lblorigen.AutoSize = True
        Me.lblorigen.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblorigen.ForeColor = System.Drawing.Color.FromArgb(CType(CType(54, Byte), Integer), CType(CType(54, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.lblorigen.Location = New System.Drawing.Point(153, 45)
        Me.lblorigen.Name = "lblorigen"
        Me.lblorigen.Size = New System.Drawing.Size(11, 15)
        Me.lblorigen.TabIndex = 4
        Me.lblorigen.Text = " "
        '
        'lbl4
        '
        Me.lbl4.AutoSize = True
        Me.lbl4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl4.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lbl4.Location = New System.Drawing.Point(6, 84)
        Me.lbl4.Name = "lbl4"
        Me.lbl4.Size = New System.Drawing.Size(148, 15)
        Me.lbl4.TabIndex = 3
        Me.lbl4.Text = "Número de Guía:........"
        '
        'lbl3
        '
        Me.lbl3.AutoSize = True
        Me.lbl3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl3.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lbl3.Location = New System.Drawing.Point(6, 84)
        Me.lbl3.Name = "lbl3"
        Me.lbl3.Size = New System.Drawing.Size(145, 15)
        Me.lbl3.TabIndex = 2
        Me.lbl3.Text = "Motivo:......................."
        Me.lbl3.Visible = False
        '
        'lbl2
        '
        Me.lbl2.AutoSize = True
        Me.lbl2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl2.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lbl2.Location = New System.Drawing.Point(6, 64)
        Me.lbl2.Name = "lbl2"
        Me.lbl2.Size = New System.Drawing.Size(145, 15)
        Me.lbl2.TabIndex = 1
        Me.lbl2.Text = "Empresa de entrega:."
        '
        'lbl1
        '
        Me.lbl1.AutoSize = True
        Me.lbl1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl1.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lbl1.Location = New System.Drawing.Point(6, 45)
        Me.lbl1.Name = "lbl1"
        Me.lbl1.Size = New System.Drawing.Size(146, 15)
        Me.lbl1.TabIndex = 0
        Me.lbl1.Text = "Origen:......................."
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label2.Location = New System.Drawing.Point(548, 21)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(41, 15)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "Guía:"
        Me.Label2.Visible = False
        '
        'tlbToolbar
        '
        Me.tlbToolbar.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.tlbToolbar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbNuevo, Me.tsbModificar, Me.ToolStripSeparator2, Me.tsbExportarListado, Me.tsbGuardar, Me.ToolStripSeparator1, Me.ToolStripButton1, Me.tsbSep1, Me.tsbSalir, Me.tsbSep3, Me.tsbNavLast, Me.tsbNavNext, Me.tsbNavPrev, Me.tsbNavFirst})
        Me.tlbToolbar.Location = New System.Drawing.Point(0, 0)
        Me.tlbToolbar.Name = "tlbToolbar"
        Me.tlbToolbar.Size = New System.Drawing.Size(1043, 42)
        Me.tlbToolbar.TabIndex = 4
        '
        'tsbNuevo
        '
        Me.tsbNuevo.Image = CType(resources.GetObject("tsbNuevo.Image"), System.Drawing.Image)
        Me.tsbNuevo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbNuevo.Name = "tsbNuevo"
        Me.tsbNuevo.Size = New System.Drawing.Size(86, 39)
        Me.tsbNuevo.Text = "Cerrar Entrada"
        Me.tsbNuevo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbModificar
        '
        Me.tsbModificar.Image = CType(resources.GetObject("tsbModificar.Image"), System.Drawing.Image)
        Me.tsbModificar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbModificar.Name = "tsbModificar"
        Me.tsbModificar.Size = New System.Drawing.Size(119, 39)
        Me.tsbModificar.Text = "Agregar Refacciones"
        Me.tsbModificar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 42)
        '
        'tsbExportarListado
        '
        Me.tsbExportarListado.Image = CType(resources.GetObject("tsbExportarListado.Image"), System.Drawing.Image)
        Me.tsbExportarListado.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbExportarListado.Name = "tsbExportarListado"
        Me.tsbExportarListado.Size = New System.Drawing.Size(57, 39)
        Me.tsbExportarListado.Text = "Importar"
        Me.tsbExportarListado.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsbExportarListado.Visible = False
        '
        'tsbGuardar
        '
        Me.tsbGuardar.Image = CType(resources.GetObject("tsbGuardar.Image"), System.Drawing.Image)
        Me.tsbGuardar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbGuardar.Name = "tsbGuardar"
        Me.tsbGuardar.Size = New System.Drawing.Size(55, 39)
        Me.tsbGuardar.Text = "Historial"
        Me.tsbGuardar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 42)
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(57, 39)
        Me.ToolStripButton1.Text = "Imprimir"
        Me.ToolStripButton1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbSep1
        '
        Me.tsbSep1.Name = "tsbSep1"
        Me.tsbSep1.Size = New System.Drawing.Size(6, 42)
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
        'tsbNavLast
        '
        Me.tsbNavLast.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbNavLast.Image = CType(resources.GetObject("tsbNavLast.Image"), System.Drawing.Image)
        Me.tsbNavLast.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbNavLast.Name = "tsbNavLast"
        Me.tsbNavLast.Size = New System.Drawing.Size(47, 39)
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
        Me.tsbNavNext.Size = New System.Drawing.Size(60, 39)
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
        Me.tsbNavPrev.Size = New System.Drawing.Size(54, 39)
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
        Me.tsbNavFirst.Size = New System.Drawing.Size(53, 39)
        Me.tsbNavFirst.Text = "Primero"
        Me.tsbNavFirst.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsbNavFirst.ToolTipText = "Primero"
        Me.tsbNavFirst.Visible = False
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(560, 37)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(471, 20)
        Me.TextBox1.TabIndex = 53
        Me.TextBox1.Visible = False
        '
        'frmEntradasRef
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1043, 587)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.tlbToolbar)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmEntradasRef"
        Me.Text = "Entradas de Refacciones"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.tlbToolbar.ResumeLayout(False)
        Me.tlbToolbar.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
