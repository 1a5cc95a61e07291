<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmcancelarsalida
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmcancelarsalida))
        Me.tlbToolbar = New System.Windows.Forms.ToolStrip()
        Me.tsbNuevo = New System.Windows.Forms.ToolStripButton()
        Me.tsbSep4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbSalir = New System.Windows.Forms.ToolStripButton()
        Me.tsbSep3 = New System.Windows.Forms.ToolStripSeparator()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.pb = New System.Windows.Forms.ProgressBar()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtpersona = New System.Windows.Forms.TextBox()
        Me.lbldestino = New System.Windows.Forms.Label()
        Me.lblfolio = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.txtfolio = New System.Windows.Forms.TextBox()
        Me.txtOrigen = New System.Windows.Forms.ComboBox()
        Me.lblsel = New System.Windows.Forms.Label()
        Me.tlbToolbar.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.SuspendLayout()
        '
        'tlbToolbar
        '
        Me.tlbToolbar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbNuevo, Me.tsbSep4, Me.tsbSalir, Me.tsbSep3})
        Me.tlbToolbar.Location = New System.Drawing.Point(0, 0)
        Me.tlbToolbar.Name = "tlbToolbar"
        Me.tlbToolbar.Size = New System.Drawing.Size(419, 38)
        Me.tlbToolbar.TabIndex = 18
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
        Me.GroupBox6.Controls.Add(Me.Label4)
        Me.GroupBox6.Controls.Add(Me.txtpersona)
        Me.GroupBox6.Location = New System.Drawing.Point(12, 41)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(389, 92)
        Me.GroupBox6.TabIndex = 17
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Detalles de Cancelación"
        '
        'pb
        '
        Me.pb.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pb.Location = New System.Drawing.Point(0, 79)
        Me.pb.Name = "pb"
        Me.pb.Size = New System.Drawing.Size(389, 7)
        Me.pb.TabIndex = 36
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(11, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(166, 13)
        Me.Label4.TabIndex = 32
        Me.Label4.Text = "Motivo de cancelar la asignación:"
        '
        'txtpersona
        '
        Me.txtpersona.Location = New System.Drawing.Point(14, 32)
        Me.txtpersona.Multiline = True
        Me.txtpersona.Name = "txtpersona"
        Me.txtpersona.Size = New System.Drawing.Size(363, 41)
        Me.txtpersona.TabIndex = 31
        '
        'lbldestino
        '
        Me.lbldestino.AutoSize = True
        Me.lbldestino.BackColor = System.Drawing.Color.Transparent
        Me.lbldestino.Location = New System.Drawing.Point(9, 136)
        Me.lbldestino.Name = "lbldestino"
        Me.lbldestino.Size = New System.Drawing.Size(46, 13)
        Me.lbldestino.TabIndex = 43
        Me.lbldestino.Text = "Destino:"
        '
        'lblfolio
        '
        Me.lblfolio.AutoSize = True
        Me.lblfolio.BackColor = System.Drawing.Color.Transparent
        Me.lblfolio.Location = New System.Drawing.Point(49, 233)
        Me.lblfolio.Name = "lblfolio"
        Me.lblfolio.Size = New System.Drawing.Size(32, 13)
        Me.lblfolio.TabIndex = 42
        Me.lblfolio.Text = "Folio:"
        Me.lblfolio.Visible = False
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.BackColor = System.Drawing.Color.Transparent
        Me.Label43.Location = New System.Drawing.Point(38, 233)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(51, 13)
        Me.Label43.TabIndex = 39
        Me.Label43.Text = "Empresa:"
        Me.Label43.Visible = False
        '
        'txtfolio
        '
        Me.txtfolio.Location = New System.Drawing.Point(52, 249)
        Me.txtfolio.Name = "txtfolio"
        Me.txtfolio.Size = New System.Drawing.Size(188, 20)
        Me.txtfolio.TabIndex = 41
        Me.txtfolio.Visible = False
        '
        'txtOrigen
        '
        Me.txtOrigen.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtOrigen.FormattingEnabled = True
        Me.txtOrigen.Location = New System.Drawing.Point(41, 249)
        Me.txtOrigen.Name = "txtOrigen"
        Me.txtOrigen.Size = New System.Drawing.Size(188, 21)
        Me.txtOrigen.TabIndex = 38
        Me.txtOrigen.Visible = False
        '
        'lblsel
        '
        Me.lblsel.BackColor = System.Drawing.Color.Transparent
        Me.lblsel.Location = New System.Drawing.Point(87, 233)
        Me.lblsel.Name = "lblsel"
        Me.lblsel.Size = New System.Drawing.Size(188, 13)
        Me.lblsel.TabIndex = 40
        Me.lblsel.Text = "lblsel"
        Me.lblsel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblsel.Visible = False
        '
        'frmcancelarsalida
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(419, 154)
        Me.Controls.Add(Me.lbldestino)
        Me.Controls.Add(Me.lblfolio)
        Me.Controls.Add(Me.Label43)
        Me.Controls.Add(Me.txtfolio)
        Me.Controls.Add(Me.txtOrigen)
        Me.Controls.Add(Me.lblsel)
        Me.Controls.Add(Me.tlbToolbar)
        Me.Controls.Add(Me.GroupBox6)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmcancelarsalida"
        Me.Text = "Cancelar asignación"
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
    Friend WithEvents pb As System.Windows.Forms.ProgressBar
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtpersona As System.Windows.Forms.TextBox
    Friend WithEvents lbldestino As System.Windows.Forms.Label
    Friend WithEvents lblfolio As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents txtfolio As System.Windows.Forms.TextBox
    Friend WithEvents txtOrigen As System.Windows.Forms.ComboBox
    Friend WithEvents lblsel As System.Windows.Forms.Label
End Class
