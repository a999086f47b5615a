Option Compare Text
Imports GraphicsServer.GSNet.Charting
Imports System.Drawing.Drawing2D
Imports Garravel.Mod_General
Imports System.Drawing.Drawing2D.GraphicsPath
Imports System.Math
Imports DevExpress

Partial Public Class frmVBChart
    Inherits System.Windows.Forms.Form

    'Variaveis relativas a dados

    Private Sub VbChartWin1_MouseHoverChartEvent(ByVal sender As Object, ByVal e As GraphicsServer.GSNet.Charting.ChartMouseEventArgs) Handles VbChartWin1.MouseHoverChartEvent

    End Sub
    Private Sub VbChartWin1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles VbChartWin1.MouseClick

    End Sub
    Private Sub VbChartWin1_MouseClickChartEvent(ByVal sender As Object, ByVal e As GraphicsServer.GSNet.Charting.ChartMouseEventArgs) Handles VbChartWin1.MouseClickChartEvent
        If e.SenderType.ToString() = "GraphicsServer.GSNet.Charting.Grid" Then 'se o objeto que recebeu o click do mouse é o grid
            'clicou com o botão direito
            If e.ButtonState = GraphicsServer.GSNet.Charting.ButtonState.ButtonRight Then
                MouseStartPos.X = e.ChartPoint.X
                MouseStartPos.Y = e.ChartPoint.Y
                ZoomStartClick = True
                'inicializa a posição do mouse com um valor negativo;
                'mousemove usa esse valor para identificar o primeiro movimento.
                CurrMousePos.X = -1
                CurrMousePos.Y = -1
                Try
                    ' If a value overflows, DataRangeStart keeps its earlier value and the zoom
                    ' still starts.
                    DataRangeStart.X = Convert.ToSingle(CDec(e.AxisValues.XValue))
                    DataRangeStart.Y = Convert.ToSingle(CDec(e.AxisValues.YValue))
                Catch ex As OverflowException
                End Try
            ElseIf e.ButtonState = GraphicsServer.GSNet.Charting.ButtonState.ButtonLeft Then 'clicou com o botão esquerdo
                ' Erase the previously drawn rectangle if the left mouse button is up.
                'deixa de mostrar o mouse movendo para o zoom

                If CurrMousePos.X <> -1 Then
                    Dim temp As Point
                    temp.X = e.ChartPoint.X
                    temp.Y = e.ChartPoint.Y
                    ' Drawing the same rectangle again removes it, so the corners must match the
                    ' last draw, before they are reset below.
                    DrawReversibleRectangle(MouseStartPos, CurrMousePos)
                End If
                CurrMousePos.X = -1
                CurrMousePos.Y = -1
                MouseStartPos.X = -1
                MouseStartPos.Y = -1
                'guarda a posição do mouse na tela na hora que soltou o botão do mouse
                DataRangeEnd.X = CurrDataPos.X
                DataRangeEnd.Y = CurrDataPos.Y
                'se já houve clique então executa o zoom
                If ZoomStartClick Then
                    ZoomGraph()
                End If

                ' Cleared so that another left click without a new right click does not zoom
                ' again.
                ZoomStartClick = False
            End If
        Else
            'desliga eventos do mouse quando clica no resumo
            VbChartWin1.Chart.RecalcLayout()
            ' A click outside the grid cancels a pending zoom.
            ZoomStartClick = False
        End If


    End Sub
    Private Sub VbChartWin1_MouseMoveChartEvent(ByVal sender As Object, ByVal e As GraphicsServer.GSNet.Charting.ChartMouseEventArgs) Handles VbChartWin1.MouseMoveChartEvent
        Dim temp As New System.Drawing.Point(e.ChartPoint.X, e.ChartPoint.Y)

        temp.X = e.ChartPoint.X
        temp.Y = e.ChartPoint.Y
        If e.SenderType.ToString() = "GraphicsServer.GSNet.Charting.Grid" Then
            If sender.Equals(VbChartWin1) Then
                ' Only line charts show the zoom rectangle and track the data position.
                If VbChartWin1.Chart.ChartType.Equals(ChartType.Line) Then
                    'click com botão direito e moveu o mouse
                    If ZoomStartClick = True Then
                        ' Nothing has been drawn yet on the first move after the right click, so
                        ' there is nothing to remove.
                        If CurrMousePos.X <> -1 Then
                            'apaga a area do zoom da posição anterior
                            DrawReversibleRectangle(MouseStartPos, CurrMousePos)
                        End If
                        CurrMousePos = temp
                        'desenha a area do zoom do segundo clique até a posição do mouse
                        DrawReversibleRectangle(MouseStartPos, temp)
                    End If
                    ' This runs on every move over a line chart's grid, even when no zoom is
                    ' pending, so CurrDataPos always holds the latest grid position.
                    CurrDataPos.X = Convert.ToSingle(CDec(e.AxisValues.XValue))
                    CurrDataPos.Y = Convert.ToSingle(CDec(e.AxisValues.YValue))
                End If
            End If
        End If
    End Sub
    Private Sub cmdZoomOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZoomOut.Click
        ' The default view is a window of 60 points on scale type 0.
        gstrucChart.PontosJanela = 60
        gstrucChart.TipoEscala = 0
    End Sub

    Private Sub DateTimePicker1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    Private Sub HScrollBar1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles HScrollBar1.ValueChanged

    End Sub

    Private Sub SplitContainer1_Panel2_Paint(sender As System.Object, e As System.Windows.Forms.PaintEventArgs)

    End Sub
End Class
