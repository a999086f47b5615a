' Drives a trend chart form: loading sets per-device channel controls, reads unit labels from the
' databases, prepares tooltip collections and wires marker hover events, then applies language
' strings. Hovering a marker shows a named annotation, and a 2-second timer removes it, with the
' cur/prev hover fields carrying state between the two so the same marker is not shown again
' straight away. Zooming turns a selected data rectangle into a new point window in gstrucChart
' and replots. The SeriesMin/Max fields, filled from the first two series, feed the scroll bar and
' the clamping of selections.
Option Compare Text
Imports GraphicsServer.GSNet
Imports GraphicsServer.GSNet.Charting
Imports GraphicsServer.GSNet.SeriesData

Partial Public Class frmVBChart
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads only the series drawings at positions 0 and 1, so at least two must exist. It merges
    ''' their extremes into the form-wide SeriesMinX/MaxX/MinY/MaxY fields that CheckDataValue and
    ''' SetUpScroller read afterwards.
    ''' </summary>
    Private Sub FindMinMaxSeriesValues()
        'Find the mind and max values of all the series contained in the chart
        Dim serCEE As Series
        Dim serPF As Series

        Dim CEEMinX, CEEMaxX, CEEMinY, CEEMaxY As Double
        Dim PFMinX, PFMaxX, PFMinY, PFMaxY As Double

        serCEE = VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(0).GetSeries
        serPF = VbChartWin1.Chart.SeriesDrawingList.GetSeriesDrawing(1).GetSeries

        ' The extremes come back through the last two arguments. The same fixed 0 and 99 arguments
        ' are used for every call, so X and Y extremes of both series cover the same range.
        serCEE.FindMinMaxValues(SeriesComponent.SeriesX, 0, 99, CEEMinX, CEEMaxX)
        serCEE.FindMinMaxValues(SeriesComponent.SeriesY, 0, 99, CEEMinY, CEEMaxY)

        serPF.FindMinMaxValues(SeriesComponent.SeriesX, 0, 99, PFMinX, PFMaxX)
        serPF.FindMinMaxValues(SeriesComponent.SeriesY, 0, 99, PFMinY, PFMaxY)

        ' Takes the union of both ranges. For example, X spans 0..50 and 10..80 give SeriesMinX 0
        ' and SeriesMaxX 80.
        SeriesMinX = Math.Min(CEEMinX, PFMinX)
        SeriesMaxX = Math.Max(CEEMaxX, PFMaxX)
        SeriesMinY = Math.Min(CEEMinY, PFMinY)
        SeriesMaxY = Math.Max(CEEMaxY, PFMaxY)

    End Sub

    ''' <summary>
    ''' Only turns on the click and move events so the chart raises them; no handler is attached
    ''' here.
    ''' </summary>
    Private Sub FormatChart()

        VbChartWin1.Chart.ChartEventsToEnable.EnableChartMouseClickEvent = True
        VbChartWin1.Chart.ChartEventsToEnable.EnableChartMouseMoveEvent = True

    End Sub

    ''' <summary>
    ''' Needs FindMinMaxSeriesValues to have run first. The bounds that remain are the X extremes,
    ''' because those assignments come after the Y ones, and the Double fields are converted to the
    ''' bar's Integer properties.
    ''' </summary>
    Private Sub SetUpScroller()

        HScrollBar1.Minimum = SeriesMinY
        HScrollBar1.Maximum = SeriesMaxY

        HScrollBar1.Minimum = SeriesMinX
        HScrollBar1.Maximum = SeriesMaxX

        HScrollBar1.SmallChange = 1
        HScrollBar1.SmallChange = 1


        ' Sizes the thumb and moves it to the current axis position inside the bounds set just
        ' above.
        recalcScrollBar()


    End Sub

    ''' <summary>
    ''' Ties the scroll bar to the user-set X axis limits, which are converted to Integer. The thumb
    ''' size equals the visible span and the position is the left edge clamped into the bar's range,
    ''' because WinForms rejects a Value outside Minimum..Maximum. For example, axis 20..80 on a bar
    ''' of 0..100 gives LargeChange 60 and Value 20.
    ''' </summary>
    Private Sub recalcScrollBar()
        '1st calculate the range of axis X

        Dim MinValue As Integer
        Dim MaxValue As Integer
        Dim tensao As Integer
        Dim ceCalc As Integer

        MinValue = CType(CType(VbChartWin1.Chart.Grid.AxisX, AxisLinear).MinAxisValueUser, Integer)
        MaxValue = CType(CType(VbChartWin1.Chart.Grid.AxisX, AxisLinear).MaxAxisValueUser, Integer)
        tensao = CType(CType(VbChartWin1.Chart.Grid.AxisY, AxisLinear).MinAxisValueUser, Integer)
        ceCalc = CType(CType(VbChartWin1.Chart.Grid.AxisY, AxisLinear).MaxAxisValueUser, Integer)

        ' Math.Abs keeps LargeChange non-negative even if the user limits are reversed.
        HScrollBar1.LargeChange = Math.Abs(MaxValue - MinValue)
        If MinValue < HScrollBar1.Minimum Then
            HScrollBar1.Value = HScrollBar1.Minimum
        ElseIf MinValue > HScrollBar1.Maximum Then
            HScrollBar1.Value = HScrollBar1.Maximum
        Else
            HScrollBar1.Value = MinValue
        End If

    End Sub

    ''' <summary>
    ''' Zooms to the rectangle between DataRangeStart and DataRangeEnd, in data units. The X span
    ''' becomes a new point count and start offset in gstrucChart, and the Y span becomes the user Y
    ''' axis limits.
    ''' </summary>
    Private Sub ZoomGraph()
        Dim MinX, MinY, MaxX, MaxY As Decimal
        Dim app As Integer
        Dim aux1 As Integer
        Dim aux2 As Integer
        Dim auxPIni As Integer
        Dim auxPFim As Integer
        Dim auxPInicial As Integer


        ' Normalizes the corners so the drag direction does not matter.
        MinX = Math.Min(DataRangeStart.X, DataRangeEnd.X)
        MaxX = Math.Max(DataRangeStart.X, DataRangeEnd.X)

        MinY = Math.Min(DataRangeStart.Y, DataRangeEnd.Y)
        MaxY = Math.Max(DataRangeStart.Y, DataRangeEnd.Y)


        auxPFim = 0
        auxPFim = 0
        app = 0
        aux1 = 0
        aux2 = 0

        ' Both values are captured before PontosJanela is overwritten below, so the offsets aux1
        ' and aux2 are scaled by the old window size.
        auxPInicial = gstrucChart.PlotPontoInicial
        auxPFim = gstrucChart.PontosJanela

        ' Gives the share of the current window that the selected X span covers. For example,
        ' PontosJanela 60, X 20..50 and active max 100 give 60*30/100 = 18 points.
        app = (gstrucChart.PontosJanela * (MaxX - MinX)) / CType(VbChartWin1.Chart.Grid.AxisX, AxisLinear).GetActiveMaxValue()
        ' A selection with zero width or zero height, such as a plain click, changes nothing.
        If MinX <> MaxX And MinY <> MaxY Then

            ' The window never shrinks below 2 points.
            If app > 2 Then
                fintQtdPontos = app
                gstrucChart.PontosJanela = app
            Else
                gstrucChart.PontosJanela = 2
                fintQtdPontos = 2
                app = 2
            End If


            ' Continuing the example: aux1 = 60*20/100 = 12 and aux2 = 60*50/100 = 30. With
            ' PlotPontoInicial 100 the new window is points 112 to 130, and sintSizeSequencia is
            ' 19.
            aux1 = (auxPFim * MinX) / CType(VbChartWin1.Chart.Grid.AxisX, AxisLinear).GetActiveMaxValue()
            aux2 = (auxPFim * MaxX) / CType(VbChartWin1.Chart.Grid.AxisX, AxisLinear).GetActiveMaxValue()


            gstrucChart.PlotPontoInicial = aux1 + auxPInicial
            gstrucChart.PlotPontoFinal = aux2 + auxPInicial

            gstructDadosTrend.sintSizeSequencia = gstrucChart.PlotPontoFinal - gstrucChart.PlotPontoInicial + 1
            ' TipoEscala is set before Sub_PlotSequencia runs, so the replot sees the new value.
            gstrucChart.TipoEscala = 1

            Sub_PlotSequencia()

            ' The Y zoom is applied after the replot and copied back into EsUsVMaxY/EsUsVMinY, so
            ' gstrucChart matches the axis.
            CType(VbChartWin1.Chart.Grid.AxisY, AxisLinear).MinAxisValueUser = CDbl(MinY)
            CType(VbChartWin1.Chart.Grid.AxisY, AxisLinear).MaxAxisValueUser = CDbl(MaxY)

            gstrucChart.EsUsVMaxY = CType(VbChartWin1.Chart.Grid.AxisY, AxisLinear).MaxAxisValueUser
            gstrucChart.EsUsVMinY = CType(VbChartWin1.Chart.Grid.AxisY, AxisLinear).MinAxisValueUser

            VbChartWin1.Chart.RecalcLayout()
            Refresh()
        End If

    End Sub

    ''' <summary>
    ''' Clamps the four ByRef values in place to the series extremes. Only the lower bounds are
    ''' raised and the upper bounds lowered, so a min above SeriesMax stays as given. It depends on
    ''' FindMinMaxSeriesValues having filled the fields.
    ''' </summary>
    Private Sub CheckDataValue(ByRef minX As Decimal, ByRef minY As Decimal, ByRef maxX As Decimal, ByRef maxY As Decimal)
        'Make sure that the values are within the min and max values of the chart
        If minX < SeriesMinX Then
            minX = SeriesMinX
        End If

        If minY < SeriesMinY Then
            minY = SeriesMinY
        End If

        If maxX > SeriesMaxX Then
            maxX = SeriesMaxX
        End If

        If maxY > SeriesMaxY Then
            maxY = SeriesMaxY
        End If
    End Sub

    ''' <summary>
    ''' DrawReversibleFrame works in screen coordinates, so the points are converted first. Drawing
    ''' the same rectangle again restores the pixels, which lets a rubber band be erased by
    ''' redrawing it.
    ''' </summary>
    Private Sub DrawReversibleRectangle(ByVal p1 As Point, ByVal p2 As Point)
        ' Convert the chart window coordinates to screen coordinates
        p1 = Me.VbChartWin1.PointToScreen(p1)
        p2 = Me.VbChartWin1.PointToScreen(p2)

        ' Normalize the rectangle
        Dim Rc As Rectangle
        ' Makes width and height non-negative. For example, p1 (50,40) and p2 (10,90) give X 10,
        ' Width 40, Y 40, Height 50.
        If p1.X < p2.X Then
            Rc.X = p1.X
            Rc.Width = p2.X - p1.X
        Else
            Rc.X = p2.X
            Rc.Width = p1.X - p2.X
        End If

        If p1.Y < p2.Y Then
            Rc.Y = p1.Y
            Rc.Height = p2.Y - p1.Y
        Else
            Rc.Y = p2.Y
            Rc.Height = p1.Y - p2.Y
        End If

        ' Draw the reversible frame 
        ControlPaint.DrawReversibleFrame(Rc, Color.Black, FrameStyle.Dashed)
    End Sub

    'Handle the hover over a marker events.
    Private Sub Chart_MouseHoverMarkerEvent(ByVal sender As Object, ByVal e As GraphicsServer.GSNet.Charting.MarkerMouseEventArgs)

        ' Confirms by reference that the hovered series drawing belongs to this chart. It then
        ' shows a tooltip only while Timer1 is idle, so a second tooltip cannot replace the first
        ' until timer1_Tick has removed it.
        Dim theChart As Chart = Me.VbChartWin1.Chart
        Dim tempSD As SeriesDrawing = Nothing

        'first, find a reference to the series drawing
        Dim i As Integer
        For i = 0 To theChart.SeriesDrawingList.Count - 1
            If theChart.GetSeriesDrawing(i) Is e.SeriesDrawing Then
                tempSD = e.SeriesDrawing
                Exit For
            End If
        Next i

        ' Set up the Annotation and add it to the Chart.
        If Not tempSD Is Nothing Then

            If Timer1.Enabled = False Then

                ' The interval is set before Start, so every tooltip stays for 2 seconds.
                Timer1.Interval = 2000

                SetChartToolTip(e)
                Timer1.Start()
            End If
        End If
        'Set the cursor back to normal
        Windows.Forms.Application.UseWaitCursor = False
    End Sub

    ''' <summary>
    ''' Looks up the hovered series' index, which selects its collection in toolTips, and shows the
    ''' string stored at the hovered point index as a single reusable annotation named
    ''' "HoverAnnotation".
    ''' </summary>
    Private Sub SetChartToolTip(ByVal e As GraphicsServer.GSNet.Charting.MarkerMouseEventArgs)

        Dim theChart As Chart = Me.VbChartWin1.Chart
        Dim indexOfSeries As Integer = -1

        Dim myIndex As Integer
        Dim tempSD As SeriesDrawing = Nothing

        'find a reference to the series drawing
        For myIndex = 0 To theChart.SeriesDrawingList.Count - 1
            ' Is compares String references, so a match needs the same string instance as the
            ' hovered drawing's name.
            If theChart.GetSeriesDrawing(myIndex).SeriesName Is e.SeriesDrawing.SeriesName Then
                tempSD = theChart.GetSeriesDrawing(myIndex)
                indexOfSeries = myIndex
                Exit For
            End If
        Next myIndex

        ' Set up the Annotation and add it to the Chart.
        If Not tempSD Is Nothing Then

            curHoverDataPoint = e.DataPoint
            curHoverSeries = indexOfSeries

            ' And binds tighter than Or, so this holds whenever the series, the point or both
            ' differ from the previous pair. It is false only when both are unchanged, which
            ' blocks re-showing the marker whose tooltip just expired.
            If curHoverDataPoint = prevHoverDataPoint And curHoverSeries <> prevHoverSeries Or curHoverSeries = prevHoverSeries And curHoverDataPoint <> prevHoverDataPoint Or _
                curHoverDataPoint <> prevHoverDataPoint And curHoverSeries <> prevHoverSeries Then

                ' Only shows text when the collection has an entry at the hovered point index.
                ' Empty collections, such as fresh ones from initialization, show nothing.
                If toolTips(curHoverSeries).Count <> 0 And toolTips(curHoverSeries).Count > e.DataPoint Then
                    Dim toolTipText As String = toolTips(curHoverSeries).Item(e.DataPoint)
                    If hoverAnnotation Is Nothing Then
                        hoverAnnotation = New Charting.Annotation
                    End If

                    hoverAnnotation.Text = toolTipText
                    hoverAnnotation.TextFormat.Font = New Font("Arial", 10, System.Drawing.FontStyle.Regular)
                    hoverAnnotation.TextFormat.TextRenderingMode = System.Drawing.Text.TextRenderingHint.SystemDefault
                    Dim newSize As SizeF
                    ' Measures the text with the form's Graphics and the annotation font so the
                    ' box fits the text.
                    Using g As Graphics = Me.CreateGraphics
                        newSize = g.MeasureString(toolTipText, hoverAnnotation.TextFormat.Font)
                    End Using
                    hoverAnnotation.Size = New Size(newSize.Width, newSize.Height)
                    hoverAnnotation.Location = New Point(e.ChartPoint.X, e.ChartPoint.Y)

                    hoverAnnotation.Background.BackgroundType = Charting.BackgroundType.SolidColor
                    hoverAnnotation.Background.Color = System.Drawing.Color.LightGoldenrodYellow
                    hoverAnnotation.Border.BorderType = Charting.BorderType.SimpleLine
                    hoverAnnotation.Border.SimpleColor = System.Drawing.Color.Black
                    hoverAnnotation.Border.SimpleWidth = 1
                    hoverAnnotation.Name = "HoverAnnotation"

                    ' Searches by name so the single annotation object is added to the chart only
                    ' once. timer1_Tick removes it by the same name.
                    Dim found As Boolean = False
                    For Each ann As Annotation In theChart.AnnotationList
                        If ann.Name = "HoverAnnotation" Then
                            found = True
                            Exit For
                        End If
                    Next ann

                    If found = False Then
                        theChart.AnnotationList.Add(hoverAnnotation)
                    End If

                    theChart.RecalcLayout()


                End If
            End If

        End If


    End Sub


    Private Sub PopulateToolTip()

    End Sub

    ''' <summary>
    ''' Stops the timer first so it fires once per tooltip, then removes the hover annotation.
    ''' </summary>
    Private Sub timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        Timer1.Stop()

        Dim theChart As Chart = Me.VbChartWin1.Chart
        Dim hasFound As Boolean = False

        Dim i As Integer
        Dim indexOfAnnotation As Integer = -1

        For i = 0 To theChart.AnnotationList.Count - 1
            If CType(theChart.AnnotationList.Item(i), Annotation).Name = "HoverAnnotation" Then
                hasFound = True
                indexOfAnnotation = i
                Exit For
            End If
        Next

        If hasFound Then
            theChart.AnnotationList.RemoveAnnotation(indexOfAnnotation)
        End If

        ' Moves the current hover pair into prev and resets current to -1. The next hover is then
        ' compared with the marker just shown.
        prevHoverSeries = curHoverSeries
        prevHoverDataPoint = curHoverDataPoint
        curHoverSeries = -1
        curHoverDataPoint = -1

        theChart.RecalcLayout()

    End Sub

    ''' <summary>
    ''' Clears the polling flag, restores frmMain's chart menu and toolbar state, clears the history
    ''' file path and closes frmHistorico if it is open.
    ''' </summary>
    Private Sub frmVBChart_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        'Retira controle do polling do chart 
        gblnIsCommPolling.IsCommPoll = False
        frmMain.sub_AjustaMenuToolBar(frmMain.mnuGrafico, Nothing, True, False, frmMain._tbToolBar_Grafico, Nothing, True, False)
        gstructDadosTrend.strPathFileHistoricoTrend = String.Empty

        If MGE_CheckIsFormOpened("frmHistorico") Then
            frmHistorico.Close()
        End If

    End Sub

    Private Sub frmVBChart_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Closing is cancelled while bit value 4 of gintOnLineStatus is set. As in the rest of the
        ' form, the message is picked by a base index plus gintLanguage.
        If (gintOnLineStatus And 4) = 4 Then
            MsgBox(GetStrings(275 + gintLanguage))
            e.Cancel = True
        End If
    End Sub

    Private Sub frmVBChart_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Leave

    End Sub

    ''' <summary>
    ''' Initialization must run first, because the language step writes to fArrayOfCheckBox entries
    ''' that it fills.
    ''' </summary>
    Private Sub frmVBChart_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Sub_InitializefrmVBChart()

        'atualiza linguas
        sub_UpdateLanguage_frmVBChart()
    End Sub

    ''' <summary>
    ''' Relabels the form and channel check boxes from GetStrings using gintLanguage as an offset.
    ''' Slots 1 to 10 are relabelled for IDs 1 and 6, and 1 to 16 for IDs 2 and 5. Any other ID
    ''' leaves the count at 0, so no channel is relabelled, and slot 17 keeps its text.
    ''' </summary>
    Public Sub sub_UpdateLanguage_frmVBChart()
        Dim i, inintQtdeCanais, intID As Integer
        Dim strNomeEquip As String

        Me.Text = GetStrings(120 + gintLanguage)
        Me.gbSelectChannel.Text = GetStrings(121 + gintLanguage)

        inintQtdeCanais = 0
        i = 0
        intID = 0
        strNomeEquip = ""

        Sub_GetIDandNomeEqui(intID, strNomeEquip)

        'ID's da serie: 1,6,92,93
        Select Case intID

            Case 1, 6 'RVE-1 e ARTU-BR1

                inintQtdeCanais = 10

            Case 2, 5 'AMT-4E e CDP

                inintQtdeCanais = 16

        End Select

        'Atualiza canais análogicos
        For i = 1 To inintQtdeCanais
            fArrayOfCheckBox(i).Text = GetStrings(93 + gintLanguage) + " " + CStr(i)
        Next i

        Me.cmdStart.Text = GetStrings(126 + gintLanguage)
        Me.cmdEscUser.Text = "Prm"
        Me.cmdHistorico.Text = GetStrings(128 + gintLanguage)
        Me.cmdStop.Text = GetStrings(127 + gintLanguage)
        Me.cmdZoomOut.Text = GetStrings(357 + gintLanguage)
        Me.cmdClose.Text = GetStrings(9 + gintLanguage)


    End Sub

    ''' <summary>
    ''' Resets the chart and sets the defaults: Varredura 1000, 60 points, chart type 2 and
    ''' TipoEscala 0. It then builds 1-based control arrays per device, loads unit labels and hover
    ''' tooltips, and wires hover events. Call it once per form instance, since each call attaches
    ''' the hover handler again.
    ''' </summary>
    Public Sub Sub_InitializefrmVBChart()
        Dim fChart As Chart
        Dim fintIDEqui As Integer
        Dim fstrNomeEqui As String = ""

        fChart = VbChartWin1.Chart
        fChart.RemoveAllSeries()
        fChart.RecalcLayout()

        'intanciacao dos valores inicias das variaveis globais
        gstrucChart.Varredura = 1000
        fintVarredura = 1000

        gstrucChart.PontosJanela = 60
        fintQtdPontos = 60
        fintTypeOfChart = 2
        gstrucChart.TipoEscala = 0
        cmdStop.Enabled = False

        Me.Text = GetStrings(120 + gintLanguage)

        Call Sub_GetIDandNomeEqui(fintIDEqui, fstrNomeEqui)

        'ID's da serie: 1,6,92,93
        Select Case fintIDEqui

            ' The arrays are sized with upper bound 10 or 17 and index 0 is left empty. IDs other
            ' than 1, 2, 5 and 6 leave the arrays unresized.
            Case 1, 6 'RVE-1 e ARTU-BR1

                ReDim fArrayOfCheckBox(10)
                ReDim fArrayOfTextBox(10)
                ReDim fArrayOfUnitLabel(10)

                ' armazena check button em um array de modo a tratar isoladamente cada um
                fArrayOfCheckBox(1) = chkCanal_1
                fArrayOfCheckBox(2) = chkCanal_2
                fArrayOfCheckBox(3) = chkCanal_3
                fArrayOfCheckBox(4) = chkCanal_4
                fArrayOfCheckBox(5) = chkCanal_5
                fArrayOfCheckBox(6) = chkCanal_6
                fArrayOfCheckBox(7) = chkCanal_7
                fArrayOfCheckBox(8) = chkCanal_8
                fArrayOfCheckBox(9) = chkCanal_9
                fArrayOfCheckBox(10) = chkCanal_10

                chkCanal_11.Visible = False
                chkCanal_12.Visible = False
                chkCanal_13.Visible = False
                chkCanal_14.Visible = False
                chkCanal_15.Visible = False
                chkCanal_16.Visible = False


                ' armazena texbox em um array de modo a tratar isoladamente cada um
                fArrayOfTextBox(1) = txtCanal_1
                fArrayOfTextBox(2) = txtCanal_2
                fArrayOfTextBox(3) = txtCanal_3
                fArrayOfTextBox(4) = txtCanal_4
                fArrayOfTextBox(5) = txtCanal_5
                fArrayOfTextBox(6) = txtCanal_6
                fArrayOfTextBox(7) = txtCanal_7
                fArrayOfTextBox(8) = txtCanal_8
                fArrayOfTextBox(9) = txtCanal_9
                fArrayOfTextBox(10) = txtCanal_10

                txtCanal_11.Visible = False
                txtCanal_12.Visible = False
                txtCanal_13.Visible = False
                txtCanal_14.Visible = False
                txtCanal_15.Visible = False
                txtCanal_16.Visible = False

                ' armazena label de unidade em um array de modo a tratar isoladamente cada um
                fArrayOfUnitLabel(1) = lblUnit_1
                fArrayOfUnitLabel(2) = lblUnit_2
                fArrayOfUnitLabel(3) = lblUnit_3
                fArrayOfUnitLabel(4) = lblUnit_4
                fArrayOfUnitLabel(5) = lblUnit_5
                fArrayOfUnitLabel(6) = lblUnit_6
                fArrayOfUnitLabel(7) = lblUnit_7
                fArrayOfUnitLabel(8) = lblUnit_8
                fArrayOfUnitLabel(9) = lblUnit_9
                fArrayOfUnitLabel(10) = lblUnit_10

                lblUnit_11.Visible = False
                lblUnit_12.Visible = False
                lblUnit_13.Visible = False
                lblUnit_14.Visible = False
                lblUnit_15.Visible = False
                lblUnit_16.Visible = False

            Case 2, 5 'AMT-4E e CDP

                ReDim fArrayOfCheckBox(17)
                ReDim fArrayOfTextBox(17)
                ' The unit label array stops at 16, while the check box and text box arrays hold
                ' an ambient temperature entry at 17.
                ReDim fArrayOfUnitLabel(16)
                ' armazena check button em um array de modo a tratar isoladamente cada um
                fArrayOfCheckBox(1) = chkCanal_1
                fArrayOfCheckBox(2) = chkCanal_2
                fArrayOfCheckBox(3) = chkCanal_3
                fArrayOfCheckBox(4) = chkCanal_4
                fArrayOfCheckBox(5) = chkCanal_5
                fArrayOfCheckBox(6) = chkCanal_6
                fArrayOfCheckBox(7) = chkCanal_7
                fArrayOfCheckBox(8) = chkCanal_8
                fArrayOfCheckBox(9) = chkCanal_9
                fArrayOfCheckBox(10) = chkCanal_10
                fArrayOfCheckBox(11) = chkCanal_11
                fArrayOfCheckBox(12) = chkCanal_12
                fArrayOfCheckBox(13) = chkCanal_13
                fArrayOfCheckBox(14) = chkCanal_14
                fArrayOfCheckBox(15) = chkCanal_15
                fArrayOfCheckBox(16) = chkCanal_16
                fArrayOfCheckBox(17) = chkTempAmb

                ' armazena texbox em um array de modo a tratar isoladamente cada um
                fArrayOfTextBox(1) = txtCanal_1
                fArrayOfTextBox(2) = txtCanal_2
                fArrayOfTextBox(3) = txtCanal_3
                fArrayOfTextBox(4) = txtCanal_4
                fArrayOfTextBox(5) = txtCanal_5
                fArrayOfTextBox(6) = txtCanal_6
                fArrayOfTextBox(7) = txtCanal_7
                fArrayOfTextBox(8) = txtCanal_8
                fArrayOfTextBox(9) = txtCanal_9
                fArrayOfTextBox(10) = txtCanal_10
                fArrayOfTextBox(11) = txtCanal_11
                fArrayOfTextBox(12) = txtCanal_12
                fArrayOfTextBox(13) = txtCanal_13
                fArrayOfTextBox(14) = txtCanal_14
                fArrayOfTextBox(15) = txtCanal_15
                fArrayOfTextBox(16) = txtCanal_16
                fArrayOfTextBox(17) = txtTempAmb

                ' armazena label de unidade em um array de modo a tratar isoladamente cada um
                fArrayOfUnitLabel(1) = lblUnit_1
                fArrayOfUnitLabel(2) = lblUnit_2
                fArrayOfUnitLabel(3) = lblUnit_3
                fArrayOfUnitLabel(4) = lblUnit_4
                fArrayOfUnitLabel(5) = lblUnit_5
                fArrayOfUnitLabel(6) = lblUnit_6
                fArrayOfUnitLabel(7) = lblUnit_7
                fArrayOfUnitLabel(8) = lblUnit_8
                fArrayOfUnitLabel(9) = lblUnit_9
                fArrayOfUnitLabel(10) = lblUnit_10
                fArrayOfUnitLabel(11) = lblUnit_11
                fArrayOfUnitLabel(12) = lblUnit_12
                fArrayOfUnitLabel(13) = lblUnit_13
                fArrayOfUnitLabel(14) = lblUnit_14
                fArrayOfUnitLabel(15) = lblUnit_15
                fArrayOfUnitLabel(16) = lblUnit_16

        End Select

        'Busca as unidades configuradas de cada canal
        Dim fSQL As String = ""
        Dim fResult As DAO.Recordset
        Dim intQtde, i As Integer

        intQtde = 0
        i = 0

        ' Creates 17 empty collections, indexed 0 to 16 by series position, which SetChartToolTip
        ' reads.
        toolTips = New Specialized.StringCollection(16) {}

        For i = 0 To 16
            toolTips(i) = New Specialized.StringCollection
        Next

        'Busca número de canais analógicos de entrada no equipamento
        fSQL = "SELECT * FROM Equipamento ; "
        ' The first row of Equipamento in gdbTrab supplies the ID that replaces the one from
        ' Sub_GetIDandNomeEqui. If the table is empty, the earlier ID is kept.
        fResult = gdbTrab.OpenRecordset(fSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If Not fResult.EOF Then

            fintIDEqui = CInt(fResult.Fields("EqId").Value)
            gstrEquip = CStr(fResult.Fields("Nome").Value)

        End If

        fResult.Close()


        'Monta o SQL com base no ID do equipamento
        fSQL = "SELECT * FROM Equipamento WHERE Id = " & fintIDEqui & ";"
        ' The channel count comes from gdbConst for that ID and stays 0 when no row matches, which
        ' skips the unit loop.
        fResult = gdbConst.OpenRecordset(fSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If Not fResult.EOF Then
            intQtde = CInt(fResult.Fields("QtdeAnaEntradas").Value)
        End If

        fResult.Close()

        'Carrega campo Unidade para cada canal analógico
        For i = 1 To intQtde

            'Busca os itens de configuração do equipamento para o canal atual
            fSQL = "SELECT * FROM [Equip_Detail] WHERE [Index] = " + CStr(fintIDEqui) + " AND TipoSensor = " + CStr(FunStrGetTypeSensor(i)) + " ; "
            fResult = gdbConst.OpenRecordset(fSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

            If Not fResult.EOF Then

                While Not fResult.EOF

                    'Carrega as configurações padrão do DataGrid0
                    If Not IsDBNull(fResult.Fields("Unidade").Value) Then
                        fArrayOfUnitLabel(i).Text = CStr(fResult.Fields("Unidade").Value)
                    Else
                        fArrayOfUnitLabel(i).Text = ""
                    End If

                    fResult.MoveNext()
                End While

            End If

            fResult.Close()

        Next

        gstrucChart.TipoChart = "Line2D"

        'verifica tipo online
        If (gintOnLineStatus And 1) = 0 Then
            cmdStart.Enabled = False
        Else
            cmdStart.Enabled = True
        End If

        ' Stores the chart's current Y range, tick count, grid flags and background colour as
        ' starting values in gstrucChart.
        gstrucChart.EsUsVMaxY = CType(VbChartWin1.Chart.Grid.AxisY, AxisLinear).GetActiveMaxValue
        gstrucChart.EsUsVMinY = CType(VbChartWin1.Chart.Grid.AxisY, AxisLinear).GetActiveMinValue
        gstrucChart.EsUsDivY = CType(VbChartWin1.Chart.Grid.AxisY, AxisLinear).MajorTickCount

        gstrucChart.VerGridX = CType(VbChartWin1.Chart.Grid.AxisX, AxisBase).GridLinesOn
        gstrucChart.VerGridY = CType(VbChartWin1.Chart.Grid.AxisY, AxisBase).GridLinesOn

        gstrucChart.CorFundo = VbChartWin1.Chart.Grid.AxisBackground.Color

        ' The ambient temperature group is shown only for IDs 2 and 26.
        If fintIDEqui = 2 Or fintIDEqui = 26 Then
            Me.gbTemAmb.Visible = True
        Else
            Me.gbTemAmb.Visible = False
        End If

        fintIndexTotal = 0
        fblnIsParar = False

        'Add the marker mouse events to the Chart.
        VbChartWin1.MouseHoverReFire = True
        VbChartWin1.Chart.ChartEventsToEnable.EnableMarkerMouseHoverEvent = True
        AddHandler VbChartWin1.MouseHoverMarkerEvent, AddressOf Chart_MouseHoverMarkerEvent

        VbChartWin1.Chart.RecalcLayout()

    End Sub

End Class
