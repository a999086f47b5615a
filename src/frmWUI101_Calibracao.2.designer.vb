<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWUI101_Calibracao
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.btnADLogger = New System.Windows.Forms.Button
        Me.cmdSalvar = New System.Windows.Forms.Button
        Me.cmdResetCalib = New System.Windows.Forms.Button
        Me.cmdOk = New System.Windows.Forms.Button
        Me.gbCalibracao = New System.Windows.Forms.GroupBox
        Me.tabCalibracao = New System.Windows.Forms.TabControl
        Me.TabTrocaSerial = New System.Windows.Forms.TabPage
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.lbInfoSerial = New System.Windows.Forms.Label
        Me.gdbSerial = New System.Windows.Forms.GroupBox
        Me.nUDSerial = New System.Windows.Forms.NumericUpDown
        Me.txtSerial = New System.Windows.Forms.TextBox
        Me.cmdEnviarSerial = New System.Windows.Forms.Button
        Me.cmdLerSerial = New System.Windows.Forms.Button
        Me.tabGeral = New System.Windows.Forms.TabPage
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.txtDefaultModSent = New System.Windows.Forms.TextBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.lbl4mA = New System.Windows.Forms.Label
        Me.cmdZero4mA = New System.Windows.Forms.Button
        Me.txtZeroCurr4mA = New System.Windows.Forms.TextBox
        Me.gbEscalaCorrente20mV_C1 = New System.Windows.Forms.GroupBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.txtSpanCorrenteAD_20mA_C1 = New System.Windows.Forms.TextBox
        Me.cmdSpanCorrente_20mA_C1 = New System.Windows.Forms.Button
        Me.txtSpanCorrente_20mA_C1 = New System.Windows.Forms.TextBox
        Me.gbEscala = New System.Windows.Forms.GroupBox
        Me.lbl10V = New System.Windows.Forms.Label
        Me.lbl5V = New System.Windows.Forms.Label
        Me.lbl100mV = New System.Windows.Forms.Label
        Me.lbl0mA = New System.Windows.Forms.Label
        Me.txtZero10V = New System.Windows.Forms.TextBox
        Me.txtZero5V = New System.Windows.Forms.TextBox
        Me.txtZero100mV = New System.Windows.Forms.TextBox
        Me.txtZeroCurr0mA = New System.Windows.Forms.TextBox
        Me.cmdZero = New System.Windows.Forms.Button
        Me.gbEscala35mV = New System.Windows.Forms.GroupBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtSpanAD44mV = New System.Windows.Forms.TextBox
        Me.cmdSpan44mV = New System.Windows.Forms.Button
        Me.txtSpan44mV = New System.Windows.Forms.TextBox
        Me.gbEscala10V = New System.Windows.Forms.GroupBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.txtSpanAD10V = New System.Windows.Forms.TextBox
        Me.cmdSpan10V = New System.Windows.Forms.Button
        Me.txtSpan10V = New System.Windows.Forms.TextBox
        Me.gbEscala88mV = New System.Windows.Forms.GroupBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtSpanAD88mV = New System.Windows.Forms.TextBox
        Me.cmdZeroSpanSAnaCurr = New System.Windows.Forms.Button
        Me.txtSpan88mV = New System.Windows.Forms.TextBox
        Me.gbEscala5V = New System.Windows.Forms.GroupBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.txtSpanAD5V = New System.Windows.Forms.TextBox
        Me.cmdSpan5V = New System.Windows.Forms.Button
        Me.txtSpan5V = New System.Windows.Forms.TextBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.txtDefaultCalSent = New System.Windows.Forms.TextBox
        Me.cmdDefaultCal = New System.Windows.Forms.Button
        Me.tabPT100_1 = New System.Windows.Forms.TabPage
        Me.gbEscalaPT100 = New System.Windows.Forms.GroupBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtSpanPT100_AD700mV = New System.Windows.Forms.TextBox
        Me.cmdSpanPT100_620mV = New System.Windows.Forms.Button
        Me.txtSpanPT100_700mV = New System.Windows.Forms.TextBox
        Me.gbZeroPT100_C1 = New System.Windows.Forms.GroupBox
        Me.Label42 = New System.Windows.Forms.Label
        Me.Label41 = New System.Windows.Forms.Label
        Me.txtZeroPT100AD_C1_Linha = New System.Windows.Forms.TextBox
        Me.txtZeroPT100AD_C1 = New System.Windows.Forms.TextBox
        Me.cmdZeroPT100_C1 = New System.Windows.Forms.Button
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
        Me.Label1 = New System.Windows.Forms.Label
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
        Me.GroupBox5.SuspendLayout()
        Me.gdbSerial.SuspendLayout()
        CType(Me.nUDSerial, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabGeral.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.gbEscalaCorrente20mV_C1.SuspendLayout()
        Me.gbEscala.SuspendLayout()
        Me.gbEscala35mV.SuspendLayout()
        Me.gbEscala10V.SuspendLayout()
        Me.gbEscala88mV.SuspendLayout()
        Me.gbEscala5V.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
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
        Me.GroupBox1.Location = New System.Drawing.Point(379, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(409, 55)
        Me.GroupBox1.TabIndex = 9
        Me.GroupBox1.TabStop = False
        '
        'btnADLogger
        '
        Me.btnADLogger.Location = New System.Drawing.Point(208, 19)
        Me.btnADLogger.Name = "btnADLogger"
        Me.btnADLogger.Size = New System.Drawing.Size(93, 25)
        Me.btnADLogger.TabIndex = 7
        Me.btnADLogger.Text = "Gerenciador"
        Me.btnADLogger.UseVisualStyleBackColor = True
        '
        'cmdSalvar
        '
        Me.cmdSalvar.Location = New System.Drawing.Point(10, 19)
        Me.cmdSalvar.Name = "cmdSalvar"
        Me.cmdSalvar.Size = New System.Drawing.Size(93, 25)
        Me.cmdSalvar.TabIndex = 5
        Me.cmdSalvar.Text = "Salvar"
        Me.cmdSalvar.UseVisualStyleBackColor = True
        '
        'cmdResetCalib
        '
        Me.cmdResetCalib.Location = New System.Drawing.Point(109, 19)
        Me.cmdResetCalib.Name = "cmdResetCalib"
        Me.cmdResetCalib.Size = New System.Drawing.Size(93, 25)
        Me.cmdResetCalib.TabIndex = 6
        Me.cmdResetCalib.Text = "Reset"
        Me.cmdResetCalib.UseVisualStyleBackColor = True
        '
        'cmdOk
        '
        Me.cmdOk.Location = New System.Drawing.Point(307, 19)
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
        Me.gbCalibracao.Size = New System.Drawing.Size(776, 502)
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
        Me.tabCalibracao.Location = New System.Drawing.Point(11, 21)
        Me.tabCalibracao.Name = "tabCalibracao"
        Me.tabCalibracao.SelectedIndex = 0
        Me.tabCalibracao.Size = New System.Drawing.Size(756, 473)
        Me.tabCalibracao.TabIndex = 0
        '
        'TabTrocaSerial
        '
        Me.TabTrocaSerial.Controls.Add(Me.GroupBox5)
        Me.TabTrocaSerial.Controls.Add(Me.gdbSerial)
        Me.TabTrocaSerial.Cursor = System.Windows.Forms.Cursors.Default
        Me.TabTrocaSerial.Location = New System.Drawing.Point(4, 22)
        Me.TabTrocaSerial.Name = "TabTrocaSerial"
        Me.TabTrocaSerial.Padding = New System.Windows.Forms.Padding(3)
        Me.TabTrocaSerial.Size = New System.Drawing.Size(748, 447)
        Me.TabTrocaSerial.TabIndex = 5
        Me.TabTrocaSerial.Text = "Altera Serial"
        Me.TabTrocaSerial.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.lbInfoSerial)
        Me.GroupBox5.Location = New System.Drawing.Point(214, 16)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(365, 358)
        Me.GroupBox5.TabIndex = 10
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Informações"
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
        Me.gdbSerial.Controls.Add(Me.cmdEnviarSerial)
        Me.gdbSerial.Controls.Add(Me.cmdLerSerial)
        Me.gdbSerial.Location = New System.Drawing.Point(23, 16)
        Me.gdbSerial.Name = "gdbSerial"
        Me.gdbSerial.Size = New System.Drawing.Size(144, 104)
        Me.gdbSerial.TabIndex = 8
        Me.gdbSerial.TabStop = False
        Me.gdbSerial.Text = "Número Serial "
        '
        'nUDSerial
        '
        Me.nUDSerial.Location = New System.Drawing.Point(11, 66)
        Me.nUDSerial.Maximum = New Decimal(New Integer() {66000, 0, 0, 0})
        Me.nUDSerial.Name = "nUDSerial"
        Me.nUDSerial.Size = New System.Drawing.Size(65, 20)
        Me.nUDSerial.TabIndex = 28
        '
        'txtSerial
        '
        Me.txtSerial.Location = New System.Drawing.Point(11, 28)
        Me.txtSerial.Name = "txtSerial"
        Me.txtSerial.ReadOnly = True
        Me.txtSerial.Size = New System.Drawing.Size(65, 20)
        Me.txtSerial.TabIndex = 30
        '
        'cmdEnviarSerial
        '
        Me.cmdEnviarSerial.Location = New System.Drawing.Point(82, 66)
        Me.cmdEnviarSerial.Name = "cmdEnviarSerial"
        Me.cmdEnviarSerial.Size = New System.Drawing.Size(47, 20)
        Me.cmdEnviarSerial.TabIndex = 28
        Me.cmdEnviarSerial.Text = "Enviar"
        Me.cmdEnviarSerial.UseVisualStyleBackColor = True
        '
        'cmdLerSerial
        '
        Me.cmdLerSerial.Location = New System.Drawing.Point(82, 28)
        Me.cmdLerSerial.Name = "cmdLerSerial"
        Me.cmdLerSerial.Size = New System.Drawing.Size(47, 20)
        Me.cmdLerSerial.TabIndex = 29
        Me.cmdLerSerial.Text = "Ler"
        Me.cmdLerSerial.UseVisualStyleBackColor = True
        '
        'tabGeral
        '
        Me.tabGeral.Controls.Add(Me.GroupBox4)
        Me.tabGeral.Controls.Add(Me.GroupBox2)
        Me.tabGeral.Controls.Add(Me.gbEscalaCorrente20mV_C1)
        Me.tabGeral.Controls.Add(Me.gbEscala)
        Me.tabGeral.Controls.Add(Me.gbEscala35mV)
        Me.tabGeral.Controls.Add(Me.gbEscala10V)
        Me.tabGeral.Controls.Add(Me.gbEscala88mV)
        Me.tabGeral.Controls.Add(Me.gbEscala5V)
        Me.tabGeral.Controls.Add(Me.GroupBox3)
        Me.tabGeral.Cursor = System.Windows.Forms.Cursors.Default
        Me.tabGeral.Location = New System.Drawing.Point(4, 22)
        Me.tabGeral.Name = "tabGeral"
        Me.tabGeral.Padding = New System.Windows.Forms.Padding(3)
        Me.tabGeral.Size = New System.Drawing.Size(748, 447)
        Me.tabGeral.TabIndex = 0
        Me.tabGeral.Text = "Geral"
        Me.tabGeral.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.txtDefaultModSent)
        Me.GroupBox4.Controls.Add(Me.Button1)
        Me.GroupBox4.Location = New System.Drawing.Point(6, 346)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(202, 92)
        Me.GroupBox4.TabIndex = 90
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Carregar valores default da tabela modbus"
        '
        'txtDefaultModSent
        '
        Me.txtDefaultModSent.Location = New System.Drawing.Point(173, 42)
        Me.txtDefaultModSent.Name = "txtDefaultModSent"
        Me.txtDefaultModSent.ReadOnly = True
        Me.txtDefaultModSent.Size = New System.Drawing.Size(7, 20)
        Me.txtDefaultModSent.TabIndex = 92
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(38, 40)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(129, 24)
        Me.Button1.TabIndex = 7
        Me.Button1.Text = "Default Modbus"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.lbl4mA)
        Me.GroupBox2.Controls.Add(Me.cmdZero4mA)
        Me.GroupBox2.Controls.Add(Me.txtZeroCurr4mA)
        Me.GroupBox2.Location = New System.Drawing.Point(418, 6)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(190, 70)
        Me.GroupBox2.TabIndex = 88
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Zero 4 mA"
        '
        'lbl4mA
        '
        Me.lbl4mA.AutoSize = True
        Me.lbl4mA.Location = New System.Drawing.Point(144, 25)
        Me.lbl4mA.Name = "lbl4mA"
        Me.lbl4mA.Size = New System.Drawing.Size(31, 13)
        Me.lbl4mA.TabIndex = 32
        Me.lbl4mA.Text = "4 mA"
        '
        'cmdZero4mA
        '
        Me.cmdZero4mA.Location = New System.Drawing.Point(6, 19)
        Me.cmdZero4mA.Name = "cmdZero4mA"
        Me.cmdZero4mA.Size = New System.Drawing.Size(50, 23)
        Me.cmdZero4mA.TabIndex = 54
        Me.cmdZero4mA.Text = "Enviar"
        Me.cmdZero4mA.UseVisualStyleBackColor = True
        '
        'txtZeroCurr4mA
        '
        Me.txtZeroCurr4mA.Location = New System.Drawing.Point(63, 22)
        Me.txtZeroCurr4mA.Name = "txtZeroCurr4mA"
        Me.txtZeroCurr4mA.ReadOnly = True
        Me.txtZeroCurr4mA.Size = New System.Drawing.Size(75, 20)
        Me.txtZeroCurr4mA.TabIndex = 31
        '
        'gbEscalaCorrente20mV_C1
        '
        Me.gbEscalaCorrente20mV_C1.Controls.Add(Me.Label17)
        Me.gbEscalaCorrente20mV_C1.Controls.Add(Me.txtSpanCorrenteAD_20mA_C1)
        Me.gbEscalaCorrente20mV_C1.Controls.Add(Me.cmdSpanCorrente_20mA_C1)
        Me.gbEscalaCorrente20mV_C1.Controls.Add(Me.txtSpanCorrente_20mA_C1)
        Me.gbEscalaCorrente20mV_C1.Location = New System.Drawing.Point(418, 162)
        Me.gbEscalaCorrente20mV_C1.Name = "gbEscalaCorrente20mV_C1"
        Me.gbEscalaCorrente20mV_C1.Size = New System.Drawing.Size(190, 80)
        Me.gbEscalaCorrente20mV_C1.TabIndex = 88
        Me.gbEscalaCorrente20mV_C1.TabStop = False
        Me.gbEscalaCorrente20mV_C1.Text = "Span Escala Corrente 20mA"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(149, 24)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(27, 13)
        Me.Label17.TabIndex = 53
        Me.Label17.Text = "A/D"
        '
        'txtSpanCorrenteAD_20mA_C1
        '
        Me.txtSpanCorrenteAD_20mA_C1.Location = New System.Drawing.Point(66, 21)
        Me.txtSpanCorrenteAD_20mA_C1.Name = "txtSpanCorrenteAD_20mA_C1"
        Me.txtSpanCorrenteAD_20mA_C1.ReadOnly = True
        Me.txtSpanCorrenteAD_20mA_C1.Size = New System.Drawing.Size(75, 20)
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
        Me.txtSpanCorrente_20mA_C1.Location = New System.Drawing.Point(66, 47)
        Me.txtSpanCorrente_20mA_C1.Name = "txtSpanCorrente_20mA_C1"
        Me.txtSpanCorrente_20mA_C1.ReadOnly = True
        Me.txtSpanCorrente_20mA_C1.Size = New System.Drawing.Size(75, 20)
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
        Me.gbEscala.Location = New System.Drawing.Point(6, 6)
        Me.gbEscala.Name = "gbEscala"
        Me.gbEscala.Size = New System.Drawing.Size(202, 150)
        Me.gbEscala.TabIndex = 60
        Me.gbEscala.TabStop = False
        Me.gbEscala.Text = "Zero de todos os canais"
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
        'lbl100mV
        '
        Me.lbl100mV.AutoSize = True
        Me.lbl100mV.Location = New System.Drawing.Point(143, 79)
        Me.lbl100mV.Name = "lbl100mV"
        Me.lbl100mV.Size = New System.Drawing.Size(40, 13)
        Me.lbl100mV.TabIndex = 27
        Me.lbl100mV.Text = "100mV"
        '
        'lbl0mA
        '
        Me.lbl0mA.AutoSize = True
        Me.lbl0mA.Location = New System.Drawing.Point(143, 105)
        Me.lbl0mA.Name = "lbl0mA"
        Me.lbl0mA.Size = New System.Drawing.Size(31, 13)
        Me.lbl0mA.TabIndex = 26
        Me.lbl0mA.Text = "0 mA"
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
        'txtZero100mV
        '
        Me.txtZero100mV.Location = New System.Drawing.Point(62, 76)
        Me.txtZero100mV.Name = "txtZero100mV"
        Me.txtZero100mV.ReadOnly = True
        Me.txtZero100mV.Size = New System.Drawing.Size(75, 20)
        Me.txtZero100mV.TabIndex = 22
        '
        'txtZeroCurr0mA
        '
        Me.txtZeroCurr0mA.Location = New System.Drawing.Point(62, 102)
        Me.txtZeroCurr0mA.Name = "txtZeroCurr0mA"
        Me.txtZeroCurr0mA.ReadOnly = True
        Me.txtZeroCurr0mA.Size = New System.Drawing.Size(75, 20)
        Me.txtZeroCurr0mA.TabIndex = 21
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
        'gbEscala35mV
        '
        Me.gbEscala35mV.Controls.Add(Me.Label4)
        Me.gbEscala35mV.Controls.Add(Me.txtSpanAD44mV)
        Me.gbEscala35mV.Controls.Add(Me.cmdSpan44mV)
        Me.gbEscala35mV.Controls.Add(Me.txtSpan44mV)
        Me.gbEscala35mV.Location = New System.Drawing.Point(418, 82)
        Me.gbEscala35mV.Name = "gbEscala35mV"
        Me.gbEscala35mV.Size = New System.Drawing.Size(190, 74)
        Me.gbEscala35mV.TabIndex = 63
        Me.gbEscala35mV.TabStop = False
        Me.gbEscala35mV.Text = "Escala 100mV Bipolar"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(151, 22)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(27, 13)
        Me.Label4.TabIndex = 33
        Me.Label4.Text = "A/D"
        '
        'txtSpanAD44mV
        '
        Me.txtSpanAD44mV.Location = New System.Drawing.Point(66, 18)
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
        Me.txtSpan44mV.Location = New System.Drawing.Point(66, 44)
        Me.txtSpan44mV.Name = "txtSpan44mV"
        Me.txtSpan44mV.ReadOnly = True
        Me.txtSpan44mV.Size = New System.Drawing.Size(75, 20)
        Me.txtSpan44mV.TabIndex = 13
        Me.txtSpan44mV.Visible = False
        '
        'gbEscala10V
        '
        Me.gbEscala10V.Controls.Add(Me.Label15)
        Me.gbEscala10V.Controls.Add(Me.txtSpanAD10V)
        Me.gbEscala10V.Controls.Add(Me.cmdSpan10V)
        Me.gbEscala10V.Controls.Add(Me.txtSpan10V)
        Me.gbEscala10V.Location = New System.Drawing.Point(221, 6)
        Me.gbEscala10V.Name = "gbEscala10V"
        Me.gbEscala10V.Size = New System.Drawing.Size(191, 71)
        Me.gbEscala10V.TabIndex = 80
        Me.gbEscala10V.TabStop = False
        Me.gbEscala10V.Text = " Escala 10 V"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(149, 24)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(27, 13)
        Me.Label15.TabIndex = 53
        Me.Label15.Text = "A/D"
        '
        'txtSpanAD10V
        '
        Me.txtSpanAD10V.Location = New System.Drawing.Point(66, 21)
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
        Me.txtSpan10V.Location = New System.Drawing.Point(66, 47)
        Me.txtSpan10V.Name = "txtSpan10V"
        Me.txtSpan10V.ReadOnly = True
        Me.txtSpan10V.Size = New System.Drawing.Size(75, 20)
        Me.txtSpan10V.TabIndex = 3
        Me.txtSpan10V.Visible = False
        '
        'gbEscala88mV
        '
        Me.gbEscala88mV.Controls.Add(Me.Label7)
        Me.gbEscala88mV.Controls.Add(Me.txtSpanAD88mV)
        Me.gbEscala88mV.Controls.Add(Me.cmdZeroSpanSAnaCurr)
        Me.gbEscala88mV.Controls.Add(Me.txtSpan88mV)
        Me.gbEscala88mV.Location = New System.Drawing.Point(6, 162)
        Me.gbEscala88mV.Name = "gbEscala88mV"
        Me.gbEscala88mV.Size = New System.Drawing.Size(202, 80)
        Me.gbEscala88mV.TabIndex = 62
        Me.gbEscala88mV.TabStop = False
        Me.gbEscala88mV.Text = "Zero e span saída analógica corrente  "
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(156, 34)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(27, 13)
        Me.Label7.TabIndex = 49
        Me.Label7.Text = "A/D"
        '
        'txtSpanAD88mV
        '
        Me.txtSpanAD88mV.Location = New System.Drawing.Point(71, 28)
        Me.txtSpanAD88mV.Name = "txtSpanAD88mV"
        Me.txtSpanAD88mV.ReadOnly = True
        Me.txtSpanAD88mV.Size = New System.Drawing.Size(75, 20)
        Me.txtSpanAD88mV.TabIndex = 50
        '
        'cmdZeroSpanSAnaCurr
        '
        Me.cmdZeroSpanSAnaCurr.Location = New System.Drawing.Point(11, 26)
        Me.cmdZeroSpanSAnaCurr.Name = "cmdZeroSpanSAnaCurr"
        Me.cmdZeroSpanSAnaCurr.Size = New System.Drawing.Size(50, 23)
        Me.cmdZeroSpanSAnaCurr.TabIndex = 49
        Me.cmdZeroSpanSAnaCurr.Text = "Enviar"
        Me.cmdZeroSpanSAnaCurr.UseVisualStyleBackColor = True
        '
        'txtSpan88mV
        '
        Me.txtSpan88mV.Location = New System.Drawing.Point(71, 52)
        Me.txtSpan88mV.Name = "txtSpan88mV"
        Me.txtSpan88mV.ReadOnly = True
        Me.txtSpan88mV.Size = New System.Drawing.Size(75, 20)
        Me.txtSpan88mV.TabIndex = 11
        Me.txtSpan88mV.Visible = False
        '
        'gbEscala5V
        '
        Me.gbEscala5V.Controls.Add(Me.Label14)
        Me.gbEscala5V.Controls.Add(Me.txtSpanAD5V)
        Me.gbEscala5V.Controls.Add(Me.cmdSpan5V)
        Me.gbEscala5V.Controls.Add(Me.txtSpan5V)
        Me.gbEscala5V.Location = New System.Drawing.Point(221, 82)
        Me.gbEscala5V.Name = "gbEscala5V"
        Me.gbEscala5V.Size = New System.Drawing.Size(191, 74)
        Me.gbEscala5V.TabIndex = 64
        Me.gbEscala5V.TabStop = False
        Me.gbEscala5V.Text = "Escala 5V"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(149, 24)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(27, 13)
        Me.Label14.TabIndex = 61
        Me.Label14.Text = "A/D"
        '
        'txtSpanAD5V
        '
        Me.txtSpanAD5V.Location = New System.Drawing.Point(66, 21)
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
        Me.txtSpan5V.Location = New System.Drawing.Point(66, 46)
        Me.txtSpan5V.Name = "txtSpan5V"
        Me.txtSpan5V.ReadOnly = True
        Me.txtSpan5V.Size = New System.Drawing.Size(75, 20)
        Me.txtSpan5V.TabIndex = 15
        Me.txtSpan5V.Visible = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.txtDefaultCalSent)
        Me.GroupBox3.Controls.Add(Me.cmdDefaultCal)
        Me.GroupBox3.Location = New System.Drawing.Point(6, 248)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(202, 92)
        Me.GroupBox3.TabIndex = 89
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Carregar parâmetros default de calibração"
        '
        'txtDefaultCalSent
        '
        Me.txtDefaultCalSent.Location = New System.Drawing.Point(173, 42)
        Me.txtDefaultCalSent.Name = "txtDefaultCalSent"
        Me.txtDefaultCalSent.ReadOnly = True
        Me.txtDefaultCalSent.Size = New System.Drawing.Size(7, 20)
        Me.txtDefaultCalSent.TabIndex = 91
        '
        'cmdDefaultCal
        '
        Me.cmdDefaultCal.Location = New System.Drawing.Point(38, 40)
        Me.cmdDefaultCal.Name = "cmdDefaultCal"
        Me.cmdDefaultCal.Size = New System.Drawing.Size(129, 24)
        Me.cmdDefaultCal.TabIndex = 7
        Me.cmdDefaultCal.Text = "Default Calibração"
        Me.cmdDefaultCal.UseVisualStyleBackColor = True
        '
        'tabPT100_1
        '
        Me.tabPT100_1.Controls.Add(Me.gbEscalaPT100)
        Me.tabPT100_1.Controls.Add(Me.gbZeroPT100_C1)
        Me.tabPT100_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.tabPT100_1.Location = New System.Drawing.Point(4, 22)
        Me.tabPT100_1.Name = "tabPT100_1"
        Me.tabPT100_1.Size = New System.Drawing.Size(748, 447)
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
        Me.gbEscalaPT100.Location = New System.Drawing.Point(17, 114)
        Me.gbEscalaPT100.Name = "gbEscalaPT100"
        Me.gbEscalaPT100.Size = New System.Drawing.Size(209, 78)
        Me.gbEscalaPT100.TabIndex = 82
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
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(155, 46)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(22, 13)
        Me.Label11.TabIndex = 56
        Me.Label11.Text = "mV"
        Me.Label11.Visible = False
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
        Me.gbZeroPT100_C1.Location = New System.Drawing.Point(17, 29)
        Me.gbZeroPT100_C1.Name = "gbZeroPT100_C1"
        Me.gbZeroPT100_C1.Size = New System.Drawing.Size(209, 79)
        Me.gbZeroPT100_C1.TabIndex = 84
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
        Me.Label41.Size = New System.Drawing.Size(40, 13)
        Me.Label41.TabIndex = 60
        Me.Label41.Text = "Normal"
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
        'tabArquivo
        '
        Me.tabArquivo.Controls.Add(Me.gbArquivo)
        Me.tabArquivo.Cursor = System.Windows.Forms.Cursors.Default
        Me.tabArquivo.Location = New System.Drawing.Point(4, 22)
        Me.tabArquivo.Name = "tabArquivo"
        Me.tabArquivo.Size = New System.Drawing.Size(748, 447)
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
        'gbAcesso
        '
        Me.gbAcesso.Controls.Add(Me.lblnomeCompleto)
        Me.gbAcesso.Controls.Add(Me.Label1)
        Me.gbAcesso.Location = New System.Drawing.Point(12, 4)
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
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(38, 13)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Nome:"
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
        'frmWUI101_Calibracao
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 574)
        Me.Controls.Add(Me.gbLogin)
        Me.Controls.Add(Me.gbCalibracao)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.gbAcesso)
        Me.Name = "frmWUI101_Calibracao"
        Me.Text = "Calibração WUI101"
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
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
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
        Me.gbEscala88mV.ResumeLayout(False)
        Me.gbEscala88mV.PerformLayout()
        Me.gbEscala5V.ResumeLayout(False)
        Me.gbEscala5V.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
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
