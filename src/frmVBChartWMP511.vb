' Plots a live trend of two process values, PV and set point, keeps a rolling window of readings
' in sArray, appends each sample to a history database, and lets the user scroll, zoom and hover
' over stored samples. cmdStart_Click sizes the window and picks the next sequence number. Each
' later FunblnUpdateChartWMP511 call then shifts the window, reads new values, redraws both series
' and writes one record. After cmdStop_Click, scrolling reloads a stored window through
' Sub_UpdateScrollBarGrafico. Settings are shared through gstrucChart and gstructDadosTrend, and
' each of the three plotting routines rebuilds toolTips in series order, PV first.
Option Compare Text

Imports GraphicsServer.GSNet.Charting
Imports GraphicsServer.GSNet.SeriesData
Imports Microsoft.VisualBasic.Compatibility

Public Class frmVBChartWMP511

    ''' <summary>
    ''' Index 1 holds the PV check box or text box and index 2 the set-point one.
    ''' Sub_InitializefrmVBChartWMP511 sizes both arrays to 2 and leaves index 0 empty, so every
    ''' loop over them starts at 1.
    ''' </summary>
    Public fArrayOfCheckBoxWMP511() As CheckBox
    Public fArrayOfTextBoxWMP511() As TextBox

    ''' <summary>
    ''' Sweep period in milliseconds. The same shared value becomes tmrTrendWMP511.Interval in
    ''' Funbln_RefreshQtdChannelEnabled and is stored in the Varredura column of each history
    ''' record.
    ''' </summary>
    Private fintVarredura As Integer = 0
    ''' <summary>
    ''' Number of samples in the rolling window. sArray has fintQtdPontos + 1 rows, and the last row
    ''' takes the newest sample.
    ''' </summary>
    Private fintQtdPontos As Integer = 0

    ''' <summary>
    ''' Written unchanged into the Tipo_Grafico column of each history record;
    ''' Sub_InitializefrmVBChartWMP511 sets it to 2.
    ''' </summary>
    Private fintTypeOfChart As Integer = 0

    ''' <summary>
    ''' Rolling window of samples held as text. Column 0 holds the time stamp and columns 1 to
    ''' fintNumOfChan hold the selected channel values. Row 0 is the oldest and row fintQtdPontos
    ''' the newest. Numeric zeros assigned here are stored as the string "0".
    ''' </summary>
    Private sArray(,) As String   '(iQtdPontos, iNumOfChan)
    Public fintStart As Short

    ''' <summary>
    ''' Count of checked channel boxes, from 0 to 2. It is also the highest column index of sArray
    ''' and sVecCanalSelected.
    ''' </summary>
    Private fintNumOfChan As Integer
    ''' <summary>
    ''' These values, with the two Before fields below, come from the previous
    ''' Funbln_RefreshQtdChannelEnabled call. Comparing against them decides whether sArray is
    ''' cleared, reloaded from history or kept. They start at 0, so the first refresh after the form
    ''' opens with a channel checked takes the cleared-array path.
    ''' </summary>
    Private fintNumOfChanBefore As Integer

    Private fintVarreduraBefore As Integer
    Private fintQtdPontosBefore As Integer

    ''' <summary>
    ''' Maps each sArray column to its channel: 1 means PV, 2 set point and 0 unassigned. It is
    ''' rebuilt with fintNumOfChan + 1 entries before each fill, so column 0, the time stamp, stays
    ''' 0.
    ''' </summary>
    Private sVecCanalSelected() As Integer
    ''' <summary>
    ''' Latest reading per channel, with index 1 used for PV and index 2 for set point.
    ''' Funbln_GetQtdChannelEnabled sizes it, so it must run before any reading is stored here.
    ''' </summary>
    Private fVecValorLeitura() As strPrmLeitura
    ''' <summary>
    ''' Sequence number written into every history record of the current run, one above the last
    ''' stored sequence.
    ''' </summary>
    Private fintSequencia As Integer = 0
    ''' <summary>
    ''' Position of the next record inside the current sequence; it starts at 0 and is incremented
    ''' after each write. fintIndexTotal instead continues across sequences from the last stored
    ''' IndexTotal.
    ''' </summary>
    Private fintIndex As Integer = 0
    Private fintIndexTotal As Integer = 0
    Private fintNumberOfSequency As Integer = 0
    Private fblnFlagHistorico As Boolean = False

    Private fblnIsParar As Boolean = False

    ''' <summary>
    ''' State for drag-to-zoom. The pixel positions drive the inverted rectangle on screen.
    ''' DataRangeStart, CurrDataPos and DataRangeEnd hold the axis values that ZoomGraph turns into
    ''' the new range. CurrMousePos.X = -1 means no rectangle is on screen yet.
    ''' </summary>
    Private MouseStartPos As New Point(0, 0)
    Private CurrMousePos As New Point(0, 0)
    Private ZoomStartClick As Boolean = False
    Private DataRangeStart As New PointF(0, 0)
    Private CurrDataPos As New PointF(0, 0)
    Private DataRangeEnd As New PointF(0, 0)
    ''' <summary>
    ''' Extremes of the first two series over their first 100 points, found once in the constructor;
    ''' CheckDataValue clamps zoom bounds to them.
    ''' </summary>
    Private seriesMinX As Double
    Private seriesMinY As Double
    Private seriesMaxX As Double
    Private seriesMaxY As Double

    ''' <summary>
    ''' Single annotation reused for every hover tip and found in the chart's list by the name
    ''' HoverAnnotation.
    ''' </summary>
    Dim hoverAnnotation As Annotation = Nothing
    ''' <summary>
    ''' Series and data point of the tip shown before, and below those of the tip being shown; -1
    ''' means none. timer1_Tick moves current into previous, so hovering the same marker again right
    ''' after its tip expired does not show it again.
    ''' </summary>
    Private prevHoverSeries As Integer = -1, prevHoverDataPoint As Integer = -1
    Private curHoverSeries As Integer = -1, curHoverDataPoint As Integer = -1
    ''' <summary>
    ''' One string collection per series, index 0 for PV and 1 for set point, with one entry per
    ''' plotted value. SetChartToolTip reads the entry at the hovered data point.
    ''' </summary>
    Dim toolTips() As Collections.Specialized.StringCollection

    ''' <summary>
    ''' Sets the MDI parent and reads the series extremes before the Load event runs
    ''' Sub_InitializefrmVBChartWMP511, which removes all series. The extremes therefore describe
    ''' the chart as built by InitializeComponent.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        Me.MdiParent = frmMain
        frmMain.Show()

        ZoomStartClick = False

        FindMinMaxSeriesValues()

        FormatChart()

    End Sub

    Private Sub FindMinMaxSeriesValues()

        ' Reads the first two series drawings, so the chart must already hold at least two series
        ' at this point.
        Dim loadSer As Series = Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(0).GetSeries
        Dim unloadSer As Series = Me.VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(1).GetSeries
        Dim minLoadX, maxLoadX, minLoadY, maxLoadY As Double
        Dim minUnloadX, maxUnloadX, minUnloadY, maxUnloadY As Double

        ' Only points 0 to 99 are scanned. The minimum and maximum of both series are then merged,
        ' so one box covers both.
        loadSer.FindMinMaxValues(SeriesComponent.XArray, 0, 99, minLoadX, maxLoadX)
        loadSer.FindMinMaxValues(SeriesComponent.YArray, 0, 99, minLoadY, maxLoadY)

        unloadSer.FindMinMaxValues(SeriesComponent.XArray, 0, 99, minUnloadX, maxUnloadX)
        unloadSer.FindMinMaxValues(SeriesComponent.YArray, 0, 99, minUnloadY, maxUnloadY)

        Me.seriesMinX = Math.Min(minLoadX, minUnloadX)
        Me.seriesMaxX = Math.Max(maxLoadX, maxUnloadX)
        Me.seriesMinY = Math.Min(minLoadY, minUnloadY)
        Me.seriesMaxY = Math.Max(maxLoadY, maxUnloadY)

    End Sub 'FindMinMaxSeriesValues 

    ''' <summary>
    ''' Turns on the chart click and move events that drive drag-to-zoom.
    ''' </summary>
    Private Sub FormatChart()
        Me.VbChartWin1.Chart.ChartEventsToEnable.EnableChartMouseClickEvent = True
        Me.VbChartWin1.Chart.ChartEventsToEnable.EnableChartMouseMoveEvent = True
    End Sub 'FormatChart 

    ''' <summary>
    ''' Sets the scrollbar range from the series extremes, then lets recalcScrollBar place the
    ''' thumb. The Y extremes are assigned after the X ones, so the Y range is the one that remains.
    ''' </summary>
    Private Sub SetUpScroller()

        Me.HScrollBar1.Minimum = CInt(Me.seriesMinX)
        Me.HScrollBar1.Maximum = CInt(Me.seriesMaxX)

        Me.HScrollBar1.Minimum = CInt(Me.seriesMinY)
        Me.HScrollBar1.Maximum = CInt(Me.seriesMaxY)
        Me.HScrollBar1.SmallChange = 1

        Me.HScrollBar1.SmallChange = 1
        recalcScrollBar()

    End Sub 'SetUpScroller 

    Private Sub recalcScrollBar()
        ' recalc Position and the LargeChange property after zooming 
        Dim newValue As Integer = CInt(Me.VbChartWin1.Chart.Grid.AxisX.MinAxisValueUser)
        Dim newLargeChange As Integer = CInt(Me.VbChartWin1.Chart.Grid.AxisX.MaxAxisValueUser)
        Dim newYValue As Integer = CInt(Me.VbChartWin1.Chart.Grid.AxisY.MinAxisValueUser)
        Dim newYLargeChange As Integer = CInt(Me.VbChartWin1.Chart.Grid.AxisY.MaxAxisValueUser)

        ' The thumb size is the width of the user X range and its position is the range start,
        ' raised to the scrollbar minimum when lower. Example: a user range of 20 to 50 gives
        ' LargeChange 30 and Value 20.
        Me.HScrollBar1.LargeChange = Math.Abs(newLargeChange - newValue)

        If (newValue < Me.HScrollBar1.Minimum) Then
            Me.HScrollBar1.Value = Me.HScrollBar1.Minimum
        Else
            Me.HScrollBar1.Value = newValue
        End If

    End Sub 'recalcScrollBar 

    ''' <summary>
    ''' Turns the dragged rectangle into a new view. The X span scales the number of points shown,
    ''' in history mode it also moves the plotted start and end points, and the Y span becomes a
    ''' fixed user scale.
    ''' </summary>
    Private Sub ZoomGraph()

        Dim minX As Decimal = DataRangeStart.X
        Dim maxX As Decimal = DataRangeEnd.X

        ' The bounds are swapped so the range runs upward whatever the drag direction; the same is
        ' done for Y below.
        If (minX > maxX) Then
            minX = DataRangeEnd.X
            maxX = DataRangeStart.X
        End If

        Dim minY As Decimal = DataRangeStart.Y
        Dim maxY As Decimal = DataRangeEnd.Y

        If (minY > maxY) Then
            minY = DataRangeEnd.Y
            maxY = DataRangeStart.Y
        End If

        Dim dDeltaPonto As Decimal = 0
        Dim iOldPontos As Integer
        Dim iOldPontoIniciao, iOldPontoFinal As Integer

        Dim iIniPontos, iPontosJanela As Integer

        iIniPontos = 0
        iPontosJanela = 0

        iIniPontos = gstrucChart.PlotPontoInicial
        iPontosJanela = gstrucChart.PontosJanela

        ' The window shrinks in proportion to the selected share of the X axis. Example: 60 points
        ' with X selected from 10 to 40 on an axis whose active maximum is 60 gives 60 * 30 / 60 =
        ' 30 points. A result of 2 or less becomes 2.
        iOldPontos = CType(gstrucChart.PontosJanela * (maxX - minX) / Me.VbChartWin1.Chart.Grid.AxisX.GetActiveMaxValue, Integer)

        If iOldPontos > 2 Then
            gstrucChart.PontosJanela = iOldPontos
        Else
            gstrucChart.PontosJanela = 2
            iOldPontos = 2
        End If

        ' Only when the history button shows the text GetStrings(149 + gintLanguage) are the
        ' plotted start and end points moved; otherwise only the window size and the Y axis
        ' change.
        If StrComp(cmdHistorico.Text, GetStrings(149 + gintLanguage), vbTextCompare) = 0 Then

            ' The offsets use the window size from before the zoom and are added to the old start.
            ' Example: old window 60, start 100, X from 10 to 40 on a 60-wide axis gives points
            ' 110 to 140 and a sequence size of 30.
            iOldPontoIniciao = CType(iPontosJanela * minX / Me.VbChartWin1.Chart.Grid.AxisX.GetActiveMaxValue, Integer)
            iOldPontoFinal = CType(iPontosJanela * maxX / Me.VbChartWin1.Chart.Grid.AxisX.GetActiveMaxValue, Integer)

            gstrucChart.PlotPontoInicial = iOldPontoIniciao + iIniPontos
            gstrucChart.PlotPontoFinal = iOldPontoFinal + iIniPontos

            gstructDadosTrend.sintSizeSequencia = gstrucChart.PlotPontoFinal - gstrucChart.PlotPontoInicial

        End If

        ' A click without a drag leaves a zero span, and the Y axis is then left as it was.
        ' TipoEscala = 1 makes later live refreshes apply EsUsVMinY and EsUsVMaxY instead of the
        ' automatic scale.
        If (minX <> maxX) And (minY <> maxY) Then

            Me.VbChartWin1.Chart.Grid.AxisY.MinAxisValueUser = CType(minY, Double)
            Me.VbChartWin1.Chart.Grid.AxisY.MaxAxisValueUser = CType(maxY, Double)

            gstrucChart.EsUsVMaxY = CType(Me.VbChartWin1.Chart.Grid.AxisY.MaxAxisValueUser, Decimal)
            gstrucChart.EsUsVMinY = CType(Me.VbChartWin1.Chart.Grid.AxisY.MinAxisValueUser, Decimal)
            gstrucChart.TipoEscala = 1
            Me.VbChartWin1.Chart.RecalcLayout()
        End If

    End Sub 'ZoomGraph 

    ''' <summary>
    ''' Clamps a selected range to the series extremes in place, comparing each bound as Double.
    ''' Example: a minX of -5 with seriesMinX 0 becomes 0, while a minX of 3 is kept.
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
    ''' Draws or erases a dashed frame by inverting screen pixels, so calling it twice with the same
    ''' corners removes it. The mouse handlers depend on that to move the rectangle without
    ''' repainting the chart.
    ''' </summary>
    Private Sub DrawReversibleRectangle(ByVal p1 As Point, ByVal p2 As Point)
        ' Convert the chart coordinates to screen coordinates
        p1 = Me.VbChartWin1.PointToScreen(p1)
        p2 = Me.VbChartWin1.PointToScreen(p2)

        Dim rc As Rectangle
        ' The corners are normalised so width and height are never negative, whichever way the
        ' mouse was dragged.
        If (p1.X < p2.X) Then
            rc.X = p1.X
            rc.Width = p2.X - p1.X
        Else
            rc.X = p2.X
            rc.Width = p1.X - p2.X
        End If

        If (p1.Y < p2.Y) Then
            rc.Y = p1.Y
            rc.Height = p2.Y - p1.Y
        Else
            rc.Y = p2.Y
            rc.Height = p1.Y - p2.Y
        End If
        ControlPaint.DrawReversibleFrame(rc, Color.Black, FrameStyle.Dashed)
    End Sub 'DrawReversibleRectangle 

    ''' <summary>
    ''' The loop only checks that the hovered drawing belongs to this chart. While Timer1 runs, a
    ''' tip is already up, so new hovers are ignored until the tick removes it two seconds later.
    ''' </summary>
    Private Sub Chart_MouseHoverMarkerEvent(ByVal sender As Object, ByVal e As MarkerMouseEventArgs)
        ' Is the chart an instance of the class that contains this event
        Dim chartObject As Chart = Me.VbChartWin1.Chart

        ' Test if there is a Series Drawing that has the Marker that is hovered
        ' over, if so highlight the Marker and in the tooltip display the HoverText 
        Dim matchSer As SeriesDrawing = Nothing
        Dim matchSpace As Integer
        For matchSpace = 0 To chartObject.SeriesDrawingList.Count - 1
            If chartObject.GetSeriesDrawing(matchSpace) Is e.SeriesDrawing Then
                matchSer = e.SeriesDrawing
                Exit For
            End If
        Next matchSpace
        ' if there is a match proceed 
        If Not matchSer Is Nothing Then
            If Timer1.Enabled = False Then
                Timer1.Interval = 2000
                SetChartToolTip(e)

                Timer1.Start()
            End If
        End If

    End Sub 'Chart_MouseHoverMarkerEvent 

    ''' <summary>
    ''' Finds the series position of the hovered drawing by name and compares it with the previous
    ''' tip. If they differ, it sizes and places the shared annotation at the cursor.
    ''' </summary>
    Private Sub SetChartToolTip(ByVal e As MarkerMouseEventArgs)

        ' Is the chart an instance of the class that contains this event
        Dim chartObject As Chart = Me.VbChartWin1.Chart
        Dim matchSer As SeriesDrawing = Nothing
        Dim matchSpace As Integer = -1
        Dim i As Integer
        For i = 0 To chartObject.SeriesDrawingList.Count - 1
            If chartObject.GetSeriesDrawing(i).SeriesName Is e.SeriesDrawing.SeriesName Then
                matchSer = chartObject.GetSeriesDrawing(i)
                matchSpace = i
                Exit For
            End If
        Next i

        If Not matchSer Is Nothing Then
            ' set the hover text 
            curHoverDataPoint = e.DataPoint
            curHoverSeries = matchSpace

            '' display hover tips only if the datapoint/series
            '' is different from the previous one
            If (((curHoverDataPoint = prevHoverDataPoint) And (curHoverSeries <> prevHoverSeries)) Or _
                ((curHoverSeries = prevHoverSeries) And (curHoverDataPoint <> prevHoverDataPoint)) Or _
                ((curHoverDataPoint <> prevHoverDataPoint) And (curHoverSeries <> prevHoverSeries))) Then

                ' The test above holds whenever either the series or the point differs from the
                ' previous tip. Here the index must also fall inside the collection, since
                ' toolTips can hold fewer entries than the series has points; for example, a
                ' history plot adds no entry for a null value.
                If (toolTips(curHoverSeries).Count <> 0) And (toolTips(curHoverSeries).Count > e.DataPoint) Then
                    Dim tipText As String = toolTips(curHoverSeries)(e.DataPoint)

                    '' Create hover annotation if it is not created yet 
                    If hoverAnnotation Is Nothing Then
                        ' Created once and reused; only its text, size and location change between
                        ' hovers.
                        hoverAnnotation = New Annotation()
                        hoverAnnotation.TextFormat.Font = New System.Drawing.Font("Arial", 10, FontStyle.Regular)
                    End If
                    ' Set the tip text and the size 
                    hoverAnnotation.Text = tipText
                    hoverAnnotation.TextFormat.TextRenderingMode = System.Drawing.Text.TextRenderingHint.SystemDefault
                    ' The tip is sized to the text measured with the form's graphics, and the
                    ' Graphics object is disposed straight after measuring.
                    Dim g As System.Drawing.Graphics = Me.CreateGraphics
                    Dim toolTipSize As System.Drawing.SizeF = g.MeasureString(tipText, hoverAnnotation.TextFormat.Font)
                    g.Dispose()
                    hoverAnnotation.Size = New Size(CInt(toolTipSize.Width), CInt(toolTipSize.Height))
                    hoverAnnotation.Location = New Point(e.ChartPoint.X, e.ChartPoint.Y)

                    hoverAnnotation.Background.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.ColorBackground
                    hoverAnnotation.Background.Color = Color.LightGoldenrodYellow
                    hoverAnnotation.Border.BorderType = GraphicsServer.GSNet.Charting.BorderType.TextBase
                    hoverAnnotation.Border.SimpleColor = Color.Black
                    hoverAnnotation.Border.SimpleWidth = 1
                    hoverAnnotation.Name = "HoverAnnotation"

                    Dim foundTipAnnotation As Boolean
                    foundTipAnnotation = False
                    ' The annotation is added only if none named HoverAnnotation is already in the
                    ' list, so the shared object is not added twice while a tip is shown.
                    Dim enumerator As System.Collections.IEnumerator = chartObject.AnnotationList.GetEnumerator()
                    Dim foundChartPoint As Annotation
                    While enumerator.MoveNext()
                        foundChartPoint = _
                            CType(enumerator.Current, GraphicsServer.GSNet.Charting.Annotation)
                        If (foundChartPoint.Name = "HoverAnnotation") Then
                            foundTipAnnotation = True
                            Exit While
                        End If
                    End While
                    If (Not foundTipAnnotation) Then
                        chartObject.AnnotationList.Add(hoverAnnotation)
                    End If

                    '' recalc after every implementation
                    chartObject.RecalcLayout()
                End If
            End If
        End If

    End Sub 'SetChartToolTip 

    ''' <summary>
    ''' Stopping the timer first makes each tick one-shot. After removing the tip, it records the
    ''' shown series and point as previous, so the same marker is not shown again at once.
    ''' </summary>
    Private Sub timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Dim found As Boolean = False
        Timer1.Stop()

        ' Is the chart an instance of the class that contains this event
        Dim chartObject As Chart = Me.VbChartWin1.Chart

        ' Remove the annotation object 
        Dim j As Integer
        Dim toolTipIndx As Integer = -1
        Dim annot As Annotation
        ' Only the first annotation named HoverAnnotation is removed.
        For j = 0 To chartObject.AnnotationList.Count - 1
            annot = CType(chartObject.AnnotationList(j), Annotation)
            If (annot.Name = "HoverAnnotation") Then
                found = True
                toolTipIndx = j
                Exit For
            End If
        Next j
        If (found) Then
            chartObject.AnnotationList.RemoveAnnotation(toolTipIndx)
        End If
        prevHoverSeries = curHoverSeries
        prevHoverDataPoint = curHoverDataPoint
        curHoverSeries = -1
        curHoverDataPoint = -1

        chartObject.RecalcLayout()

    End Sub 'timer1_Tick

    ''' <summary>
    ''' Restores the main menu and toolbar state and closes frmHistorico if it is open. It also
    ''' clears the history file path, so cmdStart_Click refuses to start until a file is chosen
    ''' again.
    ''' </summary>
    Private Sub frmVBChartWMP511_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        Call frmMain.sub_AjustaMenuToolBar(frmMain.mnuGrafico, Nothing, True, False, frmMain._tbToolBar_Grafico, Nothing, True, False)
        gstructDadosTrend.strPathFileHistoricoTrend = String.Empty
        If MGE_CheckIsFormOpened("frmHistorico") = True Then
            frmHistorico.Close()
        End If

    End Sub

    ''' <summary>
    ''' Bit 4 of gintOnLineStatus is set by cmdStart_Click and cleared by cmdStop_Click. While it is
    ''' set, the form shows a message and refuses to close.
    ''' </summary>
    Private Sub frmVBChartWMP511_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        If (gintOnLineStatus And 4) = 4 Then
            MsgBox(GetStrings(275 + gintLanguage))
            e.Cancel = True
        End If

    End Sub

    ''' <summary>
    ''' Each caption is looked up by a base index plus gintLanguage; the PV and Prm captions are the
    ''' same in every language.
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
    ''' Resets the chart and the window defaults, wires the channel arrays, reads the equipment name
    ''' and stores the chart's current axis state in gstrucChart.
    ''' </summary>
    Private Sub Sub_InitializefrmVBChartWMP511()

        With Me.VbChartWin1.Chart

            .RemoveAllSeries()
            .RecalcLayout()

        End With

        ' Defaults are a 1000 ms sweep and a 60-point window, both mirrored into the shared chart
        ' settings.
        gstrucChart.Varredura = 1000
        fintVarredura = 1000
        gstrucChart.PontosJanela = 60
        fintQtdPontos = 60

        fintTypeOfChart = 2

        cmdStop.Enabled = Not True

        gstrucChart.TipoChart = "Line2D"

        cmdStop.Enabled = Not True
        ' A size of 2 gives indices 0 to 2; index 0 is left empty.
        ReDim fArrayOfCheckBoxWMP511(2)
        ReDim fArrayOfTextBoxWMP511(2)

        fArrayOfCheckBoxWMP511(1) = chkPV
        fArrayOfCheckBoxWMP511(2) = chkSetPoint

        fArrayOfTextBoxWMP511(1) = txtPV
        fArrayOfTextBoxWMP511(2) = txtSP

        Dim txtSSQL As String = ""
        Dim xIDEquip As Integer = 0
        Dim xTipoEquip As Integer = 0
        Dim TabelaEquip As Integer = 0

        txtSSQL = "SELECT * FROM Equipamento ; "
        ' Only the first row of Equipamento is read, and its Nome becomes gstrEquip. An empty
        ' table leaves gstrEquip as it was.
        Dim rs As DAO.Recordset = gdbTrab.OpenRecordset(txtSSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
        If rs.EOF = False Then
            xIDEquip = CInt(rs.Fields("EqId").Value)
            gstrEquip = CStr(rs.Fields("Nome").Value)
        End If
        rs.Close()

        ' Bit 1 of gintOnLineStatus gates live acquisition; cmdStart_Click checks it again when
        ' pressed.
        If (gintOnLineStatus And 1) = 0 Then
            cmdStart.Enabled = False
        Else
            cmdStart.Enabled = True
        End If

        ' Saving the active Y range here lets a later refresh with TipoEscala = 1 start from the
        ' scale now shown.
        gstrucChart.EsUsVMaxY = CType(VbChartWin1.Chart.Grid.AxisY.GetActiveMaxValue, Decimal)
        gstrucChart.EsUsVMinY = CType(VbChartWin1.Chart.Grid.AxisY.GetActiveMinValue, Decimal)
        gstrucChart.EsUsDivY = CType(VbChartWin1.Chart.Grid.AxisY.MajorTickCount, Decimal)

        gstrucChart.VerGridX = CType(VbChartWin1.Chart.Grid.AxisX.GridLinesOn, Boolean)
        gstrucChart.VerGridY = CType(VbChartWin1.Chart.Grid.AxisY.GridLinesOn, Boolean)
        gstrucChart.CorFundo = CType(VbChartWin1.Chart.Grid.AxisBackground.Color, Color)

        fintIndexTotal = 0
        fblnIsParar = False

        ' The hover handler is attached in code at load time rather than through a Handles clause.
        Me.VbChartWin1.MouseHoverReFire = True
        ' enable the chart marker hover event
        Me.VbChartWin1.Chart.ChartEventsToEnable.EnableMarkerMouseHoverEvent = True
        AddHandler Me.VbChartWin1.MouseHoverMarkerEvent, AddressOf Chart_MouseHoverMarkerEvent

        Me.VbChartWin1.Chart.RecalcLayout()

    End Sub

    Private Sub frmVBChartWMP511_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Sub_InitializefrmVBChartWMP511()

    End Sub

    Private Sub optEscAuto_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    Private Sub optEscUser_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    ''' <summary>
    ''' Counts checked channels, allocates a zeroed window for them and fetches the next sequence
    ''' number. When no channel is checked, it returns False and leaves the window untouched.
    ''' </summary>
    Private Function Funbln_GetQtdChannelEnabled() As Boolean

        Dim i, j As Short

        i = 0
        j = 0

        fintNumOfChan = 0

        ' Indices 1 and 2 receive PV and set point; resizing clears any older readings.
        ReDim fVecValorLeitura(2)

        For i = 1 To fArrayOfCheckBoxWMP511.Length - 1

            If fArrayOfCheckBoxWMP511(i).Checked Then
                fintNumOfChan = fintNumOfChan + 1
            End If

        Next i

        If fintNumOfChan = 0 Then   '###################
            Return False
        End If

        ' The window gets fintQtdPontos + 1 rows and fintNumOfChan + 1 columns. Example: 60 points
        ' and two channels give 61 rows of 3 columns, all set to 0 below.
        ReDim sArray(fintQtdPontos, fintNumOfChan)
        For j = 0 To UBound(sArray, 1)
            For i = 0 To UBound(sArray, 2)     ' All channels selected
                sArray(j, i) = 0
            Next i
        Next j

        fintVarredura = gstrucChart.Varredura

        '################### Atualiza a variavel fintSequencia e fintIndex

        Call Sub_GetSequenciaIndex(fintSequencia, fintIndex)

        Return True

    End Function
    ''' <summary>
    ''' Called on every live refresh. It recounts channels and repairs a non-positive sweep or
    ''' window to 1000 ms and 60 points. It then keeps, clears or reloads sArray depending on what
    ''' changed since the previous call.
    ''' </summary>
    Private Function Funbln_RefreshQtdChannelEnabled() As Boolean

        Dim i As Short

        fintNumOfChan = 0
        For i = 1 To fArrayOfCheckBoxWMP511.Length - 1
            If fArrayOfCheckBoxWMP511(i).Checked Then
                fintNumOfChan = fintNumOfChan + 1
            End If
        Next i

        If fintNumOfChan = 0 Then
            Return False
        End If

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

        ' A different channel count changes the column layout, so the window is recreated empty
        ' and a new sequence is started.
        If fintNumOfChanBefore <> fintNumOfChan Then

            fintQtdPontos = gstrucChart.PontosJanela
            ' The trend timer interval follows the sweep in milliseconds.
            tmrTrendWMP511.Interval = gstrucChart.Varredura

            ReDim sArray(fintQtdPontos, fintNumOfChan)

            Call Sub_GetSequenciaIndex(fintSequencia, fintIndex)

        Else

            ' With the same channels but a new sweep or window size, the window is refilled from
            ' the records already stored for the current sequence.
            If (fintVarreduraBefore <> fintVarredura) Or (fintQtdPontosBefore <> fintQtdPontos) Then

                Call Sub_FillArraySequenciaIndex()

            Else
                ' When nothing has changed, Preserve keeps the existing samples, since the bounds
                ' are the same.
                ReDim Preserve sArray(fintQtdPontos, fintNumOfChan)
            End If

        End If

        ' This call's settings are remembered for the next comparison.
        fintNumOfChanBefore = fintNumOfChan
        fintVarreduraBefore = fintVarredura
        fintQtdPontosBefore = fintQtdPontos

        Return True

    End Function
    ''' <summary>
    ''' Rebuilds sArray from the stored records of the sequence in
    ''' gstructDadosTrend.sintHistoricoSequencia, placing the newest stored record in the row before
    ''' the newest slot.
    ''' </summary>
    Public Sub Sub_FillArraySequenciaIndex()

        Dim xrs As DAO.Recordset

        Dim xSSQL As String = String.Empty

        Dim xLenght As Integer = 0

        Dim xIDEquip As Integer = 0
        Dim xNomeEquip As String = ""

        Dim xdb As DAO.Database = DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)

        Call Sub_GetIDandNomeEqui(xIDEquip, xNomeEquip)

        ReDim sArray(fintQtdPontos, fintNumOfChan)

        Dim j, i As Integer

        j = 0
        i = 0

        For j = 0 To UBound(sArray, 1)
            For i = 0 To UBound(sArray, 2)     ' All channels selected
                sArray(j, i) = 0
            Next i
        Next j

        ' The table name is built from the equipment name returned by Sub_GetIDandNomeEqui.
        xSSQL = "SELECT * FROM [" & xNomeEquip & "_Grafico] Where Sequencia = " & gstructDadosTrend.sintHistoricoSequencia & " ORDER BY IndexTotal ASC ;"

        xrs = xdb.OpenRecordset(xSSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        xLenght = 0
        ' MoveLast makes RecordCount the full count for a dynaset and leaves the cursor on the
        ' newest record, where the backward fill starts.
        If xrs.EOF = Not True Then
            xrs.MoveLast()
            xLenght = xrs.RecordCount
        End If

        Dim xTagPV As String

        xTagPV = String.Empty

        ' If fewer records are stored than the window holds, fintQtdPontos shrinks to that count.
        ' With none stored it becomes 0 and the fill loop does not run. Row fintQtdPontos itself
        ' is not filled here; FunblnUpdateChartWMP511 writes it after calling the refresh.
        If xLenght > fintQtdPontos Then
        Else
            fintQtdPontos = xLenght
        End If

        ' Records are read from the newest backwards: row fintQtdPontos - 1 gets the record with
        ' the highest IndexTotal, and each earlier row the record before it.
        For j = fintQtdPontos - 1 To 0 Step -1

            ' Reset for each row so the PV and set-point lookups below assign columns afresh.
            ReDim sVecCanalSelected(fintNumOfChan)

            For i = 0 To fintNumOfChan   '############### Conta a partir da segunda coluna

                If i = 0 Then

                    sArray(j, CType(0, Integer)) = CType(xrs.Fields.Item("Date_Time").Value, String)

                Else

                    ' Column i takes PV if PV is checked and no earlier column has it, otherwise
                    ' set point under the same rule. Example: with both boxes checked, column 1
                    ' gets PV and column 2 set point; with only set point checked, column 1 gets
                    ' set point.
                    If (chkPV.Checked = True) And (Not (funblnChecaSPOuPV(1))) Then
                        xTagPV = "PV"
                        sArray(j, i) = CType(xrs.Fields.Item(xTagPV).Value, String)

                        sVecCanalSelected(i) = 1 '########################### PV

                    ElseIf (chkSetPoint.Checked = True) And (Not (funblnChecaSPOuPV(2))) Then
                        xTagPV = "Set_Point"
                        sArray(j, i) = CType(xrs.Fields.Item(xTagPV).Value, String)

                        sVecCanalSelected(i) = 2 '########################### SP

                    End If

                End If

            Next i

            xrs.MovePrevious()

        Next j

        xrs.Close()
        xdb.Close()

    End Sub
    ''' <summary>
    ''' Computes the next sequence number from the last record of the WMP511_Grafico table. It is
    ''' one above that record's Sequencia, or 1 when the table is empty or the value is null, and
    ''' the index is reset to 0 in every case. The parameters share their names with the class
    ''' fields; callers pass those fields, so the fields are what get updated.
    ''' </summary>
    Public Sub Sub_GetSequenciaIndex(ByRef fintSequencia As Integer, ByRef fintIndex As Integer)

        Dim xrs As DAO.Recordset
        Dim xdb As DAO.Database
        Dim xSSQL As String

        xdb = DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)

        xSSQL = ("SELECT * FROM " & "WMP511" & "_Grafico ;")

        xrs = xdb.OpenRecordset(xSSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If xrs.EOF = Not True Then  '#### Se o recordset estiver preenchido
            ' The last record in dynaset order is taken as the latest, since the query has no
            ' ORDER BY.
            xrs.MoveLast()

            If IsDBNull(xrs.Fields.Item("Sequencia").Value) Then
                fintSequencia = 1
            Else
                fintSequencia = CType(xrs.Fields.Item("Sequencia").Value + 1, Integer)
                ' IndexTotal continues from this record. Example: a last record with Sequencia 4
                ' and IndexTotal 250 gives sequence 5, and the next record is written with
                ' IndexTotal 251.
                fintIndexTotal = CType(xrs.Fields.Item("IndexTotal").Value, Integer)
            End If

            fintIndex = 0
        Else
            fintSequencia = 1
            fintIndex = 0
        End If

        xrs.Close()
        xdb.Close()

        ' Published so the history queries in this form filter on the new sequence.
        gstructDadosTrend.sintHistoricoSequencia = fintSequencia

    End Sub
    ''' <summary>
    ''' Starts live acquisition. It requires the online bit and a chosen history file, clears the
    ''' value boxes and sets up the window. On success, the Start and History buttons stay locked
    ''' until Stop.
    ''' </summary>
    Private Sub cmdStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStart.Click

        Dim i As Integer = 0

        If (gintOnLineStatus And 1) = 0 Then
            MsgBox(GetStrings(359 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If

        ' A path of Nothing and an empty path are both rejected with the same message.
        If IsNothing(gstructDadosTrend.strPathFileHistoricoTrend) Then
            MsgBox("É necessário selecionar um arquivo para armazenar os dados do TREND.", MsgBoxStyle.Exclamation)
            Exit Sub

        ElseIf gstructDadosTrend.strPathFileHistoricoTrend.Length = 0 Then
            MsgBox("É necessário selecionar um arquivo para armazenar os dados do TREND.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        For i = 1 To fArrayOfTextBoxWMP511.Length - 1
            fArrayOfTextBoxWMP511(i).Text = ""
        Next i
        fintStart = -1
        fintNumOfChan = 0
        fintQtdPontos = gstrucChart.PontosJanela

        ' With no channel checked, the start is refused and polling is switched off.
        If Funbln_GetQtdChannelEnabled() = False Then
            MsgBox(GetStrings(360 + gintLanguage), MsgBoxStyle.Information)
            gblnIsCommPolling.IsCommPoll = False
            Exit Sub
        Else

            cmdStart.Enabled = Not True
            cmdHistorico.Enabled = Not True
            cmdStop.Enabled = True

            ' Bit 4 marks the trend as running; FormClosing refuses to close while it is set.
            gintOnLineStatus = gintOnLineStatus Or 4
            gblnIsCyclic = True

            HScrollBar1.Enabled = True

            fblnIsParar = True

        End If

    End Sub

    Private Sub tmrTrendWMP511_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrTrendWMP511.Tick

    End Sub

    ''' <summary>
    ''' Runs one live step. It shifts the window, reads the newest values, rebuilds and redraws both
    ''' series, appends one history record and passes a pending form request to frmMain. It returns
    ''' True on success, and any runtime error leads to the handler. When pblnErrorLeitura is True
    ''' or the Modbus table has no rows, the sample is stored as zeros and its time stamp is marked
    ''' with two asterisks.
    ''' </summary>
    Public Function FunblnUpdateChartWMP511(ByVal pblnErrorLeitura As Boolean) As Boolean

        Dim i As Short
        Dim j As Short

        Dim xNomereg As String

        xNomereg = String.Empty

        On Error GoTo ERROR_HANDLER
        ' New series objects are built on every call and replace the chart's series below.
        Dim SetPointSeries As Series = New Series()
        Dim lecturaSeries As Series = New Series()

        SetPointSeries.SeriesName = "Set_Point"
        lecturaSeries.SeriesName = "PV"

        Dim AxisDataSeries As New Series

        Dim xErrorLine As String

        '############################ Atualiza sArray

        For i = 0 To fintNumOfChan
            For j = 0 To fintQtdPontos - 1
                ' Shifts every column one row toward the start, dropping row 0; row fintQtdPontos
                ' is then overwritten with the new reading below. Example with 60 points: rows 1
                ' to 60 move to 0 to 59, and row 60 takes the new sample.
                sArray(j, i) = sArray(j + 1, i)
            Next j
        Next i

        Dim xErrorLeitura As Boolean

        xErrorLeitura = pblnErrorLeitura

        ' An empty Modbus table counts as a failed reading.
        If FunBln_GetDataFromModbusTable_WMP511() = False Then
            xErrorLeitura = True
        End If

        ' Refreshing can resize, clear or reload sArray, so it runs after the shift and before the
        ' newest row is written.
        If Funbln_RefreshQtdChannelEnabled() = False Then

        End If

        ' Rebuilt empty so the column mapping is decided again from the current check boxes.
        ReDim sVecCanalSelected(fintNumOfChan)

        For i = 1 To fArrayOfTextBoxWMP511.Length - 1
            fArrayOfTextBoxWMP511(i).Text = String.Empty
        Next i

        For i = 0 To fintNumOfChan
            If i = 0 Then
                If xErrorLeitura Then
                    ' Row fintQtdPontos is the newest slot. The time stamp is formatted as d/M/yy
                    ' HH:mm:ss with a leading space, or with a leading space and two asterisks
                    ' when the reading failed.
                    sArray(fintQtdPontos, CType(0, Integer)) = " **" & VB6.Format(Now, "d/M/yy HH:mm:ss")
                Else
                    sArray(fintQtdPontos, CType(0, Integer)) = " " & VB6.Format(Now, "d/M/yy HH:mm:ss")

                End If
            Else

                If (chkPV.Checked = True) And (Not (funblnChecaSPOuPV(1))) Then
                    If (xErrorLeitura = True) Then
                        ' Zeroing the stored reading on error also makes the database record
                        ' written below hold 0.
                        fVecValorLeitura(1).valor = 0
                    End If

                    sArray(fintQtdPontos, CType(i, Integer)) = fVecValorLeitura(1).valor

                    Me.fArrayOfTextBoxWMP511(1).Text = fVecValorLeitura(1).valor

                    sVecCanalSelected(i) = 1 '########################### PV

                ElseIf (chkSetPoint.Checked = True) And (Not (funblnChecaSPOuPV(2))) Then
                    If (xErrorLeitura = True) Then
                        fVecValorLeitura(2).valor = 0
                    End If

                    sArray(fintQtdPontos, CType(i, Integer)) = fVecValorLeitura(2).valor
                    Me.fArrayOfTextBoxWMP511(2).Text = fVecValorLeitura(2).valor

                    sVecCanalSelected(i) = 2 '########################### SP

                End If
            End If
        Next i

        Dim k As Short

        ' Two collections are built, PV then set point, matching the order in which the series are
        ' added to the chart.
        ReDim toolTips(1)
        For k = 0 To 1
            toolTips(k) = New System.Collections.Specialized.StringCollection()
        Next k

        For i = 0 To fintNumOfChan
            ' Each of the fintQtdPontos + 1 rows becomes one point, so the point index j lines up
            ' with the tooltip entry index.
            For j = 0 To fintQtdPontos
                If i = 0 Then

                    AxisDataSeries.SetValue(SeriesComponent.XLabelArray, j, sArray(j, i))

                Else

                    If sVecCanalSelected(i) = 1 Then

                        ' Comparing a string with Nothing also matches an empty string, so blank
                        ' cells are plotted as 0.
                        If CStr(Me.sArray(j, i)) = Nothing Then
                            Me.sArray(j, i) = 0
                        End If

                        lecturaSeries.SetValue(SeriesComponent.YArray, j, sArray(j, i))
                        toolTips(0).Add("PV : " + sArray(j, i))

                    ElseIf sVecCanalSelected(i) = 2 Then

                        If CStr(Me.sArray(j, i)) = Nothing Then
                            Me.sArray(j, i) = 0
                        End If

                        SetPointSeries.SetValue(SeriesComponent.YArray, j, sArray(j, i))

                        toolTips(1).Add("SP : " + sArray(j, i))
                    End If

                End If
            Next j
        Next i

        ' Applies the chart type named in gstrucChart.TipoChart before the axes are set.
        sub_SelectTipoGrafico()

        With Me.VbChartWin1.Chart

            'Gera um novo gráfico com a escala setada pelo usuário

            .RemoveAllSeries()

            VbChartWin1.Chart.Grid.AxisX.AxisMode = AxisMode.Fixed
            VbChartWin1.Chart.Grid.AxisX.AxisScale = GraphicsServer.GSNet.Charting.AxisScaleType.Linear
            VbChartWin1.Chart.Grid.AxisX.AxisPosition = AxisPositionType.Opposite
            VbChartWin1.Chart.Grid.AxisX.LabelFormatMask = "#0.##"
            VbChartWin1.Chart.Grid.AxisY.LabelFormatMask = "#0.##"

            ' With TipoEscala 1, which ZoomGraph sets, the stored user limits are applied on a
            ' logarithmic Y axis. Otherwise the Y axis is linear with 5 ticks, and its automatic
            ' range is copied back into gstrucChart.
            If gstrucChart.TipoEscala = 1 Then

                VbChartWin1.Chart.Grid.AxisY.AxisScale = GraphicsServer.GSNet.Charting.AxisScaleType.Logarithmic
                VbChartWin1.Chart.Grid.AxisY.MaxAxisValueUser = CType(gstrucChart.EsUsVMaxY, Double)
                VbChartWin1.Chart.Grid.AxisY.MinAxisValueUser = CType(gstrucChart.EsUsVMinY, Double)
                VbChartWin1.Chart.Grid.AxisY.MajorTickCount = CType(gstrucChart.EsUsDivY, Int32)
                VbChartWin1.Chart.Grid.AxisX.GridLinesOn = CType(gstrucChart.VerGridX, Boolean)
                VbChartWin1.Chart.Grid.AxisY.GridLinesOn = CType(gstrucChart.VerGridY, Boolean)

            Else

                VbChartWin1.Chart.Grid.AxisY.AxisScale = GraphicsServer.GSNet.Charting.AxisScaleType.Linear

                VbChartWin1.Chart.Grid.AxisY.MajorTickCount = 5
                gstrucChart.EsUsVMaxY = CType(VbChartWin1.Chart.Grid.AxisY.GetActiveMaxValue, Decimal)
                gstrucChart.EsUsVMinY = CType(VbChartWin1.Chart.Grid.AxisY.GetActiveMinValue, Decimal)
                gstrucChart.EsUsDivY = CType(VbChartWin1.Chart.Grid.AxisY.MajorTickCount, Decimal)

                gstrucChart.VerGridX = CType(VbChartWin1.Chart.Grid.AxisX.GridLinesOn, Boolean)
                gstrucChart.VerGridY = CType(VbChartWin1.Chart.Grid.AxisY.GridLinesOn, Boolean)

            End If

            VbChartWin1.Chart.Grid.AxisX.MajorTickCount = 8

            'Cor do fundo do Grafico
            VbChartWin1.Chart.Grid.AxisBackground.Color = gstrucChart.CorFundo

            ' PV is added first and set point second, the same order used for toolTips.
            Dim index As Integer = .AddSeries(lecturaSeries)
            Dim index1 As Integer = .AddSeries(SetPointSeries)

            VbChartWin1.Chart.Grid.MarginAxisBottom = 130
            VbChartWin1.Chart.Grid.MarginAxisLeft = 50
            VbChartWin1.Chart.Grid.AxisX.LabelProperties.RotateAngle = 270
            VbChartWin1.Chart.Grid.AxisX.GridLineProperties.Transparency = 50
            VbChartWin1.Chart.Grid.AxisY.GridLineProperties.Transparency = 50

            ' The X-axis labels come from the time-stamp column gathered in AxisDataSeries.
            .Grid.AxisX.LabelSeries = AxisDataSeries 'Eixo X Data/Hora
            .Grid.AxisX.Color = Color.Black
            .Grid.AxisY.Color = Color.Black
            .Grid.AxisX.GridLineProperties.DashStyle = System.Drawing.Drawing2D.DashStyle.DashDot
            .Grid.AxisY.GridLineProperties.DashStyle = System.Drawing.Drawing2D.DashStyle.DashDot
            .GetSeriesDrawing(index1).MarkerLine.Thickness = 1
            .GetSeriesDrawing(index).MarkerLine.Thickness = 1

            If gstrucChart.VerValor = True Then
                .GetSeriesDrawing(index1).MarkerLabelsOn = True
                .GetSeriesDrawing(index).MarkerLabelsOn = True
            Else
                .GetSeriesDrawing(index1).MarkerLabelsOn = False
                .GetSeriesDrawing(index).MarkerLabelsOn = False
            End If

            If gstrucChart.VerMarcador = True Then
                .GetSeriesDrawing(index1).SymbolsOn = True
                .GetSeriesDrawing(index).SymbolsOn = True
            Else
                .GetSeriesDrawing(index1).SymbolsOn = False
                .GetSeriesDrawing(index).SymbolsOn = False
            End If

            With .Legend
                .Border.BorderType = GraphicsServer.GSNet.Charting.BorderType.None
                .Background.Color = Color.Transparent
                .Background.Transparency = 100
            End With

            .RecalcLayout()

        End With

        Dim xdb As DAO.Database
        Dim xrs As DAO.Recordset
        Dim xSSQL As String

        ' Each call opens and closes the history file to append exactly one record.
        xdb = DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)

        xSSQL = "SELECT * FROM " & "WMP511" & "_grafico ;"
        xrs = xdb.OpenRecordset(xSSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        xrs.AddNew()

        ' Index is stored before its increment and IndexTotal after its increment. Example: the
        ' first sample of a run whose last stored IndexTotal is 250 is written with Index 0 and
        ' IndexTotal 251.
        xrs.Fields.Item("Sequencia").Value = fintSequencia
        xrs.Fields.Item("Index").Value = fintIndex

        xrs.Fields.Item("Varredura").Value = fintVarredura

        xrs.Fields.Item("Tipo_Grafico").Value = fintTypeOfChart
        '######################################## Atualiza os valores para proxima gravacao

        fintIndex = fintIndex + 1

        fintIndexTotal = fintIndexTotal + 1

        xrs.Fields.Item("IndexTotal").Value = fintIndexTotal

        ' The scrollbar range grows with the sequence, and the thumb follows the newest sample.
        HScrollBar1.Minimum = 0
        HScrollBar1.Maximum = fintIndex
        HScrollBar1.Value = fintIndex
        gstructDadosTrend.sintSizeSequencia = fintIndex
        gstrucChart.TPontosHis = gstructDadosTrend.sintSizeSequencia

        Debug.Print(CStr(fintIndexTotal))

        ' Without channels, the time stamp comes from sArray row fintQtdPontos - 1, the sample
        ' before the newest. Otherwise each selected channel writes its value into the PV or
        ' Set_Point column according to its sVecCanalSelected code. Date_Time then holds the read
        ' time of the last channel in the loop.
        If fintNumOfChan = 0 Then
            xrs.Fields.Item("Date_Time").Value = sArray(fintQtdPontos - 1, 0)
        Else
            For i = 1 To fintNumOfChan
                If sVecCanalSelected(i) = 1 Then
                    xNomereg = "PV"
                Else
                    xNomereg = "Set_Point"
                End If
                xrs.Fields.Item(xNomereg).Value = fVecValorLeitura(sVecCanalSelected(i)).valor
                xrs.Fields.Item("Date_Time").Value = fVecValorLeitura(sVecCanalSelected(i)).datatime
            Next i
        End If

        Dim xIDEquip As Integer = 0
        Dim xNomeEquip As String = ""

        Call Sub_GetIDandNomeEqui(xIDEquip, xNomeEquip)

        xrs.Fields.Item("Tipo_Equip").Value = xIDEquip

        xrs.Update(DAO.UpdateTypeEnum.dbUpdateRegular, False)

        xrs.Close()
        xdb.Close()

        ' Only the first pending show flag found is cleared, and the request is passed to frmMain
        ' through the tmrFormShow interval, from 1 to 17 with 9 not used here. Any other set flags
        ' wait for later calls.
        If gblnShowFormGrafico = True Then
            gblnShowFormGrafico = Not True
            frmMain.tmrFormShow.Interval = 1
            frmMain.tmrFormShow.Enabled = True

        ElseIf gblnShowFormMonitoracao = True Then
            gblnShowFormMonitoracao = Not True
            frmMain.tmrFormShow.Interval = 2
            frmMain.tmrFormShow.Enabled = True

        ElseIf gblnShowfrmConfigWUI211 = True Then
            gblnShowfrmConfigWUI211 = Not True
            frmMain.tmrFormShow.Interval = 3
            frmMain.tmrFormShow.Enabled = True

        ElseIf gblnShowfrmTestComm = True Then
            gblnShowfrmTestComm = Not True
            frmMain.tmrFormShow.Interval = 4
            frmMain.tmrFormShow.Enabled = True

        ElseIf gblnShowfrmMonitoraAlarme = True Then
            gblnShowfrmMonitoraAlarme = Not True
            frmMain.tmrFormShow.Interval = 5
            frmMain.tmrFormShow.Enabled = True

        ElseIf gblnShowfrmWMP511 = True Then
            gblnShowfrmWMP511 = Not True
            frmMain.tmrFormShow.Interval = 6
            frmMain.tmrFormShow.Enabled = True

        ElseIf gblnShowfrmConfigWUC711 = True Then
            gblnShowfrmConfigWUC711 = Not True
            frmMain.tmrFormShow.Interval = 7
            frmMain.tmrFormShow.Enabled = True

        ElseIf gblnShowfrmWUC711_Dwl_Up = True Then
            gblnShowfrmWUC711_Dwl_Up = Not True
            frmMain.tmrFormShow.Interval = 8
            frmMain.tmrFormShow.Enabled = True

        ElseIf gblnShowfrmMonitoraAlarmeWMB101 = True Then
            gblnShowfrmMonitoraAlarmeWMB101 = Not True
            frmMain.tmrFormShow.Interval = 10
            frmMain.tmrFormShow.Enabled = True

        ElseIf gblnShowfrmConfigWMB101 = True Then
            gblnShowfrmConfigWMB101 = Not True
            frmMain.tmrFormShow.Interval = 11
            frmMain.tmrFormShow.Enabled = True

            '#########

        ElseIf gblnShowfrmConfigWUC401 = True Then
            gblnShowfrmConfigWUC401 = Not True
            frmMain.tmrFormShow.Interval = 12
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmWUC401_Dwl_Up = True Then
            gblnShowfrmWUC401_Dwl_Up = Not True
            frmMain.tmrFormShow.Interval = 13
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmMonitoraAlarmeWUC401 = True Then
            gblnShowfrmMonitoraAlarmeWUC401 = Not True
            frmMain.tmrFormShow.Interval = 14
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmMonitoraAlarmeI200 = True Then
            gblnShowfrmMonitoraAlarmeI200 = Not True
            frmMain.tmrFormShow.Interval = 15
            frmMain.tmrFormShow.Enabled = True

        ElseIf gblnShowfrmI200_Dwl_Up = True Then
            gblnShowfrmI200_Dwl_Up = Not True
            frmMain.tmrFormShow.Interval = 16
            frmMain.tmrFormShow.Enabled = True

        ElseIf gblnShowfrmConfigI200 = True Then
            gblnShowfrmConfigI200 = Not True
            frmMain.tmrFormShow.Interval = 17
            frmMain.tmrFormShow.Enabled = True

        End If

        FunblnUpdateChartWMP511 = True

        Exit Function
' Errors are swallowed here: the history file is closed, and the Function returns its default, False.
ERROR_HANDLER:
        Resume ERROR_FECHA
ERROR_FECHA:
        On Error Resume Next
        xrs.Close()
        xdb.Close()
        xErrorLine = String.Empty

    End Function

    ''' <summary>
    ''' Maps the type name in gstrucChart.TipoChart onto the chart; an unknown name leaves the
    ''' current type unchanged.
    ''' </summary>
    Private Sub sub_SelectTipoGrafico()

        ' With Option Compare Text, the names match without regard to case, so line2d also selects
        ' Line2D.
        Select Case gstrucChart.TipoChart

            Case "Line2D"
                VbChartWin1.Chart.ChartType = GraphicsServer.GSNet.Charting.ChartType.Line2D
            Case "BarStacked2D"
                VbChartWin1.Chart.ChartType = GraphicsServer.GSNet.Charting.ChartType.BarStacked2D
            Case "BarStacked2D"
                VbChartWin1.Chart.ChartType = GraphicsServer.GSNet.Charting.ChartType.BarStacked2D
            Case "BarStacked2DHorizontal"
                VbChartWin1.Chart.ChartType = GraphicsServer.GSNet.Charting.ChartType.BarStacked2DHorizontal
            Case "BarStacked3D"
                VbChartWin1.Chart.ChartType = GraphicsServer.GSNet.Charting.ChartType.BarStacked3D
            Case "BarStacked3DHorizontal"
                VbChartWin1.Chart.ChartType = GraphicsServer.GSNet.Charting.ChartType.BarStacked3DHorizontal
            Case "BarStackedFloating2D"
                VbChartWin1.Chart.ChartType = GraphicsServer.GSNet.Charting.ChartType.BarStackedFloating2D
            Case "BarStackedFloating2DHorizontal"
                VbChartWin1.Chart.ChartType = GraphicsServer.GSNet.Charting.ChartType.BarStackedFloating2DHorizontal
            Case "BarStackedFloating3D"
                VbChartWin1.Chart.ChartType = GraphicsServer.GSNet.Charting.ChartType.BarStackedFloating3D
            Case "BarStackedFloating3DHorizontal"
                VbChartWin1.Chart.ChartType = GraphicsServer.GSNet.Charting.ChartType.BarStackedFloating3DHorizontal
            Case "BarStackedPercent2D"
                VbChartWin1.Chart.ChartType = GraphicsServer.GSNet.Charting.ChartType.BarStackedPercent2D
            Case "BarStackedPercent2DHorizontal"
                VbChartWin1.Chart.ChartType = GraphicsServer.GSNet.Charting.ChartType.BarStackedPercent2DHorizontal
            Case "BarStackedPercent3D"
                VbChartWin1.Chart.ChartType = GraphicsServer.GSNet.Charting.ChartType.BarStackedPercent3D
            Case "BarStackedPercent3DHorizontal"
                VbChartWin1.Chart.ChartType = GraphicsServer.GSNet.Charting.ChartType.BarStackedPercent3DHorizontal
            Case "BarZCluster3D"
                VbChartWin1.Chart.ChartType = GraphicsServer.GSNet.Charting.ChartType.BarZCluster3D
            Case "BarZCluster3DHorizontal"
                VbChartWin1.Chart.ChartType = GraphicsServer.GSNet.Charting.ChartType.BarZCluster3DHorizontal
            Case "Bubble2D"
                VbChartWin1.Chart.ChartType = GraphicsServer.GSNet.Charting.ChartType.Bubble2D
            Case "CandleStick2D"
                VbChartWin1.Chart.ChartType = GraphicsServer.GSNet.Charting.ChartType.CandleStick2D
            Case "Funnel"
                VbChartWin1.Chart.ChartType = GraphicsServer.GSNet.Charting.ChartType.Funnel
            Case "Gantt2D"
                VbChartWin1.Chart.ChartType = GraphicsServer.GSNet.Charting.ChartType.Gantt2D
            Case "HighLow2D"
                VbChartWin1.Chart.ChartType = GraphicsServer.GSNet.Charting.ChartType.HighLow2D
            Case "Line3D"
                VbChartWin1.Chart.ChartType = GraphicsServer.GSNet.Charting.ChartType.Line3D
            Case "Pie2D"
                VbChartWin1.Chart.ChartType = GraphicsServer.GSNet.Charting.ChartType.Pie2D
            Case "Pie3D"
                VbChartWin1.Chart.ChartType = GraphicsServer.GSNet.Charting.ChartType.Pie3D
            Case "Polar2D"
                VbChartWin1.Chart.ChartType = GraphicsServer.GSNet.Charting.ChartType.Polar2D
            Case "Radar2D"
                VbChartWin1.Chart.ChartType = GraphicsServer.GSNet.Charting.ChartType.Radar2D
            Case "Range2D"
                VbChartWin1.Chart.ChartType = GraphicsServer.GSNet.Charting.ChartType.Range2D
            Case "Scatter2D"
                VbChartWin1.Chart.ChartType = GraphicsServer.GSNet.Charting.ChartType.Scatter2D
            Case "Scatter3D"
                VbChartWin1.Chart.ChartType = GraphicsServer.GSNet.Charting.ChartType.Scatter3D
            Case "Surface3D"
                VbChartWin1.Chart.ChartType = GraphicsServer.GSNet.Charting.ChartType.Surface3D
            Case "Volume2D"
                VbChartWin1.Chart.ChartType = GraphicsServer.GSNet.Charting.ChartType.Volume2D

        End Select

    End Sub

    ''' <summary>
    ''' Returns True when some entry of sVecCanalSelected already holds the given channel code, 1
    ''' for PV or 2 for set point. The fill loops use it so each channel takes one column only.
    ''' </summary>
    Public Function funblnChecaSPOuPV(ByVal pintIndex As Integer) As Boolean

        Dim i As Integer

        For i = 0 To fintNumOfChan
            If sVecCanalSelected(i) = pintIndex Then
                Return True
            End If
        Next i

        Return False

    End Function

    ''' <summary>
    ''' Polls the device directly with a Modbus request addressed by gbytID, checks the reply's CRC
    ''' and stores two signed 16-bit values in fVecValorLeitura. It returns True only after a normal
    ''' function-3 reply. A failed send, a short or CRC-failing reply, an exception reply, any other
    ''' function code and any runtime error all return False.
    ''' </summary>
    Public Function FunBool_GetDataWMP511() As Boolean

        On Error GoTo ERROR_HANDLER

        Dim i As Integer
        Dim xCount As Integer
        Dim y As Integer
        Dim z As Integer
        Dim str_TP_Ponto As String = String.Empty

        Dim xStr_Local_Reg As String = vbNullString

        xStr_Local_Reg = Chr(gbytID) & Chr(3) & Chr(0) & Chr(0) & Chr(0) & Chr(3)

        For i = 1 To 1

            str_TP_Ponto = vbNullString

            If (Not MCO_FunboolEnvRecDado(CByte(i), xStr_Local_Reg, str_TP_Ponto, 11, False, 500)) Then

                Return False

            Else

                Call MCO_Sub_GeraCRC_TCP_Com(str_TP_Ponto)

                If Len(str_TP_Ponto) > 2 Then

                    If MCO_funbool_ComparaCRC(str_TP_Ponto) = True Then

                        ' Byte 2 of the reply is the function code. 3 is a normal reply, and 131,
                        ' which is 3 with the high bit set, is the Modbus exception reply. Byte 3
                        ' holds the count of data bytes.
                        If (Not (Asc(Mid$(str_TP_Ponto, 2, 1)) = 131)) And (Asc(Mid$(str_TP_Ponto, 2, 1)) = 3) Then

                            xCount = Asc(Mid$(str_TP_Ponto, 3, 1))
                            y = 4

                            ' xCount / 2 registers are available, but the loop stops after the
                            ' second value.
                            For z = 1 To CType(CDbl(xCount / 2), Integer)

                                ' Each value is big-endian, high byte first, and a value with bit
                                ' 15 set is made negative by subtracting 65536. Example: bytes 255
                                ' and 254 give 65534, stored as -2.
                                fVecValorLeitura(z).valor = Asc(Mid$(str_TP_Ponto, y, 1)) * 256 + Asc(Mid$(str_TP_Ponto, y + 1, 1))
                                fVecValorLeitura(z).datatime = Date.Now

                                If (CType(fVecValorLeitura(z).valor, Long) And &H8000&) Then
                                    fVecValorLeitura(z).valor = -1 * (CType(&H10000, Single) - fVecValorLeitura(z).valor)
                                Else
                                    fVecValorLeitura(z).valor = fVecValorLeitura(z).valor

                                End If

                                ' After the first value the read position jumps four bytes, so the
                                ' second value comes from the third register and the second is
                                ' skipped. Example: with data starting at byte 4, values are read
                                ' from bytes 4-5 and 8-9.
                                If z = 1 Then
                                    y = y + 4
                                Else
                                    Exit For
                                End If

                            Next z

                            ' A good reply ends the single-pass loop and returns True.
                            Exit For

                        ElseIf Asc(Mid$(str_TP_Ponto, 2, 1)) = 131 Then '2=3 monitoracao, =131 reponse trap

                            Application.UseWaitCursor = False

                            Return False

                        End If
                    Else
                        Application.UseWaitCursor = False

                        Return False

                    End If

                End If

            End If

            ' Reached when the reply is too short or carries another function code, so the single
            ' pass returns False.
            If (i > 0) Then

                Application.UseWaitCursor = False

                Return False

            End If

        Next i

        Application.UseWaitCursor = False

        Return True

ERROR_HANDLER:

        Application.UseWaitCursor = False

    End Function
    ''' <summary>
    ''' Reads rows at offsets 0 to 2 from the equipment's _Modbus table in gdbTrab. Values at
    ''' offsets 0 and 2 go into fVecValorLeitura from index 1 upward, each stamped with the current
    ''' time. It returns False only when no row falls in that offset range.
    ''' </summary>
    Public Function FunBln_GetDataFromModbusTable_WMP511() As Boolean

        Dim xBln_DataFinded As Boolean = False

        Dim xCount As Integer = 0

        Dim xIDEquip As Integer = 0
        Dim xNomeEquip As String = ""

        Call Sub_GetIDandNomeEqui(xIDEquip, xNomeEquip)

        Dim txtSSQL As String = "SELECT * FROM [" & xNomeEquip & "_Modbus] WHERE Offset >= 0 AND Offset <= 2  ;"

        Dim rs As DAO.Recordset = gdbTrab.OpenRecordset(txtSSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If rs.EOF <> True Then

            While rs.EOF = False

                If (rs.Fields.Item("offset").Value = 0) _
                Or (rs.Fields.Item("offset").Value = 2) Then
                    xCount += 1
                    ' Row order decides which value lands in index 1 and which in index 2, since
                    ' the query has no ORDER BY.
                    fVecValorLeitura(xCount).valor = rs.Fields.Item("Valor").Value

                    fVecValorLeitura(xCount).datatime = Date.Now

                End If

                rs.MoveNext()

            End While

            xBln_DataFinded = True

        Else

            xBln_DataFinded = False

        End If

        rs.Close()

        Return xBln_DataFinded
    End Function
    Private Sub cmdHistorico_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHistorico.Click

        frmHistorico.Show()

    End Sub
    ''' <summary>
    ''' Each scroll position redraws a window of stored samples around the new value.
    ''' </summary>
    Private Sub HScrollBar1_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles HScrollBar1.Scroll

        Call Sub_UpdateScrollBarGrafico(e.NewValue)

    End Sub
    ''' <summary>
    ''' Draws the stored history between gstrucChart.PlotPontoInicial and PlotPontoFinal for the
    ''' current sequence by binding both series to an OLE DB query over the history file. It then
    ''' rebuilds the tooltips from the same rows through DAO. Nothing is drawn when the sequence
    ''' size is 0.
    ''' </summary>
    Public Sub Sub_PlotSequencia()

        Dim xSintSizeSequencia As Integer = 0

        Dim xStartIndex As Integer = 0
        Dim xEndIndex As Integer = 0
        Dim xQtdPonto2Plot As Integer = 0
        Dim xResto As Integer = 0

        Dim xIDEquip As Integer = 0
        Dim xNomeEquip As String = ""

        Application.UseWaitCursor = True

        On Error GoTo ERROR_HANDLER
        Call Sub_GetIDandNomeEqui(xIDEquip, xNomeEquip)

        '!##################################################################################################
        '! Verifica se o arquivo tem Seq ENTRE Start e Stop

        If gstructDadosTrend.sintSizeSequencia = 0 Then
            Application.UseWaitCursor = False
            Exit Sub
        End If

        Dim xPontoInicial As Integer = 0
        xPontoInicial = gstrucChart.PlotPontoInicial

        Dim xPontoFinal As Integer = 0
        xPontoFinal = gstrucChart.PlotPontoFinal

        xSintSizeSequencia = gstructDadosTrend.sintSizeSequencia

        ' The end point is clamped to the stored sequence size.
        If xPontoFinal > xSintSizeSequencia Then

            xPontoFinal = xSintSizeSequencia
            gstructDadosTrend.sintSizeSequencia = xPontoFinal.ToString

        End If

        ' The data provider connects through the Jet OLE DB provider to the same file that DAO
        ' opens below.
        Dim xDataProvider As New OleDBDataProvider()
        xDataProvider.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & _
            gstructDadosTrend.strPathFileHistoricoTrend

        ' The same filter is repeated below through DAO to build the tooltips, so the two queries
        ' must stay in step for tips to match the points.
        xDataProvider.SelectString = "Select * From [" & xNomeEquip & "_Grafico] " & _
            "Where Sequencia = " & gstructDadosTrend.sintHistoricoSequencia & _
            " AND [Index] >= " & xPontoInicial & " AND [Index] <= " & xPontoFinal & " ORDER BY Index ASC ;"

        xDataProvider.OpenConnection()

        Dim SetPointSeries As Series = New Series()
        Dim lecturaSeries As Series = New Series()
        Dim AxisDataSeries As New Series

        lecturaSeries.SeriesName = "PV"
        ' bind series Y array 
        ' to second column for in our Access DataTable 
        ' to label array of series (X axis labels) date/time. The fourth
        ' record from our database.
        lecturaSeries.BindComponent(SeriesComponent.YArray, xDataProvider, "PV")
        lecturaSeries.BindComponent(SeriesComponent.XLabelArray, xDataProvider, "Date_time")

        SetPointSeries.SeriesName = "Set_Point"

        SetPointSeries.BindComponent(SeriesComponent.YArray, xDataProvider, "Set_Point")
        SetPointSeries.BindComponent(SeriesComponent.XLabelArray, xDataProvider, "Date_time")

        With Me.VbChartWin1.Chart

            .RemoveAllSeries()

            VbChartWin1.Chart.Grid.AxisX.AxisMode = AxisMode.Fixed
            VbChartWin1.Chart.Grid.AxisY.AxisScale = GraphicsServer.GSNet.Charting.AxisScaleType.Linear
            VbChartWin1.Chart.Grid.AxisX.AxisScale = GraphicsServer.GSNet.Charting.AxisScaleType.Linear

            VbChartWin1.Chart.Grid.AxisX.MajorTickCount = 8

            VbChartWin1.Chart.Grid.AxisX.GridLinesOn = False
            VbChartWin1.Chart.Grid.AxisY.GridLinesOn = False

            ' add some series to a chart 
            ' these are series already bound to the DataProvider 
            Dim index As Integer = .AddSeries(lecturaSeries)
            ' The label series is set twice; the set-point series, assigned last, supplies the X
            ' labels.
            .Grid.AxisX.LabelSeries = lecturaSeries 'Eixo X Data/Hora

            Dim index1 As Integer = .AddSeries(SetPointSeries)
            .Grid.AxisX.LabelSeries = SetPointSeries 'Eixo X Data/Hora

            VbChartWin1.Chart.Grid.MarginAxisBottom = 130
            VbChartWin1.Chart.Grid.MarginAxisLeft = 50

            VbChartWin1.Chart.Grid.AxisX.LabelProperties.RotateAngle = 270
            VbChartWin1.Chart.Grid.AxisX.GridLineProperties.Transparency = 50
            VbChartWin1.Chart.Grid.AxisY.GridLinesOn = True
            VbChartWin1.Chart.Grid.AxisY.GridLineProperties.Transparency = 50

            .Grid.AxisX.Color = Color.Black
            .Grid.AxisY.Color = Color.Black
            .Grid.AxisX.GridLineProperties.DashStyle = System.Drawing.Drawing2D.DashStyle.DashDot
            .Grid.AxisY.GridLineProperties.DashStyle = System.Drawing.Drawing2D.DashStyle.DashDot

            .GetSeriesDrawing(index1).MarkerLine.Thickness = 0.5
            .GetSeriesDrawing(index).MarkerLine.Thickness = 0.5

            Dim xValueMin As Boolean = False

            ' Mostra Label Valores
            .GetSeriesDrawing(index1).MarkerLabelsOn = xValueMin
            .GetSeriesDrawing(index).MarkerLabelsOn = xValueMin

            ' Mostra Marcadores
            .GetSeriesDrawing(index1).SymbolsOn = xValueMin
            .GetSeriesDrawing(index).SymbolsOn = xValueMin

            With .Legend
                .Border.BorderType = GraphicsServer.GSNet.Charting.BorderType.None
                .Background.Color = Color.Transparent
                .Background.Transparency = 100
            End With

            .RecalcLayout()

        End With

        Dim xSSQL As String = String.Empty

        ' Null values add no entry, so a column with gaps yields fewer tooltips than plotted
        ' points.
        toolTips = New System.Collections.Specialized.StringCollection(1) {}
        For k As Integer = 0 To 1
            toolTips(k) = New System.Collections.Specialized.StringCollection()
        Next k

        xSSQL = "Select * From [" & xNomeEquip & "_Grafico] " & _
            "Where Sequencia = " & gstructDadosTrend.sintHistoricoSequencia & _
            " AND [Index] >= " & xPontoInicial & " AND [Index] <= " & xPontoFinal & " ORDER BY Index ASC ;"

        Dim xdb As DAO.Database = DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)

        Dim rs As DAO.Recordset = xdb.OpenRecordset(xSSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If rs.EOF <> True Then

            While rs.EOF = False

                If Not IsDBNull(rs.Fields.Item("PV").Value) Then
                    toolTips(0).Add("PV: " + rs.Fields.Item("PV").Value.ToString())
                End If

                If Not IsDBNull(rs.Fields.Item("Set_Point").Value) Then
                    toolTips(1).Add("SP: " + rs.Fields.Item("Set_Point").Value.ToString())
                End If

                rs.MoveNext()

            End While

        End If

        rs.Close()
        xdb.Close()

        ' The automatic Y range of the drawn history is saved as the starting point for a user
        ' scale.
        gstrucChart.EsUsVMaxY = CType(VbChartWin1.Chart.Grid.AxisY.GetActiveMaxValue, Decimal)
        gstrucChart.EsUsVMinY = CType(VbChartWin1.Chart.Grid.AxisY.GetActiveMinValue, Decimal)
        gstrucChart.EsUsDivY = CType(VbChartWin1.Chart.Grid.AxisY.MajorTickCount, Decimal)
        gstrucChart.VerGridX = CType(VbChartWin1.Chart.Grid.AxisX.GridLinesOn, Boolean)
        gstrucChart.VerGridY = CType(VbChartWin1.Chart.Grid.AxisY.GridLinesOn, Boolean)

        '#####################################################################################

        Me.Refresh()

        ' Closed only after the chart has been refreshed from the bound series.
        xDataProvider.CloseConnection()

        ' processes all waiting messages
        My.Application.DoEvents()

        Application.UseWaitCursor = False

        Exit Sub
ERROR_HANDLER:

        ' On error, the provider is closed and the wait cursor cleared; nothing is reported to the
        ' user.
        xDataProvider.CloseConnection()

        Application.UseWaitCursor = False

    End Sub
    ''' <summary>
    ''' Shows a window of fintQtdPontos stored samples reaching half a window past pintNewValue. It
    ''' fills the value boxes with the sample at exactly that index and rebuilds the tooltips for
    ''' the window. It exits quietly when no history file is set, the window size is not positive or
    ''' the sequence is empty. Any runtime error is shown in a message box.
    ''' </summary>
    Public Sub Sub_UpdateScrollBarGrafico(ByVal pintNewValue As Integer)

        Dim xStartIndex As Integer = 0
        Dim xEndIndex As Integer = 0
        Dim xQtdPonto2Plot As Integer = 0
        Dim xResto As Integer = 0
        Dim xLoop As Integer = 0
        Dim i As Integer = 0

        Dim xrs As DAO.Recordset

        Dim xMinIndex As Integer = 0
        Dim xMaxIndex As Integer = 0

        Dim xIDEquip As Integer = 0
        Dim xNomeEquip As String = ""

        Dim xSSQL As String = Nothing

        Dim xMin As Integer = 0

        Dim xValuePos As Integer = 0

        On Error GoTo ERROR_HANDLER

        If IsNothing(gstructDadosTrend.strPathFileHistoricoTrend) Then
            Exit Sub

        ElseIf gstructDadosTrend.strPathFileHistoricoTrend.Length = 0 Then
            Exit Sub
        End If

        If gstrucChart.PontosJanela <= 0 Then
            Exit Sub
        End If

        fintQtdPontos = gstrucChart.PontosJanela

        Call Sub_GetIDandNomeEqui(xIDEquip, xNomeEquip)

        '!##################################################################################################
        '! Verifica se o arquivo tem Seq

        Dim xMax As Integer = 0

        If gstructDadosTrend.sintSizeSequencia = 0 Then
            Exit Sub
        End If

        Dim xdb As DAO.Database = DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)

        ' The first and last rows give the lowest and highest Index, and the scrollbar maximum is
        ' set one past the highest.
        xSSQL = "SELECT * FROM [" & xNomeEquip & "_Grafico] " & _
            "Where Sequencia = " & gstructDadosTrend.sintHistoricoSequencia & " ORDER BY IndexTotal, Index ASC ;"

        xrs = xdb.OpenRecordset(xSSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If xrs.EOF <> True Then

            xrs.MoveFirst()
            xMin = CType(xrs.Fields.Item("Index").Value, Integer)

            xrs.MoveLast()
            xMax = CType(xrs.Fields.Item("Index").Value, Integer)

            HScrollBar1.Minimum = xMin
            HScrollBar1.Maximum = xMax + 1

            gstructDadosTrend.sintSizeSequencia = xMax

        Else    ' Seq Not balid

            xrs.Close()
            xdb.Close()
            Exit Sub

        End If

        xrs.Close()

        Dim xDataProvider As New OleDBDataProvider()
        Dim SetPointSeries As Series = New Series()
        Dim lecturaSeries As Series = New Series()
        Dim AxisDataSeries As New Series

        ' A sequence shorter than the window shrinks the window, and the shared setting, to the
        ' highest Index.
        If xMax < fintQtdPontos Then

            fintQtdPontos = xMax
            gstrucChart.PontosJanela = CInt(fintQtdPontos.ToString)

        End If

        ' Example with 60 points and pintNewValue 100 on a sequence with Index 0 to 300 (scrollbar
        ' maximum 301): the upper bound is 100 + 30 = 130 and the lower 130 - 60 = 70. At 290, the
        ' upper bound 320 is cut to 301 and the lower becomes 241. At 10, the lower bound -20 is
        ' raised to 0.
        xMaxIndex = CType(fintQtdPontos / 2, Integer)
        xMinIndex = CType(pintNewValue - xMaxIndex - 1, Integer)

        If xMinIndex < 0 Then
            xMinIndex = 0
        End If

        xMaxIndex = CType(pintNewValue + xMaxIndex, Integer)

        If xMaxIndex > CType(HScrollBar1.Maximum, Integer) Then
            xMaxIndex = CType(HScrollBar1.Maximum, Integer)
        End If

        xMinIndex = CType(xMaxIndex - fintQtdPontos, Integer)

        If xMinIndex < 0 Then
            xMinIndex = 0
        End If

        '########################## PV Casada !!!

        xDataProvider.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & _
            gstructDadosTrend.strPathFileHistoricoTrend

        xDataProvider.SelectString = "Select * From [" & xNomeEquip & "_Grafico] " & _
            "Where Sequencia = " & gstructDadosTrend.sintHistoricoSequencia & " AND [Index] >= " & xMinIndex & _
            " AND [Index] <= " & xMaxIndex & " ORDER BY Index ASC ;"

        xDataProvider.OpenConnection()

        lecturaSeries.SeriesName = "PV"
        ' bind series Y array 
        ' to second column for in our Access DataTable 
        ' to label array of series (X axis labels) date/time. The fourth
        ' record from our database.
        lecturaSeries.BindComponent(SeriesComponent.YArray, xDataProvider, "PV")
        lecturaSeries.BindComponent(SeriesComponent.XLabelArray, xDataProvider, "Date_time")

        SetPointSeries.SeriesName = "Set_Point"

        SetPointSeries.BindComponent(SeriesComponent.YArray, xDataProvider, "Set_Point")
        SetPointSeries.BindComponent(SeriesComponent.XLabelArray, xDataProvider, "Date_time")

        sub_SelectTipoGrafico()

        With Me.VbChartWin1.Chart

            .RemoveAllSeries()

            VbChartWin1.Chart.Grid.AxisX.AxisMode = AxisMode.Fixed
            ' In this view the X axis uses a logarithmic scale, while the Y axis follows
            ' TipoEscala as in the live refresh.
            VbChartWin1.Chart.Grid.AxisX.AxisScale = GraphicsServer.GSNet.Charting.AxisScaleType.Logarithmic
            VbChartWin1.Chart.Grid.AxisX.AxisPosition = AxisPositionType.Opposite
            VbChartWin1.Chart.Grid.AxisX.LabelFormatMask = "#0.##"
            VbChartWin1.Chart.Grid.AxisY.LabelFormatMask = "#0.##"

            If gstrucChart.TipoEscala = 1 Then

                VbChartWin1.Chart.Grid.AxisY.AxisScale = GraphicsServer.GSNet.Charting.AxisScaleType.Logarithmic
                VbChartWin1.Chart.Grid.AxisY.MaxAxisValueUser = CType(gstrucChart.EsUsVMaxY, Double)
                VbChartWin1.Chart.Grid.AxisY.MinAxisValueUser = CType(gstrucChart.EsUsVMinY, Double)
                VbChartWin1.Chart.Grid.AxisY.MajorTickCount = CType(gstrucChart.EsUsDivY, Int32)
                VbChartWin1.Chart.Grid.AxisX.GridLinesOn = CType(gstrucChart.VerGridX, Boolean)
                VbChartWin1.Chart.Grid.AxisY.GridLinesOn = CType(gstrucChart.VerGridY, Boolean)
            Else

                VbChartWin1.Chart.Grid.AxisY.AxisScale = GraphicsServer.GSNet.Charting.AxisScaleType.Linear

                VbChartWin1.Chart.Grid.AxisY.MajorTickCount = 5
                gstrucChart.EsUsVMaxY = CType(VbChartWin1.Chart.Grid.AxisY.GetActiveMaxValue, Decimal)
                gstrucChart.EsUsVMinY = CType(VbChartWin1.Chart.Grid.AxisY.GetActiveMinValue, Decimal)
                gstrucChart.EsUsDivY = CType(VbChartWin1.Chart.Grid.AxisY.MajorTickCount, Decimal)

                gstrucChart.VerGridX = CType(VbChartWin1.Chart.Grid.AxisX.GridLinesOn, Boolean)
                gstrucChart.VerGridY = CType(VbChartWin1.Chart.Grid.AxisY.GridLinesOn, Boolean)

            End If

            VbChartWin1.Chart.Grid.AxisX.MajorTickCount = 8

            Dim index As Integer = .AddSeries(lecturaSeries)
            .Grid.AxisX.LabelSeries = lecturaSeries 'Eixo X Data/Hora

            Dim index1 As Integer = .AddSeries(SetPointSeries)
            .Grid.AxisX.LabelSeries = SetPointSeries 'Eixo X Data/Hora

            'Cor do fundo do Grafico
            VbChartWin1.Chart.Grid.AxisBackground.Color = gstrucChart.CorFundo

            VbChartWin1.Chart.Grid.MarginAxisBottom = 130
            VbChartWin1.Chart.Grid.MarginAxisLeft = 50

            VbChartWin1.Chart.Grid.AxisX.LabelProperties.RotateAngle = 270
            VbChartWin1.Chart.Grid.AxisX.GridLineProperties.Transparency = 50
            ' With a user scale, the grid setting restored from gstrucChart is kept; otherwise Y
            ' grid lines are forced on.
            If gstrucChart.TipoEscala <> 1 Then VbChartWin1.Chart.Grid.AxisY.GridLinesOn = True
            VbChartWin1.Chart.Grid.AxisY.GridLineProperties.Transparency = 50

            .Grid.AxisX.Color = Color.Black
            .Grid.AxisY.Color = Color.Black
            .Grid.AxisX.GridLineProperties.DashStyle = System.Drawing.Drawing2D.DashStyle.DashDot
            .Grid.AxisY.GridLineProperties.DashStyle = System.Drawing.Drawing2D.DashStyle.DashDot

            .GetSeriesDrawing(index1).MarkerLine.Thickness = 1
            .GetSeriesDrawing(index).MarkerLine.Thickness = 1

            Dim xValueMin As Boolean = False

            ' Mostra Label Valores

            If gstrucChart.VerValor = True Then
                xValueMin = True
            Else
                xValueMin = False
            End If

            .GetSeriesDrawing(index1).MarkerLabelsOn = xValueMin
            .GetSeriesDrawing(index).MarkerLabelsOn = xValueMin

            ' Mostra Marcadores

            If gstrucChart.VerMarcador = True Then
                xValueMin = True
            Else
                xValueMin = False
            End If

            .GetSeriesDrawing(index1).SymbolsOn = xValueMin
            .GetSeriesDrawing(index).SymbolsOn = xValueMin

            With .Legend
                .Border.BorderType = GraphicsServer.GSNet.Charting.BorderType.None
                .Background.Color = Color.Transparent
                .Background.Transparency = 100
            End With

            .RecalcLayout()

        End With

        xValuePos = 0

        ' The value boxes show the sample at exactly the scrolled Index, while the chart shows the
        ' window around it.
        xSSQL = "SELECT * FROM [" & xNomeEquip & "_Grafico] " & _
        "WHERE Sequencia = " & gstructDadosTrend.sintHistoricoSequencia & " AND Index = " & pintNewValue & " ;"

        xrs = xdb.OpenRecordset(xSSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If xrs.EOF <> True Then

            If Not IsDBNull(xrs.Fields.Item("PV").Value) Then
                fArrayOfTextBoxWMP511(1).Text = CType(xrs.Fields.Item("PV").Value, String)
            End If

            If Not IsDBNull(xrs.Fields.Item("Set_Point").Value) Then
                fArrayOfTextBoxWMP511(2).Text = CType(xrs.Fields.Item("Set_Point").Value, String)
            End If

        End If

        xrs.Close()

        Dim k As Integer

        ReDim toolTips(1)
        For k = 0 To 1
            toolTips(k) = New System.Collections.Specialized.StringCollection()
        Next k

        xSSQL = "Select * From [" & xNomeEquip & "_Grafico] " & _
            "Where Sequencia = " & gstructDadosTrend.sintHistoricoSequencia & " AND [Index] >= " & xMinIndex & _
            " AND [Index] <= " & xMaxIndex & " ORDER BY Index ASC ;"

        xrs = xdb.OpenRecordset(xSSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If xrs.EOF <> True Then

            While xrs.EOF = False

                If Not IsDBNull(xrs.Fields.Item("PV").Value) Then
                    toolTips(0).Add("PV: " + xrs.Fields.Item("PV").Value.ToString())
                End If

                If Not IsDBNull(xrs.Fields.Item("Set_Point").Value) Then
                    toolTips(1).Add("SP: " + xrs.Fields.Item("Set_Point").Value.ToString())
                End If

                xrs.MoveNext()

            End While

        End If

        xrs.Close()
        xdb.Close()

        gstrucChart.EsUsVMaxY = CType(VbChartWin1.Chart.Grid.AxisY.GetActiveMaxValue, Decimal)
        gstrucChart.EsUsVMinY = CType(VbChartWin1.Chart.Grid.AxisY.GetActiveMinValue, Decimal)
        gstrucChart.EsUsDivY = CType(VbChartWin1.Chart.Grid.AxisY.MajorTickCount, Decimal)
        gstrucChart.VerGridX = CType(VbChartWin1.Chart.Grid.AxisX.GridLinesOn, Boolean)
        gstrucChart.VerGridY = CType(VbChartWin1.Chart.Grid.AxisY.GridLinesOn, Boolean)

        Me.Refresh()

        xDataProvider.CloseConnection()

        Exit Sub

ERROR_HANDLER:

        ' Any failure in this routine is shown to the user as its error text.
        MsgBox(Err.Description, MsgBoxStyle.Critical)

    End Sub

    ''' <summary>
    ''' Stops the live trend. It re-enables the buttons, clears bit 4 so the form may close, and
    ''' restarts frmMain's online polling timer. It then sets the scrollbar range from the Index
    ''' values of the first and last stored records of the current sequence, ordered by IndexTotal.
    ''' </summary>
    Private Sub cmdStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStop.Click

        cmdStart.Enabled = True
        cmdHistorico.Enabled = True
        cmdClose.Enabled = True

        frmMain.tmrOnLineComm.Enabled = True

        gintOnLineStatus = gintOnLineStatus And Not 4

        fblnIsParar = True

        HScrollBar1.Enabled = True

        Dim xSSQL As String = ""
        Dim xrs As DAO.Recordset

        Dim xMinIndex As Integer = 0
        Dim xMaxIndex As Integer = 0

        Dim xIDEquip As Integer = 0
        Dim xNomeEquip As String = ""

        Call Sub_GetIDandNomeEqui(xIDEquip, xNomeEquip)

        Dim xdb As DAO.Database = DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)

        xSSQL = "SELECT * FROM [" & xNomeEquip & "_Grafico] " & _
            "Where Sequencia = " & gstructDadosTrend.sintHistoricoSequencia & " ORDER BY IndexTotal ASC ;"

        xrs = xdb.OpenRecordset(xSSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If xrs.EOF <> True Then

            xrs.MoveFirst()
            xMinIndex = CType(xrs.Fields.Item("Index").Value, Integer)

            xrs.MoveLast()
            xMaxIndex = CType(xrs.Fields.Item("Index").Value, Integer)

            HScrollBar1.Minimum = xMinIndex
            HScrollBar1.Maximum = xMaxIndex

            ' The sequence size becomes the highest Index, which Sub_PlotSequencia and
            ' Sub_UpdateScrollBarGrafico use as their upper limit.
            gstructDadosTrend.sintSizeSequencia = xMaxIndex

        End If

        xrs.Close()
        xdb.Close()

        gblnIsCyclic = Not True

    End Sub
    ''' <summary>
    ''' Stops the trend timer and polling before Close; FormClosing can still cancel the close while
    ''' bit 4 is set.
    ''' </summary>
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click

        tmrTrendWMP511.Enabled = Not True
        gblnIsCommPolling.IsCommPoll = Not True

        Close()
    End Sub
    Private Sub chkPV_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkPV.CheckedChanged

    End Sub
    ''' <summary>
    ''' Lets only Backspace (code 8) and the digits 0 to 9 (codes 48 to 57) through; any other key
    ''' is replaced by Chr(0) with a beep.
    ''' </summary>
    Private Sub txtVarredura_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)

        Dim xKeyAscii As Short = Asc(e.KeyChar)

        If xKeyAscii = 8 Then
            'Permite a utilizacao da Backspace

        ElseIf (xKeyAscii > 47 And xKeyAscii < 58) Then
            'Permite digitos

        Else
            e.KeyChar = Chr(0)
            Beep()
        End If

    End Sub
    Private Sub txtVarredura_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    ''' <summary>
    ''' Same digit-only filter as txtVarredura_KeyPress.
    ''' </summary>
    Private Sub txtQtdPontos_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)

        Dim xKeyAscii As Short = Asc(e.KeyChar)

        If xKeyAscii = 8 Then
            'Permite a utilizacao da Backspace

        ElseIf (xKeyAscii > 47 And xKeyAscii < 58) Then
            'Permite digitos

        Else
            e.KeyChar = Chr(0)
            Beep()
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
    ''' A left button down on the plot grid starts a zoom drag and records its axis values. Button
    ''' up erases the rectangle, takes the end from the last mouse-move values and calls ZoomGraph.
    ''' A click anywhere else cancels the drag.
    ''' </summary>
    Private Sub VbChartWin1_MouseClickChartEvent(ByVal sender As Object, ByVal e As GraphicsServer.GSNet.Charting.ChartMouseEventArgs) Handles VbChartWin1.MouseClickChartEvent

        Dim p As Point
        If (e.SenderType.ToString() = "GraphicsServer.GSNet.Charting.Grid") Then
            If (e.ButtonState = GraphicsServer.GSNet.Charting.ButtonState.LeftButtonDown) Then ' mouse down 
                MouseStartPos.X = e.ChartPoint.X
                MouseStartPos.Y = e.ChartPoint.Y
                ZoomStartClick = True
                CurrMousePos.X = -1
                CurrMousePos.Y = -1
                DataRangeStart.X = CType(e.AxisValues.XValue, Decimal)
                DataRangeStart.Y = CType(e.AxisValues.YValue, Decimal)

            ElseIf (e.ButtonState = GraphicsServer.GSNet.Charting.ButtonState.LeftButtonUp) Then  ' mouse up 
                ' A rectangle is on screen only if a move has happened since the press, and
                ' drawing it again erases it.
                If (CurrMousePos.X <> -1) Then
                    p.X = e.ChartPoint.X
                    p.Y = e.ChartPoint.Y
                    DrawReversibleRectangle(MouseStartPos, CurrMousePos)
                End If

                CurrMousePos.X = -1
                CurrMousePos.Y = -1
                MouseStartPos.X = -1
                MouseStartPos.Y = -1
                ' The end point is the last position reported by the move handler, not the release
                ' position.
                DataRangeEnd.X = CurrDataPos.X
                DataRangeEnd.Y = CurrDataPos.Y

                If (ZoomStartClick) Then
                    ZoomGraph()
                End If
                ZoomStartClick = False
            End If
        Else
            Me.VbChartWin1.Chart.RecalcLayout()
            ZoomStartClick = False
        End If

    End Sub ' VbChartWin1_MouseClickChartEvent

    ''' <summary>
    ''' While dragging on a Line2D chart, erases the previous rectangle, draws the new one and
    ''' records the axis values under the cursor as the zoom end. Other chart types neither draw nor
    ''' update CurrDataPos.
    ''' </summary>
    Private Sub VbChartWin1_MouseMoveChartEvent(ByVal sender As Object, ByVal e As ChartMouseEventArgs) Handles VbChartWin1.MouseMoveChartEvent

        Dim cp As Point = New Point(e.ChartPoint.X, e.ChartPoint.Y)
        cp.X = e.ChartPoint.X
        cp.Y = e.ChartPoint.Y

        If (e.SenderType.ToString() = "GraphicsServer.GSNet.Charting.Grid") Then
            If (sender.Equals(VbChartWin1)) Then
                If (VbChartWin1.Chart.ChartType.Equals(ChartType.Line2D)) Then
                    If (ZoomStartClick) Then
                        ' redraw rectangle. 
                        If (CurrMousePos.X <> -1) Then
                            Me.DrawReversibleRectangle(MouseStartPos, CurrMousePos)
                        End If
                        CurrMousePos = cp
                        Me.DrawReversibleRectangle(MouseStartPos, cp)
                    End If
                    CurrDataPos.X = CType(e.AxisValues.XValue, Decimal)
                    CurrDataPos.Y = CType(e.AxisValues.YValue, Decimal)
                End If
            End If
        End If

    End Sub 'VbChartWin1_MouseMoveChartEvent 

    ''' <summary>
    ''' Resets the window to 60 points and drops the user scale. The chart changes on the next live
    ''' refresh, which then uses the automatic linear Y axis.
    ''' </summary>
    Private Sub cmdZoomOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZoomOut.Click

        gstrucChart.PontosJanela = 60
        gstrucChart.TipoEscala = 0

    End Sub
End Class
