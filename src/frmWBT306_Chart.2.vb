' Keeps a Nevron chart's X-axis paging window in step with date and time pickers, a duration
' readout and the days/hours/minutes controls, and reads and writes rows of a DAO history table
' whose name is built from the equipment name. Scrolling the axis rebuilds the legend and copies
' the new window back into the pickers. When the interactivity combo is at index 3, it also looks
' up the stored row at the scroll position to fill the channel value boxes. Picker edits flow the
' other way through SubUpdateScalaTempoXFromDateTimePicker, which fblnCameFromScroll blocks while
' scroll handling writes the pickers. SubUpdateScalaTempoX builds a window that ends at the picker
' end time, using the chosen unit and count. FunblnUpdateWithZeroWhenStopEnd appends a zero-valued
' row stamped with the current time to the same table.
Imports Nevron
Imports Nevron.Chart
Imports Nevron.Chart.WinForm
Imports System.Security.Permissions
Imports System.IO.Path
Imports Nevron.GraphicsCore
Imports System.Math
Imports Nevron.Data.Filter
Imports System.Windows.Forms.DataVisualization.Charting
Imports DAO
Partial Public Class frmWBT306_Chart
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Runs after the axis scroll value moves, in a fixed order: rebuild the legend, copy the
    ''' window into the pickers, optionally look up the stored row, then refresh the cursor text
    ''' boxes.
    ''' </summary>
    Private Sub ScrollBar_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Dim intIDEquip As Integer = 0
            Dim strIDNome As String = ""

            ' strIDNome supplies the prefix of the table name "<name>_grafico" queried below;
            ' intIDEquip is not used in this handler.
            Call Sub_GetIDandNomeEqui(intIDEquip, strIDNome)

            ' While this flag is True, SubUpdateScalaTempoXFromDateTimePicker exits at once, so
            ' the picker values written by UpdatePreviewChart do not rebuild the paging view. It is
            ' cleared at the end and, after an exception, in the Catch.
            fblnCameFromScroll = True
            ' ShowSeriesChart blanks the value box of every unchecked channel, so the lookup below
            ' only has to fill the checked ones.
            Call ShowSeriesChart()
            ' The picker values written here would normally trigger a rebuild of the paging view;
            ' the flag set just above makes SubUpdateScalaTempoXFromDateTimePicker return at once
            ' instead.
            Call UpdatePreviewChart()

            ' Only at combo index 3 does a scroll open the history database; at any other index,
            ' just the pickers and cursor boxes change.
            If InteractivityToolComboBox.SelectedIndex = 3 Then
                Dim dateAux As Date
                Dim dbAPP As DAO.Database
                Dim rec As DAO.Recordset = Nothing
                Dim strSQL As Object

                ' The scroll bar value is an OLE Automation date, counted in days from 30 Dec
                ' 1899, so a value of 0.5 becomes 30 Dec 1899 12:00:00.
                dateAux = Date.FromOADate(axis.ScrollBar.Value)


                ' The database is opened on every scroll event and closed in the Finally block,
                ' even when the query throws.
                dbAPP = DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)
                Try

                ' The row must match the current Sequencia and the scroll time to the whole second
                ' through the separate Ano..Segundo columns. Any fraction of a second in the
                ' scroll value is ignored, and a position between stored samples finds no row.
                strSQL = "SELECT * FROM " & strIDNome & "_grafico" & " WHERE Sequencia = " & gstructDadosTrend.sintHistoricoSequencia & " AND Ano = " & dateAux.Year & " AND MES = " & dateAux.Month & " AND DIA = " & dateAux.Day & " AND HORA = " & dateAux.Hour & " And Minuto = " & dateAux.Minute & " And Segundo = " & dateAux.Second & ";"

                rec = dbAPP.OpenRecordset(strSQL, 2)

                ' When no row matches, the value boxes keep whatever ShowSeriesChart left in them,
                ' and txtAxisX is not updated.
                If rec.EOF = False Then

                    ' Each checked channel copies its column into its text box: CXSV, CRSV, CXSL,
                    ' CRSL, CM, CCOR and TEMPI in turn. Each unchecked channel gets an empty box.
                    If chkCanalXS.Checked = True Then
                        txtCanalXS.Text = rec.Fields("CXSV").Value
                    Else
                        txtCanalXS.Text = String.Empty
                    End If

                    If chkCanalRS.Checked = True Then
                        txtCanalRS.Text = rec.Fields("CRSV").Value
                    Else
                        txtCanalRS.Text = String.Empty
                    End If

                    If chkCanalXSLin.Checked = True Then
                        txtXSLin.Text = rec.Fields("CXSL").Value
                    Else
                        txtXSLin.Text = String.Empty
                    End If

                    If chkRSLin.Checked = True Then
                        txtRSLin.Text = rec.Fields("CRSL").Value
                    Else
                        txtRSLin.Text = String.Empty
                    End If

                    If chkMeta.Checked = True Then
                        txtMeta.Text = rec.Fields("CM").Value
                    Else
                        txtMeta.Text = String.Empty
                    End If

                    If chkCanalCorrente.Checked = True Then
                        txtCanalCorrente.Text = rec.Fields("CCOR").Value
                    Else
                        txtCanalCorrente.Text = String.Empty
                    End If

                    If chkTAMB.Checked = True Then
                        txtTAMB.Text = rec.Fields("TEMPI").Value
                    Else
                        txtTAMB.Text = String.Empty
                    End If

                    txtAxisX.Text = dateAux.ToString
                End If
                Finally
                    ' rec is still Nothing if OpenRecordset threw, so it is only closed when a
                    ' recordset was opened.
                    If rec IsNot Nothing Then rec.Close()
                    dbAPP.Close()
                End Try

            End If

            ' The cursor boxes are refreshed whatever the combo index. The horizontal cursor value
            ' is an OLE Automation date like the scroll value, and the vertical one is rounded to
            ' three places, so 12.34567 shows as "12.346".
            XAxisTextBox.Text = Date.FromOADate(m_HorizontalAxisCursor.Value)
            YAxisTextBox.Text = Math.Round(m_VerticalAxisCursor.Value, 3).ToString()
            fblnCameFromScroll = False

        Catch ex As Exception
            ' Any exception is swallowed with no message. Resetting the flag is the only thing
            ' that matters here, so later picker edits are not left blocked.
            Dim ss As String = CStr(0)
            fblnCameFromScroll = False
        End Try
    End Sub

    ''' <summary>
    ''' Reads the paging view of the first chart's primary X axis and mirrors it into the start and
    ''' end pickers, the duration text, the time labels and the unit controls. The empty Catch
    ''' leaves every control unchanged on failure.
    ''' </summary>
    Private Sub UpdatePreviewChart()
        Try
            ' IIf evaluates both arguments and yields Nothing when the paging view is some other
            ' type; the next line then throws, and the empty Catch ends the method.
            Dim dateTimeRange As NDateTimeAxisPagingView = CType(IIf(TypeOf chartControl.Charts(0).Axis(StandardAxis.PrimaryX).PagingView Is NDateTimeAxisPagingView, chartControl.Charts(0).Axis(StandardAxis.PrimaryX).PagingView, Nothing), NDateTimeAxisPagingView)
            Dim dataInicial As Date = dateTimeRange.Begin
            dtpDataInicial.Value = dateTimeRange.Begin
            dtpTimeInicial.Value = dateTimeRange.Begin

            ' The end shown in the pickers is Begin plus Length converted through ticks, so for a
            ' two-hour view starting at 10:00 both end pickers read 12:00.
            Dim periodo As System.TimeSpan = New System.TimeSpan(dateTimeRange.Length.Ticks)

            dtpDataFinal.Value = dateTimeRange.Begin + periodo
            dtpTimeFinal.Value = dateTimeRange.Begin + periodo

            ' Whole days of the span count as hours, so a span of 1 day 2 hours reads 26:00:00.
            MaskedTextBox1.Text = Format(Fix((dtpTimeFinal.Value - dtpTimeInicial.Value).TotalHours), "00") & ":" & Format((dtpTimeFinal.Value - dtpTimeInicial.Value).Minutes, "00") & ":" & Format((dtpTimeFinal.Value - dtpTimeInicial.Value).Seconds, "00")
            lblTimeInicial.Text = Format(dtpTimeInicial.Value, "HH:mm:ss")
            lblTimeFinal.Text = Format(dtpTimeFinal.Value, "HH:mm:ss")

            ' For a span under one minute, none of the branches below runs, and the unit option
            ' and counters keep their previous values.
            Dim periodoTime As System.TimeSpan = dtpTimeFinal.Value - dtpTimeInicial.Value

            ' The first nonzero of days, hours, then minutes selects the unit. For example,
            ' 01:30:00 selects hours with the value 1.
            If Math.Abs(periodoTime.Days) > 0 Then
                optDias.Checked = True
                nUDDias.Value = periodoTime.Days
            ElseIf Math.Abs(periodoTime.Hours) > 0 Then
                optHoras.Checked = True
                nUDHoras.Value = periodoTime.Hours
            ElseIf Math.Abs(periodoTime.Minutes) > 0 Then
                optMinutos.Checked = True
                nUDMinutos.Value = periodoTime.Minutes
            End If
        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' Builds a paging window of the chosen count of minutes, hours or days that ends at the end
    ''' date and time from the pickers. It assigns the window to m_Chart, then rewrites the pickers
    ''' and readouts from it.
    ''' </summary>
    Private Sub SubUpdateScalaTempoX()
        Try
            Dim periodo As System.TimeSpan
            ' Each moment takes its date from a date picker and its time of day from the matching
            ' time picker, to whole seconds.
            Dim dataFinalHistorico As New Date(dtpDataFinal.Value.Year, dtpDataFinal.Value.Month, dtpDataFinal.Value.Day, dtpTimeFinal.Value.Hour, dtpTimeFinal.Value.Minute, dtpTimeFinal.Value.Second)
            Dim dataInicialHistorico As New Date(dtpDataInicial.Value.Year, dtpDataInicial.Value.Month, dtpDataInicial.Value.Day, dtpTimeInicial.Value.Hour, dtpTimeInicial.Value.Minute, dtpTimeInicial.Value.Second)
            Dim timeSpanHistorico As System.TimeSpan = dataFinalHistorico - dataInicialHistorico
            Dim dateRangePager As NDateTimeAxisPagingView

            ' When the span is zero or negative, or there is no chart, the method returns without
            ' touching the axis or the controls.
            If timeSpanHistorico.TotalSeconds <= 0 Or m_Chart Is Nothing Then
                Exit Sub
            End If

            ' The window ends at the picker end time and reaches back by the count. With hours
            ' chosen, a count of 6 and an end of 14:00, the window starts at 08:00 and lasts 6
            ' hours.
            If optMinutos.Checked = True Then
                periodo = New TimeSpan(0, CInt(nUDMinutos.Value), 0)
                dateRangePager = New NDateTimeAxisPagingView(dataFinalHistorico - periodo, New NDateTimeSpan(CType(CInt(Fix(nUDMinutos.Value)), Long), NDateTimeUnit.Minute))
                dateRangePager.Enabled = True
            ElseIf optHoras.Checked = True Then
                periodo = New TimeSpan(CInt(nUDHoras.Value), 0, 0)
                dateRangePager = New NDateTimeAxisPagingView(dataFinalHistorico - periodo, New NDateTimeSpan(CType(CInt(Fix(nUDHoras.Value)), Long), NDateTimeUnit.Hour))
                dateRangePager.Enabled = True
            Else
                periodo = New TimeSpan(CInt(nUDDias.Value), 0, 0, 0, 0)
                dateRangePager = New NDateTimeAxisPagingView(dataFinalHistorico - periodo, New NDateTimeSpan(CType(CInt(Fix(nUDDias.Value)), Long), NDateTimeUnit.Day))
                dateRangePager.Enabled = True
            End If

            m_Chart.Axis(StandardAxis.PrimaryX).PagingView = dateRangePager

            m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = True

            ' Enable interactivity
            If Not chartControl.Controller.Tools.OfType(Of NAxisScrollTool)().Any() Then chartControl.Controller.Tools.Add(New NAxisScrollTool())


            ' The pickers are rewritten from the pager, so the start shown becomes end minus the
            ' chosen period and replaces whatever start the user had entered.
            Dim dataInicial As Date = dateRangePager.Begin
            dtpDataInicial.Value = dateRangePager.Begin
            dtpTimeInicial.Value = dateRangePager.Begin

            Dim MyPeriodo As System.TimeSpan = New System.TimeSpan(dateRangePager.Length.Ticks)

            dtpDataFinal.Value = dateRangePager.Begin + MyPeriodo
            dtpTimeFinal.Value = dateRangePager.Begin + MyPeriodo

            ' The duration readout uses the same format as UpdatePreviewChart, counting whole days
            ' as hours.
            MaskedTextBox1.Text = Format(Fix((dtpTimeFinal.Value - dtpTimeInicial.Value).TotalHours), "00") & ":" & Format((dtpTimeFinal.Value - dtpTimeInicial.Value).Minutes, "00") & ":" & Format((dtpTimeFinal.Value - dtpTimeInicial.Value).Seconds, "00")
            lblTimeInicial.Text = Format(dtpTimeInicial.Value, "HH:mm:ss")
            lblTimeFinal.Text = Format(dtpTimeFinal.Value, "HH:mm:ss")

            chartControl.Refresh()

        Catch ex As Exception
            ' Any failure, including a counter value that TimeSpan or the pager rejects, shows
            ' only this generic message.
            MsgBox("Internal error!", MsgBoxStyle.Critical)
        End Try

    End Sub

    ''' <summary>
    ''' Rebuilds the paging window from the start and end pickers, then updates the duration
    ''' readout, labels and unit controls. It does nothing while either fblnControlChart or
    ''' fblnCameFromScroll is set.
    ''' </summary>
    Private Sub SubUpdateScalaTempoXFromDateTimePicker()
        Try
            If fblnControlChart = True Or fblnCameFromScroll = True Then
                Exit Sub
            End If

            Dim dataFinalHistorico As New Date(dtpDataFinal.Value.Year, dtpDataFinal.Value.Month, dtpDataFinal.Value.Day, dtpTimeFinal.Value.Hour, dtpTimeFinal.Value.Minute, dtpTimeFinal.Value.Second)
            Dim dataInicialHistorico As New Date(dtpDataInicial.Value.Year, dtpDataInicial.Value.Month, dtpDataInicial.Value.Day, dtpTimeInicial.Value.Hour, dtpTimeInicial.Value.Minute, dtpTimeInicial.Value.Second)
            Dim timeSpanHistorico As System.TimeSpan = dataFinalHistorico - dataInicialHistorico
            Dim dateRangePager As NDateTimeAxisPagingView = Nothing

            ' A negative span warns the user through a localized string, and a zero span returns
            ' silently. In both cases the current paging view is kept.
            If timeSpanHistorico.TotalDays < 0 Then
                Call MsgBox(GetStrings(601 + gintLanguage), vbExclamation)
                Exit Sub
            ElseIf timeSpanHistorico.TotalSeconds = 0 Then
                Exit Sub
            End If

            ' Only the largest nonzero component sets the page, and the smaller ones are dropped.
            ' A span of 1 day 5 hours gives a 1-day page starting at the picker start, and 2 hours
            ' 45 minutes gives a 2-hour page.
            If timeSpanHistorico.Days > 0 Then
                dateRangePager = New NDateTimeAxisPagingView(dataInicialHistorico, New NDateTimeSpan(CType(Fix(timeSpanHistorico.Days), Long), NDateTimeUnit.Day))
                dateRangePager.Enabled = True
            ElseIf timeSpanHistorico.Hours > 0 Then
                dateRangePager = New NDateTimeAxisPagingView(dataInicialHistorico, New NDateTimeSpan(CType(Fix(timeSpanHistorico.Hours), Long), NDateTimeUnit.Hour))
                dateRangePager.Enabled = True
            ElseIf timeSpanHistorico.Minutes > 0 Then
                dateRangePager = New NDateTimeAxisPagingView(dataInicialHistorico, New NDateTimeSpan(CType(Fix(timeSpanHistorico.Minutes), Long), NDateTimeUnit.Minute))
                dateRangePager.Enabled = True
            Else
                dateRangePager = New NDateTimeAxisPagingView(dataInicialHistorico, New NDateTimeSpan(CType(Fix(timeSpanHistorico.Seconds), Long), NDateTimeUnit.Second))
                dateRangePager.Enabled = True
            End If

            ' A span of under one minute gets a page of its seconds.
            chartControl.Charts(0).Axis(StandardAxis.PrimaryX).PagingView = dateRangePager

            chartControl.Charts(0).Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = True

            ' Enable interactivity
            If Not chartControl.Controller.Tools.OfType(Of NAxisScrollTool)().Any() Then chartControl.Controller.Tools.Add(New NAxisScrollTool())


            ' The readout uses the full picker span rather than the truncated page, so 2 hours 45
            ' minutes reads "02:45:00" while the page covers 2 hours.
            MaskedTextBox1.Text = Format(Fix((dataFinalHistorico - dataInicialHistorico).TotalHours), "00") & ":" & Format((dataFinalHistorico - dataInicialHistorico).Minutes, "00") & ":" & Format((dataFinalHistorico - dataInicialHistorico).Seconds, "00")
            lblTimeInicial.Text = Format(dtpTimeInicial.Value, "HH:mm:ss")
            lblTimeFinal.Text = Format(dtpTimeFinal.Value, "HH:mm:ss")

            ' The unit option and counter get the same leading component the page used, so a later
            ' SubUpdateScalaTempoX call rebuilds a page of that size.
            Dim periodoTime As System.TimeSpan = timeSpanHistorico

            If Math.Abs(periodoTime.Days) > 0 Then
                optDias.Checked = True
                nUDDias.Value = periodoTime.Days
            ElseIf Math.Abs(periodoTime.Hours) > 0 Then
                optHoras.Checked = True
                nUDHoras.Value = periodoTime.Hours
            ElseIf Math.Abs(periodoTime.Minutes) > 0 Then
                optMinutos.Checked = True
                nUDMinutos.Value = periodoTime.Minutes
            End If

            chartControl.Refresh()

        Catch ex As Exception
            MsgBox("Internal error!", MsgBoxStyle.Critical)
        End Try

    End Sub

    ''' <summary>
    ''' Appends one row with every channel value set to zero and stamped with the current time,
    ''' continuing the index numbering from the last row. It returns True when the row is written.
    ''' On any error it prints the description, closes what it can and returns the Boolean default,
    ''' False.
    ''' </summary>
    Public Function FunblnUpdateWithZeroWhenStopEnd() As Boolean
        Dim sintSeq As Integer = 0
        Dim intIndex As Integer = 0
        Dim dbAPP As DAO.Database
        Dim strSQL As String = ""
        Dim sngIndexA As Single = 0
        Dim intSeqA As Integer = 0
        Dim rec As Recordset
        On Error GoTo errControl

        Dim intIDEquip As Integer = 0
        Dim strIDNome As String = ""
        Call Sub_GetIDandNomeEqui(intIDEquip, strIDNome)

        Dim sintIndexTotal As Integer = 0

        dbAPP = DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)

        ' The whole table is read in IndexTotal order so that MoveLast lands on the row with the
        ' highest IndexTotal, whose counters the new row continues.
        strSQL = "SELECT * FROM " & strIDNome & "_grafico ORDER BY IndexTotal ASC;"
        rec = dbAPP.OpenRecordset(strSQL, RecordsetTypeEnum.dbOpenDynaset)

        ' An empty table starts the numbering with Sequencia, Index and IndexTotal all set to 1.
        If rec.EOF = False Then
            rec.MoveLast()

            sintIndexTotal = rec.Fields("IndexTotal").Value
            intIndex = rec.Fields("Index").Value
            sintSeq = rec.Fields("Sequencia").Value

            intIndex = intIndex + 1
            sintIndexTotal = sintIndexTotal + 1

        Else
            sintIndexTotal = 1
            intIndex = 1
            sintSeq = 1
        End If
        ' When the incremented Index reaches 32768, Sequencia advances and Index restarts at 1,
        ' while IndexTotal keeps counting. A last row of Sequencia 3, Index 32767 gives a new row
        ' of Sequencia 4, Index 1.
        If intIndex = 32768 Then
            sintSeq = sintSeq + 1
            intIndex = 1
        End If

        rec.AddNew()
        rec.Fields("Sequencia").Value = sintSeq
        rec.Fields("Index").Value = intIndex
        rec.Fields("Varredura").Value = 1
        rec.Fields("Tipo_Grafico").Value = 1
        rec.Fields("IndexTotal").Value = sintIndexTotal

        rec.Fields("CXSV").Value = 0
        rec.Fields("CXSL").Value = 0
        rec.Fields("CRSL").Value = 0
        rec.Fields("CM").Value = 0
        rec.Fields("CCOR").Value = 0
        rec.Fields("CRSV").Value = 0
        rec.Fields("TEMPI").Value = 0

        ' Both trend flags are cleared before the update, so they stay cleared even if writing the
        ' row then fails.
        fblnIsStartingTrendWBT306 = False
        fblnIsFinishingTrendWBT306 = False

        Dim dataHora As Date = Date.Now()
        rec.Fields("Date_Time").Value = dataHora
        rec.Fields("date_Time_Text").Value = dataHora.ToString()

        ' ToOADate is derived from the value read back from the Date_Time field rather than
        ' directly from dataHora.
        Dim dateAux As Date = CType(rec.Fields("Date_Time").Value, Date)
        Dim sngOADate As Double = dateAux.ToOADate
        rec.Fields("ToOADate").Value = sngOADate
        ' These separate date and time columns are the ones the scroll lookup in
        ' ScrollBar_ValueChanged matches to the second.
        rec.Fields("Ano").Value = dataHora.Year
        rec.Fields("Mes").Value = dataHora.Month
        rec.Fields("Dia").Value = dataHora.Day
        rec.Fields("Hora").Value = dataHora.Hour
        rec.Fields("Minuto").Value = dataHora.Minute
        rec.Fields("Segundo").Value = dataHora.Second
        rec.Fields("Tipo_Equip").Value = intIDEquip

        rec.Update(1, False)
        rec.Close()

        dbAPP.Close()
        FunblnUpdateWithZeroWhenStopEnd = True
        Exit Function
' Resume moves to the cleanup label, and the function result is never assigned on this path.
errControl:
        Debug.Print(Err.Description)
        Resume Close_Excep
Close_Excep:
        ' Errors are ignored during cleanup, so closing a recordset or database that never opened
        ' does not raise again.
        On Error Resume Next
        rec.Close()
        dbAPP.Close()
    End Function
    ''' <summary>
    ''' Docks all seven colour axes in the FrontLeft zone and redraws the chart; any failure shows
    ''' only a generic message.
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
        Catch ex As Exception
            MsgBox("Error internal!", MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the legend from the channel checkboxes and shows or hides each series line to
    ''' match. Each unchecked channel also has its value text box blanked.
    ''' </summary>
    Private Sub ShowSeriesChart()
        Try
            'Set legend mode
            Dim legend As NLegend = chartControl.Legends(0)

            legend.Visible = True
            ' In manual mode the legend shows only the items added here, and clearing first stops
            ' repeated calls from stacking duplicates. Legend entries appear in the order of the
            ' blocks below, each in its line's colour.
            legend.Data.Items.Clear()
            legend.Mode = LegendMode.Manual

            If chkCanalXS.Checked = True Then
                Dim newData As NLegendItemCellData = New NLegendItemCellData
                newData.Text = GetStrings(584 + gintLanguage)
                newData.MarkShape = LegendMarkShape.Line
                newData.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
                newData.MarkLineStyle.Color = Color.Red
                legend.Data.Items.Add(newData)

                NlineCanalXS.Visible = True
            Else
                NlineCanalXS.Visible = False
                txtCanalXS.Text = ""
            End If


            If chkCanalXSLin.Checked = True Then
                Dim newData As NLegendItemCellData = New NLegendItemCellData
                newData.Text = "Brix XS"
                newData.MarkShape = LegendMarkShape.Line
                newData.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
                newData.MarkLineStyle.Color = Color.Green
                legend.Data.Items.Add(newData)

                NlineCanalXSLin.Visible = True
            Else
                NlineCanalXSLin.Visible = False
                txtXSLin.Text = ""
            End If

            If chkRSLin.Checked = True Then
                Dim newData As NLegendItemCellData = New NLegendItemCellData
                newData.Text = "Brix RS"
                newData.MarkShape = LegendMarkShape.Line
                newData.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
                newData.MarkLineStyle.Color = Color.Blue
                legend.Data.Items.Add(newData)

                NlineRSLin.Visible = True
            Else
                NlineRSLin.Visible = False
                txtRSLin.Text = ""
            End If

            If chkMeta.Checked = True Then
                Dim newData As NLegendItemCellData = New NLegendItemCellData
                newData.Text = GetStrings(588 + gintLanguage)
                newData.MarkShape = LegendMarkShape.Line
                newData.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
                newData.MarkLineStyle.Color = Color.DimGray
                legend.Data.Items.Add(newData)

                NlineMETA.Visible = True
            Else
                NlineMETA.Visible = False
                txtMeta.Text = ""
            End If

            If chkCanalCorrente.Checked = True Then
                Dim newData As NLegendItemCellData = New NLegendItemCellData
                newData.Text = GetStrings(492 + gintLanguage)
                newData.MarkShape = LegendMarkShape.Line
                newData.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
                newData.MarkLineStyle.Color = Color.Black
                legend.Data.Items.Add(newData)

                NlineCanalCorrente.Visible = True
            Else
                NlineCanalCorrente.Visible = False
                txtCanalCorrente.Text = ""
            End If

            If chkCanalRS.Checked = True Then
                Dim newData As NLegendItemCellData = New NLegendItemCellData
                newData.Text = GetStrings(585 + gintLanguage)
                newData.MarkShape = LegendMarkShape.Line
                newData.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
                newData.MarkLineStyle.Color = Color.Orange
                legend.Data.Items.Add(newData)

                NlineCanalRS.Visible = True
            Else
                NlineCanalRS.Visible = False
                txtCanalRS.Text = ""
            End If

            If chkTAMB.Checked = True Then
                Dim newData As NLegendItemCellData = New NLegendItemCellData
                newData.Text = "Temp Amb"
                newData.MarkShape = LegendMarkShape.Line
                newData.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
                newData.MarkLineStyle.Color = Color.Turquoise
                legend.Data.Items.Add(newData)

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

End Class
