Partial Class frmWUI101_Config
    Inherits System.Windows.Forms.Form

    'Observação: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmWUI101_Config))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.nUpDwnLLow = New System.Windows.Forms.NumericUpDown()
        Me.tabWUI101 = New System.Windows.Forms.TabControl()
        Me.tabEntrada = New System.Windows.Forms.TabPage()
        Me.panelConfigCanal = New System.Windows.Forms.Panel()
        Me.gbConfigRele2 = New System.Windows.Forms.GroupBox()
        Me.configRele2 = New System.Windows.Forms.CheckBox()
        Me.gbConfigRele1 = New System.Windows.Forms.GroupBox()
        Me.configRele1 = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cmbTipoBurnOut = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.nUpDowBOHigh = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.nUpDowBOLow = New System.Windows.Forms.NumericUpDown()
        Me.gbTempUnidades = New System.Windows.Forms.GroupBox()
        Me.optTempF = New System.Windows.Forms.RadioButton()
        Me.optTempC = New System.Windows.Forms.RadioButton()
        Me.gbFiltro = New System.Windows.Forms.GroupBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.nUDFiltroEntrada = New System.Windows.Forms.NumericUpDown()
        Me.fraInput = New System.Windows.Forms.GroupBox()
        Me.nUpDowIndMin = New System.Windows.Forms.NumericUpDown()
        Me.nUpDowIndMax = New System.Windows.Forms.NumericUpDown()
        Me.lblIndicacaoMin = New System.Windows.Forms.Label()
        Me.lblIndicMax = New System.Windows.Forms.Label()
        Me.cmbPontoDecimal = New System.Windows.Forms.ComboBox()
        Me.lblPontoDecimal = New System.Windows.Forms.Label()
        Me.lblOffset = New System.Windows.Forms.Label()
        Me.nUpDowOffSet = New System.Windows.Forms.NumericUpDown()
        Me.lblTipoSensor = New System.Windows.Forms.Label()
        Me.cmbTipoSensor = New System.Windows.Forms.ComboBox()
        Me.gbTipoFreq = New System.Windows.Forms.GroupBox()
        Me.gbFreqMax = New System.Windows.Forms.GroupBox()
        Me.nUDEntradaFreqMin = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.nUDEntradaFreqMax = New System.Windows.Forms.NumericUpDown()
        Me.lblHz = New System.Windows.Forms.Label()
        Me.gbAlarme2 = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.txtTotSP_Al2 = New System.Windows.Forms.TextBox()
        Me.nUpDowA2TEspera2 = New System.Windows.Forms.NumericUpDown()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.nUpDowSetPoint2 = New System.Windows.Forms.NumericUpDown()
        Me.lblSetPoint2 = New System.Windows.Forms.Label()
        Me.nUpDowA2TEspera1 = New System.Windows.Forms.NumericUpDown()
        Me.lblTempoEspera2 = New System.Windows.Forms.Label()
        Me.nUpDowHisterese2 = New System.Windows.Forms.NumericUpDown()
        Me.lblHisterese2 = New System.Windows.Forms.Label()
        Me.cmbAlarme2 = New System.Windows.Forms.ComboBox()
        Me.lblCondAlarme2 = New System.Windows.Forms.Label()
        Me.gbAlarme1 = New System.Windows.Forms.GroupBox()
        Me.picAlarm = New System.Windows.Forms.Panel()
        Me.txtTotSP_Al1 = New System.Windows.Forms.TextBox()
        Me.nUpDowA1TEspera2 = New System.Windows.Forms.NumericUpDown()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.nUpDowSetPoint1 = New System.Windows.Forms.NumericUpDown()
        Me.lblSetPoint1 = New System.Windows.Forms.Label()
        Me.nUpDowA1TEspera1 = New System.Windows.Forms.NumericUpDown()
        Me.lblTempoEspera1 = New System.Windows.Forms.Label()
        Me.nUpDowHisterese1 = New System.Windows.Forms.NumericUpDown()
        Me.lblHisterese1 = New System.Windows.Forms.Label()
        Me.cmbAlarme1 = New System.Windows.Forms.ComboBox()
        Me.lblCondAlarme1 = New System.Windows.Forms.Label()
        Me.tabRetrans = New System.Windows.Forms.TabPage()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.nUpDwnSpan = New System.Windows.Forms.NumericUpDown()
        Me.nUpDwnZero = New System.Windows.Forms.NumericUpDown()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.nUpDwnVSeg = New System.Windows.Forms.NumericUpDown()
        Me.gbTipoRetransmissao = New System.Windows.Forms.GroupBox()
        Me.nUpDwnLHigh = New System.Windows.Forms.NumericUpDown()
        Me.lblTRLow = New System.Windows.Forms.Label()
        Me.lblTRHigh = New System.Windows.Forms.Label()
        Me.cmbTRReferencia = New System.Windows.Forms.ComboBox()
        Me.cmbTRFaixa = New System.Windows.Forms.ComboBox()
        Me.tabLin = New System.Windows.Forms.TabPage()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.radioFatorSubLINO = New System.Windows.Forms.RadioButton()
        Me.radioFatorAdiLINO = New System.Windows.Forms.RadioButton()
        Me.radioFatorMulLINO = New System.Windows.Forms.RadioButton()
        Me.cmdFatorMulLINO = New System.Windows.Forms.Button()
        Me.txtFatorMulLINO = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.gbFatorMulXS = New System.Windows.Forms.GroupBox()
        Me.radioFatorSubLINI = New System.Windows.Forms.RadioButton()
        Me.radioFatorAdiLINI = New System.Windows.Forms.RadioButton()
        Me.radioFatorMulLINI = New System.Windows.Forms.RadioButton()
        Me.cmdFatorMulLINI = New System.Windows.Forms.Button()
        Me.txtFatorMulLINI = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.gbLinAnaGrafico = New System.Windows.Forms.GroupBox()
        Me.cmdLinAnaGrafico = New System.Windows.Forms.Button()
        Me.cmdOrdenarDecrescenteLINOUT = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdOrdenarCrescenteLINOUT = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdOrdenarDecrescenteLININ = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdOrdenarCrescenteLININ = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdDelLine = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdAddLineDown = New DevExpress.XtraEditors.SimpleButton()
        Me.cmd_MoveDownLine = New System.Windows.Forms.Button()
        Me.cmd_MoveUPLine = New System.Windows.Forms.Button()
        Me.dgViewLin = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colLINI_XS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colLINO_XS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.chkHabilitaLin = New System.Windows.Forms.CheckBox()
        Me.tabTotalizacao = New System.Windows.Forms.TabPage()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.optModoContador = New System.Windows.Forms.RadioButton()
        Me.optModoTotalizador = New System.Windows.Forms.RadioButton()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.txtMonit_Tot_Parcial = New System.Windows.Forms.TextBox()
        Me.txtMonit_Tot_Acum = New System.Windows.Forms.TextBox()
        Me.lblTotParcial = New System.Windows.Forms.Label()
        Me.lblTotAcumulada = New System.Windows.Forms.Label()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.nUD_Tot_Tempo = New System.Windows.Forms.NumericUpDown()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.cbbResetaTot = New System.Windows.Forms.ComboBox()
        Me.nUD_TOT_COUNT = New System.Windows.Forms.NumericUpDown()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.optPreDeterAuto = New System.Windows.Forms.RadioButton()
        Me.optPreDeterManual = New System.Windows.Forms.RadioButton()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.optDesabilitaTotDig = New System.Windows.Forms.RadioButton()
        Me.optDesabilitaTot = New System.Windows.Forms.RadioButton()
        Me.optHabilitaTot = New System.Windows.Forms.RadioButton()
        Me.cmdfechar = New System.Windows.Forms.Button()
        Me.errProvTextoIndicativo = New System.Windows.Forms.ErrorProvider(Me.components)
        CType(Me.nUpDwnLLow, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabWUI101.SuspendLayout()
        Me.tabEntrada.SuspendLayout()
        Me.panelConfigCanal.SuspendLayout()
        Me.gbConfigRele2.SuspendLayout()
        Me.gbConfigRele1.SuspendLayout()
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
        Me.gbAlarme2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.nUpDowA2TEspera2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowSetPoint2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowA2TEspera1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowHisterese2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbAlarme1.SuspendLayout()
        Me.picAlarm.SuspendLayout()
        CType(Me.nUpDowA1TEspera2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowSetPoint1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowA1TEspera1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowHisterese1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabRetrans.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.nUpDwnSpan, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDwnZero, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.nUpDwnVSeg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbTipoRetransmissao.SuspendLayout()
        CType(Me.nUpDwnLHigh, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabLin.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.gbFatorMulXS.SuspendLayout()
        Me.gbLinAnaGrafico.SuspendLayout()
        CType(Me.dgViewLin, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        Me.tabTotalizacao.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        CType(Me.nUD_Tot_Tempo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUD_TOT_COUNT, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        CType(Me.errProvTextoIndicativo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'nUpDwnLLow
        '
        Me.nUpDwnLLow.Location = New System.Drawing.Point(72, 182)
        Me.nUpDwnLLow.Margin = New System.Windows.Forms.Padding(4)
        Me.nUpDwnLLow.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.nUpDwnLLow.Minimum = New Decimal(New Integer() {9999, 0, 0, -2147483648})
        Me.nUpDwnLLow.Name = "nUpDwnLLow"
        Me.nUpDwnLLow.Size = New System.Drawing.Size(97, 22)
        Me.nUpDwnLLow.TabIndex = 10
        '
        'tabWUI101
        '
        Me.tabWUI101.Controls.Add(Me.tabEntrada)
        Me.tabWUI101.Controls.Add(Me.tabRetrans)
        Me.tabWUI101.Controls.Add(Me.tabLin)
        Me.tabWUI101.Controls.Add(Me.tabTotalizacao)
        Me.tabWUI101.Location = New System.Drawing.Point(4, 4)
        Me.tabWUI101.Margin = New System.Windows.Forms.Padding(4)
        Me.tabWUI101.Name = "tabWUI101"
        Me.tabWUI101.SelectedIndex = 0
        Me.tabWUI101.Size = New System.Drawing.Size(1085, 576)
        Me.tabWUI101.TabIndex = 4
        '
        'tabEntrada
        '
        Me.tabEntrada.Controls.Add(Me.panelConfigCanal)
        Me.tabEntrada.Location = New System.Drawing.Point(4, 25)
        Me.tabEntrada.Margin = New System.Windows.Forms.Padding(4)
        Me.tabEntrada.Name = "tabEntrada"
        Me.tabEntrada.Padding = New System.Windows.Forms.Padding(4)
        Me.tabEntrada.Size = New System.Drawing.Size(1077, 547)
        Me.tabEntrada.TabIndex = 0
        Me.tabEntrada.Text = "Config Entrada"
        Me.tabEntrada.UseVisualStyleBackColor = True
        '
        'panelConfigCanal
        '
        Me.panelConfigCanal.BackColor = System.Drawing.Color.White
        Me.panelConfigCanal.Controls.Add(Me.gbConfigRele2)
        Me.panelConfigCanal.Controls.Add(Me.gbConfigRele1)
        Me.panelConfigCanal.Controls.Add(Me.GroupBox1)
        Me.panelConfigCanal.Controls.Add(Me.gbTempUnidades)
        Me.panelConfigCanal.Controls.Add(Me.gbFiltro)
        Me.panelConfigCanal.Controls.Add(Me.fraInput)
        Me.panelConfigCanal.Controls.Add(Me.gbTipoFreq)
        Me.panelConfigCanal.Controls.Add(Me.gbAlarme2)
        Me.panelConfigCanal.Controls.Add(Me.gbAlarme1)
        Me.panelConfigCanal.Location = New System.Drawing.Point(4, 7)
        Me.panelConfigCanal.Margin = New System.Windows.Forms.Padding(4)
        Me.panelConfigCanal.Name = "panelConfigCanal"
        Me.panelConfigCanal.Size = New System.Drawing.Size(835, 524)
        Me.panelConfigCanal.TabIndex = 38
        '
        'gbConfigRele2
        '
        Me.gbConfigRele2.Controls.Add(Me.configRele2)
        Me.gbConfigRele2.ForeColor = System.Drawing.Color.Red
        Me.gbConfigRele2.Location = New System.Drawing.Point(433, 460)
        Me.gbConfigRele2.Margin = New System.Windows.Forms.Padding(4)
        Me.gbConfigRele2.Name = "gbConfigRele2"
        Me.gbConfigRele2.Padding = New System.Windows.Forms.Padding(4)
        Me.gbConfigRele2.Size = New System.Drawing.Size(387, 55)
        Me.gbConfigRele2.TabIndex = 40
        Me.gbConfigRele2.TabStop = False
        Me.gbConfigRele2.Text = "Configuração do Rele 2"
        Me.gbConfigRele2.Visible = False
        '
        'configRele2
        '
        Me.configRele2.AutoSize = True
        Me.configRele2.Location = New System.Drawing.Point(12, 23)
        Me.configRele2.Margin = New System.Windows.Forms.Padding(4)
        Me.configRele2.Name = "configRele2"
        Me.configRele2.Size = New System.Drawing.Size(84, 21)
        Me.configRele2.TabIndex = 37
        Me.configRele2.Text = "Invertido"
        Me.configRele2.UseVisualStyleBackColor = True
        '
        'gbConfigRele1
        '
        Me.gbConfigRele1.Controls.Add(Me.configRele1)
        Me.gbConfigRele1.ForeColor = System.Drawing.Color.Red
        Me.gbConfigRele1.Location = New System.Drawing.Point(24, 460)
        Me.gbConfigRele1.Margin = New System.Windows.Forms.Padding(4)
        Me.gbConfigRele1.Name = "gbConfigRele1"
        Me.gbConfigRele1.Padding = New System.Windows.Forms.Padding(4)
        Me.gbConfigRele1.Size = New System.Drawing.Size(379, 55)
        Me.gbConfigRele1.TabIndex = 39
        Me.gbConfigRele1.TabStop = False
        Me.gbConfigRele1.Text = "Configuração do Rele 1"
        Me.gbConfigRele1.Visible = False
        '
        'configRele1
        '
        Me.configRele1.AutoSize = True
        Me.configRele1.Location = New System.Drawing.Point(12, 23)
        Me.configRele1.Margin = New System.Windows.Forms.Padding(4)
        Me.configRele1.Name = "configRele1"
        Me.configRele1.Size = New System.Drawing.Size(84, 21)
        Me.configRele1.TabIndex = 37
        Me.configRele1.Text = "Invertido"
        Me.configRele1.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cmbTipoBurnOut)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.nUpDowBOHigh)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.nUpDowBOLow)
        Me.GroupBox1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox1.Location = New System.Drawing.Point(584, 82)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Size = New System.Drawing.Size(236, 127)
        Me.GroupBox1.TabIndex = 36
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Burn Out"
        '
        'cmbTipoBurnOut
        '
        Me.cmbTipoBurnOut.BackColor = System.Drawing.SystemColors.Window
        Me.cmbTipoBurnOut.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbTipoBurnOut.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbTipoBurnOut.Location = New System.Drawing.Point(8, 27)
        Me.cmbTipoBurnOut.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbTipoBurnOut.Name = "cmbTipoBurnOut"
        Me.cmbTipoBurnOut.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbTipoBurnOut.Size = New System.Drawing.Size(123, 24)
        Me.cmbTipoBurnOut.TabIndex = 37
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(123, 65)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(41, 17)
        Me.Label1.TabIndex = 38
        Me.Label1.Text = "High:"
        '
        'nUpDowBOHigh
        '
        Me.nUpDowBOHigh.Location = New System.Drawing.Point(127, 87)
        Me.nUpDowBOHigh.Margin = New System.Windows.Forms.Padding(4)
        Me.nUpDowBOHigh.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowBOHigh.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowBOHigh.Name = "nUpDowBOHigh"
        Me.nUpDowBOHigh.Size = New System.Drawing.Size(101, 22)
        Me.nUpDowBOHigh.TabIndex = 40
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(4, 68)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(37, 17)
        Me.Label2.TabIndex = 37
        Me.Label2.Text = "Low:"
        '
        'nUpDowBOLow
        '
        Me.nUpDowBOLow.Location = New System.Drawing.Point(8, 87)
        Me.nUpDowBOLow.Margin = New System.Windows.Forms.Padding(4)
        Me.nUpDowBOLow.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowBOLow.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowBOLow.Name = "nUpDowBOLow"
        Me.nUpDowBOLow.Size = New System.Drawing.Size(101, 22)
        Me.nUpDowBOLow.TabIndex = 39
        '
        'gbTempUnidades
        '
        Me.gbTempUnidades.Controls.Add(Me.optTempF)
        Me.gbTempUnidades.Controls.Add(Me.optTempC)
        Me.gbTempUnidades.ForeColor = System.Drawing.SystemColors.ControlText
        Me.gbTempUnidades.Location = New System.Drawing.Point(584, 4)
        Me.gbTempUnidades.Margin = New System.Windows.Forms.Padding(4)
        Me.gbTempUnidades.Name = "gbTempUnidades"
        Me.gbTempUnidades.Padding = New System.Windows.Forms.Padding(4)
        Me.gbTempUnidades.Size = New System.Drawing.Size(236, 76)
        Me.gbTempUnidades.TabIndex = 35
        Me.gbTempUnidades.TabStop = False
        Me.gbTempUnidades.Text = "Temp Unidades"
        '
        'optTempF
        '
        Me.optTempF.AutoSize = True
        Me.optTempF.Location = New System.Drawing.Point(144, 37)
        Me.optTempF.Margin = New System.Windows.Forms.Padding(4)
        Me.optTempF.Name = "optTempF"
        Me.optTempF.Size = New System.Drawing.Size(42, 21)
        Me.optTempF.TabIndex = 1
        Me.optTempF.TabStop = True
        Me.optTempF.Text = "ºF"
        Me.optTempF.UseVisualStyleBackColor = True
        '
        'optTempC
        '
        Me.optTempC.AutoSize = True
        Me.optTempC.Location = New System.Drawing.Point(60, 37)
        Me.optTempC.Margin = New System.Windows.Forms.Padding(4)
        Me.optTempC.Name = "optTempC"
        Me.optTempC.Size = New System.Drawing.Size(43, 21)
        Me.optTempC.TabIndex = 0
        Me.optTempC.TabStop = True
        Me.optTempC.Text = "ºC"
        Me.optTempC.UseVisualStyleBackColor = True
        '
        'gbFiltro
        '
        Me.gbFiltro.Controls.Add(Me.Label8)
        Me.gbFiltro.Controls.Add(Me.nUDFiltroEntrada)
        Me.gbFiltro.ForeColor = System.Drawing.SystemColors.ControlText
        Me.gbFiltro.Location = New System.Drawing.Point(308, 143)
        Me.gbFiltro.Margin = New System.Windows.Forms.Padding(4)
        Me.gbFiltro.Name = "gbFiltro"
        Me.gbFiltro.Padding = New System.Windows.Forms.Padding(4)
        Me.gbFiltro.Size = New System.Drawing.Size(267, 66)
        Me.gbFiltro.TabIndex = 34
        Me.gbFiltro.TabStop = False
        Me.gbFiltro.Text = "Filtro Entrada"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(164, 30)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(70, 17)
        Me.Label8.TabIndex = 38
        Me.Label8.Text = "segundos"
        '
        'nUDFiltroEntrada
        '
        Me.nUDFiltroEntrada.Location = New System.Drawing.Point(35, 27)
        Me.nUDFiltroEntrada.Margin = New System.Windows.Forms.Padding(4)
        Me.nUDFiltroEntrada.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nUDFiltroEntrada.Name = "nUDFiltroEntrada"
        Me.nUDFiltroEntrada.Size = New System.Drawing.Size(124, 22)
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
        Me.fraInput.Location = New System.Drawing.Point(24, 4)
        Me.fraInput.Margin = New System.Windows.Forms.Padding(4)
        Me.fraInput.Name = "fraInput"
        Me.fraInput.Padding = New System.Windows.Forms.Padding(4)
        Me.fraInput.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraInput.Size = New System.Drawing.Size(273, 206)
        Me.fraInput.TabIndex = 15
        Me.fraInput.TabStop = False
        Me.fraInput.Text = "Entradas"
        '
        'nUpDowIndMin
        '
        Me.nUpDowIndMin.Location = New System.Drawing.Point(129, 159)
        Me.nUpDowIndMin.Margin = New System.Windows.Forms.Padding(4)
        Me.nUpDowIndMin.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowIndMin.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowIndMin.Name = "nUpDowIndMin"
        Me.nUpDowIndMin.Size = New System.Drawing.Size(121, 22)
        Me.nUpDowIndMin.TabIndex = 36
        '
        'nUpDowIndMax
        '
        Me.nUpDowIndMax.Location = New System.Drawing.Point(129, 127)
        Me.nUpDowIndMax.Margin = New System.Windows.Forms.Padding(4)
        Me.nUpDowIndMax.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowIndMax.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowIndMax.Name = "nUpDowIndMax"
        Me.nUpDowIndMax.Size = New System.Drawing.Size(121, 22)
        Me.nUpDowIndMax.TabIndex = 35
        '
        'lblIndicacaoMin
        '
        Me.lblIndicacaoMin.AutoSize = True
        Me.lblIndicacaoMin.Location = New System.Drawing.Point(17, 159)
        Me.lblIndicacaoMin.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblIndicacaoMin.Name = "lblIndicacaoMin"
        Me.lblIndicacaoMin.Size = New System.Drawing.Size(85, 17)
        Me.lblIndicacaoMin.TabIndex = 34
        Me.lblIndicacaoMin.Text = "Un Eng Min:"
        '
        'lblIndicMax
        '
        Me.lblIndicMax.AutoSize = True
        Me.lblIndicMax.Location = New System.Drawing.Point(17, 127)
        Me.lblIndicMax.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblIndicMax.Name = "lblIndicMax"
        Me.lblIndicMax.Size = New System.Drawing.Size(88, 17)
        Me.lblIndicMax.TabIndex = 33
        Me.lblIndicMax.Text = "Un Eng Max:"
        '
        'cmbPontoDecimal
        '
        Me.cmbPontoDecimal.BackColor = System.Drawing.SystemColors.Window
        Me.cmbPontoDecimal.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbPontoDecimal.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbPontoDecimal.Location = New System.Drawing.Point(129, 90)
        Me.cmbPontoDecimal.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbPontoDecimal.Name = "cmbPontoDecimal"
        Me.cmbPontoDecimal.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbPontoDecimal.Size = New System.Drawing.Size(123, 24)
        Me.cmbPontoDecimal.TabIndex = 3
        '
        'lblPontoDecimal
        '
        Me.lblPontoDecimal.AutoSize = True
        Me.lblPontoDecimal.Location = New System.Drawing.Point(17, 94)
        Me.lblPontoDecimal.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblPontoDecimal.Name = "lblPontoDecimal"
        Me.lblPontoDecimal.Size = New System.Drawing.Size(103, 17)
        Me.lblPontoDecimal.TabIndex = 32
        Me.lblPontoDecimal.Text = "Ponto Decimal:"
        '
        'lblOffset
        '
        Me.lblOffset.AutoSize = True
        Me.lblOffset.Location = New System.Drawing.Point(17, 60)
        Me.lblOffset.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblOffset.Name = "lblOffset"
        Me.lblOffset.Size = New System.Drawing.Size(50, 17)
        Me.lblOffset.TabIndex = 31
        Me.lblOffset.Text = "Offset:"
        '
        'nUpDowOffSet
        '
        Me.nUpDowOffSet.Location = New System.Drawing.Point(129, 57)
        Me.nUpDowOffSet.Margin = New System.Windows.Forms.Padding(4)
        Me.nUpDowOffSet.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowOffSet.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowOffSet.Name = "nUpDowOffSet"
        Me.nUpDowOffSet.Size = New System.Drawing.Size(124, 22)
        Me.nUpDowOffSet.TabIndex = 30
        '
        'lblTipoSensor
        '
        Me.lblTipoSensor.AutoSize = True
        Me.lblTipoSensor.Location = New System.Drawing.Point(17, 23)
        Me.lblTipoSensor.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTipoSensor.Name = "lblTipoSensor"
        Me.lblTipoSensor.Size = New System.Drawing.Size(94, 17)
        Me.lblTipoSensor.TabIndex = 22
        Me.lblTipoSensor.Text = "Tipo Entrada:"
        '
        'cmbTipoSensor
        '
        Me.cmbTipoSensor.BackColor = System.Drawing.SystemColors.Window
        Me.cmbTipoSensor.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbTipoSensor.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbTipoSensor.Location = New System.Drawing.Point(129, 23)
        Me.cmbTipoSensor.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbTipoSensor.Name = "cmbTipoSensor"
        Me.cmbTipoSensor.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbTipoSensor.Size = New System.Drawing.Size(123, 24)
        Me.cmbTipoSensor.TabIndex = 1
        '
        'gbTipoFreq
        '
        Me.gbTipoFreq.BackColor = System.Drawing.Color.White
        Me.gbTipoFreq.Controls.Add(Me.gbFreqMax)
        Me.gbTipoFreq.ForeColor = System.Drawing.SystemColors.InfoText
        Me.gbTipoFreq.Location = New System.Drawing.Point(305, 4)
        Me.gbTipoFreq.Margin = New System.Windows.Forms.Padding(4)
        Me.gbTipoFreq.Name = "gbTipoFreq"
        Me.gbTipoFreq.Padding = New System.Windows.Forms.Padding(4)
        Me.gbTipoFreq.Size = New System.Drawing.Size(271, 134)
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
        Me.gbFreqMax.Location = New System.Drawing.Point(20, 23)
        Me.gbFreqMax.Margin = New System.Windows.Forms.Padding(4)
        Me.gbFreqMax.Name = "gbFreqMax"
        Me.gbFreqMax.Padding = New System.Windows.Forms.Padding(4)
        Me.gbFreqMax.Size = New System.Drawing.Size(233, 97)
        Me.gbFreqMax.TabIndex = 0
        Me.gbFreqMax.TabStop = False
        Me.gbFreqMax.Text = "Freq Max Unidade Engenharia"
        '
        'nUDEntradaFreqMin
        '
        Me.nUDEntradaFreqMin.Location = New System.Drawing.Point(17, 55)
        Me.nUDEntradaFreqMin.Margin = New System.Windows.Forms.Padding(4)
        Me.nUDEntradaFreqMin.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUDEntradaFreqMin.Name = "nUDEntradaFreqMin"
        Me.nUDEntradaFreqMin.Size = New System.Drawing.Size(124, 22)
        Me.nUDEntradaFreqMin.TabIndex = 27
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(149, 60)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(61, 17)
        Me.Label4.TabIndex = 26
        Me.Label4.Text = "Hz (Min)"
        '
        'nUDEntradaFreqMax
        '
        Me.nUDEntradaFreqMax.Location = New System.Drawing.Point(17, 23)
        Me.nUDEntradaFreqMax.Margin = New System.Windows.Forms.Padding(4)
        Me.nUDEntradaFreqMax.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUDEntradaFreqMax.Name = "nUDEntradaFreqMax"
        Me.nUDEntradaFreqMax.Size = New System.Drawing.Size(124, 22)
        Me.nUDEntradaFreqMax.TabIndex = 25
        '
        'lblHz
        '
        Me.lblHz.AutoSize = True
        Me.lblHz.Location = New System.Drawing.Point(149, 28)
        Me.lblHz.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblHz.Name = "lblHz"
        Me.lblHz.Size = New System.Drawing.Size(64, 17)
        Me.lblHz.TabIndex = 1
        Me.lblHz.Text = "Hz (Max)"
        '
        'gbAlarme2
        '
        Me.gbAlarme2.Controls.Add(Me.Panel1)
        Me.gbAlarme2.ForeColor = System.Drawing.SystemColors.InfoText
        Me.gbAlarme2.Location = New System.Drawing.Point(433, 212)
        Me.gbAlarme2.Margin = New System.Windows.Forms.Padding(4)
        Me.gbAlarme2.Name = "gbAlarme2"
        Me.gbAlarme2.Padding = New System.Windows.Forms.Padding(4)
        Me.gbAlarme2.Size = New System.Drawing.Size(387, 246)
        Me.gbAlarme2.TabIndex = 32
        Me.gbAlarme2.TabStop = False
        Me.gbAlarme2.Text = "Alarme 2"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.txtTotSP_Al2)
        Me.Panel1.Controls.Add(Me.nUpDowA2TEspera2)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.nUpDowSetPoint2)
        Me.Panel1.Controls.Add(Me.lblSetPoint2)
        Me.Panel1.Controls.Add(Me.nUpDowA2TEspera1)
        Me.Panel1.Controls.Add(Me.lblTempoEspera2)
        Me.Panel1.Controls.Add(Me.nUpDowHisterese2)
        Me.Panel1.Controls.Add(Me.lblHisterese2)
        Me.Panel1.Controls.Add(Me.cmbAlarme2)
        Me.Panel1.Controls.Add(Me.lblCondAlarme2)
        Me.Panel1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Panel1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Panel1.Location = New System.Drawing.Point(27, 23)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Panel1.Size = New System.Drawing.Size(336, 203)
        Me.Panel1.TabIndex = 29
        Me.Panel1.TabStop = True
        '
        'txtTotSP_Al2
        '
        Me.txtTotSP_Al2.Location = New System.Drawing.Point(228, 161)
        Me.txtTotSP_Al2.Name = "txtTotSP_Al2"
        Me.txtTotSP_Al2.Size = New System.Drawing.Size(112, 22)
        Me.txtTotSP_Al2.TabIndex = 26
        Me.txtTotSP_Al2.Visible = False
        '
        'nUpDowA2TEspera2
        '
        Me.nUpDowA2TEspera2.Location = New System.Drawing.Point(109, 126)
        Me.nUpDowA2TEspera2.Margin = New System.Windows.Forms.Padding(4)
        Me.nUpDowA2TEspera2.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nUpDowA2TEspera2.Name = "nUpDowA2TEspera2"
        Me.nUpDowA2TEspera2.Size = New System.Drawing.Size(112, 22)
        Me.nUpDowA2TEspera2.TabIndex = 23
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(4, 128)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(68, 17)
        Me.Label7.TabIndex = 24
        Me.Label7.Text = "Tempo 2:"
        '
        'nUpDowSetPoint2
        '
        Me.nUpDowSetPoint2.Location = New System.Drawing.Point(109, 161)
        Me.nUpDowSetPoint2.Margin = New System.Windows.Forms.Padding(4)
        Me.nUpDowSetPoint2.Maximum = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.nUpDowSetPoint2.Minimum = New Decimal(New Integer() {99999999, 0, 0, -2147483648})
        Me.nUpDowSetPoint2.Name = "nUpDowSetPoint2"
        Me.nUpDowSetPoint2.Size = New System.Drawing.Size(112, 22)
        Me.nUpDowSetPoint2.TabIndex = 11
        '
        'lblSetPoint2
        '
        Me.lblSetPoint2.AutoSize = True
        Me.lblSetPoint2.Location = New System.Drawing.Point(4, 164)
        Me.lblSetPoint2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblSetPoint2.Name = "lblSetPoint2"
        Me.lblSetPoint2.Size = New System.Drawing.Size(69, 17)
        Me.lblSetPoint2.TabIndex = 22
        Me.lblSetPoint2.Text = "Set Point:"
        '
        'nUpDowA2TEspera1
        '
        Me.nUpDowA2TEspera1.Location = New System.Drawing.Point(109, 89)
        Me.nUpDowA2TEspera1.Margin = New System.Windows.Forms.Padding(4)
        Me.nUpDowA2TEspera1.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nUpDowA2TEspera1.Name = "nUpDowA2TEspera1"
        Me.nUpDowA2TEspera1.Size = New System.Drawing.Size(112, 22)
        Me.nUpDowA2TEspera1.TabIndex = 10
        '
        'lblTempoEspera2
        '
        Me.lblTempoEspera2.AutoSize = True
        Me.lblTempoEspera2.Location = New System.Drawing.Point(4, 91)
        Me.lblTempoEspera2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTempoEspera2.Name = "lblTempoEspera2"
        Me.lblTempoEspera2.Size = New System.Drawing.Size(68, 17)
        Me.lblTempoEspera2.TabIndex = 21
        Me.lblTempoEspera2.Text = "Tempo 1:"
        '
        'nUpDowHisterese2
        '
        Me.nUpDowHisterese2.Location = New System.Drawing.Point(109, 50)
        Me.nUpDowHisterese2.Margin = New System.Windows.Forms.Padding(4)
        Me.nUpDowHisterese2.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowHisterese2.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowHisterese2.Name = "nUpDowHisterese2"
        Me.nUpDowHisterese2.Size = New System.Drawing.Size(112, 22)
        Me.nUpDowHisterese2.TabIndex = 8
        '
        'lblHisterese2
        '
        Me.lblHisterese2.AutoSize = True
        Me.lblHisterese2.Location = New System.Drawing.Point(4, 53)
        Me.lblHisterese2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblHisterese2.Name = "lblHisterese2"
        Me.lblHisterese2.Size = New System.Drawing.Size(72, 17)
        Me.lblHisterese2.TabIndex = 20
        Me.lblHisterese2.Text = "Histerese:"
        '
        'cmbAlarme2
        '
        Me.cmbAlarme2.BackColor = System.Drawing.SystemColors.Window
        Me.cmbAlarme2.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbAlarme2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbAlarme2.Location = New System.Drawing.Point(109, 11)
        Me.cmbAlarme2.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbAlarme2.Name = "cmbAlarme2"
        Me.cmbAlarme2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbAlarme2.Size = New System.Drawing.Size(212, 24)
        Me.cmbAlarme2.TabIndex = 8
        '
        'lblCondAlarme2
        '
        Me.lblCondAlarme2.AutoSize = True
        Me.lblCondAlarme2.Location = New System.Drawing.Point(4, 15)
        Me.lblCondAlarme2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblCondAlarme2.Name = "lblCondAlarme2"
        Me.lblCondAlarme2.Size = New System.Drawing.Size(93, 17)
        Me.lblCondAlarme2.TabIndex = 19
        Me.lblCondAlarme2.Text = "Cond Alarme:"
        '
        'gbAlarme1
        '
        Me.gbAlarme1.Controls.Add(Me.picAlarm)
        Me.gbAlarme1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.gbAlarme1.Location = New System.Drawing.Point(24, 212)
        Me.gbAlarme1.Margin = New System.Windows.Forms.Padding(4)
        Me.gbAlarme1.Name = "gbAlarme1"
        Me.gbAlarme1.Padding = New System.Windows.Forms.Padding(4)
        Me.gbAlarme1.Size = New System.Drawing.Size(379, 246)
        Me.gbAlarme1.TabIndex = 31
        Me.gbAlarme1.TabStop = False
        Me.gbAlarme1.Text = "Alarme 1"
        '
        'picAlarm
        '
        Me.picAlarm.BackColor = System.Drawing.Color.White
        Me.picAlarm.Controls.Add(Me.txtTotSP_Al1)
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
        Me.picAlarm.Location = New System.Drawing.Point(21, 23)
        Me.picAlarm.Margin = New System.Windows.Forms.Padding(4)
        Me.picAlarm.Name = "picAlarm"
        Me.picAlarm.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picAlarm.Size = New System.Drawing.Size(335, 203)
        Me.picAlarm.TabIndex = 29
        Me.picAlarm.TabStop = True
        '
        'txtTotSP_Al1
        '
        Me.txtTotSP_Al1.Location = New System.Drawing.Point(225, 161)
        Me.txtTotSP_Al1.Name = "txtTotSP_Al1"
        Me.txtTotSP_Al1.Size = New System.Drawing.Size(112, 22)
        Me.txtTotSP_Al1.TabIndex = 25
        Me.txtTotSP_Al1.Visible = False
        '
        'nUpDowA1TEspera2
        '
        Me.nUpDowA1TEspera2.Location = New System.Drawing.Point(109, 126)
        Me.nUpDowA1TEspera2.Margin = New System.Windows.Forms.Padding(4)
        Me.nUpDowA1TEspera2.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nUpDowA1TEspera2.Name = "nUpDowA1TEspera2"
        Me.nUpDowA1TEspera2.Size = New System.Drawing.Size(112, 22)
        Me.nUpDowA1TEspera2.TabIndex = 23
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(4, 128)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(68, 17)
        Me.Label6.TabIndex = 24
        Me.Label6.Text = "Tempo 2:"
        '
        'nUpDowSetPoint1
        '
        Me.nUpDowSetPoint1.Location = New System.Drawing.Point(109, 161)
        Me.nUpDowSetPoint1.Margin = New System.Windows.Forms.Padding(4)
        Me.nUpDowSetPoint1.Maximum = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.nUpDowSetPoint1.Minimum = New Decimal(New Integer() {99999999, 0, 0, -2147483648})
        Me.nUpDowSetPoint1.Name = "nUpDowSetPoint1"
        Me.nUpDowSetPoint1.Size = New System.Drawing.Size(112, 22)
        Me.nUpDowSetPoint1.TabIndex = 11
        '
        'lblSetPoint1
        '
        Me.lblSetPoint1.AutoSize = True
        Me.lblSetPoint1.Location = New System.Drawing.Point(4, 164)
        Me.lblSetPoint1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblSetPoint1.Name = "lblSetPoint1"
        Me.lblSetPoint1.Size = New System.Drawing.Size(69, 17)
        Me.lblSetPoint1.TabIndex = 22
        Me.lblSetPoint1.Text = "Set Point:"
        '
        'nUpDowA1TEspera1
        '
        Me.nUpDowA1TEspera1.Location = New System.Drawing.Point(109, 89)
        Me.nUpDowA1TEspera1.Margin = New System.Windows.Forms.Padding(4)
        Me.nUpDowA1TEspera1.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nUpDowA1TEspera1.Name = "nUpDowA1TEspera1"
        Me.nUpDowA1TEspera1.Size = New System.Drawing.Size(112, 22)
        Me.nUpDowA1TEspera1.TabIndex = 10
        '
        'lblTempoEspera1
        '
        Me.lblTempoEspera1.AutoSize = True
        Me.lblTempoEspera1.Location = New System.Drawing.Point(4, 91)
        Me.lblTempoEspera1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTempoEspera1.Name = "lblTempoEspera1"
        Me.lblTempoEspera1.Size = New System.Drawing.Size(68, 17)
        Me.lblTempoEspera1.TabIndex = 21
        Me.lblTempoEspera1.Text = "Tempo 1:"
        '
        'nUpDowHisterese1
        '
        Me.nUpDowHisterese1.Location = New System.Drawing.Point(109, 50)
        Me.nUpDowHisterese1.Margin = New System.Windows.Forms.Padding(4)
        Me.nUpDowHisterese1.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowHisterese1.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowHisterese1.Name = "nUpDowHisterese1"
        Me.nUpDowHisterese1.Size = New System.Drawing.Size(112, 22)
        Me.nUpDowHisterese1.TabIndex = 8
        '
        'lblHisterese1
        '
        Me.lblHisterese1.AutoSize = True
        Me.lblHisterese1.Location = New System.Drawing.Point(4, 53)
        Me.lblHisterese1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblHisterese1.Name = "lblHisterese1"
        Me.lblHisterese1.Size = New System.Drawing.Size(72, 17)
        Me.lblHisterese1.TabIndex = 20
        Me.lblHisterese1.Text = "Histerese:"
        '
        'cmbAlarme1
        '
        Me.cmbAlarme1.BackColor = System.Drawing.SystemColors.Window
        Me.cmbAlarme1.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbAlarme1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbAlarme1.Location = New System.Drawing.Point(109, 11)
        Me.cmbAlarme1.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbAlarme1.Name = "cmbAlarme1"
        Me.cmbAlarme1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbAlarme1.Size = New System.Drawing.Size(212, 24)
        Me.cmbAlarme1.TabIndex = 8
        '
        'lblCondAlarme1
        '
        Me.lblCondAlarme1.AutoSize = True
        Me.lblCondAlarme1.Location = New System.Drawing.Point(4, 15)
        Me.lblCondAlarme1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblCondAlarme1.Name = "lblCondAlarme1"
        Me.lblCondAlarme1.Size = New System.Drawing.Size(93, 17)
        Me.lblCondAlarme1.TabIndex = 19
        Me.lblCondAlarme1.Text = "Cond Alarme:"
        '
        'tabRetrans
        '
        Me.tabRetrans.Controls.Add(Me.GroupBox3)
        Me.tabRetrans.Controls.Add(Me.GroupBox2)
        Me.tabRetrans.Controls.Add(Me.gbTipoRetransmissao)
        Me.tabRetrans.Location = New System.Drawing.Point(4, 25)
        Me.tabRetrans.Margin = New System.Windows.Forms.Padding(4)
        Me.tabRetrans.Name = "tabRetrans"
        Me.tabRetrans.Padding = New System.Windows.Forms.Padding(4)
        Me.tabRetrans.Size = New System.Drawing.Size(1077, 547)
        Me.tabRetrans.TabIndex = 3
        Me.tabRetrans.Text = "Retransmissão"
        Me.tabRetrans.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.nUpDwnSpan)
        Me.GroupBox3.Controls.Add(Me.nUpDwnZero)
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Location = New System.Drawing.Point(439, 9)
        Me.GroupBox3.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox3.Size = New System.Drawing.Size(185, 233)
        Me.GroupBox3.TabIndex = 17
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Ajuste"
        '
        'nUpDwnSpan
        '
        Me.nUpDwnSpan.Location = New System.Drawing.Point(65, 82)
        Me.nUpDwnSpan.Margin = New System.Windows.Forms.Padding(4)
        Me.nUpDwnSpan.Maximum = New Decimal(New Integer() {15000, 0, 0, 0})
        Me.nUpDwnSpan.Minimum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.nUpDwnSpan.Name = "nUpDwnSpan"
        Me.nUpDwnSpan.Size = New System.Drawing.Size(97, 22)
        Me.nUpDwnSpan.TabIndex = 14
        Me.nUpDwnSpan.Value = New Decimal(New Integer() {5000, 0, 0, 0})
        '
        'nUpDwnZero
        '
        Me.nUpDwnZero.Location = New System.Drawing.Point(67, 43)
        Me.nUpDwnZero.Margin = New System.Windows.Forms.Padding(4)
        Me.nUpDwnZero.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.nUpDwnZero.Minimum = New Decimal(New Integer() {5000, 0, 0, -2147483648})
        Me.nUpDwnZero.Name = "nUpDwnZero"
        Me.nUpDwnZero.Size = New System.Drawing.Size(97, 22)
        Me.nUpDwnZero.TabIndex = 13
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(9, 46)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(38, 17)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "Zero"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(9, 85)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(41, 17)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "Span"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.nUpDwnVSeg)
        Me.GroupBox2.Location = New System.Drawing.Point(233, 9)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Size = New System.Drawing.Size(185, 233)
        Me.GroupBox2.TabIndex = 16
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Valor de Segurança"
        '
        'nUpDwnVSeg
        '
        Me.nUpDwnVSeg.Location = New System.Drawing.Point(24, 43)
        Me.nUpDwnVSeg.Margin = New System.Windows.Forms.Padding(4)
        Me.nUpDwnVSeg.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDwnVSeg.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDwnVSeg.Name = "nUpDwnVSeg"
        Me.nUpDwnVSeg.Size = New System.Drawing.Size(127, 22)
        Me.nUpDwnVSeg.TabIndex = 11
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
        Me.gbTipoRetransmissao.Location = New System.Drawing.Point(8, 7)
        Me.gbTipoRetransmissao.Margin = New System.Windows.Forms.Padding(4)
        Me.gbTipoRetransmissao.Name = "gbTipoRetransmissao"
        Me.gbTipoRetransmissao.Padding = New System.Windows.Forms.Padding(4)
        Me.gbTipoRetransmissao.Size = New System.Drawing.Size(205, 234)
        Me.gbTipoRetransmissao.TabIndex = 15
        Me.gbTipoRetransmissao.TabStop = False
        Me.gbTipoRetransmissao.Text = "Tipo Retransmissão PV"
        '
        'nUpDwnLHigh
        '
        Me.nUpDwnLHigh.Location = New System.Drawing.Point(73, 143)
        Me.nUpDwnLHigh.Margin = New System.Windows.Forms.Padding(4)
        Me.nUpDwnLHigh.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDwnLHigh.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDwnLHigh.Name = "nUpDwnLHigh"
        Me.nUpDwnLHigh.Size = New System.Drawing.Size(97, 22)
        Me.nUpDwnLHigh.TabIndex = 9
        '
        'lblTRLow
        '
        Me.lblTRLow.AutoSize = True
        Me.lblTRLow.Location = New System.Drawing.Point(16, 185)
        Me.lblTRLow.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTRLow.Name = "lblTRLow"
        Me.lblTRLow.Size = New System.Drawing.Size(45, 17)
        Me.lblTRLow.TabIndex = 5
        Me.lblTRLow.Text = "L Low"
        '
        'lblTRHigh
        '
        Me.lblTRHigh.AutoSize = True
        Me.lblTRHigh.Location = New System.Drawing.Point(16, 145)
        Me.lblTRHigh.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTRHigh.Name = "lblTRHigh"
        Me.lblTRHigh.Size = New System.Drawing.Size(49, 17)
        Me.lblTRHigh.TabIndex = 4
        Me.lblTRHigh.Text = "L High"
        '
        'cmbTRReferencia
        '
        Me.cmbTRReferencia.FormattingEnabled = True
        Me.cmbTRReferencia.Location = New System.Drawing.Point(20, 91)
        Me.cmbTRReferencia.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbTRReferencia.Name = "cmbTRReferencia"
        Me.cmbTRReferencia.Size = New System.Drawing.Size(149, 24)
        Me.cmbTRReferencia.TabIndex = 1
        '
        'cmbTRFaixa
        '
        Me.cmbTRFaixa.FormattingEnabled = True
        Me.cmbTRFaixa.Location = New System.Drawing.Point(20, 42)
        Me.cmbTRFaixa.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbTRFaixa.Name = "cmbTRFaixa"
        Me.cmbTRFaixa.Size = New System.Drawing.Size(149, 24)
        Me.cmbTRFaixa.TabIndex = 0
        '
        'tabLin
        '
        Me.tabLin.Controls.Add(Me.GroupBox4)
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
        Me.tabLin.Location = New System.Drawing.Point(4, 25)
        Me.tabLin.Margin = New System.Windows.Forms.Padding(4)
        Me.tabLin.Name = "tabLin"
        Me.tabLin.Size = New System.Drawing.Size(1077, 547)
        Me.tabLin.TabIndex = 4
        Me.tabLin.Text = "Linearização"
        Me.tabLin.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.radioFatorSubLINO)
        Me.GroupBox4.Controls.Add(Me.radioFatorAdiLINO)
        Me.GroupBox4.Controls.Add(Me.radioFatorMulLINO)
        Me.GroupBox4.Controls.Add(Me.cmdFatorMulLINO)
        Me.GroupBox4.Controls.Add(Me.txtFatorMulLINO)
        Me.GroupBox4.Controls.Add(Me.Label10)
        Me.GroupBox4.Location = New System.Drawing.Point(735, 226)
        Me.GroupBox4.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox4.Size = New System.Drawing.Size(325, 118)
        Me.GroupBox4.TabIndex = 111
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Fator"
        '
        'radioFatorSubLINO
        '
        Me.radioFatorSubLINO.AutoSize = True
        Me.radioFatorSubLINO.Location = New System.Drawing.Point(197, 85)
        Me.radioFatorSubLINO.Margin = New System.Windows.Forms.Padding(4)
        Me.radioFatorSubLINO.Name = "radioFatorSubLINO"
        Me.radioFatorSubLINO.Size = New System.Drawing.Size(94, 21)
        Me.radioFatorSubLINO.TabIndex = 10
        Me.radioFatorSubLINO.Text = "Subtração"
        Me.radioFatorSubLINO.UseVisualStyleBackColor = True
        '
        'radioFatorAdiLINO
        '
        Me.radioFatorAdiLINO.AutoSize = True
        Me.radioFatorAdiLINO.Location = New System.Drawing.Point(197, 54)
        Me.radioFatorAdiLINO.Margin = New System.Windows.Forms.Padding(4)
        Me.radioFatorAdiLINO.Name = "radioFatorAdiLINO"
        Me.radioFatorAdiLINO.Size = New System.Drawing.Size(72, 21)
        Me.radioFatorAdiLINO.TabIndex = 9
        Me.radioFatorAdiLINO.Text = "Adição"
        Me.radioFatorAdiLINO.UseVisualStyleBackColor = True
        '
        'radioFatorMulLINO
        '
        Me.radioFatorMulLINO.AutoSize = True
        Me.radioFatorMulLINO.Checked = True
        Me.radioFatorMulLINO.Location = New System.Drawing.Point(197, 23)
        Me.radioFatorMulLINO.Margin = New System.Windows.Forms.Padding(4)
        Me.radioFatorMulLINO.Name = "radioFatorMulLINO"
        Me.radioFatorMulLINO.Size = New System.Drawing.Size(110, 21)
        Me.radioFatorMulLINO.TabIndex = 8
        Me.radioFatorMulLINO.TabStop = True
        Me.radioFatorMulLINO.Text = "Multiplicação"
        Me.radioFatorMulLINO.UseVisualStyleBackColor = True
        '
        'cmdFatorMulLINO
        '
        Me.cmdFatorMulLINO.Location = New System.Drawing.Point(85, 69)
        Me.cmdFatorMulLINO.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdFatorMulLINO.Name = "cmdFatorMulLINO"
        Me.cmdFatorMulLINO.Size = New System.Drawing.Size(75, 28)
        Me.cmdFatorMulLINO.TabIndex = 2
        Me.cmdFatorMulLINO.Text = "Aplicar"
        Me.cmdFatorMulLINO.UseVisualStyleBackColor = True
        '
        'txtFatorMulLINO
        '
        Me.txtFatorMulLINO.Location = New System.Drawing.Point(85, 30)
        Me.txtFatorMulLINO.Margin = New System.Windows.Forms.Padding(4)
        Me.txtFatorMulLINO.Name = "txtFatorMulLINO"
        Me.txtFatorMulLINO.Size = New System.Drawing.Size(73, 22)
        Me.txtFatorMulLINO.TabIndex = 1
        Me.txtFatorMulLINO.Text = "1"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(8, 33)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(67, 17)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "LIN_OUT"
        '
        'gbFatorMulXS
        '
        Me.gbFatorMulXS.Controls.Add(Me.radioFatorSubLINI)
        Me.gbFatorMulXS.Controls.Add(Me.radioFatorAdiLINI)
        Me.gbFatorMulXS.Controls.Add(Me.radioFatorMulLINI)
        Me.gbFatorMulXS.Controls.Add(Me.cmdFatorMulLINI)
        Me.gbFatorMulXS.Controls.Add(Me.txtFatorMulLINI)
        Me.gbFatorMulXS.Controls.Add(Me.Label9)
        Me.gbFatorMulXS.Location = New System.Drawing.Point(735, 101)
        Me.gbFatorMulXS.Margin = New System.Windows.Forms.Padding(4)
        Me.gbFatorMulXS.Name = "gbFatorMulXS"
        Me.gbFatorMulXS.Padding = New System.Windows.Forms.Padding(4)
        Me.gbFatorMulXS.Size = New System.Drawing.Size(325, 118)
        Me.gbFatorMulXS.TabIndex = 110
        Me.gbFatorMulXS.TabStop = False
        Me.gbFatorMulXS.Text = "Fator"
        '
        'radioFatorSubLINI
        '
        Me.radioFatorSubLINI.AutoSize = True
        Me.radioFatorSubLINI.Location = New System.Drawing.Point(197, 85)
        Me.radioFatorSubLINI.Margin = New System.Windows.Forms.Padding(4)
        Me.radioFatorSubLINI.Name = "radioFatorSubLINI"
        Me.radioFatorSubLINI.Size = New System.Drawing.Size(94, 21)
        Me.radioFatorSubLINI.TabIndex = 10
        Me.radioFatorSubLINI.Text = "Subtração"
        Me.radioFatorSubLINI.UseVisualStyleBackColor = True
        '
        'radioFatorAdiLINI
        '
        Me.radioFatorAdiLINI.AutoSize = True
        Me.radioFatorAdiLINI.Location = New System.Drawing.Point(197, 54)
        Me.radioFatorAdiLINI.Margin = New System.Windows.Forms.Padding(4)
        Me.radioFatorAdiLINI.Name = "radioFatorAdiLINI"
        Me.radioFatorAdiLINI.Size = New System.Drawing.Size(72, 21)
        Me.radioFatorAdiLINI.TabIndex = 9
        Me.radioFatorAdiLINI.Text = "Adição"
        Me.radioFatorAdiLINI.UseVisualStyleBackColor = True
        '
        'radioFatorMulLINI
        '
        Me.radioFatorMulLINI.AutoSize = True
        Me.radioFatorMulLINI.Checked = True
        Me.radioFatorMulLINI.Location = New System.Drawing.Point(197, 23)
        Me.radioFatorMulLINI.Margin = New System.Windows.Forms.Padding(4)
        Me.radioFatorMulLINI.Name = "radioFatorMulLINI"
        Me.radioFatorMulLINI.Size = New System.Drawing.Size(110, 21)
        Me.radioFatorMulLINI.TabIndex = 8
        Me.radioFatorMulLINI.TabStop = True
        Me.radioFatorMulLINI.Text = "Multiplicação"
        Me.radioFatorMulLINI.UseVisualStyleBackColor = True
        '
        'cmdFatorMulLINI
        '
        Me.cmdFatorMulLINI.Location = New System.Drawing.Point(85, 69)
        Me.cmdFatorMulLINI.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdFatorMulLINI.Name = "cmdFatorMulLINI"
        Me.cmdFatorMulLINI.Size = New System.Drawing.Size(75, 28)
        Me.cmdFatorMulLINI.TabIndex = 2
        Me.cmdFatorMulLINI.Text = "Aplicar"
        Me.cmdFatorMulLINI.UseVisualStyleBackColor = True
        '
        'txtFatorMulLINI
        '
        Me.txtFatorMulLINI.Location = New System.Drawing.Point(85, 30)
        Me.txtFatorMulLINI.Margin = New System.Windows.Forms.Padding(4)
        Me.txtFatorMulLINI.Name = "txtFatorMulLINI"
        Me.txtFatorMulLINI.Size = New System.Drawing.Size(73, 22)
        Me.txtFatorMulLINI.TabIndex = 1
        Me.txtFatorMulLINI.Text = "1"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(8, 33)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(50, 17)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "LIN_IN"
        '
        'gbLinAnaGrafico
        '
        Me.gbLinAnaGrafico.Controls.Add(Me.cmdLinAnaGrafico)
        Me.gbLinAnaGrafico.Location = New System.Drawing.Point(252, 17)
        Me.gbLinAnaGrafico.Margin = New System.Windows.Forms.Padding(4)
        Me.gbLinAnaGrafico.Name = "gbLinAnaGrafico"
        Me.gbLinAnaGrafico.Padding = New System.Windows.Forms.Padding(4)
        Me.gbLinAnaGrafico.Size = New System.Drawing.Size(225, 76)
        Me.gbLinAnaGrafico.TabIndex = 109
        Me.gbLinAnaGrafico.TabStop = False
        Me.gbLinAnaGrafico.Text = "Análise gráfica da linearização"
        '
        'cmdLinAnaGrafico
        '
        Me.cmdLinAnaGrafico.Location = New System.Drawing.Point(64, 28)
        Me.cmdLinAnaGrafico.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdLinAnaGrafico.Name = "cmdLinAnaGrafico"
        Me.cmdLinAnaGrafico.Size = New System.Drawing.Size(93, 32)
        Me.cmdLinAnaGrafico.TabIndex = 107
        Me.cmdLinAnaGrafico.Text = "Gráfico"
        Me.cmdLinAnaGrafico.UseVisualStyleBackColor = True
        '
        'cmdOrdenarDecrescenteLINOUT
        '
        Me.cmdOrdenarDecrescenteLINOUT.Image = CType(resources.GetObject("cmdOrdenarDecrescenteLINOUT.Image"), System.Drawing.Image)
        Me.cmdOrdenarDecrescenteLINOUT.Location = New System.Drawing.Point(681, 433)
        Me.cmdOrdenarDecrescenteLINOUT.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdOrdenarDecrescenteLINOUT.Name = "cmdOrdenarDecrescenteLINOUT"
        Me.cmdOrdenarDecrescenteLINOUT.Size = New System.Drawing.Size(35, 37)
        Me.cmdOrdenarDecrescenteLINOUT.TabIndex = 25
        Me.cmdOrdenarDecrescenteLINOUT.ToolTip = "Ordenar decrescente LIN_OUT"
        '
        'cmdOrdenarCrescenteLINOUT
        '
        Me.cmdOrdenarCrescenteLINOUT.Image = CType(resources.GetObject("cmdOrdenarCrescenteLINOUT.Image"), System.Drawing.Image)
        Me.cmdOrdenarCrescenteLINOUT.Location = New System.Drawing.Point(681, 385)
        Me.cmdOrdenarCrescenteLINOUT.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdOrdenarCrescenteLINOUT.Name = "cmdOrdenarCrescenteLINOUT"
        Me.cmdOrdenarCrescenteLINOUT.Size = New System.Drawing.Size(35, 37)
        Me.cmdOrdenarCrescenteLINOUT.TabIndex = 24
        Me.cmdOrdenarCrescenteLINOUT.ToolTip = "Ordenar crescente LIN_OUT"
        '
        'cmdOrdenarDecrescenteLININ
        '
        Me.cmdOrdenarDecrescenteLININ.Image = CType(resources.GetObject("cmdOrdenarDecrescenteLININ.Image"), System.Drawing.Image)
        Me.cmdOrdenarDecrescenteLININ.Location = New System.Drawing.Point(681, 337)
        Me.cmdOrdenarDecrescenteLININ.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdOrdenarDecrescenteLININ.Name = "cmdOrdenarDecrescenteLININ"
        Me.cmdOrdenarDecrescenteLININ.Size = New System.Drawing.Size(35, 37)
        Me.cmdOrdenarDecrescenteLININ.TabIndex = 23
        Me.cmdOrdenarDecrescenteLININ.ToolTip = "Ordenar decrescente LIN_IN"
        '
        'cmdOrdenarCrescenteLININ
        '
        Me.cmdOrdenarCrescenteLININ.Image = CType(resources.GetObject("cmdOrdenarCrescenteLININ.Image"), System.Drawing.Image)
        Me.cmdOrdenarCrescenteLININ.Location = New System.Drawing.Point(681, 289)
        Me.cmdOrdenarCrescenteLININ.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdOrdenarCrescenteLININ.Name = "cmdOrdenarCrescenteLININ"
        Me.cmdOrdenarCrescenteLININ.Size = New System.Drawing.Size(35, 37)
        Me.cmdOrdenarCrescenteLININ.TabIndex = 22
        Me.cmdOrdenarCrescenteLININ.ToolTip = "Ordenar crescente LIN_IN"
        '
        'cmdDelLine
        '
        Me.cmdDelLine.Image = CType(resources.GetObject("cmdDelLine.Image"), System.Drawing.Image)
        Me.cmdDelLine.Location = New System.Drawing.Point(681, 241)
        Me.cmdDelLine.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdDelLine.Name = "cmdDelLine"
        Me.cmdDelLine.Size = New System.Drawing.Size(35, 37)
        Me.cmdDelLine.TabIndex = 21
        Me.cmdDelLine.ToolTip = "Apagar linha."
        '
        'cmdAddLineDown
        '
        Me.cmdAddLineDown.Image = CType(resources.GetObject("cmdAddLineDown.Image"), System.Drawing.Image)
        Me.cmdAddLineDown.Location = New System.Drawing.Point(681, 197)
        Me.cmdAddLineDown.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdAddLineDown.Name = "cmdAddLineDown"
        Me.cmdAddLineDown.Size = New System.Drawing.Size(35, 37)
        Me.cmdAddLineDown.TabIndex = 18
        Me.cmdAddLineDown.ToolTip = "Adicionar linha. Deslocamento para baixo."
        '
        'cmd_MoveDownLine
        '
        Me.cmd_MoveDownLine.Image = CType(resources.GetObject("cmd_MoveDownLine.Image"), System.Drawing.Image)
        Me.cmd_MoveDownLine.Location = New System.Drawing.Point(681, 149)
        Me.cmd_MoveDownLine.Margin = New System.Windows.Forms.Padding(4)
        Me.cmd_MoveDownLine.Name = "cmd_MoveDownLine"
        Me.cmd_MoveDownLine.Size = New System.Drawing.Size(35, 37)
        Me.cmd_MoveDownLine.TabIndex = 17
        Me.cmd_MoveDownLine.UseVisualStyleBackColor = True
        '
        'cmd_MoveUPLine
        '
        Me.cmd_MoveUPLine.Image = CType(resources.GetObject("cmd_MoveUPLine.Image"), System.Drawing.Image)
        Me.cmd_MoveUPLine.Location = New System.Drawing.Point(681, 101)
        Me.cmd_MoveUPLine.Margin = New System.Windows.Forms.Padding(4)
        Me.cmd_MoveUPLine.Name = "cmd_MoveUPLine"
        Me.cmd_MoveUPLine.Size = New System.Drawing.Size(35, 37)
        Me.cmd_MoveUPLine.TabIndex = 16
        Me.cmd_MoveUPLine.UseVisualStyleBackColor = True
        '
        'dgViewLin
        '
        Me.dgViewLin.AllowUserToAddRows = False
        Me.dgViewLin.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.dgViewLin.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgViewLin.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgViewLin.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgViewLin.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.colLINI_XS, Me.colLINO_XS})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgViewLin.DefaultCellStyle = DataGridViewCellStyle3
        Me.dgViewLin.Location = New System.Drawing.Point(21, 101)
        Me.dgViewLin.Margin = New System.Windows.Forms.Padding(4)
        Me.dgViewLin.MultiSelect = False
        Me.dgViewLin.Name = "dgViewLin"
        Me.dgViewLin.RowHeadersWidth = 51
        Me.dgViewLin.Size = New System.Drawing.Size(649, 373)
        Me.dgViewLin.TabIndex = 3
        '
        'DataGridViewTextBoxColumn1
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.Color.Black
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridViewTextBoxColumn1.HeaderText = "Ponto"
        Me.DataGridViewTextBoxColumn1.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Width = 125
        '
        'colLINI_XS
        '
        Me.colLINI_XS.HeaderText = "LIN_IN"
        Me.colLINI_XS.MinimumWidth = 6
        Me.colLINI_XS.Name = "colLINI_XS"
        Me.colLINI_XS.Width = 125
        '
        'colLINO_XS
        '
        Me.colLINO_XS.HeaderText = "LIN_OUT"
        Me.colLINO_XS.MinimumWidth = 6
        Me.colLINO_XS.Name = "colLINO_XS"
        Me.colLINO_XS.Width = 125
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.chkHabilitaLin)
        Me.GroupBox5.Location = New System.Drawing.Point(21, 17)
        Me.GroupBox5.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox5.Size = New System.Drawing.Size(223, 76)
        Me.GroupBox5.TabIndex = 1
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Controle Linearização"
        '
        'chkHabilitaLin
        '
        Me.chkHabilitaLin.AutoSize = True
        Me.chkHabilitaLin.Location = New System.Drawing.Point(12, 34)
        Me.chkHabilitaLin.Margin = New System.Windows.Forms.Padding(4)
        Me.chkHabilitaLin.Name = "chkHabilitaLin"
        Me.chkHabilitaLin.Size = New System.Drawing.Size(82, 21)
        Me.chkHabilitaLin.TabIndex = 0
        Me.chkHabilitaLin.Text = "Habilitar"
        Me.chkHabilitaLin.UseVisualStyleBackColor = True
        '
        'tabTotalizacao
        '
        Me.tabTotalizacao.Controls.Add(Me.GroupBox11)
        Me.tabTotalizacao.Controls.Add(Me.GroupBox9)
        Me.tabTotalizacao.Controls.Add(Me.GroupBox8)
        Me.tabTotalizacao.Controls.Add(Me.GroupBox6)
        Me.tabTotalizacao.Location = New System.Drawing.Point(4, 25)
        Me.tabTotalizacao.Name = "tabTotalizacao"
        Me.tabTotalizacao.Size = New System.Drawing.Size(1077, 547)
        Me.tabTotalizacao.TabIndex = 5
        Me.tabTotalizacao.Text = "Totalização/Contador"
        Me.tabTotalizacao.UseVisualStyleBackColor = True
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.optModoContador)
        Me.GroupBox11.Controls.Add(Me.optModoTotalizador)
        Me.GroupBox11.Location = New System.Drawing.Point(22, 39)
        Me.GroupBox11.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox11.Size = New System.Drawing.Size(183, 131)
        Me.GroupBox11.TabIndex = 4
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Modo"
        '
        'optModoContador
        '
        Me.optModoContador.AutoSize = True
        Me.optModoContador.Location = New System.Drawing.Point(19, 70)
        Me.optModoContador.Name = "optModoContador"
        Me.optModoContador.Size = New System.Drawing.Size(87, 21)
        Me.optModoContador.TabIndex = 2
        Me.optModoContador.TabStop = True
        Me.optModoContador.Text = "Contador"
        Me.optModoContador.UseVisualStyleBackColor = True
        '
        'optModoTotalizador
        '
        Me.optModoTotalizador.AutoSize = True
        Me.optModoTotalizador.Location = New System.Drawing.Point(19, 34)
        Me.optModoTotalizador.Name = "optModoTotalizador"
        Me.optModoTotalizador.Size = New System.Drawing.Size(102, 21)
        Me.optModoTotalizador.TabIndex = 1
        Me.optModoTotalizador.TabStop = True
        Me.optModoTotalizador.Text = "Totalização"
        Me.optModoTotalizador.UseVisualStyleBackColor = True
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.txtMonit_Tot_Parcial)
        Me.GroupBox9.Controls.Add(Me.txtMonit_Tot_Acum)
        Me.GroupBox9.Controls.Add(Me.lblTotParcial)
        Me.GroupBox9.Controls.Add(Me.lblTotAcumulada)
        Me.GroupBox9.Location = New System.Drawing.Point(22, 420)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(417, 103)
        Me.GroupBox9.TabIndex = 5
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Monitoração"
        '
        'txtMonit_Tot_Parcial
        '
        Me.txtMonit_Tot_Parcial.Enabled = False
        Me.txtMonit_Tot_Parcial.Location = New System.Drawing.Point(200, 65)
        Me.txtMonit_Tot_Parcial.Name = "txtMonit_Tot_Parcial"
        Me.txtMonit_Tot_Parcial.Size = New System.Drawing.Size(146, 22)
        Me.txtMonit_Tot_Parcial.TabIndex = 9
        '
        'txtMonit_Tot_Acum
        '
        Me.txtMonit_Tot_Acum.Enabled = False
        Me.txtMonit_Tot_Acum.Location = New System.Drawing.Point(200, 32)
        Me.txtMonit_Tot_Acum.Name = "txtMonit_Tot_Acum"
        Me.txtMonit_Tot_Acum.Size = New System.Drawing.Size(146, 22)
        Me.txtMonit_Tot_Acum.TabIndex = 8
        '
        'lblTotParcial
        '
        Me.lblTotParcial.AutoSize = True
        Me.lblTotParcial.Location = New System.Drawing.Point(15, 65)
        Me.lblTotParcial.Name = "lblTotParcial"
        Me.lblTotParcial.Size = New System.Drawing.Size(132, 17)
        Me.lblTotParcial.TabIndex = 7
        Me.lblTotParcial.Text = "Totalização Parcial:"
        '
        'lblTotAcumulada
        '
        Me.lblTotAcumulada.AutoSize = True
        Me.lblTotAcumulada.Location = New System.Drawing.Point(15, 33)
        Me.lblTotAcumulada.Name = "lblTotAcumulada"
        Me.lblTotAcumulada.Size = New System.Drawing.Size(159, 17)
        Me.lblTotAcumulada.TabIndex = 6
        Me.lblTotAcumulada.Text = "Totalização Acumulada:"
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.GroupBox10)
        Me.GroupBox8.Controls.Add(Me.GroupBox7)
        Me.GroupBox8.Location = New System.Drawing.Point(22, 177)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(417, 237)
        Me.GroupBox8.TabIndex = 4
        Me.GroupBox8.TabStop = False
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.nUD_Tot_Tempo)
        Me.GroupBox10.Controls.Add(Me.Label11)
        Me.GroupBox10.Controls.Add(Me.Label13)
        Me.GroupBox10.Controls.Add(Me.cbbResetaTot)
        Me.GroupBox10.Controls.Add(Me.nUD_TOT_COUNT)
        Me.GroupBox10.Controls.Add(Me.Label12)
        Me.GroupBox10.Location = New System.Drawing.Point(200, 21)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(198, 201)
        Me.GroupBox10.TabIndex = 6
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Parametrização"
        '
        'nUD_Tot_Tempo
        '
        Me.nUD_Tot_Tempo.Location = New System.Drawing.Point(55, 161)
        Me.nUD_Tot_Tempo.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUD_Tot_Tempo.Name = "nUD_Tot_Tempo"
        Me.nUD_Tot_Tempo.Size = New System.Drawing.Size(95, 22)
        Me.nUD_Tot_Tempo.TabIndex = 5
        Me.nUD_Tot_Tempo.Value = New Decimal(New Integer() {3600, 0, 0, 0})
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(41, 24)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(119, 17)
        Me.Label11.TabIndex = 0
        Me.Label11.Text = "Reseta Tot/Count"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(41, 135)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(130, 17)
        Me.Label13.TabIndex = 4
        Me.Label13.Text = "Tempo (Segundos)"
        '
        'cbbResetaTot
        '
        Me.cbbResetaTot.FormattingEnabled = True
        Me.cbbResetaTot.Items.AddRange(New Object() {"Retorno", "Parcial", "Total", "Total + Parcial", "Parcial pela Entrada Digital 2"})
        Me.cbbResetaTot.Location = New System.Drawing.Point(21, 52)
        Me.cbbResetaTot.Name = "cbbResetaTot"
        Me.cbbResetaTot.Size = New System.Drawing.Size(165, 24)
        Me.cbbResetaTot.TabIndex = 1
        '
        'nUD_TOT_COUNT
        '
        Me.nUD_TOT_COUNT.Location = New System.Drawing.Point(47, 105)
        Me.nUD_TOT_COUNT.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUD_TOT_COUNT.Name = "nUD_TOT_COUNT"
        Me.nUD_TOT_COUNT.Size = New System.Drawing.Size(95, 22)
        Me.nUD_TOT_COUNT.TabIndex = 3
        Me.nUD_TOT_COUNT.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(73, 82)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(45, 17)
        Me.Label12.TabIndex = 2
        Me.Label12.Text = "Count"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.optPreDeterAuto)
        Me.GroupBox7.Controls.Add(Me.optPreDeterManual)
        Me.GroupBox7.Location = New System.Drawing.Point(18, 22)
        Me.GroupBox7.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox7.Size = New System.Drawing.Size(165, 200)
        Me.GroupBox7.TabIndex = 3
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Controle Pré Determinador"
        '
        'optPreDeterAuto
        '
        Me.optPreDeterAuto.AutoSize = True
        Me.optPreDeterAuto.Location = New System.Drawing.Point(20, 90)
        Me.optPreDeterAuto.Name = "optPreDeterAuto"
        Me.optPreDeterAuto.Size = New System.Drawing.Size(99, 21)
        Me.optPreDeterAuto.TabIndex = 2
        Me.optPreDeterAuto.TabStop = True
        Me.optPreDeterAuto.Text = "Automático"
        Me.optPreDeterAuto.UseVisualStyleBackColor = True
        '
        'optPreDeterManual
        '
        Me.optPreDeterManual.AutoSize = True
        Me.optPreDeterManual.Location = New System.Drawing.Point(20, 54)
        Me.optPreDeterManual.Name = "optPreDeterManual"
        Me.optPreDeterManual.Size = New System.Drawing.Size(75, 21)
        Me.optPreDeterManual.TabIndex = 1
        Me.optPreDeterManual.TabStop = True
        Me.optPreDeterManual.Text = "Manual"
        Me.optPreDeterManual.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.optDesabilitaTotDig)
        Me.GroupBox6.Controls.Add(Me.optDesabilitaTot)
        Me.GroupBox6.Controls.Add(Me.optHabilitaTot)
        Me.GroupBox6.Location = New System.Drawing.Point(222, 39)
        Me.GroupBox6.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox6.Size = New System.Drawing.Size(217, 131)
        Me.GroupBox6.TabIndex = 2
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Totalização/Contador"
        '
        'optDesabilitaTotDig
        '
        Me.optDesabilitaTotDig.AutoSize = True
        Me.optDesabilitaTotDig.Location = New System.Drawing.Point(19, 94)
        Me.optDesabilitaTotDig.Name = "optDesabilitaTotDig"
        Me.optDesabilitaTotDig.Size = New System.Drawing.Size(164, 21)
        Me.optDesabilitaTotDig.TabIndex = 3
        Me.optDesabilitaTotDig.TabStop = True
        Me.optDesabilitaTotDig.Text = "Desab entrada digital"
        Me.optDesabilitaTotDig.UseVisualStyleBackColor = True
        '
        'optDesabilitaTot
        '
        Me.optDesabilitaTot.AutoSize = True
        Me.optDesabilitaTot.Location = New System.Drawing.Point(19, 58)
        Me.optDesabilitaTot.Name = "optDesabilitaTot"
        Me.optDesabilitaTot.Size = New System.Drawing.Size(95, 21)
        Me.optDesabilitaTot.TabIndex = 2
        Me.optDesabilitaTot.TabStop = True
        Me.optDesabilitaTot.Text = "Desabilita "
        Me.optDesabilitaTot.UseVisualStyleBackColor = True
        '
        'optHabilitaTot
        '
        Me.optHabilitaTot.AutoSize = True
        Me.optHabilitaTot.Location = New System.Drawing.Point(19, 22)
        Me.optHabilitaTot.Name = "optHabilitaTot"
        Me.optHabilitaTot.Size = New System.Drawing.Size(76, 21)
        Me.optHabilitaTot.TabIndex = 1
        Me.optHabilitaTot.TabStop = True
        Me.optHabilitaTot.Text = "Habilita"
        Me.optHabilitaTot.UseVisualStyleBackColor = True
        '
        'cmdfechar
        '
        Me.cmdfechar.Location = New System.Drawing.Point(964, 587)
        Me.cmdfechar.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdfechar.Name = "cmdfechar"
        Me.cmdfechar.Size = New System.Drawing.Size(120, 32)
        Me.cmdfechar.TabIndex = 5
        Me.cmdfechar.Text = "Fechar"
        Me.cmdfechar.UseVisualStyleBackColor = True
        '
        'errProvTextoIndicativo
        '
        Me.errProvTextoIndicativo.ContainerControl = Me
        '
        'frmWUI101_Config
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1091, 634)
        Me.Controls.Add(Me.tabWUI101)
        Me.Controls.Add(Me.cmdfechar)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmWUI101_Config"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "WUI101 Configuração"
        CType(Me.nUpDwnLLow, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabWUI101.ResumeLayout(False)
        Me.tabEntrada.ResumeLayout(False)
        Me.panelConfigCanal.ResumeLayout(False)
        Me.gbConfigRele2.ResumeLayout(False)
        Me.gbConfigRele2.PerformLayout()
        Me.gbConfigRele1.ResumeLayout(False)
        Me.gbConfigRele1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.nUpDowBOHigh, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowBOLow, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbTempUnidades.ResumeLayout(False)
        Me.gbTempUnidades.PerformLayout()
        Me.gbFiltro.ResumeLayout(False)
        Me.gbFiltro.PerformLayout()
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
        Me.gbAlarme2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.nUpDowA2TEspera2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowSetPoint2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowA2TEspera1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowHisterese2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbAlarme1.ResumeLayout(False)
        Me.picAlarm.ResumeLayout(False)
        Me.picAlarm.PerformLayout()
        CType(Me.nUpDowA1TEspera2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowSetPoint1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowA1TEspera1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowHisterese1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabRetrans.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.nUpDwnSpan, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDwnZero, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.nUpDwnVSeg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbTipoRetransmissao.ResumeLayout(False)
        Me.gbTipoRetransmissao.PerformLayout()
        CType(Me.nUpDwnLHigh, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabLin.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.gbFatorMulXS.ResumeLayout(False)
        Me.gbFatorMulXS.PerformLayout()
        Me.gbLinAnaGrafico.ResumeLayout(False)
        CType(Me.dgViewLin, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.tabTotalizacao.ResumeLayout(False)
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        CType(Me.nUD_Tot_Tempo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUD_TOT_COUNT, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        CType(Me.errProvTextoIndicativo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
