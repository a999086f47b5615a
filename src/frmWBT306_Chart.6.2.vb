' Loads one recorded run of trend data from an Access-format history file into a Nevron line chart
' with several colored Y axes, and drives the start and stop buttons for live trending.
' SubHistoricoWBT306Chart queries the run's rows and fills seven series from their columns. It
' calls AjusteScalaEixos to style the colored axes, moves each series onto its own axis, then
' sizes a scrollable date-time X axis to the run's length and copies the run's start and end into
' the date and time controls. The start and stop handlers set and clear bit 4 of gintOnLineStatus
' and raise flags that FunblnUpdateChartWBT306 acts on when it is called right after.
' fblnControlChart stays True while a history load is in progress.
Option Strict Off
Option Explicit On
Imports Nevron
Imports Nevron.Dom
Imports System.Data.OleDb
Imports Nevron.GraphicsCore
Imports System.Math
Imports Nevron.Chart
Imports Nevron.Chart.WinForm
Partial Public Class frmWBT306_Chart
    Inherits System.Windows.Forms.Form

    Public Sub SubHistoricoWBT306Chart()
        Try

            ' Raised for the duration of the load; it is cleared after the successful path and in
            ' both catch handlers.
            fblnControlChart = True

            Dim cn As New OleDbConnection
            Dim cmd As New OleDbCommand
            Dim da As New OleDbDataAdapter
            Dim intIDEqui As Integer = 0
            Dim stringNomeEqui As String = ""
            ' stringNomeEqui, passed to Sub_GetIDandNomeEqui here, becomes the prefix of the table
            ' name in the query below.
            Sub_GetIDandNomeEqui(intIDEqui, stringNomeEqui)
            ' The Jet 4.0 OLE DB provider opens the Access-format file whose path is held in
            ' gstructDadosTrend.
            cn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstructDadosTrend.strPathFileHistoricoTrend
            cmd.Connection = cn
            ' Reads one run, picked by its Sequencia value, from the table named after the
            ' equipment plus "_Grafico". Ordering by IndexTotal puts the first and last rows at
            ' the run's start and end, which the code after the series setup relies on.
            cmd.CommandText = "Select * FROM " & stringNomeEqui & "_Grafico  Where Sequencia = " & gstructDadosTrend.sintHistoricoSequencia & " ORDER BY IndexTotal ASC  ;"

            da.SelectCommand = cmd
            Dim dta As New DataTable
            ' Fill opens the closed connection itself and closes it again, so no explicit Open is
            ' needed.
            da.Fill(dta)

            ' Each series is cleared before refilling so a second load replaces the previous run
            ' instead of appending to it. Every series takes its X values from the same Date_Time
            ' column, so all seven share one time axis.
            NlineCanalXS.Values.Clear()
            NlineCanalXS.Values.FillFromDataTable(dta, "CXSV")
            NlineCanalXS.XValues.Clear()
            NlineCanalXS.XValues.FillFromDataTable(dta, "Date_Time")

            NlineCanalXSLin.Values.Clear()
            NlineCanalXSLin.Values.FillFromDataTable(dta, "CXSL")
            NlineCanalXSLin.XValues.Clear()
            NlineCanalXSLin.XValues.FillFromDataTable(dta, "Date_Time")

            NlineRSLin.Values.Clear()
            NlineRSLin.Values.FillFromDataTable(dta, "CRSL")
            NlineRSLin.XValues.Clear()
            NlineRSLin.XValues.FillFromDataTable(dta, "Date_Time")

            NlineMETA.Values.Clear()
            NlineMETA.Values.FillFromDataTable(dta, "CM")
            NlineMETA.XValues.Clear()
            NlineMETA.XValues.FillFromDataTable(dta, "Date_Time")

            NlineCanalCorrente.Values.Clear()
            NlineCanalCorrente.Values.FillFromDataTable(dta, "CCOR")
            NlineCanalCorrente.XValues.Clear()
            NlineCanalCorrente.XValues.FillFromDataTable(dta, "Date_Time")

            NlineCanalRS.Values.Clear()
            NlineCanalRS.Values.FillFromDataTable(dta, "CRSV")
            NlineCanalRS.XValues.Clear()
            NlineCanalRS.XValues.FillFromDataTable(dta, "Date_Time")

            NlineTAMB.Values.Clear()
            NlineTAMB.Values.FillFromDataTable(dta, "TEMPI")
            NlineTAMB.XValues.Clear()
            NlineTAMB.XValues.FillFromDataTable(dta, "Date_Time")
            ' Puts a fresh linear scale configurator on each colored axis before the series are
            ' moved onto those axes below.
            AjusteScalaEixos()

            ' Turning off unit-sensitive formatting makes every X label use the one fixed
            ' day/month/year and time pattern, drawn at 45 degrees in 8-point bold Arial.
            Dim TimeScale As New NDateTimeScaleConfigurator()
            TimeScale.EnableUnitSensitiveFormatting = False
            TimeScale.LabelValueFormatter = New NDateTimeValueFormatter("dd/MM/yy HH:mm:ss")
            TimeScale.LabelStyle.Angle = New NScaleLabelAngle(ScaleLabelAngleMode.View, 45)
            TimeScale.LabelStyle.TextStyle.FontStyle = New NFontStyle("Arial", 8, Drawing.FontStyle.Bold)
            m_Chart.Axis(StandardAxis.PrimaryX).ScaleConfigurator = TimeScale

            ' Display each of the series on a different axis
            MostrarMarcador_Valor(NlineCanalXS, False, False)
            ' Hides the markers and value labels that CreateLineSeries turns on. This series stays
            ' on the primary Y axis, while each series below is taken off the primary axis and
            ' shown on its own axis.
            NlineCanalXS.DisplayOnAxis(StandardAxis.PrimaryY, True)

            MostrarMarcador_Valor(NlineCanalXSLin, False, False)
            NlineCanalXSLin.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineCanalXSLin.DisplayOnAxis(StandardAxis.SecondaryY, True)

            ' Blue Line
            MostrarMarcador_Valor(NlineRSLin, False, False)
            NlineRSLin.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineRSLin.DisplayOnAxis(m_BlueAxis.AxisId, True)

            MostrarMarcador_Valor(NlineMETA, False, False)
            NlineMETA.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineMETA.DisplayOnAxis(m_VioletAxis.AxisId, True)
            ' Display names come from GetStrings, offset by gintLanguage to pick the text for the
            ' current language.
            NlineMETA.Name = GetStrings(588 + gintLanguage)

            MostrarMarcador_Valor(NlineCanalCorrente, False, False)
            NlineCanalCorrente.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineCanalCorrente.DisplayOnAxis(m_BrownAxis.AxisId, True)
            NlineCanalCorrente.Name = GetStrings(25 + gintLanguage)


            MostrarMarcador_Valor(NlineCanalRS, False, False)
            NlineCanalRS.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineCanalRS.DisplayOnAxis(m_OrangeAxis.AxisId, True)
            NlineCanalRS.Name = GetStrings(585 + gintLanguage)

            MostrarMarcador_Valor(NlineTAMB, False, False)
            NlineTAMB.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineTAMB.DisplayOnAxis(m_TurquoiseAxis.AxisId, True)
            NlineTAMB.Name = "Temp Amb"

            If m_Chart Is Nothing Then
                Exit Sub
            End If

            Dim DataInicio As Date
            Dim DataFim As Date
            Dim Periodo As TimeSpan

            ' Because of the query's ordering, the last row gives the end time and the first row
            ' gives the start time. A run with no rows makes this lookup fail, and control passes
            ' to the catch handlers.
            DataFim = dta.Rows.Item(dta.Rows.Count - 1).Item("Date_Time")
            DataInicio = dta.Rows.Item(0).Item("Date_Time")
            Periodo = DataFim - DataInicio

            Dim dateStart As Date
            Dim dateEnd As Date
            dateStart = DataInicio
            Dim ts As TimeSpan
            Dim pagingView2 As NDateTimeAxisPagingView


            pagingView2 = Nothing

            ' Only the largest nonzero part of the span chooses the page. For 3 days 5 hours the
            ' page is 3 days and SmallChange is Fix(3*24/20) = 3 hours. For 5 h 30 min the page is
            ' 5 hours and the step is Fix(5*60/20) = 15 minutes. For 12 minutes the page is 12
            ' minutes and the step is Fix(12*60/20) = 36 seconds.
            If Periodo.Days > 0 Then
                ts = New TimeSpan(0, Periodo.Days, 0)
                pagingView2 = New NDateTimeAxisPagingView(dateStart, New NDateTimeSpan(Fix(Periodo.Days), NDateTimeUnit.Day))
                pagingView2.SmallChange = New NDateTimeSpan(CLng(Fix(Periodo.Days * 24 / 20)), NDateTimeUnit.Hour)
                pagingView2.Enabled = True
                pagingView2.AutoSmallChange = True
            ElseIf Periodo.Hours > 0 Then
                ts = New TimeSpan(0, Periodo.Hours, 0)
                pagingView2 = New NDateTimeAxisPagingView(dateStart, New NDateTimeSpan(Fix(Periodo.Hours), NDateTimeUnit.Hour))
                pagingView2.SmallChange = New NDateTimeSpan(CLng(Fix(Periodo.Hours * 60 / 20)), NDateTimeUnit.Minute)
                pagingView2.Enabled = True
                pagingView2.AutoSmallChange = True
            ElseIf Periodo.Minutes > 0 Then
                ts = New TimeSpan(0, Periodo.Minutes, 0)
                pagingView2 = New NDateTimeAxisPagingView(dateStart, New NDateTimeSpan(Fix(Periodo.Minutes), NDateTimeUnit.Minute))
                pagingView2.SmallChange = New NDateTimeSpan(CLng(Fix(Periodo.Minutes * 60 / 20)), NDateTimeUnit.Second)
                pagingView2.Enabled = True
                pagingView2.AutoSmallChange = True
            End If
            ' A span under one minute matches no branch, so pagingView2 stays Nothing and that is
            ' what gets assigned here.
            m_Chart.Axis(StandardAxis.PrimaryX).PagingView = pagingView2
            m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = True
            m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = True
            ' The scroll tool is added only if none is registered, so repeated loads don't stack
            ' duplicate tools on the controller.
            If Not Me.chartControl.Controller.Tools.OfType(Of NAxisScrollTool)().Any() Then Me.chartControl.Controller.Tools.Add(New NAxisScrollTool())

            ' The start and end of the run are copied into the labels and date/time pickers so the
            ' selection controls show the loaded range.
            lblTimeInicial.Text = Format(dateStart, "HH:mm:ss")
            dtpTimeInicial.Value = dateStart
            dtpDataInicial.Value = dateStart
            dateEnd = DataFim
            lblTimeFinal.Text = Format(dateEnd, "HH:mm:ss")


            dtpTimeFinal.Value = dateEnd
            dtpDataFinal.Value = dateEnd
            ' dateEnd - (dateEnd - Periodo) equals Periodo, so this shows the run length with
            ' whole days counted as hours. For 1 day 2:03:04 it shows 26:03:04.
            MaskedTextBox1.Text = Format(Fix((dateEnd - (dateEnd - Periodo)).TotalHours), "00") & ":" & Format((dateEnd - (dateEnd - Periodo)).Minutes, "00") & ":" & Format((dateEnd - (dateEnd - Periodo)).Seconds, "00")
            ShowSeriesChart()

            ' Redraws the control after ShowSeriesChart so the new data and axis settings appear.
            chartControl.Refresh()

            cn.Dispose()
            cmd.Dispose()
            da.Dispose()
            dta.Dispose()

            ' The flag is lowered before the two check routines run, so they see the load as
            ' finished.
            fblnControlChart = False
            Sub_CheckFieldDate_Time_Text()
            Sub_CheckFields_Ano_Mes_Dia_Hora_Min_Seg()

        Catch ex As System.IndexOutOfRangeException
            ' Both handlers do the same thing: lower the load flag and show the exception text in
            ' a critical message box.
            fblnControlChart = False
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)

        Catch ex As Exception
            fblnControlChart = False
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)

        End Try
    End Sub
    ''' <summary>
    ''' Gives each of the seven colored axes its own linear scale, with the ruler, major ticks and
    ''' labels in the axis color. Every axis uses the "#0.##" label format, so 12.345 shows as 12.35
    ''' and 7 shows as 7. m_VioletAxis is drawn in DimGray.
    ''' </summary>
    Private Sub AjusteScalaEixos()
        ' --- Red
        Dim scaleConfig As New NLinearScaleConfigurator()
        ' The configurator is attached first and configured afterwards. This works because the
        ' axis holds the same object that the following lines change.
        m_RedAxis.ScaleConfigurator = scaleConfig
        scaleConfig.RulerStyle.FillStyle = New NColorFillStyle(Drawing.Color.Red)
        scaleConfig.RulerStyle.BorderStyle.Color = Drawing.Color.Red
        scaleConfig.InnerMajorTickStyle.LineStyle.Color = Drawing.Color.Red
        scaleConfig.OuterMajorTickStyle.LineStyle.Color = Drawing.Color.Red
        ' Only the red axis shows its major grid lines, and only on the back wall and the floor.
        scaleConfig.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Back, ChartWallType.Floor}
        scaleConfig.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Drawing.Color.Red)
        scaleConfig.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        ' --- Green
        scaleConfig = New NLinearScaleConfigurator()
        m_GreenAxis.ScaleConfigurator = scaleConfig
        scaleConfig.RulerStyle.FillStyle = New NColorFillStyle(Drawing.Color.Green)
        scaleConfig.RulerStyle.BorderStyle.Color = Drawing.Color.Green
        scaleConfig.InnerMajorTickStyle.LineStyle.Color = Drawing.Color.Green
        scaleConfig.OuterMajorTickStyle.LineStyle.Color = Drawing.Color.Green
        scaleConfig.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Drawing.Color.Green)
        scaleConfig.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        ' --- Blue
        scaleConfig = New NLinearScaleConfigurator()
        m_BlueAxis.ScaleConfigurator = scaleConfig
        scaleConfig.RulerStyle.FillStyle = New NColorFillStyle(Drawing.Color.Blue)
        scaleConfig.RulerStyle.BorderStyle.Color = Drawing.Color.Blue
        scaleConfig.InnerMajorTickStyle.LineStyle.Color = Drawing.Color.Blue
        scaleConfig.OuterMajorTickStyle.LineStyle.Color = Drawing.Color.Blue
        scaleConfig.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Drawing.Color.Blue)
        scaleConfig.LabelValueFormatter = New NNumericValueFormatter("#0.##")


        ' ---DimGray
        scaleConfig = New NLinearScaleConfigurator()
        m_VioletAxis.ScaleConfigurator = scaleConfig
        scaleConfig.RulerStyle.FillStyle = New NColorFillStyle(Drawing.Color.DimGray)
        scaleConfig.RulerStyle.BorderStyle.Color = Drawing.Color.DimGray
        scaleConfig.InnerMajorTickStyle.LineStyle.Color = Drawing.Color.DimGray
        scaleConfig.OuterMajorTickStyle.LineStyle.Color = Drawing.Color.DimGray
        scaleConfig.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Drawing.Color.DimGray)
        scaleConfig.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        ' --- Brown
        scaleConfig = New NLinearScaleConfigurator()
        m_BrownAxis.ScaleConfigurator = scaleConfig
        scaleConfig.RulerStyle.FillStyle = New NColorFillStyle(Drawing.Color.Brown)
        scaleConfig.RulerStyle.BorderStyle.Color = Drawing.Color.Brown
        scaleConfig.InnerMajorTickStyle.LineStyle.Color = Drawing.Color.Brown
        scaleConfig.OuterMajorTickStyle.LineStyle.Color = Drawing.Color.Brown
        scaleConfig.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Drawing.Color.Brown)
        scaleConfig.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        ' ---Orange
        scaleConfig = New NLinearScaleConfigurator()
        m_OrangeAxis.ScaleConfigurator = scaleConfig
        scaleConfig.RulerStyle.FillStyle = New NColorFillStyle(Drawing.Color.Orange)
        scaleConfig.RulerStyle.BorderStyle.Color = Drawing.Color.Orange
        scaleConfig.InnerMajorTickStyle.LineStyle.Color = Drawing.Color.Orange
        scaleConfig.OuterMajorTickStyle.LineStyle.Color = Drawing.Color.Orange
        scaleConfig.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Drawing.Color.Orange)
        scaleConfig.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        ' --- Turquoise
        scaleConfig = New NLinearScaleConfigurator()
        m_TurquoiseAxis.ScaleConfigurator = scaleConfig
        scaleConfig.RulerStyle.FillStyle = New NColorFillStyle(Drawing.Color.Turquoise)
        scaleConfig.RulerStyle.BorderStyle.Color = Drawing.Color.Turquoise
        scaleConfig.InnerMajorTickStyle.LineStyle.Color = Drawing.Color.Turquoise
        scaleConfig.OuterMajorTickStyle.LineStyle.Color = Drawing.Color.Turquoise
        scaleConfig.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Drawing.Color.Turquoise)
        scaleConfig.LabelValueFormatter = New NNumericValueFormatter("#0.##")


    End Sub

    ''' <summary>
    ''' Does nothing unless m_DateTimeScale has been set. Otherwise it limits the scale's automatic
    ''' units to seconds, minutes, hours and days, turns unit-sensitive formatting back on, and
    ''' redraws the chart.
    ''' </summary>
    Private Sub UpdateDateTimeScale()
        If m_DateTimeScale IsNot Nothing Then
            ' The ArrayList is copied element by element into a typed NDateTimeUnit array, because
            ' AutoDateTimeUnits takes an array.
            Dim a As New ArrayList(New NDateTimeUnit() {NDateTimeUnit.Second, NDateTimeUnit.Minute, NDateTimeUnit.Hour, NDateTimeUnit.Day})
            Dim units As NDateTimeUnit() = New NDateTimeUnit(a.Count - 1) {}

            For n As Integer = 0 To units.Length - 1


                Try
                    units(n) = DirectCast(a(n), NDateTimeUnit)
                Catch ex As Exception
                End Try
            Next
            m_DateTimeScale.EnableUnitSensitiveFormatting = True
            m_DateTimeScale.AutoDateTimeUnits = units


            m_Chart.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' Adds a new line series to m_Chart and returns it. The series plots against its X values, and
    ''' its border and cylinder markers use darkColor. Markers are 2% of the parent in width and
    ''' height. Value labels read "&lt;value&gt; &lt;label&gt;" in 8-point Arial, with no backplane
    ''' and a zero-width arrow 2.5% of the parent long.
    ''' </summary>
    Private Function CreateLineSeries(lightColor As Drawing.Color, darkColor As Drawing.Color) As NLineSeries
        Dim lineSeries As NLineSeries = DirectCast(m_Chart.Series.Add(SeriesType.Line), NLineSeries)
        lineSeries.UseXValues = True


        'linia
        lineSeries.BorderStyle.Color = darkColor
        lineSeries.DataLabelStyle.Format = "<value> <label>"
        lineSeries.DataLabelStyle.TextStyle.BackplaneStyle.Visible = False
        lineSeries.DataLabelStyle.ArrowStrokeStyle.Width = New NLength(0, NGraphicsUnit.Pixel)
        lineSeries.DataLabelStyle.ArrowLength = New NLength(2.5F,
                                                            NRelativeUnit.ParentPercentage)
        lineSeries.DataLabelStyle.TextStyle.FontStyle = New NFontStyle("Arial", 8)


        ' Labels and markers start out visible. MostrarMarcador_Valor is the call that later hides
        ' them per series.
        lineSeries.DataLabelStyle.Visible = True

        lineSeries.InflateMargins = True

        'Mostra Marcador da Linea
        lineSeries.MarkerStyle.Visible = True
        lineSeries.MarkerStyle.BorderStyle.Color = darkColor
        lineSeries.MarkerStyle.FillStyle = New NColorFillStyle(darkColor)
        lineSeries.MarkerStyle.PointShape = PointShape.Cylinder
        lineSeries.MarkerStyle.Width = New NLength(2,
                                                   NRelativeUnit.ParentPercentage)


        lineSeries.MarkerStyle.Height = New NLength(2,
                                                    NRelativeUnit.ParentPercentage)


        Return lineSeries

    End Function

    ''' <summary>
    ''' Sets the marker and value-label visibility of the given series. The history loader always
    ''' passes False for both.
    ''' </summary>
    Private Function MostrarMarcador_Valor(line As NLineSeries, pblnMarcador As Boolean, pblnValor As Boolean)
        line.MarkerStyle.Visible = pblnMarcador
        line.DataLabelStyle.Visible = pblnValor

    End Function

    Private Sub cmdIniciar_Click(sender As Object, e As EventArgs) Handles cmdIniciar.Click
        ' Starting requires bit 1 of gintOnLineStatus. Without it, a localized notice is shown and
        ' nothing changes.
        If (gintOnLineStatus And 1) = 0 Then
            MsgBox(GetStrings(359 + gintLanguage), MsgBoxStyle.Information, Nothing)
            Exit Sub
        End If

        ' The Nothing check has to come first, because reading Length on a Nothing path would
        ' throw. An empty path gets the same two-part warning.
        If IsNothing(gstructDadosTrend.strPathFileHistoricoTrend) Then
            MsgBox(GetStrings(602 + gintLanguage) & vbLf & vbCr & GetStrings(603 + gintLanguage), MsgBoxStyle.Exclamation, Nothing)
            Exit Sub
        End If

        If gstructDadosTrend.strPathFileHistoricoTrend.Length = 0 Then
            MsgBox(GetStrings(602 + gintLanguage) & vbLf & vbCr & GetStrings(603 + gintLanguage), MsgBoxStyle.Exclamation, Nothing)
            Exit Sub
        End If

        cmdIniciar.Enabled = False
        cmdHistorico.Enabled = False
        cmdParar.Enabled = True
        ' Sets bit 4 of the status to mark live trending as running. The stop handler clears it
        ' again with And Not 4.
        gintOnLineStatus = gintOnLineStatus Or 4

        ' The starting flag must be set before FunblnUpdateChartWBT306 is called, so that the call
        ' runs with it raised.
        fblnIsStartingTrendWBT306 = True
        FunblnUpdateChartWBT306(True)

    End Sub

    Private Sub cmdParar_Click(sender As Object, e As EventArgs) Handles cmdParar.Click
        ' An enabled start button means trending is not running, so a stop request is ignored.
        If cmdIniciar.Enabled = True Then Exit Sub

        cmdIniciar.Enabled = True
        cmdHistorico.Enabled = True
        cmdParar.Enabled = False
        gintOnLineStatus = gintOnLineStatus And Not 4

        ' The finishing flag is raised before each of the three update calls, so every call runs
        ' with it set.
        fblnIsFinishingTrendWBT306 = True
        FunblnUpdateChartWBT306(True)
        fblnIsFinishingTrendWBT306 = True
        FunblnUpdateChartWBT306(True)
        fblnIsFinishingTrendWBT306 = True
        FunblnUpdateChartWBT306(True)
        ' Puts the pause button back to its "Pausar" caption and tag and clears the pause flag, so
        ' the next run begins unpaused.
        cmdPausarTrend.Tag = "Pausar"
        cmdPausarTrend.Text = "Pausar"
        fblnIsPauseTrendWBT306 = False
    End Sub

    Private Sub cmdHistorico_Click(sender As Object, e As EventArgs) Handles cmdHistorico.Click
        Dim intIDEqui As Integer = 0
        Dim stringNomeEqui As String = ""
        Sub_GetIDandNomeEqui(intIDEqui, stringNomeEqui)
        ' Opens the history window through the form's default instance.
        frmHistorico.Show()

    End Sub

    Private Sub dtpDataInicial_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDataInicial.ValueChanged
    End Sub

    Private Sub dtpTimeFinal_CausesValidationChanged(sender As Object, e As EventArgs) Handles dtpTimeFinal.CausesValidationChanged
    End Sub

    Private Sub dtpTimeFinal_Enter(sender As Object, e As EventArgs) Handles dtpTimeFinal.Enter
    End Sub


    Private Sub dtpTimeFinal_Invalidated(sender As Object, e As InvalidateEventArgs) Handles dtpTimeFinal.Invalidated
    End Sub

    Private Sub dtpTimeFinal_ValueChanged(sender As Object, e As EventArgs) Handles dtpTimeFinal.ValueChanged
    End Sub

    Private Sub dtpDataFinal_MouseDown(sender As Object, e As MouseEventArgs) Handles dtpDataFinal.MouseDown
    End Sub

    Private Sub dtpDataFinal_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles dtpDataFinal.Validating
    End Sub

    Private Sub dtpDataFinal_ValueChanged(sender As Object, e As EventArgs) Handles dtpDataFinal.ValueChanged
    End Sub
    Private Sub dtpTimeInicial_ValueChanged(sender As Object, e As EventArgs) Handles dtpTimeInicial.ValueChanged
    End Sub
#Region "Windows Form Designer generated code "


#End Region

#Region "8_BT306_Trend"


#End Region

End Class
