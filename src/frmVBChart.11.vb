' Implements drag-to-zoom on the chart's grid for this form. A press on the grid records the start
' pixel and data values and arms the zoom. Moves over an XY scatter chart redraw a reversible
' outline from the start point and track the current data position. Release erases the last
' outline, takes the end of the range from the last move, and calls ZoomGraph. The other handlers
' are empty apart from the zoom-out button.
Option Compare Text
Imports GraphicsServer.GSNet.Charting
Imports GraphicsServer.GSNet
Partial Public Class frmVBChart
    Inherits System.Windows.Forms.Form

    Private Sub chkMostrarValor_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub VbChartWin1_MouseCaptureChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles VbChartWin1.MouseCaptureChanged
    End Sub

    Private Sub VbChartWin1_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles VbChartWin1.MouseHover
    End Sub

    Private Sub VbChartWin1_MouseHoverChartEvent(ByVal sender As Object, ByVal e As GraphicsServer.GSNet.Charting.ChartMouseEventArgs) Handles VbChartWin1.MouseHoverChartEvent
    End Sub

    Private Sub VbChartWin1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles VbChartWin1.MouseClick
    End Sub

    ''' <summary>
    ''' Only grid clicks take part in zooming. A click anywhere else recalculates the layout and
    ''' cancels any pending zoom.
    ''' </summary>
    Private Sub VbChartWin1_MouseClickChartEvent(ByVal sender As Object, ByVal e As GraphicsServer.GSNet.Charting.ChartMouseEventArgs) Handles VbChartWin1.MouseClickChartEvent
        If e.SenderType.ToString = "GraphicsServer.GSNet.Charting.Grid" Then
            If e.ButtonState = GraphicsServer.GSNet.Charting.ButtonState.Pressed Then
                MouseStartPos.X = e.ChartPoint.X
                MouseStartPos.Y = e.ChartPoint.Y
                ZoomStartClick = True
                ' A value of -1 in CurrMousePos means no outline has been drawn yet, so there is
                ' nothing to erase on the next move or release.
                CurrMousePos.X = -1
                CurrMousePos.Y = -1
                Try
                    ' If converting the axis values overflows, the exception is swallowed and
                    ' DataRangeStart keeps whatever it held before.
                    DataRangeStart.X = CSng(CDec(e.AxisValues.XValue))
                    DataRangeStart.Y = CSng(CDec(e.AxisValues.YValue))
                Catch ex As OverflowException
                End Try

            ElseIf e.ButtonState = GraphicsServer.GSNet.Charting.ButtonState.Released Then
                If Not CurrMousePos.X = -1 Then
                    Dim currpoint As Point
                    currpoint.X = e.ChartPoint.X
                    currpoint.Y = e.ChartPoint.Y
                    ' Redraws the last outline with the same corners so it is removed before the
                    ' zoom. The currpoint values are never used.
                    DrawReversibleRectangle(MouseStartPos, CurrMousePos)
                End If
                CurrMousePos.X = -1
                CurrMousePos.Y = -1
                MouseStartPos.X = -1
                MouseStartPos.Y = -1
                ' The end of the range comes from the most recent move event, not from this
                ' release. CurrDataPos changes only while an XY scatter grid is under the mouse.
                DataRangeEnd.X = CurrDataPos.X
                DataRangeEnd.Y = CurrDataPos.Y
                ' ZoomStartClick stays False unless a grid press came first, so a release alone
                ' never zooms.
                If ZoomStartClick Then
                    ZoomGraph()
                End If
                ZoomStartClick = False
            End If
        Else
            VbChartWin1.Chart.RecalcLayout()
            ZoomStartClick = False
        End If
    End Sub

    Private Sub VbChartWin1_MouseMoveChartEvent(ByVal sender As Object, ByVal e As GraphicsServer.GSNet.Charting.ChartMouseEventArgs) Handles VbChartWin1.MouseMoveChartEvent
        Dim CurrPos As Point
        CurrPos.X = e.ChartPoint.X
        CurrPos.Y = e.ChartPoint.Y
        CurrPos.X = e.ChartPoint.X
        CurrPos.Y = e.ChartPoint.Y

        If e.SenderType.ToString = "GraphicsServer.GSNet.Charting.Grid" Then
            If sender.Equals(VbChartWin1) Then
                If VbChartWin1.Chart.ChartType.Equals(GraphicsServer.GSNet.Charting.ChartType.XYScatter) Then
                    If ZoomStartClick Then
                        ' Erases the previous outline before drawing the new one, so only one
                        ' rectangle stays visible during the drag.
                        If Not CurrMousePos.X = -1 Then
                            DrawReversibleRectangle(MouseStartPos, CurrMousePos)
                        End If
                        CurrMousePos = CurrPos
                        DrawReversibleRectangle(MouseStartPos, CurrPos)
                    End If

                    CurrDataPos.X = e.AxisValues.XValue
                    CurrDataPos.Y = e.AxisValues.YValue
                End If
            End If
        End If

    End Sub

    Private Sub cmdZoomOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZoomOut.Click
        ' Resets two fields of gstrucChart to fixed values. Nothing here redraws the chart.
        gstrucChart.PontosJanela = 60
        gstrucChart.TipoEscala = 0

    End Sub

    Private Sub DateTimePicker1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub HScrollBar1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HScrollBar1.ValueChanged
    End Sub

    Private Sub SplitContainer1_Panel2_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs)

    End Sub

End Class
