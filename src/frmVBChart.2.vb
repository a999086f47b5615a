' Part of a chart form that plots the configured equipment's channel readings, zooms into a region
' the user selects and shows a short-lived tooltip over a hovered marker. Loading runs the
' initializer, which maps the numbered channel controls into 1-based arrays by equipment ID, reads
' each channel's unit from the database and copies the axis defaults into gstrucChart. Localized
' captions are applied afterwards and rely on those arrays. Zooming turns the selected axis range
' into a new point window in gstrucChart and replots through Sub_PlotSequencia. The hover handler,
' the timer tick and the shared cur/prev hover fields work together to show one annotation named
' HoverAnnotation for two seconds, and closing is refused while polling is active.
Option Compare Text
Option Strict Off
Option Explicit On

Imports System.Math
Imports Garravel.frmMain
Imports GraphicsServer
Imports GraphicsServer.GSNet
Imports GraphicsServer.GSNet.Common
Imports GraphicsServer.GSNet.SeriesData
Imports GraphicsServer.GSNet.Charting
Imports System.Windows.Forms
Imports System.Drawing
Partial Public Class frmVBChart
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Computes combined X and Y bounds over the first two series drawings and stores them in the
    ''' form fields seriesMinX, seriesMaxX, seriesMinY and seriesMaxY. SetUpScroller and
    ''' CheckDataValue read those fields, so this must run before either one. It needs at least two
    ''' series drawings in the chart.
    ''' </summary>
    Private Sub FindMinMaxSeriesValues()
        Dim minXValueSeries1 As Double
        Dim maxXValueSeries1 As Double
        Dim minYValueSeries1 As Double
        Dim maxYValueSeries1 As Double
        Dim minXValueSeries2 As Double
        Dim maxXValueSeries2 As Double
        Dim minYValueSeries2 As Double
        Dim maxYValueSeries2 As Double

        Dim theSeries1 As Series = VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(0).GetSeries()
        Dim theSeries2 As Series = VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(1).GetSeries()

        ' Only indices 0 to 99 of each series are scanned, so points beyond the hundredth do not
        ' affect the bounds.
        theSeries1.FindMinMaxValues(SeriesComponent.XAxisValues, 0, 99, minXValueSeries1, maxXValueSeries1)
        theSeries1.FindMinMaxValues(SeriesComponent.YAxisValues, 0, 99, minYValueSeries1, maxYValueSeries1)

        theSeries2.FindMinMaxValues(SeriesComponent.XAxisValues, 0, 99, minXValueSeries2, maxXValueSeries2)
        theSeries2.FindMinMaxValues(SeriesComponent.YAxisValues, 0, 99, minYValueSeries2, maxYValueSeries2)

        'set the chart "global" minimum and maximum values for the series

        seriesMinX = Min(minXValueSeries1, minXValueSeries2)
        ' Taking the smaller minimum and the larger maximum gives one range that covers both
        ' series. For example, X ranges 0..50 and 10..80 give 0..80.
        seriesMaxX = Max(maxXValueSeries1, maxXValueSeries2)
        seriesMinY = Min(minYValueSeries1, minYValueSeries2)
        seriesMaxY = Max(maxYValueSeries1, maxYValueSeries2)
    End Sub
    ''' <summary>
    ''' Turns on the chart's mouse click and mouse move events so the chart raises them for the form
    ''' to handle.
    ''' </summary>
    Private Sub FormatChart()
        VbChartWin1.Chart.ChartEventsToEnable.EnableChartMouseClickEvent = True
        VbChartWin1.Chart.ChartEventsToEnable.EnableChartMouseMoveEvent = True
    End Sub
    ''' <summary>
    ''' Sizes the horizontal scroller to the combined data range, converting Double to Integer with
    ''' rounding, and then positions it through recalcScrollBar. The final Minimum and Maximum come
    ''' from the X bounds.
    ''' </summary>
    Private Sub SetUpScroller()

        HScrollBar1.Minimum = CType(seriesMinY, Integer)
        HScrollBar1.Maximum = CType(seriesMaxY, Integer)

        HScrollBar1.Minimum = CType(seriesMinX, Integer)
        HScrollBar1.Maximum = CType(seriesMaxX, Integer)

        'set small scroll change

        HScrollBar1.SmallChange = 1
        HScrollBar1.SmallChange = 1

        recalcScrollBar()
    End Sub

    ''' <summary>
    ''' Makes the scroller mirror the visible X window. The thumb size is the width of the user-set
    ''' X axis range, and the thumb position is that range's start.
    ''' </summary>
    Private Sub recalcScrollBar()

        Dim boundMinX As Integer
        Dim boundMaxX As Integer
        Dim boundMinY As Integer
        Dim boundMaxY As Integer

        'set scroller bounds

        boundMinX = CType(CType(VbChartWin1.Chart.Grid.AxisX, AxisLinear).MinAxisValueUser, Integer)
        boundMaxX = CType(CType(VbChartWin1.Chart.Grid.AxisX, AxisLinear).MaxAxisValueUser, Integer)
        boundMinY = CType(CType(VbChartWin1.Chart.Grid.AxisY, AxisLinear).MinAxisValueUser, Integer)
        boundMaxY = CType(CType(VbChartWin1.Chart.Grid.AxisY, AxisLinear).MaxAxisValueUser, Integer)

        'set large scroll change

        HScrollBar1.LargeChange = Abs(boundMaxX - boundMinX)

        'set scroller position

        If boundMinX < HScrollBar1.Minimum Then
            HScrollBar1.Value = HScrollBar1.Minimum
        ElseIf boundMinX > HScrollBar1.Maximum Then
            HScrollBar1.Value = HScrollBar1.Maximum
        Else
            HScrollBar1.Value = boundMinX
        End If

    End Sub
    ''' <summary>
    ''' Zooms into the rectangle stored in DataRangeStart and DataRangeEnd. The X span is converted
    ''' into a new point window and start/end point indices in gstrucChart, the sequence is
    ''' replotted, and then the Y axis is set to the selected span.
    ''' </summary>
    Private Sub ZoomGraph()

        Dim rangeStartX, rangeEndX, rangeStartY, rangeEndY, newMinY As Decimal
        Dim pointsWithinZoom As Int32
        Dim plotAreaRangeEndX As Int32
        Dim plotAreaZoomRangeEndX As Int32
        Dim holdPointsWindow As Int32
        Dim auxPontoInicial As Int32

        ' Min and Max normalize the two corners, so the user can drag in any direction.
        rangeStartX = Min(Me.DataRangeStart.X, Me.DataRangeEnd.X)
        rangeEndX = Max(Me.DataRangeStart.X, Me.DataRangeEnd.X)
        rangeStartY = Min(Me.DataRangeStart.Y, Me.DataRangeEnd.Y)
        rangeEndY = Max(Me.DataRangeStart.Y, Me.DataRangeEnd.Y)
        newMinY = CDec(0)

        pointsWithinZoom = 0
        plotAreaRangeEndX = 0
        plotAreaZoomRangeEndX = 0
        holdPointsWindow = 0
        auxPontoInicial = 0

        ' The current window start and window size are kept before gstrucChart.PontosJanela is
        ' overwritten below. The start/end index math must use the window that was on screen when
        ' the selection was made.
        auxPontoInicial = gstrucChart.PlotPontoInicial
        holdPointsWindow = gstrucChart.PontosJanela
        ' The selected X width is taken as a share of the axis maximum and scaled to the window
        ' size. For example, a window of 60 points, a selection from 10 to 40 and an axis maximum
        ' of 120 give 60 * 30 / 120 = 15 points.
        pointsWithinZoom = CInt(gstrucChart.PontosJanela * (rangeEndX - rangeStartX) / CType(VbChartWin1.Chart.Grid.AxisX, AxisLinear).GetActiveMaxValue())


        ' A selection with zero width or zero height, such as a plain click, changes nothing.
        If ((rangeStartX <> rangeEndX) And (rangeStartY <> rangeEndY)) Then
            ' The window never shrinks below 2 points, so a very narrow drag still leaves a
            ' plottable segment.
            If pointsWithinZoom > 2 Then
                fintQtdPontos = pointsWithinZoom
                gstrucChart.PontosJanela = pointsWithinZoom
            Else
                gstrucChart.PontosJanela = 2
                fintQtdPontos = 2
                pointsWithinZoom = 2
            End If


            ' The selection edges are converted to point offsets using the old window size.
            ' Continuing the example, 60 * 10 / 120 = 5 and 60 * 40 / 120 = 20.
            plotAreaRangeEndX = CInt(holdPointsWindow * rangeStartX / CType(VbChartWin1.Chart.Grid.AxisX, AxisLinear).GetActiveMaxValue())
            plotAreaZoomRangeEndX = CInt(holdPointsWindow * rangeEndX / CType(VbChartWin1.Chart.Grid.AxisX, AxisLinear).GetActiveMaxValue())

            ' The offsets are relative to the old start point. With an old start of 100, the new
            ' range runs from 105 to 120, and the sequence size becomes 120 - 105 + 1 = 16.
            gstrucChart.PlotPontoInicial = plotAreaRangeEndX + auxPontoInicial
            gstrucChart.PlotPontoFinal = plotAreaZoomRangeEndX + auxPontoInicial
            gstructDadosTrend.sintSizeSequencia = gstrucChart.PlotPontoFinal - gstrucChart.PlotPontoInicial + 1
            ' TipoEscala 1 is set here after a zoom, while the initializer resets it to 0.
            gstrucChart.TipoEscala = 1
            Sub_PlotSequencia()


            ' The user Y bounds are applied after the replot, so the zoomed vertical range is what
            ' remains on screen.
            CType(VbChartWin1.Chart.Grid.AxisY, AxisLinear).MinAxisValueUser = Convert.ToDouble(rangeStartY)
            CType(VbChartWin1.Chart.Grid.AxisY, AxisLinear).MaxAxisValueUser = Convert.ToDouble(rangeEndY)

            ' The applied Y bounds are copied back into gstrucChart so the stored scale matches
            ' the axis.
            gstrucChart.EsUsVMaxY = CType(CType(VbChartWin1.Chart.Grid.AxisY, AxisLinear).MaxAxisValueUser, Decimal)
            gstrucChart.EsUsVMinY = CType(CType(VbChartWin1.Chart.Grid.AxisY, AxisLinear).MinAxisValueUser, Decimal)

            VbChartWin1.Chart.RecalcLayout()
            Me.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' Clamps a candidate range in place to the combined series bounds found by
    ''' FindMinMaxSeriesValues. For example, with series X bounds 0..80, a requested minX of -5
    ''' becomes 0 and a requested maxX of 95 becomes 80.
    ''' </summary>
    Private Sub CheckDataValue(ByRef minX As Decimal, ByRef minY As Decimal, ByRef maxX As Decimal, ByRef maxY As Decimal)

        If Convert.ToDouble(minX) < seriesMinX Then minX = CType(seriesMinX, Decimal)
        If Convert.ToDouble(minY) < seriesMinY Then minY = CType(seriesMinY, Decimal)
        If Convert.ToDouble(maxX) > seriesMaxX Then maxX = CType(seriesMaxX, Decimal)
        If Convert.ToDouble(maxY) > seriesMaxY Then maxY = CType(seriesMaxY, Decimal)

    End Sub

    ''' <summary>
    ''' Draws or erases a dashed XOR frame between two chart-relative points.
    ''' ControlPaint.DrawReversibleFrame inverts the screen pixels, so calling it twice with the
    ''' same points restores the original image.
    ''' </summary>
    Private Sub DrawReversibleRectangle(ByVal p1 As Point, ByVal p2 As Point)

        'convert control coordinates to screen coordinates

        p1 = VbChartWin1.PointToScreen(p1)
        p2 = VbChartWin1.PointToScreen(p2)

        'build rectangle

        Dim rect As Rectangle

        ' The rectangle is normalized so width and height are never negative. For example, p1
        ' (50,80) and p2 (20,30) give X 20, width 30, Y 30, height 50.
        If p1.X < p2.X Then
            rect.X = p1.X
            rect.Width = p2.X - p1.X
        Else
            rect.X = p2.X
            rect.Width = p1.X - p2.X
        End If

        If p1.Y < p2.Y Then
            rect.Y = p1.Y
            rect.Height = p2.Y - p1.Y
        Else
            rect.Y = p2.Y
            rect.Height = p1.Y - p2.Y
        End If

        ControlPaint.DrawReversibleFrame(rect, System.Drawing.Color.Black, FrameStyle.Dashed)

    End Sub
    ''' <summary>
    ''' Handles a marker hover raised by the chart. The tooltip is built only when the hovered
    ''' series drawing belongs to this chart, matched by reference.
    ''' </summary>
    Private Sub Chart_MouseHoverMarkerEvent(ByVal sender As Object, ByVal e As MarkerMouseEventArgs)
        Dim theChart As Chart
        theChart = VbChartWin1.Chart

        'The series drawing of the hovered data marker is 
        'compared to the series drawings within the chart

        'If the mouse is over a marker, this code will display a tooltip

        Dim theSeriesDrawing As SeriesDrawing = Nothing

        Dim i As Int32
        For i = 0 To theChart.SeriesDrawingList.Count - 1
            If theChart.GetSeriesDrawing(i) Is e.SeriesDrawing Then
                theSeriesDrawing = e.SeriesDrawing
                Exit For
            End If
        Next i
        If theSeriesDrawing IsNot Nothing Then

            ' While Timer1 runs, further hovers are ignored. Each tooltip therefore stays for the
            ' 2000 ms interval until timer1_Tick removes it and stops the timer.
            If Timer1.Enabled = False Then
                Timer1.Interval = 2000

                SetChartToolTip(e)

                Timer1.Start()

            End If
        End If
        System.Windows.Forms.Application.UseWaitCursor = False

    End Sub

    ''' <summary>
    ''' Builds or updates the single hover annotation for the marker under the mouse, using text
    ''' from toolTips. toolTips holds one StringCollection per series index with one entry per data
    ''' point.
    ''' </summary>
    Private Sub SetChartToolTip(ByVal e As MarkerMouseEventArgs)

        'Responds to mouse hovering event

        Dim theChart As Chart
        theChart = VbChartWin1.Chart

        'The loop below compares the series names to determine which specific 
        'series the marker belongs to.

        Dim theSeriesDrawing As SeriesDrawing = Nothing
        Dim theSeriesDrawingIndex As Int32 = -1

        Dim i As Int32
        For i = 0 To theChart.SeriesDrawingList.Count - 1
            If theChart.GetSeriesDrawing(i).SeriesName Is e.SeriesDrawing.SeriesName Then
                theSeriesDrawing = theChart.GetSeriesDrawing(i)
                theSeriesDrawingIndex = i
                Exit For
            End If
        Next i

        If theSeriesDrawing IsNot Nothing Then

            'If the mouse is over a marker, this code will define a tooltip

            'Each chart object has a public name or ID field that can be set to 
            'make updating somewhat easier. In this code, the annotation we 
            'add to the chart to highlight the hovered point is given "HoverAnnotation" as the name.

            curHoverDataPoint = e.DataPoint
            curHoverSeries = theSeriesDrawingIndex

            'A new tooltip is only created when the hovered marker differs 
            'from the one shown last.

            If (curHoverDataPoint = prevHoverDataPoint And curHoverSeries <> prevHoverSeries) _
            Or (curHoverSeries = prevHoverSeries And curHoverDataPoint <> prevHoverDataPoint) _
            Or (curHoverDataPoint <> prevHoverDataPoint And curHoverSeries <> prevHoverSeries) Then

                ' No tooltip is shown unless the series' collection has an entry at this data
                ' point index. A series with no texts, or a point past the end of its collection,
                ' is skipped.
                If toolTips(curHoverSeries).Count <> 0 And toolTips(curHoverSeries).Count > e.DataPoint Then
                    Dim tip As String = toolTips(curHoverSeries).Item(e.DataPoint)

                    ' A single Annotation object is reused for every hover, and only its text,
                    ' size and location are updated.
                    If hoverAnnotation Is Nothing Then
                        hoverAnnotation = New Annotation
                    End If
                    hoverAnnotation.Text = tip

                    hoverAnnotation.TextFormat.Font = New Font("Arial", 10, FontStyle.Regular)
                    hoverAnnotation.TextFormat.TextRenderingMode = Drawing.Text.TextRenderingHint.SystemDefault

                    ' The string is measured in the annotation font so the box is sized to the
                    ' text. The temporary Graphics is disposed right after measuring.
                    Dim g As Graphics = Me.CreateGraphics()
                    Dim sizef As SizeF = g.MeasureString(tip, hoverAnnotation.TextFormat.Font)
                    g.Dispose()

                    hoverAnnotation.Size = New Size(CInt(sizef.Width), CInt(sizef.Height))

                    ' The box is anchored at the marker's chart coordinates, so it appears next to
                    ' the hovered point.
                    hoverAnnotation.Location = New Point(e.ChartPoint.X, e.ChartPoint.Y)

                    hoverAnnotation.Background.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.SimpleColor
                    hoverAnnotation.Background.Color = Color.LightGoldenrodYellow
                    hoverAnnotation.Border.BorderType = GraphicsServer.GSNet.Charting.BorderType.SimpleColor
                    hoverAnnotation.Border.SimpleColor = Color.Black
                    hoverAnnotation.Border.SimpleWidth = 1

                    hoverAnnotation.Name = "HoverAnnotation"

                    Dim annFound As Boolean = False
                    Dim ann As Annotation

                    ' The annotation is added only if none named HoverAnnotation is present, which
                    ' keeps the list from holding it twice. Option Compare Text makes this name
                    ' check case-insensitive.
                    For Each ann In theChart.AnnotationList
                        If ann.Name = "HoverAnnotation" Then
                            annFound = True
                            Exit For
                        End If
                    Next

                    If annFound = False Then
                        theChart.AnnotationList.Add(hoverAnnotation)
                    End If

                    ' RecalcLayout is required for the new or changed annotation to appear.
                    theChart.RecalcLayout()


                End If

            End If
        End If


    End Sub

    Private Sub PopulateToolTip()

    End Sub

    ''' <summary>
    ''' Ends the tooltip period. Stopping the timer first lets the next hover start a new one, and
    ''' the annotation is then removed by index.
    ''' </summary>
    Private Sub timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        Timer1.Stop()
        Dim theChart As Chart
        theChart = VbChartWin1.Chart


        'The hover annotation is removed so that there are never two 
        'annotations of the same name in the AnnotationList.

        Dim annFound As Boolean = False
        Dim annIndex As Int32 = -1
        Dim i As Int32
        For i = 0 To theChart.AnnotationList.Count - 1
            Dim ann As Annotation = CType(theChart.AnnotationList(i), Annotation)
            If ann.Name = "HoverAnnotation" Then
                annFound = True
                annIndex = i
                Exit For
            End If
        Next i

        If annFound = True Then
            theChart.AnnotationList.RemoveAnnotation(annIndex)
        End If

        ' The marker just shown becomes the previous one, which the change test in SetChartToolTip
        ' compares against. The current fields are set to -1, meaning no marker is shown.
        prevHoverSeries = curHoverSeries
        prevHoverDataPoint = curHoverDataPoint

        curHoverSeries = -1
        curHoverDataPoint = -1

        theChart.RecalcLayout()

    End Sub

    ''' <summary>
    ''' After the form closes, polling is switched off, the chart menu and toolbar entries on
    ''' frmMain are disabled, the history file path is cleared and any open frmHistorico is closed.
    ''' </summary>
    Private Sub frmVBChart_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        gblnIsCommPolling.IsCommPoll = False
        '-----Desabilita menu gráfico-----------------------------
        frmMain.sub_AjustaMenuToolBar(frmMain.mnuGrafico, Nothing, True, False, frmMain._tbToolBar_Grafico, Nothing, True, False)

        gstructDadosTrend.strPathFileHistoricoTrend = String.Empty

        If MGE_CheckIsFormOpened("frmHistorico") = True Then
            frmHistorico.Close()
        End If


    End Sub

    ''' <summary>
    ''' A close request is cancelled while the polling bit is set in gintOnLineStatus, and a
    ''' localized message is shown instead.
    ''' </summary>
    Private Sub frmVBChart_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        If (gintOnLineStatus And eOnLineStatus.Polling) = eOnLineStatus.Polling Then
            '-----'A configuração está em modo polling, comandos não permitidos-----
            MsgBox(GetStrings(275 + gintLanguage))
            e.Cancel = True
            Exit Sub
        End If

    End Sub

    Private Sub frmVBChart_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Leave


    End Sub

    ''' <summary>
    ''' The order matters: the language update labels fArrayOfCheckBox, which the initializer must
    ''' fill first.
    ''' </summary>
    Private Sub frmVBChart_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Sub_InitializefrmVBChart()

        sub_UpdateLanguage_frmVBChart()

    End Sub

    ''' <summary>
    ''' Applies localized captions to the form, the channel checkboxes and the buttons. It can run
    ''' again after a language change, provided the control arrays are already set up.
    ''' </summary>
    Public Sub sub_UpdateLanguage_frmVBChart()

        ' Updates controls language.

        Me.Text = GetStrings(120 + gintLanguage): gbSelectChannel.Text = GetStrings(121 + gintLanguage)

        Dim intNumCanais As Integer = 0
        Dim intCanal As Integer = 0
        Dim ID As Integer = 0
        Dim nomeEquipamento As String = ""

        Sub_GetIDandNomeEqui(ID, nomeEquipamento)
        '-----CANAL---- 
        Select Case ID
            ' The channel count follows the equipment ID: 10 channels for IDs 1 and 6, and 16 for
            ' IDs 2 and 5. Any other ID gives 0, so no checkbox is labeled.
            Case 1, 6
                intNumCanais = 10
            Case 2, 5
                intNumCanais = 16
        End Select
        ' Only checkboxes 1 to intNumCanais are labeled, so entry 17 (the ambient temperature
        ' checkbox) keeps its own caption.
        For intCanal = 1 To intNumCanais
            Me.fArrayOfCheckBox(intCanal).Text = GetStrings(93 + gintLanguage) & " " & intCanal
        Next

        cmdStart.Text = GetStrings(126 + gintLanguage)
        cmdEscUser.Text = "Prm"

        cmdHistorico.Text = GetStrings(128 + gintLanguage)
        cmdStop.Text = GetStrings(127 + gintLanguage)
        cmdZoomOut.Text = GetStrings(357 + gintLanguage)
        cmdClose.Text = GetStrings(9 + gintLanguage)


    End Sub

    ''' <summary>
    ''' Resets the chart and its gstrucChart defaults and maps the numbered controls into arrays by
    ''' equipment type. It then creates the per-series tooltip collections, reads channel units from
    ''' the database, captures axis defaults and subscribes to marker hover events.
    ''' </summary>
    Public Sub Sub_InitializefrmVBChart()
        Dim ID As Integer
        Dim nomeEquipamento As String
        Dim intIndex As Integer
        Dim prm_Sql As String
        Dim intQtdeCanais As Integer
        Dim intCanal As Integer
        Dim rs_Equipamento As DAO.Recordset
        Dim rs_Channels_Types As DAO.Recordset
        Dim rs_Equip_Detail As DAO.Recordset

        With VbChartWin1.Chart
            .RemoveAllSeries()
            .RecalcLayout()
        End With

        ' The defaults are a scan value of 1000, a 60-point window and TipoEscala 0. ZoomGraph
        ' later changes the window and sets TipoEscala to 1.
        gstrucChart.Varredura = 1000
        fintVarredura = 1000
        gstrucChart.PontosJanela = 60
        fintQtdPontos = 60
        fintTypeOfChart = 2
        gstrucChart.TipoEscala = 0

        cmdStop.Enabled = False
        Me.Text = GetStrings(120 + gintLanguage)

        ID = 0 : nomeEquipamento = ""
        Sub_GetIDandNomeEqui(ID, nomeEquipamento)

        '-----CANAL---- 

        Select Case ID
            ' The control arrays are 1-based with index 0 unused. For 10-channel equipment,
            ' controls 11 to 16 are hidden, so only the mapped channels appear.
            Case 1, 6
                ReDim fArrayOfCheckBox(10)
                ReDim fArrayOfTextBox(10)
                ReDim fArrayOfUnitLabel(10)

                ' 10 checkbox.
                Me.fArrayOfCheckBox(1) = chkCanal_1
                Me.fArrayOfCheckBox(2) = chkCanal_2
                Me.fArrayOfCheckBox(3) = chkCanal_3
                Me.fArrayOfCheckBox(4) = chkCanal_4
                Me.fArrayOfCheckBox(5) = chkCanal_5
                Me.fArrayOfCheckBox(6) = chkCanal_6
                Me.fArrayOfCheckBox(7) = chkCanal_7
                Me.fArrayOfCheckBox(8) = chkCanal_8
                Me.fArrayOfCheckBox(9) = chkCanal_9
                Me.fArrayOfCheckBox(10) = chkCanal_10

                Me.chkCanal_11.Visible = False
                Me.chkCanal_12.Visible = False
                Me.chkCanal_13.Visible = False
                Me.chkCanal_14.Visible = False
                Me.chkCanal_15.Visible = False
                Me.chkCanal_16.Visible = False

                ' 10 canais.
                Me.fArrayOfTextBox(1) = txtCanal_1
                Me.fArrayOfTextBox(2) = txtCanal_2
                Me.fArrayOfTextBox(3) = txtCanal_3
                Me.fArrayOfTextBox(4) = txtCanal_4
                Me.fArrayOfTextBox(5) = txtCanal_5
                Me.fArrayOfTextBox(6) = txtCanal_6
                Me.fArrayOfTextBox(7) = txtCanal_7
                Me.fArrayOfTextBox(8) = txtCanal_8
                Me.fArrayOfTextBox(9) = txtCanal_9
                Me.fArrayOfTextBox(10) = txtCanal_10
                Me.txtCanal_11.Visible = False
                Me.txtCanal_12.Visible = False
                Me.txtCanal_13.Visible = False
                Me.txtCanal_14.Visible = False
                Me.txtCanal_15.Visible = False
                Me.txtCanal_16.Visible = False

                Me.fArrayOfUnitLabel(1) = lblUnit_1
                Me.fArrayOfUnitLabel(2) = lblUnit_2
                Me.fArrayOfUnitLabel(3) = lblUnit_3
                Me.fArrayOfUnitLabel(4) = lblUnit_4
                Me.fArrayOfUnitLabel(5) = lblUnit_5
                Me.fArrayOfUnitLabel(6) = lblUnit_6
                Me.fArrayOfUnitLabel(7) = lblUnit_7
                Me.fArrayOfUnitLabel(8) = lblUnit_8
                Me.fArrayOfUnitLabel(9) = lblUnit_9
                Me.fArrayOfUnitLabel(10) = lblUnit_10
                Me.lblUnit_11.Visible = False
                Me.lblUnit_12.Visible = False
                Me.lblUnit_13.Visible = False
                Me.lblUnit_14.Visible = False
                Me.lblUnit_15.Visible = False
                Me.lblUnit_16.Visible = False

            ' For 16-channel equipment, the checkbox and textbox arrays get a 17th entry for
            ' ambient temperature. The unit label array stops at 16.
            Case 2, 5
                ReDim fArrayOfCheckBox(17)
                ReDim fArrayOfTextBox(17)
                ReDim fArrayOfUnitLabel(16)

                Me.fArrayOfCheckBox(1) = chkCanal_1
                Me.fArrayOfCheckBox(2) = chkCanal_2
                Me.fArrayOfCheckBox(3) = chkCanal_3
                Me.fArrayOfCheckBox(4) = chkCanal_4
                Me.fArrayOfCheckBox(5) = chkCanal_5
                Me.fArrayOfCheckBox(6) = chkCanal_6
                Me.fArrayOfCheckBox(7) = chkCanal_7
                Me.fArrayOfCheckBox(8) = chkCanal_8
                Me.fArrayOfCheckBox(9) = chkCanal_9
                Me.fArrayOfCheckBox(10) = chkCanal_10
                Me.fArrayOfCheckBox(11) = chkCanal_11
                Me.fArrayOfCheckBox(12) = chkCanal_12
                Me.fArrayOfCheckBox(13) = chkCanal_13
                Me.fArrayOfCheckBox(14) = chkCanal_14
                Me.fArrayOfCheckBox(15) = chkCanal_15
                Me.fArrayOfCheckBox(16) = chkCanal_16
                Me.fArrayOfCheckBox(17) = chkTempAmb

                Me.fArrayOfTextBox(1) = txtCanal_1
                Me.fArrayOfTextBox(2) = txtCanal_2
                Me.fArrayOfTextBox(3) = txtCanal_3
                Me.fArrayOfTextBox(4) = txtCanal_4
                Me.fArrayOfTextBox(5) = txtCanal_5
                Me.fArrayOfTextBox(6) = txtCanal_6
                Me.fArrayOfTextBox(7) = txtCanal_7
                Me.fArrayOfTextBox(8) = txtCanal_8
                Me.fArrayOfTextBox(9) = txtCanal_9
                Me.fArrayOfTextBox(10) = txtCanal_10
                Me.fArrayOfTextBox(11) = txtCanal_11
                Me.fArrayOfTextBox(12) = txtCanal_12
                Me.fArrayOfTextBox(13) = txtCanal_13
                Me.fArrayOfTextBox(14) = txtCanal_14
                Me.fArrayOfTextBox(15) = txtCanal_15
                Me.fArrayOfTextBox(16) = txtCanal_16
                Me.fArrayOfTextBox(17) = txtTempAmb

                Me.fArrayOfUnitLabel(1) = lblUnit_1
                Me.fArrayOfUnitLabel(2) = lblUnit_2
                Me.fArrayOfUnitLabel(3) = lblUnit_3
                Me.fArrayOfUnitLabel(4) = lblUnit_4
                Me.fArrayOfUnitLabel(5) = lblUnit_5
                Me.fArrayOfUnitLabel(6) = lblUnit_6
                Me.fArrayOfUnitLabel(7) = lblUnit_7
                Me.fArrayOfUnitLabel(8) = lblUnit_8
                Me.fArrayOfUnitLabel(9) = lblUnit_9
                Me.fArrayOfUnitLabel(10) = lblUnit_10
                Me.fArrayOfUnitLabel(11) = lblUnit_11
                Me.fArrayOfUnitLabel(12) = lblUnit_12
                Me.fArrayOfUnitLabel(13) = lblUnit_13
                Me.fArrayOfUnitLabel(14) = lblUnit_14
                Me.fArrayOfUnitLabel(15) = lblUnit_15
                Me.fArrayOfUnitLabel(16) = lblUnit_16


        End Select

        prm_Sql = ""

        '-----Read 'ChannelType' from equipment and info into arrays------------------------------------
        intQtdeCanais = 0 : intIndex = 0

        '-----Initialize the structures----------------------------------------------------
        ReDim toolTips(16)
        intIndex = 0

        Do
            toolTips(intIndex) = New Specialized.StringCollection
            intIndex = intIndex + 1
        Loop While intIndex <= 16

        '-----GET ID FROM EQUIPMENT------------------------
        prm_Sql = "SELECT * FROM Equipamento ; "
        ' The first Equipamento row in gdbTrab supplies the ID, replacing the one from
        ' Sub_GetIDandNomeEqui, and sets gstrEquip. If the table is empty, the earlier ID is kept.
        rs_Equipamento = gdbTrab.OpenRecordset(prm_Sql, DAO.RecordsetTypeEnum.dbOpenDynaset)
        If rs_Equipamento.EOF = False Then
            ID = rs_Equipamento.Fields("EqId").Value
            gstrEquip = rs_Equipamento.Fields("Nome").Value
        End If
        rs_Equipamento.Close()
        '----------------------------------------------------
        prm_Sql = "SELECT * FROM Equipamento WHERE Id = " & ID & ";"
        ' The number of analog inputs for that ID is read from the constants database. If no row
        ' matches, the count stays 0 and no unit labels are set.
        rs_Channels_Types = gdbConst.OpenRecordset(prm_Sql, DAO.RecordsetTypeEnum.dbOpenDynaset)
        If rs_Channels_Types.EOF = False Then
            intQtdeCanais = rs_Channels_Types.Fields("QtdeAnaEntradas").Value 'coleta qtd total de canais
        End If
        rs_Channels_Types.Close()
        ' Each channel's unit is looked up by equipment ID and the sensor type FunStrGetTypeSensor
        ' returns. The loop expects the channel count to stay within the unit label array sized
        ' above.
        For intCanal = 1 To intQtdeCanais Step 1
            prm_Sql = "SELECT * FROM [Equip_Detail] WHERE [Index] = " & ID & " AND TipoSensor = " & FunStrGetTypeSensor(intCanal) & " ; "
            rs_Equip_Detail = gdbConst.OpenRecordset(prm_Sql, DAO.RecordsetTypeEnum.dbOpenDynaset)
            If rs_Equip_Detail.EOF = False Then
                ' When several rows match, each overwrites the label, so the last row's unit is
                ' the one shown. A null unit gives an empty label.
                Do While rs_Equip_Detail.EOF = False
                    If IsDBNull(rs_Equip_Detail.Fields("Unidade").Value) = False Then
                        Me.fArrayOfUnitLabel(intCanal).Text = rs_Equip_Detail.Fields("Unidade").Value
                    Else
                        Me.fArrayOfUnitLabel(intCanal).Text = ""
                    End If
                    rs_Equip_Detail.MoveNext()
                Loop
            End If
            rs_Equip_Detail.Close()
        Next
        '----------------------------------------------------

        gstrucChart.TipoChart = "Line2D"

        ' Start is enabled only when the OnLine bit is set in gintOnLineStatus.
        If (gintOnLineStatus And eOnLineStatus.OnLine) = 0 Then
            cmdStart.Enabled = False
        Else
            cmdStart.Enabled = True
        End If

        ' The axis defaults (Y range, major tick count, grid lines and background color) are
        ' copied into gstrucChart, so later scale settings start from what the chart currently
        ' shows.
        gstrucChart.EsUsVMaxY = CType(CType(VbChartWin1.Chart.Grid.AxisY, AxisLinear).GetActiveMaxValue(), Decimal)
        gstrucChart.EsUsVMinY = CType(CType(VbChartWin1.Chart.Grid.AxisY, AxisLinear).GetActiveMinValue(), Decimal)
        gstrucChart.EsUsDivY = CType(CType(VbChartWin1.Chart.Grid.AxisY, AxisLinear).MajorTickCount, Decimal)
        gstrucChart.VerGridX = CType(VbChartWin1.Chart.Grid.AxisX, AxisBase).GridLinesOn
        gstrucChart.VerGridY = CType(VbChartWin1.Chart.Grid.AxisY, AxisBase).GridLinesOn
        gstrucChart.CorFundo = VbChartWin1.Chart.Grid.AxisBackground.Color

        ' The ambient temperature group is shown only for ID 2 or 26.
        If (ID = 2 Or ID = 26) Then
            Me.gbTemAmb.Visible = True
        Else
            Me.gbTemAmb.Visible = False
        End If

        fintIndexTotal = 0
        fblnIsParar = False


        ' Hover events are enabled on the chart and routed to Chart_MouseHoverMarkerEvent, which
        ' starts the tooltip path.
        VbChartWin1.MouseHoverReFire = True
        VbChartWin1.Chart.ChartEventsToEnable.EnableMarkerMouseHoverEvent = True
        AddHandler VbChartWin1.MouseHoverMarkerEvent, AddressOf Chart_MouseHoverMarkerEvent
        VbChartWin1.Chart.RecalcLayout()

    End Sub


End Class
