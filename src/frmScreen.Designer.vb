Partial Public Class frmScreen
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.MnuScreen_Animation = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MnuObjectPropriety = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuDeletar = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuMovable = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuAjusteObjeto = New System.Windows.Forms.ToolStripMenuItem
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.ImageListBoxControl1 = New DevExpress.XtraEditors.ImageListBoxControl
        Me.VbWidgetWin1 = New GraphicsServer.GSNet.Widgets.VBWidgetWin
        Me.MnuScreen_Animation.SuspendLayout()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        '
        'MnuScreen_Animation
        '
        Me.MnuScreen_Animation.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuObjectPropriety, Me.MnuDeletar, Me.MnuMovable, Me.MnuAjusteObjeto})
        Me.MnuScreen_Animation.Name = "MnuScreen_Animation"
        Me.MnuScreen_Animation.Size = New System.Drawing.Size(153, 92)
        Me.MnuObjectPropriety.Name = "MnuObjectPropriety"
        Me.MnuObjectPropriety.Text = "Propriedades"
        Me.MnuDeletar.Name = "MnuDeletar"
        Me.MnuDeletar.Text = "Deletar"
        Me.MnuMovable.Name = "MnuMovable"
        Me.MnuMovable.Text = "Mover"
        Me.MnuAjusteObjeto.Name = "MnuAjusteObjeto"
        Me.MnuAjusteObjeto.Text = "Redimensionar"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Panel1.Controls.Add(Me.ImageListBoxControl1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.VbWidgetWin1)
        Me.SplitContainer1.Size = New System.Drawing.Size(792, 566)
        Me.SplitContainer1.SplitterDistance = 140
        Me.SplitContainer1.TabIndex = 0
        '
        'ImageListBoxControl1
        '
        Me.ImageListBoxControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ImageListBoxControl1.Items.AddRange(New Object() {"Medidor Vazão", "Medidor Corrente", "Termômetro", "Gauge", "Sinaleiro"})
        Me.ImageListBoxControl1.Location = New System.Drawing.Point(0, 0)
        Me.ImageListBoxControl1.Name = "ImageListBoxControl1"
        Me.ImageListBoxControl1.Size = New System.Drawing.Size(140, 566)
        Me.ImageListBoxControl1.TabIndex = 0
        '
        'VbWidgetWin1
        '
        Me.VbWidgetWin1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.VbWidgetWin1.ContextMenuStrip = Me.MnuScreen_Animation
        Me.VbWidgetWin1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.VbWidgetWin1.Location = New System.Drawing.Point(0, 0)
        Me.VbWidgetWin1.Name = "VBWidgetWin1"
        Me.VbWidgetWin1.Size = New System.Drawing.Size(648, 566)
        Me.VbWidgetWin1.TabIndex = 0
        Sub_CriaWidgets()
        '
        'frmScreen
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(792, 566)
        Me.ContextMenuStrip = Me.MnuScreen_Animation
        Me.Controls.Add(Me.SplitContainer1)
        Me.Name = "frmScreen"
        Me.Text = "Tela"
        Me.MnuScreen_Animation.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    ''' <summary>
    ''' Fills VbWidgetWin1 with cintInstanciasPorTipo hidden widgets of each kind, named as
    ''' Sub_ShowControls and funBln_ScreenAnimation look for them ("Meter_S_1", "Termo_3" ...).
    ''' </summary>
    Private Sub Sub_CriaWidgets()
        Dim intInstancia As Integer
        For intInstancia = 1 To cintInstanciasPorTipo
            Dim objMeterS As New GraphicsServer.GSNet.Widgets.Meter
            objMeterS.DeviceName = "Meter_S_" & intInstancia
            objMeterS.BorderLabelList.Add(New GraphicsServer.GSNet.Widgets.WidgetBorderLabel)
            objMeterS.MeterZoneList.Add(New GraphicsServer.GSNet.Widgets.MeterZone)
            objMeterS.MeterZoneList.Add(New GraphicsServer.GSNet.Widgets.MeterZone)
            objMeterS.NeedleList.Add(New GraphicsServer.GSNet.Widgets.MeterNeedle)
            objMeterS.Size = New System.Drawing.Size(232, 170)
            objMeterS.IsVisible = False
            Me.VbWidgetWin1.Widget.DeviceList.Add(objMeterS)

            Dim objMeterI As New GraphicsServer.GSNet.Widgets.Meter
            objMeterI.DeviceName = "Meter_I_" & intInstancia
            objMeterI.BorderLabelList.Add(New GraphicsServer.GSNet.Widgets.WidgetBorderLabel)
            objMeterI.NeedleList.Add(New GraphicsServer.GSNet.Widgets.MeterNeedle)
            objMeterI.Size = New System.Drawing.Size(250, 169)
            objMeterI.IsVisible = False
            Me.VbWidgetWin1.Widget.DeviceList.Add(objMeterI)

            Dim objTermo As New GraphicsServer.GSNet.Widgets.Thermometer
            objTermo.DeviceName = "Termo_" & intInstancia
            objTermo.BorderLabelList.Add(New GraphicsServer.GSNet.Widgets.WidgetBorderLabel)
            objTermo.Size = New System.Drawing.Size(143, 264)
            objTermo.IsVisible = False
            Me.VbWidgetWin1.Widget.DeviceList.Add(objTermo)

            Dim objGauge As New GraphicsServer.GSNet.Widgets.Gauge
            objGauge.DeviceName = "Gauge_V_" & intInstancia
            objGauge.BorderLabelList.Add(New GraphicsServer.GSNet.Widgets.WidgetBorderLabel)
            objGauge.NeedleList.Add(New GraphicsServer.GSNet.Widgets.LinearNeedle)
            objGauge.NeedleList.Add(New GraphicsServer.GSNet.Widgets.LinearNeedle)
            objGauge.Size = New System.Drawing.Size(160, 302)
            objGauge.IsVisible = False
            Me.VbWidgetWin1.Widget.DeviceList.Add(objGauge)

            Dim objStop As New GraphicsServer.GSNet.Widgets.StopLight
            objStop.DeviceName = "Stop_" & intInstancia
            objStop.BorderLabelList.Add(New GraphicsServer.GSNet.Widgets.WidgetBorderLabel)
            objStop.BulbList.Add(New GraphicsServer.GSNet.Widgets.Bulb)
            objStop.Size = New System.Drawing.Size(84, 152)
            objStop.IsVisible = False
            Me.VbWidgetWin1.Widget.DeviceList.Add(objStop)
        Next
    End Sub

End Class
