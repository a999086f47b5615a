' Loads one recorded run from a Jet database file and plots it: the rows for the chosen Sequencia
' are loaded into a DataTable, which fills seventeen line series (sixteen channels plus ambient
' temperature) that all share the Date_Time column as X. The X axis is then given a date-time
' scale with fixed label formatting, a paging view sized from the time span between the first and
' last rows, and a scroll bar. The form's start and end labels, date-time pickers and duration box
' are then set to that span. fblnControlChart is True while the load runs, and is reset at the end
' and in both Catch blocks.
Imports System.Data.OleDb
Imports Nevron.Chart
Imports Nevron.Chart.WinForm
Imports Nevron.GraphicsCore
Imports Nevron.Dom
Imports Nevron

Partial Public Class frmWUC712_Chart
    Inherits System.Windows.Forms.Form

    Public Sub SubHistoricoWUC712Chart()
        Try
            ' Set before any database or chart work, so it is already True if an exception is
            ' thrown.
            fblnControlChart = True
            Dim dbConexao As OleDbConnection = New OleDbConnection()
            Dim dbCommand As OleDbCommand = New OleDbCommand()
            Dim dbDataAdapter As OleDbDataAdapter = New OleDbDataAdapter()

            ' The Jet 4.0 provider opens the file at the path held in gstructDadosTrend. The
            ' connection is never opened explicitly because DataAdapter.Fill opens a closed
            ' connection itself and closes it again afterwards.
            dbConexao.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstructDadosTrend.strPathFileHistoricoTrend
            dbCommand.Connection = dbConexao

            ' Only rows of the selected Sequencia are read, ordered by IndexTotal. Later steps
            ' take the start and end times from the first and last row, so they depend on this
            ' ordering.
            dbCommand.CommandText = "Select * From WUC712_Grafico Where Sequencia = " & gstructDadosTrend.sintHistoricoSequencia & " ORDER BY IndexTotal ASC  ;"
            dbDataAdapter.SelectCommand = dbCommand
            '
            ' Creates a new DataTable.
            '
            Dim theDataTable As DataTable = New DataTable()
            '
            ' Fills the data table with the result of the Selects query.
            '
            dbDataAdapter.Fill(theDataTable)

            ' Each series is cleared before it is filled, so calling this method again replaces
            ' the plotted data rather than appending to it. Y values come from the channel column
            ' and X values from Date_Time, so point n of every series belongs to row n of the
            ' table.
            NlineCanal1.Values.Clear()
            NlineCanal1.Values.FillFromDataTable(theDataTable, "Canal_1")
            NlineCanal1.XValues.Clear()
            NlineCanal1.XValues.FillFromDataTable(theDataTable, "Date_Time")

            NlineCanal2.Values.Clear()
            NlineCanal2.Values.FillFromDataTable(theDataTable, "Canal_2")
            NlineCanal2.XValues.Clear()
            NlineCanal2.XValues.FillFromDataTable(theDataTable, "Date_Time")

            NlineCanal3.Values.Clear()
            NlineCanal3.Values.FillFromDataTable(theDataTable, "Canal_3")
            NlineCanal3.XValues.Clear()
            NlineCanal3.XValues.FillFromDataTable(theDataTable, "Date_Time")

            NlineCanal4.Values.Clear()
            NlineCanal4.Values.FillFromDataTable(theDataTable, "Canal_4")
            NlineCanal4.XValues.Clear()
            NlineCanal4.XValues.FillFromDataTable(theDataTable, "Date_Time")

            NlineCanal5.Values.Clear()
            NlineCanal5.Values.FillFromDataTable(theDataTable, "Canal_5")
            NlineCanal5.XValues.Clear()
            NlineCanal5.XValues.FillFromDataTable(theDataTable, "Date_Time")

            NlineCanal6.Values.Clear()
            NlineCanal6.Values.FillFromDataTable(theDataTable, "Canal_6")
            NlineCanal6.XValues.Clear()
            NlineCanal6.XValues.FillFromDataTable(theDataTable, "Date_Time")

            NlineCanal7.Values.Clear()
            NlineCanal7.Values.FillFromDataTable(theDataTable, "Canal_7")
            NlineCanal7.XValues.Clear()
            NlineCanal7.XValues.FillFromDataTable(theDataTable, "Date_Time")

            NlineCanal8.Values.Clear()
            NlineCanal8.Values.FillFromDataTable(theDataTable, "Canal_8")
            NlineCanal8.XValues.Clear()
            NlineCanal8.XValues.FillFromDataTable(theDataTable, "Date_Time")

            NlineCanal9.Values.Clear()
            NlineCanal9.Values.FillFromDataTable(theDataTable, "Canal_9")
            NlineCanal9.XValues.Clear()
            NlineCanal9.XValues.FillFromDataTable(theDataTable, "Date_Time")

            NlineCanal10.Values.Clear()
            NlineCanal10.Values.FillFromDataTable(theDataTable, "Canal_10")
            NlineCanal10.XValues.Clear()
            NlineCanal10.XValues.FillFromDataTable(theDataTable, "Date_Time")

            NlineCanal11.Values.Clear()
            NlineCanal11.Values.FillFromDataTable(theDataTable, "Canal_11")
            NlineCanal11.XValues.Clear()
            NlineCanal11.XValues.FillFromDataTable(theDataTable, "Date_Time")

            NlineCanal12.Values.Clear()
            NlineCanal12.Values.FillFromDataTable(theDataTable, "Canal_12")
            NlineCanal12.XValues.Clear()
            NlineCanal12.XValues.FillFromDataTable(theDataTable, "Date_Time")

            NlineCanal13.Values.Clear()
            NlineCanal13.Values.FillFromDataTable(theDataTable, "Canal_13")
            NlineCanal13.XValues.Clear()
            NlineCanal13.XValues.FillFromDataTable(theDataTable, "Date_Time")

            NlineCanal14.Values.Clear()
            NlineCanal14.Values.FillFromDataTable(theDataTable, "Canal_14")
            NlineCanal14.XValues.Clear()
            NlineCanal14.XValues.FillFromDataTable(theDataTable, "Date_Time")

            NlineCanal15.Values.Clear()
            NlineCanal15.Values.FillFromDataTable(theDataTable, "Canal_15")
            NlineCanal15.XValues.Clear()
            NlineCanal15.XValues.FillFromDataTable(theDataTable, "Date_Time")

            NlineCanal16.Values.Clear()
            NlineCanal16.Values.FillFromDataTable(theDataTable, "Canal_16")
            NlineCanal16.XValues.Clear()
            NlineCanal16.XValues.FillFromDataTable(theDataTable, "Date_Time")

            ' Ambient temperature uses the same Date_Time X values as the channels, so all
            ' seventeen series line up on one time axis.
            NlineTempAmb.Values.Clear()
            NlineTempAmb.Values.FillFromDataTable(theDataTable, "TempAmbiente")
            NlineTempAmb.XValues.Clear()
            NlineTempAmb.XValues.FillFromDataTable(theDataTable, "Date_Time")

            ' Called only after every series holds the newly loaded rows.
            Call AjusteScalaEixos()

            '
            ' Configure The eixoX
            '
            Dim DateTimeScaleConfigurator As NDateTimeScaleConfigurator = New NDateTimeScaleConfigurator
            ' With unit-sensitive formatting off, every label uses the single pattern set below,
            ' whatever the zoom level.
            DateTimeScaleConfigurator.EnableUnitSensitiveFormatting = False
            ' "HH" is the 24-hour clock, so 13:05:00 and
            ' 01:05:00 show different labels.
            DateTimeScaleConfigurator.LabelValueFormatter = New NDateTimeValueFormatter("dd/MM/yy HH:mm:ss")
            ' Labels are turned 45 degrees relative to the view, so the long date-and-time strings
            ' don't overlap.
            DateTimeScaleConfigurator.LabelStyle.Angle = New NScaleLabelAngle(ScaleLabelAngleMode.View, 45)
            DateTimeScaleConfigurator.LabelStyle.TextStyle.FontStyle = New NFontStyle("Arial", 8, System.Drawing.FontStyle.Bold)
            ' A new configurator is built on every call and replaces whatever the axis had before.
            m_Chart.Axis(StandardAxis.PrimaryX).ScaleConfigurator = DateTimeScaleConfigurator

            ' Every series gets the same MostrarMarcador_Valor call with both flags False and is
            ' bound to the primary Y axis. Channels 1 to 3 keep the names they already have, while
            ' channels 4 to 16 and the ambient series are named here.
            Call MostrarMarcador_Valor(Me.NlineCanal1, False, False)
            Me.NlineCanal1.DisplayOnAxis(StandardAxis.PrimaryY, True)

            Call MostrarMarcador_Valor(Me.NlineCanal2, False, False)
            Me.NlineCanal2.DisplayOnAxis(StandardAxis.PrimaryY, True)

            Call MostrarMarcador_Valor(Me.NlineCanal3, False, False)
            Me.NlineCanal3.DisplayOnAxis(StandardAxis.PrimaryY, True)

            Call MostrarMarcador_Valor(Me.NlineCanal4, False, False)
            Me.NlineCanal4.DisplayOnAxis(StandardAxis.PrimaryY, True)
            Me.NlineCanal4.Name = "Canal 4"

            Call MostrarMarcador_Valor(Me.NlineCanal5, False, False)
            Me.NlineCanal5.DisplayOnAxis(StandardAxis.PrimaryY, True)
            Me.NlineCanal5.Name = "Canal 5"

            Call MostrarMarcador_Valor(Me.NlineCanal6, False, False)
            Me.NlineCanal6.DisplayOnAxis(StandardAxis.PrimaryY, True)
            Me.NlineCanal6.Name = "Canal 6"

            Call MostrarMarcador_Valor(Me.NlineCanal7, False, False)
            Me.NlineCanal7.DisplayOnAxis(StandardAxis.PrimaryY, True)
            Me.NlineCanal7.Name = "Canal 7"

            Call MostrarMarcador_Valor(Me.NlineCanal8, False, False)
            Me.NlineCanal8.DisplayOnAxis(StandardAxis.PrimaryY, True)
            Me.NlineCanal8.Name = "Canal 8"

            Call MostrarMarcador_Valor(Me.NlineCanal9, False, False)
            Me.NlineCanal9.DisplayOnAxis(StandardAxis.PrimaryY, True)
            Me.NlineCanal9.Name = "Canal 9"

            Call MostrarMarcador_Valor(Me.NlineCanal10, False, False)
            Me.NlineCanal10.DisplayOnAxis(StandardAxis.PrimaryY, True)
            Me.NlineCanal10.Name = "Canal 10"

            Call MostrarMarcador_Valor(Me.NlineCanal11, False, False)
            Me.NlineCanal11.DisplayOnAxis(StandardAxis.PrimaryY, True)
            Me.NlineCanal11.Name = "Canal 11"

            Call MostrarMarcador_Valor(Me.NlineCanal12, False, False)
            Me.NlineCanal12.DisplayOnAxis(StandardAxis.PrimaryY, True)
            Me.NlineCanal12.Name = "Canal 12"

            Call MostrarMarcador_Valor(Me.NlineCanal13, False, False)
            Me.NlineCanal13.DisplayOnAxis(StandardAxis.PrimaryY, True)
            Me.NlineCanal13.Name = "Canal 13"

            Call MostrarMarcador_Valor(Me.NlineCanal14, False, False)
            Me.NlineCanal14.DisplayOnAxis(StandardAxis.PrimaryY, True)
            Me.NlineCanal14.Name = "Canal 14"

            Call MostrarMarcador_Valor(Me.NlineCanal15, False, False)
            Me.NlineCanal15.DisplayOnAxis(StandardAxis.PrimaryY, True)
            Me.NlineCanal15.Name = "Canal 15"

            Call MostrarMarcador_Valor(Me.NlineCanal16, False, False)
            Me.NlineCanal16.DisplayOnAxis(StandardAxis.PrimaryY, True)
            Me.NlineCanal16.Name = "Canal 16"

            Call MostrarMarcador_Valor(Me.NlineTempAmb, False, False)
            Me.NlineTempAmb.DisplayOnAxis(StandardAxis.PrimaryY, True)
            Me.NlineTempAmb.Name = "Temp Amb"

            ' If the chart is Nothing, everything below is skipped, including the paging, the
            ' picker updates, the disposals and the reset of fblnControlChart.
            If m_Chart Is Nothing Then
                Return
            End If
            ' Define the StartTime(first date of the historic) and endtime (last date of historic);
            Dim endTime As DateTime = theDataTable.Rows(theDataTable.Rows.Count - 1)("Date_Time") 'Datetime  LastDate 
            Dim startTime As DateTime = theDataTable.Rows(0)("Date_Time") 'DateTime FirstDate
            '
            '   Calculates the difference between the two dates
            '
            Dim diff As TimeSpan = endTime - startTime
            ' Stays Nothing when the span is zero or negative, because no branch below matches.
            ' This happens, for example, with a single row, and the axis then gets no paging view.
            Dim paging As NDateTimeAxisPagingView = Nothing

            ' The largest nonzero unit of the span picks the page size, and only its whole count
            ' is used. For example, 2 days 5 hours gives a 2-day page and a step of (2 * 24) \ 20
            ' = 2 hours. A span shorter than one minute is paged in seconds.
            If diff.Days > 0 Then

                Dim dayDiff As TimeSpan = New TimeSpan(0, diff.Days, 0)
                ' Define the paging view
                paging = New NDateTimeAxisPagingView(startTime, New NDateTimeSpan(Fix(diff.Days), NDateTimeUnit.Day))
                ' set the small change of the view
                paging.SmallChange = New NDateTimeSpan((diff.Days * 24) \ 20, NDateTimeUnit.Hour)
                ' enable the view
                paging.Enabled = True
                paging.AutoSmallChange = True

            ElseIf diff.Hours > 0 Then

                ' Same scheme one unit down. For example, 3 hours 40 minutes gives a 3-hour page
                ' and a step of (3 * 60) \ 20 = 9 minutes. The leftover 40 minutes lie beyond the
                ' first page and are reached by scrolling.
                Dim dayDiff As TimeSpan = New TimeSpan(0, diff.Hours, 0)
                ' Define the paging view
                paging = New NDateTimeAxisPagingView(startTime, New NDateTimeSpan(Fix(diff.Hours), NDateTimeUnit.Hour))
                ' set the small change of the view
                paging.SmallChange = New NDateTimeSpan((diff.Hours * 60) \ 20, NDateTimeUnit.Minute)
                ' enable the view
                paging.Enabled = True
                paging.AutoSmallChange = True

            ElseIf diff.Minutes > 0 Then

                ' For example, 5 minutes 30 seconds gives a 5-minute page and a step of (5 * 60) \
                ' 20 = 15 seconds.
                Dim dayDiff As TimeSpan = New TimeSpan(0, diff.Minutes, 0)
                ' Define the paging view
                paging = New NDateTimeAxisPagingView(startTime, New NDateTimeSpan(Fix(diff.Minutes), NDateTimeUnit.Minute))
                ' set the small change of the view
                paging.SmallChange = New NDateTimeSpan((diff.Minutes * 60) \ 20, NDateTimeUnit.Second)
                ' enable the view
                paging.Enabled = True
                paging.AutoSmallChange = True

            ElseIf diff.Seconds > 0 Then

                ' Spans under one minute get a page of whole seconds, with no SmallChange and no
                ' AutoSmallChange set. For example, 42 seconds gives a 42-second page.
                paging = New NDateTimeAxisPagingView(startTime, New NDateTimeSpan(Fix(diff.Seconds), NDateTimeUnit.Second))
                paging.Enabled = True

            End If
            ' assign the view to the x axis
            m_Chart.Axis(StandardAxis.PrimaryX).PagingView = paging

            ' The scroll tool is added only when the controller doesn't already have one, so
            ' repeated loads don't stack duplicate tools.
            m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = True
            '   
            '   Addes the scroll bar axis in the chart control
            '
            If Not chartControl.Controller.Tools.OfType(Of NAxisScrollTool)().Any() Then chartControl.Controller.Tools.Add(New NAxisScrollTool)
            '
            ' Actualizes the values Time and Date Time Picker
            '
            lblTimeInicial.Text = Format(startTime, "HH:mm:ss")
            ' The label shows only the time of day, while both pickers receive the full DateTime
            ' of the first row.
            dtpTimeInicial.Value = startTime
            dtpDataInicial.Value = startTime

            ' endTime - diff is startTime again, so every duration computed from StartTime1 below
            ' equals diff.
            Dim StartTime1 As DateTime = endTime - diff
            lblTimeFinal.Text = Format(endTime, "HH:mm:ss")
            dtpTimeFinal.Value = endTime
            dtpDataFinal.Value = endTime

            ' Whole days count as hours, so a span of 1 day 2:03:04 shows as 26:03:04.
            MaskedTextBox1.Text = String.Format("{0:00}:{1:00}:{2:00}", Math.Floor((endTime - StartTime1).TotalHours), (endTime - StartTime1).Minutes, (endTime - StartTime1).Seconds)

            ' Called once the pickers and the duration box already hold the new range.
            Call ShowSeriesChart()

            ' The chart is redrawn only after data, axis, paging and series settings are all in
            ' place.
            chartControl.Refresh()
            dbConexao.Dispose()
            dbCommand.Dispose()
            dbDataAdapter.Dispose()
            theDataTable.Dispose()
            ' Cleared before Sub_CheckFieldDate_Time_Text runs, so that call already sees the load
            ' as finished.
            fblnControlChart = False

            Call Sub_CheckFieldDate_Time_Text()

        Catch IndexOutOfRangeExc As System.IndexOutOfRangeException
            ' This handler only prints and resets the flag, with no message box. An empty result
            ' from the query reaches this path.
            Debug.Print(IndexOutOfRangeExc.Message)
            fblnControlChart = False
        Catch eException As System.Exception
            Debug.Print(eException.Message)
            fblnControlChart = False
            ' Any other failure, such as a missing file or a null Date_Time value, is printed and
            ' also shown to the user as an exclamation message box.
            MsgBox(eException.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub

End Class
