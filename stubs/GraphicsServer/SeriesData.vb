' Stand-in for the GraphicsServer.GSNet chart library's data side (GraphicsServer.GSNet.SeriesData): a series
' holds its values by component (X values, Y values, labels ...), set by the code one by one or bound to a
' column of a query that OleDBDataProvider runs through System.Data.OleDb. Only what the program calls.
Imports System.Data.OleDb

Namespace Global.GraphicsServer.GSNet.SeriesData

    ''' <summary>The parts of a data point. The program names each part in several ways; the names that mean
    ''' the same part share a value: X positions, Y values, labels.</summary>
    Public Enum SeriesComponent
        X = 0
        XValue = 0
        XData = 0
        XArray = 0
        SeriesX = 0
        XAxisValues = 0
        Scalar0 = 0
        Y = 1
        YValue = 1
        YData = 1
        YArray = 1
        ValueY = 1
        ComponentY = 1
        SeriesY = 1
        YAxisValues = 1
        SLYArray = 1
        Array = 1
        Scalar1 = 1
        Label = 2
        LabelText = 2
        LabelX = 2
        LabelNumeric = 2
        ComponentLabel = 2
        XLabelArray = 2
        Scalar9 = 2
        PointID = 3
        MarkerData = 4
        ExtendedMarkerData = 5
        GroupID = 6
        LineData = 7
        YData2 = 8
        YLabelArray = 9
        ZArray = 10
        ZLabelArray = 11
        SelectionSLYArray = 12
        Scalar2 = 13
        Scalar3 = 14
        Scalar4 = 15
        Scalar5 = 16
        Scalar6 = 17
        Scalar7 = 18
        Scalar8 = 19
    End Enum

    ''' <summary>A named series of data points, kept by component.</summary>
    Public Class Series
        Public Property SeriesName As String = ""
        Private ReadOnly mData As New Dictionary(Of SeriesComponent, List(Of Object))

        Private Function Values(ByVal component As SeriesComponent) As List(Of Object)
            Dim l As List(Of Object) = Nothing
            If Not mData.TryGetValue(component, l) Then
                l = New List(Of Object)
                mData(component) = l
            End If
            Return l
        End Function

        ''' <summary>Sets one value of a component, growing the series as needed.</summary>
        Public Sub SetValue(ByVal component As SeriesComponent, ByVal index As Integer, ByVal value As Object)
            Dim l As List(Of Object) = Values(component)
            While l.Count <= index
                l.Add(Nothing)
            End While
            l(index) = value
        End Sub

        Public Function GetValue(ByVal component As SeriesComponent, ByVal index As Integer) As Object
            Dim l As List(Of Object) = Values(component)
            If index < 0 OrElse index >= l.Count Then Return Nothing
            Return l(index)
        End Function

        ''' <summary>Fills a component with a column of the provider's open query; a column named "@userData"
        ''' leaves the component to the values the code sets.</summary>
        Public Sub BindComponent(ByVal component As SeriesComponent, ByVal provider As OleDBDataProvider, ByVal columnName As String)
            If provider Is Nothing OrElse String.IsNullOrEmpty(columnName) OrElse columnName.StartsWith("@") Then Exit Sub
            Dim column As List(Of Object) = provider.GetColumn(columnName)
            If column Is Nothing Then Exit Sub
            mData(component) = New List(Of Object)(column)
        End Sub

        Public Function DataPointCount(ByVal component As SeriesComponent) As Integer
            Return Values(component).Count
        End Function

        ''' <summary>The least and greatest numeric value of a component between two indexes, both included.</summary>
        Public Sub FindMinMaxValues(ByVal component As SeriesComponent, ByVal startIndex As Integer, ByVal endIndex As Integer,
                                    ByRef minValue As Double, ByRef maxValue As Double)
            Dim l As List(Of Object) = Values(component)
            Dim found As Boolean = False
            For i As Integer = Math.Max(0, startIndex) To Math.Min(endIndex, l.Count - 1)
                Dim v As Double = ToDouble(l(i))
                If Double.IsNaN(v) Then Continue For
                If Not found OrElse v < minValue Then minValue = v
                If Not found OrElse v > maxValue Then maxValue = v
                found = True
            Next
        End Sub

        ''' <summary>The number of points: the length of the Y values.</summary>
        Friend Function PointCount() As Integer
            Return Values(SeriesComponent.Y).Count
        End Function

        Friend Function YAt(ByVal index As Integer) As Double
            Return ToDouble(GetValue(SeriesComponent.Y, index))
        End Function

        ''' <summary>The X value of a point: its numeric X value, else its position.</summary>
        Friend Function XAt(ByVal index As Integer) As Double
            Dim x As Double = ToDouble(GetValue(SeriesComponent.X, index))
            Return If(Double.IsNaN(x), index, x)
        End Function

        Friend Function LabelAt(ByVal index As Integer) As String
            Dim v As Object = GetValue(SeriesComponent.Label, index)
            If v Is Nothing Then v = GetValue(SeriesComponent.X, index)
            If v Is Nothing OrElse TypeOf v Is DBNull Then Return Nothing
            Return v.ToString()
        End Function

        Friend Shared Function ToDouble(ByVal v As Object) As Double
            If v Is Nothing OrElse TypeOf v Is DBNull Then Return Double.NaN
            If TypeOf v Is Date Then Return CDate(v).ToOADate()
            Dim d As Double
            If TypeOf v Is String Then
                If Double.TryParse(CStr(v), d) Then Return d
                Return Double.NaN
            End If
            Try
                Return Convert.ToDouble(v)
            Catch ex As Exception
                Return Double.NaN
            End Try
        End Function
    End Class

    ''' <summary>Runs SelectString on ConnectionString when opened and keeps the rows for the series bound to it.</summary>
    Public Class OleDBDataProvider
        Public Property ConnectionString As String = ""
        Public Property SelectString As String = ""
        Private mConnection As OleDbConnection
        Private ReadOnly mColumns As New Dictionary(Of String, List(Of Object))(StringComparer.OrdinalIgnoreCase)
        Private mRowCount As Integer

        Public Sub OpenConnection()
            CloseConnection()
            mConnection = New OleDbConnection(ConnectionString)
            mConnection.Open()
            Dim names As New List(Of String)
            Using cmd As New OleDbCommand(SelectString, mConnection)
                Using reader As OleDbDataReader = cmd.ExecuteReader()
                    For i As Integer = 0 To reader.FieldCount - 1
                        names.Add(reader.GetName(i))
                        mColumns(reader.GetName(i)) = New List(Of Object)
                    Next
                    While reader.Read()
                        For i As Integer = 0 To names.Count - 1
                            mColumns(names(i)).Add(reader(i))
                        Next
                        mRowCount += 1
                    End While
                End Using
            End Using
        End Sub

        Public Sub CloseConnection()
            If mConnection IsNot Nothing Then
                mConnection.Close()
                mConnection = Nothing
            End If
            mColumns.Clear()
            mRowCount = 0
        End Sub

        ''' <summary>The number of rows the query returned.</summary>
        Public Function DataPointCount(ByVal columnName As String) As Integer
            Return mRowCount
        End Function

        Friend Function GetColumn(ByVal columnName As String) As List(Of Object)
            Dim l As List(Of Object) = Nothing
            mColumns.TryGetValue(columnName, l)
            Return l
        End Function
    End Class

End Namespace
