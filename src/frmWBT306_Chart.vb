' Builds a trend chart window that opens inside frmMain. The constructor lays out the form, then
' Initialize sets up the Nevron chart. It gives the chart a visible red primary Y axis, a hidden
' secondary Y axis, five hidden custom vertical axes and seven line series whose colors repeat the
' axis colors. sub_UpdateLanguage_frmWBT306_Chart then sets the control captions from GetStrings,
' and it runs last so its texts win. Scroll events of the horizontal axis go to handlers, and a
' scroll bar reset reloads the history under a wait cursor.
Imports Nevron
Imports Nevron.Dom
Imports Nevron.Presentation
Imports Nevron.Chart
Imports Nevron.GraphicsCore

Partial Public Class frmWBT306_Chart
    Inherits System.Windows.Forms.Form

    Dim horzAxisCursor As New NAxisCursor
    Dim vertAxisCursor As New NAxisCursor

    Dim m_subChart As NChart


    ' The PrintDocument object that manages printing.

    Dim fdbdMaxValueXS As Double = 0
    Dim fdbdMinValueXS As Double = 0

    ''' <summary>
    ''' All three flags start False, so a newly built form begins with none of the start, finish or
    ''' pause states set.
    ''' </summary>
    Dim fblnIsStartingTrendWBT306 As Boolean = False
    Dim fblnIsFinishingTrendWBT306 As Boolean = False
    Dim fblnIsPauseTrendWBT306 As Boolean = False

    ''' <summary>
    ''' Order matters here. InitializeComponent must create chartControl and the labels before
    ''' Initialize styles them, and the language pass runs last so its captions replace the designer
    ''' texts.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        ' The form becomes an MDI child of frmMain, and frmMain is shown so the child has a
        ' visible container to appear in.
        MdiParent = frmMain
        frmMain.Show()
        Initialize()

        ' "HH" is the 24-hour clock, so 14:05:09 shows as 14:05:09.
        lblTimeInicial.Text = Format(DateTime.Now, "HH:mm:ss")
        ' Both labels get the same moment, so a new form shows equal start and end times, e.g.
        ' 09:30:00 and 09:30:00.
        lblTimeFinal.Text = Format(DateTime.Now, "HH:mm:ss")

        ' Both tools are created after Initialize, so the chart is already configured when they
        ' exist; this constructor does not add them to the chart.
        m_DataCursorTool = New Nevron.Chart.WinForm.NDataCursorTool
        m_DataZoomTool = New Nevron.Chart.WinForm.NDataZoomTool

        sub_UpdateLanguage_frmWBT306_Chart()

    End Sub

    ''' <summary>
    ''' Each caption is read from GetStrings at a fixed base index plus gintLanguage, so one
    ''' gintLanguage value moves every lookup together. The method is public, so it can be run again
    ''' to relabel an open form. An exception from any lookup is caught and ends the pass, leaving
    ''' earlier controls relabeled and later ones with their old text.
    ''' </summary>
    Public Sub sub_UpdateLanguage_frmWBT306_Chart()
        Try

            optMinutos.Text = GetStrings(572 + gintLanguage)
            optHoras.Text = GetStrings(573 + gintLanguage)
            optDias.Text = GetStrings(574 + gintLanguage)

            lblEixoX.Text = GetStrings(575 + gintLanguage)
            lblEixoY.Text = GetStrings(576 + gintLanguage)

            cmdSaveChart.Text = GetStrings(577 + gintLanguage)
            cmdImprimir.Text = GetStrings(578 + gintLanguage)

            lblDuracao.Text = GetStrings(579 + gintLanguage)

            cmdIniciar.Text = GetStrings(580 + gintLanguage)
            cmdParar.Text = GetStrings(581 + gintLanguage)
            cmdHistorico.Text = GetStrings(582 + gintLanguage)

            gbPenas.Text = GetStrings(583 + gintLanguage)

            chkCanalXS.Text = GetStrings(584 + gintLanguage)
            chkCanalRS.Text = GetStrings(585 + gintLanguage)
            chkCanalXSLin.Text = GetStrings(586 + gintLanguage)
            chkRSLin.Text = GetStrings(587 + gintLanguage)
            chkMeta.Text = GetStrings(588 + gintLanguage)
            chkCanalCorrente.Text = GetStrings(589 + gintLanguage)

            chkTAMB.Text = GetStrings(591 + gintLanguage)

            lblEixoXPen.Text = GetStrings(592 + gintLanguage)

            gbTools.Text = GetStrings(593 + gintLanguage)

            chkShowScale.Text = GetStrings(594 + gintLanguage)
            ResetAxesButton.Text = GetStrings(595 + gintLanguage)

            lblInteratividade.Text = GetStrings(596 + gintLanguage)
            lblSelecPen.Text = GetStrings(597 + gintLanguage)
            lblModoEixoHoriz.Text = GetStrings(598 + gintLanguage)
            lblModoEixoVert.Text = GetStrings(599 + gintLanguage)

            gbSyncMouseEvent.Text = GetStrings(600 + gintLanguage)

            lbTempIntervalo.Text = GetStrings(635 + gintLanguage)
            lbTempInj.Text = GetStrings(636 + gintLanguage)
            lbTempDesc.Text = GetStrings(646 + gintLanguage)


        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Each run adds another header and five more custom axes and attaches the scroll and print
    ''' handlers again, so it is meant to run once per form. The constructor calls it once.
    ''' </summary>
    Sub Initialize()

        chartControl.Settings.RenderDevice = RenderDevice.GDI

        chartControl.BackgroundStyle.FillStyle = New NGradientFillStyle(GradientStyle.Horizontal, GradientVariant.Variant2, _
            Color.White, Color.FromArgb(234, 234, 244))
        ' AddHeader appends a new label to the control, and with TextFormat set to XML its text is
        ' read as formatted text rather than plain text.
        Dim header As Nevron.Chart.NLabel = chartControl.Labels.AddHeader("Trend")

        header.TextStyle.TextFormat = TextFormat.XML
        header.TextStyle.FontStyle = New NFontStyle("Palatino Linotype", 18, FontStyle.Italic)
        header.TextStyle.FillStyle = New NGradientFillStyle(Color.SlateGray, Color.DarkSlateBlue)
        header.TextStyle.StringFormatStyle.HorzAlign = HorzAlign.Center
        header.TextStyle.ShadowStyle.Type = ShadowType.Solid
        header.TextStyle.ShadowStyle.Color = Color.White
        header.ContentAlignment = ContentAlignment.BottomRight

        ' The header is placed 2% of the parent's size in from the left and from the top.
        header.Location = New NPointL(New NLength(2, NRelativeUnit.ParentPercentage), New NLength(2, NRelativeUnit.ParentPercentage))

        ' Charts(0) is the chart the control already holds. Its stretched plot starts 5% across
        ' and 15% down, leaving room for the header above it.
        m_Chart = chartControl.Charts(0)
        m_Chart.BoundsMode = BoundsMode.Stretch
        m_Chart.Location = New NPointL(New NLength(5, NRelativeUnit.ParentPercentage), New NLength(15, NRelativeUnit.ParentPercentage))


        ' Red is the visible primary Y axis. Green and the five custom axes created next are
        ' hidden, so at start only the red scale shows. All custom axes share the FrontLeft dock
        ' zone.
        m_RedAxis = m_Chart.Axis(StandardAxis.PrimaryY)
        m_GreenAxis = m_Chart.Axis(StandardAxis.SecondaryY)
        m_GreenAxis.Visible = False
        m_BlueAxis = m_Chart.Axes.AddCustomAxis(AxisOrientation.Vertical, AxisDockZone.FrontLeft)
        m_BlueAxis.Visible = False

        m_VioletAxis = m_Chart.Axes.AddCustomAxis(AxisOrientation.Vertical, AxisDockZone.FrontLeft)
        m_VioletAxis.Visible = False

        m_BrownAxis = m_Chart.Axes.AddCustomAxis(AxisOrientation.Vertical, AxisDockZone.FrontLeft)
        m_BrownAxis.Visible = False

        m_OrangeAxis = m_Chart.Axes.AddCustomAxis(AxisOrientation.Vertical, AxisDockZone.FrontLeft)
        m_OrangeAxis.Visible = False

        m_TurquoiseAxis = m_Chart.Axes.AddCustomAxis(AxisOrientation.Vertical, AxisDockZone.FrontLeft)
        m_TurquoiseAxis.Visible = False

        ' Every series is first taken off PrimaryY and SecondaryY. The later series are then put
        ' on their own custom axis through that axis's AxisId.
        NlineCanalXS = CreateLineSeries(Color.Red, Color.Red)
        NlineCanalXS.DisplayOnAxis(StandardAxis.PrimaryY, False)
        NlineCanalXS.DisplayOnAxis(StandardAxis.SecondaryY, False)
        NlineCanalXS.Name = GetStrings(584 + gintLanguage)
        NlineCanalXS.Labels.ValueFormatter = New NNumericValueFormatter("#0.##")

        NlineCanalXSLin = CreateLineSeries(Color.Green, Color.Green)
        NlineCanalXSLin.DisplayOnAxis(StandardAxis.PrimaryY, False)
        NlineCanalXSLin.DisplayOnAxis(StandardAxis.SecondaryY, False)
        NlineCanalXSLin.Name = "Brix XS"

        NlineRSLin = CreateLineSeries(Color.Blue, Color.Blue)
        NlineRSLin.DisplayOnAxis(StandardAxis.PrimaryY, False)
        NlineRSLin.DisplayOnAxis(StandardAxis.SecondaryY, False)
        ' The series is taken off both standard Y axes and put on the blue custom axis.
        NlineRSLin.DisplayOnAxis(m_BlueAxis.AxisId, True)
        NlineRSLin.Name = "Brix RS"

        NlineMETA = CreateLineSeries(Color.DimGray, Color.DimGray)
        NlineMETA.DisplayOnAxis(StandardAxis.PrimaryY, False)
        NlineMETA.DisplayOnAxis(StandardAxis.SecondaryY, False)
        NlineMETA.DisplayOnAxis(m_VioletAxis.AxisId, True)
        NlineMETA.Name = GetStrings(588 + gintLanguage)

        NlineCanalCorrente = CreateLineSeries(Color.Brown, Color.Brown)
        NlineCanalCorrente.DisplayOnAxis(StandardAxis.PrimaryY, False)
        NlineCanalCorrente.DisplayOnAxis(StandardAxis.SecondaryY, False)
        NlineCanalCorrente.DisplayOnAxis(m_BrownAxis.AxisId, True)
        NlineCanalCorrente.Name = GetStrings(238 + gintLanguage)

        NlineCanalRS = CreateLineSeries(Color.Orange, Color.Orange)
        NlineCanalRS.DisplayOnAxis(StandardAxis.PrimaryY, False)
        NlineCanalRS.DisplayOnAxis(StandardAxis.SecondaryY, False)
        NlineCanalRS.DisplayOnAxis(m_OrangeAxis.AxisId, True)
        NlineCanalRS.Name = GetStrings(456 + gintLanguage)

        NlineTAMB = CreateLineSeries(Color.Turquoise, Color.Turquoise)
        NlineTAMB.DisplayOnAxis(StandardAxis.PrimaryY, False)
        NlineTAMB.DisplayOnAxis(StandardAxis.SecondaryY, False)
        NlineTAMB.DisplayOnAxis(m_TurquoiseAxis.AxisId, True)
        NlineTAMB.Name = "Temp Amb"

        ' Each axis gets its own configurator whose ruler, ticks and labels use the axis color,
        ' tying each scale to the series drawn in the same color. Format "#0.##" keeps at most two
        ' decimals and drops trailing zeros: 3.14159 shows as 3.14, 2.50 as 2.5, 7 as 7 and 0.4 as
        ' 0.4.
        Dim redScaleConfigurator As New NLinearScaleConfigurator
        m_RedAxis.ScaleConfigurator = redScaleConfigurator
        redScaleConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.Red)
        redScaleConfigurator.RulerStyle.BorderStyle.Color = Color.Red
        redScaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.Red
        redScaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.Red
        ' Major grid lines for this scale are drawn on the left and back walls of the chart.
        redScaleConfigurator.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Left, ChartWallType.Back}
        redScaleConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.Red)
        redScaleConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        ' Make the Y axis green
        Dim greenScaleConfigurator As New NLinearScaleConfigurator
        m_GreenAxis.ScaleConfigurator = greenScaleConfigurator
        greenScaleConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.Green)
        greenScaleConfigurator.RulerStyle.BorderStyle.Color = Color.Green
        greenScaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.Green
        greenScaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.Green
        greenScaleConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.Green)
        greenScaleConfigurator.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Left, ChartWallType.Back}
        greenScaleConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        Dim freqScaleConfigurator1 As New NLinearScaleConfigurator

        m_BlueAxis.ScaleConfigurator = freqScaleConfigurator1
        freqScaleConfigurator1.RulerStyle.FillStyle = New NColorFillStyle(Color.Blue)
        freqScaleConfigurator1.RulerStyle.BorderStyle.Color = Color.Blue
        freqScaleConfigurator1.InnerMajorTickStyle.LineStyle.Color = Color.Blue
        freqScaleConfigurator1.OuterMajorTickStyle.LineStyle.Color = Color.Blue
        freqScaleConfigurator1.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.Blue)
        freqScaleConfigurator1.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Left, ChartWallType.Back}
        freqScaleConfigurator1.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        Dim magScaleConfigurator1 As New NLinearScaleConfigurator
        m_VioletAxis.ScaleConfigurator = magScaleConfigurator1
        magScaleConfigurator1.RulerStyle.FillStyle = New NColorFillStyle(Color.DimGray)
        magScaleConfigurator1.RulerStyle.BorderStyle.Color = Color.DimGray
        magScaleConfigurator1.InnerMajorTickStyle.LineStyle.Color = Color.DimGray
        magScaleConfigurator1.OuterMajorTickStyle.LineStyle.Color = Color.DimGray
        magScaleConfigurator1.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DimGray)
        magScaleConfigurator1.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Left, ChartWallType.Back}
        magScaleConfigurator1.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        Dim magScaleConfigurator2 As New NLinearScaleConfigurator
        m_BrownAxis.ScaleConfigurator = magScaleConfigurator2
        magScaleConfigurator2.RulerStyle.FillStyle = New NColorFillStyle(Color.Brown)
        magScaleConfigurator2.RulerStyle.BorderStyle.Color = Color.Brown
        magScaleConfigurator2.InnerMajorTickStyle.LineStyle.Color = Color.Brown
        magScaleConfigurator2.OuterMajorTickStyle.LineStyle.Color = Color.Brown
        magScaleConfigurator2.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.Brown)
        magScaleConfigurator2.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Left, ChartWallType.Back}
        magScaleConfigurator2.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        Dim magScaleConfigurator3 As New NLinearScaleConfigurator
        m_OrangeAxis.ScaleConfigurator = magScaleConfigurator3
        magScaleConfigurator3.RulerStyle.FillStyle = New NColorFillStyle(Color.Orange)
        magScaleConfigurator3.RulerStyle.BorderStyle.Color = Color.Orange
        magScaleConfigurator3.InnerMajorTickStyle.LineStyle.Color = Color.Orange
        magScaleConfigurator3.OuterMajorTickStyle.LineStyle.Color = Color.Orange
        magScaleConfigurator3.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.Orange)
        magScaleConfigurator3.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Left, ChartWallType.Back}
        magScaleConfigurator3.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        ' Unlike the other six configurators, this one sets no ShowAtWalls for its major grid.
        Dim magScaleConfigurator4 As New NLinearScaleConfigurator
        m_TurquoiseAxis.ScaleConfigurator = magScaleConfigurator4
        magScaleConfigurator4.RulerStyle.FillStyle = New NColorFillStyle(Color.Turquoise)
        magScaleConfigurator4.RulerStyle.BorderStyle.Color = Color.Turquoise
        magScaleConfigurator4.InnerMajorTickStyle.LineStyle.Color = Color.Turquoise
        magScaleConfigurator4.OuterMajorTickStyle.LineStyle.Color = Color.Turquoise
        magScaleConfigurator4.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.Turquoise)
        magScaleConfigurator4.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        ' Update axis anchors
        UpdateAxisAnchors()

        ' Redraws the control once the header, axes, series and scales are all configured.
        chartControl.Refresh()

        ' axis holds the primary X axis so that its scroll bar events reach this form. A change of
        ' scroll value goes to ScrollBar_ValueChanged, and a scroll bar reset goes to
        ' ScrollBar_Reset.
        axis = m_Chart.Axis(StandardAxis.PrimaryX)
        AddHandler axis.ScrollBar.ValueChanged, AddressOf ScrollBar_ValueChanged
        AddHandler axis.ScrollBar.Reset, AddressOf ScrollBar_Reset

        ' One PrintDocument is created for the form, and every page it prints is drawn by
        ' OnPrintPage.
        m_PrintDocument = New System.Drawing.Printing.PrintDocument()
        AddHandler m_PrintDocument.PrintPage, AddressOf OnPrintPage

    End Sub

    ''' <summary>
    ''' Resetting the X axis scroll bar reloads the history through SubHistoricoWBT306Chart. The
    ''' wait cursor is set for the whole application during the reload. If the call throws, the
    ''' second assignment is skipped and the wait cursor stays set.
    ''' </summary>
    Private Sub ScrollBar_Reset(ByVal sender As Object, ByVal e As EventArgs)
        Application.UseWaitCursor = True
        Call SubHistoricoWBT306Chart()
        Application.UseWaitCursor = False
    End Sub

End Class
