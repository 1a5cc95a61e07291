Partial Class frmPrincipalEx
    Inherits System.Windows.Forms.Form

    Friend WithEvents ToolStripSplitButton4 As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents catusuarios As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents catempleados As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents catconfigurar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents catimportar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbCatBienesBaja As System.Windows.Forms.ToolStripButton
    Friend WithEvents DuplicadosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbCatBienes As System.Windows.Forms.ToolStripButton
    Friend WithEvents UnidadesDeNEgocioPermitidasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblSistema As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EntradasDeFoliosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents lblpendientes As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EstadosGeneralesDeMovimientosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolPendientesUbicacion As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SalidasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EntradasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ResumenDePendientesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnconsultaperfiles As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReporteInventariosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents comboun As System.Windows.Forms.ComboBox
    Friend WithEvents ToolStripButton4 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbRefacciones As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents btnequipos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btn186 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btn300 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btn187 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btn188 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btn189 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btn301 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btn302 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btn303 As System.Windows.Forms.ToolStripMenuItem
End Class
