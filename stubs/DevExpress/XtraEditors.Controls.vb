' Stand-in for DevExpress.XtraEditors.Controls and .Repository (DevExpress WinForms suite), which
' can't be had here: the lookup editor's settings (RepositoryItemLookUpEdit), its columns and buttons.
' Setting the data source or its members binds the owning LookUpEdit. Only the members the program
' calls are here.
Imports System.ComponentModel
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls

Namespace Global.DevExpress.XtraEditors.Controls

    Public Enum ButtonPredefines
        Combo
    End Enum

    Public Enum BestFitMode
        BestFitResizePopup
    End Enum

    Public Enum SearchMode
        AutoComplete
    End Enum

    Public Class EditorButton
        Public ReadOnly Kind As ButtonPredefines

        Public Sub New(ByVal kind As ButtonPredefines)
            Me.Kind = kind
        End Sub
    End Class

    Public Class LookUpColumnInfo
        Public ReadOnly FieldName As String
        Public ReadOnly Caption As String
        Public ReadOnly Width As Integer

        ''' <summary>
        ''' The format type, format string, visible and alignment arguments are ignored in this
        ''' stub, whereas the DevExpress column keeps them and applies them in the dropdown.
        ''' </summary>
        Public Sub New(ByVal fieldName As String, ByVal caption As String, ByVal width As Integer, ByVal formatType As FormatType,
                       ByVal formatString As String, ByVal visible As Boolean, ByVal alignment As HorzAlignment)
            Me.New(fieldName, width, caption)
        End Sub

        Public Sub New(ByVal fieldName As String, ByVal width As Integer, ByVal caption As String)
            Me.FieldName = fieldName
            Me.Caption = caption
            Me.Width = width
        End Sub
    End Class

End Namespace

Namespace Global.DevExpress.XtraEditors.Repository

    Public Class RepositoryItemLookUpEdit
        Implements ISupportInitialize

        Private ReadOnly mOwner As LookUpEdit
        Private mDataSource As Object
        Private mDisplayMember As String = ""
        Private mValueMember As String = ""

        Friend Sub New(ByVal owner As LookUpEdit)
            mOwner = owner
            Appearance = New AppearanceObject(owner)
        End Sub

        Public ReadOnly Property Appearance As AppearanceObject
        Public ReadOnly Property Buttons As New List(Of EditorButton)
        Public ReadOnly Property Columns As New List(Of LookUpColumnInfo)
        Public Property BestFitMode As BestFitMode
        Public Property SearchMode As SearchMode
        Public Property AutoSearchColumnIndex As Integer

        Public Property DropDownRows As Integer
            Get
                Return mOwner.MaxDropDownItems
            End Get
            Set(ByVal value As Integer)
                mOwner.MaxDropDownItems = value
            End Set
        End Property

        Public Property DataSource As Object
            Get
                Return mDataSource
            End Get
            Set(ByVal value As Object)
                mDataSource = value
                mOwner.Bind()
            End Set
        End Property

        Public Property DisplayMember As String
            Get
                Return mDisplayMember
            End Get
            Set(ByVal value As String)
                mDisplayMember = value
                mOwner.Bind()
            End Set
        End Property

        Public Property ValueMember As String
            Get
                Return mValueMember
            End Get
            Set(ByVal value As String)
                mValueMember = value
                mOwner.Bind()
            End Set
        End Property

        ''' <summary>
        ''' BeginInit and EndInit do nothing in this stub, so each DataSource, DisplayMember or
        ''' ValueMember assignment rebinds the owner at once, unlike DevExpress, which holds such
        ''' updates until EndInit.
        ''' </summary>
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
