<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBienesNew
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
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtCSerie = New System.Windows.Forms.TextBox()
        Me.txtFTag = New System.Windows.Forms.TextBox()
        Me.txtFDescripcion = New System.Windows.Forms.TextBox()
        Me.cboFMarca = New System.Windows.Forms.ComboBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.cboFArea = New System.Windows.Forms.ComboBox()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.cboFUsuario = New System.Windows.Forms.ComboBox()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.btnGuardar = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnCancelar
        '
        Me.btnCancelar.Image = My.Resources.Resources.Cancelar_24
        Me.btnCancelar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancelar.Location = New System.Drawing.Point(620, 179)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(98, 33)
        Me.btnCancelar.TabIndex = 78
        Me.btnCancelar.Text = "Cancelar"
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtCSerie)
        Me.GroupBox1.Controls.Add(Me.txtFTag)
        Me.GroupBox1.Controls.Add(Me.txtFDescripcion)
        Me.GroupBox1.Controls.Add(Me.cboFMarca)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.Label70)
        Me.GroupBox1.Controls.Add(Me.cboFArea)
        Me.GroupBox1.Controls.Add(Me.Label71)
        Me.GroupBox1.Controls.Add(Me.cboFUsuario)
        Me.GroupBox1.Controls.Add(Me.Label57)
        Me.GroupBox1.Controls.Add(Me.Label56)
        Me.GroupBox1.Controls.Add(Me.Label55)
        Me.GroupBox1.Location = New System.Drawing.Point(7, 13)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(711, 160)
        Me.GroupBox1.TabIndex = 76
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Datos"
        '
        'txtCSerie
        '
        Me.txtCSerie.Location = New System.Drawing.Point(340, 40)
        Me.txtCSerie.Name = "txtCSerie"
        Me.txtCSerie.Size = New System.Drawing.Size(180, 20)
        Me.txtCSerie.TabIndex = 5
        '
        'txtFTag
        '
        Me.txtFTag.Location = New System.Drawing.Point(6, 40)
        Me.txtFTag.Name = "txtFTag"
        Me.txtFTag.Size = New System.Drawing.Size(142, 20)
        Me.txtFTag.TabIndex = 0
        '
        'txtFDescripcion
        '
        Me.txtFDescripcion.Location = New System.Drawing.Point(6, 79)
        Me.txtFDescripcion.Name = "txtFDescripcion"
        Me.txtFDescripcion.Size = New System.Drawing.Size(296, 20)
        Me.txtFDescripcion.TabIndex = 1
        '
        'cboFMarca
        '
        Me.cboFMarca.FormattingEnabled = True
        Me.cboFMarca.Location = New System.Drawing.Point(6, 124)
        Me.cboFMarca.Name = "cboFMarca"
        Me.cboFMarca.Size = New System.Drawing.Size(180, 21)
        Me.cboFMarca.Sorted = True
        Me.cboFMarca.TabIndex = 3
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Location = New System.Drawing.Point(337, 24)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(31, 13)
        Me.Label14.TabIndex = 77
        Me.Label14.Text = "Serie"
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.BackColor = System.Drawing.Color.Transparent
        Me.Label70.Location = New System.Drawing.Point(3, 64)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(75, 13)
        Me.Label70.TabIndex = 81
        Me.Label70.Text = "Denominacion"
        '
        'cboFArea
        '
        Me.cboFArea.FormattingEnabled = True
        Me.cboFArea.Location = New System.Drawing.Point(340, 124)
        Me.cboFArea.Name = "cboFArea"
        Me.cboFArea.Size = New System.Drawing.Size(197, 21)
        Me.cboFArea.Sorted = True
        Me.cboFArea.TabIndex = 7
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.BackColor = System.Drawing.Color.Transparent
        Me.Label71.Location = New System.Drawing.Point(3, 24)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(26, 13)
        Me.Label71.TabIndex = 79
        Me.Label71.Text = "Tag"
        '
        'cboFUsuario
        '
        Me.cboFUsuario.FormattingEnabled = True
        Me.cboFUsuario.Location = New System.Drawing.Point(340, 78)
        Me.cboFUsuario.Name = "cboFUsuario"
        Me.cboFUsuario.Size = New System.Drawing.Size(357, 21)
        Me.cboFUsuario.Sorted = True
        Me.cboFUsuario.TabIndex = 6
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.BackColor = System.Drawing.Color.Transparent
        Me.Label57.Location = New System.Drawing.Point(337, 62)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(83, 13)
        Me.Label57.TabIndex = 72
        Me.Label57.Text = "Nombre Usuario"
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.BackColor = System.Drawing.Color.Transparent
        Me.Label56.Location = New System.Drawing.Point(337, 108)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(29, 13)
        Me.Label56.TabIndex = 74
        Me.Label56.Text = "Área"
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.BackColor = System.Drawing.Color.Transparent
        Me.Label55.Location = New System.Drawing.Point(3, 108)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(57, 13)
        Me.Label55.TabIndex = 76
        Me.Label55.Text = "Fabricante"
        '
        'btnGuardar
        '
        Me.btnGuardar.Image = My.Resources.Resources.ok_24
        Me.btnGuardar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnGuardar.Location = New System.Drawing.Point(520, 179)
        Me.btnGuardar.Name = "btnGuardar"
        Me.btnGuardar.Size = New System.Drawing.Size(94, 33)
        Me.btnGuardar.TabIndex = 77
        Me.btnGuardar.Text = "Guardar"
        Me.btnGuardar.UseVisualStyleBackColor = True
        '
        'frmBienesNew
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(725, 220)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnGuardar)
        Me.Controls.Add(Me.GroupBox1)
        Me.MaximumSize = New System.Drawing.Size(741, 259)
        Me.MinimumSize = New System.Drawing.Size(741, 259)
        Me.Name = "frmBienesNew"
        Me.Text = "Alta Rapida"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents btnGuardar As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtCSerie As System.Windows.Forms.TextBox
    Friend WithEvents txtFTag As System.Windows.Forms.TextBox
    Friend WithEvents txtFDescripcion As System.Windows.Forms.TextBox
    Friend WithEvents cboFMarca As System.Windows.Forms.ComboBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label70 As System.Windows.Forms.Label
    Friend WithEvents cboFArea As System.Windows.Forms.ComboBox
    Friend WithEvents Label71 As System.Windows.Forms.Label
    Friend WithEvents cboFUsuario As System.Windows.Forms.ComboBox
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents Label55 As System.Windows.Forms.Label
End Class
