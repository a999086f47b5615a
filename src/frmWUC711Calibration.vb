' Declares the controls of a calibration form as Friend WithEvents fields: a tab control with span
' and zero pages for 20 mA current channels, a group box per zero channel with a label, two text
' boxes and a button, PT100 current group boxes with a button and text box each, and login,
' serial-info, download and open controls. WithEvents lets handlers in the other part of this
' partial class bind through Handles clauses. The two GroupBox arrays at the end are plain fields,
' so their elements need AddHandler. The System.Management import brings WMI types into scope for
' this part of the class.
Imports System.Management

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWUC711Calibration
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these buttons are WithEvents fields, assigning a different Button to either one
    ''' detaches every Handles-bound handler from the old instance and attaches it to the new one.
    ''' </summary>
    Friend WithEvents cmdDownload As System.Windows.Forms.Button
    Friend WithEvents cmdAbrir As System.Windows.Forms.Button
    ''' <summary>
    ''' Despite the tab prefix, this is a TabControl and not a TabPage. It holds the span and zero
    ''' pages for the 20 mA current channels.
    ''' </summary>
    Friend WithEvents tabCorrente20mA As System.Windows.Forms.TabControl
    ''' <summary>
    ''' Both pages are WithEvents, so page events can be handled by name in a Handles clause without
    ''' any AddHandler call.
    ''' </summary>
    Friend WithEvents tabSpan20mA As System.Windows.Forms.TabPage
    Friend WithEvents tabZero20mA As System.Windows.Forms.TabPage
    ''' <summary>
    ''' The zero current channels use the same layout as the span channels, with their own
    ''' gbZeroCorrente20mV_C&lt;n&gt; group box for each of the sixteen channels.
    ''' </summary>
    Friend WithEvents gbZeroCorrente20mV_C1 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Label numbers follow no channel order. Label1 goes with C1, Label2 with C16, Label3 with C2
    ''' and Label5 with C15, so find a label through the field group it is declared with, not
    ''' through its number.
    ''' </summary>
    Friend WithEvents Label1 As System.Windows.Forms.Label
    ''' <summary>
    ''' Each zero channel n repeats one set of fields: a group box, a label,
    ''' txtZeroCorrenteAD_20mA_Cn, cmdZeroCorrente_20mA_Cn and txtZeroCorrente_20mA_Cn. The two text
    ''' boxes differ only by the AD part of their names. Renaming any of these fields also means
    ''' renaming it in every Handles clause that uses it, or the class stops compiling.
    ''' </summary>
    Friend WithEvents txtZeroCorrenteAD_20mA_C1 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' One handler can serve several of these per-channel buttons by listing each in a single
    ''' Handles clause and telling them apart through the sender argument.
    ''' </summary>
    Friend WithEvents cmdZeroCorrente_20mA_C1 As System.Windows.Forms.Button
    Friend WithEvents txtZeroCorrente_20mA_C1 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Channels are declared in pairs from both ends of the range: C1 then C16, C2 then C15, and so
    ''' on down to C6 then C11. Declaration order has no effect on tab order or on-screen layout,
    ''' which are set through control properties such as TabIndex and Location.
    ''' </summary>
    Friend WithEvents gbZeroCorrente20mV_C16 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtZeroCorrenteAD_20mA_C16 As System.Windows.Forms.TextBox
    Friend WithEvents cmdZeroCorrente_20mA_C16 As System.Windows.Forms.Button
    Friend WithEvents txtZeroCorrente_20mA_C16 As System.Windows.Forms.TextBox
    Friend WithEvents gbZeroCorrente20mV_C2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtZeroCorrenteAD_20mA_C2 As System.Windows.Forms.TextBox
    Friend WithEvents cmdZeroCorrente_20mA_C2 As System.Windows.Forms.Button
    Friend WithEvents txtZeroCorrente_20mA_C2 As System.Windows.Forms.TextBox
    Friend WithEvents gbZeroCorrente20mV_C15 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtZeroCorrenteAD_20mA_C15 As System.Windows.Forms.TextBox
    Friend WithEvents cmdZeroCorrente_20mA_C15 As System.Windows.Forms.Button
    Friend WithEvents txtZeroCorrente_20mA_C15 As System.Windows.Forms.TextBox
    Friend WithEvents gbZeroCorrente20mV_C3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtZeroCorrenteAD_20mA_C3 As System.Windows.Forms.TextBox
    Friend WithEvents cmdZeroCorrente_20mA_C3 As System.Windows.Forms.Button
    Friend WithEvents txtZeroCorrente_20mA_C3 As System.Windows.Forms.TextBox
    Friend WithEvents gbZeroCorrente20mV_C14 As System.Windows.Forms.GroupBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtZeroCorrenteAD_20mA_C14 As System.Windows.Forms.TextBox
    Friend WithEvents cmdZeroCorrente_20mA_C14 As System.Windows.Forms.Button
    Friend WithEvents txtZeroCorrente_20mA_C14 As System.Windows.Forms.TextBox
    Friend WithEvents gbZeroCorrente20mV_C4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents txtZeroCorrenteAD_20mA_C4 As System.Windows.Forms.TextBox
    Friend WithEvents cmdZeroCorrente_20mA_C4 As System.Windows.Forms.Button
    Friend WithEvents txtZeroCorrente_20mA_C4 As System.Windows.Forms.TextBox
    Friend WithEvents gbZeroCorrente20mV_C13 As System.Windows.Forms.GroupBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents txtZeroCorrenteAD_20mA_C13 As System.Windows.Forms.TextBox
    Friend WithEvents cmdZeroCorrente_20mA_C13 As System.Windows.Forms.Button
    Friend WithEvents txtZeroCorrente_20mA_C13 As System.Windows.Forms.TextBox
    Friend WithEvents gbZeroCorrente20mV_C5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents txtZeroCorrenteAD_20mA_C5 As System.Windows.Forms.TextBox
    Friend WithEvents cmdZeroCorrente_20mA_C5 As System.Windows.Forms.Button
    Friend WithEvents txtZeroCorrente_20mA_C5 As System.Windows.Forms.TextBox
    Friend WithEvents gbZeroCorrente20mV_C12 As System.Windows.Forms.GroupBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents txtZeroCorrenteAD_20mA_C12 As System.Windows.Forms.TextBox
    Friend WithEvents cmdZeroCorrente_20mA_C12 As System.Windows.Forms.Button
    Friend WithEvents txtZeroCorrente_20mA_C12 As System.Windows.Forms.TextBox
    Friend WithEvents gbZeroCorrente20mV_C6 As System.Windows.Forms.GroupBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents txtZeroCorrenteAD_20mA_C6 As System.Windows.Forms.TextBox
    Friend WithEvents cmdZeroCorrente_20mA_C6 As System.Windows.Forms.Button
    Friend WithEvents txtZeroCorrente_20mA_C6 As System.Windows.Forms.TextBox
    Friend WithEvents gbZeroCorrente20mV_C11 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' The PT100 current controls are declared in descending channel order, starting at C13 and
    ''' ending at C2. Each channel pairs a cmdCorrentePT100_Cn button with a txtCorrPT100_800_Cn
    ''' text box.
    ''' </summary>
    Friend WithEvents cmdCorrentePT100_C13 As System.Windows.Forms.Button
    Friend WithEvents txtCorrPT100_800_C13 As System.Windows.Forms.TextBox
    Friend WithEvents gbCurrPT100_C12 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' From C12 down to C4 the label number is the channel number plus 73: C12 gets Label85, C7
    ''' gets Label80 and C4 gets Label77. The rule breaks at C3 and C2, which would give Label76 and
    ''' Label75 but use Label8 and Label6, so label names cannot be computed from the channel
    ''' number.
    ''' </summary>
    Friend WithEvents Label85 As System.Windows.Forms.Label
    Friend WithEvents cmdCorrentePT100_C12 As System.Windows.Forms.Button
    Friend WithEvents txtCorrPT100_800_C12 As System.Windows.Forms.TextBox
    Friend WithEvents gbCurrPT100_C11 As System.Windows.Forms.GroupBox
    Friend WithEvents Label84 As System.Windows.Forms.Label
    Friend WithEvents cmdCorrentePT100_C11 As System.Windows.Forms.Button
    Friend WithEvents txtCorrPT100_800_C11 As System.Windows.Forms.TextBox
    Friend WithEvents gbCurrPT100_C10 As System.Windows.Forms.GroupBox
    Friend WithEvents Label83 As System.Windows.Forms.Label
    Friend WithEvents cmdCorrentePT100_C10 As System.Windows.Forms.Button
    Friend WithEvents txtCorrPT100_800_C10 As System.Windows.Forms.TextBox
    Friend WithEvents gbCurrPT100_C9 As System.Windows.Forms.GroupBox
    Friend WithEvents Label82 As System.Windows.Forms.Label
    Friend WithEvents cmdCorrentePT100_C9 As System.Windows.Forms.Button
    Friend WithEvents txtCorrPT100_800_C9 As System.Windows.Forms.TextBox
    Friend WithEvents gbCurrPT100_C8 As System.Windows.Forms.GroupBox
    Friend WithEvents Label81 As System.Windows.Forms.Label
    Friend WithEvents cmdCorrentePT100_C8 As System.Windows.Forms.Button
    Friend WithEvents txtCorrPT100_800_C8 As System.Windows.Forms.TextBox
    Friend WithEvents gbCurrPT100_C7 As System.Windows.Forms.GroupBox
    Friend WithEvents Label80 As System.Windows.Forms.Label
    Friend WithEvents cmdCorrentePT100_C7 As System.Windows.Forms.Button
    Friend WithEvents txtCorrPT100_800_C7 As System.Windows.Forms.TextBox
    Friend WithEvents gbCurrPT100_C6 As System.Windows.Forms.GroupBox
    Friend WithEvents Label79 As System.Windows.Forms.Label
    Friend WithEvents cmdCorrentePT100_C6 As System.Windows.Forms.Button
    Friend WithEvents txtCorrPT100_800_C6 As System.Windows.Forms.TextBox
    Friend WithEvents gbCurrPT100_C5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label78 As System.Windows.Forms.Label
    Friend WithEvents cmdCorrentePT100_C5 As System.Windows.Forms.Button
    Friend WithEvents txtCorrPT100_800_C5 As System.Windows.Forms.TextBox
    Friend WithEvents gbCurrPT100_C4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label77 As System.Windows.Forms.Label
    Friend WithEvents cmdCorrentePT100_C4 As System.Windows.Forms.Button
    Friend WithEvents txtCorrPT100_800_C4 As System.Windows.Forms.TextBox
    Friend WithEvents gbCurrPT100_C3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cmdCorrentePT100_C3 As System.Windows.Forms.Button
    Friend WithEvents txtCorrPT100_800_C3 As System.Windows.Forms.TextBox
    Friend WithEvents gbCurrPT100_C2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmdCorrentePT100_C2 As System.Windows.Forms.Button
    Friend WithEvents txtCorrPT100_800_C2 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Unlike tabCorrente20mA, which is a TabControl, tabOutrasEscalas is declared as a single
    ''' TabPage.
    ''' </summary>
    Friend WithEvents tabOutrasEscalas As System.Windows.Forms.TabPage
    ''' <summary>
    ''' The btn prefix here, against cmd on the download and open buttons, is only a naming
    ''' difference; both fields are ordinary Button instances.
    ''' </summary>
    Friend WithEvents btnADLogger As System.Windows.Forms.Button
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' lbInfoSerial is a Label, so it can only display text to the user and cannot take input.
    ''' </summary>
    Friend WithEvents lbInfoSerial As System.Windows.Forms.Label
    Friend WithEvents gbAcesso As System.Windows.Forms.GroupBox
    Friend WithEvents lblnomeCompleto As System.Windows.Forms.Label
    Friend WithEvents Label90 As System.Windows.Forms.Label
    ''' <summary>
    ''' The login controls sit in their own group box, separate from gbAcesso and from the
    ''' calibration group box gbCalibracao.
    ''' </summary>
    Friend WithEvents gbLogin As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Being WithEvents, btnLogin can have its Click handled through a Handles clause. The
    ''' credentials are then read from the text boxes declared just below it.
    ''' </summary>
    Friend WithEvents btnLogin As System.Windows.Forms.Button
    Friend WithEvents lblSenha As System.Windows.Forms.Label
    Friend WithEvents lblUsuario As System.Windows.Forms.Label
    ''' <summary>
    ''' txtSenha is declared as an ordinary TextBox. Whether its input is masked depends on
    ''' properties such as PasswordChar or UseSystemPasswordChar, not on this declaration.
    ''' </summary>
    Friend WithEvents txtSenha As System.Windows.Forms.TextBox
    Friend WithEvents txtUsuario As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Private String array that is Nothing until assigned. After a ReDim without Preserve, every
    ''' element is Nothing, not an empty string, so callers must test for Nothing before using an
    ''' entry.
    ''' </summary>
    Dim fstrDwlFileDefaultDM() As String
    ''' <summary>
    ''' Declared with Dim rather than WithEvents, because WithEvents cannot be used on an array.
    ''' Handles clauses therefore cannot reach group boxes through this array; events on its
    ''' elements need AddHandler.
    ''' </summary>
    Dim fArraygbBoxPT100() As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Like the PT100 array above, this is a plain array. Any event wiring for its elements has to
    ''' go through AddHandler, and the array is Nothing until it is assigned.
    ''' </summary>
    Dim fArraygbBoxCorrente() As System.Windows.Forms.GroupBox

End Class
