<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmRecepcionDeResguardo
    Inherits System.Windows.Forms.Form
#Region "Código generado por el Diseñador de Windows Forms "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'Llamada requerida por el Diseñador de Windows Forms.
		InitializeComponent()
    End Sub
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
    Public WithEvents tbToolbox As System.Windows.Forms.ToolStrip
    Public WithEvents cmdResetAuditoria As System.Windows.Forms.Button
    Public WithEvents cmdAgregarBienes As System.Windows.Forms.Button
    Public WithEvents cmdAuditoriaAutomatica As System.Windows.Forms.Button
    Public WithEvents cmdIgnorarBien As System.Windows.Forms.Button
    Public WithEvents cmdGenerarActas As System.Windows.Forms.Button
    Public WithEvents lblColorNoEncontrado As System.Windows.Forms.Label
    Public WithEvents lblColorNoCorrespondienteAsignado As System.Windows.Forms.Label
    Public WithEvents lblColorNoCorrespondienteNoAsignado As System.Windows.Forms.Label
    Public WithEvents lblColorAsignadoConCambiodeEstado As System.Windows.Forms.Label
    Public WithEvents lblColorAsignadoConCambiodeEstadoQueInactiva As System.Windows.Forms.Label
    Public WithEvents _lblLabel_2 As System.Windows.Forms.Label
    Public WithEvents _lblLabel_3 As System.Windows.Forms.Label
    Public WithEvents _lblLabel_5 As System.Windows.Forms.Label
    Public WithEvents _lblLabel_8 As System.Windows.Forms.Label
    Public WithEvents _lblLabel_9 As System.Windows.Forms.Label
    Public WithEvents grdGrid As AxMSFlexGridLib.AxMSFlexGrid
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents _SSTab1_TabPage0 As System.Windows.Forms.TabPage
    Public WithEvents SSTab1 As System.Windows.Forms.TabControl
    Public WithEvents _lblLabel_0 As System.Windows.Forms.Label
    Public WithEvents lblFuncionario As System.Windows.Forms.Label
	Public WithEvents frmResguardo As System.Windows.Forms.GroupBox
    Public WithEvents ImageList1 As System.Windows.Forms.ImageList
    'NOTA: el Diseñador de Windows Forms requiere el siguiente procedimiento
    'Puede modificarse utilizando el Diseñador de Windows Forms.
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRecepcionDeResguardo))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.tbToolbox = New System.Windows.Forms.ToolStrip
        Me.tsbSolventar = New System.Windows.Forms.ToolStripButton
        Me.tssSep1 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbObservacion = New System.Windows.Forms.ToolStripButton
        Me.tssSep2 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbSalir = New System.Windows.Forms.ToolStripButton
        Me.tssSep3 = New System.Windows.Forms.ToolStripSeparator
        Me.cmdResetAuditoria = New System.Windows.Forms.Button
        Me.cmdAgregarBienes = New System.Windows.Forms.Button
        Me.cmdAuditoriaAutomatica = New System.Windows.Forms.Button
        Me.cmdIgnorarBien = New System.Windows.Forms.Button
        Me.cmdGenerarActas = New System.Windows.Forms.Button
        Me.SSTab1 = New System.Windows.Forms.TabControl
        Me._SSTab1_TabPage0 = New System.Windows.Forms.TabPage
        Me.lblColorNoEncontrado = New System.Windows.Forms.Label
        Me.lblColorNoCorrespondienteAsignado = New System.Windows.Forms.Label
        Me.lblColorNoCorrespondienteNoAsignado = New System.Windows.Forms.Label
        Me.lblColorAsignadoConCambiodeEstado = New System.Windows.Forms.Label
        Me.lblColorAsignadoConCambiodeEstadoQueInactiva = New System.Windows.Forms.Label
        Me._lblLabel_2 = New System.Windows.Forms.Label
        Me._lblLabel_3 = New System.Windows.Forms.Label
        Me._lblLabel_5 = New System.Windows.Forms.Label
        Me._lblLabel_8 = New System.Windows.Forms.Label
        Me._lblLabel_9 = New System.Windows.Forms.Label
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.lblRecurrente = New System.Windows.Forms.Label
        Me.lblRealizadaMovil = New System.Windows.Forms.Label
        Me.lblEstado = New System.Windows.Forms.Label
        Me.lblDeSistema = New System.Windows.Forms.Label
        Me.lblIdFunSolventa = New System.Windows.Forms.Label
        Me.lblFechaAud = New System.Windows.Forms.Label
        Me.lblFechaProg = New System.Windows.Forms.Label
        Me.lblTipo = New System.Windows.Forms.Label
        Me.lblId = New System.Windows.Forms.Label
        Me.lblObservacion = New System.Windows.Forms.Label
        Me.lblIdResguardo = New System.Windows.Forms.Label
        Me.cboEstado = New System.Windows.Forms.ComboBox
        Me.grdGrid = New AxMSFlexGridLib.AxMSFlexGrid
        Me.frmResguardo = New System.Windows.Forms.GroupBox
        Me.cboFunRecibe = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblRecibe = New System.Windows.Forms.Label
        Me._lblLabel_0 = New System.Windows.Forms.Label
        Me.lblFuncionario = New System.Windows.Forms.Label
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.lblEstadoAuditoria = New System.Windows.Forms.Label
        Me.lblIdAuditoria = New System.Windows.Forms.Label
        Me.lstActas = New System.Windows.Forms.ListBox
        Me.tbToolbox.SuspendLayout()
        Me.SSTab1.SuspendLayout()
        Me._SSTab1_TabPage0.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.grdGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frmResguardo.SuspendLayout()
        Me.SuspendLayout()
        '
        'tbToolbox
        '
        Me.tbToolbox.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.tbToolbox.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbSolventar, Me.tssSep1, Me.tsbObservacion, Me.tssSep2, Me.tsbSalir, Me.tssSep3})
        Me.tbToolbox.Location = New System.Drawing.Point(0, 0)
        Me.tbToolbox.Name = "tbToolbox"
        Me.tbToolbox.Size = New System.Drawing.Size(855, 44)
        Me.tbToolbox.TabIndex = 27
        '
        'tsbSolventar
        '
        Me.tsbSolventar.Image = CType(resources.GetObject("tsbSolventar.Image"), System.Drawing.Image)
        Me.tsbSolventar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSolventar.Name = "tsbSolventar"
        Me.tsbSolventar.Size = New System.Drawing.Size(57, 41)
        Me.tsbSolventar.Text = "Solventar"
        Me.tsbSolventar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tssSep1
        '
        Me.tssSep1.Name = "tssSep1"
        Me.tssSep1.Size = New System.Drawing.Size(6, 44)
        '
        'tsbObservacion
        '
        Me.tsbObservacion.Image = CType(resources.GetObject("tsbObservacion.Image"), System.Drawing.Image)
        Me.tsbObservacion.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbObservacion.Name = "tsbObservacion"
        Me.tsbObservacion.Size = New System.Drawing.Size(71, 41)
        Me.tsbObservacion.Text = "Observacion"
        Me.tsbObservacion.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tssSep2
        '
        Me.tssSep2.Name = "tssSep2"
        Me.tssSep2.Size = New System.Drawing.Size(6, 44)
        '
        'tsbSalir
        '
        Me.tsbSalir.Image = CType(resources.GetObject("tsbSalir.Image"), System.Drawing.Image)
        Me.tsbSalir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSalir.Name = "tsbSalir"
        Me.tsbSalir.Size = New System.Drawing.Size(55, 41)
        Me.tsbSalir.Text = "    Salir    "
        Me.tsbSalir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tssSep3
        '
        Me.tssSep3.Name = "tssSep3"
        Me.tssSep3.Size = New System.Drawing.Size(6, 44)
        '
        'cmdResetAuditoria
        '
        Me.cmdResetAuditoria.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdResetAuditoria.BackColor = System.Drawing.SystemColors.Control
        Me.cmdResetAuditoria.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdResetAuditoria.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdResetAuditoria.Location = New System.Drawing.Point(177, 479)
        Me.cmdResetAuditoria.Name = "cmdResetAuditoria"
        Me.cmdResetAuditoria.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdResetAuditoria.Size = New System.Drawing.Size(163, 29)
        Me.cmdResetAuditoria.TabIndex = 26
        Me.cmdResetAuditoria.Text = "Reiniciar Auditoria"
        Me.cmdResetAuditoria.UseVisualStyleBackColor = False
        '
        'cmdAgregarBienes
        '
        Me.cmdAgregarBienes.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdAgregarBienes.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAgregarBienes.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAgregarBienes.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAgregarBienes.Location = New System.Drawing.Point(349, 479)
        Me.cmdAgregarBienes.Name = "cmdAgregarBienes"
        Me.cmdAgregarBienes.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAgregarBienes.Size = New System.Drawing.Size(163, 29)
        Me.cmdAgregarBienes.TabIndex = 25
        Me.cmdAgregarBienes.Text = "Agregar Bienes Extras"
        Me.cmdAgregarBienes.UseVisualStyleBackColor = False
        '
        'cmdAuditoriaAutomatica
        '
        Me.cmdAuditoriaAutomatica.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdAuditoriaAutomatica.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAuditoriaAutomatica.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAuditoriaAutomatica.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAuditoriaAutomatica.Location = New System.Drawing.Point(518, 479)
        Me.cmdAuditoriaAutomatica.Name = "cmdAuditoriaAutomatica"
        Me.cmdAuditoriaAutomatica.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAuditoriaAutomatica.Size = New System.Drawing.Size(163, 29)
        Me.cmdAuditoriaAutomatica.TabIndex = 24
        Me.cmdAuditoriaAutomatica.Text = "Auditorias Automaticas"
        Me.cmdAuditoriaAutomatica.UseVisualStyleBackColor = False
        '
        'cmdIgnorarBien
        '
        Me.cmdIgnorarBien.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdIgnorarBien.BackColor = System.Drawing.SystemColors.Control
        Me.cmdIgnorarBien.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdIgnorarBien.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdIgnorarBien.Location = New System.Drawing.Point(687, 479)
        Me.cmdIgnorarBien.Name = "cmdIgnorarBien"
        Me.cmdIgnorarBien.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdIgnorarBien.Size = New System.Drawing.Size(163, 29)
        Me.cmdIgnorarBien.TabIndex = 23
        Me.cmdIgnorarBien.Text = "Ignorar Bien"
        Me.cmdIgnorarBien.UseVisualStyleBackColor = False
        '
        'cmdGenerarActas
        '
        Me.cmdGenerarActas.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdGenerarActas.BackColor = System.Drawing.SystemColors.Control
        Me.cmdGenerarActas.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdGenerarActas.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdGenerarActas.Location = New System.Drawing.Point(8, 479)
        Me.cmdGenerarActas.Name = "cmdGenerarActas"
        Me.cmdGenerarActas.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdGenerarActas.Size = New System.Drawing.Size(163, 29)
        Me.cmdGenerarActas.TabIndex = 22
        Me.cmdGenerarActas.Text = "Acta Para Bienes Faltantes"
        Me.cmdGenerarActas.UseVisualStyleBackColor = False
        '
        'SSTab1
        '
        Me.SSTab1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.SSTab1.Controls.Add(Me._SSTab1_TabPage0)
        Me.SSTab1.ItemSize = New System.Drawing.Size(42, 18)
        Me.SSTab1.Location = New System.Drawing.Point(8, 121)
        Me.SSTab1.Name = "SSTab1"
        Me.SSTab1.SelectedIndex = 0
        Me.SSTab1.Size = New System.Drawing.Size(842, 351)
        Me.SSTab1.TabIndex = 7
        '
        '_SSTab1_TabPage0
        '
        Me._SSTab1_TabPage0.BackColor = System.Drawing.Color.Transparent
        Me._SSTab1_TabPage0.Controls.Add(Me.lblColorNoEncontrado)
        Me._SSTab1_TabPage0.Controls.Add(Me.lblColorNoCorrespondienteAsignado)
        Me._SSTab1_TabPage0.Controls.Add(Me.lblColorNoCorrespondienteNoAsignado)
        Me._SSTab1_TabPage0.Controls.Add(Me.lblColorAsignadoConCambiodeEstado)
        Me._SSTab1_TabPage0.Controls.Add(Me.lblColorAsignadoConCambiodeEstadoQueInactiva)
        Me._SSTab1_TabPage0.Controls.Add(Me._lblLabel_2)
        Me._SSTab1_TabPage0.Controls.Add(Me._lblLabel_3)
        Me._SSTab1_TabPage0.Controls.Add(Me._lblLabel_5)
        Me._SSTab1_TabPage0.Controls.Add(Me._lblLabel_8)
        Me._SSTab1_TabPage0.Controls.Add(Me._lblLabel_9)
        Me._SSTab1_TabPage0.Controls.Add(Me.Frame1)
        Me._SSTab1_TabPage0.Location = New System.Drawing.Point(4, 22)
        Me._SSTab1_TabPage0.Name = "_SSTab1_TabPage0"
        Me._SSTab1_TabPage0.Size = New System.Drawing.Size(834, 325)
        Me._SSTab1_TabPage0.TabIndex = 0
        Me._SSTab1_TabPage0.Text = "Detalle del Resguardo"
        Me._SSTab1_TabPage0.UseVisualStyleBackColor = True
        '
        'lblColorNoEncontrado
        '
        Me.lblColorNoEncontrado.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblColorNoEncontrado.BackColor = System.Drawing.Color.Red
        Me.lblColorNoEncontrado.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblColorNoEncontrado.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblColorNoEncontrado.Location = New System.Drawing.Point(5, 308)
        Me.lblColorNoEncontrado.Name = "lblColorNoEncontrado"
        Me.lblColorNoEncontrado.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblColorNoEncontrado.Size = New System.Drawing.Size(9, 9)
        Me.lblColorNoEncontrado.TabIndex = 10
        '
        'lblColorNoCorrespondienteAsignado
        '
        Me.lblColorNoCorrespondienteAsignado.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblColorNoCorrespondienteAsignado.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblColorNoCorrespondienteAsignado.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblColorNoCorrespondienteAsignado.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblColorNoCorrespondienteAsignado.Location = New System.Drawing.Point(97, 308)
        Me.lblColorNoCorrespondienteAsignado.Name = "lblColorNoCorrespondienteAsignado"
        Me.lblColorNoCorrespondienteAsignado.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblColorNoCorrespondienteAsignado.Size = New System.Drawing.Size(9, 9)
        Me.lblColorNoCorrespondienteAsignado.TabIndex = 11
        '
        'lblColorNoCorrespondienteNoAsignado
        '
        Me.lblColorNoCorrespondienteNoAsignado.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblColorNoCorrespondienteNoAsignado.BackColor = System.Drawing.Color.Teal
        Me.lblColorNoCorrespondienteNoAsignado.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblColorNoCorrespondienteNoAsignado.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblColorNoCorrespondienteNoAsignado.Location = New System.Drawing.Point(258, 308)
        Me.lblColorNoCorrespondienteNoAsignado.Name = "lblColorNoCorrespondienteNoAsignado"
        Me.lblColorNoCorrespondienteNoAsignado.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblColorNoCorrespondienteNoAsignado.Size = New System.Drawing.Size(9, 9)
        Me.lblColorNoCorrespondienteNoAsignado.TabIndex = 12
        '
        'lblColorAsignadoConCambiodeEstado
        '
        Me.lblColorAsignadoConCambiodeEstado.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblColorAsignadoConCambiodeEstado.BackColor = System.Drawing.Color.Blue
        Me.lblColorAsignadoConCambiodeEstado.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblColorAsignadoConCambiodeEstado.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblColorAsignadoConCambiodeEstado.Location = New System.Drawing.Point(432, 308)
        Me.lblColorAsignadoConCambiodeEstado.Name = "lblColorAsignadoConCambiodeEstado"
        Me.lblColorAsignadoConCambiodeEstado.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblColorAsignadoConCambiodeEstado.Size = New System.Drawing.Size(9, 9)
        Me.lblColorAsignadoConCambiodeEstado.TabIndex = 13
        '
        'lblColorAsignadoConCambiodeEstadoQueInactiva
        '
        Me.lblColorAsignadoConCambiodeEstadoQueInactiva.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblColorAsignadoConCambiodeEstadoQueInactiva.BackColor = System.Drawing.Color.Purple
        Me.lblColorAsignadoConCambiodeEstadoQueInactiva.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblColorAsignadoConCambiodeEstadoQueInactiva.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblColorAsignadoConCambiodeEstadoQueInactiva.Location = New System.Drawing.Point(605, 308)
        Me.lblColorAsignadoConCambiodeEstadoQueInactiva.Name = "lblColorAsignadoConCambiodeEstadoQueInactiva"
        Me.lblColorAsignadoConCambiodeEstadoQueInactiva.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblColorAsignadoConCambiodeEstadoQueInactiva.Size = New System.Drawing.Size(9, 9)
        Me.lblColorAsignadoConCambiodeEstadoQueInactiva.TabIndex = 14
        '
        '_lblLabel_2
        '
        Me._lblLabel_2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me._lblLabel_2.AutoSize = True
        Me._lblLabel_2.BackColor = System.Drawing.SystemColors.Control
        Me._lblLabel_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLabel_2.ForeColor = System.Drawing.Color.Red
        Me._lblLabel_2.Location = New System.Drawing.Point(13, 306)
        Me._lblLabel_2.Name = "_lblLabel_2"
        Me._lblLabel_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblLabel_2.Size = New System.Drawing.Size(78, 13)
        Me._lblLabel_2.TabIndex = 15
        Me._lblLabel_2.Text = "No encontrado"
        '
        '_lblLabel_3
        '
        Me._lblLabel_3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me._lblLabel_3.AutoSize = True
        Me._lblLabel_3.BackColor = System.Drawing.SystemColors.Control
        Me._lblLabel_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLabel_3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._lblLabel_3.Location = New System.Drawing.Point(106, 306)
        Me._lblLabel_3.Name = "_lblLabel_3"
        Me._lblLabel_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblLabel_3.Size = New System.Drawing.Size(146, 13)
        Me._lblLabel_3.TabIndex = 16
        Me._lblLabel_3.Text = "No correspondiente asignado"
        '
        '_lblLabel_5
        '
        Me._lblLabel_5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me._lblLabel_5.AutoSize = True
        Me._lblLabel_5.BackColor = System.Drawing.SystemColors.Control
        Me._lblLabel_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLabel_5.ForeColor = System.Drawing.Color.Blue
        Me._lblLabel_5.Location = New System.Drawing.Point(440, 306)
        Me._lblLabel_5.Name = "_lblLabel_5"
        Me._lblLabel_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblLabel_5.Size = New System.Drawing.Size(159, 13)
        Me._lblLabel_5.TabIndex = 17
        Me._lblLabel_5.Text = "Asignado con cambio de estado"
        '
        '_lblLabel_8
        '
        Me._lblLabel_8.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me._lblLabel_8.AutoSize = True
        Me._lblLabel_8.BackColor = System.Drawing.SystemColors.Control
        Me._lblLabel_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLabel_8.ForeColor = System.Drawing.Color.Purple
        Me._lblLabel_8.Location = New System.Drawing.Point(613, 306)
        Me._lblLabel_8.Name = "_lblLabel_8"
        Me._lblLabel_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblLabel_8.Size = New System.Drawing.Size(220, 13)
        Me._lblLabel_8.TabIndex = 20
        Me._lblLabel_8.Text = "Asignado con cambio de estado que inactiva"
        '
        '_lblLabel_9
        '
        Me._lblLabel_9.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me._lblLabel_9.AutoSize = True
        Me._lblLabel_9.BackColor = System.Drawing.SystemColors.Control
        Me._lblLabel_9.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLabel_9.ForeColor = System.Drawing.Color.Teal
        Me._lblLabel_9.Location = New System.Drawing.Point(265, 306)
        Me._lblLabel_9.Name = "_lblLabel_9"
        Me._lblLabel_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblLabel_9.Size = New System.Drawing.Size(161, 13)
        Me._lblLabel_9.TabIndex = 21
        Me._lblLabel_9.Text = "No correspondiente no asignado"
        '
        'Frame1
        '
        Me.Frame1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.GroupBox1)
        Me.Frame1.Controls.Add(Me.cboEstado)
        Me.Frame1.Controls.Add(Me.grdGrid)
        Me.Frame1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(8, 7)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(816, 293)
        Me.Frame1.TabIndex = 8
        Me.Frame1.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lblRecurrente)
        Me.GroupBox1.Controls.Add(Me.lblRealizadaMovil)
        Me.GroupBox1.Controls.Add(Me.lblEstado)
        Me.GroupBox1.Controls.Add(Me.lblDeSistema)
        Me.GroupBox1.Controls.Add(Me.lblIdFunSolventa)
        Me.GroupBox1.Controls.Add(Me.lblFechaAud)
        Me.GroupBox1.Controls.Add(Me.lblFechaProg)
        Me.GroupBox1.Controls.Add(Me.lblTipo)
        Me.GroupBox1.Controls.Add(Me.lblId)
        Me.GroupBox1.Controls.Add(Me.lblObservacion)
        Me.GroupBox1.Controls.Add(Me.lblIdResguardo)
        Me.GroupBox1.Location = New System.Drawing.Point(591, 46)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(131, 170)
        Me.GroupBox1.TabIndex = 29
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Visible = False
        '
        'lblRecurrente
        '
        Me.lblRecurrente.AutoSize = True
        Me.lblRecurrente.Location = New System.Drawing.Point(22, 133)
        Me.lblRecurrente.Name = "lblRecurrente"
        Me.lblRecurrente.Size = New System.Drawing.Size(60, 13)
        Me.lblRecurrente.TabIndex = 11
        Me.lblRecurrente.Text = "Recurrente"
        '
        'lblRealizadaMovil
        '
        Me.lblRealizadaMovil.AutoSize = True
        Me.lblRealizadaMovil.Location = New System.Drawing.Point(22, 146)
        Me.lblRealizadaMovil.Name = "lblRealizadaMovil"
        Me.lblRealizadaMovil.Size = New System.Drawing.Size(82, 13)
        Me.lblRealizadaMovil.TabIndex = 9
        Me.lblRealizadaMovil.Text = "Realizada Movil"
        '
        'lblEstado
        '
        Me.lblEstado.AutoSize = True
        Me.lblEstado.Location = New System.Drawing.Point(21, 94)
        Me.lblEstado.Name = "lblEstado"
        Me.lblEstado.Size = New System.Drawing.Size(40, 13)
        Me.lblEstado.TabIndex = 8
        Me.lblEstado.Text = "Estado"
        '
        'lblDeSistema
        '
        Me.lblDeSistema.AutoSize = True
        Me.lblDeSistema.Location = New System.Drawing.Point(21, 120)
        Me.lblDeSistema.Name = "lblDeSistema"
        Me.lblDeSistema.Size = New System.Drawing.Size(61, 13)
        Me.lblDeSistema.TabIndex = 7
        Me.lblDeSistema.Text = "De Sistema"
        '
        'lblIdFunSolventa
        '
        Me.lblIdFunSolventa.AutoSize = True
        Me.lblIdFunSolventa.Location = New System.Drawing.Point(21, 107)
        Me.lblIdFunSolventa.Name = "lblIdFunSolventa"
        Me.lblIdFunSolventa.Size = New System.Drawing.Size(82, 13)
        Me.lblIdFunSolventa.TabIndex = 6
        Me.lblIdFunSolventa.Text = "Id Fun Solventa"
        '
        'lblFechaAud
        '
        Me.lblFechaAud.AutoSize = True
        Me.lblFechaAud.Location = New System.Drawing.Point(21, 55)
        Me.lblFechaAud.Name = "lblFechaAud"
        Me.lblFechaAud.Size = New System.Drawing.Size(56, 13)
        Me.lblFechaAud.TabIndex = 5
        Me.lblFechaAud.Text = "FechaAud"
        '
        'lblFechaProg
        '
        Me.lblFechaProg.AutoSize = True
        Me.lblFechaProg.Location = New System.Drawing.Point(21, 81)
        Me.lblFechaProg.Name = "lblFechaProg"
        Me.lblFechaProg.Size = New System.Drawing.Size(59, 13)
        Me.lblFechaProg.TabIndex = 4
        Me.lblFechaProg.Text = "FechaProg"
        '
        'lblTipo
        '
        Me.lblTipo.AutoSize = True
        Me.lblTipo.Location = New System.Drawing.Point(21, 68)
        Me.lblTipo.Name = "lblTipo"
        Me.lblTipo.Size = New System.Drawing.Size(28, 13)
        Me.lblTipo.TabIndex = 3
        Me.lblTipo.Text = "Tipo"
        '
        'lblId
        '
        Me.lblId.AutoSize = True
        Me.lblId.Location = New System.Drawing.Point(21, 16)
        Me.lblId.Name = "lblId"
        Me.lblId.Size = New System.Drawing.Size(16, 13)
        Me.lblId.TabIndex = 2
        Me.lblId.Text = "Id"
        '
        'lblObservacion
        '
        Me.lblObservacion.AutoSize = True
        Me.lblObservacion.Location = New System.Drawing.Point(21, 42)
        Me.lblObservacion.Name = "lblObservacion"
        Me.lblObservacion.Size = New System.Drawing.Size(67, 13)
        Me.lblObservacion.TabIndex = 1
        Me.lblObservacion.Text = "Observacion"
        '
        'lblIdResguardo
        '
        Me.lblIdResguardo.AutoSize = True
        Me.lblIdResguardo.Location = New System.Drawing.Point(21, 29)
        Me.lblIdResguardo.Name = "lblIdResguardo"
        Me.lblIdResguardo.Size = New System.Drawing.Size(71, 13)
        Me.lblIdResguardo.TabIndex = 0
        Me.lblIdResguardo.Text = "Id Resguardo"
        '
        'cboEstado
        '
        Me.cboEstado.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEstado.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cboEstado.FormattingEnabled = True
        Me.cboEstado.Location = New System.Drawing.Point(172, 108)
        Me.cboEstado.Name = "cboEstado"
        Me.cboEstado.Size = New System.Drawing.Size(121, 21)
        Me.cboEstado.TabIndex = 22
        '
        'grdGrid
        '
        Me.grdGrid.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdGrid.Location = New System.Drawing.Point(8, 15)
        Me.grdGrid.Name = "grdGrid"
        Me.grdGrid.OcxState = CType(resources.GetObject("grdGrid.OcxState"), System.Windows.Forms.AxHost.State)
        Me.grdGrid.Size = New System.Drawing.Size(800, 270)
        Me.grdGrid.TabIndex = 9
        '
        'frmResguardo
        '
        Me.frmResguardo.BackColor = System.Drawing.SystemColors.Control
        Me.frmResguardo.Controls.Add(Me.cboFunRecibe)
        Me.frmResguardo.Controls.Add(Me.Label1)
        Me.frmResguardo.Controls.Add(Me.lblRecibe)
        Me.frmResguardo.Controls.Add(Me._lblLabel_0)
        Me.frmResguardo.Controls.Add(Me.lblFuncionario)
        Me.frmResguardo.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.frmResguardo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frmResguardo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frmResguardo.Location = New System.Drawing.Point(8, 55)
        Me.frmResguardo.Name = "frmResguardo"
        Me.frmResguardo.Padding = New System.Windows.Forms.Padding(0)
        Me.frmResguardo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frmResguardo.Size = New System.Drawing.Size(491, 57)
        Me.frmResguardo.TabIndex = 0
        Me.frmResguardo.TabStop = False
        Me.frmResguardo.Text = "Resguardo: Resguardo - 7"
        '
        'cboFunRecibe
        '
        Me.cboFunRecibe.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFunRecibe.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboFunRecibe.FormattingEnabled = True
        Me.cboFunRecibe.Location = New System.Drawing.Point(143, 31)
        Me.cboFunRecibe.Name = "cboFunRecibe"
        Me.cboFunRecibe.Size = New System.Drawing.Size(251, 21)
        Me.cboFunRecibe.TabIndex = 5
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(16, 34)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(112, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Funcionario Receptor:"
        '
        'lblRecibe
        '
        Me.lblRecibe.AutoSize = True
        Me.lblRecibe.BackColor = System.Drawing.SystemColors.Control
        Me.lblRecibe.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRecibe.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRecibe.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRecibe.Location = New System.Drawing.Point(140, 34)
        Me.lblRecibe.Name = "lblRecibe"
        Me.lblRecibe.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRecibe.Size = New System.Drawing.Size(92, 13)
        Me.lblRecibe.TabIndex = 3
        Me.lblRecibe.Text = "FUNCIONARIO"
        '
        '_lblLabel_0
        '
        Me._lblLabel_0.AutoSize = True
        Me._lblLabel_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblLabel_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLabel_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblLabel_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblLabel_0.Location = New System.Drawing.Point(16, 17)
        Me._lblLabel_0.Name = "_lblLabel_0"
        Me._lblLabel_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblLabel_0.Size = New System.Drawing.Size(118, 13)
        Me._lblLabel_0.TabIndex = 2
        Me._lblLabel_0.Text = "Funcionario Propietario:"
        '
        'lblFuncionario
        '
        Me.lblFuncionario.AutoSize = True
        Me.lblFuncionario.BackColor = System.Drawing.SystemColors.Control
        Me.lblFuncionario.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFuncionario.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFuncionario.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFuncionario.Location = New System.Drawing.Point(140, 17)
        Me.lblFuncionario.Name = "lblFuncionario"
        Me.lblFuncionario.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFuncionario.Size = New System.Drawing.Size(92, 13)
        Me.lblFuncionario.TabIndex = 1
        Me.lblFuncionario.Text = "FUNCIONARIO"
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ImageList1.Images.SetKeyName(0, "nuevo")
        Me.ImageList1.Images.SetKeyName(1, "observaciones")
        Me.ImageList1.Images.SetKeyName(2, "salir")
        '
        'lblEstadoAuditoria
        '
        Me.lblEstadoAuditoria.AutoSize = True
        Me.lblEstadoAuditoria.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEstadoAuditoria.Location = New System.Drawing.Point(504, 121)
        Me.lblEstadoAuditoria.Name = "lblEstadoAuditoria"
        Me.lblEstadoAuditoria.Size = New System.Drawing.Size(238, 17)
        Me.lblEstadoAuditoria.TabIndex = 28
        Me.lblEstadoAuditoria.Text = "Auditoria Pendiente Por Aclarar"
        '
        'lblIdAuditoria
        '
        Me.lblIdAuditoria.AutoSize = True
        Me.lblIdAuditoria.Location = New System.Drawing.Point(535, 63)
        Me.lblIdAuditoria.Name = "lblIdAuditoria"
        Me.lblIdAuditoria.Size = New System.Drawing.Size(60, 13)
        Me.lblIdAuditoria.TabIndex = 29
        Me.lblIdAuditoria.Text = "Id Auditoria"
        Me.lblIdAuditoria.Visible = False
        '
        'lstActas
        '
        Me.lstActas.FormattingEnabled = True
        Me.lstActas.Location = New System.Drawing.Point(617, 55)
        Me.lstActas.Name = "lstActas"
        Me.lstActas.Size = New System.Drawing.Size(145, 56)
        Me.lstActas.TabIndex = 30
        Me.lstActas.Visible = False
        '
        'frmRecepcionDeResguardo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(855, 514)
        Me.Controls.Add(Me.lstActas)
        Me.Controls.Add(Me.lblIdAuditoria)
        Me.Controls.Add(Me.lblEstadoAuditoria)
        Me.Controls.Add(Me.tbToolbox)
        Me.Controls.Add(Me.cmdResetAuditoria)
        Me.Controls.Add(Me.cmdAgregarBienes)
        Me.Controls.Add(Me.cmdAuditoriaAutomatica)
        Me.Controls.Add(Me.cmdIgnorarBien)
        Me.Controls.Add(Me.cmdGenerarActas)
        Me.Controls.Add(Me.SSTab1)
        Me.Controls.Add(Me.frmResguardo)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Location = New System.Drawing.Point(3, 29)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmRecepcionDeResguardo"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text = "Recepcion de Resguardo"
        Me.tbToolbox.ResumeLayout(False)
        Me.tbToolbox.PerformLayout()
        Me.SSTab1.ResumeLayout(False)
        Me._SSTab1_TabPage0.ResumeLayout(False)
        Me._SSTab1_TabPage0.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.grdGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frmResguardo.ResumeLayout(False)
        Me.frmResguardo.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tsbGuardar As System.Windows.Forms.ToolStripButton
    Friend WithEvents tssSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbObservacion As System.Windows.Forms.ToolStripButton
    Friend WithEvents tssSep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents tssSep3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lblEstadoAuditoria As System.Windows.Forms.Label
    Public WithEvents lblRecibe As System.Windows.Forms.Label
    Friend WithEvents cboEstado As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblIdResguardo As System.Windows.Forms.Label
    Friend WithEvents lblId As System.Windows.Forms.Label
    Friend WithEvents lblObservacion As System.Windows.Forms.Label
    Friend WithEvents lblFechaAud As System.Windows.Forms.Label
    Friend WithEvents lblFechaProg As System.Windows.Forms.Label
    Friend WithEvents lblTipo As System.Windows.Forms.Label
    Friend WithEvents lblEstado As System.Windows.Forms.Label
    Friend WithEvents lblDeSistema As System.Windows.Forms.Label
    Friend WithEvents lblIdFunSolventa As System.Windows.Forms.Label
    Friend WithEvents lblRecurrente As System.Windows.Forms.Label
    Friend WithEvents lblRealizadaMovil As System.Windows.Forms.Label
    Friend WithEvents tsbSolventar As System.Windows.Forms.ToolStripButton
    Friend WithEvents cboFunRecibe As System.Windows.Forms.ComboBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblIdAuditoria As System.Windows.Forms.Label
    Friend WithEvents lstActas As System.Windows.Forms.ListBox
#End Region
End Class
