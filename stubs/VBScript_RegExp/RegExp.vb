' Stand-in for VBScript_RegExp_55 (Microsoft VBScript Regular Expressions 5.5), a COM library that
' can't be had here. RegExp.Test hands the work on to System.Text.RegularExpressions. Only the
' members the program calls are here.
Imports System.Text.RegularExpressions

Namespace Global.VBScript_RegExp_55

    Public Class RegExp
        Public Property Pattern As String = ""
        Public Property IgnoreCase As Boolean
        Public Property [Global] As Boolean

        ''' <summary>True when the pattern matches somewhere in the text.</summary>
        Public Function Test(ByVal sourceString As String) As Boolean
            Return Regex.IsMatch(sourceString, Pattern, If(IgnoreCase, RegexOptions.IgnoreCase, RegexOptions.None))
        End Function
    End Class

    Public Class RegExpClass
        Inherits RegExp
    End Class

End Namespace
