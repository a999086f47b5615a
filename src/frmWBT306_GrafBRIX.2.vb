' Plots two line series read from a per-equipment log table in a Jet database: the RS and XS
' columns against BrixMassa, with each point labelled by its TAG column. The constructor makes the
' form an MDI child of frmMain and builds the chart through Sub_InitializeControle before Load
' fires. Load then calls SubUpdateWBT306_GrafBRIX, which reads the table, refills both series and
' rebuilds the legend through ShowSeriesChart. RS is drawn on the primary Y axis and XS on the
' secondary Y axis, and both share the X axis.
Imports Nevron.Chart
Imports Nevron.Chart.WinForm
Imports Nevron.Dom
Imports Nevron.GraphicsCore
Imports Nevron.UI.WinForm.Controls
Imports Nevron.ChartExtra
Public Class frmWBT306_GrafBRIX

    ''' <summary>
    ''' First chart of ChartControl, assigned in Sub_InitializeControle; CreateLineSeries and every
    ''' refresh use it, so it must be set before any of them runs.
    ''' </summary>
    Private m_Chart As NChart

    'L/K axis
    Private m_OrangeAxis As NAxis 'L/K axis

    ' Nb axis
    Private m_BlueAxis As NAxis 'Nb axis
    ''' <summary>
    ''' Created once in Sub_InitializeControle and refilled on each update; drawn in dark orange on
    ''' the primary Y axis.
    ''' </summary>
    Private NlineCanalRS As NLineSeries
    ''' <summary>
    ''' Created once in Sub_InitializeControle and refilled on each update; drawn in dark blue on
    ''' the secondary Y axis.
    ''' </summary>
    Private NlineCanalXS As NLineSeries

    Public Sub New()

        InitializeComponent()

        ' Makes the form an MDI child of frmMain and shows frmMain so the child has a visible
        ' container.
        MdiParent = My.Forms.frmMain
        My.Forms.frmMain.Show()

        ' Runs here, ahead of the Load event, because the Load handler's refresh writes into
        ' NlineCanalRS and NlineCanalXS, which are created in this call.
        Sub_InitializeControle()

    End Sub

    Private Sub frmWBT306_GrafBRIX_Load( _
           ByVal sender As System.Object, _
           ByVal e As System.EventArgs) Handles MyBase.Load

        ' Loads the chart once with the default sequence value 0.
        SubUpdateWBT306_GrafBRIX()

    End Sub

    ''' <summary>
    ''' Reads the whole log table and replaces the points of both series. If Fill throws, the Clear
    ''' calls are never reached, so the chart keeps its previous points and the outer Catch shows
    ''' the error text.
    ''' </summary>
    Public Sub SubUpdateWBT306_GrafBRIX(Optional ByVal pintSequence As Integer = 0)

        Try
            Dim intIDEquipamento As Integer = 0
            Dim strNomeEquipamento As String = "" ' Descrever Nome do equipamento
            Dim strSQLCommand As String
            Dim mdtbHistorico As DataTable

            ' Only strNomeEquipamento is used below, to build the table name.
            Sub_GetIDandNomeEqui(intIDEquipamento, strNomeEquipamento)

            Dim moleconn As System.Data.OleDb.OleDbConnection = New System.Data.OleDb.OleDbConnection()
            Dim olecmd As System.Data.OleDb.OleDbCommand = New System.Data.OleDb.OleDbCommand()
            Dim da As System.Data.OleDb.OleDbDataAdapter = New System.Data.OleDb.OleDbDataAdapter()

            ' Jet 4.0 provider on the file at gstrFilePathLOG; the connection is never opened here
            ' because DataAdapter.Fill opens and closes a closed connection itself.
            moleconn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstrFilePathLOG


            olecmd.Connection = moleconn

            ' Example: equipment "A]B" gives "[AB_Log]"; removing "]" keeps the name inside the
            ' bracketed identifier, and ordering by Index adds points in log order.
            strSQLCommand = "SELECT * " & _
                            "FROM [" & Replace(strNomeEquipamento, "]", "") & "_Log] " & _
                            "ORDER BY [Index] ASC  ; "


            olecmd.CommandText = strSQLCommand
            da.SelectCommand = olecmd

            ' Created before the inner Try so the Finally block can dispose it.
            mdtbHistorico = New DataTable
            Try
            da.Fill(mdtbHistorico)

            ' Each collection is cleared before filling, so repeated updates replace the points
            ' instead of appending to them; row i of the table gives value, X and label of point
            ' i.
            NlineCanalRS.Values.Clear()
            NlineCanalRS.Values.FillFromDataTable(mdtbHistorico, "RS")
            NlineCanalRS.XValues.Clear()
            ' Both series take X from BrixMassa, so their points line up on the shared X axis.
            NlineCanalRS.XValues.FillFromDataTable(mdtbHistorico, "BrixMassa")
            NlineCanalRS.Labels.Clear()
            ' TAG text is what each data label shows, through the "<label>" format set in
            ' CreateLineSeries.
            NlineCanalRS.Labels.FillFromDataTable(mdtbHistorico, "TAG")

            NlineCanalXS.Values.Clear()
            NlineCanalXS.Values.FillFromDataTable(mdtbHistorico, "XS")
            NlineCanalXS.XValues.Clear()
            NlineCanalXS.XValues.FillFromDataTable(mdtbHistorico, "BrixMassa")
            NlineCanalXS.Labels.Clear()
            NlineCanalXS.Labels.FillFromDataTable(mdtbHistorico, "TAG")

            ShowSeriesChart()

            m_Chart.Refresh()

            Finally
                ' Runs whether or not the fill succeeds; an exception still reaches the outer
                ' Catch after disposal.
                moleconn.Dispose()
                olecmd.Dispose()
                da.Dispose()
                mdtbHistorico.Dispose()
            End Try

        Catch ex As Exception
            MsgBox("Error internal!" & vbCrLf & ex.Message, vbCritical)
        End Try

    End Sub
    ''' <summary>
    ''' Legend mode is Manual, so only the two items added here appear; clearing first keeps
    ''' repeated calls from stacking items, and the mark colours match the series lines.
    ''' </summary>
    Private Sub ShowSeriesChart()
        Try
            Dim legend As NLegend = Me.ChartControl.Legends(0)
            legend.Visible = True
            legend.Data.Items.Clear()
            legend.Mode = LegendMode.Manual

            ' 1)
            Dim item11 As New NLegendItemCellData()
            ' Text comes from the GetStrings table at base 585 offset by gintLanguage; the second
            ' item uses fixed text instead.
            item11.Text = GetStrings(585 + gintLanguage)
            item11.MarkShape = LegendMarkShape.Line
            item11.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
            item11.MarkLineStyle.Color = Color.Orange
            legend.Data.Items.Add(item11)
            NlineCanalRS.Visible = True

            ' 2)
            Dim item12 As New NLegendItemCellData()
            item12.Text = "Canal XS"
            item12.MarkShape = LegendMarkShape.Line
            item12.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
            item12.MarkLineStyle.Color = Color.Blue
            legend.Data.Items.Add(item12)
            NlineCanalRS.Visible = True

            m_Chart.Refresh()

        Catch ex As Exception
            MsgBox("Error internal!", vbCritical)
        End Try

    End Sub
    ''' <summary>
    ''' Replaces the scale configurators of m_OrangeAxis and m_BlueAxis with linear ones whose
    ''' ruler, major ticks and labels are orange or blue; both axis fields must be set before this
    ''' is called.
    ''' </summary>
    Private Sub AjusteScalaEixos()

        '' L/kBar 
        Dim LinearScaleConfiguratorOrange As New NLinearScaleConfigurator()
        m_OrangeAxis.ScaleConfigurator = LinearScaleConfiguratorOrange


        ' Mark with DarkOrange the ruler and the major tick marks of the L/K Bar axis:
        LinearScaleConfiguratorOrange.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkOrange)
        LinearScaleConfiguratorOrange.RulerStyle.BorderStyle.Color = Color.Orange

        LinearScaleConfiguratorOrange.InnerMajorTickStyle.LineStyle.Color = Color.Orange
        LinearScaleConfiguratorOrange.OuterMajorTickStyle.LineStyle.Color = Color.Orange

        ' Also set the color of the label text of the L/kBar axis to DarkOrange so that it matches
        ' the color of the L/K Area series:
        LinearScaleConfiguratorOrange.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkOrange)

        ' "#0.##" shows at most two decimals: 3.14159 becomes "3.14" and 2 becomes "2".
        LinearScaleConfiguratorOrange.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        '' BRIX

        Dim LinearScaleConfiguratorBlue As New NLinearScaleConfigurator
        m_BlueAxis.ScaleConfigurator = LinearScaleConfiguratorBlue

        ' Maek with DarkBlue the ruler and the major tick marks of the Nb axis:
        LinearScaleConfiguratorBlue.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkBlue)
        LinearScaleConfiguratorBlue.RulerStyle.BorderStyle.Color = Color.Blue

        LinearScaleConfiguratorBlue.InnerMajorTickStyle.LineStyle.Color = Color.Blue
        LinearScaleConfiguratorBlue.OuterMajorTickStyle.LineStyle.Color = Color.Blue


        ' Also set the color of the label text of the Nb axis to DarkBlue so that it matches
        ' the color of the Nb Area series:
        LinearScaleConfiguratorBlue.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkBlue)

        LinearScaleConfiguratorBlue.LabelValueFormatter = New NNumericValueFormatter("#0.##")

    End Sub
    ''' <summary>
    ''' Adds the series to m_Chart, so m_Chart must already be assigned; darkColor sets the border
    ''' and marker colour.
    ''' </summary>
    Private Function CreateLineSeries(ByVal lightColor As Color, ByVal darkColor As Color) As NLineSeries

        Dim nLineSerie As NLineSeries = CType(m_Chart.Series.Add(SeriesType.Line), NLineSeries)
        ' Points are placed by their XValues entries instead of by their index.
        nLineSerie.UseXValues = True
        nLineSerie.BorderStyle.Color = darkColor

        'L/kBar value format
        nLineSerie.DataLabelStyle.Format = "<label>"
        nLineSerie.DataLabelStyle.TextStyle.BackplaneStyle.Visible = False
        ' Zero-width arrow stroke; the 2.5% arrow length still sets the label's offset from its
        ' point.
        nLineSerie.DataLabelStyle.ArrowStrokeStyle.Width = New NLength(0, NGraphicsUnit.Pixel)
        nLineSerie.DataLabelStyle.ArrowLength = New NLength(2.5, NRelativeUnit.ParentPercentage)

        nLineSerie.DataLabelStyle.TextStyle.FontStyle = New NFontStyle("Arial", 8)
        nLineSerie.DataLabelStyle.Visible = True

        ' Leaves room at the axis ends so end markers and labels are not clipped.
        nLineSerie.InflateMargins = True

        'marcador
        nLineSerie.MarkerStyle.Visible = True
        nLineSerie.MarkerStyle.BorderStyle.Color = darkColor
        nLineSerie.MarkerStyle.FillStyle = New NColorFillStyle(darkColor)
        nLineSerie.MarkerStyle.PointShape = PointShape.Cylinder
        ' Marker width and height are 2% of the parent, so markers scale with the chart.
        nLineSerie.MarkerStyle.Width = New NLength(2.0, NRelativeUnit.ParentPercentage)
        nLineSerie.MarkerStyle.Height = New NLength(2.0, NRelativeUnit.ParentPercentage)

        Return nLineSerie

    End Function
    ''' <summary>
    ''' Turns markers and value labels on or off independently for the given series.
    ''' </summary>
    Private Function MostrarMarcador_Valor(ByVal line As NLineSeries, ByVal pblnMarcador As Boolean, ByVal pblnValor As Boolean)
        'Mostrara os marcadore/valors ...
        line.MarkerStyle.Visible = pblnMarcador
        line.DataLabelStyle.Visible = pblnValor

    End Function
    ''' <summary>
    ''' Order matters: m_Chart is assigned before CreateLineSeries, which adds the series to it.
    ''' </summary>
    Public Sub Sub_InitializeControle()

        ''''''''''''configurando
        m_Chart = Me.ChartControl.Charts(0)
        ' Configuro este exemplo para rodar com GDI+ 
        ChartControl.Settings.RenderDevice = RenderDevice.GDIPlus

        ChartControl.BackgroundStyle.FillStyle = New NGradientFillStyle(GradientStyle.Horizontal, GradientVariant.Variant2, Color.White, Color.FromArgb(234, 234, 244))

        ' Add a header to the chart control and style it:
        Dim headerLabel As NLabel = Me.ChartControl.Labels.AddHeader("BRIX")
        ' XML text format lets the header text carry formatting markup.
        headerLabel.TextStyle.TextFormat = TextFormat.XML
        headerLabel.TextStyle.FontStyle = New NFontStyle("Palatino Linotype", 18, FontStyle.Italic)

        headerLabel.TextStyle.FillStyle = New NGradientFillStyle(Color.SlateGray, Color.DarkSlateBlue)
        headerLabel.TextStyle.StringFormatStyle.HorzAlign = Nevron.HorzAlign.Center
        headerLabel.TextStyle.ShadowStyle.Type = ShadowType.Solid
        headerLabel.TextStyle.ShadowStyle.Color = Color.White
        headerLabel.ContentAlignment = ContentAlignment.BottomRight
        headerLabel.Location = New NPointL(New NLength(2, NRelativeUnit.ParentPercentage), New NLength(2, NRelativeUnit.ParentPercentage))

        ' X axis title matches the BrixMassa column used for X values.
        Dim LinearScaleConfigurator2 As NStandardScaleConfigurator = CType(m_Chart.Axis(StandardAxis.PrimaryX).ScaleConfigurator, NStandardScaleConfigurator)
        LinearScaleConfigurator2.Title.Text = "BRIX Massa"
        LinearScaleConfigurator2.Title.TextStyle.FontStyle = New NFontStyle("Palatino Linotype", 10, FontStyle.Bold Or FontStyle.Italic)
        LinearScaleConfigurator2.Title.TextStyle.FillStyle = New NColorFillStyle(Color.Indigo)

        m_Chart = Me.ChartControl.Charts(0)

        m_Chart.BoundsMode = Nevron.GraphicsCore.BoundsMode.Stretch
        ' Stretched chart offset 5% from the left and 15% from the top, leaving space for the
        ' header.
        m_Chart.Location = New NPointL(New NLength(5, NRelativeUnit.ParentPercentage), New NLength(15, NRelativeUnit.ParentPercentage))

        'linha de canal LK
        NlineCanalRS = CreateLineSeries(Color.Orange, Color.DarkOrange)
        NlineCanalRS.DisplayOnAxis(StandardAxis.PrimaryY, True)
        ' Series name comes from the GetStrings table at base 456 offset by gintLanguage.
        NlineCanalRS.Name = GetStrings(456 + gintLanguage)

        'linha de Canal Nb
        NlineCanalXS = CreateLineSeries(Color.Blue, Color.DarkBlue)
        ' XS is removed from the primary Y axis and bound to the secondary one, which is made
        ' visible so its own scale is drawn.
        NlineCanalXS.DisplayOnAxis(StandardAxis.PrimaryY, False)
        NlineCanalXS.DisplayOnAxis(StandardAxis.SecondaryY, True)
        m_Chart.Axis(StandardAxis.SecondaryY).Visible = True
        NlineCanalXS.Name = "Canal XS"

        Dim chart As NChart = ChartControl.Charts(0)
        ' The controller's selection is left holding only the first chart.
        ChartControl.Controller.Selection.Clear()
        ChartControl.Controller.Selection.Add(chart)

    End Sub

    Private Sub cmdFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFechar.Click
        Me.Close()
    End Sub
End Class
