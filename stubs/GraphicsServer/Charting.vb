' Stand-in for the GraphicsServer.GSNet chart library (GraphicsServer.GSNet.Charting): the chart model that
' the program's charts fill and read back (grid, axes, series drawings, legend, title, annotations) and the
' fill, line, border and text settings that the charts and widgets share. Only what the program calls; the
' maker's renderer is not rebuilt: VBChartWin.vb draws this model plainly.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Imports GraphicsServer.GSNet.SeriesData

Namespace Global.GraphicsServer.GSNet.Charting

    Public Enum BackgroundType
        SingleColor = 0
        Color = 0
        ColorBackground = 0
        Solid = 0
        SolidColor = 0
        SimpleColor = 0
        Gradient = 1
        GradientBackground = 1
        GradientType = 1
        BothGradients = 1
        VerticalGradient = 2
    End Enum

    Public Enum GradientType
        None = 0
        Solid = 0
        Linear = 1
        Diagonal = 2
        ForwardDiagonal = 2
        DiagonalLeft = 3
        BackwardDiagonal = 3
        FromBottomLeft2 = 3
        HorizontalCenter = 4
        Cylinder = 4
        Glass = 4
        ReflectionDown = 4
        FromCenter = 5
        ToCenter = 6
        GradientFromCenter = 7
        Radial = 7
        RadialGradient = 7
        Ellipse = 7
        Elipsoidal = 7
        Elliptic2 = 7
        Spherical = 7
        Rectangular = 8
    End Enum

    Public Enum BorderType
        None = 0
        NoBorder = 0
        Simple = 1
        SimpleColor = 1
        SimpleLine = 1
        Simple_Line = 1
        FlatBorder = 1
        TextBase = 1
        Raised = 2
    End Enum

    Public Enum ChartType
        Line2D = 0
        Line = 0
        Line3D
        XYScatter
        Scatter2D
        Scatter3D
        BarStacked2D
        BarStacked2DHorizontal
        BarStacked3D
        BarStacked3DHorizontal
        BarStackedFloating2D
        BarStackedFloating2DHorizontal
        BarStackedFloating3D
        BarStackedFloating3DHorizontal
        BarStackedPercent2D
        BarStackedPercent2DHorizontal
        BarStackedPercent3D
        BarStackedPercent3DHorizontal
        BarZCluster3D
        BarZCluster3DHorizontal
        Bubble2D
        CandleStick2D
        Funnel
        Gantt2D
        HighLow2D
        Pie2D
        Pie3D
        Polar2D
        Radar2D
        Range2D
        Surface3D
        Volume2D
    End Enum

    Public Enum AxisMode
        Automatic = 0
        Normal = 0
        NormalMode = 0
        Adaptive = 0
        Linear = 0
        Logical = 0
        Series = 0
        Slave = 0
        FixedInterval = 1
        Fixed = 2
        FixedMode = 2
        Manual = 2
        ManualAxis = 2
        ManualSelection = 2
        ChangingMode = 2
    End Enum

    ''' <summary>Linear, Automatic, Normal, AutoSmart and Categorizer take the range from the data; the others
    ''' (the callers' user-scale branches) take MinAxisValueUser and MaxAxisValueUser.</summary>
    Public Enum AxisScaleType
        Linear = 0
        Automatic = 1
        Normal = 2
        AutoSmart = 3
        Categorizer = 4
        LinearUser = 10
        ManualFixed = 11
        AutomaticFixed = 12
        Log = 13
        Logarithmic = 13
        LogBase10 = 13
        LeftShift = 14
    End Enum

    Public Enum AxisPositionType
        Min = 0
        [Default] = 0
        AtMinimum = 0
        AxisBottom = 0
        Axis_MinPositle = 0
        Low = 0
        Edge = 0
        MinAxisValue = 0
        MinimumAxisValue = 0
        Opposite = 1
        High = 1
        FarPosition = 1
    End Enum

    Public Enum MarkerType
        Marker2D = 0
        Rectangular = 1
        Block = 1
        VerticalLine = 2
    End Enum

    Public Enum SymbolShape
        Square = 0
        Box = 0
        Circle
        Diamond
        Triangle
        Star
        Ex
    End Enum

    Public Enum RelativeLocation
        Undefined = 0
        TopCenter = 1
        TopMiddle = 1
        North = 1
        TopLeft = 2
        BottomCenter = 3
        BottomMiddle = 3
        BottomLeft = 4
        LeftBottom = 4
        BottomRight = 5
        RightBottom = 5
    End Enum

    Public Enum GSAnchorStyles
        None = 0
        Fill = 1
        All = 1
        NSWE = 1
        Top = 2
        CenterTop = 2
        Bottom = 3
        Left = 4
        Right = 5
        CenterRight = 5
        NW = 6
        SW = 7
    End Enum

    Public Enum TickDrawStyle
        Outside = 0
        LinesOnAxis = 1
        Percentage = 2
    End Enum

    ''' <summary>What a chart mouse event reports: Pressed on the button going down, Released on its going up.</summary>
    Public Enum ButtonState
        None = 0
        Pressed = 1
        Down = 1
        LeftButtonDown = 1
        Released = 2
        Up = 2
        LeftButtonUp = 2
        ButtonLeft = 3
        ButtonRight = 4
    End Enum

    Public Enum PaletteType
        Custom = 0
        UserDefined = 0
        Palette11 = 11
    End Enum

    Public Enum LegendBoxMode
        AutoSize = 0
        UseLegendBoxSize = 1
        Symbol = 2
        Vertical = 3
    End Enum

    Public Enum ContextMenuItem
        None = 0
    End Enum

    Public Enum LimitLineMode
        BothAxisEnabled = 0
        GradientLimitLine = 1
    End Enum

    ''' <summary>A filled area (backgrounds, fills of bulbs, markers and zones).</summary>
    Public Class FillProperties
        Public Property BackgroundType As BackgroundType = BackgroundType.SingleColor
        Public Property Color As Color = Color.White
        Public Property GradientStartColor As Color = Color.White
        Public Property GradientEndColor As Color = Color.White
        Public Property GradientStyle As GradientType = GradientType.None
        Public Property PatternBackgroundColor As Color = Color.White
        Public Property PatternForegroundColor As Color = Color.Black
        Public Property PatternStyle As HatchStyle = HatchStyle.Horizontal
        ''' <summary>0 opaque to 100 invisible.</summary>
        Public Property Transparency As Integer = 0

        Public Sub New()
        End Sub

        Public Sub New(ByVal color As Color)
            Me.Color = color
        End Sub

        ''' <summary>The colour drawn: Color for a single colour, GradientEndColor for a gradient.</summary>
        Public Function DrawColor() As Color
            Dim c As Color = If(BackgroundType = BackgroundType.SingleColor, Color, GradientEndColor)
            Dim alpha As Integer = CInt(c.A * (100 - Math.Max(0, Math.Min(100, Transparency))) / 100)
            Return Color.FromArgb(alpha, c)
        End Function

        ''' <summary>
        ''' Whatever the BackgroundType, this stub paints one flat colour from DrawColor, so a
        ''' gradient shows as its GradientEndColor and the pattern settings are never used. The
        ''' chart library itself paints gradient and pattern fills.
        ''' </summary>
        Public Sub Fill(ByVal g As Graphics, ByVal r As Rectangle, Optional ByVal ellipse As Boolean = False)
            If r.Width <= 0 OrElse r.Height <= 0 Then Exit Sub
            Using b As New SolidBrush(DrawColor())
                If ellipse Then g.FillEllipse(b, r) Else g.FillRectangle(b, r)
            End Using
        End Sub
    End Class

    Public Class LineProperties
        Public Property Color As Color = Color.Black
        Public Property Thickness As Single = 1
        Public Property DashStyle As DashStyle = DashStyle.Solid
        Public Property Transparency As Integer = 0

        Public Function CreatePen() As Pen
            Dim p As New Pen(Color.FromArgb(CInt(Color.A * (100 - Math.Max(0, Math.Min(100, Transparency))) / 100), Color), Math.Max(1.0F, Thickness))
            p.DashStyle = DashStyle
            Return p
        End Function
    End Class

    ''' <summary>A light effect on a border; kept, not drawn.</summary>
    Public Class RectangularDiagonalLighting
        Public Property Color As Color = Color.White
        Public Property EdgeColor As Color = Color.Transparent
        Public Property Name As String = ""
    End Class

    Public Class BorderProperties
        Public Property BorderType As BorderType = BorderType.None
        Public Property SimpleColor As Color = Color.Black
        Public Property SimpleWidth As Integer = 1
        Public Property SimpleTransparency As Byte = 0
        Public ReadOnly Property SpecialEffectList As New List(Of RectangularDiagonalLighting)

        Public Sub Draw(ByVal g As Graphics, ByVal r As Rectangle)
            If BorderType = BorderType.None OrElse r.Width <= 1 OrElse r.Height <= 1 Then Exit Sub
            If BorderType = BorderType.Raised Then
                ControlPaint.DrawBorder3D(g, r, Border3DStyle.Raised)
            Else
                Using p As New Pen(SimpleColor, Math.Max(1, SimpleWidth))
                    g.DrawRectangle(p, r.X, r.Y, r.Width - 1, r.Height - 1)
                End Using
            End If
        End Sub
    End Class

    ''' <summary>Font, colour and placement of a text.</summary>
    Public Class TextProperties
        Public Property Font As Font = New Font("Arial", 8.25!)
        Public Property Color As Color = Color.Black
        Public Property HorizontalAlignment As StringAlignment = StringAlignment.Center
        Public Property VerticalAlignment As StringAlignment = StringAlignment.Center
        Public Property TextRenderingMode As TextRenderingHint = TextRenderingHint.SystemDefault
        Public Property RotateAngle As Integer = 0

        ''' <summary>
        ''' RotateAngle and TextRenderingMode are stored but ignored here: the text is always drawn
        ''' level with the Graphics object's current rendering hint. The chart library itself
        ''' applies both settings to the text it draws.
        ''' </summary>
        Public Sub Draw(ByVal g As Graphics, ByVal text As String, ByVal r As Rectangle)
            If String.IsNullOrEmpty(text) Then Exit Sub
            Using b As New SolidBrush(Color), sf As New StringFormat()
                sf.Alignment = HorizontalAlignment
                sf.LineAlignment = VerticalAlignment
                g.DrawString(text, Font, b, r, sf)
            End Using
        End Sub
    End Class

    ''' <summary>A boxed text on the chart: the base of the title, the legend and the annotations.</summary>
    Public Class ChartTextBox
        Public Property Name As String = ""
        Public Property Text As String = ""
        Public Property TooltipText As String = ""
        Public Property Anchor As GSAnchorStyles = GSAnchorStyles.None
        Public Property AutoSizeText As Boolean = True
        Public Property IsVisible As Boolean = True
        Public Property Location As Point
        Public Property Size As Size = New Size(100, 30)
        Public ReadOnly Property Background As New FillProperties(Color.Transparent)
        Public ReadOnly Property Border As New BorderProperties
        Public ReadOnly Property TextFormat As New TextProperties

        Public Overridable Sub Draw(ByVal g As Graphics, ByVal chart As Chart)
            If Not IsVisible Then Exit Sub
            Dim r As New Rectangle(Location, Size)
            Background.Fill(g, r)
            Border.Draw(g, r)
            TextFormat.Draw(g, Text, r)
        End Sub
    End Class

    Public Class Annotation
        Inherits ChartTextBox
    End Class

    Public Class AnnotationCollection
        Inherits List(Of Annotation)

        Public Sub RemoveAnnotation(ByVal index As Integer)
            RemoveAt(index)
        End Sub
    End Class

    ''' <summary>The legend: one line for each series drawing, its colour and name.</summary>
    Public Class Legend
        Inherits ChartTextBox
        Public Property AutoTextColor As Boolean = True
        Public Property BoxMode As LegendBoxMode = LegendBoxMode.AutoSize
        Public Property BoxSize As Size = New Size(15, 10)

        Public Overrides Sub Draw(ByVal g As Graphics, ByVal chart As Chart)
            If Not IsVisible Then Exit Sub
            Dim r As New Rectangle(Location, Size)
            Background.Fill(g, r)
            Border.Draw(g, r)
            Dim y As Integer = r.Top + 4
            Dim lineH As Integer = Math.Max(BoxSize.Height, CInt(TextFormat.Font.GetHeight(g))) + 4
            For Each sd As SeriesDrawing In chart.SeriesDrawingList
                If y + lineH > r.Bottom Then Exit For
                Using b As New SolidBrush(sd.MarkerLine.Color), tb As New SolidBrush(If(AutoTextColor, sd.MarkerLine.Color, TextFormat.Color))
                    g.FillRectangle(b, r.Left + 4, y, BoxSize.Width, BoxSize.Height)
                    g.DrawString(sd.SeriesName, TextFormat.Font, tb, r.Left + BoxSize.Width + 8, y - 1)
                End Using
                y += lineH
            Next
        End Sub
    End Class

    ''' <summary>An axis: how it is scaled, labelled and gridded. The X axis maps data point positions (or X
    ''' values), the Y axis the series values.</summary>
    Public Class AxisBase
        Public Property AxisMode As AxisMode = AxisMode.Automatic
        Public Property AxisPosition As AxisPositionType = AxisPositionType.Min
        Public Property Color As Color = Color.Black
        Public Property LineWidth As Integer = 1
        Public Property GridLinesOn As Boolean = False
        Public ReadOnly Property GridLineProperties As New LineProperties With {.Color = Color.Gray}
        Public Property LabelFormatMask As String = ""
        Public ReadOnly Property LabelProperties As New TextProperties
        ''' <summary>The series whose label component gives the X axis its labels.</summary>
        Public Property LabelSeries As Series
        Public Property GridLineStartRadius As Double = -1
        Public Property GridLineEndRadius As Double = -1
        Public Property IsVisible As Boolean = True
    End Class

    Public Class AxisLinear
        Inherits AxisBase
        Public Property AxisScale As AxisScaleType = AxisScaleType.Linear
        Public Property MajorTickCount As Integer = 5
        Public Property MajorTickInterval As Double = 0
        Public Property MinAxisValueUser As Double
        Public Property MaxAxisValueUser As Double

        Private mActiveMin As Double = 0
        Private mActiveMax As Double = 1

        ''' <summary>True when the axis shows the user range instead of the data's.</summary>
        Public Function UsesUserRange() As Boolean
            Select Case AxisScale
                Case AxisScaleType.Linear, AxisScaleType.Automatic, AxisScaleType.Normal, AxisScaleType.AutoSmart, AxisScaleType.Categorizer
                    Return False
            End Select
            Return MaxAxisValueUser > MinAxisValueUser
        End Function

        ''' <summary>Sets the range drawn from the data's range, or from the user's.</summary>
        Friend Sub SetActiveRange(ByVal dataMin As Double, ByVal dataMax As Double)
            If UsesUserRange() Then
                mActiveMin = MinAxisValueUser
                mActiveMax = MaxAxisValueUser
            ElseIf Double.IsNaN(dataMin) OrElse Double.IsNaN(dataMax) Then
                mActiveMin = 0
                mActiveMax = 1
            ElseIf dataMax = dataMin Then
                mActiveMin = dataMin - 1
                mActiveMax = dataMax + 1
            Else
                mActiveMin = dataMin
                mActiveMax = dataMax
            End If
        End Sub

        Public Function GetActiveMinValue() As Double
            Return mActiveMin
        End Function

        Public Function GetActiveMaxValue() As Double
            Return mActiveMax
        End Function

        ''' <summary>The label of a value on this axis, under LabelFormatMask.</summary>
        Public Function FormatValue(ByVal value As Double) As String
            If String.IsNullOrEmpty(LabelFormatMask) Then Return value.ToString("0.##")
            Return value.ToString(LabelFormatMask)
        End Function
    End Class

    Public Class Axis2DLinear
        Inherits AxisLinear
    End Class

    Public Class AxisX
        Inherits Axis2DLinear
    End Class

    Public Class AxisY
        Inherits Axis2DLinear
    End Class

    Public Class AxisXPrime
        Inherits Axis2DLinear
    End Class

    Public Class AxisYPrime
        Inherits Axis2DLinear
    End Class

    Public Class ChartWall
        Public ReadOnly Property ExteriorBackground As New FillProperties
        Public ReadOnly Property InteriorBackground As New FillProperties
        Public Property IsVisible As Boolean = True
    End Class

    ''' <summary>The walls of a 3D chart; kept, not drawn.</summary>
    Public Class ChartCage
        Public ReadOnly Property Outline As New LineProperties
        Public ReadOnly Property WallBack As New ChartWall
        Public ReadOnly Property WallBottom As New ChartWall
        Public ReadOnly Property WallFront As New ChartWall
        Public ReadOnly Property WallLeft As New ChartWall
        Public ReadOnly Property WallRight As New ChartWall
        Public ReadOnly Property WallTop As New ChartWall
        Public Property WallThickness As Byte = 8
    End Class

    Public Class LimitLines
        Public Property LimitLineMode As LimitLineMode = LimitLineMode.BothAxisEnabled
    End Class

    Public Class SurfaceChartProperties
        Public ReadOnly Property SideWallsFill As New FillProperties
    End Class

    ''' <summary>The plot area and its axes. MarginAxisLeft and MarginAxisBottom leave room for the labels.</summary>
    Public Class Grid
        Public Property Anchor As GSAnchorStyles = GSAnchorStyles.Fill
        Public Property Location As Point
        Public Property Size As Size
        Public Property MarginAxisLeft As Integer = 50
        Public Property MarginAxisBottom As Integer = 40
        Public ReadOnly Property Background As New FillProperties(Color.Transparent)
        Public ReadOnly Property AxisBackground As New FillProperties(Color.White)
        Public Property AxisBackgroundEnabled As Boolean = True
        Public Property AxisX As AxisX = New AxisX
        Public Property AxisY As AxisY = New AxisY
        Public Property AxisXPrime As AxisXPrime = New AxisXPrime
        Public Property AxisYPrime As AxisYPrime = New AxisYPrime
        Public ReadOnly Property Axis3DX As AxisLinear = New AxisLinear
        Public ReadOnly Property Axis3DY As AxisLinear = New AxisLinear
        Public ReadOnly Property Axis3DZ As AxisLinear = New AxisLinear
        Public ReadOnly Property AxisAngular As AxisLinear = New AxisLinear
        Public ReadOnly Property AxisFunnel As AxisLinear = New AxisLinear
        Public ReadOnly Property AxisPie As AxisLinear = New AxisLinear
        Public ReadOnly Property AxisRadar As AxisLinear = New AxisLinear
        Public ReadOnly Property AxisRadial As AxisLinear = New AxisLinear
        Public ReadOnly Property Cage As New ChartCage
        Public ReadOnly Property LimitLines As New LimitLines
        Public ReadOnly Property SurfaceChart As New SurfaceChartProperties
    End Class

    Public Class ChartEvents
        Public Property EnableChartMouseClickEvent As Boolean
        Public Property EnableChartMouseMoveEvent As Boolean
        Public Property EnableMarkerMouseHoverEvent As Boolean
    End Class

    ''' <summary>The database the designer's series are bound to; bindings to "@userData" take the values the
    ''' code sets.</summary>
    Public Class OleDBConnect
        Public Property ConnectString As String = ""
        Public Property SelectString As String = ""
        Public ReadOnly Property OleDBDataProvider As New OleDBDataProvider
    End Class

    Public Class RunTimeProperties
        Public Property ContextMenuItems As ContextMenuItem = ContextMenuItem.None
    End Class

    ''' <summary>What a new series drawing takes: its colour in turn from MarkerColorList, its line and symbols.</summary>
    Public Class SeriesDefaults
        Public Property LinesOn As Boolean = True
        Public Property SymbolsOn As Boolean = False
        Public Property MarkerLineThickness As Single = 1
        Public Property MarkerOutlineEnabled As Boolean = False
        Public Property PaletteType As PaletteType = PaletteType.Custom
        Public ReadOnly Property MarkerColorList As New List(Of Color)
    End Class

    Public Class SymbolProperties
        Public ReadOnly Property Background As New FillProperties
        Public Property PatternColor As Color = Color.Black
        Public Property Shape As SymbolShape = SymbolShape.Square
    End Class

    ''' <summary>How one series is drawn, and the series itself (GetSeries).</summary>
    Public Class SeriesDrawing
        Private mSeries As Series

        Public Sub New()
            mSeries = New Series
        End Sub

        Public Sub New(ByVal series As Series)
            mSeries = series
        End Sub

        Public Function GetSeries() As Series
            Return mSeries
        End Function

        Public Property SeriesName As String
            Get
                Return mSeries.SeriesName
            End Get
            Set(ByVal value As String)
                mSeries.SeriesName = value
            End Set
        End Property

        Public Property LinesOn As Boolean = True
        Public Property SymbolsOn As Boolean = False
        Public Property MarkerLabelsOn As Boolean = False
        Public Property MarkerOutlineEnabled As Boolean = False
        Public Property MarkerType As MarkerType = MarkerType.Marker2D
        Public Property PieLabelLineLength As Integer = 20
        Public ReadOnly Property MarkerFill As New FillProperties
        Public ReadOnly Property MarkerLine As New LineProperties
        Public ReadOnly Property MarkerLabelProperties As New TextProperties
        Public ReadOnly Property Symbol As New SymbolProperties
    End Class

    Public Class SeriesDrawingList
        Inherits List(Of SeriesDrawing)

        Public Function GetSeriesDrawing(ByVal index As Integer) As SeriesDrawing
            Return Me(index)
        End Function
    End Class

    ''' <summary>The chart model that VBChartWin shows: series drawings over a grid with its axes.</summary>
    Public Class Chart
        Friend Host As Control

        Public Property ChartType As ChartType = ChartType.Line2D
        Public Property Size As Size
        Public ReadOnly Property Background As New FillProperties(Color.White)
        Public ReadOnly Property ChartEventsToEnable As New ChartEvents
        Public ReadOnly Property ChartTitle As New ChartTextBox
        Public ReadOnly Property Grid As New Grid
        Public ReadOnly Property Legend As New Legend
        Public ReadOnly Property OleDBConnect As New OleDBConnect
        Public ReadOnly Property RunTimeProperties As New RunTimeProperties
        Public ReadOnly Property SeriesDefaults As New SeriesDefaults
        Public ReadOnly Property SeriesDrawingList As New SeriesDrawingList
        Public ReadOnly Property AnnotationList As New AnnotationCollection

        ''' <summary>Adds a drawing of the series, coloured from the defaults; returns its index.</summary>
        Public Function AddSeries(ByVal series As Series) As Integer
            Dim sd As New SeriesDrawing(series)
            sd.LinesOn = SeriesDefaults.LinesOn
            sd.SymbolsOn = SeriesDefaults.SymbolsOn
            sd.MarkerOutlineEnabled = SeriesDefaults.MarkerOutlineEnabled
            sd.MarkerLine.Thickness = SeriesDefaults.MarkerLineThickness
            Dim colors As List(Of Color) = SeriesDefaults.MarkerColorList
            Dim c As Color = If(colors.Count > 0, colors(SeriesDrawingList.Count Mod colors.Count),
                                DefaultColors(SeriesDrawingList.Count Mod DefaultColors.Length))
            sd.MarkerLine.Color = c
            sd.MarkerFill.Color = c
            sd.MarkerLabelProperties.Color = c
            SeriesDrawingList.Add(sd)
            Return SeriesDrawingList.Count - 1
        End Function

        Private Shared ReadOnly DefaultColors As Color() = {Color.Red, Color.Blue, Color.Green, Color.Orange, Color.Purple, Color.Brown, Color.Teal, Color.Magenta}

        Public Function GetSeriesDrawing(ByVal index As Integer) As SeriesDrawing
            Return SeriesDrawingList(index)
        End Function

        Public Sub RemoveAllSeries()
            SeriesDrawingList.Clear()
        End Sub

        ''' <summary>Works out the active range of the axes from the series and redraws.</summary>
        Public Sub RecalcLayout()
            UpdateRanges()
            If Host IsNot Nothing Then Host.Invalidate()
        End Sub

        Friend Sub UpdateRanges()
            Dim xMin As Double = Double.NaN, xMax As Double = Double.NaN
            Dim yMin As Double = Double.NaN, yMax As Double = Double.NaN
            For Each sd As SeriesDrawing In SeriesDrawingList
                Dim s As Series = sd.GetSeries
                Dim n As Integer = s.PointCount
                For i As Integer = 0 To n - 1
                    Dim y As Double = s.YAt(i)
                    If Double.IsNaN(y) Then Continue For
                    Dim x As Double = s.XAt(i)
                    If Double.IsNaN(xMin) OrElse x < xMin Then xMin = x
                    If Double.IsNaN(xMax) OrElse x > xMax Then xMax = x
                    If Double.IsNaN(yMin) OrElse y < yMin Then yMin = y
                    If Double.IsNaN(yMax) OrElse y > yMax Then yMax = y
                Next
            Next
            Grid.AxisX.SetActiveRange(xMin, xMax)
            Grid.AxisY.SetActiveRange(yMin, yMax)
        End Sub

        ''' <summary>Adds a series for each listed column of a table, its values the column's rows.</summary>
        Public Sub AutoBindData(ByVal data As DataSet, ByVal tableName As String, ByVal columnList As String())
            Dim table As DataTable = data.Tables(tableName)
            For Each name As String In columnList
                If Not table.Columns.Contains(name) Then Continue For
                Dim s As New Series With {.SeriesName = name}
                For i As Integer = 0 To table.Rows.Count - 1
                    s.SetValue(SeriesComponent.Y, i, table.Rows(i)(name))
                Next
                AddSeries(s)
            Next
            RecalcLayout()
        End Sub

        Public Sub ReconcileDataAndRecalcForCodeGen()
            RecalcLayout()
        End Sub
    End Class

    Public Class AxisValuePair
        Public Property XValue As Double
        Public Property YValue As Double
    End Class

    ''' <summary>A mouse event on the chart: where (ChartPoint, in the control; AxisValues, on the axes), on what
    ''' (SenderType: Grid inside the plot area, Chart elsewhere) and the button's state.</summary>
    Public Class ChartMouseEventArgs
        Inherits EventArgs
        Public Property ChartPoint As Point
        Public Property AxisValues As New AxisValuePair
        Public Property ButtonState As ButtonState
        Public Property SenderType As Type
        Public Property Cancel As Boolean
    End Class

    ''' <summary>A mouse event on a plotted point: its series drawing and its index in the series.</summary>
    Public Class MarkerMouseEventArgs
        Inherits EventArgs
        Public Property ChartPoint As Point
        Public Property SeriesDrawing As SeriesDrawing
        Public Property DataPoint As Integer
        Public Property Cancel As Boolean
    End Class

End Namespace
