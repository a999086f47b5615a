' Shows how well the estimated Brix values agree with the measured ones. On load the form builds
' one chart: a point series of measured (x) against estimated (y) Brix, and a smooth line series
' for a straight line fitted to those points. LoadChartValidacao sets up the chart, legend, axes
' and both series, then calls RegressaoValidacao. RegressaoValidacao reads the pairs from the grid
' on frmWMT305_Estatistica into the public arrays and fits the line with MathNet.Numerics. It then
' plots the line and writes its equation and R² as a header. Any exception during that pass is
' shown in a message box.
Imports Nevron.Chart
Imports Nevron.GraphicsCore
Imports Nevron.Chart.WinForm
Imports Nevron.Dom
Imports MathNet.Numerics

Public Class frmWMT305_PlotEstat

    Const nValuesCount As Integer = 8
    ''' <summary>
    ''' Estimated Brix from grid column 3; it is index-aligned with fBRIX_MED and is the y value of
    ''' each point.
    ''' </summary>
    Public fBRIX_EST() As Double
    ''' <summary>
    ''' Measured Brix from grid column 2; it is the x value for both the points and the fitted line.
    ''' </summary>
    Public fBRIX_MED() As Double
    ''' <summary>
    ''' Values of the fitted line at each measured Brix, with the same length and order as
    ''' fBRIX_MED.
    ''' </summary>
    Public fBRIX_ESTEstimado() As Double
    'VALIDACAO CRUZADA GRAFICO   *************************************************************
    Dim Chart_Validacao As NChart
    Dim Point_Validacao As NPointSeries
    Dim line_Validacao As NSmoothLineSeries
    Dim m_Legend_Validacao As NLegend
    Dim series As NSeries
    '****************************************************************************************

    Private Sub frmWMT305_Estatisticavb_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' A fixed single border keeps the user from resizing the form.
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
        LoadChartValidacao()
    End Sub

    Sub LoadChartValidacao()

        ' Makes the form a child of frmMain, so it opens inside that window.
        Me.MdiParent = frmMain

        ' obtem a primeira area grafica 
        Me.Chart_Validacao = Me.m_ChartControl_Validacao.Charts(0)

        ' dispositivo de renderizacao e fundo
        With Me.m_ChartControl_Validacao
            .Settings.RenderDevice = RenderDevice.GDI
            .BackgroundStyle.FillStyle = New NGradientFillStyle(GradientStyle.Horizontal, GradientVariant.Variant2, Color.White, Color.FromArgb(234, 234, 244))
        End With

        ' configura a legenda
        Me.m_Legend_Validacao = Me.m_ChartControl_Validacao.Legends(0)
        With Me.m_Legend_Validacao
            .Data.ExpandMode = LegendExpandMode.HorzWrap
            .SetPredefinedLegendStyle(PredefinedLegendStyle.Bottom)
            ' The legend gets bottom, wrapping layout but stays hidden, so series names are never
            ' drawn.
            .Visible = False
        End With

        ' Configure eixos
        Dim xAxisConfig As NStandardScaleConfigurator = DirectCast(Me.Chart_Validacao.Axis(StandardAxis.PrimaryX).ScaleConfigurator, NStandardScaleConfigurator)
        ' The x-axis title is turned 270 degrees in view space, while the y title stays level.
        xAxisConfig.Title.Angle = New NScaleLabelAngle(ScaleLabelAngleMode.View, 270.0F)
        xAxisConfig.Title.Text = "BRIX MEDIDO (BM)"
        ' Shows at most two decimals, for example 12.5 as "12.5" and 7 as "7".
        xAxisConfig.LabelValueFormatter = New NNumericValueFormatter("#0.##")
        Dim yAxisConfig As NStandardScaleConfigurator = DirectCast(Me.Chart_Validacao.Axis(StandardAxis.PrimaryY).ScaleConfigurator, NStandardScaleConfigurator)
        yAxisConfig.Title.Angle = New NScaleLabelAngle(ScaleLabelAngleMode.View, 0.0F)
        yAxisConfig.Title.Text = "BRIX ESTIMADO (BE)"

        Me.Chart_Validacao.BoundsMode = BoundsMode.Stretch

        ' This cast relies on the x axis having a linear scale; it draws dotted major grid lines
        ' on the back wall.
        With DirectCast(Me.Chart_Validacao.Axis(StandardAxis.PrimaryX).ScaleConfigurator, NLinearScaleConfigurator)
            .MajorGridStyle.LineStyle.Pattern = LinePattern.Dot
            .MajorGridStyle.SetShowAtWall(ChartWallType.Back, True)
        End With

        Me.line_Validacao = DirectCast(Me.Chart_Validacao.Series.Add(SeriesType.SmoothLine), NSmoothLineSeries)
        With Me.line_Validacao
            .Name = "Validação Cruzada"
            .Legend.Mode = SeriesLegendMode.Series
            .BorderStyle.Color = Color.Red
            .BorderStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
            .FillStyle = New NColorFillStyle(Color.Red)
            ' Positions the line by measured Brix instead of by point index.
            .UseXValues = True
            .UseZValues = False
            .DataLabelStyle.Visible = False
            ' Markers are hidden, so the marker settings below have no effect unless they are
            ' turned on.
            .MarkerStyle.Visible = False
            .MarkerStyle.PointShape = PointShape.Cylinder
            .MarkerStyle.BorderStyle.Color = Color.Red
            .MarkerStyle.AutoDepth = False
            .MarkerStyle.Width = New NLength(1.4, NRelativeUnit.ParentPercentage)
            .MarkerStyle.Height = New NLength(1.4, NRelativeUnit.ParentPercentage)
            .MarkerStyle.Depth = New NLength(1.4, NRelativeUnit.ParentPercentage)
        End With

        ' configura serie de pontos (pontos discretos)
        Me.Point_Validacao = DirectCast(Me.Chart_Validacao.Series.Add(SeriesType.Point), NPointSeries)
        With Me.Point_Validacao
            .Name = "Brix medido"
            .Size = New NLength(2.2, NRelativeUnit.ParentPercentage)
            .PointShape = PointShape.Ellipse
            .FillStyle = New NColorFillStyle(Color.Blue)
            .BorderStyle.Color = Color.DarkBlue
            .DataLabelStyle.Visible = False
            .UseXValues = True
        End With

        ' adiciona objetos interativos
        Me.m_ChartControl_Validacao.Controller.Tools.Add(New NTooltipTool)      ' dica de ferramenta
        ' Runs only after both series exist, because the regression writes data into them.
        RegressaoValidacao()

    End Sub
    Sub RegressaoValidacao()
        Try
            Dim HoraSO As Integer = -1
            Dim n As Integer = 0

            ' Clears old points so that running this again does not plot duplicates.
            Me.Point_Validacao.Values.Clear()
            With frmWMT305_Estatistica
                For n = 0 To .dgViewEstatistica.Rows.Count() - 1
                    ' Each row resizes the array to n+1 elements and keeps earlier values, so the
                    ' final length equals the row count.
                    ReDim Preserve fBRIX_MED(n)
                    ' A cell value that cannot convert to Double throws, and the error ends in the
                    ' message box below.
                    fBRIX_MED(n) = .dgViewEstatistica.Rows.Item(n).Cells(2).Value
                    ReDim Preserve fBRIX_EST(n)
                    fBRIX_EST(n) = .dgViewEstatistica.Rows.Item(n).Cells(3).Value
                    ' Each point takes measured Brix as x and estimated Brix as y, and is labelled
                    ' "P" plus its row index.
                    Me.Point_Validacao.AddDataPoint(New NDataPoint((fBRIX_MED(n)), (fBRIX_EST(n)), "P" & n))
                    ' define estilos de interatividade de simbolo 
                    Me.Point_Validacao.InteractivityStyles.Add(n, New NInteractivityStyle("Valor " & Me.Point_Validacao.Values.GetValueForIndex(n)))
                Next n
            End With
            Dim tooltip As New NTooltipTool
            tooltip.AutoPopDelay = 5000
            tooltip.ReshowDelay = 1000
            tooltip.InitialDelay = 500
            Me.m_ChartControl_Validacao.Controller.Tools.Add(tooltip)
            Dim tooltipCursor As New NCursorTool
            Me.m_ChartControl_Validacao.Controller.Tools.Add(tooltipCursor)

            ' A least-squares fit of order 1 solved by QR: p(0) is the intercept and p(1) is the
            ' slope. For example, points (10,11) and (20,19) give slope 0.8 and intercept 3.
            Dim p() As Double = Fit.Polynomial(fBRIX_MED, fBRIX_EST, 1, LinearRegression.DirectRegressionMethod.QR)
            ' If the fit returns NaN, every coefficient is set to zero, so the line and label show
            ' zeros instead of NaN.
            If Double.IsNaN(p(0)) Then
                For h As Integer = 0 To p.Length - 1
                    p(h) = 0.0
                Next
            End If

            Dim R_Estimado As Double = 0

            For n = 0 To fBRIX_MED.Length - 1
                ReDim Preserve fBRIX_ESTEstimado(n)
                ' Raising to the power 1 returns the value unchanged, so this is slope*BM +
                ' intercept. With slope 0.8 and intercept 3, BM=15 gives 15.
                fBRIX_ESTEstimado(n) = ((p(1)) * Math.Pow(fBRIX_MED(n), 1D)) + p(0)
            Next
            ' Compares the fitted values with the grid estimates; a result of 1 means every point
            ' lies on the line.
            R_Estimado = GoodnessOfFit.CoefficientOfDetermination(fBRIX_ESTEstimado, fBRIX_EST)

            ' plota  eixos
            Me.line_Validacao.Values.Clear()
            ' The cast reaches the X list, and both lists are cleared together so that x and y
            ' stay paired by index.
            DirectCast(Me.line_Validacao, NXYScatterSeries).XValues.Clear()
            For n = 0 To fBRIX_MED.Length - 1
                Me.line_Validacao.Values.Add(fBRIX_ESTEstimado(n))
                DirectCast(Me.line_Validacao, NXYScatterSeries).XValues.Add(fBRIX_MED(n))
                ' Line tooltips round to three decimals, for example 15.00049 shows as 15.
                Me.line_Validacao.InteractivityStyles.Add(n, New NInteractivityStyle("Valor " & Math.Round(Me.line_Validacao.Values.GetValueForIndex(n), 3)))
            Next
            ' Removes every tool added so far, including the one from LoadChartValidacao, so the
            ' controller ends with exactly one tooltip tool and one cursor tool.
            Me.m_ChartControl_Validacao.Controller.Tools.Clear()

            tooltip.AutoPopDelay = 5000
            tooltip.ReshowDelay = 1000
            tooltip.InitialDelay = 500

            Me.m_ChartControl_Validacao.Controller.Tools.Add(tooltip)
            Me.m_ChartControl_Validacao.Controller.Tools.Add(tooltipCursor)

            DirectCast(Me.line_Validacao, NXYScatterSeries).UseXValues = True
            Me.line_Validacao.DisplayOnAxis(StandardAxis.PrimaryX, True)

            ' Builds text such as "BE = 0.8 * BM + 3     R^2 = 0.97" from the slope, the intercept
            ' and R², each rounded to two decimals.
            Dim coef_linear As NLabel = Me.m_ChartControl_Validacao.Labels.AddHeader("BE = " &
                                                                                     Math.Round(p(1), 2) & " * BM + " &
                                                                                     Math.Round(p(0), 2) & "     R^2 = " &
                                                                                     Math.Round(R_Estimado, 2))
            coef_linear.TextStyle.FontStyle = New NFontStyle("Palatino Linotype", 13, FontStyle.Regular)
            coef_linear.TextStyle.FillStyle = New NColorFillStyle(Color.MidnightBlue)
            coef_linear.TextStyle.ShadowStyle.Type = ShadowType.Solid
            coef_linear.TextStyle.ShadowStyle.Color = Color.White
            coef_linear.ContentAlignment = ContentAlignment.BottomRight
            ' Places the label at 25% and 2% of the parent, anchored at its bottom-right corner.
            coef_linear.Location = New NPointL(New NLength(25, NRelativeUnit.ParentPercentage), New NLength(2, NRelativeUnit.ParentPercentage))

            ' Redraws the chart so the new points, line and label appear.
            Me.m_ChartControl_Validacao.Refresh()
        Catch ex As Exception
            Dim i As String = ""
            ' Err.Description holds the caught exception's message, which is shown as a warning.
            MsgBox(Err.Description, vbExclamation)
        End Try
    End Sub

    ''' <summary>
    ''' The cmdSair button closes the form.
    ''' </summary>
    Private Sub Button6_Click(sender As System.Object, e As System.EventArgs) Handles cmdSair.Click
        Me.Close()
    End Sub

    Private Sub cmdExportar_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub m_ChartControl_Validacao_Click(sender As System.Object, e As System.EventArgs) Handles m_ChartControl_Validacao.Click

    End Sub
End Class
