Partial Class frmWUC401_Calibracao
    Inherits System.Windows.Forms.Form
#Region "Código gerado pelo Windows Form Designer"

    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtSpanPT100_AD75mV As System.Windows.Forms.TextBox
    Friend WithEvents cmdSpanPT100_620mV As System.Windows.Forms.Button
    Friend WithEvents txtSpanPT100_75mV As System.Windows.Forms.TextBox
    Friend WithEvents gbSpanPT100Linha As System.Windows.Forms.GroupBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents txtSpanPT100_AD35mV As System.Windows.Forms.TextBox
    Friend WithEvents cmdSpanPT100_1_Linha As System.Windows.Forms.Button
    Friend WithEvents txtSpanPT100_35mV As System.Windows.Forms.TextBox
    Friend WithEvents gbCorrPT100mAC1 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdCorrPT100mAC1 As System.Windows.Forms.Button
    Friend WithEvents txtCorrPT100_20mA As System.Windows.Forms.TextBox
    Friend WithEvents gbZeroEscalaPot As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtZero250Vcc As System.Windows.Forms.TextBox
    Friend WithEvents txtZero250Vca As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtZero5Aca As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtSpan250Vcc_AD As System.Windows.Forms.TextBox
    Friend WithEvents cmdSpan250Vcc As System.Windows.Forms.Button
    Friend WithEvents txtSpan250Vcc As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtSpan250Vca_AD As System.Windows.Forms.TextBox
    Friend WithEvents cmdSpan250Vca As System.Windows.Forms.Button
    Friend WithEvents txtSpan250Vca As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtSpan5Aca_AD As System.Windows.Forms.TextBox
    Friend WithEvents cmdSpan5Aca As System.Windows.Forms.Button
    Friend WithEvents txtSpan5Aca As System.Windows.Forms.TextBox
    Friend WithEvents gbZeroPT100Linha As System.Windows.Forms.GroupBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtZeroPT100_AD35mA As System.Windows.Forms.TextBox
    Friend WithEvents cmdZeroPT100_1_Linha As System.Windows.Forms.Button
    Friend WithEvents txtZeroPT100_35mA As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents gbCorrentePT100_800C As System.Windows.Forms.GroupBox
    Friend WithEvents cmdCorrPT100_800C As System.Windows.Forms.Button
    Friend WithEvents txtPT100_800C As System.Windows.Forms.TextBox
    Friend WithEvents cmdZeroWUC401_250Vca As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtSpanS2AnaCorrenteAD As System.Windows.Forms.TextBox
    Friend WithEvents txtSpanS2AnaCorrente As System.Windows.Forms.TextBox
    Friend WithEvents txtSpanS2AnaTensaoAD As System.Windows.Forms.TextBox
    Friend WithEvents cmdSpanS2AnaCorrente As System.Windows.Forms.Button
    Friend WithEvents txtSpanS2AnaTensao As System.Windows.Forms.TextBox
    Friend WithEvents cmdSpanS2AnaTensao As System.Windows.Forms.Button
    Friend WithEvents gbSaidaAnalogica As System.Windows.Forms.GroupBox
    Friend WithEvents txtSpanS1AnaCorrenteAD As System.Windows.Forms.TextBox
    Friend WithEvents txtSpanS1AnaCorrente As System.Windows.Forms.TextBox
    Friend WithEvents txtSpanS1AnaTensaoAD As System.Windows.Forms.TextBox
    Friend WithEvents cmdSpanS1AnaCorrente As System.Windows.Forms.Button
    Friend WithEvents txtSpanS1AnaTensao As System.Windows.Forms.TextBox
    Friend WithEvents cmdSpanS1AnaTensao As System.Windows.Forms.Button
    Friend WithEvents gbTemp As System.Windows.Forms.GroupBox
    Friend WithEvents txtPT100_1Temp_In As System.Windows.Forms.TextBox
    Friend WithEvents cmdPT100_1Temp As System.Windows.Forms.Button
    Friend WithEvents txtPT100_1Temp_Out As System.Windows.Forms.TextBox
#End Region

End Class
