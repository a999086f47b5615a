Partial Class frmWMT305_Config
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Me.gbTempRef.TabStop = False
        Me.gbTempRef.Text = "Temperatura de Referência"
        Me.cmdEnviarTempRef.Location = New System.Drawing.Point(106, 75)
        Me.cmdEnviarTempRef.Name = "cmdEnviarTempRef"
        Me.cmdEnviarTempRef.Size = New System.Drawing.Size(65, 24)
        Me.cmdEnviarTempRef.TabIndex = 3
        Me.cmdEnviarTempRef.Text = "Enviar"
        Me.cmdEnviarTempRef.UseVisualStyleBackColor = True
        Me.cmdLerTempRef.Location = New System.Drawing.Point(104, 33)
        Me.cmdLerTempRef.Name = "cmdLerTempRef"
        Me.cmdLerTempRef.Size = New System.Drawing.Size(65, 24)
        Me.cmdLerTempRef.TabIndex = 2
        Me.cmdLerTempRef.Text = "Ler"
        Me.cmdLerTempRef.UseVisualStyleBackColor = True
        Me.nUDTempRef.Location = New System.Drawing.Point(15, 77)
        Me.nUDTempRef.Maximum = New Decimal(New Integer() {1500, 0, 0, 0})
        Me.nUDTempRef.Name = "nUDTempRef"
        Me.nUDTempRef.Size = New System.Drawing.Size(82, 20)
        Me.nUDTempRef.TabIndex = 1
        Me.nUDTempRef.Value = New Decimal(New Integer() {250, 0, 0, 0})
        Me.txtTempRef.Location = New System.Drawing.Point(16, 33)
        Me.txtTempRef.Name = "txtTempRef"
        Me.txtTempRef.ReadOnly = True
        Me.txtTempRef.Size = New System.Drawing.Size(82, 20)
        Me.txtTempRef.TabIndex = 0
        Me.gbdThresholdFiltro.Controls.Add(Me.nDUThresholdFiltro)
        Me.gbdThresholdFiltro.Controls.Add(Me.cmdEnviarThresholdFiltro)
        Me.gbdThresholdFiltro.Controls.Add(Me.cmdLerThresholdFiltro)
        Me.gbdThresholdFiltro.Controls.Add(Me.txtThresholdFiltro)
        Me.gbdThresholdFiltro.Location = New System.Drawing.Point(497, 26)
        Me.gbdThresholdFiltro.Name = "gbdThresholdFiltro"
        Me.gbdThresholdFiltro.Size = New System.Drawing.Size(183, 126)
        Me.gbdThresholdFiltro.TabIndex = 122
        Me.gbdThresholdFiltro.TabStop = False
        Me.gbdThresholdFiltro.Text = "Threshold Filtro Brix"
        Me.nDUThresholdFiltro.Location = New System.Drawing.Point(18, 72)
        Me.nDUThresholdFiltro.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nDUThresholdFiltro.Minimum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.nDUThresholdFiltro.Name = "nDUThresholdFiltro"
        Me.nDUThresholdFiltro.Size = New System.Drawing.Size(80, 20)
        Me.nDUThresholdFiltro.TabIndex = 4
        Me.nDUThresholdFiltro.Value = New Decimal(New Integer() {50, 0, 0, 0})
        Me.cmdEnviarThresholdFiltro.Location = New System.Drawing.Point(106, 70)
        Me.cmdEnviarThresholdFiltro.Name = "cmdEnviarThresholdFiltro"
        Me.cmdEnviarThresholdFiltro.Size = New System.Drawing.Size(65, 24)
        Me.cmdEnviarThresholdFiltro.TabIndex = 3
        Me.cmdEnviarThresholdFiltro.Text = "Enviar"
        Me.cmdEnviarThresholdFiltro.UseVisualStyleBackColor = True
        Me.cmdLerThresholdFiltro.Location = New System.Drawing.Point(106, 31)
        Me.cmdLerThresholdFiltro.Name = "cmdLerThresholdFiltro"
        Me.cmdLerThresholdFiltro.Size = New System.Drawing.Size(65, 24)
        Me.cmdLerThresholdFiltro.TabIndex = 2
        Me.cmdLerThresholdFiltro.Text = "Ler"
        Me.cmdLerThresholdFiltro.UseVisualStyleBackColor = True
        Me.txtThresholdFiltro.Location = New System.Drawing.Point(18, 33)
        Me.txtThresholdFiltro.Name = "txtThresholdFiltro"
        Me.txtThresholdFiltro.ReadOnly = True
        Me.txtThresholdFiltro.Size = New System.Drawing.Size(82, 20)
        Me.txtThresholdFiltro.TabIndex = 0
        Me.gbCoefTemp.Controls.Add(Me.Label80)
        Me.gbCoefTemp.Controls.Add(Me.nUDCoefTemp)
        Me.gbCoefTemp.Controls.Add(Me.cmdEnviarCoefTemp)
        Me.gbCoefTemp.Controls.Add(Me.cmdLerCoefTemp)
        Me.gbCoefTemp.Controls.Add(Me.txtCoefTemp)
        Me.gbCoefTemp.Location = New System.Drawing.Point(300, 26)
        Me.gbCoefTemp.Name = "gbCoefTemp"
        Me.gbCoefTemp.Size = New System.Drawing.Size(183, 126)
        Me.gbCoefTemp.TabIndex = 120
        Me.gbCoefTemp.TabStop = False
        Me.gbCoefTemp.Text = "Coeficiente Compensão Temp"
        Me.Label80.AutoSize = True
        Me.Label80.Location = New System.Drawing.Point(15, 104)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(109, 13)
        Me.Label80.TabIndex = 5
        Me.Label80.Text = "Enviar formato X,XXX"
        Me.nUDCoefTemp.DecimalPlaces = 3
        Me.nUDCoefTemp.Location = New System.Drawing.Point(18, 72)
        Me.nUDCoefTemp.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nUDCoefTemp.Name = "nUDCoefTemp"
        Me.nUDCoefTemp.Size = New System.Drawing.Size(80, 20)
        Me.nUDCoefTemp.TabIndex = 4
        Me.cmdEnviarCoefTemp.Location = New System.Drawing.Point(106, 70)
        Me.cmdEnviarCoefTemp.Name = "cmdEnviarCoefTemp"
        Me.cmdEnviarCoefTemp.Size = New System.Drawing.Size(65, 24)
        Me.cmdEnviarCoefTemp.TabIndex = 3
        Me.cmdEnviarCoefTemp.Text = "Enviar"
        Me.cmdEnviarCoefTemp.UseVisualStyleBackColor = True
        Me.cmdLerCoefTemp.Location = New System.Drawing.Point(106, 31)
        Me.cmdLerCoefTemp.Name = "cmdLerCoefTemp"
        Me.cmdLerCoefTemp.Size = New System.Drawing.Size(65, 24)
        Me.cmdLerCoefTemp.TabIndex = 2
        Me.cmdLerCoefTemp.Text = "Ler"
        Me.cmdLerCoefTemp.UseVisualStyleBackColor = True
        Me.txtCoefTemp.Location = New System.Drawing.Point(18, 33)
        Me.txtCoefTemp.Name = "txtCoefTemp"
        Me.txtCoefTemp.ReadOnly = True
        Me.txtCoefTemp.Size = New System.Drawing.Size(82, 20)
        Me.txtCoefTemp.TabIndex = 0
        Me.GroupBox8.Controls.Add(Me.gbCompTempAutMan)
        Me.GroupBox8.Controls.Add(Me.GroupBox31)
        Me.GroupBox8.Location = New System.Drawing.Point(23, 272)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(262, 120)
        Me.GroupBox8.TabIndex = 117
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Compensação Temperatura"
        Me.gbCompTempAutMan.Controls.Add(Me.optCompTemp_Manual)
        Me.gbCompTempAutMan.Controls.Add(Me.optCompTemp_Aut)
        Me.gbCompTempAutMan.Location = New System.Drawing.Point(143, 24)
        Me.gbCompTempAutMan.Margin = New System.Windows.Forms.Padding(2)
        Me.gbCompTempAutMan.Name = "gbCompTempAutMan"
        Me.gbCompTempAutMan.Padding = New System.Windows.Forms.Padding(2)
        Me.gbCompTempAutMan.Size = New System.Drawing.Size(100, 80)
        Me.gbCompTempAutMan.TabIndex = 4
        Me.gbCompTempAutMan.TabStop = False
        Me.gbCompTempAutMan.Visible = False
        Me.optCompTemp_Manual.AutoSize = True
        Me.optCompTemp_Manual.Location = New System.Drawing.Point(13, 18)
        Me.optCompTemp_Manual.Name = "optCompTemp_Manual"
        Me.optCompTemp_Manual.Size = New System.Drawing.Size(60, 17)
        Me.optCompTemp_Manual.TabIndex = 1
        Me.optCompTemp_Manual.TabStop = True
        Me.optCompTemp_Manual.Text = "Manual"
        Me.optCompTemp_Manual.UseVisualStyleBackColor = True
        Me.optCompTemp_Aut.AutoSize = True
        Me.optCompTemp_Aut.Location = New System.Drawing.Point(13, 50)
        Me.optCompTemp_Aut.Name = "optCompTemp_Aut"
        Me.optCompTemp_Aut.Size = New System.Drawing.Size(65, 17)
        Me.optCompTemp_Aut.TabIndex = 2
        Me.optCompTemp_Aut.TabStop = True
        Me.optCompTemp_Aut.Text = "Especial"
        Me.optCompTemp_Aut.UseVisualStyleBackColor = True
        Me.GroupBox31.Controls.Add(Me.optHabilitaCompTemp)
        Me.GroupBox31.Controls.Add(Me.optDesabilitaCompTemp)
        Me.GroupBox31.Location = New System.Drawing.Point(15, 24)
        Me.GroupBox31.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupBox31.Name = "GroupBox31"
        Me.GroupBox31.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBox31.Size = New System.Drawing.Size(100, 80)
        Me.GroupBox31.TabIndex = 3
        Me.GroupBox31.TabStop = False
        Me.optHabilitaCompTemp.AutoSize = True
        Me.optHabilitaCompTemp.Location = New System.Drawing.Point(13, 18)
        Me.optHabilitaCompTemp.Name = "optHabilitaCompTemp"
        Me.optHabilitaCompTemp.Size = New System.Drawing.Size(60, 17)
        Me.optHabilitaCompTemp.TabIndex = 1
        Me.optHabilitaCompTemp.TabStop = True
        Me.optHabilitaCompTemp.Text = "Habilita"
        Me.optHabilitaCompTemp.UseVisualStyleBackColor = True
        Me.optDesabilitaCompTemp.AutoSize = True
        Me.optDesabilitaCompTemp.Location = New System.Drawing.Point(13, 50)
        Me.optDesabilitaCompTemp.Name = "optDesabilitaCompTemp"
        Me.optDesabilitaCompTemp.Size = New System.Drawing.Size(71, 17)
        Me.optDesabilitaCompTemp.TabIndex = 2
        Me.optDesabilitaCompTemp.TabStop = True
        Me.optDesabilitaCompTemp.Text = "Desabilita"
        Me.optDesabilitaCompTemp.UseVisualStyleBackColor = True
        Me.gbAntenaAr.Controls.Add(Me.nUDAntenasAr)
        Me.gbAntenaAr.ForeColor = System.Drawing.Color.Black
        Me.gbAntenaAr.Location = New System.Drawing.Point(23, 411)
        Me.gbAntenaAr.Name = "gbAntenaAr"
        Me.gbAntenaAr.Size = New System.Drawing.Size(262, 54)
        Me.gbAntenaAr.TabIndex = 118
        Me.gbAntenaAr.TabStop = False
        Me.gbAntenaAr.Text = "Valor Antenas Ar"
        Me.gbAntenaAr.Visible = False
        Me.nUDAntenasAr.Location = New System.Drawing.Point(61, 19)
        Me.nUDAntenasAr.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUDAntenasAr.Name = "nUDAntenasAr"
        Me.nUDAntenasAr.Size = New System.Drawing.Size(128, 20)
        Me.nUDAntenasAr.TabIndex = 26
        Me.GroupBox12.Controls.Add(Me.lblAjudaEntradaDig)
        Me.GroupBox12.Controls.Add(Me.optEntradaDigital)
        Me.GroupBox12.Controls.Add(Me.optCurvaRF2)
        Me.GroupBox12.Controls.Add(Me.optCurvaRF1)
        Me.GroupBox12.Location = New System.Drawing.Point(149, 26)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(136, 137)
        Me.GroupBox12.TabIndex = 116
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "Selecionar Curva"
        Me.lblAjudaEntradaDig.AutoSize = True
        Me.lblAjudaEntradaDig.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAjudaEntradaDig.Location = New System.Drawing.Point(112, 94)
        Me.lblAjudaEntradaDig.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblAjudaEntradaDig.Name = "lblAjudaEntradaDig"
        Me.lblAjudaEntradaDig.Size = New System.Drawing.Size(14, 13)
        Me.lblAjudaEntradaDig.TabIndex = 3
        Me.lblAjudaEntradaDig.Text = "?"
        Me.optEntradaDigital.AutoSize = True
        Me.optEntradaDigital.Location = New System.Drawing.Point(15, 91)
        Me.optEntradaDigital.Name = "optEntradaDigital"
        Me.optEntradaDigital.Size = New System.Drawing.Size(94, 17)
        Me.optEntradaDigital.TabIndex = 2
        Me.optEntradaDigital.TabStop = True
        Me.optEntradaDigital.Text = "Entrada Digital"
        Me.optEntradaDigital.UseVisualStyleBackColor = True
        Me.optCurvaRF2.AutoSize = True
        Me.optCurvaRF2.Location = New System.Drawing.Point(16, 59)
        Me.optCurvaRF2.Name = "optCurvaRF2"
        Me.optCurvaRF2.Size = New System.Drawing.Size(79, 17)
        Me.optCurvaRF2.TabIndex = 1
        Me.optCurvaRF2.TabStop = True
        Me.optCurvaRF2.Text = "Curva RF 2"
        Me.optCurvaRF2.UseVisualStyleBackColor = True
        Me.optCurvaRF1.AutoSize = True
        Me.optCurvaRF1.Location = New System.Drawing.Point(16, 27)
        Me.optCurvaRF1.Name = "optCurvaRF1"
        Me.optCurvaRF1.Size = New System.Drawing.Size(79, 17)
        Me.optCurvaRF1.TabIndex = 0
        Me.optCurvaRF1.TabStop = True
        Me.optCurvaRF1.Text = "Curva RF 1"
        Me.optCurvaRF1.UseVisualStyleBackColor = True
        Me.GroupBox19.Controls.Add(Me.optSinalDefasagem_RF2)
        Me.GroupBox19.Controls.Add(Me.optSinalAtenuacao_RF2)
        Me.GroupBox19.Location = New System.Drawing.Point(149, 170)
        Me.GroupBox19.Name = "GroupBox19"
        Me.GroupBox19.Size = New System.Drawing.Size(136, 96)
        Me.GroupBox19.TabIndex = 115
        Me.GroupBox19.TabStop = False
        Me.GroupBox19.Text = "Tipo de sinal RF2"
        Me.optSinalDefasagem_RF2.AutoSize = True
        Me.optSinalDefasagem_RF2.Location = New System.Drawing.Point(17, 50)
        Me.optSinalDefasagem_RF2.Name = "optSinalDefasagem_RF2"
        Me.optSinalDefasagem_RF2.Size = New System.Drawing.Size(79, 17)
        Me.optSinalDefasagem_RF2.TabIndex = 1
        Me.optSinalDefasagem_RF2.TabStop = True
        Me.optSinalDefasagem_RF2.Text = "Defasagem"
        Me.optSinalDefasagem_RF2.UseVisualStyleBackColor = True
        Me.optSinalAtenuacao_RF2.AutoSize = True
        Me.optSinalAtenuacao_RF2.Location = New System.Drawing.Point(17, 27)
        Me.optSinalAtenuacao_RF2.Name = "optSinalAtenuacao_RF2"
        Me.optSinalAtenuacao_RF2.Size = New System.Drawing.Size(77, 17)
        Me.optSinalAtenuacao_RF2.TabIndex = 0
        Me.optSinalAtenuacao_RF2.TabStop = True
        Me.optSinalAtenuacao_RF2.Text = "Atenuação"
        Me.optSinalAtenuacao_RF2.UseVisualStyleBackColor = True
        Me.gbTipoSinal.Controls.Add(Me.optSinalDefasagem_RF1)
        Me.gbTipoSinal.Controls.Add(Me.optSinalAtenuacao_RF1)
        Me.gbTipoSinal.Location = New System.Drawing.Point(23, 170)
        Me.gbTipoSinal.Name = "gbTipoSinal"
        Me.gbTipoSinal.Size = New System.Drawing.Size(115, 96)
        Me.gbTipoSinal.TabIndex = 114
        Me.gbTipoSinal.TabStop = False
        Me.gbTipoSinal.Text = "Tipo de sinal RF1"
        Me.optSinalDefasagem_RF1.AutoSize = True
        Me.optSinalDefasagem_RF1.Location = New System.Drawing.Point(17, 50)
        Me.optSinalDefasagem_RF1.Name = "optSinalDefasagem_RF1"
        Me.optSinalDefasagem_RF1.Size = New System.Drawing.Size(79, 17)
        Me.optSinalDefasagem_RF1.TabIndex = 1
        Me.optSinalDefasagem_RF1.TabStop = True
        Me.optSinalDefasagem_RF1.Text = "Defasagem"
        Me.optSinalDefasagem_RF1.UseVisualStyleBackColor = True
        Me.optSinalAtenuacao_RF1.AutoSize = True
        Me.optSinalAtenuacao_RF1.Location = New System.Drawing.Point(17, 27)
        Me.optSinalAtenuacao_RF1.Name = "optSinalAtenuacao_RF1"
        Me.optSinalAtenuacao_RF1.Size = New System.Drawing.Size(77, 17)
        Me.optSinalAtenuacao_RF1.TabIndex = 0
        Me.optSinalAtenuacao_RF1.TabStop = True
        Me.optSinalAtenuacao_RF1.Text = "Atenuação"
        Me.optSinalAtenuacao_RF1.UseVisualStyleBackColor = True
        Me.gbCtrlLin.Controls.Add(Me.optCtrlLinDesabi)
        Me.gbCtrlLin.Controls.Add(Me.optCtrlLinHabilita)
        Me.gbCtrlLin.ForeColor = System.Drawing.Color.Red
        Me.gbCtrlLin.Location = New System.Drawing.Point(593, 326)
        Me.gbCtrlLin.Name = "gbCtrlLin"
        Me.gbCtrlLin.Size = New System.Drawing.Size(99, 96)
        Me.gbCtrlLin.TabIndex = 113
        Me.gbCtrlLin.TabStop = False
        Me.gbCtrlLin.Text = "Linearização"
        Me.gbCtrlLin.Visible = False
        Me.optCtrlLinDesabi.AutoSize = True
        Me.optCtrlLinDesabi.Location = New System.Drawing.Point(16, 50)
        Me.optCtrlLinDesabi.Name = "optCtrlLinDesabi"
        Me.optCtrlLinDesabi.Size = New System.Drawing.Size(71, 17)
        Me.optCtrlLinDesabi.TabIndex = 2
        Me.optCtrlLinDesabi.TabStop = True
        Me.optCtrlLinDesabi.Text = "Desabilita"
        Me.optCtrlLinDesabi.UseVisualStyleBackColor = True
        Me.optCtrlLinHabilita.AutoSize = True
        Me.optCtrlLinHabilita.Location = New System.Drawing.Point(16, 27)
        Me.optCtrlLinHabilita.Name = "optCtrlLinHabilita"
        Me.optCtrlLinHabilita.Size = New System.Drawing.Size(60, 17)
        Me.optCtrlLinHabilita.TabIndex = 1
        Me.optCtrlLinHabilita.TabStop = True
        Me.optCtrlLinHabilita.Text = "Habilita"
        Me.optCtrlLinHabilita.UseVisualStyleBackColor = True
        Me.gbEntradaDigital.Controls.Add(Me.chkEntradaDigital)
        Me.gbEntradaDigital.ForeColor = System.Drawing.Color.Red
        Me.gbEntradaDigital.Location = New System.Drawing.Point(698, 345)
        Me.gbEntradaDigital.Name = "gbEntradaDigital"
        Me.gbEntradaDigital.Size = New System.Drawing.Size(135, 77)
        Me.gbEntradaDigital.TabIndex = 41
        Me.gbEntradaDigital.TabStop = False
        Me.gbEntradaDigital.Text = "Entrada Digital"
        Me.gbEntradaDigital.Visible = False
        Me.chkEntradaDigital.AutoSize = True
        Me.chkEntradaDigital.Location = New System.Drawing.Point(15, 30)
        Me.chkEntradaDigital.Name = "chkEntradaDigital"
        Me.chkEntradaDigital.Size = New System.Drawing.Size(64, 17)
        Me.chkEntradaDigital.TabIndex = 7
        Me.chkEntradaDigital.Text = "Habilitar"
        Me.chkEntradaDigital.UseVisualStyleBackColor = True
        Me.Button7.Location = New System.Drawing.Point(728, 44)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(105, 30)
        Me.Button7.TabIndex = 40
        Me.Button7.Text = "Fechar"
        Me.Button7.UseVisualStyleBackColor = True
        Me.GroupBox1.Controls.Add(Me.cmbPontoDecimal)
        Me.GroupBox1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GroupBox1.Location = New System.Drawing.Point(710, 188)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(136, 77)
        Me.GroupBox1.TabIndex = 39
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Ponto Decimal"
        Me.GroupBox1.Visible = False
        Me.cmbPontoDecimal.FormattingEnabled = True
        Me.cmbPontoDecimal.Location = New System.Drawing.Point(24, 30)
        Me.cmbPontoDecimal.Name = "cmbPontoDecimal"
        Me.cmbPontoDecimal.Size = New System.Drawing.Size(89, 21)
        Me.cmbPontoDecimal.TabIndex = 12
        Me.GroupBox14.Controls.Add(Me.Label55)
        Me.GroupBox14.Controls.Add(Me.nUDFiltroEntrada)
        Me.GroupBox14.ForeColor = System.Drawing.Color.Red
        Me.GroupBox14.Location = New System.Drawing.Point(451, 428)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(206, 54)
        Me.GroupBox14.TabIndex = 38
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "Filtro Entrada"
        Me.GroupBox14.Visible = False
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(123, 24)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(53, 13)
        Me.Label55.TabIndex = 38
        Me.Label55.Text = "segundos"
        Me.nUDFiltroEntrada.Location = New System.Drawing.Point(26, 22)
        Me.nUDFiltroEntrada.Name = "nUDFiltroEntrada"
        Me.nUDFiltroEntrada.Size = New System.Drawing.Size(93, 20)
        Me.nUDFiltroEntrada.TabIndex = 26
        Me.nUDFiltroEntrada.Value = New Decimal(New Integer() {10, 0, 0, 0})
        Me.gbTempUnidades.Controls.Add(Me.optTempK)
        Me.gbTempUnidades.Controls.Add(Me.optTempF)
        Me.gbTempUnidades.Controls.Add(Me.optTempC)
        Me.gbTempUnidades.ForeColor = System.Drawing.SystemColors.ControlText
        Me.gbTempUnidades.Location = New System.Drawing.Point(23, 26)
        Me.gbTempUnidades.Name = "gbTempUnidades"
        Me.gbTempUnidades.Size = New System.Drawing.Size(115, 137)
        Me.gbTempUnidades.TabIndex = 36
        Me.gbTempUnidades.TabStop = False
        Me.gbTempUnidades.Text = "Temp Unidades"
        Me.optTempK.AutoSize = True
        Me.optTempK.Location = New System.Drawing.Point(20, 93)
        Me.optTempK.Name = "optTempK"
        Me.optTempK.Size = New System.Drawing.Size(32, 17)
        Me.optTempK.TabIndex = 2
        Me.optTempK.TabStop = True
        Me.optTempK.Text = "K"
        Me.optTempK.UseVisualStyleBackColor = True
        Me.optTempF.AutoSize = True
        Me.optTempF.Location = New System.Drawing.Point(20, 60)
        Me.optTempF.Name = "optTempF"
        Me.optTempF.Size = New System.Drawing.Size(35, 17)
        Me.optTempF.TabIndex = 1
        Me.optTempF.TabStop = True
        Me.optTempF.Text = "ºF"
        Me.optTempF.UseVisualStyleBackColor = True
        Me.optTempC.AutoSize = True
        Me.optTempC.Location = New System.Drawing.Point(20, 30)
        Me.optTempC.Name = "optTempC"
        Me.optTempC.Size = New System.Drawing.Size(36, 17)
        Me.optTempC.TabIndex = 0
        Me.optTempC.TabStop = True
        Me.optTempC.Text = "ºC"
        Me.optTempC.UseVisualStyleBackColor = True
        Me.tabFrequencia.Controls.Add(Me.gbConfigRF_Aten)
        Me.tabFrequencia.Controls.Add(Me.gbConfigRF_Def)
        Me.tabFrequencia.Controls.Add(Me.nUDTempoAquisi1)
        Me.tabFrequencia.Controls.Add(Me.nUDTempoAquisi2)
        Me.tabFrequencia.Controls.Add(Me.Label21)
        Me.tabFrequencia.Controls.Add(Me.cmbPotencia1)
        Me.tabFrequencia.Controls.Add(Me.Pot1)
        Me.tabFrequencia.Controls.Add(Me.Label22)
        Me.tabFrequencia.Controls.Add(Me.gbSenha)
        Me.tabFrequencia.Controls.Add(Me.cmbPotencia2)
        Me.tabFrequencia.Controls.Add(Me.Label23)
        Me.tabFrequencia.Controls.Add(Me.gbConfigRF)
        Me.tabFrequencia.Controls.Add(Me.Button5)
        Me.tabFrequencia.Location = New System.Drawing.Point(4, 22)
        Me.tabFrequencia.Name = "tabFrequencia"
        Me.tabFrequencia.Padding = New System.Windows.Forms.Padding(3)
        Me.tabFrequencia.Size = New System.Drawing.Size(886, 518)
        Me.tabFrequencia.TabIndex = 5
        Me.tabFrequencia.Text = "Ajuste Frequencia"
        Me.tabFrequencia.UseVisualStyleBackColor = True
        Me.gbConfigRF_Aten.Controls.Add(Me.GroupBox33)
        Me.gbConfigRF_Aten.Controls.Add(Me.GroupBox34)
        Me.gbConfigRF_Aten.Location = New System.Drawing.Point(314, 220)
        Me.gbConfigRF_Aten.Margin = New System.Windows.Forms.Padding(2)
        Me.gbConfigRF_Aten.Name = "gbConfigRF_Aten"
        Me.gbConfigRF_Aten.Padding = New System.Windows.Forms.Padding(2)
        Me.gbConfigRF_Aten.Size = New System.Drawing.Size(244, 188)
        Me.gbConfigRF_Aten.TabIndex = 23
        Me.gbConfigRF_Aten.TabStop = False
        Me.gbConfigRF_Aten.Text = "Atenuação"
        Me.gbConfigRF_Aten.Visible = False
        Me.GroupBox33.Controls.Add(Me.Label79)
        Me.GroupBox33.Controls.Add(Me.nUD_Aten_RF2)
        Me.GroupBox33.Location = New System.Drawing.Point(16, 107)
        Me.GroupBox33.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupBox33.Name = "GroupBox33"
        Me.GroupBox33.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBox33.Size = New System.Drawing.Size(200, 70)
        Me.GroupBox33.TabIndex = 1
        Me.GroupBox33.TabStop = False
        Me.GroupBox33.Text = "RF2 (MHz)"
        Me.Label79.AutoSize = True
        Me.Label79.Location = New System.Drawing.Point(14, 27)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(60, 13)
        Me.Label79.TabIndex = 2
        Me.Label79.Text = "Frequencia"
        Me.nUD_Aten_RF2.Location = New System.Drawing.Point(95, 19)
        Me.nUD_Aten_RF2.Margin = New System.Windows.Forms.Padding(2)
        Me.nUD_Aten_RF2.Maximum = New Decimal(New Integer() {2700, 0, 0, 0})
        Me.nUD_Aten_RF2.Minimum = New Decimal(New Integer() {1800, 0, 0, 0})
        Me.nUD_Aten_RF2.Name = "nUD_Aten_RF2"
        Me.nUD_Aten_RF2.Size = New System.Drawing.Size(93, 20)
        Me.nUD_Aten_RF2.TabIndex = 0
        Me.nUD_Aten_RF2.Value = New Decimal(New Integer() {2200, 0, 0, 0})
        Me.GroupBox34.Controls.Add(Me.Label78)
        Me.GroupBox34.Controls.Add(Me.nUD_Aten_RF1)
        Me.GroupBox34.Location = New System.Drawing.Point(16, 27)
        Me.GroupBox34.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupBox34.Name = "GroupBox34"
        Me.GroupBox34.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBox34.Size = New System.Drawing.Size(200, 67)
        Me.GroupBox34.TabIndex = 0
        Me.GroupBox34.TabStop = False
        Me.GroupBox34.Text = "RF1 (MHz)"
        Me.Label78.AutoSize = True
        Me.Label78.Location = New System.Drawing.Point(14, 32)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(60, 13)
        Me.Label78.TabIndex = 2
        Me.Label78.Text = "Frequencia"
        Me.nUD_Aten_RF1.Location = New System.Drawing.Point(95, 28)
        Me.nUD_Aten_RF1.Margin = New System.Windows.Forms.Padding(2)
        Me.nUD_Aten_RF1.Maximum = New Decimal(New Integer() {2700, 0, 0, 0})
        Me.nUD_Aten_RF1.Minimum = New Decimal(New Integer() {1800, 0, 0, 0})
        Me.nUD_Aten_RF1.Name = "nUD_Aten_RF1"
        Me.nUD_Aten_RF1.Size = New System.Drawing.Size(93, 20)
        Me.nUD_Aten_RF1.TabIndex = 0
        Me.nUD_Aten_RF1.Value = New Decimal(New Integer() {2200, 0, 0, 0})
        Me.gbConfigRF_Def.Controls.Add(Me.GroupBox36)
        Me.gbConfigRF_Def.Controls.Add(Me.GroupBox37)
        Me.gbConfigRF_Def.Location = New System.Drawing.Point(63, 220)
        Me.gbConfigRF_Def.Margin = New System.Windows.Forms.Padding(2)
        Me.gbConfigRF_Def.Name = "gbConfigRF_Def"
        Me.gbConfigRF_Def.Padding = New System.Windows.Forms.Padding(2)
        Me.gbConfigRF_Def.Size = New System.Drawing.Size(245, 188)
        Me.gbConfigRF_Def.TabIndex = 22
        Me.gbConfigRF_Def.TabStop = False
        Me.gbConfigRF_Def.Text = "Defasagem"
        Me.gbConfigRF_Def.Visible = False
        Me.GroupBox36.Controls.Add(Me.Label77)
        Me.GroupBox36.Controls.Add(Me.nUD_Def_RF2)
        Me.GroupBox36.Location = New System.Drawing.Point(16, 107)
        Me.GroupBox36.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupBox36.Name = "GroupBox36"
        Me.GroupBox36.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBox36.Size = New System.Drawing.Size(219, 70)
        Me.GroupBox36.TabIndex = 1
        Me.GroupBox36.TabStop = False
        Me.GroupBox36.Text = "RF2 (MHz)"
        Me.Label77.AutoSize = True
        Me.Label77.Location = New System.Drawing.Point(20, 26)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(60, 13)
        Me.Label77.TabIndex = 2
        Me.Label77.Text = "Frequencia"
        Me.nUD_Def_RF2.Location = New System.Drawing.Point(105, 27)
        Me.nUD_Def_RF2.Margin = New System.Windows.Forms.Padding(2)
        Me.nUD_Def_RF2.Maximum = New Decimal(New Integer() {2700, 0, 0, 0})
        Me.nUD_Def_RF2.Minimum = New Decimal(New Integer() {1800, 0, 0, 0})
        Me.nUD_Def_RF2.Name = "nUD_Def_RF2"
        Me.nUD_Def_RF2.Size = New System.Drawing.Size(97, 20)
        Me.nUD_Def_RF2.TabIndex = 0
        Me.nUD_Def_RF2.Value = New Decimal(New Integer() {2200, 0, 0, 0})
        Me.GroupBox37.Controls.Add(Me.Label76)
        Me.GroupBox37.Controls.Add(Me.nUD_Def_RF1)
        Me.GroupBox37.Location = New System.Drawing.Point(16, 27)
        Me.GroupBox37.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupBox37.Name = "GroupBox37"
        Me.GroupBox37.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBox37.Size = New System.Drawing.Size(219, 67)
        Me.GroupBox37.TabIndex = 0
        Me.GroupBox37.TabStop = False
        Me.GroupBox37.Text = "RF1 (MHz)"
        Me.Label76.AutoSize = True
        Me.Label76.Location = New System.Drawing.Point(20, 30)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(60, 13)
        Me.Label76.TabIndex = 1
        Me.Label76.Text = "Frequencia"
        Me.nUD_Def_RF1.Location = New System.Drawing.Point(105, 28)
        Me.nUD_Def_RF1.Margin = New System.Windows.Forms.Padding(2)
        Me.nUD_Def_RF1.Maximum = New Decimal(New Integer() {2700, 0, 0, 0})
        Me.nUD_Def_RF1.Minimum = New Decimal(New Integer() {1800, 0, 0, 0})
        Me.nUD_Def_RF1.Name = "nUD_Def_RF1"
        Me.nUD_Def_RF1.Size = New System.Drawing.Size(97, 20)
        Me.nUD_Def_RF1.TabIndex = 0
        Me.nUD_Def_RF1.Value = New Decimal(New Integer() {2200, 0, 0, 0})
        Me.nUDTempoAquisi1.ForeColor = System.Drawing.Color.Red
        Me.nUDTempoAquisi1.Location = New System.Drawing.Point(703, 277)
        Me.nUDTempoAquisi1.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nUDTempoAquisi1.Name = "nUDTempoAquisi1"
        Me.nUDTempoAquisi1.Size = New System.Drawing.Size(97, 20)
        Me.nUDTempoAquisi1.TabIndex = 5
        Me.nUDTempoAquisi1.Value = New Decimal(New Integer() {100, 0, 0, 0})
        Me.nUDTempoAquisi1.Visible = False
        Me.nUDTempoAquisi2.ForeColor = System.Drawing.Color.Red
        Me.nUDTempoAquisi2.Location = New System.Drawing.Point(706, 381)
        Me.nUDTempoAquisi2.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nUDTempoAquisi2.Name = "nUDTempoAquisi2"
        Me.nUDTempoAquisi2.Size = New System.Drawing.Size(93, 20)
        Me.nUDTempoAquisi2.TabIndex = 5
        Me.nUDTempoAquisi2.Value = New Decimal(New Integer() {100, 0, 0, 0})
        Me.nUDTempoAquisi2.Visible = False
        Me.Label21.AutoSize = True
        Me.Label21.ForeColor = System.Drawing.Color.Red
        Me.Label21.Location = New System.Drawing.Point(598, 279)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(98, 13)
        Me.Label21.TabIndex = 4
        Me.Label21.Text = "Tempo Aquisição 1"
        Me.Label21.Visible = False
        Me.cmbPotencia1.ForeColor = System.Drawing.Color.Red
        Me.cmbPotencia1.FormattingEnabled = True
        Me.cmbPotencia1.Location = New System.Drawing.Point(703, 250)
        Me.cmbPotencia1.Name = "cmbPotencia1"
        Me.cmbPotencia1.Size = New System.Drawing.Size(97, 21)
        Me.cmbPotencia1.TabIndex = 3
        Me.cmbPotencia1.Visible = False
        Me.Pot1.AutoSize = True
        Me.Pot1.ForeColor = System.Drawing.Color.Red
        Me.Pot1.Location = New System.Drawing.Point(601, 253)
        Me.Pot1.Name = "Pot1"
        Me.Pot1.Size = New System.Drawing.Size(58, 13)
        Me.Pot1.TabIndex = 2
        Me.Pot1.Text = "Potência 1"
        Me.Pot1.Visible = False
        Me.Label22.AutoSize = True
        Me.Label22.ForeColor = System.Drawing.Color.Red
        Me.Label22.Location = New System.Drawing.Point(602, 384)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(98, 13)
        Me.Label22.TabIndex = 4
        Me.Label22.Text = "Tempo Aquisição 2"
        Me.Label22.Visible = False
        Me.gbSenha.Controls.Add(Me.txtSenha)
        Me.gbSenha.Controls.Add(Me.cmdHabilitarConfRF)
        Me.gbSenha.Location = New System.Drawing.Point(62, 11)
        Me.gbSenha.Name = "gbSenha"
        Me.gbSenha.Size = New System.Drawing.Size(496, 72)
        Me.gbSenha.TabIndex = 21
        Me.gbSenha.TabStop = False
        Me.gbSenha.Text = "Entre com a senha"
        Me.txtSenha.Location = New System.Drawing.Point(40, 30)
        Me.txtSenha.Name = "txtSenha"
        Me.txtSenha.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtSenha.Size = New System.Drawing.Size(132, 20)
        Me.txtSenha.TabIndex = 20
        Me.txtSenha.UseSystemPasswordChar = True
        Me.cmdHabilitarConfRF.Location = New System.Drawing.Point(222, 30)
        Me.cmdHabilitarConfRF.Name = "cmdHabilitarConfRF"
        Me.cmdHabilitarConfRF.Size = New System.Drawing.Size(105, 20)
        Me.cmdHabilitarConfRF.TabIndex = 18
        Me.cmdHabilitarConfRF.Text = "Habilitar"
        Me.cmdHabilitarConfRF.UseVisualStyleBackColor = True
        Me.cmbPotencia2.ForeColor = System.Drawing.Color.Red
        Me.cmbPotencia2.FormattingEnabled = True
        Me.cmbPotencia2.Location = New System.Drawing.Point(706, 353)
        Me.cmbPotencia2.Name = "cmbPotencia2"
        Me.cmbPotencia2.Size = New System.Drawing.Size(93, 21)
        Me.cmbPotencia2.TabIndex = 3
        Me.cmbPotencia2.Visible = False
        Me.Label23.AutoSize = True
        Me.Label23.ForeColor = System.Drawing.Color.Red
        Me.Label23.Location = New System.Drawing.Point(602, 355)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(58, 13)
        Me.Label23.TabIndex = 2
        Me.Label23.Text = "Potência 2"
        Me.Label23.Visible = False
        Me.gbConfigRF.Controls.Add(Me.GroupBox9)
        Me.gbConfigRF.Controls.Add(Me.gbAjusteCurvaRF1)
        Me.gbConfigRF.ForeColor = System.Drawing.Color.Black
        Me.gbConfigRF.Location = New System.Drawing.Point(62, 90)
        Me.gbConfigRF.Name = "gbConfigRF"
        Me.gbConfigRF.Size = New System.Drawing.Size(496, 125)
        Me.gbConfigRF.TabIndex = 19
        Me.gbConfigRF.TabStop = False
        Me.gbConfigRF.Text = "Configuração RF"
        Me.gbConfigRF.Visible = False
        Me.GroupBox9.Controls.Add(Me.nUDFrequencia2)
        Me.GroupBox9.Controls.Add(Me.Label24)
        Me.GroupBox9.Location = New System.Drawing.Point(252, 30)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(216, 77)
        Me.GroupBox9.TabIndex = 6
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Curva RF 2"
        Me.nUDFrequencia2.Location = New System.Drawing.Point(111, 29)
        Me.nUDFrequencia2.Maximum = New Decimal(New Integer() {2500, 0, 0, 0})
        Me.nUDFrequencia2.Minimum = New Decimal(New Integer() {1900, 0, 0, 0})
        Me.nUDFrequencia2.Name = "nUDFrequencia2"
        Me.nUDFrequencia2.Size = New System.Drawing.Size(93, 20)
        Me.nUDFrequencia2.TabIndex = 1
        Me.nUDFrequencia2.Value = New Decimal(New Integer() {1900, 0, 0, 0})
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(6, 31)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(69, 13)
        Me.Label24.TabIndex = 0
        Me.Label24.Text = "Frequencia 2"
        Me.gbAjusteCurvaRF1.Controls.Add(Me.nUDFrequencia1)
        Me.gbAjusteCurvaRF1.Controls.Add(Me.Label20)
        Me.gbAjusteCurvaRF1.Location = New System.Drawing.Point(28, 30)
        Me.gbAjusteCurvaRF1.Name = "gbAjusteCurvaRF1"
        Me.gbAjusteCurvaRF1.Size = New System.Drawing.Size(218, 77)
        Me.gbAjusteCurvaRF1.TabIndex = 0
        Me.gbAjusteCurvaRF1.TabStop = False
        Me.gbAjusteCurvaRF1.Text = "Curva RF 1"
        Me.nUDFrequencia1.Location = New System.Drawing.Point(111, 29)
        Me.nUDFrequencia1.Maximum = New Decimal(New Integer() {2500, 0, 0, 0})
        Me.nUDFrequencia1.Minimum = New Decimal(New Integer() {1900, 0, 0, 0})
        Me.nUDFrequencia1.Name = "nUDFrequencia1"
        Me.nUDFrequencia1.Size = New System.Drawing.Size(97, 20)
        Me.nUDFrequencia1.TabIndex = 1
        Me.nUDFrequencia1.Value = New Decimal(New Integer() {1900, 0, 0, 0})
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(9, 31)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(69, 13)
        Me.Label20.TabIndex = 0
        Me.Label20.Text = "Frequencia 1"
        Me.Button5.Location = New System.Drawing.Point(728, 44)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(105, 30)
        Me.Button5.TabIndex = 17
        Me.Button5.Text = "Fechar"
        Me.Button5.UseVisualStyleBackColor = True
        Me.tabAutoLimpante.Controls.Add(Me.Button2)
        Me.tabAutoLimpante.Controls.Add(Me.gbAutoLimpante)
        Me.tabAutoLimpante.Location = New System.Drawing.Point(4, 22)
        Me.tabAutoLimpante.Name = "tabAutoLimpante"
        Me.tabAutoLimpante.Padding = New System.Windows.Forms.Padding(3)
        Me.tabAutoLimpante.Size = New System.Drawing.Size(886, 518)
        Me.tabAutoLimpante.TabIndex = 8
        Me.tabAutoLimpante.Text = "Auto Limpante"
        Me.tabAutoLimpante.UseVisualStyleBackColor = True
        Me.Button2.Location = New System.Drawing.Point(728, 44)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(105, 30)
        Me.Button2.TabIndex = 18
        Me.Button2.Text = "Fechar"
        Me.Button2.UseVisualStyleBackColor = True
        Me.gbAutoLimpante.Controls.Add(Me.Label82)
        Me.gbAutoLimpante.Controls.Add(Me.txtTempProxLavagem)
        Me.gbAutoLimpante.Controls.Add(Me.Label81)
        Me.gbAutoLimpante.Controls.Add(Me.lblMsgAutoLimpante)
        Me.gbAutoLimpante.Controls.Add(Me.GroupBox17)
        Me.gbAutoLimpante.Controls.Add(Me.GroupBox16)
        Me.gbAutoLimpante.Controls.Add(Me.Label14)
        Me.gbAutoLimpante.Controls.Add(Me.nUDCongelar)
        Me.gbAutoLimpante.Controls.Add(Me.Label13)
        Me.gbAutoLimpante.Controls.Add(Me.nUDInjecao)
        Me.gbAutoLimpante.Controls.Add(Me.Label12)
        Me.gbAutoLimpante.Controls.Add(Me.nUDIntevalo)
        Me.gbAutoLimpante.Controls.Add(Me.Label11)
        Me.gbAutoLimpante.Controls.Add(Me.Label10)
        Me.gbAutoLimpante.Controls.Add(Me.Label7)
        Me.gbAutoLimpante.Location = New System.Drawing.Point(22, 19)
        Me.gbAutoLimpante.Name = "gbAutoLimpante"
        Me.gbAutoLimpante.Size = New System.Drawing.Size(449, 409)
        Me.gbAutoLimpante.TabIndex = 0
        Me.gbAutoLimpante.TabStop = False
        Me.gbAutoLimpante.Text = "Configuração Tempo"
        Me.Label82.AutoSize = True
        Me.Label82.Location = New System.Drawing.Point(214, 168)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(23, 13)
        Me.Label82.TabIndex = 48
        Me.Label82.Text = "min"
        Me.txtTempProxLavagem.Location = New System.Drawing.Point(127, 165)
        Me.txtTempProxLavagem.Name = "txtTempProxLavagem"
        Me.txtTempProxLavagem.Size = New System.Drawing.Size(70, 20)
        Me.txtTempProxLavagem.TabIndex = 47
        Me.Label81.AutoSize = True
        Me.Label81.Location = New System.Drawing.Point(26, 168)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(83, 13)
        Me.Label81.TabIndex = 46
        Me.Label81.Text = "T Prox Limpeza:"
        Me.lblMsgAutoLimpante.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMsgAutoLimpante.Appearance.ForeColor = System.Drawing.Color.Red
        Me.lblMsgAutoLimpante.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.lblMsgAutoLimpante.Location = New System.Drawing.Point(293, 40)
        Me.lblMsgAutoLimpante.Name = "lblMsgAutoLimpante"
        Me.lblMsgAutoLimpante.ShowLineShadow = False
        Me.lblMsgAutoLimpante.Size = New System.Drawing.Size(150, 76)
        Me.lblMsgAutoLimpante.TabIndex = 4
        Me.lblMsgAutoLimpante.Text = "Função permitida apenas para versão de firmware igual ou superior 01.01.09."
        Me.GroupBox17.Controls.Add(Me.picStatusAutoLimpante)
        Me.GroupBox17.Controls.Add(Me.lblAutoLimpante)
        Me.GroupBox17.Location = New System.Drawing.Point(30, 329)
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.Size = New System.Drawing.Size(216, 59)
        Me.GroupBox17.TabIndex = 45
        Me.GroupBox17.TabStop = False
        Me.lblAutoLimpante.Location = New System.Drawing.Point(58, 30)
        Me.lblAutoLimpante.Name = "lblAutoLimpante"
        Me.lblAutoLimpante.Size = New System.Drawing.Size(109, 13)
        Me.lblAutoLimpante.TabIndex = 3
        Me.lblAutoLimpante.Text = "Sistema Auto Limpante"
        Me.GroupBox16.Controls.Add(Me.optDesabAutoLimp)
        Me.GroupBox16.Controls.Add(Me.optHabAutoLimp)
        Me.GroupBox16.Location = New System.Drawing.Point(30, 219)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Size = New System.Drawing.Size(216, 94)
        Me.GroupBox16.TabIndex = 44
        Me.GroupBox16.TabStop = False
        Me.GroupBox16.Text = "Controle"
        Me.optDesabAutoLimp.AutoSize = True
        Me.optDesabAutoLimp.Location = New System.Drawing.Point(16, 59)
        Me.optDesabAutoLimp.Name = "optDesabAutoLimp"
        Me.optDesabAutoLimp.Size = New System.Drawing.Size(71, 17)
        Me.optDesabAutoLimp.TabIndex = 2
        Me.optDesabAutoLimp.TabStop = True
        Me.optDesabAutoLimp.Text = "Desabilita"
        Me.optDesabAutoLimp.UseVisualStyleBackColor = True
        Me.optHabAutoLimp.AutoSize = True
        Me.optHabAutoLimp.Location = New System.Drawing.Point(16, 27)
        Me.optHabAutoLimp.Name = "optHabAutoLimp"
        Me.optHabAutoLimp.Size = New System.Drawing.Size(60, 17)
        Me.optHabAutoLimp.TabIndex = 1
        Me.optHabAutoLimp.TabStop = True
        Me.optHabAutoLimp.Text = "Habilita"
        Me.optHabAutoLimp.UseVisualStyleBackColor = True
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(215, 137)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(24, 13)
        Me.Label14.TabIndex = 10
        Me.Label14.Text = "sec"
        Me.nUDCongelar.Location = New System.Drawing.Point(127, 130)
        Me.nUDCongelar.Maximum = New Decimal(New Integer() {6000, 0, 0, 0})
        Me.nUDCongelar.Name = "nUDCongelar"
        Me.nUDCongelar.Size = New System.Drawing.Size(70, 20)
        Me.nUDCongelar.TabIndex = 9
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(215, 95)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(24, 13)
        Me.Label13.TabIndex = 8
        Me.Label13.Text = "sec"
        Me.nUDInjecao.Location = New System.Drawing.Point(127, 88)
        Me.nUDInjecao.Maximum = New Decimal(New Integer() {600, 0, 0, 0})
        Me.nUDInjecao.Name = "nUDInjecao"
        Me.nUDInjecao.Size = New System.Drawing.Size(70, 20)
        Me.nUDInjecao.TabIndex = 7
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(215, 50)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(23, 13)
        Me.Label12.TabIndex = 6
        Me.Label12.Text = "min"
        Me.nUDIntevalo.Location = New System.Drawing.Point(127, 43)
        Me.nUDIntevalo.Maximum = New Decimal(New Integer() {1440, 0, 0, 0})
        Me.nUDIntevalo.Name = "nUDIntevalo"
        Me.nUDIntevalo.Size = New System.Drawing.Size(70, 20)
        Me.nUDIntevalo.TabIndex = 5
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(27, 132)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(52, 13)
        Me.Label11.TabIndex = 4
        Me.Label11.Text = "Congelar:"
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(27, 90)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(45, 13)
        Me.Label10.TabIndex = 2
        Me.Label10.Text = "Injeção:"
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(27, 48)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(51, 13)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Intervalo:"
        Me.tabProfibus.Controls.Add(Me.gdbSerial)
        Me.tabProfibus.Controls.Add(Me.Button6)
        Me.tabProfibus.Controls.Add(Me.GroupBox11)
        Me.tabProfibus.Location = New System.Drawing.Point(4, 22)
        Me.tabProfibus.Name = "tabProfibus"
        Me.tabProfibus.Padding = New System.Windows.Forms.Padding(3)
        Me.tabProfibus.Size = New System.Drawing.Size(886, 518)
        Me.tabProfibus.TabIndex = 6
        Me.tabProfibus.Text = "Profibus"
        Me.tabProfibus.UseVisualStyleBackColor = True
        Me.gdbSerial.Controls.Add(Me.nUDProfibusID)
        Me.gdbSerial.Controls.Add(Me.txtProfibusID)
        Me.gdbSerial.Controls.Add(Me.cmdLerProfibusID)
        Me.gdbSerial.Controls.Add(Me.cmdEnviarProfibusID)
        Me.gdbSerial.Location = New System.Drawing.Point(11, 17)
        Me.gdbSerial.Name = "gdbSerial"
        Me.gdbSerial.Size = New System.Drawing.Size(155, 104)
        Me.gdbSerial.TabIndex = 19
        Me.gdbSerial.TabStop = False
        Me.gdbSerial.Text = "Configuração Profibus"
        Me.nUDProfibusID.Location = New System.Drawing.Point(16, 68)
        Me.nUDProfibusID.Maximum = New Decimal(New Integer() {126, 0, 0, 0})
        Me.nUDProfibusID.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nUDProfibusID.Name = "nUDProfibusID"
        Me.nUDProfibusID.Size = New System.Drawing.Size(65, 20)
        Me.nUDProfibusID.TabIndex = 28
        Me.nUDProfibusID.Value = New Decimal(New Integer() {126, 0, 0, 0})
        Me.txtProfibusID.Location = New System.Drawing.Point(16, 28)
        Me.txtProfibusID.Name = "txtProfibusID"
        Me.txtProfibusID.ReadOnly = True
        Me.txtProfibusID.Size = New System.Drawing.Size(65, 20)
        Me.txtProfibusID.TabIndex = 30
        Me.cmdLerProfibusID.Location = New System.Drawing.Point(91, 28)
        Me.cmdLerProfibusID.Name = "cmdLerProfibusID"
        Me.cmdLerProfibusID.Size = New System.Drawing.Size(47, 20)
        Me.cmdLerProfibusID.TabIndex = 29
        Me.cmdLerProfibusID.Text = "Ler"
        Me.cmdLerProfibusID.UseVisualStyleBackColor = True
        Me.cmdEnviarProfibusID.Location = New System.Drawing.Point(91, 68)
        Me.cmdEnviarProfibusID.Name = "cmdEnviarProfibusID"
        Me.cmdEnviarProfibusID.Size = New System.Drawing.Size(47, 20)
        Me.cmdEnviarProfibusID.TabIndex = 28
        Me.cmdEnviarProfibusID.Text = "Enviar"
        Me.cmdEnviarProfibusID.UseVisualStyleBackColor = True
        Me.Button6.Location = New System.Drawing.Point(728, 44)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(105, 30)
        Me.Button6.TabIndex = 18
        Me.Button6.Text = "Fechar"
        Me.Button6.UseVisualStyleBackColor = True
        Me.GroupBox11.Controls.Add(Me.nUDEndProfibus)
        Me.GroupBox11.Controls.Add(Me.Label30)
        Me.GroupBox11.Location = New System.Drawing.Point(330, 111)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(236, 112)
        Me.GroupBox11.TabIndex = 1
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Configuração Profibus"
        Me.GroupBox11.Visible = False
        Me.nUDEndProfibus.Location = New System.Drawing.Point(115, 49)
        Me.nUDEndProfibus.Maximum = New Decimal(New Integer() {126, 0, 0, 0})
        Me.nUDEndProfibus.Name = "nUDEndProfibus"
        Me.nUDEndProfibus.Size = New System.Drawing.Size(97, 20)
        Me.nUDEndProfibus.TabIndex = 1
        Me.nUDEndProfibus.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(13, 51)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(94, 13)
        Me.Label30.TabIndex = 0
        Me.Label30.Text = "Endereço Profibus"
        Me.tabDataLogger.Controls.Add(Me.GroupBox30)
        Me.tabDataLogger.Controls.Add(Me.Button8)
        Me.tabDataLogger.Controls.Add(Me.GroupBox28)
        Me.tabDataLogger.Controls.Add(Me.GroupBox27)
        Me.tabDataLogger.Controls.Add(Me.gdbStatusLogR1)
        Me.tabDataLogger.Controls.Add(Me.GroupBox26)
        Me.tabDataLogger.Location = New System.Drawing.Point(4, 22)
        Me.tabDataLogger.Margin = New System.Windows.Forms.Padding(2)
        Me.tabDataLogger.Name = "tabDataLogger"
        Me.tabDataLogger.Size = New System.Drawing.Size(886, 518)
        Me.tabDataLogger.TabIndex = 9
        Me.tabDataLogger.Text = "Data Logger"
        Me.tabDataLogger.UseVisualStyleBackColor = True
        Me.GroupBox30.Controls.Add(Me.cmdDataLogAbrirArq)
        Me.GroupBox30.Controls.Add(Me.cmbAbrir)
        Me.GroupBox30.Controls.Add(Me.cmdExplorarMem)
        Me.GroupBox30.Controls.Add(Me.txtFileOpened)
        Me.GroupBox30.Location = New System.Drawing.Point(27, 286)
        Me.GroupBox30.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupBox30.Name = "GroupBox30"
        Me.GroupBox30.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBox30.Size = New System.Drawing.Size(392, 129)
        Me.GroupBox30.TabIndex = 46
        Me.GroupBox30.TabStop = False
        Me.GroupBox30.Text = "Transferir dados da memória para PC"
        Me.cmdDataLogAbrirArq.Location = New System.Drawing.Point(5, 88)
        Me.cmdDataLogAbrirArq.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdDataLogAbrirArq.Name = "cmdDataLogAbrirArq"
        Me.cmdDataLogAbrirArq.Size = New System.Drawing.Size(97, 25)
        Me.cmdDataLogAbrirArq.TabIndex = 50
        Me.cmdDataLogAbrirArq.Text = "Abrir Arquivo"
        Me.cmdDataLogAbrirArq.UseVisualStyleBackColor = True
        Me.cmbAbrir.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbAbrir.Location = New System.Drawing.Point(5, 32)
        Me.cmbAbrir.Name = "cmbAbrir"
        Me.cmbAbrir.Size = New System.Drawing.Size(97, 25)
        Me.cmbAbrir.TabIndex = 49
        Me.cmbAbrir.Text = "Local"
        Me.cmbAbrir.UseVisualStyleBackColor = True
        Me.cmdExplorarMem.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdExplorarMem.Enabled = False
        Me.cmdExplorarMem.Location = New System.Drawing.Point(286, 32)
        Me.cmdExplorarMem.Name = "cmdExplorarMem"
        Me.cmdExplorarMem.Size = New System.Drawing.Size(97, 25)
        Me.cmdExplorarMem.TabIndex = 47
        Me.cmdExplorarMem.Text = "Ler Memória"
        Me.cmdExplorarMem.UseVisualStyleBackColor = True
        Me.txtFileOpened.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFileOpened.Location = New System.Drawing.Point(5, 63)
        Me.txtFileOpened.Name = "txtFileOpened"
        Me.txtFileOpened.ReadOnly = True
        Me.txtFileOpened.Size = New System.Drawing.Size(382, 20)
        Me.txtFileOpened.TabIndex = 48
        Me.Button8.Location = New System.Drawing.Point(728, 44)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(105, 30)
        Me.Button8.TabIndex = 45
        Me.Button8.Text = "Fechar"
        Me.Button8.UseVisualStyleBackColor = True
        Me.GroupBox28.Controls.Add(Me.cmdDesligarFIFO)
        Me.GroupBox28.Controls.Add(Me.cmdFIFO_DATALOGGER)
        Me.GroupBox28.Controls.Add(Me.lblStatusFifo)
        Me.GroupBox28.Controls.Add(Me.GroupBox29)
        Me.GroupBox28.Location = New System.Drawing.Point(230, 26)
        Me.GroupBox28.Name = "GroupBox28"
        Me.GroupBox28.Size = New System.Drawing.Size(190, 134)
        Me.GroupBox28.TabIndex = 44
        Me.GroupBox28.TabStop = False
        Me.GroupBox28.Text = "Configurar FIFO"
        Me.cmdDesligarFIFO.Location = New System.Drawing.Point(108, 59)
        Me.cmdDesligarFIFO.Name = "cmdDesligarFIFO"
        Me.cmdDesligarFIFO.Size = New System.Drawing.Size(61, 25)
        Me.cmdDesligarFIFO.TabIndex = 15
        Me.cmdDesligarFIFO.Text = "Parar"
        Me.cmdDesligarFIFO.UseVisualStyleBackColor = True
        Me.cmdFIFO_DATALOGGER.Location = New System.Drawing.Point(108, 28)
        Me.cmdFIFO_DATALOGGER.Name = "cmdFIFO_DATALOGGER"
        Me.cmdFIFO_DATALOGGER.Size = New System.Drawing.Size(61, 25)
        Me.cmdFIFO_DATALOGGER.TabIndex = 14
        Me.cmdFIFO_DATALOGGER.Text = "Iniciar"
        Me.cmdFIFO_DATALOGGER.UseVisualStyleBackColor = True
        Me.lblStatusFifo.AutoSize = True
        Me.lblStatusFifo.Location = New System.Drawing.Point(18, 100)
        Me.lblStatusFifo.Name = "lblStatusFifo"
        Me.lblStatusFifo.Size = New System.Drawing.Size(40, 13)
        Me.lblStatusFifo.TabIndex = 7
        Me.lblStatusFifo.Text = "Status:"
        Me.GroupBox29.Controls.Add(Me.picSatusFifo)
        Me.GroupBox29.Location = New System.Drawing.Point(15, 22)
        Me.GroupBox29.Name = "GroupBox29"
        Me.GroupBox29.Size = New System.Drawing.Size(60, 62)
        Me.GroupBox29.TabIndex = 5
        Me.GroupBox29.TabStop = False
        Me.GroupBox27.Controls.Add(Me.cmdIntervaloLog)
        Me.GroupBox27.Controls.Add(Me.cmdEnviarQtdePacotes)
        Me.GroupBox27.Controls.Add(Me.Label65)
        Me.GroupBox27.Controls.Add(Me.nUDDataLoggerIntervalo)
        Me.GroupBox27.Controls.Add(Me.Label66)
        Me.GroupBox27.Controls.Add(Me.nUD_QtdePacotes)
        Me.GroupBox27.Location = New System.Drawing.Point(27, 175)
        Me.GroupBox27.Name = "GroupBox27"
        Me.GroupBox27.Size = New System.Drawing.Size(190, 100)
        Me.GroupBox27.TabIndex = 43
        Me.GroupBox27.TabStop = False
        Me.GroupBox27.Text = "Configuração Data Logger"
        Me.cmdIntervaloLog.Location = New System.Drawing.Point(134, 63)
        Me.cmdIntervaloLog.Name = "cmdIntervaloLog"
        Me.cmdIntervaloLog.Size = New System.Drawing.Size(50, 20)
        Me.cmdIntervaloLog.TabIndex = 48
        Me.cmdIntervaloLog.Text = "Enviar"
        Me.cmdIntervaloLog.UseVisualStyleBackColor = True
        Me.cmdEnviarQtdePacotes.Location = New System.Drawing.Point(134, 28)
        Me.cmdEnviarQtdePacotes.Name = "cmdEnviarQtdePacotes"
        Me.cmdEnviarQtdePacotes.Size = New System.Drawing.Size(50, 20)
        Me.cmdEnviarQtdePacotes.TabIndex = 15
        Me.cmdEnviarQtdePacotes.Text = "Enviar"
        Me.cmdEnviarQtdePacotes.UseVisualStyleBackColor = True
    End Sub

End Class
