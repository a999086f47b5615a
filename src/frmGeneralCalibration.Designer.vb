Partial Class frmGeneralCalibration
    Inherits System.Windows.Forms.Form

    Friend WithEvents gbCalibracao As System.Windows.Forms.GroupBox
    Friend WithEvents cmdSpanPT100_350mV As System.Windows.Forms.Button
    Friend WithEvents cmdZero As System.Windows.Forms.Button
    Friend WithEvents txtSpan5V As System.Windows.Forms.TextBox
    Friend WithEvents txtSpan44mV As System.Windows.Forms.TextBox
    Friend WithEvents txtSpan88mV As System.Windows.Forms.TextBox
    Friend WithEvents txtSpan176mV As System.Windows.Forms.TextBox
    Friend WithEvents txtSpan10V As System.Windows.Forms.TextBox
    Friend WithEvents txtSpanSAnaCorrente As System.Windows.Forms.TextBox
    Friend WithEvents txtSpanPT100_350mV As System.Windows.Forms.TextBox
    Friend WithEvents txtTensaoRefAD As System.Windows.Forms.TextBox
    Friend WithEvents txtCorrPT100mAC1 As System.Windows.Forms.TextBox
    Friend WithEvents txtSpanSAnaTensao As System.Windows.Forms.TextBox
    Friend WithEvents cmdZeroSaidaAnalogica As System.Windows.Forms.Button
    Friend WithEvents cmdSpanSAnaCorrente As System.Windows.Forms.Button
    Friend WithEvents cmdSpanSAnaTensao As System.Windows.Forms.Button
    Friend WithEvents cmdCorrPT100mAC1 As System.Windows.Forms.Button
    Friend WithEvents cmdTensaoRefAD As System.Windows.Forms.Button
    Friend WithEvents cmdSpan176mV As System.Windows.Forms.Button
    Friend WithEvents cmdSpan88mV As System.Windows.Forms.Button
    Friend WithEvents cmdSpan44mV As System.Windows.Forms.Button
    Friend WithEvents cmdSpan5V As System.Windows.Forms.Button
    Friend WithEvents cmdZeroPT100_350mV As System.Windows.Forms.Button

    Private iL() As Integer = {1, 2, 3}

    Sub New()

        ' Esta chamada é exigida pelo Windows Form Designer.
        InitializeComponent()

        ' Adicione qualquer inicialização depois da chamada InitializeComponent().
        Me.MdiParent = frmMain
        frmMain.Show()

        'Idioma
        Sub_AtualizaLinguafrmGeneralCalibration()
    End Sub
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents cmdSalvar As System.Windows.Forms.Button
    Friend WithEvents cmdResetCalib As System.Windows.Forms.Button
    Friend WithEvents gbEscala As System.Windows.Forms.GroupBox
    Friend WithEvents gbEscala176mv As System.Windows.Forms.GroupBox
    Friend WithEvents gbEscala88mV As System.Windows.Forms.GroupBox
    Friend WithEvents gbEscala44mV As System.Windows.Forms.GroupBox
    Friend WithEvents gbEscala5V As System.Windows.Forms.GroupBox
    Friend WithEvents gbEscalaPT100350mV As System.Windows.Forms.GroupBox
    Friend WithEvents gbSaidaAnalogica As System.Windows.Forms.GroupBox
    Friend WithEvents txtZeroSaidaAna As System.Windows.Forms.TextBox
    Friend WithEvents gbTRefAD As System.Windows.Forms.GroupBox
    Friend WithEvents gbCorrPT100mAC1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents gbCorrPT100mAC6 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdCorrPT100mAC6 As System.Windows.Forms.Button
    Friend WithEvents txtCorrPT100mAC6 As System.Windows.Forms.TextBox
    Friend WithEvents gbCorrPT100mAC5 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdCorrPT100mAC5 As System.Windows.Forms.Button
    Friend WithEvents txtCorrPT100mAC5 As System.Windows.Forms.TextBox
    Friend WithEvents gbCorrPT100mAC4 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdCorrPT100mAC4 As System.Windows.Forms.Button
    Friend WithEvents txtCorrPT100mAC4 As System.Windows.Forms.TextBox
    Friend WithEvents gbCorrPT100mAC3 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdCorrPT100mAC3 As System.Windows.Forms.Button
    Friend WithEvents txtCorrPT100mAC3 As System.Windows.Forms.TextBox
    Friend WithEvents gbCorrPT100mAC2 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdCorrPT100mAC2 As System.Windows.Forms.Button
    Friend WithEvents txtCorrPT100mAC2 As System.Windows.Forms.TextBox
    Friend WithEvents gbCorrPT100mAC10 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdCorrPT100mAC10 As System.Windows.Forms.Button
    Friend WithEvents txtCorrPT100mAC10 As System.Windows.Forms.TextBox
End Class
