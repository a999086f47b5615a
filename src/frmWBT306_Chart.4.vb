' Loads one recorded sequence of readings into a Nevron line chart and lets the user page through
' it by time. SubHistoricoWBT306Chart reads the rows from a Jet database into a DataTable. It
' fills seven line series from their columns against Date_Time and styles the colored vertical
' axes through AjusteScalaEixos. It then ties most series to their own axis and sets up a
' scrollable date-time bottom axis and the start/end time controls. Sub_RemoveAllSeries takes the
' series and custom axes off the first chart, and ShowScale switches six colored axes while moving
' six series on or off the shared left scale.
Imports Microsoft.VisualBasic.Compatibility
Imports Nevron
Imports Nevron.Chart
Imports Nevron.Chart.WinForm
Imports Nevron.GraphicsCore
Imports Nevron.Dom

Partial Public Class frmWBT306_Chart
    Inherits System.Windows.Forms.Form

#Region "EIXOS ADICIONAIS"
#End Region
#Region "EIXOS SERIES ADICIONAIS "
#End Region
#Region "Variavel Controle do Chart"
#End Region

    ''' <summary>
    ''' Shows or hides the green, blue, violet, brown, orange and turquoise axes together. The red
    ''' axis and NlineCanalXS are left as they are.
    ''' </summary>
    Public Sub ShowScale(ByVal pblnShow As Boolean)

        Try
            m_GreenAxis.Visible = pblnShow
            m_BlueAxis.Visible = pblnShow
            m_VioletAxis.Visible = pblnShow
            m_BrownAxis.Visible = pblnShow
            m_OrangeAxis.Visible = pblnShow
            m_TurquoiseAxis.Visible = pblnShow

            ' With the colored axes visible, six series come off the left scale and read only
            ' against their own axes. With the axes hidden, those series are also drawn on the
            ' left axis, so they keep a visible scale.
            If (pblnShow = True) Then

                ' DisplayOnAxis(axis, False) only unbinds the series from that axis. Any custom
                ' axis binding made in SubHistoricoWBT306Chart stays.
                Me.NlineCanalXSLin.DisplayOnAxis(StandardAxis.Left, False)
                Me.NlineRSLin.DisplayOnAxis(StandardAxis.Left, False)
                Me.NlineMETA.DisplayOnAxis(StandardAxis.Left, False)
                Me.NlineCanalCorrente.DisplayOnAxis(StandardAxis.Left, False)
                Me.NlineCanalRS.DisplayOnAxis(StandardAxis.Left, False)
                Me.NlineTAMB.DisplayOnAxis(StandardAxis.Left, False)

            Else

                ' Adds the left axis to the series' bindings, so each series is then drawn against
                ' both its custom axis and the left axis.
                Me.NlineCanalXSLin.DisplayOnAxis(StandardAxis.Left, True)
                Me.NlineRSLin.DisplayOnAxis(StandardAxis.Left, True)
                Me.NlineMETA.DisplayOnAxis(StandardAxis.Left, True)
                Me.NlineCanalCorrente.DisplayOnAxis(StandardAxis.Left, True)
                Me.NlineCanalRS.DisplayOnAxis(StandardAxis.Left, True)
                Me.NlineTAMB.DisplayOnAxis(StandardAxis.Left, True)

            End If

        Catch ex As Exception
            ' Every failure in the toggling ends in this one generic message, and the exception
            ' detail is dropped.
            MsgBox("Error internal!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
        End Try

    End Sub

    ''' <summary>
    ''' Resets the first chart before a new load. It removes the seven line series and the seven
    ''' colored custom axes, including red, then redraws.
    ''' </summary>
    Public Sub Sub_RemoveAllSeries()

        ' Sets m_Chart here, so the other methods in this class that use m_Chart work on the
        ' control's first chart after this runs.
        m_Chart = chartControl.Charts(0)

        ' Stretch mode lets the plot fill its bounds, and the relative location places it by
        ' percentage of the control.
        m_Chart.BoundsMode = BoundsMode.Stretch

        'Position the panel at 5% from the left and 15% from the top
        m_Chart.Location = New Nevron.GraphicsCore.NPointL(New NLength(5, NRelativeUnit.ParentPercentage), New NLength(15, NRelativeUnit.ParentPercentage))

        'Remove the Series
        m_Chart.Series.Remove(NlineCanalXS)

        ' These series are also bound to custom axes, so both the series and the axes they point
        ' at are removed here.
        m_Chart.Series.Remove(NlineCanalXSLin)
        m_Chart.Series.Remove(NlineRSLin)
        m_Chart.Series.Remove(NlineMETA)
#Region "SERIES ADICIONAIS"
        m_Chart.Series.Remove(NlineCanalCorrente)
        m_Chart.Series.Remove(NlineCanalRS)
        m_Chart.Series.Remove(NlineTAMB)
#End Region

        ' Axes are removed by Id, so the m_*Axis fields must still refer to the axes that were
        ' created on this chart.
        m_Chart.Axes.RemoveCustomAxis(m_RedAxis.Id)
        m_Chart.Axes.RemoveCustomAxis(m_GreenAxis.Id)
        m_Chart.Axes.RemoveCustomAxis(m_BlueAxis.Id)
        m_Chart.Axes.RemoveCustomAxis(m_VioletAxis.Id)
        m_Chart.Axes.RemoveCustomAxis(m_BrownAxis.Id)
        m_Chart.Axes.RemoveCustomAxis(m_OrangeAxis.Id)
        m_Chart.Axes.RemoveCustomAxis(m_TurquoiseAxis.Id)


        ' Repaints the control so the emptied chart shows at once.
        chartControl.Refresh()

    End Sub

    ''' <summary>
    ''' Rebuilds the chart from the history database for the sequence in
    ''' gstructDadosTrend.sintHistoricoSequencia. The steps run in order: query, fill series, style
    ''' the axes, bind series to axes, configure paging, update the time controls, then call the
    ''' follow-up field checks.
    ''' </summary>
    Public Sub SubHistoricoWBT306Chart()
        Dim cn As OleDb.OleDbConnection
        Dim cmd As OleDb.OleDbCommand
        Dim da As OleDb.OleDbDataAdapter

        Dim sintNumEqui As Integer
        Dim dtHistorico As DataTable
        Dim strNameEqui As String

        Try

            ' fblnControlChart stays True while the chart is rebuilt. It is cleared after the time
            ' controls are set and in both exception handlers.
            fblnControlChart = True
            cn = New OleDb.OleDbConnection
            cmd = New OleDb.OleDbCommand
            da = New OleDb.OleDbDataAdapter

            sintNumEqui = 0
            strNameEqui = ""
            ' The equipment name returned here becomes the table prefix, giving a table such as
            ' <name>_Grafico.
            Call Sub_GetIDandNomeEqui(sintNumEqui, strNameEqui)
            ' The Jet 4.0 OLE DB provider opens the history file path held in gstructDadosTrend.
            cn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstructDadosTrend.strPathFileHistoricoTrend
            cmd.Connection = cn
            ' OleDb binds "?" placeholders by position, so the "@Sequencia" name below is only a
            ' label. Rows come back in IndexTotal order, and the paging logic relies on that
            ' order.
            cmd.CommandText = "Select * FROM " & strNameEqui & "_Grafico " & " Where Sequencia = ?" & " ORDER BY IndexTotal ASC " & " ;"
            cmd.Parameters.AddWithValue("@Sequencia", gstructDadosTrend.sintHistoricoSequencia)

            da.SelectCommand = cmd
            dtHistorico = New DataTable
            ' DataAdapter.Fill opens the closed connection itself and closes it again after
            ' filling.
            da.Fill(dtHistorico)

            ' Each series takes Y from its own column and X from Date_Time of the same rows, so
            ' the points stay paired row by row. The column pairs are CXSV, CXSL, CRSL, CM, CCOR,
            ' CRSV and TEMPI.
            NlineCanalXS.Values.Clear()
            NlineCanalXS.Values.FillFromDataTable(dtHistorico, "CXSV")
            Me.NlineCanalXS.XValues.Clear()
            NlineCanalXS.XValues.FillFromDataTable(dtHistorico, "Date_Time")

            Me.NlineCanalXSLin.Values.Clear()
            Me.NlineCanalXSLin.Values.FillFromDataTable(dtHistorico, "CXSL")
            Me.NlineCanalXSLin.XValues.Clear()
            Me.NlineCanalXSLin.XValues.FillFromDataTable(dtHistorico, "Date_Time")

            Me.NlineRSLin.Values.Clear()
            Me.NlineRSLin.Values.FillFromDataTable(dtHistorico, "CRSL")
            Me.NlineRSLin.XValues.Clear()
            Me.NlineRSLin.XValues.FillFromDataTable(dtHistorico, "Date_Time")

            Me.NlineMETA.Values.Clear()
            Me.NlineMETA.Values.FillFromDataTable(dtHistorico, "CM")
            Me.NlineMETA.XValues.Clear()
            Me.NlineMETA.XValues.FillFromDataTable(dtHistorico, "Date_Time")

            Me.NlineCanalCorrente.Values.Clear()
            Me.NlineCanalCorrente.Values.FillFromDataTable(dtHistorico, "CCOR")
            Me.NlineCanalCorrente.XValues.Clear()
            Me.NlineCanalCorrente.XValues.FillFromDataTable(dtHistorico, "Date_Time")

            Me.NlineCanalRS.Values.Clear()
            Me.NlineCanalRS.Values.FillFromDataTable(dtHistorico, "CRSV")
            Me.NlineCanalRS.XValues.Clear()
            Me.NlineCanalRS.XValues.FillFromDataTable(dtHistorico, "Date_Time")

            Me.NlineTAMB.Values.Clear()
            Me.NlineTAMB.Values.FillFromDataTable(dtHistorico, "TEMPI")
            Me.NlineTAMB.XValues.Clear()
            Me.NlineTAMB.XValues.FillFromDataTable(dtHistorico, "Date_Time")

            ' Axis colors and numeric formats are set before the series are bound to those axes
            ' below.
            Call AjusteScalaEixos()

            ' A new date-time scale replaces the bottom axis scale on each load. Labels show full
            ' date and time at a 45-degree slant instead of unit-dependent formats.
            Dim scale As NDateTimeScaleConfigurator = New NDateTimeScaleConfigurator()
            scale.EnableUnitSensitiveFormatting = False
            scale.LabelValueFormatter = New NDateTimeValueFormatter("dd/MM/yy HH:mm:ss")
            scale.LabelStyle.Angle = New NScaleLabelAngle(ScaleLabelAngleMode.View, 45)
            scale.LabelStyle.TextStyle.FontStyle = New NFontStyle("Arial", 8, FontStyle.Bold)



            'Set the new scale to the bottom axis
            Me.m_Chart.Axis(StandardAxis.Bottom).ScaleConfigurator = scale

            ' Markers and data labels are switched off for every series here, overriding the
            ' visible defaults that CreateLineSeries sets.
            Call MostrarMarcador_Valor(NlineCanalXS, False, False)
            Me.NlineCanalXS.DisplayOnAxis(StandardAxis.Left, True)

            Call MostrarMarcador_Valor(Me.NlineCanalXSLin, False, False)

            ' The series is unbound from the left axis first, so it is drawn only on the right
            ' axis.
            Me.NlineCanalXSLin.DisplayOnAxis(StandardAxis.Left, False)
            Me.NlineCanalXSLin.DisplayOnAxis(StandardAxis.Right, True)


            Call MostrarMarcador_Valor(Me.NlineRSLin, False, False)
            Me.NlineRSLin.DisplayOnAxis(StandardAxis.Left, False)
            ' Custom axes are addressed by AxisId, which is why the colored axes must already be
            ' on m_Chart.
            Me.NlineRSLin.DisplayOnAxis(Me.m_BlueAxis.AxisId, True)

#Region "SERIES ADICIONAIS PARA O GRAFICO"

            Call MostrarMarcador_Valor(Me.NlineMETA, False, False)
            Me.NlineMETA.DisplayOnAxis(StandardAxis.Left, False)
            Me.NlineMETA.DisplayOnAxis(Me.m_VioletAxis.AxisId, True)
            ' The legend name comes from the string table at a base index plus gintLanguage, so
            ' the name changes with the selected language.
            Me.NlineMETA.Name = GetStrings(588 + gintLanguage)

            Call MostrarMarcador_Valor(Me.NlineCanalCorrente, False, False)
            Me.NlineCanalCorrente.DisplayOnAxis(StandardAxis.Left, False)
            Me.NlineCanalCorrente.DisplayOnAxis(Me.m_BrownAxis.AxisId, True)
            Me.NlineCanalCorrente.Name = GetStrings(25 + gintLanguage)

            Call MostrarMarcador_Valor(Me.NlineCanalRS, False, False)
            Me.NlineCanalRS.DisplayOnAxis(StandardAxis.Left, False)
            Me.NlineCanalRS.DisplayOnAxis(Me.m_OrangeAxis.AxisId, True)
            Me.NlineCanalRS.Name = GetStrings(585 + gintLanguage)

            Call MostrarMarcador_Valor(Me.NlineTAMB, False, False)
            Me.NlineTAMB.DisplayOnAxis(StandardAxis.Left, False)
            Me.NlineTAMB.DisplayOnAxis(Me.m_TurquoiseAxis.AxisId, True)
            Me.NlineTAMB.Name = "Temp Amb"

#End Region

            If m_Chart IsNot Nothing Then

                Dim dtFinal As Date
                Dim dtInicio As Date
                Dim tspElapsedTime As TimeSpan
                Dim pagingView As NDateTimeAxisPagingView

                ' In IndexTotal order, the last row gives the end time and the first row gives the
                ' start time. With no rows, Rows(Count - 1) throws the IndexOutOfRangeException
                ' that is handled below.
                dtFinal = dtHistorico.Rows(dtHistorico.Rows.Count - 1)("Date_Time")
                dtInicio = dtHistorico.Rows(0)("Date_Time")
                tspElapsedTime = dtFinal - dtInicio

                ' The page length uses the largest nonzero component of the span, and the small
                ' step is about one twentieth of it in the next finer unit. For example, 3 days
                ' gives a 3-day page and Fix(3*24/20) = 3 hours, and 1 day gives Fix(24/20) = 1
                ' hour.
                If tspElapsedTime.Days > 0 Then
                    Dim tspdia As New TimeSpan(0, tspElapsedTime.Days, 0)
                    pagingView = New NDateTimeAxisPagingView(dtInicio, New Nevron.NDateTimeSpan( _
                                                             Fix(tspElapsedTime.Days), Nevron.NDateTimeUnit.Day))
                    pagingView.SmallChange = New Nevron.NDateTimeSpan(CLng(Fix(tspElapsedTime.Days * 24 / 20)), NDateTimeUnit.Hour)
                    pagingView.Enabled = True
                    pagingView.AutoSmallChange = True

                ElseIf tspElapsedTime.Hours > 0 Then
                    Dim tsdhoras As New TimeSpan(0, tspElapsedTime.Hours, 0)
                    pagingView = New NDateTimeAxisPagingView(dtInicio, New Nevron.NDateTimeSpan( _
                                                             Fix(tspElapsedTime.Hours), Nevron.NDateTimeUnit.Hour))
                    ' Uses the Hours component. For example, 5 hours gives a 5-hour page and a
                    ' step of Fix(5*60/20) = 15 minutes.
                    pagingView.SmallChange = New Nevron.NDateTimeSpan(CLng(Fix(tspElapsedTime.Hours * 60 / 20)), NDateTimeUnit.Minute)
                    pagingView.Enabled = True
                    pagingView.AutoSmallChange = True
                ElseIf tspElapsedTime.Minutes > 0 Then



                    Dim tsdMinutos As New TimeSpan(0, tspElapsedTime.Minutes, 0)
                    pagingView = New NDateTimeAxisPagingView(dtInicio, New Nevron.NDateTimeSpan( _
                                                              Fix(tspElapsedTime.Minutes), Nevron.NDateTimeUnit.Minute))
                    ' For example, 10 minutes gives a 10-minute page and a step of Fix(10*60/20) =
                    ' 30 seconds.
                    pagingView.SmallChange = New Nevron.NDateTimeSpan(CLng(Fix(tspElapsedTime.Minutes * 60 / 20)), NDateTimeUnit.Second)

                    pagingView.Enabled = True
                    pagingView.AutoSmallChange = True

                End If

                ' The paging view shows one page of the time range at a time, and the visible
                ' scrollbar with its reset button moves through it. The next line adds a scroll
                ' tool only if none is registered yet, so repeated loads do not stack tools.
                Me.m_Chart.Axis(StandardAxis.Bottom).PagingView = pagingView
                Me.m_Chart.Axis(StandardAxis.Bottom).ScrollBar.Visible = True
                Me.m_Chart.Axis(StandardAxis.Bottom).ScrollBar.ResetButton.Visible = True
                'Add an axis scroll tool
                If Not Me.chartControl.Controller.Tools.OfType(Of Nevron.Chart.WinForm.NAxisScrollTool)().Any() Then Me.chartControl.Controller.Tools.Add(New Nevron.Chart.WinForm.NAxisScrollTool())

                ' The start and end controls show the loaded range, so the user can see and edit
                ' the limits of the data on display.
                lblTimeInicial.Text = Format(dtInicio, "HH:mm:ss")
                dtpTimeInicial.Value = dtInicio
                dtpDataInicial.Value = dtInicio

                Dim dtintermediaria As Date
                ' Subtracting the elapsed span from the end time gives back the start time. The
                ' span shown in MaskedTextBox1 is therefore the full length of the data.
                dtintermediaria = dtFinal - tspElapsedTime

                lblTimeFinal.Text = Format(dtFinal, "HH:mm:ss")
                dtpTimeFinal.Value = dtFinal
                dtpDataFinal.Value = dtFinal
                ' Whole days of the span count as hours. A span of 1 day 2:03:04 shows as
                ' 26:03:04.
                MaskedTextBox1.Text = Format(Fix((dtFinal - dtintermediaria).TotalHours), "00") & ":" & Format((dtFinal - dtintermediaria).Minutes, "00") & ":" & Format((dtFinal - dtintermediaria).Seconds, "00")

                'CHAMADA DA INCLUSAO DAS SERIES
                Call Me.ShowSeriesChart()
                ' Refreshes only after the series, axes and paging are all set, so the chart draws
                ' once in its final state.
                Me.chartControl.Refresh()

                ' The objects are disposed only on this path. The DataTable's data is already in
                ' the series values by this point.
                cn.Dispose()
                cmd.Dispose()
                da.Dispose()
                dtHistorico.Dispose()

                fblnControlChart = False

                ' These checks run after fblnControlChart is cleared, so they see the chart as no
                ' longer loading.
                Call Sub_CheckFieldDate_Time_Text()
                Call Sub_CheckFields_Ano_Mes_Dia_Hora_Min_Seg()

            End If

        Catch ex As System.IndexOutOfRangeException

            ' An empty history only goes to the debug output; other errors are shown below.
            Debug.Print(ex.Message)
            ' The flag is cleared here too, so a failed load does not leave the chart marked as
            ' loading.
            fblnControlChart = False

        Catch ex As Exception
            ' Other failures, for example a table named from the equipment that is not in the
            ' file, reach the user as a message box.
            Debug.Print(ex.Message)
            fblnControlChart = False
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)

        End Try
    End Sub

    ''' <summary>
    ''' Gives each colored custom axis its own linear scale configurator, with the ruler, ticks and
    ''' labels all in that axis color.
    ''' </summary>
    Private Sub AjusteScalaEixos()


        Dim scale As NLinearScaleConfigurator
        scale = New Nevron.Chart.NLinearScaleConfigurator()
        ' Each axis gets a new configurator instance, so changing one axis style never changes
        ' another.
        m_RedAxis.ScaleConfigurator = scale
        scale.RulerStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.Red)
        scale.RulerStyle.BorderStyle.Color = Color.Red
        scale.InnerMajorTickStyle.LineStyle.Color = Color.Red
        scale.OuterMajorTickStyle.LineStyle.Color = Color.Red
        ' Only the red axis draws major grid lines, on the left and back walls, so the grid
        ' follows a single scale.
        scale.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Left, ChartWallType.Back}
        scale.LabelStyle.TextStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.Red)
        ' The "#0.##" format shows up to two decimals, so 3.456 shows as 3.46 and 5 shows as 5.
        scale.LabelValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")

        '
        scale = New NLinearScaleConfigurator
        m_GreenAxis.ScaleConfigurator = scale
        scale.RulerStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.Green)
        scale.RulerStyle.BorderStyle.Color = Color.Green
        scale.InnerMajorTickStyle.LineStyle.Color = Color.Green
        scale.OuterMajorTickStyle.LineStyle.Color = Color.Green
        scale.LabelStyle.TextStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.Green)
        scale.LabelValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")

        'Set the scale configurator for blue axis
        scale = New Nevron.Chart.NLinearScaleConfigurator()
        m_BlueAxis.ScaleConfigurator = scale
        scale.RulerStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.Blue)
        scale.RulerStyle.BorderStyle.Color = Color.Blue
        scale.InnerMajorTickStyle.LineStyle.Color = Color.Blue
        scale.OuterMajorTickStyle.LineStyle.Color = Color.Blue
        scale.LabelStyle.TextStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.Blue)
        scale.LabelValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")

        'Set the scale configurator for violet axis
        scale = New Nevron.Chart.NLinearScaleConfigurator()
        m_VioletAxis.ScaleConfigurator = scale
        ' The violet axis and its labels are drawn in DimGray.
        scale.RulerStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.DimGray)
        scale.RulerStyle.BorderStyle.Color = Color.DimGray

        scale.InnerMajorTickStyle.LineStyle.Color = Color.DimGray
        scale.OuterMajorTickStyle.LineStyle.Color = Color.DimGray
        scale.LabelStyle.TextStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.DimGray)
        scale.LabelValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")

        '        'EIXOS ADICIONAIS Brown,Orange,Turquoise
        scale = New NLinearScaleConfigurator
        m_BrownAxis.ScaleConfigurator = scale
        scale.RulerStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.Brown)
        scale.RulerStyle.BorderStyle.Color = Color.Brown
        scale.InnerMajorTickStyle.LineStyle.Color = Color.Brown
        scale.OuterMajorTickStyle.LineStyle.Color = Color.Brown
        scale.LabelStyle.TextStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.Brown)
        scale.LabelValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")

        '                ''Set the scale configurator for orange axis
        scale = New NLinearScaleConfigurator
        m_OrangeAxis.ScaleConfigurator = scale
        scale.RulerStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.Orange)
        scale.RulerStyle.BorderStyle.Color = Color.Orange
        scale.InnerMajorTickStyle.LineStyle.Color = Color.Orange
        scale.OuterMajorTickStyle.LineStyle.Color = Color.Orange
        scale.LabelStyle.TextStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.Orange)
        scale.LabelValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")

        '            ''Set the scale configurator for turquoise axis
        scale = New Nevron.Chart.NLinearScaleConfigurator()
        m_TurquoiseAxis.ScaleConfigurator = scale
        scale.RulerStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.Turquoise)
        scale.RulerStyle.BorderStyle.Color = Color.Turquoise

        scale.InnerMajorTickStyle.LineStyle.Color = Color.Turquoise
        scale.OuterMajorTickStyle.LineStyle.Color = Color.Turquoise
        scale.LabelStyle.TextStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.Turquoise)
        scale.LabelValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")

    End Sub

    ''' <summary>
    ''' Sets the automatic units and unit-sensitive formatting on the m_DateTimeScale configurator.
    ''' It does nothing when that field has not been created.
    ''' </summary>
    Private Sub UpdateDateTimeScale()
        'Make sure the DateTime scale configurator is initialized
        If (m_DateTimeScale Is Nothing) Then
            Exit Sub
        End If

        ' Units are listed from finest to coarsest (second, minute, hour, day) and copied into the
        ' typed array that AutoDateTimeUnits takes.
        Dim arrayList As New System.Collections.ArrayList(New NDateTimeUnit() {NDateTimeUnit.Second, NDateTimeUnit.Minute, NDateTimeUnit.Hour, NDateTimeUnit.Day})
        Dim units(arrayList.Count - 1) As NDateTimeUnit
        For i As Integer = 0 To units.Length - 1
            Try
                units(i) = CType(arrayList(i), NDateTimeUnit)
            Catch
            End Try
        Next i

        ' Unit-sensitive formatting lets labels match the chosen unit. The date-time scale in
        ' SubHistoricoWBT306Chart turns this off.
        m_DateTimeScale.EnableUnitSensitiveFormatting = True
        m_DateTimeScale.AutoDateTimeUnits = units

        'Refresh the chart so that the new scale configurator takes effect
        m_Chart.Refresh()
    End Sub

    ''' <summary>
    ''' Adds a new line series to m_Chart, so m_Chart must already refer to a chart. The series
    ''' plots against real X values, with markers and value labels drawn in darkColor.
    ''' </summary>
    Private Function CreateLineSeries(ByVal lightColor As Color, ByVal darkColor As Color) As NLineSeries

        'Add a NLineSeries to the Series collection
        Dim line As NLineSeries = DirectCast(m_Chart.Series.Add(SeriesType.Line), NLineSeries)

        'Use actual values for the X data
        line.UseXValues = True

        'Set the border of the series
        line.BorderStyle.Color = darkColor

        'Set the labels to show the actual values
        line.DataLabelStyle.Format = "<value> <label>"

        'Make the labels background transparent
        line.DataLabelStyle.TextStyle.BackplaneStyle.Visible = False

        'Make the labels arrows zero pixels wide
        line.DataLabelStyle.ArrowStrokeStyle.Width = New NLength(0, NGraphicsUnit.Pixel)

        'Make the arrows length 2.5% of the parent's size
        line.DataLabelStyle.ArrowLength = New NLength(2.5F, NRelativeUnit.ParentPercentage)

        'Set the style for the data label
        line.DataLabelStyle.TextStyle.FontStyle = New NFontStyle("Arial", 8.0!)

        'Show the data labels
        line.DataLabelStyle.Visible = True

        'Make the series margins relative to the content of the complex axes scaling
        line.InflateMargins = True

        'Show a marker for each Data Point
        line.MarkerStyle.Visible = True

        'Set the border color of the marker to be the darker one
        line.MarkerStyle.BorderStyle.Color = darkColor

        'Set the fill color of the marker to be the darker one
        line.MarkerStyle.FillStyle = New NColorFillStyle(darkColor)

        'Set the marker shape
        line.MarkerStyle.PointShape = PointShape.Cylinder

        'Make the marker size 2% of the parents size
        line.MarkerStyle.Width = New NLength(2, NRelativeUnit.ParentPercentage)
        ' Width and height are both 2% of the parent, so markers keep their proportions as the
        ' chart resizes.
        line.MarkerStyle.Height = New NLength(2, NRelativeUnit.ParentPercentage)

        ' The series returned is already in m_Chart.Series, so the caller must not add it again.
        Return line
    End Function

    ''' <summary>
    ''' Switches the point markers and value labels of one line series separately. Every call in
    ''' this class hides both.
    ''' </summary>
    Private Function MostrarMarcador_Valor(ByVal line As Nevron.Chart.NLineSeries, ByVal pblnMarcador As Boolean, ByVal pblnValor As Boolean)
        line.MarkerStyle.Visible = pblnMarcador
        line.DataLabelStyle.Visible = pblnValor
    End Function

End Class
