Partial Class frmWBT306_Chart_Log
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As ComponentModel.ComponentResourceManager = New ComponentModel.ComponentResourceManager(GetType(frmWBT306_Chart_Log))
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
        Me.chkPol = New System.Windows.Forms.CheckBox
        Me.txtPol = New System.Windows.Forms.TextBox
        Me.chkTAMB = New System.Windows.Forms.CheckBox
        Me.txtTAMB = New System.Windows.Forms.TextBox
        Me.chkCanalRS = New System.Windows.Forms.CheckBox
        Me.txtAxisX = New Nevron.UI.WinForm.Controls.NTextBox
        Me.txtCanalRS = New System.Windows.Forms.TextBox
        Me.lblEixoXPen = New System.Windows.Forms.Label
        Me.chkPureza = New System.Windows.Forms.CheckBox
        Me.chkBrixMassa = New System.Windows.Forms.CheckBox
        Me.chkBrixMel = New System.Windows.Forms.CheckBox
        Me.chkCanalXS = New System.Windows.Forms.CheckBox
        Me.txtCanalXS = New System.Windows.Forms.TextBox
        Me.txtBrixMel = New System.Windows.Forms.TextBox
        Me.txtPureza = New System.Windows.Forms.TextBox
        Me.txtBrixMassa = New System.Windows.Forms.TextBox
        Me.chartControl = New Nevron.Chart.WinForm.NChartControl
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
        Me.dtpDataInicial.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDataInicial.Location = New System.Drawing.Point(142, 484)
        Me.dtpDataInicial.Name = "dtpDataInicial"
        Me.dtpDataInicial.Size = New System.Drawing.Size(88, 20)
        Me.dtpDataInicial.TabIndex = 16
        '
        'dtpTimeInicial
        '
        Me.dtpTimeInicial.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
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
        Me.cmdHistorico.Location = New System.Drawing.Point(593, 532)
        Me.cmdHistorico.Name = "cmdHistorico"
        Me.cmdHistorico.Size = New System.Drawing.Size(62, 27)
        Me.cmdHistorico.TabIndex = 37
        Me.cmdHistorico.Text = "Histórico"
        Me.cmdHistorico.UseVisualStyleBackColor = True
        Me.cmdHistorico.Visible = False
        '
        'cmdParar
        '
        Me.cmdParar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdParar.Location = New System.Drawing.Point(525, 532)
        Me.cmdParar.Name = "cmdParar"
        Me.cmdParar.Size = New System.Drawing.Size(62, 27)
        Me.cmdParar.TabIndex = 36
        Me.cmdParar.Text = "Parar"
        Me.cmdParar.UseVisualStyleBackColor = True
        Me.cmdParar.Visible = False
        '
        'cmdIniciar
        '
        Me.cmdIniciar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdIniciar.Location = New System.Drawing.Point(457, 532)
        Me.cmdIniciar.Name = "cmdIniciar"
        Me.cmdIniciar.Size = New System.Drawing.Size(62, 27)
        Me.cmdIniciar.TabIndex = 35
        Me.cmdIniciar.Text = "Iniciar"
        Me.cmdIniciar.UseVisualStyleBackColor = True
        Me.cmdIniciar.Visible = False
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
        Me.gbSyncMouseEvent.Size = New System.Drawing.Size(123, 79)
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
        Me.cmdImprimir.Image = CType(resources.GetObject("cmdImprimir.Image"), System.Drawing.Image)
        Me.cmdImprimir.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdImprimir.Location = New System.Drawing.Point(333, 532)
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
        Me.cmdSaveChart.Location = New System.Drawing.Point(210, 531)
        Me.cmdSaveChart.Name = "cmdSaveChart"
        Me.cmdSaveChart.Size = New System.Drawing.Size(114, 26)
        Me.cmdSaveChart.TabIndex = 111
        Me.cmdSaveChart.Text = "Salvar figura"
        '
        'gbPenas
        '
        Me.gbPenas.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbPenas.Controls.Add(Me.chkPol)
        Me.gbPenas.Controls.Add(Me.txtPol)
        Me.gbPenas.Controls.Add(Me.chkTAMB)
        Me.gbPenas.Controls.Add(Me.txtTAMB)
        Me.gbPenas.Controls.Add(Me.chkCanalRS)
        Me.gbPenas.Controls.Add(Me.txtAxisX)
        Me.gbPenas.Controls.Add(Me.txtCanalRS)
        Me.gbPenas.Controls.Add(Me.lblEixoXPen)
        Me.gbPenas.Controls.Add(Me.chkPureza)
        Me.gbPenas.Controls.Add(Me.chkBrixMassa)
        Me.gbPenas.Controls.Add(Me.chkBrixMel)
        Me.gbPenas.Controls.Add(Me.chkCanalXS)
        Me.gbPenas.Controls.Add(Me.txtCanalXS)
        Me.gbPenas.Controls.Add(Me.txtBrixMel)
        Me.gbPenas.Controls.Add(Me.txtPureza)
        Me.gbPenas.Controls.Add(Me.txtBrixMassa)
        Me.gbPenas.Location = New System.Drawing.Point(659, 0)
        Me.gbPenas.Name = "gbPenas"
        Me.gbPenas.Size = New System.Drawing.Size(173, 247)
        Me.gbPenas.TabIndex = 111
        Me.gbPenas.TabStop = False
        Me.gbPenas.Text = "Último valor registrado"
        '
        'chkPol
        '
        Me.chkPol.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkPol.AutoSize = True
        Me.chkPol.Checked = True
        Me.chkPol.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPol.Location = New System.Drawing.Point(9, 119)
        Me.chkPol.Name = "chkPol"
        Me.chkPol.Size = New System.Drawing.Size(41, 17)
        Me.chkPol.TabIndex = 137
        Me.chkPol.Text = "Pol"
        Me.chkPol.UseVisualStyleBackColor = True
        '
        'txtPol
        '
        Me.txtPol.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPol.Location = New System.Drawing.Point(99, 116)
        Me.txtPol.Name = "txtPol"
        Me.txtPol.ReadOnly = True
        Me.txtPol.Size = New System.Drawing.Size(67, 20)
        Me.txtPol.TabIndex = 136
        '
        'chkTAMB
        '
        Me.chkTAMB.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkTAMB.AutoSize = True
        Me.chkTAMB.Checked = True
        Me.chkTAMB.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkTAMB.Location = New System.Drawing.Point(9, 170)
        Me.chkTAMB.Name = "chkTAMB"
        Me.chkTAMB.Size = New System.Drawing.Size(77, 17)
        Me.chkTAMB.TabIndex = 135
        Me.chkTAMB.Text = "Temp Amb"
        Me.chkTAMB.UseVisualStyleBackColor = True
        '
        'txtTAMB
        '
        Me.txtTAMB.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTAMB.Location = New System.Drawing.Point(99, 167)
        Me.txtTAMB.Name = "txtTAMB"
        Me.txtTAMB.ReadOnly = True
        Me.txtTAMB.Size = New System.Drawing.Size(67, 20)
        Me.txtTAMB.TabIndex = 134
        '
        'chkCanalRS
        '
        Me.chkCanalRS.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkCanalRS.AutoSize = True
        Me.chkCanalRS.Checked = True
        Me.chkCanalRS.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCanalRS.Location = New System.Drawing.Point(9, 44)
        Me.chkCanalRS.Name = "chkCanalRS"
        Me.chkCanalRS.Size = New System.Drawing.Size(71, 17)
        Me.chkCanalRS.TabIndex = 133
        Me.chkCanalRS.Text = "Canal RS"
        Me.chkCanalRS.UseVisualStyleBackColor = True
        '
        'txtAxisX
        '
        Me.txtAxisX.Location = New System.Drawing.Point(57, 192)
        Me.txtAxisX.Name = "txtAxisX"
        Me.txtAxisX.ReadOnly = True
        Me.txtAxisX.Size = New System.Drawing.Size(110, 18)
        Me.txtAxisX.TabIndex = 109
        '
        'txtCanalRS
        '
        Me.txtCanalRS.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCanalRS.Location = New System.Drawing.Point(99, 41)
        Me.txtCanalRS.Name = "txtCanalRS"
        Me.txtCanalRS.ReadOnly = True
        Me.txtCanalRS.Size = New System.Drawing.Size(67, 20)
        Me.txtCanalRS.TabIndex = 132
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
        'chkPureza
        '
        Me.chkPureza.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkPureza.AutoSize = True
        Me.chkPureza.Checked = True
        Me.chkPureza.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPureza.Location = New System.Drawing.Point(9, 144)
        Me.chkPureza.Name = "chkPureza"
        Me.chkPureza.Size = New System.Drawing.Size(59, 17)
        Me.chkPureza.TabIndex = 130
        Me.chkPureza.Text = "Pureza"
        Me.chkPureza.UseVisualStyleBackColor = True
        '
        'chkBrixMassa
        '
        Me.chkBrixMassa.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkBrixMassa.AutoSize = True
        Me.chkBrixMassa.Checked = True
        Me.chkBrixMassa.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkBrixMassa.Location = New System.Drawing.Point(9, 94)
        Me.chkBrixMassa.Name = "chkBrixMassa"
        Me.chkBrixMassa.Size = New System.Drawing.Size(77, 17)
        Me.chkBrixMassa.TabIndex = 129
        Me.chkBrixMassa.Text = "Brix Massa"
        Me.chkBrixMassa.UseVisualStyleBackColor = True
        '
        'chkBrixMel
        '
        Me.chkBrixMel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkBrixMel.AutoSize = True
        Me.chkBrixMel.Checked = True
        Me.chkBrixMel.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkBrixMel.Location = New System.Drawing.Point(9, 69)
        Me.chkBrixMel.Name = "chkBrixMel"
        Me.chkBrixMel.Size = New System.Drawing.Size(63, 17)
        Me.chkBrixMel.TabIndex = 128
        Me.chkBrixMel.Text = "Brix Mel"
        Me.chkBrixMel.UseVisualStyleBackColor = True
        '
        'chkCanalXS
        '
        Me.chkCanalXS.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkCanalXS.AutoSize = True
        Me.chkCanalXS.Checked = True
        Me.chkCanalXS.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCanalXS.Location = New System.Drawing.Point(9, 19)
        Me.chkCanalXS.Name = "chkCanalXS"
        Me.chkCanalXS.Size = New System.Drawing.Size(70, 17)
        Me.chkCanalXS.TabIndex = 127
        Me.chkCanalXS.Text = "Canal XS"
        Me.chkCanalXS.UseVisualStyleBackColor = True
        '
        'txtCanalXS
        '
        Me.txtCanalXS.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCanalXS.Location = New System.Drawing.Point(99, 16)
        Me.txtCanalXS.Name = "txtCanalXS"
        Me.txtCanalXS.ReadOnly = True
        Me.txtCanalXS.Size = New System.Drawing.Size(67, 20)
        Me.txtCanalXS.TabIndex = 122
        '
        'txtBrixMel
        '
        Me.txtBrixMel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtBrixMel.Location = New System.Drawing.Point(99, 66)
        Me.txtBrixMel.Name = "txtBrixMel"
        Me.txtBrixMel.ReadOnly = True
        Me.txtBrixMel.Size = New System.Drawing.Size(67, 20)
        Me.txtBrixMel.TabIndex = 123
        '
        'txtPureza
        '
        Me.txtPureza.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPureza.Location = New System.Drawing.Point(99, 141)
        Me.txtPureza.Name = "txtPureza"
        Me.txtPureza.ReadOnly = True
        Me.txtPureza.Size = New System.Drawing.Size(67, 20)
        Me.txtPureza.TabIndex = 125
        '
        'txtBrixMassa
        '
        Me.txtBrixMassa.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtBrixMassa.Location = New System.Drawing.Point(99, 91)
        Me.txtBrixMassa.Name = "txtBrixMassa"
        Me.txtBrixMassa.ReadOnly = True
        Me.txtBrixMassa.Size = New System.Drawing.Size(67, 20)
        Me.txtBrixMassa.TabIndex = 124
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
        'frmWBT306_Chart_Log
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(841, 595)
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
        Me.Name = "frmWBT306_Chart_Log"
        Me.Text = "WBT306 - Trend"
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
