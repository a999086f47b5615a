<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWMB101_Config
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmWMB101_Config))
        Me.VbWidgetRx = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        Me.VbWidgetTx = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        Me.VbWidgetAlarme = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        Me.VbWidgetAM = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        Me.VbWidgetEnDig = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        Me.lblTx = New System.Windows.Forms.Label
        Me.lblRx = New System.Windows.Forms.Label
        Me.lblAI1 = New System.Windows.Forms.Label
        Me.lblDI = New System.Windows.Forms.Label
        Me.lblM = New System.Windows.Forms.Label
        Me.lblDisplay = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        CType(Me.VbWidgetRx, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VbWidgetTx, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VbWidgetAlarme, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VbWidgetAM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VbWidgetEnDig, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'VbWidgetRx
        '
        Me.VbWidgetRx.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWidgetRx.EnableCopyButton = False
        Me.VbWidgetRx.Enabled = False
        Me.VbWidgetRx.EnablePrintButton = False
        Me.VbWidgetRx.EnableSaveButton = False
        Me.VbWidgetRx.Location = New System.Drawing.Point(57, 92)
        Me.VbWidgetRx.Name = "VbWidgetRx"
        Me.VbWidgetRx.Size = New System.Drawing.Size(28, 37)
        Me.VbWidgetRx.TabIndex = 6
        Me.VbWidgetRx.Widget.Background.Transparency = 100
        '
        'VbWidgetRx.Widget
        '
        StopLight1.Background.Color = System.Drawing.Color.Transparent
        StopLight1.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight1.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight1.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight1.Background.Transparency = 100
        Bulb1.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
        Bulb1.ActiveFill.Color = System.Drawing.Color.Red
        Bulb1.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb1.ActiveFill.GradientStartColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Bulb1.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Elipsoidal
        Bulb1.BulbName = "Stop"
        Bulb1.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
        Bulb1.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb1.InactiveFill.GradientEndColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Bulb1.InactiveFill.GradientStartColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Bulb1.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Elipsoidal
        Bulb1.IsActive = True
        StopLight1.BulbList.Add(Bulb1)
        StopLight1.BulbSpacing = 20.0!
        StopLight1.DeviceName = "StopLight "
        StopLight1.Location = New System.Drawing.Point(-26, -21)
        StopLight1.MarginBottom = 20
        StopLight1.MarginLeft = 20
        StopLight1.MarginRight = 20
        StopLight1.MarginTop = 20
        StopLight1.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetRx.Widget.DeviceList.Add(StopLight1)
        Me.VbWidgetRx.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'VbWidgetTx
        '
        Me.VbWidgetTx.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWidgetTx.EnableCopyButton = False
        Me.VbWidgetTx.Enabled = False
        Me.VbWidgetTx.EnablePrintButton = False
        Me.VbWidgetTx.EnableSaveButton = False
        Me.VbWidgetTx.Location = New System.Drawing.Point(21, 92)
        Me.VbWidgetTx.Name = "VbWidgetTx"
        Me.VbWidgetTx.Size = New System.Drawing.Size(28, 37)
        Me.VbWidgetTx.TabIndex = 8
        Me.VbWidgetTx.Widget.Background.Transparency = 100
        '
        'VbWidgetTx.Widget
        '
        StopLight2.Background.Color = System.Drawing.Color.Transparent
        StopLight2.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight2.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight2.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight2.Background.Transparency = 100
        Bulb2.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
        Bulb2.ActiveFill.Color = System.Drawing.Color.Red
        Bulb2.ActiveFill.GradientEndColor = System.Drawing.Color.DarkGreen
        Bulb2.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Elipsoidal
        Bulb2.BulbName = "Stop"
        Bulb2.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
        Bulb2.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb2.InactiveFill.GradientEndColor = System.Drawing.Color.Lime
        Bulb2.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Elipsoidal
        Bulb2.IsActive = True
        StopLight2.BulbList.Add(Bulb2)
        StopLight2.BulbSpacing = 20.0!
        StopLight2.DeviceName = "StopLight "
        StopLight2.Location = New System.Drawing.Point(-27, -21)
        StopLight2.MarginBottom = 20
        StopLight2.MarginLeft = 20
        StopLight2.MarginRight = 20
        StopLight2.MarginTop = 20
        StopLight2.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetTx.Widget.DeviceList.Add(StopLight2)
        Me.VbWidgetTx.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'VbWidgetAlarme
        '
        Me.VbWidgetAlarme.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWidgetAlarme.EnableCopyButton = False
        Me.VbWidgetAlarme.Enabled = False
        Me.VbWidgetAlarme.EnablePrintButton = False
        Me.VbWidgetAlarme.EnableSaveButton = False
        Me.VbWidgetAlarme.Location = New System.Drawing.Point(91, 92)
        Me.VbWidgetAlarme.Name = "VbWidgetAlarme"
        Me.VbWidgetAlarme.Size = New System.Drawing.Size(28, 37)
        Me.VbWidgetAlarme.TabIndex = 9
        Me.VbWidgetAlarme.Widget.Background.Transparency = 100
        '
        'VbWidgetAlarme.Widget
        '
        StopLight3.Background.Color = System.Drawing.Color.Transparent
        StopLight3.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight3.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight3.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight3.Background.Transparency = 100
        Bulb3.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
        Bulb3.ActiveFill.Color = System.Drawing.Color.Red
        Bulb3.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb3.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Elipsoidal
        Bulb3.BulbName = "Stop"
        Bulb3.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
        Bulb3.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb3.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb3.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Elipsoidal
        StopLight3.BulbList.Add(Bulb3)
        StopLight3.BulbSpacing = 20.0!
        StopLight3.DeviceName = "StopLight "
        StopLight3.Location = New System.Drawing.Point(-25, -21)
        StopLight3.MarginBottom = 20
        StopLight3.MarginLeft = 20
        StopLight3.MarginRight = 20
        StopLight3.MarginTop = 20
        StopLight3.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetAlarme.Widget.DeviceList.Add(StopLight3)
        Me.VbWidgetAlarme.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'VbWidgetAM
        '
        Me.VbWidgetAM.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWidgetAM.EnableCopyButton = False
        Me.VbWidgetAM.Enabled = False
        Me.VbWidgetAM.EnablePrintButton = False
        Me.VbWidgetAM.EnableSaveButton = False
        Me.VbWidgetAM.Location = New System.Drawing.Point(165, 92)
        Me.VbWidgetAM.Name = "VbWidgetAM"
        Me.VbWidgetAM.Size = New System.Drawing.Size(28, 37)
        Me.VbWidgetAM.TabIndex = 10
        Me.VbWidgetAM.Widget.Background.Transparency = 100
        '
        'VbWidgetAM.Widget
        '
        StopLight4.Background.Color = System.Drawing.Color.Transparent
        StopLight4.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight4.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight4.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight4.Background.Transparency = 100
        Bulb4.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
        Bulb4.ActiveFill.Color = System.Drawing.Color.Red
        Bulb4.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb4.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Elipsoidal
        Bulb4.BulbName = "Stop"
        Bulb4.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
        Bulb4.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb4.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb4.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Elipsoidal
        StopLight4.BulbList.Add(Bulb4)
        StopLight4.BulbSpacing = 20.0!
        StopLight4.DeviceName = "StopLight "
        StopLight4.Location = New System.Drawing.Point(-26, -22)
        StopLight4.MarginBottom = 20
        StopLight4.MarginLeft = 20
        StopLight4.MarginRight = 20
        StopLight4.MarginTop = 20
        StopLight4.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetAM.Widget.DeviceList.Add(StopLight4)
        Me.VbWidgetAM.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'VbWidgetEnDig
        '
        Me.VbWidgetEnDig.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWidgetEnDig.EnableCopyButton = False
        Me.VbWidgetEnDig.Enabled = False
        Me.VbWidgetEnDig.EnablePrintButton = False
        Me.VbWidgetEnDig.EnableSaveButton = False
        Me.VbWidgetEnDig.Location = New System.Drawing.Point(128, 92)
        Me.VbWidgetEnDig.Name = "VbWidgetEnDig"
        Me.VbWidgetEnDig.Size = New System.Drawing.Size(28, 37)
        Me.VbWidgetEnDig.TabIndex = 11
        Me.VbWidgetEnDig.Widget.Background.Transparency = 100
        '
        'VbWidgetEnDig.Widget
        '
        StopLight5.Background.Color = System.Drawing.Color.Transparent
        StopLight5.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight5.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight5.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight5.Background.Transparency = 100
        Bulb5.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
        Bulb5.ActiveFill.Color = System.Drawing.Color.Red
        Bulb5.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb5.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Elipsoidal
        Bulb5.BulbName = "Stop"
        Bulb5.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
        Bulb5.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb5.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb5.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Elipsoidal
        StopLight5.BulbList.Add(Bulb5)
        StopLight5.BulbSpacing = 20.0!
        StopLight5.DeviceName = "StopLight "
        StopLight5.Location = New System.Drawing.Point(-26, -21)
        StopLight5.MarginBottom = 20
        StopLight5.MarginLeft = 20
        StopLight5.MarginRight = 20
        StopLight5.MarginTop = 20
        StopLight5.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetEnDig.Widget.DeviceList.Add(StopLight5)
        Me.VbWidgetEnDig.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'lblTx
        '
        Me.lblTx.AutoSize = True
        Me.lblTx.BackColor = System.Drawing.Color.Black
        Me.lblTx.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTx.ForeColor = System.Drawing.Color.White
        Me.lblTx.Location = New System.Drawing.Point(60, 135)
        Me.lblTx.Name = "lblTx"
        Me.lblTx.Size = New System.Drawing.Size(21, 15)
        Me.lblTx.TabIndex = 13
        Me.lblTx.Text = "Tx"
        '
        'lblRx
        '
        Me.lblRx.AutoSize = True
        Me.lblRx.BackColor = System.Drawing.Color.Black
        Me.lblRx.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRx.ForeColor = System.Drawing.Color.White
        Me.lblRx.Location = New System.Drawing.Point(23, 135)
        Me.lblRx.Name = "lblRx"
        Me.lblRx.Size = New System.Drawing.Size(22, 15)
        Me.lblRx.TabIndex = 14
        Me.lblRx.Text = "Rx"
        '
        'lblAI1
        '
        Me.lblAI1.AutoSize = True
        Me.lblAI1.BackColor = System.Drawing.Color.Black
        Me.lblAI1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAI1.ForeColor = System.Drawing.Color.White
        Me.lblAI1.Location = New System.Drawing.Point(97, 135)
        Me.lblAI1.Name = "lblAI1"
        Me.lblAI1.Size = New System.Drawing.Size(25, 15)
        Me.lblAI1.TabIndex = 15
        Me.lblAI1.Text = "AI1"
        '
        'lblDI
        '
        Me.lblDI.AutoSize = True
        Me.lblDI.BackColor = System.Drawing.Color.Black
        Me.lblDI.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDI.ForeColor = System.Drawing.Color.White
        Me.lblDI.Location = New System.Drawing.Point(135, 135)
        Me.lblDI.Name = "lblDI"
        Me.lblDI.Size = New System.Drawing.Size(18, 15)
        Me.lblDI.TabIndex = 16
        Me.lblDI.Text = "DI"
        '
        'lblM
        '
        Me.lblM.AutoSize = True
        Me.lblM.BackColor = System.Drawing.Color.Black
        Me.lblM.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblM.ForeColor = System.Drawing.Color.White
        Me.lblM.Location = New System.Drawing.Point(171, 135)
        Me.lblM.Name = "lblM"
        Me.lblM.Size = New System.Drawing.Size(17, 15)
        Me.lblM.TabIndex = 17
        Me.lblM.Text = "M"
        '
        'lblDisplay
        '
        Me.lblDisplay.BackColor = System.Drawing.Color.Maroon
        Me.lblDisplay.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDisplay.Font = New System.Drawing.Font("Microsoft Sans Serif", 50.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.lblDisplay.ForeColor = System.Drawing.Color.Red
        Me.lblDisplay.Location = New System.Drawing.Point(14, 9)
        Me.lblDisplay.Name = "lblDisplay"
        Me.lblDisplay.Size = New System.Drawing.Size(171, 77)
        Me.lblDisplay.TabIndex = 24
        Me.lblDisplay.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblDisplay.UseCompatibleTextRendering = True
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImage = CType(resources.GetObject("PictureBox1.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(197, 426)
        Me.PictureBox1.TabIndex = 25
        Me.PictureBox1.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(16, 173)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(84, 57)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 26
        Me.PictureBox2.TabStop = False
        '
        'frmWMB101_Config
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(197, 426)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.lblDisplay)
        Me.Controls.Add(Me.lblM)
        Me.Controls.Add(Me.lblDI)
        Me.Controls.Add(Me.lblAI1)
        Me.Controls.Add(Me.lblRx)
        Me.Controls.Add(Me.lblTx)
        Me.Controls.Add(Me.VbWidgetEnDig)
        Me.Controls.Add(Me.VbWidgetAM)
        Me.Controls.Add(Me.VbWidgetAlarme)
        Me.Controls.Add(Me.VbWidgetTx)
        Me.Controls.Add(Me.VbWidgetRx)
        Me.Controls.Add(Me.PictureBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.Name = "frmWMB101_Config"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "WMB101"
        CType(Me.VbWidgetRx, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VbWidgetTx, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VbWidgetAlarme, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VbWidgetAM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VbWidgetEnDig, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
