Imports System.Data.OleDb
Imports DAO
Imports Nevron
Imports Nevron.Chart
Imports Nevron.Chart.WinForm
Imports Nevron.GraphicsCore
Imports Nevron.Dom

Public Class frmWMB101_Chart

#Region "Varaiveis"
    ''' <summary>
    ''' The default chart, Charts(0). Initialize sets it before CreateLineSeries adds series to it,
    ''' and Sub_LoadControls sets it again; UpdateAxis and SubUpdateScalaTempoX return early while
    ''' it is Nothing.
    ''' </summary>
    Private m_Chart As NChart = Nothing
    ''' <summary>
    ''' Primary Y axis; its red scale is the one Entrada is drawn against and the only one given
    ''' grid lines.
    ''' </summary>
    Private m_RedAxis As NAxis
    ''' <summary>
    ''' Secondary Y axis with the green scale for Saida. It starts hidden, and only ShowScale(True)
    ''' makes it visible.
    ''' </summary>
    Private m_GreenAxis As NAxis
    Private m_BlueAxis As NAxis
    Private m_DateTimeScale As NDateTimeScaleConfigurator
    Private dataBindingManager As NDataBindingManager
    ''' <summary>
    ''' Entrada series: red line, filled from the Entrada column and put on PrimaryY when data is
    ''' loaded.
    ''' </summary>
    Private NlineEntrada As NLineSeries
    ''' <summary>
    ''' Saida series: green line, filled from the Saida column and put on SecondaryY when data is
    ''' loaded; ShowScale may also place it on PrimaryY.
    ''' </summary>
    Private NlineSaida As NLineSeries

    ''' <summary>
    ''' Copies of the four picker values, refreshed in Load and after each picker's ValueChanged
    ''' handler has rebuilt the view.
    ''' </summary>
    Private dtDataInicial As Date
    Private dtTimeInicial As Date
    Private dtDataFinal As Date
    Private dtTimeFinal As Date

    ''' <summary>
    ''' Separate cursors whose snap mode chartControl_MouseDown sets on each click; the cursors that
    ''' fill the X and Y readout boxes are m_HorizontalAxisCursor and m_VerticalAxisCursor.
    ''' </summary>
    Private horzAxisCursor As NAxisCursor = New NAxisCursor()
    Private vertAxisCursor As NAxisCursor = New NAxisCursor()
    ''' <summary>
    ''' Cursor on the X axis; its Value is an OLE Automation date, so readers convert it with
    ''' Date.FromOADate.
    ''' </summary>
    Private m_HorizontalAxisCursor As NAxisCursor
    ''' <summary>
    ''' Cursor placed on PrimaryY or SecondaryY according to CursorPen; its Value is shown rounded
    ''' to three decimals.
    ''' </summary>
    Private m_VerticalAxisCursor As NAxisCursor
    ''' <summary>
    ''' Created once in the constructor and reused whenever the Data Cursor or Data Zoom item is
    ''' chosen, so their settings carry over between switches.
    ''' </summary>
    Private m_DataCursorTool As NDataCursorTool
    Private m_DataZoomTool As NDataZoomTool
    ''' <summary>
    ''' Set only by UpdateCursorFromControls. The interactivity combo handler clears their cursors,
    ''' so CursorPen must have a selection before that combo gets one, and Sub_LoadControls keeps
    ''' that order.
    ''' </summary>
    Private primaryXAxis As NAxis
    Private primaryYAxis As NAxis
    ''' <summary>
    ''' Primary X axis, whose scroll bar raises ScrollBar_ValueChanged and ScrollBar_Reset.
    ''' </summary>
    Private axis As NAxis
    Private axisY As NAxis
    ''' <summary>
    ''' True while code writes the pickers itself. SubUpdateScalaTempoXFromDateTimePicker then
    ''' returns at once, so no single picker write rebuilds the window from pickers that are not yet
    ''' written.
    ''' </summary>
    Private fblnControlChart As Boolean
    ''' <summary>
    ''' True only during ScrollBar_ValueChanged. Both window builders return while it is set,
    ''' because UpdatePreviewChart copies the scrolled window into the pickers, radios and count
    ''' boxes, and their handlers would otherwise rebuild the view the scroll just made.
    ''' </summary>
    Private fblnCameFromScroll As Boolean
    ''' <summary>
    ''' Document behind the print preview in NButton1_Click; OnPrintPage draws its page.
    ''' </summary>
    Private m_PrintDocument As System.Drawing.Printing.PrintDocument
    
#End Region

    ''' <summary>
    ''' Builds the chart in Initialize before Load runs, so Sub_LoadControls and the handlers it
    ''' fires find the axes and series in place. The form becomes an MDI child of the default
    ''' frmMain instance, which is shown first.
    ''' </summary>
    Public Sub New()

        ' the call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        Me.MdiParent = frmMain
        frmMain.Show()
        Me.Initialize()
        ' "HH" is the 24-hour clock, so 14:05:09 shows as 14:05:09.
        Me.lblTimeInicial.Text = Format(Date.Now, "HH:mm:ss")
        Me.lblTimeFinal.Text = Format(Date.Now, "HH:mm:ss")

        ' Both tools are made here, after Initialize, and held for reuse by the interactivity
        ' combo.
        m_DataCursorTool = New NDataCursorTool()
        m_DataZoomTool = New NDataZoomTool()
    End Sub
    ''' <summary>
    ''' Sets up everything drawn: background, header label, chart bounds, both Y scales, the two
    ''' series, the scroll bar handlers and the print handler. Each call adds another header and two
    ''' more series, so it runs once, from the constructor.
    ''' </summary>
    Public Sub Initialize()
        '
        ' Set basic chart settings
        '
        Me.chartControl.Settings.RenderDevice = RenderDevice.GDIPlus
        ' Horizontal gradient from white to a pale blue-grey behind the whole control.
        Me.chartControl.BackgroundStyle.FillStyle = New NGradientFillStyle(GradientStyle.Horizontal, GradientVariant.Variant2, Color.White, Color.FromArgb(234, 234, 244))

        ' Add a header
        Dim header As NLabel = chartControl.Labels.AddHeader("Trend")

        ' Set the header text style
        header.TextStyle.TextFormat = TextFormat.XML
        header.TextStyle.FontStyle = New NFontStyle("Palatino Linotype", 18, FontStyle.Italic)

        ' Set new text fill style
        header.TextStyle.FillStyle = New NGradientFillStyle(Color.SlateGray, Color.DarkSlateBlue)

        ' Align the text horizontally
        header.TextStyle.StringFormatStyle.HorzAlign = HorzAlign.Center

        ' Set the shadow type
        header.TextStyle.ShadowStyle.Type = ShadowType.LinearBlur
        header.TextStyle.ShadowStyle.Color = Color.White

        ' Align the header at the bottom right
        header.ContentAlignment = System.Drawing.ContentAlignment.BottomRight

        ' Set the header location
        header.Location = New NPointL(New NLength(2, NRelativeUnit.ParentPercentage), New NLength(2, NRelativeUnit.ParentPercentage))

        '
        ' Setup the chart bounds and docking
        '
        ' Get a reference to the default chart
        m_Chart = Me.chartControl.Charts(0)

        ' Set the chart content bounds mode to be Stretch
        m_Chart.BoundsMode = BoundsMode.Stretch

        ' Give the chart a location
        m_Chart.Location = New NPointL(New NLength(5, NRelativeUnit.ParentPercentage), New NLength(15, NRelativeUnit.ParentPercentage))

        '
        ' Setup the chart axes
        '
        ' Get references to the Y axes
        m_RedAxis = m_Chart.Axis(StandardAxis.PrimaryY)
        ' SecondaryY starts hidden; ShowScale turns it on when chkShowScale is checked.
        m_GreenAxis = m_Chart.Axis(StandardAxis.SecondaryY)
        m_GreenAxis.Visible = False


        '
        ' Setup the chart series
        '
        ' 1st Line series
        Me.NlineEntrada = CreateLineSeries(Color.Red, Color.DarkRed)
        ' New series start detached from PrimaryY; SubUpdateWMB101Chart and
        ' SubHistoricoWMB101Chart attach each series to its axis after the data is filled.
        Me.NlineEntrada.DisplayOnAxis(StandardAxis.PrimaryY, False)
        NlineEntrada.Name = "Entrada"

        ' // 2nd Line series
        Me.NlineSaida = CreateLineSeries(Color.Green, Color.DarkGreen)
        Me.NlineSaida.DisplayOnAxis(StandardAxis.PrimaryY, False)
        ' Saida is detached from both Y axes until loading puts it on SecondaryY.
        Me.NlineSaida.DisplayOnAxis(StandardAxis.SecondaryY, False)
        NlineSaida.Name = "Saida"

        '
        ' Set ruler scale configurators and styles
        '
        Dim linearScaleConfigurator As NLinearScaleConfigurator

        ' Red scale
        linearScaleConfigurator = New NLinearScaleConfigurator()
        m_RedAxis.ScaleConfigurator = linearScaleConfigurator
        linearScaleConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkRed)
        linearScaleConfigurator.RulerStyle.BorderStyle.Color = Color.Red
        linearScaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.Red
        linearScaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.Red
        ' Grid lines are set only on the red scale, drawn on the back and left walls; the green
        ' scale's configurator sets none.
        linearScaleConfigurator.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Back, ChartWallType.Left}
        linearScaleConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkRed)

        ' // Green scale
        linearScaleConfigurator = New NLinearScaleConfigurator()
        m_GreenAxis.ScaleConfigurator = linearScaleConfigurator
        linearScaleConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkGreen)
        linearScaleConfigurator.RulerStyle.BorderStyle.Color = Color.Green
        linearScaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.Green
        linearScaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.Green
        linearScaleConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkGreen)

        ' // Update the axis anchor
        UpdateAxisAnchors()
        Me.chartControl.Refresh()

        ' Kept for the scroll handlers; ScrollBar_ValueChanged reads axis.ScrollBar.Value through
        ' it.
        axis = m_Chart.Axis(StandardAxis.PrimaryX)

        AddHandler axis.ScrollBar.ValueChanged, AddressOf ScrollBar_ValueChanged
        AddHandler axis.ScrollBar.Reset, AddressOf ScrollBar_Reset

        ' Page setup and preview in NButton1_Click use this document, and OnPrintPage draws its
        ' page.
        m_PrintDocument = New System.Drawing.Printing.PrintDocument()

        '' Set up the handler for the printing events.
        AddHandler m_PrintDocument.PrintPage, New System.Drawing.Printing.PrintPageEventHandler(AddressOf OnPrintPage)

    End Sub
    ''' <summary>
    ''' Reset button on the X scroll bar: reloads the whole history sequence.
    ''' SubHistoricoWMB101Chart catches the exceptions raised inside its Try block, which lets the
    ''' next line clear the wait cursor.
    ''' </summary>
    Private Sub ScrollBar_Reset(ByVal sender As Object, ByVal e As EventArgs)
        Application.UseWaitCursor = True
        Call SubHistoricoWMB101Chart()
        Application.UseWaitCursor = False
    End Sub
    ''' <summary>
    ''' Runs on each scroll step. The flag covers the whole handler so the picker and count-box
    ''' writes made by UpdatePreviewChart do not rebuild the window. The row logged at the scrolled
    ''' time is then looked up to fill the value boxes when the Scroll tool is active, and the
    ''' cursor readouts are refreshed.
    ''' </summary>
    Private Sub ScrollBar_ValueChanged(ByVal sender As Object, ByVal e As EventArgs)
        Dim dtpData As DateTime
        Dim db As DAO.Database
        Dim rs As DAO.Recordset
        Dim strPathBase As String
        Dim strSQL As String
        '
        Me.fblnCameFromScroll = True
        ' Reapplies series visibility and the legend from the check boxes; unticked series also
        ' get their value boxes emptied here.
        Call Me.ShowSeriesChart()
        Me.UpdatePreviewChart()
        ' ScrollBar.Value is an OLE Automation date: whole days plus the fraction of a day, so a
        ' fraction of .5 is noon.
        dtpData = DateTime.FromOADate(axis.ScrollBar.Value)

        strPathBase = gstructDadosTrend.strPathFileHistoricoTrend
        ' Opens the trend file through DAO for this one lookup; it is closed again after the
        ' lookup.
        db = UpgradeSupport.DAODBEngine_definst.OpenDatabase(strPathBase)
        ' The row is matched on its text column, not on Date_Time: date_Time_Text holds
        ' Date.Now.ToString from the moment of logging, so dtpData.ToString must produce the same
        ' text in the same culture. A scroll value that falls in a second with no logged row
        ' matches nothing.
        strSQL = "SELECT * FROM WMB101_grafico WHERE Sequencia = " & gstructDadosTrend.sintHistoricoSequencia & " AND date_Time_Text = '" & dtpData.ToString & "';"
        rs = db.OpenRecordset(strSQL, Type:=RecordsetTypeEnum.dbOpenDynaset)

        ' Index 3 is the Scroll Bar item added in Sub_LoadControls; in other modes the value boxes
        ' are left as they are.
        If InteractivityToolComboBox.SelectedIndex = 3 Then
            ' EOF right after opening means no row for this time, and the boxes keep their
            ' previous values.
            If rs.EOF = False Then
                If Me.chkEntrada.Checked Then
                    ' A value is shown only for a series whose check box is ticked; an unticked
                    ' one gets an empty box.
                    Me.txtEntrada.Text = rs.Fields("Entrada").Value
                Else
                    Me.txtEntrada.Text = String.Empty
                End If
                If Me.chkSaida.Checked Then
                    Me.txtSaida.Text = rs.Fields("Saida").Value
                Else
                    Me.txtSaida.Text = String.Empty
                End If
                Me.txtAxisX.Text = dtpData.ToString
            End If
        End If
        rs.Close()
        db.Close()
        ' Same readout as OnValueChanged: X as a date, Y rounded to three places, so 12.34567
        ' shows as 12.346.
        Me.XAxisTextBox.Text = CStr(Date.FromOADate(m_HorizontalAxisCursor.Value))
        Me.YAxisTextBox.Text = Math.Round(m_VerticalAxisCursor.Value, 3).ToString()
        Me.fblnCameFromScroll = False

    End Sub
    ''' <summary>
    ''' Copies the current X window back into the controls. The pickers get its begin and end, the
    ''' duration box and time labels are redrawn, and the radios and count boxes take its largest
    ''' whole unit. Called only from ScrollBar_ValueChanged, whose flag keeps the handlers these
    ''' writes fire from rebuilding the window.
    ''' </summary>
    Private Sub UpdatePreviewChart()
        Try
            ' IIf yields Nothing when the paging view is of another type; reading Begin then
            ' throws, and the empty Catch leaves every control unchanged.
            Dim axis As NDateTimeAxisPagingView = DirectCast(IIf(TypeOf chartControl.Charts(0).Axis(StandardAxis.PrimaryX).PagingView Is NDateTimeAxisPagingView, chartControl.Charts(0).Axis(StandardAxis.PrimaryX).PagingView, Nothing), NDateTimeAxisPagingView)
            Dim dtpBegin As Date = axis.Begin
            Me.dtpDataInicial.Value = axis.Begin
            Me.dtpTimeInicial.Value = axis.Begin
            ' Length is a span of ticks, so a view beginning at 10:00 with a 2-hour length puts
            ' 10:00 and 12:00 in the pickers.
            Dim tsAxis As TimeSpan = New TimeSpan(axis.Length.Ticks)
            dtpDataFinal.Value = axis.Begin + tsAxis
            dtpTimeFinal.Value = axis.Begin + tsAxis
            ' Whole days of the window count as hours, so a 26-hour window shows as 26:00.
            Me.MaskedTextBox1.Text = Format(Fix((Me.dtpTimeFinal.Value - Me.dtpTimeInicial.Value).TotalHours), "00") & ":" & Format((Me.dtpTimeFinal.Value - Me.dtpTimeInicial.Value).Minutes, "00") & ":" & Format((Me.dtpTimeFinal.Value - Me.dtpTimeInicial.Value).Seconds, "00")

            Me.lblTimeInicial.Text = Format(Me.dtpTimeInicial.Value, "HH:mm:ss")
            Me.lblTimeFinal.Text = Format(Me.dtpTimeFinal.Value, "HH:mm:ss")

            ' objetos para realizar a transferencia do time span para 
            ' os conts dos radiobuttons e do times spans
            Dim tsDif As New TimeSpan((Me.dtpTimeFinal.Value - Me.dtpTimeInicial.Value).Days, (Me.dtpTimeFinal.Value - Me.dtpTimeInicial.Value).Hours, (Me.dtpTimeFinal.Value - Me.dtpTimeInicial.Value).Minutes, (Me.dtpTimeFinal.Value - Me.dtpTimeInicial.Value).Seconds)
            ' The largest non-zero part picks the unit: 1 day 3 h sets optDias with a count of 1,
            ' and 45 min sets optMinutos with 45. A window under one minute changes no radio. A
            ' count outside a box's range throws, and the empty Catch swallows it.
            If Math.Abs(tsDif.Days) > 0 Then
                Me.optDias.Checked = True
                Me.nUDDias.Value = CDec(tsDif.Days)

            ElseIf Math.Abs(tsDif.Hours) > 0 Then
                Me.optHoras.Checked = True
                Me.nUDHoras.Value = CDec(tsDif.Hours)

            ElseIf Math.Abs(tsDif.Minutes) > 0 Then
                Me.optMinutos.Checked = True
                Me.nUDMinutos.Value = CDec(tsDif.Minutes)
            End If

        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds the window from the unit radios and count boxes, anchored at the end pickers: with
    ''' the end at 15:30, optHoras and a count of 2, the view runs from 13:30 to 15:30. The new
    ''' begin and end are then written back into the pickers, the duration box and the time labels.
    ''' Called from the radio and count-box handlers, and skipped during a scroll.
    ''' </summary>
    Private Sub SubUpdateScalaTempoX()

        Dim logging_End As DateTime
        Dim logging_Begin As DateTime
        Try
            If Me.fblnCameFromScroll Then
                Exit Sub
            End If
            ' Update the DateTime scale within the current date/times intervals

            ' Determine the selected unit size
            logging_End = New DateTime(Me.dtpDataFinal.Value.Year, Me.dtpDataFinal.Value.Month, Me.dtpDataFinal.Value.Day, Me.dtpTimeFinal.Value.Hour, Me.dtpTimeFinal.Value.Minute, Me.dtpTimeFinal.Value.Second)
            logging_Begin = New DateTime(Me.dtpDataInicial.Value.Year, Me.dtpDataInicial.Value.Month, Me.dtpDataInicial.Value.Day, Me.dtpTimeInicial.Value.Hour, Me.dtpTimeInicial.Value.Minute, Me.dtpTimeInicial.Value.Second)
            Dim tsDif As TimeSpan = logging_End - logging_Begin
            Dim dblDifSeconds As Double = tsDif.TotalSeconds
            ' A zero or negative span, or a chart not built yet (the designer's optMinutos while the
            ' pickers' clock crosses a second), leaves the axis unchanged.
            If dblDifSeconds <= 0 Or m_Chart Is Nothing Then
                Exit Sub
            End If
            Dim pagingView As NDateTimeAxisPagingView
            Dim tsPeriodo As TimeSpan

            ' The Else branch also runs when no radio is checked, using the day count.
            If Me.optMinutos.Checked Then
                tsPeriodo = New TimeSpan(0, Convert.ToInt32(Me.nUDMinutos.Value), 0)

                pagingView = New NDateTimeAxisPagingView(logging_End - tsPeriodo, New NDateTimeSpan(Convert.ToInt32(Fix(Me.nUDMinutos.Value)), NDateTimeUnit.Minute))
                pagingView.Enabled = True

            ElseIf Me.optHoras.Checked Then
                tsPeriodo = New TimeSpan(Convert.ToInt32(Me.nUDHoras.Value), 0, 0)

                pagingView = New NDateTimeAxisPagingView(logging_End - tsPeriodo, New NDateTimeSpan(Convert.ToInt32(Fix(Me.nUDHoras.Value)), NDateTimeUnit.Hour))
                pagingView.Enabled = True

            Else
                tsPeriodo = New TimeSpan(Convert.ToInt32(Me.nUDDias.Value), 0, 0, 0, 0)

                pagingView = New NDateTimeAxisPagingView(logging_End - tsPeriodo, New NDateTimeSpan(Convert.ToInt32(Fix(Me.nUDDias.Value)), NDateTimeUnit.Day))
                pagingView.Enabled = True

            End If
            ' Update the date time axis
            m_Chart.Axis(StandardAxis.PrimaryX).PagingView = pagingView
            m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = True

            ' A scroll tool is added only when the controller has none yet.
            If Not chartControl.Controller.Tools.OfType(Of NAxisScrollTool)().Any() Then chartControl.Controller.Tools.Add(New NAxisScrollTool())

            Dim dtpBegin As Date = pagingView.Begin
            ' fblnControlChart keeps the pickers' ValueChanged handlers from rebuilding the view
            ' and count chosen above from pickers that are only half updated.
            Me.fblnControlChart = True
            Me.dtpDataInicial.Value = pagingView.Begin
            Me.dtpTimeInicial.Value = pagingView.Begin

            ' The pickers take the view's own begin and length, which match logging_End minus the
            ' chosen count.
            Dim tsAxis As TimeSpan = New TimeSpan(pagingView.Length.Ticks)
            Me.dtpDataFinal.Value = pagingView.Begin + tsAxis
            Me.dtpTimeFinal.Value = pagingView.Begin + tsAxis
            Me.fblnControlChart = False
            Me.MaskedTextBox1.Text = Format(Fix((Me.dtpTimeFinal.Value - Me.dtpTimeInicial.Value).TotalHours), "00") & ":" & Format((Me.dtpTimeFinal.Value - Me.dtpTimeInicial.Value).Minutes, "00") & ":" & Format((Me.dtpTimeFinal.Value - Me.dtpTimeInicial.Value).Seconds, "00")
            Me.lblTimeInicial.Text = Format(Me.dtpTimeInicial.Value, "HH:mm:ss")
            Me.lblTimeFinal.Text = Format(Me.dtpTimeFinal.Value, "HH:mm:ss")

            Me.chartControl.Refresh()

        Catch

' Any exception raised above ends here with a generic message.
MsgBox("Internal error!", MsgBoxStyle.Critical)

        End Try
    End Sub
    ''' <summary>
    ''' Runs when the user edits a picker. The window starts at the begin pickers and is the span
    ''' cut down to whole units of its largest part: 2 days 5 h gives 2 days, and 3 h 40 min gives 3
    ''' hours. A span under one minute gets a window of its seconds.
    ''' </summary>
    Private Sub SubUpdateScalaTempoXFromDateTimePicker()
        Dim logging_End As DateTime
        Dim logging_Begin As DateTime
        Dim tsDif As TimeSpan
        Dim pagingView As NDateTimeAxisPagingView = Nothing

        Try
            ' Skipped while code writes the pickers (fblnControlChart) or while a scroll is being
            ' copied into them (fblnCameFromScroll).
            If Me.fblnControlChart = True Then
                Exit Sub
            End If
            If Me.fblnCameFromScroll Then
                Exit Sub
            End If
            ' Determine the selected unit size
            logging_End = New DateTime(Me.dtpDataFinal.Value.Year, Me.dtpDataFinal.Value.Month, Me.dtpDataFinal.Value.Day, Me.dtpTimeFinal.Value.Hour, Me.dtpTimeFinal.Value.Minute, Me.dtpTimeFinal.Value.Second)
            logging_Begin = New DateTime(Me.dtpDataInicial.Value.Year, Me.dtpDataInicial.Value.Month, Me.dtpDataInicial.Value.Day, Me.dtpTimeInicial.Value.Hour, Me.dtpTimeInicial.Value.Minute, Me.dtpTimeInicial.Value.Second)
            tsDif = logging_End - logging_Begin

            ' An end before the begin shows a warning and leaves the view as it is; equal times
            ' leave it without a message.
            If tsDif.TotalDays < 0 Then
                MsgBox("Data/hora final deve ser superior a data/hora inicial.", vbExclamation)
                Exit Sub
            ElseIf tsDif.TotalSeconds = 0 Then
                Exit Sub
            End If

            ' Days, Hours and Minutes are parts, not totals, so 1 day 0 h 30 min takes the Days
            ' branch and the 30 minutes are cut off.
            If tsDif.Days > 0 Then
                pagingView = New NDateTimeAxisPagingView(logging_Begin, New NDateTimeSpan(Fix(tsDif.Days), NDateTimeUnit.Day))
                pagingView.Enabled = True

            ElseIf tsDif.Hours > 0 Then
                pagingView = New NDateTimeAxisPagingView(logging_Begin, New NDateTimeSpan(Fix(tsDif.Hours), NDateTimeUnit.Hour))
                pagingView.Enabled = True

            ElseIf tsDif.Minutes > 0 Then
                pagingView = New NDateTimeAxisPagingView(logging_Begin, New NDateTimeSpan(Fix(tsDif.Minutes), NDateTimeUnit.Minute))
                pagingView.Enabled = True

            Else
                pagingView = New NDateTimeAxisPagingView(logging_Begin, New NDateTimeSpan(Fix(tsDif.Seconds), NDateTimeUnit.Second))
                pagingView.Enabled = True
            End If

            ' Update the date time axis
            Me.chartControl.Charts(0).Axis(StandardAxis.PrimaryX).PagingView = pagingView
            ' Need to show the scrollbar !!!
            Me.chartControl.Charts(0).Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = True
            ' The scroll tool is added only when the controller holds none, so repeated edits do
            ' not stack tools.
            If Not chartControl.Controller.Tools.OfType(Of NAxisScrollTool)().Any() Then chartControl.Controller.Tools.Add(New NAxisScrollTool())

            ' Days count as hours here: a 26-hour span shows as 26:00.
            Me.MaskedTextBox1.Text = Format(Fix((logging_End - logging_Begin).TotalHours), "00") & ":" & Format((logging_End - logging_Begin).Minutes, "00") & ":" & Format((logging_End - logging_Begin).Seconds, "00")

            Me.lblTimeInicial.Text = Format(Me.dtpTimeInicial.Value, "HH:mm:ss")
            Me.lblTimeFinal.Text = Format(Me.dtpTimeFinal.Value, "HH:mm:ss")

            ' objetos para realizar a transferencia do time span para 
            ' os conts dos radiobuttons e do times spans
            If Math.Abs(tsDif.Days) > 0 Then
                Me.optDias.Checked = True
                Me.nUDDias.Value = CDec(tsDif.Days)

            ElseIf Math.Abs(tsDif.Hours) > 0 Then
                Me.optHoras.Checked = True
                Me.nUDHoras.Value = CDec(tsDif.Hours)

            ElseIf Math.Abs(tsDif.Minutes) > 0 Then
                Me.optMinutos.Checked = True
                Me.nUDMinutos.Value = CDec(tsDif.Minutes)
            End If

            Me.chartControl.Refresh()
        Catch

            MsgBox("Internal error!", MsgBoxStyle.Critical)

        End Try
    End Sub
    ''' <summary>
    ''' Puts both Y axes in the same front-left dock zone, so when the green scale is visible it
    ''' sits on the same side as the red one.
    ''' </summary>
    Private Sub UpdateAxisAnchors()
        ' // Dock both Y axes in the front left zone
        m_RedAxis.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)
        m_GreenAxis.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)
        Me.chartControl.Refresh()
    End Sub
    ''' <summary>
    ''' Makes the legend and series visibility follow chkEntrada and chkSaida. The legend is in
    ''' Manual mode and cleared first, so it lists exactly the ticked series, each with a 3-pixel
    ''' mark in its line colour. An unticked series is hidden and its value box emptied.
    ''' </summary>
    Private Sub ShowSeriesChart()
        Dim legendItemCellData As NLegendItemCellData
        Dim mark As NLegendItemCellData
        Dim legend As NLegend = chartControl.Legends.Item(0)
        legend.Visible = True
        legend.Mode = LegendMode.Manual
        legend.Data.Items.Clear()

        If Me.chkEntrada.Checked Then
            Me.NlineEntrada.Visible = True
            legendItemCellData = New NLegendItemCellData
            legendItemCellData.Text = "Entrada"
            legendItemCellData.MarkShape = LegendMarkShape.Rectangle
            ' mark and legendItemCellData refer to the same object, so the style set through mark
            ' is on the item that gets added.
            mark = legendItemCellData
            mark.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
            mark.MarkLineStyle.Color = Color.Red
            legend.Data.Items.Add(mark)
        Else
            Me.NlineEntrada.Visible = False
            Me.txtEntrada.Text = String.Empty
        End If

        If Me.chkSaida.Checked Then
            legendItemCellData = New NLegendItemCellData
            legendItemCellData.Text = "Saida"
            legendItemCellData.MarkShape = LegendMarkShape.Rectangle
            mark = legendItemCellData
            mark.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
            mark.MarkLineStyle.Color = Color.Green
            legend.Data.Items.Add(mark)
            Me.NlineSaida.Visible = True
        Else
            Me.NlineSaida.Visible = False
            Me.txtSaida.Text = String.Empty
        End If
        Me.chartControl.Refresh()
    End Sub
    ''' <summary>
    ''' Places the window at the newest sample: the last row's Date_Time minus the chosen count.
    ''' With the last sample at 14:20, optMinutos and a count of 30, the view runs from 13:50 to
    ''' 14:20, and the pickers, labels and duration box show that. Rows are taken as ordered oldest
    ''' first, and the caller's query orders them by IndexTotal. An empty table throws
    ''' IndexOutOfRangeException; that and any other exception are swallowed, and the axis stays as
    ''' it was.
    ''' </summary>
    Private Sub UpdateAxis(Optional ByRef pDT_Inicial As DataTable = Nothing)
        If m_Chart Is Nothing Then
            Return
        End If
        Dim tsPeriodo As TimeSpan
        Try
            Dim logging_End As DateTime = pDT_Inicial.Rows.Item(pDT_Inicial.Rows.Count - 1).Item("Date_Time")
            Dim logging_Begin As DateTime = pDT_Inicial.Rows.Item(0).Item("Date_Time")

            Dim tsDif As TimeSpan = logging_End - logging_Begin

            Dim pagingView As NDateTimeAxisPagingView

            If Me.optMinutos.Checked Then
                tsPeriodo = New TimeSpan(0, Convert.ToInt32(Me.nUDMinutos.Value), 0)

                pagingView = New NDateTimeAxisPagingView(logging_End - tsPeriodo, New NDateTimeSpan(Convert.ToInt32(Fix(Me.nUDMinutos.Value)), NDateTimeUnit.Minute))


            ElseIf Me.optHoras.Checked Then
                tsPeriodo = New TimeSpan(Convert.ToInt32(Me.nUDHoras.Value), 0, 0)

                pagingView = New NDateTimeAxisPagingView(logging_End - tsPeriodo, New NDateTimeSpan(Convert.ToInt32(Fix(Me.nUDHoras.Value)), NDateTimeUnit.Hour))

            Else

                tsPeriodo = New TimeSpan(Convert.ToInt32(Me.nUDDias.Value), 0, 0, 0, 0)

                pagingView = New NDateTimeAxisPagingView(logging_End - tsPeriodo, New NDateTimeSpan(Convert.ToInt32(Fix(Me.nUDDias.Value)), NDateTimeUnit.Day))
            End If
            pagingView.Enabled = True
            ' Update the date time axis
            m_Chart.Axis(StandardAxis.PrimaryX).PagingView = pagingView

            m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = True

            If Not chartControl.Controller.Tools.OfType(Of NAxisScrollTool)().Any() Then chartControl.Controller.Tools.Add(New NAxisScrollTool())

            ' Guards the picker writes below so their handlers do not rebuild the view just set.
            fblnControlChart = True
            lblTimeInicial.Text = Format(logging_End - tsPeriodo, "HH:mm:ss")
            Me.dtpTimeInicial.Value = logging_End - tsPeriodo
            Me.dtpDataInicial.Value = logging_End - tsPeriodo
            Dim tsInicial As DateTime = logging_End - tsPeriodo
            lblTimeFinal.Text = Format(logging_End, "HH:mm:ss")
            Me.dtpTimeFinal.Value = logging_End
            Me.dtpDataFinal.Value = logging_End
            ' tsInicial is the window begin, so the duration box shows the chosen count, such as
            ' 00:30:00 for 30 minutes.
            Me.MaskedTextBox1.Text = Format(Fix((logging_End - tsInicial).TotalHours), "00") & ":" & Format((logging_End - tsInicial).Minutes, "00") & ":" & Format((logging_End - tsInicial).Seconds, "00")
            fblnControlChart = False

            chartControl.Refresh()
        Catch ex As System.IndexOutOfRangeException

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Logs one sample and appends it as a row to WMB101_grafico in the trend file. The row gets
    ''' the next Index and IndexTotal, the Entrada and Saida readings (zeros when pblnErrorLeitura
    ''' is set) and the current time. The chart is then redrawn unless the Scroll tool is active,
    ''' and at most one pending gblnShow flag is handled. Returns True only after a row was written;
    ''' with no trend path, or after any error, it returns False, and the error path closes whatever
    ''' is open.
    ''' </summary>
    Public Function FunblnUpdateChartWMB101(ByVal pblnErrorLeitura As Boolean) As Boolean

        Dim db As DAO.Database
        Dim rs As DAO.Recordset
        Dim strSQL As String
        Dim strPathFile As String
        Dim lngIndex As Integer
        Dim intSequencia As Integer
        Dim intEntrada As Integer
        '
        On Error GoTo err_Proc
        Dim lngIndexTotal As Integer = 0
        If gstructDadosTrend.strPathFileHistoricoTrend <> "" Then
            intSequencia = 0

            lngIndex = 0
            strPathFile = gstructDadosTrend.strPathFileHistoricoTrend
            db = UpgradeSupport.DAODBEngine_definst.OpenDatabase(strPathFile)
            ' All rows are ordered by IndexTotal, so MoveLast reaches the highest IndexTotal
            ' together with its Index and Sequencia.
            strSQL = "SELECT * FROM WMB101_grafico ORDER BY IndexTotal ASC;"
            rs = db.OpenRecordset(strSQL, Type:=RecordsetTypeEnum.dbOpenDynaset)
            If rs.EOF = False Then
                rs.MoveLast()
                lngIndexTotal = rs.Fields("IndexTotal").Value
                lngIndex = rs.Fields("Index").Value
                intSequencia = rs.Fields("Sequencia").Value
                ' Numbering continues from the last row: Index 41 and IndexTotal 900 give 42 and
                ' 901.
                lngIndex = lngIndex + 1
                lngIndexTotal = lngIndexTotal + 1
            Else
                ' An empty table starts the first sequence at Index 1 and IndexTotal 1.
                lngIndexTotal = 1
                lngIndex = 1
                intSequencia = 1
            End If

            ' Index runs within a sequence up to 32767, and the next sample starts a new sequence:
            ' a last row with Index 32767 and Sequencia 4 gives Index 1 in Sequencia 5, while
            ' IndexTotal keeps counting.
            If lngIndex = 32768 Then
                intSequencia = intSequencia + 1
                lngIndex = 1
            End If
            rs.AddNew()

            rs.Fields("Sequencia").Value = intSequencia
            rs.Fields("Index").Value = lngIndex
            ' Varredura and Tipo_Grafico are written as the constant 1 for every logged row.
            rs.Fields("Varredura").Value = 1
            rs.Fields("Tipo_Grafico").Value = 1 'logging
            rs.Fields("IndexTotal").Value = lngIndexTotal

            ' When the read failed, both values are stored as 0 and the value boxes are left
            ' untouched.
            If pblnErrorLeitura Then
                rs.Fields("Entrada").Value = 0
                rs.Fields("Saida").Value = 0

            Else
                strSQL = "SELECT * FROM [WMB101_Modbus] WHERE Mnemonico = 'EAI' ;"
                ' Entrada is read from the WMB101_Modbus row of Trab.mdb whose Mnemonico is EAI;
                ' whatever the call returns is converted to Integer before it is stored and shown.
                intEntrada = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
                rs.Fields("Entrada").Value = intEntrada

                If Me.chkEntrada.Checked Then
                    Me.txtEntrada.Text = intEntrada
                Else
                    Me.txtEntrada.Text = String.Empty
                End If

                strSQL = "SELECT * FROM [WMB101_Modbus] WHERE Mnemonico = 'OUT' ;"
                ' Saida reuses intEntrada to hold the OUT row's value.
                intEntrada = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
                rs.Fields("Saida").Value = intEntrada

                If Me.chkSaida.Checked Then
                    Me.txtSaida.Text = intEntrada
                Else
                    Me.txtSaida.Text = String.Empty
                End If

            End If
            ' date_Time_Text keeps the current culture's text for the time, and
            ' ScrollBar_ValueChanged finds rows by comparing against that text.
            rs.Fields("Date_Time").Value = Date.Now
            rs.Fields("date_Time_Text").Value = Date.Now.ToString
            'Referente ao tipo de equipamento (18 = Minibridge ou 15 = WMB101P)
            Dim intTipo_Equip_Modbus As Integer = 0
            Dim NomeEqui As String = ""
            ' Fills the equipment type and name by reference; only the type is stored.
            Sub_GetIDandNomeEqui(intTipo_Equip_Modbus, NomeEqui)
            rs.Fields("Tipo_Equip").Value = intTipo_Equip_Modbus

            ' The new row exists in the file only after this Update.
            rs.Update(UpdateTypeEnum.dbUpdateRegular, False)
            rs.Close()
            db.Close()


            ' In Scroll mode the chart is not reloaded, so the view being scrolled stays put while
            ' logging goes on; otherwise the sequence just written to is reloaded.
            If Me.InteractivityToolComboBox.SelectedIndex = 3 Then
                m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = True
                Me.chartControl.Refresh()
            Else
                m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = False
                Call SubUpdateWMB101Chart(intSequencia)
            End If

            ' Only the first set flag in this chain is handled per call: it is cleared, and
            ' frmMain.tmrFormShow is started with that flag's own Interval value. Any other set
            ' flag waits for a later sample.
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

            ElseIf gblnShowfrmMonitoraAlarmeWMB101 Then

                gblnShowfrmMonitoraAlarmeWMB101 = False

                frmMain.tmrFormShow.Interval = 10

                frmMain.tmrFormShow.Enabled = True

            ElseIf gblnShowfrmConfigWMB101 Then

                gblnShowfrmConfigWMB101 = False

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
            FunblnUpdateChartWMB101 = True

        End If
        ' Keeps the normal path from falling into err_Proc.
        Exit Function 'Para não entrar na area de erro
err_Proc:
        ' GoTo -1 clears the active error so that Resume Next takes effect for the closing calls.
        ' An object never opened is Nothing and skipped, and Resume Next absorbs closing one that
        ' is already closed.
        On Error GoTo -1
        On Error Resume Next
        If Not rs Is Nothing Then rs.Close()
        If Not db Is Nothing Then db.Close()
    End Function
    ''' <summary>
    ''' Restores frmMain's chart menu and toolbar entries and closes frmHistorico if it is open. It
    ''' also clears the trend path, so FunblnUpdateChartWMB101 skips its work and a later start asks
    ''' for a file again.
    ''' </summary>
    Private Sub frmWMB101_Chart_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        With frmMain
            frmMain.sub_AjustaMenuToolBar(.mnuGrafico, Nothing, True, False, ._tbToolBar_Grafico, Nothing, True, False)
        End With
        gstructDadosTrend.strPathFileHistoricoTrend = String.Empty

        If MGE_CheckIsFormOpened("frmHistorico") Then
            frmHistorico.Close()
        End If

    End Sub
    ''' <summary>
    ''' Loads every row of one sequence into both series and restyles the Y scales and the date X
    ''' scale. Entrada is attached to PrimaryY and Saida to SecondaryY, the window moves to the
    ''' newest data through UpdateAxis, and legend and scale visibility are reapplied. Called after
    ''' each logged sample when the Scroll tool is not active.
    ''' </summary>
    Public Sub SubUpdateWMB101Chart(ByVal pintSequence As Integer)

        Dim TabelaTemp As New DataTable
        Dim Qry = New OleDbDataAdapter
        Dim cmd = New OleDbCommand
        Dim conn = New OleDbConnection(
        "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstructDadosTrend.strPathFileHistoricoTrend)

        With cmd
            .Connection = conn
            .CommandText =
           "Select * From WMB101_Grafico WHERE Sequencia = ? ORDER BY IndexTotal ASC ;"
            ' OleDb binds parameters by position to the ?; the name passed here is only a label.
            .Parameters.AddWithValue("Sequencia", pintSequence)
        End With
        Qry.SelectCommand = cmd
        ' Fill opens the closed connection for the query and closes it again.
        Qry.Fill(TabelaTemp)

        ' Bind a data source to the chart
        NlineEntrada.Values.Clear()
        ' Both series take their X values from the same Date_Time column, so each Entrada point
        ' lines up with its Saida point.
        NlineEntrada.Values.FillFromDataTable(TabelaTemp, "Entrada")
        NlineEntrada.XValues.Clear()
        NlineEntrada.XValues.FillFromDataTable(TabelaTemp, "Date_Time")

        NlineSaida.Values.Clear()
        NlineSaida.Values.FillFromDataTable(TabelaTemp, "Saida")
        NlineSaida.XValues.Clear()
        NlineSaida.XValues.FillFromDataTable(TabelaTemp, "Date_Time")
        Call Me.AjusteScalaEixos()

        ' Labels show day/month/two-digit year and 24-hour time, drawn at a 45-degree angle.
        Dim dateTimeScaleConfigurator As NDateTimeScaleConfigurator = New NDateTimeScaleConfigurator
        dateTimeScaleConfigurator.EnableUnitSensitiveFormatting = False
        ' // Specify label formatting, background color and style
        dateTimeScaleConfigurator.LabelValueFormatter = New NDateTimeValueFormatter("dd/MM/yy HH:mm:ss")
        With dateTimeScaleConfigurator
            .LabelStyle.Angle = New NScaleLabelAngle(ScaleLabelAngleMode.View, 45)
            .LabelStyle.TextStyle.FontStyle = New NFontStyle("Arial", 8, FontStyle.Bold)
            ' With rounding to ticks off, the axis ends at the first and last samples instead of
            ' stretching to the nearest tick.
            .RoundToTickMax = False
            .RoundToTickMin = False
        End With
        ' Use the scale configurator for the date time axis
        m_Chart.Axis(StandardAxis.PrimaryX).ScaleConfigurator = dateTimeScaleConfigurator

        ' CreateLineSeries turned markers and data labels on; each reload switches them off for
        ' both series.
        Call Me.MostrarMarcador_Valor(pblnMarcador:=False, pblnValor:=False, line:=NlineEntrada)
        NlineEntrada.DisplayOnAxis(StandardAxis.PrimaryY, True)
        Call Me.MostrarMarcador_Valor(pblnMarcador:=False, pblnValor:=False, line:=NlineSaida)
        NlineSaida.DisplayOnAxis(StandardAxis.PrimaryY, False)
        NlineSaida.DisplayOnAxis(StandardAxis.SecondaryY, True)

        ' UpdateAxis takes the newest time from the table just filled, so it must run before the
        ' table is disposed.
        Call Me.UpdateAxis(TabelaTemp)

        Call Me.ShowSeriesChart()

        ' Applies the scale check box last, which puts Saida back on PrimaryY when the green scale
        ' is hidden.
        Call Me.ShowScale(Me.chkShowScale.Checked)
        Me.chartControl.Refresh()

        conn.Dispose()
        cmd.Dispose()
        Qry.Dispose()
        TabelaTemp.Dispose()

    End Sub
    ''' <summary>
    ''' With the green scale shown, Saida is drawn against it alone; when it is hidden, Saida is
    ''' also put on PrimaryY so it shares the red scale. The SecondaryY link is left as loading set
    ''' it, and callers refresh the chart.
    ''' </summary>
    Public Sub ShowScale(ByVal pblnShow As Boolean)
        m_GreenAxis.Visible = pblnShow
        If pblnShow Then
            Me.NlineSaida.DisplayOnAxis(StandardAxis.PrimaryY, False)
        Else
            Me.NlineSaida.DisplayOnAxis(StandardAxis.PrimaryY, True)
        End If
    End Sub
    ''' <summary>
    ''' Loads the sequence in gstructDadosTrend.sintHistoricoSequencia and sets a window that starts
    ''' at its first sample and spans the whole logged range in its largest whole unit, with the
    ''' scroll bar shown. Afterwards the file gets its Date_Time_Text backfill if needed, so scroll
    ''' lookups can match rows. fblnControlChart stays set until the pickers are written, and each
    ''' Catch clears it.
    ''' </summary>
    Public Sub SubHistoricoWMB101Chart()

        Dim TabelaTemp As New DataTable
        Dim Qry = New OleDbDataAdapter
        Dim cmd = New OleDbCommand
        Dim conn = New OleDbConnection(
        "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstructDadosTrend.strPathFileHistoricoTrend)

        Try
            fblnControlChart = True
            With cmd
                .Connection = conn
                .CommandText =
               "Select * From WMB101_Grafico  Where Sequencia = ? ORDER BY IndexTotal ASC  ;"
                .Parameters.AddWithValue("Sequencia", gstructDadosTrend.sintHistoricoSequencia)
            End With
            Qry.SelectCommand = cmd
            Qry.Fill(TabelaTemp)

            ' Bind a data source to the chart
            NlineEntrada.Values.Clear()
            NlineEntrada.Values.FillFromDataTable(TabelaTemp, "Entrada")
            NlineEntrada.XValues.Clear()
            NlineEntrada.XValues.FillFromDataTable(TabelaTemp, "Date_Time")

            NlineSaida.Values.Clear()
            NlineSaida.Values.FillFromDataTable(TabelaTemp, "Saida")
            NlineSaida.XValues.Clear()
            NlineSaida.XValues.FillFromDataTable(TabelaTemp, "Date_Time")
            Call Me.AjusteScalaEixos()

            Dim dateTimeScaleConfigurator As NDateTimeScaleConfigurator = New NDateTimeScaleConfigurator
            dateTimeScaleConfigurator.EnableUnitSensitiveFormatting = False
            ' // Specify label formatting, background color and style
            dateTimeScaleConfigurator.LabelValueFormatter = New NDateTimeValueFormatter("dd/MM/yy HH:mm:ss")
            With dateTimeScaleConfigurator
                .LabelStyle.Angle = New NScaleLabelAngle(ScaleLabelAngleMode.View, 45)
                .LabelStyle.TextStyle.FontStyle = New NFontStyle("Arial", 8, FontStyle.Bold)
            End With
            ' Use the scale configurator for the date time axis
            m_Chart.Axis(StandardAxis.PrimaryX).ScaleConfigurator = dateTimeScaleConfigurator

            Call Me.MostrarMarcador_Valor(pblnMarcador:=False, pblnValor:=False, line:=NlineEntrada)
            NlineEntrada.DisplayOnAxis(StandardAxis.PrimaryY, True)
            Call Me.MostrarMarcador_Valor(pblnMarcador:=False, pblnValor:=False, line:=NlineSaida)
            NlineSaida.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineSaida.DisplayOnAxis(StandardAxis.SecondaryY, True)

            If m_Chart Is Nothing Then
                Return
            End If

            Dim TS As TimeSpan
            ' An empty sequence makes Rows.Count - 1 equal -1; the IndexOutOfRangeException is
            ' caught below, and only the flag is reset.
            Dim logging_End As DateTime = TabelaTemp.Rows.Item(TabelaTemp.Rows.Count - 1).Item("Date_Time")
            Dim logging_Begin As DateTime = TabelaTemp.Rows.Item(0).Item("Date_Time")
            TS = logging_End - logging_Begin
            Dim pagingView As NDateTimeAxisPagingView = Nothing

            ' A range of 2 days 5 h gives a 2-day window with a small step of Fix(2*24/20) = 2
            ' hours; 3 h gives 3 hours with Fix(3*60/20) = 9 minutes; 10 min gives 10 minutes with
            ' 30 seconds. A range under one minute takes no branch, and Nothing is assigned as the
            ' paging view.
            If TS.Days > 0 Then
                Dim tsUnidade As New TimeSpan(0, TS.Days, 0)
                pagingView = New NDateTimeAxisPagingView(logging_Begin, New NDateTimeSpan(Fix(TS.Days), NDateTimeUnit.Day))
                pagingView.SmallChange = New NDateTimeSpan(CLng(Fix(TS.Days * 24 / 20)), NDateTimeUnit.Hour)
                pagingView.Enabled = True
                pagingView.AutoSmallChange = True
            ElseIf TS.Hours > 0 Then
                Dim tsUnidade As New TimeSpan(0, TS.Hours, 0)
                pagingView = New NDateTimeAxisPagingView(logging_Begin, New NDateTimeSpan(Fix(TS.Hours), NDateTimeUnit.Hour))
                pagingView.SmallChange = New NDateTimeSpan(CLng(Fix(TS.Hours * 60 / 20)), NDateTimeUnit.Minute)
                pagingView.Enabled = True
                pagingView.AutoSmallChange = True
            ElseIf TS.Minutes > 0 Then
                Dim tsUnidade As New TimeSpan(0, TS.Minutes, 0)
                pagingView = New NDateTimeAxisPagingView(logging_Begin, New NDateTimeSpan(Fix(TS.Minutes), NDateTimeUnit.Minute))
                pagingView.SmallChange = New NDateTimeSpan(CLng(Fix(TS.Minutes * 60 / 20)), NDateTimeUnit.Second)
                pagingView.Enabled = True
                pagingView.AutoSmallChange = True
            End If

            ' Update the date time axis
            m_Chart.Axis(StandardAxis.PrimaryX).PagingView = pagingView
            m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = True
            m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = True

            If Not chartControl.Controller.Tools.OfType(Of NAxisScrollTool)().Any() Then chartControl.Controller.Tools.Add(New NAxisScrollTool())


            Me.lblTimeInicial.Text = Format(logging_Begin, "HH:mm:ss")
            Me.dtpTimeInicial.Value = logging_Begin
            Me.dtpDataInicial.Value = logging_Begin
            ' tsInicial equals logging_Begin, so the duration box shows the whole logged range,
            ' such as 26:05:00 for 26 h 5 min.
            Dim tsInicial As DateTime = logging_End - TS
            Me.lblTimeFinal.Text = Format(logging_End, "HH:mm:ss")
            Me.dtpTimeFinal.Value = logging_End
            Me.dtpDataFinal.Value = logging_End
            Me.MaskedTextBox1.Text = Format(Fix((logging_End - tsInicial).TotalHours), "00") & ":" & Format((logging_End - tsInicial).Minutes, "00") & ":" & Format((logging_End - tsInicial).Seconds, "00")

            Call Me.ShowSeriesChart()

            Me.chartControl.Refresh()
            conn.Dispose()
            cmd.Dispose()
            Qry.Dispose()
            TabelaTemp.Dispose()

            fblnControlChart = False
            ' Runs after the flag is cleared and opens the file through DAO on its own.
            Call Sub_CheckFieldDate_Time_Text()
        Catch ex As System.IndexOutOfRangeException
            fblnControlChart = False
        Catch ex As Exception
            fblnControlChart = False
            ' Any other failure is shown with its own message.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
    ''' <summary>
    ''' Replaces both Y scale configurators with fresh ones styled as in Initialize, adding a label
    ''' format of up to two decimals: 3.14159 shows as 3.14, 12.5 as 12.5 and 7 as 7. Called on
    ''' every reload, so scale settings made elsewhere are replaced each time.
    ''' </summary>
    Private Sub AjusteScalaEixos()
        Dim linearScaleConfigurator As New NLinearScaleConfigurator()

        ' Red scale
        m_RedAxis.ScaleConfigurator = linearScaleConfigurator
        linearScaleConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkRed)
        linearScaleConfigurator.RulerStyle.BorderStyle.Color = Color.Red
        linearScaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.Red
        linearScaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.Red
        linearScaleConfigurator.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Back, ChartWallType.Left}
        linearScaleConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkRed)
        linearScaleConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        ' // Green scale
        linearScaleConfigurator = New NLinearScaleConfigurator()
        m_GreenAxis.ScaleConfigurator = linearScaleConfigurator
        linearScaleConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkGreen)
        linearScaleConfigurator.RulerStyle.BorderStyle.Color = Color.Green
        linearScaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.Green
        linearScaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.Green
        linearScaleConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkGreen)
        linearScaleConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")

    End Sub
    ''' <summary>
    ''' Lets the date scale choose among seconds, minutes, hours and days with unit-sensitive
    ''' labels; returns at once while m_DateTimeScale is Nothing.
    ''' </summary>
    Private Sub UpdateDateTimeScale()

        If m_DateTimeScale Is Nothing Then
            Return
        End If
        Dim timeUnitsList As ArrayList = New ArrayList(New NDateTimeUnit() {NDateTimeUnit.Second, NDateTimeUnit.Minute, NDateTimeUnit.Hour, NDateTimeUnit.Day})
        Dim timeUnits(timeUnitsList.Count - 1) As NDateTimeUnit
        Dim i As Integer
        ' Copies the four units from the ArrayList into a typed array, keeping their order.
        For i = 0 To timeUnits.Length - 1

            Try
                timeUnits(i) = DirectCast(timeUnitsList.Item(i), NDateTimeUnit)

            Catch ex As Exception

                ' ignore
            End Try

        Next i

        m_DateTimeScale.EnableUnitSensitiveFormatting = True
        m_DateTimeScale.AutoDateTimeUnits = timeUnits
        m_Chart.Refresh()

    End Sub
    ''' <summary>
    ''' Adds a line series to m_Chart, which must already be set. X values are turned on, the border
    ''' and markers take the dark colour, and value labels are turned on; loading later hides
    ''' markers and labels again.
    ''' </summary>
    Private Function CreateLineSeries(ByVal lightColor As Color, ByVal darkColor As Color) As NLineSeries

        ' Add the line series
        Dim line As NLineSeries = CType(m_Chart.Series.Add(SeriesType.Line), NLineSeries)

        ' Setup Data
        line.UseXValues = True

        line.BorderStyle.Color = darkColor 'Ambos Marcador e propriedade DataLabelStyle escolher a cor da linha.

        ' // Label Style
        line.DataLabelStyle.Format = "<value> <label>"
        'Nao mostrar o retangulo
        line.DataLabelStyle.TextStyle.BackplaneStyle.Visible = False
        ' Muda o tamanho da linha que faz rsonancia com o nome da posição (cor).
        line.DataLabelStyle.ArrowStrokeStyle.Width = New NLength(0, NGraphicsUnit.Pixel)
        ' The label is offset from its point by 2.5 percent of the parent.
        line.DataLabelStyle.ArrowLength = New NLength(2.5F, NRelativeUnit.ParentPercentage)

        ' Change font
        line.DataLabelStyle.TextStyle.FontStyle = New NFontStyle("Arial", 8)
        line.DataLabelStyle.Visible = True

        ' Deixar grande os resultados 
        line.InflateMargins = True

        ' Marker Style
        line.MarkerStyle.Visible = True
        line.MarkerStyle.BorderStyle.Color = darkColor
        line.MarkerStyle.FillStyle = New NColorFillStyle(darkColor)
        line.MarkerStyle.PointShape = PointShape.Cylinder

        ' Give the markers valid dimensions
        line.MarkerStyle.Width = New NLength(2, NRelativeUnit.ParentPercentage)
        ' Marker size is 2 percent of the parent in each direction, so markers scale with the
        ' chart.
        line.MarkerStyle.Height = New NLength(2, NRelativeUnit.ParentPercentage)

        Return line

    End Function
    ''' <summary>
    ''' Shows or hides the markers and data labels of one series. It is declared as a Function with
    ''' no return type or value, so it returns Nothing, and callers use Call and ignore the result.
    ''' </summary>
    Private Function MostrarMarcador_Valor(ByVal line As NLineSeries, ByVal pblnMarcador As Boolean, ByVal pblnValor As Boolean)
        line.MarkerStyle.Visible = pblnMarcador
        line.DataLabelStyle.Visible = pblnValor
    End Function

    ''' <summary>
    ''' Starts logging by setting bit value 4 in gintOnLineStatus (a status of 1 becomes 5) and
    ''' disables Start and Histórico. It refuses when bit value 1 is clear, showing a GetStrings
    ''' text whose index is offset by gintLanguage, or when no trend file path is set.
    ''' </summary>
    Private Sub cmdIniciar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdIniciar.Click
        If (gintOnLineStatus And 1) = 0 Then
            MsgBox(GetStrings(359 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If
        ' Nothing is checked first because reading Length on Nothing would throw.
        If IsNothing(gstructDadosTrend.strPathFileHistoricoTrend) Then
            MsgBox("É necessário selecionar um arquivo para armazenar os dados do TREND." & Chr(10) & Chr(13) & "Favor clicar no botão 'Histórico' e selecionar um arquivo.", vbExclamation)
            Exit Sub
        End If
        If gstructDadosTrend.strPathFileHistoricoTrend.Length = 0 Then
            MsgBox("É necessário selecionar um arquivo para armazenar os dados do TREND." & Chr(10) & Chr(13) & "Favor clicar no botão 'Histórico' e selecionar um arquivo.", vbExclamation)
            Exit Sub
        End If
        Me.cmdIniciar.Enabled = False
        Me.cmdHistorico.Enabled = False
        Me.cmdParar.Enabled = True
        gintOnLineStatus = gintOnLineStatus Or 4

    End Sub

    ''' <summary>
    ''' Stops logging by clearing bit value 4 (5 becomes 1) and restores the buttons; a click while
    ''' Start is already enabled does nothing.
    ''' </summary>
    Private Sub cmdParar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdParar.Click
        If Me.cmdIniciar.Enabled = True Then
            Exit Sub
        End If
        Me.cmdIniciar.Enabled = True
        Me.cmdHistorico.Enabled = True
        Me.cmdParar.Enabled = False
        gintOnLineStatus = gintOnLineStatus And Not 4

    End Sub

    Private Sub cmdHistorico_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHistorico.Click
        Dim intTipoEquip As Integer = 0
        Dim pstrNomeeqp As String = ""

        Sub_GetIDandNomeEqui(intTipoEquip, pstrNomeeqp)
        frmHistorico.Show()

    End Sub

    ''' <summary>
    ''' Each picker change rebuilds the window from all four pickers, unless a guard flag is set,
    ''' and then stores the picker's new value in its mirror field; the other three picker handlers
    ''' below work the same way.
    ''' </summary>
    Private Sub dtpDataInicial_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDataInicial.ValueChanged
        Call SubUpdateScalaTempoXFromDateTimePicker()
        Me.dtDataInicial = Me.dtpDataInicial.Value
    End Sub

    Private Sub dtpTimeFinal_CausesValidationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpTimeFinal.CausesValidationChanged

    End Sub

    Private Sub dtpTimeFinal_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpTimeFinal.Enter

    End Sub

    Private Sub dtpTimeFinal_Invalidated(ByVal sender As Object, ByVal e As System.Windows.Forms.InvalidateEventArgs) Handles dtpTimeFinal.Invalidated

    End Sub

    Private Sub dtpTimeFinal_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpTimeFinal.ValueChanged
        Call SubUpdateScalaTempoXFromDateTimePicker()
        Me.dtTimeFinal = Me.dtpTimeFinal.Value
    End Sub

    Private Sub dtpDataFinal_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dtpDataFinal.MouseDown

    End Sub

    Private Sub dtpDataFinal_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles dtpDataFinal.Validating

    End Sub

    Private Sub dtpDataFinal_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDataFinal.ValueChanged
        Call SubUpdateScalaTempoXFromDateTimePicker()
        Me.dtDataFinal = Me.dtpDataFinal.Value
    End Sub

    Private Sub dtpTimeInicial_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpTimeInicial.ValueChanged
        Call SubUpdateScalaTempoXFromDateTimePicker()
        Me.dtTimeInicial = Me.dtpTimeInicial.Value
    End Sub

    ''' <summary>
    ''' Raised by either axis cursor. It updates both readouts: X shows the horizontal cursor's
    ''' date, and Y shows the vertical value to three places.
    ''' </summary>
    Private Sub OnValueChanged(ByVal sender As Object, ByVal e As EventArgs)
        XAxisTextBox.Text = CStr(Date.FromOADate(m_HorizontalAxisCursor.Value))
        YAxisTextBox.Text = Math.Round(m_VerticalAxisCursor.Value, 3).ToString()

    End Sub

    ''' <summary>
    ''' All four pickers are set to now with fblnControlChart raised, because a half-set group could
    ''' give a negative span and its warning. The mirror fields, combo boxes and cursors are then
    ''' set up.
    ''' </summary>
    Private Sub frmWMB101_Chart_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        fblnControlChart = True
        Me.dtpDataInicial.Value = Now
        Me.dtpTimeFinal.Value = Now
        Me.dtpDataFinal.Value = Now
        Me.dtpTimeInicial.Value = Now
        Me.dtDataInicial = Me.dtpDataInicial.Value
        Me.dtTimeInicial = Me.dtpTimeInicial.Value
        Me.dtDataFinal = Me.dtpDataFinal.Value
        Me.dtTimeFinal = Me.dtpTimeFinal.Value

        '
        ' Set initial UI state
        '
        Me.Sub_LoadControls()
        fblnControlChart = False
    End Sub
    ''' <summary>
    ''' Adds and fills Date_Time_Text in trend files that lack it, copying each row's Date_Time. The
    ''' backfill runs only once per file, since afterwards the column exists. Errors are shown
    ''' after the wait cursor is cleared.
    ''' </summary>
    Private Sub Sub_CheckFieldDate_Time_Text()

        Dim strSQL As String
        Dim db As DAO.Database = Nothing
        Dim rs As DAO.Recordset = Nothing


        Try
            Application.UseWaitCursor = True

            db = UpgradeSupport.DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)

            If MOD_FunBool_CampoExistente(db, "WMB101_Grafico", "Date_Time_Text") = False Then
                Call Mod_SubAdicionaCampo(db, "WMB101_Grafico", "Date_Time_Text", DAO.DataTypeEnum.dbText, 255, False, False, False)
                strSQL = "SELECT * FROM WMB101_grafico ORDER BY IndexTotal ASC;"
                rs = db.OpenRecordset(strSQL, Type:=RecordsetTypeEnum.dbOpenDynaset)
                If rs.EOF = False Then
                    While rs.EOF = False
                        rs.Edit()
                        ' Each row's Date_Time value is written into the new text field, so rows
                        ' logged before the column existed have text to be matched against.
                        rs.Fields("Date_Time_Text").Value = rs.Fields("Date_Time").Value
                        rs.Update(UpdateTypeEnum.dbUpdateRegular, False)
                        rs.MoveNext()
                    End While
                    rs.MoveLast()
                End If
            End If
            Application.UseWaitCursor = False
        Catch ex As Exception
            Application.UseWaitCursor = False
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        Finally
            ' Closes in Finally whether the backfill ran, was skipped or failed.
            If rs IsNot Nothing Then rs.Close()
            If db IsNot Nothing Then db.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Fills the combo boxes in the order the handlers depend on: InteractivityToolComboBox index 3
    ''' is Scroll Bar, and the snap combos' index is cast to AxisValueSnapMode. It then creates the
    ''' two axis cursors and makes the selections that fire the handlers.
    ''' </summary>
    Private Sub Sub_LoadControls()
        '
        ' Setup the cursor pen combo
        '
        CursorPen.Items.Add("Entrada")
        CursorPen.Items.Add("Saída")

        ' Setup the interactivity tool combo
        InteractivityToolComboBox.Items.Add("None")
        InteractivityToolComboBox.Items.Add("Data Zoom")
        InteractivityToolComboBox.Items.Add("Data Cursor")
        InteractivityToolComboBox.Items.Add("Scroll Bar")
        InteractivityToolComboBox.Items.Add("Zoom")
        InteractivityToolComboBox.Items.Add("Offset")

        ' Setup the snap mode combo - notice that the item index maps
        ' directly to the AxisValueSnapMode enumeration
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

        '
        ' Setup the cursor
        '
        m_Chart = Me.chartControl.Charts(0)
        m_HorizontalAxisCursor = New NAxisCursor()
        m_HorizontalAxisCursor.BeginEndAxis = 0
        ' Both cursors share OnValueChanged, which refreshes both readouts.
        AddHandler m_HorizontalAxisCursor.ValueChanged, New EventHandler(AddressOf OnValueChanged)

        m_VerticalAxisCursor = New NAxisCursor()
        m_VerticalAxisCursor.BeginEndAxis = 2
        AddHandler m_VerticalAxisCursor.ValueChanged, New EventHandler(AddressOf OnValueChanged)

        '
        ' Setup the chart controller
        '
        MouseMoveCheckBox.Checked = True
        CursorPen.SelectedIndex = 0
        InteractivityToolComboBox.SelectedIndex = 0
        HorizontalAxisSnapModeComboBox.SelectedIndex = 0
        VerticalAxisSnapModeComboBox.SelectedIndex = 0

        Dim chart As NChart = chartControl.Charts(0)
        ' The controller's selection holds only this chart, so the interactive tools act on it.
        chartControl.Controller.Selection.Clear()
        chartControl.Controller.Selection.Add(chart)

    End Sub
    ''' <summary>
    ''' Applies the cursor combos and mouse check boxes. The two cursors go on PrimaryX and on the Y
    ''' axis of the chosen pen, their snap modes and the mouse actions that move them are set, and
    ''' the range selection is replaced. Errors show a generic message.
    ''' </summary>
    Private Sub UpdateCursorFromControls()
        Try
            '
            ' Setup the Chart's interactive cursor inside Chart.RangeSelections
            '
            m_HorizontalAxisCursor.AxisValueSnapMode = CType(HorizontalAxisSnapModeComboBox.SelectedIndex, AxisValueSnapMode)
            m_VerticalAxisCursor.AxisValueSnapMode = CType(VerticalAxisSnapModeComboBox.SelectedIndex, AxisValueSnapMode)
            ' Clears the vertical cursor from the Y axis used before, so switching pens does not
            ' leave it on both Y axes.
            If primaryYAxis IsNot Nothing Then primaryYAxis.Cursors.Clear()

            ' Index 0 is Entrada on PrimaryY and index 1 is Saida on SecondaryY; other indexes
            ' leave the cursors where they are.
            Select Case CursorPen.SelectedIndex
                Case 0
                    primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
                    primaryYAxis = m_Chart.Axis(StandardAxis.PrimaryY)

                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)

                Case 1
                    primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
                    primaryYAxis = m_Chart.Axis(StandardAxis.SecondaryY)

                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)

            End Select

            '
            ' Synchronize the cursor
            '
            m_HorizontalAxisCursor.SynchronizeOnMouseAction = MouseAction.None
            m_VerticalAxisCursor.SynchronizeOnMouseAction = MouseAction.None

            If MouseDownCheckBox.Checked Then
                m_HorizontalAxisCursor.SynchronizeOnMouseAction = m_HorizontalAxisCursor.SynchronizeOnMouseAction Or MouseAction.MouseDown
                m_VerticalAxisCursor.SynchronizeOnMouseAction = m_VerticalAxisCursor.SynchronizeOnMouseAction Or MouseAction.MouseDown
            End If

            If MouseUpCheckBox.Checked Then
                m_HorizontalAxisCursor.SynchronizeOnMouseAction = m_HorizontalAxisCursor.SynchronizeOnMouseAction Or MouseAction.MouseUp
                m_VerticalAxisCursor.SynchronizeOnMouseAction = m_VerticalAxisCursor.SynchronizeOnMouseAction Or MouseAction.MouseUp
            End If

            If MouseMoveCheckBox.Checked Then
                m_HorizontalAxisCursor.SynchronizeOnMouseAction = m_HorizontalAxisCursor.SynchronizeOnMouseAction Or MouseAction.MouseMove
                m_VerticalAxisCursor.SynchronizeOnMouseAction = m_VerticalAxisCursor.SynchronizeOnMouseAction Or MouseAction.MouseMove
            End If

            '
            ' Update the range selection
            '
            Dim cartChart As NCartesianChart = CType(Me.chartControl.Charts(0), NCartesianChart)
            ' Any earlier range selection is removed, leaving exactly one.
            cartChart.RangeSelections.Clear()

            Dim rangeSelection As NRangeSelection = New NRangeSelection()
            rangeSelection.HorizontalAxisId = 2
            rangeSelection.VerticalAxisId = 0
            rangeSelection.HorizontalAxisValueSnapMode = CType(HorizontalAxisSnapModeComboBox.SelectedIndex, AxisValueSnapMode)
            rangeSelection.VerticalAxisValueSnapMode = CType(VerticalAxisSnapModeComboBox.SelectedIndex, AxisValueSnapMode)
            cartChart.RangeSelections.Add(rangeSelection)
        Catch
            MsgBox("Error internal!", MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' Shared by all three unit radios. It enables only the count box of the checked unit (days
    ''' when neither of the others is checked) and rebuilds the window through SubUpdateScalaTempoX.
    ''' A switch fires it twice: once for the radio that is unchecked and once for the one that is
    ''' checked.
    ''' </summary>
    Private Sub optMinutos_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optMinutos.CheckedChanged
        If Me.optMinutos.Checked Then
            Me.nUDMinutos.Enabled = True
            Me.nUDHoras.Enabled = False
            Me.nUDDias.Enabled = False
        ElseIf Me.optHoras.Checked Then
            Me.nUDMinutos.Enabled = False
            Me.nUDHoras.Enabled = True
            Me.nUDDias.Enabled = False
        Else
            Me.nUDMinutos.Enabled = False
            Me.nUDHoras.Enabled = False
            Me.nUDDias.Enabled = True
        End If
        Call SubUpdateScalaTempoX()
    End Sub
    ''' <summary>
    ''' A new count rebuilds the window anchored at the end pickers.
    ''' </summary>
    Private Sub nUDMinutos_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUDMinutos.ValueChanged
        Call SubUpdateScalaTempoX()
    End Sub
    Private Sub nUDHoras_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUDHoras.ValueChanged
        Call SubUpdateScalaTempoX()
    End Sub


    ''' <summary>
    ''' Ignored while logging runs (Start disabled); otherwise shows or hides the green scale at
    ''' once.
    ''' </summary>
    Private Sub chkShowScale_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShowScale.CheckedChanged
        If Me.cmdIniciar.Enabled = False Then
            Exit Sub
        End If

        Call Me.ShowScale(Me.chkShowScale.Checked)
        Me.chartControl.Refresh()
    End Sub
    ''' <summary>
    ''' Turns paging on for both primary axes, only while logging is stopped.
    ''' </summary>
    Private Sub chkScroll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Me.cmdIniciar.Enabled = False Then
            Exit Sub
        End If

        m_Chart.Axis(StandardAxis.PrimaryX).PagingView.Enabled = True

        m_Chart.Axis(StandardAxis.PrimaryY).PagingView.Enabled = True

        Me.chartControl.Refresh()
    End Sub
    ''' <summary>
    ''' Each click sets minor-tick snapping on the two field cursors.
    ''' </summary>
    Private Sub chartControl_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chartControl.MouseDown
        vertAxisCursor.AxisValueSnapMode = AxisValueSnapMode.MinorTicks

        horzAxisCursor.AxisValueSnapMode = AxisValueSnapMode.MinorTicks
    End Sub

    ''' <summary>
    ''' Builds the tool for the chosen item and makes it the controller's only tool; every mode
    ''' except Scroll Bar hides the X scroll bar. It also runs from Sub_LoadControls, when index 0
    ''' is set.
    ''' </summary>
    Private Sub InteractivityToolComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InteractivityToolComboBox.SelectedIndexChanged
        Try
            Dim interactivityTool As NTool = Nothing

            Select Case InteractivityToolComboBox.SelectedIndex
                Case 0 : 'None
                    interactivityTool = New NAxisScrollTool()
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                Case 1 : ' Data Zoom

                    Dim axisScrollTool As NAxisScrollTool = New NAxisScrollTool()
                    chartControl.Controller.Tools.Add(axisScrollTool)


                    Dim cartesianChart As NChart = chartControl.Charts(0)
                    interactivityTool = m_DataZoomTool
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()

                Case 2 : ' Data Cursor
                    interactivityTool = m_DataCursorTool
                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)

                Case 3 : ' Scroll
                    ' Bit value 4 means logging is on. Scroll stops the chart reloads in
                    ' FunblnUpdateChartWMB101 but not the logging itself.
                    If (gintOnLineStatus And 4) = 4 Then
                        MsgBox("Esta função faz parar a atualização no gráfico, " & _
                                          "porem ainda continua em estado de logging!", MsgBoxStyle.Exclamation)
                    End If
                    interactivityTool = New NAxisScrollTool()
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                    ' Start enabled means logging is stopped, and only then are paging and the
                    ' scroll bar shown; while logging, the scroll bar stays hidden.
                    If Me.cmdIniciar.Enabled Then
                        m_Chart.Axis(StandardAxis.PrimaryX).PagingView.Enabled = True

                        m_Chart.Axis(StandardAxis.PrimaryY).PagingView.Enabled = True

                        m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = True
                        m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = True
                        Me.chartControl.Refresh()
                    Else
                        m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = False
                        m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = False
                        Me.chartControl.Refresh()
                    End If

                Case 4 : ' Zoom

                    interactivityTool = New NZoomTool
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                Case 5 : ' Offset

                    interactivityTool = New NOffsetTool
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
            End Select

            ' Change tools
            If Me.InteractivityToolComboBox.SelectedIndex <> 3 Then
                m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = False
                m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = False
            End If

            ' Clearing first leaves only the chosen tool and drops any NAxisScrollTool the window
            ' builders added.
            chartControl.Controller.Tools.Clear()
            chartControl.Controller.Tools.Add(interactivityTool)
            Me.chartControl.Refresh()
        Catch
            ' A tool change made before the cursor axes exist lands here, because primaryXAxis is
            ' still Nothing.
            MsgBox("Error Internal!", MsgBoxStyle.Critical)
        End Try
    End Sub
    ''' <summary>
    ''' Every cursor-related combo and check box routes into UpdateCursorFromControls.
    ''' </summary>
    Private Sub CursorAxesComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CursorPen.SelectedIndexChanged
        UpdateCursorFromControls()
    End Sub

    Private Sub HorizontalAxisSnapModeComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HorizontalAxisSnapModeComboBox.SelectedIndexChanged
        UpdateCursorFromControls()
    End Sub

    Private Sub VerticalAxisSnapModeComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VerticalAxisSnapModeComboBox.SelectedIndexChanged
        UpdateCursorFromControls()
    End Sub

    Private Sub MouseDownCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MouseDownCheckBox.CheckedChanged
        UpdateCursorFromControls()
    End Sub

    Private Sub MouseUpCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MouseUpCheckBox.CheckedChanged
        UpdateCursorFromControls()
    End Sub

    Private Sub MouseMoveCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MouseMoveCheckBox.CheckedChanged
        UpdateCursorFromControls()
    End Sub
    ''' <summary>
    ''' Rebuilds the whole history view, as the scroll bar's reset button does.
    ''' </summary>
    Private Sub ResetAxesButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResetAxesButton.Click

        Application.UseWaitCursor = True
        Call SubHistoricoWMB101Chart()
        Application.UseWaitCursor = False
    End Sub

    Private Sub chartControl_PaddingChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chartControl.PaddingChanged

    End Sub

    ''' <summary>
    ''' Saves a 500 by 400 JPEG at screen resolution to the chosen path, then also copies a JPEG to
    ''' the clipboard; any failure shows one message.
    ''' </summary>
    Private Sub cmdSaveChart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveChart.Click
        Using SaveFD As New SaveFileDialog
            Try

                ' The dialog starts in the Working folder under the application path.
                SaveFD.InitialDirectory = gstrAppPath & "Working"
                SaveFD.Filter = "(*.jpg)|*.jpg"
                SaveFD.Title = "Salvar gráfico."
                If SaveFD.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then

                    ' Save to file

                    Dim fileName As String = SaveFD.FileName
                    Me.chartControl.ImageExporter.SaveToFile(fileName, New NSize(500, 400), NResolution.ScreenResolution, New NJpegImageFormat)

                    ' Copy in clipboard
                    Me.chartControl.ImageExporter.CopyToClipboard(New NJpegImageFormat)
                End If
            Catch
                MsgBox("Não foi possível salvar a figura.", MsgBoxStyle.Exclamation)
            End Try
        End Using
    End Sub

    Private Sub nUDDias_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUDDias.ValueChanged

    End Sub

    ''' <summary>
    ''' optHoras and optDias reuse the shared radio handler.
    ''' </summary>
    Private Sub optHoras_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optHoras.CheckedChanged
        optMinutos_CheckedChanged(sender, e)
    End Sub

    Private Sub optDias_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optDias.CheckedChanged
        optMinutos_CheckedChanged(sender, e)
    End Sub

    Private Sub dtpDataFinal_CausesValidationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDataFinal.CausesValidationChanged

    End Sub


#Region "Imprimir"


    ''' <summary>
    ''' Lays out one page inside the margins: the header text at the top, the footer at the bottom,
    ''' and the chart filling the band between them. With margins at 100,100, a 650 by 900 box and
    ''' each text 23 units high, the chart starts at 100,123 and is 650 wide and 854 high.
    ''' HasMorePages is not set here, so one page is printed.
    ''' </summary>
    Private Sub OnPrintPage(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
        Dim mb As System.Drawing.RectangleF = New System.Drawing.RectangleF(ev.MarginBounds.Left, ev.MarginBounds.Top, ev.MarginBounds.Width, ev.MarginBounds.Height)
        Dim header As String = "Custom Header"
        Dim footer As String = "Custom Footer"
        Dim fnt As New System.Drawing.Font("Arial", 15)
        Dim brush As System.Drawing.Brush = New SolidBrush(System.Drawing.Color.Black)

        Dim headerSize As System.Drawing.SizeF = ev.Graphics.MeasureString(header, fnt)
        Dim footerSize As System.Drawing.SizeF = ev.Graphics.MeasureString(footer, fnt)

        Dim headerRect As System.Drawing.RectangleF = New System.Drawing.RectangleF(mb.Left, mb.Top, mb.Width, headerSize.Height)

        ev.Graphics.DrawString(header, fnt, brush, headerRect)

        ' The chart's height is what the margin box leaves after the header and footer heights.
        Dim chartRect As Nevron.GraphicsCore.NRectangleF = New Nevron.GraphicsCore.NRectangleF(mb.Left, headerRect.Bottom, mb.Width, mb.Height - headerSize.Height - footerSize.Height)

        ' // create a chart print view
        Dim view As New Nevron.Chart.View.NChartPrintView(chartControl.Document, ev.Graphics)
        ' // print the chart
        view.Print(chartRect)
        ' // dispose the view
        view.Dispose()

        Dim footerRect As System.Drawing.RectangleF = New System.Drawing.RectangleF(mb.Left, mb.Bottom - footerSize.Height, mb.Width, footerSize.Height)

        ev.Graphics.DrawString(footer, fnt, brush, footerRect)
        ' The font and brush are made for each page and disposed here.
        fnt.Dispose()
        brush.Dispose()
    End Sub

    ''' <summary>
    ''' Shows page setup for m_PrintDocument, keeps the chosen settings, then opens a preview of it;
    ''' Cancel ends without a preview. Any exception is shown in a message box.
    ''' </summary>
    Private Sub NButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NButton1.Click
        Try
            Using pageSetup As New System.Windows.Forms.PageSetupDialog()
                pageSetup.PrinterSettings = Me.m_PrintDocument.PrinterSettings
                pageSetup.PageSettings = Me.m_PrintDocument.DefaultPageSettings
                If (pageSetup.ShowDialog() = System.Windows.Forms.DialogResult.Cancel) Then
                    Return
                End If

                ' the user clicked Ok - so set the settings chosen 
                ' in the page setup dialog
                Me.m_PrintDocument.PrinterSettings = pageSetup.PrinterSettings
                Me.m_PrintDocument.DefaultPageSettings = pageSetup.PageSettings
            End Using

            Using printPreviewDialog As New System.Windows.Forms.PrintPreviewDialog()
                printPreviewDialog.Document = Me.m_PrintDocument
                printPreviewDialog.ShowDialog()
            End Using
        Catch exc As Exception

            System.Windows.Forms.MessageBox.Show(exc.Message)
        End Try
    End Sub
#End Region 'Imprimir
  
End Class
