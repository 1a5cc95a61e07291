<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCrearCatalogoMobile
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

    ' The controls are declared in the code files (frmCrearCatalogoMobile*.vb); the groups and buttons
    ' are declared below.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.TxtRutaDatos = New System.Windows.Forms.TextBox()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.cboFuncionario = New System.Windows.Forms.ComboBox()
        Me.lblNombre = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdCrearCatalogo = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.CheckBox4 = New System.Windows.Forms.CheckBox()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.pgbProgreso = New System.Windows.Forms.ProgressBar()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.lblContador = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.DataGridView2 = New System.Windows.Forms.DataGridView()
        Me.DataGridView3 = New System.Windows.Forms.DataGridView()
        Me.dgv = New System.Windows.Forms.DataGridView()
        Me.dgvl = New System.Windows.Forms.DataGridView()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Timer2
        '
        Me.Timer2.Interval = 10
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.lblNombre)
        Me.GroupBox1.Controls.Add(Me.cboFuncionario)
        Me.GroupBox1.Controls.Add(Me.CheckBox2)
        Me.GroupBox1.Controls.Add(Me.CheckBox1)
        Me.GroupBox1.Controls.Add(Me.Button8)
        Me.GroupBox1.Controls.Add(Me.TxtRutaDatos)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Size = New System.Drawing.Size(960, 84)
        Me.GroupBox1.Text = "Dispositivo"
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabIndex = 0
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Button7)
        Me.GroupBox4.Controls.Add(Me.Button9)
        Me.GroupBox4.Controls.Add(Me.Button6)
        Me.GroupBox4.Controls.Add(Me.Button4)
        Me.GroupBox4.Controls.Add(Me.Button3)
        Me.GroupBox4.Controls.Add(Me.Button2)
        Me.GroupBox4.Controls.Add(Me.Button1)
        Me.GroupBox4.Controls.Add(Me.cmdCrearCatalogo)
        Me.GroupBox4.Location = New System.Drawing.Point(12, 102)
        Me.GroupBox4.Size = New System.Drawing.Size(960, 60)
        Me.GroupBox4.Text = "Sincronización"
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabIndex = 1
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Button11)
        Me.GroupBox6.Controls.Add(Me.Button10)
        Me.GroupBox6.Controls.Add(Me.CheckBox4)
        Me.GroupBox6.Controls.Add(Me.CheckBox3)
        Me.GroupBox6.Location = New System.Drawing.Point(12, 168)
        Me.GroupBox6.Size = New System.Drawing.Size(960, 60)
        Me.GroupBox6.Text = "Inventario"
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.TabIndex = 2
        '
        'TxtRutaDatos
        '
        Me.TxtRutaDatos.Location = New System.Drawing.Point(10, 20)
        Me.TxtRutaDatos.Size = New System.Drawing.Size(560, 20)
        Me.TxtRutaDatos.Name = "TxtRutaDatos"
        Me.TxtRutaDatos.TabIndex = 3
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(576, 18)
        Me.Button8.Size = New System.Drawing.Size(34, 23)
        Me.Button8.Text = "..."
        Me.Button8.Name = "Button8"
        Me.Button8.TabIndex = 4
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(630, 20)
        Me.CheckBox1.Text = "Android (USB)"
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.TabIndex = 5
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Location = New System.Drawing.Point(760, 20)
        Me.CheckBox2.Text = "Carpeta"
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.TabIndex = 6
        '
        'cboFuncionario
        '
        Me.cboFuncionario.Location = New System.Drawing.Point(10, 50)
        Me.cboFuncionario.Size = New System.Drawing.Size(300, 21)
        Me.cboFuncionario.Name = "cboFuncionario"
        Me.cboFuncionario.TabIndex = 7
        '
        'lblNombre
        '
        Me.lblNombre.AutoSize = True
        Me.lblNombre.Location = New System.Drawing.Point(320, 53)
        Me.lblNombre.Name = "lblNombre"
        Me.lblNombre.TabIndex = 8
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(630, 53)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 9
        '
        'cmdCrearCatalogo
        '
        Me.cmdCrearCatalogo.Location = New System.Drawing.Point(10, 22)
        Me.cmdCrearCatalogo.Size = New System.Drawing.Size(120, 27)
        Me.cmdCrearCatalogo.Text = "Preparar inventario"
        Me.cmdCrearCatalogo.Name = "cmdCrearCatalogo"
        Me.cmdCrearCatalogo.TabIndex = 10
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(138, 22)
        Me.Button1.Size = New System.Drawing.Size(120, 27)
        Me.Button1.Text = "Sincronizar por FTP"
        Me.Button1.Name = "Button1"
        Me.Button1.TabIndex = 11
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(266, 22)
        Me.Button2.Size = New System.Drawing.Size(130, 27)
        Me.Button2.Text = "Sincronizar TORTEBEX"
        Me.Button2.Name = "Button2"
        Me.Button2.TabIndex = 12
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(404, 22)
        Me.Button3.Size = New System.Drawing.Size(110, 27)
        Me.Button3.Text = "Enviar catálogos"
        Me.Button3.Name = "Button3"
        Me.Button3.TabIndex = 13
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(522, 22)
        Me.Button4.Size = New System.Drawing.Size(110, 27)
        Me.Button4.Text = "Cargar lecturas"
        Me.Button4.Name = "Button4"
        Me.Button4.TabIndex = 14
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(640, 22)
        Me.Button6.Size = New System.Drawing.Size(110, 27)
        Me.Button6.Text = "Nuevos catálogos"
        Me.Button6.Name = "Button6"
        Me.Button6.TabIndex = 15
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(758, 22)
        Me.Button9.Size = New System.Drawing.Size(90, 27)
        Me.Button9.Text = "Incidencias"
        Me.Button9.Name = "Button9"
        Me.Button9.TabIndex = 16
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(856, 22)
        Me.Button7.Size = New System.Drawing.Size(70, 27)
        Me.Button7.Text = "Salir"
        Me.Button7.Name = "Button7"
        Me.Button7.TabIndex = 17
        '
        'CheckBox3
        '
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.Location = New System.Drawing.Point(10, 27)
        Me.CheckBox3.Text = "Android (USB)"
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.TabIndex = 18
        '
        'CheckBox4
        '
        Me.CheckBox4.AutoSize = True
        Me.CheckBox4.Checked = True
        Me.CheckBox4.Location = New System.Drawing.Point(130, 27)
        Me.CheckBox4.Text = "Carpeta"
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.TabIndex = 19
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(240, 22)
        Me.Button10.Size = New System.Drawing.Size(120, 27)
        Me.Button10.Text = "Enviar bienes"
        Me.Button10.Name = "Button10"
        Me.Button10.TabIndex = 20
        '
        'Button11
        '
        Me.Button11.Location = New System.Drawing.Point(368, 22)
        Me.Button11.Size = New System.Drawing.Size(120, 27)
        Me.Button11.Text = "Recibir inventario"
        Me.Button11.Name = "Button11"
        Me.Button11.TabIndex = 21
        '
        'pgbProgreso
        '
        Me.pgbProgreso.Location = New System.Drawing.Point(12, 236)
        Me.pgbProgreso.Size = New System.Drawing.Size(760, 20)
        Me.pgbProgreso.Name = "pgbProgreso"
        Me.pgbProgreso.TabIndex = 22
        '
        'lblStatus
        '
        Me.lblStatus.AutoSize = True
        Me.lblStatus.Location = New System.Drawing.Point(780, 240)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.TabIndex = 23
        '
        'lblContador
        '
        Me.lblContador.AutoSize = True
        Me.lblContador.Location = New System.Drawing.Point(920, 240)
        Me.lblContador.Name = "lblContador"
        Me.lblContador.TabIndex = 24
        '
        'TextBox1
        '
        Me.TextBox1.Multiline = True
        Me.TextBox1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox1.Location = New System.Drawing.Point(12, 262)
        Me.TextBox1.Size = New System.Drawing.Size(960, 60)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.TabIndex = 25
        '
        'DataGridView1
        '
        Me.DataGridView1.Location = New System.Drawing.Point(12, 330)
        Me.DataGridView1.Size = New System.Drawing.Size(316, 200)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.TabIndex = 26
        '
        'DataGridView2
        '
        Me.DataGridView2.Location = New System.Drawing.Point(334, 330)
        Me.DataGridView2.Size = New System.Drawing.Size(316, 200)
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.TabIndex = 27
        '
        'DataGridView3
        '
        Me.DataGridView3.Location = New System.Drawing.Point(656, 330)
        Me.DataGridView3.Size = New System.Drawing.Size(316, 200)
        Me.DataGridView3.Name = "DataGridView3"
        Me.DataGridView3.TabIndex = 28
        '
        'dgv
        '
        Me.dgv.Location = New System.Drawing.Point(12, 536)
        Me.dgv.Size = New System.Drawing.Size(477, 90)
        Me.dgv.Name = "dgv"
        Me.dgv.TabIndex = 29
        '
        'dgvl
        '
        Me.dgvl.Location = New System.Drawing.Point(495, 536)
        Me.dgvl.Size = New System.Drawing.Size(477, 90)
        Me.dgvl.Name = "dgvl"
        Me.dgvl.TabIndex = 30
        '
        'frmCrearCatalogoMobile
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(984, 638)
        Me.Controls.Add(Me.dgvl)
        Me.Controls.Add(Me.dgv)
        Me.Controls.Add(Me.DataGridView3)
        Me.Controls.Add(Me.DataGridView2)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.lblContador)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.pgbProgreso)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "frmCrearCatalogoMobile"
        Me.Text = "Sincronizar"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents cmdCrearCatalogo As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Button11 As System.Windows.Forms.Button
End Class
