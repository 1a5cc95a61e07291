<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNuevoResguardo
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
        Me.btnGuardarDirecto = New System.Windows.Forms.Button()
        Me.dgvResguardos = New System.Windows.Forms.DataGridView()
        Me.Tag = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.hrs = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnLeer = New System.Windows.Forms.Button()
        Me.btnDetener = New System.Windows.Forms.Button()
        Me.SerialPort1 = New System.IO.Ports.SerialPort(Me.components)
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtGrabar = New System.Windows.Forms.TextBox()
        Me.btnGrabar = New System.Windows.Forms.Button()
        Me.btnDesconectar = New System.Windows.Forms.Button()
        Me.btnConectar = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.btnAbrirRuta = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.btnAbriarchivo = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Datos = New System.Windows.Forms.GroupBox()
        Me.lblNoTags = New System.Windows.Forms.Label()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtPiso = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtCubiculo = New System.Windows.Forms.TextBox()
        Me.lblLectura = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.txtBuscar = New System.Windows.Forms.TextBox()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.dlg = New System.Windows.Forms.OpenFileDialog()
        Me.pgbProgreso = New System.Windows.Forms.ProgressBar()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        CType(Me.dgvResguardos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.Datos.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnGuardarDirecto
        '
        Me.btnGuardarDirecto.Location = New System.Drawing.Point(8, 178)
        Me.btnGuardarDirecto.Name = "btnGuardarDirecto"
        Me.btnGuardarDirecto.Size = New System.Drawing.Size(90, 45)
        Me.btnGuardarDirecto.TabIndex = 0
        Me.btnGuardarDirecto.Text = "Guardar directamente"
        Me.btnGuardarDirecto.UseVisualStyleBackColor = True
        '
        'dgvResguardos
        '
        Me.dgvResguardos.AllowUserToAddRows = False
        Me.dgvResguardos.AllowUserToDeleteRows = False
        Me.dgvResguardos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvResguardos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Tag, Me.hrs, Me.Column1, Me.Column2})
        Me.dgvResguardos.Location = New System.Drawing.Point(16, 84)
        Me.dgvResguardos.Name = "dgvResguardos"
        Me.dgvResguardos.ReadOnly = True
        Me.dgvResguardos.Size = New System.Drawing.Size(444, 458)
        Me.dgvResguardos.TabIndex = 1
        '
        'Tag
        '
        Me.Tag.HeaderText = "Tag"
        Me.Tag.Name = "Tag"
        Me.Tag.ReadOnly = True
        '
        'hrs
        '
        Me.hrs.HeaderText = "Hora de lectura"
        Me.hrs.Name = "hrs"
        Me.hrs.ReadOnly = True
        '
        'Column1
        '
        Me.Column1.HeaderText = "No. Cubiculo"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        '
        'Column2
        '
        Me.Column2.HeaderText = "Piso"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        '
        'btnLeer
        '
        Me.btnLeer.Enabled = False
        Me.btnLeer.Location = New System.Drawing.Point(8, 54)
        Me.btnLeer.Name = "btnLeer"
        Me.btnLeer.Size = New System.Drawing.Size(87, 29)
        Me.btnLeer.TabIndex = 7
        Me.btnLeer.Text = "Leer"
        Me.btnLeer.UseVisualStyleBackColor = True
        '
        'btnDetener
        '
        Me.btnDetener.Enabled = False
        Me.btnDetener.Location = New System.Drawing.Point(7, 147)
        Me.btnDetener.Name = "btnDetener"
        Me.btnDetener.Size = New System.Drawing.Size(87, 29)
        Me.btnDetener.TabIndex = 8
        Me.btnDetener.Text = "Detener"
        Me.btnDetener.UseVisualStyleBackColor = True
        '
        'SerialPort1
        '
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtGrabar)
        Me.GroupBox1.Controls.Add(Me.btnGrabar)
        Me.GroupBox1.Controls.Add(Me.btnDesconectar)
        Me.GroupBox1.Controls.Add(Me.btnConectar)
        Me.GroupBox1.Controls.Add(Me.btnLeer)
        Me.GroupBox1.Controls.Add(Me.btnDetener)
        Me.GroupBox1.Location = New System.Drawing.Point(471, 86)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(103, 220)
        Me.GroupBox1.TabIndex = 10
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Lectura"
        '
        'txtGrabar
        '
        Me.txtGrabar.Enabled = False
        Me.txtGrabar.Location = New System.Drawing.Point(8, 121)
        Me.txtGrabar.Name = "txtGrabar"
        Me.txtGrabar.Size = New System.Drawing.Size(86, 20)
        Me.txtGrabar.TabIndex = 29
        '
        'btnGrabar
        '
        Me.btnGrabar.Enabled = False
        Me.btnGrabar.Location = New System.Drawing.Point(8, 89)
        Me.btnGrabar.Name = "btnGrabar"
        Me.btnGrabar.Size = New System.Drawing.Size(86, 26)
        Me.btnGrabar.TabIndex = 28
        Me.btnGrabar.Text = "Grabar"
        Me.btnGrabar.UseVisualStyleBackColor = True
        '
        'btnDesconectar
        '
        Me.btnDesconectar.Enabled = False
        Me.btnDesconectar.Location = New System.Drawing.Point(7, 182)
        Me.btnDesconectar.Name = "btnDesconectar"
        Me.btnDesconectar.Size = New System.Drawing.Size(87, 29)
        Me.btnDesconectar.TabIndex = 10
        Me.btnDesconectar.Text = "Desconectar"
        Me.btnDesconectar.UseVisualStyleBackColor = True
        '
        'btnConectar
        '
        Me.btnConectar.Location = New System.Drawing.Point(8, 19)
        Me.btnConectar.Name = "btnConectar"
        Me.btnConectar.Size = New System.Drawing.Size(87, 29)
        Me.btnConectar.TabIndex = 9
        Me.btnConectar.Text = "Conectar"
        Me.btnConectar.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.btnAbrirRuta)
        Me.GroupBox2.Controls.Add(Me.Button7)
        Me.GroupBox2.Controls.Add(Me.btnAbriarchivo)
        Me.GroupBox2.Controls.Add(Me.Button1)
        Me.GroupBox2.Controls.Add(Me.btnGuardarDirecto)
        Me.GroupBox2.Location = New System.Drawing.Point(471, 312)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(103, 230)
        Me.GroupBox2.TabIndex = 11
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Opciones"
        '
        'btnAbrirRuta
        '
        Me.btnAbrirRuta.Location = New System.Drawing.Point(8, 132)
        Me.btnAbrirRuta.Name = "btnAbrirRuta"
        Me.btnAbrirRuta.Size = New System.Drawing.Size(90, 41)
        Me.btnAbrirRuta.TabIndex = 4
        Me.btnAbrirRuta.Text = "Abrir ruta archivos"
        Me.btnAbrirRuta.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(7, 15)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(90, 33)
        Me.Button7.TabIndex = 3
        Me.Button7.Text = "Limpiar"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'btnAbriarchivo
        '
        Me.btnAbriarchivo.Location = New System.Drawing.Point(7, 92)
        Me.btnAbriarchivo.Name = "btnAbriarchivo"
        Me.btnAbriarchivo.Size = New System.Drawing.Size(90, 33)
        Me.btnAbriarchivo.TabIndex = 2
        Me.btnAbriarchivo.Text = "Abrir Archivo"
        Me.btnAbriarchivo.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(6, 54)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(90, 33)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "Eliminar lectura"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Datos
        '
        Me.Datos.Controls.Add(Me.lblNoTags)
        Me.Datos.Controls.Add(Me.Button8)
        Me.Datos.Controls.Add(Me.Label1)
        Me.Datos.Controls.Add(Me.Label5)
        Me.Datos.Controls.Add(Me.txtPiso)
        Me.Datos.Controls.Add(Me.Label4)
        Me.Datos.Controls.Add(Me.txtCubiculo)
        Me.Datos.Location = New System.Drawing.Point(16, 6)
        Me.Datos.Name = "Datos"
        Me.Datos.Size = New System.Drawing.Size(440, 45)
        Me.Datos.TabIndex = 18
        Me.Datos.TabStop = False
        Me.Datos.Text = "Datos"
        '
        'lblNoTags
        '
        Me.lblNoTags.AutoSize = True
        Me.lblNoTags.Location = New System.Drawing.Point(403, 22)
        Me.lblNoTags.Name = "lblNoTags"
        Me.lblNoTags.Size = New System.Drawing.Size(10, 13)
        Me.lblNoTags.TabIndex = 27
        Me.lblNoTags.Text = "."
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(295, -11)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(57, 19)
        Me.Button8.TabIndex = 26
        Me.Button8.Text = "Button8"
        Me.Button8.UseVisualStyleBackColor = True
        Me.Button8.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(312, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(85, 13)
        Me.Label1.TabIndex = 26
        Me.Label1.Text = "No. Tags Leidos"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(176, 22)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(47, 13)
        Me.Label5.TabIndex = 25
        Me.Label5.Text = "No. Piso"
        '
        'txtPiso
        '
        Me.txtPiso.Location = New System.Drawing.Point(229, 19)
        Me.txtPiso.Name = "txtPiso"
        Me.txtPiso.Size = New System.Drawing.Size(77, 20)
        Me.txtPiso.TabIndex = 24
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 22)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(71, 13)
        Me.Label4.TabIndex = 23
        Me.Label4.Text = "No. Cubiculo "
        '
        'txtCubiculo
        '
        Me.txtCubiculo.Location = New System.Drawing.Point(93, 16)
        Me.txtCubiculo.Name = "txtCubiculo"
        Me.txtCubiculo.Size = New System.Drawing.Size(77, 20)
        Me.txtCubiculo.TabIndex = 22
        '
        'lblLectura
        '
        Me.lblLectura.AutoSize = True
        Me.lblLectura.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLectura.Location = New System.Drawing.Point(99, 54)
        Me.lblLectura.Name = "lblLectura"
        Me.lblLectura.Size = New System.Drawing.Size(0, 24)
        Me.lblLectura.TabIndex = 20
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(16, 54)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(77, 24)
        Me.Label3.TabIndex = 19
        Me.Label3.Text = "Lectura:"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.txtBuscar)
        Me.GroupBox3.Controls.Add(Me.Button6)
        Me.GroupBox3.Location = New System.Drawing.Point(471, 6)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(103, 74)
        Me.GroupBox3.TabIndex = 21
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Busqueda"
        '
        'txtBuscar
        '
        Me.txtBuscar.Location = New System.Drawing.Point(8, 49)
        Me.txtBuscar.Name = "txtBuscar"
        Me.txtBuscar.Size = New System.Drawing.Size(86, 20)
        Me.txtBuscar.TabIndex = 3
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(8, 18)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(86, 25)
        Me.Button6.TabIndex = 2
        Me.Button6.Text = "Buscar"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(245, -5)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(60, 20)
        Me.TextBox1.TabIndex = 25
        Me.TextBox1.Tag = "1"
        Me.TextBox1.Visible = False
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(175, -8)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(64, 24)
        Me.Button3.TabIndex = 24
        Me.Button3.Text = "Button3"
        Me.Button3.UseVisualStyleBackColor = True
        Me.Button3.Visible = False
        '
        'dlg
        '
        Me.dlg.FileName = "OpenFileDialog1"
        '
        'pgbProgreso
        '
        Me.pgbProgreso.Location = New System.Drawing.Point(16, 548)
        Me.pgbProgreso.Name = "pgbProgreso"
        Me.pgbProgreso.Size = New System.Drawing.Size(444, 20)
        Me.pgbProgreso.TabIndex = 27
        Me.pgbProgreso.Visible = False
        '
        'lblStatus
        '
        Me.lblStatus.AutoSize = True
        Me.lblStatus.Location = New System.Drawing.Point(314, 71)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(0, 13)
        Me.lblStatus.TabIndex = 28
        '
        'Timer1
        '
        Me.Timer1.Interval = 3000
        '
        'frmNuevoResguardo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(586, 577)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.pgbProgreso)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.lblLectura)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Datos)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.dgvResguardos)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(602, 615)
        Me.MinimumSize = New System.Drawing.Size(602, 615)
        Me.Name = "frmNuevoResguardo"
        Me.Text = "Generando Resguardo"
        CType(Me.dgvResguardos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.Datos.ResumeLayout(False)
        Me.Datos.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents btnGuardarDirecto As System.Windows.Forms.Button
    Friend WithEvents dgvResguardos As System.Windows.Forms.DataGridView
    Friend WithEvents btnLeer As System.Windows.Forms.Button
    Friend WithEvents btnDetener As System.Windows.Forms.Button
    Friend WithEvents SerialPort1 As System.IO.Ports.SerialPort
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnAbriarchivo As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents btnDesconectar As System.Windows.Forms.Button
    Friend WithEvents btnConectar As System.Windows.Forms.Button
    Friend WithEvents Datos As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtPiso As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtCubiculo As System.Windows.Forms.TextBox
    Friend WithEvents lblLectura As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents txtBuscar As System.Windows.Forms.TextBox
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Tags As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents hrs As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents lblNoTags As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents btnAbrirRuta As System.Windows.Forms.Button
    Friend WithEvents dlg As System.Windows.Forms.OpenFileDialog
    Friend WithEvents pgbProgreso As System.Windows.Forms.ProgressBar
    Friend WithEvents Tag As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnGrabar As System.Windows.Forms.Button
    Friend WithEvents txtGrabar As System.Windows.Forms.TextBox
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
End Class
