' A Windows Forms dialog whose designer half declares its controls and disposes their container.
' Its fields read a stored language setting and a stored logo name from the per-user application
' settings, and it holds one AccesoBD instance. The constructor then calls InitializeComponent,
' which builds the controls.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmConfigDB
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes sure the base form's Dispose always runs, even if disposing the
        ' components throws.
        Try
            ' When disposing is False, the call comes from the finalizer, so managed components
            ' are left alone. The container can be Nothing if the designer never created one.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Button13 As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents TabPage7 As System.Windows.Forms.TabPage
    Friend WithEvents Button14 As System.Windows.Forms.Button
    Friend WithEvents txtcorreos As System.Windows.Forms.TextBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents tsbSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSep3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbSep4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TabPage8 As System.Windows.Forms.TabPage
    Friend WithEvents Button18 As System.Windows.Forms.Button
    Friend WithEvents Button17 As System.Windows.Forms.Button
    Friend WithEvents txtpbajas As System.Windows.Forms.TextBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Button15 As System.Windows.Forms.Button
    Friend WithEvents txtpsalidasala As System.Windows.Forms.TextBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Button16 As System.Windows.Forms.Button
    Friend WithEvents txtpsalidamanto As System.Windows.Forms.TextBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents TabPage9 As System.Windows.Forms.TabPage
    Friend WithEvents Button19 As System.Windows.Forms.Button
    Friend WithEvents txtactualiza As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents txtcorreos2 As System.Windows.Forms.TextBox
    Friend WithEvents Label36 As System.Windows.Forms.Label

    ''' <summary>
    ''' GetSetting looks up the "idioma" key under application "ControldeActivos", section
    ''' "General". It returns "ESPANOL" when no value has been saved.
    ''' </summary>
    Dim idioma As String = GetSetting("ControldeActivos", "General", "idioma", "ESPANOL")
    Dim AccesoSQL As New AccesoBD
    ''' <summary>
    ''' If no logo name has been stored, this is an empty string.
    ''' </summary>
    Dim nomImagen As String = GetSetting("ControldeActivos", "General", "logo", "")
    Dim dirImagen As String
    Dim valLogo As Integer = 0
    Dim dir2 As String
    Dim FlNm As String = ""

    ''' <summary>
    ''' The field initializers above, including both settings reads and the AccesoBD creation, run
    ''' before InitializeComponent. That means they cannot refer to any control.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
End Class
