' Loads one recorded sequence of rows from the WTC211_Grafico table of a Jet database file into
' six chart line series, channels EAI0 to EAI4 and TAMB, each plotted against the Date_Time
' column, and lays out the chart around them. SubUpdateWTC211Chart takes the sequence number as a
' parameter. SubHistoricoWTC211Chart reads it from gstructDadosTrend and also builds a scrollable
' paging view on the time axis and fills the start, end and duration controls. Both call
' AjusteScalaEixos to style the six Y axes before routing each series to an axis. ShowScale then
' either keeps the per-axis routing or also puts every series on PrimaryY.
Option Strict Off
Option Explicit On

Imports System.Data.OleDb
Imports Nevron
Imports Nevron.Chart
Imports Nevron.Chart.WinForm
Imports Nevron.Dom
Imports Nevron.GraphicsCore

Partial Public Class frmWTC211_Chart
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Steps run in a fixed order: fill the series, style the Y axes, configure the time axis,
    ''' route the series, call UpdateAxis with the same table, show the series, apply the scale
    ''' checkbox, then redraw.
    ''' </summary>
    Public Sub SubUpdateWTC211Chart(ByVal pintSequence As Integer)
        Try

            'Separa conexao 
            Dim conexao As New OleDbConnection
            Dim cmd As New OleDbCommand
            Dim adaptador As New OleDbDataAdapter
            ' The database path comes from gstructDadosTrend.strPathFileHistoricoTrend, so both
            ' load methods read whichever file that structure currently names.
            conexao.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstructDadosTrend.strPathFileHistoricoTrend

            cmd.Connection = conexao
            ' The integer is concatenated into the SQL text. For example, pintSequence 3 gives
            ' "WHERE Sequencia = 3 ORDER BY IndexTotal ASC". The ordering by IndexTotal makes row
            ' 0 the first recorded sample.
            cmd.CommandText = "Select * From WTC211_Grafico " _
                               & "WHERE Sequencia = " & pintSequence & " " _
                               & "ORDER BY IndexTotal ASC ;"

            adaptador.SelectCommand = cmd

            Dim Dt As New DataTable()
            ' DbDataAdapter.Fill opens the closed connection itself and closes it again
            ' afterwards, so no explicit Open is needed.
            adaptador.Fill(Dt)

            ' Each series is cleared before it is filled, so a repeated call replaces the points
            ' instead of appending them. Values and XValues come from the same rows, so point i of
            ' every series belongs to row i of Dt.
            NlineCanal0.Values.Clear()
            NlineCanal0.Values.FillFromDataTable(Dt, "EAI0")
            NlineCanal0.XValues.Clear()
            NlineCanal0.XValues.FillFromDataTable(Dt, "Date_Time")

            NlineCanal1.Values.Clear()
            NlineCanal1.Values.FillFromDataTable(Dt, "EAI1")
            NlineCanal1.XValues.Clear()
            NlineCanal1.XValues.FillFromDataTable(Dt, "Date_Time")

            NlineCanal2.Values.Clear()
            NlineCanal2.Values.FillFromDataTable(Dt, "EAI2")
            NlineCanal2.XValues.Clear()
            NlineCanal2.XValues.FillFromDataTable(Dt, "Date_Time")

            NlineCanal3.Values.Clear()
            NlineCanal3.Values.FillFromDataTable(Dt, "EAI3")
            NlineCanal3.XValues.Clear()
            NlineCanal3.XValues.FillFromDataTable(Dt, "Date_Time")

            NlineCanal4.Values.Clear()
            NlineCanal4.Values.FillFromDataTable(Dt, "EAI4")
            NlineCanal4.XValues.Clear()
            NlineCanal4.XValues.FillFromDataTable(Dt, "Date_Time")

            NlineTemperatura.Values.Clear()
            NlineTemperatura.Values.FillFromDataTable(Dt, "TAMB")
            NlineTemperatura.XValues.Clear()
            NlineTemperatura.XValues.FillFromDataTable(Dt, "Date_Time")

            'Ajuste manual da posição de cada eixo
            AjusteScalaEixos()

            '== Ajuste dos Valores Eixo do tempo ==
            Dim scaleConfigurator As New NDateTimeScaleConfigurator()
            scaleConfigurator.EnableUnitSensitiveFormatting = False 'permite formatar a data do modo que deseja ex:("dd/MM/yy HH:mm:ss")

            ' In this format string "HH" is the 24-hour clock. "MM" is the
            ' month.
            scaleConfigurator.LabelValueFormatter = New NDateTimeValueFormatter("dd/MM/yy HH:mm:ss")
            With scaleConfigurator
                ' Date labels are rotated 45 degrees relative to the view so the long "dd/MM/yy
                ' HH:mm:ss" strings do not overlap.
                .LabelStyle.Angle = New NScaleLabelAngle(ScaleLabelAngleMode.View, 45 + 0)
                .LabelStyle.TextStyle.FontStyle = New NFontStyle("Arial", 8, System.Drawing.FontStyle.Bold)
                ' With tick rounding off, the time axis ends at the first and last samples rather
                ' than widening to the next whole tick.
                .RoundToTickMax = False
                .RoundToTickMin = False
            End With
            ' A new configurator replaces the previous one on every call, so label settings never
            ' accumulate between loads.
            m_Chart.Axis(StandardAxis.PrimaryX).ScaleConfigurator = scaleConfigurator

            '<<< Canal 0
            MostrarMarcador_Valor(NlineCanal0, False, False)
            ' Channel 0 stays on PrimaryY. Every other series is first removed from PrimaryY and
            ' then bound to its own colored axis. ShowScale runs later and may add them back to
            ' PrimaryY.
            NlineCanal0.DisplayOnAxis(StandardAxis.PrimaryY, True)

            '<<< Canal 1
            MostrarMarcador_Valor(NlineCanal1, False, False)
            NlineCanal1.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineCanal1.DisplayOnAxis(m_GreenAxis.AxisId, True)

            '<<< Canal 2
            MostrarMarcador_Valor(NlineCanal2, False, False)
            NlineCanal2.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineCanal2.DisplayOnAxis(m_Gray.AxisId, True)

            '<<< Canal 3
            MostrarMarcador_Valor(NlineCanal3, False, False)
            NlineCanal3.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineCanal3.DisplayOnAxis(m_Brown.AxisId, True)

            '<<< Canal 4
            MostrarMarcador_Valor(NlineCanal4, False, False)
            NlineCanal4.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineCanal4.DisplayOnAxis(m_Black.AxisId, True)


            MostrarMarcador_Valor(NlineTemperatura, False, False)
            NlineTemperatura.DisplayOnAxis(StandardAxis.PrimaryY, False)
            ' Temperature is also removed from SecondaryY, which no other series is removed from
            ' here.
            NlineTemperatura.DisplayOnAxis(StandardAxis.SecondaryY, False)
            NlineTemperatura.DisplayOnAxis(m_BlueAxis.AxisId, True)

            '== Ajusta Eixo manulamente ==
            UpdateAxis(Dt)

            ShowSeriesChart()

            ' ShowScale runs after the routing above, so the checkbox state decides the final axis
            ' layout.
            ShowScale(Me.chkShowScale.Checked)

            chartControl.Refresh()

            conexao.Dispose()
            cmd.Dispose()
            adaptador.Dispose()
            Dt.Dispose()

        Catch ex As Exception
            ' Any failure, such as a missing file or column, ends here with a generic message, and
            ' the chart may be left partly updated.
            MsgBox("Error internal!", MsgBoxStyle.Critical)
        End Try
    End Sub

    Public Sub ShowScale(ByVal pblnShow As Boolean)
        Try
            ' The red axis is made visible whatever the flag is. Only the other five axes follow
            ' pblnShow.
            m_RedAxis.Visible = True
            m_GreenAxis.Visible = pblnShow
            m_BlueAxis.Visible = pblnShow
            m_Black.Visible = pblnShow
            m_Brown.Visible = pblnShow
            m_Gray.Visible = pblnShow

            ' With scales shown, every series except channel 0 is taken off PrimaryY. With scales
            ' hidden, every series is also placed on PrimaryY so they share one visible scale.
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
                ' This branch only adds each series to PrimaryY. It does not unbind the colored
                ' axes, so each series stays attached to its own axis, which is only hidden.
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
    ''' Atualiza Grafico WTC211
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub SubHistoricoWTC211Chart()
        Try

            ' The flag is raised for the duration of the historical load and is cleared near the
            ' end and in both Catch blocks.
            fblnControlChart = True

            Dim conexao As New OleDbConnection
            Dim cmd As New OleDbCommand
            Dim adaptador As New OleDbDataAdapter

            conexao.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstructDadosTrend.strPathFileHistoricoTrend

            cmd.Connection = conexao
            ' The sequence number comes from gstructDadosTrend.sintHistoricoSequencia instead of
            ' from a parameter.
            cmd.CommandText = "Select * From WTC211_Grafico " _
                               & " Where Sequencia = " & gstructDadosTrend.sintHistoricoSequencia _
                               & " ORDER BY IndexTotal ASC " _
                               & " ;"

            adaptador.SelectCommand = cmd

            Dim Dt As New DataTable()
            adaptador.Fill(Dt)

            NlineCanal0.Values.Clear()
            NlineCanal0.Values.FillFromDataTable(Dt, "EAI0")
            NlineCanal0.XValues.Clear()
            NlineCanal0.XValues.FillFromDataTable(Dt, "Date_Time")

            NlineCanal1.Values.Clear()
            NlineCanal1.Values.FillFromDataTable(Dt, "EAI1")
            NlineCanal1.XValues.Clear()
            NlineCanal1.XValues.FillFromDataTable(Dt, "Date_Time")

            NlineCanal2.Values.Clear()
            NlineCanal2.Values.FillFromDataTable(Dt, "EAI2")
            NlineCanal2.XValues.Clear()
            NlineCanal2.XValues.FillFromDataTable(Dt, "Date_Time")

            NlineCanal3.Values.Clear()
            NlineCanal3.Values.FillFromDataTable(Dt, "EAI3")
            NlineCanal3.XValues.Clear()
            NlineCanal3.XValues.FillFromDataTable(Dt, "Date_Time")

            NlineCanal4.Values.Clear()
            NlineCanal4.Values.FillFromDataTable(Dt, "EAI4")
            NlineCanal4.XValues.Clear()
            NlineCanal4.XValues.FillFromDataTable(Dt, "Date_Time")

            NlineTemperatura.Values.Clear()
            NlineTemperatura.Values.FillFromDataTable(Dt, "TAMB")
            NlineTemperatura.XValues.Clear()
            NlineTemperatura.XValues.FillFromDataTable(Dt, "Date_Time")

            'Ajuste manual da posição de cada eixo

            AjusteScalaEixos()

            '== Ajuste dos Valores Eixo do tempo ==
            Dim scaleConfigurator As New NDateTimeScaleConfigurator()

            scaleConfigurator.EnableUnitSensitiveFormatting = False 'permite formatar a data do modo que deseja ex:("dd/MM/yy HH:mm:ss")

            scaleConfigurator.LabelValueFormatter = New NDateTimeValueFormatter("dd/MM/yy HH:mm:ss")
            ' Unlike SubUpdateWTC211Chart, RoundToTickMax and RoundToTickMin are left at their
            ' defaults here.
            With scaleConfigurator
                .LabelStyle.Angle = New NScaleLabelAngle(ScaleLabelAngleMode.View, 45 + 0)
                .LabelStyle.TextStyle.FontStyle = New NFontStyle("Arial", 8, System.Drawing.FontStyle.Bold)
            End With
            m_Chart.Axis(StandardAxis.PrimaryX).ScaleConfigurator = scaleConfigurator


            '<<< Canal 0
            MostrarMarcador_Valor(NlineCanal0, False, False)
            NlineCanal0.DisplayOnAxis(StandardAxis.PrimaryY, True)

            '<<< Canal 1
            MostrarMarcador_Valor(NlineCanal1, False, False)
            NlineCanal1.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineCanal1.DisplayOnAxis(m_GreenAxis.AxisId, True)

            '<<< Canal 2
            MostrarMarcador_Valor(NlineCanal2, False, False)
            NlineCanal2.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineCanal2.DisplayOnAxis(m_Gray.AxisId, True)

            '<<< Canal 3
            MostrarMarcador_Valor(NlineCanal3, False, False)
            NlineCanal3.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineCanal3.DisplayOnAxis(m_Brown.AxisId, True)

            '<<< Canal 4
            MostrarMarcador_Valor(NlineCanal4, False, False)
            NlineCanal4.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineCanal4.DisplayOnAxis(m_Black.AxisId, True)


            MostrarMarcador_Valor(NlineTemperatura, False, False)
            NlineTemperatura.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineTemperatura.DisplayOnAxis(StandardAxis.SecondaryY, False)
            NlineTemperatura.DisplayOnAxis(m_BlueAxis.AxisId, True)

            If m_Chart Is Nothing Then Exit Sub

            Dim dt1, dt2 As DateTime
            ' Because rows are ordered by IndexTotal, the last row gives the end time and row 0
            ' gives the start time. An empty result makes Rows.Count - 1 equal to -1, which throws
            ' IndexOutOfRangeException and is handled by the first Catch.
            dt1 = Dt.Rows(Dt.Rows.Count - 1)("Date_Time")
            dt2 = Dt.Rows(0)("Date_Time")
            Dim dif As TimeSpan = dt1 - dt2
            Dim ts As TimeSpan
            Dim pag As NDateTimeAxisPagingView
            ' The visible window is sized by the largest non-zero component of the span, and the
            ' small scroll step is a twentieth of that window. For example, 3 days 5 h gives a
            ' 3-day window and a Fix(72/20) = 3 hour step. A span of 5 h 40 m gives a 5-hour
            ' window and a Fix(300/20) = 15 minute step. A span of 10 min gives a Fix(600/20) = 30
            ' second step.
            If dif.Days > 0 Then
                ts = New TimeSpan(0, dif.Days, 0)
                pag = New NDateTimeAxisPagingView(dt2, New NDateTimeSpan(Fix(dif.Days), NDateTimeUnit.Day))
                pag.SmallChange = New NDateTimeSpan(CLng(Fix(dif.Days * 24 / 20)), NDateTimeUnit.Hour)
                pag.Enabled = True
                pag.AutoSmallChange = True
            ElseIf dif.Hours > 0 Then
                ts = New TimeSpan(0, dif.Hours, 0)
                pag = New NDateTimeAxisPagingView(dt2, New NDateTimeSpan(Fix(dif.Hours), NDateTimeUnit.Hour))
                pag.SmallChange = New NDateTimeSpan(CLng(Fix(dif.Hours * 60 / 20)), NDateTimeUnit.Minute)
                pag.Enabled = True
                pag.AutoSmallChange = True
            ElseIf dif.Minutes > 0 Then
                ts = New TimeSpan(0, dif.Minutes, 0)
                pag = New NDateTimeAxisPagingView(dt2, New NDateTimeSpan(Fix(dif.Minutes), NDateTimeUnit.Minute))
                pag.SmallChange = New NDateTimeSpan(CLng(Fix(dif.Minutes * 60 / 20)), NDateTimeUnit.Second)
                pag.Enabled = True
                pag.AutoSmallChange = True
            End If
            ' The paging view starts at dt2, the first sample, so the window initially shows the
            ' beginning of the session.
            m_Chart.Axis(StandardAxis.PrimaryX).PagingView = pag
            m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = True
            m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = True
            ' The scroll tool is added only if the controller does not already have one, so
            ' repeated loads do not stack duplicate tools.
            If Not chartControl.Controller.Tools.OfType(Of NAxisScrollTool)().Any() Then chartControl.Controller.Tools.Add(New NAxisScrollTool())
            ' The labels show only the clock time, while both date and time pickers receive the
            ' full DateTime of the first and last samples.
            lblTimeInicial.Text = Format(dt2, "HH:mm:ss")
            dtpTimeInicial.Value = dt2
            dtpDataInicial.Value = dt2
            ' dt1 minus (dt1 - dt2) equals dt2, so dt1 - diftime below is the whole session span.
            Dim diftime As DateTime = dt1 - dif
            lblTimeFinal.Text = Format(dt1, "HH:mm:ss")
            dtpTimeFinal.Value = dt1
            dtpDataFinal.Value = dt1
            ' Whole days of the span count as hours. Example: a 26 h 5 m 3 s session shows
            ' 26:05:03.
            MaskedTextBox1.Text = Format(Fix((dt1 - diftime).TotalHours), "00") & ":" & Format((dt1 - diftime).Minutes, "00") & ":" & Format((dt1 - diftime).Seconds, "00")

            ' ShowScale is not called on this path, so the channel routing set above stays as it
            ' is until the scale checkbox is applied elsewhere.
            ShowSeriesChart()

            chartControl.Refresh()

            conexao.Dispose()
            cmd.Dispose()
            adaptador.Dispose()
            Dt.Dispose()

            ' The flag is cleared before the date and time fields are checked and before the
            ' channel 0 extremes are read.
            fblnControlChart = False

            Sub_CheckFieldDate_Time_Text()

            ' The result of FindMaxValue is used as an index into Values to fetch the number
            ' itself. For example, values {2, 7, 5} give index 1 and a stored maximum of 7. The
            ' same applies to the minimum below.
            fdbdMaxValueXS = CDbl(NlineCanal0.Values(NlineCanal0.Values.FindMaxValue()))
            fdbdMinValueXS = CDbl(NlineCanal0.Values(NlineCanal0.Values.FindMinValue()))

        Catch ex As System.IndexOutOfRangeException
            ' An out-of-range error, such as an empty sequence, is only written to the debug
            ' output, with no message box.
            Debug.Print(ex.Message)
            fblnControlChart = False
        Catch ex As Exception
            ' Errors are written to the debug output and reported with a generic message.
            Debug.Print(ex.Message)
            fblnControlChart = False
            MsgBox("Error internal!", MsgBoxStyle.Critical)
        End Try


    End Sub

    ' Formata escala dos eixos
    Private Sub AjusteScalaEixos()
        ' Each of the six axes receives its own new NLinearScaleConfigurator. The configurator is
        ' assigned first and styled afterwards, which works because the axis holds the same object
        ' that is being modified.
        Dim scaleConfigurator As NLinearScaleConfigurator = New NLinearScaleConfigurator()

        m_RedAxis.ScaleConfigurator = scaleConfigurator
        scaleConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkRed)
        scaleConfigurator.RulerStyle.BorderStyle.Color = Color.Red
        scaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.Red
        scaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.Red
        ' Only the red axis draws major grid lines, on the left and back walls. The other axes
        ' show rulers, ticks and labels only.
        scaleConfigurator.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Left, ChartWallType.Back}
        scaleConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkRed)
        ' "#0.##" shows at most two decimals and always at least one integer digit. For example,
        ' 3.14159 shows as 3.14, 5 as 5 and 0.5 as 0.5.
        scaleConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        ' Reassigning the variable leaves the red axis with its styled configurator and gives the
        ' green axis a separate one, so colors do not leak between axes.
        scaleConfigurator = New NLinearScaleConfigurator()
        m_GreenAxis.ScaleConfigurator = scaleConfigurator
        scaleConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkGreen)
        scaleConfigurator.RulerStyle.BorderStyle.Color = Color.Green
        scaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.Green
        scaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.Green
        scaleConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkGreen)
        scaleConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        scaleConfigurator = New NLinearScaleConfigurator()
        m_Gray.ScaleConfigurator = scaleConfigurator
        scaleConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkGray)
        scaleConfigurator.RulerStyle.BorderStyle.Color = Color.Gray
        scaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.Gray
        scaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.Gray
        scaleConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkGray)
        scaleConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        scaleConfigurator = New NLinearScaleConfigurator()
        m_Brown.ScaleConfigurator = scaleConfigurator
        scaleConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.Brown)
        scaleConfigurator.RulerStyle.BorderStyle.Color = Color.Brown
        scaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.Brown
        scaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.Brown
        scaleConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.Brown)
        scaleConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        scaleConfigurator = New NLinearScaleConfigurator()
        m_Black.ScaleConfigurator = scaleConfigurator
        scaleConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.Black)
        scaleConfigurator.RulerStyle.BorderStyle.Color = Color.Black
        scaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.Black
        scaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.Black
        scaleConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.Black)
        scaleConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        scaleConfigurator = New NLinearScaleConfigurator()
        m_BlueAxis.ScaleConfigurator = scaleConfigurator
        ' The blue axis, used for the temperature series, gets the same settings as the others in
        ' a With block.
        With scaleConfigurator
            .RulerStyle.FillStyle = New NColorFillStyle(Color.DarkBlue)
            .RulerStyle.BorderStyle.Color = Color.Blue
            .InnerMajorTickStyle.LineStyle.Color = Color.Blue
            .OuterMajorTickStyle.LineStyle.Color = Color.Blue
            .LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkBlue)
            .LabelValueFormatter = New NNumericValueFormatter("#0.##")
        End With

    End Sub

    ''' <summary>
    ''' Does nothing until m_DateTimeScale has been assigned. It also redraws through m_Chart, so it
    ''' relies on m_Chart existing whenever the scale exists.
    ''' </summary>
    Private Sub UpdateDateTimeScale()
        If m_DateTimeScale Is Nothing Then
            Exit Sub
        End If

        ' The allowed automatic units are Second, Minute, Hour and Day, in that order. The
        ' ArrayList is copied into a typed array because AutoDateTimeUnits takes an NDateTimeUnit
        ' array.
        Dim strValues As New ArrayList(New NDateTimeUnit() {NDateTimeUnit.Second, NDateTimeUnit.Minute, NDateTimeUnit.Hour, NDateTimeUnit.Day})

        Dim arr(strValues.Count - 1) As NDateTimeUnit

        For i As Integer = 0 To arr.Length - 1
            Try
                ' A failed conversion is swallowed, leaving that slot at the enum's default value
                ' instead of aborting the loop.
                arr(i) = CType(strValues(i), NDateTimeUnit)
            Catch
            End Try
        Next i

        ' Unlike the fixed "dd/MM/yy HH:mm:ss" formatter used by the load methods, this scale
        ' formats its labels according to the chosen unit.
        m_DateTimeScale.EnableUnitSensitiveFormatting = True
        m_DateTimeScale.AutoDateTimeUnits = arr

        m_Chart.Refresh()
    End Sub

End Class
