' Runs a trend window that adds readings to a per-equipment "_Grafico" table in a history database
' and plots five of its columns against time, each on its own coloured vertical axis. The
' constructor builds the chart once through Initialize. Each FunblnUpdateChartWUC401 call appends
' one row and, unless scrolling is on, reloads the whole table through SubUpdateWUC401Chart, which
' fills the series and calls UpdateAxis to page the time axis to the latest window set by the
' seconds, minutes, hours or days options. While scrolling is on, moving the time-axis scrollbar
' queries the newest row inside the visible window and shows its values in the text boxes.
' Recording mode is bit &H4 of the shared gintOnLineStatus: the start button sets it, and the stop
' button and closing the form clear it.
Imports DAO
Imports Nevron
Imports Nevron.Chart
Imports Nevron.Chart.WinForm
Imports Nevron.Dom
Imports Nevron.GraphicsCore
Imports System.Windows.Forms
Imports System.Data




''' <summary>
''' Keeps the chart, its five Y axes and its five series in fields, so Initialize builds them once
''' and every later load, scroll and visibility method works on the same objects.
''' </summary>
Public Class frmWUC401_Chart

    ''' <summary>
    ''' Set from ChartControl.Charts(0) in Initialize. CreateLineSeries and every loader dereference
    ''' it, so Initialize must run before any of them.
    ''' </summary>
    Dim m_Chart As NChart
    ''' <summary>
    ''' The red axis is the chart's PrimaryY axis. ShowScale never hides it, and when the other
    ''' scales are hidden, all series are also drawn against it.
    ''' </summary>
    Dim m_RedAxis As NAxis
    Dim m_GreenAxis As NAxis
    Dim m_BlueAxis As NAxis
    Dim m_BlackAxis As NAxis
    Dim m_MagentaAxis As NAxis
    Dim m_GrayAxis As NAxis
    Dim m_CyanAxis As NAxis
    Dim m_TurquoiseAxis As NAxis
    Dim m_DateTimeScale As NDateTimeScaleConfigurator
    Friend m_ChartControl As NChartControl = Nothing
    Dim dataBindingManager As NDataBindingManager
    ''' <summary>
    ''' The five plotted series, created in Initialize through CreateLineSeries. Every loader clears
    ''' and refills their Values and XValues, and ShowSeriesChart switches their visibility from the
    ''' check boxes.
    ''' </summary>
    Dim NlineEAI1, NlineEAI2, NlineEAI3, NlineEAI7, NlineTAMB As NLineSeries

    ''' <summary>
    ''' The dtp*_ValueChanged handlers keep the first four fields in step with the pickers.
    ''' fdtInicialScroll and fdtFinalScroll hold the first and last Date_Time of the last table
    ''' UpdateAxis paged, and SubAjusteScrollWUC401Chart rebuilds paging from them.
    ''' </summary>
    Dim dtDataInicial, dtTimeInicial, dtDataFinal, dtTimeFinal, fdtFinalScroll, fdtInicialScroll As Date

    ''' <summary>
    ''' Runs after the constructor, so the chart already exists. It only resets the four pickers to
    ''' the current time and copies them into the matching date fields.
    ''' </summary>
    Private Sub frmWUC401_Chart_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        dtpDataInicial.Value = Now
        dtpTimeFinal.Value = Now
        dtpDataFinal.Value = Now
        dtpTimeInicial.Value = Now

        dtDataInicial = dtpDataInicial.Value
        dtTimeInicial = dtpTimeInicial.Value
        dtDataFinal = dtpDataFinal.Value
        dtTimeFinal = dtpTimeFinal.Value

    End Sub

    '
    ' The constructor - initializing the form
    '
    Public Sub New()
        ' Order matters here: InitializeComponent must create ChartControl and the check boxes
        ' before Initialize styles the chart and reads chkShowScale.
        MyBase.New()

        ' Initialize WinForm Components
        InitializeComponent()

        ' Makes the default frmMain instance the MDI parent of this window and shows that parent
        ' before the chart is built.
        MdiParent = frmMain
        'Show MainForm 
        frmMain.Show()

        'Initialize the chart
        Initialize()

        ' Until data is loaded, both time labels show the time the form was constructed, to the
        ' second.
        lblTimeInicial.Text = Format(DateTime.Now, "HH:mm:ss")
        lblTimeFinal.Text = Format(DateTime.Now, "HH:mm:ss")


    End Sub

    '
    ' Initialize the chart
    '
    Public Sub Initialize()

        ' Use GDI+ rendering
        ChartControl.Settings.RenderDevice = RenderDevice.GDIPlus

        ' Style the chart
        ChartControl.BackgroundStyle.FillStyle = New NGradientFillStyle(GradientStyle.Horizontal, _
                                                                            GradientVariant.Variant2, Color.White, Color.FromArgb(234, 234, 244))

        ' Add and Style A Header Label
        Dim headerLabel As NLabel = ChartControl.Labels.AddHeader("Trend")
        headerLabel.TextStyle.TextFormat = TextFormat.XML
        headerLabel.TextStyle.FontStyle = New NFontStyle("Palatino Linotype", 18, System.Drawing.FontStyle.Italic)
        headerLabel.TextStyle.FillStyle = New NGradientFillStyle(System.Drawing.Color.SlateGray, System.Drawing.Color.DarkSlateBlue)
        headerLabel.TextStyle.StringFormatStyle.HorzAlign = HorzAlign.Center
        headerLabel.TextStyle.ShadowStyle.Type = ShadowType.Solid
        headerLabel.TextStyle.ShadowStyle.Color = Color.White
        headerLabel.ContentAlignment = System.Drawing.ContentAlignment.BottomRight
        ' Both offsets are percentages of the parent, so the header keeps its relative place when
        ' the window is resized.
        headerLabel.Location = New NPointL(New NLength(2, NRelativeUnit.ParentPercentage), New NLength(2, NRelativeUnit.ParentPercentage))

        ' Get The Chart From The Chart Control
        m_Chart = ChartControl.Charts(0)
        ' Stretch mode with a 5% and 15% offset places the plot area below the header label.
        m_Chart.BoundsMode = BoundsMode.Stretch
        m_Chart.Location = New NPointL(New NLength(5, NRelativeUnit.ParentPercentage), New NLength(15, NRelativeUnit.ParentPercentage))

        ' Retrieve the stadard axes
        m_RedAxis = m_Chart.Axis(StandardAxis.PrimaryY)
        ' The green axis is the built-in SecondaryY axis and has to be made visible explicitly.
        ' Blue, cyan and turquoise are custom vertical axes added in the front-left dock zone, and
        ' each has its own AxisId that a series binds to.
        m_GreenAxis = m_Chart.Axis(StandardAxis.SecondaryY)
        m_GreenAxis.Visible = True
        m_BlueAxis = m_Chart.Axes.AddCustomAxis(AxisOrientation.Vertical, AxisDockZone.FrontLeft)
        m_BlueAxis.Visible = True
        m_CyanAxis = m_Chart.Axes.AddCustomAxis(AxisOrientation.Vertical, AxisDockZone.FrontLeft)
        m_CyanAxis.Visible = True

        m_TurquoiseAxis = m_Chart.Axes.AddCustomAxis(AxisOrientation.Vertical, AxisDockZone.FrontLeft)
        m_TurquoiseAxis.Visible = True

        ' Create 5 Line Series
        NlineEAI1 = CreateLineSeries(Color.Red, Color.DarkRed)

        ' Each series is first taken off the default Y axes it does not use and then bound to one
        ' axis: EAI1 to PrimaryY, EAI2 to SecondaryY, and the rest to their custom axes. ShowScale
        ' later adds PrimaryY to, or removes it from, the last four.
        NlineEAI1.DisplayOnAxis(StandardAxis.PrimaryY, True)
        NlineEAI1.DisplayOnAxis(StandardAxis.SecondaryY, False)
        NlineEAI1.Name = "Universal"
        ' Only the first series gets a label formatter here. SubUpdateWUC401Chart gives all five
        ' the same "#0.##" format on every reload.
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


        'Style the red axis
        Dim m_RedScaleConfigurator As New NLinearScaleConfigurator()
        ' Each Y axis gets its own linear scale configurator, coloured to match its series, so
        ' each ruler can be matched to its line. AjusteScalaEixos replaces these on every load.
        m_RedAxis.ScaleConfigurator = m_RedScaleConfigurator
        m_RedScaleConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkRed)
        m_RedScaleConfigurator.RulerStyle.BorderStyle.Color = Color.Red
        m_RedScaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.Red
        m_RedScaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.Red
        ' Grid lines are drawn at the left and back walls only for axes that set ShowAtWalls. Here
        ' the red, green and blue axes set it; cyan and turquoise do not.
        m_RedScaleConfigurator.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Left, ChartWallType.Back}
        m_RedScaleConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkRed)
        m_RedScaleConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        'Style the green axis
        Dim m_GreenScaleConfigurator As New NLinearScaleConfigurator()
        m_GreenAxis.ScaleConfigurator = m_GreenScaleConfigurator
        m_GreenScaleConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkGreen)
        m_GreenScaleConfigurator.RulerStyle.BorderStyle.Color = Color.Green
        m_GreenScaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.Green
        m_GreenScaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.Green
        m_GreenScaleConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkGreen)
        m_GreenScaleConfigurator.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Left, ChartWallType.Back}
        m_GreenScaleConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        'Style the blue axis
        Dim m_BlueScaleConfigurator As New NLinearScaleConfigurator()
        m_BlueAxis.ScaleConfigurator = m_BlueScaleConfigurator
        m_BlueScaleConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkBlue)
        m_BlueScaleConfigurator.RulerStyle.BorderStyle.Color = Color.Blue
        m_BlueScaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.Blue
        m_BlueScaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.Blue
        m_BlueScaleConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkBlue)
        m_BlueScaleConfigurator.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Left, ChartWallType.Back}
        m_BlueScaleConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        'Style the cyan axis
        Dim m_CyanScaleConfigurator As New NLinearScaleConfigurator()
        m_CyanAxis.ScaleConfigurator = m_CyanScaleConfigurator
        m_CyanScaleConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkCyan)
        m_CyanScaleConfigurator.RulerStyle.BorderStyle.Color = Color.Cyan
        m_CyanScaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.Cyan
        m_CyanScaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.Cyan
        m_CyanScaleConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkCyan)
        m_CyanScaleConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        Dim m_TurquoiseScaleConfigurator As New NLinearScaleConfigurator()
        m_TurquoiseAxis.ScaleConfigurator = m_TurquoiseScaleConfigurator
        m_TurquoiseScaleConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkTurquoise)
        m_TurquoiseScaleConfigurator.RulerStyle.BorderStyle.Color = Color.Turquoise
        m_TurquoiseScaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.Turquoise
        m_TurquoiseScaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.Turquoise
        m_TurquoiseScaleConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkTurquoise)
        m_TurquoiseScaleConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        ' Docks every axis in the front-left zone. It runs after all axes exist and before
        ' ShowScale decides which of them are visible.
        UpdateAxisAnchors()

        ' Style the legend
        Dim legend As NLegend = ChartControl.Legends(0)
        ' The automatic legend starts hidden. ShowSeriesChart later switches it to manual mode and
        ' fills it from the check boxes.
        legend.Visible = False
        legend.UseAutomaticSize = True
        ' ShowScale dereferences four of the series fields, so it must run after the
        ' CreateLineSeries calls above.
        ShowScale(chkShowScale.Checked)
        AjusteScalaEixos()
        ' The scrollbar handlers are attached here, so calling Initialize a second time would
        ' attach them again.
        Dim scrollbar_1 As NAxis = Me.m_Chart.Axis(StandardAxis.PrimaryX)
        AddHandler scrollbar_1.ScrollBar.ValueChanged, AddressOf Me.ScrollBar_ValueChanged
        AddHandler scrollbar_1.ScrollBar.Reset, AddressOf Me.ScrollBar_Reset
    End Sub

    ''' <summary>
    ''' Create A Line Series With The Required Style
    ''' </summary>
    Private Function CreateLineSeries(ByVal lightColor As Color, ByVal darkColor As Color) As NLineSeries

        ' UseXValues makes each point's horizontal position come from XValues, which the loaders
        ' fill with Date_Time, rather than from the point's index.
        Dim line As NLineSeries = m_Chart.Series.Add(SeriesType.Line)
        line.UseXValues = True
        line.BorderStyle.Color = darkColor

        ' Style The Data Label
        line.DataLabelStyle.Format = "<value> <label>"
        ' Labels read "<value> <label>". With no backplane and a zero-width arrow, they appear as
        ' plain text near each point. The loaders switch labels and markers off again through
        ' MostrarMarcador_Valor.
        line.DataLabelStyle.TextStyle.BackplaneStyle.Visible = False
        line.DataLabelStyle.ArrowStrokeStyle.Width = New NLength(0, NGraphicsUnit.Pixel)
        line.DataLabelStyle.ArrowLength = New NLength(3.5, NRelativeUnit.ParentPercentage)
        line.DataLabelStyle.TextStyle.FontStyle = New NFontStyle("Arial", 8)
        line.DataLabelStyle.Visible = True

        ' Allow Markers To Exceed The Series Bounds
        line.InflateMargins = True

        ' Style The Marker
        line.MarkerStyle.Visible = True
        ' Markers are dark cylinders sized at 2% of the parent in both directions. They are
        ' visible at creation and hidden by every loader.
        line.MarkerStyle.BorderStyle.Color = darkColor
        line.MarkerStyle.FillStyle = New NColorFillStyle(darkColor)
        line.MarkerStyle.PointShape = PointShape.Cylinder
        line.MarkerStyle.Width = New NLength(2, NRelativeUnit.ParentPercentage)
        line.MarkerStyle.Height = New NLength(2, NRelativeUnit.ParentPercentage)

        Return line

    End Function

    ''' <summary>
    ''' Shows or hides the four extra Y axes together. When they are hidden, the four extra series
    ''' are also drawn against PrimaryY, so they are measured on the red scale that stays visible.
    ''' When the axes are shown, those series are removed from PrimaryY and keep only their own
    ''' axis. NlineEAI1 and the red axis are not touched.
    ''' </summary>
    Sub ShowScale(ByVal pblnShow As Boolean)

        m_GreenAxis.Visible = pblnShow
        m_BlueAxis.Visible = pblnShow
        m_CyanAxis.Visible = pblnShow

        m_TurquoiseAxis.Visible = pblnShow

        If pblnShow = True Then
            NlineEAI2.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineEAI3.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineEAI7.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineTAMB.DisplayOnAxis(StandardAxis.PrimaryY, False)
        Else
            NlineEAI2.DisplayOnAxis(StandardAxis.PrimaryY, True)
            NlineEAI3.DisplayOnAxis(StandardAxis.PrimaryY, True)
            NlineEAI7.DisplayOnAxis(StandardAxis.PrimaryY, True)
            NlineTAMB.DisplayOnAxis(StandardAxis.PrimaryY, True)

        End If

    End Sub

    ''' <summary>
    ''' Sets marker and data-label visibility for one series. It is declared as a Function, but
    ''' every caller ignores its result.
    ''' </summary>
    Private Function MostrarMarcador_Valor(ByVal line As NLineSeries, ByVal pblnMarcador As Boolean, ByVal pblnValor As Boolean)
        ' Style The Marker
        line.MarkerStyle.Visible = pblnMarcador
        ' Style The Data Label
        line.DataLabelStyle.Visible = pblnValor

    End Function

    ''' <summary>
    ''' Handles moves of the X-axis scrollbar. Only while chkScroll is checked, it reads the current
    ''' paging view, copies its start and end into the labels, pickers and duration box, then
    ''' queries the rows between those times and shows the newest row's values in the text boxes.
    ''' </summary>
    Private Sub ScrollBar_ValueChanged(ByVal sender As Object, ByVal e As EventArgs)
        Try
            If chkScroll.Checked = True Then
                Dim beginValue As Integer = CInt(m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Value)
                Dim num1 As Single = CSng(m_Chart.Axis(StandardAxis.PrimaryX).SeriesRange.GetBeginValue)

                Dim num2 As Single = CSng(Me.m_Chart.Axis(StandardAxis.PrimaryX).ViewRange.GetValueInRange(beginValue))
                Dim pagingView As NDateTimeAxisPagingView = CType(Me.m_Chart.Axis(StandardAxis.PrimaryX).PagingView, NDateTimeAxisPagingView)

                ' The page start comes from the paging view, not from the scrollbar value read
                ' above. The end is the start plus the page length, so a page starting at 10:15:00
                ' with a 15-minute length ends at 10:30:00.
                lblTimeInicial.Text = Format(pagingView.Begin, "HH:mm:ss")
                dtpTimeInicial.Value = pagingView.Begin

                Dim tempdatatimeinicial As DateTime = pagingView.Begin
                Dim datatimefinal As DateTime = tempdatatimeinicial.Add(New TimeSpan(pagingView.Length.Ticks))
                dtpTimeFinal.Value = datatimefinal
                lblTimeFinal.Text = Format(datatimefinal, "HH:mm:ss")
                ' As in UpdateAxis, whole days of the page length count as hours in the duration
                ' box.
                MaskedTextBox1.Text = Format(Fix((datatimefinal - tempdatatimeinicial).TotalHours), "00") & ":" & Format((datatimefinal - tempdatatimeinicial).Minutes, "00") & ":" & Format((datatimefinal - tempdatatimeinicial).Seconds, "00")


                Dim rs As Recordset = Nothing
                Dim dbs As Database
                Dim varConn As String
                Dim intTipoEquip As Integer = 0
                Dim strNomeEquip As String = ""
                Dim strStartTime As String
                Dim strEndTime As String

                ''Leitura dos parametros do arquivo ini
                intTipoEquip = 0
                strNomeEquip = ""

                ' Fills the equipment name by reference. The name becomes the table prefix, so a
                ' name X selects table [X_Grafico].
                Call Sub_GetIDandNomeEqui(intTipoEquip, strNomeEquip)

                ' These strings go between # delimiters as Jet date literals. They are written in
                ' the month/day/year form that Jet reads, whatever the current culture.
                strStartTime = tempdatatimeinicial.ToString("MM/dd/yyyy HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture)
                strEndTime = datatimefinal.ToString("MM/dd/yyyy HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture)

                tempdatatimeinicial = CDate(Format(tempdatatimeinicial, "dd/MM/yy HH:mm:ss"))
                datatimefinal = CDate(Format(datatimefinal, "dd/MM/yy HH:mm:ss"))

                ' The history database is opened again on every scroll move. The Finally below
                ' closes the recordset and database even when the query fails, and the outer Catch
                ' then shows the error box.
                dbs = DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)
                Try

                ' BETWEEN includes both ends of the window, and DESC ordering puts the latest row
                ' first, so the values shown are the last reading on screen.
                varConn = "SELECT * FROM [" & strNomeEquip & "_Grafico] WHERE (Date_Time BETWEEN #" & strStartTime & "# and #" & strEndTime & _
                          "#) ORDER BY Date_Time DESC ;"

                rs = dbs.OpenRecordset(varConn, RecordsetTypeEnum.dbOpenDynaset)


                Dim eai1 As Single = 0
                Dim eai2 As Single = 0
                Dim eai3 As Single = 0
                Dim eni1 As Single = 0
                Dim eni2 As Single = 0
                Dim enAp As Single = 0
                Dim eai7 As Single = 0
                Dim TAMB As Single = 0

                ' If the window holds no rows, the text boxes keep their previous values.
                If Not (rs.EOF) Then

                    rs.MoveFirst()

                    'Leitura do ultimo registro de Data e do index
                    Dim MaxData As Date = CDate(rs.Fields("Date_Time").Value())
                    Dim MaxIndex As Integer
                    MaxIndex = CInt(rs.Fields("Index").Value())

                    ' A Null column leaves its variable at 0, so a missing reading is shown as 0.
                    If Not (IsDBNull(rs.Fields("EAI1").Value)) Then
                        eai1 = CSng(rs.Fields("EAI1").Value)
                    End If

                    If Not (IsDBNull(rs.Fields("EAI2").Value)) Then
                        eai2 = CSng(rs.Fields("EAI2").Value)
                    End If

                    If Not (IsDBNull(rs.Fields("EAI3").Value)) Then
                        eai3 = CSng(rs.Fields("EAI3").Value)
                    End If
                    If Not (IsDBNull(rs.Fields("EAI7").Value)) Then
                        eai7 = CSng(rs.Fields("EAI7").Value)
                    End If

                    If Not (IsDBNull(rs.Fields("TAMB").Value)) Then
                        TAMB = CSng(rs.Fields("TAMB").Value)
                    End If

                    ' The Single values become text by implicit conversion, so the decimal
                    ' separator follows the current culture.
                    txtUniversal.Text = eai1
                    txtVac.Text = eai2
                    txtIac.Text = eai3
                    txtPotAtiva.Text = eni1
                    txtPotReativa.Text = eni2
                    txtPotAparente.Text = enAp

                    txtFrequencia.Text = eai7
                    txtTAMB.Text = TAMB

                End If
                Finally
                If rs IsNot Nothing Then rs.Close()
                dbs.Close()
                End Try

            End If
        Catch exp As Exception
            ' Any failure in opening, querying or converting is reported with one generic message,
            ' and the chart is left as it was.
            MsgBox("Erro ao acessar base de dados.", MsgBoxStyle.Critical)
        End Try
        ' Runs even when scrolling is off. It rebuilds the legend and blanks the value box of
        ' every unchecked series, overwriting anything written above.
        ShowSeriesChart()
    End Sub

    Private Sub ScrollBar_Reset(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    ''' <summary>
    ''' Docks all five Y axes in the same front-left zone, then repaints the control.
    ''' </summary>
    Private Sub UpdateAxisAnchors()

        m_RedAxis.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)
        m_GreenAxis.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)
        m_BlueAxis.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)
        m_CyanAxis.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)
        m_TurquoiseAxis.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)

        ChartControl.Refresh()

    End Sub


    ''' <summary>
    ''' Pages the time axis to the latest window of the loaded table. The page ends at the last
    ''' row's Date_Time and spans the amount chosen by the option buttons. The method also stores
    ''' both ends of the table in fdtInicialScroll and fdtFinalScroll and copies the window into the
    ''' labels, pickers and duration box. For an empty table, the first row read throws
    ''' IndexOutOfRangeException, which is swallowed, so nothing changes.
    ''' </summary>
    Private Sub UpdateAxis(Optional ByRef pDT_Inicial As DataTable = Nothing)
        If Not m_Chart Is Nothing Then
            Try
                Dim datmdatafinal, datmdatainicial As Date
                ' Row order, not the Date_Time values, decides which reading counts as first and
                ' last. The caller orders rows by IndexTotal.
                datmdatafinal = CDate(pDT_Inicial.Rows(pDT_Inicial.Rows.Count - 1).Item("Date_Time"))
                datmdatainicial = CDate(pDT_Inicial.Rows(0).Item("Date_Time"))

                Dim diferenca = datmdatafinal - datmdatainicial
                fdtFinalScroll = datmdatafinal
                fdtInicialScroll = datmdatainicial
                Dim ts As TimeSpan
                Dim pagingView As NDateTimeAxisPagingView

                ' With minutes selected and nUDMinutos at 15, a last reading at 10:30:00 gives a
                ' page from 10:15:00 lasting 15 minutes. The branches are checked in the same
                ' order as the option handlers, with days as the fallback.
                If optSegundos.Checked = True Then
                    ts = New TimeSpan(0, 0, CInt(nUDSegundos.Value))
                    pagingView = New NDateTimeAxisPagingView(datmdatafinal - ts, New NDateTimeSpan(CInt(Fix(nUDSegundos.Value)), NDateTimeUnit.Second))
                ElseIf optMinutos.Checked = True Then
                    ts = New TimeSpan(0, CInt(nUDMinutos.Value), 0)
                    pagingView = New NDateTimeAxisPagingView(datmdatafinal - ts, New NDateTimeSpan(CInt(Fix(nUDMinutos.Value)), NDateTimeUnit.Minute))
                ElseIf Me.optHoras.Checked = True Then
                    ts = New TimeSpan(CInt(nUDHoras.Value), 0, 0)
                    pagingView = New NDateTimeAxisPagingView(datmdatafinal - ts, New NDateTimeSpan(CInt(Fix(nUDHoras.Value)), NDateTimeUnit.Hour))
                Else
                    ts = New TimeSpan(CInt(nUDDias.Value), 0, 0, 0, 0)
                    pagingView = New NDateTimeAxisPagingView(datmdatafinal - ts, New NDateTimeSpan(CInt(Fix(nUDDias.Value)), NDateTimeUnit.Day))
                End If

                ' The paging view shows one page at a time, and the scrollbar moves through the
                ' rest. A scroll tool is added only if none is present, so repeated reloads do not
                ' stack tools.
                pagingView.Enabled = True
                m_Chart.Axis(StandardAxis.PrimaryX).PagingView = pagingView
                m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = True

                If Not Me.ChartControl.Controller.Tools.OfType(Of NAxisScrollTool)().Any() Then Me.ChartControl.Controller.Tools.Add(New NAxisScrollTool())

                lblTimeInicial.Text = Format(datmdatafinal - ts, "HH:mm:ss")
                dtpTimeInicial.Value = datmdatafinal - ts

                ' The pickers get the full window ends, and their ValueChanged handlers copy them
                ' into the form's date fields.
                dtpDataInicial.Value = datmdatafinal - ts

                Dim tempdatatimeinicial As DateTime = datmdatafinal - ts
                lblTimeFinal.Text = Format(datmdatafinal, "HH:mm:ss")
                dtpTimeFinal.Value = datmdatafinal

                dtpDataFinal.Value = datmdatafinal
                ' Whole days of the span count as hours. A 1-day window shows 24:00:00, and 1 day
                ' 2 hours shows 26:00:00.
                MaskedTextBox1.Text = Format(Fix((datmdatafinal - tempdatatimeinicial).TotalHours), "00") & ":" & Format((datmdatafinal - tempdatatimeinicial).Minutes, "00") & ":" & Format((datmdatafinal - tempdatatimeinicial).Seconds, "00")
                ChartControl.Refresh()
            Catch ex As IndexOutOfRangeException


            Catch ex As Exception
            End Try

        End If
    End Sub

    ''' <summary>
    ''' Appends one row to the equipment's _grafico table and then refreshes the display. The new
    ''' row's Index and IndexTotal are one more than the highest IndexTotal, or 1 for an empty
    ''' table. Its value columns are all 0 when pblnErrorLeitura is True; otherwise each is read by
    ''' mnemonic from the _Modbus table of Trab.mdb. Returns True when every step succeeds, and the
    ''' default False when an exception is swallowed.
    ''' </summary>
    Public Function FunblnUpdateChartWUC401(ByVal pblnErrorLeitura As Boolean) As Boolean

        Dim strSQL As String = ""
        Dim varTemp, varTemp1, varTemp2, varTemp3 As String
        varTemp = String.Empty
        Dim sngValue As Single = 0

        Try
            Dim intTipoEquip As Integer = 0
            Dim strNomeEquip As String = ""
            Dim intIndex As Integer = 0
            Dim strTemp As String = ""

            ''Leitura dos parametros do arquivo ini
            intTipoEquip = 0
            strNomeEquip = ""

            Call Sub_GetIDandNomeEqui(intTipoEquip, strNomeEquip)
            intIndex = 0
            Dim rs As Recordset = Nothing
            Dim dbs As Database

            dbs = DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)
            Try

            ' Ascending IndexTotal order makes MoveLast land on the highest index, so a last
            ' IndexTotal of 41 gives 42 to the new row.
            strSQL = "SELECT * FROM " & "[" & strNomeEquip & "_grafico]" & " ORDER BY IndexTotal ASC;"
            rs = dbs.OpenRecordset(strSQL, RecordsetTypeEnum.dbOpenDynaset)

            If Not (rs.EOF) Then
                rs.MoveLast(1)

                intIndex = CInt(rs.Fields("IndexTotal").Value())
                intIndex = intIndex + 1
            Else
                intIndex = 1
            End If

            ' AddNew only starts a row, and nothing is stored until Update below. An exception
            ' before Update leaves the table unchanged, and Finally closes the recordset and
            ' database in either case.
            rs.AddNew()
            rs.Fields("Sequencia").Value = 0

            rs.Fields("Index").Value = intIndex
            rs.Fields("Varredura").Value = 1
            rs.Fields("Tipo_Grafico").Value = 1
            rs.Fields("IndexTotal").Value = intIndex
            '
            If (pblnErrorLeitura = True) Then

                ' A failed read still produces a row with a timestamp, with every value column set
                ' to 0.
                rs.Fields("EAI1").Value = 0
                rs.Fields("EAI2").Value = 0
                rs.Fields("EAI3").Value = 0
                rs.Fields("EAI4").Value = 0
                rs.Fields("EAI5").Value = 0
                rs.Fields("EAI6").Value = 0
                rs.Fields("EAI7").Value = 0
                rs.Fields("TAMB").Value = 0

            Else

                ' The mnemonic is built from the loop counter, from EAI1 to EAI7. Each value goes
                ' into the column of the same name and into the matching text box, and TAMB is
                ' handled the same way after the loop.
                For i As Byte = 1 To 7
                    strSQL = "SELECT * FROM " & "[" & strNomeEquip & "_Modbus]" & " WHERE Mnemonico = 'EAI" & i & "' ;"
                    ' Each reading comes from Trab.mdb in gstrAppPathDB, a different database from
                    ' the history file opened above.
                    sngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")

                    rs.Fields("EAI" & i & "").Value = sngValue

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

                Next i
                '
                strSQL = "SELECT * FROM " & "[" & strNomeEquip & "_Modbus]" & " WHERE Mnemonico = 'TAMB' ;"

                sngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
                rs.Fields("TAMB").Value = sngValue
                txtTAMB.Text = sngValue


            End If
            rs.Fields("Date_Time").Value = Format(DateTime.Now, "dd/MM/yy HH:mm:ss")
            rs.Fields("Tipo_Equip").Value = intTipoEquip

            rs.Update(1, False)
            Finally
                If rs IsNot Nothing Then rs.Close()
                dbs.Close()
            End Try

            ' With scrolling on, the new row is stored but the chart is not reloaded, so the
            ' current page stays where it is. With scrolling off, the whole table is reloaded and
            ' the page moves to the latest readings.
            If chkScroll.Checked = True Then
                m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = True
                Me.ChartControl.Refresh()
            Else
                m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = False
                SubUpdateWUC401Chart()
            End If

            'Resumindo Trends
            If (gblnShowFormGrafico = True) Then
                'Fecha o form Grafico e abre a tela do menu principal
                gblnShowFormGrafico = False
                ' Only the first set flag in this ElseIf chain is handled per call: it is cleared
                ' and frmMain.tmrFormShow is armed with that flag's own interval value. Any other
                ' set flags wait for a later call.
                frmMain.tmrFormShow.Interval = 1
                frmMain.tmrFormShow.Enabled = True

            ElseIf (gblnShowFormMonitoracao = True) Then
                'Fecha o FormMonitoraWUC203 grafico e abre a tela de monitoração
                gblnShowFormMonitoracao = False
                frmMain.tmrFormShow.Interval = 2
                frmMain.tmrFormShow.Enabled = True

            ElseIf (gblnShowfrmConfigWUI211 = True) Then
                'Fecha o FormMonitoraWUC203 grafico e abre a tela de ConfiguraçãoWUC203
                gblnShowfrmConfigWUI211 = False
                frmMain.tmrFormShow.Interval = 3
                frmMain.tmrFormShow.Enabled = True

            ElseIf (gblnShowfrmTestComm = True) Then
                'Fecha o FormMonitoraWUC203 grafico e abre a tela de testecomm
                gblnShowfrmTestComm = False
                frmMain.tmrFormShow.Interval = 4
                frmMain.tmrFormShow.Enabled = True

            ElseIf (gblnShowfrmMonitoraAlarme = True) Then
                gblnShowfrmMonitoraAlarme = False
                frmMain.tmrFormShow.Interval = 5
                frmMain.tmrFormShow.Enabled = True

            ElseIf (gblnShowfrmWMP511 = True) Then

                gblnShowfrmWMP511 = False
                frmMain.tmrFormShow.Interval = 6
                frmMain.tmrFormShow.Enabled = True

            ElseIf (gblnShowfrmConfigWUC711 = True) Then

                gblnShowfrmConfigWUC711 = False
                frmMain.tmrFormShow.Interval = 7
                frmMain.tmrFormShow.Enabled = True


            ElseIf (gblnShowfrmWUC711_Dwl_Up = True) Then

                gblnShowfrmWUC711_Dwl_Up = False
                frmMain.tmrFormShow.Interval = 8
                frmMain.tmrFormShow.Enabled = True



            ElseIf (gblnShowfrmMonitoraAlarmeWMB101 = True) Then
                'Fecha o FormMonitoraWMB101 e Abre a tela do formMonitoraAlarme
                gblnShowfrmMonitoraAlarmeWMB101 = False
                frmMain.tmrFormShow.Interval = 10
                frmMain.tmrFormShow.Enabled = True

            ElseIf (gblnShowfrmConfigWMB101 = True) Then
                'Fecha o formMonitoraWMB101 e Abre a tela do frmConfigWMB101
                gblnShowfrmConfigWMB101 = False
                frmMain.tmrFormShow.Interval = 11
                frmMain.tmrFormShow.Enabled = True

            ElseIf (gblnShowfrmConfigWUC401 = True) Then
                'Fecha o FormMonitoraWUC203 grafico e abre a tela de ConfiguraçãoWUC401
                gblnShowfrmConfigWUC401 = False
                frmMain.tmrFormShow.Interval = 12
                frmMain.tmrFormShow.Enabled = True

            End If
            ' Reached only when nothing above threw.
            FunblnUpdateChartWUC401 = True


        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Restores this window's main menu and toolbar entries, closes the history picker if it is
    ''' open, and clears the recording bit.
    ''' </summary>
    Private Sub frmChart_WUC401_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        ''Habilita os botões da tollbar principal
        Call frmMain.sub_AjustaMenuToolBar(frmMain.mnuGrafico, Nothing, True, False, frmMain._tbToolBar_Grafico, Nothing, True, False)

        ' With the path cleared, cmdIniciar refuses to start until a history file is chosen again.
        gstructDadosTrend.strPathFileHistoricoTrend = String.Empty

        If (MGE_CheckIsFormOpened("frmHistorico")) Then
            frmHistorico.Close()

        End If

        ' And Not &H4 clears only that bit, so a status of 7 becomes 3.
        gintOnLineStatus = gintOnLineStatus And (Not &H4)

    End Sub

    ''' <summary>
    ''' Reloads the whole chart from the history file. It reads every row of [name_Grafico] through
    ''' Jet OLE DB in IndexTotal order, refills each series from one column against Date_Time,
    ''' installs a date-time X scale and binds each series to its axis again. It then resets the Y
    ''' scales, pages to the latest window with UpdateAxis, and rebuilds the legend and axis
    ''' visibility. Exceptions are swallowed, so a failed load can leave old or partly refilled
    ''' series on screen.
    ''' </summary>
    Sub SubUpdateWUC401Chart()
        Try
            '
            Dim rs As Recordset
            Dim dbs As Database
            Dim strConn As String
            Dim intTipoEquip = 0
            Dim strNomeEquip = ""

            ''Leitura dos parametros do arquivo ini
            intTipoEquip = 0
            strNomeEquip = ""


            Call Sub_GetIDandNomeEqui(intTipoEquip, strNomeEquip)

            ChartControl.Legends(0).Visible = True

            Me.ChartControl.Legends(0).ScaleLegendGridLines = True

            Dim connection As New OleDb.OleDbConnection
            Dim command As New OleDb.OleDbCommand
            Dim adapter As New OleDb.OleDbDataAdapter
            Dim dataTable As New DataTable

            ''---- Criando a conexão com o banco de dados ----''
            connection.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstructDadosTrend.strPathFileHistoricoTrend

            ''---- configurando o comando sql ----''
            command.Connection = connection
            ' Ascending IndexTotal puts the newest row last, which UpdateAxis relies on when it
            ' takes the last row as the end of the window.
            command.CommandText = "Select * From [" & strNomeEquip & "_Grafico] ORDER BY IndexTotal ASC ;"

            ''---- fornecendo informações para o adaptador ----''
            adapter.SelectCommand = command

            ''---- encher a tabela -----''
            adapter.Fill(dataTable)

            ' Fill opens and closes the connection itself. Values and XValues of each series are
            ' cleared before filling, so both hold one point per row and stay the same length.
            NlineEAI1.Values.Clear()
            NlineEAI1.Values.FillFromDataTable(dataTable, "EAI1")
            NlineEAI1.XValues.Clear()
            NlineEAI1.XValues.FillFromDataTable(dataTable, "Date_Time")

            NlineEAI2.Values.Clear()
            NlineEAI2.Values.FillFromDataTable(dataTable, "EAI2")
            NlineEAI2.XValues.Clear()
            NlineEAI2.XValues.FillFromDataTable(dataTable, "Date_Time")

            NlineEAI3.Values.Clear()
            NlineEAI3.Values.FillFromDataTable(dataTable, "EAI3")
            NlineEAI3.XValues.Clear()
            NlineEAI3.XValues.FillFromDataTable(dataTable, "Date_Time")

            NlineEAI7.Values.Clear()
            NlineEAI7.Values.FillFromDataTable(dataTable, "EAI7")
            NlineEAI7.XValues.Clear()
            NlineEAI7.XValues.FillFromDataTable(dataTable, "Date_Time")

            NlineTAMB.Values.Clear()
            NlineTAMB.Values.FillFromDataTable(dataTable, "TAMB")
            NlineTAMB.XValues.Clear()
            NlineTAMB.XValues.FillFromDataTable(dataTable, "Date_Time")

            ' A new date-time configurator replaces the X scale on each load. Unit-sensitive
            ' formatting is off, so every label uses the fixed day-first format, drawn at 270
            ' degrees.
            Dim m_scale As New NDateTimeScaleConfigurator()
            m_scale.EnableUnitSensitiveFormatting = False
            m_scale.LabelValueFormatter = New NDateTimeValueFormatter("dd/MM/yy HH:mm:ss")
            m_scale.LabelStyle.Angle = New NScaleLabelAngle(ScaleLabelAngleMode.View, 270)
            m_Chart.Axis(StandardAxis.PrimaryX).ScaleConfigurator = m_scale

            ' Markers and data labels switched on by CreateLineSeries are turned off on every
            ' load, and the names and formatters are set again.
            MostrarMarcador_Valor(Me.NlineEAI1, False, False)
            NlineEAI1.DisplayOnAxis(StandardAxis.PrimaryY, True)
            NlineEAI1.DisplayOnAxis(StandardAxis.SecondaryY, False)
            NlineEAI1.Name = "Universal"
            NlineEAI1.Labels.ValueFormatter = New NNumericValueFormatter("#0.##")

            MostrarMarcador_Valor(Me.NlineEAI2, False, False)
            NlineEAI2.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineEAI2.DisplayOnAxis(StandardAxis.SecondaryY, True)
            NlineEAI2.Name = "AC-Vca"
            NlineEAI2.Labels.ValueFormatter = New NNumericValueFormatter("#0.##")

            MostrarMarcador_Valor(Me.NlineEAI3, False, False)
            NlineEAI3.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineEAI3.DisplayOnAxis(StandardAxis.SecondaryY, False)
            NlineEAI3.DisplayOnAxis(m_BlueAxis.AxisId, True)
            NlineEAI3.Name = "AC-Ica"
            NlineEAI3.Labels.ValueFormatter = New NNumericValueFormatter("#0.##")

            MostrarMarcador_Valor(Me.NlineEAI7, False, False)
            ' NlineEAI7 and NlineTAMB are not taken off SecondaryY here; they keep the setting
            ' made in Initialize.
            NlineEAI7.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineEAI7.DisplayOnAxis(m_CyanAxis.AxisId, True)
            NlineEAI7.Name = "Freqüência"
            NlineEAI7.Labels.ValueFormatter = New NNumericValueFormatter("#0.##")

            MostrarMarcador_Valor(Me.NlineTAMB, False, False)
            NlineTAMB.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineTAMB.DisplayOnAxis(m_TurquoiseAxis.AxisId, True)
            NlineTAMB.Name = "Temp Amb"
            NlineTAMB.Labels.ValueFormatter = New NNumericValueFormatter("#0.##")
            ' AjusteScalaEixos runs before UpdateAxis, so the new Y scales are in place before the
            ' page is set and the control refreshes.
            AjusteScalaEixos()
            UpdateAxis(dataTable)

            ShowSeriesChart()
            ' ShowScale runs last, so when scales are hidden its PrimaryY bindings override the
            ' single-axis bindings made above.
            ShowScale(chkShowScale.Checked)
            ChartControl.Refresh()
            connection.Dispose()
            command.Dispose()
            adapter.Dispose()
            dataTable.Dispose()

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Loads the whole history table like SubUpdateWUC401Chart, but starts the page at the first
    ''' recording, and sizes the page from the total recorded span. It does not call ShowScale, and
    ''' it does not update the scroll fields.
    ''' </summary>
    Sub SubHistoricoWUC401Chart()
        Try

            '
            Dim rs As Recordset
            Dim dbs As Database
            Dim strConn As String
            Dim intTipoEquip = 0
            Dim strNomeEquip = ""

            ''Leitura dos parametros do arquivo ini
            intTipoEquip = 0
            strNomeEquip = ""


            Call Sub_GetIDandNomeEqui(intTipoEquip, strNomeEquip)

            Dim connection As New OleDb.OleDbConnection
            Dim command As New OleDb.OleDbCommand
            Dim adapter As New OleDb.OleDbDataAdapter
            Dim dataTable As New DataTable

            ''---- Criando a conexão com o banco de dados ----''
            connection.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstructDadosTrend.strPathFileHistoricoTrend

            ''---- configurando o comando sql ----''
            command.Connection = connection
            command.CommandText = "Select * From [" & strNomeEquip & "_Grafico] ORDER BY IndexTotal ASC ;"

            ''---- fornecendo informações para o adaptador ----''
            adapter.SelectCommand = command

            ''---- encher a tabela -----''
            adapter.Fill(dataTable)

            NlineEAI1.Values.Clear()
            NlineEAI1.Values.FillFromDataTable(dataTable, "EAI1")
            NlineEAI1.XValues.Clear()
            NlineEAI1.XValues.FillFromDataTable(dataTable, "Date_Time")

            NlineEAI2.Values.Clear()
            NlineEAI2.Values.FillFromDataTable(dataTable, "EAI2")
            NlineEAI2.XValues.Clear()
            NlineEAI2.XValues.FillFromDataTable(dataTable, "Date_Time")

            NlineEAI3.Values.Clear()
            NlineEAI3.Values.FillFromDataTable(dataTable, "EAI3")
            NlineEAI3.XValues.Clear()
            NlineEAI3.XValues.FillFromDataTable(dataTable, "Date_Time")

            NlineEAI7.Values.Clear()
            NlineEAI7.Values.FillFromDataTable(dataTable, "EAI7")
            NlineEAI7.XValues.Clear()
            NlineEAI7.XValues.FillFromDataTable(dataTable, "Date_Time")

            NlineTAMB.Values.Clear()
            NlineTAMB.Values.FillFromDataTable(dataTable, "TAMB")
            NlineTAMB.XValues.Clear()
            NlineTAMB.XValues.FillFromDataTable(dataTable, "Date_Time")

            AjusteScalaEixos()
            Dim m_scale As New NDateTimeScaleConfigurator()
            m_scale.EnableUnitSensitiveFormatting = False
            m_scale.LabelValueFormatter = New NDateTimeValueFormatter("dd/MM/yy HH:mm:ss")
            m_scale.LabelStyle.Angle = New NScaleLabelAngle(ScaleLabelAngleMode.View, 270)
            m_Chart.Axis(StandardAxis.PrimaryX).ScaleConfigurator = m_scale

            MostrarMarcador_Valor(Me.NlineEAI1, False, False)
            NlineEAI1.DisplayOnAxis(StandardAxis.PrimaryY, True)

            MostrarMarcador_Valor(Me.NlineEAI2, False, False)
            NlineEAI2.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineEAI2.DisplayOnAxis(StandardAxis.SecondaryY, True)

            MostrarMarcador_Valor(Me.NlineEAI3, False, False)
            NlineEAI3.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineEAI3.DisplayOnAxis(m_BlueAxis.AxisId, True)

            MostrarMarcador_Valor(Me.NlineEAI7, False, False)
            NlineEAI7.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineEAI7.DisplayOnAxis(m_CyanAxis.AxisId, True)
            NlineEAI7.Name = "Freqüência"


            MostrarMarcador_Valor(Me.NlineTAMB, False, False)
            NlineTAMB.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineTAMB.DisplayOnAxis(m_TurquoiseAxis.AxisId, True)
            NlineTAMB.Name = "Temp Amb"

            If m_Chart Is Nothing = True Then Exit Sub

            ' The first and last rows give the recorded span. An empty table throws
            ' IndexOutOfRangeException here, which the first Catch swallows.
            Dim datmdatafinal, datmdatainicial As Date
            datmdatafinal = CDate(dataTable.Rows(dataTable.Rows.Count - 1).Item("Date_Time"))
            datmdatainicial = CDate(dataTable.Rows(0).Item("Date_Time"))


            Dim diferenca As TimeSpan = datmdatafinal - datmdatainicial
            Dim ts As TimeSpan
            Dim pagingView As NDateTimeAxisPagingView

            ' Set up axis paging
            If diferenca.Days > 0 Then
                ' Page length uses only the largest non-zero unit of the span: 2 days 5 hours
                ' gives a 2-day page, and 3 hours 40 minutes gives a 3-hour page. SmallChange is a
                ' twentieth of the page in the next smaller unit, truncated: 3 days gives Fix(3.6)
                ' = 3 hours, 5 hours gives 15 minutes, and 10 minutes gives 30 seconds.
                ts = New TimeSpan(0, diferenca.Days, 0)
                pagingView = New NDateTimeAxisPagingView(datmdatainicial, New NDateTimeSpan(CInt(Fix(diferenca.Days)), NDateTimeUnit.Day))
                pagingView.SmallChange = New NDateTimeSpan(CLng(Fix(diferenca.Days * 24 / 20)), NDateTimeUnit.Hour)
            ElseIf diferenca.Hours > 0 Then
                ts = New TimeSpan(0, diferenca.Hours, 0)
                pagingView = New NDateTimeAxisPagingView(datmdatainicial, New NDateTimeSpan(CInt(Fix(diferenca.Hours)), NDateTimeUnit.Hour))
                pagingView.SmallChange = New NDateTimeSpan(CLng(Fix(diferenca.Hours * 60 / 20)), NDateTimeUnit.Minute)
            ElseIf diferenca.Minutes > 0 Then
                ts = New TimeSpan(0, diferenca.Minutes, 0)
                pagingView = New NDateTimeAxisPagingView(datmdatainicial, New NDateTimeSpan(CInt(Fix(diferenca.Minutes)), NDateTimeUnit.Minute))
                pagingView.SmallChange = New NDateTimeSpan(CLng(Fix(diferenca.Minutes * 60 / 20)), NDateTimeUnit.Second)
            End If

            ' The view starts at the first recorded time, so scrolling moves forward through
            ' history. The scrollbar is made visible here whatever chkScroll says.
            pagingView.Enabled = True
            pagingView.AutoSmallChange = True
            m_Chart.Axis(StandardAxis.PrimaryX).PagingView = pagingView
            m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = True
            m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = True

            If Not Me.ChartControl.Controller.Tools.OfType(Of NAxisScrollTool)().Any() Then Me.ChartControl.Controller.Tools.Add(New NAxisScrollTool())


            lblTimeInicial.Text = Format(datmdatainicial, "HH:mm:ss")
            dtpTimeInicial.Value = datmdatainicial

            dtpDataInicial.Value = datmdatainicial

            Dim tempdatatimeinicial As DateTime = datmdatafinal - diferenca
            lblTimeFinal.Text = Format(datmdatafinal, "HH:mm:ss")
            dtpTimeFinal.Value = datmdatafinal

            dtpDataFinal.Value = datmdatafinal
            ' tempdatatimeinicial equals datmdatainicial here, so the box shows the full recorded
            ' span, whole days counted as hours.
            MaskedTextBox1.Text = Format(Fix((datmdatafinal - tempdatatimeinicial).TotalHours), "00") & ":" & Format((datmdatafinal - tempdatatimeinicial).Minutes, "00") & ":" & Format((datmdatafinal - tempdatatimeinicial).Seconds, "00")

            ShowSeriesChart()
            ChartControl.Refresh()
            connection.Dispose()
            command.Dispose()
            adapter.Dispose()
            dataTable.Dispose()
        Catch ex As IndexOutOfRangeException

        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds the X scale and paging from fdtInicialScroll and fdtFinalScroll, using the same
    ''' span-based page size and start-at-beginning rule as SubHistoricoWUC401Chart. It reads no
    ''' data, so the series keep their current points.
    ''' </summary>
    Sub SubAjusteScrollWUC401Chart()
        Try
            Dim datmdatafinal, datmdatainicial As Date

            Dim diferenca As TimeSpan

            Dim m_scale As New NDateTimeScaleConfigurator()
            m_scale.EnableUnitSensitiveFormatting = False
            m_scale.LabelValueFormatter = New NDateTimeValueFormatter("dd/MM/yy HH:mm:ss")
            m_scale.LabelStyle.Angle = New NScaleLabelAngle(ScaleLabelAngleMode.View, 270)
            m_Chart.Axis(StandardAxis.PrimaryX).ScaleConfigurator = m_scale

            ' Both ends come from the last UpdateAxis call that found rows.
            datmdatafinal = fdtFinalScroll
            datmdatainicial = fdtInicialScroll
            diferenca = datmdatafinal - datmdatainicial

            Dim ts As TimeSpan
            Dim pagingView As NDateTimeAxisPagingView

            ' Set up axis paging
            If diferenca.Days > 0 Then
                ts = New TimeSpan(0, diferenca.Days, 0)
                pagingView = New NDateTimeAxisPagingView(datmdatainicial, New NDateTimeSpan(CInt(Fix(diferenca.Days)), NDateTimeUnit.Day))
                pagingView.SmallChange = New NDateTimeSpan(CLng(Fix(diferenca.Days * 24 / 20)), NDateTimeUnit.Hour)
            ElseIf diferenca.Hours > 0 Then
                ts = New TimeSpan(0, diferenca.Hours, 0)
                pagingView = New NDateTimeAxisPagingView(datmdatainicial, New NDateTimeSpan(CInt(Fix(diferenca.Hours)), NDateTimeUnit.Hour))
                pagingView.SmallChange = New NDateTimeSpan(CLng(Fix(diferenca.Hours * 60 / 20)), NDateTimeUnit.Minute)
            ElseIf diferenca.Minutes > 0 Then
                ts = New TimeSpan(0, diferenca.Minutes, 0)
                pagingView = New NDateTimeAxisPagingView(datmdatainicial, New NDateTimeSpan(CInt(Fix(diferenca.Minutes)), NDateTimeUnit.Minute))
                pagingView.SmallChange = New NDateTimeSpan(CLng(Fix(diferenca.Minutes * 60 / 20)), NDateTimeUnit.Second)
            End If

            pagingView.Enabled = True
            pagingView.AutoSmallChange = True
            ' Assigning the view replaces any page set earlier by UpdateAxis or
            ' SubHistoricoWUC401Chart.
            m_Chart.Axis(StandardAxis.PrimaryX).PagingView = pagingView
            m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = True
            m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = True

            If Not Me.ChartControl.Controller.Tools.OfType(Of NAxisScrollTool)().Any() Then Me.ChartControl.Controller.Tools.Add(New NAxisScrollTool())

            lblTimeInicial.Text = Format(datmdatainicial, "HH:mm:ss")
            dtpTimeInicial.Value = datmdatainicial
            dtpDataInicial.Value = datmdatainicial

            Dim tempdatatimeinicial As DateTime = datmdatafinal - diferenca
            lblTimeFinal.Text = Format(datmdatafinal, "HH:mm:ss")
            dtpTimeFinal.Value = datmdatafinal
            dtpDataFinal.Value = datmdatafinal
            MaskedTextBox1.Text = Format(Fix((datmdatafinal - tempdatatimeinicial).TotalHours), "00") & ":" & Format((datmdatafinal - tempdatatimeinicial).Minutes, "00") & ":" & Format((datmdatafinal - tempdatatimeinicial).Seconds, "00")
            ChartControl.Refresh()
        Catch ex As IndexOutOfRangeException

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Gives every Y axis a new scale configurator styled as in Initialize, so settings from the
    ''' previous load do not carry over. Unlike Initialize, only the red axis gets grid lines at the
    ''' left and back walls here.
    ''' </summary>
    Private Sub AjusteScalaEixos()
        'Style the red axis
        Dim m_RedScaleConfigurator As New NLinearScaleConfigurator()
        m_RedAxis.ScaleConfigurator = m_RedScaleConfigurator
        m_RedScaleConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkRed)
        m_RedScaleConfigurator.RulerStyle.BorderStyle.Color = Color.Red
        m_RedScaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.Red
        m_RedScaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.Red
        m_RedScaleConfigurator.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Left, ChartWallType.Back}
        m_RedScaleConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkRed)
        m_RedScaleConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        'Style the green axis
        Dim m_GreenScaleConfigurator As New NLinearScaleConfigurator()
        m_GreenAxis.ScaleConfigurator = m_GreenScaleConfigurator
        m_GreenScaleConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkGreen)
        m_GreenScaleConfigurator.RulerStyle.BorderStyle.Color = Color.Green
        m_GreenScaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.Green
        m_GreenScaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.Green
        m_GreenScaleConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkGreen)
        m_GreenScaleConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        'Style the blue axis
        Dim m_BlueScaleConfigurator As New NLinearScaleConfigurator()
        m_BlueAxis.ScaleConfigurator = m_BlueScaleConfigurator
        m_BlueScaleConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkBlue)
        m_BlueScaleConfigurator.RulerStyle.BorderStyle.Color = Color.Blue
        m_BlueScaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.Blue
        m_BlueScaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.Blue
        m_BlueScaleConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkBlue)
        m_BlueScaleConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")


        'Style the cyan axis
        Dim m_CyanScaleConfigurator As New NLinearScaleConfigurator()
        m_CyanAxis.ScaleConfigurator = m_CyanScaleConfigurator
        m_CyanScaleConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkCyan)
        m_CyanScaleConfigurator.RulerStyle.BorderStyle.Color = Color.Cyan
        m_CyanScaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.Cyan
        m_CyanScaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.Cyan
        m_CyanScaleConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkCyan)
        m_CyanScaleConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")


        Dim m_TurquoiseScaleConfigurator As New NLinearScaleConfigurator()
        m_TurquoiseAxis.ScaleConfigurator = m_TurquoiseScaleConfigurator
        m_TurquoiseScaleConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkTurquoise)
        m_TurquoiseScaleConfigurator.RulerStyle.BorderStyle.Color = Color.Turquoise
        m_TurquoiseScaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.Turquoise
        m_TurquoiseScaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.Turquoise
        m_TurquoiseScaleConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkTurquoise)
        m_TurquoiseScaleConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")


    End Sub

    ''' <summary>
    ''' Acts only when m_DateTimeScale is set. It copies the four units, second to day, into an
    ''' array and lets that scale choose among them automatically, with labels formatted to the
    ''' chosen unit.
    ''' </summary>
    Private Sub UpdateDateTimeScale()
        If Not m_DateTimeScale Is Nothing Then
            Dim units As New ArrayList(New NDateTimeUnit() {NDateTimeUnit.Second, NDateTimeUnit.Minute, NDateTimeUnit.Hour, NDateTimeUnit.Day})
            Dim result(units.Count - 1) As NDateTimeUnit
            For i As Integer = 0 To result.Length - 1
                Try
                    result(i) = CType(units(i), NDateTimeUnit)
                Catch ex As Exception

                End Try
            Next i

            m_DateTimeScale.EnableUnitSensitiveFormatting = True

            m_DateTimeScale.AutoDateTimeUnits = result

            m_Chart.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' Enters recording mode only when the lowest bit (value 1) of gintOnLineStatus is set and a
    ''' history file path is present; otherwise it shows a message and returns. The first message is
    ''' looked up with index 359 plus gintLanguage.
    ''' </summary>
    Private Sub cmdIniciar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdIniciar.Click

        '
        If ((gintOnLineStatus And 1) = &H0) Then
            MsgBox(GetStrings(359 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If

        ' The Nothing check must come first, because the Length check below would throw on
        ' Nothing.
        If IsNothing(gstructDadosTrend.strPathFileHistoricoTrend) = True Then
            MsgBox("É necessário selecionar um arquivo para armazenar os dados do TREND." & vbLf & vbCr & "Favor clicar no botão 'Histórico' e selecionar um arquivo.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If gstructDadosTrend.strPathFileHistoricoTrend.Length = 0 Then
            MsgBox("É necessário selecionar um arquivo para armazenar os dados do TREND." & vbLf & vbCr & "Favor clicar no botão 'Histórico' e selecionar um arquivo.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' A disabled start button is how the other handlers detect recording mode: cmdParar,
        ' chkScroll and chkShowScale all test it.
        cmdIniciar.Enabled = False
        cmdHistorico.Enabled = False
        cmdParar.Enabled = True

        ' Or &H4 sets only that bit, so a status of 1 becomes 5. cmdParar and FormClosed clear it
        ' again.
        gintOnLineStatus = gintOnLineStatus Or &H4

    End Sub

    ''' <summary>
    ''' Acts only while the start button is disabled. It re-enables start and history, disables
    ''' itself and clears bit &amp;H4.
    ''' </summary>
    Private Sub cmdParar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdParar.Click
        If cmdIniciar.Enabled <> True Then
            cmdIniciar.Enabled = True
            cmdHistorico.Enabled = True
            cmdParar.Enabled = False
            gintOnLineStatus = gintOnLineStatus And (Not &H4)
        End If
    End Sub

    ''' <summary>
    ''' All four option handlers share one body. They enable only the numeric box for the checked
    ''' unit and fall back to days when none of the first three is checked, in the same order
    ''' UpdateAxis uses.
    ''' </summary>
    Private Sub optMinutos_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optMinutos.CheckedChanged
        If Me.optSegundos.Checked = True Then
            nUDSegundos.Enabled = True
            nUDMinutos.Enabled = False
            nUDHoras.Enabled = False
            nUDDias.Enabled = False
        ElseIf Me.optMinutos.Checked = True Then
            nUDSegundos.Enabled = False
            nUDMinutos.Enabled = True
            nUDHoras.Enabled = False
            nUDDias.Enabled = False
        ElseIf Me.optHoras.Checked = True Then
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


    ''' <summary>
    ''' Handles the history button: reads the equipment identity, then shows the default
    ''' frmHistorico instance, which FormClosed closes if it is still open.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHistorico.Click
        Dim intTipoEquip = 0
        Dim strNomeEquip = ""

        Call Sub_GetIDandNomeEqui(intTipoEquip, strNomeEquip)
        frmHistorico.Show()
    End Sub

    ''' <summary>
    ''' Each picker handler copies its value into the matching field, including changes made in code
    ''' by the paging methods.
    ''' </summary>
    Private Sub dtpDataInicial_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDataInicial.ValueChanged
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
        If Me.optSegundos.Checked = True Then
            nUDSegundos.Enabled = True
            nUDMinutos.Enabled = False
            nUDHoras.Enabled = False
            nUDDias.Enabled = False
        ElseIf Me.optMinutos.Checked = True Then
            nUDSegundos.Enabled = False
            nUDMinutos.Enabled = True
            nUDHoras.Enabled = False
            nUDDias.Enabled = False
        ElseIf Me.optHoras.Checked = True Then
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
        If Me.optSegundos.Checked = True Then
            nUDSegundos.Enabled = True
            nUDMinutos.Enabled = False
            nUDHoras.Enabled = False
            nUDDias.Enabled = False
        ElseIf Me.optMinutos.Checked = True Then
            nUDSegundos.Enabled = False
            nUDMinutos.Enabled = True
            nUDHoras.Enabled = False
            nUDDias.Enabled = False
        ElseIf Me.optHoras.Checked = True Then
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
        If Me.optSegundos.Checked = True Then
            nUDSegundos.Enabled = True
            nUDMinutos.Enabled = False
            nUDHoras.Enabled = False
            nUDDias.Enabled = False
        ElseIf Me.optMinutos.Checked = True Then
            nUDSegundos.Enabled = False
            nUDMinutos.Enabled = True
            nUDHoras.Enabled = False
            nUDDias.Enabled = False
        ElseIf Me.optHoras.Checked = True Then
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

    ''' <summary>
    ''' Changes scrollbar visibility only while the start button is enabled. Whenever bit &amp;H4 is
    ''' clear, it also reloads the whole chart, which moves the page to the latest window.
    ''' </summary>
    Private Sub chkScroll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkScroll.CheckedChanged

        If cmdIniciar.Enabled = True Then
            m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = chkScroll.Checked
            ChartControl.Refresh()
        End If

        If (gintOnLineStatus And 4) <> 4 Then
            SubUpdateWUC401Chart()
        End If

    End Sub

    ''' <summary>
    ''' Builds the legend by hand from the five check boxes. Each checked box adds a 3-pixel
    ''' rectangle item in its series colour and shows the series. Each unchecked box hides the
    ''' series and blanks its value box. In manual mode the legend lists only the items added here,
    ''' so hidden series do not appear.
    ''' </summary>
    Private Sub ShowSeriesChart()

        Dim m_Legend As NLegend = ChartControl.Legends(0)
        m_Legend.Visible = True
        ' Items are cleared first, so repeated calls do not duplicate legend entries.
        m_Legend.Data.Items.Clear()
        m_Legend.Mode = LegendMode.Manual

        If chkUniversal.Checked = True Then
            Dim item As New NLegendItemCellData()
            item.Text = "Universal"
            item.MarkShape = LegendMarkShape.Rectangle
            item.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
            item.MarkLineStyle.Color = Color.Red
            m_Legend.Data.Items.Add(item)

            NlineEAI1.Visible = True
        Else
            NlineEAI1.Visible = False
            txtUniversal.Text = ""

        End If


        If chkVac.Checked = True Then
            Dim item1 As New NLegendItemCellData()
            item1.Text = "AC-Vca"
            item1.MarkShape = LegendMarkShape.Rectangle
            item1.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
            item1.MarkLineStyle.Color = Color.Green
            m_Legend.Data.Items.Add(item1)
            NlineEAI2.Visible = True
        Else
            NlineEAI2.Visible = False
            txtVac.Text = ""

        End If

        If chkIac.Checked = True Then
            Dim item3 As New NLegendItemCellData()
            item3.Text = "AC-Ica"
            item3.MarkShape = LegendMarkShape.Rectangle
            item3.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
            item3.MarkLineStyle.Color = Color.Blue
            m_Legend.Data.Items.Add(item3)
            NlineEAI3.Visible = True

        Else
            NlineEAI3.Visible = False
            txtIac.Text = ""

        End If

        If chkFrequencia.Checked = True Then
            Dim item7 As New NLegendItemCellData()
            item7.Text = "Freqüência"
            item7.MarkShape = LegendMarkShape.Rectangle
            item7.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
            item7.MarkLineStyle.Color = Color.Cyan
            m_Legend.Data.Items.Add(item7)
            NlineEAI7.Visible = True
        Else
            NlineEAI7.Visible = False
            txtFrequencia.Text = ""

        End If
        If chkTAMB.Checked = True Then
            Dim itemTAMB As New NLegendItemCellData()
            itemTAMB.Text = "Temp Amb"
            itemTAMB.MarkShape = LegendMarkShape.Rectangle
            itemTAMB.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
            itemTAMB.MarkLineStyle.Color = Color.Turquoise
            m_Legend.Data.Items.Add(itemTAMB)
            NlineTAMB.Visible = True

        Else
            NlineTAMB.Visible = False
            txtTAMB.Text = ""
        End If

        ChartControl.Refresh()
    End Sub

    Private Sub ChartControl_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ChartControl.Click
    End Sub

    ''' <summary>
    ''' Applies the scale toggle only while the start button is enabled. In recording mode the new
    ''' value takes effect at the next SubUpdateWUC401Chart reload, which calls ShowScale.
    ''' </summary>
    Private Sub chkShowScale_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShowScale.CheckedChanged
        If (Me.cmdIniciar.Enabled = True) Then
            Me.ShowScale(Me.chkShowScale.Checked)
            Me.ChartControl.Refresh()
        End If
    End Sub

End Class
