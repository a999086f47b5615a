' Keeps the chart's bottom date-time axis window in step with the start/end date and time pickers,
' the duration text and the day/hour/minute selectors, in both directions. Scrolling the axis runs
' ShowSeriesChart and UpdatePreviewChart, which copy the visible window into the pickers. When the
' interactivity tool at index 3 is selected, scrolling also reads the history row for the scrolled
' time and fills the channel text boxes. SubUpdateScalaTempoX builds a window that ends at the
' chosen end time and whose length comes from the unit selector, while
' SubUpdateScalaTempoXFromDateTimePicker builds one from the pickers' start and end. While
' fblnCameFromScroll or fblnControlChart is set, the picker-driven rebuild returns at once.
#Region "IMPORTS"

Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports Nevron.Chart
Imports Nevron.Chart.WinForm
Imports Nevron.UI.WinForm.Controls
Imports Nevron
Imports System.Drawing


#End Region

Partial Public Class frmWUC711_Chart
    Inherits System.Windows.Forms.Form

#Region " Chart Objects "

#End Region

#Region " Functions "

    ''' <summary>
    ''' Delegates to the reset-axes button handler, passing the button as sender so the handler sees
    ''' the same arguments as a real click.
    ''' </summary>
    Private Sub ScrollBar_Reset(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.ResetAxesButton_Click(Me.ResetAxesButton, New EventArgs())
    End Sub

    Private Sub ScrollBar_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Raised for the whole handler so that SubUpdateScalaTempoXFromDateTimePicker returns
        ' early for any picker change made while the pickers are rewritten here. The Finally
        ' clears it even if an exception escapes.
        fblnCameFromScroll = True
        Try
        ShowSeriesChart()
        UpdatePreviewChart()
        ' Only interactivity tool index 3 triggers the history lookup. Other selections just
        ' update the pickers and cursor boxes.
        If Me.InteractivityToolComboBox.SelectedIndex = 3 Then
            Dim lstrCommand As String
            Dim ldateDataHora As Date
            Dim lDBA_Engine As DAO.DBEngine
            Dim ldbaDatabase As DAO.Database
            Dim lqdfQuery As DAO.QueryDef
            Dim ldbarRecordset As DAO.Recordset

            ' The scroll bar value is an OLE Automation date: whole days plus a fraction for the
            ' time of day, so a value ending in .5 means noon.
            ldateDataHora = DateTime.FromOADate(axis.ScrollBar.Value)

            lDBA_Engine = UpgradeSupport.DAODBEngine_definst
            ' Cria instância da base de dados
            ldbaDatabase = lDBA_Engine.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)
            ' The row is matched on the sequence number and on the timestamp stored as text. A
            ' match therefore needs the stored text to equal ldateDataHora.ToString exactly,
            ' character for character.
            lstrCommand = "PARAMETERS pSequencia Long, pDateTimeText Text; SELECT * FROM WUC711_grafico WHERE Sequencia = pSequencia AND date_Time_Text = pDateTimeText;"

            lqdfQuery = ldbaDatabase.CreateQueryDef("", lstrCommand)
            lqdfQuery.Parameters("pSequencia").Value = gstructDadosTrend.sintHistoricoSequencia
            ' ToString uses the current culture's default date/time format, so the stored text
            ' must use that same format.
            lqdfQuery.Parameters("pDateTimeText").Value = ldateDataHora.ToString
            ldbarRecordset = lqdfQuery.OpenRecordset(DAO.RecordsetTypeEnum.dbOpenDynaset)
            Try

            ' When no row exists for this timestamp, the text boxes keep whatever they showed
            ' before.
            If Not ldbarRecordset.EOF Then
                Dim lintI As Short
                ' Indexes 1 to 16 map to fields Canal_1 to Canal_16, each shown only when its
                ' check box is ticked. Index 17 is the ambient temperature, governed by
                ' chkTempAmb. CInt rounds half to even (22.5 gives 22, 23.5 gives 24) and throws
                ' on a Null field.
                For lintI = 1 To 17
                    If lintI <> 17 Then
                        If fArrayOfCheckBox(lintI).Checked Then
                            fArrayOfTextBox(lintI).Text = CStr(CInt(ldbarRecordset.Fields("Canal_" & lintI).Value))
                        Else
                            fArrayOfTextBox(lintI).Text = vbNullString
                        End If
                    Else ' Existe replay de Temperatura Ambiente no gráfico
                        If chkTempAmb.Checked Then
                            fArrayOfTextBox(lintI).Text = CStr(CInt(ldbarRecordset.Fields("TempAmbiente").Value))
                        Else
                            fArrayOfTextBox(lintI).Text = vbNullString
                        End If
                    End If
                Next lintI
            End If

            Finally
            ' Releases the DAO objects in reverse order of opening: recordset, query definition,
            ' then database.
            ldbarRecordset.Close()
            lqdfQuery.Close()
            ' Fecha  à base de dados
            ldbaDatabase.Close()
            End Try
        End If

        ' The horizontal cursor holds an OLE Automation date, converted back for display. The
        ' vertical value is rounded to three decimals, e.g. 12.34567 shows as 12.346.
        Me.XAxisTextBox.Text = DateTime.FromOADate(Me.m_HorizontalAxisCursor.Value)
        Me.YAxisTextBox.Text = Math.Round(Me.m_VerticalAxisCursor.Value, 3).ToString

        Finally
        fblnCameFromScroll = False
        End Try
    End Sub

    ''' <summary>
    ''' Copies the axis's current paging window into the pickers and unit selectors. If the paging
    ''' view is not a date-time view, scale is Nothing and scale.Begin throws, which the empty Catch
    ''' swallows, leaving the controls unchanged.
    ''' </summary>
    Private Sub UpdatePreviewChart()
        Try
            ' get a reference to the chart's categorical data scale
            Dim scale As Nevron.Chart.NDateTimeAxisPagingView = IIf(TypeOf Me.chartControl.Charts(0).Axis(StandardAxis.Bottom).PagingView Is Nevron.Chart.NDateTimeAxisPagingView, Me.chartControl.Charts(0).Axis(StandardAxis.Bottom).PagingView, Nothing)
            Dim beginDateTime As Date
            beginDateTime = scale.Begin
            ' set the date time pickers to display values corresponding with next and previous page begins
            Me.dtpDataInicial.Value = scale.Begin
            Me.dtpTimeInicial.Value = scale.Begin
            Dim lengthdiff As TimeSpan
            ' The window's end is Begin plus the paging length, converted through its tick count.
            lengthdiff = New TimeSpan(scale.Length.Ticks)
            Me.dtpDataFinal.Value = scale.Begin + lengthdiff
            Me.dtpTimeFinal.Value = scale.Begin + lengthdiff
            ' Uses truncated total hours, so 26 h 5 min 3 s shows as "26:05:03" instead of rolling
            ' into days.
            Me.MaskedTextBox1.Text = Format(Fix((Me.dtpTimeFinal.Value - Me.dtpTimeInicial.Value).TotalHours), "00") & ":" & Format((Me.dtpTimeFinal.Value - Me.dtpTimeInicial.Value).Minutes, "00") & ":" & Format((Me.dtpTimeFinal.Value - Me.dtpTimeInicial.Value).Seconds, "00")
            Me.lblTimeInicial.Text = Format(Me.dtpTimeInicial.Value, "HH:mm:ss")
            Me.lblTimeFinal.Text = Format(Me.dtpTimeFinal.Value, "HH:mm:ss")
            Dim interval As TimeSpan = Me.dtpTimeFinal.Value - Me.dtpTimeInicial.Value

            ' Picks the largest non-zero unit and drops the rest, so 1 day 6 hours selects days
            ' with value 1. An interval under a minute changes no selector.
            If Math.Abs(interval.Days) > 0 Then
                Me.optDias.Checked = True
                Me.nUDDias.Value = CDec(interval.Days)
            ElseIf Math.Abs(interval.Hours) > 0 Then
                Me.optHoras.Checked = True
                Me.nUDHoras.Value = CDec(interval.Hours)
            ElseIf Math.Abs(interval.Minutes) > 0 Then
                Me.optMinutos.Checked = True
                Me.nUDMinutos.Value = CDec(interval.Minutes)
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Joins the date part of each date picker with the time part of its time picker. It then
    ''' builds a window that ends at the chosen end and spans N units of the selected kind. For
    ''' example, an end of 14:00 with hours set to 3 gives a window from 11:00 lasting 3 hours.
    ''' </summary>
    Private Sub SubUpdateScalaTempoX()
        Try

            Dim NewDateTimeEnd As Date
            Dim NewDateTimeStart As Date
            Dim DifDateTime As TimeSpan
            Dim newScale As Nevron.Chart.NDateTimeAxisPagingView
            NewDateTimeEnd = New Date(Me.dtpDataFinal.Value.Year, Me.dtpDataFinal.Value.Month, Me.dtpDataFinal.Value.Day, Me.dtpTimeFinal.Value.Hour, Me.dtpTimeFinal.Value.Minute, Me.dtpTimeFinal.Value.Second)
            NewDateTimeStart = New Date(Me.dtpDataInicial.Value.Year, Me.dtpDataInicial.Value.Month, Me.dtpDataInicial.Value.Day, Me.dtpTimeInicial.Value.Hour, Me.dtpTimeInicial.Value.Minute, Me.dtpTimeInicial.Value.Second)
            DifDateTime = NewDateTimeEnd - NewDateTimeStart
            If DifDateTime.TotalSeconds <= 0 Or m_Chart Is Nothing Then
                Exit Sub
            End If

            Dim interval As TimeSpan
            If Me.optMinutos.Checked Then
                interval = New TimeSpan(0, Convert.ToInt32(Me.nUDMinutos.Value), 0)
                newScale = New Nevron.Chart.NDateTimeAxisPagingView(NewDateTimeEnd - interval, New Nevron.NDateTimeSpan(Convert.ToInt32(Fix(Me.nUDMinutos.Value)), Nevron.NDateTimeUnit.Minute))
                newScale.Enabled = True
            ElseIf Me.optHoras.Checked Then
                interval = New TimeSpan(Convert.ToInt32(Me.nUDHoras.Value), 0, 0)
                newScale = New Nevron.Chart.NDateTimeAxisPagingView(NewDateTimeEnd - interval, New Nevron.NDateTimeSpan(Convert.ToInt32(Fix(Me.nUDHoras.Value)), Nevron.NDateTimeUnit.Hour))
                newScale.Enabled = True
            Else
                interval = New TimeSpan(Convert.ToInt32(Me.nUDDias.Value), 0, 0, 0, 0)
                newScale = New Nevron.Chart.NDateTimeAxisPagingView(NewDateTimeEnd - interval, New Nevron.NDateTimeSpan(Convert.ToInt32(Fix(Me.nUDDias.Value)), Nevron.NDateTimeUnit.Day))
                newScale.Enabled = True
            End If


            ' set the categorical data scale
            Me.m_Chart.Axis(StandardAxis.Bottom).PagingView = newScale

            ' Add the axis scroll tool to the chart
            If Not Me.chartControl.Controller.Tools.OfType(Of Nevron.Chart.WinForm.NAxisScrollTool)().Any() Then Me.chartControl.Controller.Tools.Add(New Nevron.Chart.WinForm.NAxisScrollTool)

            ' get a reference to the chart's categorical data scale
            Dim beginDateTime As Date = newScale.Begin
            ' set the date time pickers to display values corresponding with next and previous page begins
            Me.dtpDataInicial.Value = newScale.Begin
            ' Writes the normalised window back, so the start pickers now show end minus interval
            ' rather than what the user typed.
            Me.dtpTimeInicial.Value = newScale.Begin
            Dim lengthdiff As TimeSpan
            lengthdiff = New TimeSpan(newScale.Length.Ticks)
            Me.dtpDataFinal.Value = newScale.Begin + lengthdiff
            Me.dtpTimeFinal.Value = newScale.Begin + lengthdiff
            Me.MaskedTextBox1.Text = Format(Fix((Me.dtpTimeFinal.Value - Me.dtpTimeInicial.Value).TotalHours), "00") & ":" & Format((Me.dtpTimeFinal.Value - Me.dtpTimeInicial.Value).Minutes, "00") & ":" & Format((Me.dtpTimeFinal.Value - Me.dtpTimeInicial.Value).Seconds, "00")
            Me.lblTimeInicial.Text = Format(Me.dtpTimeInicial.Value, "HH:mm:ss")
            Me.lblTimeFinal.Text = Format(Me.dtpTimeFinal.Value, "HH:mm:ss")

            ' Redraws the chart with the new paging window.
            Me.chartControl.Refresh()

        Catch exp As Exception
            ' Any failure raises this generic message. Controls stay as far as the method had got
            ' before the exception.
            MsgBox("Internal error!", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical)

        End Try

    End Sub

    ''' <summary>
    ''' Rebuilds the axis window straight from the picker values unless a scroll or chart update is
    ''' in progress.
    ''' </summary>
    Private Sub SubUpdateScalaTempoXFromDateTimePicker()
        Try
            If Me.fblnControlChart Or Me.fblnCameFromScroll Then Exit Sub

            Dim NewDateTimeEnd As Date
            Dim NewDateTimeStart As Date
            Dim DifDateTime As TimeSpan
            NewDateTimeEnd = New Date(Me.dtpDataFinal.Value.Year, Me.dtpDataFinal.Value.Month, Me.dtpDataFinal.Value.Day, Me.dtpTimeFinal.Value.Hour, Me.dtpTimeFinal.Value.Minute, Me.dtpTimeFinal.Value.Second)
            NewDateTimeStart = New Date(Me.dtpDataInicial.Value.Year, Me.dtpDataInicial.Value.Month, Me.dtpDataInicial.Value.Day, Me.dtpTimeInicial.Value.Hour, Me.dtpTimeInicial.Value.Minute, Me.dtpTimeInicial.Value.Second)
            DifDateTime = NewDateTimeEnd - NewDateTimeStart
            ' A negative span warns the user. A zero span exits silently with the axis unchanged.
            If DifDateTime.TotalDays < 0 Then
                MsgBox("Data/hora final deve ser superior a data/hora inicial.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
                Exit Sub
            ElseIf DifDateTime.TotalSeconds = 0 Then
                Exit Sub
            End If

            Dim newScale As Nevron.Chart.NDateTimeAxisPagingView
            ' Modifica intervalo do eixo  de tempo X
            If DifDateTime.Days > 0 Then
                newScale = New Nevron.Chart.NDateTimeAxisPagingView(NewDateTimeStart, New Nevron.NDateTimeSpan(Fix(DifDateTime.Days), Nevron.NDateTimeUnit.Day))
                newScale.Enabled = True
            ElseIf DifDateTime.Hours > 0 Then
                newScale = New Nevron.Chart.NDateTimeAxisPagingView(NewDateTimeStart, New Nevron.NDateTimeSpan(Fix(DifDateTime.Hours), Nevron.NDateTimeUnit.Hour))
                newScale.Enabled = True
            ElseIf DifDateTime.Minutes > 0 Then
                newScale = New Nevron.Chart.NDateTimeAxisPagingView(NewDateTimeStart, New Nevron.NDateTimeSpan(Fix(DifDateTime.Minutes), Nevron.NDateTimeUnit.Minute))
                newScale.Enabled = True
            Else
                newScale = New Nevron.Chart.NDateTimeAxisPagingView(NewDateTimeStart, New Nevron.NDateTimeSpan(Fix(DifDateTime.Seconds), Nevron.NDateTimeUnit.Second))
                newScale.Enabled = True
            End If

            ' set the categorical data scale
            Me.chartControl.Charts(0).Axis(StandardAxis.Bottom).PagingView = newScale

            ' Add the axis scroll tool to the chart
            If Not Me.chartControl.Controller.Tools.OfType(Of Nevron.Chart.WinForm.NAxisScrollTool)().Any() Then Me.chartControl.Controller.Tools.Add(New Nevron.Chart.WinForm.NAxisScrollTool)

            ' The duration text uses the full picked span (90 minutes shows "01:30:00") even when
            ' the axis window was truncated above.
            Me.MaskedTextBox1.Text = Format(Fix((NewDateTimeEnd - NewDateTimeStart).TotalHours), "00") & ":" & Format((NewDateTimeEnd - NewDateTimeStart).Minutes, "00") & ":" & Format((NewDateTimeEnd - NewDateTimeStart).Seconds, "00")
            Me.lblTimeInicial.Text = Format(Me.dtpTimeInicial.Value, "HH:mm:ss")
            Me.lblTimeFinal.Text = Format(Me.dtpTimeFinal.Value, "HH:mm:ss")

            Dim interval As TimeSpan = DifDateTime

            ' Syncs the unit selectors with the same largest-unit rule as UpdatePreviewChart, from
            ' the full picked span.
            If Math.Abs(interval.Days) > 0 Then
                Me.optDias.Checked = True
                Me.nUDDias.Value = CDec(interval.Days)
            ElseIf Math.Abs(interval.Hours) > 0 Then
                Me.optHoras.Checked = True
                Me.nUDHoras.Value = CDec(interval.Hours)
            ElseIf Math.Abs(interval.Minutes) > 0 Then
                Me.optMinutos.Checked = True
                Me.nUDMinutos.Value = CDec(interval.Minutes)
            End If

            ' Redraws so the new window appears at once.
            Me.chartControl.Refresh()

        Catch exp As Exception
            MsgBox("Internal error!", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical)

        End Try
    End Sub

    ''' <summary>
    ''' Docks all seventeen value axes, sixteen channels plus the temperature axis, in the
    ''' front-left dock zone, then redraws.
    ''' </summary>
    Private Sub UpdateAxisAnchors()
        m_AxBrown_C1.Anchor = New NDockAxisAnchor(Nevron.Chart.AxisDockZone.FrontLeft, True)
        m_AxDarkBlue_C2.Anchor = New NDockAxisAnchor(Nevron.Chart.AxisDockZone.FrontLeft, True)
        m_AxDarkCyan_C3.Anchor = New NDockAxisAnchor(Nevron.Chart.AxisDockZone.FrontLeft, True)
        m_AxDarkGoldenrod_C4.Anchor = New NDockAxisAnchor(Nevron.Chart.AxisDockZone.FrontLeft, True)
        m_AxDarkGray_C5.Anchor = New NDockAxisAnchor(Nevron.Chart.AxisDockZone.FrontLeft, True)
        m_AxDarkGreen_C6.Anchor = New NDockAxisAnchor(Nevron.Chart.AxisDockZone.FrontLeft, True)
        m_AxDarkKhaki_C7.Anchor = New NDockAxisAnchor(Nevron.Chart.AxisDockZone.FrontLeft, True)
        m_AxDarkMagenta_C8.Anchor = New NDockAxisAnchor(Nevron.Chart.AxisDockZone.FrontLeft, True)
        m_AxDarkOrange_C9.Anchor = New NDockAxisAnchor(Nevron.Chart.AxisDockZone.FrontLeft, True)
        m_AxDarkRed_C10.Anchor = New NDockAxisAnchor(Nevron.Chart.AxisDockZone.FrontLeft, True)
        m_AxDarkSalmon_C11.Anchor = New NDockAxisAnchor(Nevron.Chart.AxisDockZone.FrontLeft, True)
        m_AxDarkSeaGreen_C12.Anchor = New NDockAxisAnchor(Nevron.Chart.AxisDockZone.FrontLeft, True)
        m_AxDarkTurquoise_C13.Anchor = New NDockAxisAnchor(Nevron.Chart.AxisDockZone.FrontLeft, True)
        m_AxDarkViolet_C14.Anchor = New NDockAxisAnchor(Nevron.Chart.AxisDockZone.FrontLeft, True)
        m_AxDeepPink_C15.Anchor = New NDockAxisAnchor(Nevron.Chart.AxisDockZone.FrontLeft, True)
        m_AxLightBlue_C16.Anchor = New NDockAxisAnchor(Nevron.Chart.AxisDockZone.FrontLeft, True)
        m_AxMagenta_TEMP.Anchor = New NDockAxisAnchor(Nevron.Chart.AxisDockZone.FrontLeft, True)
        chartControl.Refresh()
    End Sub


#End Region

End Class
