<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInventarios
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose( ByVal disposing As Boolean )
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmInventarios))
        Me.lstInventarios = New System.Windows.Forms.ListBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.pgbProgreso = New System.Windows.Forms.ProgressBar()
        Me.dgrdBienes = New System.Windows.Forms.DataGridView()
        Me.lstTags = New System.Windows.Forms.ListBox()
        Me.dgrdLista = New System.Windows.Forms.DataGridView()
        Me.tlbToolbar = New System.Windows.Forms.ToolStrip()
        Me.tsbExportarListado = New System.Windows.Forms.ToolStripButton()
        Me.tsbSep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbSalir = New System.Windows.Forms.ToolStripButton()
        Me.tsbSep3 = New System.Windows.Forms.ToolStripSeparator()
        Me.lblInventario = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblTagsOk = New System.Windows.Forms.Label()
        Me.lblTagsLeidos = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblTagsDesconocidos = New System.Windows.Forms.Label()
        Me.lblTagsFueradeLugar = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.dgrdBienes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgrdLista, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tlbToolbar.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'lstInventarios
        '
        Me.lstInventarios.FormattingEnabled = True
        Me.lstInventarios.Location = New System.Drawing.Point(6, 19)
        Me.lstInventarios.Name = "lstInventarios"
        Me.lstInventarios.Size = New System.Drawing.Size(314, 121)
        Me.lstInventarios.TabIndex = 0
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.GroupBox3)
        Me.GroupBox1.Controls.Add(Me.lstInventarios)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 39)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(799, 149)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Inventarios"
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.dgrdBienes)
        Me.GroupBox2.Controls.Add(Me.lstTags)
        Me.GroupBox2.Controls.Add(Me.dgrdLista)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 185)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(799, 341)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Listado de Bienes"
        '
        'pgbProgreso
        '
        Me.pgbProgreso.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pgbProgreso.Location = New System.Drawing.Point(6, 96)
        Me.pgbProgreso.Name = "pgbProgreso"
        Me.pgbProgreso.Size = New System.Drawing.Size(452, 19)
        Me.pgbProgreso.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.pgbProgreso.TabIndex = 55
        Me.pgbProgreso.Visible = False
        '
        'dgrdBienes
        '
        Me.dgrdBienes.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgrdBienes.Location = New System.Drawing.Point(329, 53)
        Me.dgrdBienes.Name = "dgrdBienes"
        Me.dgrdBienes.Size = New System.Drawing.Size(222, 78)
        Me.dgrdBienes.TabIndex = 51
        Me.dgrdBienes.Visible = False
        '
        'lstTags
        '
        Me.lstTags.FormattingEnabled = True
        Me.lstTags.Location = New System.Drawing.Point(557, 53)
        Me.lstTags.Name = "lstTags"
        Me.lstTags.Size = New System.Drawing.Size(73, 69)
        Me.lstTags.TabIndex = 53
        Me.lstTags.Visible = False
        '
        'dgrdLista
        '
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.dgrdLista.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgrdLista.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgrdLista.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgrdLista.Location = New System.Drawing.Point(6, 19)
        Me.dgrdLista.Name = "dgrdLista"
        Me.dgrdLista.RowTemplate.Height = 17
        Me.dgrdLista.Size = New System.Drawing.Size(787, 316)
        Me.dgrdLista.TabIndex = 52
        '
        'tlbToolbar
        '
        Me.tlbToolbar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbExportarListado, Me.tsbSep2, Me.tsbSalir, Me.tsbSep3})
        Me.tlbToolbar.Location = New System.Drawing.Point(0, 0)
        Me.tlbToolbar.Name = "tlbToolbar"
        Me.tlbToolbar.Size = New System.Drawing.Size(823, 36)
        Me.tlbToolbar.TabIndex = 3
        '
        'tsbExportarListado
        '
        Me.tsbExportarListado.Image = CType(resources.GetObject("tsbExportarListado.Image"), System.Drawing.Image)
        Me.tsbExportarListado.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbExportarListado.Name = "tsbExportarListado"
        Me.tsbExportarListado.Size = New System.Drawing.Size(93, 33)
        Me.tsbExportarListado.Text = "Listado Completo"
        Me.tsbExportarListado.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbSep2
        '
        Me.tsbSep2.Name = "tsbSep2"
        Me.tsbSep2.Size = New System.Drawing.Size(6, 36)
        '
        'tsbSalir
        '
        Me.tsbSalir.Image = CType(resources.GetObject("tsbSalir.Image"), System.Drawing.Image)
        Me.tsbSalir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSalir.Name = "tsbSalir"
        Me.tsbSalir.Size = New System.Drawing.Size(31, 33)
        Me.tsbSalir.Text = "Salir"
        Me.tsbSalir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tsbSep3
        '
        Me.tsbSep3.Name = "tsbSep3"
        Me.tsbSep3.Size = New System.Drawing.Size(6, 36)
        Me.tsbSep3.Visible = False
        '
        'lblInventario
        '
        Me.lblInventario.AutoSize = True
        Me.lblInventario.Location = New System.Drawing.Point(118, 16)
        Me.lblInventario.Name = "lblInventario"
        Me.lblInventario.Size = New System.Drawing.Size(39, 13)
        Me.lblInventario.TabIndex = 56
        Me.lblInventario.Text = "Label1"
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Controls.Add(Me.lblTagsFueradeLugar)
        Me.GroupBox3.Controls.Add(Me.lblTagsDesconocidos)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.lblTagsLeidos)
        Me.GroupBox3.Controls.Add(Me.lblTagsOk)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Controls.Add(Me.lblInventario)
        Me.GroupBox3.Controls.Add(Me.pgbProgreso)
        Me.GroupBox3.Location = New System.Drawing.Point(329, 19)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(464, 121)
        Me.GroupBox3.TabIndex = 57
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Detalles del Inventario"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(103, 13)
        Me.Label1.TabIndex = 57
        Me.Label1.Text = "No. de Tags Leidos:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(57, 13)
        Me.Label2.TabIndex = 58
        Me.Label2.Text = "Inventario:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 48)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(86, 13)
        Me.Label3.TabIndex = 59
        Me.Label3.Text = "No. de Tags Ok:"
        '
        'lblTagsOk
        '
        Me.lblTagsOk.AutoSize = True
        Me.lblTagsOk.Location = New System.Drawing.Point(118, 48)
        Me.lblTagsOk.Name = "lblTagsOk"
        Me.lblTagsOk.Size = New System.Drawing.Size(39, 13)
        Me.lblTagsOk.TabIndex = 60
        Me.lblTagsOk.Text = "Label1"
        '
        'lblTagsLeidos
        '
        Me.lblTagsLeidos.AutoSize = True
        Me.lblTagsLeidos.Location = New System.Drawing.Point(118, 32)
        Me.lblTagsLeidos.Name = "lblTagsLeidos"
        Me.lblTagsLeidos.Size = New System.Drawing.Size(39, 13)
        Me.lblTagsLeidos.TabIndex = 61
        Me.lblTagsLeidos.Text = "Label1"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(6, 64)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(82, 13)
        Me.Label6.TabIndex = 62
        Me.Label6.Text = "Fuera de Lugar:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(6, 80)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(78, 13)
        Me.Label7.TabIndex = 63
        Me.Label7.Text = "Desconocidos:"
        '
        'lblTagsDesconocidos
        '
        Me.lblTagsDesconocidos.AutoSize = True
        Me.lblTagsDesconocidos.Location = New System.Drawing.Point(118, 80)
        Me.lblTagsDesconocidos.Name = "lblTagsDesconocidos"
        Me.lblTagsDesconocidos.Size = New System.Drawing.Size(39, 13)
        Me.lblTagsDesconocidos.TabIndex = 64
        Me.lblTagsDesconocidos.Text = "Label1"
        '
        'lblTagsFueradeLugar
        '
        Me.lblTagsFueradeLugar.AutoSize = True
        Me.lblTagsFueradeLugar.Location = New System.Drawing.Point(118, 64)
        Me.lblTagsFueradeLugar.Name = "lblTagsFueradeLugar"
        Me.lblTagsFueradeLugar.Size = New System.Drawing.Size(39, 13)
        Me.lblTagsFueradeLugar.TabIndex = 65
        Me.lblTagsFueradeLugar.Text = "Label1"
        '
        'frmInventarios
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(823, 538)
        Me.Controls.Add(Me.tlbToolbar)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "frmInventarios"
        Me.Text = "Inventarios"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.dgrdBienes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgrdLista, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tlbToolbar.ResumeLayout(False)
        Me.tlbToolbar.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lstInventarios As System.Windows.Forms.ListBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents dgrdBienes As System.Windows.Forms.DataGridView
    Friend WithEvents dgrdLista As System.Windows.Forms.DataGridView
    Friend WithEvents lstTags As System.Windows.Forms.ListBox
    Friend WithEvents pgbProgreso As System.Windows.Forms.ProgressBar
    Public WithEvents tlbToolbar As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbExportarListado As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSep3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lblInventario As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblTagsLeidos As System.Windows.Forms.Label
    Friend WithEvents lblTagsOk As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblTagsFueradeLugar As System.Windows.Forms.Label
    Friend WithEvents lblTagsDesconocidos As System.Windows.Forms.Label
End Class
