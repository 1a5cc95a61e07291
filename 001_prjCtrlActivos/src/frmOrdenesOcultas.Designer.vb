<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOrdenesOcultas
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOrdenesOcultas))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.lbltot = New System.Windows.Forms.Label()
        Me.Grid = New System.Windows.Forms.DataGridView()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtdato = New System.Windows.Forms.TextBox()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblguia = New System.Windows.Forms.Label()
        Me.lblmotivo = New System.Windows.Forms.Label()
        Me.lbl4 = New System.Windows.Forms.Label()
        Me.lbl3 = New System.Windows.Forms.Label()
        Me.tlbToolbar = New System.Windows.Forms.ToolStrip()
        Me.tsbNuevo = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbSalir = New System.Windows.Forms.ToolStripButton()
        Me.tsbSep3 = New System.Windows.Forms.ToolStripSeparator()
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
        Me.TabControl1.Location = New System.Drawing.Point(12, 71)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1214, 534)
        Me.TabControl1.TabIndex = 7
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
        Me.TabPage1.Size = New System.Drawing.Size(1206, 508)
        Me.TabPage1.TabIndex = 5
        Me.TabPage1.Text = "Detalles de Entrada"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'lbltot
        '
        Me.lbltot.AutoSize = True
        Me.lbltot.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltot.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.lbltot.Location = New System.Drawing.Point(918, 74)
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
        Me.Grid.Location = New System.Drawing.Point(7, 95)
        Me.Grid.Name = "Grid"
        Me.Grid.Size = New System.Drawing.Size(1184, 407)
        Me.Grid.TabIndex = 52
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtdato)
        Me.GroupBox2.Controls.Add(Me.Button4)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.lblguia)
        Me.GroupBox2.Controls.Add(Me.lblmotivo)
        Me.GroupBox2.Controls.Add(Me.lbl4)
        Me.GroupBox2.Controls.Add(Me.lbl3)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(7, 3)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(306, 86)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Detalles de origen de refacciones"
        '
        'txtdato
        '
        Me.txtdato.Location = New System.Drawing.Point(133, 22)
        Me.txtdato.Name = "txtdato"
        Me.txtdato.Size = New System.Drawing.Size(167, 21)
        Me.txtdato.TabIndex = 16
        '
        'Button4
        '
        Me.Button4.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.Location = New System.Drawing.Point(133, 49)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(167, 23)
        Me.Button4.TabIndex = 15
        Me.Button4.Text = "Cargar"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label1.Location = New System.Drawing.Point(6, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(121, 15)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Ingrese el motivo:"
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
        'tlbToolbar
        '
        Me.tlbToolbar.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.tlbToolbar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbNuevo, Me.ToolStripSeparator2, Me.tsbSalir, Me.tsbSep3})
        Me.tlbToolbar.Location = New System.Drawing.Point(0, 0)
        Me.tlbToolbar.Name = "tlbToolbar"
        Me.tlbToolbar.Size = New System.Drawing.Size(1238, 42)
        Me.tlbToolbar.TabIndex = 6
        '
        'tsbNuevo
        '
        Me.tsbNuevo.Image = CType(resources.GetObject("tsbNuevo.Image"), System.Drawing.Image)
        Me.tsbNuevo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbNuevo.Name = "tsbNuevo"
        Me.tsbNuevo.Size = New System.Drawing.Size(118, 39)
        Me.tsbNuevo.Text = "Añadir seleccionado"
        Me.tsbNuevo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 42)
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
        Me.idLinea.Width = 66
        '
        'idDescripcion
        '
        Me.idDescripcion.HeaderText = "idDescripcion"
        Me.idDescripcion.Name = "idDescripcion"
        Me.idDescripcion.Visible = False
        Me.idDescripcion.Width = 96
        '
        'idMarca
        '
        Me.idMarca.HeaderText = "idMarca"
        Me.idMarca.Name = "idMarca"
        Me.idMarca.Visible = False
        Me.idMarca.Width = 70
        '
        'idModelo
        '
        Me.idModelo.HeaderText = "idModelo"
        Me.idModelo.Name = "idModelo"
        Me.idModelo.Visible = False
        Me.idModelo.Width = 75
        '
        'idCondicion
        '
        Me.idCondicion.HeaderText = "idCondicion"
        Me.idCondicion.Name = "idCondicion"
        Me.idCondicion.Visible = False
        Me.idCondicion.Width = 87
        '
        'Pasillo
        '
        Me.Pasillo.HeaderText = "Pasillo"
        Me.Pasillo.Name = "Pasillo"
        Me.Pasillo.ReadOnly = True
        Me.Pasillo.Visible = False
        Me.Pasillo.Width = 62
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
        Me.idPasillo.Width = 70
        '
        'idPosicion
        '
        Me.idPosicion.HeaderText = "idPosicion"
        Me.idPosicion.Name = "idPosicion"
        Me.idPosicion.ReadOnly = True
        Me.idPosicion.Visible = False
        Me.idPosicion.Width = 80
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
        Me.EsNueva.Width = 76
        '
        'LlevaSerie
        '
        Me.LlevaSerie.HeaderText = "LlevaSerie"
        Me.LlevaSerie.Name = "LlevaSerie"
        Me.LlevaSerie.Visible = False
        Me.LlevaSerie.Width = 82
        '
        'idRelacion
        '
        Me.idRelacion.HeaderText = "idRelacion"
        Me.idRelacion.Name = "idRelacion"
        Me.idRelacion.Visible = False
        Me.idRelacion.Width = 82
        '
        'Actualiza
        '
        Me.Actualiza.HeaderText = "Actualiza"
        Me.Actualiza.Name = "Actualiza"
        Me.Actualiza.ReadOnly = True
        Me.Actualiza.Visible = False
        Me.Actualiza.Width = 75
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
        Me.idnueva.Width = 70
        '
        'frmOrdenesOcultas
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1238, 635)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.tlbToolbar)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmOrdenesOcultas"
        Me.Text = "Órdenes ocultas"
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
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents lbltot As Label
    Friend WithEvents Grid As DataGridView
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents txtdato As TextBox
    Friend WithEvents Button4 As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents lblguia As Label
    Friend WithEvents lblmotivo As Label
    Friend WithEvents lbl4 As Label
    Friend WithEvents lbl3 As Label
    Public WithEvents tlbToolbar As ToolStrip
    Friend WithEvents tsbNuevo As ToolStripButton
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents tsbSalir As ToolStripButton
    Friend WithEvents tsbSep3 As ToolStripSeparator
    Friend WithEvents Clave As DataGridViewTextBoxColumn
    Friend WithEvents Linea As DataGridViewTextBoxColumn
    Friend WithEvents modelo_terminal As DataGridViewTextBoxColumn
    Friend WithEvents Inventario As DataGridViewTextBoxColumn
    Friend WithEvents Cantidad As DataGridViewTextBoxColumn
    Friend WithEvents Descripcion As DataGridViewTextBoxColumn
    Friend WithEvents Marca As DataGridViewTextBoxColumn
    Friend WithEvents Modelo As DataGridViewTextBoxColumn
    Friend WithEvents Serie As DataGridViewTextBoxColumn
    Friend WithEvents Condicion As DataGridViewTextBoxColumn
    Friend WithEvents Observaciones As DataGridViewTextBoxColumn
    Friend WithEvents idLinea As DataGridViewTextBoxColumn
    Friend WithEvents idDescripcion As DataGridViewTextBoxColumn
    Friend WithEvents idMarca As DataGridViewTextBoxColumn
    Friend WithEvents idModelo As DataGridViewTextBoxColumn
    Friend WithEvents idCondicion As DataGridViewTextBoxColumn
    Friend WithEvents Pasillo As DataGridViewTextBoxColumn
    Friend WithEvents Posicion As DataGridViewTextBoxColumn
    Friend WithEvents idPasillo As DataGridViewTextBoxColumn
    Friend WithEvents idPosicion As DataGridViewTextBoxColumn
    Friend WithEvents Motivo As DataGridViewTextBoxColumn
    Friend WithEvents EsNueva As DataGridViewTextBoxColumn
    Friend WithEvents LlevaSerie As DataGridViewTextBoxColumn
    Friend WithEvents idRelacion As DataGridViewTextBoxColumn
    Friend WithEvents Actualiza As DataGridViewTextBoxColumn
    Friend WithEvents Cerrado As DataGridViewTextBoxColumn
    Friend WithEvents Aviso As DataGridViewTextBoxColumn
    Friend WithEvents idnueva As DataGridViewTextBoxColumn
End Class
