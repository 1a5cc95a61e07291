Partial Class frmConfigDB
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmConfigDB))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.sql = New System.Windows.Forms.RadioButton
        Me.wind = New System.Windows.Forms.RadioButton
        Me.cboDB = New System.Windows.Forms.ComboBox
        Me.cboServer = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.btnVerificar = New System.Windows.Forms.Button
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtPass = New System.Windows.Forms.TextBox
        Me.txtUsuario = New System.Windows.Forms.TextBox
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.sql2 = New System.Windows.Forms.RadioButton
        Me.wind2 = New System.Windows.Forms.RadioButton
        Me.cboDB2 = New System.Windows.Forms.ComboBox
        Me.cboServer2 = New System.Windows.Forms.ComboBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.txtPass2 = New System.Windows.Forms.TextBox
        Me.txtUsuario2 = New System.Windows.Forms.TextBox
        Me.Button7 = New System.Windows.Forms.Button
        Me.cmdCancelar = New System.Windows.Forms.Button
        Me.cmdAceptar = New System.Windows.Forms.Button
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Button6 = New System.Windows.Forms.Button
        Me.txtPlantillaSalidas = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtRutaHH = New System.Windows.Forms.TextBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.Button8 = New System.Windows.Forms.Button
        Me.TxtRutaDatos = New System.Windows.Forms.TextBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.cmdPlantillaInventarios = New System.Windows.Forms.Button
        Me.txtPlantillaInventarios = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.cmdCarpetaInventarios = New System.Windows.Forms.Button
        Me.txtCarpetaInventarios = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.cmdFormatoEntregaRecepcion = New System.Windows.Forms.Button
        Me.txtFormatoEntregaRecepcion = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.cmdPlantillaListado = New System.Windows.Forms.Button
        Me.txtPlantillaListado = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.txtPuertoTitanio = New System.Windows.Forms.TextBox
        Me.lblRegistar = New System.Windows.Forms.Label
        Me.txtSeguridad = New System.Windows.Forms.TextBox
        Me.Button2 = New System.Windows.Forms.Button
        Me.RadioButton2 = New System.Windows.Forms.RadioButton
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.Label15 = New System.Windows.Forms.Label
        Me.TXTTITANIO = New System.Windows.Forms.TextBox
        Me.cboPuerto = New System.Windows.Forms.ComboBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.cmdGuardarPort = New System.Windows.Forms.Button
        Me.tabSeguridad = New System.Windows.Forms.TabPage
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.btnConsultar = New System.Windows.Forms.Button
        Me.Button11 = New System.Windows.Forms.Button
        Me.txtrutaserver = New System.Windows.Forms.TextBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.Button10 = New System.Windows.Forms.Button
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.Button9 = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.Label20 = New System.Windows.Forms.Label
        Me.txtMail = New System.Windows.Forms.TextBox
        Me.chkMail = New System.Windows.Forms.CheckBox
        Me.chkAlarmapantalla = New System.Windows.Forms.CheckBox
        Me.chkrelevador = New System.Windows.Forms.CheckBox
        Me.rdtMovi = New System.Windows.Forms.RadioButton
        Me.Label18 = New System.Windows.Forms.Label
        Me.rdtTelcel = New System.Windows.Forms.RadioButton
        Me.cboPuertoMjs = New System.Windows.Forms.ComboBox
        Me.txtCel = New System.Windows.Forms.TextBox
        Me.cbMsj = New System.Windows.Forms.CheckBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Button5 = New System.Windows.Forms.Button
        Me.ComboBox2 = New System.Windows.Forms.ComboBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.btnGuardarImagen = New System.Windows.Forms.Button
        Me.cbx = New System.Windows.Forms.CheckBox
        Me.logo = New System.Windows.Forms.PictureBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.ProgressBar2 = New System.Windows.Forms.ProgressBar
        Me.Button12 = New System.Windows.Forms.Button
        Me.TabPage6 = New System.Windows.Forms.TabPage
        Me.Button13 = New System.Windows.Forms.Button
        Me.txtversion = New System.Windows.Forms.TextBox
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.TabPage7 = New System.Windows.Forms.TabPage
        Me.Button14 = New System.Windows.Forms.Button
        Me.txtcorreos = New System.Windows.Forms.TextBox
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.TabPage8 = New System.Windows.Forms.TabPage
        Me.Button18 = New System.Windows.Forms.Button
        Me.Button17 = New System.Windows.Forms.Button
        Me.txtpbajas = New System.Windows.Forms.TextBox
        Me.Label35 = New System.Windows.Forms.Label
        Me.Button15 = New System.Windows.Forms.Button
        Me.txtpsalidasala = New System.Windows.Forms.TextBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.Button16 = New System.Windows.Forms.Button
        Me.txtpsalidamanto = New System.Windows.Forms.TextBox
        Me.Label34 = New System.Windows.Forms.Label
        Me.TabPage9 = New System.Windows.Forms.TabPage
        Me.Button19 = New System.Windows.Forms.Button
        Me.txtactualiza = New System.Windows.Forms.TextBox
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.Label16 = New System.Windows.Forms.Label
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.tlbToolbar = New System.Windows.Forms.ToolStrip
        Me.tsbSep1 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbSalir = New System.Windows.Forms.ToolStripButton
        Me.tsbSep3 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbSep4 = New System.Windows.Forms.ToolStripSeparator
        Me.Label36 = New System.Windows.Forms.Label
        Me.txtcorreos2 = New System.Windows.Forms.TextBox
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.tabSeguridad.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        CType(Me.logo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage7.SuspendLayout()
        Me.TabPage8.SuspendLayout()
        Me.TabPage9.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tlbToolbar.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Controls.Add(Me.cboDB)
        Me.GroupBox1.Controls.Add(Me.cboServer)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.btnVerificar)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txtPass)
        Me.GroupBox1.Controls.Add(Me.txtUsuario)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(229, 266)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Datos de Conexión a Producción"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.sql)
        Me.GroupBox2.Controls.Add(Me.wind)
        Me.GroupBox2.Location = New System.Drawing.Point(13, 43)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(181, 38)
        Me.GroupBox2.TabIndex = 13
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Autenticación"
        '
        'sql
        '
        Me.sql.AutoSize = True
        Me.sql.Location = New System.Drawing.Point(90, 19)
        Me.sql.Name = "sql"
        Me.sql.Size = New System.Drawing.Size(84, 17)
        Me.sql.TabIndex = 12
        Me.sql.Text = "Sql Server"
        Me.sql.UseVisualStyleBackColor = True
        '
        'wind
        '
        Me.wind.AutoSize = True
        Me.wind.Location = New System.Drawing.Point(6, 19)
        Me.wind.Name = "wind"
        Me.wind.Size = New System.Drawing.Size(76, 17)
        Me.wind.TabIndex = 11
        Me.wind.Text = "Windows"
        Me.wind.UseVisualStyleBackColor = True
        '
        'cboDB
        '
        Me.cboDB.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboDB.FormattingEnabled = True
        Me.cboDB.Location = New System.Drawing.Point(103, 127)
        Me.cboDB.Name = "cboDB"
        Me.cboDB.Size = New System.Drawing.Size(114, 21)
        Me.cboDB.Sorted = True
        Me.cboDB.TabIndex = 4
        '
        'cboServer
        '
        Me.cboServer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboServer.FormattingEnabled = True
        Me.cboServer.Location = New System.Drawing.Point(103, 100)
        Me.cboServer.Name = "cboServer"
        Me.cboServer.Size = New System.Drawing.Size(114, 21)
        Me.cboServer.Sorted = True
        Me.cboServer.TabIndex = 1
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(6, 17)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(217, 33)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "Todos los datos son Necesarios"
        '
        'btnVerificar
        '
        Me.btnVerificar.Image = CType(resources.GetObject("btnVerificar.Image"), System.Drawing.Image)
        Me.btnVerificar.Location = New System.Drawing.Point(103, 206)
        Me.btnVerificar.Name = "btnVerificar"
        Me.btnVerificar.Size = New System.Drawing.Size(114, 33)
        Me.btnVerificar.TabIndex = 5
        Me.btnVerificar.Text = "Verificar"
        Me.btnVerificar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnVerificar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnVerificar.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(9, 181)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(61, 13)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Contraseña"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(9, 155)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(43, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Usuario"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(9, 129)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(77, 13)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Base de Datos"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(9, 103)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(46, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Servidor"
        '
        'txtPass
        '
        Me.txtPass.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPass.Location = New System.Drawing.Point(103, 180)
        Me.txtPass.Name = "txtPass"
        Me.txtPass.Size = New System.Drawing.Size(114, 20)
        Me.txtPass.TabIndex = 3
        Me.txtPass.Visible = False
        '
        'txtUsuario
        '
        Me.txtUsuario.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUsuario.Location = New System.Drawing.Point(103, 154)
        Me.txtUsuario.Name = "txtUsuario"
        Me.txtUsuario.Size = New System.Drawing.Size(114, 20)
        Me.txtUsuario.TabIndex = 2
        Me.txtUsuario.Visible = False
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "ok.ico")
        Me.ImageList1.Images.SetKeyName(1, "cancel.ico")
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.tabSeguridad)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Controls.Add(Me.TabPage7)
        Me.TabControl1.Controls.Add(Me.TabPage8)
        Me.TabControl1.Controls.Add(Me.TabPage9)
        Me.TabControl1.Location = New System.Drawing.Point(12, 53)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(487, 343)
        Me.TabControl1.TabIndex = 8
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.GroupBox8)
        Me.TabPage1.Controls.Add(Me.Button7)
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Controls.Add(Me.cmdCancelar)
        Me.TabPage1.Controls.Add(Me.cmdAceptar)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(479, 317)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Conexion"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.GroupBox9)
        Me.GroupBox8.Controls.Add(Me.cboDB2)
        Me.GroupBox8.Controls.Add(Me.cboServer2)
        Me.GroupBox8.Controls.Add(Me.Label8)
        Me.GroupBox8.Controls.Add(Me.Label9)
        Me.GroupBox8.Controls.Add(Me.Label22)
        Me.GroupBox8.Controls.Add(Me.Label23)
        Me.GroupBox8.Controls.Add(Me.Label24)
        Me.GroupBox8.Controls.Add(Me.txtPass2)
        Me.GroupBox8.Controls.Add(Me.txtUsuario2)
        Me.GroupBox8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox8.Location = New System.Drawing.Point(241, 6)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(229, 208)
        Me.GroupBox8.TabIndex = 14
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Datos de Conexión a Desarrollo"
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.sql2)
        Me.GroupBox9.Controls.Add(Me.wind2)
        Me.GroupBox9.Location = New System.Drawing.Point(13, 43)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(181, 38)
        Me.GroupBox9.TabIndex = 13
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Autenticación"
        '
        'sql2
        '
        Me.sql2.AutoSize = True
        Me.sql2.Location = New System.Drawing.Point(90, 19)
        Me.sql2.Name = "sql2"
        Me.sql2.Size = New System.Drawing.Size(84, 17)
        Me.sql2.TabIndex = 12
        Me.sql2.Text = "Sql Server"
        Me.sql2.UseVisualStyleBackColor = True
        '
        'wind2
        '
        Me.wind2.AutoSize = True
        Me.wind2.Location = New System.Drawing.Point(6, 19)
        Me.wind2.Name = "wind2"
        Me.wind2.Size = New System.Drawing.Size(76, 17)
        Me.wind2.TabIndex = 11
        Me.wind2.Text = "Windows"
        Me.wind2.UseVisualStyleBackColor = True
        '
        'cboDB2
        '
        Me.cboDB2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboDB2.FormattingEnabled = True
        Me.cboDB2.Location = New System.Drawing.Point(103, 127)
        Me.cboDB2.Name = "cboDB2"
        Me.cboDB2.Size = New System.Drawing.Size(114, 21)
        Me.cboDB2.Sorted = True
        Me.cboDB2.TabIndex = 4
        '
        'cboServer2
        '
        Me.cboServer2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboServer2.FormattingEnabled = True
        Me.cboServer2.Location = New System.Drawing.Point(103, 100)
        Me.cboServer2.Name = "cboServer2"
        Me.cboServer2.Size = New System.Drawing.Size(114, 21)
        Me.cboServer2.Sorted = True
        Me.cboServer2.TabIndex = 1
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(6, 17)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(217, 33)
        Me.Label8.TabIndex = 10
        Me.Label8.Text = "Todos los datos son Necesarios"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(9, 181)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(61, 13)
        Me.Label9.TabIndex = 9
        Me.Label9.Text = "Contraseña"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(9, 155)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(43, 13)
        Me.Label22.TabIndex = 8
        Me.Label22.Text = "Usuario"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(9, 129)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(77, 13)
        Me.Label23.TabIndex = 7
        Me.Label23.Text = "Base de Datos"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(9, 103)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(46, 13)
        Me.Label24.TabIndex = 6
        Me.Label24.Text = "Servidor"
        '
        'txtPass2
        '
        Me.txtPass2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPass2.Location = New System.Drawing.Point(103, 180)
        Me.txtPass2.Name = "txtPass2"
        Me.txtPass2.Size = New System.Drawing.Size(114, 20)
        Me.txtPass2.TabIndex = 3
        Me.txtPass2.Visible = False
        '
        'txtUsuario2
        '
        Me.txtUsuario2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUsuario2.Location = New System.Drawing.Point(103, 154)
        Me.txtUsuario2.Name = "txtUsuario2"
        Me.txtUsuario2.Size = New System.Drawing.Size(114, 20)
        Me.txtUsuario2.TabIndex = 2
        Me.txtUsuario2.Visible = False
        '
        'Button7
        '
        Me.Button7.BackColor = System.Drawing.Color.Transparent
        Me.Button7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button7.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button7.ImageList = Me.ImageList1
        Me.Button7.Location = New System.Drawing.Point(12, 278)
        Me.Button7.Name = "Button7"
        Me.Button7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Button7.Size = New System.Drawing.Size(89, 33)
        Me.Button7.TabIndex = 8
        Me.Button7.Text = "Crear BDatos"
        Me.Button7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button7.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button7.UseVisualStyleBackColor = False
        Me.Button7.Visible = False
        '
        'cmdCancelar
        '
        Me.cmdCancelar.BackColor = System.Drawing.Color.Transparent
        Me.cmdCancelar.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancelar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancelar.ImageIndex = 1
        Me.cmdCancelar.ImageList = Me.ImageList1
        Me.cmdCancelar.Location = New System.Drawing.Point(365, 278)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancelar.Size = New System.Drawing.Size(105, 33)
        Me.cmdCancelar.TabIndex = 7
        Me.cmdCancelar.Text = "&Cancelar"
        Me.cmdCancelar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdCancelar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdCancelar.UseVisualStyleBackColor = False
        '
        'cmdAceptar
        '
        Me.cmdAceptar.BackColor = System.Drawing.Color.Transparent
        Me.cmdAceptar.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAceptar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdAceptar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAceptar.ImageIndex = 0
        Me.cmdAceptar.ImageList = Me.ImageList1
        Me.cmdAceptar.Location = New System.Drawing.Point(254, 278)
        Me.cmdAceptar.Name = "cmdAceptar"
        Me.cmdAceptar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAceptar.Size = New System.Drawing.Size(105, 33)
        Me.cmdAceptar.TabIndex = 6
        Me.cmdAceptar.Text = "&Aceptar"
        Me.cmdAceptar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdAceptar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdAceptar.UseVisualStyleBackColor = False
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.GroupBox3)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(479, 317)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Plantillas y Carpetas"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Button6)
        Me.GroupBox3.Controls.Add(Me.txtPlantillaSalidas)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.txtRutaHH)
        Me.GroupBox3.Controls.Add(Me.Label27)
        Me.GroupBox3.Controls.Add(Me.Button8)
        Me.GroupBox3.Controls.Add(Me.TxtRutaDatos)
        Me.GroupBox3.Controls.Add(Me.Label26)
        Me.GroupBox3.Controls.Add(Me.cmdPlantillaInventarios)
        Me.GroupBox3.Controls.Add(Me.txtPlantillaInventarios)
        Me.GroupBox3.Controls.Add(Me.Label13)
        Me.GroupBox3.Controls.Add(Me.cmdCarpetaInventarios)
        Me.GroupBox3.Controls.Add(Me.txtCarpetaInventarios)
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Controls.Add(Me.cmdFormatoEntregaRecepcion)
        Me.GroupBox3.Controls.Add(Me.txtFormatoEntregaRecepcion)
        Me.GroupBox3.Controls.Add(Me.Label10)
        Me.GroupBox3.Controls.Add(Me.cmdPlantillaListado)
        Me.GroupBox3.Controls.Add(Me.txtPlantillaListado)
        Me.GroupBox3.Controls.Add(Me.Label12)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(467, 305)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Configuracion de Plantillas y Carpetas del Sistema"
        '
        'Button6
        '
        Me.Button6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button6.Image = CType(resources.GetObject("Button6.Image"), System.Drawing.Image)
        Me.Button6.Location = New System.Drawing.Point(418, 235)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(43, 27)
        Me.Button6.TabIndex = 32
        Me.Button6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button6.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button6.UseVisualStyleBackColor = True
        '
        'txtPlantillaSalidas
        '
        Me.txtPlantillaSalidas.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPlantillaSalidas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPlantillaSalidas.Location = New System.Drawing.Point(9, 239)
        Me.txtPlantillaSalidas.Name = "txtPlantillaSalidas"
        Me.txtPlantillaSalidas.ReadOnly = True
        Me.txtPlantillaSalidas.Size = New System.Drawing.Size(403, 20)
        Me.txtPlantillaSalidas.TabIndex = 31
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(6, 223)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(95, 13)
        Me.Label7.TabIndex = 30
        Me.Label7.Text = "Plantilla de Salidas"
        '
        'txtRutaHH
        '
        Me.txtRutaHH.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtRutaHH.BackColor = System.Drawing.SystemColors.Control
        Me.txtRutaHH.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRutaHH.Location = New System.Drawing.Point(9, 279)
        Me.txtRutaHH.Name = "txtRutaHH"
        Me.txtRutaHH.Size = New System.Drawing.Size(452, 20)
        Me.txtRutaHH.TabIndex = 29
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(6, 263)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(129, 13)
        Me.Label27.TabIndex = 28
        Me.Label27.Text = "Ruta de BD en HandHeld"
        '
        'Button8
        '
        Me.Button8.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button8.Image = CType(resources.GetObject("Button8.Image"), System.Drawing.Image)
        Me.Button8.Location = New System.Drawing.Point(418, 33)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(43, 27)
        Me.Button8.TabIndex = 27
        Me.Button8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button8.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button8.UseVisualStyleBackColor = True
        '
        'TxtRutaDatos
        '
        Me.TxtRutaDatos.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtRutaDatos.Enabled = False
        Me.TxtRutaDatos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtRutaDatos.Location = New System.Drawing.Point(9, 40)
        Me.TxtRutaDatos.Name = "TxtRutaDatos"
        Me.TxtRutaDatos.ReadOnly = True
        Me.TxtRutaDatos.Size = New System.Drawing.Size(403, 20)
        Me.TxtRutaDatos.TabIndex = 26
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(6, 24)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(210, 13)
        Me.Label26.TabIndex = 25
        Me.Label26.Text = "Ruta para Guardar Información del Sistema"
        '
        'cmdPlantillaInventarios
        '
        Me.cmdPlantillaInventarios.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdPlantillaInventarios.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPlantillaInventarios.Image = CType(resources.GetObject("cmdPlantillaInventarios.Image"), System.Drawing.Image)
        Me.cmdPlantillaInventarios.Location = New System.Drawing.Point(418, 192)
        Me.cmdPlantillaInventarios.Name = "cmdPlantillaInventarios"
        Me.cmdPlantillaInventarios.Size = New System.Drawing.Size(43, 27)
        Me.cmdPlantillaInventarios.TabIndex = 24
        Me.cmdPlantillaInventarios.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdPlantillaInventarios.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdPlantillaInventarios.UseVisualStyleBackColor = True
        '
        'txtPlantillaInventarios
        '
        Me.txtPlantillaInventarios.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPlantillaInventarios.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPlantillaInventarios.Location = New System.Drawing.Point(9, 196)
        Me.txtPlantillaInventarios.Name = "txtPlantillaInventarios"
        Me.txtPlantillaInventarios.ReadOnly = True
        Me.txtPlantillaInventarios.Size = New System.Drawing.Size(403, 20)
        Me.txtPlantillaInventarios.TabIndex = 23
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(6, 180)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(181, 13)
        Me.Label13.TabIndex = 22
        Me.Label13.Text = "Plantilla Para Exportar los Inventarios"
        '
        'cmdCarpetaInventarios
        '
        Me.cmdCarpetaInventarios.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCarpetaInventarios.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCarpetaInventarios.Image = CType(resources.GetObject("cmdCarpetaInventarios.Image"), System.Drawing.Image)
        Me.cmdCarpetaInventarios.Location = New System.Drawing.Point(418, 153)
        Me.cmdCarpetaInventarios.Name = "cmdCarpetaInventarios"
        Me.cmdCarpetaInventarios.Size = New System.Drawing.Size(43, 27)
        Me.cmdCarpetaInventarios.TabIndex = 21
        Me.cmdCarpetaInventarios.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdCarpetaInventarios.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdCarpetaInventarios.UseVisualStyleBackColor = True
        Me.cmdCarpetaInventarios.Visible = False
        '
        'txtCarpetaInventarios
        '
        Me.txtCarpetaInventarios.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCarpetaInventarios.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCarpetaInventarios.Location = New System.Drawing.Point(9, 157)
        Me.txtCarpetaInventarios.Name = "txtCarpetaInventarios"
        Me.txtCarpetaInventarios.Size = New System.Drawing.Size(403, 20)
        Me.txtCarpetaInventarios.TabIndex = 20
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(6, 141)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(210, 13)
        Me.Label11.TabIndex = 19
        Me.Label11.Text = "Carpeta Temporal Para Inventarios Mobiles"
        '
        'cmdFormatoEntregaRecepcion
        '
        Me.cmdFormatoEntregaRecepcion.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdFormatoEntregaRecepcion.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdFormatoEntregaRecepcion.Image = CType(resources.GetObject("cmdFormatoEntregaRecepcion.Image"), System.Drawing.Image)
        Me.cmdFormatoEntregaRecepcion.Location = New System.Drawing.Point(418, 114)
        Me.cmdFormatoEntregaRecepcion.Name = "cmdFormatoEntregaRecepcion"
        Me.cmdFormatoEntregaRecepcion.Size = New System.Drawing.Size(43, 27)
        Me.cmdFormatoEntregaRecepcion.TabIndex = 18
        Me.cmdFormatoEntregaRecepcion.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdFormatoEntregaRecepcion.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdFormatoEntregaRecepcion.UseVisualStyleBackColor = True
        '
        'txtFormatoEntregaRecepcion
        '
        Me.txtFormatoEntregaRecepcion.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFormatoEntregaRecepcion.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFormatoEntregaRecepcion.Location = New System.Drawing.Point(9, 118)
        Me.txtFormatoEntregaRecepcion.Name = "txtFormatoEntregaRecepcion"
        Me.txtFormatoEntregaRecepcion.ReadOnly = True
        Me.txtFormatoEntregaRecepcion.Size = New System.Drawing.Size(403, 20)
        Me.txtFormatoEntregaRecepcion.TabIndex = 17
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(6, 102)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(161, 13)
        Me.Label10.TabIndex = 16
        Me.Label10.Text = "Formato de Entrega - Recepcion"
        '
        'cmdPlantillaListado
        '
        Me.cmdPlantillaListado.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdPlantillaListado.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPlantillaListado.Image = CType(resources.GetObject("cmdPlantillaListado.Image"), System.Drawing.Image)
        Me.cmdPlantillaListado.Location = New System.Drawing.Point(418, 76)
        Me.cmdPlantillaListado.Name = "cmdPlantillaListado"
        Me.cmdPlantillaListado.Size = New System.Drawing.Size(43, 27)
        Me.cmdPlantillaListado.TabIndex = 15
        Me.cmdPlantillaListado.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdPlantillaListado.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdPlantillaListado.UseVisualStyleBackColor = True
        '
        'txtPlantillaListado
        '
        Me.txtPlantillaListado.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPlantillaListado.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPlantillaListado.Location = New System.Drawing.Point(9, 79)
        Me.txtPlantillaListado.Name = "txtPlantillaListado"
        Me.txtPlantillaListado.ReadOnly = True
        Me.txtPlantillaListado.Size = New System.Drawing.Size(403, 20)
        Me.txtPlantillaListado.TabIndex = 14
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(6, 63)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(197, 13)
        Me.Label12.TabIndex = 12
        Me.Label12.Text = "Plantilla Para Exportar Listado de Bienes"
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.GroupBox4)
        Me.TabPage4.Controls.Add(Me.cmdGuardarPort)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(479, 317)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Conexion RFID"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox4.Controls.Add(Me.Label21)
        Me.GroupBox4.Controls.Add(Me.txtPuertoTitanio)
        Me.GroupBox4.Controls.Add(Me.lblRegistar)
        Me.GroupBox4.Controls.Add(Me.txtSeguridad)
        Me.GroupBox4.Controls.Add(Me.Button2)
        Me.GroupBox4.Controls.Add(Me.RadioButton2)
        Me.GroupBox4.Controls.Add(Me.RadioButton1)
        Me.GroupBox4.Controls.Add(Me.Label15)
        Me.GroupBox4.Controls.Add(Me.TXTTITANIO)
        Me.GroupBox4.Controls.Add(Me.cboPuerto)
        Me.GroupBox4.Controls.Add(Me.Label14)
        Me.GroupBox4.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(467, 305)
        Me.GroupBox4.TabIndex = 0
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Conexion RFID"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(217, 116)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(41, 13)
        Me.Label21.TabIndex = 12
        Me.Label21.Text = "Puerto:"
        '
        'txtPuertoTitanio
        '
        Me.txtPuertoTitanio.Location = New System.Drawing.Point(266, 113)
        Me.txtPuertoTitanio.Name = "txtPuertoTitanio"
        Me.txtPuertoTitanio.Size = New System.Drawing.Size(112, 20)
        Me.txtPuertoTitanio.TabIndex = 11
        '
        'lblRegistar
        '
        Me.lblRegistar.AutoSize = True
        Me.lblRegistar.Location = New System.Drawing.Point(67, 147)
        Me.lblRegistar.Name = "lblRegistar"
        Me.lblRegistar.Size = New System.Drawing.Size(89, 13)
        Me.lblRegistar.TabIndex = 10
        Me.lblRegistar.Text = "RegistarProducto"
        Me.lblRegistar.Visible = False
        '
        'txtSeguridad
        '
        Me.txtSeguridad.Location = New System.Drawing.Point(70, 163)
        Me.txtSeguridad.Name = "txtSeguridad"
        Me.txtSeguridad.Size = New System.Drawing.Size(120, 20)
        Me.txtSeguridad.TabIndex = 9
        Me.txtSeguridad.UseSystemPasswordChar = True
        Me.txtSeguridad.Visible = False
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(70, 189)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(122, 23)
        Me.Button2.TabIndex = 8
        Me.Button2.Text = "Restaurar Registro"
        Me.Button2.UseVisualStyleBackColor = True
        Me.Button2.Visible = False
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(253, 50)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(91, 17)
        Me.RadioButton2.TabIndex = 6
        Me.RadioButton2.Text = "Ethernet/Wi-fi"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Location = New System.Drawing.Point(83, 47)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(51, 17)
        Me.RadioButton1.TabIndex = 5
        Me.RadioButton1.Text = "Serial"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(217, 90)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(20, 13)
        Me.Label15.TabIndex = 4
        Me.Label15.Text = "IP:"
        '
        'TXTTITANIO
        '
        Me.TXTTITANIO.Location = New System.Drawing.Point(266, 87)
        Me.TXTTITANIO.Name = "TXTTITANIO"
        Me.TXTTITANIO.Size = New System.Drawing.Size(112, 20)
        Me.TXTTITANIO.TabIndex = 3
        '
        'cboPuerto
        '
        Me.cboPuerto.FormattingEnabled = True
        Me.cboPuerto.Location = New System.Drawing.Point(70, 102)
        Me.cboPuerto.Name = "cboPuerto"
        Me.cboPuerto.Size = New System.Drawing.Size(114, 21)
        Me.cboPuerto.TabIndex = 1
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(65, 86)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(41, 13)
        Me.Label14.TabIndex = 0
        Me.Label14.Text = "Puerto:"
        '
        'cmdGuardarPort
        '
        Me.cmdGuardarPort.Location = New System.Drawing.Point(309, 213)
        Me.cmdGuardarPort.Name = "cmdGuardarPort"
        Me.cmdGuardarPort.Size = New System.Drawing.Size(75, 23)
        Me.cmdGuardarPort.TabIndex = 2
        Me.cmdGuardarPort.Text = "Guardar"
        Me.cmdGuardarPort.UseVisualStyleBackColor = True
        '
        'tabSeguridad
        '
        Me.tabSeguridad.Controls.Add(Me.GroupBox6)
        Me.tabSeguridad.Location = New System.Drawing.Point(4, 22)
        Me.tabSeguridad.Name = "tabSeguridad"
        Me.tabSeguridad.Padding = New System.Windows.Forms.Padding(3)
        Me.tabSeguridad.Size = New System.Drawing.Size(479, 317)
        Me.tabSeguridad.TabIndex = 5
        Me.tabSeguridad.Text = "Seguridad"
        Me.tabSeguridad.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.btnConsultar)
        Me.GroupBox6.Controls.Add(Me.Button11)
        Me.GroupBox6.Controls.Add(Me.txtrutaserver)
        Me.GroupBox6.Controls.Add(Me.Label28)
        Me.GroupBox6.Controls.Add(Me.Label25)
        Me.GroupBox6.Controls.Add(Me.TextBox2)
        Me.GroupBox6.Controls.Add(Me.Button10)
        Me.GroupBox6.Controls.Add(Me.ProgressBar1)
        Me.GroupBox6.Controls.Add(Me.Button9)
        Me.GroupBox6.Controls.Add(Me.Button4)
        Me.GroupBox6.Controls.Add(Me.Button3)
        Me.GroupBox6.Controls.Add(Me.Label20)
        Me.GroupBox6.Controls.Add(Me.txtMail)
        Me.GroupBox6.Controls.Add(Me.chkMail)
        Me.GroupBox6.Controls.Add(Me.chkAlarmapantalla)
        Me.GroupBox6.Controls.Add(Me.chkrelevador)
        Me.GroupBox6.Controls.Add(Me.rdtMovi)
        Me.GroupBox6.Controls.Add(Me.Label18)
        Me.GroupBox6.Controls.Add(Me.rdtTelcel)
        Me.GroupBox6.Controls.Add(Me.cboPuertoMjs)
        Me.GroupBox6.Controls.Add(Me.txtCel)
        Me.GroupBox6.Controls.Add(Me.cbMsj)
        Me.GroupBox6.Controls.Add(Me.Label19)
        Me.GroupBox6.Location = New System.Drawing.Point(6, 17)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(467, 294)
        Me.GroupBox6.TabIndex = 60
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Seguridad"
        '
        'btnConsultar
        '
        Me.btnConsultar.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.btnConsultar.Enabled = False
        Me.btnConsultar.Font = New System.Drawing.Font("Arial Narrow", 12.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnConsultar.Image = CType(resources.GetObject("btnConsultar.Image"), System.Drawing.Image)
        Me.btnConsultar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnConsultar.Location = New System.Drawing.Point(212, 170)
        Me.btnConsultar.Name = "btnConsultar"
        Me.btnConsultar.Size = New System.Drawing.Size(249, 32)
        Me.btnConsultar.TabIndex = 79
        Me.btnConsultar.Text = "Consultar Movimiento Masivos"
        Me.btnConsultar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnConsultar.UseVisualStyleBackColor = False
        '
        'Button11
        '
        Me.Button11.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button11.Image = My.Resources.Resources.ok_24
        Me.Button11.Location = New System.Drawing.Point(418, 132)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(43, 27)
        Me.Button11.TabIndex = 78
        Me.Button11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button11.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button11.UseVisualStyleBackColor = True
        '
        'txtrutaserver
        '
        Me.txtrutaserver.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtrutaserver.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtrutaserver.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtrutaserver.Location = New System.Drawing.Point(9, 139)
        Me.txtrutaserver.Name = "txtrutaserver"
        Me.txtrutaserver.Size = New System.Drawing.Size(403, 20)
        Me.txtrutaserver.TabIndex = 77
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(6, 123)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(192, 13)
        Me.Label28.TabIndex = 76
        Me.Label28.Text = "Ruta para Guardar Backup en Servidor"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(7, 162)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(127, 13)
        Me.Label25.TabIndex = 75
        Me.Label25.Text = "Contraseña de Seguridad"
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(6, 178)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TextBox2.Size = New System.Drawing.Size(200, 20)
        Me.TextBox2.TabIndex = 74
        '
        'Button10
        '
        Me.Button10.Enabled = False
        Me.Button10.Image = CType(resources.GetObject("Button10.Image"), System.Drawing.Image)
        Me.Button10.Location = New System.Drawing.Point(6, 204)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(455, 33)
        Me.Button10.TabIndex = 73
        Me.Button10.Text = "Restaurar Información a un punto anterior"
        Me.Button10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button10.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button10.UseVisualStyleBackColor = True
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(6, 277)
        Me.ProgressBar1.Maximum = 46
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(455, 11)
        Me.ProgressBar1.TabIndex = 72
        '
        'Button9
        '
        Me.Button9.Image = CType(resources.GetObject("Button9.Image"), System.Drawing.Image)
        Me.Button9.Location = New System.Drawing.Point(6, 243)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(455, 33)
        Me.Button9.TabIndex = 71
        Me.Button9.Text = "Respaldar Información"
        Me.Button9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button9.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button9.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(162, 48)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(75, 23)
        Me.Button4.TabIndex = 70
        Me.Button4.Text = "Test SMS"
        Me.Button4.UseVisualStyleBackColor = True
        Me.Button4.Visible = False
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(296, 58)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(72, 27)
        Me.Button3.TabIndex = 69
        Me.Button3.Text = "Configurar"
        Me.Button3.UseVisualStyleBackColor = True
        Me.Button3.Visible = False
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(19, 98)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(26, 13)
        Me.Label20.TabIndex = 68
        Me.Label20.Text = "Mail"
        Me.Label20.Visible = False
        '
        'txtMail
        '
        Me.txtMail.Location = New System.Drawing.Point(63, 91)
        Me.txtMail.Name = "txtMail"
        Me.txtMail.Size = New System.Drawing.Size(340, 20)
        Me.txtMail.TabIndex = 67
        Me.txtMail.Visible = False
        '
        'chkMail
        '
        Me.chkMail.AutoSize = True
        Me.chkMail.Location = New System.Drawing.Point(22, 64)
        Me.chkMail.Name = "chkMail"
        Me.chkMail.Size = New System.Drawing.Size(251, 17)
        Me.chkMail.TabIndex = 66
        Me.chkMail.Text = "Mandar correo electronico en caso de anomalia"
        Me.chkMail.UseVisualStyleBackColor = True
        Me.chkMail.Visible = False
        '
        'chkAlarmapantalla
        '
        Me.chkAlarmapantalla.AutoSize = True
        Me.chkAlarmapantalla.Location = New System.Drawing.Point(22, 39)
        Me.chkAlarmapantalla.Name = "chkAlarmapantalla"
        Me.chkAlarmapantalla.Size = New System.Drawing.Size(148, 17)
        Me.chkAlarmapantalla.TabIndex = 65
        Me.chkAlarmapantalla.Text = "Activar alarma en pantalla"
        Me.chkAlarmapantalla.UseVisualStyleBackColor = True
        Me.chkAlarmapantalla.Visible = False
        '
        'chkrelevador
        '
        Me.chkrelevador.AutoSize = True
        Me.chkrelevador.Location = New System.Drawing.Point(22, 16)
        Me.chkrelevador.Name = "chkrelevador"
        Me.chkrelevador.Size = New System.Drawing.Size(155, 17)
        Me.chkrelevador.TabIndex = 64
        Me.chkrelevador.Text = "Activar relevador de alarma"
        Me.chkrelevador.UseVisualStyleBackColor = True
        Me.chkrelevador.Visible = False
        '
        'rdtMovi
        '
        Me.rdtMovi.AutoSize = True
        Me.rdtMovi.Enabled = False
        Me.rdtMovi.Location = New System.Drawing.Point(222, 87)
        Me.rdtMovi.Name = "rdtMovi"
        Me.rdtMovi.Size = New System.Drawing.Size(65, 17)
        Me.rdtMovi.TabIndex = 62
        Me.rdtMovi.TabStop = True
        Me.rdtMovi.Text = "Movistar"
        Me.rdtMovi.UseVisualStyleBackColor = True
        Me.rdtMovi.Visible = False
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(7, 48)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(38, 13)
        Me.Label18.TabIndex = 49
        Me.Label18.Text = "Puerto"
        Me.Label18.Visible = False
        '
        'rdtTelcel
        '
        Me.rdtTelcel.AutoSize = True
        Me.rdtTelcel.Enabled = False
        Me.rdtTelcel.Location = New System.Drawing.Point(162, 87)
        Me.rdtTelcel.Name = "rdtTelcel"
        Me.rdtTelcel.Size = New System.Drawing.Size(54, 17)
        Me.rdtTelcel.TabIndex = 61
        Me.rdtTelcel.TabStop = True
        Me.rdtTelcel.Text = "Telcel"
        Me.rdtTelcel.UseVisualStyleBackColor = True
        Me.rdtTelcel.Visible = False
        '
        'cboPuertoMjs
        '
        Me.cboPuertoMjs.FormattingEnabled = True
        Me.cboPuertoMjs.Location = New System.Drawing.Point(6, 64)
        Me.cboPuertoMjs.Name = "cboPuertoMjs"
        Me.cboPuertoMjs.Size = New System.Drawing.Size(78, 21)
        Me.cboPuertoMjs.TabIndex = 48
        Me.cboPuertoMjs.Visible = False
        '
        'txtCel
        '
        Me.txtCel.Location = New System.Drawing.Point(6, 26)
        Me.txtCel.Name = "txtCel"
        Me.txtCel.Size = New System.Drawing.Size(128, 20)
        Me.txtCel.TabIndex = 45
        Me.txtCel.Visible = False
        '
        'cbMsj
        '
        Me.cbMsj.AutoSize = True
        Me.cbMsj.Location = New System.Drawing.Point(162, 26)
        Me.cbMsj.Name = "cbMsj"
        Me.cbMsj.Size = New System.Drawing.Size(155, 17)
        Me.cbMsj.TabIndex = 47
        Me.cbMsj.Text = "Mandar Mensajes al celular"
        Me.cbMsj.UseVisualStyleBackColor = True
        Me.cbMsj.Visible = False
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(6, 11)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(39, 13)
        Me.Label19.TabIndex = 46
        Me.Label19.Text = "Celular"
        Me.Label19.Visible = False
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.GroupBox7)
        Me.TabPage5.Controls.Add(Me.GroupBox5)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(479, 317)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "Configuración"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.Label1)
        Me.GroupBox7.Controls.Add(Me.Button5)
        Me.GroupBox7.Controls.Add(Me.ComboBox2)
        Me.GroupBox7.Location = New System.Drawing.Point(6, 7)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(467, 40)
        Me.GroupBox7.TabIndex = 3
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Selección de Idioma"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(41, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Idioma:"
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(339, 10)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(122, 23)
        Me.Button5.TabIndex = 1
        Me.Button5.Text = "Guardar y Aplicar"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'ComboBox2
        '
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Items.AddRange(New Object() {"ESPANOL", "INGLES"})
        Me.ComboBox2.Location = New System.Drawing.Point(110, 12)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(223, 21)
        Me.ComboBox2.TabIndex = 0
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.btnGuardarImagen)
        Me.GroupBox5.Controls.Add(Me.cbx)
        Me.GroupBox5.Controls.Add(Me.logo)
        Me.GroupBox5.Controls.Add(Me.Button1)
        Me.GroupBox5.Location = New System.Drawing.Point(6, 53)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(467, 258)
        Me.GroupBox5.TabIndex = 2
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Imagen"
        '
        'btnGuardarImagen
        '
        Me.btnGuardarImagen.Location = New System.Drawing.Point(252, 52)
        Me.btnGuardarImagen.Name = "btnGuardarImagen"
        Me.btnGuardarImagen.Size = New System.Drawing.Size(130, 27)
        Me.btnGuardarImagen.TabIndex = 2
        Me.btnGuardarImagen.Text = "Guardar"
        Me.btnGuardarImagen.UseVisualStyleBackColor = True
        '
        'cbx
        '
        Me.cbx.AutoSize = True
        Me.cbx.Location = New System.Drawing.Point(340, 184)
        Me.cbx.Name = "cbx"
        Me.cbx.Size = New System.Drawing.Size(68, 17)
        Me.cbx.TabIndex = 2
        Me.cbx.Text = "Estrecha"
        Me.cbx.UseVisualStyleBackColor = True
        '
        'logo
        '
        Me.logo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.logo.Location = New System.Drawing.Point(6, 19)
        Me.logo.Name = "logo"
        Me.logo.Size = New System.Drawing.Size(219, 182)
        Me.logo.TabIndex = 1
        Me.logo.TabStop = False
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(252, 19)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(130, 27)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "Examinar"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.ProgressBar2)
        Me.TabPage2.Controls.Add(Me.Button12)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(479, 317)
        Me.TabPage2.TabIndex = 6
        Me.TabPage2.Text = "Exportación a Excel"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'ProgressBar2
        '
        Me.ProgressBar2.Location = New System.Drawing.Point(11, 166)
        Me.ProgressBar2.Maximum = 46
        Me.ProgressBar2.Name = "ProgressBar2"
        Me.ProgressBar2.Size = New System.Drawing.Size(455, 11)
        Me.ProgressBar2.TabIndex = 74
        '
        'Button12
        '
        Me.Button12.Image = CType(resources.GetObject("Button12.Image"), System.Drawing.Image)
        Me.Button12.Location = New System.Drawing.Point(11, 127)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(455, 33)
        Me.Button12.TabIndex = 73
        Me.Button12.Text = "Exportar Información"
        Me.Button12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button12.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button12.UseVisualStyleBackColor = True
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.Button13)
        Me.TabPage6.Controls.Add(Me.txtversion)
        Me.TabPage6.Controls.Add(Me.Label30)
        Me.TabPage6.Controls.Add(Me.Label29)
        Me.TabPage6.Controls.Add(Me.PictureBox1)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage6.Size = New System.Drawing.Size(479, 317)
        Me.TabPage6.TabIndex = 7
        Me.TabPage6.Text = "Versión Android"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'Button13
        '
        Me.Button13.Image = CType(resources.GetObject("Button13.Image"), System.Drawing.Image)
        Me.Button13.Location = New System.Drawing.Point(158, 159)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(168, 33)
        Me.Button13.TabIndex = 74
        Me.Button13.Text = "Aceptar cambio"
        Me.Button13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button13.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button13.UseVisualStyleBackColor = True
        '
        'txtversion
        '
        Me.txtversion.Location = New System.Drawing.Point(158, 133)
        Me.txtversion.Name = "txtversion"
        Me.txtversion.Size = New System.Drawing.Size(168, 20)
        Me.txtversion.TabIndex = 3
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(155, 66)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(0, 13)
        Me.Label30.TabIndex = 2
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(166, 115)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(149, 15)
        Me.Label29.TabIndex = 0
        Me.Label29.Text = "Versión Actual de apk:"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(332, 159)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(200, 200)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 75
        Me.PictureBox1.TabStop = False
        '
        'TabPage7
        '
        Me.TabPage7.Controls.Add(Me.txtcorreos2)
        Me.TabPage7.Controls.Add(Me.Label36)
        Me.TabPage7.Controls.Add(Me.Button14)
        Me.TabPage7.Controls.Add(Me.txtcorreos)
        Me.TabPage7.Controls.Add(Me.Label31)
        Me.TabPage7.Controls.Add(Me.Label32)
        Me.TabPage7.Location = New System.Drawing.Point(4, 22)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage7.Size = New System.Drawing.Size(479, 317)
        Me.TabPage7.TabIndex = 8
        Me.TabPage7.Text = "Mail de Reporte"
        Me.TabPage7.UseVisualStyleBackColor = True
        '
        'Button14
        '
        Me.Button14.Image = CType(resources.GetObject("Button14.Image"), System.Drawing.Image)
        Me.Button14.Location = New System.Drawing.Point(158, 278)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(168, 33)
        Me.Button14.TabIndex = 77
        Me.Button14.Text = "Aceptar cambio"
        Me.Button14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button14.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button14.UseVisualStyleBackColor = True
        '
        'txtcorreos
        '
        Me.txtcorreos.Location = New System.Drawing.Point(6, 93)
        Me.txtcorreos.Multiline = True
        Me.txtcorreos.Name = "txtcorreos"
        Me.txtcorreos.Size = New System.Drawing.Size(467, 56)
        Me.txtcorreos.TabIndex = 76
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(37, 15)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(377, 15)
        Me.Label31.TabIndex = 75
        Me.Label31.Text = "Correo de envio de incidencias de duplicados del sistema"
        '
        'Label32
        '
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(27, 41)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(446, 76)
        Me.Label32.TabIndex = 78
        Me.Label32.Text = "Se pueden incluir uno o varios correos de envio de incidencias, sólo es necesario " & _
            "separarlos por comas para envíar mútiples destinatarios"
        '
        'TabPage8
        '
        Me.TabPage8.Controls.Add(Me.Button18)
        Me.TabPage8.Controls.Add(Me.Button17)
        Me.TabPage8.Controls.Add(Me.txtpbajas)
        Me.TabPage8.Controls.Add(Me.Label35)
        Me.TabPage8.Controls.Add(Me.Button15)
        Me.TabPage8.Controls.Add(Me.txtpsalidasala)
        Me.TabPage8.Controls.Add(Me.Label33)
        Me.TabPage8.Controls.Add(Me.Button16)
        Me.TabPage8.Controls.Add(Me.txtpsalidamanto)
        Me.TabPage8.Controls.Add(Me.Label34)
        Me.TabPage8.Location = New System.Drawing.Point(4, 22)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage8.Size = New System.Drawing.Size(479, 317)
        Me.TabPage8.TabIndex = 9
        Me.TabPage8.Text = "Plantillas Refacciones"
        Me.TabPage8.UseVisualStyleBackColor = True
        '
        'Button18
        '
        Me.Button18.Image = CType(resources.GetObject("Button18.Image"), System.Drawing.Image)
        Me.Button18.Location = New System.Drawing.Point(299, 211)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(168, 33)
        Me.Button18.TabIndex = 89
        Me.Button18.Text = "Aceptar cambio"
        Me.Button18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button18.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button18.UseVisualStyleBackColor = True
        '
        'Button17
        '
        Me.Button17.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button17.Image = CType(resources.GetObject("Button17.Image"), System.Drawing.Image)
        Me.Button17.Location = New System.Drawing.Point(424, 169)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(43, 27)
        Me.Button17.TabIndex = 88
        Me.Button17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button17.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button17.UseVisualStyleBackColor = True
        '
        'txtpbajas
        '
        Me.txtpbajas.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtpbajas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtpbajas.Location = New System.Drawing.Point(15, 173)
        Me.txtpbajas.Name = "txtpbajas"
        Me.txtpbajas.ReadOnly = True
        Me.txtpbajas.Size = New System.Drawing.Size(403, 20)
        Me.txtpbajas.TabIndex = 87
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(12, 157)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(114, 13)
        Me.Label35.TabIndex = 86
        Me.Label35.Text = "Plantilla de Laboratorio"
        '
        'Button15
        '
        Me.Button15.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button15.Image = CType(resources.GetObject("Button15.Image"), System.Drawing.Image)
        Me.Button15.Location = New System.Drawing.Point(424, 127)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(43, 27)
        Me.Button15.TabIndex = 85
        Me.Button15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button15.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button15.UseVisualStyleBackColor = True
        '
        'txtpsalidasala
        '
        Me.txtpsalidasala.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtpsalidasala.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtpsalidasala.Location = New System.Drawing.Point(15, 131)
        Me.txtpsalidasala.Name = "txtpsalidasala"
        Me.txtpsalidasala.ReadOnly = True
        Me.txtpsalidasala.Size = New System.Drawing.Size(403, 20)
        Me.txtpsalidasala.TabIndex = 84
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(12, 115)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(109, 13)
        Me.Label33.TabIndex = 83
        Me.Label33.Text = "Plantilla salida a salas"
        '
        'Button16
        '
        Me.Button16.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button16.Image = CType(resources.GetObject("Button16.Image"), System.Drawing.Image)
        Me.Button16.Location = New System.Drawing.Point(424, 84)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(43, 27)
        Me.Button16.TabIndex = 82
        Me.Button16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button16.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button16.UseVisualStyleBackColor = True
        '
        'txtpsalidamanto
        '
        Me.txtpsalidamanto.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtpsalidamanto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtpsalidamanto.Location = New System.Drawing.Point(15, 88)
        Me.txtpsalidamanto.Name = "txtpsalidamanto"
        Me.txtpsalidamanto.ReadOnly = True
        Me.txtpsalidamanto.Size = New System.Drawing.Size(403, 20)
        Me.txtpsalidamanto.TabIndex = 81
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(12, 72)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(153, 13)
        Me.Label34.TabIndex = 80
        Me.Label34.Text = "Plantilla salida a mantenimiento"
        '
        'TabPage9
        '
        Me.TabPage9.Controls.Add(Me.Button19)
        Me.TabPage9.Controls.Add(Me.txtactualiza)
        Me.TabPage9.Controls.Add(Me.PictureBox2)
        Me.TabPage9.Location = New System.Drawing.Point(4, 22)
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage9.Size = New System.Drawing.Size(479, 317)
        Me.TabPage9.TabIndex = 10
        Me.TabPage9.Text = "Script de actualizaciones"
        Me.TabPage9.UseVisualStyleBackColor = True
        '
        'Button19
        '
        Me.Button19.Image = CType(resources.GetObject("Button19.Image"), System.Drawing.Image)
        Me.Button19.Location = New System.Drawing.Point(160, 146)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(168, 33)
        Me.Button19.TabIndex = 77
        Me.Button19.Text = "Aplicar Actualización"
        Me.Button19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button19.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button19.UseVisualStyleBackColor = True
        '
        'txtactualiza
        '
        Me.txtactualiza.Location = New System.Drawing.Point(160, 120)
        Me.txtactualiza.Name = "txtactualiza"
        Me.txtactualiza.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtactualiza.Size = New System.Drawing.Size(168, 20)
        Me.txtactualiza.TabIndex = 76
        Me.txtactualiza.Text = "<PASSWORD>"
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(347, 146)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(204, 204)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 78
        Me.PictureBox2.TabStop = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(96, 108)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(69, 13)
        Me.Label16.TabIndex = 4
        Me.Label16.Text = "IP(TITANIO):"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(171, 105)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(135, 20)
        Me.TextBox1.TabIndex = 3
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(171, 69)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(114, 21)
        Me.ComboBox1.TabIndex = 1
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(124, 72)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(41, 13)
        Me.Label17.TabIndex = 0
        Me.Label17.Text = "Puerto:"
        '
        'tlbToolbar
        '
        Me.tlbToolbar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbSep1, Me.tsbSalir, Me.tsbSep3, Me.tsbSep4})
        Me.tlbToolbar.Location = New System.Drawing.Point(0, 0)
        Me.tlbToolbar.Name = "tlbToolbar"
        Me.tlbToolbar.Size = New System.Drawing.Size(505, 38)
        Me.tlbToolbar.TabIndex = 9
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
        'tsbSep4
        '
        Me.tsbSep4.Name = "tsbSep4"
        Me.tsbSep4.Size = New System.Drawing.Size(6, 38)
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.Location = New System.Drawing.Point(120, 159)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(239, 15)
        Me.Label36.TabIndex = 79
        Me.Label36.Text = "Correo de envio de salida de activos"
        '
        'txtcorreos2
        '
        Me.txtcorreos2.Location = New System.Drawing.Point(6, 186)
        Me.txtcorreos2.Multiline = True
        Me.txtcorreos2.Name = "txtcorreos2"
        Me.txtcorreos2.Size = New System.Drawing.Size(467, 56)
        Me.txtcorreos2.TabIndex = 80
        '
        'frmConfigDB
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(505, 408)
        Me.Controls.Add(Me.tlbToolbar)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmConfigDB"
        Me.ShowInTaskbar = False
        Me.Text = "Configuración de la Base de Datos - TORTEBEX-3000"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.tabSeguridad.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        CType(Me.logo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage6.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage7.ResumeLayout(False)
        Me.TabPage7.PerformLayout()
        Me.TabPage8.ResumeLayout(False)
        Me.TabPage8.PerformLayout()
        Me.TabPage9.ResumeLayout(False)
        Me.TabPage9.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tlbToolbar.ResumeLayout(False)
        Me.tlbToolbar.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
