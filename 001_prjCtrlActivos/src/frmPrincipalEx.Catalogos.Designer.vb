Partial Class frmPrincipalEx
    Inherits System.Windows.Forms.Form

    Friend WithEvents ssStatus As System.Windows.Forms.StatusStrip
    Friend WithEvents tsslblLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsslblUsuario As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsPrincipal As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lblUsuario As System.Windows.Forms.Label
    Friend WithEvents lblPermisos As System.Windows.Forms.Label
    Friend WithEvents tspAcercaDe As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbRegistrar As System.Windows.Forms.ToolStripButton
    Friend WithEvents separador3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents tsbCatCSesion As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblUnidadN As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsbCatalogos As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents catempresa As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents catun As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents catcc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents catca As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents catregiones As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents catubicacion As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents catedificio As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents catpiso As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents catdescripcion As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents catmarca As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents catmodelo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents catarea As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents catec As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents catestacion As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents catts As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents catpuestos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents catta As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cattp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSplitButton1 As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents catsincronizar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents catinventarios As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents catresguardos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents catincidencias As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSplitButton2 As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents catps As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents catcambios As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents catsv As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents catev As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents catpu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSplitButton3 As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents FoliosDeMovimientosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbCatTipoBaja As New System.Windows.Forms.ToolStripMenuItem With {.Name = "tsbCatTipoBaja", .Text = "Tipo de Baja"}
    Friend WithEvents tsbCatStatusBaja As New System.Windows.Forms.ToolStripMenuItem With {.Name = "tsbCatStatusBaja", .Text = "Status de Baja"}
    Friend WithEvents tsbPermisosCrear As New System.Windows.Forms.ToolStripMenuItem With {.Name = "tsbPermisosCrear", .Text = "Crear Permisos", .Tag = "180"}
    Friend WithEvents AltasMasivasToolStripMenuItem As New System.Windows.Forms.ToolStripMenuItem With {.Name = "AltasMasivasToolStripMenuItem", .Text = "Altas Masivas"}
    Friend WithEvents tsbFoliosFact As New System.Windows.Forms.ToolStripMenuItem With {.Name = "tsbFoliosFact", .Text = "Folios Facturados"}
    Friend WithEvents tsbSalidasProv As New System.Windows.Forms.ToolStripMenuItem With {.Name = "tsbSalidasProv", .Text = "Salidas a Proveedor"}
    Friend WithEvents tsbDemostracion As New System.Windows.Forms.ToolStripMenuItem With {.Name = "tsbDemostracion", .Text = "Demostración"}
    Friend WithEvents tsbEjemplos As New System.Windows.Forms.ToolStripMenuItem With {.Name = "tsbEjemplos", .Text = "Entradas y Salidas RFID"}
    Friend WithEvents tsbRealizarResguardo As New System.Windows.Forms.ToolStripMenuItem With {.Name = "tsbRealizarResguardo", .Text = "Realizar Resguardo"}
    Friend WithEvents tsbREgistro As New System.Windows.Forms.ToolStripMenuItem With {.Name = "tsbREgistro", .Text = "Registro RFID"}
    Friend WithEvents tsbSistemaAnterior As New System.Windows.Forms.ToolStripMenuItem With {.Name = "tsbSistemaAnterior", .Text = "Sistema anterior"}
End Class
