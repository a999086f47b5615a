' Loads one recorded run from an Access database file and draws it on the chart, and starts or
' stops the live trend. The Jet OLE DB provider reads the table named after the equipment,
' filtered by the run sequence held in gstructDadosTrend. Six line series are filled against
' Date_Time, and each is tied to its own colored Y axis. The X axis gets a date-time scale and a
' paging view sized from the run's span, and the first and last timestamps are copied into the
' start and end pickers, labels and duration box. The Start and Stop buttons set or clear the
' value 4 bit of gintOnLineStatus and call FunblnUpdateChartWMT305 with flags set beforehand.
Option Explicit On
Imports Nevron
Imports Nevron.Chart.WinForm
Imports Nevron.Chart
Imports Nevron.Dom
Imports Nevron.GraphicsCore


Partial Public Class frmWMT305_Chart
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the chart from the stored run chosen by gstructDadosTrend.strPathFileHistoricoTrend
    ''' and sintHistoricoSequencia, replacing whatever the series held before.
    ''' </summary>
    Public Sub SubHistoricoWMT305Chart()
        Try
            ' Stays True while the load runs. The success path and both catch blocks set it back
            ' to False.
            fblnControlChart = True
            Dim connection As New Data.OleDb.OleDbConnection
            Dim cmd As New Data.OleDb.OleDbCommand
            Dim dataadapter As New Data.OleDb.OleDbDataAdapter
            Dim intIDEqui As Integer = Nothing
            Dim strNomeEqui As String = ""
            Mod_Comm.Sub_GetIDandNomeEqui(intIDEqui, strNomeEqui)
            ' The Jet 4.0 provider opens the Access file at the stored path. The connection is
            ' never opened here because the adapter's Fill opens a closed connection and closes it
            ' again afterwards.
            connection.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; " _
                & "Data Source = " & gstructDadosTrend.strPathFileHistoricoTrend
            cmd.Connection = connection

            ' The table name is the equipment name plus "_Grafico". Sorting by IndexTotal makes
            ' the first and last rows the start and end of the run, and the date range and paging
            ' below depend on that.
            cmd.CommandText = "Select * FROM [" & strNomeEqui & "_Grafico] " & _
                              " Where Sequencia = " & gstructDadosTrend.sintHistoricoSequencia & _
                              " ORDER BY IndexTotal ASC  ;"
            dataadapter.SelectCommand = cmd
            Dim mydatatable As New DataTable
            dataadapter.Fill(mydatatable)

            ' Each series is cleared before it is filled, so a second load replaces the data
            ' instead of appending to it. Values and XValues come from the same table in the same
            ' row order, so the Nth value pairs with the Nth Date_Time.
            NlineDefasagem.Values.Clear()
            NlineDefasagem.Values.FillFromDataTable(mydatatable, "DEFA")
            NlineDefasagem.XValues.Clear()
            NlineDefasagem.XValues.FillFromDataTable(mydatatable, "Date_Time")

            NlineAtenuacao.Values.Clear()
            NlineAtenuacao.Values.FillFromDataTable(mydatatable, "ATEN")
            NlineAtenuacao.XValues.Clear()
            NlineAtenuacao.XValues.FillFromDataTable(mydatatable, "Date_Time")

            NlineBRIX.Values.Clear()
            NlineBRIX.Values.FillFromDataTable(mydatatable, "BRIX")
            NlineBRIX.XValues.Clear()
            NlineBRIX.XValues.FillFromDataTable(mydatatable, "Date_Time")

            NlineTempAmostra.Values.Clear()
            NlineTempAmostra.Values.FillFromDataTable(mydatatable, "TAMO")
            NlineTempAmostra.XValues.Clear()
            NlineTempAmostra.XValues.FillFromDataTable(mydatatable, "Date_Time")

            NlineTempInterna.Values.Clear()
            NlineTempInterna.Values.FillFromDataTable(mydatatable, "TINT")
            NlineTempInterna.XValues.Clear()
            NlineTempInterna.XValues.FillFromDataTable(mydatatable, "Date_Time")

            NlineSaidaAnalog.Values.Clear()
            NlineSaidaAnalog.Values.FillFromDataTable(mydatatable, "VOUT")
            NlineSaidaAnalog.XValues.Clear()
            NlineSaidaAnalog.XValues.FillFromDataTable(mydatatable, "Date_Time")


            ' Each colored axis gets its own linear scale before the series below are attached to
            ' those axes.
            AjusteScalaEixos()
            ' A new date-time configurator replaces the X scale on every load. With unit-sensitive
            ' formatting off, every label uses the fixed day/month/year and 24-hour pattern,
            ' rotated 45 degrees.
            Dim m_DateTimeScale2 As New NDateTimeScaleConfigurator
            m_DateTimeScale2.EnableUnitSensitiveFormatting = False
            m_DateTimeScale2.LabelValueFormatter = New NDateTimeValueFormatter("dd/MM/yy HH:mm:ss")
            m_DateTimeScale2.LabelStyle.Angle = New NScaleLabelAngle(ScaleLabelAngleMode.View, 45)
            m_DateTimeScale2.LabelStyle.TextStyle.FontStyle = New NFontStyle("Arial", 8, FontStyle.Bold)
            m_Chart.Axis(StandardAxis.PrimaryX).ScaleConfigurator = m_DateTimeScale2


            ' Markers and data labels are hidden on every series. CreateLineSeries turns both on,
            ' so this overrides those defaults for the historic view.
            MostrarMarcador_Valor(Me.NlineBRIX, False, False)
            ' BRIX stays on the primary Y axis and is also drawn on the red axis. The other five
            ' series are removed from primary Y and shown only on their own colored axis.
            Me.NlineBRIX.DisplayOnAxis(StandardAxis.PrimaryY, True)
            Me.NlineBRIX.DisplayOnAxis(StandardAxis.SecondaryY, False)
            Me.NlineBRIX.DisplayOnAxis(m_RedAxis.AxisId, True)
            Me.NlineBRIX.Name = "BRIX"

            MostrarMarcador_Valor(Me.NlineDefasagem, False, False)
            Me.NlineDefasagem.DisplayOnAxis(StandardAxis.PrimaryY, False)
            Me.NlineDefasagem.DisplayOnAxis(m_GreenAxis.AxisId, True)
            Me.NlineDefasagem.Name = "Defasagem"


            MostrarMarcador_Valor(Me.NlineAtenuacao, False, False)
            Me.NlineAtenuacao.DisplayOnAxis(StandardAxis.PrimaryY, False)
            Me.NlineAtenuacao.DisplayOnAxis(m_OrangeAxis.AxisId, True)
            Me.NlineAtenuacao.Name = "Atenuação"

            MostrarMarcador_Valor(Me.NlineTempAmostra, False, False)
            Me.NlineTempAmostra.DisplayOnAxis(StandardAxis.PrimaryY, False)
            Me.NlineTempAmostra.DisplayOnAxis(m_BlueAxis.AxisId, True)
            Me.NlineTempAmostra.Name = "Temp Amostra"


            MostrarMarcador_Valor(Me.NlineTempInterna, False, False)
            Me.NlineTempInterna.DisplayOnAxis(StandardAxis.PrimaryY, False)
            Me.NlineTempInterna.DisplayOnAxis(m_VioletAxis.AxisId, True)
            Me.NlineTempInterna.Name = "Temp Interna"

            MostrarMarcador_Valor(Me.NlineSaidaAnalog, False, False)
            Me.NlineSaidaAnalog.DisplayOnAxis(StandardAxis.PrimaryY, False)
            Me.NlineSaidaAnalog.DisplayOnAxis(m_TurquoiseAxis.AxisId, True)
            Me.NlineSaidaAnalog.Name = "S Analog"


            If m_Chart Is Nothing Then Exit Sub

            Dim dt_min, dt_max As Date
            Dim dtspan_min, dtspan_max As TimeSpan, tspan_data As TimeSpan
            Dim paging_view As NDateTimeAxisPagingView = Nothing

            ' With no rows, Rows(Count - 1) asks for position -1 and raises
            ' IndexOutOfRangeException. The silent catch below handles it, so an empty run leaves
            ' the series cleared and the pickers unchanged.
            dt_max = mydatatable.Rows(mydatatable.Rows.Count - 1).Item("Date_Time")
            dt_min = mydatatable.Rows(0).Item("Date_Time")

            tspan_data = dt_max - dt_min
            ' The page length is the largest non-zero unit of the span, and smaller components are
            ' dropped. For example, 2 days 5 hours gives a 2-day page with a step of Fix(48 / 20)
            ' = 2 hours, 3 hours gives a step of Fix(180 / 20) = 9 minutes, and 10 minutes gives a
            ' step of 30 seconds. A span under one minute gets a page of its seconds, not enabled.
            If (tspan_data.Days > 0) Then
                dtspan_max = New TimeSpan(0, tspan_data.Days, 0)
                paging_view = New NDateTimeAxisPagingView(dt_min, New NDateTimeSpan(Fix(tspan_data.Days), NDateTimeUnit.Day))
                paging_view.SmallChange = New NDateTimeSpan(Fix((tspan_data.Days * 24) / 20), NDateTimeUnit.Hour)
                paging_view.Enabled = True
                paging_view.AutoSmallChange = True

                'TimeSpan mit Tagen
            ElseIf (tspan_data.Hours > 0) Then
                dtspan_max = New TimeSpan(0, tspan_data.Hours, 0)
                paging_view = New NDateTimeAxisPagingView(dt_min, New NDateTimeSpan(Fix(tspan_data.Hours), NDateTimeUnit.Hour))
                paging_view.SmallChange = New NDateTimeSpan(Fix((tspan_data.Hours * 60) / 20), NDateTimeUnit.Minute)
                paging_view.Enabled = True
                paging_view.AutoSmallChange = True
                'TimeSpan mit Stunden
            ElseIf (tspan_data.Minutes > 0) Then
                dtspan_max = New TimeSpan(0, tspan_data.Minutes, 0)
                paging_view = New NDateTimeAxisPagingView(dt_min, New NDateTimeSpan(Fix(tspan_data.Minutes), NDateTimeUnit.Minute))
                paging_view.SmallChange = New NDateTimeSpan(Fix((tspan_data.Minutes * 60) / 20), NDateTimeUnit.Second)
                paging_view.Enabled = True
                paging_view.AutoSmallChange = True
                'TimeSpan mit Minuten
            Else
                paging_view = New NDateTimeAxisPagingView(dt_min, New NDateTimeSpan(Fix(tspan_data.Seconds), NDateTimeUnit.Second))
                paging_view.Enabled = False
            End If


            ' The paging view sets which slice of the time range is visible, and the scroll bar
            ' with its reset button lets the user move through the rest of it.
            m_Chart.Axis(StandardAxis.PrimaryX).PagingView = paging_view
            m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = True
            m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = True
            ' The scroll tool is added only when none is present, so repeated loads do not stack
            ' duplicate tools on the controller.
            If Not Me.chartControl.Controller.Tools.OfType(Of NAxisScrollTool)().Any() Then Me.chartControl.Controller.Tools.Add(New NAxisScrollTool())

            ' "HH" is the 24-hour clock, so 13:05:00 shows as 13:05:00. The
            ' axis format above uses the same pattern.
            Me.lblTimeInicial.Text = Format(dt_min, "HH:mm:ss")
            ' The date and time pickers both take the full timestamp; each one shows only its own
            ' part of the value.
            Me.dtpTimeInicial.Value = dt_min
            Me.dtpDataInicial.Value = dt_min

            ' data_ant equals dt_min, so the box shows the run length. Whole days count as
            ' hours, so 1 day 2:03:04 shows as 26:03:04.
            Dim data_ant As Date = dt_max - tspan_data
            Me.lblTimeFinal.Text = Format(dt_max, "HH:mm:ss")
            Me.dtpTimeFinal.Value = dt_max
            Me.dtpDataFinal.Value = dt_max
            ' Formatting Fix(TotalHours) with "00" sets a minimum of two digits, not a maximum, so
            ' a run of 100 hours or more prints three digits, as in 100:00:00.
            Me.MaskedTextBox1.Text = Format(Fix((dt_max - data_ant).TotalHours), "00") & ":" & Format((dt_max - data_ant).Minutes, "00") & ":" & Format((dt_max - data_ant).Seconds, "00")


            ShowSeriesChart()
            chartControl.Refresh()
            connection.Dispose()
            cmd.Dispose()
            dataadapter.Dispose()
            mydatatable.Dispose()
            ' The flag is cleared before the two field-check routines run, so they see the load as
            ' finished.
            fblnControlChart = False
            Sub_CheckFieldDate_Time_Text()
            Sub_CheckFields_Ano_Mes_Dia_Hora_Min_Seg()
        Catch ex As IndexOutOfRangeException
            fblnControlChart = False
        Catch ex As Exception
            fblnControlChart = False
            MsgBox(ex.Message, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
        End Try
    End Sub

    ''' <summary>
    ''' Gives each of the six colored axes a fresh linear scale whose ruler, major ticks and labels
    ''' take that axis color. Every scale uses the "#0.##" formatter, which prints at most two
    ''' decimals, so 3.14159 shows as 3.14 and 5 shows as 5.
    ''' </summary>
    Private Sub AjusteScalaEixos()

        Dim xLinearScaleConfig As New NLinearScaleConfigurator
        m_RedAxis.ScaleConfigurator = xLinearScaleConfig
        xLinearScaleConfig.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkRed)
        xLinearScaleConfig.RulerStyle.BorderStyle.Color = Color.DarkRed
        xLinearScaleConfig.InnerMajorTickStyle.LineStyle.Color = Color.DarkRed
        xLinearScaleConfig.OuterMajorTickStyle.LineStyle.Color = Color.DarkRed
        ' Only the red axis draws major grid lines on the back wall and the floor, so the grid
        ' follows the BRIX scale.
        xLinearScaleConfig.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Back, ChartWallType.Floor}
        xLinearScaleConfig.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkRed)
        xLinearScaleConfig.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        ' A new configurator is built for each axis, so no two axes share one scale object.
        xLinearScaleConfig = New NLinearScaleConfigurator
        m_GreenAxis.ScaleConfigurator = xLinearScaleConfig
        xLinearScaleConfig.RulerStyle.FillStyle = New NColorFillStyle(Color.Green)
        xLinearScaleConfig.RulerStyle.BorderStyle.Color = Color.Green
        xLinearScaleConfig.InnerMajorTickStyle.LineStyle.Color = Color.Green
        xLinearScaleConfig.OuterMajorTickStyle.LineStyle.Color = Color.Green
        xLinearScaleConfig.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.Green)
        xLinearScaleConfig.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        xLinearScaleConfig = New NLinearScaleConfigurator
        m_BlueAxis.ScaleConfigurator = xLinearScaleConfig
        xLinearScaleConfig.RulerStyle.FillStyle = New NColorFillStyle(Color.Blue)
        xLinearScaleConfig.RulerStyle.BorderStyle.Color = Color.Blue
        xLinearScaleConfig.InnerMajorTickStyle.LineStyle.Color = Color.Blue
        xLinearScaleConfig.OuterMajorTickStyle.LineStyle.Color = Color.Blue
        xLinearScaleConfig.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.Blue)
        xLinearScaleConfig.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        xLinearScaleConfig = New NLinearScaleConfigurator
        m_VioletAxis.ScaleConfigurator = xLinearScaleConfig
        xLinearScaleConfig.RulerStyle.FillStyle = New NColorFillStyle(Color.Violet)
        xLinearScaleConfig.RulerStyle.BorderStyle.Color = Color.Violet
        xLinearScaleConfig.InnerMajorTickStyle.LineStyle.Color = Color.Violet
        xLinearScaleConfig.OuterMajorTickStyle.LineStyle.Color = Color.Violet
        xLinearScaleConfig.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.Violet)
        xLinearScaleConfig.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        xLinearScaleConfig = New NLinearScaleConfigurator
        m_OrangeAxis.ScaleConfigurator = xLinearScaleConfig
        xLinearScaleConfig.RulerStyle.FillStyle = New NColorFillStyle(Color.Orange)
        xLinearScaleConfig.RulerStyle.BorderStyle.Color = Color.Orange
        xLinearScaleConfig.InnerMajorTickStyle.LineStyle.Color = Color.Orange
        xLinearScaleConfig.OuterMajorTickStyle.LineStyle.Color = Color.Orange
        xLinearScaleConfig.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.Orange)
        xLinearScaleConfig.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        xLinearScaleConfig = New NLinearScaleConfigurator
        m_TurquoiseAxis.ScaleConfigurator = xLinearScaleConfig
        xLinearScaleConfig.RulerStyle.FillStyle = New NColorFillStyle(Color.Turquoise)
        xLinearScaleConfig.RulerStyle.BorderStyle.Color = Color.Turquoise
        xLinearScaleConfig.InnerMajorTickStyle.LineStyle.Color = Color.Turquoise
        xLinearScaleConfig.OuterMajorTickStyle.LineStyle.Color = Color.Turquoise
        xLinearScaleConfig.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.Turquoise)
        xLinearScaleConfig.LabelValueFormatter = New NNumericValueFormatter("#0.##")

    End Sub

    ''' <summary>
    ''' Does nothing until m_DateTimeScale has been set. Otherwise it turns on unit-sensitive
    ''' formatting and limits the automatic units to second, minute, hour and day, then redraws.
    ''' </summary>
    Private Sub UpdateDateTimeScale()
        If (m_DateTimeScale Is Nothing) Then
            Return
        End If
        ' The list order, from smallest to largest, carries into the array, and each element is
        ' cast back to NDateTimeUnit one by one.
        Dim list As New ArrayList(New NDateTimeUnit() {NDateTimeUnit.Second, NDateTimeUnit.Minute, NDateTimeUnit.Hour, NDateTimeUnit.Day})
        Dim array As NDateTimeUnit() = New NDateTimeUnit(list.Count - 1) {}
        Dim i As Integer = 0
        While (i < array.Length)
            Try
                array(i) = DirectCast(list(i), NDateTimeUnit)
            Catch ex As Exception
            End Try
            i = (i + 1)
        End While
        m_DateTimeScale.EnableUnitSensitiveFormatting = True
        m_DateTimeScale.AutoDateTimeUnits = array
        m_Chart.Refresh()
    End Sub

    ''' <summary>
    ''' Adds a new line series to m_Chart and returns it, with the border and markers in darkColor.
    ''' </summary>
    Private Function CreateLineSeries(ByVal lightColor As Color, ByVal darkColor As Color) As NLineSeries
        Dim xLineSeries As NLineSeries = DirectCast(m_Chart.Series.Add(SeriesType.Line), NLineSeries)
        ' UseXValues is what makes the loader's Date_Time XValues set the horizontal positions
        ' instead of the point index.
        xLineSeries.UseXValues = True
        xLineSeries.BorderStyle.Color = darkColor
        ' Data labels show the point value followed by its label, without a backplane, and with a
        ' one-pixel arrow.
        xLineSeries.DataLabelStyle.Format = "<value> <label>"
        xLineSeries.DataLabelStyle.TextStyle.BackplaneStyle.Visible = False

        xLineSeries.DataLabelStyle.ArrowStrokeStyle.Width = New NLength(1, NGraphicsUnit.Pixel)
        xLineSeries.DataLabelStyle.ArrowLength = New NLength(2.5, NRelativeUnit.ParentPercentage)

        xLineSeries.DataLabelStyle.TextStyle.FontStyle = New NFontStyle("Arial", 8)
        xLineSeries.DataLabelStyle.Visible = True
        xLineSeries.InflateMargins = True

        xLineSeries.MarkerStyle.Visible = True
        xLineSeries.MarkerStyle.BorderStyle.Color = darkColor
        xLineSeries.MarkerStyle.FillStyle = New NColorFillStyle(darkColor)
        xLineSeries.MarkerStyle.PointShape = PointShape.Cylinder
        ' Marker width and height are percentages of the parent, so markers grow and shrink with
        ' the chart.
        xLineSeries.MarkerStyle.Width = New NLength(2, NRelativeUnit.ParentPercentage)
        xLineSeries.MarkerStyle.Height = New NLength(2, NRelativeUnit.ParentPercentage)

        xLineSeries.BorderStyle.Width = New NLength(2.5, NGraphicsUnit.Pixel)
        Return xLineSeries
    End Function

    ''' <summary>
    ''' Sets marker and data-label visibility on the given series from the two flags. No value is
    ''' assigned to the result.
    ''' </summary>
    Private Function MostrarMarcador_Valor(ByVal line As NLineSeries, ByVal pblnMarcador As Boolean, ByVal pblnValor As Boolean)
        line.MarkerStyle.Visible = pblnMarcador
        line.DataLabelStyle.Visible = pblnValor

    End Function

    ''' <summary>
    ''' Starts the live trend, but only after the checks below pass.
    ''' </summary>
    Private Sub cmdIniciar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdIniciar.Click
        ' The value 1 bit of gintOnLineStatus must be set before anything else is checked.
        If ((Mod_Comm.gintOnLineStatus And 1) = 0) Then
            MsgBox(GetStrings(359 + gintLanguage), MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
        ElseIf IsNothing(gstructDadosTrend.strPathFileHistoricoTrend) Then
            MsgBox(GetStrings(602 + gintLanguage) & vbLf & vbCr & GetStrings(603 + gintLanguage), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
        ElseIf (gstructDadosTrend.strPathFileHistoricoTrend.Length = 0) Then
            MsgBox(GetStrings(602 + gintLanguage) & vbLf & vbCr & GetStrings(603 + gintLanguage), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
        Else

            ' Start and Historico are disabled while Stop is enabled, and cmdParar_Click later
            ' uses the disabled Start button as its sign that a trend is running.
            cmdIniciar.Enabled = False
            cmdHistorico.Enabled = False
            cmdParar.Enabled = True
            ' Setting the value 4 bit of gintOnLineStatus marks the trend as running, and
            ' cmdParar_Click clears the same bit.
            gintOnLineStatus = gintOnLineStatus Or &H4

            ' The starting flag is set before FunblnUpdateChartWMT305 is called, so that call sees
            ' it.
            fblnIsStartingTrendWMT305 = True
            FunblnUpdateChartWMT305(True)

        End If
    End Sub

    ''' <summary>
    ''' Stops the trend, but only when Start is disabled, which means a trend was started from this
    ''' form.
    ''' </summary>
    Private Sub cmdParar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdParar.Click
        If (cmdIniciar.Enabled = False) Then
            cmdIniciar.Enabled = True
            cmdHistorico.Enabled = True
            cmdParar.Enabled = False
            ' The mask &HFFFFFFFB has every bit set except the value 4 bit, so the And clears only
            ' the running bit that cmdIniciar_Click set.
            gintOnLineStatus = gintOnLineStatus And &HFFFFFFFB

            ' The finishing flag is set again before each of the three calls, so each call sees it
            ' True whatever the call before it did with it.
            fblnIsFinishingTrendWMT305 = True
            FunblnUpdateChartWMT305(True)
            fblnIsFinishingTrendWMT305 = True
            FunblnUpdateChartWMT305(True)
            fblnIsFinishingTrendWMT305 = True
            FunblnUpdateChartWMT305(True)

            ' Resets the pause button and the pause flag so the next start begins unpaused.
            cmdPausarTrend.Tag = "Pausar"
            cmdPausarTrend.Text = "Pausar"
            fblnIsPauseTrendWMT305 = False

        End If

    End Sub

    ''' <summary>
    ''' Reads the equipment id and name into local variables, then opens the Historico form.
    ''' </summary>
    Private Sub cmdHistorico_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHistorico.Click
        Dim intIDEqui As Integer = Nothing
        Dim strNomeEqui As String = ""
        Mod_Comm.Sub_GetIDandNomeEqui(intIDEqui, strNomeEqui)

        frmHistorico.Show()

    End Sub

    ''' <summary>
    ''' This handler and the ones below have empty bodies, so changing any of these pickers,
    ''' including the changes SubHistoricoWMT305Chart makes, runs no code here.
    ''' </summary>
    Private Sub dtpDataInicial_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDataInicial.ValueChanged

    End Sub

    Private Sub dtpTimeFinal_CausesValidationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpTimeFinal.CausesValidationChanged

    End Sub

    Private Sub dtpTimeFinal_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpTimeFinal.Enter

    End Sub

    Private Sub dtpTimeFinal_Invalidated(ByVal sender As Object, ByVal e As System.Windows.Forms.InvalidateEventArgs) Handles dtpTimeFinal.Invalidated

    End Sub

    Private Sub dtpTimeFinal_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpTimeFinal.ValueChanged

    End Sub

    Private Sub dtpDataFinal_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dtpDataFinal.MouseDown

    End Sub

    Private Sub dtpDataFinal_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles dtpDataFinal.Validating

    End Sub

    Private Sub dtpDataFinal_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDataFinal.ValueChanged

    End Sub

    Private Sub dtpTimeInicial_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpTimeInicial.ValueChanged

    End Sub

End Class
