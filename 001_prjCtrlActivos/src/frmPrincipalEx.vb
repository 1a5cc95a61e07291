' Declares fields for one part of a designer-generated main form: menu items and split buttons for
' its tool strip, plus form-level state. The DesignerGenerated attribute marks the class for the
' Windows Forms designer, and Partial lets other files of the same class create these controls and
' handle their events. Field initializers run when an instance is constructed. So idioma is read
' from the per-user Visual Basic program settings in the registry at that moment, and it falls
' back to ESPANOL when the key is absent.
Imports System.Data.SqlClient
Imports TortebexInfoSystem.tortebex.classes
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmPrincipalEx
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses elsewhere in the class bind to these items. Assigning a new
    ''' object to such a field moves its handlers from the old instance to the new one. Friend scope
    ''' lets other code in the same assembly reach each control.
    ''' </summary>
    Friend WithEvents ToolStripSeparator4 As Global.System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem32 As Global.System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSplitButton6 As Global.System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents cates As Global.System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btncambios As Global.System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnreg As Global.System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnsalida As Global.System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSplitButton7 As Global.System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents btnaut As Global.System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnpendiente As Global.System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem16 As Global.System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem21 As Global.System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem29 As Global.System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem27 As Global.System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem28 As Global.System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem30 As Global.System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem31 As Global.System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem33 As Global.System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem34 As Global.System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem35 As Global.System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem36 As Global.System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CatálogosToolStripMenuItem As Global.System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SerieToolStripMenuItem As Global.System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem37 As Global.System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem38 As Global.System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem39 As Global.System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem40 As Global.System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RefaccionesToolStripMenuItem As Global.System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ÓrdenesToolStripMenuItem As Global.System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CambioRefaccionesToolStripMenuItem As Global.System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CambioRelaciónManttoToolStripMenuItem As Global.System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReenviarToolStripMenuItem As Global.System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConfigurarToolStripMenuItem As Global.System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FormatosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReportesHistórico2023ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BúsquedaPorLineasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BúsquedaEspecíficaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' AppActiva starts False and is public, so any code holding the form can set or read it.
    ''' Nothing shown here changes it.
    ''' </summary>
    Public AppActiva As Boolean
    ''' <summary>
    ''' Point is a value type, so locLocation starts at (0, 0). Copying it into another variable and
    ''' changing X or Y there leaves this field unchanged.
    ''' </summary>
    Public locLocation As Point
    ''' <summary>
    ''' Dim at class level means Private, so idioma and parpadea are visible only inside this class,
    ''' unlike the public fields around them. idioma holds the idioma setting; parpadea starts as False.
    ''' </summary>
    Dim idioma As String = GetSetting("ControldeActivos", "General", "idioma", "ESPANOL")
    Dim parpadea As Boolean
    ''' <summary>
    ''' user and pass are Nothing until some caller assigns them, so code that reads them should
    ''' allow for that.
    ''' </summary>
    Public user As String
    Public pass As String

End Class
