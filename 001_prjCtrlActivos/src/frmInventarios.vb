' Declares the Windows Forms partial class that holds one field per control: tab pages, group
' boxes, data grids, several pairs of date pickers, a chart, radio buttons, check boxes, a
' progress bar and tool strip buttons, plus a few working fields for the rest of the class. Field
' initializers run first, so the AccesoBD instance already exists when the constructor body calls
' InitializeComponent. Control fields are Friend WithEvents, so handlers elsewhere in the class
' can bind to them with Handles clauses once they are assigned. Dispose releases the components
' container and then always hands off to the base form.
Imports System.Data.OleDb
Imports OpenNETCF
Imports OpenNETCF.ComponentModel
Imports OpenNETCF.Desktop.Communication
Imports System.Math
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.IO.Ports

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmInventarios
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend lets other code in the same assembly reach these controls directly; WithEvents means
    ''' that reassigning a field detaches any Handles-bound handlers from the old control and
    ''' attaches them to the new one, and while a field is Nothing no handler is attached.
    ''' </summary>
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents ChkEncontrados As System.Windows.Forms.CheckBox
    Friend WithEvents btnConsultar As System.Windows.Forms.Button
    Friend WithEvents ChkNoEncontrados As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dtf As System.Windows.Forms.DateTimePicker
    Friend WithEvents dti As System.Windows.Forms.DateTimePicker
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents lblEncontrados As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lblRegistros As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents lblNoEncontrados As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents cboFiltroColumna As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtBusqueda As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnExportar As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents dgvReporte2 As System.Windows.Forms.DataGridView
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents dtf2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents dti2 As System.Windows.Forms.DateTimePicker
    ''' <summary>
    ''' The Charting import lets this class refer to chart types from
    ''' System.Windows.Forms.DataVisualization without full qualification, although this field is
    ''' still declared with its full name.
    ''' </summary>
    Friend WithEvents Chart1 As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents lblInv As System.Windows.Forms.Label
    Friend WithEvents Pdff As System.Windows.Forms.RadioButton
    Friend WithEvents Excel As System.Windows.Forms.RadioButton
    Friend WithEvents radDesc As System.Windows.Forms.RadioButton
    Friend WithEvents radAreas As System.Windows.Forms.RadioButton
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents radgen As System.Windows.Forms.RadioButton
    Friend WithEvents radenc As System.Windows.Forms.RadioButton
    Friend WithEvents radnoe As System.Windows.Forms.RadioButton
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents dtf3 As System.Windows.Forms.DateTimePicker
    Friend WithEvents dti3 As System.Windows.Forms.DateTimePicker
    Friend WithEvents dgvReporte3 As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents chmarca As System.Windows.Forms.CheckBox
    Friend WithEvents chmodelo As System.Windows.Forms.CheckBox
    Friend WithEvents charea As System.Windows.Forms.CheckBox
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents dtfES As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtiES As System.Windows.Forms.DateTimePicker
    Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents ComboBox3 As System.Windows.Forms.ComboBox
    Friend WithEvents radTipoSalida As System.Windows.Forms.RadioButton
    Friend WithEvents radTipoConsulta As System.Windows.Forms.RadioButton
    Friend WithEvents pgb As System.Windows.Forms.ProgressBar
    Friend WithEvents lblTot As System.Windows.Forms.Label
    Friend WithEvents tsbSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSep3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents DGV As System.Windows.Forms.DataGridView
    Friend WithEvents comboano As System.Windows.Forms.ComboBox

    'Declarar variables y objetos
    Private AccesoSQL As New AccesoBD
    ''' <summary>
    ''' Dim at class level declares private fields. areas and datos are declared without bounds, so
    ''' they are Nothing until code assigns or ReDims them, and reading Length or an element before
    ''' then throws NullReferenceException. total starts at 0.
    ''' </summary>
    Dim areas() As String
    Dim datos() As Integer
    Dim total As Integer

    ''' <summary>
    ''' RutaHH starts as a non-Nothing string, whereas FlNm below starts as Nothing and must be
    ''' assigned before any instance method is called on it.
    ''' </summary>
    Private RutaHH As String = ""
    Dim FlNm As String

    ''' <summary>
    ''' When this body starts, field initializers such as the AccesoBD instance have already run.
    ''' InitializeComponent comes first so that any statement added after it finds the control
    ''' fields set.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes MyBase.Dispose run even if disposing the container throws, so the
        ' form's window handle and base resources are still released.
        Try
            ' Managed components are released only on the Dispose(True) path. On the finalizer
            ' path (disposing False) they may already have been finalized and are left alone.
            ' components is checked because it can be Nothing.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Passing disposing through lets the base form apply the same split between managed
            ' and unmanaged cleanup.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
