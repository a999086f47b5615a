' Builds the trend chart in one pass and records its parts in form fields for the form's other
' handlers. Initialize sets the background and a "Trend" header, then takes the first chart as
' m_Chart. It creates seventeen vertical axes, the primary and secondary Y plus fifteen custom
' ones, and seventeen line series; only the primary Y axis is left visible, and every series is
' drawn against it. Each axis gets its own colored linear scale configurator before
' UpdateAxisAnchors and a redraw run. Last, it hooks the X axis scrollbar and a PrintDocument to
' handlers and fills the 1-based checkbox, textbox and unit-label arrays, where index n stands for
' channel n and 17 for ambient temperature.
Partial Class frmWUC711_Chart
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Assigns m_Chart, the seventeen axis fields, the seventeen series fields, axis,
    ''' m_PrintDocument and the three control arrays, so handlers that read these fields depend on
    ''' this routine having run. Calling it a second time adds fifteen more custom axes and attaches
    ''' each event handler again, since AddHandler does not check for an existing subscription.
    ''' </summary>
    Public Sub Initialize()

        ' GDI is chosen as the render device for the whole control, so every element configured
        ' below is drawn through it.
        chartControl.Settings.RenderDevice = Nevron.GraphicsCore.RenderDevice.GDI
        ' A horizontal gradient runs from white to RGB (234, 234, 244), a pale blue-gray, so the
        ' right side of the control is slightly darker than the left.
        chartControl.BackgroundStyle.FillStyle = New Nevron.GraphicsCore.NGradientFillStyle(Nevron.GraphicsCore.GradientStyle.Horizontal, Nevron.GraphicsCore.GradientVariant.Variant2, Color.White, Color.FromArgb(234, 234, 244))

        ' add a header
        Dim header As Nevron.Chart.NLabel

        ' AddHeader returns the new label, so the styling lines below act on the label the control
        ' will actually draw.
        header = chartControl.Labels.AddHeader("Trend")
        ' With XML text format, the text is read as formatted markup; "Trend" holds no tags, so it
        ' shows as plain text in the styles below.
        header.TextStyle.TextFormat = Nevron.GraphicsCore.TextFormat.XML
        ' An italic 14-point font; if the named font is not installed, Windows falls back to a
        ' substitute face.
        header.TextStyle.FontStyle = New Nevron.GraphicsCore.NFontStyle("Palatino Linotype", 14.0F, FontStyle.Italic)
        ' The text is filled with a gradient from slate gray to dark slate blue rather than a
        ' single color.
        header.TextStyle.FillStyle = New Nevron.GraphicsCore.NGradientFillStyle(Color.SlateGray, Color.DarkSlateBlue)
        header.TextStyle.StringFormatStyle.HorzAlign = Nevron.HorzAlign.Center
        ' A solid white shadow gives the dark text an outline-like edge against the pale
        ' background.
        header.TextStyle.ShadowStyle.Type = Nevron.GraphicsCore.ShadowType.Solid
        header.TextStyle.ShadowStyle.Color = Color.White

        header.ContentAlignment = ContentAlignment.BottomRight ' position the header label at the bottom right side of the parent
        ' Both offsets are percentages of the parent, so the point scales with the control; on an
        ' 800 by 600 control, 2% is 16 pixels across and 12 pixels down.
        header.Location = New Nevron.GraphicsCore.NPointL(New Nevron.GraphicsCore.NLength(2, Nevron.GraphicsCore.NRelativeUnit.ParentPercentage), New Nevron.GraphicsCore.NLength(2, Nevron.GraphicsCore.NRelativeUnit.ParentPercentage))


        ' take a reference to the first chart
        m_Chart = chartControl.Charts(0)
        ' Stretch lets the plot fill whatever bounds it is given instead of keeping a fixed aspect
        ' ratio.
        m_Chart.BoundsMode = Nevron.GraphicsCore.BoundsMode.Stretch
        ' The plot starts at 5% across and 15% down the parent, which is 40 by 90 pixels on an 800
        ' by 600 control.
        m_Chart.Location = New Nevron.GraphicsCore.NPointL(New Nevron.GraphicsCore.NLength(5, Nevron.GraphicsCore.NRelativeUnit.ParentPercentage), New Nevron.GraphicsCore.NLength(15, Nevron.GraphicsCore.NRelativeUnit.ParentPercentage))


        '--- get axis
        m_AxBrown_C1 = m_Chart.Axis(Nevron.Chart.StandardAxis.PrimaryY) 'C1
        ' C1 and C2 are the chart's two built-in Y axes; C2 is hidden at once, so C1 is the only
        ' vertical axis drawn.
        m_AxDarkBlue_C2 = m_Chart.Axis(Nevron.Chart.StandardAxis.SecondaryY) 'C2
        m_AxDarkBlue_C2.Visible = False
        ' C3 through C16 and TEMP are new custom axes, all docked in the FrontLeft zone and each
        ' hidden right after it is created. Axis Cn shares its color with series Canal n, which
        ' lets a handler pair them by number.
        m_AxDarkCyan_C3 = m_Chart.Axes.AddCustomAxis(Nevron.Chart.AxisOrientation.Vertical, Nevron.Chart.AxisDockZone.FrontLeft) 'C3
        m_AxDarkCyan_C3.Visible = False
        m_AxDarkGoldenrod_C4 = m_Chart.Axes.AddCustomAxis(Nevron.Chart.AxisOrientation.Vertical, Nevron.Chart.AxisDockZone.FrontLeft) 'C4
        m_AxDarkGoldenrod_C4.Visible = False
        m_AxDarkGray_C5 = m_Chart.Axes.AddCustomAxis(Nevron.Chart.AxisOrientation.Vertical, Nevron.Chart.AxisDockZone.FrontLeft) 'C5
        m_AxDarkGray_C5.Visible = False
        m_AxDarkGreen_C6 = m_Chart.Axes.AddCustomAxis(Nevron.Chart.AxisOrientation.Vertical, Nevron.Chart.AxisDockZone.FrontLeft) 'C6
        m_AxDarkGreen_C6.Visible = False
        m_AxDarkKhaki_C7 = m_Chart.Axes.AddCustomAxis(Nevron.Chart.AxisOrientation.Vertical, Nevron.Chart.AxisDockZone.FrontLeft) 'C7
        m_AxDarkKhaki_C7.Visible = False
        m_AxDarkMagenta_C8 = m_Chart.Axes.AddCustomAxis(Nevron.Chart.AxisOrientation.Vertical, Nevron.Chart.AxisDockZone.FrontLeft) 'C8
        m_AxDarkMagenta_C8.Visible = False
        m_AxDarkOrange_C9 = m_Chart.Axes.AddCustomAxis(Nevron.Chart.AxisOrientation.Vertical, Nevron.Chart.AxisDockZone.FrontLeft) 'C9
        m_AxDarkOrange_C9.Visible = False
        m_AxDarkRed_C10 = m_Chart.Axes.AddCustomAxis(Nevron.Chart.AxisOrientation.Vertical, Nevron.Chart.AxisDockZone.FrontLeft) 'C10
        m_AxDarkRed_C10.Visible = False
        m_AxDarkSalmon_C11 = m_Chart.Axes.AddCustomAxis(Nevron.Chart.AxisOrientation.Vertical, Nevron.Chart.AxisDockZone.FrontLeft) 'C11
        m_AxDarkSalmon_C11.Visible = False
        m_AxDarkSeaGreen_C12 = m_Chart.Axes.AddCustomAxis(Nevron.Chart.AxisOrientation.Vertical, Nevron.Chart.AxisDockZone.FrontLeft) 'C12
        m_AxDarkSeaGreen_C12.Visible = False
        m_AxDarkTurquoise_C13 = m_Chart.Axes.AddCustomAxis(Nevron.Chart.AxisOrientation.Vertical, Nevron.Chart.AxisDockZone.FrontLeft) 'C13
        m_AxDarkTurquoise_C13.Visible = False
        m_AxDarkViolet_C14 = m_Chart.Axes.AddCustomAxis(Nevron.Chart.AxisOrientation.Vertical, Nevron.Chart.AxisDockZone.FrontLeft) 'C14
        m_AxDarkViolet_C14.Visible = False
        m_AxDeepPink_C15 = m_Chart.Axes.AddCustomAxis(Nevron.Chart.AxisOrientation.Vertical, Nevron.Chart.AxisDockZone.FrontLeft) 'C15
        m_AxDeepPink_C15.Visible = False
        m_AxLightBlue_C16 = m_Chart.Axes.AddCustomAxis(Nevron.Chart.AxisOrientation.Vertical, Nevron.Chart.AxisDockZone.FrontLeft) 'C16
        m_AxLightBlue_C16.Visible = False
        ' TEMP is the seventeenth axis and pairs with the ambient temperature series in magenta.
        m_AxMagenta_TEMP = m_Chart.Axes.AddCustomAxis(Nevron.Chart.AxisOrientation.Vertical, Nevron.Chart.AxisDockZone.FrontLeft) 'TEMP
        m_AxMagenta_TEMP.Visible = False

        '----series
        '- canal
        NlineCanal1 = CreateLineSeries(Color.Brown, Color.Brown)
        ' Every series, this one included, is bound to the primary Y axis, so all seventeen lines
        ' share C1's scale. The hidden axes C2 through TEMP carry no series in this routine.
        NlineCanal1.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)
        ' The name set here identifies the series in the legend and elsewhere; the legend itself
        ' is hidden further down.
        NlineCanal1.Name = "Canal 1"
        '!!setting # decimal!!
        NlineCanal1.Labels.ValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")

        ' Only Canal 1 is given a label value formatter; Canal 2 through Temp Amb keep the
        ' library's default label format.
        NlineCanal2 = CreateLineSeries(Color.DarkBlue, Color.DarkBlue)
        NlineCanal2.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)
        NlineCanal2.Name = "Canal 2"
        ' Each series keeps one color for both arguments of CreateLineSeries, the same color its
        ' matching axis uses below.
        NlineCanal3 = CreateLineSeries(Color.DarkCyan, Color.DarkCyan)
        NlineCanal3.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)
        NlineCanal3.Name = "Canal 3"
        NlineCanal4 = CreateLineSeries(Color.DarkGoldenrod, Color.DarkGoldenrod)
        NlineCanal4.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)
        NlineCanal4.Name = "Canal 4"
        NlineCanal5 = CreateLineSeries(Color.DarkGray, Color.DarkGray)
        NlineCanal5.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)
        NlineCanal5.Name = "Canal 5"
        NlineCanal6 = CreateLineSeries(Color.DarkGreen, Color.DarkGreen)
        NlineCanal6.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)
        NlineCanal6.Name = "Canal 6"
        NlineCanal7 = CreateLineSeries(Color.DarkKhaki, Color.DarkKhaki)
        NlineCanal7.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)
        NlineCanal7.Name = "Canal 7"
        NlineCanal8 = CreateLineSeries(Color.DarkMagenta, Color.DarkMagenta)
        NlineCanal8.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)
        NlineCanal8.Name = "Canal 8"
        NlineCanal9 = CreateLineSeries(Color.DarkOrange, Color.DarkOrange)
        NlineCanal9.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)
        NlineCanal9.Name = "Canal 9"
        NlineCanal10 = CreateLineSeries(Color.DarkRed, Color.DarkRed)
        NlineCanal10.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)
        NlineCanal10.Name = "Canal 10"
        NlineCanal11 = CreateLineSeries(Color.DarkSalmon, Color.DarkSalmon)
        NlineCanal11.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)
        NlineCanal11.Name = "Canal 11"
        NlineCanal12 = CreateLineSeries(Color.DarkSeaGreen, Color.DarkSeaGreen)
        NlineCanal12.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)
        NlineCanal12.Name = "Canal 12"
        NlineCanal13 = CreateLineSeries(Color.DarkTurquoise, Color.DarkTurquoise)
        NlineCanal13.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)
        NlineCanal13.Name = "Canal 13"
        NlineCanal14 = CreateLineSeries(Color.DarkViolet, Color.DarkViolet)
        NlineCanal14.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)
        NlineCanal14.Name = "Canal 14"
        NlineCanal15 = CreateLineSeries(Color.DeepPink, Color.DeepPink)
        NlineCanal15.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)
        NlineCanal15.Name = "Canal 15"
        ' Canal 16 is the last channel series; index 16 in the control arrays refers to it.
        NlineCanal16 = CreateLineSeries(Color.LightBlue, Color.LightBlue)
        NlineCanal16.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)
        NlineCanal16.Name = "Canal 16"
        '- temp
        NlineTempAmb = CreateLineSeries(Color.Magenta, Color.Magenta)
        ' The ambient temperature series is bound to the primary Y axis as well, so it shares C1's
        ' range with the sixteen channels.
        NlineTempAmb.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)
        NlineTempAmb.Name = "Temp Amb"

        ' Create a scale configurator for the axis
        Dim scConfigBrown_C1 As Nevron.Chart.NLinearScaleConfigurator
        ' Each axis gets its own NLinearScaleConfigurator, so changing one axis's colors or format
        ' leaves the others untouched.
        scConfigBrown_C1 = New Nevron.Chart.NLinearScaleConfigurator
        ' The configurator is attached before it is styled; the settings that follow act on the
        ' object the axis now holds.
        m_AxBrown_C1.ScaleConfigurator = scConfigBrown_C1

        ' Use the scale configurator to customize the axis look
        scConfigBrown_C1.RulerStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.Brown)
        ' The ruler fill, the ruler border, the inner and outer major ticks and the labels all
        ' take the axis color, so a visible axis matches its line.
        scConfigBrown_C1.RulerStyle.BorderStyle.Color = Color.Brown
        scConfigBrown_C1.InnerMajorTickStyle.LineStyle.Color = Color.Brown
        scConfigBrown_C1.OuterMajorTickStyle.LineStyle.Color = Color.Brown
        ' Major grid lines for C1 are drawn only on the back wall and the floor.
        scConfigBrown_C1.MajorGridStyle.ShowAtWalls = New Nevron.Chart.ChartWallType() {Nevron.Chart.ChartWallType.Back, Nevron.Chart.ChartWallType.Floor}
        scConfigBrown_C1.LabelStyle.TextStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.Brown)

        ' The "#0.##" pattern shows at least one integer digit and at most two decimals: 3.14159
        ' shows as 3.14, 5 as 5, and 0.5 as 0.5.
        scConfigBrown_C1.LabelValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")
        ' Only C1 uses CustomStep mode, so its ticks follow a fixed step rather than being spaced
        ' automatically; no step size is assigned in this routine.
        scConfigBrown_C1.MajorTickMode = Nevron.Chart.MajorTickMode.CustomStep


        '----------------
        Dim scConfigDarkBlue_C2 As New Nevron.Chart.NLinearScaleConfigurator
        ' C2's configurator sets no ShowAtWalls, unlike C1, so no grid wall setting is applied to
        ' this axis here.
        m_AxDarkBlue_C2.ScaleConfigurator = scConfigDarkBlue_C2
        scConfigDarkBlue_C2.RulerStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.DarkBlue)
        scConfigDarkBlue_C2.RulerStyle.BorderStyle.Color = Color.DarkBlue
        scConfigDarkBlue_C2.InnerMajorTickStyle.LineStyle.Color = Color.DarkBlue
        scConfigDarkBlue_C2.OuterMajorTickStyle.LineStyle.Color = Color.DarkBlue
        scConfigDarkBlue_C2.LabelStyle.TextStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.DarkBlue)
        ' Every axis label uses the same "#0.##" pattern, so tick labels on all seventeen axes
        ' round to two decimals.
        scConfigDarkBlue_C2.LabelValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")

        ' Like C2, the C3 configurator leaves ShowAtWalls unset; from C4 onward each axis again
        ' puts its grid on the back wall and floor.
        Dim scConfigDarkCyan_C3 As New Nevron.Chart.NLinearScaleConfigurator
        m_AxDarkCyan_C3.ScaleConfigurator = scConfigDarkCyan_C3
        scConfigDarkCyan_C3.RulerStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.DarkCyan)
        scConfigDarkCyan_C3.RulerStyle.BorderStyle.Color = Color.DarkCyan
        scConfigDarkCyan_C3.InnerMajorTickStyle.LineStyle.Color = Color.DarkCyan
        scConfigDarkCyan_C3.OuterMajorTickStyle.LineStyle.Color = Color.DarkCyan
        scConfigDarkCyan_C3.LabelStyle.TextStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.DarkCyan)
        scConfigDarkCyan_C3.LabelValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")

        ' C4 through TEMP follow one block each: attach the configurator, color the ruler, ticks
        ' and labels, put the grid on the back wall and floor, and set the number format.
        Dim scConfigDarkGoldenrod_C4 As New Nevron.Chart.NLinearScaleConfigurator
        m_AxDarkGoldenrod_C4.ScaleConfigurator = scConfigDarkGoldenrod_C4
        scConfigDarkGoldenrod_C4.RulerStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.DarkGoldenrod)
        scConfigDarkGoldenrod_C4.RulerStyle.BorderStyle.Color = Color.DarkGoldenrod
        scConfigDarkGoldenrod_C4.InnerMajorTickStyle.LineStyle.Color = Color.DarkGoldenrod
        scConfigDarkGoldenrod_C4.OuterMajorTickStyle.LineStyle.Color = Color.DarkGoldenrod
        ' Each axis that sets ShowAtWalls gets its own new array of walls rather than sharing the
        ' one created for C1.
        scConfigDarkGoldenrod_C4.MajorGridStyle.ShowAtWalls = New Nevron.Chart.ChartWallType() {Nevron.Chart.ChartWallType.Back, Nevron.Chart.ChartWallType.Floor}
        scConfigDarkGoldenrod_C4.LabelStyle.TextStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.DarkGoldenrod)
        scConfigDarkGoldenrod_C4.LabelValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")

        Dim scConfigDarkGray_C5 As New Nevron.Chart.NLinearScaleConfigurator
        m_AxDarkGray_C5.ScaleConfigurator = scConfigDarkGray_C5
        scConfigDarkGray_C5.RulerStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.DarkGray)
        scConfigDarkGray_C5.RulerStyle.BorderStyle.Color = Color.DarkGray
        scConfigDarkGray_C5.InnerMajorTickStyle.LineStyle.Color = Color.DarkGray
        scConfigDarkGray_C5.OuterMajorTickStyle.LineStyle.Color = Color.DarkGray
        scConfigDarkGray_C5.MajorGridStyle.ShowAtWalls = New Nevron.Chart.ChartWallType() {Nevron.Chart.ChartWallType.Back, Nevron.Chart.ChartWallType.Floor}
        scConfigDarkGray_C5.LabelStyle.TextStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.DarkGray)
        scConfigDarkGray_C5.LabelValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")

        Dim scConfigDarkGreen_C6 As New Nevron.Chart.NLinearScaleConfigurator
        m_AxDarkGreen_C6.ScaleConfigurator = scConfigDarkGreen_C6
        scConfigDarkGreen_C6.RulerStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.DarkGreen)
        scConfigDarkGreen_C6.RulerStyle.BorderStyle.Color = Color.DarkGreen
        scConfigDarkGreen_C6.InnerMajorTickStyle.LineStyle.Color = Color.DarkGreen
        scConfigDarkGreen_C6.OuterMajorTickStyle.LineStyle.Color = Color.DarkGreen
        scConfigDarkGreen_C6.MajorGridStyle.ShowAtWalls = New Nevron.Chart.ChartWallType() {Nevron.Chart.ChartWallType.Back, Nevron.Chart.ChartWallType.Floor}
        scConfigDarkGreen_C6.LabelStyle.TextStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.DarkGreen)
        scConfigDarkGreen_C6.LabelValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")

        Dim scConfigDarkKhaki_C7 As New Nevron.Chart.NLinearScaleConfigurator
        m_AxDarkKhaki_C7.ScaleConfigurator = scConfigDarkKhaki_C7
        scConfigDarkKhaki_C7.RulerStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.DarkKhaki)
        scConfigDarkKhaki_C7.RulerStyle.BorderStyle.Color = Color.DarkKhaki
        scConfigDarkKhaki_C7.InnerMajorTickStyle.LineStyle.Color = Color.DarkKhaki
        scConfigDarkKhaki_C7.OuterMajorTickStyle.LineStyle.Color = Color.DarkKhaki
        scConfigDarkKhaki_C7.MajorGridStyle.ShowAtWalls = New Nevron.Chart.ChartWallType() {Nevron.Chart.ChartWallType.Back, Nevron.Chart.ChartWallType.Floor}
        scConfigDarkKhaki_C7.LabelStyle.TextStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.DarkKhaki)
        scConfigDarkKhaki_C7.LabelValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")

        ' Axis C8 pairs with series Canal 8 through the shared DarkMagenta color.
        Dim scConfigDarkMagenta_C8 As New Nevron.Chart.NLinearScaleConfigurator
        m_AxDarkMagenta_C8.ScaleConfigurator = scConfigDarkMagenta_C8
        scConfigDarkMagenta_C8.RulerStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.DarkMagenta)
        scConfigDarkMagenta_C8.RulerStyle.BorderStyle.Color = Color.DarkMagenta
        scConfigDarkMagenta_C8.InnerMajorTickStyle.LineStyle.Color = Color.DarkMagenta
        scConfigDarkMagenta_C8.OuterMajorTickStyle.LineStyle.Color = Color.DarkMagenta
        scConfigDarkMagenta_C8.MajorGridStyle.ShowAtWalls = New Nevron.Chart.ChartWallType() {Nevron.Chart.ChartWallType.Back, Nevron.Chart.ChartWallType.Floor}
        scConfigDarkMagenta_C8.LabelStyle.TextStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.DarkMagenta)
        scConfigDarkMagenta_C8.LabelValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")

        Dim scConfigDarkOrange_C9 As New Nevron.Chart.NLinearScaleConfigurator
        m_AxDarkOrange_C9.ScaleConfigurator = scConfigDarkOrange_C9
        scConfigDarkOrange_C9.RulerStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.DarkOrange)
        scConfigDarkOrange_C9.RulerStyle.BorderStyle.Color = Color.DarkOrange
        scConfigDarkOrange_C9.InnerMajorTickStyle.LineStyle.Color = Color.DarkOrange
        scConfigDarkOrange_C9.OuterMajorTickStyle.LineStyle.Color = Color.DarkOrange
        scConfigDarkOrange_C9.MajorGridStyle.ShowAtWalls = New Nevron.Chart.ChartWallType() {Nevron.Chart.ChartWallType.Back, Nevron.Chart.ChartWallType.Floor}
        scConfigDarkOrange_C9.LabelStyle.TextStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.DarkOrange)
        scConfigDarkOrange_C9.LabelValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")

        ' Axis C10 pairs with series Canal 10 through the shared DarkRed color.
        Dim scConfigDarkRed_C10 As New Nevron.Chart.NLinearScaleConfigurator
        m_AxDarkRed_C10.ScaleConfigurator = scConfigDarkRed_C10
        scConfigDarkRed_C10.RulerStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.DarkRed)
        scConfigDarkRed_C10.RulerStyle.BorderStyle.Color = Color.DarkRed
        scConfigDarkRed_C10.InnerMajorTickStyle.LineStyle.Color = Color.DarkRed
        scConfigDarkRed_C10.OuterMajorTickStyle.LineStyle.Color = Color.DarkRed
        scConfigDarkRed_C10.MajorGridStyle.ShowAtWalls = New Nevron.Chart.ChartWallType() {Nevron.Chart.ChartWallType.Back, Nevron.Chart.ChartWallType.Floor}
        scConfigDarkRed_C10.LabelStyle.TextStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.DarkRed)
        scConfigDarkRed_C10.LabelValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")

        Dim scConfigDarkSalmon_C11 As New Nevron.Chart.NLinearScaleConfigurator
        m_AxDarkSalmon_C11.ScaleConfigurator = scConfigDarkSalmon_C11
        scConfigDarkSalmon_C11.RulerStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.DarkSalmon)
        scConfigDarkSalmon_C11.RulerStyle.BorderStyle.Color = Color.DarkSalmon
        scConfigDarkSalmon_C11.InnerMajorTickStyle.LineStyle.Color = Color.DarkSalmon
        scConfigDarkSalmon_C11.OuterMajorTickStyle.LineStyle.Color = Color.DarkSalmon
        scConfigDarkSalmon_C11.MajorGridStyle.ShowAtWalls = New Nevron.Chart.ChartWallType() {Nevron.Chart.ChartWallType.Back, Nevron.Chart.ChartWallType.Floor}
        scConfigDarkSalmon_C11.LabelStyle.TextStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.DarkSalmon)
        scConfigDarkSalmon_C11.LabelValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")

        Dim scConfigDarkSeaGreen_C12 As New Nevron.Chart.NLinearScaleConfigurator
        m_AxDarkSeaGreen_C12.ScaleConfigurator = scConfigDarkSeaGreen_C12
        scConfigDarkSeaGreen_C12.RulerStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.DarkSeaGreen)
        scConfigDarkSeaGreen_C12.RulerStyle.BorderStyle.Color = Color.DarkSeaGreen
        scConfigDarkSeaGreen_C12.InnerMajorTickStyle.LineStyle.Color = Color.DarkSeaGreen
        scConfigDarkSeaGreen_C12.OuterMajorTickStyle.LineStyle.Color = Color.DarkSeaGreen
        scConfigDarkSeaGreen_C12.MajorGridStyle.ShowAtWalls = New Nevron.Chart.ChartWallType() {Nevron.Chart.ChartWallType.Back, Nevron.Chart.ChartWallType.Floor}
        scConfigDarkSeaGreen_C12.LabelStyle.TextStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.DarkSeaGreen)
        scConfigDarkSeaGreen_C12.LabelValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")

        ' Axis C13 pairs with series Canal 13 through the shared DarkTurquoise color.
        Dim scConfigDarkTurquoise_C13 As New Nevron.Chart.NLinearScaleConfigurator
        m_AxDarkTurquoise_C13.ScaleConfigurator = scConfigDarkTurquoise_C13
        scConfigDarkTurquoise_C13.RulerStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.DarkTurquoise)
        scConfigDarkTurquoise_C13.RulerStyle.BorderStyle.Color = Color.DarkTurquoise
        scConfigDarkTurquoise_C13.InnerMajorTickStyle.LineStyle.Color = Color.DarkTurquoise
        scConfigDarkTurquoise_C13.OuterMajorTickStyle.LineStyle.Color = Color.DarkTurquoise
        scConfigDarkTurquoise_C13.MajorGridStyle.ShowAtWalls = New Nevron.Chart.ChartWallType() {Nevron.Chart.ChartWallType.Back, Nevron.Chart.ChartWallType.Floor}
        scConfigDarkTurquoise_C13.LabelStyle.TextStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.DarkTurquoise)
        scConfigDarkTurquoise_C13.LabelValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")

        Dim scConfigDarkViolet_C14 As New Nevron.Chart.NLinearScaleConfigurator
        m_AxDarkViolet_C14.ScaleConfigurator = scConfigDarkViolet_C14
        scConfigDarkViolet_C14.RulerStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.DarkViolet)
        scConfigDarkViolet_C14.RulerStyle.BorderStyle.Color = Color.DarkViolet
        scConfigDarkViolet_C14.InnerMajorTickStyle.LineStyle.Color = Color.DarkViolet
        scConfigDarkViolet_C14.OuterMajorTickStyle.LineStyle.Color = Color.DarkViolet
        scConfigDarkViolet_C14.MajorGridStyle.ShowAtWalls = New Nevron.Chart.ChartWallType() {Nevron.Chart.ChartWallType.Back, Nevron.Chart.ChartWallType.Floor}
        scConfigDarkViolet_C14.LabelStyle.TextStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.DarkViolet)
        scConfigDarkViolet_C14.LabelValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")

        ' Axis C15 pairs with series Canal 15 through the shared DeepPink color.
        Dim scConfigDeepPink_C15 As New Nevron.Chart.NLinearScaleConfigurator
        m_AxDeepPink_C15.ScaleConfigurator = scConfigDeepPink_C15
        scConfigDeepPink_C15.RulerStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.DeepPink)
        scConfigDeepPink_C15.RulerStyle.BorderStyle.Color = Color.DeepPink
        scConfigDeepPink_C15.InnerMajorTickStyle.LineStyle.Color = Color.DeepPink
        scConfigDeepPink_C15.OuterMajorTickStyle.LineStyle.Color = Color.DeepPink
        scConfigDeepPink_C15.MajorGridStyle.ShowAtWalls = New Nevron.Chart.ChartWallType() {Nevron.Chart.ChartWallType.Back, Nevron.Chart.ChartWallType.Floor}
        scConfigDeepPink_C15.LabelStyle.TextStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.DeepPink)
        scConfigDeepPink_C15.LabelValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")

        ' LightBlue is the C16 color; it is also the last numbered channel axis before TEMP.
        Dim scConfigLightBlue_C16 As New Nevron.Chart.NLinearScaleConfigurator
        m_AxLightBlue_C16.ScaleConfigurator = scConfigLightBlue_C16
        scConfigLightBlue_C16.RulerStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.LightBlue)
        scConfigLightBlue_C16.RulerStyle.BorderStyle.Color = Color.LightBlue
        scConfigLightBlue_C16.InnerMajorTickStyle.LineStyle.Color = Color.LightBlue
        scConfigLightBlue_C16.OuterMajorTickStyle.LineStyle.Color = Color.LightBlue
        scConfigLightBlue_C16.MajorGridStyle.ShowAtWalls = New Nevron.Chart.ChartWallType() {Nevron.Chart.ChartWallType.Back, Nevron.Chart.ChartWallType.Floor}
        scConfigLightBlue_C16.LabelStyle.TextStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.LightBlue)
        scConfigLightBlue_C16.LabelValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")

        ' The TEMP configurator follows the same pattern in magenta, matching the ambient
        ' temperature series.
        Dim scConfigMagenta_TEMP As New Nevron.Chart.NLinearScaleConfigurator
        m_AxMagenta_TEMP.ScaleConfigurator = scConfigMagenta_TEMP
        scConfigMagenta_TEMP.RulerStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.Magenta)
        scConfigMagenta_TEMP.RulerStyle.BorderStyle.Color = Color.Magenta
        scConfigMagenta_TEMP.InnerMajorTickStyle.LineStyle.Color = Color.Magenta
        scConfigMagenta_TEMP.OuterMajorTickStyle.LineStyle.Color = Color.Magenta
        scConfigMagenta_TEMP.MajorGridStyle.ShowAtWalls = New Nevron.Chart.ChartWallType() {Nevron.Chart.ChartWallType.Back, Nevron.Chart.ChartWallType.Floor}
        scConfigMagenta_TEMP.LabelStyle.TextStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.Magenta)
        scConfigMagenta_TEMP.LabelValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")


        ' UpdateAxisAnchors is called only once all seventeen axes exist and each holds its
        ' configurator, so it sees the full set.
        UpdateAxisAnchors()

        ' The refresh comes after all axes, series and configurators are in place, so the first
        ' drawing shows the finished layout.
        chartControl.Refresh() 'update and redraw

        ' take the X axis
        axis = m_Chart.Axis(Nevron.Chart.StandardAxis.PrimaryX)

        ' hook ScrollBar events
        AddHandler axis.ScrollBar.ValueChanged, AddressOf ScrollBar_ValueChanged
        ' Both scrollbar events of the primary X axis go to this form's handlers, which run after
        ' Initialize and can use m_Chart and the series fields set above.
        AddHandler axis.ScrollBar.Reset, AddressOf ScrollBar_Reset

        ' Create the PrintDocument object.
        m_PrintDocument = New System.Drawing.Printing.PrintDocument()

        ' Hook up the PrintPage event.
        AddHandler m_PrintDocument.PrintPage, AddressOf OnPrintPage
        ' hide legend
        chartControl.Legends(0).Visible = False
        ' ReDim with 17 gives indexes 0 to 17; index 0 is never filled, 1 to 16 are the channels
        ' and 17 is the temperature entry.
        ReDim fArrayOfCheckBox(17)
        ReDim fArrayOfTextBox(17)
        ' The unit-label array stops at 16, so there is no unit label for the temperature entry,
        ' and reading index 17 would throw IndexOutOfRangeException.
        ReDim fArrayOfUnitLabel(16)
        ' Index n holds the checkbox for Canal n, matching series NlineCanaln and axis Cn, so a
        ' loop from 1 to 17 can walk the channels in order.
        fArrayOfCheckBox(1) = chkCanal_1
        fArrayOfCheckBox(2) = chkCanal_2
        fArrayOfCheckBox(3) = chkCanal_3
        fArrayOfCheckBox(4) = chkCanal_4
        fArrayOfCheckBox(5) = chkCanal_5
        fArrayOfCheckBox(6) = chkCanal_6
        fArrayOfCheckBox(7) = chkCanal_7
        fArrayOfCheckBox(8) = chkCanal_8
        fArrayOfCheckBox(9) = chkCanal_9
        fArrayOfCheckBox(10) = chkCanal_10
        fArrayOfCheckBox(11) = chkCanal_11
        fArrayOfCheckBox(12) = chkCanal_12
        fArrayOfCheckBox(13) = chkCanal_13
        fArrayOfCheckBox(14) = chkCanal_14
        fArrayOfCheckBox(15) = chkCanal_15
        fArrayOfCheckBox(16) = chkCanal_16
        ' Slot 17 holds the temperature checkbox, pairing with NlineTempAmb and the TEMP axis.
        fArrayOfCheckBox(17) = chkTempAmb


        ' The textbox array uses the same numbering as the checkbox array, so entry n in both
        ' refers to the same channel.
        fArrayOfTextBox(1) = txtCanal_1
        fArrayOfTextBox(2) = txtCanal_2
        fArrayOfTextBox(3) = txtCanal_3
        fArrayOfTextBox(4) = txtCanal_4
        fArrayOfTextBox(5) = txtCanal_5
        fArrayOfTextBox(6) = txtCanal_6
        fArrayOfTextBox(7) = txtCanal_7
        fArrayOfTextBox(8) = txtCanal_8
        fArrayOfTextBox(9) = txtCanal_9
        fArrayOfTextBox(10) = txtCanal_10
        fArrayOfTextBox(11) = txtCanal_11
        fArrayOfTextBox(12) = txtCanal_12
        fArrayOfTextBox(13) = txtCanal_13
        fArrayOfTextBox(14) = txtCanal_14
        fArrayOfTextBox(15) = txtCanal_15
        fArrayOfTextBox(16) = txtCanal_16
        ' The temperature textbox fills slot 17, the same slot as its checkbox.
        fArrayOfTextBox(17) = txtTempAmb

        ' Unit labels follow the same 1-based channel numbering, but only for the sixteen
        ' channels.
        fArrayOfUnitLabel(1) = lblUnit_1
        fArrayOfUnitLabel(2) = lblUnit_2
        fArrayOfUnitLabel(3) = lblUnit_3
        fArrayOfUnitLabel(4) = lblUnit_4
        fArrayOfUnitLabel(5) = lblUnit_5
        fArrayOfUnitLabel(6) = lblUnit_6
        fArrayOfUnitLabel(7) = lblUnit_7
        fArrayOfUnitLabel(8) = lblUnit_8
        fArrayOfUnitLabel(9) = lblUnit_9
        fArrayOfUnitLabel(10) = lblUnit_10
        fArrayOfUnitLabel(11) = lblUnit_11
        fArrayOfUnitLabel(12) = lblUnit_12
        fArrayOfUnitLabel(13) = lblUnit_13
        fArrayOfUnitLabel(14) = lblUnit_14
        fArrayOfUnitLabel(15) = lblUnit_15
        ' lblUnit_16 is the last entry, and slot 0 stays Nothing, like slot 0 of the other two
        ' arrays.
        fArrayOfUnitLabel(16) = lblUnit_16
    End Sub

End Class
