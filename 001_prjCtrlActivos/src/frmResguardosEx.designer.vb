<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmResguardosEx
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmResguardosEx))
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.cboFuncionarios = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblDoc = New System.Windows.Forms.Label()
        Me.btnFirmar = New System.Windows.Forms.Button()
        Me.RadioButton4 = New System.Windows.Forms.RadioButton()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.lblFuncRecibe = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.lstResguardos = New System.Windows.Forms.ListBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.lstliberacion = New System.Windows.Forms.ListBox()
        Me.checkactivos = New System.Windows.Forms.RadioButton()
        Me.lsthistorial = New System.Windows.Forms.ListBox()
        Me.pgbProgreso = New System.Windows.Forms.ProgressBar()
        Me.cmdBusquedaNext = New System.Windows.Forms.Button()
        Me.dgrdTemp = New System.Windows.Forms.DataGridView()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblRegistros = New System.Windows.Forms.Label()
        Me.dgrdBienes = New System.Windows.Forms.DataGridView()
        Me.checkhistorial = New System.Windows.Forms.RadioButton()
        Me.checkliberaciones = New System.Windows.Forms.RadioButton()
        Me.tlbToolbar = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.tsbExportarListado = New System.Windows.Forms.ToolStripButton()
        Me.tsbSep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbSalir = New System.Windows.Forms.ToolStripButton()
        Me.tsbSep4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.tsbEntregaRecepcion = New System.Windows.Forms.ToolStripButton()
        Me.tsbSep3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbResguardo = New System.Windows.Forms.ToolStripButton()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.dgrdTemp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgrdBienes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tlbToolbar.SuspendLayout()
        Me.SuspendLayout()
        '
        'cboFuncionarios
        '
        Me.cboFuncionarios.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboFuncionarios.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboFuncionarios.FormattingEnabled = True
        Me.cboFuncionarios.Location = New System.Drawing.Point(79, 27)
        Me.cboFuncionarios.Name = "cboFuncionarios"
        Me.cboFuncionarios.Size = New System.Drawing.Size(290, 21)
        Me.cboFuncionarios.Sorted = True
        Me.cboFuncionarios.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(6, 30)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(65, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Funcionario:"
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.GroupBox3)
        Me.GroupBox1.Controls.Add(Me.lblDoc)
        Me.GroupBox1.Controls.Add(Me.btnFirmar)
        Me.GroupBox1.Controls.Add(Me.RadioButton4)
        Me.GroupBox1.Controls.Add(Me.RadioButton3)
        Me.GroupBox1.Controls.Add(Me.RadioButton2)
        Me.GroupBox1.Controls.Add(Me.RadioButton1)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.cboFuncionarios)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 39)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(881, 76)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Seleccione el empleado y el resguardo que desea detallar."
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Location = New System.Drawing.Point(585, 14)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(290, 59)
        Me.GroupBox3.TabIndex = 13
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Nota "
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(14, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(270, 40)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Los detalles en el grid sólo se muestran cuando selecciona algún resguardo activo" & _
            ", la lista de historial y liberados sólo esta disponible para su impresión."
        '
        'lblDoc
        '
        Me.lblDoc.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblDoc.Location = New System.Drawing.Point(782, 14)
        Me.lblDoc.Name = "lblDoc"
        Me.lblDoc.Size = New System.Drawing.Size(93, 21)
        Me.lblDoc.TabIndex = 7
        Me.lblDoc.Text = "Doc. Firmado"
        Me.lblDoc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblDoc.Visible = False
        '
        'btnFirmar
        '
        Me.btnFirmar.Image = CType(resources.GetObject("btnFirmar.Image"), System.Drawing.Image)
        Me.btnFirmar.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnFirmar.Location = New System.Drawing.Point(783, 34)
        Me.btnFirmar.Name = "btnFirmar"
        Me.btnFirmar.Size = New System.Drawing.Size(70, 23)
        Me.btnFirmar.TabIndex = 12
        Me.btnFirmar.Text = "Subir..."
        Me.btnFirmar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnFirmar.UseVisualStyleBackColor = True
        Me.btnFirmar.Visible = False
        '
        'RadioButton4
        '
        Me.RadioButton4.AutoSize = True
        Me.RadioButton4.Location = New System.Drawing.Point(681, 27)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(71, 17)
        Me.RadioButton4.TabIndex = 8
        Me.RadioButton4.Text = "Sin Firmar"
        Me.RadioButton4.UseVisualStyleBackColor = True
        Me.RadioButton4.Visible = False
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Location = New System.Drawing.Point(599, 27)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(62, 17)
        Me.RadioButton3.TabIndex = 7
        Me.RadioButton3.Text = "Firmado"
        Me.RadioButton3.UseVisualStyleBackColor = True
        Me.RadioButton3.Visible = False
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(489, 27)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(90, 17)
        Me.RadioButton2.TabIndex = 6
        Me.RadioButton2.Text = "Sin resguardo"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Location = New System.Drawing.Point(375, 27)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(94, 17)
        Me.RadioButton1.TabIndex = 5
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "Con resguardo"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'lblFuncRecibe
        '
        Me.lblFuncRecibe.AutoSize = True
        Me.lblFuncRecibe.Location = New System.Drawing.Point(155, 160)
        Me.lblFuncRecibe.Name = "lblFuncRecibe"
        Me.lblFuncRecibe.Size = New System.Drawing.Size(120, 13)
        Me.lblFuncRecibe.TabIndex = 3
        Me.lblFuncRecibe.Text = "Funcionario que Recibe"
        Me.lblFuncRecibe.Visible = False
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(536, 160)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(106, 33)
        Me.Button1.TabIndex = 4
        Me.Button1.Text = "Eliminar Selección"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'lstResguardos
        '
        Me.lstResguardos.BackColor = System.Drawing.SystemColors.MenuBar
        Me.lstResguardos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstResguardos.FormattingEnabled = True
        Me.lstResguardos.Location = New System.Drawing.Point(9, 35)
        Me.lstResguardos.Name = "lstResguardos"
        Me.lstResguardos.Size = New System.Drawing.Size(105, 121)
        Me.lstResguardos.TabIndex = 1
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.lstliberacion)
        Me.GroupBox2.Controls.Add(Me.checkactivos)
        Me.GroupBox2.Controls.Add(Me.lsthistorial)
        Me.GroupBox2.Controls.Add(Me.pgbProgreso)
        Me.GroupBox2.Controls.Add(Me.lblFuncRecibe)
        Me.GroupBox2.Controls.Add(Me.Button1)
        Me.GroupBox2.Controls.Add(Me.cmdBusquedaNext)
        Me.GroupBox2.Controls.Add(Me.dgrdTemp)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.lblRegistros)
        Me.GroupBox2.Controls.Add(Me.dgrdBienes)
        Me.GroupBox2.Controls.Add(Me.lstResguardos)
        Me.GroupBox2.Controls.Add(Me.checkhistorial)
        Me.GroupBox2.Controls.Add(Me.checkliberaciones)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 121)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(881, 487)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Detalle"
        '
        'lstliberacion
        '
        Me.lstliberacion.BackColor = System.Drawing.SystemColors.MenuBar
        Me.lstliberacion.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstliberacion.FormattingEnabled = True
        Me.lstliberacion.Location = New System.Drawing.Point(9, 335)
        Me.lstliberacion.Name = "lstliberacion"
        Me.lstliberacion.Size = New System.Drawing.Size(105, 121)
        Me.lstliberacion.TabIndex = 16
        '
        'checkactivos
        '
        Me.checkactivos.AutoSize = True
        Me.checkactivos.Checked = True
        Me.checkactivos.Location = New System.Drawing.Point(0, 15)
        Me.checkactivos.Name = "checkactivos"
        Me.checkactivos.Size = New System.Drawing.Size(120, 17)
        Me.checkactivos.TabIndex = 14
        Me.checkactivos.TabStop = True
        Me.checkactivos.Text = "Resguardos Activos"
        Me.checkactivos.UseVisualStyleBackColor = True
        '
        'lsthistorial
        '
        Me.lsthistorial.BackColor = System.Drawing.SystemColors.MenuBar
        Me.lsthistorial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lsthistorial.FormattingEnabled = True
        Me.lsthistorial.Location = New System.Drawing.Point(9, 182)
        Me.lsthistorial.Name = "lsthistorial"
        Me.lsthistorial.Size = New System.Drawing.Size(105, 121)
        Me.lsthistorial.TabIndex = 13
        '
        'pgbProgreso
        '
        Me.pgbProgreso.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pgbProgreso.Location = New System.Drawing.Point(504, 465)
        Me.pgbProgreso.Name = "pgbProgreso"
        Me.pgbProgreso.Size = New System.Drawing.Size(371, 16)
        Me.pgbProgreso.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.pgbProgreso.TabIndex = 11
        Me.pgbProgreso.Visible = False
        '
        'cmdBusquedaNext
        '
        Me.cmdBusquedaNext.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdBusquedaNext.Image = CType(resources.GetObject("cmdBusquedaNext.Image"), System.Drawing.Image)
        Me.cmdBusquedaNext.Location = New System.Drawing.Point(709, 163)
        Me.cmdBusquedaNext.Name = "cmdBusquedaNext"
        Me.cmdBusquedaNext.Size = New System.Drawing.Size(89, 26)
        Me.cmdBusquedaNext.TabIndex = 2
        Me.cmdBusquedaNext.Text = "Selección"
        Me.cmdBusquedaNext.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdBusquedaNext.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdBusquedaNext.UseVisualStyleBackColor = True
        Me.cmdBusquedaNext.Visible = False
        '
        'dgrdTemp
        '
        Me.dgrdTemp.AllowUserToDeleteRows = False
        Me.dgrdTemp.AllowUserToResizeRows = False
        DataGridViewCellStyle8.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.dgrdTemp.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle8
        Me.dgrdTemp.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgrdTemp.Location = New System.Drawing.Point(130, 51)
        Me.dgrdTemp.Name = "dgrdTemp"
        Me.dgrdTemp.RowHeadersWidth = 30
        Me.dgrdTemp.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgrdTemp.RowTemplate.Height = 17
        Me.dgrdTemp.Size = New System.Drawing.Size(38, 38)
        Me.dgrdTemp.TabIndex = 9
        Me.dgrdTemp.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(120, 19)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(43, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Detalle:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(302, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(67, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Resguardos:"
        Me.Label1.Visible = False
        '
        'lblRegistros
        '
        Me.lblRegistros.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblRegistros.AutoSize = True
        Me.lblRegistros.Location = New System.Drawing.Point(107, 468)
        Me.lblRegistros.Name = "lblRegistros"
        Me.lblRegistros.Size = New System.Drawing.Size(61, 13)
        Me.lblRegistros.TabIndex = 5
        Me.lblRegistros.Text = "lblRegistros"
        Me.lblRegistros.Visible = False
        '
        'dgrdBienes
        '
        Me.dgrdBienes.AllowUserToResizeRows = False
        DataGridViewCellStyle9.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.dgrdBienes.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle9
        Me.dgrdBienes.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgrdBienes.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgrdBienes.Location = New System.Drawing.Point(120, 35)
        Me.dgrdBienes.Name = "dgrdBienes"
        Me.dgrdBienes.RowHeadersWidth = 30
        Me.dgrdBienes.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgrdBienes.RowTemplate.Height = 17
        Me.dgrdBienes.Size = New System.Drawing.Size(755, 430)
        Me.dgrdBienes.TabIndex = 3
        '
        'checkhistorial
        '
        Me.checkhistorial.AutoSize = True
        Me.checkhistorial.Location = New System.Drawing.Point(0, 159)
        Me.checkhistorial.Name = "checkhistorial"
        Me.checkhistorial.Size = New System.Drawing.Size(122, 17)
        Me.checkhistorial.TabIndex = 15
        Me.checkhistorial.Text = "Historial Resguardos"
        Me.checkhistorial.UseVisualStyleBackColor = True
        '
        'checkliberaciones
        '
        Me.checkliberaciones.AutoSize = True
        Me.checkliberaciones.Location = New System.Drawing.Point(0, 312)
        Me.checkliberaciones.Name = "checkliberaciones"
        Me.checkliberaciones.Size = New System.Drawing.Size(85, 17)
        Me.checkliberaciones.TabIndex = 17
        Me.checkliberaciones.Text = "Liberaciones"
        Me.checkliberaciones.UseVisualStyleBackColor = True
        '
        'tlbToolbar
        '
        Me.tlbToolbar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.tsbExportarListado, Me.tsbSep2, Me.tsbSalir, Me.tsbSep4, Me.ToolStripButton1, Me.tsbEntregaRecepcion, Me.tsbSep3, Me.ToolStripButton2, Me.ToolStripSeparator1, Me.tsbResguardo})
        Me.tlbToolbar.Location = New System.Drawing.Point(0, 0)
        Me.tlbToolbar.Name = "tlbToolbar"
        Me.tlbToolbar.Size = New System.Drawing.Size(905, 38)
        Me.tlbToolbar.TabIndex = 0
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(62, 35)
        Me.ToolStripLabel1.Text = "Exportar a:"
        Me.ToolStripLabel1.Visible = False
        '
        'tsbExportarListado
        '
        Me.tsbExportarListado.Image = CType(resources.GetObject("tsbExportarListado.Image"), System.Drawing.Image)
        Me.tsbExportarListado.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbExportarListado.Name = "tsbExportarListado"
        Me.tsbExportarListado.Size = New System.Drawing.Size(49, 35)
        Me.tsbExportarListado.Text = "Listado"
        Me.tsbExportarListado.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsbExportarListado.Visible = False
        '
        'tsbSep2
        '
        Me.tsbSep2.Name = "tsbSep2"
        Me.tsbSep2.Size = New System.Drawing.Size(6, 38)
        Me.tsbSep2.Visible = False
        '
        'tsbSalir
        '
        Me.tsbSalir.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbSalir.Image = CType(resources.GetObject("tsbSalir.Image"), System.Drawing.Image)
        Me.tsbSalir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSalir.Name = "tsbSalir"
        Me.tsbSalir.Size = New System.Drawing.Size(33, 35)
        Me.tsbSalir.Text = "Salir"
        Me.tsbSalir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbSep4
        '
        Me.tsbSep4.Name = "tsbSep4"
        Me.tsbSep4.Size = New System.Drawing.Size(6, 38)
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(110, 35)
        Me.ToolStripButton1.Text = "Asignar Resguardo"
        Me.ToolStripButton1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbEntregaRecepcion
        '
        Me.tsbEntregaRecepcion.Image = CType(resources.GetObject("tsbEntregaRecepcion.Image"), System.Drawing.Image)
        Me.tsbEntregaRecepcion.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbEntregaRecepcion.Name = "tsbEntregaRecepcion"
        Me.tsbEntregaRecepcion.Size = New System.Drawing.Size(118, 35)
        Me.tsbEntregaRecepcion.Text = "Reasignar resguardo"
        Me.tsbEntregaRecepcion.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbSep3
        '
        Me.tsbSep3.Name = "tsbSep3"
        Me.tsbSep3.Size = New System.Drawing.Size(6, 38)
        Me.tsbSep3.Visible = False
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Image = CType(resources.GetObject("ToolStripButton2.Image"), System.Drawing.Image)
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(81, 35)
        Me.ToolStripButton2.Text = "Imprimir PDF"
        Me.ToolStripButton2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 38)
        Me.ToolStripSeparator1.Visible = False
        '
        'tsbResguardo
        '
        Me.tsbResguardo.Image = CType(resources.GetObject("tsbResguardo.Image"), System.Drawing.Image)
        Me.tsbResguardo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbResguardo.Name = "tsbResguardo"
        Me.tsbResguardo.Size = New System.Drawing.Size(57, 35)
        Me.tsbResguardo.Tag = "201"
        Me.tsbResguardo.Text = "Sistemas"
        Me.tsbResguardo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'frmResguardosEx
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(905, 620)
        Me.Controls.Add(Me.tlbToolbar)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "frmResguardosEx"
        Me.Text = "Resguardos Asignados a Empleados - TORTEBEX-3000"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.dgrdTemp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgrdBienes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tlbToolbar.ResumeLayout(False)
        Me.tlbToolbar.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cboFuncionarios As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents lstResguardos As System.Windows.Forms.ListBox
    Friend WithEvents lblRegistros As System.Windows.Forms.Label
    Friend WithEvents dgrdBienes As System.Windows.Forms.DataGridView
    Public WithEvents tlbToolbar As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbExportarListado As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSep3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbSep4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents tsbEntregaRecepcion As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents dgrdTemp As System.Windows.Forms.DataGridView
    Friend WithEvents pgbProgreso As System.Windows.Forms.ProgressBar
    Friend WithEvents lblFuncRecibe As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents cmdBusquedaNext As System.Windows.Forms.Button
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents lblDoc As System.Windows.Forms.Label
    Friend WithEvents btnFirmar As System.Windows.Forms.Button
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents lstliberacion As System.Windows.Forms.ListBox
    Friend WithEvents checkactivos As System.Windows.Forms.RadioButton
    Friend WithEvents lsthistorial As System.Windows.Forms.ListBox
    Friend WithEvents checkhistorial As System.Windows.Forms.RadioButton
    Friend WithEvents checkliberaciones As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbResguardo As System.Windows.Forms.ToolStripButton
End Class
