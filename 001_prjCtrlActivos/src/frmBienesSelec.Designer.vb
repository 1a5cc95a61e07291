<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBienesSelec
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBienesSelec))
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cboFTEqpmto = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cboFCActivo = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cboFUbicacion = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cboFArea = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cboFEmpresa = New System.Windows.Forms.ComboBox()
        Me.cboFClaveRegion = New System.Windows.Forms.ComboBox()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.ChKTodo = New System.Windows.Forms.CheckBox()
        Me.cmdAceptar = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnCancelar
        '
        Me.btnCancelar.Image = Global.prjCtrlActivos.My.Resources.Resources.Cancelar_24
        Me.btnCancelar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancelar.Location = New System.Drawing.Point(244, 283)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(98, 33)
        Me.btnCancelar.TabIndex = 78
        Me.btnCancelar.Text = "Cancelar"
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cboFTEqpmto)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.cboFCActivo)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.cboFUbicacion)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.cboFArea)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.cboFEmpresa)
        Me.GroupBox1.Controls.Add(Me.cboFClaveRegion)
        Me.GroupBox1.Controls.Add(Me.Label56)
        Me.GroupBox1.Controls.Add(Me.Label55)
        Me.GroupBox1.Location = New System.Drawing.Point(7, 13)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(335, 263)
        Me.GroupBox1.TabIndex = 76
        Me.GroupBox1.TabStop = False
        '
        'cboFTEqpmto
        '
        Me.cboFTEqpmto.FormattingEnabled = True
        Me.cboFTEqpmto.Location = New System.Drawing.Point(6, 229)
        Me.cboFTEqpmto.Name = "cboFTEqpmto"
        Me.cboFTEqpmto.Size = New System.Drawing.Size(310, 21)
        Me.cboFTEqpmto.Sorted = True
        Me.cboFTEqpmto.TabIndex = 83
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(6, 212)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(110, 13)
        Me.Label4.TabIndex = 84
        Me.Label4.Text = "Tipo de Equipamiento"
        '
        'cboFCActivo
        '
        Me.cboFCActivo.FormattingEnabled = True
        Me.cboFCActivo.Location = New System.Drawing.Point(6, 191)
        Me.cboFCActivo.Name = "cboFCActivo"
        Me.cboFCActivo.Size = New System.Drawing.Size(310, 21)
        Me.cboFCActivo.Sorted = True
        Me.cboFCActivo.TabIndex = 81
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(6, 174)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(81, 13)
        Me.Label3.TabIndex = 82
        Me.Label3.Text = "Clase de Activo"
        '
        'cboFUbicacion
        '
        Me.cboFUbicacion.FormattingEnabled = True
        Me.cboFUbicacion.Location = New System.Drawing.Point(8, 151)
        Me.cboFUbicacion.Name = "cboFUbicacion"
        Me.cboFUbicacion.Size = New System.Drawing.Size(310, 21)
        Me.cboFUbicacion.Sorted = True
        Me.cboFUbicacion.TabIndex = 79
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(8, 134)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(55, 13)
        Me.Label2.TabIndex = 80
        Me.Label2.Text = "Ubicación"
        '
        'cboFArea
        '
        Me.cboFArea.FormattingEnabled = True
        Me.cboFArea.Location = New System.Drawing.Point(8, 111)
        Me.cboFArea.Name = "cboFArea"
        Me.cboFArea.Size = New System.Drawing.Size(310, 21)
        Me.cboFArea.Sorted = True
        Me.cboFArea.TabIndex = 77
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(8, 94)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(29, 13)
        Me.Label1.TabIndex = 78
        Me.Label1.Text = "Area"
        '
        'cboFEmpresa
        '
        Me.cboFEmpresa.FormattingEnabled = True
        Me.cboFEmpresa.Location = New System.Drawing.Point(8, 72)
        Me.cboFEmpresa.Name = "cboFEmpresa"
        Me.cboFEmpresa.Size = New System.Drawing.Size(310, 21)
        Me.cboFEmpresa.Sorted = True
        Me.cboFEmpresa.TabIndex = 3
        '
        'cboFClaveRegion
        '
        Me.cboFClaveRegion.FormattingEnabled = True
        Me.cboFClaveRegion.Location = New System.Drawing.Point(6, 32)
        Me.cboFClaveRegion.Name = "cboFClaveRegion"
        Me.cboFClaveRegion.Size = New System.Drawing.Size(310, 21)
        Me.cboFClaveRegion.Sorted = True
        Me.cboFClaveRegion.TabIndex = 7
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.BackColor = System.Drawing.Color.Transparent
        Me.Label56.Location = New System.Drawing.Point(5, 16)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(41, 13)
        Me.Label56.TabIndex = 74
        Me.Label56.Text = "Región"
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.BackColor = System.Drawing.Color.Transparent
        Me.Label55.Location = New System.Drawing.Point(6, 54)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(48, 13)
        Me.Label55.TabIndex = 76
        Me.Label55.Text = "Empresa"
        '
        'ChKTodo
        '
        Me.ChKTodo.AutoSize = True
        Me.ChKTodo.Checked = True
        Me.ChKTodo.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChKTodo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChKTodo.Location = New System.Drawing.Point(18, 290)
        Me.ChKTodo.Name = "ChKTodo"
        Me.ChKTodo.Size = New System.Drawing.Size(54, 19)
        Me.ChKTodo.TabIndex = 79
        Me.ChKTodo.Text = "Todo"
        Me.ChKTodo.UseVisualStyleBackColor = True
        Me.ChKTodo.Visible = False
        '
        'cmdAceptar
        '
        Me.cmdAceptar.BackColor = System.Drawing.Color.Transparent
        Me.cmdAceptar.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAceptar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdAceptar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAceptar.Image = CType(resources.GetObject("cmdAceptar.Image"), System.Drawing.Image)
        Me.cmdAceptar.Location = New System.Drawing.Point(128, 283)
        Me.cmdAceptar.Name = "cmdAceptar"
        Me.cmdAceptar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAceptar.Size = New System.Drawing.Size(98, 33)
        Me.cmdAceptar.TabIndex = 80
        Me.cmdAceptar.Text = "&Aceptar"
        Me.cmdAceptar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdAceptar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdAceptar.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Transparent
        Me.Button1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.Location = New System.Drawing.Point(13, 283)
        Me.Button1.Name = "Button1"
        Me.Button1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Button1.Size = New System.Drawing.Size(98, 33)
        Me.Button1.TabIndex = 81
        Me.Button1.Text = "&Todo"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button1.UseVisualStyleBackColor = False
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Checked = True
        Me.CheckBox1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox1.Location = New System.Drawing.Point(290, 290)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox1.TabIndex = 82
        Me.CheckBox1.UseVisualStyleBackColor = True
        Me.CheckBox1.Visible = False
        '
        'frmBienesSelec
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(356, 327)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.cmdAceptar)
        Me.Controls.Add(Me.ChKTodo)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximumSize = New System.Drawing.Size(740, 657)
        Me.MinimumSize = New System.Drawing.Size(300, 198)
        Me.Name = "frmBienesSelec"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Filtro de Activos para la HandHeld"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents btnCancelar As Button
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents cboFEmpresa As ComboBox
    Friend WithEvents cboFClaveRegion As ComboBox
    Friend WithEvents Label56 As Label
    Friend WithEvents Label55 As Label
    Friend WithEvents ChKTodo As CheckBox
    Public WithEvents cmdAceptar As Button
    Friend WithEvents cboFCActivo As ComboBox
    Friend WithEvents Label3 As Label
    Friend WithEvents cboFUbicacion As ComboBox
    Friend WithEvents Label2 As Label
    Friend WithEvents cboFArea As ComboBox
    Friend WithEvents Label1 As Label
    Friend WithEvents cboFTEqpmto As ComboBox
    Friend WithEvents Label4 As Label
    Public WithEvents Button1 As Button
    Friend WithEvents CheckBox1 As CheckBox
End Class
