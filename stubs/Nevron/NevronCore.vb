' Stand-in for the Nevron base libraries (Nevron, Nevron.GraphicsCore, Nevron.Dom): licence calls,
' date-time spans, lengths, fill/stroke/text styles and value formatters that the chart screens set.
' They keep what the code gives them; the chart stand-in reads them back when it draws plainly.
Imports System.Drawing

Namespace Global.Nevron

    Public Enum HorzAlign
        Left
        Center
    End Enum

    Public Enum NDateTimeUnit
        Second
        Minute
        Hour
        Day
    End Enum

    ''' <summary>A count of date-time units (5 minutes, 2 days ...).</summary>
    Public Class NDateTimeSpan
        Public Property Count As Long
        Public Property Unit As NDateTimeUnit

        Public Sub New(ByVal count As Long, ByVal unit As NDateTimeUnit)
            Me.Count = count
            Me.Unit = unit
        End Sub

        Public ReadOnly Property Ticks As Long
            Get
                Return ToTimeSpan().Ticks
            End Get
        End Property

        Public Shared Widening Operator CType(ByVal span As NDateTimeSpan) As TimeSpan
            Return span.ToTimeSpan()
        End Operator

        Public Function ToTimeSpan() As TimeSpan
            Select Case Unit
                Case NDateTimeUnit.Second : Return TimeSpan.FromSeconds(Count)
                Case NDateTimeUnit.Minute : Return TimeSpan.FromMinutes(Count)
                Case NDateTimeUnit.Hour : Return TimeSpan.FromHours(Count)
                Case Else : Return TimeSpan.FromDays(Count)
            End Select
        End Function
    End Class

    ''' <summary>A licence key; kept as given.</summary>
    Public Class NLicense
        Public ReadOnly Property Key As String

        Public Sub New(ByVal key As String)
            Me.Key = key
        End Sub
    End Class

    ''' <summary>Keeps the licences the program sets until LockLicense is set.</summary>
    Public Class NLicenseManager
        Public Shared ReadOnly Property Instance As New NLicenseManager()
        Public ReadOnly Property Licenses As New List(Of NLicense)
        Public Property LockLicense As Boolean

        Public Sub SetLicense(ByVal license As NLicense)
            If Not LockLicense Then Licenses.Add(license)
        End Sub
    End Class

End Namespace

Namespace Global.Nevron.GraphicsCore

    Public Enum NRelativeUnit
        ParentPercentage
    End Enum

    Public Enum NGraphicsUnit
        Pixel
    End Enum

    Public Enum GradientStyle
        Horizontal
    End Enum

    Public Enum GradientVariant
        Variant1
        Variant2
    End Enum

    Public Enum BoundsMode
        None
        Fit
        Stretch
    End Enum

    Public Enum RenderDevice
        GDIPlus
        GDI
    End Enum

    Public Enum ShadowType
        None
        Solid
        LinearBlur
    End Enum

    Public Enum TextFormat
        Normal
        XML
    End Enum

    Public Enum LinePattern
        Solid
        Dash
        Dot
    End Enum

    Public Enum CursorType
        [Default]
        None
        Arrow
        CenterCross
        Custom
    End Enum

    <Flags()>
    Public Enum MouseAction
        None = 0
        Down = 1
        Up = 2
        Move = 4
        MouseDown = Down
        MouseUp = Up
        MouseMove = Move
    End Enum

    ''' <summary>A length in pixels, points or percent of the parent.</summary>
    Public Class NLength
        Public Property Value As Single
        Public Property Unit As Object

        Public Sub New(ByVal value As Single)
            Me.New(value, NGraphicsUnit.Pixel)
        End Sub

        Public Sub New(ByVal value As Single, ByVal unit As NGraphicsUnit)
            Me.Value = value
            Me.Unit = unit
        End Sub

        Public Sub New(ByVal value As Single, ByVal unit As NRelativeUnit)
            Me.Value = value
            Me.Unit = unit
        End Sub

    End Class

    Public Class NPointL
        Public Property X As NLength
        Public Property Y As NLength

        Public Sub New()
            Me.New(New NLength(0), New NLength(0))
        End Sub

        Public Sub New(ByVal x As NLength, ByVal y As NLength)
            Me.X = x
            Me.Y = y
        End Sub
    End Class

    Public Class NSize
        Public Property Width As Integer
        Public Property Height As Integer

        Public Sub New(ByVal width As Integer, ByVal height As Integer)
            Me.Width = width
            Me.Height = height
        End Sub
    End Class

    Public Class NRectangleF
        Public Property X As Single
        Public Property Y As Single
        Public Property Width As Single
        Public Property Height As Single

        Public Sub New(ByVal x As Single, ByVal y As Single, ByVal width As Single, ByVal height As Single)
            Me.X = x
            Me.Y = y
            Me.Width = width
            Me.Height = height
        End Sub

        Public Function ToRectangleF() As RectangleF
            Return New RectangleF(X, Y, Width, Height)
        End Function

        Public Shared Widening Operator CType(ByVal r As RectangleF) As NRectangleF
            Return New NRectangleF(r.X, r.Y, r.Width, r.Height)
        End Operator

        Public Shared Widening Operator CType(ByVal r As Rectangle) As NRectangleF
            Return New NRectangleF(r.X, r.Y, r.Width, r.Height)
        End Operator
    End Class

    Public Class NRange1DD
        Public Property Begin As Double
        Public Property [End] As Double

        Public Sub New(ByVal begin As Double, ByVal [end] As Double)
            Me.Begin = begin
            Me.End = [end]
        End Sub

        Public Function GetBeginValue() As Double
            Return Begin
        End Function

        ''' <summary>The value brought inside the range.</summary>
        Public Function GetValueInRange(ByVal value As Double) As Double
            Return Math.Max(Math.Min(Begin, [End]), Math.Min(Math.Max(Begin, [End]), value))
        End Function
    End Class

    Public MustInherit Class NFillStyle
        ''' <summary>The colour the plain drawing uses for this fill.</summary>
        Public MustOverride Function GetPrimaryColor() As Color
    End Class

    Public Class NColorFillStyle
        Inherits NFillStyle
        Public Property Color As Color

        Public Sub New()
            Me.New(Color.White)
        End Sub

        Public Sub New(ByVal color As Color)
            Me.Color = color
        End Sub

        Public Overrides Function GetPrimaryColor() As Color
            Return Color
        End Function
    End Class

    Public Class NGradientFillStyle
        Inherits NFillStyle
        Public Property Style As GradientStyle
        Public Property [Variant] As GradientVariant
        Public Property BeginColor As Color
        Public Property EndColor As Color

        Public Sub New(ByVal beginColor As Color, ByVal endColor As Color)
            Me.New(GradientStyle.Horizontal, GradientVariant.Variant1, beginColor, endColor)
        End Sub

        Public Sub New(ByVal style As GradientStyle, ByVal [variant] As GradientVariant, ByVal beginColor As Color, ByVal endColor As Color)
            Me.Style = style
            Me.Variant = [variant]
            Me.BeginColor = beginColor
            Me.EndColor = endColor
        End Sub

        ''' <summary>
        ''' The plain drawing fills with the begin colour alone, where Nevron paints a gradient from
        ''' BeginColor to EndColor in the set style and variant.
        ''' </summary>
        Public Overrides Function GetPrimaryColor() As Color
            Return BeginColor
        End Function
    End Class

    Public Class NStrokeStyle
        Public Property Color As Color = Color.Black
        Public Property Width As New NLength(1)
        Public Property Pattern As LinePattern = LinePattern.Solid
    End Class

    ''' <summary>
    ''' Never read by the plain drawing, so no shadow is drawn, unlike Nevron, which draws the text
    ''' shadow of the type set here.
    ''' </summary>
    Public Class NShadowStyle
        Public Property Type As ShadowType = ShadowType.None
        Public Property Color As Color = Color.Gray
    End Class

    Public Class NFontStyle
        Public Property Name As String
        Public Property EmSize As Single
        Public Property Style As FontStyle

        Public Sub New()
            Me.New("Arial", 9)
        End Sub

        Public Sub New(ByVal name As String, ByVal emSize As Single)
            Me.New(name, emSize, FontStyle.Regular)
        End Sub

        Public Sub New(ByVal name As String, ByVal emSize As Single, ByVal style As FontStyle)
            Me.Name = name
            Me.EmSize = emSize
            Me.Style = style
        End Sub

        ''' <summary>The font to draw with; a face that lacks the style falls back to the default face.</summary>
        Public Function CreateFont() As Font
            Try
                Return New Font(Name, EmSize, Style)
            Catch ex As ArgumentException
                Return New Font(FontFamily.GenericSansSerif, EmSize, Style)
            End Try
        End Function
    End Class

    Public Class NStringFormatStyle
        ''' <summary>
        ''' Never read: labels are always drawn from the left edge here, while Nevron aligns text by
        ''' this setting.
        ''' </summary>
        Public Property HorzAlign As Nevron.HorzAlign = Nevron.HorzAlign.Left
    End Class

    Public Class NTextStyle
        ''' <summary>
        ''' The text is drawn as given, so XML markup would show literally, whereas Nevron turns it
        ''' into formatting when this is XML.
        ''' </summary>
        Public Property TextFormat As TextFormat = TextFormat.Normal
        Public Property FontStyle As New NFontStyle()
        Public Property FillStyle As NFillStyle = New NColorFillStyle(Color.Black)
        Public Property StringFormatStyle As New NStringFormatStyle()
        Public Property ShadowStyle As New NShadowStyle()
    End Class

    Public Class NBackgroundStyle
        Public Property FillStyle As NFillStyle = New NColorFillStyle(Color.White)
    End Class

    Public Class NJpegImageFormat
    End Class

    Public Class NResolution
        Public Property Dpi As Single

        Public Sub New(ByVal dpi As Single)
            Me.Dpi = dpi
        End Sub

        Public Shared ReadOnly Property ScreenResolution As New NResolution(96)
    End Class

    ''' <summary>The tooltip and cursor of one data point.</summary>
    Public Class NInteractivityStyle
        Public Property Tooltip As String
        Public Property Cursor As CursorType

        Public Sub New()
            Me.New("", CursorType.Default)
        End Sub

        Public Sub New(ByVal tooltip As String)
            Me.New(tooltip, CursorType.Default)
        End Sub

        Public Sub New(ByVal tooltip As String, ByVal cursor As CursorType)
            Me.Tooltip = tooltip
            Me.Cursor = cursor
        End Sub
    End Class

End Namespace

Namespace Global.Nevron.Dom

    Public MustInherit Class NValueFormatter
        Public Property FormatString As String

        Public MustOverride Function FormatValue(ByVal value As Object) As String
    End Class

    Public Class NNumericValueFormatter
        Inherits NValueFormatter

        Public Sub New()
            Me.New("0.##")
        End Sub

        Public Sub New(ByVal format As String)
            FormatString = format
        End Sub

        Public Overrides Function FormatValue(ByVal value As Object) As String
            Return Convert.ToDouble(value).ToString(FormatString)
        End Function
    End Class

    ''' <summary>Formats an OLE Automation date value with a date-time format string.</summary>
    Public Class NDateTimeValueFormatter
        Inherits NValueFormatter

        Public Sub New()
            Me.New("G")
        End Sub

        Public Sub New(ByVal format As String)
            FormatString = format
        End Sub

        Public Overrides Function FormatValue(ByVal value As Object) As String
            If TypeOf value Is Date Then Return CDate(value).ToString(FormatString)
            Return Date.FromOADate(Convert.ToDouble(value)).ToString(FormatString)
        End Function
    End Class

End Namespace
