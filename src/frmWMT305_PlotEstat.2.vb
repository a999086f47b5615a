' Plots each row of the grid on frmWMT305_Estatistica as a point, with measured Brix on the X axis
' and estimated Brix on the Y axis, then fits a straight line through those points and draws it.
' When the form loads, LoadChartValidacao styles the chart and creates the two series, then calls
' RegressaoValidacao. RegressaoValidacao reads the grid into the public arrays, fills both series
' and adds a header showing the fitted equation and R². The series fields must be set before
' RegressaoValidacao runs, because it writes into them.
Imports MathNet.Numerics
Imports MathNet.Numerics.Statistics
Imports Nevron
Imports Nevron.Chart
Imports Nevron.Chart.WinForm
Imports Nevron.System

Public Class frmWMT305_PlotEstat
    Const nValuesCount = 8
    ''' <summary>
    ''' Holds the estimated Brix for each grid row, read from cell index 3. ReDim Preserve grows it
    ''' by one slot per row, so after a load its length equals the grid's row count.
    ''' </summary>
    Public fBRIX_EST() As Double
    ''' <summary>
    ''' Holds the measured Brix for each grid row, read from cell index 2. It is the X data for both
    ''' the fit and the plot.
    ''' </summary>
    Public fBRIX_MED() As Double

    ''' <summary>
    ''' Holds the fitted line's value at each measured Brix, using the same index as fBRIX_MED.
    ''' </summary>
    Public fBRIX_ESTEstimado() As Double

    Private Chart_Validacao As NChart
    Private Point_Validacao As NPointSeries
    Private line_Validacao As NSmoothLineSeries
    Private m_Legend_Validacao As NLegend
    Private series As Nevron.Chart.NSeries
    Private Sub frmWMT305_Estatisticavb_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        LoadChartValidacao()
    End Sub

    Public Sub LoadChartValidacao()
        ' Attaches this form to frmMain as its MDI parent before the chart is built.
        Me.MdiParent = frmMain
        Chart_Validacao = m_ChartControl_Validacao.Charts(0)
        m_ChartControl_Validacao.Settings.RenderDevice = GraphicsCore.RenderDevice.GDI
        ' set chart control background fill style 
        m_ChartControl_Validacao.BackgroundStyle.FillStyle = New GraphicsCore.NGradientFillStyle(GraphicsCore.GradientStyle.Horizontal, _
                                                                                                 GraphicsCore.GradientVariant.Variant2, _
                                                                                                 Color.White, Color.FromArgb(234, 234, 244))
        ' get reference to the legend 
        m_Legend_Validacao = m_ChartControl_Validacao.Legends(0)
        ' setup legend 
        m_Legend_Validacao.Data.ExpandMode = LegendExpandMode.RowsFixed
        m_Legend_Validacao.SetPredefinedLegendStyle(PredefinedLegendStyle.Top)
        ' With the legend hidden, the two series are told apart only by colour and by the header
        ' equation.
        m_Legend_Validacao.Visible = False
        ' set scale title for the Y axis 

        Dim timeScaleConfig As NStandardScaleConfigurator = Chart_Validacao.Axis(StandardAxis.PrimaryY).ScaleConfigurator
        ' Rotates the Y-axis title by 270 degrees so it reads along the vertical axis.
        timeScaleConfig.Title.Angle = New NScaleLabelAngle(ScaleLabelAngleMode.ScaleAligned, 270)
        timeScaleConfig.Title.Text = "BRIX ESTIMADO (BE)"
        ' sets label formatter for each label value in the axis 
        timeScaleConfig.LabelValueFormatter = New Dom.NNumericValueFormatter("#0.##")
        Dim timeScaleConfig1 As NStandardScaleConfigurator = Chart_Validacao.Axis(StandardAxis.PrimaryX).ScaleConfigurator
        timeScaleConfig1.Title.Angle = New NScaleLabelAngle(ScaleLabelAngleMode.ScaleAligned, 0)
        timeScaleConfig1.Title.Text = "BRIX MEDIDO (BM)"


        ' make the content panel fill the chart rectangle 
        Chart_Validacao.BoundsMode = GraphicsCore.BoundsMode.Stretch

        ' get reference to the linear scale configurator of the Y scale 

        Dim fValScaleConfig As NLinearScaleConfigurator = Chart_Validacao.Axis(StandardAxis.PrimaryY).ScaleConfigurator
        ' set dotted major grid for the Y scale 
        fValScaleConfig.MajorGridStyle.LineStyle.Pattern = GraphicsCore.LinePattern.Dot
        ' enable major grid lines over the X-Z wall 
        fValScaleConfig.MajorGridStyle.SetShowAtWall(ChartWallType.Floor, True)
        ' This red smooth line shows the fitted regression line. Its markers are hidden, so only
        ' the curve through the fitted values is drawn.
        line_Validacao = DirectCast(Chart_Validacao.Series.Add(SeriesType.SmoothLine), NSmoothLineSeries)
        line_Validacao.Name = "Validação Cruzada"
        line_Validacao.Legend.Mode = SeriesLegendMode.Series
        line_Validacao.BorderStyle.Color = Color.Red
        line_Validacao.BorderStyle.Width = New GraphicsCore.NLength(3, GraphicsCore.NGraphicsUnit.Pixel)
        line_Validacao.FillStyle = New GraphicsCore.NColorFillStyle(Color.Red)
        ' Places each value at its own X value rather than at its index, so the line lines up with
        ' the scatter points.
        line_Validacao.UseXValues = True
        line_Validacao.UseZValues = False
        line_Validacao.DataLabelStyle.Visible = False
        line_Validacao.MarkerStyle.Visible = False
        line_Validacao.MarkerStyle.PointShape = PointShape.Cylinder
        line_Validacao.MarkerStyle.BorderStyle.Color = Color.Red
        line_Validacao.MarkerStyle.AutoDepth = False
        line_Validacao.MarkerStyle.Width = New GraphicsCore.NLength(1.4F, GraphicsCore.NRelativeUnit.ParentPercentage)
        line_Validacao.MarkerStyle.Height = New GraphicsCore.NLength(1.4F, GraphicsCore.NRelativeUnit.ParentPercentage)
        line_Validacao.MarkerStyle.Depth = New GraphicsCore.NLength(1.4F, GraphicsCore.NRelativeUnit.ParentPercentage)


        ' Scatter series for the raw rows: blue ellipses, each at (measured, estimated).
        Point_Validacao = Chart_Validacao.Series.Add(SeriesType.Point)
        Point_Validacao.Name = "Brix medido"
        Point_Validacao.Size = New GraphicsCore.NLength(2.2, GraphicsCore.NRelativeUnit.ParentPercentage)
        Point_Validacao.PointShape = PointShape.Ellipse
        Point_Validacao.FillStyle = New GraphicsCore.NColorFillStyle(Color.Blue)
        Point_Validacao.BorderStyle.Color = Color.DarkBlue
        Point_Validacao.DataLabelStyle.Visible = False
        Point_Validacao.UseXValues = True

        m_ChartControl_Validacao.Controller.Tools.Add(New NTooltipTool())
        ' Runs last, after both series exist, because RegressaoValidacao fills them.
        RegressaoValidacao()
    End Sub

    ''' <summary>
    ''' Reads the grid, fits estimated = slope * measured + intercept by least squares, plots the
    ''' points and the line, and labels the chart. Any exception, such as a cell that cannot convert
    ''' to Double, is caught and shown in a message box.
    ''' </summary>
    Sub RegressaoValidacao()
        Try
            Dim c As Integer
            c = 0
            ' Clears the old points so that a repeat call does not add the rows twice.
            Point_Validacao.Values.Clear()

            With frmWMT305_Estatistica
                For c = 0 To .dgViewEstatistica.Rows.Count - 1
                    ReDim Preserve fBRIX_MED(c)
                    fBRIX_MED(c) = .dgViewEstatistica.Rows(c).Cells(2).Value
                    ReDim Preserve fBRIX_EST(c)
                    fBRIX_EST(c) = .dgViewEstatistica.Rows(c).Cells(3).Value
                    ' Each point gets a label "P" plus its row index, for example "P0" for the
                    ' first row.
                    Point_Validacao.AddDataPoint(New NDataPoint(fBRIX_MED(c), fBRIX_EST(c), "P" & CStr(c)))

                    ' Builds a hover text for point c from the value the series stored at index c.
                    Point_Validacao.InteractivityStyles.Add(c, _
                     New GraphicsCore.NInteractivityStyle("Valor " & "" & Point_Validacao.Values.GetValueForIndex(c), GraphicsCore.CursorType.Default))
                Next
            End With
            Dim _toolTool As Nevron.Chart.WinForm.NTooltipTool
            _toolTool = New Nevron.Chart.WinForm.NTooltipTool
            _toolTool.AutoPopDelay = 5000
            _toolTool.ReshowDelay = 1000
            _toolTool.InitialDelay = 500
            m_ChartControl_Validacao.Controller.Tools.Add(_toolTool)

            Dim _CursorTool As Nevron.Chart.WinForm.NCursorTool
            _CursorTool = New Nevron.Chart.WinForm.NCursorTool
            m_ChartControl_Validacao.Controller.Tools.Add(_CursorTool)


            ' Fits a first-order polynomial, whose coefficients come back in ascending order:
            ' Param(0) is the intercept and Param(1) is the slope. For example, rows (10, 11) and
            ' (20, 21) give Param = {1, 1}.
            Dim Param() As Double = Fit.Polynomial(fBRIX_MED, fBRIX_EST, 1)

            ' If the fit produces a NaN intercept, every coefficient is set to zero, so the drawn
            ' line lies flat at 0.
            If Double.IsNaN(Param(0)) Then
                For i = 0 To Param.Length - 1
                    Param(i) = 0
                Next
            End If
            Dim GoF_R2 As Double
            GoF_R2 = 0
            For c = 0 To fBRIX_MED.Length - 1
                ReDim Preserve fBRIX_ESTEstimado(c)
                ' Math.Pow(x, 1) is just x, so this is slope * BM + intercept. For example, with
                ' slope 0.9 and intercept 1.5, a BM of 20 gives 19.5.
                fBRIX_ESTEstimado(c) = Param(1) * Math.Pow(fBRIX_MED(c), 1) + Param(0)
            Next
            ' Computes R² by comparing the fitted values with the observed estimated Brix.
            GoF_R2 = GoodnessOfFit.CoefficientOfDetermination(fBRIX_ESTEstimado, fBRIX_EST)
            ' Both value lists are cleared together so that Y values and X values stay paired by
            ' index.
            line_Validacao.Values.Clear()
            line_Validacao.XValues.Clear()
            For c = 0 To fBRIX_MED.Length - 1
                line_Validacao.Values.Add(fBRIX_ESTEstimado(c))
                line_Validacao.XValues.Add(fBRIX_MED(c))

                line_Validacao.InteractivityStyles.Add(c, _
                                 New GraphicsCore.NInteractivityStyle("Valor " & "" & Math.Round(line_Validacao.Values.GetValueForIndex(c), 3), GraphicsCore.CursorType.Default))

            Next
            ' Clears every tool added so far, including the one from LoadChartValidacao. From here
            ' on, only the tooltip and cursor tools below are active.
            m_ChartControl_Validacao.Controller.Tools.Clear()

            _toolTool.AutoPopDelay = 5000
            _toolTool.ReshowDelay = 1000
            _toolTool.InitialDelay = 500
            m_ChartControl_Validacao.Controller.Tools.Add(_toolTool)
            m_ChartControl_Validacao.Controller.Tools.Add(_CursorTool)
            line_Validacao.UseXValues = True
            ' if you want the line serie to participate in the automatic calculations of the
            ' the axis ranges (Y-Axis) - then set this property to true
            line_Validacao.DisplayOnAxis(StandardAxis.PrimaryY, True)
            ' add a header label
            Dim label As NLabel = m_ChartControl_Validacao.Labels.AddHeader("BE = " & (Math.Round(Param(1), 2) & " * BM + " & Math.Round(Param(0), 2)) & "     R^2 = " & Math.Round(GoF_R2, 2))
            ' set text style of the label

            label.TextStyle.FontStyle = New GraphicsCore.NFontStyle("Palatino Linotype", 13, FontStyle.Regular)
            label.TextStyle.FillStyle = New GraphicsCore.NColorFillStyle(Color.MidnightBlue)
            label.TextStyle.ShadowStyle.Type = GraphicsCore.ShadowType.Solid
            label.TextStyle.ShadowStyle.Color = Color.White
            ' align label's content in the bottom right of the client rectangle
            label.ContentAlignment = ContentAlignment.BottomRight
            ' set label's location relative to the chart client area
            label.Location = New GraphicsCore.NPointL( _
             New GraphicsCore.NLength(25, GraphicsCore.NRelativeUnit.ParentPercentage), _
             New GraphicsCore.NLength(2, GraphicsCore.NRelativeUnit.ParentPercentage))

            ' Redraws the control so the new series and header appear.
            m_ChartControl_Validacao.Refresh()
        Catch ex As Exception
            ' Err.Description holds the same message as ex here.
            MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        End Try
      
    End Sub
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles cmdSair.Click
        ' Closing the form discards the chart. The public arrays live only as long as this form
        ' instance does.
        Me.Close()
    End Sub

    Private Sub cmdExportar_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub m_ChartControl_Validacao_Click(sender As Object, e As EventArgs) Handles m_ChartControl_Validacao.Click

    End Sub
End Class
