' Plots PV and set point of one device as a trend inside the main MDI window and appends each live
' reading to a history database named in gstructDadosTrend. cmdStart_Click sizes the string window
' sArray and picks a new Sequencia. Each FunblnUpdateChartWMP511 call that meets no runtime error
' then shifts sArray, takes new values from the equipment's _Modbus table, redraws both series and
' writes a row. Scrolling, Sub_PlotSequencia and cmdStop_Click read rows of that sequence back by
' Index. The shared gstrucChart carries window size, scan time, chart type and the user Y range
' between zoom and redraws, and bit 4 of gintOnLineStatus marks a running trend and blocks
' closing.
Option Compare Text
Option Explicit On

Imports GraphicsServer.GSNet
Imports GraphicsServer.GSNet.Charting
Imports Microsoft.VisualBasic.Compatibility

Public Class frmVBChartWMP511

    'Variables to handle stupid not mouse event dragrelease
    Private MouseStartPos As New Point(0, 0)
    ''' <summary>
    ''' Corner of the rectangle currently on screen. -1 in X means nothing is drawn yet, which tells
    ''' the move and click handlers whether there is an old frame to erase.
    ''' </summary>
    Private CurrMousePos As New Point(0, 0)
    ''' <summary>
    ''' True only between a button-down on the grid and the next button-up; ZoomGraph runs on
    ''' release only while it is set.
    ''' </summary>
    Private ZoomStartClick As Boolean = False

    'Variables track the location in the chart that the mouse has been clicked    
    Private DataRangeStart As New PointF(0, 0)
    ''' <summary>
    ''' Data-space position under the cursor, refreshed on every move over a Line2D grid. On release
    ''' it is copied into DataRangeEnd, so the zoom end is the last move position rather than the
    ''' release point.
    ''' </summary>
    Private CurrDataPos As New PointF(0, 0)
    Private DataRangeEnd As New PointF(0, 0)

    'Variables to hold initial max and min data range
    Private seriesMinX As Double
    ''' <summary>
    ''' Filled once by FindMinMaxSeriesValues in the constructor; SetUpScroller and CheckDataValue
    ''' read them as the outer limits of the data.
    ''' </summary>
    Private seriesMinY As Double
    Private seriesMaxX As Double
    Private seriesMaxY As Double

    ''' <summary>
    ''' Slot 0 is left empty. Slot 1 holds the PV controls and slot 2 the set point controls,
    ''' matching the channel codes in sVecCanalSelected and the slots of fVecValorLeitura, so every
    ''' loop over these arrays starts at 1.
    ''' </summary>
    Public fArrayOfCheckBoxWMP511() As CheckBox
    Public fArrayOfTextBoxWMP511() As TextBox

    ''' <summary>
    ''' Scan time in milliseconds, copied from gstrucChart.Varredura and stored in the Varredura
    ''' column of each history row.
    ''' </summary>
    Private fintVarredura As Integer = 0
    ''' <summary>
    ''' Window size in points. sArray has rows 0 to fintQtdPontos, so row fintQtdPontos is the
    ''' newest reading and the window holds fintQtdPontos + 1 rows.
    ''' </summary>
    Private fintQtdPontos As Integer = 0
    ''' <summary>
    ''' Written unchanged into the Tipo_Grafico column of every history row.
    ''' </summary>
    Private fintTypeOfChart As Integer = 0

    ''' <summary>
    ''' Column 0 holds the timestamp label string and columns 1 to fintNumOfChan hold channel values
    ''' as strings; the series are built straight from these strings.
    ''' </summary>
    Private sArray(,) As String 'Armazena lista de sequencia do grafico    
    Public fintStart As Short
    Private fintNumOfChan As Integer ' Qtd de canais checados
    ''' <summary>
    ''' Values from the previous Funbln_RefreshQtdChannelEnabled call. They are compared with the
    ''' current ones to decide whether sArray must be resized, reloaded or kept.
    ''' </summary>
    Private fintNumOfChanBefore As Integer
    Private fintVarreduraBefore As Integer
    Private fintQtdPontosBefore As Integer
    ''' <summary>
    ''' One entry per sArray column: 1 means PV, 2 means set point, and 0 means column 0 or not yet
    ''' assigned. funblnChecaSPOuPV searches it so that each channel takes only one column.
    ''' </summary>
    Private sVecCanalSelected() As Integer 'Canal selecionado em cada coluna do grafico  
    ''' <summary>
    ''' Slots 1 (PV) and 2 (set point) are filled by FunBln_GetDataFromModbusTable_WMP511 or
    ''' FunBool_GetDataWMP511. The array exists only after Funbln_GetQtdChannelEnabled has run its
    ''' ReDim.
    ''' </summary>
    Private fVecValorLeitura() As Mod_General.strPrmLeitura

    ''' <summary>
    ''' Sequencia value written into every new history row. Sub_GetSequenciaIndex sets it to the
    ''' last stored Sequencia plus 1, so each start begins a new run.
    ''' </summary>
    Private fintSequencia As Integer = 0
    ''' <summary>
    ''' Index of the next row within the current sequence. It starts at 0, rises by one per written
    ''' row, and also sets the scroll bar maximum.
    ''' </summary>
    Private fintIndex As Integer = 0
    ''' <summary>
    ''' Running counter across sequences, seeded from the IndexTotal of the last stored row. It is
    ''' increased before each write, so the first new row gets that value plus 1.
    ''' </summary>
    Private fintIndexTotal As Integer = 0
    Private fintNumberOfSequency As Integer = 0
    Private fblnFlagHistorico As Boolean = False
    Private fblnIsParar As Boolean = False

    ''' <summary>
    ''' The chart must already hold at least two series drawings here, because
    ''' FindMinMaxSeriesValues reads drawings 0 and 1. FormatChart then turns on the click and move
    ''' events that the zoom handlers depend on.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        Me.MdiParent = frmMain
        frmMain.Show()
        ZoomStartClick = False
        Call FindMinMaxSeriesValues()
        Call FormatChart()
    End Sub

    ''' <summary>
    ''' Reads the range of indices 0 to 99 of drawings 0 and 1, using component Scalar0 for the X
    ''' bounds and Scalar1 for the Y bounds, and keeps the wider bound of the two series in each
    ''' direction.
    ''' </summary>
    Private Sub FindMinMaxSeriesValues()
        ' Find min & max for both series data point values.
        Dim xMinPV, xMaxPV, yMinPV, yMaxPV As Double
        Dim xMinSP, xMaxSP, yMinSP, yMaxSP As Double
        Dim SeriesPV As GraphicsServer.GSNet.SeriesData.Series = VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(0).GetSeries
        Dim SeriesSP As GraphicsServer.GSNet.SeriesData.Series = VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(1).GetSeries
        SeriesPV.FindMinMaxValues(SeriesData.SeriesComponent.Scalar0, 0, 99, xMinPV, xMaxPV)
        SeriesPV.FindMinMaxValues(SeriesData.SeriesComponent.Scalar1, 0, 99, yMinPV, yMaxPV)
        SeriesSP.FindMinMaxValues(SeriesData.SeriesComponent.Scalar0, 0, 99, xMinSP, xMaxSP)
        SeriesSP.FindMinMaxValues(SeriesData.SeriesComponent.Scalar1, 0, 99, yMinSP, yMaxSP)
        ' Example: PV X spans 0 to 59 and set point X spans 5 to 70, giving seriesMinX 0 and
        ' seriesMaxX 70.
        seriesMinX = Math.Min(xMinPV, xMinSP)
        seriesMaxX = Math.Max(xMaxPV, xMaxSP)
        seriesMinY = Math.Min(yMinPV, yMinSP)
        seriesMaxY = Math.Max(yMaxPV, yMaxSP)
    End Sub


    ''' <summary>
    ''' Without these two flags the chart raises no MouseClickChartEvent or MouseMoveChartEvent, and
    ''' drag zoom does nothing.
    ''' </summary>
    Private Sub FormatChart()
        VbChartWin1.Chart.ChartEventsToEnable.EnableChartMouseClickEvent = True
        VbChartWin1.Chart.ChartEventsToEnable.EnableChartMouseMoveEvent = True
    End Sub

    ''' <summary>
    ''' Sets the bar range from the stored series bounds, then lets recalcScrollBar set the page
    ''' size and position from the current X axis.
    ''' </summary>
    Private Sub SetUpScroller()
        'Initialize the scrollbar
        HScrollBar1.Minimum = CInt(seriesMinX)
        HScrollBar1.Maximum = CInt(seriesMaxX)
        ' These two lines replace the X values just set, so the bar ends up spanning seriesMinY to
        ' seriesMaxY. CInt rounds each bound to the nearest integer, with ties going to even.
        HScrollBar1.Minimum = CInt(seriesMinY)
        HScrollBar1.Maximum = CInt(seriesMaxY)
        HScrollBar1.SmallChange = 1
        HScrollBar1.SmallChange = 1

        recalcScrollBar()

    End Sub
    ''' <summary>
    ''' Page size and position come from the user X axis range; only graphMin and graphMax affect
    ''' the bar.
    ''' </summary>
    Private Sub recalcScrollBar()
        'Set LargeChange
        Dim graphMin As Integer = CInt(CType(VbChartWin1.Chart.Grid.AxisX, AxisLinear).MinAxisValueUser)
        Dim graphMax As Integer = CInt(CType(VbChartWin1.Chart.Grid.AxisX, AxisLinear).MaxAxisValueUser)
        Dim graphMinD As Integer = CInt(CType(VbChartWin1.Chart.Grid.AxisY, AxisLinear).MinAxisValueUser)
        Dim graphMaxD As Integer = CInt(CType(VbChartWin1.Chart.Grid.AxisY, AxisLinear).MaxAxisValueUser)
        ' Example: a user X range of 10 to 70 gives LargeChange 60 and Value 10, or Value equal to
        ' Minimum when Minimum is above 10. Setting Value above Maximum raises an exception, so
        ' graphMin must not exceed the bar maximum.
        HScrollBar1.LargeChange = Math.Abs(graphMax - graphMin)

        'Set Value
        If (graphMin < HScrollBar1.Minimum) Then
            HScrollBar1.Value = HScrollBar1.Minimum
        Else
            HScrollBar1.Value = graphMin
        End If
    End Sub

    ''' <summary>
    ''' Turns the dragged data rectangle into a new point count, history start and end positions,
    ''' and a user Y range, all stored in gstrucChart. Only the Y axis and the layout change here;
    ''' the X window takes effect on the next redraw that reads PontosJanela.
    ''' </summary>
    Private Sub ZoomGraph()
        ' Min and Max are taken so that the drag direction does not matter.
        Dim MinX As Decimal = CType(Math.Min(DataRangeStart.X, DataRangeEnd.X), Decimal)
        Dim MaxX As Decimal = CType(Math.Max(DataRangeStart.X, DataRangeEnd.X), Decimal)
        Dim MinY As Decimal = CType(Math.Min(DataRangeStart.Y, DataRangeEnd.Y), Decimal)
        Dim MaxY As Decimal = CType(Math.Max(DataRangeStart.Y, DataRangeEnd.Y), Decimal)
        Dim QtdPontosNovo As Integer = 0, X As Integer = 0, Y As Integer = 0, intIndex As Integer = 0, intSequencia As Integer = 0

        ' The old start and old window size are kept before PontosJanela is replaced, because the
        ' history offsets below are scaled from the old window.
        intIndex = gstrucChart.PlotPontoInicial
        intSequencia = gstrucChart.PontosJanela

        'Verifica se esta sendo clicado na area valida de desenho
        QtdPontosNovo = CType(((gstrucChart.PontosJanela * (MaxX - MinX)) / CType(VbChartWin1.Chart.Grid.AxisX, AxisLinear).GetActiveMaxValue), Integer)
        ' A window below three points is raised to 2. A click without horizontal movement gives 0,
        ' so it also sets 2.
        If (QtdPontosNovo > 2) Then
            gstrucChart.PontosJanela = QtdPontosNovo
        Else
            gstrucChart.PontosJanela = 2
            QtdPontosNovo = 2
        End If

        ' Runs only when cmdHistorico shows the string GetStrings(149 + gintLanguage), compared
        ' without regard to case.
        If ((StrComp(cmdHistorico.Text, GetStrings(149 + gintLanguage), CompareMethod.Text) = 0)) Then
            ' Example: old window 60, old start 100 and a drag from X 15 to 45 on an axis maximum
            ' of 60 give X 15 and Y 45. The plot then runs from point 115 to 145 and
            ' sintSizeSequencia becomes 30.
            X = CType(((intSequencia * MinX) / CType(VbChartWin1.Chart.Grid.AxisX, AxisLinear).GetActiveMaxValue), Integer)
            Y = CType(((intSequencia * MaxX) / CType(VbChartWin1.Chart.Grid.AxisX, AxisLinear).GetActiveMaxValue), Integer)
            gstrucChart.PlotPontoInicial = X + intIndex
            gstrucChart.PlotPontoFinal = Y + intIndex
            gstructDadosTrend.sintSizeSequencia = gstrucChart.PlotPontoFinal - gstrucChart.PlotPontoInicial
        End If

        ' A drag with no width or no height leaves the Y axis as it was.
        If (MinX <> MaxX And MinY <> MaxY) Then
            CType(VbChartWin1.Chart.Grid.AxisY, AxisLinear).MinAxisValueUser = CType(MinY, Double)
            CType(VbChartWin1.Chart.Grid.AxisY, AxisLinear).MaxAxisValueUser = CType(MaxY, Double)


            gstrucChart.EsUsVMaxY = CType(CType(VbChartWin1.Chart.Grid.AxisY, AxisLinear).MaxAxisValueUser, Decimal)
            gstrucChart.EsUsVMinY = CType(CType(VbChartWin1.Chart.Grid.AxisY, AxisLinear).MinAxisValueUser, Decimal)
            ' TipoEscala 1 makes FunblnUpdateChartWMP511 and Sub_UpdateScrollBarGrafico redraw
            ' with the stored EsUsVMinY and EsUsVMaxY on a linear Y axis instead of log scale;
            ' cmdZoomOut sets it back to 0.
            gstrucChart.TipoEscala = 1

            VbChartWin1.Chart.RecalcLayout()

        End If
    End Sub

    ''' <summary>
    ''' Clamps the four bounds in place to the series limits. Example: minX -5 with seriesMinX 0
    ''' becomes 0, while maxX 50 with seriesMaxX 70 stays 50. A bound inside the limits is left
    ''' alone.
    ''' </summary>
    Private Sub CheckDataValue(ByRef minX As Decimal, ByRef minY As Decimal, ByRef maxX As Decimal, ByRef maxY As Decimal)
        If (CType(minX, Double) < seriesMinX) Then
            minX = CType(seriesMinX, Decimal)
        End If
        If (CType(minY, Double) < seriesMinY) Then
            minY = CType(seriesMinY, Decimal)
        End If
        If (CType(maxX, Double) > seriesMaxX) Then
            maxX = CType(seriesMaxX, Decimal)
        End If
        If (CType(maxY, Double) > seriesMaxY) Then
            maxY = CType(seriesMaxY, Decimal)
        End If
    End Sub

    ''' <summary>
    ''' Takes two corners in any order and draws an inverted dashed frame between them.
    ''' </summary>
    Private Sub DrawReversibleRectangle(ByVal p1 As Point, ByVal p2 As Point)
        ' DrawReversibleFrame works in screen coordinates, so both chart-relative points are
        ' converted through the chart control first.
        p1 = (CType(VbChartWin1, Control)).PointToScreen(p1)
        p2 = (CType(VbChartWin1, Control)).PointToScreen(p2)
        Dim rc As New Rectangle()
        ' Example: p1 (200, 50) and p2 (120, 90) give X 120, Width 80, Y 50 and Height 40.
        If p1.X < p2.X Then
            rc.X = p1.X
            rc.Width = p2.X - p1.X
        Else
            rc.X = p2.X
            rc.Width = p1.X - p2.X
        End If

        If p1.Y < p2.Y Then
            rc.Y = p1.Y
            rc.Height = p2.Y - p1.Y
        Else
            rc.Y = p2.Y
            rc.Height = p1.Y - p2.Y
        End If
        ' The frame inverts the screen pixels, so drawing the same rectangle a second time erases
        ' it. The mouse handlers rely on this by redrawing the previous rectangle before drawing a
        ' new one.
        ControlPaint.DrawReversibleFrame(rc, Color.Black, FrameStyle.Dashed)
    End Sub

    '===========================================================================================
    ' Handles the MouseHoverMarkerEvent event
    '
    Private hoverAnnotation As Annotation = Nothing
    ''' <summary>
    ''' prev holds the series and point whose tooltip was last removed by the timer, and cur holds
    ''' the one shown now; -1 means none. SetChartToolTip compares them so it does not show the same
    ''' marker again.
    ''' </summary>
    Private prevHoverSeries As Integer = -1
    Private prevHoverDataPoint As Integer = -1
    Private curHoverSeries As Integer = -1
    Private curHoverDataPoint As Integer = -1
    ''' <summary>
    ''' Two lists, index 0 for PV and index 1 for set point, with one text per plotted point in plot
    ''' order. They are rebuilt by FunblnUpdateChartWMP511, Sub_PlotSequencia and
    ''' Sub_UpdateScrollBarGrafico and read by SetChartToolTip.
    ''' </summary>
    Private toolTips() As Specialized.StringCollection


    ''' <summary>
    ''' Wired by AddHandler in Sub_InitializefrmVBChartWMP511. It acts only when the hovered drawing
    ''' is one of this chart's drawings, matched by reference.
    ''' </summary>
    Private Sub Chart_MouseHoverMarkerEvent(ByVal sender As Object, ByVal e As MarkerMouseEventArgs)
        Dim chartObj As Chart = VbChartWin1.Chart
        Dim foundSeries As SeriesDrawing = Nothing
        Dim chartSeriesCount As Integer
        Dim i As Integer
        chartSeriesCount = chartObj.SeriesDrawingList.Count - 1
        For i = 0 To chartSeriesCount Step 1
            If chartObj.GetSeriesDrawing(i) Is e.SeriesDrawing Then
                foundSeries = e.SeriesDrawing
                Exit For
            End If
        Next i
        If Not foundSeries Is Nothing Then
            ' While Timer1 runs, further hover events are ignored, so one annotation stays up for
            ' its full two seconds until timer1_Tick removes it.
            If Not Timer1.Enabled Then
                Timer1.Interval = 2000
                SetChartToolTip(e)
                Timer1.Start()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Looks up the drawing index by series name, and that index selects the toolTips list. This
    ''' works because PV is added as drawing 0 and set point as drawing 1, matching toolTips(0) and
    ''' toolTips(1).
    ''' </summary>
    Private Sub SetChartToolTip(ByVal e As MarkerMouseEventArgs)
        Dim chartObj As Chart = VbChartWin1.Chart
        Dim foundSeries As SeriesDrawing = Nothing
        Dim foundSeriesIndex As Integer = -1
        Dim chartSeriesCount As Integer
        Dim i As Integer
        chartSeriesCount = chartObj.SeriesDrawingList.Count - 1
        For i = 0 To chartSeriesCount Step 1
            ' Is compares the two name strings as object references, not by content.
            If chartObj.GetSeriesDrawing(i).SeriesName Is e.SeriesDrawing.SeriesName Then
                foundSeries = chartObj.GetSeriesDrawing(i)
                foundSeriesIndex = i
                Exit For
            End If
        Next i
        If Not foundSeries Is Nothing Then

            curHoverDataPoint = e.DataPoint
            curHoverSeries = foundSeriesIndex


            ' The three clauses together are true whenever the series, the point or both differ
            ' from the previous pair. Example: previous (0, 5) and current (0, 5) show nothing,
            ' while current (1, 5) or (0, 6) shows the tooltip.
            If ((curHoverDataPoint = prevHoverDataPoint) And (Not curHoverSeries = prevHoverSeries)) _
                Or ((curHoverSeries = prevHoverSeries) And (Not curHoverDataPoint = prevHoverDataPoint)) _
                Or ((Not curHoverDataPoint = prevHoverDataPoint) And (Not curHoverSeries = prevHoverSeries)) Then

                ' Count is And-ed bitwise with the comparison result (True is -1), so the test
                ' passes only when the list is not empty and has an entry at e.DataPoint. toolTips
                ' must already have been built by one of the plotting routines.
                If (toolTips(curHoverSeries).Count And toolTips(curHoverSeries).Count > e.DataPoint) Then
                    Dim markerText As String = toolTips(curHoverSeries)(e.DataPoint)

                    ' One annotation object is created on first use and reused after that, keeping
                    ' its font.
                    If hoverAnnotation Is Nothing Then
                        hoverAnnotation = New Annotation()
                        hoverAnnotation.TextFormat.Font = New Font("Arial", 10, FontStyle.Regular)
                    End If
                    hoverAnnotation.Text = markerText
                    hoverAnnotation.TextFormat.TextRenderingMode = Drawing.Text.TextRenderingHint.SystemDefault
                    Dim textSize As SizeF
                    ' The text is measured with the form's Graphics so that the box fits the text.
                    Using g As Graphics = Me.CreateGraphics()
                        textSize = g.MeasureString(markerText, hoverAnnotation.TextFormat.Font)
                    End Using
                    hoverAnnotation.Size = New Size(CInt(textSize.Width), CInt(textSize.Height))
                    hoverAnnotation.Location = New Point(e.ChartPoint.X, e.ChartPoint.Y)
                    hoverAnnotation.Background.BackgroundType = BackgroundType.Solid
                    hoverAnnotation.Background.Color = Color.LightGoldenrodYellow
                    hoverAnnotation.Border.BorderType = BorderType.Simple
                    hoverAnnotation.Border.SimpleColor = Color.Black
                    hoverAnnotation.Border.SimpleWidth = 1
                    hoverAnnotation.Name = "HoverAnnotation"

                    ' Adds the annotation only if no entry named HoverAnnotation is in the list,
                    ' so repeated hovers do not stack copies. The name comparison ignores case
                    ' under Option Compare Text.
                    Dim alreadyInList As Boolean = False
                    Dim annot As Annotation
                    For Each annot In chartObj.AnnotationList
                        If (annot.Name = "HoverAnnotation") Then
                            alreadyInList = True
                            Exit For
                        End If
                    Next annot
                    If (Not alreadyInList) Then
                        chartObj.AnnotationList.Add(hoverAnnotation)
                    End If
                    chartObj.RecalcLayout()

                End If
            End If
        End If
    End Sub

    'Closing the timer stod for the hover event removes the annotation.
    Private Sub timer1_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Timer1.Tick
        ' Stopped first so that the tick acts once per hover.
        Timer1.Stop()

        Dim chartObj As Chart = VbChartWin1.Chart

        Dim annotationFound As Boolean = False
        Dim annotationIndex As Integer = -1
        Dim chartAnnotationCount As Integer
        Dim i As Integer
        chartAnnotationCount = chartObj.AnnotationList.Count - 1
        ' Removes only the first annotation named HoverAnnotation; other annotations remain.
        For i = 0 To chartAnnotationCount Step 1
            If CType(chartObj.AnnotationList(i), Annotation).Name = "HoverAnnotation" Then
                annotationFound = True
                annotationIndex = i
                Exit For
            End If
        Next i
        If annotationFound Then
            chartObj.AnnotationList.RemoveAnnotation(annotationIndex)
        End If

        ' Remembering the pair just shown stops the same marker from popping up again straight
        ' away while the pointer stays on it.
        prevHoverSeries = curHoverSeries
        prevHoverDataPoint = curHoverDataPoint
        curHoverSeries = -1
        curHoverDataPoint = -1

        chartObj.RecalcLayout()

    End Sub

    ''' <summary>
    ''' Restores the main menu and toolbar state through frmMain and closes the history form if it
    ''' is open.
    ''' </summary>
    Private Sub frmVBChartWMP511_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        frmMain.sub_AjustaMenuToolBar(frmMain.mnuGrafico, Nothing, True, False, frmMain._tbToolBar_Grafico, Nothing, True, False)
        ' Clearing the path makes cmdStart_Click ask for a file again until a new one is chosen.
        gstructDadosTrend.strPathFileHistoricoTrend = String.Empty
        If (MGE_CheckIsFormOpened("frmHistorico")) Then
            frmHistorico.Close()
        End If
    End Sub

    ''' <summary>
    ''' Refuses to close while bit 4 of gintOnLineStatus is set. cmdStart_Click sets that bit and
    ''' cmdStop_Click clears it, so the user must stop the trend first.
    ''' </summary>
    Private Sub frmVBChartWMP511_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If ((gintOnLineStatus And 4) = 4) Then
            MsgBox(GetStrings(275 + gintLanguage))
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Each caption is GetStrings of a base number plus gintLanguage; two captions are fixed text.
    ''' </summary>
    Public Sub sub_UpdateLanguage_frmVBChartWMP511()
        Me.Text = GetStrings(120 + gintLanguage)
        gbPontos.Text = GetStrings(363 + gintLanguage)
        chkPV.Text = "PV (rpm)"
        chkSetPoint.Text = GetStrings(364 + gintLanguage)
        cmdStart.Text = GetStrings(126 + gintLanguage)
        cmdEscUser.Text = "Prm"
        cmdStop.Text = GetStrings(127 + gintLanguage)
        cmdZoomOut.Text = GetStrings(365 + gintLanguage)
        cmdHistorico.Text = GetStrings(128 + gintLanguage)
        cmdClose.Text = GetStrings(9 + gintLanguage)
    End Sub
    ''' <summary>
    ''' Runs from Load. It resets the chart and the shared gstrucChart defaults, binds the channel
    ''' controls to array slots, reads the equipment name and wires the hover event.
    ''' </summary>
    Private Sub Sub_InitializefrmVBChartWMP511()
        Dim MyChart As GraphicsServer.GSNet.Charting.Chart = VbChartWin1.Chart

        ' RemoveAllSeries drops any series set in the designer, so the chart stays empty until the
        ' first update or history plot.
        MyChart.RemoveAllSeries()
        MyChart.RecalcLayout()

        gstrucChart.Varredura = 1000
        fintVarredura = 1000 ' Lê-se cada ponto cada x miliseg
        gstrucChart.PontosJanela = 60
        fintQtdPontos = 60 ' Plot 60 pontos do grafico
        fintTypeOfChart = 2 'Padrão Trend
        cmdStop.Enabled = False
        gstrucChart.TipoChart = "Line2D"
        cmdStop.Enabled = False

        ' Size 2 gives slots 0 to 2; slot 0 stays Nothing.
        ReDim fArrayOfCheckBoxWMP511(2)
        ReDim fArrayOfTextBoxWMP511(2)
        fArrayOfCheckBoxWMP511(1) = chkPV
        fArrayOfCheckBoxWMP511(2) = chkSetPoint
        fArrayOfTextBoxWMP511(1) = txtPV
        fArrayOfTextBoxWMP511(2) = txtSP

        Dim strSQL As String = ""
        strSQL = "SELECT * FROM Equipamento ; "
        ' Only the first row of Equipamento is used, and its Nome goes into gstrEquip.
        Dim r As DAO.Recordset = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
        If (Not r.EOF) Then
            Dim Eqid As Integer = CType(r.Fields("EqId").Value, Integer) ' ID equipamento
            gstrEquip = CType(r.Fields("Nome").Value, String) 'N° banco ou cluster
        End If
        r.Close()
        ' cmdStart is enabled only when bit 1 of gintOnLineStatus is set.
        If ((gintOnLineStatus And 1) = 0) Then 'LOCAL FILE ?
            cmdStart.Enabled = False
        Else
            ' Está online para start da comunicação 
            cmdStart.Enabled = True
        End If

        ' Stores the chart's current Y range, tick count, grid flags and background in
        ' gstrucChart, so that later redraws with TipoEscala 1 start from these values.
        gstrucChart.EsUsVMaxY = CType(CType(VbChartWin1.Chart.Grid.AxisY, AxisLinear).GetActiveMaxValue, Decimal)
        gstrucChart.EsUsVMinY = CType(CType(VbChartWin1.Chart.Grid.AxisY, AxisLinear).GetActiveMinValue, Decimal)
        gstrucChart.EsUsDivY = CType(CType(VbChartWin1.Chart.Grid.AxisY, AxisLinear).MajorTickCount, Decimal)

        gstrucChart.VerGridX = VbChartWin1.Chart.Grid.AxisX.GridLinesOn
        gstrucChart.VerGridY = VbChartWin1.Chart.Grid.AxisY.GridLinesOn
        gstrucChart.CorFundo = VbChartWin1.Chart.Grid.AxisBackground.Color()

        fintIndexTotal = 0
        fblnIsParar = False

        ' MouseHoverReFire together with the hover event flag makes the chart raise
        ' MouseHoverMarkerEvent; the handler is added here on Load.
        VbChartWin1.MouseHoverReFire = True
        VbChartWin1.Chart.ChartEventsToEnable.EnableMarkerMouseHoverEvent = True
        AddHandler VbChartWin1.MouseHoverMarkerEvent, AddressOf Chart_MouseHoverMarkerEvent
        VbChartWin1.Chart.RecalcLayout()
    End Sub

    Private Sub frmVBChartWMP511_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call Sub_InitializefrmVBChartWMP511()
    End Sub

    Private Sub optEscAuto_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub optEscUser_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
    ''' <summary>
    ''' Counts the checked channels, resets the readings array and zero-fills sArray for a new run,
    ''' then fixes the sequence number. Returns False when no channel is checked.
    ''' </summary>
    Private Function Funbln_GetQtdChannelEnabled() As Boolean
        Dim itens As Short = 0
        Dim i_sub As Short = 0
        Dim j_sub As Short = 0
        fintNumOfChan = 0

        ' Sized before the channel check, so the readings are reset even when the function returns
        ' False.
        ReDim fVecValorLeitura(CType(2, Integer))
        For itens = 1 To CType(UBound(fArrayOfCheckBoxWMP511), Short)
            If fArrayOfCheckBoxWMP511(itens).Checked Then
                fintNumOfChan = fintNumOfChan + 1
            End If
        Next itens
        If fintNumOfChan = 0 Then 'Caso nenhum canal seja selecionado
            Funbln_GetQtdChannelEnabled = False
            Exit Function
        End If

        'Atualiza o Array para plot dos dados na 1a vez
        ReDim sArray(fintQtdPontos, fintNumOfChan)
        ' Example: 60 points with both channels checked gives a 61 by 3 array filled with "0".
        For i_sub = 0 To UBound(sArray, 1)
            For j_sub = 0 To UBound(sArray, 2)
                sArray(i_sub, j_sub) = CType(0, String)
            Next j_sub
        Next i_sub
        fintVarredura = gstrucChart.Varredura
        ' Opens the history file, so gstructDadosTrend.strPathFileHistoricoTrend must be set;
        ' cmdStart_Click checks that before calling here.
        Call Sub_GetSequenciaIndex(fintSequencia, fintIndex)
        Funbln_GetQtdChannelEnabled = True
    End Function
    ''' <summary>
    ''' Called on every update to pick up changes in checked channels, scan time or window size and
    ''' bring sArray in line with them. Returns False when no channel is checked and leaves sArray
    ''' untouched in that case.
    ''' </summary>
    Private Function Funbln_RefreshQtdChannelEnabled() As Boolean
        fintNumOfChan = 0
        Dim itens As Short

        For itens = 1 To CType(UBound(fArrayOfCheckBoxWMP511), Short)
            If fArrayOfCheckBoxWMP511(itens).Checked Then
                fintNumOfChan = fintNumOfChan + 1
            End If
        Next itens

        If fintNumOfChan = 0 Then 'Caso nenhum canal seja selecionado
            Funbln_RefreshQtdChannelEnabled = False
            Exit Function
        End If

        ' A scan time or window size of zero or less falls back to 1000 ms and 60 points, and
        ' these defaults are written back to gstrucChart.
        If gstrucChart.Varredura > 0 And gstrucChart.Varredura > 0 Then
            fintVarredura = gstrucChart.Varredura
        Else
            gstrucChart.Varredura = 1000
            fintVarredura = gstrucChart.Varredura
        End If

        If gstrucChart.PontosJanela > 0 And gstrucChart.PontosJanela > 0 Then
            fintQtdPontos = gstrucChart.PontosJanela
        Else
            gstrucChart.PontosJanela = 60
            fintQtdPontos = gstrucChart.PontosJanela
        End If

        'Recalcula dimensões do ARRAY 
        If (fintNumOfChanBefore <> fintNumOfChan) Then
            ' A change in channel count rebuilds sArray empty with the new column count, sets the
            ' trend timer interval and starts a new sequence. Later rows are then stored under a
            ' new Sequencia, with Index starting from 0.
            fintQtdPontos = gstrucChart.PontosJanela

            'Alteração tempo Timer
            tmrTrendWMP511.Interval = gstrucChart.Varredura

            ReDim sArray(fintQtdPontos, fintNumOfChan)
            Call Sub_GetSequenciaIndex(fintSequencia, fintIndex)

        Else 'Pode ter alterado alguma condição: Varredura ou Qtd pontos do grafico 
            ' With the same channel count, a new scan time or window size reloads the window from
            ' the stored rows of the current sequence. Otherwise the array keeps its bounds and
            ' its contents.
            If (fintVarreduraBefore <> fintVarredura) Or (fintQtdPontosBefore <> fintQtdPontos) Then
                'seta nova dimensão e carrega dados com nulo
                Call Sub_FillArraySequenciaIndex()
            Else
                'Nenhuma mudanca de dimensoes do ARRAY, somente atualiza valores com o que tem
                ReDim Preserve sArray(fintQtdPontos, fintNumOfChan)
            End If
        End If
        ' Saved last so that the next call compares against the values used now.
        fintNumOfChanBefore = fintNumOfChan
        fintVarreduraBefore = fintVarredura
        fintQtdPontosBefore = fintQtdPontos
        Funbln_RefreshQtdChannelEnabled = True
    End Function

    ''' <summary>
    ''' Reloads the current history sequence (sintHistoricoSequencia) from the file into sArray. It
    ''' starts at the newest record and walks backwards, so row fintQtdPontos - 1 receives the newest
    ''' record and row fintQtdPontos is left for the reading being added.
    ''' </summary>
    Public Sub Sub_FillArraySequenciaIndex()
        'Esta funçãoo da valor as variaveis iniciais da sequencia e index
        Dim r As DAO.Recordset
        Dim strSQL As String = String.Empty
        Dim intTemp As Integer = 0
        Dim dbBD As DAO.Database = UpgradeSupport.DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)
        Dim strNomeEquipamento As String = ""
        ' Gives the equipment name used as the table prefix, as in name_Grafico.
        Call Sub_GetIDandNomeEqui(intTemp, strNomeEquipamento)
        ReDim sArray(fintQtdPontos, fintNumOfChan) ' Dimensiona sArray para armazenar lista do grafico.
        Dim intIndex As Integer = 0
        Dim intLinha As Integer = 0
        Dim pintRegistros As Integer
        Dim strLabel As String
        'Lê dados do fim da tabela
        For intLinha = 0 To UBound(sArray, 1)
            For intIndex = 0 To UBound(sArray, 2)
                sArray(intLinha, intIndex) = CStr(0)
            Next intIndex
        Next intLinha

        ' Selects the rows of the current history sequence in IndexTotal order, so the last record
        ' is the newest reading.
        strSQL = "SELECT * FROM [" & strNomeEquipamento & "_Grafico] Where Sequencia = " & CStr(gstructDadosTrend.sintHistoricoSequencia) & " ORDER BY IndexTotal ASC ;"
        r = dbBD.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
        pintRegistros = 0
        If (Not r.EOF) Then
            ' A DAO dynaset counts only the records it has visited, so MoveLast is needed for
            ' RecordCount to hold the full count. It also leaves the cursor on the newest record,
            ' where the fill starts.
            r.MoveLast() 'Move to last record
            pintRegistros = r.RecordCount 'count recordset records
        End If
        strLabel = String.Empty
        ' With fewer stored rows than the window, fintQtdPontos drops to the row count, so only
        ' that many rows are filled. Example: 25 rows in a 60-point window fill rows 24 down to 0.
        If (pintRegistros <= fintQtdPontos) Then
            fintQtdPontos = pintRegistros
        End If

        ' Walks from the newest record backwards, one record per row.
        For intLinha = fintQtdPontos - 1 To 0 Step -1
            ' Reset for each row so that funblnChecaSPOuPV sees no channel yet: column 1 takes PV
            ' when it is checked, and the next column takes set point. Example: with both checked,
            ' PV goes in column 1 and set point in column 2.
            ReDim sVecCanalSelected(fintNumOfChan)
            For intIndex = 0 To fintNumOfChan Step 1
                If intIndex = 0 Then
                    'A primeira coluna são os valores em data /hora.
                    sArray(intLinha, 0) = CStr(r.Fields("Date_Time").Value)
                ElseIf (chkPV.Checked = True And (Not funblnChecaSPOuPV(1))) Then
                    strLabel = "PV"
                    sArray(intLinha, intIndex) = CStr(r.Fields(strLabel).Value)
                    sVecCanalSelected(intIndex) = 1
                ElseIf (chkSetPoint.Checked = True And (Not funblnChecaSPOuPV(2))) Then
                    strLabel = "Set_Point"
                    sArray(intLinha, intIndex) = CStr(r.Fields(strLabel).Value)
                    sVecCanalSelected(intIndex) = 2
                End If
            Next intIndex
            ' Moves to the next older record for the row above.
            r.MovePrevious()
        Next intLinha
        r.Close()
        dbBD.Close()
    End Sub

    ''' <summary>
    ''' Sets the sequence for a new run from the last row of WMP511_Grafico and publishes it to
    ''' gstructDadosTrend for the history routines. The callers pass the form's own fields as the
    ''' parameters.
    ''' </summary>
    Public Sub Sub_GetSequenciaIndex(ByRef fintSequencia As Integer, ByRef fintIndex As Integer)
        'Esta funçãoo da valor as variaveis iniciais da sequencia e index    
        Dim dbBD As DAO.Database = UpgradeSupport.DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)
        Dim strSQL As String = "SELECT * FROM WMP511_Grafico ;"
        Dim r As DAO.Recordset = dbBD.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If Not r.EOF Then
            ' The last row in recordset order gives the previous run's Sequencia and IndexTotal.
            r.MoveLast()
            If (IsDBNull(r.Fields("Sequencia").Value)) Then
                fintSequencia = 1
            Else
                ' Example: a last row with Sequencia 7 and IndexTotal 420 gives sequence 8 and a
                ' running total continuing from 420. A null Sequencia gives 1 and leaves
                ' fintIndexTotal unchanged.
                fintSequencia = CType(r.Fields("Sequencia").Value + 1, Integer)
                fintIndexTotal = CType(r.Fields("IndexTotal").Value, Integer)
            End If
            fintIndex = 0 'Where to add to point start (or 0 if start of array)
        Else
            ' An empty table starts at sequence 1, and fintIndexTotal keeps its current value.
            fintSequencia = 1
            fintIndex = 0 'Where to add to point start (or 0 if start of array)
        End If

        r.Close()
        dbBD.Close()
        ' The scroll bar, stop and history routines filter rows with this value, so they read the
        ' run being recorded.
        gstructDadosTrend.sintHistoricoSequencia = fintSequencia
    End Sub

    ''' <summary>
    ''' Checks that the link is online and a history file is chosen, and prepares the window and
    ''' sequence. It then switches the buttons into the running state and marks the trend as
    ''' running.
    ''' </summary>
    Private Sub cmdStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStart.Click

        Dim intItens As Integer = 0

        If ((gintOnLineStatus And 1) = 0) Then 'LOCAL FILE?        
            MsgBox(GetStrings(359 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If

        ' Both Nothing and an empty path are rejected before any database is opened.
        If (IsNothing(gstructDadosTrend.strPathFileHistoricoTrend) = True) Then
            MsgBox("É necessário selecionar um arquivo para armazenar os dados do TREND.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If (gstructDadosTrend.strPathFileHistoricoTrend.Length = 0) Then
            MsgBox("É necessário selecionar um arquivo para armazenar os dados do TREND.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' Clears the value boxes so that no value from an earlier run stays on screen.
        For intItens = 1 To CType(UBound(fArrayOfTextBoxWMP511), Integer)
            fArrayOfTextBoxWMP511(intItens).Text = CStr("")
        Next intItens
        fintStart = -1 ' start
        fintNumOfChan = 0 'Variavel qtd canais selecionados p/ envio
        fintQtdPontos = gstrucChart.PontosJanela
        ' When no channel is checked, the run does not start and IsCommPoll is cleared.
        If (Funbln_GetQtdChannelEnabled() = False) Then 'Caso nenhum canal seja selecionado
            MsgBox(GetStrings(360 + gintLanguage), vbInformation)
            gblnIsCommPolling.IsCommPoll = False
            Exit Sub
        Else
            cmdStart.Enabled = False
            cmdHistorico.Enabled = False
            cmdStop.Enabled = True
            ' Setting bit 4 keeps the form from closing until cmdStop_Click clears it.
            gintOnLineStatus = gintOnLineStatus Or 4
            gblnIsCyclic = True
            HScrollBar1.Enabled = True
            fblnIsParar = True
        End If

    End Sub

    Private Sub tmrTrendWMP511_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrTrendWMP511.Tick

    End Sub

    ''' <summary>
    ''' Adds one live reading: shifts the window, takes the new values, redraws both series and
    ''' appends a row to the history table. pblnErrorLeitura marks a failed device read. Any runtime
    ''' error jumps to the end, shows its description and returns False.
    ''' </summary>
    Public Function FunblnUpdateChartWMP511(ByVal pblnErrorLeitura As Boolean) As Boolean
        Dim itens As Short = 0
        Dim i_sub As Short = 0
        Dim j_sub As Short = 0
        Dim sTempName As String = CStr(String.Empty)
        ' Any runtime error below jumps to UpdateChartErro.
        On Error GoTo UpdateChartErro
        Dim SerieSetPoint As New GraphicsServer.GSNet.SeriesData.Series
        Dim SeriePV As New GraphicsServer.GSNet.SeriesData.Series
        SerieSetPoint.SeriesName = "Set_Point"
        SeriePV.SeriesName = "PV"
        Dim SerieTempo As New GraphicsServer.GSNet.SeriesData.Series
        'Shifting Values Up in 1 because deleted frist value 
        For i_sub = 0 To fintNumOfChan Step 1
            For j_sub = 0 To fintQtdPontos - 1 Step 1
                sArray(j_sub, i_sub) = sArray(j_sub + 1, i_sub)
            Next j_sub
        Next i_sub

        Dim blnErrorLeitura As Boolean = pblnErrorLeitura
        ' A failed table read is handled like a failed device read, so the values become 0 below.
        If (FunBln_GetDataFromModbusTable_WMP511() = False) Then
            blnErrorLeitura = True
        End If
        ' Runs after the shift, so when the channel count, scan time or window size changes,
        ' sArray is rebuilt or reloaded and the shift above is lost. Its return value is not
        ' checked.
        Call Funbln_RefreshQtdChannelEnabled()
        ' Cleared so that funblnChecaSPOuPV hands out PV and set point to the columns in order.
        ReDim sVecCanalSelected(fintNumOfChan)
        For itens = 1 To CType(UBound(fArrayOfTextBoxWMP511), Short)
            fArrayOfTextBoxWMP511(itens).Text = CStr(String.Empty)
        Next itens

        'For each column, the last row of sArray gets the latest reading
        For i_sub = 0 To fintNumOfChan Step 1
            'blnErrorLeitura has the interruption of communication
            If i_sub = 0 Then
                ' A failed read gets " **" before the timestamp, so the X-axis label marks that
                ' row; the timestamp is the current local time.
                If (blnErrorLeitura = True) Then 'não atualiza dados com erro
                    'Ultima leitura no array para exibição no grafico
                    sArray(fintQtdPontos, i_sub) = " **" & VB6.Format(Now, "d/M/yy HH:mm:ss", FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
                Else
                    sArray(fintQtdPontos, i_sub) = " " & VB6.Format(Now, "d/M/yy HH:mm:ss", FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
                End If

            ElseIf chkPV.Checked = True And (Not funblnChecaSPOuPV(1)) Then
                ' On a failed read the PV value is set to 0, which is then plotted and also
                ' written to the history row.
                If (blnErrorLeitura = True) Then
                    fVecValorLeitura(1).valor = 0
                End If
                'Ultima leitura no array para exibição no grafico
                sArray(fintQtdPontos, CType(i_sub, Integer)) = CType(Me.fVecValorLeitura(1).valor, String)
                fArrayOfTextBoxWMP511(1).Text = CStr(Me.fVecValorLeitura(1).valor)
                ' Records that this column holds PV; both the series build and the database write
                ' read this code.
                sVecCanalSelected(CType(i_sub, Integer)) = 1
            ElseIf chkSetPoint.Checked = True And (Not funblnChecaSPOuPV(2)) Then
                If (blnErrorLeitura = True) Then
                    fVecValorLeitura(2).valor = 0
                End If
                'Ultima leitura no array para exibição no grafico
                sArray(fintQtdPontos, CType(i_sub, Integer)) = CType(Me.fVecValorLeitura(2).valor, String)
                fArrayOfTextBoxWMP511(2).Text = CStr(Me.fVecValorLeitura(2).valor)
                sVecCanalSelected(CType(i_sub, Integer)) = 2
            End If

        Next i_sub
        ' Rebuilt on every update with one text per row, index 0 for PV and 1 for set point, in
        ' the same order as the series points.
        ReDim toolTips(1)
        For i_sub = 0 To CType(1, Short) Step 1
            toolTips(i_sub) = New Specialized.StringCollection()
        Next i_sub

        For i_sub = 0 To fintNumOfChan Step 1
            For j_sub = 0 To fintQtdPontos Step 1
                If (i_sub = 0) Then
                    ' Column 0 becomes the label series for the X axis.
                    SerieTempo.SetValue(SeriesData.SeriesComponent.Scalar9, j_sub, sArray(j_sub, i_sub))
                ElseIf (sVecCanalSelected(i_sub) = 1) Then
                    ' Nothing compares equal to an empty string in Visual Basic, so entries left
                    ' by a fresh ReDim also become "0".
                    If (sArray(j_sub, i_sub) = vbNullString) Then
                        sArray(j_sub, i_sub) = CStr(0)
                    End If
                    SeriePV.SetValue(SeriesData.SeriesComponent.Scalar1, j_sub, sArray(j_sub, i_sub))
                    toolTips(0).Add("PV : " & sArray(j_sub, i_sub))
                ElseIf (sVecCanalSelected(i_sub) = 2) Then
                    If (sArray(j_sub, i_sub) = vbNullString) Then
                        sArray(j_sub, i_sub) = CStr(0)
                    End If
                    SerieSetPoint.SetValue(SeriesData.SeriesComponent.Scalar1, j_sub, sArray(j_sub, i_sub))
                    toolTips(1).Add("SP : " & sArray(j_sub, i_sub))
                End If
            Next j_sub
        Next i_sub
        ' The chart type comes from gstrucChart.TipoChart on each redraw.
        Call sub_SelectTipoGrafico()
        With VbChartWin1.Chart
            .RemoveAllSeries()
            VbChartWin1.Chart.Grid.AxisX.AxisMode = AxisMode.Automatic
            CType(VbChartWin1.Chart.Grid.AxisX, AxisLinear).AxisScale = AxisScaleType.Linear
            CType(VbChartWin1.Chart.Grid.AxisX, Axis2DLinear).AxisPosition = AxisPositionType.High
        End With
        VbChartWin1.Chart.Grid.AxisX.LabelFormatMask = "#0.##"
        VbChartWin1.Chart.Grid.AxisY.LabelFormatMask = "#0.##"
        ' TipoEscala 1 uses the Y range saved at startup or by ZoomGraph. Any other value switches
        ' Y to log base 10 and saves the range the chart picks back into gstrucChart.
        If CType(gstrucChart.TipoEscala, Integer) = 1 Then
            CType(VbChartWin1.Chart.Grid.AxisY, AxisLinear).AxisScale = AxisScaleType.Linear
            CType(VbChartWin1.Chart.Grid.AxisY, AxisLinear).MaxAxisValueUser = CType(gstrucChart.EsUsVMaxY, Double)
            CType(VbChartWin1.Chart.Grid.AxisY, AxisLinear).MinAxisValueUser = CType(gstrucChart.EsUsVMinY, Double)
            CType(VbChartWin1.Chart.Grid.AxisY, AxisLinear).MajorTickCount = CType(gstrucChart.EsUsDivY, Integer)
            VbChartWin1.Chart.Grid.AxisX.GridLinesOn = gstrucChart.VerGridX
            VbChartWin1.Chart.Grid.AxisY.GridLinesOn = gstrucChart.VerGridY
        Else
            CType(VbChartWin1.Chart.Grid.AxisY, AxisLinear).AxisScale = AxisScaleType.LogBase10
            CType(VbChartWin1.Chart.Grid.AxisY, AxisLinear).MajorTickCount = CType(5, Integer)

            gstrucChart.EsUsVMaxY = CType(CType(VbChartWin1.Chart.Grid.AxisY, AxisLinear).GetActiveMaxValue, Decimal)
            gstrucChart.EsUsVMinY = CType(CType(VbChartWin1.Chart.Grid.AxisY, AxisLinear).GetActiveMinValue, Decimal)
            gstrucChart.EsUsDivY = CType(CType(VbChartWin1.Chart.Grid.AxisY, AxisLinear).MajorTickCount, Decimal)

            gstrucChart.VerGridX = VbChartWin1.Chart.Grid.AxisX.GridLinesOn
            gstrucChart.VerGridY = VbChartWin1.Chart.Grid.AxisY.GridLinesOn
        End If

        CType(VbChartWin1.Chart.Grid.AxisX, AxisLinear).MajorTickCount = CType(8, Integer)
        VbChartWin1.Chart.Grid.AxisBackground.Color() = gstrucChart.CorFundo

        ' PV is added before set point so that drawing 0 is PV and drawing 1 is set point, as
        ' SetChartToolTip and FindMinMaxSeriesValues expect.
        Dim intIndex1 As Integer = CType(VbChartWin1.Chart.AddSeries(SeriePV), Integer)
        Dim intIndex2 As Integer = CType(VbChartWin1.Chart.AddSeries(SerieSetPoint), Integer)

        VbChartWin1.Chart.Grid.MarginAxisBottom = 130
        VbChartWin1.Chart.Grid.MarginAxisLeft = 50
        VbChartWin1.Chart.Grid.AxisX.LabelProperties.RotateAngle = 270 ' Reverse a força de texto para a vertical
        VbChartWin1.Chart.Grid.AxisX.GridLineProperties.Transparency = 50 'Plota as linhas vertical meio transparente
        VbChartWin1.Chart.Grid.AxisY.GridLineProperties.Transparency = 50

        ' SerieTempo is never added as a series; it only supplies the X-axis label text.
        VbChartWin1.Chart.Grid.AxisX.LabelSeries = SerieTempo

        VbChartWin1.Chart.Grid.AxisX.Color = Color.Black
        VbChartWin1.Chart.Grid.AxisY.Color = Color.Black

        VbChartWin1.Chart.Grid.AxisX.GridLineProperties.DashStyle = Drawing2D.DashStyle.DashDot
        VbChartWin1.Chart.Grid.AxisY.GridLineProperties.DashStyle = Drawing2D.DashStyle.DashDot

        VbChartWin1.Chart.GetSeriesDrawing(intIndex2).MarkerLine.Thickness = 1
        VbChartWin1.Chart.GetSeriesDrawing(intIndex1).MarkerLine.Thickness = 1

        ' VerValor and VerMarcador in gstrucChart switch value labels and symbols on or off for
        ' both series together.
        If gstrucChart.VerValor = True Then
            VbChartWin1.Chart.GetSeriesDrawing(intIndex2).MarkerLabelsOn = True
            VbChartWin1.Chart.GetSeriesDrawing(intIndex1).MarkerLabelsOn = True
        Else
            VbChartWin1.Chart.GetSeriesDrawing(intIndex2).MarkerLabelsOn = False
            VbChartWin1.Chart.GetSeriesDrawing(intIndex1).MarkerLabelsOn = False
        End If


        If gstrucChart.VerMarcador = True Then
            VbChartWin1.Chart.GetSeriesDrawing(intIndex2).SymbolsOn = True
            VbChartWin1.Chart.GetSeriesDrawing(intIndex1).SymbolsOn = True
        Else
            VbChartWin1.Chart.GetSeriesDrawing(intIndex2).SymbolsOn = False
            VbChartWin1.Chart.GetSeriesDrawing(intIndex1).SymbolsOn = False
        End If

        With VbChartWin1.Chart.Legend
            .Border.BorderType = BorderType.None
            .Background.Color = Color.Transparent
            .Background.Transparency = 100
        End With

        VbChartWin1.Chart.RecalcLayout()

        Dim r As DAO.Recordset
        ' Opens the history file on every update and appends one row to WMP511_grafico.
        Dim dbBD As DAO.Database = UpgradeSupport.DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)
        Dim strSQL As String = "SELECT * FROM WMP511_grafico ;"
        r = dbBD.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
        r.AddNew()
        r.Fields("Sequencia").Value = fintSequencia
        r.Fields("Index").Value = fintIndex
        r.Fields("Varredura").Value = fintVarredura
        r.Fields("Tipo_Grafico").Value = fintTypeOfChart
        ' The row gets Index before the increment and IndexTotal after it. Example: fintIndex 0
        ' and fintIndexTotal 420 store Index 0 and IndexTotal 421.
        fintIndex = fintIndex + 1
        fintIndexTotal = fintIndexTotal + 1
        r.Fields("IndexTotal").Value = fintIndexTotal

        ''Atualiza o valor do componente de Slide Scroll
        HScrollBar1.Minimum = 0
        ' A range of 0 to fintIndex with Value at the maximum keeps the bar on the newest point.
        HScrollBar1.Maximum = fintIndex
        ' Atualiza o valor de Scroll para maximo ( Shift todo para esquerda)
        HScrollBar1.Value = fintIndex
        ' Equals the number of rows written in this sequence. Sub_PlotSequencia and
        ' Sub_UpdateScrollBarGrafico test this size for zero.
        gstructDadosTrend.sintSizeSequencia = fintIndex
        gstrucChart.TPontosHis = gstructDadosTrend.sintSizeSequencia
        ''''' Loop to insert into database.    
        If (fintNumOfChan = 0) Then
            ' With no channel, only a time is stored, taken from the label of the row before the
            ' newest.
            r.Fields("Date_Time").Value = sArray(fintQtdPontos - 1, 0)
        Else
            ' Any code other than 1 is written to Set_Point.
            For i_sub = 1 To fintNumOfChan Step 1
                If (sVecCanalSelected(i_sub) = 1) Then
                    sTempName = "PV"
                Else
                    sTempName = "Set_Point"
                End If
                ''Recupera os dados no banco
                r.Fields(sTempName).Value = fVecValorLeitura(CType(sVecCanalSelected(CType(i_sub, Integer)), Integer)).valor
                ' Date_Time is written once per column, so the time saved is that of the last
                ' column's reading.
                r.Fields("Date_Time").Value = fVecValorLeitura(CType(sVecCanalSelected(CType(i_sub, Integer)), Integer)).datatime
            Next i_sub
        End If

        Dim intTipoEquip As Integer = 0
        Dim strNomeEquipamento As String = ""
        Call Sub_GetIDandNomeEqui(intTipoEquip, strNomeEquipamento)
        ' Sub_GetIDandNomeEqui gives the equipment type, which is stored with the row.
        r.Fields("Tipo_Equip").Value = intTipoEquip

        r.Update()
        r.Close()
        dbBD.Close()

        ' After the write, at most one pending form request is handled per call. The first set
        ' flag in this order is cleared, and frmMain.tmrFormShow is started with that flag's own
        ' interval value.
        If gblnShowFormGrafico = True Then
            gblnShowFormGrafico = False
            frmMain.tmrFormShow.Interval = 1
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowFormMonitoracao = True Then
            gblnShowFormMonitoracao = False
            frmMain.tmrFormShow.Interval = 2
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmConfigWUI211 = True Then
            gblnShowfrmConfigWUI211 = False
            frmMain.tmrFormShow.Interval = 3
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmTestComm = True Then
            gblnShowfrmTestComm = False
            frmMain.tmrFormShow.Interval = 4
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmMonitoraAlarme = True Then
            gblnShowfrmMonitoraAlarme = False
            frmMain.tmrFormShow.Interval = 5
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmWMP511 = True Then
            gblnShowfrmWMP511 = False
            frmMain.tmrFormShow.Interval = 6
            frmMain.tmrFormShow.Enabled = True
            'WUC 711
        ElseIf gblnShowfrmConfigWUC711 = True Then
            gblnShowfrmConfigWUC711 = False
            frmMain.tmrFormShow.Interval = 7
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmWUC711_Dwl_Up = True Then
            gblnShowfrmWUC711_Dwl_Up = False
            frmMain.tmrFormShow.Interval = 8
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmMonitoraAlarmeWMB101 = True Then ' WMB-101
            gblnShowfrmMonitoraAlarmeWMB101 = False
            frmMain.tmrFormShow.Interval = 10
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmConfigWMB101 = True Then ' WMB-101
            gblnShowfrmConfigWMB101 = False
            frmMain.tmrFormShow.Interval = 11
            frmMain.tmrFormShow.Enabled = True
            'WUC 401
        ElseIf gblnShowfrmConfigWUC401 = True Then 'WUC 401
            gblnShowfrmConfigWUC401 = False
            frmMain.tmrFormShow.Interval = 12
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmWUC401_Dwl_Up = True Then 'WUC 401
            gblnShowfrmWUC401_Dwl_Up = False
            frmMain.tmrFormShow.Interval = 13
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmMonitoraAlarmeWUC401 = True Then 'WUC 401
            gblnShowfrmMonitoraAlarmeWUC401 = False
            frmMain.tmrFormShow.Interval = 14
            frmMain.tmrFormShow.Enabled = True
            'I200
        ElseIf gblnShowfrmMonitoraAlarmeI200 = True Then
            gblnShowfrmMonitoraAlarmeI200 = False
            frmMain.tmrFormShow.Interval = 15
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmI200_Dwl_Up = True Then
            gblnShowfrmI200_Dwl_Up = False
            frmMain.tmrFormShow.Interval = 16
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmConfigI200 = True Then
            gblnShowfrmConfigI200 = False
            frmMain.tmrFormShow.Interval = 17
            frmMain.tmrFormShow.Enabled = True
        End If
        ' Reached only without a runtime error; the error path leaves the result False.
        FunblnUpdateChartWMP511 = True
        Exit Function

UpdateChartErro:
        ' Shows the error text and resumes at UpdateChartFecha, where errors are ignored, so
        ' closing a recordset or database that was never opened does not raise again.
        MsgBox(Err.Description, vbCritical)
        Resume UpdateChartFecha
UpdateChartFecha:
        On Error Resume Next
        r.Close()
        dbBD.Close()

    End Function


    ''' <summary>
    ''' Maps the gstrucChart.TipoChart name to a chart type; a name not listed leaves the chart type
    ''' as it was.
    ''' </summary>
    Private Sub sub_SelectTipoGrafico()
        ' Under Option Compare Text these names match without regard to case.
        Select Case gstrucChart.TipoChart
            Case "Line2D"
                VbChartWin1.Chart.ChartType = ChartType.Line2D
            Case "BarStacked2D"
                VbChartWin1.Chart.ChartType = ChartType.BarStacked2D
            Case "BarStacked2D"
                VbChartWin1.Chart.ChartType = ChartType.BarStacked2D
            Case "BarStacked2DHorizontal"
                VbChartWin1.Chart.ChartType = ChartType.BarStacked2DHorizontal
            Case "BarStacked3D"
                VbChartWin1.Chart.ChartType = ChartType.BarStacked3D
            Case "BarStacked3DHorizontal"
                VbChartWin1.Chart.ChartType = ChartType.BarStacked3DHorizontal
            Case "BarStackedFloating2D"
                VbChartWin1.Chart.ChartType = ChartType.BarStackedFloating2D
            Case "BarStackedFloating2DHorizontal"
                VbChartWin1.Chart.ChartType = ChartType.BarStackedFloating2DHorizontal
            Case "BarStackedFloating3D"
                VbChartWin1.Chart.ChartType = ChartType.BarStackedFloating3D
            Case "BarStackedFloating3DHorizontal"
                VbChartWin1.Chart.ChartType = ChartType.BarStackedFloating3DHorizontal
            Case "BarStackedPercent2D"
                VbChartWin1.Chart.ChartType = ChartType.BarStackedPercent2D
            Case "BarStackedPercent2DHorizontal"
                VbChartWin1.Chart.ChartType = ChartType.BarStackedPercent2DHorizontal
            Case "BarStackedPercent3D"
                VbChartWin1.Chart.ChartType = ChartType.BarStackedPercent3D
            Case "BarStackedPercent3DHorizontal"
                VbChartWin1.Chart.ChartType = ChartType.BarStackedPercent3DHorizontal
            Case "BarZCluster3D"
                VbChartWin1.Chart.ChartType = ChartType.BarZCluster3D
            Case "BarZCluster3DHorizontal"
                VbChartWin1.Chart.ChartType = ChartType.BarZCluster3DHorizontal
            Case "Bubble2D"
                VbChartWin1.Chart.ChartType = ChartType.Bubble2D
            Case "CandleStick2D"
                VbChartWin1.Chart.ChartType = ChartType.CandleStick2D
            Case "Funnel"
                VbChartWin1.Chart.ChartType = ChartType.Funnel
            Case "Gantt2D"
                VbChartWin1.Chart.ChartType = ChartType.Gantt2D
            Case "HighLow2D"
                VbChartWin1.Chart.ChartType = ChartType.HighLow2D
            Case "Line3D"
                VbChartWin1.Chart.ChartType = ChartType.Line3D
            Case "Pie2D"
                VbChartWin1.Chart.ChartType = ChartType.Pie2D
            Case "Pie3D"
                VbChartWin1.Chart.ChartType = ChartType.Pie3D
            Case "Polar2D"
                VbChartWin1.Chart.ChartType = ChartType.Polar2D
            Case "Radar2D"
                VbChartWin1.Chart.ChartType = ChartType.Radar2D
            Case "Range2D"
                VbChartWin1.Chart.ChartType = ChartType.Range2D
            Case "Scatter2D"
                VbChartWin1.Chart.ChartType = ChartType.Scatter2D
            Case "Scatter3D"
                VbChartWin1.Chart.ChartType = ChartType.Scatter3D
            Case "Surface3D"
                VbChartWin1.Chart.ChartType = ChartType.Surface3D
            Case "Volume2D"
                VbChartWin1.Chart.ChartType = ChartType.Volume2D
        End Select

    End Sub


    ''' <summary>
    ''' Returns True when any column 0 to fintNumOfChan of sVecCanalSelected holds pintIndex, and
    ''' the default False otherwise. sVecCanalSelected must have at least fintNumOfChan + 1 slots.
    ''' </summary>
    Public Function funblnChecaSPOuPV(ByVal pintIndex As Integer) As Boolean ' Retorna True se o valor já foi buscado
        Dim intItens As Integer = 0
        For intItens = 0 To fintNumOfChan Step 1
            If sVecCanalSelected(intItens) = pintIndex Then
                funblnChecaSPOuPV = True
                Exit Function
            End If
        Next intItens
    End Function

    ''' <summary>
    ''' Sends one fixed request to the device, checks the reply, and decodes up to two 16-bit values
    ''' into fVecValorLeitura slots 1 and 2, stamped with the current time. Returns True only on
    ''' that path; every other exit, including a runtime error, leaves False.
    ''' </summary>
    Public Function FunBool_GetDataWMP511() As Boolean
        Dim intInterador As Integer
        Dim intResp As Short
        Dim sResposta As String
        Dim sMsg As String
        Dim intIndex As Integer
        Dim intL As Integer
        Dim jitens As Integer
        On Error GoTo NotBufferDataErro


        sMsg = Nothing
        ' The request is six bytes: the device address gbytID followed by five fixed bytes.
        sMsg = Chr(gbytID) & Chr(CType(3, Byte)) & Chr(CType(0, Byte)) & Chr(CType(0, Byte)) & Chr(CType(0, Byte)) & Chr(CType(3, Byte))
        For intInterador = 1 To 1

            ' Sends the request through MCO_FunboolEnvRecDado and receives the reply into
            ' sResposta; a failed exchange returns False. The loop makes a single pass.
            If MCO_FunboolEnvRecDado(CByte(intInterador), sMsg, sResposta, 11, False, 500) = False Then
                GoTo FunRetornaFalseDataBufferErro
            End If
            ' MCO_Sub_GeraCRC_TCP_Com is applied to the reply before MCO_funbool_ComparaCRC checks
            ' it, and a failed check returns False.
            Call MCO_Sub_GeraCRC_TCP_Com(sResposta)

            ' A reply of two characters or fewer skips decoding and reaches Proximomsg, which
            ' returns False.
            If Len(sResposta) > 2 Then
                If MCO_funbool_ComparaCRC(sResposta) Then
                    ' Byte 2 of the reply selects the case: 3 decodes the data, 131 returns False,
                    ' and any other value goes to Proximomsg, which also returns False.
                    If Not Asc(Mid(sResposta, 2, 1)) = 131 And Asc(Mid(sResposta, 2, 1)) = 3 Then
                        ' Byte 3 is the count of data bytes, and the data starts at byte 4.
                        intL = Asc(Mid(sResposta, 3, 1))
                        jitens = 4 'Carac de inicio do dado truncado.

                        ' The count is halved and capped at the upper bound of fVecValorLeitura.
                        ' Example: a count of 6 gives 3, capped to 2 once that array is sized to
                        ' 2; a count of 5 gives 2, because 2.5 rounds to even. The array must
                        ' already be sized, otherwise UBound raises and the error path returns
                        ' False.
                        For intIndex = 1 To Math.Min(CType(intL / 2, Integer), UBound(fVecValorLeitura))
                            ' Two bytes make one value, high byte first: bytes 1 and 44 give 1 *
                            ' 256 + 44 = 300.
                            fVecValorLeitura(intIndex).valor = CType((Asc(Mid(sResposta, jitens, 1)) * 256) + Asc(Mid(sResposta, jitens + 1, 1)), Single)
                            fVecValorLeitura(intIndex).datatime = System.DateTime.Now

                            ' A value with bit 15 set is taken as a negative two's complement
                            ' number, so 65535 becomes -1 and 32768 becomes -32768.
                            If (CType(fVecValorLeitura(intIndex).valor, Long) And &H8000&) <> 0 Then
                                fVecValorLeitura(intIndex).valor = -1 * (65536 - fVecValorLeitura(intIndex).valor)
                            Else
                                fVecValorLeitura(intIndex).valor = fVecValorLeitura(intIndex).valor
                            End If

                            ' After the first value the read position moves 4 bytes on, so the
                            ' second value comes from bytes 8 and 9 and bytes 6 and 7 are passed
                            ' over.
                            If intIndex = 1 Then
                                jitens = jitens + 4
                            End If

                        Next intIndex

                        FunBool_GetDataWMP511 = True
                        Exit For
                    ElseIf Asc(Mid(sResposta, 2, 1)) = 131 Then
                        Application.UseWaitCursor = False
                        GoTo FunRetornaFalseDataBufferErro
                    Else
                        GoTo Proximomsg
                    End If
                Else
                    Application.UseWaitCursor = False
                    GoTo FunRetornaFalseDataBufferErro
                End If
            End If
Proximomsg:
            ' Because the loop has a single pass, reaching this point leads to the False exit.
            If intInterador > 0 Then
                Application.UseWaitCursor = False
                GoTo FunRetornaFalseDataBufferErro
            End If
        Next intInterador

        Application.UseWaitCursor = False
        Exit Function

' A runtime error clears the wait cursor and returns False.
NotBufferDataErro:
        Application.UseWaitCursor = False
        Exit Function

FunRetornaFalseDataBufferErro:

    End Function


    ''' <summary>
    ''' Takes the readings from the equipment's _Modbus table in gdbTrab, not from a device
    ''' exchange, using the rows with Offset 0 to 2. Returns True whenever any row is found, even if
    ''' none has offset 0 or 2.
    ''' </summary>
    Public Function FunBln_GetDataFromModbusTable_WMP511() As Boolean
        Dim intInterador As Integer = 0
        Dim strSQL As String = CStr("")
        Dim r As DAO.Recordset
        Dim intTipoEquip As Integer = 0
        Dim strNomeEquipamento As String = CStr("")
        'Pega o banco do equipamento
        Call Sub_GetIDandNomeEqui(intTipoEquip, strNomeEquipamento)

        strSQL = "SELECT * FROM [" & strNomeEquipamento & "_Modbus] WHERE Offset >= 0 AND Offset <= 2  ;"

        r = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If Not r.EOF Then
            While Not r.EOF
                ' Each row with offset 0 or 2 fills the next slot, starting at 1, in the order the
                ' recordset returns them; rows with offset 1 are skipped. fVecValorLeitura must
                ' have been sized by Funbln_GetQtdChannelEnabled before this runs.
                If r.Fields("offset").Value = 0 Or r.Fields("offset").Value = 2 Then
                    intInterador = intInterador + 1
                    Me.fVecValorLeitura(intInterador).valor = CType(r.Fields("Valor").Value, Single)
                    Me.fVecValorLeitura(intInterador).datatime = System.DateTime.Now
                End If
                r.MoveNext()
            End While

            FunBln_GetDataFromModbusTable_WMP511 = True
        Else
            FunBln_GetDataFromModbusTable_WMP511 = False
        End If
        r.Close()

    End Function
    Private Sub cmdHistorico_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdHistorico.Click
        frmHistorico.Show()
    End Sub

    ''' <summary>
    ''' The new position is the Index at the centre of the window that Sub_UpdateScrollBarGrafico
    ''' loads.
    ''' </summary>
    Private Sub HScrollBar1_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles HScrollBar1.Scroll
        Call Sub_UpdateScrollBarGrafico(e.NewValue)

    End Sub
    ''' <summary>
    ''' Replots rows PlotPontoInicial to PlotPontoFinal of the current history sequence through a
    ''' data provider bound to the history file, with log scale on both axes. It then rebuilds the
    ''' tooltip lists from the same rows.
    ''' </summary>
    Public Sub Sub_PlotSequencia()
        Dim intSize As Integer = 0
        Dim intIndexS As Integer = 0
        Dim intTemp As Integer = 0
        Dim intTipoEquip As Integer = 0
        Dim strNomeEquipamento As String = ""
        Dim MaxYValor As Integer = 0
        Application.UseWaitCursor = True
        On Error GoTo RecalcScrollBarErro
        Call Sub_GetIDandNomeEqui(intTipoEquip, strNomeEquipamento)
        ' Nothing is plotted when the sequence size is 0.
        If (gstructDadosTrend.sintSizeSequencia = 0) Then
            Application.UseWaitCursor = False
            Exit Sub
        End If
        Dim intMin As Integer = 0
        ' ZoomGraph writes these bounds when it runs in history mode.
        intMin = gstrucChart.PlotPontoInicial
        Dim intMax As Integer = 0
        intMax = gstrucChart.PlotPontoFinal
        'Se for navegação. Prpciona sequencia no grafico.
        Dim i As Integer = gstructDadosTrend.sintSizeSequencia
        ' The end is capped at the sequence size. Example: an end of 150 with a size of 120 gives
        ' an end of 120.
        If (intMax > i) Then
            intMax = CInt(i.ToString)
            gstructDadosTrend.sintSizeSequencia = CInt(intMax.ToString)
        End If
        ' The series are bound to the provider rather than filled point by point, so the
        ' connection stays open until the chart has been refreshed.
        Dim grdataProvider As New GraphicsServer.GSNet.SeriesData.OleDBDataProvider()
        grdataProvider.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstructDadosTrend.strPathFileHistoricoTrend
        grdataProvider.SelectString = "Select * From [" & strNomeEquipamento & "_Grafico] Where Sequencia = " & CStr(gstructDadosTrend.sintHistoricoSequencia) & " AND [Index] >= " & CStr(intMin) & " AND [Index] <= " & CStr(intMax) & " ORDER BY Index ASC ;"
        grdataProvider.OpenConnection()
        Dim SeriesSP As New GraphicsServer.GSNet.SeriesData.Series
        Dim SeriesPV As New GraphicsServer.GSNet.SeriesData.Series
        Dim SerieTempo As New GraphicsServer.GSNet.SeriesData.Series
        SeriesPV.SeriesName = "PV"
        SeriesPV.BindComponent(SeriesData.SeriesComponent.Scalar1, grdataProvider, "PV")

        SeriesPV.BindComponent(SeriesData.SeriesComponent.Scalar9, grdataProvider, "Date_time")
        SeriesSP.SeriesName = "Set_Point"
        SeriesSP.BindComponent(SeriesData.SeriesComponent.Scalar1, grdataProvider, "Set_Point")
        SeriesSP.BindComponent(SeriesData.SeriesComponent.Scalar9, grdataProvider, "Date_time")

        With VbChartWin1.Chart
            .RemoveAllSeries()
            VbChartWin1.Chart.Grid.AxisX.AxisMode = AxisMode.Automatic
            ' Both axes are set to log base 10 here, while the live and scroll redraws keep X
            ' linear.
            CType(VbChartWin1.Chart.Grid.AxisY, AxisLinear).AxisScale = AxisScaleType.LogBase10
            CType(VbChartWin1.Chart.Grid.AxisX, AxisLinear).AxisScale = AxisScaleType.LogBase10
            CType(VbChartWin1.Chart.Grid.AxisX, AxisLinear).MajorTickCount = CType(8, Integer)
            VbChartWin1.Chart.Grid.AxisX.GridLinesOn = False
            VbChartWin1.Chart.Grid.AxisY.GridLinesOn = False

            Dim intIndexPV As Integer = CType(.AddSeries(SeriesPV), Integer)
            ' The second LabelSeries assignment replaces the first, so the X labels come from the
            ' set point series' Date_time.
            CType(.Grid.AxisX, AxisBase).LabelSeries = SeriesPV
            Dim intIndexSP As Integer = CType(.AddSeries(SeriesSP), Integer)
            CType(.Grid.AxisX, AxisBase).LabelSeries = SeriesSP
            VbChartWin1.Chart.Grid.MarginAxisBottom = 130
            VbChartWin1.Chart.Grid.MarginAxisLeft = 50
            VbChartWin1.Chart.Grid.AxisX.LabelProperties.RotateAngle = 270 ' Reverse a força de texto para a vertical
            VbChartWin1.Chart.Grid.AxisX.GridLineProperties.Transparency = 50 'Plota as linhas vertical meio transparente

            VbChartWin1.Chart.Grid.AxisY.GridLinesOn = True
            VbChartWin1.Chart.Grid.AxisY.GridLineProperties.Transparency = 50

            CType(.Grid.AxisX, AxisBase).Color = Color.Black
            CType(.Grid.AxisY, AxisBase).Color = Color.Black

            CType(.Grid.AxisX, AxisBase).GridLineProperties.DashStyle = Drawing2D.DashStyle.DashDot
            CType(.Grid.AxisY, AxisBase).GridLineProperties.DashStyle = Drawing2D.DashStyle.DashDot

            .GetSeriesDrawing(intIndexSP).MarkerLine.Thickness = CType(0.5, Single)
            .GetSeriesDrawing(intIndexPV).MarkerLine.Thickness = CType(0.5, Single)

            Dim bln As Boolean = False
            .GetSeriesDrawing(intIndexSP).MarkerLabelsOn = bln
            .GetSeriesDrawing(intIndexPV).MarkerLabelsOn = bln

            .GetSeriesDrawing(intIndexSP).SymbolsOn = bln
            .GetSeriesDrawing(intIndexPV).SymbolsOn = bln

            With VbChartWin1.Chart.Legend
                .Border.BorderType = BorderType.None
                .Background.Color = Color.Transparent
                .Background.Transparency = 100
            End With
            .RecalcLayout()

        End With

        Dim strSQL As String = String.Empty
        ' Tooltip texts come from the same rows in Index order. A null value adds no entry, so
        ' list positions match marker positions only when no value is null.
        ReDim toolTips(1)
        For intIndexS = 0 To 1 Step 1
            toolTips(intIndexS) = New Specialized.StringCollection()
        Next intIndexS

        strSQL = "Select * From [" & strNomeEquipamento & "_Grafico] Where Sequencia = " & CStr(gstructDadosTrend.sintHistoricoSequencia) & " AND [Index] >= " & CStr(intMin) & " AND [Index] <= " & CStr(intMax) & " ORDER BY Index ASC ;"
        Dim dbBD As DAO.Database = UpgradeSupport.DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)
        Dim r As DAO.Recordset = dbBD.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
        If (Not r.EOF) Then
            While Not r.EOF
                If (IsDBNull(r.Fields("PV").Value) = False) Then
                    toolTips(0).Add("PV: " & r.Fields("PV").Value.ToString)
                End If
                If (IsDBNull(r.Fields("Set_Point").Value) = False) Then
                    toolTips(1).Add("SP: " & r.Fields("Set_Point").Value.ToString)
                End If
                r.MoveNext()
            End While
        End If
        r.Close()
        dbBD.Close()

        ' Saves the range the chart chose back into gstrucChart.
        gstrucChart.EsUsVMaxY = CType(CType(VbChartWin1.Chart.Grid.AxisY, AxisLinear).GetActiveMaxValue, Decimal)
        gstrucChart.EsUsVMinY = CType(CType(VbChartWin1.Chart.Grid.AxisY, AxisLinear).GetActiveMinValue, Decimal)
        gstrucChart.EsUsDivY = CType(CType(VbChartWin1.Chart.Grid.AxisY, AxisLinear).MajorTickCount, Decimal)

        gstrucChart.VerGridX = VbChartWin1.Chart.Grid.AxisX.GridLinesOn
        gstrucChart.VerGridY = VbChartWin1.Chart.Grid.AxisY.GridLinesOn
        Me.Refresh()
        ' Closed only after Me.Refresh has drawn the bound series; DoEvents then lets pending
        ' messages run.
        grdataProvider.CloseConnection()
        My.Application.DoEvents()
        Application.UseWaitCursor = False
        Exit Sub
' On error the provider is closed and the wait cursor is cleared; no message is shown.
RecalcScrollBarErro:
        grdataProvider.CloseConnection()
        Application.UseWaitCursor = False
    End Sub

    ''' <summary>
    ''' Redraws a window of the current history sequence centred on the scroll position, and shows
    ''' the stored PV and set point of the row at that position in the text boxes. It also resets
    ''' the bar range from the stored Index values.
    ''' </summary>
    Public Sub Sub_UpdateScrollBarGrafico(ByVal pintNewValue As Integer)
        Dim intSize As Integer = 0
        Dim intMin As Integer = 0
        Dim intMax As Integer = 0
        Dim intMeio As Integer = 0
        Dim r As DAO.Recordset
        Dim intIndexS As Integer = 0
        Dim intTipoEquip As Integer = 0
        Dim strNomeEquipamento As String = ""
        Dim strSQL As String = ""
        Dim intMenorIndex As Integer = 0
        On Error GoTo RecalcScrollBarErro
        ' A missing file, a window size of zero or less, or an empty sequence leaves the chart
        ' untouched.
        If (IsNothing(gstructDadosTrend.strPathFileHistoricoTrend) = True) Then
            Exit Sub
        End If
        If (gstructDadosTrend.strPathFileHistoricoTrend.Length = 0) Then
            Exit Sub
        End If
        If (gstrucChart.PontosJanela <= 0) Then
            Exit Sub
        End If
        fintQtdPontos = gstrucChart.PontosJanela
        Call Sub_GetIDandNomeEqui(intTipoEquip, strNomeEquipamento)
        If (gstructDadosTrend.sintSizeSequencia = 0) Then
            Exit Sub
        End If
        Dim dbBD As DAO.Database = UpgradeSupport.DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)

        ' Orders rows by IndexTotal and then Index, so the first row has the smallest Index and
        ' the last row has the largest.
        strSQL = "SELECT * FROM [" & strNomeEquipamento & "_Grafico] Where Sequencia = " & CStr(gstructDadosTrend.sintHistoricoSequencia) & " ORDER BY IndexTotal, Index ASC ;"
        r = dbBD.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If (Not r.EOF) Then
            r.MoveFirst()
            intMenorIndex = CType(r.Fields("Index").Value, Integer)
            r.MoveLast()
            intSize = CType(r.Fields("Index").Value, Integer) ' Pega maximo do scrollbar
            ' Also refreshes sintSizeSequencia with the largest stored Index.
            HScrollBar1.Minimum = intMenorIndex
            HScrollBar1.Maximum = intSize + 1 ' Faz com que o maior indice do recordset seja mapeado com o ultimo deslocamento do valor máximo do slider.
            gstructDadosTrend.sintSizeSequencia = intSize
        Else
            r.Close()
            dbBD.Close()
            Exit Sub
        End If
        r.Close()

        Dim SeriesSP As New GraphicsServer.GSNet.SeriesData.Series
        Dim SeriesPV As New GraphicsServer.GSNet.SeriesData.Series
        Dim SerieTempo As New GraphicsServer.GSNet.SeriesData.Series
        ' A sequence shorter than the window shrinks the window to match, in gstrucChart as well.
        ' Example: a largest Index of 40 with a 60-point window makes the window 40.
        If intSize < fintQtdPontos Then
            fintQtdPontos = intSize
            gstrucChart.PontosJanela = CInt(fintQtdPontos.ToString)
        End If
        ' CInt rounds halves to even, so 25 / 2 gives 12.
        intMeio = CInt(fintQtdPontos / 2) ' Ex: 60 /2= 30 (área verde)
        ' 1. Acha intMin
        intMin = pintNewValue - intMeio - 1
        ' Example: window 60, new value 100 and bar maximum 201 give intMin 69 and intMax 130;
        ' intMin is then recomputed below as 130 - 60 = 70.
        If intMin < 0 Then
            intMin = 0
        End If
        ' 2. Acha intMax
        intMax = pintNewValue + intMeio
        ' Near the end the window is pinned to the maximum. Example: a new value of 190 gives
        ' intMax 220, capped to 201, and intMin 141.
        If intMax > HScrollBar1.Maximum Then
            intMax = HScrollBar1.Maximum
        End If

        ' Caso o PV seja menor que 60, ajusta o max menor que fintQtdPontos há uma inconsistencia no grafico
        intMin = intMax - fintQtdPontos
        ' Near the start the window is cut short. Example: a new value of 10 gives intMax 40 and
        ' intMin 0, so only 41 rows are shown.
        If (intMin < 0) Then
            intMin = 0
        End If
        ' As in Sub_PlotSequencia, the series are bound to this provider, and the connection is
        ' closed after the chart is refreshed.
        Dim grdataProvider As New GraphicsServer.GSNet.SeriesData.OleDBDataProvider()

        grdataProvider.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstructDadosTrend.strPathFileHistoricoTrend

        grdataProvider.SelectString = "Select * From [" & strNomeEquipamento & "_Grafico] Where Sequencia = " & CStr(gstructDadosTrend.sintHistoricoSequencia) & " AND [Index] >= " & CStr(intMin) & " AND [Index] <= " & CStr(intMax) & " ORDER BY Index ASC ;"
        grdataProvider.OpenConnection()
        SeriesPV.SeriesName = "PV"
        SeriesPV.BindComponent(SeriesData.SeriesComponent.Scalar1, grdataProvider, "PV")
        SeriesPV.BindComponent(SeriesData.SeriesComponent.Scalar9, grdataProvider, "Date_time")
        SeriesSP.SeriesName = "Set_Point"
        SeriesSP.BindComponent(SeriesData.SeriesComponent.Scalar1, grdataProvider, "Set_Point")
        SeriesSP.BindComponent(SeriesData.SeriesComponent.Scalar9, grdataProvider, "Date_time")

        sub_SelectTipoGrafico()


        With VbChartWin1.Chart
            .RemoveAllSeries()
            VbChartWin1.Chart.Grid.AxisX.AxisMode = AxisMode.Automatic
            CType(VbChartWin1.Chart.Grid.AxisX, AxisLinear).AxisScale = AxisScaleType.Linear
            CType(VbChartWin1.Chart.Grid.AxisX, Axis2DLinear).AxisPosition = AxisPositionType.High
        End With
        VbChartWin1.Chart.Grid.AxisX.LabelFormatMask = "#0.##"
        VbChartWin1.Chart.Grid.AxisY.LabelFormatMask = "#0.##"
        ' Same scale rule as in FunblnUpdateChartWMP511: TipoEscala 1 keeps the user Y range, and
        ' any other value uses log base 10 and saves the chosen range.
        If (CType(gstrucChart.TipoEscala, Integer) = 1) Then
            CType(VbChartWin1.Chart.Grid.AxisY, AxisLinear).AxisScale = AxisScaleType.Linear
            CType(VbChartWin1.Chart.Grid.AxisY, AxisLinear).MaxAxisValueUser = CType(gstrucChart.EsUsVMaxY, Double)
            CType(VbChartWin1.Chart.Grid.AxisY, AxisLinear).MinAxisValueUser = CType(gstrucChart.EsUsVMinY, Double)
            CType(VbChartWin1.Chart.Grid.AxisY, AxisLinear).MajorTickCount = CType(gstrucChart.EsUsDivY, Integer)
            VbChartWin1.Chart.Grid.AxisX.GridLinesOn = gstrucChart.VerGridX
            VbChartWin1.Chart.Grid.AxisY.GridLinesOn = gstrucChart.VerGridY
        Else
            CType(VbChartWin1.Chart.Grid.AxisY, AxisLinear).AxisScale = AxisScaleType.LogBase10

            CType(VbChartWin1.Chart.Grid.AxisY, AxisLinear).MajorTickCount = CType(5, Integer)

            gstrucChart.EsUsVMaxY = CType(CType(VbChartWin1.Chart.Grid.AxisY, AxisLinear).GetActiveMaxValue, Decimal)
            gstrucChart.EsUsVMinY = CType(CType(VbChartWin1.Chart.Grid.AxisY, AxisLinear).GetActiveMinValue, Decimal)
            gstrucChart.EsUsDivY = CType(CType(VbChartWin1.Chart.Grid.AxisY, AxisLinear).MajorTickCount, Decimal)

            gstrucChart.VerGridX = VbChartWin1.Chart.Grid.AxisX.GridLinesOn
            gstrucChart.VerGridY = VbChartWin1.Chart.Grid.AxisY.GridLinesOn
        End If
        CType(VbChartWin1.Chart.Grid.AxisX, AxisLinear).MajorTickCount = CType(8, Integer)

        ' PV is added first, as drawing 0, to match toolTips(0). The set point series supplies the
        ' X labels because its LabelSeries assignment comes last.
        Dim intIndexPV As Integer = CType(VbChartWin1.Chart.AddSeries(SeriesPV), Integer)
        CType(VbChartWin1.Chart.Grid.AxisX, AxisBase).LabelSeries = SeriesPV
        Dim intIndexSP As Integer = CType(VbChartWin1.Chart.AddSeries(SeriesSP), Integer)
        CType(VbChartWin1.Chart.Grid.AxisX, AxisBase).LabelSeries = SeriesSP
        VbChartWin1.Chart.Grid.AxisBackground.Color() = gstrucChart.CorFundo
        VbChartWin1.Chart.Grid.MarginAxisBottom = 130
        VbChartWin1.Chart.Grid.MarginAxisLeft = 50
        VbChartWin1.Chart.Grid.AxisX.LabelProperties.RotateAngle = 270 ' Reverse a força de texto para a vertical
        VbChartWin1.Chart.Grid.AxisX.GridLineProperties.Transparency = 50 'Plota as linhas vertical meio transparente

        ' In log mode the Y grid lines are turned on regardless of gstrucChart.VerGridY.
        If gstrucChart.TipoEscala <> 1 Then VbChartWin1.Chart.Grid.AxisY.GridLinesOn = True
        VbChartWin1.Chart.Grid.AxisY.GridLineProperties.Transparency = 50

        CType(VbChartWin1.Chart.Grid.AxisX, AxisBase).Color = Color.Black
        CType(VbChartWin1.Chart.Grid.AxisY, AxisBase).Color = Color.Black

        CType(VbChartWin1.Chart.Grid.AxisX, AxisBase).GridLineProperties.DashStyle = Drawing2D.DashStyle.DashDot
        CType(VbChartWin1.Chart.Grid.AxisY, AxisBase).GridLineProperties.DashStyle = Drawing2D.DashStyle.DashDot

        VbChartWin1.Chart.GetSeriesDrawing(intIndexSP).MarkerLine.Thickness = 1
        VbChartWin1.Chart.GetSeriesDrawing(intIndexPV).MarkerLine.Thickness = 1

        Dim bln As Boolean = False
        If gstrucChart.VerValor = True Then
            bln = True
        Else
            bln = False
        End If

        VbChartWin1.Chart.GetSeriesDrawing(intIndexSP).MarkerLabelsOn = bln
        VbChartWin1.Chart.GetSeriesDrawing(intIndexPV).MarkerLabelsOn = bln

        If gstrucChart.VerMarcador = True Then
            bln = True
        Else
            bln = False
        End If

        VbChartWin1.Chart.GetSeriesDrawing(intIndexSP).SymbolsOn = bln
        VbChartWin1.Chart.GetSeriesDrawing(intIndexPV).SymbolsOn = bln

        With VbChartWin1.Chart.Legend
            .Border.BorderType = BorderType.None
            .Background.Color = Color.Transparent
            .Background.Transparency = 100
        End With
        VbChartWin1.Chart.RecalcLayout()

        ' The row whose Index equals the scroll position supplies the text box values; a null
        ' field leaves its box as it was.
        strSQL = "SELECT * FROM [" & strNomeEquipamento & "_Grafico] WHERE Sequencia = " & CStr(gstructDadosTrend.sintHistoricoSequencia) & " AND Index = " & CStr(pintNewValue) & " ;"
        r = dbBD.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
        If (Not r.EOF) Then

            If Not IsDBNull(r.Fields("PV").Value) Then
                fArrayOfTextBoxWMP511(1).Text = CStr(r.Fields("PV").Value)
            End If
            If Not IsDBNull(r.Fields("Set_Point").Value) Then
                fArrayOfTextBoxWMP511(2).Text = CStr(r.Fields("Set_Point").Value)
            End If
        End If
        r.Close()

        ' Rebuilt from the same Index range as the plotted window.
        ReDim toolTips(1)
        For intIndexS = 0 To 1 Step 1
            toolTips(intIndexS) = New Specialized.StringCollection()
        Next intIndexS

        strSQL = "Select * From [" & strNomeEquipamento & "_Grafico] Where Sequencia = " & CStr(gstructDadosTrend.sintHistoricoSequencia) & " AND [Index] >= " & CStr(intMin) & " AND [Index] <= " & CStr(intMax) & " ORDER BY Index ASC ;"
        r = dbBD.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
        If (Not r.EOF) Then
            While Not r.EOF
                If (IsDBNull(r.Fields("PV").Value) = False) Then
                    toolTips(0).Add("PV: " & r.Fields("PV").Value.ToString)
                End If
                If (IsDBNull(r.Fields("Set_Point").Value) = False) Then
                    toolTips(1).Add("SP: " & r.Fields("Set_Point").Value.ToString)
                End If
                r.MoveNext()
            End While
        End If
        r.Close()
        dbBD.Close()
        dbBD = Nothing

        ' The Y range chosen by the chart is saved back, so a later switch to TipoEscala 1 starts
        ' from it.
        gstrucChart.EsUsVMaxY = CType(CType(VbChartWin1.Chart.Grid.AxisY, AxisLinear).GetActiveMaxValue, Decimal)
        gstrucChart.EsUsVMinY = CType(CType(VbChartWin1.Chart.Grid.AxisY, AxisLinear).GetActiveMinValue, Decimal)
        gstrucChart.EsUsDivY = CType(CType(VbChartWin1.Chart.Grid.AxisY, AxisLinear).MajorTickCount, Decimal)

        gstrucChart.VerGridX = VbChartWin1.Chart.Grid.AxisX.GridLinesOn
        gstrucChart.VerGridY = VbChartWin1.Chart.Grid.AxisY.GridLinesOn
        Me.Refresh()
        grdataProvider.CloseConnection()
        Exit Sub
' On error, the provider and the database are closed and the message is shown.
RecalcScrollBarErro:
        If grdataProvider IsNot Nothing Then grdataProvider.CloseConnection()
        If dbBD IsNot Nothing Then dbBD.Close()
        MsgBox(Err.Description, vbCritical)
    End Sub

    ''' <summary>
    ''' Ends a live run by re-enabling the buttons and frmMain's online timer and clearing bit 4 so
    ''' the form may close. It also sets the bar range to the first and last Index of the current
    ''' sequence so the run can be browsed.
    ''' </summary>
    Private Sub cmdStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStop.Click
        '' Coloca em Stop o Grafico
        cmdStart.Enabled = True
        cmdHistorico.Enabled = True
        cmdClose.Enabled = True
        frmMain.tmrOnLineComm.Enabled = True
        ' Clears only bit 4 and keeps the other status bits.
        gintOnLineStatus = gintOnLineStatus And Not 4
        fblnIsParar = True
        HScrollBar1.Enabled = True
        Dim r As DAO.Recordset
        Dim strSQL As String = ""
        Dim intMenorIndex As Integer = 0
        Dim intSize As Integer = 0
        Dim intTipoEquip As Integer = 0
        Dim strNomeEquipamento As String = ""

        Call Sub_GetIDandNomeEqui(intTipoEquip, strNomeEquipamento)

        Dim dbBD As DAO.Database = UpgradeSupport.DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)
        ' Needs a history file path. The first and last rows in IndexTotal order give the bar
        ' range.
        strSQL = "SELECT * FROM [" & strNomeEquipamento & "_Grafico] Where Sequencia = " & CStr(gstructDadosTrend.sintHistoricoSequencia) & " ORDER BY IndexTotal ASC ;"
        r = dbBD.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If (Not r.EOF) Then
            r.MoveFirst()
            intMenorIndex = CType(r.Fields("Index").Value, Integer)
            r.MoveLast()
            intSize = CType(r.Fields("Index").Value, Integer) ' Pega maximo do scrollbar
            HScrollBar1.Minimum = intMenorIndex
            HScrollBar1.Maximum = intSize
            gstructDadosTrend.sintSizeSequencia = intSize
        End If

        r.Close()
        dbBD.Close()

        ' Cleared last, after the bar range is set.
        gblnIsCyclic = False
    End Sub

    ''' <summary>
    ''' The form stays open while a trend is running, since FormClosing cancels while bit 4 is set.
    ''' </summary>
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        tmrTrendWMP511.Enabled = False
        gblnIsCommPolling.IsCommPoll = False
        Me.Close()
    End Sub

    Private Sub chkPV_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPV.CheckedChanged
    End Sub

    ''' <summary>
    ''' Lets through backspace (8) and the digits 0 to 9 (48 to 57). Any other key is replaced by
    ''' character 0, which drops it, and a beep sounds.
    ''' </summary>
    Private Sub txtVarredura_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar)) ' Bloquear campo para incluir qualquer letra
        If KeyAscii <> 8 Then
            If Not ((KeyAscii > 47) And (KeyAscii < 58)) Then
                e.KeyChar = ChrW(0)
                Beep()
            End If
        End If
    End Sub

    Private Sub txtVarredura_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Same digit-only filter as txtVarredura_KeyPress.
    ''' </summary>
    Private Sub txtQtdPontos_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar)) ' Bloquear campo para incluir qualquer letra
        If KeyAscii <> 8 Then
            If Not ((KeyAscii > 47) And (KeyAscii < 58)) Then
                e.KeyChar = ChrW(0)
                Beep()
            End If
        End If
    End Sub

    Private Sub txtQtdPontos_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub cmdEscUser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEscUser.Click
        frmEscalaUsuarioTrend.Show()
    End Sub

    Private Sub VbChartWin1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VbChartWin1.Load

    End Sub

    ''' <summary>
    ''' Handles drag zoom. Button down on the grid stores the start in pixels and in data values;
    ''' button up erases the last rectangle, takes the end from the last move and calls ZoomGraph.
    ''' </summary>
    Private Sub VbChartWin1_MouseClickChartEvent(ByVal sender As Object, ByVal e As Charting.ChartMouseEventArgs) Handles VbChartWin1.MouseClickChartEvent
        With e
            ' The sender type name is compared as text, without regard to case. Clicks elsewhere
            ' on the chart cancel any zoom in progress.
            If (.SenderType.ToString() = "GraphicsServer.GSNet.Charting.Grid") Then
                'Sets start position for rectangle when click occurs
                If (.ButtonState = GraphicsServer.GSNet.Charting.ButtonState.Down) Then

                    'When dragging use mouse down to initiate rect
                    MouseStartPos.X = .ChartPoint.X
                    MouseStartPos.Y = .ChartPoint.Y

                    ' CurrMousePos at -1 marks that no rectangle has been drawn yet for this drag.
                    ZoomStartClick = True
                    CurrMousePos.X = -1
                    CurrMousePos.Y = -1

                    'Set start data point values for zoom referance
                    DataRangeStart.X = CType(CType(.AxisValues.XValue, Decimal), Single)
                    ' The data values of the clicked point become the zoom start.
                    DataRangeStart.Y = CType(CType(.AxisValues.YValue, Decimal), Single)
                ElseIf (.ButtonState = GraphicsServer.GSNet.Charting.ButtonState.Up) Then
                    'Clear rectangle if it exists    
                    If (CurrMousePos.X <> -1) Then
                        Dim currentCursorPosition As New Point()
                        currentCursorPosition.X = .ChartPoint.X
                        currentCursorPosition.Y = .ChartPoint.Y
                        ' Erases the frame left on screen by drawing it again.
                        DrawReversibleRectangle(MouseStartPos, CurrMousePos)
                    End If
                    CurrMousePos.X = -1
                    CurrMousePos.Y = -1
                    MouseStartPos.X = -1
                    MouseStartPos.Y = -1
                    ' The end comes from CurrDataPos, the last position seen by the move handler,
                    ' so a release without any move uses whatever position was tracked before.
                    DataRangeEnd.X = CurrDataPos.X
                    DataRangeEnd.Y = CurrDataPos.Y

                    ' Only a drag that began on the grid zooms; a button up without a matching
                    ' button down does nothing.
                    If (ZoomStartClick = True) Then
                        ZoomGraph()
                    End If
                    'Reset after mouse up
                    ZoomStartClick = False ' Desabilita Zoom

                End If
            Else
                ' Re-lays out the chart and drops any drag in progress.
                VbChartWin1.Chart.RecalcLayout()
                ZoomStartClick = False
            End If
        End With
    End Sub

    ''' <summary>
    ''' While a drag is active, erases the previous rectangle and draws a new one to the cursor. On
    ''' every move over a Line2D grid it also tracks the data position used as the zoom end.
    ''' </summary>
    Private Sub VbChartWin1_MouseMoveChartEvent(ByVal sender As Object, ByVal e As Charting.ChartMouseEventArgs) Handles VbChartWin1.MouseMoveChartEvent
        Dim cursorPosition As New Point(e.ChartPoint.X, e.ChartPoint.Y)
        With e
            'Track cursor data position.
            cursorPosition.X = e.ChartPoint.X
            cursorPosition.Y = e.ChartPoint.Y

            If (.SenderType.ToString() = "GraphicsServer.GSNet.Charting.Grid" And sender.Equals(VbChartWin1)) Then

                ' Both the rectangle and the position tracking work only for Line2D charts, so
                ' with other chart types CurrDataPos is not updated.
                If (VbChartWin1.Chart.ChartType.Equals(ChartType.Line2D)) Then
                    If ZoomStartClick = True Then
                        'Erase the last rectangle               
                        If Not CurrMousePos.X = -1 Then
                            ' The old frame is drawn again to remove it before the new one
                            ' appears.
                            DrawReversibleRectangle(MouseStartPos, CurrMousePos)
                        End If
                        'Save the new current mouse position.
                        CurrMousePos = cursorPosition
                        DrawReversibleRectangle(MouseStartPos, cursorPosition)
                    End If
                    'Track cursor data position for zooming.
                    CurrDataPos.X = CType(.AxisValues.XValue, Single)
                    CurrDataPos.Y = CType(.AxisValues.YValue, Single)
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Only changes gstrucChart, so the next live update or scroll redraw uses a 60-point window
    ''' and log scale on Y.
    ''' </summary>
    Private Sub cmdZoomOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZoomOut.Click
        gstrucChart.PontosJanela = 60 'Restaura valores iniciais do grafico.
        gstrucChart.TipoEscala = 0
    End Sub


End Class
