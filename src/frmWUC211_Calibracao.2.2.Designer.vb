Partial Class frmWUC211_Calibracao
    Inherits System.Windows.Forms.Form

    'ADVERTÊNCIA: o procedimento a seguir é necessário para o Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnADLogger = New System.Windows.Forms.Button()
        Me.cmdSalvar = New System.Windows.Forms.Button()
        Me.cmdResetCalib = New System.Windows.Forms.Button()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.cmdDefaultCal = New System.Windows.Forms.Button()
        Me.gbCalibracao = New System.Windows.Forms.GroupBox()
        Me.tabCalibracao = New System.Windows.Forms.TabControl()
        Me.TabTrocaSerial = New System.Windows.Forms.TabPage()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.lbInfoSerial = New System.Windows.Forms.Label()
        Me.gdbSerial = New System.Windows.Forms.GroupBox()
        Me.nUDSerial = New System.Windows.Forms.NumericUpDown()
        Me.txtSerial = New System.Windows.Forms.TextBox()
        Me.cmdLerSerial = New System.Windows.Forms.Button()
        Me.cmdEnviarSerial = New System.Windows.Forms.Button()
        Me.tabGeral = New System.Windows.Forms.TabPage()
        Me.gbSA2 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtSpanADSA2 = New System.Windows.Forms.TextBox()
        Me.cmdZeroSpanSAnaCurr2 = New System.Windows.Forms.Button()
        Me.txtSpanValSA2 = New System.Windows.Forms.TextBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.txtDefaultModSent = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.txtDefaultCalSent = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.lbl4mA = New System.Windows.Forms.Label()
        Me.cmdZero4mA = New System.Windows.Forms.Button()
        Me.txtZeroCurr4mA = New System.Windows.Forms.TextBox()
        Me.gbEscalaCorrente20mV_C1 = New System.Windows.Forms.GroupBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtSpanCorrenteAD_20mA_C1 = New System.Windows.Forms.TextBox()
        Me.cmdSpanCorrente_20mA_C1 = New System.Windows.Forms.Button()
        Me.txtSpanCorrente_20mA_C1 = New System.Windows.Forms.TextBox()
        Me.gbEscala = New System.Windows.Forms.GroupBox()
        Me.lbl10V = New System.Windows.Forms.Label()
        Me.lbl5V = New System.Windows.Forms.Label()
        Me.lbl100mV = New System.Windows.Forms.Label()
        Me.lbl0mA = New System.Windows.Forms.Label()
        Me.txtZero10V = New System.Windows.Forms.TextBox()
        Me.txtZero5V = New System.Windows.Forms.TextBox()
        Me.txtZero100mV = New System.Windows.Forms.TextBox()
        Me.txtZeroCurr0mA = New System.Windows.Forms.TextBox()
        Me.cmdZero = New System.Windows.Forms.Button()
        Me.gbEscala35mV = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtSpanAD44mV = New System.Windows.Forms.TextBox()
        Me.cmdSpan44mV = New System.Windows.Forms.Button()
        Me.txtSpan44mV = New System.Windows.Forms.TextBox()
        Me.gbEscala10V = New System.Windows.Forms.GroupBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtSpanAD10V = New System.Windows.Forms.TextBox()
        Me.cmdSpan10V = New System.Windows.Forms.Button()
        Me.txtSpan10V = New System.Windows.Forms.TextBox()
        Me.gbSA1 = New System.Windows.Forms.GroupBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtSpanADSA1 = New System.Windows.Forms.TextBox()
        Me.cmdZeroSpanSAnaCurr1 = New System.Windows.Forms.Button()
        Me.txtSpanValSA1 = New System.Windows.Forms.TextBox()
        Me.gbEscala5V = New System.Windows.Forms.GroupBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtSpanAD5V = New System.Windows.Forms.TextBox()
        Me.cmdSpan5V = New System.Windows.Forms.Button()
        Me.txtSpan5V = New System.Windows.Forms.TextBox()
        Me.tabPT100_1 = New System.Windows.Forms.TabPage()
        Me.gbEscalaPT100 = New System.Windows.Forms.GroupBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtSpanPT100_AD700mV = New System.Windows.Forms.TextBox()
        Me.cmdSpanPT100_620mV = New System.Windows.Forms.Button()
        Me.txtSpanPT100_700mV = New System.Windows.Forms.TextBox()
        Me.gbZeroPT100_C1 = New System.Windows.Forms.GroupBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.txtZeroPT100AD_C1_Linha = New System.Windows.Forms.TextBox()
        Me.txtZeroPT100AD_C1 = New System.Windows.Forms.TextBox()
        Me.cmdZeroPT100_C1 = New System.Windows.Forms.Button()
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
        Me.gbAcesso = New System.Windows.Forms.GroupBox()
        Me.lblnomeCompleto = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.gbLogin = New System.Windows.Forms.GroupBox()
        Me.btnLogin = New System.Windows.Forms.Button()
        Me.lblSenha = New System.Windows.Forms.Label()
        Me.lblUsuario = New System.Windows.Forms.Label()
        Me.txtSenha = New System.Windows.Forms.TextBox()
        Me.txtUsuario = New System.Windows.Forms.TextBox()
        Me.GroupBox1.SuspendLayout()
        Me.gbCalibracao.SuspendLayout()
        Me.tabCalibracao.SuspendLayout()
        Me.TabTrocaSerial.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.gdbSerial.SuspendLayout()
        CType(Me.nUDSerial, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabGeral.SuspendLayout()
        Me.gbSA2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.gbEscalaCorrente20mV_C1.SuspendLayout()
        Me.gbEscala.SuspendLayout()
        Me.gbEscala35mV.SuspendLayout()
        Me.gbEscala10V.SuspendLayout()
        Me.gbSA1.SuspendLayout()
        Me.gbEscala5V.SuspendLayout()
        Me.tabPT100_1.SuspendLayout()
        Me.gbEscalaPT100.SuspendLayout()
        Me.gbZeroPT100_C1.SuspendLayout()
        Me.tabArquivo.SuspendLayout()
        Me.gbArquivo.SuspendLayout()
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
        Me.GroupBox1.Location = New System.Drawing.Point(505, 5)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox1.Size = New System.Drawing.Size(548, 69)
        Me.GroupBox1.TabIndex = 9
        Me.GroupBox1.TabStop = False
        '
        'btnADLogger
        '
        Me.btnADLogger.Location = New System.Drawing.Point(279, 23)
        Me.btnADLogger.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnADLogger.Name = "btnADLogger"
        Me.btnADLogger.Size = New System.Drawing.Size(124, 31)
        Me.btnADLogger.TabIndex = 11
        Me.btnADLogger.Text = "Gerenciador"
        Me.btnADLogger.UseVisualStyleBackColor = True
        '
        'cmdSalvar
        '
        Me.cmdSalvar.Location = New System.Drawing.Point(15, 23)
        Me.cmdSalvar.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdSalvar.Name = "cmdSalvar"
        Me.cmdSalvar.Size = New System.Drawing.Size(124, 31)
        Me.cmdSalvar.TabIndex = 5
        Me.cmdSalvar.Text = "Salvar"
        Me.cmdSalvar.UseVisualStyleBackColor = True
        '
        'cmdResetCalib
        '
        Me.cmdResetCalib.Location = New System.Drawing.Point(147, 23)
        Me.cmdResetCalib.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdResetCalib.Name = "cmdResetCalib"
        Me.cmdResetCalib.Size = New System.Drawing.Size(124, 31)
        Me.cmdResetCalib.TabIndex = 6
        Me.cmdResetCalib.Text = "Reset"
        Me.cmdResetCalib.UseVisualStyleBackColor = True
        '
        'cmdOk
        '
        Me.cmdOk.Location = New System.Drawing.Point(411, 23)
        Me.cmdOk.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(124, 31)
        Me.cmdOk.TabIndex = 3
        Me.cmdOk.Text = "Fechar"
        Me.cmdOk.UseVisualStyleBackColor = True
        '
        'cmdDefaultCal
        '
        Me.cmdDefaultCal.Location = New System.Drawing.Point(51, 49)
        Me.cmdDefaultCal.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdDefaultCal.Name = "cmdDefaultCal"
        Me.cmdDefaultCal.Size = New System.Drawing.Size(172, 30)
        Me.cmdDefaultCal.TabIndex = 7
        Me.cmdDefaultCal.Text = "Default Calibração"
        Me.cmdDefaultCal.UseVisualStyleBackColor = True
        '
        'gbCalibracao
        '
        Me.gbCalibracao.Controls.Add(Me.tabCalibracao)
        Me.gbCalibracao.Location = New System.Drawing.Point(16, 80)
        Me.gbCalibracao.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gbCalibracao.Name = "gbCalibracao"
        Me.gbCalibracao.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gbCalibracao.Size = New System.Drawing.Size(1037, 618)
        Me.gbCalibracao.TabIndex = 10
        Me.gbCalibracao.TabStop = False
        Me.gbCalibracao.Text = "Calibração"
        Me.gbCalibracao.Visible = False
        '
        'tabCalibracao
        '
        Me.tabCalibracao.Controls.Add(Me.TabTrocaSerial)
        Me.tabCalibracao.Controls.Add(Me.tabGeral)
        Me.tabCalibracao.Controls.Add(Me.tabPT100_1)
        Me.tabCalibracao.Controls.Add(Me.tabArquivo)
        Me.tabCalibracao.HotTrack = True
        Me.tabCalibracao.Location = New System.Drawing.Point(15, 26)
        Me.tabCalibracao.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.tabCalibracao.Name = "tabCalibracao"
        Me.tabCalibracao.SelectedIndex = 0
        Me.tabCalibracao.Size = New System.Drawing.Size(1009, 582)
        Me.tabCalibracao.TabIndex = 0
        '
        'TabTrocaSerial
        '
        Me.TabTrocaSerial.Controls.Add(Me.GroupBox5)
        Me.TabTrocaSerial.Controls.Add(Me.gdbSerial)
        Me.TabTrocaSerial.Location = New System.Drawing.Point(4, 25)
        Me.TabTrocaSerial.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabTrocaSerial.Name = "TabTrocaSerial"
        Me.TabTrocaSerial.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabTrocaSerial.Size = New System.Drawing.Size(1001, 553)
        Me.TabTrocaSerial.TabIndex = 5
        Me.TabTrocaSerial.Text = "Altera Serial"
        Me.TabTrocaSerial.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.lbInfoSerial)
        Me.GroupBox5.Location = New System.Drawing.Point(284, 22)
        Me.GroupBox5.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox5.Size = New System.Drawing.Size(487, 441)
        Me.GroupBox5.TabIndex = 11
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Informações"
        '
        'lbInfoSerial
        '
        Me.lbInfoSerial.AutoSize = True
        Me.lbInfoSerial.Location = New System.Drawing.Point(20, 38)
        Me.lbInfoSerial.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbInfoSerial.Name = "lbInfoSerial"
        Me.lbInfoSerial.Size = New System.Drawing.Size(0, 17)
        Me.lbInfoSerial.TabIndex = 9
        '
        'gdbSerial
        '
        Me.gdbSerial.Controls.Add(Me.nUDSerial)
        Me.gdbSerial.Controls.Add(Me.txtSerial)
        Me.gdbSerial.Controls.Add(Me.cmdLerSerial)
        Me.gdbSerial.Controls.Add(Me.cmdEnviarSerial)
        Me.gdbSerial.Location = New System.Drawing.Point(32, 22)
        Me.gdbSerial.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gdbSerial.Name = "gdbSerial"
        Me.gdbSerial.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gdbSerial.Size = New System.Drawing.Size(204, 128)
        Me.gdbSerial.TabIndex = 8
        Me.gdbSerial.TabStop = False
        Me.gdbSerial.Text = "Número Serial "
        '
        'nUDSerial
        '
        Me.nUDSerial.Location = New System.Drawing.Point(13, 82)
        Me.nUDSerial.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.nUDSerial.Maximum = New Decimal(New Integer() {66000, 0, 0, 0})
        Me.nUDSerial.Name = "nUDSerial"
        Me.nUDSerial.Size = New System.Drawing.Size(87, 22)
        Me.nUDSerial.TabIndex = 28
        '
        'txtSerial
        '
        Me.txtSerial.Location = New System.Drawing.Point(13, 33)
        Me.txtSerial.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtSerial.Name = "txtSerial"
        Me.txtSerial.ReadOnly = True
        Me.txtSerial.Size = New System.Drawing.Size(85, 22)
        Me.txtSerial.TabIndex = 30
        '
        'cmdLerSerial
        '
        Me.cmdLerSerial.Location = New System.Drawing.Point(108, 33)
        Me.cmdLerSerial.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdLerSerial.Name = "cmdLerSerial"
        Me.cmdLerSerial.Size = New System.Drawing.Size(63, 25)
        Me.cmdLerSerial.TabIndex = 29
        Me.cmdLerSerial.Text = "Ler"
        Me.cmdLerSerial.UseVisualStyleBackColor = True
        '
        'cmdEnviarSerial
        '
        Me.cmdEnviarSerial.Location = New System.Drawing.Point(108, 82)
        Me.cmdEnviarSerial.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdEnviarSerial.Name = "cmdEnviarSerial"
        Me.cmdEnviarSerial.Size = New System.Drawing.Size(63, 25)
        Me.cmdEnviarSerial.TabIndex = 28
        Me.cmdEnviarSerial.Text = "Enviar"
        Me.cmdEnviarSerial.UseVisualStyleBackColor = True
        '
        'tabGeral
        '
        Me.tabGeral.Controls.Add(Me.gbSA2)
        Me.tabGeral.Controls.Add(Me.GroupBox4)
        Me.tabGeral.Controls.Add(Me.GroupBox3)
        Me.tabGeral.Controls.Add(Me.GroupBox2)
        Me.tabGeral.Controls.Add(Me.gbEscalaCorrente20mV_C1)
        Me.tabGeral.Controls.Add(Me.gbEscala)
        Me.tabGeral.Controls.Add(Me.gbEscala35mV)
        Me.tabGeral.Controls.Add(Me.gbEscala10V)
        Me.tabGeral.Controls.Add(Me.gbSA1)
        Me.tabGeral.Controls.Add(Me.gbEscala5V)
        Me.tabGeral.Location = New System.Drawing.Point(4, 25)
        Me.tabGeral.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.tabGeral.Name = "tabGeral"
        Me.tabGeral.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.tabGeral.Size = New System.Drawing.Size(1001, 553)
        Me.tabGeral.TabIndex = 0
        Me.tabGeral.Text = "Geral"
        Me.tabGeral.UseVisualStyleBackColor = True
        '
        'gbSA2
        '
        Me.gbSA2.Controls.Add(Me.Label1)
        Me.gbSA2.Controls.Add(Me.txtSpanADSA2)
        Me.gbSA2.Controls.Add(Me.cmdZeroSpanSAnaCurr2)
        Me.gbSA2.Controls.Add(Me.txtSpanValSA2)
        Me.gbSA2.Location = New System.Drawing.Point(295, 199)
        Me.gbSA2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gbSA2.Name = "gbSA2"
        Me.gbSA2.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gbSA2.Size = New System.Drawing.Size(281, 98)
        Me.gbSA2.TabIndex = 63
        Me.gbSA2.TabStop = False
        Me.gbSA2.Text = "Saída analógica corrente 2"
        Me.gbSA2.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(208, 42)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(31, 17)
        Me.Label1.TabIndex = 49
        Me.Label1.Text = "A/D"
        '
        'txtSpanADSA2
        '
        Me.txtSpanADSA2.Location = New System.Drawing.Point(95, 34)
        Me.txtSpanADSA2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtSpanADSA2.Name = "txtSpanADSA2"
        Me.txtSpanADSA2.ReadOnly = True
        Me.txtSpanADSA2.Size = New System.Drawing.Size(99, 22)
        Me.txtSpanADSA2.TabIndex = 50
        '
        'cmdZeroSpanSAnaCurr2
        '
        Me.cmdZeroSpanSAnaCurr2.Location = New System.Drawing.Point(15, 32)
        Me.cmdZeroSpanSAnaCurr2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdZeroSpanSAnaCurr2.Name = "cmdZeroSpanSAnaCurr2"
        Me.cmdZeroSpanSAnaCurr2.Size = New System.Drawing.Size(67, 28)
        Me.cmdZeroSpanSAnaCurr2.TabIndex = 49
        Me.cmdZeroSpanSAnaCurr2.Text = "Enviar"
        Me.cmdZeroSpanSAnaCurr2.UseVisualStyleBackColor = True
        '
        'txtSpanValSA2
        '
        Me.txtSpanValSA2.Location = New System.Drawing.Point(95, 64)
        Me.txtSpanValSA2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtSpanValSA2.Name = "txtSpanValSA2"
        Me.txtSpanValSA2.ReadOnly = True
        Me.txtSpanValSA2.Size = New System.Drawing.Size(99, 22)
        Me.txtSpanValSA2.TabIndex = 11
        Me.txtSpanValSA2.Visible = False
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.txtDefaultModSent)
        Me.GroupBox4.Controls.Add(Me.Button1)
        Me.GroupBox4.Location = New System.Drawing.Point(8, 426)
        Me.GroupBox4.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox4.Size = New System.Drawing.Size(269, 113)
        Me.GroupBox4.TabIndex = 90
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Carregar valores default da tabela modbus"
        '
        'txtDefaultModSent
        '
        Me.txtDefaultModSent.Location = New System.Drawing.Point(231, 52)
        Me.txtDefaultModSent.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtDefaultModSent.Name = "txtDefaultModSent"
        Me.txtDefaultModSent.ReadOnly = True
        Me.txtDefaultModSent.Size = New System.Drawing.Size(8, 22)
        Me.txtDefaultModSent.TabIndex = 93
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(51, 49)
        Me.Button1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(172, 30)
        Me.Button1.TabIndex = 7
        Me.Button1.Text = "Default Modbus"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.txtDefaultCalSent)
        Me.GroupBox3.Controls.Add(Me.cmdDefaultCal)
        Me.GroupBox3.Location = New System.Drawing.Point(8, 305)
        Me.GroupBox3.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox3.Size = New System.Drawing.Size(269, 113)
        Me.GroupBox3.TabIndex = 89
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Carregar parâmetros default de calibração"
        '
        'txtDefaultCalSent
        '
        Me.txtDefaultCalSent.Location = New System.Drawing.Point(231, 52)
        Me.txtDefaultCalSent.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtDefaultCalSent.Name = "txtDefaultCalSent"
        Me.txtDefaultCalSent.ReadOnly = True
        Me.txtDefaultCalSent.Size = New System.Drawing.Size(8, 22)
        Me.txtDefaultCalSent.TabIndex = 92
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.lbl4mA)
        Me.GroupBox2.Controls.Add(Me.cmdZero4mA)
        Me.GroupBox2.Controls.Add(Me.txtZeroCurr4mA)
        Me.GroupBox2.Location = New System.Drawing.Point(588, 7)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox2.Size = New System.Drawing.Size(253, 86)
        Me.GroupBox2.TabIndex = 88
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Zero 4 mA"
        '
        'lbl4mA
        '
        Me.lbl4mA.AutoSize = True
        Me.lbl4mA.Location = New System.Drawing.Point(192, 31)
        Me.lbl4mA.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl4mA.Name = "lbl4mA"
        Me.lbl4mA.Size = New System.Drawing.Size(40, 17)
        Me.lbl4mA.TabIndex = 32
        Me.lbl4mA.Text = "4 mA"
        '
        'cmdZero4mA
        '
        Me.cmdZero4mA.Location = New System.Drawing.Point(8, 23)
        Me.cmdZero4mA.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdZero4mA.Name = "cmdZero4mA"
        Me.cmdZero4mA.Size = New System.Drawing.Size(67, 28)
        Me.cmdZero4mA.TabIndex = 54
        Me.cmdZero4mA.Text = "Enviar"
        Me.cmdZero4mA.UseVisualStyleBackColor = True
        '
        'txtZeroCurr4mA
        '
        Me.txtZeroCurr4mA.Location = New System.Drawing.Point(84, 27)
        Me.txtZeroCurr4mA.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtZeroCurr4mA.Name = "txtZeroCurr4mA"
        Me.txtZeroCurr4mA.ReadOnly = True
        Me.txtZeroCurr4mA.Size = New System.Drawing.Size(99, 22)
        Me.txtZeroCurr4mA.TabIndex = 31
        '
        'gbEscalaCorrente20mV_C1
        '
        Me.gbEscalaCorrente20mV_C1.Controls.Add(Me.Label17)
        Me.gbEscalaCorrente20mV_C1.Controls.Add(Me.txtSpanCorrenteAD_20mA_C1)
        Me.gbEscalaCorrente20mV_C1.Controls.Add(Me.cmdSpanCorrente_20mA_C1)
        Me.gbEscalaCorrente20mV_C1.Controls.Add(Me.txtSpanCorrente_20mA_C1)
        Me.gbEscalaCorrente20mV_C1.Location = New System.Drawing.Point(588, 199)
        Me.gbEscalaCorrente20mV_C1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gbEscalaCorrente20mV_C1.Name = "gbEscalaCorrente20mV_C1"
        Me.gbEscalaCorrente20mV_C1.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gbEscalaCorrente20mV_C1.Size = New System.Drawing.Size(253, 98)
        Me.gbEscalaCorrente20mV_C1.TabIndex = 88
        Me.gbEscalaCorrente20mV_C1.TabStop = False
        Me.gbEscalaCorrente20mV_C1.Text = "Span Escala Corrente 20mA"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(199, 30)
        Me.Label17.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(31, 17)
        Me.Label17.TabIndex = 53
        Me.Label17.Text = "A/D"
        '
        'txtSpanCorrenteAD_20mA_C1
        '
        Me.txtSpanCorrenteAD_20mA_C1.Location = New System.Drawing.Point(88, 26)
        Me.txtSpanCorrenteAD_20mA_C1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtSpanCorrenteAD_20mA_C1.Name = "txtSpanCorrenteAD_20mA_C1"
        Me.txtSpanCorrenteAD_20mA_C1.ReadOnly = True
        Me.txtSpanCorrenteAD_20mA_C1.Size = New System.Drawing.Size(99, 22)
        Me.txtSpanCorrenteAD_20mA_C1.TabIndex = 60
        '
        'cmdSpanCorrente_20mA_C1
        '
        Me.cmdSpanCorrente_20mA_C1.Location = New System.Drawing.Point(8, 23)
        Me.cmdSpanCorrente_20mA_C1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdSpanCorrente_20mA_C1.Name = "cmdSpanCorrente_20mA_C1"
        Me.cmdSpanCorrente_20mA_C1.Size = New System.Drawing.Size(67, 28)
        Me.cmdSpanCorrente_20mA_C1.TabIndex = 59
        Me.cmdSpanCorrente_20mA_C1.Text = "Span"
        Me.cmdSpanCorrente_20mA_C1.UseVisualStyleBackColor = True
        '
        'txtSpanCorrente_20mA_C1
        '
        Me.txtSpanCorrente_20mA_C1.Location = New System.Drawing.Point(88, 58)
        Me.txtSpanCorrente_20mA_C1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtSpanCorrente_20mA_C1.Name = "txtSpanCorrente_20mA_C1"
        Me.txtSpanCorrente_20mA_C1.ReadOnly = True
        Me.txtSpanCorrente_20mA_C1.Size = New System.Drawing.Size(99, 22)
        Me.txtSpanCorrente_20mA_C1.TabIndex = 29
        Me.txtSpanCorrente_20mA_C1.Visible = False
        '
        'gbEscala
        '
        Me.gbEscala.Controls.Add(Me.lbl10V)
        Me.gbEscala.Controls.Add(Me.lbl5V)
        Me.gbEscala.Controls.Add(Me.lbl100mV)
        Me.gbEscala.Controls.Add(Me.lbl0mA)
        Me.gbEscala.Controls.Add(Me.txtZero10V)
        Me.gbEscala.Controls.Add(Me.txtZero5V)
        Me.gbEscala.Controls.Add(Me.txtZero100mV)
        Me.gbEscala.Controls.Add(Me.txtZeroCurr0mA)
        Me.gbEscala.Controls.Add(Me.cmdZero)
        Me.gbEscala.Location = New System.Drawing.Point(8, 7)
        Me.gbEscala.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gbEscala.Name = "gbEscala"
        Me.gbEscala.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gbEscala.Size = New System.Drawing.Size(269, 185)
        Me.gbEscala.TabIndex = 60
        Me.gbEscala.TabStop = False
        Me.gbEscala.Text = "Zero de todos os canais"
        '
        'lbl10V
        '
        Me.lbl10V.AutoSize = True
        Me.lbl10V.Location = New System.Drawing.Point(191, 33)
        Me.lbl10V.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl10V.Name = "lbl10V"
        Me.lbl10V.Size = New System.Drawing.Size(33, 17)
        Me.lbl10V.TabIndex = 30
        Me.lbl10V.Text = "10V"
        '
        'lbl5V
        '
        Me.lbl5V.AutoSize = True
        Me.lbl5V.Location = New System.Drawing.Point(191, 65)
        Me.lbl5V.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl5V.Name = "lbl5V"
        Me.lbl5V.Size = New System.Drawing.Size(25, 17)
        Me.lbl5V.TabIndex = 29
        Me.lbl5V.Text = "5V"
        '
        'lbl100mV
        '
        Me.lbl100mV.AutoSize = True
        Me.lbl100mV.Location = New System.Drawing.Point(191, 97)
        Me.lbl100mV.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl100mV.Name = "lbl100mV"
        Me.lbl100mV.Size = New System.Drawing.Size(52, 17)
        Me.lbl100mV.TabIndex = 27
        Me.lbl100mV.Text = "100mV"
        '
        'lbl0mA
        '
        Me.lbl0mA.AutoSize = True
        Me.lbl0mA.Location = New System.Drawing.Point(191, 129)
        Me.lbl0mA.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbl0mA.Name = "lbl0mA"
        Me.lbl0mA.Size = New System.Drawing.Size(40, 17)
        Me.lbl0mA.TabIndex = 26
        Me.lbl0mA.Text = "0 mA"
        '
        'txtZero10V
        '
        Me.txtZero10V.Location = New System.Drawing.Point(83, 30)
        Me.txtZero10V.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtZero10V.Name = "txtZero10V"
        Me.txtZero10V.ReadOnly = True
        Me.txtZero10V.Size = New System.Drawing.Size(99, 22)
        Me.txtZero10V.TabIndex = 25
        '
        'txtZero5V
        '
        Me.txtZero5V.Location = New System.Drawing.Point(83, 62)
        Me.txtZero5V.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtZero5V.Name = "txtZero5V"
        Me.txtZero5V.ReadOnly = True
        Me.txtZero5V.Size = New System.Drawing.Size(99, 22)
        Me.txtZero5V.TabIndex = 24
        '
        'txtZero100mV
        '
        Me.txtZero100mV.Location = New System.Drawing.Point(83, 94)
        Me.txtZero100mV.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtZero100mV.Name = "txtZero100mV"
        Me.txtZero100mV.ReadOnly = True
        Me.txtZero100mV.Size = New System.Drawing.Size(99, 22)
        Me.txtZero100mV.TabIndex = 22
        '
        'txtZeroCurr0mA
        '
        Me.txtZeroCurr0mA.Location = New System.Drawing.Point(83, 126)
        Me.txtZeroCurr0mA.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtZeroCurr0mA.Name = "txtZeroCurr0mA"
        Me.txtZeroCurr0mA.ReadOnly = True
        Me.txtZeroCurr0mA.Size = New System.Drawing.Size(99, 22)
        Me.txtZeroCurr0mA.TabIndex = 21
        '
        'cmdZero
        '
        Me.cmdZero.Location = New System.Drawing.Point(8, 27)
        Me.cmdZero.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdZero.Name = "cmdZero"
        Me.cmdZero.Size = New System.Drawing.Size(67, 28)
        Me.cmdZero.TabIndex = 20
        Me.cmdZero.Text = "Zero"
        Me.cmdZero.UseVisualStyleBackColor = True
        '
        'gbEscala35mV
        '
        Me.gbEscala35mV.Controls.Add(Me.Label4)
        Me.gbEscala35mV.Controls.Add(Me.txtSpanAD44mV)
        Me.gbEscala35mV.Controls.Add(Me.cmdSpan44mV)
        Me.gbEscala35mV.Controls.Add(Me.txtSpan44mV)
        Me.gbEscala35mV.Location = New System.Drawing.Point(588, 101)
        Me.gbEscala35mV.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gbEscala35mV.Name = "gbEscala35mV"
        Me.gbEscala35mV.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gbEscala35mV.Size = New System.Drawing.Size(253, 91)
        Me.gbEscala35mV.TabIndex = 63
        Me.gbEscala35mV.TabStop = False
        Me.gbEscala35mV.Text = "Escala 100mV Bipolar"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(201, 27)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(31, 17)
        Me.Label4.TabIndex = 33
        Me.Label4.Text = "A/D"
        '
        'txtSpanAD44mV
        '
        Me.txtSpanAD44mV.Location = New System.Drawing.Point(88, 22)
        Me.txtSpanAD44mV.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtSpanAD44mV.Name = "txtSpanAD44mV"
        Me.txtSpanAD44mV.ReadOnly = True
        Me.txtSpanAD44mV.Size = New System.Drawing.Size(99, 22)
        Me.txtSpanAD44mV.TabIndex = 48
        '
        'cmdSpan44mV
        '
        Me.cmdSpan44mV.Location = New System.Drawing.Point(8, 20)
        Me.cmdSpan44mV.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdSpan44mV.Name = "cmdSpan44mV"
        Me.cmdSpan44mV.Size = New System.Drawing.Size(67, 28)
        Me.cmdSpan44mV.TabIndex = 47
        Me.cmdSpan44mV.Text = "Span"
        Me.cmdSpan44mV.UseVisualStyleBackColor = True
        '
        'txtSpan44mV
        '
        Me.txtSpan44mV.Location = New System.Drawing.Point(88, 54)
        Me.txtSpan44mV.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtSpan44mV.Name = "txtSpan44mV"
        Me.txtSpan44mV.ReadOnly = True
        Me.txtSpan44mV.Size = New System.Drawing.Size(99, 22)
        Me.txtSpan44mV.TabIndex = 13
        Me.txtSpan44mV.Visible = False
        '
        'gbEscala10V
        '
        Me.gbEscala10V.Controls.Add(Me.Label15)
        Me.gbEscala10V.Controls.Add(Me.txtSpanAD10V)
        Me.gbEscala10V.Controls.Add(Me.cmdSpan10V)
        Me.gbEscala10V.Controls.Add(Me.txtSpan10V)
        Me.gbEscala10V.Location = New System.Drawing.Point(295, 7)
        Me.gbEscala10V.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gbEscala10V.Name = "gbEscala10V"
        Me.gbEscala10V.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gbEscala10V.Size = New System.Drawing.Size(281, 87)
        Me.gbEscala10V.TabIndex = 80
        Me.gbEscala10V.TabStop = False
        Me.gbEscala10V.Text = " Escala 10 V"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(199, 30)
        Me.Label15.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(31, 17)
        Me.Label15.TabIndex = 53
        Me.Label15.Text = "A/D"
        '
        'txtSpanAD10V
        '
        Me.txtSpanAD10V.Location = New System.Drawing.Point(88, 26)
        Me.txtSpanAD10V.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtSpanAD10V.Name = "txtSpanAD10V"
        Me.txtSpanAD10V.ReadOnly = True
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
        Me.cmdSpan10V.UseVisualStyleBackColor = True
        '
        'txtSpan10V
        '
        Me.txtSpan10V.Location = New System.Drawing.Point(88, 58)
        Me.txtSpan10V.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtSpan10V.Name = "txtSpan10V"
        Me.txtSpan10V.ReadOnly = True
        Me.txtSpan10V.Size = New System.Drawing.Size(99, 22)
        Me.txtSpan10V.TabIndex = 3
        Me.txtSpan10V.Visible = False
        '
        'gbSA1
        '
        Me.gbSA1.Controls.Add(Me.Label7)
        Me.gbSA1.Controls.Add(Me.txtSpanADSA1)
        Me.gbSA1.Controls.Add(Me.cmdZeroSpanSAnaCurr1)
        Me.gbSA1.Controls.Add(Me.txtSpanValSA1)
        Me.gbSA1.Location = New System.Drawing.Point(8, 199)
        Me.gbSA1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gbSA1.Name = "gbSA1"
        Me.gbSA1.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gbSA1.Size = New System.Drawing.Size(269, 98)
        Me.gbSA1.TabIndex = 62
        Me.gbSA1.TabStop = False
        Me.gbSA1.Text = "Saída analógica corrente 1  "
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(208, 42)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(31, 17)
        Me.Label7.TabIndex = 49
        Me.Label7.Text = "A/D"
        '
        'txtSpanADSA1
        '
        Me.txtSpanADSA1.Location = New System.Drawing.Point(95, 34)
        Me.txtSpanADSA1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtSpanADSA1.Name = "txtSpanADSA1"
        Me.txtSpanADSA1.ReadOnly = True
        Me.txtSpanADSA1.Size = New System.Drawing.Size(99, 22)
        Me.txtSpanADSA1.TabIndex = 50
        '
        'cmdZeroSpanSAnaCurr1
        '
        Me.cmdZeroSpanSAnaCurr1.Location = New System.Drawing.Point(15, 32)
        Me.cmdZeroSpanSAnaCurr1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdZeroSpanSAnaCurr1.Name = "cmdZeroSpanSAnaCurr1"
        Me.cmdZeroSpanSAnaCurr1.Size = New System.Drawing.Size(67, 28)
        Me.cmdZeroSpanSAnaCurr1.TabIndex = 49
        Me.cmdZeroSpanSAnaCurr1.Text = "Enviar"
        Me.cmdZeroSpanSAnaCurr1.UseVisualStyleBackColor = True
        '
        'txtSpanValSA1
        '
        Me.txtSpanValSA1.Location = New System.Drawing.Point(95, 64)
        Me.txtSpanValSA1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtSpanValSA1.Name = "txtSpanValSA1"
        Me.txtSpanValSA1.ReadOnly = True
        Me.txtSpanValSA1.Size = New System.Drawing.Size(99, 22)
        Me.txtSpanValSA1.TabIndex = 11
        Me.txtSpanValSA1.Visible = False
        '
        'gbEscala5V
        '
        Me.gbEscala5V.Controls.Add(Me.Label14)
        Me.gbEscala5V.Controls.Add(Me.txtSpanAD5V)
        Me.gbEscala5V.Controls.Add(Me.cmdSpan5V)
        Me.gbEscala5V.Controls.Add(Me.txtSpan5V)
        Me.gbEscala5V.Location = New System.Drawing.Point(295, 101)
        Me.gbEscala5V.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gbEscala5V.Name = "gbEscala5V"
        Me.gbEscala5V.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gbEscala5V.Size = New System.Drawing.Size(281, 91)
        Me.gbEscala5V.TabIndex = 64
        Me.gbEscala5V.TabStop = False
        Me.gbEscala5V.Text = "Escala 5V"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(199, 30)
        Me.Label14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(31, 17)
        Me.Label14.TabIndex = 61
        Me.Label14.Text = "A/D"
        '
        'txtSpanAD5V
        '
        Me.txtSpanAD5V.Location = New System.Drawing.Point(88, 26)
        Me.txtSpanAD5V.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtSpanAD5V.Name = "txtSpanAD5V"
        Me.txtSpanAD5V.ReadOnly = True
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
        Me.cmdSpan5V.UseVisualStyleBackColor = True
        '
        'txtSpan5V
        '
        Me.txtSpan5V.Location = New System.Drawing.Point(88, 57)
        Me.txtSpan5V.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtSpan5V.Name = "txtSpan5V"
        Me.txtSpan5V.ReadOnly = True
        Me.txtSpan5V.Size = New System.Drawing.Size(99, 22)
        Me.txtSpan5V.TabIndex = 15
        Me.txtSpan5V.Visible = False
        '
        'tabPT100_1
        '
        Me.tabPT100_1.Controls.Add(Me.gbEscalaPT100)
        Me.tabPT100_1.Controls.Add(Me.gbZeroPT100_C1)
        Me.tabPT100_1.Location = New System.Drawing.Point(4, 25)
        Me.tabPT100_1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.tabPT100_1.Name = "tabPT100_1"
        Me.tabPT100_1.Size = New System.Drawing.Size(1001, 553)
        Me.tabPT100_1.TabIndex = 4
        Me.tabPT100_1.Text = "PT100"
        Me.tabPT100_1.UseVisualStyleBackColor = True
        '
        'gbEscalaPT100
        '
        Me.gbEscalaPT100.Controls.Add(Me.Label12)
        Me.gbEscalaPT100.Controls.Add(Me.Label11)
        Me.gbEscalaPT100.Controls.Add(Me.txtSpanPT100_AD700mV)
        Me.gbEscalaPT100.Controls.Add(Me.cmdSpanPT100_620mV)
        Me.gbEscalaPT100.Controls.Add(Me.txtSpanPT100_700mV)
        Me.gbEscalaPT100.Location = New System.Drawing.Point(23, 140)
        Me.gbEscalaPT100.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gbEscalaPT100.Name = "gbEscalaPT100"
        Me.gbEscalaPT100.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gbEscalaPT100.Size = New System.Drawing.Size(279, 96)
        Me.gbEscalaPT100.TabIndex = 82
        Me.gbEscalaPT100.TabStop = False
        Me.gbEscalaPT100.Text = " Escala PT-100  (700ºC)"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(223, 34)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(27, 17)
        Me.Label12.TabIndex = 57
        Me.Label12.Text = "AD"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(223, 66)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(28, 17)
        Me.Label11.TabIndex = 56
        Me.Label11.Text = "mV"
        Me.Label11.Visible = False
        '
        'txtSpanPT100_AD700mV
        '
        Me.txtSpanPT100_AD700mV.AcceptsReturn = True
        Me.txtSpanPT100_AD700mV.Location = New System.Drawing.Point(112, 31)
        Me.txtSpanPT100_AD700mV.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtSpanPT100_AD700mV.Name = "txtSpanPT100_AD700mV"
        Me.txtSpanPT100_AD700mV.ReadOnly = True
        Me.txtSpanPT100_AD700mV.Size = New System.Drawing.Size(101, 22)
        Me.txtSpanPT100_AD700mV.TabIndex = 28
        '
        'cmdSpanPT100_620mV
        '
        Me.cmdSpanPT100_620mV.Location = New System.Drawing.Point(8, 27)
        Me.cmdSpanPT100_620mV.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdSpanPT100_620mV.Name = "cmdSpanPT100_620mV"
        Me.cmdSpanPT100_620mV.Size = New System.Drawing.Size(67, 28)
        Me.cmdSpanPT100_620mV.TabIndex = 22
        Me.cmdSpanPT100_620mV.Text = "Span"
        Me.cmdSpanPT100_620mV.UseVisualStyleBackColor = True
        '
        'txtSpanPT100_700mV
        '
        Me.txtSpanPT100_700mV.AcceptsReturn = True
        Me.txtSpanPT100_700mV.Location = New System.Drawing.Point(112, 63)
        Me.txtSpanPT100_700mV.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtSpanPT100_700mV.Name = "txtSpanPT100_700mV"
        Me.txtSpanPT100_700mV.ReadOnly = True
        Me.txtSpanPT100_700mV.Size = New System.Drawing.Size(101, 22)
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
        Me.gbZeroPT100_C1.Location = New System.Drawing.Point(23, 36)
        Me.gbZeroPT100_C1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gbZeroPT100_C1.Name = "gbZeroPT100_C1"
        Me.gbZeroPT100_C1.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gbZeroPT100_C1.Size = New System.Drawing.Size(279, 97)
        Me.gbZeroPT100_C1.TabIndex = 84
        Me.gbZeroPT100_C1.TabStop = False
        Me.gbZeroPT100_C1.Text = " Escala PT-100 (0ºC)"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(207, 59)
        Me.Label42.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(43, 17)
        Me.Label42.TabIndex = 61
        Me.Label42.Text = "Linha"
        Me.Label42.Visible = False
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(205, 31)
        Me.Label41.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(53, 17)
        Me.Label41.TabIndex = 60
        Me.Label41.Text = "Normal"
        '
        'txtZeroPT100AD_C1_Linha
        '
        Me.txtZeroPT100AD_C1_Linha.AcceptsReturn = True
        Me.txtZeroPT100AD_C1_Linha.Location = New System.Drawing.Point(95, 55)
        Me.txtZeroPT100AD_C1_Linha.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtZeroPT100AD_C1_Linha.Name = "txtZeroPT100AD_C1_Linha"
        Me.txtZeroPT100AD_C1_Linha.ReadOnly = True
        Me.txtZeroPT100AD_C1_Linha.Size = New System.Drawing.Size(101, 22)
        Me.txtZeroPT100AD_C1_Linha.TabIndex = 45
        Me.txtZeroPT100AD_C1_Linha.Visible = False
        '
        'txtZeroPT100AD_C1
        '
        Me.txtZeroPT100AD_C1.AcceptsReturn = True
        Me.txtZeroPT100AD_C1.Location = New System.Drawing.Point(95, 27)
        Me.txtZeroPT100AD_C1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtZeroPT100AD_C1.Name = "txtZeroPT100AD_C1"
        Me.txtZeroPT100AD_C1.ReadOnly = True
        Me.txtZeroPT100AD_C1.Size = New System.Drawing.Size(101, 22)
        Me.txtZeroPT100AD_C1.TabIndex = 45
        '
        'cmdZeroPT100_C1
        '
        Me.cmdZeroPT100_C1.Location = New System.Drawing.Point(8, 25)
        Me.cmdZeroPT100_C1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdZeroPT100_C1.Name = "cmdZeroPT100_C1"
        Me.cmdZeroPT100_C1.Size = New System.Drawing.Size(67, 28)
        Me.cmdZeroPT100_C1.TabIndex = 44
        Me.cmdZeroPT100_C1.Text = "Zero"
        Me.cmdZeroPT100_C1.UseVisualStyleBackColor = True
        '
        'tabArquivo
        '
        Me.tabArquivo.Controls.Add(Me.gbArquivo)
        Me.tabArquivo.Location = New System.Drawing.Point(4, 25)
        Me.tabArquivo.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.tabArquivo.Name = "tabArquivo"
        Me.tabArquivo.Size = New System.Drawing.Size(1001, 553)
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
        Me.gbArquivo.Location = New System.Drawing.Point(20, 30)
        Me.gbArquivo.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gbArquivo.Name = "gbArquivo"
        Me.gbArquivo.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gbArquivo.Size = New System.Drawing.Size(691, 256)
        Me.gbArquivo.TabIndex = 4
        Me.gbArquivo.TabStop = False
        Me.gbArquivo.Text = "Download arquivo configuração"
        '
        'txtPathArquivoCal
        '
        Me.txtPathArquivoCal.AcceptsReturn = True
        Me.txtPathArquivoCal.Location = New System.Drawing.Point(13, 43)
        Me.txtPathArquivoCal.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtPathArquivoCal.Name = "txtPathArquivoCal"
        Me.txtPathArquivoCal.ReadOnly = True
        Me.txtPathArquivoCal.Size = New System.Drawing.Size(544, 22)
        Me.txtPathArquivoCal.TabIndex = 13
        '
        'lblAcessadoEm
        '
        Me.lblAcessadoEm.AutoSize = True
        Me.lblAcessadoEm.Location = New System.Drawing.Point(152, 212)
        Me.lblAcessadoEm.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblAcessadoEm.Name = "lblAcessadoEm"
        Me.lblAcessadoEm.Size = New System.Drawing.Size(0, 17)
        Me.lblAcessadoEm.TabIndex = 12
        '
        'lblModificadoEm
        '
        Me.lblModificadoEm.AutoSize = True
        Me.lblModificadoEm.Location = New System.Drawing.Point(152, 182)
        Me.lblModificadoEm.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblModificadoEm.Name = "lblModificadoEm"
        Me.lblModificadoEm.Size = New System.Drawing.Size(0, 17)
        Me.lblModificadoEm.TabIndex = 11
        '
        'lblCriadoEm
        '
        Me.lblCriadoEm.AutoSize = True
        Me.lblCriadoEm.Location = New System.Drawing.Point(152, 153)
        Me.lblCriadoEm.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblCriadoEm.Name = "lblCriadoEm"
        Me.lblCriadoEm.Size = New System.Drawing.Size(0, 17)
        Me.lblCriadoEm.TabIndex = 10
        '
        'lblTamanho
        '
        Me.lblTamanho.AutoSize = True
        Me.lblTamanho.Location = New System.Drawing.Point(152, 126)
        Me.lblTamanho.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTamanho.Name = "lblTamanho"
        Me.lblTamanho.Size = New System.Drawing.Size(0, 17)
        Me.lblTamanho.TabIndex = 9
        '
        'lblArquiAcess
        '
        Me.lblArquiAcess.AutoSize = True
        Me.lblArquiAcess.Location = New System.Drawing.Point(9, 212)
        Me.lblArquiAcess.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblArquiAcess.Name = "lblArquiAcess"
        Me.lblArquiAcess.Size = New System.Drawing.Size(97, 17)
        Me.lblArquiAcess.TabIndex = 8
        Me.lblArquiAcess.Text = "Acessado em:"
        '
        'lblArquivoMod
        '
        Me.lblArquivoMod.AutoSize = True
        Me.lblArquivoMod.Location = New System.Drawing.Point(9, 182)
        Me.lblArquivoMod.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblArquivoMod.Name = "lblArquivoMod"
        Me.lblArquivoMod.Size = New System.Drawing.Size(103, 17)
        Me.lblArquivoMod.TabIndex = 7
        Me.lblArquivoMod.Text = "Modificado em:"
        '
        'lblArquivoCriado
        '
        Me.lblArquivoCriado.AutoSize = True
        Me.lblArquivoCriado.Location = New System.Drawing.Point(9, 153)
        Me.lblArquivoCriado.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblArquivoCriado.Name = "lblArquivoCriado"
        Me.lblArquivoCriado.Size = New System.Drawing.Size(76, 17)
        Me.lblArquivoCriado.TabIndex = 6
        Me.lblArquivoCriado.Text = "Criado em:"
        '
        'lblTam
        '
        Me.lblTam.AutoSize = True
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
        Me.cmdDownload.UseVisualStyleBackColor = True
        '
        'cmdAbrir
        '
        Me.cmdAbrir.Location = New System.Drawing.Point(567, 42)
        Me.cmdAbrir.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdAbrir.Name = "cmdAbrir"
        Me.cmdAbrir.Size = New System.Drawing.Size(96, 25)
        Me.cmdAbrir.TabIndex = 3
        Me.cmdAbrir.Text = "Abrir"
        Me.cmdAbrir.UseVisualStyleBackColor = True
        '
        'gbAcesso
        '
        Me.gbAcesso.Controls.Add(Me.lblnomeCompleto)
        Me.gbAcesso.Controls.Add(Me.Label5)
        Me.gbAcesso.Location = New System.Drawing.Point(16, 5)
        Me.gbAcesso.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gbAcesso.Name = "gbAcesso"
        Me.gbAcesso.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gbAcesso.Size = New System.Drawing.Size(481, 69)
        Me.gbAcesso.TabIndex = 78
        Me.gbAcesso.TabStop = False
        Me.gbAcesso.Text = "Logged in"
        Me.gbAcesso.Visible = False
        '
        'lblnomeCompleto
        '
        Me.lblnomeCompleto.AutoSize = True
        Me.lblnomeCompleto.Location = New System.Drawing.Point(60, 31)
        Me.lblnomeCompleto.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblnomeCompleto.Name = "lblnomeCompleto"
        Me.lblnomeCompleto.Size = New System.Drawing.Size(0, 17)
        Me.lblnomeCompleto.TabIndex = 8
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(11, 31)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(49, 17)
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
        Me.gbLogin.Location = New System.Drawing.Point(17, 5)
        Me.gbLogin.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gbLogin.Name = "gbLogin"
        Me.gbLogin.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gbLogin.Size = New System.Drawing.Size(480, 69)
        Me.gbLogin.TabIndex = 77
        Me.gbLogin.TabStop = False
        Me.gbLogin.Text = "Login"
        '
        'btnLogin
        '
        Me.btnLogin.Location = New System.Drawing.Point(380, 23)
        Me.btnLogin.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnLogin.Name = "btnLogin"
        Me.btnLogin.Size = New System.Drawing.Size(79, 31)
        Me.btnLogin.TabIndex = 8
        Me.btnLogin.Text = "Confirmar"
        Me.btnLogin.UseVisualStyleBackColor = True
        '
        'lblSenha
        '
        Me.lblSenha.AutoSize = True
        Me.lblSenha.Location = New System.Drawing.Point(196, 31)
        Me.lblSenha.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblSenha.Name = "lblSenha"
        Me.lblSenha.Size = New System.Drawing.Size(53, 17)
        Me.lblSenha.TabIndex = 7
        Me.lblSenha.Text = "Senha:"
        '
        'lblUsuario
        '
        Me.lblUsuario.AutoSize = True
        Me.lblUsuario.Location = New System.Drawing.Point(11, 31)
        Me.lblUsuario.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblUsuario.Name = "lblUsuario"
        Me.lblUsuario.Size = New System.Drawing.Size(61, 17)
        Me.lblUsuario.TabIndex = 6
        Me.lblUsuario.Text = "Usuário:"
        '
        'txtSenha
        '
        Me.txtSenha.Location = New System.Drawing.Point(252, 27)
        Me.txtSenha.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtSenha.Name = "txtSenha"
        Me.txtSenha.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtSenha.Size = New System.Drawing.Size(105, 22)
        Me.txtSenha.TabIndex = 3
        Me.txtSenha.UseSystemPasswordChar = True
        '
        'txtUsuario
        '
        Me.txtUsuario.Location = New System.Drawing.Point(72, 27)
        Me.txtUsuario.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtUsuario.Name = "txtUsuario"
        Me.txtUsuario.Size = New System.Drawing.Size(112, 22)
        Me.txtUsuario.TabIndex = 1
        '
        'frmWUC211_Calibracao
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1069, 706)
        Me.Controls.Add(Me.gbLogin)
        Me.Controls.Add(Me.gbCalibracao)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.gbAcesso)
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Name = "frmWUC211_Calibracao"
        Me.Text = "Calibração WUC211"
        Me.GroupBox1.ResumeLayout(False)
        Me.gbCalibracao.ResumeLayout(False)
        Me.tabCalibracao.ResumeLayout(False)
        Me.TabTrocaSerial.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.gdbSerial.ResumeLayout(False)
        Me.gdbSerial.PerformLayout()
        CType(Me.nUDSerial, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabGeral.ResumeLayout(False)
        Me.gbSA2.ResumeLayout(False)
        Me.gbSA2.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.gbEscalaCorrente20mV_C1.ResumeLayout(False)
        Me.gbEscalaCorrente20mV_C1.PerformLayout()
        Me.gbEscala.ResumeLayout(False)
        Me.gbEscala.PerformLayout()
        Me.gbEscala35mV.ResumeLayout(False)
        Me.gbEscala35mV.PerformLayout()
        Me.gbEscala10V.ResumeLayout(False)
        Me.gbEscala10V.PerformLayout()
        Me.gbSA1.ResumeLayout(False)
        Me.gbSA1.PerformLayout()
        Me.gbEscala5V.ResumeLayout(False)
        Me.gbEscala5V.PerformLayout()
        Me.tabPT100_1.ResumeLayout(False)
        Me.gbEscalaPT100.ResumeLayout(False)
        Me.gbEscalaPT100.PerformLayout()
        Me.gbZeroPT100_C1.ResumeLayout(False)
        Me.gbZeroPT100_C1.PerformLayout()
        Me.tabArquivo.ResumeLayout(False)
        Me.gbArquivo.ResumeLayout(False)
        Me.gbArquivo.PerformLayout()
        Me.gbAcesso.ResumeLayout(False)
        Me.gbAcesso.PerformLayout()
        Me.gbLogin.ResumeLayout(False)
        Me.gbLogin.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
