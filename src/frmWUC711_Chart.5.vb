' Two routines for a form that charts sixteen numbered channels and an ambient temperature line
' with the Nevron chart library. ShowSeriesChart matches each line series' visibility to its
' checkbox, rebuilds the legend by hand with one colored entry per checked series, and clears the
' text box of each unchecked one. UpdateAxis takes a table of timestamped rows and uses its last
' Date_Time as the end of a paging window on the depth axis. The window is the chosen number of
' minutes, hours or days long, and its bounds are copied into labels, date/time pickers and a
' masked text box while fblnControlChart is raised. Both routines repaint the chart at the end.
Imports System.Drawing
Imports System.Data
Imports VB = Microsoft.VisualBasic
Imports Nevron
Imports Nevron.Chart
Imports Nevron.Chart.WinForm
Imports Nevron.GraphicsCore
Partial Public Class frmWUC711_Chart
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Safe to call repeatedly, because the legend is emptied and rebuilt each time. Entries follow
    ''' a fixed order: channels 1 to 16, then Temp Amb, skipping unchecked ones. For example, with
    ''' only channels 2 and 5 checked, the legend lists "Canal 2" then "Canal 5".
    ''' </summary>
    Private Sub ShowSeriesChart()
        ' One variable is reused, but each branch assigns a new instance before adding it, so
        ' every legend entry is a separate object.
        Dim oNLegendItem As NLegendItemCellData

        Dim oNLegendBase As NLegend
        ' Expects the chart to have at least one legend; only the first is used.
        oNLegendBase = Me.chartControl.Legends(0)
        oNLegendBase.Visible = True
        ' In manual mode the legend shows only the items added below, not entries taken from the
        ' series, so every series must be added here by hand.
        oNLegendBase.Mode = LegendMode.Manual
        ' Clearing first keeps repeated calls from stacking duplicate entries.
        oNLegendBase.Data.Items.Clear()

        ' Each channel block ties together a checkbox, a line series, a legend color and a text
        ' box. The legend mark color is set only here and is not read from the series, so changing
        ' a series color means changing the matching color here too.
        If chkCanal_1.Checked Then
            NlineCanal1.Visible = True
            oNLegendItem = New NLegendItemCellData
            oNLegendItem.Text = "Canal 1"
            oNLegendItem.TextStyle.FontStyle = New NFontStyle("Arial", 9, FontStyle.Regular)
            oNLegendItem.MarkShape = LegendMarkShape.Rectangle
            oNLegendItem.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
            oNLegendItem.MarkLineStyle.Color = Color.Brown
            oNLegendBase.Data.Items.Add(oNLegendItem)
        Else
            NlineCanal1.Visible = False
            ' A hidden channel's text box is blanked so it shows no value for a series that is no
            ' longer drawn.
            txtCanal_1.Text = ""
        End If
        If chkCanal_2.Checked Then
            NlineCanal2.Visible = True
            oNLegendItem = New NLegendItemCellData
            oNLegendItem.Text = "Canal 2"
            oNLegendItem.TextStyle.FontStyle = New NFontStyle("Arial", 9, FontStyle.Regular)
            oNLegendItem.MarkShape = LegendMarkShape.Rectangle
            oNLegendItem.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
            oNLegendItem.MarkLineStyle.Color = Color.DarkBlue
            oNLegendBase.Data.Items.Add(oNLegendItem)
        Else
            NlineCanal2.Visible = False
            txtCanal_2.Text = ""
        End If
        If chkCanal_3.Checked Then
            NlineCanal3.Visible = True
            oNLegendItem = New NLegendItemCellData
            oNLegendItem.Text = "Canal 3"
            oNLegendItem.TextStyle.FontStyle = New NFontStyle("Arial", 9, FontStyle.Regular)
            oNLegendItem.MarkShape = LegendMarkShape.Rectangle
            oNLegendItem.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
            oNLegendItem.MarkLineStyle.Color = Color.DarkCyan
            oNLegendBase.Data.Items.Add(oNLegendItem)
        Else
            NlineCanal3.Visible = False
            txtCanal_3.Text = ""
        End If
        If chkCanal_4.Checked Then
            NlineCanal4.Visible = True
            oNLegendItem = New NLegendItemCellData
            oNLegendItem.Text = "Canal 4"
            oNLegendItem.TextStyle.FontStyle = New NFontStyle("Arial", 9, FontStyle.Regular)
            oNLegendItem.MarkShape = LegendMarkShape.Rectangle
            oNLegendItem.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
            oNLegendItem.MarkLineStyle.Color = Color.DarkGoldenrod
            oNLegendBase.Data.Items.Add(oNLegendItem)
        Else
            NlineCanal4.Visible = False
            txtCanal_4.Text = ""
        End If
        If chkCanal_5.Checked Then
            NlineCanal5.Visible = True
            oNLegendItem = New NLegendItemCellData
            oNLegendItem.Text = "Canal 5"
            oNLegendItem.TextStyle.FontStyle = New NFontStyle("Arial", 9, FontStyle.Regular)
            oNLegendItem.MarkShape = LegendMarkShape.Rectangle
            oNLegendItem.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
            oNLegendItem.MarkLineStyle.Color = Color.DarkGray
            oNLegendBase.Data.Items.Add(oNLegendItem)
        Else
            NlineCanal5.Visible = False
            txtCanal_5.Text = ""
        End If
        If chkCanal_6.Checked Then
            NlineCanal6.Visible = True
            oNLegendItem = New NLegendItemCellData
            oNLegendItem.Text = "Canal 6"
            oNLegendItem.TextStyle.FontStyle = New NFontStyle("Arial", 9, FontStyle.Regular)
            oNLegendItem.MarkShape = LegendMarkShape.Rectangle
            oNLegendItem.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
            oNLegendItem.MarkLineStyle.Color = Color.DarkGreen
            oNLegendBase.Data.Items.Add(oNLegendItem)
        Else
            NlineCanal6.Visible = False
            txtCanal_6.Text = ""
        End If
        If chkCanal_7.Checked Then
            NlineCanal7.Visible = True
            oNLegendItem = New NLegendItemCellData
            oNLegendItem.Text = "Canal 7"
            oNLegendItem.TextStyle.FontStyle = New NFontStyle("Arial", 9, FontStyle.Regular)
            oNLegendItem.MarkShape = LegendMarkShape.Rectangle
            oNLegendItem.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
            oNLegendItem.MarkLineStyle.Color = Color.DarkKhaki
            oNLegendBase.Data.Items.Add(oNLegendItem)
        Else
            NlineCanal7.Visible = False
            txtCanal_7.Text = ""
        End If
        If chkCanal_8.Checked Then
            NlineCanal8.Visible = True
            oNLegendItem = New NLegendItemCellData
            oNLegendItem.Text = "Canal 8"
            oNLegendItem.TextStyle.FontStyle = New NFontStyle("Arial", 9, FontStyle.Regular)
            oNLegendItem.MarkShape = LegendMarkShape.Rectangle
            oNLegendItem.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
            oNLegendItem.MarkLineStyle.Color = Color.DarkMagenta
            oNLegendBase.Data.Items.Add(oNLegendItem)
        Else
            NlineCanal8.Visible = False
            txtCanal_8.Text = ""
        End If
        If chkCanal_9.Checked Then
            NlineCanal9.Visible = True
            oNLegendItem = New NLegendItemCellData
            oNLegendItem.Text = "Canal 9"
            oNLegendItem.TextStyle.FontStyle = New NFontStyle("Arial", 9, FontStyle.Regular)
            oNLegendItem.MarkShape = LegendMarkShape.Rectangle
            oNLegendItem.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
            oNLegendItem.MarkLineStyle.Color = Color.DarkOrange
            oNLegendBase.Data.Items.Add(oNLegendItem)
        Else
            NlineCanal9.Visible = False
            txtCanal_9.Text = ""
        End If
        If chkCanal_10.Checked Then
            NlineCanal10.Visible = True
            oNLegendItem = New NLegendItemCellData
            oNLegendItem.Text = "Canal 10"
            oNLegendItem.TextStyle.FontStyle = New NFontStyle("Arial", 9, FontStyle.Regular)
            oNLegendItem.MarkShape = LegendMarkShape.Rectangle
            oNLegendItem.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
            oNLegendItem.MarkLineStyle.Color = Color.DarkRed
            oNLegendBase.Data.Items.Add(oNLegendItem)
        Else
            NlineCanal10.Visible = False
            txtCanal_10.Text = ""
        End If
        If chkCanal_11.Checked Then
            NlineCanal11.Visible = True
            oNLegendItem = New NLegendItemCellData
            oNLegendItem.Text = "Canal 11"
            oNLegendItem.TextStyle.FontStyle = New NFontStyle("Arial", 9, FontStyle.Regular)
            oNLegendItem.MarkShape = LegendMarkShape.Rectangle
            oNLegendItem.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
            oNLegendItem.MarkLineStyle.Color = Color.DarkSalmon
            oNLegendBase.Data.Items.Add(oNLegendItem)
        Else
            NlineCanal11.Visible = False
            txtCanal_11.Text = ""
        End If
        If chkCanal_12.Checked Then
            NlineCanal12.Visible = True
            oNLegendItem = New NLegendItemCellData
            oNLegendItem.Text = "Canal 12"
            oNLegendItem.TextStyle.FontStyle = New NFontStyle("Arial", 9, FontStyle.Regular)
            oNLegendItem.MarkShape = LegendMarkShape.Rectangle
            oNLegendItem.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
            oNLegendItem.MarkLineStyle.Color = Color.DarkSeaGreen
            oNLegendBase.Data.Items.Add(oNLegendItem)
        Else
            NlineCanal12.Visible = False
            txtCanal_12.Text = ""
        End If
        If chkCanal_13.Checked Then
            NlineCanal13.Visible = True
            oNLegendItem = New NLegendItemCellData
            oNLegendItem.Text = "Canal 13"
            oNLegendItem.TextStyle.FontStyle = New NFontStyle("Arial", 9, FontStyle.Regular)
            oNLegendItem.MarkShape = LegendMarkShape.Rectangle
            oNLegendItem.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
            oNLegendItem.MarkLineStyle.Color = Color.DarkTurquoise
            oNLegendBase.Data.Items.Add(oNLegendItem)
        Else
            NlineCanal13.Visible = False
            txtCanal_13.Text = ""
        End If
        If chkCanal_14.Checked Then
            NlineCanal14.Visible = True
            oNLegendItem = New NLegendItemCellData
            oNLegendItem.Text = "Canal 14"
            oNLegendItem.TextStyle.FontStyle = New NFontStyle("Arial", 9, FontStyle.Regular)
            oNLegendItem.MarkShape = LegendMarkShape.Rectangle
            oNLegendItem.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
            oNLegendItem.MarkLineStyle.Color = Color.DarkViolet
            oNLegendBase.Data.Items.Add(oNLegendItem)
        Else
            NlineCanal14.Visible = False
            txtCanal_14.Text = ""
        End If
        If chkCanal_15.Checked Then
            NlineCanal15.Visible = True
            oNLegendItem = New NLegendItemCellData
            oNLegendItem.Text = "Canal 15"
            oNLegendItem.TextStyle.FontStyle = New NFontStyle("Arial", 9, FontStyle.Regular)
            oNLegendItem.MarkShape = LegendMarkShape.Rectangle
            oNLegendItem.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
            oNLegendItem.MarkLineStyle.Color = Color.DeepPink
            oNLegendBase.Data.Items.Add(oNLegendItem)
        Else
            NlineCanal15.Visible = False
            txtCanal_15.Text = ""
        End If
        If chkCanal_16.Checked Then
            NlineCanal16.Visible = True
            oNLegendItem = New NLegendItemCellData
            oNLegendItem.Text = "Canal 16"
            oNLegendItem.TextStyle.FontStyle = New NFontStyle("Arial", 9, FontStyle.Regular)
            oNLegendItem.MarkShape = LegendMarkShape.Rectangle
            oNLegendItem.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
            oNLegendItem.MarkLineStyle.Color = Color.LightBlue
            oNLegendBase.Data.Items.Add(oNLegendItem)
        Else
            NlineCanal16.Visible = False
            txtCanal_16.Text = ""
        End If
        ' Unlike the channel entries, this entry sets no font style, so its text keeps the legend
        ' item's default font.
        If chkTempAmb.Checked Then
            NlineTempAmb.Visible = True
            oNLegendItem = New NLegendItemCellData
            oNLegendItem.Text = "Temp Amb"
            oNLegendItem.MarkShape = LegendMarkShape.Rectangle
            oNLegendItem.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
            oNLegendItem.MarkLineStyle.Color = Color.Magenta
            oNLegendBase.Data.Items.Add(oNLegendItem)
        Else
            NlineTempAmb.Visible = False
            txtTempAmb.Text = ""
        End If
        ' One repaint after all visibility and legend changes, rather than one per series.
        Me.chartControl.Refresh()
    End Sub


    ''' <summary>
    ''' The table must have at least one row and a Date_Time column, with the first row holding the
    ''' earliest time and the last row the latest. If the argument is omitted (Nothing) or the table
    ''' is empty, the row access throws; a catch block prints the message and nothing on the form
    ''' changes.
    ''' </summary>
    Private Sub UpdateAxis(Optional ByRef pDT_Inicial As DataTable = Nothing)
        ' Nothing is done until m_Chart has been set.
        If m_Chart Is Nothing Then Return
        Try
            Dim dtFinal As Date
            Dim dtInicial As Date
            ' Item returns Object, and its assignment to Date relies on implicit conversion. A
            ' value that cannot convert lands in the general catch.
            dtFinal = pDT_Inicial.Rows(pDT_Inicial.Rows.Count - 1).Item("Date_Time")
            dtInicial = pDT_Inicial.Rows(0).Item("Date_Time")
            Dim tsDTDif As TimeSpan
            tsDTDif = dtFinal - dtInicial
            Dim tsPeriodo As TimeSpan
            Dim DTPaging As NDateTimeAxisPagingView
            ' The option buttons pick the unit: minutes first, then hours, and days otherwise. The
            ' window ends at the last row's time and starts one period earlier. For example, a
            ' last row at 14:00 with 90 minutes chosen gives a window from 12:30 to 14:00.
            If optMinutos.Checked Then
                ' Minutes above 59 carry into hours, so 90 becomes 1 hour 30 minutes. The paging
                ' span is built from the same control value in whole minutes.
                tsPeriodo = New TimeSpan(0, Convert.ToInt32(nUDMinutos.Value), 0)
                DTPaging = New NDateTimeAxisPagingView(dtFinal - tsPeriodo, New NDateTimeSpan(Convert.ToInt32(VB.Fix(nUDMinutos.Value)), NDateTimeUnit.Minute))
            ElseIf optHoras.Checked Then
                tsPeriodo = New TimeSpan(Convert.ToInt32(nUDHoras.Value), 0, 0)
                DTPaging = New NDateTimeAxisPagingView(dtFinal - tsPeriodo, New NDateTimeSpan(Convert.ToInt32(VB.Fix(nUDHoras.Value)), NDateTimeUnit.Hour))
            Else
                ' The five-argument form is days, hours, minutes, seconds and milliseconds, so
                ' only the day count is set.
                tsPeriodo = New TimeSpan(Convert.ToInt32(nUDDias.Value), 0, 0, 0, 0)
                DTPaging = New NDateTimeAxisPagingView(dtFinal - tsPeriodo, New NDateTimeSpan(Convert.ToInt32(VB.Fix(nUDDias.Value)), NDateTimeUnit.Day))
            End If
            ' Enabling the paging view makes the depth axis show only the window rather than the
            ' full range of data.
            DTPaging.Enabled = True
            m_Chart.Axis(StandardAxis.Depth).PagingView = DTPaging
            ' The tool is added only if none is present yet, so calling UpdateAxis many times
            ' never registers more than one scroll tool.
            If Not Me.chartControl.Controller.Tools.OfType(Of Nevron.Chart.WinForm.NAxisScrollTool)().Any() Then Me.chartControl.Controller.Tools.Add(New Nevron.Chart.WinForm.NAxisScrollTool)


            ' The flag stays True across all the label and picker writes below and is set back to
            ' False once they finish.
            fblnControlChart = True
            ' The "HH" format is the 24-hour clock, so a start of 13:05:00
            ' shows as 13:05:00.
            Me.lblTimeInicial.Text = Format(dtFinal - tsPeriodo, "HH:mm:ss")

            ' The time picker and the date picker receive the same full start DateTime.
            Me.dtpTimeInicial.Value = dtFinal - tsPeriodo
            Me.dtpDataInicial.Value = dtFinal - tsPeriodo
            ' The window start is kept here so the span text below is measured from the same value
            ' the pickers received.
            Dim dtInicial2 As Date = dtFinal - tsPeriodo
            ' The end label uses the same 24-hour format as the start label.
            Me.lblTimeFinal.Text = Format(dtFinal, "HH:mm:ss")
            Me.dtpTimeFinal.Value = dtFinal
            Me.dtpDataFinal.Value = dtFinal
            fblnControlChart = False
            ' The span always equals the chosen period, whole days counted as hours. For example,
            ' 90 minutes shows as 01:30:00, and 2 days as 48:00:00.
            Me.MaskedTextBox1.Text = VB.Format(VB.Fix(dtFinal.Subtract(dtInicial2).TotalHours), "00") & ":" & VB.Format(dtFinal.Subtract(dtInicial2).Minutes, "00") & ":" & VB.Format(dtFinal.Subtract(dtInicial2).Seconds, "00")
            ' Repaints so the new paging window appears at once.
            Me.chartControl.Refresh()
        Catch vException As System.IndexOutOfRangeException
            ' Debug.Print writes only in debug builds, so in a release build an empty table
            ' silently leaves the axis and controls as they were.
            Debug.Print(vException.Message)
        Catch vException As Exception
            ' Any other failure, such as a Date_Time value that cannot convert, also stops the
            ' update at that point and is only printed.
            Debug.Print(vException.Message)
        End Try
    End Sub
End Class
