Partial Class frmWBT306_Config
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmWBT306_Config))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.nUDHighR1 = New System.Windows.Forms.NumericUpDown()
        Me.tabWBT306 = New System.Windows.Forms.TabControl()
        Me.tabEntrada = New System.Windows.Forms.TabPage()
        Me.panelConfigCanal = New System.Windows.Forms.Panel()
        Me.picWBT306 = New System.Windows.Forms.PictureBox()
        Me.fraInput = New System.Windows.Forms.GroupBox()
        Me.nUpDowIndMin = New System.Windows.Forms.NumericUpDown()
        Me.nUpDowIndMax = New System.Windows.Forms.NumericUpDown()
        Me.lblIndicacaoMin = New System.Windows.Forms.Label()
        Me.lblIndicMax = New System.Windows.Forms.Label()
        Me.cmbPontoDecimal = New System.Windows.Forms.ComboBox()
        Me.lblPontoDecimal = New System.Windows.Forms.Label()
        Me.lblOffset = New System.Windows.Forms.Label()
        Me.nUpDowOffSet = New System.Windows.Forms.NumericUpDown()
        Me.tabAlarmSaida = New System.Windows.Forms.TabPage()
        Me.gbAlarmes = New System.Windows.Forms.GroupBox()
        Me.gbTempLimpeza = New System.Windows.Forms.GroupBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.lbTempDesc = New System.Windows.Forms.Label()
        Me.lbTempInj = New System.Windows.Forms.Label()
        Me.lbTempIntervalo = New System.Windows.Forms.Label()
        Me.txtTempDesc = New System.Windows.Forms.TextBox()
        Me.txtTempInj = New System.Windows.Forms.TextBox()
        Me.txtTempIntervalo = New System.Windows.Forms.TextBox()
        Me.gbLimp = New System.Windows.Forms.GroupBox()
        Me.lbRele2 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.nUpDownInjec = New System.Windows.Forms.NumericUpDown()
        Me.nUpDownIntervalo = New System.Windows.Forms.NumericUpDown()
        Me.txtStatus = New System.Windows.Forms.TextBox()
        Me.btnDesliga = New System.Windows.Forms.Button()
        Me.btnLiga = New System.Windows.Forms.Button()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.lbIntervalo = New System.Windows.Forms.Label()
        Me.lbInje = New System.Windows.Forms.Label()
        Me.cmbAutoManual = New System.Windows.Forms.ComboBox()
        Me.gbBrixLimp = New System.Windows.Forms.GroupBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.nUpDownTempDescongelar = New System.Windows.Forms.NumericUpDown()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lbTempDescongelar = New System.Windows.Forms.Label()
        Me.gbAlarme2 = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.gbAlarm2Var = New System.Windows.Forms.GroupBox()
        Me.cmbVarAlarm2 = New System.Windows.Forms.ComboBox()
        Me.cmbAl2Rele = New System.Windows.Forms.ComboBox()
        Me.nUpDowSetPoint2 = New System.Windows.Forms.NumericUpDown()
        Me.lblAl2Rele = New System.Windows.Forms.Label()
        Me.lblSetPoint2 = New System.Windows.Forms.Label()
        Me.nUpDowTEspera2 = New System.Windows.Forms.NumericUpDown()
        Me.lblTempoEspera2 = New System.Windows.Forms.Label()
        Me.nUpDowHisterese2 = New System.Windows.Forms.NumericUpDown()
        Me.lblHisterese2 = New System.Windows.Forms.Label()
        Me.cmbAlarme2 = New System.Windows.Forms.ComboBox()
        Me.lblCondAlarme2 = New System.Windows.Forms.Label()
        Me.gbAlarme1 = New System.Windows.Forms.GroupBox()
        Me.lbRele1 = New System.Windows.Forms.Label()
        Me.picAlarm = New System.Windows.Forms.Panel()
        Me.cmbAl1Rele = New System.Windows.Forms.ComboBox()
        Me.lblAl1Rele = New System.Windows.Forms.Label()
        Me.gbAlarm1Var = New System.Windows.Forms.GroupBox()
        Me.cmbVarAlarm1 = New System.Windows.Forms.ComboBox()
        Me.nUpDowSetPoint1 = New System.Windows.Forms.NumericUpDown()
        Me.lblSetPoint1 = New System.Windows.Forms.Label()
        Me.nUpDowTEspera1 = New System.Windows.Forms.NumericUpDown()
        Me.lblTempoEspera1 = New System.Windows.Forms.Label()
        Me.nUpDowHisterese1 = New System.Windows.Forms.NumericUpDown()
        Me.lblHisterese1 = New System.Windows.Forms.Label()
        Me.cmbAlarme1 = New System.Windows.Forms.ComboBox()
        Me.lblCondAlarme1 = New System.Windows.Forms.Label()
        Me.tabRetrans = New System.Windows.Forms.TabPage()
        Me.gbRetVal = New System.Windows.Forms.GroupBox()
        Me.dwlSRET = New System.Windows.Forms.Button()
        Me.trbRetVal = New System.Windows.Forms.TrackBar()
        Me.lblRetVal = New System.Windows.Forms.Label()
        Me.gbTipoRetransmissao2 = New System.Windows.Forms.GroupBox()
        Me.nUDHighR2 = New System.Windows.Forms.NumericUpDown()
        Me.gbRetr2Var = New System.Windows.Forms.GroupBox()
        Me.cmbVarRetr2 = New System.Windows.Forms.ComboBox()
        Me.nUDLowR2 = New System.Windows.Forms.NumericUpDown()
        Me.cmbTRReferencia2 = New System.Windows.Forms.ComboBox()
        Me.lbllowRS = New System.Windows.Forms.Label()
        Me.lblHighRS = New System.Windows.Forms.Label()
        Me.cmbTRFaixa2 = New System.Windows.Forms.ComboBox()
        Me.gbTipoRetransmissao1 = New System.Windows.Forms.GroupBox()
        Me.gbRetr1Var = New System.Windows.Forms.GroupBox()
        Me.cmbVarRetr1 = New System.Windows.Forms.ComboBox()
        Me.cmbTRReferencia1 = New System.Windows.Forms.ComboBox()
        Me.cmbTRFaixa1 = New System.Windows.Forms.ComboBox()
        Me.nUDLowR1 = New System.Windows.Forms.NumericUpDown()
        Me.lblTRHighXS = New System.Windows.Forms.Label()
        Me.lblTRHigh = New System.Windows.Forms.Label()
        Me.tabLin = New System.Windows.Forms.TabPage()
        Me.gbLinAnaGrafico = New System.Windows.Forms.GroupBox()
        Me.cmdLinAnaGrafico = New System.Windows.Forms.Button()
        Me.gbFatorMulXS = New System.Windows.Forms.GroupBox()
        Me.radioFatorSubXS = New System.Windows.Forms.RadioButton()
        Me.radioFatorAdiXS = New System.Windows.Forms.RadioButton()
        Me.radioFatorMulXS = New System.Windows.Forms.RadioButton()
        Me.cmdFatorMulXS = New System.Windows.Forms.Button()
        Me.txtFatorMulXS = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.gbLinMonit = New System.Windows.Forms.GroupBox()
        Me.txtCalReg40004RS = New System.Windows.Forms.TextBox()
        Me.lblLinCanalRS = New DevExpress.XtraEditors.LabelControl()
        Me.txtCalReg40003XS = New System.Windows.Forms.TextBox()
        Me.lblLinCanalXS = New DevExpress.XtraEditors.LabelControl()
        Me.gbFatorMulRS = New System.Windows.Forms.GroupBox()
        Me.radioFatorSubRS = New System.Windows.Forms.RadioButton()
        Me.radioFatorAdiRS = New System.Windows.Forms.RadioButton()
        Me.radioFatorMulRS = New System.Windows.Forms.RadioButton()
        Me.cmdFatorMulRS = New System.Windows.Forms.Button()
        Me.txtFatorMulRS = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.gbCtrlLin = New System.Windows.Forms.GroupBox()
        Me.optCtrlLinDesabi = New System.Windows.Forms.RadioButton()
        Me.optCtrlLinHabilita = New System.Windows.Forms.RadioButton()
        Me.tabLinPrm = New System.Windows.Forms.TabControl()
        Me.tabXS = New System.Windows.Forms.TabPage()
        Me.cmdOrdenarDecrescenteLINO_XS = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdOrdenarCrescenteLINO_XS = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdOrdenarDecrescenteLIN_XS = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdOrdenarCrescenteLIN_XS = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdAddValorXS = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdDelLineXS = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdAddLineDownXS = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdXS_MoveDownLine = New System.Windows.Forms.Button()
        Me.cmdXS_MoveUPLine = New System.Windows.Forms.Button()
        Me.dgViewLinXS = New System.Windows.Forms.DataGridView()
        Me.ColParam = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colLINI_XS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colLINO_XS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tabRS = New System.Windows.Forms.TabPage()
        Me.cmdOrdenarDecrescenteLINO_RS = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdOrdenarCrescenteLINO_RS = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdOrdenarDecrescenteLIN_RS = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdOrdenarCrescenteLIN_RS = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdAddValorRS = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdDelLineRS = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdAddLineDownRS = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdRS_MoveDownLine = New System.Windows.Forms.Button()
        Me.cmdRS_MoveUPLine = New System.Windows.Forms.Button()
        Me.dgViewLinRS = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colLINI_RS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colLINO_RS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tabControle = New System.Windows.Forms.TabPage()
        Me.gbControlXS = New System.Windows.Forms.GroupBox()
        Me.optCtrlXSDesabi = New System.Windows.Forms.RadioButton()
        Me.optCtlrXSHabilita = New System.Windows.Forms.RadioButton()
        Me.cmdPassword = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.cmdSendCmdDAs = New System.Windows.Forms.Button()
        Me.nDUDA4 = New System.Windows.Forms.NumericUpDown()
        Me.nDUDA2 = New System.Windows.Forms.NumericUpDown()
        Me.nDUDA1 = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.gbPrmControle = New System.Windows.Forms.GroupBox()
        Me.nDUErroDefa = New System.Windows.Forms.NumericUpDown()
        Me.nDUFiltroDefa = New System.Windows.Forms.NumericUpDown()
        Me.lblErroDefasagem = New System.Windows.Forms.Label()
        Me.lblFiltroDefasagem = New System.Windows.Forms.Label()
        Me.nDUMetaXs = New System.Windows.Forms.NumericUpDown()
        Me.lblMetaXS = New System.Windows.Forms.Label()
        Me.optMassaA = New System.Windows.Forms.RadioButton()
        Me.nDUDA4_ = New System.Windows.Forms.NumericUpDown()
        Me.optMassaOutros = New System.Windows.Forms.RadioButton()
        Me.nDUDA3_ = New System.Windows.Forms.NumericUpDown()
        Me.lblDA1 = New System.Windows.Forms.Label()
        Me.nDUDA2_ = New System.Windows.Forms.NumericUpDown()
        Me.lblDA2 = New System.Windows.Forms.Label()
        Me.nDUDA1_ = New System.Windows.Forms.NumericUpDown()
        Me.lblDA3 = New System.Windows.Forms.Label()
        Me.lblDA4 = New System.Windows.Forms.Label()
        Me.cmdfechar = New System.Windows.Forms.Button()
        Me.errProvTextoIndicativo = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.ComboBox3 = New System.Windows.Forms.ComboBox()
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown2 = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown3 = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.ComboBox4 = New System.Windows.Forms.ComboBox()
        Me.ComboBox5 = New System.Windows.Forms.ComboBox()
        Me.ComboBox6 = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.NumericUpDown4 = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.MnuWBT306_AddLineXS = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MnuAddLineUpXS = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuAddLineDownXS = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuDelLineXS = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuAddValorXS = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuOrdenarCrescenteLIN_XS = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuOrdenarDecrescenteLIN_XS = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuOrdenarCrescenteLINO_XS = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuOrdenarDecrescenteLINO_XS = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuWBT306_AddLineRS = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MnuAddLineUpRS = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuAddLineDownRS = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuDelLineRS = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuAddValorRS = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuOrdenarCrescenteLIN_RS = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuOrdenarDecrescenteLIN_RS = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuOrdenarCrescenteLINO_RS = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuOrdenarDecrescenteLINO_RS = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.nUDHighR1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabWBT306.SuspendLayout()
        Me.tabEntrada.SuspendLayout()
        Me.panelConfigCanal.SuspendLayout()
        CType(Me.picWBT306, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraInput.SuspendLayout()
        CType(Me.nUpDowIndMin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowIndMax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowOffSet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabAlarmSaida.SuspendLayout()
        Me.gbAlarmes.SuspendLayout()
        Me.gbTempLimpeza.SuspendLayout()
        Me.gbLimp.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.nUpDownInjec, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDownIntervalo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbBrixLimp.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.nUpDownTempDescongelar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbAlarme2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.gbAlarm2Var.SuspendLayout()
        CType(Me.nUpDowSetPoint2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowTEspera2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowHisterese2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbAlarme1.SuspendLayout()
        Me.picAlarm.SuspendLayout()
        Me.gbAlarm1Var.SuspendLayout()
        CType(Me.nUpDowSetPoint1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowTEspera1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowHisterese1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabRetrans.SuspendLayout()
        Me.gbRetVal.SuspendLayout()
        CType(Me.trbRetVal, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbTipoRetransmissao2.SuspendLayout()
        CType(Me.nUDHighR2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbRetr2Var.SuspendLayout()
        CType(Me.nUDLowR2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbTipoRetransmissao1.SuspendLayout()
        Me.gbRetr1Var.SuspendLayout()
        CType(Me.nUDLowR1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabLin.SuspendLayout()
        Me.gbLinAnaGrafico.SuspendLayout()
        Me.gbFatorMulXS.SuspendLayout()
        Me.gbLinMonit.SuspendLayout()
        Me.gbFatorMulRS.SuspendLayout()
        Me.gbCtrlLin.SuspendLayout()
        Me.tabLinPrm.SuspendLayout()
        Me.tabXS.SuspendLayout()
        CType(Me.dgViewLinXS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabRS.SuspendLayout()
        CType(Me.dgViewLinRS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabControle.SuspendLayout()
        Me.gbControlXS.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.nDUDA4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nDUDA2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nDUDA1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbPrmControle.SuspendLayout()
        CType(Me.nDUErroDefa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nDUFiltroDefa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nDUMetaXs, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nDUDA4_, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nDUDA3_, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nDUDA2_, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nDUDA1_, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.errProvTextoIndicativo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        CType(Me.NumericUpDown4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MnuWBT306_AddLineXS.SuspendLayout()
        Me.MnuWBT306_AddLineRS.SuspendLayout()
        Me.SuspendLayout()
        '
        'nUDHighR1
        '
        Me.nUDHighR1.Location = New System.Drawing.Point(103, 168)
        Me.nUDHighR1.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUDHighR1.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUDHighR1.Name = "nUDHighR1"
        Me.nUDHighR1.Size = New System.Drawing.Size(73, 20)
        Me.nUDHighR1.TabIndex = 10
        '
        'tabWBT306
        '
        Me.tabWBT306.Controls.Add(Me.tabEntrada)
        Me.tabWBT306.Controls.Add(Me.tabAlarmSaida)
        Me.tabWBT306.Controls.Add(Me.tabRetrans)
        Me.tabWBT306.Controls.Add(Me.tabLin)
        Me.tabWBT306.Controls.Add(Me.tabControle)
        Me.tabWBT306.Location = New System.Drawing.Point(-1, 3)
        Me.tabWBT306.Name = "tabWBT306"
        Me.tabWBT306.SelectedIndex = 0
        Me.tabWBT306.Size = New System.Drawing.Size(699, 448)
        Me.tabWBT306.TabIndex = 4
        '
        'tabEntrada
        '
        Me.tabEntrada.Controls.Add(Me.panelConfigCanal)
        Me.tabEntrada.Location = New System.Drawing.Point(4, 22)
        Me.tabEntrada.Name = "tabEntrada"
        Me.tabEntrada.Padding = New System.Windows.Forms.Padding(3, 3, 3, 3)
        Me.tabEntrada.Size = New System.Drawing.Size(691, 422)
        Me.tabEntrada.TabIndex = 0
        Me.tabEntrada.Text = "Corrente entrada"
        Me.tabEntrada.UseVisualStyleBackColor = True
        '
        'panelConfigCanal
        '
        Me.panelConfigCanal.BackColor = System.Drawing.Color.White
        Me.panelConfigCanal.Controls.Add(Me.picWBT306)
        Me.panelConfigCanal.Controls.Add(Me.fraInput)
        Me.panelConfigCanal.Location = New System.Drawing.Point(3, 6)
        Me.panelConfigCanal.Name = "panelConfigCanal"
        Me.panelConfigCanal.Size = New System.Drawing.Size(682, 410)
        Me.panelConfigCanal.TabIndex = 38
        '
        'picWBT306
        '
        Me.picWBT306.Image = My.Resources.Resources.WBT306
        Me.picWBT306.Location = New System.Drawing.Point(317, 30)
        Me.picWBT306.Name = "picWBT306"
        Me.picWBT306.Size = New System.Drawing.Size(268, 344)
        Me.picWBT306.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picWBT306.TabIndex = 16
        Me.picWBT306.TabStop = False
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
        Me.fraInput.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraInput.Location = New System.Drawing.Point(6, 16)
        Me.fraInput.Name = "fraInput"
        Me.fraInput.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraInput.Size = New System.Drawing.Size(205, 190)
        Me.fraInput.TabIndex = 15
        Me.fraInput.TabStop = False
        Me.fraInput.Text = "Entrada Corrente 4-20 mA"
        '
        'nUpDowIndMin
        '
        Me.nUpDowIndMin.Location = New System.Drawing.Point(95, 123)
        Me.nUpDowIndMin.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowIndMin.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowIndMin.Name = "nUpDowIndMin"
        Me.nUpDowIndMin.Size = New System.Drawing.Size(91, 20)
        Me.nUpDowIndMin.TabIndex = 36
        '
        'nUpDowIndMax
        '
        Me.nUpDowIndMax.Location = New System.Drawing.Point(95, 97)
        Me.nUpDowIndMax.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowIndMax.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowIndMax.Name = "nUpDowIndMax"
        Me.nUpDowIndMax.Size = New System.Drawing.Size(91, 20)
        Me.nUpDowIndMax.TabIndex = 35
        '
        'lblIndicacaoMin
        '
        Me.lblIndicacaoMin.AutoSize = True
        Me.lblIndicacaoMin.Location = New System.Drawing.Point(11, 123)
        Me.lblIndicacaoMin.Name = "lblIndicacaoMin"
        Me.lblIndicacaoMin.Size = New System.Drawing.Size(66, 13)
        Me.lblIndicacaoMin.TabIndex = 34
        Me.lblIndicacaoMin.Text = "Un Eng Min:"
        '
        'lblIndicMax
        '
        Me.lblIndicMax.AutoSize = True
        Me.lblIndicMax.Location = New System.Drawing.Point(11, 97)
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
        Me.cmbPontoDecimal.Location = New System.Drawing.Point(95, 67)
        Me.cmbPontoDecimal.Name = "cmbPontoDecimal"
        Me.cmbPontoDecimal.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbPontoDecimal.Size = New System.Drawing.Size(91, 21)
        Me.cmbPontoDecimal.TabIndex = 3
        '
        'lblPontoDecimal
        '
        Me.lblPontoDecimal.AutoSize = True
        Me.lblPontoDecimal.Location = New System.Drawing.Point(11, 70)
        Me.lblPontoDecimal.Name = "lblPontoDecimal"
        Me.lblPontoDecimal.Size = New System.Drawing.Size(79, 13)
        Me.lblPontoDecimal.TabIndex = 32
        Me.lblPontoDecimal.Text = "Ponto Decimal:"
        '
        'lblOffset
        '
        Me.lblOffset.AutoSize = True
        Me.lblOffset.Location = New System.Drawing.Point(11, 43)
        Me.lblOffset.Name = "lblOffset"
        Me.lblOffset.Size = New System.Drawing.Size(38, 13)
        Me.lblOffset.TabIndex = 31
        Me.lblOffset.Text = "Offset:"
        '
        'nUpDowOffSet
        '
        Me.nUpDowOffSet.Location = New System.Drawing.Point(95, 40)
        Me.nUpDowOffSet.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowOffSet.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowOffSet.Name = "nUpDowOffSet"
        Me.nUpDowOffSet.Size = New System.Drawing.Size(91, 20)
        Me.nUpDowOffSet.TabIndex = 30
        '
        'tabAlarmSaida
        '
        Me.tabAlarmSaida.Controls.Add(Me.gbAlarmes)
        Me.tabAlarmSaida.Location = New System.Drawing.Point(4, 22)
        Me.tabAlarmSaida.Name = "tabAlarmSaida"
        Me.tabAlarmSaida.Size = New System.Drawing.Size(691, 422)
        Me.tabAlarmSaida.TabIndex = 2
        Me.tabAlarmSaida.Text = "Alarmes"
        Me.tabAlarmSaida.UseVisualStyleBackColor = True
        '
        'gbAlarmes
        '
        Me.gbAlarmes.Controls.Add(Me.gbTempLimpeza)
        Me.gbAlarmes.Controls.Add(Me.gbLimp)
        Me.gbAlarmes.Controls.Add(Me.gbBrixLimp)
        Me.gbAlarmes.Controls.Add(Me.gbAlarme2)
        Me.gbAlarmes.Controls.Add(Me.gbAlarme1)
        Me.gbAlarmes.Location = New System.Drawing.Point(3, 3)
        Me.gbAlarmes.Name = "gbAlarmes"
        Me.gbAlarmes.Size = New System.Drawing.Size(685, 408)
        Me.gbAlarmes.TabIndex = 2
        Me.gbAlarmes.TabStop = False
        '
        'gbTempLimpeza
        '
        Me.gbTempLimpeza.Controls.Add(Me.Label16)
        Me.gbTempLimpeza.Controls.Add(Me.Label15)
        Me.gbTempLimpeza.Controls.Add(Me.Label14)
        Me.gbTempLimpeza.Controls.Add(Me.lbTempDesc)
        Me.gbTempLimpeza.Controls.Add(Me.lbTempInj)
        Me.gbTempLimpeza.Controls.Add(Me.lbTempIntervalo)
        Me.gbTempLimpeza.Controls.Add(Me.txtTempDesc)
        Me.gbTempLimpeza.Controls.Add(Me.txtTempInj)
        Me.gbTempLimpeza.Controls.Add(Me.txtTempIntervalo)
        Me.gbTempLimpeza.ForeColor = System.Drawing.SystemColors.InfoText
        Me.gbTempLimpeza.Location = New System.Drawing.Point(459, 103)
        Me.gbTempLimpeza.Name = "gbTempLimpeza"
        Me.gbTempLimpeza.Size = New System.Drawing.Size(219, 180)
        Me.gbTempLimpeza.TabIndex = 37
        Me.gbTempLimpeza.TabStop = False
        Me.gbTempLimpeza.Text = "Temporizador"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(173, 41)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(23, 13)
        Me.Label16.TabIndex = 79
        Me.Label16.Text = "min"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(173, 118)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(24, 13)
        Me.Label15.TabIndex = 78
        Me.Label15.Text = "seg"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(173, 80)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(24, 13)
        Me.Label14.TabIndex = 77
        Me.Label14.Text = "seg"
        '
        'lbTempDesc
        '
        Me.lbTempDesc.AutoSize = True
        Me.lbTempDesc.Location = New System.Drawing.Point(12, 118)
        Me.lbTempDesc.Name = "lbTempDesc"
        Me.lbTempDesc.Size = New System.Drawing.Size(67, 13)
        Me.lbTempDesc.TabIndex = 76
        Me.lbTempDesc.Text = "Descongelar"
        '
        'lbTempInj
        '
        Me.lbTempInj.AutoSize = True
        Me.lbTempInj.Location = New System.Drawing.Point(12, 80)
        Me.lbTempInj.Name = "lbTempInj"
        Me.lbTempInj.Size = New System.Drawing.Size(42, 13)
        Me.lbTempInj.TabIndex = 75
        Me.lbTempInj.Text = "Injeção"
        '
        'lbTempIntervalo
        '
        Me.lbTempIntervalo.AutoSize = True
        Me.lbTempIntervalo.Location = New System.Drawing.Point(12, 41)
        Me.lbTempIntervalo.Name = "lbTempIntervalo"
        Me.lbTempIntervalo.Size = New System.Drawing.Size(48, 13)
        Me.lbTempIntervalo.TabIndex = 74
        Me.lbTempIntervalo.Text = "Intervalo"
        '
        'txtTempDesc
        '
        Me.txtTempDesc.BackColor = System.Drawing.SystemColors.Control
        Me.txtTempDesc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTempDesc.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTempDesc.Location = New System.Drawing.Point(90, 115)
        Me.txtTempDesc.Name = "txtTempDesc"
        Me.txtTempDesc.ReadOnly = True
        Me.txtTempDesc.Size = New System.Drawing.Size(77, 20)
        Me.txtTempDesc.TabIndex = 73
        Me.txtTempDesc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTempInj
        '
        Me.txtTempInj.BackColor = System.Drawing.SystemColors.Control
        Me.txtTempInj.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTempInj.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTempInj.Location = New System.Drawing.Point(90, 77)
        Me.txtTempInj.Name = "txtTempInj"
        Me.txtTempInj.ReadOnly = True
        Me.txtTempInj.Size = New System.Drawing.Size(77, 20)
        Me.txtTempInj.TabIndex = 72
        Me.txtTempInj.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTempIntervalo
        '
        Me.txtTempIntervalo.BackColor = System.Drawing.SystemColors.Control
        Me.txtTempIntervalo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTempIntervalo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTempIntervalo.Location = New System.Drawing.Point(90, 38)
        Me.txtTempIntervalo.Name = "txtTempIntervalo"
        Me.txtTempIntervalo.ReadOnly = True
        Me.txtTempIntervalo.Size = New System.Drawing.Size(77, 20)
        Me.txtTempIntervalo.TabIndex = 71
        Me.txtTempIntervalo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'gbLimp
        '
        Me.gbLimp.Controls.Add(Me.lbRele2)
        Me.gbLimp.Controls.Add(Me.Panel3)
        Me.gbLimp.ForeColor = System.Drawing.SystemColors.InfoText
        Me.gbLimp.Location = New System.Drawing.Point(234, 19)
        Me.gbLimp.Name = "gbLimp"
        Me.gbLimp.Size = New System.Drawing.Size(219, 264)
        Me.gbLimp.TabIndex = 36
        Me.gbLimp.TabStop = False
        Me.gbLimp.Text = "Limpeza"
        '
        'lbRele2
        '
        Me.lbRele2.AutoSize = True
        Me.lbRele2.Location = New System.Drawing.Point(94, 244)
        Me.lbRele2.Name = "lbRele2"
        Me.lbRele2.Size = New System.Drawing.Size(38, 13)
        Me.lbRele2.TabIndex = 37
        Me.lbRele2.Text = "Rele 2"
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.White
        Me.Panel3.Controls.Add(Me.nUpDownInjec)
        Me.Panel3.Controls.Add(Me.nUpDownIntervalo)
        Me.Panel3.Controls.Add(Me.txtStatus)
        Me.Panel3.Controls.Add(Me.btnDesliga)
        Me.Panel3.Controls.Add(Me.btnLiga)
        Me.Panel3.Controls.Add(Me.Label18)
        Me.Panel3.Controls.Add(Me.Label17)
        Me.Panel3.Controls.Add(Me.lbIntervalo)
        Me.Panel3.Controls.Add(Me.lbInje)
        Me.Panel3.Controls.Add(Me.cmbAutoManual)
        Me.Panel3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Panel3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Panel3.Location = New System.Drawing.Point(15, 29)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Panel3.Size = New System.Drawing.Size(198, 212)
        Me.Panel3.TabIndex = 29
        Me.Panel3.TabStop = True
        '
        'nUpDownInjec
        '
        Me.nUpDownInjec.Location = New System.Drawing.Point(75, 32)
        Me.nUpDownInjec.Maximum = New Decimal(New Integer() {600, 0, 0, 0})
        Me.nUpDownInjec.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nUpDownInjec.Name = "nUpDownInjec"
        Me.nUpDownInjec.Size = New System.Drawing.Size(68, 20)
        Me.nUpDownInjec.TabIndex = 72
        Me.nUpDownInjec.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nUpDownIntervalo
        '
        Me.nUpDownIntervalo.Location = New System.Drawing.Point(75, 3)
        Me.nUpDownIntervalo.Maximum = New Decimal(New Integer() {1440, 0, 0, 0})
        Me.nUpDownIntervalo.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nUpDownIntervalo.Name = "nUpDownIntervalo"
        Me.nUpDownIntervalo.Size = New System.Drawing.Size(68, 20)
        Me.nUpDownIntervalo.TabIndex = 71
        Me.nUpDownIntervalo.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'txtStatus
        '
        Me.txtStatus.BackColor = System.Drawing.SystemColors.Control
        Me.txtStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStatus.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtStatus.Location = New System.Drawing.Point(57, 169)
        Me.txtStatus.Name = "txtStatus"
        Me.txtStatus.ReadOnly = True
        Me.txtStatus.Size = New System.Drawing.Size(77, 20)
        Me.txtStatus.TabIndex = 70
        Me.txtStatus.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnDesliga
        '
        Me.btnDesliga.Location = New System.Drawing.Point(100, 135)
        Me.btnDesliga.Name = "btnDesliga"
        Me.btnDesliga.Size = New System.Drawing.Size(75, 23)
        Me.btnDesliga.TabIndex = 37
        Me.btnDesliga.Text = "Desliga"
        Me.btnDesliga.UseVisualStyleBackColor = True
        '
        'btnLiga
        '
        Me.btnLiga.Location = New System.Drawing.Point(18, 135)
        Me.btnLiga.Name = "btnLiga"
        Me.btnLiga.Size = New System.Drawing.Size(75, 23)
        Me.btnLiga.TabIndex = 35
        Me.btnLiga.Text = "Liga"
        Me.btnLiga.UseVisualStyleBackColor = True
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(150, 6)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(23, 13)
        Me.Label18.TabIndex = 34
        Me.Label18.Text = "min"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(149, 35)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(24, 13)
        Me.Label17.TabIndex = 32
        Me.Label17.Text = "seg"
        '
        'lbIntervalo
        '
        Me.lbIntervalo.AutoSize = True
        Me.lbIntervalo.Location = New System.Drawing.Point(17, 6)
        Me.lbIntervalo.Name = "lbIntervalo"
        Me.lbIntervalo.Size = New System.Drawing.Size(48, 13)
        Me.lbIntervalo.TabIndex = 24
        Me.lbIntervalo.Text = "Intervalo"
        '
        'lbInje
        '
        Me.lbInje.AutoSize = True
        Me.lbInje.Location = New System.Drawing.Point(17, 35)
        Me.lbInje.Name = "lbInje"
        Me.lbInje.Size = New System.Drawing.Size(42, 13)
        Me.lbInje.TabIndex = 23
        Me.lbInje.Text = "Injeção"
        '
        'cmbAutoManual
        '
        Me.cmbAutoManual.FormattingEnabled = True
        Me.cmbAutoManual.Location = New System.Drawing.Point(20, 72)
        Me.cmbAutoManual.Name = "cmbAutoManual"
        Me.cmbAutoManual.Size = New System.Drawing.Size(123, 21)
        Me.cmbAutoManual.TabIndex = 11
        '
        'gbBrixLimp
        '
        Me.gbBrixLimp.Controls.Add(Me.Panel2)
        Me.gbBrixLimp.ForeColor = System.Drawing.SystemColors.InfoText
        Me.gbBrixLimp.Location = New System.Drawing.Point(459, 19)
        Me.gbBrixLimp.Name = "gbBrixLimp"
        Me.gbBrixLimp.Size = New System.Drawing.Size(219, 77)
        Me.gbBrixLimp.TabIndex = 35
        Me.gbBrixLimp.TabStop = False
        Me.gbBrixLimp.Text = "Valor do Brix na Limpeza"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.White
        Me.Panel2.Controls.Add(Me.nUpDownTempDescongelar)
        Me.Panel2.Controls.Add(Me.Label11)
        Me.Panel2.Controls.Add(Me.lbTempDescongelar)
        Me.Panel2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Panel2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Panel2.Location = New System.Drawing.Point(15, 19)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Panel2.Size = New System.Drawing.Size(198, 56)
        Me.Panel2.TabIndex = 29
        Me.Panel2.TabStop = True
        '
        'nUpDownTempDescongelar
        '
        Me.nUpDownTempDescongelar.Location = New System.Drawing.Point(45, 23)
        Me.nUpDownTempDescongelar.Maximum = New Decimal(New Integer() {300, 0, 0, 0})
        Me.nUpDownTempDescongelar.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nUpDownTempDescongelar.Name = "nUpDownTempDescongelar"
        Me.nUpDownTempDescongelar.Size = New System.Drawing.Size(68, 20)
        Me.nUpDownTempDescongelar.TabIndex = 72
        Me.nUpDownTempDescongelar.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(119, 25)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(24, 13)
        Me.Label11.TabIndex = 22
        Me.Label11.Text = "seg"
        '
        'lbTempDescongelar
        '
        Me.lbTempDescongelar.AutoSize = True
        Me.lbTempDescongelar.Location = New System.Drawing.Point(41, 2)
        Me.lbTempDescongelar.Name = "lbTempDescongelar"
        Me.lbTempDescongelar.Size = New System.Drawing.Size(125, 13)
        Me.lbTempDescongelar.TabIndex = 21
        Me.lbTempDescongelar.Text = "Tempo para descongelar"
        '
        'gbAlarme2
        '
        Me.gbAlarme2.Controls.Add(Me.Panel1)
        Me.gbAlarme2.ForeColor = System.Drawing.SystemColors.InfoText
        Me.gbAlarme2.Location = New System.Drawing.Point(234, 19)
        Me.gbAlarme2.Name = "gbAlarme2"
        Me.gbAlarme2.Size = New System.Drawing.Size(219, 264)
        Me.gbAlarme2.TabIndex = 34
        Me.gbAlarme2.TabStop = False
        Me.gbAlarme2.Text = "Alarme 2"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.gbAlarm2Var)
        Me.Panel1.Controls.Add(Me.cmbAl2Rele)
        Me.Panel1.Controls.Add(Me.nUpDowSetPoint2)
        Me.Panel1.Controls.Add(Me.lblAl2Rele)
        Me.Panel1.Controls.Add(Me.lblSetPoint2)
        Me.Panel1.Controls.Add(Me.nUpDowTEspera2)
        Me.Panel1.Controls.Add(Me.lblTempoEspera2)
        Me.Panel1.Controls.Add(Me.nUpDowHisterese2)
        Me.Panel1.Controls.Add(Me.lblHisterese2)
        Me.Panel1.Controls.Add(Me.cmbAlarme2)
        Me.Panel1.Controls.Add(Me.lblCondAlarme2)
        Me.Panel1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Panel1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Panel1.Location = New System.Drawing.Point(15, 29)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Panel1.Size = New System.Drawing.Size(198, 212)
        Me.Panel1.TabIndex = 29
        Me.Panel1.TabStop = True
        '
        'gbAlarm2Var
        '
        Me.gbAlarm2Var.BackColor = System.Drawing.Color.White
        Me.gbAlarm2Var.Controls.Add(Me.cmbVarAlarm2)
        Me.gbAlarm2Var.Location = New System.Drawing.Point(6, 6)
        Me.gbAlarm2Var.Name = "gbAlarm2Var"
        Me.gbAlarm2Var.Size = New System.Drawing.Size(169, 52)
        Me.gbAlarm2Var.TabIndex = 24
        Me.gbAlarm2Var.TabStop = False
        Me.gbAlarm2Var.Text = "Variável"
        '
        'cmbVarAlarm2
        '
        Me.cmbVarAlarm2.FormattingEnabled = True
        Me.cmbVarAlarm2.Location = New System.Drawing.Point(12, 19)
        Me.cmbVarAlarm2.Name = "cmbVarAlarm2"
        Me.cmbVarAlarm2.Size = New System.Drawing.Size(148, 21)
        Me.cmbVarAlarm2.TabIndex = 11
        '
        'cmbAl2Rele
        '
        Me.cmbAl2Rele.BackColor = System.Drawing.SystemColors.Window
        Me.cmbAl2Rele.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbAl2Rele.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbAl2Rele.Location = New System.Drawing.Point(82, 169)
        Me.cmbAl2Rele.Name = "cmbAl2Rele"
        Me.cmbAl2Rele.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbAl2Rele.Size = New System.Drawing.Size(84, 21)
        Me.cmbAl2Rele.TabIndex = 26
        '
        'nUpDowSetPoint2
        '
        Me.nUpDowSetPoint2.Location = New System.Drawing.Point(82, 143)
        Me.nUpDowSetPoint2.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowSetPoint2.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowSetPoint2.Name = "nUpDowSetPoint2"
        Me.nUpDowSetPoint2.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowSetPoint2.TabIndex = 11
        '
        'lblAl2Rele
        '
        Me.lblAl2Rele.AutoSize = True
        Me.lblAl2Rele.Location = New System.Drawing.Point(3, 173)
        Me.lblAl2Rele.Name = "lblAl2Rele"
        Me.lblAl2Rele.Size = New System.Drawing.Size(76, 13)
        Me.lblAl2Rele.TabIndex = 27
        Me.lblAl2Rele.Text = "Escolher Rele:"
        '
        'lblSetPoint2
        '
        Me.lblSetPoint2.AutoSize = True
        Me.lblSetPoint2.Location = New System.Drawing.Point(3, 145)
        Me.lblSetPoint2.Name = "lblSetPoint2"
        Me.lblSetPoint2.Size = New System.Drawing.Size(53, 13)
        Me.lblSetPoint2.TabIndex = 22
        Me.lblSetPoint2.Text = "Set Point:"
        '
        'nUpDowTEspera2
        '
        Me.nUpDowTEspera2.Location = New System.Drawing.Point(82, 117)
        Me.nUpDowTEspera2.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nUpDowTEspera2.Name = "nUpDowTEspera2"
        Me.nUpDowTEspera2.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowTEspera2.TabIndex = 10
        '
        'lblTempoEspera2
        '
        Me.lblTempoEspera2.AutoSize = True
        Me.lblTempoEspera2.Location = New System.Drawing.Point(3, 119)
        Me.lblTempoEspera2.Name = "lblTempoEspera2"
        Me.lblTempoEspera2.Size = New System.Drawing.Size(79, 13)
        Me.lblTempoEspera2.TabIndex = 21
        Me.lblTempoEspera2.Text = "Tempo Espera:"
        '
        'nUpDowHisterese2
        '
        Me.nUpDowHisterese2.Location = New System.Drawing.Point(82, 91)
        Me.nUpDowHisterese2.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowHisterese2.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowHisterese2.Name = "nUpDowHisterese2"
        Me.nUpDowHisterese2.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowHisterese2.TabIndex = 8
        '
        'lblHisterese2
        '
        Me.lblHisterese2.AutoSize = True
        Me.lblHisterese2.Location = New System.Drawing.Point(3, 93)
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
        Me.cmbAlarme2.Location = New System.Drawing.Point(82, 64)
        Me.cmbAlarme2.Name = "cmbAlarme2"
        Me.cmbAlarme2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbAlarme2.Size = New System.Drawing.Size(84, 21)
        Me.cmbAlarme2.TabIndex = 8
        '
        'lblCondAlarme2
        '
        Me.lblCondAlarme2.AutoSize = True
        Me.lblCondAlarme2.Location = New System.Drawing.Point(3, 67)
        Me.lblCondAlarme2.Name = "lblCondAlarme2"
        Me.lblCondAlarme2.Size = New System.Drawing.Size(70, 13)
        Me.lblCondAlarme2.TabIndex = 19
        Me.lblCondAlarme2.Text = "Cond Alarme:"
        '
        'gbAlarme1
        '
        Me.gbAlarme1.Controls.Add(Me.lbRele1)
        Me.gbAlarme1.Controls.Add(Me.picAlarm)
        Me.gbAlarme1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.gbAlarme1.Location = New System.Drawing.Point(6, 19)
        Me.gbAlarme1.Name = "gbAlarme1"
        Me.gbAlarme1.Size = New System.Drawing.Size(222, 264)
        Me.gbAlarme1.TabIndex = 33
        Me.gbAlarme1.TabStop = False
        Me.gbAlarme1.Text = "Alarme 1"
        '
        'lbRele1
        '
        Me.lbRele1.AutoSize = True
        Me.lbRele1.Location = New System.Drawing.Point(97, 244)
        Me.lbRele1.Name = "lbRele1"
        Me.lbRele1.Size = New System.Drawing.Size(38, 13)
        Me.lbRele1.TabIndex = 30
        Me.lbRele1.Text = "Rele 1"
        '
        'picAlarm
        '
        Me.picAlarm.BackColor = System.Drawing.Color.White
        Me.picAlarm.Controls.Add(Me.cmbAl1Rele)
        Me.picAlarm.Controls.Add(Me.lblAl1Rele)
        Me.picAlarm.Controls.Add(Me.gbAlarm1Var)
        Me.picAlarm.Controls.Add(Me.nUpDowSetPoint1)
        Me.picAlarm.Controls.Add(Me.lblSetPoint1)
        Me.picAlarm.Controls.Add(Me.nUpDowTEspera1)
        Me.picAlarm.Controls.Add(Me.lblTempoEspera1)
        Me.picAlarm.Controls.Add(Me.nUpDowHisterese1)
        Me.picAlarm.Controls.Add(Me.lblHisterese1)
        Me.picAlarm.Controls.Add(Me.cmbAlarme1)
        Me.picAlarm.Controls.Add(Me.lblCondAlarme1)
        Me.picAlarm.Cursor = System.Windows.Forms.Cursors.Default
        Me.picAlarm.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picAlarm.Location = New System.Drawing.Point(15, 29)
        Me.picAlarm.Name = "picAlarm"
        Me.picAlarm.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picAlarm.Size = New System.Drawing.Size(201, 212)
        Me.picAlarm.TabIndex = 29
        Me.picAlarm.TabStop = True
        '
        'cmbAl1Rele
        '
        Me.cmbAl1Rele.BackColor = System.Drawing.SystemColors.Window
        Me.cmbAl1Rele.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbAl1Rele.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbAl1Rele.Location = New System.Drawing.Point(85, 169)
        Me.cmbAl1Rele.Name = "cmbAl1Rele"
        Me.cmbAl1Rele.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbAl1Rele.Size = New System.Drawing.Size(84, 21)
        Me.cmbAl1Rele.TabIndex = 24
        '
        'lblAl1Rele
        '
        Me.lblAl1Rele.AutoSize = True
        Me.lblAl1Rele.Location = New System.Drawing.Point(6, 173)
        Me.lblAl1Rele.Name = "lblAl1Rele"
        Me.lblAl1Rele.Size = New System.Drawing.Size(76, 13)
        Me.lblAl1Rele.TabIndex = 25
        Me.lblAl1Rele.Text = "Escolher Rele:"
        '
        'gbAlarm1Var
        '
        Me.gbAlarm1Var.BackColor = System.Drawing.Color.White
        Me.gbAlarm1Var.Controls.Add(Me.cmbVarAlarm1)
        Me.gbAlarm1Var.Location = New System.Drawing.Point(9, 6)
        Me.gbAlarm1Var.Name = "gbAlarm1Var"
        Me.gbAlarm1Var.Size = New System.Drawing.Size(169, 52)
        Me.gbAlarm1Var.TabIndex = 23
        Me.gbAlarm1Var.TabStop = False
        Me.gbAlarm1Var.Text = "Variável"
        '
        'cmbVarAlarm1
        '
        Me.cmbVarAlarm1.FormattingEnabled = True
        Me.cmbVarAlarm1.Location = New System.Drawing.Point(12, 19)
        Me.cmbVarAlarm1.Name = "cmbVarAlarm1"
        Me.cmbVarAlarm1.Size = New System.Drawing.Size(148, 21)
        Me.cmbVarAlarm1.TabIndex = 11
        '
        'nUpDowSetPoint1
        '
        Me.nUpDowSetPoint1.Location = New System.Drawing.Point(85, 143)
        Me.nUpDowSetPoint1.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowSetPoint1.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowSetPoint1.Name = "nUpDowSetPoint1"
        Me.nUpDowSetPoint1.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowSetPoint1.TabIndex = 11
        '
        'lblSetPoint1
        '
        Me.lblSetPoint1.AutoSize = True
        Me.lblSetPoint1.Location = New System.Drawing.Point(6, 145)
        Me.lblSetPoint1.Name = "lblSetPoint1"
        Me.lblSetPoint1.Size = New System.Drawing.Size(53, 13)
        Me.lblSetPoint1.TabIndex = 22
        Me.lblSetPoint1.Text = "Set Point:"
        '
        'nUpDowTEspera1
        '
        Me.nUpDowTEspera1.Location = New System.Drawing.Point(85, 117)
        Me.nUpDowTEspera1.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nUpDowTEspera1.Name = "nUpDowTEspera1"
        Me.nUpDowTEspera1.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowTEspera1.TabIndex = 10
        '
        'lblTempoEspera1
        '
        Me.lblTempoEspera1.AutoSize = True
        Me.lblTempoEspera1.Location = New System.Drawing.Point(6, 119)
        Me.lblTempoEspera1.Name = "lblTempoEspera1"
        Me.lblTempoEspera1.Size = New System.Drawing.Size(79, 13)
        Me.lblTempoEspera1.TabIndex = 21
        Me.lblTempoEspera1.Text = "Tempo Espera:"
        '
        'nUpDowHisterese1
        '
        Me.nUpDowHisterese1.Location = New System.Drawing.Point(85, 91)
        Me.nUpDowHisterese1.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowHisterese1.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowHisterese1.Name = "nUpDowHisterese1"
        Me.nUpDowHisterese1.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowHisterese1.TabIndex = 8
        '
        'lblHisterese1
        '
        Me.lblHisterese1.AutoSize = True
        Me.lblHisterese1.Location = New System.Drawing.Point(6, 93)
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
        Me.cmbAlarme1.Location = New System.Drawing.Point(85, 64)
        Me.cmbAlarme1.Name = "cmbAlarme1"
        Me.cmbAlarme1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbAlarme1.Size = New System.Drawing.Size(84, 21)
        Me.cmbAlarme1.TabIndex = 8
        '
        'lblCondAlarme1
        '
        Me.lblCondAlarme1.AutoSize = True
        Me.lblCondAlarme1.Location = New System.Drawing.Point(6, 67)
        Me.lblCondAlarme1.Name = "lblCondAlarme1"
        Me.lblCondAlarme1.Size = New System.Drawing.Size(70, 13)
        Me.lblCondAlarme1.TabIndex = 19
        Me.lblCondAlarme1.Text = "Cond Alarme:"
        '
        'tabRetrans
        '
        Me.tabRetrans.Controls.Add(Me.gbRetVal)
        Me.tabRetrans.Controls.Add(Me.gbTipoRetransmissao2)
        Me.tabRetrans.Controls.Add(Me.gbTipoRetransmissao1)
        Me.tabRetrans.Location = New System.Drawing.Point(4, 22)
        Me.tabRetrans.Name = "tabRetrans"
        Me.tabRetrans.Padding = New System.Windows.Forms.Padding(3, 3, 3, 3)
        Me.tabRetrans.Size = New System.Drawing.Size(691, 422)
        Me.tabRetrans.TabIndex = 3
        Me.tabRetrans.Text = "Retransmissão"
        Me.tabRetrans.UseVisualStyleBackColor = True
        '
        'gbRetVal
        '
        Me.gbRetVal.Controls.Add(Me.dwlSRET)
        Me.gbRetVal.Controls.Add(Me.trbRetVal)
        Me.gbRetVal.Controls.Add(Me.lblRetVal)
        Me.gbRetVal.ForeColor = System.Drawing.SystemColors.InfoText
        Me.gbRetVal.Location = New System.Drawing.Point(428, 22)
        Me.gbRetVal.Name = "gbRetVal"
        Me.gbRetVal.Size = New System.Drawing.Size(252, 135)
        Me.gbRetVal.TabIndex = 102
        Me.gbRetVal.TabStop = False
        Me.gbRetVal.Text = "Sinal de Corrente"
        '
        'dwlSRET
        '
        Me.dwlSRET.Location = New System.Drawing.Point(87, 99)
        Me.dwlSRET.Name = "dwlSRET"
        Me.dwlSRET.Size = New System.Drawing.Size(75, 23)
        Me.dwlSRET.TabIndex = 103
        Me.dwlSRET.Text = "Enviar"
        Me.dwlSRET.UseVisualStyleBackColor = True
        '
        'trbRetVal
        '
        Me.trbRetVal.Location = New System.Drawing.Point(22, 28)
        Me.trbRetVal.Maximum = 100
        Me.trbRetVal.Name = "trbRetVal"
        Me.trbRetVal.Size = New System.Drawing.Size(206, 45)
        Me.trbRetVal.TabIndex = 0
        Me.trbRetVal.TickFrequency = 10
        '
        'lblRetVal
        '
        Me.lblRetVal.AutoSize = True
        Me.lblRetVal.Location = New System.Drawing.Point(118, 76)
        Me.lblRetVal.Name = "lblRetVal"
        Me.lblRetVal.Size = New System.Drawing.Size(24, 13)
        Me.lblRetVal.TabIndex = 101
        Me.lblRetVal.Text = "0 %"
        '
        'gbTipoRetransmissao2
        '
        Me.gbTipoRetransmissao2.Controls.Add(Me.nUDHighR2)
        Me.gbTipoRetransmissao2.Controls.Add(Me.gbRetr2Var)
        Me.gbTipoRetransmissao2.Controls.Add(Me.nUDLowR2)
        Me.gbTipoRetransmissao2.Controls.Add(Me.cmbTRReferencia2)
        Me.gbTipoRetransmissao2.Controls.Add(Me.lbllowRS)
        Me.gbTipoRetransmissao2.Controls.Add(Me.lblHighRS)
        Me.gbTipoRetransmissao2.Controls.Add(Me.cmbTRFaixa2)
        Me.gbTipoRetransmissao2.ForeColor = System.Drawing.SystemColors.InfoText
        Me.gbTipoRetransmissao2.Location = New System.Drawing.Point(211, 22)
        Me.gbTipoRetransmissao2.Name = "gbTipoRetransmissao2"
        Me.gbTipoRetransmissao2.Size = New System.Drawing.Size(200, 232)
        Me.gbTipoRetransmissao2.TabIndex = 16
        Me.gbTipoRetransmissao2.TabStop = False
        Me.gbTipoRetransmissao2.Text = "Retransmissão 2"
        '
        'nUDHighR2
        '
        Me.nUDHighR2.Location = New System.Drawing.Point(106, 166)
        Me.nUDHighR2.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUDHighR2.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUDHighR2.Name = "nUDHighR2"
        Me.nUDHighR2.Size = New System.Drawing.Size(73, 20)
        Me.nUDHighR2.TabIndex = 20
        '
        'gbRetr2Var
        '
        Me.gbRetr2Var.Controls.Add(Me.cmbVarRetr2)
        Me.gbRetr2Var.Location = New System.Drawing.Point(16, 19)
        Me.gbRetr2Var.Name = "gbRetr2Var"
        Me.gbRetr2Var.Size = New System.Drawing.Size(175, 51)
        Me.gbRetr2Var.TabIndex = 13
        Me.gbRetr2Var.TabStop = False
        Me.gbRetr2Var.Text = "Variável"
        '
        'cmbVarRetr2
        '
        Me.cmbVarRetr2.FormattingEnabled = True
        Me.cmbVarRetr2.Location = New System.Drawing.Point(9, 19)
        Me.cmbVarRetr2.Name = "cmbVarRetr2"
        Me.cmbVarRetr2.Size = New System.Drawing.Size(154, 21)
        Me.cmbVarRetr2.TabIndex = 11
        '
        'nUDLowR2
        '
        Me.nUDLowR2.Location = New System.Drawing.Point(106, 194)
        Me.nUDLowR2.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUDLowR2.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUDLowR2.Name = "nUDLowR2"
        Me.nUDLowR2.Size = New System.Drawing.Size(73, 20)
        Me.nUDLowR2.TabIndex = 19
        '
        'cmbTRReferencia2
        '
        Me.cmbTRReferencia2.FormattingEnabled = True
        Me.cmbTRReferencia2.Location = New System.Drawing.Point(25, 125)
        Me.cmbTRReferencia2.Name = "cmbTRReferencia2"
        Me.cmbTRReferencia2.Size = New System.Drawing.Size(154, 21)
        Me.cmbTRReferencia2.TabIndex = 1
        '
        'lbllowRS
        '
        Me.lbllowRS.AutoSize = True
        Me.lbllowRS.Location = New System.Drawing.Point(22, 196)
        Me.lbllowRS.Name = "lbllowRS"
        Me.lbllowRS.Size = New System.Drawing.Size(57, 13)
        Me.lbllowRS.TabIndex = 17
        Me.lbllowRS.Text = "Limite Low"
        '
        'lblHighRS
        '
        Me.lblHighRS.AutoSize = True
        Me.lblHighRS.Location = New System.Drawing.Point(22, 170)
        Me.lblHighRS.Name = "lblHighRS"
        Me.lblHighRS.Size = New System.Drawing.Size(62, 13)
        Me.lblHighRS.TabIndex = 18
        Me.lblHighRS.Text = "Limite Hight"
        '
        'cmbTRFaixa2
        '
        Me.cmbTRFaixa2.FormattingEnabled = True
        Me.cmbTRFaixa2.Location = New System.Drawing.Point(25, 85)
        Me.cmbTRFaixa2.Name = "cmbTRFaixa2"
        Me.cmbTRFaixa2.Size = New System.Drawing.Size(154, 21)
        Me.cmbTRFaixa2.TabIndex = 0
        '
        'gbTipoRetransmissao1
        '
        Me.gbTipoRetransmissao1.Controls.Add(Me.gbRetr1Var)
        Me.gbTipoRetransmissao1.Controls.Add(Me.cmbTRReferencia1)
        Me.gbTipoRetransmissao1.Controls.Add(Me.cmbTRFaixa1)
        Me.gbTipoRetransmissao1.Controls.Add(Me.nUDLowR1)
        Me.gbTipoRetransmissao1.Controls.Add(Me.lblTRHighXS)
        Me.gbTipoRetransmissao1.Controls.Add(Me.lblTRHigh)
        Me.gbTipoRetransmissao1.Controls.Add(Me.nUDHighR1)
        Me.gbTipoRetransmissao1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.gbTipoRetransmissao1.Location = New System.Drawing.Point(9, 22)
        Me.gbTipoRetransmissao1.Name = "gbTipoRetransmissao1"
        Me.gbTipoRetransmissao1.Size = New System.Drawing.Size(196, 232)
        Me.gbTipoRetransmissao1.TabIndex = 15
        Me.gbTipoRetransmissao1.TabStop = False
        Me.gbTipoRetransmissao1.Text = " Retransmissão 1"
        '
        'gbRetr1Var
        '
        Me.gbRetr1Var.Controls.Add(Me.cmbVarRetr1)
        Me.gbRetr1Var.Location = New System.Drawing.Point(16, 19)
        Me.gbRetr1Var.Name = "gbRetr1Var"
        Me.gbRetr1Var.Size = New System.Drawing.Size(174, 51)
        Me.gbRetr1Var.TabIndex = 12
        Me.gbRetr1Var.TabStop = False
        Me.gbRetr1Var.Text = "Variável"
        '
        'cmbVarRetr1
        '
        Me.cmbVarRetr1.FormattingEnabled = True
        Me.cmbVarRetr1.Location = New System.Drawing.Point(6, 19)
        Me.cmbVarRetr1.Name = "cmbVarRetr1"
        Me.cmbVarRetr1.Size = New System.Drawing.Size(154, 21)
        Me.cmbVarRetr1.TabIndex = 11
        '
        'cmbTRReferencia1
        '
        Me.cmbTRReferencia1.FormattingEnabled = True
        Me.cmbTRReferencia1.Location = New System.Drawing.Point(22, 125)
        Me.cmbTRReferencia1.Name = "cmbTRReferencia1"
        Me.cmbTRReferencia1.Size = New System.Drawing.Size(154, 21)
        Me.cmbTRReferencia1.TabIndex = 1
        '
        'cmbTRFaixa1
        '
        Me.cmbTRFaixa1.FormattingEnabled = True
        Me.cmbTRFaixa1.Location = New System.Drawing.Point(22, 85)
        Me.cmbTRFaixa1.Name = "cmbTRFaixa1"
        Me.cmbTRFaixa1.Size = New System.Drawing.Size(154, 21)
        Me.cmbTRFaixa1.TabIndex = 0
        '
        'nUDLowR1
        '
        Me.nUDLowR1.Location = New System.Drawing.Point(103, 194)
        Me.nUDLowR1.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUDLowR1.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUDLowR1.Name = "nUDLowR1"
        Me.nUDLowR1.Size = New System.Drawing.Size(73, 20)
        Me.nUDLowR1.TabIndex = 9
        '
        'lblTRHighXS
        '
        Me.lblTRHighXS.AutoSize = True
        Me.lblTRHighXS.Location = New System.Drawing.Point(19, 170)
        Me.lblTRHighXS.Name = "lblTRHighXS"
        Me.lblTRHighXS.Size = New System.Drawing.Size(59, 13)
        Me.lblTRHighXS.TabIndex = 5
        Me.lblTRHighXS.Text = "Limite High"
        '
        'lblTRHigh
        '
        Me.lblTRHigh.AutoSize = True
        Me.lblTRHigh.Location = New System.Drawing.Point(19, 196)
        Me.lblTRHigh.Name = "lblTRHigh"
        Me.lblTRHigh.Size = New System.Drawing.Size(57, 13)
        Me.lblTRHigh.TabIndex = 4
        Me.lblTRHigh.Text = "Limite Low"
        '
        'tabLin
        '
        Me.tabLin.Controls.Add(Me.gbLinAnaGrafico)
        Me.tabLin.Controls.Add(Me.gbFatorMulXS)
        Me.tabLin.Controls.Add(Me.gbLinMonit)
        Me.tabLin.Controls.Add(Me.gbFatorMulRS)
        Me.tabLin.Controls.Add(Me.gbCtrlLin)
        Me.tabLin.Controls.Add(Me.tabLinPrm)
        Me.tabLin.Location = New System.Drawing.Point(4, 22)
        Me.tabLin.Name = "tabLin"
        Me.tabLin.Size = New System.Drawing.Size(691, 422)
        Me.tabLin.TabIndex = 4
        Me.tabLin.Text = "Linearização"
        Me.tabLin.UseVisualStyleBackColor = True
        '
        'gbLinAnaGrafico
        '
        Me.gbLinAnaGrafico.Controls.Add(Me.cmdLinAnaGrafico)
        Me.gbLinAnaGrafico.Location = New System.Drawing.Point(442, 305)
        Me.gbLinAnaGrafico.Name = "gbLinAnaGrafico"
        Me.gbLinAnaGrafico.Size = New System.Drawing.Size(133, 61)
        Me.gbLinAnaGrafico.TabIndex = 108
        Me.gbLinAnaGrafico.TabStop = False
        Me.gbLinAnaGrafico.Text = "Análise gráfica da linearização"
        '
        'cmdLinAnaGrafico
        '
        Me.cmdLinAnaGrafico.Location = New System.Drawing.Point(62, 27)
        Me.cmdLinAnaGrafico.Name = "cmdLinAnaGrafico"
        Me.cmdLinAnaGrafico.Size = New System.Drawing.Size(56, 23)
        Me.cmdLinAnaGrafico.TabIndex = 107
        Me.cmdLinAnaGrafico.Text = "Gráfico"
        Me.cmdLinAnaGrafico.UseVisualStyleBackColor = True
        '
        'gbFatorMulXS
        '
        Me.gbFatorMulXS.Controls.Add(Me.radioFatorSubXS)
        Me.gbFatorMulXS.Controls.Add(Me.radioFatorAdiXS)
        Me.gbFatorMulXS.Controls.Add(Me.radioFatorMulXS)
        Me.gbFatorMulXS.Controls.Add(Me.cmdFatorMulXS)
        Me.gbFatorMulXS.Controls.Add(Me.txtFatorMulXS)
        Me.gbFatorMulXS.Controls.Add(Me.Label9)
        Me.gbFatorMulXS.Location = New System.Drawing.Point(440, 104)
        Me.gbFatorMulXS.Name = "gbFatorMulXS"
        Me.gbFatorMulXS.Size = New System.Drawing.Size(244, 96)
        Me.gbFatorMulXS.TabIndex = 7
        Me.gbFatorMulXS.TabStop = False
        Me.gbFatorMulXS.Text = "Fator"
        '
        'radioFatorSubXS
        '
        Me.radioFatorSubXS.AutoSize = True
        Me.radioFatorSubXS.Location = New System.Drawing.Point(148, 69)
        Me.radioFatorSubXS.Name = "radioFatorSubXS"
        Me.radioFatorSubXS.Size = New System.Drawing.Size(74, 17)
        Me.radioFatorSubXS.TabIndex = 10
        Me.radioFatorSubXS.Text = "Subtração"
        Me.radioFatorSubXS.UseVisualStyleBackColor = True
        '
        'radioFatorAdiXS
        '
        Me.radioFatorAdiXS.AutoSize = True
        Me.radioFatorAdiXS.Location = New System.Drawing.Point(148, 44)
        Me.radioFatorAdiXS.Name = "radioFatorAdiXS"
        Me.radioFatorAdiXS.Size = New System.Drawing.Size(58, 17)
        Me.radioFatorAdiXS.TabIndex = 9
        Me.radioFatorAdiXS.Text = "Adição"
        Me.radioFatorAdiXS.UseVisualStyleBackColor = True
        '
        'radioFatorMulXS
        '
        Me.radioFatorMulXS.AutoSize = True
        Me.radioFatorMulXS.Checked = True
        Me.radioFatorMulXS.Location = New System.Drawing.Point(148, 19)
        Me.radioFatorMulXS.Name = "radioFatorMulXS"
        Me.radioFatorMulXS.Size = New System.Drawing.Size(87, 17)
        Me.radioFatorMulXS.TabIndex = 8
        Me.radioFatorMulXS.TabStop = True
        Me.radioFatorMulXS.Text = "Multiplicação"
        Me.radioFatorMulXS.UseVisualStyleBackColor = True
        '
        'cmdFatorMulXS
        '
        Me.cmdFatorMulXS.Location = New System.Drawing.Point(64, 56)
        Me.cmdFatorMulXS.Name = "cmdFatorMulXS"
        Me.cmdFatorMulXS.Size = New System.Drawing.Size(56, 23)
        Me.cmdFatorMulXS.TabIndex = 2
        Me.cmdFatorMulXS.Text = "Aplicar"
        Me.cmdFatorMulXS.UseVisualStyleBackColor = True
        '
        'txtFatorMulXS
        '
        Me.txtFatorMulXS.Location = New System.Drawing.Point(64, 24)
        Me.txtFatorMulXS.Name = "txtFatorMulXS"
        Me.txtFatorMulXS.Size = New System.Drawing.Size(56, 20)
        Me.txtFatorMulXS.TabIndex = 1
        Me.txtFatorMulXS.Text = "1"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(6, 27)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(52, 13)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "BRIX_XS"
        '
        'gbLinMonit
        '
        Me.gbLinMonit.Controls.Add(Me.txtCalReg40004RS)
        Me.gbLinMonit.Controls.Add(Me.lblLinCanalRS)
        Me.gbLinMonit.Controls.Add(Me.txtCalReg40003XS)
        Me.gbLinMonit.Controls.Add(Me.lblLinCanalXS)
        Me.gbLinMonit.Location = New System.Drawing.Point(5, 366)
        Me.gbLinMonit.Name = "gbLinMonit"
        Me.gbLinMonit.Size = New System.Drawing.Size(341, 43)
        Me.gbLinMonit.TabIndex = 106
        Me.gbLinMonit.TabStop = False
        Me.gbLinMonit.Text = "Monitoração"
        '
        'txtCalReg40004RS
        '
        Me.txtCalReg40004RS.AcceptsReturn = True
        Me.txtCalReg40004RS.Location = New System.Drawing.Point(253, 17)
        Me.txtCalReg40004RS.Name = "txtCalReg40004RS"
        Me.txtCalReg40004RS.ReadOnly = True
        Me.txtCalReg40004RS.Size = New System.Drawing.Size(77, 20)
        Me.txtCalReg40004RS.TabIndex = 104
        Me.txtCalReg40004RS.Text = "0"
        '
        'lblLinCanalRS
        '
        Me.lblLinCanalRS.Location = New System.Drawing.Point(188, 20)
        Me.lblLinCanalRS.Name = "lblLinCanalRS"
        Me.lblLinCanalRS.Size = New System.Drawing.Size(43, 13)
        Me.lblLinCanalRS.TabIndex = 103
        Me.lblLinCanalRS.Text = "Canal RS"
        '
        'txtCalReg40003XS
        '
        Me.txtCalReg40003XS.AcceptsReturn = True
        Me.txtCalReg40003XS.Location = New System.Drawing.Point(75, 16)
        Me.txtCalReg40003XS.Name = "txtCalReg40003XS"
        Me.txtCalReg40003XS.ReadOnly = True
        Me.txtCalReg40003XS.Size = New System.Drawing.Size(77, 20)
        Me.txtCalReg40003XS.TabIndex = 102
        Me.txtCalReg40003XS.Text = "0"
        '
        'lblLinCanalXS
        '
        Me.lblLinCanalXS.Location = New System.Drawing.Point(10, 19)
        Me.lblLinCanalXS.Name = "lblLinCanalXS"
        Me.lblLinCanalXS.Size = New System.Drawing.Size(42, 13)
        Me.lblLinCanalXS.TabIndex = 101
        Me.lblLinCanalXS.Text = "Canal XS"
        '
        'gbFatorMulRS
        '
        Me.gbFatorMulRS.Controls.Add(Me.radioFatorSubRS)
        Me.gbFatorMulRS.Controls.Add(Me.radioFatorAdiRS)
        Me.gbFatorMulRS.Controls.Add(Me.radioFatorMulRS)
        Me.gbFatorMulRS.Controls.Add(Me.cmdFatorMulRS)
        Me.gbFatorMulRS.Controls.Add(Me.txtFatorMulRS)
        Me.gbFatorMulRS.Controls.Add(Me.Label8)
        Me.gbFatorMulRS.Location = New System.Drawing.Point(440, 206)
        Me.gbFatorMulRS.Name = "gbFatorMulRS"
        Me.gbFatorMulRS.Size = New System.Drawing.Size(244, 96)
        Me.gbFatorMulRS.TabIndex = 6
        Me.gbFatorMulRS.TabStop = False
        Me.gbFatorMulRS.Text = "Fator"
        '
        'radioFatorSubRS
        '
        Me.radioFatorSubRS.AutoSize = True
        Me.radioFatorSubRS.Location = New System.Drawing.Point(148, 66)
        Me.radioFatorSubRS.Name = "radioFatorSubRS"
        Me.radioFatorSubRS.Size = New System.Drawing.Size(74, 17)
        Me.radioFatorSubRS.TabIndex = 7
        Me.radioFatorSubRS.Text = "Subtração"
        Me.radioFatorSubRS.UseVisualStyleBackColor = True
        '
        'radioFatorAdiRS
        '
        Me.radioFatorAdiRS.AutoSize = True
        Me.radioFatorAdiRS.Location = New System.Drawing.Point(148, 41)
        Me.radioFatorAdiRS.Name = "radioFatorAdiRS"
        Me.radioFatorAdiRS.Size = New System.Drawing.Size(58, 17)
        Me.radioFatorAdiRS.TabIndex = 6
        Me.radioFatorAdiRS.Text = "Adição"
        Me.radioFatorAdiRS.UseVisualStyleBackColor = True
        '
        'radioFatorMulRS
        '
        Me.radioFatorMulRS.AutoSize = True
        Me.radioFatorMulRS.Checked = True
        Me.radioFatorMulRS.Location = New System.Drawing.Point(148, 16)
        Me.radioFatorMulRS.Name = "radioFatorMulRS"
        Me.radioFatorMulRS.Size = New System.Drawing.Size(87, 17)
        Me.radioFatorMulRS.TabIndex = 3
        Me.radioFatorMulRS.TabStop = True
        Me.radioFatorMulRS.Text = "Multiplicação"
        Me.radioFatorMulRS.UseVisualStyleBackColor = True
        '
        'cmdFatorMulRS
        '
        Me.cmdFatorMulRS.Location = New System.Drawing.Point(64, 56)
        Me.cmdFatorMulRS.Name = "cmdFatorMulRS"
        Me.cmdFatorMulRS.Size = New System.Drawing.Size(56, 23)
        Me.cmdFatorMulRS.TabIndex = 2
        Me.cmdFatorMulRS.Text = "Aplicar"
        Me.cmdFatorMulRS.UseVisualStyleBackColor = True
        '
        'txtFatorMulRS
        '
        Me.txtFatorMulRS.Location = New System.Drawing.Point(64, 24)
        Me.txtFatorMulRS.Name = "txtFatorMulRS"
        Me.txtFatorMulRS.Size = New System.Drawing.Size(56, 20)
        Me.txtFatorMulRS.TabIndex = 1
        Me.txtFatorMulRS.Text = "1"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(6, 27)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(53, 13)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "BRIX_RS"
        '
        'gbCtrlLin
        '
        Me.gbCtrlLin.Controls.Add(Me.optCtrlLinDesabi)
        Me.gbCtrlLin.Controls.Add(Me.optCtrlLinHabilita)
        Me.gbCtrlLin.Location = New System.Drawing.Point(440, 25)
        Me.gbCtrlLin.Name = "gbCtrlLin"
        Me.gbCtrlLin.Size = New System.Drawing.Size(136, 73)
        Me.gbCtrlLin.TabIndex = 5
        Me.gbCtrlLin.TabStop = False
        Me.gbCtrlLin.Text = "Linearização"
        '
        'optCtrlLinDesabi
        '
        Me.optCtrlLinDesabi.AutoSize = True
        Me.optCtrlLinDesabi.Location = New System.Drawing.Point(17, 42)
        Me.optCtrlLinDesabi.Name = "optCtrlLinDesabi"
        Me.optCtrlLinDesabi.Size = New System.Drawing.Size(71, 17)
        Me.optCtrlLinDesabi.TabIndex = 2
        Me.optCtrlLinDesabi.TabStop = True
        Me.optCtrlLinDesabi.Text = "Desabilita"
        Me.optCtrlLinDesabi.UseVisualStyleBackColor = True
        '
        'optCtrlLinHabilita
        '
        Me.optCtrlLinHabilita.AutoSize = True
        Me.optCtrlLinHabilita.Location = New System.Drawing.Point(17, 19)
        Me.optCtrlLinHabilita.Name = "optCtrlLinHabilita"
        Me.optCtrlLinHabilita.Size = New System.Drawing.Size(60, 17)
        Me.optCtrlLinHabilita.TabIndex = 1
        Me.optCtrlLinHabilita.TabStop = True
        Me.optCtrlLinHabilita.Text = "Habilita"
        Me.optCtrlLinHabilita.UseVisualStyleBackColor = True
        '
        'tabLinPrm
        '
        Me.tabLinPrm.Controls.Add(Me.tabXS)
        Me.tabLinPrm.Controls.Add(Me.tabRS)
        Me.tabLinPrm.Location = New System.Drawing.Point(5, 3)
        Me.tabLinPrm.Name = "tabLinPrm"
        Me.tabLinPrm.SelectedIndex = 0
        Me.tabLinPrm.Size = New System.Drawing.Size(435, 362)
        Me.tabLinPrm.TabIndex = 3
        '
        'tabXS
        '
        Me.tabXS.Controls.Add(Me.cmdOrdenarDecrescenteLINO_XS)
        Me.tabXS.Controls.Add(Me.cmdOrdenarCrescenteLINO_XS)
        Me.tabXS.Controls.Add(Me.cmdOrdenarDecrescenteLIN_XS)
        Me.tabXS.Controls.Add(Me.cmdOrdenarCrescenteLIN_XS)
        Me.tabXS.Controls.Add(Me.cmdAddValorXS)
        Me.tabXS.Controls.Add(Me.cmdDelLineXS)
        Me.tabXS.Controls.Add(Me.cmdAddLineDownXS)
        Me.tabXS.Controls.Add(Me.cmdXS_MoveDownLine)
        Me.tabXS.Controls.Add(Me.cmdXS_MoveUPLine)
        Me.tabXS.Controls.Add(Me.dgViewLinXS)
        Me.tabXS.Location = New System.Drawing.Point(4, 22)
        Me.tabXS.Name = "tabXS"
        Me.tabXS.Padding = New System.Windows.Forms.Padding(3, 3, 3, 3)
        Me.tabXS.Size = New System.Drawing.Size(427, 336)
        Me.tabXS.TabIndex = 0
        Me.tabXS.Text = "XS"
        Me.tabXS.UseVisualStyleBackColor = True
        '
        'cmdOrdenarDecrescenteLINO_XS
        '
        Me.cmdOrdenarDecrescenteLINO_XS.Image = CType(resources.GetObject("cmdOrdenarDecrescenteLINO_XS.Image"), System.Drawing.Image)
        Me.cmdOrdenarDecrescenteLINO_XS.Location = New System.Drawing.Point(389, 294)
        Me.cmdOrdenarDecrescenteLINO_XS.Name = "cmdOrdenarDecrescenteLINO_XS"
        Me.cmdOrdenarDecrescenteLINO_XS.Size = New System.Drawing.Size(26, 30)
        Me.cmdOrdenarDecrescenteLINO_XS.TabIndex = 12
        Me.cmdOrdenarDecrescenteLINO_XS.ToolTip = "Ordenar decrescente LINO_XS"
        '
        'cmdOrdenarCrescenteLINO_XS
        '
        Me.cmdOrdenarCrescenteLINO_XS.Image = CType(resources.GetObject("cmdOrdenarCrescenteLINO_XS.Image"), System.Drawing.Image)
        Me.cmdOrdenarCrescenteLINO_XS.Location = New System.Drawing.Point(389, 258)
        Me.cmdOrdenarCrescenteLINO_XS.Name = "cmdOrdenarCrescenteLINO_XS"
        Me.cmdOrdenarCrescenteLINO_XS.Size = New System.Drawing.Size(26, 30)
        Me.cmdOrdenarCrescenteLINO_XS.TabIndex = 11
        Me.cmdOrdenarCrescenteLINO_XS.ToolTip = "Ordenar crescente LINO_XS"
        '
        'cmdOrdenarDecrescenteLIN_XS
        '
        Me.cmdOrdenarDecrescenteLIN_XS.Image = CType(resources.GetObject("cmdOrdenarDecrescenteLIN_XS.Image"), System.Drawing.Image)
        Me.cmdOrdenarDecrescenteLIN_XS.Location = New System.Drawing.Point(389, 222)
        Me.cmdOrdenarDecrescenteLIN_XS.Name = "cmdOrdenarDecrescenteLIN_XS"
        Me.cmdOrdenarDecrescenteLIN_XS.Size = New System.Drawing.Size(26, 30)
        Me.cmdOrdenarDecrescenteLIN_XS.TabIndex = 10
        Me.cmdOrdenarDecrescenteLIN_XS.ToolTip = "Ordenar decrescente LINI_XS"
        '
        'cmdOrdenarCrescenteLIN_XS
        '
        Me.cmdOrdenarCrescenteLIN_XS.Image = CType(resources.GetObject("cmdOrdenarCrescenteLIN_XS.Image"), System.Drawing.Image)
        Me.cmdOrdenarCrescenteLIN_XS.Location = New System.Drawing.Point(389, 186)
        Me.cmdOrdenarCrescenteLIN_XS.Name = "cmdOrdenarCrescenteLIN_XS"
        Me.cmdOrdenarCrescenteLIN_XS.Size = New System.Drawing.Size(26, 30)
        Me.cmdOrdenarCrescenteLIN_XS.TabIndex = 9
        Me.cmdOrdenarCrescenteLIN_XS.ToolTip = "Ordenar crescente LINI_XS"
        '
        'cmdAddValorXS
        '
        Me.cmdAddValorXS.Image = CType(resources.GetObject("cmdAddValorXS.Image"), System.Drawing.Image)
        Me.cmdAddValorXS.Location = New System.Drawing.Point(389, 150)
        Me.cmdAddValorXS.Name = "cmdAddValorXS"
        Me.cmdAddValorXS.Size = New System.Drawing.Size(26, 30)
        Me.cmdAddValorXS.TabIndex = 8
        Me.cmdAddValorXS.ToolTip = "Adicionar valor XS - Tabela modbus."
        '
        'cmdDelLineXS
        '
        Me.cmdDelLineXS.Image = CType(resources.GetObject("cmdDelLineXS.Image"), System.Drawing.Image)
        Me.cmdDelLineXS.Location = New System.Drawing.Point(389, 114)
        Me.cmdDelLineXS.Name = "cmdDelLineXS"
        Me.cmdDelLineXS.Size = New System.Drawing.Size(26, 30)
        Me.cmdDelLineXS.TabIndex = 7
        Me.cmdDelLineXS.ToolTip = "Apagar linha."
        '
        'cmdAddLineDownXS
        '
        Me.cmdAddLineDownXS.Image = CType(resources.GetObject("cmdAddLineDownXS.Image"), System.Drawing.Image)
        Me.cmdAddLineDownXS.Location = New System.Drawing.Point(389, 78)
        Me.cmdAddLineDownXS.Name = "cmdAddLineDownXS"
        Me.cmdAddLineDownXS.Size = New System.Drawing.Size(26, 30)
        Me.cmdAddLineDownXS.TabIndex = 6
        Me.cmdAddLineDownXS.ToolTip = "Adicionar linha. Deslocamento para baixo."
        '
        'cmdXS_MoveDownLine
        '
        Me.cmdXS_MoveDownLine.Image = CType(resources.GetObject("cmdXS_MoveDownLine.Image"), System.Drawing.Image)
        Me.cmdXS_MoveDownLine.Location = New System.Drawing.Point(389, 42)
        Me.cmdXS_MoveDownLine.Name = "cmdXS_MoveDownLine"
        Me.cmdXS_MoveDownLine.Size = New System.Drawing.Size(26, 30)
        Me.cmdXS_MoveDownLine.TabIndex = 4
        Me.cmdXS_MoveDownLine.UseVisualStyleBackColor = True
        '
        'cmdXS_MoveUPLine
        '
        Me.cmdXS_MoveUPLine.Image = CType(resources.GetObject("cmdXS_MoveUPLine.Image"), System.Drawing.Image)
        Me.cmdXS_MoveUPLine.Location = New System.Drawing.Point(389, 6)
        Me.cmdXS_MoveUPLine.Name = "cmdXS_MoveUPLine"
        Me.cmdXS_MoveUPLine.Size = New System.Drawing.Size(26, 30)
        Me.cmdXS_MoveUPLine.TabIndex = 3
        Me.cmdXS_MoveUPLine.UseVisualStyleBackColor = True
        '
        'dgViewLinXS
        '
        Me.dgViewLinXS.AllowUserToAddRows = False
        Me.dgViewLinXS.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.dgViewLinXS.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgViewLinXS.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgViewLinXS.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgViewLinXS.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColParam, Me.colLINI_XS, Me.colLINO_XS})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgViewLinXS.DefaultCellStyle = DataGridViewCellStyle3
        Me.dgViewLinXS.Location = New System.Drawing.Point(6, 6)
        Me.dgViewLinXS.MultiSelect = False
        Me.dgViewLinXS.Name = "dgViewLinXS"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgViewLinXS.RowHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.dgViewLinXS.RowHeadersWidth = 51
        Me.dgViewLinXS.Size = New System.Drawing.Size(377, 324)
        Me.dgViewLinXS.TabIndex = 2
        '
        'ColParam
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.Color.Black
        Me.ColParam.DefaultCellStyle = DataGridViewCellStyle8
        Me.ColParam.HeaderText = "Ponto"
        Me.ColParam.MinimumWidth = 6
        Me.ColParam.Name = "ColParam"
        Me.ColParam.ReadOnly = True
        Me.ColParam.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColParam.Width = 125
        '
        'colLINI_XS
        '
        Me.colLINI_XS.HeaderText = "LINI_XS"
        Me.colLINI_XS.MinimumWidth = 6
        Me.colLINI_XS.Name = "colLINI_XS"
        Me.colLINI_XS.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colLINI_XS.Width = 125
        '
        'colLINO_XS
        '
        Me.colLINO_XS.HeaderText = "BRIX_XS"
        Me.colLINO_XS.MinimumWidth = 6
        Me.colLINO_XS.Name = "colLINO_XS"
        Me.colLINO_XS.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colLINO_XS.Width = 125
        '
        'tabRS
        '
        Me.tabRS.Controls.Add(Me.cmdOrdenarDecrescenteLINO_RS)
        Me.tabRS.Controls.Add(Me.cmdOrdenarCrescenteLINO_RS)
        Me.tabRS.Controls.Add(Me.cmdOrdenarDecrescenteLIN_RS)
        Me.tabRS.Controls.Add(Me.cmdOrdenarCrescenteLIN_RS)
        Me.tabRS.Controls.Add(Me.cmdAddValorRS)
        Me.tabRS.Controls.Add(Me.cmdDelLineRS)
        Me.tabRS.Controls.Add(Me.cmdAddLineDownRS)
        Me.tabRS.Controls.Add(Me.cmdRS_MoveDownLine)
        Me.tabRS.Controls.Add(Me.cmdRS_MoveUPLine)
        Me.tabRS.Controls.Add(Me.dgViewLinRS)
        Me.tabRS.Location = New System.Drawing.Point(4, 22)
        Me.tabRS.Name = "tabRS"
        Me.tabRS.Padding = New System.Windows.Forms.Padding(3, 3, 3, 3)
        Me.tabRS.Size = New System.Drawing.Size(427, 336)
        Me.tabRS.TabIndex = 1
        Me.tabRS.Text = "RS"
        Me.tabRS.UseVisualStyleBackColor = True
        '
        'cmdOrdenarDecrescenteLINO_RS
        '
        Me.cmdOrdenarDecrescenteLINO_RS.Image = CType(resources.GetObject("cmdOrdenarDecrescenteLINO_RS.Image"), System.Drawing.Image)
        Me.cmdOrdenarDecrescenteLINO_RS.Location = New System.Drawing.Point(389, 294)
        Me.cmdOrdenarDecrescenteLINO_RS.Name = "cmdOrdenarDecrescenteLINO_RS"
        Me.cmdOrdenarDecrescenteLINO_RS.Size = New System.Drawing.Size(26, 30)
        Me.cmdOrdenarDecrescenteLINO_RS.TabIndex = 17
        Me.cmdOrdenarDecrescenteLINO_RS.ToolTip = "Ordenar decrescente LINO_RS"
        '
        'cmdOrdenarCrescenteLINO_RS
        '
        Me.cmdOrdenarCrescenteLINO_RS.Image = CType(resources.GetObject("cmdOrdenarCrescenteLINO_RS.Image"), System.Drawing.Image)
        Me.cmdOrdenarCrescenteLINO_RS.Location = New System.Drawing.Point(389, 258)
        Me.cmdOrdenarCrescenteLINO_RS.Name = "cmdOrdenarCrescenteLINO_RS"
        Me.cmdOrdenarCrescenteLINO_RS.Size = New System.Drawing.Size(26, 30)
        Me.cmdOrdenarCrescenteLINO_RS.TabIndex = 16
        Me.cmdOrdenarCrescenteLINO_RS.ToolTip = "Ordenar crescente LINO_RS"
        '
        'cmdOrdenarDecrescenteLIN_RS
        '
        Me.cmdOrdenarDecrescenteLIN_RS.Image = CType(resources.GetObject("cmdOrdenarDecrescenteLIN_RS.Image"), System.Drawing.Image)
        Me.cmdOrdenarDecrescenteLIN_RS.Location = New System.Drawing.Point(389, 222)
        Me.cmdOrdenarDecrescenteLIN_RS.Name = "cmdOrdenarDecrescenteLIN_RS"
        Me.cmdOrdenarDecrescenteLIN_RS.Size = New System.Drawing.Size(26, 30)
        Me.cmdOrdenarDecrescenteLIN_RS.TabIndex = 15
        Me.cmdOrdenarDecrescenteLIN_RS.ToolTip = "Ordenar decrescente LINI_RS"
        '
        'cmdOrdenarCrescenteLIN_RS
        '
        Me.cmdOrdenarCrescenteLIN_RS.Image = CType(resources.GetObject("cmdOrdenarCrescenteLIN_RS.Image"), System.Drawing.Image)
        Me.cmdOrdenarCrescenteLIN_RS.Location = New System.Drawing.Point(389, 186)
        Me.cmdOrdenarCrescenteLIN_RS.Name = "cmdOrdenarCrescenteLIN_RS"
        Me.cmdOrdenarCrescenteLIN_RS.Size = New System.Drawing.Size(26, 30)
        Me.cmdOrdenarCrescenteLIN_RS.TabIndex = 14
        Me.cmdOrdenarCrescenteLIN_RS.ToolTip = "Ordenar crescente LINI_RS"
        '
        'cmdAddValorRS
        '
        Me.cmdAddValorRS.Image = CType(resources.GetObject("cmdAddValorRS.Image"), System.Drawing.Image)
        Me.cmdAddValorRS.Location = New System.Drawing.Point(389, 150)
        Me.cmdAddValorRS.Name = "cmdAddValorRS"
        Me.cmdAddValorRS.Size = New System.Drawing.Size(26, 30)
        Me.cmdAddValorRS.TabIndex = 13
        Me.cmdAddValorRS.ToolTip = "Adicionar valor XS - Tabela modbus."
        '
        'cmdDelLineRS
        '
        Me.cmdDelLineRS.Image = CType(resources.GetObject("cmdDelLineRS.Image"), System.Drawing.Image)
        Me.cmdDelLineRS.Location = New System.Drawing.Point(389, 114)
        Me.cmdDelLineRS.Name = "cmdDelLineRS"
        Me.cmdDelLineRS.Size = New System.Drawing.Size(26, 30)
        Me.cmdDelLineRS.TabIndex = 9
        Me.cmdDelLineRS.ToolTip = "Apagar linha."
        '
        'cmdAddLineDownRS
        '
        Me.cmdAddLineDownRS.Image = CType(resources.GetObject("cmdAddLineDownRS.Image"), System.Drawing.Image)
        Me.cmdAddLineDownRS.Location = New System.Drawing.Point(389, 78)
        Me.cmdAddLineDownRS.Name = "cmdAddLineDownRS"
        Me.cmdAddLineDownRS.Size = New System.Drawing.Size(26, 30)
        Me.cmdAddLineDownRS.TabIndex = 8
        Me.cmdAddLineDownRS.ToolTip = "Adicionar linha. Deslocamento para baixo."
        '
        'cmdRS_MoveDownLine
        '
        Me.cmdRS_MoveDownLine.Image = CType(resources.GetObject("cmdRS_MoveDownLine.Image"), System.Drawing.Image)
        Me.cmdRS_MoveDownLine.Location = New System.Drawing.Point(389, 42)
        Me.cmdRS_MoveDownLine.Name = "cmdRS_MoveDownLine"
        Me.cmdRS_MoveDownLine.Size = New System.Drawing.Size(26, 30)
        Me.cmdRS_MoveDownLine.TabIndex = 6
        Me.cmdRS_MoveDownLine.UseVisualStyleBackColor = True
        '
        'cmdRS_MoveUPLine
        '
        Me.cmdRS_MoveUPLine.Image = CType(resources.GetObject("cmdRS_MoveUPLine.Image"), System.Drawing.Image)
        Me.cmdRS_MoveUPLine.Location = New System.Drawing.Point(389, 6)
        Me.cmdRS_MoveUPLine.Name = "cmdRS_MoveUPLine"
        Me.cmdRS_MoveUPLine.Size = New System.Drawing.Size(26, 30)
        Me.cmdRS_MoveUPLine.TabIndex = 5
        Me.cmdRS_MoveUPLine.UseVisualStyleBackColor = True
        '
        'dgViewLinRS
        '
        Me.dgViewLinRS.AllowUserToAddRows = False
        Me.dgViewLinRS.AllowUserToDeleteRows = False
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.dgViewLinRS.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle4
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgViewLinRS.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.dgViewLinRS.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgViewLinRS.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.colLINI_RS, Me.colLINO_RS})
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgViewLinRS.DefaultCellStyle = DataGridViewCellStyle6
        Me.dgViewLinRS.Location = New System.Drawing.Point(6, 6)
        Me.dgViewLinRS.MultiSelect = False
        Me.dgViewLinRS.Name = "dgViewLinRS"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgViewLinRS.RowHeadersDefaultCellStyle = DataGridViewCellStyle10
        Me.dgViewLinRS.RowHeadersWidth = 51
        Me.dgViewLinRS.Size = New System.Drawing.Size(377, 324)
        Me.dgViewLinRS.TabIndex = 3
        '
        'DataGridViewTextBoxColumn1
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle11.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.Color.Black
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle11
        Me.DataGridViewTextBoxColumn1.HeaderText = "Ponto"
        Me.DataGridViewTextBoxColumn1.MinimumWidth = 6
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn1.Width = 125
        '
        'colLINI_RS
        '
        Me.colLINI_RS.HeaderText = "LINI_RS"
        Me.colLINI_RS.MinimumWidth = 6
        Me.colLINI_RS.Name = "colLINI_RS"
        Me.colLINI_RS.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colLINI_RS.Width = 125
        '
        'colLINO_RS
        '
        Me.colLINO_RS.HeaderText = "BRIX_RS"
        Me.colLINO_RS.MinimumWidth = 6
        Me.colLINO_RS.Name = "colLINO_RS"
        Me.colLINO_RS.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colLINO_RS.Width = 125
        '
        'tabControle
        '
        Me.tabControle.Controls.Add(Me.gbControlXS)
        Me.tabControle.Controls.Add(Me.cmdPassword)
        Me.tabControle.Controls.Add(Me.GroupBox2)
        Me.tabControle.Controls.Add(Me.optMassaA)
        Me.tabControle.Controls.Add(Me.nDUDA4_)
        Me.tabControle.Controls.Add(Me.optMassaOutros)
        Me.tabControle.Controls.Add(Me.nDUDA3_)
        Me.tabControle.Controls.Add(Me.lblDA1)
        Me.tabControle.Controls.Add(Me.nDUDA2_)
        Me.tabControle.Controls.Add(Me.lblDA2)
        Me.tabControle.Controls.Add(Me.nDUDA1_)
        Me.tabControle.Controls.Add(Me.lblDA3)
        Me.tabControle.Controls.Add(Me.lblDA4)
        Me.tabControle.Location = New System.Drawing.Point(4, 22)
        Me.tabControle.Name = "tabControle"
        Me.tabControle.Size = New System.Drawing.Size(691, 422)
        Me.tabControle.TabIndex = 5
        Me.tabControle.Text = "Controle"
        Me.tabControle.UseVisualStyleBackColor = True
        '
        'gbControlXS
        '
        Me.gbControlXS.Controls.Add(Me.optCtrlXSDesabi)
        Me.gbControlXS.Controls.Add(Me.optCtlrXSHabilita)
        Me.gbControlXS.ForeColor = System.Drawing.Color.DarkRed
        Me.gbControlXS.Location = New System.Drawing.Point(425, 39)
        Me.gbControlXS.Name = "gbControlXS"
        Me.gbControlXS.Size = New System.Drawing.Size(112, 73)
        Me.gbControlXS.TabIndex = 3
        Me.gbControlXS.TabStop = False
        Me.gbControlXS.Text = "Controle XS"
        Me.gbControlXS.Visible = False
        '
        'optCtrlXSDesabi
        '
        Me.optCtrlXSDesabi.AutoSize = True
        Me.optCtrlXSDesabi.Location = New System.Drawing.Point(17, 42)
        Me.optCtrlXSDesabi.Name = "optCtrlXSDesabi"
        Me.optCtrlXSDesabi.Size = New System.Drawing.Size(71, 17)
        Me.optCtrlXSDesabi.TabIndex = 2
        Me.optCtrlXSDesabi.TabStop = True
        Me.optCtrlXSDesabi.Text = "Desabilita"
        Me.optCtrlXSDesabi.UseVisualStyleBackColor = True
        '
        'optCtlrXSHabilita
        '
        Me.optCtlrXSHabilita.AutoSize = True
        Me.optCtlrXSHabilita.Location = New System.Drawing.Point(17, 19)
        Me.optCtlrXSHabilita.Name = "optCtlrXSHabilita"
        Me.optCtlrXSHabilita.Size = New System.Drawing.Size(60, 17)
        Me.optCtlrXSHabilita.TabIndex = 1
        Me.optCtlrXSHabilita.TabStop = True
        Me.optCtlrXSHabilita.Text = "Habilita"
        Me.optCtlrXSHabilita.UseVisualStyleBackColor = True
        '
        'cmdPassword
        '
        Me.cmdPassword.ForeColor = System.Drawing.Color.DarkRed
        Me.cmdPassword.Location = New System.Drawing.Point(425, 118)
        Me.cmdPassword.Name = "cmdPassword"
        Me.cmdPassword.Size = New System.Drawing.Size(98, 27)
        Me.cmdPassword.TabIndex = 1
        Me.cmdPassword.Text = "Habilita Ajustes"
        Me.cmdPassword.UseVisualStyleBackColor = True
        Me.cmdPassword.Visible = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.GroupBox4)
        Me.GroupBox2.Controls.Add(Me.gbPrmControle)
        Me.GroupBox2.Location = New System.Drawing.Point(19, 18)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(308, 320)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Visible = False
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.cmdSendCmdDAs)
        Me.GroupBox4.Controls.Add(Me.nDUDA4)
        Me.GroupBox4.Controls.Add(Me.nDUDA2)
        Me.GroupBox4.Controls.Add(Me.nDUDA1)
        Me.GroupBox4.Controls.Add(Me.Label1)
        Me.GroupBox4.Controls.Add(Me.Label2)
        Me.GroupBox4.Controls.Add(Me.Label7)
        Me.GroupBox4.Location = New System.Drawing.Point(17, 165)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(238, 141)
        Me.GroupBox4.TabIndex = 105
        Me.GroupBox4.TabStop = False
        '
        'cmdSendCmdDAs
        '
        Me.cmdSendCmdDAs.ForeColor = System.Drawing.Color.DarkRed
        Me.cmdSendCmdDAs.Location = New System.Drawing.Point(127, 103)
        Me.cmdSendCmdDAs.Name = "cmdSendCmdDAs"
        Me.cmdSendCmdDAs.Size = New System.Drawing.Size(91, 23)
        Me.cmdSendCmdDAs.TabIndex = 104
        Me.cmdSendCmdDAs.Text = "Enviar"
        Me.cmdSendCmdDAs.UseVisualStyleBackColor = True
        Me.cmdSendCmdDAs.Visible = False
        '
        'nDUDA4
        '
        Me.nDUDA4.Location = New System.Drawing.Point(128, 49)
        Me.nDUDA4.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nDUDA4.Name = "nDUDA4"
        Me.nDUDA4.Size = New System.Drawing.Size(93, 20)
        Me.nDUDA4.TabIndex = 103
        '
        'nDUDA2
        '
        Me.nDUDA2.Location = New System.Drawing.Point(128, 74)
        Me.nDUDA2.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nDUDA2.Name = "nDUDA2"
        Me.nDUDA2.Size = New System.Drawing.Size(93, 20)
        Me.nDUDA2.TabIndex = 102
        '
        'nDUDA1
        '
        Me.nDUDA1.Location = New System.Drawing.Point(128, 19)
        Me.nDUDA1.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nDUDA1.Name = "nDUDA1"
        Me.nDUDA1.Size = New System.Drawing.Size(93, 20)
        Me.nDUDA1.TabIndex = 101
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(24, 51)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(67, 13)
        Me.Label1.TabIndex = 100
        Me.Label1.Text = "Canal 4 DA1"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(63, 79)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(28, 13)
        Me.Label2.TabIndex = 99
        Me.Label2.Text = "DA2"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(24, 21)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(67, 13)
        Me.Label7.TabIndex = 98
        Me.Label7.Text = "Canal 1 DA1"
        '
        'gbPrmControle
        '
        Me.gbPrmControle.Controls.Add(Me.nDUErroDefa)
        Me.gbPrmControle.Controls.Add(Me.nDUFiltroDefa)
        Me.gbPrmControle.Controls.Add(Me.lblErroDefasagem)
        Me.gbPrmControle.Controls.Add(Me.lblFiltroDefasagem)
        Me.gbPrmControle.Controls.Add(Me.nDUMetaXs)
        Me.gbPrmControle.Controls.Add(Me.lblMetaXS)
        Me.gbPrmControle.Location = New System.Drawing.Point(17, 21)
        Me.gbPrmControle.Name = "gbPrmControle"
        Me.gbPrmControle.Size = New System.Drawing.Size(238, 138)
        Me.gbPrmControle.TabIndex = 2
        Me.gbPrmControle.TabStop = False
        '
        'nDUErroDefa
        '
        Me.nDUErroDefa.Location = New System.Drawing.Point(128, 92)
        Me.nDUErroDefa.Name = "nDUErroDefa"
        Me.nDUErroDefa.Size = New System.Drawing.Size(93, 20)
        Me.nDUErroDefa.TabIndex = 25
        '
        'nDUFiltroDefa
        '
        Me.nDUFiltroDefa.Location = New System.Drawing.Point(128, 66)
        Me.nDUFiltroDefa.Name = "nDUFiltroDefa"
        Me.nDUFiltroDefa.Size = New System.Drawing.Size(93, 20)
        Me.nDUFiltroDefa.TabIndex = 24
        '
        'lblErroDefasagem
        '
        Me.lblErroDefasagem.AutoSize = True
        Me.lblErroDefasagem.Location = New System.Drawing.Point(24, 94)
        Me.lblErroDefasagem.Name = "lblErroDefasagem"
        Me.lblErroDefasagem.Size = New System.Drawing.Size(83, 13)
        Me.lblErroDefasagem.TabIndex = 23
        Me.lblErroDefasagem.Text = "Erro Defasagem"
        '
        'lblFiltroDefasagem
        '
        Me.lblFiltroDefasagem.AutoSize = True
        Me.lblFiltroDefasagem.Location = New System.Drawing.Point(24, 68)
        Me.lblFiltroDefasagem.Name = "lblFiltroDefasagem"
        Me.lblFiltroDefasagem.Size = New System.Drawing.Size(86, 13)
        Me.lblFiltroDefasagem.TabIndex = 22
        Me.lblFiltroDefasagem.Text = "Filtro Defasagem"
        '
        'nDUMetaXs
        '
        Me.nDUMetaXs.Location = New System.Drawing.Point(128, 40)
        Me.nDUMetaXs.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nDUMetaXs.Name = "nDUMetaXs"
        Me.nDUMetaXs.Size = New System.Drawing.Size(93, 20)
        Me.nDUMetaXs.TabIndex = 17
        '
        'lblMetaXS
        '
        Me.lblMetaXS.AutoSize = True
        Me.lblMetaXS.Location = New System.Drawing.Point(24, 42)
        Me.lblMetaXS.Name = "lblMetaXS"
        Me.lblMetaXS.Size = New System.Drawing.Size(48, 13)
        Me.lblMetaXS.TabIndex = 2
        Me.lblMetaXS.Text = "Meta XS"
        '
        'optMassaA
        '
        Me.optMassaA.AutoSize = True
        Me.optMassaA.ForeColor = System.Drawing.Color.DarkRed
        Me.optMassaA.Location = New System.Drawing.Point(438, 160)
        Me.optMassaA.Name = "optMassaA"
        Me.optMassaA.Size = New System.Drawing.Size(85, 17)
        Me.optMassaA.TabIndex = 0
        Me.optMassaA.TabStop = True
        Me.optMassaA.Text = "Massa A e B"
        Me.optMassaA.UseVisualStyleBackColor = True
        Me.optMassaA.Visible = False
        '
        'nDUDA4_
        '
        Me.nDUDA4_.ForeColor = System.Drawing.Color.DarkRed
        Me.nDUDA4_.Location = New System.Drawing.Point(477, 301)
        Me.nDUDA4_.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nDUDA4_.Name = "nDUDA4_"
        Me.nDUDA4_.Size = New System.Drawing.Size(93, 20)
        Me.nDUDA4_.TabIndex = 21
        Me.nDUDA4_.Visible = False
        '
        'optMassaOutros
        '
        Me.optMassaOutros.AutoSize = True
        Me.optMassaOutros.ForeColor = System.Drawing.Color.DarkRed
        Me.optMassaOutros.Location = New System.Drawing.Point(438, 181)
        Me.optMassaOutros.Name = "optMassaOutros"
        Me.optMassaOutros.Size = New System.Drawing.Size(105, 17)
        Me.optMassaOutros.TabIndex = 1
        Me.optMassaOutros.TabStop = True
        Me.optMassaOutros.Text = "Parâmetros livres"
        Me.optMassaOutros.UseVisualStyleBackColor = True
        Me.optMassaOutros.Visible = False
        '
        'nDUDA3_
        '
        Me.nDUDA3_.ForeColor = System.Drawing.Color.DarkRed
        Me.nDUDA3_.Location = New System.Drawing.Point(477, 275)
        Me.nDUDA3_.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nDUDA3_.Name = "nDUDA3_"
        Me.nDUDA3_.Size = New System.Drawing.Size(93, 20)
        Me.nDUDA3_.TabIndex = 20
        Me.nDUDA3_.Visible = False
        '
        'lblDA1
        '
        Me.lblDA1.AutoSize = True
        Me.lblDA1.ForeColor = System.Drawing.Color.DarkRed
        Me.lblDA1.Location = New System.Drawing.Point(373, 224)
        Me.lblDA1.Name = "lblDA1"
        Me.lblDA1.Size = New System.Drawing.Size(28, 13)
        Me.lblDA1.TabIndex = 4
        Me.lblDA1.Text = "DA1"
        Me.lblDA1.Visible = False
        '
        'nDUDA2_
        '
        Me.nDUDA2_.ForeColor = System.Drawing.Color.DarkRed
        Me.nDUDA2_.Location = New System.Drawing.Point(477, 249)
        Me.nDUDA2_.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nDUDA2_.Name = "nDUDA2_"
        Me.nDUDA2_.Size = New System.Drawing.Size(93, 20)
        Me.nDUDA2_.TabIndex = 19
        Me.nDUDA2_.Visible = False
        '
        'lblDA2
        '
        Me.lblDA2.AutoSize = True
        Me.lblDA2.ForeColor = System.Drawing.Color.DarkRed
        Me.lblDA2.Location = New System.Drawing.Point(373, 251)
        Me.lblDA2.Name = "lblDA2"
        Me.lblDA2.Size = New System.Drawing.Size(28, 13)
        Me.lblDA2.TabIndex = 6
        Me.lblDA2.Text = "DA2"
        Me.lblDA2.Visible = False
        '
        'nDUDA1_
        '
        Me.nDUDA1_.ForeColor = System.Drawing.Color.DarkRed
        Me.nDUDA1_.Location = New System.Drawing.Point(477, 222)
        Me.nDUDA1_.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nDUDA1_.Name = "nDUDA1_"
        Me.nDUDA1_.Size = New System.Drawing.Size(93, 20)
        Me.nDUDA1_.TabIndex = 18
        Me.nDUDA1_.Visible = False
        '
        'lblDA3
        '
        Me.lblDA3.AutoSize = True
        Me.lblDA3.ForeColor = System.Drawing.Color.DarkRed
        Me.lblDA3.Location = New System.Drawing.Point(373, 277)
        Me.lblDA3.Name = "lblDA3"
        Me.lblDA3.Size = New System.Drawing.Size(28, 13)
        Me.lblDA3.TabIndex = 8
        Me.lblDA3.Text = "DA3"
        Me.lblDA3.Visible = False
        '
        'lblDA4
        '
        Me.lblDA4.AutoSize = True
        Me.lblDA4.ForeColor = System.Drawing.Color.DarkRed
        Me.lblDA4.Location = New System.Drawing.Point(373, 303)
        Me.lblDA4.Name = "lblDA4"
        Me.lblDA4.Size = New System.Drawing.Size(28, 13)
        Me.lblDA4.TabIndex = 10
        Me.lblDA4.Text = "DA4"
        Me.lblDA4.Visible = False
        '
        'cmdfechar
        '
        Me.cmdfechar.Location = New System.Drawing.Point(509, 457)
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
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.GroupBox5)
        Me.GroupBox3.Controls.Add(Me.ComboBox2)
        Me.GroupBox3.Controls.Add(Me.ComboBox3)
        Me.GroupBox3.ForeColor = System.Drawing.SystemColors.InfoText
        Me.GroupBox3.Location = New System.Drawing.Point(268, 15)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(217, 171)
        Me.GroupBox3.TabIndex = 16
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Retransmissão 2"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.ComboBox1)
        Me.GroupBox5.Location = New System.Drawing.Point(16, 19)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(193, 51)
        Me.GroupBox5.TabIndex = 13
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Variável"
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(9, 19)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(162, 21)
        Me.ComboBox1.TabIndex = 11
        '
        'ComboBox2
        '
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Location = New System.Drawing.Point(25, 125)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(162, 21)
        Me.ComboBox2.TabIndex = 1
        '
        'ComboBox3
        '
        Me.ComboBox3.FormattingEnabled = True
        Me.ComboBox3.Location = New System.Drawing.Point(25, 85)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(162, 21)
        Me.ComboBox3.TabIndex = 0
        '
        'NumericUpDown1
        '
        Me.NumericUpDown1.Location = New System.Drawing.Point(431, 366)
        Me.NumericUpDown1.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.NumericUpDown1.Minimum = New Decimal(New Integer() {9999, 0, 0, -2147483648})
        Me.NumericUpDown1.Name = "NumericUpDown1"
        Me.NumericUpDown1.Size = New System.Drawing.Size(73, 20)
        Me.NumericUpDown1.TabIndex = 10
        '
        'NumericUpDown2
        '
        Me.NumericUpDown2.Location = New System.Drawing.Point(126, 244)
        Me.NumericUpDown2.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.NumericUpDown2.Minimum = New Decimal(New Integer() {9999, 0, 0, -2147483648})
        Me.NumericUpDown2.Name = "NumericUpDown2"
        Me.NumericUpDown2.Size = New System.Drawing.Size(73, 20)
        Me.NumericUpDown2.TabIndex = 10
        '
        'NumericUpDown3
        '
        Me.NumericUpDown3.Location = New System.Drawing.Point(432, 334)
        Me.NumericUpDown3.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.NumericUpDown3.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.NumericUpDown3.Name = "NumericUpDown3"
        Me.NumericUpDown3.Size = New System.Drawing.Size(73, 20)
        Me.NumericUpDown3.TabIndex = 9
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.GroupBox7)
        Me.GroupBox6.Controls.Add(Me.ComboBox5)
        Me.GroupBox6.Controls.Add(Me.ComboBox6)
        Me.GroupBox6.ForeColor = System.Drawing.SystemColors.InfoText
        Me.GroupBox6.Location = New System.Drawing.Point(24, 15)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(206, 171)
        Me.GroupBox6.TabIndex = 15
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = " Retransmissão 1"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.ComboBox4)
        Me.GroupBox7.Location = New System.Drawing.Point(16, 19)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(184, 51)
        Me.GroupBox7.TabIndex = 12
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Variável"
        '
        'ComboBox4
        '
        Me.ComboBox4.FormattingEnabled = True
        Me.ComboBox4.Location = New System.Drawing.Point(6, 19)
        Me.ComboBox4.Name = "ComboBox4"
        Me.ComboBox4.Size = New System.Drawing.Size(154, 21)
        Me.ComboBox4.TabIndex = 11
        '
        'ComboBox5
        '
        Me.ComboBox5.FormattingEnabled = True
        Me.ComboBox5.Location = New System.Drawing.Point(22, 125)
        Me.ComboBox5.Name = "ComboBox5"
        Me.ComboBox5.Size = New System.Drawing.Size(154, 21)
        Me.ComboBox5.TabIndex = 1
        '
        'ComboBox6
        '
        Me.ComboBox6.FormattingEnabled = True
        Me.ComboBox6.Location = New System.Drawing.Point(22, 85)
        Me.ComboBox6.Name = "ComboBox6"
        Me.ComboBox6.Size = New System.Drawing.Size(154, 21)
        Me.ComboBox6.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(340, 368)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(36, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "L Low"
        '
        'NumericUpDown4
        '
        Me.NumericUpDown4.Location = New System.Drawing.Point(127, 212)
        Me.NumericUpDown4.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.NumericUpDown4.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.NumericUpDown4.Name = "NumericUpDown4"
        Me.NumericUpDown4.Size = New System.Drawing.Size(73, 20)
        Me.NumericUpDown4.TabIndex = 9
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(340, 336)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(38, 13)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "L High"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(43, 214)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(38, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "L High"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(43, 246)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(36, 13)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "L Low"
        '
        'MnuWBT306_AddLineXS
        '
        Me.MnuWBT306_AddLineXS.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.MnuWBT306_AddLineXS.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuAddLineUpXS, Me.MnuAddLineDownXS, Me.MnuDelLineXS, Me.MnuAddValorXS, Me.MnuOrdenarCrescenteLIN_XS, Me.MnuOrdenarDecrescenteLIN_XS, Me.MnuOrdenarCrescenteLINO_XS, Me.MnuOrdenarDecrescenteLINO_XS})
        Me.MnuWBT306_AddLineXS.Name = "ContextMenuStrip_CopyPaste"
        Me.MnuWBT306_AddLineXS.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.MnuWBT306_AddLineXS.Size = New System.Drawing.Size(267, 212)
        '
        'MnuAddLineUpXS
        '
        Me.MnuAddLineUpXS.Image = CType(resources.GetObject("MnuAddLineUpXS.Image"), System.Drawing.Image)
        Me.MnuAddLineUpXS.Name = "MnuAddLineUpXS"
        Me.MnuAddLineUpXS.Size = New System.Drawing.Size(266, 26)
        Me.MnuAddLineUpXS.Text = "Adicionar linha. Deslocar pra cima."
        Me.MnuAddLineUpXS.Visible = False
        '
        'MnuAddLineDownXS
        '
        Me.MnuAddLineDownXS.Image = CType(resources.GetObject("MnuAddLineDownXS.Image"), System.Drawing.Image)
        Me.MnuAddLineDownXS.Name = "MnuAddLineDownXS"
        Me.MnuAddLineDownXS.Size = New System.Drawing.Size(266, 26)
        Me.MnuAddLineDownXS.Text = "Adicionar linha. Deslocar pra baixo."
        '
        'MnuDelLineXS
        '
        Me.MnuDelLineXS.Image = CType(resources.GetObject("MnuDelLineXS.Image"), System.Drawing.Image)
        Me.MnuDelLineXS.Name = "MnuDelLineXS"
        Me.MnuDelLineXS.Size = New System.Drawing.Size(266, 26)
        Me.MnuDelLineXS.Text = "Apagar linha"
        '
        'MnuAddValorXS
        '
        Me.MnuAddValorXS.Image = CType(resources.GetObject("MnuAddValorXS.Image"), System.Drawing.Image)
        Me.MnuAddValorXS.Name = "MnuAddValorXS"
        Me.MnuAddValorXS.Size = New System.Drawing.Size(266, 26)
        Me.MnuAddValorXS.Text = "Adicionar valor XS - Tabela Modbus"
        '
        'MnuOrdenarCrescenteLIN_XS
        '
        Me.MnuOrdenarCrescenteLIN_XS.Image = CType(resources.GetObject("MnuOrdenarCrescenteLIN_XS.Image"), System.Drawing.Image)
        Me.MnuOrdenarCrescenteLIN_XS.Name = "MnuOrdenarCrescenteLIN_XS"
        Me.MnuOrdenarCrescenteLIN_XS.Size = New System.Drawing.Size(266, 26)
        Me.MnuOrdenarCrescenteLIN_XS.Text = "Ordenar crescente LINI_XS"
        '
        'MnuOrdenarDecrescenteLIN_XS
        '
        Me.MnuOrdenarDecrescenteLIN_XS.Image = CType(resources.GetObject("MnuOrdenarDecrescenteLIN_XS.Image"), System.Drawing.Image)
        Me.MnuOrdenarDecrescenteLIN_XS.Name = "MnuOrdenarDecrescenteLIN_XS"
        Me.MnuOrdenarDecrescenteLIN_XS.Size = New System.Drawing.Size(266, 26)
        Me.MnuOrdenarDecrescenteLIN_XS.Text = "Ordenar decrescente LINI_XS"
        '
        'MnuOrdenarCrescenteLINO_XS
        '
        Me.MnuOrdenarCrescenteLINO_XS.Image = CType(resources.GetObject("MnuOrdenarCrescenteLINO_XS.Image"), System.Drawing.Image)
        Me.MnuOrdenarCrescenteLINO_XS.Name = "MnuOrdenarCrescenteLINO_XS"
        Me.MnuOrdenarCrescenteLINO_XS.Size = New System.Drawing.Size(266, 26)
        Me.MnuOrdenarCrescenteLINO_XS.Text = "Ordenar crescente LINO_XS"
        '
        'MnuOrdenarDecrescenteLINO_XS
        '
        Me.MnuOrdenarDecrescenteLINO_XS.Image = CType(resources.GetObject("MnuOrdenarDecrescenteLINO_XS.Image"), System.Drawing.Image)
        Me.MnuOrdenarDecrescenteLINO_XS.Name = "MnuOrdenarDecrescenteLINO_XS"
        Me.MnuOrdenarDecrescenteLINO_XS.Size = New System.Drawing.Size(266, 26)
        Me.MnuOrdenarDecrescenteLINO_XS.Text = "Ordenar decrescente LINO_XS"
        '
        'MnuWBT306_AddLineRS
        '
        Me.MnuWBT306_AddLineRS.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.MnuWBT306_AddLineRS.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuAddLineUpRS, Me.MnuAddLineDownRS, Me.MnuDelLineRS, Me.MnuAddValorRS, Me.MnuOrdenarCrescenteLIN_RS, Me.MnuOrdenarDecrescenteLIN_RS, Me.MnuOrdenarCrescenteLINO_RS, Me.MnuOrdenarDecrescenteLINO_RS})
        Me.MnuWBT306_AddLineRS.Name = "ContextMenuStrip_CopyPaste"
        Me.MnuWBT306_AddLineRS.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.MnuWBT306_AddLineRS.Size = New System.Drawing.Size(267, 212)
        '
        'MnuAddLineUpRS
        '
        Me.MnuAddLineUpRS.Image = CType(resources.GetObject("MnuAddLineUpRS.Image"), System.Drawing.Image)
        Me.MnuAddLineUpRS.Name = "MnuAddLineUpRS"
        Me.MnuAddLineUpRS.Size = New System.Drawing.Size(266, 26)
        Me.MnuAddLineUpRS.Text = "Adicionar linha. Deslocar pra cima."
        Me.MnuAddLineUpRS.Visible = False
        '
        'MnuAddLineDownRS
        '
        Me.MnuAddLineDownRS.Image = CType(resources.GetObject("MnuAddLineDownRS.Image"), System.Drawing.Image)
        Me.MnuAddLineDownRS.Name = "MnuAddLineDownRS"
        Me.MnuAddLineDownRS.Size = New System.Drawing.Size(266, 26)
        Me.MnuAddLineDownRS.Text = "Adicionar linha. Deslocar pra baixo."
        '
        'MnuDelLineRS
        '
        Me.MnuDelLineRS.Image = CType(resources.GetObject("MnuDelLineRS.Image"), System.Drawing.Image)
        Me.MnuDelLineRS.Name = "MnuDelLineRS"
        Me.MnuDelLineRS.Size = New System.Drawing.Size(266, 26)
        Me.MnuDelLineRS.Text = "Apagar linha"
        '
        'MnuAddValorRS
        '
        Me.MnuAddValorRS.Image = CType(resources.GetObject("MnuAddValorRS.Image"), System.Drawing.Image)
        Me.MnuAddValorRS.Name = "MnuAddValorRS"
        Me.MnuAddValorRS.Size = New System.Drawing.Size(266, 26)
        Me.MnuAddValorRS.Text = "Adicionar valor RS - Tabela Modbus"
        '
        'MnuOrdenarCrescenteLIN_RS
        '
        Me.MnuOrdenarCrescenteLIN_RS.Image = CType(resources.GetObject("MnuOrdenarCrescenteLIN_RS.Image"), System.Drawing.Image)
        Me.MnuOrdenarCrescenteLIN_RS.Name = "MnuOrdenarCrescenteLIN_RS"
        Me.MnuOrdenarCrescenteLIN_RS.Size = New System.Drawing.Size(266, 26)
        Me.MnuOrdenarCrescenteLIN_RS.Text = "Ordenar crescente LINI_RS"
        '
        'MnuOrdenarDecrescenteLIN_RS
        '
        Me.MnuOrdenarDecrescenteLIN_RS.Image = CType(resources.GetObject("MnuOrdenarDecrescenteLIN_RS.Image"), System.Drawing.Image)
        Me.MnuOrdenarDecrescenteLIN_RS.Name = "MnuOrdenarDecrescenteLIN_RS"
        Me.MnuOrdenarDecrescenteLIN_RS.Size = New System.Drawing.Size(266, 26)
        Me.MnuOrdenarDecrescenteLIN_RS.Text = "Ordenar decrescente LINI_RS"
        '
        'MnuOrdenarCrescenteLINO_RS
        '
        Me.MnuOrdenarCrescenteLINO_RS.Image = CType(resources.GetObject("MnuOrdenarCrescenteLINO_RS.Image"), System.Drawing.Image)
        Me.MnuOrdenarCrescenteLINO_RS.Name = "MnuOrdenarCrescenteLINO_RS"
        Me.MnuOrdenarCrescenteLINO_RS.Size = New System.Drawing.Size(266, 26)
        Me.MnuOrdenarCrescenteLINO_RS.Text = "Ordenar crescente LINO_RS"
        '
        'MnuOrdenarDecrescenteLINO_RS
        '
        Me.MnuOrdenarDecrescenteLINO_RS.Image = CType(resources.GetObject("MnuOrdenarDecrescenteLINO_RS.Image"), System.Drawing.Image)
        Me.MnuOrdenarDecrescenteLINO_RS.Name = "MnuOrdenarDecrescenteLINO_RS"
        Me.MnuOrdenarDecrescenteLINO_RS.Size = New System.Drawing.Size(266, 26)
        Me.MnuOrdenarDecrescenteLINO_RS.Text = "Ordenar decrescente LINO_RS"
        '
        'frmWBT306_Config
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(695, 496)
        Me.Controls.Add(Me.cmdfechar)
        Me.Controls.Add(Me.tabWBT306)
        Me.Name = "frmWBT306_Config"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "WBT306 Configuração"
        CType(Me.nUDHighR1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabWBT306.ResumeLayout(False)
        Me.tabEntrada.ResumeLayout(False)
        Me.panelConfigCanal.ResumeLayout(False)
        CType(Me.picWBT306, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraInput.ResumeLayout(False)
        Me.fraInput.PerformLayout()
        CType(Me.nUpDowIndMin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowIndMax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowOffSet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabAlarmSaida.ResumeLayout(False)
        Me.gbAlarmes.ResumeLayout(False)
        Me.gbTempLimpeza.ResumeLayout(False)
        Me.gbTempLimpeza.PerformLayout()
        Me.gbLimp.ResumeLayout(False)
        Me.gbLimp.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.nUpDownInjec, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDownIntervalo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbBrixLimp.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.nUpDownTempDescongelar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbAlarme2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.gbAlarm2Var.ResumeLayout(False)
        CType(Me.nUpDowSetPoint2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowTEspera2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowHisterese2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbAlarme1.ResumeLayout(False)
        Me.gbAlarme1.PerformLayout()
        Me.picAlarm.ResumeLayout(False)
        Me.picAlarm.PerformLayout()
        Me.gbAlarm1Var.ResumeLayout(False)
        CType(Me.nUpDowSetPoint1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowTEspera1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowHisterese1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabRetrans.ResumeLayout(False)
        Me.gbRetVal.ResumeLayout(False)
        Me.gbRetVal.PerformLayout()
        CType(Me.trbRetVal, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbTipoRetransmissao2.ResumeLayout(False)
        Me.gbTipoRetransmissao2.PerformLayout()
        CType(Me.nUDHighR2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbRetr2Var.ResumeLayout(False)
        CType(Me.nUDLowR2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbTipoRetransmissao1.ResumeLayout(False)
        Me.gbTipoRetransmissao1.PerformLayout()
        Me.gbRetr1Var.ResumeLayout(False)
        CType(Me.nUDLowR1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabLin.ResumeLayout(False)
        Me.gbLinAnaGrafico.ResumeLayout(False)
        Me.gbFatorMulXS.ResumeLayout(False)
        Me.gbFatorMulXS.PerformLayout()
        Me.gbLinMonit.ResumeLayout(False)
        Me.gbLinMonit.PerformLayout()
        Me.gbFatorMulRS.ResumeLayout(False)
        Me.gbFatorMulRS.PerformLayout()
        Me.gbCtrlLin.ResumeLayout(False)
        Me.gbCtrlLin.PerformLayout()
        Me.tabLinPrm.ResumeLayout(False)
        Me.tabXS.ResumeLayout(False)
        CType(Me.dgViewLinXS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabRS.ResumeLayout(False)
        CType(Me.dgViewLinRS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabControle.ResumeLayout(False)
        Me.tabControle.PerformLayout()
        Me.gbControlXS.ResumeLayout(False)
        Me.gbControlXS.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.nDUDA4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nDUDA2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nDUDA1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbPrmControle.ResumeLayout(False)
        Me.gbPrmControle.PerformLayout()
        CType(Me.nDUErroDefa, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nDUFiltroDefa, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nDUMetaXs, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nDUDA4_, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nDUDA3_, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nDUDA2_, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nDUDA1_, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.errProvTextoIndicativo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        CType(Me.NumericUpDown4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MnuWBT306_AddLineXS.ResumeLayout(False)
        Me.MnuWBT306_AddLineRS.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
