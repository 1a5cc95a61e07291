<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBMC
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
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBMC))
    Me.GroupBox1 = New System.Windows.Forms.GroupBox()
    Me.checkclave = New System.Windows.Forms.CheckBox()
    Me.lblclave2 = New System.Windows.Forms.Label()
    Me.txtclave2 = New System.Windows.Forms.ComboBox()
    Me.lblclave1 = New System.Windows.Forms.Label()
    Me.Label6 = New System.Windows.Forms.Label()
    Me.txtclave1 = New System.Windows.Forms.ComboBox()
    Me.txtsubcomponente = New System.Windows.Forms.TextBox()
    Me.Label1 = New System.Windows.Forms.Label()
    Me.txtclavesub = New System.Windows.Forms.TextBox()
    Me.Label4 = New System.Windows.Forms.Label()
    Me.txtcomponente = New System.Windows.Forms.TextBox()
    Me.Label3 = New System.Windows.Forms.Label()
    Me.txtclavecom = New System.Windows.Forms.TextBox()
    Me.Label2 = New System.Windows.Forms.Label()
    Me.Button2 = New System.Windows.Forms.Button()
    Me.Button3 = New System.Windows.Forms.Button()
    Me.Label65 = New System.Windows.Forms.Label()
    Me.txtBusquedagrid = New System.Windows.Forms.TextBox()
    Me.lblTot = New System.Windows.Forms.Label()
    Me.Grid = New System.Windows.Forms.DataGridView()
    Me.tlbToolbar = New System.Windows.Forms.ToolStrip()
    Me.tsbNuevo = New System.Windows.Forms.ToolStripButton()
    Me.tsbModificar = New System.Windows.Forms.ToolStripButton()
    Me.tsbEliminar = New System.Windows.Forms.ToolStripButton()
    Me.tsbGuardar = New System.Windows.Forms.ToolStripButton()
    Me.tsbCancelar = New System.Windows.Forms.ToolStripButton()
    Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
    Me.tsbSep1 = New System.Windows.Forms.ToolStripSeparator()
    Me.tsbSalir = New System.Windows.Forms.ToolStripButton()
    Me.tsbSep3 = New System.Windows.Forms.ToolStripSeparator()
    Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
    Me.tsbExportar = New System.Windows.Forms.ToolStripButton()
    Me.GroupBox1.SuspendLayout()
    CType(Me.Grid, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.tlbToolbar.SuspendLayout()
    Me.SuspendLayout()
    '
    'GroupBox1
    '
    Me.GroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.GroupBox1.Controls.Add(Me.checkclave)
    Me.GroupBox1.Controls.Add(Me.lblclave2)
    Me.GroupBox1.Controls.Add(Me.txtclave2)
    Me.GroupBox1.Controls.Add(Me.lblclave1)
    Me.GroupBox1.Controls.Add(Me.Label6)
    Me.GroupBox1.Controls.Add(Me.txtclave1)
    Me.GroupBox1.Controls.Add(Me.txtsubcomponente)
    Me.GroupBox1.Controls.Add(Me.Label1)
    Me.GroupBox1.Controls.Add(Me.txtclavesub)
    Me.GroupBox1.Controls.Add(Me.Label4)
    Me.GroupBox1.Controls.Add(Me.txtcomponente)
    Me.GroupBox1.Controls.Add(Me.Label3)
    Me.GroupBox1.Controls.Add(Me.txtclavecom)
    Me.GroupBox1.Controls.Add(Me.Label2)
    Me.GroupBox1.Controls.Add(Me.Button2)
    Me.GroupBox1.Controls.Add(Me.Button3)
    Me.GroupBox1.Controls.Add(Me.Label65)
    Me.GroupBox1.Controls.Add(Me.txtBusquedagrid)
    Me.GroupBox1.Controls.Add(Me.lblTot)
    Me.GroupBox1.Controls.Add(Me.Grid)
    Me.GroupBox1.Location = New System.Drawing.Point(12, 56)
    Me.GroupBox1.Name = "GroupBox1"
    Me.GroupBox1.Size = New System.Drawing.Size(866, 438)
    Me.GroupBox1.TabIndex = 78
    Me.GroupBox1.TabStop = False
    Me.GroupBox1.Text = "Datos"
    '
    'checkclave
    '
    Me.checkclave.AutoSize = True
    Me.checkclave.Enabled = False
    Me.checkclave.Location = New System.Drawing.Point(383, 72)
    Me.checkclave.Name = "checkclave"
    Me.checkclave.Size = New System.Drawing.Size(62, 17)
    Me.checkclave.TabIndex = 134
    Me.checkclave.Text = "Clave 2"
    Me.checkclave.UseVisualStyleBackColor = True
    '
    'lblclave2
    '
    Me.lblclave2.BackColor = System.Drawing.Color.Transparent
    Me.lblclave2.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblclave2.Location = New System.Drawing.Point(459, 95)
    Me.lblclave2.Name = "lblclave2"
    Me.lblclave2.Size = New System.Drawing.Size(186, 28)
    Me.lblclave2.TabIndex = 133
    Me.lblclave2.Text = ".."
    '
    'txtclave2
    '
    Me.txtclave2.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
    Me.txtclave2.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
    Me.txtclave2.Enabled = False
    Me.txtclave2.FormattingEnabled = True
    Me.txtclave2.Items.AddRange(New Object() {"Linea", "Descripcion", "Marca", "Modelo", "Clave"})
    Me.txtclave2.Location = New System.Drawing.Point(459, 70)
    Me.txtclave2.Name = "txtclave2"
    Me.txtclave2.Size = New System.Drawing.Size(186, 21)
    Me.txtclave2.TabIndex = 131
    '
    'lblclave1
    '
    Me.lblclave1.BackColor = System.Drawing.Color.Transparent
    Me.lblclave1.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblclave1.Location = New System.Drawing.Point(459, 41)
    Me.lblclave1.Name = "lblclave1"
    Me.lblclave1.Size = New System.Drawing.Size(186, 28)
    Me.lblclave1.TabIndex = 130
    Me.lblclave1.Text = ".."
    '
    'Label6
    '
    Me.Label6.AutoSize = True
    Me.Label6.BackColor = System.Drawing.Color.Transparent
    Me.Label6.Location = New System.Drawing.Point(402, 23)
    Me.Label6.Name = "Label6"
    Me.Label6.Size = New System.Drawing.Size(43, 13)
    Me.Label6.TabIndex = 127
    Me.Label6.Text = "Clave 1"
    '
    'txtclave1
    '
    Me.txtclave1.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
    Me.txtclave1.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
    Me.txtclave1.FormattingEnabled = True
    Me.txtclave1.Items.AddRange(New Object() {"Linea", "Descripcion", "Marca", "Modelo", "Clave"})
    Me.txtclave1.Location = New System.Drawing.Point(459, 18)
    Me.txtclave1.Name = "txtclave1"
    Me.txtclave1.Size = New System.Drawing.Size(186, 21)
    Me.txtclave1.TabIndex = 126
    '
    'txtsubcomponente
    '
    Me.txtsubcomponente.Enabled = False
    Me.txtsubcomponente.Location = New System.Drawing.Point(137, 92)
    Me.txtsubcomponente.Name = "txtsubcomponente"
    Me.txtsubcomponente.Size = New System.Drawing.Size(237, 20)
    Me.txtsubcomponente.TabIndex = 125
    '
    'Label1
    '
    Me.Label1.AutoSize = True
    Me.Label1.BackColor = System.Drawing.Color.Transparent
    Me.Label1.Location = New System.Drawing.Point(16, 95)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(86, 13)
    Me.Label1.TabIndex = 124
    Me.Label1.Text = "SubComponente"
    Me.Label1.Visible = False
    '
    'txtclavesub
    '
    Me.txtclavesub.Enabled = False
    Me.txtclavesub.Location = New System.Drawing.Point(137, 68)
    Me.txtclavesub.Name = "txtclavesub"
    Me.txtclavesub.Size = New System.Drawing.Size(87, 20)
    Me.txtclavesub.TabIndex = 123
    '
    'Label4
    '
    Me.Label4.AutoSize = True
    Me.Label4.BackColor = System.Drawing.Color.Transparent
    Me.Label4.Location = New System.Drawing.Point(16, 72)
    Me.Label4.Name = "Label4"
    Me.Label4.Size = New System.Drawing.Size(113, 13)
    Me.Label4.TabIndex = 122
    Me.Label4.Text = "Clave subcomponente"
    Me.Label4.Visible = False
    '
    'txtcomponente
    '
    Me.txtcomponente.Location = New System.Drawing.Point(137, 43)
    Me.txtcomponente.Name = "txtcomponente"
    Me.txtcomponente.Size = New System.Drawing.Size(237, 20)
    Me.txtcomponente.TabIndex = 121
    '
    'Label3
    '
    Me.Label3.AutoSize = True
    Me.Label3.BackColor = System.Drawing.Color.Transparent
    Me.Label3.Location = New System.Drawing.Point(16, 46)
    Me.Label3.Name = "Label3"
    Me.Label3.Size = New System.Drawing.Size(67, 13)
    Me.Label3.TabIndex = 120
    Me.Label3.Text = "Componente"
    '
    'txtclavecom
    '
    Me.txtclavecom.Location = New System.Drawing.Point(137, 19)
    Me.txtclavecom.Name = "txtclavecom"
    Me.txtclavecom.Size = New System.Drawing.Size(87, 20)
    Me.txtclavecom.TabIndex = 119
    '
    'Label2
    '
    Me.Label2.AutoSize = True
    Me.Label2.BackColor = System.Drawing.Color.Transparent
    Me.Label2.Location = New System.Drawing.Point(16, 23)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(96, 13)
    Me.Label2.TabIndex = 118
    Me.Label2.Text = "Clave componente"
    '
    'Button2
    '
    Me.Button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Button2.Image = CType(resources.GetObject("Button2.Image"), System.Drawing.Image)
    Me.Button2.Location = New System.Drawing.Point(834, 78)
    Me.Button2.Name = "Button2"
    Me.Button2.Size = New System.Drawing.Size(26, 26)
    Me.Button2.TabIndex = 108
    Me.Button2.TextAlign = System.Drawing.ContentAlignment.TopCenter
    Me.Button2.UseVisualStyleBackColor = True
    '
    'Button3
    '
    Me.Button3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.Button3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Button3.Image = CType(resources.GetObject("Button3.Image"), System.Drawing.Image)
    Me.Button3.Location = New System.Drawing.Point(662, 78)
    Me.Button3.Name = "Button3"
    Me.Button3.Size = New System.Drawing.Size(26, 26)
    Me.Button3.TabIndex = 107
    Me.Button3.TextAlign = System.Drawing.ContentAlignment.TopCenter
    Me.Button3.UseVisualStyleBackColor = True
    '
    'Label65
    '
    Me.Label65.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.Label65.AutoSize = True
    Me.Label65.BackColor = System.Drawing.Color.Transparent
    Me.Label65.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label65.Location = New System.Drawing.Point(707, 63)
    Me.Label65.Name = "Label65"
    Me.Label65.Size = New System.Drawing.Size(106, 15)
    Me.Label65.TabIndex = 105
    Me.Label65.Text = "Buscar en Grid:"
    '
    'txtBusquedagrid
    '
    Me.txtBusquedagrid.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.txtBusquedagrid.Location = New System.Drawing.Point(694, 84)
    Me.txtBusquedagrid.Name = "txtBusquedagrid"
    Me.txtBusquedagrid.Size = New System.Drawing.Size(134, 20)
    Me.txtBusquedagrid.TabIndex = 106
    '
    'lblTot
    '
    Me.lblTot.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.lblTot.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblTot.Location = New System.Drawing.Point(760, 107)
    Me.lblTot.Name = "lblTot"
    Me.lblTot.Size = New System.Drawing.Size(100, 14)
    Me.lblTot.TabIndex = 104
    Me.lblTot.Text = ".."
    Me.lblTot.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'Grid
    '
    Me.Grid.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.Grid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
    Me.Grid.Location = New System.Drawing.Point(6, 124)
    Me.Grid.Name = "Grid"
    Me.Grid.ReadOnly = True
    Me.Grid.Size = New System.Drawing.Size(854, 308)
    Me.Grid.TabIndex = 51
    '
    'tlbToolbar
    '
    Me.tlbToolbar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbNuevo, Me.tsbModificar, Me.tsbEliminar, Me.tsbGuardar, Me.tsbCancelar, Me.ToolStripButton2, Me.tsbSep1, Me.tsbSalir, Me.tsbSep3, Me.ToolStripButton1, Me.tsbExportar})
    Me.tlbToolbar.Location = New System.Drawing.Point(0, 0)
    Me.tlbToolbar.Name = "tlbToolbar"
    Me.tlbToolbar.Size = New System.Drawing.Size(904, 38)
    Me.tlbToolbar.TabIndex = 79
    '
    'tsbNuevo
    '
    Me.tsbNuevo.Image = CType(resources.GetObject("tsbNuevo.Image"), System.Drawing.Image)
    Me.tsbNuevo.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.tsbNuevo.Name = "tsbNuevo"
    Me.tsbNuevo.Size = New System.Drawing.Size(46, 35)
    Me.tsbNuevo.Tag = "7"
    Me.tsbNuevo.Text = "Nuevo"
    Me.tsbNuevo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
    '
    'tsbModificar
    '
    Me.tsbModificar.Image = CType(resources.GetObject("tsbModificar.Image"), System.Drawing.Image)
    Me.tsbModificar.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.tsbModificar.Name = "tsbModificar"
    Me.tsbModificar.Size = New System.Drawing.Size(62, 35)
    Me.tsbModificar.Tag = "8"
    Me.tsbModificar.Text = "Modificar"
    Me.tsbModificar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
    '
    'tsbEliminar
    '
    Me.tsbEliminar.Image = CType(resources.GetObject("tsbEliminar.Image"), System.Drawing.Image)
    Me.tsbEliminar.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.tsbEliminar.Name = "tsbEliminar"
    Me.tsbEliminar.Size = New System.Drawing.Size(54, 35)
    Me.tsbEliminar.Tag = "9"
    Me.tsbEliminar.Text = "Eliminar"
    Me.tsbEliminar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
    '
    'tsbGuardar
    '
    Me.tsbGuardar.Image = CType(resources.GetObject("tsbGuardar.Image"), System.Drawing.Image)
    Me.tsbGuardar.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.tsbGuardar.Name = "tsbGuardar"
    Me.tsbGuardar.Size = New System.Drawing.Size(53, 35)
    Me.tsbGuardar.Text = "Guardar"
    Me.tsbGuardar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
    Me.tsbGuardar.Visible = False
    '
    'tsbCancelar
    '
    Me.tsbCancelar.Image = CType(resources.GetObject("tsbCancelar.Image"), System.Drawing.Image)
    Me.tsbCancelar.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.tsbCancelar.Name = "tsbCancelar"
    Me.tsbCancelar.Size = New System.Drawing.Size(57, 35)
    Me.tsbCancelar.Text = "Cancelar"
    Me.tsbCancelar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
    Me.tsbCancelar.Visible = False
    '
    'ToolStripButton2
    '
    Me.ToolStripButton2.Image = My.Resources.Resources.ok_24
    Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.ToolStripButton2.Name = "ToolStripButton2"
    Me.ToolStripButton2.Size = New System.Drawing.Size(63, 35)
    Me.ToolStripButton2.Text = "Actualizar"
    Me.ToolStripButton2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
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
    'ToolStripButton1
    '
    Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
    Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.ToolStripButton1.Name = "ToolStripButton1"
    Me.ToolStripButton1.Size = New System.Drawing.Size(66, 35)
    Me.ToolStripButton1.Tag = "33"
    Me.ToolStripButton1.Text = "Sin Utilizar"
    Me.ToolStripButton1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
    Me.ToolStripButton1.Visible = False
    '
    'tsbExportar
    '
    Me.tsbExportar.Image = CType(resources.GetObject("tsbExportar.Image"), System.Drawing.Image)
    Me.tsbExportar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
    Me.tsbExportar.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.tsbExportar.Name = "tsbExportar"
    Me.tsbExportar.Size = New System.Drawing.Size(55, 35)
    Me.tsbExportar.Tag = "33"
    Me.tsbExportar.Text = "Exportar"
    Me.tsbExportar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
    '
    'frmBMC
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(904, 508)
    Me.Controls.Add(Me.tlbToolbar)
    Me.Controls.Add(Me.GroupBox1)
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.Name = "frmBMC"
    Me.Text = "Relación BMC"
    Me.GroupBox1.ResumeLayout(False)
    Me.GroupBox1.PerformLayout()
    CType(Me.Grid, System.ComponentModel.ISupportInitialize).EndInit()
    Me.tlbToolbar.ResumeLayout(False)
    Me.tlbToolbar.PerformLayout()
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub

  Friend WithEvents GroupBox1 As Windows.Forms.GroupBox
  Friend WithEvents lblTot As Windows.Forms.Label
  Friend WithEvents Grid As Windows.Forms.DataGridView
  Friend WithEvents Button2 As Windows.Forms.Button
  Friend WithEvents Button3 As Windows.Forms.Button
  Friend WithEvents Label65 As Windows.Forms.Label
  Friend WithEvents txtBusquedagrid As Windows.Forms.TextBox
  Public WithEvents tlbToolbar As Windows.Forms.ToolStrip
  Friend WithEvents tsbNuevo As Windows.Forms.ToolStripButton
  Friend WithEvents tsbModificar As Windows.Forms.ToolStripButton
  Friend WithEvents tsbEliminar As Windows.Forms.ToolStripButton
  Friend WithEvents tsbGuardar As Windows.Forms.ToolStripButton
  Friend WithEvents tsbCancelar As Windows.Forms.ToolStripButton
  Friend WithEvents tsbSep1 As Windows.Forms.ToolStripSeparator
  Friend WithEvents tsbSalir As Windows.Forms.ToolStripButton
  Friend WithEvents tsbSep3 As Windows.Forms.ToolStripSeparator
  Friend WithEvents ToolStripButton1 As Windows.Forms.ToolStripButton
  Friend WithEvents txtsubcomponente As Windows.Forms.TextBox
  Friend WithEvents Label1 As Windows.Forms.Label
  Friend WithEvents txtclavesub As Windows.Forms.TextBox
  Friend WithEvents Label4 As Windows.Forms.Label
  Friend WithEvents txtcomponente As Windows.Forms.TextBox
  Friend WithEvents Label3 As Windows.Forms.Label
  Friend WithEvents txtclavecom As Windows.Forms.TextBox
  Friend WithEvents Label2 As Windows.Forms.Label
  Friend WithEvents lblclave2 As Windows.Forms.Label
  Friend WithEvents txtclave2 As Windows.Forms.ComboBox
  Friend WithEvents lblclave1 As Windows.Forms.Label
  Friend WithEvents Label6 As Windows.Forms.Label
  Friend WithEvents txtclave1 As Windows.Forms.ComboBox
  Friend WithEvents checkclave As Windows.Forms.CheckBox
  Friend WithEvents ToolStripButton2 As Windows.Forms.ToolStripButton
  Friend WithEvents tsbExportar As Windows.Forms.ToolStripButton
End Class
