' Sets up three Nevron charts on this form, each plotting Brix against a sensor signal in
' millivolts (attenuation on RF2, phase on RF1 and RF2). Each chart gets a smoothed "Brix
' Estimado" line for the fitted curve and a "Brix medido" point series for measured samples, all
' with the same styling. Each Load routine makes the form an MDI child of frmMain and stores its
' control's first chart, legend and both series in form fields. When the matching option button is
' checked, it then calls the regression routine for that chart. TesteRegressaoDefasagem reads
' phase/Brix pairs from the RF1 grid and fits a fourth-degree polynomial with MathNet's QR method.
' It draws the fitted curve and writes the coefficients and R² to text boxes, so
' LoadChartDefasagem must have set the Defasagem fields before it runs.
Imports System.Data.OleDb
Imports VB = Microsoft.VisualBasic

Imports Nevron.Chart
Imports Nevron.GraphicsCore
Imports Nevron.Chart.WinForm
Imports Nevron.Dom

Imports MathNet.Numerics
Imports MathNet.Numerics.LinearRegression
Imports MathNet.Numerics.LinearAlgebra
Imports MathNet.Numerics.LinearAlgebra.Double

Partial Public Class frmWMT305_Config
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the RF2 attenuation-versus-Brix chart: styles the control, adds the estimated line
    ''' and the measured point series, seeds the line with a single (0, 0) point and, if
    ''' optSinalAtenuacao_RF2 is checked, runs RegressaoAtenuacao_RF2.
    ''' </summary>
    Sub LoadChartAtenuacao_RF2()

        ' Form.MdiParent throws ArgumentException unless frmMain is an MDI container; every Load
        ' routine repeats this assignment, so whichever runs first sets it.
        Me.MdiParent = frmMain
        ' Chart, legend and series go into form fields so other routines can reach them later;
        ' only the control's first chart and first legend are used.
        Chart_Atenuacao_RF2 = ChartControl_Atenuacao_RF2.Charts(0)

        ChartControl_Atenuacao_RF2.Settings.RenderDevice = Nevron.GraphicsCore.RenderDevice.GDI
        ChartControl_Atenuacao_RF2.BackgroundStyle.FillStyle = New NGradientFillStyle(GradientStyle.Horizontal,
                                                                             GradientVariant.Variant2,
                                                                             Color.White,
                                                                             Color.FromArgb(234, 234, 244))

        m_Legend_Atenuacao_RF2 = ChartControl_Atenuacao_RF2.Legends(0)
        m_Legend_Atenuacao_RF2.Data.ExpandMode = LegendExpandMode.RowsFixed
        m_Legend_Atenuacao_RF2.SetPredefinedLegendStyle(PredefinedLegendStyle.Top)

        ' The Y title is turned 270 degrees to read bottom-to-top, and labels show at most two
        ' decimals, e.g. 12.345 shows as 12.35 and 12 as 12.
        Dim scaleConfigurator As NStandardScaleConfigurator = DirectCast((Chart_Atenuacao_RF2.Axis(StandardAxis.PrimaryY).ScaleConfigurator), NStandardScaleConfigurator)
        scaleConfigurator.Title.Angle = New NScaleLabelAngle(ScaleLabelAngleMode.View, 270.0F)
        scaleConfigurator.Title.Text = "BRIX"
        scaleConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")
        Dim scaleConfigurator2 As NStandardScaleConfigurator = DirectCast((Chart_Atenuacao_RF2.Axis(StandardAxis.PrimaryX).ScaleConfigurator), NStandardScaleConfigurator)
        scaleConfigurator2.Title.Angle = New NScaleLabelAngle(ScaleLabelAngleMode.View, 0.0F)
        scaleConfigurator2.Title.Text = "Atenuação (mV)"

        Chart_Atenuacao_RF2.BoundsMode = BoundsMode.Stretch

        ' Same Y-axis configurator as above, cast again to the linear type to reach its grid
        ' style; the cast throws InvalidCastException if the axis holds a non-linear scale.
        Dim ScaleConfigurator3 As NLinearScaleConfigurator = DirectCast((Chart_Atenuacao_RF2.Axis(StandardAxis.PrimaryY).ScaleConfigurator), NLinearScaleConfigurator)
        ScaleConfigurator3.MajorGridStyle.LineStyle.Pattern = LinePattern.Dot
        ScaleConfigurator3.MajorGridStyle.SetShowAtWall(ChartWallType.Floor, True)

        ' The line series is added before the point series; it carries cone markers sized at 1.4%
        ' of the chart, with AutoDepth off so the explicit Depth below applies.
        line_Atenuacao_RF2 = Chart_Atenuacao_RF2.Series.Add(SeriesType.SmoothLine)
        line_Atenuacao_RF2.Name = "Brix Estimado"
        line_Atenuacao_RF2.Legend.Mode = SeriesLegendMode.Series
        line_Atenuacao_RF2.BorderStyle.Color = Color.Indigo
        line_Atenuacao_RF2.BorderStyle.Width = New NLength(2, NGraphicsUnit.Pixel)

        line_Atenuacao_RF2.FillStyle = New NColorFillStyle(Color.Indigo)
        ' With UseXValues on, points sit at their XValues in millivolts rather than at their index
        ' position, which matters because measured signal values are not evenly spaced.
        line_Atenuacao_RF2.UseXValues = True
        line_Atenuacao_RF2.UseZValues = False

        line_Atenuacao_RF2.DataLabelStyle.Visible = False

        line_Atenuacao_RF2.MarkerStyle.Visible = True
        line_Atenuacao_RF2.MarkerStyle.PointShape = PointShape.Cone
        line_Atenuacao_RF2.MarkerStyle.BorderStyle.Color = Color.Indigo
        line_Atenuacao_RF2.MarkerStyle.AutoDepth = False

        line_Atenuacao_RF2.MarkerStyle.Width = New NLength(1.4F, NRelativeUnit.ParentPercentage)
        line_Atenuacao_RF2.MarkerStyle.Height = New NLength(1.4F, NRelativeUnit.ParentPercentage)
        line_Atenuacao_RF2.MarkerStyle.Depth = New NLength(1.4F, NRelativeUnit.ParentPercentage)

        ' Measured samples appear as yellow rhombi sized at 2% of the chart, also positioned by X
        ' value.
        Point_Atenuacao_RF2 = Chart_Atenuacao_RF2.Series.Add(SeriesType.Point)
        Point_Atenuacao_RF2.Name = "Brix medido"

        Point_Atenuacao_RF2.Size = New NLength(2, NRelativeUnit.ParentPercentage)
        Point_Atenuacao_RF2.PointShape = PointShape.Rhombus

        Point_Atenuacao_RF2.FillStyle = New NColorFillStyle(Color.Yellow)
        Point_Atenuacao_RF2.BorderStyle.Color = Color.DarkBlue

        Point_Atenuacao_RF2.DataLabelStyle.Visible = False

        Point_Atenuacao_RF2.UseXValues = True

        ' One-row table used only to feed FillFromDataTable; columns are picked by name, so their
        ' order here does not matter.
        Dim _dt2 As DataTable = New DataTable("Table")
        _dt2.Columns.Add("ValueY", GetType(Double))
        _dt2.Columns.Add("ValueX", GetType(Double))

        ' series_Aten_RF2 is whichever series sits first in the collection; its values are cleared
        ' before the seed is loaded.
        series_Aten_RF2 = Chart_Atenuacao_RF2.Series(0)
        Dim rand As New Random
        series_Aten_RF2.Values.Clear()

        ' Seed row (0, 0): until something replaces it, the line holds one point at the origin.
        _dt2.Rows.Add(0, 0)

        line_Atenuacao_RF2.Values.FillFromDataTable(_dt2, "ValueY")
        line_Atenuacao_RF2.XValues.FillFromDataTable(_dt2, "ValueX")

        line_Atenuacao_RF2.DisplayOnAxis(StandardAxis.PrimaryY, True)

        ' The regression runs only when the attenuation option is checked, and only after both
        ' series fields for this chart have been assigned above.
        If optSinalAtenuacao_RF2.Checked Then
            RegressaoAtenuacao_RF2()
        End If

        ' A tooltip tool is added on every call, so running this routine twice leaves two.
        ChartControl_Atenuacao_RF2.Controller.Tools.Add(New NTooltipTool())

    End Sub

    ''' <summary>
    ''' Same construction as the RF2 attenuation chart but for RF1 phase, with "FASE (mV)" on X and
    ''' no seed row, so the line starts empty until a regression routine fills it.
    ''' </summary>
    Sub LoadChartDefasagem()

        Me.MdiParent = frmMain
        Chart_Defasagem = ChartControl_Defasagem.Charts(0)

        ChartControl_Defasagem.Settings.RenderDevice = Nevron.GraphicsCore.RenderDevice.GDI
        ChartControl_Defasagem.BackgroundStyle.FillStyle = New NGradientFillStyle(GradientStyle.Horizontal,
                                                                             GradientVariant.Variant2,
                                                                             Color.White,
                                                                             Color.FromArgb(234, 234, 244))

        m_Legend_Defasagem = ChartControl_Defasagem.Legends(0)
        m_Legend_Defasagem.Data.ExpandMode = LegendExpandMode.RowsFixed
        m_Legend_Defasagem.SetPredefinedLegendStyle(PredefinedLegendStyle.Top)

        Dim scaleConfigurator As NStandardScaleConfigurator = DirectCast((Chart_Defasagem.Axis(StandardAxis.PrimaryY).ScaleConfigurator), NStandardScaleConfigurator)
        scaleConfigurator.Title.Angle = New NScaleLabelAngle(ScaleLabelAngleMode.View, 270.0F)
        scaleConfigurator.Title.Text = "BRIX"
        scaleConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")
        Dim scaleConfigurator2 As NStandardScaleConfigurator = DirectCast((Chart_Defasagem.Axis(StandardAxis.PrimaryX).ScaleConfigurator), NStandardScaleConfigurator)
        scaleConfigurator2.Title.Angle = New NScaleLabelAngle(ScaleLabelAngleMode.View, 0.0F)
        scaleConfigurator2.Title.Text = "FASE (mV)"

        Chart_Defasagem.BoundsMode = BoundsMode.Stretch

        Dim ScaleConfigurator3 As NLinearScaleConfigurator = DirectCast((Chart_Defasagem.Axis(StandardAxis.PrimaryY).ScaleConfigurator), NLinearScaleConfigurator)
        ScaleConfigurator3.MajorGridStyle.LineStyle.Pattern = LinePattern.Dot
        ScaleConfigurator3.MajorGridStyle.SetShowAtWall(ChartWallType.Floor, True)

        line_Defasagem = Chart_Defasagem.Series.Add(SeriesType.SmoothLine)
        line_Defasagem.Name = "Brix Estimado"
        line_Defasagem.Legend.Mode = SeriesLegendMode.Series
        line_Defasagem.BorderStyle.Color = Color.Indigo
        line_Defasagem.BorderStyle.Width = New NLength(2, NGraphicsUnit.Pixel)

        line_Defasagem.FillStyle = New NColorFillStyle(Color.Indigo)
        line_Defasagem.UseXValues = True
        line_Defasagem.UseZValues = False

        line_Defasagem.DataLabelStyle.Visible = False

        line_Defasagem.MarkerStyle.Visible = True
        line_Defasagem.MarkerStyle.PointShape = PointShape.Cone
        line_Defasagem.MarkerStyle.BorderStyle.Color = Color.Indigo
        line_Defasagem.MarkerStyle.AutoDepth = False

        line_Defasagem.MarkerStyle.Width = New NLength(1.4F, NRelativeUnit.ParentPercentage)
        line_Defasagem.MarkerStyle.Height = New NLength(1.4F, NRelativeUnit.ParentPercentage)
        line_Defasagem.MarkerStyle.Depth = New NLength(1.4F, NRelativeUnit.ParentPercentage)

        Point_Defasagem = Chart_Defasagem.Series.Add(SeriesType.Point)
        Point_Defasagem.Name = "Brix medido"

        Point_Defasagem.Size = New NLength(2, NRelativeUnit.ParentPercentage)
        Point_Defasagem.PointShape = PointShape.Rhombus

        Point_Defasagem.FillStyle = New NColorFillStyle(Color.Yellow)
        Point_Defasagem.BorderStyle.Color = Color.DarkBlue

        Point_Defasagem.DataLabelStyle.Visible = False

        Point_Defasagem.UseXValues = True

        ' This chart follows optSinalDefasagem_RF1; TesteRegressaoDefasagem also fills it, from
        ' dgViewLinDefasagem_RF1.
        If optSinalDefasagem_RF1.Checked Then
            RegressaoDefasagem()
        End If

        ChartControl_Defasagem.Controller.Tools.Add(New NTooltipTool())

    End Sub

    ''' <summary>
    ''' RF2 phase chart, identical to LoadChartDefasagem except for its own control and fields and
    ''' the optSinalDefasagem_RF2 check that triggers RegressaoDefasagem_RF2.
    ''' </summary>
    Sub LoadChartDefasagem_RF2()

        Me.MdiParent = frmMain
        Chart_Defasagem_RF2 = ChartControl_Defasagem_RF2.Charts(0)

        ChartControl_Defasagem_RF2.Settings.RenderDevice = Nevron.GraphicsCore.RenderDevice.GDI
        ChartControl_Defasagem_RF2.BackgroundStyle.FillStyle = New NGradientFillStyle(GradientStyle.Horizontal,
                                                                             GradientVariant.Variant2,
                                                                             Color.White,
                                                                             Color.FromArgb(234, 234, 244))

        m_Legend_Defasagem_RF2 = ChartControl_Defasagem_RF2.Legends(0)
        m_Legend_Defasagem_RF2.Data.ExpandMode = LegendExpandMode.RowsFixed
        m_Legend_Defasagem_RF2.SetPredefinedLegendStyle(PredefinedLegendStyle.Top)

        Dim scaleConfigurator As NStandardScaleConfigurator = DirectCast((Chart_Defasagem_RF2.Axis(StandardAxis.PrimaryY).ScaleConfigurator), NStandardScaleConfigurator)
        scaleConfigurator.Title.Angle = New NScaleLabelAngle(ScaleLabelAngleMode.View, 270.0F)
        scaleConfigurator.Title.Text = "BRIX"
        scaleConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")
        Dim scaleConfigurator2 As NStandardScaleConfigurator = DirectCast((Chart_Defasagem_RF2.Axis(StandardAxis.PrimaryX).ScaleConfigurator), NStandardScaleConfigurator)
        scaleConfigurator2.Title.Angle = New NScaleLabelAngle(ScaleLabelAngleMode.View, 0.0F)
        scaleConfigurator2.Title.Text = "FASE (mV)"

        Chart_Defasagem_RF2.BoundsMode = BoundsMode.Stretch

        Dim ScaleConfigurator3 As NLinearScaleConfigurator = DirectCast((Chart_Defasagem_RF2.Axis(StandardAxis.PrimaryY).ScaleConfigurator), NLinearScaleConfigurator)
        ScaleConfigurator3.MajorGridStyle.LineStyle.Pattern = LinePattern.Dot
        ScaleConfigurator3.MajorGridStyle.SetShowAtWall(ChartWallType.Floor, True)

        line_Defasagem_RF2 = Chart_Defasagem_RF2.Series.Add(SeriesType.SmoothLine)
        line_Defasagem_RF2.Name = "Brix Estimado"
        line_Defasagem_RF2.Legend.Mode = SeriesLegendMode.Series
        line_Defasagem_RF2.BorderStyle.Color = Color.Indigo
        line_Defasagem_RF2.BorderStyle.Width = New NLength(2, NGraphicsUnit.Pixel)

        line_Defasagem_RF2.FillStyle = New NColorFillStyle(Color.Indigo)
        line_Defasagem_RF2.UseXValues = True
        line_Defasagem_RF2.UseZValues = False

        line_Defasagem_RF2.DataLabelStyle.Visible = False

        line_Defasagem_RF2.MarkerStyle.Visible = True
        line_Defasagem_RF2.MarkerStyle.PointShape = PointShape.Cone
        line_Defasagem_RF2.MarkerStyle.BorderStyle.Color = Color.Indigo
        line_Defasagem_RF2.MarkerStyle.AutoDepth = False

        line_Defasagem_RF2.MarkerStyle.Width = New NLength(1.4F, NRelativeUnit.ParentPercentage)
        line_Defasagem_RF2.MarkerStyle.Height = New NLength(1.4F, NRelativeUnit.ParentPercentage)
        line_Defasagem_RF2.MarkerStyle.Depth = New NLength(1.4F, NRelativeUnit.ParentPercentage)

        Point_Defasagem_RF2 = Chart_Defasagem_RF2.Series.Add(SeriesType.Point)
        Point_Defasagem_RF2.Name = "Brix medido"

        Point_Defasagem_RF2.Size = New NLength(2, NRelativeUnit.ParentPercentage)
        Point_Defasagem_RF2.PointShape = PointShape.Rhombus

        Point_Defasagem_RF2.FillStyle = New NColorFillStyle(Color.Yellow)
        Point_Defasagem_RF2.BorderStyle.Color = Color.DarkBlue

        Point_Defasagem_RF2.DataLabelStyle.Visible = False

        Point_Defasagem_RF2.UseXValues = True

        If optSinalDefasagem_RF2.Checked Then
            RegressaoDefasagem_RF2()
        End If

        ChartControl_Defasagem_RF2.Controller.Tools.Add(New NTooltipTool())

    End Sub

    ''' <summary>
    ''' Fits Brix against phase from the RF1 grid and shows the result on the Defasagem chart; it
    ''' depends on Point_Defasagem, line_Defasagem and ChartControl_Defasagem having been set by
    ''' LoadChartDefasagem.
    ''' </summary>
    Sub TesteRegressaoDefasagem()

        Dim pt(6) As Double
        Dim vlr(6) As Double

        pt(0) = 1
        pt(1) = 2
        pt(2) = 3
        pt(3) = 4
        pt(4) = 5
        pt(5) = 6
        pt(6) = 7

        vlr(0) = 1
        vlr(1) = 2
        vlr(2) = 3
        vlr(3) = 4
        vlr(4) = 5
        vlr(5) = 6
        vlr(6) = 7

        Dim ftt1 = SimpleRegression.Fit(pt, vlr).Item1
        Dim ftt2 = SimpleRegression.Fit(pt, vlr).Item2

        Dim fff0 = CDbl(Polynomial.Fit(pt, vlr, 3, DirectRegressionMethod.QR).Coefficients.GetValue(1))

        Dim t1(2) As Double
        Dim t2(2) As Double

        t1(0) = 10
        t1(1) = 20
        t1(2) = 30

        t2(0) = 15
        t2(1) = 20
        t2(2) = 25

        Dim ffl = Fit.Line(t1, t2)
        Dim ff0 = ffl.Item1
        Dim ff1 = ffl.Item2

        Dim fff = Fit.Polynomial(t1, t2, 1, DirectRegressionMethod.QR)

        Dim ct1(6) As Double
        Dim ct2(6) As Double

        ct1(0) = 1
        ct1(1) = 2
        ct1(2) = 3
        ct1(3) = 4
        ct1(4) = 5
        ct1(5) = 6
        ct1(6) = 7

        ct2(0) = 7
        ct2(1) = 8
        ct2(2) = 9
        ct2(3) = 10
        ct2(4) = 11
        ct2(5) = 12
        ct2(6) = 45

        Dim ffff = Fit.Polynomial(ct1, ct2, 3, DirectRegressionMethod.QR)

        Dim fff2 = Fit.Polynomial(t1, t2, 1, DirectRegressionMethod.QR)

        Dim ff = GoodnessOfFit.CoefficientOfDetermination(ct1, ct2)


        ' Any failure below, such as an unset series field, a grid cell that cannot convert to
        ' Double or a failed fit, ends the routine with a message box and can leave the chart
        ' partly updated.
        Try

            ' Only the point values are cleared here; the line is cleared further down, after the
            ' fit has succeeded.
            Point_Defasagem.Values.Clear()

            Dim xxxx() As Double

            ' Each pass grows ffase and fbrix_fase with ReDim Preserve, so after the loop they
            ' hold exactly one entry per grid row, shrinking if the grid lost rows. With zero rows
            ' they stay Nothing after the Erase below, and the fit below then throws.
            Erase ffase, fbrix_fase
            For r = 0 To dgViewLinDefasagem_RF1.Rows.Count - 1
                ReDim Preserve ffase(r)
                ' Column 1 supplies the phase (X) and column 2 the measured Brix (Y); column 0 is
                ' not read.
                ffase(r) = dgViewLinDefasagem_RF1.Rows(r).Cells(1).Value
                ReDim Preserve fbrix_fase(r)
                fbrix_fase(r) = dgViewLinDefasagem_RF1.Rows(r).Cells(2).Value
                ' Points are labelled P0, P1 and so on, and each tooltip shows the Y value looked
                ' up by index r, which matches the new point only because Values was cleared
                ' first.
                Point_Defasagem.AddDataPoint(New NDataPoint(ffase(r), fbrix_fase(r), "P" & r))
                Point_Defasagem.InteractivityStyles.Add(r, New NInteractivityStyle("Valor " & Point_Defasagem.Values.GetValueForIndex(r), CursorType.Default))
            Next


            ' Tools are replaced with a tooltip that appears after 500 ms, stays 5 s and reshows
            ' after 1 s, plus a cursor tool.
            ChartControl_Defasagem.Controller.Tools.Clear()
            Dim CTool3 As New NTooltipTool
            CTool3.AutoPopDelay = 5000
            CTool3.ReshowDelay = 1000
            CTool3.InitialDelay = 500
            ChartControl_Defasagem.Controller.Tools.Add(CTool3)

            Dim cursor As NCursorTool = New NCursorTool()
            ChartControl_Defasagem.Controller.Tools.Add(cursor)

            ' Fit.Polynomial returns coefficients lowest power first, so xxxxx(0) is the constant
            ' and xxxxx(4) the x^4 term; five coefficients are determined only with at least five
            ' distinct phase values.
            Dim xxxxx = Fit.Polynomial(ffase, fbrix_fase, 4, DirectRegressionMethod.QR)

            Fit.Line(ffase, fbrix_fase)
            Fit.Polynomial(ffase, fbrix_fase, 4, DirectRegressionMethod.QR)

            For z As Integer = 0 To ffase.Length - 1
                ReDim Preserve xxxx(z)
                ' Evaluates the quartic at each measured phase; e.g. with coefficients (1, 0, 0,
                ' 0, 2) a phase of 2 gives 2*16 + 1 = 33.
                xxxx(z) = xxxxx(4) * ffase(z) ^ 4 + xxxxx(3) * ffase(z) ^ 3 + xxxxx(2) * ffase(z) ^ 2 + xxxxx(1) * ffase(z) ^ (1) + xxxxx(0)
            Next

            ' Fitted values go in as the modelled series and measured Brix as the observed one, in
            ' that argument order.
            Dim ff2 = GoodnessOfFit.CoefficientOfDetermination(xxxx, fbrix_fase)

            line_Defasagem.Values.Clear()
            line_Defasagem.XValues.Clear()

            ' The curve is sampled only at the measured phases, in grid order, so its shape
            ' between samples comes from the smooth-line drawing rather than from the polynomial
            ' itself.
            For H = 0 To ffase.Length - 1
                line_Defasagem.Values.Add(xxxx(H))
                line_Defasagem.XValues.Add(ffase(H))
                ' Line tooltips round to two decimals, unlike the unrounded point tooltips.
                line_Defasagem.InteractivityStyles.Add(H, New NInteractivityStyle("Valor " & Math.Round(line_Defasagem.Values.GetValueForIndex(H), 2), CursorType.Default))
            Next

            ' The tool list is cleared again and the same tooltip and cursor instances re-added,
            ' leaving exactly these two tools on the control.
            ChartControl_Defasagem.Controller.Tools.Clear()

            CTool3.AutoPopDelay = 5000
            CTool3.ReshowDelay = 1000
            CTool3.InitialDelay = 500
            ChartControl_Defasagem.Controller.Tools.Add(CTool3)
            ChartControl_Defasagem.Controller.Tools.Add(cursor)

            line_Defasagem.UseXValues = True
            line_Defasagem.DisplayOnAxis(StandardAxis.PrimaryY, True)

            ChartControl_Defasagem.Refresh()

            ' Boxes a to e take the coefficients from highest to lowest power, rounded to three
            ' decimals, while R² is rounded to five; the Double-to-String conversion uses the
            ' current culture's decimal separator.
            txtCoef_a_Def.Text = Math.Round(xxxxx(4), 3)
            txtCoef_b_Def.Text = Math.Round(xxxxx(3), 3)
            txtCoef_c_Def.Text = Math.Round(xxxxx(2), 3)
            txtCoef_d_Def.Text = Math.Round(xxxxx(1), 3)
            txtCoef_e_Def.Text = Math.Round(xxxxx(0), 3)
            txtCoefR2_Def.Text = Math.Round(ff2, 5)

        Catch ex As Exception
            VB.MsgBox(ex.Message)
        End Try

    End Sub

End Class
