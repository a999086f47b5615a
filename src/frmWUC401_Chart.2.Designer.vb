<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWUC401_Chart
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmWUC401_Chart))
        Me.ChartControl = New Nevron.Chart.WinForm.NChartControl()
        Me.nUDDias = New System.Windows.Forms.NumericUpDown()
        Me.nUDHoras = New System.Windows.Forms.NumericUpDown()
        Me.nUDMinutos = New System.Windows.Forms.NumericUpDown()
        Me.optDias = New System.Windows.Forms.RadioButton()
        Me.optHoras = New System.Windows.Forms.RadioButton()
        Me.optMinutos = New System.Windows.Forms.RadioButton()
        Me.cmdParar = New System.Windows.Forms.Button()
        Me.cmdIniciar = New System.Windows.Forms.Button()
        Me.lblDuracao = New System.Windows.Forms.Label()
        Me.dtpDataFinal = New System.Windows.Forms.DateTimePicker()
        Me.MaskedTextBox1 = New System.Windows.Forms.MaskedTextBox()
        Me.dtpDataInicial = New System.Windows.Forms.DateTimePicker()
        Me.dtpTimeFinal = New System.Windows.Forms.DateTimePicker()
        Me.dtpTimeInicial = New System.Windows.Forms.DateTimePicker()
        Me.lblTimeInicial = New System.Windows.Forms.Label()
        Me.lblTimeFinal = New System.Windows.Forms.Label()
        Me.cmdHistorico = New System.Windows.Forms.Button()
        Me.chkShowScale = New System.Windows.Forms.CheckBox()
        Me.optSegundos = New System.Windows.Forms.RadioButton()
        Me.nUDSegundos = New System.Windows.Forms.NumericUpDown()
        Me.chkScroll = New System.Windows.Forms.CheckBox()
        Me.txtIac = New System.Windows.Forms.TextBox()
        Me.txtVac = New System.Windows.Forms.TextBox()
        Me.txtUniversal = New System.Windows.Forms.TextBox()
        Me.txtPotAparente = New System.Windows.Forms.TextBox()
        Me.txtPotReativa = New System.Windows.Forms.TextBox()
        Me.txtPotAtiva = New System.Windows.Forms.TextBox()
        Me.chkUniversal = New System.Windows.Forms.CheckBox()
        Me.chkVac = New System.Windows.Forms.CheckBox()
        Me.chkIac = New System.Windows.Forms.CheckBox()
        Me.chkPotAtiva = New System.Windows.Forms.CheckBox()
        Me.chkPotReativa = New System.Windows.Forms.CheckBox()
        Me.chkPotAparente = New System.Windows.Forms.CheckBox()
        Me.chkFrequencia = New System.Windows.Forms.CheckBox()
        Me.txtFrequencia = New System.Windows.Forms.TextBox()
        Me.txtTAMB = New System.Windows.Forms.TextBox()
        Me.chkTAMB = New System.Windows.Forms.CheckBox()
        CType(Me.nUDDias, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUDHoras, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUDMinutos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUDSegundos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ChartControl
        '
        Me.ChartControl.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.ChartControl.AutoRefresh = False
        Me.ChartControl.BackColor = System.Drawing.SystemColors.Control
        Me.ChartControl.InputKeys = New System.Windows.Forms.Keys(-1) {}
        Me.ChartControl.Location = New System.Drawing.Point(4, 2)
        Me.ChartControl.Name = "ChartControl"
        Me.ChartControl.Size = New System.Drawing.Size(817, 448)
        Me.ChartControl.State = CType(resources.GetObject("ChartControl.State"), Nevron.Chart.WinForm.NState)
        Me.ChartControl.TabIndex = 62
        Me.ChartControl.Text = "NChartControl1"
        '
        'nUDDias
        '
        Me.nUDDias.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.nUDDias.Location = New System.Drawing.Point(221, 540)
        Me.nUDDias.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nUDDias.Name = "nUDDias"
        Me.nUDDias.Size = New System.Drawing.Size(67, 20)
        Me.nUDDias.TabIndex = 58
        Me.nUDDias.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nUDHoras
        '
        Me.nUDHoras.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.nUDHoras.Location = New System.Drawing.Point(80, 538)
        Me.nUDHoras.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nUDHoras.Name = "nUDHoras"
        Me.nUDHoras.Size = New System.Drawing.Size(67, 20)
        Me.nUDHoras.TabIndex = 57
        Me.nUDHoras.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nUDMinutos
        '
        Me.nUDMinutos.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.nUDMinutos.Location = New System.Drawing.Point(221, 512)
        Me.nUDMinutos.Name = "nUDMinutos"
        Me.nUDMinutos.Size = New System.Drawing.Size(67, 20)
        Me.nUDMinutos.TabIndex = 56
        Me.nUDMinutos.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'optDias
        '
        Me.optDias.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.optDias.AutoSize = True
        Me.optDias.Location = New System.Drawing.Point(153, 542)
        Me.optDias.Name = "optDias"
        Me.optDias.Size = New System.Drawing.Size(46, 17)
        Me.optDias.TabIndex = 55
        Me.optDias.Text = "Dias"
        Me.optDias.UseVisualStyleBackColor = True
        '
        'optHoras
        '
        Me.optHoras.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.optHoras.AutoSize = True
        Me.optHoras.Location = New System.Drawing.Point(4, 537)
        Me.optHoras.Name = "optHoras"
        Me.optHoras.Size = New System.Drawing.Size(53, 17)
        Me.optHoras.TabIndex = 54
        Me.optHoras.Text = "Horas"
        Me.optHoras.UseVisualStyleBackColor = True
        '
        'optMinutos
        '
        Me.optMinutos.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.optMinutos.AutoSize = True
        Me.optMinutos.Location = New System.Drawing.Point(153, 513)
        Me.optMinutos.Name = "optMinutos"
        Me.optMinutos.Size = New System.Drawing.Size(62, 17)
        Me.optMinutos.TabIndex = 53
        Me.optMinutos.Text = "Minutos"
        Me.optMinutos.UseVisualStyleBackColor = True
        '
        'cmdParar
        '
        Me.cmdParar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdParar.Location = New System.Drawing.Point(699, 562)
        Me.cmdParar.Name = "cmdParar"
        Me.cmdParar.Size = New System.Drawing.Size(62, 27)
        Me.cmdParar.TabIndex = 51
        Me.cmdParar.Text = "Parar"
        Me.cmdParar.UseVisualStyleBackColor = True
        '
        'cmdIniciar
        '
        Me.cmdIniciar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdIniciar.Location = New System.Drawing.Point(631, 562)
        Me.cmdIniciar.Name = "cmdIniciar"
        Me.cmdIniciar.Size = New System.Drawing.Size(62, 27)
        Me.cmdIniciar.TabIndex = 50
        Me.cmdIniciar.Text = "Iniciar"
        Me.cmdIniciar.UseVisualStyleBackColor = True
        '
        'lblDuracao
        '
        Me.lblDuracao.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDuracao.AutoSize = True
        Me.lblDuracao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDuracao.Location = New System.Drawing.Point(522, 515)
        Me.lblDuracao.Name = "lblDuracao"
        Me.lblDuracao.Size = New System.Drawing.Size(59, 13)
        Me.lblDuracao.TabIndex = 49
        Me.lblDuracao.Text = "Duração:"
        '
        'dtpDataFinal
        '
        Me.dtpDataFinal.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtpDataFinal.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDataFinal.Location = New System.Drawing.Point(737, 511)
        Me.dtpDataFinal.Name = "dtpDataFinal"
        Me.dtpDataFinal.Size = New System.Drawing.Size(88, 20)
        Me.dtpDataFinal.TabIndex = 46
        '
        'MaskedTextBox1
        '
        Me.MaskedTextBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MaskedTextBox1.Location = New System.Drawing.Point(587, 512)
        Me.MaskedTextBox1.Mask = "00:00:00"
        Me.MaskedTextBox1.Name = "MaskedTextBox1"
        Me.MaskedTextBox1.Size = New System.Drawing.Size(62, 20)
        Me.MaskedTextBox1.TabIndex = 48
        '
        'dtpDataInicial
        '
        Me.dtpDataInicial.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtpDataInicial.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDataInicial.Location = New System.Drawing.Point(340, 512)
        Me.dtpDataInicial.Name = "dtpDataInicial"
        Me.dtpDataInicial.Size = New System.Drawing.Size(88, 20)
        Me.dtpDataInicial.TabIndex = 44
        '
        'dtpTimeFinal
        '
        Me.dtpTimeFinal.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtpTimeFinal.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.dtpTimeFinal.Location = New System.Drawing.Point(654, 511)
        Me.dtpTimeFinal.Name = "dtpTimeFinal"
        Me.dtpTimeFinal.ShowUpDown = True
        Me.dtpTimeFinal.Size = New System.Drawing.Size(77, 20)
        Me.dtpTimeFinal.TabIndex = 47
        '
        'dtpTimeInicial
        '
        Me.dtpTimeInicial.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtpTimeInicial.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.dtpTimeInicial.Location = New System.Drawing.Point(441, 512)
        Me.dtpTimeInicial.Name = "dtpTimeInicial"
        Me.dtpTimeInicial.ShowUpDown = True
        Me.dtpTimeInicial.Size = New System.Drawing.Size(75, 20)
        Me.dtpTimeInicial.TabIndex = 45
        '
        'lblTimeInicial
        '
        Me.lblTimeInicial.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblTimeInicial.AutoSize = True
        Me.lblTimeInicial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTimeInicial.Location = New System.Drawing.Point(7, 471)
        Me.lblTimeInicial.Name = "lblTimeInicial"
        Me.lblTimeInicial.Size = New System.Drawing.Size(57, 13)
        Me.lblTimeInicial.TabIndex = 59
        Me.lblTimeInicial.Text = "10:24:02"
        '
        'lblTimeFinal
        '
        Me.lblTimeFinal.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTimeFinal.AutoSize = True
        Me.lblTimeFinal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTimeFinal.Location = New System.Drawing.Point(764, 471)
        Me.lblTimeFinal.Name = "lblTimeFinal"
        Me.lblTimeFinal.Size = New System.Drawing.Size(57, 13)
        Me.lblTimeFinal.TabIndex = 60
        Me.lblTimeFinal.Text = "10:34:02"
        '
        'cmdHistorico
        '
        Me.cmdHistorico.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdHistorico.Location = New System.Drawing.Point(767, 562)
        Me.cmdHistorico.Name = "cmdHistorico"
        Me.cmdHistorico.Size = New System.Drawing.Size(62, 27)
        Me.cmdHistorico.TabIndex = 61
        Me.cmdHistorico.Text = "Histórico"
        Me.cmdHistorico.UseVisualStyleBackColor = True
        '
        'chkShowScale
        '
        Me.chkShowScale.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkShowScale.AutoSize = True
        Me.chkShowScale.Location = New System.Drawing.Point(340, 541)
        Me.chkShowScale.Name = "chkShowScale"
        Me.chkShowScale.Size = New System.Drawing.Size(101, 17)
        Me.chkShowScale.TabIndex = 67
        Me.chkShowScale.Text = "Mostrar Escalas"
        Me.chkShowScale.UseVisualStyleBackColor = True
        '
        'optSegundos
        '
        Me.optSegundos.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.optSegundos.AutoSize = True
        Me.optSegundos.Checked = True
        Me.optSegundos.Location = New System.Drawing.Point(4, 512)
        Me.optSegundos.Name = "optSegundos"
        Me.optSegundos.Size = New System.Drawing.Size(73, 17)
        Me.optSegundos.TabIndex = 68
        Me.optSegundos.TabStop = True
        Me.optSegundos.Text = "Segundos"
        Me.optSegundos.UseVisualStyleBackColor = True
        '
        'nUDSegundos
        '
        Me.nUDSegundos.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.nUDSegundos.Location = New System.Drawing.Point(80, 511)
        Me.nUDSegundos.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.nUDSegundos.Name = "nUDSegundos"
        Me.nUDSegundos.Size = New System.Drawing.Size(67, 20)
        Me.nUDSegundos.TabIndex = 69
        Me.nUDSegundos.Value = New Decimal(New Integer() {30, 0, 0, 0})
        '
        'chkScroll
        '
        Me.chkScroll.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkScroll.AutoSize = True
        Me.chkScroll.Location = New System.Drawing.Point(340, 564)
        Me.chkScroll.Name = "chkScroll"
        Me.chkScroll.Size = New System.Drawing.Size(90, 17)
        Me.chkScroll.TabIndex = 70
        Me.chkScroll.Text = "Habilita Scroll"
        Me.chkScroll.UseVisualStyleBackColor = True
        '
        'txtIac
        '
        Me.txtIac.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtIac.Location = New System.Drawing.Point(917, 106)
        Me.txtIac.Name = "txtIac"
        Me.txtIac.Size = New System.Drawing.Size(67, 20)
        Me.txtIac.TabIndex = 105
        '
        'txtVac
        '
        Me.txtVac.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtVac.Location = New System.Drawing.Point(917, 81)
        Me.txtVac.Name = "txtVac"
        Me.txtVac.Size = New System.Drawing.Size(67, 20)
        Me.txtVac.TabIndex = 103
        '
        'txtUniversal
        '
        Me.txtUniversal.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtUniversal.Location = New System.Drawing.Point(917, 6)
        Me.txtUniversal.Name = "txtUniversal"
        Me.txtUniversal.Size = New System.Drawing.Size(67, 20)
        Me.txtUniversal.TabIndex = 101
        '
        'txtPotAparente
        '
        Me.txtPotAparente.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPotAparente.Location = New System.Drawing.Point(917, 181)
        Me.txtPotAparente.Name = "txtPotAparente"
        Me.txtPotAparente.Size = New System.Drawing.Size(67, 20)
        Me.txtPotAparente.TabIndex = 111
        Me.txtPotAparente.Visible = False
        '
        'txtPotReativa
        '
        Me.txtPotReativa.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPotReativa.Location = New System.Drawing.Point(917, 156)
        Me.txtPotReativa.Name = "txtPotReativa"
        Me.txtPotReativa.Size = New System.Drawing.Size(67, 20)
        Me.txtPotReativa.TabIndex = 109
        Me.txtPotReativa.Visible = False
        '
        'txtPotAtiva
        '
        Me.txtPotAtiva.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPotAtiva.Location = New System.Drawing.Point(917, 131)
        Me.txtPotAtiva.Name = "txtPotAtiva"
        Me.txtPotAtiva.Size = New System.Drawing.Size(67, 20)
        Me.txtPotAtiva.TabIndex = 107
        Me.txtPotAtiva.Visible = False
        '
        'chkUniversal
        '
        Me.chkUniversal.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkUniversal.AutoSize = True
        Me.chkUniversal.Checked = True
        Me.chkUniversal.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkUniversal.Location = New System.Drawing.Point(827, 9)
        Me.chkUniversal.Name = "chkUniversal"
        Me.chkUniversal.Size = New System.Drawing.Size(70, 17)
        Me.chkUniversal.TabIndex = 112
        Me.chkUniversal.Text = "Universal"
        Me.chkUniversal.UseVisualStyleBackColor = True
        '
        'chkVac
        '
        Me.chkVac.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkVac.AutoSize = True
        Me.chkVac.Checked = True
        Me.chkVac.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkVac.Location = New System.Drawing.Point(827, 79)
        Me.chkVac.Name = "chkVac"
        Me.chkVac.Size = New System.Drawing.Size(84, 17)
        Me.chkVac.TabIndex = 113
        Me.chkVac.Text = "Tensão Vac"
        Me.chkVac.UseVisualStyleBackColor = True
        '
        'chkIac
        '
        Me.chkIac.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIac.AutoSize = True
        Me.chkIac.Checked = True
        Me.chkIac.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIac.Location = New System.Drawing.Point(827, 105)
        Me.chkIac.Name = "chkIac"
        Me.chkIac.Size = New System.Drawing.Size(84, 17)
        Me.chkIac.TabIndex = 114
        Me.chkIac.Text = "Corrente Iac"
        Me.chkIac.UseVisualStyleBackColor = True
        '
        'chkPotAtiva
        '
        Me.chkPotAtiva.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkPotAtiva.AutoSize = True
        Me.chkPotAtiva.Checked = True
        Me.chkPotAtiva.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPotAtiva.ForeColor = System.Drawing.Color.Red
        Me.chkPotAtiva.Location = New System.Drawing.Point(827, 129)
        Me.chkPotAtiva.Name = "chkPotAtiva"
        Me.chkPotAtiva.Size = New System.Drawing.Size(69, 17)
        Me.chkPotAtiva.TabIndex = 115
        Me.chkPotAtiva.Text = "Pot Ativa"
        Me.chkPotAtiva.UseVisualStyleBackColor = True
        Me.chkPotAtiva.Visible = False
        '
        'chkPotReativa
        '
        Me.chkPotReativa.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkPotReativa.AutoSize = True
        Me.chkPotReativa.Checked = True
        Me.chkPotReativa.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPotReativa.ForeColor = System.Drawing.Color.Red
        Me.chkPotReativa.Location = New System.Drawing.Point(827, 157)
        Me.chkPotReativa.Name = "chkPotReativa"
        Me.chkPotReativa.Size = New System.Drawing.Size(82, 17)
        Me.chkPotReativa.TabIndex = 116
        Me.chkPotReativa.Text = "Pot Reativa"
        Me.chkPotReativa.UseVisualStyleBackColor = True
        Me.chkPotReativa.Visible = False
        '
        'chkPotAparente
        '
        Me.chkPotAparente.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkPotAparente.AutoSize = True
        Me.chkPotAparente.Checked = True
        Me.chkPotAparente.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPotAparente.ForeColor = System.Drawing.Color.Red
        Me.chkPotAparente.Location = New System.Drawing.Point(827, 183)
        Me.chkPotAparente.Name = "chkPotAparente"
        Me.chkPotAparente.Size = New System.Drawing.Size(88, 17)
        Me.chkPotAparente.TabIndex = 117
        Me.chkPotAparente.Text = "Pot Aparente"
        Me.chkPotAparente.UseVisualStyleBackColor = True
        Me.chkPotAparente.Visible = False
        '
        'chkFrequencia
        '
        Me.chkFrequencia.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkFrequencia.AutoSize = True
        Me.chkFrequencia.Checked = True
        Me.chkFrequencia.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkFrequencia.Location = New System.Drawing.Point(827, 32)
        Me.chkFrequencia.Name = "chkFrequencia"
        Me.chkFrequencia.Size = New System.Drawing.Size(79, 17)
        Me.chkFrequencia.TabIndex = 119
        Me.chkFrequencia.Text = "Frequência"
        Me.chkFrequencia.UseVisualStyleBackColor = True
        '
        'txtFrequencia
        '
        Me.txtFrequencia.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFrequencia.Location = New System.Drawing.Point(917, 31)
        Me.txtFrequencia.Name = "txtFrequencia"
        Me.txtFrequencia.Size = New System.Drawing.Size(67, 20)
        Me.txtFrequencia.TabIndex = 118
        '
        'txtTAMB
        '
        Me.txtTAMB.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTAMB.Location = New System.Drawing.Point(917, 56)
        Me.txtTAMB.Name = "txtTAMB"
        Me.txtTAMB.Size = New System.Drawing.Size(67, 20)
        Me.txtTAMB.TabIndex = 120
        '
        'chkTAMB
        '
        Me.chkTAMB.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkTAMB.AutoSize = True
        Me.chkTAMB.Checked = True
        Me.chkTAMB.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkTAMB.Location = New System.Drawing.Point(827, 55)
        Me.chkTAMB.Name = "chkTAMB"
        Me.chkTAMB.Size = New System.Drawing.Size(77, 17)
        Me.chkTAMB.TabIndex = 121
        Me.chkTAMB.Text = "Temp Amb"
        Me.chkTAMB.UseVisualStyleBackColor = True
        '
        'frmWUC401_Chart
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(997, 600)
        Me.Controls.Add(Me.chkTAMB)
        Me.Controls.Add(Me.txtTAMB)
        Me.Controls.Add(Me.chkFrequencia)
        Me.Controls.Add(Me.txtFrequencia)
        Me.Controls.Add(Me.chkPotAparente)
        Me.Controls.Add(Me.chkPotReativa)
        Me.Controls.Add(Me.chkPotAtiva)
        Me.Controls.Add(Me.chkIac)
        Me.Controls.Add(Me.chkVac)
        Me.Controls.Add(Me.chkUniversal)
        Me.Controls.Add(Me.txtPotAparente)
        Me.Controls.Add(Me.txtPotReativa)
        Me.Controls.Add(Me.txtPotAtiva)
        Me.Controls.Add(Me.txtIac)
        Me.Controls.Add(Me.txtVac)
        Me.Controls.Add(Me.txtUniversal)
        Me.Controls.Add(Me.chkScroll)
        Me.Controls.Add(Me.optSegundos)
        Me.Controls.Add(Me.nUDSegundos)
        Me.Controls.Add(Me.cmdHistorico)
        Me.Controls.Add(Me.lblTimeInicial)
        Me.Controls.Add(Me.lblTimeFinal)
        Me.Controls.Add(Me.chkShowScale)
        Me.Controls.Add(Me.optDias)
        Me.Controls.Add(Me.optHoras)
        Me.Controls.Add(Me.nUDDias)
        Me.Controls.Add(Me.nUDHoras)
        Me.Controls.Add(Me.cmdParar)
        Me.Controls.Add(Me.cmdIniciar)
        Me.Controls.Add(Me.dtpDataFinal)
        Me.Controls.Add(Me.dtpTimeFinal)
        Me.Controls.Add(Me.lblDuracao)
        Me.Controls.Add(Me.optMinutos)
        Me.Controls.Add(Me.ChartControl)
        Me.Controls.Add(Me.dtpDataInicial)
        Me.Controls.Add(Me.MaskedTextBox1)
        Me.Controls.Add(Me.dtpTimeInicial)
        Me.Controls.Add(Me.nUDMinutos)
        Me.Name = "frmWUC401_Chart"
        Me.Text = "WUC401 Trend"
        CType(Me.nUDDias, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUDHoras, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUDMinutos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUDSegundos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
