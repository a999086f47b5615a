''' <summary>
''' Plots one channel of an equipment log as a time-based line chart. The constructor attaches the
''' form to the main MDI form and calls Sub_InitializeControle, which styles the chart and creates
''' the single line series. The Load handler then calls SubUpdateWBT306_GrafRSxT, which reads the
''' equipment's log table and loads the RS values, timestamps and tags into that series. It then
''' sets a date-time X axis and calls ShowSeriesChart to rebuild the legend. Because the series is
''' created only during construction, the update routine depends on the constructor having run
''' first.
''' </summary>
Public Class frmWBT306_GrafRSxT

    ''' <summary>
    ''' First chart of ChartControl, assigned in Sub_InitializeControle; CreateLineSeries adds its
    ''' series to this chart, so it must be set before that call.
    ''' </summary>
    Private m_Chart As Nevron.Chart.NChart
    Private m_OrangeAxis As Nevron.Chart.NAxis

    'SERIES
    Private NlineCanalRS As Nevron.Chart.NLineSeries


    ''' <summary>
    ''' Load comes after the constructor, so NlineCanalRS already exists when the data is loaded
    ''' here.
    ''' </summary>
    Private Sub frmWBT306_GrafRSxT_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call SubUpdateWBT306_GrafRSxT()
    End Sub

    ''' <summary>
    ''' Each call clears and refills the series from the whole log table, so calling it again
    ''' replaces the plotted data instead of appending to it.
    ''' </summary>
    Public Sub SubUpdateWBT306_GrafRSxT(Optional ByVal pintSequence As Integer = 0)

        Try

            'Inicializar Variáveis.
            Dim StrName As String = ""
            Dim Id As Integer = 0

            ' Check Equipamento name.
            Call Sub_GetIDandNomeEqui(Id, StrName)
            'Inicializar Objeto de Conexão com a Base Dados.
            Dim oleConnection As New OleDb.OleDbConnection
            Dim oleCommand As New OleDb.OleDbCommand
            Dim oleAdapter As New OleDb.OleDbDataAdapter


            ' Inicializar a Ligação.
            oleConnection.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstrFilePathLOG
            oleCommand.Connection = oleConnection
            ' WBT-306
            ' Canal RS

            oleCommand.CommandText = "SELECT * FROM " & "[" & StrName.Replace("]", "") & "_Log]" & " ORDER BY [Index] ASC " & " ; "
            oleAdapter.SelectCommand = oleCommand

            Dim dt As New DataTable
            ' Fill opens the closed connection itself and closes it again afterwards. If the query
            ' fails, execution jumps to the Catch before the series is cleared, so the previous
            ' data stays on screen.
            oleAdapter.Fill(dt)
            NlineCanalRS.Values.Clear()
            ' Values, XValues and Labels are filled from the same rows, so position i in each list
            ' belongs to the same log record: RS as the Y value, Date_Time as the X position and
            ' TAG as the point label.
            NlineCanalRS.Values.FillFromDataTable(dt, "RS")
            NlineCanalRS.XValues.Clear()
            NlineCanalRS.XValues.FillFromDataTable(dt, "Date_Time")
            NlineCanalRS.Labels.Clear()
            NlineCanalRS.Labels.FillFromDataTable(dt, "TAG")

            'Configurações Gráfico.
            Dim m_DateTimeXConfigurator As New Nevron.Chart.NDateTimeScaleConfigurator()
            ' With unit-sensitive formatting off, the fixed day/month/two-digit-year 24-hour
            ' pattern below applies to every label, whatever span the axis covers.
            m_DateTimeXConfigurator.EnableUnitSensitiveFormatting = False
            m_DateTimeXConfigurator.LabelValueFormatter = New Nevron.Dom.NDateTimeValueFormatter("dd/MM/yy HH:mm:ss")

            With m_DateTimeXConfigurator
                .LabelStyle.Angle = New Nevron.Chart.NScaleLabelAngle(Nevron.Chart.ScaleLabelAngleMode.View, 45)
                .LabelStyle.TextStyle.FontStyle = New Nevron.GraphicsCore.NFontStyle("Arial", 8, System.Drawing.FontStyle.Bold)
                ' With no rounding, the axis starts and ends at the first and last timestamps
                ' instead of stretching out to the nearest major tick.
                .RoundToTickMax = False
                .RoundToTickMin = False
                m_Chart.Axis(Nevron.Chart.StandardAxis.PrimaryX).ScaleConfigurator = m_DateTimeXConfigurator
            End With


            ' Mostar as séries criadas.
            Call ShowSeriesChart()

            m_Chart.Refresh()

            oleConnection.Dispose()
            oleCommand.Dispose()
            oleAdapter.Dispose()
            dt.Dispose()


        Catch ex As Exception
            ' Any failure, including a missing log table or column, ends in this one generic
            ' message.
            MsgBox("Error internal!", MsgBoxStyle.Critical)
        End Try

    End Sub

    Private Sub ShowSeriesChart()

        Try

            ' The first legend is cleared and switched to manual mode, so it shows only the single
            ' item added below, and repeated calls do not stack duplicate items.
            With Me.ChartControl.Legends.Item(0)
                .Visible = True
                .Data.Items.Clear()
                .Mode = Nevron.Chart.LegendMode.Manual

                Dim legendItemData As New Nevron.Chart.NLegendItemCellData
                ' The legend text is looked up at 585 plus the current language offset, and its
                ' orange mark matches the series colour.
                legendItemData.Text = GetStrings(585 + gintLanguage)
                legendItemData.MarkShape = Nevron.Chart.LegendMarkShape.Plane
                legendItemData.MarkLineStyle.Width = New Nevron.GraphicsCore.NLength(3, Nevron.GraphicsCore.NGraphicsUnit.Pixel)
                legendItemData.MarkLineStyle.Color = System.Drawing.Color.Orange
                .Data.Items.Add(legendItemData)

                'Mostra 
                NlineCanalRS.Visible = True

            End With

            m_Chart.Refresh()
        Catch ex As Exception
            MsgBox("Error internal!", MsgBoxStyle.Critical)
        End Try

    End Sub

    ''' <summary>
    ''' Gives m_OrangeAxis an orange-styled linear scale whose labels show at most two decimals; for
    ''' example, 3.456 becomes "3.46" and 2 becomes "2".
    ''' </summary>
    Private Sub AjusteScalaEixos()
        Dim orangeScaleConfigurator As New Nevron.Chart.NLinearScaleConfigurator()
        Me.m_OrangeAxis.ScaleConfigurator = orangeScaleConfigurator
        orangeScaleConfigurator.RulerStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(System.Drawing.Color.DarkOrange)
        orangeScaleConfigurator.RulerStyle.BorderStyle.Color = System.Drawing.Color.Orange
        orangeScaleConfigurator.InnerMajorTickStyle.LineStyle.Color = System.Drawing.Color.Orange
        orangeScaleConfigurator.OuterMajorTickStyle.LineStyle.Color = System.Drawing.Color.Orange
        orangeScaleConfigurator.LabelStyle.TextStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(System.Drawing.Color.DarkOrange)
        orangeScaleConfigurator.LabelValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")
    End Sub

    ''' <summary>
    ''' Adds a new line series to m_Chart. UseXValues places the points by their XValues, here the
    ''' log timestamps, rather than by their index. Each data label shows the point's value followed
    ''' by its label text.
    ''' </summary>
    Private Function CreateLineSeries(ByVal lightColor As Color, ByVal darkColor As Color) As Nevron.Chart.NLineSeries
        Dim line As Nevron.Chart.NLineSeries = CType(m_Chart.Series.Add(Nevron.Chart.SeriesType.Line), Nevron.Chart.NLineSeries)
        line.UseXValues = True
        line.BorderStyle.Color = darkColor

        line.DataLabelStyle.Format = "<value> <label>"
        line.DataLabelStyle.TextStyle.BackplaneStyle.Visible = False
        line.DataLabelStyle.ArrowStrokeStyle.Width = New Nevron.GraphicsCore.NLength(0, Nevron.GraphicsCore.NGraphicsUnit.Pixel)
        line.DataLabelStyle.ArrowLength = New Nevron.GraphicsCore.NLength(2.5, Nevron.GraphicsCore.NRelativeUnit.ParentPercentage)
        line.DataLabelStyle.TextStyle.FontStyle = New Nevron.GraphicsCore.NFontStyle("Arial", 8)
        line.DataLabelStyle.Visible = True

        line.InflateMargins = True

        line.MarkerStyle.Visible = True
        line.MarkerStyle.BorderStyle.Color = darkColor
        line.MarkerStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(darkColor)
        ' The markers are small cylinders sized at 2% of the parent, filled with the dark colour.
        line.MarkerStyle.PointShape = Nevron.Chart.PointShape.Cylinder
        line.MarkerStyle.Width = New Nevron.GraphicsCore.NLength(2, Nevron.GraphicsCore.NRelativeUnit.ParentPercentage)
        line.MarkerStyle.Height = New Nevron.GraphicsCore.NLength(2, Nevron.GraphicsCore.NRelativeUnit.ParentPercentage)

        Return line
    End Function

    Private Function MostrarMarcador_Valor(ByVal line As Nevron.Chart.NLineSeries, ByVal pblnMarcador As Boolean, ByVal pblnValor As Boolean)
        'Mostrar Marcadores da Série.
        line.MarkerStyle.Visible = pblnMarcador
        'Mostar Valores da Série.
        line.DataLabelStyle.Visible = pblnValor
    End Function

    ''' <summary>
    ''' frmMain becomes this form's MDI parent and is shown before the chart is built.
    ''' </summary>
    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        MdiParent = frmMain
        frmMain.Show()
        Call Sub_InitializeControle()

    End Sub

    '[][][][][][][][][][][][][][][][][][][][][][][][][][][][][][][][][][][][][][][][][][][][][][]
    ' inicializar Controle.
    '
    '
    '[][][][][][][][][][][][][][][][][][][][][][][][][][][][][][][][][][][][][][][][][][][][][][]

    Sub Sub_InitializeControle()

        m_Chart = ChartControl.Charts(0)

        ' GDI is chosen as the render device for the control.
        ChartControl.Settings.RenderDevice = Nevron.GraphicsCore.RenderDevice.GDI

        ChartControl.BackgroundStyle.FillStyle = New Nevron.GraphicsCore.NGradientFillStyle(Nevron.GraphicsCore.GradientStyle.Horizontal, Nevron.GraphicsCore.GradientVariant.Variant2, Color.White, Color.FromArgb(234, 234, 244))

        Dim title As Nevron.Chart.NLabel = ChartControl.Labels.AddHeader("Trend")
        title.TextStyle.TextFormat = Nevron.GraphicsCore.TextFormat.XML
        title.TextStyle.FontStyle = New Nevron.GraphicsCore.NFontStyle("Palatino Linotype", 18, System.Drawing.FontStyle.Italic)
        title.TextStyle.FillStyle = New Nevron.GraphicsCore.NGradientFillStyle(Color.SlateGray, Color.DarkSlateBlue)
        title.TextStyle.StringFormatStyle.HorzAlign = Nevron.HorzAlign.Center
        title.TextStyle.ShadowStyle.Type = Nevron.GraphicsCore.ShadowType.Solid
        title.TextStyle.ShadowStyle.Color = Color.White

        title.ContentAlignment = System.Drawing.ContentAlignment.BottomRight
        ' the location doesn't matter in this case because bottom right content alignment is selected
        title.Location = New Nevron.GraphicsCore.NPointL(New Nevron.GraphicsCore.NLength(2, Nevron.GraphicsCore.NRelativeUnit.ParentPercentage), New Nevron.GraphicsCore.NLength(2, Nevron.GraphicsCore.NRelativeUnit.ParentPercentage))

        m_Chart = ChartControl.Charts(0)
        m_Chart.BoundsMode = Nevron.GraphicsCore.BoundsMode.Stretch
        ' The plot area is moved 5% right and 15% down, which leaves room above it for the header
        ' title.
        m_Chart.Location = New Nevron.GraphicsCore.NPointL(New Nevron.GraphicsCore.NLength(5, Nevron.GraphicsCore.NRelativeUnit.ParentPercentage), New Nevron.GraphicsCore.NLength(15, Nevron.GraphicsCore.NRelativeUnit.ParentPercentage))

        ' Línea.
        NlineCanalRS = CreateLineSeries(Color.Orange, Color.DarkOrange)
        ' The series is drawn against the primary Y axis.
        NlineCanalRS.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)
        ' Nomes das Séries.
        NlineCanalRS.Name = GetStrings(456 + gintLanguage)

        Dim chart As Nevron.Chart.NChart = ChartControl.Charts.Item(0)
        ChartControl.Controller.Selection.Clear()
        ' The first chart is made the controller's only selected object.
        ChartControl.Controller.Selection.Add(chart)


    End Sub

    ''' <summary>
    ''' Closing the form is the only action of the close button.
    ''' </summary>
    Private Sub cmdFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFechar.Click
        Me.Close()
    End Sub

End Class
