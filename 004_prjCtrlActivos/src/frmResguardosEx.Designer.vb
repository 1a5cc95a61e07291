<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmResguardosEx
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmResguardosEx))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.cboFuncionarios = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.cmdBusquedaNext = New System.Windows.Forms.Button
        Me.lstResguardos = New System.Windows.Forms.ListBox
        Me.lblResguardos = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.pgbProgreso = New System.Windows.Forms.ProgressBar
        Me.dgrdTemp = New System.Windows.Forms.DataGridView
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblRegistros = New System.Windows.Forms.Label
        Me.dgrdBienes = New System.Windows.Forms.DataGridView
        Me.tlbToolbar = New System.Windows.Forms.ToolStrip
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel
        Me.tsbExportarListado = New System.Windows.Forms.ToolStripButton
        Me.tsbEntregaRecepcion = New System.Windows.Forms.ToolStripButton
        Me.tsbSep2 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbSalir = New System.Windows.Forms.ToolStripButton
        Me.tsbSep3 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbSep4 = New System.Windows.Forms.ToolStripSeparator
        Me.lblFuncRecibe = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.dgrdTemp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgrdBienes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tlbToolbar.SuspendLayout()
        Me.SuspendLayout()
        '
        'cboFuncionarios
        '
        Me.cboFuncionarios.FormattingEnabled = True
        Me.cboFuncionarios.Location = New System.Drawing.Point(79, 19)
        Me.cboFuncionarios.Name = "cboFuncionarios"
        Me.cboFuncionarios.Size = New System.Drawing.Size(290, 21)
        Me.cboFuncionarios.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(6, 22)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(65, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Funcionario:"
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.lblFuncRecibe)
        Me.GroupBox1.Controls.Add(Me.cmdBusquedaNext)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.cboFuncionarios)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 39)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(829, 49)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Seleccione el empleado y el resguardo que desea detallar."
        '
        'cmdBusquedaNext
        '
        Me.cmdBusquedaNext.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdBusquedaNext.Image = CType(resources.GetObject("cmdBusquedaNext.Image"), System.Drawing.Image)
        Me.cmdBusquedaNext.Location = New System.Drawing.Point(741, 15)
        Me.cmdBusquedaNext.Name = "cmdBusquedaNext"
        Me.cmdBusquedaNext.Size = New System.Drawing.Size(82, 26)
        Me.cmdBusquedaNext.TabIndex = 2
        Me.cmdBusquedaNext.Text = "Siguiente"
        Me.cmdBusquedaNext.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdBusquedaNext.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdBusquedaNext.UseVisualStyleBackColor = True
        Me.cmdBusquedaNext.Visible = False
        '
        'lstResguardos
        '
        Me.lstResguardos.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lstResguardos.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstResguardos.FormattingEnabled = True
        Me.lstResguardos.Location = New System.Drawing.Point(9, 35)
        Me.lstResguardos.Name = "lstResguardos"
        Me.lstResguardos.Size = New System.Drawing.Size(93, 379)
        Me.lstResguardos.TabIndex = 1
        '
        'lblResguardos
        '
        Me.lblResguardos.AutoSize = True
        Me.lblResguardos.BackColor = System.Drawing.Color.Transparent
        Me.lblResguardos.Location = New System.Drawing.Point(4, 19)
        Me.lblResguardos.Name = "lblResguardos"
        Me.lblResguardos.Size = New System.Drawing.Size(67, 13)
        Me.lblResguardos.TabIndex = 0
        Me.lblResguardos.Text = "Resguardos:"
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.pgbProgreso)
        Me.GroupBox2.Controls.Add(Me.dgrdTemp)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.lblResguardos)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.lblRegistros)
        Me.GroupBox2.Controls.Add(Me.dgrdBienes)
        Me.GroupBox2.Controls.Add(Me.lstResguardos)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 94)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(829, 430)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Detalle"
        '
        'pgbProgreso
        '
        Me.pgbProgreso.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pgbProgreso.Location = New System.Drawing.Point(452, 408)
        Me.pgbProgreso.Name = "pgbProgreso"
        Me.pgbProgreso.Size = New System.Drawing.Size(371, 16)
        Me.pgbProgreso.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.pgbProgreso.TabIndex = 11
        Me.pgbProgreso.Visible = False
        '
        'dgrdTemp
        '
        Me.dgrdTemp.AllowUserToDeleteRows = False
        Me.dgrdTemp.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.dgrdTemp.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgrdTemp.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgrdTemp.Location = New System.Drawing.Point(130, 51)
        Me.dgrdTemp.Name = "dgrdTemp"
        Me.dgrdTemp.RowHeadersWidth = 30
        Me.dgrdTemp.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgrdTemp.RowTemplate.Height = 17
        Me.dgrdTemp.Size = New System.Drawing.Size(38, 38)
        Me.dgrdTemp.TabIndex = 9
        Me.dgrdTemp.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(105, 19)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(43, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Detalle:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(302, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(67, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Resguardos:"
        Me.Label1.Visible = False
        '
        'lblRegistros
        '
        Me.lblRegistros.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblRegistros.AutoSize = True
        Me.lblRegistros.Location = New System.Drawing.Point(107, 411)
        Me.lblRegistros.Name = "lblRegistros"
        Me.lblRegistros.Size = New System.Drawing.Size(61, 13)
        Me.lblRegistros.TabIndex = 5
        Me.lblRegistros.Text = "lblRegistros"
        '
        'dgrdBienes
        '
        Me.dgrdBienes.AllowUserToDeleteRows = False
        Me.dgrdBienes.AllowUserToResizeRows = False
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.dgrdBienes.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle2
        Me.dgrdBienes.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgrdBienes.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgrdBienes.Location = New System.Drawing.Point(108, 35)
        Me.dgrdBienes.Name = "dgrdBienes"
        Me.dgrdBienes.RowHeadersWidth = 30
        Me.dgrdBienes.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgrdBienes.RowTemplate.Height = 17
        Me.dgrdBienes.Size = New System.Drawing.Size(715, 373)
        Me.dgrdBienes.TabIndex = 3
        '
        'tlbToolbar
        '
        Me.tlbToolbar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.tsbExportarListado, Me.tsbEntregaRecepcion, Me.tsbSep2, Me.tsbSalir, Me.tsbSep3, Me.tsbSep4})
        Me.tlbToolbar.Location = New System.Drawing.Point(0, 0)
        Me.tlbToolbar.Name = "tlbToolbar"
        Me.tlbToolbar.Size = New System.Drawing.Size(853, 36)
        Me.tlbToolbar.TabIndex = 0
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(62, 33)
        Me.ToolStripLabel1.Text = "Exportar a:"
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
        'tsbEntregaRecepcion
        '
        Me.tsbEntregaRecepcion.Image = CType(resources.GetObject("tsbEntregaRecepcion.Image"), System.Drawing.Image)
        Me.tsbEntregaRecepcion.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbEntregaRecepcion.Name = "tsbEntregaRecepcion"
        Me.tsbEntregaRecepcion.Size = New System.Drawing.Size(101, 33)
        Me.tsbEntregaRecepcion.Text = "Entrega Recepcion"
        Me.tsbEntregaRecepcion.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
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
        'tsbSep4
        '
        Me.tsbSep4.Name = "tsbSep4"
        Me.tsbSep4.Size = New System.Drawing.Size(6, 36)
        '
        'lblFuncRecibe
        '
        Me.lblFuncRecibe.AutoSize = True
        Me.lblFuncRecibe.Location = New System.Drawing.Point(375, 22)
        Me.lblFuncRecibe.Name = "lblFuncRecibe"
        Me.lblFuncRecibe.Size = New System.Drawing.Size(39, 13)
        Me.lblFuncRecibe.TabIndex = 3
        Me.lblFuncRecibe.Text = "Label4"
        Me.lblFuncRecibe.Visible = False
        '
        'frmResguardosEx
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(853, 536)
        Me.Controls.Add(Me.tlbToolbar)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "frmResguardosEx"
        Me.Text = "Resguardos Asignados a Empleados"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.dgrdTemp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgrdBienes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tlbToolbar.ResumeLayout(False)
        Me.tlbToolbar.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cboFuncionarios As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblResguardos As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents lstResguardos As System.Windows.Forms.ListBox
    Friend WithEvents lblRegistros As System.Windows.Forms.Label
    Friend WithEvents dgrdBienes As System.Windows.Forms.DataGridView
    Friend WithEvents cmdBusquedaNext As System.Windows.Forms.Button
    Public WithEvents tlbToolbar As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbExportarListado As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSep3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbSep4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents tsbEntregaRecepcion As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents dgrdTemp As System.Windows.Forms.DataGridView
    Friend WithEvents pgbProgreso As System.Windows.Forms.ProgressBar
    Friend WithEvents lblFuncRecibe As System.Windows.Forms.Label
End Class
