' Lets the user enter phase (mV) and Brix pairs in the grid dgViewLinXS, fits a fourth-degree
' polynomial to them with MathNet.Numerics, and plots the result on a Nevron chart. Load builds
' two series: the smooth line "Brix Estimado" for fitted or generated values and the point series
' "Brix medido" for measured pairs. It also seeds the grid. TesteRegressao reads grid column 1 as
' phase and column 2 as Brix, plots them as points, fits the quartic, draws the fitted values on
' the line, and writes the coefficients and R² to text boxes. The fields line, Point and Chart are
' shared by the handlers; Button5 removes and rebinds line and Point, so every handler that uses
' them depends on Load or Button5 having run first.
Imports Nevron
Imports Nevron.Chart
Imports Nevron.Chart.WinForm
Imports Nevron.Dom

Public Class frmWMT305_RegressaoLinear
    ''' <summary>
    ''' GenreateYValues receives this count, and its loop stops one short, so a Button1 click
    ''' produces seven random points at X = 0 to 6.
    ''' </summary>
    Const nValuesCount As Integer = 8
    ''' <summary>
    ''' fbrix and ffase are parallel arrays that TesteRegressao fills from grid columns 2 and 1, one
    ''' element per row, so index i of both describes the same row.
    ''' </summary>
    Dim fbrix() As Double
    Dim ffase() As Double
    ''' <summary>
    ''' First chart of m_ChartControl, assigned in Load and again in Button5; Button4 reads it
    ''' without reassigning it.
    ''' </summary>
    Dim Chart As Nevron.Chart.NChart

    ''' <summary>
    ''' Point and line are set in Load, written by TesteRegressao and Button4, and replaced by new
    ''' series in Button5.
    ''' </summary>
    Dim Point As NPointSeries
    Dim line As NSmoothLineSeries
    ''' <summary>
    ''' Set to Chart.Series.Item(0), whichever series is first in the collection at that moment;
    ''' only its Values are cleared through it.
    ''' </summary>
    Dim series As NSeries
    Public m_Legend As Nevron.Chart.NLegend

    Private Sub frmWMT305_RegressaoLinear_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.MdiParent = My.Forms.frmMain
        ' Disable any rendering settings you have set
        Chart = m_ChartControl.Charts.Item(0)

        Me.m_ChartControl.Settings.RenderDevice = Nevron.GraphicsCore.RenderDevice.GDIPlus
        ' Horizontal gradient background, from white to a pale lavender.
        Me.m_ChartControl.BackgroundStyle.FillStyle = New Nevron.GraphicsCore.NGradientFillStyle(Nevron.GraphicsCore.GradientStyle.Horizontal, Nevron.GraphicsCore.GradientVariant.Variant2, Color.White, Color.FromArgb(234, 234, 244))
        ' add legend
        m_Legend = Me.m_ChartControl.Legends(0)
        ' HorzWrap lets legend entries wrap onto further rows instead of widening the legend.
        m_Legend.Data.ExpandMode = LegendExpandMode.HorzWrap
        m_Legend.SetPredefinedLegendStyle(CType(1, PredefinedLegendStyle))


        ' set axis titles
        Dim m_yAxisStyle As Nevron.Chart.NStandardScaleConfigurator = Chart.Axis(StandardAxis.PrimaryY).ScaleConfigurator
        ' An angle of 270 degrees in view mode rotates the Y title to run bottom to top; the X
        ' title below uses 0 so it reads horizontally.
        m_yAxisStyle.Title.Angle = New Nevron.Chart.NScaleLabelAngle(ScaleLabelAngleMode.View, 270.0F)
        m_yAxisStyle.Title.Text = "BRIX"

        Dim m_xAxisStyle As Nevron.Chart.NStandardScaleConfigurator = Chart.Axis(StandardAxis.PrimaryX).ScaleConfigurator
        m_xAxisStyle.Title.Angle = New Nevron.Chart.NScaleLabelAngle(ScaleLabelAngleMode.View, 0.0F)
        m_xAxisStyle.Title.Text = "FASE (mV)"

        ' Make the content panel size change depending on the labels
        Chart.BoundsMode = Nevron.GraphicsCore.BoundsMode.Stretch


        ' Grid
        Dim linearConfigurator As Nevron.Chart.NLinearScaleConfigurator = CType(Chart.Axis(StandardAxis.PrimaryY).ScaleConfigurator, Nevron.Chart.NLinearScaleConfigurator)
        ' Dotted major gridlines for the Y scale, drawn on the back wall.
        linearConfigurator.MajorGridStyle.LineStyle.Pattern = Nevron.GraphicsCore.LinePattern.Dot
        linearConfigurator.MajorGridStyle.SetShowAtWall(Nevron.Chart.ChartWallType.Back, True)

        ' line is added before Point, so on a chart that starts with no series it is index 0, the
        ' series reached through Series(0) and Item(0) elsewhere in the form.
        line = Chart.Series.Add(SeriesType.SmoothLine)
        line.Name = "Brix Estimado"
        line.Legend.Mode = SeriesLegendMode.Series
        line.BorderStyle.Color = Color.Indigo
        line.BorderStyle.Width = New Nevron.GraphicsCore.NLength(2, Nevron.GraphicsCore.NGraphicsUnit.Pixel)
        line.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.Indigo)
        ' With UseXValues on, points are placed at their XValues rather than at their index;
        ' TesteRegressao and Button4 rely on this to draw against phase.
        line.UseXValues = True
        line.UseZValues = False

        ' Disable data labels
        line.DataLabelStyle.Visible = False

        ' Enable markers
        line.MarkerStyle.Visible = True
        line.MarkerStyle.PointShape = PointShape.Cylinder
        line.MarkerStyle.BorderStyle.Color = Color.Indigo
        ' AutoDepth is off so the explicit Depth below applies; each marker dimension is 1.4
        ' percent of the parent.
        line.MarkerStyle.AutoDepth = False
        line.MarkerStyle.Width = New GraphicsCore.NLength(1.4F, GraphicsCore.NRelativeUnit.ParentPercentage)
        line.MarkerStyle.Height = New GraphicsCore.NLength(1.4F, GraphicsCore.NRelativeUnit.ParentPercentage)
        line.MarkerStyle.Depth = New GraphicsCore.NLength(1.4F, GraphicsCore.NRelativeUnit.ParentPercentage)

        '---------------------------
        '   SERIES 2
        '---------------------------
        Point = Chart.Series.Add(SeriesType.Point)
        Point.Name = "Brix medido"

        ' Point markers are 2 percent of the parent's size.
        Point.Size = New GraphicsCore.NLength(2, GraphicsCore.NRelativeUnit.ParentPercentage)
        Point.PointShape = PointShape.Ellipse
        Point.FillStyle = New GraphicsCore.NColorFillStyle(Color.Yellow)
        Point.BorderStyle.Color = Color.DarkBlue
        Point.DataLabelStyle.Visible = False


        ' Five placeholder points, X first then Y, e.g. (15, 10); TesteRegressao clears them
        ' before adding grid data.
        Point.AddDataPoint(New NDataPoint(15, 10, "Item1"))
        Point.AddDataPoint(New NDataPoint(25, 23, "Item2"))
        Point.AddDataPoint(New NDataPoint(45, 12, "Item3"))
        Point.AddDataPoint(New NDataPoint(55, 24, "Item4"))
        Point.AddDataPoint(New NDataPoint(61, 16, "Item5"))

        Point.UseXValues = True


        ' Rows are added as positional object arrays, so each array must list ValueY before ValueX
        ' to match the column order.
        Dim myTable As New DataTable("Table")
        myTable.Columns.Add("ValueY", GetType(Double))
        myTable.Columns.Add("ValueX", GetType(Double))
        series = Chart.Series.Item(0)

        Dim random As New Random()
        series.Values.Clear()
        For i As Integer = 0 To 9
            ' Decaying curve: i = 0 gives 10, i = 1 about 3.68, i = 2 about 1.35, i = 9 about
            ' 0.0012.
            Dim value As Double = 10 * Math.Exp(-i)
            myTable.Rows.Add(New Object() {value, i})
        Next i
        ' Values and XValues come from the same table, so row order keeps each Y paired with its
        ' X.
        line.Values.FillFromDataTable(myTable, "ValueY")
        line.XValues.FillFromDataTable(myTable, "ValueX")
        line.DisplayOnAxis(StandardAxis.PrimaryY, True)


        ' Seeds five rows of three cells; columns 1 and 2 become phase and Brix in TesteRegressao.
        ' For l = 3 the row is (3, 3, -7), so the seeded Brix is 2 minus phase squared, a
        ' parabola.
        dgViewLinXS.Rows.Clear()
        For l = 1 To 5
            dgViewLinXS.Rows.Add(New String() {l, l, (-l * l + 2)})
        Next
        ' Add a tooltip tool so the user could live view the data
        m_ChartControl.Controller.Tools.Add(New NTooltipTool())
    End Sub

    Public Sub OnChartMouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
    End Sub
#Region "Gensão de Dados"
    ''' <summary>
    ''' Refills the first series with random values in [0, 20) at X equal to the index; the loop
    ''' runs while i &lt; nCount - 1, so nCount = 8 yields indexes 0 to 6. CType to NXYScatterSeries
    ''' throws InvalidCastException if series 0 is not of that kind.
    ''' </summary>
    Private Sub GenreateYValues(ByVal nCount As Integer)
        Dim chart As NChart = m_ChartControl.Charts(0)
        Dim series As NSeries = chart.Series(0)

        Dim random As New Random()
        series.Values.Clear()
        ' Clearing XValues together with Values keeps both lists the same length before refilling.
        CType(series, NXYScatterSeries).XValues.Clear()
        Dim i As Integer = 0
        Do While i < (nCount - 1)
            series.Values.Add( _
               random.NextDouble() * 20)
            CType(series, NXYScatterSeries).XValues.Add(i)
            ' Each tooltip is keyed by the data point index and shows "Valor " followed by the
            ' value just added.
            series.InteractivityStyles.Add(i, New GraphicsCore.NInteractivityStyle("Valor " & _
                 series.Values.GetValueForIndex(i), GraphicsCore.CursorType.Default))
            i += 1
        Loop

        ' Add a tooltip tool so the user
        '  could live view the data
        m_ChartControl.Controller.Tools.Clear()
        Dim newTooltip As New NTooltipTool()
        ' Delays are in milliseconds: a tip stays up for 5 s, the next one waits 1 s, and the
        ' first appears after 0.5 s.
        newTooltip.AutoPopDelay = 5000
        newTooltip.ReshowDelay = 1000
        newTooltip.InitialDelay = 500
        m_ChartControl.Controller.Tools.Add(newTooltip)
        ' Woraround added to clear the mouse cursor to last point
        Dim newCursor As New NCursorTool()
        m_ChartControl.Controller.Tools.Add(newCursor)

    End Sub

 
#End Region
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        GenreateYValues(nValuesCount)
        ' Refresh makes the control redraw with the new values.
        m_ChartControl.Refresh()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        TesteRegressao()
    End Sub
    ''' <summary>
    ''' Reads every grid row into ffase and fbrix, replaces the point series with those pairs, and
    ''' fits a quartic by QR decomposition. It then evaluates the quartic at each phase, draws the
    ''' fitted values on line, and shows the coefficients and R².
    ''' </summary>
    Public Sub TesteRegressao()
        Dim x1() As Double = {1, 2, 3, 4, 5, 6, 7}
        Dim y1() As Double = {1, 2, 3, 4, 5, 6, 7}

        Dim constantValue As Double = MathNet.Numerics.LinearRegression.SimpleRegression.Fit(x1, y1).Item1
        Dim _slopeValue As Double = MathNet.Numerics.LinearRegression.SimpleRegression.Fit(x1, y1).Item2

        Dim _coeffB As Double = MathNet.Numerics.Polynomial.Fit(x1, y1, 3, MathNet.Numerics.LinearRegression.DirectRegressionMethod.QR).Coefficients.GetValue(1)

        ' Linear regression using primitives, directly from data
        Dim x() As Double = {10, 20, 30}
        Dim y() As Double = {15, 20, 25}

        Dim p0 As Tuple(Of Double, Double) = MathNet.Numerics.Fit.Line(x, y)
        Dim _c0 As Double = p0.Item1
        Dim _c1 As Double = p0.Item2

        Dim p1() As Double = MathNet.Numerics.Fit.Polynomial(x, y, 1, MathNet.Numerics.LinearRegression.DirectRegressionMethod.QR)
        Dim x7() As Double = {1, 2, 3, 4, 5, 6, 7}
        Dim y7() As Double = {7, 8, 9, 10, 11, 12, 45}
        Dim varP0() As Double = MathNet.Numerics.Fit.Polynomial(x7, y7, 3, MathNet.Numerics.LinearRegression.DirectRegressionMethod.QR)
        Dim varL1() As Double = MathNet.Numerics.Fit.Polynomial(x, y, 1, MathNet.Numerics.LinearRegression.DirectRegressionMethod.QR)

        Dim rSquared As Double = MathNet.Numerics.GoodnessOfFit.CoefficientOfDetermination(x7, y7)
        ' put together the scatter chart for the data    
        Point.Values.Clear()
        ' Both lists are cleared so Point holds only the grid rows afterwards.
        Point.XValues.Clear()
        ' ReDim Preserve grows each array to cont + 1, so after the loop both lengths equal the
        ' row count. Cell values are converted implicitly to Double, and a non-numeric cell throws
        ' InvalidCastException.
        For cont = 0 To dgViewLinXS.Rows.Count - 1
            ReDim Preserve ffase(cont)
            ffase(cont) = dgViewLinXS.Rows(cont).Cells(1).Value()
            ReDim Preserve fbrix(cont)
            fbrix(cont) = dgViewLinXS.Rows(cont).Cells(2).Value()
            ' X is phase, Y is Brix, and the label is "P" plus the row index.
            Point.AddDataPoint(New NDataPoint(ffase(cont), fbrix(cont), "P" & cont))
            Point.InteractivityStyles.Add(cont, New GraphicsCore.NInteractivityStyle("Valor " & _
                                                  Point.Values.GetValueForIndex(cont), GraphicsCore.CursorType.Default))
        Next
        Point.UseXValues = True
        ' Tools are reset so the new interactivity styles are served by one tooltip and one cursor
        ' tool.
        m_ChartControl.Controller.Tools.Clear()
        ' Add a tooltip tool so the user 
        ' could live view the data
        Dim newTooltip1 As New NTooltipTool()
        newTooltip1.AutoPopDelay = 5000
        newTooltip1.ReshowDelay = 1000
        newTooltip1.InitialDelay = 500
        m_ChartControl.Controller.Tools.Add(newTooltip1)
        ' Woraround added to clear the mouse cursor to last point
        Dim newCursor1 As New NCursorTool()
        m_ChartControl.Controller.Tools.Add(newCursor1)

        ' Regression of node ordem 

        Dim regresssaoP4() As Double = MathNet.Numerics.Fit.Polynomial(ffase, fbrix, 4, MathNet.Numerics.LinearRegression.DirectRegressionMethod.QR)
        Dim primeiros As Tuple(Of Double, Double) = MathNet.Numerics.Fit.Line(ffase, fbrix)
        Dim p4P2() As Double = MathNet.Numerics.Fit.Polynomial(ffase, fbrix, 4, MathNet.Numerics.LinearRegression.DirectRegressionMethod.QR)
        Dim ordem4() As Double
        ' ordem4(i) is the fitted Brix at the i-th measured phase; with the seeded coefficients,
        ' phase 3 gives 2 - 9 = -7.
        For i As Integer = 0 To ffase.Length - 1
            ReDim Preserve ordem4(i)
            ordem4(i) = regresssaoP4(4) * Math.Pow(ffase(i), 4) + regresssaoP4(3) * Math.Pow(ffase(i), 3) + regresssaoP4(2) * Math.Pow(ffase(i), 2) + regresssaoP4(1) * Math.Pow(ffase(i), 1) + regresssaoP4(0)
        Next
        ' Compares fitted with measured Brix. Five rows with distinct phases let a quartic pass
        ' through every point, so this comes out as 1 apart from rounding.
        Dim rSquared2 As Double = MathNet.Numerics.GoodnessOfFit.CoefficientOfDetermination(ordem4, fbrix)

        ' The fitted curve is drawn only at the measured phases, in grid row order; sorting with
        ' Button6 first gives increasing X along the line.
        line.Values.Clear()
        line.XValues.Clear()
        For i As Integer = 0 To ffase.Length - 1
            line.Values.Add(ordem4(i))
            line.XValues.Add(ffase(i))
            line.InteractivityStyles.Add(i, New GraphicsCore.NInteractivityStyle("Valor " & _
                                                  line.Values.GetValueForIndex(i), GraphicsCore.CursorType.Default))
        Next
        ' This second clear drops the tools just added, and the same two instances are added
        ' again, leaving the tooltip followed by the cursor tool.
        m_ChartControl.Controller.Tools.Clear()
        ' Add a tooltip tool so the user 
        ' could live view the data
        newTooltip1.AutoPopDelay = 5000
        newTooltip1.ReshowDelay = 1000
        newTooltip1.InitialDelay = 500
        m_ChartControl.Controller.Tools.Add(newTooltip1)
        ' Woraround added to clear the mouse cursor to last point

        m_ChartControl.Controller.Tools.Add(newCursor1)

        m_ChartControl.Refresh()
        ' txtCoef_a gets the x⁴ coefficient and txtCoef_e the constant, each rounded to three
        ' decimals, so -0.99996 shows as -1.
        txtCoef_a.Text = Math.Round(regresssaoP4(4), 3)
        txtCoef_b.Text = Math.Round(regresssaoP4(3), 3)
        txtCoef_c.Text = Math.Round(regresssaoP4(2), 3)
        txtCoef_d.Text = Math.Round(regresssaoP4(1), 3)
        txtCoef_e.Text = Math.Round(regresssaoP4(0), 3)
        txtCoefR2.Text = Math.Round(rSquared2, 3)
    End Sub

    Private Sub m_ChartControl_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_ChartControl.Click

    End Sub

    Private Sub m_ChartControl_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles m_ChartControl.MouseClick
        Dim teste As Integer = 0
    End Sub

    Private Sub m_ChartControl_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_ChartControl.MouseLeave
        Dim teste As Integer = 0
    End Sub

    Private Sub m_ChartControl_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles m_ChartControl.MouseMove
        Dim teste As Integer = 0
    End Sub

    ''' <summary>
    ''' Each click appends a new line series holding 30 to 35 at index positions and a point series
    ''' copying those six values. The points get tooltips "0" to "5", and Series(0) is left as it
    ''' was.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim chart As NChart = m_ChartControl.Charts(0) ' activeChart
        'creating and configuring a line seriese

        Dim lineSeries1 As New NLineSeries()
        lineSeries1.DataLabelStyle.Visible = False
        lineSeries1.MarkerStyle.Visible = False

        ' populating the values of the line series
        Dim i As Integer = 30
        While i <= 35
            lineSeries1.Values.Add(i)
            i += 1
        End While

        'Creating, configuring, and populating a Point Series
        Dim pointSeries1 As New NPointSeries()

        Dim j As Integer = 0
        While (j <= (lineSeries1.Values.Count - 1))
            pointSeries1.Values.Add(lineSeries1.Values.Item(j))
            pointSeries1.InteractivityStyles.Add(j, j.ToString())
            j += 1
        End While

        ' adding series to the chart
        chart.Series.Add(pointSeries1)
        ' The point series is added before the line series, so it sits earlier in the collection.
        chart.Series.Add(lineSeries1)

        ' make sure the chart data can be traversed
        ' have to add tooltip tool since only then can 
        ' interactivestyles show, in general interactivityStyles only work with tools
        m_ChartControl.Controller.Tools.Add(New NTooltipTool())


    End Sub

    ''' <summary>
    ''' Plots the raw grid pairs on line without fitting.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click

        ' Method 2 : Add data by loading a datatable
        Dim myTable As New DataTable("Table")
        myTable.Columns.Add("ValueY", GetType(Double))
        myTable.Columns.Add("ValueX", GetType(Double))
        ' series is the first series in the collection, and only its Values are cleared here;
        ' line's lists are replaced by the fills below anyway.
        series = Chart.Series.Item(0)

        Dim random As New Random()
        series.Values.Clear()

        For i As Integer = 0 To (dgViewLinXS.Rows.Count - 1)
            ' valx holds Brix (column 2) and goes into ValueY, while valy holds phase (column 1)
            ' and goes into ValueX. The line therefore shows Brix against phase, matching the
            ' orientation TesteRegressao uses for Point.
            Dim valx As Double = dgViewLinXS.Rows.Item(i).Cells(2).Value
            Dim valy As Double = dgViewLinXS.Rows.Item(i).Cells(1).Value
            myTable.Rows.Add(New Object() {valx, valy})
        Next i
        line.Values.FillFromDataTable(myTable, "ValueY")
        line.XValues.FillFromDataTable(myTable, "ValueX")
        line.DisplayOnAxis(StandardAxis.PrimaryY, True)
        m_ChartControl.Refresh()
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' Repeats the Load setup; the earlier line and Point are removed and both are rebound to
        ' newly added series.
        Chart = m_ChartControl.Charts(0)
        ' Removal uses the stored references, so series added by Button3 stay on the chart.
        Chart.Series.Remove(Me.line)
        Chart.Series.Remove(Me.Point)
        ' Disable any rendering settings you have set
        Me.m_ChartControl.Settings.RenderDevice = Nevron.GraphicsCore.RenderDevice.GDIPlus
        Me.m_ChartControl.BackgroundStyle.FillStyle = New Nevron.GraphicsCore.NGradientFillStyle(Nevron.GraphicsCore.GradientStyle.Horizontal, Nevron.GraphicsCore.GradientVariant.Variant2, Color.White, Color.FromArgb(234, 234, 244))
        ' add legend
        m_Legend = Me.m_ChartControl.Legends(0)
        m_Legend.Data.ExpandMode = LegendExpandMode.HorzWrap
        m_Legend.SetPredefinedLegendStyle(CType(1, PredefinedLegendStyle))


        ' set axis titles
        Dim m_yAxisStyle As Nevron.Chart.NStandardScaleConfigurator = Chart.Axis(StandardAxis.PrimaryY).ScaleConfigurator
        m_yAxisStyle.Title.Angle = New Nevron.Chart.NScaleLabelAngle(ScaleLabelAngleMode.View, 270.0F)
        m_yAxisStyle.Title.Text = "BRIX"

        Dim m_xAxisStyle As Nevron.Chart.NStandardScaleConfigurator = Chart.Axis(StandardAxis.PrimaryX).ScaleConfigurator
        m_xAxisStyle.Title.Angle = New Nevron.Chart.NScaleLabelAngle(ScaleLabelAngleMode.View, 0.0F)
        m_xAxisStyle.Title.Text = "FASE (mV)"

        ' Make the content panel size change depending on the labels
        Chart.BoundsMode = Nevron.GraphicsCore.BoundsMode.Stretch


        ' Grid
        Dim linearConfigurator As Nevron.Chart.NLinearScaleConfigurator = CType(Chart.Axis(StandardAxis.PrimaryY).ScaleConfigurator, Nevron.Chart.NLinearScaleConfigurator)
        linearConfigurator.MajorGridStyle.LineStyle.Pattern = Nevron.GraphicsCore.LinePattern.Dot
        linearConfigurator.MajorGridStyle.SetShowAtWall(Nevron.Chart.ChartWallType.Back, True)

        line = Chart.Series.Add(SeriesType.SmoothLine)
        line.Name = "Brix Estimado"
        line.Legend.Mode = SeriesLegendMode.Series
        line.BorderStyle.Color = Color.Indigo
        line.BorderStyle.Width = New Nevron.GraphicsCore.NLength(2, Nevron.GraphicsCore.NGraphicsUnit.Pixel)
        line.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.Indigo)
        line.UseXValues = True
        line.UseZValues = False

        ' Disable data labels
        line.DataLabelStyle.Visible = False

        ' Enable markers
        line.MarkerStyle.Visible = True
        line.MarkerStyle.PointShape = PointShape.Cylinder
        line.MarkerStyle.BorderStyle.Color = Color.Indigo
        line.MarkerStyle.AutoDepth = False
        line.MarkerStyle.Width = New GraphicsCore.NLength(1.4F, GraphicsCore.NRelativeUnit.ParentPercentage)
        line.MarkerStyle.Height = New GraphicsCore.NLength(1.4F, GraphicsCore.NRelativeUnit.ParentPercentage)
        line.MarkerStyle.Depth = New GraphicsCore.NLength(1.4F, GraphicsCore.NRelativeUnit.ParentPercentage)

        '---------------------------
        '   SERIES 2
        '---------------------------
        Point = Chart.Series.Add(SeriesType.Point)
        Point.Name = "Brix medido"

        Point.Size = New GraphicsCore.NLength(2, GraphicsCore.NRelativeUnit.ParentPercentage)
        Point.PointShape = PointShape.Ellipse
        Point.FillStyle = New GraphicsCore.NColorFillStyle(Color.Yellow)
        Point.BorderStyle.Color = Color.DarkBlue
        Point.DataLabelStyle.Visible = False


        Dim myTable As New DataTable("Table")
        myTable.Columns.Add("ValueY", GetType(Double))
        myTable.Columns.Add("ValueX", GetType(Double))
        series = Chart.Series.Item(0)

        Dim random As New Random()
        series.Values.Clear()
        For i As Integer = 0 To 9
            ' Same decaying curve as in Load at twice the height: i = 0 gives 20, i = 1 about
            ' 7.36.
            Dim value As Double = 20 * Math.Exp(-i)
            myTable.Rows.Add(New Object() {value, i})
        Next i
        line.Values.FillFromDataTable(myTable, "ValueY")
        line.XValues.FillFromDataTable(myTable, "ValueX")
        line.DisplayOnAxis(StandardAxis.PrimaryY, True)


        dgViewLinXS.Rows.Clear()
        For l = 1 To 5
            ' Resets the grid to five rows with the index in column 0 and zero phase and Brix.
            dgViewLinXS.Rows.Add(New String() {l, 0, 0})
        Next
        ' Add a tooltip tool so the user could live view the data
        m_ChartControl.Controller.Tools.Add(New NTooltipTool())
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click

        ' Automatic mode lets users also sort column 1 by clicking its header.
        dgViewLinXS.Columns(1).SortMode = DataGridViewColumnSortMode.Automatic

        ' Sorts rows by phase ascending; TesteRegressao reads rows in displayed order, so the
        ' fitted line then runs left to right.
        dgViewLinXS.Sort(dgViewLinXS.Columns(1), System.ComponentModel.ListSortDirection.Ascending)
    End Sub
End Class
