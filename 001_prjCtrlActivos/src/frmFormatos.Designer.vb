<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFormatos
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.tlbToolbar = New System.Windows.Forms.ToolStrip()
        Me.tsbGuardar = New System.Windows.Forms.ToolStripButton()
        Me.tsbSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbSalir = New System.Windows.Forms.ToolStripButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtpsalas = New System.Windows.Forms.TextBox()
        Me.btnpsalas = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtpmantos = New System.Windows.Forms.TextBox()
        Me.btnpmantos = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtpbajas = New System.Windows.Forms.TextBox()
        Me.btnpbajas = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtpsalidas = New System.Windows.Forms.TextBox()
        Me.btnpsalidas = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtentrega = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtautoriza = New System.Windows.Forms.TextBox()
        Me.chkmx = New System.Windows.Forms.CheckBox()
        Me.chkws = New System.Windows.Forms.CheckBox()
        Me.tlbToolbar.SuspendLayout()
        Me.SuspendLayout()
        '
        'tlbToolbar
        '
        Me.tlbToolbar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbGuardar, Me.tsbSep1, Me.tsbSalir})
        Me.tlbToolbar.Location = New System.Drawing.Point(0, 0)
        Me.tlbToolbar.Name = "tlbToolbar"
        Me.tlbToolbar.Size = New System.Drawing.Size(620, 25)
        Me.tlbToolbar.TabIndex = 0
        '
        'tsbGuardar
        '
        Me.tsbGuardar.Name = "tsbGuardar"
        Me.tsbGuardar.Text = "Guardar"
        '
        'tsbSep1
        '
        Me.tsbSep1.Name = "tsbSep1"
        '
        'tsbSalir
        '
        Me.tsbSalir.Name = "tsbSalir"
        Me.tsbSalir.Text = "Salir"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 37)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Salida a salas:"
        '
        'txtpsalas
        '
        Me.txtpsalas.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtpsalas.Location = New System.Drawing.Point(130, 34)
        Me.txtpsalas.Name = "txtpsalas"
        Me.txtpsalas.Size = New System.Drawing.Size(438, 21)
        Me.txtpsalas.TabIndex = 1
        '
        'btnpsalas
        '
        Me.btnpsalas.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnpsalas.Location = New System.Drawing.Point(574, 33)
        Me.btnpsalas.Name = "btnpsalas"
        Me.btnpsalas.Size = New System.Drawing.Size(34, 23)
        Me.btnpsalas.TabIndex = 2
        Me.btnpsalas.Text = "..."
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 66)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Mantenimiento:"
        '
        'txtpmantos
        '
        Me.txtpmantos.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtpmantos.Location = New System.Drawing.Point(130, 63)
        Me.txtpmantos.Name = "txtpmantos"
        Me.txtpmantos.Size = New System.Drawing.Size(438, 21)
        Me.txtpmantos.TabIndex = 3
        '
        'btnpmantos
        '
        Me.btnpmantos.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnpmantos.Location = New System.Drawing.Point(574, 62)
        Me.btnpmantos.Name = "btnpmantos"
        Me.btnpmantos.Size = New System.Drawing.Size(34, 23)
        Me.btnpmantos.TabIndex = 4
        Me.btnpmantos.Text = "..."
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 95)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Bajas:"
        '
        'txtpbajas
        '
        Me.txtpbajas.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtpbajas.Location = New System.Drawing.Point(130, 92)
        Me.txtpbajas.Name = "txtpbajas"
        Me.txtpbajas.Size = New System.Drawing.Size(438, 21)
        Me.txtpbajas.TabIndex = 5
        '
        'btnpbajas
        '
        Me.btnpbajas.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnpbajas.Location = New System.Drawing.Point(574, 91)
        Me.btnpbajas.Name = "btnpbajas"
        Me.btnpbajas.Size = New System.Drawing.Size(34, 23)
        Me.btnpbajas.TabIndex = 6
        Me.btnpbajas.Text = "..."
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 124)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "Salidas:"
        '
        'txtpsalidas
        '
        Me.txtpsalidas.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtpsalidas.Location = New System.Drawing.Point(130, 121)
        Me.txtpsalidas.Name = "txtpsalidas"
        Me.txtpsalidas.Size = New System.Drawing.Size(438, 21)
        Me.txtpsalidas.TabIndex = 7
        '
        'btnpsalidas
        '
        Me.btnpsalidas.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnpsalidas.Location = New System.Drawing.Point(574, 120)
        Me.btnpsalidas.Name = "btnpsalidas"
        Me.btnpsalidas.Size = New System.Drawing.Size(34, 23)
        Me.btnpsalidas.TabIndex = 8
        Me.btnpsalidas.Text = "..."
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 153)
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "Usuario entrega:"
        '
        'txtentrega
        '
        Me.txtentrega.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtentrega.Location = New System.Drawing.Point(130, 150)
        Me.txtentrega.Name = "txtentrega"
        Me.txtentrega.Size = New System.Drawing.Size(478, 21)
        Me.txtentrega.TabIndex = 9
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 182)
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "Usuario autoriza:"
        '
        'txtautoriza
        '
        Me.txtautoriza.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtautoriza.Location = New System.Drawing.Point(130, 179)
        Me.txtautoriza.Name = "txtautoriza"
        Me.txtautoriza.Size = New System.Drawing.Size(478, 21)
        Me.txtautoriza.TabIndex = 10
        '
        'chkmx
        '
        Me.chkmx.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkmx.AutoSize = True
        Me.chkmx.Location = New System.Drawing.Point(12, 208)
        Me.chkmx.Name = "chkmx"
        Me.chkmx.TabIndex = 11
        Me.chkmx.Text = "Formato México"
        '
        'chkws
        '
        Me.chkws.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkws.AutoSize = True
        Me.chkws.Location = New System.Drawing.Point(12, 239)
        Me.chkws.Name = "chkws"
        Me.chkws.TabIndex = 12
        Me.chkws.Text = "Formatos por servicio web"
        '
        'frmFormatos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(620, 274)
        Me.Controls.Add(Me.chkws)
        Me.Controls.Add(Me.chkmx)
        Me.Controls.Add(Me.txtautoriza)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtentrega)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.btnpsalidas)
        Me.Controls.Add(Me.txtpsalidas)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.btnpbajas)
        Me.Controls.Add(Me.txtpbajas)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.btnpmantos)
        Me.Controls.Add(Me.txtpmantos)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnpsalas)
        Me.Controls.Add(Me.txtpsalas)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.tlbToolbar)
        Me.Name = "frmFormatos"
        Me.Text = "Formatos"
        Me.tlbToolbar.ResumeLayout(False)
        Me.tlbToolbar.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tlbToolbar As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbGuardar As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtpsalas As System.Windows.Forms.TextBox
    Friend WithEvents btnpsalas As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtpmantos As System.Windows.Forms.TextBox
    Friend WithEvents btnpmantos As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtpbajas As System.Windows.Forms.TextBox
    Friend WithEvents btnpbajas As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtpsalidas As System.Windows.Forms.TextBox
    Friend WithEvents btnpsalidas As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtentrega As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtautoriza As System.Windows.Forms.TextBox
    Friend WithEvents chkmx As System.Windows.Forms.CheckBox
    Friend WithEvents chkws As System.Windows.Forms.CheckBox
End Class
