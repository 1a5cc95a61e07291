<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmAgregarResguardo
	Inherits System.Windows.Forms.Form

	'Form reemplaza a Dispose para limpiar la lista de componentes.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Requerido por el Diseñador de Windows Forms
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents cmdQuitar As System.Windows.Forms.Button
	Public WithEvents grdAsignados As AxMSFlexGridLib.AxMSFlexGrid
    Public WithEvents lblActuales As System.Windows.Forms.Label
    Public WithEvents lblIniciales As System.Windows.Forms.Label
    Public WithEvents _lblLabel_3 As System.Windows.Forms.Label
    Public WithEvents _lblLabel_2 As System.Windows.Forms.Label
    Public WithEvents frmBienesAsignados As System.Windows.Forms.GroupBox
    Public WithEvents cmdModificar As System.Windows.Forms.Button
	Public WithEvents cmdAgregar As System.Windows.Forms.Button
    Public WithEvents cmdCatAgregar As System.Windows.Forms.Button
	Public WithEvents chkNoDisponibles As System.Windows.Forms.CheckBox
	Public WithEvents cmdBuscar As System.Windows.Forms.Button
	Public WithEvents txtBuscar As System.Windows.Forms.TextBox
	Public WithEvents cboCategoria As System.Windows.Forms.ComboBox
	Public WithEvents grdBusqueda As AxMSFlexGridLib.AxMSFlexGrid
	Public WithEvents _lblLabel_1 As System.Windows.Forms.Label
	Public WithEvents _lblLabel_0 As System.Windows.Forms.Label
    Public WithEvents frmBienes As System.Windows.Forms.GroupBox
    Public WithEvents frmFecha As System.Windows.Forms.GroupBox
    Public WithEvents lblDepartamento As System.Windows.Forms.Label
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents lblFuncionario As System.Windows.Forms.Label
    Public WithEvents frmfuncionario As System.Windows.Forms.GroupBox
	Public WithEvents ImageList1 As System.Windows.Forms.ImageList
	Public WithEvents tlbToolbar As System.Windows.Forms.ToolStrip
	Friend WithEvents tsbGuardar As System.Windows.Forms.ToolStripButton
	Friend WithEvents tsbSalir As System.Windows.Forms.ToolStripButton
	Friend WithEvents tssSep1 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents tssSep2 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents dtHora As System.Windows.Forms.DateTimePicker
	Friend WithEvents dtFecha As System.Windows.Forms.DateTimePicker
	Friend WithEvents tmrHora As System.Windows.Forms.Timer
    Friend WithEvents lblResguardo As System.Windows.Forms.Label
    Friend WithEvents lblModificado As System.Windows.Forms.Label
    'NOTA: el Diseñador de Windows Forms requiere el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAgregarResguardo))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.frmBienesAsignados = New System.Windows.Forms.GroupBox
        Me.cmdQuitar = New System.Windows.Forms.Button
        Me.grdAsignados = New AxMSFlexGridLib.AxMSFlexGrid
        Me.lblActuales = New System.Windows.Forms.Label
        Me.lblIniciales = New System.Windows.Forms.Label
        Me._lblLabel_3 = New System.Windows.Forms.Label
        Me._lblLabel_2 = New System.Windows.Forms.Label
        Me.frmBienes = New System.Windows.Forms.GroupBox
        Me.lblModificado = New System.Windows.Forms.Label
        Me.lblResguardo = New System.Windows.Forms.Label
        Me.cmdModificar = New System.Windows.Forms.Button
        Me.cmdAgregar = New System.Windows.Forms.Button
        Me.cmdCatAgregar = New System.Windows.Forms.Button
        Me.chkNoDisponibles = New System.Windows.Forms.CheckBox
        Me.cmdBuscar = New System.Windows.Forms.Button
        Me.txtBuscar = New System.Windows.Forms.TextBox
        Me.cboCategoria = New System.Windows.Forms.ComboBox
        Me.grdBusqueda = New AxMSFlexGridLib.AxMSFlexGrid
        Me._lblLabel_1 = New System.Windows.Forms.Label
        Me._lblLabel_0 = New System.Windows.Forms.Label
        Me.frmFecha = New System.Windows.Forms.GroupBox
        Me.dtHora = New System.Windows.Forms.DateTimePicker
        Me.dtFecha = New System.Windows.Forms.DateTimePicker
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.lblDepartamento = New System.Windows.Forms.Label
        Me.frmfuncionario = New System.Windows.Forms.GroupBox
        Me.lblFuncionario = New System.Windows.Forms.Label
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.tlbToolbar = New System.Windows.Forms.ToolStrip
        Me.tsbGuardar = New System.Windows.Forms.ToolStripButton
        Me.tssSep1 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbSalir = New System.Windows.Forms.ToolStripButton
        Me.tssSep2 = New System.Windows.Forms.ToolStripSeparator
        Me.tmrHora = New System.Windows.Forms.Timer(Me.components)
        Me.frmBienesAsignados.SuspendLayout()
        CType(Me.grdAsignados, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frmBienes.SuspendLayout()
        CType(Me.grdBusqueda, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frmFecha.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.frmfuncionario.SuspendLayout()
        Me.tlbToolbar.SuspendLayout()
        Me.SuspendLayout()
        '
        'frmBienesAsignados
        '
        Me.frmBienesAsignados.BackColor = System.Drawing.SystemColors.Control
        Me.frmBienesAsignados.Controls.Add(Me.cmdQuitar)
        Me.frmBienesAsignados.Controls.Add(Me.grdAsignados)
        Me.frmBienesAsignados.Controls.Add(Me.lblActuales)
        Me.frmBienesAsignados.Controls.Add(Me.lblIniciales)
        Me.frmBienesAsignados.Controls.Add(Me._lblLabel_3)
        Me.frmBienesAsignados.Controls.Add(Me._lblLabel_2)
        Me.frmBienesAsignados.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.frmBienesAsignados.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frmBienesAsignados.Location = New System.Drawing.Point(8, 317)
        Me.frmBienesAsignados.Name = "frmBienesAsignados"
        Me.frmBienesAsignados.Padding = New System.Windows.Forms.Padding(0)
        Me.frmBienesAsignados.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frmBienesAsignados.Size = New System.Drawing.Size(809, 189)
        Me.frmBienesAsignados.TabIndex = 18
        Me.frmBienesAsignados.TabStop = False
        Me.frmBienesAsignados.Text = "Bienes Asignados"
        '
        'cmdQuitar
        '
        Me.cmdQuitar.BackColor = System.Drawing.SystemColors.Control
        Me.cmdQuitar.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdQuitar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdQuitar.Image = CType(resources.GetObject("cmdQuitar.Image"), System.Drawing.Image)
        Me.cmdQuitar.Location = New System.Drawing.Point(695, 157)
        Me.cmdQuitar.Name = "cmdQuitar"
        Me.cmdQuitar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdQuitar.Size = New System.Drawing.Size(105, 25)
        Me.cmdQuitar.TabIndex = 11
        Me.cmdQuitar.Text = "Quitar"
        Me.cmdQuitar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdQuitar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdQuitar.UseVisualStyleBackColor = False
        '
        'grdAsignados
        '
        Me.grdAsignados.Location = New System.Drawing.Point(11, 31)
        Me.grdAsignados.Name = "grdAsignados"
        Me.grdAsignados.OcxState = CType(resources.GetObject("grdAsignados.OcxState"), System.Windows.Forms.AxHost.State)
        Me.grdAsignados.Size = New System.Drawing.Size(789, 120)
        Me.grdAsignados.TabIndex = 10
        '
        'lblActuales
        '
        Me.lblActuales.AutoSize = True
        Me.lblActuales.BackColor = System.Drawing.SystemColors.Control
        Me.lblActuales.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblActuales.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblActuales.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblActuales.Location = New System.Drawing.Point(287, 15)
        Me.lblActuales.Name = "lblActuales"
        Me.lblActuales.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblActuales.Size = New System.Drawing.Size(14, 13)
        Me.lblActuales.TabIndex = 22
        Me.lblActuales.Text = "0"
        '
        'lblIniciales
        '
        Me.lblIniciales.AutoSize = True
        Me.lblIniciales.BackColor = System.Drawing.SystemColors.Control
        Me.lblIniciales.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblIniciales.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIniciales.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblIniciales.Location = New System.Drawing.Point(97, 15)
        Me.lblIniciales.Name = "lblIniciales"
        Me.lblIniciales.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblIniciales.Size = New System.Drawing.Size(14, 13)
        Me.lblIniciales.TabIndex = 21
        Me.lblIniciales.Text = "0"
        '
        '_lblLabel_3
        '
        Me._lblLabel_3.AutoSize = True
        Me._lblLabel_3.BackColor = System.Drawing.SystemColors.Control
        Me._lblLabel_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLabel_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblLabel_3.Location = New System.Drawing.Point(200, 15)
        Me._lblLabel_3.Name = "_lblLabel_3"
        Me._lblLabel_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblLabel_3.Size = New System.Drawing.Size(86, 13)
        Me._lblLabel_3.TabIndex = 20
        Me._lblLabel_3.Text = "Bienes Actuales:"
        '
        '_lblLabel_2
        '
        Me._lblLabel_2.AutoSize = True
        Me._lblLabel_2.BackColor = System.Drawing.SystemColors.Control
        Me._lblLabel_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLabel_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblLabel_2.Location = New System.Drawing.Point(13, 15)
        Me._lblLabel_2.Name = "_lblLabel_2"
        Me._lblLabel_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblLabel_2.Size = New System.Drawing.Size(83, 13)
        Me._lblLabel_2.TabIndex = 19
        Me._lblLabel_2.Text = "Bienes Iniciales:"
        '
        'frmBienes
        '
        Me.frmBienes.BackColor = System.Drawing.SystemColors.Control
        Me.frmBienes.Controls.Add(Me.lblModificado)
        Me.frmBienes.Controls.Add(Me.lblResguardo)
        Me.frmBienes.Controls.Add(Me.cmdModificar)
        Me.frmBienes.Controls.Add(Me.cmdAgregar)
        Me.frmBienes.Controls.Add(Me.cmdCatAgregar)
        Me.frmBienes.Controls.Add(Me.chkNoDisponibles)
        Me.frmBienes.Controls.Add(Me.cmdBuscar)
        Me.frmBienes.Controls.Add(Me.txtBuscar)
        Me.frmBienes.Controls.Add(Me.cboCategoria)
        Me.frmBienes.Controls.Add(Me.grdBusqueda)
        Me.frmBienes.Controls.Add(Me._lblLabel_1)
        Me.frmBienes.Controls.Add(Me._lblLabel_0)
        Me.frmBienes.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.frmBienes.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frmBienes.Location = New System.Drawing.Point(8, 110)
        Me.frmBienes.Name = "frmBienes"
        Me.frmBienes.Padding = New System.Windows.Forms.Padding(0)
        Me.frmBienes.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frmBienes.Size = New System.Drawing.Size(809, 201)
        Me.frmBienes.TabIndex = 7
        Me.frmBienes.TabStop = False
        Me.frmBienes.Text = "Bienes"
        '
        'lblModificado
        '
        Me.lblModificado.AutoSize = True
        Me.lblModificado.Location = New System.Drawing.Point(261, 173)
        Me.lblModificado.Name = "lblModificado"
        Me.lblModificado.Size = New System.Drawing.Size(39, 13)
        Me.lblModificado.TabIndex = 19
        Me.lblModificado.Text = "Label1"
        Me.lblModificado.Visible = False
        '
        'lblResguardo
        '
        Me.lblResguardo.AutoSize = True
        Me.lblResguardo.Location = New System.Drawing.Point(8, 173)
        Me.lblResguardo.Name = "lblResguardo"
        Me.lblResguardo.Size = New System.Drawing.Size(39, 13)
        Me.lblResguardo.TabIndex = 18
        Me.lblResguardo.Text = "Label1"
        Me.lblResguardo.Visible = False
        '
        'cmdModificar
        '
        Me.cmdModificar.BackColor = System.Drawing.SystemColors.Control
        Me.cmdModificar.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdModificar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdModificar.Image = CType(resources.GetObject("cmdModificar.Image"), System.Drawing.Image)
        Me.cmdModificar.Location = New System.Drawing.Point(695, 167)
        Me.cmdModificar.Name = "cmdModificar"
        Me.cmdModificar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdModificar.Size = New System.Drawing.Size(105, 25)
        Me.cmdModificar.TabIndex = 9
        Me.cmdModificar.Text = "Modificar Bien"
        Me.cmdModificar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdModificar.UseVisualStyleBackColor = False
        '
        'cmdAgregar
        '
        Me.cmdAgregar.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAgregar.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAgregar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAgregar.Image = CType(resources.GetObject("cmdAgregar.Image"), System.Drawing.Image)
        Me.cmdAgregar.Location = New System.Drawing.Point(694, 26)
        Me.cmdAgregar.Name = "cmdAgregar"
        Me.cmdAgregar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAgregar.Size = New System.Drawing.Size(105, 25)
        Me.cmdAgregar.TabIndex = 6
        Me.cmdAgregar.Text = "Agregar Bien"
        Me.cmdAgregar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdAgregar.UseVisualStyleBackColor = False
        '
        'cmdCatAgregar
        '
        Me.cmdCatAgregar.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCatAgregar.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCatAgregar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCatAgregar.Image = CType(resources.GetObject("cmdCatAgregar.Image"), System.Drawing.Image)
        Me.cmdCatAgregar.Location = New System.Drawing.Point(584, 167)
        Me.cmdCatAgregar.Name = "cmdCatAgregar"
        Me.cmdCatAgregar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCatAgregar.Size = New System.Drawing.Size(105, 25)
        Me.cmdCatAgregar.TabIndex = 8
        Me.cmdCatAgregar.Text = "    Agregar"
        Me.cmdCatAgregar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdCatAgregar.UseVisualStyleBackColor = False
        '
        'chkNoDisponibles
        '
        Me.chkNoDisponibles.BackColor = System.Drawing.SystemColors.Control
        Me.chkNoDisponibles.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkNoDisponibles.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkNoDisponibles.Location = New System.Drawing.Point(563, 30)
        Me.chkNoDisponibles.Name = "chkNoDisponibles"
        Me.chkNoDisponibles.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkNoDisponibles.Size = New System.Drawing.Size(126, 21)
        Me.chkNoDisponibles.TabIndex = 5
        Me.chkNoDisponibles.Text = "Ver no disponibles"
        Me.chkNoDisponibles.UseVisualStyleBackColor = False
        '
        'cmdBuscar
        '
        Me.cmdBuscar.BackColor = System.Drawing.SystemColors.Control
        Me.cmdBuscar.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdBuscar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdBuscar.Image = CType(resources.GetObject("cmdBuscar.Image"), System.Drawing.Image)
        Me.cmdBuscar.Location = New System.Drawing.Point(496, 27)
        Me.cmdBuscar.Name = "cmdBuscar"
        Me.cmdBuscar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdBuscar.Size = New System.Drawing.Size(33, 25)
        Me.cmdBuscar.TabIndex = 4
        Me.cmdBuscar.UseVisualStyleBackColor = False
        '
        'txtBuscar
        '
        Me.txtBuscar.AcceptsReturn = True
        Me.txtBuscar.BackColor = System.Drawing.SystemColors.Window
        Me.txtBuscar.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtBuscar.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtBuscar.Location = New System.Drawing.Point(264, 30)
        Me.txtBuscar.MaxLength = 0
        Me.txtBuscar.Name = "txtBuscar"
        Me.txtBuscar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtBuscar.Size = New System.Drawing.Size(225, 20)
        Me.txtBuscar.TabIndex = 3
        '
        'cboCategoria
        '
        Me.cboCategoria.BackColor = System.Drawing.SystemColors.Window
        Me.cboCategoria.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboCategoria.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCategoria.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboCategoria.Location = New System.Drawing.Point(8, 30)
        Me.cboCategoria.Name = "cboCategoria"
        Me.cboCategoria.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboCategoria.Size = New System.Drawing.Size(249, 21)
        Me.cboCategoria.TabIndex = 2
        '
        'grdBusqueda
        '
        Me.grdBusqueda.Location = New System.Drawing.Point(8, 58)
        Me.grdBusqueda.Name = "grdBusqueda"
        Me.grdBusqueda.OcxState = CType(resources.GetObject("grdBusqueda.OcxState"), System.Windows.Forms.AxHost.State)
        Me.grdBusqueda.Size = New System.Drawing.Size(793, 103)
        Me.grdBusqueda.TabIndex = 7
        '
        '_lblLabel_1
        '
        Me._lblLabel_1.AutoSize = True
        Me._lblLabel_1.BackColor = System.Drawing.SystemColors.Control
        Me._lblLabel_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLabel_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblLabel_1.Location = New System.Drawing.Point(264, 16)
        Me._lblLabel_1.Name = "_lblLabel_1"
        Me._lblLabel_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblLabel_1.Size = New System.Drawing.Size(40, 13)
        Me._lblLabel_1.TabIndex = 10
        Me._lblLabel_1.Text = "Buscar"
        '
        '_lblLabel_0
        '
        Me._lblLabel_0.AutoSize = True
        Me._lblLabel_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblLabel_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLabel_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblLabel_0.Location = New System.Drawing.Point(8, 16)
        Me._lblLabel_0.Name = "_lblLabel_0"
        Me._lblLabel_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblLabel_0.Size = New System.Drawing.Size(102, 13)
        Me._lblLabel_0.TabIndex = 9
        Me._lblLabel_0.Text = "Categoria de Bienes"
        '
        'frmFecha
        '
        Me.frmFecha.BackColor = System.Drawing.SystemColors.Control
        Me.frmFecha.Controls.Add(Me.dtHora)
        Me.frmFecha.Controls.Add(Me.dtFecha)
        Me.frmFecha.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.frmFecha.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frmFecha.Location = New System.Drawing.Point(649, 55)
        Me.frmFecha.Name = "frmFecha"
        Me.frmFecha.Padding = New System.Windows.Forms.Padding(0)
        Me.frmFecha.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frmFecha.Size = New System.Drawing.Size(168, 49)
        Me.frmFecha.TabIndex = 4
        Me.frmFecha.TabStop = False
        Me.frmFecha.Text = "Fecha de entrega"
        '
        'dtHora
        '
        Me.dtHora.CustomFormat = "HH:mm"
        Me.dtHora.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtHora.Location = New System.Drawing.Point(103, 20)
        Me.dtHora.Name = "dtHora"
        Me.dtHora.ShowUpDown = True
        Me.dtHora.Size = New System.Drawing.Size(58, 20)
        Me.dtHora.TabIndex = 1
        '
        'dtFecha
        '
        Me.dtFecha.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtFecha.Location = New System.Drawing.Point(6, 20)
        Me.dtFecha.Name = "dtFecha"
        Me.dtFecha.Size = New System.Drawing.Size(91, 20)
        Me.dtFecha.TabIndex = 0
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.lblDepartamento)
        Me.Frame1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(354, 55)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(290, 49)
        Me.Frame1.TabIndex = 2
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Departamento"
        '
        'lblDepartamento
        '
        Me.lblDepartamento.BackColor = System.Drawing.SystemColors.Control
        Me.lblDepartamento.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDepartamento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDepartamento.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDepartamento.Location = New System.Drawing.Point(3, 24)
        Me.lblDepartamento.Name = "lblDepartamento"
        Me.lblDepartamento.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDepartamento.Size = New System.Drawing.Size(280, 13)
        Me.lblDepartamento.TabIndex = 3
        Me.lblDepartamento.Text = "Departamento"
        '
        'frmfuncionario
        '
        Me.frmfuncionario.BackColor = System.Drawing.SystemColors.Control
        Me.frmfuncionario.Controls.Add(Me.lblFuncionario)
        Me.frmfuncionario.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.frmfuncionario.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frmfuncionario.Location = New System.Drawing.Point(8, 55)
        Me.frmfuncionario.Name = "frmfuncionario"
        Me.frmfuncionario.Padding = New System.Windows.Forms.Padding(0)
        Me.frmfuncionario.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frmfuncionario.Size = New System.Drawing.Size(340, 49)
        Me.frmfuncionario.TabIndex = 0
        Me.frmfuncionario.TabStop = False
        Me.frmfuncionario.Text = "Empleado Asignado"
        '
        'lblFuncionario
        '
        Me.lblFuncionario.BackColor = System.Drawing.SystemColors.Control
        Me.lblFuncionario.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFuncionario.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFuncionario.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFuncionario.Location = New System.Drawing.Point(8, 24)
        Me.lblFuncionario.Name = "lblFuncionario"
        Me.lblFuncionario.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFuncionario.Size = New System.Drawing.Size(324, 13)
        Me.lblFuncionario.TabIndex = 1
        Me.lblFuncionario.Text = "Funcionario"
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ImageList1.Images.SetKeyName(0, "guardar")
        Me.ImageList1.Images.SetKeyName(1, "modificar")
        Me.ImageList1.Images.SetKeyName(2, "eliminar")
        Me.ImageList1.Images.SetKeyName(3, "salir")
        '
        'tlbToolbar
        '
        Me.tlbToolbar.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.tlbToolbar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbGuardar, Me.tssSep1, Me.tsbSalir, Me.tssSep2})
        Me.tlbToolbar.Location = New System.Drawing.Point(0, 0)
        Me.tlbToolbar.Name = "tlbToolbar"
        Me.tlbToolbar.Size = New System.Drawing.Size(829, 52)
        Me.tlbToolbar.TabIndex = 25
        '
        'tsbGuardar
        '
        Me.tsbGuardar.Image = CType(resources.GetObject("tsbGuardar.Image"), System.Drawing.Image)
        Me.tsbGuardar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbGuardar.Name = "tsbGuardar"
        Me.tsbGuardar.Size = New System.Drawing.Size(50, 49)
        Me.tsbGuardar.Text = "Guardar"
        Me.tsbGuardar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tssSep1
        '
        Me.tssSep1.Name = "tssSep1"
        Me.tssSep1.Size = New System.Drawing.Size(6, 52)
        '
        'tsbSalir
        '
        Me.tsbSalir.Image = CType(resources.GetObject("tsbSalir.Image"), System.Drawing.Image)
        Me.tsbSalir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSalir.Name = "tsbSalir"
        Me.tsbSalir.Size = New System.Drawing.Size(36, 49)
        Me.tsbSalir.Text = "Salir"
        Me.tsbSalir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tssSep2
        '
        Me.tssSep2.Name = "tssSep2"
        Me.tssSep2.Size = New System.Drawing.Size(6, 52)
        '
        'tmrHora
        '
        Me.tmrHora.Enabled = True
        Me.tmrHora.Interval = 1000
        '
        'frmAgregarResguardo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(829, 517)
        Me.Controls.Add(Me.frmBienesAsignados)
        Me.Controls.Add(Me.frmBienes)
        Me.Controls.Add(Me.frmFecha)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.frmfuncionario)
        Me.Controls.Add(Me.tlbToolbar)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Location = New System.Drawing.Point(3, 29)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAgregarResguardo"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.Text = "Agregar Resguardo"
        Me.frmBienesAsignados.ResumeLayout(False)
        Me.frmBienesAsignados.PerformLayout()
        CType(Me.grdAsignados, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frmBienes.ResumeLayout(False)
        Me.frmBienes.PerformLayout()
        CType(Me.grdBusqueda, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frmFecha.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        Me.frmfuncionario.ResumeLayout(False)
        Me.tlbToolbar.ResumeLayout(False)
        Me.tlbToolbar.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
