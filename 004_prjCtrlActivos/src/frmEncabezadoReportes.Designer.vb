<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEncabezadoReportes
#Region "Código generado por el Diseñador de Windows Forms "
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()
    End Sub
    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents txtTexto4 As System.Windows.Forms.TextBox
    Public WithEvents txtTexto3 As System.Windows.Forms.TextBox
    Public WithEvents txtTexto2 As System.Windows.Forms.TextBox
    Public WithEvents txtTexto1 As System.Windows.Forms.TextBox
    Public WithEvents _lblLabel_3 As System.Windows.Forms.Label
    Public WithEvents _lblLabel_2 As System.Windows.Forms.Label
    Public WithEvents _lblLabel_1 As System.Windows.Forms.Label
    Public WithEvents _lblLabel_0 As System.Windows.Forms.Label
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents _lblLabel_4 As System.Windows.Forms.Label
    Public WithEvents lblLabel As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    'NOTA: el Diseñador de Windows Forms requiere el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEncabezadoReportes))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.txtTexto4 = New System.Windows.Forms.TextBox
        Me.txtTexto3 = New System.Windows.Forms.TextBox
        Me.txtTexto2 = New System.Windows.Forms.TextBox
        Me.txtTexto1 = New System.Windows.Forms.TextBox
        Me._lblLabel_3 = New System.Windows.Forms.Label
        Me._lblLabel_2 = New System.Windows.Forms.Label
        Me._lblLabel_1 = New System.Windows.Forms.Label
        Me._lblLabel_0 = New System.Windows.Forms.Label
        Me._lblLabel_4 = New System.Windows.Forms.Label
        Me.lblLabel = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(components)
        Me.cmdCancelar = New System.Windows.Forms.Button
        Me.ImageList1 = New System.Windows.Forms.ImageList(components)
        Me.cmdAceptar = New System.Windows.Forms.Button
        Me.Frame1.SuspendLayout()
        CType(Me.lblLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.txtTexto4)
        Me.Frame1.Controls.Add(Me.txtTexto3)
        Me.Frame1.Controls.Add(Me.txtTexto2)
        Me.Frame1.Controls.Add(Me.txtTexto1)
        Me.Frame1.Controls.Add(Me._lblLabel_3)
        Me.Frame1.Controls.Add(Me._lblLabel_2)
        Me.Frame1.Controls.Add(Me._lblLabel_1)
        Me.Frame1.Controls.Add(Me._lblLabel_0)
        Me.Frame1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(8, 8)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(721, 289)
        Me.Frame1.TabIndex = 0
        Me.Frame1.TabStop = False
        Me.Frame1.Text = " Encabezados"
        '
        'txtTexto4
        '
        Me.txtTexto4.AcceptsReturn = True
        Me.txtTexto4.BackColor = System.Drawing.SystemColors.Window
        Me.txtTexto4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTexto4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTexto4.Location = New System.Drawing.Point(16, 232)
        Me.txtTexto4.MaxLength = 0
        Me.txtTexto4.Multiline = True
        Me.txtTexto4.Name = "txtTexto4"
        Me.txtTexto4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTexto4.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtTexto4.Size = New System.Drawing.Size(689, 43)
        Me.txtTexto4.TabIndex = 3
        '
        'txtTexto3
        '
        Me.txtTexto3.AcceptsReturn = True
        Me.txtTexto3.BackColor = System.Drawing.SystemColors.Window
        Me.txtTexto3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTexto3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTexto3.Location = New System.Drawing.Point(16, 168)
        Me.txtTexto3.MaxLength = 0
        Me.txtTexto3.Multiline = True
        Me.txtTexto3.Name = "txtTexto3"
        Me.txtTexto3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTexto3.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtTexto3.Size = New System.Drawing.Size(689, 43)
        Me.txtTexto3.TabIndex = 2
        '
        'txtTexto2
        '
        Me.txtTexto2.AcceptsReturn = True
        Me.txtTexto2.BackColor = System.Drawing.SystemColors.Window
        Me.txtTexto2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTexto2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTexto2.Location = New System.Drawing.Point(16, 104)
        Me.txtTexto2.MaxLength = 0
        Me.txtTexto2.Multiline = True
        Me.txtTexto2.Name = "txtTexto2"
        Me.txtTexto2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTexto2.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtTexto2.Size = New System.Drawing.Size(689, 43)
        Me.txtTexto2.TabIndex = 1
        '
        'txtTexto1
        '
        Me.txtTexto1.AcceptsReturn = True
        Me.txtTexto1.BackColor = System.Drawing.SystemColors.Window
        Me.txtTexto1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTexto1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTexto1.Location = New System.Drawing.Point(16, 40)
        Me.txtTexto1.MaxLength = 0
        Me.txtTexto1.Multiline = True
        Me.txtTexto1.Name = "txtTexto1"
        Me.txtTexto1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTexto1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtTexto1.Size = New System.Drawing.Size(689, 43)
        Me.txtTexto1.TabIndex = 0
        '
        '_lblLabel_3
        '
        Me._lblLabel_3.AutoSize = True
        Me._lblLabel_3.BackColor = System.Drawing.SystemColors.Control
        Me._lblLabel_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLabel_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLabel.SetIndex(Me._lblLabel_3, CType(3, Short))
        Me._lblLabel_3.Location = New System.Drawing.Point(16, 216)
        Me._lblLabel_3.Name = "_lblLabel_3"
        Me._lblLabel_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblLabel_3.Size = New System.Drawing.Size(43, 13)
        Me._lblLabel_3.TabIndex = 7
        Me._lblLabel_3.Text = "Texto 4"
        '
        '_lblLabel_2
        '
        Me._lblLabel_2.AutoSize = True
        Me._lblLabel_2.BackColor = System.Drawing.SystemColors.Control
        Me._lblLabel_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLabel_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLabel.SetIndex(Me._lblLabel_2, CType(2, Short))
        Me._lblLabel_2.Location = New System.Drawing.Point(16, 152)
        Me._lblLabel_2.Name = "_lblLabel_2"
        Me._lblLabel_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblLabel_2.Size = New System.Drawing.Size(43, 13)
        Me._lblLabel_2.TabIndex = 5
        Me._lblLabel_2.Text = "Texto 3"
        '
        '_lblLabel_1
        '
        Me._lblLabel_1.AutoSize = True
        Me._lblLabel_1.BackColor = System.Drawing.SystemColors.Control
        Me._lblLabel_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLabel_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLabel.SetIndex(Me._lblLabel_1, CType(1, Short))
        Me._lblLabel_1.Location = New System.Drawing.Point(16, 88)
        Me._lblLabel_1.Name = "_lblLabel_1"
        Me._lblLabel_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblLabel_1.Size = New System.Drawing.Size(43, 13)
        Me._lblLabel_1.TabIndex = 3
        Me._lblLabel_1.Text = "Texto 2"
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
        Me._lblLabel_0.Size = New System.Drawing.Size(43, 13)
        Me._lblLabel_0.TabIndex = 1
        Me._lblLabel_0.Text = "Texto 1"
        '
        '_lblLabel_4
        '
        Me._lblLabel_4.AutoSize = True
        Me._lblLabel_4.BackColor = System.Drawing.SystemColors.Control
        Me._lblLabel_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLabel_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLabel.SetIndex(Me._lblLabel_4, CType(4, Short))
        Me._lblLabel_4.Location = New System.Drawing.Point(5, 304)
        Me._lblLabel_4.Name = "_lblLabel_4"
        Me._lblLabel_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblLabel_4.Size = New System.Drawing.Size(492, 13)
        Me._lblLabel_4.TabIndex = 9
        Me._lblLabel_4.Text = "Estos textos apareceran en este mismo orden en la parte superior de los reportes q" & _
            "ue genera el sistema"
        '
        'cmdCancelar
        '
        Me.cmdCancelar.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancelar.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancelar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancelar.ImageIndex = 1
        Me.cmdCancelar.ImageList = Me.ImageList1
        Me.cmdCancelar.Location = New System.Drawing.Point(636, 305)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancelar.Size = New System.Drawing.Size(93, 27)
        Me.cmdCancelar.TabIndex = 5
        Me.cmdCancelar.Text = "&Cancelar"
        Me.cmdCancelar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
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
        Me.cmdAceptar.Location = New System.Drawing.Point(537, 305)
        Me.cmdAceptar.Name = "cmdAceptar"
        Me.cmdAceptar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAceptar.Size = New System.Drawing.Size(93, 27)
        Me.cmdAceptar.TabIndex = 4
        Me.cmdAceptar.Text = "&Aceptar"
        Me.cmdAceptar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdAceptar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdAceptar.UseVisualStyleBackColor = False
        '
        'frmEncabezadoReportes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(739, 345)
        Me.Controls.Add(Me.cmdCancelar)
        Me.Controls.Add(Me.cmdAceptar)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me._lblLabel_4)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Location = New System.Drawing.Point(3, 29)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmEncabezadoReportes"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.Text = "Encabezado para los Reportes"
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        CType(Me.lblLabel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents cmdCancelar As System.Windows.Forms.Button
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Public WithEvents cmdAceptar As System.Windows.Forms.Button
#End Region
End Class
