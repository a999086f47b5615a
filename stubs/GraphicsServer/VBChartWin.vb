' Stand-in for the GraphicsServer.GSNet chart control (GraphicsServer.GSNet.Charting.VBChartWin). A renderer is
' not rebuilt: this plain UserControl keeps the Chart model the code fills and reads back, draws it plainly
' (plot area, axes with their labels and grid lines, one line per series, legend, title, annotations) and
' raises the chart and marker mouse events that the program handles.
Imports System.ComponentModel

Namespace Global.GraphicsServer.GSNet.Charting

    Public Class VBChartWin
        Inherits UserControl
        Implements ISupportInitialize

        Private ReadOnly mChart As New Chart
        Private Const TitleHeight As Integer = 30
        Private Const HitRadius As Integer = 5

        Public Event MouseClickChartEvent(ByVal sender As Object, ByVal e As ChartMouseEventArgs)
        Public Event MouseMoveChartEvent(ByVal sender As Object, ByVal e As ChartMouseEventArgs)
        Public Event MouseHoverChartEvent(ByVal sender As Object, ByVal e As ChartMouseEventArgs)
        Public Event MouseClickMarkerEvent(ByVal sender As Object, ByVal e As MarkerMouseEventArgs)
        Public Event MouseHoverMarkerEvent(ByVal sender As Object, ByVal e As MarkerMouseEventArgs)

        Public Sub New()
            mChart.Host = Me
            DoubleBuffered = True
            BackColor = Color.White
        End Sub

        Public ReadOnly Property Chart As Chart
            Get
                Return mChart
            End Get
        End Property

        Public Property AlternateContextMenu As ContextMenuStrip
        Public Property EnableDesignTimeDragResize As Boolean
        Public Property LockChartObjects As Boolean
        Public Property MouseHoverReFire As Boolean

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            mChart.UpdateRanges()
            Invalidate()
        End Sub

        ''' <summary>The plot area: inside the axis margins, left of the legend, under the title.</summary>
        Private Function PlotRectangle() As Rectangle
            Dim legendWidth As Integer = If(mChart.Legend.IsVisible, Math.Max(60, mChart.Legend.Size.Width) + 10, 10)
            Dim left As Integer = mChart.Grid.MarginAxisLeft
            Dim bottom As Integer = ClientSize.Height - mChart.Grid.MarginAxisBottom
            Return Rectangle.FromLTRB(left, TitleHeight, Math.Max(left + 1, ClientSize.Width - legendWidth), Math.Max(TitleHeight + 1, bottom))
        End Function

        Private Function ToScreen(ByVal plot As Rectangle, ByVal x As Double, ByVal y As Double) As PointF
            Dim ax As AxisLinear = mChart.Grid.AxisX, ay As AxisLinear = mChart.Grid.AxisY
            Dim fx As Double = (x - ax.GetActiveMinValue) / (ax.GetActiveMaxValue - ax.GetActiveMinValue)
            Dim fy As Double = (y - ay.GetActiveMinValue) / (ay.GetActiveMaxValue - ay.GetActiveMinValue)
            Return New PointF(CSng(plot.Left + fx * plot.Width), CSng(plot.Bottom - fy * plot.Height))
        End Function

        Private Function ToAxisValues(ByVal plot As Rectangle, ByVal p As Point) As AxisValuePair
            Dim ax As AxisLinear = mChart.Grid.AxisX, ay As AxisLinear = mChart.Grid.AxisY
            Dim v As New AxisValuePair
            v.XValue = ax.GetActiveMinValue + (p.X - plot.Left) / Math.Max(1, plot.Width) * (ax.GetActiveMaxValue - ax.GetActiveMinValue)
            v.YValue = ay.GetActiveMinValue + (plot.Bottom - p.Y) / Math.Max(1, plot.Height) * (ay.GetActiveMaxValue - ay.GetActiveMinValue)
            Return v
        End Function

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g As Graphics = e.Graphics
            mChart.UpdateRanges()
            mChart.Background.Fill(g, ClientRectangle)
            Dim plot As Rectangle = PlotRectangle()
            If mChart.Grid.AxisBackgroundEnabled Then mChart.Grid.AxisBackground.Fill(g, plot)
            DrawAxes(g, plot)
            g.SetClip(plot)
            For Each sd As SeriesDrawing In mChart.SeriesDrawingList
                DrawSeries(g, plot, sd)
            Next
            g.ResetClip()
            Dim title As ChartTextBox = mChart.ChartTitle
            title.TextFormat.Draw(g, title.Text, New Rectangle(0, 0, ClientSize.Width, TitleHeight))
            Dim legend As Legend = mChart.Legend
            legend.Location = New Point(plot.Right + 5, plot.Top)
            legend.Size = New Size(Math.Max(60, legend.Size.Width), Math.Min(plot.Height, 8 + mChart.SeriesDrawingList.Count * (legend.BoxSize.Height + 10)))
            legend.Draw(g, mChart)
            For Each ann As Annotation In mChart.AnnotationList
                ann.Draw(g, mChart)
            Next
        End Sub

        Private Sub DrawAxes(ByVal g As Graphics, ByVal plot As Rectangle)
            Dim ax As AxisLinear = mChart.Grid.AxisX, ay As AxisLinear = mChart.Grid.AxisY
            Using axisPen As New Pen(ay.Color, Math.Max(1, ay.LineWidth)), gridPen As Pen = ay.GridLineProperties.CreatePen(),
                  b As New SolidBrush(ay.LabelProperties.Color)
                Dim n As Integer = Math.Max(1, ay.MajorTickCount)
                For k As Integer = 0 To n
                    Dim v As Double = ay.GetActiveMinValue + k * (ay.GetActiveMaxValue - ay.GetActiveMinValue) / n
                    Dim y As Single = ToScreen(plot, ax.GetActiveMinValue, v).Y
                    If ay.GridLinesOn Then g.DrawLine(gridPen, plot.Left, y, plot.Right, y)
                    Dim text As String = ay.FormatValue(v)
                    Dim sz As SizeF = g.MeasureString(text, ay.LabelProperties.Font)
                    g.DrawString(text, ay.LabelProperties.Font, b, plot.Left - sz.Width - 3, y - sz.Height / 2)
                Next
                g.DrawLine(axisPen, plot.Left, plot.Top, plot.Left, plot.Bottom)
            End Using
            Using axisPen As New Pen(ax.Color, Math.Max(1, ax.LineWidth)), gridPen As Pen = ax.GridLineProperties.CreatePen(),
                  b As New SolidBrush(ax.LabelProperties.Color)
                Dim n As Integer = Math.Max(1, ax.MajorTickCount)
                Dim labels As SeriesData.Series = ax.LabelSeries
                If labels Is Nothing AndAlso mChart.SeriesDrawingList.Count > 0 Then labels = mChart.SeriesDrawingList(0).GetSeries
                For k As Integer = 0 To n
                    Dim v As Double = ax.GetActiveMinValue + k * (ax.GetActiveMaxValue - ax.GetActiveMinValue) / n
                    Dim x As Single = ToScreen(plot, v, ay.GetActiveMinValue).X
                    If ax.GridLinesOn Then g.DrawLine(gridPen, x, plot.Top, x, plot.Bottom)
                    Dim text As String = Nothing
                    If labels IsNot Nothing AndAlso Math.Abs(v - Math.Round(v)) < 0.001 Then text = labels.LabelAt(CInt(Math.Round(v)))
                    If text Is Nothing Then text = ax.FormatValue(v)
                    Dim state As Drawing2D.GraphicsState = g.Save()
                    g.TranslateTransform(x, plot.Bottom + 3)
                    If ax.LabelProperties.RotateAngle <> 0 Then
                        g.RotateTransform(ax.LabelProperties.RotateAngle)
                        Dim sz As SizeF = g.MeasureString(text, ax.LabelProperties.Font)
                        g.DrawString(text, ax.LabelProperties.Font, b, -sz.Width, -sz.Height / 2)
                    Else
                        Dim sz As SizeF = g.MeasureString(text, ax.LabelProperties.Font)
                        g.DrawString(text, ax.LabelProperties.Font, b, -sz.Width / 2, 0)
                    End If
                    g.Restore(state)
                Next
                g.DrawLine(axisPen, plot.Left, plot.Bottom, plot.Right, plot.Bottom)
            End Using
        End Sub

        Private Sub DrawSeries(ByVal g As Graphics, ByVal plot As Rectangle, ByVal sd As SeriesDrawing)
            Dim s As SeriesData.Series = sd.GetSeries
            Dim pts As New List(Of PointF)
            Dim values As New List(Of Double)
            For i As Integer = 0 To s.PointCount - 1
                Dim y As Double = s.YAt(i)
                If Double.IsNaN(y) Then Continue For
                pts.Add(ToScreen(plot, s.XAt(i), y))
                values.Add(y)
            Next
            If sd.LinesOn AndAlso pts.Count > 1 Then
                Using p As Pen = sd.MarkerLine.CreatePen()
                    g.DrawLines(p, pts.ToArray())
                End Using
            End If
            Using b As New SolidBrush(sd.MarkerLine.Color), lb As New SolidBrush(sd.MarkerLabelProperties.Color)
                For i As Integer = 0 To pts.Count - 1
                    If sd.SymbolsOn Then g.FillRectangle(b, pts(i).X - 3, pts(i).Y - 3, 6, 6)
                    If sd.MarkerLabelsOn Then
                        g.DrawString(mChart.Grid.AxisY.FormatValue(values(i)), sd.MarkerLabelProperties.Font, lb, pts(i).X + 3, pts(i).Y - 14)
                    End If
                Next
            End Using
        End Sub

        ''' <summary>The series drawing and point index plotted nearest to p, within a few pixels.</summary>
        Private Function HitMarker(ByVal plot As Rectangle, ByVal p As Point, ByRef drawing As SeriesDrawing, ByRef index As Integer) As Boolean
            For Each sd As SeriesDrawing In mChart.SeriesDrawingList
                Dim s As SeriesData.Series = sd.GetSeries
                For i As Integer = 0 To s.PointCount - 1
                    Dim y As Double = s.YAt(i)
                    If Double.IsNaN(y) Then Continue For
                    Dim q As PointF = ToScreen(plot, s.XAt(i), y)
                    If Math.Abs(q.X - p.X) <= HitRadius AndAlso Math.Abs(q.Y - p.Y) <= HitRadius Then
                        drawing = sd
                        index = i
                        Return True
                    End If
                Next
            Next
            Return False
        End Function

        Private Function ChartArgs(ByVal p As Point, ByVal state As ButtonState) As ChartMouseEventArgs
            Dim plot As Rectangle = PlotRectangle()
            Dim e As New ChartMouseEventArgs
            e.ChartPoint = p
            e.ButtonState = state
            e.AxisValues = ToAxisValues(plot, p)
            e.SenderType = If(plot.Contains(p), GetType(Grid), GetType(Chart))
            Return e
        End Function

        Private Function MarkerArgs(ByVal p As Point) As MarkerMouseEventArgs
            Dim sd As SeriesDrawing = Nothing, index As Integer
            If Not HitMarker(PlotRectangle(), p, sd, index) Then Return Nothing
            Return New MarkerMouseEventArgs With {.ChartPoint = p, .SeriesDrawing = sd, .DataPoint = index}
        End Function

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            If mChart.ChartEventsToEnable.EnableChartMouseClickEvent Then RaiseEvent MouseClickChartEvent(Me, ChartArgs(e.Location, ButtonState.Pressed))
            Dim m As MarkerMouseEventArgs = MarkerArgs(e.Location)
            If m IsNot Nothing Then RaiseEvent MouseClickMarkerEvent(Me, m)
        End Sub

        Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            If mChart.ChartEventsToEnable.EnableChartMouseClickEvent Then RaiseEvent MouseClickChartEvent(Me, ChartArgs(e.Location, ButtonState.Released))
        End Sub

        Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            Dim state As ButtonState = If(e.Button = MouseButtons.None, ButtonState.None, ButtonState.Pressed)
            If mChart.ChartEventsToEnable.EnableChartMouseMoveEvent Then RaiseEvent MouseMoveChartEvent(Me, ChartArgs(e.Location, state))
            If mChart.ChartEventsToEnable.EnableMarkerMouseHoverEvent Then
                Dim m As MarkerMouseEventArgs = MarkerArgs(e.Location)
                If m IsNot Nothing Then RaiseEvent MouseHoverMarkerEvent(Me, m)
            End If
        End Sub

        Protected Overrides Sub OnMouseHover(ByVal e As EventArgs)
            MyBase.OnMouseHover(e)
            RaiseEvent MouseHoverChartEvent(Me, ChartArgs(PointToClient(Control.MousePosition), ButtonState.None))
            If MouseHoverReFire Then ResetMouseEventArgs()
        End Sub
    End Class

End Namespace
