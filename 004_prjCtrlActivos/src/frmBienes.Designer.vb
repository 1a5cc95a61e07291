<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBienes
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents cboFiltroEstado As System.Windows.Forms.ComboBox
	Public WithEvents cmdBusqueda As System.Windows.Forms.Button
	Public WithEvents txtBusqueda As System.Windows.Forms.TextBox
    Public WithEvents fraBusqueda As System.Windows.Forms.GroupBox
	Public WithEvents cboCategoBienes As System.Windows.Forms.ComboBox
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents txtObservaciones As System.Windows.Forms.TextBox
	Public WithEvents txtCodBarGob As System.Windows.Forms.TextBox
	Public WithEvents txtClave As System.Windows.Forms.TextBox
	Public WithEvents cboEstado As System.Windows.Forms.ComboBox
	Public WithEvents cmdCatEstado As System.Windows.Forms.Button
	Public WithEvents txtNoSerie As System.Windows.Forms.TextBox
	Public WithEvents txtModelo As System.Windows.Forms.TextBox
	Public WithEvents cboMarca As System.Windows.Forms.ComboBox
	Public WithEvents cmdCatMarca As System.Windows.Forms.Button
	Public WithEvents cboCategoria As System.Windows.Forms.ComboBox
	Public WithEvents txtDescripcion As System.Windows.Forms.TextBox
	Public WithEvents cmdCategoria As System.Windows.Forms.Button
	Public WithEvents _lblLabel_19 As System.Windows.Forms.Label
	Public WithEvents _lblLabel_18 As System.Windows.Forms.Label
	Public WithEvents _lblLabel_17 As System.Windows.Forms.Label
	Public WithEvents _lblLabel_16 As System.Windows.Forms.Label
	Public WithEvents _lblLabel_15 As System.Windows.Forms.Label
	Public WithEvents _lblLabel_12 As System.Windows.Forms.Label
	Public WithEvents _lblLabel_11 As System.Windows.Forms.Label
	Public WithEvents _lblLabel_10 As System.Windows.Forms.Label
	Public WithEvents _lblLabel_9 As System.Windows.Forms.Label
	Public WithEvents _lblLabel_7 As System.Windows.Forms.Label
	Public WithEvents _lblLabel_6 As System.Windows.Forms.Label
	Public WithEvents _lblLabel_5 As System.Windows.Forms.Label
	Public WithEvents _lblLabel_4 As System.Windows.Forms.Label
	Public WithEvents _lblLabel_3 As System.Windows.Forms.Label
	Public WithEvents _lblLabel_2 As System.Windows.Forms.Label
	Public WithEvents _lblLabel_1 As System.Windows.Forms.Label
	Public WithEvents _lblLabel_0 As System.Windows.Forms.Label
	Public WithEvents grdGrid As AxMSFlexGridLib.AxMSFlexGrid
	Public WithEvents fraListaBienes As System.Windows.Forms.GroupBox
	Public WithEvents ImageList1 As System.Windows.Forms.ImageList
	Public WithEvents tlbToolbar As System.Windows.Forms.ToolStrip
	Public WithEvents _lblLabel_13 As System.Windows.Forms.Label
	Public WithEvents tsbNuevo As System.Windows.Forms.ToolStripButton
	Public WithEvents tsbGuardar As System.Windows.Forms.ToolStripButton
	Public WithEvents tsbModificar As System.Windows.Forms.ToolStripButton
	Public WithEvents tsbEliminar As System.Windows.Forms.ToolStripButton
	Public WithEvents tsbSep1 As System.Windows.Forms.ToolStripSeparator
	Public WithEvents tsbEtiqueta As System.Windows.Forms.ToolStripButton
	Public WithEvents tsbSep2 As System.Windows.Forms.ToolStripSeparator
	Public WithEvents tsbResguardo As System.Windows.Forms.ToolStripButton
	Public WithEvents tsbSep3 As System.Windows.Forms.ToolStripSeparator
	Public WithEvents tsbSalir As System.Windows.Forms.ToolStripButton
	Public WithEvents tsbSep4 As System.Windows.Forms.ToolStripSeparator
	Public WithEvents dtFecha As System.Windows.Forms.DateTimePicker
	Public WithEvents cboDisponibles As System.Windows.Forms.ComboBox
    Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents tsbCancelar As System.Windows.Forms.ToolStripButton
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents lblId As System.Windows.Forms.Label
	Public WithEvents chkDisponible As System.Windows.Forms.CheckBox
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents txtCantidad As System.Windows.Forms.TextBox
	Public WithEvents cmdLeer As System.Windows.Forms.Button
	Public WithEvents Winsock1 As AxMSWinsockLib.AxWinsock
    Public WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
	Public WithEvents cboGarantia As System.Windows.Forms.ComboBox
    Public WithEvents cboEmpleado As System.Windows.Forms.ComboBox
    Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents ntxtCosto As System.Windows.Forms.NumericUpDown
    Public WithEvents cmdUbicacion As System.Windows.Forms.Button
    Public WithEvents cboUbicacion As System.Windows.Forms.ComboBox
    Public WithEvents txtInventarioAnt As System.Windows.Forms.TextBox
	Public WithEvents txtNoActivo As System.Windows.Forms.TextBox
    Public WithEvents txtCentroCostos As System.Windows.Forms.TextBox
    Public WithEvents txtCodigoEntidad As System.Windows.Forms.TextBox
    Public WithEvents txtPiso As System.Windows.Forms.TextBox
    Public WithEvents txtNoCompañia As System.Windows.Forms.TextBox
    Public WithEvents Label13 As System.Windows.Forms.Label
    Public WithEvents Label14 As System.Windows.Forms.Label
    Public WithEvents Label15 As System.Windows.Forms.Label
    Public WithEvents Label16 As System.Windows.Forms.Label
    Public WithEvents Label17 As System.Windows.Forms.Label
	Public WithEvents Label18 As System.Windows.Forms.Label
	Public WithEvents Label19 As System.Windows.Forms.Label
    Public WithEvents grpDatosBien As System.Windows.Forms.GroupBox
    Public WithEvents cmdColor As System.Windows.Forms.Button
    Public WithEvents cmdMaterial As System.Windows.Forms.Button
    Public WithEvents cboMaterial As System.Windows.Forms.ComboBox
	Public WithEvents cboColor As System.Windows.Forms.ComboBox
    Public WithEvents grpDatosContables As System.Windows.Forms.GroupBox
    Public WithEvents dtFechaInicioDepreciacion As System.Windows.Forms.DateTimePicker
    Public WithEvents dtFechaAdquisicion As System.Windows.Forms.DateTimePicker
    Public WithEvents txtValorEnLibros As System.Windows.Forms.TextBox
    Public WithEvents txtDepreciacionPeriodo As System.Windows.Forms.TextBox
    Public WithEvents Label35 As System.Windows.Forms.Label
    Public WithEvents Label36 As System.Windows.Forms.Label
    Public WithEvents txtDepreciacionAñoAnterior As System.Windows.Forms.TextBox
    Public WithEvents txtDepreciacionAcumulada As System.Windows.Forms.TextBox
    Public WithEvents txtCodigoDistribucionContable As System.Windows.Forms.TextBox
    Public WithEvents txtVidaEnMesesPorAmortizar As System.Windows.Forms.TextBox
    Public WithEvents txtMesesAcumulados As System.Windows.Forms.TextBox
	Public WithEvents txtMesesVidaUtilTotal As System.Windows.Forms.TextBox
    Public WithEvents txtPorcDepreciacion As System.Windows.Forms.TextBox
    Public WithEvents txtTipoDepreciacion As System.Windows.Forms.TextBox
    Public WithEvents Label25 As System.Windows.Forms.Label
    Public WithEvents Label26 As System.Windows.Forms.Label
    Public WithEvents Label27 As System.Windows.Forms.Label
    Public WithEvents Label28 As System.Windows.Forms.Label
    Public WithEvents Label29 As System.Windows.Forms.Label
    Public WithEvents Label30 As System.Windows.Forms.Label
    Public WithEvents Label32 As System.Windows.Forms.Label
    Public WithEvents Label33 As System.Windows.Forms.Label
	Public WithEvents Label34 As System.Windows.Forms.Label
    Public WithEvents txtConvenioAdquisicion As System.Windows.Forms.TextBox
    Public WithEvents txtNoProveedor As System.Windows.Forms.TextBox
    Public WithEvents txtNoFactura As System.Windows.Forms.TextBox
    Public WithEvents txtActivoPadre As System.Windows.Forms.TextBox
    Public WithEvents Label20 As System.Windows.Forms.Label
    Public WithEvents Label21 As System.Windows.Forms.Label
    Public WithEvents Label22 As System.Windows.Forms.Label
    Public WithEvents Label23 As System.Windows.Forms.Label
    Public WithEvents Label24 As System.Windows.Forms.Label
    Public WithEvents Label37 As System.Windows.Forms.Label
    Public WithEvents Label38 As System.Windows.Forms.Label
    Public WithEvents Label39 As System.Windows.Forms.Label
    Public WithEvents Label65 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents cboStatusActivo As System.Windows.Forms.ComboBox
    Public WithEvents Label7 As System.Windows.Forms.Label
	Public WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Public WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Public WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Public WithEvents tcboCategoBienes As System.Windows.Forms.ToolStripComboBox
    Public WithEvents ToolStripLabel3 As System.Windows.Forms.ToolStripLabel
    Public WithEvents tcboDisponibles As System.Windows.Forms.ToolStripComboBox
    Public WithEvents ToolStripLabel4 As System.Windows.Forms.ToolStripLabel
    Public WithEvents tcboFiltroEstado As System.Windows.Forms.ToolStripComboBox
    Public WithEvents chkDatosContables As System.Windows.Forms.CheckBox
    Public WithEvents ntxtValorEnLibros As System.Windows.Forms.NumericUpDown
#End Region
End Class
