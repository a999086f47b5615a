' Keeps a Nevron chart's X-axis time window in step with the form's date and time pickers, and
' appends a zero-valued row to the equipment's trend history table. SubUpdateScalaTempoX and
' UpdateAxis build a paging view that ends at a chosen moment and spans the count of minutes,
' hours or days set by the option buttons. They then write the resulting bounds back into the
' pickers, labels and MaskedTextBox1. SubUpdateScalaTempoXFromDateTimePicker works the other way,
' turning the picker range into a view and selecting the matching option. UpdateAxis raises
' fblnControlChart while it writes the pickers, and the picker-driven method returns at once while
' that flag or fblnCameFromScroll is set. ShowSeriesChart rebuilds the legend and series
' visibility from the check boxes, and UpdateAxisAnchors docks the seven colour-named axes to one
' zone.
Imports Nevron
Imports Nevron.Chart
Imports Nevron.Chart.WinForm
Imports Nevron.GraphicsCore
Imports DAO

Partial Public Class frmWBT306_Chart
    Inherits System.Windows.Forms.Form

#Region " Declarations "

#End Region

#Region " Update viewport from controls "

    ''' <summary>
    ''' Rebuilds the X-axis window so it ends at the final pickers and spans the count chosen in the
    ''' minutes, hours or days field. The initial pickers only serve to reject an empty or reversed
    ''' range, and are then overwritten with the view's start. For example, a final time of 15:00
    ''' with optMinutos and 30 gives a 30-minute view from 14:30. The initial pickers become 14:30
    ''' and MaskedTextBox1 shows 00:30:00.
    ''' </summary>
    Private Sub SubUpdateScalaTempoX()
        Try
            Dim Data1 As Date
            Dim Data2 As Date
            Dim Diff As System.TimeSpan

            ' Each moment combines the date from the date picker with the clock time from the time
            ' picker, with milliseconds dropped.
            Data1 = New Date(dtpDataFinal.Value.Year, dtpDataFinal.Value.Month, dtpDataFinal.Value.Day, dtpTimeFinal.Value.Hour, dtpTimeFinal.Value.Minute, dtpTimeFinal.Value.Second)
            Data2 = New Date(dtpDataInicial.Value.Year, dtpDataInicial.Value.Month, dtpDataInicial.Value.Day, dtpTimeInicial.Value.Hour, dtpTimeInicial.Value.Minute, dtpTimeInicial.Value.Second)
            Diff = Data1 - Data2

            ' A zero or negative picker range, or no chart yet, leaves the axis and all controls
            ' as they are.
            If Diff.TotalSeconds <= 0 Or m_Chart Is Nothing Then Exit Sub
            '   configura escala
            Dim pv As NDateTimeAxisPagingView
            Dim tdiff As System.TimeSpan

            ' Any state other than minutes or hours being checked falls through to days.
            If optMinutos.Checked Then
                tdiff = New System.TimeSpan(0, CInt(nUDMinutos.Value), 0)
                ' The view begins at the end moment minus the chosen width, and its length is the
                ' same count in the chosen unit, so the window ends at Data1.
                pv = New NDateTimeAxisPagingView(Data1 - tdiff, New NDateTimeSpan(CInt(Fix(nUDMinutos.Value)), NDateTimeUnit.Minute))
                pv.Enabled = True
            ElseIf optHoras.Checked Then
                tdiff = New System.TimeSpan(CInt(nUDHoras.Value), 0, 0)
                pv = New NDateTimeAxisPagingView(Data1 - tdiff, New NDateTimeSpan(CInt(Fix(nUDHoras.Value)), NDateTimeUnit.Hour))
                pv.Enabled = True
            Else
                tdiff = New System.TimeSpan(CInt(nUDDias.Value), 0, 0, 0, 0)
                pv = New NDateTimeAxisPagingView(Data1 - tdiff, New NDateTimeSpan(CInt(Fix(nUDDias.Value)), NDateTimeUnit.Day))
                pv.Enabled = True
            End If
            ' Assigning the view replaces whatever window scrolling or an earlier call had set.
            m_Chart.Axis(StandardAxis.PrimaryX).PagingView = pv
            '
            m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = True
            ' The scroll tool is added only when none is present in the controller, so repeated
            ' calls don't stack duplicate tools.
            If Not chartControl.Controller.Tools.OfType(Of NAxisScrollTool)().Any() Then chartControl.Controller.Tools.Add(New NAxisScrollTool)
            '   pega viewport e converte para data
            Dim vpbegin As DateTime = pv.Begin
            Dim vplen As System.TimeSpan
            Dim dbegin As Date

            '   seta data
            dbegin = pv.Begin
            ' The pickers are rewritten from the view itself rather than from Data1 and Data2, so
            ' afterward they show exactly the window drawn.
            dtpDataInicial.Value = dbegin
            dtpTimeInicial.Value = dbegin

            '   seta tamanho
            vplen = pv.Length
            dtpDataFinal.Value = dbegin + vplen
            dtpTimeFinal.Value = dbegin + vplen
            ' Whole days of the span count as hours. For example, a span of 1 day 2 h shows
            ' 26:00:00.
            MaskedTextBox1.Text = Format(Fix((dtpTimeFinal.Value - dtpTimeInicial.Value).TotalHours), "00") & ":" & Format((dtpTimeFinal.Value - dtpTimeInicial.Value).Minutes, "00") & ":" & Format((dtpTimeFinal.Value - dtpTimeInicial.Value).Seconds, "00")
            lblTimeInicial.Text = Format(dtpTimeInicial.Value, "HH:mm:ss")
            lblTimeFinal.Text = Format(dtpTimeFinal.Value, "HH:mm:ss")
            '
            chartControl.Refresh()
        Catch ex As Exception
            ' Any failure while building the view or writing the controls ends here with a generic
            ' message, and steps already done are not undone.
            MsgBox("Internal error!", MsgBoxStyle.Critical)
        End Try
    End Sub
    ''' <summary>
    ''' Turns the range in the four date and time pickers into an axis window that starts at the
    ''' initial moment, then updates the option buttons and count fields to match. It does nothing
    ''' while fblnControlChart or fblnCameFromScroll is set. UpdateAxis raises the first of these
    ''' while it writes the pickers itself.
    ''' </summary>
    Private Sub SubUpdateScalaTempoXFromDateTimePicker()
        Try
            Dim Data1 As Date
            Dim Data2 As Date
            Dim Diff As System.TimeSpan

            If fblnControlChart Or fblnCameFromScroll Then Exit Sub

            Data1 = New Date(dtpDataFinal.Value.Year, dtpDataFinal.Value.Month, dtpDataFinal.Value.Day, dtpTimeFinal.Value.Hour, dtpTimeFinal.Value.Minute, dtpTimeFinal.Value.Second)
            Data2 = New Date(dtpDataInicial.Value.Year, dtpDataInicial.Value.Month, dtpDataInicial.Value.Day, dtpTimeInicial.Value.Hour, dtpTimeInicial.Value.Minute, dtpTimeInicial.Value.Second)
            Diff = Data1 - Data2
            ' A reversed range warns with the localized text GetStrings(601 + gintLanguage). An
            ' equal start and end returns silently without touching the view.
            If Diff.TotalDays < 0 Then
                MsgBox(GetStrings(601 + gintLanguage), MsgBoxStyle.Exclamation)
                Exit Sub
            ElseIf Diff.TotalSeconds = 0 Then
                Exit Sub
            End If
            '   configura escala
            Dim pv As NDateTimeAxisPagingView
            ' Only the largest non-zero unit of the difference is kept, truncated. For example, 1
            ' day 6 h gives a 1-day view and 2 h 45 min gives a 2-hour view. Under one minute the
            ' view is its seconds.
            If Diff.Days > 0 Then
                pv = New NDateTimeAxisPagingView(Data2, New NDateTimeSpan(Fix(Diff.Days), NDateTimeUnit.Day))
                pv.Enabled = True
            ElseIf Diff.Hours > 0 Then
                pv = New NDateTimeAxisPagingView(Data2, New NDateTimeSpan(Fix(Diff.Hours), NDateTimeUnit.Hour))
                pv.Enabled = True
            ElseIf Diff.Minutes > 0 Then
                pv = New NDateTimeAxisPagingView(Data2, New NDateTimeSpan(Fix(Diff.Minutes), NDateTimeUnit.Minute))
                pv.Enabled = True
            Else
                pv = New NDateTimeAxisPagingView(Data2, New NDateTimeSpan(Fix(Diff.Seconds), NDateTimeUnit.Second))
                pv.Enabled = True
            End If
            ' This works on the first chart of chartControl rather than on m_Chart, and unlike
            ' SubUpdateScalaTempoX it has no Nothing check on m_Chart.
            chartControl.Charts(0).Axis(StandardAxis.PrimaryX).PagingView = pv
            '
            chartControl.Charts(0).Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = True
            If Not chartControl.Controller.Tools.OfType(Of NAxisScrollTool)().Any() Then chartControl.Controller.Tools.Add(New NAxisScrollTool)
            '
            MaskedTextBox1.Text = Format(Fix((Data1 - Data2).TotalHours), "00") & ":" & Format((Data1 - Data2).Minutes, "00") & ":" & Format((Data1 - Data2).Seconds, "00")
            lblTimeInicial.Text = Format(dtpTimeInicial.Value, "HH:mm:ss")
            lblTimeFinal.Text = Format(dtpTimeFinal.Value, "HH:mm:ss")
            Dim TimeSpan1 As System.TimeSpan
            TimeSpan1 = Diff
            ' The largest non-zero unit of the picker date and time difference selects the option
            ' button and its count.
            If Math.Abs(TimeSpan1.Days) > 0 Then
                optDias.Checked = True
                nUDDias.Value = TimeSpan1.Days
            ElseIf Math.Abs(TimeSpan1.Hours) > 0 Then
                optHoras.Checked = True
                nUDHoras.Value = TimeSpan1.Hours
            ElseIf Math.Abs(TimeSpan1.Minutes) > 0 Then
                optMinutos.Checked = True
                nUDMinutos.Value = TimeSpan1.Minutes
            End If
            chartControl.Refresh()
        Catch ex As Exception
            MsgBox("Internal error!", MsgBoxStyle.Critical)
        End Try
    End Sub
    ''' <summary>
    ''' Appends one row to the open equipment's _grafico table in the trend history database, with
    ''' every channel value at 0 and the current time as its stamp, and clears the start and finish
    ''' flags. It returns True once the row is saved. On any error it closes what it opened and
    ''' returns False, the Boolean default, because the result is never set on that path.
    ''' </summary>
    Public Function FunblnUpdateWithZeroWhenStopEnd() As Boolean
        On Error GoTo Err_Excep
        Dim lngSeq As Integer = 0
        Dim lngIndex As Integer = 0
        Dim lngTotalIndex As Integer = 0
        Dim strSQL As String = ""
        Dim intTipoEquip As Integer = 0
        Dim StrEquip As String = ""
        Dim objDBWBT306 As Database = Nothing
        Dim objRDWBT306 As Recordset = Nothing

        'get opened equip
        Call Sub_GetIDandNomeEqui(intTipoEquip, StrEquip)
        With gstructDadosTrend

            'Open database
            objDBWBT306 = DAODBEngine_definst.OpenDatabase(.strPathFileHistoricoTrend)
            'Open recordset
            strSQL = "SELECT * FROM " & StrEquip & "_grafico" & " ORDER BY IndexTotal ASC;"
            ' Ordering by IndexTotal ascending makes the last record the one with the highest
            ' counter, which MoveLast then reads.
            objRDWBT306 = objDBWBT306.OpenRecordset(strSQL, RecordsetTypeEnum.dbOpenDynaset)

            ' On an empty table all three counters start at 1. Otherwise Index and IndexTotal
            ' continue from the last row, while Sequencia is carried over unchanged.
            If objRDWBT306.EOF = False Then
                objRDWBT306.MoveLast()
                lngTotalIndex = objRDWBT306.Fields("IndexTotal").Value
                lngIndex = objRDWBT306.Fields("Index").Value
                lngSeq = objRDWBT306.Fields("Sequencia").Value
                lngIndex = lngIndex + 1
                lngTotalIndex = lngTotalIndex + 1
            Else
                lngTotalIndex = 1
                lngIndex = 1
                lngSeq = 1
            End If

            ' Once Index would reach 32768, it wraps back to 1 and Sequencia advances, keeping
            ' Index within 1 to 32767 while IndexTotal keeps counting. For example, a last row of
            ' Sequencia 3, Index 32767, IndexTotal 98000 gives a new row of 4, 1, 98001.
            If lngIndex = 32768 Then
                lngSeq += 1
                lngIndex = 1
            End If
            objRDWBT306.AddNew()
            objRDWBT306.Fields("Sequencia").Value = lngSeq
            objRDWBT306.Fields("Index").Value = lngIndex
            ' Varredura and Tipo_Grafico are fixed at 1, and every measured channel below is
            ' written as 0.
            objRDWBT306.Fields("Varredura").Value = 1
            objRDWBT306.Fields("Tipo_Grafico").Value = 1
            objRDWBT306.Fields("IndexTotal").Value = lngTotalIndex
            objRDWBT306.Fields("CXSV").Value = 0
            objRDWBT306.Fields("CXSL").Value = 0
            objRDWBT306.Fields("CRSL").Value = 0
            objRDWBT306.Fields("CM").Value = 0
            objRDWBT306.Fields("CCOR").Value = 0
            objRDWBT306.Fields("CRSV").Value = 0
            objRDWBT306.Fields("TEMPI").Value = 0

            ' Both flags are cleared before the row is saved, so they stay False even if the
            ' update fails later.
            fblnIsStartingTrendWBT306 = False
            fblnIsFinishingTrendWBT306 = False
            Dim dtpTemp As DateTime = DateTime.Now
            objRDWBT306.Fields("Date_Time").Value = dtpTemp
            objRDWBT306.Fields("date_Time_Text").Value = dtpTemp.ToString
            ' The OLE Automation number comes from the value read back out of the Date_Time field
            ' rather than from dtpTemp, so it reflects the date as the field holds it.
            Dim dtpTemp2 As DateTime = objRDWBT306.Fields("Date_Time").Value
            Dim doblenTemp3 As Double = dtpTemp2.ToOADate
            objRDWBT306.Fields("ToOADate").Value = doblenTemp3
            ' The separate year-to-second columns repeat the same timestamp, split into its parts.
            objRDWBT306.Fields("Ano").Value = dtpTemp.Year
            objRDWBT306.Fields("Mes").Value = dtpTemp.Month
            objRDWBT306.Fields("Dia").Value = dtpTemp.Day
            objRDWBT306.Fields("Hora").Value = dtpTemp.Hour
            objRDWBT306.Fields("Minuto").Value = dtpTemp.Minute
            objRDWBT306.Fields("Segundo").Value = dtpTemp.Second
            objRDWBT306.Fields("Tipo_Equip").Value = intTipoEquip

            ' The row is written only here, so an error before this point adds nothing to the
            ' table.
            objRDWBT306.Update(UpdateCriteria.dbUpdateRegular, False)
            objRDWBT306.Close()
            objDBWBT306.Close()
        End With
        FunblnUpdateWithZeroWhenStopEnd = True
        Exit Function
' Resume clears the error state before jumping to the cleanup. There, On Error Resume Next lets
' both Close calls run even if one of them fails.
Err_Excep:    '
        Resume Close_Excep
Close_Excep:
        On Error Resume Next
        If objRDWBT306 IsNot Nothing Then objRDWBT306.Close()
        If objDBWBT306 IsNot Nothing Then objDBWBT306.Close()
    End Function
#End Region

#Region " Control Axis"

    ''' <summary>
    ''' Docks all seven colour-named axes into the same front-left zone and then redraws. The
    ''' anchors are replaced on each call, so calling it again gives the same layout.
    ''' </summary>
    Private Sub UpdateAxisAnchors()
        Try
            '   Coordinates
            m_RedAxis.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)
            m_GreenAxis.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)
            m_BlueAxis.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)
            m_VioletAxis.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)
            '
            m_BrownAxis.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)
            m_OrangeAxis.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)
            m_TurquoiseAxis.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)
            chartControl.Refresh()
        Catch ex As Exception
            MsgBox("Error internal!", MsgBoxStyle.Critical)
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds the legend from scratch on each call. It is cleared and put in manual mode, so it
    ''' lists only the items added here, in the fixed order of the seven check boxes. A checked box
    ''' adds a 3-pixel line item in that series' colour and shows its line. An unchecked box hides
    ''' the line and blanks the matching value text box.
    ''' </summary>
    Private Sub ShowSeriesChart()
        Try
            '
            Dim LegendChart As NLegend
            Dim LegeItemCanalXS As NLegendItemCellData
            Dim LegeItemCanalXSLin As NLegendItemCellData
            Dim LegeItemRSLin As NLegendItemCellData
            Dim LegeItemMeta As NLegendItemCellData
            Dim LegeItemCanalCorrente As NLegendItemCellData
            Dim LegeItemCanalRS As NLegendItemCellData
            Dim LegeItemTAMB As NLegendItemCellData
            '
            LegendChart = chartControl.Legends(0)
            LegendChart.Visible = True
            LegendChart.Data.Items.Clear()
            LegendChart.Mode = LegendMode.Manual
            If chkCanalXS.Checked Then
                LegeItemCanalXS = New NLegendItemCellData
                ' Texts from GetStrings use the language offset gintLanguage, while the Brix and
                ' Temp Amb labels are fixed strings.
                LegeItemCanalXS.Text = GetStrings(584 + gintLanguage)
                LegeItemCanalXS.MarkShape = LegendMarkShape.Line
                LegeItemCanalXS.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
                LegeItemCanalXS.MarkLineStyle.Color = Color.Red
                LegendChart.Data.Items.Add(LegeItemCanalXS)
                NlineCanalXS.Visible = True
            Else
                NlineCanalXS.Visible = False
                txtCanalXS.Text = ""
            End If
            If chkCanalXSLin.Checked Then
                LegeItemCanalXSLin = New NLegendItemCellData
                LegeItemCanalXSLin.Text = "Brix XS"
                LegeItemCanalXSLin.MarkShape = LegendMarkShape.Line
                LegeItemCanalXSLin.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
                LegeItemCanalXSLin.MarkLineStyle.Color = Color.Green
                LegendChart.Data.Items.Add(LegeItemCanalXSLin)
                NlineCanalXSLin.Visible = True
            Else
                NlineCanalXSLin.Visible = False
                txtXSLin.Text = ""
            End If
            If chkRSLin.Checked Then
                LegeItemRSLin = New NLegendItemCellData
                LegeItemRSLin.Text = "Brix RS"
                LegeItemRSLin.MarkShape = LegendMarkShape.Line
                LegeItemRSLin.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
                LegeItemRSLin.MarkLineStyle.Color = Color.Blue
                LegendChart.Data.Items.Add(LegeItemRSLin)
                NlineRSLin.Visible = True
            Else
                NlineRSLin.Visible = False
                txtRSLin.Text = ""
            End If
            If chkMeta.Checked Then

                LegeItemMeta = New NLegendItemCellData
                LegeItemMeta.Text = GetStrings(588 + gintLanguage)
                LegeItemMeta.MarkShape = LegendMarkShape.Line
                LegeItemMeta.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
                LegeItemMeta.MarkLineStyle.Color = Color.DimGray
                LegendChart.Data.Items.Add(LegeItemMeta)
                NlineMETA.Visible = True
            Else
                NlineMETA.Visible = False
                txtMeta.Text = ""
            End If
            If chkCanalCorrente.Checked Then
                LegeItemCanalCorrente = New NLegendItemCellData
                LegeItemCanalCorrente.Text = GetStrings(492 + gintLanguage)
                LegeItemCanalCorrente.MarkShape = LegendMarkShape.Line
                LegeItemCanalCorrente.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
                LegeItemCanalCorrente.MarkLineStyle.Color = Color.Black
                LegendChart.Data.Items.Add(LegeItemCanalCorrente)
                NlineCanalCorrente.Visible = True
            Else
                NlineCanalCorrente.Visible = False
                txtCanalCorrente.Text = ""
            End If
            If chkCanalRS.Checked Then
                LegeItemCanalRS = New NLegendItemCellData
                LegeItemCanalRS.Text = GetStrings(585 + gintLanguage)
                LegeItemCanalRS.MarkShape = LegendMarkShape.Line
                LegeItemCanalRS.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
                LegeItemCanalRS.MarkLineStyle.Color = Color.Orange
                LegendChart.Data.Items.Add(LegeItemCanalRS)
                NlineCanalRS.Visible = True
            Else
                NlineCanalRS.Visible = False
                txtCanalRS.Text = ""
            End If
            If chkTAMB.Checked Then
                LegeItemTAMB = New NLegendItemCellData
                LegeItemTAMB.Text = "Temp Amb"
                LegeItemTAMB.MarkShape = LegendMarkShape.Line
                LegeItemTAMB.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
                LegeItemTAMB.MarkLineStyle.Color = Color.Turquoise
                LegendChart.Data.Items.Add(LegeItemTAMB)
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
    ' Update axis bounds
    Private Sub UpdateAxis(Optional ByRef pDT_Inicial As DataTable = Nothing)
        ' Sets the X-axis window to end at the Date_Time of the table's last row, with the width
        ' set by the option buttons. It then writes that window into the pickers, labels and
        ' MaskedTextBox1. Row 0 and the last row are read as the earliest and latest, so the table
        ' must be in time order. For example, a last row at 14:30 with optHoras and 2 gives a
        ' window from 12:30, labels of 12:30:00 and 14:30:00, and a MaskedTextBox1 value of
        ' 02:00:00.
        On Error GoTo Err_UpdateAxis
        Dim Data1 As Date
        Dim Data2 As Date
        Dim Diff As TimeSpan

        If m_Chart Is Nothing Then Exit Sub
        '
        Data1 = pDT_Inicial.Rows(pDT_Inicial.Rows.Count() - 1).Item("Date_Time")
        Data2 = pDT_Inicial.Rows(0).Item("Date_Time")
        Diff = Data1 - Data2
        '   configura escala
        Dim pv As NDateTimeAxisPagingView
        Dim tdiff As TimeSpan

        ' The same branching as SubUpdateScalaTempoX, but the end moment comes from the data
        ' instead of the final pickers.
        If optMinutos.Checked Then
            tdiff = New System.TimeSpan(0, CInt(nUDMinutos.Value), 0)
            pv = New NDateTimeAxisPagingView(Data1 - tdiff, New NDateTimeSpan(CInt(Fix(nUDMinutos.Value)), NDateTimeUnit.Minute))
        ElseIf optHoras.Checked Then
            tdiff = New System.TimeSpan(CInt(nUDHoras.Value), 0, 0)
            pv = New NDateTimeAxisPagingView(Data1 - tdiff, New NDateTimeSpan(CInt(Fix(nUDHoras.Value)), NDateTimeUnit.Hour))
        Else
            tdiff = New System.TimeSpan(CInt(nUDDias.Value), 0, 0, 0, 0)
            pv = New NDateTimeAxisPagingView(Data1 - tdiff, New NDateTimeSpan(CInt(Fix(nUDDias.Value)), NDateTimeUnit.Day))
        End If

        pv.Enabled = True
        m_Chart.Axis(StandardAxis.PrimaryX).PagingView = pv
        '
        m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = True
        If Not chartControl.Controller.Tools.OfType(Of NAxisScrollTool)().Any() Then chartControl.Controller.Tools.Add(New NAxisScrollTool)
        '
        fblnControlChart = True
        lblTimeInicial.Text = Format(Data1 - tdiff, "HH:mm:ss")
        dtpTimeInicial.Value = Data1 - tdiff
        dtpDataInicial.Value = Data1 - tdiff
        ' Data2 moves to the window start, so MaskedTextBox1 shows the window width rather than
        ' the span of the whole table.
        Data2 = Data1 - tdiff
        lblTimeFinal.Text = Format(Data1, "HH:mm:ss")
        dtpTimeFinal.Value = Data1
        dtpDataFinal.Value = Data1
        MaskedTextBox1.Text = Format(Fix((Data1 - Data2).TotalHours), "00") & ":" & Format((Data1 - Data2).Minutes, "00") & ":" & Format((Data1 - Data2).Seconds, "00")
        fblnControlChart = False
        chartControl.Refresh()
        '
        Exit Sub
' Errors end the method silently. On Error GoTo 0 only switches off the handler before the method
' returns.
Err_UpdateAxis:     '
        On Error GoTo 0

    End Sub
#End Region


End Class
