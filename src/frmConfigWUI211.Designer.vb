Partial Class frmConfigWUI211
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmConfigWUI211))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.picConfig = New System.Windows.Forms.Panel()
        Me.gbTipoRetransmissao = New System.Windows.Forms.GroupBox()
        Me.nUpDwnLLow = New System.Windows.Forms.NumericUpDown()
        Me.nUpDwnLHigh = New System.Windows.Forms.NumericUpDown()
        Me.lblTRLow = New System.Windows.Forms.Label()
        Me.lblTRHigh = New System.Windows.Forms.Label()
        Me.cmbTRReferencia = New System.Windows.Forms.ComboBox()
        Me.cmbTRFaixa = New System.Windows.Forms.ComboBox()
        Me.picAlarm = New System.Windows.Forms.Panel()
        Me.nUpDowSetPoint = New System.Windows.Forms.NumericUpDown()
        Me.lblSetPoint = New System.Windows.Forms.Label()
        Me.nUpDowTEspera = New System.Windows.Forms.NumericUpDown()
        Me.lblTempoEspera = New System.Windows.Forms.Label()
        Me.nUpDowHisterese = New System.Windows.Forms.NumericUpDown()
        Me.lblHisterese = New System.Windows.Forms.Label()
        Me.cmbAlarme = New System.Windows.Forms.ComboBox()
        Me.lblCondAlarme = New System.Windows.Forms.Label()
        Me.tabAlarm = New AxMSComctlLib.AxTabStrip()
        Me.fraInput = New System.Windows.Forms.GroupBox()
        Me.nUpDowIndMin = New System.Windows.Forms.NumericUpDown()
        Me.lblIndicacaoMin = New System.Windows.Forms.Label()
        Me.lblIndicMax = New System.Windows.Forms.Label()
        Me.nUpDowIndMax = New System.Windows.Forms.NumericUpDown()
        Me.cmbPontoDecimal = New System.Windows.Forms.ComboBox()
        Me.lblPontoDecimal = New System.Windows.Forms.Label()
        Me.lblOffset = New System.Windows.Forms.Label()
        Me.nUpDowOffSet = New System.Windows.Forms.NumericUpDown()
        Me.lblTipoSensor = New System.Windows.Forms.Label()
        Me.cmbTipoSensor = New System.Windows.Forms.ComboBox()
        Me.gbRRemotaLocal = New System.Windows.Forms.GroupBox()
        Me.cmbRALAutoLocal = New System.Windows.Forms.ComboBox()
        Me.cmdDownload = New System.Windows.Forms.Button()
        Me.cmdUpload = New System.Windows.Forms.Button()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.tabConfig = New AxMSComctlLib.AxTabStrip()
        Me.imlCheckConfiguration = New System.Windows.Forms.ImageList(Me.components)
        Me.gbSaida = New System.Windows.Forms.GroupBox()
        Me.dgViewSaida = New System.Windows.Forms.DataGridView()
        Me.Canal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Alarme_1 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.Alarme_2 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.gbCmds = New System.Windows.Forms.GroupBox()
        Me.gbRetransAutLoc = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbVarredura = New System.Windows.Forms.ComboBox()
        Me.lblVarredura = New System.Windows.Forms.Label()
        Me.cmbCanalInicial = New System.Windows.Forms.ComboBox()
        Me.lblCanalInicial = New System.Windows.Forms.Label()
        Me.ContextMenuStrip_CopyPaste = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CopiarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ColarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ColarTodosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.gbModoRele = New System.Windows.Forms.GroupBox()
        Me.cmdModoRele2 = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmdModoRele1 = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.picConfig.SuspendLayout()
        Me.gbTipoRetransmissao.SuspendLayout()
        CType(Me.nUpDwnLLow, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDwnLHigh, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.picAlarm.SuspendLayout()
        CType(Me.nUpDowSetPoint, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowTEspera, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowHisterese, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tabAlarm, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraInput.SuspendLayout()
        CType(Me.nUpDowIndMin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowIndMax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowOffSet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbRRemotaLocal.SuspendLayout()
        CType(Me.tabConfig, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbSaida.SuspendLayout()
        CType(Me.dgViewSaida, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbCmds.SuspendLayout()
        Me.gbRetransAutLoc.SuspendLayout()
        Me.ContextMenuStrip_CopyPaste.SuspendLayout()
        Me.gbModoRele.SuspendLayout()
        Me.SuspendLayout()
        '
        'picConfig
        '
        Me.picConfig.BackColor = System.Drawing.SystemColors.Control
        Me.picConfig.Controls.Add(Me.gbTipoRetransmissao)
        Me.picConfig.Controls.Add(Me.picAlarm)
        Me.picConfig.Controls.Add(Me.tabAlarm)
        Me.picConfig.Controls.Add(Me.fraInput)
        Me.picConfig.Cursor = System.Windows.Forms.Cursors.Default
        Me.picConfig.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picConfig.Location = New System.Drawing.Point(21, 38)
        Me.picConfig.Name = "picConfig"
        Me.picConfig.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picConfig.Size = New System.Drawing.Size(586, 204)
        Me.picConfig.TabIndex = 1
        Me.picConfig.TabStop = True
        '
        'gbTipoRetransmissao
        '
        Me.gbTipoRetransmissao.Controls.Add(Me.nUpDwnLLow)
        Me.gbTipoRetransmissao.Controls.Add(Me.nUpDwnLHigh)
        Me.gbTipoRetransmissao.Controls.Add(Me.lblTRLow)
        Me.gbTipoRetransmissao.Controls.Add(Me.lblTRHigh)
        Me.gbTipoRetransmissao.Controls.Add(Me.cmbTRReferencia)
        Me.gbTipoRetransmissao.Controls.Add(Me.cmbTRFaixa)
        Me.gbTipoRetransmissao.ForeColor = System.Drawing.SystemColors.InfoText
        Me.gbTipoRetransmissao.Location = New System.Drawing.Point(216, 3)
        Me.gbTipoRetransmissao.Name = "gbTipoRetransmissao"
        Me.gbTipoRetransmissao.Size = New System.Drawing.Size(154, 190)
        Me.gbTipoRetransmissao.TabIndex = 14
        Me.gbTipoRetransmissao.TabStop = False
        Me.gbTipoRetransmissao.Text = "Tipo Retransmissão PV"
        '
        'nUpDwnLLow
        '
        Me.nUpDwnLLow.Location = New System.Drawing.Point(54, 148)
        Me.nUpDwnLLow.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.nUpDwnLLow.Minimum = New Decimal(New Integer() {9999, 0, 0, -2147483648})
        Me.nUpDwnLLow.Name = "nUpDwnLLow"
        Me.nUpDwnLLow.Size = New System.Drawing.Size(73, 20)
        Me.nUpDwnLLow.TabIndex = 10
        '
        'nUpDwnLHigh
        '
        Me.nUpDwnLHigh.Location = New System.Drawing.Point(55, 116)
        Me.nUpDwnLHigh.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.nUpDwnLHigh.Minimum = New Decimal(New Integer() {9999, 0, 0, -2147483648})
        Me.nUpDwnLHigh.Name = "nUpDwnLHigh"
        Me.nUpDwnLHigh.Size = New System.Drawing.Size(73, 20)
        Me.nUpDwnLHigh.TabIndex = 9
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
        'cmbTRReferencia
        '
        Me.cmbTRReferencia.FormattingEnabled = True
        Me.cmbTRReferencia.Location = New System.Drawing.Point(15, 74)
        Me.cmbTRReferencia.Name = "cmbTRReferencia"
        Me.cmbTRReferencia.Size = New System.Drawing.Size(113, 21)
        Me.cmbTRReferencia.TabIndex = 1
        '
        'cmbTRFaixa
        '
        Me.cmbTRFaixa.FormattingEnabled = True
        Me.cmbTRFaixa.Location = New System.Drawing.Point(15, 34)
        Me.cmbTRFaixa.Name = "cmbTRFaixa"
        Me.cmbTRFaixa.Size = New System.Drawing.Size(113, 21)
        Me.cmbTRFaixa.TabIndex = 0
        '
        'picAlarm
        '
        Me.picAlarm.BackColor = System.Drawing.SystemColors.Control
        Me.picAlarm.Controls.Add(Me.nUpDowSetPoint)
        Me.picAlarm.Controls.Add(Me.lblSetPoint)
        Me.picAlarm.Controls.Add(Me.nUpDowTEspera)
        Me.picAlarm.Controls.Add(Me.lblTempoEspera)
        Me.picAlarm.Controls.Add(Me.nUpDowHisterese)
        Me.picAlarm.Controls.Add(Me.lblHisterese)
        Me.picAlarm.Controls.Add(Me.cmbAlarme)
        Me.picAlarm.Controls.Add(Me.lblCondAlarme)
        Me.picAlarm.Cursor = System.Windows.Forms.Cursors.Default
        Me.picAlarm.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picAlarm.Location = New System.Drawing.Point(398, 37)
        Me.picAlarm.Name = "picAlarm"
        Me.picAlarm.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picAlarm.Size = New System.Drawing.Size(175, 142)
        Me.picAlarm.TabIndex = 3
        Me.picAlarm.TabStop = True
        '
        'nUpDowSetPoint
        '
        Me.nUpDowSetPoint.Location = New System.Drawing.Point(82, 104)
        Me.nUpDowSetPoint.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.nUpDowSetPoint.Minimum = New Decimal(New Integer() {9999, 0, 0, -2147483648})
        Me.nUpDowSetPoint.Name = "nUpDowSetPoint"
        Me.nUpDowSetPoint.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowSetPoint.TabIndex = 11
        '
        'lblSetPoint
        '
        Me.lblSetPoint.AutoSize = True
        Me.lblSetPoint.Location = New System.Drawing.Point(3, 106)
        Me.lblSetPoint.Name = "lblSetPoint"
        Me.lblSetPoint.Size = New System.Drawing.Size(53, 13)
        Me.lblSetPoint.TabIndex = 22
        Me.lblSetPoint.Text = "Set Point:"
        '
        'nUpDowTEspera
        '
        Me.nUpDowTEspera.Location = New System.Drawing.Point(82, 72)
        Me.nUpDowTEspera.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nUpDowTEspera.Name = "nUpDowTEspera"
        Me.nUpDowTEspera.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowTEspera.TabIndex = 10
        '
        'lblTempoEspera
        '
        Me.lblTempoEspera.AutoSize = True
        Me.lblTempoEspera.Location = New System.Drawing.Point(3, 74)
        Me.lblTempoEspera.Name = "lblTempoEspera"
        Me.lblTempoEspera.Size = New System.Drawing.Size(79, 13)
        Me.lblTempoEspera.TabIndex = 21
        Me.lblTempoEspera.Text = "Tempo Espera:"
        '
        'nUpDowHisterese
        '
        Me.nUpDowHisterese.Location = New System.Drawing.Point(82, 41)
        Me.nUpDowHisterese.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.nUpDowHisterese.Minimum = New Decimal(New Integer() {9999, 0, 0, -2147483648})
        Me.nUpDowHisterese.Name = "nUpDowHisterese"
        Me.nUpDowHisterese.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowHisterese.TabIndex = 8
        '
        'lblHisterese
        '
        Me.lblHisterese.AutoSize = True
        Me.lblHisterese.Location = New System.Drawing.Point(3, 43)
        Me.lblHisterese.Name = "lblHisterese"
        Me.lblHisterese.Size = New System.Drawing.Size(54, 13)
        Me.lblHisterese.TabIndex = 20
        Me.lblHisterese.Text = "Histerese:"
        '
        'cmbAlarme
        '
        Me.cmbAlarme.BackColor = System.Drawing.SystemColors.Window
        Me.cmbAlarme.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbAlarme.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbAlarme.Location = New System.Drawing.Point(82, 9)
        Me.cmbAlarme.Name = "cmbAlarme"
        Me.cmbAlarme.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbAlarme.Size = New System.Drawing.Size(84, 21)
        Me.cmbAlarme.TabIndex = 8
        '
        'lblCondAlarme
        '
        Me.lblCondAlarme.AutoSize = True
        Me.lblCondAlarme.Location = New System.Drawing.Point(3, 12)
        Me.lblCondAlarme.Name = "lblCondAlarme"
        Me.lblCondAlarme.Size = New System.Drawing.Size(70, 13)
        Me.lblCondAlarme.TabIndex = 19
        Me.lblCondAlarme.Text = "Cond Alarme:"
        '
        'tabAlarm
        '
        Me.tabAlarm.Location = New System.Drawing.Point(388, 8)
        Me.tabAlarm.Name = "tabAlarm"
        Me.tabAlarm.OcxState = CType(resources.GetObject("tabAlarm.OcxState"), System.Windows.Forms.AxHost.State)
        For i As Integer = 1 To 2 : Me.tabAlarm.Tabs.Add(CStr(i)) : Next
        Me.tabAlarm.Size = New System.Drawing.Size(195, 185)
        Me.tabAlarm.TabIndex = 6
        '
        'fraInput
        '
        Me.fraInput.BackColor = System.Drawing.SystemColors.Control
        Me.fraInput.Controls.Add(Me.nUpDowIndMin)
        Me.fraInput.Controls.Add(Me.lblIndicacaoMin)
        Me.fraInput.Controls.Add(Me.lblIndicMax)
        Me.fraInput.Controls.Add(Me.nUpDowIndMax)
        Me.fraInput.Controls.Add(Me.cmbPontoDecimal)
        Me.fraInput.Controls.Add(Me.lblPontoDecimal)
        Me.fraInput.Controls.Add(Me.lblOffset)
        Me.fraInput.Controls.Add(Me.nUpDowOffSet)
        Me.fraInput.Controls.Add(Me.lblTipoSensor)
        Me.fraInput.Controls.Add(Me.cmbTipoSensor)
        Me.fraInput.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraInput.Location = New System.Drawing.Point(3, 3)
        Me.fraInput.Name = "fraInput"
        Me.fraInput.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraInput.Size = New System.Drawing.Size(196, 190)
        Me.fraInput.TabIndex = 13
        Me.fraInput.TabStop = False
        Me.fraInput.Text = "Entradas"
        '
        'nUpDowIndMin
        '
        Me.nUpDowIndMin.Location = New System.Drawing.Point(90, 142)
        Me.nUpDowIndMin.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.nUpDowIndMin.Minimum = New Decimal(New Integer() {9999, 0, 0, -2147483648})
        Me.nUpDowIndMin.Name = "nUpDowIndMin"
        Me.nUpDowIndMin.Size = New System.Drawing.Size(93, 20)
        Me.nUpDowIndMin.TabIndex = 25
        '
        'lblIndicacaoMin
        '
        Me.lblIndicacaoMin.AutoSize = True
        Me.lblIndicacaoMin.Location = New System.Drawing.Point(6, 144)
        Me.lblIndicacaoMin.Name = "lblIndicacaoMin"
        Me.lblIndicacaoMin.Size = New System.Drawing.Size(77, 13)
        Me.lblIndicacaoMin.TabIndex = 34
        Me.lblIndicacaoMin.Text = "Indicação Min:"
        '
        'lblIndicMax
        '
        Me.lblIndicMax.AutoSize = True
        Me.lblIndicMax.Location = New System.Drawing.Point(6, 118)
        Me.lblIndicMax.Name = "lblIndicMax"
        Me.lblIndicMax.Size = New System.Drawing.Size(80, 13)
        Me.lblIndicMax.TabIndex = 33
        Me.lblIndicMax.Text = "Indicação Max:"
        '
        'nUpDowIndMax
        '
        Me.nUpDowIndMax.Location = New System.Drawing.Point(90, 116)
        Me.nUpDowIndMax.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.nUpDowIndMax.Minimum = New Decimal(New Integer() {9999, 0, 0, -2147483648})
        Me.nUpDowIndMax.Name = "nUpDowIndMax"
        Me.nUpDowIndMax.Size = New System.Drawing.Size(93, 20)
        Me.nUpDowIndMax.TabIndex = 24
        '
        'cmbPontoDecimal
        '
        Me.cmbPontoDecimal.BackColor = System.Drawing.SystemColors.Window
        Me.cmbPontoDecimal.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbPontoDecimal.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbPontoDecimal.Location = New System.Drawing.Point(90, 88)
        Me.cmbPontoDecimal.Name = "cmbPontoDecimal"
        Me.cmbPontoDecimal.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbPontoDecimal.Size = New System.Drawing.Size(93, 21)
        Me.cmbPontoDecimal.TabIndex = 3
        '
        'lblPontoDecimal
        '
        Me.lblPontoDecimal.AutoSize = True
        Me.lblPontoDecimal.Location = New System.Drawing.Point(6, 91)
        Me.lblPontoDecimal.Name = "lblPontoDecimal"
        Me.lblPontoDecimal.Size = New System.Drawing.Size(79, 13)
        Me.lblPontoDecimal.TabIndex = 32
        Me.lblPontoDecimal.Text = "Ponto Decimal:"
        '
        'lblOffset
        '
        Me.lblOffset.AutoSize = True
        Me.lblOffset.Location = New System.Drawing.Point(6, 64)
        Me.lblOffset.Name = "lblOffset"
        Me.lblOffset.Size = New System.Drawing.Size(38, 13)
        Me.lblOffset.TabIndex = 31
        Me.lblOffset.Text = "Offset:"
        '
        'nUpDowOffSet
        '
        Me.nUpDowOffSet.Location = New System.Drawing.Point(90, 61)
        Me.nUpDowOffSet.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.nUpDowOffSet.Minimum = New Decimal(New Integer() {9999, 0, 0, -2147483648})
        Me.nUpDowOffSet.Name = "nUpDowOffSet"
        Me.nUpDowOffSet.Size = New System.Drawing.Size(93, 20)
        Me.nUpDowOffSet.TabIndex = 30
        '
        'lblTipoSensor
        '
        Me.lblTipoSensor.AutoSize = True
        Me.lblTipoSensor.Location = New System.Drawing.Point(6, 34)
        Me.lblTipoSensor.Name = "lblTipoSensor"
        Me.lblTipoSensor.Size = New System.Drawing.Size(67, 13)
        Me.lblTipoSensor.TabIndex = 22
        Me.lblTipoSensor.Text = "Tipo Sensor:"
        '
        'cmbTipoSensor
        '
        Me.cmbTipoSensor.BackColor = System.Drawing.SystemColors.Window
        Me.cmbTipoSensor.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbTipoSensor.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbTipoSensor.Location = New System.Drawing.Point(90, 34)
        Me.cmbTipoSensor.Name = "cmbTipoSensor"
        Me.cmbTipoSensor.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbTipoSensor.Size = New System.Drawing.Size(93, 21)
        Me.cmbTipoSensor.TabIndex = 1
        '
        'gbRRemotaLocal
        '
        Me.gbRRemotaLocal.Controls.Add(Me.cmbRALAutoLocal)
        Me.gbRRemotaLocal.ForeColor = System.Drawing.SystemColors.InfoText
        Me.gbRRemotaLocal.Location = New System.Drawing.Point(469, 258)
        Me.gbRRemotaLocal.Name = "gbRRemotaLocal"
        Me.gbRRemotaLocal.Size = New System.Drawing.Size(148, 41)
        Me.gbRRemotaLocal.TabIndex = 15
        Me.gbRRemotaLocal.TabStop = False
        Me.gbRRemotaLocal.Text = "Retransmissão"
        '
        'cmbRALAutoLocal
        '
        Me.cmbRALAutoLocal.FormattingEnabled = True
        Me.cmbRALAutoLocal.Location = New System.Drawing.Point(17, 14)
        Me.cmbRALAutoLocal.Name = "cmbRALAutoLocal"
        Me.cmbRALAutoLocal.Size = New System.Drawing.Size(118, 21)
        Me.cmbRALAutoLocal.TabIndex = 2
        '
        'cmdDownload
        '
        Me.cmdDownload.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDownload.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDownload.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDownload.Location = New System.Drawing.Point(29, 19)
        Me.cmdDownload.Name = "cmdDownload"
        Me.cmdDownload.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDownload.Size = New System.Drawing.Size(84, 28)
        Me.cmdDownload.TabIndex = 27
        Me.cmdDownload.Text = "Ok/Download"
        Me.cmdDownload.UseVisualStyleBackColor = False
        '
        'cmdUpload
        '
        Me.cmdUpload.BackColor = System.Drawing.SystemColors.Control
        Me.cmdUpload.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdUpload.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdUpload.Location = New System.Drawing.Point(29, 53)
        Me.cmdUpload.Name = "cmdUpload"
        Me.cmdUpload.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdUpload.Size = New System.Drawing.Size(84, 28)
        Me.cmdUpload.TabIndex = 26
        Me.cmdUpload.Text = "Upload"
        Me.cmdUpload.UseVisualStyleBackColor = False
        '
        'cmdOk
        '
        Me.cmdOk.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOk.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOk.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOk.Location = New System.Drawing.Point(29, 87)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOk.Size = New System.Drawing.Size(84, 28)
        Me.cmdOk.TabIndex = 25
        Me.cmdOk.Text = "OK"
        Me.cmdOk.UseVisualStyleBackColor = False
        '
        'tabConfig
        '
        Me.tabConfig.Location = New System.Drawing.Point(12, 12)
        Me.tabConfig.Name = "tabConfig"
        Me.tabConfig.OcxState = CType(resources.GetObject("tabConfig.OcxState"), System.Windows.Forms.AxHost.State)
        For i As Integer = 1 To 16 : Me.tabConfig.Tabs.Add(CStr(i)) : Next
        Me.tabConfig.Size = New System.Drawing.Size(605, 240)
        Me.tabConfig.TabIndex = 1
        '
        'imlCheckConfiguration
        '
        Me.imlCheckConfiguration.ImageStream = CType(resources.GetObject("imlCheckConfiguration.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlCheckConfiguration.TransparentColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.imlCheckConfiguration.Images.SetKeyName(0, "")
        Me.imlCheckConfiguration.Images.SetKeyName(1, "")
        Me.imlCheckConfiguration.Images.SetKeyName(2, "")
        Me.imlCheckConfiguration.Images.SetKeyName(3, "")
        Me.imlCheckConfiguration.Images.SetKeyName(4, "")
        Me.imlCheckConfiguration.Images.SetKeyName(5, "")
        Me.imlCheckConfiguration.Images.SetKeyName(6, "")
        '
        'gbSaida
        '
        Me.gbSaida.Controls.Add(Me.dgViewSaida)
        Me.gbSaida.Location = New System.Drawing.Point(12, 258)
        Me.gbSaida.Name = "gbSaida"
        Me.gbSaida.Size = New System.Drawing.Size(451, 266)
        Me.gbSaida.TabIndex = 28
        Me.gbSaida.TabStop = False
        Me.gbSaida.Text = "Funções de Saída"
        '
        'dgViewSaida
        '
        Me.dgViewSaida.AllowUserToAddRows = False
        Me.dgViewSaida.AllowUserToDeleteRows = False
        Me.dgViewSaida.AllowUserToOrderColumns = True
        Me.dgViewSaida.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgViewSaida.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Canal, Me.Alarme_1, Me.Alarme_2})
        Me.dgViewSaida.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgViewSaida.Location = New System.Drawing.Point(3, 16)
        Me.dgViewSaida.Name = "dgViewSaida"
        Me.dgViewSaida.Size = New System.Drawing.Size(445, 247)
        Me.dgViewSaida.TabIndex = 0
        '
        'Canal
        '
        Me.Canal.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Canal.HeaderText = "Canal"
        Me.Canal.Name = "Canal"
        '
        'Alarme_1
        '
        Me.Alarme_1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Alarme_1.HeaderText = "Alarme 1"
        Me.Alarme_1.Items.AddRange(New Object() {"Nenhum", "Rele 1", "Rele 2"})
        Me.Alarme_1.Name = "Alarme_1"
        '
        'Alarme_2
        '
        Me.Alarme_2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Alarme_2.HeaderText = "Alarme 2"
        Me.Alarme_2.Items.AddRange(New Object() {"Nenhum", "Rele 1", "Rele 2"})
        Me.Alarme_2.Name = "Alarme_2"
        '
        'gbCmds
        '
        Me.gbCmds.Controls.Add(Me.cmdOk)
        Me.gbCmds.Controls.Add(Me.cmdUpload)
        Me.gbCmds.Controls.Add(Me.cmdDownload)
        Me.gbCmds.Location = New System.Drawing.Point(624, 12)
        Me.gbCmds.Name = "gbCmds"
        Me.gbCmds.Size = New System.Drawing.Size(148, 134)
        Me.gbCmds.TabIndex = 29
        Me.gbCmds.TabStop = False
        '
        'gbRetransAutLoc
        '
        Me.gbRetransAutLoc.Controls.Add(Me.Label2)
        Me.gbRetransAutLoc.Controls.Add(Me.cmbVarredura)
        Me.gbRetransAutLoc.Controls.Add(Me.lblVarredura)
        Me.gbRetransAutLoc.Controls.Add(Me.cmbCanalInicial)
        Me.gbRetransAutLoc.Controls.Add(Me.lblCanalInicial)
        Me.gbRetransAutLoc.ForeColor = System.Drawing.SystemColors.InfoText
        Me.gbRetransAutLoc.Location = New System.Drawing.Point(469, 305)
        Me.gbRetransAutLoc.Name = "gbRetransAutLoc"
        Me.gbRetransAutLoc.Size = New System.Drawing.Size(148, 79)
        Me.gbRetransAutLoc.TabIndex = 30
        Me.gbRetransAutLoc.TabStop = False
        Me.gbRetransAutLoc.Text = "Retrans Automática/Local"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(133, 49)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(12, 13)
        Me.Label2.TabIndex = 27
        Me.Label2.Text = "s"
        '
        'cmbVarredura
        '
        Me.cmbVarredura.FormattingEnabled = True
        Me.cmbVarredura.Location = New System.Drawing.Point(78, 46)
        Me.cmbVarredura.Name = "cmbVarredura"
        Me.cmbVarredura.Size = New System.Drawing.Size(54, 21)
        Me.cmbVarredura.TabIndex = 26
        '
        'lblVarredura
        '
        Me.lblVarredura.AutoSize = True
        Me.lblVarredura.Location = New System.Drawing.Point(6, 49)
        Me.lblVarredura.Name = "lblVarredura"
        Me.lblVarredura.Size = New System.Drawing.Size(56, 13)
        Me.lblVarredura.TabIndex = 25
        Me.lblVarredura.Text = "Varredura:"
        '
        'cmbCanalInicial
        '
        Me.cmbCanalInicial.FormattingEnabled = True
        Me.cmbCanalInicial.Location = New System.Drawing.Point(78, 23)
        Me.cmbCanalInicial.Name = "cmbCanalInicial"
        Me.cmbCanalInicial.Size = New System.Drawing.Size(54, 21)
        Me.cmbCanalInicial.TabIndex = 24
        '
        'lblCanalInicial
        '
        Me.lblCanalInicial.AutoSize = True
        Me.lblCanalInicial.Location = New System.Drawing.Point(6, 26)
        Me.lblCanalInicial.Name = "lblCanalInicial"
        Me.lblCanalInicial.Size = New System.Drawing.Size(67, 13)
        Me.lblCanalInicial.TabIndex = 23
        Me.lblCanalInicial.Text = "Canal Inicial:"
        '
        'ContextMenuStrip_CopyPaste
        '
        Me.ContextMenuStrip_CopyPaste.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CopiarToolStripMenuItem, Me.ColarToolStripMenuItem, Me.ColarTodosToolStripMenuItem})
        Me.ContextMenuStrip_CopyPaste.Name = "ContextMenuStrip_CopyPaste"
        Me.ContextMenuStrip_CopyPaste.Size = New System.Drawing.Size(162, 70)
        '
        'CopiarToolStripMenuItem
        '
        Me.CopiarToolStripMenuItem.Name = "CopiarToolStripMenuItem"
        Me.CopiarToolStripMenuItem.Size = New System.Drawing.Size(161, 22)
        Me.CopiarToolStripMenuItem.Text = "Copiar"
        '
        'ColarToolStripMenuItem
        '
        Me.ColarToolStripMenuItem.Name = "ColarToolStripMenuItem"
        Me.ColarToolStripMenuItem.Size = New System.Drawing.Size(161, 22)
        Me.ColarToolStripMenuItem.Text = "Colar"
        '
        'ColarTodosToolStripMenuItem
        '
        Me.ColarTodosToolStripMenuItem.Name = "ColarTodosToolStripMenuItem"
        Me.ColarTodosToolStripMenuItem.Size = New System.Drawing.Size(161, 22)
        Me.ColarTodosToolStripMenuItem.Text = "Colar para todos"
        '
        'gbModoRele
        '
        Me.gbModoRele.Controls.Add(Me.cmdModoRele2)
        Me.gbModoRele.Controls.Add(Me.Label3)
        Me.gbModoRele.Controls.Add(Me.cmdModoRele1)
        Me.gbModoRele.Controls.Add(Me.Label4)
        Me.gbModoRele.ForeColor = System.Drawing.SystemColors.InfoText
        Me.gbModoRele.Location = New System.Drawing.Point(469, 390)
        Me.gbModoRele.Name = "gbModoRele"
        Me.gbModoRele.Size = New System.Drawing.Size(148, 134)
        Me.gbModoRele.TabIndex = 31
        Me.gbModoRele.TabStop = False
        Me.gbModoRele.Text = "Modo Rele"
        '
        'cmdModoRele2
        '
        Me.cmdModoRele2.FormattingEnabled = True
        Me.cmdModoRele2.Location = New System.Drawing.Point(53, 71)
        Me.cmdModoRele2.Name = "cmdModoRele2"
        Me.cmdModoRele2.Size = New System.Drawing.Size(79, 21)
        Me.cmdModoRele2.TabIndex = 26
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 74)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(41, 13)
        Me.Label3.TabIndex = 25
        Me.Label3.Text = "Rele 2:"
        '
        'cmdModoRele1
        '
        Me.cmdModoRele1.FormattingEnabled = True
        Me.cmdModoRele1.Location = New System.Drawing.Point(53, 32)
        Me.cmdModoRele1.Name = "cmdModoRele1"
        Me.cmdModoRele1.Size = New System.Drawing.Size(79, 21)
        Me.cmdModoRele1.TabIndex = 24
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 35)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(41, 13)
        Me.Label4.TabIndex = 23
        Me.Label4.Text = "Rele 1:"
        '
        'frmConfigWUI211
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(784, 536)
        Me.Controls.Add(Me.gbModoRele)
        Me.Controls.Add(Me.gbRetransAutLoc)
        Me.Controls.Add(Me.gbCmds)
        Me.Controls.Add(Me.gbRRemotaLocal)
        Me.Controls.Add(Me.gbSaida)
        Me.Controls.Add(Me.picConfig)
        Me.Controls.Add(Me.tabConfig)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Location = New System.Drawing.Point(3, 29)
        Me.Name = "frmConfigWUI211"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Configuração"
        Me.picConfig.ResumeLayout(False)
        Me.gbTipoRetransmissao.ResumeLayout(False)
        Me.gbTipoRetransmissao.PerformLayout()
        CType(Me.nUpDwnLLow, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDwnLHigh, System.ComponentModel.ISupportInitialize).EndInit()
        Me.picAlarm.ResumeLayout(False)
        Me.picAlarm.PerformLayout()
        CType(Me.nUpDowSetPoint, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowTEspera, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowHisterese, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tabAlarm, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraInput.ResumeLayout(False)
        Me.fraInput.PerformLayout()
        CType(Me.nUpDowIndMin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowIndMax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowOffSet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbRRemotaLocal.ResumeLayout(False)
        CType(Me.tabConfig, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbSaida.ResumeLayout(False)
        CType(Me.dgViewSaida, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbCmds.ResumeLayout(False)
        Me.gbRetransAutLoc.ResumeLayout(False)
        Me.gbRetransAutLoc.PerformLayout()
        Me.ContextMenuStrip_CopyPaste.ResumeLayout(False)
        Me.gbModoRele.ResumeLayout(False)
        Me.gbModoRele.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
#End Region
End Class
