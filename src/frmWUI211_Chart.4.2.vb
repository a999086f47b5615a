' Drives a Nevron chart on the form in two ways. ShowSeriesChart matches each line series'
' visibility to its checkbox and rebuilds a manual legend with one entry per visible series.
' UpdateAxis pages the primary X axis so only the latest window of a DataTable's Date_Time range
' is shown, scrollable through an axis scroll tool. It then copies the window's start, end and
' length into labels, date pickers and a masked text box while fblnControlChart is True. Both
' methods end with chartControl.Refresh so the chart redraws with the new state.
Imports Nevron
Imports Nevron.Chart
Imports Nevron.Chart.WinForm

Partial Public Class frmWUI211_Chart
    Inherits System.Windows.Forms.Form

#Region "Funções / Sub-Rotinas ..."

    ''' <summary>
    ''' Runs as one pass over channels 1 to 10, then channels 11 to 16 only under a channel-count
    ''' check, then ambient temperature. Each checked entry makes its series visible and appends a
    ''' legend item, so legend order always follows that fixed sequence. Each unchecked entry hides
    ''' its series and empties its text box. The legend is rebuilt from nothing on every call, so
    ''' this can be called repeatedly without piling up entries.
    ''' </summary>
    Private Sub ShowSeriesChart()
        Dim intTotalCanais As Integer = 0
        Dim strPrefixoEqui As String = ""
        ' Both arguments are filled by reference; only intTotalCanais is read afterwards, to
        ' decide whether channels 11 to 16 are handled.
        Sub_GetIDandNomeEqui(intTotalCanais, strPrefixoEqui)

        Dim lgdLegend As NLegend
        ' Works on the first legend of the chart control, so the control must already hold at
        ' least one legend.
        lgdLegend = chartControl.Legends(0)

        lgdLegend.Visible = True
        ' In manual mode the legend shows only the items added to Data.Items and nothing derived
        ' from the series, so every visible series needs the explicit item built below.
        lgdLegend.Mode = Nevron.Chart.LegendMode.Manual
        ' Clearing first is what lets the method be rerun; without it each call would append a
        ' second copy of every entry.
        lgdLegend.Data.Items.Clear()

        'CANAL 1
        If chkCanal_1.Checked = True Then
            ' The legend mark colour below is a literal and is not read from the series. Changing
            ' a series' colour therefore also needs the matching legend colour changed by hand.
            NlineCanal1.Visible = True

            Dim aLegendItem As NLegendItemCellData = New NLegendItemCellData
            aLegendItem.Text = "Canal 1"
            ' Every channel item uses Arial 9 regular text and a 3-pixel line mark; only the text
            ' and colour differ from channel to channel.
            aLegendItem.TextStyle.FontStyle = New Nevron.GraphicsCore.NFontStyle("Arial", 9, System.Drawing.FontStyle.Regular)
            aLegendItem.MarkShape = LegendMarkShape.Line
            aLegendItem.MarkLineStyle.Width = New Nevron.GraphicsCore.NLength(3, Nevron.GraphicsCore.NGraphicsUnit.Pixel)
            aLegendItem.MarkLineStyle.Color = Color.Brown
            lgdLegend.Data.Items.Add(aLegendItem)
        Else
            NlineCanal1.Visible = False
            ' Clearing the channel's text box keeps a hidden series from leaving a stale reading
            ' on screen.
            txtCanal_1.Text = ""
        End If

        'CANAL 2
        If chkCanal_2.Checked = True Then
            NlineCanal2.Visible = True

            Dim aLegendItem As NLegendItemCellData = New NLegendItemCellData
            aLegendItem.Text = "Canal 2"
            aLegendItem.TextStyle.FontStyle = New Nevron.GraphicsCore.NFontStyle("Arial", 9, System.Drawing.FontStyle.Regular)
            aLegendItem.MarkShape = LegendMarkShape.Line
            aLegendItem.MarkLineStyle.Width = New Nevron.GraphicsCore.NLength(3, Nevron.GraphicsCore.NGraphicsUnit.Pixel)
            aLegendItem.MarkLineStyle.Color = Color.DarkBlue
            lgdLegend.Data.Items.Add(aLegendItem)
        Else
            NlineCanal2.Visible = False
            txtCanal_2.Text = ""
        End If

        'CANAL 3
        If chkCanal_3.Checked = True Then
            NlineCanal3.Visible = True

            Dim aLegendItem As NLegendItemCellData = New NLegendItemCellData
            aLegendItem.Text = "Canal 3"
            aLegendItem.TextStyle.FontStyle = New Nevron.GraphicsCore.NFontStyle("Arial", 9, System.Drawing.FontStyle.Regular)
            aLegendItem.MarkShape = LegendMarkShape.Line
            aLegendItem.MarkLineStyle.Width = New Nevron.GraphicsCore.NLength(3, Nevron.GraphicsCore.NGraphicsUnit.Pixel)
            aLegendItem.MarkLineStyle.Color = Color.DarkCyan
            lgdLegend.Data.Items.Add(aLegendItem)
        Else
            NlineCanal3.Visible = False
            txtCanal_3.Text = ""
        End If

        'CANAL 4
        If chkCanal_4.Checked = True Then
            NlineCanal4.Visible = True

            Dim aLegendItem As NLegendItemCellData = New NLegendItemCellData
            aLegendItem.Text = "Canal 4"
            aLegendItem.TextStyle.FontStyle = New Nevron.GraphicsCore.NFontStyle("Arial", 9, System.Drawing.FontStyle.Regular)
            aLegendItem.MarkShape = LegendMarkShape.Line
            aLegendItem.MarkLineStyle.Width = New Nevron.GraphicsCore.NLength(3, Nevron.GraphicsCore.NGraphicsUnit.Pixel)
            aLegendItem.MarkLineStyle.Color = Color.DarkGoldenrod
            lgdLegend.Data.Items.Add(aLegendItem)
        Else
            NlineCanal4.Visible = False
            txtCanal_4.Text = ""
        End If

        'CANAL 5
        If chkCanal_5.Checked = True Then
            NlineCanal5.Visible = True

            Dim aLegendItem As NLegendItemCellData = New NLegendItemCellData
            aLegendItem.Text = "Canal 5"
            aLegendItem.TextStyle.FontStyle = New Nevron.GraphicsCore.NFontStyle("Arial", 9, System.Drawing.FontStyle.Regular)
            aLegendItem.MarkShape = LegendMarkShape.Line
            aLegendItem.MarkLineStyle.Width = New Nevron.GraphicsCore.NLength(3, Nevron.GraphicsCore.NGraphicsUnit.Pixel)
            aLegendItem.MarkLineStyle.Color = Color.DarkGray
            lgdLegend.Data.Items.Add(aLegendItem)
        Else
            NlineCanal5.Visible = False
            txtCanal_5.Text = ""
        End If

        'CANAL 6
        If chkCanal_6.Checked = True Then
            NlineCanal6.Visible = True

            Dim aLegendItem As NLegendItemCellData = New NLegendItemCellData
            aLegendItem.Text = "Canal 6"
            aLegendItem.TextStyle.FontStyle = New Nevron.GraphicsCore.NFontStyle("Arial", 9, System.Drawing.FontStyle.Regular)
            aLegendItem.MarkShape = LegendMarkShape.Line
            aLegendItem.MarkLineStyle.Width = New Nevron.GraphicsCore.NLength(3, Nevron.GraphicsCore.NGraphicsUnit.Pixel)
            aLegendItem.MarkLineStyle.Color = Color.DarkGreen
            lgdLegend.Data.Items.Add(aLegendItem)
        Else
            NlineCanal6.Visible = False
            txtCanal_6.Text = ""
        End If

        'CANAL 7
        If chkCanal_7.Checked = True Then
            NlineCanal7.Visible = True

            Dim aLegendItem As NLegendItemCellData = New NLegendItemCellData
            aLegendItem.Text = "Canal 7"
            aLegendItem.TextStyle.FontStyle = New Nevron.GraphicsCore.NFontStyle("Arial", 9, System.Drawing.FontStyle.Regular)
            aLegendItem.MarkShape = LegendMarkShape.Line
            aLegendItem.MarkLineStyle.Width = New Nevron.GraphicsCore.NLength(3, Nevron.GraphicsCore.NGraphicsUnit.Pixel)
            aLegendItem.MarkLineStyle.Color = Color.DarkKhaki
            lgdLegend.Data.Items.Add(aLegendItem)
        Else
            NlineCanal7.Visible = False
            txtCanal_7.Text = ""
        End If

        'CANAL 8
        If chkCanal_8.Checked = True Then
            NlineCanal8.Visible = True

            Dim aLegendItem As NLegendItemCellData = New NLegendItemCellData
            aLegendItem.Text = "Canal 8"
            aLegendItem.TextStyle.FontStyle = New Nevron.GraphicsCore.NFontStyle("Arial", 9, System.Drawing.FontStyle.Regular)
            aLegendItem.MarkShape = LegendMarkShape.Line
            aLegendItem.MarkLineStyle.Width = New Nevron.GraphicsCore.NLength(3, Nevron.GraphicsCore.NGraphicsUnit.Pixel)
            aLegendItem.MarkLineStyle.Color = Color.DarkMagenta
            lgdLegend.Data.Items.Add(aLegendItem)
        Else
            NlineCanal8.Visible = False
            txtCanal_8.Text = ""
        End If

        'CANAL 9
        If chkCanal_9.Checked = True Then
            NlineCanal9.Visible = True

            Dim aLegendItem As NLegendItemCellData = New NLegendItemCellData
            aLegendItem.Text = "Canal 9"
            aLegendItem.TextStyle.FontStyle = New Nevron.GraphicsCore.NFontStyle("Arial", 9, System.Drawing.FontStyle.Regular)
            aLegendItem.MarkShape = LegendMarkShape.Line
            aLegendItem.MarkLineStyle.Width = New Nevron.GraphicsCore.NLength(3, Nevron.GraphicsCore.NGraphicsUnit.Pixel)
            aLegendItem.MarkLineStyle.Color = Color.DarkOrange
            lgdLegend.Data.Items.Add(aLegendItem)
        Else
            NlineCanal9.Visible = False
            txtCanal_9.Text = ""
        End If

        'CANAL 10
        If chkCanal_10.Checked = True Then
            NlineCanal10.Visible = True

            Dim aLegendItem As NLegendItemCellData = New NLegendItemCellData
            aLegendItem.Text = "Canal 10"
            aLegendItem.TextStyle.FontStyle = New Nevron.GraphicsCore.NFontStyle("Arial", 9, System.Drawing.FontStyle.Regular)
            aLegendItem.MarkShape = LegendMarkShape.Line
            aLegendItem.MarkLineStyle.Width = New Nevron.GraphicsCore.NLength(3, Nevron.GraphicsCore.NGraphicsUnit.Pixel)
            aLegendItem.MarkLineStyle.Color = Color.DarkRed
            lgdLegend.Data.Items.Add(aLegendItem)
        Else
            NlineCanal10.Visible = False
            txtCanal_10.Text = ""
        End If

        ' Channels 11 to 16 are touched only when intTotalCanais is exactly 5. For any other value
        ' their series and text boxes keep whatever state they already had, and none of them gets
        ' a legend item. For example, with a count of 4 and chkCanal_12 checked, no "Canal 12"
        ' entry is added.
        If intTotalCanais = 5 Then
            'CANAL 11
            If chkCanal_11.Checked = True Then
                NlineCanal11.Visible = True

                Dim aLegendItem As NLegendItemCellData = New NLegendItemCellData
                aLegendItem.Text = "Canal 11"
                aLegendItem.TextStyle.FontStyle = New Nevron.GraphicsCore.NFontStyle("Arial", 9, System.Drawing.FontStyle.Regular)
                aLegendItem.MarkShape = LegendMarkShape.Line
                aLegendItem.MarkLineStyle.Width = New Nevron.GraphicsCore.NLength(3, Nevron.GraphicsCore.NGraphicsUnit.Pixel)
                aLegendItem.MarkLineStyle.Color = Color.DarkSalmon
                lgdLegend.Data.Items.Add(aLegendItem)
            Else
                NlineCanal11.Visible = False
                txtCanal_11.Text = ""
            End If

            'CANAL 12
            If chkCanal_12.Checked = True Then
                NlineCanal12.Visible = True

                Dim aLegendItem As NLegendItemCellData = New NLegendItemCellData
                aLegendItem.Text = "Canal 12"
                aLegendItem.TextStyle.FontStyle = New Nevron.GraphicsCore.NFontStyle("Arial", 9, System.Drawing.FontStyle.Regular)
                aLegendItem.MarkShape = LegendMarkShape.Line
                aLegendItem.MarkLineStyle.Width = New Nevron.GraphicsCore.NLength(3, Nevron.GraphicsCore.NGraphicsUnit.Pixel)
                aLegendItem.MarkLineStyle.Color = Color.DarkSeaGreen
                lgdLegend.Data.Items.Add(aLegendItem)
            Else
                NlineCanal12.Visible = False
                txtCanal_12.Text = ""
            End If

            'CANAL 13
            If chkCanal_13.Checked = True Then
                NlineCanal13.Visible = True

                Dim aLegendItem As NLegendItemCellData = New NLegendItemCellData
                aLegendItem.Text = "Canal 13"
                aLegendItem.TextStyle.FontStyle = New Nevron.GraphicsCore.NFontStyle("Arial", 9, System.Drawing.FontStyle.Regular)
                aLegendItem.MarkShape = LegendMarkShape.Line
                aLegendItem.MarkLineStyle.Width = New Nevron.GraphicsCore.NLength(3, Nevron.GraphicsCore.NGraphicsUnit.Pixel)
                aLegendItem.MarkLineStyle.Color = Color.DarkTurquoise
                lgdLegend.Data.Items.Add(aLegendItem)
            Else
                NlineCanal13.Visible = False
                txtCanal_13.Text = ""
            End If

            'CANAL 14
            If chkCanal_14.Checked = True Then
                NlineCanal14.Visible = True

                Dim aLegendItem As NLegendItemCellData = New NLegendItemCellData
                aLegendItem.Text = "Canal 14"
                aLegendItem.TextStyle.FontStyle = New Nevron.GraphicsCore.NFontStyle("Arial", 9, System.Drawing.FontStyle.Regular)
                aLegendItem.MarkShape = LegendMarkShape.Line
                aLegendItem.MarkLineStyle.Width = New Nevron.GraphicsCore.NLength(3, Nevron.GraphicsCore.NGraphicsUnit.Pixel)
                aLegendItem.MarkLineStyle.Color = Color.DarkViolet
                lgdLegend.Data.Items.Add(aLegendItem)
            Else
                NlineCanal14.Visible = False
                txtCanal_14.Text = ""
            End If

            'CANAL 15
            If chkCanal_15.Checked = True Then
                NlineCanal15.Visible = True

                Dim aLegendItem As NLegendItemCellData = New NLegendItemCellData
                aLegendItem.Text = "Canal 15"
                aLegendItem.TextStyle.FontStyle = New Nevron.GraphicsCore.NFontStyle("Arial", 9, System.Drawing.FontStyle.Regular)
                aLegendItem.MarkShape = LegendMarkShape.Line
                aLegendItem.MarkLineStyle.Width = New Nevron.GraphicsCore.NLength(3, Nevron.GraphicsCore.NGraphicsUnit.Pixel)
                aLegendItem.MarkLineStyle.Color = Color.DeepPink
                lgdLegend.Data.Items.Add(aLegendItem)
            Else
                NlineCanal15.Visible = False
                txtCanal_15.Text = ""
            End If


            'CANAL 16
            If chkCanal_16.Checked = True Then
                NlineCanal16.Visible = True

                Dim aLegendItem As NLegendItemCellData = New NLegendItemCellData
                aLegendItem.Text = "Canal 16"
                aLegendItem.TextStyle.FontStyle = New Nevron.GraphicsCore.NFontStyle("Arial", 9, System.Drawing.FontStyle.Regular)
                aLegendItem.MarkShape = LegendMarkShape.Line
                aLegendItem.MarkLineStyle.Width = New Nevron.GraphicsCore.NLength(3, Nevron.GraphicsCore.NGraphicsUnit.Pixel)
                aLegendItem.MarkLineStyle.Color = Color.LightBlue
                lgdLegend.Data.Items.Add(aLegendItem)
            Else
                NlineCanal16.Visible = False
                txtCanal_16.Text = ""
            End If
        End If

        ' Ambient temperature is handled after all channels, so its entry is always last in the
        ' legend. Unlike the channel items, no TextStyle font is set, so this item uses the legend
        ' item's default font.
        If chkTempAmb.Checked = True Then
            NlineTempAmb.Visible = True

            Dim aLegendItem As NLegendItemCellData = New NLegendItemCellData
            aLegendItem.Text = "Temp Amb"
            aLegendItem.MarkShape = LegendMarkShape.Line
            aLegendItem.MarkLineStyle.Width = New Nevron.GraphicsCore.NLength(3, Nevron.GraphicsCore.NGraphicsUnit.Pixel)
            aLegendItem.MarkLineStyle.Color = Color.Magenta
            lgdLegend.Data.Items.Add(aLegendItem)
        Else
            NlineTempAmb.Visible = False
            txtTempAmb.Text = ""
        End If

        ' Redraws the control so the visibility changes and the rebuilt legend appear together.
        chartControl.Refresh()
    End Sub

    ''' <summary>
    ''' The window always ends at the last row's Date_Time and its length comes from whichever unit
    ''' option is checked. The first row is read but only the last row sets the window position, so
    ''' the result follows row order in the table. Nothing here changes the table even though it is
    ''' passed ByRef.
    ''' </summary>
    Private Sub UpdateAxis(Optional ByRef pDT_Inicial As DataTable = Nothing)
        ' With no chart object, the call does nothing at all, including leaving the labels and
        ' pickers untouched.
        If Not m_Chart Is Nothing Then

            Try
                ' Row positions are used as they stand. An empty table makes Rows(-1) throw
                ' IndexOutOfRangeException, and a Nothing table throws on .Rows, which the generic
                ' Catch handles.
                Dim dtFinal As Date = pDT_Inicial.Rows(pDT_Inicial.Rows.Count - 1).Item("Date_Time")
                Dim dtInicial As Date = pDT_Inicial.Rows(0).Item("Date_Time")

                Dim ts As TimeSpan = dtFinal - dtInicial

                Dim tsSpanTime As TimeSpan

                Dim dtAxisView As NDateTimeAxisPagingView
                ' Minutes win if checked, then hours; any other state falls through to days. For
                ' example, with dtFinal at 14:00 and nUDHoras at 2, the view starts at 12:00 and
                ' spans 2 hours.
                If optMinutos.Checked Then
                    tsSpanTime = New TimeSpan(0, Convert.ToInt32(nUDMinutos.Value), 0)
                    ' The paging view's start is dtFinal minus the span, and its length is the
                    ' same count in the chosen unit, so the visible page ends exactly at the last
                    ' sample.
                    dtAxisView = New NDateTimeAxisPagingView((dtFinal - tsSpanTime), New NDateTimeSpan((Convert.ToInt32(Fix(nUDMinutos.Value))), NDateTimeUnit.Minute))
                ElseIf optHoras.Checked Then
                    tsSpanTime = New TimeSpan(Convert.ToInt32(nUDHoras.Value), 0, 0)
                    dtAxisView = New NDateTimeAxisPagingView((dtFinal - tsSpanTime), New NDateTimeSpan((Convert.ToInt32(Fix(nUDHoras.Value))), NDateTimeUnit.Hour))
                Else
                    tsSpanTime = New TimeSpan(Convert.ToInt32(nUDDias.Value), 0, 0, 0, 0)
                    dtAxisView = New NDateTimeAxisPagingView((dtFinal - tsSpanTime), New NDateTimeSpan((Convert.ToInt32(Fix(nUDDias.Value))), NDateTimeUnit.Day))
                End If


                ' The view is enabled before it is attached, so the axis shows only the window
                ' rather than the full data range.
                dtAxisView.Enabled = True

                ' Assigning a new view on every call replaces the previous one, so a changed unit
                ' or count takes effect immediately.
                m_Chart.Axis(StandardAxis.PrimaryX).PagingView = dtAxisView
                ' The scroll tool lets the user drag the paged axis. Checking for an existing one
                ' keeps repeated calls from stacking several scroll tools on the controller.
                If Not chartControl.Controller.Tools.OfType(Of NAxisScrollTool)().Any() Then chartControl.Controller.Tools.Add(New NAxisScrollTool)

                'Atribui uma variável para identificar que o MASKTEXTBOX veio do Gráfico 
                fblnControlChart = True


                ' For a DateTime, "HH" is the 24-hour clock, so 14:05:09 shows as "14:05:09".
                lblTimeInicial.Text = Format((dtFinal - tsSpanTime), "HH:mm:ss")
                ' These picker and label writes happen while fblnControlChart is True, so any
                ' handler that reads the flag during them sees True. Both the time picker and the
                ' date picker receive the same full DateTime.
                dtpTimeInicial.Value = dtFinal - tsSpanTime
                dtpDataInicial.Value = dtFinal - tsSpanTime

                ' Holds the same start instant so that the length shown below is measured against
                ' exactly what the pickers received.
                Dim vdateInicio As DateTime = dtFinal - tsSpanTime

                ' The end label and pickers take the last row's timestamp unchanged, matching the
                ' right edge of the paged view.
                lblTimeFinal.Text = Format((dtFinal), "HH:mm:ss")
                dtpTimeFinal.Value = dtFinal
                dtpDataFinal.Value = dtFinal

                'Atribui uma variável para identificar que o MASKTEXTBOX veio do Gráfico 
                fblnControlChart = False

                ' tsDiff is the full window length. Its whole hours, minutes and seconds are
                ' padded to two digits each, but longer hour counts are not cut. For example, 45
                ' minutes gives 00:45:00 and 10 days gives 240:00:00.
                Dim tsDiff = dtFinal - vdateInicio
                ' Whole days count as hours. 90 minutes gives 01:30:00, and 2 days 48:00:00.
                MaskedTextBox1.Text = Format(Fix(tsDiff.TotalHours), "00") & ":" & Format(tsDiff.Minutes, "00") & ":" & Format(tsDiff.Seconds, "00")
                ' Redraws the chart so the new paging view shows at once.
                chartControl.Refresh()
            Catch exp_Index As System.IndexOutOfRangeException
                ' An empty table leaves the method silently, with no paging view set and every
                ' label and picker unchanged.
                Exit Sub
            Catch exp As Exception
                ' Any other failure, such as a Nothing table, a non-date Date_Time value or a
                ' picker rejecting its value, also exits silently. Changes made before the failing
                ' step stay applied.
                Exit Sub
            End Try
        End If
    End Sub

#End Region


End Class
