<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFuncionarioResguardo
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents cmdFuncionario As System.Windows.Forms.Button
    Public WithEvents cboFuncionario As System.Windows.Forms.ComboBox
    Public WithEvents cmdDepartamento As System.Windows.Forms.Button
    Public WithEvents cboDepartamento As System.Windows.Forms.ComboBox
    Public WithEvents cmdArea As System.Windows.Forms.Button
    Public WithEvents cboArea As System.Windows.Forms.ComboBox
    Public WithEvents _lblLabel_2 As System.Windows.Forms.Label
    Public WithEvents _lblLabel_1 As System.Windows.Forms.Label
    Public WithEvents _lblLabel_0 As System.Windows.Forms.Label
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents lblLabel As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFuncionarioResguardo))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.lblBien = New System.Windows.Forms.Label
        Me.cmdFuncionario = New System.Windows.Forms.Button
        Me.cboFuncionario = New System.Windows.Forms.ComboBox
        Me.cmdDepartamento = New System.Windows.Forms.Button
        Me.cboDepartamento = New System.Windows.Forms.ComboBox
        Me.cmdArea = New System.Windows.Forms.Button
        Me.cboArea = New System.Windows.Forms.ComboBox
        Me._lblLabel_2 = New System.Windows.Forms.Label
        Me._lblLabel_1 = New System.Windows.Forms.Label
        Me._lblLabel_0 = New System.Windows.Forms.Label
        Me.lblLabel = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.cmdCancelar = New System.Windows.Forms.Button
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.cmdAceptar = New System.Windows.Forms.Button
        Me.Frame1.SuspendLayout()
        CType(Me.lblLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.lblBien)
        Me.Frame1.Controls.Add(Me.cmdFuncionario)
        Me.Frame1.Controls.Add(Me.cboFuncionario)
        Me.Frame1.Controls.Add(Me.cmdDepartamento)
        Me.Frame1.Controls.Add(Me.cboDepartamento)
        Me.Frame1.Controls.Add(Me.cmdArea)
        Me.Frame1.Controls.Add(Me.cboArea)
        Me.Frame1.Controls.Add(Me._lblLabel_2)
        Me.Frame1.Controls.Add(Me._lblLabel_1)
        Me.Frame1.Controls.Add(Me._lblLabel_0)
        Me.Frame1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(12, 12)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(377, 177)
        Me.Frame1.TabIndex = 0
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Empleado Asignado"
        '
        'lblBien
        '
        Me.lblBien.AutoSize = True
        Me.lblBien.Location = New System.Drawing.Point(206, 23)
        Me.lblBien.Name = "lblBien"
        Me.lblBien.Size = New System.Drawing.Size(39, 13)
        Me.lblBien.TabIndex = 10
        Me.lblBien.Text = "Label1"
        Me.lblBien.Visible = False
        '
        'cmdFuncionario
        '
        Me.cmdFuncionario.BackColor = System.Drawing.SystemColors.Control
        Me.cmdFuncionario.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdFuncionario.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdFuncionario.Image = CType(resources.GetObject("cmdFuncionario.Image"), System.Drawing.Image)
        Me.cmdFuncionario.Location = New System.Drawing.Point(320, 136)
        Me.cmdFuncionario.Name = "cmdFuncionario"
        Me.cmdFuncionario.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdFuncionario.Size = New System.Drawing.Size(33, 25)
        Me.cmdFuncionario.TabIndex = 5
        Me.cmdFuncionario.UseVisualStyleBackColor = False
        '
        'cboFuncionario
        '
        Me.cboFuncionario.BackColor = System.Drawing.SystemColors.Window
        Me.cboFuncionario.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboFuncionario.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFuncionario.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboFuncionario.Location = New System.Drawing.Point(16, 136)
        Me.cboFuncionario.Name = "cboFuncionario"
        Me.cboFuncionario.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboFuncionario.Size = New System.Drawing.Size(297, 21)
        Me.cboFuncionario.TabIndex = 4
        '
        'cmdDepartamento
        '
        Me.cmdDepartamento.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDepartamento.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDepartamento.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDepartamento.Image = CType(resources.GetObject("cmdDepartamento.Image"), System.Drawing.Image)
        Me.cmdDepartamento.Location = New System.Drawing.Point(320, 88)
        Me.cmdDepartamento.Name = "cmdDepartamento"
        Me.cmdDepartamento.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDepartamento.Size = New System.Drawing.Size(33, 25)
        Me.cmdDepartamento.TabIndex = 3
        Me.cmdDepartamento.UseVisualStyleBackColor = False
        '
        'cboDepartamento
        '
        Me.cboDepartamento.BackColor = System.Drawing.SystemColors.Window
        Me.cboDepartamento.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboDepartamento.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDepartamento.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboDepartamento.Location = New System.Drawing.Point(16, 88)
        Me.cboDepartamento.Name = "cboDepartamento"
        Me.cboDepartamento.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboDepartamento.Size = New System.Drawing.Size(297, 21)
        Me.cboDepartamento.TabIndex = 2
        '
        'cmdArea
        '
        Me.cmdArea.BackColor = System.Drawing.SystemColors.Control
        Me.cmdArea.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdArea.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdArea.Image = CType(resources.GetObject("cmdArea.Image"), System.Drawing.Image)
        Me.cmdArea.Location = New System.Drawing.Point(320, 40)
        Me.cmdArea.Name = "cmdArea"
        Me.cmdArea.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdArea.Size = New System.Drawing.Size(33, 25)
        Me.cmdArea.TabIndex = 1
        Me.cmdArea.UseVisualStyleBackColor = False
        '
        'cboArea
        '
        Me.cboArea.BackColor = System.Drawing.SystemColors.Window
        Me.cboArea.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboArea.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboArea.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboArea.Location = New System.Drawing.Point(16, 40)
        Me.cboArea.Name = "cboArea"
        Me.cboArea.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboArea.Size = New System.Drawing.Size(297, 21)
        Me.cboArea.TabIndex = 0
        '
        '_lblLabel_2
        '
        Me._lblLabel_2.AutoSize = True
        Me._lblLabel_2.BackColor = System.Drawing.SystemColors.Control
        Me._lblLabel_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLabel_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLabel.SetIndex(Me._lblLabel_2, CType(2, Short))
        Me._lblLabel_2.Location = New System.Drawing.Point(16, 120)
        Me._lblLabel_2.Name = "_lblLabel_2"
        Me._lblLabel_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblLabel_2.Size = New System.Drawing.Size(101, 13)
        Me._lblLabel_2.TabIndex = 9
        Me._lblLabel_2.Text = "Empleado Asignado"
        '
        '_lblLabel_1
        '
        Me._lblLabel_1.AutoSize = True
        Me._lblLabel_1.BackColor = System.Drawing.SystemColors.Control
        Me._lblLabel_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLabel_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLabel.SetIndex(Me._lblLabel_1, CType(1, Short))
        Me._lblLabel_1.Location = New System.Drawing.Point(16, 72)
        Me._lblLabel_1.Name = "_lblLabel_1"
        Me._lblLabel_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblLabel_1.Size = New System.Drawing.Size(74, 13)
        Me._lblLabel_1.TabIndex = 6
        Me._lblLabel_1.Text = "Departamento"
        '
        '_lblLabel_0
        '
        Me._lblLabel_0.AutoSize = True
        Me._lblLabel_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblLabel_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLabel_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLabel.SetIndex(Me._lblLabel_0, CType(0, Short))
        Me._lblLabel_0.Location = New System.Drawing.Point(16, 24)
        Me._lblLabel_0.Name = "_lblLabel_0"
        Me._lblLabel_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblLabel_0.Size = New System.Drawing.Size(29, 13)
        Me._lblLabel_0.TabIndex = 3
        Me._lblLabel_0.Text = "Area"
        '
        'cmdCancelar
        '
        Me.cmdCancelar.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancelar.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancelar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancelar.ImageIndex = 1
        Me.cmdCancelar.ImageList = Me.ImageList1
        Me.cmdCancelar.Location = New System.Drawing.Point(284, 195)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancelar.Size = New System.Drawing.Size(105, 31)
        Me.cmdCancelar.TabIndex = 4
        Me.cmdCancelar.Text = "&Cancelar"
        Me.cmdCancelar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdCancelar.UseVisualStyleBackColor = False
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "ok.ico")
        Me.ImageList1.Images.SetKeyName(1, "cancel.ico")
        '
        'cmdAceptar
        '
        Me.cmdAceptar.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAceptar.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAceptar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdAceptar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAceptar.ImageIndex = 0
        Me.cmdAceptar.ImageList = Me.ImageList1
        Me.cmdAceptar.Location = New System.Drawing.Point(173, 195)
        Me.cmdAceptar.Name = "cmdAceptar"
        Me.cmdAceptar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAceptar.Size = New System.Drawing.Size(105, 31)
        Me.cmdAceptar.TabIndex = 3
        Me.cmdAceptar.Text = "&Aceptar"
        Me.cmdAceptar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdAceptar.UseVisualStyleBackColor = False
        '
        'frmFuncionarioResguardo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(403, 238)
        Me.Controls.Add(Me.cmdCancelar)
        Me.Controls.Add(Me.cmdAceptar)
        Me.Controls.Add(Me.Frame1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Location = New System.Drawing.Point(3, 29)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmFuncionarioResguardo"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.Text = "Seleccionar Funcionario"
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        CType(Me.lblLabel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents cmdCancelar As System.Windows.Forms.Button
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Public WithEvents cmdAceptar As System.Windows.Forms.Button
    Friend WithEvents lblBien As System.Windows.Forms.Label
End Class
