<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmWED701_Comm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' DesignerGenerated marks this as a Windows Forms designer class. These fields are its
    ''' controls and components, so renaming one means updating every place that refers to it.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmdTesteConexao As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtIPAtual As System.Windows.Forms.TextBox
    Friend WithEvents ImageList3 As System.Windows.Forms.ImageList
    Friend WithEvents MnuWED701_Animation As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MnuBaixarFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuDeletar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents gdbStatusLogR4 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdAquiR4Parar As System.Windows.Forms.Button
    Friend WithEvents lblStatusRegra4 As System.Windows.Forms.Label
    Friend WithEvents cmdAquiR4Iniciar As System.Windows.Forms.Button
    Friend WithEvents gbStatusR4 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetSRegra4 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents gdbStatusLogR3 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdAquiR3Parar As System.Windows.Forms.Button
    Friend WithEvents lblStatusRegra3 As System.Windows.Forms.Label
    Friend WithEvents cmdAquiR3Iniciar As System.Windows.Forms.Button
    Friend WithEvents gbStatusR3 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetSRegra3 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents gdbStatusLogR2 As System.Windows.Forms.GroupBox
    Friend WithEvents lblStatusRegra2 As System.Windows.Forms.Label
    Friend WithEvents cmdAquiR2Parar As System.Windows.Forms.Button
    Friend WithEvents gbStatusR2 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetSRegra2 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents cmdAquiR2Iniciar As System.Windows.Forms.Button
    Friend WithEvents gdbStatusLogR1 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdAquiR1Parar As System.Windows.Forms.Button
    Friend WithEvents cmdAquiR1Iniciar As System.Windows.Forms.Button
    Friend WithEvents lblStatusRegra1 As System.Windows.Forms.Label
    Friend WithEvents gbStatusR1 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetSRegra1 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents MnuBaixarTodos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuAbrirArqNotePad As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' DoWork runs on a thread-pool thread, so it must not touch this form's controls. Progress and
    ''' results should go through ReportProgress and RunWorkerCompleted, which are raised back on
    ''' the UI thread when the worker is started from it.
    ''' </summary>
    Friend WithEvents bgwThread_Comm_Baixar_WED701 As System.ComponentModel.BackgroundWorker

    'Variables para Trabalbar com  UDP
    Private DiscoveryPort As Integer
    ''' <summary>
    ''' This is a compile-time constant. DiscoveryPort and ServerPort have no initializer, so they
    ''' stay 0 until code assigns them.
    ''' </summary>
    Private Const ResponsePort As Integer = 4048   '//// EndPort of the sender
    ''' <summary>
    ''' This stays Nothing until assigned, so it must be set before any send that uses it.
    ''' </summary>
    Private ServerIP As String                    '//// SenderIP Define into Code
    Private ServerPort As Integer                '//// SenderPort Definr into Cod


    'Variable Module Config  
    Private fstrIPAddressC As String 'Variable teporaria
    Private fstrMaskC As String 'Variable temporaria
   
    'Variable Módulos
    Private nodx As TreeNode

    ''' <summary>
    ''' A Single keeps about seven significant digits. A value near 86,400 therefore resolves only
    ''' to about 1/128, so small differences from it lose precision.
    ''' </summary>
    Private msngStartTime As Single
    Private Const intSeconds As Short = 1

    ''' <summary>
    ''' These arrays are declared without a size and stay Nothing until assigned or ReDim'd, so
    ''' indexing them first throws NullReferenceException.
    ''' </summary>
    Private ftxtTimeOut() As TextBox
    Private fcmbParidade() As ComboBox
    Private fcmbBR() As ComboBox
    Private fnUDEndInit() As NumericUpDown
    Private fnUDEndFinal() As NumericUpDown

    'VETORES checkbox e Labels
    Private fchkRegrasDwl() As CheckBox
    'VETORES de Controle de regras
    Private fpicRegrasDwl_Ok() As PictureBox
    ''' <summary>
    ''' Four download indicators of each kind exist, picDwlRegra1 to 4 with _OK and _Err, alongside
    ''' chkRegra1 to 4. Like the arrays above, these stay Nothing until filled.
    ''' </summary>
    Private fpicRegrasDwl_Err() As PictureBox

    'VETORES de Controle de regras
    Private fpicRegrasUpl_Ok() As PictureBox
    ''' <summary>
    ''' The upload indicators follow the same four-rule layout, picUplRegra1 to 4 with _OK and _Err,
    ''' and are also Nothing until filled.
    ''' </summary>
    Private fpicRegrasUpl_Err() As PictureBox

    'Índice que identifica qual aquivo da lista de Aquivos foi selecionado para ações como Baixar e Excluir

    ' Index Retorno


    ' Variável para Proporionalidade do Controles
    Private ProportionsArray() As CtrlProportions

    Private flngLeftCoord As Integer

    ' Bits of gintOnLineStatus that the rules' download sets, as their upload does: online and
    ' the status polling of frmMain's WED701 worker.
    Private Const _ONLINE_STATUS_ON As Integer = gcstOnlineState
    Private Const _ONLINE_STATUS_WFT As Integer = gcstOLUpdateStatusAlarm
End Class
