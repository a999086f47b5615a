Partial Class frmWMT305_Config
    Inherits System.Windows.Forms.Form

    Friend WithEvents tabWMT305 As System.Windows.Forms.TabControl
    Friend WithEvents tabRetrans As System.Windows.Forms.TabPage
    Friend WithEvents gbTipoRetransmissao2 As System.Windows.Forms.GroupBox
    Friend WithEvents lblToolTipRetrans As System.Windows.Forms.Label

    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents cmbTRFaixa2 As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox15 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents nUD_ValorDeSeguranca As System.Windows.Forms.NumericUpDown
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents gbTipoRetransmissao1 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbTRReferencia1 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbTRFaixa1 As System.Windows.Forms.ComboBox
    Friend WithEvents nUDLowR1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblTRHighXS As System.Windows.Forms.Label
    Friend WithEvents lblTRHigh As System.Windows.Forms.Label
    Friend WithEvents nUDHighR1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents tabAlarmSaida As System.Windows.Forms.TabPage
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents gbAlarmes As System.Windows.Forms.GroupBox
    Friend WithEvents gbAlarme2 As System.Windows.Forms.GroupBox
    Public WithEvents Panel1 As System.Windows.Forms.Panel

    Friend WithEvents nUDAl2T2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Public WithEvents cmbAl2Rele As System.Windows.Forms.ComboBox
    Friend WithEvents nUpDowSetPoint2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblAl2Rele As System.Windows.Forms.Label
    Friend WithEvents lblSetPoint2 As System.Windows.Forms.Label
    Friend WithEvents nUDAl2T1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblTempoEspera2 As System.Windows.Forms.Label
    Friend WithEvents nUpDowHisterese2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblHisterese2 As System.Windows.Forms.Label
    Public WithEvents cmbAlarme2 As System.Windows.Forms.ComboBox
    Friend WithEvents lblCondAlarme2 As System.Windows.Forms.Label
    Friend WithEvents gbAlarme1 As System.Windows.Forms.GroupBox
    Public WithEvents picAlarm As System.Windows.Forms.Panel

    Friend WithEvents nUDAl1T2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Public WithEvents cmbAl1Rele As System.Windows.Forms.ComboBox
    Friend WithEvents lblAl1Rele As System.Windows.Forms.Label
    Friend WithEvents nUpDowSetPoint1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblSetPoint1 As System.Windows.Forms.Label
    Friend WithEvents nUDAl1T1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblTempoEspera1 As System.Windows.Forms.Label
    Friend WithEvents nUpDowHisterese1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblHisterese1 As System.Windows.Forms.Label
    Public WithEvents cmbAlarme1 As System.Windows.Forms.ComboBox
    Friend WithEvents lblCondAlarme1 As System.Windows.Forms.Label
    Friend WithEvents tabGeral As System.Windows.Forms.TabPage
    Friend WithEvents gbdNumPtsBrix As System.Windows.Forms.GroupBox
    Friend WithEvents cmdEnviarNumPtsFiltro As System.Windows.Forms.Button
    Friend WithEvents cmdLerNumPtsFiltro As System.Windows.Forms.Button
    Friend WithEvents nDUNumPtsFiltro As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtNumPtsFiltro As System.Windows.Forms.TextBox
    Friend WithEvents gbTempRef As System.Windows.Forms.GroupBox
    Friend WithEvents cmdEnviarTempRef As System.Windows.Forms.Button
    Friend WithEvents cmdLerTempRef As System.Windows.Forms.Button
    Friend WithEvents nUDTempRef As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtTempRef As System.Windows.Forms.TextBox
    Friend WithEvents gbdThresholdFiltro As System.Windows.Forms.GroupBox
    Friend WithEvents nDUThresholdFiltro As System.Windows.Forms.NumericUpDown
End Class
