Imports Nevron.Chart
Imports Nevron.GraphicsCore
Imports Nevron.Dom

Partial Public Class frmWUC712_Chart
    Inherits System.Windows.Forms.Form

   ''' <summary>
   ''' Builds the whole trend screen in a fixed order: header, seventeen axes, seventeen series,
   ''' axis styling, scroll handlers, print document, then the control arrays. Each call attaches
   ''' the scroll and print handlers again, so it should run only once per form.
   ''' </summary>
   Public Sub Initialize()

        '--- Set rendering option to GDI
        chartControl.Settings.RenderDevice = RenderDevice.GDI

        '--- Set chart background 
        chartControl.BackgroundStyle.FillStyle = _
            New NGradientFillStyle(GradientStyle.Horizontal, GradientVariant.Variant2, Color.White, Color.FromArgb(234, 234, 244))

        '--- Create header 
        Dim header As NLabel = chartControl.Labels.AddHeader("Trend")

        '--- Configure header text 
        header.TextStyle.TextFormat = TextFormat.XML
        ' The header text is read as XML formatted text, so characters such as < or & in "Trend"
        ' would be taken as markup. Any new header string must be escaped.
        header.TextStyle.FontStyle = New NFontStyle("Palatino Linotype", 14, FontStyle.Italic)
        header.TextStyle.FillStyle = _
            New NGradientFillStyle(Color.SlateGray, Color.DarkSlateBlue)
        header.TextStyle.StringFormatStyle.HorzAlign = Nevron.HorzAlign.Center
        header.TextStyle.ShadowStyle.Type = ShadowType.Solid
        header.TextStyle.ShadowStyle.Color = Color.White

        '--- Set header alignment 
        header.ContentAlignment = ContentAlignment.BottomRight

        '--- Configure header position 
        header.Location = New NPointL( _
            New NLength(2.0, NRelativeUnit.ParentPercentage), _
            New NLength(2.0, NRelativeUnit.ParentPercentage))

        '--- Get the first chart control 
        m_Chart = chartControl.Charts(0)

        '--- Set relative bounds mode to bound the entire chart content 
        m_Chart.BoundsMode = BoundsMode.Stretch

        '--- Configure chart position 
        m_Chart.Location = New NPointL( _
            New NLength(5.0, NRelativeUnit.ParentPercentage), _
            New NLength(15.0, NRelativeUnit.ParentPercentage))

        ' Channel 1 uses the primary Y axis, which stays visible. Every other axis taken or
        ' created below is hidden straight after creation.
        m_AxBrown_C1 = m_Chart.Axis(StandardAxis.PrimaryY)
        m_AxDarkBlue_C2 = m_Chart.Axes.AddCustomAxis(AxisOrientation.Vertical, AxisDockZone.FrontLeft)
        m_AxDarkBlue_C2.Visible = False
        ' All sixteen custom axes are vertical and share the FrontLeft dock zone, so if several
        ' become visible they stack side by side on the left. Their styling below has no effect on
        ' screen while they are hidden.
        m_AxDarkCyan_C3 = m_Chart.Axes.AddCustomAxis(AxisOrientation.Vertical, AxisDockZone.FrontLeft)
        m_AxDarkCyan_C3.Visible = False
        m_AxDarkGoldenrod_C4 = m_Chart.Axes.AddCustomAxis(AxisOrientation.Vertical, AxisDockZone.FrontLeft)
        m_AxDarkGoldenrod_C4.Visible = False
        m_AxDarkGray_C5 = m_Chart.Axes.AddCustomAxis(AxisOrientation.Vertical, AxisDockZone.FrontLeft)
        m_AxDarkGray_C5.Visible = False
        m_AxDarkGreen_C6 = m_Chart.Axes.AddCustomAxis(AxisOrientation.Vertical, AxisDockZone.FrontLeft)
        m_AxDarkGreen_C6.Visible = False
        m_AxDarkKhaki_C7 = m_Chart.Axes.AddCustomAxis(AxisOrientation.Vertical, AxisDockZone.FrontLeft)
        m_AxDarkKhaki_C7.Visible = False
        m_AxDarkMagenta_C8 = m_Chart.Axes.AddCustomAxis(AxisOrientation.Vertical, AxisDockZone.FrontLeft)
        m_AxDarkMagenta_C8.Visible = False
        m_AxDarkOrange_C9 = m_Chart.Axes.AddCustomAxis(AxisOrientation.Vertical, AxisDockZone.FrontLeft)
        m_AxDarkOrange_C9.Visible = False
        m_AxDarkRed_C10 = m_Chart.Axes.AddCustomAxis(AxisOrientation.Vertical, AxisDockZone.FrontLeft)
        m_AxDarkRed_C10.Visible = False
        m_AxDarkSalmon_C11 = m_Chart.Axes.AddCustomAxis(AxisOrientation.Vertical, AxisDockZone.FrontLeft)
        m_AxDarkSalmon_C11.Visible = False
        m_AxDarkSeaGreen_C12 = m_Chart.Axes.AddCustomAxis(AxisOrientation.Vertical, AxisDockZone.FrontLeft)
        m_AxDarkSeaGreen_C12.Visible = False
        m_AxDarkTurquoise_C13 = m_Chart.Axes.AddCustomAxis(AxisOrientation.Vertical, AxisDockZone.FrontLeft)
        m_AxDarkTurquoise_C13.Visible = False
        m_AxDarkViolet_C14 = m_Chart.Axes.AddCustomAxis(AxisOrientation.Vertical, AxisDockZone.FrontLeft)
        m_AxDarkViolet_C14.Visible = False
        m_AxDeepPink_C15 = m_Chart.Axes.AddCustomAxis(AxisOrientation.Vertical, AxisDockZone.FrontLeft)
        m_AxDeepPink_C15.Visible = False
        m_AxLightBlue_C16 = m_Chart.Axes.AddCustomAxis(AxisOrientation.Vertical, AxisDockZone.FrontLeft)
        m_AxLightBlue_C16.Visible = False
        m_AxMagenta_TEMP = m_Chart.Axes.AddCustomAxis(AxisOrientation.Vertical, AxisDockZone.FrontLeft)
        m_AxMagenta_TEMP.Visible = False


        NlineCanal1 = CreateLineSeries(Color.Brown, Color.Brown)
        ' Like every series below, this one is scaled on the primary Y axis. All curves share that
        ' axis range until another axis is assigned to them.
        NlineCanal1.DisplayOnAxis(StandardAxis.PrimaryY, True)
        NlineCanal1.Name = "Canal 1"
        ' Only Canal 1 gets a label formatter here. "#0.##" keeps at least one integer digit and
        ' at most two decimals: 3.14159 shows as 3.14, 0.5 as 0.5, and 12 as 12.
        NlineCanal1.Labels.ValueFormatter = New NNumericValueFormatter("#0.##")

        NlineCanal2 = CreateLineSeries(Color.DarkBlue, Color.DarkBlue)
        NlineCanal2.DisplayOnAxis(StandardAxis.PrimaryY, True)
        NlineCanal2.Name = "Canal 2"

        NlineCanal3 = CreateLineSeries(Color.DarkCyan, Color.DarkCyan)
        NlineCanal3.DisplayOnAxis(StandardAxis.PrimaryY, True)
        NlineCanal3.Name = "Canal 3"

        NlineCanal4 = CreateLineSeries(Color.DarkGoldenrod, Color.DarkGoldenrod)
        NlineCanal4.DisplayOnAxis(StandardAxis.PrimaryY, True)
        NlineCanal4.Name = "Canal 4"

        NlineCanal5 = CreateLineSeries(Color.DarkGray, Color.DarkGray)
        NlineCanal5.DisplayOnAxis(StandardAxis.PrimaryY, True)
        NlineCanal5.Name = "Canal 5"

        NlineCanal6 = CreateLineSeries(Color.DarkGreen, Color.DarkGreen)
        NlineCanal6.DisplayOnAxis(StandardAxis.PrimaryY, True)
        NlineCanal6.Name = "Canal 6"

        NlineCanal7 = CreateLineSeries(Color.DarkKhaki, Color.DarkKhaki)
        NlineCanal7.DisplayOnAxis(StandardAxis.PrimaryY, True)
        NlineCanal7.Name = "Canal 7"

        NlineCanal8 = CreateLineSeries(Color.DarkMagenta, Color.DarkMagenta)
        NlineCanal8.DisplayOnAxis(StandardAxis.PrimaryY, True)
        NlineCanal8.Name = "Canal 8"

        NlineCanal9 = CreateLineSeries(Color.DarkOrange, Color.DarkOrange)
        NlineCanal9.DisplayOnAxis(StandardAxis.PrimaryY, True)
        NlineCanal9.Name = "Canal 9"

        NlineCanal10 = CreateLineSeries(Color.DarkRed, Color.DarkRed)
        NlineCanal10.DisplayOnAxis(StandardAxis.PrimaryY, True)
        NlineCanal10.Name = "Canal 10"

        NlineCanal11 = CreateLineSeries(Color.DarkSalmon, Color.DarkSalmon)
        NlineCanal11.DisplayOnAxis(StandardAxis.PrimaryY, True)
        NlineCanal11.Name = "Canal 11"

        NlineCanal12 = CreateLineSeries(Color.DarkSeaGreen, Color.DarkSeaGreen)
        NlineCanal12.DisplayOnAxis(StandardAxis.PrimaryY, True)
        NlineCanal12.Name = "Canal 12"

        NlineCanal13 = CreateLineSeries(Color.DarkTurquoise, Color.DarkTurquoise)
        NlineCanal13.DisplayOnAxis(StandardAxis.PrimaryY, True)
        NlineCanal13.Name = "Canal 13"

        NlineCanal14 = CreateLineSeries(Color.DarkViolet, Color.DarkViolet)
        NlineCanal14.DisplayOnAxis(StandardAxis.PrimaryY, True)
        NlineCanal14.Name = "Canal 14"

        NlineCanal15 = CreateLineSeries(Color.DeepPink, Color.DeepPink)
        NlineCanal15.DisplayOnAxis(StandardAxis.PrimaryY, True)
        NlineCanal15.Name = "Canal 15"

        NlineCanal16 = CreateLineSeries(Color.LightBlue, Color.LightBlue)
        NlineCanal16.DisplayOnAxis(StandardAxis.PrimaryY, True)
        NlineCanal16.Name = "Canal 16"

        ' The ambient temperature is the seventeenth curve. It is named "Temp Amb" but its name
        ' never reaches the screen once the legend is hidden below.
        NlineTempAmb = CreateLineSeries(Color.Magenta, Color.Magenta)
        NlineTempAmb.DisplayOnAxis(StandardAxis.PrimaryY, True)
        NlineTempAmb.Name = "Temp Amb"

        '--- Configure brown axis appearance and labels logic 
        Dim scaleConfig As New NLinearScaleConfigurator()

        ' This configurator belongs to the primary Y axis that every series is plotted against.
        ' Only this axis gets MajorTickMode.AutoMaxCount, so its tick spacing follows the data
        ' range.
        m_AxBrown_C1.ScaleConfigurator = scaleConfig

        '--- Configure ruler style 
        scaleConfig.RulerStyle.FillStyle = New NColorFillStyle(Color.Brown)
        scaleConfig.RulerStyle.BorderStyle.Color = Color.Brown

        '--- Configure tick styles 
        scaleConfig.InnerMajorTickStyle.LineStyle.Color = Color.Brown
        scaleConfig.OuterMajorTickStyle.LineStyle.Color = Color.Brown
        '--- Configure grid line style 
        scaleConfig.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Floor, ChartWallType.Back}

        '--- Configure label style 
        scaleConfig.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.Brown)

        '--- Configure labels to show as numbers 
        scaleConfig.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        '--- Configure the axis major tick marks to be computed automatically
        scaleConfig.MajorTickMode = MajorTickMode.AutoMaxCount

        '--- Configure dark blue axis appearance and labels logic 
        scaleConfig = New NLinearScaleConfigurator()

        ' m_AxDarkBlue_C2 holds a custom vertical value axis. Its configurator
        ' sets no ShowAtWalls, so it adds no grid line of its own to the floor or back wall.
        m_AxDarkBlue_C2.ScaleConfigurator = scaleConfig

        '--- Configure ruler style 
        scaleConfig.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkBlue)
        scaleConfig.RulerStyle.BorderStyle.Color = Color.DarkBlue

        '--- Configure tick styles 
        scaleConfig.InnerMajorTickStyle.LineStyle.Color = Color.DarkBlue
        scaleConfig.OuterMajorTickStyle.LineStyle.Color = Color.DarkBlue


        '--- Configure label style 
        scaleConfig.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkBlue)

        '--- Configure labels to show as numbers 
        scaleConfig.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        '--- Configure Dark Cyan axis appearance and labels logic 
        scaleConfig = New NLinearScaleConfigurator()

        ' From here on, every axis gets a new NLinearScaleConfigurator instance. The scaleConfig
        ' variable is only reused as a handle, so styling one axis leaves the earlier ones
        ' unchanged.
        m_AxDarkCyan_C3.ScaleConfigurator = scaleConfig

        '--- Configure ruler style 
        scaleConfig.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkCyan)
        scaleConfig.RulerStyle.BorderStyle.Color = Color.DarkCyan

        '--- Configure tick styles 
        scaleConfig.InnerMajorTickStyle.LineStyle.Color = Color.DarkCyan
        scaleConfig.OuterMajorTickStyle.LineStyle.Color = Color.DarkCyan

        '--- Configure label style 
        scaleConfig.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkCyan)

        '--- Configure labels to show as numbers 
        scaleConfig.LabelValueFormatter = New NNumericValueFormatter("#0.##")


        '--- Configure Dark Goldenrod axis appearance and labels logic 
        scaleConfig = New NLinearScaleConfigurator()

        ' The same block pattern repeats for each remaining axis: ruler, ticks, walls, labels,
        ' formatter. The colour in each block matches the series colour given to CreateLineSeries
        ' above.
        m_AxDarkGoldenrod_C4.ScaleConfigurator = scaleConfig

        '--- Configure ruler style 
        scaleConfig.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkGoldenrod)
        scaleConfig.RulerStyle.BorderStyle.Color = Color.DarkGoldenrod

        '--- Configure tick styles 
        scaleConfig.InnerMajorTickStyle.LineStyle.Color = Color.DarkGoldenrod
        scaleConfig.OuterMajorTickStyle.LineStyle.Color = Color.DarkGoldenrod

        '--- Configure grid line style 
        scaleConfig.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Floor, ChartWallType.Back}

        '--- Configure label style 
        scaleConfig.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkGoldenrod)

        '--- Configure labels to show as numbers 
        scaleConfig.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        '--- Configure axis appearance and labels logic 
        scaleConfig = New NLinearScaleConfigurator()

        m_AxDarkGray_C5.ScaleConfigurator = scaleConfig

        '--- Configure ruler style 
        scaleConfig.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkGray)
        scaleConfig.RulerStyle.BorderStyle.Color = Color.DarkGray

        '--- Configure tick styles 
        scaleConfig.InnerMajorTickStyle.LineStyle.Color = Color.DarkGray
        scaleConfig.OuterMajorTickStyle.LineStyle.Color = Color.DarkGray

        '--- Configure grid line style 
        scaleConfig.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Floor, ChartWallType.Back}

        '--- Configure label style 
        scaleConfig.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkGray)

        '--- Configure labels to show as numbers 
        scaleConfig.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        '--- Configure Dark Green axis appearance and labels logic 
        scaleConfig = New NLinearScaleConfigurator()

        m_AxDarkGreen_C6.ScaleConfigurator = scaleConfig

        '--- Configure ruler style 
        scaleConfig.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkGreen)
        scaleConfig.RulerStyle.BorderStyle.Color = Color.DarkGreen

        '--- Configure tick styles 
        scaleConfig.InnerMajorTickStyle.LineStyle.Color = Color.DarkGreen
        scaleConfig.OuterMajorTickStyle.LineStyle.Color = Color.DarkGreen

        '--- Configure grid line style 
        scaleConfig.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Floor, ChartWallType.Back}

        '--- Configure label style 
        scaleConfig.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkGreen)

        '--- Configure labels to show as numbers 
        scaleConfig.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        '--- Configure Dark Khaki D7 axis appearance and labels logic 
        scaleConfig = New NLinearScaleConfigurator()

        m_AxDarkKhaki_C7.ScaleConfigurator = scaleConfig

        '--- Configure ruler style 
        scaleConfig.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkKhaki)
        scaleConfig.RulerStyle.BorderStyle.Color = Color.DarkKhaki

        '--- Configure tick styles 
        scaleConfig.InnerMajorTickStyle.LineStyle.Color = Color.DarkKhaki
        scaleConfig.OuterMajorTickStyle.LineStyle.Color = Color.DarkKhaki

        '--- Configure grid line style 
        scaleConfig.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Floor, ChartWallType.Back}

        '--- Configure label style 
        scaleConfig.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkKhaki)

        '--- Configure labels to show as numbers 
        scaleConfig.LabelValueFormatter = New NNumericValueFormatter("#0.##")


        '--- Configure Dark Magenta axis appearance and labels logic 
        scaleConfig = New NLinearScaleConfigurator()

        m_AxDarkMagenta_C8.ScaleConfigurator = scaleConfig

        '--- Configure ruler style 
        scaleConfig.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkMagenta)
        scaleConfig.RulerStyle.BorderStyle.Color = Color.DarkMagenta

        '--- Configure tick styles 
        scaleConfig.InnerMajorTickStyle.LineStyle.Color = Color.DarkMagenta
        scaleConfig.OuterMajorTickStyle.LineStyle.Color = Color.DarkMagenta

        '--- Configure grid line style 
        scaleConfig.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Floor, ChartWallType.Back}

        '--- Configure label style 
        scaleConfig.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkMagenta)

        '--- Configure labels to show as numbers 
        scaleConfig.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        '--- Configure Dark Orange axis appearance and labels logic 
        scaleConfig = New NLinearScaleConfigurator()

        m_AxDarkOrange_C9.ScaleConfigurator = scaleConfig

        '--- Configure ruler style 
        scaleConfig.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkOrange)
        scaleConfig.RulerStyle.BorderStyle.Color = Color.DarkOrange

        '--- Configure tick styles 
        scaleConfig.InnerMajorTickStyle.LineStyle.Color = Color.DarkOrange
        scaleConfig.OuterMajorTickStyle.LineStyle.Color = Color.DarkOrange

        '--- Configure grid line style 
        scaleConfig.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Floor, ChartWallType.Back}

        '--- Configure label style 
        scaleConfig.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkOrange)

        '--- Configure labels to show as numbers 
        scaleConfig.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        '--- Configure Dark Red axis appearance and labels logic 
        scaleConfig = New NLinearScaleConfigurator()

        m_AxDarkRed_C10.ScaleConfigurator = scaleConfig

        '--- Configure ruler style 
        scaleConfig.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkRed)
        scaleConfig.RulerStyle.BorderStyle.Color = Color.DarkRed

        '--- Configure tick styles 
        scaleConfig.InnerMajorTickStyle.LineStyle.Color = Color.DarkRed
        scaleConfig.OuterMajorTickStyle.LineStyle.Color = Color.DarkRed

        '--- Configure grid line style 
        scaleConfig.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Floor, ChartWallType.Back}

        '--- Configure label style 
        scaleConfig.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkRed)

        '--- Configure labels to show as numbers 
        scaleConfig.LabelValueFormatter = New NNumericValueFormatter("#0.##")


        '--- Configure Dark Salmon D11 axis appearance and labels logic 
        scaleConfig = New NLinearScaleConfigurator()

        m_AxDarkSalmon_C11.ScaleConfigurator = scaleConfig

        '--- Configure ruler style 
        scaleConfig.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkSalmon)
        scaleConfig.RulerStyle.BorderStyle.Color = Color.DarkSalmon

        '--- Configure tick styles 
        scaleConfig.InnerMajorTickStyle.LineStyle.Color = Color.DarkSalmon
        scaleConfig.OuterMajorTickStyle.LineStyle.Color = Color.DarkSalmon

        '--- Configure grid line style 
        scaleConfig.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Floor, ChartWallType.Back}

        '--- Configure label style 
        scaleConfig.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkSalmon)

        '--- Configure labels to show as numbers 
        scaleConfig.LabelValueFormatter = New NNumericValueFormatter("#0.##")


        '--- Configure Dark Sea Green axis appearance and labels logic 
        scaleConfig = New NLinearScaleConfigurator()

        m_AxDarkSeaGreen_C12.ScaleConfigurator = scaleConfig

        '--- Configure ruler style 
        scaleConfig.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkSeaGreen)
        scaleConfig.RulerStyle.BorderStyle.Color = Color.DarkSeaGreen

        '--- Configure tick styles 
        scaleConfig.InnerMajorTickStyle.LineStyle.Color = Color.DarkSeaGreen
        scaleConfig.OuterMajorTickStyle.LineStyle.Color = Color.DarkSeaGreen

        '--- Configure grid line style 
        scaleConfig.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Floor, ChartWallType.Back}

        '--- Configure label style 
        scaleConfig.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkSeaGreen)

        '--- Configure labels to show as numbers 
        scaleConfig.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        '--- Configure Dark Turquoise D13 axis appearance and labels logic 
        scaleConfig = New NLinearScaleConfigurator()

        m_AxDarkTurquoise_C13.ScaleConfigurator = scaleConfig

        '--- Configure ruler style 
        scaleConfig.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkTurquoise)
        scaleConfig.RulerStyle.BorderStyle.Color = Color.DarkTurquoise

        '--- Configure tick styles 
        scaleConfig.InnerMajorTickStyle.LineStyle.Color = Color.DarkTurquoise
        scaleConfig.OuterMajorTickStyle.LineStyle.Color = Color.DarkTurquoise

        '--- Configure grid line style 
        scaleConfig.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Floor, ChartWallType.Back}

        '--- Configure label style 
        scaleConfig.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkTurquoise)

        '--- Configure labels to show as numbers 
        scaleConfig.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        '--- Configure Dark Violet D14 axis appearance and labels logic 
        scaleConfig = New NLinearScaleConfigurator()

        m_AxDarkViolet_C14.ScaleConfigurator = scaleConfig

        '--- Configure ruler style 
        scaleConfig.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkViolet)
        scaleConfig.RulerStyle.BorderStyle.Color = Color.DarkViolet

        '--- Configure tick styles 
        scaleConfig.InnerMajorTickStyle.LineStyle.Color = Color.DarkViolet
        scaleConfig.OuterMajorTickStyle.LineStyle.Color = Color.DarkViolet

        '--- Configure grid line style 
        scaleConfig.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Floor, ChartWallType.Back}

        '--- Configure label style 
        scaleConfig.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkViolet)

        '--- Configure labels to show as numbers 
        scaleConfig.LabelValueFormatter = New NNumericValueFormatter("#0.##")


        '--- Configure Deep Pink D15 axis appearance and labels logic 
        scaleConfig = New NLinearScaleConfigurator()

        m_AxDeepPink_C15.ScaleConfigurator = scaleConfig

        '--- Configure ruler style 
        scaleConfig.RulerStyle.FillStyle = New NColorFillStyle(Color.DeepPink)
        scaleConfig.RulerStyle.BorderStyle.Color = Color.DeepPink

        '--- Configure tick styles 
        scaleConfig.InnerMajorTickStyle.LineStyle.Color = Color.DeepPink
        scaleConfig.OuterMajorTickStyle.LineStyle.Color = Color.DeepPink

        '--- Configure grid line style 
        scaleConfig.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Floor, ChartWallType.Back}

        '--- Configure label style 
        scaleConfig.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DeepPink)

        '--- Configure labels to show as numbers 
        scaleConfig.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        '--- Configure Light Blue  axis appearance and labels logic 
        scaleConfig = New NLinearScaleConfigurator()

        m_AxLightBlue_C16.ScaleConfigurator = scaleConfig

        '--- Configure ruler style 
        scaleConfig.RulerStyle.FillStyle = New NColorFillStyle(Color.LightBlue)
        scaleConfig.RulerStyle.BorderStyle.Color = Color.LightBlue

        '--- Configure tick styles 
        scaleConfig.InnerMajorTickStyle.LineStyle.Color = Color.LightBlue
        scaleConfig.OuterMajorTickStyle.LineStyle.Color = Color.LightBlue

        '--- Configure grid line style 
        scaleConfig.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Floor, ChartWallType.Back}

        '--- Configure label style 
        scaleConfig.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.LightBlue)

        '--- Configure labels to show as numbers 
        scaleConfig.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        '--- Configure MAGENTA  axis appearance and labels logic 
        scaleConfig = New NLinearScaleConfigurator()

        ' The ambient temperature axis uses Magenta throughout, the same colour as NlineTempAmb.
        ' This keeps the curve and its scale visually paired.
        m_AxMagenta_TEMP.ScaleConfigurator = scaleConfig

        '--- Configure ruler style 
        scaleConfig.RulerStyle.FillStyle = New NColorFillStyle(Color.Magenta)
        scaleConfig.RulerStyle.BorderStyle.Color = Color.Magenta

        '--- Configure tick styles 
        scaleConfig.InnerMajorTickStyle.LineStyle.Color = Color.Magenta
        scaleConfig.OuterMajorTickStyle.LineStyle.Color = Color.Magenta

        '--- Configure grid line style 
        scaleConfig.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Floor, ChartWallType.Back}

        '--- Configure label style 
        scaleConfig.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.Magenta)

        '--- Configure labels to show as numbers 
        scaleConfig.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        ' Runs only after every axis exists and has its configurator, and before Refresh. This way
        ' the first repaint uses the final axis layout.
        UpdateAxisAnchors()

        '--- Update the chart control 
        chartControl.Refresh()

        '---- Access the axis scrollbar 
        axis = m_Chart.Axis(StandardAxis.SecondaryY)

        '--- Add event handlers to respond changes in scrollbar value 
        AddHandler axis.ScrollBar.ValueChanged, AddressOf ScrollBar_ValueChanged
        ' Both scroll handlers hang on the scrollbar of the secondary Y axis, not on any of the
        ' seventeen axes set up above. Reset is handled separately from ValueChanged.
        AddHandler axis.ScrollBar.Reset, AddressOf ScrollBar_Reset

        ' A single PrintDocument is kept for the form. PrintPage fires once per page, and further
        ' pages print only if OnPrintPage sets HasMorePages.
        m_PrintDocument = New System.Drawing.Printing.PrintDocument
        AddHandler m_PrintDocument.PrintPage, AddressOf Me.OnPrintPage


        '----- To Remove Series Names ( Canal 1 )
        Dim d As NLegend
        ' Legends(0) assumes the chart control has at least one legend. Hiding it removes the
        ' series names from view, while each curve stays identified by its colour and the matching
        ' checkbox.
        d = chartControl.Legends(0)

        '--- Set Visibility to Legend to False
        d.Visible = False

        Dim i As Integer = 0
        '----- Initialization of Fields Array
        fArrayOfCheckBox = New CheckBox(17) {}
        ' Visual Basic array bounds are upper indices, so (17) gives eighteen slots, 0 to 17. Slot
        ' 0 stays Nothing, so index n matches channel n, and index 17 is the ambient temperature.
        fArrayOfTextBox = New TextBox(17) {}
        ' (16) gives slots 0 to 16, so there is no unit label slot for ambient temperature.
        ' Reading index 17 here throws IndexOutOfRangeException, unlike the checkbox and text box
        ' arrays.
        fArrayOfUnitLabel = New Label(16) {}
        '-----
        fArrayOfCheckBox(1) = chkCanal_1
        ' Slot numbers follow the channel number in the control names, and code indexing these
        ' arrays relies on that. Reordering any line breaks the match between a checkbox and its
        ' curve.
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
        ' Index 17 pairs chkTempAmb with NlineTempAmb and m_AxMagenta_TEMP. Any loop over channels
        ' must run from 1 to 17 for these arrays but stop at 16 for the unit labels.
        fArrayOfCheckBox(17) = chkTempAmb

        '-----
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
        ' Same ordering as the checkbox array, so a checkbox and its value box always share an
        ' index.
        fArrayOfTextBox(17) = txtTempAmb
        '-----

        '----- Initialization Label with Measurement Unit 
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
        fArrayOfUnitLabel(16) = lblUnit_16
   End Sub


End Class
