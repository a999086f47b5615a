Partial Class frmWUC711Calibration
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Me.txtZeroCorrente_20mA_C4.ReadOnly = True
        Me.txtZeroCorrente_20mA_C4.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroCorrente_20mA_C4.TabIndex = 29
        '
        'gbZeroCorrente20mV_C13
        '
        Me.gbZeroCorrente20mV_C13.Controls.Add(Me.Label34)
        Me.gbZeroCorrente20mV_C13.Controls.Add(Me.txtZeroCorrenteAD_20mA_C13)
        Me.gbZeroCorrente20mV_C13.Controls.Add(Me.cmdZeroCorrente_20mA_C13)
        Me.gbZeroCorrente20mV_C13.Controls.Add(Me.txtZeroCorrente_20mA_C13)
        Me.gbZeroCorrente20mV_C13.ForeColor = System.Drawing.Color.Red
        Me.gbZeroCorrente20mV_C13.Location = New System.Drawing.Point(367, 164)
        Me.gbZeroCorrente20mV_C13.Name = "gbZeroCorrente20mV_C13"
        Me.gbZeroCorrente20mV_C13.Size = New System.Drawing.Size(176, 73)
        Me.gbZeroCorrente20mV_C13.TabIndex = 95
        Me.gbZeroCorrente20mV_C13.TabStop = False
        Me.gbZeroCorrente20mV_C13.Text = "Escala Corrente 20mA - C13"
        Me.gbZeroCorrente20mV_C13.Visible = False
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(149, 50)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(27, 13)
        Me.Label34.TabIndex = 53
        Me.Label34.Text = "A/D"
        '
        'txtZeroCorrenteAD_20mA_C13
        '
        Me.txtZeroCorrenteAD_20mA_C13.Location = New System.Drawing.Point(66, 47)
        Me.txtZeroCorrenteAD_20mA_C13.Name = "txtZeroCorrenteAD_20mA_C13"
        Me.txtZeroCorrenteAD_20mA_C13.ReadOnly = True
        Me.txtZeroCorrenteAD_20mA_C13.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroCorrenteAD_20mA_C13.TabIndex = 60
        '
        'cmdZeroCorrente_20mA_C13
        '
        Me.cmdZeroCorrente_20mA_C13.Location = New System.Drawing.Point(6, 19)
        Me.cmdZeroCorrente_20mA_C13.Name = "cmdZeroCorrente_20mA_C13"
        Me.cmdZeroCorrente_20mA_C13.Size = New System.Drawing.Size(50, 23)
        Me.cmdZeroCorrente_20mA_C13.TabIndex = 59
        Me.cmdZeroCorrente_20mA_C13.Text = "Zero"
        Me.cmdZeroCorrente_20mA_C13.UseVisualStyleBackColor = True
        '
        'txtZeroCorrente_20mA_C13
        '
        Me.txtZeroCorrente_20mA_C13.Location = New System.Drawing.Point(66, 22)
        Me.txtZeroCorrente_20mA_C13.Name = "txtZeroCorrente_20mA_C13"
        Me.txtZeroCorrente_20mA_C13.ReadOnly = True
        Me.txtZeroCorrente_20mA_C13.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroCorrente_20mA_C13.TabIndex = 29
        '
        'gbZeroCorrente20mV_C5
        '
        Me.gbZeroCorrente20mV_C5.Controls.Add(Me.Label35)
        Me.gbZeroCorrente20mV_C5.Controls.Add(Me.txtZeroCorrenteAD_20mA_C5)
        Me.gbZeroCorrente20mV_C5.Controls.Add(Me.cmdZeroCorrente_20mA_C5)
        Me.gbZeroCorrente20mV_C5.Controls.Add(Me.txtZeroCorrente_20mA_C5)
        Me.gbZeroCorrente20mV_C5.ForeColor = System.Drawing.Color.Red
        Me.gbZeroCorrente20mV_C5.Location = New System.Drawing.Point(3, 322)
        Me.gbZeroCorrente20mV_C5.Name = "gbZeroCorrente20mV_C5"
        Me.gbZeroCorrente20mV_C5.Size = New System.Drawing.Size(176, 73)
        Me.gbZeroCorrente20mV_C5.TabIndex = 87
        Me.gbZeroCorrente20mV_C5.TabStop = False
        Me.gbZeroCorrente20mV_C5.Text = "Escala Corrente 20mA - C5"
        Me.gbZeroCorrente20mV_C5.Visible = False
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(149, 50)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(27, 13)
        Me.Label35.TabIndex = 53
        Me.Label35.Text = "A/D"
        '
        'txtZeroCorrenteAD_20mA_C5
        '
        Me.txtZeroCorrenteAD_20mA_C5.Location = New System.Drawing.Point(66, 47)
        Me.txtZeroCorrenteAD_20mA_C5.Name = "txtZeroCorrenteAD_20mA_C5"
        Me.txtZeroCorrenteAD_20mA_C5.ReadOnly = True
        Me.txtZeroCorrenteAD_20mA_C5.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroCorrenteAD_20mA_C5.TabIndex = 60
        '
        'cmdZeroCorrente_20mA_C5
        '
        Me.cmdZeroCorrente_20mA_C5.Location = New System.Drawing.Point(6, 19)
        Me.cmdZeroCorrente_20mA_C5.Name = "cmdZeroCorrente_20mA_C5"
        Me.cmdZeroCorrente_20mA_C5.Size = New System.Drawing.Size(50, 23)
        Me.cmdZeroCorrente_20mA_C5.TabIndex = 59
        Me.cmdZeroCorrente_20mA_C5.Text = "Zero"
        Me.cmdZeroCorrente_20mA_C5.UseVisualStyleBackColor = True
        '
        'txtZeroCorrente_20mA_C5
        '
        Me.txtZeroCorrente_20mA_C5.Location = New System.Drawing.Point(66, 22)
        Me.txtZeroCorrente_20mA_C5.Name = "txtZeroCorrente_20mA_C5"
        Me.txtZeroCorrente_20mA_C5.ReadOnly = True
        Me.txtZeroCorrente_20mA_C5.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroCorrente_20mA_C5.TabIndex = 29
        '
        'gbZeroCorrente20mV_C12
        '
        Me.gbZeroCorrente20mV_C12.Controls.Add(Me.Label36)
        Me.gbZeroCorrente20mV_C12.Controls.Add(Me.txtZeroCorrenteAD_20mA_C12)
        Me.gbZeroCorrente20mV_C12.Controls.Add(Me.cmdZeroCorrente_20mA_C12)
        Me.gbZeroCorrente20mV_C12.Controls.Add(Me.txtZeroCorrente_20mA_C12)
        Me.gbZeroCorrente20mV_C12.ForeColor = System.Drawing.Color.Red
        Me.gbZeroCorrente20mV_C12.Location = New System.Drawing.Point(367, 85)
        Me.gbZeroCorrente20mV_C12.Name = "gbZeroCorrente20mV_C12"
        Me.gbZeroCorrente20mV_C12.Size = New System.Drawing.Size(176, 73)
        Me.gbZeroCorrente20mV_C12.TabIndex = 94
        Me.gbZeroCorrente20mV_C12.TabStop = False
        Me.gbZeroCorrente20mV_C12.Text = "Escala Corrente 20mA - C12"
        Me.gbZeroCorrente20mV_C12.Visible = False
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(149, 50)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(27, 13)
        Me.Label36.TabIndex = 53
        Me.Label36.Text = "A/D"
        '
        'txtZeroCorrenteAD_20mA_C12
        '
        Me.txtZeroCorrenteAD_20mA_C12.Location = New System.Drawing.Point(66, 47)
        Me.txtZeroCorrenteAD_20mA_C12.Name = "txtZeroCorrenteAD_20mA_C12"
        Me.txtZeroCorrenteAD_20mA_C12.ReadOnly = True
        Me.txtZeroCorrenteAD_20mA_C12.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroCorrenteAD_20mA_C12.TabIndex = 60
        '
        'cmdZeroCorrente_20mA_C12
        '
        Me.cmdZeroCorrente_20mA_C12.Location = New System.Drawing.Point(6, 19)
        Me.cmdZeroCorrente_20mA_C12.Name = "cmdZeroCorrente_20mA_C12"
        Me.cmdZeroCorrente_20mA_C12.Size = New System.Drawing.Size(50, 23)
        Me.cmdZeroCorrente_20mA_C12.TabIndex = 59
        Me.cmdZeroCorrente_20mA_C12.Text = "Zero"
        Me.cmdZeroCorrente_20mA_C12.UseVisualStyleBackColor = True
        '
        'txtZeroCorrente_20mA_C12
        '
        Me.txtZeroCorrente_20mA_C12.Location = New System.Drawing.Point(66, 22)
        Me.txtZeroCorrente_20mA_C12.Name = "txtZeroCorrente_20mA_C12"
        Me.txtZeroCorrente_20mA_C12.ReadOnly = True
        Me.txtZeroCorrente_20mA_C12.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroCorrente_20mA_C12.TabIndex = 29
        '
        'gbZeroCorrente20mV_C6
        '
        Me.gbZeroCorrente20mV_C6.Controls.Add(Me.Label37)
        Me.gbZeroCorrente20mV_C6.Controls.Add(Me.txtZeroCorrenteAD_20mA_C6)
        Me.gbZeroCorrente20mV_C6.Controls.Add(Me.cmdZeroCorrente_20mA_C6)
        Me.gbZeroCorrente20mV_C6.Controls.Add(Me.txtZeroCorrente_20mA_C6)
        Me.gbZeroCorrente20mV_C6.ForeColor = System.Drawing.Color.Red
        Me.gbZeroCorrente20mV_C6.Location = New System.Drawing.Point(185, 6)
        Me.gbZeroCorrente20mV_C6.Name = "gbZeroCorrente20mV_C6"
        Me.gbZeroCorrente20mV_C6.Size = New System.Drawing.Size(176, 73)
        Me.gbZeroCorrente20mV_C6.TabIndex = 88
        Me.gbZeroCorrente20mV_C6.TabStop = False
        Me.gbZeroCorrente20mV_C6.Text = "Escala Corrente 20mA - C6"
        Me.gbZeroCorrente20mV_C6.Visible = False
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(149, 50)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(27, 13)
        Me.Label37.TabIndex = 53
        Me.Label37.Text = "A/D"
        '
        'txtZeroCorrenteAD_20mA_C6
        '
        Me.txtZeroCorrenteAD_20mA_C6.Location = New System.Drawing.Point(66, 47)
        Me.txtZeroCorrenteAD_20mA_C6.Name = "txtZeroCorrenteAD_20mA_C6"
        Me.txtZeroCorrenteAD_20mA_C6.ReadOnly = True
        Me.txtZeroCorrenteAD_20mA_C6.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroCorrenteAD_20mA_C6.TabIndex = 60
        '
        'cmdZeroCorrente_20mA_C6
        '
        Me.cmdZeroCorrente_20mA_C6.Location = New System.Drawing.Point(6, 19)
        Me.cmdZeroCorrente_20mA_C6.Name = "cmdZeroCorrente_20mA_C6"
        Me.cmdZeroCorrente_20mA_C6.Size = New System.Drawing.Size(50, 23)
        Me.cmdZeroCorrente_20mA_C6.TabIndex = 59
        Me.cmdZeroCorrente_20mA_C6.Text = "Zero"
        Me.cmdZeroCorrente_20mA_C6.UseVisualStyleBackColor = True
        '
        'txtZeroCorrente_20mA_C6
        '
        Me.txtZeroCorrente_20mA_C6.Location = New System.Drawing.Point(66, 22)
        Me.txtZeroCorrente_20mA_C6.Name = "txtZeroCorrente_20mA_C6"
        Me.txtZeroCorrente_20mA_C6.ReadOnly = True
        Me.txtZeroCorrente_20mA_C6.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroCorrente_20mA_C6.TabIndex = 29
        '
        'gbZeroCorrente20mV_C11
        '
        Me.gbZeroCorrente20mV_C11.Controls.Add(Me.Label43)
        Me.gbZeroCorrente20mV_C11.Controls.Add(Me.txtZeroCorrenteAD_20mA_C11)
        Me.gbZeroCorrente20mV_C11.Controls.Add(Me.cmdZeroCorrente_20mA_C11)
        Me.gbZeroCorrente20mV_C11.Controls.Add(Me.txtZeroCorrente_20mA_C11)
        Me.gbZeroCorrente20mV_C11.ForeColor = System.Drawing.Color.Red
        Me.gbZeroCorrente20mV_C11.Location = New System.Drawing.Point(367, 6)
        Me.gbZeroCorrente20mV_C11.Name = "gbZeroCorrente20mV_C11"
        Me.gbZeroCorrente20mV_C11.Size = New System.Drawing.Size(176, 73)
        Me.gbZeroCorrente20mV_C11.TabIndex = 93
        Me.gbZeroCorrente20mV_C11.TabStop = False
        Me.gbZeroCorrente20mV_C11.Text = "Escala Corrente 20mA - C11"
        Me.gbZeroCorrente20mV_C11.Visible = False
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(149, 50)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(27, 13)
        Me.Label43.TabIndex = 53
        Me.Label43.Text = "A/D"
        '
        'txtZeroCorrenteAD_20mA_C11
        '
        Me.txtZeroCorrenteAD_20mA_C11.Location = New System.Drawing.Point(66, 47)
        Me.txtZeroCorrenteAD_20mA_C11.Name = "txtZeroCorrenteAD_20mA_C11"
        Me.txtZeroCorrenteAD_20mA_C11.ReadOnly = True
        Me.txtZeroCorrenteAD_20mA_C11.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroCorrenteAD_20mA_C11.TabIndex = 60
        '
        'cmdZeroCorrente_20mA_C11
        '
        Me.cmdZeroCorrente_20mA_C11.Location = New System.Drawing.Point(6, 19)
        Me.cmdZeroCorrente_20mA_C11.Name = "cmdZeroCorrente_20mA_C11"
        Me.cmdZeroCorrente_20mA_C11.Size = New System.Drawing.Size(50, 23)
        Me.cmdZeroCorrente_20mA_C11.TabIndex = 59
        Me.cmdZeroCorrente_20mA_C11.Text = "Zero"
        Me.cmdZeroCorrente_20mA_C11.UseVisualStyleBackColor = True
        '
        'txtZeroCorrente_20mA_C11
        '
        Me.txtZeroCorrente_20mA_C11.Location = New System.Drawing.Point(66, 22)
        Me.txtZeroCorrente_20mA_C11.Name = "txtZeroCorrente_20mA_C11"
        Me.txtZeroCorrente_20mA_C11.ReadOnly = True
        Me.txtZeroCorrente_20mA_C11.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroCorrente_20mA_C11.TabIndex = 29
        '
        'gbZeroCorrente20mV_C7
        '
        Me.gbZeroCorrente20mV_C7.Controls.Add(Me.Label44)
        Me.gbZeroCorrente20mV_C7.Controls.Add(Me.txtZeroCorrenteAD_20mA_C7)
        Me.gbZeroCorrente20mV_C7.Controls.Add(Me.cmdZeroCorrente_20mA_C7)
        Me.gbZeroCorrente20mV_C7.Controls.Add(Me.txtZeroCorrente_20mA_C7)
        Me.gbZeroCorrente20mV_C7.ForeColor = System.Drawing.Color.Red
        Me.gbZeroCorrente20mV_C7.Location = New System.Drawing.Point(185, 85)
        Me.gbZeroCorrente20mV_C7.Name = "gbZeroCorrente20mV_C7"
        Me.gbZeroCorrente20mV_C7.Size = New System.Drawing.Size(176, 73)
        Me.gbZeroCorrente20mV_C7.TabIndex = 89
        Me.gbZeroCorrente20mV_C7.TabStop = False
        Me.gbZeroCorrente20mV_C7.Text = "Escala Corrente 20mA - C7"
        Me.gbZeroCorrente20mV_C7.Visible = False
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(149, 50)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(27, 13)
        Me.Label44.TabIndex = 53
        Me.Label44.Text = "A/D"
        '
        'txtZeroCorrenteAD_20mA_C7
        '
        Me.txtZeroCorrenteAD_20mA_C7.Location = New System.Drawing.Point(66, 47)
        Me.txtZeroCorrenteAD_20mA_C7.Name = "txtZeroCorrenteAD_20mA_C7"
        Me.txtZeroCorrenteAD_20mA_C7.ReadOnly = True
        Me.txtZeroCorrenteAD_20mA_C7.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroCorrenteAD_20mA_C7.TabIndex = 60
        '
        'cmdZeroCorrente_20mA_C7
        '
        Me.cmdZeroCorrente_20mA_C7.Location = New System.Drawing.Point(6, 19)
        Me.cmdZeroCorrente_20mA_C7.Name = "cmdZeroCorrente_20mA_C7"
        Me.cmdZeroCorrente_20mA_C7.Size = New System.Drawing.Size(50, 23)
        Me.cmdZeroCorrente_20mA_C7.TabIndex = 59
        Me.cmdZeroCorrente_20mA_C7.Text = "Zero"
        Me.cmdZeroCorrente_20mA_C7.UseVisualStyleBackColor = True
        '
        'txtZeroCorrente_20mA_C7
        '
        Me.txtZeroCorrente_20mA_C7.Location = New System.Drawing.Point(66, 22)
        Me.txtZeroCorrente_20mA_C7.Name = "txtZeroCorrente_20mA_C7"
        Me.txtZeroCorrente_20mA_C7.ReadOnly = True
        Me.txtZeroCorrente_20mA_C7.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroCorrente_20mA_C7.TabIndex = 29
        '
        'gbZeroCorrente20mV_C10
        '
        Me.gbZeroCorrente20mV_C10.Controls.Add(Me.Label45)
        Me.gbZeroCorrente20mV_C10.Controls.Add(Me.txtZeroCorrenteAD_20mA_C10)
        Me.gbZeroCorrente20mV_C10.Controls.Add(Me.cmdZeroCorrente_20mA_C10)
        Me.gbZeroCorrente20mV_C10.Controls.Add(Me.txtZeroCorrente_20mA_C10)
        Me.gbZeroCorrente20mV_C10.ForeColor = System.Drawing.Color.Red
        Me.gbZeroCorrente20mV_C10.Location = New System.Drawing.Point(185, 322)
        Me.gbZeroCorrente20mV_C10.Name = "gbZeroCorrente20mV_C10"
        Me.gbZeroCorrente20mV_C10.Size = New System.Drawing.Size(176, 73)
        Me.gbZeroCorrente20mV_C10.TabIndex = 92
        Me.gbZeroCorrente20mV_C10.TabStop = False
        Me.gbZeroCorrente20mV_C10.Text = "Escala Corrente 20mA - C10"
        Me.gbZeroCorrente20mV_C10.Visible = False
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(149, 50)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(27, 13)
        Me.Label45.TabIndex = 53
        Me.Label45.Text = "A/D"
        '
        'txtZeroCorrenteAD_20mA_C10
        '
        Me.txtZeroCorrenteAD_20mA_C10.Location = New System.Drawing.Point(66, 47)
        Me.txtZeroCorrenteAD_20mA_C10.Name = "txtZeroCorrenteAD_20mA_C10"
        Me.txtZeroCorrenteAD_20mA_C10.ReadOnly = True
        Me.txtZeroCorrenteAD_20mA_C10.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroCorrenteAD_20mA_C10.TabIndex = 60
        '
        'cmdZeroCorrente_20mA_C10
        '
        Me.cmdZeroCorrente_20mA_C10.Location = New System.Drawing.Point(6, 19)
        Me.cmdZeroCorrente_20mA_C10.Name = "cmdZeroCorrente_20mA_C10"
        Me.cmdZeroCorrente_20mA_C10.Size = New System.Drawing.Size(50, 23)
        Me.cmdZeroCorrente_20mA_C10.TabIndex = 59
        Me.cmdZeroCorrente_20mA_C10.Text = "Zero"
        Me.cmdZeroCorrente_20mA_C10.UseVisualStyleBackColor = True
        '
        'txtZeroCorrente_20mA_C10
        '
        Me.txtZeroCorrente_20mA_C10.Location = New System.Drawing.Point(66, 22)
        Me.txtZeroCorrente_20mA_C10.Name = "txtZeroCorrente_20mA_C10"
        Me.txtZeroCorrente_20mA_C10.ReadOnly = True
        Me.txtZeroCorrente_20mA_C10.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroCorrente_20mA_C10.TabIndex = 29
        '
        'gbZeroCorrente20mV_C8
        '
        Me.gbZeroCorrente20mV_C8.Controls.Add(Me.Label46)
        Me.gbZeroCorrente20mV_C8.Controls.Add(Me.txtZeroCorrenteAD_20mA_C8)
        Me.gbZeroCorrente20mV_C8.Controls.Add(Me.cmdZeroCorrente_20mA_C8)
        Me.gbZeroCorrente20mV_C8.Controls.Add(Me.txtZeroCorrente_20mA_C8)
        Me.gbZeroCorrente20mV_C8.ForeColor = System.Drawing.Color.Red
        Me.gbZeroCorrente20mV_C8.Location = New System.Drawing.Point(185, 164)
        Me.gbZeroCorrente20mV_C8.Name = "gbZeroCorrente20mV_C8"
        Me.gbZeroCorrente20mV_C8.Size = New System.Drawing.Size(176, 73)
        Me.gbZeroCorrente20mV_C8.TabIndex = 90
        Me.gbZeroCorrente20mV_C8.TabStop = False
        Me.gbZeroCorrente20mV_C8.Text = "Escala Corrente 20mA - C8"
        Me.gbZeroCorrente20mV_C8.Visible = False
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(149, 50)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(27, 13)
        Me.Label46.TabIndex = 53
        Me.Label46.Text = "A/D"
        '
        'txtZeroCorrenteAD_20mA_C8
        '
        Me.txtZeroCorrenteAD_20mA_C8.Location = New System.Drawing.Point(66, 47)
        Me.txtZeroCorrenteAD_20mA_C8.Name = "txtZeroCorrenteAD_20mA_C8"
        Me.txtZeroCorrenteAD_20mA_C8.ReadOnly = True
        Me.txtZeroCorrenteAD_20mA_C8.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroCorrenteAD_20mA_C8.TabIndex = 60
        '
        'cmdZeroCorrente_20mA_C8
        '
        Me.cmdZeroCorrente_20mA_C8.Location = New System.Drawing.Point(6, 19)
        Me.cmdZeroCorrente_20mA_C8.Name = "cmdZeroCorrente_20mA_C8"
        Me.cmdZeroCorrente_20mA_C8.Size = New System.Drawing.Size(50, 23)
        Me.cmdZeroCorrente_20mA_C8.TabIndex = 59
        Me.cmdZeroCorrente_20mA_C8.Text = "Zero"
        Me.cmdZeroCorrente_20mA_C8.UseVisualStyleBackColor = True
        '
        'txtZeroCorrente_20mA_C8
        '
        Me.txtZeroCorrente_20mA_C8.Location = New System.Drawing.Point(66, 22)
        Me.txtZeroCorrente_20mA_C8.Name = "txtZeroCorrente_20mA_C8"
        Me.txtZeroCorrente_20mA_C8.ReadOnly = True
        Me.txtZeroCorrente_20mA_C8.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroCorrente_20mA_C8.TabIndex = 29
        '
        'gbZeroCorrente20mV_C9
        '
        Me.gbZeroCorrente20mV_C9.Controls.Add(Me.Label47)
        Me.gbZeroCorrente20mV_C9.Controls.Add(Me.txtZeroCorrenteAD_20mA_C9)
        Me.gbZeroCorrente20mV_C9.Controls.Add(Me.cmdZeroCorrente_20mA_C9)
        Me.gbZeroCorrente20mV_C9.Controls.Add(Me.txtZeroCorrente_20mA_C9)
        Me.gbZeroCorrente20mV_C9.ForeColor = System.Drawing.Color.Red
        Me.gbZeroCorrente20mV_C9.Location = New System.Drawing.Point(185, 243)
        Me.gbZeroCorrente20mV_C9.Name = "gbZeroCorrente20mV_C9"
        Me.gbZeroCorrente20mV_C9.Size = New System.Drawing.Size(176, 73)
        Me.gbZeroCorrente20mV_C9.TabIndex = 91
        Me.gbZeroCorrente20mV_C9.TabStop = False
        Me.gbZeroCorrente20mV_C9.Text = "Escala Corrente 20mA - C9"
        Me.gbZeroCorrente20mV_C9.Visible = False
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(149, 50)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(27, 13)
        Me.Label47.TabIndex = 53
        Me.Label47.Text = "A/D"
        '
        'txtZeroCorrenteAD_20mA_C9
        '
        Me.txtZeroCorrenteAD_20mA_C9.Location = New System.Drawing.Point(66, 47)
        Me.txtZeroCorrenteAD_20mA_C9.Name = "txtZeroCorrenteAD_20mA_C9"
        Me.txtZeroCorrenteAD_20mA_C9.ReadOnly = True
        Me.txtZeroCorrenteAD_20mA_C9.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroCorrenteAD_20mA_C9.TabIndex = 60
        '
        'cmdZeroCorrente_20mA_C9
        '
        Me.cmdZeroCorrente_20mA_C9.Location = New System.Drawing.Point(6, 19)
        Me.cmdZeroCorrente_20mA_C9.Name = "cmdZeroCorrente_20mA_C9"
        Me.cmdZeroCorrente_20mA_C9.Size = New System.Drawing.Size(50, 23)
        Me.cmdZeroCorrente_20mA_C9.TabIndex = 59
        Me.cmdZeroCorrente_20mA_C9.Text = "Zero"
        Me.cmdZeroCorrente_20mA_C9.UseVisualStyleBackColor = True
        '
        'txtZeroCorrente_20mA_C9
        '
        Me.txtZeroCorrente_20mA_C9.Location = New System.Drawing.Point(66, 22)
        Me.txtZeroCorrente_20mA_C9.Name = "txtZeroCorrente_20mA_C9"
        Me.txtZeroCorrente_20mA_C9.ReadOnly = True
        Me.txtZeroCorrente_20mA_C9.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroCorrente_20mA_C9.TabIndex = 29
        '
        'tabPT100_1
        '
        Me.tabPT100_1.Controls.Add(Me.tabPT100)
        Me.tabPT100_1.Location = New System.Drawing.Point(4, 22)
        Me.tabPT100_1.Name = "tabPT100_1"
        Me.tabPT100_1.Size = New System.Drawing.Size(834, 475)
        Me.tabPT100_1.TabIndex = 4
        Me.tabPT100_1.Text = "PT100"
        Me.tabPT100_1.UseVisualStyleBackColor = True
        '
        'tabPT100
        '
        Me.tabPT100.Controls.Add(Me.tabPT100Zero)
        Me.tabPT100.Controls.Add(Me.tabCorrentePT100)
        Me.tabPT100.Controls.Add(Me.tabReadCanais)
        Me.tabPT100.Controls.Add(Me.tabOutrasEscalas)
        Me.tabPT100.Location = New System.Drawing.Point(3, 3)
        Me.tabPT100.Name = "tabPT100"
        Me.tabPT100.SelectedIndex = 0
        Me.tabPT100.Size = New System.Drawing.Size(816, 455)
        Me.tabPT100.TabIndex = 87
        '
        'tabPT100Zero
        '
        Me.tabPT100Zero.Controls.Add(Me.gbZeroPT100_C16)
        Me.tabPT100Zero.Controls.Add(Me.gbZeroPT100_C15)
        Me.tabPT100Zero.Controls.Add(Me.gbZeroPT100_C1)
        Me.tabPT100Zero.Controls.Add(Me.gbZeroPT100_C14)
        Me.tabPT100Zero.Controls.Add(Me.gbZeroPT100_C13)
        Me.tabPT100Zero.Controls.Add(Me.gbZeroPT100_C12)
        Me.tabPT100Zero.Controls.Add(Me.gbZeroPT100_C11)
        Me.tabPT100Zero.Controls.Add(Me.gbZeroPT100_C10)
        Me.tabPT100Zero.Controls.Add(Me.gbZeroPT100_C5)
        Me.tabPT100Zero.Controls.Add(Me.gbZeroPT100_C9)
        Me.tabPT100Zero.Controls.Add(Me.gbZeroPT100_C4)
        Me.tabPT100Zero.Controls.Add(Me.gbZeroPT100_C8)
        Me.tabPT100Zero.Controls.Add(Me.gbZeroPT100_C3)
        Me.tabPT100Zero.Controls.Add(Me.gbZeroPT100_C7)
        Me.tabPT100Zero.Controls.Add(Me.gbZeroPT100_C2)
        Me.tabPT100Zero.Controls.Add(Me.gbZeroPT100_C6)
        Me.tabPT100Zero.Location = New System.Drawing.Point(4, 22)
        Me.tabPT100Zero.Name = "tabPT100Zero"
        Me.tabPT100Zero.Padding = New System.Windows.Forms.Padding(3)
        Me.tabPT100Zero.Size = New System.Drawing.Size(808, 429)
        Me.tabPT100Zero.TabIndex = 0
        Me.tabPT100Zero.Text = "Zero Escala"
        Me.tabPT100Zero.UseVisualStyleBackColor = True
        '
        'gbZeroPT100_C16
        '
        Me.gbZeroPT100_C16.Controls.Add(Me.Label75)
        Me.gbZeroPT100_C16.Controls.Add(Me.Label76)
        Me.gbZeroPT100_C16.Controls.Add(Me.txtZeroPT100AD_C16_Linha)
        Me.gbZeroPT100_C16.Controls.Add(Me.txtZeroPT100AD_C16)
        Me.gbZeroPT100_C16.Controls.Add(Me.cmdZeroPT100_C16)
        Me.gbZeroPT100_C16.ForeColor = System.Drawing.Color.Red
        Me.gbZeroPT100_C16.Location = New System.Drawing.Point(606, 6)
        Me.gbZeroPT100_C16.Name = "gbZeroPT100_C16"
        Me.gbZeroPT100_C16.Size = New System.Drawing.Size(194, 68)
        Me.gbZeroPT100_C16.TabIndex = 100
        Me.gbZeroPT100_C16.TabStop = False
        Me.gbZeroPT100_C16.Text = " Escala PT-100 C16"
        Me.gbZeroPT100_C16.Visible = False
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Location = New System.Drawing.Point(154, 46)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(33, 13)
        Me.Label75.TabIndex = 61
        Me.Label75.Text = "Linha"
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.Location = New System.Drawing.Point(154, 22)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(40, 13)
        Me.Label76.TabIndex = 60
        Me.Label76.Text = "Normal"
        '
        'txtZeroPT100AD_C16_Linha
        '
        Me.txtZeroPT100AD_C16_Linha.AcceptsReturn = True
        Me.txtZeroPT100AD_C16_Linha.Location = New System.Drawing.Point(71, 43)
        Me.txtZeroPT100AD_C16_Linha.Name = "txtZeroPT100AD_C16_Linha"
        Me.txtZeroPT100AD_C16_Linha.ReadOnly = True
        Me.txtZeroPT100AD_C16_Linha.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroPT100AD_C16_Linha.TabIndex = 45
        '
        'txtZeroPT100AD_C16
        '
        Me.txtZeroPT100AD_C16.AcceptsReturn = True
        Me.txtZeroPT100AD_C16.Location = New System.Drawing.Point(71, 17)
        Me.txtZeroPT100AD_C16.Name = "txtZeroPT100AD_C16"
        Me.txtZeroPT100AD_C16.ReadOnly = True
        Me.txtZeroPT100AD_C16.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroPT100AD_C16.TabIndex = 45
        '
        'cmdZeroPT100_C16
        '
        Me.cmdZeroPT100_C16.Location = New System.Drawing.Point(6, 15)
        Me.cmdZeroPT100_C16.Name = "cmdZeroPT100_C16"
        Me.cmdZeroPT100_C16.Size = New System.Drawing.Size(50, 23)
        Me.cmdZeroPT100_C16.TabIndex = 44
        Me.cmdZeroPT100_C16.Text = "Zero"
        Me.cmdZeroPT100_C16.UseVisualStyleBackColor = True
        '
        'gbZeroPT100_C15
        '
        Me.gbZeroPT100_C15.Controls.Add(Me.Label65)
        Me.gbZeroPT100_C15.Controls.Add(Me.Label66)
        Me.gbZeroPT100_C15.Controls.Add(Me.txtZeroPT100AD_C15_Linha)
        Me.gbZeroPT100_C15.Controls.Add(Me.txtZeroPT100AD_C15)
        Me.gbZeroPT100_C15.Controls.Add(Me.cmdZeroPT100_C15)
        Me.gbZeroPT100_C15.ForeColor = System.Drawing.Color.Red
        Me.gbZeroPT100_C15.Location = New System.Drawing.Point(406, 302)
        Me.gbZeroPT100_C15.Name = "gbZeroPT100_C15"
        Me.gbZeroPT100_C15.Size = New System.Drawing.Size(194, 68)
        Me.gbZeroPT100_C15.TabIndex = 99
        Me.gbZeroPT100_C15.TabStop = False
        Me.gbZeroPT100_C15.Text = " Escala PT-100 C15"
        Me.gbZeroPT100_C15.Visible = False
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Location = New System.Drawing.Point(154, 46)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(33, 13)
        Me.Label65.TabIndex = 61
        Me.Label65.Text = "Linha"
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Location = New System.Drawing.Point(154, 22)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(40, 13)
        Me.Label66.TabIndex = 60
        Me.Label66.Text = "Normal"
        '
        'txtZeroPT100AD_C15_Linha
        '
        Me.txtZeroPT100AD_C15_Linha.AcceptsReturn = True
        Me.txtZeroPT100AD_C15_Linha.Location = New System.Drawing.Point(71, 43)
        Me.txtZeroPT100AD_C15_Linha.Name = "txtZeroPT100AD_C15_Linha"
        Me.txtZeroPT100AD_C15_Linha.ReadOnly = True
        Me.txtZeroPT100AD_C15_Linha.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroPT100AD_C15_Linha.TabIndex = 45
        '
        'txtZeroPT100AD_C15
        '
        Me.txtZeroPT100AD_C15.AcceptsReturn = True
        Me.txtZeroPT100AD_C15.Location = New System.Drawing.Point(71, 17)
        Me.txtZeroPT100AD_C15.Name = "txtZeroPT100AD_C15"
        Me.txtZeroPT100AD_C15.ReadOnly = True
        Me.txtZeroPT100AD_C15.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroPT100AD_C15.TabIndex = 45
        '
        'cmdZeroPT100_C15
        '
        Me.cmdZeroPT100_C15.Location = New System.Drawing.Point(6, 15)
        Me.cmdZeroPT100_C15.Name = "cmdZeroPT100_C15"
        Me.cmdZeroPT100_C15.Size = New System.Drawing.Size(50, 23)
        Me.cmdZeroPT100_C15.TabIndex = 44
        Me.cmdZeroPT100_C15.Text = "Zero"
        Me.cmdZeroPT100_C15.UseVisualStyleBackColor = True
        '
        'gbZeroPT100_C1
        '
        Me.gbZeroPT100_C1.Controls.Add(Me.Label42)
        Me.gbZeroPT100_C1.Controls.Add(Me.Label41)
        Me.gbZeroPT100_C1.Controls.Add(Me.txtZeroPT100AD_C1_Linha)
        Me.gbZeroPT100_C1.Controls.Add(Me.txtZeroPT100AD_C1)
        Me.gbZeroPT100_C1.Controls.Add(Me.cmdZeroPT100_C1)
        Me.gbZeroPT100_C1.Location = New System.Drawing.Point(6, 3)
        Me.gbZeroPT100_C1.Name = "gbZeroPT100_C1"
        Me.gbZeroPT100_C1.Size = New System.Drawing.Size(194, 68)
        Me.gbZeroPT100_C1.TabIndex = 84
        Me.gbZeroPT100_C1.TabStop = False
        Me.gbZeroPT100_C1.Text = " Escala PT-100 C1"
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
        'gbZeroPT100_C14
        '
        Me.gbZeroPT100_C14.Controls.Add(Me.Label67)
        Me.gbZeroPT100_C14.Controls.Add(Me.Label68)
        Me.gbZeroPT100_C14.Controls.Add(Me.txtZeroPT100AD_C14_Linha)
        Me.gbZeroPT100_C14.Controls.Add(Me.txtZeroPT100AD_C14)
        Me.gbZeroPT100_C14.Controls.Add(Me.cmdZeroPT100_C14)
        Me.gbZeroPT100_C14.ForeColor = System.Drawing.Color.Red
        Me.gbZeroPT100_C14.Location = New System.Drawing.Point(406, 228)
        Me.gbZeroPT100_C14.Name = "gbZeroPT100_C14"
        Me.gbZeroPT100_C14.Size = New System.Drawing.Size(194, 68)
        Me.gbZeroPT100_C14.TabIndex = 98
        Me.gbZeroPT100_C14.TabStop = False
        Me.gbZeroPT100_C14.Text = " Escala PT-100 C14"
        Me.gbZeroPT100_C14.Visible = False
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Location = New System.Drawing.Point(154, 46)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(33, 13)
        Me.Label67.TabIndex = 61
        Me.Label67.Text = "Linha"
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Location = New System.Drawing.Point(154, 22)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(40, 13)
        Me.Label68.TabIndex = 60
        Me.Label68.Text = "Normal"
        '
        'txtZeroPT100AD_C14_Linha
        '
        Me.txtZeroPT100AD_C14_Linha.AcceptsReturn = True
        Me.txtZeroPT100AD_C14_Linha.Location = New System.Drawing.Point(71, 43)
        Me.txtZeroPT100AD_C14_Linha.Name = "txtZeroPT100AD_C14_Linha"
        Me.txtZeroPT100AD_C14_Linha.ReadOnly = True
        Me.txtZeroPT100AD_C14_Linha.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroPT100AD_C14_Linha.TabIndex = 45
        '
        'txtZeroPT100AD_C14
        '
        Me.txtZeroPT100AD_C14.AcceptsReturn = True
        Me.txtZeroPT100AD_C14.Location = New System.Drawing.Point(71, 17)
        Me.txtZeroPT100AD_C14.Name = "txtZeroPT100AD_C14"
        Me.txtZeroPT100AD_C14.ReadOnly = True
        Me.txtZeroPT100AD_C14.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroPT100AD_C14.TabIndex = 45
        '
        'cmdZeroPT100_C14
        '
        Me.cmdZeroPT100_C14.Location = New System.Drawing.Point(6, 15)
        Me.cmdZeroPT100_C14.Name = "cmdZeroPT100_C14"
        Me.cmdZeroPT100_C14.Size = New System.Drawing.Size(50, 23)
        Me.cmdZeroPT100_C14.TabIndex = 44
        Me.cmdZeroPT100_C14.Text = "Zero"
        Me.cmdZeroPT100_C14.UseVisualStyleBackColor = True
        '
        'gbZeroPT100_C13
        '
        Me.gbZeroPT100_C13.Controls.Add(Me.Label69)
        Me.gbZeroPT100_C13.Controls.Add(Me.Label70)
        Me.gbZeroPT100_C13.Controls.Add(Me.txtZeroPT100AD_C13_Linha)
        Me.gbZeroPT100_C13.Controls.Add(Me.txtZeroPT100AD_C13)
        Me.gbZeroPT100_C13.Controls.Add(Me.cmdZeroPT100_C13)
        Me.gbZeroPT100_C13.ForeColor = System.Drawing.Color.Red
        Me.gbZeroPT100_C13.Location = New System.Drawing.Point(406, 154)
        Me.gbZeroPT100_C13.Name = "gbZeroPT100_C13"
        Me.gbZeroPT100_C13.Size = New System.Drawing.Size(194, 68)
        Me.gbZeroPT100_C13.TabIndex = 97
        Me.gbZeroPT100_C13.TabStop = False
        Me.gbZeroPT100_C13.Text = " Escala PT-100 C13"
        Me.gbZeroPT100_C13.Visible = False
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Location = New System.Drawing.Point(154, 44)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(33, 13)
        Me.Label69.TabIndex = 61
        Me.Label69.Text = "Linha"
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Location = New System.Drawing.Point(154, 20)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(40, 13)
        Me.Label70.TabIndex = 60
        Me.Label70.Text = "Normal"
        '
        'txtZeroPT100AD_C13_Linha
        '
        Me.txtZeroPT100AD_C13_Linha.AcceptsReturn = True
        Me.txtZeroPT100AD_C13_Linha.Location = New System.Drawing.Point(71, 43)
        Me.txtZeroPT100AD_C13_Linha.Name = "txtZeroPT100AD_C13_Linha"
        Me.txtZeroPT100AD_C13_Linha.ReadOnly = True
        Me.txtZeroPT100AD_C13_Linha.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroPT100AD_C13_Linha.TabIndex = 45
        '
        'txtZeroPT100AD_C13
        '
        Me.txtZeroPT100AD_C13.AcceptsReturn = True
        Me.txtZeroPT100AD_C13.Location = New System.Drawing.Point(71, 17)
        Me.txtZeroPT100AD_C13.Name = "txtZeroPT100AD_C13"
        Me.txtZeroPT100AD_C13.ReadOnly = True
        Me.txtZeroPT100AD_C13.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroPT100AD_C13.TabIndex = 45
        '
        'cmdZeroPT100_C13
        '
        Me.cmdZeroPT100_C13.Location = New System.Drawing.Point(6, 15)
        Me.cmdZeroPT100_C13.Name = "cmdZeroPT100_C13"
        Me.cmdZeroPT100_C13.Size = New System.Drawing.Size(50, 23)
        Me.cmdZeroPT100_C13.TabIndex = 44
        Me.cmdZeroPT100_C13.Text = "Zero"
        Me.cmdZeroPT100_C13.UseVisualStyleBackColor = True
        '
        'gbZeroPT100_C12
        '
        Me.gbZeroPT100_C12.Controls.Add(Me.Label71)
        Me.gbZeroPT100_C12.Controls.Add(Me.Label72)
        Me.gbZeroPT100_C12.Controls.Add(Me.txtZeroPT100AD_C12_Linha)
        Me.gbZeroPT100_C12.Controls.Add(Me.txtZeroPT100AD_C12)
        Me.gbZeroPT100_C12.Controls.Add(Me.cmdZeroPT100_C12)
        Me.gbZeroPT100_C12.ForeColor = System.Drawing.Color.Red
        Me.gbZeroPT100_C12.Location = New System.Drawing.Point(406, 80)
        Me.gbZeroPT100_C12.Name = "gbZeroPT100_C12"
        Me.gbZeroPT100_C12.Size = New System.Drawing.Size(194, 68)
        Me.gbZeroPT100_C12.TabIndex = 96
        Me.gbZeroPT100_C12.TabStop = False
        Me.gbZeroPT100_C12.Text = " Escala PT-100 C12"
        Me.gbZeroPT100_C12.Visible = False
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Location = New System.Drawing.Point(154, 46)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(33, 13)
        Me.Label71.TabIndex = 61
        Me.Label71.Text = "Linha"
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Location = New System.Drawing.Point(154, 22)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(40, 13)
        Me.Label72.TabIndex = 60
        Me.Label72.Text = "Normal"
        '
        'txtZeroPT100AD_C12_Linha
        '
        Me.txtZeroPT100AD_C12_Linha.AcceptsReturn = True
        Me.txtZeroPT100AD_C12_Linha.Location = New System.Drawing.Point(71, 43)
        Me.txtZeroPT100AD_C12_Linha.Name = "txtZeroPT100AD_C12_Linha"
        Me.txtZeroPT100AD_C12_Linha.ReadOnly = True
        Me.txtZeroPT100AD_C12_Linha.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroPT100AD_C12_Linha.TabIndex = 45
        '
        'txtZeroPT100AD_C12
        '
        Me.txtZeroPT100AD_C12.AcceptsReturn = True
        Me.txtZeroPT100AD_C12.Location = New System.Drawing.Point(71, 17)
        Me.txtZeroPT100AD_C12.Name = "txtZeroPT100AD_C12"
        Me.txtZeroPT100AD_C12.ReadOnly = True
        Me.txtZeroPT100AD_C12.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroPT100AD_C12.TabIndex = 45
        '
        'cmdZeroPT100_C12
        '
        Me.cmdZeroPT100_C12.Location = New System.Drawing.Point(6, 15)
        Me.cmdZeroPT100_C12.Name = "cmdZeroPT100_C12"
        Me.cmdZeroPT100_C12.Size = New System.Drawing.Size(50, 23)
        Me.cmdZeroPT100_C12.TabIndex = 44
        Me.cmdZeroPT100_C12.Text = "Zero"
        Me.cmdZeroPT100_C12.UseVisualStyleBackColor = True
        '
        'gbZeroPT100_C11
        '
        Me.gbZeroPT100_C11.Controls.Add(Me.Label73)
        Me.gbZeroPT100_C11.Controls.Add(Me.Label74)
        Me.gbZeroPT100_C11.Controls.Add(Me.txtZeroPT100AD_C11_Linha)
        Me.gbZeroPT100_C11.Controls.Add(Me.txtZeroPT100AD_C11)
        Me.gbZeroPT100_C11.Controls.Add(Me.cmdZeroPT100_C11)
        Me.gbZeroPT100_C11.ForeColor = System.Drawing.Color.Red
        Me.gbZeroPT100_C11.Location = New System.Drawing.Point(406, 6)
        Me.gbZeroPT100_C11.Name = "gbZeroPT100_C11"
        Me.gbZeroPT100_C11.Size = New System.Drawing.Size(194, 68)
        Me.gbZeroPT100_C11.TabIndex = 95
        Me.gbZeroPT100_C11.TabStop = False
        Me.gbZeroPT100_C11.Text = " Escala PT-100 C11"
        Me.gbZeroPT100_C11.Visible = False
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Location = New System.Drawing.Point(154, 46)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(33, 13)
        Me.Label73.TabIndex = 61
        Me.Label73.Text = "Linha"
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Location = New System.Drawing.Point(154, 22)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(40, 13)
        Me.Label74.TabIndex = 60
        Me.Label74.Text = "Normal"
        '
        'txtZeroPT100AD_C11_Linha
        '
        Me.txtZeroPT100AD_C11_Linha.AcceptsReturn = True
        Me.txtZeroPT100AD_C11_Linha.Location = New System.Drawing.Point(71, 43)
        Me.txtZeroPT100AD_C11_Linha.Name = "txtZeroPT100AD_C11_Linha"
        Me.txtZeroPT100AD_C11_Linha.ReadOnly = True
        Me.txtZeroPT100AD_C11_Linha.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroPT100AD_C11_Linha.TabIndex = 45
        '
        'txtZeroPT100AD_C11
        '
        Me.txtZeroPT100AD_C11.AcceptsReturn = True
        Me.txtZeroPT100AD_C11.Location = New System.Drawing.Point(71, 17)
        Me.txtZeroPT100AD_C11.Name = "txtZeroPT100AD_C11"
        Me.txtZeroPT100AD_C11.ReadOnly = True
        Me.txtZeroPT100AD_C11.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroPT100AD_C11.TabIndex = 45
        '
        'cmdZeroPT100_C11
        '
        Me.cmdZeroPT100_C11.Location = New System.Drawing.Point(6, 15)
        Me.cmdZeroPT100_C11.Name = "cmdZeroPT100_C11"
        Me.cmdZeroPT100_C11.Size = New System.Drawing.Size(50, 23)
        Me.cmdZeroPT100_C11.TabIndex = 44
        Me.cmdZeroPT100_C11.Text = "Zero"
        Me.cmdZeroPT100_C11.UseVisualStyleBackColor = True
        '
        'gbZeroPT100_C10
        '
        Me.gbZeroPT100_C10.Controls.Add(Me.Label55)
        Me.gbZeroPT100_C10.Controls.Add(Me.Label56)
        Me.gbZeroPT100_C10.Controls.Add(Me.txtZeroPT100AD_C10_Linha)
        Me.gbZeroPT100_C10.Controls.Add(Me.txtZeroPT100AD_C10)
        Me.gbZeroPT100_C10.Controls.Add(Me.cmdZeroPT100_C10)
        Me.gbZeroPT100_C10.ForeColor = System.Drawing.Color.Red
        Me.gbZeroPT100_C10.Location = New System.Drawing.Point(206, 302)
        Me.gbZeroPT100_C10.Name = "gbZeroPT100_C10"
        Me.gbZeroPT100_C10.Size = New System.Drawing.Size(194, 68)
        Me.gbZeroPT100_C10.TabIndex = 94
        Me.gbZeroPT100_C10.TabStop = False
        Me.gbZeroPT100_C10.Text = " Escala PT-100 C10"
        Me.gbZeroPT100_C10.Visible = False
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(154, 46)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(33, 13)
        Me.Label55.TabIndex = 61
        Me.Label55.Text = "Linha"
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(154, 22)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(40, 13)
        Me.Label56.TabIndex = 60
        Me.Label56.Text = "Normal"
        '
        'txtZeroPT100AD_C10_Linha
        '
        Me.txtZeroPT100AD_C10_Linha.AcceptsReturn = True
        Me.txtZeroPT100AD_C10_Linha.Location = New System.Drawing.Point(71, 43)
        Me.txtZeroPT100AD_C10_Linha.Name = "txtZeroPT100AD_C10_Linha"
        Me.txtZeroPT100AD_C10_Linha.ReadOnly = True
        Me.txtZeroPT100AD_C10_Linha.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroPT100AD_C10_Linha.TabIndex = 45
        '
        'txtZeroPT100AD_C10
        '
        Me.txtZeroPT100AD_C10.AcceptsReturn = True
        Me.txtZeroPT100AD_C10.Location = New System.Drawing.Point(71, 17)
        Me.txtZeroPT100AD_C10.Name = "txtZeroPT100AD_C10"
        Me.txtZeroPT100AD_C10.ReadOnly = True
        Me.txtZeroPT100AD_C10.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroPT100AD_C10.TabIndex = 45
        '
        'cmdZeroPT100_C10
        '
        Me.cmdZeroPT100_C10.Location = New System.Drawing.Point(6, 15)
        Me.cmdZeroPT100_C10.Name = "cmdZeroPT100_C10"
        Me.cmdZeroPT100_C10.Size = New System.Drawing.Size(50, 23)
        Me.cmdZeroPT100_C10.TabIndex = 44
        Me.cmdZeroPT100_C10.Text = "Zero"
        Me.cmdZeroPT100_C10.UseVisualStyleBackColor = True
        '
        'gbZeroPT100_C5
        '
        Me.gbZeroPT100_C5.Controls.Add(Me.Label53)
        Me.gbZeroPT100_C5.Controls.Add(Me.Label54)
        Me.gbZeroPT100_C5.Controls.Add(Me.txtZeroPT100AD_C5_Linha)
        Me.gbZeroPT100_C5.Controls.Add(Me.txtZeroPT100AD_C5)
        Me.gbZeroPT100_C5.Controls.Add(Me.cmdZeroPT100_C5)
        Me.gbZeroPT100_C5.ForeColor = System.Drawing.Color.Red
        Me.gbZeroPT100_C5.Location = New System.Drawing.Point(6, 302)
        Me.gbZeroPT100_C5.Name = "gbZeroPT100_C5"
        Me.gbZeroPT100_C5.Size = New System.Drawing.Size(194, 68)
        Me.gbZeroPT100_C5.TabIndex = 89
        Me.gbZeroPT100_C5.TabStop = False
        Me.gbZeroPT100_C5.Text = " Escala PT-100 C5"
        Me.gbZeroPT100_C5.Visible = False
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(154, 46)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(33, 13)
        Me.Label53.TabIndex = 61
        Me.Label53.Text = "Linha"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(154, 22)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(40, 13)
        Me.Label54.TabIndex = 60
        Me.Label54.Text = "Normal"
        '
        'txtZeroPT100AD_C5_Linha
        '
        Me.txtZeroPT100AD_C5_Linha.AcceptsReturn = True
        Me.txtZeroPT100AD_C5_Linha.Location = New System.Drawing.Point(71, 43)
        Me.txtZeroPT100AD_C5_Linha.Name = "txtZeroPT100AD_C5_Linha"
        Me.txtZeroPT100AD_C5_Linha.ReadOnly = True
        Me.txtZeroPT100AD_C5_Linha.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroPT100AD_C5_Linha.TabIndex = 45
        '
        'txtZeroPT100AD_C5
        '
        Me.txtZeroPT100AD_C5.AcceptsReturn = True
        Me.txtZeroPT100AD_C5.Location = New System.Drawing.Point(71, 17)
        Me.txtZeroPT100AD_C5.Name = "txtZeroPT100AD_C5"
        Me.txtZeroPT100AD_C5.ReadOnly = True
        Me.txtZeroPT100AD_C5.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroPT100AD_C5.TabIndex = 45
        '
        'cmdZeroPT100_C5
        '
        Me.cmdZeroPT100_C5.Location = New System.Drawing.Point(6, 15)
        Me.cmdZeroPT100_C5.Name = "cmdZeroPT100_C5"
        Me.cmdZeroPT100_C5.Size = New System.Drawing.Size(50, 23)
        Me.cmdZeroPT100_C5.TabIndex = 44
        Me.cmdZeroPT100_C5.Text = "Zero"
        Me.cmdZeroPT100_C5.UseVisualStyleBackColor = True
        '
        'gbZeroPT100_C9
        '
        Me.gbZeroPT100_C9.Controls.Add(Me.Label57)
        Me.gbZeroPT100_C9.Controls.Add(Me.Label58)
        Me.gbZeroPT100_C9.Controls.Add(Me.txtZeroPT100AD_C9_Linha)
        Me.gbZeroPT100_C9.Controls.Add(Me.txtZeroPT100AD_C9)
        Me.gbZeroPT100_C9.Controls.Add(Me.cmdZeroPT100_C9)
        Me.gbZeroPT100_C9.ForeColor = System.Drawing.Color.Red
        Me.gbZeroPT100_C9.Location = New System.Drawing.Point(206, 228)
        Me.gbZeroPT100_C9.Name = "gbZeroPT100_C9"
        Me.gbZeroPT100_C9.Size = New System.Drawing.Size(194, 68)
        Me.gbZeroPT100_C9.TabIndex = 93
        Me.gbZeroPT100_C9.TabStop = False
        Me.gbZeroPT100_C9.Text = " Escala PT-100 C9"
        Me.gbZeroPT100_C9.Visible = False
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(154, 46)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(33, 13)
        Me.Label57.TabIndex = 61
        Me.Label57.Text = "Linha"
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(154, 22)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(40, 13)
        Me.Label58.TabIndex = 60
        Me.Label58.Text = "Normal"
        '
        'txtZeroPT100AD_C9_Linha
        '
        Me.txtZeroPT100AD_C9_Linha.AcceptsReturn = True
        Me.txtZeroPT100AD_C9_Linha.Location = New System.Drawing.Point(71, 43)
        Me.txtZeroPT100AD_C9_Linha.Name = "txtZeroPT100AD_C9_Linha"
        Me.txtZeroPT100AD_C9_Linha.ReadOnly = True
        Me.txtZeroPT100AD_C9_Linha.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroPT100AD_C9_Linha.TabIndex = 45
        '
        'txtZeroPT100AD_C9
        '
        Me.txtZeroPT100AD_C9.AcceptsReturn = True
        Me.txtZeroPT100AD_C9.Location = New System.Drawing.Point(71, 17)
        Me.txtZeroPT100AD_C9.Name = "txtZeroPT100AD_C9"
        Me.txtZeroPT100AD_C9.ReadOnly = True
        Me.txtZeroPT100AD_C9.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroPT100AD_C9.TabIndex = 45
        '
        'cmdZeroPT100_C9
        '
        Me.cmdZeroPT100_C9.Location = New System.Drawing.Point(6, 15)
        Me.cmdZeroPT100_C9.Name = "cmdZeroPT100_C9"
        Me.cmdZeroPT100_C9.Size = New System.Drawing.Size(50, 23)
        Me.cmdZeroPT100_C9.TabIndex = 44
        Me.cmdZeroPT100_C9.Text = "Zero"
        Me.cmdZeroPT100_C9.UseVisualStyleBackColor = True
        '
        'gbZeroPT100_C4
        '
        Me.gbZeroPT100_C4.Controls.Add(Me.Label51)
        Me.gbZeroPT100_C4.Controls.Add(Me.Label52)
        Me.gbZeroPT100_C4.Controls.Add(Me.txtZeroPT100AD_C4_Linha)
        Me.gbZeroPT100_C4.Controls.Add(Me.txtZeroPT100AD_C4)
        Me.gbZeroPT100_C4.Controls.Add(Me.cmdZeroPT100_C4)
        Me.gbZeroPT100_C4.ForeColor = System.Drawing.Color.Red
        Me.gbZeroPT100_C4.Location = New System.Drawing.Point(6, 228)
        Me.gbZeroPT100_C4.Name = "gbZeroPT100_C4"
        Me.gbZeroPT100_C4.Size = New System.Drawing.Size(194, 68)
        Me.gbZeroPT100_C4.TabIndex = 88
        Me.gbZeroPT100_C4.TabStop = False
        Me.gbZeroPT100_C4.Text = " Escala PT-100 C4"
        Me.gbZeroPT100_C4.Visible = False
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(154, 46)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(33, 13)
        Me.Label51.TabIndex = 61
        Me.Label51.Text = "Linha"
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(154, 22)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(40, 13)
        Me.Label52.TabIndex = 60
        Me.Label52.Text = "Normal"
        '
        'txtZeroPT100AD_C4_Linha
        '
        Me.txtZeroPT100AD_C4_Linha.AcceptsReturn = True
        Me.txtZeroPT100AD_C4_Linha.Location = New System.Drawing.Point(71, 43)
        Me.txtZeroPT100AD_C4_Linha.Name = "txtZeroPT100AD_C4_Linha"
        Me.txtZeroPT100AD_C4_Linha.ReadOnly = True
        Me.txtZeroPT100AD_C4_Linha.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroPT100AD_C4_Linha.TabIndex = 45
        '
        'txtZeroPT100AD_C4
        '
        Me.txtZeroPT100AD_C4.AcceptsReturn = True
        Me.txtZeroPT100AD_C4.Location = New System.Drawing.Point(71, 17)
        Me.txtZeroPT100AD_C4.Name = "txtZeroPT100AD_C4"
        Me.txtZeroPT100AD_C4.ReadOnly = True
        Me.txtZeroPT100AD_C4.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroPT100AD_C4.TabIndex = 45
        '
        'cmdZeroPT100_C4
        '
        Me.cmdZeroPT100_C4.Location = New System.Drawing.Point(6, 15)
        Me.cmdZeroPT100_C4.Name = "cmdZeroPT100_C4"
        Me.cmdZeroPT100_C4.Size = New System.Drawing.Size(50, 23)
        Me.cmdZeroPT100_C4.TabIndex = 44
        Me.cmdZeroPT100_C4.Text = "Zero"
        Me.cmdZeroPT100_C4.UseVisualStyleBackColor = True
        '
        'gbZeroPT100_C8
        '
        Me.gbZeroPT100_C8.Controls.Add(Me.Label59)
        Me.gbZeroPT100_C8.Controls.Add(Me.Label60)
        Me.gbZeroPT100_C8.Controls.Add(Me.txtZeroPT100AD_C8_Linha)
        Me.gbZeroPT100_C8.Controls.Add(Me.txtZeroPT100AD_C8)
        Me.gbZeroPT100_C8.Controls.Add(Me.cmdZeroPT100_C8)
        Me.gbZeroPT100_C8.ForeColor = System.Drawing.Color.Red
        Me.gbZeroPT100_C8.Location = New System.Drawing.Point(206, 154)
        Me.gbZeroPT100_C8.Name = "gbZeroPT100_C8"
        Me.gbZeroPT100_C8.Size = New System.Drawing.Size(194, 68)
        Me.gbZeroPT100_C8.TabIndex = 92
        Me.gbZeroPT100_C8.TabStop = False
        Me.gbZeroPT100_C8.Text = " Escala PT-100 C8"
        Me.gbZeroPT100_C8.Visible = False
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Location = New System.Drawing.Point(154, 44)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(33, 13)
        Me.Label59.TabIndex = 61
        Me.Label59.Text = "Linha"
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(154, 20)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(40, 13)
        Me.Label60.TabIndex = 60
        Me.Label60.Text = "Normal"
        '
        'txtZeroPT100AD_C8_Linha
        '
        Me.txtZeroPT100AD_C8_Linha.AcceptsReturn = True
        Me.txtZeroPT100AD_C8_Linha.Location = New System.Drawing.Point(71, 43)
        Me.txtZeroPT100AD_C8_Linha.Name = "txtZeroPT100AD_C8_Linha"
        Me.txtZeroPT100AD_C8_Linha.ReadOnly = True
        Me.txtZeroPT100AD_C8_Linha.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroPT100AD_C8_Linha.TabIndex = 45
        '
        'txtZeroPT100AD_C8
        '
        Me.txtZeroPT100AD_C8.AcceptsReturn = True
        Me.txtZeroPT100AD_C8.Location = New System.Drawing.Point(71, 17)
        Me.txtZeroPT100AD_C8.Name = "txtZeroPT100AD_C8"
        Me.txtZeroPT100AD_C8.ReadOnly = True
        Me.txtZeroPT100AD_C8.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroPT100AD_C8.TabIndex = 45
        '
        'cmdZeroPT100_C8
        '
        Me.cmdZeroPT100_C8.Location = New System.Drawing.Point(6, 15)
        Me.cmdZeroPT100_C8.Name = "cmdZeroPT100_C8"
        Me.cmdZeroPT100_C8.Size = New System.Drawing.Size(50, 23)
        Me.cmdZeroPT100_C8.TabIndex = 44
        Me.cmdZeroPT100_C8.Text = "Zero"
        Me.cmdZeroPT100_C8.UseVisualStyleBackColor = True
        '
        'gbZeroPT100_C3
        '
        Me.gbZeroPT100_C3.Controls.Add(Me.Label49)
        Me.gbZeroPT100_C3.Controls.Add(Me.Label50)
        Me.gbZeroPT100_C3.Controls.Add(Me.txtZeroPT100AD_C3_Linha)
        Me.gbZeroPT100_C3.Controls.Add(Me.txtZeroPT100AD_C3)
        Me.gbZeroPT100_C3.Controls.Add(Me.cmdZeroPT100_C3)
        Me.gbZeroPT100_C3.ForeColor = System.Drawing.Color.Red
        Me.gbZeroPT100_C3.Location = New System.Drawing.Point(6, 154)
        Me.gbZeroPT100_C3.Name = "gbZeroPT100_C3"
        Me.gbZeroPT100_C3.Size = New System.Drawing.Size(194, 68)
        Me.gbZeroPT100_C3.TabIndex = 87
        Me.gbZeroPT100_C3.TabStop = False
        Me.gbZeroPT100_C3.Text = " Escala PT-100 C3"
        Me.gbZeroPT100_C3.Visible = False
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(154, 44)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(33, 13)
        Me.Label49.TabIndex = 61
        Me.Label49.Text = "Linha"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(154, 20)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(40, 13)
        Me.Label50.TabIndex = 60
        Me.Label50.Text = "Normal"
        '
        'txtZeroPT100AD_C3_Linha
        '
        Me.txtZeroPT100AD_C3_Linha.AcceptsReturn = True
        Me.txtZeroPT100AD_C3_Linha.Location = New System.Drawing.Point(71, 43)
        Me.txtZeroPT100AD_C3_Linha.Name = "txtZeroPT100AD_C3_Linha"
        Me.txtZeroPT100AD_C3_Linha.ReadOnly = True
        Me.txtZeroPT100AD_C3_Linha.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroPT100AD_C3_Linha.TabIndex = 45
        '
        'txtZeroPT100AD_C3
        '
        Me.txtZeroPT100AD_C3.AcceptsReturn = True
        Me.txtZeroPT100AD_C3.Location = New System.Drawing.Point(71, 17)
        Me.txtZeroPT100AD_C3.Name = "txtZeroPT100AD_C3"
        Me.txtZeroPT100AD_C3.ReadOnly = True
        Me.txtZeroPT100AD_C3.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroPT100AD_C3.TabIndex = 45
        '
        'cmdZeroPT100_C3
        '
        Me.cmdZeroPT100_C3.Location = New System.Drawing.Point(6, 15)
        Me.cmdZeroPT100_C3.Name = "cmdZeroPT100_C3"
        Me.cmdZeroPT100_C3.Size = New System.Drawing.Size(50, 23)
        Me.cmdZeroPT100_C3.TabIndex = 44
        Me.cmdZeroPT100_C3.Text = "Zero"
        Me.cmdZeroPT100_C3.UseVisualStyleBackColor = True
        '
        'gbZeroPT100_C7
        '
        Me.gbZeroPT100_C7.Controls.Add(Me.Label61)
        Me.gbZeroPT100_C7.Controls.Add(Me.Label62)
        Me.gbZeroPT100_C7.Controls.Add(Me.txtZeroPT100AD_C7_Linha)
        Me.gbZeroPT100_C7.Controls.Add(Me.txtZeroPT100AD_C7)
        Me.gbZeroPT100_C7.Controls.Add(Me.cmdZeroPT100_C7)
        Me.gbZeroPT100_C7.ForeColor = System.Drawing.Color.Red
        Me.gbZeroPT100_C7.Location = New System.Drawing.Point(206, 80)
        Me.gbZeroPT100_C7.Name = "gbZeroPT100_C7"
        Me.gbZeroPT100_C7.Size = New System.Drawing.Size(194, 68)
        Me.gbZeroPT100_C7.TabIndex = 91
        Me.gbZeroPT100_C7.TabStop = False
        Me.gbZeroPT100_C7.Text = " Escala PT-100 C7"
        Me.gbZeroPT100_C7.Visible = False
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Location = New System.Drawing.Point(154, 46)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(33, 13)
        Me.Label61.TabIndex = 61
        Me.Label61.Text = "Linha"
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Location = New System.Drawing.Point(154, 22)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(40, 13)
        Me.Label62.TabIndex = 60
        Me.Label62.Text = "Normal"
        '
        'txtZeroPT100AD_C7_Linha
        '
        Me.txtZeroPT100AD_C7_Linha.AcceptsReturn = True
        Me.txtZeroPT100AD_C7_Linha.Location = New System.Drawing.Point(71, 43)
        Me.txtZeroPT100AD_C7_Linha.Name = "txtZeroPT100AD_C7_Linha"
    End Sub

End Class
