Partial Class frmWMT305_Config
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmWMT305_Config))
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.cmdAddLineDownDEF_RF2.Size = New System.Drawing.Size(26, 30)
        Me.cmdAddLineDownDEF_RF2.TabIndex = 15
        Me.cmdDEF_MoveDownLine_RF2.Image = CType(resources.GetObject("cmdDEF_MoveDownLine_RF2.Image"), System.Drawing.Image)
        Me.cmdDEF_MoveDownLine_RF2.Location = New System.Drawing.Point(258, 114)
        Me.cmdDEF_MoveDownLine_RF2.Name = "cmdDEF_MoveDownLine_RF2"
        Me.cmdDEF_MoveDownLine_RF2.Size = New System.Drawing.Size(26, 30)
        Me.cmdDEF_MoveDownLine_RF2.TabIndex = 14
        Me.cmdDEF_MoveDownLine_RF2.UseVisualStyleBackColor = True
        Me.cmdDEF_MoveUPLine_RF2.Image = CType(resources.GetObject("cmdDEF_MoveUPLine_RF2.Image"), System.Drawing.Image)
        Me.cmdDEF_MoveUPLine_RF2.Location = New System.Drawing.Point(258, 78)
        Me.cmdDEF_MoveUPLine_RF2.Name = "cmdDEF_MoveUPLine_RF2"
        Me.cmdDEF_MoveUPLine_RF2.Size = New System.Drawing.Size(26, 30)
        Me.cmdDEF_MoveUPLine_RF2.TabIndex = 13
        Me.cmdDEF_MoveUPLine_RF2.UseVisualStyleBackColor = True
        Me.dgViewLinDefasagem_RF2.AllowUserToAddRows = False
        Me.dgViewLinDefasagem_RF2.AllowUserToDeleteRows = False
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.dgViewLinDefasagem_RF2.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle5
        Me.dgViewLinDefasagem_RF2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgViewLinDefasagem_RF2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colPontoDefaRF2, Me.colDefaRF2, Me.colBrixDefaRF2})
        Me.dgViewLinDefasagem_RF2.Location = New System.Drawing.Point(6, 6)
        Me.dgViewLinDefasagem_RF2.MultiSelect = False
        Me.dgViewLinDefasagem_RF2.Name = "dgViewLinDefasagem_RF2"
        Me.dgViewLinDefasagem_RF2.RowHeadersWidth = 20
        Me.dgViewLinDefasagem_RF2.Size = New System.Drawing.Size(246, 318)
        Me.dgViewLinDefasagem_RF2.TabIndex = 0
        '
        'colPontoDefaRF2
        '
        Me.colPontoDefaRF2.HeaderText = "PONTO"
        Me.colPontoDefaRF2.MinimumWidth = 6
        Me.colPontoDefaRF2.Name = "colPontoDefaRF2"
        Me.colPontoDefaRF2.ReadOnly = True
        Me.colPontoDefaRF2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colPontoDefaRF2.Width = 50
        '
        'colDefaRF2
        '
        Me.colDefaRF2.HeaderText = "DEFASAGEM"
        Me.colDefaRF2.MinimumWidth = 6
        Me.colDefaRF2.Name = "colDefaRF2"
        Me.colDefaRF2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colDefaRF2.Width = 90
        '
        'colBrixDefaRF2
        '
        Me.colBrixDefaRF2.HeaderText = "BRIX"
        Me.colBrixDefaRF2.MinimumWidth = 6
        Me.colBrixDefaRF2.Name = "colBrixDefaRF2"
        Me.colBrixDefaRF2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colBrixDefaRF2.Width = 80
        '
        'tabAtenuacao_RF2
        '
        Me.tabAtenuacao_RF2.Controls.Add(Me.btnAjusteAtenuacao_RF2)
        Me.tabAtenuacao_RF2.Controls.Add(Me.Label36)
        Me.tabAtenuacao_RF2.Controls.Add(Me.Label37)
        Me.tabAtenuacao_RF2.Controls.Add(Me.txtCoef_d_Aten_RF2)
        Me.tabAtenuacao_RF2.Controls.Add(Me.Label38)
        Me.tabAtenuacao_RF2.Controls.Add(Me.txtCoef_a_Aten_RF2)
        Me.tabAtenuacao_RF2.Controls.Add(Me.Label39)
        Me.tabAtenuacao_RF2.Controls.Add(Me.txtCoef_e_Aten_RF2)
        Me.tabAtenuacao_RF2.Controls.Add(Me.Label41)
        Me.tabAtenuacao_RF2.Controls.Add(Me.txtCoef_b_Aten_RF2)
        Me.tabAtenuacao_RF2.Controls.Add(Me.Label42)
        Me.tabAtenuacao_RF2.Controls.Add(Me.txtCoef_c_Aten_RF2)
        Me.tabAtenuacao_RF2.Controls.Add(Me.GroupBox10)
        Me.tabAtenuacao_RF2.Controls.Add(Me.Button14)
        Me.tabAtenuacao_RF2.Controls.Add(Me.GroupBox21)
        Me.tabAtenuacao_RF2.Controls.Add(Me.ChartControl_Atenuacao_RF2)
        Me.tabAtenuacao_RF2.Controls.Add(Me.GroupBox3)
        Me.tabAtenuacao_RF2.Controls.Add(Me.cmdOrdenarDecrescenteLINO_ATEN_RF2)
        Me.tabAtenuacao_RF2.Controls.Add(Me.cmdOrdenarCrescenteLINO_ATEN_RF2)
        Me.tabAtenuacao_RF2.Controls.Add(Me.cmdOrdenarDecrescenteLIN_ATEN_RF2)
        Me.tabAtenuacao_RF2.Controls.Add(Me.cmdAddValorATEN_RF2)
        Me.tabAtenuacao_RF2.Controls.Add(Me.cmdOrdenarCrescenteLIN_ATEN_RF2)
        Me.tabAtenuacao_RF2.Controls.Add(Me.cmdDelLineATEN_RF2)
        Me.tabAtenuacao_RF2.Controls.Add(Me.cmdAddLineDownATEN_RF2)
        Me.tabAtenuacao_RF2.Controls.Add(Me.cmdATEN_MoveDownLine_RF2)
        Me.tabAtenuacao_RF2.Controls.Add(Me.cmdATEN_MoveUPLine_RF2)
        Me.tabAtenuacao_RF2.Controls.Add(Me.dgViewAtenuacao_RF2)
        Me.tabAtenuacao_RF2.Location = New System.Drawing.Point(4, 22)
        Me.tabAtenuacao_RF2.Name = "tabAtenuacao_RF2"
        Me.tabAtenuacao_RF2.Padding = New System.Windows.Forms.Padding(3)
        Me.tabAtenuacao_RF2.Size = New System.Drawing.Size(848, 450)
        Me.tabAtenuacao_RF2.TabIndex = 1
        Me.tabAtenuacao_RF2.Text = "Atenuação"
        Me.tabAtenuacao_RF2.UseVisualStyleBackColor = True
        '
        'btnAjusteAtenuacao_RF2
        '
        Me.btnAjusteAtenuacao_RF2.Location = New System.Drawing.Point(97, 244)
        Me.btnAjusteAtenuacao_RF2.Name = "btnAjusteAtenuacao_RF2"
        Me.btnAjusteAtenuacao_RF2.Size = New System.Drawing.Size(99, 30)
        Me.btnAjusteAtenuacao_RF2.TabIndex = 147
        Me.btnAjusteAtenuacao_RF2.Text = "Ajuste"
        Me.btnAjusteAtenuacao_RF2.UseVisualStyleBackColor = True
        Me.btnAjusteAtenuacao_RF2.Visible = False
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(46, 213)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(182, 13)
        Me.Label36.TabIndex = 146
        Me.Label36.Text = "Brix = ax^4 + bx^3 + cx^2 + dx^1 + e"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label36.Visible = False
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(58, 185)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(72, 13)
        Me.Label37.TabIndex = 145
        Me.Label37.Text = "Coeficiente e:"
        Me.Label37.Visible = False
        '
        'txtCoef_d_Aten_RF2
        '
        Me.txtCoef_d_Aten_RF2.Location = New System.Drawing.Point(155, 156)
        Me.txtCoef_d_Aten_RF2.Name = "txtCoef_d_Aten_RF2"
        Me.txtCoef_d_Aten_RF2.ReadOnly = True
        Me.txtCoef_d_Aten_RF2.Size = New System.Drawing.Size(72, 20)
        Me.txtCoef_d_Aten_RF2.TabIndex = 142
        Me.txtCoef_d_Aten_RF2.Text = "0"
        Me.txtCoef_d_Aten_RF2.Visible = False
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(58, 159)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(72, 13)
        Me.Label38.TabIndex = 143
        Me.Label38.Text = "Coeficiente d:"
        Me.Label38.Visible = False
        '
        'txtCoef_a_Aten_RF2
        '
        Me.txtCoef_a_Aten_RF2.Location = New System.Drawing.Point(155, 78)
        Me.txtCoef_a_Aten_RF2.Name = "txtCoef_a_Aten_RF2"
        Me.txtCoef_a_Aten_RF2.ReadOnly = True
        Me.txtCoef_a_Aten_RF2.Size = New System.Drawing.Size(72, 20)
        Me.txtCoef_a_Aten_RF2.TabIndex = 136
        Me.txtCoef_a_Aten_RF2.Text = "0"
        Me.txtCoef_a_Aten_RF2.Visible = False
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(58, 78)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(72, 13)
        Me.Label39.TabIndex = 137
        Me.Label39.Text = "Coeficiente a:"
        Me.Label39.Visible = False
        '
        'txtCoef_e_Aten_RF2
        '
        Me.txtCoef_e_Aten_RF2.Location = New System.Drawing.Point(155, 182)
        Me.txtCoef_e_Aten_RF2.Name = "txtCoef_e_Aten_RF2"
        Me.txtCoef_e_Aten_RF2.ReadOnly = True
        Me.txtCoef_e_Aten_RF2.Size = New System.Drawing.Size(72, 20)
        Me.txtCoef_e_Aten_RF2.TabIndex = 144
        Me.txtCoef_e_Aten_RF2.Text = "0"
        Me.txtCoef_e_Aten_RF2.Visible = False
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(58, 130)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(72, 13)
        Me.Label41.TabIndex = 141
        Me.Label41.Text = "Coeficiente c:"
        Me.Label41.Visible = False
        '
        'txtCoef_b_Aten_RF2
        '
        Me.txtCoef_b_Aten_RF2.Location = New System.Drawing.Point(155, 104)
        Me.txtCoef_b_Aten_RF2.Name = "txtCoef_b_Aten_RF2"
        Me.txtCoef_b_Aten_RF2.ReadOnly = True
        Me.txtCoef_b_Aten_RF2.Size = New System.Drawing.Size(72, 20)
        Me.txtCoef_b_Aten_RF2.TabIndex = 138
        Me.txtCoef_b_Aten_RF2.Text = "0"
        Me.txtCoef_b_Aten_RF2.Visible = False
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(58, 104)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(72, 13)
        Me.Label42.TabIndex = 139
        Me.Label42.Text = "Coeficiente b:"
        Me.Label42.Visible = False
        '
        'txtCoef_c_Aten_RF2
        '
        Me.txtCoef_c_Aten_RF2.Location = New System.Drawing.Point(155, 130)
        Me.txtCoef_c_Aten_RF2.Name = "txtCoef_c_Aten_RF2"
        Me.txtCoef_c_Aten_RF2.ReadOnly = True
        Me.txtCoef_c_Aten_RF2.Size = New System.Drawing.Size(72, 20)
        Me.txtCoef_c_Aten_RF2.TabIndex = 140
        Me.txtCoef_c_Aten_RF2.Text = "0"
        Me.txtCoef_c_Aten_RF2.Visible = False
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.txtMonitCurva_ATEN_RF2)
        Me.GroupBox10.Controls.Add(Me.Label74)
        Me.GroupBox10.Controls.Add(Me.txtMonitSinal_ATEN_RF2)
        Me.GroupBox10.Controls.Add(Me.Label75)
        Me.GroupBox10.Controls.Add(Me.txtTempAmb_ATEN_RF2)
        Me.GroupBox10.Controls.Add(Me.Label45)
        Me.GroupBox10.Controls.Add(Me.txtMonitor_ATEN_RF2)
        Me.GroupBox10.Controls.Add(Me.Label58)
        Me.GroupBox10.Controls.Add(Me.txtATEN_Comp_RF2)
        Me.GroupBox10.Controls.Add(Me.Label59)
        Me.GroupBox10.Controls.Add(Me.txtATEN_BRIX_RF2)
        Me.GroupBox10.Controls.Add(Me.Label60)
        Me.GroupBox10.Location = New System.Drawing.Point(258, 339)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(400, 96)
        Me.GroupBox10.TabIndex = 125
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Monitoração"
        '
        'txtMonitCurva_ATEN_RF2
        '
        Me.txtMonitCurva_ATEN_RF2.Location = New System.Drawing.Point(331, 57)
        Me.txtMonitCurva_ATEN_RF2.Name = "txtMonitCurva_ATEN_RF2"
        Me.txtMonitCurva_ATEN_RF2.ReadOnly = True
        Me.txtMonitCurva_ATEN_RF2.Size = New System.Drawing.Size(50, 20)
        Me.txtMonitCurva_ATEN_RF2.TabIndex = 62
        Me.txtMonitCurva_ATEN_RF2.Text = "0"
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Location = New System.Drawing.Point(283, 57)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(38, 13)
        Me.Label74.TabIndex = 61
        Me.Label74.Text = "Curva:"
        '
        'txtMonitSinal_ATEN_RF2
        '
        Me.txtMonitSinal_ATEN_RF2.Location = New System.Drawing.Point(331, 25)
        Me.txtMonitSinal_ATEN_RF2.Name = "txtMonitSinal_ATEN_RF2"
        Me.txtMonitSinal_ATEN_RF2.ReadOnly = True
        Me.txtMonitSinal_ATEN_RF2.Size = New System.Drawing.Size(50, 20)
        Me.txtMonitSinal_ATEN_RF2.TabIndex = 60
        Me.txtMonitSinal_ATEN_RF2.Text = "0"
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Location = New System.Drawing.Point(283, 25)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(33, 13)
        Me.Label75.TabIndex = 59
        Me.Label75.Text = "Sinal:"
        '
        'txtTempAmb_ATEN_RF2
        '
        Me.txtTempAmb_ATEN_RF2.Location = New System.Drawing.Point(218, 57)
        Me.txtTempAmb_ATEN_RF2.Name = "txtTempAmb_ATEN_RF2"
        Me.txtTempAmb_ATEN_RF2.ReadOnly = True
        Me.txtTempAmb_ATEN_RF2.Size = New System.Drawing.Size(52, 20)
        Me.txtTempAmb_ATEN_RF2.TabIndex = 46
        Me.txtTempAmb_ATEN_RF2.Text = "0"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(145, 57)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(67, 13)
        Me.Label45.TabIndex = 45
        Me.Label45.Text = "Temperatura"
        '
        'txtMonitor_ATEN_RF2
        '
        Me.txtMonitor_ATEN_RF2.Location = New System.Drawing.Point(218, 25)
        Me.txtMonitor_ATEN_RF2.Name = "txtMonitor_ATEN_RF2"
        Me.txtMonitor_ATEN_RF2.ReadOnly = True
        Me.txtMonitor_ATEN_RF2.Size = New System.Drawing.Size(52, 20)
        Me.txtMonitor_ATEN_RF2.TabIndex = 44
        Me.txtMonitor_ATEN_RF2.Text = "0"
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(145, 25)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(59, 13)
        Me.Label58.TabIndex = 43
        Me.Label58.Text = "Atenuação"
        '
        'txtATEN_Comp_RF2
        '
        Me.txtATEN_Comp_RF2.Location = New System.Drawing.Point(82, 54)
        Me.txtATEN_Comp_RF2.Name = "txtATEN_Comp_RF2"
        Me.txtATEN_Comp_RF2.ReadOnly = True
        Me.txtATEN_Comp_RF2.Size = New System.Drawing.Size(52, 20)
        Me.txtATEN_Comp_RF2.TabIndex = 42
        Me.txtATEN_Comp_RF2.Text = "0"
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Location = New System.Drawing.Point(6, 57)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(69, 13)
        Me.Label59.TabIndex = 41
        Me.Label59.Text = "Compensado"
        '
        'txtATEN_BRIX_RF2
        '
        Me.txtATEN_BRIX_RF2.Location = New System.Drawing.Point(82, 23)
        Me.txtATEN_BRIX_RF2.Name = "txtATEN_BRIX_RF2"
        Me.txtATEN_BRIX_RF2.ReadOnly = True
        Me.txtATEN_BRIX_RF2.Size = New System.Drawing.Size(52, 20)
        Me.txtATEN_BRIX_RF2.TabIndex = 40
        Me.txtATEN_BRIX_RF2.Text = "0"
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(6, 23)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(32, 13)
        Me.Label60.TabIndex = 0
        Me.Label60.Text = "BRIX"
        '
        'Button14
        '
        Me.Button14.Location = New System.Drawing.Point(712, 372)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(99, 30)
        Me.Button14.TabIndex = 124
        Me.Button14.Text = "Fechar"
        Me.Button14.UseVisualStyleBackColor = True
        '
        'GroupBox21
        '
        Me.GroupBox21.Controls.Add(Me.optFatorSUB_ATEN_RF2)
        Me.GroupBox21.Controls.Add(Me.optFatorADI_ATEN_RF2)
        Me.GroupBox21.Controls.Add(Me.cmdATENMul_RF2)
        Me.GroupBox21.Controls.Add(Me.txtATEN_Mul_RF2)
        Me.GroupBox21.Controls.Add(Me.Label44)
        Me.GroupBox21.Location = New System.Drawing.Point(6, 339)
        Me.GroupBox21.Name = "GroupBox21"
        Me.GroupBox21.Size = New System.Drawing.Size(220, 96)
        Me.GroupBox21.TabIndex = 123
        Me.GroupBox21.TabStop = False
        Me.GroupBox21.Text = "ATENUAÇÃO"
        '
        'optFatorSUB_ATEN_RF2
        '
        Me.optFatorSUB_ATEN_RF2.AutoSize = True
        Me.optFatorSUB_ATEN_RF2.Location = New System.Drawing.Point(130, 55)
        Me.optFatorSUB_ATEN_RF2.Name = "optFatorSUB_ATEN_RF2"
        Me.optFatorSUB_ATEN_RF2.Size = New System.Drawing.Size(74, 17)
        Me.optFatorSUB_ATEN_RF2.TabIndex = 7
        Me.optFatorSUB_ATEN_RF2.Text = "Subtração"
        Me.optFatorSUB_ATEN_RF2.UseVisualStyleBackColor = True
        '
        'optFatorADI_ATEN_RF2
        '
        Me.optFatorADI_ATEN_RF2.AutoSize = True
        Me.optFatorADI_ATEN_RF2.Checked = True
        Me.optFatorADI_ATEN_RF2.Location = New System.Drawing.Point(130, 21)
        Me.optFatorADI_ATEN_RF2.Name = "optFatorADI_ATEN_RF2"
        Me.optFatorADI_ATEN_RF2.Size = New System.Drawing.Size(58, 17)
        Me.optFatorADI_ATEN_RF2.TabIndex = 6
        Me.optFatorADI_ATEN_RF2.TabStop = True
        Me.optFatorADI_ATEN_RF2.Text = "Adição"
        Me.optFatorADI_ATEN_RF2.UseVisualStyleBackColor = True
        '
        'cmdATENMul_RF2
        '
        Me.cmdATENMul_RF2.Location = New System.Drawing.Point(55, 52)
        Me.cmdATENMul_RF2.Name = "cmdATENMul_RF2"
        Me.cmdATENMul_RF2.Size = New System.Drawing.Size(56, 23)
        Me.cmdATENMul_RF2.TabIndex = 2
        Me.cmdATENMul_RF2.Text = "Aplicar"
        Me.cmdATENMul_RF2.UseVisualStyleBackColor = True
        '
        'txtATEN_Mul_RF2
        '
        Me.txtATEN_Mul_RF2.Location = New System.Drawing.Point(55, 20)
        Me.txtATEN_Mul_RF2.Name = "txtATEN_Mul_RF2"
        Me.txtATEN_Mul_RF2.Size = New System.Drawing.Size(56, 20)
        Me.txtATEN_Mul_RF2.TabIndex = 1
        Me.txtATEN_Mul_RF2.Text = "1"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(6, 23)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(32, 13)
        Me.Label44.TabIndex = 0
        Me.Label44.Text = "BRIX"
        '
        'ChartControl_Atenuacao_RF2
        '
        Me.ChartControl_Atenuacao_RF2.AutoRefresh = False
        Me.ChartControl_Atenuacao_RF2.BackColor = System.Drawing.SystemColors.Control
        Me.ChartControl_Atenuacao_RF2.InputKeys = New System.Windows.Forms.Keys(-1) {}
        Me.ChartControl_Atenuacao_RF2.Location = New System.Drawing.Point(502, 9)
        Me.ChartControl_Atenuacao_RF2.Name = "ChartControl_Atenuacao_RF2"
        Me.ChartControl_Atenuacao_RF2.Size = New System.Drawing.Size(343, 318)
        Me.ChartControl_Atenuacao_RF2.State = CType(resources.GetObject("ChartControl_Atenuacao_RF2.State"), Nevron.Chart.WinForm.NState)
        Me.ChartControl_Atenuacao_RF2.TabIndex = 110
        Me.ChartControl_Atenuacao_RF2.Text = "Chart_Def_RF2"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.cmdEstat_RF2_ATEN)
        Me.GroupBox3.Controls.Add(Me.cmd_SalvarCurvaATEN_REF2)
        Me.GroupBox3.Controls.Add(Me.cmbTipoEqLinear_ATEN_RF2)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.btnRegressaoAtenuacao_RF2)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.txtCoefR2_Aten_RF2)
        Me.GroupBox3.Location = New System.Drawing.Point(290, 6)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(210, 321)
        Me.GroupBox3.TabIndex = 109
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Regressão"
        '
        'cmdEstat_RF2_ATEN
        '
        Me.cmdEstat_RF2_ATEN.Location = New System.Drawing.Point(50, 159)
        Me.cmdEstat_RF2_ATEN.Name = "cmdEstat_RF2_ATEN"
        Me.cmdEstat_RF2_ATEN.Size = New System.Drawing.Size(99, 30)
        Me.cmdEstat_RF2_ATEN.TabIndex = 119
        Me.cmdEstat_RF2_ATEN.Text = "Estatística"
        Me.cmdEstat_RF2_ATEN.UseVisualStyleBackColor = True
        '
        'cmd_SalvarCurvaATEN_REF2
        '
        Me.cmd_SalvarCurvaATEN_REF2.Location = New System.Drawing.Point(50, 219)
        Me.cmd_SalvarCurvaATEN_REF2.Name = "cmd_SalvarCurvaATEN_REF2"
        Me.cmd_SalvarCurvaATEN_REF2.Size = New System.Drawing.Size(99, 30)
        Me.cmd_SalvarCurvaATEN_REF2.TabIndex = 39
        Me.cmd_SalvarCurvaATEN_REF2.Text = "Salvar"
        Me.cmd_SalvarCurvaATEN_REF2.UseVisualStyleBackColor = True
        '
        'cmbTipoEqLinear_ATEN_RF2
        '
        Me.cmbTipoEqLinear_ATEN_RF2.FormattingEnabled = True
        Me.cmbTipoEqLinear_ATEN_RF2.Items.AddRange(New Object() {"Ordem 1", "Ordem 2", "Ordem 3", "Ordem 4"})
        Me.cmbTipoEqLinear_ATEN_RF2.Location = New System.Drawing.Point(121, 30)
        Me.cmbTipoEqLinear_ATEN_RF2.Name = "cmbTipoEqLinear_ATEN_RF2"
        Me.cmbTipoEqLinear_ATEN_RF2.Size = New System.Drawing.Size(72, 21)
        Me.cmbTipoEqLinear_ATEN_RF2.TabIndex = 38
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(13, 34)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(106, 13)
        Me.Label3.TabIndex = 37
        Me.Label3.Text = "Tipo de Linearização"
        '
        'btnRegressaoAtenuacao_RF2
        '
        Me.btnRegressaoAtenuacao_RF2.Location = New System.Drawing.Point(50, 99)
        Me.btnRegressaoAtenuacao_RF2.Name = "btnRegressaoAtenuacao_RF2"
        Me.btnRegressaoAtenuacao_RF2.Size = New System.Drawing.Size(99, 30)
        Me.btnRegressaoAtenuacao_RF2.TabIndex = 36
        Me.btnRegressaoAtenuacao_RF2.Text = "Calcular"
        Me.btnRegressaoAtenuacao_RF2.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(23, 60)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(86, 13)
        Me.Label4.TabIndex = 32
        Me.Label4.Text = "Coeficiente R^2:"
        '
        'txtCoefR2_Aten_RF2
        '
        Me.txtCoefR2_Aten_RF2.Location = New System.Drawing.Point(121, 58)
        Me.txtCoefR2_Aten_RF2.Name = "txtCoefR2_Aten_RF2"
        Me.txtCoefR2_Aten_RF2.ReadOnly = True
        Me.txtCoefR2_Aten_RF2.Size = New System.Drawing.Size(72, 20)
        Me.txtCoefR2_Aten_RF2.TabIndex = 31
        Me.txtCoefR2_Aten_RF2.Text = "0"
        '
        'cmdOrdenarDecrescenteLINO_ATEN_RF2
        '
        Me.cmdOrdenarDecrescenteLINO_ATEN_RF2.Image = CType(resources.GetObject("cmdOrdenarDecrescenteLINO_ATEN_RF2.Image"), System.Drawing.Image)
        Me.cmdOrdenarDecrescenteLINO_ATEN_RF2.Location = New System.Drawing.Point(258, 294)
        Me.cmdOrdenarDecrescenteLINO_ATEN_RF2.Name = "cmdOrdenarDecrescenteLINO_ATEN_RF2"
        Me.cmdOrdenarDecrescenteLINO_ATEN_RF2.Size = New System.Drawing.Size(26, 30)
        Me.cmdOrdenarDecrescenteLINO_ATEN_RF2.TabIndex = 26
        '
        'cmdOrdenarCrescenteLINO_ATEN_RF2
        '
        Me.cmdOrdenarCrescenteLINO_ATEN_RF2.Image = CType(resources.GetObject("cmdOrdenarCrescenteLINO_ATEN_RF2.Image"), System.Drawing.Image)
        Me.cmdOrdenarCrescenteLINO_ATEN_RF2.Location = New System.Drawing.Point(258, 258)
        Me.cmdOrdenarCrescenteLINO_ATEN_RF2.Name = "cmdOrdenarCrescenteLINO_ATEN_RF2"
        Me.cmdOrdenarCrescenteLINO_ATEN_RF2.Size = New System.Drawing.Size(26, 30)
        Me.cmdOrdenarCrescenteLINO_ATEN_RF2.TabIndex = 25
        '
        'cmdOrdenarDecrescenteLIN_ATEN_RF2
        '
        Me.cmdOrdenarDecrescenteLIN_ATEN_RF2.Image = CType(resources.GetObject("cmdOrdenarDecrescenteLIN_ATEN_RF2.Image"), System.Drawing.Image)
        Me.cmdOrdenarDecrescenteLIN_ATEN_RF2.Location = New System.Drawing.Point(258, 42)
        Me.cmdOrdenarDecrescenteLIN_ATEN_RF2.Name = "cmdOrdenarDecrescenteLIN_ATEN_RF2"
        Me.cmdOrdenarDecrescenteLIN_ATEN_RF2.Size = New System.Drawing.Size(26, 30)
        Me.cmdOrdenarDecrescenteLIN_ATEN_RF2.TabIndex = 24
        '
        'cmdAddValorATEN_RF2
        '
        Me.cmdAddValorATEN_RF2.Image = CType(resources.GetObject("cmdAddValorATEN_RF2.Image"), System.Drawing.Image)
        Me.cmdAddValorATEN_RF2.Location = New System.Drawing.Point(258, 222)
        Me.cmdAddValorATEN_RF2.Name = "cmdAddValorATEN_RF2"
        Me.cmdAddValorATEN_RF2.Size = New System.Drawing.Size(26, 30)
        Me.cmdAddValorATEN_RF2.TabIndex = 22
        '
        'cmdOrdenarCrescenteLIN_ATEN_RF2
        '
        Me.cmdOrdenarCrescenteLIN_ATEN_RF2.Image = CType(resources.GetObject("cmdOrdenarCrescenteLIN_ATEN_RF2.Image"), System.Drawing.Image)
        Me.cmdOrdenarCrescenteLIN_ATEN_RF2.Location = New System.Drawing.Point(258, 6)
        Me.cmdOrdenarCrescenteLIN_ATEN_RF2.Name = "cmdOrdenarCrescenteLIN_ATEN_RF2"
        Me.cmdOrdenarCrescenteLIN_ATEN_RF2.Size = New System.Drawing.Size(26, 30)
        Me.cmdOrdenarCrescenteLIN_ATEN_RF2.TabIndex = 23
        '
        'cmdDelLineATEN_RF2
        '
        Me.cmdDelLineATEN_RF2.Image = CType(resources.GetObject("cmdDelLineATEN_RF2.Image"), System.Drawing.Image)
        Me.cmdDelLineATEN_RF2.Location = New System.Drawing.Point(258, 186)
        Me.cmdDelLineATEN_RF2.Name = "cmdDelLineATEN_RF2"
        Me.cmdDelLineATEN_RF2.Size = New System.Drawing.Size(26, 30)
        Me.cmdDelLineATEN_RF2.TabIndex = 21
        '
        'cmdAddLineDownATEN_RF2
        '
        Me.cmdAddLineDownATEN_RF2.Image = CType(resources.GetObject("cmdAddLineDownATEN_RF2.Image"), System.Drawing.Image)
        Me.cmdAddLineDownATEN_RF2.Location = New System.Drawing.Point(258, 150)
        Me.cmdAddLineDownATEN_RF2.Name = "cmdAddLineDownATEN_RF2"
        Me.cmdAddLineDownATEN_RF2.Size = New System.Drawing.Size(26, 30)
        Me.cmdAddLineDownATEN_RF2.TabIndex = 20
        '
        'cmdATEN_MoveDownLine_RF2
        '
        Me.cmdATEN_MoveDownLine_RF2.Image = CType(resources.GetObject("cmdATEN_MoveDownLine_RF2.Image"), System.Drawing.Image)
        Me.cmdATEN_MoveDownLine_RF2.Location = New System.Drawing.Point(258, 114)
        Me.cmdATEN_MoveDownLine_RF2.Name = "cmdATEN_MoveDownLine_RF2"
        Me.cmdATEN_MoveDownLine_RF2.Size = New System.Drawing.Size(26, 30)
        Me.cmdATEN_MoveDownLine_RF2.TabIndex = 19
        Me.cmdATEN_MoveDownLine_RF2.UseVisualStyleBackColor = True
        '
        'cmdATEN_MoveUPLine_RF2
        '
        Me.cmdATEN_MoveUPLine_RF2.Image = CType(resources.GetObject("cmdATEN_MoveUPLine_RF2.Image"), System.Drawing.Image)
        Me.cmdATEN_MoveUPLine_RF2.Location = New System.Drawing.Point(258, 78)
        Me.cmdATEN_MoveUPLine_RF2.Name = "cmdATEN_MoveUPLine_RF2"
        Me.cmdATEN_MoveUPLine_RF2.Size = New System.Drawing.Size(26, 30)
        Me.cmdATEN_MoveUPLine_RF2.TabIndex = 18
        Me.cmdATEN_MoveUPLine_RF2.UseVisualStyleBackColor = True
        '
        'dgViewAtenuacao_RF2
        '
        Me.dgViewAtenuacao_RF2.AllowUserToAddRows = False
        Me.dgViewAtenuacao_RF2.AllowUserToDeleteRows = False
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.dgViewAtenuacao_RF2.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle6
        Me.dgViewAtenuacao_RF2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgViewAtenuacao_RF2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colPontoAtenRF2, Me.colAtenRF2, Me.colBrixAtenRF2})
        Me.dgViewAtenuacao_RF2.Location = New System.Drawing.Point(6, 6)
        Me.dgViewAtenuacao_RF2.Name = "dgViewAtenuacao_RF2"
        Me.dgViewAtenuacao_RF2.RowHeadersWidth = 20
        Me.dgViewAtenuacao_RF2.Size = New System.Drawing.Size(246, 318)
        Me.dgViewAtenuacao_RF2.TabIndex = 0
        '
        'colPontoAtenRF2
        '
        Me.colPontoAtenRF2.HeaderText = "PONTO"
        Me.colPontoAtenRF2.MinimumWidth = 6
        Me.colPontoAtenRF2.Name = "colPontoAtenRF2"
        Me.colPontoAtenRF2.ReadOnly = True
        Me.colPontoAtenRF2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colPontoAtenRF2.Width = 50
        '
        'colAtenRF2
        '
        Me.colAtenRF2.HeaderText = "ATENUAÇÂO"
        Me.colAtenRF2.MinimumWidth = 6
        Me.colAtenRF2.Name = "colAtenRF2"
        Me.colAtenRF2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colAtenRF2.Width = 90
        '
        'colBrixAtenRF2
        '
        Me.colBrixAtenRF2.HeaderText = "BRIX"
        Me.colBrixAtenRF2.MinimumWidth = 6
        Me.colBrixAtenRF2.Name = "colBrixAtenRF2"
        Me.colBrixAtenRF2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colBrixAtenRF2.Width = 80
        '
        'tabRetrans
        '
        Me.tabRetrans.Controls.Add(Me.gbSimSaidaRetrans1)
        Me.tabRetrans.Controls.Add(Me.gbTipoRetransmissao2)
        Me.tabRetrans.Controls.Add(Me.GroupBox15)
        Me.tabRetrans.Controls.Add(Me.Button4)
        Me.tabRetrans.Controls.Add(Me.gbTipoRetransmissao1)
        Me.tabRetrans.Location = New System.Drawing.Point(4, 22)
        Me.tabRetrans.Name = "tabRetrans"
        Me.tabRetrans.Padding = New System.Windows.Forms.Padding(3)
        Me.tabRetrans.Size = New System.Drawing.Size(886, 518)
        Me.tabRetrans.TabIndex = 3
        Me.tabRetrans.Text = "Retransmissão"
        Me.tabRetrans.UseVisualStyleBackColor = True
        '
        'gbSimSaidaRetrans1
        '
        Me.gbSimSaidaRetrans1.Controls.Add(Me.GroupBox5)
        Me.gbSimSaidaRetrans1.Controls.Add(Me.cmdRetVal)
        Me.gbSimSaidaRetrans1.Controls.Add(Me.lblRetValWMT)
        Me.gbSimSaidaRetrans1.Controls.Add(Me.trbRetValWMT)
        Me.gbSimSaidaRetrans1.Location = New System.Drawing.Point(443, 22)
        Me.gbSimSaidaRetrans1.Name = "gbSimSaidaRetrans1"
        Me.gbSimSaidaRetrans1.Size = New System.Drawing.Size(232, 239)
        Me.gbSimSaidaRetrans1.TabIndex = 42
        Me.gbSimSaidaRetrans1.TabStop = False
        Me.gbSimSaidaRetrans1.Text = "Simulação Retransmissão 1"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.picStatusSimRet)
        Me.GroupBox5.Controls.Add(Me.lblSimRetrans)
        Me.GroupBox5.Controls.Add(Me.optSimRetDesa)
        Me.GroupBox5.Controls.Add(Me.optSimRetHab)
        Me.GroupBox5.Location = New System.Drawing.Point(19, 111)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(166, 121)
        Me.GroupBox5.TabIndex = 44
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Controle"
        '
        'lblSimRetrans
        '
        Me.lblSimRetrans.Location = New System.Drawing.Point(49, 84)
        Me.lblSimRetrans.Name = "lblSimRetrans"
        Me.lblSimRetrans.Size = New System.Drawing.Size(47, 13)
        Me.lblSimRetrans.TabIndex = 47
        Me.lblSimRetrans.Text = "Habilitado"
        '
        'optSimRetDesa
        '
        Me.optSimRetDesa.AutoSize = True
        Me.optSimRetDesa.Checked = True
        Me.optSimRetDesa.Location = New System.Drawing.Point(16, 47)
        Me.optSimRetDesa.Name = "optSimRetDesa"
        Me.optSimRetDesa.Size = New System.Drawing.Size(71, 17)
        Me.optSimRetDesa.TabIndex = 1
        Me.optSimRetDesa.TabStop = True
        Me.optSimRetDesa.Text = "Desabilita"
        Me.optSimRetDesa.UseVisualStyleBackColor = True
        '
        'optSimRetHab
        '
        Me.optSimRetHab.AutoSize = True
        Me.optSimRetHab.Location = New System.Drawing.Point(16, 24)
        Me.optSimRetHab.Name = "optSimRetHab"
        Me.optSimRetHab.Size = New System.Drawing.Size(60, 17)
        Me.optSimRetHab.TabIndex = 0
        Me.optSimRetHab.Text = "Habilita"
        Me.optSimRetHab.UseVisualStyleBackColor = True
        '
        'cmdRetVal
        '
        Me.cmdRetVal.Location = New System.Drawing.Point(19, 82)
        Me.cmdRetVal.Name = "cmdRetVal"
        Me.cmdRetVal.Size = New System.Drawing.Size(167, 23)
        Me.cmdRetVal.TabIndex = 43
        Me.cmdRetVal.Text = "Enviar"
        Me.cmdRetVal.UseVisualStyleBackColor = True
        '
        'lblRetValWMT
        '
        Me.lblRetValWMT.AutoSize = True
        Me.lblRetValWMT.Location = New System.Drawing.Point(194, 44)
        Me.lblRetValWMT.Name = "lblRetValWMT"
        Me.lblRetValWMT.Size = New System.Drawing.Size(24, 13)
        Me.lblRetValWMT.TabIndex = 42
        Me.lblRetValWMT.Text = "0 %"
        '
        'trbRetValWMT
        '
        Me.trbRetValWMT.Location = New System.Drawing.Point(19, 31)
        Me.trbRetValWMT.Maximum = 100
        Me.trbRetValWMT.Name = "trbRetValWMT"
        Me.trbRetValWMT.Size = New System.Drawing.Size(167, 45)
        Me.trbRetValWMT.TabIndex = 41
        Me.trbRetValWMT.TickFrequency = 10
        '
        'gbTipoRetransmissao2
        '
        Me.gbTipoRetransmissao2.Controls.Add(Me.lblToolTipRetrans)
        Me.gbTipoRetransmissao2.Controls.Add(Me.TextBox3)
        Me.gbTipoRetransmissao2.Controls.Add(Me.TextBox2)
        Me.gbTipoRetransmissao2.Controls.Add(Me.Label63)
        Me.gbTipoRetransmissao2.Controls.Add(Me.Label64)
        Me.gbTipoRetransmissao2.Controls.Add(Me.cmbTRFaixa2)
        Me.gbTipoRetransmissao2.Location = New System.Drawing.Point(224, 22)
        Me.gbTipoRetransmissao2.Margin = New System.Windows.Forms.Padding(2)
        Me.gbTipoRetransmissao2.Name = "gbTipoRetransmissao2"
        Me.gbTipoRetransmissao2.Size = New System.Drawing.Size(196, 239)
        Me.gbTipoRetransmissao2.TabIndex = 40
        Me.gbTipoRetransmissao2.TabStop = False
        Me.gbTipoRetransmissao2.Text = "Retransmissão 2"
        '
        'lblToolTipRetrans
        '
        Me.lblToolTipRetrans.AutoSize = True
        Me.lblToolTipRetrans.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblToolTipRetrans.Location = New System.Drawing.Point(178, 33)
        Me.lblToolTipRetrans.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblToolTipRetrans.Name = "lblToolTipRetrans"
        Me.lblToolTipRetrans.Size = New System.Drawing.Size(14, 13)
        Me.lblToolTipRetrans.TabIndex = 10
        Me.lblToolTipRetrans.Text = "?"
        '
        'TextBox3
        '
        Me.TextBox3.Enabled = False
        Me.TextBox3.Location = New System.Drawing.Point(90, 139)
        Me.TextBox3.Margin = New System.Windows.Forms.Padding(2)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(78, 20)
        Me.TextBox3.TabIndex = 9
        Me.TextBox3.Text = "-20 °C"
        '
        'TextBox2
        '
        Me.TextBox2.Enabled = False
        Me.TextBox2.Location = New System.Drawing.Point(90, 111)
        Me.TextBox2.Margin = New System.Windows.Forms.Padding(2)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(78, 20)
        Me.TextBox2.TabIndex = 8
        Me.TextBox2.Text = "200 °C"
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Location = New System.Drawing.Point(12, 113)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(59, 13)
        Me.Label63.TabIndex = 7
        Me.Label63.Text = "Limite High"
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Location = New System.Drawing.Point(12, 139)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(57, 13)
        Me.Label64.TabIndex = 6
        Me.Label64.Text = "Limite Low"
        '
        'cmbTRFaixa2
        '
        Me.cmbTRFaixa2.FormattingEnabled = True
        Me.cmbTRFaixa2.Location = New System.Drawing.Point(14, 32)
        Me.cmbTRFaixa2.Name = "cmbTRFaixa2"
        Me.cmbTRFaixa2.Size = New System.Drawing.Size(154, 21)
        Me.cmbTRFaixa2.TabIndex = 0
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.Label2)
        Me.GroupBox15.Controls.Add(Me.nUD_ValorDeSeguranca)
        Me.GroupBox15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox15.Location = New System.Drawing.Point(9, 279)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(196, 54)
        Me.GroupBox15.TabIndex = 39
        Me.GroupBox15.TabStop = False
        Me.GroupBox15.Text = "VSEG-Valor de Segurança"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(123, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(54, 13)
        Me.Label2.TabIndex = 38
        Me.Label2.Text = "0 a 100 %"
        '
        'nUD_ValorDeSeguranca
        '
        Me.nUD_ValorDeSeguranca.Location = New System.Drawing.Point(26, 22)
        Me.nUD_ValorDeSeguranca.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nUD_ValorDeSeguranca.Name = "nUD_ValorDeSeguranca"
        Me.nUD_ValorDeSeguranca.Size = New System.Drawing.Size(93, 20)
        Me.nUD_ValorDeSeguranca.TabIndex = 26
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(728, 44)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(105, 30)
        Me.Button4.TabIndex = 16
        Me.Button4.Text = "Fechar"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'gbTipoRetransmissao1
        '
        Me.gbTipoRetransmissao1.Controls.Add(Me.cmbTRReferencia1)
        Me.gbTipoRetransmissao1.Controls.Add(Me.cmbTRFaixa1)
        Me.gbTipoRetransmissao1.Controls.Add(Me.nUDLowR1)
        Me.gbTipoRetransmissao1.Controls.Add(Me.lblTRHighXS)
        Me.gbTipoRetransmissao1.Controls.Add(Me.lblTRHigh)
        Me.gbTipoRetransmissao1.Controls.Add(Me.nUDHighR1)
        Me.gbTipoRetransmissao1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.gbTipoRetransmissao1.Location = New System.Drawing.Point(9, 22)
        Me.gbTipoRetransmissao1.Name = "gbTipoRetransmissao1"
        Me.gbTipoRetransmissao1.Size = New System.Drawing.Size(196, 239)
        Me.gbTipoRetransmissao1.TabIndex = 15
        Me.gbTipoRetransmissao1.TabStop = False
        Me.gbTipoRetransmissao1.Text = " Retransmissão 1"
        '
        'cmbTRReferencia1
        '
        Me.cmbTRReferencia1.FormattingEnabled = True
        Me.cmbTRReferencia1.Location = New System.Drawing.Point(22, 71)
        Me.cmbTRReferencia1.Name = "cmbTRReferencia1"
        Me.cmbTRReferencia1.Size = New System.Drawing.Size(154, 21)
        Me.cmbTRReferencia1.TabIndex = 1
        '
        'cmbTRFaixa1
        '
        Me.cmbTRFaixa1.FormattingEnabled = True
        Me.cmbTRFaixa1.Location = New System.Drawing.Point(22, 31)
        Me.cmbTRFaixa1.Name = "cmbTRFaixa1"
        Me.cmbTRFaixa1.Size = New System.Drawing.Size(154, 21)
        Me.cmbTRFaixa1.TabIndex = 0
        '
        'nUDLowR1
        '
        Me.nUDLowR1.Location = New System.Drawing.Point(102, 137)
        Me.nUDLowR1.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUDLowR1.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUDLowR1.Name = "nUDLowR1"
        Me.nUDLowR1.Size = New System.Drawing.Size(73, 20)
        Me.nUDLowR1.TabIndex = 9
        '
        'lblTRHighXS
        '
        Me.lblTRHighXS.AutoSize = True
        Me.lblTRHighXS.Location = New System.Drawing.Point(18, 113)
        Me.lblTRHighXS.Name = "lblTRHighXS"
        Me.lblTRHighXS.Size = New System.Drawing.Size(59, 13)
        Me.lblTRHighXS.TabIndex = 5
        Me.lblTRHighXS.Text = "Limite High"
        '
        'lblTRHigh
        '
        Me.lblTRHigh.AutoSize = True
        Me.lblTRHigh.Location = New System.Drawing.Point(18, 139)
        Me.lblTRHigh.Name = "lblTRHigh"
        Me.lblTRHigh.Size = New System.Drawing.Size(57, 13)
        Me.lblTRHigh.TabIndex = 4
        Me.lblTRHigh.Text = "Limite Low"
        '
        'nUDHighR1
        '
        Me.nUDHighR1.Location = New System.Drawing.Point(102, 111)
        Me.nUDHighR1.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUDHighR1.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUDHighR1.Name = "nUDHighR1"
        Me.nUDHighR1.Size = New System.Drawing.Size(73, 20)
        Me.nUDHighR1.TabIndex = 10
        '
        'tabAlarmSaida
        '
        Me.tabAlarmSaida.Controls.Add(Me.Button3)
        Me.tabAlarmSaida.Controls.Add(Me.gbAlarmes)
        Me.tabAlarmSaida.Location = New System.Drawing.Point(4, 22)
        Me.tabAlarmSaida.Name = "tabAlarmSaida"
        Me.tabAlarmSaida.Size = New System.Drawing.Size(886, 518)
        Me.tabAlarmSaida.TabIndex = 2
        Me.tabAlarmSaida.Text = "Alarmes"
        Me.tabAlarmSaida.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(728, 44)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(105, 30)
        Me.Button3.TabIndex = 6
        Me.Button3.Text = "Fechar"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'gbAlarmes
        '
        Me.gbAlarmes.Controls.Add(Me.gbAlarme2)
        Me.gbAlarmes.Controls.Add(Me.gbAlarme1)
        Me.gbAlarmes.Location = New System.Drawing.Point(3, 3)
        Me.gbAlarmes.Name = "gbAlarmes"
        Me.gbAlarmes.Size = New System.Drawing.Size(482, 265)
        Me.gbAlarmes.TabIndex = 2
        Me.gbAlarmes.TabStop = False
        '
        'gbAlarme2
        '
        Me.gbAlarme2.Controls.Add(Me.Panel1)
        Me.gbAlarme2.ForeColor = System.Drawing.SystemColors.InfoText
        Me.gbAlarme2.Location = New System.Drawing.Point(242, 19)
        Me.gbAlarme2.Name = "gbAlarme2"
        Me.gbAlarme2.Size = New System.Drawing.Size(219, 228)
        Me.gbAlarme2.TabIndex = 34
        Me.gbAlarme2.TabStop = False
        Me.gbAlarme2.Text = "Alarme 2"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.nUDAl2T2)
        Me.Panel1.Controls.Add(Me.Label27)
        Me.Panel1.Controls.Add(Me.cmbAl2Rele)
        Me.Panel1.Controls.Add(Me.nUpDowSetPoint2)
        Me.Panel1.Controls.Add(Me.lblAl2Rele)
        Me.Panel1.Controls.Add(Me.lblSetPoint2)
        Me.Panel1.Controls.Add(Me.nUDAl2T1)
        Me.Panel1.Controls.Add(Me.lblTempoEspera2)
        Me.Panel1.Controls.Add(Me.nUpDowHisterese2)
        Me.Panel1.Controls.Add(Me.lblHisterese2)
        Me.Panel1.Controls.Add(Me.cmbAlarme2)
        Me.Panel1.Controls.Add(Me.lblCondAlarme2)
        Me.Panel1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Panel1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Panel1.Location = New System.Drawing.Point(15, 29)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Panel1.Size = New System.Drawing.Size(198, 180)
        Me.Panel1.TabIndex = 29
        Me.Panel1.TabStop = True
        '
        'nUDAl2T2
        '
        Me.nUDAl2T2.Location = New System.Drawing.Point(92, 92)
        Me.nUDAl2T2.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nUDAl2T2.Name = "nUDAl2T2"
        Me.nUDAl2T2.Size = New System.Drawing.Size(84, 20)
        Me.nUDAl2T2.TabIndex = 28
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(13, 94)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(52, 13)
        Me.Label27.TabIndex = 29
        Me.Label27.Text = "Tempo 2:"
        '
        'cmbAl2Rele
        '
        Me.cmbAl2Rele.BackColor = System.Drawing.SystemColors.Window
        Me.cmbAl2Rele.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbAl2Rele.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbAl2Rele.Location = New System.Drawing.Point(93, 146)
        Me.cmbAl2Rele.Name = "cmbAl2Rele"
        Me.cmbAl2Rele.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbAl2Rele.Size = New System.Drawing.Size(84, 21)
        Me.cmbAl2Rele.TabIndex = 26
        '
        'nUpDowSetPoint2
        '
        Me.nUpDowSetPoint2.Location = New System.Drawing.Point(93, 120)
        Me.nUpDowSetPoint2.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowSetPoint2.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowSetPoint2.Name = "nUpDowSetPoint2"
        Me.nUpDowSetPoint2.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowSetPoint2.TabIndex = 11
        '
        'lblAl2Rele
        '
        Me.lblAl2Rele.AutoSize = True
        Me.lblAl2Rele.Location = New System.Drawing.Point(14, 150)
        Me.lblAl2Rele.Name = "lblAl2Rele"
        Me.lblAl2Rele.Size = New System.Drawing.Size(76, 13)
        Me.lblAl2Rele.TabIndex = 27
        Me.lblAl2Rele.Text = "Escolher Rele:"
        '
        'lblSetPoint2
        '
        Me.lblSetPoint2.AutoSize = True
        Me.lblSetPoint2.Location = New System.Drawing.Point(14, 122)
        Me.lblSetPoint2.Name = "lblSetPoint2"
        Me.lblSetPoint2.Size = New System.Drawing.Size(53, 13)
        Me.lblSetPoint2.TabIndex = 22
        Me.lblSetPoint2.Text = "Set Point:"
        '
        'nUDAl2T1
        '
        Me.nUDAl2T1.Location = New System.Drawing.Point(93, 66)
        Me.nUDAl2T1.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nUDAl2T1.Name = "nUDAl2T1"
        Me.nUDAl2T1.Size = New System.Drawing.Size(84, 20)
        Me.nUDAl2T1.TabIndex = 10
        '
        'lblTempoEspera2
        '
        Me.lblTempoEspera2.AutoSize = True
        Me.lblTempoEspera2.Location = New System.Drawing.Point(14, 68)
        Me.lblTempoEspera2.Name = "lblTempoEspera2"
        Me.lblTempoEspera2.Size = New System.Drawing.Size(49, 13)
        Me.lblTempoEspera2.TabIndex = 21
        Me.lblTempoEspera2.Text = "Tempo 1"
        '
        'nUpDowHisterese2
        '
        Me.nUpDowHisterese2.Location = New System.Drawing.Point(93, 40)
        Me.nUpDowHisterese2.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowHisterese2.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowHisterese2.Name = "nUpDowHisterese2"
        Me.nUpDowHisterese2.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowHisterese2.TabIndex = 8
        '
        'lblHisterese2
        '
        Me.lblHisterese2.AutoSize = True
        Me.lblHisterese2.Location = New System.Drawing.Point(14, 42)
        Me.lblHisterese2.Name = "lblHisterese2"
        Me.lblHisterese2.Size = New System.Drawing.Size(54, 13)
        Me.lblHisterese2.TabIndex = 20
        Me.lblHisterese2.Text = "Histerese:"
        '
        'cmbAlarme2
        '
        Me.cmbAlarme2.BackColor = System.Drawing.SystemColors.Window
        Me.cmbAlarme2.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbAlarme2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbAlarme2.Location = New System.Drawing.Point(93, 13)
        Me.cmbAlarme2.Name = "cmbAlarme2"
        Me.cmbAlarme2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbAlarme2.Size = New System.Drawing.Size(84, 21)
        Me.cmbAlarme2.TabIndex = 8
        '
        'lblCondAlarme2
        '
        Me.lblCondAlarme2.AutoSize = True
        Me.lblCondAlarme2.Location = New System.Drawing.Point(14, 16)
        Me.lblCondAlarme2.Name = "lblCondAlarme2"
        Me.lblCondAlarme2.Size = New System.Drawing.Size(70, 13)
        Me.lblCondAlarme2.TabIndex = 19
        Me.lblCondAlarme2.Text = "Cond Alarme:"
        '
        'gbAlarme1
        '
        Me.gbAlarme1.Controls.Add(Me.picAlarm)
        Me.gbAlarme1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.gbAlarme1.Location = New System.Drawing.Point(6, 19)
        Me.gbAlarme1.Name = "gbAlarme1"
        Me.gbAlarme1.Size = New System.Drawing.Size(230, 228)
        Me.gbAlarme1.TabIndex = 33
        Me.gbAlarme1.TabStop = False
        Me.gbAlarme1.Text = "Alarme 1"
        '
        'picAlarm
        '
        Me.picAlarm.BackColor = System.Drawing.Color.White
        Me.picAlarm.Controls.Add(Me.nUDAl1T2)
        Me.picAlarm.Controls.Add(Me.Label26)
        Me.picAlarm.Controls.Add(Me.cmbAl1Rele)
        Me.picAlarm.Controls.Add(Me.lblAl1Rele)
        Me.picAlarm.Controls.Add(Me.nUpDowSetPoint1)
        Me.picAlarm.Controls.Add(Me.lblSetPoint1)
        Me.picAlarm.Controls.Add(Me.nUDAl1T1)
        Me.picAlarm.Controls.Add(Me.lblTempoEspera1)
        Me.picAlarm.Controls.Add(Me.nUpDowHisterese1)
        Me.picAlarm.Controls.Add(Me.lblHisterese1)
        Me.picAlarm.Controls.Add(Me.cmbAlarme1)
        Me.picAlarm.Controls.Add(Me.lblCondAlarme1)
        Me.picAlarm.Cursor = System.Windows.Forms.Cursors.Default
        Me.picAlarm.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picAlarm.Location = New System.Drawing.Point(15, 29)
        Me.picAlarm.Name = "picAlarm"
        Me.picAlarm.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picAlarm.Size = New System.Drawing.Size(201, 180)
        Me.picAlarm.TabIndex = 29
        Me.picAlarm.TabStop = True
        '
        'nUDAl1T2
        '
        Me.nUDAl1T2.Location = New System.Drawing.Point(98, 92)
        Me.nUDAl1T2.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nUDAl1T2.Name = "nUDAl1T2"
        Me.nUDAl1T2.Size = New System.Drawing.Size(84, 20)
        Me.nUDAl1T2.TabIndex = 26
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(19, 94)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(52, 13)
        Me.Label26.TabIndex = 27
        Me.Label26.Text = "Tempo 2:"
        '
        'cmbAl1Rele
        '
        Me.cmbAl1Rele.BackColor = System.Drawing.SystemColors.Window
        Me.cmbAl1Rele.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbAl1Rele.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbAl1Rele.Location = New System.Drawing.Point(98, 144)
        Me.cmbAl1Rele.Name = "cmbAl1Rele"
        Me.cmbAl1Rele.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbAl1Rele.Size = New System.Drawing.Size(84, 21)
        Me.cmbAl1Rele.TabIndex = 24
        '
        'lblAl1Rele
        '
        Me.lblAl1Rele.AutoSize = True
        Me.lblAl1Rele.Location = New System.Drawing.Point(19, 148)
        Me.lblAl1Rele.Name = "lblAl1Rele"
        Me.lblAl1Rele.Size = New System.Drawing.Size(76, 13)
        Me.lblAl1Rele.TabIndex = 25
        Me.lblAl1Rele.Text = "Escolher Rele:"
        '
        'nUpDowSetPoint1
        '
        Me.nUpDowSetPoint1.Location = New System.Drawing.Point(98, 118)
        Me.nUpDowSetPoint1.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowSetPoint1.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowSetPoint1.Name = "nUpDowSetPoint1"
        Me.nUpDowSetPoint1.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowSetPoint1.TabIndex = 11
        '
        'lblSetPoint1
        '
        Me.lblSetPoint1.AutoSize = True
        Me.lblSetPoint1.Location = New System.Drawing.Point(19, 120)
        Me.lblSetPoint1.Name = "lblSetPoint1"
        Me.lblSetPoint1.Size = New System.Drawing.Size(53, 13)
        Me.lblSetPoint1.TabIndex = 22
        Me.lblSetPoint1.Text = "Set Point:"
        '
        'nUDAl1T1
        '
        Me.nUDAl1T1.Location = New System.Drawing.Point(98, 66)
        Me.nUDAl1T1.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nUDAl1T1.Name = "nUDAl1T1"
        Me.nUDAl1T1.Size = New System.Drawing.Size(84, 20)
        Me.nUDAl1T1.TabIndex = 10
        '
        'lblTempoEspera1
        '
        Me.lblTempoEspera1.AutoSize = True
        Me.lblTempoEspera1.Location = New System.Drawing.Point(19, 68)
        Me.lblTempoEspera1.Name = "lblTempoEspera1"
        Me.lblTempoEspera1.Size = New System.Drawing.Size(52, 13)
        Me.lblTempoEspera1.TabIndex = 21
        Me.lblTempoEspera1.Text = "Tempo 1:"
        '
        'nUpDowHisterese1
        '
        Me.nUpDowHisterese1.Location = New System.Drawing.Point(98, 40)
        Me.nUpDowHisterese1.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUpDowHisterese1.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUpDowHisterese1.Name = "nUpDowHisterese1"
        Me.nUpDowHisterese1.Size = New System.Drawing.Size(84, 20)
        Me.nUpDowHisterese1.TabIndex = 8
        '
        'lblHisterese1
        '
        Me.lblHisterese1.AutoSize = True
        Me.lblHisterese1.Location = New System.Drawing.Point(19, 42)
        Me.lblHisterese1.Name = "lblHisterese1"
        Me.lblHisterese1.Size = New System.Drawing.Size(54, 13)
        Me.lblHisterese1.TabIndex = 20
        Me.lblHisterese1.Text = "Histerese:"
        '
        'cmbAlarme1
        '
        Me.cmbAlarme1.BackColor = System.Drawing.SystemColors.Window
        Me.cmbAlarme1.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbAlarme1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbAlarme1.Location = New System.Drawing.Point(98, 13)
        Me.cmbAlarme1.Name = "cmbAlarme1"
        Me.cmbAlarme1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbAlarme1.Size = New System.Drawing.Size(84, 21)
        Me.cmbAlarme1.TabIndex = 8
        '
        'lblCondAlarme1
        '
        Me.lblCondAlarme1.AutoSize = True
        Me.lblCondAlarme1.Location = New System.Drawing.Point(19, 16)
        Me.lblCondAlarme1.Name = "lblCondAlarme1"
        Me.lblCondAlarme1.Size = New System.Drawing.Size(70, 13)
        Me.lblCondAlarme1.TabIndex = 19
        Me.lblCondAlarme1.Text = "Cond Alarme:"
        '
        'tabGeral
        '
        Me.tabGeral.Controls.Add(Me.gbdNumPtsBrix)
        Me.tabGeral.Controls.Add(Me.gbTempRef)
        Me.tabGeral.Controls.Add(Me.gbdThresholdFiltro)
        Me.tabGeral.Controls.Add(Me.gbCoefTemp)
        Me.tabGeral.Controls.Add(Me.GroupBox8)
        Me.tabGeral.Controls.Add(Me.gbAntenaAr)
        Me.tabGeral.Controls.Add(Me.GroupBox12)
        Me.tabGeral.Controls.Add(Me.GroupBox19)
        Me.tabGeral.Controls.Add(Me.gbTipoSinal)
        Me.tabGeral.Controls.Add(Me.gbCtrlLin)
        Me.tabGeral.Controls.Add(Me.gbEntradaDigital)
        Me.tabGeral.Controls.Add(Me.Button7)
        Me.tabGeral.Controls.Add(Me.GroupBox1)
        Me.tabGeral.Controls.Add(Me.GroupBox14)
        Me.tabGeral.Controls.Add(Me.gbTempUnidades)
        Me.tabGeral.Location = New System.Drawing.Point(4, 22)
        Me.tabGeral.Name = "tabGeral"
        Me.tabGeral.Padding = New System.Windows.Forms.Padding(3)
        Me.tabGeral.Size = New System.Drawing.Size(886, 518)
        Me.tabGeral.TabIndex = 7
        Me.tabGeral.Text = "Geral"
        Me.tabGeral.UseVisualStyleBackColor = True
        '
        'gbdNumPtsBrix
        '
        Me.gbdNumPtsBrix.Controls.Add(Me.cmdEnviarNumPtsFiltro)
        Me.gbdNumPtsBrix.Controls.Add(Me.cmdLerNumPtsFiltro)
        Me.gbdNumPtsBrix.Controls.Add(Me.nDUNumPtsFiltro)
        Me.gbdNumPtsBrix.Controls.Add(Me.txtNumPtsFiltro)
        Me.gbdNumPtsBrix.Location = New System.Drawing.Point(497, 170)
        Me.gbdNumPtsBrix.Name = "gbdNumPtsBrix"
        Me.gbdNumPtsBrix.Size = New System.Drawing.Size(183, 126)
        Me.gbdNumPtsBrix.TabIndex = 123
        Me.gbdNumPtsBrix.TabStop = False
        Me.gbdNumPtsBrix.Text = "Numero Pontos Filtro Brix"
        '
        'cmdEnviarNumPtsFiltro
        '
        Me.cmdEnviarNumPtsFiltro.Location = New System.Drawing.Point(106, 75)
        Me.cmdEnviarNumPtsFiltro.Name = "cmdEnviarNumPtsFiltro"
        Me.cmdEnviarNumPtsFiltro.Size = New System.Drawing.Size(65, 24)
        Me.cmdEnviarNumPtsFiltro.TabIndex = 3
        Me.cmdEnviarNumPtsFiltro.Text = "Enviar"
        Me.cmdEnviarNumPtsFiltro.UseVisualStyleBackColor = True
        '
        'cmdLerNumPtsFiltro
        '
        Me.cmdLerNumPtsFiltro.Location = New System.Drawing.Point(104, 33)
        Me.cmdLerNumPtsFiltro.Name = "cmdLerNumPtsFiltro"
        Me.cmdLerNumPtsFiltro.Size = New System.Drawing.Size(65, 24)
        Me.cmdLerNumPtsFiltro.TabIndex = 2
        Me.cmdLerNumPtsFiltro.Text = "Ler"
        Me.cmdLerNumPtsFiltro.UseVisualStyleBackColor = True
        '
        'nDUNumPtsFiltro
        '
        Me.nDUNumPtsFiltro.Location = New System.Drawing.Point(15, 77)
        Me.nDUNumPtsFiltro.Maximum = New Decimal(New Integer() {150, 0, 0, 0})
        Me.nDUNumPtsFiltro.Minimum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.nDUNumPtsFiltro.Name = "nDUNumPtsFiltro"
        Me.nDUNumPtsFiltro.Size = New System.Drawing.Size(82, 20)
        Me.nDUNumPtsFiltro.TabIndex = 1
        Me.nDUNumPtsFiltro.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'txtNumPtsFiltro
        '
        Me.txtNumPtsFiltro.Location = New System.Drawing.Point(16, 33)
        Me.txtNumPtsFiltro.Name = "txtNumPtsFiltro"
        Me.txtNumPtsFiltro.ReadOnly = True
        Me.txtNumPtsFiltro.Size = New System.Drawing.Size(82, 20)
        Me.txtNumPtsFiltro.TabIndex = 0
        '
        'gbTempRef
        '
        Me.gbTempRef.Controls.Add(Me.cmdEnviarTempRef)
        Me.gbTempRef.Controls.Add(Me.cmdLerTempRef)
        Me.gbTempRef.Controls.Add(Me.nUDTempRef)
        Me.gbTempRef.Controls.Add(Me.txtTempRef)
        Me.gbTempRef.Location = New System.Drawing.Point(300, 170)
        Me.gbTempRef.Name = "gbTempRef"
        Me.gbTempRef.Size = New System.Drawing.Size(183, 126)
        Me.gbTempRef.TabIndex = 121
    End Sub

End Class
