' Shows a range of linearization points as an editable line chart, with LIN_IN on X and LIN_OUT on
' Y. The points are copied from the grid of frmWUC211_Config, and edits are written back to it.
' The local grid dgViewLin is the working copy: ChangeData rebuilds the chart series from it,
' while dragging a point (NovoXY) or typing into a cell feeds the change into the grid and then
' calls ChangeData. Two spinners pick the first and last point number, and their handlers add or
' remove grid rows while keeping m_minData and m_maxData in step. m_bInitOk is first set in Load;
' it gates the grid and spinner handlers and is cleared during bulk row adds.
Imports Nevron.GraphicsCore
Imports Nevron.Chart
Imports Nevron.Chart.WinForm


Partial Public Class frmWUC211_RepGrafLin
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Created in InitializarGraficos; its EndDrag event is wired to NovoXY.
    ''' </summary>
    Private m_DataPointDragTool As Nevron.Chart.WinForm.NDataPointDragTool
    ''' <summary>
    ''' Last final point number that the grid reflects, taken in Load and moved one step at a time
    ''' by the spinner handler.
    ''' </summary>
    Private m_maxData As Decimal
    ''' <summary>
    ''' Last initial point number that the grid reflects; the grid always holds m_maxData -
    ''' m_minData + 1 rows.
    ''' </summary>
    Private m_minData As Decimal
    ''' <summary>
    ''' Gate for the grid and spinner handlers; while False, their edits and row changes are
    ''' ignored.
    ''' </summary>
    Private m_bInitOk As Boolean = False

    ''' <summary>
    ''' Clearing the gate means grid events raised while the form is torn down no longer reach the
    ''' handlers.
    ''' </summary>
    Private Sub frmWUC211_RepGrafLin_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        m_bInitOk = False
        MyBase.Dispose()
    End Sub

    ''' <summary>
    ''' Baselines for the spinner handlers are taken here, after the constructor has already filled
    ''' the grid.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        m_maxData = Me.nUDNumFinalReg.Value
        m_minData = Me.nUDNumInicialReg.Value

        Me.m_bInitOk = True
        If sender Is Nothing OrElse e Is Nothing Then
            Return
        End If
    End Sub

    Private Sub InitializarGraficos()

        ' Grid columns are 0 = point number (also the chart label), 1 = LIN_IN (X), 2 = LIN_OUT
        ' (Y).
        dgViewLin.Rows.Clear()

        Dim dgv As DataGridView = frmWUC211_Config.dgViewLin
        ' Spinners hold 1-based point numbers, while the config grid rows are 0-based; for
        ' example, range 3..5 copies rows 2, 3 and 4. The config grid must already hold rows up to
        ' fin.
        Dim ini As Integer = Me.nUDNumInicialReg.Value - 1
        Dim fin As Integer = Me.nUDNumFinalReg.Value - 1

        For i As Integer = ini To fin
            ' An initial value of 0 gives index -1, which ends the whole method at once, before
            ' any chart setup.
            If (i > -1) Then
                Dim arrBuffer As String() = {dgv.Rows(i).Cells(0).Value, dgv.Rows(i).Cells(1).Value, dgv.Rows(i).Cells(2).Value}

                dgViewLin.Rows.Add(arrBuffer)
            Else
                Exit Sub
            End If
        Next
        dgv = Nothing

        Dim chart As NChart = m_ChartControl.Charts(0)
        m_ChartControl.Settings.RenderDevice = RenderDevice.GDI
        m_ChartControl.BackgroundStyle.FillStyle = New NGradientFillStyle(GradientStyle.Horizontal, GradientVariant.Variant2, Color.White, Color.FromArgb(234, 234, 244))
        chart.Width = 700
        chart.Height = 400
        Dim header As NLabel = m_ChartControl.Labels.AddHeader("LIN_IN x LIN_OUT")
        header.TextStyle.FontStyle = New NFontStyle("Palatino Linotype", 12, FontStyle.Italic)
        header.TextStyle.FillStyle = New NColorFillStyle(Color.MidnightBlue)
        header.TextStyle.ShadowStyle.Type = ShadowType.Solid
        header.TextStyle.ShadowStyle.Color = Color.White
        header.ContentAlignment = ContentAlignment.BottomRight
        header.Location = New NPointL(New NLength(2, NRelativeUnit.ParentPercentage), New NLength(2, NRelativeUnit.ParentPercentage))
        ' The selector tool lets NovoXY find the dragged point through Controller.Selection.
        m_ChartControl.Controller.Tools.Add(New NSelectorTool())
        ' create, customize and add the drag tool
        m_DataPointDragTool = New NDataPointDragTool()
        ' Steps of 1 make drags move in whole units, matching the rounding in NovoXY.
        m_DataPointDragTool.DepthAxisValue = 0
        m_DataPointDragTool.HorizontalStep = 1
        m_DataPointDragTool.VerticalStep = 1
        m_DataPointDragTool.AllowHorizontalDragging = True
        m_DataPointDragTool.AllowVerticalDragging = True

        m_ChartControl.Controller.Tools.Add(m_DataPointDragTool)

        Call m_ChartControl.Controller.Selection.Add(chart)

        ' Change some items
        chart.Axis(StandardAxis.PrimaryX).ScaleConfigurator = New NLinearScaleConfigurator()
        ' The X axis gets a fresh linear configurator above, so the cast on X below works like the
        ' one on Y.
        Dim config0 As NStandardScaleConfigurator = CType(chart.Axis(StandardAxis.PrimaryY).ScaleConfigurator, NStandardScaleConfigurator)
        ' A view angle of 270 turns the Y title to read vertically.
        config0.Title.Angle = New NScaleLabelAngle(ScaleLabelAngleMode.View, 270)
        config0.Title.Text = "LIN_OUT"

        Dim config As NStandardScaleConfigurator = CType(chart.Axis(StandardAxis.PrimaryX).ScaleConfigurator, NStandardScaleConfigurator)
        config.Title.Angle = New NScaleLabelAngle(ScaleLabelAngleMode.View, 0)
        config.Title.Text = "LIN_IN"

        ' The handler is attached only after the first series exists.
        ChangeData()

        AddHandler m_DataPointDragTool.EndDrag, AddressOf NovoXY

    End Sub


    Private Sub ChangeData()
        Dim chart As NChart = m_ChartControl.Charts(0)
        ' Clearing and re-adding the series means the chart always mirrors the grid, at the cost
        ' of a full rebuild per change.
        chart.Series.Clear()

        ' create series and add data points from the grid
        Dim xyScatter As NXYScatterSeries = Nothing

        xyScatter = chart.Series.Add(SeriesType.Line)
        xyScatter.Name = "LIN_OUT"
        xyScatter.MarkerStyle.Visible = True
        xyScatter.DataLabelStyle.Visible = True
        ' With "<label>", each marker shows the point number from column 0.
        xyScatter.DataLabelStyle.Format = "<label>"

        ' A single NDataPoint is refilled and passed to AddDataPoint for every row.
        Dim aDatapoint As New NDataPoint
        ' X values come from column 1 instead of the point's position in the series.
        xyScatter.UseXValues = True

        'fill data points
        With Me.dgViewLin
            ' Loops over exactly the grid's row count; for range 3..10, j runs 0..7 (eight rows).
            Dim maxData As Integer = Me.nUDNumFinalReg.Value - Me.nUDNumInicialReg.Value

            For j As Integer = 0 To maxData
                aDatapoint(DataPointValue.Value) = .Rows(j).Cells(2).Value
                aDatapoint(DataPointValue.XValue) = .Rows(j).Cells(1).Value
                aDatapoint(DataPointValue.Label) = .Rows(j).Cells(0).Value
                xyScatter.AddDataPoint(aDatapoint)
            Next

        End With
        m_ChartControl.Refresh()
    End Sub

    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        InitializarGraficos()
    End Sub

    Public Sub NovoXY()

        Dim y As Int32 = Windows.Forms.Cursor.Position.X
        If m_ChartControl.Controller.Selection.SelectedObjects.Count = 1 AndAlso TypeOf m_ChartControl.Controller.Selection.SelectedObjects(0) Is Nevron.Chart.NDataPoint Then
            Dim dtPt As Nevron.Chart.NDataPoint = CType(m_ChartControl.Controller.Selection.SelectedObjects(0), Nevron.Chart.NDataPoint)  'Seleciona apenas 1 registro

            Dim dtPtIdx As Int16 = dtPt.IndexInSeries
            System.Diagnostics.Debug.WriteLine(String.Format("X:{0} Y:{1}", dtPt(Nevron.Chart.DataPointValue.XValue), dtPt(Nevron.Chart.DataPointValue.Value)))
        End If
        ' The rest runs on every drag end, whatever is selected, and rewrites the grid from the
        ' series.
        Dim series As NSeries = m_ChartControl.Charts(0).Series(0)

        Dim maxData As Int32 = series.GetDataPointCount - 1
        For j As Int16 = 0 To maxData
            Dim valueY As Single = CType(series.Values.Item(j), Single)
        Next

        Dim coll As NDataSeriesCollection = New NDataSeriesCollection
        Dim lineSeries As NLineSeries = CType(series, NLineSeries)
        coll.Add(lineSeries.Values, DataSeriesMask.Values)
        coll.Add(CType(lineSeries, Nevron.Chart.NXYScatterSeries).XValues, Nevron.Chart.DataSeriesMask.XValues)
        coll.Add(CType(lineSeries, Nevron.Chart.NSeries).Labels, Nevron.Chart.DataSeriesMask.Labels)

        ' Mono raises CellValueChanged for each added row, so the chart is redrawn once every row
        ' is in.
        m_bInitOk = False
        Me.dgViewLin.Rows.Clear()

        ' Each series point becomes one grid row, in series order, so rows stay aligned with the
        ' point numbers in the labels.
        maxData = CType(lineSeries, Nevron.Chart.NXYZScatterSeries).GetDataPointCount - 1

        For j As Int16 = 0 To maxData
            ' Despite their names, valueY holds the X value (LIN_IN) and valueX holds the Y value
            ' (LIN_OUT); the array below puts them into columns 1 and 2. Math.Round rounds halves
            ' to even, so 12.5 gives 12 and 13.5 gives 14.
            Dim valueY As Single = Math.Round(CType(lineSeries, Nevron.Chart.NXYScatterSeries).XValues(j), 0)
            Dim valueX As Single = Math.Round(CType(lineSeries, Nevron.Chart.NSeries).Values(j), 0)
            Dim valueParam As String = CType(CType(lineSeries, Nevron.Chart.NSeries).Labels(j), String)
            Dim parm As String() = {valueParam, valueY, valueX}
            Me.dgViewLin.Rows.Add(parm)
        Next
        m_bInitOk = True
        ' Redraws the series from the rounded grid values, so the chart snaps to whole numbers.
        ChangeData()

    End Sub

    Private Sub dgViewLin_CellValueChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgViewLin.CellValueChanged
        ' Column 0 is the read-only point number, so only the LIN_IN and LIN_OUT columns are
        ' checked. Rows that the constructor adds (Mono raises this event for them) are not.
        If m_bInitOk And (e.RowIndex > -1) And e.ColumnIndex > 0 Then

            Dim fMax As Single = 0.0
            Dim fMin As Single = 0.0
            Dim fLinValue As Single

            Me.dgViewLin.Refresh()
            ' Writing 0 back raises this event again; that pass is numeric and redraws the chart.
            If Not IsNumeric(Me.dgViewLin.Rows(e.RowIndex).Cells(e.ColumnIndex).Value) Then
                MsgBox("Valor não válido.", MsgBoxStyle.Critical)
                Me.dgViewLin.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = 0
                Me.dgViewLin.Rows(e.RowIndex).Cells(e.ColumnIndex).Selected = True
                Exit Sub
            End If

            fLinValue = Me.dgViewLin.Rows(e.RowIndex).Cells(e.ColumnIndex).Value

            ' Both columns share the range -30000..30000.
            If e.ColumnIndex = 1 Then
                fMin = -30000
                fMax = 30000
            Else
                fMin = -30000
                fMax = 30000
            End If

            ' Writing 0 raises this event again; that pass finds 0 in range and redraws.
            If fLinValue > fMax Or fLinValue < fMin Then
                MsgBox("O Parâmetro da Linearização: " & Me.dgViewLin.Rows(e.RowIndex).Cells(0).Value & " não esta dentro da faixa permitida.", MsgBoxStyle.Critical)
                Me.dgViewLin.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = 0
            ElseIf Not fLinValue.Equals(Me.dgViewLin.Rows(e.RowIndex).Cells(e.ColumnIndex).Value) Then
                ' Written once as a number (Mono raises this event on every write).
                Me.dgViewLin.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = fLinValue
            End If

            ChangeData()

        End If
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        ' Closed first: FormClosed disposes it (disposed before closing, Mono leaves the other
        ' windows disabled by ShowDialog).
        Me.Close()
    End Sub

    Private Sub cmdValidar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdValidar.Click
        ' MGE_CheckIsFormOpened decides whether the config form is open; if it returns False,
        ' nothing is written and the form stays open.
        If MGE_CheckIsFormOpened("frmWUC211_Config") = False Then Return
        With Me.dgViewLin
            Dim maxData As Integer = .RowCount - 1

            For i As Integer = 0 To maxData
                ' The target row comes from the point number, not the row position; point 5 goes
                ' to config row 4. Only columns 1 and 2 are copied back.
                frmWUC211_Config.dgViewLin.Rows(.Rows(i).Cells(0).Value - 1).Cells(1).Value = .Rows(i).Cells(1).Value
                frmWUC211_Config.dgViewLin.Rows(.Rows(i).Cells(0).Value - 1).Cells(2).Value = .Rows(i).Cells(2).Value
            Next
        End With

        Me.Close()
    End Sub

    ''' <summary>
    ''' Handles a change of any size: it removes last rows (index m_maxData - m_minData) one at a
    ''' time, or appends config rows up to NumValue. For example, in range 1..10, lowering the final
    ''' value to 9 removes grid row 9.
    ''' </summary>
    Private Sub nUDNumReg_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUDNumFinalReg.ValueChanged

        ' Before Load, the gate is False and only the lower-bound check runs.
        Dim NumValue As Decimal = Me.nUDNumFinalReg.Value
        If NumValue < Me.nUDNumInicialReg.Value Then
            ' Snapping back raises this event again with the old value, which matches m_maxData,
            ' so nothing changes.
            Me.nUDNumFinalReg.Value = m_maxData
        Else

            If m_bInitOk Then
                If NumValue < m_maxData Then

                    Do While NumValue < m_maxData
                        Me.dgViewLin.Rows.RemoveAt(m_maxData - m_minData)
                        m_maxData -= 1
                    Loop
                    ChangeData()
                ElseIf NumValue > m_maxData Then
                    ' Rows are taken from the config grid, so its values replace any unsaved edits
                    ' only for the newly added rows.
                    With frmWUC211_Config.dgViewLin
                        ' Mono raises CellValueChanged for each added row, so the chart is redrawn
                        ' once every row is in.
                        m_bInitOk = False
                        Do While NumValue > m_maxData
                            m_maxData += 1
                            ' After the increment, m_maxData - 1 is the 0-based config index of
                            ' the new last point; going from 1..10 to 12 adds config rows 10 and
                            ' 11.
                            Dim parm As String() = {.Rows(m_maxData - 1).Cells(0).Value, .Rows(m_maxData - 1).Cells(1).Value, .Rows(m_maxData - 1).Cells(2).Value}
                            dgViewLin.Rows.Add(parm)
                        Loop
                        m_bInitOk = True
                        ChangeData()

                    End With

                End If
            End If
        End If

    End Sub

    Private Sub nUDNumInicialReg_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUDNumInicialReg.ValueChanged
        Dim NumValue As Decimal = Me.nUDNumInicialReg.Value
        If NumValue > Me.nUDNumFinalReg.Value Then
            ' Resetting raises this event again with m_minData, which then changes nothing.
            Me.nUDNumInicialReg.Value = m_minData
        Else
            If m_bInitOk Then
                ' Raising the start drops one first row per step.
                If NumValue > m_minData Then
                    Do While NumValue > m_minData
                        ' Row 0 always holds the current first point, so each step drops exactly
                        ' that point.
                        Me.dgViewLin.Rows.RemoveAt(0)
                        m_minData += 1
                    Loop
                    ChangeData()
                ElseIf NumValue < m_minData Then
                    With frmWUC211_Config.dgViewLin
                        ' The new first points are appended at the end. The loop then moves each old
                        ' row from the front to the back, once per old row, which leaves the new
                        ' rows on top. For example, going from range 3..10 down to 2 adds the new
                        ' row and then makes 8 moves.
                        m_bInitOk = False
                        ' New first point NumValue sits at config index NumValue - 1, and the old
                        ' first point at m_minData - 1, so this copies only the missing rows;
                        ' going from 3 to 1 copies indexes 0 and 1.
                        For k As Integer = NumValue - 1 To m_minData - 2
                            Dim parm As String() = {.Rows(k).Cells(0).Value, .Rows(k).Cells(1).Value, .Rows(k).Cells(2).Value}
                            Me.dgViewLin.Rows.Add(parm)
                        Next
                        m_bInitOk = True

                        With Me.dgViewLin
                            ' Runs once for each old row, final - m_minData + 1 times, using the
                            ' old m_minData, which is why m_minData is updated only after the
                            ' loop.
                            For k As Integer = m_minData - 1 To nUDNumFinalReg.Value - 1
                                Dim parm2 As String() = {.Rows(0).Cells(0).Value, .Rows(0).Cells(1).Value, .Rows(0).Cells(2).Value}
                                dgViewLin.Rows.Add(parm2)
                                dgViewLin.Rows.RemoveAt(0)

                            Next
                        End With

                        m_minData = NumValue
                        ChangeData()
                    End With
                End If
            End If

        End If
    End Sub


End Class
