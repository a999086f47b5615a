<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWBT306_MonitoraStatus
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
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim StopLight125 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim Bulb211 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim StopLight126 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim Bulb212 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim StopLight98 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim Bulb165 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim StopLight88 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim Bulb153 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim StopLight105 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim Bulb172 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim StopLight115 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim Bulb182 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim StopLight102 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim Bulb169 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim StopLight106 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim Bulb173 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim StopLight107 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim Bulb174 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim StopLight108 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim Bulb175 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim StopLight91 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim Bulb157 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim StopLight111 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim Bulb178 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim StopLight113 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim Bulb180 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim StopLight109 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim Bulb176 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim StopLight94 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim Bulb160 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim StopLight89 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim Bulb154 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim StopLight87 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim Bulb161 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim StopLight104 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim Bulb171 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim StopLight100 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim Bulb167 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        cmdForceRele2 = New System.Windows.Forms.Button
        cmdForceRele1 = New System.Windows.Forms.Button
        cmdResetRele2 = New System.Windows.Forms.Button
        VbWSRRele2 = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        VbWSRRele1 = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        cmdClose = New System.Windows.Forms.Button
        cmdResetRele1 = New System.Windows.Forms.Button
        gbAlarme2 = New System.Windows.Forms.GroupBox
        gbAlarme2Canal1 = New System.Windows.Forms.GroupBox
        VbWidgetAl2C1 = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        gbAlarme1 = New System.Windows.Forms.GroupBox
        gbAlarme1Canal1 = New System.Windows.Forms.GroupBox
        VbWidgetAl1C1 = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        XtraTabControl1 = New DevExpress.XtraTab.XtraTabControl
        xtabStatusRele = New DevExpress.XtraTab.XtraTabPage
        GroupBox9 = New System.Windows.Forms.GroupBox
        lblModAR2 = New DevExpress.XtraEditors.LabelControl
        VbWSRModAtuaR2 = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        GroupBox11 = New System.Windows.Forms.GroupBox
        lblModAR1 = New DevExpress.XtraEditors.LabelControl
        VbWSRModAtuaR1 = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        GroupBox12 = New System.Windows.Forms.GroupBox
        lblAl2AR2 = New DevExpress.XtraEditors.LabelControl
        VbWSRA2R2 = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        GroupBox13 = New System.Windows.Forms.GroupBox
        lblAl2AR1 = New DevExpress.XtraEditors.LabelControl
        VbWSRA2R1 = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        GroupBox14 = New System.Windows.Forms.GroupBox
        lblAl1AR2 = New DevExpress.XtraEditors.LabelControl
        VbWSRA1R2 = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        GroupBox15 = New System.Windows.Forms.GroupBox
        lblAl1AR1 = New DevExpress.XtraEditors.LabelControl
        VbWSRA1R1 = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        GroupBox16 = New System.Windows.Forms.GroupBox
        lblRele2 = New DevExpress.XtraEditors.LabelControl
        GroupBox17 = New System.Windows.Forms.GroupBox
        lblRele1 = New DevExpress.XtraEditors.LabelControl
        xtabStatusAlarme = New DevExpress.XtraTab.XtraTabPage
        xtabStatusSonda = New DevExpress.XtraTab.XtraTabPage
        GroupBox10 = New System.Windows.Forms.GroupBox
        lblSSAccessoReg = New DevExpress.XtraEditors.LabelControl
        VbWSSAccessoReg = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        GroupBox7 = New System.Windows.Forms.GroupBox
        lblErroLinea = New DevExpress.XtraEditors.LabelControl
        VbWSSErroLinea = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        GroupBox8 = New System.Windows.Forms.GroupBox
        lblSSErroEprom = New DevExpress.XtraEditors.LabelControl
        VbWSSErroEprom = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        GroupBox5 = New System.Windows.Forms.GroupBox
        lblSSProbCS5524 = New DevExpress.XtraEditors.LabelControl
        VbWSSProblemaCS5524 = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        GroupBox6 = New System.Windows.Forms.GroupBox
        lblSSLoop = New DevExpress.XtraEditors.LabelControl
        VbWSSLoop = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        GroupBox3 = New System.Windows.Forms.GroupBox
        lblSSDefMaior = New DevExpress.XtraEditors.LabelControl
        VbWSSDefMaior = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        GroupBox4 = New System.Windows.Forms.GroupBox
        lblSSDefMenor = New DevExpress.XtraEditors.LabelControl
        VbWSSDEF_MENOR = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        GroupBox2 = New System.Windows.Forms.GroupBox
        lblSSCtrlOff = New DevExpress.XtraEditors.LabelControl
        VbWSSCtrlOff = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        GroupBox1 = New System.Windows.Forms.GroupBox
        lblStatusSLock = New DevExpress.XtraEditors.LabelControl
        VbWSSLock = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        CType(Me.VbWSRRele2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VbWSRRele1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbAlarme2.SuspendLayout()
        Me.gbAlarme2Canal1.SuspendLayout()
        CType(Me.VbWidgetAl2C1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbAlarme1.SuspendLayout()
        Me.gbAlarme1Canal1.SuspendLayout()
        CType(Me.VbWidgetAl1C1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabControl1.SuspendLayout()
        Me.xtabStatusRele.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        CType(Me.VbWSRModAtuaR2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox11.SuspendLayout()
        CType(Me.VbWSRModAtuaR1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox12.SuspendLayout()
        CType(Me.VbWSRA2R2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox13.SuspendLayout()
        CType(Me.VbWSRA2R1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox14.SuspendLayout()
        CType(Me.VbWSRA1R2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox15.SuspendLayout()
        CType(Me.VbWSRA1R1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox16.SuspendLayout()
        Me.GroupBox17.SuspendLayout()
        Me.xtabStatusAlarme.SuspendLayout()
        Me.xtabStatusSonda.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        CType(Me.VbWSSAccessoReg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox7.SuspendLayout()
        CType(Me.VbWSSErroLinea, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox8.SuspendLayout()
        CType(Me.VbWSSErroEprom, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        CType(Me.VbWSSProblemaCS5524, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox6.SuspendLayout()
        CType(Me.VbWSSLoop, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.VbWSSDefMaior, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        CType(Me.VbWSSDEF_MENOR, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.VbWSSCtrlOff, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.VbWSSLock, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdForceRele2
        '
        Me.cmdForceRele2.Location = New System.Drawing.Point(95, 311)
        Me.cmdForceRele2.Name = "cmdForceRele2"
        Me.cmdForceRele2.Size = New System.Drawing.Size(83, 29)
        Me.cmdForceRele2.TabIndex = 31
        Me.cmdForceRele2.Text = "Force Rele 2"
        Me.cmdForceRele2.UseVisualStyleBackColor = True
        '
        'cmdForceRele1
        '
        Me.cmdForceRele1.Location = New System.Drawing.Point(95, 276)
        Me.cmdForceRele1.Name = "cmdForceRele1"
        Me.cmdForceRele1.Size = New System.Drawing.Size(83, 29)
        Me.cmdForceRele1.TabIndex = 30
        Me.cmdForceRele1.Text = "Force Rele 1"
        Me.cmdForceRele1.UseVisualStyleBackColor = True
        '
        'cmdResetRele2
        '
        Me.cmdResetRele2.Location = New System.Drawing.Point(6, 311)
        Me.cmdResetRele2.Name = "cmdResetRele2"
        Me.cmdResetRele2.Size = New System.Drawing.Size(83, 29)
        Me.cmdResetRele2.TabIndex = 29
        Me.cmdResetRele2.Text = "Reset Rele 2"
        Me.cmdResetRele2.UseVisualStyleBackColor = True
        '
        'VbWSRRele2
        '
        Me.VbWSRRele2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbWSRRele2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWSRRele2.EnableCopyButton = False
        Me.VbWSRRele2.Enabled = False
        Me.VbWSRRele2.EnableDesignTimeDragResize = False
        Me.VbWSRRele2.EnablePrintButton = False
        Me.VbWSRRele2.EnableSaveButton = False
        Me.VbWSRRele2.Location = New System.Drawing.Point(0, 13)
        Me.VbWSRRele2.LockWidgetObjects = True
        Me.VbWSRRele2.Name = "VbWSRRele2"
        Me.VbWSRRele2.Size = New System.Drawing.Size(46, 40)
        Me.VbWSRRele2.TabIndex = 2
        Me.VbWSRRele2.Widget.Background.Transparency = CType(100, Byte)
        StopLight125.Background.Color = System.Drawing.Color.Transparent
        StopLight125.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight125.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight125.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight125.Background.Transparency = CType(100, Byte)
        Bulb211.ActiveFill.BackgroundType = CType(1, Byte)
        Bulb211.ActiveFill.Color = System.Drawing.Color.Red
        Bulb211.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb211.ActiveFill.GradientStyle = CType(22, Byte)
        Bulb211.BulbName = "Stop"
        Bulb211.InactiveFill.BackgroundType = CType(1, Byte)
        Bulb211.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb211.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb211.InactiveFill.GradientStyle = CType(22, Byte)
        StopLight125.BulbList.Add(Bulb211)
        StopLight125.DeviceName = "StopLight "
        StopLight125.Location = New System.Drawing.Point(-18, -18)
        StopLight125.MarginBottom = 20
        StopLight125.MarginLeft = 20
        StopLight125.MarginRight = 20
        StopLight125.MarginTop = 20
        StopLight125.Size = New System.Drawing.Size(79, 77)
        Me.VbWSRRele2.Widget.DeviceList.Add(StopLight125)
        Me.VbWSRRele2.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'VbWSRRele1
        '
        Me.VbWSRRele1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbWSRRele1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWSRRele1.EnableCopyButton = False
        Me.VbWSRRele1.Enabled = False
        Me.VbWSRRele1.EnableDesignTimeDragResize = False
        Me.VbWSRRele1.EnablePrintButton = False
        Me.VbWSRRele1.EnableSaveButton = False
        Me.VbWSRRele1.Location = New System.Drawing.Point(4, 13)
        Me.VbWSRRele1.LockWidgetObjects = True
        Me.VbWSRRele1.Name = "VbWSRRele1"
        Me.VbWSRRele1.Size = New System.Drawing.Size(46, 40)
        Me.VbWSRRele1.TabIndex = 2
        Me.VbWSRRele1.Widget.Background.Transparency = CType(100, Byte)
        StopLight126.Background.Color = System.Drawing.Color.Transparent
        StopLight126.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight126.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight126.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight126.Background.Transparency = CType(100, Byte)
        Bulb212.ActiveFill.BackgroundType = CType(1, Byte)
        Bulb212.ActiveFill.Color = System.Drawing.Color.Red
        Bulb212.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb212.ActiveFill.GradientStyle = CType(22, Byte)
        Bulb212.BulbName = "Stop"
        Bulb212.InactiveFill.BackgroundType = CType(1, Byte)
        Bulb212.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb212.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb212.InactiveFill.GradientStyle = CType(22, Byte)
        StopLight126.BulbList.Add(Bulb212)
        StopLight126.DeviceName = "StopLight "
        StopLight126.Location = New System.Drawing.Point(-18, -18)
        StopLight126.MarginBottom = 20
        StopLight126.MarginLeft = 20
        StopLight126.MarginRight = 20
        StopLight126.MarginTop = 20
        StopLight126.Size = New System.Drawing.Size(79, 77)
        Me.VbWSRRele1.Widget.DeviceList.Add(StopLight126)
        Me.VbWSRRele1.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(302, 310)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(83, 29)
        Me.cmdClose.TabIndex = 27
        Me.cmdClose.Text = "Fechar"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'cmdResetRele1
        '
        Me.cmdResetRele1.Location = New System.Drawing.Point(6, 276)
        Me.cmdResetRele1.Name = "cmdResetRele1"
        Me.cmdResetRele1.Size = New System.Drawing.Size(83, 29)
        Me.cmdResetRele1.TabIndex = 25
        Me.cmdResetRele1.Text = "Reset Rele 1"
        Me.cmdResetRele1.UseVisualStyleBackColor = True
        '
        'gbAlarme2
        '
        Me.gbAlarme2.Controls.Add(Me.gbAlarme2Canal1)
        Me.gbAlarme2.Location = New System.Drawing.Point(17, 115)
        Me.gbAlarme2.Name = "gbAlarme2"
        Me.gbAlarme2.Size = New System.Drawing.Size(85, 94)
        Me.gbAlarme2.TabIndex = 24
        Me.gbAlarme2.TabStop = False
        Me.gbAlarme2.Text = "Alarme 2"
        '
        'gbAlarme2Canal1
        '
        Me.gbAlarme2Canal1.Controls.Add(Me.VbWidgetAl2C1)
        Me.gbAlarme2Canal1.Location = New System.Drawing.Point(10, 19)
        Me.gbAlarme2Canal1.Name = "gbAlarme2Canal1"
        Me.gbAlarme2Canal1.Size = New System.Drawing.Size(60, 62)
        Me.gbAlarme2Canal1.TabIndex = 5
        Me.gbAlarme2Canal1.TabStop = False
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
        Me.VbWidgetAl2C1.Location = New System.Drawing.Point(7, 13)
        Me.VbWidgetAl2C1.LockWidgetObjects = True
        Me.VbWidgetAl2C1.Name = "VbWidgetAl2C1"
        Me.VbWidgetAl2C1.Size = New System.Drawing.Size(46, 40)
        Me.VbWidgetAl2C1.TabIndex = 2
        Me.VbWidgetAl2C1.Widget.Background.Transparency = CType(100, Byte)
        StopLight98.Background.Color = System.Drawing.Color.Transparent
        StopLight98.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight98.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight98.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight98.Background.Transparency = CType(100, Byte)
        Bulb165.ActiveFill.BackgroundType = CType(1, Byte)
        Bulb165.ActiveFill.Color = System.Drawing.Color.Red
        Bulb165.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb165.ActiveFill.GradientStyle = CType(22, Byte)
        Bulb165.BulbName = "Stop"
        Bulb165.InactiveFill.BackgroundType = CType(1, Byte)
        Bulb165.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb165.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb165.InactiveFill.GradientStyle = CType(22, Byte)
        StopLight98.BulbList.Add(Bulb165)
        StopLight98.DeviceName = "StopLight "
        StopLight98.Location = New System.Drawing.Point(-18, -18)
        StopLight98.MarginBottom = 20
        StopLight98.MarginLeft = 20
        StopLight98.MarginRight = 20
        StopLight98.MarginTop = 20
        StopLight98.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetAl2C1.Widget.DeviceList.Add(StopLight98)
        Me.VbWidgetAl2C1.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'gbAlarme1
        '
        Me.gbAlarme1.Controls.Add(Me.gbAlarme1Canal1)
        Me.gbAlarme1.Location = New System.Drawing.Point(17, 12)
        Me.gbAlarme1.Name = "gbAlarme1"
        Me.gbAlarme1.Size = New System.Drawing.Size(85, 97)
        Me.gbAlarme1.TabIndex = 23
        Me.gbAlarme1.TabStop = False
        Me.gbAlarme1.Text = "Alarme 1"
        '
        'gbAlarme1Canal1
        '
        Me.gbAlarme1Canal1.Controls.Add(Me.VbWidgetAl1C1)
        Me.gbAlarme1Canal1.Location = New System.Drawing.Point(12, 19)
        Me.gbAlarme1Canal1.Name = "gbAlarme1Canal1"
        Me.gbAlarme1Canal1.Size = New System.Drawing.Size(60, 62)
        Me.gbAlarme1Canal1.TabIndex = 5
        Me.gbAlarme1Canal1.TabStop = False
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
        Me.VbWidgetAl1C1.Location = New System.Drawing.Point(7, 13)
        Me.VbWidgetAl1C1.LockWidgetObjects = True
        Me.VbWidgetAl1C1.Name = "VbWidgetAl1C1"
        Me.VbWidgetAl1C1.Size = New System.Drawing.Size(46, 43)
        Me.VbWidgetAl1C1.TabIndex = 2
        Me.VbWidgetAl1C1.Widget.Background.Transparency = CType(100, Byte)
        StopLight88.Background.Color = System.Drawing.Color.Transparent
        StopLight88.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight88.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight88.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight88.Background.Transparency = CType(100, Byte)
        Bulb153.ActiveFill.BackgroundType = CType(1, Byte)
        Bulb153.ActiveFill.Color = System.Drawing.Color.Red
        Bulb153.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb153.ActiveFill.GradientStyle = CType(22, Byte)
        Bulb153.BulbName = "Stop"
        Bulb153.InactiveFill.BackgroundType = CType(1, Byte)
        Bulb153.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb153.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb153.InactiveFill.GradientStyle = CType(22, Byte)
        StopLight88.BulbList.Add(Bulb153)
        StopLight88.DeviceName = "StopLight "
        StopLight88.Location = New System.Drawing.Point(-18, -18)
        StopLight88.MarginBottom = 20
        StopLight88.MarginLeft = 20
        StopLight88.MarginRight = 20
        StopLight88.MarginTop = 20
        StopLight88.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetAl1C1.Widget.DeviceList.Add(StopLight88)
        Me.VbWidgetAl1C1.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'XtraTabControl1
        '
        Me.XtraTabControl1.Location = New System.Drawing.Point(11, 12)
        Me.XtraTabControl1.MultiLine = DevExpress.Utils.DefaultBoolean.[False]
        Me.XtraTabControl1.Name = "XtraTabControl1"
        Me.XtraTabControl1.SelectedTabPage = Me.xtabStatusRele
        Me.XtraTabControl1.Size = New System.Drawing.Size(428, 373)
        Me.XtraTabControl1.TabIndex = 32
        Me.XtraTabControl1.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.xtabStatusRele, Me.xtabStatusAlarme, Me.xtabStatusSonda})
        '
        'xtabStatusRele
        '
        Me.xtabStatusRele.Controls.Add(Me.cmdResetRele1)
        Me.xtabStatusRele.Controls.Add(Me.cmdClose)
        Me.xtabStatusRele.Controls.Add(Me.GroupBox9)
        Me.xtabStatusRele.Controls.Add(Me.cmdResetRele2)
        Me.xtabStatusRele.Controls.Add(Me.GroupBox11)
        Me.xtabStatusRele.Controls.Add(Me.cmdForceRele1)
        Me.xtabStatusRele.Controls.Add(Me.GroupBox12)
        Me.xtabStatusRele.Controls.Add(Me.cmdForceRele2)
        Me.xtabStatusRele.Controls.Add(Me.GroupBox13)
        Me.xtabStatusRele.Controls.Add(Me.GroupBox14)
        Me.xtabStatusRele.Controls.Add(Me.GroupBox15)
        Me.xtabStatusRele.Controls.Add(Me.GroupBox16)
        Me.xtabStatusRele.Controls.Add(Me.GroupBox17)
        Me.xtabStatusRele.Name = "xtabStatusRele"
        Me.xtabStatusRele.Size = New System.Drawing.Size(422, 347)
        Me.xtabStatusRele.Text = "Status Rele"
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.lblModAR2)
        Me.GroupBox9.Controls.Add(Me.VbWSRModAtuaR2)
        Me.GroupBox9.Location = New System.Drawing.Point(197, 200)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(188, 59)
        Me.GroupBox9.TabIndex = 21
        Me.GroupBox9.TabStop = False
        '
        'lblModAR2
        '
        Me.lblModAR2.Location = New System.Drawing.Point(58, 30)
        Me.lblModAR2.Name = "lblModAR2"
        Me.lblModAR2.Size = New System.Drawing.Size(102, 13)
        Me.lblModAR2.TabIndex = 3
        Me.lblModAR2.Text = "Modbus Atuou Rele 2"
        '
        'VbWSRModAtuaR2
        '
        Me.VbWSRModAtuaR2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWSRModAtuaR2.EnableCopyButton = False
        Me.VbWSRModAtuaR2.Enabled = False
        Me.VbWSRModAtuaR2.EnableDesignTimeDragResize = False
        Me.VbWSRModAtuaR2.EnablePrintButton = False
        Me.VbWSRModAtuaR2.EnableSaveButton = False
        Me.VbWSRModAtuaR2.Location = New System.Drawing.Point(4, 12)
        Me.VbWSRModAtuaR2.LockWidgetObjects = True
        Me.VbWSRModAtuaR2.Name = "VbWSRModAtuaR2"
        Me.VbWSRModAtuaR2.Size = New System.Drawing.Size(46, 43)
        Me.VbWSRModAtuaR2.TabIndex = 2
        Me.VbWSRModAtuaR2.Widget.Background.Transparency = CType(100, Byte)
        StopLight105.Background.Color = System.Drawing.Color.Transparent
        StopLight105.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight105.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight105.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight105.Background.Transparency = CType(100, Byte)
        Bulb172.ActiveFill.BackgroundType = CType(1, Byte)
        Bulb172.ActiveFill.Color = System.Drawing.Color.Red
        Bulb172.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb172.ActiveFill.GradientStyle = CType(22, Byte)
        Bulb172.BulbName = "Stop"
        Bulb172.InactiveFill.BackgroundType = CType(1, Byte)
        Bulb172.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb172.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb172.InactiveFill.GradientStyle = CType(22, Byte)
        StopLight105.BulbList.Add(Bulb172)
        StopLight105.DeviceName = "StopLight "
        StopLight105.Location = New System.Drawing.Point(-18, -18)
        StopLight105.MarginBottom = 20
        StopLight105.MarginLeft = 20
        StopLight105.MarginRight = 20
        StopLight105.MarginTop = 20
        StopLight105.Size = New System.Drawing.Size(79, 77)
        Me.VbWSRModAtuaR2.Widget.DeviceList.Add(StopLight105)
        Me.VbWSRModAtuaR2.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.lblModAR1)
        Me.GroupBox11.Controls.Add(Me.VbWSRModAtuaR1)
        Me.GroupBox11.Location = New System.Drawing.Point(3, 200)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(188, 59)
        Me.GroupBox11.TabIndex = 20
        Me.GroupBox11.TabStop = False
        '
        'lblModAR1
        '
        Me.lblModAR1.Location = New System.Drawing.Point(58, 30)
        Me.lblModAR1.Name = "lblModAR1"
        Me.lblModAR1.Size = New System.Drawing.Size(102, 13)
        Me.lblModAR1.TabIndex = 3
        Me.lblModAR1.Text = "Modbus Atuou Rele 1"
        '
        'VbWSRModAtuaR1
        '
        Me.VbWSRModAtuaR1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWSRModAtuaR1.EnableCopyButton = False
        Me.VbWSRModAtuaR1.Enabled = False
        Me.VbWSRModAtuaR1.EnableDesignTimeDragResize = False
        Me.VbWSRModAtuaR1.EnablePrintButton = False
        Me.VbWSRModAtuaR1.EnableSaveButton = False
        Me.VbWSRModAtuaR1.Location = New System.Drawing.Point(4, 12)
        Me.VbWSRModAtuaR1.LockWidgetObjects = True
        Me.VbWSRModAtuaR1.Name = "VbWSRModAtuaR1"
        Me.VbWSRModAtuaR1.Size = New System.Drawing.Size(46, 43)
        Me.VbWSRModAtuaR1.TabIndex = 2
        Me.VbWSRModAtuaR1.Widget.Background.Transparency = CType(100, Byte)
        StopLight115.Background.Color = System.Drawing.Color.Transparent
        StopLight115.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight115.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight115.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight115.Background.Transparency = CType(100, Byte)
        Bulb182.ActiveFill.BackgroundType = CType(1, Byte)
        Bulb182.ActiveFill.Color = System.Drawing.Color.Red
        Bulb182.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb182.ActiveFill.GradientStyle = CType(22, Byte)
        Bulb182.BulbName = "Stop"
        Bulb182.InactiveFill.BackgroundType = CType(1, Byte)
        Bulb182.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb182.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb182.InactiveFill.GradientStyle = CType(22, Byte)
        StopLight115.BulbList.Add(Bulb182)
        StopLight115.DeviceName = "StopLight "
        StopLight115.Location = New System.Drawing.Point(-18, -18)
        StopLight115.MarginBottom = 20
        StopLight115.MarginLeft = 20
        StopLight115.MarginRight = 20
        StopLight115.MarginTop = 20
        StopLight115.Size = New System.Drawing.Size(79, 77)
        Me.VbWSRModAtuaR1.Widget.DeviceList.Add(StopLight115)
        Me.VbWSRModAtuaR1.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.lblAl2AR2)
        Me.GroupBox12.Controls.Add(Me.VbWSRA2R2)
        Me.GroupBox12.Location = New System.Drawing.Point(197, 135)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(188, 59)
        Me.GroupBox12.TabIndex = 19
        Me.GroupBox12.TabStop = False
        '
        'lblAl2AR2
        '
        Me.lblAl2AR2.Location = New System.Drawing.Point(58, 30)
        Me.lblAl2AR2.Name = "lblAl2AR2"
        Me.lblAl2AR2.Size = New System.Drawing.Size(107, 13)
        Me.lblAl2AR2.TabIndex = 3
        Me.lblAl2AR2.Text = "Alarme 2 Atuou Rele 2"
        '
        'VbWSRA2R2
        '
        Me.VbWSRA2R2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWSRA2R2.EnableCopyButton = False
        Me.VbWSRA2R2.Enabled = False
        Me.VbWSRA2R2.EnableDesignTimeDragResize = False
        Me.VbWSRA2R2.EnablePrintButton = False
        Me.VbWSRA2R2.EnableSaveButton = False
        Me.VbWSRA2R2.Location = New System.Drawing.Point(4, 12)
        Me.VbWSRA2R2.LockWidgetObjects = True
        Me.VbWSRA2R2.Name = "VbWSRA2R2"
        Me.VbWSRA2R2.Size = New System.Drawing.Size(46, 43)
        Me.VbWSRA2R2.TabIndex = 2
        Me.VbWSRA2R2.Widget.Background.Transparency = CType(100, Byte)
        StopLight102.Background.Color = System.Drawing.Color.Transparent
        StopLight102.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight102.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight102.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight102.Background.Transparency = CType(100, Byte)
        Bulb169.ActiveFill.BackgroundType = CType(1, Byte)
        Bulb169.ActiveFill.Color = System.Drawing.Color.Red
        Bulb169.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb169.ActiveFill.GradientStyle = CType(22, Byte)
        Bulb169.BulbName = "Stop"
        Bulb169.InactiveFill.BackgroundType = CType(1, Byte)
        Bulb169.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb169.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb169.InactiveFill.GradientStyle = CType(22, Byte)
        StopLight102.BulbList.Add(Bulb169)
        StopLight102.DeviceName = "StopLight "
        StopLight102.Location = New System.Drawing.Point(-18, -18)
        StopLight102.MarginBottom = 20
        StopLight102.MarginLeft = 20
        StopLight102.MarginRight = 20
        StopLight102.MarginTop = 20
        StopLight102.Size = New System.Drawing.Size(79, 77)
        Me.VbWSRA2R2.Widget.DeviceList.Add(StopLight102)
        Me.VbWSRA2R2.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.lblAl2AR1)
        Me.GroupBox13.Controls.Add(Me.VbWSRA2R1)
        Me.GroupBox13.Location = New System.Drawing.Point(3, 135)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(188, 59)
        Me.GroupBox13.TabIndex = 18
        Me.GroupBox13.TabStop = False
        '
        'lblAl2AR1
        '
        Me.lblAl2AR1.Location = New System.Drawing.Point(58, 30)
        Me.lblAl2AR1.Name = "lblAl2AR1"
        Me.lblAl2AR1.Size = New System.Drawing.Size(107, 13)
        Me.lblAl2AR1.TabIndex = 3
        Me.lblAl2AR1.Text = "Alarme 2 Atuou Rele 1"
        '
        'VbWSRA2R1
        '
        Me.VbWSRA2R1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWSRA2R1.EnableCopyButton = False
        Me.VbWSRA2R1.Enabled = False
        Me.VbWSRA2R1.EnableDesignTimeDragResize = False
        Me.VbWSRA2R1.EnablePrintButton = False
        Me.VbWSRA2R1.EnableSaveButton = False
        Me.VbWSRA2R1.Location = New System.Drawing.Point(4, 12)
        Me.VbWSRA2R1.LockWidgetObjects = True
        Me.VbWSRA2R1.Name = "VbWSRA2R1"
        Me.VbWSRA2R1.Size = New System.Drawing.Size(46, 43)
        Me.VbWSRA2R1.TabIndex = 2
        Me.VbWSRA2R1.Widget.Background.Transparency = CType(100, Byte)
        StopLight106.Background.Color = System.Drawing.Color.Transparent
        StopLight106.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight106.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight106.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight106.Background.Transparency = CType(100, Byte)
        Bulb173.ActiveFill.BackgroundType = CType(1, Byte)
        Bulb173.ActiveFill.Color = System.Drawing.Color.Red
        Bulb173.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb173.ActiveFill.GradientStyle = CType(22, Byte)
        Bulb173.BulbName = "Stop"
        Bulb173.InactiveFill.BackgroundType = CType(1, Byte)
        Bulb173.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb173.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb173.InactiveFill.GradientStyle = CType(22, Byte)
        StopLight106.BulbList.Add(Bulb173)
        StopLight106.DeviceName = "StopLight "
        StopLight106.Location = New System.Drawing.Point(-18, -18)
        StopLight106.MarginBottom = 20
        StopLight106.MarginLeft = 20
        StopLight106.MarginRight = 20
        StopLight106.MarginTop = 20
        StopLight106.Size = New System.Drawing.Size(79, 77)
        Me.VbWSRA2R1.Widget.DeviceList.Add(StopLight106)
        Me.VbWSRA2R1.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.lblAl1AR2)
        Me.GroupBox14.Controls.Add(Me.VbWSRA1R2)
        Me.GroupBox14.Location = New System.Drawing.Point(197, 70)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(188, 59)
        Me.GroupBox14.TabIndex = 17
        Me.GroupBox14.TabStop = False
        '
        'lblAl1AR2
        '
        Me.lblAl1AR2.Location = New System.Drawing.Point(58, 30)
        Me.lblAl1AR2.Name = "lblAl1AR2"
        Me.lblAl1AR2.Size = New System.Drawing.Size(107, 13)
        Me.lblAl1AR2.TabIndex = 3
        Me.lblAl1AR2.Text = "Alarme 1 Atuou Rele 2"
        '
        'VbWSRA1R2
        '
        Me.VbWSRA1R2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWSRA1R2.EnableCopyButton = False
        Me.VbWSRA1R2.Enabled = False
        Me.VbWSRA1R2.EnableDesignTimeDragResize = False
        Me.VbWSRA1R2.EnablePrintButton = False
        Me.VbWSRA1R2.EnableSaveButton = False
        Me.VbWSRA1R2.Location = New System.Drawing.Point(4, 12)
        Me.VbWSRA1R2.LockWidgetObjects = True
        Me.VbWSRA1R2.Name = "VbWSRA1R2"
        Me.VbWSRA1R2.Size = New System.Drawing.Size(46, 43)
        Me.VbWSRA1R2.TabIndex = 2
        Me.VbWSRA1R2.Widget.Background.Transparency = CType(100, Byte)
        StopLight107.Background.Color = System.Drawing.Color.Transparent
        StopLight107.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight107.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight107.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight107.Background.Transparency = CType(100, Byte)
        Bulb174.ActiveFill.BackgroundType = CType(1, Byte)
        Bulb174.ActiveFill.Color = System.Drawing.Color.Red
        Bulb174.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb174.ActiveFill.GradientStyle = CType(22, Byte)
        Bulb174.BulbName = "Stop"
        Bulb174.InactiveFill.BackgroundType = CType(1, Byte)
        Bulb174.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb174.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb174.InactiveFill.GradientStyle = CType(22, Byte)
        StopLight107.BulbList.Add(Bulb174)
        StopLight107.DeviceName = "StopLight "
        StopLight107.Location = New System.Drawing.Point(-18, -18)
        StopLight107.MarginBottom = 20
        StopLight107.MarginLeft = 20
        StopLight107.MarginRight = 20
        StopLight107.MarginTop = 20
        StopLight107.Size = New System.Drawing.Size(79, 77)
        Me.VbWSRA1R2.Widget.DeviceList.Add(StopLight107)
        Me.VbWSRA1R2.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.lblAl1AR1)
        Me.GroupBox15.Controls.Add(Me.VbWSRA1R1)
        Me.GroupBox15.Location = New System.Drawing.Point(3, 70)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(188, 59)
        Me.GroupBox15.TabIndex = 16
        Me.GroupBox15.TabStop = False
        '
        'lblAl1AR1
        '
        Me.lblAl1AR1.Location = New System.Drawing.Point(58, 30)
        Me.lblAl1AR1.Name = "lblAl1AR1"
        Me.lblAl1AR1.Size = New System.Drawing.Size(107, 13)
        Me.lblAl1AR1.TabIndex = 3
        Me.lblAl1AR1.Text = "Alarme 1 Atuou Rele 1"
        '
        'VbWSRA1R1
        '
        Me.VbWSRA1R1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWSRA1R1.EnableCopyButton = False
        Me.VbWSRA1R1.Enabled = False
        Me.VbWSRA1R1.EnableDesignTimeDragResize = False
        Me.VbWSRA1R1.EnablePrintButton = False
        Me.VbWSRA1R1.EnableSaveButton = False
        Me.VbWSRA1R1.Location = New System.Drawing.Point(4, 12)
        Me.VbWSRA1R1.LockWidgetObjects = True
        Me.VbWSRA1R1.Name = "VbWSRA1R1"
        Me.VbWSRA1R1.Size = New System.Drawing.Size(46, 43)
        Me.VbWSRA1R1.TabIndex = 2
        Me.VbWSRA1R1.Widget.Background.Transparency = CType(100, Byte)
        StopLight108.Background.Color = System.Drawing.Color.Transparent
        StopLight108.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight108.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight108.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight108.Background.Transparency = CType(100, Byte)
        Bulb175.ActiveFill.BackgroundType = CType(1, Byte)
        Bulb175.ActiveFill.Color = System.Drawing.Color.Red
        Bulb175.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb175.ActiveFill.GradientStyle = CType(22, Byte)
        Bulb175.BulbName = "Stop"
        Bulb175.InactiveFill.BackgroundType = CType(1, Byte)
        Bulb175.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb175.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb175.InactiveFill.GradientStyle = CType(22, Byte)
        StopLight108.BulbList.Add(Bulb175)
        StopLight108.DeviceName = "StopLight "
        StopLight108.Location = New System.Drawing.Point(-18, -18)
        StopLight108.MarginBottom = 20
        StopLight108.MarginLeft = 20
        StopLight108.MarginRight = 20
        StopLight108.MarginTop = 20
        StopLight108.Size = New System.Drawing.Size(79, 77)
        Me.VbWSRA1R1.Widget.DeviceList.Add(StopLight108)
        Me.VbWSRA1R1.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'GroupBox16
        '
        Me.GroupBox16.Controls.Add(Me.VbWSRRele2)
        Me.GroupBox16.Controls.Add(Me.lblRele2)
        Me.GroupBox16.Location = New System.Drawing.Point(197, 5)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Size = New System.Drawing.Size(188, 59)
        Me.GroupBox16.TabIndex = 15
        Me.GroupBox16.TabStop = False
        '
        'lblRele2
        '
        Me.lblRele2.Location = New System.Drawing.Point(58, 30)
        Me.lblRele2.Name = "lblRele2"
        Me.lblRele2.Size = New System.Drawing.Size(30, 13)
        Me.lblRele2.TabIndex = 3
        Me.lblRele2.Text = "Rele 2"
        '
        'GroupBox17
        '
        Me.GroupBox17.Controls.Add(Me.VbWSRRele1)
        Me.GroupBox17.Controls.Add(Me.lblRele1)
        Me.GroupBox17.Location = New System.Drawing.Point(3, 5)
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.Size = New System.Drawing.Size(188, 59)
        Me.GroupBox17.TabIndex = 14
        Me.GroupBox17.TabStop = False
        '
        'lblRele1
        '
        Me.lblRele1.Location = New System.Drawing.Point(58, 30)
        Me.lblRele1.Name = "lblRele1"
        Me.lblRele1.Size = New System.Drawing.Size(30, 13)
        Me.lblRele1.TabIndex = 3
        Me.lblRele1.Text = "Rele 1"
        '
        'xtabStatusAlarme
        '
        Me.xtabStatusAlarme.Controls.Add(Me.gbAlarme1)
        Me.xtabStatusAlarme.Controls.Add(Me.gbAlarme2)
        Me.xtabStatusAlarme.Name = "xtabStatusAlarme"
        Me.xtabStatusAlarme.Size = New System.Drawing.Size(422, 347)
        Me.xtabStatusAlarme.Text = "Status Alarme"
        '
        'xtabStatusSonda
        '
        Me.xtabStatusSonda.Controls.Add(Me.GroupBox10)
        Me.xtabStatusSonda.Controls.Add(Me.GroupBox7)
        Me.xtabStatusSonda.Controls.Add(Me.GroupBox8)
        Me.xtabStatusSonda.Controls.Add(Me.GroupBox5)
        Me.xtabStatusSonda.Controls.Add(Me.GroupBox6)
        Me.xtabStatusSonda.Controls.Add(Me.GroupBox3)
        Me.xtabStatusSonda.Controls.Add(Me.GroupBox4)
        Me.xtabStatusSonda.Controls.Add(Me.GroupBox2)
        Me.xtabStatusSonda.Controls.Add(Me.GroupBox1)
        Me.xtabStatusSonda.Name = "xtabStatusSonda"
        Me.xtabStatusSonda.Size = New System.Drawing.Size(422, 347)
        Me.xtabStatusSonda.Text = "Status Sonda"
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.lblSSAccessoReg)
        Me.GroupBox10.Controls.Add(Me.VbWSSAccessoReg)
        Me.GroupBox10.Location = New System.Drawing.Point(3, 263)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(188, 59)
        Me.GroupBox10.TabIndex = 14
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Visible = False
        '
        'lblSSAccessoReg
        '
        Me.lblSSAccessoReg.Location = New System.Drawing.Point(56, 30)
        Me.lblSSAccessoReg.Name = "lblSSAccessoReg"
        Me.lblSSAccessoReg.Size = New System.Drawing.Size(115, 13)
        Me.lblSSAccessoReg.TabIndex = 3
        Me.lblSSAccessoReg.Text = "Accesso Reg Protegidos"
        '
        'VbWSSAccessoReg
        '
        Me.VbWSSAccessoReg.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWSSAccessoReg.EnableCopyButton = False
        Me.VbWSSAccessoReg.Enabled = False
        Me.VbWSSAccessoReg.EnableDesignTimeDragResize = False
        Me.VbWSSAccessoReg.EnablePrintButton = False
        Me.VbWSSAccessoReg.EnableSaveButton = False
        Me.VbWSSAccessoReg.Location = New System.Drawing.Point(4, 12)
        Me.VbWSSAccessoReg.LockWidgetObjects = True
        Me.VbWSSAccessoReg.Name = "VbWSSAccessoReg"
        Me.VbWSSAccessoReg.Size = New System.Drawing.Size(46, 43)
        Me.VbWSSAccessoReg.TabIndex = 2
        Me.VbWSSAccessoReg.Widget.Background.Transparency = CType(100, Byte)
        StopLight91.Background.Color = System.Drawing.Color.Transparent
        StopLight91.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight91.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight91.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight91.Background.Transparency = CType(100, Byte)
        Bulb157.ActiveFill.BackgroundType = CType(1, Byte)
        Bulb157.ActiveFill.Color = System.Drawing.Color.Red
        Bulb157.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb157.ActiveFill.GradientStyle = CType(22, Byte)
        Bulb157.BulbName = "Stop"
        Bulb157.InactiveFill.BackgroundType = CType(1, Byte)
        Bulb157.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb157.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb157.InactiveFill.GradientStyle = CType(22, Byte)
        StopLight91.BulbList.Add(Bulb157)
        StopLight91.DeviceName = "StopLight "
        StopLight91.Location = New System.Drawing.Point(-18, -18)
        StopLight91.MarginBottom = 20
        StopLight91.MarginLeft = 20
        StopLight91.MarginRight = 20
        StopLight91.MarginTop = 20
        StopLight91.Size = New System.Drawing.Size(79, 77)
        Me.VbWSSAccessoReg.Widget.DeviceList.Add(StopLight91)
        Me.VbWSSAccessoReg.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.lblErroLinea)
        Me.GroupBox7.Controls.Add(Me.VbWSSErroLinea)
        Me.GroupBox7.Location = New System.Drawing.Point(197, 198)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(188, 59)
        Me.GroupBox7.TabIndex = 13
        Me.GroupBox7.TabStop = False
        '
        'lblErroLinea
        '
        Me.lblErroLinea.Location = New System.Drawing.Point(58, 30)
        Me.lblErroLinea.Name = "lblErroLinea"
        Me.lblErroLinea.Size = New System.Drawing.Size(82, 13)
        Me.lblErroLinea.TabIndex = 3
        Me.lblErroLinea.Text = "Erro Linearização"
        '
        'VbWSSErroLinea
        '
        Me.VbWSSErroLinea.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWSSErroLinea.EnableCopyButton = False
        Me.VbWSSErroLinea.Enabled = False
        Me.VbWSSErroLinea.EnableDesignTimeDragResize = False
        Me.VbWSSErroLinea.EnablePrintButton = False
        Me.VbWSSErroLinea.EnableSaveButton = False
        Me.VbWSSErroLinea.Location = New System.Drawing.Point(4, 12)
        Me.VbWSSErroLinea.LockWidgetObjects = True
        Me.VbWSSErroLinea.Name = "VbWSSErroLinea"
        Me.VbWSSErroLinea.Size = New System.Drawing.Size(46, 43)
        Me.VbWSSErroLinea.TabIndex = 2
        Me.VbWSSErroLinea.Widget.Background.Transparency = CType(100, Byte)
        StopLight111.Background.Color = System.Drawing.Color.Transparent
        StopLight111.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight111.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight111.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight111.Background.Transparency = CType(100, Byte)
        Bulb178.ActiveFill.BackgroundType = CType(1, Byte)
        Bulb178.ActiveFill.Color = System.Drawing.Color.Red
        Bulb178.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb178.ActiveFill.GradientStyle = CType(22, Byte)
        Bulb178.BulbName = "Stop"
        Bulb178.InactiveFill.BackgroundType = CType(1, Byte)
        Bulb178.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb178.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb178.InactiveFill.GradientStyle = CType(22, Byte)
        StopLight111.BulbList.Add(Bulb178)
        StopLight111.DeviceName = "StopLight "
        StopLight111.Location = New System.Drawing.Point(-18, -18)
        StopLight111.MarginBottom = 20
        StopLight111.MarginLeft = 20
        StopLight111.MarginRight = 20
        StopLight111.MarginTop = 20
        StopLight111.Size = New System.Drawing.Size(79, 77)
        Me.VbWSSErroLinea.Widget.DeviceList.Add(StopLight111)
        Me.VbWSSErroLinea.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.lblSSErroEprom)
        Me.GroupBox8.Controls.Add(Me.VbWSSErroEprom)
        Me.GroupBox8.Location = New System.Drawing.Point(3, 198)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(188, 59)
        Me.GroupBox8.TabIndex = 12
        Me.GroupBox8.TabStop = False
        '
        'lblSSErroEprom
        '
        Me.lblSSErroEprom.Location = New System.Drawing.Point(58, 30)
        Me.lblSSErroEprom.Name = "lblSSErroEprom"
        Me.lblSSErroEprom.Size = New System.Drawing.Size(53, 13)
        Me.lblSSErroEprom.TabIndex = 3
        Me.lblSSErroEprom.Text = "Erro Eprom"
        '
        'VbWSSErroEprom
        '
        Me.VbWSSErroEprom.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWSSErroEprom.EnableCopyButton = False
        Me.VbWSSErroEprom.Enabled = False
        Me.VbWSSErroEprom.EnableDesignTimeDragResize = False
        Me.VbWSSErroEprom.EnablePrintButton = False
        Me.VbWSSErroEprom.EnableSaveButton = False
        Me.VbWSSErroEprom.Location = New System.Drawing.Point(4, 12)
        Me.VbWSSErroEprom.LockWidgetObjects = True
        Me.VbWSSErroEprom.Name = "VbWSSErroEprom"
        Me.VbWSSErroEprom.Size = New System.Drawing.Size(46, 43)
        Me.VbWSSErroEprom.TabIndex = 2
        Me.VbWSSErroEprom.Widget.Background.Transparency = CType(100, Byte)
        StopLight113.Background.Color = System.Drawing.Color.Transparent
        StopLight113.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight113.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight113.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight113.Background.Transparency = CType(100, Byte)
        Bulb180.ActiveFill.BackgroundType = CType(1, Byte)
        Bulb180.ActiveFill.Color = System.Drawing.Color.Red
        Bulb180.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb180.ActiveFill.GradientStyle = CType(22, Byte)
        Bulb180.BulbName = "Stop"
        Bulb180.InactiveFill.BackgroundType = CType(1, Byte)
        Bulb180.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb180.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb180.InactiveFill.GradientStyle = CType(22, Byte)
        StopLight113.BulbList.Add(Bulb180)
        StopLight113.DeviceName = "StopLight "
        StopLight113.Location = New System.Drawing.Point(-18, -18)
        StopLight113.MarginBottom = 20
        StopLight113.MarginLeft = 20
        StopLight113.MarginRight = 20
        StopLight113.MarginTop = 20
        StopLight113.Size = New System.Drawing.Size(79, 77)
        Me.VbWSSErroEprom.Widget.DeviceList.Add(StopLight113)
        Me.VbWSSErroEprom.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.lblSSProbCS5524)
        Me.GroupBox5.Controls.Add(Me.VbWSSProblemaCS5524)
        Me.GroupBox5.Location = New System.Drawing.Point(197, 133)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(188, 59)
        Me.GroupBox5.TabIndex = 11
        Me.GroupBox5.TabStop = False
        '
        'lblSSProbCS5524
        '
        Me.lblSSProbCS5524.Location = New System.Drawing.Point(58, 30)
        Me.lblSSProbCS5524.Name = "lblSSProbCS5524"
        Me.lblSSProbCS5524.Size = New System.Drawing.Size(104, 13)
        Me.lblSSProbCS5524.TabIndex = 3
        Me.lblSSProbCS5524.Text = "Problemas no CS5524"
        '
        'VbWSSProblemaCS5524
        '
        Me.VbWSSProblemaCS5524.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWSSProblemaCS5524.EnableCopyButton = False
        Me.VbWSSProblemaCS5524.Enabled = False
        Me.VbWSSProblemaCS5524.EnableDesignTimeDragResize = False
        Me.VbWSSProblemaCS5524.EnablePrintButton = False
        Me.VbWSSProblemaCS5524.EnableSaveButton = False
        Me.VbWSSProblemaCS5524.Location = New System.Drawing.Point(4, 12)
        Me.VbWSSProblemaCS5524.LockWidgetObjects = True
        Me.VbWSSProblemaCS5524.Name = "VbWSSProblemaCS5524"
        Me.VbWSSProblemaCS5524.Size = New System.Drawing.Size(46, 43)
        Me.VbWSSProblemaCS5524.TabIndex = 2
        Me.VbWSSProblemaCS5524.Widget.Background.Transparency = CType(100, Byte)
        StopLight109.Background.Color = System.Drawing.Color.Transparent
        StopLight109.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight109.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight109.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight109.Background.Transparency = CType(100, Byte)
        Bulb176.ActiveFill.BackgroundType = CType(1, Byte)
        Bulb176.ActiveFill.Color = System.Drawing.Color.Red
        Bulb176.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb176.ActiveFill.GradientStyle = CType(22, Byte)
        Bulb176.BulbName = "Stop"
        Bulb176.InactiveFill.BackgroundType = CType(1, Byte)
        Bulb176.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb176.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb176.InactiveFill.GradientStyle = CType(22, Byte)
        StopLight109.BulbList.Add(Bulb176)
        StopLight109.DeviceName = "StopLight "
        StopLight109.Location = New System.Drawing.Point(-18, -18)
        StopLight109.MarginBottom = 20
        StopLight109.MarginLeft = 20
        StopLight109.MarginRight = 20
        StopLight109.MarginTop = 20
        StopLight109.Size = New System.Drawing.Size(79, 77)
        Me.VbWSSProblemaCS5524.Widget.DeviceList.Add(StopLight109)
        Me.VbWSSProblemaCS5524.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.lblSSLoop)
        Me.GroupBox6.Controls.Add(Me.VbWSSLoop)
        Me.GroupBox6.Location = New System.Drawing.Point(3, 133)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(188, 59)
        Me.GroupBox6.TabIndex = 10
        Me.GroupBox6.TabStop = False
        '
        'lblSSLoop
        '
        Me.lblSSLoop.Location = New System.Drawing.Point(58, 30)
        Me.lblSSLoop.Name = "lblSSLoop"
        Me.lblSSLoop.Size = New System.Drawing.Size(23, 13)
        Me.lblSSLoop.TabIndex = 3
        Me.lblSSLoop.Text = "Loop"
        '
        'VbWSSLoop
        '
        Me.VbWSSLoop.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWSSLoop.EnableCopyButton = False
        Me.VbWSSLoop.Enabled = False
        Me.VbWSSLoop.EnableDesignTimeDragResize = False
        Me.VbWSSLoop.EnablePrintButton = False
        Me.VbWSSLoop.EnableSaveButton = False
        Me.VbWSSLoop.Location = New System.Drawing.Point(4, 12)
        Me.VbWSSLoop.LockWidgetObjects = True
        Me.VbWSSLoop.Name = "VbWSSLoop"
        Me.VbWSSLoop.Size = New System.Drawing.Size(46, 43)
        Me.VbWSSLoop.TabIndex = 2
        Me.VbWSSLoop.Widget.Background.Transparency = CType(100, Byte)
        StopLight94.Background.Color = System.Drawing.Color.Transparent
        StopLight94.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight94.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight94.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight94.Background.Transparency = CType(100, Byte)
        Bulb160.ActiveFill.BackgroundType = CType(1, Byte)
        Bulb160.ActiveFill.Color = System.Drawing.Color.Red
        Bulb160.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb160.ActiveFill.GradientStyle = CType(22, Byte)
        Bulb160.BulbName = "Stop"
        Bulb160.InactiveFill.BackgroundType = CType(1, Byte)
        Bulb160.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb160.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb160.InactiveFill.GradientStyle = CType(22, Byte)
        StopLight94.BulbList.Add(Bulb160)
        StopLight94.DeviceName = "StopLight "
        StopLight94.Location = New System.Drawing.Point(-18, -18)
        StopLight94.MarginBottom = 20
        StopLight94.MarginLeft = 20
        StopLight94.MarginRight = 20
        StopLight94.MarginTop = 20
        StopLight94.Size = New System.Drawing.Size(79, 77)
        Me.VbWSSLoop.Widget.DeviceList.Add(StopLight94)
        Me.VbWSSLoop.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.lblSSDefMaior)
        Me.GroupBox3.Controls.Add(Me.VbWSSDefMaior)
        Me.GroupBox3.Location = New System.Drawing.Point(197, 68)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(188, 59)
        Me.GroupBox3.TabIndex = 9
        Me.GroupBox3.TabStop = False
        '
        'lblSSDefMaior
        '
        Me.lblSSDefMaior.Location = New System.Drawing.Point(58, 30)
        Me.lblSSDefMaior.Name = "lblSSDefMaior"
        Me.lblSSDefMaior.Size = New System.Drawing.Size(46, 13)
        Me.lblSSDefMaior.TabIndex = 3
        Me.lblSSDefMaior.Text = "Def Maior"
        '
        'VbWSSDefMaior
        '
        Me.VbWSSDefMaior.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWSSDefMaior.EnableCopyButton = False
        Me.VbWSSDefMaior.Enabled = False
        Me.VbWSSDefMaior.EnableDesignTimeDragResize = False
        Me.VbWSSDefMaior.EnablePrintButton = False
        Me.VbWSSDefMaior.EnableSaveButton = False
        Me.VbWSSDefMaior.Location = New System.Drawing.Point(4, 12)
        Me.VbWSSDefMaior.LockWidgetObjects = True
        Me.VbWSSDefMaior.Name = "VbWSSDefMaior"
        Me.VbWSSDefMaior.Size = New System.Drawing.Size(46, 43)
        Me.VbWSSDefMaior.TabIndex = 2
        Me.VbWSSDefMaior.Widget.Background.Transparency = CType(100, Byte)
        StopLight89.Background.Color = System.Drawing.Color.Transparent
        StopLight89.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight89.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight89.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight89.Background.Transparency = CType(100, Byte)
        Bulb154.ActiveFill.BackgroundType = CType(1, Byte)
        Bulb154.ActiveFill.Color = System.Drawing.Color.Red
        Bulb154.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb154.ActiveFill.GradientStyle = CType(22, Byte)
        Bulb154.BulbName = "Stop"
        Bulb154.InactiveFill.BackgroundType = CType(1, Byte)
        Bulb154.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb154.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb154.InactiveFill.GradientStyle = CType(22, Byte)
        StopLight89.BulbList.Add(Bulb154)
        StopLight89.DeviceName = "StopLight "
        StopLight89.Location = New System.Drawing.Point(-18, -18)
        StopLight89.MarginBottom = 20
        StopLight89.MarginLeft = 20
        StopLight89.MarginRight = 20
        StopLight89.MarginTop = 20
        StopLight89.Size = New System.Drawing.Size(79, 77)
        Me.VbWSSDefMaior.Widget.DeviceList.Add(StopLight89)
        Me.VbWSSDefMaior.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.lblSSDefMenor)
        Me.GroupBox4.Controls.Add(Me.VbWSSDEF_MENOR)
        Me.GroupBox4.Location = New System.Drawing.Point(3, 68)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(188, 59)
        Me.GroupBox4.TabIndex = 8
        Me.GroupBox4.TabStop = False
        '
        'lblSSDefMenor
        '
        Me.lblSSDefMenor.Location = New System.Drawing.Point(58, 30)
        Me.lblSSDefMenor.Name = "lblSSDefMenor"
        Me.lblSSDefMenor.Size = New System.Drawing.Size(50, 13)
        Me.lblSSDefMenor.TabIndex = 3
        Me.lblSSDefMenor.Text = "Def Menor"
        '
        'VbWSSDEF_MENOR
        '
        Me.VbWSSDEF_MENOR.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWSSDEF_MENOR.EnableCopyButton = False
        Me.VbWSSDEF_MENOR.Enabled = False
        Me.VbWSSDEF_MENOR.EnableDesignTimeDragResize = False
        Me.VbWSSDEF_MENOR.EnablePrintButton = False
        Me.VbWSSDEF_MENOR.EnableSaveButton = False
        Me.VbWSSDEF_MENOR.Location = New System.Drawing.Point(4, 12)
        Me.VbWSSDEF_MENOR.LockWidgetObjects = True
        Me.VbWSSDEF_MENOR.Name = "VbWSSDEF_MENOR"
        Me.VbWSSDEF_MENOR.Size = New System.Drawing.Size(46, 43)
        Me.VbWSSDEF_MENOR.TabIndex = 2
        Me.VbWSSDEF_MENOR.Widget.Background.Transparency = CType(100, Byte)
        StopLight87.Background.Color = System.Drawing.Color.Transparent
        StopLight87.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight87.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight87.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight87.Background.Transparency = CType(100, Byte)
        Bulb161.ActiveFill.BackgroundType = CType(1, Byte)
        Bulb161.ActiveFill.Color = System.Drawing.Color.Red
        Bulb161.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb161.ActiveFill.GradientStyle = CType(22, Byte)
        Bulb161.BulbName = "Stop"
        Bulb161.InactiveFill.BackgroundType = CType(1, Byte)
        Bulb161.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb161.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb161.InactiveFill.GradientStyle = CType(22, Byte)
        StopLight87.BulbList.Add(Bulb161)
        StopLight87.DeviceName = "StopLight "
        StopLight87.Location = New System.Drawing.Point(-18, -18)
        StopLight87.MarginBottom = 20
        StopLight87.MarginLeft = 20
        StopLight87.MarginRight = 20
        StopLight87.MarginTop = 20
        StopLight87.Size = New System.Drawing.Size(79, 77)
        Me.VbWSSDEF_MENOR.Widget.DeviceList.Add(StopLight87)
        Me.VbWSSDEF_MENOR.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.lblSSCtrlOff)
        Me.GroupBox2.Controls.Add(Me.VbWSSCtrlOff)
        Me.GroupBox2.Location = New System.Drawing.Point(197, 3)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(188, 59)
        Me.GroupBox2.TabIndex = 7
        Me.GroupBox2.TabStop = False
        '
        'lblSSCtrlOff
        '
        Me.lblSSCtrlOff.Location = New System.Drawing.Point(58, 30)
        Me.lblSSCtrlOff.Name = "lblSSCtrlOff"
        Me.lblSSCtrlOff.Size = New System.Drawing.Size(60, 13)
        Me.lblSSCtrlOff.TabIndex = 3
        Me.lblSSCtrlOff.Text = "Controle Off"
        '
        'VbWSSCtrlOff
        '
        Me.VbWSSCtrlOff.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWSSCtrlOff.EnableCopyButton = False
        Me.VbWSSCtrlOff.Enabled = False
        Me.VbWSSCtrlOff.EnableDesignTimeDragResize = False
        Me.VbWSSCtrlOff.EnablePrintButton = False
        Me.VbWSSCtrlOff.EnableSaveButton = False
        Me.VbWSSCtrlOff.Location = New System.Drawing.Point(4, 12)
        Me.VbWSSCtrlOff.LockWidgetObjects = True
        Me.VbWSSCtrlOff.Name = "VbWSSCtrlOff"
        Me.VbWSSCtrlOff.Size = New System.Drawing.Size(46, 43)
        Me.VbWSSCtrlOff.TabIndex = 2
        Me.VbWSSCtrlOff.Widget.Background.Transparency = CType(100, Byte)
        StopLight104.Background.Color = System.Drawing.Color.Transparent
        StopLight104.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight104.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight104.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight104.Background.Transparency = CType(100, Byte)
        Bulb171.ActiveFill.BackgroundType = CType(1, Byte)
        Bulb171.ActiveFill.Color = System.Drawing.Color.Red
        Bulb171.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb171.ActiveFill.GradientStyle = CType(22, Byte)
        Bulb171.BulbName = "Stop"
        Bulb171.InactiveFill.BackgroundType = CType(1, Byte)
        Bulb171.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb171.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb171.InactiveFill.GradientStyle = CType(22, Byte)
        StopLight104.BulbList.Add(Bulb171)
        StopLight104.DeviceName = "StopLight "
        StopLight104.Location = New System.Drawing.Point(-18, -18)
        StopLight104.MarginBottom = 20
        StopLight104.MarginLeft = 20
        StopLight104.MarginRight = 20
        StopLight104.MarginTop = 20
        StopLight104.Size = New System.Drawing.Size(79, 77)
        Me.VbWSSCtrlOff.Widget.DeviceList.Add(StopLight104)
        Me.VbWSSCtrlOff.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lblStatusSLock)
        Me.GroupBox1.Controls.Add(Me.VbWSSLock)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(188, 59)
        Me.GroupBox1.TabIndex = 6
        Me.GroupBox1.TabStop = False
        '
        'lblStatusSLock
        '
        Me.lblStatusSLock.Location = New System.Drawing.Point(58, 30)
        Me.lblStatusSLock.Name = "lblStatusSLock"
        Me.lblStatusSLock.Size = New System.Drawing.Size(54, 13)
        Me.lblStatusSLock.TabIndex = 3
        Me.lblStatusSLock.Text = "Sonda Lock"
        '
        'VbWSSLock
        '
        Me.VbWSSLock.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWSSLock.EnableCopyButton = False
        Me.VbWSSLock.Enabled = False
        Me.VbWSSLock.EnableDesignTimeDragResize = False
        Me.VbWSSLock.EnablePrintButton = False
        Me.VbWSSLock.EnableSaveButton = False
        Me.VbWSSLock.Location = New System.Drawing.Point(4, 12)
        Me.VbWSSLock.LockWidgetObjects = True
        Me.VbWSSLock.Name = "VbWSSLock"
        Me.VbWSSLock.Size = New System.Drawing.Size(46, 43)
        Me.VbWSSLock.TabIndex = 2
        Me.VbWSSLock.Widget.Background.Transparency = CType(100, Byte)
        StopLight100.Background.Color = System.Drawing.Color.Transparent
        StopLight100.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight100.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight100.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight100.Background.Transparency = CType(100, Byte)
        Bulb167.ActiveFill.BackgroundType = CType(1, Byte)
        Bulb167.ActiveFill.Color = System.Drawing.Color.Red
        Bulb167.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb167.ActiveFill.GradientStyle = CType(22, Byte)
        Bulb167.BulbName = "Stop"
        Bulb167.InactiveFill.BackgroundType = CType(1, Byte)
        Bulb167.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb167.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb167.InactiveFill.GradientStyle = CType(22, Byte)
        StopLight100.BulbList.Add(Bulb167)
        StopLight100.DeviceName = "StopLight "
        StopLight100.Location = New System.Drawing.Point(-18, -18)
        StopLight100.MarginBottom = 20
        StopLight100.MarginLeft = 20
        StopLight100.MarginRight = 20
        StopLight100.MarginTop = 20
        StopLight100.Size = New System.Drawing.Size(79, 77)
        Me.VbWSSLock.Widget.DeviceList.Add(StopLight100)
        Me.VbWSSLock.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'frmWBT306_MonitoraStatus
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(440, 387)
        Me.Controls.Add(Me.XtraTabControl1)
        Me.Name = "frmWBT306_MonitoraStatus"
        Me.Text = "WBT306 Status"
        CType(Me.VbWSRRele2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VbWSRRele1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbAlarme2.ResumeLayout(False)
        Me.gbAlarme2Canal1.ResumeLayout(False)
        CType(Me.VbWidgetAl2C1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbAlarme1.ResumeLayout(False)
        Me.gbAlarme1Canal1.ResumeLayout(False)
        CType(Me.VbWidgetAl1C1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabControl1.ResumeLayout(False)
        Me.xtabStatusRele.ResumeLayout(False)
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        CType(Me.VbWSRModAtuaR2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        CType(Me.VbWSRModAtuaR1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        CType(Me.VbWSRA2R2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        CType(Me.VbWSRA2R1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox14.PerformLayout()
        CType(Me.VbWSRA1R2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox15.PerformLayout()
        CType(Me.VbWSRA1R1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox16.PerformLayout()
        Me.GroupBox17.ResumeLayout(False)
        Me.GroupBox17.PerformLayout()
        Me.xtabStatusAlarme.ResumeLayout(False)
        Me.xtabStatusSonda.ResumeLayout(False)
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        CType(Me.VbWSSAccessoReg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        CType(Me.VbWSSErroLinea, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        CType(Me.VbWSSErroEprom, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        CType(Me.VbWSSProblemaCS5524, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        CType(Me.VbWSSLoop, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.VbWSSDefMaior, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.VbWSSDEF_MENOR, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.VbWSSCtrlOff, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.VbWSSLock, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdForceRele2 As System.Windows.Forms.Button
    Friend WithEvents cmdForceRele1 As System.Windows.Forms.Button
    Friend WithEvents cmdResetRele2 As System.Windows.Forms.Button
    Friend WithEvents VbWSRRele2 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents VbWSRRele1 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents cmdResetRele1 As System.Windows.Forms.Button
    Friend WithEvents gbAlarme2 As System.Windows.Forms.GroupBox
    Friend WithEvents gbAlarme2Canal1 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetAl2C1 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents gbAlarme1 As System.Windows.Forms.GroupBox
    Friend WithEvents gbAlarme1Canal1 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetAl1C1 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents XtraTabControl1 As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents xtabStatusRele As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents xtabStatusAlarme As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents xtabStatusSonda As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents lblSSAccessoReg As DevExpress.XtraEditors.LabelControl
    Friend WithEvents VbWSSAccessoReg As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents lblErroLinea As DevExpress.XtraEditors.LabelControl
    Friend WithEvents VbWSSErroLinea As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents lblSSErroEprom As DevExpress.XtraEditors.LabelControl
    Friend WithEvents VbWSSErroEprom As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents lblSSProbCS5524 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents VbWSSProblemaCS5524 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents lblSSLoop As DevExpress.XtraEditors.LabelControl
    Friend WithEvents VbWSSLoop As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents lblSSDefMaior As DevExpress.XtraEditors.LabelControl
    Friend WithEvents VbWSSDefMaior As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents lblSSDefMenor As DevExpress.XtraEditors.LabelControl
    Friend WithEvents VbWSSDEF_MENOR As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents lblSSCtrlOff As DevExpress.XtraEditors.LabelControl
    Friend WithEvents VbWSSCtrlOff As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblStatusSLock As DevExpress.XtraEditors.LabelControl
    Friend WithEvents VbWSSLock As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents lblModAR2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents VbWSRModAtuaR2 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents lblModAR1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents VbWSRModAtuaR1 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    Friend WithEvents lblAl2AR2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents VbWSRA2R2 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents GroupBox13 As System.Windows.Forms.GroupBox
    Friend WithEvents lblAl2AR1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents VbWSRA2R1 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents GroupBox14 As System.Windows.Forms.GroupBox
    Friend WithEvents lblAl1AR2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents VbWSRA1R2 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents GroupBox15 As System.Windows.Forms.GroupBox
    Friend WithEvents lblAl1AR1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents VbWSRA1R1 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents GroupBox16 As System.Windows.Forms.GroupBox
    Friend WithEvents lblRele2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents GroupBox17 As System.Windows.Forms.GroupBox
    Friend WithEvents lblRele1 As DevExpress.XtraEditors.LabelControl
End Class
