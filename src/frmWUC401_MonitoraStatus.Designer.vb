<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWUC401_MonitoraStatus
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
        Dim GROUP_Box As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim BULB_GROUP_Box As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim GROUP_Box1 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim BULB_GROUP_Box1 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Dim GROUP_Box2 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight
        Dim BULB_GROUP_Box2 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb
        Me.gbResetRele = New System.Windows.Forms.GroupBox
        Me.lblSetReset = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.VbWidgetSetReset = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        Me.cmdResetRele = New System.Windows.Forms.Button
        Me.cmdSetRele = New System.Windows.Forms.Button
        Me.cmdClose = New System.Windows.Forms.Button
        Me.gdbStatusAlarm2 = New System.Windows.Forms.GroupBox
        Me.lblStatusAlarme2 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.VbWidgetSAlarme2 = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        Me.gdbStatusAlarm1 = New System.Windows.Forms.GroupBox
        Me.lblStatusAlarme1 = New System.Windows.Forms.Label
        Me.gbEntradaDigital = New System.Windows.Forms.GroupBox
        Me.VbWidgetSAlarme1 = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        Me.cmdLeitura = New System.Windows.Forms.Button
        Me.gbResetRele.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.VbWidgetSetReset, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gdbStatusAlarm2.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.VbWidgetSAlarme2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gdbStatusAlarm1.SuspendLayout()
        Me.gbEntradaDigital.SuspendLayout()
        CType(Me.VbWidgetSAlarme1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gbResetRele
        '
        Me.gbResetRele.Controls.Add(Me.lblSetReset)
        Me.gbResetRele.Controls.Add(Me.GroupBox1)
        Me.gbResetRele.Controls.Add(Me.cmdResetRele)
        Me.gbResetRele.Controls.Add(Me.cmdSetRele)
        Me.gbResetRele.Location = New System.Drawing.Point(294, 12)
        Me.gbResetRele.Name = "gbResetRele"
        Me.gbResetRele.Size = New System.Drawing.Size(150, 133)
        Me.gbResetRele.TabIndex = 26
        Me.gbResetRele.TabStop = False
        Me.gbResetRele.Text = "Set/Reset Rele"
        '
        'lblSetReset
        '
        Me.lblSetReset.AutoSize = True
        Me.lblSetReset.Location = New System.Drawing.Point(3, 106)
        Me.lblSetReset.Name = "lblSetReset"
        Me.lblSetReset.Size = New System.Drawing.Size(61, 13)
        Me.lblSetReset.TabIndex = 7
        Me.lblSetReset.Text = "lblSetReset"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.VbWidgetSetReset)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 28)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(60, 62)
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
        Me.VbWidgetSetReset.Location = New System.Drawing.Point(6, 13)
        Me.VbWidgetSetReset.LockWidgetObjects = True
        Me.VbWidgetSetReset.Name = "VbWidgetSetReset"
        Me.VbWidgetSetReset.Size = New System.Drawing.Size(46, 43)
        Me.VbWidgetSetReset.TabIndex = 2
        Me.VbWidgetSetReset.Widget.Background.Transparency = 100
        GROUP_Box.Background.Color = System.Drawing.Color.Transparent
        GROUP_Box.Background.PatternBackgroundColor = System.Drawing.Color.Black
        GROUP_Box.Background.PatternForegroundColor = System.Drawing.Color.Gold
        GROUP_Box.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        GROUP_Box.Background.Transparency = 100
        BULB_GROUP_Box.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.SingleColor
        BULB_GROUP_Box.ActiveFill.Color = System.Drawing.Color.Red
        BULB_GROUP_Box.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        BULB_GROUP_Box.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Solid
        BULB_GROUP_Box.BulbName = "Stop"
        BULB_GROUP_Box.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.SingleColor
        BULB_GROUP_Box.InactiveFill.Color = System.Drawing.Color.Gainsboro
        BULB_GROUP_Box.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        BULB_GROUP_Box.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Solid
        GROUP_Box.BulbList.Add(BULB_GROUP_Box)
        GROUP_Box.DeviceName = "StopLight "
        GROUP_Box.Location = New System.Drawing.Point(-18, -18)
        GROUP_Box.MarginBottom = 20
        GROUP_Box.MarginLeft = 20
        GROUP_Box.MarginRight = 20
        GROUP_Box.MarginTop = 20
        GROUP_Box.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetSetReset.Widget.DeviceList.Add(GROUP_Box)
        Me.VbWidgetSetReset.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'cmdResetRele
        '
        Me.cmdResetRele.Location = New System.Drawing.Point(81, 71)
        Me.cmdResetRele.Name = "cmdResetRele"
        Me.cmdResetRele.Size = New System.Drawing.Size(52, 28)
        Me.cmdResetRele.TabIndex = 1
        Me.cmdResetRele.Text = "RESET"
        Me.cmdResetRele.UseVisualStyleBackColor = True
        '
        'cmdSetRele
        '
        Me.cmdSetRele.Location = New System.Drawing.Point(81, 28)
        Me.cmdSetRele.Name = "cmdSetRele"
        Me.cmdSetRele.Size = New System.Drawing.Size(52, 27)
        Me.cmdSetRele.TabIndex = 0
        Me.cmdSetRele.Text = "SET"
        Me.cmdSetRele.UseVisualStyleBackColor = True
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(361, 162)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(83, 29)
        Me.cmdClose.TabIndex = 25
        Me.cmdClose.Text = "Fechar"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'gdbStatusAlarm2
        '
        Me.gdbStatusAlarm2.Controls.Add(Me.lblStatusAlarme2)
        Me.gdbStatusAlarm2.Controls.Add(Me.GroupBox2)
        Me.gdbStatusAlarm2.Location = New System.Drawing.Point(153, 12)
        Me.gdbStatusAlarm2.Name = "gdbStatusAlarm2"
        Me.gdbStatusAlarm2.Size = New System.Drawing.Size(135, 134)
        Me.gdbStatusAlarm2.TabIndex = 24
        Me.gdbStatusAlarm2.TabStop = False
        Me.gdbStatusAlarm2.Text = "Status Alarme 2"
        '
        'lblStatusAlarme2
        '
        Me.lblStatusAlarme2.AutoSize = True
        Me.lblStatusAlarme2.Location = New System.Drawing.Point(36, 106)
        Me.lblStatusAlarme2.Name = "lblStatusAlarme2"
        Me.lblStatusAlarme2.Size = New System.Drawing.Size(85, 13)
        Me.lblStatusAlarme2.TabIndex = 7
        Me.lblStatusAlarme2.Text = "lblStatusAlarme2"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.VbWidgetSAlarme2)
        Me.GroupBox2.Location = New System.Drawing.Point(33, 28)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(60, 62)
        Me.GroupBox2.TabIndex = 5
        Me.GroupBox2.TabStop = False
        '
        'VbWidgetSAlarme2
        '
        Me.VbWidgetSAlarme2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbWidgetSAlarme2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWidgetSAlarme2.EnableCopyButton = False
        Me.VbWidgetSAlarme2.Enabled = False
        Me.VbWidgetSAlarme2.EnableDesignTimeDragResize = False
        Me.VbWidgetSAlarme2.EnablePrintButton = False
        Me.VbWidgetSAlarme2.EnableSaveButton = False
        Me.VbWidgetSAlarme2.Location = New System.Drawing.Point(6, 13)
        Me.VbWidgetSAlarme2.LockWidgetObjects = True
        Me.VbWidgetSAlarme2.Name = "VbWidgetSAlarme2"
        Me.VbWidgetSAlarme2.Size = New System.Drawing.Size(46, 43)
        Me.VbWidgetSAlarme2.TabIndex = 2
        Me.VbWidgetSAlarme2.Widget.Background.Transparency = 100
        GROUP_Box1.Background.Color = System.Drawing.Color.Transparent
        GROUP_Box1.Background.PatternBackgroundColor = System.Drawing.Color.Black
        GROUP_Box1.Background.PatternForegroundColor = System.Drawing.Color.Gold
        GROUP_Box1.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        GROUP_Box1.Background.Transparency = 100
        BULB_GROUP_Box1.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.SingleColor
        BULB_GROUP_Box1.ActiveFill.Color = System.Drawing.Color.Red
        BULB_GROUP_Box1.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        BULB_GROUP_Box1.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Solid
        BULB_GROUP_Box1.BulbName = "Stop"
        BULB_GROUP_Box1.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.SingleColor
        BULB_GROUP_Box1.InactiveFill.Color = System.Drawing.Color.Gainsboro
        BULB_GROUP_Box1.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        BULB_GROUP_Box1.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Solid
        GROUP_Box1.BulbList.Add(BULB_GROUP_Box1)
        GROUP_Box1.DeviceName = "StopLight "
        GROUP_Box1.Location = New System.Drawing.Point(-18, -18)
        GROUP_Box1.MarginBottom = 20
        GROUP_Box1.MarginLeft = 20
        GROUP_Box1.MarginRight = 20
        GROUP_Box1.MarginTop = 20
        GROUP_Box1.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetSAlarme2.Widget.DeviceList.Add(GROUP_Box1)
        Me.VbWidgetSAlarme2.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'gdbStatusAlarm1
        '
        Me.gdbStatusAlarm1.Controls.Add(Me.lblStatusAlarme1)
        Me.gdbStatusAlarm1.Controls.Add(Me.gbEntradaDigital)
        Me.gdbStatusAlarm1.Location = New System.Drawing.Point(12, 12)
        Me.gdbStatusAlarm1.Name = "gdbStatusAlarm1"
        Me.gdbStatusAlarm1.Size = New System.Drawing.Size(135, 134)
        Me.gdbStatusAlarm1.TabIndex = 23
        Me.gdbStatusAlarm1.TabStop = False
        Me.gdbStatusAlarm1.Text = "Status Alarme 1"
        '
        'lblStatusAlarme1
        '
        Me.lblStatusAlarme1.AutoSize = True
        Me.lblStatusAlarme1.Location = New System.Drawing.Point(36, 106)
        Me.lblStatusAlarme1.Name = "lblStatusAlarme1"
        Me.lblStatusAlarme1.Size = New System.Drawing.Size(85, 13)
        Me.lblStatusAlarme1.TabIndex = 7
        Me.lblStatusAlarme1.Text = "lblStatusAlarme1"
        '
        'gbEntradaDigital
        '
        Me.gbEntradaDigital.Controls.Add(Me.VbWidgetSAlarme1)
        Me.gbEntradaDigital.Location = New System.Drawing.Point(33, 28)
        Me.gbEntradaDigital.Name = "gbEntradaDigital"
        Me.gbEntradaDigital.Size = New System.Drawing.Size(60, 62)
        Me.gbEntradaDigital.TabIndex = 5
        Me.gbEntradaDigital.TabStop = False
        '
        'VbWidgetSAlarme1
        '
        Me.VbWidgetSAlarme1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbWidgetSAlarme1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWidgetSAlarme1.EnableCopyButton = False
        Me.VbWidgetSAlarme1.Enabled = False
        Me.VbWidgetSAlarme1.EnableDesignTimeDragResize = False
        Me.VbWidgetSAlarme1.EnablePrintButton = False
        Me.VbWidgetSAlarme1.EnableSaveButton = False
        Me.VbWidgetSAlarme1.Location = New System.Drawing.Point(6, 13)
        Me.VbWidgetSAlarme1.LockWidgetObjects = True
        Me.VbWidgetSAlarme1.Name = "VbWidgetSAlarme1"
        Me.VbWidgetSAlarme1.Size = New System.Drawing.Size(46, 43)
        Me.VbWidgetSAlarme1.TabIndex = 2
        Me.VbWidgetSAlarme1.Widget.Background.Transparency = 100
        GROUP_Box2.Background.Color = System.Drawing.Color.Transparent
        GROUP_Box2.Background.PatternBackgroundColor = System.Drawing.Color.Black
        GROUP_Box2.Background.PatternForegroundColor = System.Drawing.Color.Gold
        GROUP_Box2.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        GROUP_Box2.Background.Transparency = 100
        BULB_GROUP_Box2.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.SingleColor
        BULB_GROUP_Box2.ActiveFill.Color = System.Drawing.Color.Red
        BULB_GROUP_Box2.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        BULB_GROUP_Box2.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Solid
        BULB_GROUP_Box2.BulbName = "Stop"
        BULB_GROUP_Box2.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.SingleColor
        BULB_GROUP_Box2.InactiveFill.Color = System.Drawing.Color.Gainsboro
        BULB_GROUP_Box2.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        BULB_GROUP_Box2.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Solid
        GROUP_Box2.BulbList.Add(BULB_GROUP_Box2)
        GROUP_Box2.DeviceName = "StopLight "
        GROUP_Box2.Location = New System.Drawing.Point(-18, -18)
        GROUP_Box2.MarginBottom = 20
        GROUP_Box2.MarginLeft = 20
        GROUP_Box2.MarginRight = 20
        GROUP_Box2.MarginTop = 20
        GROUP_Box2.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetSAlarme1.Widget.DeviceList.Add(GROUP_Box2)
        Me.VbWidgetSAlarme1.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'cmdLeitura
        '
        Me.cmdLeitura.Location = New System.Drawing.Point(276, 162)
        Me.cmdLeitura.Name = "cmdLeitura"
        Me.cmdLeitura.Size = New System.Drawing.Size(83, 29)
        Me.cmdLeitura.TabIndex = 27
        Me.cmdLeitura.Text = "Ler"
        Me.cmdLeitura.UseVisualStyleBackColor = True
        '
        'frmWUC401_MonitoraStatus
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(456, 204)
        Me.Controls.Add(Me.cmdLeitura)
        Me.Controls.Add(Me.gbResetRele)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.gdbStatusAlarm2)
        Me.Controls.Add(Me.gdbStatusAlarm1)
        Me.Name = "frmWUC401_MonitoraStatus"
        Me.Text = "WUC401 - Monitora Status Alarmes "
        Me.gbResetRele.ResumeLayout(False)
        Me.gbResetRele.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.VbWidgetSetReset, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gdbStatusAlarm2.ResumeLayout(False)
        Me.gdbStatusAlarm2.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.VbWidgetSAlarme2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gdbStatusAlarm1.ResumeLayout(False)
        Me.gdbStatusAlarm1.PerformLayout()
        Me.gbEntradaDigital.ResumeLayout(False)
        CType(Me.VbWidgetSAlarme1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gbResetRele As System.Windows.Forms.GroupBox
    Friend WithEvents lblSetReset As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetSetReset As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents cmdResetRele As System.Windows.Forms.Button
    Friend WithEvents cmdSetRele As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents gdbStatusAlarm2 As System.Windows.Forms.GroupBox
    Friend WithEvents lblStatusAlarme2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetSAlarme2 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents gdbStatusAlarm1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblStatusAlarme1 As System.Windows.Forms.Label
    Friend WithEvents gbEntradaDigital As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetSAlarme1 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents cmdLeitura As System.Windows.Forms.Button
End Class
