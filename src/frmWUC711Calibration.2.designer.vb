Partial Class frmWUC711Calibration
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Me.gbEscalaCorrente20mV.Location = New System.Drawing.Point(6, 350)
        Me.gbEscalaCorrente20mV.Name = "gbEscalaCorrente20mV"
        Me.gbEscalaCorrente20mV.Size = New System.Drawing.Size(191, 73)
        Me.gbEscalaCorrente20mV.TabIndex = 66
        Me.gbEscalaCorrente20mV.TabStop = False
        Me.gbEscalaCorrente20mV.Text = "Escala Corrente 20mA"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(145, 23)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(27, 13)
        Me.Label9.TabIndex = 53
        Me.Label9.Text = "A/D"
        '
        'txtSpanCorrenteAD_20mA
        '
        Me.txtSpanCorrenteAD_20mA.Location = New System.Drawing.Point(62, 20)
        Me.txtSpanCorrenteAD_20mA.Name = "txtSpanCorrenteAD_20mA"
        Me.txtSpanCorrenteAD_20mA.ReadOnly = True
        Me.txtSpanCorrenteAD_20mA.Size = New System.Drawing.Size(77, 20)
        Me.txtSpanCorrenteAD_20mA.TabIndex = 60
        '
        'cmdSpanCorrente_20mA
        '
        Me.cmdSpanCorrente_20mA.Location = New System.Drawing.Point(6, 19)
        Me.cmdSpanCorrente_20mA.Name = "cmdSpanCorrente_20mA"
        Me.cmdSpanCorrente_20mA.Size = New System.Drawing.Size(50, 23)
        Me.cmdSpanCorrente_20mA.TabIndex = 59
        Me.cmdSpanCorrente_20mA.Text = "Span"
        Me.cmdSpanCorrente_20mA.UseVisualStyleBackColor = True
        '
        'txtSpanCorrente_20mA
        '
        Me.txtSpanCorrente_20mA.Location = New System.Drawing.Point(62, 45)
        Me.txtSpanCorrente_20mA.Name = "txtSpanCorrente_20mA"
        Me.txtSpanCorrente_20mA.ReadOnly = True
        Me.txtSpanCorrente_20mA.Size = New System.Drawing.Size(77, 20)
        Me.txtSpanCorrente_20mA.TabIndex = 29
        Me.txtSpanCorrente_20mA.Visible = False
        '
        'gbTRefAD
        '
        Me.gbTRefAD.Controls.Add(Me.cmdTensaoRefAD)
        Me.gbTRefAD.Controls.Add(Me.txtTensaoRefAD)
        Me.gbTRefAD.Location = New System.Drawing.Point(202, 168)
        Me.gbTRefAD.Name = "gbTRefAD"
        Me.gbTRefAD.Size = New System.Drawing.Size(191, 62)
        Me.gbTRefAD.TabIndex = 71
        Me.gbTRefAD.TabStop = False
        Me.gbTRefAD.Text = "Tensão de referência do A/D"
        '
        'cmdTensaoRefAD
        '
        Me.cmdTensaoRefAD.Location = New System.Drawing.Point(6, 27)
        Me.cmdTensaoRefAD.Name = "cmdTensaoRefAD"
        Me.cmdTensaoRefAD.Size = New System.Drawing.Size(50, 23)
        Me.cmdTensaoRefAD.TabIndex = 53
        Me.cmdTensaoRefAD.Text = "Enviar"
        Me.cmdTensaoRefAD.UseVisualStyleBackColor = True
        '
        'txtTensaoRefAD
        '
        Me.txtTensaoRefAD.Location = New System.Drawing.Point(62, 29)
        Me.txtTensaoRefAD.Name = "txtTensaoRefAD"
        Me.txtTensaoRefAD.Size = New System.Drawing.Size(77, 20)
        Me.txtTensaoRefAD.TabIndex = 39
        '
        'tabCorrente
        '
        Me.tabCorrente.Controls.Add(Me.tabCorrente20mA)
        Me.tabCorrente.Location = New System.Drawing.Point(4, 22)
        Me.tabCorrente.Name = "tabCorrente"
        Me.tabCorrente.Size = New System.Drawing.Size(834, 475)
        Me.tabCorrente.TabIndex = 3
        Me.tabCorrente.Text = "Corrente"
        Me.tabCorrente.UseVisualStyleBackColor = True
        '
        'tabCorrente20mA
        '
        Me.tabCorrente20mA.Controls.Add(Me.tabSpan20mA)
        Me.tabCorrente20mA.Controls.Add(Me.tabZero20mA)
        Me.tabCorrente20mA.Location = New System.Drawing.Point(3, 3)
        Me.tabCorrente20mA.Name = "tabCorrente20mA"
        Me.tabCorrente20mA.SelectedIndex = 0
        Me.tabCorrente20mA.Size = New System.Drawing.Size(742, 435)
        Me.tabCorrente20mA.TabIndex = 83
        '
        'tabSpan20mA
        '
        Me.tabSpan20mA.Controls.Add(Me.gbEscalaCorrente20mV_C1)
        Me.tabSpan20mA.Controls.Add(Me.gbEscalaCorrente20mV_C16)
        Me.tabSpan20mA.Controls.Add(Me.gbEscalaCorrente20mV_C2)
        Me.tabSpan20mA.Controls.Add(Me.gbEscalaCorrente20mV_C15)
        Me.tabSpan20mA.Controls.Add(Me.gbEscalaCorrente20mV_C3)
        Me.tabSpan20mA.Controls.Add(Me.gbEscalaCorrente20mV_C14)
        Me.tabSpan20mA.Controls.Add(Me.gbEscalaCorrente20mV_C4)
        Me.tabSpan20mA.Controls.Add(Me.gbEscalaCorrente20mV_C13)
        Me.tabSpan20mA.Controls.Add(Me.gbEscalaCorrente20mV_C5)
        Me.tabSpan20mA.Controls.Add(Me.gbEscalaCorrente20mV_C12)
        Me.tabSpan20mA.Controls.Add(Me.gbEscalaCorrente20mV_C6)
        Me.tabSpan20mA.Controls.Add(Me.gbEscalaCorrente20mV_C11)
        Me.tabSpan20mA.Controls.Add(Me.gbEscalaCorrente20mV_C7)
        Me.tabSpan20mA.Controls.Add(Me.gbEscalaCorrente20mV_C10)
        Me.tabSpan20mA.Controls.Add(Me.gbEscalaCorrente20mV_C8)
        Me.tabSpan20mA.Controls.Add(Me.gbEscalaCorrente20mV_C9)
        Me.tabSpan20mA.Location = New System.Drawing.Point(4, 22)
        Me.tabSpan20mA.Name = "tabSpan20mA"
        Me.tabSpan20mA.Padding = New System.Windows.Forms.Padding(3)
        Me.tabSpan20mA.Size = New System.Drawing.Size(734, 409)
        Me.tabSpan20mA.TabIndex = 0
        Me.tabSpan20mA.Text = "Span"
        Me.tabSpan20mA.UseVisualStyleBackColor = True
        '
        'gbEscalaCorrente20mV_C1
        '
        Me.gbEscalaCorrente20mV_C1.Controls.Add(Me.Label17)
        Me.gbEscalaCorrente20mV_C1.Controls.Add(Me.txtSpanCorrenteAD_20mA_C1)
        Me.gbEscalaCorrente20mV_C1.Controls.Add(Me.cmdSpanCorrente_20mA_C1)
        Me.gbEscalaCorrente20mV_C1.Controls.Add(Me.txtSpanCorrente_20mA_C1)
        Me.gbEscalaCorrente20mV_C1.Location = New System.Drawing.Point(3, 6)
        Me.gbEscalaCorrente20mV_C1.Name = "gbEscalaCorrente20mV_C1"
        Me.gbEscalaCorrente20mV_C1.Size = New System.Drawing.Size(176, 72)
        Me.gbEscalaCorrente20mV_C1.TabIndex = 67
        Me.gbEscalaCorrente20mV_C1.TabStop = False
        Me.gbEscalaCorrente20mV_C1.Text = "Escala Corrente 20mA - C1"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(149, 50)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(27, 13)
        Me.Label17.TabIndex = 53
        Me.Label17.Text = "A/D"
        '
        'txtSpanCorrenteAD_20mA_C1
        '
        Me.txtSpanCorrenteAD_20mA_C1.Location = New System.Drawing.Point(66, 47)
        Me.txtSpanCorrenteAD_20mA_C1.Name = "txtSpanCorrenteAD_20mA_C1"
        Me.txtSpanCorrenteAD_20mA_C1.ReadOnly = True
        Me.txtSpanCorrenteAD_20mA_C1.Size = New System.Drawing.Size(77, 20)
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
        Me.txtSpanCorrente_20mA_C1.Location = New System.Drawing.Point(66, 22)
        Me.txtSpanCorrente_20mA_C1.Name = "txtSpanCorrente_20mA_C1"
        Me.txtSpanCorrente_20mA_C1.ReadOnly = True
        Me.txtSpanCorrente_20mA_C1.Size = New System.Drawing.Size(77, 20)
        Me.txtSpanCorrente_20mA_C1.TabIndex = 29
        '
        'gbEscalaCorrente20mV_C16
        '
        Me.gbEscalaCorrente20mV_C16.Controls.Add(Me.Label32)
        Me.gbEscalaCorrente20mV_C16.Controls.Add(Me.txtSpanCorrenteAD_20mA_C16)
        Me.gbEscalaCorrente20mV_C16.Controls.Add(Me.cmdSpanCorrente_20mA_C16)
        Me.gbEscalaCorrente20mV_C16.Controls.Add(Me.txtSpanCorrente_20mA_C16)
        Me.gbEscalaCorrente20mV_C16.Location = New System.Drawing.Point(549, 6)
        Me.gbEscalaCorrente20mV_C16.Name = "gbEscalaCorrente20mV_C16"
        Me.gbEscalaCorrente20mV_C16.Size = New System.Drawing.Size(176, 72)
        Me.gbEscalaCorrente20mV_C16.TabIndex = 82
        Me.gbEscalaCorrente20mV_C16.TabStop = False
        Me.gbEscalaCorrente20mV_C16.Text = "Escala Corrente 20mA - C16"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(149, 50)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(27, 13)
        Me.Label32.TabIndex = 53
        Me.Label32.Text = "A/D"
        '
        'txtSpanCorrenteAD_20mA_C16
        '
        Me.txtSpanCorrenteAD_20mA_C16.Location = New System.Drawing.Point(66, 47)
        Me.txtSpanCorrenteAD_20mA_C16.Name = "txtSpanCorrenteAD_20mA_C16"
        Me.txtSpanCorrenteAD_20mA_C16.ReadOnly = True
        Me.txtSpanCorrenteAD_20mA_C16.Size = New System.Drawing.Size(77, 20)
        Me.txtSpanCorrenteAD_20mA_C16.TabIndex = 60
        '
        'cmdSpanCorrente_20mA_C16
        '
        Me.cmdSpanCorrente_20mA_C16.Location = New System.Drawing.Point(6, 19)
        Me.cmdSpanCorrente_20mA_C16.Name = "cmdSpanCorrente_20mA_C16"
        Me.cmdSpanCorrente_20mA_C16.Size = New System.Drawing.Size(50, 23)
        Me.cmdSpanCorrente_20mA_C16.TabIndex = 59
        Me.cmdSpanCorrente_20mA_C16.Text = "Span"
        Me.cmdSpanCorrente_20mA_C16.UseVisualStyleBackColor = True
        '
        'txtSpanCorrente_20mA_C16
        '
        Me.txtSpanCorrente_20mA_C16.Location = New System.Drawing.Point(66, 22)
        Me.txtSpanCorrente_20mA_C16.Name = "txtSpanCorrente_20mA_C16"
        Me.txtSpanCorrente_20mA_C16.ReadOnly = True
        Me.txtSpanCorrente_20mA_C16.Size = New System.Drawing.Size(77, 20)
        Me.txtSpanCorrente_20mA_C16.TabIndex = 29
        '
        'gbEscalaCorrente20mV_C2
        '
        Me.gbEscalaCorrente20mV_C2.Controls.Add(Me.Label18)
        Me.gbEscalaCorrente20mV_C2.Controls.Add(Me.txtSpanCorrenteAD_20mA_C2)
        Me.gbEscalaCorrente20mV_C2.Controls.Add(Me.cmdSpanCorrente_20mA_C2)
        Me.gbEscalaCorrente20mV_C2.Controls.Add(Me.txtSpanCorrente_20mA_C2)
        Me.gbEscalaCorrente20mV_C2.Location = New System.Drawing.Point(3, 85)
        Me.gbEscalaCorrente20mV_C2.Name = "gbEscalaCorrente20mV_C2"
        Me.gbEscalaCorrente20mV_C2.Size = New System.Drawing.Size(176, 72)
        Me.gbEscalaCorrente20mV_C2.TabIndex = 68
        Me.gbEscalaCorrente20mV_C2.TabStop = False
        Me.gbEscalaCorrente20mV_C2.Text = "Escala Corrente 20mA - C2"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(149, 50)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(27, 13)
        Me.Label18.TabIndex = 53
        Me.Label18.Text = "A/D"
        '
        'txtSpanCorrenteAD_20mA_C2
        '
        Me.txtSpanCorrenteAD_20mA_C2.Location = New System.Drawing.Point(66, 47)
        Me.txtSpanCorrenteAD_20mA_C2.Name = "txtSpanCorrenteAD_20mA_C2"
        Me.txtSpanCorrenteAD_20mA_C2.ReadOnly = True
        Me.txtSpanCorrenteAD_20mA_C2.Size = New System.Drawing.Size(77, 20)
        Me.txtSpanCorrenteAD_20mA_C2.TabIndex = 60
        '
        'cmdSpanCorrente_20mA_C2
        '
        Me.cmdSpanCorrente_20mA_C2.Location = New System.Drawing.Point(6, 19)
        Me.cmdSpanCorrente_20mA_C2.Name = "cmdSpanCorrente_20mA_C2"
        Me.cmdSpanCorrente_20mA_C2.Size = New System.Drawing.Size(50, 23)
        Me.cmdSpanCorrente_20mA_C2.TabIndex = 59
        Me.cmdSpanCorrente_20mA_C2.Text = "Span"
        Me.cmdSpanCorrente_20mA_C2.UseVisualStyleBackColor = True
        '
        'txtSpanCorrente_20mA_C2
        '
        Me.txtSpanCorrente_20mA_C2.Location = New System.Drawing.Point(66, 22)
        Me.txtSpanCorrente_20mA_C2.Name = "txtSpanCorrente_20mA_C2"
        Me.txtSpanCorrente_20mA_C2.ReadOnly = True
        Me.txtSpanCorrente_20mA_C2.Size = New System.Drawing.Size(77, 20)
        Me.txtSpanCorrente_20mA_C2.TabIndex = 29
        '
        'gbEscalaCorrente20mV_C15
        '
        Me.gbEscalaCorrente20mV_C15.Controls.Add(Me.Label31)
        Me.gbEscalaCorrente20mV_C15.Controls.Add(Me.txtSpanCorrenteAD_20mA_C15)
        Me.gbEscalaCorrente20mV_C15.Controls.Add(Me.cmdSpanCorrente_20mA_C15)
        Me.gbEscalaCorrente20mV_C15.Controls.Add(Me.txtSpanCorrente_20mA_C15)
        Me.gbEscalaCorrente20mV_C15.Location = New System.Drawing.Point(367, 322)
        Me.gbEscalaCorrente20mV_C15.Name = "gbEscalaCorrente20mV_C15"
        Me.gbEscalaCorrente20mV_C15.Size = New System.Drawing.Size(176, 72)
        Me.gbEscalaCorrente20mV_C15.TabIndex = 81
        Me.gbEscalaCorrente20mV_C15.TabStop = False
        Me.gbEscalaCorrente20mV_C15.Text = "Escala Corrente 20mA - C15"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(149, 50)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(27, 13)
        Me.Label31.TabIndex = 53
        Me.Label31.Text = "A/D"
        '
        'txtSpanCorrenteAD_20mA_C15
        '
        Me.txtSpanCorrenteAD_20mA_C15.AcceptsReturn = True
        Me.txtSpanCorrenteAD_20mA_C15.Location = New System.Drawing.Point(66, 47)
        Me.txtSpanCorrenteAD_20mA_C15.Name = "txtSpanCorrenteAD_20mA_C15"
        Me.txtSpanCorrenteAD_20mA_C15.ReadOnly = True
        Me.txtSpanCorrenteAD_20mA_C15.Size = New System.Drawing.Size(77, 20)
        Me.txtSpanCorrenteAD_20mA_C15.TabIndex = 60
        '
        'cmdSpanCorrente_20mA_C15
        '
        Me.cmdSpanCorrente_20mA_C15.Location = New System.Drawing.Point(6, 19)
        Me.cmdSpanCorrente_20mA_C15.Name = "cmdSpanCorrente_20mA_C15"
        Me.cmdSpanCorrente_20mA_C15.Size = New System.Drawing.Size(50, 23)
        Me.cmdSpanCorrente_20mA_C15.TabIndex = 59
        Me.cmdSpanCorrente_20mA_C15.Text = "Span"
        Me.cmdSpanCorrente_20mA_C15.UseVisualStyleBackColor = True
        '
        'txtSpanCorrente_20mA_C15
        '
        Me.txtSpanCorrente_20mA_C15.Location = New System.Drawing.Point(66, 22)
        Me.txtSpanCorrente_20mA_C15.Name = "txtSpanCorrente_20mA_C15"
        Me.txtSpanCorrente_20mA_C15.ReadOnly = True
        Me.txtSpanCorrente_20mA_C15.Size = New System.Drawing.Size(77, 20)
        Me.txtSpanCorrente_20mA_C15.TabIndex = 29
        '
        'gbEscalaCorrente20mV_C3
        '
        Me.gbEscalaCorrente20mV_C3.Controls.Add(Me.Label19)
        Me.gbEscalaCorrente20mV_C3.Controls.Add(Me.txtSpanCorrenteAD_20mA_C3)
        Me.gbEscalaCorrente20mV_C3.Controls.Add(Me.cmdSpanCorrente_20mA_C3)
        Me.gbEscalaCorrente20mV_C3.Controls.Add(Me.txtSpanCorrente_20mA_C3)
        Me.gbEscalaCorrente20mV_C3.Location = New System.Drawing.Point(3, 164)
        Me.gbEscalaCorrente20mV_C3.Name = "gbEscalaCorrente20mV_C3"
        Me.gbEscalaCorrente20mV_C3.Size = New System.Drawing.Size(176, 72)
        Me.gbEscalaCorrente20mV_C3.TabIndex = 69
        Me.gbEscalaCorrente20mV_C3.TabStop = False
        Me.gbEscalaCorrente20mV_C3.Text = "Escala Corrente 20mA - C3"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(149, 50)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(27, 13)
        Me.Label19.TabIndex = 53
        Me.Label19.Text = "A/D"
        '
        'txtSpanCorrenteAD_20mA_C3
        '
        Me.txtSpanCorrenteAD_20mA_C3.Location = New System.Drawing.Point(66, 47)
        Me.txtSpanCorrenteAD_20mA_C3.Name = "txtSpanCorrenteAD_20mA_C3"
        Me.txtSpanCorrenteAD_20mA_C3.ReadOnly = True
        Me.txtSpanCorrenteAD_20mA_C3.Size = New System.Drawing.Size(77, 20)
        Me.txtSpanCorrenteAD_20mA_C3.TabIndex = 60
        '
        'cmdSpanCorrente_20mA_C3
        '
        Me.cmdSpanCorrente_20mA_C3.Location = New System.Drawing.Point(6, 19)
        Me.cmdSpanCorrente_20mA_C3.Name = "cmdSpanCorrente_20mA_C3"
        Me.cmdSpanCorrente_20mA_C3.Size = New System.Drawing.Size(50, 23)
        Me.cmdSpanCorrente_20mA_C3.TabIndex = 59
        Me.cmdSpanCorrente_20mA_C3.Text = "Span"
        Me.cmdSpanCorrente_20mA_C3.UseVisualStyleBackColor = True
        '
        'txtSpanCorrente_20mA_C3
        '
        Me.txtSpanCorrente_20mA_C3.Location = New System.Drawing.Point(66, 22)
        Me.txtSpanCorrente_20mA_C3.Name = "txtSpanCorrente_20mA_C3"
        Me.txtSpanCorrente_20mA_C3.ReadOnly = True
        Me.txtSpanCorrente_20mA_C3.Size = New System.Drawing.Size(77, 20)
        Me.txtSpanCorrente_20mA_C3.TabIndex = 29
        '
        'gbEscalaCorrente20mV_C14
        '
        Me.gbEscalaCorrente20mV_C14.Controls.Add(Me.Label30)
        Me.gbEscalaCorrente20mV_C14.Controls.Add(Me.txtSpanCorrenteAD_20mA_C14)
        Me.gbEscalaCorrente20mV_C14.Controls.Add(Me.cmdSpanCorrente_20mA_C14)
        Me.gbEscalaCorrente20mV_C14.Controls.Add(Me.txtSpanCorrente_20mA_C14)
        Me.gbEscalaCorrente20mV_C14.Location = New System.Drawing.Point(367, 243)
        Me.gbEscalaCorrente20mV_C14.Name = "gbEscalaCorrente20mV_C14"
        Me.gbEscalaCorrente20mV_C14.Size = New System.Drawing.Size(176, 72)
        Me.gbEscalaCorrente20mV_C14.TabIndex = 80
        Me.gbEscalaCorrente20mV_C14.TabStop = False
        Me.gbEscalaCorrente20mV_C14.Text = "Escala Corrente 20mA - C14"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(149, 50)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(27, 13)
        Me.Label30.TabIndex = 53
        Me.Label30.Text = "A/D"
        '
        'txtSpanCorrenteAD_20mA_C14
        '
        Me.txtSpanCorrenteAD_20mA_C14.Location = New System.Drawing.Point(66, 47)
        Me.txtSpanCorrenteAD_20mA_C14.Name = "txtSpanCorrenteAD_20mA_C14"
        Me.txtSpanCorrenteAD_20mA_C14.ReadOnly = True
        Me.txtSpanCorrenteAD_20mA_C14.Size = New System.Drawing.Size(77, 20)
        Me.txtSpanCorrenteAD_20mA_C14.TabIndex = 60
        '
        'cmdSpanCorrente_20mA_C14
        '
        Me.cmdSpanCorrente_20mA_C14.Location = New System.Drawing.Point(6, 19)
        Me.cmdSpanCorrente_20mA_C14.Name = "cmdSpanCorrente_20mA_C14"
        Me.cmdSpanCorrente_20mA_C14.Size = New System.Drawing.Size(50, 23)
        Me.cmdSpanCorrente_20mA_C14.TabIndex = 59
        Me.cmdSpanCorrente_20mA_C14.Text = "Span"
        Me.cmdSpanCorrente_20mA_C14.UseVisualStyleBackColor = True
        '
        'txtSpanCorrente_20mA_C14
        '
        Me.txtSpanCorrente_20mA_C14.Location = New System.Drawing.Point(66, 22)
        Me.txtSpanCorrente_20mA_C14.Name = "txtSpanCorrente_20mA_C14"
        Me.txtSpanCorrente_20mA_C14.ReadOnly = True
        Me.txtSpanCorrente_20mA_C14.Size = New System.Drawing.Size(77, 20)
        Me.txtSpanCorrente_20mA_C14.TabIndex = 29
        '
        'gbEscalaCorrente20mV_C4
        '
        Me.gbEscalaCorrente20mV_C4.Controls.Add(Me.Label20)
        Me.gbEscalaCorrente20mV_C4.Controls.Add(Me.txtSpanCorrenteAD_20mA_C4)
        Me.gbEscalaCorrente20mV_C4.Controls.Add(Me.cmdSpanCorrente_20mA_C4)
        Me.gbEscalaCorrente20mV_C4.Controls.Add(Me.txtSpanCorrente_20mA_C4)
        Me.gbEscalaCorrente20mV_C4.Location = New System.Drawing.Point(3, 243)
        Me.gbEscalaCorrente20mV_C4.Name = "gbEscalaCorrente20mV_C4"
        Me.gbEscalaCorrente20mV_C4.Size = New System.Drawing.Size(176, 72)
        Me.gbEscalaCorrente20mV_C4.TabIndex = 70
        Me.gbEscalaCorrente20mV_C4.TabStop = False
        Me.gbEscalaCorrente20mV_C4.Text = "Escala Corrente 20mA - C4"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(149, 50)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(27, 13)
        Me.Label20.TabIndex = 53
        Me.Label20.Text = "A/D"
        '
        'txtSpanCorrenteAD_20mA_C4
        '
        Me.txtSpanCorrenteAD_20mA_C4.Location = New System.Drawing.Point(66, 47)
        Me.txtSpanCorrenteAD_20mA_C4.Name = "txtSpanCorrenteAD_20mA_C4"
        Me.txtSpanCorrenteAD_20mA_C4.ReadOnly = True
        Me.txtSpanCorrenteAD_20mA_C4.Size = New System.Drawing.Size(77, 20)
        Me.txtSpanCorrenteAD_20mA_C4.TabIndex = 60
        '
        'cmdSpanCorrente_20mA_C4
        '
        Me.cmdSpanCorrente_20mA_C4.Location = New System.Drawing.Point(6, 19)
        Me.cmdSpanCorrente_20mA_C4.Name = "cmdSpanCorrente_20mA_C4"
        Me.cmdSpanCorrente_20mA_C4.Size = New System.Drawing.Size(50, 23)
        Me.cmdSpanCorrente_20mA_C4.TabIndex = 59
        Me.cmdSpanCorrente_20mA_C4.Text = "Span"
        Me.cmdSpanCorrente_20mA_C4.UseVisualStyleBackColor = True
        '
        'txtSpanCorrente_20mA_C4
        '
        Me.txtSpanCorrente_20mA_C4.Location = New System.Drawing.Point(66, 22)
        Me.txtSpanCorrente_20mA_C4.Name = "txtSpanCorrente_20mA_C4"
        Me.txtSpanCorrente_20mA_C4.ReadOnly = True
        Me.txtSpanCorrente_20mA_C4.Size = New System.Drawing.Size(77, 20)
        Me.txtSpanCorrente_20mA_C4.TabIndex = 29
        '
        'gbEscalaCorrente20mV_C13
        '
        Me.gbEscalaCorrente20mV_C13.Controls.Add(Me.Label29)
        Me.gbEscalaCorrente20mV_C13.Controls.Add(Me.txtSpanCorrenteAD_20mA_C13)
        Me.gbEscalaCorrente20mV_C13.Controls.Add(Me.cmdSpanCorrente_20mA_C13)
        Me.gbEscalaCorrente20mV_C13.Controls.Add(Me.txtSpanCorrente_20mA_C13)
        Me.gbEscalaCorrente20mV_C13.Location = New System.Drawing.Point(367, 164)
        Me.gbEscalaCorrente20mV_C13.Name = "gbEscalaCorrente20mV_C13"
        Me.gbEscalaCorrente20mV_C13.Size = New System.Drawing.Size(176, 72)
        Me.gbEscalaCorrente20mV_C13.TabIndex = 79
        Me.gbEscalaCorrente20mV_C13.TabStop = False
        Me.gbEscalaCorrente20mV_C13.Text = "Escala Corrente 20mA - C13"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(149, 50)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(27, 13)
        Me.Label29.TabIndex = 53
        Me.Label29.Text = "A/D"
        '
        'txtSpanCorrenteAD_20mA_C13
        '
        Me.txtSpanCorrenteAD_20mA_C13.Location = New System.Drawing.Point(66, 47)
        Me.txtSpanCorrenteAD_20mA_C13.Name = "txtSpanCorrenteAD_20mA_C13"
        Me.txtSpanCorrenteAD_20mA_C13.ReadOnly = True
        Me.txtSpanCorrenteAD_20mA_C13.Size = New System.Drawing.Size(77, 20)
        Me.txtSpanCorrenteAD_20mA_C13.TabIndex = 60
        '
        'cmdSpanCorrente_20mA_C13
        '
        Me.cmdSpanCorrente_20mA_C13.Location = New System.Drawing.Point(6, 19)
        Me.cmdSpanCorrente_20mA_C13.Name = "cmdSpanCorrente_20mA_C13"
        Me.cmdSpanCorrente_20mA_C13.Size = New System.Drawing.Size(50, 23)
        Me.cmdSpanCorrente_20mA_C13.TabIndex = 59
        Me.cmdSpanCorrente_20mA_C13.Text = "Span"
        Me.cmdSpanCorrente_20mA_C13.UseVisualStyleBackColor = True
        '
        'txtSpanCorrente_20mA_C13
        '
        Me.txtSpanCorrente_20mA_C13.Location = New System.Drawing.Point(66, 22)
        Me.txtSpanCorrente_20mA_C13.Name = "txtSpanCorrente_20mA_C13"
        Me.txtSpanCorrente_20mA_C13.ReadOnly = True
        Me.txtSpanCorrente_20mA_C13.Size = New System.Drawing.Size(77, 20)
        Me.txtSpanCorrente_20mA_C13.TabIndex = 29
        '
        'gbEscalaCorrente20mV_C5
        '
        Me.gbEscalaCorrente20mV_C5.Controls.Add(Me.Label21)
        Me.gbEscalaCorrente20mV_C5.Controls.Add(Me.txtSpanCorrenteAD_20mA_C5)
        Me.gbEscalaCorrente20mV_C5.Controls.Add(Me.cmdSpanCorrente_20mA_C5)
        Me.gbEscalaCorrente20mV_C5.Controls.Add(Me.txtSpanCorrente_20mA_C5)
        Me.gbEscalaCorrente20mV_C5.Location = New System.Drawing.Point(3, 322)
        Me.gbEscalaCorrente20mV_C5.Name = "gbEscalaCorrente20mV_C5"
        Me.gbEscalaCorrente20mV_C5.Size = New System.Drawing.Size(176, 72)
        Me.gbEscalaCorrente20mV_C5.TabIndex = 71
        Me.gbEscalaCorrente20mV_C5.TabStop = False
        Me.gbEscalaCorrente20mV_C5.Text = "Escala Corrente 20mA - C5"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(149, 50)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(27, 13)
        Me.Label21.TabIndex = 53
        Me.Label21.Text = "A/D"
        '
        'txtSpanCorrenteAD_20mA_C5
        '
        Me.txtSpanCorrenteAD_20mA_C5.Location = New System.Drawing.Point(66, 47)
        Me.txtSpanCorrenteAD_20mA_C5.Name = "txtSpanCorrenteAD_20mA_C5"
        Me.txtSpanCorrenteAD_20mA_C5.ReadOnly = True
        Me.txtSpanCorrenteAD_20mA_C5.Size = New System.Drawing.Size(77, 20)
        Me.txtSpanCorrenteAD_20mA_C5.TabIndex = 60
        '
        'cmdSpanCorrente_20mA_C5
        '
        Me.cmdSpanCorrente_20mA_C5.Location = New System.Drawing.Point(6, 19)
        Me.cmdSpanCorrente_20mA_C5.Name = "cmdSpanCorrente_20mA_C5"
        Me.cmdSpanCorrente_20mA_C5.Size = New System.Drawing.Size(50, 23)
        Me.cmdSpanCorrente_20mA_C5.TabIndex = 59
        Me.cmdSpanCorrente_20mA_C5.Text = "Span"
        Me.cmdSpanCorrente_20mA_C5.UseVisualStyleBackColor = True
        '
        'txtSpanCorrente_20mA_C5
        '
        Me.txtSpanCorrente_20mA_C5.Location = New System.Drawing.Point(66, 22)
        Me.txtSpanCorrente_20mA_C5.Name = "txtSpanCorrente_20mA_C5"
        Me.txtSpanCorrente_20mA_C5.ReadOnly = True
        Me.txtSpanCorrente_20mA_C5.Size = New System.Drawing.Size(77, 20)
        Me.txtSpanCorrente_20mA_C5.TabIndex = 29
        '
        'gbEscalaCorrente20mV_C12
        '
        Me.gbEscalaCorrente20mV_C12.Controls.Add(Me.Label28)
        Me.gbEscalaCorrente20mV_C12.Controls.Add(Me.txtSpanCorrenteAD_20mA_C12)
        Me.gbEscalaCorrente20mV_C12.Controls.Add(Me.cmdSpanCorrente_20mA_C12)
        Me.gbEscalaCorrente20mV_C12.Controls.Add(Me.txtSpanCorrente_20mA_C12)
        Me.gbEscalaCorrente20mV_C12.Location = New System.Drawing.Point(367, 85)
        Me.gbEscalaCorrente20mV_C12.Name = "gbEscalaCorrente20mV_C12"
        Me.gbEscalaCorrente20mV_C12.Size = New System.Drawing.Size(176, 72)
        Me.gbEscalaCorrente20mV_C12.TabIndex = 78
        Me.gbEscalaCorrente20mV_C12.TabStop = False
        Me.gbEscalaCorrente20mV_C12.Text = "Escala Corrente 20mA - C12"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(149, 50)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(27, 13)
        Me.Label28.TabIndex = 53
        Me.Label28.Text = "A/D"
        '
        'txtSpanCorrenteAD_20mA_C12
        '
        Me.txtSpanCorrenteAD_20mA_C12.Location = New System.Drawing.Point(66, 47)
        Me.txtSpanCorrenteAD_20mA_C12.Name = "txtSpanCorrenteAD_20mA_C12"
        Me.txtSpanCorrenteAD_20mA_C12.ReadOnly = True
        Me.txtSpanCorrenteAD_20mA_C12.Size = New System.Drawing.Size(77, 20)
        Me.txtSpanCorrenteAD_20mA_C12.TabIndex = 60
        '
        'cmdSpanCorrente_20mA_C12
        '
        Me.cmdSpanCorrente_20mA_C12.Location = New System.Drawing.Point(6, 19)
        Me.cmdSpanCorrente_20mA_C12.Name = "cmdSpanCorrente_20mA_C12"
        Me.cmdSpanCorrente_20mA_C12.Size = New System.Drawing.Size(50, 23)
        Me.cmdSpanCorrente_20mA_C12.TabIndex = 59
        Me.cmdSpanCorrente_20mA_C12.Text = "Span"
        Me.cmdSpanCorrente_20mA_C12.UseVisualStyleBackColor = True
        '
        'txtSpanCorrente_20mA_C12
        '
        Me.txtSpanCorrente_20mA_C12.Location = New System.Drawing.Point(66, 22)
        Me.txtSpanCorrente_20mA_C12.Name = "txtSpanCorrente_20mA_C12"
        Me.txtSpanCorrente_20mA_C12.ReadOnly = True
        Me.txtSpanCorrente_20mA_C12.Size = New System.Drawing.Size(77, 20)
        Me.txtSpanCorrente_20mA_C12.TabIndex = 29
        '
        'gbEscalaCorrente20mV_C6
        '
        Me.gbEscalaCorrente20mV_C6.Controls.Add(Me.Label22)
        Me.gbEscalaCorrente20mV_C6.Controls.Add(Me.txtSpanCorrenteAD_20mA_C6)
        Me.gbEscalaCorrente20mV_C6.Controls.Add(Me.cmdSpanCorrente_20mA_C6)
        Me.gbEscalaCorrente20mV_C6.Controls.Add(Me.txtSpanCorrente_20mA_C6)
        Me.gbEscalaCorrente20mV_C6.Location = New System.Drawing.Point(185, 6)
        Me.gbEscalaCorrente20mV_C6.Name = "gbEscalaCorrente20mV_C6"
        Me.gbEscalaCorrente20mV_C6.Size = New System.Drawing.Size(176, 72)
        Me.gbEscalaCorrente20mV_C6.TabIndex = 72
        Me.gbEscalaCorrente20mV_C6.TabStop = False
        Me.gbEscalaCorrente20mV_C6.Text = "Escala Corrente 20mA - C6"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(149, 50)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(27, 13)
        Me.Label22.TabIndex = 53
        Me.Label22.Text = "A/D"
        '
        'txtSpanCorrenteAD_20mA_C6
        '
        Me.txtSpanCorrenteAD_20mA_C6.Location = New System.Drawing.Point(66, 47)
        Me.txtSpanCorrenteAD_20mA_C6.Name = "txtSpanCorrenteAD_20mA_C6"
        Me.txtSpanCorrenteAD_20mA_C6.ReadOnly = True
        Me.txtSpanCorrenteAD_20mA_C6.Size = New System.Drawing.Size(77, 20)
        Me.txtSpanCorrenteAD_20mA_C6.TabIndex = 60
        '
        'cmdSpanCorrente_20mA_C6
        '
        Me.cmdSpanCorrente_20mA_C6.Location = New System.Drawing.Point(6, 19)
        Me.cmdSpanCorrente_20mA_C6.Name = "cmdSpanCorrente_20mA_C6"
        Me.cmdSpanCorrente_20mA_C6.Size = New System.Drawing.Size(50, 23)
        Me.cmdSpanCorrente_20mA_C6.TabIndex = 59
        Me.cmdSpanCorrente_20mA_C6.Text = "Span"
        Me.cmdSpanCorrente_20mA_C6.UseVisualStyleBackColor = True
        '
        'txtSpanCorrente_20mA_C6
        '
        Me.txtSpanCorrente_20mA_C6.Location = New System.Drawing.Point(66, 22)
        Me.txtSpanCorrente_20mA_C6.Name = "txtSpanCorrente_20mA_C6"
        Me.txtSpanCorrente_20mA_C6.ReadOnly = True
        Me.txtSpanCorrente_20mA_C6.Size = New System.Drawing.Size(77, 20)
        Me.txtSpanCorrente_20mA_C6.TabIndex = 29
        '
        'gbEscalaCorrente20mV_C11
        '
        Me.gbEscalaCorrente20mV_C11.Controls.Add(Me.Label27)
        Me.gbEscalaCorrente20mV_C11.Controls.Add(Me.txtSpanCorrenteAD_20mA_C11)
        Me.gbEscalaCorrente20mV_C11.Controls.Add(Me.cmdSpanCorrente_20mA_C11)
        Me.gbEscalaCorrente20mV_C11.Controls.Add(Me.txtSpanCorrente_20mA_C11)
        Me.gbEscalaCorrente20mV_C11.Location = New System.Drawing.Point(367, 6)
        Me.gbEscalaCorrente20mV_C11.Name = "gbEscalaCorrente20mV_C11"
        Me.gbEscalaCorrente20mV_C11.Size = New System.Drawing.Size(176, 72)
        Me.gbEscalaCorrente20mV_C11.TabIndex = 77
        Me.gbEscalaCorrente20mV_C11.TabStop = False
        Me.gbEscalaCorrente20mV_C11.Text = "Escala Corrente 20mA - C11"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(149, 50)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(27, 13)
        Me.Label27.TabIndex = 53
        Me.Label27.Text = "A/D"
        '
        'txtSpanCorrenteAD_20mA_C11
        '
        Me.txtSpanCorrenteAD_20mA_C11.Location = New System.Drawing.Point(66, 47)
        Me.txtSpanCorrenteAD_20mA_C11.Name = "txtSpanCorrenteAD_20mA_C11"
        Me.txtSpanCorrenteAD_20mA_C11.ReadOnly = True
        Me.txtSpanCorrenteAD_20mA_C11.Size = New System.Drawing.Size(77, 20)
        Me.txtSpanCorrenteAD_20mA_C11.TabIndex = 60
        '
        'cmdSpanCorrente_20mA_C11
        '
        Me.cmdSpanCorrente_20mA_C11.Location = New System.Drawing.Point(6, 19)
        Me.cmdSpanCorrente_20mA_C11.Name = "cmdSpanCorrente_20mA_C11"
        Me.cmdSpanCorrente_20mA_C11.Size = New System.Drawing.Size(50, 23)
        Me.cmdSpanCorrente_20mA_C11.TabIndex = 59
        Me.cmdSpanCorrente_20mA_C11.Text = "Span"
        Me.cmdSpanCorrente_20mA_C11.UseVisualStyleBackColor = True
        '
        'txtSpanCorrente_20mA_C11
        '
        Me.txtSpanCorrente_20mA_C11.Location = New System.Drawing.Point(66, 22)
        Me.txtSpanCorrente_20mA_C11.Name = "txtSpanCorrente_20mA_C11"
        Me.txtSpanCorrente_20mA_C11.ReadOnly = True
        Me.txtSpanCorrente_20mA_C11.Size = New System.Drawing.Size(77, 20)
        Me.txtSpanCorrente_20mA_C11.TabIndex = 29
        '
        'gbEscalaCorrente20mV_C7
        '
        Me.gbEscalaCorrente20mV_C7.Controls.Add(Me.Label23)
        Me.gbEscalaCorrente20mV_C7.Controls.Add(Me.txtSpanCorrenteAD_20mA_C7)
        Me.gbEscalaCorrente20mV_C7.Controls.Add(Me.cmdSpanCorrente_20mA_C7)
        Me.gbEscalaCorrente20mV_C7.Controls.Add(Me.txtSpanCorrente_20mA_C7)
        Me.gbEscalaCorrente20mV_C7.Location = New System.Drawing.Point(185, 85)
        Me.gbEscalaCorrente20mV_C7.Name = "gbEscalaCorrente20mV_C7"
        Me.gbEscalaCorrente20mV_C7.Size = New System.Drawing.Size(176, 72)
        Me.gbEscalaCorrente20mV_C7.TabIndex = 73
        Me.gbEscalaCorrente20mV_C7.TabStop = False
        Me.gbEscalaCorrente20mV_C7.Text = "Escala Corrente 20mA - C7"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(149, 50)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(27, 13)
        Me.Label23.TabIndex = 53
        Me.Label23.Text = "A/D"
        '
        'txtSpanCorrenteAD_20mA_C7
        '
        Me.txtSpanCorrenteAD_20mA_C7.Location = New System.Drawing.Point(66, 47)
        Me.txtSpanCorrenteAD_20mA_C7.Name = "txtSpanCorrenteAD_20mA_C7"
        Me.txtSpanCorrenteAD_20mA_C7.ReadOnly = True
        Me.txtSpanCorrenteAD_20mA_C7.Size = New System.Drawing.Size(77, 20)
        Me.txtSpanCorrenteAD_20mA_C7.TabIndex = 60
        '
        'cmdSpanCorrente_20mA_C7
        '
        Me.cmdSpanCorrente_20mA_C7.Location = New System.Drawing.Point(6, 19)
        Me.cmdSpanCorrente_20mA_C7.Name = "cmdSpanCorrente_20mA_C7"
        Me.cmdSpanCorrente_20mA_C7.Size = New System.Drawing.Size(50, 23)
        Me.cmdSpanCorrente_20mA_C7.TabIndex = 59
        Me.cmdSpanCorrente_20mA_C7.Text = "Span"
        Me.cmdSpanCorrente_20mA_C7.UseVisualStyleBackColor = True
        '
        'txtSpanCorrente_20mA_C7
        '
        Me.txtSpanCorrente_20mA_C7.Location = New System.Drawing.Point(66, 22)
        Me.txtSpanCorrente_20mA_C7.Name = "txtSpanCorrente_20mA_C7"
        Me.txtSpanCorrente_20mA_C7.ReadOnly = True
        Me.txtSpanCorrente_20mA_C7.Size = New System.Drawing.Size(77, 20)
        Me.txtSpanCorrente_20mA_C7.TabIndex = 29
        '
        'gbEscalaCorrente20mV_C10
        '
        Me.gbEscalaCorrente20mV_C10.Controls.Add(Me.Label26)
        Me.gbEscalaCorrente20mV_C10.Controls.Add(Me.txtSpanCorrenteAD_20mA_C10)
        Me.gbEscalaCorrente20mV_C10.Controls.Add(Me.cmdSpanCorrente_20mA_C10)
        Me.gbEscalaCorrente20mV_C10.Controls.Add(Me.txtSpanCorrente_20mA_C10)
        Me.gbEscalaCorrente20mV_C10.Location = New System.Drawing.Point(185, 322)
        Me.gbEscalaCorrente20mV_C10.Name = "gbEscalaCorrente20mV_C10"
        Me.gbEscalaCorrente20mV_C10.Size = New System.Drawing.Size(176, 72)
        Me.gbEscalaCorrente20mV_C10.TabIndex = 76
        Me.gbEscalaCorrente20mV_C10.TabStop = False
        Me.gbEscalaCorrente20mV_C10.Text = "Escala Corrente 20mA - C10"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(149, 50)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(27, 13)
        Me.Label26.TabIndex = 53
        Me.Label26.Text = "A/D"
        '
        'txtSpanCorrenteAD_20mA_C10
        '
        Me.txtSpanCorrenteAD_20mA_C10.Location = New System.Drawing.Point(66, 47)
        Me.txtSpanCorrenteAD_20mA_C10.Name = "txtSpanCorrenteAD_20mA_C10"
        Me.txtSpanCorrenteAD_20mA_C10.ReadOnly = True
        Me.txtSpanCorrenteAD_20mA_C10.Size = New System.Drawing.Size(77, 20)
        Me.txtSpanCorrenteAD_20mA_C10.TabIndex = 60
        '
        'cmdSpanCorrente_20mA_C10
        '
        Me.cmdSpanCorrente_20mA_C10.Location = New System.Drawing.Point(6, 19)
        Me.cmdSpanCorrente_20mA_C10.Name = "cmdSpanCorrente_20mA_C10"
        Me.cmdSpanCorrente_20mA_C10.Size = New System.Drawing.Size(50, 23)
        Me.cmdSpanCorrente_20mA_C10.TabIndex = 59
        Me.cmdSpanCorrente_20mA_C10.Text = "Span"
        Me.cmdSpanCorrente_20mA_C10.UseVisualStyleBackColor = True
        '
        'txtSpanCorrente_20mA_C10
        '
        Me.txtSpanCorrente_20mA_C10.Location = New System.Drawing.Point(66, 22)
        Me.txtSpanCorrente_20mA_C10.Name = "txtSpanCorrente_20mA_C10"
        Me.txtSpanCorrente_20mA_C10.ReadOnly = True
        Me.txtSpanCorrente_20mA_C10.Size = New System.Drawing.Size(77, 20)
        Me.txtSpanCorrente_20mA_C10.TabIndex = 29
        '
        'gbEscalaCorrente20mV_C8
        '
        Me.gbEscalaCorrente20mV_C8.Controls.Add(Me.Label24)
        Me.gbEscalaCorrente20mV_C8.Controls.Add(Me.txtSpanCorrenteAD_20mA_C8)
        Me.gbEscalaCorrente20mV_C8.Controls.Add(Me.cmdSpanCorrente_20mA_C8)
        Me.gbEscalaCorrente20mV_C8.Controls.Add(Me.txtSpanCorrente_20mA_C8)
        Me.gbEscalaCorrente20mV_C8.Location = New System.Drawing.Point(185, 164)
        Me.gbEscalaCorrente20mV_C8.Name = "gbEscalaCorrente20mV_C8"
        Me.gbEscalaCorrente20mV_C8.Size = New System.Drawing.Size(176, 72)
        Me.gbEscalaCorrente20mV_C8.TabIndex = 74
        Me.gbEscalaCorrente20mV_C8.TabStop = False
        Me.gbEscalaCorrente20mV_C8.Text = "Escala Corrente 20mA - C8"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(149, 50)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(27, 13)
        Me.Label24.TabIndex = 53
        Me.Label24.Text = "A/D"
        '
        'txtSpanCorrenteAD_20mA_C8
        '
        Me.txtSpanCorrenteAD_20mA_C8.Location = New System.Drawing.Point(66, 47)
        Me.txtSpanCorrenteAD_20mA_C8.Name = "txtSpanCorrenteAD_20mA_C8"
        Me.txtSpanCorrenteAD_20mA_C8.ReadOnly = True
        Me.txtSpanCorrenteAD_20mA_C8.Size = New System.Drawing.Size(77, 20)
        Me.txtSpanCorrenteAD_20mA_C8.TabIndex = 60
        '
        'cmdSpanCorrente_20mA_C8
        '
        Me.cmdSpanCorrente_20mA_C8.Location = New System.Drawing.Point(6, 19)
        Me.cmdSpanCorrente_20mA_C8.Name = "cmdSpanCorrente_20mA_C8"
        Me.cmdSpanCorrente_20mA_C8.Size = New System.Drawing.Size(50, 23)
        Me.cmdSpanCorrente_20mA_C8.TabIndex = 59
        Me.cmdSpanCorrente_20mA_C8.Text = "Span"
        Me.cmdSpanCorrente_20mA_C8.UseVisualStyleBackColor = True
        '
        'txtSpanCorrente_20mA_C8
        '
        Me.txtSpanCorrente_20mA_C8.Location = New System.Drawing.Point(66, 22)
        Me.txtSpanCorrente_20mA_C8.Name = "txtSpanCorrente_20mA_C8"
        Me.txtSpanCorrente_20mA_C8.ReadOnly = True
        Me.txtSpanCorrente_20mA_C8.Size = New System.Drawing.Size(77, 20)
        Me.txtSpanCorrente_20mA_C8.TabIndex = 29
        '
        'gbEscalaCorrente20mV_C9
        '
        Me.gbEscalaCorrente20mV_C9.Controls.Add(Me.Label25)
        Me.gbEscalaCorrente20mV_C9.Controls.Add(Me.txtSpanCorrenteAD_20mA_C9)
        Me.gbEscalaCorrente20mV_C9.Controls.Add(Me.cmdSpanCorrente_20mA_C9)
        Me.gbEscalaCorrente20mV_C9.Controls.Add(Me.txtSpanCorrente_20mA_C9)
        Me.gbEscalaCorrente20mV_C9.Location = New System.Drawing.Point(185, 243)
        Me.gbEscalaCorrente20mV_C9.Name = "gbEscalaCorrente20mV_C9"
        Me.gbEscalaCorrente20mV_C9.Size = New System.Drawing.Size(176, 72)
        Me.gbEscalaCorrente20mV_C9.TabIndex = 75
        Me.gbEscalaCorrente20mV_C9.TabStop = False
        Me.gbEscalaCorrente20mV_C9.Text = "Escala Corrente 20mA - C9"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(149, 50)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(27, 13)
        Me.Label25.TabIndex = 53
        Me.Label25.Text = "A/D"
        '
        'txtSpanCorrenteAD_20mA_C9
        '
        Me.txtSpanCorrenteAD_20mA_C9.Location = New System.Drawing.Point(66, 47)
        Me.txtSpanCorrenteAD_20mA_C9.Name = "txtSpanCorrenteAD_20mA_C9"
        Me.txtSpanCorrenteAD_20mA_C9.ReadOnly = True
        Me.txtSpanCorrenteAD_20mA_C9.Size = New System.Drawing.Size(77, 20)
        Me.txtSpanCorrenteAD_20mA_C9.TabIndex = 60
        '
        'cmdSpanCorrente_20mA_C9
        '
        Me.cmdSpanCorrente_20mA_C9.Location = New System.Drawing.Point(6, 19)
        Me.cmdSpanCorrente_20mA_C9.Name = "cmdSpanCorrente_20mA_C9"
        Me.cmdSpanCorrente_20mA_C9.Size = New System.Drawing.Size(50, 23)
        Me.cmdSpanCorrente_20mA_C9.TabIndex = 59
        Me.cmdSpanCorrente_20mA_C9.Text = "Span"
        Me.cmdSpanCorrente_20mA_C9.UseVisualStyleBackColor = True
        '
        'txtSpanCorrente_20mA_C9
        '
        Me.txtSpanCorrente_20mA_C9.Location = New System.Drawing.Point(66, 22)
        Me.txtSpanCorrente_20mA_C9.Name = "txtSpanCorrente_20mA_C9"
        Me.txtSpanCorrente_20mA_C9.ReadOnly = True
        Me.txtSpanCorrente_20mA_C9.Size = New System.Drawing.Size(77, 20)
        Me.txtSpanCorrente_20mA_C9.TabIndex = 29
        '
        'tabZero20mA
        '
        Me.tabZero20mA.Controls.Add(Me.gbZeroCorrente20mV_C1)
        Me.tabZero20mA.Controls.Add(Me.gbZeroCorrente20mV_C16)
        Me.tabZero20mA.Controls.Add(Me.gbZeroCorrente20mV_C2)
        Me.tabZero20mA.Controls.Add(Me.gbZeroCorrente20mV_C15)
        Me.tabZero20mA.Controls.Add(Me.gbZeroCorrente20mV_C3)
        Me.tabZero20mA.Controls.Add(Me.gbZeroCorrente20mV_C14)
        Me.tabZero20mA.Controls.Add(Me.gbZeroCorrente20mV_C4)
        Me.tabZero20mA.Controls.Add(Me.gbZeroCorrente20mV_C13)
        Me.tabZero20mA.Controls.Add(Me.gbZeroCorrente20mV_C5)
        Me.tabZero20mA.Controls.Add(Me.gbZeroCorrente20mV_C12)
        Me.tabZero20mA.Controls.Add(Me.gbZeroCorrente20mV_C6)
        Me.tabZero20mA.Controls.Add(Me.gbZeroCorrente20mV_C11)
        Me.tabZero20mA.Controls.Add(Me.gbZeroCorrente20mV_C7)
        Me.tabZero20mA.Controls.Add(Me.gbZeroCorrente20mV_C10)
        Me.tabZero20mA.Controls.Add(Me.gbZeroCorrente20mV_C8)
        Me.tabZero20mA.Controls.Add(Me.gbZeroCorrente20mV_C9)
        Me.tabZero20mA.Location = New System.Drawing.Point(4, 22)
        Me.tabZero20mA.Name = "tabZero20mA"
        Me.tabZero20mA.Padding = New System.Windows.Forms.Padding(3)
        Me.tabZero20mA.Size = New System.Drawing.Size(734, 409)
        Me.tabZero20mA.TabIndex = 1
        Me.tabZero20mA.Text = "Zero"
        Me.tabZero20mA.UseVisualStyleBackColor = True
        '
        'gbZeroCorrente20mV_C1
        '
        Me.gbZeroCorrente20mV_C1.Controls.Add(Me.Label1)
        Me.gbZeroCorrente20mV_C1.Controls.Add(Me.txtZeroCorrenteAD_20mA_C1)
        Me.gbZeroCorrente20mV_C1.Controls.Add(Me.cmdZeroCorrente_20mA_C1)
        Me.gbZeroCorrente20mV_C1.Controls.Add(Me.txtZeroCorrente_20mA_C1)
        Me.gbZeroCorrente20mV_C1.Location = New System.Drawing.Point(3, 6)
        Me.gbZeroCorrente20mV_C1.Name = "gbZeroCorrente20mV_C1"
        Me.gbZeroCorrente20mV_C1.Size = New System.Drawing.Size(176, 73)
        Me.gbZeroCorrente20mV_C1.TabIndex = 83
        Me.gbZeroCorrente20mV_C1.TabStop = False
        Me.gbZeroCorrente20mV_C1.Text = "Escala Corrente 20mA - C1"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(147, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(27, 13)
        Me.Label1.TabIndex = 53
        Me.Label1.Text = "A/D"
        '
        'txtZeroCorrenteAD_20mA_C1
        '
        Me.txtZeroCorrenteAD_20mA_C1.Location = New System.Drawing.Point(64, 20)
        Me.txtZeroCorrenteAD_20mA_C1.Name = "txtZeroCorrenteAD_20mA_C1"
        Me.txtZeroCorrenteAD_20mA_C1.ReadOnly = True
        Me.txtZeroCorrenteAD_20mA_C1.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroCorrenteAD_20mA_C1.TabIndex = 60
        '
        'cmdZeroCorrente_20mA_C1
        '
        Me.cmdZeroCorrente_20mA_C1.Location = New System.Drawing.Point(6, 19)
        Me.cmdZeroCorrente_20mA_C1.Name = "cmdZeroCorrente_20mA_C1"
        Me.cmdZeroCorrente_20mA_C1.Size = New System.Drawing.Size(50, 23)
        Me.cmdZeroCorrente_20mA_C1.TabIndex = 59
        Me.cmdZeroCorrente_20mA_C1.Text = "Zero"
        Me.cmdZeroCorrente_20mA_C1.UseVisualStyleBackColor = True
        '
        'txtZeroCorrente_20mA_C1
        '
        Me.txtZeroCorrente_20mA_C1.Location = New System.Drawing.Point(64, 45)
        Me.txtZeroCorrente_20mA_C1.Name = "txtZeroCorrente_20mA_C1"
        Me.txtZeroCorrente_20mA_C1.ReadOnly = True
        Me.txtZeroCorrente_20mA_C1.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroCorrente_20mA_C1.TabIndex = 29
        Me.txtZeroCorrente_20mA_C1.Visible = False
        '
        'gbZeroCorrente20mV_C16
        '
        Me.gbZeroCorrente20mV_C16.Controls.Add(Me.Label2)
        Me.gbZeroCorrente20mV_C16.Controls.Add(Me.txtZeroCorrenteAD_20mA_C16)
        Me.gbZeroCorrente20mV_C16.Controls.Add(Me.cmdZeroCorrente_20mA_C16)
        Me.gbZeroCorrente20mV_C16.Controls.Add(Me.txtZeroCorrente_20mA_C16)
        Me.gbZeroCorrente20mV_C16.ForeColor = System.Drawing.Color.Red
        Me.gbZeroCorrente20mV_C16.Location = New System.Drawing.Point(549, 6)
        Me.gbZeroCorrente20mV_C16.Name = "gbZeroCorrente20mV_C16"
        Me.gbZeroCorrente20mV_C16.Size = New System.Drawing.Size(176, 73)
        Me.gbZeroCorrente20mV_C16.TabIndex = 98
        Me.gbZeroCorrente20mV_C16.TabStop = False
        Me.gbZeroCorrente20mV_C16.Text = "Escala Corrente 20mA - C16"
        Me.gbZeroCorrente20mV_C16.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(149, 50)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(27, 13)
        Me.Label2.TabIndex = 53
        Me.Label2.Text = "A/D"
        '
        'txtZeroCorrenteAD_20mA_C16
        '
        Me.txtZeroCorrenteAD_20mA_C16.Location = New System.Drawing.Point(66, 47)
        Me.txtZeroCorrenteAD_20mA_C16.Name = "txtZeroCorrenteAD_20mA_C16"
        Me.txtZeroCorrenteAD_20mA_C16.ReadOnly = True
        Me.txtZeroCorrenteAD_20mA_C16.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroCorrenteAD_20mA_C16.TabIndex = 60
        '
        'cmdZeroCorrente_20mA_C16
        '
        Me.cmdZeroCorrente_20mA_C16.Location = New System.Drawing.Point(6, 19)
        Me.cmdZeroCorrente_20mA_C16.Name = "cmdZeroCorrente_20mA_C16"
        Me.cmdZeroCorrente_20mA_C16.Size = New System.Drawing.Size(50, 23)
        Me.cmdZeroCorrente_20mA_C16.TabIndex = 59
        Me.cmdZeroCorrente_20mA_C16.Text = "Zero"
        Me.cmdZeroCorrente_20mA_C16.UseVisualStyleBackColor = True
        '
        'txtZeroCorrente_20mA_C16
        '
        Me.txtZeroCorrente_20mA_C16.Location = New System.Drawing.Point(66, 22)
        Me.txtZeroCorrente_20mA_C16.Name = "txtZeroCorrente_20mA_C16"
        Me.txtZeroCorrente_20mA_C16.ReadOnly = True
        Me.txtZeroCorrente_20mA_C16.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroCorrente_20mA_C16.TabIndex = 29
        '
        'gbZeroCorrente20mV_C2
        '
        Me.gbZeroCorrente20mV_C2.Controls.Add(Me.Label3)
        Me.gbZeroCorrente20mV_C2.Controls.Add(Me.txtZeroCorrenteAD_20mA_C2)
        Me.gbZeroCorrente20mV_C2.Controls.Add(Me.cmdZeroCorrente_20mA_C2)
        Me.gbZeroCorrente20mV_C2.Controls.Add(Me.txtZeroCorrente_20mA_C2)
        Me.gbZeroCorrente20mV_C2.ForeColor = System.Drawing.Color.Red
        Me.gbZeroCorrente20mV_C2.Location = New System.Drawing.Point(3, 85)
        Me.gbZeroCorrente20mV_C2.Name = "gbZeroCorrente20mV_C2"
        Me.gbZeroCorrente20mV_C2.Size = New System.Drawing.Size(176, 73)
        Me.gbZeroCorrente20mV_C2.TabIndex = 84
        Me.gbZeroCorrente20mV_C2.TabStop = False
        Me.gbZeroCorrente20mV_C2.Text = "Escala Corrente 20mA - C2"
        Me.gbZeroCorrente20mV_C2.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(149, 50)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(27, 13)
        Me.Label3.TabIndex = 53
        Me.Label3.Text = "A/D"
        '
        'txtZeroCorrenteAD_20mA_C2
        '
        Me.txtZeroCorrenteAD_20mA_C2.Location = New System.Drawing.Point(66, 47)
        Me.txtZeroCorrenteAD_20mA_C2.Name = "txtZeroCorrenteAD_20mA_C2"
        Me.txtZeroCorrenteAD_20mA_C2.ReadOnly = True
        Me.txtZeroCorrenteAD_20mA_C2.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroCorrenteAD_20mA_C2.TabIndex = 60
        '
        'cmdZeroCorrente_20mA_C2
        '
        Me.cmdZeroCorrente_20mA_C2.Location = New System.Drawing.Point(6, 19)
        Me.cmdZeroCorrente_20mA_C2.Name = "cmdZeroCorrente_20mA_C2"
        Me.cmdZeroCorrente_20mA_C2.Size = New System.Drawing.Size(50, 23)
        Me.cmdZeroCorrente_20mA_C2.TabIndex = 59
        Me.cmdZeroCorrente_20mA_C2.Text = "Zero"
        Me.cmdZeroCorrente_20mA_C2.UseVisualStyleBackColor = True
        '
        'txtZeroCorrente_20mA_C2
        '
        Me.txtZeroCorrente_20mA_C2.Location = New System.Drawing.Point(66, 22)
        Me.txtZeroCorrente_20mA_C2.Name = "txtZeroCorrente_20mA_C2"
        Me.txtZeroCorrente_20mA_C2.ReadOnly = True
        Me.txtZeroCorrente_20mA_C2.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroCorrente_20mA_C2.TabIndex = 29
        '
        'gbZeroCorrente20mV_C15
        '
        Me.gbZeroCorrente20mV_C15.Controls.Add(Me.Label5)
        Me.gbZeroCorrente20mV_C15.Controls.Add(Me.txtZeroCorrenteAD_20mA_C15)
        Me.gbZeroCorrente20mV_C15.Controls.Add(Me.cmdZeroCorrente_20mA_C15)
        Me.gbZeroCorrente20mV_C15.Controls.Add(Me.txtZeroCorrente_20mA_C15)
        Me.gbZeroCorrente20mV_C15.ForeColor = System.Drawing.Color.Red
        Me.gbZeroCorrente20mV_C15.Location = New System.Drawing.Point(367, 322)
        Me.gbZeroCorrente20mV_C15.Name = "gbZeroCorrente20mV_C15"
        Me.gbZeroCorrente20mV_C15.Size = New System.Drawing.Size(176, 73)
        Me.gbZeroCorrente20mV_C15.TabIndex = 97
        Me.gbZeroCorrente20mV_C15.TabStop = False
        Me.gbZeroCorrente20mV_C15.Text = "Escala Corrente 20mA - C15"
        Me.gbZeroCorrente20mV_C15.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(149, 50)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(27, 13)
        Me.Label5.TabIndex = 53
        Me.Label5.Text = "A/D"
        '
        'txtZeroCorrenteAD_20mA_C15
        '
        Me.txtZeroCorrenteAD_20mA_C15.AcceptsReturn = True
        Me.txtZeroCorrenteAD_20mA_C15.Location = New System.Drawing.Point(66, 47)
        Me.txtZeroCorrenteAD_20mA_C15.Name = "txtZeroCorrenteAD_20mA_C15"
        Me.txtZeroCorrenteAD_20mA_C15.ReadOnly = True
        Me.txtZeroCorrenteAD_20mA_C15.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroCorrenteAD_20mA_C15.TabIndex = 60
        '
        'cmdZeroCorrente_20mA_C15
        '
        Me.cmdZeroCorrente_20mA_C15.Location = New System.Drawing.Point(6, 19)
        Me.cmdZeroCorrente_20mA_C15.Name = "cmdZeroCorrente_20mA_C15"
        Me.cmdZeroCorrente_20mA_C15.Size = New System.Drawing.Size(50, 23)
        Me.cmdZeroCorrente_20mA_C15.TabIndex = 59
        Me.cmdZeroCorrente_20mA_C15.Text = "Zero"
        Me.cmdZeroCorrente_20mA_C15.UseVisualStyleBackColor = True
        '
        'txtZeroCorrente_20mA_C15
        '
        Me.txtZeroCorrente_20mA_C15.Location = New System.Drawing.Point(66, 22)
        Me.txtZeroCorrente_20mA_C15.Name = "txtZeroCorrente_20mA_C15"
        Me.txtZeroCorrente_20mA_C15.ReadOnly = True
        Me.txtZeroCorrente_20mA_C15.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroCorrente_20mA_C15.TabIndex = 29
        '
        'gbZeroCorrente20mV_C3
        '
        Me.gbZeroCorrente20mV_C3.Controls.Add(Me.Label13)
        Me.gbZeroCorrente20mV_C3.Controls.Add(Me.txtZeroCorrenteAD_20mA_C3)
        Me.gbZeroCorrente20mV_C3.Controls.Add(Me.cmdZeroCorrente_20mA_C3)
        Me.gbZeroCorrente20mV_C3.Controls.Add(Me.txtZeroCorrente_20mA_C3)
        Me.gbZeroCorrente20mV_C3.ForeColor = System.Drawing.Color.Red
        Me.gbZeroCorrente20mV_C3.Location = New System.Drawing.Point(3, 164)
        Me.gbZeroCorrente20mV_C3.Name = "gbZeroCorrente20mV_C3"
        Me.gbZeroCorrente20mV_C3.Size = New System.Drawing.Size(176, 73)
        Me.gbZeroCorrente20mV_C3.TabIndex = 85
        Me.gbZeroCorrente20mV_C3.TabStop = False
        Me.gbZeroCorrente20mV_C3.Text = "Escala Corrente 20mA - C3"
        Me.gbZeroCorrente20mV_C3.Visible = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(149, 50)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(27, 13)
        Me.Label13.TabIndex = 53
        Me.Label13.Text = "A/D"
        '
        'txtZeroCorrenteAD_20mA_C3
        '
        Me.txtZeroCorrenteAD_20mA_C3.Location = New System.Drawing.Point(66, 47)
        Me.txtZeroCorrenteAD_20mA_C3.Name = "txtZeroCorrenteAD_20mA_C3"
        Me.txtZeroCorrenteAD_20mA_C3.ReadOnly = True
        Me.txtZeroCorrenteAD_20mA_C3.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroCorrenteAD_20mA_C3.TabIndex = 60
        '
        'cmdZeroCorrente_20mA_C3
        '
        Me.cmdZeroCorrente_20mA_C3.Location = New System.Drawing.Point(6, 19)
        Me.cmdZeroCorrente_20mA_C3.Name = "cmdZeroCorrente_20mA_C3"
        Me.cmdZeroCorrente_20mA_C3.Size = New System.Drawing.Size(50, 23)
        Me.cmdZeroCorrente_20mA_C3.TabIndex = 59
        Me.cmdZeroCorrente_20mA_C3.Text = "Zero"
        Me.cmdZeroCorrente_20mA_C3.UseVisualStyleBackColor = True
        '
        'txtZeroCorrente_20mA_C3
        '
        Me.txtZeroCorrente_20mA_C3.Location = New System.Drawing.Point(66, 22)
        Me.txtZeroCorrente_20mA_C3.Name = "txtZeroCorrente_20mA_C3"
        Me.txtZeroCorrente_20mA_C3.ReadOnly = True
        Me.txtZeroCorrente_20mA_C3.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroCorrente_20mA_C3.TabIndex = 29
        '
        'gbZeroCorrente20mV_C14
        '
        Me.gbZeroCorrente20mV_C14.Controls.Add(Me.Label16)
        Me.gbZeroCorrente20mV_C14.Controls.Add(Me.txtZeroCorrenteAD_20mA_C14)
        Me.gbZeroCorrente20mV_C14.Controls.Add(Me.cmdZeroCorrente_20mA_C14)
        Me.gbZeroCorrente20mV_C14.Controls.Add(Me.txtZeroCorrente_20mA_C14)
        Me.gbZeroCorrente20mV_C14.ForeColor = System.Drawing.Color.Red
        Me.gbZeroCorrente20mV_C14.Location = New System.Drawing.Point(367, 243)
        Me.gbZeroCorrente20mV_C14.Name = "gbZeroCorrente20mV_C14"
        Me.gbZeroCorrente20mV_C14.Size = New System.Drawing.Size(176, 73)
        Me.gbZeroCorrente20mV_C14.TabIndex = 96
        Me.gbZeroCorrente20mV_C14.TabStop = False
        Me.gbZeroCorrente20mV_C14.Text = "Escala Corrente 20mA - C14"
        Me.gbZeroCorrente20mV_C14.Visible = False
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(149, 50)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(27, 13)
        Me.Label16.TabIndex = 53
        Me.Label16.Text = "A/D"
        '
        'txtZeroCorrenteAD_20mA_C14
        '
        Me.txtZeroCorrenteAD_20mA_C14.Location = New System.Drawing.Point(66, 47)
        Me.txtZeroCorrenteAD_20mA_C14.Name = "txtZeroCorrenteAD_20mA_C14"
        Me.txtZeroCorrenteAD_20mA_C14.ReadOnly = True
        Me.txtZeroCorrenteAD_20mA_C14.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroCorrenteAD_20mA_C14.TabIndex = 60
        '
        'cmdZeroCorrente_20mA_C14
        '
        Me.cmdZeroCorrente_20mA_C14.Location = New System.Drawing.Point(6, 19)
        Me.cmdZeroCorrente_20mA_C14.Name = "cmdZeroCorrente_20mA_C14"
        Me.cmdZeroCorrente_20mA_C14.Size = New System.Drawing.Size(50, 23)
        Me.cmdZeroCorrente_20mA_C14.TabIndex = 59
        Me.cmdZeroCorrente_20mA_C14.Text = "Zero"
        Me.cmdZeroCorrente_20mA_C14.UseVisualStyleBackColor = True
        '
        'txtZeroCorrente_20mA_C14
        '
        Me.txtZeroCorrente_20mA_C14.Location = New System.Drawing.Point(66, 22)
        Me.txtZeroCorrente_20mA_C14.Name = "txtZeroCorrente_20mA_C14"
        Me.txtZeroCorrente_20mA_C14.ReadOnly = True
        Me.txtZeroCorrente_20mA_C14.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroCorrente_20mA_C14.TabIndex = 29
        '
        'gbZeroCorrente20mV_C4
        '
        Me.gbZeroCorrente20mV_C4.Controls.Add(Me.Label33)
        Me.gbZeroCorrente20mV_C4.Controls.Add(Me.txtZeroCorrenteAD_20mA_C4)
        Me.gbZeroCorrente20mV_C4.Controls.Add(Me.cmdZeroCorrente_20mA_C4)
        Me.gbZeroCorrente20mV_C4.Controls.Add(Me.txtZeroCorrente_20mA_C4)
        Me.gbZeroCorrente20mV_C4.ForeColor = System.Drawing.Color.Red
        Me.gbZeroCorrente20mV_C4.Location = New System.Drawing.Point(3, 243)
        Me.gbZeroCorrente20mV_C4.Name = "gbZeroCorrente20mV_C4"
        Me.gbZeroCorrente20mV_C4.Size = New System.Drawing.Size(176, 73)
        Me.gbZeroCorrente20mV_C4.TabIndex = 86
        Me.gbZeroCorrente20mV_C4.TabStop = False
        Me.gbZeroCorrente20mV_C4.Text = "Escala Corrente 20mA - C4"
        Me.gbZeroCorrente20mV_C4.Visible = False
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(149, 50)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(27, 13)
        Me.Label33.TabIndex = 53
        Me.Label33.Text = "A/D"
        '
        'txtZeroCorrenteAD_20mA_C4
        '
        Me.txtZeroCorrenteAD_20mA_C4.Location = New System.Drawing.Point(66, 47)
        Me.txtZeroCorrenteAD_20mA_C4.Name = "txtZeroCorrenteAD_20mA_C4"
        Me.txtZeroCorrenteAD_20mA_C4.ReadOnly = True
        Me.txtZeroCorrenteAD_20mA_C4.Size = New System.Drawing.Size(77, 20)
        Me.txtZeroCorrenteAD_20mA_C4.TabIndex = 60
        '
        'cmdZeroCorrente_20mA_C4
        '
        Me.cmdZeroCorrente_20mA_C4.Location = New System.Drawing.Point(6, 19)
        Me.cmdZeroCorrente_20mA_C4.Name = "cmdZeroCorrente_20mA_C4"
        Me.cmdZeroCorrente_20mA_C4.Size = New System.Drawing.Size(50, 23)
        Me.cmdZeroCorrente_20mA_C4.TabIndex = 59
        Me.cmdZeroCorrente_20mA_C4.Text = "Zero"
        Me.cmdZeroCorrente_20mA_C4.UseVisualStyleBackColor = True
        '
        'txtZeroCorrente_20mA_C4
        '
        Me.txtZeroCorrente_20mA_C4.Location = New System.Drawing.Point(66, 22)
        Me.txtZeroCorrente_20mA_C4.Name = "txtZeroCorrente_20mA_C4"
    End Sub

End Class
