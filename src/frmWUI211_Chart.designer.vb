Partial Class frmWUI211_Chart
    Inherits System.Windows.Forms.Form

    'Form overrides dispose: frmWUI211_Chart.3.designer.vb. The layout below is the plainest one that
    'holds the controls the chart code uses (channels 11 to 16 start hidden; Initialize shows them for id 5).
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.chartControl = New Nevron.Chart.WinForm.NChartControl()
        Me.gbSelectChannel = New System.Windows.Forms.GroupBox()
        Me.chkCanal_1 = New System.Windows.Forms.CheckBox()
        Me.txtCanal_1 = New System.Windows.Forms.TextBox()
        Me.lblUnit_1 = New System.Windows.Forms.Label()
        Me.chkCanal_2 = New System.Windows.Forms.CheckBox()
        Me.txtCanal_2 = New System.Windows.Forms.TextBox()
        Me.lblUnit_2 = New System.Windows.Forms.Label()
        Me.chkCanal_3 = New System.Windows.Forms.CheckBox()
        Me.txtCanal_3 = New System.Windows.Forms.TextBox()
        Me.lblUnit_3 = New System.Windows.Forms.Label()
        Me.chkCanal_4 = New System.Windows.Forms.CheckBox()
        Me.txtCanal_4 = New System.Windows.Forms.TextBox()
        Me.lblUnit_4 = New System.Windows.Forms.Label()
        Me.chkCanal_5 = New System.Windows.Forms.CheckBox()
        Me.txtCanal_5 = New System.Windows.Forms.TextBox()
        Me.lblUnit_5 = New System.Windows.Forms.Label()
        Me.chkCanal_6 = New System.Windows.Forms.CheckBox()
        Me.txtCanal_6 = New System.Windows.Forms.TextBox()
        Me.lblUnit_6 = New System.Windows.Forms.Label()
        Me.chkCanal_7 = New System.Windows.Forms.CheckBox()
        Me.txtCanal_7 = New System.Windows.Forms.TextBox()
        Me.lblUnit_7 = New System.Windows.Forms.Label()
        Me.chkCanal_8 = New System.Windows.Forms.CheckBox()
        Me.txtCanal_8 = New System.Windows.Forms.TextBox()
        Me.lblUnit_8 = New System.Windows.Forms.Label()
        Me.chkCanal_9 = New System.Windows.Forms.CheckBox()
        Me.txtCanal_9 = New System.Windows.Forms.TextBox()
        Me.lblUnit_9 = New System.Windows.Forms.Label()
        Me.chkCanal_10 = New System.Windows.Forms.CheckBox()
        Me.txtCanal_10 = New System.Windows.Forms.TextBox()
        Me.lblUnit_10 = New System.Windows.Forms.Label()
        Me.chkCanal_11 = New System.Windows.Forms.CheckBox()
        Me.txtCanal_11 = New System.Windows.Forms.TextBox()
        Me.lblUnit_11 = New System.Windows.Forms.Label()
        Me.chkCanal_12 = New System.Windows.Forms.CheckBox()
        Me.txtCanal_12 = New System.Windows.Forms.TextBox()
        Me.lblUnit_12 = New System.Windows.Forms.Label()
        Me.chkCanal_13 = New System.Windows.Forms.CheckBox()
        Me.txtCanal_13 = New System.Windows.Forms.TextBox()
        Me.lblUnit_13 = New System.Windows.Forms.Label()
        Me.chkCanal_14 = New System.Windows.Forms.CheckBox()
        Me.txtCanal_14 = New System.Windows.Forms.TextBox()
        Me.lblUnit_14 = New System.Windows.Forms.Label()
        Me.chkCanal_15 = New System.Windows.Forms.CheckBox()
        Me.txtCanal_15 = New System.Windows.Forms.TextBox()
        Me.lblUnit_15 = New System.Windows.Forms.Label()
        Me.chkCanal_16 = New System.Windows.Forms.CheckBox()
        Me.txtCanal_16 = New System.Windows.Forms.TextBox()
        Me.lblUnit_16 = New System.Windows.Forms.Label()
        Me.gbTemAmb = New System.Windows.Forms.GroupBox()
        Me.chkTempAmb = New System.Windows.Forms.CheckBox()
        Me.txtTempAmb = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkShowScale = New System.Windows.Forms.CheckBox()
        Me.ResetAxesButton = New Nevron.UI.WinForm.Controls.NButton()
        Me.label8 = New System.Windows.Forms.Label()
        Me.InteractivityToolComboBox = New Nevron.UI.WinForm.Controls.NComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.CursorPen = New Nevron.UI.WinForm.Controls.NComboBox()
        Me.label7 = New System.Windows.Forms.Label()
        Me.HorizontalAxisSnapModeComboBox = New Nevron.UI.WinForm.Controls.NComboBox()
        Me.label3 = New System.Windows.Forms.Label()
        Me.VerticalAxisSnapModeComboBox = New Nevron.UI.WinForm.Controls.NComboBox()
        Me.NGroupBox1 = New Nevron.UI.WinForm.Controls.NGroupBox()
        Me.MouseDownCheckBox = New Nevron.UI.WinForm.Controls.NCheckBox()
        Me.MouseUpCheckBox = New Nevron.UI.WinForm.Controls.NCheckBox()
        Me.MouseMoveCheckBox = New Nevron.UI.WinForm.Controls.NCheckBox()
        Me.label4 = New System.Windows.Forms.Label()
        Me.label5 = New System.Windows.Forms.Label()
        Me.XAxisTextBox = New Nevron.UI.WinForm.Controls.NTextBox()
        Me.label6 = New System.Windows.Forms.Label()
        Me.YAxisTextBox = New Nevron.UI.WinForm.Controls.NTextBox()
        Me.lblTimeInicial = New System.Windows.Forms.Label()
        Me.lblTimeFinal = New System.Windows.Forms.Label()
        Me.dtpDataInicial = New System.Windows.Forms.DateTimePicker()
        Me.dtpTimeInicial = New System.Windows.Forms.DateTimePicker()
        Me.lblDuracao = New System.Windows.Forms.Label()
        Me.MaskedTextBox1 = New System.Windows.Forms.MaskedTextBox()
        Me.dtpTimeFinal = New System.Windows.Forms.DateTimePicker()
        Me.dtpDataFinal = New System.Windows.Forms.DateTimePicker()
        Me.optMinutos = New System.Windows.Forms.RadioButton()
        Me.optHoras = New System.Windows.Forms.RadioButton()
        Me.optDias = New System.Windows.Forms.RadioButton()
        Me.nUDMinutos = New System.Windows.Forms.NumericUpDown()
        Me.nUDHoras = New System.Windows.Forms.NumericUpDown()
        Me.nUDDias = New System.Windows.Forms.NumericUpDown()
        Me.cmdIniciar = New System.Windows.Forms.Button()
        Me.cmdParar = New System.Windows.Forms.Button()
        Me.cmdHistorico = New System.Windows.Forms.Button()
        Me.NButton1 = New Nevron.UI.WinForm.Controls.NButton()
        Me.cmdSaveChart = New Nevron.UI.WinForm.Controls.NButton()
        CType(Me.nUDMinutos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUDHoras, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUDDias, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbSelectChannel.SuspendLayout()
        Me.gbTemAmb.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.NGroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'chartControl
        '
        Me.chartControl.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chartControl.Location = New System.Drawing.Point(4, 3)
        Me.chartControl.Name = "chartControl"
        Me.chartControl.Size = New System.Drawing.Size(700, 535)
        Me.chartControl.TabIndex = 0
        '
        'gbSelectChannel
        '
        Me.gbSelectChannel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbSelectChannel.Location = New System.Drawing.Point(710, 3)
        Me.gbSelectChannel.Name = "gbSelectChannel"
        Me.gbSelectChannel.Size = New System.Drawing.Size(286, 216)
        Me.gbSelectChannel.TabIndex = 1
        Me.gbSelectChannel.Text = "Último valor registrado"
        '
        'chkCanal_1
        '
        Me.chkCanal_1.Location = New System.Drawing.Point(6, 20)
        Me.chkCanal_1.Name = "chkCanal_1"
        Me.chkCanal_1.Size = New System.Drawing.Size(70, 17)
        Me.chkCanal_1.TabIndex = 2
        Me.chkCanal_1.Text = "Canal 1"
        Me.chkCanal_1.Checked = True
        Me.chkCanal_1.CheckState = System.Windows.Forms.CheckState.Checked
        '
        'txtCanal_1
        '
        Me.txtCanal_1.Location = New System.Drawing.Point(78, 18)
        Me.txtCanal_1.Name = "txtCanal_1"
        Me.txtCanal_1.Size = New System.Drawing.Size(40, 20)
        Me.txtCanal_1.TabIndex = 3
        Me.txtCanal_1.ReadOnly = True
        '
        'lblUnit_1
        '
        Me.lblUnit_1.Location = New System.Drawing.Point(120, 21)
        Me.lblUnit_1.Name = "lblUnit_1"
        Me.lblUnit_1.Size = New System.Drawing.Size(24, 13)
        Me.lblUnit_1.TabIndex = 4
        Me.lblUnit_1.Text = ""
        '
        'chkCanal_2
        '
        Me.chkCanal_2.Location = New System.Drawing.Point(6, 44)
        Me.chkCanal_2.Name = "chkCanal_2"
        Me.chkCanal_2.Size = New System.Drawing.Size(70, 17)
        Me.chkCanal_2.TabIndex = 5
        Me.chkCanal_2.Text = "Canal 2"
        Me.chkCanal_2.Checked = True
        Me.chkCanal_2.CheckState = System.Windows.Forms.CheckState.Checked
        '
        'txtCanal_2
        '
        Me.txtCanal_2.Location = New System.Drawing.Point(78, 42)
        Me.txtCanal_2.Name = "txtCanal_2"
        Me.txtCanal_2.Size = New System.Drawing.Size(40, 20)
        Me.txtCanal_2.TabIndex = 6
        Me.txtCanal_2.ReadOnly = True
        '
        'lblUnit_2
        '
        Me.lblUnit_2.Location = New System.Drawing.Point(120, 45)
        Me.lblUnit_2.Name = "lblUnit_2"
        Me.lblUnit_2.Size = New System.Drawing.Size(24, 13)
        Me.lblUnit_2.TabIndex = 7
        Me.lblUnit_2.Text = ""
        '
        'chkCanal_3
        '
        Me.chkCanal_3.Location = New System.Drawing.Point(6, 68)
        Me.chkCanal_3.Name = "chkCanal_3"
        Me.chkCanal_3.Size = New System.Drawing.Size(70, 17)
        Me.chkCanal_3.TabIndex = 8
        Me.chkCanal_3.Text = "Canal 3"
        Me.chkCanal_3.Checked = True
        Me.chkCanal_3.CheckState = System.Windows.Forms.CheckState.Checked
        '
        'txtCanal_3
        '
        Me.txtCanal_3.Location = New System.Drawing.Point(78, 66)
        Me.txtCanal_3.Name = "txtCanal_3"
        Me.txtCanal_3.Size = New System.Drawing.Size(40, 20)
        Me.txtCanal_3.TabIndex = 9
        Me.txtCanal_3.ReadOnly = True
        '
        'lblUnit_3
        '
        Me.lblUnit_3.Location = New System.Drawing.Point(120, 69)
        Me.lblUnit_3.Name = "lblUnit_3"
        Me.lblUnit_3.Size = New System.Drawing.Size(24, 13)
        Me.lblUnit_3.TabIndex = 10
        Me.lblUnit_3.Text = ""
        '
        'chkCanal_4
        '
        Me.chkCanal_4.Location = New System.Drawing.Point(6, 92)
        Me.chkCanal_4.Name = "chkCanal_4"
        Me.chkCanal_4.Size = New System.Drawing.Size(70, 17)
        Me.chkCanal_4.TabIndex = 11
        Me.chkCanal_4.Text = "Canal 4"
        Me.chkCanal_4.Checked = True
        Me.chkCanal_4.CheckState = System.Windows.Forms.CheckState.Checked
        '
        'txtCanal_4
        '
        Me.txtCanal_4.Location = New System.Drawing.Point(78, 90)
        Me.txtCanal_4.Name = "txtCanal_4"
        Me.txtCanal_4.Size = New System.Drawing.Size(40, 20)
        Me.txtCanal_4.TabIndex = 12
        Me.txtCanal_4.ReadOnly = True
        '
        'lblUnit_4
        '
        Me.lblUnit_4.Location = New System.Drawing.Point(120, 93)
        Me.lblUnit_4.Name = "lblUnit_4"
        Me.lblUnit_4.Size = New System.Drawing.Size(24, 13)
        Me.lblUnit_4.TabIndex = 13
        Me.lblUnit_4.Text = ""
        '
        'chkCanal_5
        '
        Me.chkCanal_5.Location = New System.Drawing.Point(6, 116)
        Me.chkCanal_5.Name = "chkCanal_5"
        Me.chkCanal_5.Size = New System.Drawing.Size(70, 17)
        Me.chkCanal_5.TabIndex = 14
        Me.chkCanal_5.Text = "Canal 5"
        Me.chkCanal_5.Checked = True
        Me.chkCanal_5.CheckState = System.Windows.Forms.CheckState.Checked
        '
        'txtCanal_5
        '
        Me.txtCanal_5.Location = New System.Drawing.Point(78, 114)
        Me.txtCanal_5.Name = "txtCanal_5"
        Me.txtCanal_5.Size = New System.Drawing.Size(40, 20)
        Me.txtCanal_5.TabIndex = 15
        Me.txtCanal_5.ReadOnly = True
        '
        'lblUnit_5
        '
        Me.lblUnit_5.Location = New System.Drawing.Point(120, 117)
        Me.lblUnit_5.Name = "lblUnit_5"
        Me.lblUnit_5.Size = New System.Drawing.Size(24, 13)
        Me.lblUnit_5.TabIndex = 16
        Me.lblUnit_5.Text = ""
        '
        'chkCanal_6
        '
        Me.chkCanal_6.Location = New System.Drawing.Point(6, 140)
        Me.chkCanal_6.Name = "chkCanal_6"
        Me.chkCanal_6.Size = New System.Drawing.Size(70, 17)
        Me.chkCanal_6.TabIndex = 17
        Me.chkCanal_6.Text = "Canal 6"
        Me.chkCanal_6.Checked = True
        Me.chkCanal_6.CheckState = System.Windows.Forms.CheckState.Checked
        '
        'txtCanal_6
        '
        Me.txtCanal_6.Location = New System.Drawing.Point(78, 138)
        Me.txtCanal_6.Name = "txtCanal_6"
        Me.txtCanal_6.Size = New System.Drawing.Size(40, 20)
        Me.txtCanal_6.TabIndex = 18
        Me.txtCanal_6.ReadOnly = True
        '
        'lblUnit_6
        '
        Me.lblUnit_6.Location = New System.Drawing.Point(120, 141)
        Me.lblUnit_6.Name = "lblUnit_6"
        Me.lblUnit_6.Size = New System.Drawing.Size(24, 13)
        Me.lblUnit_6.TabIndex = 19
        Me.lblUnit_6.Text = ""
        '
        'chkCanal_7
        '
        Me.chkCanal_7.Location = New System.Drawing.Point(6, 164)
        Me.chkCanal_7.Name = "chkCanal_7"
        Me.chkCanal_7.Size = New System.Drawing.Size(70, 17)
        Me.chkCanal_7.TabIndex = 20
        Me.chkCanal_7.Text = "Canal 7"
        Me.chkCanal_7.Checked = True
        Me.chkCanal_7.CheckState = System.Windows.Forms.CheckState.Checked
        '
        'txtCanal_7
        '
        Me.txtCanal_7.Location = New System.Drawing.Point(78, 162)
        Me.txtCanal_7.Name = "txtCanal_7"
        Me.txtCanal_7.Size = New System.Drawing.Size(40, 20)
        Me.txtCanal_7.TabIndex = 21
        Me.txtCanal_7.ReadOnly = True
        '
        'lblUnit_7
        '
        Me.lblUnit_7.Location = New System.Drawing.Point(120, 165)
        Me.lblUnit_7.Name = "lblUnit_7"
        Me.lblUnit_7.Size = New System.Drawing.Size(24, 13)
        Me.lblUnit_7.TabIndex = 22
        Me.lblUnit_7.Text = ""
        '
        'chkCanal_8
        '
        Me.chkCanal_8.Location = New System.Drawing.Point(6, 188)
        Me.chkCanal_8.Name = "chkCanal_8"
        Me.chkCanal_8.Size = New System.Drawing.Size(70, 17)
        Me.chkCanal_8.TabIndex = 23
        Me.chkCanal_8.Text = "Canal 8"
        Me.chkCanal_8.Checked = True
        Me.chkCanal_8.CheckState = System.Windows.Forms.CheckState.Checked
        '
        'txtCanal_8
        '
        Me.txtCanal_8.Location = New System.Drawing.Point(78, 186)
        Me.txtCanal_8.Name = "txtCanal_8"
        Me.txtCanal_8.Size = New System.Drawing.Size(40, 20)
        Me.txtCanal_8.TabIndex = 24
        Me.txtCanal_8.ReadOnly = True
        '
        'lblUnit_8
        '
        Me.lblUnit_8.Location = New System.Drawing.Point(120, 189)
        Me.lblUnit_8.Name = "lblUnit_8"
        Me.lblUnit_8.Size = New System.Drawing.Size(24, 13)
        Me.lblUnit_8.TabIndex = 25
        Me.lblUnit_8.Text = ""
        '
        'chkCanal_9
        '
        Me.chkCanal_9.Location = New System.Drawing.Point(146, 20)
        Me.chkCanal_9.Name = "chkCanal_9"
        Me.chkCanal_9.Size = New System.Drawing.Size(70, 17)
        Me.chkCanal_9.TabIndex = 26
        Me.chkCanal_9.Text = "Canal 9"
        Me.chkCanal_9.Checked = True
        Me.chkCanal_9.CheckState = System.Windows.Forms.CheckState.Checked
        '
        'txtCanal_9
        '
        Me.txtCanal_9.Location = New System.Drawing.Point(218, 18)
        Me.txtCanal_9.Name = "txtCanal_9"
        Me.txtCanal_9.Size = New System.Drawing.Size(40, 20)
        Me.txtCanal_9.TabIndex = 27
        Me.txtCanal_9.ReadOnly = True
        '
        'lblUnit_9
        '
        Me.lblUnit_9.Location = New System.Drawing.Point(260, 21)
        Me.lblUnit_9.Name = "lblUnit_9"
        Me.lblUnit_9.Size = New System.Drawing.Size(24, 13)
        Me.lblUnit_9.TabIndex = 28
        Me.lblUnit_9.Text = ""
        '
        'chkCanal_10
        '
        Me.chkCanal_10.Location = New System.Drawing.Point(146, 44)
        Me.chkCanal_10.Name = "chkCanal_10"
        Me.chkCanal_10.Size = New System.Drawing.Size(70, 17)
        Me.chkCanal_10.TabIndex = 29
        Me.chkCanal_10.Text = "Canal 10"
        Me.chkCanal_10.Checked = True
        Me.chkCanal_10.CheckState = System.Windows.Forms.CheckState.Checked
        '
        'txtCanal_10
        '
        Me.txtCanal_10.Location = New System.Drawing.Point(218, 42)
        Me.txtCanal_10.Name = "txtCanal_10"
        Me.txtCanal_10.Size = New System.Drawing.Size(40, 20)
        Me.txtCanal_10.TabIndex = 30
        Me.txtCanal_10.ReadOnly = True
        '
        'lblUnit_10
        '
        Me.lblUnit_10.Location = New System.Drawing.Point(260, 45)
        Me.lblUnit_10.Name = "lblUnit_10"
        Me.lblUnit_10.Size = New System.Drawing.Size(24, 13)
        Me.lblUnit_10.TabIndex = 31
        Me.lblUnit_10.Text = ""
        '
        'chkCanal_11
        '
        Me.chkCanal_11.Location = New System.Drawing.Point(146, 68)
        Me.chkCanal_11.Name = "chkCanal_11"
        Me.chkCanal_11.Size = New System.Drawing.Size(70, 17)
        Me.chkCanal_11.TabIndex = 32
        Me.chkCanal_11.Text = "Canal 11"
        Me.chkCanal_11.Checked = True
        Me.chkCanal_11.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCanal_11.Visible = False
        '
        'txtCanal_11
        '
        Me.txtCanal_11.Location = New System.Drawing.Point(218, 66)
        Me.txtCanal_11.Name = "txtCanal_11"
        Me.txtCanal_11.Size = New System.Drawing.Size(40, 20)
        Me.txtCanal_11.TabIndex = 33
        Me.txtCanal_11.ReadOnly = True
        Me.txtCanal_11.Visible = False
        '
        'lblUnit_11
        '
        Me.lblUnit_11.Location = New System.Drawing.Point(260, 69)
        Me.lblUnit_11.Name = "lblUnit_11"
        Me.lblUnit_11.Size = New System.Drawing.Size(24, 13)
        Me.lblUnit_11.TabIndex = 34
        Me.lblUnit_11.Text = ""
        Me.lblUnit_11.Visible = False
        '
        'chkCanal_12
        '
        Me.chkCanal_12.Location = New System.Drawing.Point(146, 92)
        Me.chkCanal_12.Name = "chkCanal_12"
        Me.chkCanal_12.Size = New System.Drawing.Size(70, 17)
        Me.chkCanal_12.TabIndex = 35
        Me.chkCanal_12.Text = "Canal 12"
        Me.chkCanal_12.Checked = True
        Me.chkCanal_12.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCanal_12.Visible = False
        '
        'txtCanal_12
        '
        Me.txtCanal_12.Location = New System.Drawing.Point(218, 90)
        Me.txtCanal_12.Name = "txtCanal_12"
        Me.txtCanal_12.Size = New System.Drawing.Size(40, 20)
        Me.txtCanal_12.TabIndex = 36
        Me.txtCanal_12.ReadOnly = True
        Me.txtCanal_12.Visible = False
        '
        'lblUnit_12
        '
        Me.lblUnit_12.Location = New System.Drawing.Point(260, 93)
        Me.lblUnit_12.Name = "lblUnit_12"
        Me.lblUnit_12.Size = New System.Drawing.Size(24, 13)
        Me.lblUnit_12.TabIndex = 37
        Me.lblUnit_12.Text = ""
        Me.lblUnit_12.Visible = False
        '
        'chkCanal_13
        '
        Me.chkCanal_13.Location = New System.Drawing.Point(146, 116)
        Me.chkCanal_13.Name = "chkCanal_13"
        Me.chkCanal_13.Size = New System.Drawing.Size(70, 17)
        Me.chkCanal_13.TabIndex = 38
        Me.chkCanal_13.Text = "Canal 13"
        Me.chkCanal_13.Checked = True
        Me.chkCanal_13.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCanal_13.Visible = False
        '
        'txtCanal_13
        '
        Me.txtCanal_13.Location = New System.Drawing.Point(218, 114)
        Me.txtCanal_13.Name = "txtCanal_13"
        Me.txtCanal_13.Size = New System.Drawing.Size(40, 20)
        Me.txtCanal_13.TabIndex = 39
        Me.txtCanal_13.ReadOnly = True
        Me.txtCanal_13.Visible = False
        '
        'lblUnit_13
        '
        Me.lblUnit_13.Location = New System.Drawing.Point(260, 117)
        Me.lblUnit_13.Name = "lblUnit_13"
        Me.lblUnit_13.Size = New System.Drawing.Size(24, 13)
        Me.lblUnit_13.TabIndex = 40
        Me.lblUnit_13.Text = ""
        Me.lblUnit_13.Visible = False
        '
        'chkCanal_14
        '
        Me.chkCanal_14.Location = New System.Drawing.Point(146, 140)
        Me.chkCanal_14.Name = "chkCanal_14"
        Me.chkCanal_14.Size = New System.Drawing.Size(70, 17)
        Me.chkCanal_14.TabIndex = 41
        Me.chkCanal_14.Text = "Canal 14"
        Me.chkCanal_14.Checked = True
        Me.chkCanal_14.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCanal_14.Visible = False
        '
        'txtCanal_14
        '
        Me.txtCanal_14.Location = New System.Drawing.Point(218, 138)
        Me.txtCanal_14.Name = "txtCanal_14"
        Me.txtCanal_14.Size = New System.Drawing.Size(40, 20)
        Me.txtCanal_14.TabIndex = 42
        Me.txtCanal_14.ReadOnly = True
        Me.txtCanal_14.Visible = False
        '
        'lblUnit_14
        '
        Me.lblUnit_14.Location = New System.Drawing.Point(260, 141)
        Me.lblUnit_14.Name = "lblUnit_14"
        Me.lblUnit_14.Size = New System.Drawing.Size(24, 13)
        Me.lblUnit_14.TabIndex = 43
        Me.lblUnit_14.Text = ""
        Me.lblUnit_14.Visible = False
        '
        'chkCanal_15
        '
        Me.chkCanal_15.Location = New System.Drawing.Point(146, 164)
        Me.chkCanal_15.Name = "chkCanal_15"
        Me.chkCanal_15.Size = New System.Drawing.Size(70, 17)
        Me.chkCanal_15.TabIndex = 44
        Me.chkCanal_15.Text = "Canal 15"
        Me.chkCanal_15.Checked = True
        Me.chkCanal_15.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCanal_15.Visible = False
        '
        'txtCanal_15
        '
        Me.txtCanal_15.Location = New System.Drawing.Point(218, 162)
        Me.txtCanal_15.Name = "txtCanal_15"
        Me.txtCanal_15.Size = New System.Drawing.Size(40, 20)
        Me.txtCanal_15.TabIndex = 45
        Me.txtCanal_15.ReadOnly = True
        Me.txtCanal_15.Visible = False
        '
        'lblUnit_15
        '
        Me.lblUnit_15.Location = New System.Drawing.Point(260, 165)
        Me.lblUnit_15.Name = "lblUnit_15"
        Me.lblUnit_15.Size = New System.Drawing.Size(24, 13)
        Me.lblUnit_15.TabIndex = 46
        Me.lblUnit_15.Text = ""
        Me.lblUnit_15.Visible = False
        '
        'chkCanal_16
        '
        Me.chkCanal_16.Location = New System.Drawing.Point(146, 188)
        Me.chkCanal_16.Name = "chkCanal_16"
        Me.chkCanal_16.Size = New System.Drawing.Size(70, 17)
        Me.chkCanal_16.TabIndex = 47
        Me.chkCanal_16.Text = "Canal 16"
        Me.chkCanal_16.Checked = True
        Me.chkCanal_16.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCanal_16.Visible = False
        '
        'txtCanal_16
        '
        Me.txtCanal_16.Location = New System.Drawing.Point(218, 186)
        Me.txtCanal_16.Name = "txtCanal_16"
        Me.txtCanal_16.Size = New System.Drawing.Size(40, 20)
        Me.txtCanal_16.TabIndex = 48
        Me.txtCanal_16.ReadOnly = True
        Me.txtCanal_16.Visible = False
        '
        'lblUnit_16
        '
        Me.lblUnit_16.Location = New System.Drawing.Point(260, 189)
        Me.lblUnit_16.Name = "lblUnit_16"
        Me.lblUnit_16.Size = New System.Drawing.Size(24, 13)
        Me.lblUnit_16.TabIndex = 49
        Me.lblUnit_16.Text = ""
        Me.lblUnit_16.Visible = False
        '
        'gbTemAmb
        '
        Me.gbTemAmb.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbTemAmb.Location = New System.Drawing.Point(710, 222)
        Me.gbTemAmb.Name = "gbTemAmb"
        Me.gbTemAmb.Size = New System.Drawing.Size(286, 48)
        Me.gbTemAmb.TabIndex = 50
        Me.gbTemAmb.Text = "Temperatura ambiente"
        '
        'chkTempAmb
        '
        Me.chkTempAmb.Location = New System.Drawing.Point(6, 20)
        Me.chkTempAmb.Name = "chkTempAmb"
        Me.chkTempAmb.Size = New System.Drawing.Size(100, 17)
        Me.chkTempAmb.TabIndex = 51
        Me.chkTempAmb.Text = "Temp. amb"
        Me.chkTempAmb.Checked = True
        Me.chkTempAmb.CheckState = System.Windows.Forms.CheckState.Checked
        '
        'txtTempAmb
        '
        Me.txtTempAmb.Location = New System.Drawing.Point(112, 18)
        Me.txtTempAmb.Name = "txtTempAmb"
        Me.txtTempAmb.Size = New System.Drawing.Size(50, 20)
        Me.txtTempAmb.TabIndex = 52
        Me.txtTempAmb.ReadOnly = True
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(166, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(30, 13)
        Me.Label1.TabIndex = 53
        Me.Label1.Text = "°C"
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Location = New System.Drawing.Point(710, 274)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(286, 414)
        Me.GroupBox1.TabIndex = 54
        Me.GroupBox1.Text = "Ferramentas"
        '
        'chkShowScale
        '
        Me.chkShowScale.Location = New System.Drawing.Point(18, 20)
        Me.chkShowScale.Name = "chkShowScale"
        Me.chkShowScale.Size = New System.Drawing.Size(160, 17)
        Me.chkShowScale.TabIndex = 55
        Me.chkShowScale.Text = "Mostrar Escalas"
        '
        'ResetAxesButton
        '
        Me.ResetAxesButton.Location = New System.Drawing.Point(18, 45)
        Me.ResetAxesButton.Name = "ResetAxesButton"
        Me.ResetAxesButton.Size = New System.Drawing.Size(160, 23)
        Me.ResetAxesButton.TabIndex = 56
        Me.ResetAxesButton.Text = "Resetar eixos"
        '
        'label8
        '
        Me.label8.Location = New System.Drawing.Point(18, 73)
        Me.label8.Name = "label8"
        Me.label8.Size = New System.Drawing.Size(160, 16)
        Me.label8.TabIndex = 57
        Me.label8.Text = "Ferramenta de interatividade:"
        '
        'InteractivityToolComboBox
        '
        Me.InteractivityToolComboBox.Location = New System.Drawing.Point(18, 92)
        Me.InteractivityToolComboBox.Name = "InteractivityToolComboBox"
        Me.InteractivityToolComboBox.Size = New System.Drawing.Size(160, 21)
        Me.InteractivityToolComboBox.TabIndex = 58
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(18, 119)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(160, 16)
        Me.Label9.TabIndex = 59
        Me.Label9.Text = "Selecionar pena:"
        '
        'CursorPen
        '
        Me.CursorPen.Location = New System.Drawing.Point(18, 137)
        Me.CursorPen.Name = "CursorPen"
        Me.CursorPen.Size = New System.Drawing.Size(160, 21)
        Me.CursorPen.TabIndex = 60
        '
        'label7
        '
        Me.label7.Location = New System.Drawing.Point(18, 161)
        Me.label7.Name = "label7"
        Me.label7.Size = New System.Drawing.Size(160, 19)
        Me.label7.TabIndex = 61
        Me.label7.Text = "Modo do eixo horizontal:"
        '
        'HorizontalAxisSnapModeComboBox
        '
        Me.HorizontalAxisSnapModeComboBox.Location = New System.Drawing.Point(18, 181)
        Me.HorizontalAxisSnapModeComboBox.Name = "HorizontalAxisSnapModeComboBox"
        Me.HorizontalAxisSnapModeComboBox.Size = New System.Drawing.Size(160, 21)
        Me.HorizontalAxisSnapModeComboBox.TabIndex = 62
        '
        'label3
        '
        Me.label3.Location = New System.Drawing.Point(18, 205)
        Me.label3.Name = "label3"
        Me.label3.Size = New System.Drawing.Size(160, 21)
        Me.label3.TabIndex = 63
        Me.label3.Text = "Modo do eixo vertical:"
        '
        'VerticalAxisSnapModeComboBox
        '
        Me.VerticalAxisSnapModeComboBox.Location = New System.Drawing.Point(18, 229)
        Me.VerticalAxisSnapModeComboBox.Name = "VerticalAxisSnapModeComboBox"
        Me.VerticalAxisSnapModeComboBox.Size = New System.Drawing.Size(160, 21)
        Me.VerticalAxisSnapModeComboBox.TabIndex = 64
        '
        'NGroupBox1
        '
        Me.NGroupBox1.Location = New System.Drawing.Point(15, 255)
        Me.NGroupBox1.Name = "NGroupBox1"
        Me.NGroupBox1.Size = New System.Drawing.Size(168, 87)
        Me.NGroupBox1.TabIndex = 65
        Me.NGroupBox1.Text = "Sincronizado com:"
        '
        'MouseDownCheckBox
        '
        Me.MouseDownCheckBox.Location = New System.Drawing.Point(8, 15)
        Me.MouseDownCheckBox.Name = "MouseDownCheckBox"
        Me.MouseDownCheckBox.Size = New System.Drawing.Size(104, 24)
        Me.MouseDownCheckBox.TabIndex = 66
        Me.MouseDownCheckBox.Text = "Mouse down"
        '
        'MouseUpCheckBox
        '
        Me.MouseUpCheckBox.Location = New System.Drawing.Point(8, 35)
        Me.MouseUpCheckBox.Name = "MouseUpCheckBox"
        Me.MouseUpCheckBox.Size = New System.Drawing.Size(104, 24)
        Me.MouseUpCheckBox.TabIndex = 67
        Me.MouseUpCheckBox.Text = "Mouse Up"
        '
        'MouseMoveCheckBox
        '
        Me.MouseMoveCheckBox.Location = New System.Drawing.Point(8, 57)
        Me.MouseMoveCheckBox.Name = "MouseMoveCheckBox"
        Me.MouseMoveCheckBox.Size = New System.Drawing.Size(104, 24)
        Me.MouseMoveCheckBox.TabIndex = 68
        Me.MouseMoveCheckBox.Text = "MouseMove"
        '
        'label4
        '
        Me.label4.Location = New System.Drawing.Point(18, 345)
        Me.label4.Name = "label4"
        Me.label4.Size = New System.Drawing.Size(100, 16)
        Me.label4.TabIndex = 69
        Me.label4.Text = "Coordenadas:"
        '
        'label5
        '
        Me.label5.Location = New System.Drawing.Point(18, 364)
        Me.label5.Name = "label5"
        Me.label5.Size = New System.Drawing.Size(44, 16)
        Me.label5.TabIndex = 70
        Me.label5.Text = "Eixo X:"
        '
        'XAxisTextBox
        '
        Me.XAxisTextBox.Location = New System.Drawing.Point(63, 362)
        Me.XAxisTextBox.Name = "XAxisTextBox"
        Me.XAxisTextBox.Size = New System.Drawing.Size(125, 18)
        Me.XAxisTextBox.TabIndex = 71
        Me.XAxisTextBox.ReadOnly = True
        '
        'label6
        '
        Me.label6.Location = New System.Drawing.Point(18, 388)
        Me.label6.Name = "label6"
        Me.label6.Size = New System.Drawing.Size(44, 16)
        Me.label6.TabIndex = 72
        Me.label6.Text = "Eixo Y:"
        '
        'YAxisTextBox
        '
        Me.YAxisTextBox.Location = New System.Drawing.Point(63, 386)
        Me.YAxisTextBox.Name = "YAxisTextBox"
        Me.YAxisTextBox.Size = New System.Drawing.Size(125, 18)
        Me.YAxisTextBox.TabIndex = 73
        Me.YAxisTextBox.ReadOnly = True
        '
        'lblTimeInicial
        '
        Me.lblTimeInicial.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblTimeInicial.Location = New System.Drawing.Point(7, 550)
        Me.lblTimeInicial.Name = "lblTimeInicial"
        Me.lblTimeInicial.Size = New System.Drawing.Size(57, 13)
        Me.lblTimeInicial.TabIndex = 74
        Me.lblTimeInicial.Text = "00:00:00"
        '
        'lblTimeFinal
        '
        Me.lblTimeFinal.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTimeFinal.Location = New System.Drawing.Point(653, 550)
        Me.lblTimeFinal.Name = "lblTimeFinal"
        Me.lblTimeFinal.Size = New System.Drawing.Size(57, 13)
        Me.lblTimeFinal.TabIndex = 75
        Me.lblTimeFinal.Text = "00:00:00"
        '
        'dtpDataInicial
        '
        Me.dtpDataInicial.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtpDataInicial.Location = New System.Drawing.Point(198, 584)
        Me.dtpDataInicial.Name = "dtpDataInicial"
        Me.dtpDataInicial.Size = New System.Drawing.Size(88, 20)
        Me.dtpDataInicial.TabIndex = 76
        Me.dtpDataInicial.Format = System.Windows.Forms.DateTimePickerFormat.Short
        '
        'dtpTimeInicial
        '
        Me.dtpTimeInicial.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtpTimeInicial.Location = New System.Drawing.Point(292, 584)
        Me.dtpTimeInicial.Name = "dtpTimeInicial"
        Me.dtpTimeInicial.Size = New System.Drawing.Size(88, 20)
        Me.dtpTimeInicial.TabIndex = 77
        Me.dtpTimeInicial.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.dtpTimeInicial.ShowUpDown = True
        '
        'lblDuracao
        '
        Me.lblDuracao.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDuracao.Location = New System.Drawing.Point(386, 588)
        Me.lblDuracao.Name = "lblDuracao"
        Me.lblDuracao.Size = New System.Drawing.Size(59, 13)
        Me.lblDuracao.TabIndex = 78
        Me.lblDuracao.Text = "Duração:"
        '
        'MaskedTextBox1
        '
        Me.MaskedTextBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MaskedTextBox1.Location = New System.Drawing.Point(451, 585)
        Me.MaskedTextBox1.Name = "MaskedTextBox1"
        Me.MaskedTextBox1.Size = New System.Drawing.Size(62, 20)
        Me.MaskedTextBox1.TabIndex = 79
        Me.MaskedTextBox1.Mask = "00:00"
        Me.MaskedTextBox1.ValidatingType = GetType(Date)
        '
        'dtpTimeFinal
        '
        Me.dtpTimeFinal.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtpTimeFinal.Location = New System.Drawing.Point(528, 584)
        Me.dtpTimeFinal.Name = "dtpTimeFinal"
        Me.dtpTimeFinal.Size = New System.Drawing.Size(88, 20)
        Me.dtpTimeFinal.TabIndex = 80
        Me.dtpTimeFinal.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.dtpTimeFinal.ShowUpDown = True
        '
        'dtpDataFinal
        '
        Me.dtpDataFinal.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtpDataFinal.Location = New System.Drawing.Point(622, 584)
        Me.dtpDataFinal.Name = "dtpDataFinal"
        Me.dtpDataFinal.Size = New System.Drawing.Size(88, 20)
        Me.dtpDataFinal.TabIndex = 81
        Me.dtpDataFinal.Format = System.Windows.Forms.DateTimePickerFormat.Short
        '
        'optMinutos
        '
        Me.optMinutos.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.optMinutos.Location = New System.Drawing.Point(11, 582)
        Me.optMinutos.Name = "optMinutos"
        Me.optMinutos.Size = New System.Drawing.Size(70, 17)
        Me.optMinutos.TabIndex = 82
        Me.optMinutos.Text = "Minutos"
        Me.optMinutos.Checked = True
        Me.optMinutos.TabStop = True
        '
        'optHoras
        '
        Me.optHoras.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.optHoras.Location = New System.Drawing.Point(11, 610)
        Me.optHoras.Name = "optHoras"
        Me.optHoras.Size = New System.Drawing.Size(70, 17)
        Me.optHoras.TabIndex = 83
        Me.optHoras.Text = "Horas"
        '
        'optDias
        '
        Me.optDias.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.optDias.Location = New System.Drawing.Point(11, 640)
        Me.optDias.Name = "optDias"
        Me.optDias.Size = New System.Drawing.Size(70, 17)
        Me.optDias.TabIndex = 84
        Me.optDias.Text = "Dias"
        '
        'nUDMinutos
        '
        Me.nUDMinutos.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.nUDMinutos.Location = New System.Drawing.Point(89, 584)
        Me.nUDMinutos.Name = "nUDMinutos"
        Me.nUDMinutos.Size = New System.Drawing.Size(104, 20)
        Me.nUDMinutos.TabIndex = 85
        Me.nUDMinutos.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'nUDHoras
        '
        Me.nUDHoras.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.nUDHoras.Location = New System.Drawing.Point(89, 611)
        Me.nUDHoras.Name = "nUDHoras"
        Me.nUDHoras.Size = New System.Drawing.Size(104, 20)
        Me.nUDHoras.TabIndex = 86
        Me.nUDHoras.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nUDHoras.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nUDDias
        '
        Me.nUDDias.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.nUDDias.Location = New System.Drawing.Point(89, 637)
        Me.nUDDias.Name = "nUDDias"
        Me.nUDDias.Size = New System.Drawing.Size(104, 20)
        Me.nUDDias.TabIndex = 87
        Me.nUDDias.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nUDDias.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NButton1
        '
        Me.NButton1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.NButton1.Location = New System.Drawing.Point(338, 632)
        Me.NButton1.Name = "NButton1"
        Me.NButton1.Size = New System.Drawing.Size(82, 27)
        Me.NButton1.TabIndex = 88
        Me.NButton1.Text = "Imprimir"
        '
        'cmdSaveChart
        '
        Me.cmdSaveChart.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSaveChart.Location = New System.Drawing.Point(425, 632)
        Me.cmdSaveChart.Name = "cmdSaveChart"
        Me.cmdSaveChart.Size = New System.Drawing.Size(82, 27)
        Me.cmdSaveChart.TabIndex = 89
        Me.cmdSaveChart.Text = "Salvar figura"
        '
        'cmdIniciar
        '
        Me.cmdIniciar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdIniciar.Location = New System.Drawing.Point(513, 632)
        Me.cmdIniciar.Name = "cmdIniciar"
        Me.cmdIniciar.Size = New System.Drawing.Size(62, 27)
        Me.cmdIniciar.TabIndex = 90
        Me.cmdIniciar.Text = "Iniciar"
        '
        'cmdParar
        '
        Me.cmdParar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdParar.Location = New System.Drawing.Point(581, 632)
        Me.cmdParar.Name = "cmdParar"
        Me.cmdParar.Size = New System.Drawing.Size(62, 27)
        Me.cmdParar.TabIndex = 91
        Me.cmdParar.Text = "Parar"
        '
        'cmdHistorico
        '
        Me.cmdHistorico.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdHistorico.Location = New System.Drawing.Point(649, 632)
        Me.cmdHistorico.Name = "cmdHistorico"
        Me.cmdHistorico.Size = New System.Drawing.Size(62, 27)
        Me.cmdHistorico.TabIndex = 92
        Me.cmdHistorico.Text = "Histórico"
        '
        Me.gbSelectChannel.Controls.Add(Me.chkCanal_1)
        Me.gbSelectChannel.Controls.Add(Me.txtCanal_1)
        Me.gbSelectChannel.Controls.Add(Me.lblUnit_1)
        Me.gbSelectChannel.Controls.Add(Me.chkCanal_2)
        Me.gbSelectChannel.Controls.Add(Me.txtCanal_2)
        Me.gbSelectChannel.Controls.Add(Me.lblUnit_2)
        Me.gbSelectChannel.Controls.Add(Me.chkCanal_3)
        Me.gbSelectChannel.Controls.Add(Me.txtCanal_3)
        Me.gbSelectChannel.Controls.Add(Me.lblUnit_3)
        Me.gbSelectChannel.Controls.Add(Me.chkCanal_4)
        Me.gbSelectChannel.Controls.Add(Me.txtCanal_4)
        Me.gbSelectChannel.Controls.Add(Me.lblUnit_4)
        Me.gbSelectChannel.Controls.Add(Me.chkCanal_5)
        Me.gbSelectChannel.Controls.Add(Me.txtCanal_5)
        Me.gbSelectChannel.Controls.Add(Me.lblUnit_5)
        Me.gbSelectChannel.Controls.Add(Me.chkCanal_6)
        Me.gbSelectChannel.Controls.Add(Me.txtCanal_6)
        Me.gbSelectChannel.Controls.Add(Me.lblUnit_6)
        Me.gbSelectChannel.Controls.Add(Me.chkCanal_7)
        Me.gbSelectChannel.Controls.Add(Me.txtCanal_7)
        Me.gbSelectChannel.Controls.Add(Me.lblUnit_7)
        Me.gbSelectChannel.Controls.Add(Me.chkCanal_8)
        Me.gbSelectChannel.Controls.Add(Me.txtCanal_8)
        Me.gbSelectChannel.Controls.Add(Me.lblUnit_8)
        Me.gbSelectChannel.Controls.Add(Me.chkCanal_9)
        Me.gbSelectChannel.Controls.Add(Me.txtCanal_9)
        Me.gbSelectChannel.Controls.Add(Me.lblUnit_9)
        Me.gbSelectChannel.Controls.Add(Me.chkCanal_10)
        Me.gbSelectChannel.Controls.Add(Me.txtCanal_10)
        Me.gbSelectChannel.Controls.Add(Me.lblUnit_10)
        Me.gbSelectChannel.Controls.Add(Me.chkCanal_11)
        Me.gbSelectChannel.Controls.Add(Me.txtCanal_11)
        Me.gbSelectChannel.Controls.Add(Me.lblUnit_11)
        Me.gbSelectChannel.Controls.Add(Me.chkCanal_12)
        Me.gbSelectChannel.Controls.Add(Me.txtCanal_12)
        Me.gbSelectChannel.Controls.Add(Me.lblUnit_12)
        Me.gbSelectChannel.Controls.Add(Me.chkCanal_13)
        Me.gbSelectChannel.Controls.Add(Me.txtCanal_13)
        Me.gbSelectChannel.Controls.Add(Me.lblUnit_13)
        Me.gbSelectChannel.Controls.Add(Me.chkCanal_14)
        Me.gbSelectChannel.Controls.Add(Me.txtCanal_14)
        Me.gbSelectChannel.Controls.Add(Me.lblUnit_14)
        Me.gbSelectChannel.Controls.Add(Me.chkCanal_15)
        Me.gbSelectChannel.Controls.Add(Me.txtCanal_15)
        Me.gbSelectChannel.Controls.Add(Me.lblUnit_15)
        Me.gbSelectChannel.Controls.Add(Me.chkCanal_16)
        Me.gbSelectChannel.Controls.Add(Me.txtCanal_16)
        Me.gbSelectChannel.Controls.Add(Me.lblUnit_16)
        Me.gbTemAmb.Controls.Add(Me.chkTempAmb)
        Me.gbTemAmb.Controls.Add(Me.txtTempAmb)
        Me.gbTemAmb.Controls.Add(Me.Label1)
        Me.NGroupBox1.Controls.Add(Me.MouseDownCheckBox)
        Me.NGroupBox1.Controls.Add(Me.MouseUpCheckBox)
        Me.NGroupBox1.Controls.Add(Me.MouseMoveCheckBox)
        Me.GroupBox1.Controls.Add(Me.chkShowScale)
        Me.GroupBox1.Controls.Add(Me.ResetAxesButton)
        Me.GroupBox1.Controls.Add(Me.label8)
        Me.GroupBox1.Controls.Add(Me.InteractivityToolComboBox)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.CursorPen)
        Me.GroupBox1.Controls.Add(Me.label7)
        Me.GroupBox1.Controls.Add(Me.HorizontalAxisSnapModeComboBox)
        Me.GroupBox1.Controls.Add(Me.label3)
        Me.GroupBox1.Controls.Add(Me.VerticalAxisSnapModeComboBox)
        Me.GroupBox1.Controls.Add(Me.NGroupBox1)
        Me.GroupBox1.Controls.Add(Me.label4)
        Me.GroupBox1.Controls.Add(Me.label5)
        Me.GroupBox1.Controls.Add(Me.XAxisTextBox)
        Me.GroupBox1.Controls.Add(Me.label6)
        Me.GroupBox1.Controls.Add(Me.YAxisTextBox)
        '
        'frmWUI211_Chart
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1000, 692)
        Me.Controls.Add(Me.chartControl)
        Me.Controls.Add(Me.gbSelectChannel)
        Me.Controls.Add(Me.gbTemAmb)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.lblTimeInicial)
        Me.Controls.Add(Me.lblTimeFinal)
        Me.Controls.Add(Me.dtpDataInicial)
        Me.Controls.Add(Me.dtpTimeInicial)
        Me.Controls.Add(Me.lblDuracao)
        Me.Controls.Add(Me.MaskedTextBox1)
        Me.Controls.Add(Me.dtpTimeFinal)
        Me.Controls.Add(Me.dtpDataFinal)
        Me.Controls.Add(Me.optMinutos)
        Me.Controls.Add(Me.optHoras)
        Me.Controls.Add(Me.optDias)
        Me.Controls.Add(Me.nUDMinutos)
        Me.Controls.Add(Me.nUDHoras)
        Me.Controls.Add(Me.nUDDias)
        Me.Controls.Add(Me.NButton1)
        Me.Controls.Add(Me.cmdSaveChart)
        Me.Controls.Add(Me.cmdIniciar)
        Me.Controls.Add(Me.cmdParar)
        Me.Controls.Add(Me.cmdHistorico)
        Me.Name = "frmWUI211_Chart"
        Me.Text = "WUI211 - Trend"
        CType(Me.nUDMinutos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUDHoras, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUDDias, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbSelectChannel.ResumeLayout(False)
        Me.gbSelectChannel.PerformLayout()
        Me.gbTemAmb.ResumeLayout(False)
        Me.gbTemAmb.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.NGroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents dtpDataInicial As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpTimeInicial As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpTimeFinal As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpDataFinal As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblTimeInicial As System.Windows.Forms.Label
    Friend WithEvents lblTimeFinal As System.Windows.Forms.Label
    Friend WithEvents lblDuracao As System.Windows.Forms.Label
    Friend WithEvents MaskedTextBox1 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents cmdHistorico As System.Windows.Forms.Button
    Friend WithEvents cmdParar As System.Windows.Forms.Button
    Friend WithEvents cmdIniciar As System.Windows.Forms.Button
    Friend WithEvents optDias As System.Windows.Forms.RadioButton
    Friend WithEvents optHoras As System.Windows.Forms.RadioButton
    Friend WithEvents optMinutos As System.Windows.Forms.RadioButton
    Friend WithEvents nUDMinutos As System.Windows.Forms.NumericUpDown
    Friend WithEvents nUDDias As System.Windows.Forms.NumericUpDown
    Friend WithEvents nUDHoras As System.Windows.Forms.NumericUpDown
    Friend WithEvents chartControl As Nevron.Chart.WinForm.NChartControl

    Friend WithEvents chkShowScale As CheckBox
    Private WithEvents YAxisTextBox As Nevron.UI.WinForm.Controls.NTextBox
    Private WithEvents XAxisTextBox As Nevron.UI.WinForm.Controls.NTextBox
    Private WithEvents label6 As Label
    Private WithEvents label5 As Label
    Friend WithEvents GroupBox1 As GroupBox
    Private WithEvents NGroupBox1 As Nevron.UI.WinForm.Controls.NGroupBox
    Private WithEvents MouseMoveCheckBox As Nevron.UI.WinForm.Controls.NCheckBox
    Private WithEvents MouseUpCheckBox As Nevron.UI.WinForm.Controls.NCheckBox
    Private WithEvents MouseDownCheckBox As Nevron.UI.WinForm.Controls.NCheckBox
    Private WithEvents VerticalAxisSnapModeComboBox As Nevron.UI.WinForm.Controls.NComboBox
    Private WithEvents label3 As Label
    Private WithEvents label7 As Label
    Private WithEvents HorizontalAxisSnapModeComboBox As Nevron.UI.WinForm.Controls.NComboBox
    Private WithEvents InteractivityToolComboBox As Nevron.UI.WinForm.Controls.NComboBox
    Private WithEvents label8 As Label
    Private WithEvents label4 As Label
    Private WithEvents CursorPen As Nevron.UI.WinForm.Controls.NComboBox
    Private WithEvents Label9 As Label
    Private WithEvents ResetAxesButton As Nevron.UI.WinForm.Controls.NButton
    Private WithEvents cmdSaveChart As Nevron.UI.WinForm.Controls.NButton
    Friend WithEvents gbTemAmb As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtTempAmb As System.Windows.Forms.TextBox
    Friend WithEvents chkTempAmb As System.Windows.Forms.CheckBox
    Friend WithEvents gbSelectChannel As System.Windows.Forms.GroupBox
    Friend WithEvents lblUnit_12 As System.Windows.Forms.Label
    Friend WithEvents lblUnit_16 As System.Windows.Forms.Label
    Friend WithEvents lblUnit_15 As System.Windows.Forms.Label
    Friend WithEvents lblUnit_14 As System.Windows.Forms.Label
    Friend WithEvents lblUnit_13 As System.Windows.Forms.Label
    Friend WithEvents lblUnit_11 As System.Windows.Forms.Label
    Friend WithEvents txtCanal_16 As System.Windows.Forms.TextBox
    Friend WithEvents txtCanal_15 As System.Windows.Forms.TextBox
    Friend WithEvents txtCanal_14 As System.Windows.Forms.TextBox
    Friend WithEvents txtCanal_13 As System.Windows.Forms.TextBox
    Friend WithEvents txtCanal_12 As System.Windows.Forms.TextBox
    Friend WithEvents txtCanal_11 As System.Windows.Forms.TextBox
End Class
