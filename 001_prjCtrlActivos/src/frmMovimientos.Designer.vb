<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMovimientos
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
        Me.tlbToolbar = New System.Windows.Forms.ToolStrip()
        Me.tsbGuardar = New System.Windows.Forms.ToolStripButton()
        Me.tsbSalir = New System.Windows.Forms.ToolStripButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cboUNE = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cboTipoSalida = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtEntrega = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtNotas = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtTag = New System.Windows.Forms.TextBox()
        Me.cmdAgregar = New System.Windows.Forms.Button()
        Me.lblTotal = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.dtpRegreso = New System.Windows.Forms.DateTimePicker()
        Me.Grid = New System.Windows.Forms.DataGridView()
        Me.tlbToolbar.SuspendLayout()
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tlbToolbar
        '
        Me.tlbToolbar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbGuardar, Me.tsbSalir})
        Me.tlbToolbar.Location = New System.Drawing.Point(0, 0)
        Me.tlbToolbar.Name = "tlbToolbar"
        Me.tlbToolbar.Size = New System.Drawing.Size(800, 25)
        Me.tlbToolbar.TabIndex = 0
        '
        'tsbGuardar
        '
        Me.tsbGuardar.Name = "tsbGuardar"
        Me.tsbGuardar.Text = "Registrar folio"
        '
        'tsbSalir
        '
        Me.tsbSalir.Name = "tsbSalir"
        Me.tsbSalir.Text = "Salir"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 38)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Destino:"
        '
        'cboUNE
        '
        Me.cboUNE.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUNE.Location = New System.Drawing.Point(110, 35)
        Me.cboUNE.Name = "cboUNE"
        Me.cboUNE.Size = New System.Drawing.Size(250, 21)
        Me.cboUNE.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(380, 38)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Tipo de salida:"
        '
        'cboTipoSalida
        '
        Me.cboTipoSalida.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTipoSalida.Location = New System.Drawing.Point(470, 35)
        Me.cboTipoSalida.Name = "cboTipoSalida"
        Me.cboTipoSalida.Size = New System.Drawing.Size(250, 21)
        Me.cboTipoSalida.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 68)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Entregar a:"
        '
        'txtEntrega
        '
        Me.txtEntrega.Location = New System.Drawing.Point(110, 65)
        Me.txtEntrega.Name = "txtEntrega"
        Me.txtEntrega.Size = New System.Drawing.Size(250, 20)
        Me.txtEntrega.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(380, 68)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "Notas:"
        '
        'txtNotas
        '
        Me.txtNotas.Location = New System.Drawing.Point(470, 65)
        Me.txtNotas.MaxLength = 250
        Me.txtNotas.Name = "txtNotas"
        Me.txtNotas.Size = New System.Drawing.Size(250, 20)
        Me.txtNotas.TabIndex = 4
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 98)
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "TAG:"
        '
        'txtTag
        '
        Me.txtTag.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtTag.Location = New System.Drawing.Point(110, 95)
        Me.txtTag.Name = "txtTag"
        Me.txtTag.Size = New System.Drawing.Size(250, 20)
        Me.txtTag.TabIndex = 5
        '
        'cmdAgregar
        '
        Me.cmdAgregar.Location = New System.Drawing.Point(370, 93)
        Me.cmdAgregar.Name = "cmdAgregar"
        Me.cmdAgregar.Size = New System.Drawing.Size(75, 23)
        Me.cmdAgregar.TabIndex = 6
        Me.cmdAgregar.Text = "Agregar"
        Me.cmdAgregar.UseVisualStyleBackColor = True
        '
        'lblTotal
        '
        Me.lblTotal.AutoSize = True
        Me.lblTotal.Location = New System.Drawing.Point(470, 98)
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.Text = "Total: 0"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(560, 98)
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "Regreso:"
        '
        'dtpRegreso
        '
        Me.dtpRegreso.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtpRegreso.Location = New System.Drawing.Point(620, 95)
        Me.dtpRegreso.Name = "dtpRegreso"
        Me.dtpRegreso.Size = New System.Drawing.Size(100, 20)
        Me.dtpRegreso.TabIndex = 8
        '
        'Grid
        '
        Me.Grid.AllowUserToAddRows = False
        Me.Grid.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Grid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.Grid.Location = New System.Drawing.Point(12, 125)
        Me.Grid.Name = "Grid"
        Me.Grid.ReadOnly = True
        Me.Grid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Grid.Size = New System.Drawing.Size(776, 363)
        Me.Grid.TabIndex = 7
        '
        'frmMovimientos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 500)
        Me.Controls.Add(Me.Grid)
        Me.Controls.Add(Me.dtpRegreso)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.lblTotal)
        Me.Controls.Add(Me.cmdAgregar)
        Me.Controls.Add(Me.txtTag)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtNotas)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtEntrega)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cboTipoSalida)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cboUNE)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.tlbToolbar)
        Me.Name = "frmMovimientos"
        Me.Text = "Registro de CB"
        Me.tlbToolbar.ResumeLayout(False)
        Me.tlbToolbar.PerformLayout()
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tlbToolbar As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbGuardar As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboUNE As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboTipoSalida As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtEntrega As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtNotas As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtTag As System.Windows.Forms.TextBox
    Friend WithEvents cmdAgregar As System.Windows.Forms.Button
    Friend WithEvents lblTotal As System.Windows.Forms.Label
    Friend WithEvents Grid As System.Windows.Forms.DataGridView
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents dtpRegreso As System.Windows.Forms.DateTimePicker
End Class
