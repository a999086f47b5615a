' frmWED701_MonitoraStatus: status of the WED701 data logger's four acquisition rules, written
' from its callers (frmWED701_Explorer's alarm node, frmMain's timer and WED701 status worker).
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWED701_MonitoraStatus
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
        Me.gbStatusR1 = New System.Windows.Forms.GroupBox
        Me.VbWidgetSRegra1 = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        Me.lblStatusRegra1 = New System.Windows.Forms.Label
        Me.gbStatusR2 = New System.Windows.Forms.GroupBox
        Me.VbWidgetSRegra2 = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        Me.lblStatusRegra2 = New System.Windows.Forms.Label
        Me.gbStatusR3 = New System.Windows.Forms.GroupBox
        Me.VbWidgetSRegra3 = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        Me.lblStatusRegra3 = New System.Windows.Forms.Label
        Me.gbStatusR4 = New System.Windows.Forms.GroupBox
        Me.VbWidgetSRegra4 = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        Me.lblStatusRegra4 = New System.Windows.Forms.Label
        Me.cmdClose = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'gbStatusR1
        '
        Me.gbStatusR1.Controls.Add(Me.VbWidgetSRegra1)
        Me.gbStatusR1.Controls.Add(Me.lblStatusRegra1)
        Me.gbStatusR1.Location = New System.Drawing.Point(7, 12)
        Me.gbStatusR1.Name = "gbStatusR1"
        Me.gbStatusR1.Size = New System.Drawing.Size(90, 100)
        Me.gbStatusR1.TabIndex = 0
        Me.gbStatusR1.TabStop = False
        Me.gbStatusR1.Text = "Regra 1"
        '
        'VbWidgetSRegra1
        '
        Me.VbWidgetSRegra1.Enabled = False
        Me.VbWidgetSRegra1.Location = New System.Drawing.Point(22, 16)
        Me.VbWidgetSRegra1.LockWidgetObjects = True
        Me.VbWidgetSRegra1.Name = "VbWidgetSRegra1"
        Me.VbWidgetSRegra1.Size = New System.Drawing.Size(46, 43)
        Me.VbWidgetSRegra1.Widget.Background.Transparency = CType(100, Byte)
        StopLight1.Background.Color = System.Drawing.Color.Transparent
        Bulb1.ActiveFill.Color = System.Drawing.Color.LimeGreen
        Bulb1.BulbName = "Log"
        Bulb1.InactiveFill.Color = System.Drawing.Color.Gainsboro
        StopLight1.BulbList.Add(Bulb1)
        StopLight1.DeviceName = "StopLight "
        StopLight1.Location = New System.Drawing.Point(-18, -18)
        StopLight1.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetSRegra1.Widget.DeviceList.Add(StopLight1)
        Me.VbWidgetSRegra1.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'lblStatusRegra1
        '
        Me.lblStatusRegra1.Location = New System.Drawing.Point(4, 70)
        Me.lblStatusRegra1.Name = "lblStatusRegra1"
        Me.lblStatusRegra1.Size = New System.Drawing.Size(82, 20)
        Me.lblStatusRegra1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'gbStatusR2
        '
        Me.gbStatusR2.Controls.Add(Me.VbWidgetSRegra2)
        Me.gbStatusR2.Controls.Add(Me.lblStatusRegra2)
        Me.gbStatusR2.Location = New System.Drawing.Point(103, 12)
        Me.gbStatusR2.Name = "gbStatusR2"
        Me.gbStatusR2.Size = New System.Drawing.Size(90, 100)
        Me.gbStatusR2.TabIndex = 1
        Me.gbStatusR2.TabStop = False
        Me.gbStatusR2.Text = "Regra 2"
        '
        'VbWidgetSRegra2
        '
        Me.VbWidgetSRegra2.Enabled = False
        Me.VbWidgetSRegra2.Location = New System.Drawing.Point(22, 16)
        Me.VbWidgetSRegra2.LockWidgetObjects = True
        Me.VbWidgetSRegra2.Name = "VbWidgetSRegra2"
        Me.VbWidgetSRegra2.Size = New System.Drawing.Size(46, 43)
        Me.VbWidgetSRegra2.Widget.Background.Transparency = CType(100, Byte)
        StopLight2.Background.Color = System.Drawing.Color.Transparent
        Bulb2.ActiveFill.Color = System.Drawing.Color.LimeGreen
        Bulb2.BulbName = "Log"
        Bulb2.InactiveFill.Color = System.Drawing.Color.Gainsboro
        StopLight2.BulbList.Add(Bulb2)
        StopLight2.DeviceName = "StopLight "
        StopLight2.Location = New System.Drawing.Point(-18, -18)
        StopLight2.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetSRegra2.Widget.DeviceList.Add(StopLight2)
        Me.VbWidgetSRegra2.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'lblStatusRegra2
        '
        Me.lblStatusRegra2.Location = New System.Drawing.Point(4, 70)
        Me.lblStatusRegra2.Name = "lblStatusRegra2"
        Me.lblStatusRegra2.Size = New System.Drawing.Size(82, 20)
        Me.lblStatusRegra2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'gbStatusR3
        '
        Me.gbStatusR3.Controls.Add(Me.VbWidgetSRegra3)
        Me.gbStatusR3.Controls.Add(Me.lblStatusRegra3)
        Me.gbStatusR3.Location = New System.Drawing.Point(199, 12)
        Me.gbStatusR3.Name = "gbStatusR3"
        Me.gbStatusR3.Size = New System.Drawing.Size(90, 100)
        Me.gbStatusR3.TabIndex = 2
        Me.gbStatusR3.TabStop = False
        Me.gbStatusR3.Text = "Regra 3"
        '
        'VbWidgetSRegra3
        '
        Me.VbWidgetSRegra3.Enabled = False
        Me.VbWidgetSRegra3.Location = New System.Drawing.Point(22, 16)
        Me.VbWidgetSRegra3.LockWidgetObjects = True
        Me.VbWidgetSRegra3.Name = "VbWidgetSRegra3"
        Me.VbWidgetSRegra3.Size = New System.Drawing.Size(46, 43)
        Me.VbWidgetSRegra3.Widget.Background.Transparency = CType(100, Byte)
        StopLight3.Background.Color = System.Drawing.Color.Transparent
        Bulb3.ActiveFill.Color = System.Drawing.Color.LimeGreen
        Bulb3.BulbName = "Log"
        Bulb3.InactiveFill.Color = System.Drawing.Color.Gainsboro
        StopLight3.BulbList.Add(Bulb3)
        StopLight3.DeviceName = "StopLight "
        StopLight3.Location = New System.Drawing.Point(-18, -18)
        StopLight3.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetSRegra3.Widget.DeviceList.Add(StopLight3)
        Me.VbWidgetSRegra3.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'lblStatusRegra3
        '
        Me.lblStatusRegra3.Location = New System.Drawing.Point(4, 70)
        Me.lblStatusRegra3.Name = "lblStatusRegra3"
        Me.lblStatusRegra3.Size = New System.Drawing.Size(82, 20)
        Me.lblStatusRegra3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'gbStatusR4
        '
        Me.gbStatusR4.Controls.Add(Me.VbWidgetSRegra4)
        Me.gbStatusR4.Controls.Add(Me.lblStatusRegra4)
        Me.gbStatusR4.Location = New System.Drawing.Point(295, 12)
        Me.gbStatusR4.Name = "gbStatusR4"
        Me.gbStatusR4.Size = New System.Drawing.Size(90, 100)
        Me.gbStatusR4.TabIndex = 3
        Me.gbStatusR4.TabStop = False
        Me.gbStatusR4.Text = "Regra 4"
        '
        'VbWidgetSRegra4
        '
        Me.VbWidgetSRegra4.Enabled = False
        Me.VbWidgetSRegra4.Location = New System.Drawing.Point(22, 16)
        Me.VbWidgetSRegra4.LockWidgetObjects = True
        Me.VbWidgetSRegra4.Name = "VbWidgetSRegra4"
        Me.VbWidgetSRegra4.Size = New System.Drawing.Size(46, 43)
        Me.VbWidgetSRegra4.Widget.Background.Transparency = CType(100, Byte)
        StopLight4.Background.Color = System.Drawing.Color.Transparent
        Bulb4.ActiveFill.Color = System.Drawing.Color.LimeGreen
        Bulb4.BulbName = "Log"
        Bulb4.InactiveFill.Color = System.Drawing.Color.Gainsboro
        StopLight4.BulbList.Add(Bulb4)
        StopLight4.DeviceName = "StopLight "
        StopLight4.Location = New System.Drawing.Point(-18, -18)
        StopLight4.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetSRegra4.Widget.DeviceList.Add(StopLight4)
        Me.VbWidgetSRegra4.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'lblStatusRegra4
        '
        Me.lblStatusRegra4.Location = New System.Drawing.Point(4, 70)
        Me.lblStatusRegra4.Name = "lblStatusRegra4"
        Me.lblStatusRegra4.Size = New System.Drawing.Size(82, 20)
        Me.lblStatusRegra4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(318, 120)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(75, 23)
        Me.cmdClose.TabIndex = 4
        Me.cmdClose.Text = "Fechar"
        '
        'frmWED701_MonitoraStatus
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(400, 150)
        Me.Controls.Add(Me.gbStatusR1)
        Me.Controls.Add(Me.gbStatusR2)
        Me.Controls.Add(Me.gbStatusR3)
        Me.Controls.Add(Me.gbStatusR4)
        Me.Controls.Add(Me.cmdClose)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmWED701_MonitoraStatus"
        Me.Text = "WED701 Status"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gbStatusR1 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetSRegra1 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents lblStatusRegra1 As System.Windows.Forms.Label
    Friend WithEvents gbStatusR2 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetSRegra2 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents lblStatusRegra2 As System.Windows.Forms.Label
    Friend WithEvents gbStatusR3 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetSRegra3 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents lblStatusRegra3 As System.Windows.Forms.Label
    Friend WithEvents gbStatusR4 As System.Windows.Forms.GroupBox
    Friend WithEvents VbWidgetSRegra4 As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents lblStatusRegra4 As System.Windows.Forms.Label
    Friend WithEvents cmdClose As System.Windows.Forms.Button
End Class
