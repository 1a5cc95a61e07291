<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBajaRefacciones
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBajaRefacciones))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.cboFiltroColumna = New System.Windows.Forms.ComboBox()
        Me.cmdBusquedaNext = New System.Windows.Forms.Button()
        Me.txtBusqueda = New System.Windows.Forms.TextBox()
        Me.lbltot = New System.Windows.Forms.Label()
        Me.Grid = New System.Windows.Forms.DataGridView()
        Me.tlbToolbar = New System.Windows.Forms.ToolStrip()
        Me.tsbNuevo = New System.Windows.Forms.ToolStripButton()
        Me.tsbSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbExportarListado = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.tsbSep4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbSalir = New System.Windows.Forms.ToolStripButton()
        Me.tsbSep3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbNavLast = New System.Windows.Forms.ToolStripButton()
        Me.tsbNavNext = New System.Windows.Forms.ToolStripButton()
        Me.tsbNavPrev = New System.Windows.Forms.ToolStripButton()
        Me.tsbNavFirst = New System.Windows.Forms.ToolStripButton()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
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
        Me.TabControl1.Location = New System.Drawing.Point(11, 53)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1311, 583)
        Me.TabControl1.TabIndex = 9
        Me.TabControl1.TabStop = False
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.cboFiltroColumna)
        Me.TabPage1.Controls.Add(Me.cmdBusquedaNext)
        Me.TabPage1.Controls.Add(Me.txtBusqueda)
        Me.TabPage1.Controls.Add(Me.lbltot)
        Me.TabPage1.Controls.Add(Me.Grid)
        Me.TabPage1.Location = New System.Drawing.Point(4, 25)
        Me.TabPage1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabPage1.Size = New System.Drawing.Size(1303, 554)
        Me.TabPage1.TabIndex = 5
        Me.TabPage1.Text = "Detalles de refacciones para baja"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'cboFiltroColumna
        '
        Me.cboFiltroColumna.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFiltroColumna.FormattingEnabled = True
        Me.cboFiltroColumna.Location = New System.Drawing.Point(12, 7)
        Me.cboFiltroColumna.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cboFiltroColumna.Name = "cboFiltroColumna"
        Me.cboFiltroColumna.Size = New System.Drawing.Size(249, 24)
        Me.cboFiltroColumna.Sorted = True
        Me.cboFiltroColumna.TabIndex = 53
        '
        'cmdBusquedaNext
        '
        Me.cmdBusquedaNext.Image = CType(resources.GetObject("cmdBusquedaNext.Image"), System.Drawing.Image)
        Me.cmdBusquedaNext.Location = New System.Drawing.Point(301, 34)
        Me.cmdBusquedaNext.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdBusquedaNext.Name = "cmdBusquedaNext"
        Me.cmdBusquedaNext.Size = New System.Drawing.Size(235, 32)
        Me.cmdBusquedaNext.TabIndex = 55
        Me.cmdBusquedaNext.Text = "Buscar"
        Me.cmdBusquedaNext.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdBusquedaNext.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdBusquedaNext.UseVisualStyleBackColor = True
        '
        'txtBusqueda
        '
        Me.txtBusqueda.Location = New System.Drawing.Point(12, 41)
        Me.txtBusqueda.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtBusqueda.Name = "txtBusqueda"
        Me.txtBusqueda.Size = New System.Drawing.Size(249, 22)
        Me.txtBusqueda.TabIndex = 54
        '
        'lbltot
        '
        Me.lbltot.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbltot.AutoSize = True
        Me.lbltot.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltot.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.lbltot.Location = New System.Drawing.Point(1123, 52)
        Me.lbltot.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbltot.Name = "lbltot"
        Me.lbltot.Size = New System.Drawing.Size(65, 18)
        Me.lbltot.TabIndex = 8
        Me.lbltot.Text = "Total: 0"
        '
        'Grid
        '
        Me.Grid.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Grid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Grid.Location = New System.Drawing.Point(9, 74)
        Me.Grid.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Grid.Name = "Grid"
        Me.Grid.Size = New System.Drawing.Size(1271, 470)
        Me.Grid.TabIndex = 52
        '
        'tlbToolbar
        '
        Me.tlbToolbar.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.tlbToolbar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbNuevo, Me.tsbSep1, Me.tsbExportarListado, Me.ToolStripButton3, Me.tsbSep4, Me.tsbSalir, Me.tsbSep3, Me.tsbNavLast, Me.tsbNavNext, Me.tsbNavPrev, Me.tsbNavFirst})
        Me.tlbToolbar.Location = New System.Drawing.Point(0, 0)
        Me.tlbToolbar.Name = "tlbToolbar"
        Me.tlbToolbar.Size = New System.Drawing.Size(1329, 47)
        Me.tlbToolbar.TabIndex = 8
        '
        'tsbNuevo
        '
        Me.tsbNuevo.Image = CType(resources.GetObject("tsbNuevo.Image"), System.Drawing.Image)
        Me.tsbNuevo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbNuevo.Name = "tsbNuevo"
        Me.tsbNuevo.Size = New System.Drawing.Size(86, 44)
        Me.tsbNuevo.Text = "Cerrar Baja"
        Me.tsbNuevo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbSep1
        '
        Me.tsbSep1.Name = "tsbSep1"
        Me.tsbSep1.Size = New System.Drawing.Size(6, 47)
        Me.tsbSep1.Visible = False
        '
        'tsbExportarListado
        '
        Me.tsbExportarListado.Image = CType(resources.GetObject("tsbExportarListado.Image"), System.Drawing.Image)
        Me.tsbExportarListado.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbExportarListado.Name = "tsbExportarListado"
        Me.tsbExportarListado.Size = New System.Drawing.Size(69, 44)
        Me.tsbExportarListado.Text = "Exportar"
        Me.tsbExportarListado.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.Image = My.Resources.Resources.ok_24
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(79, 44)
        Me.ToolStripButton3.Text = "Actualizar"
        Me.ToolStripButton3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbSep4
        '
        Me.tsbSep4.Name = "tsbSep4"
        Me.tsbSep4.Size = New System.Drawing.Size(6, 47)
        '
        'tsbSalir
        '
        Me.tsbSalir.Image = CType(resources.GetObject("tsbSalir.Image"), System.Drawing.Image)
        Me.tsbSalir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSalir.Name = "tsbSalir"
        Me.tsbSalir.Size = New System.Drawing.Size(42, 44)
        Me.tsbSalir.Text = "Salir"
        Me.tsbSalir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbSep3
        '
        Me.tsbSep3.Name = "tsbSep3"
        Me.tsbSep3.Size = New System.Drawing.Size(6, 47)
        Me.tsbSep3.Visible = False
        '
        'tsbNavLast
        '
        Me.tsbNavLast.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbNavLast.Image = CType(resources.GetObject("tsbNavLast.Image"), System.Drawing.Image)
        Me.tsbNavLast.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbNavLast.Name = "tsbNavLast"
        Me.tsbNavLast.Size = New System.Drawing.Size(58, 44)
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
        Me.tsbNavNext.Size = New System.Drawing.Size(75, 44)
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
        Me.tsbNavPrev.Size = New System.Drawing.Size(67, 44)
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
        Me.tsbNavFirst.Size = New System.Drawing.Size(65, 44)
        Me.tsbNavFirst.Text = "Primero"
        Me.tsbNavFirst.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tsbNavFirst.ToolTipText = "Primero"
        Me.tsbNavFirst.Visible = False
        '
        'frmBajaRefacciones
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1329, 651)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.tlbToolbar)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Name = "frmBajaRefacciones"
        Me.Text = "Baja de Refacciones"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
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
    Public WithEvents tlbToolbar As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbNuevo As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbExportarListado As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSep4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSep3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbNavLast As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbNavNext As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbNavPrev As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbNavFirst As System.Windows.Forms.ToolStripButton
    Friend WithEvents cboFiltroColumna As System.Windows.Forms.ComboBox
    Friend WithEvents cmdBusquedaNext As System.Windows.Forms.Button
    Friend WithEvents txtBusqueda As System.Windows.Forms.TextBox
    Friend WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton

End Class
