<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BienesDup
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
        Me.tlbToolbar = New System.Windows.Forms.ToolStrip()
        Me.tsbSalir = New System.Windows.Forms.ToolStripButton()
        Me.lblTot = New System.Windows.Forms.Label()
        Me.dgrdBienes = New System.Windows.Forms.DataGridView()
        Me.tlbToolbar.SuspendLayout()
        CType(Me.dgrdBienes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tlbToolbar
        '
        Me.tlbToolbar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbSalir})
        Me.tlbToolbar.Location = New System.Drawing.Point(0, 0)
        Me.tlbToolbar.Name = "tlbToolbar"
        Me.tlbToolbar.Size = New System.Drawing.Size(700, 25)
        Me.tlbToolbar.TabIndex = 0
        '
        'tsbSalir
        '
        Me.tsbSalir.Name = "tsbSalir"
        Me.tsbSalir.Text = "Salir"
        '
        'lblTot
        '
        Me.lblTot.AutoSize = True
        Me.lblTot.Location = New System.Drawing.Point(12, 35)
        Me.lblTot.Name = "lblTot"
        Me.lblTot.Size = New System.Drawing.Size(37, 13)
        Me.lblTot.TabIndex = 1
        Me.lblTot.Text = "Total: "
        '
        'dgrdBienes
        '
        Me.dgrdBienes.AllowUserToAddRows = False
        Me.dgrdBienes.AllowUserToDeleteRows = False
        Me.dgrdBienes.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgrdBienes.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgrdBienes.Location = New System.Drawing.Point(12, 55)
        Me.dgrdBienes.Name = "dgrdBienes"
        Me.dgrdBienes.ReadOnly = True
        Me.dgrdBienes.Size = New System.Drawing.Size(676, 283)
        Me.dgrdBienes.TabIndex = 2
        '
        'BienesDup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(700, 350)
        Me.Controls.Add(Me.dgrdBienes)
        Me.Controls.Add(Me.lblTot)
        Me.Controls.Add(Me.tlbToolbar)
        Me.Name = "BienesDup"
        Me.Text = "Log del bien"
        Me.tlbToolbar.ResumeLayout(False)
        Me.tlbToolbar.PerformLayout()
        CType(Me.dgrdBienes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tlbToolbar As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblTot As System.Windows.Forms.Label
    Friend WithEvents dgrdBienes As System.Windows.Forms.DataGridView
End Class
