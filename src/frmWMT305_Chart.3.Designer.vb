Partial Class frmWMT305_Chart
    Inherits System.Windows.Forms.Form

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmWMT305_Chart))
        Me.dtpDataInicial = New System.Windows.Forms.DateTimePicker
        Me.dtpTimeInicial = New System.Windows.Forms.DateTimePicker
        Me.dtpTimeFinal = New System.Windows.Forms.DateTimePicker
        Me.dtpDataFinal = New System.Windows.Forms.DateTimePicker
        Me.lblTimeInicial = New System.Windows.Forms.Label
        Me.lblTimeFinal = New System.Windows.Forms.Label
        Me.MaskedTextBox1 = New System.Windows.Forms.MaskedTextBox
        Me.lblDuracao = New System.Windows.Forms.Label
        Me.cmdHistorico = New System.Windows.Forms.Button
        Me.cmdParar = New System.Windows.Forms.Button
        Me.cmdIniciar = New System.Windows.Forms.Button
        Me.optMinutos = New System.Windows.Forms.RadioButton
        Me.optHoras = New System.Windows.Forms.RadioButton
        Me.optDias = New System.Windows.Forms.RadioButton
        Me.nUDMinutos = New System.Windows.Forms.NumericUpDown
        Me.nUDHoras = New System.Windows.Forms.NumericUpDown
        Me.nUDDias = New System.Windows.Forms.NumericUpDown
        Me.chkShowScale = New System.Windows.Forms.CheckBox
        Me.YAxisTextBox = New Nevron.UI.WinForm.Controls.NTextBox
        Me.XAxisTextBox = New Nevron.UI.WinForm.Controls.NTextBox
        Me.lblEixoY = New System.Windows.Forms.Label
        Me.lblEixoX = New System.Windows.Forms.Label
        Me.gbTools = New System.Windows.Forms.GroupBox
        Me.ResetAxesButton = New Nevron.UI.WinForm.Controls.NButton
        Me.gbSyncMouseEvent = New Nevron.UI.WinForm.Controls.NGroupBox
        Me.MouseMoveCheckBox = New Nevron.UI.WinForm.Controls.NCheckBox
        Me.MouseUpCheckBox = New Nevron.UI.WinForm.Controls.NCheckBox
        Me.MouseDownCheckBox = New Nevron.UI.WinForm.Controls.NCheckBox
        Me.VerticalAxisSnapModeComboBox = New Nevron.UI.WinForm.Controls.NComboBox
        Me.lblModoEixoVert = New System.Windows.Forms.Label
        Me.lblModoEixoHoriz = New System.Windows.Forms.Label
        Me.HorizontalAxisSnapModeComboBox = New Nevron.UI.WinForm.Controls.NComboBox
        Me.InteractivityToolComboBox = New Nevron.UI.WinForm.Controls.NComboBox
        Me.lblInteratividade = New System.Windows.Forms.Label
        Me.CursorPen = New Nevron.UI.WinForm.Controls.NComboBox
        Me.lblSelecPen = New System.Windows.Forms.Label
        Me.cmdImprimir = New Nevron.UI.WinForm.Controls.NButton
        Me.cmdSaveChart = New Nevron.UI.WinForm.Controls.NButton
        Me.gbPenas = New System.Windows.Forms.GroupBox
        Me.chkMTempInterna = New System.Windows.Forms.CheckBox
        Me.txtTempInterna = New System.Windows.Forms.TextBox
        Me.chkCanalATEN = New System.Windows.Forms.CheckBox
        Me.txtAxisX = New Nevron.UI.WinForm.Controls.NTextBox
        Me.txtCanalATEN = New System.Windows.Forms.TextBox
        Me.lblEixoXPen = New System.Windows.Forms.Label
        Me.chkSaidaAnalog = New System.Windows.Forms.CheckBox
        Me.chkTempAmostra = New System.Windows.Forms.CheckBox
        Me.chkCanalBRIX = New System.Windows.Forms.CheckBox
        Me.chkCanalDEFA = New System.Windows.Forms.CheckBox
        Me.txtCanalDEFA = New System.Windows.Forms.TextBox
        Me.txtBRIX = New System.Windows.Forms.TextBox
        Me.txtSaidaAnalog = New System.Windows.Forms.TextBox
        Me.txtTempAmostra = New System.Windows.Forms.TextBox
        Me.chartControl = New Nevron.Chart.WinForm.NChartControl
        Me.cmdPausarTrend = New System.Windows.Forms.Button
        CType(Me.nUDMinutos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUDHoras, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUDDias, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbTools.SuspendLayout()
        Me.gbSyncMouseEvent.SuspendLayout()
        Me.gbPenas.SuspendLayout()
        Me.SuspendLayout()
        '
        'dtpDataInicial
        '
        Me.dtpDataInicial.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dtpDataInicial.Enabled = False
        Me.dtpDataInicial.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDataInicial.Location = New System.Drawing.Point(142, 484)
        Me.dtpDataInicial.Name = "dtpDataInicial"
        Me.dtpDataInicial.Size = New System.Drawing.Size(88, 20)
        Me.dtpDataInicial.TabIndex = 16
        '
        'dtpTimeInicial
        '
        Me.dtpTimeInicial.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dtpTimeInicial.Enabled = False
        Me.dtpTimeInicial.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.dtpTimeInicial.Location = New System.Drawing.Point(236, 484)
        Me.dtpTimeInicial.Name = "dtpTimeInicial"
        Me.dtpTimeInicial.ShowUpDown = True
        Me.dtpTimeInicial.Size = New System.Drawing.Size(88, 20)
        Me.dtpTimeInicial.TabIndex = 17
        '
        'dtpTimeFinal
        '
        Me.dtpTimeFinal.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dtpTimeFinal.Enabled = False
        Me.dtpTimeFinal.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.dtpTimeFinal.Location = New System.Drawing.Point(472, 484)
        Me.dtpTimeFinal.Name = "dtpTimeFinal"
        Me.dtpTimeFinal.ShowUpDown = True
        Me.dtpTimeFinal.Size = New System.Drawing.Size(88, 20)
        Me.dtpTimeFinal.TabIndex = 19
        '
        'dtpDataFinal
        '
        Me.dtpDataFinal.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dtpDataFinal.Enabled = False
        Me.dtpDataFinal.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDataFinal.Location = New System.Drawing.Point(566, 484)
        Me.dtpDataFinal.Name = "dtpDataFinal"
        Me.dtpDataFinal.Size = New System.Drawing.Size(88, 20)
        Me.dtpDataFinal.TabIndex = 18
        '
        'lblTimeInicial
        '
        Me.lblTimeInicial.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblTimeInicial.AutoSize = True
        Me.lblTimeInicial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTimeInicial.Location = New System.Drawing.Point(7, 450)
        Me.lblTimeInicial.Name = "lblTimeInicial"
        Me.lblTimeInicial.Size = New System.Drawing.Size(57, 13)
        Me.lblTimeInicial.TabIndex = 20
        Me.lblTimeInicial.Text = "10:24:02"
        '
        'lblTimeFinal
        '
        Me.lblTimeFinal.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblTimeFinal.AutoSize = True
        Me.lblTimeFinal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTimeFinal.Location = New System.Drawing.Point(597, 450)
        Me.lblTimeFinal.Name = "lblTimeFinal"
        Me.lblTimeFinal.Size = New System.Drawing.Size(57, 13)
        Me.lblTimeFinal.TabIndex = 21
        Me.lblTimeFinal.Text = "10:34:02"
        '
        'MaskedTextBox1
        '
        Me.MaskedTextBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.MaskedTextBox1.Enabled = False
        Me.MaskedTextBox1.Location = New System.Drawing.Point(395, 485)
        Me.MaskedTextBox1.Mask = "00:00"
        Me.MaskedTextBox1.Name = "MaskedTextBox1"
        Me.MaskedTextBox1.Size = New System.Drawing.Size(62, 20)
        Me.MaskedTextBox1.TabIndex = 22
        Me.MaskedTextBox1.ValidatingType = GetType(Date)
        '
        'lblDuracao
        '
        Me.lblDuracao.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblDuracao.AutoSize = True
        Me.lblDuracao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDuracao.Location = New System.Drawing.Point(330, 488)
        Me.lblDuracao.Name = "lblDuracao"
        Me.lblDuracao.Size = New System.Drawing.Size(59, 13)
        Me.lblDuracao.TabIndex = 23
        Me.lblDuracao.Text = "Duração:"
        '
        'cmdHistorico
        '
        Me.cmdHistorico.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdHistorico.Location = New System.Drawing.Point(593, 531)
        Me.cmdHistorico.Name = "cmdHistorico"
        Me.cmdHistorico.Size = New System.Drawing.Size(62, 27)
        Me.cmdHistorico.TabIndex = 37
        Me.cmdHistorico.Text = "Histórico"
        Me.cmdHistorico.UseVisualStyleBackColor = True
        '
        'cmdParar
        '
        Me.cmdParar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdParar.Location = New System.Drawing.Point(455, 531)
        Me.cmdParar.Name = "cmdParar"
        Me.cmdParar.Size = New System.Drawing.Size(62, 27)
        Me.cmdParar.TabIndex = 36
        Me.cmdParar.Text = "Parar"
        Me.cmdParar.UseVisualStyleBackColor = True
        '
        'cmdIniciar
        '
        Me.cmdIniciar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdIniciar.Location = New System.Drawing.Point(386, 531)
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
        Me.optMinutos.Location = New System.Drawing.Point(11, 482)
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
        Me.optHoras.Location = New System.Drawing.Point(11, 510)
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
        Me.optDias.Location = New System.Drawing.Point(11, 540)
        Me.optDias.Name = "optDias"
        Me.optDias.Size = New System.Drawing.Size(46, 17)
        Me.optDias.TabIndex = 40
        Me.optDias.Text = "Dias"
        Me.optDias.UseVisualStyleBackColor = True
        '
        'nUDMinutos
        '
        Me.nUDMinutos.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.nUDMinutos.Location = New System.Drawing.Point(79, 484)
        Me.nUDMinutos.Name = "nUDMinutos"
        Me.nUDMinutos.Size = New System.Drawing.Size(54, 20)
        Me.nUDMinutos.TabIndex = 41
        Me.nUDMinutos.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'nUDHoras
        '
        Me.nUDHoras.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.nUDHoras.Location = New System.Drawing.Point(79, 511)
        Me.nUDHoras.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nUDHoras.Name = "nUDHoras"
        Me.nUDHoras.Size = New System.Drawing.Size(54, 20)
        Me.nUDHoras.TabIndex = 42
        Me.nUDHoras.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nUDDias
        '
        Me.nUDDias.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.nUDDias.Location = New System.Drawing.Point(79, 537)
        Me.nUDDias.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nUDDias.Name = "nUDDias"
        Me.nUDDias.Size = New System.Drawing.Size(54, 20)
        Me.nUDDias.TabIndex = 43
        Me.nUDDias.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'chkShowScale
        '
        Me.chkShowScale.AutoSize = True
        Me.chkShowScale.Location = New System.Drawing.Point(16, 20)
        Me.chkShowScale.Name = "chkShowScale"
        Me.chkShowScale.Size = New System.Drawing.Size(101, 17)
        Me.chkShowScale.TabIndex = 71
        Me.chkShowScale.Text = "Mostrar Escalas"
        Me.chkShowScale.UseVisualStyleBackColor = True
        '
        'YAxisTextBox
        '
        Me.YAxisTextBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.YAxisTextBox.Location = New System.Drawing.Point(411, 445)
        Me.YAxisTextBox.Name = "YAxisTextBox"
        Me.YAxisTextBox.ReadOnly = True
        Me.YAxisTextBox.Size = New System.Drawing.Size(81, 18)
        Me.YAxisTextBox.TabIndex = 109
        '
        'XAxisTextBox
        '
        Me.XAxisTextBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.XAxisTextBox.Location = New System.Drawing.Point(202, 445)
        Me.XAxisTextBox.Name = "XAxisTextBox"
        Me.XAxisTextBox.ReadOnly = True
        Me.XAxisTextBox.Size = New System.Drawing.Size(158, 18)
        Me.XAxisTextBox.TabIndex = 107
        '
        'lblEixoY
        '
        Me.lblEixoY.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblEixoY.Location = New System.Drawing.Point(366, 447)
        Me.lblEixoY.Name = "lblEixoY"
        Me.lblEixoY.Size = New System.Drawing.Size(55, 16)
        Me.lblEixoY.TabIndex = 108
        Me.lblEixoY.Text = "Eixo Y:"
        Me.lblEixoY.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblEixoX
        '
        Me.lblEixoX.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblEixoX.Location = New System.Drawing.Point(156, 447)
        Me.lblEixoX.Name = "lblEixoX"
        Me.lblEixoX.Size = New System.Drawing.Size(40, 16)
        Me.lblEixoX.TabIndex = 106
        Me.lblEixoX.Text = "Eixo X:"
        Me.lblEixoX.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'gbTools
        '
        Me.gbTools.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbTools.Controls.Add(Me.ResetAxesButton)
        Me.gbTools.Controls.Add(Me.gbSyncMouseEvent)
        Me.gbTools.Controls.Add(Me.VerticalAxisSnapModeComboBox)
        Me.gbTools.Controls.Add(Me.chkShowScale)
        Me.gbTools.Controls.Add(Me.lblModoEixoVert)
        Me.gbTools.Controls.Add(Me.lblModoEixoHoriz)
        Me.gbTools.Controls.Add(Me.HorizontalAxisSnapModeComboBox)
        Me.gbTools.Controls.Add(Me.InteractivityToolComboBox)
        Me.gbTools.Controls.Add(Me.lblInteratividade)
        Me.gbTools.Controls.Add(Me.CursorPen)
        Me.gbTools.Controls.Add(Me.lblSelecPen)
        Me.gbTools.Location = New System.Drawing.Point(661, 253)
        Me.gbTools.Name = "gbTools"
        Me.gbTools.Size = New System.Drawing.Size(173, 339)
        Me.gbTools.TabIndex = 110
        Me.gbTools.TabStop = False
        Me.gbTools.Text = "Ferramentas"
        '
        'ResetAxesButton
        '
        Me.ResetAxesButton.Location = New System.Drawing.Point(17, 45)
        Me.ResetAxesButton.Name = "ResetAxesButton"
        Me.ResetAxesButton.Size = New System.Drawing.Size(115, 23)
        Me.ResetAxesButton.TabIndex = 110
        Me.ResetAxesButton.Text = "Resetar eixos"
        '
        'gbSyncMouseEvent
        '
        Me.gbSyncMouseEvent.Controls.Add(Me.MouseMoveCheckBox)
        Me.gbSyncMouseEvent.Controls.Add(Me.MouseUpCheckBox)
        Me.gbSyncMouseEvent.Controls.Add(Me.MouseDownCheckBox)
        Me.gbSyncMouseEvent.ImageIndex = 0
        Me.gbSyncMouseEvent.Location = New System.Drawing.Point(14, 254)
        Me.gbSyncMouseEvent.Name = "gbSyncMouseEvent"
        Me.gbSyncMouseEvent.Size = New System.Drawing.Size(118, 79)
        Me.gbSyncMouseEvent.TabIndex = 42
        Me.gbSyncMouseEvent.TabStop = False
        Me.gbSyncMouseEvent.Text = "Sincronizado com:"
        '
        'MouseMoveCheckBox
        '
        Me.MouseMoveCheckBox.ButtonProperties.BorderOffset = 2
        Me.MouseMoveCheckBox.Location = New System.Drawing.Point(8, 57)
        Me.MouseMoveCheckBox.Name = "MouseMoveCheckBox"
        Me.MouseMoveCheckBox.Size = New System.Drawing.Size(104, 24)
        Me.MouseMoveCheckBox.TabIndex = 2
        Me.MouseMoveCheckBox.Text = "MouseMove"
        '
        'MouseUpCheckBox
        '
        Me.MouseUpCheckBox.ButtonProperties.BorderOffset = 2
        Me.MouseUpCheckBox.Location = New System.Drawing.Point(8, 35)
        Me.MouseUpCheckBox.Name = "MouseUpCheckBox"
        Me.MouseUpCheckBox.Size = New System.Drawing.Size(104, 24)
        Me.MouseUpCheckBox.TabIndex = 1
        Me.MouseUpCheckBox.Text = "Mouse Up"
        '
        'MouseDownCheckBox
        '
        Me.MouseDownCheckBox.ButtonProperties.BorderOffset = 2
        Me.MouseDownCheckBox.Location = New System.Drawing.Point(8, 15)
        Me.MouseDownCheckBox.Name = "MouseDownCheckBox"
        Me.MouseDownCheckBox.Size = New System.Drawing.Size(104, 24)
        Me.MouseDownCheckBox.TabIndex = 0
        Me.MouseDownCheckBox.Text = "Mouse down"
        '
        'VerticalAxisSnapModeComboBox
        '
        Me.VerticalAxisSnapModeComboBox.Location = New System.Drawing.Point(17, 228)
        Me.VerticalAxisSnapModeComboBox.Name = "VerticalAxisSnapModeComboBox"
        Me.VerticalAxisSnapModeComboBox.Size = New System.Drawing.Size(115, 21)
        Me.VerticalAxisSnapModeComboBox.TabIndex = 41
        '
        'lblModoEixoVert
        '
        Me.lblModoEixoVert.Location = New System.Drawing.Point(17, 204)
        Me.lblModoEixoVert.Name = "lblModoEixoVert"
        Me.lblModoEixoVert.Size = New System.Drawing.Size(143, 21)
        Me.lblModoEixoVert.TabIndex = 40
        Me.lblModoEixoVert.Text = "Modo do eixo vertical:"
        Me.lblModoEixoVert.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'lblModoEixoHoriz
        '
        Me.lblModoEixoHoriz.Location = New System.Drawing.Point(17, 155)
        Me.lblModoEixoHoriz.Name = "lblModoEixoHoriz"
        Me.lblModoEixoHoriz.Size = New System.Drawing.Size(148, 19)
        Me.lblModoEixoHoriz.TabIndex = 38
        Me.lblModoEixoHoriz.Text = "Modo do eixo horizontal:"
        Me.lblModoEixoHoriz.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'HorizontalAxisSnapModeComboBox
        '
        Me.HorizontalAxisSnapModeComboBox.Location = New System.Drawing.Point(17, 180)
        Me.HorizontalAxisSnapModeComboBox.Name = "HorizontalAxisSnapModeComboBox"
        Me.HorizontalAxisSnapModeComboBox.Size = New System.Drawing.Size(115, 21)
        Me.HorizontalAxisSnapModeComboBox.TabIndex = 39
        '
        'InteractivityToolComboBox
        '
        Me.InteractivityToolComboBox.Location = New System.Drawing.Point(17, 91)
        Me.InteractivityToolComboBox.Name = "InteractivityToolComboBox"
        Me.InteractivityToolComboBox.Size = New System.Drawing.Size(115, 21)
        Me.InteractivityToolComboBox.TabIndex = 33
        '
        'lblInteratividade
        '
        Me.lblInteratividade.Location = New System.Drawing.Point(17, 72)
        Me.lblInteratividade.Name = "lblInteratividade"
        Me.lblInteratividade.Size = New System.Drawing.Size(143, 16)
        Me.lblInteratividade.TabIndex = 32
        Me.lblInteratividade.Text = "Interatividade:"
        '
        'CursorPen
        '
        Me.CursorPen.Location = New System.Drawing.Point(17, 133)
        Me.CursorPen.Name = "CursorPen"
        Me.CursorPen.Size = New System.Drawing.Size(115, 21)
        Me.CursorPen.TabIndex = 37
        '
        'lblSelecPen
        '
        Me.lblSelecPen.Location = New System.Drawing.Point(17, 118)
        Me.lblSelecPen.Name = "lblSelecPen"
        Me.lblSelecPen.Size = New System.Drawing.Size(99, 16)
        Me.lblSelecPen.TabIndex = 36
        Me.lblSelecPen.Text = "Selecionar pena:"
        '
        'cmdImprimir
        '
        Me.cmdImprimir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdImprimir.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdImprimir.Location = New System.Drawing.Point(266, 532)
        Me.cmdImprimir.Name = "cmdImprimir"
        Me.cmdImprimir.Size = New System.Drawing.Size(114, 26)
        Me.cmdImprimir.TabIndex = 112
        Me.cmdImprimir.Text = "Imprimir figura"
        '
        'cmdSaveChart
        '
        Me.cmdSaveChart.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdSaveChart.Image = CType(resources.GetObject("cmdSaveChart.Image"), System.Drawing.Image)
        Me.cmdSaveChart.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdSaveChart.Location = New System.Drawing.Point(143, 532)
        Me.cmdSaveChart.Name = "cmdSaveChart"
        Me.cmdSaveChart.Size = New System.Drawing.Size(114, 26)
        Me.cmdSaveChart.TabIndex = 111
        Me.cmdSaveChart.Text = "Salvar figura"
        '
        'gbPenas
        '
        Me.gbPenas.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbPenas.Controls.Add(Me.chkMTempInterna)
        Me.gbPenas.Controls.Add(Me.txtTempInterna)
        Me.gbPenas.Controls.Add(Me.chkCanalATEN)
        Me.gbPenas.Controls.Add(Me.txtAxisX)
        Me.gbPenas.Controls.Add(Me.txtCanalATEN)
        Me.gbPenas.Controls.Add(Me.lblEixoXPen)
        Me.gbPenas.Controls.Add(Me.chkSaidaAnalog)
        Me.gbPenas.Controls.Add(Me.chkTempAmostra)
        Me.gbPenas.Controls.Add(Me.chkCanalBRIX)
        Me.gbPenas.Controls.Add(Me.chkCanalDEFA)
        Me.gbPenas.Controls.Add(Me.txtCanalDEFA)
        Me.gbPenas.Controls.Add(Me.txtBRIX)
        Me.gbPenas.Controls.Add(Me.txtSaidaAnalog)
        Me.gbPenas.Controls.Add(Me.txtTempAmostra)
        Me.gbPenas.Location = New System.Drawing.Point(659, 0)
        Me.gbPenas.Name = "gbPenas"
        Me.gbPenas.Size = New System.Drawing.Size(173, 247)
        Me.gbPenas.TabIndex = 111
        Me.gbPenas.TabStop = False
        Me.gbPenas.Text = "Último valor registrado"
        '
        'chkMTempInterna
        '
        Me.chkMTempInterna.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkMTempInterna.AutoSize = True
        Me.chkMTempInterna.Checked = True
        Me.chkMTempInterna.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkMTempInterna.Location = New System.Drawing.Point(6, 119)
        Me.chkMTempInterna.Name = "chkMTempInterna"
        Me.chkMTempInterna.Size = New System.Drawing.Size(89, 17)
        Me.chkMTempInterna.TabIndex = 137
        Me.chkMTempInterna.Text = "Temp Interna"
        Me.chkMTempInterna.UseVisualStyleBackColor = True
        '
        'txtTempInterna
        '
        Me.txtTempInterna.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTempInterna.Location = New System.Drawing.Point(102, 116)
        Me.txtTempInterna.Name = "txtTempInterna"
        Me.txtTempInterna.ReadOnly = True
        Me.txtTempInterna.Size = New System.Drawing.Size(67, 20)
        Me.txtTempInterna.TabIndex = 136
        '
        'chkCanalATEN
        '
        Me.chkCanalATEN.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkCanalATEN.AutoSize = True
        Me.chkCanalATEN.Checked = True
        Me.chkCanalATEN.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCanalATEN.Location = New System.Drawing.Point(6, 67)
        Me.chkCanalATEN.Name = "chkCanalATEN"
        Me.chkCanalATEN.Size = New System.Drawing.Size(92, 17)
        Me.chkCanalATEN.TabIndex = 133
        Me.chkCanalATEN.Text = "ATENUAÇÃO"
        Me.chkCanalATEN.UseVisualStyleBackColor = True
        '
        'txtAxisX
        '
        Me.txtAxisX.Location = New System.Drawing.Point(57, 192)
        Me.txtAxisX.Name = "txtAxisX"
        Me.txtAxisX.ReadOnly = True
        Me.txtAxisX.Size = New System.Drawing.Size(110, 18)
        Me.txtAxisX.TabIndex = 109
        '
        'txtCanalATEN
        '
        Me.txtCanalATEN.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCanalATEN.Location = New System.Drawing.Point(102, 65)
        Me.txtCanalATEN.Name = "txtCanalATEN"
        Me.txtCanalATEN.ReadOnly = True
        Me.txtCanalATEN.Size = New System.Drawing.Size(67, 20)
        Me.txtCanalATEN.TabIndex = 132
        '
        'lblEixoXPen
        '
        Me.lblEixoXPen.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblEixoXPen.Location = New System.Drawing.Point(6, 191)
        Me.lblEixoXPen.Name = "lblEixoXPen"
        Me.lblEixoXPen.Size = New System.Drawing.Size(40, 19)
        Me.lblEixoXPen.TabIndex = 108
        Me.lblEixoXPen.Text = "Eixo X:"
        Me.lblEixoXPen.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkSaidaAnalog
        '
        Me.chkSaidaAnalog.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkSaidaAnalog.AutoSize = True
        Me.chkSaidaAnalog.Checked = True
        Me.chkSaidaAnalog.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSaidaAnalog.Location = New System.Drawing.Point(6, 144)
        Me.chkSaidaAnalog.Name = "chkSaidaAnalog"
        Me.chkSaidaAnalog.Size = New System.Drawing.Size(69, 17)
        Me.chkSaidaAnalog.TabIndex = 130
        Me.chkSaidaAnalog.Text = "S Analog"
        Me.chkSaidaAnalog.UseVisualStyleBackColor = True
        '
        'chkTempAmostra
        '
        Me.chkTempAmostra.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkTempAmostra.AutoSize = True
        Me.chkTempAmostra.Checked = True
        Me.chkTempAmostra.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkTempAmostra.Location = New System.Drawing.Point(6, 94)
        Me.chkTempAmostra.Name = "chkTempAmostra"
        Me.chkTempAmostra.Size = New System.Drawing.Size(94, 17)
        Me.chkTempAmostra.TabIndex = 129
        Me.chkTempAmostra.Text = "Temp Amostra"
        Me.chkTempAmostra.UseVisualStyleBackColor = True
        '
        'chkCanalBRIX
        '
        Me.chkCanalBRIX.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkCanalBRIX.AutoSize = True
        Me.chkCanalBRIX.Checked = True
        Me.chkCanalBRIX.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCanalBRIX.Location = New System.Drawing.Point(6, 17)
        Me.chkCanalBRIX.Name = "chkCanalBRIX"
        Me.chkCanalBRIX.Size = New System.Drawing.Size(51, 17)
        Me.chkCanalBRIX.TabIndex = 128
        Me.chkCanalBRIX.Text = "BRIX"
        Me.chkCanalBRIX.UseVisualStyleBackColor = True
        '
        'chkCanalDEFA
        '
        Me.chkCanalDEFA.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkCanalDEFA.AutoSize = True
        Me.chkCanalDEFA.Checked = True
        Me.chkCanalDEFA.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCanalDEFA.Location = New System.Drawing.Point(6, 43)
        Me.chkCanalDEFA.Name = "chkCanalDEFA"
        Me.chkCanalDEFA.Size = New System.Drawing.Size(92, 17)
        Me.chkCanalDEFA.TabIndex = 127
        Me.chkCanalDEFA.Text = "DEFASAGEM"
        Me.chkCanalDEFA.UseVisualStyleBackColor = True
        '
        'txtCanalDEFA
        '
        Me.txtCanalDEFA.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCanalDEFA.Location = New System.Drawing.Point(102, 40)
        Me.txtCanalDEFA.Name = "txtCanalDEFA"
        Me.txtCanalDEFA.ReadOnly = True
        Me.txtCanalDEFA.Size = New System.Drawing.Size(67, 20)
        Me.txtCanalDEFA.TabIndex = 122
        '
        'txtBRIX
        '
        Me.txtBRIX.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtBRIX.Location = New System.Drawing.Point(102, 14)
        Me.txtBRIX.Name = "txtBRIX"
        Me.txtBRIX.ReadOnly = True
        Me.txtBRIX.Size = New System.Drawing.Size(67, 20)
        Me.txtBRIX.TabIndex = 123
        '
        'txtSaidaAnalog
        '
        Me.txtSaidaAnalog.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSaidaAnalog.Location = New System.Drawing.Point(102, 141)
        Me.txtSaidaAnalog.Name = "txtSaidaAnalog"
        Me.txtSaidaAnalog.ReadOnly = True
        Me.txtSaidaAnalog.Size = New System.Drawing.Size(67, 20)
        Me.txtSaidaAnalog.TabIndex = 125
        '
        'txtTempAmostra
        '
        Me.txtTempAmostra.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTempAmostra.Location = New System.Drawing.Point(102, 91)
        Me.txtTempAmostra.Name = "txtTempAmostra"
        Me.txtTempAmostra.ReadOnly = True
        Me.txtTempAmostra.Size = New System.Drawing.Size(67, 20)
        Me.txtTempAmostra.TabIndex = 124
        '
        'chartControl
        '
        Me.chartControl.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chartControl.AutoRefresh = False
        Me.chartControl.BackColor = System.Drawing.SystemColors.Control
        Me.chartControl.InputKeys = New System.Windows.Forms.Keys(-1) {}
        Me.chartControl.Location = New System.Drawing.Point(6, 6)
        Me.chartControl.Name = "chartControl"
        Me.chartControl.Size = New System.Drawing.Size(647, 424)
        Me.chartControl.State = CType(resources.GetObject("chartControl.State"), Nevron.Chart.WinForm.NState)
        Me.chartControl.TabIndex = 113
        Me.chartControl.Text = "NChartControl1"
        '
        'cmdPausarTrend
        '
        Me.cmdPausarTrend.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdPausarTrend.Location = New System.Drawing.Point(524, 531)
        Me.cmdPausarTrend.Name = "cmdPausarTrend"
        Me.cmdPausarTrend.Size = New System.Drawing.Size(62, 27)
        Me.cmdPausarTrend.TabIndex = 115
        Me.cmdPausarTrend.Tag = "Pausar"
        Me.cmdPausarTrend.Text = "Pausar"
        Me.cmdPausarTrend.UseVisualStyleBackColor = True
        '
        'frmWMT305_Chart
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(841, 595)
        Me.Controls.Add(Me.cmdPausarTrend)
        Me.Controls.Add(Me.chartControl)
        Me.Controls.Add(Me.cmdImprimir)
        Me.Controls.Add(Me.cmdSaveChart)
        Me.Controls.Add(Me.YAxisTextBox)
        Me.Controls.Add(Me.gbPenas)
        Me.Controls.Add(Me.gbTools)
        Me.Controls.Add(Me.nUDDias)
        Me.Controls.Add(Me.XAxisTextBox)
        Me.Controls.Add(Me.lblEixoY)
        Me.Controls.Add(Me.nUDHoras)
        Me.Controls.Add(Me.nUDMinutos)
        Me.Controls.Add(Me.lblEixoX)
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
        Me.Name = "frmWMT305_Chart"
        Me.Text = "WMT305 - Trend"
        CType(Me.nUDMinutos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUDHoras, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUDDias, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbTools.ResumeLayout(False)
        Me.gbTools.PerformLayout()
        Me.gbSyncMouseEvent.ResumeLayout(False)
        Me.gbPenas.ResumeLayout(False)
        Me.gbPenas.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
