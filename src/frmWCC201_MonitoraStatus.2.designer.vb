<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWCC201_MonitoraStatus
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
        Dim StopLight1 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim Bulb1 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim StopLight2 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim Bulb2 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim StopLight3 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim Bulb3 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim StopLight4 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim Bulb4 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim StopLight5 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim Bulb5 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim StopLight6 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim Bulb6 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim StopLight7 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim Bulb7 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim StopLight8 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim Bulb8 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim StopLight9 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim Bulb9 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim StopLight10 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim Bulb10 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim StopLight11 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim Bulb11 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim StopLight12 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim Bulb12 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim StopLight13 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim Bulb13 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim StopLight14 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim Bulb14 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim StopLight15 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim Bulb15 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim StopLight16 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim Bulb16 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim StopLight17 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim Bulb17 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim StopLight18 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim Bulb18 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim StopLight19 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim Bulb19 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim StopLight20 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim Bulb20 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim StopLight21 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim Bulb21 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim StopLight22 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim Bulb22 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim StopLight23 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim Bulb23 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim StopLight24 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim Bulb24 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim StopLight25 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim Bulb25 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Me.cmdForceRele1 = New System.Windows.Forms.Button
        Me.gbReles = New System.Windows.Forms.GroupBox
        Me.gbRele1 = New System.Windows.Forms.GroupBox
        Me.cmdResetRele1 = New System.Windows.Forms.Button
        Me.cmdClose = New System.Windows.Forms.Button
        Me.gbAlarme1 = New System.Windows.Forms.GroupBox
        Me.GroupBox18 = New System.Windows.Forms.GroupBox
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.GroupBox17 = New System.Windows.Forms.GroupBox
        Me.GroupBox16 = New System.Windows.Forms.GroupBox
        Me.GroupBox15 = New System.Windows.Forms.GroupBox
        Me.GroupBox14 = New System.Windows.Forms.GroupBox
        Me.GroupBox13 = New System.Windows.Forms.GroupBox
        Me.GroupBox12 = New System.Windows.Forms.GroupBox
        Me.GroupBox11 = New System.Windows.Forms.GroupBox
        Me.GroupBox10 = New System.Windows.Forms.GroupBox
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.gbAlarme1Canal1 = New System.Windows.Forms.GroupBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.tabWCC201Status = New System.Windows.Forms.TabControl
        Me.tabAlarmes = New System.Windows.Forms.TabPage
        Me.tabStatusGeral = New System.Windows.Forms.TabPage
        Me.GroupBox24 = New System.Windows.Forms.GroupBox
        Me.GroupBox23 = New System.Windows.Forms.GroupBox
        Me.GroupBox22 = New System.Windows.Forms.GroupBox
        Me.GroupBox21 = New System.Windows.Forms.GroupBox
        Me.GroupBox20 = New System.Windows.Forms.GroupBox
        Me.GroupBox19 = New System.Windows.Forms.GroupBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.VbWidgetAl1C1 = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        Me.VbWidgetAl2C1 = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        Me.VbWidgetAl3C1 = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        Me.VbWidgetAl4C1 = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        Me.VbWidgetAl5C1 = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        Me.VbWidgetAl6C1 = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        Me.VbWidgetAl7C1 = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        Me.VbWidgetAl8C1 = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        Me.VbWidgetAl9C1 = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        Me.VbWidgetAl10C1 = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        Me.VbWidgetAl11C1 = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        Me.VbWidgetAl12C1 = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        Me.VbWidgetAl13C1 = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        Me.VbWidgetAl14C1 = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        Me.VbWidgetAl15C1 = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        Me.VbWidgetAl16C1 = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        Me.VbWidgetRele1 = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        Me.VbWidgetStatusMem = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        Me.VbStatusBalTarada = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        Me.VbStatusAnomaliaTempIn = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        Me.VbStatusAnomaliaTensaoCel = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        Me.VbStatusAnomaliaCelula = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        Me.VbStatusPesoExcedido = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        Me.VbStatusPesagemNegativa = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        Me.VbStatusPesagemInstal = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        Me.gbReles.SuspendLayout()
        Me.gbRele1.SuspendLayout()
        Me.gbAlarme1.SuspendLayout()
        Me.GroupBox18.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox17.SuspendLayout()
        Me.GroupBox16.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.gbAlarme1Canal1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.tabWCC201Status.SuspendLayout()
        Me.tabAlarmes.SuspendLayout()
        Me.tabStatusGeral.SuspendLayout()
        Me.GroupBox24.SuspendLayout()
        Me.GroupBox23.SuspendLayout()
        Me.GroupBox22.SuspendLayout()
        Me.GroupBox21.SuspendLayout()
        Me.GroupBox20.SuspendLayout()
        Me.GroupBox19.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.VbWidgetAl1C1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VbWidgetAl2C1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VbWidgetAl3C1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VbWidgetAl4C1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VbWidgetAl5C1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VbWidgetAl6C1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VbWidgetAl7C1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VbWidgetAl8C1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VbWidgetAl9C1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VbWidgetAl10C1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VbWidgetAl11C1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VbWidgetAl12C1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VbWidgetAl13C1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VbWidgetAl14C1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VbWidgetAl15C1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VbWidgetAl16C1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VbWidgetRele1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VbWidgetStatusMem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VbStatusBalTarada, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VbStatusAnomaliaTempIn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VbStatusAnomaliaTensaoCel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VbStatusAnomaliaCelula, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VbStatusPesoExcedido, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VbStatusPesagemNegativa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VbStatusPesagemInstal, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdForceRele1
        '
        Me.cmdForceRele1.Location = New System.Drawing.Point(15, 48)
        Me.cmdForceRele1.Name = "cmdForceRele1"
        Me.cmdForceRele1.Size = New System.Drawing.Size(83, 29)
        Me.cmdForceRele1.TabIndex = 30
        Me.cmdForceRele1.Text = "Force Rele 1"
        Me.cmdForceRele1.UseVisualStyleBackColor = True
        '
        'gbReles
        '
        Me.gbReles.Controls.Add(Me.gbRele1)
        Me.gbReles.Controls.Add(Me.cmdForceRele1)
        Me.gbReles.Controls.Add(Me.cmdResetRele1)
        Me.gbReles.Location = New System.Drawing.Point(6, 199)
        Me.gbReles.Name = "gbReles"
        Me.gbReles.Size = New System.Drawing.Size(201, 95)
        Me.gbReles.TabIndex = 28
        Me.gbReles.TabStop = False
        '
        'gbRele1
        '
        Me.gbRele1.Controls.Add(Me.VbWidgetRele1)
        Me.gbRele1.Location = New System.Drawing.Point(114, 15)
        Me.gbRele1.Name = "gbRele1"
        Me.gbRele1.Size = New System.Drawing.Size(60, 62)
        Me.gbRele1.TabIndex = 17
        Me.gbRele1.TabStop = False
        Me.gbRele1.Text = "Rele"
        '
        'cmdResetRele1
        '
        Me.cmdResetRele1.Location = New System.Drawing.Point(15, 15)
        Me.cmdResetRele1.Name = "cmdResetRele1"
        Me.cmdResetRele1.Size = New System.Drawing.Size(83, 29)
        Me.cmdResetRele1.TabIndex = 25
        Me.cmdResetRele1.Text = "Reset Rele 1"
        Me.cmdResetRele1.UseVisualStyleBackColor = True
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(668, 29)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(83, 29)
        Me.cmdClose.TabIndex = 27
        Me.cmdClose.Text = "Fechar"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'gbAlarme1
        '
        Me.gbAlarme1.Controls.Add(Me.GroupBox18)
        Me.gbAlarme1.Controls.Add(Me.GroupBox8)
        Me.gbAlarme1.Controls.Add(Me.GroupBox17)
        Me.gbAlarme1.Controls.Add(Me.GroupBox16)
        Me.gbAlarme1.Controls.Add(Me.GroupBox15)
        Me.gbAlarme1.Controls.Add(Me.GroupBox14)
        Me.gbAlarme1.Controls.Add(Me.GroupBox13)
        Me.gbAlarme1.Controls.Add(Me.GroupBox12)
        Me.gbAlarme1.Controls.Add(Me.GroupBox11)
        Me.gbAlarme1.Controls.Add(Me.GroupBox10)
        Me.gbAlarme1.Controls.Add(Me.GroupBox9)
        Me.gbAlarme1.Controls.Add(Me.GroupBox7)
        Me.gbAlarme1.Controls.Add(Me.GroupBox6)
        Me.gbAlarme1.Controls.Add(Me.GroupBox5)
        Me.gbAlarme1.Controls.Add(Me.GroupBox4)
        Me.gbAlarme1.Controls.Add(Me.gbAlarme1Canal1)
        Me.gbAlarme1.Location = New System.Drawing.Point(6, 6)
        Me.gbAlarme1.Name = "gbAlarme1"
        Me.gbAlarme1.Size = New System.Drawing.Size(627, 158)
        Me.gbAlarme1.TabIndex = 23
        Me.gbAlarme1.TabStop = False
        '
        'GroupBox18
        '
        Me.GroupBox18.Controls.Add(Me.VbWidgetAl16C1)
        Me.GroupBox18.Location = New System.Drawing.Point(544, 83)
        Me.GroupBox18.Name = "GroupBox18"
        Me.GroupBox18.Size = New System.Drawing.Size(71, 62)
        Me.GroupBox18.TabIndex = 20
        Me.GroupBox18.TabStop = False
        Me.GroupBox18.Text = "Alarme 16"
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.VbWidgetAl6C1)
        Me.GroupBox8.Location = New System.Drawing.Point(392, 15)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(71, 62)
        Me.GroupBox8.TabIndex = 10
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Alarme 6"
        '
        'GroupBox17
        '
        Me.GroupBox17.Controls.Add(Me.VbWidgetAl15C1)
        Me.GroupBox17.Location = New System.Drawing.Point(467, 83)
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.Size = New System.Drawing.Size(71, 62)
        Me.GroupBox17.TabIndex = 19
        Me.GroupBox17.TabStop = False
        Me.GroupBox17.Text = "Alarme 15"
        '
        'GroupBox16
        '
        Me.GroupBox16.Controls.Add(Me.VbWidgetAl14C1)
        Me.GroupBox16.Location = New System.Drawing.Point(392, 83)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Size = New System.Drawing.Size(71, 62)
        Me.GroupBox16.TabIndex = 18
        Me.GroupBox16.TabStop = False
        Me.GroupBox16.Text = "Alarme 14"
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.VbWidgetAl13C1)
        Me.GroupBox15.Location = New System.Drawing.Point(317, 83)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(71, 62)
        Me.GroupBox15.TabIndex = 17
        Me.GroupBox15.TabStop = False
        Me.GroupBox15.Text = "Alarme 13"
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.VbWidgetAl12C1)
        Me.GroupBox14.Location = New System.Drawing.Point(241, 83)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(71, 62)
        Me.GroupBox14.TabIndex = 16
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "Alarme 12"
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.VbWidgetAl11C1)
        Me.GroupBox13.Location = New System.Drawing.Point(164, 83)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(71, 62)
        Me.GroupBox13.TabIndex = 15
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "Alarme 11"
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.VbWidgetAl10C1)
        Me.GroupBox12.Location = New System.Drawing.Point(85, 83)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(73, 62)
        Me.GroupBox12.TabIndex = 14
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "Alarme 10"
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.VbWidgetAl9C1)
        Me.GroupBox11.Location = New System.Drawing.Point(6, 83)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(73, 62)
        Me.GroupBox11.TabIndex = 13
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Alarme 9"
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.VbWidgetAl8C1)
        Me.GroupBox10.Location = New System.Drawing.Point(544, 15)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(71, 62)
        Me.GroupBox10.TabIndex = 12
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Alarme 8"
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.VbWidgetAl7C1)
        Me.GroupBox9.Location = New System.Drawing.Point(467, 15)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(71, 62)
        Me.GroupBox9.TabIndex = 11
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Alarme 7"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.VbWidgetAl5C1)
        Me.GroupBox7.Location = New System.Drawing.Point(317, 15)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(71, 62)
        Me.GroupBox7.TabIndex = 9
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Alarme 5"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.VbWidgetAl4C1)
        Me.GroupBox6.Location = New System.Drawing.Point(241, 15)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(71, 62)
        Me.GroupBox6.TabIndex = 8
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Alarme 4"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.VbWidgetAl3C1)
        Me.GroupBox5.Location = New System.Drawing.Point(164, 15)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(71, 62)
        Me.GroupBox5.TabIndex = 7
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Alarme 3"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.VbWidgetAl2C1)
        Me.GroupBox4.Location = New System.Drawing.Point(85, 15)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(73, 62)
        Me.GroupBox4.TabIndex = 6
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Alarme 2"
        '
        'gbAlarme1Canal1
        '
        Me.gbAlarme1Canal1.Controls.Add(Me.VbWidgetAl1C1)
        Me.gbAlarme1Canal1.Location = New System.Drawing.Point(6, 15)
        Me.gbAlarme1Canal1.Name = "gbAlarme1Canal1"
        Me.gbAlarme1Canal1.Size = New System.Drawing.Size(73, 62)
        Me.gbAlarme1Canal1.TabIndex = 5
        Me.gbAlarme1Canal1.TabStop = False
        Me.gbAlarme1Canal1.Text = "Alarme 1"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.VbWidgetStatusMem)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 16)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(145, 62)
        Me.GroupBox2.TabIndex = 5
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Falha na memória"
        '
        'tabWCC201Status
        '
        Me.tabWCC201Status.Controls.Add(Me.tabAlarmes)
        Me.tabWCC201Status.Controls.Add(Me.tabStatusGeral)
        Me.tabWCC201Status.Location = New System.Drawing.Point(12, 7)
        Me.tabWCC201Status.Name = "tabWCC201Status"
        Me.tabWCC201Status.SelectedIndex = 0
        Me.tabWCC201Status.Size = New System.Drawing.Size(650, 344)
        Me.tabWCC201Status.TabIndex = 29
        '
        'tabAlarmes
        '
        Me.tabAlarmes.Controls.Add(Me.gbReles)
        Me.tabAlarmes.Controls.Add(Me.gbAlarme1)
        Me.tabAlarmes.Location = New System.Drawing.Point(4, 22)
        Me.tabAlarmes.Name = "tabAlarmes"
        Me.tabAlarmes.Padding = New System.Windows.Forms.Padding(3)
        Me.tabAlarmes.Size = New System.Drawing.Size(642, 318)
        Me.tabAlarmes.TabIndex = 0
        Me.tabAlarmes.Text = "Alarmes"
        Me.tabAlarmes.UseVisualStyleBackColor = True
        '
        'tabStatusGeral
        '
        Me.tabStatusGeral.Controls.Add(Me.GroupBox24)
        Me.tabStatusGeral.Controls.Add(Me.GroupBox23)
        Me.tabStatusGeral.Controls.Add(Me.GroupBox22)
        Me.tabStatusGeral.Controls.Add(Me.GroupBox21)
        Me.tabStatusGeral.Controls.Add(Me.GroupBox20)
        Me.tabStatusGeral.Controls.Add(Me.GroupBox19)
        Me.tabStatusGeral.Controls.Add(Me.GroupBox1)
        Me.tabStatusGeral.Controls.Add(Me.GroupBox2)
        Me.tabStatusGeral.Location = New System.Drawing.Point(4, 22)
        Me.tabStatusGeral.Name = "tabStatusGeral"
        Me.tabStatusGeral.Padding = New System.Windows.Forms.Padding(3)
        Me.tabStatusGeral.Size = New System.Drawing.Size(642, 318)
        Me.tabStatusGeral.TabIndex = 1
        Me.tabStatusGeral.Text = "Status Geral"
        Me.tabStatusGeral.UseVisualStyleBackColor = True
        '
        'GroupBox24
        '
        Me.GroupBox24.Controls.Add(Me.VbStatusPesagemInstal)
        Me.GroupBox24.Location = New System.Drawing.Point(157, 220)
        Me.GroupBox24.Name = "GroupBox24"
        Me.GroupBox24.Size = New System.Drawing.Size(145, 62)
        Me.GroupBox24.TabIndex = 11
        Me.GroupBox24.TabStop = False
        Me.GroupBox24.Text = "Pesagem Instável"
        '
        'GroupBox23
        '
        Me.GroupBox23.Controls.Add(Me.VbStatusPesagemNegativa)
        Me.GroupBox23.Location = New System.Drawing.Point(157, 152)
        Me.GroupBox23.Name = "GroupBox23"
        Me.GroupBox23.Size = New System.Drawing.Size(145, 62)
        Me.GroupBox23.TabIndex = 10
        Me.GroupBox23.TabStop = False
        Me.GroupBox23.Text = "Pesagem Negativa"
        '
        'GroupBox22
        '
        Me.GroupBox22.Controls.Add(Me.VbStatusPesoExcedido)
        Me.GroupBox22.Location = New System.Drawing.Point(157, 84)
        Me.GroupBox22.Name = "GroupBox22"
        Me.GroupBox22.Size = New System.Drawing.Size(145, 62)
        Me.GroupBox22.TabIndex = 9
        Me.GroupBox22.TabStop = False
        Me.GroupBox22.Text = "Peso Excedido"
        '
        'GroupBox21
        '
        Me.GroupBox21.Controls.Add(Me.VbStatusAnomaliaCelula)
        Me.GroupBox21.Location = New System.Drawing.Point(157, 16)
        Me.GroupBox21.Name = "GroupBox21"
        Me.GroupBox21.Size = New System.Drawing.Size(145, 62)
        Me.GroupBox21.TabIndex = 8
        Me.GroupBox21.TabStop = False
        Me.GroupBox21.Text = "Anomalia na Célula"
        '
        'GroupBox20
        '
        Me.GroupBox20.Controls.Add(Me.VbStatusAnomaliaTempIn)
        Me.GroupBox20.Location = New System.Drawing.Point(6, 152)
        Me.GroupBox20.Name = "GroupBox20"
        Me.GroupBox20.Size = New System.Drawing.Size(145, 62)
        Me.GroupBox20.TabIndex = 7
        Me.GroupBox20.TabStop = False
        Me.GroupBox20.Text = "Anomalia Temp. Interna"
        '
        'GroupBox19
        '
        Me.GroupBox19.Controls.Add(Me.VbStatusBalTarada)
        Me.GroupBox19.Location = New System.Drawing.Point(6, 84)
        Me.GroupBox19.Name = "GroupBox19"
        Me.GroupBox19.Size = New System.Drawing.Size(145, 62)
        Me.GroupBox19.TabIndex = 6
        Me.GroupBox19.TabStop = False
        Me.GroupBox19.Text = "Balança Tarada"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.VbStatusAnomaliaTensaoCel)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 220)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(145, 62)
        Me.GroupBox1.TabIndex = 6
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Anomalia tensão na célula"
        '
        'VbWidgetAl1C1
        '
        Me.VbWidgetAl1C1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbWidgetAl1C1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWidgetAl1C1.EnableCopyButton = False
        Me.VbWidgetAl1C1.Enabled = False
        Me.VbWidgetAl1C1.EnableDesignTimeDragResize = False
        Me.VbWidgetAl1C1.EnablePrintButton = False
        Me.VbWidgetAl1C1.EnableSaveButton = False
        Me.VbWidgetAl1C1.Location = New System.Drawing.Point(13, 10)
        Me.VbWidgetAl1C1.LockWidgetObjects = True
        Me.VbWidgetAl1C1.Name = "VbWidgetAl1C1"
        Me.VbWidgetAl1C1.Size = New System.Drawing.Size(46, 43)
        Me.VbWidgetAl1C1.TabIndex = 3
        Me.VbWidgetAl1C1.Widget.Background.Transparency = 100
        StopLight1.Background.Color = System.Drawing.Color.Transparent
        StopLight1.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight1.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight1.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight1.Background.Transparency = 100
        Bulb1.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Solid
        Bulb1.ActiveFill.Color = System.Drawing.Color.Red
        Bulb1.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb1.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.None
        Bulb1.BulbName = "Stop"
        Bulb1.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Solid
        Bulb1.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb1.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb1.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.None
        StopLight1.BulbList.Add(Bulb1)
        StopLight1.DeviceName = "StopLight "
        StopLight1.Location = New System.Drawing.Point(-18, -18)
        StopLight1.MarginBottom = 20
        StopLight1.MarginLeft = 20
        StopLight1.MarginRight = 20
        StopLight1.MarginTop = 20
        StopLight1.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetAl1C1.Widget.DeviceList.Add(StopLight1)
        Me.VbWidgetAl1C1.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'VbWidgetAl2C1
        '
        Me.VbWidgetAl2C1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbWidgetAl2C1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWidgetAl2C1.EnableCopyButton = False
        Me.VbWidgetAl2C1.Enabled = False
        Me.VbWidgetAl2C1.EnableDesignTimeDragResize = False
        Me.VbWidgetAl2C1.EnablePrintButton = False
        Me.VbWidgetAl2C1.EnableSaveButton = False
        Me.VbWidgetAl2C1.Location = New System.Drawing.Point(13, 10)
        Me.VbWidgetAl2C1.LockWidgetObjects = True
        Me.VbWidgetAl2C1.Name = "VbWidgetAl2C1"
        Me.VbWidgetAl2C1.Size = New System.Drawing.Size(46, 43)
        Me.VbWidgetAl2C1.TabIndex = 4
        Me.VbWidgetAl2C1.Widget.Background.Transparency = 100
        StopLight2.Background.Color = System.Drawing.Color.Transparent
        StopLight2.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight2.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight2.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight2.Background.Transparency = 100
        Bulb2.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Solid
        Bulb2.ActiveFill.Color = System.Drawing.Color.Red
        Bulb2.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb2.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.None
        Bulb2.BulbName = "Stop"
        Bulb2.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Solid
        Bulb2.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb2.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb2.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.None
        StopLight2.BulbList.Add(Bulb2)
        StopLight2.DeviceName = "StopLight "
        StopLight2.Location = New System.Drawing.Point(-18, -18)
        StopLight2.MarginBottom = 20
        StopLight2.MarginLeft = 20
        StopLight2.MarginRight = 20
        StopLight2.MarginTop = 20
        StopLight2.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetAl2C1.Widget.DeviceList.Add(StopLight2)
        Me.VbWidgetAl2C1.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'VbWidgetAl3C1
        '
        Me.VbWidgetAl3C1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbWidgetAl3C1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWidgetAl3C1.EnableCopyButton = False
        Me.VbWidgetAl3C1.Enabled = False
        Me.VbWidgetAl3C1.EnableDesignTimeDragResize = False
        Me.VbWidgetAl3C1.EnablePrintButton = False
        Me.VbWidgetAl3C1.EnableSaveButton = False
        Me.VbWidgetAl3C1.Location = New System.Drawing.Point(12, 10)
        Me.VbWidgetAl3C1.LockWidgetObjects = True
        Me.VbWidgetAl3C1.Name = "VbWidgetAl3C1"
        Me.VbWidgetAl3C1.Size = New System.Drawing.Size(46, 43)
        Me.VbWidgetAl3C1.TabIndex = 5
        Me.VbWidgetAl3C1.Widget.Background.Transparency = 100
        StopLight3.Background.Color = System.Drawing.Color.Transparent
        StopLight3.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight3.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight3.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight3.Background.Transparency = 100
        Bulb3.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Solid
        Bulb3.ActiveFill.Color = System.Drawing.Color.Red
        Bulb3.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb3.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.None
        Bulb3.BulbName = "Stop"
        Bulb3.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Solid
        Bulb3.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb3.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb3.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.None
        StopLight3.BulbList.Add(Bulb3)
        StopLight3.DeviceName = "StopLight "
        StopLight3.Location = New System.Drawing.Point(-18, -18)
        StopLight3.MarginBottom = 20
        StopLight3.MarginLeft = 20
        StopLight3.MarginRight = 20
        StopLight3.MarginTop = 20
        StopLight3.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetAl3C1.Widget.DeviceList.Add(StopLight3)
        Me.VbWidgetAl3C1.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'VbWidgetAl4C1
        '
        Me.VbWidgetAl4C1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbWidgetAl4C1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWidgetAl4C1.EnableCopyButton = False
        Me.VbWidgetAl4C1.Enabled = False
        Me.VbWidgetAl4C1.EnableDesignTimeDragResize = False
        Me.VbWidgetAl4C1.EnablePrintButton = False
        Me.VbWidgetAl4C1.EnableSaveButton = False
        Me.VbWidgetAl4C1.Location = New System.Drawing.Point(12, 10)
        Me.VbWidgetAl4C1.LockWidgetObjects = True
        Me.VbWidgetAl4C1.Name = "VbWidgetAl4C1"
        Me.VbWidgetAl4C1.Size = New System.Drawing.Size(46, 43)
        Me.VbWidgetAl4C1.TabIndex = 6
        Me.VbWidgetAl4C1.Widget.Background.Transparency = 100
        StopLight4.Background.Color = System.Drawing.Color.Transparent
        StopLight4.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight4.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight4.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight4.Background.Transparency = 100
        Bulb4.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Solid
        Bulb4.ActiveFill.Color = System.Drawing.Color.Red
        Bulb4.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb4.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.None
        Bulb4.BulbName = "Stop"
        Bulb4.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Solid
        Bulb4.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb4.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb4.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.None
        StopLight4.BulbList.Add(Bulb4)
        StopLight4.DeviceName = "StopLight "
        StopLight4.Location = New System.Drawing.Point(-18, -18)
        StopLight4.MarginBottom = 20
        StopLight4.MarginLeft = 20
        StopLight4.MarginRight = 20
        StopLight4.MarginTop = 20
        StopLight4.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetAl4C1.Widget.DeviceList.Add(StopLight4)
        Me.VbWidgetAl4C1.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'VbWidgetAl5C1
        '
        Me.VbWidgetAl5C1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbWidgetAl5C1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWidgetAl5C1.EnableCopyButton = False
        Me.VbWidgetAl5C1.Enabled = False
        Me.VbWidgetAl5C1.EnableDesignTimeDragResize = False
        Me.VbWidgetAl5C1.EnablePrintButton = False
        Me.VbWidgetAl5C1.EnableSaveButton = False
        Me.VbWidgetAl5C1.Location = New System.Drawing.Point(12, 10)
        Me.VbWidgetAl5C1.LockWidgetObjects = True
        Me.VbWidgetAl5C1.Name = "VbWidgetAl5C1"
        Me.VbWidgetAl5C1.Size = New System.Drawing.Size(46, 43)
        Me.VbWidgetAl5C1.TabIndex = 7
        Me.VbWidgetAl5C1.Widget.Background.Transparency = 100
        StopLight5.Background.Color = System.Drawing.Color.Transparent
        StopLight5.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight5.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight5.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight5.Background.Transparency = 100
        Bulb5.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Solid
        Bulb5.ActiveFill.Color = System.Drawing.Color.Red
        Bulb5.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb5.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.None
        Bulb5.BulbName = "Stop"
        Bulb5.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Solid
        Bulb5.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb5.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb5.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.None
        StopLight5.BulbList.Add(Bulb5)
        StopLight5.DeviceName = "StopLight "
        StopLight5.Location = New System.Drawing.Point(-18, -18)
        StopLight5.MarginBottom = 20
        StopLight5.MarginLeft = 20
        StopLight5.MarginRight = 20
        StopLight5.MarginTop = 20
        StopLight5.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetAl5C1.Widget.DeviceList.Add(StopLight5)
        Me.VbWidgetAl5C1.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'VbWidgetAl6C1
        '
        Me.VbWidgetAl6C1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbWidgetAl6C1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWidgetAl6C1.EnableCopyButton = False
        Me.VbWidgetAl6C1.Enabled = False
        Me.VbWidgetAl6C1.EnableDesignTimeDragResize = False
        Me.VbWidgetAl6C1.EnablePrintButton = False
        Me.VbWidgetAl6C1.EnableSaveButton = False
        Me.VbWidgetAl6C1.Location = New System.Drawing.Point(12, 10)
        Me.VbWidgetAl6C1.LockWidgetObjects = True
        Me.VbWidgetAl6C1.Name = "VbWidgetAl6C1"
        Me.VbWidgetAl6C1.Size = New System.Drawing.Size(46, 43)
        Me.VbWidgetAl6C1.TabIndex = 8
        Me.VbWidgetAl6C1.Widget.Background.Transparency = 100
        StopLight6.Background.Color = System.Drawing.Color.Transparent
        StopLight6.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight6.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight6.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight6.Background.Transparency = 100
        Bulb6.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Solid
        Bulb6.ActiveFill.Color = System.Drawing.Color.Red
        Bulb6.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb6.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.None
        Bulb6.BulbName = "Stop"
        Bulb6.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Solid
        Bulb6.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb6.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb6.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.None
        StopLight6.BulbList.Add(Bulb6)
        StopLight6.DeviceName = "StopLight "
        StopLight6.Location = New System.Drawing.Point(-18, -18)
        StopLight6.MarginBottom = 20
        StopLight6.MarginLeft = 20
        StopLight6.MarginRight = 20
        StopLight6.MarginTop = 20
        StopLight6.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetAl6C1.Widget.DeviceList.Add(StopLight6)
        Me.VbWidgetAl6C1.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'VbWidgetAl7C1
        '
        Me.VbWidgetAl7C1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbWidgetAl7C1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWidgetAl7C1.EnableCopyButton = False
        Me.VbWidgetAl7C1.Enabled = False
        Me.VbWidgetAl7C1.EnableDesignTimeDragResize = False
        Me.VbWidgetAl7C1.EnablePrintButton = False
        Me.VbWidgetAl7C1.EnableSaveButton = False
        Me.VbWidgetAl7C1.Location = New System.Drawing.Point(12, 10)
        Me.VbWidgetAl7C1.LockWidgetObjects = True
        Me.VbWidgetAl7C1.Name = "VbWidgetAl7C1"
        Me.VbWidgetAl7C1.Size = New System.Drawing.Size(46, 43)
        Me.VbWidgetAl7C1.TabIndex = 9
        Me.VbWidgetAl7C1.Widget.Background.Transparency = 100
        StopLight7.Background.Color = System.Drawing.Color.Transparent
        StopLight7.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight7.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight7.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight7.Background.Transparency = 100
        Bulb7.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Solid
        Bulb7.ActiveFill.Color = System.Drawing.Color.Red
        Bulb7.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb7.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.None
        Bulb7.BulbName = "Stop"
        Bulb7.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Solid
        Bulb7.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb7.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb7.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.None
        StopLight7.BulbList.Add(Bulb7)
        StopLight7.DeviceName = "StopLight "
        StopLight7.Location = New System.Drawing.Point(-18, -18)
        StopLight7.MarginBottom = 20
        StopLight7.MarginLeft = 20
        StopLight7.MarginRight = 20
        StopLight7.MarginTop = 20
        StopLight7.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetAl7C1.Widget.DeviceList.Add(StopLight7)
        Me.VbWidgetAl7C1.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'VbWidgetAl8C1
        '
        Me.VbWidgetAl8C1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbWidgetAl8C1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWidgetAl8C1.EnableCopyButton = False
        Me.VbWidgetAl8C1.Enabled = False
        Me.VbWidgetAl8C1.EnableDesignTimeDragResize = False
        Me.VbWidgetAl8C1.EnablePrintButton = False
        Me.VbWidgetAl8C1.EnableSaveButton = False
        Me.VbWidgetAl8C1.Location = New System.Drawing.Point(12, 10)
        Me.VbWidgetAl8C1.LockWidgetObjects = True
        Me.VbWidgetAl8C1.Name = "VbWidgetAl8C1"
        Me.VbWidgetAl8C1.Size = New System.Drawing.Size(46, 43)
        Me.VbWidgetAl8C1.TabIndex = 10
        Me.VbWidgetAl8C1.Widget.Background.Transparency = 100
        StopLight8.Background.Color = System.Drawing.Color.Transparent
        StopLight8.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight8.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight8.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight8.Background.Transparency = 100
        Bulb8.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Solid
        Bulb8.ActiveFill.Color = System.Drawing.Color.Red
        Bulb8.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb8.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.None
        Bulb8.BulbName = "Stop"
        Bulb8.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Solid
        Bulb8.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb8.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb8.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.None
        StopLight8.BulbList.Add(Bulb8)
        StopLight8.DeviceName = "StopLight "
        StopLight8.Location = New System.Drawing.Point(-18, -18)
        StopLight8.MarginBottom = 20
        StopLight8.MarginLeft = 20
        StopLight8.MarginRight = 20
        StopLight8.MarginTop = 20
        StopLight8.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetAl8C1.Widget.DeviceList.Add(StopLight8)
        Me.VbWidgetAl8C1.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'VbWidgetAl9C1
        '
        Me.VbWidgetAl9C1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbWidgetAl9C1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWidgetAl9C1.EnableCopyButton = False
        Me.VbWidgetAl9C1.Enabled = False
        Me.VbWidgetAl9C1.EnableDesignTimeDragResize = False
        Me.VbWidgetAl9C1.EnablePrintButton = False
        Me.VbWidgetAl9C1.EnableSaveButton = False
        Me.VbWidgetAl9C1.Location = New System.Drawing.Point(13, 10)
        Me.VbWidgetAl9C1.LockWidgetObjects = True
        Me.VbWidgetAl9C1.Name = "VbWidgetAl9C1"
        Me.VbWidgetAl9C1.Size = New System.Drawing.Size(46, 43)
        Me.VbWidgetAl9C1.TabIndex = 11
        Me.VbWidgetAl9C1.Widget.Background.Transparency = 100
        StopLight9.Background.Color = System.Drawing.Color.Transparent
        StopLight9.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight9.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight9.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight9.Background.Transparency = 100
        Bulb9.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Solid
        Bulb9.ActiveFill.Color = System.Drawing.Color.Red
        Bulb9.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb9.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.None
        Bulb9.BulbName = "Stop"
        Bulb9.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Solid
        Bulb9.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb9.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb9.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.None
        StopLight9.BulbList.Add(Bulb9)
        StopLight9.DeviceName = "StopLight "
        StopLight9.Location = New System.Drawing.Point(-18, -18)
        StopLight9.MarginBottom = 20
        StopLight9.MarginLeft = 20
        StopLight9.MarginRight = 20
        StopLight9.MarginTop = 20
        StopLight9.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetAl9C1.Widget.DeviceList.Add(StopLight9)
        Me.VbWidgetAl9C1.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'VbWidgetAl10C1
        '
        Me.VbWidgetAl10C1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbWidgetAl10C1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWidgetAl10C1.EnableCopyButton = False
        Me.VbWidgetAl10C1.Enabled = False
        Me.VbWidgetAl10C1.EnableDesignTimeDragResize = False
        Me.VbWidgetAl10C1.EnablePrintButton = False
        Me.VbWidgetAl10C1.EnableSaveButton = False
        Me.VbWidgetAl10C1.Location = New System.Drawing.Point(13, 10)
        Me.VbWidgetAl10C1.LockWidgetObjects = True
        Me.VbWidgetAl10C1.Name = "VbWidgetAl10C1"
        Me.VbWidgetAl10C1.Size = New System.Drawing.Size(46, 43)
        Me.VbWidgetAl10C1.TabIndex = 12
        Me.VbWidgetAl10C1.Widget.Background.Transparency = 100
        StopLight10.Background.Color = System.Drawing.Color.Transparent
        StopLight10.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight10.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight10.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight10.Background.Transparency = 100
        Bulb10.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Solid
        Bulb10.ActiveFill.Color = System.Drawing.Color.Red
        Bulb10.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb10.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.None
        Bulb10.BulbName = "Stop"
        Bulb10.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Solid
        Bulb10.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb10.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb10.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.None
        StopLight10.BulbList.Add(Bulb10)
        StopLight10.DeviceName = "StopLight "
        StopLight10.Location = New System.Drawing.Point(-18, -18)
        StopLight10.MarginBottom = 20
        StopLight10.MarginLeft = 20
        StopLight10.MarginRight = 20
        StopLight10.MarginTop = 20
        StopLight10.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetAl10C1.Widget.DeviceList.Add(StopLight10)
        Me.VbWidgetAl10C1.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'VbWidgetAl11C1
        '
        Me.VbWidgetAl11C1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbWidgetAl11C1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWidgetAl11C1.EnableCopyButton = False
        Me.VbWidgetAl11C1.Enabled = False
        Me.VbWidgetAl11C1.EnableDesignTimeDragResize = False
        Me.VbWidgetAl11C1.EnablePrintButton = False
        Me.VbWidgetAl11C1.EnableSaveButton = False
        Me.VbWidgetAl11C1.Location = New System.Drawing.Point(12, 10)
        Me.VbWidgetAl11C1.LockWidgetObjects = True
        Me.VbWidgetAl11C1.Name = "VbWidgetAl11C1"
        Me.VbWidgetAl11C1.Size = New System.Drawing.Size(46, 43)
        Me.VbWidgetAl11C1.TabIndex = 13
        Me.VbWidgetAl11C1.Widget.Background.Transparency = 100
        StopLight11.Background.Color = System.Drawing.Color.Transparent
        StopLight11.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight11.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight11.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight11.Background.Transparency = 100
        Bulb11.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Solid
        Bulb11.ActiveFill.Color = System.Drawing.Color.Red
        Bulb11.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb11.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.None
        Bulb11.BulbName = "Stop"
        Bulb11.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Solid
        Bulb11.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb11.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb11.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.None
        StopLight11.BulbList.Add(Bulb11)
        StopLight11.DeviceName = "StopLight "
        StopLight11.Location = New System.Drawing.Point(-18, -18)
        StopLight11.MarginBottom = 20
        StopLight11.MarginLeft = 20
        StopLight11.MarginRight = 20
        StopLight11.MarginTop = 20
        StopLight11.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetAl11C1.Widget.DeviceList.Add(StopLight11)
        Me.VbWidgetAl11C1.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'VbWidgetAl12C1
        '
        Me.VbWidgetAl12C1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbWidgetAl12C1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWidgetAl12C1.EnableCopyButton = False
        Me.VbWidgetAl12C1.Enabled = False
        Me.VbWidgetAl12C1.EnableDesignTimeDragResize = False
        Me.VbWidgetAl12C1.EnablePrintButton = False
        Me.VbWidgetAl12C1.EnableSaveButton = False
        Me.VbWidgetAl12C1.Location = New System.Drawing.Point(12, 10)
        Me.VbWidgetAl12C1.LockWidgetObjects = True
        Me.VbWidgetAl12C1.Name = "VbWidgetAl12C1"
        Me.VbWidgetAl12C1.Size = New System.Drawing.Size(46, 43)
        Me.VbWidgetAl12C1.TabIndex = 14
        Me.VbWidgetAl12C1.Widget.Background.Transparency = 100
        StopLight12.Background.Color = System.Drawing.Color.Transparent
        StopLight12.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight12.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight12.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight12.Background.Transparency = 100
        Bulb12.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Solid
        Bulb12.ActiveFill.Color = System.Drawing.Color.Red
        Bulb12.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb12.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.None
        Bulb12.BulbName = "Stop"
        Bulb12.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Solid
        Bulb12.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb12.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb12.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.None
        StopLight12.BulbList.Add(Bulb12)
        StopLight12.DeviceName = "StopLight "
        StopLight12.Location = New System.Drawing.Point(-18, -18)
        StopLight12.MarginBottom = 20
        StopLight12.MarginLeft = 20
        StopLight12.MarginRight = 20
        StopLight12.MarginTop = 20
        StopLight12.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetAl12C1.Widget.DeviceList.Add(StopLight12)
        Me.VbWidgetAl12C1.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'VbWidgetAl13C1
        '
        Me.VbWidgetAl13C1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbWidgetAl13C1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWidgetAl13C1.EnableCopyButton = False
        Me.VbWidgetAl13C1.Enabled = False
        Me.VbWidgetAl13C1.EnableDesignTimeDragResize = False
        Me.VbWidgetAl13C1.EnablePrintButton = False
        Me.VbWidgetAl13C1.EnableSaveButton = False
        Me.VbWidgetAl13C1.Location = New System.Drawing.Point(12, 10)
        Me.VbWidgetAl13C1.LockWidgetObjects = True
        Me.VbWidgetAl13C1.Name = "VbWidgetAl13C1"
        Me.VbWidgetAl13C1.Size = New System.Drawing.Size(46, 43)
        Me.VbWidgetAl13C1.TabIndex = 15
        Me.VbWidgetAl13C1.Widget.Background.Transparency = 100
        StopLight13.Background.Color = System.Drawing.Color.Transparent
        StopLight13.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight13.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight13.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight13.Background.Transparency = 100
        Bulb13.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Solid
        Bulb13.ActiveFill.Color = System.Drawing.Color.Red
        Bulb13.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb13.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.None
        Bulb13.BulbName = "Stop"
        Bulb13.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Solid
        Bulb13.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb13.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb13.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.None
        StopLight13.BulbList.Add(Bulb13)
        StopLight13.DeviceName = "StopLight "
        StopLight13.Location = New System.Drawing.Point(-18, -18)
        StopLight13.MarginBottom = 20
        StopLight13.MarginLeft = 20
        StopLight13.MarginRight = 20
        StopLight13.MarginTop = 20
        StopLight13.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetAl13C1.Widget.DeviceList.Add(StopLight13)
        Me.VbWidgetAl13C1.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'VbWidgetAl14C1
        '
        Me.VbWidgetAl14C1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbWidgetAl14C1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWidgetAl14C1.EnableCopyButton = False
        Me.VbWidgetAl14C1.Enabled = False
        Me.VbWidgetAl14C1.EnableDesignTimeDragResize = False
        Me.VbWidgetAl14C1.EnablePrintButton = False
        Me.VbWidgetAl14C1.EnableSaveButton = False
        Me.VbWidgetAl14C1.Location = New System.Drawing.Point(12, 10)
        Me.VbWidgetAl14C1.LockWidgetObjects = True
        Me.VbWidgetAl14C1.Name = "VbWidgetAl14C1"
        Me.VbWidgetAl14C1.Size = New System.Drawing.Size(46, 43)
        Me.VbWidgetAl14C1.TabIndex = 16
        Me.VbWidgetAl14C1.Widget.Background.Transparency = 100
        StopLight14.Background.Color = System.Drawing.Color.Transparent
        StopLight14.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight14.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight14.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight14.Background.Transparency = 100
        Bulb14.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Solid
        Bulb14.ActiveFill.Color = System.Drawing.Color.Red
        Bulb14.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb14.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.None
        Bulb14.BulbName = "Stop"
        Bulb14.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Solid
        Bulb14.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb14.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb14.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.None
        StopLight14.BulbList.Add(Bulb14)
        StopLight14.DeviceName = "StopLight "
        StopLight14.Location = New System.Drawing.Point(-18, -18)
        StopLight14.MarginBottom = 20
        StopLight14.MarginLeft = 20
        StopLight14.MarginRight = 20
        StopLight14.MarginTop = 20
        StopLight14.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetAl14C1.Widget.DeviceList.Add(StopLight14)
        Me.VbWidgetAl14C1.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'VbWidgetAl15C1
        '
        Me.VbWidgetAl15C1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbWidgetAl15C1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWidgetAl15C1.EnableCopyButton = False
        Me.VbWidgetAl15C1.Enabled = False
        Me.VbWidgetAl15C1.EnableDesignTimeDragResize = False
        Me.VbWidgetAl15C1.EnablePrintButton = False
        Me.VbWidgetAl15C1.EnableSaveButton = False
        Me.VbWidgetAl15C1.Location = New System.Drawing.Point(12, 10)
        Me.VbWidgetAl15C1.LockWidgetObjects = True
        Me.VbWidgetAl15C1.Name = "VbWidgetAl15C1"
        Me.VbWidgetAl15C1.Size = New System.Drawing.Size(46, 43)
        Me.VbWidgetAl15C1.TabIndex = 17
        Me.VbWidgetAl15C1.Widget.Background.Transparency = 100
        StopLight15.Background.Color = System.Drawing.Color.Transparent
        StopLight15.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight15.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight15.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight15.Background.Transparency = 100
        Bulb15.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Solid
        Bulb15.ActiveFill.Color = System.Drawing.Color.Red
        Bulb15.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb15.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.None
        Bulb15.BulbName = "Stop"
        Bulb15.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Solid
        Bulb15.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb15.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb15.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.None
        StopLight15.BulbList.Add(Bulb15)
        StopLight15.DeviceName = "StopLight "
        StopLight15.Location = New System.Drawing.Point(-18, -18)
        StopLight15.MarginBottom = 20
        StopLight15.MarginLeft = 20
        StopLight15.MarginRight = 20
        StopLight15.MarginTop = 20
        StopLight15.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetAl15C1.Widget.DeviceList.Add(StopLight15)
        Me.VbWidgetAl15C1.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'VbWidgetAl16C1
        '
        Me.VbWidgetAl16C1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbWidgetAl16C1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWidgetAl16C1.EnableCopyButton = False
        Me.VbWidgetAl16C1.Enabled = False
        Me.VbWidgetAl16C1.EnableDesignTimeDragResize = False
        Me.VbWidgetAl16C1.EnablePrintButton = False
        Me.VbWidgetAl16C1.EnableSaveButton = False
        Me.VbWidgetAl16C1.Location = New System.Drawing.Point(12, 10)
        Me.VbWidgetAl16C1.LockWidgetObjects = True
        Me.VbWidgetAl16C1.Name = "VbWidgetAl16C1"
        Me.VbWidgetAl16C1.Size = New System.Drawing.Size(46, 43)
        Me.VbWidgetAl16C1.TabIndex = 18
        Me.VbWidgetAl16C1.Widget.Background.Transparency = 100
        StopLight16.Background.Color = System.Drawing.Color.Transparent
        StopLight16.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight16.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight16.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight16.Background.Transparency = 100
        Bulb16.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Solid
        Bulb16.ActiveFill.Color = System.Drawing.Color.Red
        Bulb16.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb16.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.None
        Bulb16.BulbName = "Stop"
        Bulb16.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Solid
        Bulb16.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb16.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb16.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.None
        StopLight16.BulbList.Add(Bulb16)
        StopLight16.DeviceName = "StopLight "
        StopLight16.Location = New System.Drawing.Point(-18, -18)
        StopLight16.MarginBottom = 20
        StopLight16.MarginLeft = 20
        StopLight16.MarginRight = 20
        StopLight16.MarginTop = 20
        StopLight16.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetAl16C1.Widget.DeviceList.Add(StopLight16)
        Me.VbWidgetAl16C1.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'VbWidgetRele1
        '
        Me.VbWidgetRele1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbWidgetRele1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWidgetRele1.EnableCopyButton = False
        Me.VbWidgetRele1.Enabled = False
        Me.VbWidgetRele1.EnableDesignTimeDragResize = False
        Me.VbWidgetRele1.EnablePrintButton = False
        Me.VbWidgetRele1.EnableSaveButton = False
        Me.VbWidgetRele1.Location = New System.Drawing.Point(7, 10)
        Me.VbWidgetRele1.LockWidgetObjects = True
        Me.VbWidgetRele1.Name = "VbWidgetRele1"
        Me.VbWidgetRele1.Size = New System.Drawing.Size(46, 43)
        Me.VbWidgetRele1.TabIndex = 19
        Me.VbWidgetRele1.Widget.Background.Transparency = 100
        StopLight17.Background.Color = System.Drawing.Color.Transparent
        StopLight17.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight17.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight17.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight17.Background.Transparency = 100
        Bulb17.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Solid
        Bulb17.ActiveFill.Color = System.Drawing.Color.Red
        Bulb17.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb17.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.None
        Bulb17.BulbName = "Stop"
        Bulb17.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Solid
        Bulb17.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb17.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb17.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.None
        StopLight17.BulbList.Add(Bulb17)
        StopLight17.DeviceName = "StopLight "
        StopLight17.Location = New System.Drawing.Point(-18, -18)
        StopLight17.MarginBottom = 20
        StopLight17.MarginLeft = 20
        StopLight17.MarginRight = 20
        StopLight17.MarginTop = 20
        StopLight17.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetRele1.Widget.DeviceList.Add(StopLight17)
        Me.VbWidgetRele1.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'VbWidgetStatusMem
        '
        Me.VbWidgetStatusMem.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbWidgetStatusMem.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWidgetStatusMem.EnableCopyButton = False
        Me.VbWidgetStatusMem.Enabled = False
        Me.VbWidgetStatusMem.EnableDesignTimeDragResize = False
        Me.VbWidgetStatusMem.EnablePrintButton = False
        Me.VbWidgetStatusMem.EnableSaveButton = False
        Me.VbWidgetStatusMem.Location = New System.Drawing.Point(49, 10)
        Me.VbWidgetStatusMem.LockWidgetObjects = True
        Me.VbWidgetStatusMem.Name = "VbWidgetStatusMem"
        Me.VbWidgetStatusMem.Size = New System.Drawing.Size(46, 43)
        Me.VbWidgetStatusMem.TabIndex = 20
        Me.VbWidgetStatusMem.Widget.Background.Transparency = 100
        StopLight18.Background.Color = System.Drawing.Color.Transparent
        StopLight18.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight18.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight18.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight18.Background.Transparency = 100
        Bulb18.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Solid
        Bulb18.ActiveFill.Color = System.Drawing.Color.Red
        Bulb18.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb18.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.None
        Bulb18.BulbName = "Stop"
        Bulb18.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Solid
        Bulb18.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb18.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb18.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.None
        StopLight18.BulbList.Add(Bulb18)
        StopLight18.DeviceName = "StopLight "
        StopLight18.Location = New System.Drawing.Point(-18, -18)
        StopLight18.MarginBottom = 20
        StopLight18.MarginLeft = 20
        StopLight18.MarginRight = 20
        StopLight18.MarginTop = 20
        StopLight18.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetStatusMem.Widget.DeviceList.Add(StopLight18)
        Me.VbWidgetStatusMem.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'VbStatusBalTarada
        '
        Me.VbStatusBalTarada.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbStatusBalTarada.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbStatusBalTarada.EnableCopyButton = False
        Me.VbStatusBalTarada.Enabled = False
        Me.VbStatusBalTarada.EnableDesignTimeDragResize = False
        Me.VbStatusBalTarada.EnablePrintButton = False
        Me.VbStatusBalTarada.EnableSaveButton = False
        Me.VbStatusBalTarada.Location = New System.Drawing.Point(49, 10)
        Me.VbStatusBalTarada.LockWidgetObjects = True
        Me.VbStatusBalTarada.Name = "VbStatusBalTarada"
        Me.VbStatusBalTarada.Size = New System.Drawing.Size(46, 43)
        Me.VbStatusBalTarada.TabIndex = 20
        Me.VbStatusBalTarada.Widget.Background.Transparency = 100
        StopLight19.Background.Color = System.Drawing.Color.Transparent
        StopLight19.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight19.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight19.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight19.Background.Transparency = 100
        Bulb19.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Solid
        Bulb19.ActiveFill.Color = System.Drawing.Color.Red
        Bulb19.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb19.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.None
        Bulb19.BulbName = "Stop"
        Bulb19.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Solid
        Bulb19.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb19.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb19.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.None
        StopLight19.BulbList.Add(Bulb19)
        StopLight19.DeviceName = "StopLight "
        StopLight19.Location = New System.Drawing.Point(-18, -18)
        StopLight19.MarginBottom = 20
        StopLight19.MarginLeft = 20
        StopLight19.MarginRight = 20
        StopLight19.MarginTop = 20
        StopLight19.Size = New System.Drawing.Size(79, 77)
        Me.VbStatusBalTarada.Widget.DeviceList.Add(StopLight19)
        Me.VbStatusBalTarada.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'VbStatusAnomaliaTempIn
        '
        Me.VbStatusAnomaliaTempIn.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbStatusAnomaliaTempIn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbStatusAnomaliaTempIn.EnableCopyButton = False
        Me.VbStatusAnomaliaTempIn.Enabled = False
        Me.VbStatusAnomaliaTempIn.EnableDesignTimeDragResize = False
        Me.VbStatusAnomaliaTempIn.EnablePrintButton = False
        Me.VbStatusAnomaliaTempIn.EnableSaveButton = False
        Me.VbStatusAnomaliaTempIn.Location = New System.Drawing.Point(49, 10)
        Me.VbStatusAnomaliaTempIn.LockWidgetObjects = True
        Me.VbStatusAnomaliaTempIn.Name = "VbStatusAnomaliaTempIn"
        Me.VbStatusAnomaliaTempIn.Size = New System.Drawing.Size(46, 43)
        Me.VbStatusAnomaliaTempIn.TabIndex = 20
        Me.VbStatusAnomaliaTempIn.Widget.Background.Transparency = 100
        StopLight20.Background.Color = System.Drawing.Color.Transparent
        StopLight20.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight20.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight20.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight20.Background.Transparency = 100
        Bulb20.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Solid
        Bulb20.ActiveFill.Color = System.Drawing.Color.Red
        Bulb20.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb20.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.None
        Bulb20.BulbName = "Stop"
        Bulb20.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Solid
        Bulb20.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb20.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb20.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.None
        StopLight20.BulbList.Add(Bulb20)
        StopLight20.DeviceName = "StopLight "
        StopLight20.Location = New System.Drawing.Point(-18, -18)
        StopLight20.MarginBottom = 20
        StopLight20.MarginLeft = 20
        StopLight20.MarginRight = 20
        StopLight20.MarginTop = 20
        StopLight20.Size = New System.Drawing.Size(79, 77)
        Me.VbStatusAnomaliaTempIn.Widget.DeviceList.Add(StopLight20)
        Me.VbStatusAnomaliaTempIn.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'VbStatusAnomaliaTensaoCel
        '
        Me.VbStatusAnomaliaTensaoCel.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbStatusAnomaliaTensaoCel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbStatusAnomaliaTensaoCel.EnableCopyButton = False
        Me.VbStatusAnomaliaTensaoCel.Enabled = False
        Me.VbStatusAnomaliaTensaoCel.EnableDesignTimeDragResize = False
        Me.VbStatusAnomaliaTensaoCel.EnablePrintButton = False
        Me.VbStatusAnomaliaTensaoCel.EnableSaveButton = False
        Me.VbStatusAnomaliaTensaoCel.Location = New System.Drawing.Point(49, 10)
        Me.VbStatusAnomaliaTensaoCel.LockWidgetObjects = True
        Me.VbStatusAnomaliaTensaoCel.Name = "VbStatusAnomaliaTensaoCel"
        Me.VbStatusAnomaliaTensaoCel.Size = New System.Drawing.Size(46, 43)
        Me.VbStatusAnomaliaTensaoCel.TabIndex = 20
        Me.VbStatusAnomaliaTensaoCel.Widget.Background.Transparency = 100
        StopLight21.Background.Color = System.Drawing.Color.Transparent
        StopLight21.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight21.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight21.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight21.Background.Transparency = 100
        Bulb21.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Solid
        Bulb21.ActiveFill.Color = System.Drawing.Color.Red
        Bulb21.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb21.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.None
        Bulb21.BulbName = "Stop"
        Bulb21.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Solid
        Bulb21.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb21.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb21.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.None
        StopLight21.BulbList.Add(Bulb21)
        StopLight21.DeviceName = "StopLight "
        StopLight21.Location = New System.Drawing.Point(-18, -18)
        StopLight21.MarginBottom = 20
        StopLight21.MarginLeft = 20
        StopLight21.MarginRight = 20
        StopLight21.MarginTop = 20
        StopLight21.Size = New System.Drawing.Size(79, 77)
        Me.VbStatusAnomaliaTensaoCel.Widget.DeviceList.Add(StopLight21)
        Me.VbStatusAnomaliaTensaoCel.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'VbStatusAnomaliaCelula
        '
        Me.VbStatusAnomaliaCelula.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbStatusAnomaliaCelula.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbStatusAnomaliaCelula.EnableCopyButton = False
        Me.VbStatusAnomaliaCelula.Enabled = False
        Me.VbStatusAnomaliaCelula.EnableDesignTimeDragResize = False
        Me.VbStatusAnomaliaCelula.EnablePrintButton = False
        Me.VbStatusAnomaliaCelula.EnableSaveButton = False
        Me.VbStatusAnomaliaCelula.Location = New System.Drawing.Point(49, 10)
        Me.VbStatusAnomaliaCelula.LockWidgetObjects = True
        Me.VbStatusAnomaliaCelula.Name = "VbStatusAnomaliaCelula"
        Me.VbStatusAnomaliaCelula.Size = New System.Drawing.Size(46, 43)
        Me.VbStatusAnomaliaCelula.TabIndex = 21
        Me.VbStatusAnomaliaCelula.Widget.Background.Transparency = 100
        StopLight22.Background.Color = System.Drawing.Color.Transparent
        StopLight22.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight22.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight22.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight22.Background.Transparency = 100
        Bulb22.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Solid
        Bulb22.ActiveFill.Color = System.Drawing.Color.Red
        Bulb22.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb22.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.None
        Bulb22.BulbName = "Stop"
        Bulb22.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Solid
        Bulb22.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb22.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb22.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.None
        StopLight22.BulbList.Add(Bulb22)
        StopLight22.DeviceName = "StopLight "
        StopLight22.Location = New System.Drawing.Point(-18, -18)
        StopLight22.MarginBottom = 20
        StopLight22.MarginLeft = 20
        StopLight22.MarginRight = 20
        StopLight22.MarginTop = 20
        StopLight22.Size = New System.Drawing.Size(79, 77)
        Me.VbStatusAnomaliaCelula.Widget.DeviceList.Add(StopLight22)
        Me.VbStatusAnomaliaCelula.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'VbStatusPesoExcedido
        '
        Me.VbStatusPesoExcedido.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbStatusPesoExcedido.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbStatusPesoExcedido.EnableCopyButton = False
        Me.VbStatusPesoExcedido.Enabled = False
        Me.VbStatusPesoExcedido.EnableDesignTimeDragResize = False
        Me.VbStatusPesoExcedido.EnablePrintButton = False
        Me.VbStatusPesoExcedido.EnableSaveButton = False
        Me.VbStatusPesoExcedido.Location = New System.Drawing.Point(49, 10)
        Me.VbStatusPesoExcedido.LockWidgetObjects = True
        Me.VbStatusPesoExcedido.Name = "VbStatusPesoExcedido"
        Me.VbStatusPesoExcedido.Size = New System.Drawing.Size(46, 43)
        Me.VbStatusPesoExcedido.TabIndex = 21
        Me.VbStatusPesoExcedido.Widget.Background.Transparency = 100
        StopLight23.Background.Color = System.Drawing.Color.Transparent
        StopLight23.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight23.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight23.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight23.Background.Transparency = 100
        Bulb23.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Solid
        Bulb23.ActiveFill.Color = System.Drawing.Color.Red
        Bulb23.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb23.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.None
        Bulb23.BulbName = "Stop"
        Bulb23.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Solid
        Bulb23.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb23.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb23.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.None
        StopLight23.BulbList.Add(Bulb23)
        StopLight23.DeviceName = "StopLight "
        StopLight23.Location = New System.Drawing.Point(-18, -18)
        StopLight23.MarginBottom = 20
        StopLight23.MarginLeft = 20
        StopLight23.MarginRight = 20
        StopLight23.MarginTop = 20
        StopLight23.Size = New System.Drawing.Size(79, 77)
        Me.VbStatusPesoExcedido.Widget.DeviceList.Add(StopLight23)
        Me.VbStatusPesoExcedido.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'VbStatusPesagemNegativa
        '
        Me.VbStatusPesagemNegativa.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbStatusPesagemNegativa.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbStatusPesagemNegativa.EnableCopyButton = False
        Me.VbStatusPesagemNegativa.Enabled = False
        Me.VbStatusPesagemNegativa.EnableDesignTimeDragResize = False
        Me.VbStatusPesagemNegativa.EnablePrintButton = False
        Me.VbStatusPesagemNegativa.EnableSaveButton = False
        Me.VbStatusPesagemNegativa.Location = New System.Drawing.Point(49, 10)
        Me.VbStatusPesagemNegativa.LockWidgetObjects = True
        Me.VbStatusPesagemNegativa.Name = "VbStatusPesagemNegativa"
        Me.VbStatusPesagemNegativa.Size = New System.Drawing.Size(46, 43)
        Me.VbStatusPesagemNegativa.TabIndex = 21
        Me.VbStatusPesagemNegativa.Widget.Background.Transparency = 100
        StopLight24.Background.Color = System.Drawing.Color.Transparent
        StopLight24.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight24.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight24.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight24.Background.Transparency = 100
        Bulb24.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Solid
        Bulb24.ActiveFill.Color = System.Drawing.Color.Red
        Bulb24.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb24.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.None
        Bulb24.BulbName = "Stop"
        Bulb24.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Solid
        Bulb24.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb24.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb24.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.None
        StopLight24.BulbList.Add(Bulb24)
        StopLight24.DeviceName = "StopLight "
        StopLight24.Location = New System.Drawing.Point(-18, -18)
        StopLight24.MarginBottom = 20
        StopLight24.MarginLeft = 20
        StopLight24.MarginRight = 20
        StopLight24.MarginTop = 20
        StopLight24.Size = New System.Drawing.Size(79, 77)
        Me.VbStatusPesagemNegativa.Widget.DeviceList.Add(StopLight24)
        Me.VbStatusPesagemNegativa.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'VbStatusPesagemInstal
        '
        Me.VbStatusPesagemInstal.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbStatusPesagemInstal.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbStatusPesagemInstal.EnableCopyButton = False
        Me.VbStatusPesagemInstal.Enabled = False
        Me.VbStatusPesagemInstal.EnableDesignTimeDragResize = False
        Me.VbStatusPesagemInstal.EnablePrintButton = False
        Me.VbStatusPesagemInstal.EnableSaveButton = False
        Me.VbStatusPesagemInstal.Location = New System.Drawing.Point(49, 10)
        Me.VbStatusPesagemInstal.LockWidgetObjects = True
        Me.VbStatusPesagemInstal.Name = "VbStatusPesagemInstal"
        Me.VbStatusPesagemInstal.Size = New System.Drawing.Size(46, 43)
        Me.VbStatusPesagemInstal.TabIndex = 21
        Me.VbStatusPesagemInstal.Widget.Background.Transparency = 100
        StopLight25.Background.Color = System.Drawing.Color.Transparent
        StopLight25.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight25.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight25.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight25.Background.Transparency = 100
        Bulb25.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Solid
        Bulb25.ActiveFill.Color = System.Drawing.Color.Red
        Bulb25.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb25.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.None
        Bulb25.BulbName = "Stop"
        Bulb25.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Solid
        Bulb25.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb25.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb25.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.None
        StopLight25.BulbList.Add(Bulb25)
        StopLight25.DeviceName = "StopLight "
        StopLight25.Location = New System.Drawing.Point(-18, -18)
        StopLight25.MarginBottom = 20
        StopLight25.MarginLeft = 20
        StopLight25.MarginRight = 20
        StopLight25.MarginTop = 20
        StopLight25.Size = New System.Drawing.Size(79, 77)
        Me.VbStatusPesagemInstal.Widget.DeviceList.Add(StopLight25)
        Me.VbStatusPesagemInstal.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'frmWCC201_MonitoraStatus
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(757, 361)
        Me.Controls.Add(Me.tabWCC201Status)
        Me.Controls.Add(Me.cmdClose)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmWCC201_MonitoraStatus"
        Me.Text = "WCC201 Status"
        Me.gbReles.ResumeLayout(False)
        Me.gbRele1.ResumeLayout(False)
        Me.gbAlarme1.ResumeLayout(False)
        Me.GroupBox18.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox17.ResumeLayout(False)
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.gbAlarme1Canal1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.tabWCC201Status.ResumeLayout(False)
        Me.tabAlarmes.ResumeLayout(False)
        Me.tabStatusGeral.ResumeLayout(False)
        Me.GroupBox24.ResumeLayout(False)
        Me.GroupBox23.ResumeLayout(False)
        Me.GroupBox22.ResumeLayout(False)
        Me.GroupBox21.ResumeLayout(False)
        Me.GroupBox20.ResumeLayout(False)
        Me.GroupBox19.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.VbWidgetAl1C1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VbWidgetAl2C1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VbWidgetAl3C1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VbWidgetAl4C1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VbWidgetAl5C1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VbWidgetAl6C1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VbWidgetAl7C1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VbWidgetAl8C1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VbWidgetAl9C1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VbWidgetAl10C1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VbWidgetAl11C1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VbWidgetAl12C1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VbWidgetAl13C1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VbWidgetAl14C1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VbWidgetAl15C1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VbWidgetAl16C1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VbWidgetRele1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VbWidgetStatusMem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VbStatusBalTarada, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VbStatusAnomaliaTempIn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VbStatusAnomaliaTensaoCel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VbStatusAnomaliaCelula, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VbStatusPesoExcedido, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VbStatusPesagemNegativa, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VbStatusPesagemInstal, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
