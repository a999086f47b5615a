' Loads one recorded sequence of five analog channels and an ambient temperature from a Jet
' database table and plots them as six line series in a Nevron chart on this form. Both load
' methods query WTC211_Grafico by Sequencia in IndexTotal order, refill every series' Y and X
' values from the same rows, rebuild the colored linear scales through AjusteScalaEixos, install a
' date-time X scale and bind each series to its own vertical axis. SubUpdateWTC211Chart then lets
' ShowScale decide from the check box whether the extra axes are shown or every series is also put
' on PrimaryY. SubHistoricoWTC211Chart instead sets up X-axis paging and scrolling from the
' recorded time span and fills the start, end and duration controls. It holds fblnControlChart
' True while it runs and clears it at its normal end and in both exception handlers.
Imports Nevron
Imports Nevron.Chart
Imports Nevron.Chart.WinForm
Imports Nevron.Dom
Imports Nevron.GraphicsCore
Imports System.Drawing.Drawing2D
Imports Nevron.Primitives

Partial Public Class frmWTC211_Chart
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reloads the chart for the sequence number passed in, rather than the global history
    ''' sequence. Unlike SubHistoricoWTC211Chart it also calls UpdateAxis and ShowScale, and it does
    ''' not touch the X paging view or the time fields. If the query returns no rows, the series are
    ''' cleared and refilled with nothing, and the remaining steps still run. An exception from any
    ''' step ends in the same generic message.
    ''' </summary>
    Public Sub SubUpdateWTC211Chart(ByVal pintSequence As Integer)
        Try

            Dim cn As OleDb.OleDbConnection = New OleDb.OleDbConnection
            Dim cmd As OleDb.OleDbCommand = New OleDb.OleDbCommand
            Dim da As OleDb.OleDbDataAdapter = New OleDb.OleDbDataAdapter
            cn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstructDadosTrend.strPathFileHistoricoTrend
            cmd.Connection = cn
            cmd.CommandText = "Select * From WTC211_Grafico WHERE Sequencia = ? ORDER BY IndexTotal ASC ;"
            ' OleDb binds parameters by position, so the name given here is not matched against
            ' the query; this value fills the single ? placeholder.
            cmd.Parameters.AddWithValue("@Sequencia", pintSequence)
            da.SelectCommand = cmd
            Dim dt As DataTable = New DataTable
            ' Fill opens and closes the connection on its own when it is closed, which is why cn
            ' is never opened explicitly.
            da.Fill(dt)

            ' Clearing before each fill makes a reload replace the old points instead of appending
            ' to them. Y and X values come from the same table rows, so point i pairs row i's
            ' channel value with row i's Date_Time.
            NlineCanal0.Values.Clear()
            NlineCanal0.Values.FillFromDataTable(dt, "EAI0")
            NlineCanal0.XValues.Clear()
            NlineCanal0.XValues.FillFromDataTable(dt, "Date_Time")

            NlineCanal1.Values.Clear()
            NlineCanal1.Values.FillFromDataTable(dt, "EAI1")
            NlineCanal1.XValues.Clear()
            NlineCanal1.XValues.FillFromDataTable(dt, "Date_Time")

            NlineCanal2.Values.Clear()
            NlineCanal2.Values.FillFromDataTable(dt, "EAI2")
            NlineCanal2.XValues.Clear()
            NlineCanal2.XValues.FillFromDataTable(dt, "Date_Time")

            NlineCanal3.Values.Clear()
            NlineCanal3.Values.FillFromDataTable(dt, "EAI3")
            NlineCanal3.XValues.Clear()
            NlineCanal3.XValues.FillFromDataTable(dt, "Date_Time")

            NlineCanal4.Values.Clear()
            NlineCanal4.Values.FillFromDataTable(dt, "EAI4")
            NlineCanal4.XValues.Clear()
            NlineCanal4.XValues.FillFromDataTable(dt, "Date_Time")

            NlineTemperatura.Values.Clear()
            NlineTemperatura.Values.FillFromDataTable(dt, "TAMB")
            NlineTemperatura.XValues.Clear()
            NlineTemperatura.XValues.FillFromDataTable(dt, "Date_Time")

            ' Gives each colored axis a fresh linear scale before the series are attached to those
            ' axes below.
            Call AjusteScalaEixos()

            Dim mydateConfiguration As New NDateTimeScaleConfigurator
            'Gets or sets an Object that determines if the axis will adapt the format of the date-time labels
            mydateConfiguration.EnableUnitSensitiveFormatting = False
            ' Unit-sensitive formatting is off, so every X label uses this one fixed
            ' day/month/year and time pattern whatever the zoom level.
            mydateConfiguration.LabelValueFormatter = New NDateTimeValueFormatter("dd/MM/yy HH:mm:ss")
            'configure scroll labels
            With mydateConfiguration
                .LabelStyle.Angle = New NScaleLabelAngle(ScaleLabelAngleMode.View, 45)
                .LabelStyle.TextStyle.FontStyle = _
                    New NFontStyle("Arial", 8, FontStyle.Bold)
                ' With tick rounding off at both ends, the X axis stops at the first and last
                ' sample instead of widening to the next tick.
                .RoundToTickMax = False
                .RoundToTickMin = False
                m_Chart.Axis(StandardAxis.PrimaryX).ScaleConfigurator = mydateConfiguration
            End With

            Call MostrarMarcador_Valor(NlineCanal0, False, False)
            ' Channel 0 stays on PrimaryY; every other series is taken off PrimaryY and attached
            ' to its own colored axis so that each one scales independently.
            NlineCanal0.DisplayOnAxis(StandardAxis.PrimaryY, True)

            Call MostrarMarcador_Valor(NlineCanal1, False, False)
            ' Update NlineCanal1
            NlineCanal1.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineCanal1.DisplayOnAxis(m_GreenAxis.AxisId, True)

            Call MostrarMarcador_Valor(NlineCanal2, False, False)
            NlineCanal2.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineCanal2.DisplayOnAxis(m_Gray.AxisId, True)

            Call MostrarMarcador_Valor(NlineCanal3, False, False)
            NlineCanal3.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineCanal3.DisplayOnAxis(m_Brown.AxisId, True)

            Call MostrarMarcador_Valor(NlineCanal4, False, False)
            NlineCanal4.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineCanal4.DisplayOnAxis(m_Black.AxisId, True)

            Call MostrarMarcador_Valor(NlineTemperatura, False, False)
            NlineTemperatura.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineTemperatura.DisplayOnAxis(StandardAxis.SecondaryY, False)
            ' Temperature is the only series that is also removed from SecondaryY before it goes
            ' onto the blue axis.
            NlineTemperatura.DisplayOnAxis(m_BlueAxis.AxisId, True)

            ' UpdateAxis is given the same table that filled the series.
            Call UpdateAxis(dt)

            Call ShowSeriesChart()

            ' ShowScale runs last, so with the box unchecked it overrides the bindings above by
            ' adding every series to PrimaryY.
            Call ShowScale(chkShowScale.Checked)

            chartControl.Refresh()

            cn.Dispose()
            cmd.Dispose()
            da.Dispose()
            dt.Dispose()

            Exit Sub
        Catch ex As Exception
            ' The exception is not shown or logged; every failure gives the user only this generic
            ' text.
            MsgBox("Error internal!", MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' Switches between one scale per series and one shared scale. The red axis stays visible in
    ''' both modes, and channel 0 is kept on PrimaryY in both branches.
    ''' </summary>
    Public Sub ShowScale(ByVal pblnShow As Boolean)
        Try

            m_RedAxis.Visible = True 'Sempre deixar o primeiro eixo visível
            ' The other five colored axes are shown or hidden together by the flag.
            m_GreenAxis.Visible = pblnShow
            m_BlueAxis.Visible = pblnShow
            m_Black.Visible = pblnShow
            m_Brown.Visible = pblnShow
            m_Gray.Visible = pblnShow

            ' Showing the scales puts each series back on its own axis and takes every series
            ' except channel 0 off PrimaryY.
            If pblnShow = True Then
                NlineCanal0.DisplayOnAxis(StandardAxis.PrimaryY, True)
                NlineCanal1.DisplayOnAxis(StandardAxis.PrimaryY, False)
                NlineCanal1.DisplayOnAxis(m_GreenAxis.AxisId, True)
                NlineCanal2.DisplayOnAxis(StandardAxis.PrimaryY, False)
                NlineCanal2.DisplayOnAxis(m_Gray.AxisId, True)
                NlineCanal3.DisplayOnAxis(StandardAxis.PrimaryY, False)
                NlineCanal3.DisplayOnAxis(m_Brown.AxisId, True)
                NlineCanal4.DisplayOnAxis(StandardAxis.PrimaryY, False)
                NlineCanal4.DisplayOnAxis(m_Black.AxisId, True)
                NlineTemperatura.DisplayOnAxis(StandardAxis.PrimaryY, False)
                NlineTemperatura.DisplayOnAxis(m_BlueAxis.AxisId, True)
            Else
                ' In shared mode all six series are scaled together on PrimaryY. They are not
                ' taken off their own axes here; those axes are hidden instead.
                NlineCanal0.DisplayOnAxis(StandardAxis.PrimaryY, True)
                NlineCanal1.DisplayOnAxis(StandardAxis.PrimaryY, True)
                NlineCanal2.DisplayOnAxis(StandardAxis.PrimaryY, True)
                NlineCanal3.DisplayOnAxis(StandardAxis.PrimaryY, True)
                NlineCanal4.DisplayOnAxis(StandardAxis.PrimaryY, True)
                NlineTemperatura.DisplayOnAxis(StandardAxis.PrimaryY, True)
            End If

        Catch ex As Exception
            MsgBox("Error internal!", MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the history sequence, sets up X-axis paging and scrolling, fills the start and end
    ''' fields, and stores channel 0's extremes. A failed load is shown in a message; an empty
    ''' sequence (no row) is not.
    ''' </summary>
    Public Sub SubHistoricoWTC211Chart()
        Try

            ' Held True for the whole load; it is cleared after the time fields are filled and in
            ' both handlers below.
            fblnControlChart = True

            Dim cn As OleDb.OleDbConnection = New OleDb.OleDbConnection
            Dim cmd As OleDb.OleDbCommand = New OleDb.OleDbCommand
            Dim da As OleDb.OleDbDataAdapter = New OleDb.OleDbDataAdapter
            cn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstructDadosTrend.strPathFileHistoricoTrend
            cmd.Connection = cn
            cmd.CommandText = "Select * From WTC211_Grafico  Where Sequencia = ? ORDER BY IndexTotal ASC  ;"
            ' The sequence number comes from the shared trend data, not from a parameter.
            cmd.Parameters.AddWithValue("@Sequencia", gstructDadosTrend.sintHistoricoSequencia)
            da.SelectCommand = cmd
            Dim dt As DataTable = New DataTable
            da.Fill(dt)

            NlineCanal0.Values.Clear()
            NlineCanal0.Values.FillFromDataTable(dt, "EAI0")
            NlineCanal0.XValues.Clear()
            NlineCanal0.XValues.FillFromDataTable(dt, "Date_Time")

            NlineCanal1.Values.Clear()
            NlineCanal1.Values.FillFromDataTable(dt, "EAI1")
            NlineCanal1.XValues.Clear()
            NlineCanal1.XValues.FillFromDataTable(dt, "Date_Time")

            NlineCanal2.Values.Clear()
            NlineCanal2.Values.FillFromDataTable(dt, "EAI2")
            NlineCanal2.XValues.Clear()
            NlineCanal2.XValues.FillFromDataTable(dt, "Date_Time")

            NlineCanal3.Values.Clear()
            NlineCanal3.Values.FillFromDataTable(dt, "EAI3")
            NlineCanal3.XValues.Clear()
            NlineCanal3.XValues.FillFromDataTable(dt, "Date_Time")

            NlineCanal4.Values.Clear()
            NlineCanal4.Values.FillFromDataTable(dt, "EAI4")
            NlineCanal4.XValues.Clear()
            NlineCanal4.XValues.FillFromDataTable(dt, "Date_Time")

            NlineTemperatura.Values.Clear()
            NlineTemperatura.Values.FillFromDataTable(dt, "TAMB")
            NlineTemperatura.XValues.Clear()
            NlineTemperatura.XValues.FillFromDataTable(dt, "Date_Time")

            Call AjusteScalaEixos()

            Dim mydateConfiguration As New NDateTimeScaleConfigurator
            'Gets or sets an Object that determines if the axis will adapt the format of the date-time labels
            mydateConfiguration.EnableUnitSensitiveFormatting = False
            mydateConfiguration.LabelValueFormatter = New NDateTimeValueFormatter("dd/MM/yy HH:mm:ss")
            'configure scroll labels
            With mydateConfiguration
                .LabelStyle.Angle = New NScaleLabelAngle(ScaleLabelAngleMode.View, 45)
                .LabelStyle.TextStyle.FontStyle = _
                    New NFontStyle("Arial", 8, FontStyle.Bold)
                ' Unlike SubUpdateWTC211Chart, tick rounding is not set here, so the
                ' configurator's defaults apply to the X axis ends.
                m_Chart.Axis(StandardAxis.PrimaryX).ScaleConfigurator = mydateConfiguration
            End With

            Call MostrarMarcador_Valor(NlineCanal0, False, False)
            NlineCanal0.DisplayOnAxis(StandardAxis.PrimaryY, True)

            Call MostrarMarcador_Valor(NlineCanal1, False, False)
            ' Update NlineCanal1
            NlineCanal1.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineCanal1.DisplayOnAxis(m_GreenAxis.AxisId, True)

            Call MostrarMarcador_Valor(NlineCanal2, False, False)
            NlineCanal2.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineCanal2.DisplayOnAxis(m_Gray.AxisId, True)

            Call MostrarMarcador_Valor(NlineCanal3, False, False)
            NlineCanal3.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineCanal3.DisplayOnAxis(m_Brown.AxisId, True)

            Call MostrarMarcador_Valor(NlineCanal4, False, False)
            NlineCanal4.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineCanal4.DisplayOnAxis(m_Black.AxisId, True)

            Call MostrarMarcador_Valor(NlineTemperatura, False, False)
            NlineTemperatura.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineTemperatura.DisplayOnAxis(StandardAxis.SecondaryY, False)
            NlineTemperatura.DisplayOnAxis(m_BlueAxis.AxisId, True)

            ' At this point the series have been filled and bound; without a chart the paging
            ' setup and the time fields below are skipped.
            If m_Chart Is Nothing Then Return

            ' loDateTime1 is the last row and loDateTime2 the first, in IndexTotal order. With no
            ' rows, Count - 1 is -1 and the lookup throws IndexOutOfRangeException, which the
            ' first handler catches without a message.
            Dim loDateTime1 As DateTime = CType(dt.Rows.Item(dt.Rows.Count - 1).Item("Date_Time"), DateTime)
            Dim loDateTime2 As DateTime = CType(dt.Rows.Item(0).Item("Date_Time"), DateTime)

            ' Example: first row 08:15:00 and last row 10:30:00 on the same day give 2:15:00, so
            ' Days is 0, Hours is 2 and Minutes is 15, and the hour branch is chosen.
            Dim loTempo As TimeSpan = loDateTime1 - loDateTime2

            'Set Maximum, Minimum, LargeChange, SmallChange of the horizontal axix PrimaryX

            Dim newDateTimePageView As NDateTimeAxisPagingView

            ' The largest nonzero component picks the page unit. The page starts at the first
            ' sample and spans only that whole-unit count, so any remainder (the 15 minutes in the
            ' example above) lies beyond the first page.
            If loTempo.Days > 0 Then
                Dim loTempo2 As New TimeSpan(0, loTempo.Days, 0)
                newDateTimePageView = _
                    New NDateTimeAxisPagingView _
                    (loDateTime2, _
                    New NDateTimeSpan(CType(Fix(loTempo.Days), Long), NDateTimeUnit.Day))
                ' The small step is a twentieth of the page, truncated by Fix. Example: Days = 3
                ' gives Fix(72 / 20) = 3 hours; Days = 1 gives Fix(1.2) = 1 hour.
                newDateTimePageView.SmallChange = New NDateTimeSpan(CType(Fix(loTempo.Days * 24 / 20), Long), NDateTimeUnit.Hour)
                newDateTimePageView.Enabled = True
                newDateTimePageView.AutoSmallChange = True
            ElseIf loTempo.Hours > 0 Then
                Dim loTempo2 As New TimeSpan(0, loTempo.Hours, 0)
                newDateTimePageView = _
                    New NDateTimeAxisPagingView _
                    (loDateTime2, _
                    New NDateTimeSpan(CType(Fix(loTempo.Hours), Long), NDateTimeUnit.Hour))
                ' Example: Hours = 2 gives Fix(120 / 20) = 6 minutes per small step.
                newDateTimePageView.SmallChange = New NDateTimeSpan(CType(Fix(loTempo.Hours * 60 / 20), Long), NDateTimeUnit.Minute)
                newDateTimePageView.Enabled = True
                newDateTimePageView.AutoSmallChange = True
            ElseIf loTempo.Minutes > 0 Then
                Dim loTempo2 As New TimeSpan(0, loTempo.Minutes, 0)
                newDateTimePageView = _
                    New NDateTimeAxisPagingView _
                    (loDateTime2, _
                    New NDateTimeSpan(CType(Fix(loTempo.Minutes), Long), NDateTimeUnit.Minute))
                ' Example: Minutes = 10 gives Fix(600 / 20) = 30 seconds per small step.
                newDateTimePageView.SmallChange = New NDateTimeSpan(CType(Fix(loTempo.Minutes * 60 / 20), Long), NDateTimeUnit.Second)
                newDateTimePageView.Enabled = True
                newDateTimePageView.AutoSmallChange = True
            End If

            ' When the span is under one minute, no branch runs and newDateTimePageView is still
            ' Nothing when it is assigned here.
            m_Chart.Axis(StandardAxis.PrimaryX).PagingView = newDateTimePageView

            'Make scroll-bar enable

            m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = True

            'Make the reset button visible
            m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = True

            'Enable the axis scroll tool which is used for scrolling and zooming the axis
            If Not chartControl.Controller.Tools.OfType(Of NAxisScrollTool)().Any() Then chartControl.Controller.Tools.Add(New NAxisScrollTool())

            ' The start label, time picker and date picker all take the first sample's timestamp.
            lblTimeInicial.Text = Format(loDateTime2, "HH:mm:ss")
            dtpTimeInicial.Value = loDateTime2
            dtpDataInicial.Value = loDateTime2

            ' Because loTempo is loDateTime1 minus loDateTime2, this value equals the first
            ' timestamp, so the masked box below shows the total recorded duration.
            Dim loDateMinimum As Date = loDateTime1 - loTempo

            ' The end controls take the last sample's timestamp.
            lblTimeFinal.Text = Format(loDateTime1, "HH:mm:ss")
            dtpTimeFinal.Value = loDateTime1
            dtpDataFinal.Value = loDateTime1

            ' Whole days count as hours. Example: 1 day 2:03:04 shows as 26:03:04.
            MaskedTextBox1.Text = Format(Fix((loDateTime1 - loDateMinimum).TotalHours), "00") & ":" & Format((loDateTime1 - loDateMinimum).Minutes, "00") & ":" & Format((loDateTime1 - loDateMinimum).Seconds, "00")

            ' ShowScale is not called here, so the series keep their own-axis bindings from above
            ' whatever the check box says, and axis visibility stays as it was.
            Call ShowSeriesChart()

            chartControl.Refresh()

            cn.Dispose()
            cmd.Dispose()
            da.Dispose()
            dt.Dispose()

            ' Cleared before Sub_CheckFieldDate_Time_Text runs, so that call sees the flag False.
            fblnControlChart = False

            Call Sub_CheckFieldDate_Time_Text()

            ' FindMaxValue and FindMinValue return indices, which are used to read the actual
            ' values. Only channel 0's extremes are stored; the series still hold their values
            ' after dt is disposed.
            fdbdMaxValueXS = NlineCanal0.Values(NlineCanal0.Values.FindMaxValue)
            fdbdMinValueXS = NlineCanal0.Values(NlineCanal0.Values.FindMinValue)

            Exit Sub
        Catch ex As IndexOutOfRangeException
            fblnControlChart = False
            Exit Sub
        Catch ex As Exception
            ' Every other failure clears the flag and shows the generic message.
            fblnControlChart = False
            MsgBox("Error internal!", MsgBoxStyle.Critical)
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Gives each of the six colored axes a new linear scale configurator in its own color,
    ''' replacing whatever scale the axis had. Ruler borders and major ticks use the base color,
    ''' while ruler fill and labels use the darker shade where one is used. Labels use "#0.##", so
    ''' 3.14159 shows as 3.14 and 5 shows as 5.
    ''' </summary>
    Private Sub AjusteScalaEixos()

        Dim myNewScaleConfigurator As New NLinearScaleConfigurator()

        ' The configurator is assigned to the axis first and styled afterwards through the same
        ' variable.
        m_RedAxis.ScaleConfigurator = myNewScaleConfigurator
        ' Setup ruler style
        myNewScaleConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkRed)
        ' Red is the only scale given a major grid setting, drawn on the left and back walls only.
        myNewScaleConfigurator.RulerStyle.BorderStyle.Color = Color.Red
        ' Setup inner major tick style
        myNewScaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.Red
        ' Setup outer major tick style
        myNewScaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.Red
        ' Setup grid style
        myNewScaleConfigurator.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Left, ChartWallType.Back}
        ' Setup label style
        myNewScaleConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkRed)
        ' Setup value formatter
        myNewScaleConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        '////////////////////////////////GREEN AXIS
        ' Create new scale configurator
        myNewScaleConfigurator = New NLinearScaleConfigurator()
        ' Use this linear scale configurator to configure the green axis
        m_GreenAxis.ScaleConfigurator = myNewScaleConfigurator
        ' Setup ruler style
        myNewScaleConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkGreen)
        ' Green, and the gray, brown, black and blue scales after it, differ from red only in
        ' color and in having no grid setting.
        myNewScaleConfigurator.RulerStyle.BorderStyle.Color = Color.Green
        ' Setup inner major tick style
        myNewScaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.Green
        ' Setup outer major tick style
        myNewScaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.Green
        ' Setup label style
        myNewScaleConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkGreen)
        ' Setup value formatter
        myNewScaleConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")


        '////////////////////////////////GRAY AXIS
        ' Create new scale configurator
        myNewScaleConfigurator = New NLinearScaleConfigurator()
        ' Use this linear scale configurator to configure the gray axis
        m_Gray.ScaleConfigurator = myNewScaleConfigurator
        ' Setup ruler style
        myNewScaleConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkGray)
        ' Gray uses DarkGray for the ruler fill and labels and Gray for the border and ticks.
        myNewScaleConfigurator.RulerStyle.BorderStyle.Color = Color.Gray
        ' Setup inner major tick style
        myNewScaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.Gray
        ' Setup outer major tick style
        myNewScaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.Gray
        ' Setup label style
        myNewScaleConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkGray)
        ' Setup value formatter
        myNewScaleConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        '////////////////////////////////BROWN AXIS
        ' Create new scale configurator
        myNewScaleConfigurator = New NLinearScaleConfigurator()
        ' Use this linear scale configurator to configure the brown axis
        m_Brown.ScaleConfigurator = myNewScaleConfigurator
        ' Setup ruler style
        myNewScaleConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.Brown)
        ' Brown uses the same Brown color for the fill, border, ticks and labels.
        myNewScaleConfigurator.RulerStyle.BorderStyle.Color = Color.Brown
        ' Setup inner major tick style
        myNewScaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.Brown
        ' Setup outer major tick style
        myNewScaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.Brown
        ' Setup label style
        myNewScaleConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.Brown)
        ' Setup value formatter
        myNewScaleConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        '////////////////////////////////BLACK AXIS
        ' Create new scale configurator
        myNewScaleConfigurator = New NLinearScaleConfigurator()
        ' Use this linear scale configurator to configure the black axis
        m_Black.ScaleConfigurator = myNewScaleConfigurator
        ' Setup ruler style
        myNewScaleConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.Black)
        ' Black uses Black for every element.
        myNewScaleConfigurator.RulerStyle.BorderStyle.Color = Color.Black
        ' Setup inner major tick style
        myNewScaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.Black
        ' Setup outer major tick style
        myNewScaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.Black
        ' Setup label style
        myNewScaleConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.Black)
        ' Setup value formatter
        myNewScaleConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        '////////////////////////////////BLUE AXIS
        ' Create new scale configurator
        myNewScaleConfigurator = New NLinearScaleConfigurator()
        ' Use this linear scale configurator to configure the blue axis
        m_BlueAxis.ScaleConfigurator = myNewScaleConfigurator
        ' Setup ruler style
        myNewScaleConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkBlue)
        ' Blue uses DarkBlue for the ruler fill and labels and Blue for the border and ticks.
        myNewScaleConfigurator.RulerStyle.BorderStyle.Color = Color.Blue
        ' Setup inner major tick style
        myNewScaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.Blue
        ' Setup outer major tick style
        myNewScaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.Blue
        ' Setup label style
        myNewScaleConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkBlue)
        ' Setup value formatter
        myNewScaleConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")

    End Sub

    ''' <summary>
    ''' Does nothing when m_DateTimeScale is Nothing. Otherwise it limits the automatic X label
    ''' units to four units from seconds up to days and refreshes the chart.
    ''' </summary>
    Private Sub UpdateDateTimeScale()
        ' Get checked units
        If Not m_DateTimeScale Is Nothing Then
            ' The four units are placed in an untyped list and then copied one by one into the
            ' typed array that AutoDateTimeUnits takes.
            Dim myArrayList As New Collections.ArrayList(New NDateTimeUnit() {NDateTimeUnit.Second, NDateTimeUnit.Minute, NDateTimeUnit.Hour, NDateTimeUnit.Day})
            Dim myUnits(myArrayList.Count - 1) As NDateTimeUnit
            Dim n As Integer
            For n = 0 To myUnits.Length - 1
                Try
                    myUnits(n) = CType(myArrayList.Item(n), NDateTimeUnit)
                Catch ex As Exception
                End Try
            Next

            ' Unlike the configurators built in the load methods, this turns unit-sensitive
            ' formatting on, so the labels can change format with the unit picked from the array.
            m_DateTimeScale.EnableUnitSensitiveFormatting = True
            m_DateTimeScale.AutoDateTimeUnits = myUnits
            ' Update the chart
            m_Chart.Refresh()
        End If
    End Sub

End Class
