Partial Class frmWTC211_Calibracao
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.btnADLogger = New System.Windows.Forms.Button
        Me.cmdSalvar = New System.Windows.Forms.Button
        Me.cmdResetCalib = New System.Windows.Forms.Button
        Me.cmdOk = New System.Windows.Forms.Button
        Me.cmdDefaultCal = New System.Windows.Forms.Button
        Me.gbCalibracao = New System.Windows.Forms.GroupBox
        Me.tabCalibracao = New System.Windows.Forms.TabControl
        Me.TabTrocaSerial = New System.Windows.Forms.TabPage
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.lbInfoSerial = New System.Windows.Forms.Label
        Me.gdbSerial = New System.Windows.Forms.GroupBox
        Me.nUDSerial = New System.Windows.Forms.NumericUpDown
        Me.txtSerial = New System.Windows.Forms.TextBox
        Me.cmdLerSerial = New System.Windows.Forms.Button
        Me.cmdEnviarSerial = New System.Windows.Forms.Button
        Me.tabPT100 = New System.Windows.Forms.TabPage
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.cmdTesteLedFrontal = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.txtSpanPT100C4 = New System.Windows.Forms.TextBox
        Me.cmdZeromVC4 = New System.Windows.Forms.Button
        Me.cmdZeromVC3 = New System.Windows.Forms.Button
        Me.cmdZeromVC2 = New System.Windows.Forms.Button
        Me.cmdZeromVC1 = New System.Windows.Forms.Button
        Me.txtSpanPT100C0 = New System.Windows.Forms.TextBox
        Me.txtSpanPT100C1 = New System.Windows.Forms.TextBox
        Me.txtSpanPT100C2 = New System.Windows.Forms.TextBox
        Me.txtSpanPT100C3 = New System.Windows.Forms.TextBox
        Me.cmdZeromVC0 = New System.Windows.Forms.Button
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.txtDefaultModSent = New System.Windows.Forms.TextBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.txtDefaultCalSent = New System.Windows.Forms.TextBox
        Me.gbEscala = New System.Windows.Forms.GroupBox
        Me.txtZeroC4 = New System.Windows.Forms.TextBox
        Me.cmdZeroC4 = New System.Windows.Forms.Button
        Me.cmdZeroC3 = New System.Windows.Forms.Button
        Me.cmdZeroC2 = New System.Windows.Forms.Button
        Me.cmdZeroC1 = New System.Windows.Forms.Button
        Me.txtZeroC0 = New System.Windows.Forms.TextBox
        Me.txtZeroC1 = New System.Windows.Forms.TextBox
        Me.txtZeroC2 = New System.Windows.Forms.TextBox
        Me.txtZeroC3 = New System.Windows.Forms.TextBox
        Me.cmdZeroC0 = New System.Windows.Forms.Button
        Me.tabmV = New System.Windows.Forms.TabPage
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.txtSpanMVC4 = New System.Windows.Forms.TextBox
        Me.cmdSpanMV_C4 = New System.Windows.Forms.Button
        Me.cmdSpanMV_C3 = New System.Windows.Forms.Button
        Me.cmdSpanMV_C2 = New System.Windows.Forms.Button
        Me.cmdSpanMV_C1 = New System.Windows.Forms.Button
        Me.txtSpanMVC0 = New System.Windows.Forms.TextBox
        Me.txtSpanMVC1 = New System.Windows.Forms.TextBox
        Me.txtSpanMVC2 = New System.Windows.Forms.TextBox
        Me.txtSpanMVC3 = New System.Windows.Forms.TextBox
        Me.cmdSpanMV_C0 = New System.Windows.Forms.Button
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.txtZeroMVC4 = New System.Windows.Forms.TextBox
        Me.cmdZeroMV_C4 = New System.Windows.Forms.Button
        Me.cmdZeroMV_C3 = New System.Windows.Forms.Button
        Me.cmdZeroMV_C2 = New System.Windows.Forms.Button
        Me.cmdZeroMV_C1 = New System.Windows.Forms.Button
        Me.txtZeroMVC0 = New System.Windows.Forms.TextBox
        Me.txtZeroMVC1 = New System.Windows.Forms.TextBox
        Me.txtZeroMVC2 = New System.Windows.Forms.TextBox
        Me.txtZeroMVC3 = New System.Windows.Forms.TextBox
        Me.cmdZeroMV_C0 = New System.Windows.Forms.Button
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
        Me.gbAcesso = New System.Windows.Forms.GroupBox
        Me.lblnomeCompleto = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.gbLogin = New System.Windows.Forms.GroupBox
        Me.btnLogin = New System.Windows.Forms.Button
        Me.lblSenha = New System.Windows.Forms.Label
        Me.lblUsuario = New System.Windows.Forms.Label
        Me.txtSenha = New System.Windows.Forms.TextBox
        Me.txtUsuario = New System.Windows.Forms.TextBox
        Me.GroupBox1.SuspendLayout()
        Me.gbCalibracao.SuspendLayout()
        Me.tabCalibracao.SuspendLayout()
        Me.TabTrocaSerial.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.gdbSerial.SuspendLayout()
        CType(Me.nUDSerial, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabPT100.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.gbEscala.SuspendLayout()
        Me.tabmV.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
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
        Me.GroupBox1.Location = New System.Drawing.Point(505, 4)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox1.Size = New System.Drawing.Size(557, 69)
        Me.GroupBox1.TabIndex = 9
        Me.GroupBox1.TabStop = False
        '
        'btnADLogger
        '
        Me.btnADLogger.Location = New System.Drawing.Point(279, 23)
        Me.btnADLogger.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnADLogger.Name = "btnADLogger"
        Me.btnADLogger.Size = New System.Drawing.Size(124, 31)
        Me.btnADLogger.TabIndex = 8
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
        Me.gbCalibracao.Size = New System.Drawing.Size(1047, 618)
        Me.gbCalibracao.TabIndex = 10
        Me.gbCalibracao.TabStop = False
        Me.gbCalibracao.Text = "Calibração"
        Me.gbCalibracao.Visible = False
        '
        'tabCalibracao
        '
        Me.tabCalibracao.Controls.Add(Me.TabTrocaSerial)
        Me.tabCalibracao.Controls.Add(Me.tabPT100)
        Me.tabCalibracao.Controls.Add(Me.tabmV)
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
        Me.TabTrocaSerial.Controls.Add(Me.GroupBox8)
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
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.lbInfoSerial)
        Me.GroupBox8.Location = New System.Drawing.Point(271, 25)
        Me.GroupBox8.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox8.Size = New System.Drawing.Size(487, 441)
        Me.GroupBox8.TabIndex = 11
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Informações"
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
        Me.gdbSerial.Location = New System.Drawing.Point(23, 25)
        Me.gdbSerial.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gdbSerial.Name = "gdbSerial"
        Me.gdbSerial.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gdbSerial.Size = New System.Drawing.Size(208, 128)
        Me.gdbSerial.TabIndex = 8
        Me.gdbSerial.TabStop = False
        Me.gdbSerial.Text = "Número Serial "
        '
        'nUDSerial
        '
        Me.nUDSerial.Location = New System.Drawing.Point(21, 84)
        Me.nUDSerial.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.nUDSerial.Maximum = New Decimal(New Integer() {66000, 0, 0, 0})
        Me.nUDSerial.Name = "nUDSerial"
        Me.nUDSerial.Size = New System.Drawing.Size(87, 22)
        Me.nUDSerial.TabIndex = 28
        '
        'txtSerial
        '
        Me.txtSerial.Location = New System.Drawing.Point(21, 34)
        Me.txtSerial.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtSerial.Name = "txtSerial"
        Me.txtSerial.ReadOnly = True
        Me.txtSerial.Size = New System.Drawing.Size(85, 22)
        Me.txtSerial.TabIndex = 30
        '
        'cmdLerSerial
        '
        Me.cmdLerSerial.Location = New System.Drawing.Point(116, 34)
        Me.cmdLerSerial.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdLerSerial.Name = "cmdLerSerial"
        Me.cmdLerSerial.Size = New System.Drawing.Size(63, 25)
        Me.cmdLerSerial.TabIndex = 29
        Me.cmdLerSerial.Text = "Ler"
        Me.cmdLerSerial.UseVisualStyleBackColor = True
        '
        'cmdEnviarSerial
        '
        Me.cmdEnviarSerial.Location = New System.Drawing.Point(116, 84)
        Me.cmdEnviarSerial.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdEnviarSerial.Name = "cmdEnviarSerial"
        Me.cmdEnviarSerial.Size = New System.Drawing.Size(63, 25)
        Me.cmdEnviarSerial.TabIndex = 28
        Me.cmdEnviarSerial.Text = "Enviar"
        Me.cmdEnviarSerial.UseVisualStyleBackColor = True
        '
        'tabPT100
        '
        Me.tabPT100.Controls.Add(Me.GroupBox7)
        Me.tabPT100.Controls.Add(Me.GroupBox2)
        Me.tabPT100.Controls.Add(Me.GroupBox4)
        Me.tabPT100.Controls.Add(Me.GroupBox3)
        Me.tabPT100.Controls.Add(Me.gbEscala)
        Me.tabPT100.Location = New System.Drawing.Point(4, 25)
        Me.tabPT100.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.tabPT100.Name = "tabPT100"
        Me.tabPT100.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.tabPT100.Size = New System.Drawing.Size(1001, 553)
        Me.tabPT100.TabIndex = 0
        Me.tabPT100.Text = "PT100"
        Me.tabPT100.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.cmdTesteLedFrontal)
        Me.GroupBox7.Location = New System.Drawing.Point(333, 283)
        Me.GroupBox7.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox7.Size = New System.Drawing.Size(269, 113)
        Me.GroupBox7.TabIndex = 91
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Teste para Leds no Frontal"
        '
        'cmdTesteLedFrontal
        '
        Me.cmdTesteLedFrontal.Location = New System.Drawing.Point(51, 49)
        Me.cmdTesteLedFrontal.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdTesteLedFrontal.Name = "cmdTesteLedFrontal"
        Me.cmdTesteLedFrontal.Size = New System.Drawing.Size(172, 30)
        Me.cmdTesteLedFrontal.TabIndex = 7
        Me.cmdTesteLedFrontal.Text = "Teste Led Frontal"
        Me.cmdTesteLedFrontal.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtSpanPT100C4)
        Me.GroupBox2.Controls.Add(Me.cmdZeromVC4)
        Me.GroupBox2.Controls.Add(Me.cmdZeromVC3)
        Me.GroupBox2.Controls.Add(Me.cmdZeromVC2)
        Me.GroupBox2.Controls.Add(Me.cmdZeromVC1)
        Me.GroupBox2.Controls.Add(Me.txtSpanPT100C0)
        Me.GroupBox2.Controls.Add(Me.txtSpanPT100C1)
        Me.GroupBox2.Controls.Add(Me.txtSpanPT100C2)
        Me.GroupBox2.Controls.Add(Me.txtSpanPT100C3)
        Me.GroupBox2.Controls.Add(Me.cmdZeromVC0)
        Me.GroupBox2.Location = New System.Drawing.Point(333, 7)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox2.Size = New System.Drawing.Size(296, 223)
        Me.GroupBox2.TabIndex = 61
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Span Escala 100 PT100"
        '
        'txtSpanPT100C4
        '
        Me.txtSpanPT100C4.Location = New System.Drawing.Point(147, 174)
        Me.txtSpanPT100C4.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtSpanPT100C4.Name = "txtSpanPT100C4"
        Me.txtSpanPT100C4.ReadOnly = True
        Me.txtSpanPT100C4.Size = New System.Drawing.Size(99, 22)
        Me.txtSpanPT100C4.TabIndex = 35
        '
        'cmdZeromVC4
        '
        Me.cmdZeromVC4.Location = New System.Drawing.Point(8, 170)
        Me.cmdZeromVC4.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdZeromVC4.Name = "cmdZeromVC4"
        Me.cmdZeromVC4.Size = New System.Drawing.Size(103, 28)
        Me.cmdZeromVC4.TabIndex = 34
        Me.cmdZeromVC4.Text = "Canal 4"
        Me.cmdZeromVC4.UseVisualStyleBackColor = True
        '
        'cmdZeromVC3
        '
        Me.cmdZeromVC3.Location = New System.Drawing.Point(8, 134)
        Me.cmdZeromVC3.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdZeromVC3.Name = "cmdZeromVC3"
        Me.cmdZeromVC3.Size = New System.Drawing.Size(103, 28)
        Me.cmdZeromVC3.TabIndex = 33
        Me.cmdZeromVC3.Text = "Canal 3"
        Me.cmdZeromVC3.UseVisualStyleBackColor = True
        '
        'cmdZeromVC2
        '
        Me.cmdZeromVC2.Location = New System.Drawing.Point(8, 98)
        Me.cmdZeromVC2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdZeromVC2.Name = "cmdZeromVC2"
        Me.cmdZeromVC2.Size = New System.Drawing.Size(103, 28)
        Me.cmdZeromVC2.TabIndex = 32
        Me.cmdZeromVC2.Text = "Canal 2"
        Me.cmdZeromVC2.UseVisualStyleBackColor = True
        '
        'cmdZeromVC1
        '
        Me.cmdZeromVC1.Location = New System.Drawing.Point(8, 63)
        Me.cmdZeromVC1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdZeromVC1.Name = "cmdZeromVC1"
        Me.cmdZeromVC1.Size = New System.Drawing.Size(103, 28)
        Me.cmdZeromVC1.TabIndex = 31
        Me.cmdZeromVC1.Text = "Canal 1"
        Me.cmdZeromVC1.UseVisualStyleBackColor = True
        '
        'txtSpanPT100C0
        '
        Me.txtSpanPT100C0.Location = New System.Drawing.Point(147, 30)
        Me.txtSpanPT100C0.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtSpanPT100C0.Name = "txtSpanPT100C0"
        Me.txtSpanPT100C0.ReadOnly = True
        Me.txtSpanPT100C0.Size = New System.Drawing.Size(99, 22)
        Me.txtSpanPT100C0.TabIndex = 25
        '
        'txtSpanPT100C1
        '
        Me.txtSpanPT100C1.Location = New System.Drawing.Point(147, 66)
        Me.txtSpanPT100C1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtSpanPT100C1.Name = "txtSpanPT100C1"
        Me.txtSpanPT100C1.ReadOnly = True
        Me.txtSpanPT100C1.Size = New System.Drawing.Size(99, 22)
        Me.txtSpanPT100C1.TabIndex = 24
        '
        'txtSpanPT100C2
        '
        Me.txtSpanPT100C2.Location = New System.Drawing.Point(147, 101)
        Me.txtSpanPT100C2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtSpanPT100C2.Name = "txtSpanPT100C2"
        Me.txtSpanPT100C2.ReadOnly = True
        Me.txtSpanPT100C2.Size = New System.Drawing.Size(99, 22)
        Me.txtSpanPT100C2.TabIndex = 22
        '
        'txtSpanPT100C3
        '
        Me.txtSpanPT100C3.Location = New System.Drawing.Point(147, 137)
        Me.txtSpanPT100C3.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtSpanPT100C3.Name = "txtSpanPT100C3"
        Me.txtSpanPT100C3.ReadOnly = True
        Me.txtSpanPT100C3.Size = New System.Drawing.Size(99, 22)
        Me.txtSpanPT100C3.TabIndex = 21
        '
        'cmdZeromVC0
        '
        Me.cmdZeromVC0.Location = New System.Drawing.Point(8, 27)
        Me.cmdZeromVC0.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdZeromVC0.Name = "cmdZeromVC0"
        Me.cmdZeromVC0.Size = New System.Drawing.Size(103, 28)
        Me.cmdZeromVC0.TabIndex = 20
        Me.cmdZeromVC0.Text = "Canal 0"
        Me.cmdZeromVC0.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.txtDefaultModSent)
        Me.GroupBox4.Controls.Add(Me.Button1)
        Me.GroupBox4.Location = New System.Drawing.Point(16, 425)
        Me.GroupBox4.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox4.Size = New System.Drawing.Size(261, 113)
        Me.GroupBox4.TabIndex = 90
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Carregar valores default da tabela modbus"
        '
        'txtDefaultModSent
        '
        Me.txtDefaultModSent.Location = New System.Drawing.Point(231, 50)
        Me.txtDefaultModSent.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtDefaultModSent.Name = "txtDefaultModSent"
        Me.txtDefaultModSent.ReadOnly = True
        Me.txtDefaultModSent.Size = New System.Drawing.Size(8, 22)
        Me.txtDefaultModSent.TabIndex = 93
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(43, 48)
        Me.Button1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(180, 30)
        Me.Button1.TabIndex = 7
        Me.Button1.Text = "Default Modbus"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.txtDefaultCalSent)
        Me.GroupBox3.Controls.Add(Me.cmdDefaultCal)
        Me.GroupBox3.Location = New System.Drawing.Point(16, 283)
        Me.GroupBox3.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox3.Size = New System.Drawing.Size(261, 113)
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
        'gbEscala
        '
        Me.gbEscala.Controls.Add(Me.txtZeroC4)
        Me.gbEscala.Controls.Add(Me.cmdZeroC4)
        Me.gbEscala.Controls.Add(Me.cmdZeroC3)
        Me.gbEscala.Controls.Add(Me.cmdZeroC2)
        Me.gbEscala.Controls.Add(Me.cmdZeroC1)
        Me.gbEscala.Controls.Add(Me.txtZeroC0)
        Me.gbEscala.Controls.Add(Me.txtZeroC1)
        Me.gbEscala.Controls.Add(Me.txtZeroC2)
        Me.gbEscala.Controls.Add(Me.txtZeroC3)
        Me.gbEscala.Controls.Add(Me.cmdZeroC0)
        Me.gbEscala.Location = New System.Drawing.Point(8, 7)
        Me.gbEscala.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gbEscala.Name = "gbEscala"
        Me.gbEscala.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gbEscala.Size = New System.Drawing.Size(296, 223)
        Me.gbEscala.TabIndex = 60
        Me.gbEscala.TabStop = False
        Me.gbEscala.Text = "Zero Escala PT100"
        '
        'txtZeroC4
        '
        Me.txtZeroC4.Location = New System.Drawing.Point(147, 174)
        Me.txtZeroC4.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtZeroC4.Name = "txtZeroC4"
        Me.txtZeroC4.ReadOnly = True
        Me.txtZeroC4.Size = New System.Drawing.Size(99, 22)
        Me.txtZeroC4.TabIndex = 35
        '
        'cmdZeroC4
        '
        Me.cmdZeroC4.Location = New System.Drawing.Point(8, 170)
        Me.cmdZeroC4.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdZeroC4.Name = "cmdZeroC4"
        Me.cmdZeroC4.Size = New System.Drawing.Size(103, 28)
        Me.cmdZeroC4.TabIndex = 34
        Me.cmdZeroC4.Text = "Canal 4"
        Me.cmdZeroC4.UseVisualStyleBackColor = True
        '
        'cmdZeroC3
        '
        Me.cmdZeroC3.Location = New System.Drawing.Point(8, 134)
        Me.cmdZeroC3.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdZeroC3.Name = "cmdZeroC3"
        Me.cmdZeroC3.Size = New System.Drawing.Size(103, 28)
        Me.cmdZeroC3.TabIndex = 33
        Me.cmdZeroC3.Text = "Canal 3"
        Me.cmdZeroC3.UseVisualStyleBackColor = True
        '
        'cmdZeroC2
        '
        Me.cmdZeroC2.Location = New System.Drawing.Point(8, 98)
        Me.cmdZeroC2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdZeroC2.Name = "cmdZeroC2"
        Me.cmdZeroC2.Size = New System.Drawing.Size(103, 28)
        Me.cmdZeroC2.TabIndex = 32
        Me.cmdZeroC2.Text = "Canal 2"
        Me.cmdZeroC2.UseVisualStyleBackColor = True
        '
        'cmdZeroC1
        '
        Me.cmdZeroC1.Location = New System.Drawing.Point(8, 63)
        Me.cmdZeroC1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdZeroC1.Name = "cmdZeroC1"
        Me.cmdZeroC1.Size = New System.Drawing.Size(103, 28)
        Me.cmdZeroC1.TabIndex = 31
        Me.cmdZeroC1.Text = "Canal 1"
        Me.cmdZeroC1.UseVisualStyleBackColor = True
        '
        'txtZeroC0
        '
        Me.txtZeroC0.Location = New System.Drawing.Point(147, 30)
        Me.txtZeroC0.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtZeroC0.Name = "txtZeroC0"
        Me.txtZeroC0.ReadOnly = True
        Me.txtZeroC0.Size = New System.Drawing.Size(99, 22)
        Me.txtZeroC0.TabIndex = 25
        '
        'txtZeroC1
        '
        Me.txtZeroC1.Location = New System.Drawing.Point(147, 66)
        Me.txtZeroC1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtZeroC1.Name = "txtZeroC1"
        Me.txtZeroC1.ReadOnly = True
        Me.txtZeroC1.Size = New System.Drawing.Size(99, 22)
        Me.txtZeroC1.TabIndex = 24
        '
        'txtZeroC2
        '
        Me.txtZeroC2.Location = New System.Drawing.Point(147, 101)
        Me.txtZeroC2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtZeroC2.Name = "txtZeroC2"
        Me.txtZeroC2.ReadOnly = True
        Me.txtZeroC2.Size = New System.Drawing.Size(99, 22)
        Me.txtZeroC2.TabIndex = 22
        '
        'txtZeroC3
        '
        Me.txtZeroC3.Location = New System.Drawing.Point(147, 137)
        Me.txtZeroC3.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtZeroC3.Name = "txtZeroC3"
        Me.txtZeroC3.ReadOnly = True
        Me.txtZeroC3.Size = New System.Drawing.Size(99, 22)
        Me.txtZeroC3.TabIndex = 21
        '
        'cmdZeroC0
        '
        Me.cmdZeroC0.Location = New System.Drawing.Point(8, 27)
        Me.cmdZeroC0.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdZeroC0.Name = "cmdZeroC0"
        Me.cmdZeroC0.Size = New System.Drawing.Size(103, 28)
        Me.cmdZeroC0.TabIndex = 20
        Me.cmdZeroC0.Text = "Canal 0"
        Me.cmdZeroC0.UseVisualStyleBackColor = True
        '
        'tabmV
        '
        Me.tabmV.Controls.Add(Me.GroupBox5)
        Me.tabmV.Controls.Add(Me.GroupBox6)
        Me.tabmV.Location = New System.Drawing.Point(4, 25)
        Me.tabmV.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.tabmV.Name = "tabmV"
        Me.tabmV.Size = New System.Drawing.Size(1001, 553)
        Me.tabmV.TabIndex = 4
        Me.tabmV.Text = "mV"
        Me.tabmV.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.txtSpanMVC4)
        Me.GroupBox5.Controls.Add(Me.cmdSpanMV_C4)
        Me.GroupBox5.Controls.Add(Me.cmdSpanMV_C3)
        Me.GroupBox5.Controls.Add(Me.cmdSpanMV_C2)
        Me.GroupBox5.Controls.Add(Me.cmdSpanMV_C1)
        Me.GroupBox5.Controls.Add(Me.txtSpanMVC0)
        Me.GroupBox5.Controls.Add(Me.txtSpanMVC1)
        Me.GroupBox5.Controls.Add(Me.txtSpanMVC2)
        Me.GroupBox5.Controls.Add(Me.txtSpanMVC3)
        Me.GroupBox5.Controls.Add(Me.cmdSpanMV_C0)
        Me.GroupBox5.Location = New System.Drawing.Point(336, 18)
        Me.GroupBox5.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox5.Size = New System.Drawing.Size(296, 223)
        Me.GroupBox5.TabIndex = 86
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Span Escala 100 mV"
        '
        'txtSpanMVC4
        '
        Me.txtSpanMVC4.Location = New System.Drawing.Point(147, 174)
        Me.txtSpanMVC4.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtSpanMVC4.Name = "txtSpanMVC4"
        Me.txtSpanMVC4.ReadOnly = True
        Me.txtSpanMVC4.Size = New System.Drawing.Size(99, 22)
        Me.txtSpanMVC4.TabIndex = 35
        '
        'cmdSpanMV_C4
        '
        Me.cmdSpanMV_C4.Location = New System.Drawing.Point(8, 170)
        Me.cmdSpanMV_C4.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdSpanMV_C4.Name = "cmdSpanMV_C4"
        Me.cmdSpanMV_C4.Size = New System.Drawing.Size(103, 28)
        Me.cmdSpanMV_C4.TabIndex = 34
        Me.cmdSpanMV_C4.Text = "Canal 4"
        Me.cmdSpanMV_C4.UseVisualStyleBackColor = True
        '
        'cmdSpanMV_C3
        '
        Me.cmdSpanMV_C3.Location = New System.Drawing.Point(8, 134)
        Me.cmdSpanMV_C3.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdSpanMV_C3.Name = "cmdSpanMV_C3"
        Me.cmdSpanMV_C3.Size = New System.Drawing.Size(103, 28)
        Me.cmdSpanMV_C3.TabIndex = 33
        Me.cmdSpanMV_C3.Text = "Canal 3"
        Me.cmdSpanMV_C3.UseVisualStyleBackColor = True
        '
        'cmdSpanMV_C2
        '
        Me.cmdSpanMV_C2.Location = New System.Drawing.Point(8, 98)
        Me.cmdSpanMV_C2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdSpanMV_C2.Name = "cmdSpanMV_C2"
        Me.cmdSpanMV_C2.Size = New System.Drawing.Size(103, 28)
        Me.cmdSpanMV_C2.TabIndex = 32
        Me.cmdSpanMV_C2.Text = "Canal 2"
        Me.cmdSpanMV_C2.UseVisualStyleBackColor = True
        '
        'cmdSpanMV_C1
        '
        Me.cmdSpanMV_C1.Location = New System.Drawing.Point(8, 63)
        Me.cmdSpanMV_C1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdSpanMV_C1.Name = "cmdSpanMV_C1"
        Me.cmdSpanMV_C1.Size = New System.Drawing.Size(103, 28)
        Me.cmdSpanMV_C1.TabIndex = 31
        Me.cmdSpanMV_C1.Text = "Canal 1"
        Me.cmdSpanMV_C1.UseVisualStyleBackColor = True
        '
        'txtSpanMVC0
        '
        Me.txtSpanMVC0.Location = New System.Drawing.Point(147, 30)
        Me.txtSpanMVC0.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtSpanMVC0.Name = "txtSpanMVC0"
        Me.txtSpanMVC0.ReadOnly = True
        Me.txtSpanMVC0.Size = New System.Drawing.Size(99, 22)
        Me.txtSpanMVC0.TabIndex = 25
        '
        'txtSpanMVC1
        '
        Me.txtSpanMVC1.Location = New System.Drawing.Point(147, 66)
        Me.txtSpanMVC1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtSpanMVC1.Name = "txtSpanMVC1"
        Me.txtSpanMVC1.ReadOnly = True
        Me.txtSpanMVC1.Size = New System.Drawing.Size(99, 22)
        Me.txtSpanMVC1.TabIndex = 24
        '
        'txtSpanMVC2
        '
        Me.txtSpanMVC2.Location = New System.Drawing.Point(147, 101)
        Me.txtSpanMVC2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtSpanMVC2.Name = "txtSpanMVC2"
        Me.txtSpanMVC2.ReadOnly = True
        Me.txtSpanMVC2.Size = New System.Drawing.Size(99, 22)
        Me.txtSpanMVC2.TabIndex = 22
        '
        'txtSpanMVC3
        '
        Me.txtSpanMVC3.Location = New System.Drawing.Point(147, 137)
        Me.txtSpanMVC3.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtSpanMVC3.Name = "txtSpanMVC3"
        Me.txtSpanMVC3.ReadOnly = True
        Me.txtSpanMVC3.Size = New System.Drawing.Size(99, 22)
        Me.txtSpanMVC3.TabIndex = 21
        '
        'cmdSpanMV_C0
        '
        Me.cmdSpanMV_C0.Location = New System.Drawing.Point(8, 27)
        Me.cmdSpanMV_C0.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdSpanMV_C0.Name = "cmdSpanMV_C0"
        Me.cmdSpanMV_C0.Size = New System.Drawing.Size(103, 28)
        Me.cmdSpanMV_C0.TabIndex = 20
        Me.cmdSpanMV_C0.Text = "Canal 0"
        Me.cmdSpanMV_C0.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.txtZeroMVC4)
        Me.GroupBox6.Controls.Add(Me.cmdZeroMV_C4)
        Me.GroupBox6.Controls.Add(Me.cmdZeroMV_C3)
        Me.GroupBox6.Controls.Add(Me.cmdZeroMV_C2)
        Me.GroupBox6.Controls.Add(Me.cmdZeroMV_C1)
        Me.GroupBox6.Controls.Add(Me.txtZeroMVC0)
        Me.GroupBox6.Controls.Add(Me.txtZeroMVC1)
        Me.GroupBox6.Controls.Add(Me.txtZeroMVC2)
        Me.GroupBox6.Controls.Add(Me.txtZeroMVC3)
        Me.GroupBox6.Controls.Add(Me.cmdZeroMV_C0)
        Me.GroupBox6.Location = New System.Drawing.Point(11, 18)
        Me.GroupBox6.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox6.Size = New System.Drawing.Size(296, 223)
        Me.GroupBox6.TabIndex = 85
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Zero Escala mV"
        '
        'txtZeroMVC4
        '
        Me.txtZeroMVC4.Location = New System.Drawing.Point(147, 174)
        Me.txtZeroMVC4.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtZeroMVC4.Name = "txtZeroMVC4"
        Me.txtZeroMVC4.ReadOnly = True
        Me.txtZeroMVC4.Size = New System.Drawing.Size(99, 22)
        Me.txtZeroMVC4.TabIndex = 35
        '
        'cmdZeroMV_C4
        '
        Me.cmdZeroMV_C4.Location = New System.Drawing.Point(8, 170)
        Me.cmdZeroMV_C4.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdZeroMV_C4.Name = "cmdZeroMV_C4"
        Me.cmdZeroMV_C4.Size = New System.Drawing.Size(103, 28)
        Me.cmdZeroMV_C4.TabIndex = 34
        Me.cmdZeroMV_C4.Text = "Canal 4"
        Me.cmdZeroMV_C4.UseVisualStyleBackColor = True
        '
        'cmdZeroMV_C3
        '
        Me.cmdZeroMV_C3.Location = New System.Drawing.Point(8, 134)
        Me.cmdZeroMV_C3.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdZeroMV_C3.Name = "cmdZeroMV_C3"
        Me.cmdZeroMV_C3.Size = New System.Drawing.Size(103, 28)
        Me.cmdZeroMV_C3.TabIndex = 33
        Me.cmdZeroMV_C3.Text = "Canal 3"
        Me.cmdZeroMV_C3.UseVisualStyleBackColor = True
        '
        'cmdZeroMV_C2
        '
        Me.cmdZeroMV_C2.Location = New System.Drawing.Point(8, 98)
        Me.cmdZeroMV_C2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdZeroMV_C2.Name = "cmdZeroMV_C2"
        Me.cmdZeroMV_C2.Size = New System.Drawing.Size(103, 28)
        Me.cmdZeroMV_C2.TabIndex = 32
        Me.cmdZeroMV_C2.Text = "Canal 2"
        Me.cmdZeroMV_C2.UseVisualStyleBackColor = True
        '
        'cmdZeroMV_C1
        '
        Me.cmdZeroMV_C1.Location = New System.Drawing.Point(8, 63)
        Me.cmdZeroMV_C1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdZeroMV_C1.Name = "cmdZeroMV_C1"
        Me.cmdZeroMV_C1.Size = New System.Drawing.Size(103, 28)
        Me.cmdZeroMV_C1.TabIndex = 31
        Me.cmdZeroMV_C1.Text = "Canal 1"
        Me.cmdZeroMV_C1.UseVisualStyleBackColor = True
        '
        'txtZeroMVC0
        '
        Me.txtZeroMVC0.Location = New System.Drawing.Point(147, 30)
        Me.txtZeroMVC0.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtZeroMVC0.Name = "txtZeroMVC0"
        Me.txtZeroMVC0.ReadOnly = True
        Me.txtZeroMVC0.Size = New System.Drawing.Size(99, 22)
        Me.txtZeroMVC0.TabIndex = 25
        '
        'txtZeroMVC1
        '
        Me.txtZeroMVC1.Location = New System.Drawing.Point(147, 66)
        Me.txtZeroMVC1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtZeroMVC1.Name = "txtZeroMVC1"
        Me.txtZeroMVC1.ReadOnly = True
        Me.txtZeroMVC1.Size = New System.Drawing.Size(99, 22)
        Me.txtZeroMVC1.TabIndex = 24
        '
        'txtZeroMVC2
        '
        Me.txtZeroMVC2.Location = New System.Drawing.Point(147, 101)
        Me.txtZeroMVC2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtZeroMVC2.Name = "txtZeroMVC2"
        Me.txtZeroMVC2.ReadOnly = True
        Me.txtZeroMVC2.Size = New System.Drawing.Size(99, 22)
        Me.txtZeroMVC2.TabIndex = 22
        '
        'txtZeroMVC3
        '
        Me.txtZeroMVC3.Location = New System.Drawing.Point(147, 137)
        Me.txtZeroMVC3.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtZeroMVC3.Name = "txtZeroMVC3"
        Me.txtZeroMVC3.ReadOnly = True
        Me.txtZeroMVC3.Size = New System.Drawing.Size(99, 22)
        Me.txtZeroMVC3.TabIndex = 21
        '
        'cmdZeroMV_C0
        '
        Me.cmdZeroMV_C0.Location = New System.Drawing.Point(8, 27)
        Me.cmdZeroMV_C0.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdZeroMV_C0.Name = "cmdZeroMV_C0"
        Me.cmdZeroMV_C0.Size = New System.Drawing.Size(103, 28)
        Me.cmdZeroMV_C0.TabIndex = 20
        Me.cmdZeroMV_C0.Text = "Canal 0"
        Me.cmdZeroMV_C0.UseVisualStyleBackColor = True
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
        Me.gbAcesso.Location = New System.Drawing.Point(16, 4)
        Me.gbAcesso.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gbAcesso.Name = "gbAcesso"
        Me.gbAcesso.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gbAcesso.Size = New System.Drawing.Size(481, 69)
        Me.gbAcesso.TabIndex = 80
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
        Me.gbLogin.Location = New System.Drawing.Point(17, 4)
        Me.gbLogin.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gbLogin.Name = "gbLogin"
        Me.gbLogin.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gbLogin.Size = New System.Drawing.Size(480, 69)
        Me.gbLogin.TabIndex = 79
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
        'frmWTC211_Calibracao
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1077, 706)
        Me.Controls.Add(Me.gbLogin)
        Me.Controls.Add(Me.gbCalibracao)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.gbAcesso)
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Name = "frmWTC211_Calibracao"
        Me.Text = "Calibração WTC211"
        Me.GroupBox1.ResumeLayout(False)
        Me.gbCalibracao.ResumeLayout(False)
        Me.tabCalibracao.ResumeLayout(False)
        Me.TabTrocaSerial.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.gdbSerial.ResumeLayout(False)
        Me.gdbSerial.PerformLayout()
        CType(Me.nUDSerial, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabPT100.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.gbEscala.ResumeLayout(False)
        Me.gbEscala.PerformLayout()
        Me.tabmV.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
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
