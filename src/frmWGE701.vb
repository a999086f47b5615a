' Holds the designer-declared controls and private state of an MDI child form: a Winsock ActiveX
' control for UDP, two timers, tab pages for four channels, and per-channel numeric editors. The
' constructor first builds the controls with InitializeComponent, then runs
' Form_Initialize_Renamed, and then attaches the form to frmMain and shows that parent. Dispose
' frees the designer's component container before the base form releases its handle and child
' controls.
Option Strict Off
Option Explicit On

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmWGE701
    Inherits System.Windows.Forms.Form

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        ' components stays Nothing when the designer added no container-owned components, so the
        ' check avoids a NullReferenceException; it is skipped when Disposing is False, as on the
        ' finalizer path, where managed objects must not be touched.
        If Disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' This runs on both paths, so the base form is always released even when there is no
        ' container.
        MyBase.Dispose(Disposing)
    End Sub

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents tmrProgress As System.Windows.Forms.Timer
    ''' <summary>
    ''' The ActiveX wrapper is declared WithEvents, so handler methods can use Handles clauses to
    ''' receive its socket events.
    ''' </summary>
    Public WithEvents SckUDP As AxMSWinsockLib.AxWinsock
    Public WithEvents tmrSendCmd As System.Windows.Forms.Timer
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents nUDEndFinal_C2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nUDEndInit_C2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents nUDEndFinal_C3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nUDEndInit_C3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents nUDEndFinal_C4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nUDEndInit_C4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents cmdUploadConfig As System.Windows.Forms.Button
    Friend WithEvents tabModbus As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents tabCanal1 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents tabCanal2 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents tabCanal3 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents tabCanal4 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents PanelControl2 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents PanelControl3 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents PanelControl4 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdInterfaces As System.Windows.Forms.Button
    Friend WithEvents tabGeneral As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents tabNetwork As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents tabGenModbus As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents tabSystem As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents TSL_InterfaceCard As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents TSL_Infomation As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents nUDOffset_cmd As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblMsgKeepAlive As System.Windows.Forms.Label
    Friend WithEvents lblKeepAlive As System.Windows.Forms.Label
    Friend WithEvents nUD_KeepAlive As System.Windows.Forms.NumericUpDown

    Private DiscoveryPort As Integer
    ''' <summary>
    ''' As a Const this value is fixed at compile time, unlike DiscoveryPort and ServerPort, which
    ''' start at 0 until assigned.
    ''' </summary>
    Private Const ResponsePort As Integer = 4048
    Private ServerIP As String
    Private ServerPort As Integer

    ''' <summary>
    ''' In VB.NET one As clause after several names types all of them, so all three fields are
    ''' String and start as Nothing.
    ''' </summary>
    Dim fstrIPAddressC, fstrMaskC, fstrGatewayC As String

    Dim nodx As TreeNode

    Dim msngStartTime As Single
    Const intSeconds As Short = 1

    Dim fblnDataArrivalState As Boolean = False

    Dim fintID As Integer = 0

    ''' <summary>
    ''' These arrays are declared without bounds, so each is Nothing until it is assigned or given
    ''' bounds with ReDim, and indexing it before then throws.
    ''' </summary>
    Dim ftxtTimeOut() As TextBox
    Dim fcmbParidade() As ComboBox
    Private fcmbFlagByPass() As ComboBox
    Dim fcmbBR() As ComboBox
    Private fnUDEndInit() As NumericUpDown
    Private fnUDEndFinal() As NumericUpDown
    Private fnUDOffsetCmd() As NumericUpDown
    Private fnUDKeepAlive() As NumericUpDown

    'Obs.: Group o preenchimento das variáveis VarAdress:
    Private fintVarAdress() As Integer

    'UPGRADE_NOTE: fintCTRLDATAARRIVED foi atualizado para fintCTRLDATAARRIVED_X. Clique aqui para obter mais informações: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
    Public fintCTRLDATAARRIVED_X As Integer = 0
    'UPGRADE_NOTE: fintCTRLDATAARRIVED foi atualizado para fintCTRLDATAARRIVED_Y. Clique aqui para obter mais informações: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
    Public fintCTRLDATAARRIVED_Y As Integer = 0

    'UPGRADE_ISSUE: struct Proportions incompatível não foi atualizado. Clique aqui para obter mais informações: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="FAE78A8D-8978-4FD4-8208-5B7324A8F795"'
    Private ProportionsArray() As CtrlProportions
    Private flngLeftCoord As Integer
    Dim noSelected As TreeNode

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
        ' This runs after InitializeComponent, so every control declared above already exists when
        ' it runs.
        Form_Initialize_Renamed()
        ' My.Forms returns the default frmMain instance and creates it if needed; setting
        ' MdiParent throws ArgumentException unless that form is an MDI container.
        MdiParent = My.Forms.frmMain
        ' Only the parent is shown here, so the child form must still be shown by whatever code
        ' creates it.
        My.Forms.frmMain.Show()
    End Sub
End Class
