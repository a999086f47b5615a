' Stand-in for DevExpress.XtraTab (DevExpress WinForms suite), which can't be had here: the tab
' control as a Windows Forms TabControl and its pages as TabPages. TabPages keeps every page, hidden
' ones included, so that indexes stay as the designer set them; PageVisible takes a page out of the
' shown tabs or puts it back. SelectedPageChanging is raised while SelectedTabPage is still the page
' being left, SelectedPageChanged once the new page is shown. Only the members the program calls are
' here.
Imports System.ComponentModel
Imports System.Windows.Forms
Imports DevExpress.Utils

Namespace Global.DevExpress.XtraTab

    Public Class TabPageChangingEventArgs
        Inherits EventArgs
    End Class

    Public Class TabPageChangedEventArgs
        Inherits EventArgs
    End Class

    Public Class XtraTabPageAppearance
        Public ReadOnly Property PageClient As New AppearanceObject
    End Class

    Public Class XtraTabPage
        Inherits TabPage

        Private mVisible As Boolean = True
        Friend Owner As XtraTabControl

        Public ReadOnly Property Appearance As New XtraTabPageAppearance

        Public Property PageVisible As Boolean
            Get
                Return mVisible
            End Get
            Set(ByVal value As Boolean)
                mVisible = value
                If Owner IsNot Nothing Then Owner.SyncPages()
            End Set
        End Property
    End Class

    Public Class XtraTabPageCollection
        Inherits Collections.ObjectModel.Collection(Of XtraTabPage)

        Private ReadOnly mOwner As XtraTabControl

        Friend Sub New(ByVal owner As XtraTabControl)
            mOwner = owner
        End Sub

        Public Sub AddRange(ByVal pages As XtraTabPage())
            For Each page In pages
                Add(page)
            Next
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As XtraTabPage)
            MyBase.InsertItem(index, item)
            item.Owner = mOwner
            mOwner.SyncPages()
        End Sub

        Protected Overrides Sub RemoveItem(ByVal index As Integer)
            Items(index).Owner = Nothing
            MyBase.RemoveItem(index)
            mOwner.SyncPages()
        End Sub
    End Class

    Public Class XtraTabControl
        Inherits TabControl
        Implements ISupportInitialize

        Private ReadOnly mPages As XtraTabPageCollection
        Private mPending As XtraTabPage
        Private mSyncing As Boolean

        Public Event SelectedPageChanging As EventHandler(Of TabPageChangingEventArgs)
        Public Event SelectedPageChanged As EventHandler(Of TabPageChangedEventArgs)

        Public Sub New()
            mPages = New XtraTabPageCollection(Me)
        End Sub

        Public Shadows ReadOnly Property Appearance As New AppearanceObject

        Public Shadows ReadOnly Property TabPages As XtraTabPageCollection
            Get
                Return mPages
            End Get
        End Property

        Public Shadows WriteOnly Property MultiLine As DefaultBoolean
            Set(ByVal value As DefaultBoolean)
                MyBase.Multiline = (value = DefaultBoolean.True)
            End Set
        End Property

        Public Property SelectedTabPage As XtraTabPage
            Get
                Return TryCast(SelectedTab, XtraTabPage)
            End Get
            Set(ByVal value As XtraTabPage)
                If value IsNot Nothing AndAlso MyBase.TabPages.Contains(value) Then
                    SelectedTab = value
                Else
                    mPending = value
                End If
            End Set
        End Property

        Public Property SelectedTabPageIndex As Integer
            Get
                Return mPages.IndexOf(SelectedTabPage)
            End Get
            Set(ByVal value As Integer)
                SelectedTabPage = mPages(value)
            End Set
        End Property

        ''' <summary>Shows the visible pages, in the order of TabPages, and hides the others. When the
        ''' shown page changes because of it, SelectedPageChanged is raised once at the end.</summary>
        Friend Sub SyncPages()
            Dim before = SelectedTab
            mSyncing = True
            Try
                Dim shown = mPages.Where(Function(p) p.PageVisible).ToList()
                For Each page In MyBase.TabPages.Cast(Of TabPage)().ToList()
                    If Not shown.Contains(TryCast(page, XtraTabPage)) Then MyBase.TabPages.Remove(page)
                Next
                For i As Integer = 0 To shown.Count - 1
                    If i >= MyBase.TabPages.Count OrElse MyBase.TabPages(i) IsNot shown(i) Then
                        MyBase.TabPages.Insert(i, shown(i))
                    End If
                Next
                If mPending IsNot Nothing AndAlso shown.Contains(mPending) Then
                    SelectedTab = mPending
                    mPending = Nothing
                End If
            Finally
                mSyncing = False
            End Try
            If before IsNot Nothing AndAlso SelectedTab IsNot before Then
                RaiseEvent SelectedPageChanged(Me, New TabPageChangedEventArgs)
            End If
        End Sub

        Protected Overrides Sub OnDeselecting(ByVal e As TabControlCancelEventArgs)
            MyBase.OnDeselecting(e)
            If Not mSyncing Then RaiseEvent SelectedPageChanging(Me, New TabPageChangingEventArgs)
        End Sub

        Protected Overrides Sub OnSelectedIndexChanged(ByVal e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            If Not mSyncing Then RaiseEvent SelectedPageChanged(Me, New TabPageChangedEventArgs)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
