' Builds the trend chart on this form and maps the form's per-channel controls into arrays. Each
' of the sixteen channels and the ambient temperature gets a line series and an axis whose ruler,
' ticks and labels share one color. After the axes are styled, the code wires the secondary Y axis
' scroll bar and printing to their handlers. The check boxes, text boxes and unit labels are then
' gathered into arrays indexed by channel number. Initialize must run before any code reads the
' m_Ax* axis fields, the Nline* series fields, axis, m_PrintDocument or the three control arrays,
' because this is where they are filled.
Imports Nevron
Imports Nevron.Chart
Imports Nevron.GraphicsCore
Imports Nevron.Dom
Imports System.Math

Partial Public Class frmWUC711_Chart
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the whole chart setup in one pass, and the order matters because later steps use
    ''' objects made by earlier ones: m_Chart must be fetched before axes are added to it, every
    ''' axis must exist before its scale configurator is set, and all seventeen axes must be styled
    ''' before UpdateAxisAnchors and Refresh run.
    ''' </summary>
    Sub Initialize()

        ' Selects GDI as the control's render device; every style set below is drawn through it.
        chartControl.Settings.RenderDevice = RenderDevice.GDI

        ' The control background fades horizontally from white to a pale bluish gray (234, 234,
        ' 244).
        chartControl.BackgroundStyle.FillStyle = New NGradientFillStyle(GradientStyle.Horizontal, _
			GradientVariant.Variant2, _
			Color.White, _
			Color.FromArgb(234, 234, 244))
        ' add a header label
        With chartControl.Labels.AddHeader("Trend")
            ' The header text is read as XML-formatted text, so any markup placed in the label
            ' string would be interpreted rather than shown; the plain word "Trend" renders as it
            ' stands.
            .TextStyle.TextFormat = TextFormat.XML
            ' set its font
            .TextStyle.FontStyle = New NFontStyle("Palatino Linotype", 14, Drawing.FontStyle.Italic)
            ' set its fill style
            .TextStyle.FillStyle = New NGradientFillStyle(Color.SlateGray, Color.DarkSlateBlue)
            ' center the text
            .TextStyle.StringFormatStyle.HorzAlign = HorzAlign.Center
            ' add a shadow
            .TextStyle.ShadowStyle.Type = ShadowType.Solid
            ' A solid white shadow sits behind the slate-to-dark-slate-blue gradient text, so the
            ' header keeps an edge against the near-white background.
            .TextStyle.ShadowStyle.Color = Color.White
            ' set the label position
            .ContentAlignment = ContentAlignment.BottomRight
            ' set its position
            .Location = New NPointL(New NLength(2, NRelativeUnit.ParentPercentage), New NLength(2, NRelativeUnit.ParentPercentage))
        End With
        ' get the first chart
        m_Chart = chartControl.Charts(0)
        ' set the bounds mode
        m_Chart.BoundsMode = BoundsMode.Stretch
        'set its position below the header
        m_Chart.Location = New NPointL(New NLength(5, NRelativeUnit.ParentPercentage), New NLength(15, NRelativeUnit.ParentPercentage))

        ' get the axis
        m_AxBrown_C1 = m_Chart.Axis(StandardAxis.PrimaryY)
        ' Channel 2 gets a vertical custom axis of its own, hidden like the others.
        m_AxDarkBlue_C2 = m_Chart.Axes.AddCustomAxis(AxisOrientation.Vertical, AxisDockZone.FrontLeft)
        m_AxDarkBlue_C2.Visible = False
        ' Channels 3 to 16 and the temperature get horizontal custom axes docked in the
        ' front-bottom zone, unlike channel 2's vertical one; each is hidden as soon as it is
        ' created.
        m_AxDarkCyan_C3 = m_Chart.Axes.AddCustomAxis(AxisOrientation.Horizontal, AxisDockZone.FrontBottom)
        m_AxDarkCyan_C3.Visible = False
        m_AxDarkGoldenrod_C4 = m_Chart.Axes.AddCustomAxis(AxisOrientation.Horizontal, AxisDockZone.FrontBottom)
        m_AxDarkGoldenrod_C4.Visible = False
        m_AxDarkGray_C5 = m_Chart.Axes.AddCustomAxis(AxisOrientation.Horizontal, AxisDockZone.FrontBottom)
        m_AxDarkGray_C5.Visible = False
        m_AxDarkGreen_C6 = m_Chart.Axes.AddCustomAxis(AxisOrientation.Horizontal, AxisDockZone.FrontBottom)
        m_AxDarkGreen_C6.Visible = False
        m_AxDarkKhaki_C7 = m_Chart.Axes.AddCustomAxis(AxisOrientation.Horizontal, AxisDockZone.FrontBottom)
        m_AxDarkKhaki_C7.Visible = False
        m_AxDarkMagenta_C8 = m_Chart.Axes.AddCustomAxis(AxisOrientation.Horizontal, AxisDockZone.FrontBottom)
        m_AxDarkMagenta_C8.Visible = False
        m_AxDarkOrange_C9 = m_Chart.Axes.AddCustomAxis(AxisOrientation.Horizontal, AxisDockZone.FrontBottom)
        m_AxDarkOrange_C9.Visible = False
        m_AxDarkRed_C10 = m_Chart.Axes.AddCustomAxis(AxisOrientation.Horizontal, AxisDockZone.FrontBottom)
        m_AxDarkRed_C10.Visible = False
        m_AxDarkSalmon_C11 = m_Chart.Axes.AddCustomAxis(AxisOrientation.Horizontal, AxisDockZone.FrontBottom)
        m_AxDarkSalmon_C11.Visible = False
        m_AxDarkSeaGreen_C12 = m_Chart.Axes.AddCustomAxis(AxisOrientation.Horizontal, AxisDockZone.FrontBottom)
        m_AxDarkSeaGreen_C12.Visible = False
        m_AxDarkTurquoise_C13 = m_Chart.Axes.AddCustomAxis(AxisOrientation.Horizontal, AxisDockZone.FrontBottom)
        m_AxDarkTurquoise_C13.Visible = False
        m_AxDarkViolet_C14 = m_Chart.Axes.AddCustomAxis(AxisOrientation.Horizontal, AxisDockZone.FrontBottom)
        m_AxDarkViolet_C14.Visible = False
        m_AxDeepPink_C15 = m_Chart.Axes.AddCustomAxis(AxisOrientation.Horizontal, AxisDockZone.FrontBottom)
        m_AxDeepPink_C15.Visible = False
        m_AxLightBlue_C16 = m_Chart.Axes.AddCustomAxis(AxisOrientation.Horizontal, AxisDockZone.FrontBottom)
        m_AxLightBlue_C16.Visible = False
        ' This seventeenth custom axis belongs to the ambient temperature and is styled in magenta
        ' further down, matching NlineTempAmb.
        m_AxMagenta_TEMP = m_Chart.Axes.AddCustomAxis(AxisOrientation.Horizontal, AxisDockZone.FrontBottom)
        m_AxMagenta_TEMP.Visible = False

        ' create the line series
        NlineCanal1 = CreateLineSeries(Color.Brown, Color.Brown)
        ' Every series, this one included, is bound to the primary Y axis, so all seventeen lines
        ' are plotted against the brown channel 1 scale configured below.
        NlineCanal1.DisplayOnAxis(StandardAxis.PrimaryY, True)
        NlineCanal1.Name = "Canal 1"
        'set the label formatter
        NlineCanal1.Labels.ValueFormatter = New NNumericValueFormatter("#0.##")

        ' create the line series
        NlineCanal2 = CreateLineSeries(Color.DarkBlue, Color.DarkBlue)
        ' Only Canal 1 was given a label value formatter; this and the remaining series keep
        ' whatever label formatting CreateLineSeries or the series default provides.
        NlineCanal2.DisplayOnAxis(StandardAxis.PrimaryY, True)
        NlineCanal2.Name = "Canal 2"

        ' create the line series
        NlineCanal3 = CreateLineSeries(Color.DarkCyan, Color.DarkCyan)
        NlineCanal3.DisplayOnAxis(StandardAxis.PrimaryY, True)
        NlineCanal3.Name = "Canal 3"

        ' create the line series
        NlineCanal4 = CreateLineSeries(Color.DarkGoldenrod, Color.DarkGoldenrod)
        NlineCanal4.DisplayOnAxis(StandardAxis.PrimaryY, True)
        NlineCanal4.Name = "Canal 4"

        ' create the line series
        NlineCanal5 = CreateLineSeries(Color.DarkGray, Color.DarkGray)
        NlineCanal5.DisplayOnAxis(StandardAxis.PrimaryY, True)
        NlineCanal5.Name = "Canal 5"

        ' create the line series
        NlineCanal6 = CreateLineSeries(Color.DarkGreen, Color.DarkGreen)
        NlineCanal6.DisplayOnAxis(StandardAxis.PrimaryY, True)
        NlineCanal6.Name = "Canal 6"

        ' create the line series
        NlineCanal7 = CreateLineSeries(Color.DarkKhaki, Color.DarkKhaki)
        NlineCanal7.DisplayOnAxis(StandardAxis.PrimaryY, True)
        NlineCanal7.Name = "Canal 7"

        ' create the line series
        NlineCanal8 = CreateLineSeries(Color.DarkMagenta, Color.DarkMagenta)
        NlineCanal8.DisplayOnAxis(StandardAxis.PrimaryY, True)
        NlineCanal8.Name = "Canal 8"

        ' create the line series
        NlineCanal9 = CreateLineSeries(Color.DarkOrange, Color.DarkOrange)
        NlineCanal9.DisplayOnAxis(StandardAxis.PrimaryY, True)
        NlineCanal9.Name = "Canal 9"

        ' create the line series
        NlineCanal10 = CreateLineSeries(Color.DarkRed, Color.DarkRed)
        NlineCanal10.DisplayOnAxis(StandardAxis.PrimaryY, True)
        NlineCanal10.Name = "Canal 10"

        ' create the line series
        NlineCanal11 = CreateLineSeries(Color.DarkSalmon, Color.DarkSalmon)
        NlineCanal11.DisplayOnAxis(StandardAxis.PrimaryY, True)
        NlineCanal11.Name = "Canal 11"

        ' create the line series
        NlineCanal12 = CreateLineSeries(Color.DarkSeaGreen, Color.DarkSeaGreen)
        NlineCanal12.DisplayOnAxis(StandardAxis.PrimaryY, True)
        NlineCanal12.Name = "Canal 12"

        ' create the line series
        NlineCanal13 = CreateLineSeries(Color.DarkTurquoise, Color.DarkTurquoise)
        NlineCanal13.DisplayOnAxis(StandardAxis.PrimaryY, True)
        NlineCanal13.Name = "Canal 13"

        ' create the line series
        NlineCanal14 = CreateLineSeries(Color.DarkViolet, Color.DarkViolet)
        NlineCanal14.DisplayOnAxis(StandardAxis.PrimaryY, True)
        NlineCanal14.Name = "Canal 14"

        ' create the line series
        NlineCanal15 = CreateLineSeries(Color.DeepPink, Color.DeepPink)
        NlineCanal15.DisplayOnAxis(StandardAxis.PrimaryY, True)
        NlineCanal15.Name = "Canal 15"

        ' create the line series
        NlineCanal16 = CreateLineSeries(Color.LightBlue, Color.LightBlue)
        NlineCanal16.DisplayOnAxis(StandardAxis.PrimaryY, True)
        NlineCanal16.Name = "Canal 16"

        ' create the line series
        NlineTempAmb = CreateLineSeries(Color.Magenta, Color.Magenta)
        ' The ambient temperature series follows the same pattern as the channels, in magenta; its
        ' name "Temp Amb" distinguishes it from the numbered "Canal" series.
        NlineTempAmb.DisplayOnAxis(StandardAxis.PrimaryY, True)
        NlineTempAmb.Name = "Temp Amb"

        ' Each axis gets a linear scale whose ruler fill, ruler border, inner and outer major
        ' ticks and label text all use the color of its matching series. Labels use "#0.##", which
        ' keeps at least one integer digit and at most two decimals: 0.126 shows as "0.13", 7.5 as
        ' "7.5" and 3 as "3".
        Dim scaleConfigurator As NLinearScaleConfigurator = New NLinearScaleConfigurator()
        ' The configurator is attached to the axis first and its styles are set afterwards through
        ' the same variable, so the property settings that follow are made on the object the axis
        ' already holds.
        m_AxBrown_C1.ScaleConfigurator = scaleConfigurator
        scaleConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.Brown)
        scaleConfigurator.RulerStyle.BorderStyle.Color = Color.Brown
        scaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.Brown
        scaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.Brown
        ' Major grid lines are drawn on the back and left chart walls for this scale.
        scaleConfigurator.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Back, ChartWallType.Left}
        scaleConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.Brown)
        scaleConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")
        ' Only the primary Y scale sets AutoMaxCount as its major tick mode; the other sixteen
        ' configurators keep their default tick mode.
        scaleConfigurator.MajorTickMode = MajorTickMode.AutoMaxCount

        ' The variable is pointed at a New configurator before each axis, so every axis ends up
        ' with its own instance rather than sharing one.
        scaleConfigurator = New NLinearScaleConfigurator()
        m_AxDarkBlue_C2.ScaleConfigurator = scaleConfigurator
        scaleConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkBlue)
        scaleConfigurator.RulerStyle.BorderStyle.Color = Color.DarkBlue
        scaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.DarkBlue
        scaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.DarkBlue
        scaleConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkBlue)
        scaleConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")
        ' The channel 2 block above and this channel 3 block do not set
        ' MajorGridStyle.ShowAtWalls, so these two scales keep the configurator's default grid
        ' walls, while every other block sets back and left.
        scaleConfigurator = New NLinearScaleConfigurator()
        m_AxDarkCyan_C3.ScaleConfigurator = scaleConfigurator
        scaleConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkCyan)
        scaleConfigurator.RulerStyle.BorderStyle.Color = Color.DarkCyan
        scaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.DarkCyan
        scaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.DarkCyan
        scaleConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkCyan)
        scaleConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        ' From channel 4 through the temperature axis each block repeats the channel 1 styling
        ' with its own color, apart from the tick mode.
        scaleConfigurator = New NLinearScaleConfigurator()
        m_AxDarkGoldenrod_C4.ScaleConfigurator = scaleConfigurator
        scaleConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkGoldenrod)
        scaleConfigurator.RulerStyle.BorderStyle.Color = Color.DarkGoldenrod
        scaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.DarkGoldenrod
        scaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.DarkGoldenrod
        scaleConfigurator.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Back, ChartWallType.Left}
        scaleConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkGoldenrod)
        scaleConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        scaleConfigurator = New NLinearScaleConfigurator()
        m_AxDarkGray_C5.ScaleConfigurator = scaleConfigurator
        scaleConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkGray)
        scaleConfigurator.RulerStyle.BorderStyle.Color = Color.DarkGray
        scaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.DarkGray
        scaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.DarkGray
        scaleConfigurator.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Back, ChartWallType.Left}
        scaleConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkGray)
        scaleConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        scaleConfigurator = New NLinearScaleConfigurator()
        m_AxDarkGreen_C6.ScaleConfigurator = scaleConfigurator
        scaleConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkGreen)
        scaleConfigurator.RulerStyle.BorderStyle.Color = Color.DarkGreen
        scaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.DarkGreen
        scaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.DarkGreen
        scaleConfigurator.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Back, ChartWallType.Left}
        scaleConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkGreen)
        scaleConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        scaleConfigurator = New NLinearScaleConfigurator()
        m_AxDarkKhaki_C7.ScaleConfigurator = scaleConfigurator
        scaleConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkKhaki)
        scaleConfigurator.RulerStyle.BorderStyle.Color = Color.DarkKhaki
        scaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.DarkKhaki
        scaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.DarkKhaki
        scaleConfigurator.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Back, ChartWallType.Left}
        scaleConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkKhaki)
        scaleConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        scaleConfigurator = New NLinearScaleConfigurator()
        m_AxDarkMagenta_C8.ScaleConfigurator = scaleConfigurator
        scaleConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkMagenta)
        scaleConfigurator.RulerStyle.BorderStyle.Color = Color.DarkMagenta
        scaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.DarkMagenta
        scaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.DarkMagenta
        scaleConfigurator.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Back, ChartWallType.Left}
        scaleConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkMagenta)
        scaleConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        scaleConfigurator = New NLinearScaleConfigurator()
        m_AxDarkOrange_C9.ScaleConfigurator = scaleConfigurator
        scaleConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkOrange)
        scaleConfigurator.RulerStyle.BorderStyle.Color = Color.DarkOrange
        scaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.DarkOrange
        scaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.DarkOrange
        scaleConfigurator.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Back, ChartWallType.Left}
        scaleConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkOrange)
        scaleConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        scaleConfigurator = New NLinearScaleConfigurator()
        m_AxDarkRed_C10.ScaleConfigurator = scaleConfigurator
        scaleConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkRed)
        scaleConfigurator.RulerStyle.BorderStyle.Color = Color.DarkRed
        scaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.DarkRed
        scaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.DarkRed
        scaleConfigurator.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Back, ChartWallType.Left}
        scaleConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkRed)
        scaleConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        scaleConfigurator = New NLinearScaleConfigurator()
        m_AxDarkSalmon_C11.ScaleConfigurator = scaleConfigurator
        scaleConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkSalmon)
        scaleConfigurator.RulerStyle.BorderStyle.Color = Color.DarkSalmon
        scaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.DarkSalmon
        scaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.DarkSalmon
        scaleConfigurator.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Back, ChartWallType.Left}
        scaleConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkSalmon)
        scaleConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        scaleConfigurator = New NLinearScaleConfigurator()
        m_AxDarkSeaGreen_C12.ScaleConfigurator = scaleConfigurator
        scaleConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkSeaGreen)
        scaleConfigurator.RulerStyle.BorderStyle.Color = Color.DarkSeaGreen
        scaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.DarkSeaGreen
        scaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.DarkSeaGreen
        scaleConfigurator.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Back, ChartWallType.Left}
        scaleConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkSeaGreen)
        scaleConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        scaleConfigurator = New NLinearScaleConfigurator()
        m_AxDarkTurquoise_C13.ScaleConfigurator = scaleConfigurator
        scaleConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkTurquoise)
        scaleConfigurator.RulerStyle.BorderStyle.Color = Color.DarkTurquoise
        scaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.DarkTurquoise
        scaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.DarkTurquoise
        scaleConfigurator.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Back, ChartWallType.Left}
        scaleConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkTurquoise)
        scaleConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        scaleConfigurator = New NLinearScaleConfigurator()
        m_AxDarkViolet_C14.ScaleConfigurator = scaleConfigurator
        scaleConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkViolet)
        scaleConfigurator.RulerStyle.BorderStyle.Color = Color.DarkViolet
        scaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.DarkViolet
        scaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.DarkViolet
        scaleConfigurator.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Back, ChartWallType.Left}
        scaleConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkViolet)
        scaleConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        scaleConfigurator = New NLinearScaleConfigurator()
        m_AxDeepPink_C15.ScaleConfigurator = scaleConfigurator
        scaleConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.DeepPink)
        scaleConfigurator.RulerStyle.BorderStyle.Color = Color.DeepPink
        scaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.DeepPink
        scaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.DeepPink
        scaleConfigurator.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Back, ChartWallType.Left}
        scaleConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DeepPink)
        scaleConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        scaleConfigurator = New NLinearScaleConfigurator()
        m_AxLightBlue_C16.ScaleConfigurator = scaleConfigurator
        scaleConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.LightBlue)
        scaleConfigurator.RulerStyle.BorderStyle.Color = Color.LightBlue
        scaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.LightBlue
        scaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.LightBlue
        scaleConfigurator.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Back, ChartWallType.Left}
        scaleConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.LightBlue)
        scaleConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        ' Magenta temperature scale, configured the same way as channels 4 to 16.
        scaleConfigurator = New NLinearScaleConfigurator()
        m_AxMagenta_TEMP.ScaleConfigurator = scaleConfigurator
        scaleConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.Magenta)
        scaleConfigurator.RulerStyle.BorderStyle.Color = Color.Magenta
        scaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.Magenta
        scaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.Magenta
        scaleConfigurator.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Back, ChartWallType.Left}
        scaleConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.Magenta)
        scaleConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        ' Called only after all seventeen axes exist and carry their scale configurators, so
        ' whatever it reads from them is complete at this point.
        UpdateAxisAnchors()

        ' Redraws the control once with the finished header, axes and series, before the scroll
        ' bar and print handlers are attached.
        chartControl.Refresh()

        ' get the secondary Y axis
        axis = m_Chart.Axis(StandardAxis.SecondaryY)
        ' The axis field keeps the secondary Y axis, which is a different axis from the primary Y
        ' that all series use. Changes to its scroll bar value go to ScrollBar_ValueChanged, and a
        ' scroll bar reset goes to ScrollBar_Reset.
        AddHandler axis.ScrollBar.ValueChanged, AddressOf ScrollBar_ValueChanged
        ' Both handlers are attached on every call to Initialize, so each call adds its own
        ' subscription.
        AddHandler axis.ScrollBar.Reset, AddressOf ScrollBar_Reset
        ' Add an event handler to handle the PrintPage event to print the chart.
        m_PrintDocument = New System.Drawing.Printing.PrintDocument()
        ' When m_PrintDocument prints, it raises PrintPage for each page, and OnPrintPage renders
        ' the chart for that page; the document is created fresh here, so it must not be used
        ' before Initialize.
        AddHandler m_PrintDocument.PrintPage, AddressOf OnPrintPage
        ' Get the Legend chart
        Dim legend As NLegend = chartControl.Legends(0)
        'make it invisible
        legend.Visible = False
        Dim i As Integer = 0
        '
        ReDim fArrayOfCheckBox(17) ' Count of control = Count of set = 16 Ch
        ' ReDim with an upper bound of 17 makes 18 elements, indices 0 to 17, and without Preserve
        ' it discards any array left from an earlier call. Index n holds the control for channel
        ' n, and 17 holds the ambient temperature control.
        ReDim fArrayOfTextBox(17)
        ' The unit label array stops at 16 because only the channels have unit labels; there is no
        ' slot for the temperature, and reading index 17 here throws IndexOutOfRangeException.
        ReDim fArrayOfUnitLabel(16)

        ' Index 0 of all three arrays is never assigned and stays Nothing, so code walking these
        ' arrays by channel number starts at 1.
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

        ' Slot 17 is the ambient temperature check box, one past the last channel, matching the
        ' seventeenth series and axis created above.
        fArrayOfCheckBox(17) = chkTempAmb

        ' The text boxes use the same numbering as the check boxes, so fArrayOfCheckBox(n) and
        ' fArrayOfTextBox(n) always refer to the same channel.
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

        ' Slot 17 holds the ambient temperature text box, paired with chkTempAmb at the same
        ' index.
        fArrayOfTextBox(17) = txtTempAmb

        ' The unit labels follow the same channel numbering from 1 to 16, lining up with the check
        ' box and text box arrays for each channel.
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
        ' Channel 16's unit label fills the last slot, completing the unit label array; nothing
        ' after this in Initialize touches the chart, so the chart setup is already complete.
        fArrayOfUnitLabel(16) = lblUnit_16

    End Sub


End Class
