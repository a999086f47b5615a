' Stand-in for System.Data.OleDb with the Jet 4.0 provider (Windows only). Compiled into the program in the
' namespace System.Data.OleDb, so it is used instead of the framework's classes. Only the members the program
' calls. The connection string's Data Source names the database, an SQLite file (DAO stand-in, JetEngine.vb);
' ? and @name placeholders take the parameters in the order they were added, as OLE DB does.
Option Strict On
Option Explicit On

Imports System.Collections
Imports System.Collections.Generic
Imports System.Data
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Implements IDisposable

        Private mConn As SqliteConnection

        Public Sub New()
        End Sub

        Public Sub New(ByVal connectionString As String)
            Me.ConnectionString = connectionString
        End Sub

        Public Property ConnectionString As String = ""

        Public ReadOnly Property State As ConnectionState
            Get
                Return If(mConn Is Nothing, ConnectionState.Closed, ConnectionState.Open)
            End Get
        End Property

        Public Sub Open()
            If mConn IsNot Nothing Then Throw New InvalidOperationException("The connection was not closed. The connection's current state is open.")
            mConn = Global.DAO.JetEngine.OpenFile(Global.DAO.JetEngine.DataSourceOf(ConnectionString))
        End Sub

        Public Sub Close()
            If mConn IsNot Nothing Then
                mConn.Close()
                mConn.Dispose()
                mConn = Nothing
            End If
        End Sub

        Friend ReadOnly Property Sqlite As SqliteConnection
            Get
                If mConn Is Nothing Then Throw New InvalidOperationException("The command requires an open and available Connection. The connection's current state is closed.")
                Return mConn
            End Get
        End Property

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub
    End Class

    Public Class OleDbParameter
        Public Sub New(ByVal name As String, ByVal value As Object)
            ParameterName = name
            Me.Value = value
        End Sub

        Public Property ParameterName As String
        Public Property Value As Object
    End Class

    Public Class OleDbParameterCollection
        Implements IEnumerable
        Private ReadOnly mList As New List(Of OleDbParameter)

        Public Function AddWithValue(ByVal parameterName As String, ByVal value As Object) As OleDbParameter
            Dim p As New OleDbParameter(parameterName, value)
            mList.Add(p)
            Return p
        End Function

        Public ReadOnly Property Count As Integer
            Get
                Return mList.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As OleDbParameter
            Get
                Return mList(index)
            End Get
        End Property

        Public Sub Clear()
            mList.Clear()
        End Sub

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return mList.GetEnumerator()
        End Function
    End Class

    Public Class OleDbCommand
        Implements IDisposable

        Private ReadOnly mParameters As New OleDbParameterCollection()

        Public Sub New()
        End Sub

        Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection)
            CommandText = cmdText
            Me.Connection = connection
        End Sub

        Public Property CommandText As String = ""
        Public Property Connection As OleDbConnection

        Public ReadOnly Property Parameters As OleDbParameterCollection
            Get
                Return mParameters
            End Get
        End Property

        ''' <summary>The SQL as SQLite runs it, and its placeholders bound to the parameters by position.</summary>
        Friend Function Prepare(ByRef values As Dictionary(Of String, Object)) As String
            Dim marks As New List(Of String)
            Dim sql As String = Global.DAO.JetEngine.Translate(CommandText, Nothing, marks)
            values = New Dictionary(Of String, Object)
            For i As Integer = 0 To marks.Count - 1
                ' With fewer parameters than placeholders, this stub throws an
                ' InvalidOperationException, whereas the Jet provider reports the same message as
                ' an OleDbException.
                If i >= mParameters.Count Then Throw New InvalidOperationException("No value given for one or more required parameters.")
                values("p" & (i + 1).ToString(Globalization.CultureInfo.InvariantCulture)) = Global.DAO.JetEngine.ToParameter(mParameters(i).Value)
            Next
            Return sql
        End Function

        Friend Function Run() As Global.DAO.JetResult
            Dim values As Dictionary(Of String, Object) = Nothing
            Dim sql As String = Prepare(values)
            ' A command whose Connection is Nothing fails here with a NullReferenceException,
            ' whereas the framework's OleDbCommand throws an InvalidOperationException saying the
            ' Connection property has not been initialized.
            Return Global.DAO.JetEngine.RunQuery(Connection.Sqlite, sql, values)
        End Function

        Public Function ExecuteReader() As OleDbDataReader
            Return New OleDbDataReader(Run())
        End Function

        Public Function ExecuteNonQuery() As Integer
            Dim values As New Dictionary(Of String, Object)
            Dim marks As New List(Of String)
            Global.DAO.JetEngine.Translate(CommandText, Nothing, marks)
            If marks.Count = 0 Then Return Global.DAO.JetEngine.ExecuteJet(Connection.Sqlite, CommandText, Nothing, Nothing)
            Return Global.DAO.JetEngine.RunNonQuery(Connection.Sqlite, Prepare(values), values)
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    ''' <summary>The rows of a query, read forward with Read.</summary>
    Public Class OleDbDataReader
        Implements IDisposable

        Private ReadOnly mRes As Global.DAO.JetResult
        Private mPos As Integer = -1
        Private mClosed As Boolean

        Friend Sub New(ByVal res As Global.DAO.JetResult)
            mRes = res
        End Sub

        Public Function Read() As Boolean
            If mClosed Then Throw New InvalidOperationException("Invalid attempt to call Read when reader is closed.")
            If mPos < mRes.Rows.Count Then mPos += 1
            Return mPos < mRes.Rows.Count
        End Function

        Public ReadOnly Property HasRows As Boolean
            Get
                Return mRes.Rows.Count > 0
            End Get
        End Property

        Public ReadOnly Property FieldCount As Integer
            Get
                Return mRes.Names.Count
            End Get
        End Property

        Public Function GetName(ByVal ordinal As Integer) As String
            Return mRes.Names(ordinal)
        End Function

        Default Public ReadOnly Property Item(ByVal name As String) As Object
            Get
                Dim i As Integer = mRes.Ordinal(name)
                If i < 0 Then Throw New IndexOutOfRangeException(name)
                Return Item(i)
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal ordinal As Integer) As Object
            Get
                If mClosed OrElse mPos < 0 OrElse mPos >= mRes.Rows.Count Then Throw New InvalidOperationException("No data exists for the row/column.")
                Return mRes.Rows(mPos)(ordinal)
            End Get
        End Property

        Public Function GetValue(ByVal ordinal As Integer) As Object
            Return Item(ordinal)
        End Function

        Public Sub Close()
            mClosed = True
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub
    End Class

    Public Class OleDbDataAdapter
        Implements IDisposable

        Public Sub New()
        End Sub

        Public Property SelectCommand As OleDbCommand

        ''' <summary>Adds the rows of the select command to the table (columns made as needed); opens and
        ''' closes the connection when it is closed.</summary>
        Public Function Fill(ByVal dataTable As DataTable) As Integer
            ' With no SelectCommand set, this line throws a NullReferenceException, whereas the
            ' framework's DataAdapter.Fill throws an InvalidOperationException saying
            ' SelectCommand has not been initialized.
            Dim conn As OleDbConnection = SelectCommand.Connection
            Dim wasClosed As Boolean = conn.State = ConnectionState.Closed
            If wasClosed Then conn.Open()
            Try
                Dim res As Global.DAO.JetResult = SelectCommand.Run()
                Dim ordinals(res.Names.Count - 1) As Integer
                For c As Integer = 0 To res.Names.Count - 1
                    Dim col As DataColumn = dataTable.Columns(res.Names(c))
                    If col Is Nothing Then
                        Dim t As Type = Global.DAO.JetEngine.NetTypeOf(res.Types(c))
                        If res.Types(c) = 0 Then t = ExpressionType(res, c)
                        col = dataTable.Columns.Add(res.Names(c), t)
                    End If
                    ordinals(c) = col.Ordinal
                Next
                dataTable.BeginLoadData()
                For Each row As Object() In res.Rows
                    Dim dr As DataRow = dataTable.NewRow()
                    For c As Integer = 0 To row.Length - 1
                        dr(ordinals(c)) = row(c)
                    Next
                    dataTable.Rows.Add(dr)
                Next
                dataTable.EndLoadData()
                Return res.Rows.Count
            Finally
                If wasClosed Then conn.Close()
            End Try
        End Function

        Public Function Fill(ByVal dataSet As DataSet) As Integer
            ' This stub fills the DataSet's first table whatever its name, whereas the framework's
            ' Fill(DataSet) uses the table named "Table" through the table mappings and adds that
            ' table if it is absent.
            If dataSet.Tables.Count = 0 Then dataSet.Tables.Add("Table")
            Return Fill(dataSet.Tables(0))
        End Function

        Private Shared Function ExpressionType(ByVal res As Global.DAO.JetResult, ByVal c As Integer) As Type
            For Each row As Object() In res.Rows
                If Not TypeOf row(c) Is DBNull Then Return row(c).GetType()
            Next
            Return GetType(String)
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

End Namespace
