' Stand-in for the Nevron chart object model (Nevron.Chart): charts, axes, scale configurators,
' paging views, series with their data series, legends, labels, axis cursors and range selections.
' The objects keep what the code puts into them and give it back; NChartControl draws them plainly.
Imports System.Drawing
Imports Nevron.GraphicsCore
Imports Nevron.Dom

Namespace Global.Nevron.Chart

#Region "Enums"
    ''' <summary>Ids of the axes a cartesian chart starts with; Left/Bottom/Right name the same axes.</summary>
    Public Enum StandardAxis
        PrimaryY = 0
        PrimaryX = 1
        SecondaryY = 2
        SecondaryX = 3
        Depth = 4
        Left = PrimaryY
        LeftY = PrimaryY
        Bottom = PrimaryX
        BottomX = PrimaryX
        Right = SecondaryY
        RightY = SecondaryY
    End Enum

    Public Enum ChartWallType
        Back
        Floor
        Left
        Front
    End Enum

    Public Enum AxisOrientation
        Horizontal
        Vertical
        Y = Vertical
    End Enum

    Public Enum AxisDockZone
        FrontLeft
        FrontBottom
        FrontRight
        Left = FrontLeft
        Near = FrontBottom
    End Enum

    Public Enum LegendMarkShape
        Rectangle
        Line
        LineSample
        Plane
    End Enum

    Public Enum SeriesType
        Line
        SmoothLine
        Point
    End Enum

    Public Enum PointShape
        Ellipse
        Cylinder
        Cone
        Rhombus
    End Enum

    ''' <summary>The values of one data point; Value is the Y value.</summary>
    Public Enum DataPointValue
        Value
        X
        Label
        Y = Value
        YValue = Value
        XValue = X
        Labels = Label
    End Enum

    <Flags()>
    Public Enum DataSeriesMask
        Values = 1
        XValues = 2
        Labels = 4
        Value = Values
        Y = Values
        YValue = Values
        YValues = Values
        X = XValues
        XValue = XValues
        Label = Labels
    End Enum

    ''' <summary>Snap modes in the order the screens' snap combo boxes list them.</summary>
    Public Enum AxisValueSnapMode
        None
        Ruler
        MajorTicks
        MinorTicks
        RulerMinMax
        Data
        SnapToMinorTicks = MinorTicks
    End Enum

    Public Enum LegendMode
        Series
        Manual
        Custom
    End Enum

    Public Enum SeriesLegendMode
        None
        Series
    End Enum

    Public Enum LegendExpandMode
        RowsOnly
        RowsFixed
        HorzWrap
    End Enum

    Public Enum PredefinedLegendStyle
        Top
        Bottom
    End Enum

    Public Enum MajorTickMode
        AutoMaxCount
        CustomStep
    End Enum

    Public Enum ScaleLabelAngleMode
        View
        ScaleAligned
    End Enum
#End Region

#Region "Chart and axes"
    ''' <summary>An element of the chart document that a selection can hold.</summary>
    Public Class NChartElement
        Public Property Name As String = ""
    End Class

    Public Class NChartNode
        Inherits NChartElement
    End Class

    ''' <summary>A panel of the chart document (a chart, a legend) with its place and visibility.</summary>
    Public Class NContentPanel
        Inherits NChartNode
        Public Property BoundsMode As BoundsMode = BoundsMode.None
        Public Property Location As New NPointL()
        Public Property Visible As Boolean = True
    End Class

    ''' <summary>A chart with its axes and series.</summary>
    Public Class NChart
        Inherits NContentPanel
        Public Property Width As Single
        Public Property Height As Single
        Public ReadOnly Property Axes As NAxisCollection
        Public ReadOnly Property Series As New NSeriesCollection()
        Public ReadOnly Property RangeSelections As New List(Of NRangeSelection)

        Public Sub New()
            Axes = New NAxisCollection(Me)
        End Sub

        ''' <summary>The axis with the given id (a StandardAxis or the id of a custom axis).</summary>
        Public Function Axis(ByVal axisId As Integer) As NAxis
            Return Axes.GetById(axisId)
        End Function

        Public Function Axis(ByVal axisId As StandardAxis) As NAxis
            Return Axes.GetById(CInt(axisId))
        End Function

        ''' <summary>Nothing to recompute: the control draws from the kept values.</summary>
        Public Sub Refresh()
        End Sub

    End Class

    Public Class NCartesianChart
        Inherits NChart
    End Class

    ''' <summary>The standard axes of a chart and the custom axes the code adds; every axis is an
    ''' NCustomAxis, as frmWMT305_Chart keeps the standard ones in NCustomAxis fields.</summary>
    Public Class NAxisCollection
        Inherits List(Of NAxis)
        Private ReadOnly m_Chart As NChart
        Private m_NextId As Integer = 5

        Public Sub New(ByVal chart As NChart)
            m_Chart = chart
            Add(New NCustomAxis(chart, StandardAxis.PrimaryY, AxisOrientation.Vertical, AxisDockZone.FrontLeft))
            Add(New NCustomAxis(chart, StandardAxis.PrimaryX, AxisOrientation.Horizontal, AxisDockZone.FrontBottom))
            Add(New NCustomAxis(chart, StandardAxis.SecondaryY, AxisOrientation.Vertical, AxisDockZone.FrontRight) With {.Visible = False})
            Add(New NCustomAxis(chart, StandardAxis.SecondaryX, AxisOrientation.Horizontal, AxisDockZone.FrontBottom) With {.Visible = False})
            Add(New NCustomAxis(chart, StandardAxis.Depth, AxisOrientation.Horizontal, AxisDockZone.FrontBottom) With {.Visible = False})
        End Sub

        Public Function GetById(ByVal axisId As Integer) As NAxis
            For Each a As NAxis In Me
                If a.AxisId = axisId Then Return a
            Next
            Return Nothing
        End Function

        Public Function AddCustomAxis(ByVal orientation As AxisOrientation, ByVal dockZone As AxisDockZone) As NCustomAxis
            Dim a As New NCustomAxis(m_Chart, m_NextId, orientation, dockZone)
            m_NextId += 1
            Add(a)
            Return a
        End Function

        Public Sub RemoveCustomAxis(ByVal axisId As Integer)
            Dim a As NAxis = GetById(axisId)
            If a IsNot Nothing AndAlso axisId > StandardAxis.Depth Then Remove(a)
        End Sub
    End Class

    Public Class NAxis
        Inherits NChartElement
        Public ReadOnly Property Chart As NChart
        Public ReadOnly Property AxisId As Integer
        Public ReadOnly Property Orientation As AxisOrientation
        Public Property Visible As Boolean = True
        Public Property ScaleConfigurator As NScaleConfigurator
        Public Property PagingView As NAxisPagingView = New NNumericAxisPagingView()
        Public Property View As NAxisView
        Public Property Anchor As NAxisAnchor
        Public ReadOnly Property ScrollBar As New NAxisScrollBar()
        Public ReadOnly Property Cursors As New List(Of NAxisCursor)

        Public ReadOnly Property Id As Integer
            Get
                Return AxisId
            End Get
        End Property

        Public Sub New(ByVal chart As NChart, ByVal axisId As Integer, ByVal orientation As AxisOrientation, ByVal dockZone As AxisDockZone)
            Me.Chart = chart
            Me.AxisId = axisId
            Me.Orientation = orientation
            Anchor = New NDockAxisAnchor(dockZone, False)
            ScaleConfigurator = New NLinearScaleConfigurator()
        End Sub

        ''' <summary>The range of the values of the visible series shown on this axis.</summary>
        Public ReadOnly Property SeriesRange As NRange1DD
            Get
                Dim lo As Double = Double.MaxValue, hi As Double = Double.MinValue
                For Each s As NSeries In Chart.Series
                    If Not s.Visible OrElse Not s.IsDisplayedOnAxis(Me) Then Continue For
                    Dim data As NDataSeriesDouble = If(Orientation = AxisOrientation.Horizontal, s.XValuesIfUsed(), s.Values)
                    For i As Integer = 0 To data.Count - 1
                        lo = Math.Min(lo, data(i))
                        hi = Math.Max(hi, data(i))
                    Next
                Next
                If lo > hi Then Return New NRange1DD(0, 0)
                Return New NRange1DD(lo, hi)
            End Get
        End Property

        ''' <summary>The range shown: the view's range, else the paging window, else the series range.</summary>
        Public ReadOnly Property ViewRange As NRange1DD
            Get
                Dim rv As NRangeAxisView = TryCast(View, NRangeAxisView)
                If rv IsNot Nothing Then Return rv.Range
                Dim dv As NDateTimeAxisPagingView = TryCast(PagingView, NDateTimeAxisPagingView)
                If dv IsNot Nothing AndAlso dv.Enabled Then
                    Return New NRange1DD(dv.Begin.ToOADate(), dv.Begin.Add(dv.Length.ToTimeSpan()).ToOADate())
                End If
                Return SeriesRange
            End Get
        End Property
    End Class

    Public Class NCustomAxis
        Inherits NAxis

        Public Sub New(ByVal chart As NChart, ByVal axisId As Integer, ByVal orientation As AxisOrientation, ByVal dockZone As AxisDockZone)
            MyBase.New(chart, axisId, orientation, dockZone)
        End Sub
    End Class

    Public Class NAxisAnchor
    End Class

    Public Class NDockAxisAnchor
        Inherits NAxisAnchor
        Public Property DockZone As AxisDockZone
        Public Property BeforeSiblings As Boolean

        Public Sub New(ByVal dockZone As AxisDockZone, ByVal beforeSiblings As Boolean)
            Me.DockZone = dockZone
            Me.BeforeSiblings = beforeSiblings
        End Sub
    End Class

    Public Class NAxisView
    End Class

    ''' <summary>Shows a fixed range on the axis.</summary>
    Public Class NRangeAxisView
        Inherits NAxisView
        Public Property Range As NRange1DD
        Public Property RoundToTickMin As Boolean
        Public Property RoundToTickMax As Boolean

        Public Sub New(ByVal range As NRange1DD, ByVal roundToTickMin As Boolean, ByVal roundToTickMax As Boolean)
            Me.Range = range
            Me.RoundToTickMin = roundToTickMin
            Me.RoundToTickMax = roundToTickMax
        End Sub
    End Class

    Public Class NAxisPagingView
        Public Property Enabled As Boolean
    End Class

    ''' <summary>A window of time, starting at Begin and Length long, that the X axis shows.</summary>
    Public Class NDateTimeAxisPagingView
        Inherits NAxisPagingView
        Public Property Begin As DateTime
        Public Property Length As NDateTimeSpan
        Public Property SmallChange As NDateTimeSpan
        Public Property AutoSmallChange As Boolean

        Public Sub New()
            Me.New(DateTime.Now, New NDateTimeSpan(1, NDateTimeUnit.Hour))
        End Sub

        Public Sub New(ByVal begin As DateTime, ByVal length As NDateTimeSpan)
            Me.Begin = begin
            Me.Length = length
        End Sub
    End Class

    Public Class NNumericAxisPagingView
        Inherits NAxisPagingView
    End Class

    Public Class NAxisScrollBarButton
        Public Property Visible As Boolean
    End Class

    ''' <summary>The scroll bar of a paged axis. Value is the start of the page.</summary>
    Public Class NAxisScrollBar
        Public Property Visible As Boolean
        Public ReadOnly Property ResetButton As New NAxisScrollBarButton()
        Private m_Value As Double

        Public Event ValueChanged As EventHandler
        Public Event Reset As EventHandler

        Public Property Value As Double
            Get
                Return m_Value
            End Get
            Set(ByVal v As Double)
                If v = m_Value Then Return
                m_Value = v
                RaiseEvent ValueChanged(Me, EventArgs.Empty)
            End Set
        End Property

    End Class
#End Region

#Region "Scale configurators"
    Public Class NScaleLabelAngle
        Public Property Mode As ScaleLabelAngleMode
        Public Property CustomAngle As Single

        Public Sub New(ByVal mode As ScaleLabelAngleMode, ByVal customAngle As Single)
            Me.Mode = mode
            Me.CustomAngle = customAngle
        End Sub
    End Class

    Public Class NRulerStyle
        Public Property FillStyle As NFillStyle = New NColorFillStyle(Color.Black)
        Public Property BorderStyle As New NStrokeStyle()
    End Class

    Public Class NTickStyle
        Public Property LineStyle As New NStrokeStyle()
    End Class

    Public Class NScaleLabelStyle
        Public Property TextStyle As New NTextStyle()
        Public Property Angle As New NScaleLabelAngle(ScaleLabelAngleMode.View, 0)
    End Class

    Public Class NScaleGridStyle
        Public Property ShowAtWalls As ChartWallType() = New ChartWallType() {}
        Public Property LineStyle As New NStrokeStyle() With {.Color = Color.LightGray}

        Public Sub SetShowAtWall(ByVal wall As ChartWallType, ByVal show As Boolean)
            Dim walls As New List(Of ChartWallType)(ShowAtWalls)
            walls.Remove(wall)
            If show Then walls.Add(wall)
            ShowAtWalls = walls.ToArray()
        End Sub
    End Class

    Public Class NScaleTitle
        Public Property Text As String = ""
        Public Property Angle As New NScaleLabelAngle(ScaleLabelAngleMode.View, 0)
        Public Property TextStyle As New NTextStyle()
    End Class

    Public Class NScaleConfigurator
        Public Property LabelValueFormatter As NValueFormatter = New NNumericValueFormatter()
        Public Property RulerStyle As New NRulerStyle()
        Public Property InnerMajorTickStyle As New NTickStyle()
        Public Property OuterMajorTickStyle As New NTickStyle()
        Public Property LabelStyle As New NScaleLabelStyle()
        Public Property MajorGridStyle As New NScaleGridStyle()
        Public Property MinorGridStyle As New NScaleGridStyle()
        Public Property Title As New NScaleTitle()
    End Class

    Public Class NStandardScaleConfigurator
        Inherits NScaleConfigurator
        Public Property MajorTickMode As MajorTickMode = MajorTickMode.AutoMaxCount
        Public Property RoundToTickMin As Boolean = True
        Public Property RoundToTickMax As Boolean = True
    End Class

    Public Class NLinearScaleConfigurator
        Inherits NStandardScaleConfigurator
    End Class

    Public Class NDateTimeScaleConfigurator
        Inherits NStandardScaleConfigurator
        Public Property EnableUnitSensitiveFormatting As Boolean = True
        Public Property AutoDateTimeUnits As NDateTimeUnit() = New NDateTimeUnit() {}

        Public Sub New()
            LabelValueFormatter = New NDateTimeValueFormatter()
        End Sub
    End Class
#End Region

#Region "Data"
    ''' <summary>A list of values of one kind (Y values, X values or labels) of a series.</summary>
    Public Class NDataSeries
        Protected ReadOnly m_Items As New List(Of Object)

        Public ReadOnly Property Count As Integer
            Get
                Return m_Items.Count
            End Get
        End Property

        Default Public Property Item(ByVal index As Integer) As Object
            Get
                Return m_Items(index)
            End Get
            Set(ByVal value As Object)
                m_Items(index) = Convert(value)
            End Set
        End Property

        Public Sub Clear()
            m_Items.Clear()
        End Sub

        Public Sub Add(ByVal value As Object)
            m_Items.Add(Convert(value))
        End Sub

        Protected Overridable Function Convert(ByVal value As Object) As Object
            Return value
        End Function

        ''' <summary>Appends the column's value of every row of the table.</summary>
        Public Sub FillFromDataTable(ByVal table As DataTable, ByVal columnName As String)
            For Each row As DataRow In table.Rows
                Add(row(columnName))
            Next
        End Sub
    End Class

    ''' <summary>Numbers; dates are kept as OLE Automation dates, missing values as 0.</summary>
    Public Class NDataSeriesDouble
        Inherits NDataSeries

        Default Public Shadows Property Item(ByVal index As Integer) As Double
            Get
                Return CDbl(m_Items(index))
            End Get
            Set(ByVal value As Double)
                m_Items(index) = value
            End Set
        End Property

        Protected Overrides Function Convert(ByVal value As Object) As Object
            If value Is Nothing OrElse IsDBNull(value) Then Return 0.0
            If TypeOf value Is Date Then Return CDate(value).ToOADate()
            If TypeOf value Is String AndAlso Not IsNumeric(value) Then Return CDate(value).ToOADate()
            Return CDbl(value)
        End Function

        Public Function GetValueForIndex(ByVal index As Integer) As Double
            Return Item(index)
        End Function

        ''' <summary>The index of the largest value (-1 when empty).</summary>
        Public Function FindMaxValue() As Integer
            Dim found As Integer = -1
            For i As Integer = 0 To Count - 1
                If found < 0 OrElse Item(i) > Item(found) Then found = i
            Next
            Return found
        End Function

        ''' <summary>The index of the smallest value (-1 when empty).</summary>
        Public Function FindMinValue() As Integer
            Dim found As Integer = -1
            For i As Integer = 0 To Count - 1
                If found < 0 OrElse Item(i) < Item(found) Then found = i
            Next
            Return found
        End Function
    End Class

    ''' <summary>Data point labels; ValueFormatter formats the labels shown at the points.</summary>
    Public Class NDataSeriesString
        Inherits NDataSeries
        Public Property ValueFormatter As NValueFormatter

        Protected Overrides Function Convert(ByVal value As Object) As Object
            If value Is Nothing OrElse IsDBNull(value) Then Return ""
            Return CStr(value)
        End Function
    End Class

    ''' <summary>Data series gathered with the kind of values each holds.</summary>
    Public Class NDataSeriesCollection
        Inherits List(Of NDataSeries)
        Public ReadOnly Property Masks As New List(Of DataSeriesMask)

        Public Overloads Sub Add(ByVal series As NDataSeries, ByVal mask As DataSeriesMask)
            MyBase.Add(series)
            Masks.Add(mask)
        End Sub
    End Class

    ''' <summary>The values of one point: Value (Y), X and Label.</summary>
    Public Class NDataPoint
        Private ReadOnly m_Values As New Dictionary(Of DataPointValue, Object)
        Public Property IndexInSeries As Integer = -1

        Public Sub New()
        End Sub

        Public Sub New(ByVal value As Double)
            Me(DataPointValue.Value) = value
        End Sub

        Public Sub New(ByVal value As Double, ByVal label As String)
            Me(DataPointValue.Value) = value
            Me(DataPointValue.Label) = label
        End Sub

        Public Sub New(ByVal x As Double, ByVal value As Double, ByVal label As String)
            Me(DataPointValue.X) = x
            Me(DataPointValue.Value) = value
            Me(DataPointValue.Label) = label
        End Sub

        Default Public Property Item(ByVal key As DataPointValue) As Object
            Get
                Dim v As Object = Nothing
                m_Values.TryGetValue(key, v)
                Return v
            End Get
            Set(ByVal value As Object)
                m_Values(key) = value
            End Set
        End Property

        Public Function Contains(ByVal key As DataPointValue) As Boolean
            Return m_Values.ContainsKey(key)
        End Function
    End Class
#End Region

#Region "Series"
    Public Class NMarkerStyle
        Public Property Visible As Boolean
        Public Property PointShape As PointShape = PointShape.Ellipse
        Public Property Width As New NLength(5)
        Public Property Height As New NLength(5)
        Public Property Depth As New NLength(5)
        Public Property AutoDepth As Boolean = True
        Public Property FillStyle As NFillStyle = New NColorFillStyle(Color.Black)
        Public Property BorderStyle As New NStrokeStyle()
    End Class

    Public Class NBackplaneStyle
        Public Property Visible As Boolean = True
    End Class

    Public Class NDataLabelTextStyle
        Inherits NTextStyle
        Public Property BackplaneStyle As New NBackplaneStyle()
    End Class

    Public Class NDataLabelStyle
        Public Property Visible As Boolean = True
        Public Property Format As String = "<value>"
        Public Property TextStyle As New NDataLabelTextStyle()
        Public Property ArrowStrokeStyle As New NStrokeStyle()
        Public Property ArrowLength As New NLength(5)
    End Class

    Public Class NSeriesLegend
        Public Property Mode As SeriesLegendMode = SeriesLegendMode.Series
    End Class

    ''' <summary>The tooltip and cursor of each data point, by index.</summary>
    Public Class NInteractivityStyleCollection
        Inherits Dictionary(Of Integer, NInteractivityStyle)

        ''' <summary>Sets the style of the point at the index, replacing one set before.</summary>
        Public Overloads Sub Add(ByVal index As Integer, ByVal style As NInteractivityStyle)
            Me(index) = style
        End Sub

        Public Overloads Sub Add(ByVal index As Integer, ByVal tooltip As String)
            Me(index) = New NInteractivityStyle(tooltip)
        End Sub
    End Class

    ''' <summary>A series: Y values, X values (used when UseXValues) and labels, shown on chosen axes.</summary>
    Public Class NSeries
        Inherits NChartNode
        Public Property Visible As Boolean = True
        Public Property UseXValues As Boolean
        Public Property UseZValues As Boolean
        Public Property InflateMargins As Boolean
        Public Property Size As New NLength(5)
        Public Property PointShape As PointShape = PointShape.Ellipse
        Public Property FillStyle As NFillStyle = New NColorFillStyle(Color.Black)
        Public Property BorderStyle As New NStrokeStyle()
        Public Property MarkerStyle As New NMarkerStyle()
        Public Property DataLabelStyle As New NDataLabelStyle()
        Public Property Legend As New NSeriesLegend()
        Public ReadOnly Property Values As New NDataSeriesDouble()
        Public ReadOnly Property XValues As New NDataSeriesDouble()
        Public ReadOnly Property Labels As New NDataSeriesString()
        Public ReadOnly Property InteractivityStyles As New NInteractivityStyleCollection()
        ''' <summary>Axis ids the series shows on; it starts on the primary X and Y axes.</summary>
        Private ReadOnly m_Axes As New HashSet(Of Integer) From {StandardAxis.PrimaryX, StandardAxis.PrimaryY}

        Public Sub DisplayOnAxis(ByVal axisId As Integer, ByVal display As Boolean)
            If display Then m_Axes.Add(axisId) Else m_Axes.Remove(axisId)
        End Sub

        Public Function IsDisplayedOnAxis(ByVal axis As NAxis) As Boolean
            Return m_Axes.Contains(axis.AxisId)
        End Function

        Friend Function XValuesIfUsed() As NDataSeriesDouble
            If UseXValues Then Return XValues
            Dim indexes As New NDataSeriesDouble()
            For i As Integer = 0 To Values.Count - 1
                indexes.Add(i)
            Next
            Return indexes
        End Function

        Public Function GetDataPointCount() As Integer
            Return Values.Count
        End Function

        ''' <summary>Appends the point's Y value, and its X value and label where it has them.</summary>
        Public Sub AddDataPoint(ByVal dataPoint As NDataPoint)
            Values.Add(dataPoint(DataPointValue.Value))
            If dataPoint.Contains(DataPointValue.X) OrElse XValues.Count > 0 Then XValues.Add(dataPoint(DataPointValue.X))
            If dataPoint.Contains(DataPointValue.Label) OrElse Labels.Count > 0 Then Labels.Add(dataPoint(DataPointValue.Label))
        End Sub

    End Class

    ''' <summary>A series whose points may have X values besides the Y values.</summary>
    Public Class NXYScatterSeries
        Inherits NSeries
    End Class

    ''' <summary>A series whose points may also have Z values.</summary>
    Public Class NXYZScatterSeries
        Inherits NXYScatterSeries
    End Class

    Public Class NLineSeries
        Inherits NXYZScatterSeries
    End Class

    Public Class NSmoothLineSeries
        Inherits NLineSeries
    End Class

    Public Class NPointSeries
        Inherits NXYZScatterSeries
    End Class

    Public Class NSeriesCollection
        Inherits List(Of NSeries)

        Public Overloads Function Add(ByVal type As SeriesType) As NSeries
            Dim s As NSeries
            Select Case type
                Case SeriesType.SmoothLine : s = New NSmoothLineSeries()
                Case SeriesType.Point : s = New NPointSeries()
                Case Else : s = New NLineSeries()
            End Select
            MyBase.Add(s)
            Return s
        End Function
    End Class
#End Region

#Region "Legends, labels, cursors, selections"
    Public Class NLegendItemCellData
        Public Property Text As String = ""
        Public Property MarkShape As LegendMarkShape = LegendMarkShape.Rectangle
        Public Property MarkLineStyle As New NStrokeStyle()
        Public Property TextStyle As New NTextStyle()
    End Class

    Public Class NLegendData
        Public ReadOnly Property Items As New List(Of NLegendItemCellData)
        Public Property ExpandMode As LegendExpandMode = LegendExpandMode.RowsOnly
    End Class

    ''' <summary>A legend; in Manual mode it lists Data.Items, else the series names.</summary>
    Public Class NLegend
        Inherits NContentPanel
        Public Property Mode As LegendMode = LegendMode.Series
        Public ReadOnly Property Data As New NLegendData()
        Public Property UseAutomaticSize As Boolean = True
        Public Property ScaleLegendGridLines As Boolean
        Public Property PredefinedStyle As PredefinedLegendStyle = PredefinedLegendStyle.Top

        Public Sub SetPredefinedLegendStyle(ByVal style As PredefinedLegendStyle)
            PredefinedStyle = style
        End Sub
    End Class

    Public Class NLabel
        Inherits NChartNode
        Public Property Text As String = ""
        Public Property TextStyle As New NTextStyle()
        Public Property ContentAlignment As ContentAlignment = ContentAlignment.MiddleCenter
        Public Property Location As New NPointL()
    End Class

    Public Class NLabelCollection
        Inherits List(Of NLabel)

        Public Function AddHeader(ByVal text As String) As NLabel
            Dim l As New NLabel() With {.Text = text}
            Add(l)
            Return l
        End Function
    End Class

    ''' <summary>A value marked on one axis.</summary>
    Public Class NValueAxisMarker
        Inherits NChartElement
        Public Property AxisId As Integer
        Private m_Value As Double

        Public Event ValueChanged As EventHandler

        Public Property Value As Double
            Get
                Return m_Value
            End Get
            Set(ByVal v As Double)
                If v = m_Value Then Return
                m_Value = v
                RaiseEvent ValueChanged(Me, EventArgs.Empty)
            End Set
        End Property
    End Class

    ''' <summary>A cursor line on an axis that follows the mouse actions it synchronizes on.</summary>
    Public Class NAxisCursor
        Inherits NValueAxisMarker
        Public Property BeginEndAxis As Integer
        Public Property SynchronizeOnMouseAction As MouseAction = MouseAction.None
        Public Property AxisValueSnapMode As AxisValueSnapMode = AxisValueSnapMode.None
    End Class

    ''' <summary>A selected range of the chart between two axes.</summary>
    Public Class NRangeSelection
        Public Property HorizontalAxisId As Integer = StandardAxis.PrimaryX
        Public Property VerticalAxisId As Integer = StandardAxis.PrimaryY
        Public Property HorizontalAxisValueSnapMode As AxisValueSnapMode
        Public Property VerticalAxisValueSnapMode As AxisValueSnapMode
    End Class

    ''' <summary>Ties a data table to the chart's series; the program only declares fields of this type.</summary>
    Public Class NDataBindingManager
    End Class
#End Region

End Namespace
