<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmresguardosPorImprimir
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then components.Dispose()
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer
    Public WithEvents grdResguardos As System.Windows.Forms.DataGridView
    Public WithEvents cmdImprimir As System.Windows.Forms.Button
    Public WithEvents cmdCerrar As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.grdResguardos = New System.Windows.Forms.DataGridView()
        Me.cmdImprimir = New System.Windows.Forms.Button()
        Me.cmdCerrar = New System.Windows.Forms.Button()
        CType(Me.grdResguardos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        Me.grdResguardos.Location = New System.Drawing.Point(12, 12)
        Me.grdResguardos.Name = "grdResguardos"
        Me.grdResguardos.Size = New System.Drawing.Size(616, 290)
        Me.grdResguardos.TabIndex = 0
        Me.grdResguardos.AllowUserToAddRows = False
        Me.grdResguardos.AllowUserToDeleteRows = False
        Me.grdResguardos.ReadOnly = True
        Me.grdResguardos.MultiSelect = False
        Me.grdResguardos.RowHeadersVisible = False
        Me.grdResguardos.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdResguardos.ColumnCount = 4
        Me.grdResguardos.Columns(0).HeaderText = "Id"
        Me.grdResguardos.Columns(0).Visible = False
        Me.grdResguardos.Columns(1).HeaderText = "Funcionario"
        Me.grdResguardos.Columns(1).Width = 250
        Me.grdResguardos.Columns(2).HeaderText = "Resguardo"
        Me.grdResguardos.Columns(2).Width = 200
        Me.grdResguardos.Columns(3).HeaderText = "Fecha de Entrega"
        Me.grdResguardos.Columns(3).Width = 140
        Me.cmdImprimir.Location = New System.Drawing.Point(12, 314)
        Me.cmdImprimir.Name = "cmdImprimir"
        Me.cmdImprimir.Size = New System.Drawing.Size(110, 32)
        Me.cmdImprimir.TabIndex = 1
        Me.cmdImprimir.Text = "&Imprimir"
        Me.cmdCerrar.Location = New System.Drawing.Point(518, 314)
        Me.cmdCerrar.Name = "cmdCerrar"
        Me.cmdCerrar.Size = New System.Drawing.Size(110, 32)
        Me.cmdCerrar.TabIndex = 2
        Me.cmdCerrar.Text = "&Cerrar"
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(640, 360)
        Me.Controls.Add(Me.grdResguardos)
        Me.Controls.Add(Me.cmdImprimir)
        Me.Controls.Add(Me.cmdCerrar)
        Me.Name = "frmresguardosPorImprimir"
        Me.Text = "Resguardos por Imprimir"
        CType(Me.grdResguardos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
End Class
