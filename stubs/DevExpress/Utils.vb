' Stand-in for DevExpress.Utils (DevExpress WinForms suite), which can't be had here: the appearance
' settings, enumerations and super tool tips that the screens set. An appearance given an owner
' control passes its font and colours on to it; a tool tip controller shows its items' text through
' a Windows Forms ToolTip. Only the members the program calls are here.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace Global.DevExpress.Utils

    Public Enum FormatType
        None
    End Enum

    Public Enum HorzAlignment
        Near
    End Enum

    Public Enum DefaultBoolean
        [True]
        [False]
        [Default]
    End Enum

    Public Class AppearanceOptions
        Public Property UseFont As Boolean
        Public Property UseBackColor As Boolean
        Public Property UseForeColor As Boolean
        Public Property UseBorderColor As Boolean
    End Class

    Public Class AppearanceObject
        Private ReadOnly mOwner As Control
        Private mFont As Font
        Private mBackColor As Color
        Private mForeColor As Color

        Public Sub New(Optional ByVal owner As Control = Nothing)
            mOwner = owner
        End Sub

        Public ReadOnly Property Options As New AppearanceOptions
        Public Property BackColor2 As Color
        Public Property BorderColor As Color

        Public Property Font As Font
            Get
                Return mFont
            End Get
            Set(ByVal value As Font)
                mFont = value
                If mOwner IsNot Nothing Then mOwner.Font = value
            End Set
        End Property

        Public Property BackColor As Color
            Get
                Return mBackColor
            End Get
            Set(ByVal value As Color)
                mBackColor = value
                If mOwner IsNot Nothing Then mOwner.BackColor = value
            End Set
        End Property

        Public Property ForeColor As Color
            Get
                Return mForeColor
            End Get
            Set(ByVal value As Color)
                mForeColor = value
                If mOwner IsNot Nothing Then mOwner.ForeColor = value
            End Set
        End Property
    End Class

    Public Class ToolTipItem
        Public Property Text As String
        Public Property LeftIndent As Integer
    End Class

    Public Class ToolTipTitleItem
        Inherits ToolTipItem
    End Class

    Public Class SuperToolTip
        Public ReadOnly Property Items As New List(Of ToolTipItem)
    End Class

    Public Class ToolTipController
        Inherits Component

        Private ReadOnly mTip As New ToolTip

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub

        ''' <summary>Shows the super tip's items, one a line, when the mouse rests on the control.</summary>
        Public Sub SetSuperTip(ByVal control As Control, ByVal superTip As SuperToolTip)
            mTip.SetToolTip(control, String.Join(vbCrLf, superTip.Items.Select(Function(i) i.Text)))
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then mTip.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

End Namespace
