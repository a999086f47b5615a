' A Windows Forms dialog that runs as an MDI child of frmMain, built as a designer-generated
' partial class. The constructor creates the controls with InitializeComponent, attaches the form
' to frmMain's default instance, shows that parent, and only then calls Sub_InicializaForm.
' Dispose releases the designer's component container before handing off to the base form. The
' controls are mostly declared WithEvents, so handler methods can bind to them through Handles
' clauses. Three Boolean flags and three Short fields hold state shared across the class; the
' flags start False and the Short fields start at zero.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmConfigWUI211
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
        ' Every control field is Nothing until InitializeComponent has run. Setting MdiParent only
        ' works if frmMain is an MDI container. frmMain is shown right after so the child has a
        ' visible parent window.
        Me.MdiParent = frmMain
        frmMain.Show()
        ' This runs last, so it can rely on every control existing and on the form already being
        ' parented.
        Call Sub_InicializaForm()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		' Disposing is True only for an explicit Dispose call, not finalization, so managed
		' components are released only in that case.
		If Disposing Then
			' The container stays Nothing when the designer placed no component that needs it.
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		' The base form is disposed on both paths, whatever the value of Disposing.
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	''' <summary>
	''' This is the only control field here without WithEvents, so no handler can bind to its events
	''' with Handles.
	''' </summary>
	Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents cmdDownload As System.Windows.Forms.Button
    Public WithEvents cmdUpload As System.Windows.Forms.Button
    Public WithEvents cmdOk As System.Windows.Forms.Button
    Public WithEvents cmbAlarme As System.Windows.Forms.ComboBox
    Public WithEvents picAlarm As System.Windows.Forms.Panel
    ''' <summary>
    ''' This is a wrapper around an ActiveX tab strip, not a native WinForms TabControl.
    ''' </summary>
    Public WithEvents tabAlarm As AxMSComctlLib.AxTabStrip
    Public WithEvents cmbPontoDecimal As System.Windows.Forms.ComboBox
    Public WithEvents cmbTipoSensor As System.Windows.Forms.ComboBox
    Public WithEvents fraInput As System.Windows.Forms.GroupBox
    Public WithEvents picConfig As System.Windows.Forms.Panel
    Public WithEvents tabConfig As AxMSComctlLib.AxTabStrip
    Public WithEvents imlCheckConfiguration As System.Windows.Forms.ImageList
#End Region

    ''' <summary>
    ''' These are Friend rather than Public, so they are reachable from anywhere in this assembly
    ''' but not outside it.
    ''' </summary>
    Friend WithEvents nUpDowOffSet As System.Windows.Forms.NumericUpDown
    Friend WithEvents nUpDowIndMin As System.Windows.Forms.NumericUpDown
    Friend WithEvents nUpDowIndMax As System.Windows.Forms.NumericUpDown
    Friend WithEvents nUpDowSetPoint As System.Windows.Forms.NumericUpDown
    Friend WithEvents nUpDowTEspera As System.Windows.Forms.NumericUpDown
    Friend WithEvents nUpDowHisterese As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblOffset As System.Windows.Forms.Label
    Friend WithEvents lblTipoSensor As System.Windows.Forms.Label
    Friend WithEvents lblIndicMax As System.Windows.Forms.Label
    Friend WithEvents lblPontoDecimal As System.Windows.Forms.Label
    Friend WithEvents lblIndicacaoMin As System.Windows.Forms.Label
    Friend WithEvents lblCondAlarme As System.Windows.Forms.Label
    Friend WithEvents lblHisterese As System.Windows.Forms.Label
    Friend WithEvents lblTempoEspera As System.Windows.Forms.Label
    Friend WithEvents lblSetPoint As System.Windows.Forms.Label
    Friend WithEvents gbSaida As System.Windows.Forms.GroupBox
    Friend WithEvents dgViewSaida As System.Windows.Forms.DataGridView
    ''' <summary>
    ''' The grid has one text column followed by two combo-box columns, and each cell value in the
    ''' combo columns must come from that column's item list.
    ''' </summary>
    Friend WithEvents Canal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Alarme_1 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents Alarme_2 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents gbTipoRetransmissao As System.Windows.Forms.GroupBox
    Friend WithEvents cmbTRReferencia As System.Windows.Forms.ComboBox
    Friend WithEvents cmbTRFaixa As System.Windows.Forms.ComboBox
    Friend WithEvents lblTRLow As System.Windows.Forms.Label
    Friend WithEvents lblTRHigh As System.Windows.Forms.Label
    Friend WithEvents gbRRemotaLocal As System.Windows.Forms.GroupBox
    Friend WithEvents gbCmds As System.Windows.Forms.GroupBox
    Friend WithEvents cmbRALAutoLocal As System.Windows.Forms.ComboBox
    Friend WithEvents nUpDwnLLow As System.Windows.Forms.NumericUpDown
    Friend WithEvents nUpDwnLHigh As System.Windows.Forms.NumericUpDown
    Friend WithEvents gbRetransAutLoc As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbVarredura As System.Windows.Forms.ComboBox
    Friend WithEvents lblVarredura As System.Windows.Forms.Label
    Friend WithEvents cmbCanalInicial As System.Windows.Forms.ComboBox
    Friend WithEvents lblCanalInicial As System.Windows.Forms.Label
    Friend WithEvents ContextMenuStrip_CopyPaste As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CopiarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ColarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ColarTodosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents gbModoRele As System.Windows.Forms.GroupBox
    Friend WithEvents cmdModoRele2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmdModoRele1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label

    ''' <summary>
    ''' This is the only state field that is Public, so code outside the form can read or set it.
    ''' </summary>
    Public fblnVemDoActivate As Boolean = False
    Private fblnVemDoOk As Boolean = False
    Private fblnVemClickEvent As Boolean = False
    ''' <summary>
    ''' These three Short fields start at zero until some method of the class assigns them.
    ''' </summary>
    Private fintCanalCopiado As Short = 0
    Private fintAlarmeCopiado As Short = 0
    Private fintCanalAnterior As Short = 0
End Class
