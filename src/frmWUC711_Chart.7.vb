' Rebuilds the historical trend chart for one stored sequence. The rows come from an Access file
' through OLE DB and are loaded into a DataTable. That table feeds sixteen channel series plus an
' ambient-temperature series, all plotted against the shared Date_Time column. The data then sets
' the X-axis date format, a scrollable paging window sized from the time span, and the start and
' end date/time controls. fblnControlChart stays True while this runs and is reset on normal
' completion and in both Catch blocks.
Partial Public Class frmWUC711_Chart
    Inherits System.Windows.Forms.Form

#Region " Dim's "


#End Region

    Public Sub SubHistoricoWUC711Chart()
        Dim lDAOConnection As New Data.OleDb.OleDbConnection
        Dim lDAOComando As New Data.OleDb.OleDbCommand
        Dim lDAODataAdapter As New Data.OleDb.OleDbDataAdapter
        ' Starts as Nothing so the Finally block can tell whether the table was ever created
        ' before disposing it.
        Dim ldataTable As Data.DataTable = Nothing
        Try
            fblnControlChart = True

            ' The Jet 4.0 OLE DB provider reads Access database files and is available only to
            ' 32-bit processes, so the file path in gstructDadosTrend must point to such a
            ' database.
            lDAOConnection.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstructDadosTrend.strPathFileHistoricoTrend
            lDAOComando.Connection = lDAOConnection
            ' Rows come back in IndexTotal order, so row 0 and the last row give the first and
            ' last timestamps used further down.
            lDAOComando.CommandText = "Select * From WUC711_Grafico Where Sequencia = ? ORDER BY IndexTotal ASC  ;"
            ' OLE DB binds parameters by position to the "?" placeholder and ignores the name. The
            ' sequence number is passed as a string.
            lDAOComando.Parameters.AddWithValue("@Sequencia", CStr(gstructDadosTrend.sintHistoricoSequencia))
            lDAODataAdapter.SelectCommand = lDAOComando


            ldataTable = New System.Data.DataTable
            ' Fill opens the closed connection itself and closes it again afterwards, so the
            ' connection is never opened explicitly here.
            lDAODataAdapter.Fill(ldataTable)

            'Dados Canal 1
            NlineCanal1.Values.Clear()
            ' Each series is cleared and then refilled, so none of the earlier load's points
            ' remain. Its Y values come from its own column. Every series takes X from
            ' "Date_Time", so point i of every series lines up with row i's timestamp.
            CType(NlineCanal1, Nevron.Chart.NSeries).Values.FillFromDataTable(ldataTable, "Canal_1")
            NlineCanal1.XValues.Clear()
            CType(NlineCanal1, Nevron.Chart.NXYScatterSeries).XValues.FillFromDataTable(ldataTable, "Date_Time")
            'Dados Canal 2
            NlineCanal2.Values.Clear()
            CType(NlineCanal2, Nevron.Chart.NSeries).Values.FillFromDataTable(ldataTable, "Canal_2")
            NlineCanal2.XValues.Clear()
            CType(NlineCanal2, Nevron.Chart.NXYScatterSeries).XValues.FillFromDataTable(ldataTable, "Date_Time")
            'Dados Canal 3
            NlineCanal3.Values.Clear()
            CType(NlineCanal3, Nevron.Chart.NSeries).Values.FillFromDataTable(ldataTable, "Canal_3")
            NlineCanal3.XValues.Clear()
            CType(NlineCanal3, Nevron.Chart.NXYScatterSeries).XValues.FillFromDataTable(ldataTable, "Date_Time")
            'Dados Canal 4
            NlineCanal4.Values.Clear()
            CType(NlineCanal4, Nevron.Chart.NSeries).Values.FillFromDataTable(ldataTable, "Canal_4")
            NlineCanal4.XValues.Clear()
            CType(NlineCanal4, Nevron.Chart.NXYScatterSeries).XValues.FillFromDataTable(ldataTable, "Date_Time")
            'Dados Canal 5
            NlineCanal5.Values.Clear()
            CType(NlineCanal5, Nevron.Chart.NSeries).Values.FillFromDataTable(ldataTable, "Canal_5")
            NlineCanal5.XValues.Clear()
            CType(NlineCanal5, Nevron.Chart.NXYScatterSeries).XValues.FillFromDataTable(ldataTable, "Date_Time")
            'Dados Canal 6
            NlineCanal6.Values.Clear()
            CType(NlineCanal6, Nevron.Chart.NSeries).Values.FillFromDataTable(ldataTable, "Canal_6")
            NlineCanal6.XValues.Clear()
            CType(NlineCanal6, Nevron.Chart.NXYScatterSeries).XValues.FillFromDataTable(ldataTable, "Date_Time")
            'Dados Canal 7
            NlineCanal7.Values.Clear()
            CType(NlineCanal7, Nevron.Chart.NSeries).Values.FillFromDataTable(ldataTable, "Canal_7")
            NlineCanal7.XValues.Clear()
            CType(NlineCanal7, Nevron.Chart.NXYScatterSeries).XValues.FillFromDataTable(ldataTable, "Date_Time")
            'Dados Canal 8
            NlineCanal8.Values.Clear()
            CType(NlineCanal8, Nevron.Chart.NSeries).Values.FillFromDataTable(ldataTable, "Canal_8")
            NlineCanal8.XValues.Clear()
            CType(NlineCanal8, Nevron.Chart.NXYScatterSeries).XValues.FillFromDataTable(ldataTable, "Date_Time")
            'Dados Canal 9
            NlineCanal9.Values.Clear()
            CType(NlineCanal9, Nevron.Chart.NSeries).Values.FillFromDataTable(ldataTable, "Canal_9")
            NlineCanal9.XValues.Clear()
            CType(NlineCanal9, Nevron.Chart.NXYScatterSeries).XValues.FillFromDataTable(ldataTable, "Date_Time")
            'Dados Canal 10
            NlineCanal10.Values.Clear()
            CType(NlineCanal10, Nevron.Chart.NSeries).Values.FillFromDataTable(ldataTable, "Canal_10")
            NlineCanal10.XValues.Clear()
            CType(NlineCanal10, Nevron.Chart.NXYScatterSeries).XValues.FillFromDataTable(ldataTable, "Date_Time")
            'Dados Canal 11
            NlineCanal11.Values.Clear()
            CType(NlineCanal11, Nevron.Chart.NSeries).Values.FillFromDataTable(ldataTable, "Canal_11")
            NlineCanal11.XValues.Clear()
            CType(NlineCanal11, Nevron.Chart.NXYScatterSeries).XValues.FillFromDataTable(ldataTable, "Date_Time")
            'Dados Canal 12
            NlineCanal12.Values.Clear()
            CType(NlineCanal12, Nevron.Chart.NSeries).Values.FillFromDataTable(ldataTable, "Canal_12")
            NlineCanal12.XValues.Clear()
            CType(NlineCanal12, Nevron.Chart.NXYScatterSeries).XValues.FillFromDataTable(ldataTable, "Date_Time")
            'Dados Canal 13
            NlineCanal13.Values.Clear()
            CType(NlineCanal13, Nevron.Chart.NSeries).Values.FillFromDataTable(ldataTable, "Canal_13")
            NlineCanal13.XValues.Clear()
            CType(NlineCanal13, Nevron.Chart.NXYScatterSeries).XValues.FillFromDataTable(ldataTable, "Date_Time")
            'Dados Canal 14
            NlineCanal14.Values.Clear()
            CType(NlineCanal14, Nevron.Chart.NSeries).Values.FillFromDataTable(ldataTable, "Canal_14")
            NlineCanal14.XValues.Clear()
            CType(NlineCanal14, Nevron.Chart.NXYScatterSeries).XValues.FillFromDataTable(ldataTable, "Date_Time")
            'Dados Canal 15
            NlineCanal15.Values.Clear()
            CType(NlineCanal15, Nevron.Chart.NSeries).Values.FillFromDataTable(ldataTable, "Canal_15")
            NlineCanal15.XValues.Clear()
            CType(NlineCanal15, Nevron.Chart.NXYScatterSeries).XValues.FillFromDataTable(ldataTable, "Date_Time")
            'Dados Canal 16
            NlineCanal16.Values.Clear()
            CType(NlineCanal16, Nevron.Chart.NSeries).Values.FillFromDataTable(ldataTable, "Canal_16")
            NlineCanal16.XValues.Clear()
            CType(NlineCanal16, Nevron.Chart.NXYScatterSeries).XValues.FillFromDataTable(ldataTable, "Date_Time")

            'Dados Temp Ambiente em C
            NlineTempAmb.Values.Clear()
            CType(NlineTempAmb, Nevron.Chart.NSeries).Values.FillFromDataTable(ldataTable, "TempAmbiente")
            NlineTempAmb.XValues.Clear()
            CType(NlineTempAmb, Nevron.Chart.NXYScatterSeries).XValues.FillFromDataTable(ldataTable, "Date_Time")


            ' Runs only after all seventeen series hold the new data, and before the X-axis
            ' configurator is replaced below.
            AjusteScalaEixos()

            'configuring the date/time scale
            Dim scaleConfigurator As New Nevron.Chart.NDateTimeScaleConfigurator()
            ' With unit-sensitive formatting turned off, every X label uses the single fixed
            ' day/month/year and time pattern set next.
            scaleConfigurator.EnableUnitSensitiveFormatting = False
            ' The same 24-hour "HH" applies to the axis labels.
            scaleConfigurator.LabelValueFormatter = New Nevron.Dom.NDateTimeValueFormatter("dd/MM/yy HH:mm:ss")
            ' Labels are turned 45 degrees relative to the view, so the long date-time strings fit
            ' without overlapping.
            scaleConfigurator.LabelStyle.Angle = New Nevron.Chart.NScaleLabelAngle(Nevron.Chart.ScaleLabelAngleMode.View, 45)
            scaleConfigurator.LabelStyle.TextStyle.FontStyle = New Nevron.GraphicsCore.NFontStyle("Arial", 8, Drawing.FontStyle.Bold)
            ' A new configurator is built and assigned on every call, replacing whatever the axis
            ' had before.
            m_Chart.Axis(Nevron.Chart.StandardAxis.PrimaryX).ScaleConfigurator = scaleConfigurator


            MostrarMarcador_Valor(NlineCanal1, False, False)
            ' Every series is attached to the same primary Y axis, so the channels and the ambient
            ' temperature share one vertical scale.
            NlineCanal1.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)

            MostrarMarcador_Valor(NlineCanal2, False, False)
            NlineCanal2.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)

            MostrarMarcador_Valor(NlineCanal3, False, False)
            NlineCanal3.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)

            MostrarMarcador_Valor(NlineCanal4, False, False)
            NlineCanal4.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)
            ' Only channels 4 to 16 and the ambient series get names here. Channels 1 to 3 keep
            ' whatever names they already had.
            NlineCanal4.Name = "Canal 4"

            MostrarMarcador_Valor(NlineCanal5, False, False)
            NlineCanal5.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)
            NlineCanal5.Name = "Canal 5"

            MostrarMarcador_Valor(NlineCanal6, False, False)
            NlineCanal6.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)
            NlineCanal6.Name = "Canal 6"

            MostrarMarcador_Valor(NlineCanal7, False, False)
            NlineCanal7.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)
            NlineCanal7.Name = "Canal 7"

            MostrarMarcador_Valor(NlineCanal8, False, False)
            NlineCanal8.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)
            NlineCanal8.Name = "Canal 8"

            MostrarMarcador_Valor(NlineCanal9, False, False)
            NlineCanal9.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)
            NlineCanal9.Name = "Canal 9"

            MostrarMarcador_Valor(NlineCanal10, False, False)
            NlineCanal10.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)
            NlineCanal10.Name = "Canal 10"

            MostrarMarcador_Valor(NlineCanal11, False, False)
            NlineCanal11.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)
            NlineCanal11.Name = "Canal 11"

            MostrarMarcador_Valor(NlineCanal12, False, False)
            NlineCanal12.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)
            NlineCanal12.Name = "Canal 12"

            MostrarMarcador_Valor(NlineCanal13, False, False)
            NlineCanal13.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)
            NlineCanal13.Name = "Canal 13"

            MostrarMarcador_Valor(NlineCanal14, False, False)
            NlineCanal14.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)
            NlineCanal14.Name = "Canal 14"

            MostrarMarcador_Valor(NlineCanal15, False, False)
            NlineCanal15.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)
            NlineCanal15.Name = "Canal 15"

            MostrarMarcador_Valor(NlineCanal16, False, False)
            NlineCanal16.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)
            NlineCanal16.Name = "Canal 16"

            MostrarMarcador_Valor(NlineTempAmb, False, False)
            NlineTempAmb.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)
            NlineTempAmb.Name = "Temp Amb"

            If m_Chart Is Nothing Then Return

            ' The last row gives dataInicial and row 0 gives DataFinal. If the query returned no
            ' rows, Rows(-1) raises IndexOutOfRangeException. The first Catch then handles it
            ' quietly, leaving the series cleared.
            Dim dataInicial As Date = CDate(ldataTable.Rows((ldataTable.Rows.Count - 1))("Date_Time"))
            Dim DataFinal As Date = CDate(ldataTable.Rows(0)("Date_Time"))

            ' This is the last timestamp minus the first. If the last is earlier, every component
            ' is negative, no branch below matches, and no paging view is set.
            Dim diff As TimeSpan = dataInicial - DataFinal
            Dim pagingView As Nevron.Chart.NDateTimeAxisPagingView = Nothing

            ' The largest nonzero unit picks the page size, and any finer remainder is dropped.
            ' The small step is a twentieth of the page in the next smaller unit, using integer
            ' division. For example, 3 days 5 hours gives a 3-day page and a 72\20 = 3 hour step.
            If (diff.Days > 0) Then
                Dim period As New TimeSpan(0, diff.Days, 0)
                pagingView = New Nevron.Chart.NDateTimeAxisPagingView(DataFinal, New Nevron.NDateTimeSpan(Fix(diff.Days), Nevron.NDateTimeUnit.Day))
                ' For 1 day this is 24\20 = 1 hour. The step is whole hours only.
                pagingView.SmallChange = New Nevron.NDateTimeSpan(diff.Days * 24 \ 20, Nevron.NDateTimeUnit.Hour)
                pagingView.Enabled = True
                pagingView.AutoSmallChange = True

            ElseIf (diff.Hours > 0) Then
                Dim period As New TimeSpan(0, diff.Hours, 0)
                pagingView = New Nevron.Chart.NDateTimeAxisPagingView(DataFinal, New Nevron.NDateTimeSpan(Fix(diff.Hours), Nevron.NDateTimeUnit.Hour))
                pagingView.SmallChange = New Nevron.NDateTimeSpan(diff.Hours * 60 \ 20, Nevron.NDateTimeUnit.Minute)

                pagingView.Enabled = True
                pagingView.AutoSmallChange = True


            ElseIf (diff.Minutes > 0) Then
                Dim period As New TimeSpan(0, diff.Minutes, 0)
                pagingView = New Nevron.Chart.NDateTimeAxisPagingView(DataFinal, New Nevron.NDateTimeSpan(Fix(diff.Minutes), Nevron.NDateTimeUnit.Minute))

                pagingView.SmallChange = New Nevron.NDateTimeSpan(diff.Minutes * 60 \ 20, Nevron.NDateTimeUnit.Second)


                pagingView.Enabled = True
                pagingView.AutoSmallChange = True

            End If

            ' When no branch matched, the paging view is still Nothing and is assigned as is.
            m_Chart.Axis(Nevron.Chart.StandardAxis.PrimaryX).PagingView = pagingView
            m_Chart.Axis(Nevron.Chart.StandardAxis.PrimaryX).ScrollBar.Visible = True
            ' The scroll tool is added only if one isn't already present, so repeated reloads
            ' don't stack duplicate tools.
            If Not chartControl.Controller.Tools.OfType(Of Nevron.Chart.WinForm.NAxisScrollTool)().Any() Then chartControl.Controller.Tools.Add(New Nevron.Chart.WinForm.NAxisScrollTool())

            ' "HH" is the 24-hour clock, so 14:05:00 shows as 14:05:00.
            lblTimeInicial.Text = Format(DataFinal, "HH:mm:ss")
            ' The "initial" controls get the first row's time (DataFinal), while the "final"
            ' controls below get the last row's time (dataInicial).
            dtpTimeInicial.Value = DataFinal
            dtpDataInicial.Value = DataFinal

            ' Subtracting the span from the last timestamp gives back the first row's timestamp.
            Dim timeinicialSub As Date = dataInicial - diff
            lblTimeFinal.Text = Format(dataInicial, "HH:mm:ss")
            dtpTimeFinal.Value = dataInicial
            dtpDataFinal.Value = dataInicial


            ' dataInicial - timeinicialSub equals diff. Whole days are counted as hours, so 1 day
            ' 02:03:04 is shown as 26:03:04.
            MaskedTextBox1.Text = Format(Fix((dataInicial - timeinicialSub).TotalHours), "00") & ":" & Format((dataInicial - timeinicialSub).Minutes, "00") & ":" & Format((dataInicial - timeinicialSub).Seconds, "00")


            ' Runs after the data, axis and paging setup are complete, then the control is
            ' redrawn.
            ShowSeriesChart()

            chartControl.Refresh()

            ' The flag is cleared before Sub_CheckFieldDate_Time_Text runs, so that call sees the
            ' chart as no longer being rebuilt.
            fblnControlChart = False
            Sub_CheckFieldDate_Time_Text()

        Catch ex As IndexOutOfRangeException
            Debug.Print(ex.Message)
            fblnControlChart = False
        Catch ex As Exception
            Debug.Print(ex.Message)
            fblnControlChart = False
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        Finally
            ' Runs on success, on either exception, and on the early Return, so the ADO.NET
            ' objects are always released.
            lDAOConnection.Dispose()
            lDAOComando.Dispose()
            lDAODataAdapter.Dispose()
            If ldataTable IsNot Nothing Then ldataTable.Dispose()
        End Try

    End Sub


End Class
