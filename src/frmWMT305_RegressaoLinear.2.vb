' Draws a calibration chart of Brix against phase in millivolts on one Nevron chart: measured
' readings appear as yellow points and an estimated curve as a smooth indigo line. On load the
' chart styling and both series are built, and the grid dgViewLinXS gets five rows where column 1
' holds phase and column 2 holds Brix. TesteRegressao reads those two columns into the shared
' arrays ffase and fbrix and fits a fourth-degree polynomial with Math.NET. It then redraws the
' line from the fitted values and shows the five coefficients and R². Other buttons plot random or
' raw grid data, rebuild the chart and reset the grid, or sort the grid by phase.
Imports Nevron.Chart
Imports Nevron.Chart.WinForm
Imports Nevron.GraphicsCore
Imports MathNet

Imports MathNet.Numerics
Imports MathNet.Numerics.LinearRegression


Public Class frmWMT305_RegressaoLinear

    Private Const nValuesCount As Integer = 8

    ''' <summary>
    ''' Parallel arrays filled by TesteRegressao: index i of ffase and fbrix comes from the same
    ''' grid row i, phase from column 1 and Brix from column 2.
    ''' </summary>
    Dim fbrix() As Double
    Dim ffase() As Double

    ''' <summary>
    ''' First chart of m_ChartControl, set on load and again in Button5_Click; Point and line are
    ''' both added to it.
    ''' </summary>
    Dim Chart As NChart

    Dim Point As NPointSeries
    Dim line As NSmoothLineSeries
    Dim series As NSeries


    Public m_Legend As NLegend

    Private Sub frmWMT305_RegressaoLinear_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Opens the form as an MDI child of the default frmMain instance.
        Me.MdiParent = frmMain
        Chart = m_ChartControl.Charts(0)

        m_ChartControl.Settings.RenderDevice = RenderDevice.GDI
        Me.m_ChartControl.BackgroundStyle.FillStyle = New NGradientFillStyle(GradientStyle.Horizontal, GradientVariant.Variant2, _
             System.Drawing.Color.White, System.Drawing.Color.FromArgb(234, 234, 244))

        ' configure the legend
        m_Legend = m_ChartControl.Legends(0)
        m_Legend.Data.ExpandMode = LegendExpandMode.HorzWrap
        m_Legend.SetPredefinedLegendStyle(PredefinedLegendStyle.Top)

        ' set the axis titles
        Dim scale1 As NStandardScaleConfigurator = Chart.Axis(StandardAxis.PrimaryY).ScaleConfigurator
        ' A 270 degree angle in view mode runs the Y title bottom-to-top beside the vertical axis.
        scale1.Title.Angle = New NScaleLabelAngle(ScaleLabelAngleMode.View, 270.0F)
        scale1.Title.Text = "BRIX"
        '

        Dim scaleX As NStandardScaleConfigurator = Chart.Axis(StandardAxis.PrimaryX).ScaleConfigurator
        scaleX.Title.Angle = New NScaleLabelAngle(ScaleLabelAngleMode.View, 0.0F)
        scaleX.Title.Text = "FASE (mV)"

        ' stretch the plot area
        Chart.BoundsMode = BoundsMode.Stretch
        '
        ' configure the y axis
        '
        ' configure the y axis grid
        Dim yScale As NLinearScaleConfigurator = Chart.Axis(StandardAxis.PrimaryY).ScaleConfigurator

        ' show and configure the major grid
        yScale.MajorGridStyle.LineStyle.Pattern = LinePattern.Dot
        yScale.MajorGridStyle.SetShowAtWall(ChartWallType.Back, True)

        ' create the smooth line series instance
        Me.line = CType(Chart.Series.Add(SeriesType.SmoothLine), NSmoothLineSeries)

        ' set series name
        Me.line.Name = "Brix Estimado"
        Me.line.Legend.Mode = SeriesLegendMode.Series


        ' use a stroke to draw the line and fill the markers
        Me.line.BorderStyle.Color = Color.Indigo
        Me.line.BorderStyle.Width = New NLength(2, NGraphicsUnit.Pixel)
        Me.line.FillStyle = New NColorFillStyle(Color.Indigo)

        ' With X values on, the line is plotted against the XValues collection rather than point
        ' index, which lets the fitted curve sit at the measured phases.
        Me.line.UseXValues = True
        Me.line.UseZValues = False

        'customize the series label style
        Me.line.DataLabelStyle.Visible = False

        ' customize the series marker style
        Me.line.MarkerStyle.Visible = True
        Me.line.MarkerStyle.PointShape = PointShape.Cylinder
        Me.line.MarkerStyle.BorderStyle.Color = Color.Indigo
        Me.line.MarkerStyle.AutoDepth = False
        ' Marker width, height and depth are each 1.4 percent of the parent, so markers scale with
        ' the chart size.
        Me.line.MarkerStyle.Width = New NLength(1.4, NRelativeUnit.ParentPercentage)
        Me.line.MarkerStyle.Height = New NLength(1.4, NRelativeUnit.ParentPercentage)
        Me.line.MarkerStyle.Depth = New NLength(1.4, NRelativeUnit.ParentPercentage)

        '*************
        ' Ponto Brix
        '*************
        Me.Point = CType(Chart.Series.Add(SeriesType.Point), NPointSeries)

        ' set series name
        Me.Point.Name = "Brix medido"

        ' set point shape and size
        Me.Point.Size = New NLength(2, NRelativeUnit.ParentPercentage)
        Me.Point.PointShape = PointShape.Ellipse

        ' set fill and border style
        Me.Point.FillStyle = New NColorFillStyle(Color.Yellow)
        Me.Point.BorderStyle.Color = Color.DarkBlue

        ' disable the data labels
        Me.Point.DataLabelStyle.Visible = False

        ' create the data points
        Me.Point.AddDataPoint(New NDataPoint(15, 10, "Item1"))
        Me.Point.AddDataPoint(New NDataPoint(25, 23, "Item2"))
        Me.Point.AddDataPoint(New NDataPoint(45, 12, "Item3"))
        Me.Point.AddDataPoint(New NDataPoint(55, 24, "Item4"))
        Me.Point.AddDataPoint(New NDataPoint(61, 16, "Item5"))

        Me.Point.UseXValues = True

        ' Linha
        Dim dt As New DataTable("Table")
        dt.Columns.Add("ValueY", GetType(Double))
        dt.Columns.Add("ValueX", GetType(Double))
        ' Series(0) is read after both series were added, so it is the chart's first series,
        ' whichever that is; only its Values are cleared.
        Me.series = Chart.Series(0)
        Dim rGen As New Random()

        Me.series.Values.Clear()

        Dim dY As Double
        Dim i As Integer

        For i = 0 To 9
            ' Placeholder curve 10·e^(−i) for x = 0 to 9: x = 0 gives 10, x = 1 gives about 3.68,
            ' x = 9 gives about 0.0012.
            dY = 10 * Math.Exp(-i)
            dt.Rows.Add(dY, i)
        Next

        ' Rows were added as (Y, X), matching the column order, so ValueY and ValueX stay paired
        ' by row.
        Me.line.Values.FillFromDataTable(dt, "ValueY")
        Me.line.XValues.FillFromDataTable(dt, "ValueX")

        ' show the series on the primary y axis
        Me.line.DisplayOnAxis(StandardAxis.PrimaryY, True)

        dgViewLinXS.Rows.Clear()

        ' Seeds the grid with row i = (i, i, 2 − i²), so phases 1 to 5 get Brix 1, −2, −7, −14 and
        ' −23; the values go in as strings.
        For i = 1 To 5
            Dim row() As String = _
            {i, i, (-i * i) + 2}

            dgViewLinXS.Rows.Add(row)
        Next

        m_ChartControl.Controller.Tools.Add(New NTooltipTool())
    End Sub

    Sub OnChartMouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs)

    End Sub

    ''' <summary>
    ''' Replaces the first series with random Y values in [0, 20) at X = 0, 1, 2 and so on, each
    ''' with a hover text of "Valor " plus the value. The loop stops at nCount − 1, so a call with 8
    ''' adds seven points, X = 0 to 6. The cast to NXYScatterSeries requires the first series to
    ''' have XValues. Tools are then cleared and a tooltip tool and a cursor tool are added.
    ''' </summary>
    Private Sub GenreateYValues(nCount As Integer)
        ' get the first series
        Dim series As NSeries = m_ChartControl.Charts(0).Series(0)

        ' fill the series with random values
        Dim rGen As New Random

        series.Values.Clear()
        CType(series, NXYScatterSeries).XValues.Clear()
        Dim i As Integer = 0

        While (i < (nCount - 1))
            series.Values.Add(rGen.NextDouble() * 20)
            CType(series, NXYScatterSeries).XValues.Add(i)
            ' add interactivity style
            series.InteractivityStyles.Add(i, New NInteractivityStyle("Valor " & series.Values.GetValueForIndex(i), CursorType.Default))

            ' The counter is also the interactivity key, so each style refers to the point just
            ' added.
            i = i + 1
        End While

        ' create tooltip tool
        Me.m_ChartControl.Controller.Tools.Clear()
        Dim tootTipTool As New NTooltipTool
        ' set different values for the tooltip
        tootTipTool.AutoPopDelay = 5000
        tootTipTool.ReshowDelay = 1000
        tootTipTool.InitialDelay = 500
        m_ChartControl.Controller.Tools.Add(tootTipTool)

        ' add cursor tool
        Dim cursorTool As New NCursorTool()
        m_ChartControl.Controller.Tools.Add(cursorTool)

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        GenreateYValues(8)
        m_ChartControl.Refresh()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        TesteRegressao()
    End Sub


    ' Exemplo rotina RegressaoLinear
    '
    Public Sub TesteRegressao()

        Dim a0 As Double
        Dim a1 As Double

        Dim coeficients As Polynomial
        '
        'Samples
        Dim vx As Double() = {1.0, 2.0, 3.0, 4.0, 5.0, 6.0, 7.0}
        Dim vy As Double() = {1.0, 2.0, 3.0, 4.0, 5.0, 6.0, 7.0}

        'Simple Linear Regression
        a0 = SimpleRegression.Fit(vx, vy).Item1
        ' Fit returns (intercept, slope); for this data y = x, so a0 is 0 and a1 is 1.
        a1 = SimpleRegression.Fit(vx, vy).Item2

        'Polynomial Linear Regression
        coeficients = Polynomial.Fit(vx, vy, 3)
        ' Coefficients are in ascending power, so index 1 is the linear term.
        Dim b1 As Double = coeficients.Coefficients.GetValue(1)

        'Exemplo Simple linear regression to a line
        'y = ax + b
        Dim x2() As Double = {10, 20, 30}
        Dim y2() As Double = {15, 20, 25}
        Dim a As Double
        Dim b As Double
        ' Item1 is the intercept and Item2 the slope: for (10,15), (20,20), (30,25) the slope is
        ' 0.5 and the intercept 10, so a = 10 and b = 0.5.
        Dim result = Fit.Line(x2, y2)
        a = result.Item1
        b = result.Item2
        Dim coef0 As Double() = Fit.Polynomial(x2, y2, 1)

        'Compute the best-fit polynomial
        '   y = ax^3 + bx^2 + cx + d
        Dim x As Double() = {1.0, 2.0, 3.0, 4.0, 5.0, 6.0, 7.0}
        Dim y4() As Double = {7.0, 8.0, 9.0, 10.0, 11.0, 12.0, 45.0}

        'Polyfit the data to 3rd degree polynomial and with the default QR decomposition (stable)
        Dim coefs As Double() = Fit.Polynomial(x, y4, 3)

        Dim coef1 As Double() = Fit.Polynomial(x2, y2, 1)

        ' Compute the coefficient of determination
        Dim coeffDeterm As Double = GoodnessOfFit.CoefficientOfDetermination(x, y4)

        ' Exemplo Brixmetro

        Point.Values.Clear()
        Point.XValues.Clear()

        Dim i As Integer
        For i = 0 To dgViewLinXS.Rows.Count - 1

            ' Each pass grows both arrays to upper bound i, so after the loop their length equals
            ' the row count. With zero rows they keep their earlier contents.
            ReDim Preserve ffase(i)
            ' CType converts the cell's object value, so a string such as "3" becomes 3.0 and an
            ' empty cell (Nothing) becomes 0.
            ffase(i) = CType(dgViewLinXS.Rows(i).Cells(1).Value, Double)

            ReDim Preserve fbrix(i)
            fbrix(i) = CType(dgViewLinXS.Rows(i).Cells(2).Value, Double)

            ' The label "P" & i is the point's name, and the same index i keys its hover text.
            Me.Point.AddDataPoint(New NDataPoint(CType(ffase(i), Double), CType(fbrix(i), Double), "P" & i))
            Me.Point.InteractivityStyles.Add(i, New NInteractivityStyle("Valor " & Me.Point.Values.GetValueForIndex(i), CursorType.Default))
        Next

        Me.Point.UseXValues = True


        ' create tooltip tool
        Me.m_ChartControl.Controller.Tools.Clear()
        Dim tootTipTool As New NTooltipTool
        ' set different values for the tooltip
        tootTipTool.AutoPopDelay = 5000
        tootTipTool.ReshowDelay = 1000
        tootTipTool.InitialDelay = 500
        m_ChartControl.Controller.Tools.Add(tootTipTool)

        ' add cursor tool
        Dim cursorTool As New NCursorTool()
        m_ChartControl.Controller.Tools.Add(cursorTool)


        ' A degree-4 fit has five unknowns. With the five grid rows from load it passes through
        ' every point and comes out as 2 − x², so result4(0) = 2, result4(2) = −1 and the others
        ' are near 0.
        Dim result4 = Fit.Polynomial(ffase, fbrix, 4, DirectRegressionMethod.QR)

        Dim result3 = Fit.Line(ffase, fbrix)
        Dim result5 = Fit.Polynomial(ffase, fbrix, 4, DirectRegressionMethod.QR)

        Dim vy4() As Double
        For i = 0 To ffase.Length - 1
            ReDim Preserve vy4(i)
            ' Evaluates the fitted polynomial at each measured phase, using result4(k) as the
            ' coefficient of x^k. With the load data this gives back 1, −2, −7, −14, −23.
            vy4(i) = result4(4) * (Math.Pow(ffase(i), 4)) + result4(3) * (Math.Pow(ffase(i), 3)) + result4(2) * (Math.Pow(ffase(i), 2)) + result4(1) * (Math.Pow(ffase(i), 1)) + result4(0)

        Next

        Dim rr4 As Double
        ' R² compares the fitted values against the measured Brix; an exact fit through five
        ' points gives 1.
        rr4 = GoodnessOfFit.CoefficientOfDetermination(vy4, fbrix)

        Me.line.Values.Clear()
        Me.line.XValues.Clear()

        ' The line gets one point per measured phase, in grid order. Sorting the grid by phase
        ' first (Button6) makes the smooth line run left to right.
        For i = 0 To ffase.Length - 1

            Me.line.Values.Add(vy4(i))
            Me.line.XValues.Add(ffase(i))

            Me.line.InteractivityStyles.Add(i, New NInteractivityStyle("Valor " & Me.line.Values.GetValueForIndex(i), CursorType.Default))

        Next

        ' create tooltip tool
        Me.m_ChartControl.Controller.Tools.Clear()
        ' set different values for the tooltip
        tootTipTool.AutoPopDelay = 5000
        tootTipTool.ReshowDelay = 1000
        tootTipTool.InitialDelay = 500
        m_ChartControl.Controller.Tools.Add(tootTipTool)

        ' add cursor tool
        m_ChartControl.Controller.Tools.Add(cursorTool)


        m_ChartControl.Refresh()


        ' Apresentaçao coeficientes calculados
        txtCoef_a.Text = CType(Math.Round(result4(4), 3), String)
        txtCoef_b.Text = CType(Math.Round(result4(3), 3), String)
        txtCoef_c.Text = CType(Math.Round(result4(2), 3), String)
        txtCoef_d.Text = CType(Math.Round(result4(1), 3), String)
        txtCoef_e.Text = CType(Math.Round(result4(0), 3), String)
        txtCoefR2.Text = CType(Math.Round(rr4, 3), String)

    End Sub

    Private Sub m_ChartControl_Click(sender As Object, e As EventArgs) Handles m_ChartControl.Click

    End Sub

    Private Sub m_ChartControl_MouseClick(sender As Object, e As MouseEventArgs) Handles m_ChartControl.MouseClick

    End Sub

    Private Sub m_ChartControl_MouseLeave(sender As Object, e As EventArgs) Handles m_ChartControl.MouseLeave

    End Sub

    Private Sub m_ChartControl_MouseMove(sender As Object, e As MouseEventArgs) Handles m_ChartControl.MouseMove

    End Sub

    ''' <summary>
    ''' Adds a new line series with values 30 to 35 and a point series copying them, each point's
    ''' hover text being its index. Every click adds two more series and another tooltip tool,
    ''' because nothing is cleared.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Dim chart0 As NChart = m_ChartControl.Charts(0)
        '
        ' Teste calculo linear regression 
        '
        Dim nf As Integer

        Dim series1 As New NLineSeries()

        series1.DataLabelStyle.Visible = False
        series1.MarkerStyle.Visible = False
        For nf = 30 To 35
            series1.Values.Add(nf)
        Next

        Dim series2 As New NPointSeries()
        Dim i As Integer

        For i = 0 To series1.Values.Count - 1
            series2.Values.Add(series1.Values(i))
            series2.InteractivityStyles.Add(i, i.ToString())
        Next

        chart0.Series.Add(series2)
        chart0.Series.Add(series1)

        m_ChartControl.Controller.Tools.Add(New NTooltipTool())

    End Sub

    ''' <summary>
    ''' Plots the raw grid data on the line without fitting: Brix from column 2 as Y and phase from
    ''' column 1 as X, in grid order.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Dim dt As New DataTable("Table")
        dt.Columns.Add("ValueY", GetType(Double))
        dt.Columns.Add("ValueX", GetType(Double))
        Me.series = Chart.Series(0)
        Dim rGen As New Random()

        Me.series.Values.Clear()
        Dim id As Integer

        For id = 0 To dgViewLinXS.Rows.Count - 1

            ' Arguments follow the DataTable column order (ValueY, ValueX), so Brix is passed
            ' first.
            dt.Rows.Add(CType(dgViewLinXS.Rows(id).Cells(2).Value, Double), CType(dgViewLinXS.Rows(id).Cells(1).Value, Double))

        Next

        Me.line.Values.FillFromDataTable(dt, "ValueY")
        Me.line.XValues.FillFromDataTable(dt, "ValueX")

        ' show the series on the primary y axis
        Me.line.DisplayOnAxis(StandardAxis.PrimaryY, True)

        m_ChartControl.Refresh()

    End Sub

    ''' <summary>
    ''' Removes the current line and point series and repeats the load-time chart setup, creating
    ''' fresh line and Point series. Point is left empty, the line shows 20·e^(−i) for x = 0 to 9,
    ''' and the grid is reset to five rows of (i, 0, 0).
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Chart = m_ChartControl.Charts(0)
        ' Removing the old series before adding new ones keeps the chart from holding duplicate
        ' line and point series; the fields are then pointed at the new ones.
        Chart.Series.Remove(Me.line)
        Chart.Series.Remove(Me.Point)

        m_ChartControl.Settings.RenderDevice = RenderDevice.GDI
        Me.m_ChartControl.BackgroundStyle.FillStyle = New NGradientFillStyle(GradientStyle.Horizontal, GradientVariant.Variant2, _
             System.Drawing.Color.White, System.Drawing.Color.FromArgb(234, 234, 244))

        ' configure the legend
        m_Legend = m_ChartControl.Legends(0)
        m_Legend.Data.ExpandMode = LegendExpandMode.HorzWrap
        m_Legend.SetPredefinedLegendStyle(PredefinedLegendStyle.Top)

        ' set the axis titles
        Dim scale1 As NStandardScaleConfigurator = Chart.Axis(StandardAxis.PrimaryY).ScaleConfigurator
        scale1.Title.Angle = New NScaleLabelAngle(ScaleLabelAngleMode.View, 270.0F)
        scale1.Title.Text = "BRIX"
        '

        Dim scaleX As NStandardScaleConfigurator = Chart.Axis(StandardAxis.PrimaryX).ScaleConfigurator
        scaleX.Title.Angle = New NScaleLabelAngle(ScaleLabelAngleMode.View, 0.0F)
        scaleX.Title.Text = "FASE (mV)"

        ' stretch the plot area
        Chart.BoundsMode = BoundsMode.Stretch
        '
        ' configure the y axis
        '
        ' configure the y axis grid
        Dim yScale As NLinearScaleConfigurator = Chart.Axis(StandardAxis.PrimaryY).ScaleConfigurator

        ' show and configure the major grid
        yScale.MajorGridStyle.LineStyle.Pattern = LinePattern.Dot
        yScale.MajorGridStyle.SetShowAtWall(ChartWallType.Back, True)

        ' create the smooth line series instance
        Me.line = CType(Chart.Series.Add(SeriesType.SmoothLine), NSmoothLineSeries)

        ' set series name
        Me.line.Name = "Brix Estimado"
        Me.line.Legend.Mode = SeriesLegendMode.Series


        ' use a stroke to draw the line and fill the markers
        Me.line.BorderStyle.Color = Color.Indigo
        Me.line.BorderStyle.Width = New NLength(2, NGraphicsUnit.Pixel)
        Me.line.FillStyle = New NColorFillStyle(Color.Indigo)

        Me.line.UseXValues = True
        Me.line.UseZValues = False

        'customize the series label style
        Me.line.DataLabelStyle.Visible = False

        ' customize the series marker style
        Me.line.MarkerStyle.Visible = True
        Me.line.MarkerStyle.PointShape = PointShape.Cylinder
        Me.line.MarkerStyle.BorderStyle.Color = Color.Indigo
        Me.line.MarkerStyle.AutoDepth = False
        Me.line.MarkerStyle.Width = New NLength(1.4, NRelativeUnit.ParentPercentage)
        Me.line.MarkerStyle.Height = New NLength(1.4, NRelativeUnit.ParentPercentage)
        Me.line.MarkerStyle.Depth = New NLength(1.4, NRelativeUnit.ParentPercentage)

        '*************
        ' Ponto Brix
        '*************
        Me.Point = CType(Chart.Series.Add(SeriesType.Point), NPointSeries)

        ' set series name
        Me.Point.Name = "Brix medido"

        ' set point shape and size
        Me.Point.Size = New NLength(2, NRelativeUnit.ParentPercentage)
        Me.Point.PointShape = PointShape.Ellipse

        ' set fill and border style
        Me.Point.FillStyle = New NColorFillStyle(Color.Yellow)
        Me.Point.BorderStyle.Color = Color.DarkBlue

        ' disable the data labels
        Me.Point.DataLabelStyle.Visible = False

        ' Linha
        Dim dt As New DataTable("Table")
        dt.Columns.Add("ValueY", GetType(Double))
        dt.Columns.Add("ValueX", GetType(Double))
        Me.series = Chart.Series(0)
        Dim rGen As New Random()

        Me.series.Values.Clear()

        Dim dY As Double
        Dim i As Integer

        For i = 0 To 9
            ' Twice the load-time curve: x = 0 gives 20 and x = 1 gives about 7.36.
            dY = 20 * Math.Exp(-i)
            dt.Rows.Add(dY, i)
        Next

        Me.line.Values.FillFromDataTable(dt, "ValueY")
        Me.line.XValues.FillFromDataTable(dt, "ValueX")

        ' show the series on the primary y axis
        Me.line.DisplayOnAxis(StandardAxis.PrimaryY, True)

        ' Reiniciar tabela a zero

        dgViewLinXS.Rows.Clear()

        For i = 1 To 5
            ' Phase and Brix are reset to 0 while column 0 keeps the row number 1 to 5.
            Dim row() As String = _
            {i, 0, 0}

            dgViewLinXS.Rows.Add(row)
        Next

        m_ChartControl.Controller.Tools.Add(New NTooltipTool())

    End Sub

    ''' <summary>
    ''' Sorts the grid rows by phase (column 1) in ascending order, so TesteRegressao and Button4
    ''' then read the points in increasing phase.
    ''' </summary>
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        dgViewLinXS.Columns(1).SortMode = DataGridViewColumnSortMode.Automatic
        dgViewLinXS.Sort(dgViewLinXS.Columns(1), ComponentModel.ListSortDirection.Ascending)
    End Sub
End Class
