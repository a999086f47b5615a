<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWMB101_MonitoraStatus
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
        Dim stopLight1 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight()
        Dim bulb1 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb()
        Dim stopLight2 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight()
        Dim bulb2 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb()
        Dim stopLight3 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight()
        Dim bulb3 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb()
        Dim stopLight4 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight()
        Dim bulb4 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb()
        Me.gbStatusEntradaDigital = New System.Windows.Forms.GroupBox()
        Me.lblStatusEnDig = New System.Windows.Forms.Label()
        Me.gbEntradaDigital = New System.Windows.Forms.GroupBox()
        Me.VbWidgetSEnDig = New GraphicsServer.GSNet.Widgets.VBWidgetWin()
        Me.gdbStatusAlarm = New System.Windows.Forms.GroupBox()
        Me.lblStatusAlarme = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.VbWidgetSAlarme = New GraphicsServer.GSNet.Widgets.VBWidgetWin()
        Me.gbStatusModoAutoManual = New System.Windows.Forms.GroupBox()
        Me.lblStatusAutoManual = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.VbWidgetSAutoManual = New GraphicsServer.GSNet.Widgets.VBWidgetWin()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.gbResetRele = New System.Windows.Forms.GroupBox()
        Me.lblSetReset = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.VbWidgetSetReset = New GraphicsServer.GSNet.Widgets.VBWidgetWin()
        Me.cmdResetRele = New System.Windows.Forms.Button()
        Me.cmdSetRele = New System.Windows.Forms.Button()
        Me.gbStatusEntradaDigital.SuspendLayout()
        Me.gbEntradaDigital.SuspendLayout()
        CType(Me.VbWidgetSEnDig, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gdbStatusAlarm.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.VbWidgetSAlarme, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbStatusModoAutoManual.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.VbWidgetSAutoManual, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbResetRele.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.VbWidgetSetReset, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gbStatusEntradaDigital
        '
        Me.gbStatusEntradaDigital.Controls.Add(Me.lblStatusEnDig)
        Me.gbStatusEntradaDigital.Controls.Add(Me.gbEntradaDigital)
        Me.gbStatusEntradaDigital.Location = New System.Drawing.Point(16, 15)
        Me.gbStatusEntradaDigital.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gbStatusEntradaDigital.Name = "gbStatusEntradaDigital"
        Me.gbStatusEntradaDigital.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gbStatusEntradaDigital.Size = New System.Drawing.Size(180, 165)
        Me.gbStatusEntradaDigital.TabIndex = 1
        Me.gbStatusEntradaDigital.TabStop = False
        Me.gbStatusEntradaDigital.Text = "Status Entrada Digital"
        '
        'lblStatusEnDig
        '
        Me.lblStatusEnDig.AutoSize = True
        Me.lblStatusEnDig.Location = New System.Drawing.Point(48, 130)
        Me.lblStatusEnDig.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblStatusEnDig.Name = "lblStatusEnDig"
        Me.lblStatusEnDig.Size = New System.Drawing.Size(100, 17)
        Me.lblStatusEnDig.TabIndex = 7
        Me.lblStatusEnDig.Text = "lblStatusEnDig"
        '
        'gbEntradaDigital
        '
        Me.gbEntradaDigital.Controls.Add(Me.VbWidgetSEnDig)
        Me.gbEntradaDigital.Location = New System.Drawing.Point(44, 34)
        Me.gbEntradaDigital.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gbEntradaDigital.Name = "gbEntradaDigital"
        Me.gbEntradaDigital.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gbEntradaDigital.Size = New System.Drawing.Size(80, 76)
        Me.gbEntradaDigital.TabIndex = 5
        Me.gbEntradaDigital.TabStop = False
        '
        'VbWidgetSEnDig
        '
        Me.VbWidgetSEnDig.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbWidgetSEnDig.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWidgetSEnDig.EnableCopyButton = False
        Me.VbWidgetSEnDig.Enabled = False
        Me.VbWidgetSEnDig.EnableDesignTimeDragResize = False
        Me.VbWidgetSEnDig.EnablePrintButton = False
        Me.VbWidgetSEnDig.EnableSaveButton = False
        Me.VbWidgetSEnDig.Location = New System.Drawing.Point(8, 16)
        Me.VbWidgetSEnDig.LockWidgetObjects = True
        Me.VbWidgetSEnDig.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.VbWidgetSEnDig.Name = "VbWidgetSEnDig"
        Me.VbWidgetSEnDig.Size = New System.Drawing.Size(61, 53)
        Me.VbWidgetSEnDig.TabIndex = 2
        '
        '
        '
        Me.VbWidgetSEnDig.Widget.Background.Transparency = 100
        '
        'stopLight1
        '
        '
        '
        '
        stopLight1.Background.Color = System.Drawing.Color.Transparent
        stopLight1.Background.PatternBackgroundColor = System.Drawing.Color.Black
        stopLight1.Background.PatternForegroundColor = System.Drawing.Color.Gold
        stopLight1.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        stopLight1.Background.Transparency = 100
        '
        '
        '
        bulb1.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
        bulb1.ActiveFill.Color = System.Drawing.Color.Red
        bulb1.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        bulb1.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.BackwardDiagonal
        bulb1.BulbName = "Stop"
        '
        '
        '
        bulb1.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
        bulb1.InactiveFill.Color = System.Drawing.Color.Gainsboro
        bulb1.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        bulb1.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.BackwardDiagonal
        stopLight1.BulbList.Add(bulb1)
        stopLight1.DeviceName = "StopLight "
        stopLight1.Location = New System.Drawing.Point(-18, -18)
        stopLight1.MarginBottom = 20
        stopLight1.MarginLeft = 20
        stopLight1.MarginRight = 20
        stopLight1.MarginTop = 20
        stopLight1.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetSEnDig.Widget.DeviceList.Add(stopLight1)
        Me.VbWidgetSEnDig.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'gdbStatusAlarm
        '
        Me.gdbStatusAlarm.Controls.Add(Me.lblStatusAlarme)
        Me.gdbStatusAlarm.Controls.Add(Me.GroupBox2)
        Me.gdbStatusAlarm.Location = New System.Drawing.Point(204, 15)
        Me.gdbStatusAlarm.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gdbStatusAlarm.Name = "gdbStatusAlarm"
        Me.gdbStatusAlarm.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gdbStatusAlarm.Size = New System.Drawing.Size(180, 165)
        Me.gdbStatusAlarm.TabIndex = 6
        Me.gdbStatusAlarm.TabStop = False
        Me.gdbStatusAlarm.Text = "Status Alarme Canal 1"
        '
        'lblStatusAlarme
        '
        Me.lblStatusAlarme.AutoSize = True
        Me.lblStatusAlarme.Location = New System.Drawing.Point(47, 130)
        Me.lblStatusAlarme.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblStatusAlarme.Name = "lblStatusAlarme"
        Me.lblStatusAlarme.Size = New System.Drawing.Size(106, 17)
        Me.lblStatusAlarme.TabIndex = 7
        Me.lblStatusAlarme.Text = "lblStatusAlarme"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.VbWidgetSAlarme)
        Me.GroupBox2.Location = New System.Drawing.Point(44, 34)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox2.Size = New System.Drawing.Size(80, 76)
        Me.GroupBox2.TabIndex = 5
        Me.GroupBox2.TabStop = False
        '
        'VbWidgetSAlarme
        '
        Me.VbWidgetSAlarme.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbWidgetSAlarme.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWidgetSAlarme.EnableCopyButton = False
        Me.VbWidgetSAlarme.Enabled = False
        Me.VbWidgetSAlarme.EnableDesignTimeDragResize = False
        Me.VbWidgetSAlarme.EnablePrintButton = False
        Me.VbWidgetSAlarme.EnableSaveButton = False
        Me.VbWidgetSAlarme.Location = New System.Drawing.Point(8, 16)
        Me.VbWidgetSAlarme.LockWidgetObjects = True
        Me.VbWidgetSAlarme.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.VbWidgetSAlarme.Name = "VbWidgetSAlarme"
        Me.VbWidgetSAlarme.Size = New System.Drawing.Size(61, 53)
        Me.VbWidgetSAlarme.TabIndex = 2
        '
        '
        '
        Me.VbWidgetSAlarme.Widget.Background.Transparency = 100
        '
        'stopLight2
        '
        '
        '
        '
        stopLight2.Background.Color = System.Drawing.Color.Transparent
        stopLight2.Background.PatternBackgroundColor = System.Drawing.Color.Black
        stopLight2.Background.PatternForegroundColor = System.Drawing.Color.Gold
        stopLight2.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        stopLight2.Background.Transparency = 100
        '
        '
        '
        bulb2.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
        bulb2.ActiveFill.Color = System.Drawing.Color.Red
        bulb2.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        bulb2.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.BackwardDiagonal
        bulb2.BulbName = "Stop"
        '
        '
        '
        bulb2.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
        bulb2.InactiveFill.Color = System.Drawing.Color.Gainsboro
        bulb2.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        bulb2.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.BackwardDiagonal
        stopLight2.BulbList.Add(bulb2)
        stopLight2.DeviceName = "StopLight "
        stopLight2.Location = New System.Drawing.Point(-18, -18)
        stopLight2.MarginBottom = 20
        stopLight2.MarginLeft = 20
        stopLight2.MarginRight = 20
        stopLight2.MarginTop = 20
        stopLight2.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetSAlarme.Widget.DeviceList.Add(stopLight2)
        Me.VbWidgetSAlarme.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'gbStatusModoAutoManual
        '
        Me.gbStatusModoAutoManual.Controls.Add(Me.lblStatusAutoManual)
        Me.gbStatusModoAutoManual.Controls.Add(Me.GroupBox4)
        Me.gbStatusModoAutoManual.Location = New System.Drawing.Point(392, 15)
        Me.gbStatusModoAutoManual.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gbStatusModoAutoManual.Name = "gbStatusModoAutoManual"
        Me.gbStatusModoAutoManual.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gbStatusModoAutoManual.Size = New System.Drawing.Size(180, 165)
        Me.gbStatusModoAutoManual.TabIndex = 19
        Me.gbStatusModoAutoManual.TabStop = False
        Me.gbStatusModoAutoManual.Text = "Status Auto/Manual"
        '
        'lblStatusAutoManual
        '
        Me.lblStatusAutoManual.AutoSize = True
        Me.lblStatusAutoManual.Location = New System.Drawing.Point(48, 130)
        Me.lblStatusAutoManual.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblStatusAutoManual.Name = "lblStatusAutoManual"
        Me.lblStatusAutoManual.Size = New System.Drawing.Size(82, 17)
        Me.lblStatusAutoManual.TabIndex = 6
        Me.lblStatusAutoManual.Text = "lblStatusAM"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label1)
        Me.GroupBox4.Controls.Add(Me.VbWidgetSAutoManual)
        Me.GroupBox4.Location = New System.Drawing.Point(44, 34)
        Me.GroupBox4.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox4.Size = New System.Drawing.Size(80, 76)
        Me.GroupBox4.TabIndex = 5
        Me.GroupBox4.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(0, 79)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(82, 17)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "lblStatusAM"
        '
        'VbWidgetSAutoManual
        '
        Me.VbWidgetSAutoManual.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbWidgetSAutoManual.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWidgetSAutoManual.EnableCopyButton = False
        Me.VbWidgetSAutoManual.Enabled = False
        Me.VbWidgetSAutoManual.EnableDesignTimeDragResize = False
        Me.VbWidgetSAutoManual.EnablePrintButton = False
        Me.VbWidgetSAutoManual.EnableSaveButton = False
        Me.VbWidgetSAutoManual.Location = New System.Drawing.Point(8, 16)
        Me.VbWidgetSAutoManual.LockWidgetObjects = True
        Me.VbWidgetSAutoManual.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.VbWidgetSAutoManual.Name = "VbWidgetSAutoManual"
        Me.VbWidgetSAutoManual.Size = New System.Drawing.Size(61, 53)
        Me.VbWidgetSAutoManual.TabIndex = 2
        '
        '
        '
        Me.VbWidgetSAutoManual.Widget.Background.Transparency = 100
        '
        'stopLight3
        '
        '
        '
        '
        stopLight3.Background.Color = System.Drawing.Color.Transparent
        stopLight3.Background.PatternBackgroundColor = System.Drawing.Color.Black
        stopLight3.Background.PatternForegroundColor = System.Drawing.Color.Gold
        stopLight3.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        stopLight3.Background.Transparency = 100
        '
        '
        '
        bulb3.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
        bulb3.ActiveFill.Color = System.Drawing.Color.Red
        bulb3.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        bulb3.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.BackwardDiagonal
        bulb3.BulbName = "Stop"
        '
        '
        '
        bulb3.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
        bulb3.InactiveFill.Color = System.Drawing.Color.Gainsboro
        bulb3.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        bulb3.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.BackwardDiagonal
        stopLight3.BulbList.Add(bulb3)
        stopLight3.DeviceName = "StopLight "
        stopLight3.Location = New System.Drawing.Point(-18, -18)
        stopLight3.MarginBottom = 20
        stopLight3.MarginLeft = 20
        stopLight3.MarginRight = 20
        stopLight3.MarginTop = 20
        stopLight3.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetSAutoManual.Widget.DeviceList.Add(stopLight3)
        Me.VbWidgetSAutoManual.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(669, 201)
        Me.cmdClose.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(111, 36)
        Me.cmdClose.TabIndex = 21
        Me.cmdClose.Text = "Fechar"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'gbResetRele
        '
        Me.gbResetRele.Controls.Add(Me.lblSetReset)
        Me.gbResetRele.Controls.Add(Me.GroupBox1)
        Me.gbResetRele.Controls.Add(Me.cmdResetRele)
        Me.gbResetRele.Controls.Add(Me.cmdSetRele)
        Me.gbResetRele.Location = New System.Drawing.Point(580, 15)
        Me.gbResetRele.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gbResetRele.Name = "gbResetRele"
        Me.gbResetRele.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gbResetRele.Size = New System.Drawing.Size(200, 164)
        Me.gbResetRele.TabIndex = 22
        Me.gbResetRele.TabStop = False
        Me.gbResetRele.Text = "Set/Reset Rele"
        '
        'lblSetReset
        '
        Me.lblSetReset.AutoSize = True
        Me.lblSetReset.Location = New System.Drawing.Point(4, 130)
        Me.lblSetReset.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblSetReset.Name = "lblSetReset"
        Me.lblSetReset.Size = New System.Drawing.Size(80, 17)
        Me.lblSetReset.TabIndex = 7
        Me.lblSetReset.Text = "lblSetReset"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.VbWidgetSetReset)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 34)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox1.Size = New System.Drawing.Size(80, 76)
        Me.GroupBox1.TabIndex = 7
        Me.GroupBox1.TabStop = False
        '
        'VbWidgetSetReset
        '
        Me.VbWidgetSetReset.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbWidgetSetReset.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWidgetSetReset.EnableCopyButton = False
        Me.VbWidgetSetReset.Enabled = False
        Me.VbWidgetSetReset.EnableDesignTimeDragResize = False
        Me.VbWidgetSetReset.EnablePrintButton = False
        Me.VbWidgetSetReset.EnableSaveButton = False
        Me.VbWidgetSetReset.Location = New System.Drawing.Point(8, 16)
        Me.VbWidgetSetReset.LockWidgetObjects = True
        Me.VbWidgetSetReset.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.VbWidgetSetReset.Name = "VbWidgetSetReset"
        Me.VbWidgetSetReset.Size = New System.Drawing.Size(61, 53)
        Me.VbWidgetSetReset.TabIndex = 2
        '
        '
        '
        Me.VbWidgetSetReset.Widget.Background.Transparency = 100
        '
        'stopLight4
        '
        '
        '
        '
        stopLight4.Background.Color = System.Drawing.Color.Transparent
        stopLight4.Background.PatternBackgroundColor = System.Drawing.Color.Black
        stopLight4.Background.PatternForegroundColor = System.Drawing.Color.Gold
        stopLight4.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        stopLight4.Background.Transparency = 100
        '
        '
        '
        bulb4.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
        bulb4.ActiveFill.Color = System.Drawing.Color.Red
        bulb4.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        bulb4.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.BackwardDiagonal
        bulb4.BulbName = "Stop"
        '
        '
        '
        bulb4.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
        bulb4.InactiveFill.Color = System.Drawing.Color.Gainsboro
        bulb4.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        bulb4.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.BackwardDiagonal
        stopLight4.BulbList.Add(bulb4)
        stopLight4.DeviceName = "StopLight "
        stopLight4.Location = New System.Drawing.Point(-18, -18)
        stopLight4.MarginBottom = 20
        stopLight4.MarginLeft = 20
        stopLight4.MarginRight = 20
        stopLight4.MarginTop = 20
        stopLight4.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetSetReset.Widget.DeviceList.Add(stopLight4)
        Me.VbWidgetSetReset.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'cmdResetRele
        '
        Me.cmdResetRele.Location = New System.Drawing.Point(108, 87)
        Me.cmdResetRele.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdResetRele.Name = "cmdResetRele"
        Me.cmdResetRele.Size = New System.Drawing.Size(69, 34)
        Me.cmdResetRele.TabIndex = 1
        Me.cmdResetRele.Text = "RESET"
        Me.cmdResetRele.UseVisualStyleBackColor = True
        '
        'cmdSetRele
        '
        Me.cmdSetRele.Location = New System.Drawing.Point(108, 34)
        Me.cmdSetRele.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdSetRele.Name = "cmdSetRele"
        Me.cmdSetRele.Size = New System.Drawing.Size(69, 33)
        Me.cmdSetRele.TabIndex = 0
        Me.cmdSetRele.Text = "SET"
        Me.cmdSetRele.UseVisualStyleBackColor = True
        '
        'frmWMB101_MonitoraStatus
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(792, 250)
        Me.Controls.Add(Me.gbResetRele)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.gbStatusModoAutoManual)
        Me.Controls.Add(Me.gdbStatusAlarm)
        Me.Controls.Add(Me.gbStatusEntradaDigital)
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Name = "frmWMB101_MonitoraStatus"
        Me.Text = "Monitorar Status"
        Me.gbStatusEntradaDigital.ResumeLayout(False)
        Me.gbStatusEntradaDigital.PerformLayout()
        Me.gbEntradaDigital.ResumeLayout(False)
        CType(Me.VbWidgetSEnDig, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gdbStatusAlarm.ResumeLayout(False)
        Me.gdbStatusAlarm.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.VbWidgetSAlarme, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbStatusModoAutoManual.ResumeLayout(False)
        Me.gbStatusModoAutoManual.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.VbWidgetSAutoManual, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbResetRele.ResumeLayout(False)
        Me.gbResetRele.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.VbWidgetSetReset, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gbStatusEntradaDigital As System.Windows.Forms.GroupBox
    Friend WithEvents gbEntradaDigital As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetSEnDig As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents gdbStatusAlarm As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetSAlarme As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents gbStatusModoAutoManual As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetSAutoManual As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents lblStatusEnDig As System.Windows.Forms.Label
    Friend WithEvents lblStatusAlarme As System.Windows.Forms.Label
    Friend WithEvents lblStatusAutoManual As System.Windows.Forms.Label
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents gbResetRele As System.Windows.Forms.GroupBox
    Friend WithEvents cmdResetRele As System.Windows.Forms.Button
    Friend WithEvents cmdSetRele As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblSetReset As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetSetReset As GraphicsServer.GSNet.Widgets.VBWidgetWin
End Class
