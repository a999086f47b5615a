' Keeps the chart's time axis window and the form's time controls in step. The window is a
' date-time paging view on the primary X axis. It can be set from the unit option and number,
' ending at the end picker or at the last data row, or from the date and time pickers, starting at
' the start picker. It can also be read back from the chart into the pickers, the duration text
' box, the time labels and the unit option. UpdateAxis sets fblnControlChart while it writes the
' pickers, so SubUpdateScalaTempoXFromDateTimePicker returns at once during that window. Other
' methods build a manual legend from the series checkboxes and dock the seven value axes to one
' zone.
Option Strict Off
Option Explicit On

Imports Nevron
Imports Nevron.Chart
Imports Nevron.Chart.WinForm
Imports Nevron.GraphicsCore

Partial Public Class frmWBT306_Chart_Log
    Inherits System.Windows.Forms.Form

#Region "Nevron Chart Variables"

#End Region

#Region "Sub UpdatePrevieChart"
    ''' <summary>
    ''' Copies the chart's current X window back into the controls, and selects the unit option that
    ''' matches the window's size; any exception is swallowed without a message.
    ''' </summary>
    Private Sub UpdatePreviewChart()
        Try
            ' IIf evaluates both arguments, so the CType is always run; with Option Strict Off,
            ' the Object result is assigned to the typed variable without a cast.
            Dim dateTimeAxisPagingView As NDateTimeAxisPagingView = IIf(TypeOf chartControl.Charts(0).Axis(StandardAxis.PrimaryX).PagingView Is NDateTimeAxisPagingView, _
    CType(chartControl.Charts(0).Axis(StandardAxis.PrimaryX).PagingView, NDateTimeAxisPagingView), Nothing)
            Dim begin As DateTime = dateTimeAxisPagingView.Begin
            Me.dtpDataInicial.Value = dateTimeAxisPagingView.Begin
            Me.dtpTimeInicial.Value = dateTimeAxisPagingView.Begin
            ' The window's length is turned into a TimeSpan through its tick count, so the end
            ' pickers get Begin plus that length.
            Dim length As TimeSpan = New TimeSpan(dateTimeAxisPagingView.Length.Ticks)
            Me.dtpDataFinal.Value = dateTimeAxisPagingView.Begin + length
            Me.dtpTimeFinal.Value = dateTimeAxisPagingView.Begin + length
            ' Whole days of the span count as hours: a span of 1 day 2 h 5 min gives 26:05:00.
            MaskedTextBox1.Text = Format(Fix((dtpTimeFinal.Value - dtpTimeInicial.Value).TotalHours), "00") & ":" & Format((dtpTimeFinal.Value - dtpTimeInicial.Value).Minutes, "00") & ":" & Format((dtpTimeFinal.Value - dtpTimeInicial.Value).Seconds, "00")
            ' "HH" is the 24-hour clock, so 13:05:00 shows as 13:05:00.
            lblTimeInicial.Text = Format(dtpTimeInicial.Value, "HH:mm:ss")
            lblTimeFinal.Text = Format(dtpTimeFinal.Value, "HH:mm:ss")

            'atualiza ComboBox
            Dim ltspControl As TimeSpan = dtpTimeFinal.Value - dtpTimeInicial.Value
            ' The largest non-zero unit of the span picks the option and its number: 2 h 30 min
            ' selects hours with 2. A span of only seconds leaves the options as they were.
            If Math.Abs(ltspControl.Days) > 0 Then
                optDias.Checked = True
                nUDDias.Value = ltspControl.Days
            ElseIf Math.Abs(ltspControl.Hours) > 0 Then
                optHoras.Checked = True
                nUDHoras.Value = ltspControl.Hours
            ElseIf Math.Abs(ltspControl.Minutes) > 0 Then
                optMinutos.Checked = True
                nUDMinutos.Value = ltspControl.Minutes
            End If

        Catch lexc As Exception

        End Try
    End Sub

#End Region

#Region "SubUpdateScalaTempoX"
    ''' <summary>
    ''' Scans the controller's tools and adds a scroll tool only if none is there yet, so the many
    ''' callers do not stack duplicate tools.
    ''' </summary>
    Private Sub AddAxisScrollToolOnce()
        For Each tool As Object In chartControl.Controller.Tools
            If TypeOf tool Is NAxisScrollTool Then Exit Sub
        Next
        chartControl.Controller.Tools.Add(New NAxisScrollTool())
    End Sub

    ''' <summary>
    ''' Rebuilds the X window from the unit option and its number so that the window ends at the end
    ''' date and time, then rewrites the pickers from the new window. Any error shows a message.
    ''' </summary>
    Private Sub SubUpdateScalaTempoX()
        Try
            ' The date comes from the date picker and the time of day from the time picker; the
            ' seconds are kept, so both values are whole seconds.
            Dim lstDtFinal As New DateTime(dtpDataFinal.Value.Year, dtpDataFinal.Value.Month, dtpDataFinal.Value.Day, dtpTimeFinal.Value.Hour, dtpTimeFinal.Value.Minute, dtpTimeFinal.Value.Second)
            Dim lstDtInicial As New DateTime(dtpDataInicial.Value.Year, dtpDataInicial.Value.Month, dtpDataInicial.Value.Day, dtpTimeInicial.Value.Hour, dtpTimeInicial.Value.Minute, dtpTimeInicial.Value.Second)
            Dim ltspControl As TimeSpan = lstDtFinal - lstDtInicial

            'atualiza cursor
            If ltspControl.TotalSeconds <= 0 Or m_Chart Is Nothing Then Exit Sub

            ' An end before or at the start, or no chart yet, leaves the axis untouched.
            Dim dateTimeAxisPagingView As NDateTimeAxisPagingView
            Dim lstsTime As New TimeSpan
            ' Page length is N units of the chosen option, and Begin is the end minus N: an end of
            ' 10:00 with hours set to 3 gives 07:00 to 10:00.
            If optMinutos.Checked Then
                lstsTime = New TimeSpan(0, Convert.ToInt32(nUDMinutos.Value), 0)
                dateTimeAxisPagingView = New NDateTimeAxisPagingView(lstDtFinal - lstsTime, New NDateTimeSpan(Convert.ToInt32(Fix(nUDMinutos.Value)), NDateTimeUnit.Minute))
                dateTimeAxisPagingView.Enabled = True
            ElseIf optHoras.Checked Then
                lstsTime = New TimeSpan(Convert.ToInt32(nUDHoras.Value), 0, 0)
                dateTimeAxisPagingView = New NDateTimeAxisPagingView(lstDtFinal - lstsTime, New NDateTimeSpan(Convert.ToInt32(Fix(nUDHoras.Value)), NDateTimeUnit.Hour))
                dateTimeAxisPagingView.Enabled = True
            Else
                lstsTime = New TimeSpan(Convert.ToInt32(nUDDias.Value), 0, 0, 0, 0)
                dateTimeAxisPagingView = New NDateTimeAxisPagingView(lstDtFinal - lstsTime, New NDateTimeSpan(Convert.ToInt32(Fix(nUDDias.Value)), NDateTimeUnit.Day))
                dateTimeAxisPagingView.Enabled = True
            End If

            ' Assigning the new view replaces the previous window on the axis; the reset button
            ' lets the user return from a scrolled position.
            m_Chart.Axis(StandardAxis.PrimaryX).PagingView = dateTimeAxisPagingView
            m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = True
            AddAxisScrollToolOnce()

            ' The typed start is overwritten by the window's Begin, so the pickers show what the
            ' chart shows: in the example, the start becomes 07:00 and the text box 03:00:00.
            Dim begin As DateTime = dateTimeAxisPagingView.Begin
            Me.dtpDataInicial.Value = dateTimeAxisPagingView.Begin
            Me.dtpTimeInicial.Value = dateTimeAxisPagingView.Begin
            Dim length As TimeSpan = New TimeSpan(dateTimeAxisPagingView.Length.Ticks)
            Me.dtpDataFinal.Value = dateTimeAxisPagingView.Begin + length
            Me.dtpTimeFinal.Value = dateTimeAxisPagingView.Begin + length
            MaskedTextBox1.Text = Format(Fix((dtpTimeFinal.Value - dtpTimeInicial.Value).TotalHours), "00") & ":" & Format((dtpTimeFinal.Value - dtpTimeInicial.Value).Minutes, "00") & ":" & Format((dtpTimeFinal.Value - dtpTimeInicial.Value).Seconds, "00")
            lblTimeInicial.Text = Format(dtpTimeInicial.Value, "HH:mm:ss")
            lblTimeFinal.Text = Format(dtpTimeFinal.Value, "HH:mm:ss")
            chartControl.Refresh()

        Catch lexc As Exception
            MsgBox("Internal error!", MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' Sets the X window from the typed start and end. Unlike SubUpdateScalaTempoX, the window
    ''' begins at the start picker, and its length comes from the span between the pickers rather
    ''' than from the unit option.
    ''' </summary>
    Private Sub SubUpdateScalaTempoXFromDateTimePicker()
        Try
            ' Returns while UpdateAxis is writing the pickers (fblnControlChart), or when
            ' fblnCameFromScroll is set, so programmatic picker changes do not rebuild the axis.
            If fblnControlChart = True Or fblnCameFromScroll Then Exit Sub

            Dim lstDtFinal As New DateTime(dtpDataFinal.Value.Year, dtpDataFinal.Value.Month, dtpDataFinal.Value.Day, dtpTimeFinal.Value.Hour, dtpTimeFinal.Value.Minute, dtpTimeFinal.Value.Second)
            Dim lstDtInicial As New DateTime(dtpDataInicial.Value.Year, dtpDataInicial.Value.Month, dtpDataInicial.Value.Day, dtpTimeInicial.Value.Hour, dtpTimeInicial.Value.Minute, dtpTimeInicial.Value.Second)
            Dim ltspControl As TimeSpan = lstDtFinal - lstDtInicial

            'atualiza cursor
            If ltspControl.TotalDays < 0 Then
                ' An end earlier than the start shows a warning text from GetStrings, offset by
                ' gintLanguage, and changes nothing.
                MsgBox(GetStrings(601 + gintLanguage), MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            ' Both values are whole seconds, so any span that passes these checks is at least one
            ' second, and one branch below always creates the view.
            If ltspControl.TotalSeconds = 0 Then Exit Sub

            Dim dateTimeAxisPagingView As NDateTimeAxisPagingView = Nothing
            ' Only the largest non-zero unit of the typed span sets the page, and the rest is
            ' dropped: 1 day 5 h pages by 1 day, and 2 h 30 min pages by 2 h. A span under one
            ' minute (45 s) pages by seconds.
            If ltspControl.Days > 0 Then
                dateTimeAxisPagingView = New NDateTimeAxisPagingView(lstDtInicial, New NDateTimeSpan(Fix(ltspControl.Days), NDateTimeUnit.Day))
                dateTimeAxisPagingView.Enabled = True
            ElseIf ltspControl.Hours > 0 Then
                dateTimeAxisPagingView = New NDateTimeAxisPagingView(lstDtInicial, New NDateTimeSpan(Fix(ltspControl.Hours), NDateTimeUnit.Hour))
                dateTimeAxisPagingView.Enabled = True
            ElseIf ltspControl.Minutes > 0 Then
                dateTimeAxisPagingView = New NDateTimeAxisPagingView(lstDtInicial, New NDateTimeSpan(Fix(ltspControl.Minutes), NDateTimeUnit.Minute))
                dateTimeAxisPagingView.Enabled = True
            ElseIf ltspControl.Seconds > 0 Then
                dateTimeAxisPagingView = New NDateTimeAxisPagingView(lstDtInicial, New NDateTimeSpan(Fix(ltspControl.Seconds), NDateTimeUnit.Second))
                dateTimeAxisPagingView.Enabled = True
            End If

            ' This path addresses chartControl.Charts(0) directly, while SubUpdateScalaTempoX and
            ' UpdateAxis go through m_Chart and stop when it is Nothing.
            chartControl.Charts(0).Axis(StandardAxis.PrimaryX).PagingView = dateTimeAxisPagingView
            chartControl.Charts(0).Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = True
            AddAxisScrollToolOnce()

            ' The text box shows the full typed span, not the truncated page: 1 day 5 h shows
            ' 29:00:00, while the window is one day.
            MaskedTextBox1.Text = Format(Fix((lstDtFinal - lstDtInicial).TotalHours), "00") & ":" & Format((lstDtFinal - lstDtInicial).Minutes, "00") & ":" & Format((lstDtFinal - lstDtInicial).Seconds, "00")
            lblTimeInicial.Text = Format(dtpTimeInicial.Value, "HH:mm:ss")
            lblTimeFinal.Text = Format(dtpTimeFinal.Value, "HH:mm:ss")

            'atualiza ComboBox
            Dim ltspControl2 As TimeSpan = lstDtFinal - lstDtInicial
            ' Same option selection as in UpdatePreviewChart, here from the typed span; a value
            ' the numeric control refuses raises an exception, which shows the error message.
            If Math.Abs(ltspControl2.Days) > 0 Then
                optDias.Checked = True
                nUDDias.Value = ltspControl2.Days
            ElseIf Math.Abs(ltspControl2.Hours) > 0 Then
                optHoras.Checked = True
                nUDHoras.Value = ltspControl2.Hours
            ElseIf Math.Abs(ltspControl2.Minutes) > 0 Then
                optMinutos.Checked = True
                nUDMinutos.Value = ltspControl2.Minutes
            End If

            chartControl.Refresh()

        Catch lexc As Exception
            MsgBox("Internal error!", MsgBoxStyle.Critical)
        End Try
    End Sub

#End Region

#Region "Sub UpdateAxisAnchor"
    ''' <summary>
    ''' Gives each of the seven value axes a new dock anchor in the front-left zone, then redraws.
    ''' </summary>
    Private Sub UpdateAxisAnchors()
        Try
            m_RedAxis.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)
            m_GreenAxis.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)
            m_BlueAxis.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)
            m_VioletAxis.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)
            m_BrownAxis.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)
            m_OrangeAxis.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)
            m_TurquoiseAxis.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)
            chartControl.Refresh()
        Catch lexc As Exception
            MsgBox("Error internal!", MsgBoxStyle.Critical)
        End Try

    End Sub
#End Region

#Region "Sub ShowSeries"
    ''' <summary>
    ''' Rebuilds the legend from scratch and shows or hides each series to match its checkbox; the
    ''' legend item order follows the order of the checks below.
    ''' </summary>
    Private Sub ShowSeriesChart()

        Try

            'limpa tudo
            Dim nlgAux As NLegend = chartControl.Legends(0)
            nlgAux.Visible = True
            ' Manual mode with cleared items means the legend lists only what is added here, not
            ' the series themselves.
            nlgAux.Data.Items.Clear()
            nlgAux.Mode = LegendMode.Manual

            ' Each checked box adds a 3-pixel line item in its series colour. The texts of the
            ' first and sixth items come from GetStrings, offset by gintLanguage.
            If chkCanalXS.Checked = True Then
                Dim data As New NLegendItemCellData()
                data.Text = GetStrings(584 + gintLanguage) '"Canal XS"
                data.MarkShape = LegendMarkShape.Line
                data.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
                data.MarkLineStyle.Color = Color.Red
                nlgAux.Data.Items.Add(data)
                NlineCanalXS.Visible = True
            Else
                NlineCanalXS.Visible = False
                txtCanalXS.Text = ""
            End If

            If chkBrixMel.Checked = True Then
                Dim data As New NLegendItemCellData()
                data.Text = "Brix Mel"
                data.MarkShape = LegendMarkShape.Line
                data.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
                data.MarkLineStyle.Color = Color.Green
                nlgAux.Data.Items.Add(data)
                NlineCanalXSLin.Visible = True
            Else
                NlineCanalXSLin.Visible = False
                txtBrixMel.Text = ""
            End If

            If chkBrixMassa.Checked = True Then
                Dim data As New NLegendItemCellData()
                data.Text = "Brix Massa"
                data.MarkShape = LegendMarkShape.Line
                data.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
                data.MarkLineStyle.Color = Color.Blue
                nlgAux.Data.Items.Add(data)
                NlineRSLin.Visible = True
            Else
                NlineRSLin.Visible = False
                txtBrixMassa.Text = ""
            End If

            If chkPol.Checked = True Then
                Dim data As New NLegendItemCellData()
                data.Text = "Pol"
                data.MarkShape = LegendMarkShape.Line
                data.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
                data.MarkLineStyle.Color = Color.Violet
                nlgAux.Data.Items.Add(data)
                NlineMETA.Visible = True
            Else
                NlineMETA.Visible = False
                txtPol.Text = ""
            End If

            If chkPureza.Checked = True Then
                Dim data As New NLegendItemCellData()
                data.Text = "Pureza"
                data.MarkShape = LegendMarkShape.Line
                data.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
                data.MarkLineStyle.Color = Color.Black
                nlgAux.Data.Items.Add(data)
                NlineCanalCorrente.Visible = True
            Else
                NlineCanalCorrente.Visible = False
                txtPureza.Text = ""
            End If

            If chkCanalRS.Checked = True Then
                Dim data As New NLegendItemCellData()
                data.Text = GetStrings(585 + gintLanguage) '"Canal RS"
                data.MarkShape = LegendMarkShape.Line
                data.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
                data.MarkLineStyle.Color = Color.Orange
                nlgAux.Data.Items.Add(data)
                NlineCanalRS.Visible = True
            Else
                NlineCanalRS.Visible = False
                txtCanalRS.Text = ""
            End If

            If chkTAMB.Checked = True Then
                Dim data As New NLegendItemCellData()
                data.Text = "Temp Amb"
                data.MarkShape = LegendMarkShape.Line
                data.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
                data.MarkLineStyle.Color = Color.Turquoise
                nlgAux.Data.Items.Add(data)
                NlineTAMB.Visible = True
            Else
                NlineTAMB.Visible = False
                txtTAMB.Text = ""
            End If
            chartControl.Refresh()

        Catch lexc As Exception
            MsgBox("Error internal!", MsgBoxStyle.Critical)
        End Try
    End Sub
#End Region

#Region "Sub UpdateAxisLabels"
    ''' <summary>
    ''' Sets the X window from the loaded data: it ends at the time of the last row, and its length
    ''' is the chosen unit and number. Without a chart it does nothing.
    ''' </summary>
    Private Sub UpdateAxis(Optional ByRef pDT_Inicial As DataTable = Nothing)
        'definição de calibre de eixo X
        If m_Chart Is Nothing Then
            Exit Sub
        Else
            Try
                ' Rows are taken as ordered by Date_Time, with first as start and last as end. An
                ' empty table throws IndexOutOfRangeException and a Nothing table throws another
                ' exception; both are swallowed silently.
                Dim lstDtFinal As DateTime = pDT_Inicial.Rows(pDT_Inicial.Rows.Count - 1).Item("Date_Time")
                Dim lstDtInicial As DateTime = pDT_Inicial.Rows(0).Item("Date_Time")
                Dim ltspControl As TimeSpan = lstDtFinal - lstDtInicial

                'atualiza cursor
                Dim dateTimeAxisPagingView As NDateTimeAxisPagingView
                Dim lstsTime As TimeSpan
                ' The window ends at the last row: a last row at 18:30 with hours set to 2 gives
                ' 16:30 to 18:30, and the text box shows 02:00:00.
                If optMinutos.Checked Then
                    lstsTime = New TimeSpan(0, Convert.ToInt32(nUDMinutos.Value), 0)
                    dateTimeAxisPagingView = New NDateTimeAxisPagingView(lstDtFinal - lstsTime, New NDateTimeSpan(Convert.ToInt32(Fix(nUDMinutos.Value)), NDateTimeUnit.Minute))
                ElseIf optHoras.Checked Then
                    lstsTime = New TimeSpan(Convert.ToInt32(nUDHoras.Value), 0, 0)
                    dateTimeAxisPagingView = New NDateTimeAxisPagingView(lstDtFinal - lstsTime, New NDateTimeSpan(Convert.ToInt32(Fix(nUDHoras.Value)), NDateTimeUnit.Hour))
                Else
                    lstsTime = New TimeSpan(Convert.ToInt32(nUDDias.Value), 0, 0, 0, 0)
                    dateTimeAxisPagingView = New NDateTimeAxisPagingView(lstDtFinal - lstsTime, New NDateTimeSpan(Convert.ToInt32(Fix(nUDDias.Value)), NDateTimeUnit.Day))
                End If

                dateTimeAxisPagingView.Enabled = True
                m_Chart.Axis(StandardAxis.PrimaryX).PagingView = dateTimeAxisPagingView
                m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = True
                AddAxisScrollToolOnce()

                ' The flag stays set while the pickers are written, so their change handling skips
                ' the picker-driven rebuild of the axis.
                fblnControlChart = True
                lblTimeInicial.Text = Format(lstDtFinal - lstsTime, "HH:mm:ss")
                dtpTimeInicial.Value = lstDtFinal - lstsTime
                dtpDataInicial.Value = lstDtFinal - lstsTime
                Dim lstDtVeioInicio As DateTime = lstDtFinal - lstsTime
                lblTimeFinal.Text = Format(lstDtFinal, "HH:mm:ss")
                dtpTimeFinal.Value = lstDtFinal
                dtpDataFinal.Value = lstDtFinal
                MaskedTextBox1.Text = Format(Fix((lstDtFinal - lstDtVeioInicio).TotalHours), "00") & ":" & Format((lstDtFinal - lstDtVeioInicio).Minutes, "00") & ":" & Format((lstDtFinal - lstDtVeioInicio).Seconds, "00")

                ' Cleared only after every picker holds its new value; after that, user edits
                ' drive the axis again.
                fblnControlChart = False
                chartControl.Refresh()

            Catch exIndex As IndexOutOfRangeException
            Catch ex As Exception
            End Try
        End If
    End Sub

#End Region

End Class
