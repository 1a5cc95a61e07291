' A Windows Forms form holds four grid text columns, a text box, and fields for idEmpresa,
' idOrigen and the selected row. The designer builds the controls, and Dispose releases its
' component container before base disposal.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmEntradasRef
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Actualiza As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Cerrado As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Aviso As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idnueva As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox

    Public idEmpresa As String
    Public idOrigen As String
    Dim origen As String = ""
    Dim empresa As String = ""
    Dim filasel As Integer = 0
    Dim idselecv As String = ""

    ''' <summary>
    ''' InitializeComponent must run first, or the WithEvents control fields stay Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes MyBase.Dispose run even if disposing components throws.
        Try
            ' When disposing is False, managed components are left alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
