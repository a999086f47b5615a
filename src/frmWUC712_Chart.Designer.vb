Partial Class frmWUC712_Chart
    Inherits System.Windows.Forms.Form

    'The designer declares these controls but no piece lays them out: the plainest layout that holds the
    'controls the chart code uses (the code fills the combo boxes and the channel values).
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
        Me.lblDuracao = New System.Windows.Forms.Label()
        Me.dtpDataInicial = New System.Windows.Forms.DateTimePicker()
        Me.dtpTimeInicial = New System.Windows.Forms.DateTimePicker()
        Me.dtpDataFinal = New System.Windows.Forms.DateTimePicker()
        Me.dtpTimeFinal = New System.Windows.Forms.DateTimePicker()
        Me.MaskedTextBox1 = New System.Windows.Forms.MaskedTextBox()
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
        Me.SuspendLayout()
        Me.chartControl.Name = "chartControl"
        Me.chartControl.SetBounds(4, 3, 700, 535)
        Me.chartControl.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.gbSelectChannel.Name = "gbSelectChannel"
        Me.gbSelectChannel.SetBounds(710, 3, 286, 216)
        Me.gbSelectChannel.Text = "Último valor registrado"
        Me.gbSelectChannel.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.chkCanal_1.Name = "chkCanal_1"
        Me.chkCanal_1.SetBounds(6, 20, 72, 17)
        Me.chkCanal_1.Text = "Canal 1"
        Me.chkCanal_1.Checked = True
        Me.txtCanal_1.Name = "txtCanal_1"
        Me.txtCanal_1.SetBounds(78, 18, 40, 20)
        Me.txtCanal_1.ReadOnly = True
        Me.lblUnit_1.Name = "lblUnit_1"
        Me.lblUnit_1.SetBounds(120, 21, 24, 13)
        Me.lblUnit_1.Text = ""
        Me.gbSelectChannel.Controls.Add(Me.chkCanal_1)
        Me.gbSelectChannel.Controls.Add(Me.txtCanal_1)
        Me.gbSelectChannel.Controls.Add(Me.lblUnit_1)
        Me.chkCanal_2.Name = "chkCanal_2"
        Me.chkCanal_2.SetBounds(6, 44, 72, 17)
        Me.chkCanal_2.Text = "Canal 2"
        Me.chkCanal_2.Checked = True
        Me.txtCanal_2.Name = "txtCanal_2"
        Me.txtCanal_2.SetBounds(78, 42, 40, 20)
        Me.txtCanal_2.ReadOnly = True
        Me.lblUnit_2.Name = "lblUnit_2"
        Me.lblUnit_2.SetBounds(120, 45, 24, 13)
        Me.lblUnit_2.Text = ""
        Me.gbSelectChannel.Controls.Add(Me.chkCanal_2)
        Me.gbSelectChannel.Controls.Add(Me.txtCanal_2)
        Me.gbSelectChannel.Controls.Add(Me.lblUnit_2)
        Me.chkCanal_3.Name = "chkCanal_3"
        Me.chkCanal_3.SetBounds(6, 68, 72, 17)
        Me.chkCanal_3.Text = "Canal 3"
        Me.chkCanal_3.Checked = True
        Me.txtCanal_3.Name = "txtCanal_3"
        Me.txtCanal_3.SetBounds(78, 66, 40, 20)
        Me.txtCanal_3.ReadOnly = True
        Me.lblUnit_3.Name = "lblUnit_3"
        Me.lblUnit_3.SetBounds(120, 69, 24, 13)
        Me.lblUnit_3.Text = ""
        Me.gbSelectChannel.Controls.Add(Me.chkCanal_3)
        Me.gbSelectChannel.Controls.Add(Me.txtCanal_3)
        Me.gbSelectChannel.Controls.Add(Me.lblUnit_3)
        Me.chkCanal_4.Name = "chkCanal_4"
        Me.chkCanal_4.SetBounds(6, 92, 72, 17)
        Me.chkCanal_4.Text = "Canal 4"
        Me.chkCanal_4.Checked = True
        Me.txtCanal_4.Name = "txtCanal_4"
        Me.txtCanal_4.SetBounds(78, 90, 40, 20)
        Me.txtCanal_4.ReadOnly = True
        Me.lblUnit_4.Name = "lblUnit_4"
        Me.lblUnit_4.SetBounds(120, 93, 24, 13)
        Me.lblUnit_4.Text = ""
        Me.gbSelectChannel.Controls.Add(Me.chkCanal_4)
        Me.gbSelectChannel.Controls.Add(Me.txtCanal_4)
        Me.gbSelectChannel.Controls.Add(Me.lblUnit_4)
        Me.chkCanal_5.Name = "chkCanal_5"
        Me.chkCanal_5.SetBounds(6, 116, 72, 17)
        Me.chkCanal_5.Text = "Canal 5"
        Me.chkCanal_5.Checked = True
        Me.txtCanal_5.Name = "txtCanal_5"
        Me.txtCanal_5.SetBounds(78, 114, 40, 20)
        Me.txtCanal_5.ReadOnly = True
        Me.lblUnit_5.Name = "lblUnit_5"
        Me.lblUnit_5.SetBounds(120, 117, 24, 13)
        Me.lblUnit_5.Text = ""
        Me.gbSelectChannel.Controls.Add(Me.chkCanal_5)
        Me.gbSelectChannel.Controls.Add(Me.txtCanal_5)
        Me.gbSelectChannel.Controls.Add(Me.lblUnit_5)
        Me.chkCanal_6.Name = "chkCanal_6"
        Me.chkCanal_6.SetBounds(6, 140, 72, 17)
        Me.chkCanal_6.Text = "Canal 6"
        Me.chkCanal_6.Checked = True
        Me.txtCanal_6.Name = "txtCanal_6"
        Me.txtCanal_6.SetBounds(78, 138, 40, 20)
        Me.txtCanal_6.ReadOnly = True
        Me.lblUnit_6.Name = "lblUnit_6"
        Me.lblUnit_6.SetBounds(120, 141, 24, 13)
        Me.lblUnit_6.Text = ""
        Me.gbSelectChannel.Controls.Add(Me.chkCanal_6)
        Me.gbSelectChannel.Controls.Add(Me.txtCanal_6)
        Me.gbSelectChannel.Controls.Add(Me.lblUnit_6)
        Me.chkCanal_7.Name = "chkCanal_7"
        Me.chkCanal_7.SetBounds(6, 164, 72, 17)
        Me.chkCanal_7.Text = "Canal 7"
        Me.chkCanal_7.Checked = True
        Me.txtCanal_7.Name = "txtCanal_7"
        Me.txtCanal_7.SetBounds(78, 162, 40, 20)
        Me.txtCanal_7.ReadOnly = True
        Me.lblUnit_7.Name = "lblUnit_7"
        Me.lblUnit_7.SetBounds(120, 165, 24, 13)
        Me.lblUnit_7.Text = ""
        Me.gbSelectChannel.Controls.Add(Me.chkCanal_7)
        Me.gbSelectChannel.Controls.Add(Me.txtCanal_7)
        Me.gbSelectChannel.Controls.Add(Me.lblUnit_7)
        Me.chkCanal_8.Name = "chkCanal_8"
        Me.chkCanal_8.SetBounds(6, 188, 72, 17)
        Me.chkCanal_8.Text = "Canal 8"
        Me.chkCanal_8.Checked = True
        Me.txtCanal_8.Name = "txtCanal_8"
        Me.txtCanal_8.SetBounds(78, 186, 40, 20)
        Me.txtCanal_8.ReadOnly = True
        Me.lblUnit_8.Name = "lblUnit_8"
        Me.lblUnit_8.SetBounds(120, 189, 24, 13)
        Me.lblUnit_8.Text = ""
        Me.gbSelectChannel.Controls.Add(Me.chkCanal_8)
        Me.gbSelectChannel.Controls.Add(Me.txtCanal_8)
        Me.gbSelectChannel.Controls.Add(Me.lblUnit_8)
        Me.chkCanal_9.Name = "chkCanal_9"
        Me.chkCanal_9.SetBounds(148, 20, 84, 17)
        Me.chkCanal_9.Text = "Canal 9"
        Me.chkCanal_9.Checked = True
        Me.txtCanal_9.Name = "txtCanal_9"
        Me.txtCanal_9.SetBounds(232, 18, 36, 20)
        Me.txtCanal_9.ReadOnly = True
        Me.lblUnit_9.Name = "lblUnit_9"
        Me.lblUnit_9.SetBounds(270, 21, 16, 13)
        Me.lblUnit_9.Text = ""
        Me.gbSelectChannel.Controls.Add(Me.chkCanal_9)
        Me.gbSelectChannel.Controls.Add(Me.txtCanal_9)
        Me.gbSelectChannel.Controls.Add(Me.lblUnit_9)
        Me.chkCanal_10.Name = "chkCanal_10"
        Me.chkCanal_10.SetBounds(148, 44, 84, 17)
        Me.chkCanal_10.Text = "Canal 10"
        Me.chkCanal_10.Checked = True
        Me.txtCanal_10.Name = "txtCanal_10"
        Me.txtCanal_10.SetBounds(232, 42, 36, 20)
        Me.txtCanal_10.ReadOnly = True
        Me.lblUnit_10.Name = "lblUnit_10"
        Me.lblUnit_10.SetBounds(270, 45, 16, 13)
        Me.lblUnit_10.Text = ""
        Me.gbSelectChannel.Controls.Add(Me.chkCanal_10)
        Me.gbSelectChannel.Controls.Add(Me.txtCanal_10)
        Me.gbSelectChannel.Controls.Add(Me.lblUnit_10)
        Me.chkCanal_11.Name = "chkCanal_11"
        Me.chkCanal_11.SetBounds(148, 68, 84, 17)
        Me.chkCanal_11.Text = "Canal 11"
        Me.chkCanal_11.Checked = True
        Me.txtCanal_11.Name = "txtCanal_11"
        Me.txtCanal_11.SetBounds(232, 66, 36, 20)
        Me.txtCanal_11.ReadOnly = True
        Me.lblUnit_11.Name = "lblUnit_11"
        Me.lblUnit_11.SetBounds(270, 69, 16, 13)
        Me.lblUnit_11.Text = ""
        Me.gbSelectChannel.Controls.Add(Me.chkCanal_11)
        Me.gbSelectChannel.Controls.Add(Me.txtCanal_11)
        Me.gbSelectChannel.Controls.Add(Me.lblUnit_11)
        Me.chkCanal_12.Name = "chkCanal_12"
        Me.chkCanal_12.SetBounds(148, 92, 84, 17)
        Me.chkCanal_12.Text = "Canal 12"
        Me.chkCanal_12.Checked = True
        Me.txtCanal_12.Name = "txtCanal_12"
        Me.txtCanal_12.SetBounds(232, 90, 36, 20)
        Me.txtCanal_12.ReadOnly = True
        Me.lblUnit_12.Name = "lblUnit_12"
        Me.lblUnit_12.SetBounds(270, 93, 16, 13)
        Me.lblUnit_12.Text = ""
        Me.gbSelectChannel.Controls.Add(Me.chkCanal_12)
        Me.gbSelectChannel.Controls.Add(Me.txtCanal_12)
        Me.gbSelectChannel.Controls.Add(Me.lblUnit_12)
        Me.chkCanal_13.Name = "chkCanal_13"
        Me.chkCanal_13.SetBounds(148, 116, 84, 17)
        Me.chkCanal_13.Text = "Canal 13"
        Me.chkCanal_13.Checked = True
        Me.txtCanal_13.Name = "txtCanal_13"
        Me.txtCanal_13.SetBounds(232, 114, 36, 20)
        Me.txtCanal_13.ReadOnly = True
        Me.lblUnit_13.Name = "lblUnit_13"
        Me.lblUnit_13.SetBounds(270, 117, 16, 13)
        Me.lblUnit_13.Text = ""
        Me.gbSelectChannel.Controls.Add(Me.chkCanal_13)
        Me.gbSelectChannel.Controls.Add(Me.txtCanal_13)
        Me.gbSelectChannel.Controls.Add(Me.lblUnit_13)
        Me.chkCanal_14.Name = "chkCanal_14"
        Me.chkCanal_14.SetBounds(148, 140, 84, 17)
        Me.chkCanal_14.Text = "Canal 14"
        Me.chkCanal_14.Checked = True
        Me.txtCanal_14.Name = "txtCanal_14"
        Me.txtCanal_14.SetBounds(232, 138, 36, 20)
        Me.txtCanal_14.ReadOnly = True
        Me.lblUnit_14.Name = "lblUnit_14"
        Me.lblUnit_14.SetBounds(270, 141, 16, 13)
        Me.lblUnit_14.Text = ""
        Me.gbSelectChannel.Controls.Add(Me.chkCanal_14)
        Me.gbSelectChannel.Controls.Add(Me.txtCanal_14)
        Me.gbSelectChannel.Controls.Add(Me.lblUnit_14)
        Me.chkCanal_15.Name = "chkCanal_15"
        Me.chkCanal_15.SetBounds(148, 164, 84, 17)
        Me.chkCanal_15.Text = "Canal 15"
        Me.chkCanal_15.Checked = True
        Me.txtCanal_15.Name = "txtCanal_15"
        Me.txtCanal_15.SetBounds(232, 162, 36, 20)
        Me.txtCanal_15.ReadOnly = True
        Me.lblUnit_15.Name = "lblUnit_15"
        Me.lblUnit_15.SetBounds(270, 165, 16, 13)
        Me.lblUnit_15.Text = ""
        Me.gbSelectChannel.Controls.Add(Me.chkCanal_15)
        Me.gbSelectChannel.Controls.Add(Me.txtCanal_15)
        Me.gbSelectChannel.Controls.Add(Me.lblUnit_15)
        Me.chkCanal_16.Name = "chkCanal_16"
        Me.chkCanal_16.SetBounds(148, 188, 84, 17)
        Me.chkCanal_16.Text = "Canal 16"
        Me.chkCanal_16.Checked = True
        Me.txtCanal_16.Name = "txtCanal_16"
        Me.txtCanal_16.SetBounds(232, 186, 36, 20)
        Me.txtCanal_16.ReadOnly = True
        Me.lblUnit_16.Name = "lblUnit_16"
        Me.lblUnit_16.SetBounds(270, 189, 16, 13)
        Me.lblUnit_16.Text = ""
        Me.gbSelectChannel.Controls.Add(Me.chkCanal_16)
        Me.gbSelectChannel.Controls.Add(Me.txtCanal_16)
        Me.gbSelectChannel.Controls.Add(Me.lblUnit_16)
        Me.gbTemAmb.Name = "gbTemAmb"
        Me.gbTemAmb.SetBounds(710, 222, 286, 48)
        Me.gbTemAmb.Text = "Temperatura ambiente"
        Me.gbTemAmb.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.chkTempAmb.Name = "chkTempAmb"
        Me.chkTempAmb.SetBounds(6, 20, 90, 17)
        Me.chkTempAmb.Text = "Temp Amb"
        Me.chkTempAmb.Checked = True
        Me.txtTempAmb.Name = "txtTempAmb"
        Me.txtTempAmb.SetBounds(100, 18, 50, 20)
        Me.txtTempAmb.ReadOnly = True
        Me.Label1.Name = "Label1"
        Me.Label1.SetBounds(154, 21, 24, 13)
        Me.Label1.Text = "°C"
        Me.gbTemAmb.Controls.Add(Me.chkTempAmb)
        Me.gbTemAmb.Controls.Add(Me.txtTempAmb)
        Me.gbTemAmb.Controls.Add(Me.Label1)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.SetBounds(710, 272, 286, 266)
        Me.GroupBox1.Text = "Cursores"
        Me.GroupBox1.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.chkShowScale.Name = "chkShowScale"
        Me.chkShowScale.SetBounds(6, 18, 130, 17)
        Me.chkShowScale.Text = "Mostrar escala"
        Me.ResetAxesButton.Name = "ResetAxesButton"
        Me.ResetAxesButton.SetBounds(150, 14, 128, 23)
        Me.ResetAxesButton.Text = "Reset Axes"
        Me.label8.Name = "label8"
        Me.label8.SetBounds(6, 45, 100, 13)
        Me.label8.Text = "Ferramenta:"
        Me.InteractivityToolComboBox.Name = "InteractivityToolComboBox"
        Me.InteractivityToolComboBox.SetBounds(110, 42, 168, 21)
        Me.InteractivityToolComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Label9.Name = "Label9"
        Me.Label9.SetBounds(6, 71, 100, 13)
        Me.Label9.Text = "Cursor:"
        Me.CursorPen.Name = "CursorPen"
        Me.CursorPen.SetBounds(110, 68, 168, 21)
        Me.CursorPen.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.label7.Name = "label7"
        Me.label7.SetBounds(6, 97, 100, 13)
        Me.label7.Text = "Snap X:"
        Me.HorizontalAxisSnapModeComboBox.Name = "HorizontalAxisSnapModeComboBox"
        Me.HorizontalAxisSnapModeComboBox.SetBounds(110, 94, 168, 21)
        Me.HorizontalAxisSnapModeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.label3.Name = "label3"
        Me.label3.SetBounds(6, 123, 100, 13)
        Me.label3.Text = "Snap Y:"
        Me.VerticalAxisSnapModeComboBox.Name = "VerticalAxisSnapModeComboBox"
        Me.VerticalAxisSnapModeComboBox.SetBounds(110, 120, 168, 21)
        Me.VerticalAxisSnapModeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.NGroupBox1.Name = "NGroupBox1"
        Me.NGroupBox1.SetBounds(6, 146, 272, 44)
        Me.NGroupBox1.Text = "Eventos do mouse"
        Me.MouseDownCheckBox.Name = "MouseDownCheckBox"
        Me.MouseDownCheckBox.SetBounds(6, 18, 84, 17)
        Me.MouseDownCheckBox.Text = "Down"
        Me.MouseUpCheckBox.Name = "MouseUpCheckBox"
        Me.MouseUpCheckBox.SetBounds(94, 18, 84, 17)
        Me.MouseUpCheckBox.Text = "Up"
        Me.MouseMoveCheckBox.Name = "MouseMoveCheckBox"
        Me.MouseMoveCheckBox.SetBounds(182, 18, 84, 17)
        Me.MouseMoveCheckBox.Text = "Move"
        Me.NGroupBox1.Controls.Add(Me.MouseDownCheckBox)
        Me.NGroupBox1.Controls.Add(Me.MouseUpCheckBox)
        Me.NGroupBox1.Controls.Add(Me.MouseMoveCheckBox)
        Me.label4.Name = "label4"
        Me.label4.SetBounds(6, 196, 272, 13)
        Me.label4.Text = "Valor do cursor"
        Me.label5.Name = "label5"
        Me.label5.SetBounds(6, 217, 20, 13)
        Me.label5.Text = "X:"
        Me.XAxisTextBox.Name = "XAxisTextBox"
        Me.XAxisTextBox.SetBounds(30, 214, 248, 20)
        Me.XAxisTextBox.ReadOnly = True
        Me.label6.Name = "label6"
        Me.label6.SetBounds(6, 241, 20, 13)
        Me.label6.Text = "Y:"
        Me.YAxisTextBox.Name = "YAxisTextBox"
        Me.YAxisTextBox.SetBounds(30, 238, 248, 20)
        Me.YAxisTextBox.ReadOnly = True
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
        Me.lblTimeInicial.Name = "lblTimeInicial"
        Me.lblTimeInicial.SetBounds(6, 548, 60, 13)
        Me.lblTimeInicial.Text = ""
        Me.lblTimeInicial.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        Me.dtpDataInicial.Name = "dtpDataInicial"
        Me.dtpDataInicial.SetBounds(70, 544, 100, 20)
        Me.dtpDataInicial.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        Me.dtpDataInicial.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtpTimeInicial.Name = "dtpTimeInicial"
        Me.dtpTimeInicial.SetBounds(174, 544, 86, 20)
        Me.dtpTimeInicial.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        Me.dtpTimeInicial.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.dtpTimeInicial.ShowUpDown = True
        Me.lblTimeFinal.Name = "lblTimeFinal"
        Me.lblTimeFinal.SetBounds(6, 574, 60, 13)
        Me.lblTimeFinal.Text = ""
        Me.lblTimeFinal.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        Me.dtpDataFinal.Name = "dtpDataFinal"
        Me.dtpDataFinal.SetBounds(70, 570, 100, 20)
        Me.dtpDataFinal.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        Me.dtpDataFinal.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtpTimeFinal.Name = "dtpTimeFinal"
        Me.dtpTimeFinal.SetBounds(174, 570, 86, 20)
        Me.dtpTimeFinal.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        Me.dtpTimeFinal.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.dtpTimeFinal.ShowUpDown = True
        Me.lblDuracao.Name = "lblDuracao"
        Me.lblDuracao.SetBounds(266, 548, 60, 13)
        Me.lblDuracao.Text = "Duração"
        Me.lblDuracao.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        Me.MaskedTextBox1.Name = "MaskedTextBox1"
        Me.MaskedTextBox1.SetBounds(266, 570, 60, 20)
        Me.MaskedTextBox1.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        Me.MaskedTextBox1.ReadOnly = True
        Me.optMinutos.Name = "optMinutos"
        Me.optMinutos.SetBounds(332, 546, 64, 17)
        Me.optMinutos.Text = "Minutos"
        Me.optMinutos.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        Me.nUDMinutos.Name = "nUDMinutos"
        Me.nUDMinutos.SetBounds(332, 570, 60, 20)
        Me.nUDMinutos.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        Me.nUDMinutos.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.optHoras.Name = "optHoras"
        Me.optHoras.SetBounds(400, 546, 64, 17)
        Me.optHoras.Text = "Horas"
        Me.optHoras.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        Me.nUDHoras.Name = "nUDHoras"
        Me.nUDHoras.SetBounds(400, 570, 60, 20)
        Me.nUDHoras.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        Me.nUDHoras.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        Me.optDias.Name = "optDias"
        Me.optDias.SetBounds(468, 546, 64, 17)
        Me.optDias.Text = "Dias"
        Me.optDias.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        Me.nUDDias.Name = "nUDDias"
        Me.nUDDias.SetBounds(468, 570, 60, 20)
        Me.nUDDias.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        Me.nUDDias.Maximum = New Decimal(New Integer() {365, 0, 0, 0})
        Me.cmdIniciar.Name = "cmdIniciar"
        Me.cmdIniciar.SetBounds(540, 556, 88, 23)
        Me.cmdIniciar.Text = "Iniciar"
        Me.cmdIniciar.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        Me.cmdParar.Name = "cmdParar"
        Me.cmdParar.SetBounds(632, 556, 88, 23)
        Me.cmdParar.Text = "Parar"
        Me.cmdParar.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        Me.cmdHistorico.Name = "cmdHistorico"
        Me.cmdHistorico.SetBounds(724, 556, 88, 23)
        Me.cmdHistorico.Text = "Histórico"
        Me.cmdHistorico.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        Me.NButton1.Name = "NButton1"
        Me.NButton1.SetBounds(816, 556, 88, 23)
        Me.NButton1.Text = "Imprimir"
        Me.NButton1.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        Me.cmdSaveChart.Name = "cmdSaveChart"
        Me.cmdSaveChart.SetBounds(908, 556, 88, 23)
        Me.cmdSaveChart.Text = "Salvar imagem"
        Me.cmdSaveChart.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        Me.cmdParar.Enabled = False
        Me.ClientSize = New System.Drawing.Size(1000, 600)
        Me.Controls.Add(Me.chartControl)
        Me.Controls.Add(Me.gbSelectChannel)
        Me.Controls.Add(Me.gbTemAmb)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.lblTimeInicial)
        Me.Controls.Add(Me.dtpDataInicial)
        Me.Controls.Add(Me.dtpTimeInicial)
        Me.Controls.Add(Me.lblTimeFinal)
        Me.Controls.Add(Me.dtpDataFinal)
        Me.Controls.Add(Me.dtpTimeFinal)
        Me.Controls.Add(Me.lblDuracao)
        Me.Controls.Add(Me.MaskedTextBox1)
        Me.Controls.Add(Me.optMinutos)
        Me.Controls.Add(Me.nUDMinutos)
        Me.Controls.Add(Me.optHoras)
        Me.Controls.Add(Me.nUDHoras)
        Me.Controls.Add(Me.optDias)
        Me.Controls.Add(Me.nUDDias)
        Me.Controls.Add(Me.cmdIniciar)
        Me.Controls.Add(Me.cmdParar)
        Me.Controls.Add(Me.cmdHistorico)
        Me.Controls.Add(Me.NButton1)
        Me.Controls.Add(Me.cmdSaveChart)
        Me.Name = "frmWUC712_Chart"
        Me.Text = "Gráfico WUC712"
        Me.ResumeLayout(False)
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
    Friend WithEvents chkShowScale As System.Windows.Forms.CheckBox
    Private WithEvents YAxisTextBox As Nevron.UI.WinForm.Controls.NTextBox
    Private WithEvents XAxisTextBox As Nevron.UI.WinForm.Controls.NTextBox
    Private WithEvents label6 As System.Windows.Forms.Label
    Private WithEvents label5 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Private WithEvents NGroupBox1 As Nevron.UI.WinForm.Controls.NGroupBox
    Private WithEvents MouseMoveCheckBox As Nevron.UI.WinForm.Controls.NCheckBox
    Private WithEvents MouseUpCheckBox As Nevron.UI.WinForm.Controls.NCheckBox
    Private WithEvents MouseDownCheckBox As Nevron.UI.WinForm.Controls.NCheckBox
    Private WithEvents VerticalAxisSnapModeComboBox As Nevron.UI.WinForm.Controls.NComboBox
    Private WithEvents label3 As System.Windows.Forms.Label
    Private WithEvents label7 As System.Windows.Forms.Label
    Private WithEvents HorizontalAxisSnapModeComboBox As Nevron.UI.WinForm.Controls.NComboBox
    Private WithEvents InteractivityToolComboBox As Nevron.UI.WinForm.Controls.NComboBox
    Private WithEvents label8 As System.Windows.Forms.Label
    Private WithEvents label4 As System.Windows.Forms.Label
    Private WithEvents CursorPen As Nevron.UI.WinForm.Controls.NComboBox
    Private WithEvents Label9 As System.Windows.Forms.Label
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
