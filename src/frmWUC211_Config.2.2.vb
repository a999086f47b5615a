Partial Public Class frmWUC211_Config
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container

        Dim resources As New System.ComponentModel.ComponentResourceManager(GetType(frmWUC211_Config))

        Dim DataGridViewCellStyle1 As DataGridViewCellStyle = New DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As DataGridViewCellStyle = New DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As DataGridViewCellStyle = New DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As DataGridViewCellStyle = New DataGridViewCellStyle

        Me.nUpDwnLLow1 = New System.Windows.Forms.NumericUpDown
        Me.tabWUI101 = New System.Windows.Forms.TabControl
        Me.tabEntrada = New System.Windows.Forms.TabPage
        Me.panelConfigCanal = New System.Windows.Forms.Panel
        Me.gbConfigRele = New System.Windows.Forms.GroupBox
        Me.configRele = New System.Windows.Forms.CheckBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.cmbTipoBurnOut = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.nUpDowBOHigh = New System.Windows.Forms.NumericUpDown
        Me.Label2 = New System.Windows.Forms.Label
        Me.nUpDowBOLow = New System.Windows.Forms.NumericUpDown
        Me.gbTempUnidades = New System.Windows.Forms.GroupBox
        Me.optTempK = New System.Windows.Forms.RadioButton
        Me.optTempF = New System.Windows.Forms.RadioButton
        Me.optTempC = New System.Windows.Forms.RadioButton
        Me.gbFiltro = New System.Windows.Forms.GroupBox
        Me.nUDFiltroEntrada = New System.Windows.Forms.NumericUpDown
        Me.fraInput = New System.Windows.Forms.GroupBox
        Me.nUpDowIndMin = New System.Windows.Forms.NumericUpDown
        Me.nUpDowIndMax = New System.Windows.Forms.NumericUpDown
        Me.lblIndicacaoMin = New System.Windows.Forms.Label
        Me.lblIndicMax = New System.Windows.Forms.Label
        Me.cmbPontoDecimal = New System.Windows.Forms.ComboBox
        Me.lblPontoDecimal = New System.Windows.Forms.Label
        Me.lblOffset = New System.Windows.Forms.Label
        Me.nUpDowOffSet = New System.Windows.Forms.NumericUpDown
        Me.lblTipoSensor = New System.Windows.Forms.Label
        Me.cmbTipoSensor = New System.Windows.Forms.ComboBox
        Me.gbTipoFreq = New System.Windows.Forms.GroupBox
        Me.gbFreqMax = New System.Windows.Forms.GroupBox
        Me.nUDEntradaFreqMin = New System.Windows.Forms.NumericUpDown
        Me.Label4 = New System.Windows.Forms.Label
        Me.nUDEntradaFreqMax = New System.Windows.Forms.NumericUpDown
        Me.lblHz = New System.Windows.Forms.Label
        Me.gbAlarme1 = New System.Windows.Forms.GroupBox
        Me.picAlarm = New System.Windows.Forms.Panel
        Me.nUpDowA1TEspera2 = New System.Windows.Forms.NumericUpDown
        Me.Label6 = New System.Windows.Forms.Label
        Me.nUpDowSetPoint1 = New System.Windows.Forms.NumericUpDown
        Me.lblSetPoint1 = New System.Windows.Forms.Label
        Me.nUpDowA1TEspera1 = New System.Windows.Forms.NumericUpDown
        Me.lblTempoEspera1 = New System.Windows.Forms.Label
        Me.nUpDowHisterese1 = New System.Windows.Forms.NumericUpDown
        Me.lblHisterese1 = New System.Windows.Forms.Label
        Me.cmbAlarme1 = New System.Windows.Forms.ComboBox
        Me.lblCondAlarme1 = New System.Windows.Forms.Label
        Me.tabRetrans = New System.Windows.Forms.TabPage
        Me.gbTipoRetransmissao2 = New System.Windows.Forms.GroupBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.nUpDwnSpan2 = New System.Windows.Forms.NumericUpDown
        Me.nUpDwnZero2 = New System.Windows.Forms.NumericUpDown
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.chkHabVS2 = New System.Windows.Forms.CheckBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.nUpDwnVSeg2High = New System.Windows.Forms.NumericUpDown
        Me.nUpDwnVSeg2Low = New System.Windows.Forms.NumericUpDown
        Me.nUpDwnLLow2 = New System.Windows.Forms.NumericUpDown
        Me.nUpDwnLHigh2 = New System.Windows.Forms.NumericUpDown
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.cmbTRReferencia2 = New System.Windows.Forms.ComboBox
        Me.cmbTRFaixa2 = New System.Windows.Forms.ComboBox
        Me.gbTipoRetransmissao1 = New System.Windows.Forms.GroupBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.nUpDwnSpan1 = New System.Windows.Forms.NumericUpDown
        Me.nUpDwnZero1 = New System.Windows.Forms.NumericUpDown
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.nUpDwnLHigh1 = New System.Windows.Forms.NumericUpDown
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.chkHabVS1 = New System.Windows.Forms.CheckBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.nUpDwnVSeg1High = New System.Windows.Forms.NumericUpDown
        Me.nUpDwnVSeg1Low = New System.Windows.Forms.NumericUpDown
        Me.lblTRLow = New System.Windows.Forms.Label
        Me.lblTRHigh = New System.Windows.Forms.Label
        Me.cmbTRReferencia1 = New System.Windows.Forms.ComboBox
        Me.cmbTRFaixa1 = New System.Windows.Forms.ComboBox
        Me.tabLin = New System.Windows.Forms.TabPage
        Me.cmdOrdenarDecrescenteLINOUT = New DevExpress.XtraEditors.SimpleButton
        Me.cmdOrdenarCrescenteLINOUT = New DevExpress.XtraEditors.SimpleButton
        Me.cmdOrdenarDecrescenteLININ = New DevExpress.XtraEditors.SimpleButton
        Me.cmdOrdenarCrescenteLININ = New DevExpress.XtraEditors.SimpleButton
        Me.cmdDelLine = New DevExpress.XtraEditors.SimpleButton
        Me.cmdAddLineDown = New DevExpress.XtraEditors.SimpleButton
        Me.cmd_MoveDownLine = New System.Windows.Forms.Button
        Me.cmd_MoveUPLine = New System.Windows.Forms.Button
        Me.dgViewLin = New System.Windows.Forms.DataGridView
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colLINI_XS = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colLINO_XS = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.chkHabilitaLin = New System.Windows.Forms.CheckBox
        Me.cmdfechar = New System.Windows.Forms.Button
        Me.errProvTextoIndicativo = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.gbLinAnaGrafico = New System.Windows.Forms.GroupBox
        Me.cmdLinAnaGrafico = New System.Windows.Forms.Button
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.radioFatorSubLINO = New System.Windows.Forms.RadioButton
        Me.radioFatorAdiLINO = New System.Windows.Forms.RadioButton
        Me.radioFatorMulLINO = New System.Windows.Forms.RadioButton
        Me.cmdFatorMulLINO = New System.Windows.Forms.Button
        Me.txtFatorMulLINO = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.gbFatorMulXS = New System.Windows.Forms.GroupBox
        Me.radioFatorSubLINI = New System.Windows.Forms.RadioButton
        Me.radioFatorAdiLINI = New System.Windows.Forms.RadioButton
        Me.radioFatorMulLINI = New System.Windows.Forms.RadioButton
        Me.cmdFatorMulLINI = New System.Windows.Forms.Button
        Me.txtFatorMulLINI = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        CType(Me.nUpDwnLLow1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabWUI101.SuspendLayout()
        Me.tabEntrada.SuspendLayout()
        Me.panelConfigCanal.SuspendLayout()
        Me.gbConfigRele.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.nUpDowBOHigh, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowBOLow, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbTempUnidades.SuspendLayout()
        Me.gbFiltro.SuspendLayout()
        CType(Me.nUDFiltroEntrada, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraInput.SuspendLayout()
        CType(Me.nUpDowIndMin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowIndMax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowOffSet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbTipoFreq.SuspendLayout()
        Me.gbFreqMax.SuspendLayout()
        CType(Me.nUDEntradaFreqMin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUDEntradaFreqMax, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbAlarme1.SuspendLayout()
        Me.picAlarm.SuspendLayout()
        CType(Me.nUpDowA1TEspera2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowSetPoint1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowA1TEspera1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowHisterese1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabRetrans.SuspendLayout()
        Me.gbTipoRetransmissao2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.nUpDwnSpan2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDwnZero2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox6.SuspendLayout()
        CType(Me.nUpDwnVSeg2High, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDwnVSeg2Low, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDwnLLow2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDwnLHigh2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbTipoRetransmissao1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.nUpDwnSpan1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDwnZero1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDwnLHigh1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.nUpDwnVSeg1High, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDwnVSeg1Low, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabLin.SuspendLayout()
        CType(Me.dgViewLin, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        CType(Me.errProvTextoIndicativo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbLinAnaGrafico.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.gbFatorMulXS.SuspendLayout()
        Me.SuspendLayout()
        '
        'nUpDwnLLow1
        '
        Me.nUpDwnLLow1.Location = New System.Drawing.Point(54, 148)
        Me.nUpDwnLLow1.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.nUpDwnLLow1.Minimum = New Decimal(New Integer() {9999, 0, 0, -2147483648})
        Me.nUpDwnLLow1.Name = "nUpDwnLLow1"
        Me.nUpDwnLLow1.Size = New System.Drawing.Size(73, 20)
        Me.nUpDwnLLow1.TabIndex = 10
        '
        'tabWUI101
        '
        Me.tabWUI101.Controls.Add(Me.tabEntrada)
        Me.tabWUI101.Controls.Add(Me.tabRetrans)
        Me.tabWUI101.Controls.Add(Me.tabLin)
        Me.tabWUI101.Location = New System.Drawing.Point(3, 3)
        Me.tabWUI101.Name = "tabWUI101"
        Me.tabWUI101.SelectedIndex = 0
        Me.tabWUI101.Size = New System.Drawing.Size(805, 427)
        Me.tabWUI101.TabIndex = 4
        '
        'tabEntrada
        '
        Me.tabEntrada.Controls.Add(Me.panelConfigCanal)
        Me.tabEntrada.Location = New System.Drawing.Point(4, 22)
        Me.tabEntrada.Name = "tabEntrada"
        Me.tabEntrada.Padding = New System.Windows.Forms.Padding(3)
        Me.tabEntrada.Size = New System.Drawing.Size(582, 401)
        Me.tabEntrada.TabIndex = 0
        Me.tabEntrada.Text = "Config Entrada"
        Me.tabEntrada.UseVisualStyleBackColor = True
        '
        'panelConfigCanal
        '
        Me.panelConfigCanal.BackColor = System.Drawing.Color.White
        Me.panelConfigCanal.Controls.Add(Me.gbConfigRele)
        Me.panelConfigCanal.Controls.Add(Me.GroupBox1)
        Me.panelConfigCanal.Controls.Add(Me.gbTempUnidades)
        Me.panelConfigCanal.Controls.Add(Me.gbFiltro)
        Me.panelConfigCanal.Controls.Add(Me.fraInput)
        Me.panelConfigCanal.Controls.Add(Me.gbTipoFreq)
        Me.panelConfigCanal.Controls.Add(Me.gbAlarme1)
        Me.panelConfigCanal.Location = New System.Drawing.Point(3, 6)
        Me.panelConfigCanal.Name = "panelConfigCanal"
        Me.panelConfigCanal.Size = New System.Drawing.Size(550, 379)
        Me.panelConfigCanal.TabIndex = 38
        '
        'gbConfigRele
        '
        Me.gbConfigRele.Controls.Add(Me.configRele)
        Me.gbConfigRele.ForeColor = System.Drawing.SystemColors.InfoText
        Me.gbConfigRele.Location = New System.Drawing.Point(321, 317)
        Me.gbConfigRele.Name = "gbConfigRele"
        Me.gbConfigRele.Size = New System.Drawing.Size(214, 45)
        Me.gbConfigRele.TabIndex = 38
        Me.gbConfigRele.TabStop = False
        Me.gbConfigRele.Text = "Configuração do Rele"
        '
        'configRele
        '
        Me.configRele.AutoSize = True
        Me.configRele.Location = New System.Drawing.Point(9, 19)
        Me.configRele.Name = "configRele"
        Me.configRele.Size = New System.Drawing.Size(67, 17)
        Me.configRele.TabIndex = 37
        Me.configRele.Text = "Invertido"
        Me.configRele.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cmbTipoBurnOut)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.nUpDowBOHigh)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.nUpDowBOLow)
        Me.GroupBox1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox1.Location = New System.Drawing.Point(324, 176)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(109, 141)
        Me.GroupBox1.TabIndex = 36
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Burn Out"
        '
        'cmbTipoBurnOut
        '
        Me.cmbTipoBurnOut.BackColor = System.Drawing.SystemColors.Window
        Me.cmbTipoBurnOut.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbTipoBurnOut.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbTipoBurnOut.Location = New System.Drawing.Point(6, 22)
        Me.cmbTipoBurnOut.Name = "cmbTipoBurnOut"
        Me.cmbTipoBurnOut.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbTipoBurnOut.Size = New System.Drawing.Size(93, 21)
        Me.cmbTipoBurnOut.TabIndex = 37
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 87)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(32, 13)
        Me.Label1.TabIndex = 38
        Me.Label1.Text = "High:"
        '
        'nUpDowBOHigh
        '
        Me.nUpDowBOHigh.Location = New System.Drawing.Point(6, 105)
        Me.nUpDowBOHigh.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowBOHigh.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowBOHigh.Name = "nUpDowBOHigh"
        Me.nUpDowBOHigh.Size = New System.Drawing.Size(93, 20)
        Me.nUpDowBOHigh.TabIndex = 40
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(30, 13)
        Me.Label2.TabIndex = 37
        Me.Label2.Text = "Low:"
        '
        'nUpDowBOLow
        '
        Me.nUpDowBOLow.Location = New System.Drawing.Point(6, 64)
        Me.nUpDowBOLow.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowBOLow.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowBOLow.Name = "nUpDowBOLow"
        Me.nUpDowBOLow.Size = New System.Drawing.Size(93, 20)
        Me.nUpDowBOLow.TabIndex = 39
        '
        'gbTempUnidades
        '
        Me.gbTempUnidades.Controls.Add(Me.optTempK)
        Me.gbTempUnidades.Controls.Add(Me.optTempF)
        Me.gbTempUnidades.Controls.Add(Me.optTempC)
        Me.gbTempUnidades.ForeColor = System.Drawing.SystemColors.ControlText
        Me.gbTempUnidades.Location = New System.Drawing.Point(439, 176)
        Me.gbTempUnidades.Name = "gbTempUnidades"
        Me.gbTempUnidades.Size = New System.Drawing.Size(96, 141)
        Me.gbTempUnidades.TabIndex = 35
        Me.gbTempUnidades.TabStop = False
        Me.gbTempUnidades.Text = "Temp Unidades"
        '
        'optTempK
        '
        Me.optTempK.AutoSize = True
        Me.optTempK.Location = New System.Drawing.Point(20, 80)
        Me.optTempK.Name = "optTempK"
        Me.optTempK.Size = New System.Drawing.Size(32, 17)
        Me.optTempK.TabIndex = 2
        Me.optTempK.TabStop = True
        Me.optTempK.Text = "K"
        Me.optTempK.UseVisualStyleBackColor = True
        '
        'optTempF
        '
        Me.optTempF.AutoSize = True
        Me.optTempF.Location = New System.Drawing.Point(20, 55)
        Me.optTempF.Name = "optTempF"
        Me.optTempF.Size = New System.Drawing.Size(35, 17)
        Me.optTempF.TabIndex = 1
        Me.optTempF.TabStop = True
        Me.optTempF.Text = "ºF"
        Me.optTempF.UseVisualStyleBackColor = True
        '
        'optTempC
        '
        Me.optTempC.AutoSize = True
        Me.optTempC.Location = New System.Drawing.Point(20, 30)
        Me.optTempC.Name = "optTempC"
        Me.optTempC.Size = New System.Drawing.Size(36, 17)
        Me.optTempC.TabIndex = 0
        Me.optTempC.TabStop = True
        Me.optTempC.Text = "ºC"
        Me.optTempC.UseVisualStyleBackColor = True
        '
        'gbFiltro
        '
        Me.gbFiltro.Controls.Add(Me.nUDFiltroEntrada)
        Me.gbFiltro.ForeColor = System.Drawing.SystemColors.ControlText
        Me.gbFiltro.Location = New System.Drawing.Point(283, 116)
        Me.gbFiltro.Name = "gbFiltro"
        Me.gbFiltro.Size = New System.Drawing.Size(252, 54)
        Me.gbFiltro.TabIndex = 34
        Me.gbFiltro.TabStop = False
        Me.gbFiltro.Text = "Filtro Entrada - nº Amostras"
        '
        'nUDFiltroEntrada
        '
        Me.nUDFiltroEntrada.Location = New System.Drawing.Point(85, 19)
        Me.nUDFiltroEntrada.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nUDFiltroEntrada.Name = "nUDFiltroEntrada"
        Me.nUDFiltroEntrada.Size = New System.Drawing.Size(93, 20)
        Me.nUDFiltroEntrada.TabIndex = 26
        Me.nUDFiltroEntrada.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'fraInput
        '
        Me.fraInput.BackColor = System.Drawing.Color.White
        Me.fraInput.Controls.Add(Me.nUpDowIndMin)
        Me.fraInput.Controls.Add(Me.nUpDowIndMax)
        Me.fraInput.Controls.Add(Me.lblIndicacaoMin)
        Me.fraInput.Controls.Add(Me.lblIndicMax)
        Me.fraInput.Controls.Add(Me.cmbPontoDecimal)
        Me.fraInput.Controls.Add(Me.lblPontoDecimal)
        Me.fraInput.Controls.Add(Me.lblOffset)
        Me.fraInput.Controls.Add(Me.nUpDowOffSet)
        Me.fraInput.Controls.Add(Me.lblTipoSensor)
        Me.fraInput.Controls.Add(Me.cmbTipoSensor)
        Me.fraInput.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraInput.Location = New System.Drawing.Point(18, 3)
        Me.fraInput.Name = "fraInput"
        Me.fraInput.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraInput.Size = New System.Drawing.Size(259, 167)
        Me.fraInput.TabIndex = 15
        Me.fraInput.TabStop = False
        Me.fraInput.Text = "Entradas"
        '
        'nUpDowIndMin
        '
        Me.nUpDowIndMin.Location = New System.Drawing.Point(97, 129)
        Me.nUpDowIndMin.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowIndMin.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowIndMin.Name = "nUpDowIndMin"
        Me.nUpDowIndMin.Size = New System.Drawing.Size(127, 20)
        Me.nUpDowIndMin.TabIndex = 36
        '
        'nUpDowIndMax
        '
        Me.nUpDowIndMax.Location = New System.Drawing.Point(97, 103)
        Me.nUpDowIndMax.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowIndMax.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowIndMax.Name = "nUpDowIndMax"
        Me.nUpDowIndMax.Size = New System.Drawing.Size(127, 20)
        Me.nUpDowIndMax.TabIndex = 35
        '
        'lblIndicacaoMin
        '
        Me.lblIndicacaoMin.AutoSize = True
        Me.lblIndicacaoMin.Location = New System.Drawing.Point(13, 129)
        Me.lblIndicacaoMin.Name = "lblIndicacaoMin"
        Me.lblIndicacaoMin.Size = New System.Drawing.Size(66, 13)
        Me.lblIndicacaoMin.TabIndex = 34
        Me.lblIndicacaoMin.Text = "Un Eng Min:"
        '
        'lblIndicMax
        '
        Me.lblIndicMax.AutoSize = True
        Me.lblIndicMax.Location = New System.Drawing.Point(13, 103)
        Me.lblIndicMax.Name = "lblIndicMax"
        Me.lblIndicMax.Size = New System.Drawing.Size(69, 13)
        Me.lblIndicMax.TabIndex = 33
        Me.lblIndicMax.Text = "Un Eng Max:"
        '
        'cmbPontoDecimal
        '
        Me.cmbPontoDecimal.BackColor = System.Drawing.SystemColors.Window
        Me.cmbPontoDecimal.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbPontoDecimal.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbPontoDecimal.Location = New System.Drawing.Point(97, 73)
        Me.cmbPontoDecimal.Name = "cmbPontoDecimal"
        Me.cmbPontoDecimal.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbPontoDecimal.Size = New System.Drawing.Size(127, 21)
        Me.cmbPontoDecimal.TabIndex = 3
        '
        'lblPontoDecimal
        '
        Me.lblPontoDecimal.AutoSize = True
        Me.lblPontoDecimal.Location = New System.Drawing.Point(13, 76)
        Me.lblPontoDecimal.Name = "lblPontoDecimal"
        Me.lblPontoDecimal.Size = New System.Drawing.Size(79, 13)
        Me.lblPontoDecimal.TabIndex = 32
        Me.lblPontoDecimal.Text = "Ponto Decimal:"
        '
        'lblOffset
        '
        Me.lblOffset.AutoSize = True
        Me.lblOffset.Location = New System.Drawing.Point(13, 49)
        Me.lblOffset.Name = "lblOffset"
        Me.lblOffset.Size = New System.Drawing.Size(38, 13)
        Me.lblOffset.TabIndex = 31
        Me.lblOffset.Text = "Offset:"
        '
        'nUpDowOffSet
        '
        Me.nUpDowOffSet.Location = New System.Drawing.Point(97, 46)
        Me.nUpDowOffSet.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowOffSet.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowOffSet.Name = "nUpDowOffSet"
        Me.nUpDowOffSet.Size = New System.Drawing.Size(127, 20)
        Me.nUpDowOffSet.TabIndex = 30
        '
        'lblTipoSensor
        '
        Me.lblTipoSensor.AutoSize = True
        Me.lblTipoSensor.Location = New System.Drawing.Point(13, 19)
        Me.lblTipoSensor.Name = "lblTipoSensor"
        Me.lblTipoSensor.Size = New System.Drawing.Size(71, 13)
        Me.lblTipoSensor.TabIndex = 22
        Me.lblTipoSensor.Text = "Tipo Entrada:"
        '
        'cmbTipoSensor
        '
        Me.cmbTipoSensor.BackColor = System.Drawing.SystemColors.Window
        Me.cmbTipoSensor.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbTipoSensor.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbTipoSensor.Location = New System.Drawing.Point(97, 19)
        Me.cmbTipoSensor.Name = "cmbTipoSensor"
        Me.cmbTipoSensor.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbTipoSensor.Size = New System.Drawing.Size(127, 21)
        Me.cmbTipoSensor.TabIndex = 1
        '
        'gbTipoFreq
        '
        Me.gbTipoFreq.BackColor = System.Drawing.Color.White
        Me.gbTipoFreq.Controls.Add(Me.gbFreqMax)
        Me.gbTipoFreq.ForeColor = System.Drawing.SystemColors.InfoText
        Me.gbTipoFreq.Location = New System.Drawing.Point(283, 3)
        Me.gbTipoFreq.Name = "gbTipoFreq"
        Me.gbTipoFreq.Size = New System.Drawing.Size(252, 109)
        Me.gbTipoFreq.TabIndex = 16
        Me.gbTipoFreq.TabStop = False
        Me.gbTipoFreq.Text = "Entrada de Freqüência"
        '
        'gbFreqMax
        '
        Me.gbFreqMax.Controls.Add(Me.nUDEntradaFreqMin)
        Me.gbFreqMax.Controls.Add(Me.Label4)
        Me.gbFreqMax.Controls.Add(Me.nUDEntradaFreqMax)
        Me.gbFreqMax.Controls.Add(Me.lblHz)
        Me.gbFreqMax.ForeColor = System.Drawing.SystemColors.InfoText
        Me.gbFreqMax.Location = New System.Drawing.Point(30, 19)
        Me.gbFreqMax.Name = "gbFreqMax"
        Me.gbFreqMax.Size = New System.Drawing.Size(195, 79)
        Me.gbFreqMax.TabIndex = 0
        Me.gbFreqMax.TabStop = False
        Me.gbFreqMax.Text = "Freq Max Unidade Engenharia"
        '
        'nUDEntradaFreqMin
        '
        Me.nUDEntradaFreqMin.Location = New System.Drawing.Point(13, 45)
        Me.nUDEntradaFreqMin.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUDEntradaFreqMin.Name = "nUDEntradaFreqMin"
        Me.nUDEntradaFreqMin.Size = New System.Drawing.Size(93, 20)
        Me.nUDEntradaFreqMin.TabIndex = 27
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(112, 49)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(46, 13)
        Me.Label4.TabIndex = 26
        Me.Label4.Text = "Hz (Min)"
        '
        'nUDEntradaFreqMax
        '
        Me.nUDEntradaFreqMax.Location = New System.Drawing.Point(13, 19)
        Me.nUDEntradaFreqMax.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUDEntradaFreqMax.Name = "nUDEntradaFreqMax"
        Me.nUDEntradaFreqMax.Size = New System.Drawing.Size(93, 20)
        Me.nUDEntradaFreqMax.TabIndex = 25
        '
        'lblHz
        '
        Me.lblHz.AutoSize = True
        Me.lblHz.Location = New System.Drawing.Point(112, 23)
        Me.lblHz.Name = "lblHz"
        Me.lblHz.Size = New System.Drawing.Size(49, 13)
        Me.lblHz.TabIndex = 1
        Me.lblHz.Text = "Hz (Max)"
        '
        'gbAlarme1
        '
        Me.gbAlarme1.Controls.Add(Me.picAlarm)
        Me.gbAlarme1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.gbAlarme1.Location = New System.Drawing.Point(18, 176)
        Me.gbAlarme1.Name = "gbAlarme1"
        Me.gbAlarme1.Size = New System.Drawing.Size(300, 186)
        Me.gbAlarme1.TabIndex = 31
        Me.gbAlarme1.TabStop = False
        Me.gbAlarme1.Text = "Alarme 1"
        '
        'picAlarm
        '
        Me.picAlarm.BackColor = System.Drawing.Color.White
        Me.picAlarm.Controls.Add(Me.nUpDowA1TEspera2)
        Me.picAlarm.Controls.Add(Me.Label6)
        Me.picAlarm.Controls.Add(Me.nUpDowSetPoint1)
        Me.picAlarm.Controls.Add(Me.lblSetPoint1)
        Me.picAlarm.Controls.Add(Me.nUpDowA1TEspera1)
        Me.picAlarm.Controls.Add(Me.lblTempoEspera1)
        Me.picAlarm.Controls.Add(Me.nUpDowHisterese1)
        Me.picAlarm.Controls.Add(Me.lblHisterese1)
        Me.picAlarm.Controls.Add(Me.cmbAlarme1)
        Me.picAlarm.Controls.Add(Me.lblCondAlarme1)
        Me.picAlarm.Cursor = System.Windows.Forms.Cursors.Default
        Me.picAlarm.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picAlarm.Location = New System.Drawing.Point(15, 19)
        Me.picAlarm.Name = "picAlarm"
        Me.picAlarm.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picAlarm.Size = New System.Drawing.Size(279, 165)
        Me.picAlarm.TabIndex = 29
        Me.picAlarm.TabStop = True
        '
        'nUpDowA1TEspera2
        '
        Me.nUpDowA1TEspera2.Location = New System.Drawing.Point(82, 102)
        Me.nUpDowA1TEspera2.Maximum = New Decimal(New Integer() {3000, 0, 0, 0})
        Me.nUpDowA1TEspera2.Name = "nUpDowA1TEspera2"
        Me.nUpDowA1TEspera2.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA1TEspera2.TabIndex = 23
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(3, 104)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(52, 13)
        Me.Label6.TabIndex = 24
        Me.Label6.Text = "Tempo 2:"
        '
        'nUpDowSetPoint1
        '
        Me.nUpDowSetPoint1.Location = New System.Drawing.Point(82, 131)
        Me.nUpDowSetPoint1.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowSetPoint1.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowSetPoint1.Name = "nUpDowSetPoint1"
        Me.nUpDowSetPoint1.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowSetPoint1.TabIndex = 11
        '
        'lblSetPoint1
        '
        Me.lblSetPoint1.AutoSize = True
        Me.lblSetPoint1.Location = New System.Drawing.Point(3, 133)
        Me.lblSetPoint1.Name = "lblSetPoint1"
        Me.lblSetPoint1.Size = New System.Drawing.Size(53, 13)
        Me.lblSetPoint1.TabIndex = 22
        Me.lblSetPoint1.Text = "Set Point:"
        '
        'nUpDowA1TEspera1
        '
        Me.nUpDowA1TEspera1.Location = New System.Drawing.Point(82, 72)
        Me.nUpDowA1TEspera1.Maximum = New Decimal(New Integer() {3000, 0, 0, 0})
        Me.nUpDowA1TEspera1.Name = "nUpDowA1TEspera1"
        Me.nUpDowA1TEspera1.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA1TEspera1.TabIndex = 1000
        '
        'lblTempoEspera1
        '
        Me.lblTempoEspera1.AutoSize = True
        Me.lblTempoEspera1.Location = New System.Drawing.Point(3, 74)
        Me.lblTempoEspera1.Name = "lblTempoEspera1"
        Me.lblTempoEspera1.Size = New System.Drawing.Size(52, 13)
        Me.lblTempoEspera1.TabIndex = 21
        Me.lblTempoEspera1.Text = "Tempo 1:"
        '
        'nUpDowHisterese1
        '
        Me.nUpDowHisterese1.Location = New System.Drawing.Point(82, 41)
        Me.nUpDowHisterese1.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowHisterese1.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowHisterese1.Name = "nUpDowHisterese1"
        Me.nUpDowHisterese1.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowHisterese1.TabIndex = 8
        '
        'lblHisterese1
        '
        Me.lblHisterese1.AutoSize = True
        Me.lblHisterese1.Location = New System.Drawing.Point(3, 43)
        Me.lblHisterese1.Name = "lblHisterese1"
        Me.lblHisterese1.Size = New System.Drawing.Size(54, 13)
        Me.lblHisterese1.TabIndex = 20
        Me.lblHisterese1.Text = "Histerese:"
        '
        'cmbAlarme1
        '
        Me.cmbAlarme1.BackColor = System.Drawing.SystemColors.Window
        Me.cmbAlarme1.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbAlarme1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbAlarme1.Location = New System.Drawing.Point(82, 9)
        Me.cmbAlarme1.Name = "cmbAlarme1"
        Me.cmbAlarme1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbAlarme1.Size = New System.Drawing.Size(184, 21)
        Me.cmbAlarme1.TabIndex = 8
        '
        'lblCondAlarme1
        '
        Me.lblCondAlarme1.AutoSize = True
        Me.lblCondAlarme1.Location = New System.Drawing.Point(3, 12)
        Me.lblCondAlarme1.Name = "lblCondAlarme1"
        Me.lblCondAlarme1.Size = New System.Drawing.Size(70, 13)
        Me.lblCondAlarme1.TabIndex = 19
        Me.lblCondAlarme1.Text = "Cond Alarme:"
        '
        'tabRetrans
        '
        Me.tabRetrans.Controls.Add(Me.gbTipoRetransmissao2)
        Me.tabRetrans.Controls.Add(Me.gbTipoRetransmissao1)
        Me.tabRetrans.Location = New System.Drawing.Point(4, 22)
        Me.tabRetrans.Name = "tabRetrans"
        Me.tabRetrans.Padding = New System.Windows.Forms.Padding(3)
        Me.tabRetrans.Size = New System.Drawing.Size(582, 401)
        Me.tabRetrans.TabIndex = 3
        Me.tabRetrans.Text = "Retransmissão"
        Me.tabRetrans.UseVisualStyleBackColor = True
        '
        'gbTipoRetransmissao2
        '
        Me.gbTipoRetransmissao2.Controls.Add(Me.GroupBox4)
        Me.gbTipoRetransmissao2.Controls.Add(Me.GroupBox6)
        Me.gbTipoRetransmissao2.Controls.Add(Me.nUpDwnLLow2)
        Me.gbTipoRetransmissao2.Controls.Add(Me.nUpDwnLHigh2)
        Me.gbTipoRetransmissao2.Controls.Add(Me.Label7)
        Me.gbTipoRetransmissao2.Controls.Add(Me.Label8)
        Me.gbTipoRetransmissao2.Controls.Add(Me.cmbTRReferencia2)
        Me.gbTipoRetransmissao2.Controls.Add(Me.cmbTRFaixa2)
        Me.gbTipoRetransmissao2.ForeColor = System.Drawing.SystemColors.InfoText
        Me.gbTipoRetransmissao2.Location = New System.Drawing.Point(166, 7)
        Me.gbTipoRetransmissao2.Name = "gbTipoRetransmissao2"
        Me.gbTipoRetransmissao2.Size = New System.Drawing.Size(154, 384)
        Me.gbTipoRetransmissao2.TabIndex = 16
        Me.gbTipoRetransmissao2.TabStop = False
        Me.gbTipoRetransmissao2.Text = "Tipo Retransmissão 2"
        Me.gbTipoRetransmissao2.Visible = False
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.nUpDwnSpan2)
        Me.GroupBox4.Controls.Add(Me.nUpDwnZero2)
        Me.GroupBox4.Controls.Add(Me.Label9)
        Me.GroupBox4.Controls.Add(Me.Label10)
        Me.GroupBox4.Location = New System.Drawing.Point(15, 290)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(131, 85)
        Me.GroupBox4.TabIndex = 19
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Ajuste"
        '
        'nUpDwnSpan2
        '
        Me.nUpDwnSpan2.Location = New System.Drawing.Point(48, 51)
        Me.nUpDwnSpan2.Maximum = New Decimal(New Integer() {15000, 0, 0, 0})
        Me.nUpDwnSpan2.Minimum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.nUpDwnSpan2.Name = "nUpDwnSpan2"
        Me.nUpDwnSpan2.Size = New System.Drawing.Size(73, 20)
        Me.nUpDwnSpan2.TabIndex = 14
        Me.nUpDwnSpan2.Value = New Decimal(New Integer() {5000, 0, 0, 0})
        '
        'nUpDwnZero2
        '
        Me.nUpDwnZero2.Location = New System.Drawing.Point(49, 19)
        Me.nUpDwnZero2.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.nUpDwnZero2.Minimum = New Decimal(New Integer() {5000, 0, 0, -2147483648})
        Me.nUpDwnZero2.Name = "nUpDwnZero2"
        Me.nUpDwnZero2.Size = New System.Drawing.Size(73, 20)
        Me.nUpDwnZero2.TabIndex = 13
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(6, 21)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(29, 13)
        Me.Label9.TabIndex = 11
        Me.Label9.Text = "Zero"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(6, 53)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(32, 13)
        Me.Label10.TabIndex = 12
        Me.Label10.Text = "Span"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.chkHabVS2)
        Me.GroupBox6.Controls.Add(Me.Label13)
        Me.GroupBox6.Controls.Add(Me.Label14)
        Me.GroupBox6.Controls.Add(Me.nUpDwnVSeg2High)
        Me.GroupBox6.Controls.Add(Me.nUpDwnVSeg2Low)
        Me.GroupBox6.Location = New System.Drawing.Point(15, 184)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(131, 102)
        Me.GroupBox6.TabIndex = 18
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Valor de Segurança"
        '
        'chkHabVS2
        '
        Me.chkHabVS2.AutoSize = True
        Me.chkHabVS2.Location = New System.Drawing.Point(39, 78)
        Me.chkHabVS2.Name = "chkHabVS2"
        Me.chkHabVS2.Size = New System.Drawing.Size(64, 17)
        Me.chkHabVS2.TabIndex = 18
        Me.chkHabVS2.Text = "Habilitar"
        Me.chkHabVS2.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(6, 56)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(27, 13)
        Me.Label13.TabIndex = 17
        Me.Label13.Text = "Low"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(6, 27)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(29, 13)
        Me.Label14.TabIndex = 16
        Me.Label14.Text = "High"
        '
        'nUpDwnVSeg2High
        '
        Me.nUpDwnVSeg2High.Location = New System.Drawing.Point(39, 24)
        Me.nUpDwnVSeg2High.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDwnVSeg2High.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDwnVSeg2High.Name = "nUpDwnVSeg2High"
        Me.nUpDwnVSeg2High.Size = New System.Drawing.Size(69, 20)
        Me.nUpDwnVSeg2High.TabIndex = 15
        '
        'nUpDwnVSeg2Low
        '
        Me.nUpDwnVSeg2Low.Location = New System.Drawing.Point(39, 54)
        Me.nUpDwnVSeg2Low.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDwnVSeg2Low.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDwnVSeg2Low.Name = "nUpDwnVSeg2Low"
        Me.nUpDwnVSeg2Low.Size = New System.Drawing.Size(69, 20)
        Me.nUpDwnVSeg2Low.TabIndex = 11
        '
        'nUpDwnLLow2
        '
        Me.nUpDwnLLow2.Location = New System.Drawing.Point(54, 148)
        Me.nUpDwnLLow2.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.nUpDwnLLow2.Minimum = New Decimal(New Integer() {9999, 0, 0, -2147483648})
        Me.nUpDwnLLow2.Name = "nUpDwnLLow2"
        Me.nUpDwnLLow2.Size = New System.Drawing.Size(73, 20)
        Me.nUpDwnLLow2.TabIndex = 10
        '
        'nUpDwnLHigh2
        '
        Me.nUpDwnLHigh2.Location = New System.Drawing.Point(55, 116)
        Me.nUpDwnLHigh2.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDwnLHigh2.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDwnLHigh2.Name = "nUpDwnLHigh2"
        Me.nUpDwnLHigh2.Size = New System.Drawing.Size(73, 20)
        Me.nUpDwnLHigh2.TabIndex = 9
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(12, 150)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(36, 13)
        Me.Label7.TabIndex = 5
        Me.Label7.Text = "L Low"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(12, 118)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(38, 13)
        Me.Label8.TabIndex = 4
        Me.Label8.Text = "L High"
        '
        'cmbTRReferencia2
        '
        Me.cmbTRReferencia2.FormattingEnabled = True
        Me.cmbTRReferencia2.Location = New System.Drawing.Point(15, 74)
        Me.cmbTRReferencia2.Name = "cmbTRReferencia2"
        Me.cmbTRReferencia2.Size = New System.Drawing.Size(113, 21)
        Me.cmbTRReferencia2.TabIndex = 1
        '
        'cmbTRFaixa2
        '
        Me.cmbTRFaixa2.FormattingEnabled = True
        Me.cmbTRFaixa2.Location = New System.Drawing.Point(15, 34)
        Me.cmbTRFaixa2.Name = "cmbTRFaixa2"
        Me.cmbTRFaixa2.Size = New System.Drawing.Size(113, 21)
        Me.cmbTRFaixa2.TabIndex = 0
        '
        'gbTipoRetransmissao1
        '
        Me.gbTipoRetransmissao1.Controls.Add(Me.nUpDwnLLow1)
        Me.gbTipoRetransmissao1.Controls.Add(Me.GroupBox3)
        Me.gbTipoRetransmissao1.Controls.Add(Me.nUpDwnLHigh1)
        Me.gbTipoRetransmissao1.Controls.Add(Me.GroupBox2)
        Me.gbTipoRetransmissao1.Controls.Add(Me.lblTRLow)
        Me.gbTipoRetransmissao1.Controls.Add(Me.lblTRHigh)
        Me.gbTipoRetransmissao1.Controls.Add(Me.cmbTRReferencia1)
        Me.gbTipoRetransmissao1.Controls.Add(Me.cmbTRFaixa1)
        Me.gbTipoRetransmissao1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.gbTipoRetransmissao1.Location = New System.Drawing.Point(6, 6)
        Me.gbTipoRetransmissao1.Name = "gbTipoRetransmissao1"
        Me.gbTipoRetransmissao1.Size = New System.Drawing.Size(154, 385)
        Me.gbTipoRetransmissao1.TabIndex = 15
        Me.gbTipoRetransmissao1.TabStop = False
        Me.gbTipoRetransmissao1.Text = "Tipo Retransmissão 1"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.nUpDwnSpan1)
        Me.GroupBox3.Controls.Add(Me.nUpDwnZero1)
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Location = New System.Drawing.Point(6, 291)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(131, 85)
        Me.GroupBox3.TabIndex = 17
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Ajuste"
        '
        'nUpDwnSpan1
        '
        Me.nUpDwnSpan1.Location = New System.Drawing.Point(48, 51)
        Me.nUpDwnSpan1.Maximum = New Decimal(New Integer() {15000, 0, 0, 0})
        Me.nUpDwnSpan1.Minimum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.nUpDwnSpan1.Name = "nUpDwnSpan1"
        Me.nUpDwnSpan1.Size = New System.Drawing.Size(73, 20)
        Me.nUpDwnSpan1.TabIndex = 14
        Me.nUpDwnSpan1.Value = New Decimal(New Integer() {5000, 0, 0, 0})
        '
        'nUpDwnZero1
        '
        Me.nUpDwnZero1.Location = New System.Drawing.Point(49, 19)
        Me.nUpDwnZero1.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.nUpDwnZero1.Minimum = New Decimal(New Integer() {5000, 0, 0, -2147483648})
        Me.nUpDwnZero1.Name = "nUpDwnZero1"
        Me.nUpDwnZero1.Size = New System.Drawing.Size(73, 20)
        Me.nUpDwnZero1.TabIndex = 13
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 21)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(29, 13)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "Zero"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 53)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(32, 13)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "Span"
        '
        'nUpDwnLHigh1
        '
        Me.nUpDwnLHigh1.Location = New System.Drawing.Point(55, 116)
        Me.nUpDwnLHigh1.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDwnLHigh1.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDwnLHigh1.Name = "nUpDwnLHigh1"
        Me.nUpDwnLHigh1.Size = New System.Drawing.Size(73, 20)
        Me.nUpDwnLHigh1.TabIndex = 9
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.chkHabVS1)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.nUpDwnVSeg1High)
        Me.GroupBox2.Controls.Add(Me.nUpDwnVSeg1Low)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 185)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(131, 102)
        Me.GroupBox2.TabIndex = 16
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Valor de Segurança"
        '
        'chkHabVS1
        '
        Me.chkHabVS1.AutoSize = True
        Me.chkHabVS1.Location = New System.Drawing.Point(47, 78)
        Me.chkHabVS1.Name = "chkHabVS1"
        Me.chkHabVS1.Size = New System.Drawing.Size(64, 17)
        Me.chkHabVS1.TabIndex = 15
        Me.chkHabVS1.Text = "Habilitar"
        Me.chkHabVS1.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(4, 55)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(27, 13)
        Me.Label11.TabIndex = 14
        Me.Label11.Text = "Low"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(4, 26)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(29, 13)
        Me.Label12.TabIndex = 13
        Me.Label12.Text = "High"
        '
        'nUpDwnVSeg1High
        '
        Me.nUpDwnVSeg1High.Location = New System.Drawing.Point(48, 26)
        Me.nUpDwnVSeg1High.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDwnVSeg1High.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDwnVSeg1High.Name = "nUpDwnVSeg1High"
        Me.nUpDwnVSeg1High.Size = New System.Drawing.Size(69, 20)
        Me.nUpDwnVSeg1High.TabIndex = 12
        '
        'nUpDwnVSeg1Low
        '
        Me.nUpDwnVSeg1Low.Location = New System.Drawing.Point(47, 52)
        Me.nUpDwnVSeg1Low.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDwnVSeg1Low.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDwnVSeg1Low.Name = "nUpDwnVSeg1Low"
        Me.nUpDwnVSeg1Low.Size = New System.Drawing.Size(69, 20)
        Me.nUpDwnVSeg1Low.TabIndex = 11
        '
        'lblTRLow
        '
        Me.lblTRLow.AutoSize = True
        Me.lblTRLow.Location = New System.Drawing.Point(12, 150)
        Me.lblTRLow.Name = "lblTRLow"
        Me.lblTRLow.Size = New System.Drawing.Size(36, 13)
        Me.lblTRLow.TabIndex = 5
        Me.lblTRLow.Text = "L Low"
        '
        'lblTRHigh
        '
        Me.lblTRHigh.AutoSize = True
        Me.lblTRHigh.Location = New System.Drawing.Point(12, 118)
        Me.lblTRHigh.Name = "lblTRHigh"
        Me.lblTRHigh.Size = New System.Drawing.Size(38, 13)
        Me.lblTRHigh.TabIndex = 4
        Me.lblTRHigh.Text = "L High"
        '
        'cmbTRReferencia1
        '
        Me.cmbTRReferencia1.FormattingEnabled = True
        Me.cmbTRReferencia1.Location = New System.Drawing.Point(15, 74)
        Me.cmbTRReferencia1.Name = "cmbTRReferencia1"
        Me.cmbTRReferencia1.Size = New System.Drawing.Size(113, 21)
        Me.cmbTRReferencia1.TabIndex = 1
        '
        'cmbTRFaixa1
        '
        Me.cmbTRFaixa1.FormattingEnabled = True
        Me.cmbTRFaixa1.Location = New System.Drawing.Point(15, 34)
        Me.cmbTRFaixa1.Name = "cmbTRFaixa1"
        Me.cmbTRFaixa1.Size = New System.Drawing.Size(113, 21)
        Me.cmbTRFaixa1.TabIndex = 0
        '
        'tabLin
        '
        Me.tabLin.Controls.Add(Me.GroupBox7)
        Me.tabLin.Controls.Add(Me.gbFatorMulXS)
        Me.tabLin.Controls.Add(Me.gbLinAnaGrafico)
        Me.tabLin.Controls.Add(Me.cmdOrdenarDecrescenteLINOUT)
        Me.tabLin.Controls.Add(Me.cmdOrdenarCrescenteLINOUT)
        Me.tabLin.Controls.Add(Me.cmdOrdenarDecrescenteLININ)
        Me.tabLin.Controls.Add(Me.cmdOrdenarCrescenteLININ)
        Me.tabLin.Controls.Add(Me.cmdDelLine)
        Me.tabLin.Controls.Add(Me.cmdAddLineDown)
        Me.tabLin.Controls.Add(Me.cmd_MoveDownLine)
        Me.tabLin.Controls.Add(Me.cmd_MoveUPLine)
        Me.tabLin.Controls.Add(Me.dgViewLin)
        Me.tabLin.Controls.Add(Me.GroupBox5)
        Me.tabLin.Location = New System.Drawing.Point(4, 22)
        Me.tabLin.Name = "tabLin"
        Me.tabLin.Size = New System.Drawing.Size(797, 401)
        Me.tabLin.TabIndex = 4
        Me.tabLin.Text = "Linearização"
        Me.tabLin.UseVisualStyleBackColor = True
        '
        'cmdOrdenarDecrescenteLINOUT
        '
        Me.cmdOrdenarDecrescenteLINOUT.Image = CType(resources.GetObject("cmdOrdenarDecrescenteLINOUT.Image"), System.Drawing.Image)
        Me.cmdOrdenarDecrescenteLINOUT.Location = New System.Drawing.Point(509, 355)
        Me.cmdOrdenarDecrescenteLINOUT.Name = "cmdOrdenarDecrescenteLINOUT"
        Me.cmdOrdenarDecrescenteLINOUT.Size = New System.Drawing.Size(26, 30)
        Me.cmdOrdenarDecrescenteLINOUT.TabIndex = 20
        Me.cmdOrdenarDecrescenteLINOUT.ToolTip = "Ordenar decrescente LIN_OUT"
        '
        'cmdOrdenarCrescenteLINOUT
        '
        Me.cmdOrdenarCrescenteLINOUT.Image = CType(resources.GetObject("cmdOrdenarCrescenteLINOUT.Image"), System.Drawing.Image)
        Me.cmdOrdenarCrescenteLINOUT.Location = New System.Drawing.Point(509, 316)
        Me.cmdOrdenarCrescenteLINOUT.Name = "cmdOrdenarCrescenteLINOUT"
        Me.cmdOrdenarCrescenteLINOUT.Size = New System.Drawing.Size(26, 30)
        Me.cmdOrdenarCrescenteLINOUT.TabIndex = 19
        Me.cmdOrdenarCrescenteLINOUT.ToolTip = "Ordenar crescente LIN_OUT"
        '
        'cmdOrdenarDecrescenteLININ
        '
        Me.cmdOrdenarDecrescenteLININ.Image = CType(resources.GetObject("cmdOrdenarDecrescenteLININ.Image"), System.Drawing.Image)
        Me.cmdOrdenarDecrescenteLININ.Location = New System.Drawing.Point(509, 277)
        Me.cmdOrdenarDecrescenteLININ.Name = "cmdOrdenarDecrescenteLININ"
        Me.cmdOrdenarDecrescenteLININ.Size = New System.Drawing.Size(26, 30)
        Me.cmdOrdenarDecrescenteLININ.TabIndex = 18
        Me.cmdOrdenarDecrescenteLININ.ToolTip = "Ordenar decrescente LIN_IN"
        '
        'cmdOrdenarCrescenteLININ
        '
        Me.cmdOrdenarCrescenteLININ.Image = CType(resources.GetObject("cmdOrdenarCrescenteLININ.Image"), System.Drawing.Image)
        Me.cmdOrdenarCrescenteLININ.Location = New System.Drawing.Point(509, 238)
        Me.cmdOrdenarCrescenteLININ.Name = "cmdOrdenarCrescenteLININ"
        Me.cmdOrdenarCrescenteLININ.Size = New System.Drawing.Size(26, 30)
        Me.cmdOrdenarCrescenteLININ.TabIndex = 17
        Me.cmdOrdenarCrescenteLININ.ToolTip = "Ordenar crescente LIN_IN"
        '
        'cmdDelLine
        '
        Me.cmdDelLine.Image = CType(resources.GetObject("cmdDelLine.Image"), System.Drawing.Image)
        Me.cmdDelLine.Location = New System.Drawing.Point(509, 199)
        Me.cmdDelLine.Name = "cmdDelLine"
        Me.cmdDelLine.Size = New System.Drawing.Size(26, 30)
        Me.cmdDelLine.TabIndex = 16
        Me.cmdDelLine.ToolTip = "Apagar linha."
        '
        'cmdAddLineDown
        '
        Me.cmdAddLineDown.Image = CType(resources.GetObject("cmdAddLineDown.Image"), System.Drawing.Image)
        Me.cmdAddLineDown.Location = New System.Drawing.Point(509, 160)
        Me.cmdAddLineDown.Name = "cmdAddLineDown"
        Me.cmdAddLineDown.Size = New System.Drawing.Size(26, 30)
        Me.cmdAddLineDown.TabIndex = 15
        Me.cmdAddLineDown.ToolTip = "Adicionar linha. Deslocamento para baixo."
        '
        'cmd_MoveDownLine
        '
        Me.cmd_MoveDownLine.Image = CType(resources.GetObject("cmd_MoveDownLine.Image"), System.Drawing.Image)
        Me.cmd_MoveDownLine.Location = New System.Drawing.Point(509, 121)
        Me.cmd_MoveDownLine.Name = "cmd_MoveDownLine"
        Me.cmd_MoveDownLine.Size = New System.Drawing.Size(26, 30)
        Me.cmd_MoveDownLine.TabIndex = 14
        Me.cmd_MoveDownLine.UseVisualStyleBackColor = True
        '
        'cmd_MoveUPLine
        '
        Me.cmd_MoveUPLine.Image = CType(resources.GetObject("cmd_MoveUPLine.Image"), System.Drawing.Image)
        Me.cmd_MoveUPLine.Location = New System.Drawing.Point(509, 82)
        Me.cmd_MoveUPLine.Name = "cmd_MoveUPLine"
        Me.cmd_MoveUPLine.Size = New System.Drawing.Size(26, 30)
        Me.cmd_MoveUPLine.TabIndex = 13
        Me.cmd_MoveUPLine.UseVisualStyleBackColor = True
        '
        'dgViewLin
        '
        Me.dgViewLin.AllowUserToAddRows = False
        Me.dgViewLin.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.dgViewLin.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgViewLin.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.dgViewLin.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgViewLin.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.colLINI_XS, Me.colLINO_XS})
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgViewLin.DefaultCellStyle = DataGridViewCellStyle5
        Me.dgViewLin.Location = New System.Drawing.Point(16, 82)
        Me.dgViewLin.MultiSelect = False
        Me.dgViewLin.Name = "dgViewLin"
        Me.dgViewLin.Size = New System.Drawing.Size(487, 303)
        Me.dgViewLin.TabIndex = 3
        '
        'DataGridViewTextBoxColumn1
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.Color.Black
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle6
        Me.DataGridViewTextBoxColumn1.HeaderText = "Ponto"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        '
        'colLINI_XS
        '
        Me.colLINI_XS.HeaderText = "LIN_IN"
        Me.colLINI_XS.Name = "colLINI_XS"
        '
        'colLINO_XS
        '
        Me.colLINO_XS.HeaderText = "LIN_OUT"
        Me.colLINO_XS.Name = "colLINO_XS"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.chkHabilitaLin)
        Me.GroupBox5.Location = New System.Drawing.Point(16, 14)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(167, 62)
        Me.GroupBox5.TabIndex = 1
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Controle Linearização"
        '
        'chkHabilitaLin
        '
        Me.chkHabilitaLin.AutoSize = True
        Me.chkHabilitaLin.Location = New System.Drawing.Point(9, 28)
        Me.chkHabilitaLin.Name = "chkHabilitaLin"
        Me.chkHabilitaLin.Size = New System.Drawing.Size(64, 17)
        Me.chkHabilitaLin.TabIndex = 0
        Me.chkHabilitaLin.Text = "Habilitar"
        Me.chkHabilitaLin.UseVisualStyleBackColor = True
        '
        'cmdfechar
        '
        Me.cmdfechar.Location = New System.Drawing.Point(505, 436)
        Me.cmdfechar.Name = "cmdfechar"
        Me.cmdfechar.Size = New System.Drawing.Size(84, 23)
        Me.cmdfechar.TabIndex = 5
        Me.cmdfechar.Text = "Fechar"
        Me.cmdfechar.UseVisualStyleBackColor = True
        '
        'errProvTextoIndicativo
        '
        Me.errProvTextoIndicativo.ContainerControl = Me
        '
        'gbLinAnaGrafico
        '
        Me.gbLinAnaGrafico.Controls.Add(Me.cmdLinAnaGrafico)
        Me.gbLinAnaGrafico.Location = New System.Drawing.Point(189, 14)
        Me.gbLinAnaGrafico.Name = "gbLinAnaGrafico"
        Me.gbLinAnaGrafico.Size = New System.Drawing.Size(169, 62)
        Me.gbLinAnaGrafico.TabIndex = 111
        Me.gbLinAnaGrafico.TabStop = False
        Me.gbLinAnaGrafico.Text = "Análise gráfica da linearização"
        '
        'cmdLinAnaGrafico
        '
        Me.cmdLinAnaGrafico.Location = New System.Drawing.Point(48, 23)
        Me.cmdLinAnaGrafico.Name = "cmdLinAnaGrafico"
        Me.cmdLinAnaGrafico.Size = New System.Drawing.Size(70, 26)
        Me.cmdLinAnaGrafico.TabIndex = 107
        Me.cmdLinAnaGrafico.Text = "Gráfico"
        Me.cmdLinAnaGrafico.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.radioFatorSubLINO)
        Me.GroupBox7.Controls.Add(Me.radioFatorAdiLINO)
        Me.GroupBox7.Controls.Add(Me.radioFatorMulLINO)
        Me.GroupBox7.Controls.Add(Me.cmdFatorMulLINO)
        Me.GroupBox7.Controls.Add(Me.txtFatorMulLINO)
        Me.GroupBox7.Controls.Add(Me.Label15)
        Me.GroupBox7.Location = New System.Drawing.Point(541, 184)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(244, 96)
        Me.GroupBox7.TabIndex = 115
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Fator"
        '
        'radioFatorSubLINO
        '
        Me.radioFatorSubLINO.AutoSize = True
        Me.radioFatorSubLINO.Location = New System.Drawing.Point(148, 69)
        Me.radioFatorSubLINO.Name = "radioFatorSubLINO"
        Me.radioFatorSubLINO.Size = New System.Drawing.Size(74, 17)
        Me.radioFatorSubLINO.TabIndex = 10
        Me.radioFatorSubLINO.Text = "Subtração"
        Me.radioFatorSubLINO.UseVisualStyleBackColor = True
        '
        'radioFatorAdiLINO
        '
        Me.radioFatorAdiLINO.AutoSize = True
        Me.radioFatorAdiLINO.Location = New System.Drawing.Point(148, 44)
        Me.radioFatorAdiLINO.Name = "radioFatorAdiLINO"
        Me.radioFatorAdiLINO.Size = New System.Drawing.Size(58, 17)
        Me.radioFatorAdiLINO.TabIndex = 9
        Me.radioFatorAdiLINO.Text = "Adição"
        Me.radioFatorAdiLINO.UseVisualStyleBackColor = True
        '
        'radioFatorMulLINO
        '
        Me.radioFatorMulLINO.AutoSize = True
        Me.radioFatorMulLINO.Checked = True
        Me.radioFatorMulLINO.Location = New System.Drawing.Point(148, 19)
        Me.radioFatorMulLINO.Name = "radioFatorMulLINO"
        Me.radioFatorMulLINO.Size = New System.Drawing.Size(87, 17)
        Me.radioFatorMulLINO.TabIndex = 8
        Me.radioFatorMulLINO.TabStop = True
        Me.radioFatorMulLINO.Text = "Multiplicação"
        Me.radioFatorMulLINO.UseVisualStyleBackColor = True
        '
        'cmdFatorMulLINO
        '
        Me.cmdFatorMulLINO.Location = New System.Drawing.Point(64, 56)
        Me.cmdFatorMulLINO.Name = "cmdFatorMulLINO"
        Me.cmdFatorMulLINO.Size = New System.Drawing.Size(56, 23)
        Me.cmdFatorMulLINO.TabIndex = 2
        Me.cmdFatorMulLINO.Text = "Aplicar"
        Me.cmdFatorMulLINO.UseVisualStyleBackColor = True
        '
        'txtFatorMulLINO
        '
        Me.txtFatorMulLINO.Location = New System.Drawing.Point(64, 24)
        Me.txtFatorMulLINO.Name = "txtFatorMulLINO"
        Me.txtFatorMulLINO.Size = New System.Drawing.Size(56, 20)
        Me.txtFatorMulLINO.TabIndex = 1
        Me.txtFatorMulLINO.Text = "1"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(6, 27)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(53, 13)
        Me.Label15.TabIndex = 0
        Me.Label15.Text = "LIN_OUT"
        '
        'gbFatorMulXS
        '
        Me.gbFatorMulXS.Controls.Add(Me.radioFatorSubLINI)
        Me.gbFatorMulXS.Controls.Add(Me.radioFatorAdiLINI)
        Me.gbFatorMulXS.Controls.Add(Me.radioFatorMulLINI)
        Me.gbFatorMulXS.Controls.Add(Me.cmdFatorMulLINI)
        Me.gbFatorMulXS.Controls.Add(Me.txtFatorMulLINI)
        Me.gbFatorMulXS.Controls.Add(Me.Label16)
        Me.gbFatorMulXS.Location = New System.Drawing.Point(541, 82)
        Me.gbFatorMulXS.Name = "gbFatorMulXS"
        Me.gbFatorMulXS.Size = New System.Drawing.Size(244, 96)
        Me.gbFatorMulXS.TabIndex = 114
        Me.gbFatorMulXS.TabStop = False
        Me.gbFatorMulXS.Text = "Fator"
        '
        'radioFatorSubLINI
        '
        Me.radioFatorSubLINI.AutoSize = True
        Me.radioFatorSubLINI.Location = New System.Drawing.Point(148, 69)
        Me.radioFatorSubLINI.Name = "radioFatorSubLINI"
        Me.radioFatorSubLINI.Size = New System.Drawing.Size(74, 17)
        Me.radioFatorSubLINI.TabIndex = 10
        Me.radioFatorSubLINI.Text = "Subtração"
        Me.radioFatorSubLINI.UseVisualStyleBackColor = True
        '
        'radioFatorAdiLINI
        '
        Me.radioFatorAdiLINI.AutoSize = True
        Me.radioFatorAdiLINI.Location = New System.Drawing.Point(148, 44)
        Me.radioFatorAdiLINI.Name = "radioFatorAdiLINI"
        Me.radioFatorAdiLINI.Size = New System.Drawing.Size(58, 17)
        Me.radioFatorAdiLINI.TabIndex = 9
        Me.radioFatorAdiLINI.Text = "Adição"
        Me.radioFatorAdiLINI.UseVisualStyleBackColor = True
        '
        'radioFatorMulLINI
        '
        Me.radioFatorMulLINI.AutoSize = True
        Me.radioFatorMulLINI.Checked = True
        Me.radioFatorMulLINI.Location = New System.Drawing.Point(148, 19)
        Me.radioFatorMulLINI.Name = "radioFatorMulLINI"
        Me.radioFatorMulLINI.Size = New System.Drawing.Size(87, 17)
        Me.radioFatorMulLINI.TabIndex = 8
        Me.radioFatorMulLINI.TabStop = True
        Me.radioFatorMulLINI.Text = "Multiplicação"
        Me.radioFatorMulLINI.UseVisualStyleBackColor = True
        '
        'cmdFatorMulLINI
        '
        Me.cmdFatorMulLINI.Location = New System.Drawing.Point(64, 56)
        Me.cmdFatorMulLINI.Name = "cmdFatorMulLINI"
        Me.cmdFatorMulLINI.Size = New System.Drawing.Size(56, 23)
        Me.cmdFatorMulLINI.TabIndex = 2
        Me.cmdFatorMulLINI.Text = "Aplicar"
        Me.cmdFatorMulLINI.UseVisualStyleBackColor = True
        '
        'txtFatorMulLINI
        '
        Me.txtFatorMulLINI.Location = New System.Drawing.Point(64, 24)
        Me.txtFatorMulLINI.Name = "txtFatorMulLINI"
        Me.txtFatorMulLINI.Size = New System.Drawing.Size(56, 20)
        Me.txtFatorMulLINI.TabIndex = 1
        Me.txtFatorMulLINI.Text = "1"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(6, 27)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(41, 13)
        Me.Label16.TabIndex = 0
        Me.Label16.Text = "LIN_IN"
        '
        'frmWUC211_Config
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(813, 467)
        Me.Controls.Add(Me.tabWUI101)
        Me.Controls.Add(Me.cmdfechar)
        Me.Name = "frmWUC211_Config"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "WUC211 Configuração"
        CType(Me.nUpDwnLLow1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabWUI101.ResumeLayout(False)
        Me.tabEntrada.ResumeLayout(False)
        Me.panelConfigCanal.ResumeLayout(False)
        Me.gbConfigRele.ResumeLayout(False)
        Me.gbConfigRele.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.nUpDowBOHigh, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowBOLow, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbTempUnidades.ResumeLayout(False)
        Me.gbTempUnidades.PerformLayout()
        Me.gbFiltro.ResumeLayout(False)
        CType(Me.nUDFiltroEntrada, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraInput.ResumeLayout(False)
        Me.fraInput.PerformLayout()
        CType(Me.nUpDowIndMin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowIndMax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowOffSet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbTipoFreq.ResumeLayout(False)
        Me.gbFreqMax.ResumeLayout(False)
        Me.gbFreqMax.PerformLayout()
        CType(Me.nUDEntradaFreqMin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUDEntradaFreqMax, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbAlarme1.ResumeLayout(False)
        Me.picAlarm.ResumeLayout(False)
        Me.picAlarm.PerformLayout()
        CType(Me.nUpDowA1TEspera2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowSetPoint1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowA1TEspera1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowHisterese1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabRetrans.ResumeLayout(False)
        Me.gbTipoRetransmissao2.ResumeLayout(False)
        Me.gbTipoRetransmissao2.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.nUpDwnSpan2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDwnZero2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        CType(Me.nUpDwnVSeg2High, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDwnVSeg2Low, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDwnLLow2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDwnLHigh2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbTipoRetransmissao1.ResumeLayout(False)
        Me.gbTipoRetransmissao1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.nUpDwnSpan1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDwnZero1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDwnLHigh1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.nUpDwnVSeg1High, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDwnVSeg1Low, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabLin.ResumeLayout(False)
        CType(Me.dgViewLin, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        CType(Me.errProvTextoIndicativo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbLinAnaGrafico.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.gbFatorMulXS.ResumeLayout(False)
        Me.gbFatorMulXS.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
