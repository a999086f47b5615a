<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWUI301_MonitoraStatus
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
        Dim StopLight1 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight()
        Dim Bulb9 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb()
        Dim StopLight2 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight()
        Dim Bulb11 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb()
        Dim StopLight3 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight()
        Dim Bulb13 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb()
        Dim StopLight4 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight()
        Dim Bulb15 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb()
        Dim StopLight5 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight()
        Dim Bulb17 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb()
        Dim StopLight6 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight()
        Dim Bulb19 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb()
        Dim StopLight7 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight()
        Dim Bulb21 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb()
        Dim StopLight8 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight()
        Dim Bulb23 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb()
        Me.cmdForceRele2 = New System.Windows.Forms.Button()
        Me.cmdForceRele1 = New System.Windows.Forms.Button()
        Me.cmdResetRele2 = New System.Windows.Forms.Button()
        Me.gbReles = New System.Windows.Forms.GroupBox()
        Me.gbRele2 = New System.Windows.Forms.GroupBox()
        Me.VbWidgetRele2 = New GraphicsServer.GSNet.Widgets.VBWidgetWin()
        Me.gbRele1 = New System.Windows.Forms.GroupBox()
        Me.VbWidgetRele1 = New GraphicsServer.GSNet.Widgets.VBWidgetWin()
        Me.cmdResetRele1 = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.gbAlarme2Canal1 = New System.Windows.Forms.GroupBox()
        Me.VbWidgetAl2C1 = New GraphicsServer.GSNet.Widgets.VBWidgetWin()
        Me.gbAlarme1 = New System.Windows.Forms.GroupBox()
        Me.gbAlarme1Canal1 = New System.Windows.Forms.GroupBox()
        Me.VbWidgetAl1C1 = New GraphicsServer.GSNet.Widgets.VBWidgetWin()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.VbWidgetStatusSensor = New GraphicsServer.GSNet.Widgets.VBWidgetWin()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.VbWidgetStatusMem = New GraphicsServer.GSNet.Widgets.VBWidgetWin()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.VbWidgetEntradaDigital2 = New GraphicsServer.GSNet.Widgets.VBWidgetWin()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.VbWidgetEntradaDigital1 = New GraphicsServer.GSNet.Widgets.VBWidgetWin()
        Me.gbReles.SuspendLayout()
        Me.gbRele2.SuspendLayout()
        CType(Me.VbWidgetRele2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbRele1.SuspendLayout()
        CType(Me.VbWidgetRele1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbAlarme2Canal1.SuspendLayout()
        CType(Me.VbWidgetAl2C1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbAlarme1.SuspendLayout()
        Me.gbAlarme1Canal1.SuspendLayout()
        CType(Me.VbWidgetAl1C1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.VbWidgetStatusSensor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.VbWidgetStatusMem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        CType(Me.VbWidgetEntradaDigital2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox6.SuspendLayout()
        CType(Me.VbWidgetEntradaDigital1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdForceRele2
        '
        Me.cmdForceRele2.Location = New System.Drawing.Point(106, 120)
        Me.cmdForceRele2.Name = "cmdForceRele2"
        Me.cmdForceRele2.Size = New System.Drawing.Size(83, 29)
        Me.cmdForceRele2.TabIndex = 31
        Me.cmdForceRele2.Text = "Force Rele 2"
        Me.cmdForceRele2.UseVisualStyleBackColor = True
        '
        'cmdForceRele1
        '
        Me.cmdForceRele1.Location = New System.Drawing.Point(106, 52)
        Me.cmdForceRele1.Name = "cmdForceRele1"
        Me.cmdForceRele1.Size = New System.Drawing.Size(83, 29)
        Me.cmdForceRele1.TabIndex = 30
        Me.cmdForceRele1.Text = "Force Rele 1"
        Me.cmdForceRele1.UseVisualStyleBackColor = True
        '
        'cmdResetRele2
        '
        Me.cmdResetRele2.Location = New System.Drawing.Point(106, 87)
        Me.cmdResetRele2.Name = "cmdResetRele2"
        Me.cmdResetRele2.Size = New System.Drawing.Size(83, 29)
        Me.cmdResetRele2.TabIndex = 29
        Me.cmdResetRele2.Text = "Reset Rele 2"
        Me.cmdResetRele2.UseVisualStyleBackColor = True
        '
        'gbReles
        '
        Me.gbReles.Controls.Add(Me.gbRele2)
        Me.gbReles.Controls.Add(Me.cmdForceRele2)
        Me.gbReles.Controls.Add(Me.gbRele1)
        Me.gbReles.Controls.Add(Me.cmdForceRele1)
        Me.gbReles.Controls.Add(Me.cmdResetRele1)
        Me.gbReles.Controls.Add(Me.cmdResetRele2)
        Me.gbReles.Location = New System.Drawing.Point(357, 12)
        Me.gbReles.Name = "gbReles"
        Me.gbReles.Size = New System.Drawing.Size(204, 158)
        Me.gbReles.TabIndex = 28
        Me.gbReles.TabStop = False
        '
        'gbRele2
        '
        Me.gbRele2.Controls.Add(Me.VbWidgetRele2)
        Me.gbRele2.Location = New System.Drawing.Point(19, 87)
        Me.gbRele2.Name = "gbRele2"
        Me.gbRele2.Size = New System.Drawing.Size(60, 62)
        Me.gbRele2.TabIndex = 18
        Me.gbRele2.TabStop = False
        Me.gbRele2.Text = "Rele 2"
        '
        'VbWidgetRele2
        '
        Me.VbWidgetRele2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbWidgetRele2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWidgetRele2.EnableCopyButton = False
        Me.VbWidgetRele2.Enabled = False
        Me.VbWidgetRele2.EnableDesignTimeDragResize = False
        Me.VbWidgetRele2.EnablePrintButton = False
        Me.VbWidgetRele2.EnableSaveButton = False
        Me.VbWidgetRele2.Location = New System.Drawing.Point(7, 13)
        Me.VbWidgetRele2.LockWidgetObjects = True
        Me.VbWidgetRele2.Name = "VbWidgetRele2"
        Me.VbWidgetRele2.Size = New System.Drawing.Size(46, 40)
        Me.VbWidgetRele2.TabIndex = 2
        '
        'VbWidgetRele2.Widget
        '
        Me.VbWidgetRele2.Widget.Background.Transparency = CType(100, Short)
        StopLight1.Background.Color = System.Drawing.Color.Transparent
        StopLight1.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight1.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight1.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight1.Background.Transparency = CType(100, Short)
        Bulb9.ActiveFill.BackgroundType = CType(1, GraphicsServer.GSNet.Charting.BackgroundType)
        Bulb9.ActiveFill.Color = System.Drawing.Color.Red
        Bulb9.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb9.ActiveFill.GradientStyle = CType(22, GraphicsServer.GSNet.Charting.GradientType)
        Bulb9.BulbName = "Stop"
        Bulb9.InactiveFill.BackgroundType = CType(1, GraphicsServer.GSNet.Charting.BackgroundType)
        Bulb9.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb9.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb9.InactiveFill.GradientStyle = CType(22, GraphicsServer.GSNet.Charting.GradientType)
        StopLight1.BulbList.Add(Bulb9)
        StopLight1.DeviceName = "StopLight "
        StopLight1.Location = New System.Drawing.Point(-18, -18)
        StopLight1.MarginBottom = 20
        StopLight1.MarginLeft = 20
        StopLight1.MarginRight = 20
        StopLight1.MarginTop = 20
        StopLight1.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetRele2.Widget.DeviceList.Add(StopLight1)
        Me.VbWidgetRele2.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'gbRele1
        '
        Me.gbRele1.Controls.Add(Me.VbWidgetRele1)
        Me.gbRele1.Location = New System.Drawing.Point(19, 15)
        Me.gbRele1.Name = "gbRele1"
        Me.gbRele1.Size = New System.Drawing.Size(60, 62)
        Me.gbRele1.TabIndex = 17
        Me.gbRele1.TabStop = False
        Me.gbRele1.Text = "Rele 1"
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
        Me.VbWidgetRele1.Location = New System.Drawing.Point(6, 13)
        Me.VbWidgetRele1.LockWidgetObjects = True
        Me.VbWidgetRele1.Name = "VbWidgetRele1"
        Me.VbWidgetRele1.Size = New System.Drawing.Size(46, 40)
        Me.VbWidgetRele1.TabIndex = 2
        '
        'VbWidgetRele1.Widget
        '
        Me.VbWidgetRele1.Widget.Background.Transparency = CType(100, Short)
        StopLight2.Background.Color = System.Drawing.Color.Transparent
        StopLight2.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight2.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight2.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight2.Background.Transparency = CType(100, Short)
        Bulb11.ActiveFill.BackgroundType = CType(1, GraphicsServer.GSNet.Charting.BackgroundType)
        Bulb11.ActiveFill.Color = System.Drawing.Color.Red
        Bulb11.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb11.ActiveFill.GradientStyle = CType(22, GraphicsServer.GSNet.Charting.GradientType)
        Bulb11.BulbName = "Stop"
        Bulb11.InactiveFill.BackgroundType = CType(1, GraphicsServer.GSNet.Charting.BackgroundType)
        Bulb11.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb11.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb11.InactiveFill.GradientStyle = CType(22, GraphicsServer.GSNet.Charting.GradientType)
        StopLight2.BulbList.Add(Bulb11)
        StopLight2.DeviceName = "StopLight "
        StopLight2.Location = New System.Drawing.Point(-18, -18)
        StopLight2.MarginBottom = 20
        StopLight2.MarginLeft = 20
        StopLight2.MarginRight = 20
        StopLight2.MarginTop = 20
        StopLight2.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetRele1.Widget.DeviceList.Add(StopLight2)
        Me.VbWidgetRele1.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'cmdResetRele1
        '
        Me.cmdResetRele1.Location = New System.Drawing.Point(106, 19)
        Me.cmdResetRele1.Name = "cmdResetRele1"
        Me.cmdResetRele1.Size = New System.Drawing.Size(83, 29)
        Me.cmdResetRele1.TabIndex = 25
        Me.cmdResetRele1.Text = "Reset Rele 1"
        Me.cmdResetRele1.UseVisualStyleBackColor = True
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(463, 176)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(83, 29)
        Me.cmdClose.TabIndex = 27
        Me.cmdClose.Text = "Fechar"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'gbAlarme2Canal1
        '
        Me.gbAlarme2Canal1.Controls.Add(Me.VbWidgetAl2C1)
        Me.gbAlarme2Canal1.Location = New System.Drawing.Point(6, 87)
        Me.gbAlarme2Canal1.Name = "gbAlarme2Canal1"
        Me.gbAlarme2Canal1.Size = New System.Drawing.Size(64, 62)
        Me.gbAlarme2Canal1.TabIndex = 5
        Me.gbAlarme2Canal1.TabStop = False
        Me.gbAlarme2Canal1.Text = "Alarme 2"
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
        Me.VbWidgetAl2C1.Location = New System.Drawing.Point(9, 13)
        Me.VbWidgetAl2C1.LockWidgetObjects = True
        Me.VbWidgetAl2C1.Name = "VbWidgetAl2C1"
        Me.VbWidgetAl2C1.Size = New System.Drawing.Size(46, 40)
        Me.VbWidgetAl2C1.TabIndex = 2
        '
        'VbWidgetAl2C1.Widget
        '
        Me.VbWidgetAl2C1.Widget.Background.Transparency = CType(100, Short)
        StopLight3.Background.Color = System.Drawing.Color.Transparent
        StopLight3.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight3.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight3.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight3.Background.Transparency = CType(100, Short)
        Bulb13.ActiveFill.BackgroundType = CType(1, GraphicsServer.GSNet.Charting.BackgroundType)
        Bulb13.ActiveFill.Color = System.Drawing.Color.Red
        Bulb13.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb13.ActiveFill.GradientStyle = CType(22, GraphicsServer.GSNet.Charting.GradientType)
        Bulb13.BulbName = "Stop"
        Bulb13.InactiveFill.BackgroundType = CType(1, GraphicsServer.GSNet.Charting.BackgroundType)
        Bulb13.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb13.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb13.InactiveFill.GradientStyle = CType(22, GraphicsServer.GSNet.Charting.GradientType)
        StopLight3.BulbList.Add(Bulb13)
        StopLight3.DeviceName = "StopLight "
        StopLight3.Location = New System.Drawing.Point(-18, -18)
        StopLight3.MarginBottom = 20
        StopLight3.MarginLeft = 20
        StopLight3.MarginRight = 20
        StopLight3.MarginTop = 20
        StopLight3.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetAl2C1.Widget.DeviceList.Add(StopLight3)
        Me.VbWidgetAl2C1.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'gbAlarme1
        '
        Me.gbAlarme1.Controls.Add(Me.gbAlarme2Canal1)
        Me.gbAlarme1.Controls.Add(Me.gbAlarme1Canal1)
        Me.gbAlarme1.Location = New System.Drawing.Point(271, 12)
        Me.gbAlarme1.Name = "gbAlarme1"
        Me.gbAlarme1.Size = New System.Drawing.Size(80, 158)
        Me.gbAlarme1.TabIndex = 23
        Me.gbAlarme1.TabStop = False
        '
        'gbAlarme1Canal1
        '
        Me.gbAlarme1Canal1.Controls.Add(Me.VbWidgetAl1C1)
        Me.gbAlarme1Canal1.Location = New System.Drawing.Point(6, 15)
        Me.gbAlarme1Canal1.Name = "gbAlarme1Canal1"
        Me.gbAlarme1Canal1.Size = New System.Drawing.Size(64, 62)
        Me.gbAlarme1Canal1.TabIndex = 5
        Me.gbAlarme1Canal1.TabStop = False
        Me.gbAlarme1Canal1.Text = "Alarme 1"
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
        Me.VbWidgetAl1C1.Location = New System.Drawing.Point(9, 13)
        Me.VbWidgetAl1C1.LockWidgetObjects = True
        Me.VbWidgetAl1C1.Name = "VbWidgetAl1C1"
        Me.VbWidgetAl1C1.Size = New System.Drawing.Size(46, 43)
        Me.VbWidgetAl1C1.TabIndex = 2
        '
        'VbWidgetAl1C1.Widget
        '
        Me.VbWidgetAl1C1.Widget.Background.Transparency = CType(100, Short)
        StopLight4.Background.Color = System.Drawing.Color.Transparent
        StopLight4.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight4.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight4.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight4.Background.Transparency = CType(100, Short)
        Bulb15.ActiveFill.BackgroundType = CType(1, GraphicsServer.GSNet.Charting.BackgroundType)
        Bulb15.ActiveFill.Color = System.Drawing.Color.Red
        Bulb15.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb15.ActiveFill.GradientStyle = CType(22, GraphicsServer.GSNet.Charting.GradientType)
        Bulb15.BulbName = "Stop"
        Bulb15.InactiveFill.BackgroundType = CType(1, GraphicsServer.GSNet.Charting.BackgroundType)
        Bulb15.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb15.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb15.InactiveFill.GradientStyle = CType(22, GraphicsServer.GSNet.Charting.GradientType)
        StopLight4.BulbList.Add(Bulb15)
        StopLight4.DeviceName = "StopLight "
        StopLight4.Location = New System.Drawing.Point(-18, -18)
        StopLight4.MarginBottom = 20
        StopLight4.MarginLeft = 20
        StopLight4.MarginRight = 20
        StopLight4.MarginTop = 20
        StopLight4.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetAl1C1.Widget.DeviceList.Add(StopLight4)
        Me.VbWidgetAl1C1.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.GroupBox3)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Location = New System.Drawing.Point(7, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(117, 158)
        Me.GroupBox1.TabIndex = 25
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Status Falha"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.VbWidgetStatusSensor)
        Me.GroupBox3.Location = New System.Drawing.Point(10, 83)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(95, 62)
        Me.GroupBox3.TabIndex = 6
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Burn Out High"
        '
        'VbWidgetStatusSensor
        '
        Me.VbWidgetStatusSensor.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbWidgetStatusSensor.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWidgetStatusSensor.EnableCopyButton = False
        Me.VbWidgetStatusSensor.Enabled = False
        Me.VbWidgetStatusSensor.EnableDesignTimeDragResize = False
        Me.VbWidgetStatusSensor.EnablePrintButton = False
        Me.VbWidgetStatusSensor.EnableSaveButton = False
        Me.VbWidgetStatusSensor.Location = New System.Drawing.Point(24, 13)
        Me.VbWidgetStatusSensor.LockWidgetObjects = True
        Me.VbWidgetStatusSensor.Name = "VbWidgetStatusSensor"
        Me.VbWidgetStatusSensor.Size = New System.Drawing.Size(46, 40)
        Me.VbWidgetStatusSensor.TabIndex = 2
        '
        'VbWidgetStatusSensor.Widget
        '
        Me.VbWidgetStatusSensor.Widget.Background.Transparency = CType(100, Short)
        StopLight5.Background.Color = System.Drawing.Color.Transparent
        StopLight5.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight5.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight5.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight5.Background.Transparency = CType(100, Short)
        Bulb17.ActiveFill.BackgroundType = CType(1, GraphicsServer.GSNet.Charting.BackgroundType)
        Bulb17.ActiveFill.Color = System.Drawing.Color.Red
        Bulb17.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb17.ActiveFill.GradientStyle = CType(22, GraphicsServer.GSNet.Charting.GradientType)
        Bulb17.BulbName = "Stop"
        Bulb17.InactiveFill.BackgroundType = CType(1, GraphicsServer.GSNet.Charting.BackgroundType)
        Bulb17.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb17.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb17.InactiveFill.GradientStyle = CType(22, GraphicsServer.GSNet.Charting.GradientType)
        StopLight5.BulbList.Add(Bulb17)
        StopLight5.DeviceName = "StopLight "
        StopLight5.Location = New System.Drawing.Point(-18, -18)
        StopLight5.MarginBottom = 20
        StopLight5.MarginLeft = 20
        StopLight5.MarginRight = 20
        StopLight5.MarginTop = 20
        StopLight5.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetStatusSensor.Widget.DeviceList.Add(StopLight5)
        Me.VbWidgetStatusSensor.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.VbWidgetStatusMem)
        Me.GroupBox2.Location = New System.Drawing.Point(10, 15)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(95, 62)
        Me.GroupBox2.TabIndex = 5
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Burn Out Low"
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
        Me.VbWidgetStatusMem.Location = New System.Drawing.Point(24, 13)
        Me.VbWidgetStatusMem.LockWidgetObjects = True
        Me.VbWidgetStatusMem.Name = "VbWidgetStatusMem"
        Me.VbWidgetStatusMem.Size = New System.Drawing.Size(46, 40)
        Me.VbWidgetStatusMem.TabIndex = 2
        '
        'VbWidgetStatusMem.Widget
        '
        Me.VbWidgetStatusMem.Widget.Background.Transparency = CType(100, Short)
        StopLight6.Background.Color = System.Drawing.Color.Transparent
        StopLight6.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight6.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight6.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight6.Background.Transparency = CType(100, Short)
        Bulb19.ActiveFill.BackgroundType = CType(1, GraphicsServer.GSNet.Charting.BackgroundType)
        Bulb19.ActiveFill.Color = System.Drawing.Color.Red
        Bulb19.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb19.ActiveFill.GradientStyle = CType(22, GraphicsServer.GSNet.Charting.GradientType)
        Bulb19.BulbName = "Stop"
        Bulb19.InactiveFill.BackgroundType = CType(1, GraphicsServer.GSNet.Charting.BackgroundType)
        Bulb19.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb19.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb19.InactiveFill.GradientStyle = CType(22, GraphicsServer.GSNet.Charting.GradientType)
        StopLight6.BulbList.Add(Bulb19)
        StopLight6.DeviceName = "StopLight "
        StopLight6.Location = New System.Drawing.Point(-18, -18)
        StopLight6.MarginBottom = 20
        StopLight6.MarginLeft = 20
        StopLight6.MarginRight = 20
        StopLight6.MarginTop = 20
        StopLight6.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetStatusMem.Widget.DeviceList.Add(StopLight6)
        Me.VbWidgetStatusMem.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.GroupBox5)
        Me.GroupBox4.Controls.Add(Me.GroupBox6)
        Me.GroupBox4.Location = New System.Drawing.Point(130, 12)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(135, 158)
        Me.GroupBox4.TabIndex = 26
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Entradas Digitais Ativas"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.VbWidgetEntradaDigital2)
        Me.GroupBox5.Location = New System.Drawing.Point(10, 83)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(107, 62)
        Me.GroupBox5.TabIndex = 6
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Entrada Digital 2"
        '
        'VbWidgetEntradaDigital2
        '
        Me.VbWidgetEntradaDigital2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbWidgetEntradaDigital2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWidgetEntradaDigital2.EnableCopyButton = False
        Me.VbWidgetEntradaDigital2.Enabled = False
        Me.VbWidgetEntradaDigital2.EnableDesignTimeDragResize = False
        Me.VbWidgetEntradaDigital2.EnablePrintButton = False
        Me.VbWidgetEntradaDigital2.EnableSaveButton = False
        Me.VbWidgetEntradaDigital2.Location = New System.Drawing.Point(30, 13)
        Me.VbWidgetEntradaDigital2.LockWidgetObjects = True
        Me.VbWidgetEntradaDigital2.Name = "VbWidgetEntradaDigital2"
        Me.VbWidgetEntradaDigital2.Size = New System.Drawing.Size(46, 40)
        Me.VbWidgetEntradaDigital2.TabIndex = 2
        '
        'VbWidgetEntradaDigital2.Widget
        '
        Me.VbWidgetEntradaDigital2.Widget.Background.Transparency = CType(100, Short)
        StopLight7.Background.Color = System.Drawing.Color.Transparent
        StopLight7.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight7.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight7.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight7.Background.Transparency = CType(100, Short)
        Bulb21.ActiveFill.BackgroundType = CType(1, GraphicsServer.GSNet.Charting.BackgroundType)
        Bulb21.ActiveFill.Color = System.Drawing.Color.Red
        Bulb21.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb21.ActiveFill.GradientStyle = CType(22, GraphicsServer.GSNet.Charting.GradientType)
        Bulb21.BulbName = "Stop"
        Bulb21.InactiveFill.BackgroundType = CType(1, GraphicsServer.GSNet.Charting.BackgroundType)
        Bulb21.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb21.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb21.InactiveFill.GradientStyle = CType(22, GraphicsServer.GSNet.Charting.GradientType)
        StopLight7.BulbList.Add(Bulb21)
        StopLight7.DeviceName = "StopLight "
        StopLight7.Location = New System.Drawing.Point(-18, -18)
        StopLight7.MarginBottom = 20
        StopLight7.MarginLeft = 20
        StopLight7.MarginRight = 20
        StopLight7.MarginTop = 20
        StopLight7.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetEntradaDigital2.Widget.DeviceList.Add(StopLight7)
        Me.VbWidgetEntradaDigital2.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.VbWidgetEntradaDigital1)
        Me.GroupBox6.Location = New System.Drawing.Point(10, 15)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(107, 62)
        Me.GroupBox6.TabIndex = 5
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Entrada Digital 1"
        '
        'VbWidgetEntradaDigital1
        '
        Me.VbWidgetEntradaDigital1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbWidgetEntradaDigital1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWidgetEntradaDigital1.EnableCopyButton = False
        Me.VbWidgetEntradaDigital1.Enabled = False
        Me.VbWidgetEntradaDigital1.EnableDesignTimeDragResize = False
        Me.VbWidgetEntradaDigital1.EnablePrintButton = False
        Me.VbWidgetEntradaDigital1.EnableSaveButton = False
        Me.VbWidgetEntradaDigital1.Location = New System.Drawing.Point(30, 13)
        Me.VbWidgetEntradaDigital1.LockWidgetObjects = True
        Me.VbWidgetEntradaDigital1.Name = "VbWidgetEntradaDigital1"
        Me.VbWidgetEntradaDigital1.Size = New System.Drawing.Size(46, 40)
        Me.VbWidgetEntradaDigital1.TabIndex = 2
        '
        'VbWidgetEntradaDigital1.Widget
        '
        Me.VbWidgetEntradaDigital1.Widget.Background.Transparency = CType(100, Short)
        StopLight8.Background.Color = System.Drawing.Color.Transparent
        StopLight8.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight8.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight8.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight8.Background.Transparency = CType(100, Short)
        Bulb23.ActiveFill.BackgroundType = CType(1, GraphicsServer.GSNet.Charting.BackgroundType)
        Bulb23.ActiveFill.Color = System.Drawing.Color.Red
        Bulb23.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb23.ActiveFill.GradientStyle = CType(22, GraphicsServer.GSNet.Charting.GradientType)
        Bulb23.BulbName = "Stop"
        Bulb23.InactiveFill.BackgroundType = CType(1, GraphicsServer.GSNet.Charting.BackgroundType)
        Bulb23.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb23.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb23.InactiveFill.GradientStyle = CType(22, GraphicsServer.GSNet.Charting.GradientType)
        StopLight8.BulbList.Add(Bulb23)
        StopLight8.DeviceName = "StopLight "
        StopLight8.Location = New System.Drawing.Point(-18, -18)
        StopLight8.MarginBottom = 20
        StopLight8.MarginLeft = 20
        StopLight8.MarginRight = 20
        StopLight8.MarginTop = 20
        StopLight8.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetEntradaDigital1.Widget.DeviceList.Add(StopLight8)
        Me.VbWidgetEntradaDigital1.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'frmWUI301_MonitoraStatus
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(563, 214)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.gbReles)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.gbAlarme1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmWUI301_MonitoraStatus"
        Me.Text = "WUI301 Status"
        Me.gbReles.ResumeLayout(False)
        Me.gbRele2.ResumeLayout(False)
        CType(Me.VbWidgetRele2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbRele1.ResumeLayout(False)
        CType(Me.VbWidgetRele1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbAlarme2Canal1.ResumeLayout(False)
        CType(Me.VbWidgetAl2C1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbAlarme1.ResumeLayout(False)
        Me.gbAlarme1Canal1.ResumeLayout(False)
        CType(Me.VbWidgetAl1C1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.VbWidgetStatusSensor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.VbWidgetStatusMem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        CType(Me.VbWidgetEntradaDigital2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox6.ResumeLayout(False)
        CType(Me.VbWidgetEntradaDigital1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
