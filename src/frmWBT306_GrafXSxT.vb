Imports Nevron
Imports Nevron.Chart.WinForm
Imports Nevron.Chart
Imports Nevron.Dom
Imports Nevron.GraphicsCore
Imports Garravel.Mod_General

Public Class frmWBT306_GrafXSxT

    ''' <summary>
    ''' These fields are set in Sub_InitializeControle and are Nothing until the constructor has
    ''' run.
    ''' </summary>
    Dim m_Chart As NChart
    Dim m_BlueAxis As NAxis
    Dim NlineCanalXS As NLineSeries

    Private Sub frmWBT306_GrafXSxT_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        SubUpdateWBT306_GrafXSxT()

    End Sub

    ''' <summary>
    ''' Each call queries the whole log again and refills the series, so calling it repeatedly
    ''' refreshes the chart rather than adding to it.
    ''' </summary>
    Public Sub SubUpdateWBT306_GrafXSxT(Optional ByVal pintSequence As Integer = 0)

        Try

            Dim intIDEqui As Integer = 0
            Dim strNomeEqui As String = ""

            Sub_GetIDandNomeEqui(intIDEqui, strNomeEqui)

            Dim MyODBCConnection As New Data.OleDb.OleDbConnection
            Dim objCMD As New Data.OleDb.OleDbCommand
            Dim objDA As New Data.OleDb.OleDbDataAdapter
            Dim dt As DataTable

            MyODBCConnection.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & Mod_General.gstrFilePathLOG

            objCMD.Connection = MyODBCConnection

            ' The equipment name becomes part of the table name, so any "]" is doubled to keep the
            ' name inside the bracketed identifier. Sorting by Index plots the records in the
            ' order they were logged.
            objCMD.CommandText = "SELECT * FROM [" & Replace(strNomeEqui, "]", "]]") & "_Log] ORDER BY [Index] ASC  ; "

            objDA.SelectCommand = objCMD

            dt = New DataTable

            objDA.Fill(dt)

            ' All three fills read the same table, so values, X dates and labels stay aligned row
            ' by row. The columns XS, Date_Time and TAG must exist, or the Catch below runs.
            NlineCanalXS.Values.Clear()
            NlineCanalXS.Values.FillFromDataTable(dt, "XS")
            NlineCanalXS.XValues.Clear()
            NlineCanalXS.XValues.FillFromDataTable(dt, "Date_Time")
            NlineCanalXS.Labels.Clear()
            NlineCanalXS.Labels.FillFromDataTable(dt, "TAG")

            ' Configuração o canal XS 
            Dim m_DateTimeScaleConfigurator_XS As New NDateTimeScaleConfigurator

            ' Configure the label template. Disable automatic time unit 
            ' determination and formatting, and set the date time format of the labels.
            m_DateTimeScaleConfigurator_XS.EnableUnitSensitiveFormatting = False
            m_DateTimeScaleConfigurator_XS.LabelValueFormatter = New NDateTimeValueFormatter("dd/MM/yy HH:mm:ss")

            With m_DateTimeScaleConfigurator_XS

                ' Make the labels with an angle of 45
                .LabelStyle.Angle = New NScaleLabelAngle(ScaleLabelAngleMode.View, 45)

                ' Change the font to Arial bold 8.
                .LabelStyle.TextStyle.FontStyle = New NFontStyle("Arial", 8, FontStyle.Bold)

                ' Do no round ticks
                .RoundToTickMax = False
                .RoundToTickMin = False

                ' Set the configurator
                m_Chart.Axis(StandardAxis.PrimaryX).ScaleConfigurator = m_DateTimeScaleConfigurator_XS

            End With

            ShowSeriesChart()

            m_Chart.Refresh()

            MyODBCConnection.Dispose()
            objCMD.Dispose()
            objDA.Dispose()
            dt.Dispose()

        Catch ex As Exception
            ' Any failure, such as a missing log file, table or column, shows this message with
            ' the exception detail and leaves the chart as it was.
            MsgBox("Error internal!" & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Exit Sub
        End Try

    End Sub

    Private Sub ShowSeriesChart()
        Try

            ' Manual mode shows only the items added here. Clearing first keeps repeated updates
            ' from stacking duplicate legend entries.
            Dim legend As NLegend = ChartControl.Legends(0)
            legend.Visible = True
            legend.Data.Items.Clear()
            legend.Mode = LegendMode.Manual
            Dim itemCellData1 As New NLegendItemCellData
            ' The string index is offset by the current language, the same scheme used for the
            ' series name.
            itemCellData1.Text = GetStrings(585 + gintLanguage)
            itemCellData1.MarkShape = CType(0, LegendMarkShape)
            itemCellData1.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
            itemCellData1.MarkLineStyle.Color = Color.Blue
            legend.Data.Items.Add(itemCellData1)


            NlineCanalXS.Visible = True

            m_Chart.Refresh()

        Catch ex As Exception

            MsgBox("Error internal!", MsgBoxStyle.Critical)
            Exit Sub

        End Try

    End Sub

    Private Sub AjusteScalaEixos()

        ' Blue axis
        Dim blueAxisConfig As New NLinearScaleConfigurator
        m_BlueAxis.ScaleConfigurator = blueAxisConfig
        blueAxisConfig.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkBlue)
        blueAxisConfig.RulerStyle.BorderStyle.Color = Color.DarkBlue
        blueAxisConfig.InnerMajorTickStyle.LineStyle.Color = Color.DarkBlue
        blueAxisConfig.OuterMajorTickStyle.LineStyle.Color = Color.DarkBlue
        blueAxisConfig.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkBlue)
        blueAxisConfig.LabelValueFormatter = New NNumericValueFormatter("#0.##")

    End Sub

    Private Function CreateLineSeries(ByVal lightColor As Color, ByVal darkColor As Color) As NLineSeries

        ' Create a line series.
        Dim lineSeries As NLineSeries = CType(m_Chart.Series.Add(SeriesType.Line), NLineSeries)
        ' Points are placed by their Date_Time X values instead of by row position, which the date
        ' time scale set in SubUpdateWBT306_GrafXSxT relies on.
        lineSeries.UseXValues = True

        ' Set a dark color for the series border
        lineSeries.BorderStyle.Color = darkColor

        ' Format the labels
        lineSeries.DataLabelStyle.Format = "<value> <label>"

        ' Format the labels
        lineSeries.DataLabelStyle.TextStyle.BackplaneStyle.Visible = False

        ' Format the data label style arrows
        lineSeries.DataLabelStyle.ArrowStrokeStyle.Width = New NLength(0, NGraphicsUnit.Pixel)
        ' The arrow length is 2.5% of the parent, with a zero width stroke, which keeps each label
        ' just off its point.
        lineSeries.DataLabelStyle.ArrowLength = New NLength(2.5F, NRelativeUnit.ParentPercentage)

        lineSeries.DataLabelStyle.TextStyle.FontStyle = New NFontStyle("Arial", 8)
        lineSeries.DataLabelStyle.Visible = True

        ' Enable selection inflating margins to avoid clipping
        lineSeries.InflateMargins = True

        ' Configure the markers
        lineSeries.MarkerStyle.Visible = True
        lineSeries.MarkerStyle.BorderStyle.Color = darkColor
        lineSeries.MarkerStyle.FillStyle = New NColorFillStyle(darkColor)
        lineSeries.MarkerStyle.PointShape = CType(1, PointShape)
        lineSeries.MarkerStyle.Width = New NLength(2, NRelativeUnit.ParentPercentage)
        lineSeries.MarkerStyle.Height = New NLength(2, NRelativeUnit.ParentPercentage)

        Return lineSeries

    End Function

    Private Function MostrarMarcador_Valor(ByVal line As NLineSeries, ByVal pblnMarcador As Boolean, ByVal pblnValor As Boolean)

        line.MarkerStyle.Visible = pblnMarcador
        line.DataLabelStyle.Visible = pblnValor

    End Function

    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        MdiParent = frmMain
        frmMain.Show()

        ' The chart and series are created here, in the constructor, because the Load handler's
        ' first update uses m_Chart and NlineCanalXS.
        Sub_InitializeControle()


    End Sub

    Sub Sub_InitializeControle()

        m_Chart = ChartControl.Charts.Item(0)

        ChartControl.Settings.RenderDevice = RenderDevice.GDIPlus


        ChartControl.BackgroundStyle.FillStyle = New NGradientFillStyle(GradientStyle.Horizontal, GradientVariant.Variant2, Color.White, Color.FromArgb(234, 234, 244))

        ' Add a label header
        Dim headerStyle As NLabel = ChartControl.Labels.AddHeader("Trend")

        ' Enable formatted text
        headerStyle.TextStyle.TextFormat = TextFormat.XML

        ' Change the font and set a gradient fill
        headerStyle.TextStyle.FontStyle = New NFontStyle("Palatino Linotype", 18, FontStyle.Italic)
        headerStyle.TextStyle.FillStyle = New NGradientFillStyle(Color.SlateGray, Color.DarkSlateBlue)

        headerStyle.TextStyle.StringFormatStyle.HorzAlign = HorzAlign.Center

        headerStyle.TextStyle.ShadowStyle.Type = CType(1, ShadowType)
        headerStyle.TextStyle.ShadowStyle.Color = Color.White

        ' Set the content alignment
        headerStyle.ContentAlignment = ContentAlignment.BottomRight

        ' Locate the header at 2%, 2%
        headerStyle.Location = New NPointL(New NLength(2, NRelativeUnit.ParentPercentage), New NLength(2, NRelativeUnit.ParentPercentage))

        ' Configure the charts
        m_Chart = ChartControl.Charts.Item(0)

        ' Set the bounds mode and locate them
        m_Chart.BoundsMode = BoundsMode.Stretch

        ' The plot starts 15% down, leaving room for the header placed at 2%.
        m_Chart.Location = New NPointL(New NLength(5, NRelativeUnit.ParentPercentage), New NLength(15, NRelativeUnit.ParentPercentage))

        ' Create line series
        NlineCanalXS = CreateLineSeries(Color.Blue, Color.DarkBlue)
        ' The series is plotted against the primary Y axis.
        NlineCanalXS.DisplayOnAxis(StandardAxis.PrimaryY, True)
        NlineCanalXS.Name = Mod_General.GetStrings(456 + gintLanguage)

        Dim selectedChart As NChart = ChartControl.Charts.Item(0)

        ' Clear existing selection
        ChartControl.Controller.Selection.Clear()

        ' Select the chart node
        ChartControl.Controller.Selection.Add(selectedChart)

    End Sub

    Private Sub cmdFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFechar.Click

        Me.Close()

    End Sub

End Class
