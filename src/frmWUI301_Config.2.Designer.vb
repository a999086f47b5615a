<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWUI301_Config
    Inherits System.Windows.Forms.Form

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Exigido pelo Windows Form Designer

    'OBSERVAÇÃO: O procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer. 
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmWUI301_Config))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.nUpDwnLLow = New System.Windows.Forms.NumericUpDown()
        Me.tabWUI301 = New System.Windows.Forms.TabControl()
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
        Me.cmdfechar = New System.Windows.Forms.Button()
        Me.errProvTextoIndicativo = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.gbLinAnaGrafico = New System.Windows.Forms.GroupBox()
        Me.cmdLinAnaGrafico = New System.Windows.Forms.Button()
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
        CType(Me.nUpDwnLLow, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabWUI301.SuspendLayout()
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
        CType(Me.dgViewLin, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        CType(Me.errProvTextoIndicativo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbLinAnaGrafico.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.gbFatorMulXS.SuspendLayout()
        Me.SuspendLayout()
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
        'tabWUI301
        '
        Me.tabWUI301.Controls.Add(Me.tabEntrada)
        Me.tabWUI301.Controls.Add(Me.tabRetrans)
        Me.tabWUI301.Controls.Add(Me.tabLin)
        Me.tabWUI301.Location = New System.Drawing.Point(3, 3)
        Me.tabWUI301.Name = "tabWUI301"
        Me.tabWUI301.SelectedIndex = 0
        Me.tabWUI301.Size = New System.Drawing.Size(814, 458)
        Me.tabWUI301.TabIndex = 4
        '
        'tabEntrada
        '
        Me.tabEntrada.Controls.Add(Me.panelConfigCanal)
        Me.tabEntrada.Location = New System.Drawing.Point(4, 22)
        Me.tabEntrada.Name = "tabEntrada"
        Me.tabEntrada.Padding = New System.Windows.Forms.Padding(3)
        Me.tabEntrada.Size = New System.Drawing.Size(635, 432)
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
        Me.panelConfigCanal.Location = New System.Drawing.Point(3, 6)
        Me.panelConfigCanal.Name = "panelConfigCanal"
        Me.panelConfigCanal.Size = New System.Drawing.Size(626, 420)
        Me.panelConfigCanal.TabIndex = 38
        '
        'gbConfigRele2
        '
        Me.gbConfigRele2.Controls.Add(Me.configRele2)
        Me.gbConfigRele2.ForeColor = System.Drawing.SystemColors.InfoText
        Me.gbConfigRele2.Location = New System.Drawing.Point(325, 367)
        Me.gbConfigRele2.Name = "gbConfigRele2"
        Me.gbConfigRele2.Size = New System.Drawing.Size(289, 45)
        Me.gbConfigRele2.TabIndex = 41
        Me.gbConfigRele2.TabStop = False
        Me.gbConfigRele2.Text = "Configuração do Rele 2"
        '
        'configRele2
        '
        Me.configRele2.AutoSize = True
        Me.configRele2.Location = New System.Drawing.Point(9, 19)
        Me.configRele2.Name = "configRele2"
        Me.configRele2.Size = New System.Drawing.Size(67, 17)
        Me.configRele2.TabIndex = 37
        Me.configRele2.Text = "Invertido"
        Me.configRele2.UseVisualStyleBackColor = True
        '
        'gbConfigRele1
        '
        Me.gbConfigRele1.Controls.Add(Me.configRele1)
        Me.gbConfigRele1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.gbConfigRele1.Location = New System.Drawing.Point(18, 367)
        Me.gbConfigRele1.Name = "gbConfigRele1"
        Me.gbConfigRele1.Size = New System.Drawing.Size(284, 45)
        Me.gbConfigRele1.TabIndex = 40
        Me.gbConfigRele1.TabStop = False
        Me.gbConfigRele1.Text = "Configuração do Rele 1"
        '
        'configRele1
        '
        Me.configRele1.AutoSize = True
        Me.configRele1.Location = New System.Drawing.Point(9, 19)
        Me.configRele1.Name = "configRele1"
        Me.configRele1.Size = New System.Drawing.Size(67, 17)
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
        Me.GroupBox1.Location = New System.Drawing.Point(437, 67)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(177, 103)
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
        Me.Label1.Location = New System.Drawing.Point(90, 52)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(32, 13)
        Me.Label1.TabIndex = 38
        Me.Label1.Text = "High:"
        '
        'nUpDowBOHigh
        '
        Me.nUpDowBOHigh.Location = New System.Drawing.Point(93, 70)
        Me.nUpDowBOHigh.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowBOHigh.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowBOHigh.Name = "nUpDowBOHigh"
        Me.nUpDowBOHigh.Size = New System.Drawing.Size(76, 20)
        Me.nUpDowBOHigh.TabIndex = 40
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 54)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(30, 13)
        Me.Label2.TabIndex = 37
        Me.Label2.Text = "Low:"
        '
        'nUpDowBOLow
        '
        Me.nUpDowBOLow.Location = New System.Drawing.Point(6, 70)
        Me.nUpDowBOLow.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowBOLow.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowBOLow.Name = "nUpDowBOLow"
        Me.nUpDowBOLow.Size = New System.Drawing.Size(76, 20)
        Me.nUpDowBOLow.TabIndex = 39
        '
        'gbTempUnidades
        '
        Me.gbTempUnidades.Controls.Add(Me.optTempF)
        Me.gbTempUnidades.Controls.Add(Me.optTempC)
        Me.gbTempUnidades.ForeColor = System.Drawing.SystemColors.ControlText
        Me.gbTempUnidades.Location = New System.Drawing.Point(438, 3)
        Me.gbTempUnidades.Name = "gbTempUnidades"
        Me.gbTempUnidades.Size = New System.Drawing.Size(176, 62)
        Me.gbTempUnidades.TabIndex = 35
        Me.gbTempUnidades.TabStop = False
        Me.gbTempUnidades.Text = "Temp Unidades"
        '
        'optTempF
        '
        Me.optTempF.AutoSize = True
        Me.optTempF.Location = New System.Drawing.Point(105, 30)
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
        Me.optTempC.Location = New System.Drawing.Point(45, 30)
        Me.optTempC.Name = "optTempC"
        Me.optTempC.Size = New System.Drawing.Size(36, 17)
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
        Me.gbFiltro.Location = New System.Drawing.Point(231, 116)
        Me.gbFiltro.Name = "gbFiltro"
        Me.gbFiltro.Size = New System.Drawing.Size(200, 54)
        Me.gbFiltro.TabIndex = 34
        Me.gbFiltro.TabStop = False
        Me.gbFiltro.Text = "Filtro Entrada"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(123, 24)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(53, 13)
        Me.Label8.TabIndex = 38
        Me.Label8.Text = "segundos"
        '
        'nUDFiltroEntrada
        '
        Me.nUDFiltroEntrada.Location = New System.Drawing.Point(26, 22)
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
        Me.fraInput.Size = New System.Drawing.Size(205, 167)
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
        Me.nUpDowIndMin.Size = New System.Drawing.Size(91, 20)
        Me.nUpDowIndMin.TabIndex = 36
        '
        'nUpDowIndMax
        '
        Me.nUpDowIndMax.Location = New System.Drawing.Point(97, 103)
        Me.nUpDowIndMax.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowIndMax.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowIndMax.Name = "nUpDowIndMax"
        Me.nUpDowIndMax.Size = New System.Drawing.Size(91, 20)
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
        Me.cmbPontoDecimal.Size = New System.Drawing.Size(93, 21)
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
        Me.nUpDowOffSet.Size = New System.Drawing.Size(93, 20)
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
        Me.cmbTipoSensor.Size = New System.Drawing.Size(93, 21)
        Me.cmbTipoSensor.TabIndex = 1
        '
        'gbTipoFreq
        '
        Me.gbTipoFreq.BackColor = System.Drawing.Color.White
        Me.gbTipoFreq.Controls.Add(Me.gbFreqMax)
        Me.gbTipoFreq.ForeColor = System.Drawing.SystemColors.InfoText
        Me.gbTipoFreq.Location = New System.Drawing.Point(229, 3)
        Me.gbTipoFreq.Name = "gbTipoFreq"
        Me.gbTipoFreq.Size = New System.Drawing.Size(203, 109)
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
        Me.gbFreqMax.Location = New System.Drawing.Point(15, 19)
        Me.gbFreqMax.Name = "gbFreqMax"
        Me.gbFreqMax.Size = New System.Drawing.Size(175, 79)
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
        'gbAlarme2
        '
        Me.gbAlarme2.Controls.Add(Me.Panel1)
        Me.gbAlarme2.ForeColor = System.Drawing.SystemColors.InfoText
        Me.gbAlarme2.Location = New System.Drawing.Point(325, 172)
        Me.gbAlarme2.Name = "gbAlarme2"
        Me.gbAlarme2.Size = New System.Drawing.Size(289, 194)
        Me.gbAlarme2.TabIndex = 32
        Me.gbAlarme2.TabStop = False
        Me.gbAlarme2.Text = "Alarme 2"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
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
        Me.Panel1.Location = New System.Drawing.Point(19, 19)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Panel1.Size = New System.Drawing.Size(254, 165)
        Me.Panel1.TabIndex = 29
        Me.Panel1.TabStop = True
        '
        'nUpDowA2TEspera2
        '
        Me.nUpDowA2TEspera2.Location = New System.Drawing.Point(82, 102)
        Me.nUpDowA2TEspera2.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nUpDowA2TEspera2.Name = "nUpDowA2TEspera2"
        Me.nUpDowA2TEspera2.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA2TEspera2.TabIndex = 23
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(3, 104)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(52, 13)
        Me.Label7.TabIndex = 24
        Me.Label7.Text = "Tempo 2:"
        '
        'nUpDowSetPoint2
        '
        Me.nUpDowSetPoint2.Location = New System.Drawing.Point(82, 131)
        Me.nUpDowSetPoint2.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowSetPoint2.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowSetPoint2.Name = "nUpDowSetPoint2"
        Me.nUpDowSetPoint2.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowSetPoint2.TabIndex = 11
        '
        'lblSetPoint2
        '
        Me.lblSetPoint2.AutoSize = True
        Me.lblSetPoint2.Location = New System.Drawing.Point(3, 133)
        Me.lblSetPoint2.Name = "lblSetPoint2"
        Me.lblSetPoint2.Size = New System.Drawing.Size(53, 13)
        Me.lblSetPoint2.TabIndex = 22
        Me.lblSetPoint2.Text = "Set Point:"
        '
        'nUpDowA2TEspera1
        '
        Me.nUpDowA2TEspera1.Location = New System.Drawing.Point(82, 72)
        Me.nUpDowA2TEspera1.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nUpDowA2TEspera1.Name = "nUpDowA2TEspera1"
        Me.nUpDowA2TEspera1.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA2TEspera1.TabIndex = 10
        '
        'lblTempoEspera2
        '
        Me.lblTempoEspera2.AutoSize = True
        Me.lblTempoEspera2.Location = New System.Drawing.Point(3, 74)
        Me.lblTempoEspera2.Name = "lblTempoEspera2"
        Me.lblTempoEspera2.Size = New System.Drawing.Size(52, 13)
        Me.lblTempoEspera2.TabIndex = 21
        Me.lblTempoEspera2.Text = "Tempo 1:"
        '
        'nUpDowHisterese2
        '
        Me.nUpDowHisterese2.Location = New System.Drawing.Point(82, 41)
        Me.nUpDowHisterese2.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowHisterese2.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowHisterese2.Name = "nUpDowHisterese2"
        Me.nUpDowHisterese2.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowHisterese2.TabIndex = 8
        '
        'lblHisterese2
        '
        Me.lblHisterese2.AutoSize = True
        Me.lblHisterese2.Location = New System.Drawing.Point(3, 43)
        Me.lblHisterese2.Name = "lblHisterese2"
        Me.lblHisterese2.Size = New System.Drawing.Size(54, 13)
        Me.lblHisterese2.TabIndex = 20
        Me.lblHisterese2.Text = "Histerese:"
        '
        'cmbAlarme2
        '
        Me.cmbAlarme2.BackColor = System.Drawing.SystemColors.Window
        Me.cmbAlarme2.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbAlarme2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbAlarme2.Location = New System.Drawing.Point(82, 9)
        Me.cmbAlarme2.Name = "cmbAlarme2"
        Me.cmbAlarme2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbAlarme2.Size = New System.Drawing.Size(160, 21)
        Me.cmbAlarme2.TabIndex = 8
        '
        'lblCondAlarme2
        '
        Me.lblCondAlarme2.AutoSize = True
        Me.lblCondAlarme2.Location = New System.Drawing.Point(3, 12)
        Me.lblCondAlarme2.Name = "lblCondAlarme2"
        Me.lblCondAlarme2.Size = New System.Drawing.Size(70, 13)
        Me.lblCondAlarme2.TabIndex = 19
        Me.lblCondAlarme2.Text = "Cond Alarme:"
        '
        'gbAlarme1
        '
        Me.gbAlarme1.Controls.Add(Me.picAlarm)
        Me.gbAlarme1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.gbAlarme1.Location = New System.Drawing.Point(18, 172)
        Me.gbAlarme1.Name = "gbAlarme1"
        Me.gbAlarme1.Size = New System.Drawing.Size(286, 194)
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
        Me.picAlarm.Location = New System.Drawing.Point(16, 19)
        Me.picAlarm.Name = "picAlarm"
        Me.picAlarm.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picAlarm.Size = New System.Drawing.Size(254, 165)
        Me.picAlarm.TabIndex = 29
        Me.picAlarm.TabStop = True
        '
        'nUpDowA1TEspera2
        '
        Me.nUpDowA1TEspera2.Location = New System.Drawing.Point(82, 102)
        Me.nUpDowA1TEspera2.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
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
        Me.nUpDowA1TEspera1.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nUpDowA1TEspera1.Name = "nUpDowA1TEspera1"
        Me.nUpDowA1TEspera1.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA1TEspera1.TabIndex = 10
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
        Me.cmbAlarme1.Size = New System.Drawing.Size(160, 21)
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
        Me.tabRetrans.Controls.Add(Me.GroupBox3)
        Me.tabRetrans.Controls.Add(Me.GroupBox2)
        Me.tabRetrans.Controls.Add(Me.gbTipoRetransmissao)
        Me.tabRetrans.Location = New System.Drawing.Point(4, 22)
        Me.tabRetrans.Name = "tabRetrans"
        Me.tabRetrans.Padding = New System.Windows.Forms.Padding(3)
        Me.tabRetrans.Size = New System.Drawing.Size(635, 432)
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
        Me.GroupBox3.Location = New System.Drawing.Point(329, 7)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(139, 189)
        Me.GroupBox3.TabIndex = 17
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Ajuste"
        '
        'nUpDwnSpan
        '
        Me.nUpDwnSpan.Location = New System.Drawing.Point(49, 67)
        Me.nUpDwnSpan.Maximum = New Decimal(New Integer() {15000, 0, 0, 0})
        Me.nUpDwnSpan.Minimum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.nUpDwnSpan.Name = "nUpDwnSpan"
        Me.nUpDwnSpan.Size = New System.Drawing.Size(73, 20)
        Me.nUpDwnSpan.TabIndex = 14
        Me.nUpDwnSpan.Value = New Decimal(New Integer() {5000, 0, 0, 0})
        '
        'nUpDwnZero
        '
        Me.nUpDwnZero.Location = New System.Drawing.Point(50, 35)
        Me.nUpDwnZero.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.nUpDwnZero.Minimum = New Decimal(New Integer() {5000, 0, 0, -2147483648})
        Me.nUpDwnZero.Name = "nUpDwnZero"
        Me.nUpDwnZero.Size = New System.Drawing.Size(73, 20)
        Me.nUpDwnZero.TabIndex = 13
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(7, 37)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(29, 13)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "Zero"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(7, 69)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(32, 13)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "Span"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.nUpDwnVSeg)
        Me.GroupBox2.Location = New System.Drawing.Point(175, 7)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(139, 189)
        Me.GroupBox2.TabIndex = 16
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Valor de Segurança"
        '
        'nUpDwnVSeg
        '
        Me.nUpDwnVSeg.Location = New System.Drawing.Point(18, 35)
        Me.nUpDwnVSeg.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDwnVSeg.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDwnVSeg.Name = "nUpDwnVSeg"
        Me.nUpDwnVSeg.Size = New System.Drawing.Size(95, 20)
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
        Me.gbTipoRetransmissao.Location = New System.Drawing.Point(6, 6)
        Me.gbTipoRetransmissao.Name = "gbTipoRetransmissao"
        Me.gbTipoRetransmissao.Size = New System.Drawing.Size(154, 190)
        Me.gbTipoRetransmissao.TabIndex = 15
        Me.gbTipoRetransmissao.TabStop = False
        Me.gbTipoRetransmissao.Text = "Tipo Retransmissão PV"
        '
        'nUpDwnLHigh
        '
        Me.nUpDwnLHigh.Location = New System.Drawing.Point(55, 116)
        Me.nUpDwnLHigh.Maximum = New Decimal(New Integer() {32767, 0, 0, 0})
        Me.nUpDwnLHigh.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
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
        Me.tabLin.Location = New System.Drawing.Point(4, 22)
        Me.tabLin.Name = "tabLin"
        Me.tabLin.Size = New System.Drawing.Size(806, 432)
        Me.tabLin.TabIndex = 4
        Me.tabLin.Text = "Linearização"
        Me.tabLin.UseVisualStyleBackColor = True
        '
        'cmdOrdenarDecrescenteLINOUT
        '
        Me.cmdOrdenarDecrescenteLINOUT.Image = CType(resources.GetObject("cmdOrdenarDecrescenteLINOUT.Image"), System.Drawing.Image)
        Me.cmdOrdenarDecrescenteLINOUT.Location = New System.Drawing.Point(511, 352)
        Me.cmdOrdenarDecrescenteLINOUT.Name = "cmdOrdenarDecrescenteLINOUT"
        Me.cmdOrdenarDecrescenteLINOUT.Size = New System.Drawing.Size(26, 30)
        Me.cmdOrdenarDecrescenteLINOUT.TabIndex = 25
        Me.cmdOrdenarDecrescenteLINOUT.ToolTip = "Ordenar decrescente LIN_OUT"
        '
        'cmdOrdenarCrescenteLINOUT
        '
        Me.cmdOrdenarCrescenteLINOUT.Image = CType(resources.GetObject("cmdOrdenarCrescenteLINOUT.Image"), System.Drawing.Image)
        Me.cmdOrdenarCrescenteLINOUT.Location = New System.Drawing.Point(511, 313)
        Me.cmdOrdenarCrescenteLINOUT.Name = "cmdOrdenarCrescenteLINOUT"
        Me.cmdOrdenarCrescenteLINOUT.Size = New System.Drawing.Size(26, 30)
        Me.cmdOrdenarCrescenteLINOUT.TabIndex = 24
        Me.cmdOrdenarCrescenteLINOUT.ToolTip = "Ordenar crescente LIN_OUT"
        '
        'cmdOrdenarDecrescenteLININ
        '
        Me.cmdOrdenarDecrescenteLININ.Image = CType(resources.GetObject("cmdOrdenarDecrescenteLININ.Image"), System.Drawing.Image)
        Me.cmdOrdenarDecrescenteLININ.Location = New System.Drawing.Point(511, 274)
        Me.cmdOrdenarDecrescenteLININ.Name = "cmdOrdenarDecrescenteLININ"
        Me.cmdOrdenarDecrescenteLININ.Size = New System.Drawing.Size(26, 30)
        Me.cmdOrdenarDecrescenteLININ.TabIndex = 23
        Me.cmdOrdenarDecrescenteLININ.ToolTip = "Ordenar decrescente LIN_IN"
        '
        'cmdOrdenarCrescenteLININ
        '
        Me.cmdOrdenarCrescenteLININ.Image = CType(resources.GetObject("cmdOrdenarCrescenteLININ.Image"), System.Drawing.Image)
        Me.cmdOrdenarCrescenteLININ.Location = New System.Drawing.Point(511, 235)
        Me.cmdOrdenarCrescenteLININ.Name = "cmdOrdenarCrescenteLININ"
        Me.cmdOrdenarCrescenteLININ.Size = New System.Drawing.Size(26, 30)
        Me.cmdOrdenarCrescenteLININ.TabIndex = 22
        Me.cmdOrdenarCrescenteLININ.ToolTip = "Ordenar crescente LIN_IN"
        '
        'cmdDelLine
        '
        Me.cmdDelLine.Image = CType(resources.GetObject("cmdDelLine.Image"), System.Drawing.Image)
        Me.cmdDelLine.Location = New System.Drawing.Point(511, 196)
        Me.cmdDelLine.Name = "cmdDelLine"
        Me.cmdDelLine.Size = New System.Drawing.Size(26, 30)
        Me.cmdDelLine.TabIndex = 21
        Me.cmdDelLine.ToolTip = "Apagar linha."
        '
        'cmdAddLineDown
        '
        Me.cmdAddLineDown.Image = CType(resources.GetObject("cmdAddLineDown.Image"), System.Drawing.Image)
        Me.cmdAddLineDown.Location = New System.Drawing.Point(511, 160)
        Me.cmdAddLineDown.Name = "cmdAddLineDown"
        Me.cmdAddLineDown.Size = New System.Drawing.Size(26, 30)
        Me.cmdAddLineDown.TabIndex = 18
        Me.cmdAddLineDown.ToolTip = "Adicionar linha. Deslocamento para baixo."
        '
        'cmd_MoveDownLine
        '
        Me.cmd_MoveDownLine.Image = CType(resources.GetObject("cmd_MoveDownLine.Image"), System.Drawing.Image)
        Me.cmd_MoveDownLine.Location = New System.Drawing.Point(511, 121)
        Me.cmd_MoveDownLine.Name = "cmd_MoveDownLine"
        Me.cmd_MoveDownLine.Size = New System.Drawing.Size(26, 30)
        Me.cmd_MoveDownLine.TabIndex = 17
        Me.cmd_MoveDownLine.UseVisualStyleBackColor = True
        '
        'cmd_MoveUPLine
        '
        Me.cmd_MoveUPLine.Image = CType(resources.GetObject("cmd_MoveUPLine.Image"), System.Drawing.Image)
        Me.cmd_MoveUPLine.Location = New System.Drawing.Point(511, 82)
        Me.cmd_MoveUPLine.Name = "cmd_MoveUPLine"
        Me.cmd_MoveUPLine.Size = New System.Drawing.Size(26, 30)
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
        Me.dgViewLin.Location = New System.Drawing.Point(16, 82)
        Me.dgViewLin.MultiSelect = False
        Me.dgViewLin.Name = "dgViewLin"
        Me.dgViewLin.Size = New System.Drawing.Size(487, 303)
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
        Me.cmdfechar.Location = New System.Drawing.Point(558, 467)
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
        Me.gbLinAnaGrafico.TabIndex = 110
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
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.radioFatorSubLINO)
        Me.GroupBox4.Controls.Add(Me.radioFatorAdiLINO)
        Me.GroupBox4.Controls.Add(Me.radioFatorMulLINO)
        Me.GroupBox4.Controls.Add(Me.cmdFatorMulLINO)
        Me.GroupBox4.Controls.Add(Me.txtFatorMulLINO)
        Me.GroupBox4.Controls.Add(Me.Label10)
        Me.GroupBox4.Location = New System.Drawing.Point(551, 184)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(244, 96)
        Me.GroupBox4.TabIndex = 113
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Fator"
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
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(6, 27)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(53, 13)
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
        Me.gbFatorMulXS.Location = New System.Drawing.Point(551, 82)
        Me.gbFatorMulXS.Name = "gbFatorMulXS"
        Me.gbFatorMulXS.Size = New System.Drawing.Size(244, 96)
        Me.gbFatorMulXS.TabIndex = 112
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
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(6, 27)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(41, 13)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "LIN_IN"
        '
        'frmWUI301_Config
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(819, 496)
        Me.Controls.Add(Me.tabWUI301)
        Me.Controls.Add(Me.cmdfechar)
        Me.Name = "frmWUI301_Config"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "WUI301 Configuração"
        CType(Me.nUpDwnLLow, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabWUI301.ResumeLayout(False)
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
        CType(Me.dgViewLin, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        CType(Me.errProvTextoIndicativo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbLinAnaGrafico.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.gbFatorMulXS.ResumeLayout(False)
        Me.gbFatorMulXS.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
