<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmsalida_manto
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmsalida_manto))
        Me.tlbToolbar = New System.Windows.Forms.ToolStrip
        Me.tsbNuevo = New System.Windows.Forms.ToolStripButton
        Me.tsbSep4 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbSalir = New System.Windows.Forms.ToolStripButton
        Me.tsbSep3 = New System.Windows.Forms.ToolStripSeparator
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.lblfolio = New System.Windows.Forms.Label
        Me.txtfolio = New System.Windows.Forms.TextBox
        Me.lblsel = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtmotivo = New System.Windows.Forms.TextBox
        Me.Label43 = New System.Windows.Forms.Label
        Me.txtOrigen = New System.Windows.Forms.ComboBox
        Me.pb = New System.Windows.Forms.ProgressBar
        Me.tlbToolbar.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.SuspendLayout()
        '
        'tlbToolbar
        '
        Me.tlbToolbar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbNuevo, Me.tsbSep4, Me.tsbSalir, Me.tsbSep3})
        Me.tlbToolbar.Location = New System.Drawing.Point(0, 0)
        Me.tlbToolbar.Name = "tlbToolbar"
        Me.tlbToolbar.Size = New System.Drawing.Size(267, 38)
        Me.tlbToolbar.TabIndex = 14
        '
        'tsbNuevo
        '
        Me.tsbNuevo.Image = CType(resources.GetObject("tsbNuevo.Image"), System.Drawing.Image)
        Me.tsbNuevo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbNuevo.Name = "tsbNuevo"
        Me.tsbNuevo.Size = New System.Drawing.Size(52, 35)
        Me.tsbNuevo.Text = "Aceptar"
        Me.tsbNuevo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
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
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.pb)
        Me.GroupBox6.Controls.Add(Me.lblfolio)
        Me.GroupBox6.Controls.Add(Me.txtfolio)
        Me.GroupBox6.Controls.Add(Me.Label4)
        Me.GroupBox6.Controls.Add(Me.txtmotivo)
        Me.GroupBox6.Controls.Add(Me.Label43)
        Me.GroupBox6.Controls.Add(Me.txtOrigen)
        Me.GroupBox6.Controls.Add(Me.lblsel)
        Me.GroupBox6.Location = New System.Drawing.Point(24, 41)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(226, 165)
        Me.GroupBox6.TabIndex = 13
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Detalles de Salida"
        '
        'lblfolio
        '
        Me.lblfolio.AutoSize = True
        Me.lblfolio.BackColor = System.Drawing.Color.Transparent
        Me.lblfolio.Location = New System.Drawing.Point(17, 105)
        Me.lblfolio.Name = "lblfolio"
        Me.lblfolio.Size = New System.Drawing.Size(32, 13)
        Me.lblfolio.TabIndex = 35
        Me.lblfolio.Text = "Folio:"
        '
        'txtfolio
        '
        Me.txtfolio.Location = New System.Drawing.Point(20, 121)
        Me.txtfolio.Name = "txtfolio"
        Me.txtfolio.Size = New System.Drawing.Size(188, 20)
        Me.txtfolio.TabIndex = 34
        '
        'lblsel
        '
        Me.lblsel.BackColor = System.Drawing.Color.Transparent
        Me.lblsel.Location = New System.Drawing.Point(20, 144)
        Me.lblsel.Name = "lblsel"
        Me.lblsel.Size = New System.Drawing.Size(188, 13)
        Me.lblsel.TabIndex = 33
        Me.lblsel.Text = "lblsel"
        Me.lblsel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(17, 65)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(68, 13)
        Me.Label4.TabIndex = 32
        Me.Label4.Text = "Comentarios:"
        '
        'txtmotivo
        '
        Me.txtmotivo.Location = New System.Drawing.Point(20, 81)
        Me.txtmotivo.Name = "txtmotivo"
        Me.txtmotivo.Size = New System.Drawing.Size(188, 20)
        Me.txtmotivo.TabIndex = 31
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.BackColor = System.Drawing.Color.Transparent
        Me.Label43.Location = New System.Drawing.Point(17, 16)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(46, 13)
        Me.Label43.TabIndex = 3
        Me.Label43.Text = "Destino:"
        '
        'txtOrigen
        '
        Me.txtOrigen.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtOrigen.FormattingEnabled = True
        Me.txtOrigen.Location = New System.Drawing.Point(20, 32)
        Me.txtOrigen.Name = "txtOrigen"
        Me.txtOrigen.Size = New System.Drawing.Size(188, 21)
        Me.txtOrigen.TabIndex = 2
        '
        'pb
        '
        Me.pb.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pb.Location = New System.Drawing.Point(0, 158)
        Me.pb.Name = "pb"
        Me.pb.Size = New System.Drawing.Size(226, 7)
        Me.pb.TabIndex = 36
        '
        'frmsalida_manto
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(267, 213)
        Me.Controls.Add(Me.tlbToolbar)
        Me.Controls.Add(Me.GroupBox6)
        Me.Name = "frmsalida_manto"
        Me.Text = "Asignar salida de Mantenimiento"
        Me.tlbToolbar.ResumeLayout(False)
        Me.tlbToolbar.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents tlbToolbar As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbNuevo As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSep4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSep3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents txtOrigen As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtmotivo As System.Windows.Forms.TextBox
    Friend WithEvents lblsel As System.Windows.Forms.Label
    Friend WithEvents lblfolio As System.Windows.Forms.Label
    Friend WithEvents txtfolio As System.Windows.Forms.TextBox
    Friend WithEvents pb As System.Windows.Forms.ProgressBar
End Class
