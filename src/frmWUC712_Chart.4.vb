' Drives the time window of a trend chart that has sixteen channel axes and one
' ambient-temperature axis. SubUpdateScalaTempoX rebuilds the X-axis paging view from a unit count
' that ends at the final date/time. SubUpdateScalaTempoXFromDateTimePicker rebuilds it from the
' span between the start and end pickers. UpdatePreviewChart copies the current view back into the
' pickers, the duration box and the unit options. Scrolling redraws the series, syncs those
' controls and, in channel-selection mode, reads the history row at the scroll position into the
' per-channel text boxes. Two flags, fblnCameFromScroll and fblnControlChart, stop picker values
' written by code from rebuilding the view again.
Imports Nevron
Imports Nevron.Chart
Imports Nevron.Chart.WinForm
Imports Nevron.UI.WinForm.Controls

Partial Public Class frmWUC712_Chart
    Inherits System.Windows.Forms.Form

#Region "Fields"
    'CHART COMPLETO

    ' axis objects
    Private m_AxBrown_C1, m_AxDarkBlue_C2, m_AxDarkCyan_C3, m_AxDarkGoldenrod_C4, m_AxDarkGray_C5, _
            m_AxDarkGreen_C6, m_AxDarkKhaki_C7, m_AxDarkMagenta_C8, m_AxDarkOrange_C9, m_AxDarkRed_C10, _
            m_AxDarkSalmon_C11, m_AxDarkSeaGreen_C12, m_AxDarkTurquoise_C13, m_AxDarkViolet_C14, _
            m_AxDeepPink_C15, m_AxLightBlue_C16, m_AxMagenta_TEMP As Nevron.Chart.NAxis


    ' cursors

#End Region

#Region "Events"

    ''' <summary>
    ''' Sends the scroll bar's reset event to the reset-axes button's handler, with that button as
    ''' sender, so both actions do the same thing.
    ''' </summary>
    Private Sub ScrollBar_Reset(ByVal sender As Object, ByVal e As System.EventArgs)
        ResetAxesButton_Click(ResetAxesButton, New System.EventArgs)
    End Sub

    ''' <summary>
    ''' Keeps fblnCameFromScroll True for the whole handler, because
    ''' SubUpdateScalaTempoXFromDateTimePicker returns at once while it is set; the picker values
    ''' written here therefore do not rebuild the paging view.
    ''' </summary>
    Private Sub ScrollBar_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        'Set the cameFromScroll flag to stop the updating of the scroll bar
        fblnCameFromScroll = True
        ' Try/Finally lowers the flag even if the redraw, the preview update or the database read
        ' throws; the exception itself still reaches the caller.
        Try

        ' The series are redrawn first; then the pickers and unit options are synced to the paging
        ' view.
        ShowSeriesChart()

        'Update the F1 text boxes for shortcut dates/times
        UpdatePreviewChart()

        'Se a interatividade selecionada for a de seleção de canais, atualizar o array com os valores do último gráfico
        If InteractivityToolComboBox.SelectedIndex = 3 Then

            'Obter a data correspondente ao OADate(digo Value do eixo)
            Dim fDt As DateTime = DateTime.FromOADate(axis.ScrollBar.Value)

            Dim fdb As DAO.Database 'Database para o historico
            ' Starts as Nothing so the Finally block can tell whether the recordset was ever
            ' opened; the database is opened before the inner Try, so a failed open leaves nothing
            ' to close.
            Dim frs As DAO.Recordset = Nothing
            Dim fstrSelect As String

            'Abrir base
            fdb = UpgradeSupport.DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)
            Try

            'Query select para obter as leiruas mais recentes
            fstrSelect = "PARAMETERS pSequencia Long, pDateTimeText Text ( 255 ); " _
                         & "SELECT * FROM WUC712_grafico WHERE Sequencia = pSequencia AND date_Time_Text = pDateTimeText;"

            ' An unnamed QueryDef is temporary and is not saved in the database; its PARAMETERS
            ' clause binds the sequence and the date text as values instead of splicing them into
            ' the SQL.
            Dim fqdf As DAO.QueryDef = fdb.CreateQueryDef("", fstrSelect)
            fqdf.Parameters("pSequencia").Value = gstructDadosTrend.sintHistoricoSequencia
            ' The match is on text, so date_Time_Text must hold exactly what DateTime.ToString
            ' gives for the scroll position under the current culture; any other format finds no
            ' row.
            fqdf.Parameters("pDateTimeText").Value = fDt.ToString

            frs = fqdf.OpenRecordset(DAO.RecordsetTypeEnum.dbOpenDynaset)

            ' EOF here means there is no reading for that instant, and every text box keeps its
            ' previous content.
            If Not frs.EOF Then
                ' Positions 1 to 16 map to the fields Canal_1 to Canal_16 and their checkboxes;
                ' position 17 is the ambient temperature and is gated by chkTempAmb instead.
                For fintI As Short = 1 To 17
                    'Se o canal da posição estiver visivel (a série estiver visivel)  
                    If fintI <> 17 Then
                        ' A hidden channel gets an empty box. CInt rounds to the nearest integer
                        ' with ties to even, so a reading of 22.5 shows 22 and 23.5 shows 24.
                        If fArrayOfCheckBox(fintI).Checked Then
                            'Popula a textbox de posição com a leitura, 
                            fArrayOfTextBox(fintI).Text = CStr(CInt(frs.Fields("Canal_" & fintI).Value))
                        Else
                            'Se não estiver visivel colocar no TextBox vazio
                            fArrayOfTextBox(fintI).Text = String.Empty
                        End If
                    Else
                        If chkTempAmb.Checked Then
                            'Popula a textbox de posição com a leitura, 
                            fArrayOfTextBox(fintI).Text = CStr(CInt(frs.Fields("TempAmbiente").Value))
                        Else
                            'Se não estiver visivel colocar no TextBox vazio
                            fArrayOfTextBox(fintI).Text = String.Empty
                        End If
                    End If
                Next fintI
            End If

            Finally
            'Fecha o recordset
            If frs IsNot Nothing Then frs.Close()

            'Fecha a base de dados
            fdb.Close()
            End Try
        End If


        ' The X cursor value is an OLE Automation date and is shown as a date/time; Y is rounded
        ' to three decimals, so 12.34567 shows 12.346.
        XAxisTextBox.Text = DateTime.FromOADate(m_HorizontalAxisCursor.Value)
        YAxisTextBox.Text = Math.Round(m_VerticalAxisCursor.Value, 3).ToString

        Finally
        'Reset the cameFromScroll flag
        fblnCameFromScroll = False
        End Try

    End Sub

#End Region

#Region "Event Handlers"

    ''' <summary>
    ''' Copies the chart's current paging view into the controls: the start and end pickers, the
    ''' duration box, the time labels and the unit option with its count. It changes nothing on the
    ''' chart itself.
    ''' </summary>
    Private Sub UpdatePreviewChart()

        ' The empty Catch makes any failure silent. IIf evaluates both branches, and if the paging
        ' view is not an NDateTimeAxisPagingView, fsbPagingView is Nothing, reading Begin throws,
        ' and every control keeps its old value.
        Try

            ' Step 2, get the begin and length from the scroll bar
            Dim fsbPagingView As Nevron.Chart.NDateTimeAxisPagingView = CType(IIf(TypeOf (chartControl.Charts(0).Axis(StandardAxis.PrimaryX).PagingView) Is NDateTimeAxisPagingView, _
                                                                               chartControl.Charts(0).Axis(StandardAxis.PrimaryX).PagingView, Nothing), Nevron.Chart.NDateTimeAxisPagingView)

            Dim fdtpBegin As DateTime = fsbPagingView.Begin

            dtpDataInicial.Value = fsbPagingView.Begin
            dtpTimeInicial.Value = fsbPagingView.Begin

            ' The paging length is turned into a TimeSpan through its ticks so the end can be
            ' Begin plus length; a 2-hour view starting at 08:00 sets both end pickers to 10:00.
            Dim fts As TimeSpan = New TimeSpan(fsbPagingView.Length.Ticks)

            dtpDataFinal.Value = fsbPagingView.Begin + fts
            dtpTimeFinal.Value = fsbPagingView.Begin + fts

            ' Whole days count as hours, so a window of 1 day 2 h 30 min shows 26:30:00.
            MaskedTextBox1.Text = String.Format("{0:00}:{1:00}:{2:00}", Math.Floor((dtpTimeFinal.Value - dtpTimeInicial.Value).TotalHours), _
                                             (dtpTimeFinal.Value - dtpTimeInicial.Value).Minutes, (dtpTimeFinal.Value - dtpTimeInicial.Value).Seconds)

            ' HH is the 24-hour clock, so 14:05:00 shows as 14:05:00.
            lblTimeInicial.Text = Format(dtpTimeInicial.Value, "HH:mm:ss")
            lblTimeFinal.Text = Format(dtpTimeFinal.Value, "HH:mm:ss")

            ' The largest non-zero unit of the span is selected: 1 day 3 h selects days with 1.
            Dim ftsResultado As TimeSpan = dtpTimeFinal.Value - dtpTimeInicial.Value

            ' Days, Hours and Minutes are components, not totals, so a 45-second span matches no
            ' branch and the unit options stay as they were.
            If Math.Abs(ftsResultado.Days) > 0 Then
                optDias.Checked = True
                ' Capped because assigning more than Maximum to a NumericUpDown throws; a span
                ' longer than Maximum days is shown as Maximum.
                nUDDias.Value = Math.Min(ftsResultado.Days, nUDDias.Maximum)
            ElseIf Math.Abs(ftsResultado.Hours) > 0 Then
                optHoras.Checked = True
                nUDHoras.Value = ftsResultado.Hours
            ElseIf Math.Abs(ftsResultado.Minutes) > 0 Then
                optMinutos.Checked = True
                nUDMinutos.Value = ftsResultado.Minutes
            End If

        Catch ex As Exception


        End Try

    End Sub

    ''' <summary>
    ''' Rebuilds the X-axis paging view from the selected unit option and its count, anchored so
    ''' that the window ends at the final date/time. It then writes the resulting window back into
    ''' the pickers and labels.
    ''' </summary>
    Private Sub SubUpdateScalaTempoX()
        Try

            Dim fdtpFinal, fdtpInicial As DateTime
            Dim ftsDiferenca As TimeSpan

            ' The date comes from the date picker and the time of day from the time picker;
            ' milliseconds are dropped, so the check below works at one-second resolution.
            fdtpFinal = New DateTime(dtpDataFinal.Value.Year, dtpDataFinal.Value.Month, dtpDataFinal.Value.Day, dtpTimeFinal.Value.Hour, _
                                     dtpTimeFinal.Value.Minute, dtpTimeFinal.Value.Second)

            fdtpInicial = New DateTime(dtpDataInicial.Value.Year, dtpDataInicial.Value.Month, dtpDataInicial.Value.Day, dtpTimeInicial.Value.Hour, _
                                       dtpTimeInicial.Value.Minute, dtpTimeInicial.Value.Second)

            ftsDiferenca = fdtpFinal - fdtpInicial

            ' Only the sign of the picker span matters here, since the width comes from the unit
            ' count; a zero or negative span leaves the chart untouched.
            If ftsDiferenca.TotalSeconds > 0 Then
                '---------------------------------------
                'SEGUNDO VERSÃO
                '-------------------------------------
                Dim ftsBeginBeforeLast As TimeSpan
                Dim fsbPagingView As Nevron.Chart.NDateTimeAxisPagingView

                'OPÇÃO MINUTOS
                If optMinutos.Checked Then
                    ftsBeginBeforeLast = New TimeSpan(0, Convert.ToInt32(nUDMinutos.Value), 0)
                    ' The window reaches back from the end by the count: a final time of 10:00
                    ' with 30 minutes gives Begin 09:30 and a 30-minute length.
                    fsbPagingView = New Nevron.Chart.NDateTimeAxisPagingView(fdtpFinal - ftsBeginBeforeLast, _
                                                                             New NDateTimeSpan(CType(Convert.ToInt32(Fix(Me.nUDMinutos.Value)), Long), NDateTimeUnit.Minute))
                    fsbPagingView.Enabled = True
                ElseIf optHoras.Checked Then
                    'OPÇÃO HORAS
                    ftsBeginBeforeLast = New TimeSpan(Convert.ToInt32(nUDHoras.Value), 0, 0)
                    fsbPagingView = New Nevron.Chart.NDateTimeAxisPagingView(fdtpFinal - ftsBeginBeforeLast, _
                                                                             New NDateTimeSpan(CType(Convert.ToInt32(Fix(Me.nUDHoras.Value)), Long), NDateTimeUnit.Hour))
                    fsbPagingView.Enabled = True
                Else
                    ' Days is the branch taken when neither minutes nor hours is checked.
                    ftsBeginBeforeLast = New TimeSpan(Convert.ToInt32(nUDDias.Value), 0, 0, 0, 0)
                    'OPÇÃO DIAS
                    fsbPagingView = New Nevron.Chart.NDateTimeAxisPagingView(fdtpFinal - ftsBeginBeforeLast, _
                                                                             New NDateTimeSpan(CType(Convert.ToInt32(Fix(Me.nUDDias.Value)), Long), NDateTimeUnit.Day))
                    fsbPagingView.Enabled = True
                End If

                ' apply the paging view to the date-time axis
                m_Chart.Axis(StandardAxis.PrimaryX).PagingView = fsbPagingView

                ' add scroll/zoom interactivity to the chart
                If Not chartControl.Controller.Tools.OfType(Of NAxisScrollTool)().Any() Then chartControl.Controller.Tools.Add(New NAxisScrollTool)

                'Update das datatimepicker
                Dim fdtpBegin As DateTime = fsbPagingView.Begin
                ' The start pickers move to the end minus the chosen span, replacing any start the
                ' user had typed.
                dtpDataInicial.Value = fsbPagingView.Begin
                dtpTimeInicial.Value = fsbPagingView.Begin

                Dim ts As TimeSpan = New TimeSpan(fsbPagingView.Length.Ticks)

                dtpDataFinal.Value = fsbPagingView.Begin + ts
                dtpTimeFinal.Value = fsbPagingView.Begin + ts

                MaskedTextBox1.Text = String.Format("{0:00}:{1:00}:{2:00}", Math.Floor((dtpTimeFinal.Value - dtpTimeInicial.Value).TotalHours), _
                                                 (dtpTimeFinal.Value - dtpTimeInicial.Value).Minutes, (dtpTimeFinal.Value - dtpTimeInicial.Value).Seconds)

                lblTimeInicial.Text = Format(dtpTimeInicial.Value, "HH:mm:ss")
                lblTimeFinal.Text = Format(dtpTimeFinal.Value, "HH:mm:ss")

                ' Redraws the chart with the new view.
                chartControl.Refresh()
            End If
        Catch ex As Exception
            ' Any exception ends in a generic message; steps that were already applied stay in
            ' effect.
            MsgBox("Internal error!", MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' Applies user edits in the start and end pickers to the chart. It starts the paging view at
    ''' the start date/time and takes its length from the largest unit of the span, then updates the
    ''' duration box, the labels and the unit options.
    ''' </summary>
    Private Sub SubUpdateScalaTempoXFromDateTimePicker()
        Try
            Dim ftsResultadoSecundario As TimeSpan
            Dim fdtpFinal, fdtpInicial As DateTime
            Dim ftsDiferenca As TimeSpan

            ' Retorna se a flag estiver ativa
            If fblnControlChart = True Then
                ' While fblnControlChart is True, picker values are not applied to the chart.
                Exit Sub
            End If

            'Não faz nada se os eventos não tiverem origem do final de leituras ou do timer
            If fblnCameFromScroll = True Then
                ' Set throughout ScrollBar_ValueChanged, so picker values written there by
                ' UpdatePreviewChart are ignored here.
                Exit Sub
            End If

            fdtpFinal = New DateTime(dtpDataFinal.Value.Year, dtpDataFinal.Value.Month, dtpDataFinal.Value.Day, dtpTimeFinal.Value.Hour, _
                                     dtpTimeFinal.Value.Minute, dtpTimeFinal.Value.Second)

            fdtpInicial = New DateTime(dtpDataInicial.Value.Year, dtpDataInicial.Value.Month, dtpDataInicial.Value.Day, dtpTimeInicial.Value.Hour, _
                                       dtpTimeInicial.Value.Minute, dtpTimeInicial.Value.Second)

            ftsDiferenca = fdtpFinal - fdtpInicial


            ' Any negative span, even one second, is rejected with a message, and the pickers keep
            ' the user's values.
            If ftsDiferenca.TotalDays < 0 Then
                'Retorna para a data/hora anteriores
                MsgBox("Data/hora final deve ser superior a data/hora inicial.", MsgBoxStyle.OkOnly Or MsgBoxStyle.Exclamation)

                Exit Sub
            ElseIf ftsDiferenca.TotalSeconds = 0 Then
                'Nada foi alterado nas Date/Time Pickers
                Exit Sub
            Else
                'As date/time pickers foram alteradas e todas as validações foram atendidas
                'Deve alterar a escala de tempo
                Dim fsbPagingView As Nevron.Chart.NDateTimeAxisPagingView

                ' Only the largest non-zero component sets the length and the rest is dropped. For
                ' example, 1 day 6 h gives a 1-day view, 2 h 45 min a 2-hour view and 40 s a
                ' 40-second view.
                If ftsDiferenca.Days > 0 Then
                    fsbPagingView = New Nevron.Chart.NDateTimeAxisPagingView(fdtpInicial, _
                                                                             New NDateTimeSpan(CType(Fix(ftsDiferenca.Days), Long), NDateTimeUnit.Day))
                    fsbPagingView.Enabled = True
                ElseIf ftsDiferenca.Hours > 0 Then
                    fsbPagingView = New Nevron.Chart.NDateTimeAxisPagingView(fdtpInicial, _
                                                                             New NDateTimeSpan(CType(Fix(ftsDiferenca.Hours), Long), NDateTimeUnit.Hour))
                    fsbPagingView.Enabled = True
                ElseIf ftsDiferenca.Minutes > 0 Then
                    fsbPagingView = New Nevron.Chart.NDateTimeAxisPagingView(fdtpInicial, _
                                                                             New NDateTimeSpan(CType(Fix(ftsDiferenca.Minutes), Long), NDateTimeUnit.Minute))
                    fsbPagingView.Enabled = True
                Else
                    fsbPagingView = New Nevron.Chart.NDateTimeAxisPagingView(fdtpInicial, _
                                                                             New NDateTimeSpan(CType(Fix(ftsDiferenca.Seconds), Long), NDateTimeUnit.Second))
                    fsbPagingView.Enabled = True
                End If


                ' apply the paging view to the date-time axis
                chartControl.Charts(0).Axis(StandardAxis.PrimaryX).PagingView = fsbPagingView


                ' add scroll/zoom interactivity to the chart
                If Not chartControl.Controller.Tools.OfType(Of NAxisScrollTool)().Any() Then chartControl.Controller.Tools.Add(New NAxisScrollTool)

                'Definir As Time Pickers
                MaskedTextBox1.Text = String.Format("{0:00}:{1:00}:{2:00}", Math.Floor((fdtpFinal - fdtpInicial).TotalHours), _
                                                 (fdtpFinal - fdtpInicial).Minutes, (fdtpFinal - fdtpInicial).Seconds)

                ' The duration box shows the full span, so for 1 day 6 h it reads 30:00:00 while
                ' the view is one day long.
                lblTimeInicial.Text = Format(dtpTimeInicial.Value, "HH:mm:ss")
                lblTimeFinal.Text = Format(dtpTimeFinal.Value, "HH:mm:ss")
                'Mostrar a diferenca nas optionButtons

                ftsResultadoSecundario = fdtpFinal - fdtpInicial

                ' The largest non-zero unit of the span is selected, days included.
                If Math.Abs(ftsResultadoSecundario.Days) > 0 Then
                    optDias.Checked = True
                    ' Same cap as in UpdatePreviewChart; a span shorter than one minute changes no
                    ' option.
                    nUDDias.Value = Math.Min(ftsResultadoSecundario.Days, nUDDias.Maximum)
                ElseIf Math.Abs(ftsResultadoSecundario.Hours) > 0 Then
                    optHoras.Checked = True
                    nUDHoras.Value = ftsResultadoSecundario.Hours
                ElseIf Math.Abs(ftsResultadoSecundario.Minutes) > 0 Then
                    optMinutos.Checked = True
                    nUDMinutos.Value = ftsResultadoSecundario.Minutes
                End If


                chartControl.Refresh()
            End If
        Catch ex As Exception

            ' Any exception ends in a generic message; changes made before it stay applied.
            MsgBox("Internal error!", MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical)
        End Try
    End Sub


#End Region

#Region "Methods"

    ''' <summary>
    ''' Docks all seventeen channel and temperature axes in the FrontBottom zone, each with its own
    ''' anchor instance, then refreshes so the new layout is drawn. Every axis field must already
    ''' hold an axis before this runs.
    ''' </summary>
    Private Sub UpdateAxisAnchors()

        m_AxBrown_C1.Anchor = New NDockAxisAnchor(AxisDockZone.FrontBottom, True)
        m_AxDarkBlue_C2.Anchor = New NDockAxisAnchor(AxisDockZone.FrontBottom, True)
        m_AxDarkCyan_C3.Anchor = New NDockAxisAnchor(AxisDockZone.FrontBottom, True)
        m_AxDarkGoldenrod_C4.Anchor = New NDockAxisAnchor(AxisDockZone.FrontBottom, True)
        m_AxDarkGray_C5.Anchor = New NDockAxisAnchor(AxisDockZone.FrontBottom, True)
        m_AxDarkGreen_C6.Anchor = New NDockAxisAnchor(AxisDockZone.FrontBottom, True)
        m_AxDarkKhaki_C7.Anchor = New NDockAxisAnchor(AxisDockZone.FrontBottom, True)
        m_AxDarkMagenta_C8.Anchor = New NDockAxisAnchor(AxisDockZone.FrontBottom, True)
        m_AxDarkOrange_C9.Anchor = New NDockAxisAnchor(AxisDockZone.FrontBottom, True)
        m_AxDarkRed_C10.Anchor = New NDockAxisAnchor(AxisDockZone.FrontBottom, True)
        m_AxDarkSalmon_C11.Anchor = New NDockAxisAnchor(AxisDockZone.FrontBottom, True)
        m_AxDarkSeaGreen_C12.Anchor = New NDockAxisAnchor(AxisDockZone.FrontBottom, True)
        m_AxDarkTurquoise_C13.Anchor = New NDockAxisAnchor(AxisDockZone.FrontBottom, True)
        m_AxDarkViolet_C14.Anchor = New NDockAxisAnchor(AxisDockZone.FrontBottom, True)
        m_AxDeepPink_C15.Anchor = New NDockAxisAnchor(AxisDockZone.FrontBottom, True)
        m_AxLightBlue_C16.Anchor = New NDockAxisAnchor(AxisDockZone.FrontBottom, True)
        m_AxMagenta_TEMP.Anchor = New NDockAxisAnchor(AxisDockZone.FrontBottom, True)

        chartControl.Refresh()

    End Sub

#End Region

End Class
