Imports Nevron.Chart
Imports Nevron.GraphicsCore
Imports Nevron.Chart.WinForm
Imports Nevron.Dom

Public Class frmTesteChar

    Private Sub frmTesteChar_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Charts(0) comes from the chart state the designer loads from resources.
        Dim chartcartesiano As NCartesianChart = NChartControl1.Charts(0)

        '-----------------------------------------------------------------------------------------
        ' Add a line series to the chart
        Dim pointSeries As NLineSeries = chartcartesiano.Series.Add(SeriesType.Line)

        '-----------------------------------------------------------------------------------------
        ' Define my datatable
        Dim dt As New DataTable("Table")
        ' Add Columns to datatable to contain axis values
        dt.Columns.Add("ValueY1", GetType(System.Double))
        dt.Columns.Add("DateTime", GetType(System.DateTime))
        ' Get data in a datatable

        For i As Integer = 1 To 5
            ' Each pass sleeps one second so every row gets a later timestamp and the X values
            ' stay distinct; the Load handler blocks the form for about five seconds.
            Threading.Thread.Sleep(1000)
            ' i is an Integer; the DataTable stores it in the Double column ValueY1.
            Dim row1 As Object() = New Object() {i, DateTime.Now}

            dt.Rows.Add(row1)
        Next

        ' Set Values and XValues with datatable values
        pointSeries.Values.FillFromDataTable(dt, "ValueY1")
        ' Both fills read the same rows in order, so Values(n) pairs with XValues(n).
        pointSeries.XValues.FillFromDataTable(dt, "DateTime")

        '-----------------------------------------------------------------------------------------
        ' Display this series on the primary Y axis
        pointSeries.DisplayOnAxis(StandardAxis.PrimaryY, True)

        pointSeries.Name = "Series 1"
        ' XValues only position the points when this is True.
        pointSeries.UseXValues = True

        pointSeries.BorderStyle.Width = New NLength(0, NGraphicsUnit.Pixel)
        pointSeries.FillStyle = New NColorFillStyle(System.Drawing.Color.Red)
        pointSeries.DataLabelStyle.Visible = False
        pointSeries.InflateMargins = True


        '-----------------------------------------------------------------------------------------

        Dim dateTimeScaleConfigurator As New NDateTimeScaleConfigurator()
        ' Disable unit sensitive format
        dateTimeScaleConfigurator.EnableUnitSensitiveFormatting = False
        ' Set axis label format
        dateTimeScaleConfigurator.LabelValueFormatter = New NDateTimeValueFormatter("dd/MM/yy HH:mm:ss")
        ' Set the scale configurator of the X axis
        chartcartesiano.Axis(StandardAxis.PrimaryX).ScaleConfigurator = dateTimeScaleConfigurator

        ' The designer sets AutoRefresh to False, so changes only show after an explicit Refresh.
        chartcartesiano.Refresh()

    End Sub
    Private Sub Funciona()

        Dim chartcartesiano As NCartesianChart = NChartControl1.Charts(0)
        '-----------------------------------------------------------------------------------------
        ' Instantiate a point series and complete its property values

        Dim pointSeries As NPointSeries = New NPointSeries()
        pointSeries.Name = "Series 1"
        pointSeries.UseXValues = True

        pointSeries.BorderStyle.Width = New NLength(0, NGraphicsUnit.Pixel)
        pointSeries.FillStyle = New NColorFillStyle(System.Drawing.Color.Red)
        pointSeries.DataLabelStyle.Visible = False
        pointSeries.InflateMargins = True

        '-----------------------------------------------------------------------------------------
        ' Add data points

        Dim rnd As System.Random = New Random()

        Dim currentTime As DateTime = DateTime.Now

        For i As Integer = 0 To 10
            ' Next(100) yields 0 to 99.
            pointSeries.Values.Add(rnd.[Next](100))
            pointSeries.XValues.Add(currentTime)
            ' The loop runs 0 To 10, giving 11 points one minute apart and spanning ten minutes.
            currentTime += New TimeSpan(0, 1, 0)
        Next

        chartcartesiano.Series.Add(pointSeries)
        '-----------------------------------------------------------------------------------------

        Dim dateTimeScaleConfigurator As New NDateTimeScaleConfigurator()
        ' Disable unit sensitive format
        dateTimeScaleConfigurator.EnableUnitSensitiveFormatting = False
        ' Set axis label format
        dateTimeScaleConfigurator.LabelValueFormatter = New NDateTimeValueFormatter("dd/MM/yy HH:mm:ss")
        ' Set the scale configurator of the X axis
        chartcartesiano.Axis(StandardAxis.PrimaryX).ScaleConfigurator = dateTimeScaleConfigurator

        NChartControl1.Refresh()

    End Sub


End Class
