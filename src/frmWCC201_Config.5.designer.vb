Partial Class frmWCC201_Config
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim StopLight1 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim Bulb1 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim StopLight2 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim Bulb2 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Me.nUpDwnLLow1 = New System.Windows.Forms.NumericUpDown
        Me.tabWCC201 = New System.Windows.Forms.TabControl
        Me.tabEntrada = New System.Windows.Forms.TabPage
        Me.panelConfigCanal = New System.Windows.Forms.Panel
        Me.GroupBox21 = New System.Windows.Forms.GroupBox
        Me.cmbSSR = New System.Windows.Forms.ComboBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.nUDPesoInstavel = New System.Windows.Forms.NumericUpDown
        Me.gbTempUnidades = New System.Windows.Forms.GroupBox
        Me.optTempK = New System.Windows.Forms.RadioButton
        Me.optTempF = New System.Windows.Forms.RadioButton
        Me.optTempC = New System.Windows.Forms.RadioButton
        Me.gbFiltro = New System.Windows.Forms.GroupBox
        Me.nUDFiltroEntrada = New System.Windows.Forms.NumericUpDown
        Me.fraInput = New System.Windows.Forms.GroupBox
        Me.cmbReleAss = New System.Windows.Forms.ComboBox
        Me.tabRetrans = New System.Windows.Forms.TabPage
        Me.gbTipoRetransmissao1 = New System.Windows.Forms.GroupBox
        Me.nUpDwnLHigh1 = New System.Windows.Forms.NumericUpDown
        Me.lblTRLow = New System.Windows.Forms.Label
        Me.lblTRHigh = New System.Windows.Forms.Label
        Me.cmbTRReferencia1 = New System.Windows.Forms.ComboBox
        Me.cmbTRFaixa1 = New System.Windows.Forms.ComboBox
        Me.tabAlarmes = New System.Windows.Forms.TabPage
        Me.tabAlarmesDetalhes = New System.Windows.Forms.TabControl
        Me.tabAlame1 = New System.Windows.Forms.TabPage
        Me.gbAlarme1 = New System.Windows.Forms.GroupBox
        Me.picAlarm = New System.Windows.Forms.Panel
        Me.nUpDowA1PreMassa = New System.Windows.Forms.NumericUpDown
        Me.Label88 = New System.Windows.Forms.Label
        Me.nUpDowA1TEspera2 = New System.Windows.Forms.NumericUpDown
        Me.Label6 = New System.Windows.Forms.Label
        Me.nUpDowA1SetPoint = New System.Windows.Forms.NumericUpDown
        Me.lblSetPoint1 = New System.Windows.Forms.Label
        Me.nUpDowA1TEspera1 = New System.Windows.Forms.NumericUpDown
        Me.lblTempoEspera1 = New System.Windows.Forms.Label
        Me.nUpDowHisterese1 = New System.Windows.Forms.NumericUpDown
        Me.lblHisterese1 = New System.Windows.Forms.Label
        Me.cmbAlarme1 = New System.Windows.Forms.ComboBox
        Me.lblCondAlarme1 = New System.Windows.Forms.Label
        Me.tabAlame2 = New System.Windows.Forms.TabPage
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.nUpDowA2PreMassa = New System.Windows.Forms.NumericUpDown
        Me.Label89 = New System.Windows.Forms.Label
        Me.nUpDowA2TEspera2 = New System.Windows.Forms.NumericUpDown
        Me.Label2 = New System.Windows.Forms.Label
        Me.nUpDowA2SetPoint = New System.Windows.Forms.NumericUpDown
        Me.Label4 = New System.Windows.Forms.Label
        Me.nUpDowA2TEspera1 = New System.Windows.Forms.NumericUpDown
        Me.Label15 = New System.Windows.Forms.Label
        Me.nUpDowHisterese2 = New System.Windows.Forms.NumericUpDown
        Me.Label16 = New System.Windows.Forms.Label
        Me.cmbAlarme2 = New System.Windows.Forms.ComboBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.tabAlame3 = New System.Windows.Forms.TabPage
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.nUpDowA3PreMassa = New System.Windows.Forms.NumericUpDown
        Me.Label90 = New System.Windows.Forms.Label
        Me.nUpDowA3TEspera2 = New System.Windows.Forms.NumericUpDown
        Me.Label18 = New System.Windows.Forms.Label
        Me.nUpDowA3SetPoint = New System.Windows.Forms.NumericUpDown
        Me.Label19 = New System.Windows.Forms.Label
        Me.nUpDowA3TEspera1 = New System.Windows.Forms.NumericUpDown
        Me.Label20 = New System.Windows.Forms.Label
        Me.nUpDowHisterese3 = New System.Windows.Forms.NumericUpDown
        Me.Label21 = New System.Windows.Forms.Label
        Me.cmbAlarme3 = New System.Windows.Forms.ComboBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.tabAlame4 = New System.Windows.Forms.TabPage
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.nUpDowA4PreMassa = New System.Windows.Forms.NumericUpDown
        Me.Label91 = New System.Windows.Forms.Label
        Me.nUpDowA4TEspera2 = New System.Windows.Forms.NumericUpDown
        Me.Label23 = New System.Windows.Forms.Label
        Me.nUpDowA4SetPoint = New System.Windows.Forms.NumericUpDown
        Me.Label24 = New System.Windows.Forms.Label
        Me.nUpDowA4TEspera1 = New System.Windows.Forms.NumericUpDown
        Me.Label25 = New System.Windows.Forms.Label
        Me.nUpDowHisterese4 = New System.Windows.Forms.NumericUpDown
        Me.Label26 = New System.Windows.Forms.Label
        Me.cmbAlarme4 = New System.Windows.Forms.ComboBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.tabAlame5 = New System.Windows.Forms.TabPage
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.nUpDowA5PreMassa = New System.Windows.Forms.NumericUpDown
        Me.Label92 = New System.Windows.Forms.Label
        Me.nUpDowA5TEspera2 = New System.Windows.Forms.NumericUpDown
        Me.Label28 = New System.Windows.Forms.Label
        Me.nUpDowA5SetPoint = New System.Windows.Forms.NumericUpDown
        Me.Label29 = New System.Windows.Forms.Label
        Me.nUpDowA5TEspera1 = New System.Windows.Forms.NumericUpDown
        Me.Label30 = New System.Windows.Forms.Label
        Me.nUpDowHisterese5 = New System.Windows.Forms.NumericUpDown
        Me.Label31 = New System.Windows.Forms.Label
        Me.cmbAlarme5 = New System.Windows.Forms.ComboBox
        Me.Label32 = New System.Windows.Forms.Label
        Me.tabAlame6 = New System.Windows.Forms.TabPage
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.nUpDowA6PreMassa = New System.Windows.Forms.NumericUpDown
        Me.Label93 = New System.Windows.Forms.Label
        Me.nUpDowA6TEspera2 = New System.Windows.Forms.NumericUpDown
        Me.Label33 = New System.Windows.Forms.Label
        Me.nUpDowA6SetPoint = New System.Windows.Forms.NumericUpDown
        Me.Label34 = New System.Windows.Forms.Label
        Me.nUpDowA6TEspera1 = New System.Windows.Forms.NumericUpDown
        Me.Label35 = New System.Windows.Forms.Label
        Me.nUpDowHisterese6 = New System.Windows.Forms.NumericUpDown
        Me.Label36 = New System.Windows.Forms.Label
        Me.cmbAlarme6 = New System.Windows.Forms.ComboBox
        Me.Label37 = New System.Windows.Forms.Label
        Me.tabAlame7 = New System.Windows.Forms.TabPage
        Me.GroupBox10 = New System.Windows.Forms.GroupBox
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.nUpDowA7PreMassa = New System.Windows.Forms.NumericUpDown
        Me.Label94 = New System.Windows.Forms.Label
        Me.nUpDowA7TEspera2 = New System.Windows.Forms.NumericUpDown
        Me.Label38 = New System.Windows.Forms.Label
        Me.nUpDowA7SetPoint = New System.Windows.Forms.NumericUpDown
        Me.Label39 = New System.Windows.Forms.Label
        Me.nUpDowA7TEspera1 = New System.Windows.Forms.NumericUpDown
        Me.Label40 = New System.Windows.Forms.Label
        Me.nUpDowHisterese7 = New System.Windows.Forms.NumericUpDown
        Me.Label41 = New System.Windows.Forms.Label
        Me.cmbAlarme7 = New System.Windows.Forms.ComboBox
        Me.Label42 = New System.Windows.Forms.Label
        Me.tabAlame8 = New System.Windows.Forms.TabPage
        Me.GroupBox11 = New System.Windows.Forms.GroupBox
        Me.Panel7 = New System.Windows.Forms.Panel
        Me.nUpDowA8PreMassa = New System.Windows.Forms.NumericUpDown
        Me.Label95 = New System.Windows.Forms.Label
        Me.nUpDowA8TEspera2 = New System.Windows.Forms.NumericUpDown
        Me.Label43 = New System.Windows.Forms.Label
        Me.nUpDowA8SetPoint = New System.Windows.Forms.NumericUpDown
        Me.Label44 = New System.Windows.Forms.Label
        Me.nUpDowA8TEspera1 = New System.Windows.Forms.NumericUpDown
        Me.Label45 = New System.Windows.Forms.Label
        Me.nUpDowHisterese8 = New System.Windows.Forms.NumericUpDown
        Me.Label46 = New System.Windows.Forms.Label
        Me.cmbAlarme8 = New System.Windows.Forms.ComboBox
        Me.Label47 = New System.Windows.Forms.Label
        Me.tabAlame9 = New System.Windows.Forms.TabPage
        Me.GroupBox12 = New System.Windows.Forms.GroupBox
        Me.Panel8 = New System.Windows.Forms.Panel
        Me.nUpDowA9PreMassa = New System.Windows.Forms.NumericUpDown
        Me.Label96 = New System.Windows.Forms.Label
        Me.nUpDowA9TEspera2 = New System.Windows.Forms.NumericUpDown
        Me.Label48 = New System.Windows.Forms.Label
        Me.nUpDowA9SetPoint = New System.Windows.Forms.NumericUpDown
        Me.Label49 = New System.Windows.Forms.Label
        Me.nUpDowA9TEspera1 = New System.Windows.Forms.NumericUpDown
        Me.Label50 = New System.Windows.Forms.Label
        Me.nUpDowHisterese9 = New System.Windows.Forms.NumericUpDown
        Me.Label51 = New System.Windows.Forms.Label
        Me.cmbAlarme9 = New System.Windows.Forms.ComboBox
        Me.Label52 = New System.Windows.Forms.Label
        Me.tabAlame10 = New System.Windows.Forms.TabPage
        Me.GroupBox13 = New System.Windows.Forms.GroupBox
        Me.Panel9 = New System.Windows.Forms.Panel
        Me.nUpDowA10PreMassa = New System.Windows.Forms.NumericUpDown
        Me.Label97 = New System.Windows.Forms.Label
        Me.nUpDowA10TEspera2 = New System.Windows.Forms.NumericUpDown
        Me.Label53 = New System.Windows.Forms.Label
        Me.nUpDowA10SetPoint = New System.Windows.Forms.NumericUpDown
        Me.Label54 = New System.Windows.Forms.Label
        Me.nUpDowA10TEspera1 = New System.Windows.Forms.NumericUpDown
        Me.Label55 = New System.Windows.Forms.Label
        Me.nUpDowHisterese10 = New System.Windows.Forms.NumericUpDown
        Me.Label56 = New System.Windows.Forms.Label
        Me.cmbAlarme10 = New System.Windows.Forms.ComboBox
        Me.Label57 = New System.Windows.Forms.Label
        Me.tabAlame11 = New System.Windows.Forms.TabPage
        Me.GroupBox14 = New System.Windows.Forms.GroupBox
        Me.Panel10 = New System.Windows.Forms.Panel
        Me.nUpDowA11PreMassa = New System.Windows.Forms.NumericUpDown
        Me.Label98 = New System.Windows.Forms.Label
        Me.nUpDowA11TEspera2 = New System.Windows.Forms.NumericUpDown
        Me.Label58 = New System.Windows.Forms.Label
        Me.nUpDowA11SetPoint = New System.Windows.Forms.NumericUpDown
        Me.Label59 = New System.Windows.Forms.Label
        Me.nUpDowA11TEspera1 = New System.Windows.Forms.NumericUpDown
        Me.Label60 = New System.Windows.Forms.Label
        Me.nUpDowHisterese11 = New System.Windows.Forms.NumericUpDown
        Me.Label61 = New System.Windows.Forms.Label
        Me.cmbAlarme11 = New System.Windows.Forms.ComboBox
        Me.Label62 = New System.Windows.Forms.Label
        Me.tabAlame12 = New System.Windows.Forms.TabPage
        Me.GroupBox15 = New System.Windows.Forms.GroupBox
        Me.Panel11 = New System.Windows.Forms.Panel
        Me.nUpDowA12PreMassa = New System.Windows.Forms.NumericUpDown
        Me.Label99 = New System.Windows.Forms.Label
        Me.nUpDowA12TEspera2 = New System.Windows.Forms.NumericUpDown
        Me.Label63 = New System.Windows.Forms.Label
        Me.nUpDowA12SetPoint = New System.Windows.Forms.NumericUpDown
        Me.Label64 = New System.Windows.Forms.Label
        Me.nUpDowA12TEspera1 = New System.Windows.Forms.NumericUpDown
        Me.Label65 = New System.Windows.Forms.Label
        Me.nUpDowHisterese12 = New System.Windows.Forms.NumericUpDown
        Me.Label66 = New System.Windows.Forms.Label
        Me.cmbAlarme12 = New System.Windows.Forms.ComboBox
        Me.Label67 = New System.Windows.Forms.Label
        Me.tabAlame13 = New System.Windows.Forms.TabPage
        Me.GroupBox16 = New System.Windows.Forms.GroupBox
        Me.Panel12 = New System.Windows.Forms.Panel
        Me.nUpDowA13PreMassa = New System.Windows.Forms.NumericUpDown
        Me.Label100 = New System.Windows.Forms.Label
        Me.nUpDowA13TEspera2 = New System.Windows.Forms.NumericUpDown
        Me.Label68 = New System.Windows.Forms.Label
        Me.nUpDowA13SetPoint = New System.Windows.Forms.NumericUpDown
        Me.Label69 = New System.Windows.Forms.Label
        Me.nUpDowA13TEspera1 = New System.Windows.Forms.NumericUpDown
        Me.Label70 = New System.Windows.Forms.Label
        Me.nUpDowHisterese13 = New System.Windows.Forms.NumericUpDown
        Me.Label71 = New System.Windows.Forms.Label
        Me.cmbAlarme13 = New System.Windows.Forms.ComboBox
        Me.Label72 = New System.Windows.Forms.Label
        Me.tabAlarme14 = New System.Windows.Forms.TabPage
        Me.GroupBox17 = New System.Windows.Forms.GroupBox
        Me.Panel13 = New System.Windows.Forms.Panel
        Me.nUpDowA14PreMassa = New System.Windows.Forms.NumericUpDown
        Me.Label101 = New System.Windows.Forms.Label
        Me.nUpDowA14TEspera2 = New System.Windows.Forms.NumericUpDown
        Me.Label73 = New System.Windows.Forms.Label
        Me.nUpDowA14SetPoint = New System.Windows.Forms.NumericUpDown
        Me.Label74 = New System.Windows.Forms.Label
        Me.nUpDowA14TEspera1 = New System.Windows.Forms.NumericUpDown
        Me.Label75 = New System.Windows.Forms.Label
        Me.nUpDowHisterese14 = New System.Windows.Forms.NumericUpDown
        Me.Label76 = New System.Windows.Forms.Label
        Me.cmbAlarme14 = New System.Windows.Forms.ComboBox
        Me.Label77 = New System.Windows.Forms.Label
        Me.tabAlarme15 = New System.Windows.Forms.TabPage
        Me.GroupBox18 = New System.Windows.Forms.GroupBox
        Me.Panel14 = New System.Windows.Forms.Panel
        Me.nUpDowA15PreMassa = New System.Windows.Forms.NumericUpDown
        Me.Label102 = New System.Windows.Forms.Label
        Me.nUpDowA15TEspera2 = New System.Windows.Forms.NumericUpDown
        Me.Label78 = New System.Windows.Forms.Label
        Me.nUpDowA15SetPoint = New System.Windows.Forms.NumericUpDown
        Me.Label79 = New System.Windows.Forms.Label
        Me.nUpDowA15TEspera1 = New System.Windows.Forms.NumericUpDown
        Me.Label80 = New System.Windows.Forms.Label
        Me.nUpDowHisterese15 = New System.Windows.Forms.NumericUpDown
        Me.Label81 = New System.Windows.Forms.Label
        Me.cmbAlarme15 = New System.Windows.Forms.ComboBox
        Me.Label82 = New System.Windows.Forms.Label
        Me.tabAlarme16 = New System.Windows.Forms.TabPage
        Me.GroupBox19 = New System.Windows.Forms.GroupBox
        Me.Panel15 = New System.Windows.Forms.Panel
        Me.nUpDowA16PreMassa = New System.Windows.Forms.NumericUpDown
        Me.Label103 = New System.Windows.Forms.Label
        Me.nUpDowA16TEspera2 = New System.Windows.Forms.NumericUpDown
        Me.Label83 = New System.Windows.Forms.Label
        Me.nUpDowA16SetPoint = New System.Windows.Forms.NumericUpDown
        Me.Label84 = New System.Windows.Forms.Label
        Me.nUpDowA16TEspera1 = New System.Windows.Forms.NumericUpDown
        Me.Label85 = New System.Windows.Forms.Label
        Me.nUpDowHisterese16 = New System.Windows.Forms.NumericUpDown
        Me.Label86 = New System.Windows.Forms.Label
        Me.cmbAlarme16 = New System.Windows.Forms.ComboBox
        Me.Label87 = New System.Windows.Forms.Label
        Me.tabTara = New System.Windows.Forms.TabPage
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.cmbPontoDecimal = New System.Windows.Forms.ComboBox
        Me.VbWidgetWin1 = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.cmdEnviarResetPeso = New System.Windows.Forms.Button
        Me.cmbResetPeso = New System.Windows.Forms.ComboBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.cmdEnviarTara = New System.Windows.Forms.Button
        Me.VbStatusBalTarada = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        Me.cmbTaraDestara = New System.Windows.Forms.ComboBox
        Me.tabAmostragem = New System.Windows.Forms.TabPage
        Me.GroupBox20 = New System.Windows.Forms.GroupBox
        Me.opt18bits = New System.Windows.Forms.RadioButton
        Me.opt16bits = New System.Windows.Forms.RadioButton
        Me.cmdfechar = New System.Windows.Forms.Button
        Me.errProvTextoIndicativo = New System.Windows.Forms.ErrorProvider(Me.components)
        CType(Me.nUpDwnLLow1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabWCC201.SuspendLayout()
        Me.tabEntrada.SuspendLayout()
        Me.panelConfigCanal.SuspendLayout()
        Me.GroupBox21.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.nUDPesoInstavel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbTempUnidades.SuspendLayout()
        Me.gbFiltro.SuspendLayout()
        CType(Me.nUDFiltroEntrada, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraInput.SuspendLayout()
        Me.tabRetrans.SuspendLayout()
        Me.gbTipoRetransmissao1.SuspendLayout()
        CType(Me.nUpDwnLHigh1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabAlarmes.SuspendLayout()
        Me.tabAlarmesDetalhes.SuspendLayout()
        Me.tabAlame1.SuspendLayout()
        Me.gbAlarme1.SuspendLayout()
        Me.picAlarm.SuspendLayout()
        CType(Me.nUpDowA1PreMassa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowA1TEspera2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowA1SetPoint, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowA1TEspera1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowHisterese1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabAlame2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.nUpDowA2PreMassa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowA2TEspera2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowA2SetPoint, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowA2TEspera1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowHisterese2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabAlame3.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.nUpDowA3PreMassa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowA3TEspera2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowA3SetPoint, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowA3TEspera1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowHisterese3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabAlame4.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.nUpDowA4PreMassa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowA4TEspera2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowA4SetPoint, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowA4TEspera1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowHisterese4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabAlame5.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.Panel4.SuspendLayout()
        CType(Me.nUpDowA5PreMassa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowA5TEspera2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowA5SetPoint, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowA5TEspera1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowHisterese5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabAlame6.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.Panel5.SuspendLayout()
        CType(Me.nUpDowA6PreMassa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowA6TEspera2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowA6SetPoint, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowA6TEspera1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowHisterese6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabAlame7.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.Panel6.SuspendLayout()
        CType(Me.nUpDowA7PreMassa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowA7TEspera2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowA7SetPoint, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowA7TEspera1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowHisterese7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabAlame8.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.Panel7.SuspendLayout()
        CType(Me.nUpDowA8PreMassa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowA8TEspera2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowA8SetPoint, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowA8TEspera1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowHisterese8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabAlame9.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.Panel8.SuspendLayout()
        CType(Me.nUpDowA9PreMassa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowA9TEspera2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowA9SetPoint, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowA9TEspera1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowHisterese9, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabAlame10.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.Panel9.SuspendLayout()
        CType(Me.nUpDowA10PreMassa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowA10TEspera2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowA10SetPoint, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowA10TEspera1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowHisterese10, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabAlame11.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.Panel10.SuspendLayout()
        CType(Me.nUpDowA11PreMassa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowA11TEspera2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowA11SetPoint, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowA11TEspera1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowHisterese11, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabAlame12.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        Me.Panel11.SuspendLayout()
        CType(Me.nUpDowA12PreMassa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowA12TEspera2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowA12SetPoint, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowA12TEspera1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowHisterese12, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabAlame13.SuspendLayout()
        Me.GroupBox16.SuspendLayout()
        Me.Panel12.SuspendLayout()
        CType(Me.nUpDowA13PreMassa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowA13TEspera2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowA13SetPoint, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowA13TEspera1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowHisterese13, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabAlarme14.SuspendLayout()
        Me.GroupBox17.SuspendLayout()
        Me.Panel13.SuspendLayout()
        CType(Me.nUpDowA14PreMassa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowA14TEspera2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowA14SetPoint, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowA14TEspera1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowHisterese14, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabAlarme15.SuspendLayout()
        Me.GroupBox18.SuspendLayout()
        Me.Panel14.SuspendLayout()
        CType(Me.nUpDowA15PreMassa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowA15TEspera2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowA15SetPoint, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowA15TEspera1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowHisterese15, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabAlarme16.SuspendLayout()
        Me.GroupBox19.SuspendLayout()
        Me.Panel15.SuspendLayout()
        CType(Me.nUpDowA16PreMassa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowA16TEspera2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowA16SetPoint, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowA16TEspera1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDowHisterese16, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabTara.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        CType(Me.VbWidgetWin1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.VbStatusBalTarada, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabAmostragem.SuspendLayout()
        Me.GroupBox20.SuspendLayout()
        CType(Me.errProvTextoIndicativo, System.ComponentModel.ISupportInitialize).BeginInit()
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
        'tabWCC201
        '
        Me.tabWCC201.Controls.Add(Me.tabEntrada)
        Me.tabWCC201.Controls.Add(Me.tabRetrans)
        Me.tabWCC201.Controls.Add(Me.tabAlarmes)
        Me.tabWCC201.Controls.Add(Me.tabTara)
        Me.tabWCC201.Controls.Add(Me.tabAmostragem)
        Me.tabWCC201.Location = New System.Drawing.Point(3, 3)
        Me.tabWCC201.Name = "tabWCC201"
        Me.tabWCC201.SelectedIndex = 0
        Me.tabWCC201.Size = New System.Drawing.Size(590, 435)
        Me.tabWCC201.TabIndex = 4
        '
        'tabEntrada
        '
        Me.tabEntrada.Controls.Add(Me.panelConfigCanal)
        Me.tabEntrada.Location = New System.Drawing.Point(4, 22)
        Me.tabEntrada.Name = "tabEntrada"
        Me.tabEntrada.Padding = New System.Windows.Forms.Padding(3)
        Me.tabEntrada.Size = New System.Drawing.Size(582, 409)
        Me.tabEntrada.TabIndex = 0
        Me.tabEntrada.Text = "Configuração"
        Me.tabEntrada.UseVisualStyleBackColor = True
        '
        'panelConfigCanal
        '
        Me.panelConfigCanal.BackColor = System.Drawing.Color.White
        Me.panelConfigCanal.Controls.Add(Me.GroupBox21)
        Me.panelConfigCanal.Controls.Add(Me.GroupBox4)
        Me.panelConfigCanal.Controls.Add(Me.gbTempUnidades)
        Me.panelConfigCanal.Controls.Add(Me.gbFiltro)
        Me.panelConfigCanal.Controls.Add(Me.fraInput)
        Me.panelConfigCanal.Location = New System.Drawing.Point(3, 6)
        Me.panelConfigCanal.Name = "panelConfigCanal"
        Me.panelConfigCanal.Size = New System.Drawing.Size(550, 375)
        Me.panelConfigCanal.TabIndex = 38
        '
        'GroupBox21
        '
        Me.GroupBox21.BackColor = System.Drawing.Color.White
        Me.GroupBox21.Controls.Add(Me.cmbSSR)
        Me.GroupBox21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox21.Location = New System.Drawing.Point(18, 164)
        Me.GroupBox21.Name = "GroupBox21"
        Me.GroupBox21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox21.Size = New System.Drawing.Size(169, 77)
        Me.GroupBox21.TabIndex = 41
        Me.GroupBox21.TabStop = False
        Me.GroupBox21.Text = "Rele de Estado Sólido"
        '
        'cmbSSR
        '
        Me.cmbSSR.BackColor = System.Drawing.SystemColors.Window
        Me.cmbSSR.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbSSR.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbSSR.Items.AddRange(New Object() {"NO (Open)", "NC (Closed)"})
        Me.cmbSSR.Location = New System.Drawing.Point(16, 34)
        Me.cmbSSR.Name = "cmbSSR"
        Me.cmbSSR.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbSSR.Size = New System.Drawing.Size(132, 21)
        Me.cmbSSR.TabIndex = 36
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.nUDPesoInstavel)
        Me.GroupBox4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox4.Location = New System.Drawing.Point(18, 86)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(169, 72)
        Me.GroupBox4.TabIndex = 40
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Peso Instável (g)"
        '
        'nUDPesoInstavel
        '
        Me.nUDPesoInstavel.Location = New System.Drawing.Point(16, 30)
        Me.nUDPesoInstavel.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUDPesoInstavel.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUDPesoInstavel.Name = "nUDPesoInstavel"
        Me.nUDPesoInstavel.Size = New System.Drawing.Size(132, 20)
        Me.nUDPesoInstavel.TabIndex = 26
        '
        'gbTempUnidades
        '
        Me.gbTempUnidades.Controls.Add(Me.optTempK)
        Me.gbTempUnidades.Controls.Add(Me.optTempF)
        Me.gbTempUnidades.Controls.Add(Me.optTempC)
        Me.gbTempUnidades.ForeColor = System.Drawing.SystemColors.ControlText
        Me.gbTempUnidades.Location = New System.Drawing.Point(193, 86)
        Me.gbTempUnidades.Name = "gbTempUnidades"
        Me.gbTempUnidades.Size = New System.Drawing.Size(169, 72)
        Me.gbTempUnidades.TabIndex = 35
        Me.gbTempUnidades.TabStop = False
        Me.gbTempUnidades.Text = "Temp Unidades"
        '
        'optTempK
        '
        Me.optTempK.AutoSize = True
        Me.optTempK.Location = New System.Drawing.Point(106, 31)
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
        Me.optTempF.Location = New System.Drawing.Point(63, 31)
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
        Me.optTempC.Location = New System.Drawing.Point(16, 31)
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
        Me.gbFiltro.Location = New System.Drawing.Point(193, 4)
        Me.gbFiltro.Name = "gbFiltro"
        Me.gbFiltro.Size = New System.Drawing.Size(169, 76)
        Me.gbFiltro.TabIndex = 34
        Me.gbFiltro.TabStop = False
        Me.gbFiltro.Text = "Filtro Entrada - nº Amostras"
        '
        'nUDFiltroEntrada
        '
        Me.nUDFiltroEntrada.Location = New System.Drawing.Point(16, 33)
        Me.nUDFiltroEntrada.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nUDFiltroEntrada.Name = "nUDFiltroEntrada"
        Me.nUDFiltroEntrada.Size = New System.Drawing.Size(122, 20)
        Me.nUDFiltroEntrada.TabIndex = 26
        Me.nUDFiltroEntrada.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'fraInput
        '
        Me.fraInput.BackColor = System.Drawing.Color.White
        Me.fraInput.Controls.Add(Me.cmbReleAss)
        Me.fraInput.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraInput.Location = New System.Drawing.Point(18, 3)
        Me.fraInput.Name = "fraInput"
        Me.fraInput.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraInput.Size = New System.Drawing.Size(169, 77)
        Me.fraInput.TabIndex = 15
        Me.fraInput.TabStop = False
        Me.fraInput.Text = "Associar Rele"
        '
        'cmbReleAss
        '
        Me.cmbReleAss.BackColor = System.Drawing.SystemColors.Window
        Me.cmbReleAss.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbReleAss.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbReleAss.Location = New System.Drawing.Point(16, 34)
        Me.cmbReleAss.Name = "cmbReleAss"
        Me.cmbReleAss.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbReleAss.Size = New System.Drawing.Size(132, 21)
        Me.cmbReleAss.TabIndex = 36
        '
        'tabRetrans
        '
        Me.tabRetrans.Controls.Add(Me.gbTipoRetransmissao1)
        Me.tabRetrans.Location = New System.Drawing.Point(4, 22)
        Me.tabRetrans.Name = "tabRetrans"
        Me.tabRetrans.Padding = New System.Windows.Forms.Padding(3)
        Me.tabRetrans.Size = New System.Drawing.Size(582, 409)
        Me.tabRetrans.TabIndex = 3
        Me.tabRetrans.Text = "Retransmissão"
        Me.tabRetrans.UseVisualStyleBackColor = True
        '
        'gbTipoRetransmissao1
        '
        Me.gbTipoRetransmissao1.Controls.Add(Me.nUpDwnLLow1)
        Me.gbTipoRetransmissao1.Controls.Add(Me.nUpDwnLHigh1)
        Me.gbTipoRetransmissao1.Controls.Add(Me.lblTRLow)
        Me.gbTipoRetransmissao1.Controls.Add(Me.lblTRHigh)
        Me.gbTipoRetransmissao1.Controls.Add(Me.cmbTRReferencia1)
        Me.gbTipoRetransmissao1.Controls.Add(Me.cmbTRFaixa1)
        Me.gbTipoRetransmissao1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.gbTipoRetransmissao1.Location = New System.Drawing.Point(6, 6)
        Me.gbTipoRetransmissao1.Name = "gbTipoRetransmissao1"
        Me.gbTipoRetransmissao1.Size = New System.Drawing.Size(154, 195)
        Me.gbTipoRetransmissao1.TabIndex = 15
        Me.gbTipoRetransmissao1.TabStop = False
        Me.gbTipoRetransmissao1.Text = "Tipo Retransmissão"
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
        'tabAlarmes
        '
        Me.tabAlarmes.Controls.Add(Me.tabAlarmesDetalhes)
        Me.tabAlarmes.Location = New System.Drawing.Point(4, 22)
        Me.tabAlarmes.Name = "tabAlarmes"
        Me.tabAlarmes.Padding = New System.Windows.Forms.Padding(3)
        Me.tabAlarmes.Size = New System.Drawing.Size(582, 409)
        Me.tabAlarmes.TabIndex = 5
        Me.tabAlarmes.Text = "Alarmes"
        Me.tabAlarmes.UseVisualStyleBackColor = True
        '
        'tabAlarmesDetalhes
        '
        Me.tabAlarmesDetalhes.Controls.Add(Me.tabAlame1)
        Me.tabAlarmesDetalhes.Controls.Add(Me.tabAlame2)
        Me.tabAlarmesDetalhes.Controls.Add(Me.tabAlame3)
        Me.tabAlarmesDetalhes.Controls.Add(Me.tabAlame4)
        Me.tabAlarmesDetalhes.Controls.Add(Me.tabAlame5)
        Me.tabAlarmesDetalhes.Controls.Add(Me.tabAlame6)
        Me.tabAlarmesDetalhes.Controls.Add(Me.tabAlame7)
        Me.tabAlarmesDetalhes.Controls.Add(Me.tabAlame8)
        Me.tabAlarmesDetalhes.Controls.Add(Me.tabAlame9)
        Me.tabAlarmesDetalhes.Controls.Add(Me.tabAlame10)
        Me.tabAlarmesDetalhes.Controls.Add(Me.tabAlame11)
        Me.tabAlarmesDetalhes.Controls.Add(Me.tabAlame12)
        Me.tabAlarmesDetalhes.Controls.Add(Me.tabAlame13)
        Me.tabAlarmesDetalhes.Controls.Add(Me.tabAlarme14)
        Me.tabAlarmesDetalhes.Controls.Add(Me.tabAlarme15)
        Me.tabAlarmesDetalhes.Controls.Add(Me.tabAlarme16)
        Me.tabAlarmesDetalhes.Location = New System.Drawing.Point(6, 6)
        Me.tabAlarmesDetalhes.Name = "tabAlarmesDetalhes"
        Me.tabAlarmesDetalhes.SelectedIndex = 0
        Me.tabAlarmesDetalhes.Size = New System.Drawing.Size(559, 387)
        Me.tabAlarmesDetalhes.TabIndex = 0
        '
        'tabAlame1
        '
        Me.tabAlame1.Controls.Add(Me.gbAlarme1)
        Me.tabAlame1.Location = New System.Drawing.Point(4, 22)
        Me.tabAlame1.Name = "tabAlame1"
        Me.tabAlame1.Padding = New System.Windows.Forms.Padding(3)
        Me.tabAlame1.Size = New System.Drawing.Size(551, 361)
        Me.tabAlame1.TabIndex = 0
        Me.tabAlame1.Text = "Alarme 1"
        Me.tabAlame1.UseVisualStyleBackColor = True
        '
        'gbAlarme1
        '
        Me.gbAlarme1.Controls.Add(Me.picAlarm)
        Me.gbAlarme1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.gbAlarme1.Location = New System.Drawing.Point(18, 21)
        Me.gbAlarme1.Name = "gbAlarme1"
        Me.gbAlarme1.Size = New System.Drawing.Size(271, 224)
        Me.gbAlarme1.TabIndex = 32
        Me.gbAlarme1.TabStop = False
        Me.gbAlarme1.Text = "Configuração"
        '
        'picAlarm
        '
        Me.picAlarm.BackColor = System.Drawing.Color.White
        Me.picAlarm.Controls.Add(Me.nUpDowA1PreMassa)
        Me.picAlarm.Controls.Add(Me.Label88)
        Me.picAlarm.Controls.Add(Me.nUpDowA1TEspera2)
        Me.picAlarm.Controls.Add(Me.Label6)
        Me.picAlarm.Controls.Add(Me.nUpDowA1SetPoint)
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
        Me.picAlarm.Size = New System.Drawing.Size(245, 199)
        Me.picAlarm.TabIndex = 29
        Me.picAlarm.TabStop = True
        '
        'nUpDowA1PreMassa
        '
        Me.nUpDowA1PreMassa.Location = New System.Drawing.Point(83, 161)
        Me.nUpDowA1PreMassa.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowA1PreMassa.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowA1PreMassa.Name = "nUpDowA1PreMassa"
        Me.nUpDowA1PreMassa.Size = New System.Drawing.Size(143, 20)
        Me.nUpDowA1PreMassa.TabIndex = 1001
        '
        'Label88
        '
        Me.Label88.AutoSize = True
        Me.Label88.Location = New System.Drawing.Point(4, 163)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(60, 13)
        Me.Label88.TabIndex = 1002
        Me.Label88.Text = "Pré Massa:"
        '
        'nUpDowA1TEspera2
        '
        Me.nUpDowA1TEspera2.Location = New System.Drawing.Point(82, 102)
        Me.nUpDowA1TEspera2.Name = "nUpDowA1TEspera2"
        Me.nUpDowA1TEspera2.Size = New System.Drawing.Size(143, 20)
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
        'nUpDowA1SetPoint
        '
        Me.nUpDowA1SetPoint.Location = New System.Drawing.Point(82, 131)
        Me.nUpDowA1SetPoint.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowA1SetPoint.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowA1SetPoint.Name = "nUpDowA1SetPoint"
        Me.nUpDowA1SetPoint.Size = New System.Drawing.Size(143, 20)
        Me.nUpDowA1SetPoint.TabIndex = 11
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
        Me.nUpDowA1TEspera1.Name = "nUpDowA1TEspera1"
        Me.nUpDowA1TEspera1.Size = New System.Drawing.Size(143, 20)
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
        Me.nUpDowHisterese1.Size = New System.Drawing.Size(143, 20)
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
        Me.cmbAlarme1.Size = New System.Drawing.Size(143, 21)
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
        'tabAlame2
        '
        Me.tabAlame2.Controls.Add(Me.GroupBox1)
        Me.tabAlame2.Location = New System.Drawing.Point(4, 22)
        Me.tabAlame2.Name = "tabAlame2"
        Me.tabAlame2.Size = New System.Drawing.Size(551, 361)
        Me.tabAlame2.TabIndex = 1
        Me.tabAlame2.Text = "Alarme 2"
        Me.tabAlame2.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Panel1)
        Me.GroupBox1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.GroupBox1.Location = New System.Drawing.Point(18, 21)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(205, 220)
        Me.GroupBox1.TabIndex = 33
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Configuração"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.nUpDowA2PreMassa)
        Me.Panel1.Controls.Add(Me.Label89)
        Me.Panel1.Controls.Add(Me.nUpDowA2TEspera2)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.nUpDowA2SetPoint)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.nUpDowA2TEspera1)
        Me.Panel1.Controls.Add(Me.Label15)
        Me.Panel1.Controls.Add(Me.nUpDowHisterese2)
        Me.Panel1.Controls.Add(Me.Label16)
        Me.Panel1.Controls.Add(Me.cmbAlarme2)
        Me.Panel1.Controls.Add(Me.Label17)
        Me.Panel1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Panel1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Panel1.Location = New System.Drawing.Point(15, 19)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Panel1.Size = New System.Drawing.Size(181, 195)
        Me.Panel1.TabIndex = 29
        Me.Panel1.TabStop = True
        '
        'nUpDowA2PreMassa
        '
        Me.nUpDowA2PreMassa.Location = New System.Drawing.Point(82, 162)
        Me.nUpDowA2PreMassa.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowA2PreMassa.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowA2PreMassa.Name = "nUpDowA2PreMassa"
        Me.nUpDowA2PreMassa.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA2PreMassa.TabIndex = 1003
        '
        'Label89
        '
        Me.Label89.AutoSize = True
        Me.Label89.Location = New System.Drawing.Point(3, 164)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(60, 13)
        Me.Label89.TabIndex = 1004
        Me.Label89.Text = "Pré Massa:"
        '
        'nUpDowA2TEspera2
        '
        Me.nUpDowA2TEspera2.Location = New System.Drawing.Point(82, 102)
        Me.nUpDowA2TEspera2.Name = "nUpDowA2TEspera2"
        Me.nUpDowA2TEspera2.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA2TEspera2.TabIndex = 23
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 104)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(52, 13)
        Me.Label2.TabIndex = 24
        Me.Label2.Text = "Tempo 2:"
        '
        'nUpDowA2SetPoint
        '
        Me.nUpDowA2SetPoint.Location = New System.Drawing.Point(82, 131)
        Me.nUpDowA2SetPoint.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowA2SetPoint.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowA2SetPoint.Name = "nUpDowA2SetPoint"
        Me.nUpDowA2SetPoint.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA2SetPoint.TabIndex = 11
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(3, 133)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(53, 13)
        Me.Label4.TabIndex = 22
        Me.Label4.Text = "Set Point:"
        '
        'nUpDowA2TEspera1
        '
        Me.nUpDowA2TEspera1.Location = New System.Drawing.Point(82, 72)
        Me.nUpDowA2TEspera1.Name = "nUpDowA2TEspera1"
        Me.nUpDowA2TEspera1.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA2TEspera1.TabIndex = 1000
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(3, 74)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(52, 13)
        Me.Label15.TabIndex = 21
        Me.Label15.Text = "Tempo 1:"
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
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(3, 43)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(54, 13)
        Me.Label16.TabIndex = 20
        Me.Label16.Text = "Histerese:"
        '
        'cmbAlarme2
        '
        Me.cmbAlarme2.BackColor = System.Drawing.SystemColors.Window
        Me.cmbAlarme2.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbAlarme2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbAlarme2.Location = New System.Drawing.Point(82, 9)
        Me.cmbAlarme2.Name = "cmbAlarme2"
        Me.cmbAlarme2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbAlarme2.Size = New System.Drawing.Size(84, 21)
        Me.cmbAlarme2.TabIndex = 8
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(3, 12)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(70, 13)
        Me.Label17.TabIndex = 19
        Me.Label17.Text = "Cond Alarme:"
        '
        'tabAlame3
        '
        Me.tabAlame3.Controls.Add(Me.GroupBox5)
        Me.tabAlame3.Location = New System.Drawing.Point(4, 22)
        Me.tabAlame3.Name = "tabAlame3"
        Me.tabAlame3.Size = New System.Drawing.Size(551, 361)
        Me.tabAlame3.TabIndex = 2
        Me.tabAlame3.Text = "Alarme 3"
        Me.tabAlame3.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Panel2)
        Me.GroupBox5.ForeColor = System.Drawing.SystemColors.InfoText
        Me.GroupBox5.Location = New System.Drawing.Point(18, 21)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(205, 214)
        Me.GroupBox5.TabIndex = 34
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Configuração"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.White
        Me.Panel2.Controls.Add(Me.nUpDowA3PreMassa)
        Me.Panel2.Controls.Add(Me.Label90)
        Me.Panel2.Controls.Add(Me.nUpDowA3TEspera2)
        Me.Panel2.Controls.Add(Me.Label18)
        Me.Panel2.Controls.Add(Me.nUpDowA3SetPoint)
        Me.Panel2.Controls.Add(Me.Label19)
        Me.Panel2.Controls.Add(Me.nUpDowA3TEspera1)
        Me.Panel2.Controls.Add(Me.Label20)
        Me.Panel2.Controls.Add(Me.nUpDowHisterese3)
        Me.Panel2.Controls.Add(Me.Label21)
        Me.Panel2.Controls.Add(Me.cmbAlarme3)
        Me.Panel2.Controls.Add(Me.Label22)
        Me.Panel2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Panel2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Panel2.Location = New System.Drawing.Point(15, 19)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Panel2.Size = New System.Drawing.Size(181, 189)
        Me.Panel2.TabIndex = 29
        Me.Panel2.TabStop = True
        '
        'nUpDowA3PreMassa
        '
        Me.nUpDowA3PreMassa.Location = New System.Drawing.Point(82, 159)
        Me.nUpDowA3PreMassa.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowA3PreMassa.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowA3PreMassa.Name = "nUpDowA3PreMassa"
        Me.nUpDowA3PreMassa.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA3PreMassa.TabIndex = 1003
        '
        'Label90
        '
        Me.Label90.AutoSize = True
        Me.Label90.Location = New System.Drawing.Point(3, 161)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(60, 13)
        Me.Label90.TabIndex = 1004
        Me.Label90.Text = "Pré Massa:"
        '
        'nUpDowA3TEspera2
        '
        Me.nUpDowA3TEspera2.Location = New System.Drawing.Point(82, 102)
        Me.nUpDowA3TEspera2.Name = "nUpDowA3TEspera2"
        Me.nUpDowA3TEspera2.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA3TEspera2.TabIndex = 23
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(3, 104)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(52, 13)
        Me.Label18.TabIndex = 24
        Me.Label18.Text = "Tempo 2:"
        '
        'nUpDowA3SetPoint
        '
        Me.nUpDowA3SetPoint.Location = New System.Drawing.Point(82, 131)
        Me.nUpDowA3SetPoint.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowA3SetPoint.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowA3SetPoint.Name = "nUpDowA3SetPoint"
        Me.nUpDowA3SetPoint.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA3SetPoint.TabIndex = 11
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(3, 133)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(53, 13)
        Me.Label19.TabIndex = 22
        Me.Label19.Text = "Set Point:"
        '
        'nUpDowA3TEspera1
        '
        Me.nUpDowA3TEspera1.Location = New System.Drawing.Point(82, 72)
        Me.nUpDowA3TEspera1.Name = "nUpDowA3TEspera1"
        Me.nUpDowA3TEspera1.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA3TEspera1.TabIndex = 1000
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(3, 74)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(52, 13)
        Me.Label20.TabIndex = 21
        Me.Label20.Text = "Tempo 1:"
        '
        'nUpDowHisterese3
        '
        Me.nUpDowHisterese3.Location = New System.Drawing.Point(82, 41)
        Me.nUpDowHisterese3.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowHisterese3.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowHisterese3.Name = "nUpDowHisterese3"
        Me.nUpDowHisterese3.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowHisterese3.TabIndex = 8
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(3, 43)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(54, 13)
        Me.Label21.TabIndex = 20
        Me.Label21.Text = "Histerese:"
        '
        'cmbAlarme3
        '
        Me.cmbAlarme3.BackColor = System.Drawing.SystemColors.Window
        Me.cmbAlarme3.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbAlarme3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbAlarme3.Location = New System.Drawing.Point(82, 9)
        Me.cmbAlarme3.Name = "cmbAlarme3"
        Me.cmbAlarme3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbAlarme3.Size = New System.Drawing.Size(84, 21)
        Me.cmbAlarme3.TabIndex = 8
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(3, 12)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(70, 13)
        Me.Label22.TabIndex = 19
        Me.Label22.Text = "Cond Alarme:"
        '
        'tabAlame4
        '
        Me.tabAlame4.Controls.Add(Me.GroupBox7)
        Me.tabAlame4.Location = New System.Drawing.Point(4, 22)
        Me.tabAlame4.Name = "tabAlame4"
        Me.tabAlame4.Size = New System.Drawing.Size(551, 361)
        Me.tabAlame4.TabIndex = 3
        Me.tabAlame4.Text = "Alarme 4"
        Me.tabAlame4.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.Panel3)
        Me.GroupBox7.ForeColor = System.Drawing.SystemColors.InfoText
        Me.GroupBox7.Location = New System.Drawing.Point(18, 21)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(205, 215)
        Me.GroupBox7.TabIndex = 34
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Configuração"
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.White
        Me.Panel3.Controls.Add(Me.nUpDowA4PreMassa)
        Me.Panel3.Controls.Add(Me.Label91)
        Me.Panel3.Controls.Add(Me.nUpDowA4TEspera2)
        Me.Panel3.Controls.Add(Me.Label23)
        Me.Panel3.Controls.Add(Me.nUpDowA4SetPoint)
        Me.Panel3.Controls.Add(Me.Label24)
        Me.Panel3.Controls.Add(Me.nUpDowA4TEspera1)
        Me.Panel3.Controls.Add(Me.Label25)
        Me.Panel3.Controls.Add(Me.nUpDowHisterese4)
        Me.Panel3.Controls.Add(Me.Label26)
        Me.Panel3.Controls.Add(Me.cmbAlarme4)
        Me.Panel3.Controls.Add(Me.Label27)
        Me.Panel3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Panel3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Panel3.Location = New System.Drawing.Point(15, 19)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Panel3.Size = New System.Drawing.Size(181, 190)
        Me.Panel3.TabIndex = 29
        Me.Panel3.TabStop = True
        '
        'nUpDowA4PreMassa
        '
        Me.nUpDowA4PreMassa.Location = New System.Drawing.Point(82, 160)
        Me.nUpDowA4PreMassa.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowA4PreMassa.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowA4PreMassa.Name = "nUpDowA4PreMassa"
        Me.nUpDowA4PreMassa.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA4PreMassa.TabIndex = 1003
        '
        'Label91
        '
        Me.Label91.AutoSize = True
        Me.Label91.Location = New System.Drawing.Point(3, 162)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(60, 13)
        Me.Label91.TabIndex = 1004
        Me.Label91.Text = "Pré Massa:"
        '
        'nUpDowA4TEspera2
        '
        Me.nUpDowA4TEspera2.Location = New System.Drawing.Point(82, 102)
        Me.nUpDowA4TEspera2.Name = "nUpDowA4TEspera2"
        Me.nUpDowA4TEspera2.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA4TEspera2.TabIndex = 23
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(3, 104)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(52, 13)
        Me.Label23.TabIndex = 24
        Me.Label23.Text = "Tempo 2:"
        '
        'nUpDowA4SetPoint
        '
        Me.nUpDowA4SetPoint.Location = New System.Drawing.Point(82, 131)
        Me.nUpDowA4SetPoint.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowA4SetPoint.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowA4SetPoint.Name = "nUpDowA4SetPoint"
        Me.nUpDowA4SetPoint.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA4SetPoint.TabIndex = 11
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(3, 133)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(53, 13)
        Me.Label24.TabIndex = 22
        Me.Label24.Text = "Set Point:"
        '
        'nUpDowA4TEspera1
        '
        Me.nUpDowA4TEspera1.Location = New System.Drawing.Point(82, 72)
        Me.nUpDowA4TEspera1.Name = "nUpDowA4TEspera1"
        Me.nUpDowA4TEspera1.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA4TEspera1.TabIndex = 1000
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(3, 74)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(52, 13)
        Me.Label25.TabIndex = 21
        Me.Label25.Text = "Tempo 1:"
        '
        'nUpDowHisterese4
        '
        Me.nUpDowHisterese4.Location = New System.Drawing.Point(82, 41)
        Me.nUpDowHisterese4.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowHisterese4.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowHisterese4.Name = "nUpDowHisterese4"
        Me.nUpDowHisterese4.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowHisterese4.TabIndex = 8
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(3, 43)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(54, 13)
        Me.Label26.TabIndex = 20
        Me.Label26.Text = "Histerese:"
        '
        'cmbAlarme4
        '
        Me.cmbAlarme4.BackColor = System.Drawing.SystemColors.Window
        Me.cmbAlarme4.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbAlarme4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbAlarme4.Location = New System.Drawing.Point(82, 9)
        Me.cmbAlarme4.Name = "cmbAlarme4"
        Me.cmbAlarme4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbAlarme4.Size = New System.Drawing.Size(84, 21)
        Me.cmbAlarme4.TabIndex = 8
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(3, 12)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(70, 13)
        Me.Label27.TabIndex = 19
        Me.Label27.Text = "Cond Alarme:"
        '
        'tabAlame5
        '
        Me.tabAlame5.Controls.Add(Me.GroupBox8)
        Me.tabAlame5.Location = New System.Drawing.Point(4, 22)
        Me.tabAlame5.Name = "tabAlame5"
        Me.tabAlame5.Size = New System.Drawing.Size(551, 361)
        Me.tabAlame5.TabIndex = 4
        Me.tabAlame5.Text = "Alarme 5"
        Me.tabAlame5.UseVisualStyleBackColor = True
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.Panel4)
        Me.GroupBox8.ForeColor = System.Drawing.SystemColors.InfoText
        Me.GroupBox8.Location = New System.Drawing.Point(18, 21)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(205, 212)
        Me.GroupBox8.TabIndex = 34
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Configuração"
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.White
        Me.Panel4.Controls.Add(Me.nUpDowA5PreMassa)
        Me.Panel4.Controls.Add(Me.Label92)
        Me.Panel4.Controls.Add(Me.nUpDowA5TEspera2)
        Me.Panel4.Controls.Add(Me.Label28)
        Me.Panel4.Controls.Add(Me.nUpDowA5SetPoint)
        Me.Panel4.Controls.Add(Me.Label29)
        Me.Panel4.Controls.Add(Me.nUpDowA5TEspera1)
        Me.Panel4.Controls.Add(Me.Label30)
        Me.Panel4.Controls.Add(Me.nUpDowHisterese5)
        Me.Panel4.Controls.Add(Me.Label31)
        Me.Panel4.Controls.Add(Me.cmbAlarme5)
        Me.Panel4.Controls.Add(Me.Label32)
        Me.Panel4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Panel4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Panel4.Location = New System.Drawing.Point(15, 19)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Panel4.Size = New System.Drawing.Size(181, 187)
        Me.Panel4.TabIndex = 29
        Me.Panel4.TabStop = True
        '
        'nUpDowA5PreMassa
        '
        Me.nUpDowA5PreMassa.Location = New System.Drawing.Point(82, 157)
        Me.nUpDowA5PreMassa.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowA5PreMassa.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowA5PreMassa.Name = "nUpDowA5PreMassa"
        Me.nUpDowA5PreMassa.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA5PreMassa.TabIndex = 1003
        '
        'Label92
        '
        Me.Label92.AutoSize = True
        Me.Label92.Location = New System.Drawing.Point(3, 159)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(60, 13)
        Me.Label92.TabIndex = 1004
        Me.Label92.Text = "Pré Massa:"
        '
        'nUpDowA5TEspera2
        '
        Me.nUpDowA5TEspera2.Location = New System.Drawing.Point(82, 102)
        Me.nUpDowA5TEspera2.Name = "nUpDowA5TEspera2"
        Me.nUpDowA5TEspera2.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA5TEspera2.TabIndex = 23
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(3, 104)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(52, 13)
        Me.Label28.TabIndex = 24
        Me.Label28.Text = "Tempo 2:"
        '
        'nUpDowA5SetPoint
        '
        Me.nUpDowA5SetPoint.Location = New System.Drawing.Point(82, 131)
        Me.nUpDowA5SetPoint.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowA5SetPoint.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowA5SetPoint.Name = "nUpDowA5SetPoint"
        Me.nUpDowA5SetPoint.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA5SetPoint.TabIndex = 11
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(3, 133)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(53, 13)
        Me.Label29.TabIndex = 22
        Me.Label29.Text = "Set Point:"
        '
        'nUpDowA5TEspera1
        '
        Me.nUpDowA5TEspera1.Location = New System.Drawing.Point(82, 72)
        Me.nUpDowA5TEspera1.Name = "nUpDowA5TEspera1"
        Me.nUpDowA5TEspera1.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA5TEspera1.TabIndex = 1000
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(3, 74)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(52, 13)
        Me.Label30.TabIndex = 21
        Me.Label30.Text = "Tempo 1:"
        '
        'nUpDowHisterese5
        '
        Me.nUpDowHisterese5.Location = New System.Drawing.Point(82, 41)
        Me.nUpDowHisterese5.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowHisterese5.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowHisterese5.Name = "nUpDowHisterese5"
        Me.nUpDowHisterese5.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowHisterese5.TabIndex = 8
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(3, 43)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(54, 13)
        Me.Label31.TabIndex = 20
        Me.Label31.Text = "Histerese:"
        '
        'cmbAlarme5
        '
        Me.cmbAlarme5.BackColor = System.Drawing.SystemColors.Window
        Me.cmbAlarme5.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbAlarme5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbAlarme5.Location = New System.Drawing.Point(82, 9)
        Me.cmbAlarme5.Name = "cmbAlarme5"
        Me.cmbAlarme5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbAlarme5.Size = New System.Drawing.Size(84, 21)
        Me.cmbAlarme5.TabIndex = 8
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(3, 12)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(70, 13)
        Me.Label32.TabIndex = 19
        Me.Label32.Text = "Cond Alarme:"
        '
        'tabAlame6
        '
        Me.tabAlame6.Controls.Add(Me.GroupBox9)
        Me.tabAlame6.Location = New System.Drawing.Point(4, 22)
        Me.tabAlame6.Name = "tabAlame6"
        Me.tabAlame6.Size = New System.Drawing.Size(551, 361)
        Me.tabAlame6.TabIndex = 5
        Me.tabAlame6.Text = "Alarme 6"
        Me.tabAlame6.UseVisualStyleBackColor = True
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.Panel5)
        Me.GroupBox9.ForeColor = System.Drawing.SystemColors.InfoText
        Me.GroupBox9.Location = New System.Drawing.Point(18, 21)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(205, 212)
        Me.GroupBox9.TabIndex = 34
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Configuração"
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.White
        Me.Panel5.Controls.Add(Me.nUpDowA6PreMassa)
        Me.Panel5.Controls.Add(Me.Label93)
        Me.Panel5.Controls.Add(Me.nUpDowA6TEspera2)
        Me.Panel5.Controls.Add(Me.Label33)
        Me.Panel5.Controls.Add(Me.nUpDowA6SetPoint)
        Me.Panel5.Controls.Add(Me.Label34)
        Me.Panel5.Controls.Add(Me.nUpDowA6TEspera1)
        Me.Panel5.Controls.Add(Me.Label35)
        Me.Panel5.Controls.Add(Me.nUpDowHisterese6)
        Me.Panel5.Controls.Add(Me.Label36)
        Me.Panel5.Controls.Add(Me.cmbAlarme6)
        Me.Panel5.Controls.Add(Me.Label37)
        Me.Panel5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Panel5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Panel5.Location = New System.Drawing.Point(15, 19)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Panel5.Size = New System.Drawing.Size(181, 187)
        Me.Panel5.TabIndex = 29
        Me.Panel5.TabStop = True
        '
        'nUpDowA6PreMassa
        '
        Me.nUpDowA6PreMassa.Location = New System.Drawing.Point(82, 160)
        Me.nUpDowA6PreMassa.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowA6PreMassa.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowA6PreMassa.Name = "nUpDowA6PreMassa"
        Me.nUpDowA6PreMassa.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA6PreMassa.TabIndex = 1003
        '
        'Label93
        '
        Me.Label93.AutoSize = True
        Me.Label93.Location = New System.Drawing.Point(3, 162)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(60, 13)
        Me.Label93.TabIndex = 1004
        Me.Label93.Text = "Pré Massa:"
        '
        'nUpDowA6TEspera2
        '
        Me.nUpDowA6TEspera2.Location = New System.Drawing.Point(82, 102)
        Me.nUpDowA6TEspera2.Name = "nUpDowA6TEspera2"
        Me.nUpDowA6TEspera2.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA6TEspera2.TabIndex = 23
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(3, 104)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(52, 13)
        Me.Label33.TabIndex = 24
        Me.Label33.Text = "Tempo 2:"
        '
        'nUpDowA6SetPoint
        '
        Me.nUpDowA6SetPoint.Location = New System.Drawing.Point(82, 131)
        Me.nUpDowA6SetPoint.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowA6SetPoint.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowA6SetPoint.Name = "nUpDowA6SetPoint"
        Me.nUpDowA6SetPoint.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA6SetPoint.TabIndex = 11
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(3, 133)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(53, 13)
        Me.Label34.TabIndex = 22
        Me.Label34.Text = "Set Point:"
        '
        'nUpDowA6TEspera1
        '
        Me.nUpDowA6TEspera1.Location = New System.Drawing.Point(82, 72)
        Me.nUpDowA6TEspera1.Name = "nUpDowA6TEspera1"
        Me.nUpDowA6TEspera1.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA6TEspera1.TabIndex = 1000
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(3, 74)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(52, 13)
        Me.Label35.TabIndex = 21
        Me.Label35.Text = "Tempo 1:"
        '
        'nUpDowHisterese6
        '
        Me.nUpDowHisterese6.Location = New System.Drawing.Point(82, 41)
        Me.nUpDowHisterese6.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowHisterese6.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowHisterese6.Name = "nUpDowHisterese6"
        Me.nUpDowHisterese6.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowHisterese6.TabIndex = 8
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(3, 43)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(54, 13)
        Me.Label36.TabIndex = 20
        Me.Label36.Text = "Histerese:"
        '
        'cmbAlarme6
        '
        Me.cmbAlarme6.BackColor = System.Drawing.SystemColors.Window
        Me.cmbAlarme6.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbAlarme6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbAlarme6.Location = New System.Drawing.Point(82, 9)
        Me.cmbAlarme6.Name = "cmbAlarme6"
        Me.cmbAlarme6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbAlarme6.Size = New System.Drawing.Size(84, 21)
        Me.cmbAlarme6.TabIndex = 8
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(3, 12)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(70, 13)
        Me.Label37.TabIndex = 19
        Me.Label37.Text = "Cond Alarme:"
        '
        'tabAlame7
        '
        Me.tabAlame7.Controls.Add(Me.GroupBox10)
        Me.tabAlame7.Location = New System.Drawing.Point(4, 22)
        Me.tabAlame7.Name = "tabAlame7"
        Me.tabAlame7.Size = New System.Drawing.Size(551, 361)
        Me.tabAlame7.TabIndex = 6
        Me.tabAlame7.Text = "Alarme 7"
        Me.tabAlame7.UseVisualStyleBackColor = True
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.Panel6)
        Me.GroupBox10.ForeColor = System.Drawing.SystemColors.InfoText
        Me.GroupBox10.Location = New System.Drawing.Point(18, 21)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(205, 214)
        Me.GroupBox10.TabIndex = 34
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Configuração"
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.White
        Me.Panel6.Controls.Add(Me.nUpDowA7PreMassa)
        Me.Panel6.Controls.Add(Me.Label94)
        Me.Panel6.Controls.Add(Me.nUpDowA7TEspera2)
        Me.Panel6.Controls.Add(Me.Label38)
        Me.Panel6.Controls.Add(Me.nUpDowA7SetPoint)
        Me.Panel6.Controls.Add(Me.Label39)
        Me.Panel6.Controls.Add(Me.nUpDowA7TEspera1)
        Me.Panel6.Controls.Add(Me.Label40)
        Me.Panel6.Controls.Add(Me.nUpDowHisterese7)
        Me.Panel6.Controls.Add(Me.Label41)
        Me.Panel6.Controls.Add(Me.cmbAlarme7)
        Me.Panel6.Controls.Add(Me.Label42)
        Me.Panel6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Panel6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Panel6.Location = New System.Drawing.Point(15, 19)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Panel6.Size = New System.Drawing.Size(181, 189)
        Me.Panel6.TabIndex = 29
        Me.Panel6.TabStop = True
        '
        'nUpDowA7PreMassa
        '
        Me.nUpDowA7PreMassa.Location = New System.Drawing.Point(82, 158)
        Me.nUpDowA7PreMassa.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowA7PreMassa.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowA7PreMassa.Name = "nUpDowA7PreMassa"
        Me.nUpDowA7PreMassa.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA7PreMassa.TabIndex = 1003
        '
        'Label94
        '
        Me.Label94.AutoSize = True
        Me.Label94.Location = New System.Drawing.Point(3, 160)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(60, 13)
        Me.Label94.TabIndex = 1004
        Me.Label94.Text = "Pré Massa:"
        '
        'nUpDowA7TEspera2
        '
        Me.nUpDowA7TEspera2.Location = New System.Drawing.Point(82, 102)
        Me.nUpDowA7TEspera2.Name = "nUpDowA7TEspera2"
        Me.nUpDowA7TEspera2.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA7TEspera2.TabIndex = 23
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(3, 104)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(52, 13)
        Me.Label38.TabIndex = 24
        Me.Label38.Text = "Tempo 2:"
        '
        'nUpDowA7SetPoint
        '
        Me.nUpDowA7SetPoint.Location = New System.Drawing.Point(82, 131)
        Me.nUpDowA7SetPoint.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowA7SetPoint.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowA7SetPoint.Name = "nUpDowA7SetPoint"
        Me.nUpDowA7SetPoint.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA7SetPoint.TabIndex = 11
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(3, 133)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(53, 13)
        Me.Label39.TabIndex = 22
        Me.Label39.Text = "Set Point:"
        '
        'nUpDowA7TEspera1
        '
        Me.nUpDowA7TEspera1.Location = New System.Drawing.Point(82, 72)
        Me.nUpDowA7TEspera1.Name = "nUpDowA7TEspera1"
        Me.nUpDowA7TEspera1.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA7TEspera1.TabIndex = 1000
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(3, 74)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(52, 13)
        Me.Label40.TabIndex = 21
        Me.Label40.Text = "Tempo 1:"
        '
        'nUpDowHisterese7
        '
        Me.nUpDowHisterese7.Location = New System.Drawing.Point(82, 41)
        Me.nUpDowHisterese7.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowHisterese7.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowHisterese7.Name = "nUpDowHisterese7"
        Me.nUpDowHisterese7.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowHisterese7.TabIndex = 8
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(3, 43)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(54, 13)
        Me.Label41.TabIndex = 20
        Me.Label41.Text = "Histerese:"
        '
        'cmbAlarme7
        '
        Me.cmbAlarme7.BackColor = System.Drawing.SystemColors.Window
        Me.cmbAlarme7.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbAlarme7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbAlarme7.Location = New System.Drawing.Point(82, 9)
        Me.cmbAlarme7.Name = "cmbAlarme7"
        Me.cmbAlarme7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbAlarme7.Size = New System.Drawing.Size(84, 21)
        Me.cmbAlarme7.TabIndex = 8
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(3, 12)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(70, 13)
        Me.Label42.TabIndex = 19
        Me.Label42.Text = "Cond Alarme:"
        '
        'tabAlame8
        '
        Me.tabAlame8.Controls.Add(Me.GroupBox11)
        Me.tabAlame8.Location = New System.Drawing.Point(4, 22)
        Me.tabAlame8.Name = "tabAlame8"
        Me.tabAlame8.Size = New System.Drawing.Size(551, 361)
        Me.tabAlame8.TabIndex = 7
        Me.tabAlame8.Text = "Alarme 8"
        Me.tabAlame8.UseVisualStyleBackColor = True
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.Panel7)
        Me.GroupBox11.ForeColor = System.Drawing.SystemColors.InfoText
        Me.GroupBox11.Location = New System.Drawing.Point(18, 21)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(205, 211)
        Me.GroupBox11.TabIndex = 34
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Configuração"
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.White
        Me.Panel7.Controls.Add(Me.nUpDowA8PreMassa)
        Me.Panel7.Controls.Add(Me.Label95)
        Me.Panel7.Controls.Add(Me.nUpDowA8TEspera2)
        Me.Panel7.Controls.Add(Me.Label43)
        Me.Panel7.Controls.Add(Me.nUpDowA8SetPoint)
        Me.Panel7.Controls.Add(Me.Label44)
        Me.Panel7.Controls.Add(Me.nUpDowA8TEspera1)
        Me.Panel7.Controls.Add(Me.Label45)
        Me.Panel7.Controls.Add(Me.nUpDowHisterese8)
        Me.Panel7.Controls.Add(Me.Label46)
        Me.Panel7.Controls.Add(Me.cmbAlarme8)
        Me.Panel7.Controls.Add(Me.Label47)
        Me.Panel7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Panel7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Panel7.Location = New System.Drawing.Point(15, 19)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Panel7.Size = New System.Drawing.Size(181, 186)
        Me.Panel7.TabIndex = 29
        Me.Panel7.TabStop = True
        '
        'nUpDowA8PreMassa
        '
        Me.nUpDowA8PreMassa.Location = New System.Drawing.Point(82, 158)
        Me.nUpDowA8PreMassa.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowA8PreMassa.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowA8PreMassa.Name = "nUpDowA8PreMassa"
        Me.nUpDowA8PreMassa.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA8PreMassa.TabIndex = 1003
        '
        'Label95
        '
        Me.Label95.AutoSize = True
        Me.Label95.Location = New System.Drawing.Point(3, 160)
        Me.Label95.Name = "Label95"
        Me.Label95.Size = New System.Drawing.Size(60, 13)
        Me.Label95.TabIndex = 1004
        Me.Label95.Text = "Pré Massa:"
        '
        'nUpDowA8TEspera2
        '
        Me.nUpDowA8TEspera2.Location = New System.Drawing.Point(82, 102)
        Me.nUpDowA8TEspera2.Name = "nUpDowA8TEspera2"
        Me.nUpDowA8TEspera2.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA8TEspera2.TabIndex = 23
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(3, 104)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(52, 13)
        Me.Label43.TabIndex = 24
        Me.Label43.Text = "Tempo 2:"
        '
        'nUpDowA8SetPoint
        '
        Me.nUpDowA8SetPoint.Location = New System.Drawing.Point(82, 131)
        Me.nUpDowA8SetPoint.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowA8SetPoint.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowA8SetPoint.Name = "nUpDowA8SetPoint"
        Me.nUpDowA8SetPoint.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA8SetPoint.TabIndex = 11
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(3, 133)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(53, 13)
        Me.Label44.TabIndex = 22
        Me.Label44.Text = "Set Point:"
        '
        'nUpDowA8TEspera1
        '
        Me.nUpDowA8TEspera1.Location = New System.Drawing.Point(82, 72)
        Me.nUpDowA8TEspera1.Name = "nUpDowA8TEspera1"
        Me.nUpDowA8TEspera1.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA8TEspera1.TabIndex = 1000
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(3, 74)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(52, 13)
        Me.Label45.TabIndex = 21
        Me.Label45.Text = "Tempo 1:"
        '
        'nUpDowHisterese8
        '
        Me.nUpDowHisterese8.Location = New System.Drawing.Point(82, 41)
        Me.nUpDowHisterese8.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowHisterese8.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowHisterese8.Name = "nUpDowHisterese8"
        Me.nUpDowHisterese8.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowHisterese8.TabIndex = 8
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(3, 43)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(54, 13)
        Me.Label46.TabIndex = 20
        Me.Label46.Text = "Histerese:"
        '
        'cmbAlarme8
        '
        Me.cmbAlarme8.BackColor = System.Drawing.SystemColors.Window
        Me.cmbAlarme8.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbAlarme8.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbAlarme8.Location = New System.Drawing.Point(82, 9)
        Me.cmbAlarme8.Name = "cmbAlarme8"
        Me.cmbAlarme8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbAlarme8.Size = New System.Drawing.Size(84, 21)
        Me.cmbAlarme8.TabIndex = 8
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(3, 12)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(70, 13)
        Me.Label47.TabIndex = 19
        Me.Label47.Text = "Cond Alarme:"
        '
        'tabAlame9
        '
        Me.tabAlame9.Controls.Add(Me.GroupBox12)
        Me.tabAlame9.Location = New System.Drawing.Point(4, 22)
        Me.tabAlame9.Name = "tabAlame9"
        Me.tabAlame9.Size = New System.Drawing.Size(551, 361)
        Me.tabAlame9.TabIndex = 8
        Me.tabAlame9.Text = "Alarme 9"
        Me.tabAlame9.UseVisualStyleBackColor = True
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.Panel8)
        Me.GroupBox12.ForeColor = System.Drawing.SystemColors.InfoText
        Me.GroupBox12.Location = New System.Drawing.Point(18, 21)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(205, 213)
        Me.GroupBox12.TabIndex = 34
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "Configuração"
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.White
        Me.Panel8.Controls.Add(Me.nUpDowA9PreMassa)
        Me.Panel8.Controls.Add(Me.Label96)
        Me.Panel8.Controls.Add(Me.nUpDowA9TEspera2)
        Me.Panel8.Controls.Add(Me.Label48)
        Me.Panel8.Controls.Add(Me.nUpDowA9SetPoint)
        Me.Panel8.Controls.Add(Me.Label49)
        Me.Panel8.Controls.Add(Me.nUpDowA9TEspera1)
        Me.Panel8.Controls.Add(Me.Label50)
        Me.Panel8.Controls.Add(Me.nUpDowHisterese9)
        Me.Panel8.Controls.Add(Me.Label51)
        Me.Panel8.Controls.Add(Me.cmbAlarme9)
        Me.Panel8.Controls.Add(Me.Label52)
        Me.Panel8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Panel8.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Panel8.Location = New System.Drawing.Point(15, 19)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Panel8.Size = New System.Drawing.Size(181, 188)
        Me.Panel8.TabIndex = 29
        Me.Panel8.TabStop = True
        '
        'nUpDowA9PreMassa
        '
        Me.nUpDowA9PreMassa.Location = New System.Drawing.Point(82, 159)
        Me.nUpDowA9PreMassa.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowA9PreMassa.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowA9PreMassa.Name = "nUpDowA9PreMassa"
        Me.nUpDowA9PreMassa.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA9PreMassa.TabIndex = 1003
        '
        'Label96
        '
        Me.Label96.AutoSize = True
        Me.Label96.Location = New System.Drawing.Point(3, 161)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(60, 13)
        Me.Label96.TabIndex = 1004
        Me.Label96.Text = "Pré Massa:"
        '
        'nUpDowA9TEspera2
        '
        Me.nUpDowA9TEspera2.Location = New System.Drawing.Point(82, 102)
        Me.nUpDowA9TEspera2.Name = "nUpDowA9TEspera2"
        Me.nUpDowA9TEspera2.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA9TEspera2.TabIndex = 23
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(3, 104)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(52, 13)
        Me.Label48.TabIndex = 24
        Me.Label48.Text = "Tempo 2:"
        '
        'nUpDowA9SetPoint
        '
        Me.nUpDowA9SetPoint.Location = New System.Drawing.Point(82, 131)
        Me.nUpDowA9SetPoint.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowA9SetPoint.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowA9SetPoint.Name = "nUpDowA9SetPoint"
        Me.nUpDowA9SetPoint.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA9SetPoint.TabIndex = 11
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(3, 133)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(53, 13)
        Me.Label49.TabIndex = 22
        Me.Label49.Text = "Set Point:"
        '
        'nUpDowA9TEspera1
        '
        Me.nUpDowA9TEspera1.Location = New System.Drawing.Point(82, 72)
        Me.nUpDowA9TEspera1.Name = "nUpDowA9TEspera1"
        Me.nUpDowA9TEspera1.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA9TEspera1.TabIndex = 1000
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(3, 74)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(52, 13)
        Me.Label50.TabIndex = 21
        Me.Label50.Text = "Tempo 1:"
        '
        'nUpDowHisterese9
        '
        Me.nUpDowHisterese9.Location = New System.Drawing.Point(82, 41)
        Me.nUpDowHisterese9.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowHisterese9.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowHisterese9.Name = "nUpDowHisterese9"
        Me.nUpDowHisterese9.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowHisterese9.TabIndex = 8
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(3, 43)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(54, 13)
        Me.Label51.TabIndex = 20
        Me.Label51.Text = "Histerese:"
        '
        'cmbAlarme9
        '
        Me.cmbAlarme9.BackColor = System.Drawing.SystemColors.Window
        Me.cmbAlarme9.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbAlarme9.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbAlarme9.Location = New System.Drawing.Point(82, 9)
        Me.cmbAlarme9.Name = "cmbAlarme9"
        Me.cmbAlarme9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbAlarme9.Size = New System.Drawing.Size(84, 21)
        Me.cmbAlarme9.TabIndex = 8
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(3, 12)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(70, 13)
        Me.Label52.TabIndex = 19
        Me.Label52.Text = "Cond Alarme:"
        '
        'tabAlame10
        '
        Me.tabAlame10.Controls.Add(Me.GroupBox13)
        Me.tabAlame10.Location = New System.Drawing.Point(4, 22)
        Me.tabAlame10.Name = "tabAlame10"
        Me.tabAlame10.Size = New System.Drawing.Size(551, 361)
        Me.tabAlame10.TabIndex = 9
        Me.tabAlame10.Text = "Alarme 10"
        Me.tabAlame10.UseVisualStyleBackColor = True
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.Panel9)
        Me.GroupBox13.ForeColor = System.Drawing.SystemColors.InfoText
        Me.GroupBox13.Location = New System.Drawing.Point(18, 21)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(205, 217)
        Me.GroupBox13.TabIndex = 34
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "Configuração"
        '
        'Panel9
        '
        Me.Panel9.BackColor = System.Drawing.Color.White
        Me.Panel9.Controls.Add(Me.nUpDowA10PreMassa)
        Me.Panel9.Controls.Add(Me.Label97)
        Me.Panel9.Controls.Add(Me.nUpDowA10TEspera2)
        Me.Panel9.Controls.Add(Me.Label53)
        Me.Panel9.Controls.Add(Me.nUpDowA10SetPoint)
        Me.Panel9.Controls.Add(Me.Label54)
        Me.Panel9.Controls.Add(Me.nUpDowA10TEspera1)
        Me.Panel9.Controls.Add(Me.Label55)
        Me.Panel9.Controls.Add(Me.nUpDowHisterese10)
        Me.Panel9.Controls.Add(Me.Label56)
        Me.Panel9.Controls.Add(Me.cmbAlarme10)
        Me.Panel9.Controls.Add(Me.Label57)
        Me.Panel9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Panel9.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Panel9.Location = New System.Drawing.Point(15, 19)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Panel9.Size = New System.Drawing.Size(181, 192)
        Me.Panel9.TabIndex = 29
        Me.Panel9.TabStop = True
        '
        'nUpDowA10PreMassa
        '
        Me.nUpDowA10PreMassa.Location = New System.Drawing.Point(82, 159)
        Me.nUpDowA10PreMassa.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowA10PreMassa.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowA10PreMassa.Name = "nUpDowA10PreMassa"
        Me.nUpDowA10PreMassa.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA10PreMassa.TabIndex = 1003
        '
        'Label97
        '
        Me.Label97.AutoSize = True
        Me.Label97.Location = New System.Drawing.Point(3, 161)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(60, 13)
        Me.Label97.TabIndex = 1004
        Me.Label97.Text = "Pré Massa:"
        '
        'nUpDowA10TEspera2
        '
        Me.nUpDowA10TEspera2.Location = New System.Drawing.Point(82, 102)
        Me.nUpDowA10TEspera2.Name = "nUpDowA10TEspera2"
        Me.nUpDowA10TEspera2.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA10TEspera2.TabIndex = 23
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(3, 104)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(52, 13)
        Me.Label53.TabIndex = 24
        Me.Label53.Text = "Tempo 2:"
        '
        'nUpDowA10SetPoint
        '
        Me.nUpDowA10SetPoint.Location = New System.Drawing.Point(82, 131)
        Me.nUpDowA10SetPoint.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowA10SetPoint.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowA10SetPoint.Name = "nUpDowA10SetPoint"
        Me.nUpDowA10SetPoint.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA10SetPoint.TabIndex = 11
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(3, 133)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(53, 13)
        Me.Label54.TabIndex = 22
        Me.Label54.Text = "Set Point:"
        '
        'nUpDowA10TEspera1
        '
        Me.nUpDowA10TEspera1.Location = New System.Drawing.Point(82, 72)
        Me.nUpDowA10TEspera1.Name = "nUpDowA10TEspera1"
        Me.nUpDowA10TEspera1.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA10TEspera1.TabIndex = 1000
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(3, 74)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(52, 13)
        Me.Label55.TabIndex = 21
        Me.Label55.Text = "Tempo 1:"
        '
        'nUpDowHisterese10
        '
        Me.nUpDowHisterese10.Location = New System.Drawing.Point(82, 41)
        Me.nUpDowHisterese10.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowHisterese10.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowHisterese10.Name = "nUpDowHisterese10"
        Me.nUpDowHisterese10.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowHisterese10.TabIndex = 8
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(3, 43)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(54, 13)
        Me.Label56.TabIndex = 20
        Me.Label56.Text = "Histerese:"
        '
        'cmbAlarme10
        '
        Me.cmbAlarme10.BackColor = System.Drawing.SystemColors.Window
        Me.cmbAlarme10.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbAlarme10.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbAlarme10.Location = New System.Drawing.Point(82, 9)
        Me.cmbAlarme10.Name = "cmbAlarme10"
        Me.cmbAlarme10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbAlarme10.Size = New System.Drawing.Size(84, 21)
        Me.cmbAlarme10.TabIndex = 8
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(3, 12)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(70, 13)
        Me.Label57.TabIndex = 19
        Me.Label57.Text = "Cond Alarme:"
        '
        'tabAlame11
        '
        Me.tabAlame11.Controls.Add(Me.GroupBox14)
        Me.tabAlame11.Location = New System.Drawing.Point(4, 22)
        Me.tabAlame11.Name = "tabAlame11"
        Me.tabAlame11.Size = New System.Drawing.Size(551, 361)
        Me.tabAlame11.TabIndex = 10
        Me.tabAlame11.Text = "Alarme 11"
        Me.tabAlame11.UseVisualStyleBackColor = True
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.Panel10)
        Me.GroupBox14.ForeColor = System.Drawing.SystemColors.InfoText
        Me.GroupBox14.Location = New System.Drawing.Point(18, 21)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(205, 215)
        Me.GroupBox14.TabIndex = 34
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "Configuração"
        '
        'Panel10
        '
        Me.Panel10.BackColor = System.Drawing.Color.White
        Me.Panel10.Controls.Add(Me.nUpDowA11PreMassa)
        Me.Panel10.Controls.Add(Me.Label98)
        Me.Panel10.Controls.Add(Me.nUpDowA11TEspera2)
        Me.Panel10.Controls.Add(Me.Label58)
        Me.Panel10.Controls.Add(Me.nUpDowA11SetPoint)
        Me.Panel10.Controls.Add(Me.Label59)
        Me.Panel10.Controls.Add(Me.nUpDowA11TEspera1)
        Me.Panel10.Controls.Add(Me.Label60)
        Me.Panel10.Controls.Add(Me.nUpDowHisterese11)
        Me.Panel10.Controls.Add(Me.Label61)
        Me.Panel10.Controls.Add(Me.cmbAlarme11)
        Me.Panel10.Controls.Add(Me.Label62)
        Me.Panel10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Panel10.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Panel10.Location = New System.Drawing.Point(15, 19)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Panel10.Size = New System.Drawing.Size(181, 190)
        Me.Panel10.TabIndex = 29
        Me.Panel10.TabStop = True
        '
        'nUpDowA11PreMassa
        '
        Me.nUpDowA11PreMassa.Location = New System.Drawing.Point(82, 157)
        Me.nUpDowA11PreMassa.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowA11PreMassa.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowA11PreMassa.Name = "nUpDowA11PreMassa"
        Me.nUpDowA11PreMassa.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA11PreMassa.TabIndex = 1003
        '
        'Label98
        '
        Me.Label98.AutoSize = True
        Me.Label98.Location = New System.Drawing.Point(3, 159)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(60, 13)
        Me.Label98.TabIndex = 1004
        Me.Label98.Text = "Pré Massa:"
        '
        'nUpDowA11TEspera2
        '
        Me.nUpDowA11TEspera2.Location = New System.Drawing.Point(82, 102)
        Me.nUpDowA11TEspera2.Name = "nUpDowA11TEspera2"
        Me.nUpDowA11TEspera2.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA11TEspera2.TabIndex = 23
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(3, 104)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(52, 13)
        Me.Label58.TabIndex = 24
        Me.Label58.Text = "Tempo 2:"
        '
        'nUpDowA11SetPoint
        '
        Me.nUpDowA11SetPoint.Location = New System.Drawing.Point(82, 131)
        Me.nUpDowA11SetPoint.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowA11SetPoint.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowA11SetPoint.Name = "nUpDowA11SetPoint"
        Me.nUpDowA11SetPoint.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA11SetPoint.TabIndex = 11
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Location = New System.Drawing.Point(3, 133)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(53, 13)
        Me.Label59.TabIndex = 22
        Me.Label59.Text = "Set Point:"
        '
        'nUpDowA11TEspera1
        '
        Me.nUpDowA11TEspera1.Location = New System.Drawing.Point(82, 72)
        Me.nUpDowA11TEspera1.Name = "nUpDowA11TEspera1"
        Me.nUpDowA11TEspera1.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA11TEspera1.TabIndex = 1000
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(3, 74)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(52, 13)
        Me.Label60.TabIndex = 21
        Me.Label60.Text = "Tempo 1:"
        '
        'nUpDowHisterese11
        '
        Me.nUpDowHisterese11.Location = New System.Drawing.Point(82, 41)
        Me.nUpDowHisterese11.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowHisterese11.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowHisterese11.Name = "nUpDowHisterese11"
        Me.nUpDowHisterese11.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowHisterese11.TabIndex = 8
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Location = New System.Drawing.Point(3, 43)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(54, 13)
        Me.Label61.TabIndex = 20
        Me.Label61.Text = "Histerese:"
        '
        'cmbAlarme11
        '
        Me.cmbAlarme11.BackColor = System.Drawing.SystemColors.Window
        Me.cmbAlarme11.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbAlarme11.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbAlarme11.Location = New System.Drawing.Point(82, 9)
        Me.cmbAlarme11.Name = "cmbAlarme11"
        Me.cmbAlarme11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbAlarme11.Size = New System.Drawing.Size(84, 21)
        Me.cmbAlarme11.TabIndex = 8
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Location = New System.Drawing.Point(3, 12)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(70, 13)
        Me.Label62.TabIndex = 19
        Me.Label62.Text = "Cond Alarme:"
        '
        'tabAlame12
        '
        Me.tabAlame12.Controls.Add(Me.GroupBox15)
        Me.tabAlame12.Location = New System.Drawing.Point(4, 22)
        Me.tabAlame12.Name = "tabAlame12"
        Me.tabAlame12.Size = New System.Drawing.Size(551, 361)
        Me.tabAlame12.TabIndex = 11
        Me.tabAlame12.Text = "Alarme 12"
        Me.tabAlame12.UseVisualStyleBackColor = True
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.Panel11)
        Me.GroupBox15.ForeColor = System.Drawing.SystemColors.InfoText
        Me.GroupBox15.Location = New System.Drawing.Point(18, 21)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(205, 217)
        Me.GroupBox15.TabIndex = 34
        Me.GroupBox15.TabStop = False
        Me.GroupBox15.Text = "Configuração"
        '
        'Panel11
        '
        Me.Panel11.BackColor = System.Drawing.Color.White
        Me.Panel11.Controls.Add(Me.nUpDowA12PreMassa)
        Me.Panel11.Controls.Add(Me.Label99)
        Me.Panel11.Controls.Add(Me.nUpDowA12TEspera2)
        Me.Panel11.Controls.Add(Me.Label63)
        Me.Panel11.Controls.Add(Me.nUpDowA12SetPoint)
        Me.Panel11.Controls.Add(Me.Label64)
        Me.Panel11.Controls.Add(Me.nUpDowA12TEspera1)
        Me.Panel11.Controls.Add(Me.Label65)
        Me.Panel11.Controls.Add(Me.nUpDowHisterese12)
        Me.Panel11.Controls.Add(Me.Label66)
        Me.Panel11.Controls.Add(Me.cmbAlarme12)
        Me.Panel11.Controls.Add(Me.Label67)
        Me.Panel11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Panel11.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Panel11.Location = New System.Drawing.Point(15, 19)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Panel11.Size = New System.Drawing.Size(181, 192)
        Me.Panel11.TabIndex = 29
        Me.Panel11.TabStop = True
        '
        'nUpDowA12PreMassa
        '
        Me.nUpDowA12PreMassa.Location = New System.Drawing.Point(82, 159)
        Me.nUpDowA12PreMassa.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowA12PreMassa.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowA12PreMassa.Name = "nUpDowA12PreMassa"
        Me.nUpDowA12PreMassa.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA12PreMassa.TabIndex = 1003
        '
        'Label99
        '
        Me.Label99.AutoSize = True
        Me.Label99.Location = New System.Drawing.Point(3, 161)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(60, 13)
        Me.Label99.TabIndex = 1004
        Me.Label99.Text = "Pré Massa:"
        '
        'nUpDowA12TEspera2
        '
        Me.nUpDowA12TEspera2.Location = New System.Drawing.Point(82, 102)
        Me.nUpDowA12TEspera2.Name = "nUpDowA12TEspera2"
        Me.nUpDowA12TEspera2.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA12TEspera2.TabIndex = 23
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Location = New System.Drawing.Point(3, 104)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(52, 13)
        Me.Label63.TabIndex = 24
        Me.Label63.Text = "Tempo 2:"
        '
        'nUpDowA12SetPoint
        '
        Me.nUpDowA12SetPoint.Location = New System.Drawing.Point(82, 131)
        Me.nUpDowA12SetPoint.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowA12SetPoint.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowA12SetPoint.Name = "nUpDowA12SetPoint"
        Me.nUpDowA12SetPoint.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA12SetPoint.TabIndex = 11
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Location = New System.Drawing.Point(3, 133)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(53, 13)
        Me.Label64.TabIndex = 22
        Me.Label64.Text = "Set Point:"
        '
        'nUpDowA12TEspera1
        '
        Me.nUpDowA12TEspera1.Location = New System.Drawing.Point(82, 72)
        Me.nUpDowA12TEspera1.Name = "nUpDowA12TEspera1"
        Me.nUpDowA12TEspera1.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA12TEspera1.TabIndex = 1000
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Location = New System.Drawing.Point(3, 74)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(52, 13)
        Me.Label65.TabIndex = 21
        Me.Label65.Text = "Tempo 1:"
        '
        'nUpDowHisterese12
        '
        Me.nUpDowHisterese12.Location = New System.Drawing.Point(82, 41)
        Me.nUpDowHisterese12.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowHisterese12.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowHisterese12.Name = "nUpDowHisterese12"
        Me.nUpDowHisterese12.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowHisterese12.TabIndex = 8
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Location = New System.Drawing.Point(3, 43)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(54, 13)
        Me.Label66.TabIndex = 20
        Me.Label66.Text = "Histerese:"
        '
        'cmbAlarme12
        '
        Me.cmbAlarme12.BackColor = System.Drawing.SystemColors.Window
        Me.cmbAlarme12.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbAlarme12.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbAlarme12.Location = New System.Drawing.Point(82, 9)
        Me.cmbAlarme12.Name = "cmbAlarme12"
        Me.cmbAlarme12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbAlarme12.Size = New System.Drawing.Size(84, 21)
        Me.cmbAlarme12.TabIndex = 8
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Location = New System.Drawing.Point(3, 12)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(70, 13)
        Me.Label67.TabIndex = 19
        Me.Label67.Text = "Cond Alarme:"
        '
        'tabAlame13
        '
        Me.tabAlame13.Controls.Add(Me.GroupBox16)
        Me.tabAlame13.Location = New System.Drawing.Point(4, 22)
        Me.tabAlame13.Name = "tabAlame13"
        Me.tabAlame13.Size = New System.Drawing.Size(551, 361)
        Me.tabAlame13.TabIndex = 12
        Me.tabAlame13.Text = "Alarme 13"
        Me.tabAlame13.UseVisualStyleBackColor = True
        '
        'GroupBox16
        '
        Me.GroupBox16.Controls.Add(Me.Panel12)
        Me.GroupBox16.ForeColor = System.Drawing.SystemColors.InfoText
        Me.GroupBox16.Location = New System.Drawing.Point(18, 21)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Size = New System.Drawing.Size(205, 218)
        Me.GroupBox16.TabIndex = 34
        Me.GroupBox16.TabStop = False
        Me.GroupBox16.Text = "Configuração"
        '
        'Panel12
        '
        Me.Panel12.BackColor = System.Drawing.Color.White
        Me.Panel12.Controls.Add(Me.nUpDowA13PreMassa)
        Me.Panel12.Controls.Add(Me.Label100)
        Me.Panel12.Controls.Add(Me.nUpDowA13TEspera2)
        Me.Panel12.Controls.Add(Me.Label68)
        Me.Panel12.Controls.Add(Me.nUpDowA13SetPoint)
        Me.Panel12.Controls.Add(Me.Label69)
        Me.Panel12.Controls.Add(Me.nUpDowA13TEspera1)
        Me.Panel12.Controls.Add(Me.Label70)
        Me.Panel12.Controls.Add(Me.nUpDowHisterese13)
        Me.Panel12.Controls.Add(Me.Label71)
        Me.Panel12.Controls.Add(Me.cmbAlarme13)
        Me.Panel12.Controls.Add(Me.Label72)
        Me.Panel12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Panel12.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Panel12.Location = New System.Drawing.Point(15, 19)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Panel12.Size = New System.Drawing.Size(181, 193)
        Me.Panel12.TabIndex = 29
        Me.Panel12.TabStop = True
        '
        'nUpDowA13PreMassa
        '
        Me.nUpDowA13PreMassa.Location = New System.Drawing.Point(82, 157)
        Me.nUpDowA13PreMassa.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowA13PreMassa.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowA13PreMassa.Name = "nUpDowA13PreMassa"
        Me.nUpDowA13PreMassa.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA13PreMassa.TabIndex = 1003
        '
        'Label100
        '
        Me.Label100.AutoSize = True
        Me.Label100.Location = New System.Drawing.Point(3, 159)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(60, 13)
        Me.Label100.TabIndex = 1004
        Me.Label100.Text = "Pré Massa:"
        '
        'nUpDowA13TEspera2
        '
        Me.nUpDowA13TEspera2.Location = New System.Drawing.Point(82, 102)
        Me.nUpDowA13TEspera2.Name = "nUpDowA13TEspera2"
        Me.nUpDowA13TEspera2.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA13TEspera2.TabIndex = 23
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Location = New System.Drawing.Point(3, 104)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(52, 13)
        Me.Label68.TabIndex = 24
        Me.Label68.Text = "Tempo 2:"
        '
        'nUpDowA13SetPoint
        '
        Me.nUpDowA13SetPoint.Location = New System.Drawing.Point(82, 131)
        Me.nUpDowA13SetPoint.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowA13SetPoint.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowA13SetPoint.Name = "nUpDowA13SetPoint"
        Me.nUpDowA13SetPoint.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA13SetPoint.TabIndex = 11
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Location = New System.Drawing.Point(3, 133)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(53, 13)
        Me.Label69.TabIndex = 22
        Me.Label69.Text = "Set Point:"
        '
        'nUpDowA13TEspera1
        '
        Me.nUpDowA13TEspera1.Location = New System.Drawing.Point(82, 72)
        Me.nUpDowA13TEspera1.Name = "nUpDowA13TEspera1"
        Me.nUpDowA13TEspera1.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA13TEspera1.TabIndex = 1000
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Location = New System.Drawing.Point(3, 74)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(52, 13)
        Me.Label70.TabIndex = 21
        Me.Label70.Text = "Tempo 1:"
        '
        'nUpDowHisterese13
        '
        Me.nUpDowHisterese13.Location = New System.Drawing.Point(82, 41)
        Me.nUpDowHisterese13.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowHisterese13.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowHisterese13.Name = "nUpDowHisterese13"
        Me.nUpDowHisterese13.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowHisterese13.TabIndex = 8
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Location = New System.Drawing.Point(3, 43)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(54, 13)
        Me.Label71.TabIndex = 20
        Me.Label71.Text = "Histerese:"
        '
        'cmbAlarme13
        '
        Me.cmbAlarme13.BackColor = System.Drawing.SystemColors.Window
        Me.cmbAlarme13.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbAlarme13.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbAlarme13.Location = New System.Drawing.Point(82, 9)
        Me.cmbAlarme13.Name = "cmbAlarme13"
        Me.cmbAlarme13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbAlarme13.Size = New System.Drawing.Size(84, 21)
        Me.cmbAlarme13.TabIndex = 8
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Location = New System.Drawing.Point(3, 12)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(70, 13)
        Me.Label72.TabIndex = 19
        Me.Label72.Text = "Cond Alarme:"
        '
        'tabAlarme14
        '
        Me.tabAlarme14.Controls.Add(Me.GroupBox17)
        Me.tabAlarme14.Location = New System.Drawing.Point(4, 22)
        Me.tabAlarme14.Name = "tabAlarme14"
        Me.tabAlarme14.Size = New System.Drawing.Size(551, 361)
        Me.tabAlarme14.TabIndex = 13
        Me.tabAlarme14.Text = "Alarme 14"
        Me.tabAlarme14.UseVisualStyleBackColor = True
        '
        'GroupBox17
        '
        Me.GroupBox17.Controls.Add(Me.Panel13)
        Me.GroupBox17.ForeColor = System.Drawing.SystemColors.InfoText
        Me.GroupBox17.Location = New System.Drawing.Point(18, 21)
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.Size = New System.Drawing.Size(205, 217)
        Me.GroupBox17.TabIndex = 34
        Me.GroupBox17.TabStop = False
        Me.GroupBox17.Text = "Configuração"
        '
        'Panel13
        '
        Me.Panel13.BackColor = System.Drawing.Color.White
        Me.Panel13.Controls.Add(Me.nUpDowA14PreMassa)
        Me.Panel13.Controls.Add(Me.Label101)
        Me.Panel13.Controls.Add(Me.nUpDowA14TEspera2)
        Me.Panel13.Controls.Add(Me.Label73)
        Me.Panel13.Controls.Add(Me.nUpDowA14SetPoint)
        Me.Panel13.Controls.Add(Me.Label74)
        Me.Panel13.Controls.Add(Me.nUpDowA14TEspera1)
        Me.Panel13.Controls.Add(Me.Label75)
        Me.Panel13.Controls.Add(Me.nUpDowHisterese14)
        Me.Panel13.Controls.Add(Me.Label76)
        Me.Panel13.Controls.Add(Me.cmbAlarme14)
        Me.Panel13.Controls.Add(Me.Label77)
        Me.Panel13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Panel13.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Panel13.Location = New System.Drawing.Point(15, 19)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Panel13.Size = New System.Drawing.Size(181, 192)
        Me.Panel13.TabIndex = 29
        Me.Panel13.TabStop = True
        '
        'nUpDowA14PreMassa
        '
        Me.nUpDowA14PreMassa.Location = New System.Drawing.Point(82, 157)
        Me.nUpDowA14PreMassa.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowA14PreMassa.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowA14PreMassa.Name = "nUpDowA14PreMassa"
        Me.nUpDowA14PreMassa.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA14PreMassa.TabIndex = 1003
        '
        'Label101
        '
        Me.Label101.AutoSize = True
        Me.Label101.Location = New System.Drawing.Point(3, 159)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(60, 13)
        Me.Label101.TabIndex = 1004
        Me.Label101.Text = "Pré Massa:"
        '
        'nUpDowA14TEspera2
        '
        Me.nUpDowA14TEspera2.Location = New System.Drawing.Point(82, 102)
        Me.nUpDowA14TEspera2.Name = "nUpDowA14TEspera2"
        Me.nUpDowA14TEspera2.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA14TEspera2.TabIndex = 23
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Location = New System.Drawing.Point(3, 104)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(52, 13)
        Me.Label73.TabIndex = 24
        Me.Label73.Text = "Tempo 2:"
        '
        'nUpDowA14SetPoint
        '
        Me.nUpDowA14SetPoint.Location = New System.Drawing.Point(82, 131)
        Me.nUpDowA14SetPoint.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowA14SetPoint.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowA14SetPoint.Name = "nUpDowA14SetPoint"
        Me.nUpDowA14SetPoint.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA14SetPoint.TabIndex = 11
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Location = New System.Drawing.Point(3, 133)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(53, 13)
        Me.Label74.TabIndex = 22
        Me.Label74.Text = "Set Point:"
        '
        'nUpDowA14TEspera1
        '
        Me.nUpDowA14TEspera1.Location = New System.Drawing.Point(82, 72)
        Me.nUpDowA14TEspera1.Name = "nUpDowA14TEspera1"
        Me.nUpDowA14TEspera1.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA14TEspera1.TabIndex = 1000
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Location = New System.Drawing.Point(3, 74)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(52, 13)
        Me.Label75.TabIndex = 21
        Me.Label75.Text = "Tempo 1:"
        '
        'nUpDowHisterese14
        '
        Me.nUpDowHisterese14.Location = New System.Drawing.Point(82, 41)
        Me.nUpDowHisterese14.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowHisterese14.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowHisterese14.Name = "nUpDowHisterese14"
        Me.nUpDowHisterese14.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowHisterese14.TabIndex = 8
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.Location = New System.Drawing.Point(3, 43)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(54, 13)
        Me.Label76.TabIndex = 20
        Me.Label76.Text = "Histerese:"
        '
        'cmbAlarme14
        '
        Me.cmbAlarme14.BackColor = System.Drawing.SystemColors.Window
        Me.cmbAlarme14.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbAlarme14.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbAlarme14.Location = New System.Drawing.Point(82, 9)
        Me.cmbAlarme14.Name = "cmbAlarme14"
        Me.cmbAlarme14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbAlarme14.Size = New System.Drawing.Size(84, 21)
        Me.cmbAlarme14.TabIndex = 8
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.Location = New System.Drawing.Point(3, 12)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(70, 13)
        Me.Label77.TabIndex = 19
        Me.Label77.Text = "Cond Alarme:"
        '
        'tabAlarme15
        '
        Me.tabAlarme15.Controls.Add(Me.GroupBox18)
        Me.tabAlarme15.Location = New System.Drawing.Point(4, 22)
        Me.tabAlarme15.Name = "tabAlarme15"
        Me.tabAlarme15.Size = New System.Drawing.Size(551, 361)
        Me.tabAlarme15.TabIndex = 14
        Me.tabAlarme15.Text = "Alarme 15"
        Me.tabAlarme15.UseVisualStyleBackColor = True
        '
        'GroupBox18
        '
        Me.GroupBox18.Controls.Add(Me.Panel14)
        Me.GroupBox18.ForeColor = System.Drawing.SystemColors.InfoText
        Me.GroupBox18.Location = New System.Drawing.Point(18, 21)
        Me.GroupBox18.Name = "GroupBox18"
        Me.GroupBox18.Size = New System.Drawing.Size(205, 220)
        Me.GroupBox18.TabIndex = 34
        Me.GroupBox18.TabStop = False
        Me.GroupBox18.Text = "Configuração"
        '
        'Panel14
        '
        Me.Panel14.BackColor = System.Drawing.Color.White
        Me.Panel14.Controls.Add(Me.nUpDowA15PreMassa)
        Me.Panel14.Controls.Add(Me.Label102)
        Me.Panel14.Controls.Add(Me.nUpDowA15TEspera2)
        Me.Panel14.Controls.Add(Me.Label78)
        Me.Panel14.Controls.Add(Me.nUpDowA15SetPoint)
        Me.Panel14.Controls.Add(Me.Label79)
        Me.Panel14.Controls.Add(Me.nUpDowA15TEspera1)
        Me.Panel14.Controls.Add(Me.Label80)
        Me.Panel14.Controls.Add(Me.nUpDowHisterese15)
        Me.Panel14.Controls.Add(Me.Label81)
        Me.Panel14.Controls.Add(Me.cmbAlarme15)
        Me.Panel14.Controls.Add(Me.Label82)
        Me.Panel14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Panel14.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Panel14.Location = New System.Drawing.Point(15, 19)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Panel14.Size = New System.Drawing.Size(181, 195)
        Me.Panel14.TabIndex = 29
        Me.Panel14.TabStop = True
        '
        'nUpDowA15PreMassa
        '
        Me.nUpDowA15PreMassa.Location = New System.Drawing.Point(82, 160)
        Me.nUpDowA15PreMassa.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowA15PreMassa.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowA15PreMassa.Name = "nUpDowA15PreMassa"
        Me.nUpDowA15PreMassa.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA15PreMassa.TabIndex = 1003
        '
        'Label102
        '
        Me.Label102.AutoSize = True
        Me.Label102.Location = New System.Drawing.Point(3, 162)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(60, 13)
        Me.Label102.TabIndex = 1004
        Me.Label102.Text = "Pré Massa:"
        '
        'nUpDowA15TEspera2
        '
        Me.nUpDowA15TEspera2.Location = New System.Drawing.Point(82, 102)
        Me.nUpDowA15TEspera2.Name = "nUpDowA15TEspera2"
        Me.nUpDowA15TEspera2.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA15TEspera2.TabIndex = 23
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.Location = New System.Drawing.Point(3, 104)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(52, 13)
        Me.Label78.TabIndex = 24
        Me.Label78.Text = "Tempo 2:"
        '
        'nUpDowA15SetPoint
        '
        Me.nUpDowA15SetPoint.Location = New System.Drawing.Point(82, 131)
        Me.nUpDowA15SetPoint.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowA15SetPoint.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowA15SetPoint.Name = "nUpDowA15SetPoint"
        Me.nUpDowA15SetPoint.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA15SetPoint.TabIndex = 11
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.Location = New System.Drawing.Point(3, 133)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(53, 13)
        Me.Label79.TabIndex = 22
        Me.Label79.Text = "Set Point:"
        '
        'nUpDowA15TEspera1
        '
        Me.nUpDowA15TEspera1.Location = New System.Drawing.Point(82, 72)
        Me.nUpDowA15TEspera1.Name = "nUpDowA15TEspera1"
        Me.nUpDowA15TEspera1.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA15TEspera1.TabIndex = 1000
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.Location = New System.Drawing.Point(3, 74)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(52, 13)
        Me.Label80.TabIndex = 21
        Me.Label80.Text = "Tempo 1:"
        '
        'nUpDowHisterese15
        '
        Me.nUpDowHisterese15.Location = New System.Drawing.Point(82, 41)
        Me.nUpDowHisterese15.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowHisterese15.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowHisterese15.Name = "nUpDowHisterese15"
        Me.nUpDowHisterese15.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowHisterese15.TabIndex = 8
        '
        'Label81
        '
        Me.Label81.AutoSize = True
        Me.Label81.Location = New System.Drawing.Point(3, 43)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(54, 13)
        Me.Label81.TabIndex = 20
        Me.Label81.Text = "Histerese:"
        '
        'cmbAlarme15
        '
        Me.cmbAlarme15.BackColor = System.Drawing.SystemColors.Window
        Me.cmbAlarme15.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbAlarme15.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbAlarme15.Location = New System.Drawing.Point(82, 9)
        Me.cmbAlarme15.Name = "cmbAlarme15"
        Me.cmbAlarme15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbAlarme15.Size = New System.Drawing.Size(84, 21)
        Me.cmbAlarme15.TabIndex = 8
        '
        'Label82
        '
        Me.Label82.AutoSize = True
        Me.Label82.Location = New System.Drawing.Point(3, 12)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(70, 13)
        Me.Label82.TabIndex = 19
        Me.Label82.Text = "Cond Alarme:"
        '
        'tabAlarme16
        '
        Me.tabAlarme16.Controls.Add(Me.GroupBox19)
        Me.tabAlarme16.Location = New System.Drawing.Point(4, 22)
        Me.tabAlarme16.Name = "tabAlarme16"
        Me.tabAlarme16.Size = New System.Drawing.Size(551, 361)
        Me.tabAlarme16.TabIndex = 15
        Me.tabAlarme16.Text = "Alarme 16"
        Me.tabAlarme16.UseVisualStyleBackColor = True
        '
        'GroupBox19
        '
        Me.GroupBox19.Controls.Add(Me.Panel15)
        Me.GroupBox19.ForeColor = System.Drawing.SystemColors.InfoText
        Me.GroupBox19.Location = New System.Drawing.Point(18, 21)
        Me.GroupBox19.Name = "GroupBox19"
        Me.GroupBox19.Size = New System.Drawing.Size(205, 221)
        Me.GroupBox19.TabIndex = 34
        Me.GroupBox19.TabStop = False
        Me.GroupBox19.Text = "Configuração"
        '
        'Panel15
        '
        Me.Panel15.BackColor = System.Drawing.Color.White
        Me.Panel15.Controls.Add(Me.nUpDowA16PreMassa)
        Me.Panel15.Controls.Add(Me.Label103)
        Me.Panel15.Controls.Add(Me.nUpDowA16TEspera2)
        Me.Panel15.Controls.Add(Me.Label83)
        Me.Panel15.Controls.Add(Me.nUpDowA16SetPoint)
        Me.Panel15.Controls.Add(Me.Label84)
        Me.Panel15.Controls.Add(Me.nUpDowA16TEspera1)
        Me.Panel15.Controls.Add(Me.Label85)
        Me.Panel15.Controls.Add(Me.nUpDowHisterese16)
        Me.Panel15.Controls.Add(Me.Label86)
        Me.Panel15.Controls.Add(Me.cmbAlarme16)
        Me.Panel15.Controls.Add(Me.Label87)
        Me.Panel15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Panel15.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Panel15.Location = New System.Drawing.Point(15, 19)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Panel15.Size = New System.Drawing.Size(181, 191)
        Me.Panel15.TabIndex = 29
        Me.Panel15.TabStop = True
        '
        'nUpDowA16PreMassa
        '
        Me.nUpDowA16PreMassa.Location = New System.Drawing.Point(82, 160)
        Me.nUpDowA16PreMassa.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowA16PreMassa.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowA16PreMassa.Name = "nUpDowA16PreMassa"
        Me.nUpDowA16PreMassa.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA16PreMassa.TabIndex = 1003
        '
        'Label103
        '
        Me.Label103.AutoSize = True
        Me.Label103.Location = New System.Drawing.Point(3, 162)
        Me.Label103.Name = "Label103"
        Me.Label103.Size = New System.Drawing.Size(60, 13)
        Me.Label103.TabIndex = 1004
        Me.Label103.Text = "Pré Massa:"
        '
        'nUpDowA16TEspera2
        '
        Me.nUpDowA16TEspera2.Location = New System.Drawing.Point(82, 102)
        Me.nUpDowA16TEspera2.Name = "nUpDowA16TEspera2"
        Me.nUpDowA16TEspera2.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA16TEspera2.TabIndex = 23
        '
        'Label83
        '
        Me.Label83.AutoSize = True
        Me.Label83.Location = New System.Drawing.Point(3, 104)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(52, 13)
        Me.Label83.TabIndex = 24
        Me.Label83.Text = "Tempo 2:"
        '
        'nUpDowA16SetPoint
        '
        Me.nUpDowA16SetPoint.Location = New System.Drawing.Point(82, 131)
        Me.nUpDowA16SetPoint.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowA16SetPoint.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowA16SetPoint.Name = "nUpDowA16SetPoint"
        Me.nUpDowA16SetPoint.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA16SetPoint.TabIndex = 11
        '
        'Label84
        '
        Me.Label84.AutoSize = True
        Me.Label84.Location = New System.Drawing.Point(3, 133)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(53, 13)
        Me.Label84.TabIndex = 22
        Me.Label84.Text = "Set Point:"
        '
        'nUpDowA16TEspera1
        '
        Me.nUpDowA16TEspera1.Location = New System.Drawing.Point(82, 72)
        Me.nUpDowA16TEspera1.Name = "nUpDowA16TEspera1"
        Me.nUpDowA16TEspera1.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowA16TEspera1.TabIndex = 1000
        '
        'Label85
        '
        Me.Label85.AutoSize = True
        Me.Label85.Location = New System.Drawing.Point(3, 74)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(52, 13)
        Me.Label85.TabIndex = 21
        Me.Label85.Text = "Tempo 1:"
        '
        'nUpDowHisterese16
        '
        Me.nUpDowHisterese16.Location = New System.Drawing.Point(82, 41)
        Me.nUpDowHisterese16.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowHisterese16.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowHisterese16.Name = "nUpDowHisterese16"
        Me.nUpDowHisterese16.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowHisterese16.TabIndex = 8
        '
        'Label86
        '
        Me.Label86.AutoSize = True
        Me.Label86.Location = New System.Drawing.Point(3, 43)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(54, 13)
        Me.Label86.TabIndex = 20
        Me.Label86.Text = "Histerese:"
        '
        'cmbAlarme16
        '
        Me.cmbAlarme16.BackColor = System.Drawing.SystemColors.Window
        Me.cmbAlarme16.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbAlarme16.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbAlarme16.Location = New System.Drawing.Point(82, 9)
        Me.cmbAlarme16.Name = "cmbAlarme16"
        Me.cmbAlarme16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbAlarme16.Size = New System.Drawing.Size(84, 21)
        Me.cmbAlarme16.TabIndex = 8
        '
        'Label87
        '
        Me.Label87.AutoSize = True
        Me.Label87.Location = New System.Drawing.Point(3, 12)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(70, 13)
        Me.Label87.TabIndex = 19
        Me.Label87.Text = "Cond Alarme:"
        '
        'tabTara
        '
        Me.tabTara.Controls.Add(Me.GroupBox6)
        Me.tabTara.Controls.Add(Me.VbWidgetWin1)
        Me.tabTara.Controls.Add(Me.GroupBox3)
        Me.tabTara.Controls.Add(Me.GroupBox2)
        Me.tabTara.Location = New System.Drawing.Point(4, 22)
        Me.tabTara.Name = "tabTara"
        Me.tabTara.Padding = New System.Windows.Forms.Padding(3)
        Me.tabTara.Size = New System.Drawing.Size(582, 409)
        Me.tabTara.TabIndex = 6
        Me.tabTara.Text = "Tara"
        Me.tabTara.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.BackColor = System.Drawing.Color.White
        Me.GroupBox6.Controls.Add(Me.cmbPontoDecimal)
        Me.GroupBox6.ForeColor = System.Drawing.Color.OrangeRed
        Me.GroupBox6.Location = New System.Drawing.Point(422, 313)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox6.Size = New System.Drawing.Size(114, 74)
        Me.GroupBox6.TabIndex = 41
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Ponto Decimal"
        Me.GroupBox6.Visible = False
        '
        'cmbPontoDecimal
        '
        Me.cmbPontoDecimal.BackColor = System.Drawing.SystemColors.Window
        Me.cmbPontoDecimal.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbPontoDecimal.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbPontoDecimal.Location = New System.Drawing.Point(6, 31)
        Me.cmbPontoDecimal.Name = "cmbPontoDecimal"
        Me.cmbPontoDecimal.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbPontoDecimal.Size = New System.Drawing.Size(81, 21)
        Me.cmbPontoDecimal.TabIndex = 42
        '
        'VbWidgetWin1
        '
        Me.VbWidgetWin1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbWidgetWin1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWidgetWin1.EnableCopyButton = False
        Me.VbWidgetWin1.Enabled = False
        Me.VbWidgetWin1.EnableDesignTimeDragResize = False
        Me.VbWidgetWin1.EnablePrintButton = False
        Me.VbWidgetWin1.EnableSaveButton = False
        Me.VbWidgetWin1.Location = New System.Drawing.Point(386, 60)
        Me.VbWidgetWin1.LockWidgetObjects = True
        Me.VbWidgetWin1.Name = "VbWidgetWin1"
        Me.VbWidgetWin1.Size = New System.Drawing.Size(46, 40)
        Me.VbWidgetWin1.TabIndex = 4
        Me.VbWidgetWin1.Visible = False
        Me.VbWidgetWin1.Widget.Background.Transparency = 100
        '
        'StopLight1
        '
        StopLight1.Background.Color = System.Drawing.Color.Transparent
        StopLight1.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight1.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight1.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight1.Background.Transparency = 100
        '
        'Bulb1
        '
        Bulb1.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Solid
        Bulb1.ActiveFill.Color = System.Drawing.Color.Red
        Bulb1.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb1.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.HorizontalCenter
        Bulb1.BulbName = "Stop"
        Bulb1.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Solid
        Bulb1.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb1.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb1.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.HorizontalCenter
        StopLight1.BulbList.Add(Bulb1)
        StopLight1.DeviceName = "StopLight "
        StopLight1.Location = New System.Drawing.Point(-18, -18)
        StopLight1.MarginBottom = 20
        StopLight1.MarginLeft = 20
        StopLight1.MarginRight = 20
        StopLight1.MarginTop = 20
        StopLight1.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetWin1.Widget.DeviceList.Add(StopLight1)
        Me.VbWidgetWin1.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.White
        Me.GroupBox3.Controls.Add(Me.cmdEnviarResetPeso)
        Me.GroupBox3.Controls.Add(Me.cmbResetPeso)
        Me.GroupBox3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox3.Location = New System.Drawing.Point(194, 30)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox3.Size = New System.Drawing.Size(169, 98)
        Me.GroupBox3.TabIndex = 41
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Reset Peso"
        '
        'cmdEnviarResetPeso
        '
        Me.cmdEnviarResetPeso.Location = New System.Drawing.Point(16, 57)
        Me.cmdEnviarResetPeso.Name = "cmdEnviarResetPeso"
        Me.cmdEnviarResetPeso.Size = New System.Drawing.Size(134, 29)
        Me.cmdEnviarResetPeso.TabIndex = 27
        Me.cmdEnviarResetPeso.Text = "Enviar"
        Me.cmdEnviarResetPeso.UseVisualStyleBackColor = True
        '
        'cmbResetPeso
        '
        Me.cmbResetPeso.BackColor = System.Drawing.SystemColors.Window
        Me.cmbResetPeso.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbResetPeso.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbResetPeso.Location = New System.Drawing.Point(16, 30)
        Me.cmbResetPeso.Name = "cmbResetPeso"
        Me.cmbResetPeso.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbResetPeso.Size = New System.Drawing.Size(134, 21)
        Me.cmbResetPeso.TabIndex = 3
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.White
        Me.GroupBox2.Controls.Add(Me.cmdEnviarTara)
        Me.GroupBox2.Controls.Add(Me.VbStatusBalTarada)
        Me.GroupBox2.Controls.Add(Me.cmbTaraDestara)
        Me.GroupBox2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox2.Location = New System.Drawing.Point(19, 30)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox2.Size = New System.Drawing.Size(169, 98)
        Me.GroupBox2.TabIndex = 40
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Tara/Destara"
        '
        'cmdEnviarTara
        '
        Me.cmdEnviarTara.Location = New System.Drawing.Point(16, 57)
        Me.cmdEnviarTara.Name = "cmdEnviarTara"
        Me.cmdEnviarTara.Size = New System.Drawing.Size(83, 29)
        Me.cmdEnviarTara.TabIndex = 26
        Me.cmdEnviarTara.Text = "Enviar"
        Me.cmdEnviarTara.UseVisualStyleBackColor = True
        '
        'VbStatusBalTarada
        '
        Me.VbStatusBalTarada.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbStatusBalTarada.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbStatusBalTarada.EnableCopyButton = False
        Me.VbStatusBalTarada.Enabled = False
        Me.VbStatusBalTarada.EnableDesignTimeDragResize = False
        Me.VbStatusBalTarada.EnablePrintButton = False
        Me.VbStatusBalTarada.EnableSaveButton = False
        Me.VbStatusBalTarada.Location = New System.Drawing.Point(117, 26)
        Me.VbStatusBalTarada.LockWidgetObjects = True
        Me.VbStatusBalTarada.Name = "VbStatusBalTarada"
        Me.VbStatusBalTarada.Size = New System.Drawing.Size(46, 40)
        Me.VbStatusBalTarada.TabIndex = 4
        Me.VbStatusBalTarada.Widget.Background.Transparency = 100
        '
        'StopLight2
        '
        StopLight2.Background.Color = System.Drawing.Color.Transparent
        StopLight2.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight2.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight2.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight2.Background.Transparency = 100
        '
        'Bulb2
        '
        Bulb2.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Solid
        Bulb2.ActiveFill.Color = System.Drawing.Color.Red
        Bulb2.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb2.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.HorizontalCenter
        Bulb2.BulbName = "Stop"
        Bulb2.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Solid
        Bulb2.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb2.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb2.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.HorizontalCenter
        StopLight2.BulbList.Add(Bulb2)
        StopLight2.DeviceName = "StopLight "
        StopLight2.Location = New System.Drawing.Point(-18, -18)
        StopLight2.MarginBottom = 20
        StopLight2.MarginLeft = 20
        StopLight2.MarginRight = 20
        StopLight2.MarginTop = 20
        StopLight2.Size = New System.Drawing.Size(79, 77)
        Me.VbStatusBalTarada.Widget.DeviceList.Add(StopLight2)
        Me.VbStatusBalTarada.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'cmbTaraDestara
        '
        Me.cmbTaraDestara.BackColor = System.Drawing.SystemColors.Window
        Me.cmbTaraDestara.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbTaraDestara.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbTaraDestara.Location = New System.Drawing.Point(16, 30)
        Me.cmbTaraDestara.Name = "cmbTaraDestara"
        Me.cmbTaraDestara.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbTaraDestara.Size = New System.Drawing.Size(81, 21)
        Me.cmbTaraDestara.TabIndex = 3
        '
        'tabAmostragem
        '
        Me.tabAmostragem.Controls.Add(Me.GroupBox20)
        Me.tabAmostragem.Location = New System.Drawing.Point(4, 22)
        Me.tabAmostragem.Name = "tabAmostragem"
        Me.tabAmostragem.Padding = New System.Windows.Forms.Padding(3)
        Me.tabAmostragem.Size = New System.Drawing.Size(582, 409)
        Me.tabAmostragem.TabIndex = 7
        Me.tabAmostragem.Text = "Amostragem"
        Me.tabAmostragem.UseVisualStyleBackColor = True
        '
        'GroupBox20
        '
        Me.GroupBox20.Controls.Add(Me.opt18bits)
        Me.GroupBox20.Controls.Add(Me.opt16bits)
        Me.GroupBox20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox20.Location = New System.Drawing.Point(20, 22)
        Me.GroupBox20.Name = "GroupBox20"
        Me.GroupBox20.Size = New System.Drawing.Size(231, 115)
        Me.GroupBox20.TabIndex = 36
        Me.GroupBox20.TabStop = False
        Me.GroupBox20.Text = "Taxa de Amostragem"
        '
        'opt18bits
        '
        Me.opt18bits.AutoSize = True
        Me.opt18bits.Location = New System.Drawing.Point(16, 69)
        Me.opt18bits.Name = "opt18bits"
        Me.opt18bits.Size = New System.Drawing.Size(194, 17)
        Me.opt18bits.TabIndex = 1
        Me.opt18bits.TabStop = True
        Me.opt18bits.Text = "3.75 Amostras por segundo (18 bits)"
        Me.opt18bits.UseVisualStyleBackColor = True
        '
        'opt16bits
        '
        Me.opt16bits.AutoSize = True
        Me.opt16bits.Location = New System.Drawing.Point(16, 31)
        Me.opt16bits.Name = "opt16bits"
        Me.opt16bits.Size = New System.Drawing.Size(185, 17)
        Me.opt16bits.TabIndex = 0
        Me.opt16bits.TabStop = True
        Me.opt16bits.Text = "15 Amostras por segundo (16 bits)"
        Me.opt16bits.UseVisualStyleBackColor = True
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
        'frmWCC201_Config
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(605, 496)
        Me.Controls.Add(Me.tabWCC201)
        Me.Controls.Add(Me.cmdfechar)
        Me.Name = "frmWCC201_Config"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "WCC201 Configuração"
        CType(Me.nUpDwnLLow1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabWCC201.ResumeLayout(False)
        Me.tabEntrada.ResumeLayout(False)
        Me.panelConfigCanal.ResumeLayout(False)
        Me.GroupBox21.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        CType(Me.nUDPesoInstavel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbTempUnidades.ResumeLayout(False)
        Me.gbTempUnidades.PerformLayout()
        Me.gbFiltro.ResumeLayout(False)
        CType(Me.nUDFiltroEntrada, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraInput.ResumeLayout(False)
        Me.tabRetrans.ResumeLayout(False)
        Me.gbTipoRetransmissao1.ResumeLayout(False)
        Me.gbTipoRetransmissao1.PerformLayout()
        CType(Me.nUpDwnLHigh1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabAlarmes.ResumeLayout(False)
        Me.tabAlarmesDetalhes.ResumeLayout(False)
        Me.tabAlame1.ResumeLayout(False)
        Me.gbAlarme1.ResumeLayout(False)
        Me.picAlarm.ResumeLayout(False)
        Me.picAlarm.PerformLayout()
        CType(Me.nUpDowA1PreMassa, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowA1TEspera2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowA1SetPoint, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowA1TEspera1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowHisterese1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabAlame2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.nUpDowA2PreMassa, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowA2TEspera2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowA2SetPoint, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowA2TEspera1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowHisterese2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabAlame3.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.nUpDowA3PreMassa, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowA3TEspera2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowA3SetPoint, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowA3TEspera1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowHisterese3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabAlame4.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.nUpDowA4PreMassa, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowA4TEspera2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowA4SetPoint, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowA4TEspera1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowHisterese4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabAlame5.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        CType(Me.nUpDowA5PreMassa, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowA5TEspera2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowA5SetPoint, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowA5TEspera1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowHisterese5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabAlame6.ResumeLayout(False)
        Me.GroupBox9.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        CType(Me.nUpDowA6PreMassa, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowA6TEspera2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowA6SetPoint, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowA6TEspera1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowHisterese6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabAlame7.ResumeLayout(False)
        Me.GroupBox10.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        CType(Me.nUpDowA7PreMassa, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowA7TEspera2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowA7SetPoint, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowA7TEspera1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowHisterese7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabAlame8.ResumeLayout(False)
        Me.GroupBox11.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        CType(Me.nUpDowA8PreMassa, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowA8TEspera2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowA8SetPoint, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowA8TEspera1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowHisterese8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabAlame9.ResumeLayout(False)
        Me.GroupBox12.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        CType(Me.nUpDowA9PreMassa, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowA9TEspera2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowA9SetPoint, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowA9TEspera1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowHisterese9, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabAlame10.ResumeLayout(False)
        Me.GroupBox13.ResumeLayout(False)
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        CType(Me.nUpDowA10PreMassa, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowA10TEspera2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowA10SetPoint, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowA10TEspera1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowHisterese10, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabAlame11.ResumeLayout(False)
        Me.GroupBox14.ResumeLayout(False)
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        CType(Me.nUpDowA11PreMassa, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowA11TEspera2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowA11SetPoint, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowA11TEspera1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowHisterese11, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabAlame12.ResumeLayout(False)
        Me.GroupBox15.ResumeLayout(False)
        Me.Panel11.ResumeLayout(False)
        Me.Panel11.PerformLayout()
        CType(Me.nUpDowA12PreMassa, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowA12TEspera2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowA12SetPoint, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowA12TEspera1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowHisterese12, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabAlame13.ResumeLayout(False)
        Me.GroupBox16.ResumeLayout(False)
        Me.Panel12.ResumeLayout(False)
        Me.Panel12.PerformLayout()
        CType(Me.nUpDowA13PreMassa, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowA13TEspera2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowA13SetPoint, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowA13TEspera1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowHisterese13, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabAlarme14.ResumeLayout(False)
        Me.GroupBox17.ResumeLayout(False)
        Me.Panel13.ResumeLayout(False)
        Me.Panel13.PerformLayout()
        CType(Me.nUpDowA14PreMassa, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowA14TEspera2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowA14SetPoint, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowA14TEspera1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowHisterese14, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabAlarme15.ResumeLayout(False)
        Me.GroupBox18.ResumeLayout(False)
        Me.Panel14.ResumeLayout(False)
        Me.Panel14.PerformLayout()
        CType(Me.nUpDowA15PreMassa, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowA15TEspera2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowA15SetPoint, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowA15TEspera1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowHisterese15, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabAlarme16.ResumeLayout(False)
        Me.GroupBox19.ResumeLayout(False)
        Me.Panel15.ResumeLayout(False)
        Me.Panel15.PerformLayout()
        CType(Me.nUpDowA16PreMassa, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowA16TEspera2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowA16SetPoint, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowA16TEspera1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowHisterese16, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabTara.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        CType(Me.VbWidgetWin1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.VbStatusBalTarada, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabAmostragem.ResumeLayout(False)
        Me.GroupBox20.ResumeLayout(False)
        Me.GroupBox20.PerformLayout()
        CType(Me.errProvTextoIndicativo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
