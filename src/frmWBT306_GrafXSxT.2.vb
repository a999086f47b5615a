Option Explicit On
Option Infer Off

Imports VB = Microsoft.VisualBasic
Imports System.Data.OleDb
Imports Nevron.Chart
Imports Nevron.Chart.WinForm
Imports Nevron.Dom
Imports Nevron.GraphicsCore


Public Class frmWBT306_GrafXSxT

    ''' <summary>
    ''' This is always the first chart of ChartControl.
    ''' </summary>
    Private m_Chart As NChart

    Private m_BlueAxis As NAxis

    ''' <summary>
    ''' It is created once in the constructor and refilled on every update.
    ''' </summary>
    Private NlineCanalXS As NLineSeries '* This object allow to create a line chart


#Region "Load Form"

    '* Effettua il caricamento della forma
    '* Perform the form loading
    Private Sub frmWBT306_GrafXSxT_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        SubUpdateWBT306_GrafXSxT()

    End Sub

    '* Precise Update frmWBT306_GrafXSxT
    Public Sub SubUpdateWBT306_GrafXSxT(Optional ByVal pintSequence As Integer = 0) ' [Arg: Integer]
        Dim lngID As Integer
        Dim strDBName As String
        Dim testConn As OleDbConnection
        Dim testCmd As OleDbCommand
        Dim testAdapter As OleDbDataAdapter
        Dim testTable As DataTable

        Try
            lngID = 0
            strDBName = ""
            ' strDBName starts empty, and the table name depends on what this call leaves in it.
            Call Sub_GetIDandNomeEqui(lngID, strDBName)

            testConn = New OleDbConnection
            testCmd = New OleDbCommand
            testAdapter = New OleDbDataAdapter

            ' The Jet 4.0 OLE DB provider is only available to 32-bit processes.
            testConn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstrFilePathLOG
            testCmd.Connection = testConn
            ' Closing brackets in the name are doubled so the bracketed table name cannot end
            ' early, e.g. a name A]B gives [A]]B_Log]. Rows are sorted by Index so the line joins
            ' the points in logged order.
            testCmd.CommandText = "SELECT * FROM [" & Replace(strDBName, "]", "]]") & "_Log] ORDER BY [Index] ASC  ; "

            testAdapter.SelectCommand = testCmd
            testTable = New DataTable
            testAdapter.Fill(testTable)


            'Binding your Data with Nevron chart
            NlineCanalXS.Values.Clear()
            NlineCanalXS.Values.FillFromDataTable(testTable, "XS")
            ' CreateLineSeries turns UseXValues on, so points are placed by Date_Time rather than
            ' by row position.
            NlineCanalXS.XValues.Clear()
            NlineCanalXS.XValues.FillFromDataTable(testTable, "Date_Time")

            ' TAG fills the <label> part of the data label format "<value> <label>".
            NlineCanalXS.Labels.Clear()
            NlineCanalXS.Labels.FillFromDataTable(testTable, "TAG")

            Dim bottomDateTimeScaleConfigurator1 As New NDateTimeScaleConfigurator
            'Define a label Format
            bottomDateTimeScaleConfigurator1.LabelValueFormatter = New NDateTimeValueFormatter("dd/MM/yy HH:mm:ss")

            'Disabling the unit sensitive formatting
            bottomDateTimeScaleConfigurator1.EnableUnitSensitiveFormatting = False
            'Set the label style
            With bottomDateTimeScaleConfigurator1
                .LabelStyle.Angle = New NScaleLabelAngle(ScaleLabelAngleMode.View, 45)
                .LabelStyle.TextStyle.FontStyle = New NFontStyle("Arial", 8, FontStyle.Bold)

                ' With rounding off, the axis ends at the first and last sample time instead of
                ' widening to the nearest tick.
                .RoundToTickMax = False
                .RoundToTickMin = False

            End With

            m_Chart.Axis(StandardAxis.PrimaryX).ScaleConfigurator = bottomDateTimeScaleConfigurator1

            '* Creazione e caricamento delle series da visualizzare sul grafico
            '* Creation and loading of series to be displayed on the graph
            Call ShowSeriesChart()

            ' The control has AutoRefresh off, so new data is not drawn until Refresh is called.
            m_Chart.Refresh()

            testConn.Dispose()
            testCmd.Dispose()
            testAdapter.Dispose()
            testTable.Dispose()

        Catch ex As Exception
            ' Any failure, such as a missing file, table or column, ends here with one message
            ' that includes the exception detail.
            MsgBox("Error internal!" & Environment.NewLine & ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
        End Try

    End Sub

    '* Visualizza e resetta le series da visualizzare sul grafico
    Private Sub ShowSeriesChart()
        Try

            Dim Legend1 As NLegend = ChartControl.Legends(0)

            With Legend1

                .Visible = True
                ' Clearing the items and using Manual mode means repeated updates never pile up
                ' entries. Only the single cell added below is shown.
                .Data.Items.Clear()
                'Set the legend mode so that only the run-time added cells will be displayed
                .Mode = LegendMode.Manual

                Dim cellCanalXS As New NLegendItemCellData

                With cellCanalXS

                    ' The language index is added to a base string id, so each text needs one id
                    ' per language, numbered consecutively from that base.
                    .Text = GetStrings(585 + gintLanguage)
                    .MarkShape = LegendMarkShape.Rectangle
                    .MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
                    .MarkLineStyle.Color = Color.Blue

                    Legend1.Data.Items.Add(cellCanalXS)

                End With

            End With

            NlineCanalXS.Visible = True

            m_Chart.Refresh()

        Catch ex As Exception
            MsgBox("Error internal!", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical)
        End Try

    End Sub

    Private Sub AjusteScalaEixos()
        Dim scala_0 As New NLinearScaleConfigurator()
        m_BlueAxis.ScaleConfigurator = scala_0
        scala_0.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkBlue)
        scala_0.RulerStyle.BorderStyle.Color = Color.DarkBlue


        '* Colore del ticker della scala principale
        '* Color ruler of the main scale
        scala_0.InnerMajorTickStyle.LineStyle.Color = Color.DarkBlue
        scala_0.OuterMajorTickStyle.LineStyle.Color = Color.DarkBlue
        scala_0.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkBlue)

        scala_0.LabelValueFormatter = New NNumericValueFormatter("#0.##")
    End Sub
    '* <summary>
    '* Crea le series dei valori
    '* Create the series of values
    '* </summary>
    Private Function CreateLineSeries(ByVal lightColor As Color, ByVal darkColor As Color) As NLineSeries

        ' The series is added to m_Chart, so m_Chart must already be set.
        Dim line As NLineSeries = m_Chart.Series.Add(SeriesType.Line)

        line.UseXValues = True

        line.BorderStyle.Color = darkColor

        line.DataLabelStyle.Format = "<value> <label>"
        line.DataLabelStyle.TextStyle.BackplaneStyle.Visible = False

        ' A zero-width arrow hides the leader line, while the 2.5% length still moves the label
        ' off the point.
        line.DataLabelStyle.ArrowStrokeStyle.Width = New NLength(0, NGraphicsUnit.Pixel)
        line.DataLabelStyle.ArrowLength = New NLength(2.5, NRelativeUnit.ParentPercentage)
        line.DataLabelStyle.TextStyle.FontStyle = New NFontStyle("Arial", 8)
        line.DataLabelStyle.Visible = True


        line.InflateMargins = True
        line.MarkerStyle.Visible = True
        line.MarkerStyle.BorderStyle.Color = darkColor

        line.MarkerStyle.FillStyle = New NColorFillStyle(darkColor)
        line.MarkerStyle.PointShape = PointShape.Cylinder

        ' The marker size is relative to the chart, so markers scale when the window is resized.
        line.MarkerStyle.Width = New NLength(2, NRelativeUnit.ParentPercentage)
        line.MarkerStyle.Height = New NLength(2, NRelativeUnit.ParentPercentage)


        Return line

    End Function

    Private Function MostrarMarcador_Valor(ByVal line As NLineSeries, ByVal pblnMarcador As Boolean, ByVal pblnValor As Boolean) As Object

        '* This methods is used to show the marker of a Line Chart
        line.MarkerStyle.Visible = pblnMarcador

        '* This method is used to show the Value of a Line Char
        line.DataLabelStyle.Visible = pblnValor


    End Function
#End Region

#Region "Initializing the control"
    Sub New()
        ' Inizializing the Component
        InitializeComponent()
        ' Series and chart setup run here in the constructor, before Load, so the update called
        ' from Load finds NlineCanalXS already created. If the series were Nothing, the update
        ' would only show the generic error box.
        Me.MdiParent = frmMain
        frmMain.Show()
        Call Sub_InitializeControle()

    End Sub

    Public Sub Sub_InitializeControle()

        ' * Get the first inserted chart
        ' * Note that all properties which are not font/color/skin related are defined
        ' * on the chart itself, these include: PrimaryAxis, SecondaryAxis, ...

        m_Chart = ChartControl.Charts(0)

        ' * Render device
        ChartControl.Settings.RenderDevice = RenderDevice.GDI


        ChartControl.BackgroundStyle.FillStyle = New NGradientFillStyle(GradientStyle.Horizontal, GradientVariant.Variant2, Color.White, Color.FromArgb(234, 234, 244))

        ' * Create a label
        Dim label As NLabel = ChartControl.Labels.AddHeader("Trend")

        ' * Setup the label text style so that it gets big font and shadow
        label.TextStyle.TextFormat = TextFormat.XML
        label.TextStyle.FontStyle = New NFontStyle("Palatino Linotype", 18, FontStyle.Italic)
        label.TextStyle.FillStyle = New NGradientFillStyle(Color.SlateGray, Color.DarkSlateBlue)
        label.TextStyle.StringFormatStyle.HorzAlign = Nevron.HorzAlign.Center
        label.TextStyle.ShadowStyle.Type = ShadowType.Solid
        label.TextStyle.ShadowStyle.Color = Color.White

        ' * Locate the label in the top left corner of the chart
        label.ContentAlignment = ContentAlignment.BottomRight
        label.Location = New NPointL(New NLength(2, NRelativeUnit.ParentPercentage), New NLength(2, NRelativeUnit.ParentPercentage))

        m_Chart = ChartControl.Charts(0)
        ' * Set the chart bounds mode so that the chart area uses all the space given to it.
        m_Chart.BoundsMode = BoundsMode.Stretch

        ' * Place the chart inside the control display area arranged as percentage of the chart area
        m_Chart.Location = New NPointL(New NLength(5, NRelativeUnit.ParentPercentage), New NLength(15, NRelativeUnit.ParentPercentage))


        '* ----------------------------------------------------------------
        '* INIZIO LINEE DEL GRAFICO
        '* START LINES OF GRAPHIC

        '* Initialize the Canale_X line chart
        '* Canale_X is a line
        NlineCanalXS = CreateLineSeries(Color.Blue, Color.DarkBlue)
        ' The series is plotted against the primary Y axis.
        NlineCanalXS.DisplayOnAxis(StandardAxis.PrimaryY, True)
        NlineCanalXS.Name = GetStrings(456 + gintLanguage)

        '* -----Fine di impostazione delle Linee del Grafico----
        '* END OF LINES SETTINGS OF GRAPHIC

        '* -----------------------------------------------------
        '* Set selection to the default chart

        Dim chart As NChart = ChartControl.Charts(0)
        ' After this, the controller acts only on the first chart.
        ChartControl.Controller.Selection.Clear()
        ChartControl.Controller.Selection.Add(chart)

    End Sub
#End Region

#Region "Action Bottom"
    '* Action bottom, Close Form
    Private Sub cmdFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFechar.Click
        Me.Close()
    End Sub

#End Region

End Class
