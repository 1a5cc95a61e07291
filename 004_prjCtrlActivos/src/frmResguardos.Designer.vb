<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmResguardos
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then components.Dispose()
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer
    Public WithEvents lblAreas As System.Windows.Forms.Label
    Public WithEvents cboAreas As System.Windows.Forms.ComboBox
    Public WithEvents lblDepartamento As System.Windows.Forms.Label
    Public WithEvents cboDepartamento As System.Windows.Forms.ComboBox
    Public WithEvents lblFuncionario As System.Windows.Forms.Label
    Public WithEvents cboFuncionario As System.Windows.Forms.ComboBox
    Public WithEvents grdResguardos As System.Windows.Forms.DataGridView
    Public WithEvents cmdNuevo As System.Windows.Forms.Button
    Public WithEvents cmdModificar As System.Windows.Forms.Button
    Public WithEvents cmdRecepcion As System.Windows.Forms.Button
    Public WithEvents cmdEntregaRecepcion As System.Windows.Forms.Button
    Public WithEvents cmdCerrar As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.lblAreas = New System.Windows.Forms.Label()
        Me.cboAreas = New System.Windows.Forms.ComboBox()
        Me.lblDepartamento = New System.Windows.Forms.Label()
        Me.cboDepartamento = New System.Windows.Forms.ComboBox()
        Me.lblFuncionario = New System.Windows.Forms.Label()
        Me.cboFuncionario = New System.Windows.Forms.ComboBox()
        Me.grdResguardos = New System.Windows.Forms.DataGridView()
        Me.cmdNuevo = New System.Windows.Forms.Button()
        Me.cmdModificar = New System.Windows.Forms.Button()
        Me.cmdRecepcion = New System.Windows.Forms.Button()
        Me.cmdEntregaRecepcion = New System.Windows.Forms.Button()
        Me.cmdCerrar = New System.Windows.Forms.Button()
        CType(Me.grdResguardos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        Me.lblAreas.Location = New System.Drawing.Point(12, 15)
        Me.lblAreas.Name = "lblAreas"
        Me.lblAreas.Size = New System.Drawing.Size(90, 13)
        Me.lblAreas.TabIndex = 0
        Me.lblAreas.Text = "Area:"
        Me.cboAreas.Location = New System.Drawing.Point(110, 12)
        Me.cboAreas.Name = "cboAreas"
        Me.cboAreas.Size = New System.Drawing.Size(300, 21)
        Me.cboAreas.TabIndex = 1
        Me.cboAreas.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.lblDepartamento.Location = New System.Drawing.Point(12, 42)
        Me.lblDepartamento.Name = "lblDepartamento"
        Me.lblDepartamento.Size = New System.Drawing.Size(90, 13)
        Me.lblDepartamento.TabIndex = 2
        Me.lblDepartamento.Text = "Departamento:"
        Me.cboDepartamento.Location = New System.Drawing.Point(110, 39)
        Me.cboDepartamento.Name = "cboDepartamento"
        Me.cboDepartamento.Size = New System.Drawing.Size(300, 21)
        Me.cboDepartamento.TabIndex = 3
        Me.cboDepartamento.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.lblFuncionario.Location = New System.Drawing.Point(12, 69)
        Me.lblFuncionario.Name = "lblFuncionario"
        Me.lblFuncionario.Size = New System.Drawing.Size(90, 13)
        Me.lblFuncionario.TabIndex = 4
        Me.lblFuncionario.Text = "Funcionario:"
        Me.cboFuncionario.Location = New System.Drawing.Point(110, 66)
        Me.cboFuncionario.Name = "cboFuncionario"
        Me.cboFuncionario.Size = New System.Drawing.Size(300, 21)
        Me.cboFuncionario.TabIndex = 5
        Me.cboFuncionario.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.grdResguardos.Location = New System.Drawing.Point(12, 96)
        Me.grdResguardos.Name = "grdResguardos"
        Me.grdResguardos.Size = New System.Drawing.Size(616, 270)
        Me.grdResguardos.TabIndex = 6
        Me.grdResguardos.AllowUserToAddRows = False
        Me.grdResguardos.AllowUserToDeleteRows = False
        Me.grdResguardos.ReadOnly = True
        Me.grdResguardos.MultiSelect = False
        Me.grdResguardos.RowHeadersVisible = False
        Me.grdResguardos.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdResguardos.ColumnCount = 5
        Me.grdResguardos.Columns(0).HeaderText = "Id"
        Me.grdResguardos.Columns(0).Visible = False
        Me.grdResguardos.Columns(1).HeaderText = "Resguardo"
        Me.grdResguardos.Columns(1).Width = 200
        Me.grdResguardos.Columns(2).HeaderText = "Fecha de Entrega"
        Me.grdResguardos.Columns(2).Width = 140
        Me.grdResguardos.Columns(3).HeaderText = "Estado"
        Me.grdResguardos.Columns(3).Width = 150
        Me.grdResguardos.Columns(4).HeaderText = "Impresion"
        Me.grdResguardos.Columns(4).Width = 100
        Me.cmdNuevo.Location = New System.Drawing.Point(12, 376)
        Me.cmdNuevo.Name = "cmdNuevo"
        Me.cmdNuevo.Size = New System.Drawing.Size(110, 32)
        Me.cmdNuevo.TabIndex = 7
        Me.cmdNuevo.Text = "&Nuevo"
        Me.cmdModificar.Location = New System.Drawing.Point(128, 376)
        Me.cmdModificar.Name = "cmdModificar"
        Me.cmdModificar.Size = New System.Drawing.Size(110, 32)
        Me.cmdModificar.TabIndex = 8
        Me.cmdModificar.Text = "&Modificar"
        Me.cmdRecepcion.Location = New System.Drawing.Point(244, 376)
        Me.cmdRecepcion.Name = "cmdRecepcion"
        Me.cmdRecepcion.Size = New System.Drawing.Size(110, 32)
        Me.cmdRecepcion.TabIndex = 9
        Me.cmdRecepcion.Text = "&Recepcion"
        Me.cmdEntregaRecepcion.Location = New System.Drawing.Point(360, 376)
        Me.cmdEntregaRecepcion.Name = "cmdEntregaRecepcion"
        Me.cmdEntregaRecepcion.Size = New System.Drawing.Size(140, 32)
        Me.cmdEntregaRecepcion.TabIndex = 10
        Me.cmdEntregaRecepcion.Text = "&Entrega - Recepcion"
        Me.cmdCerrar.Location = New System.Drawing.Point(518, 376)
        Me.cmdCerrar.Name = "cmdCerrar"
        Me.cmdCerrar.Size = New System.Drawing.Size(110, 32)
        Me.cmdCerrar.TabIndex = 11
        Me.cmdCerrar.Text = "&Cerrar"
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(640, 420)
        Me.Controls.Add(Me.lblAreas)
        Me.Controls.Add(Me.cboAreas)
        Me.Controls.Add(Me.lblDepartamento)
        Me.Controls.Add(Me.cboDepartamento)
        Me.Controls.Add(Me.lblFuncionario)
        Me.Controls.Add(Me.cboFuncionario)
        Me.Controls.Add(Me.grdResguardos)
        Me.Controls.Add(Me.cmdNuevo)
        Me.Controls.Add(Me.cmdModificar)
        Me.Controls.Add(Me.cmdRecepcion)
        Me.Controls.Add(Me.cmdEntregaRecepcion)
        Me.Controls.Add(Me.cmdCerrar)
        Me.Name = "frmResguardos"
        Me.Text = "Resguardos"
        CType(Me.grdResguardos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
End Class
