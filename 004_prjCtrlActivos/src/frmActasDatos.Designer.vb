<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmActasDatos
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmActasDatos))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.cboTipoActa = New System.Windows.Forms.ComboBox
        Me.txtFolio = New System.Windows.Forms.TextBox
        Me.dtHora1 = New System.Windows.Forms.DateTimePicker
        Me.dtHora2 = New System.Windows.Forms.DateTimePicker
        Me.dtFecha = New System.Windows.Forms.DateTimePicker
        Me.txtDeclaracion2 = New System.Windows.Forms.TextBox
        Me.txtDeclaracion3 = New System.Windows.Forms.TextBox
        Me.txtDeclaracion1 = New System.Windows.Forms.TextBox
        Me.lblTipo = New System.Windows.Forms.Label
        Me.lblFolio = New System.Windows.Forms.Label
        Me.lblIdResguardo = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.lblIdActa = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.lblIdAuditoria = New System.Windows.Forms.Label
        Me.txtCargo2 = New System.Windows.Forms.TextBox
        Me.txtCargo3 = New System.Windows.Forms.TextBox
        Me.txtCargo4 = New System.Windows.Forms.TextBox
        Me.txtCargo1 = New System.Windows.Forms.TextBox
        Me.cboFuncTestigo2 = New System.Windows.Forms.ComboBox
        Me.cboFuncTestigo1 = New System.Windows.Forms.ComboBox
        Me.cboFuncRecibe = New System.Windows.Forms.ComboBox
        Me.cboFunc = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.tlbToolbar = New System.Windows.Forms.ToolStrip
        Me.tsbExportar = New System.Windows.Forms.ToolStripButton
        Me.tsbModificar = New System.Windows.Forms.ToolStripSeparator
        Me.tsbGuardar = New System.Windows.Forms.ToolStripButton
        Me.tsbCancelar = New System.Windows.Forms.ToolStripButton
        Me.tsbEliminar = New System.Windows.Forms.ToolStripButton
        Me.tsbSep1 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbSalir = New System.Windows.Forms.ToolStripButton
        Me.tsbSep4 = New System.Windows.Forms.ToolStripSeparator
        Me.GroupBox1.SuspendLayout()
        Me.tlbToolbar.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cboTipoActa)
        Me.GroupBox1.Controls.Add(Me.txtFolio)
        Me.GroupBox1.Controls.Add(Me.dtHora1)
        Me.GroupBox1.Controls.Add(Me.dtHora2)
        Me.GroupBox1.Controls.Add(Me.dtFecha)
        Me.GroupBox1.Controls.Add(Me.txtDeclaracion2)
        Me.GroupBox1.Controls.Add(Me.txtDeclaracion3)
        Me.GroupBox1.Controls.Add(Me.txtDeclaracion1)
        Me.GroupBox1.Controls.Add(Me.lblTipo)
        Me.GroupBox1.Controls.Add(Me.lblFolio)
        Me.GroupBox1.Controls.Add(Me.lblIdResguardo)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.Label17)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.lblIdActa)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.lblIdAuditoria)
        Me.GroupBox1.Controls.Add(Me.txtCargo2)
        Me.GroupBox1.Controls.Add(Me.txtCargo3)
        Me.GroupBox1.Controls.Add(Me.txtCargo4)
        Me.GroupBox1.Controls.Add(Me.txtCargo1)
        Me.GroupBox1.Controls.Add(Me.cboFuncTestigo2)
        Me.GroupBox1.Controls.Add(Me.cboFuncTestigo1)
        Me.GroupBox1.Controls.Add(Me.cboFuncRecibe)
        Me.GroupBox1.Controls.Add(Me.cboFunc)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 47)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(589, 396)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Informacion general del acta."
        '
        'cboTipoActa
        '
        Me.cboTipoActa.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTipoActa.FormattingEnabled = True
        Me.cboTipoActa.Location = New System.Drawing.Point(428, 30)
        Me.cboTipoActa.Name = "cboTipoActa"
        Me.cboTipoActa.Size = New System.Drawing.Size(37, 22)
        Me.cboTipoActa.TabIndex = 36
        Me.cboTipoActa.Visible = False
        '
        'txtFolio
        '
        Me.txtFolio.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFolio.Location = New System.Drawing.Point(126, 30)
        Me.txtFolio.Name = "txtFolio"
        Me.txtFolio.Size = New System.Drawing.Size(108, 20)
        Me.txtFolio.TabIndex = 35
        '
        'dtHora1
        '
        Me.dtHora1.CustomFormat = "hh:mm tt"
        Me.dtHora1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtHora1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtHora1.Location = New System.Drawing.Point(321, 56)
        Me.dtHora1.Name = "dtHora1"
        Me.dtHora1.ShowUpDown = True
        Me.dtHora1.Size = New System.Drawing.Size(87, 20)
        Me.dtHora1.TabIndex = 10
        '
        'dtHora2
        '
        Me.dtHora2.CustomFormat = "hh:mm tt"
        Me.dtHora2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtHora2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtHora2.Location = New System.Drawing.Point(484, 56)
        Me.dtHora2.Name = "dtHora2"
        Me.dtHora2.ShowUpDown = True
        Me.dtHora2.Size = New System.Drawing.Size(90, 20)
        Me.dtHora2.TabIndex = 12
        '
        'dtFecha
        '
        Me.dtFecha.CustomFormat = "dd/MMM/yyyy"
        Me.dtFecha.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtFecha.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtFecha.Location = New System.Drawing.Point(126, 56)
        Me.dtFecha.MinDate = New Date(2000, 1, 1, 0, 0, 0, 0)
        Me.dtFecha.Name = "dtFecha"
        Me.dtFecha.Size = New System.Drawing.Size(108, 20)
        Me.dtFecha.TabIndex = 8
        '
        'txtDeclaracion2
        '
        Me.txtDeclaracion2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDeclaracion2.Location = New System.Drawing.Point(126, 247)
        Me.txtDeclaracion2.Multiline = True
        Me.txtDeclaracion2.Name = "txtDeclaracion2"
        Me.txtDeclaracion2.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDeclaracion2.Size = New System.Drawing.Size(448, 48)
        Me.txtDeclaracion2.TabIndex = 28
        Me.txtDeclaracion2.Text = "Linea1" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Linea2" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Linea3" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Linea4"
        '
        'txtDeclaracion3
        '
        Me.txtDeclaracion3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDeclaracion3.Location = New System.Drawing.Point(126, 336)
        Me.txtDeclaracion3.Multiline = True
        Me.txtDeclaracion3.Name = "txtDeclaracion3"
        Me.txtDeclaracion3.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDeclaracion3.Size = New System.Drawing.Size(448, 48)
        Me.txtDeclaracion3.TabIndex = 34
        Me.txtDeclaracion3.Text = "Linea1" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Linea2" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Linea3" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Linea4"
        '
        'txtDeclaracion1
        '
        Me.txtDeclaracion1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDeclaracion1.Location = New System.Drawing.Point(126, 121)
        Me.txtDeclaracion1.Multiline = True
        Me.txtDeclaracion1.Name = "txtDeclaracion1"
        Me.txtDeclaracion1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDeclaracion1.Size = New System.Drawing.Size(448, 48)
        Me.txtDeclaracion1.TabIndex = 18
        Me.txtDeclaracion1.Text = "Linea1" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Linea2" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Linea3" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Linea4"
        '
        'lblTipo
        '
        Me.lblTipo.AutoSize = True
        Me.lblTipo.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTipo.Location = New System.Drawing.Point(317, 30)
        Me.lblTipo.Name = "lblTipo"
        Me.lblTipo.Size = New System.Drawing.Size(43, 19)
        Me.lblTipo.TabIndex = 6
        Me.lblTipo.Text = "Tipo"
        '
        'lblFolio
        '
        Me.lblFolio.AutoSize = True
        Me.lblFolio.Location = New System.Drawing.Point(123, 16)
        Me.lblFolio.Name = "lblFolio"
        Me.lblFolio.Size = New System.Drawing.Size(29, 13)
        Me.lblFolio.TabIndex = 4
        Me.lblFolio.Text = "Folio"
        Me.lblFolio.Visible = False
        '
        'lblIdResguardo
        '
        Me.lblIdResguardo.AutoSize = True
        Me.lblIdResguardo.Location = New System.Drawing.Point(483, 16)
        Me.lblIdResguardo.Name = "lblIdResguardo"
        Me.lblIdResguardo.Size = New System.Drawing.Size(71, 13)
        Me.lblIdResguardo.TabIndex = 1
        Me.lblIdResguardo.Text = "Id Resguardo"
        Me.lblIdResguardo.Visible = False
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(18, 124)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(67, 13)
        Me.Label18.TabIndex = 17
        Me.Label18.Text = "Declaracion:"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(18, 250)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(67, 13)
        Me.Label17.TabIndex = 27
        Me.Label17.Text = "Declaracion:"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(18, 339)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(67, 13)
        Me.Label16.TabIndex = 33
        Me.Label16.Text = "Declaracion:"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(254, 60)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(61, 13)
        Me.Label15.TabIndex = 9
        Me.Label15.Text = "Hora Inicio:"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(425, 60)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(50, 13)
        Me.Label14.TabIndex = 11
        Me.Label14.Text = "Hora Fin:"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(18, 60)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(40, 13)
        Me.Label13.TabIndex = 7
        Me.Label13.Text = "Fecha:"
        '
        'lblIdActa
        '
        Me.lblIdActa.AutoSize = True
        Me.lblIdActa.Location = New System.Drawing.Point(483, 0)
        Me.lblIdActa.Name = "lblIdActa"
        Me.lblIdActa.Size = New System.Drawing.Size(41, 13)
        Me.lblIdActa.TabIndex = 0
        Me.lblIdActa.Text = "Id Acta"
        Me.lblIdActa.Visible = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(263, 33)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(31, 13)
        Me.Label11.TabIndex = 5
        Me.Label11.Text = "Tipo:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(18, 33)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(32, 13)
        Me.Label10.TabIndex = 3
        Me.Label10.Text = "Folio:"
        '
        'lblIdAuditoria
        '
        Me.lblIdAuditoria.AutoSize = True
        Me.lblIdAuditoria.Location = New System.Drawing.Point(483, 33)
        Me.lblIdAuditoria.Name = "lblIdAuditoria"
        Me.lblIdAuditoria.Size = New System.Drawing.Size(60, 13)
        Me.lblIdAuditoria.TabIndex = 2
        Me.lblIdAuditoria.Text = "Id Auditoria"
        Me.lblIdAuditoria.Visible = False
        '
        'txtCargo2
        '
        Me.txtCargo2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCargo2.Location = New System.Drawing.Point(428, 184)
        Me.txtCargo2.Name = "txtCargo2"
        Me.txtCargo2.Size = New System.Drawing.Size(146, 20)
        Me.txtCargo2.TabIndex = 22
        '
        'txtCargo3
        '
        Me.txtCargo3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCargo3.Location = New System.Drawing.Point(428, 220)
        Me.txtCargo3.Name = "txtCargo3"
        Me.txtCargo3.Size = New System.Drawing.Size(146, 20)
        Me.txtCargo3.TabIndex = 26
        '
        'txtCargo4
        '
        Me.txtCargo4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCargo4.Location = New System.Drawing.Point(428, 309)
        Me.txtCargo4.Name = "txtCargo4"
        Me.txtCargo4.Size = New System.Drawing.Size(146, 20)
        Me.txtCargo4.TabIndex = 32
        '
        'txtCargo1
        '
        Me.txtCargo1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCargo1.Location = New System.Drawing.Point(428, 94)
        Me.txtCargo1.Name = "txtCargo1"
        Me.txtCargo1.Size = New System.Drawing.Size(146, 20)
        Me.txtCargo1.TabIndex = 16
        '
        'cboFuncTestigo2
        '
        Me.cboFuncTestigo2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboFuncTestigo2.FormattingEnabled = True
        Me.cboFuncTestigo2.Location = New System.Drawing.Point(126, 309)
        Me.cboFuncTestigo2.Name = "cboFuncTestigo2"
        Me.cboFuncTestigo2.Size = New System.Drawing.Size(236, 22)
        Me.cboFuncTestigo2.TabIndex = 30
        '
        'cboFuncTestigo1
        '
        Me.cboFuncTestigo1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboFuncTestigo1.FormattingEnabled = True
        Me.cboFuncTestigo1.Location = New System.Drawing.Point(126, 220)
        Me.cboFuncTestigo1.Name = "cboFuncTestigo1"
        Me.cboFuncTestigo1.Size = New System.Drawing.Size(236, 22)
        Me.cboFuncTestigo1.TabIndex = 24
        '
        'cboFuncRecibe
        '
        Me.cboFuncRecibe.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboFuncRecibe.FormattingEnabled = True
        Me.cboFuncRecibe.Location = New System.Drawing.Point(126, 184)
        Me.cboFuncRecibe.Name = "cboFuncRecibe"
        Me.cboFuncRecibe.Size = New System.Drawing.Size(236, 22)
        Me.cboFuncRecibe.TabIndex = 20
        '
        'cboFunc
        '
        Me.cboFunc.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboFunc.FormattingEnabled = True
        Me.cboFunc.Location = New System.Drawing.Point(126, 93)
        Me.cboFunc.Name = "cboFunc"
        Me.cboFunc.Size = New System.Drawing.Size(236, 22)
        Me.cboFunc.TabIndex = 14
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(384, 312)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(38, 13)
        Me.Label5.TabIndex = 31
        Me.Label5.Text = "Cargo:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(384, 223)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(38, 13)
        Me.Label6.TabIndex = 25
        Me.Label6.Text = "Cargo:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(384, 187)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(38, 13)
        Me.Label7.TabIndex = 21
        Me.Label7.Text = "Cargo:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(384, 97)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(38, 13)
        Me.Label8.TabIndex = 15
        Me.Label8.Text = "Cargo:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(18, 312)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(54, 13)
        Me.Label3.TabIndex = 29
        Me.Label3.Text = "Testigo 2:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(18, 223)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(54, 13)
        Me.Label4.TabIndex = 23
        Me.Label4.Text = "Testigo 1:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(18, 187)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(102, 13)
        Me.Label2.TabIndex = 19
        Me.Label2.Text = "Funcionario Recibe:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(18, 97)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 13)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "Funcionario:"
        '
        'tlbToolbar
        '
        Me.tlbToolbar.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.tlbToolbar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbGuardar, Me.tsbCancelar, Me.tsbEliminar, Me.tsbSep1, Me.tsbExportar, Me.tsbModificar, Me.tsbSalir, Me.tsbSep4})
        Me.tlbToolbar.Location = New System.Drawing.Point(0, 0)
        Me.tlbToolbar.Name = "tlbToolbar"
        Me.tlbToolbar.Size = New System.Drawing.Size(612, 44)
        Me.tlbToolbar.TabIndex = 0
        '
        'tsbExportar
        '
        Me.tsbExportar.Image = CType(resources.GetObject("tsbExportar.Image"), System.Drawing.Image)
        Me.tsbExportar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbExportar.Name = "tsbExportar"
        Me.tsbExportar.Size = New System.Drawing.Size(53, 41)
        Me.tsbExportar.Text = "Exportar"
        Me.tsbExportar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsbExportar.Visible = False
        '
        'tsbModificar
        '
        Me.tsbModificar.Name = "tsbModificar"
        Me.tsbModificar.Size = New System.Drawing.Size(6, 44)
        '
        'tsbGuardar
        '
        Me.tsbGuardar.Image = CType(resources.GetObject("tsbGuardar.Image"), System.Drawing.Image)
        Me.tsbGuardar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbGuardar.Name = "tsbGuardar"
        Me.tsbGuardar.Size = New System.Drawing.Size(93, 41)
        Me.tsbGuardar.Text = "Guardar Cambios"
        Me.tsbGuardar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbCancelar
        '
        Me.tsbCancelar.Image = CType(resources.GetObject("tsbCancelar.Image"), System.Drawing.Image)
        Me.tsbCancelar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbCancelar.Name = "tsbCancelar"
        Me.tsbCancelar.Size = New System.Drawing.Size(101, 41)
        Me.tsbCancelar.Text = "Descartar Cambios"
        Me.tsbCancelar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbEliminar
        '
        Me.tsbEliminar.Image = CType(resources.GetObject("tsbEliminar.Image"), System.Drawing.Image)
        Me.tsbEliminar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbEliminar.Name = "tsbEliminar"
        Me.tsbEliminar.Size = New System.Drawing.Size(47, 41)
        Me.tsbEliminar.Text = "Eliminar"
        Me.tsbEliminar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsbEliminar.Visible = False
        '
        'tsbSep1
        '
        Me.tsbSep1.Name = "tsbSep1"
        Me.tsbSep1.Size = New System.Drawing.Size(6, 44)
        Me.tsbSep1.Visible = False
        '
        'tsbSalir
        '
        Me.tsbSalir.Image = CType(resources.GetObject("tsbSalir.Image"), System.Drawing.Image)
        Me.tsbSalir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSalir.Name = "tsbSalir"
        Me.tsbSalir.Size = New System.Drawing.Size(31, 41)
        Me.tsbSalir.Text = "Salir"
        Me.tsbSalir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbSep4
        '
        Me.tsbSep4.Name = "tsbSep4"
        Me.tsbSep4.Size = New System.Drawing.Size(6, 44)
        '
        'frmActasDatos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(612, 453)
        Me.Controls.Add(Me.tlbToolbar)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmActasDatos"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Informacion General del Acta"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.tlbToolbar.ResumeLayout(False)
        Me.tlbToolbar.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cboFuncTestigo2 As System.Windows.Forms.ComboBox
    Friend WithEvents cboFuncTestigo1 As System.Windows.Forms.ComboBox
    Friend WithEvents cboFuncRecibe As System.Windows.Forms.ComboBox
    Friend WithEvents cboFunc As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtCargo2 As System.Windows.Forms.TextBox
    Friend WithEvents txtCargo3 As System.Windows.Forms.TextBox
    Friend WithEvents txtCargo4 As System.Windows.Forms.TextBox
    Friend WithEvents txtCargo1 As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents lblIdActa As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lblIdAuditoria As System.Windows.Forms.Label
    Friend WithEvents lblIdResguardo As System.Windows.Forms.Label
    Friend WithEvents lblTipo As System.Windows.Forms.Label
    Friend WithEvents lblFolio As System.Windows.Forms.Label
    Friend WithEvents txtDeclaracion2 As System.Windows.Forms.TextBox
    Friend WithEvents txtDeclaracion3 As System.Windows.Forms.TextBox
    Friend WithEvents txtDeclaracion1 As System.Windows.Forms.TextBox
    Friend WithEvents dtHora1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtHora2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtFecha As System.Windows.Forms.DateTimePicker
    Public WithEvents tlbToolbar As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbExportar As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbGuardar As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbCancelar As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbEliminar As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSep4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cboTipoActa As System.Windows.Forms.ComboBox
    Friend WithEvents txtFolio As System.Windows.Forms.TextBox
    Friend WithEvents tsbModificar As System.Windows.Forms.ToolStripSeparator
End Class
