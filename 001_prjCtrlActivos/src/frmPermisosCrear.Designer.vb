<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPermisosCrear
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPermisosCrear))
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.cmdAceptar = New System.Windows.Forms.Button()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AgregarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InsertarFullToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InsertarEnCadenaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EliminarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.dgvPermisos = New System.Windows.Forms.DataGridView()
        Me.chNombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.chDesc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmdMostrarPrincipal = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.dgvPermisos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdCancelar
        '
        Me.cmdCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancelar.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancelar.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancelar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancelar.ImageIndex = 1
        Me.cmdCancelar.ImageList = Me.ImageList1
        Me.cmdCancelar.Location = New System.Drawing.Point(703, 357)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancelar.Size = New System.Drawing.Size(105, 33)
        Me.cmdCancelar.TabIndex = 6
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
        Me.ImageList1.Images.SetKeyName(2, "Busqueda.ico")
        '
        'cmdAceptar
        '
        Me.cmdAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAceptar.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAceptar.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAceptar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAceptar.ImageIndex = 0
        Me.cmdAceptar.ImageList = Me.ImageList1
        Me.cmdAceptar.Location = New System.Drawing.Point(592, 357)
        Me.cmdAceptar.Name = "cmdAceptar"
        Me.cmdAceptar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAceptar.Size = New System.Drawing.Size(105, 33)
        Me.cmdAceptar.TabIndex = 5
        Me.cmdAceptar.Text = "&Aceptar"
        Me.cmdAceptar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdAceptar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdAceptar.UseVisualStyleBackColor = False
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AgregarToolStripMenuItem, Me.InsertarFullToolStripMenuItem, Me.InsertarEnCadenaToolStripMenuItem, Me.EliminarToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(171, 92)
        '
        'AgregarToolStripMenuItem
        '
        Me.AgregarToolStripMenuItem.Name = "AgregarToolStripMenuItem"
        Me.AgregarToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.AgregarToolStripMenuItem.Text = "Insertar"
        '
        'InsertarFullToolStripMenuItem
        '
        Me.InsertarFullToolStripMenuItem.Name = "InsertarFullToolStripMenuItem"
        Me.InsertarFullToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.InsertarFullToolStripMenuItem.Text = "Insertar full"
        '
        'InsertarEnCadenaToolStripMenuItem
        '
        Me.InsertarEnCadenaToolStripMenuItem.Name = "InsertarEnCadenaToolStripMenuItem"
        Me.InsertarEnCadenaToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.InsertarEnCadenaToolStripMenuItem.Text = "Insertar en cadena"
        '
        'EliminarToolStripMenuItem
        '
        Me.EliminarToolStripMenuItem.Name = "EliminarToolStripMenuItem"
        Me.EliminarToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.EliminarToolStripMenuItem.Text = "Eliminar"
        '
        'dgvPermisos
        '
        Me.dgvPermisos.AllowUserToDeleteRows = False
        Me.dgvPermisos.AllowUserToOrderColumns = True
        Me.dgvPermisos.AllowUserToResizeRows = False
        Me.dgvPermisos.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvPermisos.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvPermisos.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllHeaders
        Me.dgvPermisos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPermisos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.chNombre, Me.chDesc})
        Me.dgvPermisos.Location = New System.Drawing.Point(12, 12)
        Me.dgvPermisos.Name = "dgvPermisos"
        Me.dgvPermisos.Size = New System.Drawing.Size(796, 339)
        Me.dgvPermisos.TabIndex = 7
        '
        'chNombre
        '
        Me.chNombre.HeaderText = "Nombre"
        Me.chNombre.Name = "chNombre"
        '
        'chDesc
        '
        Me.chDesc.HeaderText = "Descripcion"
        Me.chDesc.Name = "chDesc"
        '
        'cmdMostrarPrincipal
        '
        Me.cmdMostrarPrincipal.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdMostrarPrincipal.Location = New System.Drawing.Point(12, 357)
        Me.cmdMostrarPrincipal.Name = "cmdMostrarPrincipal"
        Me.cmdMostrarPrincipal.Size = New System.Drawing.Size(150, 33)
        Me.cmdMostrarPrincipal.TabIndex = 8
        Me.cmdMostrarPrincipal.Text = "Mostrar frmPrincipalEx"
        Me.cmdMostrarPrincipal.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(354, 362)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 9
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'frmPermisosCrear
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(820, 402)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.cmdMostrarPrincipal)
        Me.Controls.Add(Me.dgvPermisos)
        Me.Controls.Add(Me.cmdCancelar)
        Me.Controls.Add(Me.cmdAceptar)
        Me.Name = "frmPermisosCrear"
        Me.Text = "Crear Permisos - TORTEBEX-3000"
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.dgvPermisos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents cmdCancelar As System.Windows.Forms.Button
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Public WithEvents cmdAceptar As System.Windows.Forms.Button
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents AgregarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EliminarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents dgvPermisos As System.Windows.Forms.DataGridView
    Friend WithEvents cmdMostrarPrincipal As System.Windows.Forms.Button
    Friend WithEvents chNombre As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents chDesc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents InsertarFullToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InsertarEnCadenaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Button1 As System.Windows.Forms.Button
End Class
