<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmsalidasmanto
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmsalidasmanto))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.checfolio = New System.Windows.Forms.RadioButton()
        Me.checkclave = New System.Windows.Forms.RadioButton()
        Me.txtBusqueda = New System.Windows.Forms.TextBox()
        Me.checkserie = New System.Windows.Forms.RadioButton()
        Me.cmdBusquedaNext = New System.Windows.Forms.Button()
        Me.checkdestino = New System.Windows.Forms.RadioButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.checkinv = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txttipo = New System.Windows.Forms.ComboBox()
        Me.lbltot = New System.Windows.Forms.Label()
        Me.Grid = New System.Windows.Forms.DataGridView()
        Me.tlbToolbar = New System.Windows.Forms.ToolStrip()
        Me.tsbNuevo = New System.Windows.Forms.ToolStripButton()
        Me.tsbSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btncancel = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbExportarListado = New System.Windows.Forms.ToolStripButton()
        Me.tsbSep4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbSalir = New System.Windows.Forms.ToolStripButton()
        Me.tsbSep3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbNavLast = New System.Windows.Forms.ToolStripButton()
        Me.tsbNavNext = New System.Windows.Forms.ToolStripButton()
        Me.tsbNavPrev = New System.Windows.Forms.ToolStripButton()
        Me.tsbNavFirst = New System.Windows.Forms.ToolStripButton()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tlbToolbar.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Location = New System.Drawing.Point(12, 49)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1017, 523)
        Me.TabControl1.TabIndex = 7
        Me.TabControl1.TabStop = False
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Button1)
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.txttipo)
        Me.TabPage1.Controls.Add(Me.lbltot)
        Me.TabPage1.Controls.Add(Me.Grid)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(1009, 497)
        Me.TabPage1.TabIndex = 5
        Me.TabPage1.Text = "Detalles de Entrada"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Image = My.Resources.Resources.ok_24
        Me.Button1.Location = New System.Drawing.Point(370, 15)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(176, 26)
        Me.Button1.TabIndex = 63
        Me.Button1.Text = "Buscar todo"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button1.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.checfolio)
        Me.GroupBox1.Controls.Add(Me.checkclave)
        Me.GroupBox1.Controls.Add(Me.txtBusqueda)
        Me.GroupBox1.Controls.Add(Me.checkserie)
        Me.GroupBox1.Controls.Add(Me.cmdBusquedaNext)
        Me.GroupBox1.Controls.Add(Me.checkdestino)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.checkinv)
        Me.GroupBox1.Location = New System.Drawing.Point(642, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(352, 68)
        Me.GroupBox1.TabIndex = 63
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Búsqueda"
        '
        'checfolio
        '
        Me.checfolio.AutoSize = True
        Me.checfolio.Location = New System.Drawing.Point(81, 28)
        Me.checfolio.Name = "checfolio"
        Me.checfolio.Size = New System.Drawing.Size(47, 17)
        Me.checfolio.TabIndex = 64
        Me.checfolio.Text = "Folio"
        Me.checfolio.UseVisualStyleBackColor = True
        '
        'checkclave
        '
        Me.checkclave.AutoSize = True
        Me.checkclave.Location = New System.Drawing.Point(81, 10)
        Me.checkclave.Name = "checkclave"
        Me.checkclave.Size = New System.Drawing.Size(52, 17)
        Me.checkclave.TabIndex = 63
        Me.checkclave.Text = "Clave"
        Me.checkclave.UseVisualStyleBackColor = True
        '
        'txtBusqueda
        '
        Me.txtBusqueda.Location = New System.Drawing.Point(171, 19)
        Me.txtBusqueda.Name = "txtBusqueda"
        Me.txtBusqueda.Size = New System.Drawing.Size(176, 20)
        Me.txtBusqueda.TabIndex = 57
        '
        'checkserie
        '
        Me.checkserie.AutoSize = True
        Me.checkserie.Location = New System.Drawing.Point(3, 28)
        Me.checkserie.Name = "checkserie"
        Me.checkserie.Size = New System.Drawing.Size(49, 17)
        Me.checkserie.TabIndex = 62
        Me.checkserie.Text = "Serie"
        Me.checkserie.UseVisualStyleBackColor = True
        '
        'cmdBusquedaNext
        '
        Me.cmdBusquedaNext.Image = CType(resources.GetObject("cmdBusquedaNext.Image"), System.Drawing.Image)
        Me.cmdBusquedaNext.Location = New System.Drawing.Point(171, 40)
        Me.cmdBusquedaNext.Name = "cmdBusquedaNext"
        Me.cmdBusquedaNext.Size = New System.Drawing.Size(176, 26)
        Me.cmdBusquedaNext.TabIndex = 58
        Me.cmdBusquedaNext.Text = "Buscar"
        Me.cmdBusquedaNext.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdBusquedaNext.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdBusquedaNext.UseVisualStyleBackColor = True
        '
        'checkdestino
        '
        Me.checkdestino.AutoSize = True
        Me.checkdestino.Location = New System.Drawing.Point(3, 47)
        Me.checkdestino.Name = "checkdestino"
        Me.checkdestino.Size = New System.Drawing.Size(61, 17)
        Me.checkdestino.TabIndex = 61
        Me.checkdestino.Text = "Destino"
        Me.checkdestino.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(169, 5)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(43, 13)
        Me.Label2.TabIndex = 56
        Me.Label2.Text = "Buscar:"
        '
        'checkinv
        '
        Me.checkinv.AutoSize = True
        Me.checkinv.Checked = True
        Me.checkinv.Location = New System.Drawing.Point(3, 10)
        Me.checkinv.Name = "checkinv"
        Me.checkinv.Size = New System.Drawing.Size(72, 17)
        Me.checkinv.TabIndex = 59
        Me.checkinv.TabStop = True
        Me.checkinv.Text = "Inventario"
        Me.checkinv.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(149, 13)
        Me.Label1.TabIndex = 53
        Me.Label1.Text = "Seleccione el tipo de consulta"
        '
        'txttipo
        '
        Me.txttipo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txttipo.FormattingEnabled = True
        Me.txttipo.Items.AddRange(New Object() {"REFACCIONES DAÑADAS", "REFACCIONES PROVEEDOR ASIGNADO", "REFACCIONES FUERA DE ALMACEN (REPARACION/MANTENIMIENTO)"})
        Me.txttipo.Location = New System.Drawing.Point(7, 19)
        Me.txttipo.Name = "txttipo"
        Me.txttipo.Size = New System.Drawing.Size(357, 21)
        Me.txttipo.TabIndex = 9
        '
        'lbltot
        '
        Me.lbltot.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbltot.AutoSize = True
        Me.lbltot.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltot.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.lbltot.Location = New System.Drawing.Point(901, 482)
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
        Me.Grid.Location = New System.Drawing.Point(7, 72)
        Me.Grid.Name = "Grid"
        Me.Grid.Size = New System.Drawing.Size(987, 407)
        Me.Grid.TabIndex = 52
        '
        'tlbToolbar
        '
        Me.tlbToolbar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbNuevo, Me.tsbSep1, Me.btncancel, Me.ToolStripSeparator1, Me.tsbExportarListado, Me.tsbSep4, Me.tsbSalir, Me.tsbSep3, Me.tsbNavLast, Me.tsbNavNext, Me.tsbNavPrev, Me.tsbNavFirst})
        Me.tlbToolbar.Location = New System.Drawing.Point(0, 0)
        Me.tlbToolbar.Name = "tlbToolbar"
        Me.tlbToolbar.Size = New System.Drawing.Size(1026, 38)
        Me.tlbToolbar.TabIndex = 6
        '
        'tsbNuevo
        '
        Me.tsbNuevo.Image = CType(resources.GetObject("tsbNuevo.Image"), System.Drawing.Image)
        Me.tsbNuevo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbNuevo.Name = "tsbNuevo"
        Me.tsbNuevo.Size = New System.Drawing.Size(86, 35)
        Me.tsbNuevo.Text = "Cerrar Entrada"
        Me.tsbNuevo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbSep1
        '
        Me.tsbSep1.Name = "tsbSep1"
        Me.tsbSep1.Size = New System.Drawing.Size(6, 38)
        '
        'btncancel
        '
        Me.btncancel.Enabled = False
        Me.btncancel.Image = My.Resources.Resources.Cancelar_24
        Me.btncancel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btncancel.Name = "btncancel"
        Me.btncancel.Size = New System.Drawing.Size(117, 35)
        Me.btncancel.Text = "Cancelar asignación"
        Me.btncancel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 38)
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
        'tsbSep4
        '
        Me.tsbSep4.Name = "tsbSep4"
        Me.tsbSep4.Size = New System.Drawing.Size(6, 38)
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
        'frmsalidasmanto
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1026, 581)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.tlbToolbar)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmsalidasmanto"
        Me.Text = "Salidas a mantenimiento"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tlbToolbar.ResumeLayout(False)
        Me.tlbToolbar.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents lbltot As System.Windows.Forms.Label
    Friend WithEvents Grid As System.Windows.Forms.DataGridView
    Friend WithEvents txttipo As System.Windows.Forms.ComboBox
    Public WithEvents tlbToolbar As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbNuevo As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSep3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbNavLast As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbNavNext As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbNavPrev As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbNavFirst As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tsbExportarListado As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSep4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btncancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmdBusquedaNext As System.Windows.Forms.Button
    Friend WithEvents txtBusqueda As System.Windows.Forms.TextBox
    Friend WithEvents checkserie As System.Windows.Forms.RadioButton
    Friend WithEvents checkdestino As System.Windows.Forms.RadioButton
    Friend WithEvents checkinv As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents checkclave As System.Windows.Forms.RadioButton
    Friend WithEvents checfolio As System.Windows.Forms.RadioButton
End Class
