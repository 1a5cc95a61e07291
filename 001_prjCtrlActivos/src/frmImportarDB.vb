' Declares a Windows Forms dialog: a progress bar, a grid, buttons, a text box and a set of check
' boxes, plus per-form string arrays and a public flag. The constructor builds the controls
' through InitializeComponent, and the Dispose override releases the component container before
' the base form cleans up.
Imports System.Data.OleDb
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Drawing.Printing
Imports System.Security.Cryptography
Imports System.Data.SqlClient
Imports System.Net.Mail

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmImportarDB
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handler methods attach through Handles clauses. Each of these fields stays
    ''' Nothing until InitializeComponent assigns it.
    ''' </summary>
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmdLimpiarDB As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents pgb As System.Windows.Forms.ProgressBar
    Friend WithEvents ctp As System.Windows.Forms.CheckBox
    Friend WithEvents cca As System.Windows.Forms.CheckBox
    Friend WithEvents cta As System.Windows.Forms.CheckBox
    Friend WithEvents ccc As System.Windows.Forms.CheckBox
    Friend WithEvents cun As System.Windows.Forms.CheckBox
    Friend WithEvents cem As System.Windows.Forms.CheckBox
    Friend WithEvents cde As System.Windows.Forms.CheckBox
    Friend WithEvents cmo As System.Windows.Forms.CheckBox
    Friend WithEvents cma As System.Windows.Forms.CheckBox
    Friend WithEvents cub As System.Windows.Forms.CheckBox
    Friend WithEvents cre As System.Windows.Forms.CheckBox
    Friend WithEvents car As System.Windows.Forms.CheckBox
    Friend WithEvents ces As System.Windows.Forms.CheckBox
    Friend WithEvents cpi As System.Windows.Forms.CheckBox
    Friend WithEvents ced As System.Windows.Forms.CheckBox
    Friend WithEvents cpu As System.Windows.Forms.CheckBox
    Friend WithEvents cfu As System.Windows.Forms.CheckBox
    Friend WithEvents cec As System.Windows.Forms.CheckBox
    Friend WithEvents ctodo As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents tsbSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSep3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Starting as an empty string rather than Nothing means string comparisons or concatenation on
    ''' it work before any assignment.
    ''' </summary>
    Dim tipoerror As String = ""
    ''' <summary>
    ''' Declared without a size, so the array is Nothing until code assigns one. Indexing it or
    ''' reading its Length before then throws a NullReferenceException. The same holds for the
    ''' arrays below.
    ''' </summary>
    Dim idMarcas() As String

    Dim idModelo() As String
    Dim idDescripcion() As String
    Dim idPiso() As String
    Dim idArea() As String
    Dim idTipoActivo() As String
    Dim idTipoPropiedad() As String
    Dim idCentroCostos() As String


    ''' <summary>
    ''' Public so code outside the form can set it before the form is shown. It is False unless set.
    ''' </summary>
    Public isbienes As Boolean = False

    ''' <summary>
    ''' InitializeComponent must run first, because every control field above is Nothing until it
    ''' executes.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes MyBase.Dispose run even if disposing the container throws.
        Try
            ' The container is released only on an explicit Dispose (disposing True), and only
            ' when it was created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
