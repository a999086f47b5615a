Partial Class frmGeneralCalibration
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.gbCalibracao = New System.Windows.Forms.GroupBox
        Me.tabCalibracao = New System.Windows.Forms.TabControl
        Me.TabTrocaSerial = New System.Windows.Forms.TabPage
        Me.gbInfo = New System.Windows.Forms.GroupBox
        Me.lbInfoSerial = New System.Windows.Forms.Label
        Me.gdbSerial = New System.Windows.Forms.GroupBox
        Me.nUDSerial = New System.Windows.Forms.NumericUpDown
        Me.txtSerial = New System.Windows.Forms.TextBox
        Me.cmdLerSerial = New System.Windows.Forms.Button
        Me.cmdEnviarSerial = New System.Windows.Forms.Button
        Me.tabGeral = New System.Windows.Forms.TabPage
        Me.gbTemp = New System.Windows.Forms.GroupBox
        Me.txtPT100_1Temp_In = New System.Windows.Forms.TextBox
        Me.cmdPT100_1Temp = New System.Windows.Forms.Button
        Me.txtPT100_1Temp_Out = New System.Windows.Forms.TextBox
        Me.gbEscala = New System.Windows.Forms.GroupBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtZero20mA = New System.Windows.Forms.TextBox
        Me.lbl10V = New System.Windows.Forms.Label
        Me.lbl5V = New System.Windows.Forms.Label
        Me.lbl176_150mV = New System.Windows.Forms.Label
        Me.lbl88_75mV = New System.Windows.Forms.Label
        Me.lbl44_35mV = New System.Windows.Forms.Label
        Me.txtZero10V = New System.Windows.Forms.TextBox
        Me.txtZero5V = New System.Windows.Forms.TextBox
        Me.txtZero176mV = New System.Windows.Forms.TextBox
        Me.txtZero88mV = New System.Windows.Forms.TextBox
        Me.txtZero44mV = New System.Windows.Forms.TextBox
        Me.cmdZero = New System.Windows.Forms.Button
        Me.txtZeroSaidaAnaAD = New System.Windows.Forms.TextBox
        Me.gbEscala44mV = New System.Windows.Forms.GroupBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtSpanAD44mV = New System.Windows.Forms.TextBox
        Me.cmdSpan44mV = New System.Windows.Forms.Button
        Me.txtSpan44mV = New System.Windows.Forms.TextBox
        Me.cmdZeroSaidaAnalogica = New System.Windows.Forms.Button
        Me.txtZeroSaidaAna = New System.Windows.Forms.TextBox
        Me.gbEscala10V = New System.Windows.Forms.GroupBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.txtSpanAD10V = New System.Windows.Forms.TextBox
        Me.cmdSpan10V = New System.Windows.Forms.Button
        Me.txtSpan10V = New System.Windows.Forms.TextBox
        Me.gbEscala88mV = New System.Windows.Forms.GroupBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtSpanAD88mV = New System.Windows.Forms.TextBox
        Me.cmdSpan88mV = New System.Windows.Forms.Button
        Me.txtSpan88mV = New System.Windows.Forms.TextBox
        Me.gbEscala176mv = New System.Windows.Forms.GroupBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtSpanAD176mV = New System.Windows.Forms.TextBox
        Me.cmdSpan176mV = New System.Windows.Forms.Button
        Me.txtSpan176mV = New System.Windows.Forms.TextBox
        Me.gbSaidaAnalogica = New System.Windows.Forms.GroupBox
        Me.txtSpanSAnaCorrenteAD = New System.Windows.Forms.TextBox
        Me.txtSpanSAnaCorrente = New System.Windows.Forms.TextBox
        Me.txtSpanSAnaTensaoAD = New System.Windows.Forms.TextBox
        Me.cmdSpanSAnaCorrente = New System.Windows.Forms.Button
        Me.cmdSpanSAnaTensao = New System.Windows.Forms.Button
        Me.txtSpanSAnaTensao = New System.Windows.Forms.TextBox
        Me.gbEscala5V = New System.Windows.Forms.GroupBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.txtSpanAD5V = New System.Windows.Forms.TextBox
        Me.cmdSpan5V = New System.Windows.Forms.Button
        Me.txtSpan5V = New System.Windows.Forms.TextBox
        Me.gbEscalaCorrente20mV = New System.Windows.Forms.GroupBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtSpanCorrenteAD_20mA = New System.Windows.Forms.TextBox
        Me.cmdSpanCorrente_20mA = New System.Windows.Forms.Button
        Me.txtSpanCorrente_20mA = New System.Windows.Forms.TextBox
        Me.gbTRefAD = New System.Windows.Forms.GroupBox
        Me.cmdTensaoRefAD = New System.Windows.Forms.Button
        Me.txtTensaoRefAD = New System.Windows.Forms.TextBox
        Me.tabPT100 = New System.Windows.Forms.TabPage
        Me.gbCorrPT100mAC16 = New System.Windows.Forms.GroupBox
        Me.cmdCorrPT100mAC16 = New System.Windows.Forms.Button
        Me.txtCorrPT100mAC16 = New System.Windows.Forms.TextBox
        Me.gbCorrPT100mAC15 = New System.Windows.Forms.GroupBox
        Me.cmdCorrPT100mAC15 = New System.Windows.Forms.Button
        Me.txtCorrPT100mAC15 = New System.Windows.Forms.TextBox
        Me.gbCorrPT100mAC14 = New System.Windows.Forms.GroupBox
        Me.cmdCorrPT100mAC14 = New System.Windows.Forms.Button
        Me.txtCorrPT100mAC14 = New System.Windows.Forms.TextBox
        Me.gbCorrPT100mAC13 = New System.Windows.Forms.GroupBox
        Me.cmdCorrPT100mAC13 = New System.Windows.Forms.Button
        Me.txtCorrPT100mAC13 = New System.Windows.Forms.TextBox
        Me.gbCorrPT100mAC12 = New System.Windows.Forms.GroupBox
        Me.cmdCorrPT100mAC12 = New System.Windows.Forms.Button
        Me.txtCorrPT100mAC12 = New System.Windows.Forms.TextBox
        Me.gbCorrPT100mAC11 = New System.Windows.Forms.GroupBox
        Me.cmdCorrPT100mAC11 = New System.Windows.Forms.Button
        Me.txtCorrPT100mAC11 = New System.Windows.Forms.TextBox
        Me.gbEscalaPT100 = New System.Windows.Forms.GroupBox
        Me.txtZeroPT100AD = New System.Windows.Forms.TextBox
        Me.cmdZeroPT100_350mV = New System.Windows.Forms.Button
        Me.gbEscalaPT100350mV = New System.Windows.Forms.GroupBox
        Me.Label40 = New System.Windows.Forms.Label
        Me.txtSpanPT100_AD350mV = New System.Windows.Forms.TextBox
        Me.cmdSpanPT100_350mV = New System.Windows.Forms.Button
        Me.txtSpanPT100_350mV = New System.Windows.Forms.TextBox
        Me.gbCorrPT100mAC10 = New System.Windows.Forms.GroupBox
        Me.cmdCorrPT100mAC10 = New System.Windows.Forms.Button
        Me.txtCorrPT100mAC10 = New System.Windows.Forms.TextBox
        Me.gbCorrPT100mAC1 = New System.Windows.Forms.GroupBox
        Me.cmdCorrPT100mAC1 = New System.Windows.Forms.Button
        Me.txtCorrPT100mAC1 = New System.Windows.Forms.TextBox
        Me.gbCorrPT100mAC2 = New System.Windows.Forms.GroupBox
        Me.cmdCorrPT100mAC2 = New System.Windows.Forms.Button
        Me.txtCorrPT100mAC2 = New System.Windows.Forms.TextBox
        Me.gbCorrPT100mAC3 = New System.Windows.Forms.GroupBox
        Me.cmdCorrPT100mAC3 = New System.Windows.Forms.Button
        Me.txtCorrPT100mAC3 = New System.Windows.Forms.TextBox
        Me.gbCorrPT100mAC9 = New System.Windows.Forms.GroupBox
        Me.cmdCorrPT100mAC9 = New System.Windows.Forms.Button
        Me.txtCorrPT100mAC9 = New System.Windows.Forms.TextBox
        Me.gbCorrPT100mAC4 = New System.Windows.Forms.GroupBox
        Me.cmdCorrPT100mAC4 = New System.Windows.Forms.Button
        Me.txtCorrPT100mAC4 = New System.Windows.Forms.TextBox
        Me.gbCorrPT100mAC8 = New System.Windows.Forms.GroupBox
        Me.cmdCorrPT100mAC8 = New System.Windows.Forms.Button
        Me.txtCorrPT100mAC8 = New System.Windows.Forms.TextBox
        Me.gbCorrPT100mAC5 = New System.Windows.Forms.GroupBox
        Me.cmdCorrPT100mAC5 = New System.Windows.Forms.Button
        Me.txtCorrPT100mAC5 = New System.Windows.Forms.TextBox
        Me.gbCorrPT100mAC7 = New System.Windows.Forms.GroupBox
        Me.cmdCorrPT100mAC7 = New System.Windows.Forms.Button
        Me.txtCorrPT100mAC7 = New System.Windows.Forms.TextBox
        Me.gbCorrPT100mAC6 = New System.Windows.Forms.GroupBox
        Me.cmdCorrPT100mAC6 = New System.Windows.Forms.Button
        Me.txtCorrPT100mAC6 = New System.Windows.Forms.TextBox
        Me.tabCorrente = New System.Windows.Forms.TabPage
        Me.gbEscalaCorrente20mV_C16 = New System.Windows.Forms.GroupBox
        Me.Label32 = New System.Windows.Forms.Label
        Me.txtSpanCorrenteAD_20mA_C16 = New System.Windows.Forms.TextBox
        Me.cmdSpanCorrente_20mA_C16 = New System.Windows.Forms.Button
        Me.txtSpanCorrente_20mA_C16 = New System.Windows.Forms.TextBox
        Me.gbEscalaCorrente20mV_C15 = New System.Windows.Forms.GroupBox
        Me.Label31 = New System.Windows.Forms.Label
        Me.txtSpanCorrenteAD_20mA_C15 = New System.Windows.Forms.TextBox
        Me.cmdSpanCorrente_20mA_C15 = New System.Windows.Forms.Button
        Me.txtSpanCorrente_20mA_C15 = New System.Windows.Forms.TextBox
        Me.gbEscalaCorrente20mV_C14 = New System.Windows.Forms.GroupBox
        Me.Label30 = New System.Windows.Forms.Label
        Me.txtSpanCorrenteAD_20mA_C14 = New System.Windows.Forms.TextBox
        Me.cmdSpanCorrente_20mA_C14 = New System.Windows.Forms.Button
        Me.txtSpanCorrente_20mA_C14 = New System.Windows.Forms.TextBox
        Me.gbEscalaCorrente20mV_C13 = New System.Windows.Forms.GroupBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.txtSpanCorrenteAD_20mA_C13 = New System.Windows.Forms.TextBox
        Me.cmdSpanCorrente_20mA_C13 = New System.Windows.Forms.Button
        Me.txtSpanCorrente_20mA_C13 = New System.Windows.Forms.TextBox
        Me.gbEscalaCorrente20mV_C12 = New System.Windows.Forms.GroupBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.txtSpanCorrenteAD_20mA_C12 = New System.Windows.Forms.TextBox
        Me.cmdSpanCorrente_20mA_C12 = New System.Windows.Forms.Button
        Me.txtSpanCorrente_20mA_C12 = New System.Windows.Forms.TextBox
        Me.gbEscalaCorrente20mV_C11 = New System.Windows.Forms.GroupBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.txtSpanCorrenteAD_20mA_C11 = New System.Windows.Forms.TextBox
        Me.cmdSpanCorrente_20mA_C11 = New System.Windows.Forms.Button
        Me.txtSpanCorrente_20mA_C11 = New System.Windows.Forms.TextBox
        Me.gbEscalaCorrente20mV_C10 = New System.Windows.Forms.GroupBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.txtSpanCorrenteAD_20mA_C10 = New System.Windows.Forms.TextBox
        Me.cmdSpanCorrente_20mA_C10 = New System.Windows.Forms.Button
        Me.txtSpanCorrente_20mA_C10 = New System.Windows.Forms.TextBox
        Me.gbEscalaCorrente20mV_C9 = New System.Windows.Forms.GroupBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.txtSpanCorrenteAD_20mA_C9 = New System.Windows.Forms.TextBox
        Me.cmdSpanCorrente_20mA_C9 = New System.Windows.Forms.Button
        Me.txtSpanCorrente_20mA_C9 = New System.Windows.Forms.TextBox
        Me.gbEscalaCorrente20mV_C8 = New System.Windows.Forms.GroupBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.txtSpanCorrenteAD_20mA_C8 = New System.Windows.Forms.TextBox
        Me.cmdSpanCorrente_20mA_C8 = New System.Windows.Forms.Button
        Me.txtSpanCorrente_20mA_C8 = New System.Windows.Forms.TextBox
        Me.gbEscalaCorrente20mV_C7 = New System.Windows.Forms.GroupBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.txtSpanCorrenteAD_20mA_C7 = New System.Windows.Forms.TextBox
        Me.cmdSpanCorrente_20mA_C7 = New System.Windows.Forms.Button
        Me.txtSpanCorrente_20mA_C7 = New System.Windows.Forms.TextBox
        Me.gbEscalaCorrente20mV_C6 = New System.Windows.Forms.GroupBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.txtSpanCorrenteAD_20mA_C6 = New System.Windows.Forms.TextBox
        Me.cmdSpanCorrente_20mA_C6 = New System.Windows.Forms.Button
        Me.txtSpanCorrente_20mA_C6 = New System.Windows.Forms.TextBox
        Me.gbEscalaCorrente20mV_C5 = New System.Windows.Forms.GroupBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.txtSpanCorrenteAD_20mA_C5 = New System.Windows.Forms.TextBox
        Me.cmdSpanCorrente_20mA_C5 = New System.Windows.Forms.Button
        Me.txtSpanCorrente_20mA_C5 = New System.Windows.Forms.TextBox
        Me.gbEscalaCorrente20mV_C4 = New System.Windows.Forms.GroupBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.txtSpanCorrenteAD_20mA_C4 = New System.Windows.Forms.TextBox
        Me.cmdSpanCorrente_20mA_C4 = New System.Windows.Forms.Button
        Me.txtSpanCorrente_20mA_C4 = New System.Windows.Forms.TextBox
        Me.gbEscalaCorrente20mV_C3 = New System.Windows.Forms.GroupBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.txtSpanCorrenteAD_20mA_C3 = New System.Windows.Forms.TextBox
        Me.cmdSpanCorrente_20mA_C3 = New System.Windows.Forms.Button
        Me.txtSpanCorrente_20mA_C3 = New System.Windows.Forms.TextBox
        Me.gbEscalaCorrente20mV_C2 = New System.Windows.Forms.GroupBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.txtSpanCorrenteAD_20mA_C2 = New System.Windows.Forms.TextBox
        Me.cmdSpanCorrente_20mA_C2 = New System.Windows.Forms.Button
        Me.txtSpanCorrente_20mA_C2 = New System.Windows.Forms.TextBox
        Me.gbEscalaCorrente20mV_C1 = New System.Windows.Forms.GroupBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.txtSpanCorrenteAD_20mA_C1 = New System.Windows.Forms.TextBox
        Me.cmdSpanCorrente_20mA_C1 = New System.Windows.Forms.Button
        Me.txtSpanCorrente_20mA_C1 = New System.Windows.Forms.TextBox
        Me.tabPT100_1 = New System.Windows.Forms.TabPage
        Me.gbPT100_1Canais = New System.Windows.Forms.GroupBox
        Me.cmdLerPT100_1 = New System.Windows.Forms.Button
        Me.dgPT100_Canais = New System.Windows.Forms.DataGridView
        Me.Canal = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Valor = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.gbSpanPT100Linha = New System.Windows.Forms.GroupBox
        Me.Label38 = New System.Windows.Forms.Label
        Me.Label39 = New System.Windows.Forms.Label
        Me.txtSpanPT100_AD75mV_Linha = New System.Windows.Forms.TextBox
        Me.cmdSpanPT100_1_Linha = New System.Windows.Forms.Button
        Me.txtSpanPT100_75mV_Linha = New System.Windows.Forms.TextBox
        Me.gbZeroPT100 = New System.Windows.Forms.GroupBox
        Me.Label42 = New System.Windows.Forms.Label
        Me.Label41 = New System.Windows.Forms.Label
        Me.txtZeroPT100AD_1_Linha = New System.Windows.Forms.TextBox
        Me.txtZeroPT100AD_1 = New System.Windows.Forms.TextBox
        Me.cmdZeroPT100_1 = New System.Windows.Forms.Button
        Me.gbEscalaPT620mV = New System.Windows.Forms.GroupBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.lblPT100_700 = New System.Windows.Forms.Label
        Me.txtSpanPT100_AD620mV = New System.Windows.Forms.TextBox
        Me.cmdSpanPT100_620mV = New System.Windows.Forms.Button
        Me.txtSpanPT100_620mV = New System.Windows.Forms.TextBox
        Me.gbCurrPT100 = New System.Windows.Forms.GroupBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.cmdCorrentePT100_1 = New System.Windows.Forms.Button
        Me.txtCorrentePT100_1 = New System.Windows.Forms.TextBox
        Me.tabArquivo = New System.Windows.Forms.TabPage
        Me.gbArquivo = New System.Windows.Forms.GroupBox
        Me.txtPathArquivoCal = New System.Windows.Forms.TextBox
        Me.lblAcessadoEm = New System.Windows.Forms.Label
        Me.lblModificadoEm = New System.Windows.Forms.Label
        Me.lblCriadoEm = New System.Windows.Forms.Label
        Me.lblTamanho = New System.Windows.Forms.Label
        Me.lblArquiAcess = New System.Windows.Forms.Label
        Me.lblArquivoMod = New System.Windows.Forms.Label
        Me.lblArquivoCriado = New System.Windows.Forms.Label
        Me.lblTam = New System.Windows.Forms.Label
        Me.cmdDownload = New System.Windows.Forms.Button
        Me.cmdAbrir = New System.Windows.Forms.Button
        Me.tabRTD = New System.Windows.Forms.TabPage
        Me.gbCu10_Canais = New System.Windows.Forms.GroupBox
        Me.cmdLerCu10 = New System.Windows.Forms.Button
        Me.dgCu10_Canais = New System.Windows.Forms.DataGridView
        Me.dgCu10Column_Canal = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dgCu10Column_Valor = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.GroupBox14 = New System.Windows.Forms.GroupBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtSpanCu10AD = New System.Windows.Forms.TextBox
        Me.txtSpanCu10 = New System.Windows.Forms.TextBox
        Me.cmdSpanCu10 = New System.Windows.Forms.Button
        Me.GroupBox13 = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtZeroCu10AD_Linha = New System.Windows.Forms.TextBox
        Me.txtZeroCu10AD = New System.Windows.Forms.TextBox
        Me.cmdZeroCu10 = New System.Windows.Forms.Button
        Me.tabChangeWUI211 = New System.Windows.Forms.TabPage
        Me.gbTrocaWUI211 = New System.Windows.Forms.GroupBox
        Me.optWUI211_16 = New System.Windows.Forms.RadioButton
        Me.optWUI211_10 = New System.Windows.Forms.RadioButton
        Me.txtWUI211_Atual = New System.Windows.Forms.TextBox
        Me.cmdSendCmdTrocaWUI211 = New System.Windows.Forms.Button
        Me.cmdOk = New System.Windows.Forms.Button
        Me.cmdSalvar = New System.Windows.Forms.Button
        Me.cmdResetCalib = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.btnADLogger = New System.Windows.Forms.Button
        Me.Label16 = New System.Windows.Forms.Label
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.TextBox43 = New System.Windows.Forms.TextBox
        Me.Button22 = New System.Windows.Forms.Button
        Me.TextBox44 = New System.Windows.Forms.TextBox
        Me.Button23 = New System.Windows.Forms.Button
        Me.TextBox45 = New System.Windows.Forms.TextBox
        Me.Button24 = New System.Windows.Forms.Button
        Me.TextBox46 = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.TextBox3 = New System.Windows.Forms.TextBox
        Me.Button2 = New System.Windows.Forms.Button
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.TextBox4 = New System.Windows.Forms.TextBox
        Me.Button3 = New System.Windows.Forms.Button
        Me.TextBox5 = New System.Windows.Forms.TextBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.TextBox6 = New System.Windows.Forms.TextBox
        Me.Button4 = New System.Windows.Forms.Button
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.TextBox7 = New System.Windows.Forms.TextBox
        Me.Button5 = New System.Windows.Forms.Button
        Me.TextBox8 = New System.Windows.Forms.TextBox
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.Label34 = New System.Windows.Forms.Label
        Me.Button6 = New System.Windows.Forms.Button
        Me.TextBox9 = New System.Windows.Forms.TextBox
        Me.Label35 = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.TextBox10 = New System.Windows.Forms.TextBox
        Me.Button7 = New System.Windows.Forms.Button
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.TextBox11 = New System.Windows.Forms.TextBox
        Me.Button8 = New System.Windows.Forms.Button
        Me.TextBox12 = New System.Windows.Forms.TextBox
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.TextBox13 = New System.Windows.Forms.TextBox
        Me.Button9 = New System.Windows.Forms.Button
        Me.GroupBox10 = New System.Windows.Forms.GroupBox
        Me.TextBox14 = New System.Windows.Forms.TextBox
        Me.Button10 = New System.Windows.Forms.Button
        Me.TextBox15 = New System.Windows.Forms.TextBox
        Me.GroupBox11 = New System.Windows.Forms.GroupBox
        Me.Label37 = New System.Windows.Forms.Label
        Me.Button11 = New System.Windows.Forms.Button
        Me.TextBox16 = New System.Windows.Forms.TextBox
        Me.tmrLerCanais = New System.Windows.Forms.Timer(Me.components)
        Me.gbAcesso = New System.Windows.Forms.GroupBox
        Me.lblnomeCompleto = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.gbLogin = New System.Windows.Forms.GroupBox
        Me.btnLogin = New System.Windows.Forms.Button
        Me.lblSenha = New System.Windows.Forms.Label
        Me.lblUsuario = New System.Windows.Forms.Label
        Me.txtSenha = New System.Windows.Forms.TextBox
        Me.txtUsuario = New System.Windows.Forms.TextBox
        Me.gbCalibracao.SuspendLayout()
        Me.tabCalibracao.SuspendLayout()
        Me.TabTrocaSerial.SuspendLayout()
        Me.gbInfo.SuspendLayout()
        Me.gdbSerial.SuspendLayout()
        CType(Me.nUDSerial, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabGeral.SuspendLayout()
        Me.gbTemp.SuspendLayout()
        Me.gbEscala.SuspendLayout()
        Me.gbEscala44mV.SuspendLayout()
        Me.gbEscala10V.SuspendLayout()
        Me.gbEscala88mV.SuspendLayout()
        Me.gbEscala176mv.SuspendLayout()
        Me.gbSaidaAnalogica.SuspendLayout()
        Me.gbEscala5V.SuspendLayout()
        Me.gbEscalaCorrente20mV.SuspendLayout()
        Me.gbTRefAD.SuspendLayout()
        Me.tabPT100.SuspendLayout()
        Me.gbCorrPT100mAC16.SuspendLayout()
        Me.gbCorrPT100mAC15.SuspendLayout()
        Me.gbCorrPT100mAC14.SuspendLayout()
        Me.gbCorrPT100mAC13.SuspendLayout()
        Me.gbCorrPT100mAC12.SuspendLayout()
        Me.gbCorrPT100mAC11.SuspendLayout()
        Me.gbEscalaPT100.SuspendLayout()
        Me.gbEscalaPT100350mV.SuspendLayout()
        Me.gbCorrPT100mAC10.SuspendLayout()
        Me.gbCorrPT100mAC1.SuspendLayout()
        Me.gbCorrPT100mAC2.SuspendLayout()
        Me.gbCorrPT100mAC3.SuspendLayout()
        Me.gbCorrPT100mAC9.SuspendLayout()
        Me.gbCorrPT100mAC4.SuspendLayout()
        Me.gbCorrPT100mAC8.SuspendLayout()
        Me.gbCorrPT100mAC5.SuspendLayout()
        Me.gbCorrPT100mAC7.SuspendLayout()
        Me.gbCorrPT100mAC6.SuspendLayout()
        Me.tabCorrente.SuspendLayout()
        Me.gbEscalaCorrente20mV_C16.SuspendLayout()
        Me.gbEscalaCorrente20mV_C15.SuspendLayout()
        Me.gbEscalaCorrente20mV_C14.SuspendLayout()
        Me.gbEscalaCorrente20mV_C13.SuspendLayout()
        Me.gbEscalaCorrente20mV_C12.SuspendLayout()
        Me.gbEscalaCorrente20mV_C11.SuspendLayout()
        Me.gbEscalaCorrente20mV_C10.SuspendLayout()
        Me.gbEscalaCorrente20mV_C9.SuspendLayout()
        Me.gbEscalaCorrente20mV_C8.SuspendLayout()
        Me.gbEscalaCorrente20mV_C7.SuspendLayout()
        Me.gbEscalaCorrente20mV_C6.SuspendLayout()
        Me.gbEscalaCorrente20mV_C5.SuspendLayout()
        Me.gbEscalaCorrente20mV_C4.SuspendLayout()
        Me.gbEscalaCorrente20mV_C3.SuspendLayout()
        Me.gbEscalaCorrente20mV_C2.SuspendLayout()
        Me.gbEscalaCorrente20mV_C1.SuspendLayout()
        Me.tabPT100_1.SuspendLayout()
        Me.gbPT100_1Canais.SuspendLayout()
        CType(Me.dgPT100_Canais, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbSpanPT100Linha.SuspendLayout()
        Me.gbZeroPT100.SuspendLayout()
        Me.gbEscalaPT620mV.SuspendLayout()
        Me.gbCurrPT100.SuspendLayout()
        Me.tabArquivo.SuspendLayout()
        Me.gbArquivo.SuspendLayout()
        Me.tabRTD.SuspendLayout()
        Me.gbCu10_Canais.SuspendLayout()
        CType(Me.dgCu10_Canais, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox14.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.tabChangeWUI211.SuspendLayout()
        Me.gbTrocaWUI211.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.gbAcesso.SuspendLayout()
        Me.gbLogin.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbCalibracao
        '
        Me.gbCalibracao.Controls.Add(Me.tabCalibracao)
        Me.gbCalibracao.Location = New System.Drawing.Point(12, 58)
        Me.gbCalibracao.Name = "gbCalibracao"
        Me.gbCalibracao.Size = New System.Drawing.Size(781, 497)
        Me.gbCalibracao.TabIndex = 4
        Me.gbCalibracao.TabStop = False
        Me.gbCalibracao.Text = "Calibração"
        Me.gbCalibracao.Visible = False
        '
        'tabCalibracao
        '
        Me.tabCalibracao.Controls.Add(Me.TabTrocaSerial)
        Me.tabCalibracao.Controls.Add(Me.tabGeral)
        Me.tabCalibracao.Controls.Add(Me.tabPT100)
        Me.tabCalibracao.Controls.Add(Me.tabCorrente)
        Me.tabCalibracao.Controls.Add(Me.tabPT100_1)
        Me.tabCalibracao.Controls.Add(Me.tabArquivo)
        Me.tabCalibracao.Controls.Add(Me.tabRTD)
        Me.tabCalibracao.Controls.Add(Me.tabChangeWUI211)
        Me.tabCalibracao.HotTrack = True
        Me.tabCalibracao.Location = New System.Drawing.Point(11, 21)
        Me.tabCalibracao.Name = "tabCalibracao"
        Me.tabCalibracao.SelectedIndex = 0
        Me.tabCalibracao.Size = New System.Drawing.Size(758, 467)
        Me.tabCalibracao.TabIndex = 0
        '
        'TabTrocaSerial
        '
        Me.TabTrocaSerial.Controls.Add(Me.gbInfo)
        Me.TabTrocaSerial.Controls.Add(Me.gdbSerial)
        Me.TabTrocaSerial.Location = New System.Drawing.Point(4, 22)
        Me.TabTrocaSerial.Name = "TabTrocaSerial"
        Me.TabTrocaSerial.Padding = New System.Windows.Forms.Padding(3)
        Me.TabTrocaSerial.Size = New System.Drawing.Size(750, 441)
        Me.TabTrocaSerial.TabIndex = 5
        Me.TabTrocaSerial.Text = "Altera Serial"
        Me.TabTrocaSerial.UseVisualStyleBackColor = True
        '
        'gbInfo
        '
        Me.gbInfo.Controls.Add(Me.lbInfoSerial)
        Me.gbInfo.Location = New System.Drawing.Point(271, 17)
        Me.gbInfo.Name = "gbInfo"
        Me.gbInfo.Size = New System.Drawing.Size(365, 358)
        Me.gbInfo.TabIndex = 69
        Me.gbInfo.TabStop = False
        Me.gbInfo.Text = "Informações"
        '
        'lbInfoSerial
        '
        Me.lbInfoSerial.AutoSize = True
        Me.lbInfoSerial.Location = New System.Drawing.Point(15, 31)
        Me.lbInfoSerial.Name = "lbInfoSerial"
        Me.lbInfoSerial.Size = New System.Drawing.Size(0, 13)
        Me.lbInfoSerial.TabIndex = 9
        '
        'gdbSerial
        '
        Me.gdbSerial.Controls.Add(Me.nUDSerial)
        Me.gdbSerial.Controls.Add(Me.txtSerial)
        Me.gdbSerial.Controls.Add(Me.cmdLerSerial)
        Me.gdbSerial.Controls.Add(Me.cmdEnviarSerial)
        Me.gdbSerial.Location = New System.Drawing.Point(16, 17)
        Me.gdbSerial.Name = "gdbSerial"
        Me.gdbSerial.Size = New System.Drawing.Size(157, 104)
        Me.gdbSerial.TabIndex = 8
        Me.gdbSerial.TabStop = False
        Me.gdbSerial.Text = "Número Serial "
        '
        'nUDSerial
        '
        Me.nUDSerial.Location = New System.Drawing.Point(18, 62)
        Me.nUDSerial.Maximum = New Decimal(New Integer() {66000, 0, 0, 0})
        Me.nUDSerial.Name = "nUDSerial"
        Me.nUDSerial.Size = New System.Drawing.Size(65, 20)
        Me.nUDSerial.TabIndex = 28
        '
        'txtSerial
        '
        Me.txtSerial.Location = New System.Drawing.Point(18, 29)
        Me.txtSerial.Name = "txtSerial"
        Me.txtSerial.ReadOnly = True
        Me.txtSerial.Size = New System.Drawing.Size(65, 20)
        Me.txtSerial.TabIndex = 30
        '
        'cmdLerSerial
        '
        Me.cmdLerSerial.Location = New System.Drawing.Point(93, 29)
        Me.cmdLerSerial.Name = "cmdLerSerial"
        Me.cmdLerSerial.Size = New System.Drawing.Size(47, 20)
        Me.cmdLerSerial.TabIndex = 29
        Me.cmdLerSerial.Text = "Ler"
        Me.cmdLerSerial.UseVisualStyleBackColor = True
        '
        'cmdEnviarSerial
        '
        Me.cmdEnviarSerial.Location = New System.Drawing.Point(93, 62)
        Me.cmdEnviarSerial.Name = "cmdEnviarSerial"
        Me.cmdEnviarSerial.Size = New System.Drawing.Size(47, 20)
        Me.cmdEnviarSerial.TabIndex = 28
        Me.cmdEnviarSerial.Text = "Enviar"
        Me.cmdEnviarSerial.UseVisualStyleBackColor = True
        '
        'tabGeral
        '
        Me.tabGeral.Controls.Add(Me.gbTemp)
        Me.tabGeral.Controls.Add(Me.gbEscala)
        Me.tabGeral.Controls.Add(Me.txtZeroSaidaAnaAD)
        Me.tabGeral.Controls.Add(Me.gbEscala44mV)
        Me.tabGeral.Controls.Add(Me.cmdZeroSaidaAnalogica)
        Me.tabGeral.Controls.Add(Me.txtZeroSaidaAna)
        Me.tabGeral.Controls.Add(Me.gbEscala10V)
        Me.tabGeral.Controls.Add(Me.gbEscala88mV)
        Me.tabGeral.Controls.Add(Me.gbEscala176mv)
        Me.tabGeral.Controls.Add(Me.gbSaidaAnalogica)
        Me.tabGeral.Controls.Add(Me.gbEscala5V)
        Me.tabGeral.Controls.Add(Me.gbEscalaCorrente20mV)
        Me.tabGeral.Controls.Add(Me.gbTRefAD)
        Me.tabGeral.Location = New System.Drawing.Point(4, 22)
        Me.tabGeral.Name = "tabGeral"
        Me.tabGeral.Padding = New System.Windows.Forms.Padding(3)
        Me.tabGeral.Size = New System.Drawing.Size(750, 441)
        Me.tabGeral.TabIndex = 0
        Me.tabGeral.Text = "Geral"
        Me.tabGeral.UseVisualStyleBackColor = True
        '
        'gbTemp
        '
        Me.gbTemp.Controls.Add(Me.txtPT100_1Temp_In)
        Me.gbTemp.Controls.Add(Me.cmdPT100_1Temp)
        Me.gbTemp.Controls.Add(Me.txtPT100_1Temp_Out)
        Me.gbTemp.Location = New System.Drawing.Point(402, 74)
        Me.gbTemp.Name = "gbTemp"
        Me.gbTemp.Size = New System.Drawing.Size(172, 85)
        Me.gbTemp.TabIndex = 87
        Me.gbTemp.TabStop = False
        Me.gbTemp.Text = "Temperatura ºC"
        '
        'txtPT100_1Temp_In
        '
        Me.txtPT100_1Temp_In.Location = New System.Drawing.Point(79, 20)
        Me.txtPT100_1Temp_In.Name = "txtPT100_1Temp_In"
        Me.txtPT100_1Temp_In.Size = New System.Drawing.Size(77, 20)
        Me.txtPT100_1Temp_In.TabIndex = 55
        '
        'cmdPT100_1Temp
        '
        Me.cmdPT100_1Temp.Location = New System.Drawing.Point(6, 18)
        Me.cmdPT100_1Temp.Name = "cmdPT100_1Temp"
        Me.cmdPT100_1Temp.Size = New System.Drawing.Size(63, 23)
        Me.cmdPT100_1Temp.TabIndex = 54
        Me.cmdPT100_1Temp.Text = "Enviar"
        Me.cmdPT100_1Temp.UseVisualStyleBackColor = True
        '
        'txtPT100_1Temp_Out
        '
        Me.txtPT100_1Temp_Out.Location = New System.Drawing.Point(79, 44)
        Me.txtPT100_1Temp_Out.Name = "txtPT100_1Temp_Out"
        Me.txtPT100_1Temp_Out.ReadOnly = True
        Me.txtPT100_1Temp_Out.Size = New System.Drawing.Size(77, 20)
        Me.txtPT100_1Temp_Out.TabIndex = 38
        '
        'gbEscala
        '
        Me.gbEscala.Controls.Add(Me.Label6)
        Me.gbEscala.Controls.Add(Me.txtZero20mA)
        Me.gbEscala.Controls.Add(Me.lbl10V)
        Me.gbEscala.Controls.Add(Me.lbl5V)
        Me.gbEscala.Controls.Add(Me.lbl176_150mV)
        Me.gbEscala.Controls.Add(Me.lbl88_75mV)
        Me.gbEscala.Controls.Add(Me.lbl44_35mV)
        Me.gbEscala.Controls.Add(Me.txtZero10V)
        Me.gbEscala.Controls.Add(Me.txtZero5V)
        Me.gbEscala.Controls.Add(Me.txtZero176mV)
        Me.gbEscala.Controls.Add(Me.txtZero88mV)
        Me.gbEscala.Controls.Add(Me.txtZero44mV)
        Me.gbEscala.Controls.Add(Me.cmdZero)
        Me.gbEscala.Location = New System.Drawing.Point(6, 6)
        Me.gbEscala.Name = "gbEscala"
        Me.gbEscala.Size = New System.Drawing.Size(190, 179)
        Me.gbEscala.TabIndex = 60
        Me.gbEscala.TabStop = False
        Me.gbEscala.Text = "Zero de todos os canais"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(143, 157)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(34, 13)
        Me.Label6.TabIndex = 32
        Me.Label6.Text = "20mA"
        '
        'txtZero20mA
        '
        Me.txtZero20mA.Location = New System.Drawing.Point(62, 154)
        Me.txtZero20mA.Name = "txtZero20mA"
        Me.txtZero20mA.ReadOnly = True
        Me.txtZero20mA.Size = New System.Drawing.Size(75, 20)
        Me.txtZero20mA.TabIndex = 31
        '
        'lbl10V
        '
        Me.lbl10V.AutoSize = True
        Me.lbl10V.Location = New System.Drawing.Point(143, 27)
        Me.lbl10V.Name = "lbl10V"
        Me.lbl10V.Size = New System.Drawing.Size(26, 13)
        Me.lbl10V.TabIndex = 30
        Me.lbl10V.Text = "10V"
        '
        'lbl5V
        '
        Me.lbl5V.AutoSize = True
        Me.lbl5V.Location = New System.Drawing.Point(143, 53)
        Me.lbl5V.Name = "lbl5V"
        Me.lbl5V.Size = New System.Drawing.Size(20, 13)
        Me.lbl5V.TabIndex = 29
        Me.lbl5V.Text = "5V"
        '
        'lbl176_150mV
        '
        Me.lbl176_150mV.AutoSize = True
        Me.lbl176_150mV.Location = New System.Drawing.Point(143, 79)
        Me.lbl176_150mV.Name = "lbl176_150mV"
        Me.lbl176_150mV.Size = New System.Drawing.Size(40, 13)
        Me.lbl176_150mV.TabIndex = 28
        Me.lbl176_150mV.Text = "176mV"
        '
        'lbl88_75mV
        '
        Me.lbl88_75mV.AutoSize = True
        Me.lbl88_75mV.Location = New System.Drawing.Point(143, 105)
        Me.lbl88_75mV.Name = "lbl88_75mV"
        Me.lbl88_75mV.Size = New System.Drawing.Size(34, 13)
        Me.lbl88_75mV.TabIndex = 27
        Me.lbl88_75mV.Text = "88mV"
        '
        'lbl44_35mV
        '
        Me.lbl44_35mV.AutoSize = True
        Me.lbl44_35mV.Location = New System.Drawing.Point(143, 131)
        Me.lbl44_35mV.Name = "lbl44_35mV"
        Me.lbl44_35mV.Size = New System.Drawing.Size(34, 13)
        Me.lbl44_35mV.TabIndex = 26
        Me.lbl44_35mV.Text = "44mV"
        '
        'txtZero10V
        '
        Me.txtZero10V.Location = New System.Drawing.Point(62, 24)
        Me.txtZero10V.Name = "txtZero10V"
        Me.txtZero10V.ReadOnly = True
        Me.txtZero10V.Size = New System.Drawing.Size(75, 20)
        Me.txtZero10V.TabIndex = 25
        '
        'txtZero5V
        '
        Me.txtZero5V.Location = New System.Drawing.Point(62, 50)
        Me.txtZero5V.Name = "txtZero5V"
        Me.txtZero5V.ReadOnly = True
        Me.txtZero5V.Size = New System.Drawing.Size(75, 20)
        Me.txtZero5V.TabIndex = 24
        '
        'txtZero176mV
        '
        Me.txtZero176mV.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtZero176mV.Location = New System.Drawing.Point(62, 76)
        Me.txtZero176mV.Name = "txtZero176mV"
        Me.txtZero176mV.ReadOnly = True
        Me.txtZero176mV.Size = New System.Drawing.Size(75, 20)
        Me.txtZero176mV.TabIndex = 23
        '
        'txtZero88mV
        '
        Me.txtZero88mV.Location = New System.Drawing.Point(62, 102)
        Me.txtZero88mV.Name = "txtZero88mV"
        Me.txtZero88mV.ReadOnly = True
        Me.txtZero88mV.Size = New System.Drawing.Size(75, 20)
        Me.txtZero88mV.TabIndex = 22
        '
        'txtZero44mV
        '
        Me.txtZero44mV.Location = New System.Drawing.Point(62, 128)
        Me.txtZero44mV.Name = "txtZero44mV"
        Me.txtZero44mV.ReadOnly = True
        Me.txtZero44mV.Size = New System.Drawing.Size(75, 20)
        Me.txtZero44mV.TabIndex = 21
        '
        'cmdZero
        '
        Me.cmdZero.Location = New System.Drawing.Point(6, 22)
        Me.cmdZero.Name = "cmdZero"
        Me.cmdZero.Size = New System.Drawing.Size(50, 23)
        Me.cmdZero.TabIndex = 20
        Me.cmdZero.Text = "Zero"
        Me.cmdZero.UseVisualStyleBackColor = True
        '
        'txtZeroSaidaAnaAD
        '
        Me.txtZeroSaidaAnaAD.BackColor = System.Drawing.SystemColors.Control
        Me.txtZeroSaidaAnaAD.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtZeroSaidaAnaAD.ForeColor = System.Drawing.Color.Red
        Me.txtZeroSaidaAnaAD.Location = New System.Drawing.Point(481, 209)
        Me.txtZeroSaidaAnaAD.Name = "txtZeroSaidaAnaAD"
        Me.txtZeroSaidaAnaAD.ReadOnly = True
        Me.txtZeroSaidaAnaAD.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroSaidaAnaAD.TabIndex = 69
        Me.txtZeroSaidaAnaAD.Visible = False
        '
        'gbEscala44mV
        '
        Me.gbEscala44mV.Controls.Add(Me.Label4)
        Me.gbEscala44mV.Controls.Add(Me.txtSpanAD44mV)
        Me.gbEscala44mV.Controls.Add(Me.cmdSpan44mV)
        Me.gbEscala44mV.Controls.Add(Me.txtSpan44mV)
        Me.gbEscala44mV.Location = New System.Drawing.Point(6, 191)
        Me.gbEscala44mV.Name = "gbEscala44mV"
        Me.gbEscala44mV.Size = New System.Drawing.Size(190, 74)
        Me.gbEscala44mV.TabIndex = 63
        Me.gbEscala44mV.TabStop = False
        Me.gbEscala44mV.Text = "Escala 44mV (35mV)"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(151, 48)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(27, 13)
        Me.Label4.TabIndex = 33
        Me.Label4.Text = "A/D"
        '
        'txtSpanAD44mV
        '
        Me.txtSpanAD44mV.Location = New System.Drawing.Point(66, 44)
        Me.txtSpanAD44mV.Name = "txtSpanAD44mV"
        Me.txtSpanAD44mV.ReadOnly = True
        Me.txtSpanAD44mV.Size = New System.Drawing.Size(75, 20)
        Me.txtSpanAD44mV.TabIndex = 48
        '
        'cmdSpan44mV
        '
        Me.cmdSpan44mV.Location = New System.Drawing.Point(6, 16)
        Me.cmdSpan44mV.Name = "cmdSpan44mV"
        Me.cmdSpan44mV.Size = New System.Drawing.Size(50, 23)
        Me.cmdSpan44mV.TabIndex = 47
        Me.cmdSpan44mV.Text = "Span"
        Me.cmdSpan44mV.UseVisualStyleBackColor = True
        '
        'txtSpan44mV
        '
        Me.txtSpan44mV.Location = New System.Drawing.Point(66, 18)
        Me.txtSpan44mV.Name = "txtSpan44mV"
        Me.txtSpan44mV.ReadOnly = True
        Me.txtSpan44mV.Size = New System.Drawing.Size(75, 20)
        Me.txtSpan44mV.TabIndex = 13
        '
        'cmdZeroSaidaAnalogica
        '
        Me.cmdZeroSaidaAnalogica.ForeColor = System.Drawing.Color.Red
        Me.cmdZeroSaidaAnalogica.Location = New System.Drawing.Point(408, 180)
        Me.cmdZeroSaidaAnalogica.Name = "cmdZeroSaidaAnalogica"
        Me.cmdZeroSaidaAnalogica.Size = New System.Drawing.Size(63, 23)
        Me.cmdZeroSaidaAnalogica.TabIndex = 58
        Me.cmdZeroSaidaAnalogica.Text = "Zero"
        Me.cmdZeroSaidaAnalogica.UseVisualStyleBackColor = True
        Me.cmdZeroSaidaAnalogica.Visible = False
        '
        'txtZeroSaidaAna
        '
        Me.txtZeroSaidaAna.ForeColor = System.Drawing.Color.Red
        Me.txtZeroSaidaAna.Location = New System.Drawing.Point(481, 183)
        Me.txtZeroSaidaAna.Name = "txtZeroSaidaAna"
        Me.txtZeroSaidaAna.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroSaidaAna.TabIndex = 68
        Me.txtZeroSaidaAna.Visible = False
        '
        'gbEscala10V
        '
        Me.gbEscala10V.Controls.Add(Me.Label15)
        Me.gbEscala10V.Controls.Add(Me.txtSpanAD10V)
        Me.gbEscala10V.Controls.Add(Me.cmdSpan10V)
        Me.gbEscala10V.Controls.Add(Me.txtSpan10V)
        Me.gbEscala10V.Location = New System.Drawing.Point(202, 273)
        Me.gbEscala10V.Name = "gbEscala10V"
        Me.gbEscala10V.Size = New System.Drawing.Size(191, 74)
        Me.gbEscala10V.TabIndex = 80
        Me.gbEscala10V.TabStop = False
        Me.gbEscala10V.Text = " Escala 10 V"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(149, 51)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(27, 13)
        Me.Label15.TabIndex = 53
        Me.Label15.Text = "A/D"
        '
        'txtSpanAD10V
        '
        Me.txtSpanAD10V.Location = New System.Drawing.Point(66, 48)
        Me.txtSpanAD10V.Name = "txtSpanAD10V"
        Me.txtSpanAD10V.ReadOnly = True
        Me.txtSpanAD10V.Size = New System.Drawing.Size(75, 20)
        Me.txtSpanAD10V.TabIndex = 52
        '
        'cmdSpan10V
        '
        Me.cmdSpan10V.Location = New System.Drawing.Point(6, 19)
        Me.cmdSpan10V.Name = "cmdSpan10V"
        Me.cmdSpan10V.Size = New System.Drawing.Size(50, 23)
        Me.cmdSpan10V.TabIndex = 51
        Me.cmdSpan10V.Text = "Span"
        Me.cmdSpan10V.UseVisualStyleBackColor = True
        '
        'txtSpan10V
        '
        Me.txtSpan10V.Location = New System.Drawing.Point(65, 22)
        Me.txtSpan10V.Name = "txtSpan10V"
        Me.txtSpan10V.ReadOnly = True
        Me.txtSpan10V.Size = New System.Drawing.Size(75, 20)
        Me.txtSpan10V.TabIndex = 3
        '
        'gbEscala88mV
        '
        Me.gbEscala88mV.Controls.Add(Me.Label7)
        Me.gbEscala88mV.Controls.Add(Me.txtSpanAD88mV)
        Me.gbEscala88mV.Controls.Add(Me.cmdSpan88mV)
        Me.gbEscala88mV.Controls.Add(Me.txtSpan88mV)
        Me.gbEscala88mV.Location = New System.Drawing.Point(6, 271)
        Me.gbEscala88mV.Name = "gbEscala88mV"
        Me.gbEscala88mV.Size = New System.Drawing.Size(190, 73)
        Me.gbEscala88mV.TabIndex = 62
        Me.gbEscala88mV.TabStop = False
        Me.gbEscala88mV.Text = "Escala 88mV (75mV)"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(151, 51)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(27, 13)
        Me.Label7.TabIndex = 49
        Me.Label7.Text = "A/D"
        '
        'txtSpanAD88mV
        '
        Me.txtSpanAD88mV.Location = New System.Drawing.Point(66, 45)
        Me.txtSpanAD88mV.Name = "txtSpanAD88mV"
        Me.txtSpanAD88mV.ReadOnly = True
        Me.txtSpanAD88mV.Size = New System.Drawing.Size(75, 20)
        Me.txtSpanAD88mV.TabIndex = 50
        '
        'cmdSpan88mV
        '
        Me.cmdSpan88mV.Location = New System.Drawing.Point(6, 19)
        Me.cmdSpan88mV.Name = "cmdSpan88mV"
        Me.cmdSpan88mV.Size = New System.Drawing.Size(50, 23)
        Me.cmdSpan88mV.TabIndex = 49
        Me.cmdSpan88mV.Text = "Span"
        Me.cmdSpan88mV.UseVisualStyleBackColor = True
        '
        'txtSpan88mV
        '
        Me.txtSpan88mV.Location = New System.Drawing.Point(66, 19)
        Me.txtSpan88mV.Name = "txtSpan88mV"
        Me.txtSpan88mV.ReadOnly = True
        Me.txtSpan88mV.Size = New System.Drawing.Size(75, 20)
        Me.txtSpan88mV.TabIndex = 11
        '
        'gbEscala176mv
        '
        Me.gbEscala176mv.Controls.Add(Me.Label8)
        Me.gbEscala176mv.Controls.Add(Me.txtSpanAD176mV)
        Me.gbEscala176mv.Controls.Add(Me.cmdSpan176mV)
        Me.gbEscala176mv.Controls.Add(Me.txtSpan176mV)
        Me.gbEscala176mv.Location = New System.Drawing.Point(5, 351)
        Me.gbEscala176mv.Name = "gbEscala176mv"
        Me.gbEscala176mv.Size = New System.Drawing.Size(191, 76)
        Me.gbEscala176mv.TabIndex = 61
        Me.gbEscala176mv.TabStop = False
        Me.gbEscala176mv.Text = " Escala 176mV (150mV)"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(152, 53)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(27, 13)
        Me.Label8.TabIndex = 51
        Me.Label8.Text = "A/D"
        '
        'txtSpanAD176mV
        '
        Me.txtSpanAD176mV.Location = New System.Drawing.Point(66, 47)
        Me.txtSpanAD176mV.Name = "txtSpanAD176mV"
        Me.txtSpanAD176mV.ReadOnly = True
        Me.txtSpanAD176mV.Size = New System.Drawing.Size(75, 20)
        Me.txtSpanAD176mV.TabIndex = 52
        '
        'cmdSpan176mV
        '
        Me.cmdSpan176mV.Location = New System.Drawing.Point(6, 19)
        Me.cmdSpan176mV.Name = "cmdSpan176mV"
        Me.cmdSpan176mV.Size = New System.Drawing.Size(50, 23)
        Me.cmdSpan176mV.TabIndex = 51
        Me.cmdSpan176mV.Text = "Span"
        Me.cmdSpan176mV.UseVisualStyleBackColor = True
        '
        'txtSpan176mV
        '
        Me.txtSpan176mV.Location = New System.Drawing.Point(66, 21)
        Me.txtSpan176mV.Name = "txtSpan176mV"
        Me.txtSpan176mV.ReadOnly = True
        Me.txtSpan176mV.Size = New System.Drawing.Size(75, 20)
        Me.txtSpan176mV.TabIndex = 7
        '
        'gbSaidaAnalogica
        '
        Me.gbSaidaAnalogica.Controls.Add(Me.txtSpanSAnaCorrenteAD)
        Me.gbSaidaAnalogica.Controls.Add(Me.txtSpanSAnaCorrente)
        Me.gbSaidaAnalogica.Controls.Add(Me.txtSpanSAnaTensaoAD)
        Me.gbSaidaAnalogica.Controls.Add(Me.cmdSpanSAnaCorrente)
        Me.gbSaidaAnalogica.Controls.Add(Me.cmdSpanSAnaTensao)
        Me.gbSaidaAnalogica.Controls.Add(Me.txtSpanSAnaTensao)
        Me.gbSaidaAnalogica.Location = New System.Drawing.Point(202, 6)
        Me.gbSaidaAnalogica.Name = "gbSaidaAnalogica"
        Me.gbSaidaAnalogica.Size = New System.Drawing.Size(191, 179)
        Me.gbSaidaAnalogica.TabIndex = 67
        Me.gbSaidaAnalogica.TabStop = False
        Me.gbSaidaAnalogica.Text = " Saída Analógica"
        '
        'txtSpanSAnaCorrenteAD
        '
        Me.txtSpanSAnaCorrenteAD.AcceptsReturn = True
        Me.txtSpanSAnaCorrenteAD.Location = New System.Drawing.Point(79, 47)
        Me.txtSpanSAnaCorrenteAD.Name = "txtSpanSAnaCorrenteAD"
        Me.txtSpanSAnaCorrenteAD.ReadOnly = True
        Me.txtSpanSAnaCorrenteAD.Size = New System.Drawing.Size(77, 20)
        Me.txtSpanSAnaCorrenteAD.TabIndex = 71
        '
        'txtSpanSAnaCorrente
        '
        Me.txtSpanSAnaCorrente.AcceptsReturn = True
        Me.txtSpanSAnaCorrente.Location = New System.Drawing.Point(79, 21)
        Me.txtSpanSAnaCorrente.Name = "txtSpanSAnaCorrente"
        Me.txtSpanSAnaCorrente.ReadOnly = True
        Me.txtSpanSAnaCorrente.Size = New System.Drawing.Size(77, 20)
        Me.txtSpanSAnaCorrente.TabIndex = 31
        '
        'txtSpanSAnaTensaoAD
        '
        Me.txtSpanSAnaTensaoAD.Location = New System.Drawing.Point(79, 124)
        Me.txtSpanSAnaTensaoAD.Name = "txtSpanSAnaTensaoAD"
        Me.txtSpanSAnaTensaoAD.ReadOnly = True
        Me.txtSpanSAnaTensaoAD.Size = New System.Drawing.Size(77, 20)
        Me.txtSpanSAnaTensaoAD.TabIndex = 70
        '
        'cmdSpanSAnaCorrente
        '
        Me.cmdSpanSAnaCorrente.Location = New System.Drawing.Point(6, 19)
        Me.cmdSpanSAnaCorrente.Name = "cmdSpanSAnaCorrente"
        Me.cmdSpanSAnaCorrente.Size = New System.Drawing.Size(63, 23)
        Me.cmdSpanSAnaCorrente.TabIndex = 57
        Me.cmdSpanSAnaCorrente.Text = "Corrente"
        Me.cmdSpanSAnaCorrente.UseVisualStyleBackColor = True
        '
        'cmdSpanSAnaTensao
        '
        Me.cmdSpanSAnaTensao.ForeColor = System.Drawing.Color.Black
        Me.cmdSpanSAnaTensao.Location = New System.Drawing.Point(6, 95)
        Me.cmdSpanSAnaTensao.Name = "cmdSpanSAnaTensao"
        Me.cmdSpanSAnaTensao.Size = New System.Drawing.Size(63, 23)
        Me.cmdSpanSAnaTensao.TabIndex = 55
        Me.cmdSpanSAnaTensao.Text = "Tensão"
        Me.cmdSpanSAnaTensao.UseVisualStyleBackColor = True
        '
        'txtSpanSAnaTensao
        '
        Me.txtSpanSAnaTensao.Location = New System.Drawing.Point(79, 98)
        Me.txtSpanSAnaTensao.Name = "txtSpanSAnaTensao"
        Me.txtSpanSAnaTensao.ReadOnly = True
        Me.txtSpanSAnaTensao.Size = New System.Drawing.Size(77, 20)
        Me.txtSpanSAnaTensao.TabIndex = 37
        '
        'gbEscala5V
        '
        Me.gbEscala5V.Controls.Add(Me.Label14)
        Me.gbEscala5V.Controls.Add(Me.txtSpanAD5V)
        Me.gbEscala5V.Controls.Add(Me.cmdSpan5V)
        Me.gbEscala5V.Controls.Add(Me.txtSpan5V)
        Me.gbEscala5V.Location = New System.Drawing.Point(202, 191)
        Me.gbEscala5V.Name = "gbEscala5V"
        Me.gbEscala5V.Size = New System.Drawing.Size(191, 74)
        Me.gbEscala5V.TabIndex = 64
        Me.gbEscala5V.TabStop = False
        Me.gbEscala5V.Text = "Escala 5V"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(149, 51)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(27, 13)
        Me.Label14.TabIndex = 61
        Me.Label14.Text = "A/D"
        '
        'txtSpanAD5V
        '
        Me.txtSpanAD5V.Location = New System.Drawing.Point(66, 48)
        Me.txtSpanAD5V.Name = "txtSpanAD5V"
        Me.txtSpanAD5V.ReadOnly = True
        Me.txtSpanAD5V.Size = New System.Drawing.Size(75, 20)
        Me.txtSpanAD5V.TabIndex = 46
        '
        'cmdSpan5V
        '
        Me.cmdSpan5V.Location = New System.Drawing.Point(6, 19)
        Me.cmdSpan5V.Name = "cmdSpan5V"
        Me.cmdSpan5V.Size = New System.Drawing.Size(50, 23)
        Me.cmdSpan5V.TabIndex = 45
        Me.cmdSpan5V.Text = "Span"
        Me.cmdSpan5V.UseVisualStyleBackColor = True
        '
        'txtSpan5V
        '
        Me.txtSpan5V.Location = New System.Drawing.Point(66, 22)
        Me.txtSpan5V.Name = "txtSpan5V"
        Me.txtSpan5V.ReadOnly = True
        Me.txtSpan5V.Size = New System.Drawing.Size(75, 20)
        Me.txtSpan5V.TabIndex = 15
        '
        'gbEscalaCorrente20mV
        '
        Me.gbEscalaCorrente20mV.Controls.Add(Me.Label9)
        Me.gbEscalaCorrente20mV.Controls.Add(Me.txtSpanCorrenteAD_20mA)
        Me.gbEscalaCorrente20mV.Controls.Add(Me.cmdSpanCorrente_20mA)
        Me.gbEscalaCorrente20mV.Controls.Add(Me.txtSpanCorrente_20mA)
        Me.gbEscalaCorrente20mV.Location = New System.Drawing.Point(202, 354)
        Me.gbEscalaCorrente20mV.Name = "gbEscalaCorrente20mV"
        Me.gbEscalaCorrente20mV.Size = New System.Drawing.Size(191, 73)
        Me.gbEscalaCorrente20mV.TabIndex = 66
        Me.gbEscalaCorrente20mV.TabStop = False
        Me.gbEscalaCorrente20mV.Text = "Escala Corrente 20mA"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(149, 50)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(27, 13)
        Me.Label9.TabIndex = 53
        Me.Label9.Text = "A/D"
        '
        'txtSpanCorrenteAD_20mA
        '
        Me.txtSpanCorrenteAD_20mA.Location = New System.Drawing.Point(66, 47)
        Me.txtSpanCorrenteAD_20mA.Name = "txtSpanCorrenteAD_20mA"
        Me.txtSpanCorrenteAD_20mA.ReadOnly = True
        Me.txtSpanCorrenteAD_20mA.Size = New System.Drawing.Size(77, 20)
        Me.txtSpanCorrenteAD_20mA.TabIndex = 60
        '
        'cmdSpanCorrente_20mA
        '
        Me.cmdSpanCorrente_20mA.Location = New System.Drawing.Point(6, 19)
        Me.cmdSpanCorrente_20mA.Name = "cmdSpanCorrente_20mA"
        Me.cmdSpanCorrente_20mA.Size = New System.Drawing.Size(50, 23)
        Me.cmdSpanCorrente_20mA.TabIndex = 59
        Me.cmdSpanCorrente_20mA.Text = "Span"
        Me.cmdSpanCorrente_20mA.UseVisualStyleBackColor = True
        '
        'txtSpanCorrente_20mA
        '
        Me.txtSpanCorrente_20mA.Location = New System.Drawing.Point(66, 22)
        Me.txtSpanCorrente_20mA.Name = "txtSpanCorrente_20mA"
        Me.txtSpanCorrente_20mA.ReadOnly = True
        Me.txtSpanCorrente_20mA.Size = New System.Drawing.Size(77, 20)
        Me.txtSpanCorrente_20mA.TabIndex = 29
        '
        'gbTRefAD
        '
        Me.gbTRefAD.Controls.Add(Me.cmdTensaoRefAD)
        Me.gbTRefAD.Controls.Add(Me.txtTensaoRefAD)
        Me.gbTRefAD.Location = New System.Drawing.Point(402, 6)
        Me.gbTRefAD.Name = "gbTRefAD"
        Me.gbTRefAD.Size = New System.Drawing.Size(172, 62)
        Me.gbTRefAD.TabIndex = 71
        Me.gbTRefAD.TabStop = False
        Me.gbTRefAD.Text = "Tensão de referência do A/D"
        '
        'cmdTensaoRefAD
        '
        Me.cmdTensaoRefAD.Location = New System.Drawing.Point(6, 22)
        Me.cmdTensaoRefAD.Name = "cmdTensaoRefAD"
        Me.cmdTensaoRefAD.Size = New System.Drawing.Size(50, 23)
        Me.cmdTensaoRefAD.TabIndex = 53
        Me.cmdTensaoRefAD.Text = "Enviar"
        Me.cmdTensaoRefAD.UseVisualStyleBackColor = True
        '
        'txtTensaoRefAD
        '
        Me.txtTensaoRefAD.Location = New System.Drawing.Point(62, 24)
        Me.txtTensaoRefAD.Name = "txtTensaoRefAD"
        Me.txtTensaoRefAD.Size = New System.Drawing.Size(77, 20)
        Me.txtTensaoRefAD.TabIndex = 39
        '
        'tabPT100
        '
        Me.tabPT100.Controls.Add(Me.gbCorrPT100mAC16)
        Me.tabPT100.Controls.Add(Me.gbCorrPT100mAC15)
        Me.tabPT100.Controls.Add(Me.gbCorrPT100mAC14)
        Me.tabPT100.Controls.Add(Me.gbCorrPT100mAC13)
        Me.tabPT100.Controls.Add(Me.gbCorrPT100mAC12)
        Me.tabPT100.Controls.Add(Me.gbCorrPT100mAC11)
        Me.tabPT100.Controls.Add(Me.gbEscalaPT100)
        Me.tabPT100.Controls.Add(Me.gbEscalaPT100350mV)
        Me.tabPT100.Controls.Add(Me.gbCorrPT100mAC10)
        Me.tabPT100.Controls.Add(Me.gbCorrPT100mAC1)
        Me.tabPT100.Controls.Add(Me.gbCorrPT100mAC2)
        Me.tabPT100.Controls.Add(Me.gbCorrPT100mAC3)
        Me.tabPT100.Controls.Add(Me.gbCorrPT100mAC9)
        Me.tabPT100.Controls.Add(Me.gbCorrPT100mAC4)
        Me.tabPT100.Controls.Add(Me.gbCorrPT100mAC8)
        Me.tabPT100.Controls.Add(Me.gbCorrPT100mAC5)
        Me.tabPT100.Controls.Add(Me.gbCorrPT100mAC7)
        Me.tabPT100.Controls.Add(Me.gbCorrPT100mAC6)
        Me.tabPT100.Location = New System.Drawing.Point(4, 22)
        Me.tabPT100.Name = "tabPT100"
        Me.tabPT100.Padding = New System.Windows.Forms.Padding(3)
        Me.tabPT100.Size = New System.Drawing.Size(750, 441)
        Me.tabPT100.TabIndex = 1
        Me.tabPT100.Text = "PT100"
        Me.tabPT100.UseVisualStyleBackColor = True
        '
        'gbCorrPT100mAC16
        '
        Me.gbCorrPT100mAC16.Controls.Add(Me.cmdCorrPT100mAC16)
        Me.gbCorrPT100mAC16.Controls.Add(Me.txtCorrPT100mAC16)
        Me.gbCorrPT100mAC16.Location = New System.Drawing.Point(469, 249)
        Me.gbCorrPT100mAC16.Name = "gbCorrPT100mAC16"
        Me.gbCorrPT100mAC16.Size = New System.Drawing.Size(206, 50)
        Me.gbCorrPT100mAC16.TabIndex = 87
        Me.gbCorrPT100mAC16.TabStop = False
        Me.gbCorrPT100mAC16.Text = "Corrente PT-100 mA-C16"
        '
        'cmdCorrPT100mAC16
        '
        Me.cmdCorrPT100mAC16.Location = New System.Drawing.Point(6, 19)
        Me.cmdCorrPT100mAC16.Name = "cmdCorrPT100mAC16"
        Me.cmdCorrPT100mAC16.Size = New System.Drawing.Size(50, 23)
        Me.cmdCorrPT100mAC16.TabIndex = 54
        Me.cmdCorrPT100mAC16.Text = "Enviar"
        Me.cmdCorrPT100mAC16.UseVisualStyleBackColor = True
        '
        'txtCorrPT100mAC16
        '
        Me.txtCorrPT100mAC16.Location = New System.Drawing.Point(109, 19)
        Me.txtCorrPT100mAC16.Name = "txtCorrPT100mAC16"
        Me.txtCorrPT100mAC16.ReadOnly = True
        Me.txtCorrPT100mAC16.Size = New System.Drawing.Size(77, 20)
        Me.txtCorrPT100mAC16.TabIndex = 38
        '
        'gbCorrPT100mAC15
        '
        Me.gbCorrPT100mAC15.Controls.Add(Me.cmdCorrPT100mAC15)
        Me.gbCorrPT100mAC15.Controls.Add(Me.txtCorrPT100mAC15)
        Me.gbCorrPT100mAC15.Location = New System.Drawing.Point(469, 193)
        Me.gbCorrPT100mAC15.Name = "gbCorrPT100mAC15"
        Me.gbCorrPT100mAC15.Size = New System.Drawing.Size(206, 50)
        Me.gbCorrPT100mAC15.TabIndex = 86
        Me.gbCorrPT100mAC15.TabStop = False
        Me.gbCorrPT100mAC15.Text = "Corrente PT-100 mA-C15"
        '
        'cmdCorrPT100mAC15
        '
        Me.cmdCorrPT100mAC15.Location = New System.Drawing.Point(6, 19)
        Me.cmdCorrPT100mAC15.Name = "cmdCorrPT100mAC15"
        Me.cmdCorrPT100mAC15.Size = New System.Drawing.Size(50, 23)
        Me.cmdCorrPT100mAC15.TabIndex = 54
        Me.cmdCorrPT100mAC15.Text = "Enviar"
        Me.cmdCorrPT100mAC15.UseVisualStyleBackColor = True
        '
        'txtCorrPT100mAC15
        '
        Me.txtCorrPT100mAC15.Location = New System.Drawing.Point(109, 19)
        Me.txtCorrPT100mAC15.Name = "txtCorrPT100mAC15"
        Me.txtCorrPT100mAC15.ReadOnly = True
        Me.txtCorrPT100mAC15.Size = New System.Drawing.Size(77, 20)
        Me.txtCorrPT100mAC15.TabIndex = 38
        '
        'gbCorrPT100mAC14
        '
        Me.gbCorrPT100mAC14.Controls.Add(Me.cmdCorrPT100mAC14)
        Me.gbCorrPT100mAC14.Controls.Add(Me.txtCorrPT100mAC14)
        Me.gbCorrPT100mAC14.Location = New System.Drawing.Point(469, 137)
        Me.gbCorrPT100mAC14.Name = "gbCorrPT100mAC14"
        Me.gbCorrPT100mAC14.Size = New System.Drawing.Size(206, 50)
        Me.gbCorrPT100mAC14.TabIndex = 85
        Me.gbCorrPT100mAC14.TabStop = False
        Me.gbCorrPT100mAC14.Text = "Corrente PT-100 mA-C14"
        '
        'cmdCorrPT100mAC14
        '
        Me.cmdCorrPT100mAC14.Location = New System.Drawing.Point(6, 19)
        Me.cmdCorrPT100mAC14.Name = "cmdCorrPT100mAC14"
        Me.cmdCorrPT100mAC14.Size = New System.Drawing.Size(50, 23)
        Me.cmdCorrPT100mAC14.TabIndex = 54
        Me.cmdCorrPT100mAC14.Text = "Enviar"
        Me.cmdCorrPT100mAC14.UseVisualStyleBackColor = True
        '
        'txtCorrPT100mAC14
        '
        Me.txtCorrPT100mAC14.Location = New System.Drawing.Point(109, 19)
        Me.txtCorrPT100mAC14.Name = "txtCorrPT100mAC14"
        Me.txtCorrPT100mAC14.ReadOnly = True
        Me.txtCorrPT100mAC14.Size = New System.Drawing.Size(77, 20)
        Me.txtCorrPT100mAC14.TabIndex = 38
        '
        'gbCorrPT100mAC13
        '
        Me.gbCorrPT100mAC13.Controls.Add(Me.cmdCorrPT100mAC13)
        Me.gbCorrPT100mAC13.Controls.Add(Me.txtCorrPT100mAC13)
        Me.gbCorrPT100mAC13.Location = New System.Drawing.Point(469, 77)
        Me.gbCorrPT100mAC13.Name = "gbCorrPT100mAC13"
        Me.gbCorrPT100mAC13.Size = New System.Drawing.Size(206, 50)
        Me.gbCorrPT100mAC13.TabIndex = 84
        Me.gbCorrPT100mAC13.TabStop = False
        Me.gbCorrPT100mAC13.Text = "Corrente PT-100 mA-C13"
        '
        'cmdCorrPT100mAC13
        '
        Me.cmdCorrPT100mAC13.Location = New System.Drawing.Point(6, 19)
        Me.cmdCorrPT100mAC13.Name = "cmdCorrPT100mAC13"
        Me.cmdCorrPT100mAC13.Size = New System.Drawing.Size(50, 23)
        Me.cmdCorrPT100mAC13.TabIndex = 54
        Me.cmdCorrPT100mAC13.Text = "Enviar"
        Me.cmdCorrPT100mAC13.UseVisualStyleBackColor = True
        '
        'txtCorrPT100mAC13
        '
        Me.txtCorrPT100mAC13.Location = New System.Drawing.Point(109, 19)
        Me.txtCorrPT100mAC13.Name = "txtCorrPT100mAC13"
        Me.txtCorrPT100mAC13.ReadOnly = True
        Me.txtCorrPT100mAC13.Size = New System.Drawing.Size(77, 20)
        Me.txtCorrPT100mAC13.TabIndex = 38
        '
        'gbCorrPT100mAC12
        '
        Me.gbCorrPT100mAC12.Controls.Add(Me.cmdCorrPT100mAC12)
        Me.gbCorrPT100mAC12.Controls.Add(Me.txtCorrPT100mAC12)
        Me.gbCorrPT100mAC12.Location = New System.Drawing.Point(469, 13)
        Me.gbCorrPT100mAC12.Name = "gbCorrPT100mAC12"
        Me.gbCorrPT100mAC12.Size = New System.Drawing.Size(206, 54)
        Me.gbCorrPT100mAC12.TabIndex = 83
        Me.gbCorrPT100mAC12.TabStop = False
        Me.gbCorrPT100mAC12.Text = "Corrente PT-100 mA-C12"
        '
        'cmdCorrPT100mAC12
        '
        Me.cmdCorrPT100mAC12.Location = New System.Drawing.Point(6, 19)
        Me.cmdCorrPT100mAC12.Name = "cmdCorrPT100mAC12"
        Me.cmdCorrPT100mAC12.Size = New System.Drawing.Size(50, 23)
        Me.cmdCorrPT100mAC12.TabIndex = 54
        Me.cmdCorrPT100mAC12.Text = "Enviar"
        Me.cmdCorrPT100mAC12.UseVisualStyleBackColor = True
        '
        'txtCorrPT100mAC12
        '
        Me.txtCorrPT100mAC12.Location = New System.Drawing.Point(109, 19)
        Me.txtCorrPT100mAC12.Name = "txtCorrPT100mAC12"
        Me.txtCorrPT100mAC12.ReadOnly = True
        Me.txtCorrPT100mAC12.Size = New System.Drawing.Size(77, 20)
        Me.txtCorrPT100mAC12.TabIndex = 38
        '
        'gbCorrPT100mAC11
        '
        Me.gbCorrPT100mAC11.Controls.Add(Me.cmdCorrPT100mAC11)
        Me.gbCorrPT100mAC11.Controls.Add(Me.txtCorrPT100mAC11)
        Me.gbCorrPT100mAC11.Location = New System.Drawing.Point(245, 361)
        Me.gbCorrPT100mAC11.Name = "gbCorrPT100mAC11"
        Me.gbCorrPT100mAC11.Size = New System.Drawing.Size(206, 54)
        Me.gbCorrPT100mAC11.TabIndex = 82
        Me.gbCorrPT100mAC11.TabStop = False
        Me.gbCorrPT100mAC11.Text = "Corrente PT-100 mA-C11"
        '
        'cmdCorrPT100mAC11
        '
        Me.cmdCorrPT100mAC11.Location = New System.Drawing.Point(6, 19)
        Me.cmdCorrPT100mAC11.Name = "cmdCorrPT100mAC11"
        Me.cmdCorrPT100mAC11.Size = New System.Drawing.Size(50, 23)
        Me.cmdCorrPT100mAC11.TabIndex = 54
        Me.cmdCorrPT100mAC11.Text = "Enviar"
        Me.cmdCorrPT100mAC11.UseVisualStyleBackColor = True
        '
        'txtCorrPT100mAC11
        '
        Me.txtCorrPT100mAC11.Location = New System.Drawing.Point(109, 19)
        Me.txtCorrPT100mAC11.Name = "txtCorrPT100mAC11"
        Me.txtCorrPT100mAC11.ReadOnly = True
        Me.txtCorrPT100mAC11.Size = New System.Drawing.Size(77, 20)
        Me.txtCorrPT100mAC11.TabIndex = 38
        '
        'gbEscalaPT100
        '
        Me.gbEscalaPT100.Controls.Add(Me.txtZeroPT100AD)
        Me.gbEscalaPT100.Controls.Add(Me.cmdZeroPT100_350mV)
        Me.gbEscalaPT100.Location = New System.Drawing.Point(6, 13)
        Me.gbEscalaPT100.Name = "gbEscalaPT100"
        Me.gbEscalaPT100.Size = New System.Drawing.Size(203, 54)
        Me.gbEscalaPT100.TabIndex = 81
        Me.gbEscalaPT100.TabStop = False
        Me.gbEscalaPT100.Text = " Escala PT-100 "
        '
        'txtZeroPT100AD
        '
        Me.txtZeroPT100AD.AcceptsReturn = True
        Me.txtZeroPT100AD.Location = New System.Drawing.Point(111, 23)
        Me.txtZeroPT100AD.Name = "txtZeroPT100AD"
        Me.txtZeroPT100AD.ReadOnly = True
        Me.txtZeroPT100AD.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroPT100AD.TabIndex = 45
        '
        'cmdZeroPT100_350mV
        '
        Me.cmdZeroPT100_350mV.Location = New System.Drawing.Point(6, 20)
        Me.cmdZeroPT100_350mV.Name = "cmdZeroPT100_350mV"
        Me.cmdZeroPT100_350mV.Size = New System.Drawing.Size(50, 23)
        Me.cmdZeroPT100_350mV.TabIndex = 44
        Me.cmdZeroPT100_350mV.Text = "Zero"
        Me.cmdZeroPT100_350mV.UseVisualStyleBackColor = True
        '
        'gbEscalaPT100350mV
        '
        Me.gbEscalaPT100350mV.Controls.Add(Me.Label40)
        Me.gbEscalaPT100350mV.Controls.Add(Me.txtSpanPT100_AD350mV)
        Me.gbEscalaPT100350mV.Controls.Add(Me.cmdSpanPT100_350mV)
        Me.gbEscalaPT100350mV.Controls.Add(Me.txtSpanPT100_350mV)
        Me.gbEscalaPT100350mV.Location = New System.Drawing.Point(6, 73)
        Me.gbEscalaPT100350mV.Name = "gbEscalaPT100350mV"
        Me.gbEscalaPT100350mV.Size = New System.Drawing.Size(203, 78)
        Me.gbEscalaPT100350mV.TabIndex = 65
        Me.gbEscalaPT100350mV.TabStop = False
        Me.gbEscalaPT100350mV.Text = " Escala PT-100 350mV"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(170, 53)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(27, 13)
        Me.Label40.TabIndex = 34
        Me.Label40.Text = "A/D"
        '
        'txtSpanPT100_AD350mV
        '
        Me.txtSpanPT100_AD350mV.AcceptsReturn = True
        Me.txtSpanPT100_AD350mV.Location = New System.Drawing.Point(90, 50)
        Me.txtSpanPT100_AD350mV.Name = "txtSpanPT100_AD350mV"
        Me.txtSpanPT100_AD350mV.ReadOnly = True
        Me.txtSpanPT100_AD350mV.Size = New System.Drawing.Size(77, 20)
        Me.txtSpanPT100_AD350mV.TabIndex = 28
        '
        'cmdSpanPT100_350mV
        '
        Me.cmdSpanPT100_350mV.Location = New System.Drawing.Point(6, 22)
        Me.cmdSpanPT100_350mV.Name = "cmdSpanPT100_350mV"
        Me.cmdSpanPT100_350mV.Size = New System.Drawing.Size(50, 23)
        Me.cmdSpanPT100_350mV.TabIndex = 22
        Me.cmdSpanPT100_350mV.Text = "Span"
        Me.cmdSpanPT100_350mV.UseVisualStyleBackColor = True
        '
        'txtSpanPT100_350mV
        '
        Me.txtSpanPT100_350mV.AcceptsReturn = True
        Me.txtSpanPT100_350mV.Location = New System.Drawing.Point(90, 24)
        Me.txtSpanPT100_350mV.Name = "txtSpanPT100_350mV"
        Me.txtSpanPT100_350mV.ReadOnly = True
        Me.txtSpanPT100_350mV.Size = New System.Drawing.Size(77, 20)
        Me.txtSpanPT100_350mV.TabIndex = 27
        '
        'gbCorrPT100mAC10
        '
        Me.gbCorrPT100mAC10.Controls.Add(Me.cmdCorrPT100mAC10)
        Me.gbCorrPT100mAC10.Controls.Add(Me.txtCorrPT100mAC10)
        Me.gbCorrPT100mAC10.Location = New System.Drawing.Point(245, 305)
        Me.gbCorrPT100mAC10.Name = "gbCorrPT100mAC10"
        Me.gbCorrPT100mAC10.Size = New System.Drawing.Size(206, 50)
        Me.gbCorrPT100mAC10.TabIndex = 79
        Me.gbCorrPT100mAC10.TabStop = False
        Me.gbCorrPT100mAC10.Text = "Corrente PT-100 mA-C10"
        '
        'cmdCorrPT100mAC10
        '
        Me.cmdCorrPT100mAC10.Location = New System.Drawing.Point(6, 19)
        Me.cmdCorrPT100mAC10.Name = "cmdCorrPT100mAC10"
        Me.cmdCorrPT100mAC10.Size = New System.Drawing.Size(50, 23)
        Me.cmdCorrPT100mAC10.TabIndex = 54
        Me.cmdCorrPT100mAC10.Text = "Enviar"
        Me.cmdCorrPT100mAC10.UseVisualStyleBackColor = True
        '
        'txtCorrPT100mAC10
        '
        Me.txtCorrPT100mAC10.Location = New System.Drawing.Point(109, 19)
        Me.txtCorrPT100mAC10.Name = "txtCorrPT100mAC10"
        Me.txtCorrPT100mAC10.ReadOnly = True
        Me.txtCorrPT100mAC10.Size = New System.Drawing.Size(77, 20)
        Me.txtCorrPT100mAC10.TabIndex = 38
        '
        'gbCorrPT100mAC1
        '
        Me.gbCorrPT100mAC1.Controls.Add(Me.cmdCorrPT100mAC1)
        Me.gbCorrPT100mAC1.Controls.Add(Me.txtCorrPT100mAC1)
        Me.gbCorrPT100mAC1.Location = New System.Drawing.Point(6, 193)
        Me.gbCorrPT100mAC1.Name = "gbCorrPT100mAC1"
        Me.gbCorrPT100mAC1.Size = New System.Drawing.Size(194, 50)
        Me.gbCorrPT100mAC1.TabIndex = 70
        Me.gbCorrPT100mAC1.TabStop = False
        Me.gbCorrPT100mAC1.Text = "Corrente  PT-100 mA-C1"
        '
        'cmdCorrPT100mAC1
        '
        Me.cmdCorrPT100mAC1.Location = New System.Drawing.Point(6, 19)
        Me.cmdCorrPT100mAC1.Name = "cmdCorrPT100mAC1"
        Me.cmdCorrPT100mAC1.Size = New System.Drawing.Size(50, 23)
        Me.cmdCorrPT100mAC1.TabIndex = 54
        Me.cmdCorrPT100mAC1.Text = "Enviar"
        Me.cmdCorrPT100mAC1.UseVisualStyleBackColor = True
        '
        'txtCorrPT100mAC1
        '
        Me.txtCorrPT100mAC1.Location = New System.Drawing.Point(109, 19)
        Me.txtCorrPT100mAC1.Name = "txtCorrPT100mAC1"
        Me.txtCorrPT100mAC1.ReadOnly = True
        Me.txtCorrPT100mAC1.Size = New System.Drawing.Size(77, 20)
        Me.txtCorrPT100mAC1.TabIndex = 38
        '
        'gbCorrPT100mAC2
        '
        Me.gbCorrPT100mAC2.Controls.Add(Me.cmdCorrPT100mAC2)
        Me.gbCorrPT100mAC2.Controls.Add(Me.txtCorrPT100mAC2)
        Me.gbCorrPT100mAC2.Location = New System.Drawing.Point(6, 249)
        Me.gbCorrPT100mAC2.Name = "gbCorrPT100mAC2"
        Me.gbCorrPT100mAC2.Size = New System.Drawing.Size(194, 54)
        Me.gbCorrPT100mAC2.TabIndex = 71
        Me.gbCorrPT100mAC2.TabStop = False
        Me.gbCorrPT100mAC2.Text = "Corrente  PT-100 mA-C2"
        '
        'cmdCorrPT100mAC2
        '
        Me.cmdCorrPT100mAC2.Location = New System.Drawing.Point(6, 19)
        Me.cmdCorrPT100mAC2.Name = "cmdCorrPT100mAC2"
        Me.cmdCorrPT100mAC2.Size = New System.Drawing.Size(50, 23)
        Me.cmdCorrPT100mAC2.TabIndex = 54
        Me.cmdCorrPT100mAC2.Text = "Enviar"
        Me.cmdCorrPT100mAC2.UseVisualStyleBackColor = True
        '
        'txtCorrPT100mAC2
        '
        Me.txtCorrPT100mAC2.Location = New System.Drawing.Point(109, 19)
        Me.txtCorrPT100mAC2.Name = "txtCorrPT100mAC2"
        Me.txtCorrPT100mAC2.ReadOnly = True
        Me.txtCorrPT100mAC2.Size = New System.Drawing.Size(77, 20)
        Me.txtCorrPT100mAC2.TabIndex = 38
        '
        'gbCorrPT100mAC3
        '
        Me.gbCorrPT100mAC3.Controls.Add(Me.cmdCorrPT100mAC3)
        Me.gbCorrPT100mAC3.Controls.Add(Me.txtCorrPT100mAC3)
        Me.gbCorrPT100mAC3.Location = New System.Drawing.Point(3, 309)
        Me.gbCorrPT100mAC3.Name = "gbCorrPT100mAC3"
        Me.gbCorrPT100mAC3.Size = New System.Drawing.Size(194, 50)
        Me.gbCorrPT100mAC3.TabIndex = 72
        Me.gbCorrPT100mAC3.TabStop = False
        Me.gbCorrPT100mAC3.Text = "Corrente  PT-100  mA-C3"
        '
        'cmdCorrPT100mAC3
        '
        Me.cmdCorrPT100mAC3.Location = New System.Drawing.Point(6, 19)
        Me.cmdCorrPT100mAC3.Name = "cmdCorrPT100mAC3"
        Me.cmdCorrPT100mAC3.Size = New System.Drawing.Size(50, 23)
        Me.cmdCorrPT100mAC3.TabIndex = 54
        Me.cmdCorrPT100mAC3.Text = "Enviar"
        Me.cmdCorrPT100mAC3.UseVisualStyleBackColor = True
        '
        'txtCorrPT100mAC3
        '
        Me.txtCorrPT100mAC3.Location = New System.Drawing.Point(109, 19)
        Me.txtCorrPT100mAC3.Name = "txtCorrPT100mAC3"
        Me.txtCorrPT100mAC3.ReadOnly = True
        Me.txtCorrPT100mAC3.Size = New System.Drawing.Size(77, 20)
        Me.txtCorrPT100mAC3.TabIndex = 38
        '
        'gbCorrPT100mAC9
        '
        Me.gbCorrPT100mAC9.Controls.Add(Me.cmdCorrPT100mAC9)
        Me.gbCorrPT100mAC9.Controls.Add(Me.txtCorrPT100mAC9)
        Me.gbCorrPT100mAC9.Location = New System.Drawing.Point(245, 249)
        Me.gbCorrPT100mAC9.Name = "gbCorrPT100mAC9"
        Me.gbCorrPT100mAC9.Size = New System.Drawing.Size(206, 50)
        Me.gbCorrPT100mAC9.TabIndex = 78
        Me.gbCorrPT100mAC9.TabStop = False
        Me.gbCorrPT100mAC9.Text = "Corrente PT-100 mA-C9"
        '
        'cmdCorrPT100mAC9
        '
        Me.cmdCorrPT100mAC9.Location = New System.Drawing.Point(6, 19)
        Me.cmdCorrPT100mAC9.Name = "cmdCorrPT100mAC9"
        Me.cmdCorrPT100mAC9.Size = New System.Drawing.Size(50, 23)
        Me.cmdCorrPT100mAC9.TabIndex = 54
        Me.cmdCorrPT100mAC9.Text = "Enviar"
        Me.cmdCorrPT100mAC9.UseVisualStyleBackColor = True
        '
        'txtCorrPT100mAC9
        '
        Me.txtCorrPT100mAC9.Location = New System.Drawing.Point(109, 19)
        Me.txtCorrPT100mAC9.Name = "txtCorrPT100mAC9"
        Me.txtCorrPT100mAC9.ReadOnly = True
        Me.txtCorrPT100mAC9.Size = New System.Drawing.Size(77, 20)
        Me.txtCorrPT100mAC9.TabIndex = 38
        '
        'gbCorrPT100mAC4
        '
        Me.gbCorrPT100mAC4.Controls.Add(Me.cmdCorrPT100mAC4)
        Me.gbCorrPT100mAC4.Controls.Add(Me.txtCorrPT100mAC4)
        Me.gbCorrPT100mAC4.Location = New System.Drawing.Point(3, 365)
        Me.gbCorrPT100mAC4.Name = "gbCorrPT100mAC4"
        Me.gbCorrPT100mAC4.Size = New System.Drawing.Size(197, 54)
        Me.gbCorrPT100mAC4.TabIndex = 73
        Me.gbCorrPT100mAC4.TabStop = False
        Me.gbCorrPT100mAC4.Text = "Corrente PT-100 mA-C4"
        '
        'cmdCorrPT100mAC4
        '
        Me.cmdCorrPT100mAC4.Location = New System.Drawing.Point(6, 19)
        Me.cmdCorrPT100mAC4.Name = "cmdCorrPT100mAC4"
        Me.cmdCorrPT100mAC4.Size = New System.Drawing.Size(50, 23)
        Me.cmdCorrPT100mAC4.TabIndex = 54
        Me.cmdCorrPT100mAC4.Text = "Enviar"
        Me.cmdCorrPT100mAC4.UseVisualStyleBackColor = True
        '
        'txtCorrPT100mAC4
        '
        Me.txtCorrPT100mAC4.Location = New System.Drawing.Point(109, 19)
        Me.txtCorrPT100mAC4.Name = "txtCorrPT100mAC4"
        Me.txtCorrPT100mAC4.ReadOnly = True
        Me.txtCorrPT100mAC4.Size = New System.Drawing.Size(77, 20)
        Me.txtCorrPT100mAC4.TabIndex = 38
        '
        'gbCorrPT100mAC8
        '
        Me.gbCorrPT100mAC8.Controls.Add(Me.cmdCorrPT100mAC8)
        Me.gbCorrPT100mAC8.Controls.Add(Me.txtCorrPT100mAC8)
        Me.gbCorrPT100mAC8.Location = New System.Drawing.Point(245, 193)
        Me.gbCorrPT100mAC8.Name = "gbCorrPT100mAC8"
        Me.gbCorrPT100mAC8.Size = New System.Drawing.Size(206, 50)
        Me.gbCorrPT100mAC8.TabIndex = 77
        Me.gbCorrPT100mAC8.TabStop = False
        Me.gbCorrPT100mAC8.Text = "Corrente PT-100 mA-C8"
        '
        'cmdCorrPT100mAC8
        '
        Me.cmdCorrPT100mAC8.Location = New System.Drawing.Point(6, 19)
        Me.cmdCorrPT100mAC8.Name = "cmdCorrPT100mAC8"
        Me.cmdCorrPT100mAC8.Size = New System.Drawing.Size(50, 23)
        Me.cmdCorrPT100mAC8.TabIndex = 54
        Me.cmdCorrPT100mAC8.Text = "Enviar"
        Me.cmdCorrPT100mAC8.UseVisualStyleBackColor = True
        '
        'txtCorrPT100mAC8
        '
        Me.txtCorrPT100mAC8.Location = New System.Drawing.Point(109, 19)
        Me.txtCorrPT100mAC8.Name = "txtCorrPT100mAC8"
        Me.txtCorrPT100mAC8.ReadOnly = True
        Me.txtCorrPT100mAC8.Size = New System.Drawing.Size(77, 20)
        Me.txtCorrPT100mAC8.TabIndex = 38
        '
        'gbCorrPT100mAC5
        '
        Me.gbCorrPT100mAC5.Controls.Add(Me.cmdCorrPT100mAC5)
        Me.gbCorrPT100mAC5.Controls.Add(Me.txtCorrPT100mAC5)
        Me.gbCorrPT100mAC5.Location = New System.Drawing.Point(245, 13)
        Me.gbCorrPT100mAC5.Name = "gbCorrPT100mAC5"
        Me.gbCorrPT100mAC5.Size = New System.Drawing.Size(206, 54)
        Me.gbCorrPT100mAC5.TabIndex = 74
        Me.gbCorrPT100mAC5.TabStop = False
        Me.gbCorrPT100mAC5.Text = "Corrente PT-100 mA-C5"
        '
        'cmdCorrPT100mAC5
        '
        Me.cmdCorrPT100mAC5.Location = New System.Drawing.Point(6, 19)
        Me.cmdCorrPT100mAC5.Name = "cmdCorrPT100mAC5"
        Me.cmdCorrPT100mAC5.Size = New System.Drawing.Size(50, 23)
        Me.cmdCorrPT100mAC5.TabIndex = 54
        Me.cmdCorrPT100mAC5.Text = "Enviar"
        Me.cmdCorrPT100mAC5.UseVisualStyleBackColor = True
        '
        'txtCorrPT100mAC5
        '
        Me.txtCorrPT100mAC5.Location = New System.Drawing.Point(109, 19)
        Me.txtCorrPT100mAC5.Name = "txtCorrPT100mAC5"
        Me.txtCorrPT100mAC5.ReadOnly = True
        Me.txtCorrPT100mAC5.Size = New System.Drawing.Size(77, 20)
        Me.txtCorrPT100mAC5.TabIndex = 38
        '
        'gbCorrPT100mAC7
        '
        Me.gbCorrPT100mAC7.Controls.Add(Me.cmdCorrPT100mAC7)
        Me.gbCorrPT100mAC7.Controls.Add(Me.txtCorrPT100mAC7)
        Me.gbCorrPT100mAC7.Location = New System.Drawing.Point(245, 133)
        Me.gbCorrPT100mAC7.Name = "gbCorrPT100mAC7"
        Me.gbCorrPT100mAC7.Size = New System.Drawing.Size(206, 54)
        Me.gbCorrPT100mAC7.TabIndex = 76
        Me.gbCorrPT100mAC7.TabStop = False
        Me.gbCorrPT100mAC7.Text = "Corrente PT-100 mA-C7"
        '
        'cmdCorrPT100mAC7
        '
        Me.cmdCorrPT100mAC7.Location = New System.Drawing.Point(6, 19)
        Me.cmdCorrPT100mAC7.Name = "cmdCorrPT100mAC7"
        Me.cmdCorrPT100mAC7.Size = New System.Drawing.Size(50, 23)
        Me.cmdCorrPT100mAC7.TabIndex = 54
        Me.cmdCorrPT100mAC7.Text = "Enviar"
        Me.cmdCorrPT100mAC7.UseVisualStyleBackColor = True
        '
        'txtCorrPT100mAC7
        '
        Me.txtCorrPT100mAC7.Location = New System.Drawing.Point(109, 19)
        Me.txtCorrPT100mAC7.Name = "txtCorrPT100mAC7"
        Me.txtCorrPT100mAC7.ReadOnly = True
        Me.txtCorrPT100mAC7.Size = New System.Drawing.Size(77, 20)
        Me.txtCorrPT100mAC7.TabIndex = 38
        '
        'gbCorrPT100mAC6
        '
        Me.gbCorrPT100mAC6.Controls.Add(Me.cmdCorrPT100mAC6)
        Me.gbCorrPT100mAC6.Controls.Add(Me.txtCorrPT100mAC6)
        Me.gbCorrPT100mAC6.Location = New System.Drawing.Point(245, 73)
        Me.gbCorrPT100mAC6.Name = "gbCorrPT100mAC6"
        Me.gbCorrPT100mAC6.Size = New System.Drawing.Size(206, 54)
        Me.gbCorrPT100mAC6.TabIndex = 75
        Me.gbCorrPT100mAC6.TabStop = False
        Me.gbCorrPT100mAC6.Text = "Corrente PT-100 mA-C6"
        '
        'cmdCorrPT100mAC6
        '
        Me.cmdCorrPT100mAC6.Location = New System.Drawing.Point(6, 19)
        Me.cmdCorrPT100mAC6.Name = "cmdCorrPT100mAC6"
        Me.cmdCorrPT100mAC6.Size = New System.Drawing.Size(50, 23)
        Me.cmdCorrPT100mAC6.TabIndex = 54
        Me.cmdCorrPT100mAC6.Text = "Enviar"
        Me.cmdCorrPT100mAC6.UseVisualStyleBackColor = True
        '
        'txtCorrPT100mAC6
        '
        Me.txtCorrPT100mAC6.Location = New System.Drawing.Point(109, 19)
        Me.txtCorrPT100mAC6.Name = "txtCorrPT100mAC6"
        Me.txtCorrPT100mAC6.ReadOnly = True
        Me.txtCorrPT100mAC6.Size = New System.Drawing.Size(77, 20)
        Me.txtCorrPT100mAC6.TabIndex = 38
        '
        'tabCorrente
        '
        Me.tabCorrente.Controls.Add(Me.gbEscalaCorrente20mV_C16)
        Me.tabCorrente.Controls.Add(Me.gbEscalaCorrente20mV_C15)
        Me.tabCorrente.Controls.Add(Me.gbEscalaCorrente20mV_C14)
        Me.tabCorrente.Controls.Add(Me.gbEscalaCorrente20mV_C13)
        Me.tabCorrente.Controls.Add(Me.gbEscalaCorrente20mV_C12)
        Me.tabCorrente.Controls.Add(Me.gbEscalaCorrente20mV_C11)
        Me.tabCorrente.Controls.Add(Me.gbEscalaCorrente20mV_C10)
        Me.tabCorrente.Controls.Add(Me.gbEscalaCorrente20mV_C9)
        Me.tabCorrente.Controls.Add(Me.gbEscalaCorrente20mV_C8)
        Me.tabCorrente.Controls.Add(Me.gbEscalaCorrente20mV_C7)
        Me.tabCorrente.Controls.Add(Me.gbEscalaCorrente20mV_C6)
        Me.tabCorrente.Controls.Add(Me.gbEscalaCorrente20mV_C5)
        Me.tabCorrente.Controls.Add(Me.gbEscalaCorrente20mV_C4)
        Me.tabCorrente.Controls.Add(Me.gbEscalaCorrente20mV_C3)
        Me.tabCorrente.Controls.Add(Me.gbEscalaCorrente20mV_C2)
        Me.tabCorrente.Controls.Add(Me.gbEscalaCorrente20mV_C1)
        Me.tabCorrente.Location = New System.Drawing.Point(4, 22)
        Me.tabCorrente.Name = "tabCorrente"
        Me.tabCorrente.Size = New System.Drawing.Size(750, 441)
        Me.tabCorrente.TabIndex = 3
        Me.tabCorrente.Text = "Corrente"
        Me.tabCorrente.UseVisualStyleBackColor = True
        '
        'gbEscalaCorrente20mV_C16
        '
        Me.gbEscalaCorrente20mV_C16.Controls.Add(Me.Label32)
        Me.gbEscalaCorrente20mV_C16.Controls.Add(Me.txtSpanCorrenteAD_20mA_C16)
        Me.gbEscalaCorrente20mV_C16.Controls.Add(Me.cmdSpanCorrente_20mA_C16)
        Me.gbEscalaCorrente20mV_C16.Controls.Add(Me.txtSpanCorrente_20mA_C16)
        Me.gbEscalaCorrente20mV_C16.Location = New System.Drawing.Point(551, 13)
        Me.gbEscalaCorrente20mV_C16.Name = "gbEscalaCorrente20mV_C16"
        Me.gbEscalaCorrente20mV_C16.Size = New System.Drawing.Size(176, 73)
        Me.gbEscalaCorrente20mV_C16.TabIndex = 82
        Me.gbEscalaCorrente20mV_C16.TabStop = False
        Me.gbEscalaCorrente20mV_C16.Text = "Escala Corrente 20mA - C16"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(149, 50)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(27, 13)
        Me.Label32.TabIndex = 53
        Me.Label32.Text = "A/D"
        '
        'txtSpanCorrenteAD_20mA_C16
        '
        Me.txtSpanCorrenteAD_20mA_C16.Location = New System.Drawing.Point(66, 47)
        Me.txtSpanCorrenteAD_20mA_C16.Name = "txtSpanCorrenteAD_20mA_C16"
        Me.txtSpanCorrenteAD_20mA_C16.ReadOnly = True
        Me.txtSpanCorrenteAD_20mA_C16.Size = New System.Drawing.Size(77, 20)
        Me.txtSpanCorrenteAD_20mA_C16.TabIndex = 60
        '
        'cmdSpanCorrente_20mA_C16
        '
        Me.cmdSpanCorrente_20mA_C16.Location = New System.Drawing.Point(6, 19)
        Me.cmdSpanCorrente_20mA_C16.Name = "cmdSpanCorrente_20mA_C16"
        Me.cmdSpanCorrente_20mA_C16.Size = New System.Drawing.Size(50, 23)
        Me.cmdSpanCorrente_20mA_C16.TabIndex = 59
        Me.cmdSpanCorrente_20mA_C16.Text = "Span"
        Me.cmdSpanCorrente_20mA_C16.UseVisualStyleBackColor = True
        '
        'txtSpanCorrente_20mA_C16
        '
        Me.txtSpanCorrente_20mA_C16.Location = New System.Drawing.Point(66, 22)
        Me.txtSpanCorrente_20mA_C16.Name = "txtSpanCorrente_20mA_C16"
        Me.txtSpanCorrente_20mA_C16.ReadOnly = True
        Me.txtSpanCorrente_20mA_C16.Size = New System.Drawing.Size(77, 20)
        Me.txtSpanCorrente_20mA_C16.TabIndex = 29
        '
        'gbEscalaCorrente20mV_C15
        '
        Me.gbEscalaCorrente20mV_C15.Controls.Add(Me.Label31)
        Me.gbEscalaCorrente20mV_C15.Controls.Add(Me.txtSpanCorrenteAD_20mA_C15)
        Me.gbEscalaCorrente20mV_C15.Controls.Add(Me.cmdSpanCorrente_20mA_C15)
        Me.gbEscalaCorrente20mV_C15.Controls.Add(Me.txtSpanCorrente_20mA_C15)
        Me.gbEscalaCorrente20mV_C15.Location = New System.Drawing.Point(369, 329)
        Me.gbEscalaCorrente20mV_C15.Name = "gbEscalaCorrente20mV_C15"
        Me.gbEscalaCorrente20mV_C15.Size = New System.Drawing.Size(176, 73)
        Me.gbEscalaCorrente20mV_C15.TabIndex = 81
        Me.gbEscalaCorrente20mV_C15.TabStop = False
        Me.gbEscalaCorrente20mV_C15.Text = "Escala Corrente 20mA - C15"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(149, 50)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(27, 13)
        Me.Label31.TabIndex = 53
        Me.Label31.Text = "A/D"
        '
        'txtSpanCorrenteAD_20mA_C15
        '
        Me.txtSpanCorrenteAD_20mA_C15.AcceptsReturn = True
        Me.txtSpanCorrenteAD_20mA_C15.Location = New System.Drawing.Point(66, 47)
        Me.txtSpanCorrenteAD_20mA_C15.Name = "txtSpanCorrenteAD_20mA_C15"
        Me.txtSpanCorrenteAD_20mA_C15.ReadOnly = True
        Me.txtSpanCorrenteAD_20mA_C15.Size = New System.Drawing.Size(77, 20)
        Me.txtSpanCorrenteAD_20mA_C15.TabIndex = 60
        '
        'cmdSpanCorrente_20mA_C15
        '
        Me.cmdSpanCorrente_20mA_C15.Location = New System.Drawing.Point(6, 19)
        Me.cmdSpanCorrente_20mA_C15.Name = "cmdSpanCorrente_20mA_C15"
        Me.cmdSpanCorrente_20mA_C15.Size = New System.Drawing.Size(50, 23)
        Me.cmdSpanCorrente_20mA_C15.TabIndex = 59
        Me.cmdSpanCorrente_20mA_C15.Text = "Span"
        Me.cmdSpanCorrente_20mA_C15.UseVisualStyleBackColor = True
        '
        'txtSpanCorrente_20mA_C15
        '
        Me.txtSpanCorrente_20mA_C15.Location = New System.Drawing.Point(66, 22)
        Me.txtSpanCorrente_20mA_C15.Name = "txtSpanCorrente_20mA_C15"
        Me.txtSpanCorrente_20mA_C15.ReadOnly = True
        Me.txtSpanCorrente_20mA_C15.Size = New System.Drawing.Size(77, 20)
        Me.txtSpanCorrente_20mA_C15.TabIndex = 29
        '
        'gbEscalaCorrente20mV_C14
        '
        Me.gbEscalaCorrente20mV_C14.Controls.Add(Me.Label30)
        Me.gbEscalaCorrente20mV_C14.Controls.Add(Me.txtSpanCorrenteAD_20mA_C14)
        Me.gbEscalaCorrente20mV_C14.Controls.Add(Me.cmdSpanCorrente_20mA_C14)
        Me.gbEscalaCorrente20mV_C14.Controls.Add(Me.txtSpanCorrente_20mA_C14)
        Me.gbEscalaCorrente20mV_C14.Location = New System.Drawing.Point(369, 250)
        Me.gbEscalaCorrente20mV_C14.Name = "gbEscalaCorrente20mV_C14"
        Me.gbEscalaCorrente20mV_C14.Size = New System.Drawing.Size(176, 73)
        Me.gbEscalaCorrente20mV_C14.TabIndex = 80
        Me.gbEscalaCorrente20mV_C14.TabStop = False
        Me.gbEscalaCorrente20mV_C14.Text = "Escala Corrente 20mA - C14"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(149, 50)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(27, 13)
        Me.Label30.TabIndex = 53
        Me.Label30.Text = "A/D"
        '
        'txtSpanCorrenteAD_20mA_C14
        '
        Me.txtSpanCorrenteAD_20mA_C14.Location = New System.Drawing.Point(66, 47)
        Me.txtSpanCorrenteAD_20mA_C14.Name = "txtSpanCorrenteAD_20mA_C14"
        Me.txtSpanCorrenteAD_20mA_C14.ReadOnly = True
        Me.txtSpanCorrenteAD_20mA_C14.Size = New System.Drawing.Size(77, 20)
        Me.txtSpanCorrenteAD_20mA_C14.TabIndex = 60
        '
        'cmdSpanCorrente_20mA_C14
        '
        Me.cmdSpanCorrente_20mA_C14.Location = New System.Drawing.Point(6, 19)
        Me.cmdSpanCorrente_20mA_C14.Name = "cmdSpanCorrente_20mA_C14"
        Me.cmdSpanCorrente_20mA_C14.Size = New System.Drawing.Size(50, 23)
        Me.cmdSpanCorrente_20mA_C14.TabIndex = 59
        Me.cmdSpanCorrente_20mA_C14.Text = "Span"
        Me.cmdSpanCorrente_20mA_C14.UseVisualStyleBackColor = True
        '
        'txtSpanCorrente_20mA_C14
        '
        Me.txtSpanCorrente_20mA_C14.Location = New System.Drawing.Point(66, 22)
        Me.txtSpanCorrente_20mA_C14.Name = "txtSpanCorrente_20mA_C14"
        Me.txtSpanCorrente_20mA_C14.ReadOnly = True
        Me.txtSpanCorrente_20mA_C14.Size = New System.Drawing.Size(77, 20)
        Me.txtSpanCorrente_20mA_C14.TabIndex = 29
        '
        'gbEscalaCorrente20mV_C13
        '
        Me.gbEscalaCorrente20mV_C13.Controls.Add(Me.Label29)
        Me.gbEscalaCorrente20mV_C13.Controls.Add(Me.txtSpanCorrenteAD_20mA_C13)
        Me.gbEscalaCorrente20mV_C13.Controls.Add(Me.cmdSpanCorrente_20mA_C13)
        Me.gbEscalaCorrente20mV_C13.Controls.Add(Me.txtSpanCorrente_20mA_C13)
        Me.gbEscalaCorrente20mV_C13.Location = New System.Drawing.Point(369, 171)
        Me.gbEscalaCorrente20mV_C13.Name = "gbEscalaCorrente20mV_C13"
        Me.gbEscalaCorrente20mV_C13.Size = New System.Drawing.Size(176, 73)
        Me.gbEscalaCorrente20mV_C13.TabIndex = 79
        Me.gbEscalaCorrente20mV_C13.TabStop = False
        Me.gbEscalaCorrente20mV_C13.Text = "Escala Corrente 20mA - C13"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(149, 50)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(27, 13)
        Me.Label29.TabIndex = 53
        Me.Label29.Text = "A/D"
        '
        'txtSpanCorrenteAD_20mA_C13
        '
        Me.txtSpanCorrenteAD_20mA_C13.Location = New System.Drawing.Point(66, 47)
        Me.txtSpanCorrenteAD_20mA_C13.Name = "txtSpanCorrenteAD_20mA_C13"
        Me.txtSpanCorrenteAD_20mA_C13.ReadOnly = True
        Me.txtSpanCorrenteAD_20mA_C13.Size = New System.Drawing.Size(77, 20)
        Me.txtSpanCorrenteAD_20mA_C13.TabIndex = 60
        '
        'cmdSpanCorrente_20mA_C13
        '
        Me.cmdSpanCorrente_20mA_C13.Location = New System.Drawing.Point(6, 19)
        Me.cmdSpanCorrente_20mA_C13.Name = "cmdSpanCorrente_20mA_C13"
        Me.cmdSpanCorrente_20mA_C13.Size = New System.Drawing.Size(50, 23)
        Me.cmdSpanCorrente_20mA_C13.TabIndex = 59
        Me.cmdSpanCorrente_20mA_C13.Text = "Span"
        Me.cmdSpanCorrente_20mA_C13.UseVisualStyleBackColor = True
        '
        'txtSpanCorrente_20mA_C13
        '
        Me.txtSpanCorrente_20mA_C13.Location = New System.Drawing.Point(66, 22)
        Me.txtSpanCorrente_20mA_C13.Name = "txtSpanCorrente_20mA_C13"
        Me.txtSpanCorrente_20mA_C13.ReadOnly = True
        Me.txtSpanCorrente_20mA_C13.Size = New System.Drawing.Size(77, 20)
        Me.txtSpanCorrente_20mA_C13.TabIndex = 29
        '
        'gbEscalaCorrente20mV_C12
        '
        Me.gbEscalaCorrente20mV_C12.Controls.Add(Me.Label28)
        Me.gbEscalaCorrente20mV_C12.Controls.Add(Me.txtSpanCorrenteAD_20mA_C12)
        Me.gbEscalaCorrente20mV_C12.Controls.Add(Me.cmdSpanCorrente_20mA_C12)
        Me.gbEscalaCorrente20mV_C12.Controls.Add(Me.txtSpanCorrente_20mA_C12)
        Me.gbEscalaCorrente20mV_C12.Location = New System.Drawing.Point(369, 92)
        Me.gbEscalaCorrente20mV_C12.Name = "gbEscalaCorrente20mV_C12"
        Me.gbEscalaCorrente20mV_C12.Size = New System.Drawing.Size(176, 73)
        Me.gbEscalaCorrente20mV_C12.TabIndex = 78
        Me.gbEscalaCorrente20mV_C12.TabStop = False
        Me.gbEscalaCorrente20mV_C12.Text = "Escala Corrente 20mA - C12"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(149, 50)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(27, 13)
        Me.Label28.TabIndex = 53
        Me.Label28.Text = "A/D"
        '
        'txtSpanCorrenteAD_20mA_C12
        '
        Me.txtSpanCorrenteAD_20mA_C12.Location = New System.Drawing.Point(66, 47)
        Me.txtSpanCorrenteAD_20mA_C12.Name = "txtSpanCorrenteAD_20mA_C12"
        Me.txtSpanCorrenteAD_20mA_C12.ReadOnly = True
        Me.txtSpanCorrenteAD_20mA_C12.Size = New System.Drawing.Size(77, 20)
        Me.txtSpanCorrenteAD_20mA_C12.TabIndex = 60
        '
        'cmdSpanCorrente_20mA_C12
        '
        Me.cmdSpanCorrente_20mA_C12.Location = New System.Drawing.Point(6, 19)
        Me.cmdSpanCorrente_20mA_C12.Name = "cmdSpanCorrente_20mA_C12"
        Me.cmdSpanCorrente_20mA_C12.Size = New System.Drawing.Size(50, 23)
        Me.cmdSpanCorrente_20mA_C12.TabIndex = 59
        Me.cmdSpanCorrente_20mA_C12.Text = "Span"
        Me.cmdSpanCorrente_20mA_C12.UseVisualStyleBackColor = True
        '
        'txtSpanCorrente_20mA_C12
        '
        Me.txtSpanCorrente_20mA_C12.Location = New System.Drawing.Point(66, 22)
        Me.txtSpanCorrente_20mA_C12.Name = "txtSpanCorrente_20mA_C12"
        Me.txtSpanCorrente_20mA_C12.ReadOnly = True
        Me.txtSpanCorrente_20mA_C12.Size = New System.Drawing.Size(77, 20)
        Me.txtSpanCorrente_20mA_C12.TabIndex = 29
        '
        'gbEscalaCorrente20mV_C11
        '
        Me.gbEscalaCorrente20mV_C11.Controls.Add(Me.Label27)
        Me.gbEscalaCorrente20mV_C11.Controls.Add(Me.txtSpanCorrenteAD_20mA_C11)
        Me.gbEscalaCorrente20mV_C11.Controls.Add(Me.cmdSpanCorrente_20mA_C11)
        Me.gbEscalaCorrente20mV_C11.Controls.Add(Me.txtSpanCorrente_20mA_C11)
        Me.gbEscalaCorrente20mV_C11.Location = New System.Drawing.Point(369, 13)
        Me.gbEscalaCorrente20mV_C11.Name = "gbEscalaCorrente20mV_C11"
        Me.gbEscalaCorrente20mV_C11.Size = New System.Drawing.Size(176, 73)
        Me.gbEscalaCorrente20mV_C11.TabIndex = 77
        Me.gbEscalaCorrente20mV_C11.TabStop = False
        Me.gbEscalaCorrente20mV_C11.Text = "Escala Corrente 20mA - C11"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(149, 50)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(27, 13)
        Me.Label27.TabIndex = 53
        Me.Label27.Text = "A/D"
        '
        'txtSpanCorrenteAD_20mA_C11
        '
        Me.txtSpanCorrenteAD_20mA_C11.Location = New System.Drawing.Point(66, 47)
        Me.txtSpanCorrenteAD_20mA_C11.Name = "txtSpanCorrenteAD_20mA_C11"
        Me.txtSpanCorrenteAD_20mA_C11.ReadOnly = True
        Me.txtSpanCorrenteAD_20mA_C11.Size = New System.Drawing.Size(77, 20)
        Me.txtSpanCorrenteAD_20mA_C11.TabIndex = 60
        '
        'cmdSpanCorrente_20mA_C11
        '
        Me.cmdSpanCorrente_20mA_C11.Location = New System.Drawing.Point(6, 19)
        Me.cmdSpanCorrente_20mA_C11.Name = "cmdSpanCorrente_20mA_C11"
        Me.cmdSpanCorrente_20mA_C11.Size = New System.Drawing.Size(50, 23)
        Me.cmdSpanCorrente_20mA_C11.TabIndex = 59
        Me.cmdSpanCorrente_20mA_C11.Text = "Span"
        Me.cmdSpanCorrente_20mA_C11.UseVisualStyleBackColor = True
        '
        'txtSpanCorrente_20mA_C11
        '
        Me.txtSpanCorrente_20mA_C11.Location = New System.Drawing.Point(66, 22)
        Me.txtSpanCorrente_20mA_C11.Name = "txtSpanCorrente_20mA_C11"
        Me.txtSpanCorrente_20mA_C11.ReadOnly = True
        Me.txtSpanCorrente_20mA_C11.Size = New System.Drawing.Size(77, 20)
        Me.txtSpanCorrente_20mA_C11.TabIndex = 29
        '
        'gbEscalaCorrente20mV_C10
        '
        Me.gbEscalaCorrente20mV_C10.Controls.Add(Me.Label26)
        Me.gbEscalaCorrente20mV_C10.Controls.Add(Me.txtSpanCorrenteAD_20mA_C10)
        Me.gbEscalaCorrente20mV_C10.Controls.Add(Me.cmdSpanCorrente_20mA_C10)
        Me.gbEscalaCorrente20mV_C10.Controls.Add(Me.txtSpanCorrente_20mA_C10)
        Me.gbEscalaCorrente20mV_C10.Location = New System.Drawing.Point(187, 329)
        Me.gbEscalaCorrente20mV_C10.Name = "gbEscalaCorrente20mV_C10"
        Me.gbEscalaCorrente20mV_C10.Size = New System.Drawing.Size(176, 73)
        Me.gbEscalaCorrente20mV_C10.TabIndex = 76
        Me.gbEscalaCorrente20mV_C10.TabStop = False
        Me.gbEscalaCorrente20mV_C10.Text = "Escala Corrente 20mA - C10"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(149, 50)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(27, 13)
        Me.Label26.TabIndex = 53
        Me.Label26.Text = "A/D"
        '
        'txtSpanCorrenteAD_20mA_C10
        '
        Me.txtSpanCorrenteAD_20mA_C10.Location = New System.Drawing.Point(66, 47)
        Me.txtSpanCorrenteAD_20mA_C10.Name = "txtSpanCorrenteAD_20mA_C10"
        Me.txtSpanCorrenteAD_20mA_C10.ReadOnly = True
        Me.txtSpanCorrenteAD_20mA_C10.Size = New System.Drawing.Size(77, 20)
        Me.txtSpanCorrenteAD_20mA_C10.TabIndex = 60
        '
        'cmdSpanCorrente_20mA_C10
        '
        Me.cmdSpanCorrente_20mA_C10.Location = New System.Drawing.Point(6, 19)
        Me.cmdSpanCorrente_20mA_C10.Name = "cmdSpanCorrente_20mA_C10"
        Me.cmdSpanCorrente_20mA_C10.Size = New System.Drawing.Size(50, 23)
        Me.cmdSpanCorrente_20mA_C10.TabIndex = 59
        Me.cmdSpanCorrente_20mA_C10.Text = "Span"
        Me.cmdSpanCorrente_20mA_C10.UseVisualStyleBackColor = True
        '
        'txtSpanCorrente_20mA_C10
        '
        Me.txtSpanCorrente_20mA_C10.Location = New System.Drawing.Point(66, 22)
        Me.txtSpanCorrente_20mA_C10.Name = "txtSpanCorrente_20mA_C10"
        Me.txtSpanCorrente_20mA_C10.ReadOnly = True
        Me.txtSpanCorrente_20mA_C10.Size = New System.Drawing.Size(77, 20)
        Me.txtSpanCorrente_20mA_C10.TabIndex = 29
        '
        'gbEscalaCorrente20mV_C9
        '
        Me.gbEscalaCorrente20mV_C9.Controls.Add(Me.Label25)
        Me.gbEscalaCorrente20mV_C9.Controls.Add(Me.txtSpanCorrenteAD_20mA_C9)
        Me.gbEscalaCorrente20mV_C9.Controls.Add(Me.cmdSpanCorrente_20mA_C9)
        Me.gbEscalaCorrente20mV_C9.Controls.Add(Me.txtSpanCorrente_20mA_C9)
        Me.gbEscalaCorrente20mV_C9.Location = New System.Drawing.Point(187, 250)
        Me.gbEscalaCorrente20mV_C9.Name = "gbEscalaCorrente20mV_C9"
        Me.gbEscalaCorrente20mV_C9.Size = New System.Drawing.Size(176, 73)
        Me.gbEscalaCorrente20mV_C9.TabIndex = 75
        Me.gbEscalaCorrente20mV_C9.TabStop = False
        Me.gbEscalaCorrente20mV_C9.Text = "Escala Corrente 20mA - C9"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(149, 50)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(27, 13)
        Me.Label25.TabIndex = 53
        Me.Label25.Text = "A/D"
        '
        'txtSpanCorrenteAD_20mA_C9
        '
        Me.txtSpanCorrenteAD_20mA_C9.Location = New System.Drawing.Point(66, 47)
        Me.txtSpanCorrenteAD_20mA_C9.Name = "txtSpanCorrenteAD_20mA_C9"
        Me.txtSpanCorrenteAD_20mA_C9.ReadOnly = True
        Me.txtSpanCorrenteAD_20mA_C9.Size = New System.Drawing.Size(77, 20)
        Me.txtSpanCorrenteAD_20mA_C9.TabIndex = 60
        '
        'cmdSpanCorrente_20mA_C9
        '
        Me.cmdSpanCorrente_20mA_C9.Location = New System.Drawing.Point(6, 19)
        Me.cmdSpanCorrente_20mA_C9.Name = "cmdSpanCorrente_20mA_C9"
        Me.cmdSpanCorrente_20mA_C9.Size = New System.Drawing.Size(50, 23)
        Me.cmdSpanCorrente_20mA_C9.TabIndex = 59
        Me.cmdSpanCorrente_20mA_C9.Text = "Span"
        Me.cmdSpanCorrente_20mA_C9.UseVisualStyleBackColor = True
        '
        'txtSpanCorrente_20mA_C9
        '
        Me.txtSpanCorrente_20mA_C9.Location = New System.Drawing.Point(66, 22)
        Me.txtSpanCorrente_20mA_C9.Name = "txtSpanCorrente_20mA_C9"
        Me.txtSpanCorrente_20mA_C9.ReadOnly = True
        Me.txtSpanCorrente_20mA_C9.Size = New System.Drawing.Size(77, 20)
        Me.txtSpanCorrente_20mA_C9.TabIndex = 29
        '
        'gbEscalaCorrente20mV_C8
        '
        Me.gbEscalaCorrente20mV_C8.Controls.Add(Me.Label24)
        Me.gbEscalaCorrente20mV_C8.Controls.Add(Me.txtSpanCorrenteAD_20mA_C8)
        Me.gbEscalaCorrente20mV_C8.Controls.Add(Me.cmdSpanCorrente_20mA_C8)
        Me.gbEscalaCorrente20mV_C8.Controls.Add(Me.txtSpanCorrente_20mA_C8)
        Me.gbEscalaCorrente20mV_C8.Location = New System.Drawing.Point(187, 171)
        Me.gbEscalaCorrente20mV_C8.Name = "gbEscalaCorrente20mV_C8"
        Me.gbEscalaCorrente20mV_C8.Size = New System.Drawing.Size(176, 73)
        Me.gbEscalaCorrente20mV_C8.TabIndex = 74
        Me.gbEscalaCorrente20mV_C8.TabStop = False
        Me.gbEscalaCorrente20mV_C8.Text = "Escala Corrente 20mA - C8"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(149, 50)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(27, 13)
        Me.Label24.TabIndex = 53
        Me.Label24.Text = "A/D"
        '
        'txtSpanCorrenteAD_20mA_C8
        '
        Me.txtSpanCorrenteAD_20mA_C8.Location = New System.Drawing.Point(66, 47)
        Me.txtSpanCorrenteAD_20mA_C8.Name = "txtSpanCorrenteAD_20mA_C8"
        Me.txtSpanCorrenteAD_20mA_C8.ReadOnly = True
        Me.txtSpanCorrenteAD_20mA_C8.Size = New System.Drawing.Size(77, 20)
        Me.txtSpanCorrenteAD_20mA_C8.TabIndex = 60
        '
        'cmdSpanCorrente_20mA_C8
        '
        Me.cmdSpanCorrente_20mA_C8.Location = New System.Drawing.Point(6, 19)
        Me.cmdSpanCorrente_20mA_C8.Name = "cmdSpanCorrente_20mA_C8"
        Me.cmdSpanCorrente_20mA_C8.Size = New System.Drawing.Size(50, 23)
        Me.cmdSpanCorrente_20mA_C8.TabIndex = 59
        Me.cmdSpanCorrente_20mA_C8.Text = "Span"
        Me.cmdSpanCorrente_20mA_C8.UseVisualStyleBackColor = True
        '
        'txtSpanCorrente_20mA_C8
        '
        Me.txtSpanCorrente_20mA_C8.Location = New System.Drawing.Point(66, 22)
        Me.txtSpanCorrente_20mA_C8.Name = "txtSpanCorrente_20mA_C8"
        Me.txtSpanCorrente_20mA_C8.ReadOnly = True
        Me.txtSpanCorrente_20mA_C8.Size = New System.Drawing.Size(77, 20)
        Me.txtSpanCorrente_20mA_C8.TabIndex = 29
        '
        'gbEscalaCorrente20mV_C7
        '
        Me.gbEscalaCorrente20mV_C7.Controls.Add(Me.Label23)
        Me.gbEscalaCorrente20mV_C7.Controls.Add(Me.txtSpanCorrenteAD_20mA_C7)
        Me.gbEscalaCorrente20mV_C7.Controls.Add(Me.cmdSpanCorrente_20mA_C7)
        Me.gbEscalaCorrente20mV_C7.Controls.Add(Me.txtSpanCorrente_20mA_C7)
        Me.gbEscalaCorrente20mV_C7.Location = New System.Drawing.Point(187, 92)
        Me.gbEscalaCorrente20mV_C7.Name = "gbEscalaCorrente20mV_C7"
        Me.gbEscalaCorrente20mV_C7.Size = New System.Drawing.Size(176, 73)
        Me.gbEscalaCorrente20mV_C7.TabIndex = 73
        Me.gbEscalaCorrente20mV_C7.TabStop = False
        Me.gbEscalaCorrente20mV_C7.Text = "Escala Corrente 20mA - C7"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(149, 50)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(27, 13)
        Me.Label23.TabIndex = 53
        Me.Label23.Text = "A/D"
        '
        'txtSpanCorrenteAD_20mA_C7
        '
        Me.txtSpanCorrenteAD_20mA_C7.Location = New System.Drawing.Point(66, 47)
        Me.txtSpanCorrenteAD_20mA_C7.Name = "txtSpanCorrenteAD_20mA_C7"
        Me.txtSpanCorrenteAD_20mA_C7.ReadOnly = True
        Me.txtSpanCorrenteAD_20mA_C7.Size = New System.Drawing.Size(77, 20)
        Me.txtSpanCorrenteAD_20mA_C7.TabIndex = 60
        '
        'cmdSpanCorrente_20mA_C7
        '
        Me.cmdSpanCorrente_20mA_C7.Location = New System.Drawing.Point(6, 19)
        Me.cmdSpanCorrente_20mA_C7.Name = "cmdSpanCorrente_20mA_C7"
        Me.cmdSpanCorrente_20mA_C7.Size = New System.Drawing.Size(50, 23)
        Me.cmdSpanCorrente_20mA_C7.TabIndex = 59
        Me.cmdSpanCorrente_20mA_C7.Text = "Span"
        Me.cmdSpanCorrente_20mA_C7.UseVisualStyleBackColor = True
        '
        'txtSpanCorrente_20mA_C7
        '
        Me.txtSpanCorrente_20mA_C7.Location = New System.Drawing.Point(66, 22)
        Me.txtSpanCorrente_20mA_C7.Name = "txtSpanCorrente_20mA_C7"
        Me.txtSpanCorrente_20mA_C7.ReadOnly = True
        Me.txtSpanCorrente_20mA_C7.Size = New System.Drawing.Size(77, 20)
        Me.txtSpanCorrente_20mA_C7.TabIndex = 29
        '
        'gbEscalaCorrente20mV_C6
        '
        Me.gbEscalaCorrente20mV_C6.Controls.Add(Me.Label22)
        Me.gbEscalaCorrente20mV_C6.Controls.Add(Me.txtSpanCorrenteAD_20mA_C6)
        Me.gbEscalaCorrente20mV_C6.Controls.Add(Me.cmdSpanCorrente_20mA_C6)
        Me.gbEscalaCorrente20mV_C6.Controls.Add(Me.txtSpanCorrente_20mA_C6)
        Me.gbEscalaCorrente20mV_C6.Location = New System.Drawing.Point(187, 13)
        Me.gbEscalaCorrente20mV_C6.Name = "gbEscalaCorrente20mV_C6"
        Me.gbEscalaCorrente20mV_C6.Size = New System.Drawing.Size(176, 73)
        Me.gbEscalaCorrente20mV_C6.TabIndex = 72
        Me.gbEscalaCorrente20mV_C6.TabStop = False
        Me.gbEscalaCorrente20mV_C6.Text = "Escala Corrente 20mA - C6"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(149, 50)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(27, 13)
        Me.Label22.TabIndex = 53
        Me.Label22.Text = "A/D"
        '
        'txtSpanCorrenteAD_20mA_C6
        '
        Me.txtSpanCorrenteAD_20mA_C6.Location = New System.Drawing.Point(66, 47)
        Me.txtSpanCorrenteAD_20mA_C6.Name = "txtSpanCorrenteAD_20mA_C6"
        Me.txtSpanCorrenteAD_20mA_C6.ReadOnly = True
        Me.txtSpanCorrenteAD_20mA_C6.Size = New System.Drawing.Size(77, 20)
        Me.txtSpanCorrenteAD_20mA_C6.TabIndex = 60
        '
        'cmdSpanCorrente_20mA_C6
        '
        Me.cmdSpanCorrente_20mA_C6.Location = New System.Drawing.Point(6, 19)
        Me.cmdSpanCorrente_20mA_C6.Name = "cmdSpanCorrente_20mA_C6"
        Me.cmdSpanCorrente_20mA_C6.Size = New System.Drawing.Size(50, 23)
        Me.cmdSpanCorrente_20mA_C6.TabIndex = 59
        Me.cmdSpanCorrente_20mA_C6.Text = "Span"
        Me.cmdSpanCorrente_20mA_C6.UseVisualStyleBackColor = True
        '
        'txtSpanCorrente_20mA_C6
        '
        Me.txtSpanCorrente_20mA_C6.Location = New System.Drawing.Point(66, 22)
        Me.txtSpanCorrente_20mA_C6.Name = "txtSpanCorrente_20mA_C6"
        Me.txtSpanCorrente_20mA_C6.ReadOnly = True
        Me.txtSpanCorrente_20mA_C6.Size = New System.Drawing.Size(77, 20)
        Me.txtSpanCorrente_20mA_C6.TabIndex = 29
        '
        'gbEscalaCorrente20mV_C5
        '
        Me.gbEscalaCorrente20mV_C5.Controls.Add(Me.Label21)
        Me.gbEscalaCorrente20mV_C5.Controls.Add(Me.txtSpanCorrenteAD_20mA_C5)
        Me.gbEscalaCorrente20mV_C5.Controls.Add(Me.cmdSpanCorrente_20mA_C5)
        Me.gbEscalaCorrente20mV_C5.Controls.Add(Me.txtSpanCorrente_20mA_C5)
        Me.gbEscalaCorrente20mV_C5.Location = New System.Drawing.Point(5, 329)
        Me.gbEscalaCorrente20mV_C5.Name = "gbEscalaCorrente20mV_C5"
        Me.gbEscalaCorrente20mV_C5.Size = New System.Drawing.Size(176, 73)
        Me.gbEscalaCorrente20mV_C5.TabIndex = 71
        Me.gbEscalaCorrente20mV_C5.TabStop = False
        Me.gbEscalaCorrente20mV_C5.Text = "Escala Corrente 20mA - C5"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(149, 50)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(27, 13)
        Me.Label21.TabIndex = 53
        Me.Label21.Text = "A/D"
        '
        'txtSpanCorrenteAD_20mA_C5
        '
        Me.txtSpanCorrenteAD_20mA_C5.Location = New System.Drawing.Point(66, 47)
        Me.txtSpanCorrenteAD_20mA_C5.Name = "txtSpanCorrenteAD_20mA_C5"
        Me.txtSpanCorrenteAD_20mA_C5.ReadOnly = True
        Me.txtSpanCorrenteAD_20mA_C5.Size = New System.Drawing.Size(77, 20)
        Me.txtSpanCorrenteAD_20mA_C5.TabIndex = 60
        '
        'cmdSpanCorrente_20mA_C5
        '
        Me.cmdSpanCorrente_20mA_C5.Location = New System.Drawing.Point(6, 19)
        Me.cmdSpanCorrente_20mA_C5.Name = "cmdSpanCorrente_20mA_C5"
        Me.cmdSpanCorrente_20mA_C5.Size = New System.Drawing.Size(50, 23)
        Me.cmdSpanCorrente_20mA_C5.TabIndex = 59
        Me.cmdSpanCorrente_20mA_C5.Text = "Span"
        Me.cmdSpanCorrente_20mA_C5.UseVisualStyleBackColor = True
        '
        'txtSpanCorrente_20mA_C5
        '
        Me.txtSpanCorrente_20mA_C5.Location = New System.Drawing.Point(66, 22)
        Me.txtSpanCorrente_20mA_C5.Name = "txtSpanCorrente_20mA_C5"
        Me.txtSpanCorrente_20mA_C5.ReadOnly = True
        Me.txtSpanCorrente_20mA_C5.Size = New System.Drawing.Size(77, 20)
        Me.txtSpanCorrente_20mA_C5.TabIndex = 29
        '
        'gbEscalaCorrente20mV_C4
        '
        Me.gbEscalaCorrente20mV_C4.Controls.Add(Me.Label20)
        Me.gbEscalaCorrente20mV_C4.Controls.Add(Me.txtSpanCorrenteAD_20mA_C4)
        Me.gbEscalaCorrente20mV_C4.Controls.Add(Me.cmdSpanCorrente_20mA_C4)
        Me.gbEscalaCorrente20mV_C4.Controls.Add(Me.txtSpanCorrente_20mA_C4)
        Me.gbEscalaCorrente20mV_C4.Location = New System.Drawing.Point(5, 250)
        Me.gbEscalaCorrente20mV_C4.Name = "gbEscalaCorrente20mV_C4"
        Me.gbEscalaCorrente20mV_C4.Size = New System.Drawing.Size(176, 73)
        Me.gbEscalaCorrente20mV_C4.TabIndex = 70
        Me.gbEscalaCorrente20mV_C4.TabStop = False
        Me.gbEscalaCorrente20mV_C4.Text = "Escala Corrente 20mA - C4"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(149, 50)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(27, 13)
        Me.Label20.TabIndex = 53
        Me.Label20.Text = "A/D"
        '
        'txtSpanCorrenteAD_20mA_C4
        '
        Me.txtSpanCorrenteAD_20mA_C4.Location = New System.Drawing.Point(66, 47)
        Me.txtSpanCorrenteAD_20mA_C4.Name = "txtSpanCorrenteAD_20mA_C4"
        Me.txtSpanCorrenteAD_20mA_C4.ReadOnly = True
        Me.txtSpanCorrenteAD_20mA_C4.Size = New System.Drawing.Size(77, 20)
        Me.txtSpanCorrenteAD_20mA_C4.TabIndex = 60
        '
        'cmdSpanCorrente_20mA_C4
        '
        Me.cmdSpanCorrente_20mA_C4.Location = New System.Drawing.Point(6, 19)
        Me.cmdSpanCorrente_20mA_C4.Name = "cmdSpanCorrente_20mA_C4"
        Me.cmdSpanCorrente_20mA_C4.Size = New System.Drawing.Size(50, 23)
        Me.cmdSpanCorrente_20mA_C4.TabIndex = 59
        Me.cmdSpanCorrente_20mA_C4.Text = "Span"
        Me.cmdSpanCorrente_20mA_C4.UseVisualStyleBackColor = True
        '
        'txtSpanCorrente_20mA_C4
        '
        Me.txtSpanCorrente_20mA_C4.Location = New System.Drawing.Point(66, 22)
        Me.txtSpanCorrente_20mA_C4.Name = "txtSpanCorrente_20mA_C4"
        Me.txtSpanCorrente_20mA_C4.ReadOnly = True
        Me.txtSpanCorrente_20mA_C4.Size = New System.Drawing.Size(77, 20)
        Me.txtSpanCorrente_20mA_C4.TabIndex = 29
        '
        'gbEscalaCorrente20mV_C3
        '
        Me.gbEscalaCorrente20mV_C3.Controls.Add(Me.Label19)
        Me.gbEscalaCorrente20mV_C3.Controls.Add(Me.txtSpanCorrenteAD_20mA_C3)
        Me.gbEscalaCorrente20mV_C3.Controls.Add(Me.cmdSpanCorrente_20mA_C3)
        Me.gbEscalaCorrente20mV_C3.Controls.Add(Me.txtSpanCorrente_20mA_C3)
        Me.gbEscalaCorrente20mV_C3.Location = New System.Drawing.Point(5, 171)
        Me.gbEscalaCorrente20mV_C3.Name = "gbEscalaCorrente20mV_C3"
        Me.gbEscalaCorrente20mV_C3.Size = New System.Drawing.Size(176, 73)
        Me.gbEscalaCorrente20mV_C3.TabIndex = 69
        Me.gbEscalaCorrente20mV_C3.TabStop = False
        Me.gbEscalaCorrente20mV_C3.Text = "Escala Corrente 20mA - C3"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(149, 50)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(27, 13)
        Me.Label19.TabIndex = 53
        Me.Label19.Text = "A/D"
        '
        'txtSpanCorrenteAD_20mA_C3
        '
        Me.txtSpanCorrenteAD_20mA_C3.Location = New System.Drawing.Point(66, 47)
        Me.txtSpanCorrenteAD_20mA_C3.Name = "txtSpanCorrenteAD_20mA_C3"
        Me.txtSpanCorrenteAD_20mA_C3.ReadOnly = True
        Me.txtSpanCorrenteAD_20mA_C3.Size = New System.Drawing.Size(77, 20)
        Me.txtSpanCorrenteAD_20mA_C3.TabIndex = 60
        '
        'cmdSpanCorrente_20mA_C3
        '
        Me.cmdSpanCorrente_20mA_C3.Location = New System.Drawing.Point(6, 19)
        Me.cmdSpanCorrente_20mA_C3.Name = "cmdSpanCorrente_20mA_C3"
        Me.cmdSpanCorrente_20mA_C3.Size = New System.Drawing.Size(50, 23)
        Me.cmdSpanCorrente_20mA_C3.TabIndex = 59
        Me.cmdSpanCorrente_20mA_C3.Text = "Span"
        Me.cmdSpanCorrente_20mA_C3.UseVisualStyleBackColor = True
        '
        'txtSpanCorrente_20mA_C3
        '
        Me.txtSpanCorrente_20mA_C3.Location = New System.Drawing.Point(66, 22)
        Me.txtSpanCorrente_20mA_C3.Name = "txtSpanCorrente_20mA_C3"
        Me.txtSpanCorrente_20mA_C3.ReadOnly = True
        Me.txtSpanCorrente_20mA_C3.Size = New System.Drawing.Size(77, 20)
        Me.txtSpanCorrente_20mA_C3.TabIndex = 29
        '
        'gbEscalaCorrente20mV_C2
        '
        Me.gbEscalaCorrente20mV_C2.Controls.Add(Me.Label18)
        Me.gbEscalaCorrente20mV_C2.Controls.Add(Me.txtSpanCorrenteAD_20mA_C2)
        Me.gbEscalaCorrente20mV_C2.Controls.Add(Me.cmdSpanCorrente_20mA_C2)
        Me.gbEscalaCorrente20mV_C2.Controls.Add(Me.txtSpanCorrente_20mA_C2)
        Me.gbEscalaCorrente20mV_C2.Location = New System.Drawing.Point(5, 92)
        Me.gbEscalaCorrente20mV_C2.Name = "gbEscalaCorrente20mV_C2"
        Me.gbEscalaCorrente20mV_C2.Size = New System.Drawing.Size(176, 73)
        Me.gbEscalaCorrente20mV_C2.TabIndex = 68
        Me.gbEscalaCorrente20mV_C2.TabStop = False
        Me.gbEscalaCorrente20mV_C2.Text = "Escala Corrente 20mA - C2"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(149, 50)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(27, 13)
        Me.Label18.TabIndex = 53
        Me.Label18.Text = "A/D"
        '
        'txtSpanCorrenteAD_20mA_C2
        '
        Me.txtSpanCorrenteAD_20mA_C2.Location = New System.Drawing.Point(66, 47)
        Me.txtSpanCorrenteAD_20mA_C2.Name = "txtSpanCorrenteAD_20mA_C2"
        Me.txtSpanCorrenteAD_20mA_C2.ReadOnly = True
        Me.txtSpanCorrenteAD_20mA_C2.Size = New System.Drawing.Size(77, 20)
        Me.txtSpanCorrenteAD_20mA_C2.TabIndex = 60
        '
        'cmdSpanCorrente_20mA_C2
        '
        Me.cmdSpanCorrente_20mA_C2.Location = New System.Drawing.Point(6, 19)
        Me.cmdSpanCorrente_20mA_C2.Name = "cmdSpanCorrente_20mA_C2"
        Me.cmdSpanCorrente_20mA_C2.Size = New System.Drawing.Size(50, 23)
        Me.cmdSpanCorrente_20mA_C2.TabIndex = 59
        Me.cmdSpanCorrente_20mA_C2.Text = "Span"
        Me.cmdSpanCorrente_20mA_C2.UseVisualStyleBackColor = True
        '
        'txtSpanCorrente_20mA_C2
        '
        Me.txtSpanCorrente_20mA_C2.Location = New System.Drawing.Point(66, 22)
        Me.txtSpanCorrente_20mA_C2.Name = "txtSpanCorrente_20mA_C2"
        Me.txtSpanCorrente_20mA_C2.ReadOnly = True
        Me.txtSpanCorrente_20mA_C2.Size = New System.Drawing.Size(77, 20)
        Me.txtSpanCorrente_20mA_C2.TabIndex = 29
        '
        'gbEscalaCorrente20mV_C1
        '
        Me.gbEscalaCorrente20mV_C1.Controls.Add(Me.Label17)
        Me.gbEscalaCorrente20mV_C1.Controls.Add(Me.txtSpanCorrenteAD_20mA_C1)
        Me.gbEscalaCorrente20mV_C1.Controls.Add(Me.cmdSpanCorrente_20mA_C1)
        Me.gbEscalaCorrente20mV_C1.Controls.Add(Me.txtSpanCorrente_20mA_C1)
        Me.gbEscalaCorrente20mV_C1.Location = New System.Drawing.Point(5, 13)
        Me.gbEscalaCorrente20mV_C1.Name = "gbEscalaCorrente20mV_C1"
        Me.gbEscalaCorrente20mV_C1.Size = New System.Drawing.Size(176, 73)
        Me.gbEscalaCorrente20mV_C1.TabIndex = 67
        Me.gbEscalaCorrente20mV_C1.TabStop = False
        Me.gbEscalaCorrente20mV_C1.Text = "Escala Corrente 20mA - C1"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(149, 50)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(27, 13)
        Me.Label17.TabIndex = 53
        Me.Label17.Text = "A/D"
        '
        'txtSpanCorrenteAD_20mA_C1
        '
        Me.txtSpanCorrenteAD_20mA_C1.Location = New System.Drawing.Point(66, 47)
        Me.txtSpanCorrenteAD_20mA_C1.Name = "txtSpanCorrenteAD_20mA_C1"
        Me.txtSpanCorrenteAD_20mA_C1.ReadOnly = True
        Me.txtSpanCorrenteAD_20mA_C1.Size = New System.Drawing.Size(77, 20)
        Me.txtSpanCorrenteAD_20mA_C1.TabIndex = 60
        '
        'cmdSpanCorrente_20mA_C1
        '
        Me.cmdSpanCorrente_20mA_C1.Location = New System.Drawing.Point(6, 19)
        Me.cmdSpanCorrente_20mA_C1.Name = "cmdSpanCorrente_20mA_C1"
        Me.cmdSpanCorrente_20mA_C1.Size = New System.Drawing.Size(50, 23)
        Me.cmdSpanCorrente_20mA_C1.TabIndex = 59
        Me.cmdSpanCorrente_20mA_C1.Text = "Span"
        Me.cmdSpanCorrente_20mA_C1.UseVisualStyleBackColor = True
        '
        'txtSpanCorrente_20mA_C1
        '
        Me.txtSpanCorrente_20mA_C1.Location = New System.Drawing.Point(66, 22)
        Me.txtSpanCorrente_20mA_C1.Name = "txtSpanCorrente_20mA_C1"
        Me.txtSpanCorrente_20mA_C1.ReadOnly = True
        Me.txtSpanCorrente_20mA_C1.Size = New System.Drawing.Size(77, 20)
        Me.txtSpanCorrente_20mA_C1.TabIndex = 29
        '
        'tabPT100_1
        '
        Me.tabPT100_1.Controls.Add(Me.gbPT100_1Canais)
        Me.tabPT100_1.Controls.Add(Me.gbSpanPT100Linha)
        Me.tabPT100_1.Controls.Add(Me.gbZeroPT100)
        Me.tabPT100_1.Controls.Add(Me.gbEscalaPT620mV)
        Me.tabPT100_1.Controls.Add(Me.gbCurrPT100)
        Me.tabPT100_1.Location = New System.Drawing.Point(4, 22)
        Me.tabPT100_1.Name = "tabPT100_1"
        Me.tabPT100_1.Size = New System.Drawing.Size(750, 441)
        Me.tabPT100_1.TabIndex = 4
        Me.tabPT100_1.Text = "PT100"
        Me.tabPT100_1.UseVisualStyleBackColor = True
        '
        'gbPT100_1Canais
        '
        Me.gbPT100_1Canais.Controls.Add(Me.cmdLerPT100_1)
        Me.gbPT100_1Canais.Controls.Add(Me.dgPT100_Canais)
        Me.gbPT100_1Canais.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbPT100_1Canais.Location = New System.Drawing.Point(271, 15)
        Me.gbPT100_1Canais.Name = "gbPT100_1Canais"
        Me.gbPT100_1Canais.Size = New System.Drawing.Size(409, 410)
        Me.gbPT100_1Canais.TabIndex = 86
        Me.gbPT100_1Canais.TabStop = False
        Me.gbPT100_1Canais.Text = "Leitura dos canais"
        '
        'cmdLerPT100_1
        '
        Me.cmdLerPT100_1.Location = New System.Drawing.Point(308, 28)
        Me.cmdLerPT100_1.Name = "cmdLerPT100_1"
        Me.cmdLerPT100_1.Size = New System.Drawing.Size(79, 23)
        Me.cmdLerPT100_1.TabIndex = 62
        Me.cmdLerPT100_1.Text = "Ler"
        Me.cmdLerPT100_1.UseVisualStyleBackColor = True
        '
        'dgPT100_Canais
        '
        Me.dgPT100_Canais.AllowUserToAddRows = False
        Me.dgPT100_Canais.AllowUserToDeleteRows = False
        Me.dgPT100_Canais.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgPT100_Canais.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgPT100_Canais.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Canal, Me.Valor})
        Me.dgPT100_Canais.Dock = System.Windows.Forms.DockStyle.Left
        Me.dgPT100_Canais.Location = New System.Drawing.Point(3, 18)
        Me.dgPT100_Canais.Name = "dgPT100_Canais"
        Me.dgPT100_Canais.ReadOnly = True
        Me.dgPT100_Canais.Size = New System.Drawing.Size(287, 389)
        Me.dgPT100_Canais.TabIndex = 0
        '
        'Canal
        '
        Me.Canal.HeaderText = "Canal"
        Me.Canal.Name = "Canal"
        Me.Canal.ReadOnly = True
        '
        'Valor
        '
        Me.Valor.HeaderText = "Valor"
        Me.Valor.Name = "Valor"
        Me.Valor.ReadOnly = True
        Me.Valor.Width = 120
        '
        'gbSpanPT100Linha
        '
        Me.gbSpanPT100Linha.Controls.Add(Me.Label38)
        Me.gbSpanPT100Linha.Controls.Add(Me.Label39)
        Me.gbSpanPT100Linha.Controls.Add(Me.txtSpanPT100_AD75mV_Linha)
        Me.gbSpanPT100Linha.Controls.Add(Me.cmdSpanPT100_1_Linha)
        Me.gbSpanPT100Linha.Controls.Add(Me.txtSpanPT100_75mV_Linha)
        Me.gbSpanPT100Linha.Location = New System.Drawing.Point(16, 197)
        Me.gbSpanPT100Linha.Name = "gbSpanPT100Linha"
        Me.gbSpanPT100Linha.Size = New System.Drawing.Size(209, 78)
        Me.gbSpanPT100Linha.TabIndex = 85
        Me.gbSpanPT100Linha.TabStop = False
        Me.gbSpanPT100Linha.Text = " Escala PT-100 75mV - Linha"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(175, 51)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(22, 13)
        Me.Label38.TabIndex = 59
        Me.Label38.Text = "AD"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(175, 25)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(22, 13)
        Me.Label39.TabIndex = 58
        Me.Label39.Text = "mV"
        '
        'txtSpanPT100_AD75mV_Linha
        '
        Me.txtSpanPT100_AD75mV_Linha.AcceptsReturn = True
        Me.txtSpanPT100_AD75mV_Linha.Location = New System.Drawing.Point(85, 48)
        Me.txtSpanPT100_AD75mV_Linha.Name = "txtSpanPT100_AD75mV_Linha"
        Me.txtSpanPT100_AD75mV_Linha.ReadOnly = True
        Me.txtSpanPT100_AD75mV_Linha.Size = New System.Drawing.Size(77, 20)
        Me.txtSpanPT100_AD75mV_Linha.TabIndex = 28
        '
        'cmdSpanPT100_1_Linha
        '
        Me.cmdSpanPT100_1_Linha.Location = New System.Drawing.Point(6, 22)
        Me.cmdSpanPT100_1_Linha.Name = "cmdSpanPT100_1_Linha"
        Me.cmdSpanPT100_1_Linha.Size = New System.Drawing.Size(50, 23)
        Me.cmdSpanPT100_1_Linha.TabIndex = 22
        Me.cmdSpanPT100_1_Linha.Text = "Span"
        Me.cmdSpanPT100_1_Linha.UseVisualStyleBackColor = True
        '
        'txtSpanPT100_75mV_Linha
        '
        Me.txtSpanPT100_75mV_Linha.AcceptsReturn = True
        Me.txtSpanPT100_75mV_Linha.Location = New System.Drawing.Point(85, 22)
        Me.txtSpanPT100_75mV_Linha.Name = "txtSpanPT100_75mV_Linha"
        Me.txtSpanPT100_75mV_Linha.ReadOnly = True
        Me.txtSpanPT100_75mV_Linha.Size = New System.Drawing.Size(77, 20)
        Me.txtSpanPT100_75mV_Linha.TabIndex = 27
        '
        'gbZeroPT100
        '
        Me.gbZeroPT100.Controls.Add(Me.Label42)
        Me.gbZeroPT100.Controls.Add(Me.Label41)
        Me.gbZeroPT100.Controls.Add(Me.txtZeroPT100AD_1_Linha)
        Me.gbZeroPT100.Controls.Add(Me.txtZeroPT100AD_1)
        Me.gbZeroPT100.Controls.Add(Me.cmdZeroPT100_1)
        Me.gbZeroPT100.Location = New System.Drawing.Point(16, 21)
        Me.gbZeroPT100.Name = "gbZeroPT100"
        Me.gbZeroPT100.Size = New System.Drawing.Size(209, 86)
        Me.gbZeroPT100.TabIndex = 84
        Me.gbZeroPT100.TabStop = False
        Me.gbZeroPT100.Text = " Escala PT-100 "
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(151, 52)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(33, 13)
        Me.Label42.TabIndex = 61
        Me.Label42.Text = "Linha"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(151, 25)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(40, 13)
        Me.Label41.TabIndex = 60
        Me.Label41.Text = "Normal"
        '
        'txtZeroPT100AD_1_Linha
        '
        Me.txtZeroPT100AD_1_Linha.AcceptsReturn = True
        Me.txtZeroPT100AD_1_Linha.Location = New System.Drawing.Point(71, 51)
        Me.txtZeroPT100AD_1_Linha.Name = "txtZeroPT100AD_1_Linha"
        Me.txtZeroPT100AD_1_Linha.ReadOnly = True
        Me.txtZeroPT100AD_1_Linha.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroPT100AD_1_Linha.TabIndex = 45
        '
        'txtZeroPT100AD_1
        '
        Me.txtZeroPT100AD_1.AcceptsReturn = True
        Me.txtZeroPT100AD_1.Location = New System.Drawing.Point(71, 22)
        Me.txtZeroPT100AD_1.Name = "txtZeroPT100AD_1"
        Me.txtZeroPT100AD_1.ReadOnly = True
        Me.txtZeroPT100AD_1.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroPT100AD_1.TabIndex = 45
        '
        'cmdZeroPT100_1
        '
        Me.cmdZeroPT100_1.Location = New System.Drawing.Point(6, 20)
        Me.cmdZeroPT100_1.Name = "cmdZeroPT100_1"
        Me.cmdZeroPT100_1.Size = New System.Drawing.Size(50, 23)
        Me.cmdZeroPT100_1.TabIndex = 44
        Me.cmdZeroPT100_1.Text = "Zero"
        Me.cmdZeroPT100_1.UseVisualStyleBackColor = True
        '
        'gbEscalaPT620mV
        '
        Me.gbEscalaPT620mV.Controls.Add(Me.Label12)
        Me.gbEscalaPT620mV.Controls.Add(Me.lblPT100_700)
        Me.gbEscalaPT620mV.Controls.Add(Me.txtSpanPT100_AD620mV)
        Me.gbEscalaPT620mV.Controls.Add(Me.cmdSpanPT100_620mV)
        Me.gbEscalaPT620mV.Controls.Add(Me.txtSpanPT100_620mV)
        Me.gbEscalaPT620mV.Location = New System.Drawing.Point(16, 113)
        Me.gbEscalaPT620mV.Name = "gbEscalaPT620mV"
        Me.gbEscalaPT620mV.Size = New System.Drawing.Size(209, 78)
        Me.gbEscalaPT620mV.TabIndex = 82
        Me.gbEscalaPT620mV.TabStop = False
        Me.gbEscalaPT620mV.Text = " Escala PT-100 620mV"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(154, 51)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(22, 13)
        Me.Label12.TabIndex = 57
        Me.Label12.Text = "AD"
        '
        'lblPT100_700
        '
        Me.lblPT100_700.AutoSize = True
        Me.lblPT100_700.Location = New System.Drawing.Point(153, 25)
        Me.lblPT100_700.Name = "lblPT100_700"
        Me.lblPT100_700.Size = New System.Drawing.Size(22, 13)
        Me.lblPT100_700.TabIndex = 56
        Me.lblPT100_700.Text = "mV"
        '
        'txtSpanPT100_AD620mV
        '
        Me.txtSpanPT100_AD620mV.AcceptsReturn = True
        Me.txtSpanPT100_AD620mV.Location = New System.Drawing.Point(71, 48)
        Me.txtSpanPT100_AD620mV.Name = "txtSpanPT100_AD620mV"
        Me.txtSpanPT100_AD620mV.ReadOnly = True
        Me.txtSpanPT100_AD620mV.Size = New System.Drawing.Size(77, 20)
        Me.txtSpanPT100_AD620mV.TabIndex = 28
        '
        'cmdSpanPT100_620mV
        '
        Me.cmdSpanPT100_620mV.Location = New System.Drawing.Point(6, 22)
        Me.cmdSpanPT100_620mV.Name = "cmdSpanPT100_620mV"
        Me.cmdSpanPT100_620mV.Size = New System.Drawing.Size(50, 23)
        Me.cmdSpanPT100_620mV.TabIndex = 22
        Me.cmdSpanPT100_620mV.Text = "Span"
        Me.cmdSpanPT100_620mV.UseVisualStyleBackColor = True
        '
        'txtSpanPT100_620mV
        '
        Me.txtSpanPT100_620mV.AcceptsReturn = True
        Me.txtSpanPT100_620mV.Location = New System.Drawing.Point(71, 22)
        Me.txtSpanPT100_620mV.Name = "txtSpanPT100_620mV"
        Me.txtSpanPT100_620mV.ReadOnly = True
        Me.txtSpanPT100_620mV.Size = New System.Drawing.Size(77, 20)
        Me.txtSpanPT100_620mV.TabIndex = 27
        '
        'gbCurrPT100
        '
        Me.gbCurrPT100.Controls.Add(Me.Label10)
        Me.gbCurrPT100.Controls.Add(Me.cmdCorrentePT100_1)
        Me.gbCurrPT100.Controls.Add(Me.txtCorrentePT100_1)
        Me.gbCurrPT100.Location = New System.Drawing.Point(16, 281)
        Me.gbCurrPT100.Name = "gbCurrPT100"
        Me.gbCurrPT100.Size = New System.Drawing.Size(209, 50)
        Me.gbCurrPT100.TabIndex = 83
        Me.gbCurrPT100.TabStop = False
        Me.gbCurrPT100.Text = "Corrente PT-100 para 700 graus"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(169, 23)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(22, 13)
        Me.Label10.TabIndex = 55
        Me.Label10.Text = "mA"
        '
        'cmdCorrentePT100_1
        '
        Me.cmdCorrentePT100_1.Location = New System.Drawing.Point(6, 19)
        Me.cmdCorrentePT100_1.Name = "cmdCorrentePT100_1"
        Me.cmdCorrentePT100_1.Size = New System.Drawing.Size(50, 23)
        Me.cmdCorrentePT100_1.TabIndex = 54
        Me.cmdCorrentePT100_1.Text = "Enviar"
        Me.cmdCorrentePT100_1.UseVisualStyleBackColor = True
        '
        'txtCorrentePT100_1
        '
        Me.txtCorrentePT100_1.Location = New System.Drawing.Point(86, 20)
        Me.txtCorrentePT100_1.Name = "txtCorrentePT100_1"
        Me.txtCorrentePT100_1.ReadOnly = True
        Me.txtCorrentePT100_1.Size = New System.Drawing.Size(77, 20)
        Me.txtCorrentePT100_1.TabIndex = 38
        '
        'tabArquivo
        '
        Me.tabArquivo.Controls.Add(Me.gbArquivo)
        Me.tabArquivo.Location = New System.Drawing.Point(4, 22)
        Me.tabArquivo.Name = "tabArquivo"
        Me.tabArquivo.Size = New System.Drawing.Size(750, 441)
        Me.tabArquivo.TabIndex = 2
        Me.tabArquivo.Text = "Arquivo"
        Me.tabArquivo.UseVisualStyleBackColor = True
        '
        'gbArquivo
        '
        Me.gbArquivo.Controls.Add(Me.txtPathArquivoCal)
        Me.gbArquivo.Controls.Add(Me.lblAcessadoEm)
        Me.gbArquivo.Controls.Add(Me.lblModificadoEm)
        Me.gbArquivo.Controls.Add(Me.lblCriadoEm)
        Me.gbArquivo.Controls.Add(Me.lblTamanho)
        Me.gbArquivo.Controls.Add(Me.lblArquiAcess)
        Me.gbArquivo.Controls.Add(Me.lblArquivoMod)
        Me.gbArquivo.Controls.Add(Me.lblArquivoCriado)
        Me.gbArquivo.Controls.Add(Me.lblTam)
        Me.gbArquivo.Controls.Add(Me.cmdDownload)
        Me.gbArquivo.Controls.Add(Me.cmdAbrir)
        Me.gbArquivo.Location = New System.Drawing.Point(15, 24)
        Me.gbArquivo.Name = "gbArquivo"
        Me.gbArquivo.Size = New System.Drawing.Size(518, 208)
        Me.gbArquivo.TabIndex = 4
        Me.gbArquivo.TabStop = False
        Me.gbArquivo.Text = "Download arquivo configuração"
        '
        'txtPathArquivoCal
        '
        Me.txtPathArquivoCal.AcceptsReturn = True
        Me.txtPathArquivoCal.Location = New System.Drawing.Point(10, 35)
        Me.txtPathArquivoCal.Name = "txtPathArquivoCal"
        Me.txtPathArquivoCal.ReadOnly = True
        Me.txtPathArquivoCal.Size = New System.Drawing.Size(409, 20)
        Me.txtPathArquivoCal.TabIndex = 13
        '
        'lblAcessadoEm
        '
        Me.lblAcessadoEm.AutoSize = True
        Me.lblAcessadoEm.Location = New System.Drawing.Point(114, 172)
        Me.lblAcessadoEm.Name = "lblAcessadoEm"
        Me.lblAcessadoEm.Size = New System.Drawing.Size(0, 13)
        Me.lblAcessadoEm.TabIndex = 12
        '
        'lblModificadoEm
        '
        Me.lblModificadoEm.AutoSize = True
        Me.lblModificadoEm.Location = New System.Drawing.Point(114, 148)
        Me.lblModificadoEm.Name = "lblModificadoEm"
        Me.lblModificadoEm.Size = New System.Drawing.Size(0, 13)
        Me.lblModificadoEm.TabIndex = 11
        '
        'lblCriadoEm
        '
        Me.lblCriadoEm.AutoSize = True
        Me.lblCriadoEm.Location = New System.Drawing.Point(114, 124)
        Me.lblCriadoEm.Name = "lblCriadoEm"
        Me.lblCriadoEm.Size = New System.Drawing.Size(0, 13)
        Me.lblCriadoEm.TabIndex = 10
        '
        'lblTamanho
        '
        Me.lblTamanho.AutoSize = True
        Me.lblTamanho.Location = New System.Drawing.Point(114, 102)
        Me.lblTamanho.Name = "lblTamanho"
        Me.lblTamanho.Size = New System.Drawing.Size(0, 13)
        Me.lblTamanho.TabIndex = 9
        '
        'lblArquiAcess
        '
        Me.lblArquiAcess.AutoSize = True
        Me.lblArquiAcess.Location = New System.Drawing.Point(7, 172)
        Me.lblArquiAcess.Name = "lblArquiAcess"
        Me.lblArquiAcess.Size = New System.Drawing.Size(74, 13)
        Me.lblArquiAcess.TabIndex = 8
        Me.lblArquiAcess.Text = "Acessado em:"
        '
        'lblArquivoMod
        '
        Me.lblArquivoMod.AutoSize = True
        Me.lblArquivoMod.Location = New System.Drawing.Point(7, 148)
        Me.lblArquivoMod.Name = "lblArquivoMod"
        Me.lblArquivoMod.Size = New System.Drawing.Size(79, 13)
        Me.lblArquivoMod.TabIndex = 7
        Me.lblArquivoMod.Text = "Modificado em:"
        '
        'lblArquivoCriado
        '
        Me.lblArquivoCriado.AutoSize = True
        Me.lblArquivoCriado.Location = New System.Drawing.Point(7, 124)
        Me.lblArquivoCriado.Name = "lblArquivoCriado"
        Me.lblArquivoCriado.Size = New System.Drawing.Size(57, 13)
        Me.lblArquivoCriado.TabIndex = 6
        Me.lblArquivoCriado.Text = "Criado em:"
        '
        'lblTam
        '
        Me.lblTam.AutoSize = True
        Me.lblTam.Location = New System.Drawing.Point(7, 102)
        Me.lblTam.Name = "lblTam"
        Me.lblTam.Size = New System.Drawing.Size(90, 13)
        Me.lblTam.TabIndex = 5
        Me.lblTam.Text = "Tamanho (Bytes):"
        '
        'cmdDownload
        '
        Me.cmdDownload.Location = New System.Drawing.Point(425, 64)
        Me.cmdDownload.Name = "cmdDownload"
        Me.cmdDownload.Size = New System.Drawing.Size(72, 20)
        Me.cmdDownload.TabIndex = 4
        Me.cmdDownload.Text = "Download"
        Me.cmdDownload.UseVisualStyleBackColor = True
        '
        'cmdAbrir
        '
        Me.cmdAbrir.Location = New System.Drawing.Point(425, 34)
        Me.cmdAbrir.Name = "cmdAbrir"
        Me.cmdAbrir.Size = New System.Drawing.Size(72, 20)
        Me.cmdAbrir.TabIndex = 3
        Me.cmdAbrir.Text = "Abrir"
        Me.cmdAbrir.UseVisualStyleBackColor = True
        '
        'tabRTD
        '
        Me.tabRTD.Controls.Add(Me.gbCu10_Canais)
        Me.tabRTD.Controls.Add(Me.GroupBox14)
        Me.tabRTD.Controls.Add(Me.GroupBox13)
        Me.tabRTD.Location = New System.Drawing.Point(4, 22)
        Me.tabRTD.Name = "tabRTD"
        Me.tabRTD.Padding = New System.Windows.Forms.Padding(3)
        Me.tabRTD.Size = New System.Drawing.Size(750, 441)
        Me.tabRTD.TabIndex = 7
        Me.tabRTD.Text = "Cu10 (RTD)"
        Me.tabRTD.UseVisualStyleBackColor = True
        '
        'gbCu10_Canais
        '
        Me.gbCu10_Canais.Controls.Add(Me.cmdLerCu10)
        Me.gbCu10_Canais.Controls.Add(Me.dgCu10_Canais)
        Me.gbCu10_Canais.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbCu10_Canais.Location = New System.Drawing.Point(271, 15)
        Me.gbCu10_Canais.Name = "gbCu10_Canais"
        Me.gbCu10_Canais.Size = New System.Drawing.Size(409, 410)
        Me.gbCu10_Canais.TabIndex = 87
        Me.gbCu10_Canais.TabStop = False
        Me.gbCu10_Canais.Text = "Leitura dos canais"
        '
        'cmdLerCu10
        '
        Me.cmdLerCu10.Location = New System.Drawing.Point(308, 28)
        Me.cmdLerCu10.Name = "cmdLerCu10"
        Me.cmdLerCu10.Size = New System.Drawing.Size(79, 23)
        Me.cmdLerCu10.TabIndex = 62
        Me.cmdLerCu10.Text = "Ler"
        Me.cmdLerCu10.UseVisualStyleBackColor = True
        '
        'dgCu10_Canais
        '
        Me.dgCu10_Canais.AllowUserToAddRows = False
        Me.dgCu10_Canais.AllowUserToDeleteRows = False
        Me.dgCu10_Canais.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgCu10_Canais.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgCu10_Canais.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgCu10Column_Canal, Me.dgCu10Column_Valor})
        Me.dgCu10_Canais.Dock = System.Windows.Forms.DockStyle.Left
        Me.dgCu10_Canais.Location = New System.Drawing.Point(3, 18)
        Me.dgCu10_Canais.Name = "dgCu10_Canais"
        Me.dgCu10_Canais.ReadOnly = True
        Me.dgCu10_Canais.Size = New System.Drawing.Size(287, 389)
        Me.dgCu10_Canais.TabIndex = 0
        '
        'dgCu10Column_Canal
        '
        Me.dgCu10Column_Canal.HeaderText = "Canal"
        Me.dgCu10Column_Canal.Name = "dgCu10Column_Canal"
        Me.dgCu10Column_Canal.ReadOnly = True
        '
        'dgCu10Column_Valor
        '
        Me.dgCu10Column_Valor.HeaderText = "Valor"
        Me.dgCu10Column_Valor.Name = "dgCu10Column_Valor"
        Me.dgCu10Column_Valor.ReadOnly = True
        Me.dgCu10Column_Valor.Width = 120
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.Label3)
        Me.GroupBox14.Controls.Add(Me.Label5)
        Me.GroupBox14.Controls.Add(Me.txtSpanCu10AD)
        Me.GroupBox14.Controls.Add(Me.txtSpanCu10)
        Me.GroupBox14.Controls.Add(Me.cmdSpanCu10)
        Me.GroupBox14.Location = New System.Drawing.Point(16, 113)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(209, 86)
        Me.GroupBox14.TabIndex = 86
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "Cu10 para 260 ºC"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(163, 54)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(22, 13)
        Me.Label3.TabIndex = 61
        Me.Label3.Text = "AD"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(163, 27)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(0, 13)
        Me.Label5.TabIndex = 60
        '
        'txtSpanCu10AD
        '
        Me.txtSpanCu10AD.AcceptsReturn = True
        Me.txtSpanCu10AD.Location = New System.Drawing.Point(71, 51)
        Me.txtSpanCu10AD.Name = "txtSpanCu10AD"
        Me.txtSpanCu10AD.ReadOnly = True
        Me.txtSpanCu10AD.Size = New System.Drawing.Size(77, 20)
        Me.txtSpanCu10AD.TabIndex = 45
        '
        'txtSpanCu10
        '
        Me.txtSpanCu10.AcceptsReturn = True
        Me.txtSpanCu10.Location = New System.Drawing.Point(71, 22)
        Me.txtSpanCu10.Name = "txtSpanCu10"
        Me.txtSpanCu10.ReadOnly = True
        Me.txtSpanCu10.Size = New System.Drawing.Size(77, 20)
        Me.txtSpanCu10.TabIndex = 45
        '
        'cmdSpanCu10
        '
        Me.cmdSpanCu10.Location = New System.Drawing.Point(6, 20)
        Me.cmdSpanCu10.Name = "cmdSpanCu10"
        Me.cmdSpanCu10.Size = New System.Drawing.Size(50, 23)
        Me.cmdSpanCu10.TabIndex = 44
        Me.cmdSpanCu10.Text = "Cal"
        Me.cmdSpanCu10.UseVisualStyleBackColor = True
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.Label1)
        Me.GroupBox13.Controls.Add(Me.Label2)
        Me.GroupBox13.Controls.Add(Me.txtZeroCu10AD_Linha)
        Me.GroupBox13.Controls.Add(Me.txtZeroCu10AD)
        Me.GroupBox13.Controls.Add(Me.cmdZeroCu10)
        Me.GroupBox13.Location = New System.Drawing.Point(16, 21)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(209, 86)
        Me.GroupBox13.TabIndex = 85
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "Cu10 para 0 ºC"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(163, 54)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(33, 13)
        Me.Label1.TabIndex = 61
        Me.Label1.Text = "Linha"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(163, 27)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(40, 13)
        Me.Label2.TabIndex = 60
        Me.Label2.Text = "Normal"
        '
        'txtZeroCu10AD_Linha
        '
        Me.txtZeroCu10AD_Linha.AcceptsReturn = True
        Me.txtZeroCu10AD_Linha.Location = New System.Drawing.Point(71, 51)
        Me.txtZeroCu10AD_Linha.Name = "txtZeroCu10AD_Linha"
        Me.txtZeroCu10AD_Linha.ReadOnly = True
        Me.txtZeroCu10AD_Linha.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroCu10AD_Linha.TabIndex = 45
        '
        'txtZeroCu10AD
        '
        Me.txtZeroCu10AD.AcceptsReturn = True
        Me.txtZeroCu10AD.Location = New System.Drawing.Point(71, 22)
        Me.txtZeroCu10AD.Name = "txtZeroCu10AD"
        Me.txtZeroCu10AD.ReadOnly = True
        Me.txtZeroCu10AD.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroCu10AD.TabIndex = 45
        '
        'cmdZeroCu10
        '
        Me.cmdZeroCu10.Location = New System.Drawing.Point(6, 20)
        Me.cmdZeroCu10.Name = "cmdZeroCu10"
        Me.cmdZeroCu10.Size = New System.Drawing.Size(50, 23)
        Me.cmdZeroCu10.TabIndex = 44
        Me.cmdZeroCu10.Text = "Cal"
        Me.cmdZeroCu10.UseVisualStyleBackColor = True
        '
        'tabChangeWUI211
        '
        Me.tabChangeWUI211.Controls.Add(Me.gbTrocaWUI211)
        Me.tabChangeWUI211.Location = New System.Drawing.Point(4, 22)
        Me.tabChangeWUI211.Name = "tabChangeWUI211"
        Me.tabChangeWUI211.Padding = New System.Windows.Forms.Padding(3)
        Me.tabChangeWUI211.Size = New System.Drawing.Size(750, 441)
        Me.tabChangeWUI211.TabIndex = 6
        Me.tabChangeWUI211.Text = "Mudar tipo WUI211"
        Me.tabChangeWUI211.UseVisualStyleBackColor = True
        '
        'gbTrocaWUI211
        '
        Me.gbTrocaWUI211.Controls.Add(Me.optWUI211_16)
        Me.gbTrocaWUI211.Controls.Add(Me.optWUI211_10)
        Me.gbTrocaWUI211.Controls.Add(Me.txtWUI211_Atual)
        Me.gbTrocaWUI211.Controls.Add(Me.cmdSendCmdTrocaWUI211)
        Me.gbTrocaWUI211.Location = New System.Drawing.Point(23, 29)
        Me.gbTrocaWUI211.Name = "gbTrocaWUI211"
        Me.gbTrocaWUI211.Size = New System.Drawing.Size(226, 102)
        Me.gbTrocaWUI211.TabIndex = 9
        Me.gbTrocaWUI211.TabStop = False
        Me.gbTrocaWUI211.Text = "Trocar tipo WUI211"
        '
        'optWUI211_16
        '
        Me.optWUI211_16.AutoSize = True
        Me.optWUI211_16.Location = New System.Drawing.Point(17, 58)
        Me.optWUI211_16.Name = "optWUI211_16"
        Me.optWUI211_16.Size = New System.Drawing.Size(78, 17)
        Me.optWUI211_16.TabIndex = 32
        Me.optWUI211_16.TabStop = True
        Me.optWUI211_16.Text = "WUI211_16"
        Me.optWUI211_16.UseVisualStyleBackColor = True
        '
        'optWUI211_10
        '
        Me.optWUI211_10.AutoSize = True
        Me.optWUI211_10.Location = New System.Drawing.Point(17, 25)
        Me.optWUI211_10.Name = "optWUI211_10"
        Me.optWUI211_10.Size = New System.Drawing.Size(78, 17)
        Me.optWUI211_10.TabIndex = 31
        Me.optWUI211_10.TabStop = True
        Me.optWUI211_10.Text = "WUI211_10"
        Me.optWUI211_10.UseVisualStyleBackColor = True
        '
        'txtWUI211_Atual
        '
        Me.txtWUI211_Atual.Location = New System.Drawing.Point(111, 24)
        Me.txtWUI211_Atual.Name = "txtWUI211_Atual"
        Me.txtWUI211_Atual.ReadOnly = True
        Me.txtWUI211_Atual.Size = New System.Drawing.Size(98, 20)
        Me.txtWUI211_Atual.TabIndex = 30
        '
        'cmdSendCmdTrocaWUI211
        '
        Me.cmdSendCmdTrocaWUI211.Location = New System.Drawing.Point(122, 55)
        Me.cmdSendCmdTrocaWUI211.Name = "cmdSendCmdTrocaWUI211"
        Me.cmdSendCmdTrocaWUI211.Size = New System.Drawing.Size(65, 20)
        Me.cmdSendCmdTrocaWUI211.TabIndex = 28
        Me.cmdSendCmdTrocaWUI211.Text = "Enviar"
        Me.cmdSendCmdTrocaWUI211.UseVisualStyleBackColor = True
        '
        'cmdOk
        '
        Me.cmdOk.Location = New System.Drawing.Point(311, 19)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(93, 25)
        Me.cmdOk.TabIndex = 3
        Me.cmdOk.Text = "Fechar"
        Me.cmdOk.UseVisualStyleBackColor = True
        '
        'cmdSalvar
        '
        Me.cmdSalvar.Location = New System.Drawing.Point(14, 19)
        Me.cmdSalvar.Name = "cmdSalvar"
        Me.cmdSalvar.Size = New System.Drawing.Size(93, 25)
        Me.cmdSalvar.TabIndex = 5
        Me.cmdSalvar.Text = "Salvar"
        Me.cmdSalvar.UseVisualStyleBackColor = True
        '
        'cmdResetCalib
        '
        Me.cmdResetCalib.Location = New System.Drawing.Point(113, 19)
        Me.cmdResetCalib.Name = "cmdResetCalib"
        Me.cmdResetCalib.Size = New System.Drawing.Size(93, 25)
        Me.cmdResetCalib.TabIndex = 6
        Me.cmdResetCalib.Text = "Reset"
        Me.cmdResetCalib.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnADLogger)
        Me.GroupBox1.Controls.Add(Me.cmdSalvar)
        Me.GroupBox1.Controls.Add(Me.cmdResetCalib)
        Me.GroupBox1.Controls.Add(Me.cmdOk)
        Me.GroupBox1.Location = New System.Drawing.Point(377, 2)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(416, 55)
        Me.GroupBox1.TabIndex = 7
        Me.GroupBox1.TabStop = False
        '
        'btnADLogger
        '
        Me.btnADLogger.Location = New System.Drawing.Point(212, 19)
        Me.btnADLogger.Name = "btnADLogger"
        Me.btnADLogger.Size = New System.Drawing.Size(93, 25)
        Me.btnADLogger.TabIndex = 9
        Me.btnADLogger.Text = "Gerenciador"
        Me.btnADLogger.UseVisualStyleBackColor = True
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(149, 50)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(27, 13)
        Me.Label16.TabIndex = 53
        Me.Label16.Text = "A/D"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(66, 47)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(77, 20)
        Me.TextBox1.TabIndex = 60
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(6, 19)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(50, 23)
        Me.Button1.TabIndex = 59
        Me.Button1.Text = "Span"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(66, 22)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.ReadOnly = True
        Me.TextBox2.Size = New System.Drawing.Size(77, 20)
        Me.TextBox2.TabIndex = 29
        '
        'TextBox43
        '
        Me.TextBox43.AcceptsReturn = True
        Me.TextBox43.Location = New System.Drawing.Point(111, 23)
        Me.TextBox43.Name = "TextBox43"
        Me.TextBox43.ReadOnly = True
        Me.TextBox43.Size = New System.Drawing.Size(77, 20)
        Me.TextBox43.TabIndex = 45
        '
        'Button22
        '
        Me.Button22.Location = New System.Drawing.Point(6, 20)
        Me.Button22.Name = "Button22"
        Me.Button22.Size = New System.Drawing.Size(50, 23)
        Me.Button22.TabIndex = 44
        Me.Button22.Text = "Zero"
        Me.Button22.UseVisualStyleBackColor = True
        '
        'TextBox44
        '
        Me.TextBox44.AcceptsReturn = True
        Me.TextBox44.Location = New System.Drawing.Point(111, 48)
        Me.TextBox44.Name = "TextBox44"
        Me.TextBox44.ReadOnly = True
        Me.TextBox44.Size = New System.Drawing.Size(77, 20)
        Me.TextBox44.TabIndex = 28
        '
        'Button23
        '
        Me.Button23.Location = New System.Drawing.Point(6, 22)
        Me.Button23.Name = "Button23"
        Me.Button23.Size = New System.Drawing.Size(50, 23)
        Me.Button23.TabIndex = 22
        Me.Button23.Text = "Span"
        Me.Button23.UseVisualStyleBackColor = True
        '
        'TextBox45
        '
        Me.TextBox45.AcceptsReturn = True
        Me.TextBox45.Location = New System.Drawing.Point(111, 22)
        Me.TextBox45.Name = "TextBox45"
        Me.TextBox45.ReadOnly = True
        Me.TextBox45.Size = New System.Drawing.Size(77, 20)
        Me.TextBox45.TabIndex = 27
        '
        'Button24
        '
        Me.Button24.Location = New System.Drawing.Point(6, 19)
        Me.Button24.Name = "Button24"
        Me.Button24.Size = New System.Drawing.Size(50, 23)
        Me.Button24.TabIndex = 54
        Me.Button24.Text = "Enviar"
        Me.Button24.UseVisualStyleBackColor = True
        '
        'TextBox46
        '
        Me.TextBox46.Location = New System.Drawing.Point(109, 19)
        Me.TextBox46.Name = "TextBox46"
        Me.TextBox46.ReadOnly = True
        Me.TextBox46.Size = New System.Drawing.Size(77, 20)
        Me.TextBox46.TabIndex = 38
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(168, 51)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(22, 13)
        Me.Label13.TabIndex = 57
        Me.Label13.Text = "AD"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(168, 25)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(22, 13)
        Me.Label33.TabIndex = 56
        Me.Label33.Text = "mV"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.TextBox3)
        Me.GroupBox2.Controls.Add(Me.Button2)
        Me.GroupBox2.Location = New System.Drawing.Point(16, 218)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(203, 54)
        Me.GroupBox2.TabIndex = 86
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = " Escala PT-100 -  Linha"
        '
        'TextBox3
        '
        Me.TextBox3.AcceptsReturn = True
        Me.TextBox3.Location = New System.Drawing.Point(111, 23)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.ReadOnly = True
        Me.TextBox3.Size = New System.Drawing.Size(77, 20)
        Me.TextBox3.TabIndex = 45
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(6, 20)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(50, 23)
        Me.Button2.TabIndex = 44
        Me.Button2.Text = "Zero"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.TextBox4)
        Me.GroupBox3.Controls.Add(Me.Button3)
        Me.GroupBox3.Controls.Add(Me.TextBox5)
        Me.GroupBox3.Location = New System.Drawing.Point(16, 278)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(203, 78)
        Me.GroupBox3.TabIndex = 85
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = " Escala PT-100 75mV - Linha"
        '
        'TextBox4
        '
        Me.TextBox4.AcceptsReturn = True
        Me.TextBox4.Location = New System.Drawing.Point(85, 48)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.ReadOnly = True
        Me.TextBox4.Size = New System.Drawing.Size(77, 20)
        Me.TextBox4.TabIndex = 28
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(6, 22)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(50, 23)
        Me.Button3.TabIndex = 22
        Me.Button3.Text = "Span"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'TextBox5
        '
        Me.TextBox5.AcceptsReturn = True
        Me.TextBox5.Location = New System.Drawing.Point(85, 22)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.ReadOnly = True
        Me.TextBox5.Size = New System.Drawing.Size(77, 20)
        Me.TextBox5.TabIndex = 27
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.TextBox6)
        Me.GroupBox4.Controls.Add(Me.Button4)
        Me.GroupBox4.Location = New System.Drawing.Point(16, 21)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(203, 54)
        Me.GroupBox4.TabIndex = 84
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = " Escala PT-100 "
        '
        'TextBox6
        '
        Me.TextBox6.AcceptsReturn = True
        Me.TextBox6.Location = New System.Drawing.Point(111, 23)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.ReadOnly = True
        Me.TextBox6.Size = New System.Drawing.Size(77, 20)
        Me.TextBox6.TabIndex = 45
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(6, 20)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(50, 23)
        Me.Button4.TabIndex = 44
        Me.Button4.Text = "Zero"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label13)
        Me.GroupBox5.Controls.Add(Me.Label33)
        Me.GroupBox5.Controls.Add(Me.TextBox7)
        Me.GroupBox5.Controls.Add(Me.Button5)
        Me.GroupBox5.Controls.Add(Me.TextBox8)
        Me.GroupBox5.Location = New System.Drawing.Point(16, 81)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(203, 78)
        Me.GroupBox5.TabIndex = 82
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = " Escala PT-100 620mV"
        '
        'TextBox7
        '
        Me.TextBox7.AcceptsReturn = True
        Me.TextBox7.Location = New System.Drawing.Point(85, 48)
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.ReadOnly = True
        Me.TextBox7.Size = New System.Drawing.Size(77, 20)
        Me.TextBox7.TabIndex = 28
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(6, 22)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(50, 23)
        Me.Button5.TabIndex = 22
        Me.Button5.Text = "Span"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'TextBox8
        '
        Me.TextBox8.AcceptsReturn = True
        Me.TextBox8.Location = New System.Drawing.Point(85, 22)
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.ReadOnly = True
        Me.TextBox8.Size = New System.Drawing.Size(77, 20)
        Me.TextBox8.TabIndex = 27
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Label34)
        Me.GroupBox6.Controls.Add(Me.Button6)
        Me.GroupBox6.Controls.Add(Me.TextBox9)
        Me.GroupBox6.Location = New System.Drawing.Point(300, 21)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(203, 50)
        Me.GroupBox6.TabIndex = 83
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Corrente PT-100 para 700 graus"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(169, 23)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(22, 13)
        Me.Label34.TabIndex = 55
        Me.Label34.Text = "mA"
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(6, 19)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(50, 23)
        Me.Button6.TabIndex = 54
        Me.Button6.Text = "Enviar"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'TextBox9
        '
        Me.TextBox9.Location = New System.Drawing.Point(86, 20)
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.ReadOnly = True
        Me.TextBox9.Size = New System.Drawing.Size(77, 20)
        Me.TextBox9.TabIndex = 38
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(168, 51)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(22, 13)
        Me.Label35.TabIndex = 57
        Me.Label35.Text = "AD"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(168, 25)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(22, 13)
        Me.Label36.TabIndex = 56
        Me.Label36.Text = "mV"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.TextBox10)
        Me.GroupBox7.Controls.Add(Me.Button7)
        Me.GroupBox7.Location = New System.Drawing.Point(16, 218)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(203, 54)
        Me.GroupBox7.TabIndex = 86
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = " Escala PT-100 -  Linha"
        '
        'TextBox10
        '
        Me.TextBox10.AcceptsReturn = True
        Me.TextBox10.Location = New System.Drawing.Point(111, 23)
        Me.TextBox10.Name = "TextBox10"
        Me.TextBox10.ReadOnly = True
        Me.TextBox10.Size = New System.Drawing.Size(77, 20)
        Me.TextBox10.TabIndex = 45
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(6, 20)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(50, 23)
        Me.Button7.TabIndex = 44
        Me.Button7.Text = "Zero"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.TextBox11)
        Me.GroupBox8.Controls.Add(Me.Button8)
        Me.GroupBox8.Controls.Add(Me.TextBox12)
        Me.GroupBox8.Location = New System.Drawing.Point(16, 278)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(203, 78)
        Me.GroupBox8.TabIndex = 85
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = " Escala PT-100 75mV - Linha"
        '
        'TextBox11
        '
        Me.TextBox11.AcceptsReturn = True
        Me.TextBox11.Location = New System.Drawing.Point(85, 48)
        Me.TextBox11.Name = "TextBox11"
        Me.TextBox11.ReadOnly = True
        Me.TextBox11.Size = New System.Drawing.Size(77, 20)
        Me.TextBox11.TabIndex = 28
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(6, 22)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(50, 23)
        Me.Button8.TabIndex = 22
        Me.Button8.Text = "Span"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'TextBox12
        '
        Me.TextBox12.AcceptsReturn = True
        Me.TextBox12.Location = New System.Drawing.Point(85, 22)
        Me.TextBox12.Name = "TextBox12"
        Me.TextBox12.ReadOnly = True
        Me.TextBox12.Size = New System.Drawing.Size(77, 20)
        Me.TextBox12.TabIndex = 27
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.TextBox13)
        Me.GroupBox9.Controls.Add(Me.Button9)
        Me.GroupBox9.Location = New System.Drawing.Point(16, 21)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(203, 54)
        Me.GroupBox9.TabIndex = 84
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = " Escala PT-100 "
        '
        'TextBox13
        '
        Me.TextBox13.AcceptsReturn = True
        Me.TextBox13.Location = New System.Drawing.Point(111, 23)
        Me.TextBox13.Name = "TextBox13"
        Me.TextBox13.ReadOnly = True
        Me.TextBox13.Size = New System.Drawing.Size(77, 20)
        Me.TextBox13.TabIndex = 45
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(6, 20)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(50, 23)
        Me.Button9.TabIndex = 44
        Me.Button9.Text = "Zero"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.Label35)
        Me.GroupBox10.Controls.Add(Me.Label36)
        Me.GroupBox10.Controls.Add(Me.TextBox14)
        Me.GroupBox10.Controls.Add(Me.Button10)
        Me.GroupBox10.Controls.Add(Me.TextBox15)
        Me.GroupBox10.Location = New System.Drawing.Point(16, 81)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(203, 78)
        Me.GroupBox10.TabIndex = 82
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = " Escala PT-100 620mV"
        '
        'TextBox14
        '
        Me.TextBox14.AcceptsReturn = True
        Me.TextBox14.Location = New System.Drawing.Point(85, 48)
        Me.TextBox14.Name = "TextBox14"
        Me.TextBox14.ReadOnly = True
        Me.TextBox14.Size = New System.Drawing.Size(77, 20)
        Me.TextBox14.TabIndex = 28
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(6, 22)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(50, 23)
        Me.Button10.TabIndex = 22
        Me.Button10.Text = "Span"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'TextBox15
        '
        Me.TextBox15.AcceptsReturn = True
        Me.TextBox15.Location = New System.Drawing.Point(85, 22)
        Me.TextBox15.Name = "TextBox15"
        Me.TextBox15.ReadOnly = True
        Me.TextBox15.Size = New System.Drawing.Size(77, 20)
        Me.TextBox15.TabIndex = 27
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.Label37)
        Me.GroupBox11.Controls.Add(Me.Button11)
        Me.GroupBox11.Controls.Add(Me.TextBox16)
        Me.GroupBox11.Location = New System.Drawing.Point(300, 21)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(203, 50)
        Me.GroupBox11.TabIndex = 83
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Corrente PT-100 para 700 graus"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(169, 23)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(22, 13)
        Me.Label37.TabIndex = 55
        Me.Label37.Text = "mA"
        '
        'Button11
        '
        Me.Button11.Location = New System.Drawing.Point(6, 19)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(50, 23)
        Me.Button11.TabIndex = 54
        Me.Button11.Text = "Enviar"
        Me.Button11.UseVisualStyleBackColor = True
        '
        'TextBox16
        '
        Me.TextBox16.Location = New System.Drawing.Point(86, 20)
        Me.TextBox16.Name = "TextBox16"
        Me.TextBox16.ReadOnly = True
        Me.TextBox16.Size = New System.Drawing.Size(77, 20)
        Me.TextBox16.TabIndex = 38
        '
        'gbAcesso
        '
        Me.gbAcesso.Controls.Add(Me.lblnomeCompleto)
        Me.gbAcesso.Controls.Add(Me.Label11)
        Me.gbAcesso.Location = New System.Drawing.Point(12, 2)
        Me.gbAcesso.Name = "gbAcesso"
        Me.gbAcesso.Size = New System.Drawing.Size(359, 55)
        Me.gbAcesso.TabIndex = 23
        Me.gbAcesso.TabStop = False
        Me.gbAcesso.Text = "Logged in"
        Me.gbAcesso.Visible = False
        '
        'lblnomeCompleto
        '
        Me.lblnomeCompleto.AutoSize = True
        Me.lblnomeCompleto.Location = New System.Drawing.Point(45, 25)
        Me.lblnomeCompleto.Name = "lblnomeCompleto"
        Me.lblnomeCompleto.Size = New System.Drawing.Size(0, 13)
        Me.lblnomeCompleto.TabIndex = 8
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(8, 25)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(38, 13)
        Me.Label11.TabIndex = 6
        Me.Label11.Text = "Nome:"
        '
        'gbLogin
        '
        Me.gbLogin.Controls.Add(Me.btnLogin)
        Me.gbLogin.Controls.Add(Me.lblSenha)
        Me.gbLogin.Controls.Add(Me.lblUsuario)
        Me.gbLogin.Controls.Add(Me.txtSenha)
        Me.gbLogin.Controls.Add(Me.txtUsuario)
        Me.gbLogin.Location = New System.Drawing.Point(13, 2)
        Me.gbLogin.Name = "gbLogin"
        Me.gbLogin.Size = New System.Drawing.Size(358, 55)
        Me.gbLogin.TabIndex = 22
        Me.gbLogin.TabStop = False
        Me.gbLogin.Text = "Login"
        '
        'btnLogin
        '
        Me.btnLogin.Location = New System.Drawing.Point(284, 19)
        Me.btnLogin.Name = "btnLogin"
        Me.btnLogin.Size = New System.Drawing.Size(59, 25)
        Me.btnLogin.TabIndex = 8
        Me.btnLogin.Text = "Confirmar"
        Me.btnLogin.UseVisualStyleBackColor = True
        '
        'lblSenha
        '
        Me.lblSenha.AutoSize = True
        Me.lblSenha.Location = New System.Drawing.Point(147, 25)
        Me.lblSenha.Name = "lblSenha"
        Me.lblSenha.Size = New System.Drawing.Size(41, 13)
        Me.lblSenha.TabIndex = 7
        Me.lblSenha.Text = "Senha:"
        '
        'lblUsuario
        '
        Me.lblUsuario.AutoSize = True
        Me.lblUsuario.Location = New System.Drawing.Point(8, 25)
        Me.lblUsuario.Name = "lblUsuario"
        Me.lblUsuario.Size = New System.Drawing.Size(46, 13)
        Me.lblUsuario.TabIndex = 6
        Me.lblUsuario.Text = "Usuário:"
        '
        'txtSenha
        '
        Me.txtSenha.Location = New System.Drawing.Point(189, 22)
        Me.txtSenha.Name = "txtSenha"
        Me.txtSenha.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtSenha.Size = New System.Drawing.Size(80, 20)
        Me.txtSenha.TabIndex = 3
        Me.txtSenha.UseSystemPasswordChar = True
        '
        'txtUsuario
        '
        Me.txtUsuario.Location = New System.Drawing.Point(54, 22)
        Me.txtUsuario.Name = "txtUsuario"
        Me.txtUsuario.Size = New System.Drawing.Size(85, 20)
        Me.txtUsuario.TabIndex = 1
        '
        'frmGeneralCalibration
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(806, 561)
        Me.Controls.Add(Me.gbLogin)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.gbCalibracao)
        Me.Controls.Add(Me.gbAcesso)
        Me.Name = "frmGeneralCalibration"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Calibração WUI211"
        Me.gbCalibracao.ResumeLayout(False)
        Me.tabCalibracao.ResumeLayout(False)
        Me.TabTrocaSerial.ResumeLayout(False)
        Me.gbInfo.ResumeLayout(False)
        Me.gbInfo.PerformLayout()
        Me.gdbSerial.ResumeLayout(False)
        Me.gdbSerial.PerformLayout()
        CType(Me.nUDSerial, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabGeral.ResumeLayout(False)
        Me.tabGeral.PerformLayout()
        Me.gbTemp.ResumeLayout(False)
        Me.gbTemp.PerformLayout()
        Me.gbEscala.ResumeLayout(False)
        Me.gbEscala.PerformLayout()
        Me.gbEscala44mV.ResumeLayout(False)
        Me.gbEscala44mV.PerformLayout()
        Me.gbEscala10V.ResumeLayout(False)
        Me.gbEscala10V.PerformLayout()
        Me.gbEscala88mV.ResumeLayout(False)
        Me.gbEscala88mV.PerformLayout()
        Me.gbEscala176mv.ResumeLayout(False)
        Me.gbEscala176mv.PerformLayout()
        Me.gbSaidaAnalogica.ResumeLayout(False)
        Me.gbSaidaAnalogica.PerformLayout()
        Me.gbEscala5V.ResumeLayout(False)
        Me.gbEscala5V.PerformLayout()
        Me.gbEscalaCorrente20mV.ResumeLayout(False)
        Me.gbEscalaCorrente20mV.PerformLayout()
        Me.gbTRefAD.ResumeLayout(False)
        Me.gbTRefAD.PerformLayout()
        Me.tabPT100.ResumeLayout(False)
        Me.gbCorrPT100mAC16.ResumeLayout(False)
        Me.gbCorrPT100mAC16.PerformLayout()
        Me.gbCorrPT100mAC15.ResumeLayout(False)
        Me.gbCorrPT100mAC15.PerformLayout()
        Me.gbCorrPT100mAC14.ResumeLayout(False)
        Me.gbCorrPT100mAC14.PerformLayout()
        Me.gbCorrPT100mAC13.ResumeLayout(False)
        Me.gbCorrPT100mAC13.PerformLayout()
        Me.gbCorrPT100mAC12.ResumeLayout(False)
        Me.gbCorrPT100mAC12.PerformLayout()
        Me.gbCorrPT100mAC11.ResumeLayout(False)
        Me.gbCorrPT100mAC11.PerformLayout()
        Me.gbEscalaPT100.ResumeLayout(False)
        Me.gbEscalaPT100.PerformLayout()
        Me.gbEscalaPT100350mV.ResumeLayout(False)
        Me.gbEscalaPT100350mV.PerformLayout()
        Me.gbCorrPT100mAC10.ResumeLayout(False)
        Me.gbCorrPT100mAC10.PerformLayout()
        Me.gbCorrPT100mAC1.ResumeLayout(False)
        Me.gbCorrPT100mAC1.PerformLayout()
        Me.gbCorrPT100mAC2.ResumeLayout(False)
        Me.gbCorrPT100mAC2.PerformLayout()
        Me.gbCorrPT100mAC3.ResumeLayout(False)
        Me.gbCorrPT100mAC3.PerformLayout()
        Me.gbCorrPT100mAC9.ResumeLayout(False)
        Me.gbCorrPT100mAC9.PerformLayout()
        Me.gbCorrPT100mAC4.ResumeLayout(False)
        Me.gbCorrPT100mAC4.PerformLayout()
        Me.gbCorrPT100mAC8.ResumeLayout(False)
        Me.gbCorrPT100mAC8.PerformLayout()
        Me.gbCorrPT100mAC5.ResumeLayout(False)
        Me.gbCorrPT100mAC5.PerformLayout()
        Me.gbCorrPT100mAC7.ResumeLayout(False)
        Me.gbCorrPT100mAC7.PerformLayout()
        Me.gbCorrPT100mAC6.ResumeLayout(False)
        Me.gbCorrPT100mAC6.PerformLayout()
        Me.tabCorrente.ResumeLayout(False)
        Me.gbEscalaCorrente20mV_C16.ResumeLayout(False)
        Me.gbEscalaCorrente20mV_C16.PerformLayout()
        Me.gbEscalaCorrente20mV_C15.ResumeLayout(False)
        Me.gbEscalaCorrente20mV_C15.PerformLayout()
        Me.gbEscalaCorrente20mV_C14.ResumeLayout(False)
        Me.gbEscalaCorrente20mV_C14.PerformLayout()
        Me.gbEscalaCorrente20mV_C13.ResumeLayout(False)
        Me.gbEscalaCorrente20mV_C13.PerformLayout()
        Me.gbEscalaCorrente20mV_C12.ResumeLayout(False)
        Me.gbEscalaCorrente20mV_C12.PerformLayout()
        Me.gbEscalaCorrente20mV_C11.ResumeLayout(False)
        Me.gbEscalaCorrente20mV_C11.PerformLayout()
        Me.gbEscalaCorrente20mV_C10.ResumeLayout(False)
        Me.gbEscalaCorrente20mV_C10.PerformLayout()
        Me.gbEscalaCorrente20mV_C9.ResumeLayout(False)
        Me.gbEscalaCorrente20mV_C9.PerformLayout()
        Me.gbEscalaCorrente20mV_C8.ResumeLayout(False)
        Me.gbEscalaCorrente20mV_C8.PerformLayout()
        Me.gbEscalaCorrente20mV_C7.ResumeLayout(False)
        Me.gbEscalaCorrente20mV_C7.PerformLayout()
        Me.gbEscalaCorrente20mV_C6.ResumeLayout(False)
        Me.gbEscalaCorrente20mV_C6.PerformLayout()
        Me.gbEscalaCorrente20mV_C5.ResumeLayout(False)
        Me.gbEscalaCorrente20mV_C5.PerformLayout()
        Me.gbEscalaCorrente20mV_C4.ResumeLayout(False)
        Me.gbEscalaCorrente20mV_C4.PerformLayout()
        Me.gbEscalaCorrente20mV_C3.ResumeLayout(False)
        Me.gbEscalaCorrente20mV_C3.PerformLayout()
        Me.gbEscalaCorrente20mV_C2.ResumeLayout(False)
        Me.gbEscalaCorrente20mV_C2.PerformLayout()
        Me.gbEscalaCorrente20mV_C1.ResumeLayout(False)
        Me.gbEscalaCorrente20mV_C1.PerformLayout()
        Me.tabPT100_1.ResumeLayout(False)
        Me.gbPT100_1Canais.ResumeLayout(False)
        CType(Me.dgPT100_Canais, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbSpanPT100Linha.ResumeLayout(False)
        Me.gbSpanPT100Linha.PerformLayout()
        Me.gbZeroPT100.ResumeLayout(False)
        Me.gbZeroPT100.PerformLayout()
        Me.gbEscalaPT620mV.ResumeLayout(False)
        Me.gbEscalaPT620mV.PerformLayout()
        Me.gbCurrPT100.ResumeLayout(False)
        Me.gbCurrPT100.PerformLayout()
        Me.tabArquivo.ResumeLayout(False)
        Me.gbArquivo.ResumeLayout(False)
        Me.gbArquivo.PerformLayout()
        Me.tabRTD.ResumeLayout(False)
        Me.gbCu10_Canais.ResumeLayout(False)
        CType(Me.dgCu10_Canais, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox14.PerformLayout()
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        Me.tabChangeWUI211.ResumeLayout(False)
        Me.gbTrocaWUI211.ResumeLayout(False)
        Me.gbTrocaWUI211.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.gbAcesso.ResumeLayout(False)
        Me.gbAcesso.PerformLayout()
        Me.gbLogin.ResumeLayout(False)
        Me.gbLogin.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
