' Keeps a chart's time axis, the start and end date/time pickers, the span text box and the legend
' in step with each other. SubUpdateScalaTempoX and UpdateAxis build an X-axis paging view that
' ends at an end time and reaches back by the minutes, hours or days chosen with the option
' buttons and spinners. They then write the resulting window back into the pickers and labels:
' SubUpdateScalaTempoX takes the end from the end pickers, UpdateAxis from the last row of a
' DataTable. SubUpdateScalaTempoXFromDateTimePicker works the other way, deriving the view and the
' option and spinner settings from the pickers, and returns at once while fblnControlChart or
' fblnCameFromScroll is True. UpdateAxis raises fblnControlChart while it writes the pickers.
' ShowSeriesChart rebuilds the legend and series visibility from the checkboxes.
Imports System.Data.OleDb
Imports Nevron
Imports Nevron.Chart
Imports Nevron.Chart.WinForm
Imports Nevron.GraphicsCore
Imports System.Math
Imports System.Drawing

Partial Public Class frmWBT306_Chart_Log
    Inherits System.Windows.Forms.Form

    'Chart parts.

    'Variable for the series.

    Private Sub SubUpdateScalaTempoX()
        Try
            ' Each bound joins a date picker's date with a time picker's hour, minute and second,
            ' so sub-second parts are dropped.
            Dim datNew As DateTime = New DateTime(dtpDataFinal.Value.Year, dtpDataFinal.Value.Month, dtpDataFinal.Value.Day, dtpTimeFinal.Value.Hour, dtpTimeFinal.Value.Minute, dtpTimeFinal.Value.Second)
            Dim datNewInicial As DateTime = New DateTime(dtpDataInicial.Value.Year, dtpDataInicial.Value.Month, dtpDataInicial.Value.Day, dtpTimeInicial.Value.Hour, dtpTimeInicial.Value.Minute, dtpTimeInicial.Value.Second)
            Dim timDiferencia As TimeSpan = datNew - datNewInicial
            Dim daxisPaginView As NDateTimeAxisPagingView

            ' A zero or negative span, or no chart yet, leaves the view and pickers untouched.
            If timDiferencia.TotalSeconds <= 0 Or m_Chart Is Nothing Then
                Exit Sub
            End If

            Dim tsDifferenceMinutos As TimeSpan
            Dim tsDifferenceHoras As TimeSpan
            Dim tsDifferenceDias As TimeSpan

            If optMinutos.Checked = True Then
                ' The window ends at the end time and is N units long, so it begins N units
                ' earlier. For example, an end of 10:30:00 with 15 minutes gives 10:15:00 to
                ' 10:30:00.
                tsDifferenceMinutos = New TimeSpan(0, Convert.ToInt32(nUDMinutos.Value), 0)
                daxisPaginView = New NDateTimeAxisPagingView((datNew - tsDifferenceMinutos), New NDateTimeSpan(Convert.ToInt32(Fix(nUDMinutos.Value)), NDateTimeUnit.Minute))
                daxisPaginView.Enabled = True

            ElseIf optHoras.Checked = True Then
                tsDifferenceHoras = New TimeSpan(Convert.ToInt32(nUDHoras.Value), 0, 0)
                daxisPaginView = New NDateTimeAxisPagingView((datNew - tsDifferenceHoras), New NDateTimeSpan(Convert.ToInt32(Fix(nUDHoras.Value)), NDateTimeUnit.Hour))
                daxisPaginView.Enabled = True

            Else
                ' Days is the fallback, so it also applies when neither the minutes nor the hours
                ' option is checked.
                tsDifferenceDias = New TimeSpan(Convert.ToInt32(nUDDias.Value), 0, 0, 0, 0)
                daxisPaginView = New NDateTimeAxisPagingView((datNew - tsDifferenceDias), New NDateTimeSpan(Convert.ToInt32(Fix(nUDDias.Value)), NDateTimeUnit.Day))
                daxisPaginView.Enabled = True
            End If

            m_Chart.Axis(StandardAxis.PrimaryX).PagingView = daxisPaginView
            m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = True
            ' The scroll tool is added only if none is present, so repeated calls do not stack
            ' tools.
            If Not HasAxisScrollTool() Then chartControl.Controller.Tools.Add(New NAxisScrollTool)

            Dim dateTimenew As Date = daxisPaginView.Begin
            ' The start pickers are rewritten from the view's begin, replacing whatever the user
            ' entered as the start. The window length comes from the spinner, not from the old
            ' start.
            dtpDataInicial.Value = daxisPaginView.Begin
            dtpTimeInicial.Value = daxisPaginView.Begin
            Dim tsdifference As TimeSpan = New TimeSpan(daxisPaginView.Length.Ticks)
            ' The end pickers get begin plus the view's length, so both picker pairs read back the
            ' window just applied.
            dtpDataFinal.Value = daxisPaginView.Begin + tsdifference
            dtpTimeFinal.Value = daxisPaginView.Begin + tsdifference

            ' Whole days of the span count as hours here. A span of exactly one day shows as
            ' 24:00:00.
            MaskedTextBox1.Text = Format(Fix((dtpTimeFinal.Value - dtpTimeInicial.Value).TotalHours), "00") & ":" & Format((dtpTimeFinal.Value - dtpTimeInicial.Value).Minutes, "00") & ":" & Format((dtpTimeFinal.Value - dtpTimeInicial.Value).Seconds, "00")
            ' The labels show only the time of day. The date is visible only in the date pickers.
            lblTimeInicial.Text = CStr(Format(dtpTimeInicial.Value, "HH:mm:ss"))
            lblTimeFinal.Text = CStr(Format(dtpTimeFinal.Value, "HH:mm:ss"))

            chartControl.Refresh()

        Catch ex As Exception
            ' Any failure shows a generic message. Steps done before the failure, such as the new
            ' paging view, stay in effect.
            MsgBox("Internal error!", MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub SubUpdateScalaTempoXFromDateTimePicker()
        Try
            ' The flags block this method while code is moving the pickers or the chart, so it
            ' does not rebuild the view from half-written values.
            If fblnControlChart Or fblnCameFromScroll Then Exit Sub

            Dim datDateTime As DateTime = New DateTime(dtpDataFinal.Value.Year, dtpDataFinal.Value.Month, dtpDataFinal.Value.Day, dtpTimeFinal.Value.Hour, dtpTimeFinal.Value.Minute, dtpTimeFinal.Value.Second)
            Dim datDateTimeInicial As DateTime = New DateTime(dtpDataInicial.Value.Year, dtpDataInicial.Value.Month, dtpDataInicial.Value.Day, dtpTimeInicial.Value.Hour, dtpTimeInicial.Value.Minute, dtpTimeInicial.Value.Second)
            Dim timDifferences As TimeSpan = datDateTime - datDateTimeInicial
            Dim dAxisPagingView As NDateTimeAxisPagingView = Nothing


            If timDifferences.TotalDays < 0 Then
                ' A negative span shows the localized message at index 601 plus gintLanguage. A
                ' zero span exits silently.
                MsgBox(GetStrings(601 + gintLanguage), vbExclamation)
                Exit Sub
            ElseIf timDifferences.TotalSeconds = 0 Then
                Exit Sub
            Else
                ' Only the largest nonzero unit sets the view length. For example, 1 day 5 hours
                ' gives a one-day view and 2 h 30 min gives a two-hour view. A span under one
                ' minute pages by seconds.
                If (timDifferences.Days > 0) Then
                    ' Unlike SubUpdateScalaTempoX, this view is anchored at the start time and
                    ' runs forward. The pickers give whole seconds, so a positive span always
                    ' reaches one of these four branches.
                    dAxisPagingView = New NDateTimeAxisPagingView(datDateTimeInicial, New NDateTimeSpan(Fix(timDifferences.Days), NDateTimeUnit.Day))
                    dAxisPagingView.Enabled = True

                ElseIf (timDifferences.Hours > 0) Then
                    dAxisPagingView = New NDateTimeAxisPagingView(datDateTimeInicial, New NDateTimeSpan(Fix(timDifferences.Hours), NDateTimeUnit.Hour))
                    dAxisPagingView.Enabled = True

                ElseIf (timDifferences.Minutes > 0) Then
                    dAxisPagingView = New NDateTimeAxisPagingView(datDateTimeInicial, New NDateTimeSpan(Fix(timDifferences.Minutes), NDateTimeUnit.Minute))
                    dAxisPagingView.Enabled = True

                ElseIf (timDifferences.Seconds > 0) Then
                    dAxisPagingView = New NDateTimeAxisPagingView(datDateTimeInicial, New NDateTimeSpan(Fix(timDifferences.Seconds), NDateTimeUnit.Second))
                    dAxisPagingView.Enabled = True

                End If
            End If

            ' This goes through chartControl.Charts(0) instead of m_Chart, and there is no Nothing
            ' check on the chart here.
            chartControl.Charts(0).Axis(StandardAxis.PrimaryX).PagingView = dAxisPagingView
            chartControl.Charts(0).Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = True
            If Not HasAxisScrollTool() Then chartControl.Controller.Tools.Add(New NAxisScrollTool)

            ' As above, whole days of the span count as hours in this text.
            MaskedTextBox1.Text = Format(Fix((datDateTime - datDateTimeInicial).TotalHours), "00") & ":" & Format((datDateTime - datDateTimeInicial).Minutes, "00") & ":" & Format((datDateTime - datDateTimeInicial).Seconds, "00")
            lblTimeInicial.Text = CStr(Format(dtpTimeInicial.Value, "HH:mm:ss"))
            lblTimeFinal.Text = CStr(Format(dtpTimeFinal.Value, "HH:mm:ss"))

            'Updates the range preferences
            Dim tsDifference As TimeSpan
            ' The span is the full difference from start to end, days included. The option and
            ' spinner below then follow its largest nonzero part.
            tsDifference = datDateTime - datDateTimeInicial

            ' The option and spinner follow the same largest-unit rule as the view, but there is
            ' no seconds case. For example, 1 day 5 hours selects optDias with 1, while a
            ' 40-second span leaves the option and spinner as they were. A value above a spinner's
            ' Maximum makes NumericUpDown throw, which lands in the catch after the view is
            ' already applied.
            If Abs(tsDifference.Days) > 0 Then
                optDias.Checked = True
                nUDDias.Value = (tsDifference.Days)
            ElseIf Abs(tsDifference.Hours) > 0 Then
                optHoras.Checked = True
                nUDHoras.Value = (tsDifference.Hours)
            ElseIf Abs(tsDifference.Minutes) > 0 Then
                optMinutos.Checked = True
                nUDMinutos.Value = (tsDifference.Minutes)
            End If

            ' One refresh after all axis and control changes redraws the chart once.
            chartControl.Refresh()
        Catch ex As Exception
            MsgBox("Internal error!", MsgBoxStyle.Critical)
        End Try
    End Sub

    'To update the axis' anchoring
    Private Sub UpdateAxisAnchors()

        Try
            ' All seven colour axes get a new anchor each, all in the FrontLeft zone with the same
            ' flag.
            m_RedAxis.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)
            m_GreenAxis.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)
            m_BlueAxis.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)

            m_VioletAxis.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)
            m_BrownAxis.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)
            m_OrangeAxis.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)
            m_TurquoiseAxis.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)

            chartControl.Refresh()
        Catch ex As Exception
            ' A failure part way through leaves the earlier axes re-anchored and the later ones
            ' unchanged.
            MsgBox("Error internal!", MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub ShowSeriesChart()

        Try
            ' This assumes the control has at least one legend. Otherwise indexing fails and the
            ' error message is shown.
            Dim legend As NLegend = chartControl.Legends(0)
            legend.Visible = True
            ' The items are cleared and the mode set to Manual, so the legend lists only the
            ' entries added below, one per checked box, in this fixed order.
            legend.Data.Items.Clear()

            legend.Mode = LegendMode.Manual

            ' Each block pairs a checkbox, a legend colour, a series and a text box. The pairing
            ' is set here, not by the names: for example, chkBrixMel drives NlineCanalXSLin and
            ' chkPureza drives NlineCanalCorrente.
            If chkCanalXS.Checked = True Then
                Dim legendItem1 As NLegendItemCellData = New NLegendItemCellData()
                ' Only the two channel entries take localized text from GetStrings with the
                ' language offset. The other entries use fixed text.
                legendItem1.Text = GetStrings(584 + gintLanguage)
                legendItem1.MarkShape = LegendMarkShape.Line
                legendItem1.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
                legendItem1.MarkLineStyle.Color = Color.Red

                legend.Data.Items.Add(legendItem1)
                NlineCanalXS.Visible = True
            Else
                NlineCanalXS.Visible = False
                ' Hiding a series also blanks its value box, so no stale reading stays beside a
                ' hidden line.
                txtCanalXS.Text = ""
            End If

            If chkBrixMel.Checked = True Then
                Dim legendItem2 As NLegendItemCellData = New NLegendItemCellData()
                legendItem2.Text = "Brix Mel"
                legendItem2.MarkShape = LegendMarkShape.Line
                legendItem2.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
                legendItem2.MarkLineStyle.Color = Color.Green

                legend.Data.Items.Add(legendItem2)
                NlineCanalXSLin.Visible = True
            Else
                NlineCanalXSLin.Visible = False
                txtBrixMel.Text = ""
            End If

            If chkBrixMassa.Checked = True Then
                Dim legendItem3 As NLegendItemCellData = New NLegendItemCellData()
                legendItem3.Text = "Brix Massa"
                legendItem3.MarkShape = LegendMarkShape.Line
                legendItem3.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
                legendItem3.MarkLineStyle.Color = Color.Blue

                legend.Data.Items.Add(legendItem3)
                NlineRSLin.Visible = True
            Else
                NlineRSLin.Visible = False
                txtBrixMassa.Text = ""
            End If

            If chkPol.Checked = True Then
                Dim legendItem4 As NLegendItemCellData = New NLegendItemCellData()
                legendItem4.Text = "Pol"
                legendItem4.MarkShape = LegendMarkShape.Line
                legendItem4.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
                legendItem4.MarkLineStyle.Color = Color.Violet

                legend.Data.Items.Add(legendItem4)
                NlineMETA.Visible = True
            Else
                NlineMETA.Visible = False
                txtPol.Text = ""
            End If

            If chkPureza.Checked = True Then
                Dim legendItem5 As NLegendItemCellData = New NLegendItemCellData()
                legendItem5.Text = "Pureza"
                legendItem5.MarkShape = LegendMarkShape.Line
                legendItem5.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
                legendItem5.MarkLineStyle.Color = Color.Black

                legend.Data.Items.Add(legendItem5)
                NlineCanalCorrente.Visible = True
            Else
                NlineCanalCorrente.Visible = False
                txtPureza.Text = ""
            End If

            If chkCanalRS.Checked = True Then
                Dim legendItem6 As NLegendItemCellData = New NLegendItemCellData()
                legendItem6.Text = GetStrings(585 + gintLanguage)
                legendItem6.MarkShape = LegendMarkShape.Line
                legendItem6.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
                legendItem6.MarkLineStyle.Color = Color.Orange

                legend.Data.Items.Add(legendItem6)
                NlineCanalRS.Visible = True
            Else
                NlineCanalRS.Visible = False
                txtCanalRS.Text = ""
            End If

            If chkTAMB.Checked = True Then
                Dim legendItem7 As NLegendItemCellData = New NLegendItemCellData()
                legendItem7.Text = "Temp Amb"
                legendItem7.MarkShape = LegendMarkShape.Line
                legendItem7.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
                legendItem7.MarkLineStyle.Color = Color.Turquoise

                legend.Data.Items.Add(legendItem7)
                NlineTAMB.Visible = True
            Else
                NlineTAMB.Visible = False
                txtTAMB.Text = ""
            End If

            chartControl.Refresh()

        Catch ex As Exception
            MsgBox("Error internal!", MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' pDT_Inicial must have rows sorted by Date_Time ascending, because the first and last rows
    ''' are taken as the range. If it is left as Nothing, the Rows access fails and only a debug
    ''' message results.
    ''' </summary>
    Private Sub UpdateAxis(Optional ByRef pDT_Inicial As DataTable = Nothing)

        If m_Chart Is Nothing Then Exit Sub

        Try
            Dim dateFinal As DateTime
            Dim dateInicial As DateTime

            ' An empty table makes the row index -1, which throws the IndexOutOfRangeException
            ' handled below.
            dateFinal = CDate(pDT_Inicial.Rows(pDT_Inicial.Rows.Count - 1).Item("Date_Time"))
            dateInicial = CDate(pDT_Inicial.Rows(0).Item("Date_Time"))

            Dim dateTimeDifference As TimeSpan = dateFinal - dateInicial
            Dim tsDifference As TimeSpan
            Dim daxisPaginView As NDateTimeAxisPagingView

            If optMinutos.Checked = True Then
                tsDifference = New TimeSpan(0, Convert.ToInt32(nUDMinutos.Value), 0)
                ' As in SubUpdateScalaTempoX, the window ends at the data's last timestamp and
                ' reaches back by the spinner amount. This ignores how far back the data itself
                ' goes.
                daxisPaginView = New NDateTimeAxisPagingView((dateFinal - tsDifference), New NDateTimeSpan(Convert.ToInt32(Fix(nUDMinutos.Value)), NDateTimeUnit.Minute))

            ElseIf optHoras.Checked = True Then
                tsDifference = New TimeSpan(Convert.ToInt32(nUDHoras.Value), 0, 0)
                daxisPaginView = New NDateTimeAxisPagingView((dateFinal - tsDifference), New NDateTimeSpan(Convert.ToInt32(Fix(nUDHoras.Value)), NDateTimeUnit.Hour))

            Else
                tsDifference = New TimeSpan(Convert.ToInt32(nUDDias.Value), 0, 0, 0, 0)
                daxisPaginView = New NDateTimeAxisPagingView((dateFinal - tsDifference), New NDateTimeSpan(Convert.ToInt32(Fix(nUDDias.Value)), NDateTimeUnit.Day))
            End If

            ' The view is enabled once here, after whichever branch built it.
            daxisPaginView.Enabled = True

            m_Chart.Axis(StandardAxis.PrimaryX).PagingView = daxisPaginView
            m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = True
            If Not HasAxisScrollTool() Then chartControl.Controller.Tools.Add(New NAxisScrollTool)
            ' fblnControlChart stays True while the pickers are written, so
            ' SubUpdateScalaTempoXFromDateTimePicker returns early if reached meanwhile. It is
            ' cleared only after the text box is set.
            fblnControlChart = True

            ' For example, a last row at 14:00:00 with 2 hours selected gives a start of 12:00:00,
            ' an end of 14:00:00 and the text "02:00:00".
            lblTimeInicial.Text = CStr(Format(dateFinal - tsDifference, "HH:mm:ss"))
            dtpTimeInicial.Value = (dateFinal - tsDifference)
            dtpDataInicial.Value = (dateFinal - tsDifference)

            Dim dtminut As Date = (dateFinal - tsDifference)
            lblTimeFinal.Text = CStr(Format(dateFinal, "HH:mm:ss"))
            dtpTimeFinal.Value = dateFinal
            dtpDataFinal.Value = dateFinal

            MaskedTextBox1.Text = Format(Fix((dateFinal - dtminut).TotalHours), "00") & ":" & Format((dateFinal - dtminut).Minutes, "00") & ":" & Format((dateFinal - dtminut).Seconds, "00")

            fblnControlChart = False
            chartControl.Refresh()
        Catch ex As System.IndexOutOfRangeException

            ' Errors here go only to the debug output. The user sees no message, unlike the other
            ' methods.
            System.Diagnostics.Debug.Print(ex.Message)
        Catch ex As Exception

            System.Diagnostics.Debug.Print(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' This is a linear scan of the controller's tools. TypeOf also matches subclasses of
    ''' NAxisScrollTool.
    ''' </summary>
    Private Function HasAxisScrollTool() As Boolean
        For Each tool As Object In chartControl.Controller.Tools
            If TypeOf tool Is NAxisScrollTool Then Return True
        Next
        Return False
    End Function
End Class
