' Shows the stored log of one selected piece of equipment as a multi-axis time chart on a Nevron
' chart control, and handles the form's start, stop, history and date-range controls.
' SubHistoricoWBT306Chart reads that equipment's log table from the Jet database. It fills seven
' line series that share the Date_Time column as X and the TAG column as point labels, and styles
' the seven coloured Y axes through AjusteScalaEixos. It then sets up a paged, scrollable
' date-time X axis and sets the start and end pickers from the first and last rows. The shared
' flag fblnControlChart is raised while pickers and series are set by code, and lowered at the end
' of the chart setup and in each error handler. The start and stop buttons read no data; they
' toggle button states and bit &H4 of the shared gintOnLineStatus word.
Imports System.Data.OleDb
Imports System.Timers
Imports Nevron
Imports Nevron.Dom
Imports Nevron.Chart
Imports Nevron.Chart.WinForm
Imports Nevron.GraphicsCore
Imports Nevron.UI.WinForm.Controls
Imports Nevron.UI.WinForm.Docking

Partial Public Class frmWBT306_Chart_Log
    Inherits System.Windows.Forms.Form

    'chart in time

    'rulers to display numerical data


    'List of data to be displayed

    'range in time


    'variabili globali dove inserisco data e ora della Start Time e Stop Time

    'moving cursors

    Public Sub SubHistoricoWBT306Chart()

        Try

            ' Sub_GetIDandNomeEqui fills the identifier and the name; only the name is used below,
            ' to pick the log table.
            Dim intID As Integer = 0
            Dim strNome As String = ""

            'prendo numeri di serie e nome del equipamento desiderato
            Sub_GetIDandNomeEqui(intID, strNome)

            ' Raised for the whole load so that the picker ValueChanged handlers fired further
            ' down run while the flag is set; both Catch blocks lower it again.
            fblnControlChart = True

            Dim objOleConnection As New OleDbConnection
            Dim objOleCommand As New OleDbCommand
            Dim objOleDataAdapter As New OleDbDataAdapter
            Dim dtData As DataTable

            ' The database path comes from the shared gstrFilePathLOG, the same path the Load
            ' handler puts in the form title.
            objOleConnection.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & " " & gstrFilePathLOG
            objOleCommand.Connection = objOleConnection
            ' Each piece of equipment has its own table, named after it plus "_Log". Closing
            ' brackets in the name are doubled so it stays one bracketed identifier, e.g. A]B
            ' becomes [A]]B_Log]. Rows are sorted by Index, not by Date_Time, so the first and
            ' last rows read later are first and last by Index.
            objOleCommand.CommandText = "Select * " & "FROM [" & Replace(strNome, "]", "]]") & "_Log] " & " " & "ORDER BY [Index] ASC  ;"
            objOleDataAdapter.SelectCommand = objOleCommand
            dtData = New DataTable

            ' Fill opens and closes the connection by itself, so no explicit Open is needed; a
            ' missing file or table throws into the generic Catch below.
            objOleDataAdapter.Fill(dtData)
            ' Every series is rebuilt the same way: clear it, then copy one measurement column as
            ' Y, Date_Time as X and TAG as the point label. All seven series therefore get one
            ' point per row and line up on the same times.
            NlineCanalXS.Values.Clear()
            NlineCanalXS.Values.FillFromDataTable(dtData, "XS")
            NlineCanalXS.XValues.Clear()
            NlineCanalXS.XValues.FillFromDataTable(dtData, "Date_Time")
            NlineCanalXS.Labels.Clear()
            NlineCanalXS.Labels.FillFromDataTable(dtData, "TAG")

            NlineCanalXSLin.Values.Clear()
            NlineCanalXSLin.Values.FillFromDataTable(dtData, "BrixMel")
            NlineCanalXSLin.XValues.Clear()
            NlineCanalXSLin.XValues.FillFromDataTable(dtData, "Date_Time")
            NlineCanalXSLin.Labels.Clear()
            NlineCanalXSLin.Labels.FillFromDataTable(dtData, "TAG")

            NlineRSLin.Values.Clear()
            NlineRSLin.Values.FillFromDataTable(dtData, "BrixMassa")
            NlineRSLin.XValues.Clear()
            NlineRSLin.XValues.FillFromDataTable(dtData, "Date_Time")
            NlineRSLin.Labels.Clear()
            NlineRSLin.Labels.FillFromDataTable(dtData, "TAG")

            NlineMETA.Values.Clear()
            NlineMETA.Values.FillFromDataTable(dtData, "Pol")
            NlineMETA.XValues.Clear()
            NlineMETA.XValues.FillFromDataTable(dtData, "Date_Time")
            NlineMETA.Labels.Clear()
            NlineMETA.Labels.FillFromDataTable(dtData, "TAG")

            NlineCanalCorrente.Values.Clear()
            NlineCanalCorrente.Values.FillFromDataTable(dtData, "Pureza")
            NlineCanalCorrente.XValues.Clear()
            NlineCanalCorrente.XValues.FillFromDataTable(dtData, "Date_Time")
            NlineCanalCorrente.Labels.Clear()
            NlineCanalCorrente.Labels.FillFromDataTable(dtData, "TAG")

            NlineCanalRS.Values.Clear()
            NlineCanalRS.Values.FillFromDataTable(dtData, "RS")
            NlineCanalRS.XValues.Clear()
            NlineCanalRS.XValues.FillFromDataTable(dtData, "Date_Time")
            NlineCanalRS.Labels.Clear()
            NlineCanalRS.Labels.FillFromDataTable(dtData, "TAG")

            NlineTAMB.Values.Clear()
            NlineTAMB.Values.FillFromDataTable(dtData, "TempInterna")
            NlineTAMB.XValues.Clear()
            NlineTAMB.XValues.FillFromDataTable(dtData, "Date_Time")
            NlineTAMB.Labels.Clear()
            NlineTAMB.Labels.FillFromDataTable(dtData, "TAG")

            ' Gives each of the seven Y axes a fresh linear scale and its colour before the series
            ' are bound to those axes below.
            AjusteScalaEixos()

            'datetimescale
            Dim dateTimeScale As New NDateTimeScaleConfigurator
            ' Unit-sensitive formatting is off so the single fixed pattern below,
            ' day/month/two-digit year then 24-hour time, labels every tick whatever the zoom.
            dateTimeScale.EnableUnitSensitiveFormatting = False
            dateTimeScale.LabelValueFormatter = New NDateTimeValueFormatter("dd/MM/yy HH:mm:ss")
            dateTimeScale.LabelStyle.Angle = New NScaleLabelAngle( _
                Nevron.Chart.ScaleLabelAngleMode.View, 45)
            dateTimeScale.LabelStyle.TextStyle.FontStyle = New NFontStyle("Arial", 8, FontStyle.Bold)
            m_Chart.Axis(StandardAxis.PrimaryX).ScaleConfigurator = dateTimeScale
            'reload The Complete Chart information
            MostrarMarcador_Valor(NlineCanalXS, True, True)
            ' NlineCanalXS alone stays on the primary Y axis. Each later series is removed from it
            ' and moved to its own coloured axis, so their different value ranges don't share one
            ' scale.
            NlineCanalXS.DisplayOnAxis(StandardAxis.PrimaryY, True)
            MostrarMarcador_Valor(NlineCanalXSLin, True, True)
            NlineCanalXSLin.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineCanalXSLin.DisplayOnAxis(m_GreenAxis.AxisId, True)
            MostrarMarcador_Valor(NlineRSLin, True, True)
            NlineRSLin.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineRSLin.DisplayOnAxis(m_BlueAxis.AxisId, True)
            MostrarMarcador_Valor(NlineMETA, True, True)
            NlineMETA.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineMETA.DisplayOnAxis(m_VioletAxis.AxisId, True)
            ' Names set here replace any given earlier; NlineCanalXS, NlineCanalXSLin and
            ' NlineRSLin keep whatever name they already have.
            NlineMETA.Name = "Pol"

            MostrarMarcador_Valor(NlineCanalCorrente, True, True)
            NlineCanalCorrente.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineCanalCorrente.DisplayOnAxis(m_BrownAxis.AxisId, True)
            NlineCanalCorrente.Name = "Pureza"

            MostrarMarcador_Valor(NlineCanalRS, True, True)
            NlineCanalRS.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineCanalRS.DisplayOnAxis(m_OrangeAxis.AxisId, True)
            ' This name comes from the string table at an index offset by gintLanguage, unlike the
            ' fixed names of the other series.
            NlineCanalRS.Name = GetStrings(585 + gintLanguage)

            MostrarMarcador_Valor(NlineTAMB, True, True)
            NlineTAMB.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineTAMB.DisplayOnAxis(m_TurquoiseAxis.AxisId, True)
            NlineTAMB.Name = "Temp Amb"

            If m_Chart IsNot Nothing Then
                ' With an empty log, Rows.Count - 1 is -1 and the row lookup throws
                ' IndexOutOfRangeException, which the first Catch reports.
                Dim dtLastRecord As DateTime = dtData.Rows(dtData.Rows.Count - 1)("Date_Time")
                Dim dtFirstRecord As DateTime = dtData.Rows(0)("Date_Time")
                Dim tsInterval As TimeSpan = dtLastRecord - dtFirstRecord
                Dim pagingView As NDateTimeAxisPagingView

                ' The page width uses only the largest non-zero unit of the span and drops the
                ' smaller ones, so 2 d 5 h pages by 2 days.
                If tsInterval.Days > 0 Then
                    Dim ts As TimeSpan = New TimeSpan(0, tsInterval.Days, 0)

                    pagingView = New NDateTimeAxisPagingView(dtFirstRecord, New NDateTimeSpan(Fix(tsInterval.Days), NDateTimeUnit.Day))
                    ' The small step is one twentieth of the page in the next smaller unit,
                    ' truncated: 5 days gives Fix(120/20) = 6 hours, and 1 day gives Fix(1.2) = 1
                    ' hour.
                    pagingView.SmallChange = New NDateTimeSpan(CLng(Fix(tsInterval.Days * 24 / 20)), NDateTimeUnit.Hour)
                    pagingView.Enabled = True
                    pagingView.AutoSmallChange = True
                ElseIf tsInterval.Hours > 0 Then
                    Dim ts As TimeSpan = New TimeSpan(0, tsInterval.Hours, 0)

                    pagingView = New NDateTimeAxisPagingView(dtFirstRecord, New NDateTimeSpan(Fix(tsInterval.Hours), NDateTimeUnit.Hour))
                    ' Same rule in minutes: a 3 hour page steps by Fix(180/20) = 9 minutes.
                    pagingView.SmallChange = New NDateTimeSpan(CLng(Fix(tsInterval.Hours * 60 / 20)), NDateTimeUnit.Minute)
                    pagingView.Enabled = True
                    pagingView.AutoSmallChange = True
                ElseIf tsInterval.Minutes > 0 Then
                    Dim ts As TimeSpan = New TimeSpan(0, tsInterval.Minutes, 0)

                    pagingView = New NDateTimeAxisPagingView(dtFirstRecord, New NDateTimeSpan(Fix(tsInterval.Minutes), NDateTimeUnit.Minute))
                    ' Same rule in seconds: a 10 minute page steps by Fix(600/20) = 30 seconds.
                    pagingView.SmallChange = New NDateTimeSpan(CLng(Fix(tsInterval.Minutes * 60 / 20)), NDateTimeUnit.Second)
                    pagingView.Enabled = True
                    pagingView.AutoSmallChange = True
                End If

                ' A span under one minute matches none of the three branches, so pagingView is
                ' still Nothing when it is assigned here.
                m_Chart.Axis(StandardAxis.PrimaryX).PagingView = pagingView
                m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = True
                m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = True

                ' The check keeps repeated loads from adding a second scroll tool to the
                ' controller.
                If Not HasAxisScrollTool() Then Me.chartControl.Controller.Tools.Add(New NAxisScrollTool)


                ' Setting these pickers raises their ValueChanged handlers, which call
                ' SubUpdateScalaTempoXFromDateTimePicker and copy the values into dtTimeInicial
                ' and dtDataInicial while fblnControlChart is still True.
                lblTimeInicial.Text = Format(dtFirstRecord, "HH:mm:ss")
                dtpTimeInicial.Value = dtFirstRecord
                dtpDataInicial.Value = dtFirstRecord


                ' This always equals dtFirstRecord, so the box below shows the interval itself.
                ' Whole days count as hours: 1 d 2 h 3 m 4 s shows as 26:03:04.
                Dim dtStart As DateTime = dtLastRecord - tsInterval

                lblTimeFinal.Text = Format(dtLastRecord, "HH:mm:ss")
                dtpTimeFinal.Value = dtLastRecord
                dtpDataFinal.Value = dtLastRecord
                ' maskedtextbox
                MaskedTextBox1.Text = Format(Fix((dtLastRecord - dtStart).TotalHours), "00") & ":" & Format((dtLastRecord - dtStart).Minutes, "00") & ":" & Format((dtLastRecord - dtStart).Seconds, "00")
                ShowSeriesChart()
                chartControl.Refresh()

                objOleConnection.Dispose()
                objOleCommand.Dispose()
                objOleDataAdapter.Dispose()
                dtData.Dispose()

                ' The flag is lowered before Sub_CheckFieldDate_Time_Text, so that call runs with
                ' fblnControlChart False.
                fblnControlChart = False

                Sub_CheckFieldDate_Time_Text()

            End If

        Catch ep As IndexOutOfRangeException
            ' Both handlers do the same three things: print the message to debug output, lower the
            ' flag, and show the message in a box.
            Debug.Print(ep.Message)
            fblnControlChart = False
            MsgBox(ep.Message, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
        Catch ex As Exception
            Debug.Print(ex.Message)
            fblnControlChart = False
            MsgBox(ex.Message, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
        End Try
    End Sub

    ''' <summary>
    ''' Assigns a new linear scale configurator to each of the seven Y axes. Each axis gets a dark
    ''' shade for ruler fill and labels and a lighter shade for ruler border and tick lines, and
    ''' every label uses the same numeric format.
    ''' </summary>
    Private Sub AjusteScalaEixos()


        ' Make Y axis 1 red
        Dim scaleConfig As NLinearScaleConfigurator = New NLinearScaleConfigurator
        m_RedAxis.ScaleConfigurator = scaleConfig
        scaleConfig.RulerStyle.FillStyle = New NColorFillStyle(System.Drawing.Color.DarkRed)
        scaleConfig.RulerStyle.BorderStyle.Color = System.Drawing.Color.Red
        scaleConfig.InnerMajorTickStyle.LineStyle.Color = System.Drawing.Color.Red
        scaleConfig.OuterMajorTickStyle.LineStyle.Color = System.Drawing.Color.Red
        ' Only the red axis is given major grid lines here, shown on the left and back walls.
        scaleConfig.MajorGridStyle.ShowAtWalls = _
            New ChartWallType() {ChartWallType.Left, ChartWallType.Back}
        scaleConfig.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(System.Drawing.Color.DarkRed)
        ' "#0.##" keeps at least one integer digit and at most two decimals: 3.14159 shows 3.14,
        ' 0.5 shows 0.5, and 2 shows 2.
        scaleConfig.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        ' Make Y axis 2 green
        scaleConfig = New NLinearScaleConfigurator
        m_GreenAxis.ScaleConfigurator = scaleConfig
        scaleConfig.RulerStyle.FillStyle = New NColorFillStyle(System.Drawing.Color.DarkGreen)
        scaleConfig.RulerStyle.BorderStyle.Color = System.Drawing.Color.Green
        scaleConfig.InnerMajorTickStyle.LineStyle.Color = System.Drawing.Color.Green
        scaleConfig.OuterMajorTickStyle.LineStyle.Color = System.Drawing.Color.Green
        scaleConfig.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(System.Drawing.Color.DarkGreen)
        scaleConfig.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        ' Make Y axis 3 blue
        scaleConfig = New NLinearScaleConfigurator
        m_BlueAxis.ScaleConfigurator = scaleConfig
        scaleConfig.RulerStyle.FillStyle = New NColorFillStyle(System.Drawing.Color.DarkBlue)
        scaleConfig.RulerStyle.BorderStyle.Color = System.Drawing.Color.Blue
        scaleConfig.InnerMajorTickStyle.LineStyle.Color = System.Drawing.Color.Blue
        scaleConfig.OuterMajorTickStyle.LineStyle.Color = System.Drawing.Color.Blue
        scaleConfig.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(System.Drawing.Color.DarkBlue)
        scaleConfig.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        'Make Y axis 4 violet
        scaleConfig = New NLinearScaleConfigurator
        m_VioletAxis.ScaleConfigurator = scaleConfig
        scaleConfig.RulerStyle.FillStyle = New NColorFillStyle(System.Drawing.Color.DarkViolet)
        scaleConfig.RulerStyle.BorderStyle.Color = System.Drawing.Color.Violet
        scaleConfig.InnerMajorTickStyle.LineStyle.Color = System.Drawing.Color.Violet
        scaleConfig.OuterMajorTickStyle.LineStyle.Color = System.Drawing.Color.Violet
        scaleConfig.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(System.Drawing.Color.DarkViolet)
        scaleConfig.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        'Make Y axis 5 Brown
        scaleConfig = New NLinearScaleConfigurator
        m_BrownAxis.ScaleConfigurator = scaleConfig
        scaleConfig.RulerStyle.FillStyle = New NColorFillStyle(System.Drawing.Color.Brown)
        scaleConfig.RulerStyle.BorderStyle.Color = System.Drawing.Color.Brown
        scaleConfig.InnerMajorTickStyle.LineStyle.Color = System.Drawing.Color.Brown
        scaleConfig.OuterMajorTickStyle.LineStyle.Color = System.Drawing.Color.Brown
        scaleConfig.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(System.Drawing.Color.Brown)
        scaleConfig.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        'Make Y axis 6 DarkOrange
        scaleConfig = New NLinearScaleConfigurator
        m_OrangeAxis.ScaleConfigurator = scaleConfig
        scaleConfig.RulerStyle.FillStyle = New NColorFillStyle(System.Drawing.Color.DarkOrange)
        scaleConfig.RulerStyle.BorderStyle.Color = System.Drawing.Color.Orange
        scaleConfig.InnerMajorTickStyle.LineStyle.Color = System.Drawing.Color.Orange
        scaleConfig.OuterMajorTickStyle.LineStyle.Color = System.Drawing.Color.Orange
        scaleConfig.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(System.Drawing.Color.DarkOrange)
        scaleConfig.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        'Make Y axis 7 Turquoise
        scaleConfig = New NLinearScaleConfigurator
        m_TurquoiseAxis.ScaleConfigurator = scaleConfig
        scaleConfig.RulerStyle.FillStyle = New NColorFillStyle(System.Drawing.Color.DarkTurquoise)
        scaleConfig.RulerStyle.BorderStyle.Color = System.Drawing.Color.Turquoise
        scaleConfig.InnerMajorTickStyle.LineStyle.Color = System.Drawing.Color.Turquoise
        scaleConfig.OuterMajorTickStyle.LineStyle.Color = System.Drawing.Color.Turquoise
        scaleConfig.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(System.Drawing.Color.DarkTurquoise)
        scaleConfig.LabelValueFormatter = New NNumericValueFormatter("#0.##")
    End Sub
    ''' <summary>
    ''' Lets m_DateTimeScale choose its tick unit automatically among seconds, minutes, hours and
    ''' days, with labels formatted per unit. It does nothing while m_DateTimeScale is Nothing.
    ''' </summary>
    Private Sub UpdateDateTimeScale()
        If m_DateTimeScale IsNot Nothing Then

            ' Get selected units
            Dim alSelectedUnits As ArrayList = New ArrayList(New NDateTimeUnit() {NDateTimeUnit.Second, NDateTimeUnit.Minute, NDateTimeUnit.Hour, NDateTimeUnit.Day})
            Dim selectedUnits(alSelectedUnits.Count - 1) As NDateTimeUnit
            For i As Integer = 0 To selectedUnits.Length - 1
                Try
                    selectedUnits(i) = CType(alSelectedUnits.Item(i), NDateTimeUnit)
                Catch ex As Exception
                End Try
            Next i

            ' Set the units to the datetime scale
            m_DateTimeScale.EnableUnitSensitiveFormatting = True
            m_DateTimeScale.AutoDateTimeUnits = selectedUnits
            m_Chart.Refresh()
        End If
    End Sub
    ''' <summary>
    ''' Adds a line series to m_Chart that places points at their X values rather than at their
    ''' index, which the Date_Time X values loaded in SubHistoricoWBT306Chart need. Each point is
    ''' labelled with its own label text. darkColor colours the line border and the markers.
    ''' </summary>
    Private Function CreateLineSeries(ByVal lightColor As System.Drawing.Color, ByVal darkColor As System.Drawing.Color) As NLineSeries
        Dim line As NLineSeries = CType(m_Chart.Series.Add(SeriesType.Line), NLineSeries)
        line.UseXValues = True
        line.BorderStyle.Color = darkColor
        line.DataLabelStyle.Format = "<label>"
        line.DataLabelStyle.TextStyle.BackplaneStyle.Visible = False

        'Note using the "<label>" in the markstyle does not return labels from the x column
        line.DataLabelStyle.ArrowStrokeStyle.Width = New NLength(0, NGraphicsUnit.Pixel)

        line.DataLabelStyle.ArrowLength = New NLength(2.5, NRelativeUnit.ParentPercentage)
        line.DataLabelStyle.TextStyle.FontStyle = New NFontStyle("Arial", 8)




        line.DataLabelStyle.Visible = True
        line.InflateMargins = True
        ' Configure the markers to use the color from the palette
        line.MarkerStyle.Visible = True
        line.MarkerStyle.BorderStyle.Color = darkColor
        line.MarkerStyle.FillStyle = New NColorFillStyle(darkColor)
        line.MarkerStyle.PointShape = PointShape.Cylinder
        ' Markers are sized at 1% of the parent, so they scale with the chart instead of keeping a
        ' fixed pixel size.
        line.MarkerStyle.Width = New NLength(1, NRelativeUnit.ParentPercentage)
        line.MarkerStyle.Height = New NLength(1, NRelativeUnit.ParentPercentage)
        Return line

    End Function
    ''' <summary>
    ''' Sets marker and data-label visibility of one series; it returns Nothing, and the callers
    ''' ignore the result.
    ''' </summary>
    Private Function MostrarMarcador_Valor(ByVal line As NLineSeries, ByVal pblnMarcador As Boolean, ByVal pblnValor As Boolean)
        line.MarkerStyle.Visible = pblnMarcador
        line.DataLabelStyle.Visible = pblnValor
        Return Nothing
    End Function
    Private Sub cmdIniciar_Click(sender As System.Object, e As System.EventArgs) Handles cmdIniciar.Click

        ' Bit &H1 of gintOnLineStatus marks communication as present; without it nothing changes
        ' except the message.
        If (gintOnLineStatus And &H1) = 0 Then 'communication not present 
            MsgBox(GetStrings(359 + gintLanguage), MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
        Else
            ' verifica si ya seleccionaron un archivo, para hacer la grafica
            If IsNothing(gstructDadosTrend.strPathFileHistoricoTrend) Then
                MsgBox(GetStrings(602 + gintLanguage) & vbLf & vbCr & GetStrings(603 + gintLanguage), MsgBoxStyle.Exclamation + MsgBoxStyle.ApplicationModal)
            Else
                If gstructDadosTrend.strPathFileHistoricoTrend.Length = 0 Then
                    MsgBox(GetStrings(602 + gintLanguage) & vbLf & vbCr & GetStrings(603 + gintLanguage), MsgBoxStyle.Exclamation + MsgBoxStyle.ApplicationModal)
                Else

                    ' While running, only the Stop button is usable; cmdParar_Click reverses these
                    ' three settings.
                    cmdIniciar.Enabled = False
                    cmdHistorico.Enabled = False
                    cmdParar.Enabled = True

                    ' Or sets bit &H4 and leaves the other bits intact: status 1 becomes 5.
                    gintOnLineStatus = gintOnLineStatus Or &H4 'make green the on line icon

                End If
            End If
        End If

    End Sub
    Private Sub cmdParar_Click(sender As System.Object, e As System.EventArgs) Handles cmdParar.Click
        ' Stop is ignored while not started; that state is detected by the Start button still
        ' being enabled.
        If cmdIniciar.Enabled = True Then
            Exit Sub
        End If

        cmdIniciar.Enabled = True
        cmdHistorico.Enabled = True
        cmdParar.Enabled = False

        ' Clears only bit &H4: status 5 becomes 1, and 1 stays 1.
        gintOnLineStatus = gintOnLineStatus And (Not (&H4))

    End Sub
    Private Sub cmdHistorico_Click(sender As System.Object, e As System.EventArgs) Handles cmdHistorico.Click

        Dim intID As Integer = 0
        Dim strNome As String = ""
        'prendo numeri di serie e nome del equipamento desiderato
        Sub_GetIDandNomeEqui(intID, strNome)

        ' Show is modeless, so this handler returns while frmHistorico stays open.
        frmHistorico.Show()

    End Sub
    Private Sub dtpDataInicial_ValueChanged(sender As System.Object, e As System.EventArgs) Handles dtpDataInicial.ValueChanged
        ' The scale update runs before dtDataInicial is stored, so during that call the field
        ' still holds the previous date; the other three picker handlers keep the same order.
        Call SubUpdateScalaTempoXFromDateTimePicker()
        dtDataInicial = dtpDataInicial.Value
    End Sub
    Private Sub dtpTimeFinal_CausesValidationChanged(sender As System.Object, e As System.EventArgs) Handles dtpTimeFinal.CausesValidationChanged

    End Sub
    Private Sub dtpTimeFinal_Enter(sender As System.Object, e As System.EventArgs) Handles dtpTimeFinal.Enter

    End Sub
    Private Sub dtpTimeFinal_Invalidated(sender As System.Object, e As System.Windows.Forms.InvalidateEventArgs) Handles dtpTimeFinal.Invalidated

    End Sub
    Private Sub dtpTimeFinal_ValueChanged(sender As System.Object, e As System.EventArgs) Handles dtpTimeFinal.ValueChanged
        Call SubUpdateScalaTempoXFromDateTimePicker()
        dtTimeFinal = dtpTimeFinal.Value
    End Sub
    Private Sub dtpDataFinal_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles dtpDataFinal.MouseDown

    End Sub
    Private Sub dtpDataFinal_Validating(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles dtpDataFinal.Validating

    End Sub
    Private Sub dtpDataFinal_ValueChanged(sender As System.Object, e As System.EventArgs) Handles dtpDataFinal.ValueChanged
        Call SubUpdateScalaTempoXFromDateTimePicker()
        dtDataFinal = dtpDataFinal.Value
    End Sub
    Private Sub dtpTimeInicial_ValueChanged(sender As System.Object, e As System.EventArgs) Handles dtpTimeInicial.ValueChanged
        Call SubUpdateScalaTempoXFromDateTimePicker()
        dtTimeInicial = dtpTimeInicial.Value
    End Sub
    Private Sub OnValueChanged(ByVal sender As Object, ByVal e As EventArgs)
        ' Cursor values are OLE Automation dates because the X axis holds date-times, so
        ' FromOADate turns them back into a DateTime for display. The Y value is rounded to three
        ' decimals, e.g. 12.34567 shows 12.346.
        XAxisTextBox.Text = DateTime.FromOADate(m_HorizontalAxisCursor.Value)
        YAxisTextBox.Text = Math.Round(m_VerticalAxisCursor.Value, 3).ToString()
    End Sub

    Private Sub frmWBT306_Chart_Log_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        ' Raised while the pickers are set to Now, so their ValueChanged handlers run with the
        ' flag set; it is lowered again before the chart update.
        fblnControlChart = True

        dtpDataInicial.Value = Now
        dtpTimeFinal.Value = Now
        dtpDataFinal.Value = Now
        dtpTimeInicial.Value = Now
        ' Copying the fields directly keeps them in step with the pickers even when setting Value
        ' raised no ValueChanged because the value did not change.
        dtDataInicial = dtpDataInicial.Value
        dtTimeInicial = dtpTimeInicial.Value
        dtDataFinal = dtpDataFinal.Value
        dtTimeFinal = dtpTimeFinal.Value

        Call Sub_LoadControls()

        fblnControlChart = False

        Call SubUpdateWBT306Chart()

        ' The title shows the log database path, the same file SubHistoricoWBT306Chart reads.
        Me.Text = gstrFilePathLOG

    End Sub
End Class
