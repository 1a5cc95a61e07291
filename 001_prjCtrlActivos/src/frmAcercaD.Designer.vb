<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAcercaD
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.lblSoftware = New System.Windows.Forms.Label()
        Me.lblMyEmpresa = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblSoporte = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.lblSoftwareDetails = New System.Windows.Forms.Label()
        Me.lblSoporteDetails = New System.Windows.Forms.LinkLabel()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(263, 81)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(117, 13)
        Me.LinkLabel1.TabIndex = 19
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "www.tortebex-3000.example"
        '
        'lblSoftware
        '
        Me.lblSoftware.AutoSize = True
        Me.lblSoftware.Location = New System.Drawing.Point(263, 14)
        Me.lblSoftware.Name = "lblSoftware"
        Me.lblSoftware.Size = New System.Drawing.Size(52, 13)
        Me.lblSoftware.TabIndex = 18
        Me.lblSoftware.Text = "Software:"
        '
        'lblMyEmpresa
        '
        Me.lblMyEmpresa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMyEmpresa.Location = New System.Drawing.Point(9, 142)
        Me.lblMyEmpresa.Name = "lblMyEmpresa"
        Me.lblMyEmpresa.Size = New System.Drawing.Size(243, 60)
        Me.lblMyEmpresa.TabIndex = 16
        Me.lblMyEmpresa.Text = "TORTEBEX-3000 es una empresa que desarrolla sistemas de control de RFID para el con" & _
    "trol de inventarios, ganado, llantas, personas y vehículos. "
        Me.lblMyEmpresa.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(263, 59)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(33, 13)
        Me.Label4.TabIndex = 15
        Me.Label4.Text = "Web:"
        '
        'lblSoporte
        '
        Me.lblSoporte.AutoSize = True
        Me.lblSoporte.Location = New System.Drawing.Point(263, 103)
        Me.lblSoporte.Name = "lblSoporte"
        Me.lblSoporte.Size = New System.Drawing.Size(107, 13)
        Me.lblSoporte.TabIndex = 14
        Me.lblSoporte.Text = "Soporte en Software:"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.Image = My.Resources.Resources.steel
        Me.PictureBox1.Location = New System.Drawing.Point(11, 38)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(245, 60)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 13
        Me.PictureBox1.TabStop = False
        '
        'lblSoftwareDetails
        '
        Me.lblSoftwareDetails.AutoSize = True
        Me.lblSoftwareDetails.Location = New System.Drawing.Point(268, 37)
        Me.lblSoftwareDetails.Name = "lblSoftwareDetails"
        Me.lblSoftwareDetails.Size = New System.Drawing.Size(72, 13)
        Me.lblSoftwareDetails.TabIndex = 24
        Me.lblSoftwareDetails.Text = "Tortebex-Track"
        '
        'lblSoporteDetails
        '
        Me.lblSoporteDetails.AutoSize = True
        Me.lblSoporteDetails.Location = New System.Drawing.Point(263, 126)
        Me.lblSoporteDetails.Name = "lblSoporteDetails"
        Me.lblSoporteDetails.Size = New System.Drawing.Size(148, 13)
        Me.lblSoporteDetails.TabIndex = 26
        Me.lblSoporteDetails.TabStop = True
        Me.lblSoporteDetails.Text = "usuario.soporte@tortebex-3000.example"
        '
        'frmAcercaD
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(443, 204)
        Me.Controls.Add(Me.lblSoporteDetails)
        Me.Controls.Add(Me.lblSoftwareDetails)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.lblSoftware)
        Me.Controls.Add(Me.lblMyEmpresa)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lblSoporte)
        Me.Controls.Add(Me.PictureBox1)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(459, 243)
        Me.MinimumSize = New System.Drawing.Size(459, 243)
        Me.Name = "frmAcercaD"
        Me.Text = "Acerca de ..."
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents lblSoftware As System.Windows.Forms.Label
    Friend WithEvents lblMyEmpresa As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblSoporte As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblSoftwareDetails As System.Windows.Forms.Label
    Friend WithEvents lblSoporteDetails As System.Windows.Forms.LinkLabel
End Class
