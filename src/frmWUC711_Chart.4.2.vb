' Keeps the chart's horizontal time window in step with the form's date and time pickers, duration
' box, time labels and day/hour/minute options, in both directions. Scrolling redraws the series
' through ShowSeriesChart, copies the new window back into the controls through UpdatePreviewChart
' and, in one interactivity mode, loads that moment's channel readings from a DAO database into
' the text boxes. SubUpdateScalaTempoX builds the window from the chosen unit and count, ending at
' the final date/time. SubUpdateScalaTempoXFromDateTimePicker builds it from the picker span,
' starting at the initial date/time. While a scroll is handled, fblnCameFromScroll is set, and
' with fblnControlChart it makes the picker-driven method return without rebuilding the window.
' UpdateAxisAnchors docks all seventeen value axes in one zone.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Math
Imports DAO
Imports Nevron
Imports Nevron.Chart.WinForm
Imports Nevron.Chart
Imports Nevron.GraphicsCore
Imports System.Drawing

Partial Public Class frmWUC711_Chart
    Inherits System.Windows.Forms.Form

#Region " ScrollBar Events "

    ''' <summary>
    ''' Resetting the scroll bar behaves exactly like pressing ResetAxesButton, since the handler is
    ''' called directly with a new EventArgs.
    ''' </summary>
    Private Sub ScrollBar_Reset(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ResetAxesButton_Click(ResetAxesButton, New EventArgs)
    End Sub

    Private Sub ScrollBar_ValueChanged(ByVal sender As Object, ByVal e As EventArgs)
        Dim i As Short
        Dim dtpValue As DateTime
        Dim strSQL As Object
        Dim rst As DAO.Recordset
        Dim dbs As DAO.Database
        Dim qdf As DAO.QueryDef

        ' The flag is set before UpdatePreviewChart writes the pickers, and the Finally clears it
        ' even when an exception escapes, since there is no Catch here.
        fblnCameFromScroll = True
        Try
        ShowSeriesChart()
        'Atualiza Preview Chart e sets axes values to txtbox
        UpdatePreviewChart()

        ' Readings are looked up only in interactivity mode 3. The scroll value is an OLE
        ' Automation date, and it is matched to date_Time_Text by its ToString text, so a row is
        ' found only when the stored text equals the current culture's default date format.
        If InteractivityToolComboBox.SelectedIndex = 3 Then
            dtpValue = Date.FromOADate(axis.ScrollBar.Value)
            dbs = DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)
            ' The PARAMETERS clause types both values, so they are bound to the query rather than
            ' pasted into the SQL text.
            strSQL = "PARAMETERS pSequencia Long, pDateTimeText Text(255); SELECT * FROM WUC711_grafico WHERE Sequencia = pSequencia AND date_Time_Text = pDateTimeText;"
            ' An empty name makes a temporary QueryDef that DAO does not save in the database.
            qdf = dbs.CreateQueryDef("", CStr(strSQL))
            qdf.Parameters("pSequencia").Value = gstructDadosTrend.sintHistoricoSequencia
            qdf.Parameters("pDateTimeText").Value = dtpValue.ToString
            rst = qdf.OpenRecordset(RecordsetTypeEnum.dbOpenDynaset)
            ' With no matching row the text boxes keep their previous values. Otherwise only the
            ' first row is read.
            If rst.EOF = False Then
                ' Slots 1 to 16 show Canal_1 to Canal_16, each gated by its own check box; slot 17
                ' shows TempAmbiente, gated by chkTempAmb. CInt rounds to the nearest even
                ' integer, so 21.5 shows 22 and 22.5 shows 22, and a Null field raises an
                ' exception.
                For i = 1 To 17
                    If i <> 17 Then
                        If fArrayOfCheckBox(i).Checked = True Then
                            fArrayOfTextBox(i).Text = CStr(CInt(rst.Fields("Canal_" & CStr(i)).Value))
                        Else
                            fArrayOfTextBox(i).Text = String.Empty
                        End If
                    Else
                        If chkTempAmb.Checked = True Then
                            fArrayOfTextBox(i).Text = CStr(CInt(rst.Fields("TempAmbiente").Value))
                        Else
                            fArrayOfTextBox(i).Text = String.Empty
                        End If
                    End If
                Next
            End If
        End If

        ' The X cursor holds an OLE Automation date and is shown as a DateTime; the Y value is
        ' rounded to three decimals, so 12.34567 shows 12.346.
        XAxisTextBox.Text = CStr(Date.FromOADate(m_HorizontalAxisCursor.Value))
        YAxisTextBox.Text = Round(m_VerticalAxisCursor.Value, 3).ToString

        Finally
            ' The database is opened only in mode 3, so both objects may still be Nothing here.
            If rst IsNot Nothing Then rst.Close()
            If dbs IsNot Nothing Then dbs.Close()
            fblnCameFromScroll = False
        End Try

    End Sub

#End Region

#Region " CONTROLE DO EIXO X DO GRAFICO "

    ''' <summary>
    ''' Copies the first chart's current X paging window into the pickers, labels, duration box and
    ''' unit options. If the paging view is not a date-time view, the cast yields Nothing and the
    ''' empty Catch leaves the controls as they were.
    ''' </summary>
    Private Sub UpdatePreviewChart()
        Dim InicialDateTime, FinalDateTime As DateTime
        Dim NewTimeSpan As TimeSpan

        Try
            ' Get the start of the pagingView
            Dim pagingViewDateTime As NDateTimeAxisPagingView = IIf(TypeOf (chartControl.Charts(0).Axis(StandardAxis.PrimaryX).PagingView) Is NDateTimeAxisPagingView, chartControl.Charts(0).Axis(StandardAxis.PrimaryX).PagingView, Nothing)
            Dim pagingViewStart As DateTime = pagingViewDateTime.Begin
            InicialDateTime = pagingViewStart
            dtpDataInicial.Value = InicialDateTime
            dtpTimeInicial.Value = InicialDateTime

            ' Get the end of the pagingView
            Dim pagingViewSpan As System.TimeSpan
            ' The window's end is its Begin plus its Length taken as ticks; for example, Begin
            ' 08:00 and a 2 h length give 10:00.
            pagingViewSpan = New TimeSpan(pagingViewDateTime.Length.Ticks)
            Dim pagingViewEnd As DateTime = pagingViewStart + pagingViewSpan
            FinalDateTime = pagingViewEnd
            dtpDataFinal.Value = FinalDateTime
            dtpTimeFinal.Value = FinalDateTime

            ' Whole days are counted as hours: a span of 1 day 2:30:00 shows 26:30:00.
            MaskedTextBox1.Text = Format(Fix((dtpTimeFinal.Value - dtpTimeInicial.Value).TotalHours), "00") & ":" & Format((dtpTimeFinal.Value - dtpTimeInicial.Value).Minutes, "00") & ":" & Format((dtpTimeFinal.Value - dtpTimeInicial.Value).Seconds, "00")
            ' "HH" is the 24-hour clock, so 14:05:00 shows as 14:05:00.
            lblTimeInicial.Text = Format(dtpTimeInicial.Value, "HH:mm:ss")
            lblTimeFinal.Text = Format(dtpTimeFinal.Value, "HH:mm:ss")
            ' This span keeps its days, so a 1 day 3 h view selects days with 1. A
            ' span under one minute leaves the options as they were.
            NewTimeSpan = dtpTimeFinal.Value.Subtract(dtpTimeInicial.Value)

            ' Days are tested before hours and hours before minutes, so only the largest non-zero
            ' unit is selected and filled.
            If Abs(NewTimeSpan.Days) > 0 Then
                optDias.Checked = True
                nUDDias.Value = NewTimeSpan.Days
            ElseIf Abs(NewTimeSpan.Hours) > 0 Then
                optHoras.Checked = True
                nUDHoras.Value = NewTimeSpan.Hours
            ElseIf Abs(NewTimeSpan.Minutes) > 0 Then
                optMinutos.Checked = True
                nUDMinutos.Value = NewTimeSpan.Minutes
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Builds a window that ends at the final date/time and is as long as the count of the checked
    ''' unit. For example, hours checked with 6 and a final time of 10:00 give Begin 04:00 and a 6 h
    ''' length. The pickers are then rewritten from the window itself.
    ''' </summary>
    Private Sub SubUpdateScalaTempoX()
        Dim FinalDateTime As DateTime
        Dim InicialDateTime As DateTime
        Dim NewTimeSpan As TimeSpan
        Dim TempTimeSpan As TimeSpan
        Dim pagingView As NDateTimeAxisPagingView

        Try

            ' The date comes from the date picker and the time from the time picker; milliseconds
            ' are dropped.
            FinalDateTime = New DateTime(dtpDataFinal.Value.Year, dtpDataFinal.Value.Month, dtpDataFinal.Value.Day, dtpTimeFinal.Value.Hour, dtpTimeFinal.Value.Minute, dtpTimeFinal.Value.Second)
            InicialDateTime = New DateTime(dtpDataInicial.Value.Year, dtpDataInicial.Value.Month, dtpDataInicial.Value.Day, dtpTimeInicial.Value.Hour, dtpTimeInicial.Value.Minute, dtpTimeInicial.Value.Second)

            ' Calculation of the actual timespan
            NewTimeSpan = FinalDateTime - InicialDateTime
            ' Nothing changes unless the final moment is after the initial one and m_Chart exists.
            If NewTimeSpan.TotalSeconds <= 0 Or m_Chart Is Nothing Then
                Exit Sub
            End If

            If optMinutos.Checked Then
                TempTimeSpan = New TimeSpan(0, nUDMinutos.Value, 0)
                pagingView = New NDateTimeAxisPagingView(FinalDateTime - TempTimeSpan, New NDateTimeSpan(CInt(Fix(nUDMinutos.Value)), NDateTimeUnit.Minute))
                pagingView.Enabled = True
            ElseIf optHoras.Checked Then
                TempTimeSpan = New TimeSpan(nUDHoras.Value, 0, 0)
                pagingView = New NDateTimeAxisPagingView(FinalDateTime - TempTimeSpan, New NDateTimeSpan(CInt(Fix(nUDHoras.Value)), NDateTimeUnit.Hour))
                pagingView.Enabled = True
            Else
                TempTimeSpan = New TimeSpan(nUDDias.Value, 0, 0, 0, 0)
                pagingView = New NDateTimeAxisPagingView(FinalDateTime - TempTimeSpan, New NDateTimeSpan(CInt(Fix(nUDDias.Value)), NDateTimeUnit.Day))
                pagingView.Enabled = True
            End If

            m_Chart.Axis(StandardAxis.PrimaryX).PagingView = pagingView

            ' The scroll tool is added only when none is present, so repeated calls do not stack
            ' tools.
            If Not chartControl.Controller.Tools.OfType(Of NAxisScrollTool)().Any() Then chartControl.Controller.Tools.Add(New NAxisScrollTool())

            ' The pickers are reset from the new window, so a start typed by hand is replaced by
            ' final minus the chosen length.
            InicialDateTime = pagingView.Begin
            dtpDataInicial.Value = InicialDateTime
            dtpTimeInicial.Value = InicialDateTime

            TempTimeSpan = New TimeSpan(pagingView.Length.Ticks)
            Dim FinalDateTime1 As DateTime = InicialDateTime + TempTimeSpan
            dtpDataFinal.Value = FinalDateTime1
            dtpTimeFinal.Value = FinalDateTime1
            MaskedTextBox1.Text = Format(Fix((dtpTimeFinal.Value - dtpTimeInicial.Value).TotalHours), "00") & ":" & Format((dtpTimeFinal.Value - dtpTimeInicial.Value).Minutes, "00") & ":" & Format((dtpTimeFinal.Value - dtpTimeInicial.Value).Seconds, "00")
            lblTimeInicial.Text = Format(dtpTimeInicial.Value, "HH:mm:ss")
            lblTimeFinal.Text = Format(dtpTimeFinal.Value, "HH:mm:ss")


            chartControl.Refresh()

        Catch ex As Exception
            ' Any failure above ends in this one generic message, and the chart is not refreshed.
            MsgBox("Internal error!", MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' Builds a window from the initial date/time covering the largest whole unit of the picker
    ''' span. It returns at once while a scroll or fblnControlChart is active, so writes made by
    ''' UpdatePreviewChart do not rebuild the window.
    ''' </summary>
    Private Sub SubUpdateScalaTempoXFromDateTimePicker()
        Dim FinalDateTime As DateTime
        Dim InicialDateTime As DateTime
        Dim NewTimeSpan As TimeSpan
        Dim pagingView As NDateTimeAxisPagingView

        Try
            If fblnControlChart = True Or fblnCameFromScroll = True Then
                Exit Sub
            End If

            FinalDateTime = New DateTime(dtpDataFinal.Value.Year, dtpDataFinal.Value.Month, dtpDataFinal.Value.Day, dtpTimeFinal.Value.Hour, dtpTimeFinal.Value.Minute, dtpTimeFinal.Value.Second)
            InicialDateTime = New DateTime(dtpDataInicial.Value.Year, dtpDataInicial.Value.Month, dtpDataInicial.Value.Day, dtpTimeInicial.Value.Hour, dtpTimeInicial.Value.Minute, dtpTimeInicial.Value.Second)

            ' Calculation of the actual timespan
            NewTimeSpan = FinalDateTime - InicialDateTime
            ' A negative span warns the user; a zero span leaves the window unchanged without a
            ' message.
            If NewTimeSpan.TotalDays < 0 Then
                MsgBox("Data/hora final deve ser superior a data/hora inicial.", MsgBoxStyle.Exclamation)
                Exit Sub
            ElseIf NewTimeSpan.TotalSeconds = 0 Then
                Exit Sub
            End If

            ' The page length is the largest whole unit of the span, and the rest is dropped: 1
            ' day 5 h pages by 1 day, 2 h 40 min by 2 hours. Under one minute it pages by its
            ' seconds.
            If NewTimeSpan.Days > 0 Then
                pagingView = New NDateTimeAxisPagingView(InicialDateTime, New NDateTimeSpan(Fix(NewTimeSpan.Days), NDateTimeUnit.Day))
                pagingView.Enabled = True
            ElseIf NewTimeSpan.Hours > 0 Then
                pagingView = New NDateTimeAxisPagingView(InicialDateTime, New NDateTimeSpan(Fix(NewTimeSpan.Hours), NDateTimeUnit.Hour))
                pagingView.Enabled = True
            ElseIf NewTimeSpan.Minutes > 0 Then
                pagingView = New NDateTimeAxisPagingView(InicialDateTime, New NDateTimeSpan(Fix(NewTimeSpan.Minutes), NDateTimeUnit.Minute))
                pagingView.Enabled = True
            Else
                pagingView = New NDateTimeAxisPagingView(InicialDateTime, New NDateTimeSpan(Fix(NewTimeSpan.Seconds), NDateTimeUnit.Second))
                pagingView.Enabled = True
            End If

            ' This method sets the window on chartControl.Charts(0), while SubUpdateScalaTempoX
            ' uses m_Chart.
            chartControl.Charts(0).Axis(StandardAxis.PrimaryX).PagingView = pagingView
            If Not chartControl.Controller.Tools.OfType(Of NAxisScrollTool)().Any() Then chartControl.Controller.Tools.Add(New NAxisScrollTool())

            ' The duration box shows the full span, not the truncated page length: 1 day 5 h shows
            ' 29:00:00, while the page covers 1 day.
            MaskedTextBox1.Text = Format(Fix((FinalDateTime - InicialDateTime).TotalHours), "00") & ":" & Format((FinalDateTime - InicialDateTime).Minutes, "00") & ":" & Format((FinalDateTime - InicialDateTime).Seconds, "00")
            lblTimeInicial.Text = Format(dtpTimeInicial.Value, "HH:mm:ss")
            lblTimeFinal.Text = Format(dtpTimeFinal.Value, "HH:mm:ss")
            ' Only the hours, minutes and seconds of the time pickers' difference are kept, so the
            ' days count is always zero here; a span of 1 day 5 h selects hours with 5.
            NewTimeSpan = New TimeSpan(dtpTimeFinal.Value.Subtract(dtpTimeInicial.Value).Hours, dtpTimeFinal.Value.Subtract(dtpTimeInicial.Value).Minutes, dtpTimeFinal.Value.Subtract(dtpTimeInicial.Value).Seconds)
            If Abs(NewTimeSpan.Days) > 0 Then
                optDias.Checked = True
                nUDDias.Value = NewTimeSpan.Days
            ElseIf Abs(NewTimeSpan.Hours) > 0 Then
                optHoras.Checked = True
                nUDHoras.Value = NewTimeSpan.Hours
            ElseIf Abs(NewTimeSpan.Minutes) > 0 Then
                optMinutos.Checked = True
                nUDMinutos.Value = NewTimeSpan.Minutes
            End If

            chartControl.Refresh()

        Catch ex As Exception
            MsgBox("Internal error!", MsgBoxStyle.Critical)
        End Try
    End Sub


#End Region

#Region " CONTROLE DO DESIGN DO GRAFICO "

    ''' <summary>
    ''' Docks each of the seventeen value axes, channels C1 to C16 and the temperature axis, in the
    ''' FrontLeft zone, then refreshes so the new layout is drawn.
    ''' </summary>
    Private Sub UpdateAxisAnchors()
        m_AxBrown_C1.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)
        m_AxDarkBlue_C2.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)
        m_AxDarkCyan_C3.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)
        m_AxDarkGoldenrod_C4.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)

        m_AxDarkGray_C5.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)
        m_AxDarkGreen_C6.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)
        m_AxDarkKhaki_C7.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)
        m_AxDarkMagenta_C8.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)

        m_AxDarkOrange_C9.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)
        m_AxDarkRed_C10.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)
        m_AxDarkSalmon_C11.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)
        m_AxDarkSeaGreen_C12.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)

        m_AxDarkTurquoise_C13.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)
        m_AxDarkViolet_C14.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)
        m_AxDeepPink_C15.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)
        m_AxLightBlue_C16.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)

        m_AxMagenta_TEMP.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)

        chartControl.Refresh()
    End Sub

#End Region

End Class
