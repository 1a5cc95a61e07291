<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDashboard
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.dgvResumen = New System.Windows.Forms.DataGridView
        Me.dgvResumen.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvResumen.ReadOnly = True
        Me.dgvResumen.AllowUserToAddRows = False
        Me.ClientSize = New System.Drawing.Size(800, 450)
        Me.Controls.Add(Me.dgvResumen)
        Me.Text = "Dashboard"
    End Sub
    Friend WithEvents dgvResumen As System.Windows.Forms.DataGridView
End Class
