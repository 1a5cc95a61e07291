<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEntradasSalidas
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
        Me.components = New System.ComponentModel.Container()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.LblRestringido = New System.Windows.Forms.Label()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.LblEstatus = New System.Windows.Forms.Label()
        Me.LblEntSal = New System.Windows.Forms.Label()
        Me.LblAsignadoA = New System.Windows.Forms.Label()
        Me.LblEmpleado = New System.Windows.Forms.Label()
        Me.LblNoEmpleado = New System.Windows.Forms.Label()
        Me.LblNoSerie = New System.Windows.Forms.Label()
        Me.LblModelo = New System.Windows.Forms.Label()
        Me.LblMarca = New System.Windows.Forms.Label()
        Me.LblDetalles = New System.Windows.Forms.Label()
        Me.LblNoTag = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ImgBn6 = New System.Windows.Forms.PictureBox()
        Me.ImgBn5 = New System.Windows.Forms.PictureBox()
        Me.ImgBn4 = New System.Windows.Forms.PictureBox()
        Me.ImgBn3 = New System.Windows.Forms.PictureBox()
        Me.ImgBn2 = New System.Windows.Forms.PictureBox()
        Me.ImgBn1 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnConectar = New System.Windows.Forms.Button()
        Me.btnDesconectar = New System.Windows.Forms.Button()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.SerialPort1 = New System.IO.Ports.SerialPort(Me.components)
        Me.SerialPort2 = New System.IO.Ports.SerialPort(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.Mensaje = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgBn6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgBn5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgBn4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgBn3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgBn2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgBn1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.LblRestringido)
        Me.GroupBox2.Controls.Add(Me.CheckBox1)
        Me.GroupBox2.Controls.Add(Me.TextBox1)
        Me.GroupBox2.Controls.Add(Me.LblEstatus)
        Me.GroupBox2.Controls.Add(Me.LblEntSal)
        Me.GroupBox2.Controls.Add(Me.LblAsignadoA)
        Me.GroupBox2.Controls.Add(Me.LblEmpleado)
        Me.GroupBox2.Controls.Add(Me.LblNoEmpleado)
        Me.GroupBox2.Controls.Add(Me.LblNoSerie)
        Me.GroupBox2.Controls.Add(Me.LblModelo)
        Me.GroupBox2.Controls.Add(Me.LblMarca)
        Me.GroupBox2.Controls.Add(Me.LblDetalles)
        Me.GroupBox2.Controls.Add(Me.LblNoTag)
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.GroupBox3)
        Me.GroupBox2.Controls.Add(Me.ImgBn6)
        Me.GroupBox2.Controls.Add(Me.ImgBn5)
        Me.GroupBox2.Controls.Add(Me.ImgBn4)
        Me.GroupBox2.Controls.Add(Me.ImgBn3)
        Me.GroupBox2.Controls.Add(Me.ImgBn2)
        Me.GroupBox2.Controls.Add(Me.ImgBn1)
        Me.GroupBox2.Controls.Add(Me.PictureBox1)
        Me.GroupBox2.Controls.Add(Me.GroupBox1)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox2.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBox2.Size = New System.Drawing.Size(854, 481)
        Me.GroupBox2.TabIndex = 57
        Me.GroupBox2.TabStop = False
        '
        'LblRestringido
        '
        Me.LblRestringido.AutoSize = True
        Me.LblRestringido.BackColor = System.Drawing.Color.Transparent
        Me.LblRestringido.Font = New System.Drawing.Font("Modern No. 20", 26.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblRestringido.ForeColor = System.Drawing.Color.DarkRed
        Me.LblRestringido.Location = New System.Drawing.Point(83, 138)
        Me.LblRestringido.Name = "LblRestringido"
        Me.LblRestringido.Size = New System.Drawing.Size(190, 36)
        Me.LblRestringido.TabIndex = 82
        Me.LblRestringido.Text = "Restringido"
        Me.LblRestringido.Visible = False
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(760, 408)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(79, 17)
        Me.CheckBox1.TabIndex = 81
        Me.CheckBox1.Text = "Restringido"
        Me.CheckBox1.UseVisualStyleBackColor = True
        Me.CheckBox1.Visible = False
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(554, 176)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(100, 20)
        Me.TextBox1.TabIndex = 77
        Me.TextBox1.Visible = False
        '
        'LblEstatus
        '
        Me.LblEstatus.AutoSize = True
        Me.LblEstatus.Location = New System.Drawing.Point(392, 402)
        Me.LblEstatus.Name = "LblEstatus"
        Me.LblEstatus.Size = New System.Drawing.Size(0, 13)
        Me.LblEstatus.TabIndex = 75
        '
        'LblEntSal
        '
        Me.LblEntSal.AutoSize = True
        Me.LblEntSal.Location = New System.Drawing.Point(393, 377)
        Me.LblEntSal.Name = "LblEntSal"
        Me.LblEntSal.Size = New System.Drawing.Size(0, 13)
        Me.LblEntSal.TabIndex = 74
        '
        'LblAsignadoA
        '
        Me.LblAsignadoA.AutoSize = True
        Me.LblAsignadoA.Location = New System.Drawing.Point(410, 350)
        Me.LblAsignadoA.Name = "LblAsignadoA"
        Me.LblAsignadoA.Size = New System.Drawing.Size(0, 13)
        Me.LblAsignadoA.TabIndex = 73
        '
        'LblEmpleado
        '
        Me.LblEmpleado.AutoSize = True
        Me.LblEmpleado.Location = New System.Drawing.Point(404, 322)
        Me.LblEmpleado.Name = "LblEmpleado"
        Me.LblEmpleado.Size = New System.Drawing.Size(0, 13)
        Me.LblEmpleado.TabIndex = 72
        '
        'LblNoEmpleado
        '
        Me.LblNoEmpleado.AutoSize = True
        Me.LblNoEmpleado.Location = New System.Drawing.Point(424, 295)
        Me.LblNoEmpleado.Name = "LblNoEmpleado"
        Me.LblNoEmpleado.Size = New System.Drawing.Size(0, 13)
        Me.LblNoEmpleado.TabIndex = 71
        '
        'LblNoSerie
        '
        Me.LblNoSerie.AutoSize = True
        Me.LblNoSerie.Location = New System.Drawing.Point(401, 272)
        Me.LblNoSerie.Name = "LblNoSerie"
        Me.LblNoSerie.Size = New System.Drawing.Size(0, 13)
        Me.LblNoSerie.TabIndex = 70
        '
        'LblModelo
        '
        Me.LblModelo.AutoSize = True
        Me.LblModelo.Location = New System.Drawing.Point(392, 244)
        Me.LblModelo.Name = "LblModelo"
        Me.LblModelo.Size = New System.Drawing.Size(0, 13)
        Me.LblModelo.TabIndex = 69
        '
        'LblMarca
        '
        Me.LblMarca.AutoSize = True
        Me.LblMarca.Location = New System.Drawing.Point(387, 217)
        Me.LblMarca.Name = "LblMarca"
        Me.LblMarca.Size = New System.Drawing.Size(0, 13)
        Me.LblMarca.TabIndex = 68
        '
        'LblDetalles
        '
        Me.LblDetalles.AutoSize = True
        Me.LblDetalles.Location = New System.Drawing.Point(395, 190)
        Me.LblDetalles.Name = "LblDetalles"
        Me.LblDetalles.Size = New System.Drawing.Size(0, 13)
        Me.LblDetalles.TabIndex = 67
        '
        'LblNoTag
        '
        Me.LblNoTag.AutoSize = True
        Me.LblNoTag.Location = New System.Drawing.Point(396, 164)
        Me.LblNoTag.Name = "LblNoTag"
        Me.LblNoTag.Size = New System.Drawing.Size(0, 13)
        Me.LblNoTag.TabIndex = 66
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(341, 402)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(45, 13)
        Me.Label13.TabIndex = 62
        Me.Label13.Text = "Estatus:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(341, 377)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(46, 13)
        Me.Label12.TabIndex = 61
        Me.Label12.Text = "Ent/Sal:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(341, 350)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(63, 13)
        Me.Label11.TabIndex = 60
        Me.Label11.Text = "Asignado a:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(341, 322)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(57, 13)
        Me.Label10.TabIndex = 59
        Me.Label10.Text = "Empleado:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(341, 295)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(77, 13)
        Me.Label9.TabIndex = 58
        Me.Label9.Text = "No. Empleado:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(341, 271)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(54, 13)
        Me.Label8.TabIndex = 57
        Me.Label8.Text = "No. Serie:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(341, 244)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(45, 13)
        Me.Label7.TabIndex = 56
        Me.Label7.Text = "Modelo:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(341, 217)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(40, 13)
        Me.Label6.TabIndex = 55
        Me.Label6.Text = "Marca:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(341, 190)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(48, 13)
        Me.Label5.TabIndex = 54
        Me.Label5.Text = "Detalles:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(341, 164)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(49, 13)
        Me.Label4.TabIndex = 53
        Me.Label4.Text = "No. Tag:"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.PictureBox4)
        Me.GroupBox3.Controls.Add(Me.PictureBox3)
        Me.GroupBox3.Controls.Add(Me.PictureBox2)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Location = New System.Drawing.Point(6, 18)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(77, 120)
        Me.GroupBox3.TabIndex = 52
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Conexiones"
        '
        'PictureBox4
        '
        Me.PictureBox4.Location = New System.Drawing.Point(38, 81)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(27, 16)
        Me.PictureBox4.TabIndex = 5
        Me.PictureBox4.TabStop = False
        '
        'PictureBox3
        '
        Me.PictureBox3.Location = New System.Drawing.Point(38, 57)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(27, 16)
        Me.PictureBox3.TabIndex = 4
        Me.PictureBox3.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Location = New System.Drawing.Point(38, 35)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(27, 16)
        Me.PictureBox2.TabIndex = 3
        Me.PictureBox2.TabStop = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 84)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(20, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "A3"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 60)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(20, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "A2"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 38)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(20, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "A1"
        '
        'ImgBn6
        '
        Me.ImgBn6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ImgBn6.Location = New System.Drawing.Point(719, 18)
        Me.ImgBn6.Name = "ImgBn6"
        Me.ImgBn6.Size = New System.Drawing.Size(120, 120)
        Me.ImgBn6.TabIndex = 51
        Me.ImgBn6.TabStop = False
        '
        'ImgBn5
        '
        Me.ImgBn5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ImgBn5.Location = New System.Drawing.Point(593, 18)
        Me.ImgBn5.Name = "ImgBn5"
        Me.ImgBn5.Size = New System.Drawing.Size(120, 120)
        Me.ImgBn5.TabIndex = 50
        Me.ImgBn5.TabStop = False
        '
        'ImgBn4
        '
        Me.ImgBn4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ImgBn4.Location = New System.Drawing.Point(467, 18)
        Me.ImgBn4.Name = "ImgBn4"
        Me.ImgBn4.Size = New System.Drawing.Size(120, 120)
        Me.ImgBn4.TabIndex = 49
        Me.ImgBn4.TabStop = False
        '
        'ImgBn3
        '
        Me.ImgBn3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ImgBn3.Location = New System.Drawing.Point(341, 18)
        Me.ImgBn3.Name = "ImgBn3"
        Me.ImgBn3.Size = New System.Drawing.Size(120, 120)
        Me.ImgBn3.TabIndex = 48
        Me.ImgBn3.TabStop = False
        '
        'ImgBn2
        '
        Me.ImgBn2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ImgBn2.Location = New System.Drawing.Point(215, 18)
        Me.ImgBn2.Name = "ImgBn2"
        Me.ImgBn2.Size = New System.Drawing.Size(120, 120)
        Me.ImgBn2.TabIndex = 47
        Me.ImgBn2.TabStop = False
        '
        'ImgBn1
        '
        Me.ImgBn1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ImgBn1.Location = New System.Drawing.Point(89, 18)
        Me.ImgBn1.Name = "ImgBn1"
        Me.ImgBn1.Size = New System.Drawing.Size(120, 120)
        Me.ImgBn1.TabIndex = 46
        Me.ImgBn1.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox1.Location = New System.Drawing.Point(21, 174)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(300, 251)
        Me.PictureBox1.TabIndex = 45
        Me.PictureBox1.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnConectar)
        Me.GroupBox1.Controls.Add(Me.btnDesconectar)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 431)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(830, 50)
        Me.GroupBox1.TabIndex = 44
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Lectura"
        '
        'btnConectar
        '
        Me.btnConectar.Location = New System.Drawing.Point(6, 14)
        Me.btnConectar.Name = "btnConectar"
        Me.btnConectar.Size = New System.Drawing.Size(68, 29)
        Me.btnConectar.TabIndex = 9
        Me.btnConectar.Text = "Conectar"
        Me.btnConectar.UseVisualStyleBackColor = True
        '
        'btnDesconectar
        '
        Me.btnDesconectar.Enabled = False
        Me.btnDesconectar.Location = New System.Drawing.Point(80, 14)
        Me.btnDesconectar.Name = "btnDesconectar"
        Me.btnDesconectar.Size = New System.Drawing.Size(76, 29)
        Me.btnDesconectar.TabIndex = 10
        Me.btnDesconectar.Text = "Desconectar"
        Me.btnDesconectar.UseVisualStyleBackColor = True
        '
        'Mensaje
        '
        Me.Mensaje.Interval = 5000
        '
        'frmEntradasSalidas
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(854, 481)
        Me.Controls.Add(Me.GroupBox2)
        Me.Name = "frmEntradasSalidas"
        Me.Text = "frmEntradasSalidas"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgBn6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgBn5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgBn4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgBn3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgBn2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgBn1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnConectar As System.Windows.Forms.Button
    Friend WithEvents btnDesconectar As System.Windows.Forms.Button
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ImgBn6 As System.Windows.Forms.PictureBox
    Friend WithEvents ImgBn5 As System.Windows.Forms.PictureBox
    Friend WithEvents ImgBn4 As System.Windows.Forms.PictureBox
    Friend WithEvents ImgBn3 As System.Windows.Forms.PictureBox
    Friend WithEvents ImgBn2 As System.Windows.Forms.PictureBox
    Friend WithEvents ImgBn1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents LblEstatus As System.Windows.Forms.Label
    Friend WithEvents LblEntSal As System.Windows.Forms.Label
    Friend WithEvents LblAsignadoA As System.Windows.Forms.Label
    Friend WithEvents LblEmpleado As System.Windows.Forms.Label
    Friend WithEvents LblNoEmpleado As System.Windows.Forms.Label
    Friend WithEvents LblNoSerie As System.Windows.Forms.Label
    Friend WithEvents LblModelo As System.Windows.Forms.Label
    Friend WithEvents LblMarca As System.Windows.Forms.Label
    Friend WithEvents LblDetalles As System.Windows.Forms.Label
    Friend WithEvents LblNoTag As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents LblRestringido As System.Windows.Forms.Label
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents SerialPort1 As IO.Ports.SerialPort
    Friend WithEvents SerialPort2 As IO.Ports.SerialPort
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents Mensaje As System.Windows.Forms.Timer
End Class
