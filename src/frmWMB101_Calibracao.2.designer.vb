<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWMB101_Calibracao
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
        Me.gdbSerial = New System.Windows.Forms.GroupBox
        Me.nUDSerial = New System.Windows.Forms.NumericUpDown
        Me.txtSerial = New System.Windows.Forms.TextBox
        Me.cmdLerSerial = New System.Windows.Forms.Button
        Me.cmdEnviarSerial = New System.Windows.Forms.Button
        Me.cmdSalvar = New System.Windows.Forms.Button
        Me.cmdOk = New System.Windows.Forms.Button
        Me.cmdResetCalib = New System.Windows.Forms.Button
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.txtCmdPrmDefault = New System.Windows.Forms.TextBox
        Me.cmdPrmDefault = New System.Windows.Forms.Button
        Me.tabCalibracao = New System.Windows.Forms.TabControl
        Me.TabTrocaSerial = New System.Windows.Forms.TabPage
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.lbInfoSerial = New System.Windows.Forms.Label
        Me.tabGeral = New System.Windows.Forms.TabPage
        Me.gbZeroEntrada = New System.Windows.Forms.GroupBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtZeroEntTensao_AD = New System.Windows.Forms.TextBox
        Me.txtZeroEntTensao = New System.Windows.Forms.TextBox
        Me.cmdZero = New System.Windows.Forms.Button
        Me.gbSpanTensao = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.txtSpan10V_AD = New System.Windows.Forms.TextBox
        Me.txtSpan5V_AD = New System.Windows.Forms.TextBox
        Me.txtSpan10V = New System.Windows.Forms.TextBox
        Me.cmdSpan10V = New System.Windows.Forms.Button
        Me.txtSpan5V = New System.Windows.Forms.TextBox
        Me.cmdSpan5V = New System.Windows.Forms.Button
        Me.gb1mAEntradaCorrente = New System.Windows.Forms.GroupBox
        Me.txt1mAEntCorrente = New System.Windows.Forms.TextBox
        Me.cmd1mAEntCorrente = New System.Windows.Forms.Button
        Me.gbSpanEntradaCorrente = New System.Windows.Forms.GroupBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtSpan20mA_AD = New System.Windows.Forms.TextBox
        Me.txtSpan4mA_AD = New System.Windows.Forms.TextBox
        Me.txtSpan20mA = New System.Windows.Forms.TextBox
        Me.cmdSpan20mA = New System.Windows.Forms.Button
        Me.txtSpan4mA = New System.Windows.Forms.TextBox
        Me.cmdSpan4mA = New System.Windows.Forms.Button
        Me.gbCalibrarSaidaCorrente = New System.Windows.Forms.GroupBox
        Me.txtCaliSaidaCorrente = New System.Windows.Forms.TextBox
        Me.cmdCaliSaidaCorrente = New System.Windows.Forms.Button
        Me.gbCalibrarSaidaTensao = New System.Windows.Forms.GroupBox
        Me.txtCalibrarSaidaTensao = New System.Windows.Forms.TextBox
        Me.cmdCalibrarSaidaTensao = New System.Windows.Forms.Button
        Me.gbCalibracao = New System.Windows.Forms.GroupBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.btnADLogger = New System.Windows.Forms.Button
        Me.gbAcesso = New System.Windows.Forms.GroupBox
        Me.lblnomeCompleto = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.gbLogin = New System.Windows.Forms.GroupBox
        Me.btnLogin = New System.Windows.Forms.Button
        Me.lblSenha = New System.Windows.Forms.Label
        Me.lblUsuario = New System.Windows.Forms.Label
        Me.txtSenha = New System.Windows.Forms.TextBox
        Me.txtUsuario = New System.Windows.Forms.TextBox
        Me.gdbSerial.SuspendLayout()
        CType(Me.nUDSerial, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.tabCalibracao.SuspendLayout()
        Me.TabTrocaSerial.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.tabGeral.SuspendLayout()
        Me.gbZeroEntrada.SuspendLayout()
        Me.gbSpanTensao.SuspendLayout()
        Me.gb1mAEntradaCorrente.SuspendLayout()
        Me.gbSpanEntradaCorrente.SuspendLayout()
        Me.gbCalibrarSaidaCorrente.SuspendLayout()
        Me.gbCalibrarSaidaTensao.SuspendLayout()
        Me.gbCalibracao.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.gbAcesso.SuspendLayout()
        Me.gbLogin.SuspendLayout()
        Me.SuspendLayout()
        '
        'gdbSerial
        '
        Me.gdbSerial.Controls.Add(Me.nUDSerial)
        Me.gdbSerial.Controls.Add(Me.txtSerial)
        Me.gdbSerial.Controls.Add(Me.cmdLerSerial)
        Me.gdbSerial.Controls.Add(Me.cmdEnviarSerial)
        Me.gdbSerial.Location = New System.Drawing.Point(21, 21)
        Me.gdbSerial.Name = "gdbSerial"
        Me.gdbSerial.Size = New System.Drawing.Size(151, 104)
        Me.gdbSerial.TabIndex = 67
        Me.gdbSerial.TabStop = False
        Me.gdbSerial.Text = "Número Serial "
        '
        'nUDSerial
        '
        Me.nUDSerial.Location = New System.Drawing.Point(20, 65)
        Me.nUDSerial.Maximum = New Decimal(New Integer() {66000, 0, 0, 0})
        Me.nUDSerial.Name = "nUDSerial"
        Me.nUDSerial.Size = New System.Drawing.Size(65, 20)
        Me.nUDSerial.TabIndex = 28
        '
        'txtSerial
        '
        Me.txtSerial.Location = New System.Drawing.Point(20, 26)
        Me.txtSerial.Name = "txtSerial"
        Me.txtSerial.ReadOnly = True
        Me.txtSerial.Size = New System.Drawing.Size(65, 20)
        Me.txtSerial.TabIndex = 30
        '
        'cmdLerSerial
        '
        Me.cmdLerSerial.Location = New System.Drawing.Point(91, 26)
        Me.cmdLerSerial.Name = "cmdLerSerial"
        Me.cmdLerSerial.Size = New System.Drawing.Size(47, 20)
        Me.cmdLerSerial.TabIndex = 29
        Me.cmdLerSerial.Text = "Ler"
        Me.cmdLerSerial.UseVisualStyleBackColor = True
        '
        'cmdEnviarSerial
        '
        Me.cmdEnviarSerial.Location = New System.Drawing.Point(91, 65)
        Me.cmdEnviarSerial.Name = "cmdEnviarSerial"
        Me.cmdEnviarSerial.Size = New System.Drawing.Size(47, 20)
        Me.cmdEnviarSerial.TabIndex = 28
        Me.cmdEnviarSerial.Text = "Enviar"
        Me.cmdEnviarSerial.UseVisualStyleBackColor = True
        '
        'cmdSalvar
        '
        Me.cmdSalvar.Enabled = False
        Me.cmdSalvar.Location = New System.Drawing.Point(11, 19)
        Me.cmdSalvar.Name = "cmdSalvar"
        Me.cmdSalvar.Size = New System.Drawing.Size(108, 25)
        Me.cmdSalvar.TabIndex = 5
        Me.cmdSalvar.Text = "Salvar"
        Me.cmdSalvar.UseVisualStyleBackColor = True
        '
        'cmdOk
        '
        Me.cmdOk.Location = New System.Drawing.Point(338, 19)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(108, 25)
        Me.cmdOk.TabIndex = 3
        Me.cmdOk.Text = "Fechar"
        Me.cmdOk.UseVisualStyleBackColor = True
        '
        'cmdResetCalib
        '
        Me.cmdResetCalib.Enabled = False
        Me.cmdResetCalib.Location = New System.Drawing.Point(125, 19)
        Me.cmdResetCalib.Name = "cmdResetCalib"
        Me.cmdResetCalib.Size = New System.Drawing.Size(108, 25)
        Me.cmdResetCalib.TabIndex = 68
        Me.cmdResetCalib.Text = "Reset"
        Me.cmdResetCalib.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.txtCmdPrmDefault)
        Me.GroupBox3.Controls.Add(Me.cmdPrmDefault)
        Me.GroupBox3.Location = New System.Drawing.Point(446, 17)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(155, 69)
        Me.GroupBox3.TabIndex = 68
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Carregar Parâmetros Default"
        '
        'txtCmdPrmDefault
        '
        Me.txtCmdPrmDefault.Location = New System.Drawing.Point(129, 28)
        Me.txtCmdPrmDefault.Name = "txtCmdPrmDefault"
        Me.txtCmdPrmDefault.ReadOnly = True
        Me.txtCmdPrmDefault.Size = New System.Drawing.Size(7, 20)
        Me.txtCmdPrmDefault.TabIndex = 25
        '
        'cmdPrmDefault
        '
        Me.cmdPrmDefault.Location = New System.Drawing.Point(21, 26)
        Me.cmdPrmDefault.Name = "cmdPrmDefault"
        Me.cmdPrmDefault.Size = New System.Drawing.Size(102, 23)
        Me.cmdPrmDefault.TabIndex = 20
        Me.cmdPrmDefault.Text = "Default"
        Me.cmdPrmDefault.UseVisualStyleBackColor = True
        '
        'tabCalibracao
        '
        Me.tabCalibracao.Controls.Add(Me.TabTrocaSerial)
        Me.tabCalibracao.Controls.Add(Me.tabGeral)
        Me.tabCalibracao.Location = New System.Drawing.Point(14, 19)
        Me.tabCalibracao.Name = "tabCalibracao"
        Me.tabCalibracao.SelectedIndex = 0
        Me.tabCalibracao.Size = New System.Drawing.Size(799, 483)
        Me.tabCalibracao.TabIndex = 70
        '
        'TabTrocaSerial
        '
        Me.TabTrocaSerial.Controls.Add(Me.GroupBox1)
        Me.TabTrocaSerial.Controls.Add(Me.gdbSerial)
        Me.TabTrocaSerial.Location = New System.Drawing.Point(4, 22)
        Me.TabTrocaSerial.Name = "TabTrocaSerial"
        Me.TabTrocaSerial.Padding = New System.Windows.Forms.Padding(3)
        Me.TabTrocaSerial.Size = New System.Drawing.Size(791, 457)
        Me.TabTrocaSerial.TabIndex = 1
        Me.TabTrocaSerial.Text = "Altera Serial"
        Me.TabTrocaSerial.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lbInfoSerial)
        Me.GroupBox1.Location = New System.Drawing.Point(226, 21)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(365, 358)
        Me.GroupBox1.TabIndex = 68
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Informações"
        '
        'lbInfoSerial
        '
        Me.lbInfoSerial.AutoSize = True
        Me.lbInfoSerial.Location = New System.Drawing.Point(15, 31)
        Me.lbInfoSerial.Name = "lbInfoSerial"
        Me.lbInfoSerial.Size = New System.Drawing.Size(0, 13)
        Me.lbInfoSerial.TabIndex = 9
        '
        'tabGeral
        '
        Me.tabGeral.Controls.Add(Me.gbZeroEntrada)
        Me.tabGeral.Controls.Add(Me.gbSpanTensao)
        Me.tabGeral.Controls.Add(Me.GroupBox3)
        Me.tabGeral.Controls.Add(Me.gb1mAEntradaCorrente)
        Me.tabGeral.Controls.Add(Me.gbSpanEntradaCorrente)
        Me.tabGeral.Controls.Add(Me.gbCalibrarSaidaCorrente)
        Me.tabGeral.Controls.Add(Me.gbCalibrarSaidaTensao)
        Me.tabGeral.Location = New System.Drawing.Point(4, 22)
        Me.tabGeral.Name = "tabGeral"
        Me.tabGeral.Padding = New System.Windows.Forms.Padding(3)
        Me.tabGeral.Size = New System.Drawing.Size(791, 457)
        Me.tabGeral.TabIndex = 0
        Me.tabGeral.Text = "Geral"
        Me.tabGeral.UseVisualStyleBackColor = True
        '
        'gbZeroEntrada
        '
        Me.gbZeroEntrada.Controls.Add(Me.Label4)
        Me.gbZeroEntrada.Controls.Add(Me.txtZeroEntTensao_AD)
        Me.gbZeroEntrada.Controls.Add(Me.txtZeroEntTensao)
        Me.gbZeroEntrada.Controls.Add(Me.cmdZero)
        Me.gbZeroEntrada.Location = New System.Drawing.Point(21, 17)
        Me.gbZeroEntrada.Name = "gbZeroEntrada"
        Me.gbZeroEntrada.Size = New System.Drawing.Size(190, 80)
        Me.gbZeroEntrada.TabIndex = 61
        Me.gbZeroEntrada.TabStop = False
        Me.gbZeroEntrada.Text = "Zero Entrada de Tensão"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(148, 24)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(27, 13)
        Me.Label4.TabIndex = 56
        Me.Label4.Text = "A/D"
        '
        'txtZeroEntTensao_AD
        '
        Me.txtZeroEntTensao_AD.Location = New System.Drawing.Point(62, 21)
        Me.txtZeroEntTensao_AD.Name = "txtZeroEntTensao_AD"
        Me.txtZeroEntTensao_AD.ReadOnly = True
        Me.txtZeroEntTensao_AD.Size = New System.Drawing.Size(75, 20)
        Me.txtZeroEntTensao_AD.TabIndex = 26
        '
        'txtZeroEntTensao
        '
        Me.txtZeroEntTensao.Location = New System.Drawing.Point(62, 47)
        Me.txtZeroEntTensao.Name = "txtZeroEntTensao"
        Me.txtZeroEntTensao.ReadOnly = True
        Me.txtZeroEntTensao.Size = New System.Drawing.Size(75, 20)
        Me.txtZeroEntTensao.TabIndex = 25
        Me.txtZeroEntTensao.Visible = False
        '
        'cmdZero
        '
        Me.cmdZero.Location = New System.Drawing.Point(6, 19)
        Me.cmdZero.Name = "cmdZero"
        Me.cmdZero.Size = New System.Drawing.Size(50, 23)
        Me.cmdZero.TabIndex = 20
        Me.cmdZero.Text = "Zero"
        Me.cmdZero.UseVisualStyleBackColor = True
        '
        'gbSpanTensao
        '
        Me.gbSpanTensao.Controls.Add(Me.Label1)
        Me.gbSpanTensao.Controls.Add(Me.Label17)
        Me.gbSpanTensao.Controls.Add(Me.txtSpan10V_AD)
        Me.gbSpanTensao.Controls.Add(Me.txtSpan5V_AD)
        Me.gbSpanTensao.Controls.Add(Me.txtSpan10V)
        Me.gbSpanTensao.Controls.Add(Me.cmdSpan10V)
        Me.gbSpanTensao.Controls.Add(Me.txtSpan5V)
        Me.gbSpanTensao.Controls.Add(Me.cmdSpan5V)
        Me.gbSpanTensao.Location = New System.Drawing.Point(21, 115)
        Me.gbSpanTensao.Name = "gbSpanTensao"
        Me.gbSpanTensao.Size = New System.Drawing.Size(190, 137)
        Me.gbSpanTensao.TabIndex = 62
        Me.gbSpanTensao.TabStop = False
        Me.gbSpanTensao.Text = "Span Entrada Tensão"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(157, 86)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(27, 13)
        Me.Label1.TabIndex = 55
        Me.Label1.Text = "A/D"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(157, 27)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(27, 13)
        Me.Label17.TabIndex = 54
        Me.Label17.Text = "A/D"
        '
        'txtSpan10V_AD
        '
        Me.txtSpan10V_AD.Location = New System.Drawing.Point(76, 82)
        Me.txtSpan10V_AD.Name = "txtSpan10V_AD"
        Me.txtSpan10V_AD.ReadOnly = True
        Me.txtSpan10V_AD.Size = New System.Drawing.Size(75, 20)
        Me.txtSpan10V_AD.TabIndex = 29
        '
        'txtSpan5V_AD
        '
        Me.txtSpan5V_AD.Location = New System.Drawing.Point(76, 24)
        Me.txtSpan5V_AD.Name = "txtSpan5V_AD"
        Me.txtSpan5V_AD.ReadOnly = True
        Me.txtSpan5V_AD.Size = New System.Drawing.Size(74, 20)
        Me.txtSpan5V_AD.TabIndex = 28
        '
        'txtSpan10V
        '
        Me.txtSpan10V.Location = New System.Drawing.Point(77, 108)
        Me.txtSpan10V.Name = "txtSpan10V"
        Me.txtSpan10V.ReadOnly = True
        Me.txtSpan10V.Size = New System.Drawing.Size(74, 20)
        Me.txtSpan10V.TabIndex = 27
        Me.txtSpan10V.Visible = False
        '
        'cmdSpan10V
        '
        Me.cmdSpan10V.Location = New System.Drawing.Point(6, 81)
        Me.cmdSpan10V.Name = "cmdSpan10V"
        Me.cmdSpan10V.Size = New System.Drawing.Size(64, 23)
        Me.cmdSpan10V.TabIndex = 26
        Me.cmdSpan10V.Text = "Span 10V"
        Me.cmdSpan10V.UseVisualStyleBackColor = True
        '
        'txtSpan5V
        '
        Me.txtSpan5V.Location = New System.Drawing.Point(75, 50)
        Me.txtSpan5V.Name = "txtSpan5V"
        Me.txtSpan5V.ReadOnly = True
        Me.txtSpan5V.Size = New System.Drawing.Size(74, 20)
        Me.txtSpan5V.TabIndex = 25
        Me.txtSpan5V.Visible = False
        '
        'cmdSpan5V
        '
        Me.cmdSpan5V.Location = New System.Drawing.Point(6, 22)
        Me.cmdSpan5V.Name = "cmdSpan5V"
        Me.cmdSpan5V.Size = New System.Drawing.Size(64, 23)
        Me.cmdSpan5V.TabIndex = 20
        Me.cmdSpan5V.Text = "Span 5V"
        Me.cmdSpan5V.UseVisualStyleBackColor = True
        '
        'gb1mAEntradaCorrente
        '
        Me.gb1mAEntradaCorrente.Controls.Add(Me.txt1mAEntCorrente)
        Me.gb1mAEntradaCorrente.Controls.Add(Me.cmd1mAEntCorrente)
        Me.gb1mAEntradaCorrente.Location = New System.Drawing.Point(234, 17)
        Me.gb1mAEntradaCorrente.Name = "gb1mAEntradaCorrente"
        Me.gb1mAEntradaCorrente.Size = New System.Drawing.Size(190, 80)
        Me.gb1mAEntradaCorrente.TabIndex = 62
        Me.gb1mAEntradaCorrente.TabStop = False
        Me.gb1mAEntradaCorrente.Text = "1 mA Entrada Corrente"
        '
        'txt1mAEntCorrente
        '
        Me.txt1mAEntCorrente.Location = New System.Drawing.Point(77, 28)
        Me.txt1mAEntCorrente.Name = "txt1mAEntCorrente"
        Me.txt1mAEntCorrente.ReadOnly = True
        Me.txt1mAEntCorrente.Size = New System.Drawing.Size(75, 20)
        Me.txt1mAEntCorrente.TabIndex = 25
        '
        'cmd1mAEntCorrente
        '
        Me.cmd1mAEntCorrente.Location = New System.Drawing.Point(21, 26)
        Me.cmd1mAEntCorrente.Name = "cmd1mAEntCorrente"
        Me.cmd1mAEntCorrente.Size = New System.Drawing.Size(50, 23)
        Me.cmd1mAEntCorrente.TabIndex = 20
        Me.cmd1mAEntCorrente.Text = "Enviar"
        Me.cmd1mAEntCorrente.UseVisualStyleBackColor = True
        '
        'gbSpanEntradaCorrente
        '
        Me.gbSpanEntradaCorrente.Controls.Add(Me.Label3)
        Me.gbSpanEntradaCorrente.Controls.Add(Me.Label2)
        Me.gbSpanEntradaCorrente.Controls.Add(Me.txtSpan20mA_AD)
        Me.gbSpanEntradaCorrente.Controls.Add(Me.txtSpan4mA_AD)
        Me.gbSpanEntradaCorrente.Controls.Add(Me.txtSpan20mA)
        Me.gbSpanEntradaCorrente.Controls.Add(Me.cmdSpan20mA)
        Me.gbSpanEntradaCorrente.Controls.Add(Me.txtSpan4mA)
        Me.gbSpanEntradaCorrente.Controls.Add(Me.cmdSpan4mA)
        Me.gbSpanEntradaCorrente.Location = New System.Drawing.Point(234, 115)
        Me.gbSpanEntradaCorrente.Name = "gbSpanEntradaCorrente"
        Me.gbSpanEntradaCorrente.Size = New System.Drawing.Size(190, 137)
        Me.gbSpanEntradaCorrente.TabIndex = 63
        Me.gbSpanEntradaCorrente.TabStop = False
        Me.gbSpanEntradaCorrente.Text = "Span Entrada Corrente"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(158, 86)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(27, 13)
        Me.Label3.TabIndex = 55
        Me.Label3.Text = "A/D"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(157, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(27, 13)
        Me.Label2.TabIndex = 54
        Me.Label2.Text = "A/D"
        '
        'txtSpan20mA_AD
        '
        Me.txtSpan20mA_AD.Location = New System.Drawing.Point(95, 82)
        Me.txtSpan20mA_AD.Name = "txtSpan20mA_AD"
        Me.txtSpan20mA_AD.ReadOnly = True
        Me.txtSpan20mA_AD.Size = New System.Drawing.Size(57, 20)
        Me.txtSpan20mA_AD.TabIndex = 29
        '
        'txtSpan4mA_AD
        '
        Me.txtSpan4mA_AD.Location = New System.Drawing.Point(94, 24)
        Me.txtSpan4mA_AD.Name = "txtSpan4mA_AD"
        Me.txtSpan4mA_AD.ReadOnly = True
        Me.txtSpan4mA_AD.Size = New System.Drawing.Size(57, 20)
        Me.txtSpan4mA_AD.TabIndex = 28
        '
        'txtSpan20mA
        '
        Me.txtSpan20mA.Location = New System.Drawing.Point(95, 108)
        Me.txtSpan20mA.Name = "txtSpan20mA"
        Me.txtSpan20mA.ReadOnly = True
        Me.txtSpan20mA.Size = New System.Drawing.Size(57, 20)
        Me.txtSpan20mA.TabIndex = 27
        Me.txtSpan20mA.Visible = False
        '
        'cmdSpan20mA
        '
        Me.cmdSpan20mA.Location = New System.Drawing.Point(6, 80)
        Me.cmdSpan20mA.Name = "cmdSpan20mA"
        Me.cmdSpan20mA.Size = New System.Drawing.Size(82, 23)
        Me.cmdSpan20mA.TabIndex = 26
        Me.cmdSpan20mA.Text = "Span 20mA"
        Me.cmdSpan20mA.UseVisualStyleBackColor = True
        '
        'txtSpan4mA
        '
        Me.txtSpan4mA.Location = New System.Drawing.Point(94, 50)
        Me.txtSpan4mA.Name = "txtSpan4mA"
        Me.txtSpan4mA.ReadOnly = True
        Me.txtSpan4mA.Size = New System.Drawing.Size(57, 20)
        Me.txtSpan4mA.TabIndex = 25
        Me.txtSpan4mA.Visible = False
        '
        'cmdSpan4mA
        '
        Me.cmdSpan4mA.Location = New System.Drawing.Point(6, 22)
        Me.cmdSpan4mA.Name = "cmdSpan4mA"
        Me.cmdSpan4mA.Size = New System.Drawing.Size(82, 23)
        Me.cmdSpan4mA.TabIndex = 20
        Me.cmdSpan4mA.Text = "Span 4mA"
        Me.cmdSpan4mA.UseVisualStyleBackColor = True
        '
        'gbCalibrarSaidaCorrente
        '
        Me.gbCalibrarSaidaCorrente.Controls.Add(Me.txtCaliSaidaCorrente)
        Me.gbCalibrarSaidaCorrente.Controls.Add(Me.cmdCaliSaidaCorrente)
        Me.gbCalibrarSaidaCorrente.Location = New System.Drawing.Point(234, 274)
        Me.gbCalibrarSaidaCorrente.Name = "gbCalibrarSaidaCorrente"
        Me.gbCalibrarSaidaCorrente.Size = New System.Drawing.Size(190, 69)
        Me.gbCalibrarSaidaCorrente.TabIndex = 66
        Me.gbCalibrarSaidaCorrente.TabStop = False
        Me.gbCalibrarSaidaCorrente.Text = "Saída de Corrente"
        '
        'txtCaliSaidaCorrente
        '
        Me.txtCaliSaidaCorrente.Location = New System.Drawing.Point(77, 26)
        Me.txtCaliSaidaCorrente.Name = "txtCaliSaidaCorrente"
        Me.txtCaliSaidaCorrente.ReadOnly = True
        Me.txtCaliSaidaCorrente.Size = New System.Drawing.Size(75, 20)
        Me.txtCaliSaidaCorrente.TabIndex = 25
        '
        'cmdCaliSaidaCorrente
        '
        Me.cmdCaliSaidaCorrente.Location = New System.Drawing.Point(21, 24)
        Me.cmdCaliSaidaCorrente.Name = "cmdCaliSaidaCorrente"
        Me.cmdCaliSaidaCorrente.Size = New System.Drawing.Size(50, 23)
        Me.cmdCaliSaidaCorrente.TabIndex = 20
        Me.cmdCaliSaidaCorrente.Text = "Enviar"
        Me.cmdCaliSaidaCorrente.UseVisualStyleBackColor = True
        '
        'gbCalibrarSaidaTensao
        '
        Me.gbCalibrarSaidaTensao.Controls.Add(Me.txtCalibrarSaidaTensao)
        Me.gbCalibrarSaidaTensao.Controls.Add(Me.cmdCalibrarSaidaTensao)
        Me.gbCalibrarSaidaTensao.Location = New System.Drawing.Point(21, 274)
        Me.gbCalibrarSaidaTensao.Name = "gbCalibrarSaidaTensao"
        Me.gbCalibrarSaidaTensao.Size = New System.Drawing.Size(190, 69)
        Me.gbCalibrarSaidaTensao.TabIndex = 65
        Me.gbCalibrarSaidaTensao.TabStop = False
        Me.gbCalibrarSaidaTensao.Text = "Saída de Tensão"
        '
        'txtCalibrarSaidaTensao
        '
        Me.txtCalibrarSaidaTensao.Location = New System.Drawing.Point(74, 26)
        Me.txtCalibrarSaidaTensao.Name = "txtCalibrarSaidaTensao"
        Me.txtCalibrarSaidaTensao.ReadOnly = True
        Me.txtCalibrarSaidaTensao.Size = New System.Drawing.Size(75, 20)
        Me.txtCalibrarSaidaTensao.TabIndex = 25
        '
        'cmdCalibrarSaidaTensao
        '
        Me.cmdCalibrarSaidaTensao.Location = New System.Drawing.Point(18, 24)
        Me.cmdCalibrarSaidaTensao.Name = "cmdCalibrarSaidaTensao"
        Me.cmdCalibrarSaidaTensao.Size = New System.Drawing.Size(50, 23)
        Me.cmdCalibrarSaidaTensao.TabIndex = 20
        Me.cmdCalibrarSaidaTensao.Text = "Enviar"
        Me.cmdCalibrarSaidaTensao.UseVisualStyleBackColor = True
        '
        'gbCalibracao
        '
        Me.gbCalibracao.Controls.Add(Me.tabCalibracao)
        Me.gbCalibracao.Location = New System.Drawing.Point(12, 65)
        Me.gbCalibracao.Name = "gbCalibracao"
        Me.gbCalibracao.Size = New System.Drawing.Size(824, 512)
        Me.gbCalibracao.TabIndex = 71
        Me.gbCalibracao.TabStop = False
        Me.gbCalibracao.Text = "Calibração"
        Me.gbCalibracao.Visible = False
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.btnADLogger)
        Me.GroupBox5.Controls.Add(Me.cmdSalvar)
        Me.GroupBox5.Controls.Add(Me.cmdOk)
        Me.GroupBox5.Controls.Add(Me.cmdResetCalib)
        Me.GroupBox5.Location = New System.Drawing.Point(379, 4)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(457, 56)
        Me.GroupBox5.TabIndex = 72
        Me.GroupBox5.TabStop = False
        '
        'btnADLogger
        '
        Me.btnADLogger.Location = New System.Drawing.Point(239, 19)
        Me.btnADLogger.Name = "btnADLogger"
        Me.btnADLogger.Size = New System.Drawing.Size(93, 25)
        Me.btnADLogger.TabIndex = 8
        Me.btnADLogger.Text = "Gerenciador"
        Me.btnADLogger.UseVisualStyleBackColor = True
        '
        'gbAcesso
        '
        Me.gbAcesso.Controls.Add(Me.lblnomeCompleto)
        Me.gbAcesso.Controls.Add(Me.Label5)
        Me.gbAcesso.Location = New System.Drawing.Point(12, 4)
        Me.gbAcesso.Name = "gbAcesso"
        Me.gbAcesso.Size = New System.Drawing.Size(359, 56)
        Me.gbAcesso.TabIndex = 74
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
        Me.gbLogin.Size = New System.Drawing.Size(358, 56)
        Me.gbLogin.TabIndex = 73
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
        'frmWMB101_Calibracao
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(848, 586)
        Me.Controls.Add(Me.gbLogin)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.gbCalibracao)
        Me.Controls.Add(Me.gbAcesso)
        Me.Name = "frmWMB101_Calibracao"
        Me.Text = "Calibração WMB101"
        Me.gdbSerial.ResumeLayout(False)
        Me.gdbSerial.PerformLayout()
        CType(Me.nUDSerial, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.tabCalibracao.ResumeLayout(False)
        Me.TabTrocaSerial.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.tabGeral.ResumeLayout(False)
        Me.gbZeroEntrada.ResumeLayout(False)
        Me.gbZeroEntrada.PerformLayout()
        Me.gbSpanTensao.ResumeLayout(False)
        Me.gbSpanTensao.PerformLayout()
        Me.gb1mAEntradaCorrente.ResumeLayout(False)
        Me.gb1mAEntradaCorrente.PerformLayout()
        Me.gbSpanEntradaCorrente.ResumeLayout(False)
        Me.gbSpanEntradaCorrente.PerformLayout()
        Me.gbCalibrarSaidaCorrente.ResumeLayout(False)
        Me.gbCalibrarSaidaCorrente.PerformLayout()
        Me.gbCalibrarSaidaTensao.ResumeLayout(False)
        Me.gbCalibrarSaidaTensao.PerformLayout()
        Me.gbCalibracao.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.gbAcesso.ResumeLayout(False)
        Me.gbAcesso.PerformLayout()
        Me.gbLogin.ResumeLayout(False)
        Me.gbLogin.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
