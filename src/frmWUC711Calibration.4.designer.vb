Partial Class frmWUC711Calibration
    Inherits System.Windows.Forms.Form

    'NOTA: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.


    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Me.txtZeroPT100AD_C7_Linha.ReadOnly = True
        Me.txtZeroPT100AD_C7_Linha.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroPT100AD_C7_Linha.TabIndex = 45
        '
        'txtZeroPT100AD_C7
        '
        Me.txtZeroPT100AD_C7.AcceptsReturn = True
        Me.txtZeroPT100AD_C7.Location = New System.Drawing.Point(71, 17)
        Me.txtZeroPT100AD_C7.Name = "txtZeroPT100AD_C7"
        Me.txtZeroPT100AD_C7.ReadOnly = True
        Me.txtZeroPT100AD_C7.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroPT100AD_C7.TabIndex = 45
        '
        'cmdZeroPT100_C7
        '
        Me.cmdZeroPT100_C7.Location = New System.Drawing.Point(6, 15)
        Me.cmdZeroPT100_C7.Name = "cmdZeroPT100_C7"
        Me.cmdZeroPT100_C7.Size = New System.Drawing.Size(50, 23)
        Me.cmdZeroPT100_C7.TabIndex = 44
        Me.cmdZeroPT100_C7.Text = "Zero"
        Me.cmdZeroPT100_C7.UseVisualStyleBackColor = True
        '
        'gbZeroPT100_C2
        '
        Me.gbZeroPT100_C2.Controls.Add(Me.Label40)
        Me.gbZeroPT100_C2.Controls.Add(Me.Label48)
        Me.gbZeroPT100_C2.Controls.Add(Me.txtZeroPT100AD_C2_Linha)
        Me.gbZeroPT100_C2.Controls.Add(Me.txtZeroPT100AD_C2)
        Me.gbZeroPT100_C2.Controls.Add(Me.cmdZeroPT100_C2)
        Me.gbZeroPT100_C2.ForeColor = System.Drawing.Color.Red
        Me.gbZeroPT100_C2.Location = New System.Drawing.Point(6, 80)
        Me.gbZeroPT100_C2.Name = "gbZeroPT100_C2"
        Me.gbZeroPT100_C2.Size = New System.Drawing.Size(194, 68)
        Me.gbZeroPT100_C2.TabIndex = 86
        Me.gbZeroPT100_C2.TabStop = False
        Me.gbZeroPT100_C2.Text = " Escala PT-100 C2"
        Me.gbZeroPT100_C2.Visible = False
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(154, 46)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(33, 13)
        Me.Label40.TabIndex = 61
        Me.Label40.Text = "Linha"
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(154, 22)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(40, 13)
        Me.Label48.TabIndex = 60
        Me.Label48.Text = "Normal"
        '
        'txtZeroPT100AD_C2_Linha
        '
        Me.txtZeroPT100AD_C2_Linha.AcceptsReturn = True
        Me.txtZeroPT100AD_C2_Linha.Location = New System.Drawing.Point(71, 43)
        Me.txtZeroPT100AD_C2_Linha.Name = "txtZeroPT100AD_C2_Linha"
        Me.txtZeroPT100AD_C2_Linha.ReadOnly = True
        Me.txtZeroPT100AD_C2_Linha.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroPT100AD_C2_Linha.TabIndex = 45
        '
        'txtZeroPT100AD_C2
        '
        Me.txtZeroPT100AD_C2.AcceptsReturn = True
        Me.txtZeroPT100AD_C2.Location = New System.Drawing.Point(71, 17)
        Me.txtZeroPT100AD_C2.Name = "txtZeroPT100AD_C2"
        Me.txtZeroPT100AD_C2.ReadOnly = True
        Me.txtZeroPT100AD_C2.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroPT100AD_C2.TabIndex = 45
        '
        'cmdZeroPT100_C2
        '
        Me.cmdZeroPT100_C2.Location = New System.Drawing.Point(6, 15)
        Me.cmdZeroPT100_C2.Name = "cmdZeroPT100_C2"
        Me.cmdZeroPT100_C2.Size = New System.Drawing.Size(50, 23)
        Me.cmdZeroPT100_C2.TabIndex = 44
        Me.cmdZeroPT100_C2.Text = "Zero"
        Me.cmdZeroPT100_C2.UseVisualStyleBackColor = True
        '
        'gbZeroPT100_C6
        '
        Me.gbZeroPT100_C6.Controls.Add(Me.Label63)
        Me.gbZeroPT100_C6.Controls.Add(Me.Label64)
        Me.gbZeroPT100_C6.Controls.Add(Me.txtZeroPT100AD_C6_Linha)
        Me.gbZeroPT100_C6.Controls.Add(Me.txtZeroPT100AD_C6)
        Me.gbZeroPT100_C6.Controls.Add(Me.cmdZeroPT100_C6)
        Me.gbZeroPT100_C6.ForeColor = System.Drawing.Color.Red
        Me.gbZeroPT100_C6.Location = New System.Drawing.Point(206, 6)
        Me.gbZeroPT100_C6.Name = "gbZeroPT100_C6"
        Me.gbZeroPT100_C6.Size = New System.Drawing.Size(194, 68)
        Me.gbZeroPT100_C6.TabIndex = 90
        Me.gbZeroPT100_C6.TabStop = False
        Me.gbZeroPT100_C6.Text = " Escala PT-100 C6"
        Me.gbZeroPT100_C6.Visible = False
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Location = New System.Drawing.Point(154, 46)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(33, 13)
        Me.Label63.TabIndex = 61
        Me.Label63.Text = "Linha"
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Location = New System.Drawing.Point(154, 22)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(40, 13)
        Me.Label64.TabIndex = 60
        Me.Label64.Text = "Normal"
        '
        'txtZeroPT100AD_C6_Linha
        '
        Me.txtZeroPT100AD_C6_Linha.AcceptsReturn = True
        Me.txtZeroPT100AD_C6_Linha.Location = New System.Drawing.Point(71, 43)
        Me.txtZeroPT100AD_C6_Linha.Name = "txtZeroPT100AD_C6_Linha"
        Me.txtZeroPT100AD_C6_Linha.ReadOnly = True
        Me.txtZeroPT100AD_C6_Linha.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroPT100AD_C6_Linha.TabIndex = 45
        '
        'txtZeroPT100AD_C6
        '
        Me.txtZeroPT100AD_C6.AcceptsReturn = True
        Me.txtZeroPT100AD_C6.Location = New System.Drawing.Point(71, 17)
        Me.txtZeroPT100AD_C6.Name = "txtZeroPT100AD_C6"
        Me.txtZeroPT100AD_C6.ReadOnly = True
        Me.txtZeroPT100AD_C6.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroPT100AD_C6.TabIndex = 45
        '
        'cmdZeroPT100_C6
        '
        Me.cmdZeroPT100_C6.Location = New System.Drawing.Point(6, 15)
        Me.cmdZeroPT100_C6.Name = "cmdZeroPT100_C6"
        Me.cmdZeroPT100_C6.Size = New System.Drawing.Size(50, 23)
        Me.cmdZeroPT100_C6.TabIndex = 44
        Me.cmdZeroPT100_C6.Text = "Zero"
        Me.cmdZeroPT100_C6.UseVisualStyleBackColor = True
        '
        'tabCorrentePT100
        '
        Me.tabCorrentePT100.Controls.Add(Me.gbCurrPT100_C16)
        Me.tabCorrentePT100.Controls.Add(Me.gbCurrPT100_C15)
        Me.tabCorrentePT100.Controls.Add(Me.gbCurrPT100_C14)
        Me.tabCorrentePT100.Controls.Add(Me.gbCurrPT100_C13)
        Me.tabCorrentePT100.Controls.Add(Me.gbCurrPT100_C12)
        Me.tabCorrentePT100.Controls.Add(Me.gbCurrPT100_C11)
        Me.tabCorrentePT100.Controls.Add(Me.gbCurrPT100_C10)
        Me.tabCorrentePT100.Controls.Add(Me.gbCurrPT100_C9)
        Me.tabCorrentePT100.Controls.Add(Me.gbCurrPT100_C8)
        Me.tabCorrentePT100.Controls.Add(Me.gbCurrPT100_C7)
        Me.tabCorrentePT100.Controls.Add(Me.gbCurrPT100_C6)
        Me.tabCorrentePT100.Controls.Add(Me.gbCurrPT100_C5)
        Me.tabCorrentePT100.Controls.Add(Me.gbCurrPT100_C4)
        Me.tabCorrentePT100.Controls.Add(Me.gbCurrPT100_C3)
        Me.tabCorrentePT100.Controls.Add(Me.gbCurrPT100_C2)
        Me.tabCorrentePT100.Controls.Add(Me.gbCurrPT100_C1)
        Me.tabCorrentePT100.Location = New System.Drawing.Point(4, 22)
        Me.tabCorrentePT100.Name = "tabCorrentePT100"
        Me.tabCorrentePT100.Padding = New System.Windows.Forms.Padding(3)
        Me.tabCorrentePT100.Size = New System.Drawing.Size(808, 429)
        Me.tabCorrentePT100.TabIndex = 1
        Me.tabCorrentePT100.Text = "Corrente"
        Me.tabCorrentePT100.UseVisualStyleBackColor = True
        '
        'gbCurrPT100_C16
        '
        Me.gbCurrPT100_C16.Controls.Add(Me.Label89)
        Me.gbCurrPT100_C16.Controls.Add(Me.cmdCorrentePT100_C16)
        Me.gbCurrPT100_C16.Controls.Add(Me.txtCorrPT100_800_C16)
        Me.gbCurrPT100_C16.ForeColor = System.Drawing.Color.Red
        Me.gbCurrPT100_C16.Location = New System.Drawing.Point(469, 62)
        Me.gbCurrPT100_C16.Name = "gbCurrPT100_C16"
        Me.gbCurrPT100_C16.Size = New System.Drawing.Size(209, 50)
        Me.gbCurrPT100_C16.TabIndex = 98
        Me.gbCurrPT100_C16.TabStop = False
        Me.gbCurrPT100_C16.Text = "Corrente PT-100 para 800 graus C16"
        Me.gbCurrPT100_C16.Visible = False
        '
        'Label89
        '
        Me.Label89.AutoSize = True
        Me.Label89.Location = New System.Drawing.Point(169, 23)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(20, 13)
        Me.Label89.TabIndex = 55
        Me.Label89.Text = "uA"
        '
        'cmdCorrentePT100_C16
        '
        Me.cmdCorrentePT100_C16.Location = New System.Drawing.Point(6, 19)
        Me.cmdCorrentePT100_C16.Name = "cmdCorrentePT100_C16"
        Me.cmdCorrentePT100_C16.Size = New System.Drawing.Size(50, 23)
        Me.cmdCorrentePT100_C16.TabIndex = 54
        Me.cmdCorrentePT100_C16.Text = "Enviar"
        Me.cmdCorrentePT100_C16.UseVisualStyleBackColor = True
        '
        'txtCorrPT100_800_C16
        '
        Me.txtCorrPT100_800_C16.Location = New System.Drawing.Point(86, 20)
        Me.txtCorrPT100_800_C16.Name = "txtCorrPT100_800_C16"
        Me.txtCorrPT100_800_C16.ReadOnly = True
        Me.txtCorrPT100_800_C16.Size = New System.Drawing.Size(77, 20)
        Me.txtCorrPT100_800_C16.TabIndex = 38
        '
        'gbCurrPT100_C15
        '
        Me.gbCurrPT100_C15.Controls.Add(Me.Label88)
        Me.gbCurrPT100_C15.Controls.Add(Me.cmdCorrentePT100_C15)
        Me.gbCurrPT100_C15.Controls.Add(Me.txtCorrPT100_800_C15)
        Me.gbCurrPT100_C15.ForeColor = System.Drawing.Color.Red
        Me.gbCurrPT100_C15.Location = New System.Drawing.Point(469, 6)
        Me.gbCurrPT100_C15.Name = "gbCurrPT100_C15"
        Me.gbCurrPT100_C15.Size = New System.Drawing.Size(209, 50)
        Me.gbCurrPT100_C15.TabIndex = 97
        Me.gbCurrPT100_C15.TabStop = False
        Me.gbCurrPT100_C15.Text = "Corrente PT-100 para 800 graus C15"
        Me.gbCurrPT100_C15.Visible = False
        '
        'Label88
        '
        Me.Label88.AutoSize = True
        Me.Label88.Location = New System.Drawing.Point(169, 23)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(20, 13)
        Me.Label88.TabIndex = 55
        Me.Label88.Text = "uA"
        '
        'cmdCorrentePT100_C15
        '
        Me.cmdCorrentePT100_C15.Location = New System.Drawing.Point(6, 19)
        Me.cmdCorrentePT100_C15.Name = "cmdCorrentePT100_C15"
        Me.cmdCorrentePT100_C15.Size = New System.Drawing.Size(50, 23)
        Me.cmdCorrentePT100_C15.TabIndex = 54
        Me.cmdCorrentePT100_C15.Text = "Enviar"
        Me.cmdCorrentePT100_C15.UseVisualStyleBackColor = True
        '
        'txtCorrPT100_800_C15
        '
        Me.txtCorrPT100_800_C15.Location = New System.Drawing.Point(86, 20)
        Me.txtCorrPT100_800_C15.Name = "txtCorrPT100_800_C15"
        Me.txtCorrPT100_800_C15.ReadOnly = True
        Me.txtCorrPT100_800_C15.Size = New System.Drawing.Size(77, 20)
        Me.txtCorrPT100_800_C15.TabIndex = 38
        '
        'gbCurrPT100_C14
        '
        Me.gbCurrPT100_C14.Controls.Add(Me.Label87)
        Me.gbCurrPT100_C14.Controls.Add(Me.cmdCorrentePT100_C14)
        Me.gbCurrPT100_C14.Controls.Add(Me.txtCorrPT100_800_C14)
        Me.gbCurrPT100_C14.ForeColor = System.Drawing.Color.Red
        Me.gbCurrPT100_C14.Location = New System.Drawing.Point(236, 342)
        Me.gbCurrPT100_C14.Name = "gbCurrPT100_C14"
        Me.gbCurrPT100_C14.Size = New System.Drawing.Size(209, 50)
        Me.gbCurrPT100_C14.TabIndex = 96
        Me.gbCurrPT100_C14.TabStop = False
        Me.gbCurrPT100_C14.Text = "Corrente PT-100 para 800 graus C14"
        Me.gbCurrPT100_C14.Visible = False
        '
        'Label87
        '
        Me.Label87.AutoSize = True
        Me.Label87.Location = New System.Drawing.Point(169, 23)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(20, 13)
        Me.Label87.TabIndex = 55
        Me.Label87.Text = "uA"
        '
        'cmdCorrentePT100_C14
        '
        Me.cmdCorrentePT100_C14.Location = New System.Drawing.Point(6, 19)
        Me.cmdCorrentePT100_C14.Name = "cmdCorrentePT100_C14"
        Me.cmdCorrentePT100_C14.Size = New System.Drawing.Size(50, 23)
        Me.cmdCorrentePT100_C14.TabIndex = 54
        Me.cmdCorrentePT100_C14.Text = "Enviar"
        Me.cmdCorrentePT100_C14.UseVisualStyleBackColor = True
        '
        'txtCorrPT100_800_C14
        '
        Me.txtCorrPT100_800_C14.Location = New System.Drawing.Point(86, 20)
        Me.txtCorrPT100_800_C14.Name = "txtCorrPT100_800_C14"
        Me.txtCorrPT100_800_C14.ReadOnly = True
        Me.txtCorrPT100_800_C14.Size = New System.Drawing.Size(77, 20)
        Me.txtCorrPT100_800_C14.TabIndex = 38
        '
        'gbCurrPT100_C13
        '
        Me.gbCurrPT100_C13.Controls.Add(Me.Label86)
        Me.gbCurrPT100_C13.Controls.Add(Me.cmdCorrentePT100_C13)
        Me.gbCurrPT100_C13.Controls.Add(Me.txtCorrPT100_800_C13)
        Me.gbCurrPT100_C13.ForeColor = System.Drawing.Color.Red
        Me.gbCurrPT100_C13.Location = New System.Drawing.Point(236, 286)
        Me.gbCurrPT100_C13.Name = "gbCurrPT100_C13"
        Me.gbCurrPT100_C13.Size = New System.Drawing.Size(209, 50)
        Me.gbCurrPT100_C13.TabIndex = 95
        Me.gbCurrPT100_C13.TabStop = False
        Me.gbCurrPT100_C13.Text = "Corrente PT-100 para 800 graus C13"
        Me.gbCurrPT100_C13.Visible = False
        '
        'Label86
        '
        Me.Label86.AutoSize = True
        Me.Label86.Location = New System.Drawing.Point(169, 23)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(20, 13)
        Me.Label86.TabIndex = 55
        Me.Label86.Text = "uA"
        '
        'cmdCorrentePT100_C13
        '
        Me.cmdCorrentePT100_C13.Location = New System.Drawing.Point(6, 19)
        Me.cmdCorrentePT100_C13.Name = "cmdCorrentePT100_C13"
        Me.cmdCorrentePT100_C13.Size = New System.Drawing.Size(50, 23)
        Me.cmdCorrentePT100_C13.TabIndex = 54
        Me.cmdCorrentePT100_C13.Text = "Enviar"
        Me.cmdCorrentePT100_C13.UseVisualStyleBackColor = True
        '
        'txtCorrPT100_800_C13
        '
        Me.txtCorrPT100_800_C13.Location = New System.Drawing.Point(86, 20)
        Me.txtCorrPT100_800_C13.Name = "txtCorrPT100_800_C13"
        Me.txtCorrPT100_800_C13.ReadOnly = True
        Me.txtCorrPT100_800_C13.Size = New System.Drawing.Size(77, 20)
        Me.txtCorrPT100_800_C13.TabIndex = 38
        '
        'gbCurrPT100_C12
        '
        Me.gbCurrPT100_C12.Controls.Add(Me.Label85)
        Me.gbCurrPT100_C12.Controls.Add(Me.cmdCorrentePT100_C12)
        Me.gbCurrPT100_C12.Controls.Add(Me.txtCorrPT100_800_C12)
        Me.gbCurrPT100_C12.ForeColor = System.Drawing.Color.Red
        Me.gbCurrPT100_C12.Location = New System.Drawing.Point(236, 230)
        Me.gbCurrPT100_C12.Name = "gbCurrPT100_C12"
        Me.gbCurrPT100_C12.Size = New System.Drawing.Size(209, 50)
        Me.gbCurrPT100_C12.TabIndex = 94
        Me.gbCurrPT100_C12.TabStop = False
        Me.gbCurrPT100_C12.Text = "Corrente PT-100 para 800 graus C12"
        Me.gbCurrPT100_C12.Visible = False
        '
        'Label85
        '
        Me.Label85.AutoSize = True
        Me.Label85.Location = New System.Drawing.Point(169, 23)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(20, 13)
        Me.Label85.TabIndex = 55
        Me.Label85.Text = "uA"
        '
        'cmdCorrentePT100_C12
        '
        Me.cmdCorrentePT100_C12.Location = New System.Drawing.Point(6, 19)
        Me.cmdCorrentePT100_C12.Name = "cmdCorrentePT100_C12"
        Me.cmdCorrentePT100_C12.Size = New System.Drawing.Size(50, 23)
        Me.cmdCorrentePT100_C12.TabIndex = 54
        Me.cmdCorrentePT100_C12.Text = "Enviar"
        Me.cmdCorrentePT100_C12.UseVisualStyleBackColor = True
        '
        'txtCorrPT100_800_C12
        '
        Me.txtCorrPT100_800_C12.Location = New System.Drawing.Point(86, 20)
        Me.txtCorrPT100_800_C12.Name = "txtCorrPT100_800_C12"
        Me.txtCorrPT100_800_C12.ReadOnly = True
        Me.txtCorrPT100_800_C12.Size = New System.Drawing.Size(77, 20)
        Me.txtCorrPT100_800_C12.TabIndex = 38
        '
        'gbCurrPT100_C11
        '
        Me.gbCurrPT100_C11.Controls.Add(Me.Label84)
        Me.gbCurrPT100_C11.Controls.Add(Me.cmdCorrentePT100_C11)
        Me.gbCurrPT100_C11.Controls.Add(Me.txtCorrPT100_800_C11)
        Me.gbCurrPT100_C11.ForeColor = System.Drawing.Color.Red
        Me.gbCurrPT100_C11.Location = New System.Drawing.Point(236, 174)
        Me.gbCurrPT100_C11.Name = "gbCurrPT100_C11"
        Me.gbCurrPT100_C11.Size = New System.Drawing.Size(209, 50)
        Me.gbCurrPT100_C11.TabIndex = 93
        Me.gbCurrPT100_C11.TabStop = False
        Me.gbCurrPT100_C11.Text = "Corrente PT-100 para 800 graus C11"
        Me.gbCurrPT100_C11.Visible = False
        '
        'Label84
        '
        Me.Label84.AutoSize = True
        Me.Label84.Location = New System.Drawing.Point(169, 23)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(20, 13)
        Me.Label84.TabIndex = 55
        Me.Label84.Text = "uA"
        '
        'cmdCorrentePT100_C11
        '
        Me.cmdCorrentePT100_C11.Location = New System.Drawing.Point(6, 19)
        Me.cmdCorrentePT100_C11.Name = "cmdCorrentePT100_C11"
        Me.cmdCorrentePT100_C11.Size = New System.Drawing.Size(50, 23)
        Me.cmdCorrentePT100_C11.TabIndex = 54
        Me.cmdCorrentePT100_C11.Text = "Enviar"
        Me.cmdCorrentePT100_C11.UseVisualStyleBackColor = True
        '
        'txtCorrPT100_800_C11
        '
        Me.txtCorrPT100_800_C11.Location = New System.Drawing.Point(86, 20)
        Me.txtCorrPT100_800_C11.Name = "txtCorrPT100_800_C11"
        Me.txtCorrPT100_800_C11.ReadOnly = True
        Me.txtCorrPT100_800_C11.Size = New System.Drawing.Size(77, 20)
        Me.txtCorrPT100_800_C11.TabIndex = 38
        '
        'gbCurrPT100_C10
        '
        Me.gbCurrPT100_C10.Controls.Add(Me.Label83)
        Me.gbCurrPT100_C10.Controls.Add(Me.cmdCorrentePT100_C10)
        Me.gbCurrPT100_C10.Controls.Add(Me.txtCorrPT100_800_C10)
        Me.gbCurrPT100_C10.ForeColor = System.Drawing.Color.Red
        Me.gbCurrPT100_C10.Location = New System.Drawing.Point(236, 118)
        Me.gbCurrPT100_C10.Name = "gbCurrPT100_C10"
        Me.gbCurrPT100_C10.Size = New System.Drawing.Size(209, 50)
        Me.gbCurrPT100_C10.TabIndex = 92
        Me.gbCurrPT100_C10.TabStop = False
        Me.gbCurrPT100_C10.Text = "Corrente PT-100 para 800 graus C10"
        Me.gbCurrPT100_C10.Visible = False
        '
        'Label83
        '
        Me.Label83.AutoSize = True
        Me.Label83.Location = New System.Drawing.Point(169, 23)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(20, 13)
        Me.Label83.TabIndex = 55
        Me.Label83.Text = "uA"
        '
        'cmdCorrentePT100_C10
        '
        Me.cmdCorrentePT100_C10.Location = New System.Drawing.Point(6, 19)
        Me.cmdCorrentePT100_C10.Name = "cmdCorrentePT100_C10"
        Me.cmdCorrentePT100_C10.Size = New System.Drawing.Size(50, 23)
        Me.cmdCorrentePT100_C10.TabIndex = 54
        Me.cmdCorrentePT100_C10.Text = "Enviar"
        Me.cmdCorrentePT100_C10.UseVisualStyleBackColor = True
        '
        'txtCorrPT100_800_C10
        '
        Me.txtCorrPT100_800_C10.Location = New System.Drawing.Point(86, 20)
        Me.txtCorrPT100_800_C10.Name = "txtCorrPT100_800_C10"
        Me.txtCorrPT100_800_C10.ReadOnly = True
        Me.txtCorrPT100_800_C10.Size = New System.Drawing.Size(77, 20)
        Me.txtCorrPT100_800_C10.TabIndex = 38
        '
        'gbCurrPT100_C9
        '
        Me.gbCurrPT100_C9.Controls.Add(Me.Label82)
        Me.gbCurrPT100_C9.Controls.Add(Me.cmdCorrentePT100_C9)
        Me.gbCurrPT100_C9.Controls.Add(Me.txtCorrPT100_800_C9)
        Me.gbCurrPT100_C9.ForeColor = System.Drawing.Color.Red
        Me.gbCurrPT100_C9.Location = New System.Drawing.Point(236, 62)
        Me.gbCurrPT100_C9.Name = "gbCurrPT100_C9"
        Me.gbCurrPT100_C9.Size = New System.Drawing.Size(209, 50)
        Me.gbCurrPT100_C9.TabIndex = 91
        Me.gbCurrPT100_C9.TabStop = False
        Me.gbCurrPT100_C9.Text = "Corrente PT-100 para 800 graus C9"
        Me.gbCurrPT100_C9.Visible = False
        '
        'Label82
        '
        Me.Label82.AutoSize = True
        Me.Label82.Location = New System.Drawing.Point(169, 23)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(20, 13)
        Me.Label82.TabIndex = 55
        Me.Label82.Text = "uA"
        '
        'cmdCorrentePT100_C9
        '
        Me.cmdCorrentePT100_C9.Location = New System.Drawing.Point(6, 19)
        Me.cmdCorrentePT100_C9.Name = "cmdCorrentePT100_C9"
        Me.cmdCorrentePT100_C9.Size = New System.Drawing.Size(50, 23)
        Me.cmdCorrentePT100_C9.TabIndex = 54
        Me.cmdCorrentePT100_C9.Text = "Enviar"
        Me.cmdCorrentePT100_C9.UseVisualStyleBackColor = True
        '
        'txtCorrPT100_800_C9
        '
        Me.txtCorrPT100_800_C9.Location = New System.Drawing.Point(86, 20)
        Me.txtCorrPT100_800_C9.Name = "txtCorrPT100_800_C9"
        Me.txtCorrPT100_800_C9.ReadOnly = True
        Me.txtCorrPT100_800_C9.Size = New System.Drawing.Size(77, 20)
        Me.txtCorrPT100_800_C9.TabIndex = 38
        '
        'gbCurrPT100_C8
        '
        Me.gbCurrPT100_C8.Controls.Add(Me.Label81)
        Me.gbCurrPT100_C8.Controls.Add(Me.cmdCorrentePT100_C8)
        Me.gbCurrPT100_C8.Controls.Add(Me.txtCorrPT100_800_C8)
        Me.gbCurrPT100_C8.ForeColor = System.Drawing.Color.Red
        Me.gbCurrPT100_C8.Location = New System.Drawing.Point(236, 6)
        Me.gbCurrPT100_C8.Name = "gbCurrPT100_C8"
        Me.gbCurrPT100_C8.Size = New System.Drawing.Size(209, 50)
        Me.gbCurrPT100_C8.TabIndex = 90
        Me.gbCurrPT100_C8.TabStop = False
        Me.gbCurrPT100_C8.Text = "Corrente PT-100 para 800 graus C8"
        Me.gbCurrPT100_C8.Visible = False
        '
        'Label81
        '
        Me.Label81.AutoSize = True
        Me.Label81.Location = New System.Drawing.Point(169, 23)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(20, 13)
        Me.Label81.TabIndex = 55
        Me.Label81.Text = "uA"
        '
        'cmdCorrentePT100_C8
        '
        Me.cmdCorrentePT100_C8.Location = New System.Drawing.Point(6, 19)
        Me.cmdCorrentePT100_C8.Name = "cmdCorrentePT100_C8"
        Me.cmdCorrentePT100_C8.Size = New System.Drawing.Size(50, 23)
        Me.cmdCorrentePT100_C8.TabIndex = 54
        Me.cmdCorrentePT100_C8.Text = "Enviar"
        Me.cmdCorrentePT100_C8.UseVisualStyleBackColor = True
        '
        'txtCorrPT100_800_C8
        '
        Me.txtCorrPT100_800_C8.Location = New System.Drawing.Point(86, 20)
        Me.txtCorrPT100_800_C8.Name = "txtCorrPT100_800_C8"
        Me.txtCorrPT100_800_C8.ReadOnly = True
        Me.txtCorrPT100_800_C8.Size = New System.Drawing.Size(77, 20)
        Me.txtCorrPT100_800_C8.TabIndex = 38
        '
        'gbCurrPT100_C7
        '
        Me.gbCurrPT100_C7.Controls.Add(Me.Label80)
        Me.gbCurrPT100_C7.Controls.Add(Me.cmdCorrentePT100_C7)
        Me.gbCurrPT100_C7.Controls.Add(Me.txtCorrPT100_800_C7)
        Me.gbCurrPT100_C7.ForeColor = System.Drawing.Color.Red
        Me.gbCurrPT100_C7.Location = New System.Drawing.Point(6, 342)
        Me.gbCurrPT100_C7.Name = "gbCurrPT100_C7"
        Me.gbCurrPT100_C7.Size = New System.Drawing.Size(209, 50)
        Me.gbCurrPT100_C7.TabIndex = 89
        Me.gbCurrPT100_C7.TabStop = False
        Me.gbCurrPT100_C7.Text = "Corrente PT-100 para 800 graus C7"
        Me.gbCurrPT100_C7.Visible = False
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.Location = New System.Drawing.Point(169, 23)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(20, 13)
        Me.Label80.TabIndex = 55
        Me.Label80.Text = "uA"
        '
        'cmdCorrentePT100_C7
        '
        Me.cmdCorrentePT100_C7.Location = New System.Drawing.Point(6, 19)
        Me.cmdCorrentePT100_C7.Name = "cmdCorrentePT100_C7"
        Me.cmdCorrentePT100_C7.Size = New System.Drawing.Size(50, 23)
        Me.cmdCorrentePT100_C7.TabIndex = 54
        Me.cmdCorrentePT100_C7.Text = "Enviar"
        Me.cmdCorrentePT100_C7.UseVisualStyleBackColor = True
        '
        'txtCorrPT100_800_C7
        '
        Me.txtCorrPT100_800_C7.Location = New System.Drawing.Point(86, 20)
        Me.txtCorrPT100_800_C7.Name = "txtCorrPT100_800_C7"
        Me.txtCorrPT100_800_C7.ReadOnly = True
        Me.txtCorrPT100_800_C7.Size = New System.Drawing.Size(77, 20)
        Me.txtCorrPT100_800_C7.TabIndex = 38
        '
        'gbCurrPT100_C6
        '
        Me.gbCurrPT100_C6.Controls.Add(Me.Label79)
        Me.gbCurrPT100_C6.Controls.Add(Me.cmdCorrentePT100_C6)
        Me.gbCurrPT100_C6.Controls.Add(Me.txtCorrPT100_800_C6)
        Me.gbCurrPT100_C6.ForeColor = System.Drawing.Color.Red
        Me.gbCurrPT100_C6.Location = New System.Drawing.Point(6, 286)
        Me.gbCurrPT100_C6.Name = "gbCurrPT100_C6"
        Me.gbCurrPT100_C6.Size = New System.Drawing.Size(209, 50)
        Me.gbCurrPT100_C6.TabIndex = 88
        Me.gbCurrPT100_C6.TabStop = False
        Me.gbCurrPT100_C6.Text = "Corrente PT-100 para 800 graus C6"
        Me.gbCurrPT100_C6.Visible = False
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.Location = New System.Drawing.Point(169, 23)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(20, 13)
        Me.Label79.TabIndex = 55
        Me.Label79.Text = "uA"
        '
        'cmdCorrentePT100_C6
        '
        Me.cmdCorrentePT100_C6.Location = New System.Drawing.Point(6, 19)
        Me.cmdCorrentePT100_C6.Name = "cmdCorrentePT100_C6"
        Me.cmdCorrentePT100_C6.Size = New System.Drawing.Size(50, 23)
        Me.cmdCorrentePT100_C6.TabIndex = 54
        Me.cmdCorrentePT100_C6.Text = "Enviar"
        Me.cmdCorrentePT100_C6.UseVisualStyleBackColor = True
        '
        'txtCorrPT100_800_C6
        '
        Me.txtCorrPT100_800_C6.Location = New System.Drawing.Point(86, 20)
        Me.txtCorrPT100_800_C6.Name = "txtCorrPT100_800_C6"
        Me.txtCorrPT100_800_C6.ReadOnly = True
        Me.txtCorrPT100_800_C6.Size = New System.Drawing.Size(77, 20)
        Me.txtCorrPT100_800_C6.TabIndex = 38
        '
        'gbCurrPT100_C5
        '
        Me.gbCurrPT100_C5.Controls.Add(Me.Label78)
        Me.gbCurrPT100_C5.Controls.Add(Me.cmdCorrentePT100_C5)
        Me.gbCurrPT100_C5.Controls.Add(Me.txtCorrPT100_800_C5)
        Me.gbCurrPT100_C5.ForeColor = System.Drawing.Color.Red
        Me.gbCurrPT100_C5.Location = New System.Drawing.Point(6, 230)
        Me.gbCurrPT100_C5.Name = "gbCurrPT100_C5"
        Me.gbCurrPT100_C5.Size = New System.Drawing.Size(209, 50)
        Me.gbCurrPT100_C5.TabIndex = 87
        Me.gbCurrPT100_C5.TabStop = False
        Me.gbCurrPT100_C5.Text = "Corrente PT-100 para 800 graus C5"
        Me.gbCurrPT100_C5.Visible = False
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.Location = New System.Drawing.Point(169, 23)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(20, 13)
        Me.Label78.TabIndex = 55
        Me.Label78.Text = "uA"
        '
        'cmdCorrentePT100_C5
        '
        Me.cmdCorrentePT100_C5.Location = New System.Drawing.Point(6, 19)
        Me.cmdCorrentePT100_C5.Name = "cmdCorrentePT100_C5"
        Me.cmdCorrentePT100_C5.Size = New System.Drawing.Size(50, 23)
        Me.cmdCorrentePT100_C5.TabIndex = 54
        Me.cmdCorrentePT100_C5.Text = "Enviar"
        Me.cmdCorrentePT100_C5.UseVisualStyleBackColor = True
        '
        'txtCorrPT100_800_C5
        '
        Me.txtCorrPT100_800_C5.Location = New System.Drawing.Point(86, 20)
        Me.txtCorrPT100_800_C5.Name = "txtCorrPT100_800_C5"
        Me.txtCorrPT100_800_C5.ReadOnly = True
        Me.txtCorrPT100_800_C5.Size = New System.Drawing.Size(77, 20)
        Me.txtCorrPT100_800_C5.TabIndex = 38
        '
        'gbCurrPT100_C4
        '
        Me.gbCurrPT100_C4.Controls.Add(Me.Label77)
        Me.gbCurrPT100_C4.Controls.Add(Me.cmdCorrentePT100_C4)
        Me.gbCurrPT100_C4.Controls.Add(Me.txtCorrPT100_800_C4)
        Me.gbCurrPT100_C4.ForeColor = System.Drawing.Color.Red
        Me.gbCurrPT100_C4.Location = New System.Drawing.Point(6, 174)
        Me.gbCurrPT100_C4.Name = "gbCurrPT100_C4"
        Me.gbCurrPT100_C4.Size = New System.Drawing.Size(209, 50)
        Me.gbCurrPT100_C4.TabIndex = 86
        Me.gbCurrPT100_C4.TabStop = False
        Me.gbCurrPT100_C4.Text = "Corrente PT-100 para 800 graus C4"
        Me.gbCurrPT100_C4.Visible = False
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.Location = New System.Drawing.Point(169, 23)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(20, 13)
        Me.Label77.TabIndex = 55
        Me.Label77.Text = "uA"
        '
        'cmdCorrentePT100_C4
        '
        Me.cmdCorrentePT100_C4.Location = New System.Drawing.Point(6, 19)
        Me.cmdCorrentePT100_C4.Name = "cmdCorrentePT100_C4"
        Me.cmdCorrentePT100_C4.Size = New System.Drawing.Size(50, 23)
        Me.cmdCorrentePT100_C4.TabIndex = 54
        Me.cmdCorrentePT100_C4.Text = "Enviar"
        Me.cmdCorrentePT100_C4.UseVisualStyleBackColor = True
        '
        'txtCorrPT100_800_C4
        '
        Me.txtCorrPT100_800_C4.Location = New System.Drawing.Point(86, 20)
        Me.txtCorrPT100_800_C4.Name = "txtCorrPT100_800_C4"
        Me.txtCorrPT100_800_C4.ReadOnly = True
        Me.txtCorrPT100_800_C4.Size = New System.Drawing.Size(77, 20)
        Me.txtCorrPT100_800_C4.TabIndex = 38
        '
        'gbCurrPT100_C3
        '
        Me.gbCurrPT100_C3.Controls.Add(Me.Label8)
        Me.gbCurrPT100_C3.Controls.Add(Me.cmdCorrentePT100_C3)
        Me.gbCurrPT100_C3.Controls.Add(Me.txtCorrPT100_800_C3)
        Me.gbCurrPT100_C3.ForeColor = System.Drawing.Color.Red
        Me.gbCurrPT100_C3.Location = New System.Drawing.Point(6, 118)
        Me.gbCurrPT100_C3.Name = "gbCurrPT100_C3"
        Me.gbCurrPT100_C3.Size = New System.Drawing.Size(209, 50)
        Me.gbCurrPT100_C3.TabIndex = 85
        Me.gbCurrPT100_C3.TabStop = False
        Me.gbCurrPT100_C3.Text = "Corrente PT-100 para 800 graus C3"
        Me.gbCurrPT100_C3.Visible = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(169, 23)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(20, 13)
        Me.Label8.TabIndex = 55
        Me.Label8.Text = "uA"
        '
        'cmdCorrentePT100_C3
        '
        Me.cmdCorrentePT100_C3.Location = New System.Drawing.Point(6, 19)
        Me.cmdCorrentePT100_C3.Name = "cmdCorrentePT100_C3"
        Me.cmdCorrentePT100_C3.Size = New System.Drawing.Size(50, 23)
        Me.cmdCorrentePT100_C3.TabIndex = 54
        Me.cmdCorrentePT100_C3.Text = "Enviar"
        Me.cmdCorrentePT100_C3.UseVisualStyleBackColor = True
        '
        'txtCorrPT100_800_C3
        '
        Me.txtCorrPT100_800_C3.Location = New System.Drawing.Point(86, 20)
        Me.txtCorrPT100_800_C3.Name = "txtCorrPT100_800_C3"
        Me.txtCorrPT100_800_C3.ReadOnly = True
        Me.txtCorrPT100_800_C3.Size = New System.Drawing.Size(77, 20)
        Me.txtCorrPT100_800_C3.TabIndex = 38
        '
        'gbCurrPT100_C2
        '
        Me.gbCurrPT100_C2.Controls.Add(Me.Label6)
        Me.gbCurrPT100_C2.Controls.Add(Me.cmdCorrentePT100_C2)
        Me.gbCurrPT100_C2.Controls.Add(Me.txtCorrPT100_800_C2)
        Me.gbCurrPT100_C2.ForeColor = System.Drawing.Color.Red
        Me.gbCurrPT100_C2.Location = New System.Drawing.Point(6, 62)
        Me.gbCurrPT100_C2.Name = "gbCurrPT100_C2"
        Me.gbCurrPT100_C2.Size = New System.Drawing.Size(209, 50)
        Me.gbCurrPT100_C2.TabIndex = 84
        Me.gbCurrPT100_C2.TabStop = False
        Me.gbCurrPT100_C2.Text = "Corrente PT-100 para 800 graus C2"
        Me.gbCurrPT100_C2.Visible = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(169, 23)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(20, 13)
        Me.Label6.TabIndex = 55
        Me.Label6.Text = "uA"
        '
        'cmdCorrentePT100_C2
        '
        Me.cmdCorrentePT100_C2.Location = New System.Drawing.Point(6, 19)
        Me.cmdCorrentePT100_C2.Name = "cmdCorrentePT100_C2"
        Me.cmdCorrentePT100_C2.Size = New System.Drawing.Size(50, 23)
        Me.cmdCorrentePT100_C2.TabIndex = 54
        Me.cmdCorrentePT100_C2.Text = "Enviar"
        Me.cmdCorrentePT100_C2.UseVisualStyleBackColor = True
        '
        'txtCorrPT100_800_C2
        '
        Me.txtCorrPT100_800_C2.Location = New System.Drawing.Point(86, 20)
        Me.txtCorrPT100_800_C2.Name = "txtCorrPT100_800_C2"
        Me.txtCorrPT100_800_C2.ReadOnly = True
        Me.txtCorrPT100_800_C2.Size = New System.Drawing.Size(77, 20)
        Me.txtCorrPT100_800_C2.TabIndex = 38
        '
        'gbCurrPT100_C1
        '
        Me.gbCurrPT100_C1.Controls.Add(Me.Label10)
        Me.gbCurrPT100_C1.Controls.Add(Me.cmdCorrentePT100_C1)
        Me.gbCurrPT100_C1.Controls.Add(Me.txtCorrPT100_800_C1)
        Me.gbCurrPT100_C1.ForeColor = System.Drawing.Color.Red
        Me.gbCurrPT100_C1.Location = New System.Drawing.Point(6, 6)
        Me.gbCurrPT100_C1.Name = "gbCurrPT100_C1"
        Me.gbCurrPT100_C1.Size = New System.Drawing.Size(209, 50)
        Me.gbCurrPT100_C1.TabIndex = 83
        Me.gbCurrPT100_C1.TabStop = False
        Me.gbCurrPT100_C1.Text = "Corrente PT-100 para 800 graus C1"
        Me.gbCurrPT100_C1.Visible = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(169, 23)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(20, 13)
        Me.Label10.TabIndex = 55
        Me.Label10.Text = "uA"
        '
        'cmdCorrentePT100_C1
        '
        Me.cmdCorrentePT100_C1.Location = New System.Drawing.Point(6, 19)
        Me.cmdCorrentePT100_C1.Name = "cmdCorrentePT100_C1"
        Me.cmdCorrentePT100_C1.Size = New System.Drawing.Size(50, 23)
        Me.cmdCorrentePT100_C1.TabIndex = 54
        Me.cmdCorrentePT100_C1.Text = "Enviar"
        Me.cmdCorrentePT100_C1.UseVisualStyleBackColor = True
        '
        'txtCorrPT100_800_C1
        '
        Me.txtCorrPT100_800_C1.Location = New System.Drawing.Point(86, 20)
        Me.txtCorrPT100_800_C1.Name = "txtCorrPT100_800_C1"
        Me.txtCorrPT100_800_C1.ReadOnly = True
        Me.txtCorrPT100_800_C1.Size = New System.Drawing.Size(77, 20)
        Me.txtCorrPT100_800_C1.TabIndex = 38
        '
        'tabReadCanais
        '
        Me.tabReadCanais.Controls.Add(Me.gbPT100_1Canais)
        Me.tabReadCanais.Location = New System.Drawing.Point(4, 22)
        Me.tabReadCanais.Name = "tabReadCanais"
        Me.tabReadCanais.Size = New System.Drawing.Size(808, 429)
        Me.tabReadCanais.TabIndex = 2
        Me.tabReadCanais.Text = "Ler canais"
        Me.tabReadCanais.UseVisualStyleBackColor = True
        '
        'gbPT100_1Canais
        '
        Me.gbPT100_1Canais.Controls.Add(Me.cmdLerPT100_1)
        Me.gbPT100_1Canais.Controls.Add(Me.dgPT100_Canais)
        Me.gbPT100_1Canais.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbPT100_1Canais.Location = New System.Drawing.Point(27, 5)
        Me.gbPT100_1Canais.Name = "gbPT100_1Canais"
        Me.gbPT100_1Canais.Size = New System.Drawing.Size(409, 410)
        Me.gbPT100_1Canais.TabIndex = 86
        Me.gbPT100_1Canais.TabStop = False
        Me.gbPT100_1Canais.Text = "Leitura dos canais"
        '
        'cmdLerPT100_1
        '
        Me.cmdLerPT100_1.Location = New System.Drawing.Point(308, 28)
        Me.cmdLerPT100_1.Name = "cmdLerPT100_1"
        Me.cmdLerPT100_1.Size = New System.Drawing.Size(79, 23)
        Me.cmdLerPT100_1.TabIndex = 62
        Me.cmdLerPT100_1.Text = "Ler"
        Me.cmdLerPT100_1.UseVisualStyleBackColor = True
        '
        'dgPT100_Canais
        '
        Me.dgPT100_Canais.AllowUserToAddRows = False
        Me.dgPT100_Canais.AllowUserToDeleteRows = False
        Me.dgPT100_Canais.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgPT100_Canais.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgPT100_Canais.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Canal, Me.Valor})
        Me.dgPT100_Canais.Dock = System.Windows.Forms.DockStyle.Left
        Me.dgPT100_Canais.Location = New System.Drawing.Point(3, 18)
        Me.dgPT100_Canais.Name = "dgPT100_Canais"
        Me.dgPT100_Canais.ReadOnly = True
        Me.dgPT100_Canais.Size = New System.Drawing.Size(287, 389)
        Me.dgPT100_Canais.TabIndex = 0
        '
        'Canal
        '
        Me.Canal.HeaderText = "Canal"
        Me.Canal.Name = "Canal"
        Me.Canal.ReadOnly = True
        '
        'Valor
        '
        Me.Valor.HeaderText = "Valor"
        Me.Valor.Name = "Valor"
        Me.Valor.ReadOnly = True
        Me.Valor.Width = 120
        '
        'tabOutrasEscalas
        '
        Me.tabOutrasEscalas.Controls.Add(Me.gbEscalaPT620mV)
        Me.tabOutrasEscalas.Controls.Add(Me.gbSpanPT100Linha)
        Me.tabOutrasEscalas.Location = New System.Drawing.Point(4, 22)
        Me.tabOutrasEscalas.Name = "tabOutrasEscalas"
        Me.tabOutrasEscalas.Size = New System.Drawing.Size(808, 429)
        Me.tabOutrasEscalas.TabIndex = 3
        Me.tabOutrasEscalas.Text = "Span"
        Me.tabOutrasEscalas.UseVisualStyleBackColor = True
        '
        'gbEscalaPT620mV
        '
        Me.gbEscalaPT620mV.Controls.Add(Me.Label12)
        Me.gbEscalaPT620mV.Controls.Add(Me.Label11)
        Me.gbEscalaPT620mV.Controls.Add(Me.txtSpanPT100_AD620mV)
        Me.gbEscalaPT620mV.Controls.Add(Me.cmdSpanPT100_620mV)
        Me.gbEscalaPT620mV.Controls.Add(Me.txtSpanPT100_620mV)
        Me.gbEscalaPT620mV.Location = New System.Drawing.Point(21, 19)
        Me.gbEscalaPT620mV.Name = "gbEscalaPT620mV"
        Me.gbEscalaPT620mV.Size = New System.Drawing.Size(209, 78)
        Me.gbEscalaPT620mV.TabIndex = 82
        Me.gbEscalaPT620mV.TabStop = False
        Me.gbEscalaPT620mV.Text = " Escala PT-100 700ºC"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(159, 27)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(22, 13)
        Me.Label12.TabIndex = 57
        Me.Label12.Text = "AD"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(159, 53)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(22, 13)
        Me.Label11.TabIndex = 56
        Me.Label11.Text = "mV"
        Me.Label11.Visible = False
        '
        'txtSpanPT100_AD620mV
        '
        Me.txtSpanPT100_AD620mV.AcceptsReturn = True
        Me.txtSpanPT100_AD620mV.Location = New System.Drawing.Point(76, 24)
        Me.txtSpanPT100_AD620mV.Name = "txtSpanPT100_AD620mV"
        Me.txtSpanPT100_AD620mV.ReadOnly = True
        Me.txtSpanPT100_AD620mV.Size = New System.Drawing.Size(77, 20)
        Me.txtSpanPT100_AD620mV.TabIndex = 28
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
        'txtSpanPT100_620mV
        '
        Me.txtSpanPT100_620mV.AcceptsReturn = True
        Me.txtSpanPT100_620mV.Location = New System.Drawing.Point(76, 50)
        Me.txtSpanPT100_620mV.Name = "txtSpanPT100_620mV"
        Me.txtSpanPT100_620mV.ReadOnly = True
        Me.txtSpanPT100_620mV.Size = New System.Drawing.Size(77, 20)
        Me.txtSpanPT100_620mV.TabIndex = 27
        Me.txtSpanPT100_620mV.Visible = False
        '
        'gbSpanPT100Linha
        '
        Me.gbSpanPT100Linha.Controls.Add(Me.Label38)
        Me.gbSpanPT100Linha.Controls.Add(Me.Label39)
        Me.gbSpanPT100Linha.Controls.Add(Me.txtSpanPT100_AD75mV_Linha)
        Me.gbSpanPT100Linha.Controls.Add(Me.cmdSpanPT100_1_Linha)
        Me.gbSpanPT100Linha.Controls.Add(Me.txtSpanPT100_75mV_Linha)
        Me.gbSpanPT100Linha.ForeColor = System.Drawing.Color.Red
        Me.gbSpanPT100Linha.Location = New System.Drawing.Point(21, 103)
        Me.gbSpanPT100Linha.Name = "gbSpanPT100Linha"
        Me.gbSpanPT100Linha.Size = New System.Drawing.Size(209, 78)
        Me.gbSpanPT100Linha.TabIndex = 85
        Me.gbSpanPT100Linha.TabStop = False
        Me.gbSpanPT100Linha.Text = " Escala PT-100 35 mV - Linha"
        Me.gbSpanPT100Linha.Visible = False
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(175, 51)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(22, 13)
        Me.Label38.TabIndex = 59
        Me.Label38.Text = "AD"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(175, 25)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(22, 13)
        Me.Label39.TabIndex = 58
        Me.Label39.Text = "mV"
        '
        'txtSpanPT100_AD75mV_Linha
        '
        Me.txtSpanPT100_AD75mV_Linha.AcceptsReturn = True
        Me.txtSpanPT100_AD75mV_Linha.Location = New System.Drawing.Point(85, 48)
        Me.txtSpanPT100_AD75mV_Linha.Name = "txtSpanPT100_AD75mV_Linha"
        Me.txtSpanPT100_AD75mV_Linha.ReadOnly = True
        Me.txtSpanPT100_AD75mV_Linha.Size = New System.Drawing.Size(77, 20)
        Me.txtSpanPT100_AD75mV_Linha.TabIndex = 28
        '
        'cmdSpanPT100_1_Linha
        '
        Me.cmdSpanPT100_1_Linha.Location = New System.Drawing.Point(6, 22)
        Me.cmdSpanPT100_1_Linha.Name = "cmdSpanPT100_1_Linha"
        Me.cmdSpanPT100_1_Linha.Size = New System.Drawing.Size(50, 23)
        Me.cmdSpanPT100_1_Linha.TabIndex = 22
        Me.cmdSpanPT100_1_Linha.Text = "Span"
        Me.cmdSpanPT100_1_Linha.UseVisualStyleBackColor = True
        '
        'txtSpanPT100_75mV_Linha
        '
        Me.txtSpanPT100_75mV_Linha.AcceptsReturn = True
        Me.txtSpanPT100_75mV_Linha.Location = New System.Drawing.Point(85, 22)
        Me.txtSpanPT100_75mV_Linha.Name = "txtSpanPT100_75mV_Linha"
        Me.txtSpanPT100_75mV_Linha.ReadOnly = True
        Me.txtSpanPT100_75mV_Linha.Size = New System.Drawing.Size(77, 20)
        Me.txtSpanPT100_75mV_Linha.TabIndex = 27
        '
        'tabArquivo
        '
        Me.tabArquivo.Controls.Add(Me.gbArquivo)
        Me.tabArquivo.Location = New System.Drawing.Point(4, 22)
        Me.tabArquivo.Name = "tabArquivo"
        Me.tabArquivo.Size = New System.Drawing.Size(834, 475)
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
    End Sub

End Class
