Partial Class frmMonit_Alarmes
    Inherits System.Windows.Forms.Form

    'NOTA: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim StopLight1 As New GraphicsServer.GSNet.Widgets.StopLight()
        Dim Bulb1 As New GraphicsServer.GSNet.Widgets.Bulb()
        Dim StopLight2 As New GraphicsServer.GSNet.Widgets.StopLight()
        Dim Bulb2 As New GraphicsServer.GSNet.Widgets.Bulb()
        Dim StopLight3 As New GraphicsServer.GSNet.Widgets.StopLight()
        Dim Bulb3 As New GraphicsServer.GSNet.Widgets.Bulb()
        Dim StopLight4 As New GraphicsServer.GSNet.Widgets.StopLight()
        Dim Bulb4 As New GraphicsServer.GSNet.Widgets.Bulb()
        Dim StopLight5 As New GraphicsServer.GSNet.Widgets.StopLight()
        Dim Bulb5 As New GraphicsServer.GSNet.Widgets.Bulb()
        Dim StopLight6 As New GraphicsServer.GSNet.Widgets.StopLight()
        Dim Bulb6 As New GraphicsServer.GSNet.Widgets.Bulb()
        Dim StopLight7 As New GraphicsServer.GSNet.Widgets.StopLight()
        Dim Bulb7 As New GraphicsServer.GSNet.Widgets.Bulb()
        Dim StopLight8 As New GraphicsServer.GSNet.Widgets.StopLight()
        Dim Bulb8 As New GraphicsServer.GSNet.Widgets.Bulb()
        Dim StopLight9 As New GraphicsServer.GSNet.Widgets.StopLight()
        Dim Bulb9 As New GraphicsServer.GSNet.Widgets.Bulb()
        Dim StopLight10 As New GraphicsServer.GSNet.Widgets.StopLight()
        Dim Bulb10 As New GraphicsServer.GSNet.Widgets.Bulb()
        Dim StopLight11 As New GraphicsServer.GSNet.Widgets.StopLight()
        Dim Bulb11 As New GraphicsServer.GSNet.Widgets.Bulb()
        Dim StopLight12 As New GraphicsServer.GSNet.Widgets.StopLight()
        Dim Bulb12 As New GraphicsServer.GSNet.Widgets.Bulb()
        Dim StopLight13 As New GraphicsServer.GSNet.Widgets.StopLight()
        Dim Bulb13 As New GraphicsServer.GSNet.Widgets.Bulb()
        Dim StopLight14 As New GraphicsServer.GSNet.Widgets.StopLight()
        Dim Bulb14 As New GraphicsServer.GSNet.Widgets.Bulb()
        Dim StopLight15 As New GraphicsServer.GSNet.Widgets.StopLight()
        Dim Bulb15 As New GraphicsServer.GSNet.Widgets.Bulb()
        Dim StopLight16 As New GraphicsServer.GSNet.Widgets.StopLight()
        Dim Bulb16 As New GraphicsServer.GSNet.Widgets.Bulb()
        Dim StopLight17 As New GraphicsServer.GSNet.Widgets.StopLight()
        Dim Bulb17 As New GraphicsServer.GSNet.Widgets.Bulb()
        Dim StopLight18 As New GraphicsServer.GSNet.Widgets.StopLight()
        Dim Bulb18 As New GraphicsServer.GSNet.Widgets.Bulb()
        Dim StopLight19 As New GraphicsServer.GSNet.Widgets.StopLight()
        Dim Bulb19 As New GraphicsServer.GSNet.Widgets.Bulb()
        Dim StopLight20 As New GraphicsServer.GSNet.Widgets.StopLight()
        Dim Bulb20 As New GraphicsServer.GSNet.Widgets.Bulb()
        Dim StopLight21 As New GraphicsServer.GSNet.Widgets.StopLight()
        Dim Bulb21 As New GraphicsServer.GSNet.Widgets.Bulb()
        Dim StopLight22 As New GraphicsServer.GSNet.Widgets.StopLight()
        Dim Bulb22 As New GraphicsServer.GSNet.Widgets.Bulb()
        Dim StopLight23 As New GraphicsServer.GSNet.Widgets.StopLight()
        Dim Bulb23 As New GraphicsServer.GSNet.Widgets.Bulb()
        Dim StopLight24 As New GraphicsServer.GSNet.Widgets.StopLight()
        Dim Bulb24 As New GraphicsServer.GSNet.Widgets.Bulb()
        Dim StopLight25 As New GraphicsServer.GSNet.Widgets.StopLight()
        Dim Bulb25 As New GraphicsServer.GSNet.Widgets.Bulb()
        Dim StopLight26 As New GraphicsServer.GSNet.Widgets.StopLight()
        Dim Bulb26 As New GraphicsServer.GSNet.Widgets.Bulb()
        Dim StopLight27 As New GraphicsServer.GSNet.Widgets.StopLight()
        Dim Bulb27 As New GraphicsServer.GSNet.Widgets.Bulb()
        Dim StopLight28 As New GraphicsServer.GSNet.Widgets.StopLight()
        Dim Bulb28 As New GraphicsServer.GSNet.Widgets.Bulb()
        Dim StopLight29 As New GraphicsServer.GSNet.Widgets.StopLight()
        Dim Bulb29 As New GraphicsServer.GSNet.Widgets.Bulb()
        Dim StopLight30 As New GraphicsServer.GSNet.Widgets.StopLight()
        Dim Bulb30 As New GraphicsServer.GSNet.Widgets.Bulb()
        Dim StopLight31 As New GraphicsServer.GSNet.Widgets.StopLight()
        Dim Bulb31 As New GraphicsServer.GSNet.Widgets.Bulb()
        Dim StopLight32 As New GraphicsServer.GSNet.Widgets.StopLight()
        Dim Bulb32 As New GraphicsServer.GSNet.Widgets.Bulb()
        Dim StopLight33 As New GraphicsServer.GSNet.Widgets.StopLight()
        Dim Bulb33 As New GraphicsServer.GSNet.Widgets.Bulb()
        Dim StopLight34 As New GraphicsServer.GSNet.Widgets.StopLight()
        Dim Bulb34 As New GraphicsServer.GSNet.Widgets.Bulb()
        Me.VbWidgetWin1 = New GraphicsServer.GSNet.Widgets.VBWidgetWin()
        Me.gbAlarme1 = New System.Windows.Forms.GroupBox()
        Me.gbAlarme1Canal16 = New System.Windows.Forms.GroupBox()
        Me.VbWidgetAl1C16 = New GraphicsServer.GSNet.Widgets.VBWidgetWin()
        Me.gbAlarme1Canal15 = New System.Windows.Forms.GroupBox()
        Me.VbWidgetAl1C15 = New GraphicsServer.GSNet.Widgets.VBWidgetWin()
        Me.gbAlarme1Canal14 = New System.Windows.Forms.GroupBox()
        Me.VbWidgetAl1C14 = New GraphicsServer.GSNet.Widgets.VBWidgetWin()
        Me.gbAlarme1Canal13 = New System.Windows.Forms.GroupBox()
        Me.VbWidgetAl1C13 = New GraphicsServer.GSNet.Widgets.VBWidgetWin()
        Me.gbAlarme1Canal12 = New System.Windows.Forms.GroupBox()
        Me.VbWidgetAl1C12 = New GraphicsServer.GSNet.Widgets.VBWidgetWin()
        Me.gbAlarme1Canal11 = New System.Windows.Forms.GroupBox()
        Me.VbWidgetAl1C11 = New GraphicsServer.GSNet.Widgets.VBWidgetWin()
        Me.gbAlarme1Canal10 = New System.Windows.Forms.GroupBox()
        Me.VbWidgetAl1C10 = New GraphicsServer.GSNet.Widgets.VBWidgetWin()
        Me.gbAlarme1Canal9 = New System.Windows.Forms.GroupBox()
        Me.VbWidgetAl1C9 = New GraphicsServer.GSNet.Widgets.VBWidgetWin()
        Me.gbAlarme1Canal8 = New System.Windows.Forms.GroupBox()
        Me.VbWidgetAl1C8 = New GraphicsServer.GSNet.Widgets.VBWidgetWin()
        Me.gbAlarme1Canal7 = New System.Windows.Forms.GroupBox()
        Me.VbWidgetAl1C7 = New GraphicsServer.GSNet.Widgets.VBWidgetWin()
        Me.gbAlarme1Canal6 = New System.Windows.Forms.GroupBox()
        Me.VbWidgetAl1C6 = New GraphicsServer.GSNet.Widgets.VBWidgetWin()
        Me.gbAlarme1Canal5 = New System.Windows.Forms.GroupBox()
        Me.VbWidgetAl1C5 = New GraphicsServer.GSNet.Widgets.VBWidgetWin()
        Me.gbAlarme1Canal4 = New System.Windows.Forms.GroupBox()
        Me.VbWidgetAl1C4 = New GraphicsServer.GSNet.Widgets.VBWidgetWin()
        Me.gbAlarme1Canal3 = New System.Windows.Forms.GroupBox()
        Me.VbWidgetAl1C3 = New GraphicsServer.GSNet.Widgets.VBWidgetWin()
        Me.gbAlarme1Canal2 = New System.Windows.Forms.GroupBox()
        Me.VbWidgetAl1C2 = New GraphicsServer.GSNet.Widgets.VBWidgetWin()
        Me.gbAlarme1Canal1 = New System.Windows.Forms.GroupBox()
        Me.VbWidgetAl1C1 = New GraphicsServer.GSNet.Widgets.VBWidgetWin()
        Me.gbAlarme2 = New System.Windows.Forms.GroupBox()
        Me.gbAlarme2Canal16 = New System.Windows.Forms.GroupBox()
        Me.VbWidgetAl2C16 = New GraphicsServer.GSNet.Widgets.VBWidgetWin()
        Me.gbAlarme2Canal15 = New System.Windows.Forms.GroupBox()
        Me.VbWidgetAl2C15 = New GraphicsServer.GSNet.Widgets.VBWidgetWin()
        Me.gbAlarme2Canal14 = New System.Windows.Forms.GroupBox()
        Me.VbWidgetAl2C14 = New GraphicsServer.GSNet.Widgets.VBWidgetWin()
        Me.gbAlarme2Canal13 = New System.Windows.Forms.GroupBox()
        Me.VbWidgetAl2C13 = New GraphicsServer.GSNet.Widgets.VBWidgetWin()
        Me.gbAlarme2Canal12 = New System.Windows.Forms.GroupBox()
        Me.VbWidgetAl2C12 = New GraphicsServer.GSNet.Widgets.VBWidgetWin()
        Me.gbAlarme2Canal11 = New System.Windows.Forms.GroupBox()
        Me.VbWidgetAl2C11 = New GraphicsServer.GSNet.Widgets.VBWidgetWin()
        Me.gbAlarme2Canal10 = New System.Windows.Forms.GroupBox()
        Me.VbWidgetAl2C10 = New GraphicsServer.GSNet.Widgets.VBWidgetWin()
        Me.gbAlarme2Canal9 = New System.Windows.Forms.GroupBox()
        Me.VbWidgetAl2C9 = New GraphicsServer.GSNet.Widgets.VBWidgetWin()
        Me.gbAlarme2Canal8 = New System.Windows.Forms.GroupBox()
        Me.VbWidgetAl2C8 = New GraphicsServer.GSNet.Widgets.VBWidgetWin()
        Me.gbAlarme2Canal7 = New System.Windows.Forms.GroupBox()
        Me.VbWidgetAl2C7 = New GraphicsServer.GSNet.Widgets.VBWidgetWin()
        Me.gbAlarme2Canal6 = New System.Windows.Forms.GroupBox()
        Me.VbWidgetAl2C6 = New GraphicsServer.GSNet.Widgets.VBWidgetWin()
        Me.gbAlarme2Canal5 = New System.Windows.Forms.GroupBox()
        Me.VbWidgetAl2C5 = New GraphicsServer.GSNet.Widgets.VBWidgetWin()
        Me.gbAlarme2Canal4 = New System.Windows.Forms.GroupBox()
        Me.VbWidgetAl2C4 = New GraphicsServer.GSNet.Widgets.VBWidgetWin()
        Me.gbAlarme2Canal3 = New System.Windows.Forms.GroupBox()
        Me.VbWidgetAl2C3 = New GraphicsServer.GSNet.Widgets.VBWidgetWin()
        Me.gbAlarme2Canal2 = New System.Windows.Forms.GroupBox()
        Me.VbWidgetAl2C2 = New GraphicsServer.GSNet.Widgets.VBWidgetWin()
        Me.gbAlarme2Canal1 = New System.Windows.Forms.GroupBox()
        Me.VbWidgetAl2C1 = New GraphicsServer.GSNet.Widgets.VBWidgetWin()
        Me.cmdResetRele1 = New System.Windows.Forms.Button()
        Me.cmdLeitura = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.gbRele2 = New System.Windows.Forms.GroupBox()
        Me.VbWidgetRele2 = New GraphicsServer.GSNet.Widgets.VBWidgetWin()
        Me.gbRele1 = New System.Windows.Forms.GroupBox()
        Me.VbWidgetRele1 = New GraphicsServer.GSNet.Widgets.VBWidgetWin()
        Me.gbReles = New System.Windows.Forms.GroupBox()
        Me.cmdResetRele2 = New System.Windows.Forms.Button()
        Me.tmrWUI211Alarme = New System.Windows.Forms.Timer(Me.components)
        Me.cmdForceRele1 = New System.Windows.Forms.Button()
        Me.cmdForceRele2 = New System.Windows.Forms.Button()
        CType(Me.VbWidgetWin1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbAlarme1.SuspendLayout()
        Me.gbAlarme1Canal16.SuspendLayout()
        CType(Me.VbWidgetAl1C16, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbAlarme1Canal15.SuspendLayout()
        CType(Me.VbWidgetAl1C15, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbAlarme1Canal14.SuspendLayout()
        CType(Me.VbWidgetAl1C14, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbAlarme1Canal13.SuspendLayout()
        CType(Me.VbWidgetAl1C13, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbAlarme1Canal12.SuspendLayout()
        CType(Me.VbWidgetAl1C12, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbAlarme1Canal11.SuspendLayout()
        CType(Me.VbWidgetAl1C11, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbAlarme1Canal10.SuspendLayout()
        CType(Me.VbWidgetAl1C10, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbAlarme1Canal9.SuspendLayout()
        CType(Me.VbWidgetAl1C9, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbAlarme1Canal8.SuspendLayout()
        CType(Me.VbWidgetAl1C8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbAlarme1Canal7.SuspendLayout()
        CType(Me.VbWidgetAl1C7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbAlarme1Canal6.SuspendLayout()
        CType(Me.VbWidgetAl1C6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbAlarme1Canal5.SuspendLayout()
        CType(Me.VbWidgetAl1C5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbAlarme1Canal4.SuspendLayout()
        CType(Me.VbWidgetAl1C4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbAlarme1Canal3.SuspendLayout()
        CType(Me.VbWidgetAl1C3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbAlarme1Canal2.SuspendLayout()
        CType(Me.VbWidgetAl1C2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbAlarme1Canal1.SuspendLayout()
        CType(Me.VbWidgetAl1C1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbAlarme2.SuspendLayout()
        Me.gbAlarme2Canal16.SuspendLayout()
        CType(Me.VbWidgetAl2C16, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbAlarme2Canal15.SuspendLayout()
        CType(Me.VbWidgetAl2C15, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbAlarme2Canal14.SuspendLayout()
        CType(Me.VbWidgetAl2C14, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbAlarme2Canal13.SuspendLayout()
        CType(Me.VbWidgetAl2C13, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbAlarme2Canal12.SuspendLayout()
        CType(Me.VbWidgetAl2C12, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbAlarme2Canal11.SuspendLayout()
        CType(Me.VbWidgetAl2C11, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbAlarme2Canal10.SuspendLayout()
        CType(Me.VbWidgetAl2C10, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbAlarme2Canal9.SuspendLayout()
        CType(Me.VbWidgetAl2C9, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbAlarme2Canal8.SuspendLayout()
        CType(Me.VbWidgetAl2C8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbAlarme2Canal7.SuspendLayout()
        CType(Me.VbWidgetAl2C7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbAlarme2Canal6.SuspendLayout()
        CType(Me.VbWidgetAl2C6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbAlarme2Canal5.SuspendLayout()
        CType(Me.VbWidgetAl2C5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbAlarme2Canal4.SuspendLayout()
        CType(Me.VbWidgetAl2C4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbAlarme2Canal3.SuspendLayout()
        CType(Me.VbWidgetAl2C3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbAlarme2Canal2.SuspendLayout()
        CType(Me.VbWidgetAl2C2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbAlarme2Canal1.SuspendLayout()
        CType(Me.VbWidgetAl2C1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbRele2.SuspendLayout()
        CType(Me.VbWidgetRele2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbRele1.SuspendLayout()
        CType(Me.VbWidgetRele1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbReles.SuspendLayout()
        Me.SuspendLayout()
        '
        'VbWidgetWin1
        '
        Me.VbWidgetWin1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbWidgetWin1.AutoSize = True
        Me.VbWidgetWin1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWidgetWin1.EnableCopyButton = False
        Me.VbWidgetWin1.EnablePrintButton = False
        Me.VbWidgetWin1.EnableSaveButton = False
        Me.VbWidgetWin1.Location = New System.Drawing.Point(14, 13)
        Me.VbWidgetWin1.Name = "VbWidgetWin1"
        Me.VbWidgetWin1.Size = New System.Drawing.Size(46, 43)
        Me.VbWidgetWin1.TabIndex = 2
        Me.VbWidgetWin1.Widget.Background.Transparency = 100
        Me.VbWidgetWin1.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'gbAlarme1
        '
        Me.gbAlarme1.Controls.Add(Me.gbAlarme1Canal16)
        Me.gbAlarme1.Controls.Add(Me.gbAlarme1Canal15)
        Me.gbAlarme1.Controls.Add(Me.gbAlarme1Canal14)
        Me.gbAlarme1.Controls.Add(Me.gbAlarme1Canal13)
        Me.gbAlarme1.Controls.Add(Me.gbAlarme1Canal12)
        Me.gbAlarme1.Controls.Add(Me.gbAlarme1Canal11)
        Me.gbAlarme1.Controls.Add(Me.gbAlarme1Canal10)
        Me.gbAlarme1.Controls.Add(Me.gbAlarme1Canal9)
        Me.gbAlarme1.Controls.Add(Me.gbAlarme1Canal8)
        Me.gbAlarme1.Controls.Add(Me.gbAlarme1Canal7)
        Me.gbAlarme1.Controls.Add(Me.gbAlarme1Canal6)
        Me.gbAlarme1.Controls.Add(Me.gbAlarme1Canal5)
        Me.gbAlarme1.Controls.Add(Me.gbAlarme1Canal4)
        Me.gbAlarme1.Controls.Add(Me.gbAlarme1Canal3)
        Me.gbAlarme1.Controls.Add(Me.gbAlarme1Canal2)
        Me.gbAlarme1.Controls.Add(Me.gbAlarme1Canal1)
        Me.gbAlarme1.Location = New System.Drawing.Point(12, 3)
        Me.gbAlarme1.Name = "gbAlarme1"
        Me.gbAlarme1.Size = New System.Drawing.Size(542, 161)
        Me.gbAlarme1.TabIndex = 0
        Me.gbAlarme1.TabStop = False
        Me.gbAlarme1.Text = "Alarme 1"
        '
        'gbAlarme1Canal16
        '
        Me.gbAlarme1Canal16.Controls.Add(Me.VbWidgetAl1C16)
        Me.gbAlarme1Canal16.Location = New System.Drawing.Point(468, 87)
        Me.gbAlarme1Canal16.Name = "gbAlarme1Canal16"
        Me.gbAlarme1Canal16.Size = New System.Drawing.Size(60, 62)
        Me.gbAlarme1Canal16.TabIndex = 22
        Me.gbAlarme1Canal16.TabStop = False
        Me.gbAlarme1Canal16.Text = "C16"
        '
        'VbWidgetAl1C16
        '
        Me.VbWidgetAl1C16.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbWidgetAl1C16.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWidgetAl1C16.EnableCopyButton = False
        Me.VbWidgetAl1C16.Enabled = False
        Me.VbWidgetAl1C16.EnableDesignTimeDragResize = False
        Me.VbWidgetAl1C16.EnablePrintButton = False
        Me.VbWidgetAl1C16.EnableSaveButton = False
        Me.VbWidgetAl1C16.Location = New System.Drawing.Point(8, 13)
        Me.VbWidgetAl1C16.LockWidgetObjects = True
        Me.VbWidgetAl1C16.Name = "VbWidgetAl1C16"
        Me.VbWidgetAl1C16.Size = New System.Drawing.Size(46, 40)
        Me.VbWidgetAl1C16.TabIndex = 2
        Me.VbWidgetAl1C16.Widget.Background.Transparency = 100
        StopLight1.Background.Color = System.Drawing.Color.Transparent
        StopLight1.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight1.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight1.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight1.Background.Transparency = 100
        Bulb1.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
        Bulb1.ActiveFill.Color = System.Drawing.Color.Red
        Bulb1.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb1.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Ellipse
        Bulb1.BulbName = "Stop"
        Bulb1.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
        Bulb1.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb1.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb1.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Ellipse
        StopLight1.BulbList.Add(Bulb1)
        StopLight1.DeviceName = "StopLight "
        StopLight1.Location = New System.Drawing.Point(-18, -18)
        StopLight1.MarginBottom = 20
        StopLight1.MarginLeft = 20
        StopLight1.MarginRight = 20
        StopLight1.MarginTop = 20
        StopLight1.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetAl1C16.Widget.DeviceList.Add(StopLight1)
        Me.VbWidgetAl1C16.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'gbAlarme1Canal15
        '
        Me.gbAlarme1Canal15.Controls.Add(Me.VbWidgetAl1C15)
        Me.gbAlarme1Canal15.Location = New System.Drawing.Point(402, 87)
        Me.gbAlarme1Canal15.Name = "gbAlarme1Canal15"
        Me.gbAlarme1Canal15.Size = New System.Drawing.Size(60, 62)
        Me.gbAlarme1Canal15.TabIndex = 21
        Me.gbAlarme1Canal15.TabStop = False
        Me.gbAlarme1Canal15.Text = "C15"
        '
        'VbWidgetAl1C15
        '
        Me.VbWidgetAl1C15.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbWidgetAl1C15.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWidgetAl1C15.EnableCopyButton = False
        Me.VbWidgetAl1C15.Enabled = False
        Me.VbWidgetAl1C15.EnableDesignTimeDragResize = False
        Me.VbWidgetAl1C15.EnablePrintButton = False
        Me.VbWidgetAl1C15.EnableSaveButton = False
        Me.VbWidgetAl1C15.Location = New System.Drawing.Point(7, 13)
        Me.VbWidgetAl1C15.LockWidgetObjects = True
        Me.VbWidgetAl1C15.Name = "VbWidgetAl1C15"
        Me.VbWidgetAl1C15.Size = New System.Drawing.Size(46, 40)
        Me.VbWidgetAl1C15.TabIndex = 2
        Me.VbWidgetAl1C15.Widget.Background.Transparency = 100
        StopLight2.Background.Color = System.Drawing.Color.Transparent
        StopLight2.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight2.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight2.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight2.Background.Transparency = 100
        Bulb2.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
        Bulb2.ActiveFill.Color = System.Drawing.Color.Red
        Bulb2.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb2.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Ellipse
        Bulb2.BulbName = "Stop"
        Bulb2.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
        Bulb2.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb2.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb2.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Ellipse
        StopLight2.BulbList.Add(Bulb2)
        StopLight2.DeviceName = "StopLight "
        StopLight2.Location = New System.Drawing.Point(-18, -18)
        StopLight2.MarginBottom = 20
        StopLight2.MarginLeft = 20
        StopLight2.MarginRight = 20
        StopLight2.MarginTop = 20
        StopLight2.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetAl1C15.Widget.DeviceList.Add(StopLight2)
        Me.VbWidgetAl1C15.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'gbAlarme1Canal14
        '
        Me.gbAlarme1Canal14.Controls.Add(Me.VbWidgetAl1C14)
        Me.gbAlarme1Canal14.Location = New System.Drawing.Point(336, 87)
        Me.gbAlarme1Canal14.Name = "gbAlarme1Canal14"
        Me.gbAlarme1Canal14.Size = New System.Drawing.Size(60, 62)
        Me.gbAlarme1Canal14.TabIndex = 20
        Me.gbAlarme1Canal14.TabStop = False
        Me.gbAlarme1Canal14.Text = "C14"
        '
        'VbWidgetAl1C14
        '
        Me.VbWidgetAl1C14.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbWidgetAl1C14.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWidgetAl1C14.EnableCopyButton = False
        Me.VbWidgetAl1C14.Enabled = False
        Me.VbWidgetAl1C14.EnableDesignTimeDragResize = False
        Me.VbWidgetAl1C14.EnablePrintButton = False
        Me.VbWidgetAl1C14.EnableSaveButton = False
        Me.VbWidgetAl1C14.Location = New System.Drawing.Point(7, 13)
        Me.VbWidgetAl1C14.LockWidgetObjects = True
        Me.VbWidgetAl1C14.Name = "VbWidgetAl1C14"
        Me.VbWidgetAl1C14.Size = New System.Drawing.Size(46, 40)
        Me.VbWidgetAl1C14.TabIndex = 2
        Me.VbWidgetAl1C14.Widget.Background.Transparency = 100
        StopLight3.Background.Color = System.Drawing.Color.Transparent
        StopLight3.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight3.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight3.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight3.Background.Transparency = 100
        Bulb3.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
        Bulb3.ActiveFill.Color = System.Drawing.Color.Red
        Bulb3.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb3.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Ellipse
        Bulb3.BulbName = "Stop"
        Bulb3.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
        Bulb3.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb3.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb3.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Ellipse
        StopLight3.BulbList.Add(Bulb3)
        StopLight3.DeviceName = "StopLight "
        StopLight3.Location = New System.Drawing.Point(-18, -18)
        StopLight3.MarginBottom = 20
        StopLight3.MarginLeft = 20
        StopLight3.MarginRight = 20
        StopLight3.MarginTop = 20
        StopLight3.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetAl1C14.Widget.DeviceList.Add(StopLight3)
        Me.VbWidgetAl1C14.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'gbAlarme1Canal13
        '
        Me.gbAlarme1Canal13.Controls.Add(Me.VbWidgetAl1C13)
        Me.gbAlarme1Canal13.Location = New System.Drawing.Point(270, 87)
        Me.gbAlarme1Canal13.Name = "gbAlarme1Canal13"
        Me.gbAlarme1Canal13.Size = New System.Drawing.Size(60, 62)
        Me.gbAlarme1Canal13.TabIndex = 19
        Me.gbAlarme1Canal13.TabStop = False
        Me.gbAlarme1Canal13.Text = "C13"
        '
        'VbWidgetAl1C13
        '
        Me.VbWidgetAl1C13.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbWidgetAl1C13.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWidgetAl1C13.EnableCopyButton = False
        Me.VbWidgetAl1C13.Enabled = False
        Me.VbWidgetAl1C13.EnableDesignTimeDragResize = False
        Me.VbWidgetAl1C13.EnablePrintButton = False
        Me.VbWidgetAl1C13.EnableSaveButton = False
        Me.VbWidgetAl1C13.Location = New System.Drawing.Point(7, 13)
        Me.VbWidgetAl1C13.LockWidgetObjects = True
        Me.VbWidgetAl1C13.Name = "VbWidgetAl1C13"
        Me.VbWidgetAl1C13.Size = New System.Drawing.Size(46, 40)
        Me.VbWidgetAl1C13.TabIndex = 2
        Me.VbWidgetAl1C13.Widget.Background.Transparency = 100
        StopLight4.Background.Color = System.Drawing.Color.Transparent
        StopLight4.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight4.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight4.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight4.Background.Transparency = 100
        Bulb4.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
        Bulb4.ActiveFill.Color = System.Drawing.Color.Red
        Bulb4.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb4.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Ellipse
        Bulb4.BulbName = "Stop"
        Bulb4.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
        Bulb4.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb4.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb4.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Ellipse
        StopLight4.BulbList.Add(Bulb4)
        StopLight4.DeviceName = "StopLight "
        StopLight4.Location = New System.Drawing.Point(-18, -18)
        StopLight4.MarginBottom = 20
        StopLight4.MarginLeft = 20
        StopLight4.MarginRight = 20
        StopLight4.MarginTop = 20
        StopLight4.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetAl1C13.Widget.DeviceList.Add(StopLight4)
        Me.VbWidgetAl1C13.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'gbAlarme1Canal12
        '
        Me.gbAlarme1Canal12.Controls.Add(Me.VbWidgetAl1C12)
        Me.gbAlarme1Canal12.Location = New System.Drawing.Point(204, 87)
        Me.gbAlarme1Canal12.Name = "gbAlarme1Canal12"
        Me.gbAlarme1Canal12.Size = New System.Drawing.Size(60, 62)
        Me.gbAlarme1Canal12.TabIndex = 18
        Me.gbAlarme1Canal12.TabStop = False
        Me.gbAlarme1Canal12.Text = "C12"
        '
        'VbWidgetAl1C12
        '
        Me.VbWidgetAl1C12.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbWidgetAl1C12.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWidgetAl1C12.EnableCopyButton = False
        Me.VbWidgetAl1C12.Enabled = False
        Me.VbWidgetAl1C12.EnableDesignTimeDragResize = False
        Me.VbWidgetAl1C12.EnablePrintButton = False
        Me.VbWidgetAl1C12.EnableSaveButton = False
        Me.VbWidgetAl1C12.Location = New System.Drawing.Point(7, 13)
        Me.VbWidgetAl1C12.LockWidgetObjects = True
        Me.VbWidgetAl1C12.Name = "VbWidgetAl1C12"
        Me.VbWidgetAl1C12.Size = New System.Drawing.Size(46, 40)
        Me.VbWidgetAl1C12.TabIndex = 2
        Me.VbWidgetAl1C12.Widget.Background.Transparency = 100
        StopLight5.Background.Color = System.Drawing.Color.Transparent
        StopLight5.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight5.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight5.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight5.Background.Transparency = 100
        Bulb5.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
        Bulb5.ActiveFill.Color = System.Drawing.Color.Red
        Bulb5.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb5.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Ellipse
        Bulb5.BulbName = "Stop"
        Bulb5.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
        Bulb5.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb5.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb5.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Ellipse
        StopLight5.BulbList.Add(Bulb5)
        StopLight5.DeviceName = "StopLight "
        StopLight5.Location = New System.Drawing.Point(-18, -18)
        StopLight5.MarginBottom = 20
        StopLight5.MarginLeft = 20
        StopLight5.MarginRight = 20
        StopLight5.MarginTop = 20
        StopLight5.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetAl1C12.Widget.DeviceList.Add(StopLight5)
        Me.VbWidgetAl1C12.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'gbAlarme1Canal11
        '
        Me.gbAlarme1Canal11.Controls.Add(Me.VbWidgetAl1C11)
        Me.gbAlarme1Canal11.Location = New System.Drawing.Point(138, 87)
        Me.gbAlarme1Canal11.Name = "gbAlarme1Canal11"
        Me.gbAlarme1Canal11.Size = New System.Drawing.Size(60, 62)
        Me.gbAlarme1Canal11.TabIndex = 17
        Me.gbAlarme1Canal11.TabStop = False
        Me.gbAlarme1Canal11.Text = "C11"
        '
        'VbWidgetAl1C11
        '
        Me.VbWidgetAl1C11.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbWidgetAl1C11.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWidgetAl1C11.EnableCopyButton = False
        Me.VbWidgetAl1C11.Enabled = False
        Me.VbWidgetAl1C11.EnableDesignTimeDragResize = False
        Me.VbWidgetAl1C11.EnablePrintButton = False
        Me.VbWidgetAl1C11.EnableSaveButton = False
        Me.VbWidgetAl1C11.Location = New System.Drawing.Point(7, 13)
        Me.VbWidgetAl1C11.LockWidgetObjects = True
        Me.VbWidgetAl1C11.Name = "VbWidgetAl1C11"
        Me.VbWidgetAl1C11.Size = New System.Drawing.Size(46, 40)
        Me.VbWidgetAl1C11.TabIndex = 2
        Me.VbWidgetAl1C11.Widget.Background.Transparency = 100
        StopLight6.Background.Color = System.Drawing.Color.Transparent
        StopLight6.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight6.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight6.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight6.Background.Transparency = 100
        Bulb6.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
        Bulb6.ActiveFill.Color = System.Drawing.Color.Red
        Bulb6.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb6.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Ellipse
        Bulb6.BulbName = "Stop"
        Bulb6.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
        Bulb6.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb6.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb6.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Ellipse
        StopLight6.BulbList.Add(Bulb6)
        StopLight6.DeviceName = "StopLight "
        StopLight6.Location = New System.Drawing.Point(-18, -18)
        StopLight6.MarginBottom = 20
        StopLight6.MarginLeft = 20
        StopLight6.MarginRight = 20
        StopLight6.MarginTop = 20
        StopLight6.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetAl1C11.Widget.DeviceList.Add(StopLight6)
        Me.VbWidgetAl1C11.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'gbAlarme1Canal10
        '
        Me.gbAlarme1Canal10.Controls.Add(Me.VbWidgetAl1C10)
        Me.gbAlarme1Canal10.Location = New System.Drawing.Point(72, 87)
        Me.gbAlarme1Canal10.Name = "gbAlarme1Canal10"
        Me.gbAlarme1Canal10.Size = New System.Drawing.Size(60, 62)
        Me.gbAlarme1Canal10.TabIndex = 16
        Me.gbAlarme1Canal10.TabStop = False
        Me.gbAlarme1Canal10.Text = "C10"
        '
        'VbWidgetAl1C10
        '
        Me.VbWidgetAl1C10.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbWidgetAl1C10.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWidgetAl1C10.EnableCopyButton = False
        Me.VbWidgetAl1C10.Enabled = False
        Me.VbWidgetAl1C10.EnableDesignTimeDragResize = False
        Me.VbWidgetAl1C10.EnablePrintButton = False
        Me.VbWidgetAl1C10.EnableSaveButton = False
        Me.VbWidgetAl1C10.Location = New System.Drawing.Point(7, 13)
        Me.VbWidgetAl1C10.LockWidgetObjects = True
        Me.VbWidgetAl1C10.Name = "VbWidgetAl1C10"
        Me.VbWidgetAl1C10.Size = New System.Drawing.Size(46, 40)
        Me.VbWidgetAl1C10.TabIndex = 2
        Me.VbWidgetAl1C10.Widget.Background.Transparency = 100
        StopLight7.Background.Color = System.Drawing.Color.Transparent
        StopLight7.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight7.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight7.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight7.Background.Transparency = 100
        Bulb7.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
        Bulb7.ActiveFill.Color = System.Drawing.Color.Red
        Bulb7.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb7.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Ellipse
        Bulb7.BulbName = "Stop"
        Bulb7.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
        Bulb7.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb7.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb7.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Ellipse
        StopLight7.BulbList.Add(Bulb7)
        StopLight7.DeviceName = "StopLight "
        StopLight7.Location = New System.Drawing.Point(-18, -18)
        StopLight7.MarginBottom = 20
        StopLight7.MarginLeft = 20
        StopLight7.MarginRight = 20
        StopLight7.MarginTop = 20
        StopLight7.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetAl1C10.Widget.DeviceList.Add(StopLight7)
        Me.VbWidgetAl1C10.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'gbAlarme1Canal9
        '
        Me.gbAlarme1Canal9.Controls.Add(Me.VbWidgetAl1C9)
        Me.gbAlarme1Canal9.Location = New System.Drawing.Point(6, 87)
        Me.gbAlarme1Canal9.Name = "gbAlarme1Canal9"
        Me.gbAlarme1Canal9.Size = New System.Drawing.Size(60, 62)
        Me.gbAlarme1Canal9.TabIndex = 15
        Me.gbAlarme1Canal9.TabStop = False
        Me.gbAlarme1Canal9.Text = "C9"
        '
        'VbWidgetAl1C9
        '
        Me.VbWidgetAl1C9.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbWidgetAl1C9.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWidgetAl1C9.EnableCopyButton = False
        Me.VbWidgetAl1C9.Enabled = False
        Me.VbWidgetAl1C9.EnableDesignTimeDragResize = False
        Me.VbWidgetAl1C9.EnablePrintButton = False
        Me.VbWidgetAl1C9.EnableSaveButton = False
        Me.VbWidgetAl1C9.Location = New System.Drawing.Point(7, 13)
        Me.VbWidgetAl1C9.LockWidgetObjects = True
        Me.VbWidgetAl1C9.Name = "VbWidgetAl1C9"
        Me.VbWidgetAl1C9.Size = New System.Drawing.Size(46, 40)
        Me.VbWidgetAl1C9.TabIndex = 2
        Me.VbWidgetAl1C9.Widget.Background.Transparency = 100
        StopLight8.Background.Color = System.Drawing.Color.Transparent
        StopLight8.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight8.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight8.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight8.Background.Transparency = 100
        Bulb8.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
        Bulb8.ActiveFill.Color = System.Drawing.Color.Red
        Bulb8.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb8.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Ellipse
        Bulb8.BulbName = "Stop"
        Bulb8.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
        Bulb8.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb8.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb8.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Ellipse
        StopLight8.BulbList.Add(Bulb8)
        StopLight8.DeviceName = "StopLight "
        StopLight8.Location = New System.Drawing.Point(-18, -18)
        StopLight8.MarginBottom = 20
        StopLight8.MarginLeft = 20
        StopLight8.MarginRight = 20
        StopLight8.MarginTop = 20
        StopLight8.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetAl1C9.Widget.DeviceList.Add(StopLight8)
        Me.VbWidgetAl1C9.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'gbAlarme1Canal8
        '
        Me.gbAlarme1Canal8.Controls.Add(Me.VbWidgetAl1C8)
        Me.gbAlarme1Canal8.Location = New System.Drawing.Point(468, 19)
        Me.gbAlarme1Canal8.Name = "gbAlarme1Canal8"
        Me.gbAlarme1Canal8.Size = New System.Drawing.Size(60, 62)
        Me.gbAlarme1Canal8.TabIndex = 14
        Me.gbAlarme1Canal8.TabStop = False
        Me.gbAlarme1Canal8.Text = "C8"
        '
        'VbWidgetAl1C8
        '
        Me.VbWidgetAl1C8.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbWidgetAl1C8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWidgetAl1C8.EnableCopyButton = False
        Me.VbWidgetAl1C8.Enabled = False
        Me.VbWidgetAl1C8.EnableDesignTimeDragResize = False
        Me.VbWidgetAl1C8.EnablePrintButton = False
        Me.VbWidgetAl1C8.EnableSaveButton = False
        Me.VbWidgetAl1C8.Location = New System.Drawing.Point(7, 13)
        Me.VbWidgetAl1C8.LockWidgetObjects = True
        Me.VbWidgetAl1C8.Name = "VbWidgetAl1C8"
        Me.VbWidgetAl1C8.Size = New System.Drawing.Size(46, 40)
        Me.VbWidgetAl1C8.TabIndex = 2
        Me.VbWidgetAl1C8.Widget.Background.Transparency = 100
        StopLight9.Background.Color = System.Drawing.Color.Transparent
        StopLight9.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight9.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight9.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight9.Background.Transparency = 100
        Bulb9.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
        Bulb9.ActiveFill.Color = System.Drawing.Color.Red
        Bulb9.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb9.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Ellipse
        Bulb9.BulbName = "Stop"
        Bulb9.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
        Bulb9.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb9.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb9.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Ellipse
        StopLight9.BulbList.Add(Bulb9)
        StopLight9.DeviceName = "StopLight "
        StopLight9.Location = New System.Drawing.Point(-18, -18)
        StopLight9.MarginBottom = 20
        StopLight9.MarginLeft = 20
        StopLight9.MarginRight = 20
        StopLight9.MarginTop = 20
        StopLight9.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetAl1C8.Widget.DeviceList.Add(StopLight9)
        Me.VbWidgetAl1C8.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'gbAlarme1Canal7
        '
        Me.gbAlarme1Canal7.Controls.Add(Me.VbWidgetAl1C7)
        Me.gbAlarme1Canal7.Location = New System.Drawing.Point(402, 19)
        Me.gbAlarme1Canal7.Name = "gbAlarme1Canal7"
        Me.gbAlarme1Canal7.Size = New System.Drawing.Size(60, 62)
        Me.gbAlarme1Canal7.TabIndex = 13
        Me.gbAlarme1Canal7.TabStop = False
        Me.gbAlarme1Canal7.Text = "C7"
        '
        'VbWidgetAl1C7
        '
        Me.VbWidgetAl1C7.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbWidgetAl1C7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWidgetAl1C7.EnableCopyButton = False
        Me.VbWidgetAl1C7.Enabled = False
        Me.VbWidgetAl1C7.EnableDesignTimeDragResize = False
        Me.VbWidgetAl1C7.EnablePrintButton = False
        Me.VbWidgetAl1C7.EnableSaveButton = False
        Me.VbWidgetAl1C7.Location = New System.Drawing.Point(7, 13)
        Me.VbWidgetAl1C7.LockWidgetObjects = True
        Me.VbWidgetAl1C7.Name = "VbWidgetAl1C7"
        Me.VbWidgetAl1C7.Size = New System.Drawing.Size(46, 40)
        Me.VbWidgetAl1C7.TabIndex = 2
        Me.VbWidgetAl1C7.Widget.Background.Transparency = 100
        StopLight10.Background.Color = System.Drawing.Color.Transparent
        StopLight10.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight10.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight10.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight10.Background.Transparency = 100
        Bulb10.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
        Bulb10.ActiveFill.Color = System.Drawing.Color.Red
        Bulb10.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb10.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Ellipse
        Bulb10.BulbName = "Stop"
        Bulb10.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
        Bulb10.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb10.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb10.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Ellipse
        StopLight10.BulbList.Add(Bulb10)
        StopLight10.DeviceName = "StopLight "
        StopLight10.Location = New System.Drawing.Point(-18, -18)
        StopLight10.MarginBottom = 20
        StopLight10.MarginLeft = 20
        StopLight10.MarginRight = 20
        StopLight10.MarginTop = 20
        StopLight10.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetAl1C7.Widget.DeviceList.Add(StopLight10)
        Me.VbWidgetAl1C7.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'gbAlarme1Canal6
        '
        Me.gbAlarme1Canal6.Controls.Add(Me.VbWidgetAl1C6)
        Me.gbAlarme1Canal6.Location = New System.Drawing.Point(336, 19)
        Me.gbAlarme1Canal6.Name = "gbAlarme1Canal6"
        Me.gbAlarme1Canal6.Size = New System.Drawing.Size(60, 62)
        Me.gbAlarme1Canal6.TabIndex = 10
        Me.gbAlarme1Canal6.TabStop = False
        Me.gbAlarme1Canal6.Text = "C6"
        '
        'VbWidgetAl1C6
        '
        Me.VbWidgetAl1C6.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbWidgetAl1C6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWidgetAl1C6.EnableCopyButton = False
        Me.VbWidgetAl1C6.Enabled = False
        Me.VbWidgetAl1C6.EnableDesignTimeDragResize = False
        Me.VbWidgetAl1C6.EnablePrintButton = False
        Me.VbWidgetAl1C6.EnableSaveButton = False
        Me.VbWidgetAl1C6.Location = New System.Drawing.Point(7, 13)
        Me.VbWidgetAl1C6.LockWidgetObjects = True
        Me.VbWidgetAl1C6.Name = "VbWidgetAl1C6"
        Me.VbWidgetAl1C6.Size = New System.Drawing.Size(46, 40)
        Me.VbWidgetAl1C6.TabIndex = 2
        Me.VbWidgetAl1C6.Widget.Background.Transparency = 100
        StopLight11.Background.Color = System.Drawing.Color.Transparent
        StopLight11.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight11.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight11.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight11.Background.Transparency = 100
        Bulb11.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
        Bulb11.ActiveFill.Color = System.Drawing.Color.Red
        Bulb11.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb11.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Ellipse
        Bulb11.BulbName = "Stop"
        Bulb11.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
        Bulb11.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb11.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb11.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Ellipse
        StopLight11.BulbList.Add(Bulb11)
        StopLight11.DeviceName = "StopLight "
        StopLight11.Location = New System.Drawing.Point(-18, -18)
        StopLight11.MarginBottom = 20
        StopLight11.MarginLeft = 20
        StopLight11.MarginRight = 20
        StopLight11.MarginTop = 20
        StopLight11.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetAl1C6.Widget.DeviceList.Add(StopLight11)
        Me.VbWidgetAl1C6.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'gbAlarme1Canal5
        '
        Me.gbAlarme1Canal5.Controls.Add(Me.VbWidgetAl1C5)
        Me.gbAlarme1Canal5.Location = New System.Drawing.Point(270, 19)
        Me.gbAlarme1Canal5.Name = "gbAlarme1Canal5"
        Me.gbAlarme1Canal5.Size = New System.Drawing.Size(60, 62)
        Me.gbAlarme1Canal5.TabIndex = 9
        Me.gbAlarme1Canal5.TabStop = False
        Me.gbAlarme1Canal5.Text = "C5"
        '
        'VbWidgetAl1C5
        '
        Me.VbWidgetAl1C5.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbWidgetAl1C5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWidgetAl1C5.EnableCopyButton = False
        Me.VbWidgetAl1C5.Enabled = False
        Me.VbWidgetAl1C5.EnableDesignTimeDragResize = False
        Me.VbWidgetAl1C5.EnablePrintButton = False
        Me.VbWidgetAl1C5.EnableSaveButton = False
        Me.VbWidgetAl1C5.Location = New System.Drawing.Point(7, 13)
        Me.VbWidgetAl1C5.LockWidgetObjects = True
        Me.VbWidgetAl1C5.Name = "VbWidgetAl1C5"
        Me.VbWidgetAl1C5.Size = New System.Drawing.Size(46, 40)
        Me.VbWidgetAl1C5.TabIndex = 2
        Me.VbWidgetAl1C5.Widget.Background.Transparency = 100
        StopLight12.Background.Color = System.Drawing.Color.Transparent
        StopLight12.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight12.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight12.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight12.Background.Transparency = 100
        Bulb12.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
        Bulb12.ActiveFill.Color = System.Drawing.Color.Red
        Bulb12.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb12.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Ellipse
        Bulb12.BulbName = "Stop"
        Bulb12.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
        Bulb12.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb12.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb12.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Ellipse
        StopLight12.BulbList.Add(Bulb12)
        StopLight12.DeviceName = "StopLight "
        StopLight12.Location = New System.Drawing.Point(-18, -18)
        StopLight12.MarginBottom = 20
        StopLight12.MarginLeft = 20
        StopLight12.MarginRight = 20
        StopLight12.MarginTop = 20
        StopLight12.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetAl1C5.Widget.DeviceList.Add(StopLight12)
        Me.VbWidgetAl1C5.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'gbAlarme1Canal4
        '
        Me.gbAlarme1Canal4.Controls.Add(Me.VbWidgetAl1C4)
        Me.gbAlarme1Canal4.Location = New System.Drawing.Point(204, 19)
        Me.gbAlarme1Canal4.Name = "gbAlarme1Canal4"
        Me.gbAlarme1Canal4.Size = New System.Drawing.Size(60, 62)
        Me.gbAlarme1Canal4.TabIndex = 8
        Me.gbAlarme1Canal4.TabStop = False
        Me.gbAlarme1Canal4.Text = "C4"
        '
        'VbWidgetAl1C4
        '
        Me.VbWidgetAl1C4.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbWidgetAl1C4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWidgetAl1C4.EnableCopyButton = False
        Me.VbWidgetAl1C4.Enabled = False
        Me.VbWidgetAl1C4.EnableDesignTimeDragResize = False
        Me.VbWidgetAl1C4.EnablePrintButton = False
        Me.VbWidgetAl1C4.EnableSaveButton = False
        Me.VbWidgetAl1C4.Location = New System.Drawing.Point(8, 13)
        Me.VbWidgetAl1C4.LockWidgetObjects = True
        Me.VbWidgetAl1C4.Name = "VbWidgetAl1C4"
        Me.VbWidgetAl1C4.Size = New System.Drawing.Size(46, 40)
        Me.VbWidgetAl1C4.TabIndex = 2
        Me.VbWidgetAl1C4.Widget.Background.Transparency = 100
        StopLight13.Background.Color = System.Drawing.Color.Transparent
        StopLight13.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight13.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight13.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight13.Background.Transparency = 100
        Bulb13.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
        Bulb13.ActiveFill.Color = System.Drawing.Color.Red
        Bulb13.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb13.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Ellipse
        Bulb13.BulbName = "Stop"
        Bulb13.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
        Bulb13.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb13.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb13.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Ellipse
        StopLight13.BulbList.Add(Bulb13)
        StopLight13.DeviceName = "StopLight "
        StopLight13.Location = New System.Drawing.Point(-18, -18)
        StopLight13.MarginBottom = 20
        StopLight13.MarginLeft = 20
        StopLight13.MarginRight = 20
        StopLight13.MarginTop = 20
        StopLight13.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetAl1C4.Widget.DeviceList.Add(StopLight13)
        Me.VbWidgetAl1C4.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'gbAlarme1Canal3
        '
        Me.gbAlarme1Canal3.Controls.Add(Me.VbWidgetAl1C3)
        Me.gbAlarme1Canal3.Location = New System.Drawing.Point(138, 19)
        Me.gbAlarme1Canal3.Name = "gbAlarme1Canal3"
        Me.gbAlarme1Canal3.Size = New System.Drawing.Size(60, 62)
        Me.gbAlarme1Canal3.TabIndex = 7
        Me.gbAlarme1Canal3.TabStop = False
        Me.gbAlarme1Canal3.Text = "C3"
        '
        'VbWidgetAl1C3
        '
        Me.VbWidgetAl1C3.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbWidgetAl1C3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWidgetAl1C3.EnableCopyButton = False
        Me.VbWidgetAl1C3.Enabled = False
        Me.VbWidgetAl1C3.EnableDesignTimeDragResize = False
        Me.VbWidgetAl1C3.EnablePrintButton = False
        Me.VbWidgetAl1C3.EnableSaveButton = False
        Me.VbWidgetAl1C3.Location = New System.Drawing.Point(7, 13)
        Me.VbWidgetAl1C3.LockWidgetObjects = True
        Me.VbWidgetAl1C3.Name = "VbWidgetAl1C3"
        Me.VbWidgetAl1C3.Size = New System.Drawing.Size(46, 40)
        Me.VbWidgetAl1C3.TabIndex = 2
        Me.VbWidgetAl1C3.Widget.Background.Transparency = 100
        StopLight14.Background.Color = System.Drawing.Color.Transparent
        StopLight14.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight14.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight14.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight14.Background.Transparency = 100
        Bulb14.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
        Bulb14.ActiveFill.Color = System.Drawing.Color.Red
        Bulb14.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb14.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Ellipse
        Bulb14.BulbName = "Stop"
        Bulb14.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
        Bulb14.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb14.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb14.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Ellipse
        StopLight14.BulbList.Add(Bulb14)
        StopLight14.DeviceName = "StopLight "
        StopLight14.Location = New System.Drawing.Point(-18, -18)
        StopLight14.MarginBottom = 20
        StopLight14.MarginLeft = 20
        StopLight14.MarginRight = 20
        StopLight14.MarginTop = 20
        StopLight14.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetAl1C3.Widget.DeviceList.Add(StopLight14)
        Me.VbWidgetAl1C3.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'gbAlarme1Canal2
        '
        Me.gbAlarme1Canal2.Controls.Add(Me.VbWidgetAl1C2)
        Me.gbAlarme1Canal2.Location = New System.Drawing.Point(72, 19)
        Me.gbAlarme1Canal2.Name = "gbAlarme1Canal2"
        Me.gbAlarme1Canal2.Size = New System.Drawing.Size(60, 62)
        Me.gbAlarme1Canal2.TabIndex = 6
        Me.gbAlarme1Canal2.TabStop = False
        Me.gbAlarme1Canal2.Text = "C2"
        '
        'VbWidgetAl1C2
        '
        Me.VbWidgetAl1C2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbWidgetAl1C2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWidgetAl1C2.EnableCopyButton = False
        Me.VbWidgetAl1C2.Enabled = False
        Me.VbWidgetAl1C2.EnableDesignTimeDragResize = False
        Me.VbWidgetAl1C2.EnablePrintButton = False
        Me.VbWidgetAl1C2.EnableSaveButton = False
        Me.VbWidgetAl1C2.Location = New System.Drawing.Point(7, 13)
        Me.VbWidgetAl1C2.LockWidgetObjects = True
        Me.VbWidgetAl1C2.Name = "VbWidgetAl1C2"
        Me.VbWidgetAl1C2.Size = New System.Drawing.Size(46, 40)
        Me.VbWidgetAl1C2.TabIndex = 2
        Me.VbWidgetAl1C2.Widget.Background.Transparency = 100
        StopLight15.Background.Color = System.Drawing.Color.Transparent
        StopLight15.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight15.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight15.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight15.Background.Transparency = 100
        Bulb15.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
        Bulb15.ActiveFill.Color = System.Drawing.Color.Red
        Bulb15.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb15.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Ellipse
        Bulb15.BulbName = "Stop"
        Bulb15.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
        Bulb15.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb15.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb15.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Ellipse
        StopLight15.BulbList.Add(Bulb15)
        StopLight15.DeviceName = "StopLight "
        StopLight15.Location = New System.Drawing.Point(-18, -18)
        StopLight15.MarginBottom = 20
        StopLight15.MarginLeft = 20
        StopLight15.MarginRight = 20
        StopLight15.MarginTop = 20
        StopLight15.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetAl1C2.Widget.DeviceList.Add(StopLight15)
        Me.VbWidgetAl1C2.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'gbAlarme1Canal1
        '
        Me.gbAlarme1Canal1.Controls.Add(Me.VbWidgetAl1C1)
        Me.gbAlarme1Canal1.Location = New System.Drawing.Point(6, 19)
        Me.gbAlarme1Canal1.Name = "gbAlarme1Canal1"
        Me.gbAlarme1Canal1.Size = New System.Drawing.Size(60, 62)
        Me.gbAlarme1Canal1.TabIndex = 5
        Me.gbAlarme1Canal1.TabStop = False
        Me.gbAlarme1Canal1.Text = "C1"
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
        Me.VbWidgetAl1C1.Widget.Background.Transparency = 100
        StopLight16.Background.Color = System.Drawing.Color.Transparent
        StopLight16.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight16.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight16.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight16.Background.Transparency = 100
        Bulb16.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
        Bulb16.ActiveFill.Color = System.Drawing.Color.Red
        Bulb16.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb16.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Ellipse
        Bulb16.BulbName = "Stop"
        Bulb16.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
        Bulb16.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb16.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb16.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Ellipse
        StopLight16.BulbList.Add(Bulb16)
        StopLight16.DeviceName = "StopLight "
        StopLight16.Location = New System.Drawing.Point(-18, -18)
        StopLight16.MarginBottom = 20
        StopLight16.MarginLeft = 20
        StopLight16.MarginRight = 20
        StopLight16.MarginTop = 20
        StopLight16.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetAl1C1.Widget.DeviceList.Add(StopLight16)
        Me.VbWidgetAl1C1.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'gbAlarme2
        '
        Me.gbAlarme2.Controls.Add(Me.gbAlarme2Canal16)
        Me.gbAlarme2.Controls.Add(Me.gbAlarme2Canal15)
        Me.gbAlarme2.Controls.Add(Me.gbAlarme2Canal14)
        Me.gbAlarme2.Controls.Add(Me.gbAlarme2Canal13)
        Me.gbAlarme2.Controls.Add(Me.gbAlarme2Canal12)
        Me.gbAlarme2.Controls.Add(Me.gbAlarme2Canal11)
        Me.gbAlarme2.Controls.Add(Me.gbAlarme2Canal10)
        Me.gbAlarme2.Controls.Add(Me.gbAlarme2Canal9)
        Me.gbAlarme2.Controls.Add(Me.gbAlarme2Canal8)
        Me.gbAlarme2.Controls.Add(Me.gbAlarme2Canal7)
        Me.gbAlarme2.Controls.Add(Me.gbAlarme2Canal6)
        Me.gbAlarme2.Controls.Add(Me.gbAlarme2Canal5)
        Me.gbAlarme2.Controls.Add(Me.gbAlarme2Canal4)
        Me.gbAlarme2.Controls.Add(Me.gbAlarme2Canal3)
        Me.gbAlarme2.Controls.Add(Me.gbAlarme2Canal2)
        Me.gbAlarme2.Controls.Add(Me.gbAlarme2Canal1)
        Me.gbAlarme2.Location = New System.Drawing.Point(12, 170)
        Me.gbAlarme2.Name = "gbAlarme2"
        Me.gbAlarme2.Size = New System.Drawing.Size(542, 161)
        Me.gbAlarme2.TabIndex = 1
        Me.gbAlarme2.TabStop = False
        Me.gbAlarme2.Text = "Alarme 2"
        '
        'gbAlarme2Canal16
        '
        Me.gbAlarme2Canal16.Controls.Add(Me.VbWidgetAl2C16)
        Me.gbAlarme2Canal16.Location = New System.Drawing.Point(468, 87)
        Me.gbAlarme2Canal16.Name = "gbAlarme2Canal16"
        Me.gbAlarme2Canal16.Size = New System.Drawing.Size(60, 62)
        Me.gbAlarme2Canal16.TabIndex = 22
        Me.gbAlarme2Canal16.TabStop = False
        Me.gbAlarme2Canal16.Text = "C16"
        '
        'VbWidgetAl2C16
        '
        Me.VbWidgetAl2C16.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbWidgetAl2C16.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWidgetAl2C16.EnableCopyButton = False
        Me.VbWidgetAl2C16.Enabled = False
        Me.VbWidgetAl2C16.EnableDesignTimeDragResize = False
        Me.VbWidgetAl2C16.EnablePrintButton = False
        Me.VbWidgetAl2C16.EnableSaveButton = False
        Me.VbWidgetAl2C16.Location = New System.Drawing.Point(7, 13)
        Me.VbWidgetAl2C16.LockWidgetObjects = True
        Me.VbWidgetAl2C16.Name = "VbWidgetAl2C16"
        Me.VbWidgetAl2C16.Size = New System.Drawing.Size(46, 40)
        Me.VbWidgetAl2C16.TabIndex = 2
        Me.VbWidgetAl2C16.Widget.Background.Transparency = 100
        StopLight17.Background.Color = System.Drawing.Color.Transparent
        StopLight17.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight17.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight17.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight17.Background.Transparency = 100
        Bulb17.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
        Bulb17.ActiveFill.Color = System.Drawing.Color.Red
        Bulb17.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb17.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Ellipse
        Bulb17.BulbName = "Stop"
        Bulb17.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
        Bulb17.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb17.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb17.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Ellipse
        StopLight17.BulbList.Add(Bulb17)
        StopLight17.DeviceName = "StopLight "
        StopLight17.Location = New System.Drawing.Point(-18, -18)
        StopLight17.MarginBottom = 20
        StopLight17.MarginLeft = 20
        StopLight17.MarginRight = 20
        StopLight17.MarginTop = 20
        StopLight17.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetAl2C16.Widget.DeviceList.Add(StopLight17)
        Me.VbWidgetAl2C16.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'gbAlarme2Canal15
        '
        Me.gbAlarme2Canal15.Controls.Add(Me.VbWidgetAl2C15)
        Me.gbAlarme2Canal15.Location = New System.Drawing.Point(402, 87)
        Me.gbAlarme2Canal15.Name = "gbAlarme2Canal15"
        Me.gbAlarme2Canal15.Size = New System.Drawing.Size(60, 62)
        Me.gbAlarme2Canal15.TabIndex = 21
        Me.gbAlarme2Canal15.TabStop = False
        Me.gbAlarme2Canal15.Text = "C15"
        '
        'VbWidgetAl2C15
        '
        Me.VbWidgetAl2C15.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbWidgetAl2C15.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWidgetAl2C15.EnableCopyButton = False
        Me.VbWidgetAl2C15.Enabled = False
        Me.VbWidgetAl2C15.EnableDesignTimeDragResize = False
        Me.VbWidgetAl2C15.EnablePrintButton = False
        Me.VbWidgetAl2C15.EnableSaveButton = False
        Me.VbWidgetAl2C15.Location = New System.Drawing.Point(7, 13)
        Me.VbWidgetAl2C15.LockWidgetObjects = True
        Me.VbWidgetAl2C15.Name = "VbWidgetAl2C15"
        Me.VbWidgetAl2C15.Size = New System.Drawing.Size(46, 40)
        Me.VbWidgetAl2C15.TabIndex = 2
        Me.VbWidgetAl2C15.Widget.Background.Transparency = 100
        StopLight18.Background.Color = System.Drawing.Color.Transparent
        StopLight18.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight18.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight18.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight18.Background.Transparency = 100
        Bulb18.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
        Bulb18.ActiveFill.Color = System.Drawing.Color.Red
        Bulb18.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb18.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Ellipse
        Bulb18.BulbName = "Stop"
        Bulb18.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
        Bulb18.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb18.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb18.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Ellipse
        StopLight18.BulbList.Add(Bulb18)
        StopLight18.DeviceName = "StopLight "
        StopLight18.Location = New System.Drawing.Point(-18, -18)
        StopLight18.MarginBottom = 20
        StopLight18.MarginLeft = 20
        StopLight18.MarginRight = 20
        StopLight18.MarginTop = 20
        StopLight18.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetAl2C15.Widget.DeviceList.Add(StopLight18)
        Me.VbWidgetAl2C15.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'gbAlarme2Canal14
        '
        Me.gbAlarme2Canal14.Controls.Add(Me.VbWidgetAl2C14)
        Me.gbAlarme2Canal14.Location = New System.Drawing.Point(336, 87)
        Me.gbAlarme2Canal14.Name = "gbAlarme2Canal14"
        Me.gbAlarme2Canal14.Size = New System.Drawing.Size(60, 62)
        Me.gbAlarme2Canal14.TabIndex = 20
        Me.gbAlarme2Canal14.TabStop = False
        Me.gbAlarme2Canal14.Text = "C14"
        '
        'VbWidgetAl2C14
        '
        Me.VbWidgetAl2C14.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbWidgetAl2C14.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWidgetAl2C14.EnableCopyButton = False
        Me.VbWidgetAl2C14.Enabled = False
        Me.VbWidgetAl2C14.EnableDesignTimeDragResize = False
        Me.VbWidgetAl2C14.EnablePrintButton = False
        Me.VbWidgetAl2C14.EnableSaveButton = False
        Me.VbWidgetAl2C14.Location = New System.Drawing.Point(7, 13)
        Me.VbWidgetAl2C14.LockWidgetObjects = True
        Me.VbWidgetAl2C14.Name = "VbWidgetAl2C14"
        Me.VbWidgetAl2C14.Size = New System.Drawing.Size(46, 40)
        Me.VbWidgetAl2C14.TabIndex = 2
        Me.VbWidgetAl2C14.Widget.Background.Transparency = 100
        StopLight19.Background.Color = System.Drawing.Color.Transparent
        StopLight19.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight19.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight19.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight19.Background.Transparency = 100
        Bulb19.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
        Bulb19.ActiveFill.Color = System.Drawing.Color.Red
        Bulb19.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb19.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Ellipse
        Bulb19.BulbName = "Stop"
        Bulb19.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
        Bulb19.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb19.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb19.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Ellipse
        StopLight19.BulbList.Add(Bulb19)
        StopLight19.DeviceName = "StopLight "
        StopLight19.Location = New System.Drawing.Point(-18, -18)
        StopLight19.MarginBottom = 20
        StopLight19.MarginLeft = 20
        StopLight19.MarginRight = 20
        StopLight19.MarginTop = 20
        StopLight19.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetAl2C14.Widget.DeviceList.Add(StopLight19)
        Me.VbWidgetAl2C14.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'gbAlarme2Canal13
        '
        Me.gbAlarme2Canal13.Controls.Add(Me.VbWidgetAl2C13)
        Me.gbAlarme2Canal13.Location = New System.Drawing.Point(270, 87)
        Me.gbAlarme2Canal13.Name = "gbAlarme2Canal13"
        Me.gbAlarme2Canal13.Size = New System.Drawing.Size(60, 62)
        Me.gbAlarme2Canal13.TabIndex = 19
        Me.gbAlarme2Canal13.TabStop = False
        Me.gbAlarme2Canal13.Text = "C13"
        '
        'VbWidgetAl2C13
        '
        Me.VbWidgetAl2C13.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbWidgetAl2C13.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWidgetAl2C13.EnableCopyButton = False
        Me.VbWidgetAl2C13.Enabled = False
        Me.VbWidgetAl2C13.EnableDesignTimeDragResize = False
        Me.VbWidgetAl2C13.EnablePrintButton = False
        Me.VbWidgetAl2C13.EnableSaveButton = False
        Me.VbWidgetAl2C13.Location = New System.Drawing.Point(7, 13)
        Me.VbWidgetAl2C13.LockWidgetObjects = True
        Me.VbWidgetAl2C13.Name = "VbWidgetAl2C13"
        Me.VbWidgetAl2C13.Size = New System.Drawing.Size(46, 40)
        Me.VbWidgetAl2C13.TabIndex = 2
        Me.VbWidgetAl2C13.Widget.Background.Transparency = 100
        StopLight20.Background.Color = System.Drawing.Color.Transparent
        StopLight20.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight20.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight20.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight20.Background.Transparency = 100
        Bulb20.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
        Bulb20.ActiveFill.Color = System.Drawing.Color.Red
        Bulb20.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb20.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Ellipse
        Bulb20.BulbName = "Stop"
        Bulb20.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
        Bulb20.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb20.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb20.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Ellipse
        StopLight20.BulbList.Add(Bulb20)
        StopLight20.DeviceName = "StopLight "
        StopLight20.Location = New System.Drawing.Point(-18, -18)
        StopLight20.MarginBottom = 20
        StopLight20.MarginLeft = 20
        StopLight20.MarginRight = 20
        StopLight20.MarginTop = 20
        StopLight20.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetAl2C13.Widget.DeviceList.Add(StopLight20)
        Me.VbWidgetAl2C13.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'gbAlarme2Canal12
        '
        Me.gbAlarme2Canal12.Controls.Add(Me.VbWidgetAl2C12)
        Me.gbAlarme2Canal12.Location = New System.Drawing.Point(204, 87)
        Me.gbAlarme2Canal12.Name = "gbAlarme2Canal12"
        Me.gbAlarme2Canal12.Size = New System.Drawing.Size(60, 62)
        Me.gbAlarme2Canal12.TabIndex = 18
        Me.gbAlarme2Canal12.TabStop = False
        Me.gbAlarme2Canal12.Text = "C12"
        '
        'VbWidgetAl2C12
        '
        Me.VbWidgetAl2C12.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbWidgetAl2C12.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWidgetAl2C12.EnableCopyButton = False
        Me.VbWidgetAl2C12.Enabled = False
        Me.VbWidgetAl2C12.EnableDesignTimeDragResize = False
        Me.VbWidgetAl2C12.EnablePrintButton = False
        Me.VbWidgetAl2C12.EnableSaveButton = False
        Me.VbWidgetAl2C12.Location = New System.Drawing.Point(7, 13)
        Me.VbWidgetAl2C12.LockWidgetObjects = True
        Me.VbWidgetAl2C12.Name = "VbWidgetAl2C12"
        Me.VbWidgetAl2C12.Size = New System.Drawing.Size(46, 40)
        Me.VbWidgetAl2C12.TabIndex = 2
        Me.VbWidgetAl2C12.Widget.Background.Transparency = 100
        StopLight21.Background.Color = System.Drawing.Color.Transparent
        StopLight21.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight21.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight21.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight21.Background.Transparency = 100
        Bulb21.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
        Bulb21.ActiveFill.Color = System.Drawing.Color.Red
        Bulb21.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb21.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Ellipse
        Bulb21.BulbName = "Stop"
        Bulb21.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
        Bulb21.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb21.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb21.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Ellipse
        StopLight21.BulbList.Add(Bulb21)
        StopLight21.DeviceName = "StopLight "
        StopLight21.Location = New System.Drawing.Point(-18, -18)
        StopLight21.MarginBottom = 20
        StopLight21.MarginLeft = 20
        StopLight21.MarginRight = 20
        StopLight21.MarginTop = 20
        StopLight21.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetAl2C12.Widget.DeviceList.Add(StopLight21)
        Me.VbWidgetAl2C12.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'gbAlarme2Canal11
        '
        Me.gbAlarme2Canal11.Controls.Add(Me.VbWidgetAl2C11)
        Me.gbAlarme2Canal11.Location = New System.Drawing.Point(138, 87)
        Me.gbAlarme2Canal11.Name = "gbAlarme2Canal11"
        Me.gbAlarme2Canal11.Size = New System.Drawing.Size(60, 62)
        Me.gbAlarme2Canal11.TabIndex = 17
        Me.gbAlarme2Canal11.TabStop = False
        Me.gbAlarme2Canal11.Text = "C11"
        '
        'VbWidgetAl2C11
        '
        Me.VbWidgetAl2C11.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbWidgetAl2C11.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWidgetAl2C11.EnableCopyButton = False
        Me.VbWidgetAl2C11.Enabled = False
        Me.VbWidgetAl2C11.EnableDesignTimeDragResize = False
        Me.VbWidgetAl2C11.EnablePrintButton = False
        Me.VbWidgetAl2C11.EnableSaveButton = False
        Me.VbWidgetAl2C11.Location = New System.Drawing.Point(7, 13)
        Me.VbWidgetAl2C11.LockWidgetObjects = True
        Me.VbWidgetAl2C11.Name = "VbWidgetAl2C11"
        Me.VbWidgetAl2C11.Size = New System.Drawing.Size(46, 40)
        Me.VbWidgetAl2C11.TabIndex = 2
        Me.VbWidgetAl2C11.Widget.Background.Transparency = 100
        StopLight22.Background.Color = System.Drawing.Color.Transparent
        StopLight22.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight22.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight22.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight22.Background.Transparency = 100
        Bulb22.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
        Bulb22.ActiveFill.Color = System.Drawing.Color.Red
        Bulb22.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb22.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Ellipse
        Bulb22.BulbName = "Stop"
        Bulb22.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
        Bulb22.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb22.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb22.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Ellipse
        StopLight22.BulbList.Add(Bulb22)
        StopLight22.DeviceName = "StopLight "
        StopLight22.Location = New System.Drawing.Point(-18, -18)
        StopLight22.MarginBottom = 20
        StopLight22.MarginLeft = 20
        StopLight22.MarginRight = 20
        StopLight22.MarginTop = 20
        StopLight22.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetAl2C11.Widget.DeviceList.Add(StopLight22)
        Me.VbWidgetAl2C11.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'gbAlarme2Canal10
        '
        Me.gbAlarme2Canal10.Controls.Add(Me.VbWidgetAl2C10)
        Me.gbAlarme2Canal10.Location = New System.Drawing.Point(72, 87)
        Me.gbAlarme2Canal10.Name = "gbAlarme2Canal10"
        Me.gbAlarme2Canal10.Size = New System.Drawing.Size(60, 62)
        Me.gbAlarme2Canal10.TabIndex = 16
        Me.gbAlarme2Canal10.TabStop = False
        Me.gbAlarme2Canal10.Text = "C10"
        '
        'VbWidgetAl2C10
        '
        Me.VbWidgetAl2C10.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbWidgetAl2C10.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWidgetAl2C10.EnableCopyButton = False
        Me.VbWidgetAl2C10.Enabled = False
        Me.VbWidgetAl2C10.EnableDesignTimeDragResize = False
        Me.VbWidgetAl2C10.EnablePrintButton = False
        Me.VbWidgetAl2C10.EnableSaveButton = False
        Me.VbWidgetAl2C10.Location = New System.Drawing.Point(7, 13)
        Me.VbWidgetAl2C10.LockWidgetObjects = True
        Me.VbWidgetAl2C10.Name = "VbWidgetAl2C10"
        Me.VbWidgetAl2C10.Size = New System.Drawing.Size(46, 40)
        Me.VbWidgetAl2C10.TabIndex = 2
        Me.VbWidgetAl2C10.Widget.Background.Transparency = 100
        StopLight23.Background.Color = System.Drawing.Color.Transparent
        StopLight23.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight23.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight23.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight23.Background.Transparency = 100
        Bulb23.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
        Bulb23.ActiveFill.Color = System.Drawing.Color.Red
        Bulb23.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb23.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Ellipse
        Bulb23.BulbName = "Stop"
        Bulb23.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
        Bulb23.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb23.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb23.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Ellipse
        StopLight23.BulbList.Add(Bulb23)
        StopLight23.DeviceName = "StopLight "
        StopLight23.Location = New System.Drawing.Point(-18, -18)
        StopLight23.MarginBottom = 20
        StopLight23.MarginLeft = 20
        StopLight23.MarginRight = 20
        StopLight23.MarginTop = 20
        StopLight23.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetAl2C10.Widget.DeviceList.Add(StopLight23)
        Me.VbWidgetAl2C10.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'gbAlarme2Canal9
        '
        Me.gbAlarme2Canal9.Controls.Add(Me.VbWidgetAl2C9)
        Me.gbAlarme2Canal9.Location = New System.Drawing.Point(6, 87)
        Me.gbAlarme2Canal9.Name = "gbAlarme2Canal9"
        Me.gbAlarme2Canal9.Size = New System.Drawing.Size(60, 62)
        Me.gbAlarme2Canal9.TabIndex = 15
        Me.gbAlarme2Canal9.TabStop = False
        Me.gbAlarme2Canal9.Text = "C9"
        '
        'VbWidgetAl2C9
        '
        Me.VbWidgetAl2C9.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbWidgetAl2C9.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWidgetAl2C9.EnableCopyButton = False
        Me.VbWidgetAl2C9.Enabled = False
        Me.VbWidgetAl2C9.EnableDesignTimeDragResize = False
        Me.VbWidgetAl2C9.EnablePrintButton = False
        Me.VbWidgetAl2C9.EnableSaveButton = False
        Me.VbWidgetAl2C9.Location = New System.Drawing.Point(7, 13)
        Me.VbWidgetAl2C9.LockWidgetObjects = True
        Me.VbWidgetAl2C9.Name = "VbWidgetAl2C9"
        Me.VbWidgetAl2C9.Size = New System.Drawing.Size(46, 40)
        Me.VbWidgetAl2C9.TabIndex = 2
        Me.VbWidgetAl2C9.Widget.Background.Transparency = 100
        StopLight24.Background.Color = System.Drawing.Color.Transparent
        StopLight24.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight24.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight24.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight24.Background.Transparency = 100
        Bulb24.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
        Bulb24.ActiveFill.Color = System.Drawing.Color.Red
        Bulb24.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb24.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Ellipse
        Bulb24.BulbName = "Stop"
        Bulb24.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
        Bulb24.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb24.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb24.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Ellipse
        StopLight24.BulbList.Add(Bulb24)
        StopLight24.DeviceName = "StopLight "
        StopLight24.Location = New System.Drawing.Point(-18, -18)
        StopLight24.MarginBottom = 20
        StopLight24.MarginLeft = 20
        StopLight24.MarginRight = 20
        StopLight24.MarginTop = 20
        StopLight24.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetAl2C9.Widget.DeviceList.Add(StopLight24)
        Me.VbWidgetAl2C9.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'gbAlarme2Canal8
        '
        Me.gbAlarme2Canal8.Controls.Add(Me.VbWidgetAl2C8)
        Me.gbAlarme2Canal8.Location = New System.Drawing.Point(468, 19)
        Me.gbAlarme2Canal8.Name = "gbAlarme2Canal8"
        Me.gbAlarme2Canal8.Size = New System.Drawing.Size(60, 62)
        Me.gbAlarme2Canal8.TabIndex = 14
        Me.gbAlarme2Canal8.TabStop = False
        Me.gbAlarme2Canal8.Text = "C8"
        '
        'VbWidgetAl2C8
        '
        Me.VbWidgetAl2C8.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbWidgetAl2C8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWidgetAl2C8.EnableCopyButton = False
        Me.VbWidgetAl2C8.Enabled = False
        Me.VbWidgetAl2C8.EnableDesignTimeDragResize = False
        Me.VbWidgetAl2C8.EnablePrintButton = False
        Me.VbWidgetAl2C8.EnableSaveButton = False
        Me.VbWidgetAl2C8.Location = New System.Drawing.Point(7, 13)
        Me.VbWidgetAl2C8.LockWidgetObjects = True
        Me.VbWidgetAl2C8.Name = "VbWidgetAl2C8"
        Me.VbWidgetAl2C8.Size = New System.Drawing.Size(46, 40)
        Me.VbWidgetAl2C8.TabIndex = 2
        Me.VbWidgetAl2C8.Widget.Background.Transparency = 100
        StopLight25.Background.Color = System.Drawing.Color.Transparent
        StopLight25.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight25.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight25.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight25.Background.Transparency = 100
        Bulb25.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
        Bulb25.ActiveFill.Color = System.Drawing.Color.Red
        Bulb25.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb25.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Ellipse
        Bulb25.BulbName = "Stop"
        Bulb25.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
        Bulb25.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb25.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb25.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Ellipse
        StopLight25.BulbList.Add(Bulb25)
        StopLight25.DeviceName = "StopLight "
        StopLight25.Location = New System.Drawing.Point(-18, -18)
        StopLight25.MarginBottom = 20
        StopLight25.MarginLeft = 20
        StopLight25.MarginRight = 20
        StopLight25.MarginTop = 20
        StopLight25.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetAl2C8.Widget.DeviceList.Add(StopLight25)
        Me.VbWidgetAl2C8.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'gbAlarme2Canal7
        '
        Me.gbAlarme2Canal7.Controls.Add(Me.VbWidgetAl2C7)
        Me.gbAlarme2Canal7.Location = New System.Drawing.Point(402, 19)
        Me.gbAlarme2Canal7.Name = "gbAlarme2Canal7"
        Me.gbAlarme2Canal7.Size = New System.Drawing.Size(60, 62)
        Me.gbAlarme2Canal7.TabIndex = 13
        Me.gbAlarme2Canal7.TabStop = False
        Me.gbAlarme2Canal7.Text = "C7"
        '
        'VbWidgetAl2C7
        '
        Me.VbWidgetAl2C7.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbWidgetAl2C7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWidgetAl2C7.EnableCopyButton = False
        Me.VbWidgetAl2C7.Enabled = False
        Me.VbWidgetAl2C7.EnableDesignTimeDragResize = False
        Me.VbWidgetAl2C7.EnablePrintButton = False
        Me.VbWidgetAl2C7.EnableSaveButton = False
        Me.VbWidgetAl2C7.Location = New System.Drawing.Point(7, 13)
        Me.VbWidgetAl2C7.LockWidgetObjects = True
        Me.VbWidgetAl2C7.Name = "VbWidgetAl2C7"
        Me.VbWidgetAl2C7.Size = New System.Drawing.Size(46, 40)
        Me.VbWidgetAl2C7.TabIndex = 2
        Me.VbWidgetAl2C7.Widget.Background.Transparency = 100
        StopLight26.Background.Color = System.Drawing.Color.Transparent
        StopLight26.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight26.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight26.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight26.Background.Transparency = 100
        Bulb26.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
        Bulb26.ActiveFill.Color = System.Drawing.Color.Red
        Bulb26.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb26.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Ellipse
        Bulb26.BulbName = "Stop"
        Bulb26.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
        Bulb26.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb26.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb26.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Ellipse
        StopLight26.BulbList.Add(Bulb26)
        StopLight26.DeviceName = "StopLight "
        StopLight26.Location = New System.Drawing.Point(-18, -18)
        StopLight26.MarginBottom = 20
        StopLight26.MarginLeft = 20
        StopLight26.MarginRight = 20
        StopLight26.MarginTop = 20
        StopLight26.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetAl2C7.Widget.DeviceList.Add(StopLight26)
        Me.VbWidgetAl2C7.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'gbAlarme2Canal6
        '
        Me.gbAlarme2Canal6.Controls.Add(Me.VbWidgetAl2C6)
        Me.gbAlarme2Canal6.Location = New System.Drawing.Point(336, 19)
        Me.gbAlarme2Canal6.Name = "gbAlarme2Canal6"
        Me.gbAlarme2Canal6.Size = New System.Drawing.Size(60, 62)
        Me.gbAlarme2Canal6.TabIndex = 10
        Me.gbAlarme2Canal6.TabStop = False
        Me.gbAlarme2Canal6.Text = "C6"
        '
        'VbWidgetAl2C6
        '
        Me.VbWidgetAl2C6.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbWidgetAl2C6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWidgetAl2C6.EnableCopyButton = False
        Me.VbWidgetAl2C6.Enabled = False
        Me.VbWidgetAl2C6.EnableDesignTimeDragResize = False
        Me.VbWidgetAl2C6.EnablePrintButton = False
        Me.VbWidgetAl2C6.EnableSaveButton = False
        Me.VbWidgetAl2C6.Location = New System.Drawing.Point(7, 13)
        Me.VbWidgetAl2C6.LockWidgetObjects = True
        Me.VbWidgetAl2C6.Name = "VbWidgetAl2C6"
        Me.VbWidgetAl2C6.Size = New System.Drawing.Size(46, 40)
        Me.VbWidgetAl2C6.TabIndex = 2
        Me.VbWidgetAl2C6.Widget.Background.Transparency = 100
        StopLight27.Background.Color = System.Drawing.Color.Transparent
        StopLight27.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight27.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight27.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight27.Background.Transparency = 100
        Bulb27.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
        Bulb27.ActiveFill.Color = System.Drawing.Color.Red
        Bulb27.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb27.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Ellipse
        Bulb27.BulbName = "Stop"
        Bulb27.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
        Bulb27.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb27.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb27.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Ellipse
        StopLight27.BulbList.Add(Bulb27)
        StopLight27.DeviceName = "StopLight "
        StopLight27.Location = New System.Drawing.Point(-18, -18)
        StopLight27.MarginBottom = 20
        StopLight27.MarginLeft = 20
        StopLight27.MarginRight = 20
        StopLight27.MarginTop = 20
        StopLight27.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetAl2C6.Widget.DeviceList.Add(StopLight27)
        Me.VbWidgetAl2C6.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'gbAlarme2Canal5
        '
        Me.gbAlarme2Canal5.Controls.Add(Me.VbWidgetAl2C5)
        Me.gbAlarme2Canal5.Location = New System.Drawing.Point(270, 19)
        Me.gbAlarme2Canal5.Name = "gbAlarme2Canal5"
        Me.gbAlarme2Canal5.Size = New System.Drawing.Size(60, 62)
        Me.gbAlarme2Canal5.TabIndex = 9
        Me.gbAlarme2Canal5.TabStop = False
        Me.gbAlarme2Canal5.Text = "C5"
        '
        'VbWidgetAl2C5
        '
        Me.VbWidgetAl2C5.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbWidgetAl2C5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWidgetAl2C5.EnableCopyButton = False
        Me.VbWidgetAl2C5.Enabled = False
        Me.VbWidgetAl2C5.EnableDesignTimeDragResize = False
        Me.VbWidgetAl2C5.EnablePrintButton = False
        Me.VbWidgetAl2C5.EnableSaveButton = False
        Me.VbWidgetAl2C5.Location = New System.Drawing.Point(7, 13)
        Me.VbWidgetAl2C5.LockWidgetObjects = True
        Me.VbWidgetAl2C5.Name = "VbWidgetAl2C5"
        Me.VbWidgetAl2C5.Size = New System.Drawing.Size(46, 40)
        Me.VbWidgetAl2C5.TabIndex = 2
        Me.VbWidgetAl2C5.Widget.Background.Transparency = 100
        StopLight28.Background.Color = System.Drawing.Color.Transparent
        StopLight28.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight28.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight28.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight28.Background.Transparency = 100
        Bulb28.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
        Bulb28.ActiveFill.Color = System.Drawing.Color.Red
        Bulb28.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb28.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Ellipse
        Bulb28.BulbName = "Stop"
        Bulb28.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
        Bulb28.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb28.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb28.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Ellipse
        StopLight28.BulbList.Add(Bulb28)
        StopLight28.DeviceName = "StopLight "
        StopLight28.Location = New System.Drawing.Point(-18, -18)
        StopLight28.MarginBottom = 20
        StopLight28.MarginLeft = 20
        StopLight28.MarginRight = 20
        StopLight28.MarginTop = 20
        StopLight28.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetAl2C5.Widget.DeviceList.Add(StopLight28)
        Me.VbWidgetAl2C5.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'gbAlarme2Canal4
        '
        Me.gbAlarme2Canal4.Controls.Add(Me.VbWidgetAl2C4)
        Me.gbAlarme2Canal4.Location = New System.Drawing.Point(204, 19)
        Me.gbAlarme2Canal4.Name = "gbAlarme2Canal4"
        Me.gbAlarme2Canal4.Size = New System.Drawing.Size(60, 62)
        Me.gbAlarme2Canal4.TabIndex = 8
        Me.gbAlarme2Canal4.TabStop = False
        Me.gbAlarme2Canal4.Text = "C4"
        '
        'VbWidgetAl2C4
        '
        Me.VbWidgetAl2C4.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbWidgetAl2C4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWidgetAl2C4.EnableCopyButton = False
        Me.VbWidgetAl2C4.Enabled = False
        Me.VbWidgetAl2C4.EnableDesignTimeDragResize = False
        Me.VbWidgetAl2C4.EnablePrintButton = False
        Me.VbWidgetAl2C4.EnableSaveButton = False
        Me.VbWidgetAl2C4.Location = New System.Drawing.Point(7, 13)
        Me.VbWidgetAl2C4.LockWidgetObjects = True
        Me.VbWidgetAl2C4.Name = "VbWidgetAl2C4"
        Me.VbWidgetAl2C4.Size = New System.Drawing.Size(46, 40)
        Me.VbWidgetAl2C4.TabIndex = 2
        Me.VbWidgetAl2C4.Widget.Background.Transparency = 100
        StopLight29.Background.Color = System.Drawing.Color.Transparent
        StopLight29.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight29.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight29.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight29.Background.Transparency = 100
        Bulb29.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
        Bulb29.ActiveFill.Color = System.Drawing.Color.Red
        Bulb29.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb29.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Ellipse
        Bulb29.BulbName = "Stop"
        Bulb29.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
        Bulb29.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb29.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb29.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Ellipse
        StopLight29.BulbList.Add(Bulb29)
        StopLight29.DeviceName = "StopLight "
        StopLight29.Location = New System.Drawing.Point(-18, -18)
        StopLight29.MarginBottom = 20
        StopLight29.MarginLeft = 20
        StopLight29.MarginRight = 20
        StopLight29.MarginTop = 20
        StopLight29.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetAl2C4.Widget.DeviceList.Add(StopLight29)
        Me.VbWidgetAl2C4.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'gbAlarme2Canal3
        '
        Me.gbAlarme2Canal3.Controls.Add(Me.VbWidgetAl2C3)
        Me.gbAlarme2Canal3.Location = New System.Drawing.Point(138, 19)
        Me.gbAlarme2Canal3.Name = "gbAlarme2Canal3"
        Me.gbAlarme2Canal3.Size = New System.Drawing.Size(60, 62)
        Me.gbAlarme2Canal3.TabIndex = 7
        Me.gbAlarme2Canal3.TabStop = False
        Me.gbAlarme2Canal3.Text = "C3"
        '
        'VbWidgetAl2C3
        '
        Me.VbWidgetAl2C3.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbWidgetAl2C3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWidgetAl2C3.EnableCopyButton = False
        Me.VbWidgetAl2C3.Enabled = False
        Me.VbWidgetAl2C3.EnableDesignTimeDragResize = False
        Me.VbWidgetAl2C3.EnablePrintButton = False
        Me.VbWidgetAl2C3.EnableSaveButton = False
        Me.VbWidgetAl2C3.Location = New System.Drawing.Point(7, 13)
        Me.VbWidgetAl2C3.LockWidgetObjects = True
        Me.VbWidgetAl2C3.Name = "VbWidgetAl2C3"
        Me.VbWidgetAl2C3.Size = New System.Drawing.Size(46, 40)
        Me.VbWidgetAl2C3.TabIndex = 2
        Me.VbWidgetAl2C3.Widget.Background.Transparency = 100
        StopLight30.Background.Color = System.Drawing.Color.Transparent
        StopLight30.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight30.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight30.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight30.Background.Transparency = 100
        Bulb30.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
        Bulb30.ActiveFill.Color = System.Drawing.Color.Red
        Bulb30.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb30.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Ellipse
        Bulb30.BulbName = "Stop"
        Bulb30.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
        Bulb30.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb30.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb30.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Ellipse
        StopLight30.BulbList.Add(Bulb30)
        StopLight30.DeviceName = "StopLight "
        StopLight30.Location = New System.Drawing.Point(-18, -18)
        StopLight30.MarginBottom = 20
        StopLight30.MarginLeft = 20
        StopLight30.MarginRight = 20
        StopLight30.MarginTop = 20
        StopLight30.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetAl2C3.Widget.DeviceList.Add(StopLight30)
        Me.VbWidgetAl2C3.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'gbAlarme2Canal2
        '
        Me.gbAlarme2Canal2.Controls.Add(Me.VbWidgetAl2C2)
        Me.gbAlarme2Canal2.Location = New System.Drawing.Point(72, 19)
        Me.gbAlarme2Canal2.Name = "gbAlarme2Canal2"
        Me.gbAlarme2Canal2.Size = New System.Drawing.Size(60, 62)
        Me.gbAlarme2Canal2.TabIndex = 6
        Me.gbAlarme2Canal2.TabStop = False
        Me.gbAlarme2Canal2.Text = "C2"
        '
        'VbWidgetAl2C2
        '
        Me.VbWidgetAl2C2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbWidgetAl2C2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWidgetAl2C2.EnableCopyButton = False
        Me.VbWidgetAl2C2.Enabled = False
        Me.VbWidgetAl2C2.EnableDesignTimeDragResize = False
        Me.VbWidgetAl2C2.EnablePrintButton = False
        Me.VbWidgetAl2C2.EnableSaveButton = False
        Me.VbWidgetAl2C2.Location = New System.Drawing.Point(7, 13)
        Me.VbWidgetAl2C2.LockWidgetObjects = True
        Me.VbWidgetAl2C2.Name = "VbWidgetAl2C2"
        Me.VbWidgetAl2C2.Size = New System.Drawing.Size(46, 40)
        Me.VbWidgetAl2C2.TabIndex = 2
        Me.VbWidgetAl2C2.Widget.Background.Transparency = 100
        StopLight31.Background.Color = System.Drawing.Color.Transparent
        StopLight31.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight31.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight31.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight31.Background.Transparency = 100
        Bulb31.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
        Bulb31.ActiveFill.Color = System.Drawing.Color.Red
        Bulb31.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb31.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Ellipse
        Bulb31.BulbName = "Stop"
        Bulb31.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
        Bulb31.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb31.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb31.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Ellipse
        StopLight31.BulbList.Add(Bulb31)
        StopLight31.DeviceName = "StopLight "
        StopLight31.Location = New System.Drawing.Point(-18, -18)
        StopLight31.MarginBottom = 20
        StopLight31.MarginLeft = 20
        StopLight31.MarginRight = 20
        StopLight31.MarginTop = 20
        StopLight31.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetAl2C2.Widget.DeviceList.Add(StopLight31)
        Me.VbWidgetAl2C2.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'gbAlarme2Canal1
        '
        Me.gbAlarme2Canal1.Controls.Add(Me.VbWidgetAl2C1)
        Me.gbAlarme2Canal1.Location = New System.Drawing.Point(6, 19)
        Me.gbAlarme2Canal1.Name = "gbAlarme2Canal1"
        Me.gbAlarme2Canal1.Size = New System.Drawing.Size(60, 62)
        Me.gbAlarme2Canal1.TabIndex = 5
        Me.gbAlarme2Canal1.TabStop = False
        Me.gbAlarme2Canal1.Text = "C1"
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
        Me.VbWidgetAl2C1.Widget.Background.Transparency = 100
        StopLight32.Background.Color = System.Drawing.Color.Transparent
        StopLight32.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight32.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight32.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight32.Background.Transparency = 100
        Bulb32.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
        Bulb32.ActiveFill.Color = System.Drawing.Color.Red
        Bulb32.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb32.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Ellipse
        Bulb32.BulbName = "Stop"
        Bulb32.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
        Bulb32.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb32.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb32.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Ellipse
        StopLight32.BulbList.Add(Bulb32)
        StopLight32.DeviceName = "StopLight "
        StopLight32.Location = New System.Drawing.Point(-18, -18)
        StopLight32.MarginBottom = 20
        StopLight32.MarginLeft = 20
        StopLight32.MarginRight = 20
        StopLight32.MarginTop = 20
        StopLight32.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetAl2C1.Widget.DeviceList.Add(StopLight32)
        Me.VbWidgetAl2C1.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'cmdResetRele1
        '
        Me.cmdResetRele1.Location = New System.Drawing.Point(571, 189)
        Me.cmdResetRele1.Name = "cmdResetRele1"
        Me.cmdResetRele1.Size = New System.Drawing.Size(83, 29)
        Me.cmdResetRele1.TabIndex = 2
        Me.cmdResetRele1.Text = "Reset Rele 1"
        Me.cmdResetRele1.UseVisualStyleBackColor = True
        '
        'cmdLeitura
        '
        Me.cmdLeitura.Location = New System.Drawing.Point(571, 259)
        Me.cmdLeitura.Name = "cmdLeitura"
        Me.cmdLeitura.Size = New System.Drawing.Size(83, 29)
        Me.cmdLeitura.TabIndex = 3
        Me.cmdLeitura.Text = "Ler"
        Me.cmdLeitura.UseVisualStyleBackColor = True
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(571, 294)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(83, 29)
        Me.cmdClose.TabIndex = 4
        Me.cmdClose.Text = "Fechar"
        Me.cmdClose.UseVisualStyleBackColor = True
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
        Me.VbWidgetRele2.Widget.Background.Transparency = 100
        StopLight33.Background.Color = System.Drawing.Color.Transparent
        StopLight33.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight33.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight33.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight33.Background.Transparency = 100
        Bulb33.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
        Bulb33.ActiveFill.Color = System.Drawing.Color.Red
        Bulb33.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb33.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Ellipse
        Bulb33.BulbName = "Stop"
        Bulb33.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
        Bulb33.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb33.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb33.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Ellipse
        StopLight33.BulbList.Add(Bulb33)
        StopLight33.DeviceName = "StopLight "
        StopLight33.Location = New System.Drawing.Point(-18, -18)
        StopLight33.MarginBottom = 20
        StopLight33.MarginLeft = 20
        StopLight33.MarginRight = 20
        StopLight33.MarginTop = 20
        StopLight33.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetRele2.Widget.DeviceList.Add(StopLight33)
        Me.VbWidgetRele2.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'gbRele1
        '
        Me.gbRele1.Controls.Add(Me.VbWidgetRele1)
        Me.gbRele1.Location = New System.Drawing.Point(19, 19)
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
        Me.VbWidgetRele1.Widget.Background.Transparency = 100
        StopLight34.Background.Color = System.Drawing.Color.Transparent
        StopLight34.Background.PatternBackgroundColor = System.Drawing.Color.Black
        StopLight34.Background.PatternForegroundColor = System.Drawing.Color.Gold
        StopLight34.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        StopLight34.Background.Transparency = 100
        Bulb34.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
        Bulb34.ActiveFill.Color = System.Drawing.Color.Red
        Bulb34.ActiveFill.GradientEndColor = System.Drawing.Color.Red
        Bulb34.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Ellipse
        Bulb34.BulbName = "Stop"
        Bulb34.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.Gradient
        Bulb34.InactiveFill.Color = System.Drawing.Color.Gainsboro
        Bulb34.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        Bulb34.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Ellipse
        StopLight34.BulbList.Add(Bulb34)
        StopLight34.DeviceName = "StopLight "
        StopLight34.Location = New System.Drawing.Point(-18, -18)
        StopLight34.MarginBottom = 20
        StopLight34.MarginLeft = 20
        StopLight34.MarginRight = 20
        StopLight34.MarginTop = 20
        StopLight34.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetRele1.Widget.DeviceList.Add(StopLight34)
        Me.VbWidgetRele1.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'gbReles
        '
        Me.gbReles.Controls.Add(Me.gbRele2)
        Me.gbReles.Controls.Add(Me.gbRele1)
        Me.gbReles.Location = New System.Drawing.Point(560, 3)
        Me.gbReles.Name = "gbReles"
        Me.gbReles.Size = New System.Drawing.Size(94, 161)
        Me.gbReles.TabIndex = 19
        Me.gbReles.TabStop = False
        '
        'cmdResetRele2
        '
        Me.cmdResetRele2.Location = New System.Drawing.Point(571, 222)
        Me.cmdResetRele2.Name = "cmdResetRele2"
        Me.cmdResetRele2.Size = New System.Drawing.Size(83, 29)
        Me.cmdResetRele2.TabIndex = 20
        Me.cmdResetRele2.Text = "Reset Rele 2"
        Me.cmdResetRele2.UseVisualStyleBackColor = True
        '
        'cmdForceRele1
        '
        Me.cmdForceRele1.Location = New System.Drawing.Point(659, 189)
        Me.cmdForceRele1.Name = "cmdForceRele1"
        Me.cmdForceRele1.Size = New System.Drawing.Size(83, 29)
        Me.cmdForceRele1.TabIndex = 21
        Me.cmdForceRele1.Text = "Force Rele 1"
        Me.cmdForceRele1.UseVisualStyleBackColor = True
        '
        'cmdForceRele2
        '
        Me.cmdForceRele2.Location = New System.Drawing.Point(659, 222)
        Me.cmdForceRele2.Name = "cmdForceRele2"
        Me.cmdForceRele2.Size = New System.Drawing.Size(83, 29)
        Me.cmdForceRele2.TabIndex = 22
        Me.cmdForceRele2.Text = "Force Rele 2"
        Me.cmdForceRele2.UseVisualStyleBackColor = True
        '
        'frmMonit_Alarmes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(744, 341)
        Me.Controls.Add(Me.cmdForceRele2)
        Me.Controls.Add(Me.cmdForceRele1)
        Me.Controls.Add(Me.cmdResetRele2)
        Me.Controls.Add(Me.gbReles)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdLeitura)
        Me.Controls.Add(Me.cmdResetRele1)
        Me.Controls.Add(Me.gbAlarme2)
        Me.Controls.Add(Me.gbAlarme1)
        Me.Name = "frmMonit_Alarmes"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        CType(Me.VbWidgetWin1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbAlarme1.ResumeLayout(False)
        Me.gbAlarme1Canal16.ResumeLayout(False)
        CType(Me.VbWidgetAl1C16, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbAlarme1Canal15.ResumeLayout(False)
        CType(Me.VbWidgetAl1C15, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbAlarme1Canal14.ResumeLayout(False)
        CType(Me.VbWidgetAl1C14, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbAlarme1Canal13.ResumeLayout(False)
        CType(Me.VbWidgetAl1C13, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbAlarme1Canal12.ResumeLayout(False)
        CType(Me.VbWidgetAl1C12, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbAlarme1Canal11.ResumeLayout(False)
        CType(Me.VbWidgetAl1C11, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbAlarme1Canal10.ResumeLayout(False)
        CType(Me.VbWidgetAl1C10, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbAlarme1Canal9.ResumeLayout(False)
        CType(Me.VbWidgetAl1C9, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbAlarme1Canal8.ResumeLayout(False)
        CType(Me.VbWidgetAl1C8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbAlarme1Canal7.ResumeLayout(False)
        CType(Me.VbWidgetAl1C7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbAlarme1Canal6.ResumeLayout(False)
        CType(Me.VbWidgetAl1C6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbAlarme1Canal5.ResumeLayout(False)
        CType(Me.VbWidgetAl1C5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbAlarme1Canal4.ResumeLayout(False)
        CType(Me.VbWidgetAl1C4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbAlarme1Canal3.ResumeLayout(False)
        CType(Me.VbWidgetAl1C3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbAlarme1Canal2.ResumeLayout(False)
        CType(Me.VbWidgetAl1C2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbAlarme1Canal1.ResumeLayout(False)
        CType(Me.VbWidgetAl1C1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbAlarme2.ResumeLayout(False)
        Me.gbAlarme2Canal16.ResumeLayout(False)
        CType(Me.VbWidgetAl2C16, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbAlarme2Canal15.ResumeLayout(False)
        CType(Me.VbWidgetAl2C15, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbAlarme2Canal14.ResumeLayout(False)
        CType(Me.VbWidgetAl2C14, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbAlarme2Canal13.ResumeLayout(False)
        CType(Me.VbWidgetAl2C13, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbAlarme2Canal12.ResumeLayout(False)
        CType(Me.VbWidgetAl2C12, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbAlarme2Canal11.ResumeLayout(False)
        CType(Me.VbWidgetAl2C11, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbAlarme2Canal10.ResumeLayout(False)
        CType(Me.VbWidgetAl2C10, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbAlarme2Canal9.ResumeLayout(False)
        CType(Me.VbWidgetAl2C9, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbAlarme2Canal8.ResumeLayout(False)
        CType(Me.VbWidgetAl2C8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbAlarme2Canal7.ResumeLayout(False)
        CType(Me.VbWidgetAl2C7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbAlarme2Canal6.ResumeLayout(False)
        CType(Me.VbWidgetAl2C6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbAlarme2Canal5.ResumeLayout(False)
        CType(Me.VbWidgetAl2C5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbAlarme2Canal4.ResumeLayout(False)
        CType(Me.VbWidgetAl2C4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbAlarme2Canal3.ResumeLayout(False)
        CType(Me.VbWidgetAl2C3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbAlarme2Canal2.ResumeLayout(False)
        CType(Me.VbWidgetAl2C2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbAlarme2Canal1.ResumeLayout(False)
        CType(Me.VbWidgetAl2C1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbRele2.ResumeLayout(False)
        CType(Me.VbWidgetRele2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbRele1.ResumeLayout(False)
        CType(Me.VbWidgetRele1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbReles.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
