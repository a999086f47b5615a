' Keeps a chart of sixteen channel lines plus an ambient temperature line in step with the form's
' controls. ShowSeriesChart reads each check box, shows or hides the matching line series,
' rebuilds the legend by hand with one entry per shown series and clears the value text box of
' each hidden one. UpdateAxis takes a table of readings and treats the Date_Time of its last row
' as the end of the window. It sets a paging view on the X axis that covers the chosen number of
' minutes, hours or days back from that point. It then mirrors the window's start, end and length
' in the labels, pickers and masked text box. Both methods end by refreshing the chart so their
' changes are drawn.
Option Strict Off
Option Explicit On
Imports System.Threading.Thread

Imports Nevron
Imports Nevron.Chart
Imports Nevron.Chart.WinForm
Imports Nevron.GraphicsCore

Imports System.Data.OleDb
Partial Public Class frmWUC712_Chart
    Inherits System.Windows.Forms.Form

#Region "Declarações Chart"

#End Region

    ''' <summary>
    ''' Rebuilds the legend from scratch on each call, so it can run after any check box change
    ''' without leaving stale or duplicate entries. The seventeen blocks are independent and run
    ''' from Canal 1 to Canal 16 and then Temp Amb, which is also the order of the legend entries.
    ''' </summary>
    Private Sub ShowSeriesChart()

        ' Get the legend.
        Dim legend As NLegend = chartControl.Legends(0)
        ' The legend is made visible on every call. Because the mode is set to manual below, it
        ' lists only the items this method adds, so a hidden series gets no entry.
        legend.Visible = True

        ' Set the legend mode to manual.
        legend.Mode = LegendMode.Manual

        ' Clear the legend items.
        legend.Data.Items.Clear()

        ' Add items to the legend that correspond to the series.
        If chkCanal_1.Checked = True Then
            ' A checked channel shows its line and gets a legend entry with a 3 pixel line mark.
            ' This method sets only the mark colour (Brown here), not the series colour, so the
            ' two must be kept in agreement wherever the series is styled.
            NlineCanal1.Visible = True
            Dim item As New NLegendItemCellData
            item.Text = "Canal 1"
            item.TextStyle.FontStyle = New NFontStyle("Arial", 9, Drawing.FontStyle.Regular)
            item.MarkShape = LegendMarkShape.Line
            item.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
            item.MarkLineStyle.Color = Drawing.Color.Brown
            legend.Data.Items.Add(item)
        Else
            ' An unchecked channel is hidden and its value text box is emptied, so no reading is
            ' left showing for a line that is not drawn.
            NlineCanal1.Visible = False
            txtCanal_1.Text = ""
        End If

        ' The other channels follow the same pattern as Canal 1. Only the series, text box, label
        ' text and mark colour change.
        If chkCanal_2.Checked = True Then
            NlineCanal2.Visible = True
            Dim item As New NLegendItemCellData
            item.Text = "Canal 2"
            item.TextStyle.FontStyle = New NFontStyle("Arial", 9, Drawing.FontStyle.Regular)
            item.MarkShape = LegendMarkShape.Line
            item.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
            item.MarkLineStyle.Color = Drawing.Color.DarkBlue
            legend.Data.Items.Add(item)
        Else
            NlineCanal2.Visible = False
            txtCanal_2.Text = ""
        End If

        If chkCanal_3.Checked = True Then
            NlineCanal3.Visible = True
            Dim item As New NLegendItemCellData
            item.Text = "Canal 3"
            item.TextStyle.FontStyle = New NFontStyle("Arial", 9, Drawing.FontStyle.Regular)
            item.MarkShape = LegendMarkShape.Line
            item.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
            item.MarkLineStyle.Color = Drawing.Color.DarkCyan
            legend.Data.Items.Add(item)
        Else
            NlineCanal3.Visible = False
            txtCanal_3.Text = ""
        End If

        If chkCanal_4.Checked = True Then
            NlineCanal4.Visible = True
            Dim item As New NLegendItemCellData
            item.Text = "Canal 4"
            item.TextStyle.FontStyle = New NFontStyle("Arial", 9, Drawing.FontStyle.Regular)
            item.MarkShape = LegendMarkShape.Line
            item.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
            item.MarkLineStyle.Color = Drawing.Color.DarkGoldenrod
            legend.Data.Items.Add(item)
        Else
            NlineCanal4.Visible = False
            txtCanal_4.Text = ""
        End If

        If chkCanal_5.Checked = True Then
            NlineCanal5.Visible = True
            Dim item As New NLegendItemCellData
            item.Text = "Canal 5"
            item.TextStyle.FontStyle = New NFontStyle("Arial", 9, Drawing.FontStyle.Regular)
            item.MarkShape = LegendMarkShape.Line
            item.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
            item.MarkLineStyle.Color = Drawing.Color.DarkGray
            legend.Data.Items.Add(item)
        Else
            NlineCanal5.Visible = False
            txtCanal_5.Text = ""
        End If

        If chkCanal_6.Checked = True Then
            NlineCanal6.Visible = True
            Dim item As New NLegendItemCellData
            item.Text = "Canal 6"
            item.TextStyle.FontStyle = New NFontStyle("Arial", 9, Drawing.FontStyle.Regular)
            item.MarkShape = LegendMarkShape.Line
            item.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
            item.MarkLineStyle.Color = Drawing.Color.DarkGreen
            legend.Data.Items.Add(item)
        Else
            NlineCanal6.Visible = False
            txtCanal_6.Text = ""
        End If

        If chkCanal_7.Checked = True Then
            NlineCanal7.Visible = True
            Dim item As New NLegendItemCellData
            item.Text = "Canal 7"
            item.TextStyle.FontStyle = New NFontStyle("Arial", 9, Drawing.FontStyle.Regular)
            item.MarkShape = LegendMarkShape.Line
            item.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
            item.MarkLineStyle.Color = Drawing.Color.DarkKhaki
            legend.Data.Items.Add(item)
        Else
            NlineCanal7.Visible = False
            txtCanal_7.Text = ""
        End If

        If chkCanal_8.Checked = True Then
            NlineCanal8.Visible = True
            Dim item As New NLegendItemCellData
            item.Text = "Canal 8"
            item.TextStyle.FontStyle = New NFontStyle("Arial", 9, Drawing.FontStyle.Regular)
            item.MarkShape = LegendMarkShape.Line
            item.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
            item.MarkLineStyle.Color = Drawing.Color.DarkMagenta
            legend.Data.Items.Add(item)
        Else
            NlineCanal8.Visible = False
            txtCanal_8.Text = ""
        End If

        If chkCanal_9.Checked = True Then
            NlineCanal9.Visible = True
            Dim item As New NLegendItemCellData
            item.Text = "Canal 9"
            item.TextStyle.FontStyle = New NFontStyle("Arial", 9, Drawing.FontStyle.Regular)
            item.MarkShape = LegendMarkShape.Line
            item.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
            item.MarkLineStyle.Color = Drawing.Color.DarkOrange
            legend.Data.Items.Add(item)
        Else
            NlineCanal9.Visible = False
            txtCanal_9.Text = ""
        End If

        If chkCanal_10.Checked = True Then
            NlineCanal10.Visible = True
            Dim item As New NLegendItemCellData
            item.Text = "Canal 10"
            item.TextStyle.FontStyle = New NFontStyle("Arial", 9, Drawing.FontStyle.Regular)
            item.MarkShape = LegendMarkShape.Line
            item.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
            item.MarkLineStyle.Color = Drawing.Color.DarkRed
            legend.Data.Items.Add(item)
        Else
            NlineCanal10.Visible = False
            txtCanal_10.Text = ""
        End If

        If chkCanal_11.Checked = True Then
            NlineCanal11.Visible = True
            Dim item As New NLegendItemCellData
            item.Text = "Canal 11"
            item.TextStyle.FontStyle = New NFontStyle("Arial", 9, Drawing.FontStyle.Regular)
            item.MarkShape = LegendMarkShape.Line
            item.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
            item.MarkLineStyle.Color = Drawing.Color.DarkSalmon
            legend.Data.Items.Add(item)
        Else
            NlineCanal11.Visible = False
            txtCanal_11.Text = ""
        End If

        If chkCanal_12.Checked = True Then
            NlineCanal12.Visible = True
            Dim item As New NLegendItemCellData
            item.Text = "Canal 12"
            item.TextStyle.FontStyle = New NFontStyle("Arial", 9, Drawing.FontStyle.Regular)
            item.MarkShape = LegendMarkShape.Line
            item.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
            item.MarkLineStyle.Color = Drawing.Color.DarkSeaGreen
            legend.Data.Items.Add(item)
        Else
            NlineCanal12.Visible = False
            txtCanal_12.Text = ""
        End If

        If chkCanal_13.Checked = True Then
            NlineCanal13.Visible = True
            Dim item As New NLegendItemCellData
            item.Text = "Canal 13"
            item.TextStyle.FontStyle = New NFontStyle("Arial", 9, Drawing.FontStyle.Regular)
            item.MarkShape = LegendMarkShape.Line
            item.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
            item.MarkLineStyle.Color = Drawing.Color.DarkTurquoise
            legend.Data.Items.Add(item)
        Else
            NlineCanal13.Visible = False
            txtCanal_13.Text = ""
        End If

        If chkCanal_14.Checked = True Then
            NlineCanal14.Visible = True
            Dim item As New NLegendItemCellData
            item.Text = "Canal 14"
            item.TextStyle.FontStyle = New NFontStyle("Arial", 9, Drawing.FontStyle.Regular)
            item.MarkShape = LegendMarkShape.Line
            item.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
            item.MarkLineStyle.Color = Drawing.Color.DarkViolet
            legend.Data.Items.Add(item)
        Else
            NlineCanal14.Visible = False
            txtCanal_14.Text = ""
        End If

        If chkCanal_15.Checked = True Then
            NlineCanal15.Visible = True
            Dim item As New NLegendItemCellData
            item.Text = "Canal 15"
            item.TextStyle.FontStyle = New NFontStyle("Arial", 9, Drawing.FontStyle.Regular)
            item.MarkShape = LegendMarkShape.Line
            item.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
            item.MarkLineStyle.Color = Drawing.Color.DeepPink
            legend.Data.Items.Add(item)
        Else
            NlineCanal15.Visible = False
            txtCanal_15.Text = ""
        End If

        If chkCanal_16.Checked = True Then
            NlineCanal16.Visible = True
            Dim item As New NLegendItemCellData
            item.Text = "Canal 16"
            item.TextStyle.FontStyle = New NFontStyle("Arial", 9, Drawing.FontStyle.Regular)
            item.MarkShape = LegendMarkShape.Line
            item.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
            item.MarkLineStyle.Color = Drawing.Color.LightBlue
            legend.Data.Items.Add(item)
        Else
            NlineCanal16.Visible = False
            txtCanal_16.Text = ""
        End If

        If chkTempAmb.Checked = True Then
            NlineTempAmb.Visible = True
            Dim item As New NLegendItemCellData
            ' Unlike the channel entries, the Temp Amb entry sets no font style, so its text keeps
            ' the legend item's default style.
            item.Text = "Temp Amb"
            item.MarkShape = LegendMarkShape.Line
            item.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
            item.MarkLineStyle.Color = Drawing.Color.Magenta
            legend.Data.Items.Add(item)
        Else
            NlineTempAmb.Visible = False
            txtTempAmb.Text = ""
        End If

        ' Refresh the chart.
        chartControl.Refresh()
    End Sub

    ''' <summary>
    ''' Atualiza intervalo do eixo X
    ''' </summary>
    ''' <param name="pDT_Inicial">DataTable </param>
    Private Sub UpdateAxis(Optional ByRef pDT_Inicial As DataTable = Nothing)

        ' Returns before the table is touched when the chart object has not been set, so a call
        ' made before the chart exists does nothing.
        If m_Chart Is Nothing Then
            Return
        End If

        ' Failures are only written to the debug output. For a Nothing or empty table the first
        ' failing statement comes before any control is changed, so the chart and controls stay as
        ' they were.
        Try
            Dim DataTimeInicial As Date
            Dim DataTimeFinal As Date

            ' The window always ends at the last row's Date_Time and starts counting back from it.
            ' The rows must therefore be in ascending time order for the window to end at the
            ' newest reading, and the table must have a Date_Time column.
            DataTimeInicial = pDT_Inicial.Rows(pDT_Inicial.Rows.Count - 1)("Date_Time")
            DataTimeFinal = pDT_Inicial.Rows(0)("Date_Time")

            Dim TimeSpan As TimeSpan = DataTimeInicial - DataTimeFinal

            Dim dblTiSpan As System.TimeSpan
            Dim nNDateTimeAxisPagingView As NDateTimeAxisPagingView

            ' The option buttons pick the unit, and the days branch runs whenever neither minutes
            ' nor hours is checked. In each branch the TimeSpan gives the window start and the
            ' NDateTimeSpan gives the paging range, both from the same control. CType rounds a
            ' fractional Decimal while Fix truncates, so the two counts agree for whole values.
            ' For example, a last row at 10:00:00 with hours chosen and nUDHoras at 2 gives a view
            ' from 08:00:00 spanning two hours.
            If optMinutos.Checked = True Then
                dblTiSpan = New TimeSpan(0, CType(nUDMinutos.Value, Int32), 0)
                nNDateTimeAxisPagingView = New NDateTimeAxisPagingView(DataTimeInicial - dblTiSpan, _
                        New NDateTimeSpan(CInt(Fix(nUDMinutos.Value)), NDateTimeUnit.Minute))
            ElseIf optHoras.Checked = True Then
                dblTiSpan = New TimeSpan(CType(nUDHoras.Value, Int32), 0, 0)
                nNDateTimeAxisPagingView = New NDateTimeAxisPagingView(DataTimeInicial - dblTiSpan, _
                        New NDateTimeSpan(CInt(Fix(nUDHoras.Value)), NDateTimeUnit.Hour))
            Else
                ' The five-argument TimeSpan constructor takes days, hours, minutes, seconds and
                ' milliseconds, so only whole days are set here.
                dblTiSpan = New TimeSpan(CType(nUDDias.Value, Int32), 0, 0, 0, 0)
                nNDateTimeAxisPagingView = New NDateTimeAxisPagingView(DataTimeInicial - dblTiSpan, _
                                          New NDateTimeSpan(CInt(Fix(nUDDias.Value)), NDateTimeUnit.Day))
            End If
            ' The enabled view replaces any earlier paging view on the primary X axis, so each
            ' call resets the visible window rather than adding to it.
            nNDateTimeAxisPagingView.Enabled = True
            m_Chart.Axis(StandardAxis.PrimaryX).PagingView = nNDateTimeAxisPagingView

            ' The axis scroll tool is added only when no NAxisScrollTool is already registered
            ' with the controller, so repeated calls do not stack duplicate tools.
            If Not chartControl.Controller.Tools.OfType(Of NAxisScrollTool)().Any() Then chartControl.Controller.Tools.Add(New NAxisScrollTool)

            ' The flag is True while the labels and pickers are written and is set back to False
            ' afterwards. Setting a DateTimePicker's Value raises its ValueChanged event at once,
            ' so any handler run by these assignments sees the flag as True.
            fblnControlChart = True
            lblTimeInicial.Text = Format(DataTimeInicial - dblTiSpan, "HH:mm:ss")
            ' The time picker and the date picker both receive the full start DateTime.
            dtpTimeInicial.Value = DataTimeInicial - dblTiSpan
            dtpDataInicial.Value = DataTimeInicial - dblTiSpan

            Dim tspInicial As Date
            tspInicial = (DataTimeInicial - dblTiSpan)


            ' The end side shows the last row's time itself, with HH giving a 24 hour clock. In
            ' the two hour example the labels read 08:00:00 and 10:00:00.
            lblTimeFinal.Text = Format(DataTimeInicial, "HH:mm:ss")
            dtpTimeFinal.Value = DataTimeInicial
            dtpDataFinal.Value = DataTimeInicial
            fblnControlChart = False
            ' Shows the window length in hours, minutes and seconds. For example, a 90 minute
            ' window gives 01:30:00 and a 2 day window 48:00:00.
            MaskedTextBox1.Text = String.Format("{0:00}:{1:00}:{2:00}", Math.Floor((DataTimeInicial - tspInicial).TotalHours), (DataTimeInicial - tspInicial).Minutes, (DataTimeInicial - tspInicial).Seconds)

            ' Redraws the chart so the new paging view and axis range appear on screen.
            chartControl.Refresh()

        Catch ex As System.IndexOutOfRangeException
            ' An empty table ends up here, because Rows.Count - 1 is -1 and the DataRowCollection
            ' indexer rejects that position with IndexOutOfRangeException.
            Debug.Print(ex.Message)
        Catch ex As Exception
            ' A table passed as Nothing, which is the default of the optional parameter, fails on
            ' its Rows access with a NullReferenceException and ends up here.
            Debug.Print(ex.Message)
        End Try

    End Sub


End Class
