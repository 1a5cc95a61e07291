<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmActualiza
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmActualiza))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.chfe = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtObserva = New System.Windows.Forms.TextBox()
        Me.chob = New System.Windows.Forms.CheckBox()
        Me.lfImportarCatalogos = New System.Windows.Forms.Button()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.chtp = New System.Windows.Forms.CheckBox()
        Me.ches = New System.Windows.Forms.CheckBox()
        Me.chare = New System.Windows.Forms.CheckBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.txtTP = New System.Windows.Forms.ComboBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.txtEstacion = New System.Windows.Forms.ComboBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.txtArea = New System.Windows.Forms.ComboBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.chta = New System.Windows.Forms.CheckBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.txtTA = New System.Windows.Forms.ComboBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.txtCA = New System.Windows.Forms.ComboBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtDescripcion = New System.Windows.Forms.ComboBox()
        Me.chmo = New System.Windows.Forms.CheckBox()
        Me.txtMarca = New System.Windows.Forms.ComboBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.chma = New System.Windows.Forms.CheckBox()
        Me.txtModelo = New System.Windows.Forms.ComboBox()
        Me.chde = New System.Windows.Forms.CheckBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.chcc = New System.Windows.Forms.CheckBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.txtCC = New System.Windows.Forms.ComboBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.txtUN = New System.Windows.Forms.ComboBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.txtEmpresa = New System.Windows.Forms.ComboBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.chpi = New System.Windows.Forms.CheckBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.txtPiso = New System.Windows.Forms.ComboBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.txtEdificio = New System.Windows.Forms.ComboBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.txtUbicacion = New System.Windows.Forms.ComboBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.txtRegion = New System.Windows.Forms.ComboBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.tlbToolbar = New System.Windows.Forms.ToolStrip()
        Me.tsbSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbSalir = New System.Windows.Forms.ToolStripButton()
        Me.TabControl1.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.tlbToolbar.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Location = New System.Drawing.Point(12, 39)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(653, 545)
        Me.TabControl1.TabIndex = 2
        Me.TabControl1.TabStop = False
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.chfe)
        Me.TabPage4.Controls.Add(Me.Label2)
        Me.TabPage4.Controls.Add(Me.DateTimePicker1)
        Me.TabPage4.Controls.Add(Me.GroupBox2)
        Me.TabPage4.Controls.Add(Me.lfImportarCatalogos)
        Me.TabPage4.Controls.Add(Me.GroupBox8)
        Me.TabPage4.Controls.Add(Me.GroupBox6)
        Me.TabPage4.Controls.Add(Me.GroupBox4)
        Me.TabPage4.Controls.Add(Me.TextBox1)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(645, 519)
        Me.TabPage4.TabIndex = 4
        Me.TabPage4.Text = "Actualizar con Datos"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'chfe
        '
        Me.chfe.AutoSize = True
        Me.chfe.Location = New System.Drawing.Point(313, 452)
        Me.chfe.Name = "chfe"
        Me.chfe.Size = New System.Drawing.Size(15, 14)
        Me.chfe.TabIndex = 14
        Me.chfe.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(332, 453)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(97, 13)
        Me.Label2.TabIndex = 16
        Me.Label2.Text = "Fecha de Creación"
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Location = New System.Drawing.Point(430, 450)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(200, 20)
        Me.DateTimePicker1.TabIndex = 15
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtObserva)
        Me.GroupBox2.Controls.Add(Me.chob)
        Me.GroupBox2.Location = New System.Drawing.Point(45, 399)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(236, 68)
        Me.GroupBox2.TabIndex = 13
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Observaciones"
        '
        'txtObserva
        '
        Me.txtObserva.Location = New System.Drawing.Point(27, 16)
        Me.txtObserva.Multiline = True
        Me.txtObserva.Name = "txtObserva"
        Me.txtObserva.Size = New System.Drawing.Size(200, 46)
        Me.txtObserva.TabIndex = 19
        '
        'chob
        '
        Me.chob.AutoSize = True
        Me.chob.Location = New System.Drawing.Point(6, 19)
        Me.chob.Name = "chob"
        Me.chob.Size = New System.Drawing.Size(15, 14)
        Me.chob.TabIndex = 18
        Me.chob.UseVisualStyleBackColor = True
        '
        'lfImportarCatalogos
        '
        Me.lfImportarCatalogos.Image = CType(resources.GetObject("lfImportarCatalogos.Image"), System.Drawing.Image)
        Me.lfImportarCatalogos.Location = New System.Drawing.Point(202, 479)
        Me.lfImportarCatalogos.Name = "lfImportarCatalogos"
        Me.lfImportarCatalogos.Size = New System.Drawing.Size(236, 34)
        Me.lfImportarCatalogos.TabIndex = 12
        Me.lfImportarCatalogos.Text = "Actualizar Tags de Excel"
        Me.lfImportarCatalogos.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lfImportarCatalogos.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.lfImportarCatalogos.UseVisualStyleBackColor = True
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.GroupBox7)
        Me.GroupBox8.Controls.Add(Me.GroupBox5)
        Me.GroupBox8.Controls.Add(Me.Label40)
        Me.GroupBox8.Controls.Add(Me.GroupBox1)
        Me.GroupBox8.Location = New System.Drawing.Point(287, 5)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(343, 439)
        Me.GroupBox8.TabIndex = 11
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Datos Carga Inicial"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.chtp)
        Me.GroupBox7.Controls.Add(Me.ches)
        Me.GroupBox7.Controls.Add(Me.chare)
        Me.GroupBox7.Controls.Add(Me.Label44)
        Me.GroupBox7.Controls.Add(Me.txtTP)
        Me.GroupBox7.Controls.Add(Me.Label45)
        Me.GroupBox7.Controls.Add(Me.txtEstacion)
        Me.GroupBox7.Controls.Add(Me.Label46)
        Me.GroupBox7.Controls.Add(Me.txtArea)
        Me.GroupBox7.Location = New System.Drawing.Point(26, 138)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(301, 150)
        Me.GroupBox7.TabIndex = 10
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Datos sin relación"
        '
        'chtp
        '
        Me.chtp.AutoSize = True
        Me.chtp.Location = New System.Drawing.Point(14, 121)
        Me.chtp.Name = "chtp"
        Me.chtp.Size = New System.Drawing.Size(15, 14)
        Me.chtp.TabIndex = 13
        Me.chtp.UseVisualStyleBackColor = True
        '
        'ches
        '
        Me.ches.AutoSize = True
        Me.ches.Location = New System.Drawing.Point(14, 76)
        Me.ches.Name = "ches"
        Me.ches.Size = New System.Drawing.Size(15, 14)
        Me.ches.TabIndex = 12
        Me.ches.UseVisualStyleBackColor = True
        '
        'chare
        '
        Me.chare.AutoSize = True
        Me.chare.Location = New System.Drawing.Point(14, 32)
        Me.chare.Name = "chare"
        Me.chare.Size = New System.Drawing.Size(15, 14)
        Me.chare.TabIndex = 11
        Me.chare.UseVisualStyleBackColor = True
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.BackColor = System.Drawing.Color.Transparent
        Me.Label44.Location = New System.Drawing.Point(32, 102)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(97, 13)
        Me.Label44.TabIndex = 7
        Me.Label44.Text = "Tipo de Propiedad:"
        '
        'txtTP
        '
        Me.txtTP.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtTP.FormattingEnabled = True
        Me.txtTP.Location = New System.Drawing.Point(35, 118)
        Me.txtTP.Name = "txtTP"
        Me.txtTP.Size = New System.Drawing.Size(260, 21)
        Me.txtTP.TabIndex = 6
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.BackColor = System.Drawing.Color.Transparent
        Me.Label45.Location = New System.Drawing.Point(32, 57)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(48, 13)
        Me.Label45.TabIndex = 5
        Me.Label45.Text = "Estación"
        '
        'txtEstacion
        '
        Me.txtEstacion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtEstacion.FormattingEnabled = True
        Me.txtEstacion.Location = New System.Drawing.Point(35, 73)
        Me.txtEstacion.Name = "txtEstacion"
        Me.txtEstacion.Size = New System.Drawing.Size(260, 21)
        Me.txtEstacion.TabIndex = 4
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.BackColor = System.Drawing.Color.Transparent
        Me.Label46.Location = New System.Drawing.Point(32, 13)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(32, 13)
        Me.Label46.TabIndex = 3
        Me.Label46.Text = "Area:"
        '
        'txtArea
        '
        Me.txtArea.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtArea.FormattingEnabled = True
        Me.txtArea.Location = New System.Drawing.Point(35, 29)
        Me.txtArea.Name = "txtArea"
        Me.txtArea.Size = New System.Drawing.Size(260, 21)
        Me.txtArea.TabIndex = 2
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.chta)
        Me.GroupBox5.Controls.Add(Me.Label38)
        Me.GroupBox5.Controls.Add(Me.txtTA)
        Me.GroupBox5.Controls.Add(Me.Label39)
        Me.GroupBox5.Controls.Add(Me.txtCA)
        Me.GroupBox5.Location = New System.Drawing.Point(26, 19)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(301, 118)
        Me.GroupBox5.TabIndex = 6
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Tipo de Activos"
        '
        'chta
        '
        Me.chta.AutoSize = True
        Me.chta.Location = New System.Drawing.Point(14, 36)
        Me.chta.Name = "chta"
        Me.chta.Size = New System.Drawing.Size(15, 14)
        Me.chta.TabIndex = 15
        Me.chta.UseVisualStyleBackColor = True
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.BackColor = System.Drawing.Color.Transparent
        Me.Label38.Location = New System.Drawing.Point(32, 60)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(79, 13)
        Me.Label38.TabIndex = 5
        Me.Label38.Text = "Tipo de Activo:"
        '
        'txtTA
        '
        Me.txtTA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtTA.FormattingEnabled = True
        Me.txtTA.Location = New System.Drawing.Point(35, 76)
        Me.txtTA.Name = "txtTA"
        Me.txtTA.Size = New System.Drawing.Size(260, 21)
        Me.txtTA.TabIndex = 4
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.BackColor = System.Drawing.Color.Transparent
        Me.Label39.Location = New System.Drawing.Point(32, 16)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(84, 13)
        Me.Label39.TabIndex = 3
        Me.Label39.Text = "Clase de Activo:"
        '
        'txtCA
        '
        Me.txtCA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtCA.FormattingEnabled = True
        Me.txtCA.Location = New System.Drawing.Point(35, 32)
        Me.txtCA.Name = "txtCA"
        Me.txtCA.Size = New System.Drawing.Size(260, 21)
        Me.txtCA.TabIndex = 2
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.BackColor = System.Drawing.Color.Transparent
        Me.Label40.Location = New System.Drawing.Point(44, 269)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(66, 13)
        Me.Label40.TabIndex = 9
        Me.Label40.Text = "Descripción:"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txtDescripcion)
        Me.GroupBox1.Controls.Add(Me.chmo)
        Me.GroupBox1.Controls.Add(Me.txtMarca)
        Me.GroupBox1.Controls.Add(Me.Label32)
        Me.GroupBox1.Controls.Add(Me.chma)
        Me.GroupBox1.Controls.Add(Me.txtModelo)
        Me.GroupBox1.Controls.Add(Me.chde)
        Me.GroupBox1.Controls.Add(Me.Label33)
        Me.GroupBox1.Location = New System.Drawing.Point(28, 284)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(299, 147)
        Me.GroupBox1.TabIndex = 14
        Me.GroupBox1.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(26, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(66, 13)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "Descripción:"
        '
        'txtDescripcion
        '
        Me.txtDescripcion.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtDescripcion.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.txtDescripcion.FormattingEnabled = True
        Me.txtDescripcion.Location = New System.Drawing.Point(29, 28)
        Me.txtDescripcion.Name = "txtDescripcion"
        Me.txtDescripcion.Size = New System.Drawing.Size(264, 21)
        Me.txtDescripcion.TabIndex = 8
        '
        'chmo
        '
        Me.chmo.AutoSize = True
        Me.chmo.Location = New System.Drawing.Point(8, 122)
        Me.chmo.Name = "chmo"
        Me.chmo.Size = New System.Drawing.Size(15, 14)
        Me.chmo.TabIndex = 12
        Me.chmo.UseVisualStyleBackColor = True
        '
        'txtMarca
        '
        Me.txtMarca.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtMarca.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.txtMarca.FormattingEnabled = True
        Me.txtMarca.Location = New System.Drawing.Point(29, 73)
        Me.txtMarca.Name = "txtMarca"
        Me.txtMarca.Size = New System.Drawing.Size(264, 21)
        Me.txtMarca.TabIndex = 2
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.BackColor = System.Drawing.Color.Transparent
        Me.Label32.Location = New System.Drawing.Point(26, 57)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(40, 13)
        Me.Label32.TabIndex = 3
        Me.Label32.Text = "Marca:"
        '
        'chma
        '
        Me.chma.AutoSize = True
        Me.chma.Location = New System.Drawing.Point(8, 76)
        Me.chma.Name = "chma"
        Me.chma.Size = New System.Drawing.Size(15, 14)
        Me.chma.TabIndex = 11
        Me.chma.UseVisualStyleBackColor = True
        '
        'txtModelo
        '
        Me.txtModelo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtModelo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.txtModelo.FormattingEnabled = True
        Me.txtModelo.Location = New System.Drawing.Point(29, 117)
        Me.txtModelo.Name = "txtModelo"
        Me.txtModelo.Size = New System.Drawing.Size(264, 21)
        Me.txtModelo.TabIndex = 4
        '
        'chde
        '
        Me.chde.AutoSize = True
        Me.chde.Location = New System.Drawing.Point(8, 31)
        Me.chde.Name = "chde"
        Me.chde.Size = New System.Drawing.Size(15, 14)
        Me.chde.TabIndex = 10
        Me.chde.UseVisualStyleBackColor = True
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        Me.Label33.Location = New System.Drawing.Point(26, 101)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(45, 13)
        Me.Label33.TabIndex = 5
        Me.Label33.Text = "Modelo:"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.chcc)
        Me.GroupBox6.Controls.Add(Me.Label41)
        Me.GroupBox6.Controls.Add(Me.txtCC)
        Me.GroupBox6.Controls.Add(Me.Label42)
        Me.GroupBox6.Controls.Add(Me.txtUN)
        Me.GroupBox6.Controls.Add(Me.Label43)
        Me.GroupBox6.Controls.Add(Me.txtEmpresa)
        Me.GroupBox6.Location = New System.Drawing.Point(45, 5)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(236, 162)
        Me.GroupBox6.TabIndex = 10
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Centro de Costos"
        '
        'chcc
        '
        Me.chcc.AutoSize = True
        Me.chcc.Location = New System.Drawing.Point(18, 124)
        Me.chcc.Name = "chcc"
        Me.chcc.Size = New System.Drawing.Size(15, 14)
        Me.chcc.TabIndex = 14
        Me.chcc.UseVisualStyleBackColor = True
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.BackColor = System.Drawing.Color.Transparent
        Me.Label41.Location = New System.Drawing.Point(36, 105)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(91, 13)
        Me.Label41.TabIndex = 7
        Me.Label41.Text = "Centro de Costos:"
        '
        'txtCC
        '
        Me.txtCC.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtCC.FormattingEnabled = True
        Me.txtCC.Location = New System.Drawing.Point(39, 121)
        Me.txtCC.Name = "txtCC"
        Me.txtCC.Size = New System.Drawing.Size(188, 21)
        Me.txtCC.TabIndex = 6
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.BackColor = System.Drawing.Color.Transparent
        Me.Label42.Location = New System.Drawing.Point(36, 60)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(107, 13)
        Me.Label42.TabIndex = 5
        Me.Label42.Text = "Unidad de Negocios:"
        '
        'txtUN
        '
        Me.txtUN.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtUN.FormattingEnabled = True
        Me.txtUN.Location = New System.Drawing.Point(39, 76)
        Me.txtUN.Name = "txtUN"
        Me.txtUN.Size = New System.Drawing.Size(188, 21)
        Me.txtUN.TabIndex = 4
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.BackColor = System.Drawing.Color.Transparent
        Me.Label43.Location = New System.Drawing.Point(36, 16)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(51, 13)
        Me.Label43.TabIndex = 3
        Me.Label43.Text = "Empresa:"
        '
        'txtEmpresa
        '
        Me.txtEmpresa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtEmpresa.FormattingEnabled = True
        Me.txtEmpresa.Location = New System.Drawing.Point(39, 32)
        Me.txtEmpresa.Name = "txtEmpresa"
        Me.txtEmpresa.Size = New System.Drawing.Size(188, 21)
        Me.txtEmpresa.TabIndex = 2
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.chpi)
        Me.GroupBox4.Controls.Add(Me.Label37)
        Me.GroupBox4.Controls.Add(Me.txtPiso)
        Me.GroupBox4.Controls.Add(Me.Label36)
        Me.GroupBox4.Controls.Add(Me.txtEdificio)
        Me.GroupBox4.Controls.Add(Me.Label34)
        Me.GroupBox4.Controls.Add(Me.txtUbicacion)
        Me.GroupBox4.Controls.Add(Me.Label35)
        Me.GroupBox4.Controls.Add(Me.txtRegion)
        Me.GroupBox4.Location = New System.Drawing.Point(45, 175)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(236, 202)
        Me.GroupBox4.TabIndex = 6
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Ubicación"
        '
        'chpi
        '
        Me.chpi.AutoSize = True
        Me.chpi.Location = New System.Drawing.Point(18, 165)
        Me.chpi.Name = "chpi"
        Me.chpi.Size = New System.Drawing.Size(15, 14)
        Me.chpi.TabIndex = 17
        Me.chpi.UseVisualStyleBackColor = True
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.BackColor = System.Drawing.Color.Transparent
        Me.Label37.Location = New System.Drawing.Point(36, 146)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(30, 13)
        Me.Label37.TabIndex = 9
        Me.Label37.Text = "Piso:"
        '
        'txtPiso
        '
        Me.txtPiso.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtPiso.FormattingEnabled = True
        Me.txtPiso.Location = New System.Drawing.Point(39, 162)
        Me.txtPiso.Name = "txtPiso"
        Me.txtPiso.Size = New System.Drawing.Size(188, 21)
        Me.txtPiso.TabIndex = 8
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.BackColor = System.Drawing.Color.Transparent
        Me.Label36.Location = New System.Drawing.Point(36, 105)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(44, 13)
        Me.Label36.TabIndex = 7
        Me.Label36.Text = "Edificio:"
        '
        'txtEdificio
        '
        Me.txtEdificio.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtEdificio.FormattingEnabled = True
        Me.txtEdificio.Location = New System.Drawing.Point(39, 121)
        Me.txtEdificio.Name = "txtEdificio"
        Me.txtEdificio.Size = New System.Drawing.Size(188, 21)
        Me.txtEdificio.TabIndex = 6
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        Me.Label34.Location = New System.Drawing.Point(36, 60)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(58, 13)
        Me.Label34.TabIndex = 5
        Me.Label34.Text = "Ubicación:"
        '
        'txtUbicacion
        '
        Me.txtUbicacion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtUbicacion.FormattingEnabled = True
        Me.txtUbicacion.Location = New System.Drawing.Point(39, 76)
        Me.txtUbicacion.Name = "txtUbicacion"
        Me.txtUbicacion.Size = New System.Drawing.Size(188, 21)
        Me.txtUbicacion.TabIndex = 4
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.BackColor = System.Drawing.Color.Transparent
        Me.Label35.Location = New System.Drawing.Point(36, 16)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(44, 13)
        Me.Label35.TabIndex = 3
        Me.Label35.Text = "Región:"
        '
        'txtRegion
        '
        Me.txtRegion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtRegion.FormattingEnabled = True
        Me.txtRegion.Location = New System.Drawing.Point(39, 32)
        Me.txtRegion.Name = "txtRegion"
        Me.txtRegion.Size = New System.Drawing.Size(188, 21)
        Me.txtRegion.TabIndex = 2
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(45, 473)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(585, 20)
        Me.TextBox1.TabIndex = 14
        Me.TextBox1.Visible = False
        '
        'tlbToolbar
        '
        Me.tlbToolbar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbSep1, Me.tsbSalir})
        Me.tlbToolbar.Location = New System.Drawing.Point(0, 0)
        Me.tlbToolbar.Name = "tlbToolbar"
        Me.tlbToolbar.Size = New System.Drawing.Size(681, 38)
        Me.tlbToolbar.TabIndex = 70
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
        'frmActualiza
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(681, 596)
        Me.Controls.Add(Me.tlbToolbar)
        Me.Controls.Add(Me.TabControl1)
        Me.Name = "frmActualiza"
        Me.Text = "Actualización Masiva"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.tlbToolbar.ResumeLayout(False)
        Me.tlbToolbar.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents txtDescripcion As System.Windows.Forms.ComboBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents txtModelo As System.Windows.Forms.ComboBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents txtMarca As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents txtTP As System.Windows.Forms.ComboBox
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents txtEstacion As System.Windows.Forms.ComboBox
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents txtArea As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents txtCC As System.Windows.Forms.ComboBox
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents txtUN As System.Windows.Forms.ComboBox
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents txtEmpresa As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents txtTA As System.Windows.Forms.ComboBox
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents txtCA As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents txtPiso As System.Windows.Forms.ComboBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents txtEdificio As System.Windows.Forms.ComboBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents txtUbicacion As System.Windows.Forms.ComboBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents txtRegion As System.Windows.Forms.ComboBox
    Friend WithEvents chmo As System.Windows.Forms.CheckBox
    Friend WithEvents chma As System.Windows.Forms.CheckBox
    Friend WithEvents chde As System.Windows.Forms.CheckBox
    Friend WithEvents chtp As System.Windows.Forms.CheckBox
    Friend WithEvents ches As System.Windows.Forms.CheckBox
    Friend WithEvents chare As System.Windows.Forms.CheckBox
    Friend WithEvents chcc As System.Windows.Forms.CheckBox
    Friend WithEvents chta As System.Windows.Forms.CheckBox
    Friend WithEvents chpi As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lfImportarCatalogos As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtObserva As System.Windows.Forms.TextBox
    Friend WithEvents chob As System.Windows.Forms.CheckBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents chfe As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Public WithEvents tlbToolbar As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbSalir As System.Windows.Forms.ToolStripButton
End Class
