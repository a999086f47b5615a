' Builds a trend chart form that plots six channels, each line on its own coloured vertical axis,
' and links the chart's time window to date/time pickers and a DAO history database. Initialize
' sets up the chart, series and axes once, then hooks the X-axis scroll bar. Moving the scroll bar
' reads the sample at the thumb's time into the text boxes, and its reset button reloads the
' history. SubUpdateScalaTempoX turns the end picker and the minutes/hours/days choice into an
' X-axis paging window, and UpdatePreviewChart copies the current window back into the pickers and
' span controls. The field axis is set in Initialize and read by the scroll handler, and
' fblnCameFromScroll is True only while that handler runs.
Imports Nevron
Imports Nevron.Chart
Imports Nevron.Chart.WinForm
Imports Nevron.GraphicsCore

Partial Public Class frmWTC211_Chart
    Inherits System.Windows.Forms.Form

#Region "Private Variables"

    ' the axis cursors that will help us set the chart time and value 
    ' the axis whose ranges we are going to synchronize
#End Region

#Region "Public Methods"

#End Region

#Region "Construction"
    ' constructs a new instance of the applicaiton
    Public Sub New()

        MyBase.New()

        InitializeComponent()

        ' The form is shown as an MDI child of the default frmMain instance, so frmMain is shown
        ' here too.
        Me.MdiParent = frmMain
        frmMain.Show()

        ' Initialize must run before anything that reads m_Chart or the axis field, because both
        ' are assigned there.
        Initialize()

        ' Both labels start at the same time of day, so the span they show is zero until a paging
        ' window is applied.
        Me.lblTimeInicial.Text = Format(Date.Now, "HH:mm:ss")
        Me.lblTimeFinal.Text = Format(Date.Now, "HH:mm:ss")

        ' Both tools are only created here; this constructor does not add them to the chart
        ' controller.
        m_DataCursorTool = New NDataCursorTool()

        m_DataZoomTool = New NDataZoomTool()


    End Sub
#End Region


    ''' <summary>
    ''' Runs once from the constructor and sets every chart object the other methods use: m_Chart,
    ''' the six axis fields, the six line series, the axis field for the X axis and the print
    ''' document.
    ''' </summary>
    Public Sub Initialize()
        ' GDI rendering is selected for the whole control.
        chartControl.Settings.RenderDevice = RenderDevice.GDI

        chartControl.BackgroundStyle.FillStyle = New NGradientFillStyle(GradientStyle.Horizontal, GradientVariant.Variant2, Color.White, Color.FromArgb(234, 234, 244))

        ' The header text is treated as XML-formatted text.
        Dim title As NLabel = chartControl.Labels.AddHeader("Trend")
        title.TextStyle.TextFormat = TextFormat.XML
        title.TextStyle.FontStyle = New NFontStyle("Palatino Linotype", 18, FontStyle.Italic)
        title.TextStyle.FillStyle = New NGradientFillStyle(Color.SlateGray, Color.DarkSlateBlue)
        title.TextStyle.StringFormatStyle.HorzAlign = HorzAlign.Center
        title.TextStyle.ShadowStyle.Type = ShadowType.Solid
        title.TextStyle.ShadowStyle.Color = Color.White
        title.ContentAlignment = ContentAlignment.BottomRight
        ' With BottomRight alignment, this point sets where the label's bottom-right corner goes,
        ' 2% in from the parent's top-left in each direction.
        title.Location = New NPointL(New NLength(2, NRelativeUnit.ParentPercentage), _
                                     New NLength(2, NRelativeUnit.ParentPercentage))

        m_Chart = chartControl.Charts(0)
        ' Stretch makes the plot fill the space left after its 5%/15% offset instead of keeping a
        ' fixed aspect ratio.
        m_Chart.BoundsMode = BoundsMode.Stretch
        m_Chart.Location = New NPointL(New NLength(5, NRelativeUnit.ParentPercentage), _
                                       New NLength(15, NRelativeUnit.ParentPercentage))

        'Left axis
        m_RedAxis = m_Chart.Axis(StandardAxis.PrimaryY)
        ' The secondary Y axis and the four custom axes below stay hidden. Their series still
        ' scale against them, but only the red primary axis draws a ruler.
        m_GreenAxis = m_Chart.Axis(StandardAxis.SecondaryY)
        m_GreenAxis.Visible = False
        ' Each AddCustomAxis call returns a new vertical axis docked on the front-left zone. That
        ' gives the blue, gray, brown and black channels separate value ranges.
        m_BlueAxis = m_Chart.Axes.AddCustomAxis(AxisOrientation.Vertical, AxisDockZone.FrontLeft)
        m_BlueAxis.Visible = False

        m_Gray = m_Chart.Axes.AddCustomAxis(AxisOrientation.Vertical, AxisDockZone.FrontLeft)
        m_Gray.Visible = False

        m_Brown = m_Chart.Axes.AddCustomAxis(AxisOrientation.Vertical, AxisDockZone.FrontLeft)
        m_Brown.Visible = False

        m_Black = m_Chart.Axes.AddCustomAxis(AxisOrientation.Vertical, AxisDockZone.FrontLeft)
        m_Black.Visible = False


        ' CreateLineSeries returns a series already styled with a line colour and a darker border
        ' or marker colour.
        NlineCanal0 = CreateLineSeries(Color.Red, Color.DarkRed)
        ' first line series is by default linked with the left axis
        NlineCanal0.DisplayOnAxis(StandardAxis.PrimaryY, False)
        ' m_RedAxis is the primary Y axis, so after the detach above, channel 0 ends up attached
        ' to the primary Y axis again.
        NlineCanal0.DisplayOnAxis(m_RedAxis.AxisId, True)

        NlineCanal0.Name = "Canal 0"

        NlineCanal1 = CreateLineSeries(Color.Green, Color.DarkGreen)
        ' second series is by default linked with the rigth axis
        NlineCanal1.DisplayOnAxis(StandardAxis.PrimaryY, False)
        ' Each later series is detached from both standard Y axes before being attached to its own
        ' axis. Otherwise it would share a scale with channel 0 or channel 1.
        NlineCanal1.DisplayOnAxis(StandardAxis.SecondaryY, False)
        NlineCanal1.DisplayOnAxis(m_GreenAxis.AxisId, True)

        NlineCanal1.Name = "Canal 1"


        ' The series name "TAMB" matches the database column read into txtTemp.
        NlineTemperatura = CreateLineSeries(Color.Blue, Color.DarkBlue)
        NlineTemperatura.DisplayOnAxis(StandardAxis.PrimaryY, False)
        NlineTemperatura.DisplayOnAxis(StandardAxis.SecondaryY, False)
        NlineTemperatura.DisplayOnAxis(m_BlueAxis.AxisId, True)

        NlineTemperatura.Name = "TAMB"
        NlineCanal2 = CreateLineSeries(Color.Gray, Color.DarkGray)
        NlineCanal2.DisplayOnAxis(StandardAxis.PrimaryY, False)
        NlineCanal2.DisplayOnAxis(StandardAxis.SecondaryY, False)
        NlineCanal2.DisplayOnAxis(m_Gray.AxisId, True)

        NlineCanal2.Name = "Canal 2"

        NlineCanal3 = CreateLineSeries(Color.Brown, Color.Brown)
        NlineCanal3.DisplayOnAxis(StandardAxis.PrimaryY, False)
        NlineCanal3.DisplayOnAxis(StandardAxis.SecondaryY, False)
        NlineCanal3.DisplayOnAxis(m_Brown.AxisId, True)

        NlineCanal3.Name = "Canal 3"


        NlineCanal4 = CreateLineSeries(Color.Black, Color.Black)
        NlineCanal4.DisplayOnAxis(StandardAxis.PrimaryY, False)
        NlineCanal4.DisplayOnAxis(StandardAxis.SecondaryY, False)
        NlineCanal4.DisplayOnAxis(m_Black.AxisId, True)

        NlineCanal4.Name = "Canal 4"


        ' configure a custom ruler style on the left axis
        Dim linearScaleConfigurator As New NLinearScaleConfigurator()
        ' Each axis gets a new configurator object, so changing one axis's colours does not affect
        ' another.
        m_RedAxis.ScaleConfigurator = linearScaleConfigurator

        ' configure its styles
        linearScaleConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkRed)
        linearScaleConfigurator.RulerStyle.BorderStyle.Color = Color.Red
        linearScaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.Red
        linearScaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.Red
        ' Only the red axis draws major grid lines, on the left and back walls, so the grid
        ' follows channel 0's scale.
        linearScaleConfigurator.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Left, ChartWallType.Back}
        linearScaleConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkRed)

        linearScaleConfigurator = New NLinearScaleConfigurator()
        m_GreenAxis.ScaleConfigurator = linearScaleConfigurator

        ' configure its styles
        linearScaleConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkGreen)
        linearScaleConfigurator.RulerStyle.BorderStyle.Color = Color.Green
        linearScaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.Green
        linearScaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.Green
        linearScaleConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkGreen)

        linearScaleConfigurator = New NLinearScaleConfigurator()
        m_BlueAxis.ScaleConfigurator = linearScaleConfigurator
        ' configure its styles
        linearScaleConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkBlue)
        linearScaleConfigurator.RulerStyle.BorderStyle.Color = Color.Blue
        linearScaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.Blue
        linearScaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.Blue
        linearScaleConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkBlue)

        linearScaleConfigurator = New NLinearScaleConfigurator()
        m_Gray.ScaleConfigurator = linearScaleConfigurator
        ' configure its styles
        linearScaleConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkGray)
        linearScaleConfigurator.RulerStyle.BorderStyle.Color = Color.Gray
        linearScaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.Gray
        linearScaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.Gray
        linearScaleConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkGray)

        linearScaleConfigurator = New NLinearScaleConfigurator()
        m_Brown.ScaleConfigurator = linearScaleConfigurator
        ' configure its styles
        linearScaleConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.Brown)
        linearScaleConfigurator.RulerStyle.BorderStyle.Color = Color.Brown
        linearScaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.Brown
        linearScaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.Brown
        linearScaleConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.Brown)

        linearScaleConfigurator = New NLinearScaleConfigurator()
        m_Black.ScaleConfigurator = linearScaleConfigurator
        ' configure its styles
        linearScaleConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.Black)
        linearScaleConfigurator.RulerStyle.BorderStyle.Color = Color.Black
        linearScaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.Black
        linearScaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.Black
        linearScaleConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.Black)

        ' position the axes in the areas from which they were docked
        UpdateAxisAnchors()

        ' force immidiate render of the upper layers (Panels)
        chartControl.Refresh()

        ' The X axis is stored in the field axis so ScrollBar_ValueChanged can read the thumb
        ' position later.
        axis = m_Chart.Axis(StandardAxis.PrimaryX)
        ' Set the callback to scroll bar events
        AddHandler axis.ScrollBar.ValueChanged, New EventHandler(AddressOf ScrollBar_ValueChanged)

        ' reset event to reload the historic data
        AddHandler axis.ScrollBar.Reset, New EventHandler(AddressOf ScrollBar_Reset)

        ' create the PrintDocument object
        m_PrintDocument = New System.Drawing.Printing.PrintDocument()

        ' assign the print page handler
        AddHandler m_PrintDocument.PrintPage, New System.Drawing.Printing.PrintPageEventHandler(AddressOf OnPrintPage)

    End Sub


    ''' <summary>
    ''' UseWaitCursor stays True for as long as SubHistoricoWTC211Chart takes, then it is cleared.
    ''' </summary>
    Private Sub ScrollBar_Reset(ByVal sender As Object, ByVal e As EventArgs)

        ' signal the user that the chart time may be long
        Application.UseWaitCursor = True

        SubHistoricoWTC211Chart()
        ' restore the default mouse cursor
        Application.UseWaitCursor = False

    End Sub

    ''' <summary>
    ''' Runs on every scroll-bar move. It refreshes the chart and the window controls, then looks up
    ''' the sample whose stored time text matches the thumb's position.
    ''' </summary>
    Private Sub ScrollBar_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' we need to make sure that the event comes not from UpdateScrollIntervals
        ' but from the clicking on the thumb track
        fblnCameFromScroll = True

        ' These two calls run before the database lookup, so the pickers and span controls already
        ' show the new window when the sample is read.
        Call ShowSeriesChart()
        Call UpdatePreviewChart()

        ' The scroll bar value is an OLE Automation date (days as a Double), so FromOADate turns
        ' it back into a Date.
        Dim dtmDate As Date = Date.FromOADate(axis.ScrollBar.Value)

        Dim datDataBase As DAO.Database
        Dim rsdRecordSet As DAO.Recordset
        Dim strSQL

        ' The database is opened on every scroll event and closed in the Finally block below.
        datDataBase = UpgradeSupport.DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)
        Dim qdfConsulta As DAO.QueryDef = Nothing
        rsdRecordSet = Nothing
        Try

        ' Parameters keep the sequence number and the time text out of the SQL string. The match
        ' is exact text equality on date_Time_Text.
        strSQL = "PARAMETERS prmSequencia Long, prmDateTimeText Text; SELECT * FROM WTC211_grafico WHERE Sequencia = [prmSequencia] AND date_Time_Text = [prmDateTimeText];"
        qdfConsulta = datDataBase.CreateQueryDef("", strSQL)
        qdfConsulta.Parameters("prmSequencia").Value = gstructDadosTrend.sintHistoricoSequencia
        ' Date.ToString uses the current culture's format, so a row is found only when
        ' date_Time_Text was stored in that same format.
        qdfConsulta.Parameters("prmDateTimeText").Value = dtmDate.ToString
        rsdRecordSet = qdfConsulta.OpenRecordset(DAO.RecordsetTypeEnum.dbOpenDynaset)

        ' The sample values are copied only when the fourth tool in the combo is selected and a
        ' matching row exists. In every other case the text boxes keep their previous contents.
        If InteractivityToolComboBox.SelectedIndex = 3 Then
            ' Get  Amostras Historico
            If rsdRecordSet.EOF = False Then

                ' Each box shows its column value only when its channel checkbox is ticked, and is
                ' cleared otherwise. Unticked channels therefore never show stale numbers.
                If chkCanal0.Checked Then
                    txtCanal0.Text = rsdRecordSet.Fields("EAI0").Value
                Else
                    txtCanal0.Text = String.Empty
                End If

                If chkCanal1.Checked Then
                    txtCanal1.Text = rsdRecordSet.Fields("EAI1").Value
                Else
                    txtCanal1.Text = String.Empty
                End If

                If chkTemp.Checked Then
                    txtTemp.Text = rsdRecordSet.Fields("TAMB").Value
                Else
                    txtTemp.Text = String.Empty
                End If

                If chkCanal2.Checked Then
                    txtCanal2.Text = rsdRecordSet.Fields("EAI2").Value
                Else
                    txtCanal2.Text = String.Empty
                End If

                If ChkCanal3.Checked Then
                    txtCanal3.Text = rsdRecordSet.Fields("EAI3").Value
                Else
                    txtCanal3.Text = String.Empty
                End If

                If ChkCanal4.Checked Then
                    txtCanal4.Text = rsdRecordSet.Fields("EAI4").Value
                Else
                    txtCanal4.Text = String.Empty
                End If

                txtAxisX.Text = dtmDate.ToString

            End If

        End If

        Finally
        ' Objects are closed in reverse order of opening, and the flag is reset here, so an
        ' exception in the lookup still leaves fblnCameFromScroll False.
        If rsdRecordSet IsNot Nothing Then rsdRecordSet.Close()
        If qdfConsulta IsNot Nothing Then qdfConsulta.Close()
        datDataBase.Close()
        fblnCameFromScroll = False
        End Try

        ' The cursor's X value is also an OLE Automation date. The Y value is rounded to three
        ' decimals, so 12.34567 shows as "12.346".
        XAxisTextBox.Text = Date.FromOADate(m_HorizontalAxisCursor.Value)
        YAxisTextBox.Text = Math.Round(m_VerticalAxisCursor.Value, 3).ToString()
    End Sub


    ''' <summary>
    ''' Reads the X axis's current paging window and copies it into the four pickers, the span text,
    ''' the time labels and the span-unit controls.
    ''' </summary>
    Private Sub UpdatePreviewChart()
        Try


            ' IIf evaluates both branches. If the paging view is not a date-time view,
            ' dateTimePaging is Nothing, the next line throws, and the empty Catch leaves every
            ' control unchanged.
            Dim dateTimePaging As NDateTimeAxisPagingView = CType((IIf(TypeOf chartControl.Charts(0).Axis(StandardAxis.PrimaryX).PagingView Is NDateTimeAxisPagingView, chartControl.Charts(0).Axis(StandardAxis.PrimaryX).PagingView, Nothing)), NDateTimeAxisPagingView)
            Dim dataMin As Date = dateTimePaging.Begin
            Dim timeMin As Date = dateTimePaging.Begin
            Dim timeSpMax As New TimeSpan(dateTimePaging.Length.Ticks)

            ' The window ends at Begin plus Length. For example, Begin 10:00:00 with a 3-hour
            ' length gives an end of 13:00:00.
            Dim dataMax As Date = dateTimePaging.Begin + timeSpMax
            Dim timeMax As Date = dateTimePaging.Begin + timeSpMax

            dtpDataInicial.Value = dataMin
            dtpTimeInicial.Value = timeMin
            dtpDataFinal.Value = dataMax
            dtpTimeFinal.Value = timeMax

            ' Whole days of the span count as hours: a span of 1 day 2 hours shows as 26:00:00.
            MaskedTextBox1.Text = Format(Fix((dtpTimeFinal.Value - dtpTimeInicial.Value).TotalHours), "00") & ":" & Format((dtpTimeFinal.Value - dtpTimeInicial.Value).Minutes, "00") & ":" & Format((dtpTimeFinal.Value - dtpTimeInicial.Value).Seconds, "00")

            ' "HH" is the 24-hour clock, so 14:05:00 shows as 14:05:00.
            lblTimeInicial.Text = Format(dtpTimeInicial.Value, "HH:mm:ss")
            lblTimeFinal.Text = Format(dtpTimeFinal.Value, "HH:mm:ss")

            ' The span is rebuilt from whole days, hours, minutes and seconds, which drops
            ' fractions of a second.
            Dim timMaxMin As New TimeSpan((dtpTimeFinal.Value - dtpTimeInicial.Value).Days, (dtpTimeFinal.Value - dtpTimeInicial.Value).Hours, (dtpTimeFinal.Value - dtpTimeInicial.Value).Minutes, (dtpTimeFinal.Value - dtpTimeInicial.Value).Seconds)

            ' The largest non-zero unit wins. For 2 h 30 min, Days is 0 and Hours is 2, so Hours
            ' is selected with value 2 and the 30 minutes are dropped. A span under one minute
            ' changes no option.
            If Math.Abs(timMaxMin.Days) > 0 Then
                optDias.Checked = True
                nUDDias.Value = timMaxMin.Days
            ElseIf Math.Abs(timMaxMin.Hours) > 0 Then
                optHoras.Checked = True
                nUDHoras.Value = timMaxMin.Hours
            ElseIf Math.Abs(timMaxMin.Minutes) > 0 Then
                optMinutos.Checked = True
                nUDMinutos.Value = timMaxMin.Minutes
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Applies the span chosen with the option buttons and up-down controls as an X-axis paging
    ''' window that ends at the end date picker's day plus the end time picker's time, then writes
    ''' the resulting window back into the pickers.
    ''' </summary>
    Private Sub SubUpdateScalaTempoX()

        Try
            Dim dtmScalaX As Date
            ' The date comes from the date picker and the time of day from the time picker. So
            ' 14:00:00 on the end day is used even if dtpDataFinal holds another time.
            dtmScalaX = New Date(dtpDataFinal.Value.Year, dtpDataFinal.Value.Month, dtpDataFinal.Value.Day, dtpTimeFinal.Value.Hour, dtpTimeFinal.Value.Minute, dtpTimeFinal.Value.Second)

            Dim dtmDateTimeInicial As New Date
            dtmDateTimeInicial = New Date(dtpDataInicial.Value.Year, dtpDataInicial.Value.Month, dtpDataInicial.Value.Day, dtpTimeInicial.Value.Hour, dtpTimeInicial.Value.Minute, dtpTimeInicial.Value.Second)

            Dim TimeSpTotal0 As TimeSpan = dtmScalaX - dtmDateTimeInicial

            ' Nothing changes unless the end is strictly after the start and the chart exists.
            If TimeSpTotal0.TotalSeconds <= 0 Or m_Chart Is Nothing Then Exit Sub

            Dim datePaging As NDateTimeAxisPagingView
            Dim timIntervalo As TimeSpan
            ' The window always ends at the end time and starts one interval earlier. With Hours
            ' chosen and a value of 3, an end of 14:00:00 gives a window of 11:00:00 to 14:00:00.
            ' The start pickers only take part in the check above.
            If optMinutos.Checked Then
                timIntervalo = New TimeSpan(0, nUDMinutos.Value, 0)
                ' The up-down value is truncated to an integer for the paging length, matching the
                ' whole-unit TimeSpan used for the start.
                datePaging = New NDateTimeAxisPagingView(dtmScalaX - timIntervalo, New NDateTimeSpan(CInt(Fix(nUDMinutos.Value)), NDateTimeUnit.Minute))
                datePaging.Enabled = True
            ElseIf optHoras.Checked Then
                timIntervalo = New TimeSpan(nUDHoras.Value, 0, 0)
                datePaging = New NDateTimeAxisPagingView(dtmScalaX - timIntervalo, New NDateTimeSpan(CInt(Fix(nUDHoras.Value)), NDateTimeUnit.Hour))
                datePaging.Enabled = True
            Else
                timIntervalo = New TimeSpan(nUDDias.Value, 0, 0, 0, 0)
                datePaging = New NDateTimeAxisPagingView(dtmScalaX - timIntervalo, New NDateTimeSpan(CInt(Fix(nUDDias.Value)), NDateTimeUnit.Day))
                datePaging.Enabled = True
            End If

            ' Assigning the new paging view replaces whatever window the X axis showed before.
            m_Chart.Axis(StandardAxis.PrimaryX).PagingView = datePaging

            ' allow the user to reset view range of the scroll bar
            m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = True

            ' The scroll tool is added only if none exists, so calling this method repeatedly does
            ' not stack duplicate tools.
            If Not ChartControl.Controller.Tools.OfType(Of NAxisScrollTool)().Any() Then ChartControl.Controller.Tools.Add(New NAxisScrollTool)

            Dim dataMin As Date = datePaging.Begin
            Dim timeMin As Date = datePaging.Begin
            Dim timeSpMax As New TimeSpan(datePaging.Length.Ticks)

            Dim dataMax As Date = datePaging.Begin + timeSpMax
            Dim timeMax As Date = datePaging.Begin + timeSpMax

            ' The pickers are rewritten from the window actually applied, so they show the
            ' interval-based start rather than what the user typed.
            dtpDataInicial.Value = dataMin
            dtpTimeInicial.Value = timeMin
            dtpDataFinal.Value = dataMax
            dtpTimeFinal.Value = timeMax

            MaskedTextBox1.Text = Format(Fix((dtpTimeFinal.Value - dtpTimeInicial.Value).TotalHours), "00") & ":" & Format((dtpTimeFinal.Value - dtpTimeInicial.Value).Minutes, "00") & ":" & Format((dtpTimeFinal.Value - dtpTimeInicial.Value).Seconds, "00")

            lblTimeInicial.Text = Format(dtpTimeInicial.Value, "HH:mm:ss")
            lblTimeFinal.Text = Format(dtpTimeFinal.Value, "HH:mm:ss")

            ' The chart is redrawn at once so the new window and reset button appear.
            chartControl.Refresh()

        Catch e As Exception
            ' Any failure above, such as an invalid date built from the pickers, ends here with
            ' only a generic message.
            MsgBox("Internal error!", MsgBoxStyle.Critical)
        End Try

    End Sub


End Class
