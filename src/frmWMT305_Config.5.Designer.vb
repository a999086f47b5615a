Partial Class frmWMT305_Config
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()

        Me.cmdEnviarQtdePacotes.Visible = False
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Location = New System.Drawing.Point(3, 30)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(75, 13)
        Me.Label65.TabIndex = 44
        Me.Label65.Text = "Qtde Pacotes:"
        '
        'nUDDataLoggerIntervalo
        '
        Me.nUDDataLoggerIntervalo.Location = New System.Drawing.Point(82, 65)
        Me.nUDDataLoggerIntervalo.Maximum = New Decimal(New Integer() {60, 0, 0, 0})
        Me.nUDDataLoggerIntervalo.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nUDDataLoggerIntervalo.Name = "nUDDataLoggerIntervalo"
        Me.nUDDataLoggerIntervalo.Size = New System.Drawing.Size(46, 20)
        Me.nUDDataLoggerIntervalo.TabIndex = 47
        Me.nUDDataLoggerIntervalo.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Location = New System.Drawing.Point(3, 67)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(72, 13)
        Me.Label66.TabIndex = 46
        Me.Label66.Text = "Intervalo Log:"
        '
        'nUD_QtdePacotes
        '
        Me.nUD_QtdePacotes.Enabled = False
        Me.nUD_QtdePacotes.Location = New System.Drawing.Point(82, 28)
        Me.nUD_QtdePacotes.Maximum = New Decimal(New Integer() {400, 0, 0, 0})
        Me.nUD_QtdePacotes.Name = "nUD_QtdePacotes"
        Me.nUD_QtdePacotes.Size = New System.Drawing.Size(46, 20)
        Me.nUD_QtdePacotes.TabIndex = 45
        '
        'gdbStatusLogR1
        '
        Me.gdbStatusLogR1.Controls.Add(Me.cmdAquiR1Parar)
        Me.gdbStatusLogR1.Controls.Add(Me.cmdAquiR1Iniciar)
        Me.gdbStatusLogR1.Controls.Add(Me.lblStatusDataLogger)
        Me.gdbStatusLogR1.Controls.Add(Me.gbStatusR1)
        Me.gdbStatusLogR1.Location = New System.Drawing.Point(27, 24)
        Me.gdbStatusLogR1.Name = "gdbStatusLogR1"
        Me.gdbStatusLogR1.Size = New System.Drawing.Size(190, 134)
        Me.gdbStatusLogR1.TabIndex = 43
        Me.gdbStatusLogR1.TabStop = False
        Me.gdbStatusLogR1.Text = "Iniciar Data Logger"
        '
        'cmdAquiR1Parar
        '
        Me.cmdAquiR1Parar.Location = New System.Drawing.Point(108, 59)
        Me.cmdAquiR1Parar.Name = "cmdAquiR1Parar"
        Me.cmdAquiR1Parar.Size = New System.Drawing.Size(61, 25)
        Me.cmdAquiR1Parar.TabIndex = 15
        Me.cmdAquiR1Parar.Text = "Parar"
        Me.cmdAquiR1Parar.UseVisualStyleBackColor = True
        '
        'cmdAquiR1Iniciar
        '
        Me.cmdAquiR1Iniciar.Location = New System.Drawing.Point(108, 28)
        Me.cmdAquiR1Iniciar.Name = "cmdAquiR1Iniciar"
        Me.cmdAquiR1Iniciar.Size = New System.Drawing.Size(61, 25)
        Me.cmdAquiR1Iniciar.TabIndex = 14
        Me.cmdAquiR1Iniciar.Text = "Iniciar"
        Me.cmdAquiR1Iniciar.UseVisualStyleBackColor = True
        '
        'lblStatusDataLogger
        '
        Me.lblStatusDataLogger.AutoSize = True
        Me.lblStatusDataLogger.Location = New System.Drawing.Point(18, 100)
        Me.lblStatusDataLogger.Name = "lblStatusDataLogger"
        Me.lblStatusDataLogger.Size = New System.Drawing.Size(40, 13)
        Me.lblStatusDataLogger.TabIndex = 7
        Me.lblStatusDataLogger.Text = "Status:"
        '
        'gbStatusR1
        '
        Me.gbStatusR1.Controls.Add(Me.picSLigaDatalogger)
        Me.gbStatusR1.Location = New System.Drawing.Point(15, 22)
        Me.gbStatusR1.Name = "gbStatusR1"
        Me.gbStatusR1.Size = New System.Drawing.Size(60, 62)
        Me.gbStatusR1.TabIndex = 5
        Me.gbStatusR1.TabStop = False
        '
        'GroupBox26
        '
        Me.GroupBox26.Controls.Add(Me.cmdLerDataHora)
        Me.GroupBox26.Controls.Add(Me.lblDataHora)
        Me.GroupBox26.Location = New System.Drawing.Point(230, 175)
        Me.GroupBox26.Name = "GroupBox26"
        Me.GroupBox26.Size = New System.Drawing.Size(190, 100)
        Me.GroupBox26.TabIndex = 42
        Me.GroupBox26.TabStop = False
        Me.GroupBox26.Text = "Leitura Data/Hora"
        '
        'cmdLerDataHora
        '
        Me.cmdLerDataHora.Location = New System.Drawing.Point(15, 41)
        Me.cmdLerDataHora.Name = "cmdLerDataHora"
        Me.cmdLerDataHora.Size = New System.Drawing.Size(61, 25)
        Me.cmdLerDataHora.TabIndex = 14
        Me.cmdLerDataHora.Text = "Ler"
        Me.cmdLerDataHora.UseVisualStyleBackColor = True
        '
        'lblDataHora
        '
        Me.lblDataHora.AutoSize = True
        Me.lblDataHora.Location = New System.Drawing.Point(82, 46)
        Me.lblDataHora.Name = "lblDataHora"
        Me.lblDataHora.Size = New System.Drawing.Size(56, 13)
        Me.lblDataHora.TabIndex = 7
        Me.lblDataHora.Text = "Data/hora"
        '
        'errProvTextoIndicativo
        '
        Me.errProvTextoIndicativo.ContainerControl = Me
        '
        'MnuWMT305_AddLineXS
        '
        Me.MnuWMT305_AddLineXS.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.MnuWMT305_AddLineXS.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuAddLineUpXS, Me.MnuAddLineDownXS, Me.MnuDelLineXS, Me.MnuAddValorXS, Me.MnuOrdenarCrescenteLIN_XS, Me.MnuOrdenarDecrescenteLIN_XS, Me.MnuOrdenarCrescenteLINO_XS, Me.MnuOrdenarDecrescenteLINO_XS})
        Me.MnuWMT305_AddLineXS.Name = "ContextMenuStrip_CopyPaste"
        Me.MnuWMT305_AddLineXS.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.MnuWMT305_AddLineXS.Size = New System.Drawing.Size(309, 180)
        '
        'MnuAddLineUpXS
        '
        Me.MnuAddLineUpXS.Name = "MnuAddLineUpXS"
        Me.MnuAddLineUpXS.Size = New System.Drawing.Size(308, 22)
        Me.MnuAddLineUpXS.Text = "Adicionar linha. Deslocar pra cima."
        Me.MnuAddLineUpXS.Visible = False
        '
        'MnuAddLineDownXS
        '
        Me.MnuAddLineDownXS.Name = "MnuAddLineDownXS"
        Me.MnuAddLineDownXS.Size = New System.Drawing.Size(308, 22)
        Me.MnuAddLineDownXS.Text = "Adicionar linha. Deslocar pra baixo."
        '
        'MnuDelLineXS
        '
        Me.MnuDelLineXS.Name = "MnuDelLineXS"
        Me.MnuDelLineXS.Size = New System.Drawing.Size(308, 22)
        Me.MnuDelLineXS.Text = "Apagar linha"
        '
        'MnuAddValorXS
        '
        Me.MnuAddValorXS.Name = "MnuAddValorXS"
        Me.MnuAddValorXS.Size = New System.Drawing.Size(308, 22)
        Me.MnuAddValorXS.Text = "Adicionar valor Defasagem - Tabela Modbus"
        '
        'MnuOrdenarCrescenteLIN_XS
        '
        Me.MnuOrdenarCrescenteLIN_XS.Name = "MnuOrdenarCrescenteLIN_XS"
        Me.MnuOrdenarCrescenteLIN_XS.Size = New System.Drawing.Size(308, 22)
        Me.MnuOrdenarCrescenteLIN_XS.Text = "Ordenar crescente Defasagem"
        '
        'MnuOrdenarDecrescenteLIN_XS
        '
        Me.MnuOrdenarDecrescenteLIN_XS.Name = "MnuOrdenarDecrescenteLIN_XS"
        Me.MnuOrdenarDecrescenteLIN_XS.Size = New System.Drawing.Size(308, 22)
        Me.MnuOrdenarDecrescenteLIN_XS.Text = "Ordenar decrescente Defasagem"
        '
        'MnuOrdenarCrescenteLINO_XS
        '
        Me.MnuOrdenarCrescenteLINO_XS.Name = "MnuOrdenarCrescenteLINO_XS"
        Me.MnuOrdenarCrescenteLINO_XS.Size = New System.Drawing.Size(308, 22)
        Me.MnuOrdenarCrescenteLINO_XS.Text = "Ordenar crescente BRIX"
        '
        'MnuOrdenarDecrescenteLINO_XS
        '
        Me.MnuOrdenarDecrescenteLINO_XS.Name = "MnuOrdenarDecrescenteLINO_XS"
        Me.MnuOrdenarDecrescenteLINO_XS.Size = New System.Drawing.Size(308, 22)
        Me.MnuOrdenarDecrescenteLINO_XS.Text = "Ordenar decrescente BRIX"
        '
        'MnuWMT305_AddLineRS
        '
        Me.MnuWMT305_AddLineRS.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.MnuWMT305_AddLineRS.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuAddLineUpRS, Me.MnuAddLineDownRS, Me.MnuDelLineRS, Me.MnuAddValorRS, Me.MnuOrdenarCrescenteLIN_RS, Me.MnuOrdenarDecrescenteLIN_RS, Me.MnuOrdenarCrescenteLINO_RS, Me.MnuOrdenarDecrescenteLINO_RS})
        Me.MnuWMT305_AddLineRS.Name = "ContextMenuStrip_CopyPaste"
        Me.MnuWMT305_AddLineRS.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.MnuWMT305_AddLineRS.Size = New System.Drawing.Size(279, 180)
        '
        'MnuAddLineUpRS
        '
        Me.MnuAddLineUpRS.Name = "MnuAddLineUpRS"
        Me.MnuAddLineUpRS.Size = New System.Drawing.Size(278, 22)
        Me.MnuAddLineUpRS.Text = "Adicionar linha. Deslocar pra cima."
        Me.MnuAddLineUpRS.Visible = False
        '
        'MnuAddLineDownRS
        '
        Me.MnuAddLineDownRS.Name = "MnuAddLineDownRS"
        Me.MnuAddLineDownRS.Size = New System.Drawing.Size(278, 22)
        Me.MnuAddLineDownRS.Text = "Adicionar linha. Deslocar pra baixo."
        '
        'MnuDelLineRS
        '
        Me.MnuDelLineRS.Name = "MnuDelLineRS"
        Me.MnuDelLineRS.Size = New System.Drawing.Size(278, 22)
        Me.MnuDelLineRS.Text = "Apagar linha"
        '
        'MnuAddValorRS
        '
        Me.MnuAddValorRS.Name = "MnuAddValorRS"
        Me.MnuAddValorRS.Size = New System.Drawing.Size(278, 22)
        Me.MnuAddValorRS.Text = "Adicionar valor ATEN - Tabela Modbus"
        '
        'MnuOrdenarCrescenteLIN_RS
        '
        Me.MnuOrdenarCrescenteLIN_RS.Name = "MnuOrdenarCrescenteLIN_RS"
        Me.MnuOrdenarCrescenteLIN_RS.Size = New System.Drawing.Size(278, 22)
        Me.MnuOrdenarCrescenteLIN_RS.Text = "Ordenar crescente ATEN"
        Me.MnuOrdenarCrescenteLIN_RS.ToolTipText = "Ordenar crescente ATEN"
        '
        'MnuOrdenarDecrescenteLIN_RS
        '
        Me.MnuOrdenarDecrescenteLIN_RS.Name = "MnuOrdenarDecrescenteLIN_RS"
        Me.MnuOrdenarDecrescenteLIN_RS.Size = New System.Drawing.Size(278, 22)
        Me.MnuOrdenarDecrescenteLIN_RS.Text = "Ordenar decrescente ATEN"
        Me.MnuOrdenarDecrescenteLIN_RS.ToolTipText = "Ordenar decrescente ATEN"
        '
        'MnuOrdenarCrescenteLINO_RS
        '
        Me.MnuOrdenarCrescenteLINO_RS.Name = "MnuOrdenarCrescenteLINO_RS"
        Me.MnuOrdenarCrescenteLINO_RS.Size = New System.Drawing.Size(278, 22)
        Me.MnuOrdenarCrescenteLINO_RS.Text = "Ordenar crescente BRIX"
        Me.MnuOrdenarCrescenteLINO_RS.ToolTipText = "Ordenar crescente BRIX"
        '
        'MnuOrdenarDecrescenteLINO_RS
        '
        Me.MnuOrdenarDecrescenteLINO_RS.Name = "MnuOrdenarDecrescenteLINO_RS"
        Me.MnuOrdenarDecrescenteLINO_RS.Size = New System.Drawing.Size(278, 22)
        Me.MnuOrdenarDecrescenteLINO_RS.Text = "Ordenar decrescente BRIX"
        Me.MnuOrdenarDecrescenteLINO_RS.ToolTipText = "Ordenar decrescente BRIX"
        '
        'tooltipEntradaDigital
        '
        Me.tooltipEntradaDigital.AutoPopDelay = 15000
        Me.tooltipEntradaDigital.InitialDelay = 500
        Me.tooltipEntradaDigital.ReshowDelay = 100
        Me.tooltipEntradaDigital.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.tooltipEntradaDigital.ToolTipTitle = "Função Entrada Digital"
        '
        'tooltipRetrans
        '
        Me.tooltipRetrans.AutoPopDelay = 15000
        Me.tooltipRetrans.InitialDelay = 500
        Me.tooltipRetrans.ReshowDelay = 100
        Me.tooltipRetrans.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.tooltipRetrans.ToolTipTitle = "Função Segunda Retransmissão"
        '
        'bgwThread_Comm_Baixar_DataLogger
        '
        Me.bgwThread_Comm_Baixar_DataLogger.WorkerReportsProgress = True
        Me.bgwThread_Comm_Baixar_DataLogger.WorkerSupportsCancellation = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'picSLigaDatalogger
        '
        Me.picSLigaDatalogger.Location = New System.Drawing.Point(12, 20)
        Me.picSLigaDatalogger.Name = "picSLigaDatalogger"
        Me.picSLigaDatalogger.Size = New System.Drawing.Size(35, 30)
        Me.picSLigaDatalogger.TabIndex = 0
        Me.picSLigaDatalogger.TabStop = False
        '
        'picSatusFifo
        '
        Me.picSatusFifo.Location = New System.Drawing.Point(12, 20)
        Me.picSatusFifo.Name = "picSatusFifo"
        Me.picSatusFifo.Size = New System.Drawing.Size(35, 30)
        Me.picSatusFifo.TabIndex = 0
        Me.picSatusFifo.TabStop = False
        '
        'picStatusAutoLimpante
        '
        Me.picStatusAutoLimpante.Location = New System.Drawing.Point(9, 19)
        Me.picStatusAutoLimpante.Name = "picStatusAutoLimpante"
        Me.picStatusAutoLimpante.Size = New System.Drawing.Size(31, 29)
        Me.picStatusAutoLimpante.TabIndex = 4
        Me.picStatusAutoLimpante.TabStop = False
        '
        'picStatusSimRet
        '
        Me.picStatusSimRet.Location = New System.Drawing.Point(13, 82)
        Me.picStatusSimRet.Name = "picStatusSimRet"
        Me.picStatusSimRet.Size = New System.Drawing.Size(26, 24)
        Me.picStatusSimRet.TabIndex = 48
        Me.picStatusSimRet.TabStop = False
        '
        'lblNaoBiunivoca_DEF_RF1
        '
        Me.lblNaoBiunivoca_DEF_RF1.AutoSize = True
        Me.lblNaoBiunivoca_DEF_RF1.Location = New System.Drawing.Point(13, 291)
        Me.lblNaoBiunivoca_DEF_RF1.Name = "lblNaoBiunivoca_DEF_RF1"
        Me.lblNaoBiunivoca_DEF_RF1.Size = New System.Drawing.Size(130, 13)
        Me.lblNaoBiunivoca_DEF_RF1.TabIndex = 112
        Me.lblNaoBiunivoca_DEF_RF1.Text = "Correlação não biunívoca"
        '
        'frmWMT305_Config
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(899, 551)
        Me.Controls.Add(Me.tabWMT305)
        Me.Name = "frmWMT305_Config"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmWMT305_Config"
        Me.tabWMT305.ResumeLayout(False)
        Me.tabCalibration.ResumeLayout(False)
        Me.tabSelecionaCurvaRF.ResumeLayout(False)
        Me.tabConfigRF1.ResumeLayout(False)
        Me.tabLinPrm_RF1.ResumeLayout(False)
        Me.tabDefasagem_RF1.ResumeLayout(False)
        Me.tabDefasagem_RF1.PerformLayout()
        Me.GroupBox22.ResumeLayout(False)
        Me.GroupBox22.PerformLayout()
        Me.gbFatorMulDEFA.ResumeLayout(False)
        Me.gbFatorMulDEFA.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.dgViewLinDefasagem_RF1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabAtenuacao_RF1.ResumeLayout(False)
        Me.tabAtenuacao_RF1.PerformLayout()
        Me.GroupBox24.ResumeLayout(False)
        Me.GroupBox24.PerformLayout()
        Me.gbFatorMulATEN.ResumeLayout(False)
        Me.gbFatorMulATEN.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.dgViewAtenuacao_RF1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabConfigRF2.ResumeLayout(False)
        Me.tabLinPrm_RF2.ResumeLayout(False)
        Me.tabDefasagem_RF2.ResumeLayout(False)
        Me.tabDefasagem_RF2.PerformLayout()
        Me.GroupBox23.ResumeLayout(False)
        Me.GroupBox23.PerformLayout()
        Me.GroupBox20.ResumeLayout(False)
        Me.GroupBox20.PerformLayout()
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        CType(Me.dgViewLinDefasagem_RF2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabAtenuacao_RF2.ResumeLayout(False)
        Me.tabAtenuacao_RF2.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.GroupBox21.ResumeLayout(False)
        Me.GroupBox21.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.dgViewAtenuacao_RF2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabRetrans.ResumeLayout(False)
        Me.gbSimSaidaRetrans1.ResumeLayout(False)
        Me.gbSimSaidaRetrans1.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        CType(Me.trbRetValWMT, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbTipoRetransmissao2.ResumeLayout(False)
        Me.gbTipoRetransmissao2.PerformLayout()
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox15.PerformLayout()
        CType(Me.nUD_ValorDeSeguranca, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbTipoRetransmissao1.ResumeLayout(False)
        Me.gbTipoRetransmissao1.PerformLayout()
        CType(Me.nUDLowR1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUDHighR1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabAlarmSaida.ResumeLayout(False)
        Me.gbAlarmes.ResumeLayout(False)
        Me.gbAlarme2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.nUDAl2T2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowSetPoint2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUDAl2T1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowHisterese2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbAlarme1.ResumeLayout(False)
        Me.picAlarm.ResumeLayout(False)
        Me.picAlarm.PerformLayout()
        CType(Me.nUDAl1T2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowSetPoint1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUDAl1T1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDowHisterese1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabGeral.ResumeLayout(False)
        Me.gbdNumPtsBrix.ResumeLayout(False)
        Me.gbdNumPtsBrix.PerformLayout()
        CType(Me.nDUNumPtsFiltro, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbTempRef.ResumeLayout(False)
        Me.gbTempRef.PerformLayout()
        CType(Me.nUDTempRef, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbdThresholdFiltro.ResumeLayout(False)
        Me.gbdThresholdFiltro.PerformLayout()
        CType(Me.nDUThresholdFiltro, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbCoefTemp.ResumeLayout(False)
        Me.gbCoefTemp.PerformLayout()
        CType(Me.nUDCoefTemp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox8.ResumeLayout(False)
        Me.gbCompTempAutMan.ResumeLayout(False)
        Me.gbCompTempAutMan.PerformLayout()
        Me.GroupBox31.ResumeLayout(False)
        Me.GroupBox31.PerformLayout()
        Me.gbAntenaAr.ResumeLayout(False)
        CType(Me.nUDAntenasAr, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        Me.GroupBox19.ResumeLayout(False)
        Me.GroupBox19.PerformLayout()
        Me.gbTipoSinal.ResumeLayout(False)
        Me.gbTipoSinal.PerformLayout()
        Me.gbCtrlLin.ResumeLayout(False)
        Me.gbCtrlLin.PerformLayout()
        Me.gbEntradaDigital.ResumeLayout(False)
        Me.gbEntradaDigital.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox14.PerformLayout()
        CType(Me.nUDFiltroEntrada, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbTempUnidades.ResumeLayout(False)
        Me.gbTempUnidades.PerformLayout()
        Me.tabFrequencia.ResumeLayout(False)
        Me.tabFrequencia.PerformLayout()
        Me.gbConfigRF_Aten.ResumeLayout(False)
        Me.GroupBox33.ResumeLayout(False)
        Me.GroupBox33.PerformLayout()
        CType(Me.nUD_Aten_RF2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox34.ResumeLayout(False)
        Me.GroupBox34.PerformLayout()
        CType(Me.nUD_Aten_RF1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbConfigRF_Def.ResumeLayout(False)
        Me.GroupBox36.ResumeLayout(False)
        Me.GroupBox36.PerformLayout()
        CType(Me.nUD_Def_RF2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox37.ResumeLayout(False)
        Me.GroupBox37.PerformLayout()
        CType(Me.nUD_Def_RF1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUDTempoAquisi1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUDTempoAquisi2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbSenha.ResumeLayout(False)
        Me.gbSenha.PerformLayout()
        Me.gbConfigRF.ResumeLayout(False)
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        CType(Me.nUDFrequencia2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbAjusteCurvaRF1.ResumeLayout(False)
        Me.gbAjusteCurvaRF1.PerformLayout()
        CType(Me.nUDFrequencia1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabAutoLimpante.ResumeLayout(False)
        Me.gbAutoLimpante.ResumeLayout(False)
        Me.gbAutoLimpante.PerformLayout()
        Me.GroupBox17.ResumeLayout(False)
        Me.GroupBox17.PerformLayout()
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox16.PerformLayout()
        CType(Me.nUDCongelar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUDInjecao, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUDIntevalo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabProfibus.ResumeLayout(False)
        Me.gdbSerial.ResumeLayout(False)
        Me.gdbSerial.PerformLayout()
        CType(Me.nUDProfibusID, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        CType(Me.nUDEndProfibus, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabDataLogger.ResumeLayout(False)
        Me.GroupBox30.ResumeLayout(False)
        Me.GroupBox30.PerformLayout()
        Me.GroupBox28.ResumeLayout(False)
        Me.GroupBox28.PerformLayout()
        Me.GroupBox29.ResumeLayout(False)
        Me.GroupBox27.ResumeLayout(False)
        Me.GroupBox27.PerformLayout()
        CType(Me.nUDDataLoggerIntervalo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUD_QtdePacotes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gdbStatusLogR1.ResumeLayout(False)
        Me.gdbStatusLogR1.PerformLayout()
        Me.gbStatusR1.ResumeLayout(False)
        Me.GroupBox26.ResumeLayout(False)
        Me.GroupBox26.PerformLayout()
        CType(Me.errProvTextoIndicativo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MnuWMT305_AddLineXS.ResumeLayout(False)
        Me.MnuWMT305_AddLineRS.ResumeLayout(False)
        CType(Me.picSLigaDatalogger, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSatusFifo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picStatusAutoLimpante, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picStatusSimRet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
