Partial Class frmWMT305_Config
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmWMT305_Config))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.cmbTipoEqLinear_DEF.Location = New System.Drawing.Point(121, 30)
        Me.cmbTipoEqLinear_DEF.Name = "cmbTipoEqLinear_DEF"
        Me.cmbTipoEqLinear_DEF.Size = New System.Drawing.Size(72, 21)
        Me.cmbTipoEqLinear_DEF.TabIndex = 38
        Me.lblTipoLinDefRF1.AutoSize = True
        Me.lblTipoLinDefRF1.Location = New System.Drawing.Point(13, 34)
        Me.lblTipoLinDefRF1.Name = "lblTipoLinDefRF1"
        Me.lblTipoLinDefRF1.Size = New System.Drawing.Size(106, 13)
        Me.lblTipoLinDefRF1.TabIndex = 37
        Me.lblTipoLinDefRF1.Text = "Tipo de Linearização"
        Me.cmdEstatistica_DEF.Location = New System.Drawing.Point(50, 159)
        Me.cmdEstatistica_DEF.Name = "cmdEstatistica_DEF"
        Me.cmdEstatistica_DEF.Size = New System.Drawing.Size(99, 30)
        Me.cmdEstatistica_DEF.TabIndex = 111
        Me.cmdEstatistica_DEF.Text = "Estatística"
        Me.cmdEstatistica_DEF.UseVisualStyleBackColor = True
        Me.btnRegressaoDefasagem.Location = New System.Drawing.Point(50, 99)
        Me.btnRegressaoDefasagem.Name = "btnRegressaoDefasagem"
        Me.btnRegressaoDefasagem.Size = New System.Drawing.Size(99, 30)
        Me.btnRegressaoDefasagem.TabIndex = 36
        Me.btnRegressaoDefasagem.Text = "Calcular"
        Me.btnRegressaoDefasagem.UseVisualStyleBackColor = True
        Me.lblcoef_r2.AutoSize = True
        Me.lblcoef_r2.Location = New System.Drawing.Point(23, 60)
        Me.lblcoef_r2.Name = "lblcoef_r2"
        Me.lblcoef_r2.Size = New System.Drawing.Size(86, 13)
        Me.lblcoef_r2.TabIndex = 32
        Me.lblcoef_r2.Text = "Coeficiente R^2:"
        Me.txtCoefR2_Def.Location = New System.Drawing.Point(121, 58)
        Me.txtCoefR2_Def.Name = "txtCoefR2_Def"
        Me.txtCoefR2_Def.ReadOnly = True
        Me.txtCoefR2_Def.Size = New System.Drawing.Size(72, 20)
        Me.txtCoefR2_Def.TabIndex = 31
        Me.txtCoefR2_Def.Text = "0"
        '
        'cmdOrdenarDecrescenteLINO_DEF_RF1
        '
        Me.cmdOrdenarDecrescenteLINO_DEF_RF1.Image = CType(resources.GetObject("cmdOrdenarDecrescenteLINO_DEF_RF1.Image"), System.Drawing.Image)
        Me.cmdOrdenarDecrescenteLINO_DEF_RF1.Location = New System.Drawing.Point(258, 294)
        Me.cmdOrdenarDecrescenteLINO_DEF_RF1.Name = "cmdOrdenarDecrescenteLINO_DEF_RF1"
        Me.cmdOrdenarDecrescenteLINO_DEF_RF1.Size = New System.Drawing.Size(26, 30)
        Me.cmdOrdenarDecrescenteLINO_DEF_RF1.TabIndex = 21
        '
        'cmdOrdenarCrescenteLINO_DEF_RF1
        '
        Me.cmdOrdenarCrescenteLINO_DEF_RF1.Image = CType(resources.GetObject("cmdOrdenarCrescenteLINO_DEF_RF1.Image"), System.Drawing.Image)
        Me.cmdOrdenarCrescenteLINO_DEF_RF1.Location = New System.Drawing.Point(258, 258)
        Me.cmdOrdenarCrescenteLINO_DEF_RF1.Name = "cmdOrdenarCrescenteLINO_DEF_RF1"
        Me.cmdOrdenarCrescenteLINO_DEF_RF1.Size = New System.Drawing.Size(26, 30)
        Me.cmdOrdenarCrescenteLINO_DEF_RF1.TabIndex = 20
        '
        'cmdOrdenarDecrescenteLIN_DEF_RF1
        '
        Me.cmdOrdenarDecrescenteLIN_DEF_RF1.Image = CType(resources.GetObject("cmdOrdenarDecrescenteLIN_DEF_RF1.Image"), System.Drawing.Image)
        Me.cmdOrdenarDecrescenteLIN_DEF_RF1.Location = New System.Drawing.Point(258, 42)
        Me.cmdOrdenarDecrescenteLIN_DEF_RF1.Name = "cmdOrdenarDecrescenteLIN_DEF_RF1"
        Me.cmdOrdenarDecrescenteLIN_DEF_RF1.Size = New System.Drawing.Size(26, 30)
        Me.cmdOrdenarDecrescenteLIN_DEF_RF1.TabIndex = 19
        '
        'cmdAddValorDEF_RF1
        '
        Me.cmdAddValorDEF_RF1.Image = CType(resources.GetObject("cmdAddValorDEF_RF1.Image"), System.Drawing.Image)
        Me.cmdAddValorDEF_RF1.Location = New System.Drawing.Point(258, 222)
        Me.cmdAddValorDEF_RF1.Name = "cmdAddValorDEF_RF1"
        Me.cmdAddValorDEF_RF1.Size = New System.Drawing.Size(26, 30)
        Me.cmdAddValorDEF_RF1.TabIndex = 17
        '
        'cmdDelLineDEF_RF1
        '
        Me.cmdDelLineDEF_RF1.Image = CType(resources.GetObject("cmdDelLineDEF_RF1.Image"), System.Drawing.Image)
        Me.cmdDelLineDEF_RF1.Location = New System.Drawing.Point(258, 186)
        Me.cmdDelLineDEF_RF1.Name = "cmdDelLineDEF_RF1"
        Me.cmdDelLineDEF_RF1.Size = New System.Drawing.Size(26, 30)
        Me.cmdDelLineDEF_RF1.TabIndex = 16
        '
        'cmdOrdenarCrescenteLIN_DEF_RF1
        '
        Me.cmdOrdenarCrescenteLIN_DEF_RF1.Image = CType(resources.GetObject("cmdOrdenarCrescenteLIN_DEF_RF1.Image"), System.Drawing.Image)
        Me.cmdOrdenarCrescenteLIN_DEF_RF1.Location = New System.Drawing.Point(258, 6)
        Me.cmdOrdenarCrescenteLIN_DEF_RF1.Name = "cmdOrdenarCrescenteLIN_DEF_RF1"
        Me.cmdOrdenarCrescenteLIN_DEF_RF1.Size = New System.Drawing.Size(26, 30)
        Me.cmdOrdenarCrescenteLIN_DEF_RF1.TabIndex = 18
        '
        'cmdAddLineDownDEF_RF1
        '
        Me.cmdAddLineDownDEF_RF1.Image = CType(resources.GetObject("cmdAddLineDownDEF_RF1.Image"), System.Drawing.Image)
        Me.cmdAddLineDownDEF_RF1.Location = New System.Drawing.Point(258, 150)
        Me.cmdAddLineDownDEF_RF1.Name = "cmdAddLineDownDEF_RF1"
        Me.cmdAddLineDownDEF_RF1.Size = New System.Drawing.Size(26, 30)
        Me.cmdAddLineDownDEF_RF1.TabIndex = 15
        '
        'cmdDEF_MoveDownLine_RF1
        '
        Me.cmdDEF_MoveDownLine_RF1.Image = CType(resources.GetObject("cmdDEF_MoveDownLine_RF1.Image"), System.Drawing.Image)
        Me.cmdDEF_MoveDownLine_RF1.Location = New System.Drawing.Point(258, 114)
        Me.cmdDEF_MoveDownLine_RF1.Name = "cmdDEF_MoveDownLine_RF1"
        Me.cmdDEF_MoveDownLine_RF1.Size = New System.Drawing.Size(26, 30)
        Me.cmdDEF_MoveDownLine_RF1.TabIndex = 14
        Me.cmdDEF_MoveDownLine_RF1.UseVisualStyleBackColor = True
        '
        'cmdDEF_MoveUPLine_RF1
        '
        Me.cmdDEF_MoveUPLine_RF1.Image = CType(resources.GetObject("cmdDEF_MoveUPLine_RF1.Image"), System.Drawing.Image)
        Me.cmdDEF_MoveUPLine_RF1.Location = New System.Drawing.Point(258, 78)
        Me.cmdDEF_MoveUPLine_RF1.Name = "cmdDEF_MoveUPLine_RF1"
        Me.cmdDEF_MoveUPLine_RF1.Size = New System.Drawing.Size(26, 30)
        Me.cmdDEF_MoveUPLine_RF1.TabIndex = 13
        Me.cmdDEF_MoveUPLine_RF1.UseVisualStyleBackColor = True
        '
        'dgViewLinDefasagem_RF1
        '
        Me.dgViewLinDefasagem_RF1.AllowUserToAddRows = False
        Me.dgViewLinDefasagem_RF1.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.dgViewLinDefasagem_RF1.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgViewLinDefasagem_RF1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgViewLinDefasagem_RF1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colPontoDefRf1, Me.colDefaRF1, Me.colBrixDefaRF1})
        Me.dgViewLinDefasagem_RF1.Location = New System.Drawing.Point(6, 6)
        Me.dgViewLinDefasagem_RF1.MultiSelect = False
        Me.dgViewLinDefasagem_RF1.Name = "dgViewLinDefasagem_RF1"
        Me.dgViewLinDefasagem_RF1.RowHeadersWidth = 20
        Me.dgViewLinDefasagem_RF1.Size = New System.Drawing.Size(246, 318)
        Me.dgViewLinDefasagem_RF1.TabIndex = 0
        '
        'colPontoDefRf1
        '
        Me.colPontoDefRf1.HeaderText = "PONTO"
        Me.colPontoDefRf1.MinimumWidth = 6
        Me.colPontoDefRf1.Name = "colPontoDefRf1"
        Me.colPontoDefRf1.ReadOnly = True
        Me.colPontoDefRf1.Width = 50
        '
        'colDefaRF1
        '
        Me.colDefaRF1.HeaderText = "DEFASAGEM"
        Me.colDefaRF1.MinimumWidth = 6
        Me.colDefaRF1.Name = "colDefaRF1"
        Me.colDefaRF1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colDefaRF1.Width = 90
        '
        'colBrixDefaRF1
        '
        Me.colBrixDefaRF1.HeaderText = "BRIX"
        Me.colBrixDefaRF1.MinimumWidth = 6
        Me.colBrixDefaRF1.Name = "colBrixDefaRF1"
        Me.colBrixDefaRF1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colBrixDefaRF1.Width = 80
        '
        'tabAtenuacao_RF1
        '
        Me.tabAtenuacao_RF1.Controls.Add(Me.btnAjusteAtenuacao)
        Me.tabAtenuacao_RF1.Controls.Add(Me.lblEquacao_ATEN)
        Me.tabAtenuacao_RF1.Controls.Add(Me.lblcoef_e_Aten)
        Me.tabAtenuacao_RF1.Controls.Add(Me.txtCoef_d_Aten)
        Me.tabAtenuacao_RF1.Controls.Add(Me.lblcoef_d_Aten)
        Me.tabAtenuacao_RF1.Controls.Add(Me.txtCoef_a_Aten)
        Me.tabAtenuacao_RF1.Controls.Add(Me.lblcoef_a_Aten)
        Me.tabAtenuacao_RF1.Controls.Add(Me.txtCoef_e_Aten)
        Me.tabAtenuacao_RF1.Controls.Add(Me.lblCoef_C_Aten)
        Me.tabAtenuacao_RF1.Controls.Add(Me.txtCoef_b_Aten)
        Me.tabAtenuacao_RF1.Controls.Add(Me.lblCoef_B_Aten)
        Me.tabAtenuacao_RF1.Controls.Add(Me.txtCoef_c_Aten)
        Me.tabAtenuacao_RF1.Controls.Add(Me.Button12)
        Me.tabAtenuacao_RF1.Controls.Add(Me.GroupBox24)
        Me.tabAtenuacao_RF1.Controls.Add(Me.gbFatorMulATEN)
        Me.tabAtenuacao_RF1.Controls.Add(Me.ChartControl_Atenuacao)
        Me.tabAtenuacao_RF1.Controls.Add(Me.GroupBox4)
        Me.tabAtenuacao_RF1.Controls.Add(Me.cmdOrdenarDecrescenteLINO_ATEN_RF1)
        Me.tabAtenuacao_RF1.Controls.Add(Me.cmdOrdenarCrescenteLINO_ATEN_RF1)
        Me.tabAtenuacao_RF1.Controls.Add(Me.cmdOrdenarDecrescenteLIN_ATEN_RF1)
        Me.tabAtenuacao_RF1.Controls.Add(Me.cmdAddValorATEN_RF1)
        Me.tabAtenuacao_RF1.Controls.Add(Me.cmdOrdenarCrescenteLIN_ATEN_RF1)
        Me.tabAtenuacao_RF1.Controls.Add(Me.cmdDelLineATEN_RF1)
        Me.tabAtenuacao_RF1.Controls.Add(Me.cmdAddLineDownATEN_RF1)
        Me.tabAtenuacao_RF1.Controls.Add(Me.cmdATEN_MoveDownLine_RF1)
        Me.tabAtenuacao_RF1.Controls.Add(Me.cmdATEN_MoveUPLine_RF1)
        Me.tabAtenuacao_RF1.Controls.Add(Me.dgViewAtenuacao_RF1)
        Me.tabAtenuacao_RF1.Location = New System.Drawing.Point(4, 22)
        Me.tabAtenuacao_RF1.Name = "tabAtenuacao_RF1"
        Me.tabAtenuacao_RF1.Padding = New System.Windows.Forms.Padding(3)
        Me.tabAtenuacao_RF1.Size = New System.Drawing.Size(848, 450)
        Me.tabAtenuacao_RF1.TabIndex = 1
        Me.tabAtenuacao_RF1.Text = "Atenuação"
        Me.tabAtenuacao_RF1.UseVisualStyleBackColor = True
        '
        'btnAjusteAtenuacao
        '
        Me.btnAjusteAtenuacao.Location = New System.Drawing.Point(61, 64)
        Me.btnAjusteAtenuacao.Name = "btnAjusteAtenuacao"
        Me.btnAjusteAtenuacao.Size = New System.Drawing.Size(99, 30)
        Me.btnAjusteAtenuacao.TabIndex = 135
        Me.btnAjusteAtenuacao.Text = "Ajuste"
        Me.btnAjusteAtenuacao.UseVisualStyleBackColor = True
        Me.btnAjusteAtenuacao.Visible = False
        '
        'lblEquacao_ATEN
        '
        Me.lblEquacao_ATEN.AutoSize = True
        Me.lblEquacao_ATEN.Location = New System.Drawing.Point(35, 257)
        Me.lblEquacao_ATEN.Name = "lblEquacao_ATEN"
        Me.lblEquacao_ATEN.Size = New System.Drawing.Size(182, 13)
        Me.lblEquacao_ATEN.TabIndex = 134
        Me.lblEquacao_ATEN.Text = "Brix = ax^4 + bx^3 + cx^2 + dx^1 + e"
        Me.lblEquacao_ATEN.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblEquacao_ATEN.Visible = False
        '
        'lblcoef_e_Aten
        '
        Me.lblcoef_e_Aten.AutoSize = True
        Me.lblcoef_e_Aten.Location = New System.Drawing.Point(46, 228)
        Me.lblcoef_e_Aten.Name = "lblcoef_e_Aten"
        Me.lblcoef_e_Aten.Size = New System.Drawing.Size(72, 13)
        Me.lblcoef_e_Aten.TabIndex = 133
        Me.lblcoef_e_Aten.Text = "Coeficiente e:"
        Me.lblcoef_e_Aten.Visible = False
        '
        'txtCoef_d_Aten
        '
        Me.txtCoef_d_Aten.Location = New System.Drawing.Point(144, 199)
        Me.txtCoef_d_Aten.Name = "txtCoef_d_Aten"
        Me.txtCoef_d_Aten.ReadOnly = True
        Me.txtCoef_d_Aten.Size = New System.Drawing.Size(72, 20)
        Me.txtCoef_d_Aten.TabIndex = 130
        Me.txtCoef_d_Aten.Text = "0"
        Me.txtCoef_d_Aten.Visible = False
        '
        'lblcoef_d_Aten
        '
        Me.lblcoef_d_Aten.AutoSize = True
        Me.lblcoef_d_Aten.Location = New System.Drawing.Point(46, 202)
        Me.lblcoef_d_Aten.Name = "lblcoef_d_Aten"
        Me.lblcoef_d_Aten.Size = New System.Drawing.Size(72, 13)
        Me.lblcoef_d_Aten.TabIndex = 131
        Me.lblcoef_d_Aten.Text = "Coeficiente d:"
        Me.lblcoef_d_Aten.Visible = False
        '
        'txtCoef_a_Aten
        '
        Me.txtCoef_a_Aten.Location = New System.Drawing.Point(144, 121)
        Me.txtCoef_a_Aten.Name = "txtCoef_a_Aten"
        Me.txtCoef_a_Aten.ReadOnly = True
        Me.txtCoef_a_Aten.Size = New System.Drawing.Size(72, 20)
        Me.txtCoef_a_Aten.TabIndex = 124
        Me.txtCoef_a_Aten.Text = "0"
        Me.txtCoef_a_Aten.Visible = False
        '
        'lblcoef_a_Aten
        '
        Me.lblcoef_a_Aten.AutoSize = True
        Me.lblcoef_a_Aten.Location = New System.Drawing.Point(46, 121)
        Me.lblcoef_a_Aten.Name = "lblcoef_a_Aten"
        Me.lblcoef_a_Aten.Size = New System.Drawing.Size(72, 13)
        Me.lblcoef_a_Aten.TabIndex = 125
        Me.lblcoef_a_Aten.Text = "Coeficiente a:"
        Me.lblcoef_a_Aten.Visible = False
        '
        'txtCoef_e_Aten
        '
        Me.txtCoef_e_Aten.Location = New System.Drawing.Point(144, 225)
        Me.txtCoef_e_Aten.Name = "txtCoef_e_Aten"
        Me.txtCoef_e_Aten.ReadOnly = True
        Me.txtCoef_e_Aten.Size = New System.Drawing.Size(72, 20)
        Me.txtCoef_e_Aten.TabIndex = 132
        Me.txtCoef_e_Aten.Text = "0"
        Me.txtCoef_e_Aten.Visible = False
        '
        'lblCoef_C_Aten
        '
        Me.lblCoef_C_Aten.AutoSize = True
        Me.lblCoef_C_Aten.Location = New System.Drawing.Point(46, 173)
        Me.lblCoef_C_Aten.Name = "lblCoef_C_Aten"
        Me.lblCoef_C_Aten.Size = New System.Drawing.Size(72, 13)
        Me.lblCoef_C_Aten.TabIndex = 129
        Me.lblCoef_C_Aten.Text = "Coeficiente c:"
        Me.lblCoef_C_Aten.Visible = False
        '
        'txtCoef_b_Aten
        '
        Me.txtCoef_b_Aten.Location = New System.Drawing.Point(144, 147)
        Me.txtCoef_b_Aten.Name = "txtCoef_b_Aten"
        Me.txtCoef_b_Aten.ReadOnly = True
        Me.txtCoef_b_Aten.Size = New System.Drawing.Size(72, 20)
        Me.txtCoef_b_Aten.TabIndex = 126
        Me.txtCoef_b_Aten.Text = "0"
        Me.txtCoef_b_Aten.Visible = False
        '
        'lblCoef_B_Aten
        '
        Me.lblCoef_B_Aten.AutoSize = True
        Me.lblCoef_B_Aten.Location = New System.Drawing.Point(46, 147)
        Me.lblCoef_B_Aten.Name = "lblCoef_B_Aten"
        Me.lblCoef_B_Aten.Size = New System.Drawing.Size(72, 13)
        Me.lblCoef_B_Aten.TabIndex = 127
        Me.lblCoef_B_Aten.Text = "Coeficiente b:"
        Me.lblCoef_B_Aten.Visible = False
        '
        'txtCoef_c_Aten
        '
        Me.txtCoef_c_Aten.Location = New System.Drawing.Point(144, 173)
        Me.txtCoef_c_Aten.Name = "txtCoef_c_Aten"
        Me.txtCoef_c_Aten.ReadOnly = True
        Me.txtCoef_c_Aten.Size = New System.Drawing.Size(72, 20)
        Me.txtCoef_c_Aten.TabIndex = 128
        Me.txtCoef_c_Aten.Text = "0"
        Me.txtCoef_c_Aten.Visible = False
        '
        'Button12
        '
        Me.Button12.Location = New System.Drawing.Point(712, 372)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(99, 30)
        Me.Button12.TabIndex = 123
        Me.Button12.Text = "Fechar"
        Me.Button12.UseVisualStyleBackColor = True
        '
        'GroupBox24
        '
        Me.GroupBox24.Controls.Add(Me.txtMonitCurva_ATEN_RF1)
        Me.GroupBox24.Controls.Add(Me.Label70)
        Me.GroupBox24.Controls.Add(Me.txtMonitSinal_ATEN_RF1)
        Me.GroupBox24.Controls.Add(Me.Label71)
        Me.GroupBox24.Controls.Add(Me.txtTempAmb_ATEN_RF1)
        Me.GroupBox24.Controls.Add(Me.Label53)
        Me.GroupBox24.Controls.Add(Me.txtMonitor_ATEN_RF1)
        Me.GroupBox24.Controls.Add(Me.Label54)
        Me.GroupBox24.Controls.Add(Me.txtATEN_Comp_RF1)
        Me.GroupBox24.Controls.Add(Me.Label56)
        Me.GroupBox24.Controls.Add(Me.txtATEN_BRIX_RF1)
        Me.GroupBox24.Controls.Add(Me.Label57)
        Me.GroupBox24.Location = New System.Drawing.Point(258, 339)
        Me.GroupBox24.Name = "GroupBox24"
        Me.GroupBox24.Size = New System.Drawing.Size(400, 96)
        Me.GroupBox24.TabIndex = 122
        Me.GroupBox24.TabStop = False
        Me.GroupBox24.Text = "Monitoração"
        '
        'txtMonitCurva_ATEN_RF1
        '
        Me.txtMonitCurva_ATEN_RF1.Location = New System.Drawing.Point(331, 57)
        Me.txtMonitCurva_ATEN_RF1.Name = "txtMonitCurva_ATEN_RF1"
        Me.txtMonitCurva_ATEN_RF1.ReadOnly = True
        Me.txtMonitCurva_ATEN_RF1.Size = New System.Drawing.Size(50, 20)
        Me.txtMonitCurva_ATEN_RF1.TabIndex = 54
        Me.txtMonitCurva_ATEN_RF1.Text = "0"
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Location = New System.Drawing.Point(283, 57)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(38, 13)
        Me.Label70.TabIndex = 53
        Me.Label70.Text = "Curva:"
        '
        'txtMonitSinal_ATEN_RF1
        '
        Me.txtMonitSinal_ATEN_RF1.Location = New System.Drawing.Point(331, 25)
        Me.txtMonitSinal_ATEN_RF1.Name = "txtMonitSinal_ATEN_RF1"
        Me.txtMonitSinal_ATEN_RF1.ReadOnly = True
        Me.txtMonitSinal_ATEN_RF1.Size = New System.Drawing.Size(50, 20)
        Me.txtMonitSinal_ATEN_RF1.TabIndex = 52
        Me.txtMonitSinal_ATEN_RF1.Text = "0"
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Location = New System.Drawing.Point(283, 25)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(33, 13)
        Me.Label71.TabIndex = 51
        Me.Label71.Text = "Sinal:"
        '
        'txtTempAmb_ATEN_RF1
        '
        Me.txtTempAmb_ATEN_RF1.Location = New System.Drawing.Point(218, 57)
        Me.txtTempAmb_ATEN_RF1.Name = "txtTempAmb_ATEN_RF1"
        Me.txtTempAmb_ATEN_RF1.ReadOnly = True
        Me.txtTempAmb_ATEN_RF1.Size = New System.Drawing.Size(52, 20)
        Me.txtTempAmb_ATEN_RF1.TabIndex = 46
        Me.txtTempAmb_ATEN_RF1.Text = "0"
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(145, 57)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(67, 13)
        Me.Label53.TabIndex = 45
        Me.Label53.Text = "Temperatura"
        '
        'txtMonitor_ATEN_RF1
        '
        Me.txtMonitor_ATEN_RF1.Location = New System.Drawing.Point(218, 25)
        Me.txtMonitor_ATEN_RF1.Name = "txtMonitor_ATEN_RF1"
        Me.txtMonitor_ATEN_RF1.ReadOnly = True
        Me.txtMonitor_ATEN_RF1.Size = New System.Drawing.Size(52, 20)
        Me.txtMonitor_ATEN_RF1.TabIndex = 44
        Me.txtMonitor_ATEN_RF1.Text = "0"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(145, 25)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(59, 13)
        Me.Label54.TabIndex = 43
        Me.Label54.Text = "Atenuação"
        '
        'txtATEN_Comp_RF1
        '
        Me.txtATEN_Comp_RF1.Location = New System.Drawing.Point(82, 54)
        Me.txtATEN_Comp_RF1.Name = "txtATEN_Comp_RF1"
        Me.txtATEN_Comp_RF1.ReadOnly = True
        Me.txtATEN_Comp_RF1.Size = New System.Drawing.Size(52, 20)
        Me.txtATEN_Comp_RF1.TabIndex = 42
        Me.txtATEN_Comp_RF1.Text = "0"
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(6, 57)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(69, 13)
        Me.Label56.TabIndex = 41
        Me.Label56.Text = "Compensado"
        '
        'txtATEN_BRIX_RF1
        '
        Me.txtATEN_BRIX_RF1.Location = New System.Drawing.Point(82, 23)
        Me.txtATEN_BRIX_RF1.Name = "txtATEN_BRIX_RF1"
        Me.txtATEN_BRIX_RF1.ReadOnly = True
        Me.txtATEN_BRIX_RF1.Size = New System.Drawing.Size(52, 20)
        Me.txtATEN_BRIX_RF1.TabIndex = 40
        Me.txtATEN_BRIX_RF1.Text = "0"
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(6, 23)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(32, 13)
        Me.Label57.TabIndex = 0
        Me.Label57.Text = "BRIX"
        '
        'gbFatorMulATEN
        '
        Me.gbFatorMulATEN.Controls.Add(Me.radioFatorSubRS)
        Me.gbFatorMulATEN.Controls.Add(Me.radioFatorAdiRS)
        Me.gbFatorMulATEN.Controls.Add(Me.cmdFatorMulRS)
        Me.gbFatorMulATEN.Controls.Add(Me.txtFatorMulRS)
        Me.gbFatorMulATEN.Controls.Add(Me.Label8)
        Me.gbFatorMulATEN.Location = New System.Drawing.Point(6, 339)
        Me.gbFatorMulATEN.Name = "gbFatorMulATEN"
        Me.gbFatorMulATEN.Size = New System.Drawing.Size(220, 96)
        Me.gbFatorMulATEN.TabIndex = 113
        Me.gbFatorMulATEN.TabStop = False
        Me.gbFatorMulATEN.Text = "ATENUAÇÃO"
        '
        'radioFatorSubRS
        '
        Me.radioFatorSubRS.AutoSize = True
        Me.radioFatorSubRS.Location = New System.Drawing.Point(130, 55)
        Me.radioFatorSubRS.Name = "radioFatorSubRS"
        Me.radioFatorSubRS.Size = New System.Drawing.Size(74, 17)
        Me.radioFatorSubRS.TabIndex = 7
        Me.radioFatorSubRS.Text = "Subtração"
        Me.radioFatorSubRS.UseVisualStyleBackColor = True
        '
        'radioFatorAdiRS
        '
        Me.radioFatorAdiRS.AutoSize = True
        Me.radioFatorAdiRS.Checked = True
        Me.radioFatorAdiRS.Location = New System.Drawing.Point(130, 21)
        Me.radioFatorAdiRS.Name = "radioFatorAdiRS"
        Me.radioFatorAdiRS.Size = New System.Drawing.Size(58, 17)
        Me.radioFatorAdiRS.TabIndex = 6
        Me.radioFatorAdiRS.TabStop = True
        Me.radioFatorAdiRS.Text = "Adição"
        Me.radioFatorAdiRS.UseVisualStyleBackColor = True
        '
        'cmdFatorMulRS
        '
        Me.cmdFatorMulRS.Location = New System.Drawing.Point(55, 52)
        Me.cmdFatorMulRS.Name = "cmdFatorMulRS"
        Me.cmdFatorMulRS.Size = New System.Drawing.Size(56, 23)
        Me.cmdFatorMulRS.TabIndex = 2
        Me.cmdFatorMulRS.Text = "Aplicar"
        Me.cmdFatorMulRS.UseVisualStyleBackColor = True
        '
        'txtFatorMulRS
        '
        Me.txtFatorMulRS.Location = New System.Drawing.Point(55, 20)
        Me.txtFatorMulRS.Name = "txtFatorMulRS"
        Me.txtFatorMulRS.Size = New System.Drawing.Size(56, 20)
        Me.txtFatorMulRS.TabIndex = 1
        Me.txtFatorMulRS.Text = "1"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(6, 23)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(32, 13)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "BRIX"
        '
        'ChartControl_Atenuacao
        '
        Me.ChartControl_Atenuacao.AutoRefresh = False
        Me.ChartControl_Atenuacao.BackColor = System.Drawing.SystemColors.Control
        Me.ChartControl_Atenuacao.InputKeys = New System.Windows.Forms.Keys(-1) {}
        Me.ChartControl_Atenuacao.Location = New System.Drawing.Point(502, 9)
        Me.ChartControl_Atenuacao.Name = "ChartControl_Atenuacao"
        Me.ChartControl_Atenuacao.Size = New System.Drawing.Size(343, 318)
        Me.ChartControl_Atenuacao.State = CType(resources.GetObject("ChartControl_Atenuacao.State"), Nevron.Chart.WinForm.NState)
        Me.ChartControl_Atenuacao.TabIndex = 112
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.cmdEstat_RF1_ATEN)
        Me.GroupBox4.Controls.Add(Me.cmdSalvarRegressaoATEN)
        Me.GroupBox4.Controls.Add(Me.cmbTipoEqLinear_ATEN)
        Me.GroupBox4.Controls.Add(Me.Label1)
        Me.GroupBox4.Controls.Add(Me.btnRegressaoAtenuacao)
        Me.GroupBox4.Controls.Add(Me.txtCoefR2_Aten)
        Me.GroupBox4.Controls.Add(Me.lblcoef_r2_Aten)
        Me.GroupBox4.Location = New System.Drawing.Point(290, 6)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(210, 321)
        Me.GroupBox4.TabIndex = 111
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Regressão"
        '
        'cmdEstat_RF1_ATEN
        '
        Me.cmdEstat_RF1_ATEN.Location = New System.Drawing.Point(50, 159)
        Me.cmdEstat_RF1_ATEN.Name = "cmdEstat_RF1_ATEN"
        Me.cmdEstat_RF1_ATEN.Size = New System.Drawing.Size(99, 30)
        Me.cmdEstat_RF1_ATEN.TabIndex = 115
        Me.cmdEstat_RF1_ATEN.Text = "Estatística"
        Me.cmdEstat_RF1_ATEN.UseVisualStyleBackColor = True
        '
        'cmdSalvarRegressaoATEN
        '
        Me.cmdSalvarRegressaoATEN.Location = New System.Drawing.Point(50, 219)
        Me.cmdSalvarRegressaoATEN.Name = "cmdSalvarRegressaoATEN"
        Me.cmdSalvarRegressaoATEN.Size = New System.Drawing.Size(99, 30)
        Me.cmdSalvarRegressaoATEN.TabIndex = 110
        Me.cmdSalvarRegressaoATEN.Text = "Salvar"
        Me.cmdSalvarRegressaoATEN.UseVisualStyleBackColor = True
        '
        'cmbTipoEqLinear_ATEN
        '
        Me.cmbTipoEqLinear_ATEN.FormattingEnabled = True
        Me.cmbTipoEqLinear_ATEN.Items.AddRange(New Object() {"Ordem 1", "Ordem 2", "Ordem 3", "Ordem 4"})
        Me.cmbTipoEqLinear_ATEN.Location = New System.Drawing.Point(121, 30)
        Me.cmbTipoEqLinear_ATEN.Name = "cmbTipoEqLinear_ATEN"
        Me.cmbTipoEqLinear_ATEN.Size = New System.Drawing.Size(72, 21)
        Me.cmbTipoEqLinear_ATEN.TabIndex = 109
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(13, 34)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(106, 13)
        Me.Label1.TabIndex = 108
        Me.Label1.Text = "Tipo de Linearização"
        '
        'btnRegressaoAtenuacao
        '
        Me.btnRegressaoAtenuacao.Location = New System.Drawing.Point(50, 99)
        Me.btnRegressaoAtenuacao.Name = "btnRegressaoAtenuacao"
        Me.btnRegressaoAtenuacao.Size = New System.Drawing.Size(99, 30)
        Me.btnRegressaoAtenuacao.TabIndex = 36
        Me.btnRegressaoAtenuacao.Text = "Calcular"
        Me.btnRegressaoAtenuacao.UseVisualStyleBackColor = True
        '
        'txtCoefR2_Aten
        '
        Me.txtCoefR2_Aten.Location = New System.Drawing.Point(121, 58)
        Me.txtCoefR2_Aten.Name = "txtCoefR2_Aten"
        Me.txtCoefR2_Aten.ReadOnly = True
        Me.txtCoefR2_Aten.Size = New System.Drawing.Size(72, 20)
        Me.txtCoefR2_Aten.TabIndex = 31
        Me.txtCoefR2_Aten.Text = "0"
        '
        'lblcoef_r2_Aten
        '
        Me.lblcoef_r2_Aten.AutoSize = True
        Me.lblcoef_r2_Aten.Location = New System.Drawing.Point(23, 60)
        Me.lblcoef_r2_Aten.Name = "lblcoef_r2_Aten"
        Me.lblcoef_r2_Aten.Size = New System.Drawing.Size(86, 13)
        Me.lblcoef_r2_Aten.TabIndex = 32
        Me.lblcoef_r2_Aten.Text = "Coeficiente R^2:"
        '
        'cmdOrdenarDecrescenteLINO_ATEN_RF1
        '
        Me.cmdOrdenarDecrescenteLINO_ATEN_RF1.Image = CType(resources.GetObject("cmdOrdenarDecrescenteLINO_ATEN_RF1.Image"), System.Drawing.Image)
        Me.cmdOrdenarDecrescenteLINO_ATEN_RF1.Location = New System.Drawing.Point(258, 294)
        Me.cmdOrdenarDecrescenteLINO_ATEN_RF1.Name = "cmdOrdenarDecrescenteLINO_ATEN_RF1"
        Me.cmdOrdenarDecrescenteLINO_ATEN_RF1.Size = New System.Drawing.Size(26, 30)
        Me.cmdOrdenarDecrescenteLINO_ATEN_RF1.TabIndex = 26
        '
        'cmdOrdenarCrescenteLINO_ATEN_RF1
        '
        Me.cmdOrdenarCrescenteLINO_ATEN_RF1.Image = CType(resources.GetObject("cmdOrdenarCrescenteLINO_ATEN_RF1.Image"), System.Drawing.Image)
        Me.cmdOrdenarCrescenteLINO_ATEN_RF1.Location = New System.Drawing.Point(258, 258)
        Me.cmdOrdenarCrescenteLINO_ATEN_RF1.Name = "cmdOrdenarCrescenteLINO_ATEN_RF1"
        Me.cmdOrdenarCrescenteLINO_ATEN_RF1.Size = New System.Drawing.Size(26, 30)
        Me.cmdOrdenarCrescenteLINO_ATEN_RF1.TabIndex = 25
        '
        'cmdOrdenarDecrescenteLIN_ATEN_RF1
        '
        Me.cmdOrdenarDecrescenteLIN_ATEN_RF1.Image = CType(resources.GetObject("cmdOrdenarDecrescenteLIN_ATEN_RF1.Image"), System.Drawing.Image)
        Me.cmdOrdenarDecrescenteLIN_ATEN_RF1.Location = New System.Drawing.Point(258, 42)
        Me.cmdOrdenarDecrescenteLIN_ATEN_RF1.Name = "cmdOrdenarDecrescenteLIN_ATEN_RF1"
        Me.cmdOrdenarDecrescenteLIN_ATEN_RF1.Size = New System.Drawing.Size(26, 30)
        Me.cmdOrdenarDecrescenteLIN_ATEN_RF1.TabIndex = 24
        '
        'cmdAddValorATEN_RF1
        '
        Me.cmdAddValorATEN_RF1.Image = CType(resources.GetObject("cmdAddValorATEN_RF1.Image"), System.Drawing.Image)
        Me.cmdAddValorATEN_RF1.Location = New System.Drawing.Point(258, 222)
        Me.cmdAddValorATEN_RF1.Name = "cmdAddValorATEN_RF1"
        Me.cmdAddValorATEN_RF1.Size = New System.Drawing.Size(26, 30)
        Me.cmdAddValorATEN_RF1.TabIndex = 22
        '
        'cmdOrdenarCrescenteLIN_ATEN_RF1
        '
        Me.cmdOrdenarCrescenteLIN_ATEN_RF1.Image = CType(resources.GetObject("cmdOrdenarCrescenteLIN_ATEN_RF1.Image"), System.Drawing.Image)
        Me.cmdOrdenarCrescenteLIN_ATEN_RF1.Location = New System.Drawing.Point(258, 6)
        Me.cmdOrdenarCrescenteLIN_ATEN_RF1.Name = "cmdOrdenarCrescenteLIN_ATEN_RF1"
        Me.cmdOrdenarCrescenteLIN_ATEN_RF1.Size = New System.Drawing.Size(26, 30)
        Me.cmdOrdenarCrescenteLIN_ATEN_RF1.TabIndex = 23
        '
        'cmdDelLineATEN_RF1
        '
        Me.cmdDelLineATEN_RF1.Image = CType(resources.GetObject("cmdDelLineATEN_RF1.Image"), System.Drawing.Image)
        Me.cmdDelLineATEN_RF1.Location = New System.Drawing.Point(258, 186)
        Me.cmdDelLineATEN_RF1.Name = "cmdDelLineATEN_RF1"
        Me.cmdDelLineATEN_RF1.Size = New System.Drawing.Size(26, 30)
        Me.cmdDelLineATEN_RF1.TabIndex = 21
        '
        'cmdAddLineDownATEN_RF1
        '
        Me.cmdAddLineDownATEN_RF1.Image = CType(resources.GetObject("cmdAddLineDownATEN_RF1.Image"), System.Drawing.Image)
        Me.cmdAddLineDownATEN_RF1.Location = New System.Drawing.Point(258, 150)
        Me.cmdAddLineDownATEN_RF1.Name = "cmdAddLineDownATEN_RF1"
        Me.cmdAddLineDownATEN_RF1.Size = New System.Drawing.Size(26, 30)
        Me.cmdAddLineDownATEN_RF1.TabIndex = 20
        '
        'cmdATEN_MoveDownLine_RF1
        '
        Me.cmdATEN_MoveDownLine_RF1.Image = CType(resources.GetObject("cmdATEN_MoveDownLine_RF1.Image"), System.Drawing.Image)
        Me.cmdATEN_MoveDownLine_RF1.Location = New System.Drawing.Point(258, 114)
        Me.cmdATEN_MoveDownLine_RF1.Name = "cmdATEN_MoveDownLine_RF1"
        Me.cmdATEN_MoveDownLine_RF1.Size = New System.Drawing.Size(26, 30)
        Me.cmdATEN_MoveDownLine_RF1.TabIndex = 19
        Me.cmdATEN_MoveDownLine_RF1.UseVisualStyleBackColor = True
        '
        'cmdATEN_MoveUPLine_RF1
        '
        Me.cmdATEN_MoveUPLine_RF1.Image = CType(resources.GetObject("cmdATEN_MoveUPLine_RF1.Image"), System.Drawing.Image)
        Me.cmdATEN_MoveUPLine_RF1.Location = New System.Drawing.Point(258, 78)
        Me.cmdATEN_MoveUPLine_RF1.Name = "cmdATEN_MoveUPLine_RF1"
        Me.cmdATEN_MoveUPLine_RF1.Size = New System.Drawing.Size(26, 30)
        Me.cmdATEN_MoveUPLine_RF1.TabIndex = 18
        Me.cmdATEN_MoveUPLine_RF1.UseVisualStyleBackColor = True
        '
        'dgViewAtenuacao_RF1
        '
        Me.dgViewAtenuacao_RF1.AllowUserToAddRows = False
        Me.dgViewAtenuacao_RF1.AllowUserToDeleteRows = False
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.dgViewAtenuacao_RF1.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle2
        Me.dgViewAtenuacao_RF1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgViewAtenuacao_RF1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colPontoAtenRF1, Me.colAtenRF1, Me.colBrixAtenRF1})
        Me.dgViewAtenuacao_RF1.Location = New System.Drawing.Point(6, 6)
        Me.dgViewAtenuacao_RF1.Name = "dgViewAtenuacao_RF1"
        Me.dgViewAtenuacao_RF1.RowHeadersWidth = 20
        Me.dgViewAtenuacao_RF1.Size = New System.Drawing.Size(246, 318)
        Me.dgViewAtenuacao_RF1.TabIndex = 0
        '
        'colPontoAtenRF1
        '
        Me.colPontoAtenRF1.HeaderText = "PONTO"
        Me.colPontoAtenRF1.MinimumWidth = 6
        Me.colPontoAtenRF1.Name = "colPontoAtenRF1"
        Me.colPontoAtenRF1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colPontoAtenRF1.Width = 50
        '
        'colAtenRF1
        '
        Me.colAtenRF1.HeaderText = "ATENUAÇÃO"
        Me.colAtenRF1.MinimumWidth = 6
        Me.colAtenRF1.Name = "colAtenRF1"
        Me.colAtenRF1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colAtenRF1.Width = 90
        '
        'colBrixAtenRF1
        '
        Me.colBrixAtenRF1.HeaderText = "BRIX"
        Me.colBrixAtenRF1.MinimumWidth = 6
        Me.colBrixAtenRF1.Name = "colBrixAtenRF1"
        Me.colBrixAtenRF1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colBrixAtenRF1.Width = 80
        '
        'tabConfigRF2
        '
        Me.tabConfigRF2.Controls.Add(Me.tabLinPrm_RF2)
        Me.tabConfigRF2.Location = New System.Drawing.Point(4, 22)
        Me.tabConfigRF2.Name = "tabConfigRF2"
        Me.tabConfigRF2.Padding = New System.Windows.Forms.Padding(3)
        Me.tabConfigRF2.Size = New System.Drawing.Size(867, 484)
        Me.tabConfigRF2.TabIndex = 1
        Me.tabConfigRF2.Text = "Curva RF2"
        Me.tabConfigRF2.UseVisualStyleBackColor = True
        '
        'tabLinPrm_RF2
        '
        Me.tabLinPrm_RF2.Controls.Add(Me.tabDefasagem_RF2)
        Me.tabLinPrm_RF2.Controls.Add(Me.tabAtenuacao_RF2)
        Me.tabLinPrm_RF2.Location = New System.Drawing.Point(6, 3)
        Me.tabLinPrm_RF2.Name = "tabLinPrm_RF2"
        Me.tabLinPrm_RF2.SelectedIndex = 0
        Me.tabLinPrm_RF2.Size = New System.Drawing.Size(856, 476)
        Me.tabLinPrm_RF2.TabIndex = 0
        '
        'tabDefasagem_RF2
        '
        Me.tabDefasagem_RF2.Controls.Add(Me.btnAjusteDefasagem_RF2)
        Me.tabDefasagem_RF2.Controls.Add(Me.Label15)
        Me.tabDefasagem_RF2.Controls.Add(Me.Label28)
        Me.tabDefasagem_RF2.Controls.Add(Me.txtCoef_d_Def_RF2)
        Me.tabDefasagem_RF2.Controls.Add(Me.Label29)
        Me.tabDefasagem_RF2.Controls.Add(Me.txtCoef_a_Def_RF2)
        Me.tabDefasagem_RF2.Controls.Add(Me.Label31)
        Me.tabDefasagem_RF2.Controls.Add(Me.txtCoef_e_Def_RF2)
        Me.tabDefasagem_RF2.Controls.Add(Me.Label33)
        Me.tabDefasagem_RF2.Controls.Add(Me.txtCoef_c_Def_RF2)
        Me.tabDefasagem_RF2.Controls.Add(Me.txtCoef_b_Def_RF2)
        Me.tabDefasagem_RF2.Controls.Add(Me.Label34)
        Me.tabDefasagem_RF2.Controls.Add(Me.GroupBox23)
        Me.tabDefasagem_RF2.Controls.Add(Me.Button13)
        Me.tabDefasagem_RF2.Controls.Add(Me.GroupBox20)
        Me.tabDefasagem_RF2.Controls.Add(Me.ChartControl_Defasagem_RF2)
        Me.tabDefasagem_RF2.Controls.Add(Me.GroupBox13)
        Me.tabDefasagem_RF2.Controls.Add(Me.cmdOrdenarDecrescenteLINO_DEF_RF2)
        Me.tabDefasagem_RF2.Controls.Add(Me.cmdOrdenarCrescenteLINO_DEF_RF2)
        Me.tabDefasagem_RF2.Controls.Add(Me.cmdOrdenarDecrescenteLIN_DEF_RF2)
        Me.tabDefasagem_RF2.Controls.Add(Me.cmdAddValorDEF_RF2)
        Me.tabDefasagem_RF2.Controls.Add(Me.cmdDelLineDEF_RF2)
        Me.tabDefasagem_RF2.Controls.Add(Me.cmdOrdenarCrescenteLIN_DEF_RF2)
        Me.tabDefasagem_RF2.Controls.Add(Me.cmdAddLineDownDEF_RF2)
        Me.tabDefasagem_RF2.Controls.Add(Me.cmdDEF_MoveDownLine_RF2)
        Me.tabDefasagem_RF2.Controls.Add(Me.cmdDEF_MoveUPLine_RF2)
        Me.tabDefasagem_RF2.Controls.Add(Me.dgViewLinDefasagem_RF2)
        Me.tabDefasagem_RF2.Location = New System.Drawing.Point(4, 22)
        Me.tabDefasagem_RF2.Name = "tabDefasagem_RF2"
        Me.tabDefasagem_RF2.Padding = New System.Windows.Forms.Padding(3)
        Me.tabDefasagem_RF2.Size = New System.Drawing.Size(848, 450)
        Me.tabDefasagem_RF2.TabIndex = 0
        Me.tabDefasagem_RF2.Text = "Defasagem"
        Me.tabDefasagem_RF2.UseVisualStyleBackColor = True
        '
        'btnAjusteDefasagem_RF2
        '
        Me.btnAjusteDefasagem_RF2.Location = New System.Drawing.Point(26, 254)
        Me.btnAjusteDefasagem_RF2.Name = "btnAjusteDefasagem_RF2"
        Me.btnAjusteDefasagem_RF2.Size = New System.Drawing.Size(99, 30)
        Me.btnAjusteDefasagem_RF2.TabIndex = 135
        Me.btnAjusteDefasagem_RF2.Text = "Ajuste"
        Me.btnAjusteDefasagem_RF2.UseVisualStyleBackColor = True
        Me.btnAjusteDefasagem_RF2.Visible = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(34, 203)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(182, 13)
        Me.Label15.TabIndex = 134
        Me.Label15.Text = "Brix = ax^4 + bx^3 + cx^2 + dx^1 + e"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label15.Visible = False
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(45, 174)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(72, 13)
        Me.Label28.TabIndex = 133
        Me.Label28.Text = "Coeficiente e:"
        Me.Label28.Visible = False
        '
        'txtCoef_d_Def_RF2
        '
        Me.txtCoef_d_Def_RF2.Location = New System.Drawing.Point(143, 145)
        Me.txtCoef_d_Def_RF2.Name = "txtCoef_d_Def_RF2"
        Me.txtCoef_d_Def_RF2.ReadOnly = True
        Me.txtCoef_d_Def_RF2.Size = New System.Drawing.Size(72, 20)
        Me.txtCoef_d_Def_RF2.TabIndex = 130
        Me.txtCoef_d_Def_RF2.Text = "0"
        Me.txtCoef_d_Def_RF2.Visible = False
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(45, 148)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(72, 13)
        Me.Label29.TabIndex = 131
        Me.Label29.Text = "Coeficiente d:"
        Me.Label29.Visible = False
        '
        'txtCoef_a_Def_RF2
        '
        Me.txtCoef_a_Def_RF2.Location = New System.Drawing.Point(143, 67)
        Me.txtCoef_a_Def_RF2.Name = "txtCoef_a_Def_RF2"
        Me.txtCoef_a_Def_RF2.ReadOnly = True
        Me.txtCoef_a_Def_RF2.Size = New System.Drawing.Size(72, 20)
        Me.txtCoef_a_Def_RF2.TabIndex = 124
        Me.txtCoef_a_Def_RF2.Text = "0"
        Me.txtCoef_a_Def_RF2.Visible = False
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(45, 67)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(72, 13)
        Me.Label31.TabIndex = 125
        Me.Label31.Text = "Coeficiente a:"
        Me.Label31.Visible = False
        '
        'txtCoef_e_Def_RF2
        '
        Me.txtCoef_e_Def_RF2.Location = New System.Drawing.Point(143, 171)
        Me.txtCoef_e_Def_RF2.Name = "txtCoef_e_Def_RF2"
        Me.txtCoef_e_Def_RF2.ReadOnly = True
        Me.txtCoef_e_Def_RF2.Size = New System.Drawing.Size(72, 20)
        Me.txtCoef_e_Def_RF2.TabIndex = 132
        Me.txtCoef_e_Def_RF2.Text = "0"
        Me.txtCoef_e_Def_RF2.Visible = False
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(45, 93)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(72, 13)
        Me.Label33.TabIndex = 127
        Me.Label33.Text = "Coeficiente b:"
        Me.Label33.Visible = False
        '
        'txtCoef_c_Def_RF2
        '
        Me.txtCoef_c_Def_RF2.Location = New System.Drawing.Point(143, 119)
        Me.txtCoef_c_Def_RF2.Name = "txtCoef_c_Def_RF2"
        Me.txtCoef_c_Def_RF2.ReadOnly = True
        Me.txtCoef_c_Def_RF2.Size = New System.Drawing.Size(72, 20)
        Me.txtCoef_c_Def_RF2.TabIndex = 128
        Me.txtCoef_c_Def_RF2.Text = "0"
        Me.txtCoef_c_Def_RF2.Visible = False
        '
        'txtCoef_b_Def_RF2
        '
        Me.txtCoef_b_Def_RF2.Location = New System.Drawing.Point(143, 93)
        Me.txtCoef_b_Def_RF2.Name = "txtCoef_b_Def_RF2"
        Me.txtCoef_b_Def_RF2.ReadOnly = True
        Me.txtCoef_b_Def_RF2.Size = New System.Drawing.Size(72, 20)
        Me.txtCoef_b_Def_RF2.TabIndex = 126
        Me.txtCoef_b_Def_RF2.Text = "0"
        Me.txtCoef_b_Def_RF2.Visible = False
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(45, 119)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(72, 13)
        Me.Label34.TabIndex = 129
        Me.Label34.Text = "Coeficiente c:"
        Me.Label34.Visible = False
        '
        'GroupBox23
        '
        Me.GroupBox23.Controls.Add(Me.txtMonitCurva_DEFA_RF2)
        Me.GroupBox23.Controls.Add(Me.Label72)
        Me.GroupBox23.Controls.Add(Me.txtMonitSinal_DEFA_RF2)
        Me.GroupBox23.Controls.Add(Me.Label73)
        Me.GroupBox23.Controls.Add(Me.txtTempAmb_DEF_RF2)
        Me.GroupBox23.Controls.Add(Me.Label49)
        Me.GroupBox23.Controls.Add(Me.txtMonitor_DEF_RF2)
        Me.GroupBox23.Controls.Add(Me.Label50)
        Me.GroupBox23.Controls.Add(Me.txtDEF_Comp_RF2)
        Me.GroupBox23.Controls.Add(Me.Label51)
        Me.GroupBox23.Controls.Add(Me.txtDEF_BRIX_RF2)
        Me.GroupBox23.Controls.Add(Me.Label52)
        Me.GroupBox23.Location = New System.Drawing.Point(258, 339)
        Me.GroupBox23.Name = "GroupBox23"
        Me.GroupBox23.Size = New System.Drawing.Size(400, 96)
        Me.GroupBox23.TabIndex = 123
        Me.GroupBox23.TabStop = False
        Me.GroupBox23.Text = "Monitoração"
        '
        'txtMonitCurva_DEFA_RF2
        '
        Me.txtMonitCurva_DEFA_RF2.Location = New System.Drawing.Point(331, 57)
        Me.txtMonitCurva_DEFA_RF2.Name = "txtMonitCurva_DEFA_RF2"
        Me.txtMonitCurva_DEFA_RF2.ReadOnly = True
        Me.txtMonitCurva_DEFA_RF2.Size = New System.Drawing.Size(50, 20)
        Me.txtMonitCurva_DEFA_RF2.TabIndex = 58
        Me.txtMonitCurva_DEFA_RF2.Text = "0"
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Location = New System.Drawing.Point(283, 57)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(38, 13)
        Me.Label72.TabIndex = 57
        Me.Label72.Text = "Curva:"
        '
        'txtMonitSinal_DEFA_RF2
        '
        Me.txtMonitSinal_DEFA_RF2.Location = New System.Drawing.Point(331, 25)
        Me.txtMonitSinal_DEFA_RF2.Name = "txtMonitSinal_DEFA_RF2"
        Me.txtMonitSinal_DEFA_RF2.ReadOnly = True
        Me.txtMonitSinal_DEFA_RF2.Size = New System.Drawing.Size(50, 20)
        Me.txtMonitSinal_DEFA_RF2.TabIndex = 56
        Me.txtMonitSinal_DEFA_RF2.Text = "0"
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Location = New System.Drawing.Point(283, 25)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(33, 13)
        Me.Label73.TabIndex = 55
        Me.Label73.Text = "Sinal:"
        '
        'txtTempAmb_DEF_RF2
        '
        Me.txtTempAmb_DEF_RF2.Location = New System.Drawing.Point(218, 57)
        Me.txtTempAmb_DEF_RF2.Name = "txtTempAmb_DEF_RF2"
        Me.txtTempAmb_DEF_RF2.ReadOnly = True
        Me.txtTempAmb_DEF_RF2.Size = New System.Drawing.Size(52, 20)
        Me.txtTempAmb_DEF_RF2.TabIndex = 46
        Me.txtTempAmb_DEF_RF2.Text = "0"
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(145, 57)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(67, 13)
        Me.Label49.TabIndex = 45
        Me.Label49.Text = "Temperatura"
        '
        'txtMonitor_DEF_RF2
        '
        Me.txtMonitor_DEF_RF2.Location = New System.Drawing.Point(218, 25)
        Me.txtMonitor_DEF_RF2.Name = "txtMonitor_DEF_RF2"
        Me.txtMonitor_DEF_RF2.ReadOnly = True
        Me.txtMonitor_DEF_RF2.Size = New System.Drawing.Size(52, 20)
        Me.txtMonitor_DEF_RF2.TabIndex = 44
        Me.txtMonitor_DEF_RF2.Text = "0"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(145, 25)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(61, 13)
        Me.Label50.TabIndex = 43
        Me.Label50.Text = "Defasagem"
        '
        'txtDEF_Comp_RF2
        '
        Me.txtDEF_Comp_RF2.Location = New System.Drawing.Point(82, 54)
        Me.txtDEF_Comp_RF2.Name = "txtDEF_Comp_RF2"
        Me.txtDEF_Comp_RF2.ReadOnly = True
        Me.txtDEF_Comp_RF2.Size = New System.Drawing.Size(52, 20)
        Me.txtDEF_Comp_RF2.TabIndex = 42
        Me.txtDEF_Comp_RF2.Text = "0"
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(6, 57)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(69, 13)
        Me.Label51.TabIndex = 41
        Me.Label51.Text = "Compensado"
        '
        'txtDEF_BRIX_RF2
        '
        Me.txtDEF_BRIX_RF2.Location = New System.Drawing.Point(82, 23)
        Me.txtDEF_BRIX_RF2.Name = "txtDEF_BRIX_RF2"
        Me.txtDEF_BRIX_RF2.ReadOnly = True
        Me.txtDEF_BRIX_RF2.Size = New System.Drawing.Size(52, 20)
        Me.txtDEF_BRIX_RF2.TabIndex = 40
        Me.txtDEF_BRIX_RF2.Text = "0"
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(6, 23)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(32, 13)
        Me.Label52.TabIndex = 0
        Me.Label52.Text = "BRIX"
        '
        'Button13
        '
        Me.Button13.Location = New System.Drawing.Point(712, 372)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(99, 30)
        Me.Button13.TabIndex = 122
        Me.Button13.Text = "Fechar"
        Me.Button13.UseVisualStyleBackColor = True
        '
        'GroupBox20
        '
        Me.GroupBox20.Controls.Add(Me.optFatorSUB_DEFA_RF2)
        Me.GroupBox20.Controls.Add(Me.optFatorADI_DEFA_RF2)
        Me.GroupBox20.Controls.Add(Me.cmdDefMul_RF2)
        Me.GroupBox20.Controls.Add(Me.txtDEFA_Mul_RF2)
        Me.GroupBox20.Controls.Add(Me.Label43)
        Me.GroupBox20.Location = New System.Drawing.Point(6, 339)
        Me.GroupBox20.Name = "GroupBox20"
        Me.GroupBox20.Size = New System.Drawing.Size(220, 96)
        Me.GroupBox20.TabIndex = 121
        Me.GroupBox20.TabStop = False
        Me.GroupBox20.Text = "DEFASAGEM"
        '
        'optFatorSUB_DEFA_RF2
        '
        Me.optFatorSUB_DEFA_RF2.AutoSize = True
        Me.optFatorSUB_DEFA_RF2.Location = New System.Drawing.Point(130, 55)
        Me.optFatorSUB_DEFA_RF2.Name = "optFatorSUB_DEFA_RF2"
        Me.optFatorSUB_DEFA_RF2.Size = New System.Drawing.Size(74, 17)
        Me.optFatorSUB_DEFA_RF2.TabIndex = 10
        Me.optFatorSUB_DEFA_RF2.Text = "Subtração"
        Me.optFatorSUB_DEFA_RF2.UseVisualStyleBackColor = True
        '
        'optFatorADI_DEFA_RF2
        '
        Me.optFatorADI_DEFA_RF2.AutoSize = True
        Me.optFatorADI_DEFA_RF2.Checked = True
        Me.optFatorADI_DEFA_RF2.Location = New System.Drawing.Point(130, 21)
        Me.optFatorADI_DEFA_RF2.Name = "optFatorADI_DEFA_RF2"
        Me.optFatorADI_DEFA_RF2.Size = New System.Drawing.Size(58, 17)
        Me.optFatorADI_DEFA_RF2.TabIndex = 9
        Me.optFatorADI_DEFA_RF2.TabStop = True
        Me.optFatorADI_DEFA_RF2.Text = "Adição"
        Me.optFatorADI_DEFA_RF2.UseVisualStyleBackColor = True
        '
        'cmdDefMul_RF2
        '
        Me.cmdDefMul_RF2.Location = New System.Drawing.Point(55, 52)
        Me.cmdDefMul_RF2.Name = "cmdDefMul_RF2"
        Me.cmdDefMul_RF2.Size = New System.Drawing.Size(56, 23)
        Me.cmdDefMul_RF2.TabIndex = 2
        Me.cmdDefMul_RF2.Text = "Aplicar"
        Me.cmdDefMul_RF2.UseVisualStyleBackColor = True
        '
        'txtDEFA_Mul_RF2
        '
        Me.txtDEFA_Mul_RF2.Location = New System.Drawing.Point(55, 20)
        Me.txtDEFA_Mul_RF2.Name = "txtDEFA_Mul_RF2"
        Me.txtDEFA_Mul_RF2.Size = New System.Drawing.Size(56, 20)
        Me.txtDEFA_Mul_RF2.TabIndex = 1
        Me.txtDEFA_Mul_RF2.Text = "1"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(6, 23)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(32, 13)
        Me.Label43.TabIndex = 0
        Me.Label43.Text = "BRIX"
        '
        'ChartControl_Defasagem_RF2
        '
        Me.ChartControl_Defasagem_RF2.AutoRefresh = False
        Me.ChartControl_Defasagem_RF2.BackColor = System.Drawing.SystemColors.Control
        Me.ChartControl_Defasagem_RF2.InputKeys = New System.Windows.Forms.Keys(-1) {}
        Me.ChartControl_Defasagem_RF2.Location = New System.Drawing.Point(502, 9)
        Me.ChartControl_Defasagem_RF2.Name = "ChartControl_Defasagem_RF2"
        Me.ChartControl_Defasagem_RF2.Size = New System.Drawing.Size(343, 318)
        Me.ChartControl_Defasagem_RF2.State = CType(resources.GetObject("ChartControl_Defasagem_RF2.State"), Nevron.Chart.WinForm.NState)
        Me.ChartControl_Defasagem_RF2.TabIndex = 110
        Me.ChartControl_Defasagem_RF2.Text = "Chart_Def_RF2"
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.cmdEstat_RF2_DEFA)
        Me.GroupBox13.Controls.Add(Me.cmd_SalvarDEF_RF2)
        Me.GroupBox13.Controls.Add(Me.cmbTipoEqLinear_DEF_RF2)
        Me.GroupBox13.Controls.Add(Me.Label18)
        Me.GroupBox13.Controls.Add(Me.btnRegressaoDefasagem_RF2)
        Me.GroupBox13.Controls.Add(Me.Label32)
        Me.GroupBox13.Controls.Add(Me.txtCoefR2_Def_RF2)
        Me.GroupBox13.Location = New System.Drawing.Point(290, 6)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(210, 321)
        Me.GroupBox13.TabIndex = 109
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "Regressão"
        '
        'cmdEstat_RF2_DEFA
        '
        Me.cmdEstat_RF2_DEFA.Location = New System.Drawing.Point(50, 159)
        Me.cmdEstat_RF2_DEFA.Name = "cmdEstat_RF2_DEFA"
        Me.cmdEstat_RF2_DEFA.Size = New System.Drawing.Size(99, 30)
        Me.cmdEstat_RF2_DEFA.TabIndex = 119
        Me.cmdEstat_RF2_DEFA.Text = "Estatística"
        Me.cmdEstat_RF2_DEFA.UseVisualStyleBackColor = True
        '
        'cmd_SalvarDEF_RF2
        '
        Me.cmd_SalvarDEF_RF2.Location = New System.Drawing.Point(50, 219)
        Me.cmd_SalvarDEF_RF2.Name = "cmd_SalvarDEF_RF2"
        Me.cmd_SalvarDEF_RF2.Size = New System.Drawing.Size(99, 30)
        Me.cmd_SalvarDEF_RF2.TabIndex = 39
        Me.cmd_SalvarDEF_RF2.Text = "Salvar"
        Me.cmd_SalvarDEF_RF2.UseVisualStyleBackColor = True
        '
        'cmbTipoEqLinear_DEF_RF2
        '
        Me.cmbTipoEqLinear_DEF_RF2.FormattingEnabled = True
        Me.cmbTipoEqLinear_DEF_RF2.Items.AddRange(New Object() {"Ordem 1", "Ordem 2", "Ordem 3", "Ordem 4"})
        Me.cmbTipoEqLinear_DEF_RF2.Location = New System.Drawing.Point(121, 30)
        Me.cmbTipoEqLinear_DEF_RF2.Name = "cmbTipoEqLinear_DEF_RF2"
        Me.cmbTipoEqLinear_DEF_RF2.Size = New System.Drawing.Size(72, 21)
        Me.cmbTipoEqLinear_DEF_RF2.TabIndex = 38
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(13, 34)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(106, 13)
        Me.Label18.TabIndex = 37
        Me.Label18.Text = "Tipo de Linearização"
        '
        'btnRegressaoDefasagem_RF2
        '
        Me.btnRegressaoDefasagem_RF2.Location = New System.Drawing.Point(50, 99)
        Me.btnRegressaoDefasagem_RF2.Name = "btnRegressaoDefasagem_RF2"
        Me.btnRegressaoDefasagem_RF2.Size = New System.Drawing.Size(99, 30)
        Me.btnRegressaoDefasagem_RF2.TabIndex = 36
        Me.btnRegressaoDefasagem_RF2.Text = "Calcular"
        Me.btnRegressaoDefasagem_RF2.UseVisualStyleBackColor = True
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(23, 60)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(86, 13)
        Me.Label32.TabIndex = 32
        Me.Label32.Text = "Coeficiente R^2:"
        '
        'txtCoefR2_Def_RF2
        '
        Me.txtCoefR2_Def_RF2.Location = New System.Drawing.Point(121, 58)
        Me.txtCoefR2_Def_RF2.Name = "txtCoefR2_Def_RF2"
        Me.txtCoefR2_Def_RF2.ReadOnly = True
        Me.txtCoefR2_Def_RF2.Size = New System.Drawing.Size(72, 20)
        Me.txtCoefR2_Def_RF2.TabIndex = 31
        Me.txtCoefR2_Def_RF2.Text = "0"
        '
        'cmdOrdenarDecrescenteLINO_DEF_RF2
        '
        Me.cmdOrdenarDecrescenteLINO_DEF_RF2.Image = CType(resources.GetObject("cmdOrdenarDecrescenteLINO_DEF_RF2.Image"), System.Drawing.Image)
        Me.cmdOrdenarDecrescenteLINO_DEF_RF2.Location = New System.Drawing.Point(258, 294)
        Me.cmdOrdenarDecrescenteLINO_DEF_RF2.Name = "cmdOrdenarDecrescenteLINO_DEF_RF2"
        Me.cmdOrdenarDecrescenteLINO_DEF_RF2.Size = New System.Drawing.Size(26, 30)
        Me.cmdOrdenarDecrescenteLINO_DEF_RF2.TabIndex = 21
        '
        'cmdOrdenarCrescenteLINO_DEF_RF2
        '
        Me.cmdOrdenarCrescenteLINO_DEF_RF2.Image = CType(resources.GetObject("cmdOrdenarCrescenteLINO_DEF_RF2.Image"), System.Drawing.Image)
        Me.cmdOrdenarCrescenteLINO_DEF_RF2.Location = New System.Drawing.Point(258, 258)
        Me.cmdOrdenarCrescenteLINO_DEF_RF2.Name = "cmdOrdenarCrescenteLINO_DEF_RF2"
        Me.cmdOrdenarCrescenteLINO_DEF_RF2.Size = New System.Drawing.Size(26, 30)
        Me.cmdOrdenarCrescenteLINO_DEF_RF2.TabIndex = 20
        '
        'cmdOrdenarDecrescenteLIN_DEF_RF2
        '
        Me.cmdOrdenarDecrescenteLIN_DEF_RF2.Image = CType(resources.GetObject("cmdOrdenarDecrescenteLIN_DEF_RF2.Image"), System.Drawing.Image)
        Me.cmdOrdenarDecrescenteLIN_DEF_RF2.Location = New System.Drawing.Point(258, 42)
        Me.cmdOrdenarDecrescenteLIN_DEF_RF2.Name = "cmdOrdenarDecrescenteLIN_DEF_RF2"
        Me.cmdOrdenarDecrescenteLIN_DEF_RF2.Size = New System.Drawing.Size(26, 30)
        Me.cmdOrdenarDecrescenteLIN_DEF_RF2.TabIndex = 19
        '
        'cmdAddValorDEF_RF2
        '
        Me.cmdAddValorDEF_RF2.Image = CType(resources.GetObject("cmdAddValorDEF_RF2.Image"), System.Drawing.Image)
        Me.cmdAddValorDEF_RF2.Location = New System.Drawing.Point(258, 222)
        Me.cmdAddValorDEF_RF2.Name = "cmdAddValorDEF_RF2"
        Me.cmdAddValorDEF_RF2.Size = New System.Drawing.Size(26, 30)
        Me.cmdAddValorDEF_RF2.TabIndex = 17
        '
        'cmdDelLineDEF_RF2
        '
        Me.cmdDelLineDEF_RF2.Image = CType(resources.GetObject("cmdDelLineDEF_RF2.Image"), System.Drawing.Image)
        Me.cmdDelLineDEF_RF2.Location = New System.Drawing.Point(258, 186)
        Me.cmdDelLineDEF_RF2.Name = "cmdDelLineDEF_RF2"
        Me.cmdDelLineDEF_RF2.Size = New System.Drawing.Size(26, 30)
        Me.cmdDelLineDEF_RF2.TabIndex = 16
        '
        'cmdOrdenarCrescenteLIN_DEF_RF2
        '
        Me.cmdOrdenarCrescenteLIN_DEF_RF2.Image = CType(resources.GetObject("cmdOrdenarCrescenteLIN_DEF_RF2.Image"), System.Drawing.Image)
        Me.cmdOrdenarCrescenteLIN_DEF_RF2.Location = New System.Drawing.Point(258, 6)
        Me.cmdOrdenarCrescenteLIN_DEF_RF2.Name = "cmdOrdenarCrescenteLIN_DEF_RF2"
        Me.cmdOrdenarCrescenteLIN_DEF_RF2.Size = New System.Drawing.Size(26, 30)
        Me.cmdOrdenarCrescenteLIN_DEF_RF2.TabIndex = 18
        '
        'cmdAddLineDownDEF_RF2
        '
        Me.cmdAddLineDownDEF_RF2.Image = CType(resources.GetObject("cmdAddLineDownDEF_RF2.Image"), System.Drawing.Image)
        Me.cmdAddLineDownDEF_RF2.Location = New System.Drawing.Point(258, 150)
        Me.cmdAddLineDownDEF_RF2.Name = "cmdAddLineDownDEF_RF2"
    End Sub
End Class
