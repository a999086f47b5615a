' Draws a live and historical trend of five readings (EAI1, EAI2, EAI3, EAI7 and TAMB) kept in a
' per-equipment "_Grafico" table inside an Access history file. Each reading has its own colored
' vertical axis. The constructor runs Initialize to build the chart, and FunblnUpdateChartWUC401
' appends one row per reading and either reloads everything through SubUpdateWUC401Chart or only
' refreshes. UpdateAxis, SubHistoricoWUC401Chart and SubAjusteScrollWUC401Chart each install a
' date-time paging window on the bottom axis. ScrollBar_ValueChanged reads that window back to
' fill the value boxes. Bit &H4 of gintOnLineStatus is set by the Start button and cleared by Stop
' and on close, and chkScroll_CheckedChanged reads it.
Imports Nevron
Imports Nevron.GraphicsCore
Imports Nevron.Chart
Imports Nevron.Dom
Imports Nevron.Chart.WinForm
Imports System.Data.OleDb
Imports System.Data
Imports System.Math
Imports DAO
Imports VB = Microsoft.VisualBasic


Public Class frmWUC401_Chart
    ''' <summary>
    ''' First chart of ChartControl, taken in Initialize. Every series and axis below is created on
    ''' or read from it.
    ''' </summary>
    Private m_Chart As NChart
    ''' <summary>
    ''' The red and green axes are the chart's primary and secondary Y axes. Initialize assigns
    ''' them, and each one carries a single series.
    ''' </summary>
    Private m_RedAxis As NAxis
    Private m_GreenAxis As NAxis
    Private m_BlueAxis As NAxis
    Private m_BlackAxis As NAxis
    Private m_MagentaAxis As NAxis
    Private m_GrayAxis As NAxis
    ''' <summary>
    ''' The cyan and turquoise axes, like the blue one, are custom vertical axes added in Initialize
    ''' and reached through their AxisId when routing series.
    ''' </summary>
    Private m_CyanAxis As NAxis
    Private m_TurquoiseAxis As NAxis
    ''' <summary>
    ''' UpdateDateTimeScale returns at once while this is Nothing.
    ''' </summary>
    Private m_DateTimeScale As NDateTimeScaleConfigurator
    Friend m_ChartControl As NChartControl = Nothing
    Private dataBindingManager As NDataBindingManager
    ''' <summary>
    ''' Each line series plots one column of the _Grafico table against Date_Time. Initialize
    ''' creates them, and SubUpdateWUC401Chart and SubHistoricoWUC401Chart refill them.
    ''' </summary>
    Private NlineEAI1 As NLineSeries
    Private NlineEAI2 As NLineSeries
    Private NlineEAI3 As NLineSeries
    Private NlineEAI7 As NLineSeries
    Private NlineTAMB As NLineSeries
    ''' <summary>
    ''' These four fields mirror the date and time pickers. The Load handler and the pickers'
    ''' ValueChanged handlers keep them in step.
    ''' </summary>
    Private dtDataInicial As Date
    Private dtTimeInicial As Date
    Private dtDataFinal As Date
    Private dtTimeFinal As Date
    ''' <summary>
    ''' UpdateAxis sets these to the last and first Date_Time of the loaded table, and
    ''' SubAjusteScrollWUC401Chart rebuilds its window from them. Until UpdateAxis runs, both hold
    ''' the default Date, so the span is zero and that method ends in its exception handler.
    ''' </summary>
    Private fdtFinalScroll As Date
    Private fdtInicialScroll As Date


    ''' <summary>
    ''' All four pickers start at the current time.
    ''' </summary>
    Private Sub frmWUC401_Chart_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        dtpDataInicial.Value = Now()
        dtpTimeFinal.Value = Now()
        dtpDataFinal.Value = Now()
        dtpTimeInicial.Value = Now()

        ' These copies repeat what the ValueChanged handlers do. The fields stay right even when
        ' assigning Now raises no change event because the value did not differ.
        dtDataInicial = dtpDataInicial.Value
        dtTimeInicial = dtpTimeInicial.Value
        dtDataFinal = dtpDataFinal.Value
        dtTimeFinal = dtpTimeFinal.Value
    End Sub

    ''' <summary>
    ''' InitializeComponent must run before Initialize, because Initialize uses ChartControl and the
    ''' check boxes created by the designer.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.MdiParent = frmMain
        ' The parent form is shown before this child is set up.
        frmMain.Show()
        Call Initialize()
        ' Until a data window is loaded, both labels show the construction time.
        Me.lblTimeInicial.Text = Format(Date.Now, "HH:mm:ss")
        Me.lblTimeFinal.Text = Format(Date.Now, "HH:mm:ss")
    End Sub

    ''' <summary>
    ''' Axes are created before the series so that DisplayOnAxis can use their AxisId. The series
    ''' must exist before ShowScale runs. The scrollbar handlers are attached last, once the bottom
    ''' axis is fully configured.
    ''' </summary>
    Public Sub Initialize()
        ' Rendering uses GDI rather than a hardware device.
        ChartControl.Settings.RenderDevice = RenderDevice.GDI

        ChartControl.BackgroundStyle.FillStyle = New NGradientFillStyle(GradientStyle.Horizontal, _
                                                              GradientVariant.Variant2, _
                                                              Color.White, Color.FromArgb(234, 234, 244))

        ' XML text format lets the header text carry markup.
        Dim header As NLabel = ChartControl.Labels.AddHeader("Trend")
        header.TextStyle.TextFormat = TextFormat.XML
        header.TextStyle.FontStyle = New NFontStyle("Palatino Linotype", 18, FontStyle.Italic)
        header.TextStyle.FillStyle = New NGradientFillStyle(Color.SlateGray, Color.DarkSlateBlue)
        header.TextStyle.StringFormatStyle.HorzAlign = HorzAlign.Center
        header.TextStyle.ShadowStyle.[Type] = ShadowType.LinearBlur
        header.TextStyle.ShadowStyle.Color = Color.White
        header.ContentAlignment = ContentAlignment.BottomRight
        header.Location = New NPointL(New NLength(2F, NRelativeUnit.ParentPercentage), _
                                      New NLength(2F, NRelativeUnit.ParentPercentage))
        ' The chart is stretched and offset 5% from the left and 15% from the top, which leaves
        ' the header room above it.
        m_Chart = ChartControl.Charts(0)
        m_Chart.BoundsMode = BoundsMode.Stretch
        m_Chart.Location = New NPointL(New NLength(5F, NRelativeUnit.ParentPercentage), _
                                       New NLength(15F, NRelativeUnit.ParentPercentage))

        ' The red axis is the primary Y axis and stays visible in every mode. ShowScale never
        ' hides it.
        m_RedAxis = m_Chart.Axis(StandardAxis.PrimaryY)
        ' The secondary Y axis is hidden by default, so it is made visible here for the green
        ' series.
        m_GreenAxis = m_Chart.Axis(StandardAxis.SecondaryY)
        m_GreenAxis.Visible = True
        ' Three custom vertical axes are added at FrontLeft for the blue, cyan and turquoise
        ' series. UpdateAxisAnchors re-anchors them later.
        m_BlueAxis = m_Chart.Axes.AddCustomAxis(AxisOrientation.Vertical, AxisDockZone.FrontLeft)
        m_BlueAxis.Visible = True

        m_CyanAxis = m_Chart.Axes.AddCustomAxis(AxisOrientation.Vertical, AxisDockZone.FrontLeft)
        m_CyanAxis.Visible = True

        m_TurquoiseAxis = m_Chart.Axes.AddCustomAxis(AxisOrientation.Vertical, AxisDockZone.FrontLeft)
        m_TurquoiseAxis.Visible = True

        ' Each series is turned on for its own axis and explicitly off for the standard Y axes it
        ' should not use. EAI1 is the only one left on the primary Y axis.
        NlineEAI1 = CreateLineSeries(Color.Red, Color.DarkRed)
        NlineEAI1.DisplayOnAxis(StandardAxis.PrimaryY, True)
        NlineEAI1.DisplayOnAxis(StandardAxis.SecondaryY, False)
        NlineEAI1.Name = "Universal"
        ' Only EAI1 gets a label formatter here. SubUpdateWUC401Chart gives the others the same
        ' "#0.##" format on each reload.
        NlineEAI1.Labels.ValueFormatter = New NNumericValueFormatter("#0.##")

        NlineEAI2 = CreateLineSeries(Color.Green, Color.DarkGreen)
        NlineEAI2.DisplayOnAxis(StandardAxis.PrimaryY, False)
        NlineEAI2.DisplayOnAxis(StandardAxis.SecondaryY, True)
        NlineEAI2.Name = "AC-Vca"

        NlineEAI3 = CreateLineSeries(Color.Blue, Color.DarkBlue)
        NlineEAI3.DisplayOnAxis(StandardAxis.PrimaryY, False)
        NlineEAI3.DisplayOnAxis(StandardAxis.SecondaryY, False)
        NlineEAI3.DisplayOnAxis(m_BlueAxis.AxisId, True)
        NlineEAI3.Name = "AC-Ica"

        ' EAI4 to EAI6 have no series. Their values only reach the text boxes.
        NlineEAI7 = CreateLineSeries(Color.Cyan, Color.DarkCyan)
        NlineEAI7.DisplayOnAxis(StandardAxis.PrimaryY, False)
        NlineEAI7.DisplayOnAxis(StandardAxis.SecondaryY, False)
        NlineEAI7.DisplayOnAxis(m_CyanAxis.AxisId, True)
        NlineEAI7.Name = "Freqüência"

        NlineTAMB = CreateLineSeries(Color.Turquoise, Color.DarkTurquoise)
        NlineTAMB.DisplayOnAxis(StandardAxis.PrimaryY, False)
        NlineTAMB.DisplayOnAxis(StandardAxis.SecondaryY, False)
        NlineTAMB.DisplayOnAxis(m_TurquoiseAxis.AxisId, True)
        NlineTAMB.Name = "Temp Amb"

        ' Each axis gets its own linear configurator whose colors match its series. The red, green
        ' and blue ones draw major grid lines on the left and back walls, while the cyan and
        ' turquoise ones do not.
        Dim scaleConfigurator As New NLinearScaleConfigurator()
        m_RedAxis.ScaleConfigurator = scaleConfigurator
        scaleConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkRed)
        scaleConfigurator.RulerStyle.BorderStyle.Color = Color.Red
        scaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.Red
        scaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.Red
        scaleConfigurator.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Left, ChartWallType.Back}
        scaleConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkRed)
        scaleConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        scaleConfigurator = New NLinearScaleConfigurator()
        m_GreenAxis.ScaleConfigurator = scaleConfigurator
        scaleConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkGreen)
        scaleConfigurator.RulerStyle.BorderStyle.Color = Color.Green
        scaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.Green
        scaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.Green
        scaleConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkGreen)
        scaleConfigurator.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Left, ChartWallType.Back}
        scaleConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        scaleConfigurator = New NLinearScaleConfigurator()
        m_BlueAxis.ScaleConfigurator = scaleConfigurator
        scaleConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkBlue)
        scaleConfigurator.RulerStyle.BorderStyle.Color = Color.Blue
        scaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.Blue
        scaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.Blue
        scaleConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkBlue)
        scaleConfigurator.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Left, ChartWallType.Back}
        scaleConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")


        scaleConfigurator = New NLinearScaleConfigurator()
        m_CyanAxis.ScaleConfigurator = scaleConfigurator
        scaleConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkCyan)
        scaleConfigurator.RulerStyle.BorderStyle.Color = Color.Cyan
        scaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.Cyan
        scaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.Cyan
        scaleConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkCyan)
        scaleConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        scaleConfigurator = New NLinearScaleConfigurator()
        m_TurquoiseAxis.ScaleConfigurator = scaleConfigurator
        scaleConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkTurquoise)
        scaleConfigurator.RulerStyle.BorderStyle.Color = Color.Turquoise
        scaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.Turquoise
        scaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.Turquoise
        scaleConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkTurquoise)
        scaleConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        ' This call runs after all five axes exist, because it sets an anchor on each of them.
        UpdateAxisAnchors()

        ' The legend starts hidden. ShowSeriesChart makes it visible and fills it by hand.
        Dim legend As NLegend = ChartControl.Legends(0)
        legend.Visible = False
        legend.UseAutomaticSize = True

        ' ShowScale needs the series created above. AjusteScalaEixos then replaces the five
        ' configurators just built with new ones, and among those only the red axis sets
        ' ShowAtWalls.
        ShowScale(chkShowScale.Checked)
        AjusteScalaEixos()

        ' Scrolling is wired to the bottom (time) axis. Its paging view is installed later by
        ' UpdateAxis or the history methods.
        Dim axis As NAxis = m_Chart.Axis(StandardAxis.Bottom)

        ' Add event handler to be called when the scrollbar ValueChanged 
        ' and Reset events are fired at runtime
        AddHandler axis.ScrollBar.ValueChanged, AddressOf ScrollBar_ValueChanged
        AddHandler axis.ScrollBar.Reset, AddressOf ScrollBar_Reset
    End Sub


    ''' <summary>
    ''' The series is added to m_Chart, so m_Chart must already be assigned. UseXValues makes each
    ''' point sit at its Date_Time X value instead of its index.
    ''' </summary>
    Private Function CreateLineSeries(ByVal lightColor As Color, ByVal darkColor As Color) As NLineSeries
        Dim line As NLineSeries = CType(m_Chart.Series.Add(SeriesType.Line), NLineSeries)
        line.UseXValues = True

        ' Line setup
        line.BorderStyle.Color = darkColor
        ' Data labels and markers start visible. Every reload path calls MostrarMarcador_Valor
        ' with False for both and hides them.
        line.DataLabelStyle.Format = "<value> <label>"
        line.DataLabelStyle.TextStyle.BackplaneStyle.Visible = False
        ' A zero-width stroke keeps the label arrows from being drawn, while ArrowLength still
        ' offsets each label from its point.
        line.DataLabelStyle.ArrowStrokeStyle.Width = New NLength(0, NGraphicsUnit.Pixel)
        line.DataLabelStyle.ArrowLength = New NLength(3.5F, NRelativeUnit.ParentPercentage)
        line.DataLabelStyle.TextStyle.FontStyle = New NFontStyle("Arial", 8)
        line.DataLabelStyle.Visible = True
        line.InflateMargins = True

        'Plota marker
        line.MarkerStyle.Visible = True
        line.MarkerStyle.BorderStyle.Color = darkColor
        line.MarkerStyle.FillStyle = New NColorFillStyle(darkColor) ' determina a cor do marker
        line.MarkerStyle.PointShape = PointShape.Cylinder
        ' Marker width and height are 2% of the parent, so markers scale with the chart size.
        line.MarkerStyle.Width = New NLength(2.0F, NRelativeUnit.ParentPercentage)
        line.MarkerStyle.Height = New NLength(2.0F, NRelativeUnit.ParentPercentage)


        Return line
    End Function

    Sub ShowScale(ByVal pblnShow As Boolean)

        ' Makes axes visible or invisible
        m_GreenAxis.Visible = pblnShow
        ' Only the green, blue, cyan and turquoise axes are toggled. The red primary axis is
        ' always shown.
        m_BlueAxis.Visible = pblnShow
        m_CyanAxis.Visible = pblnShow
        m_TurquoiseAxis.Visible = pblnShow

        ' When the axes are shown, each of these four series scales only on its own axis. When
        ' they are hidden, each series is also put on the primary Y axis while it stays on its own
        ' hidden axis, so it can still be read against the red scale.
        If pblnShow = True Then
            ' Displays series on custom axes with overlay
            NlineEAI2.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineEAI3.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineEAI7.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineTAMB.DisplayOnAxis(StandardAxis.PrimaryY, False)
        Else
            'Passar os pontos para o gráfico para o eixo principal
            NlineEAI2.DisplayOnAxis(StandardAxis.PrimaryY, True)
            NlineEAI3.DisplayOnAxis(StandardAxis.PrimaryY, True)
            NlineEAI7.DisplayOnAxis(StandardAxis.PrimaryY, True)
            NlineTAMB.DisplayOnAxis(StandardAxis.PrimaryY, True)
        End If

    End Sub


    ' Mostra/oculta marcador/valor
    Private Function MostrarMarcador_Valor(ByVal line As NLineSeries, ByVal pblnMarcador As Boolean, ByVal pblnValor As Boolean)
        ' Displays/hides values for the line
        line.MarkerStyle.Visible = pblnMarcador
        ' Marker and label visibility are set separately. Every caller in this file passes False
        ' for both, which undoes the visible markers and labels set by CreateLineSeries.
        line.DataLabelStyle.Visible = pblnValor
    End Function

    ''' <summary>
    ''' This handler only acts while chkScroll is checked. It turns the current paging window into
    ''' times, queries the history rows inside that window, and shows the newest row in the value
    ''' boxes. ShowSeriesChart runs after the Try in every case, even when scrolling is off or the
    ''' database failed.
    ''' </summary>
    Private Sub ScrollBar_ValueChanged(ByVal sender As Object, ByVal e As EventArgs)
        Try
            If chkScroll.Checked Then
                Dim scrollvalue As Integer = m_Chart.Axis(StandardAxis.Bottom).ScrollBar.Value

                Dim begindate As Single = m_Chart.Axis(StandardAxis.Bottom).SeriesRange.GetBeginValue()

                Dim dbValuePos As Single = m_Chart.Axis(StandardAxis.Bottom).ViewRange.GetValueInRange(scrollvalue)

                ' The cast assumes the bottom axis holds an NDateTimeAxisPagingView, as UpdateAxis
                ' and the history methods install. Any other state throws and lands in the outer
                ' Catch with its message box.
                Dim pageview As NDateTimeAxisPagingView = CType(m_Chart.Axis(StandardAxis.Bottom).PagingView, NDateTimeAxisPagingView)
                lblTimeInicial.Text = Format(pageview.Begin, "HH:mm:ss")
                dtpTimeInicial.Value = pageview.Begin
                Dim timeInicial As Date = pageview.Begin
                ' The window end is the begin time plus the paging length, taken through its tick
                ' count.
                Dim timeFinal As Date = timeInicial.Add(New TimeSpan(pageview.Length.Ticks))
                dtpTimeFinal.Value = timeFinal
                lblTimeFinal.Text = Format(timeFinal, "HH:mm:ss")
                ' The duration keeps whole days in the hour part. For example, a window of 26
                ' hours 5 minutes shows "26:05:00".
                MaskedTextBox1.Text = Format(Fix((timeFinal - timeInicial).TotalHours), "00") & ":" & Format((timeFinal - timeInicial).Minutes, "00") & ":" & Format((timeFinal - timeInicial).Seconds, "00")

                Dim dbConn As DAO.Database
                Dim rs As DAO.Recordset = Nothing
                Dim sql As String

                Dim MinIndex As Integer = 0
                Dim strNomeEQUI As String = ""
                Call Sub_GetIDandNomeEqui(MinIndex, strNomeEQUI)
                ' Jet date literals between # signs are read month-first, so the bounds are
                ' formatted with the invariant culture as MM/dd/yyyy. This keeps them independent
                ' of the machine's regional settings.
                Dim strFDT As String = timeInicial.ToString("MM/dd/yyyy HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture)
                Dim strFDF As String = timeFinal.ToString("MM/dd/yyyy HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture)

                timeInicial = CType(Format(timeInicial, "dd/MM/yy HH:mm:ss"), Date)
                timeFinal = CType(Format(timeFinal, "dd/MM/yy HH:mm:ss"), Date)

                ' If the open fails, control goes straight to the outer Catch. The inner Finally
                ' only covers failures after the file is open.
                dbConn = DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)
                Try

                ' The table name is the equipment name plus "_Grafico". BETWEEN includes both
                ' ends, and the DESC order puts the newest row of the window first.
                sql = "SELECT * FROM [" & strNomeEQUI & "_Grafico] WHERE (Date_Time BETWEEN #" & strFDT & "# and #" & strFDF & "#) ORDER BY Date_Time DESC ;"
                rs = dbConn.OpenRecordset(sql, DAO.RecordsetTypeEnum.dbOpenDynaset)

                Dim dtdataTrend As Date
                Dim i As Integer = 0
                Dim temp1 As Single = 0
                Dim temp2 As Single = 0
                Dim temp3 As Single = 0
                Dim temp4 As Single = 0
                Dim temp5 As Single = 0
                Dim temp6 As Single = 0
                Dim temp7 As Single = 0
                Dim temp8 As Single = 0

                ' An empty window leaves the value boxes unchanged. Otherwise only the first
                ' (newest) row is read.
                If rs.EOF = False Then
                    rs.MoveFirst()
                    dtdataTrend = rs.Fields("Date_Time").Value
                    i = rs.Fields("Index").Value

                    ' A DBNull column leaves its temp variable at 0, so a missing value shows as
                    ' 0.
                    If Not IsDBNull(rs.Fields("EAI1").Value) Then temp1 = rs.Fields("EAI1").Value
                    If Not IsDBNull(rs.Fields("EAI2").Value) Then temp2 = rs.Fields("EAI2").Value
                    If Not IsDBNull(rs.Fields("EAI3").Value) Then temp3 = rs.Fields("EAI3").Value
                    If Not IsDBNull(rs.Fields("EAI7").Value) Then temp7 = rs.Fields("EAI7").Value
                    If Not IsDBNull(rs.Fields("TAMB").Value) Then temp8 = rs.Fields("TAMB").Value

                    txtUniversal.Text = temp1
                    txtVac.Text = temp2
                    txtIac.Text = temp3
                    ' temp4 to temp6 are never read from the record, so the three power boxes
                    ' always show 0 here.
                    txtPotAtiva.Text = temp4
                    txtPotReativa.Text = temp5
                    txtPotAparente.Text = temp6
                    txtFrequencia.Text = temp7
                    txtTAMB.Text = temp8
                Else
                End If
                Finally
                ' The Finally closes the recordset only if it was opened, and always closes the
                ' database. This runs whether the query succeeded or threw.
                If rs IsNot Nothing Then rs.Close()
                dbConn.Close()
                End Try
            End If
        Catch ex As Exception
            MsgBox("Erro ao acessar base de dados.", vbCritical)
        End Try
        ' The legend and series visibility are reapplied on every scrollbar move, whether or not
        ' the query ran.
        ShowSeriesChart()

    End Sub

    Private Sub ScrollBar_Reset(ByVal sender As Object, ByVal e As EventArgs)

    End Sub
    ' Updates the axes used for the hour series
    Private Sub UpdateAxisAnchors()
        ' The red, green, blue, cyan and turquoise axes are docked to the same zone
        m_RedAxis.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)
        m_GreenAxis.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)
        m_BlueAxis.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)
        m_CyanAxis.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)
        m_TurquoiseAxis.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)

        ' A refresh is needed so that the new anchors are laid out.
        Me.ChartControl.Refresh()

    End Sub

    ''' <summary>
    ''' The table must be ordered by IndexTotal ascending, as SubUpdateWUC401Chart loads it. The
    ''' first row is taken as the start and the last row as the end. The window always ends at the
    ''' last timestamp, and its length comes from the up-down control of the selected option. For
    ''' example, with Minutes chosen, nUDMinutos = 15 and a last row at 14:30:00, the window runs
    ''' from 14:15:00 to 14:30:00.
    ''' </summary>
    Private Sub UpdateAxis(Optional ByRef pDT_Inicial As DataTable = Nothing)
        ' The chart control might be removed in the designer, check for this
        If m_Chart Is Nothing Then
            Exit Sub
        End If

        Try
            ' An empty table makes Rows(-1) throw IndexOutOfRangeException. A missing table throws
            ' NullReferenceException. Both are only printed, and the axis and pickers are left as
            ' they were.
            Dim dataTimeFinal As Date = pDT_Inicial.Rows(pDT_Inicial.Rows.Count - 1)("Date_Time")
            Dim dataTimeInicial As Date = pDT_Inicial.Rows(0)("Date_Time")

            Dim timeinterval As New TimeSpan
            timeinterval = dataTimeFinal - dataTimeInicial
            ' These fields keep the full loaded range so that SubAjusteScrollWUC401Chart can
            ' rebuild a window later without a reload.
            fdtFinalScroll = dataTimeFinal
            fdtInicialScroll = dataTimeInicial

            Dim newtimespan As TimeSpan
            Dim pageview As NDateTimeAxisPagingView

            ' Seconds, minutes and hours are checked in turn, and any other state falls through to
            ' days.
            If optSegundos.Checked Then
                newtimespan = New TimeSpan(0, 0, Convert.ToInt32(nUDSegundos.Value))
                pageview = New NDateTimeAxisPagingView(dataTimeFinal - newtimespan, New NDateTimeSpan(Convert.ToInt32(Fix(nUDSegundos.Value)), NDateTimeUnit.Second))
            ElseIf optMinutos.Checked Then
                newtimespan = New TimeSpan(0, Convert.ToInt32(nUDMinutos.Value), 0)
                pageview = New NDateTimeAxisPagingView(dataTimeFinal - newtimespan, New NDateTimeSpan(Convert.ToInt32(Fix(nUDMinutos.Value)), NDateTimeUnit.Minute))
            ElseIf optHoras.Checked Then
                newtimespan = New TimeSpan(Convert.ToInt32(nUDHoras.Value), 0, 0)
                pageview = New NDateTimeAxisPagingView(dataTimeFinal - newtimespan, New NDateTimeSpan(Convert.ToInt32(Fix(nUDHoras.Value)), NDateTimeUnit.Hour))
            Else
                newtimespan = New TimeSpan(Convert.ToInt32(nUDDias.Value), 0, 0, 0, 0)
                pageview = New NDateTimeAxisPagingView(dataTimeFinal - newtimespan, New NDateTimeSpan(Convert.ToInt32(Fix(nUDDias.Value)), NDateTimeUnit.Day))
            End If

            ' Installing the paging view is what makes the bottom axis scrollable. The reset
            ' button is shown along with it.
            pageview.Enabled = True
            m_Chart.Axis(StandardAxis.Bottom).PagingView = pageview
            m_Chart.Axis(StandardAxis.Bottom).ScrollBar.ResetButton.Visible = True

            ' Add the new visual tool to the controller's tools collection
            ' This will add, show and connect it to the container
            If Not ChartControl.Controller.Tools.OfType(Of NAxisScrollTool)().Any() Then ChartControl.Controller.Tools.Add(New NAxisScrollTool())

            ' Setting the pickers raises their ValueChanged handlers, which copy the new times
            ' into the dt fields.
            lblTimeInicial.Text = Format((dataTimeFinal - newtimespan), "HH:mm:ss")
            dtpTimeInicial.Value = dataTimeFinal - newtimespan
            dtpDataInicial.Value = dataTimeFinal - newtimespan
            Dim ldtTimeInicial As Date = dataTimeFinal - newtimespan
            lblTimeFinal.Text = Format((dataTimeFinal), "HH:mm:ss")
            dtpTimeFinal.Value = dataTimeFinal
            dtpDataFinal.Value = dataTimeFinal
            ' Whole days of the span count as hours. A 90-minute window shows 01:30:00, and a
            ' 1-day window shows 24:00:00.
            MaskedTextBox1.Text = Format(Fix((dataTimeFinal - ldtTimeInicial).TotalHours), "00") & ":" & Format((dataTimeFinal - ldtTimeInicial).Minutes, "00") & ":" & Format((dataTimeFinal - ldtTimeInicial).Seconds, "00")

            ChartControl.Refresh()
        Catch ex As System.IndexOutOfRangeException
            ' Both catches only write to the debug output. The user sees no message.
            Debug.Print(ex.Message)
        Catch ex As Exception
            Debug.Print(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Appends one reading to the history table, updates the value boxes, and then either redraws
    ''' the chart or only refreshes it, depending on chkScroll. Any failure jumps to ErrorHandler,
    ''' which prints the message and closes the history file. In that case the chart and the
    ''' form-show flags are not touched for this reading.
    ''' </summary>
    Public Function FunblnUpdateChartWUC401(ByVal pblnErrorLeitura As Boolean) As Boolean
        Dim strSql As String = ""
        Dim strForNome As String = String.Empty
        Dim strTitleName As String = ""
        Dim strPathFileTrendHistorico As String = gstructDadosTrend.strPathFileHistoricoTrend
        Dim sngValue As Single = 0
        ' From here on any run-time error jumps to ErrorHandler, and the function then returns the
        ' Boolean default False. Only the normal path sets True.
        On Error GoTo ErrorHandler

        Dim MinIndex As Integer = 0
        Dim strNomeEQUI As String = ""
        ' The equipment name read here prefixes both the _grafico and the _Modbus table names.
        Call Sub_GetIDandNomeEqui(MinIndex, strNomeEQUI)
        Dim intIndex As Integer = 0

        Dim dbConn As DAO.Database = Nothing
        Dim rs As DAO.Recordset = Nothing
        '
        dbConn = DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)
        ' With ascending IndexTotal, MoveLast lands on the largest value. The new row takes that
        ' value plus one, so a last IndexTotal of 41 gives 42, and an empty table starts at 1.
        strSql = "SELECT * FROM [" & strNomeEQUI & "_grafico] ORDER BY IndexTotal ASC;"
        rs = dbConn.OpenRecordset(strSql, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If rs.EOF = False Then
            rs.MoveLast(0)
            intIndex = rs.Fields("IndexTotal").Value
            intIndex += 1
        Else
            intIndex = 1
        End If

        ' AddNew starts a pending record. None of the values below are stored until rs.Update
        ' runs.
        rs.AddNew()
        ' Sequencia, Varredura and Tipo_Grafico are written as the constant 1 for every row, and
        ' Index mirrors IndexTotal.
        rs.Fields("Sequencia").Value = 1
        rs.Fields("Index").Value = intIndex
        rs.Fields("Varredura").Value = 1
        rs.Fields("Tipo_Grafico").Value = 1
        rs.Fields("IndexTotal").Value = intIndex

        ' On a read error, all eight measure columns are stored as 0, so the time axis still gets
        ' a point. The value boxes are left untouched in this branch.
        If pblnErrorLeitura Then
            rs.Fields("EAI1").Value = 0
            rs.Fields("EAI2").Value = 0
            rs.Fields("EAI3").Value = 0
            rs.Fields("EAI4").Value = 0
            rs.Fields("EAI5").Value = 0
            rs.Fields("EAI6").Value = 0
            rs.Fields("EAI7").Value = 0
            rs.Fields("TAMB").Value = 0
        Else
            ' Column names are built as "EAI" plus the counter, so i = 4 writes EAI4. Each value
            ' comes from the _Modbus row whose Mnemonico matches, read from Trab.mdb in
            ' gstrAppPathDB.
            For i As Byte = 1 To 7
                strSql = "SELECT * FROM [" & strNomeEQUI & "_Modbus] WHERE Mnemonico = 'EAI" & i & "' ;"

                sngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSql, "Mnemonico")

                rs.Fields("EAI" & i & "").Value = sngValue

                ' Each counter value maps to one text box. The mapping has to stay in step with
                ' the column numbers written above.
                Select Case i
                    Case 1
                        txtUniversal.Text = sngValue
                    Case 2
                        txtVac.Text = sngValue
                    Case 3
                        txtIac.Text = sngValue
                    Case 4
                        txtPotAtiva.Text = sngValue
                    Case 5
                        txtPotReativa.Text = sngValue
                    Case 6
                        txtPotAparente.Text = sngValue
                    Case 7
                        txtFrequencia.Text = sngValue

                End Select
            Next

            'Le a variável de temperatura
            strSql = "SELECT * FROM [" & strNomeEQUI & "_Modbus] WHERE Mnemonico = 'TAMB' ;"
            ' TAMB is read with the same lookup as the EAI columns, but outside the loop because
            ' its mnemonic has no number.
            sngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSql, "Mnemonico")
            rs.Fields("TAMB").Value = sngValue
            txtTAMB.Text = sngValue
        End If

        ' Date_Time is assigned the current time as day/month/two-digit-year text truncated to
        ' whole seconds.
        rs.Fields("Date_Time").Value = Format(DateTime.Now, "dd/MM/yy HH:mm:ss")
        ' Tipo_Equip stores the index read by Sub_GetIDandNomeEqui at the top of this function.
        rs.Fields("Tipo_Equip").Value = MinIndex

        ' Both the recordset and the database are closed before the chart is touched.
        ' SubUpdateWUC401Chart then rereads the table over its own OLE DB connection.
        rs.Update(1)

        rs.Close()
        dbConn.Close()
        ' In scroll mode the new row is stored, but the series are not reloaded. Outside scroll
        ' mode, every reading reloads the whole table and resets the window.
        If chkScroll.Checked Then
            m_Chart.Axis(StandardAxis.Bottom).ScrollBar.Visible = True
            ChartControl.Refresh()
        Else
            m_Chart.Axis(StandardAxis.Bottom).ScrollBar.Visible = False
            SubUpdateWUC401Chart()
        End If

        ' Only the first raised flag in this order is handled per call. Its branch clears that
        ' flag and arms tmrFormShow with a distinct interval, and any other raised flags wait for
        ' later calls.
        If gblnShowFormGrafico = True Then
            gblnShowFormGrafico = False
            frmMain.tmrFormShow.Interval = 1
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowFormMonitoracao = True Then
            gblnShowFormMonitoracao = False
            frmMain.tmrFormShow.Interval = 2
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmConfigWUI211 = True Then
            gblnShowfrmConfigWUI211 = False
            frmMain.tmrFormShow.Interval = 3
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmTestComm = True Then
            gblnShowfrmTestComm = False
            frmMain.tmrFormShow.Interval = 4
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmMonitoraAlarme = True Then
            gblnShowfrmMonitoraAlarme = False
            frmMain.tmrFormShow.Interval = 5
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmWMP511 = True Then
            gblnShowfrmWMP511 = False
            frmMain.tmrFormShow.Interval = 6
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmConfigWUC711 = True Then
            gblnShowfrmConfigWUC711 = False
            frmMain.tmrFormShow.Interval = 7
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmWUC711_Dwl_Up = True Then
            gblnShowfrmWUC711_Dwl_Up = False
            frmMain.tmrFormShow.Interval = 8
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmMonitoraAlarmeWMB101 = True Then
            gblnShowfrmMonitoraAlarmeWMB101 = False
            frmMain.tmrFormShow.Interval = 10
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmConfigWMB101 = True Then
            gblnShowfrmConfigWMB101 = False
            frmMain.tmrFormShow.Interval = 11
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmConfigWUC401 = True Then
            gblnShowfrmConfigWUC401 = False
            frmMain.tmrFormShow.Interval = 12
            frmMain.tmrFormShow.Enabled = True
        End If
        ' This is reached only when every step above completed without a run-time error.
        FunblnUpdateChartWUC401 = True
        Exit Function
ErrorHandler:
        ' Resume Fecha clears the error state and continues into the cleanup. There, On Error
        ' Resume Next ignores failures such as closing a recordset that was already closed.
        Debug.Print(Err.Description)
        Resume Fecha
Fecha:
        On Error Resume Next
        If Not rs Is Nothing Then rs.Close()
        If Not dbConn Is Nothing Then dbConn.Close()
        Exit Function
    End Function

    Private Sub frmChart_WUC401_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed


        'Bug 251.
        'Chame a sub ajusta a toolbar e menu conforme o formulario a ser apresentado.
        frmMain.sub_AjustaMenuToolBar(frmMain.mnuGrafico, _
        Nothing, _
        True, _
        False, _
        frmMain._tbToolBar_Grafico, _
        Nothing, _
        True, _
        False)


        ' Clearing the path makes the Start button refuse to run until a history file is chosen
        ' again.
        gstructDadosTrend.strPathFileHistoricoTrend = String.Empty

        ' The history form is closed along with this chart.
        If MGE_CheckIsFormOpened("frmHistorico") Then
            frmHistorico.Close()
        End If
        ' The mask clears only bit &H4 and keeps every other bit, so &H7 becomes &H3. This is the
        ' same bit the Start button sets.
        gintOnLineStatus = gintOnLineStatus And &HFFFFFFFB
        Exit Sub
    End Sub

    ''' <summary>
    ''' Reloads the whole history table and redraws. Series are filled first, the axes are reset
    ''' next, and then UpdateAxis places the window from the same DataTable. ShowScale runs last, so
    ''' the check box has the final say on which series use the primary axis.
    ''' </summary>
    Sub SubUpdateWUC401Chart()
        Try
            Dim strNomeEQUI As String = ""
            Dim MinIndex As Integer = 0

            Call Sub_GetIDandNomeEqui(MinIndex, strNomeEQUI)

            ChartControl.Legends(0).Visible = True
            ChartControl.Legends(0).ScaleLegendGridLines = True

            Dim DataConnect As New OleDbConnection
            Dim DataCommand As New OleDbCommand
            Dim DataAdapter As New OleDbDataAdapter

            ' This opens the same history file that the DAO code writes, here through the Jet 4.0
            ' OLE DB provider.
            DataConnect.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstructDadosTrend.strPathFileHistoricoTrend

            DataCommand.Connection = DataConnect
            DataCommand.CommandText = "Select * From [" & strNomeEQUI & "_Grafico] ORDER BY IndexTotal ASC ;"

            DataAdapter.SelectCommand = DataCommand
            Dim DataTable As New DataTable
            ' Fill opens and closes the connection itself, so no explicit Open is needed.
            DataAdapter.Fill(DataTable)

            ' Each series is cleared before filling, so a reload replaces points instead of
            ' appending them. Values and XValues come from the same table, so their indexes stay
            ' paired row by row.
            NlineEAI1.Values.Clear()
            NlineEAI1.Values.FillFromDataTable(DataTable, "EAI1")
            NlineEAI1.XValues.Clear()
            NlineEAI1.XValues.FillFromDataTable(DataTable, "Date_Time")
            NlineEAI2.Values.Clear()
            NlineEAI2.Values.FillFromDataTable(DataTable, "EAI2")
            NlineEAI2.XValues.Clear()
            NlineEAI2.XValues.FillFromDataTable(DataTable, "Date_Time")
            NlineEAI3.Values.Clear()
            NlineEAI3.Values.FillFromDataTable(DataTable, "EAI3")
            NlineEAI3.XValues.Clear()
            NlineEAI3.XValues.FillFromDataTable(DataTable, "Date_Time")
            NlineEAI7.Values.Clear()
            NlineEAI7.Values.FillFromDataTable(DataTable, "EAI7")
            NlineEAI7.XValues.Clear()
            NlineEAI7.XValues.FillFromDataTable(DataTable, "Date_Time")
            NlineTAMB.Values.Clear()
            NlineTAMB.Values.FillFromDataTable(DataTable, "TAMB")
            NlineTAMB.XValues.Clear()
            NlineTAMB.XValues.FillFromDataTable(DataTable, "Date_Time")

            ' A new configurator replaces the previous bottom-axis one on every reload. It forces
            ' an explicit label format, rotated to vertical.
            Dim dateTimeConfigurator As New NDateTimeScaleConfigurator()
            ' Disable sensitive format to force the usage of explicit format
            dateTimeConfigurator.EnableUnitSensitiveFormatting = False
            dateTimeConfigurator.LabelValueFormatter = New NDateTimeValueFormatter("dd/MM/yy HH:mm:ss")
            dateTimeConfigurator.LabelStyle.Angle = New NScaleLabelAngle(ScaleLabelAngleMode.View, 270.0F)

            ' Assign data time configurator to the X axis
            m_Chart.Axis(StandardAxis.Bottom).ScaleConfigurator = dateTimeConfigurator

            Me.MostrarMarcador_Valor(Me.NlineEAI1, False, False)
            ' Mostra EAI1
            NlineEAI1.DisplayOnAxis(StandardAxis.PrimaryY, True)
            NlineEAI1.DisplayOnAxis(StandardAxis.SecondaryY, False)
            NlineEAI1.Name = "Universal"
            NlineEAI1.Labels.ValueFormatter = New NNumericValueFormatter("#0.##")

            Me.MostrarMarcador_Valor(Me.NlineEAI2, False, False)
            'Ao invés de ir para o eixo principal, ela vai para o eixo secundario
            NlineEAI2.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineEAI2.DisplayOnAxis(StandardAxis.SecondaryY, True)
            NlineEAI2.Name = "AC-Vca"
            NlineEAI2.Labels.ValueFormatter = New NNumericValueFormatter("#0.##")

            Me.MostrarMarcador_Valor(Me.NlineEAI3, False, False)
            NlineEAI3.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineEAI3.DisplayOnAxis(StandardAxis.SecondaryY, False)
            NlineEAI3.DisplayOnAxis(m_BlueAxis.AxisId, True)
            NlineEAI3.Name = "AC-Ica"
            NlineEAI3.Labels.ValueFormatter = New NNumericValueFormatter("#0.##")

            Me.MostrarMarcador_Valor(Me.NlineEAI7, False, False)
            NlineEAI7.DisplayOnAxis(StandardAxis.PrimaryY, False)
            ' EAI7 and TAMB are not taken off the secondary Y axis here. They keep the routing set
            ' in Initialize.
            NlineEAI7.DisplayOnAxis(m_CyanAxis.AxisId, True)
            NlineEAI7.Name = "Freqüência"
            NlineEAI7.Labels.ValueFormatter = New NNumericValueFormatter("#0.##")

            Me.MostrarMarcador_Valor(Me.NlineTAMB, False, False)
            NlineTAMB.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineTAMB.DisplayOnAxis(m_TurquoiseAxis.AxisId, True)
            NlineTAMB.Name = "Temp Amb"
            NlineTAMB.Labels.ValueFormatter = New NNumericValueFormatter("#0.##")

            ' UpdateAxis needs the filled DataTable. AjusteScalaEixos runs before it, so the Y
            ' configurators are fresh when the window is applied.
            AjusteScalaEixos()
            UpdateAxis(DataTable)
            ShowSeriesChart()
            ShowScale(chkShowScale.Checked)
            Me.ChartControl.Refresh()

            DataConnect.Dispose()
            DataCommand.Dispose()
            DataAdapter.Dispose()
            DataTable.Dispose()
        Catch ex As Exception
            ' Failures, including a missing table or file, only reach the debug output. The series
            ' keep whatever was loaded before.
            Debug.Print("Erro: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the whole history and sets a window that starts at the first timestamp, with its
    ''' length in the largest unit that is nonzero. Unlike UpdateAxis, it does not store the range
    ''' in fdtInicialScroll and fdtFinalScroll.
    ''' </summary>
    Sub SubHistoricoWUC401Chart()

        Try
            Dim strNomeEQUI As String = ""
            Dim MinIndex As Integer = 0

            Call Sub_GetIDandNomeEqui(MinIndex, strNomeEQUI)

            Dim DataConnect As New OleDbConnection
            Dim DataCommand As New OleDbCommand
            Dim DataAdapter As New OleDbDataAdapter

            DataConnect.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstructDadosTrend.strPathFileHistoricoTrend

            DataCommand.Connection = DataConnect
            DataCommand.CommandText = "Select * From [" & strNomeEQUI & "_Grafico] ORDER BY IndexTotal ASC ;"

            DataAdapter.SelectCommand = DataCommand
            Dim DataTable As New DataTable
            DataAdapter.Fill(DataTable)

            NlineEAI1.Values.Clear()
            NlineEAI1.Values.FillFromDataTable(DataTable, "EAI1")
            NlineEAI1.XValues.Clear()
            NlineEAI1.XValues.FillFromDataTable(DataTable, "Date_Time")
            NlineEAI2.Values.Clear()
            NlineEAI2.Values.FillFromDataTable(DataTable, "EAI2")
            NlineEAI2.XValues.Clear()
            NlineEAI2.XValues.FillFromDataTable(DataTable, "Date_Time")
            NlineEAI3.Values.Clear()
            NlineEAI3.Values.FillFromDataTable(DataTable, "EAI3")
            NlineEAI3.XValues.Clear()
            NlineEAI3.XValues.FillFromDataTable(DataTable, "Date_Time")
            NlineEAI7.Values.Clear()
            NlineEAI7.Values.FillFromDataTable(DataTable, "EAI7")
            NlineEAI7.XValues.Clear()
            NlineEAI7.XValues.FillFromDataTable(DataTable, "Date_Time")
            NlineTAMB.Values.Clear()
            NlineTAMB.Values.FillFromDataTable(DataTable, "TAMB")
            NlineTAMB.XValues.Clear()
            NlineTAMB.XValues.FillFromDataTable(DataTable, "Date_Time")

            ' Here the Y scales are rebuilt before the date-time axis is set, which is the reverse
            ' of the order in SubUpdateWUC401Chart.
            AjusteScalaEixos()

            Dim dateTimeConfigurator As New NDateTimeScaleConfigurator()
            ' Disable sensitive format to force the usage of explicit format
            dateTimeConfigurator.EnableUnitSensitiveFormatting = False
            dateTimeConfigurator.LabelValueFormatter = New NDateTimeValueFormatter("dd/MM/yy HH:mm:ss")
            dateTimeConfigurator.LabelStyle.Angle = New NScaleLabelAngle(ScaleLabelAngleMode.View, 270.0F)

            ' Assign data time configurator to the X axis
            m_Chart.Axis(StandardAxis.Bottom).ScaleConfigurator = dateTimeConfigurator

            Me.MostrarMarcador_Valor(Me.NlineEAI1, False, False)
            ' Mostra EAI1
            NlineEAI1.DisplayOnAxis(StandardAxis.PrimaryY, True)

            Me.MostrarMarcador_Valor(Me.NlineEAI2, False, False)
            NlineEAI2.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineEAI2.DisplayOnAxis(StandardAxis.SecondaryY, True)

            Me.MostrarMarcador_Valor(Me.NlineEAI3, False, False)
            NlineEAI3.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineEAI3.DisplayOnAxis(m_BlueAxis.AxisId, True)

            Me.MostrarMarcador_Valor(Me.NlineEAI7, False, False)
            NlineEAI7.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineEAI7.DisplayOnAxis(m_CyanAxis.AxisId, True)
            NlineEAI7.Name = "Freqüência"

            Me.MostrarMarcador_Valor(Me.NlineTAMB, False, False)
            NlineTAMB.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineTAMB.DisplayOnAxis(m_TurquoiseAxis.AxisId, True)
            NlineTAMB.Name = "Temp Amb"

            If m_Chart Is Nothing Then
                Exit Sub
            End If

            ' An empty table throws IndexOutOfRangeException here. That is caught below, after the
            ' series have already been cleared.
            Dim dataTimeFinal As Date = DataTable.Rows(DataTable.Rows.Count - 1)("Date_Time")
            Dim dataTimeInicial As Date = DataTable.Rows(0)("Date_Time")
            Dim interval_var As New TimeSpan
            interval_var = dataTimeFinal - dataTimeInicial

            Dim pageview As NDateTimeAxisPagingView = Nothing
            Dim newtimespan As TimeSpan
            ' Days is checked first because Hours and Minutes are only the remainder parts of the
            ' span. For 3 days 5 hours the window is 3 days and SmallChange is Fix(3*24/20) = 3
            ' hours. For 2:30:15 it is 2 hours and 6 minutes. For 45 minutes it is 45 minutes and
            ' 135 seconds.
            If interval_var.Days > 0 Then
                newtimespan = New TimeSpan(0, interval_var.Days, 0)
                pageview = New NDateTimeAxisPagingView(dataTimeInicial, New NDateTimeSpan(Fix(interval_var.Days), NDateTimeUnit.Day))
                pageview.SmallChange = New NDateTimeSpan(CLng(Fix(interval_var.Days * 24 / 20)), NDateTimeUnit.Hour)
            ElseIf interval_var.Hours > 0 Then
                newtimespan = New TimeSpan(0, interval_var.Hours, 0)
                pageview = New NDateTimeAxisPagingView(dataTimeInicial, New NDateTimeSpan(Fix(interval_var.Hours), NDateTimeUnit.Hour))
                pageview.SmallChange = New NDateTimeSpan(CLng(Fix(interval_var.Hours * 60 / 20)), NDateTimeUnit.Minute)
            ElseIf interval_var.Minutes > 0 Then
                newtimespan = New TimeSpan(0, interval_var.Minutes, 0)
                pageview = New NDateTimeAxisPagingView(dataTimeInicial, New NDateTimeSpan(Fix(interval_var.Minutes), NDateTimeUnit.Minute))
                pageview.SmallChange = New NDateTimeSpan(CLng(Fix(interval_var.Minutes * 60 / 20)), NDateTimeUnit.Second)
            End If
            ' A span under one minute matches no branch and leaves pageview as Nothing. This line
            ' then throws, and the general Catch prints the error.
            pageview.Enabled = True
            pageview.AutoSmallChange = True
            m_Chart.Axis(StandardAxis.Bottom).PagingView = pageview
            m_Chart.Axis(StandardAxis.Bottom).ScrollBar.Visible = True
            m_Chart.Axis(StandardAxis.Bottom).ScrollBar.ResetButton.Visible = True

            ' Add the new visual tool to the controller's tools collection
            ' This will add, show and connect it to the container
            If Not ChartControl.Controller.Tools.OfType(Of NAxisScrollTool)().Any() Then ChartControl.Controller.Tools.Add(New NAxisScrollTool())

            ' The labels and pickers show the full data range, not the paging window.
            lblTimeInicial.Text = Format(dataTimeInicial, "HH:mm:ss")
            dtpTimeInicial.Value = dataTimeInicial
            dtpDataInicial.Value = dataTimeInicial
            ' timeFinal works out to dataTimeInicial, so the duration box shows the full range,
            ' whole days counted as hours. Example: 10:00:00 to 12:30:15 shows 02:30:15.
            Dim timeFinal As Date = dataTimeFinal - interval_var
            lblTimeFinal.Text = Format(dataTimeFinal, "HH:mm:ss")
            dtpTimeFinal.Value = dataTimeFinal
            dtpDataFinal.Value = dataTimeFinal
            MaskedTextBox1.Text = Format(Fix((dataTimeFinal - timeFinal).TotalHours), "00") & ":" & Format((dataTimeFinal - timeFinal).Minutes, "00") & ":" & Format((dataTimeFinal - timeFinal).Seconds, "00")

            ShowSeriesChart()

            Me.ChartControl.Refresh()

            DataConnect.Dispose()
            DataCommand.Dispose()
            DataAdapter.Dispose()
            DataTable.Dispose()

        Catch ex As System.IndexOutOfRangeException
            Debug.Print(ex.Message)
        Catch ex As Exception
            Debug.Print(ex.Message)
        End Try


    End Sub

    ''' <summary>
    ''' Rebuilds the date-time axis and the paging window from the range UpdateAxis last stored,
    ''' without rereading the database. The window length follows the same day, hour and minute
    ''' rules as SubHistoricoWUC401Chart.
    ''' </summary>
    Public Sub SubAjusteScrollWUC401Chart()
        Try
            ' Disable sensitive format to force the usage of explicit format
            Dim dateTimeConfigurator As New NDateTimeScaleConfigurator()

            dateTimeConfigurator.EnableUnitSensitiveFormatting = False
            dateTimeConfigurator.LabelValueFormatter = New NDateTimeValueFormatter("dd/MM/yy HH:mm:ss")
            dateTimeConfigurator.LabelStyle.Angle = New NScaleLabelAngle(ScaleLabelAngleMode.View, 270.0F)

            ' Assign data time configurator to the X axis
            m_Chart.Axis(StandardAxis.Bottom).ScaleConfigurator = dateTimeConfigurator

            Dim dataTimeFinal As Date = fdtFinalScroll
            Dim dataTimeInicial As Date = fdtInicialScroll
            Dim interval_var As New TimeSpan
            interval_var = dataTimeFinal - dataTimeInicial

            Dim pageview As NDateTimeAxisPagingView = Nothing
            Dim newtimespan As TimeSpan

            ' For example, a stored range of 1 day 2 hours gives a 1-day window starting at
            ' fdtInicialScroll, with a small change of Fix(1*24/20) = 1 hour.
            If interval_var.Days > 0 Then
                newtimespan = New TimeSpan(0, interval_var.Days, 0)
                pageview = New NDateTimeAxisPagingView(dataTimeInicial, New NDateTimeSpan(Fix(interval_var.Days), NDateTimeUnit.Day))
                pageview.SmallChange = New NDateTimeSpan(CLng(Fix(interval_var.Days * 24 / 20)), NDateTimeUnit.Hour)
            ElseIf interval_var.Hours > 0 Then
                newtimespan = New TimeSpan(0, interval_var.Hours, 0)
                pageview = New NDateTimeAxisPagingView(dataTimeInicial, New NDateTimeSpan(Fix(interval_var.Hours), NDateTimeUnit.Hour))
                pageview.SmallChange = New NDateTimeSpan(CLng(Fix(interval_var.Hours * 60 / 20)), NDateTimeUnit.Minute)
            ElseIf interval_var.Minutes > 0 Then
                newtimespan = New TimeSpan(0, interval_var.Minutes, 0)
                pageview = New NDateTimeAxisPagingView(dataTimeInicial, New NDateTimeSpan(Fix(interval_var.Minutes), NDateTimeUnit.Minute))
                pageview.SmallChange = New NDateTimeSpan(CLng(Fix(interval_var.Minutes * 60 / 20)), NDateTimeUnit.Second)
            End If

            pageview.Enabled = True
            pageview.AutoSmallChange = True

            m_Chart.Axis(StandardAxis.Bottom).PagingView = pageview
            m_Chart.Axis(StandardAxis.Bottom).ScrollBar.Visible = True
            m_Chart.Axis(StandardAxis.Bottom).ScrollBar.ResetButton.Visible = True

            ' Add the new visual tool to the controller's tools collection
            ' This will add, show and connect it to the container
            If Not ChartControl.Controller.Tools.OfType(Of NAxisScrollTool)().Any() Then ChartControl.Controller.Tools.Add(New NAxisScrollTool())

            lblTimeInicial.Text = Format(dataTimeInicial, "HH:mm:ss")
            dtpTimeInicial.Value = dataTimeInicial
            dtpDataInicial.Value = dataTimeInicial
            ' timeFinal works out to the stored start, so the duration box shows the whole stored
            ' range.
            Dim timeFinal As Date = dataTimeFinal - interval_var
            lblTimeFinal.Text = Format(dataTimeFinal, "HH:mm:ss")
            dtpTimeFinal.Value = dataTimeFinal
            dtpDataFinal.Value = dataTimeFinal
            MaskedTextBox1.Text = Format(Fix((dataTimeFinal - timeFinal).TotalHours), "00") & ":" & Format((dataTimeFinal - timeFinal).Minutes, "00") & ":" & Format((dataTimeFinal - timeFinal).Seconds, "00")

            Me.ChartControl.Refresh()

        Catch ex As System.IndexOutOfRangeException
            Debug.Print(ex.Message)
        Catch ex As Exception
            Debug.Print(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Replaces the scale configurators of all five Y axes with fresh ones in the series colors. In
    ''' this version only the red axis draws grid lines at the walls. It is called from Initialize
    ''' and before each data load.
    ''' </summary>
    Private Sub AjusteScalaEixos()
        Dim scaleConfigurator As New NLinearScaleConfigurator()
        m_RedAxis.ScaleConfigurator = scaleConfigurator
        scaleConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkRed)
        scaleConfigurator.RulerStyle.BorderStyle.Color = Color.Red
        scaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.Red
        scaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.Red
        scaleConfigurator.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Left, ChartWallType.Back}
        scaleConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkRed)
        scaleConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        scaleConfigurator = New NLinearScaleConfigurator()
        m_GreenAxis.ScaleConfigurator = scaleConfigurator
        scaleConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkGreen)
        scaleConfigurator.RulerStyle.BorderStyle.Color = Color.Green
        scaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.Green
        scaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.Green
        scaleConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkGreen)
        scaleConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        scaleConfigurator = New NLinearScaleConfigurator()
        m_BlueAxis.ScaleConfigurator = scaleConfigurator
        scaleConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkBlue)
        scaleConfigurator.RulerStyle.BorderStyle.Color = Color.Blue
        scaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.Blue
        scaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.Blue
        scaleConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkBlue)
        scaleConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        scaleConfigurator = New NLinearScaleConfigurator()
        m_CyanAxis.ScaleConfigurator = scaleConfigurator
        scaleConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkCyan)
        scaleConfigurator.RulerStyle.BorderStyle.Color = Color.Cyan
        scaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.Cyan
        scaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.Cyan
        scaleConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkCyan)
        scaleConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        scaleConfigurator = New NLinearScaleConfigurator()
        m_TurquoiseAxis.ScaleConfigurator = scaleConfigurator
        scaleConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkTurquoise)
        scaleConfigurator.RulerStyle.BorderStyle.Color = Color.Turquoise
        scaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.Turquoise
        scaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.Turquoise
        scaleConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkTurquoise)
        scaleConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")
    End Sub

    ' Updates the date time scale
    Private Sub UpdateDateTimeScale()
        ' The date time scale might not be created yet, check for this

        If m_DateTimeScale Is Nothing Then
            Exit Sub
        End If

        ' The four units are copied into a typed NDateTimeUnit array, which is the form
        ' AutoDateTimeUnits takes. The unit choice is then left to the scale, with formatting
        ' sensitive to the unit.
        Dim units As New ArrayList(New NDateTimeUnit() {NDateTimeUnit.Second, NDateTimeUnit.Minute, NDateTimeUnit.Hour, NDateTimeUnit.Day})
        Dim dateTimeUnits(units.Count - 1) As NDateTimeUnit
        For i As Integer = 0 To dateTimeUnits.Length - 1
            Try
                dateTimeUnits(i) = CType(units(i), NDateTimeUnit)
            Catch ex As Exception
            End Try
        Next

        m_DateTimeScale.EnableUnitSensitiveFormatting = True
        m_DateTimeScale.AutoDateTimeUnits = dateTimeUnits
        ' Refresh
        m_Chart.Refresh()
    End Sub

    Private Sub cmdIniciar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdIniciar.Click
        ' Start needs bit &H1 set in gintOnLineStatus. If that bit is clear, a message from
        ' GetStrings is shown, selected using gintLanguage.
        If (gintOnLineStatus And &H1) = 0 Then
            MsgBox(GetStrings(359 + gintLanguage), vbInformation)
        Else
            ' Both a Nothing path and an empty path are refused with the same message. The empty
            ' case is what FormClosed leaves behind.
            If IsNothing(gstructDadosTrend.strPathFileHistoricoTrend) Then
                MsgBox("É necessário selecionar um arquivo para armazenar os dados do TREND." & vbLf & vbCr & "Favor clicar no botão 'Histórico' e selecionar um arquivo.", MsgBoxStyle.Exclamation)
            Else
                If gstructDadosTrend.strPathFileHistoricoTrend.Length = 0 Then
                    MsgBox("É necessário selecionar um arquivo para armazenar os dados do TREND." & vbLf & vbCr & "Favor clicar no botão 'Histórico' e selecionar um arquivo.", MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
                ' While recording, Start and History are disabled and Stop is enabled. The other
                ' handlers use cmdIniciar.Enabled to tell whether recording is running.
                cmdIniciar.Enabled = False
                cmdHistorico.Enabled = False
                cmdParar.Enabled = True

                ' Setting bit &H4 while keeping the others turns &H1 into &H5.
                gintOnLineStatus = gintOnLineStatus Or &H4
            End If
        End If

    End Sub

    Private Sub cmdParar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdParar.Click
        ' If Start is still enabled, nothing is recording, so Stop has nothing to undo.
        If cmdIniciar.Enabled = True Then
            Exit Sub
        Else
            cmdIniciar.Enabled = True
            cmdHistorico.Enabled = True
            cmdParar.Enabled = False
            ' Clearing bit &H4 undoes what Start set, and the buttons return to their idle state.
            gintOnLineStatus = gintOnLineStatus And &HFFFFFFFB
        End If

    End Sub

    Private Sub optMinutos_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optMinutos.CheckedChanged
        ' The same four-way logic is repeated in all four option handlers, so whichever option
        ' changes, only its matching up-down stays enabled. Days is the fallback branch.
        If optSegundos.Checked Then
            nUDSegundos.Enabled = True
            nUDMinutos.Enabled = False
            nUDHoras.Enabled = False
            nUDDias.Enabled = False
        ElseIf optMinutos.Checked Then
            nUDSegundos.Enabled = False
            nUDMinutos.Enabled = True
            nUDHoras.Enabled = False
            nUDDias.Enabled = False
        ElseIf optHoras.Checked Then
            nUDSegundos.Enabled = False
            nUDMinutos.Enabled = False
            nUDHoras.Enabled = True
            nUDDias.Enabled = False
        Else
            nUDSegundos.Enabled = False
            nUDMinutos.Enabled = False
            nUDHoras.Enabled = False
            nUDDias.Enabled = True
        End If
    End Sub


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHistorico.Click
        Dim strNomeEQUI As String = ""
        Dim MinIndex As Integer = 0

        Call Sub_GetIDandNomeEqui(MinIndex, strNomeEQUI)
        ' The history form is opened without a modal wait. This form keeps running alongside it.
        frmHistorico.Show()
    End Sub

    Private Sub dtpDataInicial_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDataInicial.ValueChanged
        ' Each picker handler keeps its dt field equal to the picker value.
        dtDataInicial = dtpDataInicial.Value
    End Sub

    Private Sub dtpTimeInicial_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpTimeInicial.ValueChanged
        dtTimeInicial = dtpTimeInicial.Value
    End Sub

    Private Sub dtpTimeFinal_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpTimeFinal.ValueChanged
        dtTimeFinal = dtpTimeFinal.Value
    End Sub

    Private Sub dtpDataFinal_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDataFinal.ValueChanged
        dtDataFinal = dtpDataFinal.Value
    End Sub

    Private Sub nUDMinutos_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUDMinutos.ValueChanged
    End Sub

    Private Sub optSegundos_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optSegundos.CheckedChanged
        If optSegundos.Checked Then
            nUDSegundos.Enabled = True
            nUDMinutos.Enabled = False
            nUDHoras.Enabled = False
            nUDDias.Enabled = False
        ElseIf optMinutos.Checked Then
            nUDSegundos.Enabled = False
            nUDMinutos.Enabled = True
            nUDHoras.Enabled = False
            nUDDias.Enabled = False
        ElseIf optHoras.Checked Then
            nUDSegundos.Enabled = False
            nUDMinutos.Enabled = False
            nUDHoras.Enabled = True
            nUDDias.Enabled = False
        Else
            nUDSegundos.Enabled = False
            nUDMinutos.Enabled = False
            nUDHoras.Enabled = False
            nUDDias.Enabled = True
        End If
    End Sub

    Private Sub optHoras_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optHoras.CheckedChanged
        If optSegundos.Checked Then
            nUDSegundos.Enabled = True
            nUDMinutos.Enabled = False
            nUDHoras.Enabled = False
            nUDDias.Enabled = False
        ElseIf optMinutos.Checked Then
            nUDSegundos.Enabled = False
            nUDMinutos.Enabled = True
            nUDHoras.Enabled = False
            nUDDias.Enabled = False
        ElseIf optHoras.Checked Then
            nUDSegundos.Enabled = False
            nUDMinutos.Enabled = False
            nUDHoras.Enabled = True
            nUDDias.Enabled = False
        Else
            nUDSegundos.Enabled = False
            nUDMinutos.Enabled = False
            nUDHoras.Enabled = False
            nUDDias.Enabled = True
        End If
    End Sub

    Private Sub optDias_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optDias.CheckedChanged
        If optSegundos.Checked Then
            nUDSegundos.Enabled = True
            nUDMinutos.Enabled = False
            nUDHoras.Enabled = False
            nUDDias.Enabled = False
        ElseIf optMinutos.Checked Then
            nUDSegundos.Enabled = False
            nUDMinutos.Enabled = True
            nUDHoras.Enabled = False
            nUDDias.Enabled = False
        ElseIf optHoras.Checked Then
            nUDSegundos.Enabled = False
            nUDMinutos.Enabled = False
            nUDHoras.Enabled = True
            nUDDias.Enabled = False
        Else
            nUDSegundos.Enabled = False
            nUDMinutos.Enabled = False
            nUDHoras.Enabled = False
            nUDDias.Enabled = True
        End If
    End Sub

    Private Sub chkScroll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkScroll.CheckedChanged

        ' While idle (Start enabled), the scrollbar visibility follows the check box at once.
        ' While recording, FunblnUpdateChartWUC401 sets it on each reading.
        If cmdIniciar.Enabled Then

            m_Chart.Axis(StandardAxis.Bottom).ScrollBar.Visible = chkScroll.Checked
            ChartControl.Refresh()

        End If

        ' While bit &H4 is set, the next reading decides whether to reload. Otherwise the chart is
        ' reloaded now so it matches the new mode.
        If (gintOnLineStatus And &H4) = &H4 Then
            Exit Sub
        End If

        SubUpdateWUC401Chart()

    End Sub

    Private Sub ShowSeriesChart()

        ' The legend runs in manual mode and is rebuilt from scratch, so each call lists only the
        ' checked series.
        Dim Nlegend As NLegend = ChartControl.Legends(0)

        Nlegend.Visible = True
        Nlegend.Data.Items.Clear()
        Nlegend.Mode = LegendMode.Manual

        ' Each check box shows or hides one series and adds a legend item in that series' line
        ' color. Unchecking a series also clears its value box. The three power boxes are not
        ' affected by this method.
        If chkUniversal.Checked Then
            Dim Nlegenditem As New NLegendItemCellData()

            Nlegenditem.Text = "Universal"
            Nlegenditem.MarkShape = LegendMarkShape.Rectangle
            Nlegenditem.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
            Nlegenditem.MarkLineStyle.Color = Color.Red
            Nlegend.Data.Items.Add(Nlegenditem)
            NlineEAI1.Visible = True
        Else
            NlineEAI1.Visible = False
            txtUniversal.Text = ""
        End If

        If chkVac.Checked Then
            Dim Nlegenditem As New NLegendItemCellData()

            Nlegenditem.Text = "AC-Vca"
            Nlegenditem.MarkShape = LegendMarkShape.Rectangle
            Nlegenditem.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
            Nlegenditem.MarkLineStyle.Color = Color.Green
            Nlegend.Data.Items.Add(Nlegenditem)
            NlineEAI2.Visible = True
        Else
            NlineEAI2.Visible = False
            txtVac.Text = ""
        End If

        If chkIac.Checked Then
            Dim Nlegenditem As New NLegendItemCellData()

            Nlegenditem.Text = "AC-Ica"
            Nlegenditem.MarkShape = LegendMarkShape.Rectangle
            Nlegenditem.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
            Nlegenditem.MarkLineStyle.Color = Color.Blue
            Nlegend.Data.Items.Add(Nlegenditem)
            NlineEAI3.Visible = True
        Else
            NlineEAI3.Visible = False
            txtIac.Text = ""
        End If

        If chkFrequencia.Checked Then
            Dim Nlegenditem As New NLegendItemCellData()

            Nlegenditem.Text = "Freqüência"
            Nlegenditem.MarkShape = LegendMarkShape.Rectangle
            Nlegenditem.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
            Nlegenditem.MarkLineStyle.Color = Color.Cyan
            Nlegend.Data.Items.Add(Nlegenditem)
            NlineEAI7.Visible = True
        Else
            NlineEAI7.Visible = False
            txtFrequencia.Text = ""
        End If
        If chkTAMB.Checked Then
            Dim Nlegenditem As New NLegendItemCellData()

            Nlegenditem.Text = "Temp Amb"
            Nlegenditem.MarkShape = LegendMarkShape.Rectangle
            Nlegenditem.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
            Nlegenditem.MarkLineStyle.Color = Color.Turquoise
            Nlegend.Data.Items.Add(Nlegenditem)
            NlineTAMB.Visible = True
        Else
            NlineTAMB.Visible = False
            txtTAMB.Text = ""
        End If

        ChartControl.Refresh()
    End Sub

    Private Sub ChartControl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChartControl.Click
    End Sub

    Private Sub chkShowScale_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShowScale.CheckedChanged

        ' The change is applied here only while idle. While recording outside scroll mode, each
        ' reload through SubUpdateWUC401Chart calls ShowScale with the current check state, so the
        ' change takes effect with the next reading.
        If cmdIniciar.Enabled = True Then
            ShowScale(chkShowScale.Checked)
            ChartControl.Refresh()
        Else
            Exit Sub
        End If
    End Sub
End Class
