' Shows a trend chart of two recorded values, Entrada in red on the primary Y axis and Saida in
' green on the secondary Y axis, plotted against date and time from the WMB101_Grafico table of
' the Access file named in gstructDadosTrend. FunblnUpdateChartWMB101 appends one sample per call
' and, unless the Scroll Bar tool is chosen, reloads the current sequence through
' SubUpdateWMB101Chart. SubHistoricoWMB101Chart loads a stored sequence for browsing. The visible
' time window is an X-axis paging view, built from the date and time pickers, from the
' Minutos/Horas/Dias options and their counts, or from the span of the loaded rows. Because each
' source writes the others' controls, fblnControlChart and fblnCameFromScroll are raised while the
' form writes the pickers, so their events do not rebuild the view again.
Imports Nevron.Chart
Imports Nevron.Chart.WinForm
Imports Nevron.UI.WinForm.Controls
Imports Nevron.GraphicsCore
Imports Nevron
Imports Nevron.Chart.View
Imports Nevron.Dom

Public Class frmWMB101_Chart
#Region "ATRIBUTOS"
    ''' <summary>
    ''' The form's single chart, Charts(0). Initialize sets it before the series are created, and
    ''' Sub_LoadControls sets it again.
    ''' </summary>
    Private m_Chart As NChart
    ''' <summary>
    ''' Primary Y axis. Entrada is plotted against it, and it carries the major grid lines.
    ''' </summary>
    Private m_RedAxis As NAxis
    ''' <summary>
    ''' Secondary Y axis for Saida. It starts hidden and is shown only through ShowScale.
    ''' </summary>
    Private m_GreenAxis As NAxis
    Private m_BlueAxis As NAxis
    Private m_DateTimeScale As NDateTimeScaleConfigurator
    Private dataBindingManager As NDataBindingManager
    ''' <summary>
    ''' The two series are created once in Initialize. Each load clears and refills their values
    ''' rather than creating new series.
    ''' </summary>
    Private NlineEntrada As NLineSeries
    Private NlineSaida As NLineSeries
    ''' <summary>
    ''' Copies of the four pickers' latest values. Each picker's ValueChanged handler refreshes its
    ''' copy, and the Load handler sets them all.
    ''' </summary>
    Private dtDataInicial As Date
    Private dtTimeInicial As Date
    Private dtDataFinal As Date
    Private dtTimeFinal As Date
    Private horzAxisCursor As New NAxisCursor
    Private vertAxisCursor As New NAxisCursor
    ''' <summary>
    ''' Cursor on the X axis, created in Sub_LoadControls. Its Value is an OLE Automation date
    ''' number, so it is shown through Date.FromOADate.
    ''' </summary>
    Private m_HorizontalAxisCursor As NAxisCursor
    ''' <summary>
    ''' Cursor on whichever Y axis CursorPen selects. UpdateCursorFromControls moves it between the
    ''' primary and secondary Y axes.
    ''' </summary>
    Private m_VerticalAxisCursor As NAxisCursor
    ''' <summary>
    ''' Both tools are created once in the constructor and reused each time
    ''' InteractivityToolComboBox selects them.
    ''' </summary>
    Private m_DataCursorTool As NDataCursorTool
    Private m_DataZoomTool As NDataZoomTool
    ''' <summary>
    ''' The axes that currently hold the two cursors. UpdateCursorFromControls assigns them, and the
    ''' tool selector dereferences them, so a cursor pen must be chosen before a tool.
    ''' </summary>
    Private primaryXAxis As NAxis
    Private primaryYAxis As NAxis
    ''' <summary>
    ''' Primary X axis. Its scroll bar events are hooked in Initialize, and ScrollBar_ValueChanged
    ''' reads the position from it.
    ''' </summary>
    Private axis As NAxis
    Private axisY As NAxis
    ''' <summary>
    ''' While True, SubUpdateScalaTempoXFromDateTimePicker returns at once. It is raised around
    ''' every block that writes the pickers from code, so those writes do not rebuild the paging
    ''' view from half-updated pickers.
    ''' </summary>
    Private fblnControlChart As Boolean
    ''' <summary>
    ''' True only during ScrollBar_ValueChanged. Both scale routines exit while it is set, so the
    ''' picker and option updates made after a scroll do not replace the scrolled view.
    ''' </summary>
    Private fblnCameFromScroll As Boolean
    ''' <summary>
    ''' Created once in Initialize. It keeps the page setup chosen in NButton1_Click between
    ''' previews, and OnPrintPage draws each page.
    ''' </summary>
    Private m_PrintDocument As System.Drawing.Printing.PrintDocument
#End Region
    ''' <summary>
    ''' InitializeComponent must run first, because Initialize uses chartControl and the other
    ''' designer controls.
    ''' </summary>
    Sub New()
        InitializeComponent()
        'definir o form-pai
        Me.MdiParent = frmMain
        frmMain.Show()
        ' Builds the chart, axes and series before any handler that touches m_Chart or the series
        ' can run.
        Call Initialize()
        ' HH is the 24-hour clock, so 14:05:00 shows as 14:05:00. The same
        ' pattern is used for the other time labels and the axis labels.
        lblTimeInicial.Text = Format(DateTime.Now, "HH:mm:ss")
        lblTimeFinal.Text = Format(DateTime.Now, "HH:mm:ss")

        ' The zoom and cursor tools are kept in fields so that switching tools back and forth
        ' reuses the same instances.
        m_DataCursorTool = New NDataCursorTool
        m_DataZoomTool = New NDataZoomTool
    End Sub
    ''' <summary>
    ''' Sets up the chart's look once: GDI rendering, a gradient background, the header, the chart
    ''' area, both series, and both Y-axis scales. It also docks the axes, hooks the X scroll bar
    ''' events, and creates the print document.
    ''' </summary>
    Public Sub Initialize()
        chartControl.Settings.RenderDevice = RenderDevice.Gdi
        chartControl.BackgroundStyle.FillStyle = New NGradientFillStyle _
        (GradientStyle.Horizontal, GradientVariant.Variant2, Color.White, Color.FromArgb(234, 234, 244))

        ' add the header text
        Dim label As NLabel = chartControl.Labels.AddHeader("Trend")
        ' The header text is read in the XML text format. Its style settings follow.
        label.TextStyle.TextFormat = TextFormat.XML
        label.TextStyle.FontStyle = New NFontStyle("Palatino Linotype", 18, FontStyle.Italic)
        label.TextStyle.FillStyle = New NGradientFillStyle(Color.SlateGray, Color.DarkSlateBlue)
        label.TextStyle.StringFormatStyle.HorzAlign = HorzAlign.Center
        label.TextStyle.ShadowStyle.Type = ShadowType.Solid
        label.TextStyle.ShadowStyle.Color = Color.White
        label.ContentAlignment = ContentAlignment.BottomRight
        label.Location = New NPointL(New NLength(2, NRelativeUnit.ParentPercentage), _
                                        New NLength(2, NRelativeUnit.ParentPercentage))

        'configure the chart area
        m_Chart = chartControl.Charts(0)
        ' The chart stretches to fill its bounds. Its top-left corner is 5% in from the left and
        ' 15% down, below the header, which sits at 2%.
        m_Chart.BoundsMode = BoundsMode.Stretch
        m_Chart.Location = New NPointL(New NLength(5, NRelativeUnit.ParentPercentage), _
                                        New NLength(15, NRelativeUnit.ParentPercentage))

        ' get the radar axes
        m_RedAxis = m_Chart.Axis(StandardAxis.PrimaryY)
        ' The secondary Y axis is fetched so that it can be styled now. It stays hidden until
        ' ShowScale(True) is called.
        m_GreenAxis = m_Chart.Axis(StandardAxis.SecondaryY)
        ' Esconde os pesos.
        m_GreenAxis.Visible = False


        ' add and populate (with values) the series

        NlineEntrada = CreateLineSeries(Color.Red, Color.DarkRed)
        ' Entrada starts detached from the primary Y axis. Both loading routines attach it once
        ' data is present.
        NlineEntrada.DisplayOnAxis(StandardAxis.PrimaryY, False)
        NlineEntrada.Name = "Entrada"
        NlineSaida = CreateLineSeries(Color.Green, Color.DarkGreen)
        ' Saida starts detached from both Y axes. The loading routines attach it to the secondary
        ' axis, and ShowScale decides whether it is also attached to the primary one.
        NlineSaida.DisplayOnAxis(StandardAxis.PrimaryY, False)
        NlineSaida.DisplayOnAxis(StandardAxis.SecondaryY, False)
        NlineSaida.Name = "Saida"

        ' configure the red axis
        Dim linear As NLinearScaleConfigurator = New NLinearScaleConfigurator
        ' AjusteScalaEixos rebuilds this red scale, and the green one below, on every load and
        ' adds a "#0.##" label format. A style change here must also be made there, or it lasts
        ' only until the first load.
        m_RedAxis.ScaleConfigurator = linear
        ' configure the ruler style
        linear.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkRed)
        ' The ruler, ticks and labels use red shades, which match the Entrada series and legend
        ' mark.
        linear.RulerStyle.BorderStyle.Color = Color.Red
        ' configure the ticks
        linear.InnerMajorTickStyle.LineStyle.Color = Color.Red
        linear.OuterMajorTickStyle.LineStyle.Color = Color.Red
        ' configure the major grid
        linear.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Left, ChartWallType.Back}
        ' configare the label
        linear.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkRed)

        'configure the green axis
        linear = New NLinearScaleConfigurator
        ' The green scale gets the same styling as the red one in green shades but no grid, so the
        ' grid follows the red axis only.
        m_GreenAxis.ScaleConfigurator = linear
        ' configure the ruler style
        linear.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkGreen)
        linear.RulerStyle.BorderStyle.Color = Color.Green
        ' configure the ticks
        linear.InnerMajorTickStyle.LineStyle.Color = Color.Green
        linear.OuterMajorTickStyle.LineStyle.Color = Color.Green
        ' configare the label
        linear.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkGreen)

        'defininco o anchor para eixos
        UpdateAxisAnchors()

        ' Redraws the chart after the axes are docked, before the scroll bar handlers are hooked.
        chartControl.Refresh()

        ' RESGATA EIXO X -> PARA VERIFICAR O SCROLLBAR
        axis = m_Chart.Axis(StandardAxis.PrimaryX)
        ' Moving the X scroll bar refreshes the pickers and the value readout. Its Reset button
        ' reloads the whole stored sequence through SubHistoricoWMB101Chart.
        AddHandler axis.ScrollBar.ValueChanged, AddressOf ScrollBar_ValueChanged
        AddHandler axis.ScrollBar.Reset, AddressOf ScrollBar_Reset

        ' PrintPage is handled by OnPrintPage. NButton1_Click shows the page setup and preview for
        ' this document.
        m_PrintDocument = New System.Drawing.Printing.PrintDocument
        AddHandler m_PrintDocument.PrintPage, AddressOf OnPrintPage
    End Sub

    ''' <summary>
    ''' Reset on the X scroll bar reloads the stored sequence from scratch. SubHistoricoWMB101Chart
    ''' catches its own exceptions, so the wait cursor is always cleared.
    ''' </summary>
    Private Sub ScrollBar_Reset(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The wait cursor covers the database read and the chart rebuild.
        Application.UseWaitCursor = True
        SubHistoricoWMB101Chart()
        Application.UseWaitCursor = False
    End Sub
    ''' <summary>
    ''' Runs after each scroll of the X paging view. It redraws the series, copies the new window to
    ''' the pickers and options, and in Scroll Bar mode shows the stored values at the new position.
    ''' </summary>
    Private Sub ScrollBar_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' With this flag set, the picker, option and up-down changes made below reach the two
        ' scale routines, and both return at once.
        fblnCameFromScroll = True

        ' CARREGA GRAFICO
        ShowSeriesChart()
        ' ATUALIZA PREVIEW
        UpdatePreviewChart()

        ' The scroll bar value is an OLE Automation date, because the X values are dates.
        Dim Data As Date = Date.FromOADate(axis.ScrollBar.Value)
        ' The history file is opened again on each scroll, and it is closed before the handler
        ' ends.
        Dim dbWMB101 As DAO.Database = DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)
        Dim rstWMB101 As DAO.Recordset
        ' The lookup compares text. Data.ToString must equal the date_Time_Text stored for a
        ' sample, which FunblnUpdateChartWMB101 writes with DateTime.Now.ToString. A position
        ' between two samples finds no row and leaves the value boxes unchanged.
        Dim strSql = "SELECT * FROM WMB101_grafico WHERE Sequencia = " & gstructDadosTrend.sintHistoricoSequencia & " AND date_Time_Text = '" & Data.ToString & "';"

        rstWMB101 = dbWMB101.OpenRecordset(strSql, DAO.RecordsetTypeEnum.dbOpenDynaset)

        'Sao mostradas as duas posicoes ultimas lidas desse equipamento, uma para operação normal e outra para manutencao.
        If InteractivityToolComboBox.SelectedIndex = 3 Then
            ' Index 3 is "Scroll Bar" in the list built by Sub_LoadControls. Only that mode shows
            ' the values at the scroll position, and each value box is blanked when its series is
            ' unchecked.
            If Not rstWMB101.EOF Then
                If chkEntrada.Checked Then
                    txtEntrada.Text = rstWMB101.Fields("Entrada").Value
                Else
                    txtEntrada.Text = String.Empty
                End If

                If chkSaida.Checked Then
                    txtSaida.Text = rstWMB101.Fields("Saida").Value
                Else
                    txtSaida.Text = String.Empty
                End If

                txtAxisX.Text = Data.ToString
            End If
        End If
        ' The recordset and database are closed on every path that reaches here, whether or not a
        ' row matched.
        rstWMB101.Close()
        dbWMB101.Close()

        ' Shows the cursor position. X is converted from an OLE date, and Y is rounded to three
        ' decimals, so 12.34567 is shown as 12.346.
        XAxisTextBox.Text = Date.FromOADate(m_HorizontalAxisCursor.Value)
        YAxisTextBox.Text = Math.Round(m_VerticalAxisCursor.Value, 3).ToString
        ' Cleared once the picker and option updates are done, so the scale routines react to the
        ' user again.
        fblnCameFromScroll = False
    End Sub
    ''' <summary>
    ''' Copies the current paging window to the date and time pickers, the labels, the duration box
    ''' and the unit options. It is called only from ScrollBar_ValueChanged while fblnCameFromScroll
    ''' is set.
    ''' </summary>
    Private Sub UpdatePreviewChart()
        ' An exception anywhere in this routine is swallowed, and the controls keep whatever
        ' values were written before it.
        Try

            ' IIf evaluates both arguments. When the paging view is not an
            ' NDateTimeAxisPagingView, pagingView is Nothing, the next line throws, and the empty Catch
            ' leaves the pickers unchanged.
            Dim pagingView As NDateTimeAxisPagingView = IIf(TypeOf chartControl.Charts(0).Axis(StandardAxis.PrimaryX).PagingView Is NDateTimeAxisPagingView, chartControl.Charts(0).Axis(StandardAxis.PrimaryX).PagingView, Nothing)

            ' ATUALIZA DATA INICIAL E FINAL
            Dim Start As Date = pagingView.Begin
            ' The start pickers take the window's Begin. The end pickers take Begin plus the
            ' window length, converted to a TimeSpan through its tick count.
            dtpDataInicial.Value = pagingView.Begin
            dtpTimeInicial.Value = pagingView.Begin
            ' The window length is turned into a TimeSpan so that it can be added to Begin.
            Dim ts2 As New TimeSpan(pagingView.Length.Ticks)
            dtpDataFinal.Value = pagingView.Begin + ts2
            dtpTimeFinal.Value = pagingView.Begin + ts2

            ' CALCULA AS HORAS
            MaskedTextBox1.Text = Format(Fix((dtpTimeFinal.Value - dtpTimeInicial.Value).TotalHours), "00") & ":" & Format((dtpTimeFinal.Value - dtpTimeInicial.Value).Minutes, "00") & ":" & Format((dtpTimeFinal.Value - dtpTimeInicial.Value).Seconds, "00")
            lblTimeInicial.Text = Format(dtpTimeInicial.Value, "HH:mm:ss")
            lblTimeFinal.Text = Format(dtpTimeFinal.Value, "HH:mm:ss")

            ' MARCA DE SELEÇÃO
            Dim ts As TimeSpan = dtpTimeFinal.Value - dtpTimeInicial.Value
            ' Picks the largest nonzero unit of the window and sets its count. For example, a 3
            ' hour 20 minute window selects Horas with 3. The day count is capped at the up-down's
            ' Maximum, and a window under one minute changes nothing.
            If Math.Abs(ts.Days) > 0 Then
                optDias.Checked = True
                nUDDias.Value = Math.Min(ts.Days, nUDDias.Maximum)
            ElseIf Math.Abs(ts.Hours) > 0 Then
                optHoras.Checked = True
                nUDHoras.Value = ts.Hours
            ElseIf Math.Abs(ts.Minutes) > 0 Then
                optMinutos.Checked = True
                nUDMinutos.Value = ts.Minutes
            End If

        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds the X paging view from the chosen unit option and its up-down count. The window's
    ''' right edge is fixed at the end pickers' date and time, and the pickers are then rewritten to
    ''' match the new window.
    ''' </summary>
    Private Sub SubUpdateScalaTempoX()
        Try
            ' A scroll has already set the view, and the option changes made during it must not
            ' replace that view.
            If fblnCameFromScroll Then Exit Sub
            Dim Final, Inicial As Date
            Dim ts As TimeSpan

            ' Joins the date of the date picker with the time of the time picker, to whole
            ' seconds. For example, the date picker's day with 14:05:30 from the time picker gives
            ' that day at 14:05:30.
            Final = New Date(dtpDataFinal.Value.Year, dtpDataFinal.Value.Month, dtpDataFinal.Value.Day, dtpTimeFinal.Value.Hour, dtpTimeFinal.Value.Minute, dtpTimeFinal.Value.Second)
            Inicial = New Date(dtpDataInicial.Value.Year, dtpDataInicial.Value.Month, dtpDataInicial.Value.Day, dtpTimeInicial.Value.Hour, dtpTimeInicial.Value.Minute, dtpTimeInicial.Value.Second)

            ' The start pickers are used only for this check. The new window's start comes from
            ' Final minus the chosen count.
            ts = Final - Inicial

            ' An equal or reversed picker range, or a chart not built yet (the designer's optMinutos
            ' while the pickers' clock crosses a second), leaves the current view as it is.
            If ts.TotalSeconds <= 0 Or m_Chart Is Nothing Then Exit Sub

            ' MovePaging is the window length as a TimeSpan. Subtracting it from Final gives the
            ' start, so the window ends exactly at Final.
            Dim MovePaging As TimeSpan
            Dim pagingView As NDateTimeAxisPagingView
            ' Minutos: for example, Final 10:00 with 15 minutes gives a view from 09:45 to 10:00.
            If optMinutos.Checked Then
                ' define scroll interval in minutes
                MovePaging = New TimeSpan(0, Convert.ToInt32(nUDMinutos.Value), 0)
                'Minutos
                pagingView = New NDateTimeAxisPagingView(Final - MovePaging, New NDateTimeSpan(Convert.ToInt32(Fix(nUDMinutos.Value)), Nevron.NDateTimeUnit.Minute))
                ' Each branch enables its own view, because a new paging view replaces the axis's
                ' previous one entirely.
                pagingView.Enabled = True

            ElseIf optHoras.Checked Then
                ' define scroll interval in hours
                MovePaging = New TimeSpan(Convert.ToInt32(nUDHoras.Value), 0, 0)
                'horas
                pagingView = New NDateTimeAxisPagingView(Final - MovePaging, New NDateTimeSpan(Convert.ToInt32(Fix(nUDHoras.Value)), Nevron.NDateTimeUnit.Hour))
                pagingView.Enabled = True


            Else
                ' define scroll interval in days
                MovePaging = New TimeSpan(Convert.ToInt32(nUDDias.Value), 0, 0, 0, 0)
                ' Days
                pagingView = New NDateTimeAxisPagingView(Final - MovePaging, New NDateTimeSpan(Convert.ToInt32(Fix(nUDDias.Value)), Nevron.NDateTimeUnit.Day))
                pagingView.Enabled = True
            End If

            ' Replaces the X axis paging view. The scroll bar range and position follow the new
            ' view.
            m_Chart.Axis(StandardAxis.PrimaryX).PagingView = pagingView

            ' The Reset button lets the user reload the full stored sequence through
            ' ScrollBar_Reset.
            m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = True
            'Adiciona o scroll
            If Not chartControl.Controller.Tools.OfType(Of NAxisScrollTool)().Any() Then chartControl.Controller.Tools.Add(New NAxisScrollTool())

            ' ATUALIZA DATA INICIAL E FINAL
            Dim Start As Date = pagingView.Begin
            ' These assignments raise the pickers' ValueChanged handlers, which rebuild the view
            ' from the pickers unless fblnControlChart or fblnCameFromScroll is set. fblnControlChart
            ' is set around them, so the view and count chosen above are not rebuilt from pickers
            ' that are only half updated.
            fblnControlChart = True
            dtpDataInicial.Value = pagingView.Begin
            dtpTimeInicial.Value = pagingView.Begin
            Dim ts2 As New TimeSpan(pagingView.Length.Ticks)
            dtpDataFinal.Value = pagingView.Begin + ts2
            dtpTimeFinal.Value = pagingView.Begin + ts2
            fblnControlChart = False

            ' CALCULA AS HORAS
            MaskedTextBox1.Text = Format(Fix((dtpTimeFinal.Value - dtpTimeInicial.Value).TotalHours), "00") & ":" & Format((dtpTimeFinal.Value - dtpTimeInicial.Value).Minutes, "00") & ":" & Format((dtpTimeFinal.Value - dtpTimeInicial.Value).Seconds, "00")
            ' The labels show the 24-hour times of the pickers just written.
            lblTimeInicial.Text = Format(dtpTimeInicial.Value, "HH:mm:ss")
            lblTimeFinal.Text = Format(dtpTimeFinal.Value, "HH:mm:ss")

            ' Redraws the chart with the new window.
            chartControl.Refresh()
        Catch ex As Exception
            ' Any exception gives a generic message. Controls written before the failure keep
            ' their new values.
            MsgBox("Internal error!", MsgBoxStyle.Critical)
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds the X paging view from the four pickers when the user edits them. The window starts
    ''' at the start pickers, and the duration box and unit options are updated to match.
    ''' </summary>
    Private Sub SubUpdateScalaTempoXFromDateTimePicker()
        ' Verifica se o gráfico está sendo controlador pela DATATIMEPICKER ou por essa ROTINA.
        ' Se não estiver sendo controlado pela DATATIMEPICKER esta deve controlar

        Try

            ' Either flag means the pickers are being written by code, either to match a view
            ' already set or while a scroll is being shown. Rebuilding here would fight that
            ' update.
            If fblnControlChart Or fblnCameFromScroll Then Exit Sub

            Dim Final, Inicial As Date
            Dim ts As TimeSpan

            ' The date of each date picker is joined with the time of its time picker, to whole
            ' seconds, as in SubUpdateScalaTempoX.
            Final = New Date(dtpDataFinal.Value.Year, dtpDataFinal.Value.Month, dtpDataFinal.Value.Day, dtpTimeFinal.Value.Hour, dtpTimeFinal.Value.Minute, dtpTimeFinal.Value.Second)
            Inicial = New Date(dtpDataInicial.Value.Year, dtpDataInicial.Value.Month, dtpDataInicial.Value.Day, dtpTimeInicial.Value.Hour, dtpTimeInicial.Value.Minute, dtpTimeInicial.Value.Second)

            ts = Final - Inicial
            Dim pagingView As NDateTimeAxisPagingView = Nothing
            ' A reversed range is rejected with a message, and an empty one is ignored. Otherwise
            ' the span uses the largest whole unit and cuts off the rest. Example: 08:00 to 11:40
            ' gives a 3 hour view from 08:00 to 11:00. Under one minute the view is its seconds.
            If ts.TotalDays < 0 Then
                MsgBox("Data/hora final deve ser superior a data/hora inicial.", MsgBoxStyle.Exclamation)
                Exit Sub
            ElseIf ts.TotalSeconds = 0 Then
                Exit Sub
            ElseIf ts.Days > 0 Then

                pagingView = New NDateTimeAxisPagingView(Inicial, New NDateTimeSpan(Fix(ts.Days), Nevron.NDateTimeUnit.Day))
                pagingView.Enabled = True
            ElseIf ts.Hours > 0 Then

                pagingView = New NDateTimeAxisPagingView(Inicial, New NDateTimeSpan(Fix(ts.Hours), Nevron.NDateTimeUnit.Hour))
                pagingView.Enabled = True
            ElseIf ts.Minutes > 0 Then

                pagingView = New NDateTimeAxisPagingView(Inicial, New NDateTimeSpan(Fix(ts.Minutes), Nevron.NDateTimeUnit.Minute))
                pagingView.Enabled = True
            Else

                pagingView = New NDateTimeAxisPagingView(Inicial, New NDateTimeSpan(Fix(ts.Seconds), Nevron.NDateTimeUnit.Second))
                pagingView.Enabled = True
            End If

            ' Charts(0) is the same chart that m_Chart holds after Initialize.
            chartControl.Charts(0).Axis(StandardAxis.PrimaryX).PagingView = pagingView


            chartControl.Charts(0).Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = True
            'Adiciona o scroll
            If Not chartControl.Controller.Tools.OfType(Of NAxisScrollTool)().Any() Then chartControl.Controller.Tools.Add(New NAxisScrollTool())

            ' The duration box shows the full picker range, not the whole-unit window. For
            ' example, 08:00 to 11:40 shows 03:40:00, while the view spans 3 hours.
            MaskedTextBox1.Text = Format(Fix((Final - Inicial).TotalHours), "00") & ":" & Format((Final - Inicial).Minutes, "00") & ":" & Format((Final - Inicial).Seconds, "00")
            lblTimeInicial.Text = Format(dtpTimeInicial.Value, "HH:mm:ss")
            lblTimeFinal.Text = Format(dtpTimeFinal.Value, "HH:mm:ss")


            ' MARCA DE SELEÇÃO
            ' Assigning Checked and Value raises the option and up-down handlers, which call
            ' SubUpdateScalaTempoX. The greater-than-zero tests keep zero away from nUDHoras and
            ' nUDDias, whose Minimum is 1. Example: a 2 hour 15 minute range selects Horas with 2.
            If Math.Abs(ts.Days) > 0 Then
                ' When one of these assignments changes a control, SubUpdateScalaTempoX runs. It
                ' replaces the view set above with one that ends at the end pickers' time, and it
                ' rewrites the pickers under fblnControlChart.
                optDias.Checked = True
                ' The day count is capped at the up-down's Maximum, so a long range cannot set a
                ' value outside the control's limits.
                nUDDias.Value = Math.Min(ts.Days, nUDDias.Maximum)
            ElseIf Math.Abs(ts.Hours) > 0 Then
                optHoras.Checked = True
                nUDHoras.Value = ts.Hours
            ElseIf Math.Abs(ts.Minutes) > 0 Then
                optMinutos.Checked = True
                nUDMinutos.Value = ts.Minutes
            End If

            ' Redraws the chart after the view and the controls are updated.
            chartControl.Refresh()
        Catch ex As Exception
            MsgBox("Internal error!", MsgBoxStyle.Critical)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Docks both Y axes in the FrontLeft zone, so the green Saida axis stands next to the red
    ''' Entrada axis. It is called once from Initialize.
    ''' </summary>
    Private Sub UpdateAxisAnchors()
        'ajustam os eixos
        m_RedAxis.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)
        m_GreenAxis.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)
        chartControl.Refresh()
    End Sub
    ''' <summary>
    ''' Rebuilds the legend from the two check boxes. Each checked series is made visible and gets a
    ''' legend item, and each unchecked series is hidden and its value box cleared.
    ''' </summary>
    Private Sub ShowSeriesChart()
        'Mostra a legenda.
        Dim legend As NLegend = chartControl.Legends(0)
        ' The first legend of the control is shown. In manual mode it lists only the items added
        ' here, not one entry per series.
        legend.Visible = True
        ' Manual mode keeps the legend from listing the series on its own, so unchecked series do
        ' not appear.
        legend.Mode = LegendMode.Manual

        'Acrescenta os nomes das séries no grafico.
        legend.Data.Items.Clear()

        'Acrescenta símbolos de legenda para conjuntos de dados.
        If chkEntrada.Checked = True Then
            ' The Entrada legend item is a red rectangle 3 pixels wide, matching the series
            ' colour.
            NlineEntrada.Visible = True
            Dim itemCellData As Nevron.Chart.NLegendItemCellData = New Nevron.Chart.NLegendItemCellData
            itemCellData.Text = "Entrada"
            itemCellData.MarkShape = LegendMarkShape.Rectangle
            With itemCellData
                .MarkLineStyle.Width = New NLength(3.0F, NGraphicsUnit.Pixel)
                .MarkLineStyle.Color = Color.Red
            End With

            ' Items are added in a fixed order, Entrada before Saida, whichever of them are
            ' checked.
            legend.Data.Items.Add(itemCellData)
        Else
            ' A hidden series also clears its value box, so no stale reading stays on screen.
            NlineEntrada.Visible = False
            txtEntrada.Text = String.Empty
        End If

        ' Saida gets the same treatment in green.
        If chkSaida.Checked = True Then
            Dim itemCellData2 As Nevron.Chart.NLegendItemCellData = New Nevron.Chart.NLegendItemCellData
            itemCellData2.Text = "Saida"
            itemCellData2.MarkShape = LegendMarkShape.Rectangle
            With itemCellData2
                .MarkLineStyle.Width = New NLength(3.0F, NGraphicsUnit.Pixel)
                .MarkLineStyle.Color = Color.Green
            End With

            legend.Data.Items.Add(itemCellData2)
            NlineSaida.Visible = True
        Else
            ' An unchecked Saida is hidden and its value box blanked, like Entrada above.
            NlineSaida.Visible = False
            txtSaida.Text = String.Empty
        End If


        ' One redraw after both series are set, so the legend and series change together.
        chartControl.Refresh()
    End Sub
    ''' <summary>
    ''' Sets the X paging view from a loaded DataTable. The window ends at the last row's Date_Time
    ''' and lasts the count of the chosen unit, and the pickers, labels and duration box are updated
    ''' to match.
    ''' </summary>
    Private Sub UpdateAxis(Optional ByRef pDT_Inicial As DataTable = Nothing)
        'Atualiza o eixo X.
        If m_Chart Is Nothing Then Exit Sub

        ' Rows must be in time order, since the last row is taken as the newest sample. An empty
        ' table makes Rows(-1) throw IndexOutOfRangeException, which is only printed, and the view
        ' stays as it was.
        Try
            Dim Final, Inicial As Date
            ' The first and last rows give the data range. Only Final shapes the window.
            Final = pDT_Inicial.Rows(pDT_Inicial.Rows.Count - 1)("Date_Time")
            Inicial = pDT_Inicial.Rows(0)("Date_Time")
            Dim ts As TimeSpan
            ts = Final - Inicial

            Dim MovePaging As TimeSpan
            Dim pagingView As NDateTimeAxisPagingView
            ' For example, a last sample at 10:30 with Horas set to 2 gives a view from 08:30 to
            ' 10:30.
            If optMinutos.Checked Then
                ' define scroll interval in minutes
                MovePaging = New TimeSpan(0, Convert.ToInt32(nUDMinutos.Value), 0)
                'Minutos
                pagingView = New NDateTimeAxisPagingView(Final - MovePaging, New NDateTimeSpan(Convert.ToInt32(Fix(nUDMinutos.Value)), Nevron.NDateTimeUnit.Minute))

            ElseIf optHoras.Checked Then
                ' define scroll interval in hours
                MovePaging = New TimeSpan(Convert.ToInt32(nUDHoras.Value), 0, 0)
                'horas
                pagingView = New NDateTimeAxisPagingView(Final - MovePaging, New NDateTimeSpan(Convert.ToInt32(Fix(nUDHoras.Value)), Nevron.NDateTimeUnit.Hour))

            Else
                ' define scroll interval in days
                MovePaging = New TimeSpan(Convert.ToInt32(nUDDias.Value), 0, 0, 0, 0)
                ' Days
                pagingView = New NDateTimeAxisPagingView(Final - MovePaging, New NDateTimeSpan(Convert.ToInt32(Fix(nUDDias.Value)), Nevron.NDateTimeUnit.Day))
            End If
            ' Enabled once for whichever branch built the view.
            pagingView.Enabled = True

            ' Replaces the X paging view, so the newest samples are in view after each reload.
            m_Chart.Axis(StandardAxis.PrimaryX).PagingView = pagingView

            m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = True

            'Adiciona o scroll
            If Not chartControl.Controller.Tools.OfType(Of NAxisScrollTool)().Any() Then chartControl.Controller.Tools.Add(New NAxisScrollTool())


            ' ATUALIZA DATA INICIAL E FINAL
            fblnControlChart = True
            ' The picker writes below happen with fblnControlChart set, so they do not rebuild the
            ' view just set.
            lblTimeInicial.Text = Format((Final - MovePaging), "HH:mm:ss")
            dtpTimeInicial.Value = Final - MovePaging
            dtpDataInicial.Value = Final - MovePaging

            lblTimeFinal.Text = Format(Final, "HH:mm:ss")
            dtpTimeFinal.Value = Final
            dtpDataFinal.Value = Final

            ' Final minus (Final minus MovePaging) is MovePaging, so the box shows the chosen
            ' length. For example, 2 days shows 48:00:00.
            MaskedTextBox1.Text = Format(Fix((Final - (Final - MovePaging)).TotalHours), "00") & ":" & Format((Final - (Final - MovePaging)).Minutes, "00") & ":" & Format((Final - (Final - MovePaging)).Seconds, "00")
            ' The flag is cleared only after every picker write, so the user's next edit rebuilds
            ' the view as usual.
            fblnControlChart = False

            chartControl.Refresh()

        Catch ex As System.IndexOutOfRangeException
            ' Both handlers only print. A failed axis update leaves the chart showing the freshly
            ' loaded series with the old window.
            Debug.Print(ex.Message)
        Catch ex As Exception
            Debug.Print(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Appends one sample row to WMB101_Grafico in the history file and shows the new values. It
    ''' then reloads the chart or just shows the scroll bar, and hands one pending form-show request
    ''' to frmMain's timer. It returns True only when every step runs without error.
    ''' </summary>
    Function FunblnUpdateChartWMB101(ByVal pblnErrorLeitura As Boolean) As Boolean
        ' Sequencia, Index and IndexTotal for the new row are derived from the last row in the
        ' table.
        Dim Sequencia As Integer = 0 ' é necessário trazer a ultima sequencia
        Dim Index As Integer = 0 'qual é o ultimo index 
        Dim IndexTotal As Integer = 0 'qual é o ultimo index 
        Dim strSql As String = ""
        Dim intRegistro As Integer = 0

        ' Any runtime error jumps to Erro. The function then returns its default False.
        On Error GoTo Erro
        Dim intEntradaNormal As Integer 'entrada da decodificação da versão antiga
        ' The history file is the one chosen through the Histórico button. Its path is held in
        ' gstructDadosTrend.
        Dim dbWMB101 As DAO.Database = DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)
        Dim rstWMB101 As DAO.Recordset

        'busco o ultimo index
        strSql = "SELECT * FROM WMB101_grafico ORDER BY IndexTotal ASC;"
        ' Every row is read in IndexTotal order, and MoveLast reaches the newest one, so the next
        ' indexes follow on from it.
        rstWMB101 = dbWMB101.OpenRecordset(strSql, DAO.RecordsetTypeEnum.dbOpenDynaset)

        ' The new row continues after the last row. For example, a last row with Sequencia 4,
        ' Index 10 and IndexTotal 210 gives 4, 11 and 211.
        If Not rstWMB101.EOF Then
            rstWMB101.MoveLast()
            IndexTotal = rstWMB101.Fields("IndexTotal").Value
            Index = rstWMB101.Fields("Index").Value
            Sequencia = rstWMB101.Fields("Sequencia").Value
            Index = Index + 1
            IndexTotal = IndexTotal + 1
        Else
            ' An empty table starts at 1, 1 and 1.
            IndexTotal = 1
            Index = 1
            Sequencia = 1
        End If

        ' Index never reaches 32768. For example, a last row with Index 32767 in sequence 4 gives
        ' a new row in sequence 5 with Index 1, while IndexTotal keeps counting.
        If Index = 32768 Then
            Sequencia = Sequencia + 1
            Index = 1
        End If
        ' The new row is added on the same dynaset, and Update later saves it.
        rstWMB101.AddNew()

        rstWMB101.Fields("Sequencia").Value = Sequencia
        rstWMB101.Fields("Index").Value = Index
        rstWMB101.Fields("Varredura").Value = 1
        rstWMB101.Fields("Tipo_Grafico").Value = 1
        rstWMB101.Fields("IndexTotal").Value = IndexTotal

        'Para todas as situações de cada equipamento é necessario armazenar tbm o campo da ultima leitura com sucesso de cada equip. (entrada e saida).
        'Essa informação no futuro poderá ser utilizada como filtro na pesquisa de históricos.
        If pblnErrorLeitura Then
            ' A failed reading is stored as zeros, so the trend still gets a point at this time.
            rstWMB101.Fields("Entrada").Value = 0
            rstWMB101.Fields("Saida").Value = 0
        Else
            ' Entrada is the value that MDBFunSng_GetValueFromConfig returns for the 'EAI' row of
            ' WMB101_Modbus in Trab.mdb. It is stored in the row and shown when its check box is
            ' on.
            strSql = "SELECT * FROM [" & "WMB101_Modbus" & "] WHERE Mnemonico = 'EAI' ;"
            intEntradaNormal = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSql, "Mnemonico")
            rstWMB101.Fields("Entrada").Value = intEntradaNormal

            If chkEntrada.Checked Then
                txtEntrada.Text = intEntradaNormal
            Else
                txtEntrada.Text = String.Empty
            End If

            ' Saida is read the same way from the 'OUT' row. The same local variable is reused for
            ' it.
            strSql = "SELECT * FROM [" & "WMB101_Modbus" & "] WHERE Mnemonico = 'OUT' ;"
            intEntradaNormal = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSql, "Mnemonico")
            rstWMB101.Fields("Saida").Value = intEntradaNormal

            If chkSaida.Checked Then
                txtSaida.Text = intEntradaNormal
            Else
                txtSaida.Text = String.Empty
            End If
        End If


        ' Date_Time holds the sample time. date_Time_Text holds the same moment as text in the
        ' default date format, which ScrollBar_ValueChanged matches exactly.
        rstWMB101.Fields("Date_Time").Value = DateTime.Now
        rstWMB101.Fields("date_Time_Text").Value = DateTime.Now.ToString
        ' busca tipo de equipamento
        Dim intTipo_Equip As Integer = 0
        Dim strNomeEquip As String = ""
        ' The value left in intTipo_Equip after this call is stored as Tipo_Equip.
        Call Sub_GetIDandNomeEqui(intTipo_Equip, strNomeEquip)
        rstWMB101.Fields("Tipo_Equip").Value = intTipo_Equip

        ' The row is saved before the chart is reloaded, so the reload includes this sample.
        rstWMB101.Update()
        rstWMB101.Close()
        dbWMB101.Close()
        ' In Scroll Bar mode the chart is not reloaded, so new samples do not move the window
        ' being browsed. The tool selector warns about this while logging.
        If InteractivityToolComboBox.SelectedIndex = 3 Then
            m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = True
            chartControl.Refresh()
        Else
            ' Outside Scroll Bar mode the chart reloads the sequence just written, and the X
            ' scroll bar is hidden.
            m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = False


            'Atualiza grafíco.
            SubUpdateWMB101Chart(Sequencia)

        End If

        ' Only the first pending flag found True, checked in this order, is cleared on each call.
        ' Its number is put into tmrFormShow.Interval before the timer is enabled.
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
        ElseIf gblnShowfrmConfigI200 = True Then
            gblnShowfrmConfigI200 = False
            frmMain.tmrFormShow.Interval = 17
            frmMain.tmrFormShow.Enabled = True
        End If

        ' Success. Exit Function keeps the code from falling into the error block.
        FunblnUpdateChartWMB101 = True
        Exit Function
' Error path: prints the message, closes the recordset and database, and returns False.
Erro:
        Debug.Print(Err.Description)
        ' GoTo -1 ends the active error handler, so that Resume Next can take effect. The closes
        ' below then cannot raise again, even when an object was never opened.
        On Error GoTo -1
        On Error Resume Next
        rstWMB101.Close()
        dbWMB101.Close()
    End Function
    ''' <summary>
    ''' Disables the chart menu and toolbar entries, clears the history path, and closes
    ''' frmHistorico if it is open. A new log then cannot start until a file is chosen again.
    ''' </summary>
    Private Sub frmWMB101_Chart_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        'Destiva o "mnuGrafico" pois ele nao existe mais.
        Call frmMain.sub_AjustaMenuToolBar(frmMain.mnuGrafico, Nothing, True, False, frmMain._tbToolBar_Grafico, Nothing, True, False)

        ' descarrega o arquivo do histórico
        gstructDadosTrend.strPathFileHistoricoTrend = String.Empty

        'Fecha o form historico.
        If MGE_CheckIsFormOpened("frmHistorico") Then frmHistorico.Close()
    End Sub
    ''' <summary>
    ''' Reloads one sequence from the history file into both series, using Date_Time as X. It then
    ''' rebuilds the Y and X scales, turns off markers and data labels, attaches the series to their
    ''' axes, sets the paging view, and updates the legend and green axis visibility.
    ''' </summary>
    Public Sub SubUpdateWMB101Chart(ByVal pintSequence As Integer)
        ' The connection, command and adapter are created per call and disposed at the end.
        Dim OleDbconn1 As New System.Data.OleDb.OleDbConnection
        Dim OleDbcmd1 As New System.Data.OleDb.OleDbCommand
        Dim OleDbDataAdapter1 As New System.Data.OleDb.OleDbDataAdapter

        ' Cria a conexao com o arquivo access 
        OleDbconn1.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstructDadosTrend.strPathFileHistoricoTrend
        'Cria o comando sql para Selecionar os dados na tabela
        OleDbcmd1.Connection = OleDbconn1
        ' Rows are ordered by IndexTotal, so they are in insertion order, which UpdateAxis relies
        ' on to take the last row as the newest.
        OleDbcmd1.CommandText = "Select * From WMB101_Grafico WHERE Sequencia = " & pintSequence & " ORDER BY IndexTotal ASC ;"
        'Executa uma Query e preenche um datatable com os dados
        OleDbDataAdapter1.SelectCommand = OleDbcmd1
        Dim DT As New System.Data.DataTable
        ' Fill opens the closed connection itself and closes it again after reading.
        OleDbDataAdapter1.Fill(DT)
        'Limpa a serie antiga no grafico
        NlineEntrada.Values.Clear()
        'Preenche a serie com os dados abaixo
        NlineEntrada.Values.FillFromDataTable(DT, "Entrada")


        ' X values are cleared and refilled along with Y, so each point keeps its own timestamp.
        NlineEntrada.XValues.Clear()
        NlineEntrada.XValues.FillFromDataTable(DT, "Date_Time")


        NlineSaida.Values.Clear()
        NlineSaida.Values.FillFromDataTable(DT, "Saida")
        NlineSaida.XValues.Clear()
        NlineSaida.XValues.FillFromDataTable(DT, "Date_Time")


        ' The Y scales are recreated before the series are shown against them.
        AjusteScalaEixos()

        Dim scale2D As NDateTimeScaleConfigurator
        scale2D = New NDateTimeScaleConfigurator
        ' With unit-sensitive formatting off, every X label uses the one format set below:
        ' day/month/two-digit year, then the 24-hour time.
        scale2D.EnableUnitSensitiveFormatting = False
        scale2D.LabelValueFormatter = New NDateTimeValueFormatter("dd/MM/yy HH:mm:ss")
        With scale2D
            ' Labels are turned 45 degrees relative to the view, so long date-time texts fit side
            ' by side.
            .LabelStyle.Angle = New Nevron.Chart.NScaleLabelAngle(Nevron.Chart.ScaleLabelAngleMode.View, 45)
            .LabelStyle.TextStyle.FontStyle = New NFontStyle("Arial", 8, FontStyle.Bold)
            ' The X axis ends at the first and last sample times instead of extending to the next
            ' tick. SubHistoricoWMB101Chart does not set these two flags.
            .RoundToTickMax = False
            .RoundToTickMin = False
        End With
        m_Chart.Axis(StandardAxis.PrimaryX).ScaleConfigurator = scale2D

        ' CreateLineSeries turned markers and data labels on, and the live chart turns both off
        ' for both series.
        MostrarMarcador_Valor(NlineEntrada, False, False)

        NlineEntrada.DisplayOnAxis(StandardAxis.PrimaryY, True)

        MostrarMarcador_Valor(NlineSaida, False, False)

        NlineSaida.DisplayOnAxis(StandardAxis.PrimaryY, False)


        ' Saida is kept off the primary axis and placed on the secondary one. ShowScale, called
        ' later, may add the primary axis back.
        NlineSaida.DisplayOnAxis(StandardAxis.SecondaryY, True)


        'Atualiza a Scala.
        UpdateAxis(DT)

        'Mostra as Series.
        ShowSeriesChart()

        'Mostra a scala.
        ShowScale(chkShowScale.Checked)

        'Desenha novamente com novas caracteristicas.
        chartControl.Refresh()

        ' Limpando a memória.
        OleDbconn1.Dispose()
        ' Disposed after every use of DT, including UpdateAxis, which reads its rows.
        OleDbcmd1.Dispose()
        OleDbDataAdapter1.Dispose()
        DT.Dispose()

    End Sub
    ''' <summary>
    ''' Shows or hides the green Saida axis. While it is shown, Saida is attached only to the
    ''' secondary axis. While it is hidden, Saida is also attached to the primary axis.
    ''' </summary>
    Public Sub ShowScale(ByVal pblnShow As Boolean)
        m_GreenAxis.Visible = pblnShow
        ' Attaching Saida to the primary axis when the green axis is hidden means it is not left
        ' only on an invisible axis.
        If pblnShow Then
            Me.NlineSaida.DisplayOnAxis(StandardAxis.PrimaryY, False)
        Else
            Me.NlineSaida.DisplayOnAxis(StandardAxis.PrimaryY, True)
        End If
    End Sub
    ''' <summary>
    ''' Loads the sequence chosen in gstructDadosTrend.sintHistoricoSequencia for browsing. It fills
    ''' both series, sizes the first window from the data's full span, shows the scroll bar and
    ''' Reset button, and sets the pickers to the loaded range.
    ''' </summary>
    Public Sub SubHistoricoWMB101Chart()
        Try
            ' Raised for the whole load, so the picker writes below do not rebuild the view. Each
            ' exit path clears it again.
            fblnControlChart = True
            Dim OleDbconn1 As New System.Data.OleDb.OleDbConnection
            Dim OleDbcmd1 As New System.Data.OleDb.OleDbCommand
            Dim OleDbDataAdapter1 As New System.Data.OleDb.OleDbDataAdapter

            ' Cria a conexao com o arquivo access 
            OleDbconn1.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstructDadosTrend.strPathFileHistoricoTrend

            'Cria o comando sql para Selecionar os dados na tabela
            OleDbcmd1.Connection = OleDbconn1
            ' The same query as SubUpdateWMB101Chart, but for the history sequence instead of the
            ' one being logged.
            OleDbcmd1.CommandText = "Select * From WMB101_Grafico  Where Sequencia = " & gstructDadosTrend.sintHistoricoSequencia & " ORDER BY IndexTotal ASC  ;"

            'Executa uma Query e preenche um datatable com os dados
            OleDbDataAdapter1.SelectCommand = OleDbcmd1
            Dim DT As New System.Data.DataTable
            ' Fill opens and closes the connection itself.
            OleDbDataAdapter1.Fill(DT)

            'Limpa a serie antiga no grafico
            NlineEntrada.Values.Clear()
            'Preenche a serie com os dados abaixo
            NlineEntrada.Values.FillFromDataTable(DT, "Entrada")
            NlineEntrada.XValues.Clear()
            NlineEntrada.XValues.FillFromDataTable(DT, "Date_Time")

            NlineSaida.Values.Clear()
            NlineSaida.Values.FillFromDataTable(DT, "Saida")
            NlineSaida.XValues.Clear()
            NlineSaida.XValues.FillFromDataTable(DT, "Date_Time")


            ' The Y scales are rebuilt with the same styling as in SubUpdateWMB101Chart.
            AjusteScalaEixos()

            Dim scale2D As NDateTimeScaleConfigurator
            scale2D = New NDateTimeScaleConfigurator
            scale2D.EnableUnitSensitiveFormatting = False
            scale2D.LabelValueFormatter = New NDateTimeValueFormatter("dd/MM/yy HH:mm:ss")
            With scale2D
                .LabelStyle.Angle = New Nevron.Chart.NScaleLabelAngle(Nevron.Chart.ScaleLabelAngleMode.View, 45)
                .LabelStyle.TextStyle.FontStyle = New NFontStyle("Arial", 8, FontStyle.Bold)
            End With
            ' The label angle and font match the live chart. The round-to-tick flags are left at
            ' their defaults here.
            m_Chart.Axis(StandardAxis.PrimaryX).ScaleConfigurator = scale2D
            MostrarMarcador_Valor(NlineEntrada, False, False)

            NlineEntrada.DisplayOnAxis(StandardAxis.PrimaryY, True)

            MostrarMarcador_Valor(NlineSaida, False, False)

            NlineSaida.DisplayOnAxis(StandardAxis.PrimaryY, False)

            NlineSaida.DisplayOnAxis(StandardAxis.SecondaryY, True)

            ' Exits with fblnControlChart still set and without releasing the data objects, but
            ' only when no chart exists.
            If m_Chart Is Nothing Then Exit Sub

            Dim Final, Inicial As Date
            ' An empty sequence throws IndexOutOfRangeException here. The series are already
            ' cleared, so the chart shows no data and the handler only prints.
            Final = DT.Rows(DT.Rows.Count - 1)("Date_Time")
            Inicial = DT.Rows(0)("Date_Time")
            Dim ts As TimeSpan
            ts = Final - Inicial

            Dim MovePaging As TimeSpan
            Dim pagingView As NDateTimeAxisPagingView = Nothing
            ' The first view starts at the oldest sample and spans the whole range in its largest
            ' whole unit, with the remainder cut off. The scroll step is one twentieth of that
            ' span. Examples: 3 days gives a 3 day view and a 3 hour step (72/20 = 3.6, cut to 3);
            ' 5 hours gives a 15 minute step; 7 minutes gives a 21 second step. A range under one
            ' minute matches no branch and leaves pagingView as Nothing.
            If ts.Days > 0 Then
                MovePaging = New TimeSpan(0, ts.Days, 0)
                'dias
                pagingView = New NDateTimeAxisPagingView(Inicial, New NDateTimeSpan(Fix(ts.Days), Nevron.NDateTimeUnit.Day))
                ' For example, 3 days gives (3*24)/20 = 3.6, cut to a 3 hour step.
                pagingView.SmallChange = New NDateTimeSpan(CLng(Fix((ts.Days * 24) / 20)), Nevron.NDateTimeUnit.Hour)
                pagingView.Enabled = True
                pagingView.AutoSmallChange = True
            ElseIf ts.Hours > 0 Then
                MovePaging = New TimeSpan(0, ts.Hours, 0)
                'horas
                pagingView = New NDateTimeAxisPagingView(Inicial, New NDateTimeSpan(Fix(ts.Hours), Nevron.NDateTimeUnit.Hour))
                pagingView.SmallChange = New NDateTimeSpan(CLng(Fix((ts.Hours * 60) / 20)), Nevron.NDateTimeUnit.Minute)
                pagingView.Enabled = True
                pagingView.AutoSmallChange = True
            ElseIf ts.Minutes > 0 Then
                MovePaging = New TimeSpan(0, ts.Minutes, 0)
                'minutos
                pagingView = New NDateTimeAxisPagingView(Inicial, New NDateTimeSpan(Fix(ts.Minutes), Nevron.NDateTimeUnit.Minute))
                pagingView.SmallChange = New NDateTimeSpan(CLng(Fix((ts.Minutes * 60) / 20)), Nevron.NDateTimeUnit.Second)
                pagingView.Enabled = True
                pagingView.AutoSmallChange = True
            End If

            'ativa o scroll 
            m_Chart.Axis(StandardAxis.PrimaryX).PagingView = pagingView
            'mostra a barra de rolagem do eixo X
            m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = True
            'mostra o botão de reset do scroll
            m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = True
            ' cria a ferramenta de scroll
            If Not chartControl.Controller.Tools.OfType(Of NAxisScrollTool)().Any() Then chartControl.Controller.Tools.Add(New NAxisScrollTool())

            ' ATUALIZA DATA INICIAL E FINAL

            lblTimeInicial.Text = Format(Inicial, "HH:mm:ss")
            ' The start pickers take the first sample's time while fblnControlChart is still set.
            dtpTimeInicial.Value = Inicial
            dtpDataInicial.Value = Inicial

            ' Final minus ts is Inicial, so the duration covers the whole loaded span, whole days
            ' counted as hours. Example: 08:00:00 to 10:30:15 gives 02:30:15.
            Dim dtTempo_Inicio As Date = (Final - ts)
            ' The end pickers and label take the last sample's time.
            lblTimeFinal.Text = Format(Final, "HH:mm:ss")
            dtpTimeFinal.Value = Final
            dtpDataFinal.Value = Final

            MaskedTextBox1.Text = Format(Fix((Final - (dtTempo_Inicio)).TotalHours), "00") & ":" & Format((Final - (dtTempo_Inicio)).Minutes, "00") & ":" & Format((Final - (dtTempo_Inicio)).Seconds, "00")
            ' Rebuilds the legend and series visibility for the new data.
            ShowSeriesChart()
            chartControl.Refresh()

            OleDbconn1.Dispose()
            OleDbcmd1.Dispose()
            OleDbDataAdapter1.Dispose()
            DT.Dispose()
            ' Cleared before the column check, so later picker edits rebuild the view as usual.
            fblnControlChart = False
            ' Makes sure the history file has a Date_Time_Text column. ScrollBar_ValueChanged's
            ' lookup needs it, and older files may lack it.
            Call Sub_CheckFieldDate_Time_Text()
        Catch ex As System.IndexOutOfRangeException
            ' An empty sequence only prints, and no message is shown.
            Debug.Print(ex.Message)
            fblnControlChart = False
        Catch ex As Exception
            ' Any other failure clears the flag and shows the exception text.
            Debug.Print(ex.Message)
            fblnControlChart = False
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub


    ''' <summary>
    ''' Recreates both Y scale configurators for each load. They are styled like the ones in
    ''' Initialize, and their labels use "#0.##", so 3.456 shows as 3.46, 0.5 as 0.5 and 7 as 7.
    ''' </summary>
    Private Sub AjusteScalaEixos()
        Dim linear As NLinearScaleConfigurator = New NLinearScaleConfigurator
        m_RedAxis.ScaleConfigurator = linear
        ' configure the ruler style
        linear.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkRed)
        linear.RulerStyle.BorderStyle.Color = Color.Red
        ' configure the ticks
        linear.InnerMajorTickStyle.LineStyle.Color = Color.Red
        linear.OuterMajorTickStyle.LineStyle.Color = Color.Red
        ' configure the major grid
        linear.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Left, ChartWallType.Back}
        ' configare the label
        linear.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkRed)
        ' At least one digit before the point and at most two after it, with trailing zeros
        ' dropped.
        linear.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        'configure the green axis
        linear = New NLinearScaleConfigurator
        ' The green scale has no grid set, so grid lines follow the red axis only.
        m_GreenAxis.ScaleConfigurator = linear


        ' configure the ruler style
        linear.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkGreen)
        linear.RulerStyle.BorderStyle.Color = Color.Green
        ' configure the ticks
        linear.InnerMajorTickStyle.LineStyle.Color = Color.Green
        linear.OuterMajorTickStyle.LineStyle.Color = Color.Green
        ' configare the label
        linear.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkGreen)
        linear.LabelValueFormatter = New NNumericValueFormatter("#0.##")

    End Sub
    ''' <summary>
    ''' Returns at once while m_DateTimeScale is Nothing. Otherwise it limits automatic date-time
    ''' units to seconds, minutes, hours and days, with unit-sensitive formatting on, and redraws
    ''' the chart.
    ''' </summary>
    Private Sub UpdateDateTimeScale()
        If (m_DateTimeScale Is Nothing) Then
            Return
        End If

        ' The unit list is copied into a typed array, which AutoDateTimeUnits takes.
        Dim unitsList As New ArrayList(New NDateTimeUnit() {NDateTimeUnit.Second, NDateTimeUnit.Minute, NDateTimeUnit.Hour, NDateTimeUnit.Day})

        Dim units(unitsList.Count - 1) As NDateTimeUnit

        For i As Integer = 0 To units.Length - 1
            Try

                units(i) = CType(unitsList(i), NDateTimeUnit)
            Catch ex As System.Exception
            End Try
        Next i

        ' configure the scale
        m_DateTimeScale.EnableUnitSensitiveFormatting = True
        ' Only these four units can be chosen for the scale's automatic steps.
        m_DateTimeScale.AutoDateTimeUnits = units

        ' redraw the chart
        m_Chart.Refresh()
    End Sub
    ''' <summary>
    ''' Adds a line series to m_Chart, so m_Chart must already be set. UseXValues places each point
    ''' at its own X value instead of its index. Markers and data labels start visible, and margins
    ''' grow so edge markers fit.
    ''' </summary>
    Private Function CreateLineSeries(ByVal lightColor As Color, ByVal darkColor As Color) As NLineSeries
        ' create the series
        Dim ret As NLineSeries = CType(m_Chart.Series.Add(SeriesType.Line), NLineSeries)
        ' set as x-y series
        ret.UseXValues = True

        ' configure the outline style
        ret.BorderStyle.Color = darkColor

        ' configure the datalabel style
        ret.DataLabelStyle.Format = "<value> <label>"
        ' Data labels have no backplane and a zero-width arrow, so only the text is drawn next to
        ' each point.
        ret.DataLabelStyle.TextStyle.BackplaneStyle.Visible = False
        ret.DataLabelStyle.ArrowStrokeStyle.Width = New NLength(0, NGraphicsUnit.Pixel)
        ret.DataLabelStyle.ArrowLength = New NLength(2.5F, NRelativeUnit.ParentPercentage)
        ret.DataLabelStyle.TextStyle.FontStyle = New NFontStyle("Arial", 8)
        ret.DataLabelStyle.Visible = True

        ' configure the line style
        ret.InflateMargins = True
        ' configure the marker style
        ret.MarkerStyle.Visible = True
        ' The outline and marker use the dark colour, so the points stand out from the line.
        ret.MarkerStyle.BorderStyle.Color = darkColor
        ret.MarkerStyle.FillStyle = New NColorFillStyle(darkColor)
        ret.MarkerStyle.PointShape = Nevron.Chart.PointShape.Cylinder
        ret.MarkerStyle.Width = New NLength(2, NRelativeUnit.ParentPercentage)
        ret.MarkerStyle.Height = New NLength(2, NRelativeUnit.ParentPercentage)

        ' The caller keeps the returned series in its own field.
        Return ret
    End Function
    ''' <summary>
    ''' Shows or hides a series' point markers and value labels. The loading routines call it with
    ''' False, False.
    ''' </summary>
    Private Function MostrarMarcador_Valor(ByVal line As NLineSeries, ByVal pblnMarcador As Boolean, ByVal pblnValor As Boolean)
        ' configure the marker style
        line.MarkerStyle.Visible = pblnMarcador
        'configure the datalabel style
        line.DataLabelStyle.Visible = pblnValor
    End Function
    ''' <summary>
    ''' Starts logging. It requires bit value 1 of gintOnLineStatus and a chosen history file, then
    ''' sets bit value 4. For example, a status of 1 becomes 5.
    ''' </summary>
    Private Sub cmdIniciar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdIniciar.Click
        ' Without bit value 1, a message is taken from the string table at 359 plus the language
        ' offset.
        If (gintOnLineStatus And 1) = 0 Then
            MsgBox(GetStrings(359 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If
        ' A path that is Nothing or empty both get the same message. The first test keeps Length
        ' from being read on Nothing.
        If IsNothing(gstructDadosTrend.strPathFileHistoricoTrend) Then
            MsgBox("É necessário selecionar um arquivo para armazenar os dados do TREND." & vbLf & vbCr & "Favor clicar no botão 'Histórico' e selecionar um arquivo.", MsgBoxStyle.Exclamation)
            Exit Sub
        ElseIf gstructDadosTrend.strPathFileHistoricoTrend.Length = 0 Then
            MsgBox("É necessário selecionar um arquivo para armazenar os dados do TREND." & vbLf & vbCr & "Favor clicar no botão 'Histórico' e selecionar um arquivo.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' While logging, only Parar is enabled. cmdParar_Click and chkShowScale read
        ' cmdIniciar.Enabled as "not logging".
        cmdIniciar.Enabled = False
        cmdHistorico.Enabled = False
        cmdParar.Enabled = True

        ' Seta o flag para memorizar os pontos
        gintOnLineStatus = gintOnLineStatus Or 4

    End Sub
    ''' <summary>
    ''' Stops logging by clearing bit value 4 of gintOnLineStatus. The other bits are kept, so 5
    ''' becomes 1.
    ''' </summary>
    Private Sub cmdParar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdParar.Click
        ' Iniciar enabled means logging is not running, so there is nothing to stop.
        If cmdIniciar.Enabled Then
            Exit Sub
        End If

        cmdIniciar.Enabled = True
        cmdHistorico.Enabled = True
        cmdParar.Enabled = False

        'Para a Variavel de grafico rodando.
        gintOnLineStatus = gintOnLineStatus And &HFFFFFFFB
    End Sub
    ''' <summary>
    ''' Fetches the equipment id and name, then shows frmHistorico, where the history file is
    ''' chosen.
    ''' </summary>
    Private Sub cmdHistorico_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHistorico.Click
        Dim intTipo_Equip As Integer = 0
        Dim strNomeEquip As String = ""

        'Pega id do equip.
        Call Sub_GetIDandNomeEqui(intTipo_Equip, strNomeEquip)

        frmHistorico.Show()

    End Sub
    ''' <summary>
    ''' Each of the four picker handlers rebuilds the paging view from the pickers, unless code is
    ''' writing them, and then stores the picker's value in its matching field.
    ''' </summary>
    Private Sub dtpDataInicial_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDataInicial.ValueChanged
        SubUpdateScalaTempoXFromDateTimePicker()
        dtDataInicial = dtpDataInicial.Value
    End Sub
    Private Sub dtpTimeFinal_CausesValidationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpTimeFinal.CausesValidationChanged

    End Sub
    Private Sub dtpTimeFinal_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpTimeFinal.Enter
    End Sub
    Private Sub dtpTimeFinal_Invalidated(ByVal sender As Object, ByVal e As System.Windows.Forms.InvalidateEventArgs) Handles dtpTimeFinal.Invalidated
    End Sub
    ''' <summary>
    ''' The end time picker runs the same rebuild as the other pickers.
    ''' </summary>
    Private Sub dtpTimeFinal_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpTimeFinal.ValueChanged
        SubUpdateScalaTempoXFromDateTimePicker()
        dtTimeFinal = dtpTimeFinal.Value
    End Sub
    Private Sub dtpDataFinal_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles dtpDataFinal.MouseDown
    End Sub
    Private Sub dtpDataFinal_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles dtpDataFinal.Validating
    End Sub
    Private Sub dtpDataFinal_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDataFinal.ValueChanged
        SubUpdateScalaTempoXFromDateTimePicker()
        dtDataFinal = dtpDataFinal.Value
    End Sub
    Private Sub dtpTimeInicial_ValueChanged(sender As System.Object, e As System.EventArgs) Handles dtpTimeInicial.ValueChanged
        SubUpdateScalaTempoXFromDateTimePicker()
        dtTimeInicial = dtpTimeInicial.Value
    End Sub
    ' Configuração da Toolbox
    Private Sub OnValueChanged(ByVal sender As Object, ByVal e As EventArgs)
        ' Shared by both cursors. X is shown as the date for its OLE Automation value, and Y is
        ' rounded to three decimals.
        XAxisTextBox.Text = Date.FromOADate(m_HorizontalAxisCursor.Value)
        YAxisTextBox.Text = Math.Round(m_VerticalAxisCursor.Value, 3).ToString
    End Sub
    ''' <summary>
    ''' Runs after the constructor has built the chart. All pickers are set to now and the combo
    ''' boxes are filled.
    ''' </summary>
    Private Sub frmWMB101_Chart_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        ' Keeps the picker writes below from rebuilding the view. The range would be empty anyway,
        ' since every picker reads now.
        fblnControlChart = True
        dtpDataInicial.Value = Now
        dtpTimeFinal.Value = Now
        dtpDataFinal.Value = Now
        dtpTimeInicial.Value = Now

        dtDataInicial = dtpDataInicial.Value
        dtTimeInicial = dtpTimeInicial.Value
        dtDataFinal = dtpDataFinal.Value
        dtTimeFinal = dtpTimeFinal.Value


        ' Filled inside the flag. The selections made there raise the cursor and tool handlers.
        Sub_LoadControls()

        fblnControlChart = False
    End Sub
    ''' <summary>
    ''' Adds the Date_Time_Text column to WMB101_Grafico when it is missing, then copies each row's
    ''' Date_Time into it. ScrollBar_ValueChanged's text lookup then works on older history files.
    ''' </summary>
    Private Sub Sub_CheckFieldDate_Time_Text()
        ' Esta rotina tem como objetivo checar se o campo Date_Text já existe no banco de dados do Trend. 
        ' Este campo com a primeira versão será inserido.

        Dim dbWMB101 As DAO.Database = Nothing
        Dim rstWMB101 As DAO.Recordset = Nothing
        Try
            Application.UseWaitCursor = True
            Dim strSql As String = ""
            dbWMB101 = DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)

            ' Nothing is changed when the column already exists, so the routine can run after
            ' every history load.
            If MOD_FunBool_CampoExistente(dbWMB101, "WMB101_Grafico", "Date_Time_Text") = False Then
                ' o campo não existe ele será criado e os dados serao populados.
                Mod_SubAdicionaCampo(dbWMB101, "WMB101_Grafico", "Date_Time_Text", DAO.DataTypeEnum.dbText, 255, False, False, False)

                strSql = "SELECT * FROM WMB101_grafico ORDER BY IndexTotal ASC;"
                rstWMB101 = dbWMB101.OpenRecordset(strSql, DAO.RecordsetTypeEnum.dbOpenDynaset)
                If Not rstWMB101.EOF Then

                    ' Every row is edited in IndexTotal order. Each text value is written from the
                    ' same row's Date_Time.
                    Do While Not rstWMB101.EOF
                        rstWMB101.Edit()
                        rstWMB101.Fields("Date_Time_Text").Value = rstWMB101.Fields("Date_Time").Value
                        rstWMB101.Update()
                        rstWMB101.MoveNext()
                    Loop
                    rstWMB101.MoveLast()

                End If
            End If
            Application.UseWaitCursor = False
        Catch ex As Exception
            Application.UseWaitCursor = False
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        Finally
            ' Closes whichever of the two objects was opened, on success and after an error.
            If rstWMB101 IsNot Nothing Then rstWMB101.Close()
            If dbWMB101 IsNot Nothing Then dbWMB101.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Fills the cursor, tool and snap-mode lists, creates the two axis cursors, and makes first
    ''' selections. Those selections raise the handlers that attach the cursors and install a tool.
    ''' </summary>
    Private Sub Sub_LoadControls()
        CursorPen.Items.Add("Entrada")
        CursorPen.Items.Add("Saída")

        ' The order of these six entries is the index used by the Select Case in
        ' InteractivityToolComboBox_SelectedIndexChanged. Index 3, "Scroll Bar", is also tested by
        ' name-free index elsewhere.
        InteractivityToolComboBox.Items.Add("None")
        InteractivityToolComboBox.Items.Add("Data Zoom")
        InteractivityToolComboBox.Items.Add("Data Cursor")
        InteractivityToolComboBox.Items.Add("Scroll Bar")
        InteractivityToolComboBox.Items.Add("Zoom")
        InteractivityToolComboBox.Items.Add("Offset")

        ' Each snap-mode index is cast straight to AxisValueSnapMode. The five entries must stay
        ' in that enum's order, in both lists.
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

        m_Chart = chartControl.Charts(0)

        ' The cursor is created here but attached to an axis only in UpdateCursorFromControls.
        m_HorizontalAxisCursor = New NAxisCursor

        m_HorizontalAxisCursor.BeginEndAxis = 0

        ' Both cursors report through OnValueChanged, which refreshes the X and Y readouts
        ' together.
        AddHandler m_HorizontalAxisCursor.ValueChanged, AddressOf OnValueChanged

        m_VerticalAxisCursor = New NAxisCursor

        m_VerticalAxisCursor.BeginEndAxis = 2

        AddHandler m_VerticalAxisCursor.ValueChanged, AddressOf OnValueChanged

        MouseMoveCheckBox.Checked = True

        ' Selecting the first pen runs UpdateCursorFromControls. That sets primaryXAxis and
        ' primaryYAxis, which the tool selection on the next step dereferences, so this order must
        ' be kept.
        CursorPen.SelectedIndex = 0

        ' Index 0 installs an NAxisScrollTool and clears the cursors from both axes.
        InteractivityToolComboBox.SelectedIndex = 0

        HorizontalAxisSnapModeComboBox.SelectedIndex = 0

        VerticalAxisSnapModeComboBox.SelectedIndex = 0

        Dim node As NChart = chartControl.Charts(0)

        ' Leaves the chart as the controller's only selected node.
        chartControl.Controller.Selection.Clear()

        chartControl.Controller.Selection.Add(CType(node, NChartNode))

    End Sub
    ''' <summary>
    ''' Applies the snap-mode lists, the cursor pen and the mouse-action check boxes to the two
    ''' cursors. It then rebuilds the chart's single range selection with the same snap modes.
    ''' </summary>
    Private Sub UpdateCursorFromControls()
        Try

            ' The list index is the enum value, as built in Sub_LoadControls.
            m_HorizontalAxisCursor.AxisValueSnapMode = CType(HorizontalAxisSnapModeComboBox.SelectedIndex, AxisValueSnapMode)

            m_VerticalAxisCursor.AxisValueSnapMode = CType(VerticalAxisSnapModeComboBox.SelectedIndex, AxisValueSnapMode)
            ' Clears the vertical cursor from the axis it was on before the pen can move it to
            ' another Y axis.
            If primaryYAxis IsNot Nothing Then primaryYAxis.Cursors.Clear()

            ' Pen 0 puts the vertical cursor on the Entrada axis, and pen 1 on the Saida axis. Any
            ' other index leaves both cursors detached.
            Select Case (CursorPen.SelectedIndex)
                Case 0
                    Me.primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
                    Me.primaryYAxis = m_Chart.Axis(StandardAxis.PrimaryY)
                    Me.primaryXAxis.Cursors.Clear()
                    Me.primaryYAxis.Cursors.Clear()
                    Me.primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    Me.primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                Case 1
                    Me.primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
                    Me.primaryYAxis = m_Chart.Axis(StandardAxis.SecondaryY)
                    Me.primaryXAxis.Cursors.Clear()
                    Me.primaryYAxis.Cursors.Clear()
                    Me.primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    Me.primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
            End Select

            ' Reset to None first, then the checked mouse actions are ORed in. For example,
            ' MouseDown and MouseMove checked gives MouseDown Or MouseMove.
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


            ' Assumes the first chart is a Cartesian chart. The cast failing would end in the
            ' generic message.
            Dim cartesianChart1 As NCartesianChart = CType(chartControl.Charts(0), NCartesianChart)

            cartesianChart1.RangeSelections.Clear()

            Dim nRangeSelection1 As NRangeSelection = New NRangeSelection

            nRangeSelection1.HorizontalAxisId = 2

            nRangeSelection1.VerticalAxisId = 0

            nRangeSelection1.HorizontalAxisValueSnapMode = CType(HorizontalAxisSnapModeComboBox.SelectedIndex, AxisValueSnapMode)

            nRangeSelection1.VerticalAxisValueSnapMode = CType(VerticalAxisSnapModeComboBox.SelectedIndex, AxisValueSnapMode)

            ' Any earlier range selection was cleared, so the chart holds just this one.
            cartesianChart1.RangeSelections.Add(nRangeSelection1)

        Catch ex As Exception
            MsgBox("Error internal!", MsgBoxStyle.Critical)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Shared by all three unit options. It enables only the up-down of the checked option, then
    ''' rebuilds the paging view from it.
    ''' </summary>
    Private Sub optMinutos_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optMinutos.CheckedChanged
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
        ' CheckedChanged fires for the option being cleared and for the one being checked, so one
        ' switch runs the rebuild twice.
        SubUpdateScalaTempoX()
    End Sub
    Private Sub nUDMinutos_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nUDMinutos.ValueChanged
        SubUpdateScalaTempoX()
    End Sub
    Private Sub nUDHoras_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nUDHoras.ValueChanged
        SubUpdateScalaTempoX()
    End Sub
    ''' <summary>
    ''' Shows or hides the green axis only while not logging.
    ''' </summary>
    Private Sub chkShowScale_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkShowScale.CheckedChanged
        ' cmdIniciar enabled means logging is off.
        If cmdIniciar.Enabled Then
            ' executa o comando abaixo apenas se não estiver logando. Se estiver logando chkcroll esta desativado e esta função prevalece
            ShowScale(chkShowScale.Checked)
            chartControl.Refresh()
        End If

    End Sub
    Private Sub chkScroll_CheckedChanged(sender As System.Object, e As System.EventArgs)
        If cmdIniciar.Enabled Then
            m_Chart.Axis(StandardAxis.PrimaryX).PagingView.Enabled = True
            m_Chart.Axis(StandardAxis.PrimaryY).PagingView.Enabled = True
            chartControl.Refresh()
        End If
    End Sub
    Private Sub chartControl_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles chartControl.MouseDown
        vertAxisCursor.AxisValueSnapMode = Nevron.Chart.AxisValueSnapMode.MinorTicks
        horzAxisCursor.AxisValueSnapMode = Nevron.Chart.AxisValueSnapMode.MinorTicks
    End Sub
    ''' <summary>
    ''' Installs the interactivity tool for the chosen index. It attaches or clears the axis
    ''' cursors, and shows the X scroll bar only for Scroll Bar mode outside logging.
    ''' </summary>
    Private Sub InteractivityToolComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles InteractivityToolComboBox.SelectedIndexChanged
        Try
            Dim tool As NTool = Nothing
            Dim tempScrollTool As NAxisScrollTool
            Dim dataZoomTool As NDataZoomTool
            Dim dataCursorTool As NDataCursorTool
            Dim scrollBarTool As NAxisScrollTool
            Dim zoomTool As NZoomTool
            Dim offsetTool As NOffsetTool
            Dim strParouTrend As String

            Select Case (InteractivityToolComboBox.SelectedIndex)
                ' "None" still installs an NAxisScrollTool.
                Case 0
                    tool = New NAxisScrollTool()
                    Me.primaryXAxis.Cursors.Clear()
                    Me.primaryYAxis.Cursors.Clear()
                Case 1
                    tempScrollTool = New NAxisScrollTool()
                    chartControl.Controller.Tools.Add(tempScrollTool)
                    dataZoomTool = m_DataZoomTool
                    Dim chart As NChart = chartControl.Charts(0)
                    tool = dataZoomTool
                    Me.primaryXAxis.Cursors.Clear()
                    Me.primaryYAxis.Cursors.Clear()
                Case 2
                    dataCursorTool = m_DataCursorTool
                    tool = dataCursorTool
                    ' Only the Data Cursor mode puts the cursors on the axes. Every other mode
                    ' clears them.
                    Me.primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    Me.primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                Case 3
                    ' Bit value 4 means logging is on. In this mode FunblnUpdateChartWMB101 stops
                    ' reloading the chart, though samples are still stored.
                    If (gintOnLineStatus And 4) = 4 Then
                        strParouTrend = "Esta função faz parar a atualização no gráfico, porem ainda continua em estado de logging!"
                        MsgBox(strParouTrend, MsgBoxStyle.Exclamation)
                    End If

                    scrollBarTool = New NAxisScrollTool()
                    tool = scrollBarTool
                    Me.primaryXAxis.Cursors.Clear()
                    Me.primaryYAxis.Cursors.Clear()

                    ' Paging, the scroll bar and Reset are turned on only while not logging.
                    ' During logging they are hidden.
                    If cmdIniciar.Enabled Then
                        m_Chart.Axis(StandardAxis.PrimaryX).PagingView.Enabled = True
                        m_Chart.Axis(StandardAxis.PrimaryY).PagingView.Enabled = True
                        m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = True
                        m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = True
                        chartControl.Refresh()
                    Else
                        m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = False
                        m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = False
                        chartControl.Refresh()
                    End If

                Case 4
                    zoomTool = New NZoomTool()
                    tool = zoomTool
                    Me.primaryXAxis.Cursors.Clear()
                    Me.primaryYAxis.Cursors.Clear()
                Case 5
                    offsetTool = New NOffsetTool()
                    tool = offsetTool
                    Me.primaryXAxis.Cursors.Clear()
                    Me.primaryYAxis.Cursors.Clear()
            End Select
            ' Any mode other than Scroll Bar hides the X scroll bar and its Reset button.
            If Not (InteractivityToolComboBox.SelectedIndex = 3) Then
                m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = False
                m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = False
            End If
            ' The controller is left holding only the chosen tool. The scale routines add an
            ' NAxisScrollTool again when none is present.
            chartControl.Controller.Tools.Clear()
            chartControl.Controller.Tools.Add(tool)
            chartControl.Refresh()
        Catch ex As Exception

            MsgBox("Error Internal!", MsgBoxStyle.Critical)
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' The pen list, both snap-mode lists and the three mouse-action boxes all reapply every cursor
    ''' setting through UpdateCursorFromControls.
    ''' </summary>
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
    ''' Same as the scroll bar's Reset: reloads the stored sequence with the wait cursor shown.
    ''' </summary>
    Private Sub ResetAxesButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ResetAxesButton.Click
        Application.UseWaitCursor = True
        SubHistoricoWMB101Chart()
        Application.UseWaitCursor = False
    End Sub
    Private Sub chartControl_PaddingChanged(sender As Object, e As System.EventArgs) Handles chartControl.PaddingChanged

    End Sub
    ''' <summary>
    ''' Saves the chart as a 500 by 400 JPEG at screen resolution in a file the user picks, and
    ''' copies the same image to the clipboard.
    ''' </summary>
    Private Sub cmdSaveChart_Click(sender As System.Object, e As System.EventArgs) Handles cmdSaveChart.Click
        Using dlg As New SaveFileDialog
            Try
                'seta o diretorio
                dlg.InitialDirectory = gstrAppPath & "Working"

                ' configura o caminho da foto
                dlg.Filter = "(*.jpg)|*.jpg"
                dlg.Title = "Salvar gráfico."
                ' abre o dialogo e caso o usuário escolha sim, salva o arquivo
                If dlg.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    Dim fileName As String = dlg.FileName
                    ' The file size is fixed at 500 by 400, whatever the control's on-screen size.
                    chartControl.ImageExporter.SaveToFile(fileName, New NSize(500, 400), NResolution.ScreenResolution, New NJpegImageFormat())
                    ' Copied only after a successful save. Any failure in either step shows the
                    ' same message.
                    chartControl.ImageExporter.CopyToClipboard(New NJpegImageFormat)
                End If
            Catch ex As Exception
                MsgBox("Não foi possível salvar a figura.", MsgBoxStyle.Exclamation)
                Exit Sub
            End Try
        End Using

    End Sub
    Private Sub nUDDias_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nUDDias.ValueChanged
        SubUpdateScalaTempoX()
    End Sub
    ''' <summary>
    ''' Horas and Dias share the option handler, so all three options behave the same way.
    ''' </summary>
    Private Sub optHoras_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optHoras.CheckedChanged
        optMinutos_CheckedChanged(sender, e)
    End Sub
    Private Sub optDias_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optDias.CheckedChanged
        optMinutos_CheckedChanged(sender, e)
    End Sub
    Private Sub dtpDataFinal_CausesValidationChanged(sender As System.Object, e As System.EventArgs) Handles dtpDataFinal.CausesValidationChanged

    End Sub
    ''' <summary>
    ''' Lays out one page inside the margins: a header line at the top, a footer line at the bottom,
    ''' and the chart in the space left between them.
    ''' </summary>
    Private Sub OnPrintPage(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)

        ' The printable area is the page's margin bounds.
        Dim rect As New RectangleF(ev.MarginBounds.Left, _
                                    ev.MarginBounds.Top, _
                                    ev.MarginBounds.Width, _
                                    ev.MarginBounds.Height)

        ' print header
        Dim headerText As String = ""
        headerText = "Custom Header"

        Dim footerText As String = ""
        footerText = "Custom Footer"
        Dim f As New Font("Arial", 15)
        Dim foreBrush As Brush = New SolidBrush(Color.Black)

        Dim headerSize As SizeF = ev.Graphics.MeasureString(headerText, f)
        Dim footerSize As SizeF = ev.Graphics.MeasureString(footerText, f)

        Dim h As New RectangleF(rect.Left, rect.Top, rect.Width, headerSize.Height)

        ev.Graphics.DrawString(headerText, f, foreBrush, h)


        ' The chart fills the height left after both texts. For example, a 900 high area with 25
        ' high header and footer leaves 850, starting at the header's bottom.
        Dim outerBounds As New Nevron.GraphicsCore.NRectangleF(rect.Left, _
                                        h.Bottom, _
                                        rect.Width, _
                                        rect.Height - headerSize.Height - footerSize.Height)

        ' The print view draws the chart document onto the printer's Graphics. It is disposed
        ' straight after printing.
        Dim printView As New NChartPrintView(chartControl.Document, ev.Graphics)

        ' print the document view
        printView.Print(outerBounds)

        ' dispose the print view as we don't need it anymore
        printView.Dispose()

        ' The footer rectangle is aligned to the bottom margin.
        Dim f1 As New RectangleF(rect.Left, rect.Bottom - footerSize.Height, rect.Width, footerSize.Height)

        ev.Graphics.DrawString(footerText, f, foreBrush, f1)

        ' dispose system objects
        f.Dispose()
        foreBrush.Dispose()

    End Sub
    ''' <summary>
    ''' Shows page setup and then a print preview for m_PrintDocument. The chosen printer and page
    ''' settings are kept on the document for the next time.
    ''' </summary>
    Private Sub NButton1_Click(sender As System.Object, e As System.EventArgs) Handles NButton1.Click
        Try

            Using pageSetup As New PageSetupDialog
            pageSetup.PrinterSettings = m_PrintDocument.PrinterSettings
            pageSetup.PageSettings = m_PrintDocument.DefaultPageSettings
            ' Cancelling the page setup ends here, and no preview is shown.
            If pageSetup.ShowDialog() = Windows.Forms.DialogResult.Cancel Then Exit Sub

            m_PrintDocument.PrinterSettings = pageSetup.PrinterSettings
            m_PrintDocument.DefaultPageSettings = pageSetup.PageSettings
            End Using

            ' The preview pages come from OnPrintPage.
            Using printPreview As New PrintPreviewDialog
            printPreview.Document = m_PrintDocument
            printPreview.ShowDialog()
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

End Class
