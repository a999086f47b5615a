' Stand-in for DevExpress.XtraEditors (DevExpress WinForms suite), which can't be had here. Each editor
' is the Windows Forms control it resembles: SimpleButton a Button, LabelControl a Label, PanelControl
' a Panel, ImageListBoxControl a ListBox, and LookUpEdit a ComboBox bound through its Properties
' (DataSource, DisplayMember, ValueMember): it lists the source's rows, raises EditValueChanged when
' the chosen row changes and hands back a column of that row. Only the members the program calls are
' here.
Imports System.ComponentModel
Imports System.Windows.Forms
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Repository

Namespace Global.DevExpress.XtraEditors

    Public Enum LabelAutoSizeMode
        [Default]
        Vertical
    End Enum

    Public Class SimpleButton
        Inherits Button

        Private Shared ReadOnly mTip As New System.Windows.Forms.ToolTip
        Private mToolTip As String = ""

        Public Property ToolTip As String
            Get
                Return mToolTip
            End Get
            Set(ByVal value As String)
                mToolTip = value
                mTip.SetToolTip(Me, value)
            End Set
        End Property
    End Class

    Public Class LabelControl
        Inherits Label

        Private mAutoSizeMode As LabelAutoSizeMode

        Public Sub New()
            AutoSize = True
            Appearance = New AppearanceObject(Me)
        End Sub

        Public ReadOnly Property Appearance As AppearanceObject
        Public Property ShowLineShadow As Boolean

        ''' <summary>Vertical keeps the width and lets the text wrap.</summary>
        Public Property AutoSizeMode As LabelAutoSizeMode
            Get
                Return mAutoSizeMode
            End Get
            Set(ByVal value As LabelAutoSizeMode)
                mAutoSizeMode = value
                AutoSize = (value = LabelAutoSizeMode.Default)
            End Set
        End Property
    End Class

    Public Class PanelControl
        Inherits Panel
        Implements ISupportInitialize

        Public Sub New()
            BorderStyle = BorderStyle.FixedSingle
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class ImageListBoxControl
        Inherits ListBox
    End Class

    Public Class LookUpEdit
        Inherits ComboBox

        Private mEditValue As Object
        Private mBinding As Boolean

        Public Event EditValueChanged As EventHandler

        Public Sub New()
            DropDownStyle = ComboBoxStyle.DropDownList
            Properties = New RepositoryItemLookUpEdit(Me)
        End Sub

        Public ReadOnly Property Properties As RepositoryItemLookUpEdit

        ''' <summary>Lists the rows of the Properties' data source, shown by DisplayMember, and leaves
        ''' no row chosen, without raising EditValueChanged.</summary>
        Friend Sub Bind()
            mBinding = True
            Try
                Items.Clear()
                DisplayMember = Properties.DisplayMember
                Dim table = TryCast(Properties.DataSource, DataTable)
                If table IsNot Nothing Then
                    For Each row As DataRowView In table.DefaultView
                        Items.Add(row)
                    Next
                End If
                SelectedIndex = -1
            Finally
                mBinding = False
            End Try
        End Sub

        ''' <summary>The chosen row's ValueMember column, or the value last set when no row is chosen.</summary>
        Public Property EditValue As Object
            Get
                Return If(SelectedIndex >= 0, GetColumnValue(Properties.ValueMember), mEditValue)
            End Get
            Set(ByVal value As Object)
                mEditValue = value
            End Set
        End Property

        ''' <summary>The chosen row's position; -1, or a position past the list, chooses none.</summary>
        Public Property ItemIndex As Integer
            Get
                Return SelectedIndex
            End Get
            Set(ByVal value As Integer)
                If value < -1 OrElse value >= Items.Count Then value = -1
                SelectedIndex = value
            End Set
        End Property

        ''' <summary>The named column of the chosen row, or Nothing when no row is chosen.</summary>
        Public Function GetColumnValue(ByVal fieldName As String) As Object
            Dim row = TryCast(SelectedItem, DataRowView)
            If SelectedIndex < 0 OrElse row Is Nothing Then Return Nothing
            Return row(fieldName)
        End Function

        Protected Overrides Sub OnSelectedIndexChanged(ByVal e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            If Not mBinding Then RaiseEvent EditValueChanged(Me, EventArgs.Empty)
        End Sub
    End Class

End Namespace
