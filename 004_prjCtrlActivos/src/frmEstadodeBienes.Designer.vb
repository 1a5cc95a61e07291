<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEstadodeBienes
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then components.Dispose()
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer
    Public WithEvents grdEstados As System.Windows.Forms.DataGridView
    Public WithEvents txtDescripcion As System.Windows.Forms.TextBox
    Public WithEvents chkInactivaBien As System.Windows.Forms.CheckBox
    Public WithEvents cmdAgregar As System.Windows.Forms.Button
    Public WithEvents cmdModificar As System.Windows.Forms.Button
    Public WithEvents cmdEliminar As System.Windows.Forms.Button
    Public WithEvents cmdCerrar As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.grdEstados = New System.Windows.Forms.DataGridView()
        Me.txtDescripcion = New System.Windows.Forms.TextBox()
        Me.chkInactivaBien = New System.Windows.Forms.CheckBox()
        Me.cmdAgregar = New System.Windows.Forms.Button()
        Me.cmdModificar = New System.Windows.Forms.Button()
        Me.cmdEliminar = New System.Windows.Forms.Button()
        Me.cmdCerrar = New System.Windows.Forms.Button()
        CType(Me.grdEstados, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        Me.grdEstados.AllowUserToAddRows = False
        Me.grdEstados.AllowUserToDeleteRows = False
        Me.grdEstados.ColumnCount = 3
        Me.grdEstados.Columns(0).HeaderText = "Id"
        Me.grdEstados.Columns(0).Visible = False
        Me.grdEstados.Columns(1).HeaderText = "Estado"
        Me.grdEstados.Columns(1).Width = 280
        Me.grdEstados.Columns(2).HeaderText = "Inactiva el bien"
        Me.grdEstados.Location = New System.Drawing.Point(12, 12)
        Me.grdEstados.MultiSelect = False
        Me.grdEstados.Name = "grdEstados"
        Me.grdEstados.ReadOnly = True
        Me.grdEstados.RowHeadersVisible = False
        Me.grdEstados.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdEstados.Size = New System.Drawing.Size(460, 240)
        Me.grdEstados.TabIndex = 0
        Me.txtDescripcion.Location = New System.Drawing.Point(12, 262)
        Me.txtDescripcion.Name = "txtDescripcion"
        Me.txtDescripcion.Size = New System.Drawing.Size(300, 20)
        Me.txtDescripcion.TabIndex = 1
        Me.chkInactivaBien.Location = New System.Drawing.Point(322, 262)
        Me.chkInactivaBien.Name = "chkInactivaBien"
        Me.chkInactivaBien.Size = New System.Drawing.Size(150, 20)
        Me.chkInactivaBien.TabIndex = 2
        Me.chkInactivaBien.Text = "Inactiva el bien"
        Me.cmdAgregar.Location = New System.Drawing.Point(12, 292)
        Me.cmdAgregar.Name = "cmdAgregar"
        Me.cmdAgregar.Size = New System.Drawing.Size(105, 30)
        Me.cmdAgregar.TabIndex = 3
        Me.cmdAgregar.Text = "&Agregar"
        Me.cmdModificar.Location = New System.Drawing.Point(127, 292)
        Me.cmdModificar.Name = "cmdModificar"
        Me.cmdModificar.Size = New System.Drawing.Size(105, 30)
        Me.cmdModificar.TabIndex = 4
        Me.cmdModificar.Text = "&Modificar"
        Me.cmdEliminar.Location = New System.Drawing.Point(242, 292)
        Me.cmdEliminar.Name = "cmdEliminar"
        Me.cmdEliminar.Size = New System.Drawing.Size(105, 30)
        Me.cmdEliminar.TabIndex = 5
        Me.cmdEliminar.Text = "&Eliminar"
        Me.cmdCerrar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCerrar.Location = New System.Drawing.Point(367, 292)
        Me.cmdCerrar.Name = "cmdCerrar"
        Me.cmdCerrar.Size = New System.Drawing.Size(105, 30)
        Me.cmdCerrar.TabIndex = 6
        Me.cmdCerrar.Text = "&Cerrar"
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCerrar
        Me.ClientSize = New System.Drawing.Size(484, 334)
        Me.Controls.Add(Me.grdEstados)
        Me.Controls.Add(Me.txtDescripcion)
        Me.Controls.Add(Me.chkInactivaBien)
        Me.Controls.Add(Me.cmdAgregar)
        Me.Controls.Add(Me.cmdModificar)
        Me.Controls.Add(Me.cmdEliminar)
        Me.Controls.Add(Me.cmdCerrar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmEstadodeBienes"
        Me.Text = "Estados de los Bienes"
        CType(Me.grdEstados, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
End Class
