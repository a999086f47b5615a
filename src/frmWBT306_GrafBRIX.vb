' Shows a BRIX chart as an MDI child of frmMain, with two line series read from an equipment log
' table in a Jet database. The constructor builds the chart, the axes and both series through
' Sub_InitializeControle. On Load, SubUpdateWBT306_GrafBRIX fills the series from the log, and
' ShowSeriesChart then rebuilds a manual legend. The series fields are created during
' construction, so an update only works after the constructor has run. Any failure in loading or
' drawing is caught and reported in a message box.
Imports Nevron.Chart
Imports Nevron.Chart.WinForm
Imports Nevron.GraphicsCore
Imports Nevron.Dom
Imports Nevron
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Runtime.InteropServices

Partial Public Class frmWBT306_GrafBRIX
    ''' <summary>
    ''' InitializeComponent must run before Sub_InitializeControle, because the chart control it
    ''' configures is created by the designer code.
    ''' </summary>
    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        'Tells windows that the form is a MDIChild of frmMain
        Me.MdiParent = frmMain
        'Shows the main form
        frmMain.Show()

        Sub_InitializeControle()

    End Sub

    Public Sub Sub_InitializeControle()

        ' CreateLineSeries adds its series to m_Chart, so the first chart must be captured here
        ' before any series is created.
        m_Chart = Me.ChartControl.Charts(0)

        '//////////////////////////////////////////////////////////////////////////
        ' Adjust control settings
        ' Use GDI rendering
        ChartControl.Settings.RenderDevice = RenderDevice.GDI

        ' Customize background style
        ChartControl.BackgroundStyle.FillStyle = New NGradientFillStyle(GradientStyle.Horizontal, GradientVariant.Variant2, Color.White, Color.FromArgb(&HEA, &HEA, &HF4))

        '//////////////////////////////////////////////////////////////////////////
        ' Create and customize main label (the chart title)
        Dim label As NLabel = ChartControl.Labels.AddHeader("BRIX")
        ' With the XML text format, the header string is parsed as markup rather than drawn
        ' literally.
        label.TextStyle.TextFormat = Nevron.GraphicsCore.TextFormat.XML
        label.TextStyle.FontStyle = New NFontStyle("Palatino Linotype", 18, FontStyle.Italic)
        label.TextStyle.FillStyle = New NGradientFillStyle(Color.SlateGray, Color.DarkSlateBlue)
        label.TextStyle.StringFormatStyle.HorzAlign = Nevron.HorzAlign.Center
        label.TextStyle.ShadowStyle.Type = Nevron.GraphicsCore.ShadowType.Solid
        label.TextStyle.ShadowStyle.Color = Color.White
        label.ContentAlignment = ContentAlignment.BottomRight
        ' The position is given as a percentage of the parent, so the title keeps its relative
        ' place when the control is resized.
        label.Location = New NPointL(New NLength(2, NRelativeUnit.ParentPercentage), New NLength(2, NRelativeUnit.ParentPercentage))


        '//////////////////////////////////////////////////////////////////////////
        ' Customize primary X axis
        Dim primaryXAxis As NStandardScaleConfigurator = CType(m_Chart.Axis(StandardAxis.PrimaryX).ScaleConfigurator, NStandardScaleConfigurator)
        primaryXAxis.Title.Text = "BRIX Massa"
        primaryXAxis.Title.TextStyle.FontStyle = New NFontStyle("Palatino Linotype", 10, FontStyle.Bold Or FontStyle.Italic)
        primaryXAxis.Title.TextStyle.FillStyle = New NColorFillStyle(Color.Indigo)


        m_Chart = Me.ChartControl.Charts(0)
        With m_Chart

            ' Stretch makes the plot fill the chart bounds instead of keeping a fixed aspect.
            .BoundsMode = BoundsMode.Stretch

            ' The plot starts 5% from the left and 15% from the top, which leaves room above it
            ' for the header label.
            .Location = New NPointL(New NLength(5, NRelativeUnit.ParentPercentage), New NLength(15, NRelativeUnit.ParentPercentage))

        End With

        '//////////////////////////////////////////////////////////////////////////
        ' Create the line series and add them to the chart
        NlineCanalRS = CreateLineSeries(Color.Orange, Color.DarkOrange)
        ' RS is drawn against the primary Y axis, while XS is moved to the secondary Y axis only,
        ' so each channel gets its own scale.
        NlineCanalRS.DisplayOnAxis(StandardAxis.PrimaryY, True)
        ' The display name is looked up through GetStrings, with gintLanguage added to the base
        ' index to select the current language.
        DirectCast(Me.NlineCanalRS, NChartElement).Name = Mod_General.GetStrings(456 + gintLanguage)

        NlineCanalXS = CreateLineSeries(Color.Blue, Color.DarkBlue)
        NlineCanalXS.DisplayOnAxis(StandardAxis.SecondaryY, True)
        NlineCanalXS.DisplayOnAxis(StandardAxis.PrimaryY, False)
        ' The secondary Y axis has to be made visible explicitly, or the XS scale would not be
        ' shown.
        m_Chart.Axis(StandardAxis.SecondaryY).Visible = True
        DirectCast(Me.NlineCanalXS, NChartElement).Name = "Canal XS"


        Dim pChart As Nevron.Chart.NChart = Me.ChartControl.Charts(0)

        '//////////////////////////////////////////////////////////////////////////
        ' Add the chart to the selected list
        Me.ChartControl.Controller.Selection.Clear()
        ' The selection is cleared first, so the first chart ends up as the only selected element.
        Me.ChartControl.Controller.Selection.Add(pChart)

    End Sub

    Private Sub cmdFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFechar.Click

        Me.Close()

    End Sub


    ''' <summary>
    ''' Holds the first chart of ChartControl. It is set in Sub_InitializeControle and used by
    ''' series creation and refreshes.
    ''' </summary>
    Private m_Chart As NChart

    ''' <summary>
    ''' These axes are restyled by AjusteScalaEixos, so both must be assigned before that method is
    ''' called.
    ''' </summary>
    Private m_OrangeAxis As NAxis
    Private m_BlueAxis As NAxis
    ''' <summary>
    ''' Both series are created once during construction and refilled from the log table on each
    ''' update.
    ''' </summary>
    Private NlineCanalRS As NLineSeries
    Private NlineCanalXS As NLineSeries

#Region "4. Setup X & Y Axes"
    ''' <summary>
    ''' Gives each axis a new linear scale and colours it to match its series, orange or blue. The
    ''' "#0.##" format prints 12.345 as "12.35" and 3 as "3".
    ''' </summary>
    Private Sub AjusteScalaEixos()
        'Adjust the scaling rule on the orange axis
        Dim scaleConfigurator As New NLinearScaleConfigurator()
        m_OrangeAxis.ScaleConfigurator = scaleConfigurator
        'Customize standard scale configurator appearance
        scaleConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkOrange)
        scaleConfigurator.RulerStyle.BorderStyle.Color = Color.Orange
        scaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.Orange
        scaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.Orange
        scaleConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkOrange)
        scaleConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")


        'Adjust the scaling rule on the blue axis
        scaleConfigurator = New NLinearScaleConfigurator()
        m_BlueAxis.ScaleConfigurator = scaleConfigurator
        'Customize standard scale configurator appearance
        scaleConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkBlue)
        scaleConfigurator.RulerStyle.BorderStyle.Color = Color.Blue
        scaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.Blue
        scaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.Blue
        scaleConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkBlue)
        scaleConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")


    End Sub

    ''' <summary>
    ''' Each call adds a new line series to m_Chart. UseXValues places the points at their XValues
    ''' (BrixMassa) instead of at their index. The "&lt;label&gt;" format shows each point's Labels
    ''' entry beside it.
    ''' </summary>
    Private Function CreateLineSeries(ByVal lightColor As Color, ByVal darkColor As Color) As NLineSeries
        Dim logPontos_1 As NLineSeries = DirectCast(m_Chart.Series.Add(SeriesType.Line), NLineSeries)

        logPontos_1.UseXValues = True
        logPontos_1.BorderStyle.Color = darkColor
        logPontos_1.DataLabelStyle.Format = "<label>"
        logPontos_1.DataLabelStyle.TextStyle.BackplaneStyle.Visible = False
        ' A zero-pixel arrow stroke hides the leader line, while ArrowLength still offsets the
        ' label from its point.
        logPontos_1.DataLabelStyle.ArrowStrokeStyle.Width = New NLength(0, NGraphicsUnit.Pixel)
        logPontos_1.DataLabelStyle.ArrowLength = New NLength(2.5, NRelativeUnit.ParentPercentage)
        logPontos_1.DataLabelStyle.TextStyle.FontStyle = New NFontStyle("Arial", 8)
        logPontos_1.DataLabelStyle.Visible = True
        ' InflateMargins widens the axis ranges so that markers and labels at the data extremes
        ' are not clipped.
        logPontos_1.InflateMargins = True

        logPontos_1.MarkerStyle.Visible = True

        logPontos_1.MarkerStyle.BorderStyle.Color = darkColor
        logPontos_1.MarkerStyle.FillStyle = New NColorFillStyle(darkColor)
        logPontos_1.MarkerStyle.PointShape = PointShape.Cylinder
        ' The markers are sized as a percentage of the parent, so they scale with the chart.
        logPontos_1.MarkerStyle.Width = New NLength(2, NRelativeUnit.ParentPercentage)
        logPontos_1.MarkerStyle.Height = New NLength(2, NRelativeUnit.ParentPercentage)

        Return logPontos_1

    End Function


    ''' <summary>
    ''' Switches the markers and the data labels of one series independently.
    ''' </summary>
    Private Function MostrarMarcador_Valor(line As NLineSeries, ByVal pblnMarcador As Boolean, ByVal pblnValor As Boolean) As Object
        line.MarkerStyle.Visible = pblnMarcador
        line.DataLabelStyle.Visible = pblnValor
    End Function

#End Region


    Private Sub frmWBT306_GrafBRIX_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call SubUpdateWBT306_GrafBRIX()
    End Sub

    ''' <summary>
    ''' Each update reads the whole log table again and refills both series from it.
    ''' </summary>
    Public Sub SubUpdateWBT306_GrafBRIX(Optional pintSequence As Integer = 0)

        Try
            Dim lintIDEquipamento As Integer = 0
            Dim lstrNomeEquipamento As String = ""
            ' Both arguments are filled by reference. The equipment name selects the table, so a
            ' name of "EQ1" reads [EQ1_Log].
            Call Mod_Comm.Sub_GetIDandNomeEqui(lintIDEquipamento, lstrNomeEquipamento)

            Dim LogDadosConnection = New OleDbConnection()
            Dim LogDadosCommand = New OleDbCommand()
            Dim LogDadosAdapter = New OleDbDataAdapter()

            ' The Jet 4.0 OLE DB provider opens the database file at gstrFilePathLOG.
            LogDadosConnection.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & Mod_General.gstrFilePathLOG
            LogDadosCommand.Connection = LogDadosConnection
            ' Sorting by Index keeps the points in log order, so the line joins consecutive log
            ' entries.
            LogDadosCommand.CommandText = "SELECT * FROM [" & lstrNomeEquipamento & "_Log]" & " ORDER BY [Index] ASC  ; "

            LogDadosAdapter.SelectCommand = LogDadosCommand

            Dim srcTableLogs As New DataTable()
            Try
            ' When the connection is closed, Fill opens it for the query and closes it again
            ' afterwards.
            LogDadosAdapter.Fill(srcTableLogs)

            ' The table must contain the columns RS, XS, BrixMassa and TAG. Both series share
            ' BrixMassa as X and TAG as labels. A missing column throws here, and the outer Catch
            ' reports it.
            Me.NlineCanalRS.Values.FillFromDataTable(srcTableLogs, "RS")
            Me.NlineCanalRS.XValues.FillFromDataTable(srcTableLogs, "BrixMassa")
            Me.NlineCanalRS.Labels.FillFromDataTable(srcTableLogs, "TAG")

            Me.NlineCanalXS.Values.FillFromDataTable(srcTableLogs, "XS")
            Me.NlineCanalXS.XValues.FillFromDataTable(srcTableLogs, "BrixMassa")
            Me.NlineCanalXS.Labels.FillFromDataTable(srcTableLogs, "TAG")

            ' The legend is rebuilt after the series are filled, before the final redraw.
            ShowSeriesChart()

            m_Chart.Refresh()

            Finally
                ' These objects are disposed even when the fill fails. The exception then reaches
                ' the outer Catch.
                LogDadosConnection.Dispose() : LogDadosCommand.Dispose() : LogDadosAdapter.Dispose() : srcTableLogs.Dispose()
            End Try

        Catch ex As Exception
            ' Unlike ShowSeriesChart, this message includes the exception text.
            MsgBox("Error internal!" & vbCrLf & ex.Message, MsgBoxStyle.Critical)
        End Try

    End Sub

    ''' <summary>
    ''' Uses the first legend in manual mode, with one orange entry and one blue entry that match
    ''' the series colours. The items are cleared first, so repeated updates do not add duplicate
    ''' entries.
    ''' </summary>
    Private Sub ShowSeriesChart()
        Try

            Dim legend As NLegend

            '//////////////////////////////////////////////////////////////////////////
            'Get the chart legend
            legend = Me.ChartControl.Legends(0)

            'Enable the legend visibility and clear the default legend items
            legend.Visible = True
            legend.Data.Items.Clear()

            'Set manual legend mode
            legend.Mode = LegendMode.Manual

            'Create a legend item cell data and set its properties
            Dim legendItemData As New NLegendItemCellData()
            ' The entry text comes from GetStrings, offset by gintLanguage in the same way as the
            ' series name.
            legendItemData.Text = Mod_General.GetStrings(585 + gintLanguage)
            legendItemData.MarkShape = LegendMarkShape.Rectangle
            legendItemData.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
            legendItemData.MarkLineStyle.Color = Color.Orange
            legend.Data.Items.Add(legendItemData)

            'Make sure the series is visible
            NlineCanalRS.Visible = True

            'Create a legend item cell data and set its properties
            legendItemData = New NLegendItemCellData()
            legendItemData.Text = "Canal XS"
            legendItemData.MarkShape = LegendMarkShape.Rectangle
            legendItemData.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
            legendItemData.MarkLineStyle.Color = Color.Blue

            'Add the item to the legend
            legend.Data.Items.Add(legendItemData)

            'Make sure the series is visible
            NlineCanalRS.Visible = True

            'Redraw the chart
            m_Chart.Refresh()
        Catch ex As Exception
            ' Errors from building the legend are reported without any detail.
            MsgBox("Error internal!", MsgBoxStyle.Critical)
        End Try
    End Sub

End Class
