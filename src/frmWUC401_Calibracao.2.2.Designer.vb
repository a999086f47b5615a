Partial Class frmWUC401_Calibracao
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.gbCalibButtons = New System.Windows.Forms.GroupBox()
        Me.btnADLogger = New System.Windows.Forms.Button()
        Me.cmdSalvar = New System.Windows.Forms.Button()
        Me.cmdOk = New System.Windows.Forms.Button()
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
        Me.gdbSerial = New System.Windows.Forms.GroupBox()
        Me.nUDSerial = New System.Windows.Forms.NumericUpDown()
        Me.txtSerial = New System.Windows.Forms.TextBox()
        Me.cmdLerSerial = New System.Windows.Forms.Button()
        Me.cmdEnviarSerial = New System.Windows.Forms.Button()
        Me.TabTrocaSerial = New System.Windows.Forms.TabPage()
        Me.gbInfo = New System.Windows.Forms.GroupBox()
        Me.lbInfoSerial = New System.Windows.Forms.Label()
        Me.lbl10V = New System.Windows.Forms.Label()
        Me.gbEscala = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label90 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtZero5Aca = New System.Windows.Forms.TextBox()
        Me.lbl_35mV = New System.Windows.Forms.Label()
        Me.txtCorr20mA = New System.Windows.Forms.TextBox()
        Me.txtZero250Vcc = New System.Windows.Forms.TextBox()
        Me.txtZero35mV = New System.Windows.Forms.TextBox()
        Me.lbl5V = New System.Windows.Forms.Label()
        Me.lbl88_75mV = New System.Windows.Forms.Label()
        Me.lbl44_75mV = New System.Windows.Forms.Label()
        Me.txtZero10V = New System.Windows.Forms.TextBox()
        Me.txtZero5V = New System.Windows.Forms.TextBox()
        Me.txtZero150mV = New System.Windows.Forms.TextBox()
        Me.txtZero75mV = New System.Windows.Forms.TextBox()
        Me.cmdZero = New System.Windows.Forms.Button()
        Me.gbEscala150mV = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtSpanAD150mV = New System.Windows.Forms.TextBox()
        Me.cmdSpan44mV = New System.Windows.Forms.Button()
        Me.txtSpan150mV = New System.Windows.Forms.TextBox()
        Me.gbCalibracao = New System.Windows.Forms.GroupBox()
        Me.tabCalibracao = New System.Windows.Forms.TabControl()
        Me.tabGeral = New System.Windows.Forms.TabPage()
        Me.dgCalibSaidas = New System.Windows.Forms.DataGridView()
        Me.colEnd = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colValor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSaida = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gbTemp = New System.Windows.Forms.GroupBox()
        Me.txtPT100_1Temp_In = New System.Windows.Forms.TextBox()
        Me.cmdPT100_1Temp = New System.Windows.Forms.Button()
        Me.txtPT100_1Temp_Out = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtSpanS2AnaCorrenteAD = New System.Windows.Forms.TextBox()
        Me.txtSpanS2AnaTensaoAD = New System.Windows.Forms.TextBox()
        Me.txtSpanS2AnaTensao = New System.Windows.Forms.TextBox()
        Me.txtSpanS2AnaCorrente = New System.Windows.Forms.TextBox()
        Me.cmdSpanS2AnaTensao = New System.Windows.Forms.Button()
        Me.cmdSpanS2AnaCorrente = New System.Windows.Forms.Button()
        Me.gbSaidaAnalogica = New System.Windows.Forms.GroupBox()
        Me.txtSpanS1AnaCorrenteAD = New System.Windows.Forms.TextBox()
        Me.txtSpanS1AnaCorrente = New System.Windows.Forms.TextBox()
        Me.txtSpanS1AnaTensaoAD = New System.Windows.Forms.TextBox()
        Me.cmdSpanS1AnaCorrente = New System.Windows.Forms.Button()
        Me.cmdSpanS1AnaTensao = New System.Windows.Forms.Button()
        Me.txtSpanS1AnaTensao = New System.Windows.Forms.TextBox()
        Me.gbCorrentePT100_800C = New System.Windows.Forms.GroupBox()
        Me.cmdCorrPT100_800C = New System.Windows.Forms.Button()
        Me.txtPT100_800C = New System.Windows.Forms.TextBox()
        Me.gbZeroPT100Linha = New System.Windows.Forms.GroupBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtZeroPT100_AD35mA = New System.Windows.Forms.TextBox()
        Me.cmdZeroPT100_1_Linha = New System.Windows.Forms.Button()
        Me.txtZeroPT100_35mA = New System.Windows.Forms.TextBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtSpan5Aca_AD = New System.Windows.Forms.TextBox()
        Me.cmdSpan5Aca = New System.Windows.Forms.Button()
        Me.txtSpan5Aca = New System.Windows.Forms.TextBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtSpan250Vcc_AD = New System.Windows.Forms.TextBox()
        Me.cmdSpan250Vcc = New System.Windows.Forms.Button()
        Me.txtSpan250Vcc = New System.Windows.Forms.TextBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtSpan250Vca_AD = New System.Windows.Forms.TextBox()
        Me.cmdSpan250Vca = New System.Windows.Forms.Button()
        Me.txtSpan250Vca = New System.Windows.Forms.TextBox()
        Me.gbZeroEscalaPot = New System.Windows.Forms.GroupBox()
        Me.cmdZeroWUC401_250Vca = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtZero250Vca = New System.Windows.Forms.TextBox()
        Me.gbCorrPT100mAC1 = New System.Windows.Forms.GroupBox()
        Me.cmdCorrPT100mAC1 = New System.Windows.Forms.Button()
        Me.txtCorrPT100_20mA = New System.Windows.Forms.TextBox()
        Me.gbEscalaPT620mV = New System.Windows.Forms.GroupBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtSpanPT100_AD75mV = New System.Windows.Forms.TextBox()
        Me.cmdSpanPT100_620mV = New System.Windows.Forms.Button()
        Me.txtSpanPT100_75mV = New System.Windows.Forms.TextBox()
        Me.gbSpanPT100Linha = New System.Windows.Forms.GroupBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.txtSpanPT100_AD35mV = New System.Windows.Forms.TextBox()
        Me.cmdSpanPT100_1_Linha = New System.Windows.Forms.Button()
        Me.txtSpanPT100_35mV = New System.Windows.Forms.TextBox()
        Me.gbZeroPT100_75mA = New System.Windows.Forms.GroupBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtZeroPT100AD_75mA = New System.Windows.Forms.TextBox()
        Me.txtZeroPT100_75mA = New System.Windows.Forms.TextBox()
        Me.cmdZeroPT100_C1 = New System.Windows.Forms.Button()
        Me.gbEscala35mV = New System.Windows.Forms.GroupBox()
        Me.Label91 = New System.Windows.Forms.Label()
        Me.txtSpanAD35mV = New System.Windows.Forms.TextBox()
        Me.cmdSpan35mV = New System.Windows.Forms.Button()
        Me.txtSpan35mV = New System.Windows.Forms.TextBox()
        Me.gbEscala10V = New System.Windows.Forms.GroupBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtSpanAD10V = New System.Windows.Forms.TextBox()
        Me.cmdSpan10V = New System.Windows.Forms.Button()
        Me.txtSpan10V = New System.Windows.Forms.TextBox()
        Me.gbEscala75mV = New System.Windows.Forms.GroupBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtSpanAD75mV = New System.Windows.Forms.TextBox()
        Me.cmdSpan75mV = New System.Windows.Forms.Button()
        Me.txtSpan75mV = New System.Windows.Forms.TextBox()
        Me.gbEscala5V = New System.Windows.Forms.GroupBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtSpanAD5V = New System.Windows.Forms.TextBox()
        Me.cmdSpan5V = New System.Windows.Forms.Button()
        Me.txtSpan5V = New System.Windows.Forms.TextBox()
        Me.tabMudarWUC401 = New System.Windows.Forms.TabPage()
        Me.gbTrocaWUC401 = New System.Windows.Forms.GroupBox()
        Me.optWUC401_BV = New System.Windows.Forms.RadioButton()
        Me.optWUC401_BI = New System.Windows.Forms.RadioButton()
        Me.optWUC401_AV = New System.Windows.Forms.RadioButton()
        Me.optWUC401_AI = New System.Windows.Forms.RadioButton()
        Me.txtWUC401_Atual = New System.Windows.Forms.TextBox()
        Me.cmdSendCmdTrocaWUC401 = New System.Windows.Forms.Button()
        Me.gbLogin = New System.Windows.Forms.GroupBox()
        Me.btnLogin = New System.Windows.Forms.Button()
        Me.lblSenha = New System.Windows.Forms.Label()
        Me.lblUsuario = New System.Windows.Forms.Label()
        Me.txtSenha = New System.Windows.Forms.TextBox()
        Me.txtUsuario = New System.Windows.Forms.TextBox()
        Me.gbAcesso = New System.Windows.Forms.GroupBox()
        Me.lblnomeCompleto = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.gbCalibButtons.SuspendLayout
        Me.tabArquivo.SuspendLayout
        Me.gbArquivo.SuspendLayout
        Me.gdbSerial.SuspendLayout
        CType(Me.nUDSerial,System.ComponentModel.ISupportInitialize).BeginInit
        Me.TabTrocaSerial.SuspendLayout
        Me.gbInfo.SuspendLayout
        Me.gbEscala.SuspendLayout
        Me.gbEscala150mV.SuspendLayout
        Me.gbCalibracao.SuspendLayout
        Me.tabCalibracao.SuspendLayout
        Me.tabGeral.SuspendLayout
        CType(Me.dgCalibSaidas,System.ComponentModel.ISupportInitialize).BeginInit
        Me.gbTemp.SuspendLayout
        Me.GroupBox2.SuspendLayout
        Me.gbSaidaAnalogica.SuspendLayout
        Me.gbCorrentePT100_800C.SuspendLayout
        Me.gbZeroPT100Linha.SuspendLayout
        Me.GroupBox6.SuspendLayout
        Me.GroupBox4.SuspendLayout
        Me.GroupBox5.SuspendLayout
        Me.gbZeroEscalaPot.SuspendLayout
        Me.gbCorrPT100mAC1.SuspendLayout
        Me.gbEscalaPT620mV.SuspendLayout
        Me.gbSpanPT100Linha.SuspendLayout
        Me.gbZeroPT100_75mA.SuspendLayout
        Me.gbEscala35mV.SuspendLayout
        Me.gbEscala10V.SuspendLayout
        Me.gbEscala75mV.SuspendLayout
        Me.gbEscala5V.SuspendLayout
        Me.tabMudarWUC401.SuspendLayout
        Me.gbTrocaWUC401.SuspendLayout
        Me.gbLogin.SuspendLayout
        Me.gbAcesso.SuspendLayout
        Me.SuspendLayout
        '
        'gbCalibButtons
        '
        Me.gbCalibButtons.Controls.Add(Me.btnADLogger)
        Me.gbCalibButtons.Controls.Add(Me.cmdSalvar)
        Me.gbCalibButtons.Controls.Add(Me.cmdOk)
        Me.gbCalibButtons.Location = New System.Drawing.Point(719, 5)
        Me.gbCalibButtons.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gbCalibButtons.Name = "gbCalibButtons"
        Me.gbCalibButtons.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gbCalibButtons.Size = New System.Drawing.Size(441, 68)
        Me.gbCalibButtons.TabIndex = 13
        Me.gbCalibButtons.TabStop = false
        '
        'btnADLogger
        '
        Me.btnADLogger.Location = New System.Drawing.Point(161, 23)
        Me.btnADLogger.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnADLogger.Name = "btnADLogger"
        Me.btnADLogger.Size = New System.Drawing.Size(124, 31)
        Me.btnADLogger.TabIndex = 8
        Me.btnADLogger.Text = "Gerenciador"
        Me.btnADLogger.UseVisualStyleBackColor = true
        '
        'cmdSalvar
        '
        Me.cmdSalvar.Location = New System.Drawing.Point(29, 23)
        Me.cmdSalvar.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdSalvar.Name = "cmdSalvar"
        Me.cmdSalvar.Size = New System.Drawing.Size(124, 31)
        Me.cmdSalvar.TabIndex = 5
        Me.cmdSalvar.Text = "Salvar"
        Me.cmdSalvar.UseVisualStyleBackColor = true
        '
        'cmdOk
        '
        Me.cmdOk.Location = New System.Drawing.Point(293, 23)
        Me.cmdOk.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(124, 31)
        Me.cmdOk.TabIndex = 3
        Me.cmdOk.Text = "Fechar"
        Me.cmdOk.UseVisualStyleBackColor = true
        '
        'tabArquivo
        '
        Me.tabArquivo.Controls.Add(Me.gbArquivo)
        Me.tabArquivo.Location = New System.Drawing.Point(4, 25)
        Me.tabArquivo.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.tabArquivo.Name = "tabArquivo"
        Me.tabArquivo.Size = New System.Drawing.Size(1112, 536)
        Me.tabArquivo.TabIndex = 2
        Me.tabArquivo.Text = "Arquivo"
        Me.tabArquivo.UseVisualStyleBackColor = true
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
        Me.gbArquivo.Location = New System.Drawing.Point(20, 30)
        Me.gbArquivo.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gbArquivo.Name = "gbArquivo"
        Me.gbArquivo.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gbArquivo.Size = New System.Drawing.Size(691, 256)
        Me.gbArquivo.TabIndex = 4
        Me.gbArquivo.TabStop = false
        Me.gbArquivo.Text = "Download arquivo configuração"
        '
        'txtPathArquivoCal
        '
        Me.txtPathArquivoCal.AcceptsReturn = true
        Me.txtPathArquivoCal.Location = New System.Drawing.Point(13, 43)
        Me.txtPathArquivoCal.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtPathArquivoCal.Name = "txtPathArquivoCal"
        Me.txtPathArquivoCal.ReadOnly = true
        Me.txtPathArquivoCal.Size = New System.Drawing.Size(544, 22)
        Me.txtPathArquivoCal.TabIndex = 13
        '
        'lblAcessadoEm
        '
        Me.lblAcessadoEm.AutoSize = true
        Me.lblAcessadoEm.Location = New System.Drawing.Point(152, 212)
        Me.lblAcessadoEm.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblAcessadoEm.Name = "lblAcessadoEm"
        Me.lblAcessadoEm.Size = New System.Drawing.Size(0, 17)
        Me.lblAcessadoEm.TabIndex = 12
        '
        'lblModificadoEm
        '
        Me.lblModificadoEm.AutoSize = true
        Me.lblModificadoEm.Location = New System.Drawing.Point(152, 182)
        Me.lblModificadoEm.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblModificadoEm.Name = "lblModificadoEm"
        Me.lblModificadoEm.Size = New System.Drawing.Size(0, 17)
        Me.lblModificadoEm.TabIndex = 11
        '
        'lblCriadoEm
        '
        Me.lblCriadoEm.AutoSize = true
        Me.lblCriadoEm.Location = New System.Drawing.Point(152, 153)
        Me.lblCriadoEm.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblCriadoEm.Name = "lblCriadoEm"
        Me.lblCriadoEm.Size = New System.Drawing.Size(0, 17)
        Me.lblCriadoEm.TabIndex = 10
        '
        'lblTamanho
        '
        Me.lblTamanho.AutoSize = true
        Me.lblTamanho.Location = New System.Drawing.Point(152, 126)
        Me.lblTamanho.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTamanho.Name = "lblTamanho"
        Me.lblTamanho.Size = New System.Drawing.Size(0, 17)
        Me.lblTamanho.TabIndex = 9
        '
        'lblArquiAcess
        '
        Me.lblArquiAcess.AutoSize = true
        Me.lblArquiAcess.Location = New System.Drawing.Point(9, 212)
        Me.lblArquiAcess.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblArquiAcess.Name = "lblArquiAcess"
        Me.lblArquiAcess.Size = New System.Drawing.Size(97, 17)
        Me.lblArquiAcess.TabIndex = 8
        Me.lblArquiAcess.Text = "Acessado em:"
        '
        'lblArquivoMod
        '
        Me.lblArquivoMod.AutoSize = true
        Me.lblArquivoMod.Location = New System.Drawing.Point(9, 182)
        Me.lblArquivoMod.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblArquivoMod.Name = "lblArquivoMod"
        Me.lblArquivoMod.Size = New System.Drawing.Size(103, 17)
        Me.lblArquivoMod.TabIndex = 7
        Me.lblArquivoMod.Text = "Modificado em:"
        '
        'lblArquivoCriado
        '
        Me.lblArquivoCriado.AutoSize = true
        Me.lblArquivoCriado.Location = New System.Drawing.Point(9, 153)
        Me.lblArquivoCriado.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblArquivoCriado.Name = "lblArquivoCriado"
        Me.lblArquivoCriado.Size = New System.Drawing.Size(76, 17)
        Me.lblArquivoCriado.TabIndex = 6
        Me.lblArquivoCriado.Text = "Criado em:"
        '
        'lblTam
        '
        Me.lblTam.AutoSize = true
        Me.lblTam.Location = New System.Drawing.Point(9, 126)
        Me.lblTam.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTam.Name = "lblTam"
        Me.lblTam.Size = New System.Drawing.Size(121, 17)
        Me.lblTam.TabIndex = 5
        Me.lblTam.Text = "Tamanho (Bytes):"
        '
        'cmdDownload
        '
        Me.cmdDownload.Location = New System.Drawing.Point(567, 79)
        Me.cmdDownload.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdDownload.Name = "cmdDownload"
        Me.cmdDownload.Size = New System.Drawing.Size(96, 25)
        Me.cmdDownload.TabIndex = 4
        Me.cmdDownload.Text = "Download"
        Me.cmdDownload.UseVisualStyleBackColor = true
        '
        'cmdAbrir
        '
        Me.cmdAbrir.Location = New System.Drawing.Point(567, 42)
        Me.cmdAbrir.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdAbrir.Name = "cmdAbrir"
        Me.cmdAbrir.Size = New System.Drawing.Size(96, 25)
        Me.cmdAbrir.TabIndex = 3
        Me.cmdAbrir.Text = "Abrir"
        Me.cmdAbrir.UseVisualStyleBackColor = true
        '
        'gdbSerial
        '
        Me.gdbSerial.Controls.Add(Me.nUDSerial)
        Me.gdbSerial.Controls.Add(Me.txtSerial)
        Me.gdbSerial.Controls.Add(Me.cmdLerSerial)
        Me.gdbSerial.Controls.Add(Me.cmdEnviarSerial)
        Me.gdbSerial.Location = New System.Drawing.Point(20, 23)
        Me.gdbSerial.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gdbSerial.Name = "gdbSerial"
        Me.gdbSerial.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gdbSerial.Size = New System.Drawing.Size(211, 128)
        Me.gdbSerial.TabIndex = 8
        Me.gdbSerial.TabStop = false
        Me.gdbSerial.Text = "Número Serial "
        '
        'nUDSerial
        '
        Me.nUDSerial.Location = New System.Drawing.Point(24, 85)
        Me.nUDSerial.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.nUDSerial.Maximum = New Decimal(New Integer() {66000, 0, 0, 0})
        Me.nUDSerial.Name = "nUDSerial"
        Me.nUDSerial.Size = New System.Drawing.Size(87, 22)
        Me.nUDSerial.TabIndex = 28
        '
        'txtSerial
        '
        Me.txtSerial.Location = New System.Drawing.Point(24, 36)
        Me.txtSerial.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtSerial.Name = "txtSerial"
        Me.txtSerial.ReadOnly = true
        Me.txtSerial.Size = New System.Drawing.Size(85, 22)
        Me.txtSerial.TabIndex = 30
        '
        'cmdLerSerial
        '
        Me.cmdLerSerial.Location = New System.Drawing.Point(124, 36)
        Me.cmdLerSerial.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdLerSerial.Name = "cmdLerSerial"
        Me.cmdLerSerial.Size = New System.Drawing.Size(63, 25)
        Me.cmdLerSerial.TabIndex = 29
        Me.cmdLerSerial.Text = "Ler"
        Me.cmdLerSerial.UseVisualStyleBackColor = true
        '
        'cmdEnviarSerial
        '
        Me.cmdEnviarSerial.Location = New System.Drawing.Point(124, 85)
        Me.cmdEnviarSerial.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdEnviarSerial.Name = "cmdEnviarSerial"
        Me.cmdEnviarSerial.Size = New System.Drawing.Size(63, 25)
        Me.cmdEnviarSerial.TabIndex = 28
        Me.cmdEnviarSerial.Text = "Enviar"
        Me.cmdEnviarSerial.UseVisualStyleBackColor = true
        '
        'TabTrocaSerial
        '
        Me.TabTrocaSerial.Controls.Add(Me.gbInfo)
        Me.TabTrocaSerial.Controls.Add(Me.gdbSerial)
        Me.TabTrocaSerial.Location = New System.Drawing.Point(4, 25)
        Me.TabTrocaSerial.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabTrocaSerial.Name = "TabTrocaSerial"
        Me.TabTrocaSerial.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabTrocaSerial.Size = New System.Drawing.Size(1112, 536)
        Me.TabTrocaSerial.TabIndex = 5
        Me.TabTrocaSerial.Text = "Altera Serial"
        Me.TabTrocaSerial.UseVisualStyleBackColor = true
        '
        'gbInfo
        '
        Me.gbInfo.Controls.Add(Me.lbInfoSerial)
        Me.gbInfo.Location = New System.Drawing.Point(491, 23)
        Me.gbInfo.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gbInfo.Name = "gbInfo"
        Me.gbInfo.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gbInfo.Size = New System.Drawing.Size(487, 441)
        Me.gbInfo.TabIndex = 11
        Me.gbInfo.TabStop = false
        Me.gbInfo.Text = "Informações"
        '
        'lbInfoSerial
        '
        Me.lbInfoSerial.AutoSize = true
        Me.lbInfoSerial.Location = New System.Drawing.Point(20, 38)
        Me.lbInfoSerial.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbInfoSerial.Name = "lbInfoSerial"
        Me.lbInfoSerial.Size = New System.Drawing.Size(0, 17)
        Me.lbInfoSerial.TabIndex = 9
        '
        'lbl10V
        '
        Me.lbl10V.AutoSize = true
        Me.lbl10V.Location = New System.Drawing.Point(191, 33)
        Me.lbl10V.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl10V.Name = "lbl10V"
        Me.lbl10V.Size = New System.Drawing.Size(33, 17)
        Me.lbl10V.TabIndex = 30
        Me.lbl10V.Text = "10V"
        '
        'gbEscala
        '
        Me.gbEscala.Controls.Add(Me.Label1)
        Me.gbEscala.Controls.Add(Me.Label90)
        Me.gbEscala.Controls.Add(Me.Label3)
        Me.gbEscala.Controls.Add(Me.txtZero5Aca)
        Me.gbEscala.Controls.Add(Me.lbl_35mV)
        Me.gbEscala.Controls.Add(Me.txtCorr20mA)
        Me.gbEscala.Controls.Add(Me.txtZero250Vcc)
        Me.gbEscala.Controls.Add(Me.txtZero35mV)
        Me.gbEscala.Controls.Add(Me.lbl10V)
        Me.gbEscala.Controls.Add(Me.lbl5V)
        Me.gbEscala.Controls.Add(Me.lbl88_75mV)
        Me.gbEscala.Controls.Add(Me.lbl44_75mV)
        Me.gbEscala.Controls.Add(Me.txtZero10V)
        Me.gbEscala.Controls.Add(Me.txtZero5V)
        Me.gbEscala.Controls.Add(Me.txtZero150mV)
        Me.gbEscala.Controls.Add(Me.txtZero75mV)
        Me.gbEscala.Controls.Add(Me.cmdZero)
        Me.gbEscala.Location = New System.Drawing.Point(8, 7)
        Me.gbEscala.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gbEscala.Name = "gbEscala"
        Me.gbEscala.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gbEscala.Size = New System.Drawing.Size(253, 388)
        Me.gbEscala.TabIndex = 60
        Me.gbEscala.TabStop = false
        Me.gbEscala.Text = "Zero de todos os canais (curto)"
        '
        'Label1
        '
        Me.Label1.AutoSize = true
        Me.Label1.Location = New System.Drawing.Point(191, 327)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 17)
        Me.Label1.TabIndex = 34
        Me.Label1.Text = "5Aca"
        '
        'Label90
        '
        Me.Label90.AutoSize = true
        Me.Label90.Location = New System.Drawing.Point(191, 241)
        Me.Label90.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(44, 17)
        Me.Label90.TabIndex = 34
        Me.Label90.Text = "20mA"
        '
        'Label3
        '
        Me.Label3.AutoSize = true
        Me.Label3.Location = New System.Drawing.Point(191, 286)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(55, 17)
        Me.Label3.TabIndex = 30
        Me.Label3.Text = "250Vcc"
        '
        'txtZero5Aca
        '
        Me.txtZero5Aca.Location = New System.Drawing.Point(83, 324)
        Me.txtZero5Aca.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtZero5Aca.Name = "txtZero5Aca"
        Me.txtZero5Aca.ReadOnly = true
        Me.txtZero5Aca.Size = New System.Drawing.Size(99, 22)
        Me.txtZero5Aca.TabIndex = 33
        '
        'lbl_35mV
        '
        Me.lbl_35mV.AutoSize = true
        Me.lbl_35mV.Location = New System.Drawing.Point(191, 199)
        Me.lbl_35mV.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl_35mV.Name = "lbl_35mV"
        Me.lbl_35mV.Size = New System.Drawing.Size(44, 17)
        Me.lbl_35mV.TabIndex = 32
        Me.lbl_35mV.Text = "35mV"
        '
        'txtCorr20mA
        '
        Me.txtCorr20mA.Location = New System.Drawing.Point(83, 238)
        Me.txtCorr20mA.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtCorr20mA.Name = "txtCorr20mA"
        Me.txtCorr20mA.ReadOnly = true
        Me.txtCorr20mA.Size = New System.Drawing.Size(99, 22)
        Me.txtCorr20mA.TabIndex = 33
        '
        'txtZero250Vcc
        '
        Me.txtZero250Vcc.Location = New System.Drawing.Point(83, 281)
        Me.txtZero250Vcc.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtZero250Vcc.Name = "txtZero250Vcc"
        Me.txtZero250Vcc.ReadOnly = true
        Me.txtZero250Vcc.Size = New System.Drawing.Size(99, 22)
        Me.txtZero250Vcc.TabIndex = 25
        '
        'txtZero35mV
        '
        Me.txtZero35mV.Location = New System.Drawing.Point(83, 196)
        Me.txtZero35mV.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtZero35mV.Name = "txtZero35mV"
        Me.txtZero35mV.ReadOnly = true
        Me.txtZero35mV.Size = New System.Drawing.Size(99, 22)
        Me.txtZero35mV.TabIndex = 31
        '
        'lbl5V
        '
        Me.lbl5V.AutoSize = true
        Me.lbl5V.Location = New System.Drawing.Point(191, 75)
        Me.lbl5V.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl5V.Name = "lbl5V"
        Me.lbl5V.Size = New System.Drawing.Size(25, 17)
        Me.lbl5V.TabIndex = 29
        Me.lbl5V.Text = "5V"
        '
        'lbl88_75mV
        '
        Me.lbl88_75mV.AutoSize = true
        Me.lbl88_75mV.Location = New System.Drawing.Point(191, 117)
        Me.lbl88_75mV.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl88_75mV.Name = "lbl88_75mV"
        Me.lbl88_75mV.Size = New System.Drawing.Size(52, 17)
        Me.lbl88_75mV.TabIndex = 27
        Me.lbl88_75mV.Text = "150mV"
        '
        'lbl44_75mV
        '
        Me.lbl44_75mV.AutoSize = true
        Me.lbl44_75mV.Location = New System.Drawing.Point(191, 158)
        Me.lbl44_75mV.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl44_75mV.Name = "lbl44_75mV"
        Me.lbl44_75mV.Size = New System.Drawing.Size(44, 17)
        Me.lbl44_75mV.TabIndex = 26
        Me.lbl44_75mV.Text = "75mV"
        '
        'txtZero10V
        '
        Me.txtZero10V.Location = New System.Drawing.Point(83, 30)
        Me.txtZero10V.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtZero10V.Name = "txtZero10V"
        Me.txtZero10V.ReadOnly = true
        Me.txtZero10V.Size = New System.Drawing.Size(99, 22)
        Me.txtZero10V.TabIndex = 25
        '
        'txtZero5V
        '
        Me.txtZero5V.Location = New System.Drawing.Point(83, 71)
        Me.txtZero5V.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtZero5V.Name = "txtZero5V"
        Me.txtZero5V.ReadOnly = true
        Me.txtZero5V.Size = New System.Drawing.Size(99, 22)
        Me.txtZero5V.TabIndex = 24
        '
        'txtZero150mV
        '
        Me.txtZero150mV.Location = New System.Drawing.Point(83, 113)
        Me.txtZero150mV.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtZero150mV.Name = "txtZero150mV"
        Me.txtZero150mV.ReadOnly = true
        Me.txtZero150mV.Size = New System.Drawing.Size(99, 22)
        Me.txtZero150mV.TabIndex = 22
        '
        'txtZero75mV
        '
        Me.txtZero75mV.Location = New System.Drawing.Point(83, 154)
        Me.txtZero75mV.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtZero75mV.Name = "txtZero75mV"
        Me.txtZero75mV.ReadOnly = true
        Me.txtZero75mV.Size = New System.Drawing.Size(99, 22)
        Me.txtZero75mV.TabIndex = 21
        '
        'cmdZero
        '
        Me.cmdZero.Location = New System.Drawing.Point(8, 27)
        Me.cmdZero.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdZero.Name = "cmdZero"
        Me.cmdZero.Size = New System.Drawing.Size(67, 28)
        Me.cmdZero.TabIndex = 20
        Me.cmdZero.Text = "Zero"
        Me.cmdZero.UseVisualStyleBackColor = true
        '
        'gbEscala150mV
        '
        Me.gbEscala150mV.Controls.Add(Me.Label4)
        Me.gbEscala150mV.Controls.Add(Me.txtSpanAD150mV)
        Me.gbEscala150mV.Controls.Add(Me.cmdSpan44mV)
        Me.gbEscala150mV.Controls.Add(Me.txtSpan150mV)
        Me.gbEscala150mV.ForeColor = System.Drawing.Color.Red
        Me.gbEscala150mV.Location = New System.Drawing.Point(0, 618)
        Me.gbEscala150mV.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gbEscala150mV.Name = "gbEscala150mV"
        Me.gbEscala150mV.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gbEscala150mV.Size = New System.Drawing.Size(253, 91)
        Me.gbEscala150mV.TabIndex = 63
        Me.gbEscala150mV.TabStop = false
        Me.gbEscala150mV.Text = "Escala 150mV"
        Me.gbEscala150mV.Visible = false
        '
        'Label4
        '
        Me.Label4.AutoSize = true
        Me.Label4.Location = New System.Drawing.Point(201, 59)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(31, 17)
        Me.Label4.TabIndex = 33
        Me.Label4.Text = "A/D"
        '
        'txtSpanAD150mV
        '
        Me.txtSpanAD150mV.Location = New System.Drawing.Point(88, 54)
        Me.txtSpanAD150mV.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtSpanAD150mV.Name = "txtSpanAD150mV"
        Me.txtSpanAD150mV.ReadOnly = true
        Me.txtSpanAD150mV.Size = New System.Drawing.Size(99, 22)
        Me.txtSpanAD150mV.TabIndex = 48
        '
        'cmdSpan44mV
        '
        Me.cmdSpan44mV.Location = New System.Drawing.Point(8, 20)
        Me.cmdSpan44mV.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdSpan44mV.Name = "cmdSpan44mV"
        Me.cmdSpan44mV.Size = New System.Drawing.Size(67, 28)
        Me.cmdSpan44mV.TabIndex = 47
        Me.cmdSpan44mV.Text = "Span"
        Me.cmdSpan44mV.UseVisualStyleBackColor = true
        '
        'txtSpan150mV
        '
        Me.txtSpan150mV.Location = New System.Drawing.Point(88, 22)
        Me.txtSpan150mV.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtSpan150mV.Name = "txtSpan150mV"
        Me.txtSpan150mV.ReadOnly = true
        Me.txtSpan150mV.Size = New System.Drawing.Size(99, 22)
        Me.txtSpan150mV.TabIndex = 13
        '
        'gbCalibracao
        '
        Me.gbCalibracao.Controls.Add(Me.tabCalibracao)
        Me.gbCalibracao.Location = New System.Drawing.Point(16, 80)
        Me.gbCalibracao.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gbCalibracao.Name = "gbCalibracao"
        Me.gbCalibracao.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gbCalibracao.Size = New System.Drawing.Size(1144, 607)
        Me.gbCalibracao.TabIndex = 12
        Me.gbCalibracao.TabStop = false
        Me.gbCalibracao.Text = "Calibração"
        Me.gbCalibracao.Visible = false
        '
        'tabCalibracao
        '
        Me.tabCalibracao.Controls.Add(Me.TabTrocaSerial)
        Me.tabCalibracao.Controls.Add(Me.tabGeral)
        Me.tabCalibracao.Controls.Add(Me.tabMudarWUC401)
        Me.tabCalibracao.Controls.Add(Me.tabArquivo)
        Me.tabCalibracao.HotTrack = true
        Me.tabCalibracao.Location = New System.Drawing.Point(15, 30)
        Me.tabCalibracao.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.tabCalibracao.Name = "tabCalibracao"
        Me.tabCalibracao.SelectedIndex = 0
        Me.tabCalibracao.Size = New System.Drawing.Size(1120, 565)
        Me.tabCalibracao.TabIndex = 0
        '
        'tabGeral
        '
        Me.tabGeral.Controls.Add(Me.dgCalibSaidas)
        Me.tabGeral.Controls.Add(Me.gbTemp)
        Me.tabGeral.Controls.Add(Me.GroupBox2)
        Me.tabGeral.Controls.Add(Me.gbSaidaAnalogica)
        Me.tabGeral.Controls.Add(Me.gbCorrentePT100_800C)
        Me.tabGeral.Controls.Add(Me.gbZeroPT100Linha)
        Me.tabGeral.Controls.Add(Me.GroupBox6)
        Me.tabGeral.Controls.Add(Me.GroupBox4)
        Me.tabGeral.Controls.Add(Me.GroupBox5)
        Me.tabGeral.Controls.Add(Me.gbZeroEscalaPot)
        Me.tabGeral.Controls.Add(Me.gbCorrPT100mAC1)
        Me.tabGeral.Controls.Add(Me.gbEscalaPT620mV)
        Me.tabGeral.Controls.Add(Me.gbSpanPT100Linha)
        Me.tabGeral.Controls.Add(Me.gbZeroPT100_75mA)
        Me.tabGeral.Controls.Add(Me.gbEscala35mV)
        Me.tabGeral.Controls.Add(Me.gbEscala)
        Me.tabGeral.Controls.Add(Me.gbEscala150mV)
        Me.tabGeral.Controls.Add(Me.gbEscala10V)
        Me.tabGeral.Controls.Add(Me.gbEscala75mV)
        Me.tabGeral.Controls.Add(Me.gbEscala5V)
        Me.tabGeral.Location = New System.Drawing.Point(4, 25)
        Me.tabGeral.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.tabGeral.Name = "tabGeral"
        Me.tabGeral.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.tabGeral.Size = New System.Drawing.Size(1112, 536)
        Me.tabGeral.TabIndex = 0
        Me.tabGeral.Text = "Geral"
        Me.tabGeral.UseVisualStyleBackColor = true
        '
        'dgCalibSaidas
        '
        Me.dgCalibSaidas.AllowUserToAddRows = false
        Me.dgCalibSaidas.AllowUserToDeleteRows = false
        Me.dgCalibSaidas.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgCalibSaidas.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colEnd, Me.colValor, Me.colSaida})
        Me.dgCalibSaidas.Location = New System.Drawing.Point(20, 409)
        Me.dgCalibSaidas.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.dgCalibSaidas.Name = "dgCalibSaidas"
        Me.dgCalibSaidas.ReadOnly = true
        Me.dgCalibSaidas.RowHeadersWidth = 51
        Me.dgCalibSaidas.Size = New System.Drawing.Size(523, 105)
        Me.dgCalibSaidas.TabIndex = 99
        '
        'colEnd
        '
        Me.colEnd.HeaderText = "End"
        Me.colEnd.MinimumWidth = 6
        Me.colEnd.Name = "colEnd"
        Me.colEnd.ReadOnly = true
        Me.colEnd.Width = 125
        '
        'colValor
        '
        Me.colValor.HeaderText = "Valor"
        Me.colValor.MinimumWidth = 6
        Me.colValor.Name = "colValor"
        Me.colValor.ReadOnly = true
        Me.colValor.Width = 125
        '
        'colSaida
        '
        Me.colSaida.HeaderText = "Saída"
        Me.colSaida.MinimumWidth = 6
        Me.colSaida.Name = "colSaida"
        Me.colSaida.ReadOnly = true
        Me.colSaida.Width = 125
        '
        'gbTemp
        '
        Me.gbTemp.Controls.Add(Me.txtPT100_1Temp_In)
        Me.gbTemp.Controls.Add(Me.cmdPT100_1Temp)
        Me.gbTemp.Controls.Add(Me.txtPT100_1Temp_Out)
        Me.gbTemp.ForeColor = System.Drawing.Color.Red
        Me.gbTemp.Location = New System.Drawing.Point(4, 514)
        Me.gbTemp.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gbTemp.Name = "gbTemp"
        Me.gbTemp.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gbTemp.Size = New System.Drawing.Size(261, 96)
        Me.gbTemp.TabIndex = 98
        Me.gbTemp.TabStop = false
        Me.gbTemp.Text = "Temperatura ºC"
        Me.gbTemp.Visible = false
        '
        'txtPT100_1Temp_In
        '
        Me.txtPT100_1Temp_In.Location = New System.Drawing.Point(145, 23)
        Me.txtPT100_1Temp_In.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtPT100_1Temp_In.Name = "txtPT100_1Temp_In"
        Me.txtPT100_1Temp_In.Size = New System.Drawing.Size(101, 22)
        Me.txtPT100_1Temp_In.TabIndex = 55
        '
        'cmdPT100_1Temp
        '
        Me.cmdPT100_1Temp.Location = New System.Drawing.Point(8, 23)
        Me.cmdPT100_1Temp.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdPT100_1Temp.Name = "cmdPT100_1Temp"
        Me.cmdPT100_1Temp.Size = New System.Drawing.Size(67, 28)
        Me.cmdPT100_1Temp.TabIndex = 54
        Me.cmdPT100_1Temp.Text = "Enviar"
        Me.cmdPT100_1Temp.UseVisualStyleBackColor = true
        '
        'txtPT100_1Temp_Out
        '
        Me.txtPT100_1Temp_Out.Location = New System.Drawing.Point(145, 59)
        Me.txtPT100_1Temp_Out.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtPT100_1Temp_Out.Name = "txtPT100_1Temp_Out"
        Me.txtPT100_1Temp_Out.ReadOnly = true
        Me.txtPT100_1Temp_Out.Size = New System.Drawing.Size(101, 22)
        Me.txtPT100_1Temp_Out.TabIndex = 38
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtSpanS2AnaCorrenteAD)
        Me.GroupBox2.Controls.Add(Me.txtSpanS2AnaTensaoAD)
        Me.GroupBox2.Controls.Add(Me.txtSpanS2AnaTensao)
        Me.GroupBox2.Controls.Add(Me.txtSpanS2AnaCorrente)
        Me.GroupBox2.Controls.Add(Me.cmdSpanS2AnaTensao)
        Me.GroupBox2.Controls.Add(Me.cmdSpanS2AnaCorrente)
        Me.GroupBox2.Location = New System.Drawing.Point(837, 335)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox2.Size = New System.Drawing.Size(255, 178)
        Me.GroupBox2.TabIndex = 97
        Me.GroupBox2.TabStop = false
        Me.GroupBox2.Text = " Saída Analógica S2"
        '
        'txtSpanS2AnaCorrenteAD
        '
        Me.txtSpanS2AnaCorrenteAD.AcceptsReturn = true
        Me.txtSpanS2AnaCorrenteAD.Location = New System.Drawing.Point(105, 60)
        Me.txtSpanS2AnaCorrenteAD.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtSpanS2AnaCorrenteAD.Name = "txtSpanS2AnaCorrenteAD"
        Me.txtSpanS2AnaCorrenteAD.ReadOnly = true
        Me.txtSpanS2AnaCorrenteAD.Size = New System.Drawing.Size(101, 22)
        Me.txtSpanS2AnaCorrenteAD.TabIndex = 71
        '
        'txtSpanS2AnaTensaoAD
        '
        Me.txtSpanS2AnaTensaoAD.Location = New System.Drawing.Point(105, 130)
        Me.txtSpanS2AnaTensaoAD.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtSpanS2AnaTensaoAD.Name = "txtSpanS2AnaTensaoAD"
        Me.txtSpanS2AnaTensaoAD.ReadOnly = true
        Me.txtSpanS2AnaTensaoAD.Size = New System.Drawing.Size(101, 22)
        Me.txtSpanS2AnaTensaoAD.TabIndex = 70
        Me.txtSpanS2AnaTensaoAD.Visible = false
        '
        'txtSpanS2AnaTensao
        '
        Me.txtSpanS2AnaTensao.Location = New System.Drawing.Point(105, 98)
        Me.txtSpanS2AnaTensao.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtSpanS2AnaTensao.Name = "txtSpanS2AnaTensao"
        Me.txtSpanS2AnaTensao.ReadOnly = true
        Me.txtSpanS2AnaTensao.Size = New System.Drawing.Size(101, 22)
        Me.txtSpanS2AnaTensao.TabIndex = 37
        Me.txtSpanS2AnaTensao.Visible = false
        '
        'txtSpanS2AnaCorrente
        '
        Me.txtSpanS2AnaCorrente.AcceptsReturn = true
        Me.txtSpanS2AnaCorrente.Location = New System.Drawing.Point(105, 28)
        Me.txtSpanS2AnaCorrente.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtSpanS2AnaCorrente.Name = "txtSpanS2AnaCorrente"
        Me.txtSpanS2AnaCorrente.ReadOnly = true
        Me.txtSpanS2AnaCorrente.Size = New System.Drawing.Size(101, 22)
        Me.txtSpanS2AnaCorrente.TabIndex = 31
        '
        'cmdSpanS2AnaTensao
        '
        Me.cmdSpanS2AnaTensao.Location = New System.Drawing.Point(8, 95)
        Me.cmdSpanS2AnaTensao.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdSpanS2AnaTensao.Name = "cmdSpanS2AnaTensao"
        Me.cmdSpanS2AnaTensao.Size = New System.Drawing.Size(84, 28)
        Me.cmdSpanS2AnaTensao.TabIndex = 55
        Me.cmdSpanS2AnaTensao.Text = "Tensão"
        Me.cmdSpanS2AnaTensao.UseVisualStyleBackColor = true
        Me.cmdSpanS2AnaTensao.Visible = false
        '
        'cmdSpanS2AnaCorrente
        '
        Me.cmdSpanS2AnaCorrente.Location = New System.Drawing.Point(8, 26)
        Me.cmdSpanS2AnaCorrente.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdSpanS2AnaCorrente.Name = "cmdSpanS2AnaCorrente"
        Me.cmdSpanS2AnaCorrente.Size = New System.Drawing.Size(84, 28)
        Me.cmdSpanS2AnaCorrente.TabIndex = 57
        Me.cmdSpanS2AnaCorrente.Text = "Corrente"
        Me.cmdSpanS2AnaCorrente.UseVisualStyleBackColor = true
        '
        'gbSaidaAnalogica
        '
        Me.gbSaidaAnalogica.Controls.Add(Me.txtSpanS1AnaCorrenteAD)
        Me.gbSaidaAnalogica.Controls.Add(Me.txtSpanS1AnaCorrente)
        Me.gbSaidaAnalogica.Controls.Add(Me.txtSpanS1AnaTensaoAD)
        Me.gbSaidaAnalogica.Controls.Add(Me.cmdSpanS1AnaCorrente)
        Me.gbSaidaAnalogica.Controls.Add(Me.cmdSpanS1AnaTensao)
        Me.gbSaidaAnalogica.Controls.Add(Me.txtSpanS1AnaTensao)
        Me.gbSaidaAnalogica.Location = New System.Drawing.Point(564, 329)
        Me.gbSaidaAnalogica.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gbSaidaAnalogica.Name = "gbSaidaAnalogica"
        Me.gbSaidaAnalogica.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gbSaidaAnalogica.Size = New System.Drawing.Size(261, 185)
        Me.gbSaidaAnalogica.TabIndex = 96
        Me.gbSaidaAnalogica.TabStop = false
        Me.gbSaidaAnalogica.Text = " Saída Analógica S1"
        '
        'txtSpanS1AnaCorrenteAD
        '
        Me.txtSpanS1AnaCorrenteAD.AcceptsReturn = true
        Me.txtSpanS1AnaCorrenteAD.Location = New System.Drawing.Point(105, 60)
        Me.txtSpanS1AnaCorrenteAD.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtSpanS1AnaCorrenteAD.Name = "txtSpanS1AnaCorrenteAD"
        Me.txtSpanS1AnaCorrenteAD.ReadOnly = true
        Me.txtSpanS1AnaCorrenteAD.Size = New System.Drawing.Size(101, 22)
        Me.txtSpanS1AnaCorrenteAD.TabIndex = 71
        '
        'txtSpanS1AnaCorrente
        '
        Me.txtSpanS1AnaCorrente.AcceptsReturn = true
        Me.txtSpanS1AnaCorrente.Location = New System.Drawing.Point(105, 28)
        Me.txtSpanS1AnaCorrente.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtSpanS1AnaCorrente.Name = "txtSpanS1AnaCorrente"
        Me.txtSpanS1AnaCorrente.ReadOnly = true
        Me.txtSpanS1AnaCorrente.Size = New System.Drawing.Size(101, 22)
        Me.txtSpanS1AnaCorrente.TabIndex = 31
        '
        'txtSpanS1AnaTensaoAD
        '
        Me.txtSpanS1AnaTensaoAD.Location = New System.Drawing.Point(105, 129)
        Me.txtSpanS1AnaTensaoAD.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtSpanS1AnaTensaoAD.Name = "txtSpanS1AnaTensaoAD"
        Me.txtSpanS1AnaTensaoAD.ReadOnly = true
        Me.txtSpanS1AnaTensaoAD.Size = New System.Drawing.Size(101, 22)
        Me.txtSpanS1AnaTensaoAD.TabIndex = 70
        Me.txtSpanS1AnaTensaoAD.Visible = false
        '
        'cmdSpanS1AnaCorrente
        '
        Me.cmdSpanS1AnaCorrente.Location = New System.Drawing.Point(8, 26)
        Me.cmdSpanS1AnaCorrente.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdSpanS1AnaCorrente.Name = "cmdSpanS1AnaCorrente"
        Me.cmdSpanS1AnaCorrente.Size = New System.Drawing.Size(84, 28)
        Me.cmdSpanS1AnaCorrente.TabIndex = 57
        Me.cmdSpanS1AnaCorrente.Text = "Corrente"
        Me.cmdSpanS1AnaCorrente.UseVisualStyleBackColor = true
        '
        'cmdSpanS1AnaTensao
        '
        Me.cmdSpanS1AnaTensao.Location = New System.Drawing.Point(8, 94)
        Me.cmdSpanS1AnaTensao.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdSpanS1AnaTensao.Name = "cmdSpanS1AnaTensao"
        Me.cmdSpanS1AnaTensao.Size = New System.Drawing.Size(84, 28)
        Me.cmdSpanS1AnaTensao.TabIndex = 55
        Me.cmdSpanS1AnaTensao.Text = "Tensão"
        Me.cmdSpanS1AnaTensao.UseVisualStyleBackColor = true
        Me.cmdSpanS1AnaTensao.Visible = false
        '
        'txtSpanS1AnaTensao
        '
        Me.txtSpanS1AnaTensao.Location = New System.Drawing.Point(105, 97)
        Me.txtSpanS1AnaTensao.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtSpanS1AnaTensao.Name = "txtSpanS1AnaTensao"
        Me.txtSpanS1AnaTensao.ReadOnly = true
        Me.txtSpanS1AnaTensao.Size = New System.Drawing.Size(101, 22)
        Me.txtSpanS1AnaTensao.TabIndex = 37
        Me.txtSpanS1AnaTensao.Visible = false
        '
        'gbCorrentePT100_800C
        '
        Me.gbCorrentePT100_800C.Controls.Add(Me.cmdCorrPT100_800C)
        Me.gbCorrentePT100_800C.Controls.Add(Me.txtPT100_800C)
        Me.gbCorrentePT100_800C.ForeColor = System.Drawing.Color.Red
        Me.gbCorrentePT100_800C.Location = New System.Drawing.Point(517, 592)
        Me.gbCorrentePT100_800C.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gbCorrentePT100_800C.Name = "gbCorrentePT100_800C"
        Me.gbCorrentePT100_800C.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gbCorrentePT100_800C.Size = New System.Drawing.Size(257, 62)
        Me.gbCorrentePT100_800C.TabIndex = 93
        Me.gbCorrentePT100_800C.TabStop = false
        Me.gbCorrentePT100_800C.Text = "Corrente PT100 800ºC"
        Me.gbCorrentePT100_800C.Visible = false
        '
        'cmdCorrPT100_800C
        '
        Me.cmdCorrPT100_800C.Location = New System.Drawing.Point(8, 23)
        Me.cmdCorrPT100_800C.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdCorrPT100_800C.Name = "cmdCorrPT100_800C"
        Me.cmdCorrPT100_800C.Size = New System.Drawing.Size(67, 28)
        Me.cmdCorrPT100_800C.TabIndex = 54
        Me.cmdCorrPT100_800C.Text = "Send"
        Me.cmdCorrPT100_800C.UseVisualStyleBackColor = true
        '
        'txtPT100_800C
        '
        Me.txtPT100_800C.Location = New System.Drawing.Point(88, 23)
        Me.txtPT100_800C.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtPT100_800C.Name = "txtPT100_800C"
        Me.txtPT100_800C.ReadOnly = true
        Me.txtPT100_800C.Size = New System.Drawing.Size(101, 22)
        Me.txtPT100_800C.TabIndex = 38
        '
        'gbZeroPT100Linha
        '
        Me.gbZeroPT100Linha.Controls.Add(Me.Label9)
        Me.gbZeroPT100Linha.Controls.Add(Me.Label10)
        Me.gbZeroPT100Linha.Controls.Add(Me.txtZeroPT100_AD35mA)
        Me.gbZeroPT100Linha.Controls.Add(Me.cmdZeroPT100_1_Linha)
        Me.gbZeroPT100Linha.Controls.Add(Me.txtZeroPT100_35mA)
        Me.gbZeroPT100Linha.ForeColor = System.Drawing.Color.Red
        Me.gbZeroPT100Linha.Location = New System.Drawing.Point(1076, 618)
        Me.gbZeroPT100Linha.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gbZeroPT100Linha.Name = "gbZeroPT100Linha"
        Me.gbZeroPT100Linha.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gbZeroPT100Linha.Size = New System.Drawing.Size(263, 96)
        Me.gbZeroPT100Linha.TabIndex = 92
        Me.gbZeroPT100Linha.TabStop = false
        Me.gbZeroPT100Linha.Text = " Escala PT-100 35 mV - Linha"
        Me.gbZeroPT100Linha.Visible = false
        '
        'Label9
        '
        Me.Label9.AutoSize = true
        Me.Label9.Location = New System.Drawing.Point(207, 63)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(27, 17)
        Me.Label9.TabIndex = 59
        Me.Label9.Text = "AD"
        '
        'Label10
        '
        Me.Label10.AutoSize = true
        Me.Label10.Location = New System.Drawing.Point(207, 31)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(28, 17)
        Me.Label10.TabIndex = 58
        Me.Label10.Text = "mV"
        '
        'txtZeroPT100_AD35mA
        '
        Me.txtZeroPT100_AD35mA.AcceptsReturn = true
        Me.txtZeroPT100_AD35mA.Location = New System.Drawing.Point(87, 59)
        Me.txtZeroPT100_AD35mA.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtZeroPT100_AD35mA.Name = "txtZeroPT100_AD35mA"
        Me.txtZeroPT100_AD35mA.ReadOnly = true
        Me.txtZeroPT100_AD35mA.Size = New System.Drawing.Size(101, 22)
        Me.txtZeroPT100_AD35mA.TabIndex = 28
        '
        'cmdZeroPT100_1_Linha
        '
        Me.cmdZeroPT100_1_Linha.Location = New System.Drawing.Point(8, 27)
        Me.cmdZeroPT100_1_Linha.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdZeroPT100_1_Linha.Name = "cmdZeroPT100_1_Linha"
        Me.cmdZeroPT100_1_Linha.Size = New System.Drawing.Size(67, 28)
        Me.cmdZeroPT100_1_Linha.TabIndex = 22
        Me.cmdZeroPT100_1_Linha.Text = "Zero"
        Me.cmdZeroPT100_1_Linha.UseVisualStyleBackColor = true
        '
        'txtZeroPT100_35mA
        '
        Me.txtZeroPT100_35mA.AcceptsReturn = true
        Me.txtZeroPT100_35mA.Location = New System.Drawing.Point(87, 27)
        Me.txtZeroPT100_35mA.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtZeroPT100_35mA.Name = "txtZeroPT100_35mA"
        Me.txtZeroPT100_35mA.ReadOnly = true
        Me.txtZeroPT100_35mA.Size = New System.Drawing.Size(101, 22)
        Me.txtZeroPT100_35mA.TabIndex = 27
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Label8)
        Me.GroupBox6.Controls.Add(Me.txtSpan5Aca_AD)
        Me.GroupBox6.Controls.Add(Me.cmdSpan5Aca)
        Me.GroupBox6.Controls.Add(Me.txtSpan5Aca)
        Me.GroupBox6.Location = New System.Drawing.Point(837, 207)
        Me.GroupBox6.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox6.Size = New System.Drawing.Size(255, 106)
        Me.GroupBox6.TabIndex = 95
        Me.GroupBox6.TabStop = false
        Me.GroupBox6.Text = "Span 5 Aca"
        '
        'Label8
        '
        Me.Label8.AutoSize = true
        Me.Label8.Location = New System.Drawing.Point(199, 63)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(31, 17)
        Me.Label8.TabIndex = 61
        Me.Label8.Text = "A/D"
        '
        'txtSpan5Aca_AD
        '
        Me.txtSpan5Aca_AD.Location = New System.Drawing.Point(88, 59)
        Me.txtSpan5Aca_AD.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtSpan5Aca_AD.Name = "txtSpan5Aca_AD"
        Me.txtSpan5Aca_AD.ReadOnly = true
        Me.txtSpan5Aca_AD.Size = New System.Drawing.Size(99, 22)
        Me.txtSpan5Aca_AD.TabIndex = 46
        '
        'cmdSpan5Aca
        '
        Me.cmdSpan5Aca.Location = New System.Drawing.Point(8, 23)
        Me.cmdSpan5Aca.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdSpan5Aca.Name = "cmdSpan5Aca"
        Me.cmdSpan5Aca.Size = New System.Drawing.Size(67, 28)
        Me.cmdSpan5Aca.TabIndex = 45
        Me.cmdSpan5Aca.Text = "Span"
        Me.cmdSpan5Aca.UseVisualStyleBackColor = true
        '
        'txtSpan5Aca
        '
        Me.txtSpan5Aca.Location = New System.Drawing.Point(88, 27)
        Me.txtSpan5Aca.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtSpan5Aca.Name = "txtSpan5Aca"
        Me.txtSpan5Aca.ReadOnly = true
        Me.txtSpan5Aca.Size = New System.Drawing.Size(99, 22)
        Me.txtSpan5Aca.TabIndex = 15
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label2)
        Me.GroupBox4.Controls.Add(Me.txtSpan250Vcc_AD)
        Me.GroupBox4.Controls.Add(Me.cmdSpan250Vcc)
        Me.GroupBox4.Controls.Add(Me.txtSpan250Vcc)
        Me.GroupBox4.ForeColor = System.Drawing.Color.Red
        Me.GroupBox4.Location = New System.Drawing.Point(255, 618)
        Me.GroupBox4.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox4.Size = New System.Drawing.Size(255, 91)
        Me.GroupBox4.TabIndex = 82
        Me.GroupBox4.TabStop = false
        Me.GroupBox4.Text = "Span 250 Vcc"
        Me.GroupBox4.Visible = false
        '
        'Label2
        '
        Me.Label2.AutoSize = true
        Me.Label2.Location = New System.Drawing.Point(199, 63)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(31, 17)
        Me.Label2.TabIndex = 53
        Me.Label2.Text = "A/D"
        '
        'txtSpan250Vcc_AD
        '
        Me.txtSpan250Vcc_AD.Location = New System.Drawing.Point(88, 59)
        Me.txtSpan250Vcc_AD.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtSpan250Vcc_AD.Name = "txtSpan250Vcc_AD"
        Me.txtSpan250Vcc_AD.ReadOnly = true
        Me.txtSpan250Vcc_AD.Size = New System.Drawing.Size(99, 22)
        Me.txtSpan250Vcc_AD.TabIndex = 52
        '
        'cmdSpan250Vcc
        '
        Me.cmdSpan250Vcc.Location = New System.Drawing.Point(8, 23)
        Me.cmdSpan250Vcc.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdSpan250Vcc.Name = "cmdSpan250Vcc"
        Me.cmdSpan250Vcc.Size = New System.Drawing.Size(67, 28)
        Me.cmdSpan250Vcc.TabIndex = 51
        Me.cmdSpan250Vcc.Text = "Span"
        Me.cmdSpan250Vcc.UseVisualStyleBackColor = true
        '
        'txtSpan250Vcc
        '
        Me.txtSpan250Vcc.Location = New System.Drawing.Point(87, 27)
        Me.txtSpan250Vcc.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtSpan250Vcc.Name = "txtSpan250Vcc"
        Me.txtSpan250Vcc.ReadOnly = true
        Me.txtSpan250Vcc.Size = New System.Drawing.Size(99, 22)
        Me.txtSpan250Vcc.TabIndex = 3
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label6)
        Me.GroupBox5.Controls.Add(Me.txtSpan250Vca_AD)
        Me.GroupBox5.Controls.Add(Me.cmdSpan250Vca)
        Me.GroupBox5.Controls.Add(Me.txtSpan250Vca)
        Me.GroupBox5.Location = New System.Drawing.Point(837, 108)
        Me.GroupBox5.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox5.Size = New System.Drawing.Size(255, 91)
        Me.GroupBox5.TabIndex = 81
        Me.GroupBox5.TabStop = false
        Me.GroupBox5.Text = "Span 250 Vca"
        '
        'Label6
        '
        Me.Label6.AutoSize = true
        Me.Label6.Location = New System.Drawing.Point(199, 63)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(31, 17)
        Me.Label6.TabIndex = 61
        Me.Label6.Text = "A/D"
        '
        'txtSpan250Vca_AD
        '
        Me.txtSpan250Vca_AD.Location = New System.Drawing.Point(88, 59)
        Me.txtSpan250Vca_AD.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtSpan250Vca_AD.Name = "txtSpan250Vca_AD"
        Me.txtSpan250Vca_AD.ReadOnly = true
        Me.txtSpan250Vca_AD.Size = New System.Drawing.Size(99, 22)
        Me.txtSpan250Vca_AD.TabIndex = 46
        '
        'cmdSpan250Vca
        '
        Me.cmdSpan250Vca.Location = New System.Drawing.Point(8, 23)
        Me.cmdSpan250Vca.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdSpan250Vca.Name = "cmdSpan250Vca"
        Me.cmdSpan250Vca.Size = New System.Drawing.Size(67, 28)
        Me.cmdSpan250Vca.TabIndex = 45
        Me.cmdSpan250Vca.Text = "Span"
        Me.cmdSpan250Vca.UseVisualStyleBackColor = true
        '
        'txtSpan250Vca
        '
        Me.txtSpan250Vca.Location = New System.Drawing.Point(88, 27)
        Me.txtSpan250Vca.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtSpan250Vca.Name = "txtSpan250Vca"
        Me.txtSpan250Vca.ReadOnly = true
        Me.txtSpan250Vca.Size = New System.Drawing.Size(99, 22)
        Me.txtSpan250Vca.TabIndex = 15
        '
        'gbZeroEscalaPot
        '
        Me.gbZeroEscalaPot.Controls.Add(Me.cmdZeroWUC401_250Vca)
        Me.gbZeroEscalaPot.Controls.Add(Me.Label5)
        Me.gbZeroEscalaPot.Controls.Add(Me.txtZero250Vca)
        Me.gbZeroEscalaPot.Location = New System.Drawing.Point(832, 7)
        Me.gbZeroEscalaPot.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gbZeroEscalaPot.Name = "gbZeroEscalaPot"
        Me.gbZeroEscalaPot.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gbZeroEscalaPot.Size = New System.Drawing.Size(260, 91)
        Me.gbZeroEscalaPot.TabIndex = 61
        Me.gbZeroEscalaPot.TabStop = false
        Me.gbZeroEscalaPot.Text = "Zero Escala Vac"
        '
        'cmdZeroWUC401_250Vca
        '
        Me.cmdZeroWUC401_250Vca.Location = New System.Drawing.Point(13, 36)
        Me.cmdZeroWUC401_250Vca.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdZeroWUC401_250Vca.Name = "cmdZeroWUC401_250Vca"
        Me.cmdZeroWUC401_250Vca.Size = New System.Drawing.Size(67, 28)
        Me.cmdZeroWUC401_250Vca.TabIndex = 30
        Me.cmdZeroWUC401_250Vca.Text = "Zero"
        Me.cmdZeroWUC401_250Vca.UseVisualStyleBackColor = true
        '
        'Label5
        '
        Me.Label5.AutoSize = true
        Me.Label5.Location = New System.Drawing.Point(197, 41)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(56, 17)
        Me.Label5.TabIndex = 29
        Me.Label5.Text = "250Vca"
        '
        'txtZero250Vca
        '
        Me.txtZero250Vca.Location = New System.Drawing.Point(89, 37)
        Me.txtZero250Vca.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtZero250Vca.Name = "txtZero250Vca"
        Me.txtZero250Vca.ReadOnly = true
        Me.txtZero250Vca.Size = New System.Drawing.Size(99, 22)
        Me.txtZero250Vca.TabIndex = 24
        '
        'gbCorrPT100mAC1
        '
        Me.gbCorrPT100mAC1.Controls.Add(Me.cmdCorrPT100mAC1)
        Me.gbCorrPT100mAC1.Controls.Add(Me.txtCorrPT100_20mA)
        Me.gbCorrPT100mAC1.Location = New System.Drawing.Point(564, 7)
        Me.gbCorrPT100mAC1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gbCorrPT100mAC1.Name = "gbCorrPT100mAC1"
        Me.gbCorrPT100mAC1.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gbCorrPT100mAC1.Size = New System.Drawing.Size(257, 91)
        Me.gbCorrPT100mAC1.TabIndex = 92
        Me.gbCorrPT100mAC1.TabStop = false
        Me.gbCorrPT100mAC1.Text = "Escala Corrente  20 mA"
        '
        'cmdCorrPT100mAC1
        '
        Me.cmdCorrPT100mAC1.Location = New System.Drawing.Point(8, 36)
        Me.cmdCorrPT100mAC1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdCorrPT100mAC1.Name = "cmdCorrPT100mAC1"
        Me.cmdCorrPT100mAC1.Size = New System.Drawing.Size(67, 28)
        Me.cmdCorrPT100mAC1.TabIndex = 54
        Me.cmdCorrPT100mAC1.Text = "Span"
        Me.cmdCorrPT100mAC1.UseVisualStyleBackColor = true
        '
        'txtCorrPT100_20mA
        '
        Me.txtCorrPT100_20mA.Location = New System.Drawing.Point(88, 36)
        Me.txtCorrPT100_20mA.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtCorrPT100_20mA.Name = "txtCorrPT100_20mA"
        Me.txtCorrPT100_20mA.ReadOnly = true
        Me.txtCorrPT100_20mA.Size = New System.Drawing.Size(101, 22)
        Me.txtCorrPT100_20mA.TabIndex = 38
        '
        'gbEscalaPT620mV
        '
        Me.gbEscalaPT620mV.Controls.Add(Me.Label12)
        Me.gbEscalaPT620mV.Controls.Add(Me.Label11)
        Me.gbEscalaPT620mV.Controls.Add(Me.txtSpanPT100_AD75mV)
        Me.gbEscalaPT620mV.Controls.Add(Me.cmdSpanPT100_620mV)
        Me.gbEscalaPT620mV.Controls.Add(Me.txtSpanPT100_75mV)
        Me.gbEscalaPT620mV.Location = New System.Drawing.Point(563, 207)
        Me.gbEscalaPT620mV.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gbEscalaPT620mV.Name = "gbEscalaPT620mV"
        Me.gbEscalaPT620mV.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gbEscalaPT620mV.Size = New System.Drawing.Size(263, 106)
        Me.gbEscalaPT620mV.TabIndex = 90
        Me.gbEscalaPT620mV.TabStop = false
        Me.gbEscalaPT620mV.Text = "Span PT-100 (700ºC)"
        '
        'Label12
        '
        Me.Label12.AutoSize = true
        Me.Label12.Location = New System.Drawing.Point(207, 63)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(27, 17)
        Me.Label12.TabIndex = 57
        Me.Label12.Text = "AD"
        '
        'Label11
        '
        Me.Label11.AutoSize = true
        Me.Label11.Location = New System.Drawing.Point(207, 31)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(28, 17)
        Me.Label11.TabIndex = 56
        Me.Label11.Text = "mV"
        '
        'txtSpanPT100_AD75mV
        '
        Me.txtSpanPT100_AD75mV.AcceptsReturn = true
        Me.txtSpanPT100_AD75mV.Location = New System.Drawing.Point(87, 59)
        Me.txtSpanPT100_AD75mV.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtSpanPT100_AD75mV.Name = "txtSpanPT100_AD75mV"
        Me.txtSpanPT100_AD75mV.ReadOnly = true
        Me.txtSpanPT100_AD75mV.Size = New System.Drawing.Size(101, 22)
        Me.txtSpanPT100_AD75mV.TabIndex = 28
        '
        'cmdSpanPT100_620mV
        '
        Me.cmdSpanPT100_620mV.Location = New System.Drawing.Point(8, 27)
        Me.cmdSpanPT100_620mV.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdSpanPT100_620mV.Name = "cmdSpanPT100_620mV"
        Me.cmdSpanPT100_620mV.Size = New System.Drawing.Size(67, 28)
        Me.cmdSpanPT100_620mV.TabIndex = 22
        Me.cmdSpanPT100_620mV.Text = "Span"
        Me.cmdSpanPT100_620mV.UseVisualStyleBackColor = true
        '
        'txtSpanPT100_75mV
        '
        Me.txtSpanPT100_75mV.AcceptsReturn = true
        Me.txtSpanPT100_75mV.Location = New System.Drawing.Point(87, 27)
        Me.txtSpanPT100_75mV.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtSpanPT100_75mV.Name = "txtSpanPT100_75mV"
        Me.txtSpanPT100_75mV.ReadOnly = true
        Me.txtSpanPT100_75mV.Size = New System.Drawing.Size(101, 22)
        Me.txtSpanPT100_75mV.TabIndex = 27
        '
        'gbSpanPT100Linha
        '
        Me.gbSpanPT100Linha.Controls.Add(Me.Label38)
        Me.gbSpanPT100Linha.Controls.Add(Me.Label39)
        Me.gbSpanPT100Linha.Controls.Add(Me.txtSpanPT100_AD35mV)
        Me.gbSpanPT100Linha.Controls.Add(Me.cmdSpanPT100_1_Linha)
        Me.gbSpanPT100Linha.Controls.Add(Me.txtSpanPT100_35mV)
        Me.gbSpanPT100Linha.ForeColor = System.Drawing.Color.Red
        Me.gbSpanPT100Linha.Location = New System.Drawing.Point(803, 618)
        Me.gbSpanPT100Linha.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gbSpanPT100Linha.Name = "gbSpanPT100Linha"
        Me.gbSpanPT100Linha.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gbSpanPT100Linha.Size = New System.Drawing.Size(263, 96)
        Me.gbSpanPT100Linha.TabIndex = 91
        Me.gbSpanPT100Linha.TabStop = false
        Me.gbSpanPT100Linha.Text = " Escala PT-100 35 mV - Linha"
        Me.gbSpanPT100Linha.Visible = false
        '
        'Label38
        '
        Me.Label38.AutoSize = true
        Me.Label38.Location = New System.Drawing.Point(207, 63)
        Me.Label38.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(27, 17)
        Me.Label38.TabIndex = 59
        Me.Label38.Text = "AD"
        '
        'Label39
        '
        Me.Label39.AutoSize = true
        Me.Label39.Location = New System.Drawing.Point(207, 31)
        Me.Label39.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(28, 17)
        Me.Label39.TabIndex = 58
        Me.Label39.Text = "mV"
        '
        'txtSpanPT100_AD35mV
        '
        Me.txtSpanPT100_AD35mV.AcceptsReturn = true
        Me.txtSpanPT100_AD35mV.Location = New System.Drawing.Point(87, 59)
        Me.txtSpanPT100_AD35mV.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtSpanPT100_AD35mV.Name = "txtSpanPT100_AD35mV"
        Me.txtSpanPT100_AD35mV.ReadOnly = true
        Me.txtSpanPT100_AD35mV.Size = New System.Drawing.Size(101, 22)
        Me.txtSpanPT100_AD35mV.TabIndex = 28
        '
        'cmdSpanPT100_1_Linha
        '
        Me.cmdSpanPT100_1_Linha.Location = New System.Drawing.Point(8, 27)
        Me.cmdSpanPT100_1_Linha.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdSpanPT100_1_Linha.Name = "cmdSpanPT100_1_Linha"
        Me.cmdSpanPT100_1_Linha.Size = New System.Drawing.Size(67, 28)
        Me.cmdSpanPT100_1_Linha.TabIndex = 22
        Me.cmdSpanPT100_1_Linha.Text = "Span"
        Me.cmdSpanPT100_1_Linha.UseVisualStyleBackColor = true
        '
        'txtSpanPT100_35mV
        '
        Me.txtSpanPT100_35mV.AcceptsReturn = true
        Me.txtSpanPT100_35mV.Location = New System.Drawing.Point(87, 27)
        Me.txtSpanPT100_35mV.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtSpanPT100_35mV.Name = "txtSpanPT100_35mV"
        Me.txtSpanPT100_35mV.ReadOnly = true
        Me.txtSpanPT100_35mV.Size = New System.Drawing.Size(101, 22)
        Me.txtSpanPT100_35mV.TabIndex = 27
        '
        'gbZeroPT100_75mA
        '
        Me.gbZeroPT100_75mA.Controls.Add(Me.Label16)
        Me.gbZeroPT100_75mA.Controls.Add(Me.Label13)
        Me.gbZeroPT100_75mA.Controls.Add(Me.txtZeroPT100AD_75mA)
        Me.gbZeroPT100_75mA.Controls.Add(Me.txtZeroPT100_75mA)
        Me.gbZeroPT100_75mA.Controls.Add(Me.cmdZeroPT100_C1)
        Me.gbZeroPT100_75mA.Location = New System.Drawing.Point(563, 107)
        Me.gbZeroPT100_75mA.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gbZeroPT100_75mA.Name = "gbZeroPT100_75mA"
        Me.gbZeroPT100_75mA.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gbZeroPT100_75mA.Size = New System.Drawing.Size(259, 92)
        Me.gbZeroPT100_75mA.TabIndex = 89
        Me.gbZeroPT100_75mA.TabStop = false
        Me.gbZeroPT100_75mA.Text = "Zero PT-100 (-190ºC)"
        '
        'Label16
        '
        Me.Label16.AutoSize = true
        Me.Label16.Location = New System.Drawing.Point(205, 30)
        Me.Label16.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(28, 17)
        Me.Label16.TabIndex = 62
        Me.Label16.Text = "mV"
        '
        'Label13
        '
        Me.Label13.AutoSize = true
        Me.Label13.Location = New System.Drawing.Point(207, 59)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(27, 17)
        Me.Label13.TabIndex = 61
        Me.Label13.Text = "AD"
        '
        'txtZeroPT100AD_75mA
        '
        Me.txtZeroPT100AD_75mA.AcceptsReturn = true
        Me.txtZeroPT100AD_75mA.Location = New System.Drawing.Point(87, 55)
        Me.txtZeroPT100AD_75mA.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtZeroPT100AD_75mA.Name = "txtZeroPT100AD_75mA"
        Me.txtZeroPT100AD_75mA.ReadOnly = true
        Me.txtZeroPT100AD_75mA.Size = New System.Drawing.Size(101, 22)
        Me.txtZeroPT100AD_75mA.TabIndex = 45
        '
        'txtZeroPT100_75mA
        '
        Me.txtZeroPT100_75mA.AcceptsReturn = true
        Me.txtZeroPT100_75mA.Location = New System.Drawing.Point(87, 27)
        Me.txtZeroPT100_75mA.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtZeroPT100_75mA.Name = "txtZeroPT100_75mA"
        Me.txtZeroPT100_75mA.ReadOnly = true
        Me.txtZeroPT100_75mA.Size = New System.Drawing.Size(101, 22)
        Me.txtZeroPT100_75mA.TabIndex = 45
        '
        'cmdZeroPT100_C1
        '
        Me.cmdZeroPT100_C1.Location = New System.Drawing.Point(8, 25)
        Me.cmdZeroPT100_C1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdZeroPT100_C1.Name = "cmdZeroPT100_C1"
        Me.cmdZeroPT100_C1.Size = New System.Drawing.Size(67, 28)
        Me.cmdZeroPT100_C1.TabIndex = 44
        Me.cmdZeroPT100_C1.Text = "Zero"
        Me.cmdZeroPT100_C1.UseVisualStyleBackColor = true
        '
        'gbEscala35mV
        '
        Me.gbEscala35mV.Controls.Add(Me.Label91)
        Me.gbEscala35mV.Controls.Add(Me.txtSpanAD35mV)
        Me.gbEscala35mV.Controls.Add(Me.cmdSpan35mV)
        Me.gbEscala35mV.Controls.Add(Me.txtSpan35mV)
        Me.gbEscala35mV.Location = New System.Drawing.Point(289, 207)
        Me.gbEscala35mV.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gbEscala35mV.Name = "gbEscala35mV"
        Me.gbEscala35mV.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gbEscala35mV.Size = New System.Drawing.Size(253, 90)
        Me.gbEscala35mV.TabIndex = 88
        Me.gbEscala35mV.TabStop = false
        Me.gbEscala35mV.Text = "Escala 35mV"
        '
        'Label91
        '
        Me.Label91.AutoSize = true
        Me.Label91.Location = New System.Drawing.Point(201, 63)
        Me.Label91.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(31, 17)
        Me.Label91.TabIndex = 49
        Me.Label91.Text = "A/D"
        '
        'txtSpanAD35mV
        '
        Me.txtSpanAD35mV.Location = New System.Drawing.Point(88, 55)
        Me.txtSpanAD35mV.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtSpanAD35mV.Name = "txtSpanAD35mV"
        Me.txtSpanAD35mV.ReadOnly = true
        Me.txtSpanAD35mV.Size = New System.Drawing.Size(99, 22)
        Me.txtSpanAD35mV.TabIndex = 50
        '
        'cmdSpan35mV
        '
        Me.cmdSpan35mV.Location = New System.Drawing.Point(8, 23)
        Me.cmdSpan35mV.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdSpan35mV.Name = "cmdSpan35mV"
        Me.cmdSpan35mV.Size = New System.Drawing.Size(67, 28)
        Me.cmdSpan35mV.TabIndex = 49
        Me.cmdSpan35mV.Text = "Span"
        Me.cmdSpan35mV.UseVisualStyleBackColor = true
        '
        'txtSpan35mV
        '
        Me.txtSpan35mV.Location = New System.Drawing.Point(88, 23)
        Me.txtSpan35mV.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtSpan35mV.Name = "txtSpan35mV"
        Me.txtSpan35mV.ReadOnly = true
        Me.txtSpan35mV.Size = New System.Drawing.Size(99, 22)
        Me.txtSpan35mV.TabIndex = 11
        '
        'gbEscala10V
        '
        Me.gbEscala10V.Controls.Add(Me.Label15)
        Me.gbEscala10V.Controls.Add(Me.txtSpanAD10V)
        Me.gbEscala10V.Controls.Add(Me.cmdSpan10V)
        Me.gbEscala10V.Controls.Add(Me.txtSpan10V)
        Me.gbEscala10V.Location = New System.Drawing.Point(289, 7)
        Me.gbEscala10V.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gbEscala10V.Name = "gbEscala10V"
        Me.gbEscala10V.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gbEscala10V.Size = New System.Drawing.Size(255, 91)
        Me.gbEscala10V.TabIndex = 80
        Me.gbEscala10V.TabStop = false
        Me.gbEscala10V.Text = " Escala 10 V"
        '
        'Label15
        '
        Me.Label15.AutoSize = true
        Me.Label15.Location = New System.Drawing.Point(199, 63)
        Me.Label15.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(31, 17)
        Me.Label15.TabIndex = 53
        Me.Label15.Text = "A/D"
        '
        'txtSpanAD10V
        '
        Me.txtSpanAD10V.Location = New System.Drawing.Point(88, 59)
        Me.txtSpanAD10V.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtSpanAD10V.Name = "txtSpanAD10V"
        Me.txtSpanAD10V.ReadOnly = true
        Me.txtSpanAD10V.Size = New System.Drawing.Size(99, 22)
        Me.txtSpanAD10V.TabIndex = 52
        '
        'cmdSpan10V
        '
        Me.cmdSpan10V.Location = New System.Drawing.Point(8, 23)
        Me.cmdSpan10V.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdSpan10V.Name = "cmdSpan10V"
        Me.cmdSpan10V.Size = New System.Drawing.Size(67, 28)
        Me.cmdSpan10V.TabIndex = 51
        Me.cmdSpan10V.Text = "Span"
        Me.cmdSpan10V.UseVisualStyleBackColor = true
        '
        'txtSpan10V
        '
        Me.txtSpan10V.Location = New System.Drawing.Point(87, 27)
        Me.txtSpan10V.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtSpan10V.Name = "txtSpan10V"
        Me.txtSpan10V.ReadOnly = true
        Me.txtSpan10V.Size = New System.Drawing.Size(99, 22)
        Me.txtSpan10V.TabIndex = 3
        '
        'gbEscala75mV
        '
        Me.gbEscala75mV.Controls.Add(Me.Label7)
        Me.gbEscala75mV.Controls.Add(Me.txtSpanAD75mV)
        Me.gbEscala75mV.Controls.Add(Me.cmdSpan75mV)
        Me.gbEscala75mV.Controls.Add(Me.txtSpan75mV)
        Me.gbEscala75mV.ForeColor = System.Drawing.SystemColors.ControlText
        Me.gbEscala75mV.Location = New System.Drawing.Point(289, 305)
        Me.gbEscala75mV.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gbEscala75mV.Name = "gbEscala75mV"
        Me.gbEscala75mV.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gbEscala75mV.Size = New System.Drawing.Size(253, 90)
        Me.gbEscala75mV.TabIndex = 62
        Me.gbEscala75mV.TabStop = false
        Me.gbEscala75mV.Text = "Escala 75mV"
        '
        'Label7
        '
        Me.Label7.AutoSize = true
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(201, 63)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(31, 17)
        Me.Label7.TabIndex = 49
        Me.Label7.Text = "A/D"
        '
        'txtSpanAD75mV
        '
        Me.txtSpanAD75mV.Location = New System.Drawing.Point(88, 55)
        Me.txtSpanAD75mV.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtSpanAD75mV.Name = "txtSpanAD75mV"
        Me.txtSpanAD75mV.ReadOnly = true
        Me.txtSpanAD75mV.Size = New System.Drawing.Size(99, 22)
        Me.txtSpanAD75mV.TabIndex = 50
        '
        'cmdSpan75mV
        '
        Me.cmdSpan75mV.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSpan75mV.Location = New System.Drawing.Point(8, 23)
        Me.cmdSpan75mV.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdSpan75mV.Name = "cmdSpan75mV"
        Me.cmdSpan75mV.Size = New System.Drawing.Size(67, 28)
        Me.cmdSpan75mV.TabIndex = 49
        Me.cmdSpan75mV.Text = "Span"
        Me.cmdSpan75mV.UseVisualStyleBackColor = true
        '
        'txtSpan75mV
        '
        Me.txtSpan75mV.Location = New System.Drawing.Point(88, 23)
        Me.txtSpan75mV.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtSpan75mV.Name = "txtSpan75mV"
        Me.txtSpan75mV.ReadOnly = true
        Me.txtSpan75mV.Size = New System.Drawing.Size(99, 22)
        Me.txtSpan75mV.TabIndex = 11
        '
        'gbEscala5V
        '
        Me.gbEscala5V.Controls.Add(Me.Label14)
        Me.gbEscala5V.Controls.Add(Me.txtSpanAD5V)
        Me.gbEscala5V.Controls.Add(Me.cmdSpan5V)
        Me.gbEscala5V.Controls.Add(Me.txtSpan5V)
        Me.gbEscala5V.Location = New System.Drawing.Point(289, 108)
        Me.gbEscala5V.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gbEscala5V.Name = "gbEscala5V"
        Me.gbEscala5V.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gbEscala5V.Size = New System.Drawing.Size(255, 91)
        Me.gbEscala5V.TabIndex = 64
        Me.gbEscala5V.TabStop = false
        Me.gbEscala5V.Text = "Escala 5V"
        '
        'Label14
        '
        Me.Label14.AutoSize = true
        Me.Label14.Location = New System.Drawing.Point(199, 63)
        Me.Label14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(31, 17)
        Me.Label14.TabIndex = 61
        Me.Label14.Text = "A/D"
        '
        'txtSpanAD5V
        '
        Me.txtSpanAD5V.Location = New System.Drawing.Point(88, 59)
        Me.txtSpanAD5V.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtSpanAD5V.Name = "txtSpanAD5V"
        Me.txtSpanAD5V.ReadOnly = true
        Me.txtSpanAD5V.Size = New System.Drawing.Size(99, 22)
        Me.txtSpanAD5V.TabIndex = 46
        '
        'cmdSpan5V
        '
        Me.cmdSpan5V.Location = New System.Drawing.Point(8, 23)
        Me.cmdSpan5V.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdSpan5V.Name = "cmdSpan5V"
        Me.cmdSpan5V.Size = New System.Drawing.Size(67, 28)
        Me.cmdSpan5V.TabIndex = 45
        Me.cmdSpan5V.Text = "Span"
        Me.cmdSpan5V.UseVisualStyleBackColor = true
        '
        'txtSpan5V
        '
        Me.txtSpan5V.Location = New System.Drawing.Point(88, 27)
        Me.txtSpan5V.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtSpan5V.Name = "txtSpan5V"
        Me.txtSpan5V.ReadOnly = true
        Me.txtSpan5V.Size = New System.Drawing.Size(99, 22)
        Me.txtSpan5V.TabIndex = 15
        '
        'tabMudarWUC401
        '
        Me.tabMudarWUC401.Controls.Add(Me.gbTrocaWUC401)
        Me.tabMudarWUC401.Location = New System.Drawing.Point(4, 25)
        Me.tabMudarWUC401.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.tabMudarWUC401.Name = "tabMudarWUC401"
        Me.tabMudarWUC401.Size = New System.Drawing.Size(1112, 536)
        Me.tabMudarWUC401.TabIndex = 6
        Me.tabMudarWUC401.Text = "Mudar WUC401"
        Me.tabMudarWUC401.UseVisualStyleBackColor = true
        '
        'gbTrocaWUC401
        '
        Me.gbTrocaWUC401.Controls.Add(Me.optWUC401_BV)
        Me.gbTrocaWUC401.Controls.Add(Me.optWUC401_BI)
        Me.gbTrocaWUC401.Controls.Add(Me.optWUC401_AV)
        Me.gbTrocaWUC401.Controls.Add(Me.optWUC401_AI)
        Me.gbTrocaWUC401.Controls.Add(Me.txtWUC401_Atual)
        Me.gbTrocaWUC401.Controls.Add(Me.cmdSendCmdTrocaWUC401)
        Me.gbTrocaWUC401.Location = New System.Drawing.Point(45, 33)
        Me.gbTrocaWUC401.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gbTrocaWUC401.Name = "gbTrocaWUC401"
        Me.gbTrocaWUC401.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gbTrocaWUC401.Size = New System.Drawing.Size(301, 193)
        Me.gbTrocaWUC401.TabIndex = 10
        Me.gbTrocaWUC401.TabStop = false
        Me.gbTrocaWUC401.Text = "Trocar tipo WUC401"
        '
        'optWUC401_BV
        '
        Me.optWUC401_BV.AutoSize = true
        Me.optWUC401_BV.Location = New System.Drawing.Point(23, 153)
        Me.optWUC401_BV.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.optWUC401_BV.Name = "optWUC401_BV"
        Me.optWUC401_BV.Size = New System.Drawing.Size(111, 21)
        Me.optWUC401_BV.TabIndex = 34
        Me.optWUC401_BV.TabStop = true
        Me.optWUC401_BV.Text = "WUC401_BV"
        Me.optWUC401_BV.UseVisualStyleBackColor = true
        '
        'optWUC401_BI
        '
        Me.optWUC401_BI.AutoSize = true
        Me.optWUC401_BI.Location = New System.Drawing.Point(23, 111)
        Me.optWUC401_BI.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.optWUC401_BI.Name = "optWUC401_BI"
        Me.optWUC401_BI.Size = New System.Drawing.Size(105, 21)
        Me.optWUC401_BI.TabIndex = 33
        Me.optWUC401_BI.TabStop = true
        Me.optWUC401_BI.Text = "WUC401_BI"
        Me.optWUC401_BI.UseVisualStyleBackColor = true
        '
        'optWUC401_AV
        '
        Me.optWUC401_AV.AutoSize = true
        Me.optWUC401_AV.Location = New System.Drawing.Point(23, 71)
        Me.optWUC401_AV.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.optWUC401_AV.Name = "optWUC401_AV"
        Me.optWUC401_AV.Size = New System.Drawing.Size(111, 21)
        Me.optWUC401_AV.TabIndex = 32
        Me.optWUC401_AV.TabStop = true
        Me.optWUC401_AV.Text = "WUC401_AV"
        Me.optWUC401_AV.UseVisualStyleBackColor = true
        '
        'optWUC401_AI
        '
        Me.optWUC401_AI.AutoSize = true
        Me.optWUC401_AI.Location = New System.Drawing.Point(23, 31)
        Me.optWUC401_AI.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.optWUC401_AI.Name = "optWUC401_AI"
        Me.optWUC401_AI.Size = New System.Drawing.Size(105, 21)
        Me.optWUC401_AI.TabIndex = 31
        Me.optWUC401_AI.TabStop = true
        Me.optWUC401_AI.Text = "WUC401_AI"
        Me.optWUC401_AI.UseVisualStyleBackColor = true
        '
        'txtWUC401_Atual
        '
        Me.txtWUC401_Atual.Location = New System.Drawing.Point(148, 30)
        Me.txtWUC401_Atual.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtWUC401_Atual.Name = "txtWUC401_Atual"
        Me.txtWUC401_Atual.ReadOnly = true
        Me.txtWUC401_Atual.Size = New System.Drawing.Size(129, 22)
        Me.txtWUC401_Atual.TabIndex = 30
        '
        'cmdSendCmdTrocaWUC401
        '
        Me.cmdSendCmdTrocaWUC401.Location = New System.Drawing.Point(163, 68)
        Me.cmdSendCmdTrocaWUC401.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdSendCmdTrocaWUC401.Name = "cmdSendCmdTrocaWUC401"
        Me.cmdSendCmdTrocaWUC401.Size = New System.Drawing.Size(87, 25)
        Me.cmdSendCmdTrocaWUC401.TabIndex = 28
        Me.cmdSendCmdTrocaWUC401.Text = "Enviar"
        Me.cmdSendCmdTrocaWUC401.UseVisualStyleBackColor = true
        '
        'gbLogin
        '
        Me.gbLogin.Controls.Add(Me.btnLogin)
        Me.gbLogin.Controls.Add(Me.lblSenha)
        Me.gbLogin.Controls.Add(Me.lblUsuario)
        Me.gbLogin.Controls.Add(Me.txtSenha)
        Me.gbLogin.Controls.Add(Me.txtUsuario)
        Me.gbLogin.Location = New System.Drawing.Point(16, 5)
        Me.gbLogin.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gbLogin.Name = "gbLogin"
        Me.gbLogin.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gbLogin.Size = New System.Drawing.Size(695, 68)
        Me.gbLogin.TabIndex = 14
        Me.gbLogin.TabStop = false
        Me.gbLogin.Text = "Login"
        '
        'btnLogin
        '
        Me.btnLogin.Location = New System.Drawing.Point(564, 23)
        Me.btnLogin.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnLogin.Name = "btnLogin"
        Me.btnLogin.Size = New System.Drawing.Size(101, 31)
        Me.btnLogin.TabIndex = 8
        Me.btnLogin.Text = "Confirmar"
        Me.btnLogin.UseVisualStyleBackColor = true
        '
        'lblSenha
        '
        Me.lblSenha.AutoSize = true
        Me.lblSenha.Location = New System.Drawing.Point(241, 31)
        Me.lblSenha.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblSenha.Name = "lblSenha"
        Me.lblSenha.Size = New System.Drawing.Size(53, 17)
        Me.lblSenha.TabIndex = 7
        Me.lblSenha.Text = "Senha:"
        '
        'lblUsuario
        '
        Me.lblUsuario.AutoSize = true
        Me.lblUsuario.Location = New System.Drawing.Point(11, 31)
        Me.lblUsuario.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblUsuario.Name = "lblUsuario"
        Me.lblUsuario.Size = New System.Drawing.Size(61, 17)
        Me.lblUsuario.TabIndex = 6
        Me.lblUsuario.Text = "Usuário:"
        '
        'txtSenha
        '
        Me.txtSenha.Location = New System.Drawing.Point(304, 27)
        Me.txtSenha.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtSenha.Name = "txtSenha"
        Me.txtSenha.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtSenha.Size = New System.Drawing.Size(135, 22)
        Me.txtSenha.TabIndex = 3
        Me.txtSenha.UseSystemPasswordChar = true
        '
        'txtUsuario
        '
        Me.txtUsuario.Location = New System.Drawing.Point(80, 27)
        Me.txtUsuario.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtUsuario.Name = "txtUsuario"
        Me.txtUsuario.Size = New System.Drawing.Size(135, 22)
        Me.txtUsuario.TabIndex = 1
        '
        'gbAcesso
        '
        Me.gbAcesso.Controls.Add(Me.lblnomeCompleto)
        Me.gbAcesso.Controls.Add(Me.Label18)
        Me.gbAcesso.Location = New System.Drawing.Point(16, 5)
        Me.gbAcesso.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gbAcesso.Name = "gbAcesso"
        Me.gbAcesso.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gbAcesso.Size = New System.Drawing.Size(695, 68)
        Me.gbAcesso.TabIndex = 15
        Me.gbAcesso.TabStop = false
        Me.gbAcesso.Text = "Logged in"
        Me.gbAcesso.Visible = false
        '
        'lblnomeCompleto
        '
        Me.lblnomeCompleto.AutoSize = true
        Me.lblnomeCompleto.Location = New System.Drawing.Point(60, 31)
        Me.lblnomeCompleto.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblnomeCompleto.Name = "lblnomeCompleto"
        Me.lblnomeCompleto.Size = New System.Drawing.Size(0, 17)
        Me.lblnomeCompleto.TabIndex = 8
        '
        'Label18
        '
        Me.Label18.AutoSize = true
        Me.Label18.Location = New System.Drawing.Point(11, 31)
        Me.Label18.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(49, 17)
        Me.Label18.TabIndex = 6
        Me.Label18.Text = "Nome:"
        '
        'frmWUC401_Calibracao
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8!, 16!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1176, 697)
        Me.Controls.Add(Me.gbLogin)
        Me.Controls.Add(Me.gbCalibButtons)
        Me.Controls.Add(Me.gbCalibracao)
        Me.Controls.Add(Me.gbAcesso)
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Name = "frmWUC401_Calibracao"
        Me.Text = "WUC401 - Calibração"
        Me.gbCalibButtons.ResumeLayout(false)
        Me.tabArquivo.ResumeLayout(false)
        Me.gbArquivo.ResumeLayout(false)
        Me.gbArquivo.PerformLayout
        Me.gdbSerial.ResumeLayout(false)
        Me.gdbSerial.PerformLayout
        CType(Me.nUDSerial,System.ComponentModel.ISupportInitialize).EndInit
        Me.TabTrocaSerial.ResumeLayout(false)
        Me.gbInfo.ResumeLayout(false)
        Me.gbInfo.PerformLayout
        Me.gbEscala.ResumeLayout(false)
        Me.gbEscala.PerformLayout
        Me.gbEscala150mV.ResumeLayout(false)
        Me.gbEscala150mV.PerformLayout
        Me.gbCalibracao.ResumeLayout(false)
        Me.tabCalibracao.ResumeLayout(false)
        Me.tabGeral.ResumeLayout(false)
        CType(Me.dgCalibSaidas,System.ComponentModel.ISupportInitialize).EndInit
        Me.gbTemp.ResumeLayout(false)
        Me.gbTemp.PerformLayout
        Me.GroupBox2.ResumeLayout(false)
        Me.GroupBox2.PerformLayout
        Me.gbSaidaAnalogica.ResumeLayout(false)
        Me.gbSaidaAnalogica.PerformLayout
        Me.gbCorrentePT100_800C.ResumeLayout(false)
        Me.gbCorrentePT100_800C.PerformLayout
        Me.gbZeroPT100Linha.ResumeLayout(false)
        Me.gbZeroPT100Linha.PerformLayout
        Me.GroupBox6.ResumeLayout(false)
        Me.GroupBox6.PerformLayout
        Me.GroupBox4.ResumeLayout(false)
        Me.GroupBox4.PerformLayout
        Me.GroupBox5.ResumeLayout(false)
        Me.GroupBox5.PerformLayout
        Me.gbZeroEscalaPot.ResumeLayout(false)
        Me.gbZeroEscalaPot.PerformLayout
        Me.gbCorrPT100mAC1.ResumeLayout(false)
        Me.gbCorrPT100mAC1.PerformLayout
        Me.gbEscalaPT620mV.ResumeLayout(false)
        Me.gbEscalaPT620mV.PerformLayout
        Me.gbSpanPT100Linha.ResumeLayout(false)
        Me.gbSpanPT100Linha.PerformLayout
        Me.gbZeroPT100_75mA.ResumeLayout(false)
        Me.gbZeroPT100_75mA.PerformLayout
        Me.gbEscala35mV.ResumeLayout(false)
        Me.gbEscala35mV.PerformLayout
        Me.gbEscala10V.ResumeLayout(false)
        Me.gbEscala10V.PerformLayout
        Me.gbEscala75mV.ResumeLayout(false)
        Me.gbEscala75mV.PerformLayout
        Me.gbEscala5V.ResumeLayout(false)
        Me.gbEscala5V.PerformLayout
        Me.tabMudarWUC401.ResumeLayout(false)
        Me.gbTrocaWUC401.ResumeLayout(false)
        Me.gbTrocaWUC401.PerformLayout
        Me.gbLogin.ResumeLayout(false)
        Me.gbLogin.PerformLayout
        Me.gbAcesso.ResumeLayout(false)
        Me.gbAcesso.PerformLayout
        Me.ResumeLayout(false)

End Sub
End Class
