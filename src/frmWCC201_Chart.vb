''' <summary>
''' Hosts a trend chart of three measured series (PesoBruto, PesoLiquido, Temperatura), stored per
''' equipment in a _grafico table of the trend history database. FunblnUpdateChartWCC201 appends one
''' sampled row per call and, unless the scroll-bar tool is chosen, redraws the current sequence
''' through SubUpdateWCC201Chart. SubHistoricoWCC201Chart loads a stored sequence instead. Both
''' loads refill the series, Y scales, axis bindings, X paging view and date pickers;
''' SubUpdateWCC201Chart does this by running UpdateAxis, ShowSeriesChart and ShowScale in that
''' order after the data is filled. The pickers, unit options and counters rebuild the X paging
''' view, and the flags fblnControlChart and fblnCameFromScroll keep picker writes made by code from
''' rebuilding it again. Cursor, snap and interactivity combos reconfigure the axis cursors and the
''' single active chart tool, while the print and save commands export the chart.
''' </summary>
Public Class frmWCC201_Chart

    ''' <summary>
    ''' The single chart of chartControl, taken in Initialize; the series, axes and paging views
    ''' below all belong to it.
    ''' </summary>
    Private m_Chart As Nevron.Chart.NChart

    ' chart axes
    Private m_RedAxis As Nevron.Chart.NAxis
    Private m_GreenAxis As Nevron.Chart.NAxis
    ' hidden axis to keep the scaling uniform
    Private m_BlueAxis As Nevron.Chart.NAxis
    ' second hidden axis which is used for time marker values display
    Private m_BrownAxis As Nevron.Chart.NAxis

    ' date time scale configurator
    Private m_DateTimeScale As Nevron.Chart.NDateTimeScaleConfigurator

    ' the data binding manager
    Private dataBindingManager As Nevron.Chart.NDataBindingManager

    ' the line series used to display the points
    Private NlineEntrada As Nevron.Chart.NLineSeries
    ''' <summary>
    ''' Green series; Initialize detaches it from both standard Y axes and each data load moves it
    ''' to SecondaryY, the green axis.
    ''' </summary>
    Private NlineSaida1 As Nevron.Chart.NLineSeries
    ''' <summary>
    ''' Blue series, bound to m_BlueAxis through its AxisId in Initialize and again on every load.
    ''' </summary>
    Private NlineTemperatura As Nevron.Chart.NLineSeries
    Private NlineSaida2 As Nevron.Chart.NLineSeries

    ''' <summary>
    ''' Last values taken from the four date/time pickers; the pickers' ValueChanged handlers and
    ''' the Load handler write them after each change.
    ''' </summary>
    Private dtDataInicial As Date
    Private dtTimeInicial As Date
    Private dtDataFinal As Date
    Private dtTimeFinal As Date

    ''' <summary>
    ''' Form-level cursors touched only by chartControl_MouseDown; the cursors placed on the axes
    ''' are m_HorizontalAxisCursor and m_VerticalAxisCursor.
    ''' </summary>
    Dim horzAxisCursor As New Nevron.Chart.NAxisCursor
    Dim vertAxisCursor As New Nevron.Chart.NAxisCursor

    ' business objects for current chart settings
    Private m_HorizontalAxisCursor As Nevron.Chart.NAxisCursor
    Private m_VerticalAxisCursor As Nevron.Chart.NAxisCursor
    Private m_DataCursorTool As Nevron.Chart.WinForm.NDataCursorTool
    Private m_DataZoomTool As Nevron.Chart.WinForm.NDataZoomTool
    Private primaryXAxis As Nevron.Chart.NAxis, primaryYAxis As Nevron.Chart.NAxis
    Private axis As Nevron.Chart.NAxis
    Private axisY As Nevron.Chart.NAxis
    ''' <summary>
    ''' While True, SubUpdateScalaTempoXFromDateTimePicker returns at once, so pickers written by
    ''' code in Load, UpdateAxis and SubHistoricoWCC201Chart do not rebuild the X paging view.
    ''' </summary>
    Private fblnControlChart As Boolean
    ''' <summary>
    ''' Held True during ScrollBar_ValueChanged so that the picker writes in UpdatePreviewChart do
    ''' not rebuild the paging view the scroll bar is moving.
    ''' </summary>
    Private fblnCameFromScroll As Boolean
    Private m_PrintDocument As Printing.PrintDocument

    ''' <summary>
    ''' Extremes of each series, found by SubHistoricoWCC201Chart after a history load; they stay 0
    ''' until the first such load.
    ''' </summary>
    Public fdbdMaxValueEntrada As Double = 0
    Public fdbdMinValueEntrada As Double = 0
    Public fdbdMaxValueSaida1 As Double = 0
    Public fdbdMinValueSaida1 As Double = 0
    Public fdbdMaxValueTAMB As Double = 0
    Public fdbdMinValueTAMB As Double = 0
    Public fdbdMaxValueSaida2 As Double = 0
    Public fdbdMinValueSaida2 As Double = 0
    ''' <summary>
    ''' Overall integer extremes across all three series, taken from the sorted array in
    ''' SubHistoricoWCC201Chart; ResetAxesButton_Click fits the PrimaryY view to them.
    ''' </summary>
    Public fdblValorMax As Double = 0
    Public fdblValorMin As Double = 0

    ''' <summary>
    ''' Puts the form inside frmMain as an MDI child before Initialize builds the chart. The data
    ''' zoom and data cursor tools are created afterwards, once, so they exist before any
    ''' interactivity choice hands them to the controller.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        Me.MdiParent = frmMain
        frmMain.Show()

        ' Add any initialization after the InitializeComponent() call.
        Initialize()

        lblTimeInicial.Text = Format(Date.Now, "HH:mm:ss")
        lblTimeFinal.Text = Format(Date.Now, "HH:mm:ss")

        ' These instances are reused: InteractivityToolComboBox gives the same objects to the
        ' controller each time data cursor or data zoom is chosen.
        m_DataCursorTool = New Nevron.Chart.WinForm.NDataCursorTool
        m_DataZoomTool = New Nevron.Chart.WinForm.NDataZoomTool

    End Sub

    ''' <summary>
    ''' Builds the chart once: background and header, the three vertical axes, the three series with
    ''' their initial axis bindings, the Y scale colours, the X scroll bar handlers and the print
    ''' document. m_Chart must be set before CreateLineSeries is called, because that function adds
    ''' each series to m_Chart.
    ''' </summary>
    Public Sub Initialize()

        Dim lintEquipamento As Integer = 0
        Dim lstr_NomeEqui As String = ""

        Sub_GetIDandNomeEqui(lintEquipamento, lstr_NomeEqui)

        ' set chart render device 
        chartControl.Settings.RenderDevice = Nevron.GraphicsCore.RenderDevice.GDI

        ' add  chart background style
        chartControl.BackgroundStyle.FillStyle = New Nevron.GraphicsCore.NGradientFillStyle(Nevron.GraphicsCore.GradientStyle.Horizontal, Nevron.GraphicsCore.GradientVariant.Variant2, Color.White, Color.FromArgb(234, 234, 244))

        ' add header
        Dim headerLabel As Nevron.Chart.NLabel = chartControl.Labels.AddHeader("Trend")
        headerLabel.TextStyle.TextFormat = Nevron.GraphicsCore.TextFormat.XML
        headerLabel.TextStyle.FontStyle = New Nevron.GraphicsCore.NFontStyle("Palatino Linotype", 18, FontStyle.Italic)
        headerLabel.TextStyle.FillStyle = New Nevron.GraphicsCore.NGradientFillStyle(Color.SlateGray, Color.DarkSlateBlue)
        headerLabel.TextStyle.StringFormatStyle.HorzAlign = Nevron.HorzAlign.Center
        headerLabel.TextStyle.ShadowStyle.Type = Nevron.GraphicsCore.ShadowType.Solid
        headerLabel.TextStyle.ShadowStyle.Color = Color.White
        headerLabel.ContentAlignment = ContentAlignment.BottomRight
        headerLabel.Location = New Nevron.GraphicsCore.NPointL( _
            New Nevron.GraphicsCore.NLength(2, Nevron.GraphicsCore.NRelativeUnit.ParentPercentage), _
            New Nevron.GraphicsCore.NLength(2, Nevron.GraphicsCore.NRelativeUnit.ParentPercentage))

        ' get the default chart
        m_Chart = chartControl.Charts(0)

        ' create the primary hidden axes 
        m_Chart.BoundsMode = Nevron.GraphicsCore.BoundsMode.Stretch
        ' With Stretch bounds, the plot area starts 5% in from the left and 15% down from the top
        ' of the control.
        m_Chart.Location = New Nevron.GraphicsCore.NPointL( _
            New Nevron.GraphicsCore.NLength(5, Nevron.GraphicsCore.NRelativeUnit.ParentPercentage), _
            New Nevron.GraphicsCore.NLength(15, Nevron.GraphicsCore.NRelativeUnit.ParentPercentage))
        ' Red is the chart's PrimaryY and green its SecondaryY; green starts hidden and ShowScale
        ' toggles it.
        m_RedAxis = m_Chart.Axis(Nevron.Chart.StandardAxis.PrimaryY)
        m_GreenAxis = m_Chart.Axis(Nevron.Chart.StandardAxis.SecondaryY)
        m_GreenAxis.Visible = False
        ' The blue axis is a custom vertical axis in the same FrontLeft zone; ShowScale toggles
        ' its visibility together with the green one.
        m_BlueAxis = m_Chart.Axes.AddCustomAxis(Nevron.Chart.AxisOrientation.Vertical, Nevron.Chart.AxisDockZone.FrontLeft)
        m_BlueAxis.Visible = False

        ' add a line series for each axis
        Dim NlineEntrada_ = CreateLineSeries(Color.Red, Color.Red)
        ' Each series is created with its colour and then detached from PrimaryY; PesoBruto stays
        ' detached here and is attached to PrimaryY only when data is loaded.
        NlineEntrada = NlineEntrada_
        NlineEntrada.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, False)
        NlineEntrada.Name = "PesoBruto"

        Dim NlineSaida1_ = CreateLineSeries(Color.Green, Color.Green)
        NlineSaida1 = NlineSaida1_
        NlineSaida1.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, False)
        ' PesoLiquido is detached from both standard Y axes until a load puts it on SecondaryY.
        NlineSaida1.DisplayOnAxis(Nevron.Chart.StandardAxis.SecondaryY, False)
        NlineSaida1.Name = "PesoLiquido"

        Dim NlineTemperatura_ = CreateLineSeries(Color.Blue, Color.Blue)
        NlineTemperatura = NlineTemperatura_
        NlineTemperatura.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, False)
        NlineTemperatura.DisplayOnAxis(Nevron.Chart.StandardAxis.SecondaryY, False)
        ' Temperatura is bound to the blue axis from the start, addressed by AxisId because it is
        ' a custom axis.
        NlineTemperatura.DisplayOnAxis(m_BlueAxis.AxisId, True)
        NlineTemperatura.Name = "Temperatura"

        ' set the red axis scale configurator
        Dim linearScaleConfigurator = New Nevron.Chart.NLinearScaleConfigurator()
        ' AjusteScalaEixos later replaces all three configurators with new ones of the same
        ' colours on every data load.
        m_RedAxis.ScaleConfigurator = linearScaleConfigurator
        linearScaleConfigurator.RulerStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.Red)
        linearScaleConfigurator.RulerStyle.BorderStyle.Color = Color.Red
        linearScaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.Red
        linearScaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.Red
        ' Only the red configurator draws major grid lines, on the back wall and floor, so the
        ' grid follows the PrimaryY scale.
        linearScaleConfigurator.MajorGridStyle.ShowAtWalls = New Nevron.Chart.ChartWallType() {Nevron.Chart.ChartWallType.Back, Nevron.Chart.ChartWallType.Floor}
        linearScaleConfigurator.LabelStyle.TextStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.Red)

        ' set the green axis scale configurator
        linearScaleConfigurator = New Nevron.Chart.NLinearScaleConfigurator()
        m_GreenAxis.ScaleConfigurator = linearScaleConfigurator
        linearScaleConfigurator.RulerStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.Green)
        linearScaleConfigurator.RulerStyle.BorderStyle.Color = Color.Green
        linearScaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.Green
        linearScaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.Green
        linearScaleConfigurator.LabelStyle.TextStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.Green)

        ' set the blue axis scale configurator
        linearScaleConfigurator = New Nevron.Chart.NLinearScaleConfigurator()
        m_BlueAxis.ScaleConfigurator = linearScaleConfigurator
        linearScaleConfigurator.RulerStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.Blue)
        linearScaleConfigurator.RulerStyle.BorderStyle.Color = Color.Blue
        linearScaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.Blue
        linearScaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.Blue
        linearScaleConfigurator.LabelStyle.TextStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.Blue)

        ' update the axis anchors according to the current settings
        UpdateAxisAnchors()
        ' The axes are docked before the first paint.
        chartControl.Refresh()

        ' The class-level axis field keeps PrimaryX so ScrollBar_ValueChanged can read its scroll
        ' bar value; dragging raises ValueChanged and the reset button raises Reset.
        axis = m_Chart.Axis(Nevron.Chart.StandardAxis.PrimaryX)
        AddHandler axis.ScrollBar.ValueChanged, AddressOf ScrollBar_ValueChanged
        AddHandler axis.ScrollBar.Reset, AddressOf ScrollBar_Reset

        ' OnPrintPage draws each page when NButton1_Click previews m_PrintDocument.
        m_PrintDocument = New Printing.PrintDocument
        AddHandler m_PrintDocument.PrintPage, AddressOf OnPrintPage

    End Sub

    ''' <summary>
    ''' The scroll bar's reset button reloads the whole stored sequence, which also rebuilds the
    ''' paging view from the first sample, with the wait cursor shown meanwhile.
    ''' </summary>
    Private Sub ScrollBar_Reset(ByVal sender As Object, ByVal e As System.EventArgs)

        Application.UseWaitCursor = True

        SubHistoricoWCC201Chart()

        Application.UseWaitCursor = False

    End Sub


    ''' <summary>
    ''' Runs while the user scrolls the X axis. It refreshes visibility, the legend and the pickers
    ''' from the new view, then, in scroll-bar mode, looks up the stored row whose text timestamp
    ''' equals the scroll position and shows its values in the readout boxes. fblnCameFromScroll
    ''' stays True across UpdatePreviewChart so its picker writes do not rebuild the view being
    ''' scrolled.
    ''' </summary>
    Private Sub ScrollBar_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim db As DAO.Database = Nothing
        Dim rs As DAO.Recordset = Nothing

        Try

            fblnCameFromScroll = True

            Dim lintEquipamento As Integer = 0
            Dim lstr_NomeEqui As String = ""

            Sub_GetIDandNomeEqui(lintEquipamento, lstr_NomeEqui)

            ShowSeriesChart()
            UpdatePreviewChart()

            ' The scroll bar value is an OLE Automation date, converted back to Date for the
            ' lookup.
            Dim dtDataScroll As Date = DateTime.FromOADate(axis.ScrollBar.Value)

            Dim qdf As DAO.QueryDef

            ' The database is opened for each scroll event and closed in Finally.
            db = DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)

            ' The PARAMETERS clause passes the sequence and the text timestamp as typed
            ' parameters; only the table name, built from the equipment name, is concatenated.
            Dim strSQL As Object = "PARAMETERS pSequencia Long, pDateTimeText Text ( 255 ); SELECT * FROM [" & lstr_NomeEqui & "_grafico] WHERE Sequencia = pSequencia AND date_Time_Text = pDateTimeText;"
            qdf = db.CreateQueryDef("", strSQL)
            qdf.Parameters("pSequencia").Value = gstructDadosTrend.sintHistoricoSequencia
            ' Matching is on text, so a row is found only when the scroll position formats, under
            ' the current culture, to exactly the date_Time_Text written for that sample, down to
            ' the second.
            qdf.Parameters("pDateTimeText").Value = dtDataScroll.ToString
            rs = qdf.OpenRecordset(DAO.RecordsetTypeEnum.dbOpenDynaset)

            ' Index 3 is the Scroll Bar entry added in Sub_LoadControls; in other modes the
            ' readout boxes are left alone.
            If InteractivityToolComboBox.SelectedIndex = 3 Then

                ' EOF right after opening means no row matched, and the readout boxes keep their
                ' previous text.
                If Not rs.EOF Then

                    If chkPesoBruto.Checked Then
                        txtEntrada.Text = rs.Fields("PesoBruto").Value
                    Else
                        txtEntrada.Text = String.Empty
                    End If

                    If chkPesoLiquido.Checked Then
                        txtSaida1.Text = rs.Fields("PesoLiquido").Value
                    Else
                        txtSaida1.Text = String.Empty
                    End If

                    If chkTemp.Checked Then
                        txtTemp.Text = rs.Fields("Temperatura").Value
                    Else
                        txtTemp.Text = String.Empty
                    End If

                    txtAxisX.Text = dtDataScroll.ToString


                End If

            End If

            ' Cursor readouts are refreshed after every scroll, in any tool mode.
            XAxisTextBox.Text = DateTime.FromOADate(m_HorizontalAxisCursor.Value)
            YAxisTextBox.Text = Math.Round(m_VerticalAxisCursor.Value, 3).ToString

            fblnCameFromScroll = False

        Catch ex As Exception
            Debug.Print("Error: ScrollBar_ValueChanged ")
        Finally
            ' Clears the flag again and closes the recordset and database on both the normal and
            ' the error path.
            fblnCameFromScroll = False
            If rs IsNot Nothing Then rs.Close()
            If db IsNot Nothing Then db.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Copies the current X paging view back into the form: the four pickers get its begin and end,
    ''' MaskedTextBox1 its length as hours:minutes:seconds, and the unit option and counter the
    ''' largest nonzero part of the length. Any failure is absorbed by the empty Catch.
    ''' </summary>
    Private Sub UpdatePreviewChart()

        Try

            ' When the view is some other type, IIf yields Nothing and reading Begin throws into
            ' the empty Catch, leaving the form unchanged.
            Dim dateTimeAxisPagingView As Nevron.Chart.NDateTimeAxisPagingView = IIf(TypeOf chartControl.Charts(0).Axis(Nevron.Chart.StandardAxis.PrimaryX).PagingView Is Nevron.Chart.NDateTimeAxisPagingView, chartControl.Charts(0).Axis(Nevron.Chart.StandardAxis.PrimaryX).PagingView, Nothing)

            Dim begindate As Date = dateTimeAxisPagingView.Begin

            dtpDataInicial.Value = dateTimeAxisPagingView.Begin
            dtpTimeInicial.Value = dateTimeAxisPagingView.Begin

            ' Length.Ticks turns the view length into a TimeSpan, so Begin plus spantime is the
            ' view's end; a 3-hour view starting at 08:00 ends at 11:00.
            Dim spantime As New System.TimeSpan(dateTimeAxisPagingView.Length.Ticks)


            ' Each picker assignment can raise its ValueChanged handler; those handlers do nothing
            ' here while ScrollBar_ValueChanged holds fblnCameFromScroll True.
            dtpDataFinal.Value = dateTimeAxisPagingView.Begin + spantime
            dtpTimeFinal.Value = dateTimeAxisPagingView.Begin + spantime

            ' Whole days count as hours: 1 day 2 hours 30 minutes becomes 26:30.
            MaskedTextBox1.Text = Format(Fix((dtpTimeFinal.Value - dtpTimeInicial.Value).TotalHours), "00") & ":" & Format((dtpTimeFinal.Value - dtpTimeInicial.Value).Minutes, "00") & ":" & Format((dtpTimeFinal.Value - dtpTimeInicial.Value).Seconds, "00")

            lblTimeInicial.Text = Format(dtpTimeInicial.Value, "HH:mm:ss")
            lblTimeFinal.Text = Format(dtpTimeFinal.Value, "HH:mm:ss")

            ' The days, hours, minutes and seconds of the difference are used, so a range of 2
            ' days and 3 hours selects Dias with 2.
            Dim span As System.TimeSpan = dtpTimeFinal.Value - dtpTimeInicial.Value

            ' A span under one minute changes no option and leaves the previous unit selection.
            ' Checking an option or changing a counter here raises its handler, which calls
            ' SubUpdateScalaTempoX.
            If Math.Abs(span.Days) > 0 Then
                optDias.Checked = True
                ' NumericUpDown throws when Days exceeds nUDDias.Maximum; here the empty Catch
                ' absorbs that, whereas SubUpdateScalaTempoXFromDateTimePicker clamps with
                ' Math.Min.
                nUDDias.Value = span.Days
            ElseIf Math.Abs(span.Hours) > 0 Then
                optHoras.Checked = True
                nUDHoras.Value = span.Hours
            ElseIf Math.Abs(span.Minutes) > 0 Then
                optMinutos.Checked = True
                nUDMinutos.Value = span.Minutes
            End If

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Rebuilds the X paging view from the checked unit option and its counter, ending at the final
    ''' date and time in the pickers. Example: optHoras with nUDHoras = 3 and a final of 14:00 gives
    ''' a view from 11:00 spanning 3 hours. The pickers, labels and duration box are then rewritten
    ''' from the new view. Called by the three unit options and the three counters.
    ''' </summary>
    Private Sub SubUpdateScalaTempoX()

        Try

            ' The date comes from the date picker and the time of day from the time picker;
            ' seconds are the finest part kept, so milliseconds are dropped.
            Dim final As Date = New Date(Me.dtpDataFinal.Value.Year, Me.dtpDataFinal.Value.Month, Me.dtpDataFinal.Value.Day, Me.dtpTimeFinal.Value.Hour, Me.dtpTimeFinal.Value.Minute, Me.dtpTimeFinal.Value.Second)
            Dim inicial As Date = New Date(Me.dtpDataInicial.Value.Year, Me.dtpDataInicial.Value.Month, Me.dtpDataInicial.Value.Day, Me.dtpTimeInicial.Value.Hour, Me.dtpTimeInicial.Value.Minute, Me.dtpTimeInicial.Value.Second)

            Dim myTimeSpan As System.TimeSpan = final - inicial

            ' A final moment not after the initial one, or a call made before Initialize has set
            ' m_Chart, leaves the view as it is.
            If myTimeSpan.TotalSeconds <= 0 Or m_Chart Is Nothing Then
                Exit Sub
            End If

            Dim span As System.TimeSpan
            Dim dateTimePagingView As Nevron.Chart.NDateTimeAxisPagingView
            ' set a time scale
            If optMinutos.Checked Then
                span = New System.TimeSpan(0, CInt(Me.nUDMinutos.Value), 0)
                ' The view begins span before final, so its end is the picked final moment; the
                ' TimeSpan serves the begin arithmetic and the NDateTimeSpan the view length.
                dateTimePagingView = New Nevron.Chart.NDateTimeAxisPagingView(final - span, New Nevron.NDateTimeSpan(CInt(Fix(nUDMinutos.Value)), Nevron.NDateTimeUnit.Minute))
                dateTimePagingView.Enabled = True
            ElseIf optHoras.Checked Then
                span = New System.TimeSpan(CInt(Me.nUDHoras.Value), 0, 0)
                dateTimePagingView = New Nevron.Chart.NDateTimeAxisPagingView(final - span, New Nevron.NDateTimeSpan(CInt(Fix(nUDHoras.Value)), Nevron.NDateTimeUnit.Hour))
                dateTimePagingView.Enabled = True
            Else
                span = New System.TimeSpan(CInt(Me.nUDDias.Value), 0, 0, 0, 0)
                dateTimePagingView = New Nevron.Chart.NDateTimeAxisPagingView(final - span, New Nevron.NDateTimeSpan(CInt(Fix(nUDDias.Value)), Nevron.NDateTimeUnit.Day))
                dateTimePagingView.Enabled = True
            End If

            ' set the new paging view
            m_Chart.Axis(Nevron.Chart.StandardAxis.PrimaryX).PagingView = dateTimePagingView
            ' Showing the reset button exposes ScrollBar_Reset, which reloads the stored sequence.
            m_Chart.Axis(Nevron.Chart.StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = True
            ' A scroll tool is added only when the controller has none yet.
            If Not chartControl.Controller.Tools.OfType(Of Nevron.Chart.WinForm.NAxisScrollTool)().Any() Then chartControl.Controller.Tools.Add(New Nevron.Chart.WinForm.NAxisScrollTool)
            Dim begindate As Date = dateTimePagingView.Begin

            ' Unless a caller already holds fblnControlChart or fblnCameFromScroll True, each of
            ' these writes reaches SubUpdateScalaTempoXFromDateTimePicker through the pickers'
            ' ValueChanged handlers.
            dtpDataInicial.Value = dateTimePagingView.Begin
            dtpTimeInicial.Value = dateTimePagingView.Begin

            Dim spantime As New System.TimeSpan(dateTimePagingView.Length.Ticks)


            dtpDataFinal.Value = dateTimePagingView.Begin + spantime
            dtpTimeFinal.Value = dateTimePagingView.Begin + spantime

            ' Same hours:minutes:seconds layout as in UpdatePreviewChart: a 3-hour view gives
            ' 03:00:00 and a 2-day view 48:00:00.
            MaskedTextBox1.Text = Format(Fix((dtpTimeFinal.Value - dtpTimeInicial.Value).TotalHours), "00") & ":" & Format((dtpTimeFinal.Value - dtpTimeInicial.Value).Minutes, "00") & ":" & Format((dtpTimeFinal.Value - dtpTimeInicial.Value).Seconds, "00")

            lblTimeInicial.Text = Format(dtpTimeInicial.Value, "HH:mm:ss")
            lblTimeFinal.Text = Format(dtpTimeFinal.Value, "HH:mm:ss")

            chartControl.Refresh()


        Catch ex As Exception

            MsgBox("Internal error!", MsgBoxStyle.Critical)

        End Try

    End Sub

    ''' <summary>
    ''' Rebuilds the X paging view when the user edits a picker. The view starts at the initial
    ''' moment and its length is the largest nonzero unit of the span, with smaller parts dropped,
    ''' while MaskedTextBox1 shows the full span. Example: 08:00 on day 1 to 10:30 on day 3 is 2
    ''' days 2 hours 30 minutes, so the view spans 2 days from 08:00 and the box shows 50:30:00.
    ''' </summary>
    Private Sub SubUpdateScalaTempoXFromDateTimePicker()

        Try

            ' Skipped while code is setting the pickers (fblnControlChart) or a scroll is in
            ' progress (fblnCameFromScroll), so only edits outside those paths rebuild the view
            ' here.
            If fblnControlChart Or fblnCameFromScroll Then
                Exit Sub
            End If

            Dim final As Date = New Date(Me.dtpDataFinal.Value.Year, Me.dtpDataFinal.Value.Month, Me.dtpDataFinal.Value.Day, Me.dtpTimeFinal.Value.Hour, Me.dtpTimeFinal.Value.Minute, Me.dtpTimeFinal.Value.Second)
            Dim inicial As Date = New Date(Me.dtpDataInicial.Value.Year, Me.dtpDataInicial.Value.Month, Me.dtpDataInicial.Value.Day, Me.dtpTimeInicial.Value.Hour, Me.dtpTimeInicial.Value.Minute, Me.dtpTimeInicial.Value.Second)

            Dim myTimeSpan As System.TimeSpan = final - inicial

            ' A negative span warns and keeps the old view; equal start and end does nothing. Both
            ' moments are whole seconds, so any span that passes is at least one second and the
            ' Seconds branch never builds a zero-length view.
            If myTimeSpan.TotalDays < 0 Then
                MsgBox("Data/hora final deve ser superior a data/hora inicial.", MsgBoxStyle.Exclamation)
                Exit Sub
            ElseIf myTimeSpan.TotalSeconds = 0 Then
                Exit Sub
            End If

            Dim dateTimePagingView As Nevron.Chart.NDateTimeAxisPagingView

            ' set a time scale
            If myTimeSpan.Days > 0 Then
                ' The unit count is the Days, Hours, Minutes or Seconds part of the span, picked
                ' by the first nonzero test; Fix leaves these integer parts unchanged.
                dateTimePagingView = New Nevron.Chart.NDateTimeAxisPagingView(inicial, New Nevron.NDateTimeSpan(Fix(myTimeSpan.Days), Nevron.NDateTimeUnit.Day))
                dateTimePagingView.Enabled = True
            ElseIf myTimeSpan.Hours > 0 Then
                dateTimePagingView = New Nevron.Chart.NDateTimeAxisPagingView(inicial, New Nevron.NDateTimeSpan(Fix(myTimeSpan.Hours), Nevron.NDateTimeUnit.Hour))
                dateTimePagingView.Enabled = True
            ElseIf myTimeSpan.Minutes > 0 Then
                dateTimePagingView = New Nevron.Chart.NDateTimeAxisPagingView(inicial, New Nevron.NDateTimeSpan(Fix(myTimeSpan.Minutes), Nevron.NDateTimeUnit.Minute))
                dateTimePagingView.Enabled = True
            Else
                ' Reached only for spans under one minute; the view is then as many seconds long
                ' as the span.
                dateTimePagingView = New Nevron.Chart.NDateTimeAxisPagingView(inicial, New Nevron.NDateTimeSpan(Fix(myTimeSpan.Seconds), Nevron.NDateTimeUnit.Second))
                dateTimePagingView.Enabled = True
            End If

            ' set the new paging view
            chartControl.Charts(0).Axis(Nevron.Chart.StandardAxis.PrimaryX).PagingView = dateTimePagingView
            chartControl.Charts(0).Axis(Nevron.Chart.StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = True
            If Not chartControl.Controller.Tools.OfType(Of Nevron.Chart.WinForm.NAxisScrollTool)().Any() Then chartControl.Controller.Tools.Add(New Nevron.Chart.WinForm.NAxisScrollTool)

            ' Unlike the view, this shows the whole span: 1 day 0 hours 0 minutes 45 seconds
            ' becomes 24:00:45.
            MaskedTextBox1.Text = Format(Fix((final - inicial).TotalHours), "00") & ":" & Format((final - inicial).Minutes, "00") & ":" & Format((final - inicial).Seconds, "00")

            lblTimeInicial.Text = Format(dtpTimeInicial.Value, "HH:mm:ss")
            lblTimeFinal.Text = Format(dtpTimeFinal.Value, "HH:mm:ss")

            Dim span As System.TimeSpan = final - inicial

            ' As in UpdatePreviewChart, the whole range is used here, so Days can be set;
            ' changing the option or counter rebuilds the view through SubUpdateScalaTempoX.
            If Math.Abs(span.Days) > 0 Then
                optDias.Checked = True
                ' Math.Min keeps Days within nUDDias.Maximum, since NumericUpDown throws when
                ' given a larger value.
                nUDDias.Value = Math.Min(span.Days, nUDDias.Maximum)
            ElseIf Math.Abs(span.Hours) > 0 Then
                optHoras.Checked = True
                nUDHoras.Value = span.Hours
            ElseIf Math.Abs(span.Minutes) > 0 Then
                optMinutos.Checked = True
                nUDMinutos.Value = span.Minutes
            End If

            chartControl.Refresh()

        Catch ex As Exception
            MsgBox("Internal error!", MsgBoxStyle.Critical)
        End Try

    End Sub
    ''' <summary>
    ''' Docks the red, green and blue axes in the FrontLeft zone of the chart and repaints; a
    ''' failure shows an error box.
    ''' </summary>
    Private Sub UpdateAxisAnchors()

        Try

            Dim lintEquipamento As Integer = 0
            Dim lstr_NomeEqui As String = ""

            Sub_GetIDandNomeEqui(lintEquipamento, lstr_NomeEqui)


            ' dock the red axis
            m_RedAxis.Anchor = New Nevron.Chart.NDockAxisAnchor(Nevron.Chart.AxisDockZone.FrontLeft, True)

            ' dock the green and blue axis at the same zone
            m_GreenAxis.Anchor = New Nevron.Chart.NDockAxisAnchor(Nevron.Chart.AxisDockZone.FrontLeft, True)

            m_BlueAxis.Anchor = New Nevron.Chart.NDockAxisAnchor(Nevron.Chart.AxisDockZone.FrontLeft, True)

            chartControl.Refresh()

        Catch ex As Exception
            MsgBox("Error internal!", MsgBoxStyle.Critical)
        End Try

    End Sub

    ''' <summary>
    ''' Shows or hides each series from its checkbox and rebuilds the legend by hand, so the legend
    ''' lists exactly the checked series in the order PesoBruto, PesoLiquido, Temperatura, with
    ''' rectangle marks in the series colours. Hiding a series also blanks its readout box. Ends
    ''' with a repaint.
    ''' </summary>
    Private Sub ShowSeriesChart()

        Try

            Dim lintEquipamento As Integer = 0
            Dim lstr_NomeEqui As String = ""

            Sub_GetIDandNomeEqui(lintEquipamento, lstr_NomeEqui)


            ' Legend 0 is the chart's legend; in Custom mode it lists the items added below.
            Dim legend As Nevron.Chart.NLegend = chartControl.Legends(0)

            legend.Visible = True
            legend.Mode = Nevron.Chart.LegendMode.Custom

            ' clear the legend's data
            legend.Data.Items.Clear()

            If chkPesoBruto.Checked Then

                NlineEntrada.Visible = True

                Dim item_entrada = New Nevron.Chart.NLegendItemCellData()
                item_entrada.Text = "PesoBruto"
                item_entrada.MarkShape = Nevron.Chart.LegendMarkShape.Rectangle
                item_entrada.MarkLineStyle.Width = New Nevron.GraphicsCore.NLength(3, Nevron.GraphicsCore.NGraphicsUnit.Pixel)
                item_entrada.MarkLineStyle.Color = Color.Red

                legend.Data.Items.Add(item_entrada)

            Else

                NlineEntrada.Visible = False
                txtEntrada.Text = String.Empty

            End If

            If chkPesoLiquido.Checked Then

                Dim row1_col1 = New Nevron.Chart.NLegendItemCellData()
                row1_col1.Text = "PesoLiquido"

                row1_col1.MarkShape = Nevron.Chart.LegendMarkShape.Rectangle
                row1_col1.MarkLineStyle.Width = New Nevron.GraphicsCore.NLength(3, Nevron.GraphicsCore.NGraphicsUnit.Pixel)
                row1_col1.MarkLineStyle.Color = Color.Green

                legend.Data.Items.Add(row1_col1)

                NlineSaida1.Visible = True

            Else

                NlineSaida1.Visible = False
                txtSaida1.Text = String.Empty

            End If

            If chkTemp.Checked Then

                Dim row2_col1 = New Nevron.Chart.NLegendItemCellData()
                row2_col1.Text = "Temperatura"
                row2_col1.MarkShape = Nevron.Chart.LegendMarkShape.Rectangle
                row2_col1.MarkLineStyle.Width = New Nevron.GraphicsCore.NLength(3, Nevron.GraphicsCore.NGraphicsUnit.Pixel)
                row2_col1.MarkLineStyle.Color = Color.Blue

                legend.Data.Items.Add(row2_col1)

                NlineTemperatura.Visible = True

            Else

                NlineTemperatura.Visible = False
                txtTemp.Text = String.Empty

            End If

            chartControl.Refresh()

        Catch ex As Exception
            MsgBox("Error internal!", MsgBoxStyle.Critical)
        End Try

    End Sub

    ''' <summary>
    ''' Sets an X paging view ending at the last row of the table, with the length from the checked
    ''' unit option and its counter, and copies that window into the pickers, labels and duration
    ''' box. Example: optMinutos with nUDMinutos = 30 and a last sample at 10:00 gives a view from
    ''' 09:30 to 10:00 and a box showing 00:30:00. Rows are taken as first and last as given; the
    ''' caller orders them by IndexTotal.
    ''' </summary>
    Private Sub UpdateAxis(Optional ByRef pDT_Inicial As DataTable = Nothing)

        ' Returns before any use of the table while Initialize has not yet set m_Chart.
        If m_Chart Is Nothing Then
            Return
        End If

        Try

            ' get the min and max times in the data
            Dim final As Date = CDate(pDT_Inicial.Rows(pDT_Inicial.Rows.Count - 1)("Date_Time"))
            ' An empty table fails on Rows(Count - 1) and ends in the IndexOutOfRangeException
            ' handler; a call without a table, using the default Nothing, ends in the general
            ' handler. Both only print to Debug.
            Dim inicial As Date = CDate(pDT_Inicial.Rows(0)("Date_Time"))
            Dim myTimeSpan As System.TimeSpan = final - inicial

            Dim span As System.TimeSpan
            Dim dateTimePagingView As Nevron.Chart.NDateTimeAxisPagingView
            ' set a time scale
            If optMinutos.Checked Then
                ' Same unit choice as SubUpdateScalaTempoX, but the end is the last sample instead
                ' of the picked final moment.
                span = New System.TimeSpan(0, CInt(Me.nUDMinutos.Value), 0)
                dateTimePagingView = New Nevron.Chart.NDateTimeAxisPagingView(final - span, New Nevron.NDateTimeSpan(CInt(Fix(nUDMinutos.Value)), Nevron.NDateTimeUnit.Minute))
            ElseIf optHoras.Checked Then
                span = New System.TimeSpan(CInt(Me.nUDHoras.Value), 0, 0)
                dateTimePagingView = New Nevron.Chart.NDateTimeAxisPagingView(final - span, New Nevron.NDateTimeSpan(CInt(Fix(nUDHoras.Value)), Nevron.NDateTimeUnit.Hour))
            Else
                span = New System.TimeSpan(CInt(Me.nUDDias.Value), 0, 0, 0, 0)
                dateTimePagingView = New Nevron.Chart.NDateTimeAxisPagingView(final - span, New Nevron.NDateTimeSpan(CInt(Fix(nUDDias.Value)), Nevron.NDateTimeUnit.Day))
            End If

            ' Enabled is set once after the branch, for whichever view was built.
            dateTimePagingView.Enabled = True

            ' set the new paging view
            m_Chart.Axis(Nevron.Chart.StandardAxis.PrimaryX).PagingView = dateTimePagingView
            m_Chart.Axis(Nevron.Chart.StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = True
            If Not chartControl.Controller.Tools.OfType(Of Nevron.Chart.WinForm.NAxisScrollTool)().Any() Then chartControl.Controller.Tools.Add(New Nevron.Chart.WinForm.NAxisScrollTool)

            ' Raised while the pickers are written so their handlers skip
            ' SubUpdateScalaTempoXFromDateTimePicker and the view just set is kept.
            fblnControlChart = True

            lblTimeInicial.Text = Format(final - span, "HH:mm:ss")
            dtpTimeInicial.Value = final - span
            dtpDataInicial.Value = final - span

            ' This local hides the form field of the same name, so the field keeps its earlier
            ' value.
            Dim dtDataInicial As Date = final - span

            lblTimeFinal.Text = Format(final, "HH:mm:ss")
            dtpTimeFinal.Value = final
            dtpDataFinal.Value = final

            MaskedTextBox1.Text = Format(Fix((final - dtDataInicial).TotalHours), "00") & ":" & Format((final - dtDataInicial).Minutes, "00") & ":" & Format((final - dtDataInicial).Seconds, "00")

            fblnControlChart = False
            chartControl.Refresh()

        Catch ex As System.IndexOutOfRangeException
            Debug.Print(ex.Message)
        Catch ex As Exception
            Debug.Print(ex.Message)
        End Try


    End Sub

    ''' <summary>
    ''' Appends one sample row to the equipment's _grafico table and refreshes the display. With
    ''' pblnErrorLeitura True all three values are stored as zero; otherwise each is read from the
    ''' equipment's _Modbus configuration in Trab.mdb and also shown in its readout box when its
    ''' checkbox is ticked. Returns True on success; on any error it closes what is open and returns
    ''' False, the default, skipping the redraw and the form-show chain.
    ''' </summary>
    Public Function FunblnUpdateChartWCC201(ByVal pblnErrorLeitura As Boolean) As Boolean

        On Error GoTo ErrHandler

        Dim lintMaxPoint As Integer = 0
        Dim rs As DAO.Recordset
        Dim db As DAO.Database
        Dim strSQL As String = ""
        Dim lintEquipamento As Integer = 0
        Dim lstr_NomeEqui As String = ""
        Dim lintSequencia As Integer = 0

        Dim lsngGrafPesoBruto As Single = 0

        Sub_GetIDandNomeEqui(lintEquipamento, lstr_NomeEqui)
        Dim lintIndexTotal As Integer = 0
        ' The DAO database and recordset are closed before the redraw, which reads the same file
        ' again through OleDb.
        db = DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)

        ' Rows are ordered by IndexTotal so MoveLast lands on the newest sample, whose counters
        ' seed the new row.
        strSQL = "SELECT * FROM [" & lstr_NomeEqui & "_grafico] ORDER BY IndexTotal ASC;"
        rs = db.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        ' Index and IndexTotal continue from the last row plus one, in the same Sequencia; an
        ' empty table starts all three counters at 1.
        If Not rs.EOF Then
            rs.MoveLast()
            lintIndexTotal = rs.Fields("IndexTotal").Value
            lintMaxPoint = rs.Fields("Index").Value
            lintSequencia = rs.Fields("Sequencia").Value
            lintMaxPoint += 1
            lintIndexTotal += 1
        Else
            lintIndexTotal = 1
            lintMaxPoint = 1
            lintSequencia = 1
        End If

        ' Index rolls over at 32768: a last Index of 32767 gives 32768 here, so the new row opens
        ' Sequencia + 1 with Index 1, while IndexTotal keeps counting.
        If lintMaxPoint = 32768 Then
            lintSequencia += 1
            lintMaxPoint = 1
        End If

        ' AddNew starts the new row; nothing is stored until Update below.
        rs.AddNew()

        rs.Fields("Sequencia").Value = lintSequencia
        rs.Fields("Index").Value = lintMaxPoint
        rs.Fields("Varredura").Value = 1
        rs.Fields("Tipo_Grafico").Value = 1
        rs.Fields("IndexTotal").Value = lintIndexTotal

        ' A failed read still appends a row, with zeros, so the time axis keeps a point for this
        ' call.
        If pblnErrorLeitura = True Then

            rs.Fields("PesoBruto").Value = 0
            rs.Fields("PesoLiquido").Value = 0
            rs.Fields("Temperatura").Value = 0

        Else

            strSQL = "SELECT * FROM [" & lstr_NomeEqui & "_Modbus] WHERE Mnemonico = 'PBRU' ;"
            ' lsngGrafPesoBruto is reused for all three reads; each value is written to the row
            ' before the next read replaces it.
            lsngGrafPesoBruto = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            rs.Fields("PesoBruto").Value = lsngGrafPesoBruto
            If chkPesoBruto.Checked Then
                txtEntrada.Text = lsngGrafPesoBruto
            Else
                txtEntrada.Text = String.Empty
            End If


            strSQL = "SELECT * FROM [" & lstr_NomeEqui & "_Modbus] WHERE Mnemonico = 'PLIQU' ;"
            lsngGrafPesoBruto = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            rs.Fields("PesoLiquido").Value = lsngGrafPesoBruto
            If chkPesoLiquido.Checked Then
                txtSaida1.Text = lsngGrafPesoBruto
            Else
                txtSaida1.Text = String.Empty
            End If

            strSQL = "SELECT * FROM [" & lstr_NomeEqui & "_Modbus] WHERE Mnemonico = 'TAMB' ;"
            lsngGrafPesoBruto = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            rs.Fields("Temperatura").Value = lsngGrafPesoBruto
            If chkTemp.Checked Then
                txtTemp.Text = lsngGrafPesoBruto
            Else
                txtTemp.Text = String.Empty
            End If

        End If

        Dim ldtAgora As Date = Date.Now
        rs.Fields("Date_Time").Value = ldtAgora
        ' ScrollBar_ValueChanged compares against this text column, so it must keep the same
        ' ToString format used there. Both columns take the same Date.Now reading.
        rs.Fields("date_Time_Text").Value = ldtAgora.ToString

        rs.Fields("Tipo_Equip").Value = lintEquipamento

        rs.Update()

        rs.Close()
        db.Close()

        ' In scroll-bar mode only the scroll bar is shown and the plotted data is left as is; in
        ' other modes the sequence just written is reloaded and redrawn, so the chart follows the
        ' newest sample.
        If InteractivityToolComboBox.SelectedIndex = 3 Then

            m_Chart.Axis(Nevron.Chart.StandardAxis.PrimaryX).ScrollBar.Visible = True

            chartControl.Refresh()

        Else

            ' lintSequencia is the sequence the new row was written to, including after a
            ' rollover.
            m_Chart.Axis(Nevron.Chart.StandardAxis.PrimaryX).ScrollBar.Visible = False
            SubUpdateWCC201Chart(lintSequencia)

        End If

        ' Only the first raised flag in this chain is handled per call: it is cleared and
        ' frmMain.tmrFormShow is started with that flag's Interval value, while any other raised
        ' flags wait for later calls.
        If gblnShowFormGrafico Then

            gblnShowFormGrafico = False

            frmMain.tmrFormShow.Interval = 1
            frmMain.tmrFormShow.Enabled = True

        ElseIf gblnShowFormMonitoracao Then

            gblnShowFormMonitoracao = False

            frmMain.tmrFormShow.Interval = 2
            frmMain.tmrFormShow.Enabled = True

        ElseIf gblnShowfrmConfigWUI211 Then


            gblnShowfrmConfigWUI211 = False

            frmMain.tmrFormShow.Interval = 3
            frmMain.tmrFormShow.Enabled = True

        ElseIf gblnShowfrmTestComm Then


            gblnShowfrmTestComm = False

            frmMain.tmrFormShow.Interval = 4
            frmMain.tmrFormShow.Enabled = True

        ElseIf gblnShowfrmMonitoraAlarme Then


            gblnShowfrmMonitoraAlarme = False

            frmMain.tmrFormShow.Interval = 5
            frmMain.tmrFormShow.Enabled = True

        ElseIf gblnShowfrmWMP511 Then


            gblnShowfrmWMP511 = False

            frmMain.tmrFormShow.Interval = 6
            frmMain.tmrFormShow.Enabled = True

        ElseIf gblnShowfrmConfigWUC711 Then


            gblnShowfrmConfigWUC711 = False

            frmMain.tmrFormShow.Interval = 7
            frmMain.tmrFormShow.Enabled = True

        ElseIf gblnShowfrmWUC711_Dwl_Up Then


            gblnShowfrmWUC711_Dwl_Up = False

            frmMain.tmrFormShow.Interval = 8
            frmMain.tmrFormShow.Enabled = True

        ElseIf gblnShowfrmMonitoraAlarmeWUI101 Then


            gblnShowfrmMonitoraAlarmeWUI101 = False

            frmMain.tmrFormShow.Interval = 10
            frmMain.tmrFormShow.Enabled = True

        ElseIf gblnShowfrmConfigWUI101 Then


            gblnShowfrmConfigWUI101 = False

            frmMain.tmrFormShow.Interval = 11
            frmMain.tmrFormShow.Enabled = True

        ElseIf gblnShowfrmConfigWUC401 Then


            gblnShowfrmConfigWUC401 = False

            frmMain.tmrFormShow.Interval = 12
            frmMain.tmrFormShow.Enabled = True

        ElseIf gblnShowfrmConfigI200 Then

            gblnShowfrmConfigI200 = False

            frmMain.tmrFormShow.Interval = 17
            frmMain.tmrFormShow.Enabled = True

        End If

        ' Reached only when every step above succeeded.
        FunblnUpdateChartWCC201 = True

Retorno:
        Exit Function

ErrHandler:
        Debug.Print(Err.Description)

        ' Resume Fechar leaves error mode and jumps to the cleanup, where On Error Resume Next
        ' lets Close pass on objects that were never opened.
        Resume Fechar

Fechar:
        On Error Resume Next
        rs.Close()
        db.Close()
        GoTo Retorno

    End Function

    Private Sub frmWCC201_Chart_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        frmMain.sub_AjustaMenuToolBar(frmMain.mnuGrafico, Nothing, True, False, frmMain._tbToolBar_Grafico, Nothing, True, False)
        ' Clearing the trend file path makes cmdIniciar_Click ask for a history file again.
        gstructDadosTrend.strPathFileHistoricoTrend = String.Empty

        ' frmHistorico is closed along with this form when it is open.
        If MGE_CheckIsFormOpened("frmHistorico") Then
            frmHistorico.Close()
        End If

    End Sub

    ''' <summary>
    ''' Loads all rows of one sequence, ordered by IndexTotal, and redraws the chart from them: the
    ''' three series, fresh Y scales, an X date/time scale, the axis bindings, then the paging view
    ''' through UpdateAxis, visibility and legend through ShowSeriesChart and scale display through
    ''' ShowScale. ShowScale runs last, so its choice about attaching PesoLiquido and Temperatura to
    ''' PrimaryY wins over the bindings set just before it.
    ''' </summary>
    Public Sub SubUpdateWCC201Chart(ByVal pintSequence As Integer)

        Try

            Dim lintEquipamento As Integer = 0
            Dim lstr_NomeEqui As String = ""

            Sub_GetIDandNomeEqui(lintEquipamento, lstr_NomeEqui)


            Dim DTConn As New System.Data.OleDb.OleDbConnection
            Dim DTCmd As New System.Data.OleDb.OleDbCommand
            Dim DTDA As New System.Data.OleDb.OleDbDataAdapter

            ' Jet OLE DB reads the same history file that the DAO code writes.
            DTConn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstructDadosTrend.strPathFileHistoricoTrend
            DTCmd.Connection = DTConn

            ' OleDb parameters are positional, so the single ? takes the one parameter added below
            ' whatever its name.
            DTCmd.CommandText = "Select * From [" & lstr_NomeEqui & "_Grafico] WHERE Sequencia = ? ORDER BY IndexTotal ASC ;"
            DTCmd.Parameters.AddWithValue("@Sequencia", pintSequence)
            DTDA.SelectCommand = DTCmd
            Dim DTDtSet As New DataTable
            ' Fill opens and closes the connection itself.
            DTDA.Fill(DTDtSet)


            ' Each series is cleared and refilled, and all three take X from the Date_Time column,
            ' so their points line up by row.
            NlineEntrada.Values.Clear()
            NlineEntrada.Values.FillFromDataTable(DTDtSet, "PesoBruto")
            NlineEntrada.XValues.Clear()
            NlineEntrada.XValues.FillFromDataTable(DTDtSet, "Date_Time")

            NlineSaida1.Values.Clear()
            NlineSaida1.Values.FillFromDataTable(DTDtSet, "PesoLiquido")
            NlineSaida1.XValues.Clear()
            NlineSaida1.XValues.FillFromDataTable(DTDtSet, "Date_Time")

            NlineTemperatura.Values.Clear()
            NlineTemperatura.Values.FillFromDataTable(DTDtSet, "Temperatura")
            NlineTemperatura.XValues.Clear()
            NlineTemperatura.XValues.FillFromDataTable(DTDtSet, "Date_Time")

            ' AjusteScalaEixos installs new Y configurators with a two-decimal label format before
            ' the X configurator is replaced.
            AjusteScalaEixos()

            '******* Ajuste da Escala do Eixo X **********
            Dim dateTimeScaleConfigurator As New Nevron.Chart.NDateTimeScaleConfigurator()
            dateTimeScaleConfigurator.EnableUnitSensitiveFormatting = False
            ' With unit-sensitive formatting off, every X label uses the fixed day/month/year
            ' hours:minutes:seconds pattern, drawn at 45 degrees below.
            dateTimeScaleConfigurator.LabelValueFormatter = New Nevron.Dom.NDateTimeValueFormatter("dd/MM/yy HH:mm:ss")

            With dateTimeScaleConfigurator

                .LabelStyle.Angle = New Nevron.Chart.NScaleLabelAngle(Nevron.Chart.ScaleLabelAngleMode.View, 45)
                .LabelStyle.TextStyle.FontStyle = New Nevron.GraphicsCore.NFontStyle("Arial", 8, FontStyle.Bold)
                ' With tick rounding off, the X range ends at the first and last sample rather
                ' than widening to the nearest tick.
                .RoundToTickMax = False
                .RoundToTickMin = False

            End With

            m_Chart.Axis(Nevron.Chart.StandardAxis.PrimaryX).ScaleConfigurator = dateTimeScaleConfigurator

            ' Markers and data labels that CreateLineSeries enabled are turned off for loaded
            ' data.
            MostrarMarcador_Valor(NlineEntrada, False, False)
            ' PesoBruto is drawn on the red PrimaryY axis, PesoLiquido on the green SecondaryY
            ' axis and Temperatura on the blue custom axis.
            NlineEntrada.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)

            MostrarMarcador_Valor(NlineSaida1, False, False)
            NlineSaida1.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, False)
            NlineSaida1.DisplayOnAxis(Nevron.Chart.StandardAxis.SecondaryY, True)

            MostrarMarcador_Valor(NlineTemperatura, False, False)
            NlineTemperatura.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, False)
            NlineTemperatura.DisplayOnAxis(Nevron.Chart.StandardAxis.SecondaryY, False)
            ' The blue axis is addressed by its AxisId because it is a custom axis rather than a
            ' standard one.
            NlineTemperatura.DisplayOnAxis(m_BlueAxis.AxisId, True)


            UpdateAxis(DTDtSet)
            ShowSeriesChart()
            ' ShowScale reads the checkbox, so every reload honours the current scale choice.
            ShowScale(chkShowScale.Checked)

            chartControl.Refresh()

            DTConn.Dispose()
            DTCmd.Dispose()
            DTDA.Dispose()
            DTDtSet.Dispose()

        Catch ex As Exception

            MsgBox("Error internal!", MsgBoxStyle.Critical)

        End Try

    End Sub

    ''' <summary>
    ''' With pblnShow True the green and blue axes are shown and PesoLiquido and Temperatura are
    ''' drawn only against their own axes; with False those axes are hidden and both series are also
    ''' attached to PrimaryY, so all three share the red scale. The call does not repaint; callers
    ''' refresh afterwards.
    ''' </summary>
    Public Sub ShowScale(ByVal pblnShow As Boolean)

        Try

            Dim lintEquipamento As Integer = 0
            Dim lstr_NomeEqui As String = ""

            Sub_GetIDandNomeEqui(lintEquipamento, lstr_NomeEqui)

            ' m_GreenAxis is the chart's SecondaryY, so hiding it hides PesoLiquido's own scale.
            m_GreenAxis.Visible = pblnShow
            m_BlueAxis.Visible = pblnShow

            If pblnShow Then

                NlineSaida1.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, False)
                NlineTemperatura.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, False)

            Else

                NlineSaida1.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)
                NlineTemperatura.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)

            End If


        Catch ex As Exception
            MsgBox("Error internal!", MsgBoxStyle.Critical)
        End Try

    End Sub

    ''' <summary>
    ''' Loads the stored sequence named in gstructDadosTrend.sintHistoricoSequencia and shows the
    ''' whole run: series, scales, axis bindings, a paging view from the first sample whose length
    ''' is the largest nonzero unit of the run, the pickers and labels, the legend, the
    ''' text-timestamp column check, and the extremes used by ResetAxesButton_Click.
    ''' fblnControlChart is True for most of the work so picker writes do not rebuild the view; both
    ''' Catch blocks clear it again.
    ''' </summary>
    Public Sub SubHistoricoWCC201Chart()

        Try

            Dim lintEquipamento As Integer = 0
            Dim lstr_NomeEqui As String = ""

            Sub_GetIDandNomeEqui(lintEquipamento, lstr_NomeEqui)

            fblnControlChart = True


            Dim DTConn As New System.Data.OleDb.OleDbConnection
            Dim DTCmd As New System.Data.OleDb.OleDbCommand
            Dim DTDA As New System.Data.OleDb.OleDbDataAdapter

            DTConn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstructDadosTrend.strPathFileHistoricoTrend
            DTCmd.Connection = DTConn

            DTCmd.CommandText = "Select * From [" & lstr_NomeEqui & "_Grafico]  Where Sequencia = ? ORDER BY IndexTotal ASC  ;"
            ' Same query shape as SubUpdateWCC201Chart, but the sequence comes from
            ' gstructDadosTrend rather than a parameter.
            DTCmd.Parameters.AddWithValue("@Sequencia", gstructDadosTrend.sintHistoricoSequencia)
            DTDA.SelectCommand = DTCmd
            Dim DTDtSet As New DataTable
            DTDA.Fill(DTDtSet)

            NlineEntrada.Values.Clear()
            NlineEntrada.Values.FillFromDataTable(DTDtSet, "PesoBruto")
            NlineEntrada.XValues.Clear()
            NlineEntrada.XValues.FillFromDataTable(DTDtSet, "Date_Time")

            NlineSaida1.Values.Clear()
            NlineSaida1.Values.FillFromDataTable(DTDtSet, "PesoLiquido")
            NlineSaida1.XValues.Clear()
            NlineSaida1.XValues.FillFromDataTable(DTDtSet, "Date_Time")

            NlineTemperatura.Values.Clear()
            NlineTemperatura.Values.FillFromDataTable(DTDtSet, "Temperatura")
            NlineTemperatura.XValues.Clear()
            NlineTemperatura.XValues.FillFromDataTable(DTDtSet, "Date_Time")


            AjusteScalaEixos()

            '******* Ajuste da Escala do Eixo X **********
            Dim dateTimeScaleConfigurator As New Nevron.Chart.NDateTimeScaleConfigurator()
            ' X labels use the same fixed pattern, angle and font as SubUpdateWCC201Chart; the
            ' tick rounding settings are not changed here.
            dateTimeScaleConfigurator.EnableUnitSensitiveFormatting = False
            dateTimeScaleConfigurator.LabelValueFormatter = New Nevron.Dom.NDateTimeValueFormatter("dd/MM/yy HH:mm:ss")
            With dateTimeScaleConfigurator

                .LabelStyle.Angle = New Nevron.Chart.NScaleLabelAngle(Nevron.Chart.ScaleLabelAngleMode.View, 45)
                .LabelStyle.TextStyle.FontStyle = New Nevron.GraphicsCore.NFontStyle("Arial", 8, FontStyle.Bold)
            End With

            m_Chart.Axis(Nevron.Chart.StandardAxis.PrimaryX).ScaleConfigurator = dateTimeScaleConfigurator


            MostrarMarcador_Valor(NlineEntrada, False, False)
            NlineEntrada.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)

            MostrarMarcador_Valor(NlineSaida1, False, False)
            NlineSaida1.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, False)
            NlineSaida1.DisplayOnAxis(Nevron.Chart.StandardAxis.SecondaryY, True)

            MostrarMarcador_Valor(NlineTemperatura, False, False)
            NlineTemperatura.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, False)
            NlineTemperatura.DisplayOnAxis(Nevron.Chart.StandardAxis.SecondaryY, False)
            NlineTemperatura.DisplayOnAxis(m_BlueAxis.AxisId, True)

            ' get the min and max times in the data
            If m_Chart Is Nothing Then
                Return
            End If

            ' Rows come ordered by IndexTotal, so the first and last rows bound the run; an empty
            ' sequence fails here and ends in the IndexOutOfRangeException handler.
            Dim final As Date = CDate(DTDtSet.Rows(DTDtSet.Rows.Count - 1)("Date_Time"))
            Dim inicial As Date = CDate(DTDtSet.Rows(0)("Date_Time"))
            Dim myTimeSpan As System.TimeSpan = final - inicial


            Dim span As System.TimeSpan
            Dim dateTimePagingView As Nevron.Chart.NDateTimeAxisPagingView

            ' set a time scale
            If myTimeSpan.Days > 0 Then
                span = New System.TimeSpan(0, myTimeSpan.Days, 0)
                ' A run of at least one day gets a view as many whole days long as the run,
                ' starting at the first sample; the remainder is reached by scrolling.
                dateTimePagingView = New Nevron.Chart.NDateTimeAxisPagingView(inicial, New Nevron.NDateTimeSpan(Fix(myTimeSpan.Days), Nevron.NDateTimeUnit.Day))
                ' SmallChange is a twentieth of the view in the next smaller unit, by integer
                ' division: 3 days gives 72 \ 20 = 3 hours, 5 hours gives 300 \ 20 = 15 minutes,
                ' and 7 minutes gives 420 \ 20 = 21 seconds.
                dateTimePagingView.SmallChange = New Nevron.NDateTimeSpan((myTimeSpan.Days * 24) \ 20, Nevron.NDateTimeUnit.Hour)
                dateTimePagingView.Enabled = True
                dateTimePagingView.AutoSmallChange = True
            ElseIf myTimeSpan.Hours > 0 Then
                span = New System.TimeSpan(0, myTimeSpan.Hours, 0)
                dateTimePagingView = New Nevron.Chart.NDateTimeAxisPagingView(inicial, New Nevron.NDateTimeSpan(Fix(myTimeSpan.Hours), Nevron.NDateTimeUnit.Hour))
                dateTimePagingView.SmallChange = New Nevron.NDateTimeSpan((myTimeSpan.Hours * 60) \ 20, Nevron.NDateTimeUnit.Minute)
                dateTimePagingView.Enabled = True
                dateTimePagingView.AutoSmallChange = True
            ElseIf myTimeSpan.Minutes > 0 Then
                span = New System.TimeSpan(0, myTimeSpan.Minutes, 0)
                dateTimePagingView = New Nevron.Chart.NDateTimeAxisPagingView(inicial, New Nevron.NDateTimeSpan(Fix(myTimeSpan.Minutes), Nevron.NDateTimeUnit.Minute))
                dateTimePagingView.SmallChange = New Nevron.NDateTimeSpan((myTimeSpan.Minutes * 60) \ 20, Nevron.NDateTimeUnit.Second)
                dateTimePagingView.Enabled = True
                dateTimePagingView.AutoSmallChange = True
            End If

            ' set the new paging view
            m_Chart.Axis(Nevron.Chart.StandardAxis.PrimaryX).PagingView = dateTimePagingView
            ' Unlike the live reload, this load shows the scroll bar whatever tool is selected.
            m_Chart.Axis(Nevron.Chart.StandardAxis.PrimaryX).ScrollBar.Visible = True
            m_Chart.Axis(Nevron.Chart.StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = True
            If Not chartControl.Controller.Tools.OfType(Of Nevron.Chart.WinForm.NAxisScrollTool)().Any() Then chartControl.Controller.Tools.Add(New Nevron.Chart.WinForm.NAxisScrollTool)

            Dim dtDataInicial As Date


            ' Pickers are written while fblnControlChart is still True, so their handlers do not
            ' rebuild the view just set.
            lblTimeInicial.Text = Format(inicial, "HH:mm:ss")
            dtpTimeInicial.Value = inicial
            dtpDataInicial.Value = inicial

            ' This equals inicial, so the duration box shows the run length, whole days counted
            ' as hours.
            dtDataInicial = final - myTimeSpan

            lblTimeFinal.Text = Format(final, "HH:mm:ss")
            dtpTimeFinal.Value = final
            dtpDataFinal.Value = final

            MaskedTextBox1.Text = Format(Fix((final - dtDataInicial).TotalHours), "00") & ":" & Format((final - dtDataInicial).Minutes, "00") & ":" & Format((final - dtDataInicial).Seconds, "00")

            ' The legend and visibility follow the checkboxes; this load does not call ShowScale.
            ShowSeriesChart()

            chartControl.Refresh()

            DTConn.Dispose()
            DTCmd.Dispose()
            DTDA.Dispose()
            DTDtSet.Dispose()

            ' The flag is cleared before the column check and the extremes, which write no
            ' pickers.
            fblnControlChart = False

            ' Adds and fills the Date_Time_Text column in history files that lack it, so scroll
            ' lookups by text timestamp have a column to match against.
            Sub_CheckFieldDate_Time_Text()

            ' FindMaxValue and FindMinValue return positions, so Values.Item fetches the extreme
            ' values themselves.
            fdbdMaxValueEntrada = NlineEntrada.Values.Item(NlineEntrada.Values.FindMaxValue)
            fdbdMinValueEntrada = NlineEntrada.Values.Item(NlineEntrada.Values.FindMinValue)

            fdbdMaxValueSaida1 = NlineSaida1.Values.Item(NlineSaida1.Values.FindMaxValue)
            fdbdMinValueSaida1 = NlineSaida1.Values.Item(NlineSaida1.Values.FindMinValue)

            fdbdMaxValueTAMB = NlineTemperatura.Values.Item(NlineTemperatura.Values.FindMaxValue)
            fdbdMinValueTAMB = NlineTemperatura.Values.Item(NlineTemperatura.Values.FindMinValue)

            Dim lintTemp As Integer = 0
            lintTemp = 5
            ' New Integer(5) has six slots, 0 to 5, one per extreme. CInt rounds to the nearest
            ' integer with halves going to the even neighbour: 12.5 becomes 12 and 13.5 becomes
            ' 14.
            Dim arrExtremos As Array = New Integer(lintTemp) {}

            arrExtremos.SetValue(CInt(fdbdMaxValueEntrada), 0)
            arrExtremos.SetValue(CInt(fdbdMaxValueSaida1), 1)
            arrExtremos.SetValue(CInt(fdbdMaxValueTAMB), 2)
            arrExtremos.SetValue(CInt(fdbdMinValueTAMB), 3)
            arrExtremos.SetValue(CInt(fdbdMinValueEntrada), 4)
            arrExtremos.SetValue(CInt(fdbdMinValueSaida1), 5)

            ' After the ascending sort, slot 0 holds the smallest and slot lintTemp, 5, the
            ' largest of all six: {40, 12, 25, 18, 3, 7} sorts to {3, 7, 12, 18, 25, 40}, giving 3
            ' and 40.
            ordenacaoPorInsercao(arrExtremos)

            fdblValorMax = arrExtremos(lintTemp)
            fdblValorMin = arrExtremos(0)

        Catch exIndex As System.IndexOutOfRangeException
            ' An empty sequence ends here after the series were refilled with no points; only the
            ' flag is reset and no message is shown.
            Debug.Print(exIndex.Message)
            fblnControlChart = False
        Catch ex As Exception
            Debug.Print(ex.Message)
            fblnControlChart = False
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)

        End Try


    End Sub

    ''' <summary>
    ''' Sorts the array in place in ascending integer order by insertion: each element from position
    ''' 1 on becomes the key, and larger elements to its left shift one place right until its slot
    ''' is found. Example: {5, 2, 9, 1} becomes {2, 5, 9, 1}, stays so for 9, then becomes {1, 2, 5,
    ''' 9}. Arrays of zero or one element are left unchanged, and elements are converted with CInt.
    ''' </summary>
    Private Sub ordenacaoPorInsercao(ByRef arr As Array)

        Dim chave As Integer = 0
        Dim i As Integer = 0
        Dim j As Integer = 0

        For i = 1 To arr.Length - 1
            chave = CInt(arr.GetValue(i))
            j = i - 1
            ' AndAlso stops the comparison once j reaches -1, so GetValue is never called with a
            ' negative index.
            While ((j > -1) AndAlso (CInt(arr.GetValue(j)) > chave))
                arr.SetValue(arr.GetValue(j), j + 1)
                j = j - 1
            End While
            ' The key goes into the gap left by the shifting, just after the last element not
            ' larger than it, so equal values keep their order.
            arr.SetValue(chave, j + 1)
        Next


    End Sub

    ''' <summary>
    ''' Replaces the red, green and blue Y scale configurators with new ones in the same colours as
    ''' Initialize, adding the numeric label format '#0.##': at most two decimals and at least one
    ''' integer digit, so 3.14159 shows 3.14, 0.5 shows 0.5 and 7 shows 7. Called before each data
    ''' load redraws the chart.
    ''' </summary>
    Private Sub AjusteScalaEixos()

        Dim lintEquipamento As Integer = 0
        Dim lstr_NomeEqui As String = ""

        Sub_GetIDandNomeEqui(lintEquipamento, lstr_NomeEqui)

        ' Ajusta Eixo Y1
        ' set the red axis scale configurator
        Dim linearScaleConfigurator = New Nevron.Chart.NLinearScaleConfigurator()
        m_RedAxis.ScaleConfigurator = linearScaleConfigurator
        linearScaleConfigurator.RulerStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.Red)
        linearScaleConfigurator.RulerStyle.BorderStyle.Color = Color.Red
        linearScaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.Red
        linearScaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.Red
        linearScaleConfigurator.MajorGridStyle.ShowAtWalls = New Nevron.Chart.ChartWallType() {Nevron.Chart.ChartWallType.Back, Nevron.Chart.ChartWallType.Floor}
        linearScaleConfigurator.LabelStyle.TextStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.Red)
        ' quando o formato é setado, automaticamente seleciona o LabelValueFormatable = Custom
        ' isso fica ruim para o demais dados, e Circuit Selector Valor
        linearScaleConfigurator.LabelValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")

        ' Ajusta Eixo Y2
        ' set the green axis scale configurator
        linearScaleConfigurator = New Nevron.Chart.NLinearScaleConfigurator()
        m_GreenAxis.ScaleConfigurator = linearScaleConfigurator
        linearScaleConfigurator.RulerStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.Green)
        linearScaleConfigurator.RulerStyle.BorderStyle.Color = Color.Green
        linearScaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.Green
        linearScaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.Green
        linearScaleConfigurator.LabelStyle.TextStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.Green)
        ' quando o formato é setado, automaticamente seleciona o LabelValueFormatable = Custom
        ' isso fica ruim para o demais dados, e Circuit Selector Valor
        linearScaleConfigurator.LabelValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")

        ' set the blue axis scale configurator
        linearScaleConfigurator = New Nevron.Chart.NLinearScaleConfigurator()
        m_BlueAxis.ScaleConfigurator = linearScaleConfigurator
        linearScaleConfigurator.RulerStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.Blue)
        linearScaleConfigurator.RulerStyle.BorderStyle.Color = Color.Blue
        linearScaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.Blue
        linearScaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.Blue
        linearScaleConfigurator.LabelStyle.TextStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.Blue)
        ' quando o formato é setado, automaticamente seleciona o LabelValueFormatable = Custom
        ' isso fica ruim para o demais dados, e Circuit Selector Valor
        linearScaleConfigurator.LabelValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")

    End Sub

    ''' <summary>
    ''' When m_DateTimeScale has been assigned, limits its automatic date/time units to seconds,
    ''' minutes, hours and days, turns on unit-sensitive label formatting and repaints the chart;
    ''' without a configurator it returns at once.
    ''' </summary>
    Private Sub UpdateDateTimeScale()
        If m_DateTimeScale Is Nothing Then
            Return
        End If

        Dim items As New System.Collections.ArrayList(New Nevron.NDateTimeUnit() {Nevron.NDateTimeUnit.Second, Nevron.NDateTimeUnit.Minute, Nevron.NDateTimeUnit.Hour, Nevron.NDateTimeUnit.Day})

        ' timeScales has one slot per listed unit, four here, filled in the same order.
        Dim timeScales(items.Count - 1) As Nevron.NDateTimeUnit
        Dim i As Integer
        For i = 0 To timeScales.Length - 1
            Try
                ' DirectCast unboxes each ArrayList item back to its NDateTimeUnit value; the
                ' surrounding Try ignores an item that cannot be cast.
                timeScales(i) = DirectCast(items(i), Nevron.NDateTimeUnit)
            Catch ex As Exception
            End Try
        Next i

        ' set time scales
        m_DateTimeScale.EnableUnitSensitiveFormatting = True
        m_DateTimeScale.AutoDateTimeUnits = timeScales
        ' refresh the chart
        m_Chart.Refresh()
    End Sub

    ''' <summary>
    ''' Adds a line series to m_Chart with X values in use, the line and markers in darkColor, and
    ''' data labels in '&lt;value&gt; &lt;label&gt;' form, and returns it. Markers and labels start
    ''' visible; MostrarMarcador_Valor hides them when data is loaded. m_Chart must already be set.
    ''' </summary>
    Private Function CreateLineSeries(ByVal lightColor As Color, ByVal darkColor As Color) As Nevron.Chart.NLineSeries
        ' add a line series
        Dim series As Nevron.Chart.NLineSeries = m_Chart.Series.Add(Nevron.Chart.SeriesType.Line)

        ' use XY values
        series.UseXValues = True

        ' set the line color
        series.BorderStyle.Color = darkColor

        ' set the data label format
        series.DataLabelStyle.Format = "<value> <label>"
        series.DataLabelStyle.TextStyle.BackplaneStyle.Visible = False
        series.DataLabelStyle.ArrowStrokeStyle.Width = New Nevron.GraphicsCore.NLength(0, Nevron.GraphicsCore.NGraphicsUnit.Pixel)
        series.DataLabelStyle.ArrowLength = New Nevron.GraphicsCore.NLength(2.5, Nevron.GraphicsCore.NRelativeUnit.ParentPercentage)
        series.DataLabelStyle.TextStyle.FontStyle = New Nevron.GraphicsCore.NFontStyle("Arial", 8)
        series.DataLabelStyle.Visible = True

        ' series must inflate margins if the labels are inside
        series.InflateMargins = True

        ' set the marker style
        series.MarkerStyle.Visible = True
        series.MarkerStyle.BorderStyle.Color = darkColor
        series.MarkerStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(darkColor)
        series.MarkerStyle.PointShape = Nevron.Chart.PointShape.Cylinder
        ' Marker width and height are 2% of the parent, so they scale with the chart size.
        series.MarkerStyle.Width = New Nevron.GraphicsCore.NLength(2, Nevron.GraphicsCore.NRelativeUnit.ParentPercentage)
        series.MarkerStyle.Height = New Nevron.GraphicsCore.NLength(2, Nevron.GraphicsCore.NRelativeUnit.ParentPercentage)

        Return series
    End Function

    ''' <summary>
    ''' Shows or hides the markers and data labels of one series; both loaders call it with False,
    ''' False.
    ''' </summary>
    Private Function MostrarMarcador_Valor(ByVal line As Nevron.Chart.NLineSeries, ByVal pblnMarcador As Boolean, ByVal pblnValor As Boolean)

        line.MarkerStyle.Visible = pblnMarcador
        line.DataLabelStyle.Visible = pblnValor

    End Function

    ''' <summary>
    ''' Starts logging: requires bit value 1 in gintOnLineStatus and a chosen trend history file,
    ''' then sets bit value 4 and swaps the button states. With bit value 1 clear it shows the text
    ''' GetStrings returns for 359 plus gintLanguage.
    ''' </summary>
    Private Sub cmdIniciar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdIniciar.Click

        If gintOnLineStatus And 1 Then

            ' A Nothing path and an empty path give the same prompt to choose a file through the
            ' Histórico button.
            If IsNothing(gstructDadosTrend.strPathFileHistoricoTrend) Then
                MsgBox("É necessário selecionar um arquivo para armazenar os dados do TREND." & vbLf & vbCr & _
                    "Favor clicar no botão 'Histórico' e selecionar um arquivo.", MsgBoxStyle.Exclamation)
                Exit Sub
            Else
                If gstructDadosTrend.strPathFileHistoricoTrend.Length = 0 Then
                    MsgBox("É necessário selecionar um arquivo para armazenar os dados do TREND." & vbLf & vbCr & _
                        "Favor clicar no botão 'Histórico' e selecionar um arquivo.", MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
            End If

            ' A disabled cmdIniciar is the state other handlers read as logging in progress:
            ' chkShowScale_CheckedChanged, chkScroll_CheckedChanged and the scroll-bar choice act
            ' only while it is enabled, and cmdParar_Click only while it is disabled.
            cmdIniciar.Enabled = False
            cmdHistorico.Enabled = False
            cmdParar.Enabled = True

            ' Bit value 4 is what InteractivityToolComboBox tests to warn that logging continues
            ' in scroll-bar mode, and cmdParar_Click clears it.
            gintOnLineStatus = gintOnLineStatus Or 4

        Else
            MsgBox(GetStrings(359 + gintLanguage), MsgBoxStyle.Information)
        End If

    End Sub

    Private Sub cmdParar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdParar.Click


        ' Acts only after a start, while cmdIniciar is disabled.
        If cmdIniciar.Enabled = False Then

            cmdIniciar.Enabled = True
            cmdHistorico.Enabled = True
            cmdParar.Enabled = False

            ' &HFFFFFFFB has every bit set except the one of value 4, so the And clears only that
            ' bit: a status of 5 becomes 1.
            gintOnLineStatus = gintOnLineStatus And &HFFFFFFFB

        End If

    End Sub

    Private Sub cmdHistorico_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHistorico.Click

        Dim lintEquipamento As Integer = 0
        Dim lstr_NomeEqui As String = ""

        Sub_GetIDandNomeEqui(lintEquipamento, lstr_NomeEqui)


        ' The prompt in cmdIniciar_Click directs the user to this button to choose the history
        ' file.
        frmHistorico.Show()

    End Sub

    ''' <summary>
    ''' Each picker change first rebuilds the view, then records the picker's value in the matching
    ''' field.
    ''' </summary>
    Private Sub dtpDataInicial_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDataInicial.ValueChanged

        SubUpdateScalaTempoXFromDateTimePicker()
        Me.dtDataInicial = dtpDataInicial.Value

    End Sub

    Private Sub dtpTimeFinal_CausesValidationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpTimeFinal.CausesValidationChanged

    End Sub

    Private Sub dtpTimeFinal_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpTimeFinal.Enter

    End Sub

    Private Sub dtpTimeFinal_Invalidated(ByVal sender As Object, ByVal e As System.Windows.Forms.InvalidateEventArgs) Handles dtpTimeFinal.Invalidated

    End Sub

    Private Sub dtpTimeFinal_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpTimeFinal.ValueChanged
        SubUpdateScalaTempoXFromDateTimePicker()
        Me.dtTimeFinal = dtpTimeFinal.Value
    End Sub

    Private Sub dtpDataFinal_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dtpDataFinal.MouseDown
    End Sub

    Private Sub dtpDataFinal_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles dtpDataFinal.Validating
    End Sub

    Private Sub dtpDataFinal_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDataFinal.ValueChanged
        SubUpdateScalaTempoXFromDateTimePicker()
        Me.dtDataFinal = dtpDataFinal.Value
    End Sub

    Private Sub dtpTimeInicial_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpTimeInicial.ValueChanged
        SubUpdateScalaTempoXFromDateTimePicker()
        Me.dtTimeInicial = dtpTimeInicial.Value
    End Sub

    ''' <summary>
    ''' Shared ValueChanged handler of both axis cursors. The horizontal cursor's value is an OLE
    ''' Automation date shown as a Date; the vertical value is rounded to three decimals, so
    ''' 12.34567 shows 12.346.
    ''' </summary>
    Private Sub OnValueChanged(ByVal sender As Object, ByVal e As EventArgs)

        XAxisTextBox.Text = DateTime.FromOADate(m_HorizontalAxisCursor.Value)
        YAxisTextBox.Text = Math.Round(m_VerticalAxisCursor.Value, 3).ToString

    End Sub

    ''' <summary>
    ''' Seeds all four pickers with the current moment while fblnControlChart suppresses the view
    ''' rebuild, titles the form with the equipment name, and fills the combos through
    ''' Sub_LoadControls, whose default selections raise their handlers during Load.
    ''' </summary>
    Private Sub frmWCC201_Chart_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        fblnControlChart = True

        dtpDataInicial.Value = Now
        dtpTimeFinal.Value = Now
        dtpDataFinal.Value = Now
        dtpTimeInicial.Value = Now
        dtDataInicial = dtpDataInicial.Value
        dtTimeInicial = dtpTimeInicial.Value
        dtDataFinal = dtpDataFinal.Value
        dtTimeFinal = dtpTimeFinal.Value


        Dim lintEquipamento As Integer = 0
        Dim lstr_NomeEqui As String = ""

        Sub_GetIDandNomeEqui(lintEquipamento, lstr_NomeEqui)


        Me.Text = lstr_NomeEqui & " Trend"

        Sub_LoadControls()

        fblnControlChart = False

    End Sub

    ''' <summary>
    ''' Adds a 255-character Date_Time_Text text column to the equipment's _Grafico table when it is
    ''' missing and copies each row's Date_Time into it, walking the table in IndexTotal order. When
    ''' the column already exists, only the database is opened and closed. The wait cursor is turned
    ''' off on both the normal and the error path.
    ''' </summary>
    Private Sub Sub_CheckFieldDate_Time_Text()

        Dim db As DAO.Database
        Dim rs As DAO.Recordset
        Dim strSQL As Object

        Try

            Application.UseWaitCursor = True

            Dim lintEquipamento As Integer = 0
            Dim lstr_NomeEqui As String = ""

            Sub_GetIDandNomeEqui(lintEquipamento, lstr_NomeEqui)


            ' Opened on the trend history file; the column test and the column addition are done
            ' by helpers that receive this database.
            db = DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)

            If Not MOD_FunBool_CampoExistente(db, "[" & lstr_NomeEqui & "_Grafico]", "Date_Time_Text") Then
                Mod_SubAdicionaCampo(db, "[" & lstr_NomeEqui & "_Grafico]", "Date_Time_Text", DAO.DataTypeEnum.dbText, 255, False, False, False)

                strSQL = "SELECT * FROM [" & lstr_NomeEqui & "_Grafico] ORDER BY IndexTotal ASC;"

                rs = db.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

                If Not rs.EOF Then

                    Do While Not rs.EOF

                        rs.Edit()
                        rs.Fields("Date_Time_Text").Value = rs.Fields("Date_Time").Value
                        rs.Update()
                        rs.MoveNext()

                    Loop
                    rs.MoveLast()

                End If
                rs.Close()

            End If
            db.Close()

            Application.UseWaitCursor = False

        Catch ex As Exception
            Application.UseWaitCursor = False
            If db IsNot Nothing Then db.Close()
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try

    End Sub

    ''' <summary>
    ''' Fills the cursor, tool and snap-mode combos, creates the two axis cursors with a shared
    ''' ValueChanged handler, sets default selections and selects the chart in the controller. Item
    ''' order matters: tool indices are matched in InteractivityToolComboBox_SelectedIndexChanged
    ''' and snap indices are cast straight to AxisValueSnapMode.
    ''' </summary>
    Private Sub Sub_LoadControls()

        Dim lintEquipamento As Integer = 0
        Dim lstr_NomeEqui As String = ""

        Sub_GetIDandNomeEqui(lintEquipamento, lstr_NomeEqui)


        CursorPen.Items.Add("PesoBruto")
        CursorPen.Items.Add("Saída 1")
        CursorPen.Items.Add("Temperatura")

        ' Index 3, Scroll Bar, is the one FunblnUpdateChartWCC201 and ScrollBar_ValueChanged test
        ' for.
        InteractivityToolComboBox.Items.Add("None")
        InteractivityToolComboBox.Items.Add("Data Zoom")
        InteractivityToolComboBox.Items.Add("Data Cursor")
        InteractivityToolComboBox.Items.Add("Scroll Bar")
        InteractivityToolComboBox.Items.Add("Zoom")
        InteractivityToolComboBox.Items.Add("Offset")

        ' Both snap combos list the same five entries, cast by index to AxisValueSnapMode in
        ' UpdateCursorFromControls.
        HorizontalAxisSnapModeComboBox.Items.Add("None")
        HorizontalAxisSnapModeComboBox.Items.Add("Ruler")
        HorizontalAxisSnapModeComboBox.Items.Add("Major ticks")
        HorizontalAxisSnapModeComboBox.Items.Add("Minor ticks")
        HorizontalAxisSnapModeComboBox.Items.Add("Ruler Min/Max")

        VerticalAxisSnapModeComboBox.Items.Add("None")
        VerticalAxisSnapModeComboBox.Items.Add("Ruler")
        VerticalAxisSnapModeComboBox.Items.Add("Major ticks")
        VerticalAxisSnapModeComboBox.Items.Add("Minor ticks")
        VerticalAxisSnapModeComboBox.Items.Add("Ruler Min/Max")

        ' get the default chart
        m_Chart = chartControl.Charts(0)

        ' create the horizontal X cursor
        m_HorizontalAxisCursor = New Nevron.Chart.NAxisCursor
        ' Each cursor's BeginEndAxis is the axis across from the one it is later added to: this
        ' cursor goes on PrimaryX and takes PrimaryY here.
        m_HorizontalAxisCursor.BeginEndAxis = Nevron.Chart.StandardAxis.PrimaryY

        AddHandler m_HorizontalAxisCursor.ValueChanged, AddressOf OnValueChanged

        ' create the vertical Y cursor
        m_VerticalAxisCursor = New Nevron.Chart.NAxisCursor
        m_VerticalAxisCursor.BeginEndAxis = Nevron.Chart.StandardAxis.PrimaryX
        AddHandler m_VerticalAxisCursor.ValueChanged, AddressOf OnValueChanged

        ' check the mouse move flag
        MouseMoveCheckBox.Checked = True

        ' set defaults
        CursorPen.SelectedIndex = 0
        ' CursorPen got its selection just before this; its handler runs UpdateCursorFromControls,
        ' which assigns primaryXAxis and primaryYAxis, and the tool handler raised here
        ' dereferences both.
        InteractivityToolComboBox.SelectedIndex = 0
        HorizontalAxisSnapModeComboBox.SelectedIndex = 0
        VerticalAxisSnapModeComboBox.SelectedIndex = 0

        ' select the default chart in the control
        Dim chart As Nevron.Chart.NChart = chartControl.Charts(0)
        chartControl.Controller.Selection.Clear()
        chartControl.Controller.Selection.Add(chart)


    End Sub

    ''' <summary>
    ''' Re-attaches the two axis cursors for the pen chosen in CursorPen: the horizontal cursor goes
    ''' on PrimaryX and the vertical one on that pen's Y axis, with 0 the red PrimaryY, 1 the green
    ''' SecondaryY and 2 the blue custom axis. It also sets snap modes and mouse synchronisation
    ''' from the form controls and rebuilds a single cross range selection. Raised by every cursor,
    ''' snap and mouse-flag control.
    ''' </summary>
    Private Sub UpdateCursorFromControls()

        Try

            Dim lintEquipamento As Integer = 0
            Dim lstr_NomeEqui As String = ""

            Sub_GetIDandNomeEqui(lintEquipamento, lstr_NomeEqui)

            ' Combo indices are cast directly to AxisValueSnapMode, so the item order in
            ' Sub_LoadControls must follow that enum.
            m_HorizontalAxisCursor.AxisValueSnapMode = CType(HorizontalAxisSnapModeComboBox.SelectedIndex, Nevron.Chart.AxisValueSnapMode)
            m_VerticalAxisCursor.AxisValueSnapMode = CType(VerticalAxisSnapModeComboBox.SelectedIndex, Nevron.Chart.AxisValueSnapMode)
            ' Cursors on the previous Y axis are cleared first, so switching pens does not leave
            ' the vertical cursor on the old axis.
            If primaryYAxis IsNot Nothing Then primaryYAxis.Cursors.Clear()

            ' For equipment 24 pens 0 to 2 are handled; the other branch adds a pen 3 on
            ' m_BrownAxis.
            If lintEquipamento = 24 Then

                Select Case CursorPen.SelectedIndex
                    Case 0
                        ' select the red axes
                        primaryXAxis = m_Chart.Axis(Nevron.Chart.StandardAxis.PrimaryX)
                        primaryYAxis = m_Chart.Axis(Nevron.Chart.StandardAxis.PrimaryY)

                        primaryXAxis.Cursors.Clear()
                        primaryYAxis.Cursors.Clear()

                        primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                        primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                    Case 1
                        primaryXAxis = m_Chart.Axis(Nevron.Chart.StandardAxis.PrimaryX)
                        primaryYAxis = m_Chart.Axis(Nevron.Chart.StandardAxis.SecondaryY)

                        primaryXAxis.Cursors.Clear()
                        primaryYAxis.Cursors.Clear()

                        primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                        primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                    Case 2
                        primaryXAxis = m_Chart.Axis(Nevron.Chart.StandardAxis.PrimaryX)
                        primaryYAxis = m_Chart.Axis(m_BlueAxis.AxisId)

                        primaryXAxis.Cursors.Clear()
                        primaryYAxis.Cursors.Clear()

                        primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                        primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                End Select
            Else

                Select Case CursorPen.SelectedIndex
                    Case 0
                        ' select the red axes
                        primaryXAxis = m_Chart.Axis(Nevron.Chart.StandardAxis.PrimaryX)
                        primaryYAxis = m_Chart.Axis(Nevron.Chart.StandardAxis.PrimaryY)

                        primaryXAxis.Cursors.Clear()
                        primaryYAxis.Cursors.Clear()

                        primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                        primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                    Case 1
                        primaryXAxis = m_Chart.Axis(Nevron.Chart.StandardAxis.PrimaryX)
                        primaryYAxis = m_Chart.Axis(Nevron.Chart.StandardAxis.SecondaryY)

                        primaryXAxis.Cursors.Clear()
                        primaryYAxis.Cursors.Clear()

                        primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                        primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                    Case 2
                        primaryXAxis = m_Chart.Axis(Nevron.Chart.StandardAxis.PrimaryX)
                        primaryYAxis = m_Chart.Axis(m_BlueAxis.AxisId)

                        primaryXAxis.Cursors.Clear()
                        primaryYAxis.Cursors.Clear()

                        primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                        primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                    Case 3
                        primaryXAxis = m_Chart.Axis(Nevron.Chart.StandardAxis.PrimaryX)
                        primaryYAxis = m_Chart.Axis(m_BrownAxis.AxisId)

                        primaryXAxis.Cursors.Clear()
                        primaryYAxis.Cursors.Clear()

                        primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                        primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                End Select
            End If


            ' set the Mouse move and mouse up flags for synchronization
            m_HorizontalAxisCursor.SynchronizeOnMouseAction = 0
            ' Synchronisation starts from no actions and each ticked mouse checkbox ORs in its
            ' flag; with Down and Move ticked both cursors get Down Or Move.
            m_VerticalAxisCursor.SynchronizeOnMouseAction = 0

            If MouseDownCheckBox.Checked Then

                m_HorizontalAxisCursor.SynchronizeOnMouseAction = m_HorizontalAxisCursor.SynchronizeOnMouseAction Or Nevron.GraphicsCore.MouseAction.Down
                m_VerticalAxisCursor.SynchronizeOnMouseAction = m_VerticalAxisCursor.SynchronizeOnMouseAction Or Nevron.GraphicsCore.MouseAction.Down

            End If

            If MouseUpCheckBox.Checked Then

                m_HorizontalAxisCursor.SynchronizeOnMouseAction = m_HorizontalAxisCursor.SynchronizeOnMouseAction Or Nevron.GraphicsCore.MouseAction.Up
                m_VerticalAxisCursor.SynchronizeOnMouseAction = m_VerticalAxisCursor.SynchronizeOnMouseAction Or Nevron.GraphicsCore.MouseAction.Up

            End If

            If MouseMoveCheckBox.Checked Then

                m_HorizontalAxisCursor.SynchronizeOnMouseAction = m_HorizontalAxisCursor.SynchronizeOnMouseAction Or Nevron.GraphicsCore.MouseAction.Move
                m_VerticalAxisCursor.SynchronizeOnMouseAction = m_VerticalAxisCursor.SynchronizeOnMouseAction Or Nevron.GraphicsCore.MouseAction.Move

            End If

            ' add a range selection on the primary X and primary Y axes
            Dim cartesianChart As Nevron.Chart.NCartesianChart = CType(chartControl.Charts(0), Nevron.Chart.NCartesianChart)

            ' The range selection is always on PrimaryX and PrimaryY, whichever pen the cursors
            ' follow.
            cartesianChart.RangeSelections.Clear()

            ' add the cross range selection
            Dim crossRange As New Nevron.Chart.NRangeSelection()
            crossRange.HorizontalAxisId = Nevron.Chart.StandardAxis.PrimaryX
            crossRange.VerticalAxisId = Nevron.Chart.StandardAxis.PrimaryY
            ' The selection snaps with the same combo settings as the cursors.
            crossRange.HorizontalAxisValueSnapMode = CType(HorizontalAxisSnapModeComboBox.SelectedIndex, Nevron.Chart.AxisValueSnapMode)
            crossRange.VerticalAxisValueSnapMode = CType(VerticalAxisSnapModeComboBox.SelectedIndex, Nevron.Chart.AxisValueSnapMode)
            cartesianChart.RangeSelections.Add(crossRange)

        Catch ex As Exception
            MsgBox("Error internal!", MsgBoxStyle.Critical)
        End Try

    End Sub

    ''' <summary>
    ''' Shared by all three unit options through optHoras and optDias: enables only the counter of
    ''' the checked option, then rebuilds the view. A radio change raises CheckedChanged both on the
    ''' option being cleared and on the one being set, so SubUpdateScalaTempoX can run twice per
    ''' click.
    ''' </summary>
    Private Sub optMinutos_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optMinutos.CheckedChanged

        If optMinutos.Checked Then

            nUDMinutos.Enabled = True
            nUDHoras.Enabled = False
            nUDDias.Enabled = False

        ElseIf optHoras.Checked Then

            nUDMinutos.Enabled = False
            nUDHoras.Enabled = True
            nUDDias.Enabled = False

        Else

            nUDMinutos.Enabled = False
            nUDHoras.Enabled = False
            nUDDias.Enabled = True

        End If

        SubUpdateScalaTempoX()

    End Sub

    ''' <summary>
    ''' Each counter change rebuilds the view with the new length, ending at the picked final
    ''' moment.
    ''' </summary>
    Private Sub nUDMinutos_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nUDMinutos.ValueChanged

        SubUpdateScalaTempoX()

    End Sub

    Private Sub nUDHoras_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nUDHoras.ValueChanged

        SubUpdateScalaTempoX()

    End Sub

    ''' <summary>
    ''' Applies only while logging is stopped, with cmdIniciar enabled; during logging the next
    ''' reload by FunblnUpdateChartWCC201 outside scroll-bar mode applies the checkbox through
    ''' ShowScale.
    ''' </summary>
    Private Sub chkShowScale_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShowScale.CheckedChanged

        If cmdIniciar.Enabled Then

            ShowScale(chkShowScale.Checked)
            chartControl.Refresh()

        End If

    End Sub

    ''' <summary>
    ''' Enables paging on the X and Y axes while logging is stopped, then repaints.
    ''' </summary>
    Private Sub chkScroll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If cmdIniciar.Enabled Then

            m_Chart.Axis(Nevron.Chart.StandardAxis.PrimaryX).PagingView.Enabled = True
            m_Chart.Axis(Nevron.Chart.StandardAxis.PrimaryY).PagingView.Enabled = True

            chartControl.Refresh()

        End If


    End Sub

    ''' <summary>
    ''' Acts on the form-level cursors declared at the top, not on the ones attached to the axes.
    ''' </summary>
    Private Sub chartControl_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chartControl.MouseDown
        vertAxisCursor.AxisValueSnapMode = Nevron.Chart.AxisValueSnapMode.MinorTicks
        horzAxisCursor.AxisValueSnapMode = Nevron.Chart.AxisValueSnapMode.MinorTicks
    End Sub

    ''' <summary>
    ''' Replaces the controller's tools with the one for the selected index: 0 axis scroll, 1 data
    ''' zoom, 2 data cursor, 3 axis scroll with the scroll bar, 4 zoom, 5 offset. Every choice
    ''' except 2 clears the axis cursors, and every choice except 3 hides the scroll bar and its
    ''' reset button. primaryXAxis and primaryYAxis must already be set by UpdateCursorFromControls.
    ''' </summary>
    Private Sub InteractivityToolComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles InteractivityToolComboBox.SelectedIndexChanged

        Try

            Dim tool As Nevron.Chart.WinForm.NTool = Nothing
            Select Case InteractivityToolComboBox.SelectedIndex
                Case 0
                    tool = New Nevron.Chart.WinForm.NAxisScrollTool
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()

                ' Index 1 uses the shared m_DataZoomTool created in the constructor.
                Case 1
                    Dim zoom = New Nevron.Chart.WinForm.NAxisScrollTool
                    chartControl.Controller.Tools.Add(zoom)

                    Dim horzAxis As Nevron.Chart.NChart = chartControl.Charts(0)
                    tool = m_DataZoomTool
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()

                ' Index 2 puts the two cursors back on the axes chosen by UpdateCursorFromControls
                ' and uses the shared data cursor tool.
                Case 2
                    tool = m_DataCursorTool
                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)

                Case 3

                    ' Bit value 4 in gintOnLineStatus is set by cmdIniciar_Click while logging; in
                    ' this mode FunblnUpdateChartWCC201 keeps writing rows but stops redrawing.
                    If (gintOnLineStatus And 4) = 4 Then
                        MsgBox("Esta função faz parar a atualização no gráfico, porem ainda continua em estado de logging!", MsgBoxStyle.Exclamation)
                    End If

                    tool = New Nevron.Chart.WinForm.NAxisScrollTool
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()

                    ' The scroll bar is shown here only while logging is stopped; during logging
                    ' it is hidden, though FunblnUpdateChartWCC201 shows it on its next sample in
                    ' this mode.
                    If cmdIniciar.Enabled Then

                        m_Chart.Axis(Nevron.Chart.StandardAxis.PrimaryX).PagingView.Enabled = True
                        m_Chart.Axis(Nevron.Chart.StandardAxis.PrimaryY).PagingView.Enabled = True

                        m_Chart.Axis(Nevron.Chart.StandardAxis.PrimaryX).ScrollBar.Visible = True
                        m_Chart.Axis(Nevron.Chart.StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = True

                        chartControl.Refresh()

                    Else

                        m_Chart.Axis(Nevron.Chart.StandardAxis.PrimaryX).ScrollBar.Visible = False
                        m_Chart.Axis(Nevron.Chart.StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = False
                        chartControl.Refresh()

                    End If

                Case 4
                    tool = New Nevron.Chart.WinForm.NZoomTool
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()

                Case 5
                    tool = New Nevron.Chart.WinForm.NOffsetTool
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()

            End Select

            If InteractivityToolComboBox.SelectedIndex <> 3 Then

                m_Chart.Axis(Nevron.Chart.StandardAxis.PrimaryX).ScrollBar.Visible = False
                m_Chart.Axis(Nevron.Chart.StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = False

            End If

            ' Clearing first leaves exactly one active tool, the one chosen above.
            chartControl.Controller.Tools.Clear()
            chartControl.Controller.Tools.Add(tool)
            chartControl.Refresh()

        Catch ex As Exception
            MsgBox("Error Internal!", MsgBoxStyle.Critical)
        End Try


    End Sub

    Private Sub CursorAxesComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CursorPen.SelectedIndexChanged
        UpdateCursorFromControls()
    End Sub

    Private Sub HorizontalAxisSnapModeComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles HorizontalAxisSnapModeComboBox.SelectedIndexChanged
        UpdateCursorFromControls()
    End Sub

    Private Sub VerticalAxisSnapModeComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles VerticalAxisSnapModeComboBox.SelectedIndexChanged
        UpdateCursorFromControls()
    End Sub

    Private Sub MouseDownCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MouseDownCheckBox.CheckedChanged
        UpdateCursorFromControls()
    End Sub

    Private Sub MouseUpCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MouseUpCheckBox.CheckedChanged
        UpdateCursorFromControls()
    End Sub

    Private Sub MouseMoveCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MouseMoveCheckBox.CheckedChanged
        UpdateCursorFromControls()
    End Sub

    ''' <summary>
    ''' Reloads the stored sequence, removes the cursors, turns off Y paging and fits PrimaryY to
    ''' the overall extremes found by the load, then cycles chkShowScale so ShowScale(False) puts
    ''' all series on the red scale.
    ''' </summary>
    Private Sub ResetAxesButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ResetAxesButton.Click

        Application.UseWaitCursor = True

        ' The reload also sets fdblValorMin and fdblValorMax, read below.
        SubHistoricoWCC201Chart()

        Dim yAxis As Nevron.Chart.NAxis
        yAxis = chartControl.Charts(0).Axis(Nevron.Chart.StandardAxis.PrimaryY)

        primaryXAxis.Cursors.Clear()
        primaryYAxis.Cursors.Clear()

        chartControl.Charts(0).Axis(Nevron.Chart.StandardAxis.PrimaryY).PagingView.Enabled = False

        ' Unchecking raises chkShowScale_CheckedChanged, which applies ShowScale(False) only while
        ' logging is stopped.
        If chkShowScale.Checked = True Then
            chkShowScale.Checked = False
        End If

        If chkShowScale.Checked Then

            If fdbdMinValueEntrada = fdbdMaxValueEntrada Then
                fdbdMaxValueEntrada = fdbdMinValueEntrada + 10
            End If

            yAxis.View = New Nevron.Chart.NRangeAxisView(New Nevron.GraphicsCore.NRange1DD(fdbdMinValueEntrada, fdbdMaxValueEntrada), True, True)

        Else

            ' A flat run gets a 10-unit range: extremes of 20 and 20 give 20 to 30.
            If fdblValorMax = fdblValorMin Then
                fdblValorMax = fdblValorMin + 10
            End If

            yAxis.View = New Nevron.Chart.NRangeAxisView(New Nevron.GraphicsCore.NRange1DD(fdblValorMin, fdblValorMax), True, True)

        End If


        ' The box is unchecked at this point, so it is set and cleared again; each change raises
        ' its handler, ending with ShowScale(False) and a repaint while logging is stopped.
        If chkShowScale.Checked = True Then
            chkShowScale.Checked = False
        Else
            chkShowScale.Checked = True
            chkShowScale.Checked = False
        End If

        chartControl.Refresh()

        Application.UseWaitCursor = False

    End Sub

    Private Sub chartControl_PaddingChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chartControl.PaddingChanged

    End Sub

    ''' <summary>
    ''' Exports the chart as a 500 by 400 JPEG at screen resolution to the chosen file, starting in
    ''' the application's Working folder, and also copies a JPEG to the clipboard. Any failure shows
    ''' a message that the figure could not be saved.
    ''' </summary>
    Private Sub cmdSaveChart_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSaveChart.Click

        Using fileDlg As New SaveFileDialog()

            Try
                fileDlg.InitialDirectory = gstrAppPath & "Working"
                fileDlg.Filter = "(*" & ".jpg)|" & "*" & ".jpg"

                fileDlg.Title = "Salvar gráfico."

                If fileDlg.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then

                    Dim tfileLocationName As String = fileDlg.FileName
                    chartControl.ImageExporter.SaveToFile(tfileLocationName, New Nevron.GraphicsCore.NSize(500, 400), Nevron.GraphicsCore.NResolution.ScreenResolution, New Nevron.GraphicsCore.NJpegImageFormat())
                    chartControl.ImageExporter.CopyToClipboard(New Nevron.GraphicsCore.NJpegImageFormat())

                End If


            Catch ex As Exception
                MsgBox("Não foi possível salvar a figura.", MsgBoxStyle.Exclamation)
            End Try

        End Using

    End Sub

    Private Sub nUDDias_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nUDDias.ValueChanged

        SubUpdateScalaTempoX()

    End Sub

    Private Sub optHoras_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optHoras.CheckedChanged
        optMinutos_CheckedChanged(sender, e)
    End Sub

    Private Sub optDias_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optDias.CheckedChanged
        optMinutos_CheckedChanged(sender, e)
    End Sub

    Private Sub dtpDataFinal_CausesValidationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDataFinal.CausesValidationChanged

    End Sub

    ''' <summary>
    ''' Lays out one page inside the margins: header text at the top, the chart in the middle and
    ''' footer text at the bottom, both texts in Arial 15. The chart gets the height left after both
    ''' texts: margins 1000 high with 23-high texts leave 954 for the chart.
    ''' </summary>
    Private Sub OnPrintPage(ByVal sender As Object, ByVal ev As Printing.PrintPageEventArgs)
        ' get the page bounds as a rectangle
        Dim layoutBounds As New RectangleF(ev.MarginBounds.Left, ev.MarginBounds.Top, ev.MarginBounds.Width, ev.MarginBounds.Height)

        ' the header and footer texts
        Dim header As String = "Custom Header"
        Dim footer As String = "Custom Footer"

        ' text fonts
        Dim font As New Font("Arial", 15)
        Dim brush As Brush = New SolidBrush(Color.Black)

        ' measure the header and footer texts
        Dim headerSize As SizeF = ev.Graphics.MeasureString(header, font)
        Dim footerSize As SizeF = ev.Graphics.MeasureString(footer, font)

        ' calculate the header bounds
        Dim headerBounds As New RectangleF(layoutBounds.Left, layoutBounds.Top, layoutBounds.Width, headerSize.Height)

        ' draw the header text in the lay out bounds
        ev.Graphics.DrawString(header, font, brush, headerBounds)

        ' calculate the chart bounds
        Dim chartBounds As New Nevron.GraphicsCore.NRectangleF(layoutBounds.Left, headerBounds.Bottom, layoutBounds.Width, layoutBounds.Height - headerSize.Height - footerSize.Height)

        ' create a print view
        Dim printView As New Nevron.Chart.View.NChartPrintView(chartControl.Document, ev.Graphics)

        ' print the print view in the bounds
        printView.Print(chartBounds)

        ' dispose the print view
        printView.Dispose()

        ' calculate the footer bounds
        Dim footerBounds As New RectangleF(layoutBounds.Left, layoutBounds.Bottom - footerSize.Height, layoutBounds.Width, footerSize.Height)

        ' draw the footer text
        ev.Graphics.DrawString(footer, font, brush, footerBounds)

        ' dispose the font and brush
        font.Dispose()
        brush.Dispose()
    End Sub

    ''' <summary>
    ''' Asks for page setup, copies the choices back into m_PrintDocument and previews it, which
    ''' raises OnPrintPage for the page. Cancelling the setup returns before any preview; the Using
    ''' blocks dispose both dialogs.
    ''' </summary>
    Private Sub NButton1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles NButton1.Click

        Try

            ' ask the user for the page setup
            Using setupDlg As New PageSetupDialog
            setupDlg.PrinterSettings = m_PrintDocument.PrinterSettings
            setupDlg.PageSettings = m_PrintDocument.DefaultPageSettings

            If setupDlg.ShowDialog() = DialogResult.Cancel Then
                Return
            End If

            m_PrintDocument.PrinterSettings = setupDlg.PrinterSettings
            m_PrintDocument.DefaultPageSettings = setupDlg.PageSettings

            Using printPreviewDlg As New PrintPreviewDialog
            printPreviewDlg.Document = m_PrintDocument
            printPreviewDlg.ShowDialog()
            End Using
            End Using

        Catch ex As Exception

            MessageBox.Show(ex.Message)

        End Try

    End Sub


End Class
