' Logs WTC211 readings to a history database, charts them and keeps the chart's X-axis time window
' in step with the form's pickers and duration controls. FunblnUpdateChartWTC211 appends one row
' per reading, shows current values in the text boxes of checked channels and then redraws the
' chart or only refreshes it. It also hands at most one pending window request to frmMain's
' tmrFormShow. UpdateAxis derives the window from a data table and writes the pickers back while
' fblnControlChart is True, which makes SubUpdateScalaTempoXFromDateTimePicker return at once.
' ShowSeriesChart rebuilds the legend by hand and hides unchecked series.
Imports DAO
Imports DevExpress.XtraEditors.Controls
Imports Nevron
Imports Nevron.Chart
Imports Nevron.Chart.WinForm
Imports Nevron.UI.WinForm.Controls
Imports Nevron.GraphicsCore
Partial Public Class frmWTC211_Chart
    Inherits System.Windows.Forms.Form

#Region "Declarations"

    ' Chart

    ' Chart Series
    'Multifunction Meter

    'WTC211

#End Region

#Region "Trending"


#End Region


#Region "Subs/Functions"


#Region "Chart Funcions & Subs"

    ''' <summary>
    ''' Rebuilds the X-axis paging view from the four pickers: the date comes from the date picker
    ''' and the time of day from its paired time picker. A negative span warns and stops; an equal
    ''' start and end does nothing. Returns at once while UpdateAxis is writing the pickers
    ''' (fblnControlChart) or while fblnCameFromScroll is set.
    ''' </summary>
    Private Sub SubUpdateScalaTempoXFromDateTimePicker()
        Dim fData_AxisFinal As Date
        Dim fData_AxisInicial As Date
        Dim fTimeSpan_Data As TimeSpan
        Dim lAxisView As NDateTimeAxisPagingView

        Try
            If fblnControlChart = True Then
                Exit Sub
            End If
            If fblnCameFromScroll = True Then
                Exit Sub
            End If

            'Data Final
            fData_AxisFinal = New Date(dtpDataFinal.Value.Year, dtpDataFinal.Value.Month, dtpDataFinal.Value.Day, dtpTimeFinal.Value.Hour, dtpTimeFinal.Value.Minute, dtpTimeFinal.Value.Second)

            'Data Inicial
            fData_AxisInicial = New Date(dtpDataInicial.Value.Year, dtpDataInicial.Value.Month, dtpDataInicial.Value.Day, dtpTimeInicial.Value.Hour, dtpTimeInicial.Value.Minute, dtpTimeInicial.Value.Second)

            'TimeSpan
            fTimeSpan_Data = (fData_AxisFinal - fData_AxisInicial)
            ' Both ends are built to whole seconds, so the span is a whole number of seconds and a
            ' zero check on TotalSeconds is exact.
            If fTimeSpan_Data.TotalDays < 0 Then
                MsgBox("Data/hora final deve ser superior a data/hora inicial.", MsgBoxStyle.Exclamation)
                Exit Sub
            ElseIf fTimeSpan_Data.TotalSeconds = 0 Then
                Exit Sub
            End If

            ' The view length uses only the largest non-zero unit of the span, and smaller parts
            ' are dropped. Example: 08:00 to 10:45 on the same day gives Days 0 and Hours 2, so
            ' the page is 2 hours starting at 08:00.
            If fTimeSpan_Data.Days > 0 Then

                lAxisView = New NDateTimeAxisPagingView(fData_AxisInicial, New NDateTimeSpan(CLng(Fix(fTimeSpan_Data.Days)), NDateTimeUnit.Day))
                lAxisView.Enabled = True
            ElseIf fTimeSpan_Data.Hours > 0 Then
                lAxisView = New NDateTimeAxisPagingView(fData_AxisInicial, New NDateTimeSpan(CLng(Fix(fTimeSpan_Data.Hours)), NDateTimeUnit.Hour))
                lAxisView.Enabled = True
            ElseIf fTimeSpan_Data.Minutes > 0 Then
                lAxisView = New NDateTimeAxisPagingView(fData_AxisInicial, New NDateTimeSpan(CLng(Fix(fTimeSpan_Data.Minutes)), NDateTimeUnit.Minute))
                lAxisView.Enabled = True
            Else
                lAxisView = New NDateTimeAxisPagingView(fData_AxisInicial, New NDateTimeSpan(CLng(Fix(fTimeSpan_Data.Seconds)), NDateTimeUnit.Second))
                lAxisView.Enabled = True
            End If


            ' The view is set on the first chart in chartControl. UpdateAxis sets the same view
            ' through m_Chart.
            chartControl.Charts(0).Axis(StandardAxis.PrimaryX).PagingView = lAxisView
            chartControl.Charts(0).Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = True

            ' Adds the scroll tool only if none is present yet, so repeated calls never stack
            ' several scroll tools on the controller.
            If Not chartControl.Controller.Tools.OfType(Of NAxisScrollTool)().Any() Then chartControl.Controller.Tools.Add(New NAxisScrollTool)

            ' Whole days of the span count as hours: 1 day 2 h 3 min shows as 26:03:00.
            Me.MaskedTextBox1.Text = Format(Fix((fData_AxisFinal - fData_AxisInicial).TotalHours), "00") & ":" & Format((fData_AxisFinal - fData_AxisInicial).Minutes, "00") & ":" & Format((fData_AxisFinal - fData_AxisInicial).Seconds, "00")

            Me.lblTimeInicial.Text = Format(dtpTimeInicial.Value, "HH:mm:ss")

            Me.lblTimeFinal.Text = Format(dtpTimeFinal.Value, "HH:mm:ss")


            ' Sets the duration option to the same largest unit. Days are capped at
            ' nUDDias.Maximum. For a span under one minute no option or up-down control is
            ' changed.
            If Math.Abs(fTimeSpan_Data.Days) > 0 Then
                Me.optDias.Checked = True
                Me.nUDDias.Value = Math.Min(fTimeSpan_Data.Days, Me.nUDDias.Maximum)
            ElseIf Math.Abs(fTimeSpan_Data.Hours) > 0 Then
                Me.optHoras.Checked = True
                Me.nUDHoras.Value = fTimeSpan_Data.Hours
            ElseIf Math.Abs(fTimeSpan_Data.Minutes) > 0 Then
                Me.optMinutos.Checked = True
                Me.nUDMinutos.Value = fTimeSpan_Data.Minutes

            End If


            chartControl.Refresh()

        Catch ex As Exception
            ' On any exception the axis may be left partly updated and the labels unchanged.
            MsgBox("Internal error!", MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' Docks all six colored axes to the FrontLeft zone with the same settings, then redraws.
    ''' </summary>
    Private Sub UpdateAxisAnchors()
        Try

            m_RedAxis.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)
            m_GreenAxis.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)
            m_BlueAxis.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)

            m_Gray.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)
            m_Brown.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)
            m_Black.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)

            chartControl.Refresh()
        Catch ex As Exception
            MsgBox("Error internal!", MsgBoxStyle.Critical)
        End Try


    End Sub

    ''' <summary>
    ''' Rebuilds the legend each call. Manual mode plus Clear means the legend holds only the items
    ''' added below, in code order, so TAMB sits between Canal1 and Canal2. The mark colors are set
    ''' here, apart from the series themselves. Expects chartControl to have at least one legend.
    ''' </summary>
    Private Sub ShowSeriesChart()
        Try

            Dim lLegend As Nevron.Chart.NLegend

            'Return First Legend Object
            lLegend = chartControl.Legends(0)

            lLegend.Visible = True
            lLegend.Mode = Nevron.Chart.LegendMode.Manual
            lLegend.Data.Items.Clear()

            'Canal0
            If chkCanal0.Checked Then
                ' A checked channel shows its series and gets a 3-pixel line mark in its color. An
                ' unchecked one hides the series and blanks its value box.
                NlineCanal0.Visible = True

                Dim lLegendItemCell As New Nevron.Chart.NLegendItemCellData()

                lLegendItemCell.Text = "Canal0" ' For this point label
                lLegendItemCell.MarkShape = Nevron.Chart.LegendMarkShape.Line

                With lLegendItemCell

                    .MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel) ' Set the width of the mark line to 3 pixels
                    .MarkLineStyle.Color = Color.Red
                End With

                lLegend.Data.Items.Add(lLegendItemCell)
            Else
                NlineCanal0.Visible = False
                txtCanal0.Text = String.Empty
            End If

            'Canal1
            If chkCanal1.Checked Then
                Dim lLegendItemCell As New Nevron.Chart.NLegendItemCellData()

                lLegendItemCell.Text = "Canal1" ' For this point label
                lLegendItemCell.MarkShape = Nevron.Chart.LegendMarkShape.Line

                With lLegendItemCell

                    .MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel) ' Set the width of the mark line to 3 pixels
                    .MarkLineStyle.Color = Color.Green
                End With


                lLegend.Data.Items.Add(lLegendItemCell)
                NlineCanal1.Visible = True
            Else
                NlineCanal1.Visible = False
                txtCanal1.Text = String.Empty
            End If

            'Temp
            If chkTemp.Checked Then
                Dim lLegendItemCell As New Nevron.Chart.NLegendItemCellData()

                lLegendItemCell.Text = "TAMB" ' For this point label
                lLegendItemCell.MarkShape = Nevron.Chart.LegendMarkShape.Line
                With lLegendItemCell

                    .MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel) ' Set the width of the mark line to 3 pixels
                    .MarkLineStyle.Color = Color.Blue
                End With


                lLegend.Data.Items.Add(lLegendItemCell)
                NlineTemperatura.Visible = True
            Else
                NlineTemperatura.Visible = False
                txtTemp.Text = String.Empty
            End If

            'Canal2
            If chkCanal2.Checked Then
                Dim lLegendItemCell As New Nevron.Chart.NLegendItemCellData()

                lLegendItemCell.Text = "Canal2" ' For this point label
                lLegendItemCell.MarkShape = Nevron.Chart.LegendMarkShape.Line
                With lLegendItemCell

                    .MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel) ' Set the width of the mark line to 3 pixels
                    .MarkLineStyle.Color = Color.Gray
                End With

                lLegend.Data.Items.Add(lLegendItemCell)
                NlineCanal2.Visible = True
            Else
                NlineCanal2.Visible = False
                txtCanal2.Text = String.Empty
            End If

            'Canal3
            If ChkCanal3.Checked Then
                Dim lLegendItemCell As New Nevron.Chart.NLegendItemCellData()

                lLegendItemCell.Text = "Canal3" ' For this point label
                lLegendItemCell.MarkShape = Nevron.Chart.LegendMarkShape.Line
                With lLegendItemCell

                    .MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel) ' Set the width of the mark line to 3 pixels
                    .MarkLineStyle.Color = Color.Brown
                End With

                lLegend.Data.Items.Add(lLegendItemCell)
                NlineCanal3.Visible = True
            Else
                NlineCanal3.Visible = False
                txtCanal3.Text = String.Empty
            End If

            'Canal4
            If ChkCanal4.Checked Then
                Dim lLegendItemCell As New Nevron.Chart.NLegendItemCellData()

                lLegendItemCell.Text = "Canal4" ' For this point label
                lLegendItemCell.MarkShape = Nevron.Chart.LegendMarkShape.Line
                With lLegendItemCell

                    .MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel) ' Set the width of the mark line to 3 pixels
                    .MarkLineStyle.Color = Color.Black
                End With

                lLegend.Data.Items.Add(lLegendItemCell)
                NlineCanal4.Visible = True
            Else
                NlineCanal4.Visible = False
                txtCanal4.Text = String.Empty
            End If

            chartControl.Refresh()

        Catch ex As Exception
            MsgBox("Error internal!", MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' Sets the X-axis window to end at the last row's Date_Time and reach back by the selected
    ''' duration. The table must be ordered oldest to newest and have a Date_Time column.
    ''' </summary>
    Private Sub UpdateAxis(Optional ByRef pDT_Inicial As DataTable = Nothing)
        Dim lAxisView As NDateTimeAxisPagingView
        Dim FDate_FinalDoTrend As Date
        Dim FDate_InicialDoTrend As Date
        Dim fTimeSpan_Data As TimeSpan
        Dim FTimeSpan_PagingView As TimeSpan


        ' Nothing happens until m_Chart exists.
        If Not IsNothing(m_Chart) = True Then
            Try


                ' An empty table asks for row -1 and a missing table (Nothing) raises a null
                ' reference. Both are caught below without a message and leave the axis unchanged.
                FDate_FinalDoTrend = pDT_Inicial.Rows(pDT_Inicial.Rows.Count - 1).Item("Date_Time")
                FDate_InicialDoTrend = pDT_Inicial.Rows(0).Item("Date_Time")


                'TimeSpan
                fTimeSpan_Data = (FDate_FinalDoTrend - FDate_InicialDoTrend)


                ' Minutes or hours win if their option is checked; otherwise the days value is
                ' used. Example: last sample 14:00 with optHoras and nUDHoras = 3 gives a 3-hour
                ' view starting at 11:00.
                If optMinutos.Checked Then
                    FTimeSpan_PagingView = New TimeSpan(0, Me.nUDMinutos.Value, 0)
                    lAxisView = New NDateTimeAxisPagingView(FDate_FinalDoTrend - FTimeSpan_PagingView, New NDateTimeSpan(CType(Fix(Me.nUDMinutos.Value), Long), NDateTimeUnit.Minute))

                ElseIf optHoras.Checked Then
                    FTimeSpan_PagingView = New TimeSpan(Me.nUDHoras.Value, 0, 0)
                    lAxisView = New NDateTimeAxisPagingView(FDate_FinalDoTrend - FTimeSpan_PagingView, New NDateTimeSpan(CType(Fix(Me.nUDHoras.Value), Long), NDateTimeUnit.Hour))

                Else

                    FTimeSpan_PagingView = New TimeSpan(Me.nUDDias.Value, 0, 0, 0, 0)
                    lAxisView = New NDateTimeAxisPagingView(FDate_FinalDoTrend - FTimeSpan_PagingView, New NDateTimeSpan(CType(Fix(Me.nUDDias.Value), Long), NDateTimeUnit.Day))

                End If

                lAxisView.Enabled = True
                m_Chart.Axis(StandardAxis.PrimaryX).PagingView = lAxisView

                m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = True

                If Not chartControl.Controller.Tools.OfType(Of NAxisScrollTool)().Any() Then chartControl.Controller.Tools.Add(New NAxisScrollTool)

                ' Raised while the pickers are written so that
                ' SubUpdateScalaTempoXFromDateTimePicker exits instead of rebuilding the view from
                ' values still being set.
                fblnControlChart = True

                ' The start shown and put into both start pickers is the window start, not the
                ' first row of the table.
                Me.lblTimeInicial.Text = Format((FDate_FinalDoTrend - FTimeSpan_PagingView), "HH:mm:ss")
                Me.dtpTimeInicial.Value = FDate_FinalDoTrend - FTimeSpan_PagingView
                Me.dtpDataInicial.Value = FDate_FinalDoTrend - FTimeSpan_PagingView


                Dim fDataInicial As Date = FDate_FinalDoTrend - FTimeSpan_PagingView

                Me.lblTimeFinal.Text = Format(FDate_FinalDoTrend, "HH:mm:ss")
                Me.dtpTimeFinal.Value = FDate_FinalDoTrend
                Me.dtpDataFinal.Value = FDate_FinalDoTrend


                ' Days count as hours here too, so a 2-day window shows 48:00:00.
                Me.MaskedTextBox1.Text = Format(Fix((FDate_FinalDoTrend - fDataInicial).TotalHours), "00") & ":" & Format((FDate_FinalDoTrend - fDataInicial).Minutes, "00") & ":" & Format((FDate_FinalDoTrend - fDataInicial).Seconds, "00")


                ' Lowered only on the normal path. An exception after it was raised leaves it
                ' True, and SubUpdateScalaTempoXFromDateTimePicker then keeps returning early.
                fblnControlChart = False
                chartControl.Refresh()
            Catch ex As System.IndexOutOfRangeException

            Catch ex As Exception

            End Try
        End If

    End Sub

    ''' <summary>
    ''' Adds one row to the WTC211_grafico table of the history file and refreshes the view.
    ''' pblnErrorLeitura True stores zeros for all six channels. Returns True only when every step
    ''' succeeds; after an error it returns its default, False.
    ''' </summary>
    Public Function FunblnUpdateChartWTC211(ByVal pblnErrorLeitura As Boolean) As Boolean
        Dim lintNumeroSequenciaGrafico As Integer = 0
        Dim lngLastIndexGRAFICO As Integer = 0
        Dim lstrSQL As String = ""
        Dim lsngValor As Single = 0
        ' Any run-time error jumps to the end without a message, where the history file is
        ' closed. The row is then not saved, and neither the chart update nor the window request
        ' below runs for that reading.
        On Error GoTo LABEL_ERROR

        Dim lngLastIndexGRAFICOTotal As Integer = 0
        Dim fdats_HISTORICO As Database
        Dim ldats_HISTORICO As Recordset

        ' The history file path comes from shared trend state. The form's FormClosed handler
        ' clears it.
        fdats_HISTORICO = UpgradeSupport.DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)
        lstrSQL = "SELECT * FROM WTC211_grafico ORDER BY IndexTotal ASC;"
        ldats_HISTORICO = fdats_HISTORICO.OpenRecordset(lstrSQL, RecordsetTypeEnum.dbOpenDynaset)

        'WTC211 - Modbus
        With ldats_HISTORICO
            ' Counters come from the row with the highest IndexTotal. An empty table starts
            ' IndexTotal, Index and Sequencia at 1.
            If .EOF = False Then
                .MoveLast()
                'Criação de número de seqüencia
                lngLastIndexGRAFICOTotal = .Fields("IndexTotal").Value
                lngLastIndexGRAFICO = .Fields("Index").Value
                lintNumeroSequenciaGrafico = .Fields("Sequencia").Value
                lngLastIndexGRAFICO = lngLastIndexGRAFICO + 1
                lngLastIndexGRAFICOTotal = lngLastIndexGRAFICOTotal + 1
            Else
                lngLastIndexGRAFICOTotal = 1
                lngLastIndexGRAFICO = 1
                lintNumeroSequenciaGrafico = 1
            End If

            ' Index wraps inside each sequence while IndexTotal keeps counting. Example: last
            ' Index 32767 with Sequencia 2 gives a new row with Index 1 and Sequencia 3.
            If lngLastIndexGRAFICO = 32768 Then
                lintNumeroSequenciaGrafico = lintNumeroSequenciaGrafico + 1
                lngLastIndexGRAFICO = 1
            End If

            Call .AddNew()
            .Fields("Sequencia").Value = lintNumeroSequenciaGrafico
            .Fields("Index").Value = lngLastIndexGRAFICO
            .Fields("Varredura").Value = 1
            .Fields("Tipo_Grafico").Value = 1
            .Fields("IndexTotal").Value = lngLastIndexGRAFICOTotal

            ' On a read error only the stored values are zeroed. The text boxes keep whatever they
            ' showed before.
            If pblnErrorLeitura = True Then
                .Fields("EAI0").Value = 0
                .Fields("EAI1").Value = 0
                .Fields("EAI2").Value = 0
                .Fields("EAI3").Value = 0
                .Fields("EAI4").Value = 0
                .Fields("TAMB").Value = 0


            Else
                ' Each channel's value is read from the WTC211_Modbus table of Trab.mdb by its
                ' mnemonic and always stored. It is shown in the text box only when that channel's
                ' checkbox is checked, and the box is blanked otherwise.
                lstrSQL = "SELECT * FROM [WTC211_Modbus] WHERE Mnemonico = 'EAI0' ;"
                lsngValor = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", lstrSQL, "Mnemonico")
                .Fields("EAI0").Value = lsngValor

                If chkCanal0.Checked = True Then
                    txtCanal0.Text = lsngValor
                Else
                    txtCanal0.Text = String.Empty
                End If

                lstrSQL = "SELECT * FROM [WTC211_Modbus] WHERE Mnemonico = 'EAI1' ;"
                lsngValor = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", lstrSQL, "Mnemonico")
                .Fields("EAI1").Value = lsngValor

                If chkCanal1.Checked = True Then
                    txtCanal1.Text = lsngValor
                Else
                    txtCanal1.Text = String.Empty
                End If


                lstrSQL = "SELECT * FROM [WTC211_Modbus] WHERE Mnemonico = 'EAI2' ;"
                lsngValor = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", lstrSQL, "Mnemonico")
                .Fields("EAI2").Value = lsngValor

                If chkCanal2.Checked = True Then
                    txtCanal2.Text = lsngValor
                Else
                    txtCanal2.Text = String.Empty
                End If

                lstrSQL = "SELECT * FROM [WTC211_Modbus] WHERE Mnemonico = 'EAI3' ;"
                lsngValor = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", lstrSQL, "Mnemonico")
                .Fields("EAI3").Value = lsngValor

                If ChkCanal3.Checked = True Then
                    txtCanal3.Text = lsngValor
                Else
                    txtCanal3.Text = String.Empty
                End If
                lstrSQL = "SELECT * FROM [WTC211_Modbus] WHERE Mnemonico = 'EAI4' ;"
                lsngValor = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", lstrSQL, "Mnemonico")
                .Fields("EAI4").Value = lsngValor

                If ChkCanal4.Checked = True Then
                    txtCanal4.Text = lsngValor
                Else
                    txtCanal4.Text = String.Empty
                End If

                'Temperatura
                lstrSQL = "SELECT * FROM [WTC211_Modbus] WHERE Mnemonico = 'TAMB' ;"
                lsngValor = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", lstrSQL, "Mnemonico")
                .Fields("TAMB").Value = lsngValor

                If chkTemp.Checked = True Then
                    txtTemp.Text = lsngValor
                Else
                    txtTemp.Text = String.Empty
                End If

            End If
            ' Date_Time and its text copy each read the clock in a separate call.
            .Fields("Date_Time").Value = Date.Now
            .Fields("date_Time_Text").Value = Date.Now.ToString()

            Dim lintTIPO_EQUIP As Integer = 0
            Dim lstrNomeEquip As String = ""
            Call Sub_GetIDandNomeEqui(lintTIPO_EQUIP, lstrNomeEquip)

            ' Only the type number is stored; lstrNomeEquip is filled but not written to the row.
            .Fields("Tipo_Equip").Value = lintTIPO_EQUIP


            ' The row is saved here. An error before this point means no row for this reading.
            Call .Update(1, False)

            Call .Close()

        End With
        'Close the database
        Call fdats_HISTORICO.Close()

        '********* Atualiza Gráfico  ******** 
        If InteractivityToolComboBox.SelectedIndex = 3 Then
            ' With interactivity option 3 the new row is not plotted, only the scroll bar is
            ' shown. Any other choice hides the scroll bar and redraws the series for the current
            ' sequence number.
            m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = True
            chartControl.Refresh()
        Else
            m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = False
            Call SubUpdateWTC211Chart(lintNumeroSequenciaGrafico)
        End If


        ' Pending window requests are checked in a fixed order. Only the first one set is cleared
        ' and passed on through frmMain's timer interval; the rest stay set for later calls.
        If gblnShowFormGrafico = True Then
            gblnShowFormGrafico = False

            'Ativa Monitoração Gráfico WUI/WUC/WLP
            With frmMain
                .tmrFormShow.Interval = 1
                .tmrFormShow.Enabled = True
            End With
        ElseIf gblnShowFormMonitoracao = True Then
            gblnShowFormMonitoracao = False

            'Ativa Monitoração
            With frmMain
                .tmrFormShow.Interval = 2
                .tmrFormShow.Enabled = True
            End With

        ElseIf gblnShowfrmConfigWUI211 = True Then
            gblnShowfrmConfigWUI211 = False

            'Configuração WUI
            With frmMain
                .tmrFormShow.Interval = 3
                .tmrFormShow.Enabled = True
            End With
        ElseIf gblnShowfrmTestComm = True Then
            gblnShowfrmTestComm = False

            'Teste de comunicação
            With frmMain
                .tmrFormShow.Interval = 4
                .tmrFormShow.Enabled = True
            End With
        ElseIf gblnShowfrmMonitoraAlarme = True Then
            gblnShowfrmMonitoraAlarme = False

            'Monitora Alarme
            With frmMain
                .tmrFormShow.Interval = 5
                .tmrFormShow.Enabled = True
            End With
        ElseIf gblnShowfrmWMP511 = True Then
            gblnShowfrmWMP511 = False

            'WMP511
            With frmMain
                .tmrFormShow.Interval = 6
                .tmrFormShow.Enabled = True
            End With
        ElseIf gblnShowfrmConfigWUC711 = True Then
            gblnShowfrmConfigWUC711 = False

            'Configuração WUC
            With frmMain
                .tmrFormShow.Interval = 7
                .tmrFormShow.Enabled = True
            End With
        ElseIf gblnShowfrmWUC711_Dwl_Up = True Then
            gblnShowfrmWUC711_Dwl_Up = False

            'WUC711 Download/Upload
            With frmMain
                .tmrFormShow.Interval = 8
                .tmrFormShow.Enabled = True
            End With

        ElseIf gblnShowfrmMonitoraAlarmeWTC211 = True Then
            gblnShowfrmMonitoraAlarmeWTC211 = False

            'Monitora Alarme
            With frmMain
                .tmrFormShow.Interval = 10
                .tmrFormShow.Enabled = True
            End With
        ElseIf gblnShowfrmConfigWTC211 = True Then
            gblnShowfrmConfigWTC211 = False

            'Configuração WTC211
            With frmMain
                .tmrFormShow.Interval = 11
                .tmrFormShow.Enabled = True
            End With
        ElseIf gblnShowfrmConfigWUC401 = True Then
            gblnShowfrmConfigWUC401 = False

            'Configuração WUC401
            With frmMain
                .tmrFormShow.Interval = 12
                .tmrFormShow.Enabled = True
            End With

        ElseIf gblnShowfrmConfigI200 = True Then
            gblnShowfrmConfigI200 = False

            'Configuração I200
            With frmMain
                .tmrFormShow.Interval = 17
                .tmrFormShow.Enabled = True
            End With

        End If

        FunblnUpdateChartWTC211 = True
        Exit Function
LABEL_ERROR:
        ' Resume clears the error state before cleanup.
        Resume LABEL_CLEANUP
LABEL_CLEANUP:
        ' Errors are ignored from here on so that closing already-closed objects cannot raise
        ' again.
        On Error Resume Next
        ' On the error path the recordset and database may still be open, so both are closed here.
        If Not ldats_HISTORICO Is Nothing Then ldats_HISTORICO.Close()
        If Not fdats_HISTORICO Is Nothing Then fdats_HISTORICO.Close()

    End Function
#End Region


#End Region


#Region "Form Events"


    ''' <summary>
    ''' Restores frmMain's chart menu and toolbar entries and clears the shared history path. If
    ''' frmHistorico is open, it is closed too.
    ''' </summary>
    Private Sub frmWTC211_Chart_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        With frmMain
            .sub_AjustaMenuToolBar(.mnuGrafico, Nothing, True, False, ._tbToolBar_Grafico, Nothing, True, False)

        End With


        gstructDadosTrend.strPathFileHistoricoTrend = String.Empty

        If MGE_CheckIsFormOpened("frmHistorico") = True Then
            frmHistorico.Close()
        End If

    End Sub

#End Region

End Class
