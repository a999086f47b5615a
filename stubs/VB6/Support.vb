' Stand-in for Microsoft.VisualBasic.Compatibility.VB6 (the Visual Basic 6 compatibility library),
' which can't be had here. Format formats as Visual Basic 6 did, handing the work on to Visual Basic's
' run-time: in a date pattern "m" after an hour is the minute and a month elsewhere, "n" is the minute,
' "h" and "hh" count 24 hours unless the pattern holds AM/PM, and letters are read in either case.
' CopyArray hands back a copy of an array. Only the members the program calls are here.
Imports System.Text

Namespace Global.Microsoft.VisualBasic.Compatibility.VB6

    Public Module Support

        ''' <summary>Formats a number as Visual Basic's Format does, and a date (or text that reads as
        ''' a date) after the Visual Basic 6 date pattern.</summary>
        Public Function Format(ByVal expression As Object, Optional ByVal style As String = "",
                               Optional ByVal dayOfWeek As FirstDayOfWeek = FirstDayOfWeek.Sunday,
                               Optional ByVal weekOfYear As FirstWeekOfYear = FirstWeekOfYear.Jan1) As String
            If TypeOf expression Is Date OrElse (TypeOf expression Is String AndAlso Not IsNumeric(expression) AndAlso IsDate(expression)) Then
                Return CDate(expression).ToString(DatePattern(style))
            End If
            Return Strings.Format(expression, style)
        End Function

        ''' <summary>The .NET custom date pattern for a Visual Basic 6 one.</summary>
        Private Function DatePattern(ByVal style As String) As String
            If style = "" Then Return "G"
            Dim twelveHours As Boolean = style.IndexOf("AM/PM", StringComparison.OrdinalIgnoreCase) >= 0
            Dim result As New StringBuilder
            Dim afterHour As Boolean = False
            Dim i As Integer = 0
            Do While i < style.Length
                Dim c As Char = style(i)
                Dim lower As Char = Char.ToLowerInvariant(c)
                Dim run As Integer = 1
                Do While i + run < style.Length AndAlso Char.ToLowerInvariant(style(i + run)) = lower
                    run += 1
                Loop
                Select Case lower
                    Case "d"c, "y"c, "s"c
                        result.Append(lower, run)
                        afterHour = False
                    Case "h"c
                        result.Append(If(twelveHours, "h"c, "H"c), Math.Min(run, 2))
                        afterHour = True
                    Case "n"c
                        result.Append("m"c, Math.Min(run, 2))
                        afterHour = False
                    Case "m"c
                        result.Append(If(afterHour, "m"c, "M"c), run)
                        afterHour = False
                    Case "/"c, ":"c
                        result.Append(c, run)
                    Case Else
                        If style.Substring(i).StartsWith("AM/PM", StringComparison.OrdinalIgnoreCase) Then
                            result.Append("tt")
                            run = 5
                        Else
                            For k As Integer = 0 To run - 1
                                result.Append("\"c).Append(c)
                            Next
                        End If
                End Select
                i += run
            Loop
            ' A single letter would be read as a standard pattern: "%" marks it as a custom one.
            Return If(result.Length = 1, "%" & result.ToString(), result.ToString())
        End Function

        ''' <summary>A copy of the array, or Nothing for Nothing.</summary>
        Public Function CopyArray(ByVal source As Array) As Array
            If source Is Nothing Then Return Nothing
            Return CType(source.Clone(), Array)
        End Function

    End Module

End Namespace
