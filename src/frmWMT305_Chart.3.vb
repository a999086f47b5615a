' Sets the time window of a Nevron trend chart and keeps the window controls in step with it. The
' window comes from the minute, hour or day count, from the date and time pickers, or from a
' loaded DataTable, and becomes a paging view on the primary X axis. The resulting bounds are then
' written back into the pickers, the two time labels and a hh:mm:ss box. The file also rebuilds
' the legend and series visibility for six channels, docks six value axes, and appends an all-zero
' row to a DAO history table when a trend stops. UpdateAxis raises fblnControlChart while it
' writes the pickers, and the picker-driven method returns at once while that flag is set. Errors
' are caught and shown in a message box or debug output, not raised.
Imports Nevron
Imports Nevron.Chart
Imports Nevron.Chart.WinForm
Imports Nevron.GraphicsCore
Imports System.Runtime.InteropServices
Imports System.ComponentModel

Partial Public Class frmWMT305_Chart
    Inherits System.Windows.Forms.Form

    ' axes

    'Nevron

    Private Sub SubUpdateScalaTempoX()
        ' Window length comes from the checked unit option and its count, with the window ending
        ' at the pickers' end instant; the pickers are then rewritten to match. Example: hours
        ' checked, nUDHoras 2, end 10:00 gives a window from 08:00 to 10:00, pickers set to those,
        ' and the box shows 02:00:00.
        Try
            Dim dataFim As Date
            ' The date comes from the date picker and the clock from the time picker, so each pair
            ' is read only for its own part and fractional seconds are dropped.
            dataFim = New DateTime(dtpDataFinal.Value.Year, dtpDataFinal.Value.Month, dtpDataFinal.Value.Day, dtpTimeFinal.Value.Hour, dtpTimeFinal.Value.Minute, dtpTimeFinal.Value.Second)

            Dim dataInicio As Date
            dataInicio = New DateTime(dtpDataInicial.Value.Year, dtpDataInicial.Value.Month, dtpDataInicial.Value.Day, dtpTimeInicial.Value.Hour, dtpTimeInicial.Value.Minute, dtpTimeInicial.Value.Second)

            Dim dif As TimeSpan = (dataFim - dataInicio)
            Dim tempo As TimeSpan
            ' A zero or reversed range, or a chart not built yet (the designer's optMinutos while
            ' the pickers' clock crosses a second), leaves the chart unchanged.
            If dif.TotalSeconds <= 0 Or m_Chart Is Nothing Then Exit Sub

            Dim pagingView As NDateTimeAxisPagingView

            If optMinutos.Checked Then
                tempo = New TimeSpan(0, Convert.ToInt32(Me.nUDMinutos.Value), 0)
                ' The window begins one count of the unit before the end; Fix truncates the count
                ' before it becomes the span.
                pagingView = New NDateTimeAxisPagingView(dataFim - tempo, New NDateTimeSpan(Convert.ToInt32(Fix(Me.nUDMinutos.Value)), NDateTimeUnit.Minute))
                pagingView.Enabled = True
            ElseIf optHoras.Checked Then
                tempo = New TimeSpan(Convert.ToInt32(Me.nUDHoras.Value), 0, 0)
                pagingView = New NDateTimeAxisPagingView(dataFim - tempo, New NDateTimeSpan(Convert.ToInt32(Fix(Me.nUDHoras.Value)), NDateTimeUnit.Hour))
                pagingView.Enabled = True
            Else
                tempo = New TimeSpan(Convert.ToInt32(Me.nUDDias.Value), 0, 0, 0, 0)
                pagingView = New NDateTimeAxisPagingView(dataFim - tempo, New NDateTimeSpan(Convert.ToInt32(Fix(Me.nUDDias.Value)), NDateTimeUnit.Day))
                pagingView.Enabled = True
            End If
            ' update axis paging view
            m_Chart.Axis(Nevron.Chart.StandardAxis.PrimaryX).PagingView = pagingView
            m_Chart.Axis(Nevron.Chart.StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = True
            ' The scroll tool is added only when none is present, so repeated calls leave a single
            ' tool.
            If Not chartControl.Controller.Tools.OfType(Of NAxisScrollTool)().Any() Then chartControl.Controller.Tools.Add(New NAxisScrollTool())

            ' Each pair of pickers receives the same full instant, because the pickers are read
            ' back only for their own part at the top of this method.
            dtpDataInicial.Value = pagingView.Begin
            dtpTimeInicial.Value = pagingView.Begin

            Dim tempo2 As TimeSpan
            tempo2 = New TimeSpan(pagingView.Length.Ticks)
            dtpDataFinal.Value = pagingView.Begin + tempo2
            dtpTimeFinal.Value = pagingView.Begin + tempo2
            ' Whole days count as hours, so a window of 1 day 2 hours shows 26:00:00.
            MaskedTextBox1.Text = Format(Fix((dtpTimeFinal.Value - dtpTimeInicial.Value).TotalHours), "00") & ":" & Format((dtpTimeFinal.Value - dtpTimeInicial.Value).Minutes, "00") & ":" & Format((dtpTimeFinal.Value - dtpTimeInicial.Value).Seconds, "00")
            ' "HH" is the 24-hour clock, so 14:05:00 shows as 14:05:00.
            lblTimeInicial.Text = Format(dtpTimeInicial.Value, "HH:mm:ss")
            lblTimeFinal.Text = Format(dtpTimeFinal.Value, "HH:mm:ss")

            chartControl.Refresh()
        Catch ex As Exception
            ' Any failure ends up here, and steps already done, such as the new paging view, stay
            ' in place.
            MsgBox("Internal error!", MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub SubUpdateScalaTempoXFromDateTimePicker()
        ' Works in the opposite direction from SubUpdateScalaTempoX: it takes the window from the
        ' pickers and chooses the unit from the window's size.
        Try
            ' While UpdateAxis is writing the pickers, or while fblnCameFromScroll is set, the
            ' pickers are not read back into the chart.
            If fblnControlChart Or fblnCameFromScroll Then Exit Sub

            Dim dataFim As Date
            dataFim = New DateTime(dtpDataFinal.Value.Year, dtpDataFinal.Value.Month, dtpDataFinal.Value.Day, dtpTimeFinal.Value.Hour, dtpTimeFinal.Value.Minute, dtpTimeFinal.Value.Second)

            Dim dataInicio As Date
            dataInicio = New DateTime(dtpDataInicial.Value.Year, dtpDataInicial.Value.Month, dtpDataInicial.Value.Day, dtpTimeInicial.Value.Hour, dtpTimeInicial.Value.Minute, dtpTimeInicial.Value.Second)
            Dim dif As TimeSpan = (dataFim - dataInicio)
            Dim tempo As TimeSpan
            If dif.TotalDays < 0 Then
                ' The message text is looked up by 601 offset by gintLanguage. A zero range
                ' returns without a message.
                MsgBox(Mod_General.GetStrings(601 + gintLanguage), MsgBoxStyle.Exclamation)
                Exit Sub
            ElseIf dif.TotalSeconds = 0 Then
                Exit Sub
            End If

            Dim pagingView As NDateTimeAxisPagingView

            ' Only the largest nonzero component sets the window, and the smaller parts are
            ' dropped. Example: 1 day 6 hours gives a 1-day window from the start; 45 minutes 30
            ' seconds gives 45 minutes.
            If dif.Days > 0 Then
                pagingView = New NDateTimeAxisPagingView(dataInicio, New NDateTimeSpan(Convert.ToInt32(Fix(dif.Days)), NDateTimeUnit.Day))

                pagingView.Enabled = True
            ElseIf dif.Hours > 0 Then
                pagingView = New NDateTimeAxisPagingView(dataInicio, New NDateTimeSpan(Convert.ToInt32(Fix(dif.Hours)), NDateTimeUnit.Hour))
                pagingView.Enabled = True
            ElseIf dif.Minutes > 0 Then
                pagingView = New NDateTimeAxisPagingView(dataInicio, New NDateTimeSpan(Convert.ToInt32(Fix(dif.Minutes)), NDateTimeUnit.Minute))
                pagingView.Enabled = True
            Else
                pagingView = New NDateTimeAxisPagingView(dataInicio, New NDateTimeSpan(Convert.ToInt32(Fix(dif.Seconds)), NDateTimeUnit.Second))
                pagingView.Enabled = True
            End If

            ' The paging view goes to the control's first chart directly, not through m_Chart.
            Me.chartControl.Charts(0).Axis(StandardAxis.PrimaryX).PagingView = pagingView
            Me.chartControl.Charts(0).Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = True
            If Not chartControl.Controller.Tools.OfType(Of NAxisScrollTool)().Any() Then chartControl.Controller.Tools.Add(New NAxisScrollTool())

            ' The box shows the full range rather than the shortened window: 1 day 6 hours shows
            ' 30:00:00 while the window covers 1 day.
            MaskedTextBox1.Text = Format(Fix((dataFim - dataInicio).TotalHours), "00") & ":" & Format((dataFim - dataInicio).Minutes, "00") & ":" & Format((dataFim - dataInicio).Seconds, "00")
            lblTimeInicial.Text = Format(dtpTimeInicial.Value, "HH:mm:ss")
            lblTimeFinal.Text = Format(dtpTimeFinal.Value, "HH:mm:ss")
            ' This is the full range between the two instants, dates included, and it is
            ' positive here because zero and reversed ranges exit above.
            Dim difTempo As TimeSpan = dif

            ' The chosen unit and its count are copied into the option buttons and counts. A
            ' seconds-only range leaves them unchanged. A count above a NumericUpDown's Maximum
            ' makes its Value setter throw, which the Catch reports.
            If Math.Abs(difTempo.Days) > 0 Then
                Me.optDias.Checked = True
                Me.nUDDias.Value = difTempo.Days
            ElseIf Math.Abs(difTempo.Hours) > 0 Then
                Me.optHoras.Checked = True
                Me.nUDHoras.Value = difTempo.Hours
            ElseIf Math.Abs(difTempo.Minutes) > 0 Then
                optMinutos.Checked = True
                Me.nUDMinutos.Value = difTempo.Minutes
            End If


            chartControl.Refresh()
        Catch ex As Exception
            MsgBox("Internal error!", MsgBoxStyle.Critical)
        End Try

    End Sub

    Public Function FunblnUpdateWithZeroWhenStopEnd() As Boolean
        ' Appends one row with all six channel values at zero, marking a stop on the trend. It
        ' returns True only after the row is committed; otherwise it returns False.
        On Error GoTo err_handler
        Dim myDS As DAO.Database
        Dim myrs As DAO.Recordset
        Dim asql As String
        Dim aSequencia As Integer
        Dim aIndex As Integer
        Dim intIDEqui As Integer
        Dim strNomeEqui As String
        Dim aIndexTotal As Integer

        aSequencia = 0
        aIndex = 0
        aSequencia = 0

        ' Fills the equipment ID and name by reference; the name selects the table.
        Sub_GetIDandNomeEqui(intIDEqui, strNomeEqui)

        aIndexTotal = 0

        myDS = DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)
        ' The table name is the equipment name plus "_grafico", with any "]" doubled so the name
        ' stays inside its brackets.
        asql = "SELECT * FROM [" & Replace(strNomeEqui, "]", "]]") & "_grafico] ORDER BY IndexTotal ASC;"
        myrs = myDS.OpenRecordset(asql, DAO.RecordsetTypeEnum.dbOpenDynaset)
        ' The row with the highest IndexTotal supplies the counters, and the new row continues
        ' from them. An empty table starts all three at 1.
        If myrs.EOF = False Then
            myrs.MoveLast()
            aIndexTotal = myrs.Fields("IndexTotal").Value
            aIndex = myrs.Fields("Index").Value
            aSequencia = (myrs.Fields("Sequencia").Value)
            aIndex = aIndex + 1
            aIndexTotal = aIndexTotal + 1
        Else
            aIndexTotal = 1
            aIndex = 1
            aSequencia = 1
        End If

        ' Index wraps from 32768 back to 1 and Sequencia moves up by one. Example: last Index
        ' 32767 with Sequencia 3 gives a row with Index 1 and Sequencia 4, while IndexTotal keeps
        ' counting.
        If aIndex = 32768 Then
            aSequencia = aSequencia + 1
            aIndex = 1
        End If

        'Atualiza o grafico como esta parado
        myrs.AddNew()
        myrs.Fields("Sequencia").Value = aSequencia
        myrs.Fields("Index").Value = aIndex
        myrs.Fields("Varredura").Value = 1
        myrs.Fields("Tipo_Grafico").Value = 1
        myrs.Fields("IndexTotal").Value = aIndexTotal
        myrs.Fields("DEFA").Value = 0
        myrs.Fields("ATEN").Value = 0
        myrs.Fields("BRIX").Value = 0
        myrs.Fields("TAMO").Value = 0
        myrs.Fields("TINT").Value = 0
        myrs.Fields("VOUT").Value = 0

        ' The start and finish flags are cleared once the stop row has been filled in.
        fblnIsStartingTrendWMT305 = False
        fblnIsFinishingTrendWMT305 = False


        Dim adDateTime As DateTime = DateTime.Now
        ' The same instant is stored as a date, as text in the current culture's format, as an OLE
        ' Automation double, and as separate components.
        myrs.Fields("Date_Time").Value = adDateTime
        myrs.Fields("date_Time_Text").Value = adDateTime.ToString

        ' The OLE value is taken from the date read back from the field, not from adDateTime.
        Dim aVal As Date = myrs.Fields("Date_Time").Value, dblVAlOleAuto As Double
        dblVAlOleAuto = aVal.ToOADate
        myrs.Fields("ToOADate").Value = dblVAlOleAuto


        myrs.Fields("Ano").Value = adDateTime.Year()
        myrs.Fields("Mes").Value = adDateTime.Month()
        myrs.Fields("Dia").Value = adDateTime.Day()
        myrs.Fields("Hora").Value = adDateTime.Hour()
        myrs.Fields("Minuto").Value = adDateTime.Minute()
        myrs.Fields("Segundo").Value = adDateTime.Second()

        myrs.Fields("Tipo_Equip").Value = intIDEqui

        ' Commits the new row before both objects are closed.
        myrs.Update(1, False)
        myrs.Close()
        myDS.Close()
        FunblnUpdateWithZeroWhenStopEnd = True
        Exit Function
err_handler:
        ' GoTo -1 clears the active error so that Resume Next takes effect. The closes then run
        ' with any further error ignored, and the function returns False.
        Debug.Print(Err.Description)
        On Error GoTo -1
        On Error Resume Next
        If myrs IsNot Nothing Then myrs.Close()
        If myDS IsNot Nothing Then myDS.Close()
    End Function

    Private Sub UpdateAxisAnchors()
        Try

            ' All six axes use the same front-left dock zone.
            m_RedAxis.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)

            m_GreenAxis.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)

            m_BlueAxis.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)

            m_VioletAxis.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)

            m_TurquoiseAxis.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)

            m_OrangeAxis.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)

            chartControl.Refresh()
        Catch ex As Exception
            MsgBox("Error internal!", MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub ShowSeriesChart()
        Try
            ' The legend is cleared and built by hand in manual mode, so it lists only the checked
            ' channels, in the fixed order of the blocks below.
            Dim legend As NLegend = chartControl.Legends(0)
            legend.Visible = True
            legend.Data.Items.Clear()


            legend.Mode = LegendMode.Manual

            ' Each channel follows the same pattern. If checked, it gets a 3-pixel line legend
            ' item and its series is shown. If unchecked, its series is hidden and its readout box
            ' is blanked. Legend colors are set here and are not read from the series.
            If Me.chkCanalBRIX.Checked Then
                Dim itemBX As NLegendItemCellData = New NLegendItemCellData
                itemBX.Text = "BRIX"
                itemBX.MarkShape = LegendMarkShape.Line
                itemBX.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
                itemBX.MarkLineStyle.Color = Color.DarkRed
                legend.Data.Items.Add(itemBX)
                NlineBRIX.Visible = True
            Else
                NlineBRIX.Visible = False
                txtBRIX.Text = ""
            End If

            If Me.chkCanalDEFA.Checked Then
                Dim itemDF As NLegendItemCellData = New NLegendItemCellData
                itemDF.Text = "Defasagem"
                itemDF.MarkShape = LegendMarkShape.Line
                itemDF.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
                itemDF.MarkLineStyle.Color = Color.Green
                legend.Data.Items.Add(itemDF)
                NlineDefasagem.Visible = True
            Else
                NlineDefasagem.Visible = False
                txtCanalDEFA.Text = ""
            End If

            If Me.chkCanalATEN.Checked Then
                Dim itemAT As NLegendItemCellData = New NLegendItemCellData
                itemAT.Text = "Atenuação"
                itemAT.MarkShape = LegendMarkShape.Line
                itemAT.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
                itemAT.MarkLineStyle.Color = Color.Orange
                legend.Data.Items.Add(itemAT)
                NlineAtenuacao.Visible = True
            Else
                NlineAtenuacao.Visible = False
                txtCanalATEN.Text = ""
            End If

            If Me.chkTempAmostra.Checked Then
                Dim itemTAMO As NLegendItemCellData = New NLegendItemCellData
                itemTAMO.Text = "Temp Amostra"
                itemTAMO.MarkShape = LegendMarkShape.Line
                itemTAMO.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
                itemTAMO.MarkLineStyle.Color = Color.Blue
                legend.Data.Items.Add(itemTAMO)
                NlineTempAmostra.Visible = True
            Else
                NlineTempAmostra.Visible = False
                txtTempAmostra.Text = ""
            End If

            If Me.chkMTempInterna.Checked Then
                Dim itemTINT As NLegendItemCellData = New NLegendItemCellData
                itemTINT.Text = "Temp Interna"
                itemTINT.MarkShape = LegendMarkShape.Line
                itemTINT.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
                itemTINT.MarkLineStyle.Color = Color.Violet
                legend.Data.Items.Add(itemTINT)
                NlineTempInterna.Visible = True
            Else
                NlineTempInterna.Visible = False
                txtTempInterna.Text = ""
            End If


            If Me.chkSaidaAnalog.Checked Then
                Dim itemSAL As NLegendItemCellData = New NLegendItemCellData
                itemSAL.Text = "S Analog"
                itemSAL.MarkShape = LegendMarkShape.Line
                itemSAL.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
                itemSAL.MarkLineStyle.Color = Color.Turquoise
                legend.Data.Items.Add(itemSAL)
                NlineSaidaAnalog.Visible = True
            Else
                NlineSaidaAnalog.Visible = False
                txtSaidaAnalog.Text = ""
            End If

            chartControl.Refresh()
        Catch ex As Exception
            MsgBox("Error internal!", MsgBoxStyle.Critical)
        End Try
    End Sub



    Private Sub UpdateAxis(Optional ByRef pDT_Inicial As DataTable = Nothing)

        ' Without a chart there is nothing to set.
        If m_Chart Is Nothing Then
            Return
        End If

        Try
            ' The window ends at the time in the last row and runs back one count of the checked
            ' unit. Example: rows from 08:00 to 12:00 with hours checked and nUDHoras 1 give a
            ' window from 11:00 to 12:00.
            Dim dataStart As Date = pDT_Inicial.Rows(pDT_Inicial.Rows.Count - 1)("Date_Time")

            Dim dataEnd As Date = pDT_Inicial.Rows(0)("Date_Time")
            Dim difBaseTime As New TimeSpan(dataStart.Ticks - dataEnd.Ticks)
            Dim tempo As TimeSpan
            Dim pagingView As NDateTimeAxisPagingView
            If optMinutos.Checked Then
                tempo = New TimeSpan(0, Convert.ToInt32(Me.nUDMinutos.Value), 0)
                pagingView = New NDateTimeAxisPagingView(dataStart - tempo, New NDateTimeSpan(Convert.ToInt32(Fix(Me.nUDMinutos.Value)), NDateTimeUnit.Minute))
            ElseIf optHoras.Checked Then
                tempo = New TimeSpan(Convert.ToInt32(Me.nUDHoras.Value), 0, 0)
                pagingView = New NDateTimeAxisPagingView(dataStart - tempo, New NDateTimeSpan(Convert.ToInt32(Fix(Me.nUDHoras.Value)), NDateTimeUnit.Hour))
            Else
                tempo = New TimeSpan(Convert.ToInt32(Me.nUDDias.Value), 0, 0, 0)
                pagingView = New NDateTimeAxisPagingView(dataStart - tempo, New NDateTimeSpan(Convert.ToInt32(Fix(Me.nUDDias.Value)), NDateTimeUnit.Day))
            End If
            pagingView.Enabled = True
            m_Chart.Axis(Nevron.Chart.StandardAxis.PrimaryX).PagingView = pagingView
            m_Chart.Axis(Nevron.Chart.StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = True
            If Not chartControl.Controller.Tools.OfType(Of NAxisScrollTool)().Any() Then chartControl.Controller.Tools.Add(New NAxisScrollTool())
            ' While this flag is set, the picker-driven method returns at once, so writing the
            ' pickers below does not rebuild the window.
            fblnControlChart = True
            lblTimeInicial.Text = Format(dataStart - tempo, "HH:mm:ss")
            ' The pickers get the first and last row times, while the labels get the window's
            ' bounds. In the example, the pickers show 08:00 and 12:00 and the labels show
            ' 11:00:00 and 12:00:00.
            dtpTimeInicial.Value = pDT_Inicial.Rows(0)("Date_Time")
            dtpDataInicial.Value = pDT_Inicial.Rows(0)("Date_Time")
            Dim dataFim As Date = dataStart - tempo
            lblTimeFinal.Text = Format(dataStart, "HH:mm:ss")
            dtpTimeFinal.Value = pDT_Inicial.Rows(pDT_Inicial.Rows.Count - 1)("Date_Time")
            dtpDataFinal.Value = pDT_Inicial.Rows(pDT_Inicial.Rows.Count - 1)("Date_Time")
            ' dataStart - dataFim equals tempo, so the box shows the span, whole days counted as
            ' hours: 90 minutes shows 01:30:00, and 2 days 48:00:00.
            MaskedTextBox1.Text = Format(Fix((dataStart - dataFim).TotalHours), "00") & ":" & Format((dataStart - dataFim).Minutes, "00") & ":" & Format((dataStart - dataFim).Seconds, "00")

            fblnControlChart = False
            chartControl.Refresh()
        Catch ex As IndexOutOfRangeException
            Debug.Print(ex.Message)
        Catch ex As Exception
            Debug.Print(ex.Message)
        End Try
    End Sub

End Class
