<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBuscar
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.tlbToolbar = New System.Windows.Forms.ToolStrip
        Me.tsbAceptar = New System.Windows.Forms.ToolStripButton
        Me.tsbSalir = New System.Windows.Forms.ToolStripButton
        Me.dgvBienes = New System.Windows.Forms.DataGridView
        Me.tlbToolbar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbAceptar, Me.tsbSalir})
        Me.tsbAceptar.Text = "Aceptar"
        Me.tsbSalir.Text = "Salir"
        Me.dgvBienes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvBienes.ReadOnly = True
        Me.dgvBienes.AllowUserToAddRows = False
        Me.dgvBienes.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.ClientSize = New System.Drawing.Size(800, 450)
        Me.Controls.Add(Me.dgvBienes)
        Me.Controls.Add(Me.tlbToolbar)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Buscar bienes"
    End Sub
    Friend WithEvents tlbToolbar As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbAceptar As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents dgvBienes As System.Windows.Forms.DataGridView
End Class
