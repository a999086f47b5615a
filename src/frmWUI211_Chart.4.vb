' Keeps the date-time paged X axis of a Nevron chart in step with the form's date and time
' pickers, unit spinners and readout text boxes, with the compile constant BB choosing which
' statistics namespace is imported. SubUpdateScalaTempoX builds the visible window from the
' selected unit spinner, ending at the final date-time. SubUpdateScalaTempoXFromDateTimePicker
' builds it from the span between the pickers, starting at the initial date-time.
' UpdatePreviewChart works the other way, copying the current window back into the controls. The
' scroll handler rebuilds the chart and resyncs the controls, and in one tool mode reads stored
' channel values for the scrolled instant from a DAO database. The subtype from
' Sub_GetIDandNomeEqui sets whether 10 or 16 channels, and which axes, are in play.
#If BB = 0 Then
Imports MathNet.Numerics.Statistics
#Else
Imports Garravel.MathNet.Numerics.Statistics
#End If
Imports Nevron
Imports Nevron.Chart
Imports Nevron.Chart.WinForm

Partial Public Class frmWUI211_Chart
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Checked for Nothing in SubUpdateScalaTempoX, which leaves the axis unchanged until the chart
    ''' exists; the picker-driven path writes through chartControl.Charts(0) instead.
    ''' </summary>
    Private m_Chart As NChart

    ''' <summary>
    ''' Channel axes C1 to C10 are docked for every subtype, and C11 to C16 only for subtype 5,
    ''' which matches the 16-channel count used by the scroll handler.
    ''' </summary>
    Private m_AxBrown_C1, m_AxDarkBlue_C2, m_AxDarkCyan_C3, m_AxDarkGoldenrod_C4 As NAxis
    Private m_AxDarkGray_C5, m_AxDarkGreen_C6, m_AxDarkKhaki_C7, m_AxDarkMagenta_C8 As NAxis
    Private m_AxDarkOrange_C9, m_AxDarkRed_C10, m_AxDarkSalmon_C11, m_AxDarkSeaGreen_C12 As NAxis
    Private m_AxDarkTurquoise_C13, m_AxDarkViolet_C14, m_AxDeepPink_C15, m_AxLightBlue_C16 As NAxis
    Private m_AxMagenta_TEMP As NAxis 'Eixo da temperatura
    'Melhoria cursor no gráfico
    Private m_HorizontalAxisCursor As NAxisCursor
    ''' <summary>
    ''' Read at the end of each scroll event: the horizontal value is converted from an OLE
    ''' Automation date into XAxisTextBox, and the vertical value is rounded to 3 decimals into
    ''' YAxisTextBox.
    ''' </summary>
    Private m_VerticalAxisCursor As NAxisCursor
    ''' <summary>
    ''' Its ScrollBar.Value is read as an OLE Automation date to choose which stored row fills the
    ''' channel text boxes.
    ''' </summary>
    Private axis As NAxis

    ''' <summary>
    ''' While True, SubUpdateScalaTempoXFromDateTimePicker returns at once, in the same way as
    ''' fblnCameFromScroll.
    ''' </summary>
    Private fblnControlChart As Boolean
    Private fblnCameFromScroll As Boolean
    ''' <summary>
    ''' Indexed from 1 in the shown code: slots 1 to N hold the channels, and slot N+1 holds ambient
    ''' temperature, where N is 10 or 16.
    ''' </summary>
    Public fArrayOfCheckBox() As System.Windows.Forms.CheckBox
    Public fArrayOfTextBox() As System.Windows.Forms.TextBox

    Friend WithEvents dtpDataInicial As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpTimeInicial As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpTimeFinal As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpDataFinal As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblTimeInicial As System.Windows.Forms.Label
    Friend WithEvents lblTimeFinal As System.Windows.Forms.Label
    Friend WithEvents MaskedTextBox1 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents optDias As System.Windows.Forms.RadioButton
    Friend WithEvents optHoras As System.Windows.Forms.RadioButton
    Friend WithEvents optMinutos As System.Windows.Forms.RadioButton
    Friend WithEvents nUDMinutos As System.Windows.Forms.NumericUpDown
    Friend WithEvents nUDDias As System.Windows.Forms.NumericUpDown
    Friend WithEvents nUDHoras As System.Windows.Forms.NumericUpDown
    Friend WithEvents chartControl As Nevron.Chart.WinForm.NChartControl
    Private WithEvents YAxisTextBox As Nevron.UI.WinForm.Controls.NTextBox
    Private WithEvents XAxisTextBox As Nevron.UI.WinForm.Controls.NTextBox
    Private WithEvents InteractivityToolComboBox As Nevron.UI.WinForm.Controls.NComboBox
    Private WithEvents ResetAxesButton As Nevron.UI.WinForm.Controls.NButton
    Friend WithEvents chkTempAmb As System.Windows.Forms.CheckBox

    Private Sub ScrollBar_Reset(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Sends a scroll-bar reset through the reset-axes button handler, so both reset paths run
        ' the same routine.
        ResetAxesButton_Click(ResetAxesButton, New EventArgs)
    End Sub

    ''' <summary>
    ''' evento correspondente ao scroll do gráfico.
    ''' </summary>
    Private Sub ScrollBar_ValueChanged(ByVal sender As Object, ByVal e As EventArgs)

        ' While this flag is True, SubUpdateScalaTempoXFromDateTimePicker returns at once. So the
        ' picker values written by UpdatePreviewChart below do not rebuild the paging view. The
        ' flag is cleared at the end of this handler, also when an error ends it.
        fblnCameFromScroll = True
        Try

        'reconstroi gráfico.
        ShowSeriesChart()
        'Atualiza preview chart.
        UpdatePreviewChart()
        Dim iSubTipo As Integer = 0
        Dim sTable As String = ""
        'retorna: sTable e iSubTipo
        Call Sub_GetIDandNomeEqui(iSubTipo, sTable)
        Dim iQuantidadeCanais As Integer = 0
        ' Subtype 5 reads 16 channels; every other subtype reads 10.
        If iSubTipo <> 5 Then
            iQuantidadeCanais = 10
        Else
            iQuantidadeCanais = 16
        End If
        ' Stored values are looked up only when the combo's fourth entry (index 3) is selected;
        ' with any other tool the channel text boxes keep their old contents.
        If InteractivityToolComboBox.SelectedIndex = 3 Then
            ' The date is compared as text with date_Time_Text, so a row matches only if its
            ' stored text equals Date.ToString output under the current culture.
            Dim strDateTimeLocal As Date = Date.FromOADate(axis.ScrollBar.Value)
            Dim strSQL As String
            Dim oDatabase As DAO.Database
            Dim oQuery As DAO.QueryDef = Nothing
            Dim oRst As DAO.Recordset = Nothing
            ' The database is opened on every scroll event and closed in the Finally below, even
            ' when the query or a field read throws.
            oDatabase = DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)
            Try
            ' The table name is built from sTable plus "_Grafico" by concatenation, because a
            ' table name can't be a query parameter; the sequence and timestamp go in as typed DAO
            ' parameters.
            strSQL = "PARAMETERS pSequencia Long, pDateTime Text; SELECT * FROM " & "[" & sTable & "_" & "Grafico" & "] WHERE " & "Sequencia" & " = pSequencia AND " & "date_Time_Text" & " = pDateTime;"
            oQuery = oDatabase.CreateQueryDef("", strSQL)
            oQuery.Parameters("pSequencia").Value = gstructDadosTrend.sintHistoricoSequencia
            oQuery.Parameters("pDateTime").Value = strDateTimeLocal.ToString
            ' Only the first matching row is read; if nothing matches, the text boxes keep their
            ' previous values.
            oRst = oQuery.OpenRecordset(DAO.RecordsetTypeEnum.dbOpenDynaset)
            'monta os dados pra plotar no chart 3.
            If oRst.EOF = False Then
                'ok, achei os dados, então suavemente, vamos colocando-os nos controles...
                For byte1 As Int16 = 1 To iQuantidadeCanais + 1
                    ' The last pass (N+1) reads TempAmbiente, gated by chkTempAmb. Every other
                    ' pass reads "Canal_<n>" gated by that channel's checkbox. CInt rounds to
                    ' even, so 23.5 shows as 24 and 24.5 also as 24.
                    If byte1 <> iQuantidadeCanais + 1 Then
                        If fArrayOfCheckBox(byte1).Checked = True Then
                            fArrayOfTextBox(byte1).Text = CInt(oRst.Fields("Canal_" & CStr(byte1)).Value)
                        Else
                            fArrayOfTextBox(byte1).Text = String.Empty
                        End If
                    Else
                        If chkTempAmb.Checked Then
                            fArrayOfTextBox(byte1).Text = CInt(oRst.Fields("TempAmbiente").Value)
                        Else
                            fArrayOfTextBox(byte1).Text = String.Empty
                        End If
                    End If
                Next byte1
            End If
            Finally
            ' Objects are closed in reverse order of opening: recordset, then query, then
            ' database.
            If oRst IsNot Nothing Then oRst.Close()
            If oQuery IsNot Nothing Then oQuery.Close()
            oDatabase.Close()
            End Try
        End If

        ' Runs whatever the combo selection is, so the cursor readouts update on every scroll.
        XAxisTextBox.Text = Date.FromOADate(m_HorizontalAxisCursor.Value)
        YAxisTextBox.Text = (Math.Round(m_VerticalAxisCursor.Value, 3)).ToString
        Finally
        fblnCameFromScroll = False
        End Try
    End Sub

    Private Sub UpdatePreviewChart()
        Try
            Dim strGet As NDateTimeAxisPagingView
            ' When the paging view is not a date-time view, strGet is Nothing and the next line
            ' throws; the empty Catch swallows it and none of the controls change.
            strGet = CType(IIf(TypeOf chartControl.Charts(0).Axis(StandardAxis.PrimaryX).PagingView Is NDateTimeAxisPagingView, chartControl.Charts(0).Axis(StandardAxis.PrimaryX).PagingView, Nothing), NDateTimeAxisPagingView)
            Dim strDateTime As Date
            strDateTime = strGet.Begin
            dtpDataInicial.Value = strGet.Begin
            dtpTimeInicial.Value = strGet.Begin
            ' The window length is carried over through ticks, so the end shown is exactly Begin
            ' plus the paging length.
            Dim tsTimeSpan As New TimeSpan(strGet.Length.Ticks)
            dtpDataFinal.Value = strGet.Begin + tsTimeSpan
            dtpTimeFinal.Value = strGet.Begin + tsTimeSpan
            ' Whole days count as hours here too. A span of 1 day 2 h shows as 26:00:00.
            MaskedTextBox1.Text = Format(Fix((dtpTimeFinal.Value - dtpTimeInicial.Value).TotalHours), "00") & ":" & Format((dtpTimeFinal.Value - dtpTimeInicial.Value).Minutes, "00") & ":" & Format((dtpTimeFinal.Value - dtpTimeInicial.Value).Seconds, "00")
            ' "HH" is the 24-hour format, so 14:05:00 shows as 14:05:00.
            lblTimeInicial.Text = Format(dtpTimeInicial.Value, "HH:mm:ss")
            lblTimeFinal.Text = Format(dtpTimeFinal.Value, "HH:mm:ss")

            'Define as opções do gráfico: Dias, Horas ou minutos: 
            Dim tsParcial As TimeSpan = dtpTimeFinal.Value - dtpTimeInicial.Value
            ' The largest nonzero unit picks the option, and smaller parts are dropped: 2 h 30 min
            ' selects optHoras with nUDHoras = 2. Days are capped at the spinner's Maximum, and a
            ' span under one minute changes no option.
            If Math.Abs(tsParcial.Days) > 0 Then
                optDias.Checked = True
                nUDDias.Value = Math.Min(tsParcial.Days, nUDDias.Maximum)
            ElseIf Math.Abs(tsParcial.Hours) > 0 Then
                optHoras.Checked = True
                nUDHoras.Value = tsParcial.Hours
            ElseIf Math.Abs(tsParcial.Minutes) > 0 Then
                optMinutos.Checked = True
                nUDMinutos.Value = tsParcial.Minutes
            End If
        Catch ex As Exception

            'Nada a tratar aqui por hora.
        End Try

    End Sub

    Private Sub SubUpdateScalaTempoX()
        Try
            ' The calendar date comes from the date picker and the time of day from the time
            ' picker; seconds are kept and milliseconds dropped.
            Dim dtDateFinal As New Date(dtpDataFinal.Value.Year, dtpDataFinal.Value.Month, dtpDataFinal.Value.Day, dtpTimeFinal.Value.Hour, dtpTimeFinal.Value.Minute, dtpTimeFinal.Value.Second)
            Dim dtDateInicial As New Date(dtpDataInicial.Value.Year, dtpDataInicial.Value.Month, dtpDataInicial.Value.Day, dtpTimeInicial.Value.Hour, dtpTimeInicial.Value.Minute, dtpTimeInicial.Value.Second)
            Dim tiSpan As TimeSpan = dtDateFinal - dtDateInicial

            ' The axis is left as it is when the end is not after the start or the chart has not
            ' been built.
            If tiSpan.TotalSeconds <= 0 Or m_Chart Is Nothing Then
                Exit Sub
            End If

            Dim strDifTime As TimeSpan
            Dim nDTAxPagView As NDateTimeAxisPagingView
            ' The window ends at the final date-time, and its length comes from the checked unit's
            ' spinner; the initial picker only serves the check above. Example: end 14:00 with
            ' optHoras and nUDHoras = 3 gives a view from 11:00 lasting 3 hours, and the pickers
            ' are then rewritten to 11:00 and 14:00.
            If optMinutos.Checked = True Then
                strDifTime = New TimeSpan(0, CInt(nUDMinutos.Value), 0)
                nDTAxPagView = New NDateTimeAxisPagingView(dtDateFinal - strDifTime, New NDateTimeSpan(CInt(Fix(nUDMinutos.Value)), NDateTimeUnit.Minute))
                nDTAxPagView.Enabled = True
            ElseIf optHoras.Checked = True Then
                strDifTime = New TimeSpan(CInt(nUDHoras.Value), 0, 0)
                nDTAxPagView = New NDateTimeAxisPagingView(dtDateFinal - strDifTime, New NDateTimeSpan(CInt(Fix(nUDHoras.Value)), NDateTimeUnit.Hour))
                nDTAxPagView.Enabled = True
            Else
                strDifTime = New TimeSpan(CInt(nUDDias.Value), 0, 0, 0, 0)
                nDTAxPagView = New NDateTimeAxisPagingView(dtDateFinal - strDifTime, New NDateTimeSpan(CInt(Fix(nUDDias.Value)), NDateTimeUnit.Day))
                nDTAxPagView.Enabled = True
            End If
            m_Chart.Axis(StandardAxis.PrimaryX).PagingView = nDTAxPagView
            ' A scroll tool is added only when none is present, so repeated calls don't stack
            ' tools on the controller.
            If Not chartControl.Controller.Tools.OfType(Of NAxisScrollTool)().Any() Then chartControl.Controller.Tools.Add(New NAxisScrollTool)
            Dim strDateTime As Date
            strDateTime = nDTAxPagView.Begin
            ' The pickers and labels are rewritten from the new view, so they show the window
            ' actually applied, not what the user typed.
            dtpDataInicial.Value = nDTAxPagView.Begin
            dtpTimeInicial.Value = nDTAxPagView.Begin
            Dim tsTimeSpan As New TimeSpan(nDTAxPagView.Length.Ticks)
            dtpDataFinal.Value = nDTAxPagView.Begin + tsTimeSpan
            dtpTimeFinal.Value = nDTAxPagView.Begin + tsTimeSpan
            MaskedTextBox1.Text = Format(Fix((dtpTimeFinal.Value - dtpTimeInicial.Value).TotalHours), "00") & ":" & Format((dtpTimeFinal.Value - dtpTimeInicial.Value).Minutes, "00") & ":" & Format((dtpTimeFinal.Value - dtpTimeInicial.Value).Seconds, "00")
            lblTimeInicial.Text = Format(dtpTimeInicial.Value, "HH:mm:ss")
            lblTimeFinal.Text = Format(dtpTimeFinal.Value, "HH:mm:ss")

            chartControl.Refresh()
        Catch ex As Exception
            ' Any exception in this method shows only a generic message, and the axis keeps
            ' whatever state it had reached.
            MsgBox("Internal error!", MsgBoxStyle.Critical)
        End Try

    End Sub

    Private Sub SubUpdateScalaTempoXFromDateTimePicker()
        Try

            If fblnControlChart = True Or fblnCameFromScroll = True Then
                Exit Sub 'nada a fazer aqui...
            End If

            Dim dtDateFinal As New Date(dtpDataFinal.Value.Year, dtpDataFinal.Value.Month, dtpDataFinal.Value.Day, dtpTimeFinal.Value.Hour, dtpTimeFinal.Value.Minute, dtpTimeFinal.Value.Second)
            Dim dtDateInicial As New Date(dtpDataInicial.Value.Year, dtpDataInicial.Value.Month, dtpDataInicial.Value.Day, dtpTimeInicial.Value.Hour, dtpTimeInicial.Value.Minute, dtpTimeInicial.Value.Second)
            Dim tiSpan As TimeSpan = dtDateFinal - dtDateInicial
            ' A negative span warns the user, while a zero span returns with no message.
            If tiSpan.TotalDays < 0 Then
                MsgBox("Data/hora final deve ser superior a data/hora inicial.", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            If tiSpan.TotalSeconds = 0 Then
                Exit Sub 'Nada feito aqui.
            End If
            Dim nDTAxPagView As NDateTimeAxisPagingView = Nothing
            ' The largest whole unit wins and the remainder is truncated. 1 day 5 h gives a 1-day
            ' window, and 90 min gives a 1-hour window. A span under one minute gets a window of its
            ' seconds.
            If tiSpan.Days > 0 Then
                ' Unlike SubUpdateScalaTempoX, this window starts at the initial date-time, so a
                ' 09:00 to 10:30 span shows 09:00 to 10:00.
                nDTAxPagView = New NDateTimeAxisPagingView(dtDateInicial, New NDateTimeSpan(CInt(Fix(tiSpan.Days)), NDateTimeUnit.Day))
                nDTAxPagView.Enabled = True
            ElseIf tiSpan.Hours > 0 Then
                nDTAxPagView = New NDateTimeAxisPagingView(dtDateInicial, New NDateTimeSpan(CInt(Fix(tiSpan.Hours)), NDateTimeUnit.Hour))
                nDTAxPagView.Enabled = True
            ElseIf tiSpan.Minutes > 0 Then
                nDTAxPagView = New NDateTimeAxisPagingView(dtDateInicial, New NDateTimeSpan(CInt(Fix(tiSpan.Minutes)), NDateTimeUnit.Minute))
                nDTAxPagView.Enabled = True
            Else
                nDTAxPagView = New NDateTimeAxisPagingView(dtDateInicial, New NDateTimeSpan(Fix(tiSpan.Seconds), NDateTimeUnit.Second))
                nDTAxPagView.Enabled = True
            End If
            ' The view is written through chartControl.Charts(0) rather than m_Chart, and there is
            ' no check for a missing chart; a failure lands in the Catch below.
            chartControl.Charts(0).Axis(StandardAxis.PrimaryX).PagingView = nDTAxPagView

            'Agora, acionar o tool....então clica aí...

            If Not chartControl.Controller.Tools.OfType(Of NAxisScrollTool)().Any() Then chartControl.Controller.Tools.Add(New NAxisScrollTool)
            ' The text shows the full picker span, not the truncated window: 90 minutes reads
            ' 01:30:00 while the axis shows one hour.
            MaskedTextBox1.Text = Format(Fix((dtDateFinal - dtDateInicial).TotalHours), "00") & ":" & Format((dtDateFinal - dtDateInicial).Minutes, "00") & ":" & Format((dtDateFinal - dtDateInicial).Seconds, "00")
            lblTimeInicial.Text = Format(dtpTimeInicial.Value, "HH:mm:ss")
            lblTimeFinal.Text = Format(dtpTimeFinal.Value, "HH:mm:ss")

            'Define as opções do gráfico: Dias, Horas ou minutos: 
            Dim tsParcial As TimeSpan = dtDateFinal - dtDateInicial
            ' Same largest-unit choice as in UpdatePreviewChart, here taken from the picker span;
            ' the span is already positive, so Math.Abs changes nothing.
            If Math.Abs(tsParcial.Days) > 0 Then
                optDias.Checked = True
                nUDDias.Value = Math.Min(tsParcial.Days, nUDDias.Maximum)
            ElseIf Math.Abs(tsParcial.Hours) > 0 Then
                optHoras.Checked = True
                nUDHoras.Value = tsParcial.Hours
            ElseIf Math.Abs(tsParcial.Minutes) > 0 Then
                optMinutos.Checked = True
                nUDMinutos.Value = tsParcial.Minutes
            End If


            chartControl.Refresh()

        Catch ex As Exception
            MsgBox("Internal error!", MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' Docks every active channel axis and the temperature axis into the front-left zone, using the
    ''' subtype to decide which channel axes count as active.
    ''' </summary>
    Private Sub UpdateAxisAnchors()
        Dim iSubTipo As Integer = 0
        Dim sTable As String = ""
        'retorna: sTable e iSubTipo
        Call Sub_GetIDandNomeEqui(iSubTipo, sTable)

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
        ' C11 to C16 are docked only for subtype 5; with any other subtype their anchors are left
        ' as they were.
        If iSubTipo = 5 Then
            m_AxDarkSalmon_C11.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)
            m_AxDarkSeaGreen_C12.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)

            m_AxDarkTurquoise_C13.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)
            m_AxDarkViolet_C14.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)
            m_AxDeepPink_C15.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)
            m_AxLightBlue_C16.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)
        End If
        ' The temperature axis is docked for every subtype, whether or not chkTempAmb is checked.
        m_AxMagenta_TEMP.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)
        ' Redraws the chart so the new anchors show at once.
        chartControl.Refresh()
    End Sub

End Class
