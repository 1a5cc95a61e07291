<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCrearBD
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnCrearBase = New System.Windows.Forms.Button()
        Me.txtBase = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cboInstancias = New System.Windows.Forms.ComboBox()
        Me.LabelInfo = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(92, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Instancia de SQL:"
        '
        'btnCrearBase
        '
        Me.btnCrearBase.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCrearBase.Location = New System.Drawing.Point(329, 63)
        Me.btnCrearBase.Name = "btnCrearBase"
        Me.btnCrearBase.Size = New System.Drawing.Size(75, 23)
        Me.btnCrearBase.TabIndex = 2
        Me.btnCrearBase.Text = "Crear base"
        Me.btnCrearBase.UseVisualStyleBackColor = True
        '
        'txtBase
        '
        Me.txtBase.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtBase.Enabled = False
        Me.txtBase.Location = New System.Drawing.Point(117, 32)
        Me.txtBase.Name = "txtBase"
        Me.txtBase.Size = New System.Drawing.Size(287, 20)
        Me.txtBase.TabIndex = 4
        Me.txtBase.Text = "ControlActivos"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 35)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(99, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Nombre de la base:"
        '
        'cboInstancias
        '
        Me.cboInstancias.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboInstancias.FormattingEnabled = True
        Me.cboInstancias.Location = New System.Drawing.Point(117, 6)
        Me.cboInstancias.Name = "cboInstancias"
        Me.cboInstancias.Size = New System.Drawing.Size(287, 21)
        Me.cboInstancias.Sorted = True
        Me.cboInstancias.TabIndex = 6
        '
        'LabelInfo
        '
        Me.LabelInfo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelInfo.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelInfo.Location = New System.Drawing.Point(0, 121)
        Me.LabelInfo.Name = "LabelInfo"
        Me.LabelInfo.Size = New System.Drawing.Size(416, 22)
        Me.LabelInfo.TabIndex = 7
        Me.LabelInfo.Text = "LabelInfo"
        '
        'frmCrearBD
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(416, 143)
        Me.Controls.Add(Me.LabelInfo)
        Me.Controls.Add(Me.cboInstancias)
        Me.Controls.Add(Me.txtBase)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnCrearBase)
        Me.Controls.Add(Me.Label1)
        Me.Name = "frmCrearBD"
        Me.Text = "Crear Base de Datos de SQL Server "
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnCrearBase As System.Windows.Forms.Button
    Friend WithEvents txtBase As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboInstancias As System.Windows.Forms.ComboBox
    Friend WithEvents LabelInfo As System.Windows.Forms.Label

End Class
