Partial Class frmWMT305_Config
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmWMT305_Config))
        Me.tabWMT305 = New System.Windows.Forms.TabControl()
        Me.tabCalibration = New System.Windows.Forms.TabPage()
        Me.tabSelecionaCurvaRF = New System.Windows.Forms.TabControl()
        Me.tabConfigRF1 = New System.Windows.Forms.TabPage()
        Me.tabLinPrm_RF1 = New System.Windows.Forms.TabControl()
        Me.tabDefasagem_RF1 = New System.Windows.Forms.TabPage()
        Me.btnAjusteDefasagem = New System.Windows.Forms.Button()
        Me.lblEquacaoDef = New System.Windows.Forms.Label()
        Me.lblCoef_E = New System.Windows.Forms.Label()
        Me.txtCoef_d_Def = New System.Windows.Forms.TextBox()
        Me.lblCoef_D = New System.Windows.Forms.Label()
        Me.txtCoef_a_Def = New System.Windows.Forms.TextBox()
        Me.lblCoef_A_Def_RF1 = New System.Windows.Forms.Label()
        Me.txtCoef_e_Def = New System.Windows.Forms.TextBox()
        Me.lblCoef_B = New System.Windows.Forms.Label()
        Me.txtCoef_c_Def = New System.Windows.Forms.TextBox()
        Me.txtCoef_b_Def = New System.Windows.Forms.TextBox()
        Me.lblCoef_C = New System.Windows.Forms.Label()
        Me.cmdfechar_DEF = New System.Windows.Forms.Button()
        Me.GroupBox22 = New System.Windows.Forms.GroupBox()
        Me.txtMonitCurva_DEFA_RF1 = New System.Windows.Forms.TextBox()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.txtMonitSinal_DEFA_RF1 = New System.Windows.Forms.TextBox()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.txtTempAmb_DEF_RF1 = New System.Windows.Forms.TextBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.txtMonitor_DEF_RF1 = New System.Windows.Forms.TextBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.txtDEF_Comp_RF1 = New System.Windows.Forms.TextBox()
        Me.lblComp = New System.Windows.Forms.Label()
        Me.txtDEF_BRIX_RF1 = New System.Windows.Forms.TextBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.gbFatorMulDEFA = New System.Windows.Forms.GroupBox()
        Me.radioFatorSubXS = New System.Windows.Forms.RadioButton()
        Me.radioFatorAdiXS = New System.Windows.Forms.RadioButton()
        Me.cmdFatorMulXS = New System.Windows.Forms.Button()
        Me.txtFatorMulXS = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.ChartControl_Defasagem = New Nevron.Chart.WinForm.NChartControl()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.cmdSalvarCurvaDEFA = New System.Windows.Forms.Button()
        Me.cmbTipoEqLinear_DEF = New System.Windows.Forms.ComboBox()
        Me.lblTipoLinDefRF1 = New System.Windows.Forms.Label()
        Me.cmdEstatistica_DEF = New System.Windows.Forms.Button()
        Me.btnRegressaoDefasagem = New System.Windows.Forms.Button()
        Me.lblcoef_r2 = New System.Windows.Forms.Label()
        Me.txtCoefR2_Def = New System.Windows.Forms.TextBox()
        Me.cmdOrdenarDecrescenteLINO_DEF_RF1 = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdOrdenarCrescenteLINO_DEF_RF1 = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdOrdenarDecrescenteLIN_DEF_RF1 = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdAddValorDEF_RF1 = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdDelLineDEF_RF1 = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdOrdenarCrescenteLIN_DEF_RF1 = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdAddLineDownDEF_RF1 = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdDEF_MoveDownLine_RF1 = New System.Windows.Forms.Button()
        Me.cmdDEF_MoveUPLine_RF1 = New System.Windows.Forms.Button()
        Me.dgViewLinDefasagem_RF1 = New System.Windows.Forms.DataGridView()
        Me.colPontoDefRf1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDefaRF1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBrixDefaRF1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tabAtenuacao_RF1 = New System.Windows.Forms.TabPage()
        Me.btnAjusteAtenuacao = New System.Windows.Forms.Button()
        Me.lblEquacao_ATEN = New System.Windows.Forms.Label()
        Me.lblcoef_e_Aten = New System.Windows.Forms.Label()
        Me.txtCoef_d_Aten = New System.Windows.Forms.TextBox()
        Me.lblcoef_d_Aten = New System.Windows.Forms.Label()
        Me.txtCoef_a_Aten = New System.Windows.Forms.TextBox()
        Me.lblcoef_a_Aten = New System.Windows.Forms.Label()
        Me.txtCoef_e_Aten = New System.Windows.Forms.TextBox()
        Me.lblCoef_C_Aten = New System.Windows.Forms.Label()
        Me.txtCoef_b_Aten = New System.Windows.Forms.TextBox()
        Me.lblCoef_B_Aten = New System.Windows.Forms.Label()
        Me.txtCoef_c_Aten = New System.Windows.Forms.TextBox()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.GroupBox24 = New System.Windows.Forms.GroupBox()
        Me.txtMonitCurva_ATEN_RF1 = New System.Windows.Forms.TextBox()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.txtMonitSinal_ATEN_RF1 = New System.Windows.Forms.TextBox()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.txtTempAmb_ATEN_RF1 = New System.Windows.Forms.TextBox()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.txtMonitor_ATEN_RF1 = New System.Windows.Forms.TextBox()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.txtATEN_Comp_RF1 = New System.Windows.Forms.TextBox()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.txtATEN_BRIX_RF1 = New System.Windows.Forms.TextBox()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.gbFatorMulATEN = New System.Windows.Forms.GroupBox()
        Me.radioFatorSubRS = New System.Windows.Forms.RadioButton()
        Me.radioFatorAdiRS = New System.Windows.Forms.RadioButton()
        Me.cmdFatorMulRS = New System.Windows.Forms.Button()
        Me.txtFatorMulRS = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.ChartControl_Atenuacao = New Nevron.Chart.WinForm.NChartControl()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.cmdEstat_RF1_ATEN = New System.Windows.Forms.Button()
        Me.cmdSalvarRegressaoATEN = New System.Windows.Forms.Button()
        Me.cmbTipoEqLinear_ATEN = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnRegressaoAtenuacao = New System.Windows.Forms.Button()
        Me.txtCoefR2_Aten = New System.Windows.Forms.TextBox()
        Me.lblcoef_r2_Aten = New System.Windows.Forms.Label()
        Me.cmdOrdenarDecrescenteLINO_ATEN_RF1 = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdOrdenarCrescenteLINO_ATEN_RF1 = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdOrdenarDecrescenteLIN_ATEN_RF1 = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdAddValorATEN_RF1 = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdOrdenarCrescenteLIN_ATEN_RF1 = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdDelLineATEN_RF1 = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdAddLineDownATEN_RF1 = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdATEN_MoveDownLine_RF1 = New System.Windows.Forms.Button()
        Me.cmdATEN_MoveUPLine_RF1 = New System.Windows.Forms.Button()
        Me.dgViewAtenuacao_RF1 = New System.Windows.Forms.DataGridView()
        Me.colPontoAtenRF1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAtenRF1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBrixAtenRF1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tabConfigRF2 = New System.Windows.Forms.TabPage()
        Me.tabLinPrm_RF2 = New System.Windows.Forms.TabControl()
        Me.tabDefasagem_RF2 = New System.Windows.Forms.TabPage()
        Me.btnAjusteDefasagem_RF2 = New System.Windows.Forms.Button()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.txtCoef_d_Def_RF2 = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.txtCoef_a_Def_RF2 = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.txtCoef_e_Def_RF2 = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.txtCoef_c_Def_RF2 = New System.Windows.Forms.TextBox()
        Me.txtCoef_b_Def_RF2 = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.GroupBox23 = New System.Windows.Forms.GroupBox()
        Me.txtMonitCurva_DEFA_RF2 = New System.Windows.Forms.TextBox()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.txtMonitSinal_DEFA_RF2 = New System.Windows.Forms.TextBox()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.txtTempAmb_DEF_RF2 = New System.Windows.Forms.TextBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.txtMonitor_DEF_RF2 = New System.Windows.Forms.TextBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.txtDEF_Comp_RF2 = New System.Windows.Forms.TextBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.txtDEF_BRIX_RF2 = New System.Windows.Forms.TextBox()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.GroupBox20 = New System.Windows.Forms.GroupBox()
        Me.optFatorSUB_DEFA_RF2 = New System.Windows.Forms.RadioButton()
        Me.optFatorADI_DEFA_RF2 = New System.Windows.Forms.RadioButton()
        Me.cmdDefMul_RF2 = New System.Windows.Forms.Button()
        Me.txtDEFA_Mul_RF2 = New System.Windows.Forms.TextBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.ChartControl_Defasagem_RF2 = New Nevron.Chart.WinForm.NChartControl()
        Me.GroupBox13 = New System.Windows.Forms.GroupBox()
        Me.cmdEstat_RF2_DEFA = New System.Windows.Forms.Button()
        Me.cmd_SalvarDEF_RF2 = New System.Windows.Forms.Button()
        Me.cmbTipoEqLinear_DEF_RF2 = New System.Windows.Forms.ComboBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.btnRegressaoDefasagem_RF2 = New System.Windows.Forms.Button()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.txtCoefR2_Def_RF2 = New System.Windows.Forms.TextBox()
        Me.cmdOrdenarDecrescenteLINO_DEF_RF2 = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdOrdenarCrescenteLINO_DEF_RF2 = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdOrdenarDecrescenteLIN_DEF_RF2 = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdAddValorDEF_RF2 = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdDelLineDEF_RF2 = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdOrdenarCrescenteLIN_DEF_RF2 = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdAddLineDownDEF_RF2 = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdDEF_MoveDownLine_RF2 = New System.Windows.Forms.Button()
        Me.cmdDEF_MoveUPLine_RF2 = New System.Windows.Forms.Button()
        Me.dgViewLinDefasagem_RF2 = New System.Windows.Forms.DataGridView()
        Me.colPontoDefaRF2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDefaRF2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBrixDefaRF2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tabAtenuacao_RF2 = New System.Windows.Forms.TabPage()
        Me.btnAjusteAtenuacao_RF2 = New System.Windows.Forms.Button()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.txtCoef_d_Aten_RF2 = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.txtCoef_a_Aten_RF2 = New System.Windows.Forms.TextBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.txtCoef_e_Aten_RF2 = New System.Windows.Forms.TextBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.txtCoef_b_Aten_RF2 = New System.Windows.Forms.TextBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.txtCoef_c_Aten_RF2 = New System.Windows.Forms.TextBox()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.txtMonitCurva_ATEN_RF2 = New System.Windows.Forms.TextBox()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.txtMonitSinal_ATEN_RF2 = New System.Windows.Forms.TextBox()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.txtTempAmb_ATEN_RF2 = New System.Windows.Forms.TextBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.txtMonitor_ATEN_RF2 = New System.Windows.Forms.TextBox()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.txtATEN_Comp_RF2 = New System.Windows.Forms.TextBox()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.txtATEN_BRIX_RF2 = New System.Windows.Forms.TextBox()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.Button14 = New System.Windows.Forms.Button()
        Me.GroupBox21 = New System.Windows.Forms.GroupBox()
        Me.optFatorSUB_ATEN_RF2 = New System.Windows.Forms.RadioButton()
        Me.optFatorADI_ATEN_RF2 = New System.Windows.Forms.RadioButton()
        Me.cmdATENMul_RF2 = New System.Windows.Forms.Button()
        Me.txtATEN_Mul_RF2 = New System.Windows.Forms.TextBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.ChartControl_Atenuacao_RF2 = New Nevron.Chart.WinForm.NChartControl()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.cmdEstat_RF2_ATEN = New System.Windows.Forms.Button()
        Me.cmd_SalvarCurvaATEN_REF2 = New System.Windows.Forms.Button()
        Me.cmbTipoEqLinear_ATEN_RF2 = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnRegressaoAtenuacao_RF2 = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtCoefR2_Aten_RF2 = New System.Windows.Forms.TextBox()
        Me.cmdOrdenarDecrescenteLINO_ATEN_RF2 = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdOrdenarCrescenteLINO_ATEN_RF2 = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdOrdenarDecrescenteLIN_ATEN_RF2 = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdAddValorATEN_RF2 = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdOrdenarCrescenteLIN_ATEN_RF2 = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdDelLineATEN_RF2 = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdAddLineDownATEN_RF2 = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdATEN_MoveDownLine_RF2 = New System.Windows.Forms.Button()
        Me.cmdATEN_MoveUPLine_RF2 = New System.Windows.Forms.Button()
        Me.dgViewAtenuacao_RF2 = New System.Windows.Forms.DataGridView()
        Me.colPontoAtenRF2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colAtenRF2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBrixAtenRF2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tabRetrans = New System.Windows.Forms.TabPage()
        Me.gbSimSaidaRetrans1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.lblSimRetrans = New DevExpress.XtraEditors.LabelControl()
        Me.optSimRetDesa = New System.Windows.Forms.RadioButton()
        Me.optSimRetHab = New System.Windows.Forms.RadioButton()
        Me.cmdRetVal = New System.Windows.Forms.Button()
        Me.lblRetValWMT = New System.Windows.Forms.Label()
        Me.trbRetValWMT = New System.Windows.Forms.TrackBar()
        Me.gbTipoRetransmissao2 = New System.Windows.Forms.GroupBox()
        Me.lblToolTipRetrans = New System.Windows.Forms.Label()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.cmbTRFaixa2 = New System.Windows.Forms.ComboBox()
        Me.GroupBox15 = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.nUD_ValorDeSeguranca = New System.Windows.Forms.NumericUpDown()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.gbTipoRetransmissao1 = New System.Windows.Forms.GroupBox()
        Me.cmbTRReferencia1 = New System.Windows.Forms.ComboBox()
        Me.cmbTRFaixa1 = New System.Windows.Forms.ComboBox()
        Me.nUDLowR1 = New System.Windows.Forms.NumericUpDown()
        Me.lblTRHighXS = New System.Windows.Forms.Label()
        Me.lblTRHigh = New System.Windows.Forms.Label()
        Me.nUDHighR1 = New System.Windows.Forms.NumericUpDown()
        Me.tabAlarmSaida = New System.Windows.Forms.TabPage()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.gbAlarmes = New System.Windows.Forms.GroupBox()
        Me.gbAlarme2 = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.nUDAl2T2 = New System.Windows.Forms.NumericUpDown()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.cmbAl2Rele = New System.Windows.Forms.ComboBox()
        Me.nUpDowSetPoint2 = New System.Windows.Forms.NumericUpDown()
        Me.lblAl2Rele = New System.Windows.Forms.Label()
        Me.lblSetPoint2 = New System.Windows.Forms.Label()
        Me.nUDAl2T1 = New System.Windows.Forms.NumericUpDown()
        Me.lblTempoEspera2 = New System.Windows.Forms.Label()
        Me.nUpDowHisterese2 = New System.Windows.Forms.NumericUpDown()
        Me.lblHisterese2 = New System.Windows.Forms.Label()
        Me.cmbAlarme2 = New System.Windows.Forms.ComboBox()
        Me.lblCondAlarme2 = New System.Windows.Forms.Label()
        Me.gbAlarme1 = New System.Windows.Forms.GroupBox()
        Me.picAlarm = New System.Windows.Forms.Panel()
        Me.nUDAl1T2 = New System.Windows.Forms.NumericUpDown()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.cmbAl1Rele = New System.Windows.Forms.ComboBox()
        Me.lblAl1Rele = New System.Windows.Forms.Label()
        Me.nUpDowSetPoint1 = New System.Windows.Forms.NumericUpDown()
        Me.lblSetPoint1 = New System.Windows.Forms.Label()
        Me.nUDAl1T1 = New System.Windows.Forms.NumericUpDown()
        Me.lblTempoEspera1 = New System.Windows.Forms.Label()
        Me.nUpDowHisterese1 = New System.Windows.Forms.NumericUpDown()
        Me.lblHisterese1 = New System.Windows.Forms.Label()
        Me.cmbAlarme1 = New System.Windows.Forms.ComboBox()
        Me.lblCondAlarme1 = New System.Windows.Forms.Label()
        Me.tabGeral = New System.Windows.Forms.TabPage()
        Me.gbdNumPtsBrix = New System.Windows.Forms.GroupBox()
        Me.cmdEnviarNumPtsFiltro = New System.Windows.Forms.Button()
        Me.cmdLerNumPtsFiltro = New System.Windows.Forms.Button()
        Me.nDUNumPtsFiltro = New System.Windows.Forms.NumericUpDown()
        Me.txtNumPtsFiltro = New System.Windows.Forms.TextBox()
        Me.gbTempRef = New System.Windows.Forms.GroupBox()
        Me.cmdEnviarTempRef = New System.Windows.Forms.Button()
        Me.cmdLerTempRef = New System.Windows.Forms.Button()
        Me.nUDTempRef = New System.Windows.Forms.NumericUpDown()
        Me.txtTempRef = New System.Windows.Forms.TextBox()
        Me.gbdThresholdFiltro = New System.Windows.Forms.GroupBox()
        Me.nDUThresholdFiltro = New System.Windows.Forms.NumericUpDown()
        Me.cmdEnviarThresholdFiltro = New System.Windows.Forms.Button()
        Me.cmdLerThresholdFiltro = New System.Windows.Forms.Button()
        Me.txtThresholdFiltro = New System.Windows.Forms.TextBox()
        Me.gbCoefTemp = New System.Windows.Forms.GroupBox()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.nUDCoefTemp = New System.Windows.Forms.NumericUpDown()
        Me.cmdEnviarCoefTemp = New System.Windows.Forms.Button()
        Me.cmdLerCoefTemp = New System.Windows.Forms.Button()
        Me.txtCoefTemp = New System.Windows.Forms.TextBox()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.gbCompTempAutMan = New System.Windows.Forms.GroupBox()
        Me.optCompTemp_Manual = New System.Windows.Forms.RadioButton()
        Me.optCompTemp_Aut = New System.Windows.Forms.RadioButton()
        Me.GroupBox31 = New System.Windows.Forms.GroupBox()
        Me.optHabilitaCompTemp = New System.Windows.Forms.RadioButton()
        Me.optDesabilitaCompTemp = New System.Windows.Forms.RadioButton()
        Me.gbAntenaAr = New System.Windows.Forms.GroupBox()
        Me.nUDAntenasAr = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.lblAjudaEntradaDig = New System.Windows.Forms.Label()
        Me.optEntradaDigital = New System.Windows.Forms.RadioButton()
        Me.optCurvaRF2 = New System.Windows.Forms.RadioButton()
        Me.optCurvaRF1 = New System.Windows.Forms.RadioButton()
        Me.GroupBox19 = New System.Windows.Forms.GroupBox()
        Me.optSinalDefasagem_RF2 = New System.Windows.Forms.RadioButton()
        Me.optSinalAtenuacao_RF2 = New System.Windows.Forms.RadioButton()
        Me.gbTipoSinal = New System.Windows.Forms.GroupBox()
        Me.optSinalDefasagem_RF1 = New System.Windows.Forms.RadioButton()
        Me.optSinalAtenuacao_RF1 = New System.Windows.Forms.RadioButton()
        Me.gbCtrlLin = New System.Windows.Forms.GroupBox()
        Me.optCtrlLinDesabi = New System.Windows.Forms.RadioButton()
        Me.optCtrlLinHabilita = New System.Windows.Forms.RadioButton()
        Me.gbEntradaDigital = New System.Windows.Forms.GroupBox()
        Me.chkEntradaDigital = New System.Windows.Forms.CheckBox()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cmbPontoDecimal = New System.Windows.Forms.ComboBox()
        Me.GroupBox14 = New System.Windows.Forms.GroupBox()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.nUDFiltroEntrada = New System.Windows.Forms.NumericUpDown()
        Me.gbTempUnidades = New System.Windows.Forms.GroupBox()
        Me.optTempK = New System.Windows.Forms.RadioButton()
        Me.optTempF = New System.Windows.Forms.RadioButton()
        Me.optTempC = New System.Windows.Forms.RadioButton()
        Me.tabFrequencia = New System.Windows.Forms.TabPage()
        Me.gbConfigRF_Aten = New System.Windows.Forms.GroupBox()
        Me.GroupBox33 = New System.Windows.Forms.GroupBox()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.nUD_Aten_RF2 = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox34 = New System.Windows.Forms.GroupBox()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.nUD_Aten_RF1 = New System.Windows.Forms.NumericUpDown()
        Me.gbConfigRF_Def = New System.Windows.Forms.GroupBox()
        Me.GroupBox36 = New System.Windows.Forms.GroupBox()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.nUD_Def_RF2 = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox37 = New System.Windows.Forms.GroupBox()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.nUD_Def_RF1 = New System.Windows.Forms.NumericUpDown()
        Me.nUDTempoAquisi1 = New System.Windows.Forms.NumericUpDown()
        Me.nUDTempoAquisi2 = New System.Windows.Forms.NumericUpDown()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.cmbPotencia1 = New System.Windows.Forms.ComboBox()
        Me.Pot1 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.gbSenha = New System.Windows.Forms.GroupBox()
        Me.txtSenha = New System.Windows.Forms.TextBox()
        Me.cmdHabilitarConfRF = New System.Windows.Forms.Button()
        Me.cmbPotencia2 = New System.Windows.Forms.ComboBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.gbConfigRF = New System.Windows.Forms.GroupBox()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.nUDFrequencia2 = New System.Windows.Forms.NumericUpDown()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.gbAjusteCurvaRF1 = New System.Windows.Forms.GroupBox()
        Me.nUDFrequencia1 = New System.Windows.Forms.NumericUpDown()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.tabAutoLimpante = New System.Windows.Forms.TabPage()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.gbAutoLimpante = New System.Windows.Forms.GroupBox()
        Me.Label82 = New System.Windows.Forms.Label()
        Me.txtTempProxLavagem = New System.Windows.Forms.TextBox()
        Me.Label81 = New System.Windows.Forms.Label()
        Me.lblMsgAutoLimpante = New DevExpress.XtraEditors.LabelControl()
        Me.GroupBox17 = New System.Windows.Forms.GroupBox()
        Me.lblAutoLimpante = New DevExpress.XtraEditors.LabelControl()
        Me.GroupBox16 = New System.Windows.Forms.GroupBox()
        Me.optDesabAutoLimp = New System.Windows.Forms.RadioButton()
        Me.optHabAutoLimp = New System.Windows.Forms.RadioButton()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.nUDCongelar = New System.Windows.Forms.NumericUpDown()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.nUDInjecao = New System.Windows.Forms.NumericUpDown()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.nUDIntevalo = New System.Windows.Forms.NumericUpDown()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.tabProfibus = New System.Windows.Forms.TabPage()
        Me.gdbSerial = New System.Windows.Forms.GroupBox()
        Me.nUDProfibusID = New System.Windows.Forms.NumericUpDown()
        Me.txtProfibusID = New System.Windows.Forms.TextBox()
        Me.cmdLerProfibusID = New System.Windows.Forms.Button()
        Me.cmdEnviarProfibusID = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.nUDEndProfibus = New System.Windows.Forms.NumericUpDown()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.tabDataLogger = New System.Windows.Forms.TabPage()
        Me.GroupBox30 = New System.Windows.Forms.GroupBox()
        Me.cmdDataLogAbrirArq = New System.Windows.Forms.Button()
        Me.cmbAbrir = New System.Windows.Forms.Button()
        Me.cmdExplorarMem = New System.Windows.Forms.Button()
        Me.txtFileOpened = New System.Windows.Forms.TextBox()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.GroupBox28 = New System.Windows.Forms.GroupBox()
        Me.cmdDesligarFIFO = New System.Windows.Forms.Button()
        Me.cmdFIFO_DATALOGGER = New System.Windows.Forms.Button()
        Me.lblStatusFifo = New System.Windows.Forms.Label()
        Me.GroupBox29 = New System.Windows.Forms.GroupBox()
        Me.GroupBox27 = New System.Windows.Forms.GroupBox()
        Me.cmdIntervaloLog = New System.Windows.Forms.Button()
        Me.cmdEnviarQtdePacotes = New System.Windows.Forms.Button()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.nUDDataLoggerIntervalo = New System.Windows.Forms.NumericUpDown()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.nUD_QtdePacotes = New System.Windows.Forms.NumericUpDown()
        Me.gdbStatusLogR1 = New System.Windows.Forms.GroupBox()
        Me.cmdAquiR1Parar = New System.Windows.Forms.Button()
        Me.cmdAquiR1Iniciar = New System.Windows.Forms.Button()
        Me.lblStatusDataLogger = New System.Windows.Forms.Label()
        Me.gbStatusR1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox26 = New System.Windows.Forms.GroupBox()
        Me.cmdLerDataHora = New System.Windows.Forms.Button()
        Me.lblDataHora = New System.Windows.Forms.Label()
        Me.errProvTextoIndicativo = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.MnuWMT305_AddLineXS = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MnuAddLineUpXS = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuAddLineDownXS = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuDelLineXS = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuAddValorXS = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuOrdenarCrescenteLIN_XS = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuOrdenarDecrescenteLIN_XS = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuOrdenarCrescenteLINO_XS = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuOrdenarDecrescenteLINO_XS = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuWMT305_AddLineRS = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MnuAddLineUpRS = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuAddLineDownRS = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuDelLineRS = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuAddValorRS = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuOrdenarCrescenteLIN_RS = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuOrdenarDecrescenteLIN_RS = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuOrdenarCrescenteLINO_RS = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuOrdenarDecrescenteLINO_RS = New System.Windows.Forms.ToolStripMenuItem()
        Me.tooltipEntradaDigital = New System.Windows.Forms.ToolTip(Me.components)
        Me.tooltipRetrans = New System.Windows.Forms.ToolTip(Me.components)
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.bgwThread_Comm_Baixar_DataLogger = New System.ComponentModel.BackgroundWorker()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.picSLigaDatalogger = New System.Windows.Forms.PictureBox()
        Me.picSatusFifo = New System.Windows.Forms.PictureBox()
        Me.picStatusAutoLimpante = New System.Windows.Forms.PictureBox()
        Me.picStatusSimRet = New System.Windows.Forms.PictureBox()
        Me.lblNaoBiunivoca_DEF_RF1 = New System.Windows.Forms.Label()
        Me.tabWMT305.SuspendLayout()
        Me.tabCalibration.SuspendLayout()
        Me.tabSelecionaCurvaRF.SuspendLayout()
        Me.tabConfigRF1.SuspendLayout()
        Me.tabLinPrm_RF1.SuspendLayout()
        Me.tabDefasagem_RF1.SuspendLayout()
        Me.GroupBox22.SuspendLayout()
        Me.gbFatorMulDEFA.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.dgViewLinDefasagem_RF1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabAtenuacao_RF1.SuspendLayout()
        Me.GroupBox24.SuspendLayout()
        Me.gbFatorMulATEN.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.dgViewAtenuacao_RF1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabConfigRF2.SuspendLayout()
        Me.tabLinPrm_RF2.SuspendLayout()
        Me.tabDefasagem_RF2.SuspendLayout()
        Me.GroupBox23.SuspendLayout()
        Me.GroupBox20.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        CType(Me.dgViewLinDefasagem_RF2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabAtenuacao_RF2.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox21.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.dgViewAtenuacao_RF2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabRetrans.SuspendLayout()
        Me.gbSimSaidaRetrans1.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        CType(Me.trbRetValWMT, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbTipoRetransmissao2.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        CType(Me.nUD_ValorDeSeguranca, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbTipoRetransmissao1.SuspendLayout()
        CType(Me.nUDLowR1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUDHighR1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabAlarmSaida.SuspendLayout()
        Me.gbAlarmes.SuspendLayout()
        Me.gbAlarme2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.nUDAl2T2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowSetPoint2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUDAl2T1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowHisterese2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbAlarme1.SuspendLayout()
        Me.picAlarm.SuspendLayout()
        CType(Me.nUDAl1T2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowSetPoint1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUDAl1T1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowHisterese1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabGeral.SuspendLayout()
        Me.gbdNumPtsBrix.SuspendLayout()
        CType(Me.nDUNumPtsFiltro, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbTempRef.SuspendLayout()
        CType(Me.nUDTempRef, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbdThresholdFiltro.SuspendLayout()
        CType(Me.nDUThresholdFiltro, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbCoefTemp.SuspendLayout()
        CType(Me.nUDCoefTemp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox8.SuspendLayout()
        Me.gbCompTempAutMan.SuspendLayout()
        Me.GroupBox31.SuspendLayout()
        Me.gbAntenaAr.SuspendLayout()
        CType(Me.nUDAntenasAr, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox12.SuspendLayout()
        Me.GroupBox19.SuspendLayout()
        Me.gbTipoSinal.SuspendLayout()
        Me.gbCtrlLin.SuspendLayout()
        Me.gbEntradaDigital.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        CType(Me.nUDFiltroEntrada, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbTempUnidades.SuspendLayout()
        Me.tabFrequencia.SuspendLayout()
        Me.gbConfigRF_Aten.SuspendLayout()
        Me.GroupBox33.SuspendLayout()
        CType(Me.nUD_Aten_RF2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox34.SuspendLayout()
        CType(Me.nUD_Aten_RF1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbConfigRF_Def.SuspendLayout()
        Me.GroupBox36.SuspendLayout()
        CType(Me.nUD_Def_RF2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox37.SuspendLayout()
        CType(Me.nUD_Def_RF1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUDTempoAquisi1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUDTempoAquisi2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbSenha.SuspendLayout()
        Me.gbConfigRF.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        CType(Me.nUDFrequencia2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbAjusteCurvaRF1.SuspendLayout()
        CType(Me.nUDFrequencia1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabAutoLimpante.SuspendLayout()
        Me.gbAutoLimpante.SuspendLayout()
        Me.GroupBox17.SuspendLayout()
        Me.GroupBox16.SuspendLayout()
        CType(Me.nUDCongelar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUDInjecao, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUDIntevalo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabProfibus.SuspendLayout()
        Me.gdbSerial.SuspendLayout()
        CType(Me.nUDProfibusID, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox11.SuspendLayout()
        CType(Me.nUDEndProfibus, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabDataLogger.SuspendLayout()
        Me.GroupBox30.SuspendLayout()
        Me.GroupBox28.SuspendLayout()
        Me.GroupBox29.SuspendLayout()
        Me.GroupBox27.SuspendLayout()
        CType(Me.nUDDataLoggerIntervalo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUD_QtdePacotes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gdbStatusLogR1.SuspendLayout()
        Me.gbStatusR1.SuspendLayout()
        Me.GroupBox26.SuspendLayout()
        CType(Me.errProvTextoIndicativo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MnuWMT305_AddLineXS.SuspendLayout()
        Me.MnuWMT305_AddLineRS.SuspendLayout()
        CType(Me.picSLigaDatalogger, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSatusFifo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picStatusAutoLimpante, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picStatusSimRet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tabWMT305
        '
        Me.tabWMT305.Controls.Add(Me.tabCalibration)
        Me.tabWMT305.Controls.Add(Me.tabRetrans)
        Me.tabWMT305.Controls.Add(Me.tabAlarmSaida)
        Me.tabWMT305.Controls.Add(Me.tabGeral)
        Me.tabWMT305.Controls.Add(Me.tabFrequencia)
        Me.tabWMT305.Controls.Add(Me.tabAutoLimpante)
        Me.tabWMT305.Controls.Add(Me.tabProfibus)
        Me.tabWMT305.Controls.Add(Me.tabDataLogger)
        Me.tabWMT305.Location = New System.Drawing.Point(3, 3)
        Me.tabWMT305.Name = "tabWMT305"
        Me.tabWMT305.SelectedIndex = 0
        Me.tabWMT305.Size = New System.Drawing.Size(894, 544)
        Me.tabWMT305.TabIndex = 5
        '
        'tabCalibration
        '
        Me.tabCalibration.Controls.Add(Me.tabSelecionaCurvaRF)
        Me.tabCalibration.Location = New System.Drawing.Point(4, 22)
        Me.tabCalibration.Name = "tabCalibration"
        Me.tabCalibration.Padding = New System.Windows.Forms.Padding(3)
        Me.tabCalibration.Size = New System.Drawing.Size(886, 518)
        Me.tabCalibration.TabIndex = 10
        Me.tabCalibration.Text = "Calibração"
        Me.tabCalibration.UseVisualStyleBackColor = True
        '
        'tabSelecionaCurvaRF
        '
        Me.tabSelecionaCurvaRF.Controls.Add(Me.tabConfigRF1)
        Me.tabSelecionaCurvaRF.Controls.Add(Me.tabConfigRF2)
        Me.tabSelecionaCurvaRF.Location = New System.Drawing.Point(8, 8)
        Me.tabSelecionaCurvaRF.Name = "tabSelecionaCurvaRF"
        Me.tabSelecionaCurvaRF.SelectedIndex = 0
        Me.tabSelecionaCurvaRF.Size = New System.Drawing.Size(875, 510)
        Me.tabSelecionaCurvaRF.TabIndex = 0
        '
        'tabConfigRF1
        '
        Me.tabConfigRF1.Controls.Add(Me.tabLinPrm_RF1)
        Me.tabConfigRF1.Location = New System.Drawing.Point(4, 22)
        Me.tabConfigRF1.Name = "tabConfigRF1"
        Me.tabConfigRF1.Padding = New System.Windows.Forms.Padding(3)
        Me.tabConfigRF1.Size = New System.Drawing.Size(867, 484)
        Me.tabConfigRF1.TabIndex = 0
        Me.tabConfigRF1.Text = "Curva RF1"
        Me.tabConfigRF1.UseVisualStyleBackColor = True
        '
        'tabLinPrm_RF1
        '
        Me.tabLinPrm_RF1.Controls.Add(Me.tabDefasagem_RF1)
        Me.tabLinPrm_RF1.Controls.Add(Me.tabAtenuacao_RF1)
        Me.tabLinPrm_RF1.Location = New System.Drawing.Point(6, 3)
        Me.tabLinPrm_RF1.Name = "tabLinPrm_RF1"
        Me.tabLinPrm_RF1.SelectedIndex = 0
        Me.tabLinPrm_RF1.Size = New System.Drawing.Size(856, 476)
        Me.tabLinPrm_RF1.TabIndex = 0
        '
        'tabDefasagem_RF1
        '
        Me.tabDefasagem_RF1.Controls.Add(Me.btnAjusteDefasagem)
        Me.tabDefasagem_RF1.Controls.Add(Me.lblEquacaoDef)
        Me.tabDefasagem_RF1.Controls.Add(Me.lblCoef_E)
        Me.tabDefasagem_RF1.Controls.Add(Me.txtCoef_d_Def)
        Me.tabDefasagem_RF1.Controls.Add(Me.lblCoef_D)
        Me.tabDefasagem_RF1.Controls.Add(Me.txtCoef_a_Def)
        Me.tabDefasagem_RF1.Controls.Add(Me.lblCoef_A_Def_RF1)
        Me.tabDefasagem_RF1.Controls.Add(Me.txtCoef_e_Def)
        Me.tabDefasagem_RF1.Controls.Add(Me.lblCoef_B)
        Me.tabDefasagem_RF1.Controls.Add(Me.txtCoef_c_Def)
        Me.tabDefasagem_RF1.Controls.Add(Me.txtCoef_b_Def)
        Me.tabDefasagem_RF1.Controls.Add(Me.lblCoef_C)
        Me.tabDefasagem_RF1.Controls.Add(Me.cmdfechar_DEF)
        Me.tabDefasagem_RF1.Controls.Add(Me.GroupBox22)
        Me.tabDefasagem_RF1.Controls.Add(Me.gbFatorMulDEFA)
        Me.tabDefasagem_RF1.Controls.Add(Me.ChartControl_Defasagem)
        Me.tabDefasagem_RF1.Controls.Add(Me.GroupBox2)
        Me.tabDefasagem_RF1.Controls.Add(Me.cmdOrdenarDecrescenteLINO_DEF_RF1)
        Me.tabDefasagem_RF1.Controls.Add(Me.cmdOrdenarCrescenteLINO_DEF_RF1)
        Me.tabDefasagem_RF1.Controls.Add(Me.cmdOrdenarDecrescenteLIN_DEF_RF1)
        Me.tabDefasagem_RF1.Controls.Add(Me.cmdAddValorDEF_RF1)
        Me.tabDefasagem_RF1.Controls.Add(Me.cmdDelLineDEF_RF1)
        Me.tabDefasagem_RF1.Controls.Add(Me.cmdOrdenarCrescenteLIN_DEF_RF1)
        Me.tabDefasagem_RF1.Controls.Add(Me.cmdAddLineDownDEF_RF1)
        Me.tabDefasagem_RF1.Controls.Add(Me.cmdDEF_MoveDownLine_RF1)
        Me.tabDefasagem_RF1.Controls.Add(Me.cmdDEF_MoveUPLine_RF1)
        Me.tabDefasagem_RF1.Controls.Add(Me.dgViewLinDefasagem_RF1)
        Me.tabDefasagem_RF1.Location = New System.Drawing.Point(4, 22)
        Me.tabDefasagem_RF1.Name = "tabDefasagem_RF1"
        Me.tabDefasagem_RF1.Padding = New System.Windows.Forms.Padding(3)
        Me.tabDefasagem_RF1.Size = New System.Drawing.Size(848, 450)
        Me.tabDefasagem_RF1.TabIndex = 0
        Me.tabDefasagem_RF1.Text = "Defasagem"
        Me.tabDefasagem_RF1.UseVisualStyleBackColor = True
        '
        'btnAjusteDefasagem
        '
        Me.btnAjusteDefasagem.Location = New System.Drawing.Point(117, 259)
        Me.btnAjusteDefasagem.Name = "btnAjusteDefasagem"
        Me.btnAjusteDefasagem.Size = New System.Drawing.Size(99, 30)
        Me.btnAjusteDefasagem.TabIndex = 125
        Me.btnAjusteDefasagem.Text = "Ajuste"
        Me.btnAjusteDefasagem.UseVisualStyleBackColor = True
        Me.btnAjusteDefasagem.Visible = False
        '
        'lblEquacaoDef
        '
        Me.lblEquacaoDef.AutoSize = True
        Me.lblEquacaoDef.Location = New System.Drawing.Point(34, 195)
        Me.lblEquacaoDef.Name = "lblEquacaoDef"
        Me.lblEquacaoDef.Size = New System.Drawing.Size(182, 13)
        Me.lblEquacaoDef.TabIndex = 124
        Me.lblEquacaoDef.Text = "Brix = ax^4 + bx^3 + cx^2 + dx^1 + e"
        Me.lblEquacaoDef.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblEquacaoDef.Visible = False
        '
        'lblCoef_E
        '
        Me.lblCoef_E.AutoSize = True
        Me.lblCoef_E.Location = New System.Drawing.Point(45, 167)
        Me.lblCoef_E.Name = "lblCoef_E"
        Me.lblCoef_E.Size = New System.Drawing.Size(72, 13)
        Me.lblCoef_E.TabIndex = 123
        Me.lblCoef_E.Text = "Coeficiente e:"
        Me.lblCoef_E.Visible = False
        '
        'txtCoef_d_Def
        '
        Me.txtCoef_d_Def.Location = New System.Drawing.Point(142, 137)
        Me.txtCoef_d_Def.Name = "txtCoef_d_Def"
        Me.txtCoef_d_Def.ReadOnly = True
        Me.txtCoef_d_Def.Size = New System.Drawing.Size(72, 20)
        Me.txtCoef_d_Def.TabIndex = 120
        Me.txtCoef_d_Def.Text = "0"
        Me.txtCoef_d_Def.Visible = False
        '
        'lblCoef_D
        '
        Me.lblCoef_D.AutoSize = True
        Me.lblCoef_D.Location = New System.Drawing.Point(45, 141)
        Me.lblCoef_D.Name = "lblCoef_D"
        Me.lblCoef_D.Size = New System.Drawing.Size(72, 13)
        Me.lblCoef_D.TabIndex = 121
        Me.lblCoef_D.Text = "Coeficiente d:"
        Me.lblCoef_D.Visible = False
        '
        'txtCoef_a_Def
        '
        Me.txtCoef_a_Def.Location = New System.Drawing.Point(142, 59)
        Me.txtCoef_a_Def.Name = "txtCoef_a_Def"
        Me.txtCoef_a_Def.ReadOnly = True
        Me.txtCoef_a_Def.Size = New System.Drawing.Size(72, 20)
        Me.txtCoef_a_Def.TabIndex = 114
        Me.txtCoef_a_Def.Text = "0"
        Me.txtCoef_a_Def.Visible = False
        '
        'lblCoef_A_Def_RF1
        '
        Me.lblCoef_A_Def_RF1.AutoSize = True
        Me.lblCoef_A_Def_RF1.Location = New System.Drawing.Point(45, 59)
        Me.lblCoef_A_Def_RF1.Name = "lblCoef_A_Def_RF1"
        Me.lblCoef_A_Def_RF1.Size = New System.Drawing.Size(72, 13)
        Me.lblCoef_A_Def_RF1.TabIndex = 115
        Me.lblCoef_A_Def_RF1.Text = "Coeficiente a:"
        Me.lblCoef_A_Def_RF1.Visible = False
        '
        'txtCoef_e_Def
        '
        Me.txtCoef_e_Def.Location = New System.Drawing.Point(143, 163)
        Me.txtCoef_e_Def.Name = "txtCoef_e_Def"
        Me.txtCoef_e_Def.ReadOnly = True
        Me.txtCoef_e_Def.Size = New System.Drawing.Size(72, 20)
        Me.txtCoef_e_Def.TabIndex = 122
        Me.txtCoef_e_Def.Text = "0"
        Me.txtCoef_e_Def.Visible = False
        '
        'lblCoef_B
        '
        Me.lblCoef_B.AutoSize = True
        Me.lblCoef_B.Location = New System.Drawing.Point(45, 85)
        Me.lblCoef_B.Name = "lblCoef_B"
        Me.lblCoef_B.Size = New System.Drawing.Size(72, 13)
        Me.lblCoef_B.TabIndex = 117
        Me.lblCoef_B.Text = "Coeficiente b:"
        Me.lblCoef_B.Visible = False
        '
        'txtCoef_c_Def
        '
        Me.txtCoef_c_Def.Location = New System.Drawing.Point(142, 111)
        Me.txtCoef_c_Def.Name = "txtCoef_c_Def"
        Me.txtCoef_c_Def.ReadOnly = True
        Me.txtCoef_c_Def.Size = New System.Drawing.Size(72, 20)
        Me.txtCoef_c_Def.TabIndex = 118
        Me.txtCoef_c_Def.Text = "0"
        Me.txtCoef_c_Def.Visible = False
        '
        'txtCoef_b_Def
        '
        Me.txtCoef_b_Def.Location = New System.Drawing.Point(142, 85)
        Me.txtCoef_b_Def.Name = "txtCoef_b_Def"
        Me.txtCoef_b_Def.ReadOnly = True
        Me.txtCoef_b_Def.Size = New System.Drawing.Size(72, 20)
        Me.txtCoef_b_Def.TabIndex = 116
        Me.txtCoef_b_Def.Text = "0"
        Me.txtCoef_b_Def.Visible = False
        '
        'lblCoef_C
        '
        Me.lblCoef_C.AutoSize = True
        Me.lblCoef_C.Location = New System.Drawing.Point(45, 111)
        Me.lblCoef_C.Name = "lblCoef_C"
        Me.lblCoef_C.Size = New System.Drawing.Size(72, 13)
        Me.lblCoef_C.TabIndex = 119
        Me.lblCoef_C.Text = "Coeficiente c:"
        Me.lblCoef_C.Visible = False
        '
        'cmdfechar_DEF
        '
        Me.cmdfechar_DEF.Location = New System.Drawing.Point(712, 372)
        Me.cmdfechar_DEF.Name = "cmdfechar_DEF"
        Me.cmdfechar_DEF.Size = New System.Drawing.Size(99, 30)
        Me.cmdfechar_DEF.TabIndex = 113
        Me.cmdfechar_DEF.Text = "Fechar"
        Me.cmdfechar_DEF.UseVisualStyleBackColor = True
        '
        'GroupBox22
        '
        Me.GroupBox22.Controls.Add(Me.txtMonitCurva_DEFA_RF1)
        Me.GroupBox22.Controls.Add(Me.Label68)
        Me.GroupBox22.Controls.Add(Me.txtMonitSinal_DEFA_RF1)
        Me.GroupBox22.Controls.Add(Me.Label69)
        Me.GroupBox22.Controls.Add(Me.txtTempAmb_DEF_RF1)
        Me.GroupBox22.Controls.Add(Me.Label48)
        Me.GroupBox22.Controls.Add(Me.txtMonitor_DEF_RF1)
        Me.GroupBox22.Controls.Add(Me.Label47)
        Me.GroupBox22.Controls.Add(Me.txtDEF_Comp_RF1)
        Me.GroupBox22.Controls.Add(Me.lblComp)
        Me.GroupBox22.Controls.Add(Me.txtDEF_BRIX_RF1)
        Me.GroupBox22.Controls.Add(Me.Label46)
        Me.GroupBox22.Location = New System.Drawing.Point(258, 339)
        Me.GroupBox22.Name = "GroupBox22"
        Me.GroupBox22.Size = New System.Drawing.Size(400, 96)
        Me.GroupBox22.TabIndex = 112
        Me.GroupBox22.TabStop = False
        Me.GroupBox22.Text = "Monitoração"
        '
        'txtMonitCurva_DEFA_RF1
        '
        Me.txtMonitCurva_DEFA_RF1.Location = New System.Drawing.Point(331, 57)
        Me.txtMonitCurva_DEFA_RF1.Name = "txtMonitCurva_DEFA_RF1"
        Me.txtMonitCurva_DEFA_RF1.ReadOnly = True
        Me.txtMonitCurva_DEFA_RF1.Size = New System.Drawing.Size(50, 20)
        Me.txtMonitCurva_DEFA_RF1.TabIndex = 50
        Me.txtMonitCurva_DEFA_RF1.Text = "0"
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Location = New System.Drawing.Point(283, 57)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(38, 13)
        Me.Label68.TabIndex = 49
        Me.Label68.Text = "Curva:"
        '
        'txtMonitSinal_DEFA_RF1
        '
        Me.txtMonitSinal_DEFA_RF1.Location = New System.Drawing.Point(331, 25)
        Me.txtMonitSinal_DEFA_RF1.Name = "txtMonitSinal_DEFA_RF1"
        Me.txtMonitSinal_DEFA_RF1.ReadOnly = True
        Me.txtMonitSinal_DEFA_RF1.Size = New System.Drawing.Size(50, 20)
        Me.txtMonitSinal_DEFA_RF1.TabIndex = 48
        Me.txtMonitSinal_DEFA_RF1.Text = "0"
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Location = New System.Drawing.Point(283, 25)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(33, 13)
        Me.Label69.TabIndex = 47
        Me.Label69.Text = "Sinal:"
        '
        'txtTempAmb_DEF_RF1
        '
        Me.txtTempAmb_DEF_RF1.Location = New System.Drawing.Point(218, 57)
        Me.txtTempAmb_DEF_RF1.Name = "txtTempAmb_DEF_RF1"
        Me.txtTempAmb_DEF_RF1.ReadOnly = True
        Me.txtTempAmb_DEF_RF1.Size = New System.Drawing.Size(50, 20)
        Me.txtTempAmb_DEF_RF1.TabIndex = 46
        Me.txtTempAmb_DEF_RF1.Text = "0"
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(145, 57)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(67, 13)
        Me.Label48.TabIndex = 45
        Me.Label48.Text = "Temperatura"
        '
        'txtMonitor_DEF_RF1
        '
        Me.txtMonitor_DEF_RF1.Location = New System.Drawing.Point(218, 25)
        Me.txtMonitor_DEF_RF1.Name = "txtMonitor_DEF_RF1"
        Me.txtMonitor_DEF_RF1.ReadOnly = True
        Me.txtMonitor_DEF_RF1.Size = New System.Drawing.Size(50, 20)
        Me.txtMonitor_DEF_RF1.TabIndex = 44
        Me.txtMonitor_DEF_RF1.Text = "0"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(145, 25)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(61, 13)
        Me.Label47.TabIndex = 43
        Me.Label47.Text = "Defasagem"
        '
        'txtDEF_Comp_RF1
        '
        Me.txtDEF_Comp_RF1.Location = New System.Drawing.Point(82, 54)
        Me.txtDEF_Comp_RF1.Name = "txtDEF_Comp_RF1"
        Me.txtDEF_Comp_RF1.ReadOnly = True
        Me.txtDEF_Comp_RF1.Size = New System.Drawing.Size(52, 20)
        Me.txtDEF_Comp_RF1.TabIndex = 42
        Me.txtDEF_Comp_RF1.Text = "0"
        '
        'lblComp
        '
        Me.lblComp.AutoSize = True
        Me.lblComp.Location = New System.Drawing.Point(6, 57)
        Me.lblComp.Name = "lblComp"
        Me.lblComp.Size = New System.Drawing.Size(69, 13)
        Me.lblComp.TabIndex = 41
        Me.lblComp.Text = "Compensado"
        '
        'txtDEF_BRIX_RF1
        '
        Me.txtDEF_BRIX_RF1.Location = New System.Drawing.Point(82, 23)
        Me.txtDEF_BRIX_RF1.Name = "txtDEF_BRIX_RF1"
        Me.txtDEF_BRIX_RF1.ReadOnly = True
        Me.txtDEF_BRIX_RF1.Size = New System.Drawing.Size(52, 20)
        Me.txtDEF_BRIX_RF1.TabIndex = 40
        Me.txtDEF_BRIX_RF1.Text = "0"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(6, 23)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(32, 13)
        Me.Label46.TabIndex = 0
        Me.Label46.Text = "BRIX"
        '
        'gbFatorMulDEFA
        '
        Me.gbFatorMulDEFA.Controls.Add(Me.radioFatorSubXS)
        Me.gbFatorMulDEFA.Controls.Add(Me.radioFatorAdiXS)
        Me.gbFatorMulDEFA.Controls.Add(Me.cmdFatorMulXS)
        Me.gbFatorMulDEFA.Controls.Add(Me.txtFatorMulXS)
        Me.gbFatorMulDEFA.Controls.Add(Me.Label9)
        Me.gbFatorMulDEFA.Location = New System.Drawing.Point(6, 339)
        Me.gbFatorMulDEFA.Name = "gbFatorMulDEFA"
        Me.gbFatorMulDEFA.Size = New System.Drawing.Size(220, 96)
        Me.gbFatorMulDEFA.TabIndex = 111
        Me.gbFatorMulDEFA.TabStop = False
        Me.gbFatorMulDEFA.Text = "DEFASAGEM"
        '
        'radioFatorSubXS
        '
        Me.radioFatorSubXS.AutoSize = True
        Me.radioFatorSubXS.Location = New System.Drawing.Point(130, 55)
        Me.radioFatorSubXS.Name = "radioFatorSubXS"
        Me.radioFatorSubXS.Size = New System.Drawing.Size(74, 17)
        Me.radioFatorSubXS.TabIndex = 10
        Me.radioFatorSubXS.Text = "Subtração"
        Me.radioFatorSubXS.UseVisualStyleBackColor = True
        '
        'radioFatorAdiXS
        '
        Me.radioFatorAdiXS.AutoSize = True
        Me.radioFatorAdiXS.Checked = True
        Me.radioFatorAdiXS.Location = New System.Drawing.Point(130, 21)
        Me.radioFatorAdiXS.Name = "radioFatorAdiXS"
        Me.radioFatorAdiXS.Size = New System.Drawing.Size(58, 17)
        Me.radioFatorAdiXS.TabIndex = 9
        Me.radioFatorAdiXS.TabStop = True
        Me.radioFatorAdiXS.Text = "Adição"
        Me.radioFatorAdiXS.UseVisualStyleBackColor = True
        '
        'cmdFatorMulXS
        '
        Me.cmdFatorMulXS.Location = New System.Drawing.Point(55, 52)
        Me.cmdFatorMulXS.Name = "cmdFatorMulXS"
        Me.cmdFatorMulXS.Size = New System.Drawing.Size(56, 23)
        Me.cmdFatorMulXS.TabIndex = 2
        Me.cmdFatorMulXS.Text = "Aplicar"
        Me.cmdFatorMulXS.UseVisualStyleBackColor = True
        '
        'txtFatorMulXS
        '
        Me.txtFatorMulXS.Location = New System.Drawing.Point(55, 20)
        Me.txtFatorMulXS.Name = "txtFatorMulXS"
        Me.txtFatorMulXS.Size = New System.Drawing.Size(56, 20)
        Me.txtFatorMulXS.TabIndex = 1
        Me.txtFatorMulXS.Text = "1"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(6, 23)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(32, 13)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "BRIX"
        '
        'ChartControl_Defasagem
        '
        Me.ChartControl_Defasagem.AutoRefresh = False
        Me.ChartControl_Defasagem.BackColor = System.Drawing.SystemColors.Control
        Me.ChartControl_Defasagem.InputKeys = New System.Windows.Forms.Keys(-1) {}
        Me.ChartControl_Defasagem.Location = New System.Drawing.Point(502, 9)
        Me.ChartControl_Defasagem.Name = "ChartControl_Defasagem"
        Me.ChartControl_Defasagem.Size = New System.Drawing.Size(343, 318)
        Me.ChartControl_Defasagem.State = CType(resources.GetObject("ChartControl_Defasagem.State"), Nevron.Chart.WinForm.NState)
        Me.ChartControl_Defasagem.TabIndex = 110
        Me.ChartControl_Defasagem.Text = "Chart_Def_RF1"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.lblNaoBiunivoca_DEF_RF1)
        Me.GroupBox2.Controls.Add(Me.cmdSalvarCurvaDEFA)
        Me.GroupBox2.Controls.Add(Me.cmbTipoEqLinear_DEF)
        Me.GroupBox2.Controls.Add(Me.lblTipoLinDefRF1)
        Me.GroupBox2.Controls.Add(Me.cmdEstatistica_DEF)
        Me.GroupBox2.Controls.Add(Me.btnRegressaoDefasagem)
        Me.GroupBox2.Controls.Add(Me.lblcoef_r2)
        Me.GroupBox2.Controls.Add(Me.txtCoefR2_Def)
        Me.GroupBox2.Location = New System.Drawing.Point(290, 6)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(210, 321)
        Me.GroupBox2.TabIndex = 109
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Regressão"
        '
        'cmdSalvarCurvaDEFA
        '
        Me.cmdSalvarCurvaDEFA.Location = New System.Drawing.Point(50, 219)
        Me.cmdSalvarCurvaDEFA.Name = "cmdSalvarCurvaDEFA"
        Me.cmdSalvarCurvaDEFA.Size = New System.Drawing.Size(99, 30)
        Me.cmdSalvarCurvaDEFA.TabIndex = 39
        Me.cmdSalvarCurvaDEFA.Text = "Salvar"
        Me.cmdSalvarCurvaDEFA.UseVisualStyleBackColor = True
        '
        'cmbTipoEqLinear_DEF
        '
        Me.cmbTipoEqLinear_DEF.FormattingEnabled = True
        Me.cmbTipoEqLinear_DEF.Items.AddRange(New Object() {"Ordem 1", "Ordem 2", "Ordem 3", "Ordem 4"})
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
    End Sub

End Class
