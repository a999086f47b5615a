Partial Class frmWMT305_Calibracao
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmWMT305_Calibracao))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnADLogger = New System.Windows.Forms.Button()
        Me.cmdSalvar = New System.Windows.Forms.Button()
        Me.cmdResetCalib = New System.Windows.Forms.Button()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.gbCalibracao = New System.Windows.Forms.GroupBox()
        Me.tabCalibracao = New System.Windows.Forms.TabControl()
        Me.tabCalSensor = New System.Windows.Forms.TabPage()
        Me.gdbZeroSaidaAnalog2 = New System.Windows.Forms.GroupBox()
        Me.txtLerZeroSaidaAnalogica2 = New System.Windows.Forms.TextBox()
        Me.cmdLerZeroSaidaAnalogica2 = New System.Windows.Forms.Button()
        Me.nUDZeroSaidaAnalog2 = New System.Windows.Forms.NumericUpDown()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.cmdCalZeroSaidaAnalog2 = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtLerSetPointAr = New System.Windows.Forms.TextBox()
        Me.cmdLerSetPointAr = New System.Windows.Forms.Button()
        Me.nUDSetPointAr = New System.Windows.Forms.NumericUpDown()
        Me.cmdSetPointAr = New System.Windows.Forms.Button()
        Me.gdbSpanSaidaAnalog2 = New System.Windows.Forms.GroupBox()
        Me.txtLerSpanSaidaAnalogica2 = New System.Windows.Forms.TextBox()
        Me.cmdLerSpanSaidaAnalogica2 = New System.Windows.Forms.Button()
        Me.nUDCalSaidaAnalog2 = New System.Windows.Forms.NumericUpDown()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.cmdSpamSaidaAnalog2 = New System.Windows.Forms.Button()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.txtLerFreqAr = New System.Windows.Forms.TextBox()
        Me.cmdLerFreqAr = New System.Windows.Forms.Button()
        Me.nUDFreqAr = New System.Windows.Forms.NumericUpDown()
        Me.cmdFreqAr = New System.Windows.Forms.Button()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.txtLerZeroSaidaAnalogica1 = New System.Windows.Forms.TextBox()
        Me.cmdLerZeroSaidaAnalogica1 = New System.Windows.Forms.Button()
        Me.nUDZeroSaidaAnalog1 = New System.Windows.Forms.NumericUpDown()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.cmdCalZeroSaidaAnalog1 = New System.Windows.Forms.Button()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.txtDefaultModSent = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.txtDefaultCalSent = New System.Windows.Forms.TextBox()
        Me.cmdDefaultCal = New System.Windows.Forms.Button()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.txtLerSpanSaidaAnalogica1 = New System.Windows.Forms.TextBox()
        Me.cmdLerSpanSaidaAnalogica1 = New System.Windows.Forms.Button()
        Me.nUDCalSaidaAnalog1 = New System.Windows.Forms.NumericUpDown()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.cmdSpamSaidaAnalog1 = New System.Windows.Forms.Button()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.txtCalATENUACAO = New System.Windows.Forms.TextBox()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.txtCalDEFASAGEM = New System.Windows.Forms.TextBox()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.tabPT100 = New System.Windows.Forms.TabPage()
        Me.gbEscalaPT100 = New System.Windows.Forms.GroupBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtSpanPT100_AD700mV = New System.Windows.Forms.TextBox()
        Me.cmdSpanPT100_620mV = New System.Windows.Forms.Button()
        Me.txtSpanPT100_700mV = New System.Windows.Forms.TextBox()
        Me.gbZeroPT100_C1 = New System.Windows.Forms.GroupBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.txtZeroPT100AD_C1_Linha = New System.Windows.Forms.TextBox()
        Me.txtZeroPT100AD_C1 = New System.Windows.Forms.TextBox()
        Me.cmdZeroPT100_C1 = New System.Windows.Forms.Button()
        Me.TabTrocaSerial = New System.Windows.Forms.TabPage()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.lbInfoSerial = New System.Windows.Forms.Label()
        Me.gdbSerial = New System.Windows.Forms.GroupBox()
        Me.nUDSerial = New System.Windows.Forms.NumericUpDown()
        Me.txtSerial = New System.Windows.Forms.TextBox()
        Me.cmdLerSerial = New System.Windows.Forms.Button()
        Me.cmdEnviarSerial = New System.Windows.Forms.Button()
        Me.tabArquivo = New System.Windows.Forms.TabPage()
        Me.gbArquivo = New System.Windows.Forms.GroupBox()
        Me.txtPathArquivoCal = New System.Windows.Forms.TextBox()
        Me.lblAcessadoEm = New System.Windows.Forms.Label()
        Me.lblModificadoEm = New System.Windows.Forms.Label()
        Me.lblCriadoEm = New System.Windows.Forms.Label()
        Me.lblTamanho = New System.Windows.Forms.Label()
        Me.lblArquiAcess = New System.Windows.Forms.Label()
        Me.lblArquivoMod = New System.Windows.Forms.Label()
        Me.lblArquivoCriado = New System.Windows.Forms.Label()
        Me.lblTam = New System.Windows.Forms.Label()
        Me.cmdDownload = New System.Windows.Forms.Button()
        Me.cmdAbrir = New System.Windows.Forms.Button()
        Me.tabCompTemp = New System.Windows.Forms.TabPage()
        Me.tabCompTempAutoManual = New System.Windows.Forms.TabControl()
        Me.tabTempCompAuto = New System.Windows.Forms.TabPage()
        Me.cmdEscreverTodosCoefTemp = New System.Windows.Forms.Button()
        Me.dgViewLinBrixEntrada = New System.Windows.Forms.DataGridView()
        Me.ColParam = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDEFASAGEM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBRIX_DEFASAGEM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmdLerTodosCoefTemp = New System.Windows.Forms.Button()
        Me.GroupBox30 = New System.Windows.Forms.GroupBox()
        Me.txtmVBrixCoefC = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtmVBrixCoefB = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtmVBrixCoefA = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.GroupBox29 = New System.Windows.Forms.GroupBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lblVFirmSerieCompTemp = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblFreqSerieCompTemp = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblNumSerieCompTemp = New System.Windows.Forms.Label()
        Me.lblArqModeloCompTemp = New System.Windows.Forms.Label()
        Me.lblArqHorarioCompTemp = New System.Windows.Forms.Label()
        Me.lblArqDataCompTemp = New System.Windows.Forms.Label()
        Me.txtArqCompTemp = New System.Windows.Forms.TextBox()
        Me.cmdOpenFileCalibration = New System.Windows.Forms.Button()
        Me.GroupBox22 = New System.Windows.Forms.GroupBox()
        Me.GroupBox23 = New System.Windows.Forms.GroupBox()
        Me.nUDCoefCompTemp_F2_Media = New System.Windows.Forms.NumericUpDown()
        Me.txtCoefCompTemp_F2_Media = New System.Windows.Forms.TextBox()
        Me.cmdReadCoefCompTemp_F2_Media = New System.Windows.Forms.Button()
        Me.cmdWriteCoefCompTemp_F2_Media = New System.Windows.Forms.Button()
        Me.GroupBox24 = New System.Windows.Forms.GroupBox()
        Me.nUDCoefCompTemp_F2_D = New System.Windows.Forms.NumericUpDown()
        Me.txtCoefCompTemp_F2_D = New System.Windows.Forms.TextBox()
        Me.cmdReadCoefCompTemp_F2_D = New System.Windows.Forms.Button()
        Me.cmdWriteCoefCompTemp_F2_D = New System.Windows.Forms.Button()
        Me.GroupBox25 = New System.Windows.Forms.GroupBox()
        Me.nUDCoefCompTemp_F2_C = New System.Windows.Forms.NumericUpDown()
        Me.txtCoefCompTemp_F2_C = New System.Windows.Forms.TextBox()
        Me.cmdReadCoefCompTemp_F2_C = New System.Windows.Forms.Button()
        Me.cmdWriteCoefCompTemp_F2_C = New System.Windows.Forms.Button()
        Me.GroupBox27 = New System.Windows.Forms.GroupBox()
        Me.nUDCoefCompTemp_F2_B = New System.Windows.Forms.NumericUpDown()
        Me.txtCoefCompTemp_F2_B = New System.Windows.Forms.TextBox()
        Me.cmdReadCoefCompTemp_F2_B = New System.Windows.Forms.Button()
        Me.cmdWriteCoefCompTemp_F2_B = New System.Windows.Forms.Button()
        Me.GroupBox28 = New System.Windows.Forms.GroupBox()
        Me.nUDCoefCompTemp_F2_A = New System.Windows.Forms.NumericUpDown()
        Me.txtCoefCompTemp_F2_A = New System.Windows.Forms.TextBox()
        Me.cmdReadCoefCompTemp_F2_A = New System.Windows.Forms.Button()
        Me.cmdWriteCoefCompTemp_F2_A = New System.Windows.Forms.Button()
        Me.GroupBox16 = New System.Windows.Forms.GroupBox()
        Me.GroupBox21 = New System.Windows.Forms.GroupBox()
        Me.nUDCoefCompTemp_F1_Media = New System.Windows.Forms.NumericUpDown()
        Me.txtCoefCompTemp_F1_Media = New System.Windows.Forms.TextBox()
        Me.cmdReadCoefCompTemp_F1_Media = New System.Windows.Forms.Button()
        Me.cmdWriteCoefCompTemp_F1_Media = New System.Windows.Forms.Button()
        Me.GroupBox20 = New System.Windows.Forms.GroupBox()
        Me.nUDCoefCompTemp_F1_D = New System.Windows.Forms.NumericUpDown()
        Me.txtCoefCompTemp_F1_D = New System.Windows.Forms.TextBox()
        Me.cmdReadCoefCompTemp_F1_D = New System.Windows.Forms.Button()
        Me.cmdWriteCoefCompTemp_F1_D = New System.Windows.Forms.Button()
        Me.GroupBox19 = New System.Windows.Forms.GroupBox()
        Me.nUDCoefCompTemp_F1_C = New System.Windows.Forms.NumericUpDown()
        Me.txtCoefCompTemp_F1_C = New System.Windows.Forms.TextBox()
        Me.cmdReadCoefCompTemp_F1_C = New System.Windows.Forms.Button()
        Me.cmdWriteCoefCompTemp_F1_C = New System.Windows.Forms.Button()
        Me.GroupBox18 = New System.Windows.Forms.GroupBox()
        Me.nUDCoefCompTemp_F1_B = New System.Windows.Forms.NumericUpDown()
        Me.txtCoefCompTemp_F1_B = New System.Windows.Forms.TextBox()
        Me.cmdReadCoefCompTemp_F1_B = New System.Windows.Forms.Button()
        Me.cmdWriteCoefCompTemp_F1_B = New System.Windows.Forms.Button()
        Me.GroupBox17 = New System.Windows.Forms.GroupBox()
        Me.nUDCoefCompTemp_F1_A = New System.Windows.Forms.NumericUpDown()
        Me.txtCoefCompTemp_F1_A = New System.Windows.Forms.TextBox()
        Me.cmdReadCoefCompTemp_F1_A = New System.Windows.Forms.Button()
        Me.cmdWriteCoefCompTemp_F1_A = New System.Windows.Forms.Button()
        Me.tabTempCompManual = New System.Windows.Forms.TabPage()
        Me.GroupBox31 = New System.Windows.Forms.GroupBox()
        Me.txtDEFMonitTempManual = New System.Windows.Forms.TextBox()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.txtATENMonitTempManual = New System.Windows.Forms.TextBox()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.txtBrixMonitTempManual = New System.Windows.Forms.TextBox()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.gbCoefCompTemp_1 = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.nUDCoefCompTemp_1 = New System.Windows.Forms.NumericUpDown()
        Me.txtCoefCompTemp_1 = New System.Windows.Forms.TextBox()
        Me.cmdReadCoefCompTemp_1 = New System.Windows.Forms.Button()
        Me.cmdWriteCoefCompTemp_1 = New System.Windows.Forms.Button()
        Me.gbTempReferencia = New System.Windows.Forms.GroupBox()
        Me.nUDSendTempRef = New System.Windows.Forms.NumericUpDown()
        Me.txtTempReadRef = New System.Windows.Forms.TextBox()
        Me.cmdReadTempRef = New System.Windows.Forms.Button()
        Me.cmdSendTempReferencia = New System.Windows.Forms.Button()
        Me.tabFrequencia = New System.Windows.Forms.TabPage()
        Me.GroupBox13 = New System.Windows.Forms.GroupBox()
        Me.GroupBox14 = New System.Windows.Forms.GroupBox()
        Me.txt_Ler_Aten_RF2 = New System.Windows.Forms.TextBox()
        Me.cmdLER_Aten_RF2 = New System.Windows.Forms.Button()
        Me.cmdEnviar_Aten_RF2 = New System.Windows.Forms.Button()
        Me.nUD_Aten_RF2 = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox15 = New System.Windows.Forms.GroupBox()
        Me.txt_Ler_Aten_RF1 = New System.Windows.Forms.TextBox()
        Me.cmdLER_Aten_RF1 = New System.Windows.Forms.Button()
        Me.cmdEnviar_Aten_RF1 = New System.Windows.Forms.Button()
        Me.nUD_Aten_RF1 = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.txt_Ler_Def_RF2 = New System.Windows.Forms.TextBox()
        Me.cmdLER_Def_RF2 = New System.Windows.Forms.Button()
        Me.cmdEnviar_Def_RF2 = New System.Windows.Forms.Button()
        Me.nUD_Def_RF2 = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.txt_Ler_Def_RF1 = New System.Windows.Forms.TextBox()
        Me.cmdLER_Def_RF1 = New System.Windows.Forms.Button()
        Me.cmdEnviar_Def_RF1 = New System.Windows.Forms.Button()
        Me.nUD_Def_RF1 = New System.Windows.Forms.NumericUpDown()
        Me.tabDataLogger = New System.Windows.Forms.TabPage()
        Me.gbR1Data = New System.Windows.Forms.GroupBox()
        Me.cmdEnviarRelogio = New System.Windows.Forms.Button()
        Me.cmdRelogioPC = New System.Windows.Forms.Button()
        Me.dtpTimeRelogioPC = New System.Windows.Forms.DateTimePicker()
        Me.dtpDataRelogioPC = New System.Windows.Forms.DateTimePicker()
        Me.GroupBox26 = New System.Windows.Forms.GroupBox()
        Me.cmdLerDataHora = New System.Windows.Forms.Button()
        Me.lblDataHora = New System.Windows.Forms.Label()
        Me.gbAcesso = New System.Windows.Forms.GroupBox()
        Me.lblnomeCompleto = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.gbLogin = New System.Windows.Forms.GroupBox()
        Me.btnLogin = New System.Windows.Forms.Button()
        Me.lblSenha = New System.Windows.Forms.Label()
        Me.lblUsuario = New System.Windows.Forms.Label()
        Me.txtSenha = New System.Windows.Forms.TextBox()
        Me.txtUsuario = New System.Windows.Forms.TextBox()
        Me.lblTempCompAviso = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.gbCalibracao.SuspendLayout()
        Me.tabCalibracao.SuspendLayout()
        Me.tabCalSensor.SuspendLayout()
        Me.gdbZeroSaidaAnalog2.SuspendLayout()
        CType(Me.nUDZeroSaidaAnalog2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.nUDSetPointAr, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gdbSpanSaidaAnalog2.SuspendLayout()
        CType(Me.nUDCalSaidaAnalog2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        CType(Me.nUDFreqAr, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox11.SuspendLayout()
        CType(Me.nUDZeroSaidaAnalog1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        CType(Me.nUDCalSaidaAnalog1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox6.SuspendLayout()
        Me.tabPT100.SuspendLayout()
        Me.gbEscalaPT100.SuspendLayout()
        Me.gbZeroPT100_C1.SuspendLayout()
        Me.TabTrocaSerial.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.gdbSerial.SuspendLayout()
        CType(Me.nUDSerial, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabArquivo.SuspendLayout()
        Me.gbArquivo.SuspendLayout()
        Me.tabCompTemp.SuspendLayout()
        Me.tabCompTempAutoManual.SuspendLayout()
        Me.tabTempCompAuto.SuspendLayout()
        CType(Me.dgViewLinBrixEntrada, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox30.SuspendLayout()
        Me.GroupBox29.SuspendLayout()
        Me.GroupBox22.SuspendLayout()
        Me.GroupBox23.SuspendLayout()
        CType(Me.nUDCoefCompTemp_F2_Media, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox24.SuspendLayout()
        CType(Me.nUDCoefCompTemp_F2_D, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox25.SuspendLayout()
        CType(Me.nUDCoefCompTemp_F2_C, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox27.SuspendLayout()
        CType(Me.nUDCoefCompTemp_F2_B, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox28.SuspendLayout()
        CType(Me.nUDCoefCompTemp_F2_A, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox16.SuspendLayout()
        Me.GroupBox21.SuspendLayout()
        CType(Me.nUDCoefCompTemp_F1_Media, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox20.SuspendLayout()
        CType(Me.nUDCoefCompTemp_F1_D, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox19.SuspendLayout()
        CType(Me.nUDCoefCompTemp_F1_C, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox18.SuspendLayout()
        CType(Me.nUDCoefCompTemp_F1_B, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox17.SuspendLayout()
        CType(Me.nUDCoefCompTemp_F1_A, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabTempCompManual.SuspendLayout()
        Me.GroupBox31.SuspendLayout()
        Me.gbCoefCompTemp_1.SuspendLayout()
        CType(Me.nUDCoefCompTemp_1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbTempReferencia.SuspendLayout()
        CType(Me.nUDSendTempRef, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabFrequencia.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        CType(Me.nUD_Aten_RF2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox15.SuspendLayout()
        CType(Me.nUD_Aten_RF1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        CType(Me.nUD_Def_RF2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox9.SuspendLayout()
        CType(Me.nUD_Def_RF1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabDataLogger.SuspendLayout()
        Me.gbR1Data.SuspendLayout()
        Me.GroupBox26.SuspendLayout()
        Me.gbAcesso.SuspendLayout()
        Me.gbLogin.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnADLogger)
        Me.GroupBox1.Controls.Add(Me.cmdSalvar)
        Me.GroupBox1.Controls.Add(Me.cmdResetCalib)
        Me.GroupBox1.Controls.Add(Me.cmdOk)
        Me.GroupBox1.Location = New System.Drawing.Point(383, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(449, 55)
        Me.GroupBox1.TabIndex = 9
        Me.GroupBox1.TabStop = False
        '
        'btnADLogger
        '
        Me.btnADLogger.Location = New System.Drawing.Point(230, 19)
        Me.btnADLogger.Name = "btnADLogger"
        Me.btnADLogger.Size = New System.Drawing.Size(93, 25)
        Me.btnADLogger.TabIndex = 8
        Me.btnADLogger.Text = "Gerenciador"
        Me.btnADLogger.UseVisualStyleBackColor = True
        '
        'cmdSalvar
        '
        Me.cmdSalvar.Location = New System.Drawing.Point(21, 19)
        Me.cmdSalvar.Name = "cmdSalvar"
        Me.cmdSalvar.Size = New System.Drawing.Size(93, 25)
        Me.cmdSalvar.TabIndex = 5
        Me.cmdSalvar.Text = "Salvar"
        Me.cmdSalvar.UseVisualStyleBackColor = True
        '
        'cmdResetCalib
        '
        Me.cmdResetCalib.Location = New System.Drawing.Point(125, 19)
        Me.cmdResetCalib.Name = "cmdResetCalib"
        Me.cmdResetCalib.Size = New System.Drawing.Size(93, 25)
        Me.cmdResetCalib.TabIndex = 6
        Me.cmdResetCalib.Text = "Reset"
        Me.cmdResetCalib.UseVisualStyleBackColor = True
        '
        'cmdOk
        '
        Me.cmdOk.Location = New System.Drawing.Point(336, 19)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(93, 25)
        Me.cmdOk.TabIndex = 3
        Me.cmdOk.Text = "Fechar"
        Me.cmdOk.UseVisualStyleBackColor = True
        '
        'gbCalibracao
        '
        Me.gbCalibracao.Controls.Add(Me.tabCalibracao)
        Me.gbCalibracao.Location = New System.Drawing.Point(12, 65)
        Me.gbCalibracao.Name = "gbCalibracao"
        Me.gbCalibracao.Size = New System.Drawing.Size(820, 528)
        Me.gbCalibracao.TabIndex = 10
        Me.gbCalibracao.TabStop = False
        Me.gbCalibracao.Text = "Calibração"
        Me.gbCalibracao.Visible = False
        '
        'tabCalibracao
        '
        Me.tabCalibracao.Controls.Add(Me.tabCalSensor)
        Me.tabCalibracao.Controls.Add(Me.tabPT100)
        Me.tabCalibracao.Controls.Add(Me.TabTrocaSerial)
        Me.tabCalibracao.Controls.Add(Me.tabArquivo)
        Me.tabCalibracao.Controls.Add(Me.tabCompTemp)
        Me.tabCalibracao.Controls.Add(Me.tabFrequencia)
        Me.tabCalibracao.Controls.Add(Me.tabDataLogger)
        Me.tabCalibracao.HotTrack = True
        Me.tabCalibracao.Location = New System.Drawing.Point(11, 21)
        Me.tabCalibracao.Name = "tabCalibracao"
        Me.tabCalibracao.SelectedIndex = 0
        Me.tabCalibracao.Size = New System.Drawing.Size(802, 501)
        Me.tabCalibracao.TabIndex = 0
        '
        'tabCalSensor
        '
        Me.tabCalSensor.Controls.Add(Me.gdbZeroSaidaAnalog2)
        Me.tabCalSensor.Controls.Add(Me.GroupBox2)
        Me.tabCalSensor.Controls.Add(Me.gdbSpanSaidaAnalog2)
        Me.tabCalSensor.Controls.Add(Me.GroupBox5)
        Me.tabCalSensor.Controls.Add(Me.GroupBox11)
        Me.tabCalSensor.Controls.Add(Me.GroupBox4)
        Me.tabCalSensor.Controls.Add(Me.GroupBox3)
        Me.tabCalSensor.Controls.Add(Me.GroupBox7)
        Me.tabCalSensor.Controls.Add(Me.GroupBox6)
        Me.tabCalSensor.Location = New System.Drawing.Point(4, 22)
        Me.tabCalSensor.Name = "tabCalSensor"
        Me.tabCalSensor.Padding = New System.Windows.Forms.Padding(3)
        Me.tabCalSensor.Size = New System.Drawing.Size(794, 475)
        Me.tabCalSensor.TabIndex = 0
        Me.tabCalSensor.Text = "Calibração Sensor"
        Me.tabCalSensor.UseVisualStyleBackColor = True
        '
        'gdbZeroSaidaAnalog2
        '
        Me.gdbZeroSaidaAnalog2.Controls.Add(Me.txtLerZeroSaidaAnalogica2)
        Me.gdbZeroSaidaAnalog2.Controls.Add(Me.cmdLerZeroSaidaAnalogica2)
        Me.gdbZeroSaidaAnalog2.Controls.Add(Me.nUDZeroSaidaAnalog2)
        Me.gdbZeroSaidaAnalog2.Controls.Add(Me.Label16)
        Me.gdbZeroSaidaAnalog2.Controls.Add(Me.cmdCalZeroSaidaAnalog2)
        Me.gdbZeroSaidaAnalog2.Location = New System.Drawing.Point(19, 267)
        Me.gdbZeroSaidaAnalog2.Name = "gdbZeroSaidaAnalog2"
        Me.gdbZeroSaidaAnalog2.Size = New System.Drawing.Size(202, 118)
        Me.gdbZeroSaidaAnalog2.TabIndex = 110
        Me.gdbZeroSaidaAnalog2.TabStop = False
        Me.gdbZeroSaidaAnalog2.Text = "Zero Saída Analógica 2"
        '
        'txtLerZeroSaidaAnalogica2
        '
        Me.txtLerZeroSaidaAnalogica2.Location = New System.Drawing.Point(67, 81)
        Me.txtLerZeroSaidaAnalogica2.Name = "txtLerZeroSaidaAnalogica2"
        Me.txtLerZeroSaidaAnalogica2.Size = New System.Drawing.Size(74, 20)
        Me.txtLerZeroSaidaAnalogica2.TabIndex = 65
        '
        'cmdLerZeroSaidaAnalogica2
        '
        Me.cmdLerZeroSaidaAnalogica2.Location = New System.Drawing.Point(6, 80)
        Me.cmdLerZeroSaidaAnalogica2.Name = "cmdLerZeroSaidaAnalogica2"
        Me.cmdLerZeroSaidaAnalogica2.Size = New System.Drawing.Size(50, 23)
        Me.cmdLerZeroSaidaAnalogica2.TabIndex = 64
        Me.cmdLerZeroSaidaAnalogica2.Text = "Ler"
        Me.cmdLerZeroSaidaAnalogica2.UseVisualStyleBackColor = True
        '
        'nUDZeroSaidaAnalog2
        '
        Me.nUDZeroSaidaAnalog2.Location = New System.Drawing.Point(66, 33)
        Me.nUDZeroSaidaAnalog2.Maximum = New Decimal(New Integer() {2550, 0, 0, 0})
        Me.nUDZeroSaidaAnalog2.Minimum = New Decimal(New Integer() {2350, 0, 0, 0})
        Me.nUDZeroSaidaAnalog2.Name = "nUDZeroSaidaAnalog2"
        Me.nUDZeroSaidaAnalog2.Size = New System.Drawing.Size(74, 20)
        Me.nUDZeroSaidaAnalog2.TabIndex = 63
        Me.nUDZeroSaidaAnalog2.Value = New Decimal(New Integer() {2350, 0, 0, 0})
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(3, 57)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(121, 13)
        Me.Label16.TabIndex = 62
        Me.Label16.Text = "Valor entre 2350 a 2550"
        '
        'cmdCalZeroSaidaAnalog2
        '
        Me.cmdCalZeroSaidaAnalog2.Location = New System.Drawing.Point(6, 31)
        Me.cmdCalZeroSaidaAnalog2.Name = "cmdCalZeroSaidaAnalog2"
        Me.cmdCalZeroSaidaAnalog2.Size = New System.Drawing.Size(50, 23)
        Me.cmdCalZeroSaidaAnalog2.TabIndex = 45
        Me.cmdCalZeroSaidaAnalog2.Text = "Zero"
        Me.cmdCalZeroSaidaAnalog2.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtLerSetPointAr)
        Me.GroupBox2.Controls.Add(Me.cmdLerSetPointAr)
        Me.GroupBox2.Controls.Add(Me.nUDSetPointAr)
        Me.GroupBox2.Controls.Add(Me.cmdSetPointAr)
        Me.GroupBox2.Location = New System.Drawing.Point(612, 21)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(159, 92)
        Me.GroupBox2.TabIndex = 113
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Set Point Ar"
        '
        'txtLerSetPointAr
        '
        Me.txtLerSetPointAr.Location = New System.Drawing.Point(67, 59)
        Me.txtLerSetPointAr.Name = "txtLerSetPointAr"
        Me.txtLerSetPointAr.Size = New System.Drawing.Size(74, 20)
        Me.txtLerSetPointAr.TabIndex = 69
        '
        'cmdLerSetPointAr
        '
        Me.cmdLerSetPointAr.Location = New System.Drawing.Point(9, 57)
        Me.cmdLerSetPointAr.Name = "cmdLerSetPointAr"
        Me.cmdLerSetPointAr.Size = New System.Drawing.Size(50, 23)
        Me.cmdLerSetPointAr.TabIndex = 68
        Me.cmdLerSetPointAr.Text = "Ler"
        Me.cmdLerSetPointAr.UseVisualStyleBackColor = True
        '
        'nUDSetPointAr
        '
        Me.nUDSetPointAr.Location = New System.Drawing.Point(65, 28)
        Me.nUDSetPointAr.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUDSetPointAr.Name = "nUDSetPointAr"
        Me.nUDSetPointAr.Size = New System.Drawing.Size(74, 20)
        Me.nUDSetPointAr.TabIndex = 28
        '
        'cmdSetPointAr
        '
        Me.cmdSetPointAr.Location = New System.Drawing.Point(8, 28)
        Me.cmdSetPointAr.Name = "cmdSetPointAr"
        Me.cmdSetPointAr.Size = New System.Drawing.Size(47, 20)
        Me.cmdSetPointAr.TabIndex = 28
        Me.cmdSetPointAr.Text = "Enviar"
        Me.cmdSetPointAr.UseVisualStyleBackColor = True
        '
        'gdbSpanSaidaAnalog2
        '
        Me.gdbSpanSaidaAnalog2.Controls.Add(Me.txtLerSpanSaidaAnalogica2)
        Me.gdbSpanSaidaAnalog2.Controls.Add(Me.cmdLerSpanSaidaAnalogica2)
        Me.gdbSpanSaidaAnalog2.Controls.Add(Me.nUDCalSaidaAnalog2)
        Me.gdbSpanSaidaAnalog2.Controls.Add(Me.Label17)
        Me.gdbSpanSaidaAnalog2.Controls.Add(Me.cmdSpamSaidaAnalog2)
        Me.gdbSpanSaidaAnalog2.Location = New System.Drawing.Point(227, 267)
        Me.gdbSpanSaidaAnalog2.Name = "gdbSpanSaidaAnalog2"
        Me.gdbSpanSaidaAnalog2.Size = New System.Drawing.Size(202, 118)
        Me.gdbSpanSaidaAnalog2.TabIndex = 111
        Me.gdbSpanSaidaAnalog2.TabStop = False
        Me.gdbSpanSaidaAnalog2.Text = "Span Saída Analógica 2"
        '
        'txtLerSpanSaidaAnalogica2
        '
        Me.txtLerSpanSaidaAnalogica2.Location = New System.Drawing.Point(67, 82)
        Me.txtLerSpanSaidaAnalogica2.Name = "txtLerSpanSaidaAnalogica2"
        Me.txtLerSpanSaidaAnalogica2.Size = New System.Drawing.Size(74, 20)
        Me.txtLerSpanSaidaAnalogica2.TabIndex = 67
        '
        'cmdLerSpanSaidaAnalogica2
        '
        Me.cmdLerSpanSaidaAnalogica2.Location = New System.Drawing.Point(6, 81)
        Me.cmdLerSpanSaidaAnalogica2.Name = "cmdLerSpanSaidaAnalogica2"
        Me.cmdLerSpanSaidaAnalogica2.Size = New System.Drawing.Size(50, 23)
        Me.cmdLerSpanSaidaAnalogica2.TabIndex = 66
        Me.cmdLerSpanSaidaAnalogica2.Text = "Ler"
        Me.cmdLerSpanSaidaAnalogica2.UseVisualStyleBackColor = True
        '
        'nUDCalSaidaAnalog2
        '
        Me.nUDCalSaidaAnalog2.Location = New System.Drawing.Point(66, 33)
        Me.nUDCalSaidaAnalog2.Maximum = New Decimal(New Integer() {350, 0, 0, 0})
        Me.nUDCalSaidaAnalog2.Minimum = New Decimal(New Integer() {150, 0, 0, 0})
        Me.nUDCalSaidaAnalog2.Name = "nUDCalSaidaAnalog2"
        Me.nUDCalSaidaAnalog2.Size = New System.Drawing.Size(74, 20)
        Me.nUDCalSaidaAnalog2.TabIndex = 64
        Me.nUDCalSaidaAnalog2.Value = New Decimal(New Integer() {150, 0, 0, 0})
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(3, 62)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(106, 13)
        Me.Label17.TabIndex = 62
        Me.Label17.Text = "Valor entre150 a 350"
        '
        'cmdSpamSaidaAnalog2
        '
        Me.cmdSpamSaidaAnalog2.Location = New System.Drawing.Point(6, 31)
        Me.cmdSpamSaidaAnalog2.Name = "cmdSpamSaidaAnalog2"
        Me.cmdSpamSaidaAnalog2.Size = New System.Drawing.Size(50, 23)
        Me.cmdSpamSaidaAnalog2.TabIndex = 45
        Me.cmdSpamSaidaAnalog2.Text = "Span"
        Me.cmdSpamSaidaAnalog2.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.txtLerFreqAr)
        Me.GroupBox5.Controls.Add(Me.cmdLerFreqAr)
        Me.GroupBox5.Controls.Add(Me.nUDFreqAr)
        Me.GroupBox5.Controls.Add(Me.cmdFreqAr)
        Me.GroupBox5.Location = New System.Drawing.Point(448, 21)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(158, 92)
        Me.GroupBox5.TabIndex = 112
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Frequencia Ar"
        '
        'txtLerFreqAr
        '
        Me.txtLerFreqAr.Location = New System.Drawing.Point(72, 59)
        Me.txtLerFreqAr.Name = "txtLerFreqAr"
        Me.txtLerFreqAr.Size = New System.Drawing.Size(74, 20)
        Me.txtLerFreqAr.TabIndex = 67
        '
        'cmdLerFreqAr
        '
        Me.cmdLerFreqAr.Location = New System.Drawing.Point(11, 58)
        Me.cmdLerFreqAr.Name = "cmdLerFreqAr"
        Me.cmdLerFreqAr.Size = New System.Drawing.Size(50, 23)
        Me.cmdLerFreqAr.TabIndex = 66
        Me.cmdLerFreqAr.Text = "Ler"
        Me.cmdLerFreqAr.UseVisualStyleBackColor = True
        '
        'nUDFreqAr
        '
        Me.nUDFreqAr.Location = New System.Drawing.Point(72, 28)
        Me.nUDFreqAr.Maximum = New Decimal(New Integer() {2500, 0, 0, 0})
        Me.nUDFreqAr.Name = "nUDFreqAr"
        Me.nUDFreqAr.Size = New System.Drawing.Size(74, 20)
        Me.nUDFreqAr.TabIndex = 28
        '
        'cmdFreqAr
        '
        Me.cmdFreqAr.Location = New System.Drawing.Point(11, 28)
        Me.cmdFreqAr.Name = "cmdFreqAr"
        Me.cmdFreqAr.Size = New System.Drawing.Size(47, 20)
        Me.cmdFreqAr.TabIndex = 28
        Me.cmdFreqAr.Text = "Enviar"
        Me.cmdFreqAr.UseVisualStyleBackColor = True
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.txtLerZeroSaidaAnalogica1)
        Me.GroupBox11.Controls.Add(Me.cmdLerZeroSaidaAnalogica1)
        Me.GroupBox11.Controls.Add(Me.nUDZeroSaidaAnalog1)
        Me.GroupBox11.Controls.Add(Me.Label13)
        Me.GroupBox11.Controls.Add(Me.cmdCalZeroSaidaAnalog1)
        Me.GroupBox11.Location = New System.Drawing.Point(19, 133)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(202, 118)
        Me.GroupBox11.TabIndex = 108
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Zero Saída Analógica 1"
        '
        'txtLerZeroSaidaAnalogica1
        '
        Me.txtLerZeroSaidaAnalogica1.Location = New System.Drawing.Point(67, 81)
        Me.txtLerZeroSaidaAnalogica1.Name = "txtLerZeroSaidaAnalogica1"
        Me.txtLerZeroSaidaAnalogica1.Size = New System.Drawing.Size(74, 20)
        Me.txtLerZeroSaidaAnalogica1.TabIndex = 65
        '
        'cmdLerZeroSaidaAnalogica1
        '
        Me.cmdLerZeroSaidaAnalogica1.Location = New System.Drawing.Point(6, 80)
        Me.cmdLerZeroSaidaAnalogica1.Name = "cmdLerZeroSaidaAnalogica1"
        Me.cmdLerZeroSaidaAnalogica1.Size = New System.Drawing.Size(50, 23)
        Me.cmdLerZeroSaidaAnalogica1.TabIndex = 64
        Me.cmdLerZeroSaidaAnalogica1.Text = "Ler"
        Me.cmdLerZeroSaidaAnalogica1.UseVisualStyleBackColor = True
        '
        'nUDZeroSaidaAnalog1
        '
        Me.nUDZeroSaidaAnalog1.Location = New System.Drawing.Point(66, 33)
        Me.nUDZeroSaidaAnalog1.Maximum = New Decimal(New Integer() {2550, 0, 0, 0})
        Me.nUDZeroSaidaAnalog1.Minimum = New Decimal(New Integer() {2350, 0, 0, 0})
        Me.nUDZeroSaidaAnalog1.Name = "nUDZeroSaidaAnalog1"
        Me.nUDZeroSaidaAnalog1.Size = New System.Drawing.Size(74, 20)
        Me.nUDZeroSaidaAnalog1.TabIndex = 63
        Me.nUDZeroSaidaAnalog1.Value = New Decimal(New Integer() {2350, 0, 0, 0})
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(3, 57)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(121, 13)
        Me.Label13.TabIndex = 62
        Me.Label13.Text = "Valor entre 2350 a 2550"
        '
        'cmdCalZeroSaidaAnalog1
        '
        Me.cmdCalZeroSaidaAnalog1.Location = New System.Drawing.Point(6, 31)
        Me.cmdCalZeroSaidaAnalog1.Name = "cmdCalZeroSaidaAnalog1"
        Me.cmdCalZeroSaidaAnalog1.Size = New System.Drawing.Size(50, 23)
        Me.cmdCalZeroSaidaAnalog1.TabIndex = 45
        Me.cmdCalZeroSaidaAnalog1.Text = "Zero"
        Me.cmdCalZeroSaidaAnalog1.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.txtDefaultModSent)
        Me.GroupBox4.Controls.Add(Me.Button1)
        Me.GroupBox4.Location = New System.Drawing.Point(227, 21)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(202, 92)
        Me.GroupBox4.TabIndex = 111
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Carregar valores default da tabela modbus"
        '
        'txtDefaultModSent
        '
        Me.txtDefaultModSent.Location = New System.Drawing.Point(171, 40)
        Me.txtDefaultModSent.Name = "txtDefaultModSent"
        Me.txtDefaultModSent.ReadOnly = True
        Me.txtDefaultModSent.Size = New System.Drawing.Size(7, 20)
        Me.txtDefaultModSent.TabIndex = 93
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(36, 38)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(129, 24)
        Me.Button1.TabIndex = 7
        Me.Button1.Text = "Default Modbus"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.txtDefaultCalSent)
        Me.GroupBox3.Controls.Add(Me.cmdDefaultCal)
        Me.GroupBox3.Location = New System.Drawing.Point(19, 21)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(202, 92)
        Me.GroupBox3.TabIndex = 110
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Carregar parâmetros default de calibração"
        '
        'txtDefaultCalSent
        '
        Me.txtDefaultCalSent.Location = New System.Drawing.Point(169, 41)
        Me.txtDefaultCalSent.Name = "txtDefaultCalSent"
        Me.txtDefaultCalSent.ReadOnly = True
        Me.txtDefaultCalSent.Size = New System.Drawing.Size(7, 20)
        Me.txtDefaultCalSent.TabIndex = 92
        '
        'cmdDefaultCal
        '
        Me.cmdDefaultCal.Location = New System.Drawing.Point(34, 39)
        Me.cmdDefaultCal.Name = "cmdDefaultCal"
        Me.cmdDefaultCal.Size = New System.Drawing.Size(129, 24)
        Me.cmdDefaultCal.TabIndex = 7
        Me.cmdDefaultCal.Text = "Default Calibração"
        Me.cmdDefaultCal.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.txtLerSpanSaidaAnalogica1)
        Me.GroupBox7.Controls.Add(Me.cmdLerSpanSaidaAnalogica1)
        Me.GroupBox7.Controls.Add(Me.nUDCalSaidaAnalog1)
        Me.GroupBox7.Controls.Add(Me.Label11)
        Me.GroupBox7.Controls.Add(Me.cmdSpamSaidaAnalog1)
        Me.GroupBox7.Location = New System.Drawing.Point(227, 133)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(202, 118)
        Me.GroupBox7.TabIndex = 109
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Span Saída Analógica 1"
        '
        'txtLerSpanSaidaAnalogica1
        '
        Me.txtLerSpanSaidaAnalogica1.Location = New System.Drawing.Point(67, 82)
        Me.txtLerSpanSaidaAnalogica1.Name = "txtLerSpanSaidaAnalogica1"
        Me.txtLerSpanSaidaAnalogica1.Size = New System.Drawing.Size(74, 20)
        Me.txtLerSpanSaidaAnalogica1.TabIndex = 67
        '
        'cmdLerSpanSaidaAnalogica1
        '
        Me.cmdLerSpanSaidaAnalogica1.Location = New System.Drawing.Point(6, 81)
        Me.cmdLerSpanSaidaAnalogica1.Name = "cmdLerSpanSaidaAnalogica1"
        Me.cmdLerSpanSaidaAnalogica1.Size = New System.Drawing.Size(50, 23)
        Me.cmdLerSpanSaidaAnalogica1.TabIndex = 66
        Me.cmdLerSpanSaidaAnalogica1.Text = "Ler"
        Me.cmdLerSpanSaidaAnalogica1.UseVisualStyleBackColor = True
        '
        'nUDCalSaidaAnalog1
        '
        Me.nUDCalSaidaAnalog1.Location = New System.Drawing.Point(66, 33)
        Me.nUDCalSaidaAnalog1.Maximum = New Decimal(New Integer() {350, 0, 0, 0})
        Me.nUDCalSaidaAnalog1.Minimum = New Decimal(New Integer() {150, 0, 0, 0})
        Me.nUDCalSaidaAnalog1.Name = "nUDCalSaidaAnalog1"
        Me.nUDCalSaidaAnalog1.Size = New System.Drawing.Size(74, 20)
        Me.nUDCalSaidaAnalog1.TabIndex = 64
        Me.nUDCalSaidaAnalog1.Value = New Decimal(New Integer() {150, 0, 0, 0})
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(3, 62)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(106, 13)
        Me.Label11.TabIndex = 62
        Me.Label11.Text = "Valor entre150 a 350"
        '
        'cmdSpamSaidaAnalog1
        '
        Me.cmdSpamSaidaAnalog1.Location = New System.Drawing.Point(6, 31)
        Me.cmdSpamSaidaAnalog1.Name = "cmdSpamSaidaAnalog1"
        Me.cmdSpamSaidaAnalog1.Size = New System.Drawing.Size(50, 23)
        Me.cmdSpamSaidaAnalog1.TabIndex = 45
        Me.cmdSpamSaidaAnalog1.Text = "Span"
        Me.cmdSpamSaidaAnalog1.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.txtCalATENUACAO)
        Me.GroupBox6.Controls.Add(Me.LabelControl2)
        Me.GroupBox6.Controls.Add(Me.txtCalDEFASAGEM)
        Me.GroupBox6.Controls.Add(Me.LabelControl1)
        Me.GroupBox6.Location = New System.Drawing.Point(9, 429)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(341, 43)
        Me.GroupBox6.TabIndex = 105
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Monitoração"
        '
        'txtCalATENUACAO
        '
        Me.txtCalATENUACAO.AcceptsReturn = True
        Me.txtCalATENUACAO.Location = New System.Drawing.Point(253, 17)
        Me.txtCalATENUACAO.Name = "txtCalATENUACAO"
        Me.txtCalATENUACAO.ReadOnly = True
        Me.txtCalATENUACAO.Size = New System.Drawing.Size(77, 20)
        Me.txtCalATENUACAO.TabIndex = 104
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(188, 20)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(62, 13)
        Me.LabelControl2.TabIndex = 103
        Me.LabelControl2.Text = "ATENUAÇÂO"
        '
        'txtCalDEFASAGEM
        '
        Me.txtCalDEFASAGEM.AcceptsReturn = True
        Me.txtCalDEFASAGEM.Location = New System.Drawing.Point(75, 16)
        Me.txtCalDEFASAGEM.Name = "txtCalDEFASAGEM"
        Me.txtCalDEFASAGEM.ReadOnly = True
        Me.txtCalDEFASAGEM.Size = New System.Drawing.Size(77, 20)
        Me.txtCalDEFASAGEM.TabIndex = 102
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(10, 19)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(60, 13)
        Me.LabelControl1.TabIndex = 101
        Me.LabelControl1.Text = "DEFASAGEM"
        '
        'tabPT100
        '
        Me.tabPT100.Controls.Add(Me.gbEscalaPT100)
        Me.tabPT100.Controls.Add(Me.gbZeroPT100_C1)
        Me.tabPT100.Location = New System.Drawing.Point(4, 22)
        Me.tabPT100.Name = "tabPT100"
        Me.tabPT100.Padding = New System.Windows.Forms.Padding(3)
        Me.tabPT100.Size = New System.Drawing.Size(794, 475)
        Me.tabPT100.TabIndex = 6
        Me.tabPT100.Text = "PT-100"
        Me.tabPT100.UseVisualStyleBackColor = True
        '
        'gbEscalaPT100
        '
        Me.gbEscalaPT100.Controls.Add(Me.Label12)
        Me.gbEscalaPT100.Controls.Add(Me.Label1)
        Me.gbEscalaPT100.Controls.Add(Me.txtSpanPT100_AD700mV)
        Me.gbEscalaPT100.Controls.Add(Me.cmdSpanPT100_620mV)
        Me.gbEscalaPT100.Controls.Add(Me.txtSpanPT100_700mV)
        Me.gbEscalaPT100.Location = New System.Drawing.Point(18, 103)
        Me.gbEscalaPT100.Name = "gbEscalaPT100"
        Me.gbEscalaPT100.Size = New System.Drawing.Size(209, 78)
        Me.gbEscalaPT100.TabIndex = 85
        Me.gbEscalaPT100.TabStop = False
        Me.gbEscalaPT100.Text = " Escala PT-100  (700ºC)"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(155, 24)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(22, 13)
        Me.Label12.TabIndex = 57
        Me.Label12.Text = "AD"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(155, 46)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(22, 13)
        Me.Label1.TabIndex = 56
        Me.Label1.Text = "mV"
        Me.Label1.Visible = False
        '
        'txtSpanPT100_AD700mV
        '
        Me.txtSpanPT100_AD700mV.AcceptsReturn = True
        Me.txtSpanPT100_AD700mV.Location = New System.Drawing.Point(71, 21)
        Me.txtSpanPT100_AD700mV.Name = "txtSpanPT100_AD700mV"
        Me.txtSpanPT100_AD700mV.ReadOnly = True
        Me.txtSpanPT100_AD700mV.Size = New System.Drawing.Size(77, 20)
        Me.txtSpanPT100_AD700mV.TabIndex = 28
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
        'txtSpanPT100_700mV
        '
        Me.txtSpanPT100_700mV.AcceptsReturn = True
        Me.txtSpanPT100_700mV.Location = New System.Drawing.Point(71, 44)
        Me.txtSpanPT100_700mV.Name = "txtSpanPT100_700mV"
        Me.txtSpanPT100_700mV.ReadOnly = True
        Me.txtSpanPT100_700mV.Size = New System.Drawing.Size(77, 20)
        Me.txtSpanPT100_700mV.TabIndex = 27
        Me.txtSpanPT100_700mV.Visible = False
        '
        'gbZeroPT100_C1
        '
        Me.gbZeroPT100_C1.Controls.Add(Me.Label42)
        Me.gbZeroPT100_C1.Controls.Add(Me.Label41)
        Me.gbZeroPT100_C1.Controls.Add(Me.txtZeroPT100AD_C1_Linha)
        Me.gbZeroPT100_C1.Controls.Add(Me.txtZeroPT100AD_C1)
        Me.gbZeroPT100_C1.Controls.Add(Me.cmdZeroPT100_C1)
        Me.gbZeroPT100_C1.Location = New System.Drawing.Point(18, 18)
        Me.gbZeroPT100_C1.Name = "gbZeroPT100_C1"
        Me.gbZeroPT100_C1.Size = New System.Drawing.Size(209, 79)
        Me.gbZeroPT100_C1.TabIndex = 86
        Me.gbZeroPT100_C1.TabStop = False
        Me.gbZeroPT100_C1.Text = " Escala PT-100 (0ºC)"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(155, 48)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(33, 13)
        Me.Label42.TabIndex = 61
        Me.Label42.Text = "Linha"
        Me.Label42.Visible = False
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(154, 25)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(22, 13)
        Me.Label41.TabIndex = 60
        Me.Label41.Text = "AD"
        '
        'txtZeroPT100AD_C1_Linha
        '
        Me.txtZeroPT100AD_C1_Linha.AcceptsReturn = True
        Me.txtZeroPT100AD_C1_Linha.Location = New System.Drawing.Point(71, 45)
        Me.txtZeroPT100AD_C1_Linha.Name = "txtZeroPT100AD_C1_Linha"
        Me.txtZeroPT100AD_C1_Linha.ReadOnly = True
        Me.txtZeroPT100AD_C1_Linha.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroPT100AD_C1_Linha.TabIndex = 45
        Me.txtZeroPT100AD_C1_Linha.Visible = False
        '
        'txtZeroPT100AD_C1
        '
        Me.txtZeroPT100AD_C1.AcceptsReturn = True
        Me.txtZeroPT100AD_C1.Location = New System.Drawing.Point(71, 22)
        Me.txtZeroPT100AD_C1.Name = "txtZeroPT100AD_C1"
        Me.txtZeroPT100AD_C1.ReadOnly = True
        Me.txtZeroPT100AD_C1.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroPT100AD_C1.TabIndex = 45
        '
        'cmdZeroPT100_C1
        '
        Me.cmdZeroPT100_C1.Location = New System.Drawing.Point(6, 20)
        Me.cmdZeroPT100_C1.Name = "cmdZeroPT100_C1"
        Me.cmdZeroPT100_C1.Size = New System.Drawing.Size(50, 23)
        Me.cmdZeroPT100_C1.TabIndex = 44
        Me.cmdZeroPT100_C1.Text = "Zero"
        Me.cmdZeroPT100_C1.UseVisualStyleBackColor = True
        '
        'TabTrocaSerial
        '
        Me.TabTrocaSerial.Controls.Add(Me.GroupBox10)
        Me.TabTrocaSerial.Controls.Add(Me.gdbSerial)
        Me.TabTrocaSerial.Location = New System.Drawing.Point(4, 22)
        Me.TabTrocaSerial.Name = "TabTrocaSerial"
        Me.TabTrocaSerial.Padding = New System.Windows.Forms.Padding(3)
        Me.TabTrocaSerial.Size = New System.Drawing.Size(794, 475)
        Me.TabTrocaSerial.TabIndex = 5
        Me.TabTrocaSerial.Text = "Altera Serial"
        Me.TabTrocaSerial.UseVisualStyleBackColor = True
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.lbInfoSerial)
        Me.GroupBox10.Location = New System.Drawing.Point(232, 19)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(365, 358)
        Me.GroupBox10.TabIndex = 11
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Informações"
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
        Me.gdbSerial.Location = New System.Drawing.Point(18, 19)
        Me.gdbSerial.Name = "gdbSerial"
        Me.gdbSerial.Size = New System.Drawing.Size(155, 104)
        Me.gdbSerial.TabIndex = 8
        Me.gdbSerial.TabStop = False
        Me.gdbSerial.Text = "Número Serial "
        '
        'nUDSerial
        '
        Me.nUDSerial.Location = New System.Drawing.Point(16, 68)
        Me.nUDSerial.Maximum = New Decimal(New Integer() {66000, 0, 0, 0})
        Me.nUDSerial.Name = "nUDSerial"
        Me.nUDSerial.Size = New System.Drawing.Size(65, 20)
        Me.nUDSerial.TabIndex = 28
        '
        'txtSerial
        '
        Me.txtSerial.Location = New System.Drawing.Point(16, 28)
        Me.txtSerial.Name = "txtSerial"
        Me.txtSerial.ReadOnly = True
        Me.txtSerial.Size = New System.Drawing.Size(65, 20)
        Me.txtSerial.TabIndex = 30
        '
        'cmdLerSerial
        '
        Me.cmdLerSerial.Location = New System.Drawing.Point(91, 28)
        Me.cmdLerSerial.Name = "cmdLerSerial"
        Me.cmdLerSerial.Size = New System.Drawing.Size(47, 20)
        Me.cmdLerSerial.TabIndex = 29
        Me.cmdLerSerial.Text = "Ler"
        Me.cmdLerSerial.UseVisualStyleBackColor = True
        '
        'cmdEnviarSerial
        '
        Me.cmdEnviarSerial.Location = New System.Drawing.Point(91, 68)
        Me.cmdEnviarSerial.Name = "cmdEnviarSerial"
        Me.cmdEnviarSerial.Size = New System.Drawing.Size(47, 20)
        Me.cmdEnviarSerial.TabIndex = 28
        Me.cmdEnviarSerial.Text = "Enviar"
        Me.cmdEnviarSerial.UseVisualStyleBackColor = True
        '
        'tabArquivo
        '
        Me.tabArquivo.Controls.Add(Me.gbArquivo)
        Me.tabArquivo.Location = New System.Drawing.Point(4, 22)
        Me.tabArquivo.Name = "tabArquivo"
        Me.tabArquivo.Size = New System.Drawing.Size(794, 475)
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
        'tabCompTemp
        '
        Me.tabCompTemp.Controls.Add(Me.tabCompTempAutoManual)
        Me.tabCompTemp.Location = New System.Drawing.Point(4, 22)
        Me.tabCompTemp.Name = "tabCompTemp"
        Me.tabCompTemp.Padding = New System.Windows.Forms.Padding(3)
        Me.tabCompTemp.Size = New System.Drawing.Size(794, 475)
        Me.tabCompTemp.TabIndex = 7
        Me.tabCompTemp.Text = "Compensação Temperatura"
        Me.tabCompTemp.UseVisualStyleBackColor = True
        '
        'tabCompTempAutoManual
        '
        Me.tabCompTempAutoManual.Controls.Add(Me.tabTempCompAuto)
        Me.tabCompTempAutoManual.Controls.Add(Me.tabTempCompManual)
        Me.tabCompTempAutoManual.Location = New System.Drawing.Point(11, 3)
        Me.tabCompTempAutoManual.Margin = New System.Windows.Forms.Padding(2)
        Me.tabCompTempAutoManual.Name = "tabCompTempAutoManual"
        Me.tabCompTempAutoManual.SelectedIndex = 0
        Me.tabCompTempAutoManual.Size = New System.Drawing.Size(779, 469)
        Me.tabCompTempAutoManual.TabIndex = 11
        '
        'tabTempCompAuto
        '
        Me.tabTempCompAuto.Controls.Add(Me.cmdEscreverTodosCoefTemp)
        Me.tabTempCompAuto.Controls.Add(Me.dgViewLinBrixEntrada)
        Me.tabTempCompAuto.Controls.Add(Me.cmdLerTodosCoefTemp)
        Me.tabTempCompAuto.Controls.Add(Me.GroupBox30)
        Me.tabTempCompAuto.Controls.Add(Me.GroupBox29)
        Me.tabTempCompAuto.Controls.Add(Me.GroupBox22)
        Me.tabTempCompAuto.Controls.Add(Me.GroupBox16)
        Me.tabTempCompAuto.Location = New System.Drawing.Point(4, 22)
        Me.tabTempCompAuto.Margin = New System.Windows.Forms.Padding(2)
        Me.tabTempCompAuto.Name = "tabTempCompAuto"
        Me.tabTempCompAuto.Padding = New System.Windows.Forms.Padding(2)
        Me.tabTempCompAuto.Size = New System.Drawing.Size(771, 443)
        Me.tabTempCompAuto.TabIndex = 0
        Me.tabTempCompAuto.Text = "Temperatura Compensação Automática"
        Me.tabTempCompAuto.UseVisualStyleBackColor = True
        '
        'cmdEscreverTodosCoefTemp
        '
        Me.cmdEscreverTodosCoefTemp.Location = New System.Drawing.Point(621, 368)
        Me.cmdEscreverTodosCoefTemp.Name = "cmdEscreverTodosCoefTemp"
        Me.cmdEscreverTodosCoefTemp.Size = New System.Drawing.Size(133, 38)
        Me.cmdEscreverTodosCoefTemp.TabIndex = 52
        Me.cmdEscreverTodosCoefTemp.Text = "Escrever Todos Coeficientes"
        Me.cmdEscreverTodosCoefTemp.UseVisualStyleBackColor = True
        '
        'dgViewLinBrixEntrada
        '
        Me.dgViewLinBrixEntrada.AllowUserToAddRows = False
        Me.dgViewLinBrixEntrada.AllowUserToDeleteRows = False
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.dgViewLinBrixEntrada.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle4
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgViewLinBrixEntrada.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.dgViewLinBrixEntrada.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgViewLinBrixEntrada.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColParam, Me.colDEFASAGEM, Me.colBRIX_DEFASAGEM})
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgViewLinBrixEntrada.DefaultCellStyle = DataGridViewCellStyle1
        Me.dgViewLinBrixEntrada.Location = New System.Drawing.Point(378, 282)
        Me.dgViewLinBrixEntrada.MultiSelect = False
        Me.dgViewLinBrixEntrada.Name = "dgViewLinBrixEntrada"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgViewLinBrixEntrada.RowHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgViewLinBrixEntrada.RowHeadersWidth = 20
        Me.dgViewLinBrixEntrada.Size = New System.Drawing.Size(214, 132)
        Me.dgViewLinBrixEntrada.TabIndex = 51
        '
        'ColParam
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.Black
        Me.ColParam.DefaultCellStyle = DataGridViewCellStyle3
        Me.ColParam.HeaderText = "PONTO"
        Me.ColParam.MinimumWidth = 6
        Me.ColParam.Name = "ColParam"
        Me.ColParam.ReadOnly = True
        Me.ColParam.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColParam.Width = 50
        '
        'colDEFASAGEM
        '
        Me.colDEFASAGEM.HeaderText = "DEFASAGEM"
        Me.colDEFASAGEM.MinimumWidth = 6
        Me.colDEFASAGEM.Name = "colDEFASAGEM"
        Me.colDEFASAGEM.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colDEFASAGEM.Width = 90
        '
        'colBRIX_DEFASAGEM
        '
        Me.colBRIX_DEFASAGEM.HeaderText = "BRIX"
        Me.colBRIX_DEFASAGEM.MinimumWidth = 6
        Me.colBRIX_DEFASAGEM.Name = "colBRIX_DEFASAGEM"
        Me.colBRIX_DEFASAGEM.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colBRIX_DEFASAGEM.Width = 80
        '
        'cmdLerTodosCoefTemp
        '
        Me.cmdLerTodosCoefTemp.Location = New System.Drawing.Point(622, 297)
        Me.cmdLerTodosCoefTemp.Name = "cmdLerTodosCoefTemp"
        Me.cmdLerTodosCoefTemp.Size = New System.Drawing.Size(133, 38)
        Me.cmdLerTodosCoefTemp.TabIndex = 50
        Me.cmdLerTodosCoefTemp.Text = "Ler Todos Coeficientes"
        Me.cmdLerTodosCoefTemp.UseVisualStyleBackColor = True
        '
        'GroupBox30
        '
        Me.GroupBox30.Controls.Add(Me.txtmVBrixCoefC)
        Me.GroupBox30.Controls.Add(Me.Label15)
        Me.GroupBox30.Controls.Add(Me.txtmVBrixCoefB)
        Me.GroupBox30.Controls.Add(Me.Label14)
        Me.GroupBox30.Controls.Add(Me.txtmVBrixCoefA)
        Me.GroupBox30.Controls.Add(Me.Label10)
        Me.GroupBox30.Location = New System.Drawing.Point(378, 223)
        Me.GroupBox30.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupBox30.Name = "GroupBox30"
        Me.GroupBox30.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBox30.Size = New System.Drawing.Size(397, 54)
        Me.GroupBox30.TabIndex = 47
        Me.GroupBox30.TabStop = False
        Me.GroupBox30.Text = "COEFICIENTES mV x BRIX (A,B,C)"
        '
        'txtmVBrixCoefC
        '
        Me.txtmVBrixCoefC.Location = New System.Drawing.Point(312, 25)
        Me.txtmVBrixCoefC.Name = "txtmVBrixCoefC"
        Me.txtmVBrixCoefC.ReadOnly = True
        Me.txtmVBrixCoefC.Size = New System.Drawing.Size(65, 20)
        Me.txtmVBrixCoefC.TabIndex = 35
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(291, 25)
        Me.Label15.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(17, 13)
        Me.Label15.TabIndex = 34
        Me.Label15.Text = "C:"
        '
        'txtmVBrixCoefB
        '
        Me.txtmVBrixCoefB.Location = New System.Drawing.Point(175, 25)
        Me.txtmVBrixCoefB.Name = "txtmVBrixCoefB"
        Me.txtmVBrixCoefB.ReadOnly = True
        Me.txtmVBrixCoefB.Size = New System.Drawing.Size(65, 20)
        Me.txtmVBrixCoefB.TabIndex = 33
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(154, 25)
        Me.Label14.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(17, 13)
        Me.Label14.TabIndex = 32
        Me.Label14.Text = "B:"
        '
        'txtmVBrixCoefA
        '
        Me.txtmVBrixCoefA.Location = New System.Drawing.Point(31, 25)
        Me.txtmVBrixCoefA.Name = "txtmVBrixCoefA"
        Me.txtmVBrixCoefA.ReadOnly = True
        Me.txtmVBrixCoefA.Size = New System.Drawing.Size(65, 20)
        Me.txtmVBrixCoefA.TabIndex = 31
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(10, 25)
        Me.Label10.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(17, 13)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "A:"
        '
        'GroupBox29
        '
        Me.GroupBox29.Controls.Add(Me.Label9)
        Me.GroupBox29.Controls.Add(Me.lblVFirmSerieCompTemp)
        Me.GroupBox29.Controls.Add(Me.Label8)
        Me.GroupBox29.Controls.Add(Me.lblFreqSerieCompTemp)
        Me.GroupBox29.Controls.Add(Me.Label3)
        Me.GroupBox29.Controls.Add(Me.Label4)
        Me.GroupBox29.Controls.Add(Me.Label6)
        Me.GroupBox29.Controls.Add(Me.Label7)
        Me.GroupBox29.Controls.Add(Me.lblNumSerieCompTemp)
        Me.GroupBox29.Controls.Add(Me.lblArqModeloCompTemp)
        Me.GroupBox29.Controls.Add(Me.lblArqHorarioCompTemp)
        Me.GroupBox29.Controls.Add(Me.lblArqDataCompTemp)
        Me.GroupBox29.Controls.Add(Me.txtArqCompTemp)
        Me.GroupBox29.Controls.Add(Me.cmdOpenFileCalibration)
        Me.GroupBox29.Location = New System.Drawing.Point(378, 12)
        Me.GroupBox29.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupBox29.Name = "GroupBox29"
        Me.GroupBox29.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBox29.Size = New System.Drawing.Size(397, 206)
        Me.GroupBox29.TabIndex = 49
        Me.GroupBox29.TabStop = False
        Me.GroupBox29.Text = "Parâmetros calibração do arquivo fábrica"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(5, 157)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(88, 13)
        Me.Label9.TabIndex = 27
        Me.Label9.Text = "Versão Firmware:"
        '
        'lblVFirmSerieCompTemp
        '
        Me.lblVFirmSerieCompTemp.AutoSize = True
        Me.lblVFirmSerieCompTemp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblVFirmSerieCompTemp.Location = New System.Drawing.Point(102, 157)
        Me.lblVFirmSerieCompTemp.Name = "lblVFirmSerieCompTemp"
        Me.lblVFirmSerieCompTemp.Size = New System.Drawing.Size(114, 15)
        Me.lblVFirmSerieCompTemp.TabIndex = 26
        Me.lblVFirmSerieCompTemp.Text = "                                   "
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(5, 177)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(63, 13)
        Me.Label8.TabIndex = 25
        Me.Label8.Text = "Frequencia:"
        '
        'lblFreqSerieCompTemp
        '
        Me.lblFreqSerieCompTemp.AutoSize = True
        Me.lblFreqSerieCompTemp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFreqSerieCompTemp.Location = New System.Drawing.Point(102, 177)
        Me.lblFreqSerieCompTemp.Name = "lblFreqSerieCompTemp"
        Me.lblFreqSerieCompTemp.Size = New System.Drawing.Size(114, 15)
        Me.lblFreqSerieCompTemp.TabIndex = 24
        Me.lblFreqSerieCompTemp.Text = "                                   "
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(5, 133)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(89, 13)
        Me.Label3.TabIndex = 23
        Me.Label3.Text = "Número de Série:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(5, 109)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(45, 13)
        Me.Label4.TabIndex = 22
        Me.Label4.Text = "Modelo:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(5, 85)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(44, 13)
        Me.Label6.TabIndex = 21
        Me.Label6.Text = "Horario:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(5, 63)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(33, 13)
        Me.Label7.TabIndex = 20
        Me.Label7.Text = "Data:"
        '
        'lblNumSerieCompTemp
        '
        Me.lblNumSerieCompTemp.AutoSize = True
        Me.lblNumSerieCompTemp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNumSerieCompTemp.Location = New System.Drawing.Point(102, 133)
        Me.lblNumSerieCompTemp.Name = "lblNumSerieCompTemp"
        Me.lblNumSerieCompTemp.Size = New System.Drawing.Size(114, 15)
        Me.lblNumSerieCompTemp.TabIndex = 19
        Me.lblNumSerieCompTemp.Text = "                                   "
        '
        'lblArqModeloCompTemp
        '
        Me.lblArqModeloCompTemp.AutoSize = True
        Me.lblArqModeloCompTemp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblArqModeloCompTemp.Location = New System.Drawing.Point(102, 109)
        Me.lblArqModeloCompTemp.Name = "lblArqModeloCompTemp"
        Me.lblArqModeloCompTemp.Size = New System.Drawing.Size(114, 15)
        Me.lblArqModeloCompTemp.TabIndex = 18
        Me.lblArqModeloCompTemp.Text = "                                   "
        '
        'lblArqHorarioCompTemp
        '
        Me.lblArqHorarioCompTemp.AutoSize = True
        Me.lblArqHorarioCompTemp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblArqHorarioCompTemp.Location = New System.Drawing.Point(102, 85)
        Me.lblArqHorarioCompTemp.Name = "lblArqHorarioCompTemp"
        Me.lblArqHorarioCompTemp.Size = New System.Drawing.Size(114, 15)
        Me.lblArqHorarioCompTemp.TabIndex = 17
        Me.lblArqHorarioCompTemp.Text = "                                   "
        '
        'lblArqDataCompTemp
        '
        Me.lblArqDataCompTemp.AutoSize = True
        Me.lblArqDataCompTemp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblArqDataCompTemp.Location = New System.Drawing.Point(102, 63)
        Me.lblArqDataCompTemp.Name = "lblArqDataCompTemp"
        Me.lblArqDataCompTemp.Size = New System.Drawing.Size(114, 15)
        Me.lblArqDataCompTemp.TabIndex = 16
        Me.lblArqDataCompTemp.Text = "                                   "
        '
        'txtArqCompTemp
        '
        Me.txtArqCompTemp.AcceptsReturn = True
        Me.txtArqCompTemp.Location = New System.Drawing.Point(5, 28)
        Me.txtArqCompTemp.Name = "txtArqCompTemp"
        Me.txtArqCompTemp.ReadOnly = True
        Me.txtArqCompTemp.Size = New System.Drawing.Size(320, 20)
        Me.txtArqCompTemp.TabIndex = 15
        '
        'cmdOpenFileCalibration
        '
        Me.cmdOpenFileCalibration.Location = New System.Drawing.Point(329, 28)
        Me.cmdOpenFileCalibration.Name = "cmdOpenFileCalibration"
        Me.cmdOpenFileCalibration.Size = New System.Drawing.Size(61, 20)
        Me.cmdOpenFileCalibration.TabIndex = 14
        Me.cmdOpenFileCalibration.Text = "Abrir"
        Me.cmdOpenFileCalibration.UseVisualStyleBackColor = True
        '
        'GroupBox22
        '
        Me.GroupBox22.Controls.Add(Me.GroupBox23)
        Me.GroupBox22.Controls.Add(Me.GroupBox24)
        Me.GroupBox22.Controls.Add(Me.GroupBox25)
        Me.GroupBox22.Controls.Add(Me.GroupBox27)
        Me.GroupBox22.Controls.Add(Me.GroupBox28)
        Me.GroupBox22.Location = New System.Drawing.Point(192, 12)
        Me.GroupBox22.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupBox22.Name = "GroupBox22"
        Me.GroupBox22.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBox22.Size = New System.Drawing.Size(182, 422)
        Me.GroupBox22.TabIndex = 48
        Me.GroupBox22.TabStop = False
        Me.GroupBox22.Text = "Parâmetros Faixa ate 35°C a 55°C"
        '
        'GroupBox23
        '
        Me.GroupBox23.Controls.Add(Me.nUDCoefCompTemp_F2_Media)
        Me.GroupBox23.Controls.Add(Me.txtCoefCompTemp_F2_Media)
        Me.GroupBox23.Controls.Add(Me.cmdReadCoefCompTemp_F2_Media)
        Me.GroupBox23.Controls.Add(Me.cmdWriteCoefCompTemp_F2_Media)
        Me.GroupBox23.Location = New System.Drawing.Point(13, 336)
        Me.GroupBox23.Name = "GroupBox23"
        Me.GroupBox23.Size = New System.Drawing.Size(155, 73)
        Me.GroupBox23.TabIndex = 35
        Me.GroupBox23.TabStop = False
        Me.GroupBox23.Text = "Coeficiente Média"
        '
        'nUDCoefCompTemp_F2_Media
        '
        Me.nUDCoefCompTemp_F2_Media.DecimalPlaces = 10
        Me.nUDCoefCompTemp_F2_Media.Location = New System.Drawing.Point(16, 46)
        Me.nUDCoefCompTemp_F2_Media.Maximum = New Decimal(New Integer() {100000000, 0, 0, 0})
        Me.nUDCoefCompTemp_F2_Media.Minimum = New Decimal(New Integer() {100000000, 0, 0, -2147483648})
        Me.nUDCoefCompTemp_F2_Media.Name = "nUDCoefCompTemp_F2_Media"
        Me.nUDCoefCompTemp_F2_Media.Size = New System.Drawing.Size(65, 20)
        Me.nUDCoefCompTemp_F2_Media.TabIndex = 28
        '
        'txtCoefCompTemp_F2_Media
        '
        Me.txtCoefCompTemp_F2_Media.Location = New System.Drawing.Point(16, 20)
        Me.txtCoefCompTemp_F2_Media.Name = "txtCoefCompTemp_F2_Media"
        Me.txtCoefCompTemp_F2_Media.ReadOnly = True
        Me.txtCoefCompTemp_F2_Media.Size = New System.Drawing.Size(65, 20)
        Me.txtCoefCompTemp_F2_Media.TabIndex = 30
        '
        'cmdReadCoefCompTemp_F2_Media
        '
        Me.cmdReadCoefCompTemp_F2_Media.Location = New System.Drawing.Point(91, 20)
        Me.cmdReadCoefCompTemp_F2_Media.Name = "cmdReadCoefCompTemp_F2_Media"
        Me.cmdReadCoefCompTemp_F2_Media.Size = New System.Drawing.Size(47, 20)
        Me.cmdReadCoefCompTemp_F2_Media.TabIndex = 29
        Me.cmdReadCoefCompTemp_F2_Media.Text = "Ler"
        Me.cmdReadCoefCompTemp_F2_Media.UseVisualStyleBackColor = True
        '
        'cmdWriteCoefCompTemp_F2_Media
        '
        Me.cmdWriteCoefCompTemp_F2_Media.Location = New System.Drawing.Point(91, 46)
        Me.cmdWriteCoefCompTemp_F2_Media.Name = "cmdWriteCoefCompTemp_F2_Media"
        Me.cmdWriteCoefCompTemp_F2_Media.Size = New System.Drawing.Size(47, 20)
        Me.cmdWriteCoefCompTemp_F2_Media.TabIndex = 28
        Me.cmdWriteCoefCompTemp_F2_Media.Text = "Enviar"
        Me.cmdWriteCoefCompTemp_F2_Media.UseVisualStyleBackColor = True
        '
        'GroupBox24
        '
        Me.GroupBox24.Controls.Add(Me.nUDCoefCompTemp_F2_D)
        Me.GroupBox24.Controls.Add(Me.txtCoefCompTemp_F2_D)
        Me.GroupBox24.Controls.Add(Me.cmdReadCoefCompTemp_F2_D)
        Me.GroupBox24.Controls.Add(Me.cmdWriteCoefCompTemp_F2_D)
        Me.GroupBox24.Location = New System.Drawing.Point(13, 257)
        Me.GroupBox24.Name = "GroupBox24"
        Me.GroupBox24.Size = New System.Drawing.Size(155, 73)
        Me.GroupBox24.TabIndex = 34
        Me.GroupBox24.TabStop = False
        Me.GroupBox24.Text = "Coeficiente D"
        '
        'nUDCoefCompTemp_F2_D
        '
        Me.nUDCoefCompTemp_F2_D.DecimalPlaces = 10
        Me.nUDCoefCompTemp_F2_D.Location = New System.Drawing.Point(16, 46)
        Me.nUDCoefCompTemp_F2_D.Maximum = New Decimal(New Integer() {100000000, 0, 0, 0})
        Me.nUDCoefCompTemp_F2_D.Minimum = New Decimal(New Integer() {100000000, 0, 0, -2147483648})
        Me.nUDCoefCompTemp_F2_D.Name = "nUDCoefCompTemp_F2_D"
        Me.nUDCoefCompTemp_F2_D.Size = New System.Drawing.Size(65, 20)
        Me.nUDCoefCompTemp_F2_D.TabIndex = 28
        '
        'txtCoefCompTemp_F2_D
        '
        Me.txtCoefCompTemp_F2_D.Location = New System.Drawing.Point(16, 20)
        Me.txtCoefCompTemp_F2_D.Name = "txtCoefCompTemp_F2_D"
        Me.txtCoefCompTemp_F2_D.ReadOnly = True
        Me.txtCoefCompTemp_F2_D.Size = New System.Drawing.Size(65, 20)
        Me.txtCoefCompTemp_F2_D.TabIndex = 30
        '
        'cmdReadCoefCompTemp_F2_D
        '
        Me.cmdReadCoefCompTemp_F2_D.Location = New System.Drawing.Point(91, 20)
        Me.cmdReadCoefCompTemp_F2_D.Name = "cmdReadCoefCompTemp_F2_D"
        Me.cmdReadCoefCompTemp_F2_D.Size = New System.Drawing.Size(47, 20)
        Me.cmdReadCoefCompTemp_F2_D.TabIndex = 29
        Me.cmdReadCoefCompTemp_F2_D.Text = "Ler"
        Me.cmdReadCoefCompTemp_F2_D.UseVisualStyleBackColor = True
        '
        'cmdWriteCoefCompTemp_F2_D
        '
        Me.cmdWriteCoefCompTemp_F2_D.Location = New System.Drawing.Point(91, 46)
        Me.cmdWriteCoefCompTemp_F2_D.Name = "cmdWriteCoefCompTemp_F2_D"
        Me.cmdWriteCoefCompTemp_F2_D.Size = New System.Drawing.Size(47, 20)
        Me.cmdWriteCoefCompTemp_F2_D.TabIndex = 28
        Me.cmdWriteCoefCompTemp_F2_D.Text = "Enviar"
        Me.cmdWriteCoefCompTemp_F2_D.UseVisualStyleBackColor = True
        '
        'GroupBox25
        '
        Me.GroupBox25.Controls.Add(Me.nUDCoefCompTemp_F2_C)
        Me.GroupBox25.Controls.Add(Me.txtCoefCompTemp_F2_C)
        Me.GroupBox25.Controls.Add(Me.cmdReadCoefCompTemp_F2_C)
        Me.GroupBox25.Controls.Add(Me.cmdWriteCoefCompTemp_F2_C)
        Me.GroupBox25.Location = New System.Drawing.Point(13, 177)
        Me.GroupBox25.Name = "GroupBox25"
        Me.GroupBox25.Size = New System.Drawing.Size(155, 73)
        Me.GroupBox25.TabIndex = 33
        Me.GroupBox25.TabStop = False
        Me.GroupBox25.Text = "Coeficiente C"
        '
        'nUDCoefCompTemp_F2_C
        '
        Me.nUDCoefCompTemp_F2_C.DecimalPlaces = 10
        Me.nUDCoefCompTemp_F2_C.Location = New System.Drawing.Point(16, 46)
        Me.nUDCoefCompTemp_F2_C.Maximum = New Decimal(New Integer() {100000000, 0, 0, 0})
        Me.nUDCoefCompTemp_F2_C.Minimum = New Decimal(New Integer() {100000000, 0, 0, -2147483648})
        Me.nUDCoefCompTemp_F2_C.Name = "nUDCoefCompTemp_F2_C"
        Me.nUDCoefCompTemp_F2_C.Size = New System.Drawing.Size(65, 20)
        Me.nUDCoefCompTemp_F2_C.TabIndex = 28
        '
        'txtCoefCompTemp_F2_C
        '
        Me.txtCoefCompTemp_F2_C.Location = New System.Drawing.Point(16, 20)
        Me.txtCoefCompTemp_F2_C.Name = "txtCoefCompTemp_F2_C"
        Me.txtCoefCompTemp_F2_C.ReadOnly = True
        Me.txtCoefCompTemp_F2_C.Size = New System.Drawing.Size(65, 20)
        Me.txtCoefCompTemp_F2_C.TabIndex = 30
        '
        'cmdReadCoefCompTemp_F2_C
        '
        Me.cmdReadCoefCompTemp_F2_C.Location = New System.Drawing.Point(91, 20)
        Me.cmdReadCoefCompTemp_F2_C.Name = "cmdReadCoefCompTemp_F2_C"
        Me.cmdReadCoefCompTemp_F2_C.Size = New System.Drawing.Size(47, 20)
        Me.cmdReadCoefCompTemp_F2_C.TabIndex = 29
        Me.cmdReadCoefCompTemp_F2_C.Text = "Ler"
        Me.cmdReadCoefCompTemp_F2_C.UseVisualStyleBackColor = True
        '
        'cmdWriteCoefCompTemp_F2_C
        '
        Me.cmdWriteCoefCompTemp_F2_C.Location = New System.Drawing.Point(91, 46)
        Me.cmdWriteCoefCompTemp_F2_C.Name = "cmdWriteCoefCompTemp_F2_C"
        Me.cmdWriteCoefCompTemp_F2_C.Size = New System.Drawing.Size(47, 20)
        Me.cmdWriteCoefCompTemp_F2_C.TabIndex = 28
        Me.cmdWriteCoefCompTemp_F2_C.Text = "Enviar"
        Me.cmdWriteCoefCompTemp_F2_C.UseVisualStyleBackColor = True
        '
        'GroupBox27
        '
        Me.GroupBox27.Controls.Add(Me.nUDCoefCompTemp_F2_B)
        Me.GroupBox27.Controls.Add(Me.txtCoefCompTemp_F2_B)
        Me.GroupBox27.Controls.Add(Me.cmdReadCoefCompTemp_F2_B)
        Me.GroupBox27.Controls.Add(Me.cmdWriteCoefCompTemp_F2_B)
        Me.GroupBox27.Location = New System.Drawing.Point(13, 98)
        Me.GroupBox27.Name = "GroupBox27"
        Me.GroupBox27.Size = New System.Drawing.Size(155, 73)
        Me.GroupBox27.TabIndex = 32
        Me.GroupBox27.TabStop = False
        Me.GroupBox27.Text = "Coeficiente B"
        '
        'nUDCoefCompTemp_F2_B
        '
        Me.nUDCoefCompTemp_F2_B.DecimalPlaces = 10
        Me.nUDCoefCompTemp_F2_B.Location = New System.Drawing.Point(16, 46)
        Me.nUDCoefCompTemp_F2_B.Maximum = New Decimal(New Integer() {100000000, 0, 0, 0})
        Me.nUDCoefCompTemp_F2_B.Minimum = New Decimal(New Integer() {100000000, 0, 0, -2147483648})
        Me.nUDCoefCompTemp_F2_B.Name = "nUDCoefCompTemp_F2_B"
        Me.nUDCoefCompTemp_F2_B.Size = New System.Drawing.Size(65, 20)
        Me.nUDCoefCompTemp_F2_B.TabIndex = 28
        '
        'txtCoefCompTemp_F2_B
        '
        Me.txtCoefCompTemp_F2_B.Location = New System.Drawing.Point(16, 20)
        Me.txtCoefCompTemp_F2_B.Name = "txtCoefCompTemp_F2_B"
        Me.txtCoefCompTemp_F2_B.ReadOnly = True
        Me.txtCoefCompTemp_F2_B.Size = New System.Drawing.Size(65, 20)
        Me.txtCoefCompTemp_F2_B.TabIndex = 30
        '
        'cmdReadCoefCompTemp_F2_B
        '
        Me.cmdReadCoefCompTemp_F2_B.Location = New System.Drawing.Point(91, 20)
        Me.cmdReadCoefCompTemp_F2_B.Name = "cmdReadCoefCompTemp_F2_B"
        Me.cmdReadCoefCompTemp_F2_B.Size = New System.Drawing.Size(47, 20)
        Me.cmdReadCoefCompTemp_F2_B.TabIndex = 29
        Me.cmdReadCoefCompTemp_F2_B.Text = "Ler"
        Me.cmdReadCoefCompTemp_F2_B.UseVisualStyleBackColor = True
        '
        'cmdWriteCoefCompTemp_F2_B
        '
        Me.cmdWriteCoefCompTemp_F2_B.Location = New System.Drawing.Point(91, 46)
        Me.cmdWriteCoefCompTemp_F2_B.Name = "cmdWriteCoefCompTemp_F2_B"
        Me.cmdWriteCoefCompTemp_F2_B.Size = New System.Drawing.Size(47, 20)
        Me.cmdWriteCoefCompTemp_F2_B.TabIndex = 28
        Me.cmdWriteCoefCompTemp_F2_B.Text = "Enviar"
        Me.cmdWriteCoefCompTemp_F2_B.UseVisualStyleBackColor = True
        '
        'GroupBox28
        '
        Me.GroupBox28.Controls.Add(Me.nUDCoefCompTemp_F2_A)
        Me.GroupBox28.Controls.Add(Me.txtCoefCompTemp_F2_A)
        Me.GroupBox28.Controls.Add(Me.cmdReadCoefCompTemp_F2_A)
        Me.GroupBox28.Controls.Add(Me.cmdWriteCoefCompTemp_F2_A)
        Me.GroupBox28.Location = New System.Drawing.Point(13, 18)
        Me.GroupBox28.Name = "GroupBox28"
        Me.GroupBox28.Size = New System.Drawing.Size(155, 73)
        Me.GroupBox28.TabIndex = 31
        Me.GroupBox28.TabStop = False
        Me.GroupBox28.Text = "Coeficiente A"
        '
        'nUDCoefCompTemp_F2_A
        '
        Me.nUDCoefCompTemp_F2_A.DecimalPlaces = 10
        Me.nUDCoefCompTemp_F2_A.Location = New System.Drawing.Point(16, 46)
        Me.nUDCoefCompTemp_F2_A.Maximum = New Decimal(New Integer() {100000000, 0, 0, 0})
        Me.nUDCoefCompTemp_F2_A.Minimum = New Decimal(New Integer() {100000000, 0, 0, -2147483648})
        Me.nUDCoefCompTemp_F2_A.Name = "nUDCoefCompTemp_F2_A"
        Me.nUDCoefCompTemp_F2_A.Size = New System.Drawing.Size(65, 20)
        Me.nUDCoefCompTemp_F2_A.TabIndex = 28
        '
        'txtCoefCompTemp_F2_A
        '
        Me.txtCoefCompTemp_F2_A.Location = New System.Drawing.Point(16, 20)
        Me.txtCoefCompTemp_F2_A.Name = "txtCoefCompTemp_F2_A"
        Me.txtCoefCompTemp_F2_A.ReadOnly = True
        Me.txtCoefCompTemp_F2_A.Size = New System.Drawing.Size(65, 20)
        Me.txtCoefCompTemp_F2_A.TabIndex = 30
        '
        'cmdReadCoefCompTemp_F2_A
        '
        Me.cmdReadCoefCompTemp_F2_A.Location = New System.Drawing.Point(91, 20)
        Me.cmdReadCoefCompTemp_F2_A.Name = "cmdReadCoefCompTemp_F2_A"
        Me.cmdReadCoefCompTemp_F2_A.Size = New System.Drawing.Size(47, 20)
        Me.cmdReadCoefCompTemp_F2_A.TabIndex = 29
        Me.cmdReadCoefCompTemp_F2_A.Text = "Ler"
        Me.cmdReadCoefCompTemp_F2_A.UseVisualStyleBackColor = True
        '
        'cmdWriteCoefCompTemp_F2_A
        '
        Me.cmdWriteCoefCompTemp_F2_A.Location = New System.Drawing.Point(91, 46)
        Me.cmdWriteCoefCompTemp_F2_A.Name = "cmdWriteCoefCompTemp_F2_A"
        Me.cmdWriteCoefCompTemp_F2_A.Size = New System.Drawing.Size(47, 20)
        Me.cmdWriteCoefCompTemp_F2_A.TabIndex = 28
        Me.cmdWriteCoefCompTemp_F2_A.Text = "Enviar"
        Me.cmdWriteCoefCompTemp_F2_A.UseVisualStyleBackColor = True
        '
        'GroupBox16
        '
        Me.GroupBox16.Controls.Add(Me.GroupBox21)
        Me.GroupBox16.Controls.Add(Me.GroupBox20)
        Me.GroupBox16.Controls.Add(Me.GroupBox19)
        Me.GroupBox16.Controls.Add(Me.GroupBox18)
        Me.GroupBox16.Controls.Add(Me.GroupBox17)
        Me.GroupBox16.Location = New System.Drawing.Point(-2, 12)
        Me.GroupBox16.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBox16.Size = New System.Drawing.Size(182, 422)
        Me.GroupBox16.TabIndex = 46
        Me.GroupBox16.TabStop = False
        Me.GroupBox16.Text = "Parâmetros Faixa ate 35°C"
        '
        'GroupBox21
        '
        Me.GroupBox21.Controls.Add(Me.nUDCoefCompTemp_F1_Media)
        Me.GroupBox21.Controls.Add(Me.txtCoefCompTemp_F1_Media)
        Me.GroupBox21.Controls.Add(Me.cmdReadCoefCompTemp_F1_Media)
        Me.GroupBox21.Controls.Add(Me.cmdWriteCoefCompTemp_F1_Media)
        Me.GroupBox21.Location = New System.Drawing.Point(13, 336)
        Me.GroupBox21.Name = "GroupBox21"
        Me.GroupBox21.Size = New System.Drawing.Size(155, 73)
        Me.GroupBox21.TabIndex = 35
        Me.GroupBox21.TabStop = False
        Me.GroupBox21.Text = "Coeficiente Média"
        '
        'nUDCoefCompTemp_F1_Media
        '
        Me.nUDCoefCompTemp_F1_Media.DecimalPlaces = 10
        Me.nUDCoefCompTemp_F1_Media.Location = New System.Drawing.Point(16, 46)
        Me.nUDCoefCompTemp_F1_Media.Maximum = New Decimal(New Integer() {100000000, 0, 0, 0})
        Me.nUDCoefCompTemp_F1_Media.Minimum = New Decimal(New Integer() {100000000, 0, 0, -2147483648})
        Me.nUDCoefCompTemp_F1_Media.Name = "nUDCoefCompTemp_F1_Media"
        Me.nUDCoefCompTemp_F1_Media.Size = New System.Drawing.Size(65, 20)
        Me.nUDCoefCompTemp_F1_Media.TabIndex = 28
        '
        'txtCoefCompTemp_F1_Media
        '
        Me.txtCoefCompTemp_F1_Media.Location = New System.Drawing.Point(16, 20)
        Me.txtCoefCompTemp_F1_Media.Name = "txtCoefCompTemp_F1_Media"
        Me.txtCoefCompTemp_F1_Media.ReadOnly = True
        Me.txtCoefCompTemp_F1_Media.Size = New System.Drawing.Size(65, 20)
        Me.txtCoefCompTemp_F1_Media.TabIndex = 30
        '
        'cmdReadCoefCompTemp_F1_Media
        '
        Me.cmdReadCoefCompTemp_F1_Media.Location = New System.Drawing.Point(91, 20)
        Me.cmdReadCoefCompTemp_F1_Media.Name = "cmdReadCoefCompTemp_F1_Media"
        Me.cmdReadCoefCompTemp_F1_Media.Size = New System.Drawing.Size(47, 20)
        Me.cmdReadCoefCompTemp_F1_Media.TabIndex = 29
        Me.cmdReadCoefCompTemp_F1_Media.Text = "Ler"
        Me.cmdReadCoefCompTemp_F1_Media.UseVisualStyleBackColor = True
        '
        'cmdWriteCoefCompTemp_F1_Media
        '
        Me.cmdWriteCoefCompTemp_F1_Media.Location = New System.Drawing.Point(91, 46)
        Me.cmdWriteCoefCompTemp_F1_Media.Name = "cmdWriteCoefCompTemp_F1_Media"
        Me.cmdWriteCoefCompTemp_F1_Media.Size = New System.Drawing.Size(47, 20)
        Me.cmdWriteCoefCompTemp_F1_Media.TabIndex = 28
        Me.cmdWriteCoefCompTemp_F1_Media.Text = "Enviar"
        Me.cmdWriteCoefCompTemp_F1_Media.UseVisualStyleBackColor = True
        '
        'GroupBox20
        '
        Me.GroupBox20.Controls.Add(Me.nUDCoefCompTemp_F1_D)
        Me.GroupBox20.Controls.Add(Me.txtCoefCompTemp_F1_D)
        Me.GroupBox20.Controls.Add(Me.cmdReadCoefCompTemp_F1_D)
        Me.GroupBox20.Controls.Add(Me.cmdWriteCoefCompTemp_F1_D)
        Me.GroupBox20.Location = New System.Drawing.Point(13, 257)
        Me.GroupBox20.Name = "GroupBox20"
        Me.GroupBox20.Size = New System.Drawing.Size(155, 73)
        Me.GroupBox20.TabIndex = 34
        Me.GroupBox20.TabStop = False
        Me.GroupBox20.Text = "Coeficiente D"
        '
        'nUDCoefCompTemp_F1_D
        '
        Me.nUDCoefCompTemp_F1_D.DecimalPlaces = 10
        Me.nUDCoefCompTemp_F1_D.Location = New System.Drawing.Point(16, 46)
        Me.nUDCoefCompTemp_F1_D.Maximum = New Decimal(New Integer() {100000000, 0, 0, 0})
        Me.nUDCoefCompTemp_F1_D.Minimum = New Decimal(New Integer() {100000000, 0, 0, -2147483648})
        Me.nUDCoefCompTemp_F1_D.Name = "nUDCoefCompTemp_F1_D"
        Me.nUDCoefCompTemp_F1_D.Size = New System.Drawing.Size(65, 20)
        Me.nUDCoefCompTemp_F1_D.TabIndex = 28
        '
        'txtCoefCompTemp_F1_D
        '
        Me.txtCoefCompTemp_F1_D.Location = New System.Drawing.Point(16, 20)
        Me.txtCoefCompTemp_F1_D.Name = "txtCoefCompTemp_F1_D"
        Me.txtCoefCompTemp_F1_D.ReadOnly = True
        Me.txtCoefCompTemp_F1_D.Size = New System.Drawing.Size(65, 20)
        Me.txtCoefCompTemp_F1_D.TabIndex = 30
        '
        'cmdReadCoefCompTemp_F1_D
        '
        Me.cmdReadCoefCompTemp_F1_D.Location = New System.Drawing.Point(91, 20)
        Me.cmdReadCoefCompTemp_F1_D.Name = "cmdReadCoefCompTemp_F1_D"
        Me.cmdReadCoefCompTemp_F1_D.Size = New System.Drawing.Size(47, 20)
        Me.cmdReadCoefCompTemp_F1_D.TabIndex = 29
        Me.cmdReadCoefCompTemp_F1_D.Text = "Ler"
        Me.cmdReadCoefCompTemp_F1_D.UseVisualStyleBackColor = True
        '
        'cmdWriteCoefCompTemp_F1_D
        '
        Me.cmdWriteCoefCompTemp_F1_D.Location = New System.Drawing.Point(91, 46)
        Me.cmdWriteCoefCompTemp_F1_D.Name = "cmdWriteCoefCompTemp_F1_D"
        Me.cmdWriteCoefCompTemp_F1_D.Size = New System.Drawing.Size(47, 20)
        Me.cmdWriteCoefCompTemp_F1_D.TabIndex = 28
        Me.cmdWriteCoefCompTemp_F1_D.Text = "Enviar"
        Me.cmdWriteCoefCompTemp_F1_D.UseVisualStyleBackColor = True
        '
        'GroupBox19
        '
        Me.GroupBox19.Controls.Add(Me.nUDCoefCompTemp_F1_C)
        Me.GroupBox19.Controls.Add(Me.txtCoefCompTemp_F1_C)
        Me.GroupBox19.Controls.Add(Me.cmdReadCoefCompTemp_F1_C)
        Me.GroupBox19.Controls.Add(Me.cmdWriteCoefCompTemp_F1_C)
        Me.GroupBox19.Location = New System.Drawing.Point(13, 177)
        Me.GroupBox19.Name = "GroupBox19"
        Me.GroupBox19.Size = New System.Drawing.Size(155, 73)
        Me.GroupBox19.TabIndex = 33
        Me.GroupBox19.TabStop = False
        Me.GroupBox19.Text = "Coeficiente C"
        '
        'nUDCoefCompTemp_F1_C
        '
        Me.nUDCoefCompTemp_F1_C.DecimalPlaces = 10
        Me.nUDCoefCompTemp_F1_C.Location = New System.Drawing.Point(16, 46)
        Me.nUDCoefCompTemp_F1_C.Maximum = New Decimal(New Integer() {100000000, 0, 0, 0})
        Me.nUDCoefCompTemp_F1_C.Minimum = New Decimal(New Integer() {100000000, 0, 0, -2147483648})
        Me.nUDCoefCompTemp_F1_C.Name = "nUDCoefCompTemp_F1_C"
        Me.nUDCoefCompTemp_F1_C.Size = New System.Drawing.Size(65, 20)
        Me.nUDCoefCompTemp_F1_C.TabIndex = 28
        '
        'txtCoefCompTemp_F1_C
        '
        Me.txtCoefCompTemp_F1_C.Location = New System.Drawing.Point(16, 20)
        Me.txtCoefCompTemp_F1_C.Name = "txtCoefCompTemp_F1_C"
        Me.txtCoefCompTemp_F1_C.ReadOnly = True
        Me.txtCoefCompTemp_F1_C.Size = New System.Drawing.Size(65, 20)
        Me.txtCoefCompTemp_F1_C.TabIndex = 30
        '
        'cmdReadCoefCompTemp_F1_C
        '
        Me.cmdReadCoefCompTemp_F1_C.Location = New System.Drawing.Point(91, 20)
        Me.cmdReadCoefCompTemp_F1_C.Name = "cmdReadCoefCompTemp_F1_C"
        Me.cmdReadCoefCompTemp_F1_C.Size = New System.Drawing.Size(47, 20)
        Me.cmdReadCoefCompTemp_F1_C.TabIndex = 29
        Me.cmdReadCoefCompTemp_F1_C.Text = "Ler"
        Me.cmdReadCoefCompTemp_F1_C.UseVisualStyleBackColor = True
        '
        'cmdWriteCoefCompTemp_F1_C
        '
        Me.cmdWriteCoefCompTemp_F1_C.Location = New System.Drawing.Point(91, 46)
        Me.cmdWriteCoefCompTemp_F1_C.Name = "cmdWriteCoefCompTemp_F1_C"
        Me.cmdWriteCoefCompTemp_F1_C.Size = New System.Drawing.Size(47, 20)
        Me.cmdWriteCoefCompTemp_F1_C.TabIndex = 28
        Me.cmdWriteCoefCompTemp_F1_C.Text = "Enviar"
        Me.cmdWriteCoefCompTemp_F1_C.UseVisualStyleBackColor = True
        '
        'GroupBox18
        '
        Me.GroupBox18.Controls.Add(Me.nUDCoefCompTemp_F1_B)
        Me.GroupBox18.Controls.Add(Me.txtCoefCompTemp_F1_B)
        Me.GroupBox18.Controls.Add(Me.cmdReadCoefCompTemp_F1_B)
        Me.GroupBox18.Controls.Add(Me.cmdWriteCoefCompTemp_F1_B)
        Me.GroupBox18.Location = New System.Drawing.Point(13, 98)
        Me.GroupBox18.Name = "GroupBox18"
        Me.GroupBox18.Size = New System.Drawing.Size(155, 73)
        Me.GroupBox18.TabIndex = 32
        Me.GroupBox18.TabStop = False
        Me.GroupBox18.Text = "Coeficiente B"
        '
        'nUDCoefCompTemp_F1_B
        '
        Me.nUDCoefCompTemp_F1_B.DecimalPlaces = 10
        Me.nUDCoefCompTemp_F1_B.Location = New System.Drawing.Point(16, 46)
        Me.nUDCoefCompTemp_F1_B.Maximum = New Decimal(New Integer() {100000000, 0, 0, 0})
        Me.nUDCoefCompTemp_F1_B.Minimum = New Decimal(New Integer() {100000000, 0, 0, -2147483648})
        Me.nUDCoefCompTemp_F1_B.Name = "nUDCoefCompTemp_F1_B"
        Me.nUDCoefCompTemp_F1_B.Size = New System.Drawing.Size(65, 20)
        Me.nUDCoefCompTemp_F1_B.TabIndex = 28
        '
        'txtCoefCompTemp_F1_B
        '
        Me.txtCoefCompTemp_F1_B.Location = New System.Drawing.Point(16, 20)
        Me.txtCoefCompTemp_F1_B.Name = "txtCoefCompTemp_F1_B"
        Me.txtCoefCompTemp_F1_B.ReadOnly = True
        Me.txtCoefCompTemp_F1_B.Size = New System.Drawing.Size(65, 20)
        Me.txtCoefCompTemp_F1_B.TabIndex = 30
        '
        'cmdReadCoefCompTemp_F1_B
        '
        Me.cmdReadCoefCompTemp_F1_B.Location = New System.Drawing.Point(91, 20)
        Me.cmdReadCoefCompTemp_F1_B.Name = "cmdReadCoefCompTemp_F1_B"
        Me.cmdReadCoefCompTemp_F1_B.Size = New System.Drawing.Size(47, 20)
        Me.cmdReadCoefCompTemp_F1_B.TabIndex = 29
        Me.cmdReadCoefCompTemp_F1_B.Text = "Ler"
        Me.cmdReadCoefCompTemp_F1_B.UseVisualStyleBackColor = True
        '
        'cmdWriteCoefCompTemp_F1_B
        '
        Me.cmdWriteCoefCompTemp_F1_B.Location = New System.Drawing.Point(91, 46)
        Me.cmdWriteCoefCompTemp_F1_B.Name = "cmdWriteCoefCompTemp_F1_B"
        Me.cmdWriteCoefCompTemp_F1_B.Size = New System.Drawing.Size(47, 20)
        Me.cmdWriteCoefCompTemp_F1_B.TabIndex = 28
        Me.cmdWriteCoefCompTemp_F1_B.Text = "Enviar"
        Me.cmdWriteCoefCompTemp_F1_B.UseVisualStyleBackColor = True
        '
        'GroupBox17
        '
        Me.GroupBox17.Controls.Add(Me.nUDCoefCompTemp_F1_A)
        Me.GroupBox17.Controls.Add(Me.txtCoefCompTemp_F1_A)
        Me.GroupBox17.Controls.Add(Me.cmdReadCoefCompTemp_F1_A)
        Me.GroupBox17.Controls.Add(Me.cmdWriteCoefCompTemp_F1_A)
        Me.GroupBox17.Location = New System.Drawing.Point(13, 18)
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.Size = New System.Drawing.Size(155, 73)
        Me.GroupBox17.TabIndex = 31
        Me.GroupBox17.TabStop = False
        Me.GroupBox17.Text = "Coeficiente A"
        '
        'nUDCoefCompTemp_F1_A
        '
        Me.nUDCoefCompTemp_F1_A.DecimalPlaces = 10
        Me.nUDCoefCompTemp_F1_A.Location = New System.Drawing.Point(16, 46)
        Me.nUDCoefCompTemp_F1_A.Maximum = New Decimal(New Integer() {100000000, 0, 0, 0})
        Me.nUDCoefCompTemp_F1_A.Minimum = New Decimal(New Integer() {100000000, 0, 0, -2147483648})
        Me.nUDCoefCompTemp_F1_A.Name = "nUDCoefCompTemp_F1_A"
        Me.nUDCoefCompTemp_F1_A.Size = New System.Drawing.Size(65, 20)
        Me.nUDCoefCompTemp_F1_A.TabIndex = 28
        '
        'txtCoefCompTemp_F1_A
        '
        Me.txtCoefCompTemp_F1_A.Location = New System.Drawing.Point(16, 20)
        Me.txtCoefCompTemp_F1_A.Name = "txtCoefCompTemp_F1_A"
        Me.txtCoefCompTemp_F1_A.ReadOnly = True
        Me.txtCoefCompTemp_F1_A.Size = New System.Drawing.Size(65, 20)
        Me.txtCoefCompTemp_F1_A.TabIndex = 30
        '
        'cmdReadCoefCompTemp_F1_A
        '
        Me.cmdReadCoefCompTemp_F1_A.Location = New System.Drawing.Point(91, 20)
        Me.cmdReadCoefCompTemp_F1_A.Name = "cmdReadCoefCompTemp_F1_A"
        Me.cmdReadCoefCompTemp_F1_A.Size = New System.Drawing.Size(47, 20)
        Me.cmdReadCoefCompTemp_F1_A.TabIndex = 29
        Me.cmdReadCoefCompTemp_F1_A.Text = "Ler"
        Me.cmdReadCoefCompTemp_F1_A.UseVisualStyleBackColor = True
        '
        'cmdWriteCoefCompTemp_F1_A
        '
        Me.cmdWriteCoefCompTemp_F1_A.Location = New System.Drawing.Point(91, 46)
        Me.cmdWriteCoefCompTemp_F1_A.Name = "cmdWriteCoefCompTemp_F1_A"
        Me.cmdWriteCoefCompTemp_F1_A.Size = New System.Drawing.Size(47, 20)
        Me.cmdWriteCoefCompTemp_F1_A.TabIndex = 28
        Me.cmdWriteCoefCompTemp_F1_A.Text = "Enviar"
        Me.cmdWriteCoefCompTemp_F1_A.UseVisualStyleBackColor = True
        '
        'tabTempCompManual
        '
        Me.tabTempCompManual.Controls.Add(Me.lblTempCompAviso)
        Me.tabTempCompManual.Controls.Add(Me.GroupBox31)
        Me.tabTempCompManual.Controls.Add(Me.gbCoefCompTemp_1)
        Me.tabTempCompManual.Controls.Add(Me.gbTempReferencia)
        Me.tabTempCompManual.Location = New System.Drawing.Point(4, 22)
        Me.tabTempCompManual.Margin = New System.Windows.Forms.Padding(2)
        Me.tabTempCompManual.Name = "tabTempCompManual"
        Me.tabTempCompManual.Padding = New System.Windows.Forms.Padding(2)
        Me.tabTempCompManual.Size = New System.Drawing.Size(771, 443)
        Me.tabTempCompManual.TabIndex = 1
        Me.tabTempCompManual.Text = "Temperatura Compensação Manual"
        Me.tabTempCompManual.UseVisualStyleBackColor = True
        '
        'GroupBox31
        '
        Me.GroupBox31.Controls.Add(Me.txtDEFMonitTempManual)
        Me.GroupBox31.Controls.Add(Me.LabelControl5)
        Me.GroupBox31.Controls.Add(Me.txtATENMonitTempManual)
        Me.GroupBox31.Controls.Add(Me.LabelControl3)
        Me.GroupBox31.Controls.Add(Me.txtBrixMonitTempManual)
        Me.GroupBox31.Controls.Add(Me.LabelControl4)
        Me.GroupBox31.Location = New System.Drawing.Point(371, 19)
        Me.GroupBox31.Name = "GroupBox31"
        Me.GroupBox31.Size = New System.Drawing.Size(169, 107)
        Me.GroupBox31.TabIndex = 106
        Me.GroupBox31.TabStop = False
        Me.GroupBox31.Text = "Monitoração"
        '
        'txtDEFMonitTempManual
        '
        Me.txtDEFMonitTempManual.AcceptsReturn = True
        Me.txtDEFMonitTempManual.Location = New System.Drawing.Point(75, 44)
        Me.txtDEFMonitTempManual.Name = "txtDEFMonitTempManual"
        Me.txtDEFMonitTempManual.ReadOnly = True
        Me.txtDEFMonitTempManual.Size = New System.Drawing.Size(77, 20)
        Me.txtDEFMonitTempManual.TabIndex = 106
        '
        'LabelControl5
        '
        Me.LabelControl5.Location = New System.Drawing.Point(10, 49)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(60, 13)
        Me.LabelControl5.TabIndex = 105
        Me.LabelControl5.Text = "DEFASAGEM"
        '
        'txtATENMonitTempManual
        '
        Me.txtATENMonitTempManual.AcceptsReturn = True
        Me.txtATENMonitTempManual.Location = New System.Drawing.Point(75, 72)
        Me.txtATENMonitTempManual.Name = "txtATENMonitTempManual"
        Me.txtATENMonitTempManual.ReadOnly = True
        Me.txtATENMonitTempManual.Size = New System.Drawing.Size(77, 20)
        Me.txtATENMonitTempManual.TabIndex = 104
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(10, 76)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(62, 13)
        Me.LabelControl3.TabIndex = 103
        Me.LabelControl3.Text = "ATENUAÇÂO"
        '
        'txtBrixMonitTempManual
        '
        Me.txtBrixMonitTempManual.AcceptsReturn = True
        Me.txtBrixMonitTempManual.Location = New System.Drawing.Point(75, 16)
        Me.txtBrixMonitTempManual.Name = "txtBrixMonitTempManual"
        Me.txtBrixMonitTempManual.ReadOnly = True
        Me.txtBrixMonitTempManual.Size = New System.Drawing.Size(77, 20)
        Me.txtBrixMonitTempManual.TabIndex = 102
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(10, 19)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(23, 13)
        Me.LabelControl4.TabIndex = 101
        Me.LabelControl4.Text = "BRIX"
        '
        'gbCoefCompTemp_1
        '
        Me.gbCoefCompTemp_1.Controls.Add(Me.Label2)
        Me.gbCoefCompTemp_1.Controls.Add(Me.nUDCoefCompTemp_1)
        Me.gbCoefCompTemp_1.Controls.Add(Me.txtCoefCompTemp_1)
        Me.gbCoefCompTemp_1.Controls.Add(Me.cmdReadCoefCompTemp_1)
        Me.gbCoefCompTemp_1.Controls.Add(Me.cmdWriteCoefCompTemp_1)
        Me.gbCoefCompTemp_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.gbCoefCompTemp_1.Location = New System.Drawing.Point(19, 18)
        Me.gbCoefCompTemp_1.Name = "gbCoefCompTemp_1"
        Me.gbCoefCompTemp_1.Size = New System.Drawing.Size(161, 136)
        Me.gbCoefCompTemp_1.TabIndex = 14
        Me.gbCoefCompTemp_1.TabStop = False
        Me.gbCoefCompTemp_1.Text = "Coeficiente Comp Temp 1"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 112)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(143, 13)
        Me.Label2.TabIndex = 31
        Me.Label2.Text = "Enviar formato normal X,XXX"
        '
        'nUDCoefCompTemp_1
        '
        Me.nUDCoefCompTemp_1.DecimalPlaces = 3
        Me.nUDCoefCompTemp_1.Location = New System.Drawing.Point(16, 68)
        Me.nUDCoefCompTemp_1.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUDCoefCompTemp_1.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUDCoefCompTemp_1.Name = "nUDCoefCompTemp_1"
        Me.nUDCoefCompTemp_1.Size = New System.Drawing.Size(65, 20)
        Me.nUDCoefCompTemp_1.TabIndex = 28
        '
        'txtCoefCompTemp_1
        '
        Me.txtCoefCompTemp_1.Location = New System.Drawing.Point(16, 28)
        Me.txtCoefCompTemp_1.Name = "txtCoefCompTemp_1"
        Me.txtCoefCompTemp_1.ReadOnly = True
        Me.txtCoefCompTemp_1.Size = New System.Drawing.Size(65, 20)
        Me.txtCoefCompTemp_1.TabIndex = 30
        '
        'cmdReadCoefCompTemp_1
        '
        Me.cmdReadCoefCompTemp_1.Location = New System.Drawing.Point(91, 28)
        Me.cmdReadCoefCompTemp_1.Name = "cmdReadCoefCompTemp_1"
        Me.cmdReadCoefCompTemp_1.Size = New System.Drawing.Size(47, 20)
        Me.cmdReadCoefCompTemp_1.TabIndex = 29
        Me.cmdReadCoefCompTemp_1.Text = "Ler"
        Me.cmdReadCoefCompTemp_1.UseVisualStyleBackColor = True
        '
        'cmdWriteCoefCompTemp_1
        '
        Me.cmdWriteCoefCompTemp_1.Location = New System.Drawing.Point(91, 68)
        Me.cmdWriteCoefCompTemp_1.Name = "cmdWriteCoefCompTemp_1"
        Me.cmdWriteCoefCompTemp_1.Size = New System.Drawing.Size(47, 20)
        Me.cmdWriteCoefCompTemp_1.TabIndex = 28
        Me.cmdWriteCoefCompTemp_1.Text = "Enviar"
        Me.cmdWriteCoefCompTemp_1.UseVisualStyleBackColor = True
        '
        'gbTempReferencia
        '
        Me.gbTempReferencia.Controls.Add(Me.nUDSendTempRef)
        Me.gbTempReferencia.Controls.Add(Me.txtTempReadRef)
        Me.gbTempReferencia.Controls.Add(Me.cmdReadTempRef)
        Me.gbTempReferencia.Controls.Add(Me.cmdSendTempReferencia)
        Me.gbTempReferencia.ForeColor = System.Drawing.SystemColors.ControlText
        Me.gbTempReferencia.Location = New System.Drawing.Point(197, 18)
        Me.gbTempReferencia.Name = "gbTempReferencia"
        Me.gbTempReferencia.Size = New System.Drawing.Size(155, 108)
        Me.gbTempReferencia.TabIndex = 13
        Me.gbTempReferencia.TabStop = False
        Me.gbTempReferencia.Text = "Temperatura Referência"
        '
        'nUDSendTempRef
        '
        Me.nUDSendTempRef.Location = New System.Drawing.Point(16, 68)
        Me.nUDSendTempRef.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUDSendTempRef.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUDSendTempRef.Name = "nUDSendTempRef"
        Me.nUDSendTempRef.Size = New System.Drawing.Size(65, 20)
        Me.nUDSendTempRef.TabIndex = 28
        '
        'txtTempReadRef
        '
        Me.txtTempReadRef.Location = New System.Drawing.Point(16, 28)
        Me.txtTempReadRef.Name = "txtTempReadRef"
        Me.txtTempReadRef.ReadOnly = True
        Me.txtTempReadRef.Size = New System.Drawing.Size(65, 20)
        Me.txtTempReadRef.TabIndex = 30
        '
        'cmdReadTempRef
        '
        Me.cmdReadTempRef.Location = New System.Drawing.Point(91, 28)
        Me.cmdReadTempRef.Name = "cmdReadTempRef"
        Me.cmdReadTempRef.Size = New System.Drawing.Size(47, 20)
        Me.cmdReadTempRef.TabIndex = 29
        Me.cmdReadTempRef.Text = "Ler"
        Me.cmdReadTempRef.UseVisualStyleBackColor = True
        '
        'cmdSendTempReferencia
        '
        Me.cmdSendTempReferencia.Location = New System.Drawing.Point(91, 68)
        Me.cmdSendTempReferencia.Name = "cmdSendTempReferencia"
        Me.cmdSendTempReferencia.Size = New System.Drawing.Size(47, 20)
        Me.cmdSendTempReferencia.TabIndex = 28
        Me.cmdSendTempReferencia.Text = "Enviar"
        Me.cmdSendTempReferencia.UseVisualStyleBackColor = True
        '
        'tabFrequencia
        '
        Me.tabFrequencia.Controls.Add(Me.GroupBox13)
        Me.tabFrequencia.Controls.Add(Me.GroupBox8)
        Me.tabFrequencia.Location = New System.Drawing.Point(4, 22)
        Me.tabFrequencia.Margin = New System.Windows.Forms.Padding(2)
        Me.tabFrequencia.Name = "tabFrequencia"
        Me.tabFrequencia.Padding = New System.Windows.Forms.Padding(2)
        Me.tabFrequencia.Size = New System.Drawing.Size(794, 475)
        Me.tabFrequencia.TabIndex = 8
        Me.tabFrequencia.Text = "Frequencia"
        Me.tabFrequencia.UseVisualStyleBackColor = True
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.GroupBox14)
        Me.GroupBox13.Controls.Add(Me.GroupBox15)
        Me.GroupBox13.ForeColor = System.Drawing.Color.Red
        Me.GroupBox13.Location = New System.Drawing.Point(250, 19)
        Me.GroupBox13.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBox13.Size = New System.Drawing.Size(209, 258)
        Me.GroupBox13.TabIndex = 2
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "Atenuação"
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.txt_Ler_Aten_RF2)
        Me.GroupBox14.Controls.Add(Me.cmdLER_Aten_RF2)
        Me.GroupBox14.Controls.Add(Me.cmdEnviar_Aten_RF2)
        Me.GroupBox14.Controls.Add(Me.nUD_Aten_RF2)
        Me.GroupBox14.Location = New System.Drawing.Point(16, 143)
        Me.GroupBox14.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBox14.Size = New System.Drawing.Size(176, 92)
        Me.GroupBox14.TabIndex = 1
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "RF2 (MHz)"
        '
        'txt_Ler_Aten_RF2
        '
        Me.txt_Ler_Aten_RF2.Location = New System.Drawing.Point(78, 63)
        Me.txt_Ler_Aten_RF2.Name = "txt_Ler_Aten_RF2"
        Me.txt_Ler_Aten_RF2.ReadOnly = True
        Me.txt_Ler_Aten_RF2.Size = New System.Drawing.Size(78, 20)
        Me.txt_Ler_Aten_RF2.TabIndex = 36
        '
        'cmdLER_Aten_RF2
        '
        Me.cmdLER_Aten_RF2.Location = New System.Drawing.Point(11, 60)
        Me.cmdLER_Aten_RF2.Name = "cmdLER_Aten_RF2"
        Me.cmdLER_Aten_RF2.Size = New System.Drawing.Size(51, 20)
        Me.cmdLER_Aten_RF2.TabIndex = 35
        Me.cmdLER_Aten_RF2.Text = "Ler"
        Me.cmdLER_Aten_RF2.UseVisualStyleBackColor = True
        '
        'cmdEnviar_Aten_RF2
        '
        Me.cmdEnviar_Aten_RF2.Location = New System.Drawing.Point(11, 23)
        Me.cmdEnviar_Aten_RF2.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdEnviar_Aten_RF2.Name = "cmdEnviar_Aten_RF2"
        Me.cmdEnviar_Aten_RF2.Size = New System.Drawing.Size(51, 22)
        Me.cmdEnviar_Aten_RF2.TabIndex = 0
        Me.cmdEnviar_Aten_RF2.Text = "Enviar"
        Me.cmdEnviar_Aten_RF2.UseVisualStyleBackColor = True
        '
        'nUD_Aten_RF2
        '
        Me.nUD_Aten_RF2.Location = New System.Drawing.Point(78, 25)
        Me.nUD_Aten_RF2.Margin = New System.Windows.Forms.Padding(2)
        Me.nUD_Aten_RF2.Maximum = New Decimal(New Integer() {2500, 0, 0, 0})
        Me.nUD_Aten_RF2.Minimum = New Decimal(New Integer() {1900, 0, 0, 0})
        Me.nUD_Aten_RF2.Name = "nUD_Aten_RF2"
        Me.nUD_Aten_RF2.Size = New System.Drawing.Size(76, 20)
        Me.nUD_Aten_RF2.TabIndex = 0
        Me.nUD_Aten_RF2.Value = New Decimal(New Integer() {2200, 0, 0, 0})
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.txt_Ler_Aten_RF1)
        Me.GroupBox15.Controls.Add(Me.cmdLER_Aten_RF1)
        Me.GroupBox15.Controls.Add(Me.cmdEnviar_Aten_RF1)
        Me.GroupBox15.Controls.Add(Me.nUD_Aten_RF1)
        Me.GroupBox15.Location = New System.Drawing.Point(16, 27)
        Me.GroupBox15.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBox15.Size = New System.Drawing.Size(176, 98)
        Me.GroupBox15.TabIndex = 0
        Me.GroupBox15.TabStop = False
        Me.GroupBox15.Text = "RF1 (MHz)"
        '
        'txt_Ler_Aten_RF1
        '
        Me.txt_Ler_Aten_RF1.Location = New System.Drawing.Point(78, 65)
        Me.txt_Ler_Aten_RF1.Name = "txt_Ler_Aten_RF1"
        Me.txt_Ler_Aten_RF1.ReadOnly = True
        Me.txt_Ler_Aten_RF1.Size = New System.Drawing.Size(78, 20)
        Me.txt_Ler_Aten_RF1.TabIndex = 38
        '
        'cmdLER_Aten_RF1
        '
        Me.cmdLER_Aten_RF1.Location = New System.Drawing.Point(11, 63)
        Me.cmdLER_Aten_RF1.Name = "cmdLER_Aten_RF1"
        Me.cmdLER_Aten_RF1.Size = New System.Drawing.Size(51, 20)
        Me.cmdLER_Aten_RF1.TabIndex = 37
        Me.cmdLER_Aten_RF1.Text = "Ler"
        Me.cmdLER_Aten_RF1.UseVisualStyleBackColor = True
        '
        'cmdEnviar_Aten_RF1
        '
        Me.cmdEnviar_Aten_RF1.Location = New System.Drawing.Point(11, 28)
        Me.cmdEnviar_Aten_RF1.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdEnviar_Aten_RF1.Name = "cmdEnviar_Aten_RF1"
        Me.cmdEnviar_Aten_RF1.Size = New System.Drawing.Size(51, 22)
        Me.cmdEnviar_Aten_RF1.TabIndex = 0
        Me.cmdEnviar_Aten_RF1.Text = "Enviar"
        Me.cmdEnviar_Aten_RF1.UseVisualStyleBackColor = True
        '
        'nUD_Aten_RF1
        '
        Me.nUD_Aten_RF1.Location = New System.Drawing.Point(78, 31)
        Me.nUD_Aten_RF1.Margin = New System.Windows.Forms.Padding(2)
        Me.nUD_Aten_RF1.Maximum = New Decimal(New Integer() {2500, 0, 0, 0})
        Me.nUD_Aten_RF1.Minimum = New Decimal(New Integer() {1900, 0, 0, 0})
        Me.nUD_Aten_RF1.Name = "nUD_Aten_RF1"
        Me.nUD_Aten_RF1.Size = New System.Drawing.Size(76, 20)
        Me.nUD_Aten_RF1.TabIndex = 0
        Me.nUD_Aten_RF1.Value = New Decimal(New Integer() {2200, 0, 0, 0})
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.GroupBox12)
        Me.GroupBox8.Controls.Add(Me.GroupBox9)
        Me.GroupBox8.ForeColor = System.Drawing.Color.Red
        Me.GroupBox8.Location = New System.Drawing.Point(18, 19)
        Me.GroupBox8.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBox8.Size = New System.Drawing.Size(209, 258)
        Me.GroupBox8.TabIndex = 0
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Defasagem"
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.txt_Ler_Def_RF2)
        Me.GroupBox12.Controls.Add(Me.cmdLER_Def_RF2)
        Me.GroupBox12.Controls.Add(Me.cmdEnviar_Def_RF2)
        Me.GroupBox12.Controls.Add(Me.nUD_Def_RF2)
        Me.GroupBox12.Location = New System.Drawing.Point(16, 137)
        Me.GroupBox12.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBox12.Size = New System.Drawing.Size(176, 98)
        Me.GroupBox12.TabIndex = 1
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "RF2 (MHz)"
        '
        'txt_Ler_Def_RF2
        '
        Me.txt_Ler_Def_RF2.Location = New System.Drawing.Point(78, 66)
        Me.txt_Ler_Def_RF2.Name = "txt_Ler_Def_RF2"
        Me.txt_Ler_Def_RF2.ReadOnly = True
        Me.txt_Ler_Def_RF2.Size = New System.Drawing.Size(78, 20)
        Me.txt_Ler_Def_RF2.TabIndex = 34
        '
        'cmdLER_Def_RF2
        '
        Me.cmdLER_Def_RF2.Location = New System.Drawing.Point(11, 63)
        Me.cmdLER_Def_RF2.Name = "cmdLER_Def_RF2"
        Me.cmdLER_Def_RF2.Size = New System.Drawing.Size(51, 20)
        Me.cmdLER_Def_RF2.TabIndex = 33
        Me.cmdLER_Def_RF2.Text = "Ler"
        Me.cmdLER_Def_RF2.UseVisualStyleBackColor = True
        '
        'cmdEnviar_Def_RF2
        '
        Me.cmdEnviar_Def_RF2.Location = New System.Drawing.Point(11, 28)
        Me.cmdEnviar_Def_RF2.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdEnviar_Def_RF2.Name = "cmdEnviar_Def_RF2"
        Me.cmdEnviar_Def_RF2.Size = New System.Drawing.Size(51, 22)
        Me.cmdEnviar_Def_RF2.TabIndex = 0
        Me.cmdEnviar_Def_RF2.Text = "Enviar"
        Me.cmdEnviar_Def_RF2.UseVisualStyleBackColor = True
        '
        'nUD_Def_RF2
        '
        Me.nUD_Def_RF2.Location = New System.Drawing.Point(78, 31)
        Me.nUD_Def_RF2.Margin = New System.Windows.Forms.Padding(2)
        Me.nUD_Def_RF2.Maximum = New Decimal(New Integer() {2500, 0, 0, 0})
        Me.nUD_Def_RF2.Minimum = New Decimal(New Integer() {1900, 0, 0, 0})
        Me.nUD_Def_RF2.Name = "nUD_Def_RF2"
        Me.nUD_Def_RF2.Size = New System.Drawing.Size(76, 20)
        Me.nUD_Def_RF2.TabIndex = 0
        Me.nUD_Def_RF2.Value = New Decimal(New Integer() {2200, 0, 0, 0})
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.txt_Ler_Def_RF1)
        Me.GroupBox9.Controls.Add(Me.cmdLER_Def_RF1)
        Me.GroupBox9.Controls.Add(Me.cmdEnviar_Def_RF1)
        Me.GroupBox9.Controls.Add(Me.nUD_Def_RF1)
        Me.GroupBox9.Location = New System.Drawing.Point(16, 27)
        Me.GroupBox9.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBox9.Size = New System.Drawing.Size(176, 98)
        Me.GroupBox9.TabIndex = 0
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "RF1 (MHz)"
        '
        'txt_Ler_Def_RF1
        '
        Me.txt_Ler_Def_RF1.Location = New System.Drawing.Point(78, 65)
        Me.txt_Ler_Def_RF1.Name = "txt_Ler_Def_RF1"
        Me.txt_Ler_Def_RF1.ReadOnly = True
        Me.txt_Ler_Def_RF1.Size = New System.Drawing.Size(78, 20)
        Me.txt_Ler_Def_RF1.TabIndex = 32
        '
        'cmdLER_Def_RF1
        '
        Me.cmdLER_Def_RF1.Location = New System.Drawing.Point(11, 63)
        Me.cmdLER_Def_RF1.Name = "cmdLER_Def_RF1"
        Me.cmdLER_Def_RF1.Size = New System.Drawing.Size(51, 20)
        Me.cmdLER_Def_RF1.TabIndex = 31
        Me.cmdLER_Def_RF1.Text = "Ler"
        Me.cmdLER_Def_RF1.UseVisualStyleBackColor = True
        '
        'cmdEnviar_Def_RF1
        '
        Me.cmdEnviar_Def_RF1.Location = New System.Drawing.Point(11, 28)
        Me.cmdEnviar_Def_RF1.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdEnviar_Def_RF1.Name = "cmdEnviar_Def_RF1"
        Me.cmdEnviar_Def_RF1.Size = New System.Drawing.Size(51, 22)
        Me.cmdEnviar_Def_RF1.TabIndex = 0
        Me.cmdEnviar_Def_RF1.Text = "Enviar"
        Me.cmdEnviar_Def_RF1.UseVisualStyleBackColor = True
        '
        'nUD_Def_RF1
        '
        Me.nUD_Def_RF1.Location = New System.Drawing.Point(78, 31)
        Me.nUD_Def_RF1.Margin = New System.Windows.Forms.Padding(2)
        Me.nUD_Def_RF1.Maximum = New Decimal(New Integer() {2500, 0, 0, 0})
        Me.nUD_Def_RF1.Minimum = New Decimal(New Integer() {1900, 0, 0, 0})
        Me.nUD_Def_RF1.Name = "nUD_Def_RF1"
        Me.nUD_Def_RF1.Size = New System.Drawing.Size(76, 20)
        Me.nUD_Def_RF1.TabIndex = 0
        Me.nUD_Def_RF1.Value = New Decimal(New Integer() {2200, 0, 0, 0})
        '
        'tabDataLogger
        '
        Me.tabDataLogger.Controls.Add(Me.gbR1Data)
        Me.tabDataLogger.Controls.Add(Me.GroupBox26)
        Me.tabDataLogger.Location = New System.Drawing.Point(4, 22)
        Me.tabDataLogger.Margin = New System.Windows.Forms.Padding(2)
        Me.tabDataLogger.Name = "tabDataLogger"
        Me.tabDataLogger.Size = New System.Drawing.Size(794, 475)
        Me.tabDataLogger.TabIndex = 9
        Me.tabDataLogger.Text = "Data Logger"
        Me.tabDataLogger.UseVisualStyleBackColor = True
        '
        'gbR1Data
        '
        Me.gbR1Data.Controls.Add(Me.cmdEnviarRelogio)
        Me.gbR1Data.Controls.Add(Me.cmdRelogioPC)
        Me.gbR1Data.Controls.Add(Me.dtpTimeRelogioPC)
        Me.gbR1Data.Controls.Add(Me.dtpDataRelogioPC)
        Me.gbR1Data.Location = New System.Drawing.Point(15, 118)
        Me.gbR1Data.Name = "gbR1Data"
        Me.gbR1Data.Size = New System.Drawing.Size(361, 104)
        Me.gbR1Data.TabIndex = 45
        Me.gbR1Data.TabStop = False
        Me.gbR1Data.Text = "Calendário:"
        '
        'cmdEnviarRelogio
        '
        Me.cmdEnviarRelogio.Location = New System.Drawing.Point(237, 66)
        Me.cmdEnviarRelogio.Name = "cmdEnviarRelogio"
        Me.cmdEnviarRelogio.Size = New System.Drawing.Size(99, 25)
        Me.cmdEnviarRelogio.TabIndex = 76
        Me.cmdEnviarRelogio.Text = "Enviar"
        Me.cmdEnviarRelogio.UseVisualStyleBackColor = True
        '
        'cmdRelogioPC
        '
        Me.cmdRelogioPC.Location = New System.Drawing.Point(17, 66)
        Me.cmdRelogioPC.Name = "cmdRelogioPC"
        Me.cmdRelogioPC.Size = New System.Drawing.Size(99, 25)
        Me.cmdRelogioPC.TabIndex = 15
        Me.cmdRelogioPC.Text = "Relógio PC"
        Me.cmdRelogioPC.UseVisualStyleBackColor = True
        '
        'dtpTimeRelogioPC
        '
        Me.dtpTimeRelogioPC.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.dtpTimeRelogioPC.Location = New System.Drawing.Point(214, 28)
        Me.dtpTimeRelogioPC.Name = "dtpTimeRelogioPC"
        Me.dtpTimeRelogioPC.ShowUpDown = True
        Me.dtpTimeRelogioPC.Size = New System.Drawing.Size(122, 20)
        Me.dtpTimeRelogioPC.TabIndex = 75
        '
        'dtpDataRelogioPC
        '
        Me.dtpDataRelogioPC.Location = New System.Drawing.Point(17, 28)
        Me.dtpDataRelogioPC.Name = "dtpDataRelogioPC"
        Me.dtpDataRelogioPC.Size = New System.Drawing.Size(171, 20)
        Me.dtpDataRelogioPC.TabIndex = 39
        '
        'GroupBox26
        '
        Me.GroupBox26.Controls.Add(Me.cmdLerDataHora)
        Me.GroupBox26.Controls.Add(Me.lblDataHora)
        Me.GroupBox26.Location = New System.Drawing.Point(15, 24)
        Me.GroupBox26.Name = "GroupBox26"
        Me.GroupBox26.Size = New System.Drawing.Size(361, 75)
        Me.GroupBox26.TabIndex = 44
        Me.GroupBox26.TabStop = False
        Me.GroupBox26.Text = "Leitura Data/Hora"
        '
        'cmdLerDataHora
        '
        Me.cmdLerDataHora.Location = New System.Drawing.Point(17, 29)
        Me.cmdLerDataHora.Name = "cmdLerDataHora"
        Me.cmdLerDataHora.Size = New System.Drawing.Size(61, 25)
        Me.cmdLerDataHora.TabIndex = 14
        Me.cmdLerDataHora.Text = "Ler"
        Me.cmdLerDataHora.UseVisualStyleBackColor = True
        '
        'lblDataHora
        '
        Me.lblDataHora.AutoSize = True
        Me.lblDataHora.Location = New System.Drawing.Point(84, 35)
        Me.lblDataHora.Name = "lblDataHora"
        Me.lblDataHora.Size = New System.Drawing.Size(56, 13)
        Me.lblDataHora.TabIndex = 7
        Me.lblDataHora.Text = "Data/hora"
        '
        'gbAcesso
        '
        Me.gbAcesso.Controls.Add(Me.lblnomeCompleto)
        Me.gbAcesso.Controls.Add(Me.Label5)
        Me.gbAcesso.Location = New System.Drawing.Point(12, 4)
        Me.gbAcesso.Name = "gbAcesso"
        Me.gbAcesso.Size = New System.Drawing.Size(365, 56)
        Me.gbAcesso.TabIndex = 76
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
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(8, 25)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(38, 13)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "Nome:"
        '
        'gbLogin
        '
        Me.gbLogin.Controls.Add(Me.btnLogin)
        Me.gbLogin.Controls.Add(Me.lblSenha)
        Me.gbLogin.Controls.Add(Me.lblUsuario)
        Me.gbLogin.Controls.Add(Me.txtSenha)
        Me.gbLogin.Controls.Add(Me.txtUsuario)
        Me.gbLogin.Location = New System.Drawing.Point(13, 4)
        Me.gbLogin.Name = "gbLogin"
        Me.gbLogin.Size = New System.Drawing.Size(364, 56)
        Me.gbLogin.TabIndex = 75
        Me.gbLogin.TabStop = False
        Me.gbLogin.Text = "Login"
        '
        'btnLogin
        '
        Me.btnLogin.Location = New System.Drawing.Point(286, 19)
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
        'lblTempCompAviso
        '
        Me.lblTempCompAviso.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTempCompAviso.ForeColor = System.Drawing.Color.DarkRed
        Me.lblTempCompAviso.Location = New System.Drawing.Point(78, 177)
        Me.lblTempCompAviso.Name = "lblTempCompAviso"
        Me.lblTempCompAviso.Size = New System.Drawing.Size(411, 121)
        Me.lblTempCompAviso.TabIndex = 107
        Me.lblTempCompAviso.Text = resources.GetString("lblTempCompAviso.Text")
        '
        'frmWMT305_Calibracao
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(844, 600)
        Me.Controls.Add(Me.gbLogin)
        Me.Controls.Add(Me.gbCalibracao)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.gbAcesso)
        Me.MinimumSize = New System.Drawing.Size(860, 639)
        Me.Name = "frmWMT305_Calibracao"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Calibração WMT305 SPECTRA"
        Me.GroupBox1.ResumeLayout(False)
        Me.gbCalibracao.ResumeLayout(False)
        Me.tabCalibracao.ResumeLayout(False)
        Me.tabCalSensor.ResumeLayout(False)
        Me.gdbZeroSaidaAnalog2.ResumeLayout(False)
        Me.gdbZeroSaidaAnalog2.PerformLayout()
        CType(Me.nUDZeroSaidaAnalog2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.nUDSetPointAr, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gdbSpanSaidaAnalog2.ResumeLayout(False)
        Me.gdbSpanSaidaAnalog2.PerformLayout()
        CType(Me.nUDCalSaidaAnalog2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        CType(Me.nUDFreqAr, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        CType(Me.nUDZeroSaidaAnalog1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        CType(Me.nUDCalSaidaAnalog1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.tabPT100.ResumeLayout(False)
        Me.gbEscalaPT100.ResumeLayout(False)
        Me.gbEscalaPT100.PerformLayout()
        Me.gbZeroPT100_C1.ResumeLayout(False)
        Me.gbZeroPT100_C1.PerformLayout()
        Me.TabTrocaSerial.ResumeLayout(False)
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.gdbSerial.ResumeLayout(False)
        Me.gdbSerial.PerformLayout()
        CType(Me.nUDSerial, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabArquivo.ResumeLayout(False)
        Me.gbArquivo.ResumeLayout(False)
        Me.gbArquivo.PerformLayout()
        Me.tabCompTemp.ResumeLayout(False)
        Me.tabCompTempAutoManual.ResumeLayout(False)
        Me.tabTempCompAuto.ResumeLayout(False)
        CType(Me.dgViewLinBrixEntrada, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox30.ResumeLayout(False)
        Me.GroupBox30.PerformLayout()
        Me.GroupBox29.ResumeLayout(False)
        Me.GroupBox29.PerformLayout()
        Me.GroupBox22.ResumeLayout(False)
        Me.GroupBox23.ResumeLayout(False)
        Me.GroupBox23.PerformLayout()
        CType(Me.nUDCoefCompTemp_F2_Media, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox24.ResumeLayout(False)
        Me.GroupBox24.PerformLayout()
        CType(Me.nUDCoefCompTemp_F2_D, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox25.ResumeLayout(False)
        Me.GroupBox25.PerformLayout()
        CType(Me.nUDCoefCompTemp_F2_C, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox27.ResumeLayout(False)
        Me.GroupBox27.PerformLayout()
        CType(Me.nUDCoefCompTemp_F2_B, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox28.ResumeLayout(False)
        Me.GroupBox28.PerformLayout()
        CType(Me.nUDCoefCompTemp_F2_A, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox21.ResumeLayout(False)
        Me.GroupBox21.PerformLayout()
        CType(Me.nUDCoefCompTemp_F1_Media, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox20.ResumeLayout(False)
        Me.GroupBox20.PerformLayout()
        CType(Me.nUDCoefCompTemp_F1_D, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox19.ResumeLayout(False)
        Me.GroupBox19.PerformLayout()
        CType(Me.nUDCoefCompTemp_F1_C, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox18.ResumeLayout(False)
        Me.GroupBox18.PerformLayout()
        CType(Me.nUDCoefCompTemp_F1_B, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox17.ResumeLayout(False)
        Me.GroupBox17.PerformLayout()
        CType(Me.nUDCoefCompTemp_F1_A, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabTempCompManual.ResumeLayout(False)
        Me.GroupBox31.ResumeLayout(False)
        Me.GroupBox31.PerformLayout()
        Me.gbCoefCompTemp_1.ResumeLayout(False)
        Me.gbCoefCompTemp_1.PerformLayout()
        CType(Me.nUDCoefCompTemp_1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbTempReferencia.ResumeLayout(False)
        Me.gbTempReferencia.PerformLayout()
        CType(Me.nUDSendTempRef, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabFrequencia.ResumeLayout(False)
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox14.PerformLayout()
        CType(Me.nUD_Aten_RF2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox15.PerformLayout()
        CType(Me.nUD_Aten_RF1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        CType(Me.nUD_Def_RF2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        CType(Me.nUD_Def_RF1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabDataLogger.ResumeLayout(False)
        Me.gbR1Data.ResumeLayout(False)
        Me.GroupBox26.ResumeLayout(False)
        Me.GroupBox26.PerformLayout()
        Me.gbAcesso.ResumeLayout(False)
        Me.gbAcesso.PerformLayout()
        Me.gbLogin.ResumeLayout(False)
        Me.gbLogin.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
