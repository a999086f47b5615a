' Shows or hides sixteen channel line series and an ambient-temperature series on a Nevron chart
' according to their checkboxes, and sets the X axis to page over a time window that ends at the
' last sample of a data table. ShowSeriesChart rebuilds the legend items from scratch on every
' call, so the legend lists only the checked series. UpdateAxis reads the first and last Date_Time
' values of the table and sizes the window from whichever minutes, hours or days option is
' selected. It writes the window bounds into labels, date pickers and a masked text box. It raises
' fblnControlChart while it writes the pickers.
Imports Nevron
Imports Nevron.Chart
Imports Nevron.Chart.WinForm
Imports Nevron.GraphicsCore

Partial Public Class frmWUC711_Chart
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Makes chart visibility and the legend match the checkboxes. Each channel is handled the same
    ''' way: a checked box shows its line series and adds a legend item, and an unchecked box hides
    ''' the series and blanks its text box. Items are added in fixed order (channels 1 to 16, then
    ''' Temp Amb), so legend order follows channel number and not the order in which boxes were
    ''' ticked. Each legend mark colour is set here and is not read from the series, so a series
    ''' colour change also has to be made in this method.
    ''' </summary>
    Private Sub ShowSeriesChart()
        Dim NLegend As NLegend
        Dim NLegendItemCellData As NLegendItemCellData

        ' Uses the first legend, so the chart must have at least one legend or this index fails.
        ' The cast to NContentPanel gives access to Visible.
        NLegend = chartControl.Legends(0)
        DirectCast(NLegend, NContentPanel).Visible = True
        NLegend.Mode = LegendMode.Series
        ' Clearing first lets the method be called repeatedly. Without it, each call would append
        ' another set of items and the legend would show duplicates.
        NLegend.Data.Items.Clear()

        ' Example: with only boxes 1 and 3 checked, the legend gets two items, "Canal 1" in Brown
        ' and then "Canal 3" in DarkCyan. Series 2 and 4 to 16 and Temp Amb are hidden, and their
        ' text boxes are emptied.
        If chkCanal_1.Checked Then
            NlineCanal1.Visible = True
            NLegendItemCellData = New NLegendItemCellData()
            NLegendItemCellData.Text = "Canal 1"
            NLegendItemCellData.TextStyle.FontStyle = New NFontStyle("Arial", 9, Drawing.FontStyle.Regular)
            NLegendItemCellData.MarkShape = LegendMarkShape.Line
            ' Every mark is a 3-pixel line, so each legend item shows as a short coloured stroke
            ' rather than a filled box.
            NLegendItemCellData.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
            NLegendItemCellData.MarkLineStyle.Color = Drawing.Color.Brown
            NLegend.Data.Items.Add(NLegendItemCellData)
        Else
            NlineCanal1.Visible = False
            txtCanal_1.Text = ""
        End If

        If chkCanal_2.Checked Then
            NlineCanal2.Visible = True
            NLegendItemCellData = New NLegendItemCellData()
            NLegendItemCellData.Text = "Canal 2"
            NLegendItemCellData.TextStyle.FontStyle = New NFontStyle("Arial", 9, Drawing.FontStyle.Regular)
            NLegendItemCellData.MarkShape = LegendMarkShape.Line
            NLegendItemCellData.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
            NLegendItemCellData.MarkLineStyle.Color = Drawing.Color.DarkBlue
            NLegend.Data.Items.Add(NLegendItemCellData)
        Else
            NlineCanal2.Visible = False
            txtCanal_2.Text = ""
        End If

        If chkCanal_3.Checked Then
            NlineCanal3.Visible = True
            NLegendItemCellData = New NLegendItemCellData()
            NLegendItemCellData.Text = "Canal 3"
            NLegendItemCellData.TextStyle.FontStyle = New NFontStyle("Arial", 9, Drawing.FontStyle.Regular)
            NLegendItemCellData.MarkShape = LegendMarkShape.Line
            NLegendItemCellData.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
            NLegendItemCellData.MarkLineStyle.Color = Drawing.Color.DarkCyan
            NLegend.Data.Items.Add(NLegendItemCellData)
        Else
            NlineCanal3.Visible = False
            txtCanal_3.Text = ""
        End If

        If chkCanal_4.Checked Then
            NlineCanal4.Visible = True
            NLegendItemCellData = New NLegendItemCellData()
            NLegendItemCellData.Text = "Canal 4"
            NLegendItemCellData.TextStyle.FontStyle = New NFontStyle("Arial", 9, Drawing.FontStyle.Regular)
            NLegendItemCellData.MarkShape = LegendMarkShape.Line
            NLegendItemCellData.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
            NLegendItemCellData.MarkLineStyle.Color = Drawing.Color.DarkGoldenrod
            NLegend.Data.Items.Add(NLegendItemCellData)
        Else
            NlineCanal4.Visible = False
            txtCanal_4.Text = ""
        End If

        If chkCanal_5.Checked Then
            NlineCanal5.Visible = True
            NLegendItemCellData = New NLegendItemCellData()
            NLegendItemCellData.Text = "Canal 5"
            NLegendItemCellData.TextStyle.FontStyle = New NFontStyle("Arial", 9, Drawing.FontStyle.Regular)
            NLegendItemCellData.MarkShape = LegendMarkShape.Line
            NLegendItemCellData.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
            NLegendItemCellData.MarkLineStyle.Color = Drawing.Color.DarkGray
            NLegend.Data.Items.Add(NLegendItemCellData)
        Else
            NlineCanal5.Visible = False
            txtCanal_5.Text = ""
        End If

        If chkCanal_6.Checked Then
            NlineCanal6.Visible = True
            NLegendItemCellData = New NLegendItemCellData()
            NLegendItemCellData.Text = "Canal 6"
            NLegendItemCellData.TextStyle.FontStyle = New NFontStyle("Arial", 9, Drawing.FontStyle.Regular)
            NLegendItemCellData.MarkShape = LegendMarkShape.Line
            NLegendItemCellData.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
            NLegendItemCellData.MarkLineStyle.Color = Drawing.Color.DarkGreen
            NLegend.Data.Items.Add(NLegendItemCellData)
        Else
            NlineCanal6.Visible = False
            txtCanal_6.Text = ""
        End If

        If chkCanal_7.Checked Then
            NlineCanal7.Visible = True
            NLegendItemCellData = New NLegendItemCellData()
            NLegendItemCellData.Text = "Canal 7"
            NLegendItemCellData.TextStyle.FontStyle = New NFontStyle("Arial", 9, Drawing.FontStyle.Regular)
            NLegendItemCellData.MarkShape = LegendMarkShape.Line
            NLegendItemCellData.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
            NLegendItemCellData.MarkLineStyle.Color = Drawing.Color.DarkKhaki
            NLegend.Data.Items.Add(NLegendItemCellData)
        Else
            NlineCanal7.Visible = False
            txtCanal_7.Text = ""
        End If

        If chkCanal_8.Checked Then
            NlineCanal8.Visible = True
            NLegendItemCellData = New NLegendItemCellData()
            NLegendItemCellData.Text = "Canal 8"
            NLegendItemCellData.TextStyle.FontStyle = New NFontStyle("Arial", 9, Drawing.FontStyle.Regular)
            NLegendItemCellData.MarkShape = LegendMarkShape.Line
            NLegendItemCellData.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
            NLegendItemCellData.MarkLineStyle.Color = Drawing.Color.DarkMagenta
            NLegend.Data.Items.Add(NLegendItemCellData)
        Else
            NlineCanal8.Visible = False
            txtCanal_8.Text = ""
        End If

        If chkCanal_9.Checked Then
            NlineCanal9.Visible = True
            NLegendItemCellData = New NLegendItemCellData()
            NLegendItemCellData.Text = "Canal 9"
            NLegendItemCellData.TextStyle.FontStyle = New NFontStyle("Arial", 9, Drawing.FontStyle.Regular)
            NLegendItemCellData.MarkShape = LegendMarkShape.Line
            NLegendItemCellData.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
            NLegendItemCellData.MarkLineStyle.Color = Drawing.Color.DarkOrange
            NLegend.Data.Items.Add(NLegendItemCellData)
        Else
            NlineCanal9.Visible = False
            txtCanal_9.Text = ""
        End If

        If chkCanal_10.Checked Then
            NlineCanal10.Visible = True
            NLegendItemCellData = New NLegendItemCellData()
            NLegendItemCellData.Text = "Canal 10"
            NLegendItemCellData.TextStyle.FontStyle = New NFontStyle("Arial", 9, Drawing.FontStyle.Regular)
            NLegendItemCellData.MarkShape = LegendMarkShape.Line
            NLegendItemCellData.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
            NLegendItemCellData.MarkLineStyle.Color = Drawing.Color.DarkRed
            NLegend.Data.Items.Add(NLegendItemCellData)
        Else
            NlineCanal10.Visible = False
            txtCanal_10.Text = ""
        End If

        If chkCanal_11.Checked Then
            NlineCanal11.Visible = True
            NLegendItemCellData = New NLegendItemCellData()
            NLegendItemCellData.Text = "Canal 11"
            NLegendItemCellData.TextStyle.FontStyle = New NFontStyle("Arial", 9, Drawing.FontStyle.Regular)
            NLegendItemCellData.MarkShape = LegendMarkShape.Line
            NLegendItemCellData.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
            NLegendItemCellData.MarkLineStyle.Color = Drawing.Color.DarkSalmon
            NLegend.Data.Items.Add(NLegendItemCellData)
        Else
            NlineCanal11.Visible = False
            txtCanal_11.Text = ""
        End If

        If chkCanal_12.Checked Then
            NlineCanal12.Visible = True
            NLegendItemCellData = New NLegendItemCellData()
            NLegendItemCellData.Text = "Canal 12"
            NLegendItemCellData.TextStyle.FontStyle = New NFontStyle("Arial", 9, Drawing.FontStyle.Regular)
            NLegendItemCellData.MarkShape = LegendMarkShape.Line
            NLegendItemCellData.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
            NLegendItemCellData.MarkLineStyle.Color = Drawing.Color.DarkSeaGreen
            NLegend.Data.Items.Add(NLegendItemCellData)
        Else
            NlineCanal12.Visible = False
            txtCanal_12.Text = ""
        End If

        If chkCanal_13.Checked Then
            NlineCanal13.Visible = True
            NLegendItemCellData = New NLegendItemCellData()
            NLegendItemCellData.Text = "Canal 13"
            NLegendItemCellData.TextStyle.FontStyle = New NFontStyle("Arial", 9, Drawing.FontStyle.Regular)
            NLegendItemCellData.MarkShape = LegendMarkShape.Line
            NLegendItemCellData.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
            NLegendItemCellData.MarkLineStyle.Color = Drawing.Color.DarkTurquoise
            NLegend.Data.Items.Add(NLegendItemCellData)
        Else
            NlineCanal13.Visible = False
            txtCanal_13.Text = ""
        End If

        If chkCanal_14.Checked Then
            NlineCanal14.Visible = True
            NLegendItemCellData = New NLegendItemCellData()
            NLegendItemCellData.Text = "Canal 14"
            NLegendItemCellData.TextStyle.FontStyle = New NFontStyle("Arial", 9, Drawing.FontStyle.Regular)
            NLegendItemCellData.MarkShape = LegendMarkShape.Line
            NLegendItemCellData.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
            NLegendItemCellData.MarkLineStyle.Color = Drawing.Color.DarkViolet
            NLegend.Data.Items.Add(NLegendItemCellData)
        Else
            NlineCanal14.Visible = False
            txtCanal_14.Text = ""
        End If

        If chkCanal_15.Checked Then
            NlineCanal15.Visible = True
            NLegendItemCellData = New NLegendItemCellData()
            NLegendItemCellData.Text = "Canal 15"
            NLegendItemCellData.TextStyle.FontStyle = New NFontStyle("Arial", 9, Drawing.FontStyle.Regular)
            NLegendItemCellData.MarkShape = LegendMarkShape.Line
            NLegendItemCellData.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
            NLegendItemCellData.MarkLineStyle.Color = Drawing.Color.DeepPink
            NLegend.Data.Items.Add(NLegendItemCellData)
        Else
            NlineCanal15.Visible = False
            txtCanal_15.Text = ""
        End If

        If chkCanal_16.Checked Then
            NlineCanal16.Visible = True
            NLegendItemCellData = New NLegendItemCellData()
            NLegendItemCellData.Text = "Canal 16"
            NLegendItemCellData.TextStyle.FontStyle = New NFontStyle("Arial", 9, Drawing.FontStyle.Regular)
            NLegendItemCellData.MarkShape = LegendMarkShape.Line
            NLegendItemCellData.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
            NLegendItemCellData.MarkLineStyle.Color = Drawing.Color.LightBlue
            NLegend.Data.Items.Add(NLegendItemCellData)
        Else
            NlineCanal16.Visible = False
            txtCanal_16.Text = ""
        End If

        ' Unlike the channel items, this item sets no font style, so its text uses the legend's
        ' default text style instead of 9-point Arial.
        If chkTempAmb.Checked Then
            NlineTempAmb.Visible = True
            NLegendItemCellData = New NLegendItemCellData()
            NLegendItemCellData.Text = "Temp Amb"
            NLegendItemCellData.MarkShape = LegendMarkShape.Line
            NLegendItemCellData.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
            NLegendItemCellData.MarkLineStyle.Color = Drawing.Color.Magenta
            NLegend.Data.Items.Add(NLegendItemCellData)
        Else
            NlineTempAmb.Visible = False
            txtTempAmb.Text = ""
        End If
        ' Redraws the chart now, so visibility and legend changes show at once.
        chartControl.Refresh()
    End Sub

    ''' <summary>
    ''' Sets the X axis to show a window that ends at the last sample, with a length taken from the
    ''' selected unit and its numeric box. The table must hold at least one row with a DateTime in a
    ''' Date_Time column, with the earliest sample first and the latest last. If the table is
    ''' Nothing or empty, or a value is not a DateTime, an exception is thrown and caught by the
    ''' catch blocks. The method then ends without changing the axis or the controls.
    ''' </summary>
    Private Sub UpdateAxis(Optional ByRef pDT_Inicial As DataTable = Nothing)
        ' When no chart object has been assigned, the method does nothing.
        If m_Chart IsNot Nothing Then
            Try
                Dim _DateTime_Final As DateTime
                Dim _DateTime_Inicial As DateTime
                Dim _Diff As TimeSpan
                ' Only the first and last rows are read, so rows must be in time order. Sorting is
                ' not checked here.
                _DateTime_Final = pDT_Inicial.Rows(pDT_Inicial.Rows.Count - 1)("Date_Time")
                _DateTime_Inicial = pDT_Inicial.Rows(0)("Date_Time")
                _Diff = _DateTime_Final - _DateTime_Inicial

                Dim pagingView As NDateTimeAxisPagingView
                Dim tsView As TimeSpan

                ' Chooses the window length. The minutes option is checked first, then hours, and
                ' days covers every other case, including when neither of the other two is
                ' checked. Example: hours selected with nUDHoras at 6 and a last sample at 14:00
                ' gives a page from 08:00 to 14:00.
                If optMinutos.Checked Then
                    ' The TimeSpan and the NDateTimeSpan are both built from the same numeric box.
                    ' For a whole value such as 30 they describe the same 30 minutes, so the page
                    ' start and its length agree.
                    tsView = New TimeSpan(0, Convert.ToInt32(nUDMinutos.Value), 0)
                    ' The page begins at the last sample minus the window, and its range is that
                    ' many units. Its right edge therefore falls on the last sample. Example: a
                    ' last sample at 10:00 with 30 minutes gives a page from 09:30 to 10:00.
                    pagingView = New NDateTimeAxisPagingView(_DateTime_Final - tsView, New NDateTimeSpan(Convert.ToInt32(Fix(nUDMinutos.Value)), NDateTimeUnit.Minute))
                ElseIf optHoras.Checked Then
                    tsView = New TimeSpan(Convert.ToInt32(nUDHoras.Value), 0, 0)
                    pagingView = New NDateTimeAxisPagingView(_DateTime_Final - tsView, New NDateTimeSpan(Convert.ToInt32(Fix(nUDHoras.Value)), NDateTimeUnit.Hour))
                Else
                    ' This TimeSpan constructor takes days, hours, minutes, seconds and
                    ' milliseconds, so only the day count is set.
                    tsView = New TimeSpan(Convert.ToInt32(nUDDias.Value), 0, 0, 0, 0)
                    pagingView = New NDateTimeAxisPagingView(_DateTime_Final - tsView, New NDateTimeSpan(Convert.ToInt32(Fix(nUDDias.Value)), NDateTimeUnit.Day))
                End If
                ' The paging view takes effect only when enabled. Otherwise the axis would keep
                ' its full automatic range.
                pagingView.Enabled = True

                ' Set Horizontal (X) Axis.
                m_Chart.Axis(StandardAxis.PrimaryX).PagingView = pagingView
                ' A scroll tool is added only if none is present yet. Repeated calls then leave
                ' one tool instead of stacking several, and the user can drag the paged axis
                ' through the rest of the data.
                If Not chartControl.Controller.Tools.OfType(Of NAxisScrollTool)().Any() Then chartControl.Controller.Tools.Add(New NAxisScrollTool())

                ' The flag stays True while the pickers below are set by code, so other code that
                ' reads fblnControlChart can tell these value changes apart from edits by the
                ' user.
                fblnControlChart = True

                ' The labels show only the time of day, while both the time and date pickers
                ' receive the full DateTime value of each bound.
                lblTimeInicial.Text = Format(_DateTime_Final - tsView, "HH:mm:ss")
                dtpTimeInicial.Value = _DateTime_Final - tsView
                dtpDataInicial.Value = _DateTime_Final - tsView

                ' This holds the same window start that was written to the pickers above, and it
                ' is used below to show the window length.
                Dim pdiferença As DateTime = _DateTime_Final - tsView

                lblTimeFinal.Text = Format(_DateTime_Final, "HH:mm:ss")
                dtpTimeFinal.Value = _DateTime_Final
                dtpDataFinal.Value = _DateTime_Final

                ' Clears the flag as soon as the picker writes are done, so later picker changes
                ' are treated normally again.
                fblnControlChart = False

                ' Whole days are counted as hours. A 90-minute window shows 01:30:00, and a
                ' window of 2 days shows 48:00:00.
                MaskedTextBox1.Text = Format(Fix((_DateTime_Final - pdiferença).TotalHours), "00") & ":" & Format((_DateTime_Final - pdiferença).Minutes, "00") & ":" & Format((_DateTime_Final - pdiferença).Seconds, "00")
                ' Redraws the chart so the new paging view and any added tool take effect straight
                ' away.
                chartControl.Refresh()
            Catch ex As IndexOutOfRangeException

            Catch ex As Exception

            End Try
        End If

    End Sub

End Class
