' Reads one recorded session from a Jet database file and plots it on the form's Nevron chart. The
' method queries the equipment's _Grafico table for one Sequencia and fills each line series with
' a channel column against Date_Time. It then sets the X-axis label format, a paging view sized
' from the session length, and the start and end time controls. The shared flag fblnControlChart
' is raised while loading and lowered once the controls are updated or in either exception
' handler. Rows come back in IndexTotal order, and the first and last rows give the session's
' start and end.
Imports Nevron
Imports Nevron.Chart
Imports Nevron.Chart.WinForm
Imports Nevron.GraphicsCore
Imports Nevron.Dom

Partial Public Class frmWUI211_Chart
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Loads one session (Sequencia) of the current equipment's history and plots it. The equipment
    ''' ID decides whether channels 11 to 16 are used, and the name selects the table. Both handlers
    ''' clear fblnControlChart; a failed load is shown, an empty session (no row) is not.
    ''' </summary>
    Public Sub SubHistoricoWUI211Chart()
        ' Starts as Nothing. If the session is shorter than one minute, no branch below assigns
        ' it, and that Nothing is what goes to the X axis.
        Dim pagingView As NDateTimeAxisPagingView = Nothing
        Try
            Dim lngID_Equipamento As Integer = 0
            Dim strNomeEquipamento As String = ""
            ' Both values are filled by reference. The ID decides later whether channels 11 to 16
            ' are loaded, and the name becomes the table prefix in the query.
            Sub_GetIDandNomeEqui(lngID_Equipamento, strNomeEquipamento)
            ' Raised before any data work so other code on the form can tell a load is in
            ' progress.
            fblnControlChart = True
            Dim la_con As New System.Data.OleDb.OleDbConnection
            Dim la_cmd As New System.Data.OleDb.OleDbCommand
            Dim la_dadap As New System.Data.OleDb.OleDbDataAdapter
            Dim la_dset As System.Data.DataTable


            ' Jet 4.0 opens the history file whose path is held in gstructDadosTrend. The
            ' connection is never opened explicitly because DataAdapter.Fill opens a closed
            ' connection and closes it again.
            la_con.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; " & _
            "Data Source = " & gstructDadosTrend.strPathFileHistoricoTrend

            la_cmd.Connection = la_con
            ' The table name cannot be a parameter, so it is concatenated from the equipment name.
            ' Sorting by IndexTotal is what lets the first and last rows serve as start and end
            ' times further down.
            la_cmd.CommandText = "Select * From [" & strNomeEquipamento & "_Grafico] Where Sequencia = ? ORDER BY IndexTotal ASC  ;"
            ' OleDb placeholders are positional, so the "?" name is ignored and only the order of
            ' added parameters matters.
            la_cmd.Parameters.AddWithValue("?", gstructDadosTrend.sintHistoricoSequencia)
            la_dadap.SelectCommand = la_cmd
            la_dset = New System.Data.DataTable
            la_dadap.Fill(la_dset)

            ' Each series takes its Y values from one channel column and its X values from
            ' Date_Time of the same table. Point i of every series therefore shares the timestamp
            ' of row i.
            NlineCanal1.Values.Clear()
            NlineCanal1.Values.FillFromDataTable(la_dset, "Canal_1")
            NlineCanal1.XValues.Clear()
            NlineCanal1.XValues.FillFromDataTable(la_dset, "Date_Time")
            ' Every series is emptied before it is filled again, so a new fill does not add the
            ' points already shown a second time. Series 11 to 16 exist only for ID 5 and are
            ' skipped while Nothing.
            For Each objSerie As NLineSeries In New NLineSeries() {NlineCanal2, NlineCanal3, NlineCanal4, NlineCanal5, NlineCanal6, NlineCanal7, NlineCanal8, NlineCanal9, NlineCanal10, NlineCanal11, NlineCanal12, NlineCanal13, NlineCanal14, NlineCanal15, NlineCanal16, NlineTempAmb}
                If objSerie Is Nothing Then Continue For
                objSerie.Values.Clear()
                objSerie.XValues.Clear()
            Next

            NlineCanal2.Values.FillFromDataTable(la_dset, "Canal_2")
            NlineCanal2.XValues.FillFromDataTable(la_dset, "Date_Time")

            NlineCanal3.Values.FillFromDataTable(la_dset, "Canal_3")
            NlineCanal3.XValues.FillFromDataTable(la_dset, "Date_Time")

            NlineCanal4.Values.FillFromDataTable(la_dset, "Canal_4")
            NlineCanal4.XValues.FillFromDataTable(la_dset, "Date_Time")

            NlineCanal5.Values.FillFromDataTable(la_dset, "Canal_5")
            NlineCanal5.XValues.FillFromDataTable(la_dset, "Date_Time")

            NlineCanal6.Values.FillFromDataTable(la_dset, "Canal_6")
            NlineCanal6.XValues.FillFromDataTable(la_dset, "Date_Time")

            NlineCanal7.Values.FillFromDataTable(la_dset, "Canal_7")
            NlineCanal7.XValues.FillFromDataTable(la_dset, "Date_Time")

            NlineCanal8.Values.FillFromDataTable(la_dset, "Canal_8")
            NlineCanal8.XValues.FillFromDataTable(la_dset, "Date_Time")

            NlineCanal9.Values.FillFromDataTable(la_dset, "Canal_9")
            NlineCanal9.XValues.FillFromDataTable(la_dset, "Date_Time")

            NlineCanal10.Values.FillFromDataTable(la_dset, "Canal_10")
            NlineCanal10.XValues.FillFromDataTable(la_dset, "Date_Time")

            ' Only equipment ID 5 gets channels 11 to 16 filled. For any other ID those series
            ' stay empty after the clearing loop.
            If lngID_Equipamento = 5 Then
                NlineCanal11.Values.FillFromDataTable(la_dset, "Canal_11")
                NlineCanal11.XValues.FillFromDataTable(la_dset, "Date_Time")

                NlineCanal12.Values.FillFromDataTable(la_dset, "Canal_12")
                NlineCanal12.XValues.FillFromDataTable(la_dset, "Date_Time")

                NlineCanal13.Values.FillFromDataTable(la_dset, "Canal_13")
                NlineCanal13.XValues.FillFromDataTable(la_dset, "Date_Time")

                NlineCanal14.Values.FillFromDataTable(la_dset, "Canal_14")
                NlineCanal14.XValues.FillFromDataTable(la_dset, "Date_Time")

                NlineCanal15.Values.FillFromDataTable(la_dset, "Canal_15")
                NlineCanal15.XValues.FillFromDataTable(la_dset, "Date_Time")

                NlineCanal16.Values.FillFromDataTable(la_dset, "Canal_16")
                NlineCanal16.XValues.FillFromDataTable(la_dset, "Date_Time")
            End If

            NlineTempAmb.Values.FillFromDataTable(la_dset, "TempAmbiente")
            NlineTempAmb.XValues.FillFromDataTable(la_dset, "Date_Time")

            ' Called after every series holds its new points and before the X scale configurator
            ' is replaced.
            Call AjusteScalaEixos()

            ' A new configurator is built on each load and replaces the previous one on the
            ' primary X axis. With unit-sensitive formatting off, every label uses the fixed
            ' day/month/year 24-hour pattern. The labels are drawn at 45 degrees relative to the
            ' view.
            Dim la_scaleConfigurator As New NDateTimeScaleConfigurator
            la_scaleConfigurator.EnableUnitSensitiveFormatting = False
            la_scaleConfigurator.LabelValueFormatter = New NDateTimeValueFormatter("dd/MM/yy HH:mm:ss")
            la_scaleConfigurator.LabelStyle.Angle = New NScaleLabelAngle(ScaleLabelAngleMode.View, 45)
            la_scaleConfigurator.LabelStyle.TextStyle.FontStyle = New NFontStyle("Arial", 8, System.Drawing.FontStyle.Bold)
            m_Chart.Axis(StandardAxis.PrimaryX).ScaleConfigurator = la_scaleConfigurator


            ' Each series is attached to the primary Y axis, and channels from 4 on also get a
            ' display name. Series 1 to 3 keep whatever names they already had.
            MostrarMarcador_Valor(NlineCanal1, False, False)
            NlineCanal1.DisplayOnAxis(StandardAxis.PrimaryY, True)
            MostrarMarcador_Valor(NlineCanal2, False, False)
            NlineCanal2.DisplayOnAxis(StandardAxis.PrimaryY, True)
            MostrarMarcador_Valor(NlineCanal3, False, False)
            NlineCanal3.DisplayOnAxis(StandardAxis.PrimaryY, True)
            MostrarMarcador_Valor(NlineCanal4, False, False)
            NlineCanal4.DisplayOnAxis(StandardAxis.PrimaryY, True)
            NlineCanal4.Name = "Canal 4"
            MostrarMarcador_Valor(NlineCanal5, False, False)
            NlineCanal5.DisplayOnAxis(StandardAxis.PrimaryY, True)
            NlineCanal5.Name = "Canal 5"
            MostrarMarcador_Valor(NlineCanal6, False, False)
            NlineCanal6.DisplayOnAxis(StandardAxis.PrimaryY, True)
            NlineCanal6.Name = "Canal 6"
            MostrarMarcador_Valor(NlineCanal7, False, False)
            NlineCanal7.DisplayOnAxis(StandardAxis.PrimaryY, True)
            NlineCanal7.Name = "Canal 7"
            MostrarMarcador_Valor(NlineCanal8, False, False)
            NlineCanal8.DisplayOnAxis(StandardAxis.PrimaryY, True)
            NlineCanal8.Name = "Canal 8"
            MostrarMarcador_Valor(NlineCanal9, False, False)
            NlineCanal9.DisplayOnAxis(StandardAxis.PrimaryY, True)
            NlineCanal9.Name = "Canal 9"
            MostrarMarcador_Valor(NlineCanal10, False, False)
            NlineCanal10.DisplayOnAxis(StandardAxis.PrimaryY, True)
            NlineCanal10.Name = "Canal 10"

            If lngID_Equipamento = 5 Then
                MostrarMarcador_Valor(NlineCanal11, False, False)
                NlineCanal11.DisplayOnAxis(StandardAxis.PrimaryY, True)
                NlineCanal11.Name = "Canal 11"
                MostrarMarcador_Valor(NlineCanal12, False, False)
                NlineCanal12.DisplayOnAxis(StandardAxis.PrimaryY, True)
                NlineCanal12.Name = "Canal 12"
                MostrarMarcador_Valor(NlineCanal13, False, False)
                NlineCanal13.DisplayOnAxis(StandardAxis.PrimaryY, True)
                NlineCanal13.Name = "Canal 13"
                MostrarMarcador_Valor(NlineCanal14, False, False)
                NlineCanal14.DisplayOnAxis(StandardAxis.PrimaryY, True)
                NlineCanal14.Name = "Canal 14"
                MostrarMarcador_Valor(NlineCanal15, False, False)
                NlineCanal15.DisplayOnAxis(StandardAxis.PrimaryY, True)
                NlineCanal15.Name = "Canal 15"
                MostrarMarcador_Valor(NlineCanal16, False, False)
                NlineCanal16.DisplayOnAxis(StandardAxis.PrimaryY, True)
                NlineCanal16.Name = "Canal 16"
            End If
            MostrarMarcador_Valor(NlineTempAmb, False, False)
            NlineTempAmb.DisplayOnAxis(StandardAxis.PrimaryY, True)
            NlineTempAmb.Name = "Temp Amb"

            If m_Chart Is Nothing Then Return


            ' With zero rows, Rows(-1) raises IndexOutOfRangeException. Control then jumps to the
            ' first handler, which is why an empty session shows no message.
            Dim dtTimeFinal As Date = CDate(la_dset.Rows(la_dset.Rows.Count - 1)("Date_Time"))
            Dim dtTimeInicial As Date = CDate(la_dset.Rows(0)("Date_Time"))

            Dim timeSpan As TimeSpan = dtTimeFinal - dtTimeInicial
            ' The largest non-zero unit picks the page width, and smaller components are dropped.
            ' For example, 3 days 5 hours gives a 3-day page with a small step of Fix(3*24/20) = 3
            ' hours. A 5-hour span gives a 15-minute step, and a 7-minute span gives a 21-second
            ' step.
            If timeSpan.Days > 0 Then
                Dim rangeTimeSpan = New TimeSpan(0, timeSpan.Days, 0)
                pagingView = New NDateTimeAxisPagingView(dtTimeInicial, New NDateTimeSpan(Fix(timeSpan.Days), NDateTimeUnit.Day))
                pagingView.SmallChange = New NDateTimeSpan(CLng(Fix(timeSpan.Days * 24 / 20)), NDateTimeUnit.Hour)
                pagingView.Enabled = True
                pagingView.AutoSmallChange = True
            ElseIf timeSpan.Hours > 0 Then
                Dim rangeTimeSpan = New TimeSpan(0, timeSpan.Hours, 0)
                pagingView = New NDateTimeAxisPagingView(dtTimeInicial, New NDateTimeSpan(Fix(timeSpan.Hours), NDateTimeUnit.Hour))
                pagingView.SmallChange = New NDateTimeSpan(CLng(Fix(timeSpan.Hours * 60 / 20)), NDateTimeUnit.Minute)
                pagingView.Enabled = True
                pagingView.AutoSmallChange = True
            ElseIf timeSpan.Minutes > 0 Then
                Dim rangeTimeSpan = New TimeSpan(0, timeSpan.Minutes, 0)
                pagingView = New NDateTimeAxisPagingView(dtTimeInicial, New NDateTimeSpan(Fix(timeSpan.Minutes), NDateTimeUnit.Minute))
                pagingView.SmallChange = New NDateTimeSpan(CLng(Fix(timeSpan.Minutes * 60 / 20)), NDateTimeUnit.Second)
                pagingView.Enabled = True
                pagingView.AutoSmallChange = True
            End If
            m_Chart.Axis(StandardAxis.PrimaryX).PagingView = pagingView

            m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = True
            ' The check keeps repeated loads from adding a second scroll tool to the controller.
            If Not chartControl.Controller.Tools.OfType(Of NAxisScrollTool)().Any() Then chartControl.Controller.Tools.Add(New NAxisScrollTool())

            ' The start time goes to the label and to both date and time pickers, and the end time
            ' is handled the same way below.
            lblTimeInicial.Text = Format(dtTimeInicial, "HH:mm:ss")
            dtpTimeInicial.Value = dtTimeInicial
            dtpDataInicial.Value = dtTimeInicial

            ' Because timeSpan is dtTimeFinal minus dtTimeInicial, this value equals
            ' dtTimeInicial. The text below is therefore the session length, whole days counted
            ' as hours. For example, 1 day 02:05:10 is shown as 26:05:10.
            Dim dtTimeUltime24hrs As Date = dtTimeFinal - timeSpan
            lblTimeFinal.Text = Format(dtTimeFinal, "HH:mm:ss")
            dtpTimeFinal.Value = dtTimeFinal
            dtpDataFinal.Value = dtTimeFinal
            ' Fix of TotalHours keeps the days inside the hour field, while Minutes and Seconds
            ' are the components below one hour.
            MaskedTextBox1.Text = Format(Fix((dtTimeFinal - dtTimeUltime24hrs).TotalHours), "00") & ":" & Format((dtTimeFinal - dtTimeUltime24hrs).Minutes, "00") & ":" & Format((dtTimeFinal - dtTimeUltime24hrs).Seconds, "00")

            ShowSeriesChart()
            chartControl.Refresh()

            ' Disposal happens only on this normal path, after the chart has copied the table's
            ' values into its series.
            la_con.Dispose()
            la_cmd.Dispose()
            la_dadap.Dispose()
            la_dset.Dispose()

            fblnControlChart = False

            ' Runs after the flag is lowered, so it sees the form as no longer loading.
            Call Sub_CheckFieldDate_Time_Text()
        Catch ex_vbix As System.IndexOutOfRangeException
            fblnControlChart = False
        Catch ex As Exception
            fblnControlChart = False
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

End Class
