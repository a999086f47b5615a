Partial Class frmWTC211_Chart
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmWTC211_Chart))
        Me.dtpDataInicial = New System.Windows.Forms.DateTimePicker()
        Me.dtpTimeInicial = New System.Windows.Forms.DateTimePicker()
        Me.dtpTimeFinal = New System.Windows.Forms.DateTimePicker()
        Me.dtpDataFinal = New System.Windows.Forms.DateTimePicker()
        Me.lblTimeInicial = New System.Windows.Forms.Label()
        Me.lblTimeFinal = New System.Windows.Forms.Label()
        Me.MaskedTextBox1 = New System.Windows.Forms.MaskedTextBox()
        Me.lblDuracao = New System.Windows.Forms.Label()
        Me.cmdHistorico = New System.Windows.Forms.Button()
        Me.cmdParar = New System.Windows.Forms.Button()
        Me.cmdIniciar = New System.Windows.Forms.Button()
        Me.optMinutos = New System.Windows.Forms.RadioButton()
        Me.optHoras = New System.Windows.Forms.RadioButton()
        Me.optDias = New System.Windows.Forms.RadioButton()
        Me.nUDMinutos = New System.Windows.Forms.NumericUpDown()
        Me.nUDHoras = New System.Windows.Forms.NumericUpDown()
        Me.nUDDias = New System.Windows.Forms.NumericUpDown()
        Me.chartControl = New Nevron.Chart.WinForm.NChartControl()
        Me.chkShowScale = New System.Windows.Forms.CheckBox()
        Me.txtCanal1 = New System.Windows.Forms.TextBox()
        Me.txtCanal0 = New System.Windows.Forms.TextBox()
        Me.chkCanal0 = New System.Windows.Forms.CheckBox()
        Me.chkCanal1 = New System.Windows.Forms.CheckBox()
        Me.YAxisTextBox = New Nevron.UI.WinForm.Controls.NTextBox()
        Me.XAxisTextBox = New Nevron.UI.WinForm.Controls.NTextBox()
        Me.label6 = New System.Windows.Forms.Label()
        Me.label5 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.ResetAxesButton = New Nevron.UI.WinForm.Controls.NButton()
        Me.label4 = New System.Windows.Forms.Label()
        Me.NGroupBox1 = New Nevron.UI.WinForm.Controls.NGroupBox()
        Me.MouseMoveCheckBox = New Nevron.UI.WinForm.Controls.NCheckBox()
        Me.MouseUpCheckBox = New Nevron.UI.WinForm.Controls.NCheckBox()
        Me.MouseDownCheckBox = New Nevron.UI.WinForm.Controls.NCheckBox()
        Me.VerticalAxisSnapModeComboBox = New Nevron.UI.WinForm.Controls.NComboBox()
        Me.label3 = New System.Windows.Forms.Label()
        Me.label7 = New System.Windows.Forms.Label()
        Me.HorizontalAxisSnapModeComboBox = New Nevron.UI.WinForm.Controls.NComboBox()
        Me.InteractivityToolComboBox = New Nevron.UI.WinForm.Controls.NComboBox()
        Me.label8 = New System.Windows.Forms.Label()
        Me.CursorPen = New Nevron.UI.WinForm.Controls.NComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.NButton1 = New Nevron.UI.WinForm.Controls.NButton()
        Me.cmdSaveChart = New Nevron.UI.WinForm.Controls.NButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.ChkCanal4 = New System.Windows.Forms.CheckBox()
        Me.txtCanal4 = New System.Windows.Forms.TextBox()
        Me.ChkCanal3 = New System.Windows.Forms.CheckBox()
        Me.txtCanal3 = New System.Windows.Forms.TextBox()
        Me.chkTemp = New System.Windows.Forms.CheckBox()
        Me.txtTemp = New System.Windows.Forms.TextBox()
        Me.chkCanal2 = New System.Windows.Forms.CheckBox()
        Me.txtCanal2 = New System.Windows.Forms.TextBox()
        Me.txtAxisX = New Nevron.UI.WinForm.Controls.NTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        CType(Me.nUDMinutos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUDHoras, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUDDias, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.NGroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'dtpDataInicial
        '
        Me.dtpDataInicial.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtpDataInicial.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDataInicial.Location = New System.Drawing.Point(198, 499)
        Me.dtpDataInicial.Name = "dtpDataInicial"
        Me.dtpDataInicial.Size = New System.Drawing.Size(88, 20)
        Me.dtpDataInicial.TabIndex = 16
        '
        'dtpTimeInicial
        '
        Me.dtpTimeInicial.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtpTimeInicial.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.dtpTimeInicial.Location = New System.Drawing.Point(292, 499)
        Me.dtpTimeInicial.Name = "dtpTimeInicial"
        Me.dtpTimeInicial.ShowUpDown = True
        Me.dtpTimeInicial.Size = New System.Drawing.Size(88, 20)
        Me.dtpTimeInicial.TabIndex = 17
        '
        'dtpTimeFinal
        '
        Me.dtpTimeFinal.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtpTimeFinal.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.dtpTimeFinal.Location = New System.Drawing.Point(528, 499)
        Me.dtpTimeFinal.Name = "dtpTimeFinal"
        Me.dtpTimeFinal.ShowUpDown = True
        Me.dtpTimeFinal.Size = New System.Drawing.Size(88, 20)
        Me.dtpTimeFinal.TabIndex = 19
        '
        'dtpDataFinal
        '
        Me.dtpDataFinal.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtpDataFinal.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDataFinal.Location = New System.Drawing.Point(622, 499)
        Me.dtpDataFinal.Name = "dtpDataFinal"
        Me.dtpDataFinal.Size = New System.Drawing.Size(88, 20)
        Me.dtpDataFinal.TabIndex = 18
        '
        'lblTimeInicial
        '
        Me.lblTimeInicial.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblTimeInicial.AutoSize = True
        Me.lblTimeInicial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTimeInicial.Location = New System.Drawing.Point(7, 465)
        Me.lblTimeInicial.Name = "lblTimeInicial"
        Me.lblTimeInicial.Size = New System.Drawing.Size(57, 13)
        Me.lblTimeInicial.TabIndex = 20
        Me.lblTimeInicial.Text = "10:24:02"
        '
        'lblTimeFinal
        '
        Me.lblTimeFinal.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTimeFinal.AutoSize = True
        Me.lblTimeFinal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTimeFinal.Location = New System.Drawing.Point(653, 465)
        Me.lblTimeFinal.Name = "lblTimeFinal"
        Me.lblTimeFinal.Size = New System.Drawing.Size(57, 13)
        Me.lblTimeFinal.TabIndex = 21
        Me.lblTimeFinal.Text = "10:34:02"
        '
        'MaskedTextBox1
        '
        Me.MaskedTextBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MaskedTextBox1.Location = New System.Drawing.Point(451, 500)
        Me.MaskedTextBox1.Mask = "00:00"
        Me.MaskedTextBox1.Name = "MaskedTextBox1"
        Me.MaskedTextBox1.Size = New System.Drawing.Size(62, 20)
        Me.MaskedTextBox1.TabIndex = 22
        Me.MaskedTextBox1.ValidatingType = GetType(Date)
        '
        'lblDuracao
        '
        Me.lblDuracao.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDuracao.AutoSize = True
        Me.lblDuracao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDuracao.Location = New System.Drawing.Point(386, 503)
        Me.lblDuracao.Name = "lblDuracao"
        Me.lblDuracao.Size = New System.Drawing.Size(59, 13)
        Me.lblDuracao.TabIndex = 23
        Me.lblDuracao.Text = "Duração:"
        '
        'cmdHistorico
        '
        Me.cmdHistorico.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdHistorico.Location = New System.Drawing.Point(649, 547)
        Me.cmdHistorico.Name = "cmdHistorico"
        Me.cmdHistorico.Size = New System.Drawing.Size(62, 27)
        Me.cmdHistorico.TabIndex = 37
        Me.cmdHistorico.Text = "Histórico"
        Me.cmdHistorico.UseVisualStyleBackColor = True
        '
        'cmdParar
        '
        Me.cmdParar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdParar.Location = New System.Drawing.Point(581, 547)
        Me.cmdParar.Name = "cmdParar"
        Me.cmdParar.Size = New System.Drawing.Size(62, 27)
        Me.cmdParar.TabIndex = 36
        Me.cmdParar.Text = "Parar"
        Me.cmdParar.UseVisualStyleBackColor = True
        '
        'cmdIniciar
        '
        Me.cmdIniciar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdIniciar.Location = New System.Drawing.Point(513, 547)
        Me.cmdIniciar.Name = "cmdIniciar"
        Me.cmdIniciar.Size = New System.Drawing.Size(62, 27)
        Me.cmdIniciar.TabIndex = 35
        Me.cmdIniciar.Text = "Iniciar"
        Me.cmdIniciar.UseVisualStyleBackColor = True
        '
        'optMinutos
        '
        Me.optMinutos.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.optMinutos.AutoSize = True
        Me.optMinutos.Checked = True
        Me.optMinutos.Location = New System.Drawing.Point(11, 497)
        Me.optMinutos.Name = "optMinutos"
        Me.optMinutos.Size = New System.Drawing.Size(62, 17)
        Me.optMinutos.TabIndex = 38
        Me.optMinutos.TabStop = True
        Me.optMinutos.Text = "Minutos"
        Me.optMinutos.UseVisualStyleBackColor = True
        '
        'optHoras
        '
        Me.optHoras.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.optHoras.AutoSize = True
        Me.optHoras.Location = New System.Drawing.Point(11, 525)
        Me.optHoras.Name = "optHoras"
        Me.optHoras.Size = New System.Drawing.Size(53, 17)
        Me.optHoras.TabIndex = 39
        Me.optHoras.Text = "Horas"
        Me.optHoras.UseVisualStyleBackColor = True
        '
        'optDias
        '
        Me.optDias.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.optDias.AutoSize = True
        Me.optDias.Location = New System.Drawing.Point(11, 555)
        Me.optDias.Name = "optDias"
        Me.optDias.Size = New System.Drawing.Size(46, 17)
        Me.optDias.TabIndex = 40
        Me.optDias.Text = "Dias"
        Me.optDias.UseVisualStyleBackColor = True
        '
        'nUDMinutos
        '
        Me.nUDMinutos.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.nUDMinutos.Location = New System.Drawing.Point(89, 499)
        Me.nUDMinutos.Name = "nUDMinutos"
        Me.nUDMinutos.Size = New System.Drawing.Size(104, 20)
        Me.nUDMinutos.TabIndex = 41
        Me.nUDMinutos.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'nUDHoras
        '
        Me.nUDHoras.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.nUDHoras.Location = New System.Drawing.Point(89, 526)
        Me.nUDHoras.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nUDHoras.Name = "nUDHoras"
        Me.nUDHoras.Size = New System.Drawing.Size(104, 20)
        Me.nUDHoras.TabIndex = 42
        Me.nUDHoras.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nUDDias
        '
        Me.nUDDias.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.nUDDias.Location = New System.Drawing.Point(89, 552)
        Me.nUDDias.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nUDDias.Name = "nUDDias"
        Me.nUDDias.Size = New System.Drawing.Size(104, 20)
        Me.nUDDias.TabIndex = 43
        Me.nUDDias.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'chartControl
        '
        Me.chartControl.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chartControl.AutoRefresh = False
        Me.chartControl.BackColor = System.Drawing.SystemColors.Control
        Me.chartControl.InputKeys = New System.Windows.Forms.Keys(-1) {}
        Me.chartControl.Location = New System.Drawing.Point(4, 3)
        Me.chartControl.Name = "chartControl"
        Me.chartControl.Size = New System.Drawing.Size(700, 450)
        Me.chartControl.State = CType(resources.GetObject("chartControl.State"), Nevron.Chart.WinForm.NState)
        Me.chartControl.TabIndex = 44
        Me.chartControl.Text = "NChartControl1"
        '
        'chkShowScale
        '
        Me.chkShowScale.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkShowScale.AutoSize = True
        Me.chkShowScale.Location = New System.Drawing.Point(13, 31)
        Me.chkShowScale.Name = "chkShowScale"
        Me.chkShowScale.Size = New System.Drawing.Size(101, 17)
        Me.chkShowScale.TabIndex = 71
        Me.chkShowScale.Text = "Mostrar Escalas"
        Me.chkShowScale.UseVisualStyleBackColor = True
        '
        'txtCanal1
        '
        Me.txtCanal1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCanal1.Location = New System.Drawing.Point(88, 39)
        Me.txtCanal1.Name = "txtCanal1"
        Me.txtCanal1.ReadOnly = True
        Me.txtCanal1.Size = New System.Drawing.Size(64, 20)
        Me.txtCanal1.TabIndex = 103
        '
        'txtCanal0
        '
        Me.txtCanal0.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCanal0.Location = New System.Drawing.Point(87, 16)
        Me.txtCanal0.Name = "txtCanal0"
        Me.txtCanal0.ReadOnly = True
        Me.txtCanal0.Size = New System.Drawing.Size(64, 20)
        Me.txtCanal0.TabIndex = 101
        '
        'chkCanal0
        '
        Me.chkCanal0.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkCanal0.AutoSize = True
        Me.chkCanal0.Checked = True
        Me.chkCanal0.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCanal0.Location = New System.Drawing.Point(17, 19)
        Me.chkCanal0.Name = "chkCanal0"
        Me.chkCanal0.Size = New System.Drawing.Size(62, 17)
        Me.chkCanal0.TabIndex = 104
        Me.chkCanal0.Text = "Canal 0"
        Me.chkCanal0.UseVisualStyleBackColor = True
        '
        'chkCanal1
        '
        Me.chkCanal1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkCanal1.AutoSize = True
        Me.chkCanal1.Checked = True
        Me.chkCanal1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCanal1.Location = New System.Drawing.Point(17, 42)
        Me.chkCanal1.Name = "chkCanal1"
        Me.chkCanal1.Size = New System.Drawing.Size(62, 17)
        Me.chkCanal1.TabIndex = 105
        Me.chkCanal1.Text = "Canal 1"
        Me.chkCanal1.UseVisualStyleBackColor = True
        '
        'YAxisTextBox
        '
        Me.YAxisTextBox.Location = New System.Drawing.Point(59, 411)
        Me.YAxisTextBox.Name = "YAxisTextBox"
        Me.YAxisTextBox.ReadOnly = True
        Me.YAxisTextBox.Size = New System.Drawing.Size(125, 18)
        Me.YAxisTextBox.TabIndex = 109
        '
        'XAxisTextBox
        '
        Me.XAxisTextBox.Location = New System.Drawing.Point(59, 383)
        Me.XAxisTextBox.Name = "XAxisTextBox"
        Me.XAxisTextBox.ReadOnly = True
        Me.XAxisTextBox.Size = New System.Drawing.Size(125, 18)
        Me.XAxisTextBox.TabIndex = 107
        '
        'label6
        '
        Me.label6.Location = New System.Drawing.Point(14, 413)
        Me.label6.Name = "label6"
        Me.label6.Size = New System.Drawing.Size(56, 16)
        Me.label6.TabIndex = 108
        Me.label6.Text = "Eixo Y:"
        Me.label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'label5
        '
        Me.label5.Location = New System.Drawing.Point(13, 385)
        Me.label5.Name = "label5"
        Me.label5.Size = New System.Drawing.Size(56, 16)
        Me.label5.TabIndex = 106
        Me.label5.Text = "Eixo X:"
        Me.label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.ResetAxesButton)
        Me.GroupBox1.Controls.Add(Me.label4)
        Me.GroupBox1.Controls.Add(Me.NGroupBox1)
        Me.GroupBox1.Controls.Add(Me.YAxisTextBox)
        Me.GroupBox1.Controls.Add(Me.VerticalAxisSnapModeComboBox)
        Me.GroupBox1.Controls.Add(Me.chkShowScale)
        Me.GroupBox1.Controls.Add(Me.XAxisTextBox)
        Me.GroupBox1.Controls.Add(Me.label6)
        Me.GroupBox1.Controls.Add(Me.label3)
        Me.GroupBox1.Controls.Add(Me.label5)
        Me.GroupBox1.Controls.Add(Me.label7)
        Me.GroupBox1.Controls.Add(Me.HorizontalAxisSnapModeComboBox)
        Me.GroupBox1.Controls.Add(Me.InteractivityToolComboBox)
        Me.GroupBox1.Controls.Add(Me.label8)
        Me.GroupBox1.Controls.Add(Me.CursorPen)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Location = New System.Drawing.Point(716, 183)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(191, 439)
        Me.GroupBox1.TabIndex = 110
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Feramentas"
        '
        'ResetAxesButton
        '
        Me.ResetAxesButton.Location = New System.Drawing.Point(11, 54)
        Me.ResetAxesButton.Name = "ResetAxesButton"
        Me.ResetAxesButton.Size = New System.Drawing.Size(160, 23)
        Me.ResetAxesButton.TabIndex = 110
        Me.ResetAxesButton.Text = "Resetar eixos"
        '
        'label4
        '
        Me.label4.Location = New System.Drawing.Point(14, 361)
        Me.label4.Name = "label4"
        Me.label4.Size = New System.Drawing.Size(100, 16)
        Me.label4.TabIndex = 43
        Me.label4.Text = "Coordenadas:"
        '
        'NGroupBox1
        '
        Me.NGroupBox1.Controls.Add(Me.MouseMoveCheckBox)
        Me.NGroupBox1.Controls.Add(Me.MouseUpCheckBox)
        Me.NGroupBox1.Controls.Add(Me.MouseDownCheckBox)
        Me.NGroupBox1.ImageIndex = 0
        Me.NGroupBox1.Location = New System.Drawing.Point(8, 263)
        Me.NGroupBox1.Name = "NGroupBox1"
        Me.NGroupBox1.Size = New System.Drawing.Size(168, 87)
        Me.NGroupBox1.TabIndex = 42
        Me.NGroupBox1.TabStop = False
        Me.NGroupBox1.Text = "Sincronizado com:"
        '
        'MouseMoveCheckBox
        '
        Me.MouseMoveCheckBox.ButtonProperties.BorderOffset = 2
        Me.MouseMoveCheckBox.Location = New System.Drawing.Point(8, 67)
        Me.MouseMoveCheckBox.Name = "MouseMoveCheckBox"
        Me.MouseMoveCheckBox.Size = New System.Drawing.Size(104, 24)
        Me.MouseMoveCheckBox.TabIndex = 2
        Me.MouseMoveCheckBox.Text = "MouseMove"
        '
        'MouseUpCheckBox
        '
        Me.MouseUpCheckBox.ButtonProperties.BorderOffset = 2
        Me.MouseUpCheckBox.Location = New System.Drawing.Point(8, 45)
        Me.MouseUpCheckBox.Name = "MouseUpCheckBox"
        Me.MouseUpCheckBox.Size = New System.Drawing.Size(104, 24)
        Me.MouseUpCheckBox.TabIndex = 1
        Me.MouseUpCheckBox.Text = "Mouse Up"
        '
        'MouseDownCheckBox
        '
        Me.MouseDownCheckBox.ButtonProperties.BorderOffset = 2
        Me.MouseDownCheckBox.Location = New System.Drawing.Point(8, 25)
        Me.MouseDownCheckBox.Name = "MouseDownCheckBox"
        Me.MouseDownCheckBox.Size = New System.Drawing.Size(104, 24)
        Me.MouseDownCheckBox.TabIndex = 0
        Me.MouseDownCheckBox.Text = "Mouse down"
        '
        'VerticalAxisSnapModeComboBox
        '
        Me.VerticalAxisSnapModeComboBox.Location = New System.Drawing.Point(11, 236)
        Me.VerticalAxisSnapModeComboBox.Name = "VerticalAxisSnapModeComboBox"
        Me.VerticalAxisSnapModeComboBox.Size = New System.Drawing.Size(160, 21)
        Me.VerticalAxisSnapModeComboBox.TabIndex = 41
        '
        'label3
        '
        Me.label3.Location = New System.Drawing.Point(8, 212)
        Me.label3.Name = "label3"
        Me.label3.Size = New System.Drawing.Size(128, 21)
        Me.label3.TabIndex = 40
        Me.label3.Text = "Modo do eixo vertical:"
        Me.label3.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'label7
        '
        Me.label7.Location = New System.Drawing.Point(6, 166)
        Me.label7.Name = "label7"
        Me.label7.Size = New System.Drawing.Size(152, 19)
        Me.label7.TabIndex = 38
        Me.label7.Text = "Modo do eixo horizontal:"
        Me.label7.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'HorizontalAxisSnapModeComboBox
        '
        Me.HorizontalAxisSnapModeComboBox.Location = New System.Drawing.Point(11, 188)
        Me.HorizontalAxisSnapModeComboBox.Name = "HorizontalAxisSnapModeComboBox"
        Me.HorizontalAxisSnapModeComboBox.Size = New System.Drawing.Size(160, 21)
        Me.HorizontalAxisSnapModeComboBox.TabIndex = 39
        '
        'InteractivityToolComboBox
        '
        Me.InteractivityToolComboBox.Location = New System.Drawing.Point(11, 99)
        Me.InteractivityToolComboBox.Name = "InteractivityToolComboBox"
        Me.InteractivityToolComboBox.Size = New System.Drawing.Size(160, 21)
        Me.InteractivityToolComboBox.TabIndex = 33
        '
        'label8
        '
        Me.label8.Location = New System.Drawing.Point(8, 80)
        Me.label8.Name = "label8"
        Me.label8.Size = New System.Drawing.Size(144, 16)
        Me.label8.TabIndex = 32
        Me.label8.Text = "ferramenta de interatividade:"
        '
        'CursorPen
        '
        Me.CursorPen.Location = New System.Drawing.Point(11, 142)
        Me.CursorPen.Name = "CursorPen"
        Me.CursorPen.Size = New System.Drawing.Size(160, 21)
        Me.CursorPen.TabIndex = 37
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(8, 123)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(144, 16)
        Me.Label9.TabIndex = 36
        Me.Label9.Text = "Selecionar pena:"
        '
        'NButton1
        '
        Me.NButton1.Image = CType(resources.GetObject("NButton1.Image"), System.Drawing.Image)
        Me.NButton1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.NButton1.Location = New System.Drawing.Point(333, 532)
        Me.NButton1.Name = "NButton1"
        Me.NButton1.Size = New System.Drawing.Size(130, 23)
        Me.NButton1.TabIndex = 112
        Me.NButton1.Text = "Imprimir figura"
        '
        'cmdSaveChart
        '
        Me.cmdSaveChart.Image = CType(resources.GetObject("cmdSaveChart.Image"), System.Drawing.Image)
        Me.cmdSaveChart.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdSaveChart.Location = New System.Drawing.Point(200, 532)
        Me.cmdSaveChart.Name = "cmdSaveChart"
        Me.cmdSaveChart.Size = New System.Drawing.Size(122, 23)
        Me.cmdSaveChart.TabIndex = 111
        Me.cmdSaveChart.Text = "Salvar figura"
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.ChkCanal4)
        Me.GroupBox2.Controls.Add(Me.txtCanal4)
        Me.GroupBox2.Controls.Add(Me.ChkCanal3)
        Me.GroupBox2.Controls.Add(Me.txtCanal3)
        Me.GroupBox2.Controls.Add(Me.chkTemp)
        Me.GroupBox2.Controls.Add(Me.txtTemp)
        Me.GroupBox2.Controls.Add(Me.chkCanal2)
        Me.GroupBox2.Controls.Add(Me.txtCanal2)
        Me.GroupBox2.Controls.Add(Me.chkCanal0)
        Me.GroupBox2.Controls.Add(Me.txtCanal0)
        Me.GroupBox2.Controls.Add(Me.chkCanal1)
        Me.GroupBox2.Controls.Add(Me.txtCanal1)
        Me.GroupBox2.Location = New System.Drawing.Point(717, 3)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(191, 165)
        Me.GroupBox2.TabIndex = 111
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Último valor registrado"
        '
        'ChkCanal4
        '
        Me.ChkCanal4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ChkCanal4.AutoSize = True
        Me.ChkCanal4.Checked = True
        Me.ChkCanal4.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkCanal4.Location = New System.Drawing.Point(17, 112)
        Me.ChkCanal4.Name = "ChkCanal4"
        Me.ChkCanal4.Size = New System.Drawing.Size(62, 17)
        Me.ChkCanal4.TabIndex = 117
        Me.ChkCanal4.Text = "Canal 4"
        Me.ChkCanal4.UseVisualStyleBackColor = True
        '
        'txtCanal4
        '
        Me.txtCanal4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCanal4.Location = New System.Drawing.Point(87, 108)
        Me.txtCanal4.Name = "txtCanal4"
        Me.txtCanal4.ReadOnly = True
        Me.txtCanal4.Size = New System.Drawing.Size(64, 20)
        Me.txtCanal4.TabIndex = 116
        '
        'ChkCanal3
        '
        Me.ChkCanal3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ChkCanal3.AutoSize = True
        Me.ChkCanal3.Checked = True
        Me.ChkCanal3.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkCanal3.Location = New System.Drawing.Point(17, 88)
        Me.ChkCanal3.Name = "ChkCanal3"
        Me.ChkCanal3.Size = New System.Drawing.Size(62, 17)
        Me.ChkCanal3.TabIndex = 115
        Me.ChkCanal3.Text = "Canal 3"
        Me.ChkCanal3.UseVisualStyleBackColor = True
        '
        'txtCanal3
        '
        Me.txtCanal3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCanal3.Location = New System.Drawing.Point(87, 85)
        Me.txtCanal3.Name = "txtCanal3"
        Me.txtCanal3.ReadOnly = True
        Me.txtCanal3.Size = New System.Drawing.Size(64, 20)
        Me.txtCanal3.TabIndex = 114
        '
        'chkTemp
        '
        Me.chkTemp.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkTemp.AutoSize = True
        Me.chkTemp.Checked = True
        Me.chkTemp.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkTemp.Location = New System.Drawing.Point(17, 136)
        Me.chkTemp.Name = "chkTemp"
        Me.chkTemp.Size = New System.Drawing.Size(53, 17)
        Me.chkTemp.TabIndex = 111
        Me.chkTemp.Text = "Temp"
        Me.chkTemp.UseVisualStyleBackColor = True
        '
        'txtTemp
        '
        Me.txtTemp.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTemp.Location = New System.Drawing.Point(87, 134)
        Me.txtTemp.Name = "txtTemp"
        Me.txtTemp.ReadOnly = True
        Me.txtTemp.Size = New System.Drawing.Size(64, 20)
        Me.txtTemp.TabIndex = 110
        '
        'chkCanal2
        '
        Me.chkCanal2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkCanal2.AutoSize = True
        Me.chkCanal2.Checked = True
        Me.chkCanal2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCanal2.Location = New System.Drawing.Point(17, 65)
        Me.chkCanal2.Name = "chkCanal2"
        Me.chkCanal2.Size = New System.Drawing.Size(62, 17)
        Me.chkCanal2.TabIndex = 113
        Me.chkCanal2.Text = "Canal 2"
        Me.chkCanal2.UseVisualStyleBackColor = True
        '
        'txtCanal2
        '
        Me.txtCanal2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCanal2.Location = New System.Drawing.Point(87, 62)
        Me.txtCanal2.Name = "txtCanal2"
        Me.txtCanal2.ReadOnly = True
        Me.txtCanal2.Size = New System.Drawing.Size(64, 20)
        Me.txtCanal2.TabIndex = 112
        '
        'txtAxisX
        '
        Me.txtAxisX.Location = New System.Drawing.Point(245, 571)
        Me.txtAxisX.Name = "txtAxisX"
        Me.txtAxisX.ReadOnly = True
        Me.txtAxisX.Size = New System.Drawing.Size(135, 18)
        Me.txtAxisX.TabIndex = 109
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(199, 569)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 19)
        Me.Label1.TabIndex = 108
        Me.Label1.Text = "Eixo X:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmWTC211_Chart
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(912, 610)
        Me.Controls.Add(Me.NButton1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.txtAxisX)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmdSaveChart)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.nUDDias)
        Me.Controls.Add(Me.nUDHoras)
        Me.Controls.Add(Me.nUDMinutos)
        Me.Controls.Add(Me.optDias)
        Me.Controls.Add(Me.optHoras)
        Me.Controls.Add(Me.optMinutos)
        Me.Controls.Add(Me.cmdHistorico)
        Me.Controls.Add(Me.cmdParar)
        Me.Controls.Add(Me.cmdIniciar)
        Me.Controls.Add(Me.lblDuracao)
        Me.Controls.Add(Me.lblTimeInicial)
        Me.Controls.Add(Me.lblTimeFinal)
        Me.Controls.Add(Me.dtpDataFinal)
        Me.Controls.Add(Me.MaskedTextBox1)
        Me.Controls.Add(Me.dtpDataInicial)
        Me.Controls.Add(Me.dtpTimeFinal)
        Me.Controls.Add(Me.dtpTimeInicial)
        Me.Controls.Add(Me.chartControl)
        Me.Name = "frmWTC211_Chart"
        Me.Text = "WTC211 - Trend"
        CType(Me.nUDMinutos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUDHoras, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUDDias, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.NGroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
