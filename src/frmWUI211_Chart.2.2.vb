' Builds the form's trend chart: it styles the chart control and its title, creates one vertical
' axis and one line series for each measurement channel plus one for ambient temperature, and
' gives each axis its own colored linear scale. The number of channels depends on the apparatus ID
' read at the start: ID 5 gets 16 channels and any other ID gets 10. The axes, series and control
' arrays are form fields that the form's other members share. After the chart is built, the
' anchors are updated, the X-axis scroll bar and a print document are wired to handlers, and the
' per-channel checkboxes, text boxes and unit labels are gathered into arrays indexed by channel
' number. Code that reads those fields or arrays depends on Initialize having run first, because
' this is where they are assigned.
Imports System.Data.OleDb
Imports VB = Microsoft.VisualBasic
Imports System.Data.SqlClient
Imports Nevron.Chart
Imports Nevron.Chart.WinForm
Imports Nevron.GraphicsCore
Imports Nevron.Dom
Imports Nevron.System
Imports System.Drawing.Drawing2D

Partial Public Class frmWUI211_Chart
    Inherits System.Windows.Forms.Form


#Region "INIZIALIZZA IL CONTROLLO"
    Sub Initialize()

        chartControl.Settings.RenderDevice = 0

        ' The background gradient runs horizontally from white to a pale tint, so the plot area
        ' behind the series stays light.
        chartControl.BackgroundStyle.FillStyle = New NGradientFillStyle(GradientStyle.Horizontal, GradientVariant.Variant2, Color.White, Color.FromArgb(&HEA, &HEA, &HF4))

        'Cambio il Titolo
        Dim Title As NLabel = chartControl.Labels.AddHeader("Trend")
        ' With XML text format, the header string is parsed as formatted text rather than shown
        ' literally, so markup could be used in the title.
        Title.TextStyle.TextFormat = TextFormat.XML
        Title.TextStyle.FontStyle = New NFontStyle("Palatino Linotype", 14, FontStyle.Italic)
        Title.TextStyle.FillStyle = New NGradientFillStyle(Color.SlateGray, Color.DarkSlateBlue)
        Title.TextStyle.StringFormatStyle.HorzAlign = Nevron.HorzAlign.Center
        Title.TextStyle.ShadowStyle.Type = ShadowType.Solid
        Title.TextStyle.ShadowStyle.Color = Color.White
        Title.ContentAlignment = ContentAlignment.BottomRight

        ' The title is placed 2% in from the left and top edges of the control, measured as
        ' percentages of the parent so it stays in place when the form is resized.
        Title.Location = New NPointL(New NLength(2, NRelativeUnit.ParentPercentage), _
        New NLength(2, NRelativeUnit.ParentPercentage))

        'Cambio le dimensioni dell'area di disegno del grafico
        m_Chart = chartControl.Charts(0)
        ' Stretch mode lets the chart fill its bounds without keeping a fixed aspect ratio. The
        ' location leaves 5% on the left and 15% on top, and the top margin keeps the plot clear
        ' of the title.
        m_Chart.BoundsMode = BoundsMode.Stretch
        m_Chart.Location = New NPointL(New NLength(5, NRelativeUnit.ParentPercentage), _
        New NLength(15, NRelativeUnit.ParentPercentage))

        ' These locals start at 0 and empty. If the call below leaves the ID at 0, every ID test
        ' in this method fails and the ten-channel layout is built.
        Dim mIDApparecchio As Integer = 0
        Dim mNomeEqui As String = ""

        ' This call must run before any axis or series is created, because every branch on channel
        ' count below tests mIDApparecchio.
        Call Sub_GetIDandNomeEqui(mIDApparecchio, mNomeEqui)

        'Devo creare 10 Scale con nome Cn******************************************************************
        m_AxBrown_C1 = m_Chart.Axis(StandardAxis.PrimaryY)
        ' Channel 2 uses the chart's built-in secondary Y axis. It is hidden at start, as is every
        ' axis created after it, so only the channel 1 primary axis shows until something else
        ' changes visibility.
        m_AxDarkBlue_C2 = m_Chart.Axis(StandardAxis.SecondaryY)
        m_AxDarkBlue_C2.Visible = False
        ' Channels 3 to 10 get custom vertical axes docked in the front-left zone, each stored in
        ' its own field. Counting both standard axes and the temperature axis, this gives 11
        ' vertical axes for the ten-channel layout.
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

        ' The temperature axis is created for every apparatus, before the ID check, so its field
        ' is always set, whatever ID is read.
        m_AxMagenta_TEMP = m_Chart.Axes.AddCustomAxis(AxisOrientation.Vertical, AxisDockZone.FrontLeft)
        m_AxMagenta_TEMP.Visible = False

        ' Only ID 5 adds six more custom axes, for 17 vertical axes in all. For any other ID, the
        ' fields for axes 11 to 16 are not assigned here.
        If mIDApparecchio = 5 Then

            'Devo creare 6 Scale con nome Cn******************************************************************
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

        End If

        ' NOTE : Add a line serie
        NlineCanal1 = CreateLineSeries(Drawing.Color.Brown, Drawing.Color.Brown)
        ' Every series in this method, including temperature, is bound to the primary Y axis. The
        ' per-channel axes only receive scale styling below, not a series binding.
        NlineCanal1.DisplayOnAxis(StandardAxis.PrimaryY, True)
        NlineCanal1.Name = "Canal 1"
        ' Only channel 1 gets an explicit data label formatter. The other series keep the
        ' library's default label format.
        NlineCanal1.Labels.ValueFormatter = New NNumericValueFormatter("#0.##")

        ' Each series takes the same color as its matching axis below (channel 2 dark blue,
        ' channel 3 dark cyan, and so on), so a line can be matched to its scale by color.
        NlineCanal2 = CreateLineSeries(Drawing.Color.DarkBlue, Drawing.Color.DarkBlue)
        NlineCanal2.DisplayOnAxis(StandardAxis.PrimaryY, True)
        NlineCanal2.Name = "Canal 2"

        NlineCanal3 = CreateLineSeries(Drawing.Color.DarkCyan, Drawing.Color.DarkCyan)
        NlineCanal3.DisplayOnAxis(StandardAxis.PrimaryY, True)
        NlineCanal3.Name = "Canal 3"

        NlineCanal4 = CreateLineSeries(Drawing.Color.DarkGoldenrod, Drawing.Color.DarkGoldenrod)
        NlineCanal4.DisplayOnAxis(StandardAxis.PrimaryY, True)
        NlineCanal4.Name = "Canal 4"

        NlineCanal5 = CreateLineSeries(Drawing.Color.DarkGray, Drawing.Color.DarkGray)
        NlineCanal5.DisplayOnAxis(StandardAxis.PrimaryY, True)
        NlineCanal5.Name = "Canal 5"

        NlineCanal6 = CreateLineSeries(Drawing.Color.DarkGreen, Drawing.Color.DarkGreen)
        NlineCanal6.DisplayOnAxis(StandardAxis.PrimaryY, True)
        NlineCanal6.Name = "Canal 6"

        NlineCanal7 = CreateLineSeries(Drawing.Color.DarkKhaki, Drawing.Color.DarkKhaki)
        NlineCanal7.DisplayOnAxis(StandardAxis.PrimaryY, True)
        NlineCanal7.Name = "Canal 7"

        NlineCanal8 = CreateLineSeries(Drawing.Color.DarkMagenta, Drawing.Color.DarkMagenta)
        NlineCanal8.DisplayOnAxis(StandardAxis.PrimaryY, True)
        NlineCanal8.Name = "Canal 8"

        NlineCanal9 = CreateLineSeries(Drawing.Color.DarkOrange, Drawing.Color.DarkOrange)
        NlineCanal9.DisplayOnAxis(StandardAxis.PrimaryY, True)
        NlineCanal9.Name = "Canal 9"

        NlineCanal10 = CreateLineSeries(Drawing.Color.DarkRed, Drawing.Color.DarkRed)
        NlineCanal10.DisplayOnAxis(StandardAxis.PrimaryY, True)
        NlineCanal10.Name = "Canal 10"

        ' Series 11 to 16 exist only for ID 5. For any other ID, their fields are not assigned by
        ' this method.
        If mIDApparecchio = 5 Then

            ' NOTE : Add a line serie
            NlineCanal11 = CreateLineSeries(Drawing.Color.DarkSalmon, Drawing.Color.DarkSalmon)
            NlineCanal11.DisplayOnAxis(StandardAxis.PrimaryY, True)
            NlineCanal11.Name = "Canal 11"

            NlineCanal12 = CreateLineSeries(Drawing.Color.DarkSeaGreen, Drawing.Color.DarkSeaGreen)
            NlineCanal12.DisplayOnAxis(StandardAxis.PrimaryY, True)
            NlineCanal12.Name = "Canal 12"

            NlineCanal13 = CreateLineSeries(Drawing.Color.DarkTurquoise, Drawing.Color.DarkTurquoise)
            NlineCanal13.DisplayOnAxis(StandardAxis.PrimaryY, True)
            NlineCanal13.Name = "Canal 13"

            NlineCanal14 = CreateLineSeries(Drawing.Color.DarkViolet, Drawing.Color.DarkViolet)
            NlineCanal14.DisplayOnAxis(StandardAxis.PrimaryY, True)
            NlineCanal14.Name = "Canal 14"

            NlineCanal15 = CreateLineSeries(Drawing.Color.DeepPink, Drawing.Color.DeepPink)
            NlineCanal15.DisplayOnAxis(StandardAxis.PrimaryY, True)
            NlineCanal15.Name = "Canal 15"

            NlineCanal16 = CreateLineSeries(Drawing.Color.LightBlue, Drawing.Color.LightBlue)
            NlineCanal16.DisplayOnAxis(StandardAxis.PrimaryY, True)
            NlineCanal16.Name = "Canal 16"

        End If

        ' NOTE : Add a line serie
        NlineTempAmb = CreateLineSeries(Drawing.Color.Magenta, Drawing.Color.Magenta)
        ' The temperature series is created after all channel series in both layouts, so it is
        ' always the last series added to the chart.
        NlineTempAmb.DisplayOnAxis(StandardAxis.PrimaryY, True)
        NlineTempAmb.Name = "Temp Amb"

        ' AXIS 1
        Dim linearConfigurator As NLinearScaleConfigurator = New NLinearScaleConfigurator()
        ' Each axis gets a fresh configurator, so axes never share one style object. The local
        ' variable is only reused as a name from block to block.
        m_AxBrown_C1.ScaleConfigurator = linearConfigurator
        linearConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Drawing.Color.Brown)
        linearConfigurator.RulerStyle.BorderStyle.Color = Drawing.Color.Brown
        linearConfigurator.InnerMajorTickStyle.LineStyle.Color = Drawing.Color.Brown
        linearConfigurator.OuterMajorTickStyle.LineStyle.Color = Drawing.Color.Brown
        ' Major grid lines for this scale are drawn on the left and back chart walls.
        linearConfigurator.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Left, ChartWallType.Back}
        linearConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Drawing.Color.Brown)
        ' With the "#0.##" pattern, labels show at most two decimals and no trailing zeros. For
        ' example, 3.456 shows as 3.46, 5 as 5 and 0.5 as 0.5.
        linearConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")
        ' Axis 1 is the only scale that sets a major-tick mode. AutoMaxCount lets the library
        ' choose ticks up to a maximum count, and the other axes keep the default mode.
        linearConfigurator.MajorTickMode = MajorTickMode.AutoMaxCount

        ' AXIS 2
        linearConfigurator = New NLinearScaleConfigurator()
        ' Unlike the other scales, axis 2 sets no wall grid lines, so it draws no grid of its own
        ' on the chart walls.
        m_AxDarkBlue_C2.ScaleConfigurator = linearConfigurator
        linearConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Drawing.Color.DarkBlue)
        linearConfigurator.RulerStyle.BorderStyle.Color = Drawing.Color.DarkBlue
        linearConfigurator.InnerMajorTickStyle.LineStyle.Color = Drawing.Color.DarkBlue
        linearConfigurator.OuterMajorTickStyle.LineStyle.Color = Drawing.Color.DarkBlue
        linearConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Drawing.Color.DarkBlue)
        linearConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        ' AXIS 3
        linearConfigurator = New NLinearScaleConfigurator()
        m_AxDarkCyan_C3.ScaleConfigurator = linearConfigurator
        linearConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Drawing.Color.DarkCyan)
        linearConfigurator.RulerStyle.BorderStyle.Color = Drawing.Color.DarkCyan
        linearConfigurator.InnerMajorTickStyle.LineStyle.Color = Drawing.Color.DarkCyan
        linearConfigurator.OuterMajorTickStyle.LineStyle.Color = Drawing.Color.DarkCyan
        linearConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Drawing.Color.DarkCyan)
        linearConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        ' AXIS 4
        linearConfigurator = New NLinearScaleConfigurator()
        m_AxDarkGoldenrod_C4.ScaleConfigurator = linearConfigurator
        linearConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Drawing.Color.DarkGoldenrod)
        linearConfigurator.RulerStyle.BorderStyle.Color = Drawing.Color.DarkGoldenrod
        linearConfigurator.InnerMajorTickStyle.LineStyle.Color = Drawing.Color.DarkGoldenrod
        linearConfigurator.OuterMajorTickStyle.LineStyle.Color = Drawing.Color.DarkGoldenrod
        ' Axes 4 to 16 and the temperature axis repeat the axis 1 block with their own color, only
        ' without the major-tick mode setting.
        linearConfigurator.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Left, ChartWallType.Back}
        linearConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Drawing.Color.DarkGoldenrod)
        linearConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        ' AXIS 5
        linearConfigurator = New NLinearScaleConfigurator()
        m_AxDarkGray_C5.ScaleConfigurator = linearConfigurator
        linearConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Drawing.Color.DarkGray)
        linearConfigurator.RulerStyle.BorderStyle.Color = Drawing.Color.DarkGray
        linearConfigurator.InnerMajorTickStyle.LineStyle.Color = Drawing.Color.DarkGray
        linearConfigurator.OuterMajorTickStyle.LineStyle.Color = Drawing.Color.DarkGray
        linearConfigurator.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Left, ChartWallType.Back}
        linearConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Drawing.Color.DarkGray)
        linearConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        ' AXIS 6
        linearConfigurator = New NLinearScaleConfigurator()
        m_AxDarkGreen_C6.ScaleConfigurator = linearConfigurator
        linearConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Drawing.Color.DarkGreen)
        linearConfigurator.RulerStyle.BorderStyle.Color = Drawing.Color.DarkGreen
        linearConfigurator.InnerMajorTickStyle.LineStyle.Color = Drawing.Color.DarkGreen
        linearConfigurator.OuterMajorTickStyle.LineStyle.Color = Drawing.Color.DarkGreen
        linearConfigurator.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Left, ChartWallType.Back}
        linearConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Drawing.Color.DarkGreen)
        linearConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        ' AXIS 7
        linearConfigurator = New NLinearScaleConfigurator()
        m_AxDarkKhaki_C7.ScaleConfigurator = linearConfigurator
        linearConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Drawing.Color.DarkKhaki)
        linearConfigurator.RulerStyle.BorderStyle.Color = Drawing.Color.DarkKhaki
        linearConfigurator.InnerMajorTickStyle.LineStyle.Color = Drawing.Color.DarkKhaki
        linearConfigurator.OuterMajorTickStyle.LineStyle.Color = Drawing.Color.DarkKhaki
        linearConfigurator.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Left, ChartWallType.Back}
        linearConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Drawing.Color.DarkKhaki)
        linearConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        ' AXIS 8
        linearConfigurator = New NLinearScaleConfigurator()
        m_AxDarkMagenta_C8.ScaleConfigurator = linearConfigurator
        linearConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Drawing.Color.DarkMagenta)
        linearConfigurator.RulerStyle.BorderStyle.Color = Drawing.Color.DarkMagenta
        linearConfigurator.InnerMajorTickStyle.LineStyle.Color = Drawing.Color.DarkMagenta
        linearConfigurator.OuterMajorTickStyle.LineStyle.Color = Drawing.Color.DarkMagenta
        linearConfigurator.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Left, ChartWallType.Back}
        linearConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Drawing.Color.DarkMagenta)
        linearConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        ' AXIS 9
        linearConfigurator = New NLinearScaleConfigurator()
        m_AxDarkOrange_C9.ScaleConfigurator = linearConfigurator
        linearConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Drawing.Color.DarkOrange)
        linearConfigurator.RulerStyle.BorderStyle.Color = Drawing.Color.DarkOrange
        linearConfigurator.InnerMajorTickStyle.LineStyle.Color = Drawing.Color.DarkOrange
        linearConfigurator.OuterMajorTickStyle.LineStyle.Color = Drawing.Color.DarkOrange
        linearConfigurator.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Left, ChartWallType.Back}
        linearConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Drawing.Color.DarkOrange)
        linearConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        ' AXIS 10
        linearConfigurator = New NLinearScaleConfigurator()
        m_AxDarkRed_C10.ScaleConfigurator = linearConfigurator
        linearConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Drawing.Color.DarkRed)
        linearConfigurator.RulerStyle.BorderStyle.Color = Drawing.Color.DarkRed
        linearConfigurator.InnerMajorTickStyle.LineStyle.Color = Drawing.Color.DarkRed
        linearConfigurator.OuterMajorTickStyle.LineStyle.Color = Drawing.Color.DarkRed
        linearConfigurator.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Left, ChartWallType.Back}
        linearConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Drawing.Color.DarkRed)
        linearConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        ' This test must match the earlier ID 5 branch that created axes 11 to 16, because these
        ' blocks write to the fields that branch filled.
        If mIDApparecchio = 5 Then

            ' AXIS 11
            linearConfigurator = New NLinearScaleConfigurator()
            m_AxDarkSalmon_C11.ScaleConfigurator = linearConfigurator
            linearConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Drawing.Color.DarkSalmon)
            linearConfigurator.RulerStyle.BorderStyle.Color = Drawing.Color.DarkSalmon
            linearConfigurator.InnerMajorTickStyle.LineStyle.Color = Drawing.Color.DarkSalmon
            linearConfigurator.OuterMajorTickStyle.LineStyle.Color = Drawing.Color.DarkSalmon
            linearConfigurator.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Left, ChartWallType.Back}
            linearConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Drawing.Color.DarkSalmon)
            linearConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")

            ' AXIS 12
            linearConfigurator = New NLinearScaleConfigurator()
            m_AxDarkSeaGreen_C12.ScaleConfigurator = linearConfigurator
            linearConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Drawing.Color.DarkSeaGreen)
            linearConfigurator.RulerStyle.BorderStyle.Color = Drawing.Color.DarkSeaGreen
            linearConfigurator.InnerMajorTickStyle.LineStyle.Color = Drawing.Color.DarkSeaGreen
            linearConfigurator.OuterMajorTickStyle.LineStyle.Color = Drawing.Color.DarkSeaGreen
            linearConfigurator.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Left, ChartWallType.Back}
            linearConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Drawing.Color.DarkSeaGreen)
            linearConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")

            ' AXIS 13
            linearConfigurator = New NLinearScaleConfigurator()
            m_AxDarkTurquoise_C13.ScaleConfigurator = linearConfigurator
            linearConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Drawing.Color.DarkTurquoise)
            linearConfigurator.RulerStyle.BorderStyle.Color = Drawing.Color.DarkTurquoise
            linearConfigurator.InnerMajorTickStyle.LineStyle.Color = Drawing.Color.DarkTurquoise
            linearConfigurator.OuterMajorTickStyle.LineStyle.Color = Drawing.Color.DarkTurquoise
            linearConfigurator.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Left, ChartWallType.Back}
            linearConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Drawing.Color.DarkTurquoise)
            linearConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")

            ' AXIS 14
            linearConfigurator = New NLinearScaleConfigurator()
            m_AxDarkViolet_C14.ScaleConfigurator = linearConfigurator
            linearConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Drawing.Color.DarkViolet)
            linearConfigurator.RulerStyle.BorderStyle.Color = Drawing.Color.DarkViolet
            linearConfigurator.InnerMajorTickStyle.LineStyle.Color = Drawing.Color.DarkViolet
            linearConfigurator.OuterMajorTickStyle.LineStyle.Color = Drawing.Color.DarkViolet
            linearConfigurator.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Left, ChartWallType.Back}
            linearConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Drawing.Color.DarkViolet)
            linearConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")

            ' AXIS 15
            linearConfigurator = New NLinearScaleConfigurator()
            m_AxDeepPink_C15.ScaleConfigurator = linearConfigurator
            linearConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Drawing.Color.DeepPink)
            linearConfigurator.RulerStyle.BorderStyle.Color = Drawing.Color.DeepPink
            linearConfigurator.InnerMajorTickStyle.LineStyle.Color = Drawing.Color.DeepPink
            linearConfigurator.OuterMajorTickStyle.LineStyle.Color = Drawing.Color.DeepPink
            linearConfigurator.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Left, ChartWallType.Back}
            linearConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Drawing.Color.DeepPink)
            linearConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")

            ' AXIS 16
            linearConfigurator = New NLinearScaleConfigurator()
            m_AxLightBlue_C16.ScaleConfigurator = linearConfigurator
            linearConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Drawing.Color.LightBlue)
            linearConfigurator.RulerStyle.BorderStyle.Color = Drawing.Color.LightBlue
            linearConfigurator.InnerMajorTickStyle.LineStyle.Color = Drawing.Color.LightBlue
            linearConfigurator.OuterMajorTickStyle.LineStyle.Color = Drawing.Color.LightBlue
            linearConfigurator.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Left, ChartWallType.Back}
            linearConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Drawing.Color.LightBlue)
            linearConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        End If

        ' AXIS TEMPO
        linearConfigurator = New NLinearScaleConfigurator()
        ' The temperature scale is configured in both layouts, matching the axis that is always
        ' created above.
        m_AxMagenta_TEMP.ScaleConfigurator = linearConfigurator
        linearConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Drawing.Color.Magenta)
        linearConfigurator.RulerStyle.BorderStyle.Color = Drawing.Color.Magenta
        linearConfigurator.InnerMajorTickStyle.LineStyle.Color = Drawing.Color.Magenta
        linearConfigurator.OuterMajorTickStyle.LineStyle.Color = Drawing.Color.Magenta
        linearConfigurator.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Left, ChartWallType.Back}
        linearConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Drawing.Color.Magenta)
        linearConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        ' UpdateAxisAnchors runs only after every axis for this apparatus exists and has its
        ' configurator, so it works on the final axis set.
        UpdateAxisAnchors()
        ' Refresh redraws the control with the newly built axes, series and styles.
        chartControl.Refresh()

        ' The form-level axis field is set to the primary X axis so that the scroll-bar handlers
        ' and any other member use that axis.
        axis = m_Chart.Axis(StandardAxis.PrimaryX)
        ' Initialize adds these handlers each time it runs, so each call attaches one more
        ' subscription to the same scroll bar events.
        AddHandler axis.ScrollBar.ValueChanged, AddressOf ScrollBar_ValueChanged
        AddHandler axis.ScrollBar.Reset, AddressOf ScrollBar_Reset


        ' A new print document is created here and its page event is routed to OnPrintPage. It is
        ' held in a field so other members can start printing with it.
        m_PrintDocument = New System.Drawing.Printing.PrintDocument()
        AddHandler m_PrintDocument.PrintPage, AddressOf OnPrintPage

        ' The chart's built-in legend is hidden. Channel names are not shown on the chart itself.
        chartControl.Legends(0).Visible = False

        ' mMaxCanale is the highest channel number, and it sets the size of the control arrays
        ' below.
        Dim mMaxCanale As Integer = 0

        ' ID 5 gets 16 channel slots, the only ID whose controls for channels 11 to 16 are filled
        ' in below. Every other ID, including 0, gets 10.
        If mIDApparecchio <> 5 Then
            mMaxCanale = 10
        Else
            mMaxCanale = 16
        End If

        ' Checkbox and text box arrays get one slot past the last channel, for the temperature
        ' control. Index 0 is never filled, so slot n belongs to channel n. With 10 channels,
        ' indices run 0 to 11 and temperature is at 11. With 16 channels, indices run 0 to 17 and
        ' temperature is at 17.
        ReDim fArrayOfCheckBox(mMaxCanale + 1)
        ReDim fArrayOfTextBox(mMaxCanale + 1)
        ' Unit labels exist only for real channels, so this array stops at mMaxCanale with no
        ' temperature slot: 0 to 10, or 0 to 16 for ID 5.
        ReDim fArrayOfUnitLabel(mMaxCanale)

        ' The fill order makes each array index equal the channel number. Code that loops over
        ' these arrays should start at 1, since index 0 stays Nothing.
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
        ' Slot 11 first gets the temperature checkbox, which is the ten-channel layout. For ID 5
        ' it is overwritten just below.
        fArrayOfCheckBox(11) = chkTempAmb

        If mIDApparecchio = 5 Then

            ' These assignments write up to index 17, which exists only because the arrays were
            ' sized from mMaxCanale = 16 in this same ID 5 case.
            fArrayOfCheckBox(11) = chkCanal_11
            fArrayOfCheckBox(12) = chkCanal_12
            fArrayOfCheckBox(13) = chkCanal_13
            fArrayOfCheckBox(14) = chkCanal_14
            fArrayOfCheckBox(15) = chkCanal_15
            fArrayOfCheckBox(16) = chkCanal_16
            ' Temperature moves to the slot after the last channel, which keeps it at mMaxCanale +
            ' 1 in both layouts.
            fArrayOfCheckBox(17) = chkTempAmb

            'Mi rendo visibili
            fArrayOfCheckBox(11).Visible = True
            ' Controls for channels 11 to 16 are made visible only for ID 5. For other IDs, this
            ' method leaves their visibility unchanged.
            fArrayOfCheckBox(12).Visible = True
            fArrayOfCheckBox(13).Visible = True
            fArrayOfCheckBox(14).Visible = True
            fArrayOfCheckBox(15).Visible = True
            fArrayOfCheckBox(16).Visible = True

        End If

        ' The text boxes follow the same indexing as the checkboxes: channels 1 to 10 first, then
        ' temperature at 11.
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
        ' For ten-channel devices, slot 11 keeps the temperature text box. For ID 5, it is
        ' overwritten below, just as with the checkboxes.
        fArrayOfTextBox(11) = txtTempAmb

        If mIDApparecchio = 5 Then

            ' Channels 11 to 16 replace the slot 11 temperature entry, and temperature moves to
            ' slot 17 so it again follows the last channel.
            fArrayOfTextBox(11) = txtCanal_11
            fArrayOfTextBox(12) = txtCanal_12
            fArrayOfTextBox(13) = txtCanal_13
            fArrayOfTextBox(14) = txtCanal_14
            fArrayOfTextBox(15) = txtCanal_15
            fArrayOfTextBox(16) = txtCanal_16
            ' Putting temperature at index 17 relies on the array having been sized to 17 for ID 5
            ' above.
            fArrayOfTextBox(17) = txtTempAmb

            'Mi rendo visibili
            fArrayOfTextBox(11).Visible = True
            fArrayOfTextBox(12).Visible = True
            fArrayOfTextBox(13).Visible = True
            fArrayOfTextBox(14).Visible = True
            fArrayOfTextBox(15).Visible = True
            fArrayOfTextBox(16).Visible = True

        End If

        ' Unit labels 1 to 10 fill every non-zero slot of the ten-channel array. Index 0 is left
        ' empty, as in the other arrays.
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

        If mIDApparecchio = 5 Then

            ' Unit labels 11 to 16 are stored only for ID 5, the only ID with 16 slots.
            fArrayOfUnitLabel(11) = lblUnit_11
            ' For ID 5, slots 11 to 16 are filled here, so every index from 1 to mMaxCanale holds
            ' a label.
            fArrayOfUnitLabel(12) = lblUnit_12
            fArrayOfUnitLabel(13) = lblUnit_13
            fArrayOfUnitLabel(14) = lblUnit_14
            fArrayOfUnitLabel(15) = lblUnit_15
            fArrayOfUnitLabel(16) = lblUnit_16

        End If

    End Sub
#End Region

End Class
