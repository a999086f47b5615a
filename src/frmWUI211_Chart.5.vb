' Drives a multi-channel time chart on a Windows Forms window built with the Nevron chart library.
' ShowSeriesChart matches the line series and a hand-built legend to the channel check boxes.
' UpdateAxis places the X-axis paging window so that it ends at the last sample of a DataTable,
' then copies that window into the start, end and duration controls. Both methods work on the
' form's chart control and its per-channel series fields, and both end by refreshing the chart so
' the changes are drawn. UpdateAxis treats the first and last rows' Date_Time values as the range
' bounds, so their order decides the window.
Imports Nevron
Imports Nevron.Chart.WinForm
Imports Nevron.Chart
Imports Nevron.GraphicsCore

Partial Public Class frmWUI211_Chart
    Inherits System.Windows.Forms.Form

    'Series de linhas
    'series para as linhas do grafico


    'parameteres for control trigger chart

    'For line charts only
    Private Sub ShowSeriesChart()

        ' Both values are filled in by reference by the call below. Only the channel count is used
        ' here, and it decides whether channels 11 to 16 are processed.
        Dim pintNumerodeCanais As Integer = 0
        Dim NomePlaca As String = ""

        Call Sub_GetIDandNomeEqui(pintNumerodeCanais, NomePlaca)


        ' The chart must already have at least one legend, because index 0 is read without a
        ' check.
        Dim milegend As NLegend = chartControl.Legends(0)
        milegend.Visible = True
        ' In manual mode the legend shows only the items added below, not one entry per series.
        ' Hidden series therefore also drop out of the legend.
        milegend.Mode = LegendMode.Manual
        ' Clearing first keeps repeated calls from piling up duplicate entries. After this, the
        ' legend order follows the order of the checks below (channel 1 first, Temp Amb last), not
        ' the order in which boxes were ticked.
        milegend.Data.Items.Clear()

        ' Every channel block has the same shape. A ticked box shows its series and adds a 3-pixel
        ' line mark in that channel's own colour. An unticked box hides the series and blanks the
        ' matching text box. The legend colour is set here independently, so changing a series
        ' colour means changing it here too.
        If chkCanal_1.Checked Then
            NlineCanal1.Visible = True

            ' A new cell-data object is made for each item, so no two legend entries share style
            ' objects.
            Dim d As New NLegendItemCellData
            d.Text = "Canal 1"
            d.TextStyle.FontStyle = New NFontStyle("Arial", 9, System.Drawing.FontStyle.Regular)
            d.MarkShape = LegendMarkShape.Line
            d.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
            d.MarkLineStyle.Color = Color.Brown

            milegend.Data.Items.Add(d)


        Else
            ' Blanking the text box clears the value shown for a channel that is no longer drawn.
            NlineCanal1.Visible = False
            txtCanal_1.Text = ""
        End If

        If chkCanal_2.Checked Then
            NlineCanal2.Visible = True

            Dim d As New NLegendItemCellData
            d.Text = "Canal 2"
            d.TextStyle.FontStyle = New NFontStyle("Arial", 9, System.Drawing.FontStyle.Regular)
            d.MarkShape = LegendMarkShape.Line
            d.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
            d.MarkLineStyle.Color = Color.DarkBlue

            milegend.Data.Items.Add(d)

        Else
            NlineCanal2.Visible = False
            txtCanal_2.Text = ""
        End If

        If chkCanal_3.Checked Then
            NlineCanal3.Visible = True

            Dim d As New NLegendItemCellData
            d.Text = "Canal 3"
            d.TextStyle.FontStyle = New NFontStyle("Arial", 9, System.Drawing.FontStyle.Regular)
            d.MarkShape = LegendMarkShape.Line
            d.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
            d.MarkLineStyle.Color = Color.DarkCyan

            milegend.Data.Items.Add(d)
        Else
            NlineCanal3.Visible = False
            txtCanal_3.Text = ""
        End If

        If chkCanal_4.Checked Then
            NlineCanal4.Visible = True

            Dim d As New NLegendItemCellData
            d.Text = "Canal 4"
            d.TextStyle.FontStyle = New NFontStyle("Arial", 9, System.Drawing.FontStyle.Regular)
            d.MarkShape = LegendMarkShape.Line
            d.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
            d.MarkLineStyle.Color = Color.DarkGoldenrod

            milegend.Data.Items.Add(d)
        Else
            NlineCanal4.Visible = False
            txtCanal_4.Text = ""
        End If

        If chkCanal_5.Checked Then
            NlineCanal5.Visible = True

            Dim d As New NLegendItemCellData
            d.Text = "Canal 5"
            d.TextStyle.FontStyle = New NFontStyle("Arial", 9, System.Drawing.FontStyle.Regular)
            d.MarkShape = LegendMarkShape.Line
            d.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
            d.MarkLineStyle.Color = Color.DarkGray

            milegend.Data.Items.Add(d)
        Else
            NlineCanal5.Visible = False
            txtCanal_5.Text = ""
        End If


        If chkCanal_6.Checked Then
            NlineCanal6.Visible = True

            Dim d As New NLegendItemCellData
            d.Text = "Canal 6"
            d.TextStyle.FontStyle = New NFontStyle("Arial", 9, System.Drawing.FontStyle.Regular)
            d.MarkShape = LegendMarkShape.Line
            d.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
            d.MarkLineStyle.Color = Color.DarkGreen

            milegend.Data.Items.Add(d)
        Else
            NlineCanal6.Visible = False
            txtCanal_6.Text = ""
        End If

        If chkCanal_7.Checked Then
            NlineCanal7.Visible = True

            Dim d As New NLegendItemCellData
            d.Text = "Canal 7"
            d.TextStyle.FontStyle = New NFontStyle("Arial", 9, System.Drawing.FontStyle.Regular)
            d.MarkShape = LegendMarkShape.Line
            d.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
            d.MarkLineStyle.Color = Color.DarkKhaki

            milegend.Data.Items.Add(d)
        Else
            NlineCanal7.Visible = False
            txtCanal_7.Text = ""
        End If

        If chkCanal_8.Checked Then
            NlineCanal8.Visible = True

            Dim d As New NLegendItemCellData
            d.Text = "Canal 8"
            d.TextStyle.FontStyle = New NFontStyle("Arial", 9, System.Drawing.FontStyle.Regular)
            d.MarkShape = LegendMarkShape.Line
            d.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
            d.MarkLineStyle.Color = Color.DarkMagenta

            milegend.Data.Items.Add(d)
        Else
            NlineCanal8.Visible = False
            txtCanal_8.Text = ""
        End If

        If chkCanal_9.Checked Then
            NlineCanal9.Visible = True

            Dim d As New NLegendItemCellData
            d.Text = "Canal 9"
            d.TextStyle.FontStyle = New NFontStyle("Arial", 9, System.Drawing.FontStyle.Regular)
            d.MarkShape = LegendMarkShape.Line
            d.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
            d.MarkLineStyle.Color = Color.DarkOrange

            milegend.Data.Items.Add(d)

        Else
            NlineCanal9.Visible = False
            txtCanal_9.Text = ""
        End If

        If chkCanal_10.Checked Then
            NlineCanal10.Visible = True

            Dim d As New NLegendItemCellData
            d.Text = "Canal 10"
            d.TextStyle.FontStyle = New NFontStyle("Arial", 9, System.Drawing.FontStyle.Regular)
            d.MarkShape = LegendMarkShape.Line
            d.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
            d.MarkLineStyle.Color = Color.DarkRed

            milegend.Data.Items.Add(d)
        Else
            NlineCanal10.Visible = False
            txtCanal_10.Text = ""
        End If

        'eh necessario para elas aparecerem na funcao do tempo tambem, pois se os canais nao estiverem 
        'ativos dar problemas no chart
        If pintNumerodeCanais = 5 Then
            ' Channels 11 to 16 are touched only when the count reported above is exactly 5. For
            ' any other count, their series visibility and text boxes are left in whatever state
            ' they already had.
            If chkCanal_11.Checked Then
                NlineCanal11.Visible = True

                Dim d As New NLegendItemCellData
                d.Text = "Canal 11"
                d.TextStyle.FontStyle = New NFontStyle("Arial", 9, System.Drawing.FontStyle.Regular)
                d.MarkShape = LegendMarkShape.Line
                d.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
                d.MarkLineStyle.Color = Color.DarkSalmon

                milegend.Data.Items.Add(d)
            Else
                NlineCanal11.Visible = False
                txtCanal_11.Text = ""
            End If

            If chkCanal_12.Checked Then
                NlineCanal12.Visible = True

                Dim d As New NLegendItemCellData
                d.Text = "Canal 12"
                d.TextStyle.FontStyle = New NFontStyle("Arial", 9, System.Drawing.FontStyle.Regular)
                d.MarkShape = LegendMarkShape.Line
                d.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
                d.MarkLineStyle.Color = Color.DarkSeaGreen

                milegend.Data.Items.Add(d)
            Else
                NlineCanal12.Visible = False
                txtCanal_12.Text = ""
            End If

            If chkCanal_13.Checked Then
                NlineCanal13.Visible = True

                Dim d As New NLegendItemCellData
                d.Text = "Canal 13"
                d.TextStyle.FontStyle = New NFontStyle("Arial", 9, System.Drawing.FontStyle.Regular)
                d.MarkShape = LegendMarkShape.Line
                d.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
                d.MarkLineStyle.Color = Color.DarkTurquoise

                milegend.Data.Items.Add(d)
            Else
                NlineCanal13.Visible = False
                txtCanal_13.Text = ""
            End If

            If chkCanal_14.Checked Then
                NlineCanal14.Visible = True

                Dim d As New NLegendItemCellData
                d.Text = "Canal 14"
                d.TextStyle.FontStyle = New NFontStyle("Arial", 9, System.Drawing.FontStyle.Regular)
                d.MarkShape = LegendMarkShape.Line
                d.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
                d.MarkLineStyle.Color = Color.DarkViolet

                milegend.Data.Items.Add(d)
            Else
                NlineCanal14.Visible = False
                txtCanal_14.Text = ""
            End If

            If chkCanal_15.Checked Then
                NlineCanal15.Visible = True

                Dim d As New NLegendItemCellData
                d.Text = "Canal 15"
                d.TextStyle.FontStyle = New NFontStyle("Arial", 9, System.Drawing.FontStyle.Regular)
                d.MarkShape = LegendMarkShape.Line
                d.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
                d.MarkLineStyle.Color = Color.DeepPink

                milegend.Data.Items.Add(d)
            Else
                NlineCanal15.Visible = False
                txtCanal_15.Text = ""
            End If

            If chkCanal_16.Checked Then
                NlineCanal16.Visible = True

                Dim d As New NLegendItemCellData
                d.Text = "Canal 16"
                d.TextStyle.FontStyle = New NFontStyle("Arial", 9, System.Drawing.FontStyle.Regular)
                d.MarkShape = LegendMarkShape.Line
                d.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
                d.MarkLineStyle.Color = Color.LightBlue

                milegend.Data.Items.Add(d)
            Else
                NlineCanal16.Visible = False
                txtCanal_16.Text = ""
            End If
        End If

        ' The ambient temperature item gets no font assignment, unlike the channel items, so its
        ' text keeps the legend item's default font style.
        If chkTempAmb.Checked Then
            NlineTempAmb.Visible = True

            Dim d As New NLegendItemCellData
            d.Text = "Temp Amb"
            d.MarkShape = LegendMarkShape.Line
            d.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
            d.MarkLineStyle.Color = Color.Magenta

            milegend.Data.Items.Add(d)
        Else
            NlineTempAmb.Visible = False
            txtTempAmb.Text = ""
        End If

        ' Visibility and legend changes appear only after this repaint.
        chartControl.Refresh()

    End Sub

    ''' <summary>
    ''' The parameter is optional, but the method reads rows from it straight away. Calling it
    ''' without a table ends in the general Catch and changes nothing.
    ''' </summary>
    Private Sub UpdateAxis(Optional ByRef pDT_Inicial As DataTable = Nothing)

        Dim pDataFinal As Date

        Dim pDataInicial As Date

        Dim pTimeSpan As TimeSpan

        Dim aSpan As TimeSpan

        Dim aStartView As NDateTimeAxisPagingView

        ' Without a chart object there is no axis to page, so the method leaves before touching
        ' any control.
        If (m_Chart Is Nothing) Then Exit Sub

        Try

            ' The last row gives the window end and the first row gives the data start. An empty
            ' table makes Rows(-1) throw IndexOutOfRangeException, which the first Catch handles
            ' before any control is changed.
            pDataFinal = pDT_Inicial.Rows(pDT_Inicial.Rows.Count - 1).Item("Date_Time")

            pDataInicial = pDT_Inicial.Rows(0).Item("Date_Time")

            pTimeSpan = pDataFinal - pDataInicial


            ' The option buttons choose the unit, and the matching numeric box gives the window
            ' length. Each branch builds the same length twice: as a TimeSpan to compute the
            ' window start, and as an NDateTimeSpan for the paging view. For example, 30 minutes
            ' with a last sample at 10:00:00 gives a view from 09:30:00 that is 30 minutes wide.
            If Me.optMinutos.Checked Then
                aSpan = New TimeSpan(0, Convert.ToInt32(nUDMinutos.Value), 0)

                aStartView = New NDateTimeAxisPagingView(pDataFinal - aSpan, New NDateTimeSpan(Convert.ToInt32(Fix(nUDMinutos.Value)), NDateTimeUnit.Minute))
            ElseIf Me.optHoras.Checked Then
                aSpan = New TimeSpan(Convert.ToInt32(nUDHoras.Value), 0, 0)

                aStartView = New NDateTimeAxisPagingView(pDataFinal - aSpan, New NDateTimeSpan(Convert.ToInt32(Fix(nUDHoras.Value)), NDateTimeUnit.Hour))
            Else
                ' This five-argument TimeSpan constructor takes days, hours, minutes, seconds and
                ' milliseconds, so only whole days are set.
                aSpan = New TimeSpan(Convert.ToInt32(nUDDias.Value), 0, 0, 0, 0)

                aStartView = New NDateTimeAxisPagingView(pDataFinal - aSpan, New NDateTimeSpan(Convert.ToInt32(Fix(nUDDias.Value)), NDateTimeUnit.Day))
            End If


            ' The view is switched on before it is attached, so the axis shows only the chosen
            ' window instead of the full data range.
            aStartView.Enabled = True

            ' Assigning a new paging view replaces any earlier one, so each call moves the window
            ' back to end at the newest sample.
            m_Chart.Axis(StandardAxis.PrimaryX).PagingView = aStartView

            ' Add an NAxisScrollTool to provide a mechanism to pan the axis
            If Not Me.chartControl.Controller.Tools.OfType(Of NAxisScrollTool)().Any() Then Me.chartControl.Controller.Tools.Add(New NAxisScrollTool)

            'uiSetting isChartControl True
            fblnControlChart = True

            ' Update TimeInicio
            Me.lblTimeInicial.Text = Format(pDataFinal - aSpan, "HH:mm:ss")

            ' The time and date pickers both get the same start instant; one shows the time part
            ' and the other the date part.
            Me.dtpTimeInicial.Value = pDataFinal - aSpan

            'Data inicial
            Me.dtpDataInicial.Value = pDataFinal - aSpan

            ' d is the window start, so pDataFinal - d always equals aSpan. A 90-minute window
            ' gives TotalHours 1.5, which Fix turns into 1, plus Minutes 30 and Seconds 0, and the
            ' duration box shows 01:30:00.
            Dim d As Date = pDataFinal - aSpan

            'Data final
            Me.lblTimeFinal.Text = Format(pDataFinal, "HH:mm:ss")

            ' Like the start, the end instant goes into both the time and date pickers, so the
            ' displayed range matches the paging view set above.
            Me.dtpTimeFinal.Value = pDataFinal
            Me.dtpDataFinal.Value = pDataFinal

            'uiSetting isChartControl False
            fblnControlChart = False

            ' Whole days of the difference count as hours. A 1-day window gives 24:00:00 here.
            Me.MaskedTextBox1.Text = Format(Fix((pDataFinal - d).TotalHours), "00") & ":" & Format((pDataFinal - d).Minutes, "00") & ":" & Format((pDataFinal - d).Seconds, "00")


            ' The repaint makes the new paging window visible. It is reached only when every step
            ' above succeeded.
            chartControl.Refresh()

        Catch ex As IndexOutOfRangeException
            ' Failures are only written to the debug output and nothing is reported to the user. A
            ' failure partway through can leave some controls updated and others not.
            Debug.Print(ex.Message)
        Catch ex As Exception
            Debug.Print(ex.Message)
        End Try

    End Sub

End Class
