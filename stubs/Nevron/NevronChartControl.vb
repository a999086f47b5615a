' Stand-in for the Nevron chart control (Nevron.Chart.WinForm, Nevron.Chart.View): the control that holds
' the charts, legends and header labels, its controller with the interactivity tools, its image
' exporter and print view. It is not the maker's renderer: it keeps what the code puts in and draws
' it plainly (background, header, axes box, line and point series, legend text). The tools only
' keep their settings; they do not drag, zoom or scroll with the mouse.
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Windows.Forms
Imports Nevron.GraphicsCore

Namespace Global.Nevron.Chart.WinForm

    ''' <summary>A control's serialized state; kept as given.</summary>
    <Serializable()>
    Public Class NState
    End Class

    Public Class NSettings
        ''' <summary>
        ''' Only stored: the plain drawing always uses the GDI+ Graphics it is handed, while Nevron
        ''' renders through the device chosen here.
        ''' </summary>
        Public Property RenderDevice As RenderDevice = RenderDevice.GDIPlus
    End Class

    Public Class NTool
    End Class

    Public Class NSelectorTool
        Inherits NTool
    End Class

    Public Class NCursorTool
        Inherits NTool
    End Class

    Public Class NZoomTool
        Inherits NTool
    End Class

    Public Class NOffsetTool
        Inherits NTool
    End Class

    Public Class NAxisScrollTool
        Inherits NTool
    End Class

    Public Class NDataZoomTool
        Inherits NTool
    End Class

    Public Class NDataCursorTool
        Inherits NTool
    End Class

    Public Class NTooltipTool
        Inherits NTool
        ''' <summary>
        ''' The stub shows no tooltips, so these delays have no effect; Nevron's tooltip tool pops
        ''' up a data point's tooltip on these timings.
        ''' </summary>
        Public Property AutoPopDelay As Integer = 5000
        Public Property InitialDelay As Integer = 500
        Public Property ReshowDelay As Integer = 100
    End Class

    Public Class DataCursorChangedEventArgs
        Inherits EventArgs
    End Class

    Public Class NDataPointDragTool
        Inherits NTool
        Public Property AllowHorizontalDragging As Boolean = True
        Public Property AllowVerticalDragging As Boolean = True
        Public Property HorizontalStep As Double
        Public Property VerticalStep As Double
        Public Property DepthAxisValue As Double

        ''' <summary>Raised by a drag of a point, which this stand-in does not do.</summary>
        Public Event EndDrag As EventHandler
    End Class

    Public Class NToolCollection
        Inherits List(Of NTool)
    End Class

    Public Class NSelection
        Public ReadOnly Property SelectedObjects As New List(Of Object)

        Public Sub Add(ByVal node As Object)
            SelectedObjects.Add(node)
        End Sub

        Public Sub Clear()
            SelectedObjects.Clear()
        End Sub
    End Class

    Public Class NController
        Public ReadOnly Property Tools As New NToolCollection()
        Public ReadOnly Property Selection As New NSelection()
    End Class

    ''' <summary>The charts, legends and labels the control shows.</summary>
    Public Class NChartDocument
        Public ReadOnly Property Charts As New List(Of NChart) From {New NCartesianChart()}
        Public ReadOnly Property Legends As New List(Of NLegend) From {New NLegend()}
        Public ReadOnly Property Labels As New NLabelCollection()
        Public ReadOnly Property BackgroundStyle As New NBackgroundStyle()
    End Class

    ''' <summary>Saves or copies the chart as drawn by the plain renderer.</summary>
    Public Class NImageExporter
        Private ReadOnly m_Control As NChartControl

        Public Sub New(ByVal control As NChartControl)
            m_Control = control
        End Sub

        Private Function Render(ByVal width As Integer, ByVal height As Integer) As Bitmap
            Dim bmp As New Bitmap(Math.Max(width, 1), Math.Max(height, 1))
            Using g As Graphics = Graphics.FromImage(bmp)
                NChartRenderer.Draw(m_Control.Document, g, New RectangleF(0, 0, bmp.Width, bmp.Height))
            End Using
            Return bmp
        End Function

        Public Sub SaveToFile(ByVal fileName As String, ByVal size As NSize, ByVal resolution As NResolution, ByVal format As NJpegImageFormat)
            Using bmp As Bitmap = Render(size.Width, size.Height)
                bmp.SetResolution(resolution.Dpi, resolution.Dpi)
                bmp.Save(fileName, ImageFormat.Jpeg)
            End Using
        End Sub

        Public Sub CopyToClipboard(ByVal format As NJpegImageFormat)
            Using bmp As Bitmap = Render(m_Control.Width, m_Control.Height)
                Clipboard.SetImage(bmp)
            End Using
        End Sub
    End Class

    ''' <summary>The chart control: a plain control holding a chart document.</summary>
    Public Class NChartControl
        Inherits Control
        Public ReadOnly Property Document As New NChartDocument()
        Public ReadOnly Property Settings As New NSettings()
        Public ReadOnly Property Controller As New NController()
        Public ReadOnly Property ImageExporter As NImageExporter
        Public Property State As NState
        Public Property AutoRefresh As Boolean
        Public Property InputKeys As Keys() = New Keys() {}

        Public Sub New()
            ImageExporter = New NImageExporter(Me)
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.UserPaint, True)
        End Sub

        Public ReadOnly Property Charts As List(Of NChart)
            Get
                Return Document.Charts
            End Get
        End Property

        Public ReadOnly Property Legends As List(Of NLegend)
            Get
                Return Document.Legends
            End Get
        End Property

        Public ReadOnly Property Labels As NLabelCollection
            Get
                Return Document.Labels
            End Get
        End Property

        Public ReadOnly Property BackgroundStyle As NBackgroundStyle
            Get
                Return Document.BackgroundStyle
            End Get
        End Property

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            NChartRenderer.Draw(Document, e.Graphics, New RectangleF(0, 0, Width, Height))
            MyBase.OnPaint(e)
        End Sub
    End Class

    ''' <summary>Draws a chart document plainly into a rectangle of a Graphics.</summary>
    Friend NotInheritable Class NChartRenderer

        Public Shared Sub Draw(ByVal doc As NChartDocument, ByVal g As Graphics, ByVal bounds As RectangleF)
            Using back As New SolidBrush(doc.BackgroundStyle.FillStyle.GetPrimaryColor())
                g.FillRectangle(back, bounds)
            End Using
            Dim top As Single = bounds.Top + 4
            For Each l As NLabel In doc.Labels
                Using f As Font = l.TextStyle.FontStyle.CreateFont(), b As New SolidBrush(l.TextStyle.FillStyle.GetPrimaryColor())
                    g.DrawString(l.Text, f, b, bounds.Left + 4, top)
                    top += f.GetHeight(g) + 2
                End Using
            Next
            Dim legendWidth As Single = 0
            For Each lg As NLegend In doc.Legends
                If lg.Visible Then legendWidth = Math.Min(150, bounds.Width / 4)
            Next
            Dim area As New RectangleF(bounds.Left + 50, top + 4, bounds.Width - 60 - legendWidth, bounds.Bottom - top - 34)
            ' Every visible chart is drawn into the same area, one over another, whereas Nevron
            ' places each chart in its own bounds.
            For Each c As NChart In doc.Charts
                If c.Visible AndAlso area.Width > 0 AndAlso area.Height > 0 Then DrawChart(c, g, area)
            Next
            ' Only the first legend is drawn, and only beside the first chart, while Nevron draws
            ' every visible legend in the collection.
            If legendWidth > 0 AndAlso doc.Charts.Count > 0 Then
                DrawLegend(doc.Legends(0), doc.Charts(0), g, New RectangleF(area.Right + 6, area.Top, legendWidth, area.Height))
            End If
        End Sub

        Private Shared Sub DrawChart(ByVal c As NChart, ByVal g As Graphics, ByVal area As RectangleF)
            g.DrawRectangle(Pens.Gray, area.X, area.Y, area.Width, area.Height)
            Dim xAxis As NAxis = c.Axis(StandardAxis.PrimaryX)
            Using f As New Font("Arial", 7)
                ' Only the begin and end of each view range are written, and only for horizontal
                ' axes and the primary Y axis; Nevron labels the ticks of every visible axis.
                For Each a As NAxis In c.Axes
                    If Not a.Visible Then Continue For
                    Dim r As NRange1DD = a.ViewRange
                    Dim fmt As Nevron.Dom.NValueFormatter = If(a.ScaleConfigurator IsNot Nothing, a.ScaleConfigurator.LabelValueFormatter, Nothing)
                    Dim beginText As String = If(fmt IsNot Nothing, SafeFormat(fmt, r.Begin), r.Begin.ToString())
                    Dim endText As String = If(fmt IsNot Nothing, SafeFormat(fmt, r.End), r.End.ToString())
                    If a.Orientation = AxisOrientation.Horizontal Then
                        g.DrawString(beginText, f, Brushes.Black, area.Left, area.Bottom + 2)
                        g.DrawString(endText, f, Brushes.Black, area.Right - g.MeasureString(endText, f).Width, area.Bottom + 2)
                    ElseIf a.AxisId = StandardAxis.PrimaryY Then
                        g.DrawString(endText, f, Brushes.Black, area.Left - 48, area.Top)
                        g.DrawString(beginText, f, Brushes.Black, area.Left - 48, area.Bottom - 10)
                    End If
                Next
            End Using
            Dim state As GraphicsState = g.Save()
            g.SetClip(area)
            For Each s As NSeries In c.Series
                If Not s.Visible OrElse s.Values.Count = 0 Then Continue For
                Dim yAxis As NAxis = c.Axis(StandardAxis.PrimaryY)
                For Each a As NAxis In c.Axes
                    If a.Orientation = AxisOrientation.Vertical AndAlso s.IsDisplayedOnAxis(a) Then yAxis = a : Exit For
                Next
                Dim xs As NDataSeriesDouble = s.XValuesIfUsed()
                Dim xr As NRange1DD = xAxis.ViewRange, yr As NRange1DD = yAxis.ViewRange
                Dim pts As New List(Of PointF)
                For i As Integer = 0 To Math.Min(s.Values.Count, xs.Count) - 1
                    pts.Add(New PointF(Scale(xs(i), xr, area.Left, area.Right), Scale(s.Values(i), yr, area.Bottom, area.Top)))
                Next
                Dim color As Color = If(TypeOf s Is NPointSeries, s.FillStyle.GetPrimaryColor(), s.BorderStyle.Color)
                ' Every line gets a 1.5-pixel solid pen and every marker a 5-pixel dot, whatever
                ' stroke width or pattern the series sets, unlike Nevron, which honours them.
                Using p As New Pen(color, 1.5F), b As New SolidBrush(color)
                    If Not TypeOf s Is NPointSeries AndAlso pts.Count > 1 Then g.DrawLines(p, pts.ToArray())
                    If TypeOf s Is NPointSeries OrElse s.MarkerStyle.Visible Then
                        For Each pt As PointF In pts
                            g.FillEllipse(b, pt.X - 2.5F, pt.Y - 2.5F, 5, 5)
                        Next
                    End If
                End Using
            Next
            g.Restore(state)
        End Sub

        Private Shared Sub DrawLegend(ByVal lg As NLegend, ByVal c As NChart, ByVal g As Graphics, ByVal area As RectangleF)
            Dim y As Single = area.Top
            Using f As New Font("Arial", 8)
                If lg.Mode = LegendMode.Manual OrElse lg.Mode = LegendMode.Custom Then
                    For Each item As NLegendItemCellData In lg.Data.Items
                        Using b As New SolidBrush(item.MarkLineStyle.Color)
                            g.FillRectangle(b, area.Left, y + 3, 10, 8)
                        End Using
                        g.DrawString(item.Text, f, Brushes.Black, area.Left + 14, y)
                        y += 14
                    Next
                Else
                    For Each s As NSeries In c.Series
                        If Not s.Visible Then Continue For
                        Using b As New SolidBrush(s.BorderStyle.Color)
                            g.FillRectangle(b, area.Left, y + 3, 10, 8)
                        End Using
                        g.DrawString(s.Name, f, Brushes.Black, area.Left + 14, y)
                        y += 14
                    Next
                End If
            End Using
        End Sub

        Private Shared Function SafeFormat(ByVal fmt As Nevron.Dom.NValueFormatter, ByVal v As Double) As String
            Try
                Return fmt.FormatValue(v)
            Catch ex As Exception
                Return v.ToString()
            End Try
        End Function

        Private Shared Function Scale(ByVal v As Double, ByVal r As NRange1DD, ByVal p0 As Single, ByVal p1 As Single) As Single
            If r.End = r.Begin OrElse Double.IsNaN(v) Then Return (p0 + p1) / 2
            ' Kept within a band around the area, since GDI+ fails on far-off coordinates.
            Dim p As Double = p0 + (v - r.Begin) / (r.End - r.Begin) * (p1 - p0)
            Return CSng(Math.Max(-100000.0, Math.Min(100000.0, p)))
        End Function
    End Class

End Namespace

Namespace Global.Nevron.Chart.View

    ''' <summary>Prints a chart control's document into a rectangle of the page.</summary>
    Public Class NChartPrintView
        Implements IDisposable
        Private ReadOnly m_Document As Nevron.Chart.WinForm.NChartDocument
        Private ReadOnly m_Graphics As Graphics

        Public Sub New(ByVal document As Nevron.Chart.WinForm.NChartDocument, ByVal graphics As Graphics)
            m_Document = document
            m_Graphics = graphics
        End Sub

        Public Sub Print(ByVal bounds As NRectangleF)
            Nevron.Chart.WinForm.NChartRenderer.Draw(m_Document, m_Graphics, bounds.ToRectangleF())
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

End Namespace
