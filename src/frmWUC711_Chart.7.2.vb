' Reads one recorded session from a Jet database file into a DataTable, then plots seventeen
' Nevron line series from it, all sharing the Date_Time column as their X values. The series are
' filled first. Axis scaling, the date-time X axis and the per-series display settings follow, and
' then a scrollable paging window sized from the gap between the first and last rows. The start,
' end and duration are then shown in labels, date pickers and a masked box, and the chart is
' redrawn. The form field fblnControlChart is set while this runs and is cleared before
' Sub_CheckFieldDate_Time_Text is called.
Imports System.Drawing.Image
Imports System.Drawing.Imaging.ImageFormat
Imports Nevron.Chart
Imports Nevron.GraphicsCore
Imports Nevron.Chart.WinForm
Imports Nevron.Compatibility.WinForm
Imports Nevron.Dom
Imports Nevron
Imports System.Drawing.Printing

Partial Public Class frmWUC711_Chart
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads the session chosen by gstructDadosTrend.sintHistoricoSequencia from the history file
    ''' and plots sixteen channels plus ambient temperature against Date_Time. It also sets up a
    ''' scrollable time window and shows the start, end and duration. Both handlers clear
    ''' fblnControlChart; a failed load is shown, an empty session (no row) is not.
    ''' </summary>
    Public Sub SubHistoricoWUC711Chart()
        ' These are declared as Nothing outside the Try so that the Finally block can dispose
        ' whichever of them was actually created before a failure.
        Dim MyConnection As System.Data.OleDb.OleDbConnection = Nothing
        Dim MyCommand As System.Data.OleDb.OleDbCommand = Nothing
        Dim AMyDataAdapter As System.Data.OleDb.OleDbDataAdapter = Nothing
        Dim MyDataTable As DataTable = Nothing
        Try
            ' Raised for the duration of the load; both the success path and the two handlers
            ' lower it again.
            fblnControlChart = True

            MyConnection = New System.Data.OleDb.OleDbConnection
            MyCommand = New System.Data.OleDb.OleDbCommand
            AMyDataAdapter = New System.Data.OleDb.OleDbDataAdapter

            ' Uses the Jet 4.0 OLE DB provider, so the history file path in gstructDadosTrend must
            ' point to a file that provider can open.
            MyConnection.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstructDadosTrend.strPathFileHistoricoTrend
            MyCommand.Connection = MyConnection

            ' Sorting by IndexTotal matters: later code takes row 0 as the session start and the
            ' last row as its end.
            MyCommand.CommandText = "Select * From WUC711_Grafico Where Sequencia = " & gstructDadosTrend.sintHistoricoSequencia & " ORDER BY IndexTotal ASC  ;"

            AMyDataAdapter.SelectCommand = MyCommand

            MyDataTable = New DataTable

            ' Fill opens and closes the connection itself. A session with no rows leaves the table
            ' empty without raising an error here.
            AMyDataAdapter.Fill(MyDataTable)

            ' Each series is cleared before refilling so points from a previously loaded session
            ' do not remain. Y comes from that series' channel column, and X always comes from
            ' Date_Time, so all series line up point for point.
            Me.NlineCanal1.Values.Clear()

            Me.NlineCanal1.Values.FillFromDataTable(MyDataTable, "Canal_1")
            Me.NlineCanal1.XValues.Clear()
            Me.NlineCanal1.XValues.FillFromDataTable(MyDataTable, "Date_Time")

            Me.NlineCanal2.Values.Clear()
            Me.NlineCanal2.Values.FillFromDataTable(MyDataTable, "Canal_2")
            Me.NlineCanal2.XValues.Clear()
            Me.NlineCanal2.XValues.FillFromDataTable(MyDataTable, "Date_Time")

            Me.NlineCanal3.Values.Clear()
            Me.NlineCanal3.Values.FillFromDataTable(MyDataTable, "Canal_3")
            Me.NlineCanal3.XValues.Clear()
            Me.NlineCanal3.XValues.FillFromDataTable(MyDataTable, "Date_Time")

            Me.NlineCanal4.Values.Clear()
            Me.NlineCanal4.Values.FillFromDataTable(MyDataTable, "Canal_4")
            Me.NlineCanal4.XValues.Clear()
            Me.NlineCanal4.XValues.FillFromDataTable(MyDataTable, "Date_Time")

            Me.NlineCanal5.Values.Clear()
            Me.NlineCanal5.Values.FillFromDataTable(MyDataTable, "Canal_5")
            Me.NlineCanal5.XValues.Clear()
            Me.NlineCanal5.XValues.FillFromDataTable(MyDataTable, "Date_Time")

            Me.NlineCanal6.Values.Clear()
            Me.NlineCanal6.Values.FillFromDataTable(MyDataTable, "Canal_6")
            Me.NlineCanal6.XValues.Clear()
            Me.NlineCanal6.XValues.FillFromDataTable(MyDataTable, "Date_Time")

            Me.NlineCanal7.Values.Clear()
            Me.NlineCanal7.Values.FillFromDataTable(MyDataTable, "Canal_7")
            Me.NlineCanal7.XValues.Clear()
            Me.NlineCanal7.XValues.FillFromDataTable(MyDataTable, "Date_Time")

            Me.NlineCanal8.Values.Clear()
            Me.NlineCanal8.Values.FillFromDataTable(MyDataTable, "Canal_8")
            Me.NlineCanal8.XValues.Clear()
            Me.NlineCanal8.XValues.FillFromDataTable(MyDataTable, "Date_Time")

            Me.NlineCanal9.Values.Clear()
            Me.NlineCanal9.Values.FillFromDataTable(MyDataTable, "Canal_9")
            Me.NlineCanal9.XValues.Clear()
            Me.NlineCanal9.XValues.FillFromDataTable(MyDataTable, "Date_Time")

            Me.NlineCanal10.Values.Clear()
            Me.NlineCanal10.Values.FillFromDataTable(MyDataTable, "Canal_10")
            Me.NlineCanal10.XValues.Clear()
            Me.NlineCanal10.XValues.FillFromDataTable(MyDataTable, "Date_Time")

            Me.NlineCanal11.Values.Clear()
            Me.NlineCanal11.Values.FillFromDataTable(MyDataTable, "Canal_11")
            Me.NlineCanal11.XValues.Clear()
            Me.NlineCanal11.XValues.FillFromDataTable(MyDataTable, "Date_Time")

            Me.NlineCanal12.Values.Clear()
            Me.NlineCanal12.Values.FillFromDataTable(MyDataTable, "Canal_12")
            Me.NlineCanal12.XValues.Clear()
            Me.NlineCanal12.XValues.FillFromDataTable(MyDataTable, "Date_Time")

            Me.NlineCanal13.Values.Clear()
            Me.NlineCanal13.Values.FillFromDataTable(MyDataTable, "Canal_13")
            Me.NlineCanal13.XValues.Clear()
            Me.NlineCanal13.XValues.FillFromDataTable(MyDataTable, "Date_Time")

            Me.NlineCanal14.Values.Clear()
            Me.NlineCanal14.Values.FillFromDataTable(MyDataTable, "Canal_14")
            Me.NlineCanal14.XValues.Clear()
            Me.NlineCanal14.XValues.FillFromDataTable(MyDataTable, "Date_Time")

            Me.NlineCanal15.Values.Clear()
            Me.NlineCanal15.Values.FillFromDataTable(MyDataTable, "Canal_15")
            Me.NlineCanal15.XValues.Clear()
            Me.NlineCanal15.XValues.FillFromDataTable(MyDataTable, "Date_Time")

            Me.NlineCanal16.Values.Clear()
            Me.NlineCanal16.Values.FillFromDataTable(MyDataTable, "Canal_16")
            Me.NlineCanal16.XValues.Clear()
            Me.NlineCanal16.XValues.FillFromDataTable(MyDataTable, "Date_Time")

            ' Ambient temperature follows the same clear-then-fill pattern as the sixteen
            ' channels.
            Me.NlineTempAmb.Values.Clear()
            Me.NlineTempAmb.Values.FillFromDataTable(MyDataTable, "TempAmbiente")
            Me.NlineTempAmb.XValues.Clear()
            Me.NlineTempAmb.XValues.FillFromDataTable(MyDataTable, "Date_Time")

            ' Called only after all seventeen series hold the new session's data.
            AjusteScalaEixos()


            'tratando o axis X
            Dim dateTimeScaleConfigurater = New Nevron.Chart.NDateTimeScaleConfigurator
            ' Unit-sensitive formatting is turned off so every label uses the single fixed pattern
            ' set below, whatever the zoom level.
            dateTimeScaleConfigurater.EnableUnitSensitiveFormatting = False
            '---------------------------------------------------
            'Opções de formatação de exibição no eixo X 
            '---------------------------------------------------
            dateTimeScaleConfigurater.LabelValueFormatter = New Nevron.Dom.NDateTimeValueFormatter("dd/MM/yy HH:mm:ss")
            'atribui as configuracoes a label do eixo x unico
            dateTimeScaleConfigurater.LabelStyle.Angle = New Nevron.Chart.NScaleLabelAngle(ScaleLabelAngleMode.View, 45)
            dateTimeScaleConfigurater.LabelStyle.TextStyle.FontStyle = New NFontStyle("Arial", 8, FontStyle.Bold)
            ' A new configurator is assigned on each load, replacing whatever the X axis had
            ' before.
            Me.m_Chart.Axis(StandardAxis.PrimaryX).ScaleConfigurator = dateTimeScaleConfigurater


            MostrarMarcador_Valor(Me.NlineCanal1, False, False)
            ' Every series is bound to the same primary Y axis, so channels and ambient
            ' temperature share one vertical scale.
            Me.NlineCanal1.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)

            MostrarMarcador_Valor(Me.NlineCanal2, False, False)
            Me.NlineCanal2.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)

            MostrarMarcador_Valor(Me.NlineCanal3, False, False)
            Me.NlineCanal3.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)

            MostrarMarcador_Valor(Me.NlineCanal4, False, False)
            Me.NlineCanal4.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)
            ' Names are assigned here only from channel 4 onward; channels 1 to 3 keep whatever
            ' names they already carry.
            Me.NlineCanal4.Name = "Canal 4"

            MostrarMarcador_Valor(Me.NlineCanal5, False, False)
            Me.NlineCanal5.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)
            Me.NlineCanal5.Name = "Canal 5"

            MostrarMarcador_Valor(Me.NlineCanal6, False, False)
            Me.NlineCanal6.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)
            Me.NlineCanal6.Name = "Canal 6"

            MostrarMarcador_Valor(Me.NlineCanal7, False, False)
            Me.NlineCanal7.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)
            Me.NlineCanal7.Name = "Canal 7"

            MostrarMarcador_Valor(Me.NlineCanal8, False, False)
            Me.NlineCanal8.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)
            Me.NlineCanal8.Name = "Canal 8"

            MostrarMarcador_Valor(Me.NlineCanal9, False, False)
            Me.NlineCanal9.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)
            Me.NlineCanal9.Name = "Canal 9"


            MostrarMarcador_Valor(Me.NlineCanal10, False, False)
            Me.NlineCanal10.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)
            Me.NlineCanal10.Name = "Canal 10"

            MostrarMarcador_Valor(Me.NlineCanal11, False, False)
            Me.NlineCanal11.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)
            Me.NlineCanal11.Name = "Canal 11"

            MostrarMarcador_Valor(Me.NlineCanal12, False, False)
            Me.NlineCanal12.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)
            Me.NlineCanal12.Name = "Canal 12"

            MostrarMarcador_Valor(Me.NlineCanal13, False, False)
            Me.NlineCanal13.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)
            Me.NlineCanal13.Name = "Canal 13"


            MostrarMarcador_Valor(Me.NlineCanal14, False, False)
            Me.NlineCanal14.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)
            Me.NlineCanal14.Name = "Canal 14"

            MostrarMarcador_Valor(Me.NlineCanal15, False, False)
            Me.NlineCanal15.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)
            Me.NlineCanal15.Name = "Canal 15"

            MostrarMarcador_Valor(Me.NlineCanal16, False, False)
            Me.NlineCanal16.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)
            Me.NlineCanal16.Name = "Canal 16"

            MostrarMarcador_Valor(Me.NlineTempAmb, False, False)
            Me.NlineTempAmb.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)
            Me.NlineTempAmb.Name = "Temp Amb"

            If m_Chart Is Nothing Then Exit Sub


            Dim datetimeFinal As DateTime
            Dim datetimeinicial As DateTime

            ' With an empty table, Rows(-1) raises IndexOutOfRangeException, which the first
            ' handler below swallows without a message. That is how an empty session ends quietly.
            datetimeFinal = CDate(MyDataTable.Rows(MyDataTable.Rows.Count - 1)("Date_Time"))
            datetimeinicial = CDate(MyDataTable.Rows(0)("Date_Time"))

            Dim timespanBase As TimeSpan
            Dim timeSpanPagingView As TimeSpan
            timespanBase = datetimeFinal - datetimeinicial
            Dim dateDuskPagingView As Nevron.Chart.NDateTimeAxisPagingView = Nothing

            ' The window unit is the largest non-zero component of the span, and the window length
            ' is that component truncated. For example, 2 days 5 hours gives a 2-day window with a
            ' small change of Fix(2*24/20) = 2 hours. 3 hours 40 minutes gives 3 hours and
            ' Fix(3*60/20) = 9 minutes. 45 minutes gives 45 minutes and Fix(45*60/20) = 135
            ' seconds.
            If timespanBase.Days > 0 Then

                timeSpanPagingView = New TimeSpan(0, timespanBase.Days, 0)
                ' The window starts at the first sample. Because the length is truncated, any
                ' remainder of the span lies beyond the first page and is reached by scrolling.
                dateDuskPagingView = New Nevron.Chart.NDateTimeAxisPagingView(datetimeinicial, New Nevron.NDateTimeSpan(Fix(timespanBase.Days), Nevron.NDateTimeUnit.Day))
                dateDuskPagingView.SmallChange = New Nevron.NDateTimeSpan(Fix(timespanBase.Days * 24 / 20), Nevron.NDateTimeUnit.Hour)
                dateDuskPagingView.Enabled = True
                dateDuskPagingView.AutoSmallChange = True

            ElseIf timespanBase.Hours > 0 Then

                timeSpanPagingView = New TimeSpan(0, timespanBase.Hours, 0)
                dateDuskPagingView = New Nevron.Chart.NDateTimeAxisPagingView(datetimeinicial, New Nevron.NDateTimeSpan(Fix(timespanBase.Hours), Nevron.NDateTimeUnit.Hour))
                dateDuskPagingView.SmallChange = New Nevron.NDateTimeSpan(Fix(timespanBase.Hours * 60 / 20), Nevron.NDateTimeUnit.Minute)
                dateDuskPagingView.Enabled = True
                dateDuskPagingView.AutoSmallChange = True

            ElseIf timespanBase.Minutes > 0 Then

                timeSpanPagingView = New TimeSpan(0, timespanBase.Minutes, 0)
                dateDuskPagingView = New Nevron.Chart.NDateTimeAxisPagingView(datetimeinicial, New Nevron.NDateTimeSpan(Fix(timespanBase.Minutes), Nevron.NDateTimeUnit.Minute))
                dateDuskPagingView.SmallChange = New Nevron.NDateTimeSpan(Fix(timespanBase.Minutes * 60 / 20), Nevron.NDateTimeUnit.Second)
                dateDuskPagingView.Enabled = True
                dateDuskPagingView.AutoSmallChange = True
            End If

            m_Chart.Axis(StandardAxis.PrimaryX).PagingView = dateDuskPagingView
            m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = True
            ' The tool is added only if none is present, so loading several sessions into the same
            ' form does not stack duplicate scroll tools.
            If Not chartControl.Controller.Tools.OfType(Of NAxisScrollTool)().Any() Then chartControl.Controller.Tools.Add(New NAxisScrollTool())

            'Primeiro horario
            Me.lblTimeInicial.Text = Format(datetimeinicial, "HH:mm:ss")
            ' Both the time picker and the date picker receive the full start DateTime; each
            ' displays its own part.
            dtpTimeInicial.Value = datetimeinicial
            dtpDataInicial.Value = datetimeinicial

            ' ultimo horario
            Dim datebaseTemp As Date = datetimeFinal - timespanBase
            ' datebaseTemp, computed just above as final minus span, works out to the start time,
            ' so the duration shown below is the whole span of the session.
            Me.lblTimeFinal.Text = Format(datetimeFinal, "HH:mm:ss")
            dtpTimeFinal.Value = datetimeFinal
            dtpDataFinal.Value = datetimeFinal

            ' Whole days are counted as hours. A session of 1 day 2 hours 3 minutes therefore
            ' shows as 26:03:00.
            MaskedTextBox1.Text = Format(Fix((datetimeFinal - datebaseTemp).TotalHours), "00") & ":" & Format((datetimeFinal - datebaseTemp).Minutes, "00") & ":" & Format((datetimeFinal - datebaseTemp).Seconds, "00")


            ' Runs after all data, axes and paging are set, followed by an explicit Refresh so the
            ' control redraws with the new session.
            ShowSeriesChart()

            Me.chartControl.Refresh()


            ' Cleared before Sub_CheckFieldDate_Time_Text runs, so that routine sees the load as
            ' finished.
            fblnControlChart = False
            Call Sub_CheckFieldDate_Time_Text()
        Catch ex As IndexOutOfRangeException
            fblnControlChart = False
        Catch ex As Exception
            fblnControlChart = False
            ' Any other failure, such as an unreadable file or a missing column, is reported to
            ' the user, and the chart keeps whatever the series held at that point.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        Finally
            ' Runs on success, on either handler and on the early return. Each object is checked
            ' for Nothing because an exception may come before it was created.
            If MyConnection IsNot Nothing Then MyConnection.Dispose()
            If MyCommand IsNot Nothing Then MyCommand.Dispose()
            If AMyDataAdapter IsNot Nothing Then AMyDataAdapter.Dispose()
            If MyDataTable IsNot Nothing Then MyDataTable.Dispose()
        End Try

    End Sub

End Class
