' Holds the designer-side part of a Windows Forms form: its check boxes, labels, buttons, path
' text box, progress bars and open-file dialog, plus form-level arrays and flags. The constructor
' builds the controls first, and Dispose releases the designer's component container before the
' base form cleans up.
Imports System.Data.SqlClient


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmImportarDB2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent must run first so every control field below is created before any other
    ''' form code touches it.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally guarantees the base form is disposed even if disposing the container throws.
        Try
            ' Managed components are released only on explicit disposal, not from the finalizer
            ' path, and the Nothing check covers a form without designer components.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses attach event handlers to these controls.
    ''' </summary>
    Friend WithEvents car As System.Windows.Forms.CheckBox
    Friend WithEvents cde As System.Windows.Forms.CheckBox
    Friend WithEvents cmo As System.Windows.Forms.CheckBox
    Friend WithEvents cma As System.Windows.Forms.CheckBox
    Friend WithEvents ccc As System.Windows.Forms.CheckBox
    Friend WithEvents cun As System.Windows.Forms.CheckBox
    Friend WithEvents cem As System.Windows.Forms.CheckBox
    Friend WithEvents cta As System.Windows.Forms.CheckBox
    Friend WithEvents cca As System.Windows.Forms.CheckBox
    Friend WithEvents ctp As System.Windows.Forms.CheckBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmdLimpiarDB As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lfImportarCatalogos As Button
    Friend WithEvents lblProgreso As Label
    Friend WithEvents lblStatus As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents cmdImportar As Button
    Friend WithEvents cmdBuscarArchivo As Button
    Friend WithEvents txtRuta As TextBox
    Friend WithEvents pgbProgreso As ProgressBar
    Friend WithEvents Label1 As Label
    Friend WithEvents pgb As ProgressBar
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents Button6 As Button

    Dim tipoerror As String = ""
    ''' <summary>
    ''' Declared without a size, these arrays stay Nothing until assigned, so indexing them earlier
    ''' throws.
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
    ''' Public, so code outside the form can read or set it before showing the form; it starts
    ''' False.
    ''' </summary>
    Public isbienes As Boolean = False

End Class
