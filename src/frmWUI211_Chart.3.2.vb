Imports DAO
Imports Nevron
Imports Nevron.Chart
Imports Nevron.Chart.WinForm
Imports Nevron.GraphicsCore
Imports Nevron.Presentation
Imports System.Math

Partial Public Class frmWUI211_Chart
    Inherits System.Windows.Forms.Form

    '================================
    'ARRAY CONTENDO CONTROLES NECESSÁRIOS PARA RESOLVER O PROBLEMAS DE ALTERAR O VALOR DO relógio e coorenar com exibição da tabela

    '====================================
    Private Sub ScrollBar_Reset(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Resetting the scroll bar does the same work as the reset button.
        Call ResetAxesButton_Click(ResetAxesButton, New EventArgs())
    End Sub
    Private Sub ScrollBar_ValueChanged(ByVal sender As Object, ByVal e As EventArgs)
        ' Must stay True until the cursor text boxes are filled below. It is cleared at the end of
        ' this handler, also when an error ends it.
        fblnCameFromScroll = True
        Try

        ShowSeriesChart()

        UpdatePreviewChart()
        'ID do Equipamento
        Dim intID As Integer = 0
        Dim strNomeEqui As String = ""
        Call Sub_GetIDandNomeEqui(intID, strNomeEqui)

        'Alterado para o ajuste para 10 canais de medição
        Dim iTotalCanais As Integer = 0

        ' ID 5 has 16 channels. Every other ID is read as 10.
        If intID <> 5 Then
            iTotalCanais = 10
        Else
            iTotalCanais = 16
        End If

        ' The history lookup runs only when the fourth tool entry is selected.
        If InteractivityToolComboBox.SelectedIndex = 3 Then
            Dim fDtTime_Text As DateTime = DateTime.FromOADate(axis.ScrollBar.Value)
            Dim db As Database
            Dim rs As Recordset = Nothing
            Dim qd As QueryDef
            ' The history database is opened on each scroll event and closed after the lookup.
            db = UpgradeSupport.DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)
            Try
            ' The table name is concatenated because a query parameter can't name a table. The row
            ' values go through parameters.
            Dim rsSQL As Object = "PARAMETERS pSequencia Long, pDateTimeText Text ( 255 ); " &
                 "SELECT * FROM [" & strNomeEqui & "_Grafico] " &
                 "WHERE Sequencia = pSequencia AND date_Time_Text = pDateTimeText;"
            qd = db.CreateQueryDef("", CStr(rsSQL))
            ' The sequence number selects which recording the row belongs to.
            qd.Parameters("pSequencia").Value = gstructDadosTrend.sintHistoricoSequencia
            ' The row must match date_Time_Text exactly, so stored text has to be in the same
            ' format that DateTime.ToString gives under the current culture.
            qd.Parameters("pDateTimeText").Value = fDtTime_Text.ToString
            rs = qd.OpenRecordset(RecordsetTypeEnum.dbOpenDynaset)

            ' When no row has this exact timestamp, the text boxes keep their previous values.
            If rs.EOF = False Then
                ' Runs one slot past the last channel. That extra slot (11 for 10-channel units,
                ' 17 otherwise) holds TempAmbiente, so both arrays need entries 1 to iTotalCanais
                ' + 1.
                For i As Short = 1 To iTotalCanais + 1
                    If Not i = iTotalCanais + 1 Then
                        If fArrayOfCheckBox(i).Checked Then
                            ' CInt rounds half to even, so 22.5 shows 22 and 23.5 shows 24.
                            fArrayOfTextBox(i).Text = CInt(rs.Fields("Canal_" & i).Value)
                        Else
                            fArrayOfTextBox(i).Text = String.Empty
                        End If
                    Else    'canal 17
                        If chkTempAmb.Checked Then
                            fArrayOfTextBox(i).Text = CInt(rs.Fields("TempAmbiente").Value)
                        Else
                            fArrayOfTextBox(i).Text = String.Empty
                        End If
                    End If
                Next
            End If
            Finally
                If rs IsNot Nothing Then rs.Close()
                db.Close()
            End Try
        End If

        ' Update the XAxisTextBox and YAxisTextBox which hold X and Y values related
        ' to the HorizontalAxisCursor and VerticalAxisCursor respectively as the
        ' scroll bar is moved.
        XAxisTextBox.Text = DateTime.FromOADate(m_HorizontalAxisCursor.Value)
        ' Rounded to 3 decimals for display.
        YAxisTextBox.Text = Round(m_VerticalAxisCursor.Value, 3).ToString

        Finally
            fblnCameFromScroll = False
        End Try
    End Sub
    Private Sub UpdatePreviewChart()

        ' Make sure the X-axis has a date/time paging view before setting the values.
        Try
            ' IIf gives Nothing when the view is not a date/time paging view. The next line then
            ' throws and the empty Catch leaves the pickers unchanged.
            Dim dTpaging As NDateTimeAxisPagingView = IIf(TypeOf chartControl.Charts(0).Axis(StandardAxis.PrimaryX).PagingView Is NDateTimeAxisPagingView, chartControl.Charts(0).Axis(StandardAxis.PrimaryX).PagingView, Nothing)
            Dim begin As DateTime = dTpaging.Begin
            dtpDataInicial.Value = dTpaging.Begin
            dtpTimeInicial.Value = dTpaging.Begin
            ' The end of the window is Begin plus the paging Length.
            Dim ts As New TimeSpan(dTpaging.Length.Ticks)
            dtpDataFinal.Value = dTpaging.Begin + ts
            dtpTimeFinal.Value = dTpaging.Begin + ts
            ' Whole days count as hours. A 26-hour window shows 26:00:00.
            MaskedTextBox1.Text = Format(Fix((dtpTimeFinal.Value - dtpTimeInicial.Value).TotalHours), "00") & ":" & Format((dtpTimeFinal.Value - dtpTimeInicial.Value).Minutes, "00") & ":" & Format((dtpTimeFinal.Value - dtpTimeInicial.Value).Seconds, "00")
            ' "HH" is the 24-hour clock, so 14:05:00 shows as 14:05:00.
            lblTimeInicial.Text = Format(dtpTimeInicial.Value, "HH:mm:ss")
            lblTimeFinal.Text = Format(dtpTimeFinal.Value, "HH:mm:ss")

            Dim tp As TimeSpan = dtpTimeFinal.Value - dtpTimeInicial.Value

            ' Selects the largest non-zero unit. When all are zero the radio buttons and spinners
            ' stay as they were.
            If (Abs(tp.Days) > 0) Then
                optDias.Checked = True
                nUDDias.Value = Math.Min(tp.Days, nUDDias.Maximum)
            ElseIf (Abs(tp.Hours) > 0) Then
                optHoras.Checked = True
                nUDHoras.Value = tp.Hours
            ElseIf (Abs(tp.Minutes) > 0) Then
                optMinutos.Checked = True
                nUDMinutos.Value = tp.Minutes
            End If
        Catch ex As Exception

        End Try

    End Sub
    Private Sub SubUpdateScalaTempoX()
        'usado para atualizar a escala do gráfico quando se acerta na aba configuração.
        '=== Ajustando Time Frame da Tela ==============================
        Try
            ' Joins the date from the date picker with the time from the time picker.
            Dim dtEscolhidoFinal As New DateTime(dtpDataFinal.Value.Year, dtpDataFinal.Value.Month, dtpDataFinal.Value.Day, _
                                                  dtpTimeFinal.Value.Hour, dtpTimeFinal.Value.Minute, dtpTimeFinal.Value.Second)
            Dim dtEscolhidoInicio As New DateTime(dtpDataInicial.Value.Year, dtpDataInicial.Value.Month, dtpDataInicial.Value.Day, _
                                       dtpTimeInicial.Value.Hour, dtpTimeInicial.Value.Minute, dtpTimeInicial.Value.Second)

            Dim tsIntervalo As TimeSpan = dtEscolhidoFinal - dtEscolhidoInicio

            ' A zero or negative window returns without a message and leaves the current paging
            ' view in place.
            If tsIntervalo.TotalSeconds <= 0 Or m_Chart Is Nothing Then

                Exit Sub    'O usuario escolheu um TimeInterval com valor menor que 0(zero).
            End If

            ' Set the paging view on the DateTimeAxis
            Dim dTpaging As NDateTimeAxisPagingView
            Dim tspan As TimeSpan

            If optMinutos.Checked Then
                tspan = New TimeSpan(0, nUDMinutos.Value, 0)
                ' The window ends at the chosen end and reaches back by the spinner value. With
                ' end 10:00 and 30 minutes the window is 09:30 to 10:00. The chosen start only
                ' matters for the check above.
                dTpaging = New NDateTimeAxisPagingView(dtEscolhidoFinal - tspan, New NDateTimeSpan(CInt(Fix(nUDMinutos.Value)), NDateTimeUnit.Minute))

                ' Ensure the paging view is enabled
                dTpaging.Enabled = True

            ElseIf optHoras.Checked Then
                tspan = New TimeSpan(nUDHoras.Value, 0, 0)

                dTpaging = New NDateTimeAxisPagingView(dtEscolhidoFinal - tspan, New NDateTimeSpan(CInt(Fix(nUDHoras.Value)), NDateTimeUnit.Hour))

                ' Ensure the paging view is enabled
                dTpaging.Enabled = True

            Else ' Para o Tipo de Tempo Dia(s)
                ' Five-argument form: days, hours, minutes, seconds, milliseconds.
                tspan = New TimeSpan(nUDDias.Value, 0, 0, 0, 0)
                dTpaging = New NDateTimeAxisPagingView(dtEscolhidoFinal - tspan, New NDateTimeSpan(CInt(Fix(nUDDias.Value)), NDateTimeUnit.Day))

                ' Ensure the paging view is enabled
                dTpaging.Enabled = True

            End If

            m_Chart.Axis(StandardAxis.PrimaryX).PagingView = dTpaging

            If Not chartControl.Controller.Tools.OfType(Of NAxisScrollTool)().Any() Then chartControl.Controller.Tools.Add(New NAxisScrollTool)

            'setando o time interval
            Dim begin As DateTime = dTpaging.Begin
            ' The pickers are rewritten from the paging view, so they show the window the chart
            ' really uses, not the values that were typed.
            dtpDataInicial.Value = dTpaging.Begin
            dtpTimeInicial.Value = dTpaging.Begin
            Dim ts As New TimeSpan(dTpaging.Length.Ticks)
            dtpDataFinal.Value = dTpaging.Begin + ts
            dtpTimeFinal.Value = dTpaging.Begin + ts
            MaskedTextBox1.Text = Format(Fix((dtpTimeFinal.Value - dtpTimeInicial.Value).TotalHours), "00") & ":" & Format((dtpTimeFinal.Value - dtpTimeInicial.Value).Minutes, "00") & ":" & Format((dtpTimeFinal.Value - dtpTimeInicial.Value).Seconds, "00")
            lblTimeInicial.Text = Format(dtpTimeInicial.Value, "HH:mm:ss")
            lblTimeFinal.Text = Format(dtpTimeFinal.Value, "HH:mm:ss")

            chartControl.Refresh()
        Catch ex As Exception
            MsgBox("Internal error!", vbCritical)
        End Try
    End Sub
    Private Sub SubUpdateScalaTempoXFromDateTimePicker()
        'percebi que era muita preocupacao com esse tempo quando
        'vc estar escolhendo em DateTimePicker MSCOMTimeFrame
        'quando usado para atualizar a escala do grafico quando
        'se escolhe uma nova data pela tela de DateTimePicker.

        'quando nao estamos no frmConfig, mas em frmChart, usamos essa funçao
        'para atualizar a escala devido às mudanças pelo dateTimePicker
        Try
            ' Returns while ScrollBar_ValueChanged is running (fblnCameFromScroll), so the picker
            ' values that UpdatePreviewChart writes during a scroll do not rebuild the paging view
            ' here.
            If fblnControlChart Or fblnCameFromScroll Then Exit Sub

            '=== Ajustando Time Frame da Tela ==============================
            Dim dtEscolhidoFinal As New DateTime(dtpDataFinal.Value.Year, dtpDataFinal.Value.Month, dtpDataFinal.Value.Day, _
                                                      dtpTimeFinal.Value.Hour, dtpTimeFinal.Value.Minute, dtpTimeFinal.Value.Second)
            Dim dtEscolhidoInicio As New DateTime(dtpDataInicial.Value.Year, dtpDataInicial.Value.Month, dtpDataInicial.Value.Day, _
                                       dtpTimeInicial.Value.Hour, dtpTimeInicial.Value.Minute, dtpTimeInicial.Value.Second)

            Dim tsIntervalo As TimeSpan = dtEscolhidoFinal - dtEscolhidoInicio

            ' A negative window warns the user. A zero window returns without a message.
            If tsIntervalo.TotalDays < 0 Then
                MsgBox("Data/hora final deve ser superior a data/hora inicial.", MsgBoxStyle.Exclamation)
                Exit Sub
            ElseIf tsIntervalo.TotalSeconds = 0 Then
                Exit Sub
            End If

            'SE N TIVER MINUTOS, TIVER SÓ HORAS AJUSTA EXIBIÇÃO P/ HORAS ***
            'SE N TIVER MINUTOS E HORAS, TIVER SÓ DIAS AJUSTAR EXIBIÇÃO      
            Dim dTpaging As NDateTimeAxisPagingView

            ' Anchored at the start, not the end. Only the largest non-zero unit is kept, so 2
            ' days 5 hours gives a 2-day window from the start.
            If tsIntervalo.Days > 0 Then
                dTpaging = New NDateTimeAxisPagingView(dtEscolhidoInicio, New NDateTimeSpan(Fix(tsIntervalo.Days), NDateTimeUnit.Day))
                dTpaging.Enabled = True
            ElseIf tsIntervalo.Hours > 0 Then
                dTpaging = New NDateTimeAxisPagingView(dtEscolhidoInicio, New NDateTimeSpan(Fix(tsIntervalo.Hours), NDateTimeUnit.Hour))
                dTpaging.Enabled = True
            ElseIf tsIntervalo.Minutes > 0 Then
                dTpaging = New NDateTimeAxisPagingView(dtEscolhidoInicio, New NDateTimeSpan(Fix(tsIntervalo.Minutes), NDateTimeUnit.Minute))
                dTpaging.Enabled = True
            Else
                dTpaging = New NDateTimeAxisPagingView(dtEscolhidoInicio, New NDateTimeSpan(Fix(tsIntervalo.Seconds), NDateTimeUnit.Second))
                dTpaging.Enabled = True
            End If

            chartControl.Charts(0).Axis(StandardAxis.PrimaryX).PagingView = dTpaging

            If Not chartControl.Controller.Tools.OfType(Of NAxisScrollTool)().Any() Then chartControl.Controller.Tools.Add(New NAxisScrollTool)

            MaskedTextBox1.Text = Format(Fix((dtEscolhidoFinal - dtEscolhidoInicio).TotalHours), "00") & ":" & Format((dtEscolhidoFinal - dtEscolhidoInicio).Minutes, "00") & ":" & Format((dtEscolhidoFinal - dtEscolhidoInicio).Seconds, "00")
            lblTimeInicial.Text = Format(dtpTimeInicial.Value, "HH:mm:ss")
            lblTimeFinal.Text = Format(dtpTimeFinal.Value, "HH:mm:ss")

            Dim tp As TimeSpan = dtEscolhidoFinal - dtEscolhidoInicio

            If (Abs(tp.Days) > 0) Then
                optDias.Checked = True
                nUDDias.Value = Math.Min(tp.Days, nUDDias.Maximum)
            ElseIf (Abs(tp.Hours) > 0) Then
                optHoras.Checked = True
                nUDHoras.Value = tp.Hours
            ElseIf (Abs(tp.Minutes) > 0) Then
                optMinutos.Checked = True
                nUDMinutos.Value = tp.Minutes
            End If

            chartControl.Refresh()
        Catch ex As Exception
            MsgBox("Internal error!", vbCritical)
        End Try
    End Sub
    Private Sub UpdateAxisAnchors()
        ' ===WUI211
        Dim intID As Integer = 0
        Dim strNomeEqui As String = ""
        Call Sub_GetIDandNomeEqui(intID, strNomeEqui)

        ' Every axis docks in the same front-left zone. Channels 1 to 10 and the ambient axis are
        ' always docked.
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

        ' Axes 11 to 16 are docked only for ID 5.
        If intID = 5 Then
            m_AxDarkSalmon_C11.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)
            m_AxDarkSeaGreen_C12.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)
            m_AxDarkTurquoise_C13.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)
            m_AxDarkViolet_C14.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)
            m_AxDeepPink_C15.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)
            m_AxLightBlue_C16.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)
        End If

        m_AxMagenta_TEMP.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)

        Me.chartControl.Refresh()
    End Sub
End Class
