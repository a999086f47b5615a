' Stand-in for the GraphicsServer.GSNet widget library (GraphicsServer.GSNet.Widgets): the devices a VBWidgetWin
' shows (stop lights with their bulbs, meters, gauges, thermometers, sliders), their needles, zones and border
' labels. Each keeps what the code puts into it and reads back (a bulb's on/off, a needle's value, a scale's
' range) and draws itself plainly; a needle or thermometer value is written into the border label it names,
' under its format mask. Only what the program calls; the maker's renderer is not rebuilt.
Imports System.Collections.ObjectModel
Imports System.Xml.Linq
Imports GraphicsServer.GSNet.Charting

Namespace Global.GraphicsServer.GSNet.Widgets

    Public Enum DeviceType
        Meter = 1
        MOVEMENT_METER = 1
        Thermometer = 2
        Gauge = 3
        StopLight = 4
        STOP_LIGHT = 4
        Slider = 5
    End Enum

    Public Enum BulbType
        Round = 0
        SquareShapedBulb_M = 1
    End Enum

    Public Enum MeterNeedleType
        Pointer1 = 0
        milInstrumentation = 1
    End Enum

    Public Enum NeedleType
        Triangular = 0
        Rectangular = 1
    End Enum

    Public Enum ScaleOffsetDirection
        Outside = 0
        Right = 1
    End Enum

    Public Enum ScalePosition
        Left = 0
    End Enum

    Public Enum StopLightMode
        CenterHorizontal = 0
    End Enum

    ''' <summary>A part of a widget; a change to what it shows redraws the control that holds it.</summary>
    Public MustInherit Class WidgetObject
        Friend Owner As WidgetObject

        Friend Overridable Sub Changed()
            If Owner IsNot Nothing Then Owner.Changed()
        End Sub
    End Class

    ''' <summary>A list of widget parts that become the parts of their owner.</summary>
    Public Class WidgetObjectList(Of T As WidgetObject)
        Inherits Collection(Of T)
        Private ReadOnly mOwner As WidgetObject

        Friend Sub New(ByVal owner As WidgetObject)
            mOwner = owner
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As T)
            MyBase.InsertItem(index, item)
            If item IsNot Nothing Then item.Owner = mOwner
            mOwner.Changed()
        End Sub

        Protected Overrides Sub RemoveItem(ByVal index As Integer)
            MyBase.RemoveItem(index)
            mOwner.Changed()
        End Sub
    End Class

    Public Class DeviceList
        Inherits WidgetObjectList(Of DeviceBase)

        Friend Sub New(ByVal owner As WidgetObject)
            MyBase.New(owner)
        End Sub

        Public Function GetDevice(ByVal index As Integer) As DeviceBase
            Return Me(index)
        End Function
    End Class

    Public Class BulbList
        Inherits WidgetObjectList(Of Bulb)

        Friend Sub New(ByVal owner As WidgetObject)
            MyBase.New(owner)
        End Sub

        Public Function GetBulb(ByVal index As Integer) As Bulb
            Return Me(index)
        End Function
    End Class

    Public Class WidgetBorderLabel
        Inherits WidgetObject
        Private mText As String = ""
        Public Property Name As String = ""
        Public Property RelativeLocation As RelativeLocation = RelativeLocation.TopCenter
        Public Property OffsetTopBottom As Integer = 0
        Public ReadOnly Property TextFormat As New TextProperties

        Public Property Text As String
            Get
                Return mText
            End Get
            Set(ByVal value As String)
                mText = value
                Changed()
            End Set
        End Property

        Friend Sub Draw(ByVal g As Graphics, ByVal r As Rectangle)
            If String.IsNullOrEmpty(mText) Then Exit Sub
            Dim h As Integer = CInt(TextFormat.Font.GetHeight(g)) + 2
            Dim band As Rectangle
            Dim align As StringAlignment = StringAlignment.Center
            Select Case RelativeLocation
                Case RelativeLocation.BottomCenter, RelativeLocation.BottomLeft, RelativeLocation.BottomRight
                    band = New Rectangle(r.Left, r.Bottom - h - OffsetTopBottom, r.Width, h)
                    If RelativeLocation = RelativeLocation.BottomLeft Then align = StringAlignment.Near
                    If RelativeLocation = RelativeLocation.BottomRight Then align = StringAlignment.Far
                Case RelativeLocation.TopLeft, RelativeLocation.Undefined
                    band = New Rectangle(r.Left, r.Top + OffsetTopBottom, r.Width, h)
                    align = StringAlignment.Near
                Case Else
                    band = New Rectangle(r.Left, r.Top + OffsetTopBottom, r.Width, h)
            End Select
            Using b As New SolidBrush(TextFormat.Color), sf As New StringFormat With {.Alignment = align, .LineAlignment = StringAlignment.Center}
                g.DrawString(mText, TextFormat.Font, b, band, sf)
            End Using
        End Sub
    End Class

    ''' <summary>A device of a widget: where it stands, its frame and its border labels.</summary>
    Public MustInherit Class DeviceBase
        Inherits WidgetObject
        Private mLocation As Point
        Private mSize As Size = New Size(100, 100)
        Private mIsVisible As Boolean = True

        Public Sub New()
            BorderLabelList = New WidgetObjectList(Of WidgetBorderLabel)(Me)
        End Sub

        Public Property DeviceName As String = ""
        Public ReadOnly Property BorderLabelList As WidgetObjectList(Of WidgetBorderLabel)
        Public ReadOnly Property Background As New FillProperties(Color.Transparent)
        Public ReadOnly Property Border As New BorderProperties
        Public Property MarginTop As Integer = 5
        Public Property MarginBottom As Integer = 5
        Public Property MarginLeft As Integer = 5
        Public Property MarginRight As Integer = 5
        Public Property IsMovable As Boolean = True
        Public Property IsResizable As Boolean = True
        Public Property IsSelectable As Boolean = True

        Public Property Location As Point
            Get
                Return mLocation
            End Get
            Set(ByVal value As Point)
                mLocation = value
                Changed()
            End Set
        End Property

        Public Property Size As Size
            Get
                Return mSize
            End Get
            Set(ByVal value As Size)
                mSize = value
                Changed()
            End Set
        End Property

        Public Property IsVisible As Boolean
            Get
                Return mIsVisible
            End Get
            Set(ByVal value As Boolean)
                mIsVisible = value
                Changed()
            End Set
        End Property

        Public MustOverride Function GetDeviceType() As DeviceType

        Friend Function Bounds() As Rectangle
            Return New Rectangle(mLocation, mSize)
        End Function

        ''' <summary>Where the device draws: its bounds less its margins.</summary>
        Friend Function InnerBounds() As Rectangle
            Return Rectangle.FromLTRB(mLocation.X + MarginLeft, mLocation.Y + MarginTop,
                                      Math.Max(mLocation.X + MarginLeft + 1, mLocation.X + mSize.Width - MarginRight),
                                      Math.Max(mLocation.Y + MarginTop + 1, mLocation.Y + mSize.Height - MarginBottom))
        End Function

        ''' <summary>Sets the text of the border label of that name to a value under a format mask.</summary>
        Friend Sub ShowValueInLabel(ByVal labelName As String, ByVal value As Double, ByVal mask As String)
            If String.IsNullOrEmpty(labelName) Then Exit Sub
            For Each label As WidgetBorderLabel In BorderLabelList
                If String.Equals(label.Name, labelName, StringComparison.OrdinalIgnoreCase) Then
                    label.Text = If(String.IsNullOrEmpty(mask), value.ToString(), value.ToString(mask))
                End If
            Next
        End Sub

        Friend Sub Draw(ByVal g As Graphics)
            If Not mIsVisible Then Exit Sub
            Dim r As Rectangle = InnerBounds()
            Background.Fill(g, r)
            Border.Draw(g, r)
            DrawContent(g, r)
            For Each label As WidgetBorderLabel In BorderLabelList
                label.Draw(g, r)
            Next
        End Sub

        Protected MustOverride Sub DrawContent(ByVal g As Graphics, ByVal r As Rectangle)
    End Class

    ''' <summary>A lamp of a stop light, drawn in its active or inactive fill.</summary>
    Public Class Bulb
        Inherits WidgetObject
        Private mIsActive As Boolean

        Public Property BulbName As String = ""
        Public Property BulbType As BulbType = BulbType.Round
        Public ReadOnly Property ActiveFill As New FillProperties(Color.Red)
        Public ReadOnly Property InactiveFill As New FillProperties(Color.Gainsboro)

        Public Property IsActive As Boolean
            Get
                Return mIsActive
            End Get
            Set(ByVal value As Boolean)
                mIsActive = value
                Changed()
            End Set
        End Property

        Friend Sub Draw(ByVal g As Graphics, ByVal r As Rectangle)
            Dim fill As FillProperties = If(mIsActive, ActiveFill, InactiveFill)
            fill.Fill(g, r, BulbType = BulbType.Round)
            Using p As New Pen(Color.DimGray)
                If BulbType = BulbType.Round Then g.DrawEllipse(p, r) Else g.DrawRectangle(p, r)
            End Using
        End Sub
    End Class

    Public Class StopLight
        Inherits DeviceBase

        Public Sub New()
            BulbList = New BulbList(Me)
        End Sub

        Public ReadOnly Property BulbList As BulbList
        Public Property BulbSpacing As Integer = 2
        Public Property IsVertical As Boolean = True
        Public Property StopLightMode As StopLightMode = StopLightMode.CenterHorizontal

        Public Overrides Function GetDeviceType() As DeviceType
            Return DeviceType.StopLight
        End Function

        ''' <summary>The bulbs side by side along the long side of the light, each as a square.</summary>
        Protected Overrides Sub DrawContent(ByVal g As Graphics, ByVal r As Rectangle)
            Dim n As Integer = BulbList.Count
            If n = 0 Then Exit Sub
            Dim vertical As Boolean = r.Height >= r.Width
            Dim along As Integer = If(vertical, r.Height, r.Width)
            Dim side As Integer = Math.Max(2, Math.Min(If(vertical, r.Width, r.Height), (along - (n - 1) * BulbSpacing) \ n))
            For i As Integer = 0 To n - 1
                Dim offset As Integer = (along - n * side - (n - 1) * BulbSpacing) \ 2 + i * (side + BulbSpacing)
                Dim b As Rectangle
                If vertical Then
                    b = New Rectangle(r.Left + (r.Width - side) \ 2, r.Top + offset, side, side)
                Else
                    b = New Rectangle(r.Left + offset, r.Top + (r.Height - side) \ 2, side, side)
                End If
                BulbList(i).Draw(g, b)
            Next
        End Sub
    End Class

    ''' <summary>A pointer on a scale; its value is written into the border label it names.</summary>
    Public Class NeedleBase
        Inherits WidgetObject
        Private mValue As Double

        Public Property NeedleName As String = ""
        Public Property BorderLabelName As String = ""
        Public Property LabelFormatMask As String = ""
        Public Property LabelOn As Boolean = True
        Public Property LabelOffset As Integer
        Public ReadOnly Property LabelProperties As New TextProperties
        Public ReadOnly Property Background As New FillProperties(Color.Red)

        Public Property Value As Double
            Get
                Return mValue
            End Get
            Set(ByVal v As Double)
                mValue = v
                Dim device As DeviceBase = TryCast(Owner, DeviceBase)
                If device IsNot Nothing Then device.ShowValueInLabel(BorderLabelName, v, LabelFormatMask)
                Changed()
            End Set
        End Property
    End Class

    Public Class MeterNeedle
        Inherits NeedleBase
        Public Property MeterNeedleType As MeterNeedleType = MeterNeedleType.Pointer1
        Public Property WidthAtBase As Integer = 4
    End Class

    Public Class LinearNeedle
        Inherits NeedleBase
        Public Property NeedleType As NeedleType = NeedleType.Triangular
        Public Property NeedleOffset As Integer
        Public Property Width As Integer = 20
        Public Property Height As Integer = 6
    End Class

    ''' <summary>A coloured band of a meter's scale, from ValueStart to ValueEnd.</summary>
    Public Class MeterZone
        Inherits WidgetObject
        Public Property Name As String = ""
        Public Property TooltipText As String = ""
        Public Property ValueStart As Double
        Public Property ValueEnd As Double
        Public Property ThicknessPercent As Integer = 8
        Public ReadOnly Property Background As New FillProperties(Color.Green)
        Public ReadOnly Property Outline As New LineProperties
    End Class

    ''' <summary>A device with a scale from ScaleValueMin to ScaleValueMax and needles on it.</summary>
    Public MustInherit Class ScaleDeviceBase
        Inherits DeviceBase
        Private mMin As Double = 0
        Private mMax As Double = 100

        Public Sub New()
            NeedleList = New WidgetObjectList(Of NeedleBase)(Me)
        End Sub

        Public ReadOnly Property NeedleList As WidgetObjectList(Of NeedleBase)
        Public Property MajorTicks As Integer = 11
        Public Property MinorTicks As Integer = 4
        Public Property ScaleLabelFormatMask As String = ""
        Public Property ScaleLabelOffset As Integer = 3
        Public ReadOnly Property ScaleLabelProperties As New TextProperties
        Public Property ScaleOffsetDirection As ScaleOffsetDirection = ScaleOffsetDirection.Outside
        Public Property ScalePosition As ScalePosition = ScalePosition.Left
        Public Property ScaleThickness As Integer = 20
        Public Property TickDrawStyle As TickDrawStyle = TickDrawStyle.Outside
        Public ReadOnly Property TickLineProperties As New LineProperties
        Public ReadOnly Property ScaleBackground As New FillProperties(Color.White)
        Public ReadOnly Property ScaleBorder As New BorderProperties

        Public Property ScaleValueMin As Double
            Get
                Return mMin
            End Get
            Set(ByVal value As Double)
                mMin = value
                Changed()
            End Set
        End Property

        Public Property ScaleValueMax As Double
            Get
                Return mMax
            End Get
            Set(ByVal value As Double)
                mMax = value
                Changed()
            End Set
        End Property

        ''' <summary>Where a value falls on the scale, from 0 to 1.</summary>
        Friend Function Fraction(ByVal value As Double) As Double
            If mMax = mMin Then Return 0
            Return Math.Max(0, Math.Min(1, (value - mMin) / (mMax - mMin)))
        End Function

        Friend Function ScaleLabel(ByVal value As Double) As String
            Return If(String.IsNullOrEmpty(ScaleLabelFormatMask), value.ToString("0.##"), value.ToString(ScaleLabelFormatMask))
        End Function

        ''' <summary>A vertical scale on the left of r, and a mark at the fraction of each needle.</summary>
        Protected Sub DrawVerticalScale(ByVal g As Graphics, ByVal r As Rectangle, ByVal bar As Rectangle)
            Dim ticks As Integer = Math.Max(2, MajorTicks)
            Using p As New Pen(Color.Black), b As New SolidBrush(ScaleLabelProperties.Color)
                For k As Integer = 0 To ticks - 1
                    Dim f As Double = k / (ticks - 1)
                    Dim y As Single = CSng(bar.Bottom - f * bar.Height)
                    g.DrawLine(p, bar.Left - 5, y, bar.Left, y)
                    Dim text As String = ScaleLabel(mMin + f * (mMax - mMin))
                    Dim sz As SizeF = g.MeasureString(text, ScaleLabelProperties.Font)
                    g.DrawString(text, ScaleLabelProperties.Font, b, bar.Left - 6 - sz.Width, y - sz.Height / 2)
                Next
            End Using
        End Sub
    End Class

    ''' <summary>A round meter: an arc from StartAngle over SweepAngle degrees, its zones and needles.</summary>
    Public Class Meter
        Inherits ScaleDeviceBase

        Public Sub New()
            MeterZoneList = New WidgetObjectList(Of MeterZone)(Me)
        End Sub

        Public ReadOnly Property MeterZoneList As WidgetObjectList(Of MeterZone)
        Public Property StartAngle As Integer = 135
        Public Property SweepAngle As Integer = 270

        Public Overrides Function GetDeviceType() As DeviceType
            Return DeviceType.Meter
        End Function

        Protected Overrides Sub DrawContent(ByVal g As Graphics, ByVal r As Rectangle)
            Dim d As Integer = Math.Max(10, Math.Min(r.Width, r.Height) - 30)
            Dim dial As New Rectangle(r.Left + (r.Width - d) \ 2, r.Top + (r.Height - d) \ 2, d, d)
            Dim center As New PointF(dial.Left + d / 2.0F, dial.Top + d / 2.0F)
            For Each zone As MeterZone In MeterZoneList
                Dim a0 As Single = CSng(StartAngle + Fraction(zone.ValueStart) * SweepAngle)
                Dim a1 As Single = CSng(StartAngle + Fraction(zone.ValueEnd) * SweepAngle)
                Using p As New Pen(zone.Background.DrawColor(), Math.Max(2, d * zone.ThicknessPercent \ 100))
                    If a1 > a0 Then g.DrawArc(p, dial, a0, a1 - a0)
                End Using
            Next
            Using p As New Pen(Color.Black), b As New SolidBrush(ScaleLabelProperties.Color)
                g.DrawArc(p, dial, StartAngle, SweepAngle)
                Dim ticks As Integer = Math.Max(2, MajorTicks)
                For k As Integer = 0 To ticks - 1
                    Dim f As Double = k / (ticks - 1)
                    Dim a As Double = (StartAngle + f * SweepAngle) * Math.PI / 180
                    Dim text As String = ScaleLabel(ScaleValueMin + f * (ScaleValueMax - ScaleValueMin))
                    Dim sz As SizeF = g.MeasureString(text, ScaleLabelProperties.Font)
                    Dim lr As Single = d / 2.0F + 4 + Math.Max(sz.Width, sz.Height) / 2
                    g.DrawString(text, ScaleLabelProperties.Font, b, CSng(center.X + lr * Math.Cos(a) - sz.Width / 2), CSng(center.Y + lr * Math.Sin(a) - sz.Height / 2))
                Next
            End Using
            For Each needle As NeedleBase In NeedleList
                Dim a As Double = (StartAngle + Fraction(needle.Value) * SweepAngle) * Math.PI / 180
                Using p As New Pen(needle.Background.DrawColor(), 3)
                    g.DrawLine(p, center, New PointF(CSng(center.X + d / 2.0F * 0.9 * Math.Cos(a)), CSng(center.Y + d / 2.0F * 0.9 * Math.Sin(a))))
                End Using
            Next
        End Sub
    End Class

    ''' <summary>A vertical scale with linear needles pointing at it.</summary>
    Public Class Gauge
        Inherits ScaleDeviceBase

        Public Overrides Function GetDeviceType() As DeviceType
            Return DeviceType.Gauge
        End Function

        Protected Overrides Sub DrawContent(ByVal g As Graphics, ByVal r As Rectangle)
            Dim bar As New Rectangle(r.Left + r.Width \ 2 - ScaleThickness \ 4, r.Top + 20, Math.Max(4, ScaleThickness \ 2), Math.Max(4, r.Height - 40))
            ScaleBackground.Fill(g, bar)
            DrawVerticalScale(g, r, bar)
            For Each needle As NeedleBase In NeedleList
                Dim y As Integer = CInt(bar.Bottom - Fraction(needle.Value) * bar.Height)
                Using b As New SolidBrush(needle.Background.DrawColor())
                    g.FillRectangle(b, bar.Left, y - 2, bar.Width + 8, 4)
                End Using
            Next
        End Sub
    End Class

    ''' <summary>A slider: a vertical scale with its needles as knobs.</summary>
    Public Class Slider
        Inherits Gauge

        Public Overrides Function GetDeviceType() As DeviceType
            Return DeviceType.Slider
        End Function
    End Class

    ''' <summary>A thermometer: a column filled up to Value.</summary>
    Public Class Thermometer
        Inherits ScaleDeviceBase
        Private mValue As Double

        Public Property BorderLabelName As String = ""
        Public Property LabelFormatMask As String = ""
        Public Property ThermometerWidth As Integer = 15
        Public ReadOnly Property ThermometerBackground As New FillProperties(Color.WhiteSmoke)
        Public ReadOnly Property ThermometerFill As New FillProperties(Color.Red)

        Public Property Value As Double
            Get
                Return mValue
            End Get
            Set(ByVal v As Double)
                mValue = v
                ShowValueInLabel(BorderLabelName, v, LabelFormatMask)
                Changed()
            End Set
        End Property

        Public Overrides Function GetDeviceType() As DeviceType
            Return DeviceType.Thermometer
        End Function

        Protected Overrides Sub DrawContent(ByVal g As Graphics, ByVal r As Rectangle)
            Dim bar As New Rectangle(r.Left + r.Width \ 2, r.Top + 20, Math.Max(4, ThermometerWidth), Math.Max(4, r.Height - 40))
            ThermometerBackground.Fill(g, bar)
            Dim h As Integer = CInt(Fraction(mValue) * bar.Height)
            ThermometerFill.Fill(g, New Rectangle(bar.Left, bar.Bottom - h, bar.Width, h))
            DrawVerticalScale(g, r, bar)
        End Sub
    End Class

    ''' <summary>The widget a VBWidgetWin shows: its devices, and the one last clicked.</summary>
    Public Class Widget
        Inherits WidgetObject
        Friend Host As Control
        Friend SelectedDevice As DeviceBase

        Public Sub New()
            DeviceList = New DeviceList(Me)
        End Sub

        Public ReadOnly Property DeviceList As DeviceList
        Public ReadOnly Property Background As New FillProperties(Color.Transparent)
        Public ReadOnly Property Border As New BorderProperties
        Public Property Size As Size
        Public Property EnableWebHotSpots As Boolean

        Friend Overrides Sub Changed()
            If Host IsNot Nothing Then Host.Invalidate()
        End Sub

        ''' <summary>The device last clicked, or Nothing.</summary>
        Public Function GetSelectedObject() As Object
            Return SelectedDevice
        End Function

        Public Sub SetAllObjectsIsSelectable(ByVal value As Boolean)
            For Each d As DeviceBase In DeviceList
                d.IsSelectable = value
            Next
        End Sub

        Public Sub SetAllObjectsIsMovable(ByVal value As Boolean)
            For Each d As DeviceBase In DeviceList
                d.IsMovable = value
            Next
        End Sub

        Public Sub SetAllObjectsIsResizable(ByVal value As Boolean)
            For Each d As DeviceBase In DeviceList
                d.IsResizable = value
            Next
        End Sub

        ''' <summary>Writes each device's name, kind, place and size to an XML file.</summary>
        Public Sub WriteAllWidgetProperties(ByVal fileName As String)
            Dim doc As New XElement("Widget", New XAttribute("Width", Size.Width), New XAttribute("Height", Size.Height))
            For Each d As DeviceBase In DeviceList
                doc.Add(New XElement("Device", New XAttribute("DeviceName", d.DeviceName), New XAttribute("Type", d.GetType().Name),
                                     New XAttribute("X", d.Location.X), New XAttribute("Y", d.Location.Y),
                                     New XAttribute("Width", d.Size.Width), New XAttribute("Height", d.Size.Height),
                                     New XAttribute("IsVisible", d.IsVisible)))
            Next
            doc.Save(fileName)
        End Sub

        ''' <summary>The topmost visible, selectable device at a point.</summary>
        Friend Function DeviceAt(ByVal p As Point) As DeviceBase
            For i As Integer = DeviceList.Count - 1 To 0 Step -1
                Dim d As DeviceBase = DeviceList(i)
                If d IsNot Nothing AndAlso d.IsVisible AndAlso d.IsSelectable AndAlso d.Bounds.Contains(p) Then Return d
            Next
            Return Nothing
        End Function

        Friend Sub Draw(ByVal g As Graphics, ByVal r As Rectangle)
            Background.Fill(g, r)
            Border.Draw(g, r)
            For Each d As DeviceBase In DeviceList
                If d IsNot Nothing Then d.Draw(g)
            Next
        End Sub
    End Class

    ''' <summary>A mouse event over a widget.</summary>
    Public Class WidgetMouseEventArgs
        Inherits MouseEventArgs

        Public Sub New(ByVal e As MouseEventArgs)
            MyBase.New(e.Button, e.Clicks, e.X, e.Y, e.Delta)
        End Sub
    End Class

End Namespace
