Option Strict Off
Option Explicit On

''' <summary>
''' Millisecond stopwatch used by MCO_Sub_Pausa: StartTimer starts it, ElapsedTime gives the
''' milliseconds since the start and StopTimer stops it and returns the time measured.
''' </summary>
Public Class Cls_Timer

    Private mobjWatch As New System.Diagnostics.Stopwatch

    Public Sub StartTimer()
        mobjWatch.Reset()
        mobjWatch.Start()
    End Sub

    Public ReadOnly Property ElapsedTime() As Integer
        Get
            ElapsedTime = CInt(mobjWatch.ElapsedMilliseconds)
        End Get
    End Property

    Public Sub StopTimer(Optional ByRef plngElapsed As Integer = 0)
        mobjWatch.Stop()
        plngElapsed = CInt(mobjWatch.ElapsedMilliseconds)
    End Sub

End Class
