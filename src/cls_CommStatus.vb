Option Strict Off
Option Explicit On

''' <summary>
''' Communication state shared by the screens (gblnIsCommPolling): IsCommPoll is True while a
''' command is being exchanged with the device, so that no second command starts meanwhile.
''' </summary>
Public Class cls_CommStatus

    Private mblnIsCommPoll As Boolean

    Public Property IsCommPoll() As Boolean
        Get
            IsCommPoll = mblnIsCommPoll
        End Get
        Set(ByVal Value As Boolean)
            mblnIsCommPoll = Value
        End Set
    End Property

End Class
