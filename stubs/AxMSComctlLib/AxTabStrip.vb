' Stand-in for AxMSComctlLib.AxTabStrip, the ActiveX TabStrip of the Windows Common Controls, which
' can't be had here. A Windows Forms TabControl whose pages are the strip's tabs: Tabs and
' SelectedItem count from 1 as the ActiveX strip does. BeforeClick is raised while SelectedItem is
' still the tab being left, ClickEvent once the new tab is chosen, MouseDownEvent with the button
' pressed (1 left, 2 right, 4 middle). The tabs that the designer kept in OcxState are not read from
' it: the program adds them with Tabs.Add. Only the members the program calls are here.
Imports System.ComponentModel
Imports System.Windows.Forms

Namespace Global.AxMSComctlLib

    Public Class ITabStripEvents_BeforeClickEvent
        Inherits EventArgs
    End Class

    Public Class ITabStripEvents_MouseDownEvent
        Inherits EventArgs

        Public button As Short

        Public Sub New(ByVal button As Short)
            Me.button = button
        End Sub
    End Class

    Public Class Tab
        Inherits TabPage

        Public Property HighLighted As Boolean

        Public Property Caption As String
            Get
                Return Text
            End Get
            Set(ByVal value As String)
                Text = value
            End Set
        End Property

        Public ReadOnly Property _ObjectDefault As String
            Get
                Return Caption
            End Get
        End Property

        Public ReadOnly Property Index As Integer
            Get
                Return CType(Parent, TabControl).TabPages.IndexOf(Me) + 1
            End Get
        End Property

        Public Property Selected As Boolean
            Get
                Return CType(Parent, TabControl).SelectedTab Is Me
            End Get
            Set(ByVal value As Boolean)
                ' As the ActiveX strip: a tab set Selected raises the click events, the tab already selected too.
                If value AndAlso Selected Then CType(Parent, AxTabStrip).Reclica()
                If value Then CType(Parent, TabControl).SelectedTab = Me
            End Set
        End Property
    End Class

    Public Class TabCollection
        Private ReadOnly mStrip As AxTabStrip

        Friend Sub New(ByVal strip As AxTabStrip)
            mStrip = strip
        End Sub

        Default Public ReadOnly Property Item(ByVal index As Integer) As Tab
            Get
                Return CType(mStrip.TabPages(index - 1), Tab)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return mStrip.TabPages.Count
            End Get
        End Property

        Public Function Add(ByVal caption As String) As Tab
            Dim t As New Tab With {.Caption = caption}
            mStrip.Quiet = True
            mStrip.TabPages.Add(t)
            mStrip.Quiet = False
            Return t
        End Function

        Public Sub Remove(ByVal index As Integer)
            mStrip.Quiet = True
            mStrip.TabPages.RemoveAt(index - 1)
            mStrip.Quiet = False
        End Sub
    End Class

    Public Class AxTabStrip
        Inherits TabControl
        Implements ISupportInitialize

        ''' <summary>Set while tabs are added or removed: the strip raises no click events then.</summary>
        Friend Quiet As Boolean

        Public Event BeforeClick As EventHandler(Of ITabStripEvents_BeforeClickEvent)
        Public Event ClickEvent As EventHandler
        Public Event MouseDownEvent As EventHandler(Of ITabStripEvents_MouseDownEvent)

        Public Sub New()
            Tabs = New TabCollection(Me)
        End Sub

        Public ReadOnly Property Tabs As TabCollection
        Public Property OcxState As AxHost.State

        Public ReadOnly Property SelectedItem As Tab
            Get
                Return CType(SelectedTab, Tab)
            End Get
        End Property

        Protected Overrides Sub OnDeselecting(ByVal e As TabControlCancelEventArgs)
            MyBase.OnDeselecting(e)
            If Not Quiet Then RaiseEvent BeforeClick(Me, New ITabStripEvents_BeforeClickEvent)
        End Sub

        Protected Overrides Sub OnSelectedIndexChanged(ByVal e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            If Not Quiet Then RaiseEvent ClickEvent(Me, EventArgs.Empty)
        End Sub

        ''' <summary>BeforeClick and ClickEvent for the tab already selected, set Selected again.</summary>
        Friend Sub Reclica()
            If Quiet Then Return
            RaiseEvent BeforeClick(Me, New ITabStripEvents_BeforeClickEvent)
            RaiseEvent ClickEvent(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            Dim button As Short = If(e.Button = MouseButtons.Left, 1S, If(e.Button = MouseButtons.Right, 2S, If(e.Button = MouseButtons.Middle, 4S, 0S)))
            RaiseEvent MouseDownEvent(Me, New ITabStripEvents_MouseDownEvent(button))
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
