' Stand-in for the DAO library (Microsoft's COM data access objects over Jet; neither COM nor Jet is to be
' had here). Only the members that the program calls. The work is done by SQLite through Mono.Data.Sqlite
' (JetEngine.vb): a database is an SQLite file under the name the code gives it; a dynaset over a one-table
' SELECT is updatable through the rowid of each row and rereads the row it stands on, so it sees what other
' recordsets and statements wrote; a snapshot holds the rows it read.
Option Strict On
Option Explicit On

Imports System.Collections
Imports System.Collections.Generic
Imports System.Globalization
Imports System.IO
Imports Microsoft.VisualBasic.CompilerServices
Imports Mono.Data.Sqlite

Namespace Global.DAO

    Public Enum RecordsetTypeEnum
        dbOpenTable = 1
        dbOpenDynaset = 2
        dbOpenSnapshot = 4
        dbOpenForwardOnly = 8
        dbOpenDynamic = 16
    End Enum

    Public Enum DataTypeEnum
        dbBoolean = 1
        dbByte = 2
        dbInteger = 3
        dbLong = 4
        dbCurrency = 5
        dbSingle = 6
        dbDouble = 7
        dbDate = 8
        dbText = 10
        dbLongBinary = 11
        dbMemo = 12
    End Enum

    Public Enum UpdateTypeEnum
        dbUpdateRegular = 1
        dbUpdateCurrentRecord = 2
        dbUpdateBatch = 4
    End Enum

    ' The code passes dbUpdateRegular under these names too.
    Public Enum UpdateCriteriaEnum
        dbUpdateRegular = 1
        dbCriteriaKey = 1
        dbCriteriaModValues = 2
        dbCriteriaAllCols = 4
    End Enum

    Public Enum UpdateCriteria
        dbUpdateRegular = 1
    End Enum

    Public Enum FieldAttributeEnum
        dbFixedField = 1
        dbVariableField = 2
        dbAutoIncrField = 16
        dbUpdatableField = 32
    End Enum

    ''' <summary>The engine: opens, creates and compacts database files.</summary>
    Public Class DBEngine

        Public Function OpenDatabase(ByVal Name As String, Optional ByVal Options As Object = Nothing, Optional ByVal [ReadOnly] As Object = Nothing, Optional ByVal Connect As Object = Nothing) As Database
            ' OpenDatabase ignores Options, ReadOnly and Connect and opens the file the same way
            ' whatever they hold. In DAO, ReadOnly True opens the database read-only, and Options
            ' can ask for exclusive use.
            Return New Database(Name, JetEngine.OpenFile(Name))
        End Function

        ''' <summary>A new, empty database; ".mdb" is added to a name without extension, as Jet does.</summary>
        Public Function CreateDatabase(ByVal Name As String, ByVal Locale As String, Optional ByVal [Option] As Object = Nothing) As Database
            ' Locale and Option are ignored here. In DAO, Locale sets the new database's collating
            ' order, and Option can choose its format version or encryption.
            If Path.GetExtension(Name.Replace("\"c, "/"c)) = "" Then Name &= ".mdb"
            Dim real As String = JetEngine.ResolvePath(Name)
            If File.Exists(real) Then Throw JetEngine.JetError(3204, "Database already exists.")
            Return New Database(Name, JetEngine.Connect(real))
        End Function

        ''' <summary>Writes a compacted copy of SrcName to DstName, which must not exist yet.</summary>
        Public Sub CompactDatabase(ByVal SrcName As String, ByVal DstName As String, Optional ByVal DstLocale As Object = Nothing, Optional ByVal Options As Object = Nothing, Optional ByVal SrcLocale As Object = Nothing)
            ' DstLocale, Options and SrcLocale are ignored, so the copy takes no locale, version
            ' or encryption from them as it would in DAO.
            Dim dst As String = JetEngine.ResolvePath(DstName)
            If File.Exists(dst) Then Throw JetEngine.JetError(3204, "Database already exists.")
            Using conn As SqliteConnection = JetEngine.OpenFile(SrcName)
                JetEngine.RunNonQuery(conn, "VACUUM INTO '" & Path.GetFullPath(dst).Replace("'", "''") & "'", Nothing)
            End Using
        End Sub

    End Class

    Public Class Database
        Friend mConn As SqliteConnection
        Private ReadOnly mName As String
        Private ReadOnly mTableDefs As TableDefs

        Friend Sub New(ByVal name As String, ByVal conn As SqliteConnection)
            mName = name
            mConn = conn
            mTableDefs = New TableDefs(Me)
        End Sub

        Public ReadOnly Property Name As String
            Get
                Return mName
            End Get
        End Property

        Friend ReadOnly Property Conn As SqliteConnection
            Get
                If mConn Is Nothing Then Throw JetEngine.JetError(3420, "Object invalid or no longer set.")
                Return mConn
            End Get
        End Property

        Public ReadOnly Property TableDefs As TableDefs
            Get
                Return mTableDefs
            End Get
        End Property

        ''' <summary>
        ''' Options and LockEdit are ignored, so no DAO option such as dbReadOnly or dbAppendOnly
        ''' and no locking choice has any effect here.
        ''' </summary>
        Public Function OpenRecordset(ByVal Name As String, Optional ByVal Type As Object = Nothing, Optional ByVal Options As Object = Nothing, Optional ByVal LockEdit As Object = Nothing) As Recordset
            Return New Recordset(Me, Name, TypeArg(Type), Nothing, Nothing)
        End Function

        Friend Shared Function TypeArg(ByVal type As Object) As Integer
            ' A missing Type gives a dynaset. In DAO, a missing Type opens a table-type recordset
            ' when Name is a local table, and a dynaset only otherwise.
            If type Is Nothing OrElse TypeOf type Is System.Reflection.Missing Then Return RecordsetTypeEnum.dbOpenDynaset
            Return Conversions.ToInteger(type)
        End Function

        Public Sub Execute(ByVal Query As String, Optional ByVal Options As Object = Nothing)
            ' Options is ignored, so dbFailOnError has no effect. In DAO that flag makes a failing
            ' action query raise an error and roll back what it had already changed.
            JetEngine.ExecuteJet(Conn, Query, Nothing, Nothing)
        End Sub

        Public Function CreateQueryDef(Optional ByVal Name As String = "", Optional ByVal SQLText As String = "") As QueryDef
            Return New QueryDef(Me, Name, SQLText)
        End Function

        ''' <summary>
        ''' Only the connection is closed. Recordsets opened on this database stay open with the
        ''' rows read so far and fail only when they go back to the file. DAO closes every open
        ''' Recordset of a Database when the Database is closed.
        ''' </summary>
        Public Sub Close()
            If mConn IsNot Nothing Then
                mConn.Close()
                mConn.Dispose()
                mConn = Nothing
            End If
        End Sub
    End Class

    ''' <summary>A query with a PARAMETERS declaration, its parameters set by name before it runs.</summary>
    Public Class QueryDef
        Private ReadOnly mDb As Database
        Private ReadOnly mParameters As New Parameters()
        Private ReadOnly mBody As String

        Friend Sub New(ByVal db As Database, ByVal name As String, ByVal sqlText As String)
            mDb = db
            ' A QueryDef given a name is not saved in the database here. DAO appends a QueryDef
            ' with a non-empty name to the QueryDefs collection at once.
            Me.Name = name
            ' SQL is only recorded. The text that runs is the body parsed below, so setting SQL
            ' later changes nothing that runs, unlike DAO, where the new SQL is what the query
            ' executes.
            SQL = sqlText
            Dim declared As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
            mBody = JetEngine.SplitParameters(If(sqlText, ""), declared)
            For Each kv As KeyValuePair(Of String, String) In declared
                mParameters.Add(New Parameter(kv.Key, kv.Value))
            Next
        End Sub

        Public Property Name As String
        Public Property SQL As String

        Public ReadOnly Property Parameters As Parameters
            Get
                Return mParameters
            End Get
        End Property

        Private Function Values() As Dictionary(Of String, Object)
            Dim v As New Dictionary(Of String, Object)
            For Each p As Parameter In mParameters
                v(JetEngine.ParamKey(p.Name)) = p.Stored()
            Next
            Return v
        End Function

        Public Function OpenRecordset(Optional ByVal Type As Object = Nothing, Optional ByVal Options As Object = Nothing, Optional ByVal LockEdit As Object = Nothing) As Recordset
            Return New Recordset(mDb, mBody, Database.TypeArg(Type), mParameters.Names(), Values())
        End Function

        Public Sub Execute(Optional ByVal Options As Object = Nothing)
            JetEngine.ExecuteJet(mDb.Conn, mBody, mParameters.Names(), Values())
        End Sub

        Public Sub Close()
        End Sub
    End Class

    Public Class Parameter
        Private ReadOnly mType As String

        Friend Sub New(ByVal name As String, ByVal jetType As String)
            Me.Name = name
            mType = jetType
        End Sub

        Public Property Name As String
        Public Property Value As Object

        ''' <summary>The value as the declared type takes it (Long, Text ...).</summary>
        Friend Function Stored() As Object
            Dim size As Integer
            Dim t As Integer = JetEngine.TypeOfDecl(mType, size)
            If t = 0 Then Return JetEngine.ToParameter(Value)
            Return JetEngine.ToStorage(Value, t)
        End Function
    End Class

    Public Class Parameters
        Implements IEnumerable
        Private ReadOnly mList As New List(Of Parameter)

        Friend Sub Add(ByVal p As Parameter)
            mList.Add(p)
        End Sub

        Friend Function Names() As HashSet(Of String)
            Dim h As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
            For Each p As Parameter In mList
                h.Add(p.Name)
            Next
            Return h
        End Function

        Default Public ReadOnly Property Item(ByVal Index As Object) As Parameter
            Get
                If TypeOf Index Is String Then
                    For Each p As Parameter In mList
                        If String.Compare(p.Name, CStr(Index), StringComparison.OrdinalIgnoreCase) = 0 Then Return p
                    Next
                    Throw JetEngine.JetError(3265, "Item not found in this collection.")
                End If
                ' An index out of range throws the List's own ArgumentOutOfRangeException rather
                ' than DAO's trappable error 3265.
                Return mList(Conversions.ToInteger(Index))
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return mList.Count
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return mList.GetEnumerator()
        End Function
    End Class

    ''' <summary>The rows of a query or table. Field values: Fields("x").Value, Fields!x, rs!x.</summary>
    Public Class Recordset
        Private ReadOnly mDb As Database
        Private ReadOnly mRes As JetResult
        Private ReadOnly mFields As Fields
        Private ReadOnly mTable As String = ""          ' the table written to; "" when not updatable
        Private ReadOnly mSelectList As String = "*"
        Private ReadOnly mValues As Dictionary(Of String, Object)
        Private ReadOnly mDeleted As New List(Of Boolean)
        Private mDefaults As Object()
        Private mPos As Integer
        Private mFreshPos As Integer = -1
        Private mEditMode As Integer                   ' 0 none, 1 Edit, 2 AddNew
        Private mBuffer As Object()
        Private mDirty As Boolean()
        Private mClosed As Boolean

        Friend Sub New(ByVal db As Database, ByVal source As String, ByVal type As Integer, ByVal paramNames As ICollection(Of String), ByVal values As Dictionary(Of String, Object))
            mDb = db
            mValues = values
            Dim sql As String = source.Trim()
            If Not System.Text.RegularExpressions.Regex.IsMatch(sql, "^(\(|SELECT\b|TRANSFORM\b)", System.Text.RegularExpressions.RegexOptions.IgnoreCase) Then
                sql = "SELECT * FROM " & JetEngine.Quote(sql.Trim("["c, "]"c))
            End If
            Dim translated As String = JetEngine.Translate(sql, paramNames, Nothing)
            Dim list As String = "", rest As String = ""
            Dim table As String = ""
            ' dbOpenTable takes the same updatable path as a dynaset here, without the Index
            ' property and Seek that a DAO table-type recordset has.
            If type <> RecordsetTypeEnum.dbOpenSnapshot AndAlso type <> RecordsetTypeEnum.dbOpenForwardOnly Then
                table = JetEngine.UpdatableTable(translated, list, rest)
            End If
            If table <> "" Then
                Try
                    mRes = JetEngine.RunQuery(db.Conn, "SELECT rowid, " & list & " FROM " & JetEngine.Quote(table) & " " & rest, values, True)
                    mTable = table
                    mSelectList = list
                Catch ex As System.Runtime.InteropServices.COMException
                    mRes = Nothing
                End Try
            End If
            If mRes Is Nothing Then mRes = JetEngine.RunQuery(db.Conn, translated, values)
            For i As Integer = 0 To mRes.Rows.Count - 1
                mDeleted.Add(False)
            Next
            mFields = New Fields(Me, mRes)
            mPos = 0
        End Sub

        Private Sub CheckOpen()
            If mClosed Then Throw JetEngine.JetError(3420, "Object invalid or no longer set.")
        End Sub

        Private Sub CheckUpdatable()
            CheckOpen()
            If mTable = "" Then Throw JetEngine.JetError(3027, "Cannot update. Database or object is read-only.")
        End Sub

        Public ReadOnly Property Fields As Fields
            Get
                CheckOpen()
                Return mFields
            End Get
        End Property

        ''' <summary>rs!Name: the field (its value in expressions); assigning sets the field's value.</summary>
        Default Public Property Item(ByVal Index As Object) As Object
            Get
                Return Fields(Index)
            End Get
            Set(ByVal value As Object)
                Fields(Index).Value = value
            End Set
        End Property

        Private ReadOnly Property LiveCount As Integer
            Get
                Dim n As Integer = 0
                For Each d As Boolean In mDeleted
                    If Not d Then n += 1
                Next
                Return n
            End Get
        End Property

        Public ReadOnly Property EOF As Boolean
            Get
                CheckOpen()
                Return mPos >= mRes.Rows.Count OrElse LiveCount = 0
            End Get
        End Property

        Public ReadOnly Property BOF As Boolean
            Get
                CheckOpen()
                Return mPos < 0 OrElse LiveCount = 0
            End Get
        End Property

        Public ReadOnly Property RecordCount As Integer
            Get
                CheckOpen()
                ' Every row not deleted is counted at once. A DAO dynaset or snapshot counts only
                ' the rows reached so far until MoveLast.
                Return LiveCount
            End Get
        End Property

        Private Sub Moved()
            mEditMode = 0
            mBuffer = Nothing
        End Sub

        Public Sub MoveFirst()
            CheckOpen()
            Moved()
            If LiveCount = 0 Then Throw JetEngine.JetError(3021, "No current record.")
            mPos = 0
            While mDeleted(mPos)
                mPos += 1
            End While
        End Sub

        Public Sub MoveLast(Optional ByVal Options As Integer = 0)
            CheckOpen()
            Moved()
            If LiveCount = 0 Then Throw JetEngine.JetError(3021, "No current record.")
            mPos = mRes.Rows.Count - 1
            While mDeleted(mPos)
                mPos -= 1
            End While
        End Sub

        Public Sub MoveNext()
            If EOF Then Throw JetEngine.JetError(3021, "No current record.")
            Moved()
            Do
                mPos += 1
            Loop While mPos < mRes.Rows.Count AndAlso mDeleted(mPos)
        End Sub

        Public Sub MovePrevious()
            If BOF Then Throw JetEngine.JetError(3021, "No current record.")
            Moved()
            Do
                mPos -= 1
            Loop While mPos >= 0 AndAlso mDeleted(mPos)
        End Sub

        ''' <summary>The current row, read again from the table when the recordset is a dynaset.</summary>
        Private Function CurrentRow() As Object()
            If EOF OrElse BOF Then Throw JetEngine.JetError(3021, "No current record.")
            If mDeleted(mPos) Then Throw JetEngine.JetError(3167, "Record is deleted.")
            If mTable <> "" AndAlso mFreshPos <> mPos Then
                Dim vals As New Dictionary(Of String, Object)
                If mValues IsNot Nothing AndAlso mSelectList.Contains("@") Then
                    For Each kv As KeyValuePair(Of String, Object) In mValues
                        vals(kv.Key) = kv.Value
                    Next
                End If
                vals("jet_rowid") = mRes.RowIds(mPos)
                Dim fresh As JetResult = JetEngine.RunQuery(mDb.Conn, "SELECT " & mSelectList & " FROM " & JetEngine.Quote(mTable) & " WHERE rowid = @jet_rowid", vals)
                If fresh.Rows.Count = 0 Then
                    mDeleted(mPos) = True
                    Throw JetEngine.JetError(3167, "Record is deleted.")
                End If
                mRes.Rows(mPos) = fresh.Rows(0)
                mFreshPos = mPos
            End If
            Return mRes.Rows(mPos)
        End Function

        Friend Function GetValue(ByVal ordinal As Integer) As Object
            CheckOpen()
            If mEditMode <> 0 Then Return mBuffer(ordinal)
            Return CurrentRow()(ordinal)
        End Function

        Friend Sub SetValue(ByVal ordinal As Integer, ByVal value As Object)
            CheckOpen()
            If mEditMode = 0 Then Throw JetEngine.JetError(3020, "Update or CancelUpdate without AddNew or Edit.")
            Dim t As Integer = mRes.Types(ordinal)
            Dim stored As Object = If(t = 0, JetEngine.ToParameter(value), JetEngine.ToStorage(value, t))
            mBuffer(ordinal) = JetEngine.FromStorage(stored, t)
            mDirty(ordinal) = True
        End Sub

        Public Sub Edit()
            CheckUpdatable()
            mBuffer = DirectCast(CurrentRow().Clone(), Object())
            ReDim mDirty(mRes.Names.Count - 1)
            mEditMode = 1
        End Sub

        Public Sub AddNew()
            CheckUpdatable()
            If mDefaults Is Nothing Then mDefaults = TableDefaults()
            mBuffer = DirectCast(mDefaults.Clone(), Object())
            ReDim mDirty(mRes.Names.Count - 1)
            mEditMode = 2
        End Sub

        ''' <summary>What AddNew shows before anything is set: each column's DEFAULT.</summary>
        Private Function TableDefaults() As Object()
            Dim vals(mRes.Names.Count - 1) As Object
            Dim cols As List(Of String()) = JetEngine.TableColumns(mDb.Conn, mTable)
            For i As Integer = 0 To vals.Length - 1
                vals(i) = DBNull.Value
                For Each col As String() In cols
                    If String.Compare(col(0), mRes.Names(i), StringComparison.OrdinalIgnoreCase) = 0 AndAlso col(2) IsNot Nothing Then
                        Dim d As String = col(2).Trim()
                        Dim num As Double
                        If d.StartsWith("'") AndAlso d.EndsWith("'") AndAlso d.Length >= 2 Then
                            vals(i) = JetEngine.FromStorage(d.Substring(1, d.Length - 2).Replace("''", "'"), mRes.Types(i))
                        ElseIf Double.TryParse(d.Trim("("c, ")"c), NumberStyles.Float, CultureInfo.InvariantCulture, num) Then
                            vals(i) = JetEngine.FromStorage(num, mRes.Types(i))
                        End If
                    End If
                Next
            Next
            Return vals
        End Function

        Public Sub CancelUpdate()
            Moved()
        End Sub

        ''' <summary>Writes the record being edited or added. After AddNew the record that was current
        ''' stays current; the new one is at the end of the recordset.</summary>
        Public Sub Update(Optional ByVal UpdateType As Integer = UpdateTypeEnum.dbUpdateRegular, Optional ByVal Force As Boolean = False)
            ' UpdateType and Force are ignored. Each Update writes at once, with no batch mode,
            ' and the change overwrites the row without the conflict check that DAO's Force
            ' setting governs.
            CheckOpen()
            If mEditMode = 0 Then Throw JetEngine.JetError(3020, "Update or CancelUpdate without AddNew or Edit.")
            Dim names As New List(Of String)
            Dim vals As New Dictionary(Of String, Object)
            For i As Integer = 0 To mRes.Names.Count - 1
                If mDirty(i) Then
                    names.Add(JetEngine.Quote(mRes.Names(i)))
                    vals("c" & i.ToString(CultureInfo.InvariantCulture)) = If(mRes.Types(i) = 0, JetEngine.ToParameter(mBuffer(i)), JetEngine.ToStorage(mBuffer(i), mRes.Types(i)))
                End If
            Next
            Dim keys As New List(Of String)(vals.Keys)
            If mEditMode = 1 Then
                If names.Count > 0 Then
                    Dim sets As New List(Of String)
                    For i As Integer = 0 To names.Count - 1
                        sets.Add(names(i) & " = @" & keys(i))
                    Next
                    vals("jet_rowid") = mRes.RowIds(mPos)
                    JetEngine.RunNonQuery(mDb.Conn, "UPDATE " & JetEngine.Quote(mTable) & " SET " & String.Join(", ", sets.ToArray()) & " WHERE rowid = @jet_rowid", vals)
                End If
                mFreshPos = -1
            Else
                Dim sql As String
                If names.Count = 0 Then
                    sql = "INSERT INTO " & JetEngine.Quote(mTable) & " DEFAULT VALUES"
                Else
                    Dim marks As New List(Of String)
                    For Each k As String In keys
                        marks.Add("@" & k)
                    Next
                    sql = "INSERT INTO " & JetEngine.Quote(mTable) & " (" & String.Join(", ", names.ToArray()) & ") VALUES (" & String.Join(", ", marks.ToArray()) & ")"
                End If
                JetEngine.RunNonQuery(mDb.Conn, sql, vals)
                Dim wasEof As Boolean = mPos >= mRes.Rows.Count
                mRes.RowIds.Add(Convert.ToInt64(JetEngine.RunQuery(mDb.Conn, "SELECT last_insert_rowid()", Nothing).Rows(0)(0), CultureInfo.InvariantCulture))
                mRes.Rows.Add(DirectCast(mBuffer.Clone(), Object()))
                mDeleted.Add(False)
                If wasEof Then mPos = mRes.Rows.Count
            End If
            Moved()
        End Sub

        Public Sub Delete()
            CheckUpdatable()
            CurrentRow()
            Dim vals As New Dictionary(Of String, Object)
            vals("jet_rowid") = mRes.RowIds(mPos)
            JetEngine.RunNonQuery(mDb.Conn, "DELETE FROM " & JetEngine.Quote(mTable) & " WHERE rowid = @jet_rowid", vals)
            mDeleted(mPos) = True
            Moved()
        End Sub

        Public Sub Close()
            mClosed = True
            mBuffer = Nothing
        End Sub
    End Class

    ''' <summary>The fields of a recordset (live on its current record) or of a table definition.</summary>
    Public Class Fields
        Implements IEnumerable
        Private ReadOnly mList As New List(Of Field)
        Private ReadOnly mTableDef As TableDef

        Friend Sub New(ByVal tableDef As TableDef)
            mTableDef = tableDef
        End Sub

        Friend Sub New(ByVal rs As Recordset, ByVal res As JetResult)
            For i As Integer = 0 To res.Names.Count - 1
                mList.Add(New Field(rs, i, res.Names(i), res.Types(i), res.Sizes(i)))
            Next
        End Sub

        Friend ReadOnly Property List As List(Of Field)
            Get
                Return mList
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal Index As Object) As Field
            Get
                If mTableDef IsNot Nothing Then mTableDef.Load()
                If TypeOf Index Is String Then
                    For Each f As Field In mList
                        If String.Compare(f.Name, CStr(Index), StringComparison.OrdinalIgnoreCase) = 0 Then Return f
                    Next
                    Throw JetEngine.JetError(3265, "Item not found in this collection.")
                End If
                Dim i As Integer = Conversions.ToInteger(Index)
                If i < 0 OrElse i >= mList.Count Then Throw JetEngine.JetError(3265, "Item not found in this collection.")
                Return mList(i)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                If mTableDef IsNot Nothing Then mTableDef.Load()
                Return mList.Count
            End Get
        End Property

        ''' <summary>Adds a field; on a table of the database the column is added to the table.</summary>
        Public Sub Append(ByVal [Object] As Field)
            If mTableDef IsNot Nothing AndAlso mTableDef.Database IsNot Nothing Then
                mTableDef.Load()
                JetEngine.RunNonQuery(mTableDef.Database.Conn, "ALTER TABLE " & JetEngine.Quote(mTableDef.Name) & " ADD COLUMN " & [Object].ColumnSql(), Nothing)
            End If
            mList.Add([Object])
        End Sub

        ''' <summary>
        ''' Does nothing. A table definition's fields, once loaded, are not read again, so columns
        ''' added to the table by other statements do not appear. DAO's Refresh would pick them up.
        ''' </summary>
        Public Sub Refresh()
        End Sub

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            If mTableDef IsNot Nothing Then mTableDef.Load()
            Return mList.GetEnumerator()
        End Function
    End Class

    ''' <summary>A field: of a recordset (Value reads and writes the current record), of a table, or a new
    ''' one to append. In expressions a recordset's field (rs!x) stands for its value.</summary>
    Public Class Field
        Implements IConvertible, IFormattable

        Private ReadOnly mRs As Recordset
        Private ReadOnly mOrdinal As Integer
        Private mValue As Object = DBNull.Value

        Public Sub New()
        End Sub

        Friend Sub New(ByVal rs As Recordset, ByVal ordinal As Integer, ByVal name As String, ByVal type As Integer, ByVal size As Integer)
            mRs = rs
            mOrdinal = ordinal
            Me.Name = name
            Me.Type = CShort(type)
            Me.Size = size
            Attributes = FieldAttributeEnum.dbUpdatableField Or If(type = DataTypeEnum.dbText OrElse type = DataTypeEnum.dbMemo, FieldAttributeEnum.dbVariableField, FieldAttributeEnum.dbFixedField)
        End Sub

        Public Property Name As String = ""
        Public Property Type As Short
        Public Property Size As Integer
        Public Property Attributes As Integer
        ''' <summary>
        ''' AllowZeroLength is kept but neither enforced nor written into the column, so a
        ''' zero-length string is always stored. In DAO, a Text or Memo field with AllowZeroLength
        ''' False rejects "".
        ''' </summary>
        Public Property AllowZeroLength As Boolean

        Public Property Value As Object
            Get
                If mRs IsNot Nothing Then Return mRs.GetValue(mOrdinal)
                Return mValue
            End Get
            Set(ByVal v As Object)
                If mRs IsNot Nothing Then
                    mRs.SetValue(mOrdinal, v)
                Else
                    mValue = If(TypeOf v Is Field, DirectCast(v, Field).Value, v)
                End If
            End Set
        End Property

        ''' <summary>The column as a CREATE TABLE / ADD COLUMN writes it.</summary>
        Friend Function ColumnSql() As String
            Return JetEngine.Quote(Name) & " " & JetEngine.DeclOfType(Type, Size, (Attributes And FieldAttributeEnum.dbAutoIncrField) <> 0)
        End Function

        Public Overrides Function ToString() As String
            Return Conversions.ToString(Value)
        End Function

        ' ---- the field as its value, for rs!x in expressions (late bound)

        Private Function V() As Object
            Return Value
        End Function

        Private Function C() As IConvertible
            Return DirectCast(Value, IConvertible)
        End Function

        ''' <summary>
        ''' These comparisons always compare strings as text, ignoring case, whatever Option Compare
        ''' the caller uses. With DAO's own Field, rs!x in an expression compares under the calling
        ''' file's setting.
        ''' </summary>
        Public Shared Operator =(ByVal a As Field, ByVal b As Object) As Object
            Return Operators.CompareObjectEqual(a.V, b, True)
        End Operator
        Public Shared Operator =(ByVal a As Object, ByVal b As Field) As Object
            Return Operators.CompareObjectEqual(a, b.V, True)
        End Operator
        Public Shared Operator =(ByVal a As Field, ByVal b As Field) As Object
            Return Operators.CompareObjectEqual(a.V, b.V, True)
        End Operator
        Public Shared Operator <>(ByVal a As Field, ByVal b As Object) As Object
            Return Operators.CompareObjectNotEqual(a.V, b, True)
        End Operator
        Public Shared Operator <>(ByVal a As Object, ByVal b As Field) As Object
            Return Operators.CompareObjectNotEqual(a, b.V, True)
        End Operator
        Public Shared Operator <>(ByVal a As Field, ByVal b As Field) As Object
            Return Operators.CompareObjectNotEqual(a.V, b.V, True)
        End Operator
        Public Shared Operator <(ByVal a As Field, ByVal b As Object) As Object
            Return Operators.CompareObjectLess(a.V, b, True)
        End Operator
        Public Shared Operator <(ByVal a As Object, ByVal b As Field) As Object
            Return Operators.CompareObjectLess(a, b.V, True)
        End Operator
        Public Shared Operator <(ByVal a As Field, ByVal b As Field) As Object
            Return Operators.CompareObjectLess(a.V, b.V, True)
        End Operator
        Public Shared Operator >(ByVal a As Field, ByVal b As Object) As Object
            Return Operators.CompareObjectGreater(a.V, b, True)
        End Operator
        Public Shared Operator >(ByVal a As Object, ByVal b As Field) As Object
            Return Operators.CompareObjectGreater(a, b.V, True)
        End Operator
        Public Shared Operator >(ByVal a As Field, ByVal b As Field) As Object
            Return Operators.CompareObjectGreater(a.V, b.V, True)
        End Operator
        Public Shared Operator <=(ByVal a As Field, ByVal b As Object) As Object
            Return Operators.CompareObjectLessEqual(a.V, b, True)
        End Operator
        Public Shared Operator <=(ByVal a As Object, ByVal b As Field) As Object
            Return Operators.CompareObjectLessEqual(a, b.V, True)
        End Operator
        Public Shared Operator <=(ByVal a As Field, ByVal b As Field) As Object
            Return Operators.CompareObjectLessEqual(a.V, b.V, True)
        End Operator
        Public Shared Operator >=(ByVal a As Field, ByVal b As Object) As Object
            Return Operators.CompareObjectGreaterEqual(a.V, b, True)
        End Operator
        Public Shared Operator >=(ByVal a As Object, ByVal b As Field) As Object
            Return Operators.CompareObjectGreaterEqual(a, b.V, True)
        End Operator
        Public Shared Operator >=(ByVal a As Field, ByVal b As Field) As Object
            Return Operators.CompareObjectGreaterEqual(a.V, b.V, True)
        End Operator
        Public Shared Operator +(ByVal a As Field, ByVal b As Object) As Object
            Return Operators.AddObject(a.V, b)
        End Operator
        Public Shared Operator +(ByVal a As Object, ByVal b As Field) As Object
            Return Operators.AddObject(a, b.V)
        End Operator
        Public Shared Operator +(ByVal a As Field, ByVal b As Field) As Object
            Return Operators.AddObject(a.V, b.V)
        End Operator
        Public Shared Operator -(ByVal a As Field, ByVal b As Object) As Object
            Return Operators.SubtractObject(a.V, b)
        End Operator
        Public Shared Operator -(ByVal a As Object, ByVal b As Field) As Object
            Return Operators.SubtractObject(a, b.V)
        End Operator
        Public Shared Operator -(ByVal a As Field, ByVal b As Field) As Object
            Return Operators.SubtractObject(a.V, b.V)
        End Operator
        Public Shared Operator *(ByVal a As Field, ByVal b As Object) As Object
            Return Operators.MultiplyObject(a.V, b)
        End Operator
        Public Shared Operator *(ByVal a As Object, ByVal b As Field) As Object
            Return Operators.MultiplyObject(a, b.V)
        End Operator
        Public Shared Operator *(ByVal a As Field, ByVal b As Field) As Object
            Return Operators.MultiplyObject(a.V, b.V)
        End Operator
        Public Shared Operator /(ByVal a As Field, ByVal b As Object) As Object
            Return Operators.DivideObject(a.V, b)
        End Operator
        Public Shared Operator /(ByVal a As Object, ByVal b As Field) As Object
            Return Operators.DivideObject(a, b.V)
        End Operator
        Public Shared Operator /(ByVal a As Field, ByVal b As Field) As Object
            Return Operators.DivideObject(a.V, b.V)
        End Operator
        Public Shared Operator \(ByVal a As Field, ByVal b As Object) As Object
            Return Operators.IntDivideObject(a.V, b)
        End Operator
        Public Shared Operator \(ByVal a As Object, ByVal b As Field) As Object
            Return Operators.IntDivideObject(a, b.V)
        End Operator
        Public Shared Operator \(ByVal a As Field, ByVal b As Field) As Object
            Return Operators.IntDivideObject(a.V, b.V)
        End Operator
        Public Shared Operator Mod(ByVal a As Field, ByVal b As Object) As Object
            Return Operators.ModObject(a.V, b)
        End Operator
        Public Shared Operator Mod(ByVal a As Object, ByVal b As Field) As Object
            Return Operators.ModObject(a, b.V)
        End Operator
        Public Shared Operator Mod(ByVal a As Field, ByVal b As Field) As Object
            Return Operators.ModObject(a.V, b.V)
        End Operator
        Public Shared Operator ^(ByVal a As Field, ByVal b As Object) As Object
            Return Operators.ExponentObject(a.V, b)
        End Operator
        Public Shared Operator ^(ByVal a As Object, ByVal b As Field) As Object
            Return Operators.ExponentObject(a, b.V)
        End Operator
        Public Shared Operator ^(ByVal a As Field, ByVal b As Field) As Object
            Return Operators.ExponentObject(a.V, b.V)
        End Operator
        Public Shared Operator &(ByVal a As Field, ByVal b As Object) As Object
            Return Operators.ConcatenateObject(a.V, b)
        End Operator
        Public Shared Operator &(ByVal a As Object, ByVal b As Field) As Object
            Return Operators.ConcatenateObject(a, b.V)
        End Operator
        Public Shared Operator &(ByVal a As Field, ByVal b As Field) As Object
            Return Operators.ConcatenateObject(a.V, b.V)
        End Operator
        Public Shared Operator And(ByVal a As Field, ByVal b As Object) As Object
            Return Operators.AndObject(a.V, b)
        End Operator
        Public Shared Operator And(ByVal a As Object, ByVal b As Field) As Object
            Return Operators.AndObject(a, b.V)
        End Operator
        Public Shared Operator And(ByVal a As Field, ByVal b As Field) As Object
            Return Operators.AndObject(a.V, b.V)
        End Operator
        Public Shared Operator Or(ByVal a As Field, ByVal b As Object) As Object
            Return Operators.OrObject(a.V, b)
        End Operator
        Public Shared Operator Or(ByVal a As Object, ByVal b As Field) As Object
            Return Operators.OrObject(a, b.V)
        End Operator
        Public Shared Operator Or(ByVal a As Field, ByVal b As Field) As Object
            Return Operators.OrObject(a.V, b.V)
        End Operator
        Public Shared Operator Not(ByVal a As Field) As Object
            Return Operators.NotObject(a.V)
        End Operator
        Public Shared Operator -(ByVal a As Field) As Object
            Return Operators.NegateObject(a.V)
        End Operator
        Public Shared Widening Operator CType(ByVal a As Field) As Double
            Return Conversions.ToDouble(a.V)
        End Operator
        Public Shared Narrowing Operator CType(ByVal a As Field) As String
            Return Conversions.ToString(a.V)
        End Operator

        Public Function GetTypeCode() As TypeCode Implements IConvertible.GetTypeCode
            Return Convert.GetTypeCode(Value)
        End Function
        Public Function ToBoolean(ByVal provider As IFormatProvider) As Boolean Implements IConvertible.ToBoolean
            Return C.ToBoolean(provider)
        End Function
        Public Function ToByte(ByVal provider As IFormatProvider) As Byte Implements IConvertible.ToByte
            Return C.ToByte(provider)
        End Function
        Public Function ToChar(ByVal provider As IFormatProvider) As Char Implements IConvertible.ToChar
            Return C.ToChar(provider)
        End Function
        Public Function ToDateTime(ByVal provider As IFormatProvider) As Date Implements IConvertible.ToDateTime
            Return C.ToDateTime(provider)
        End Function
        Public Function ToDecimal(ByVal provider As IFormatProvider) As Decimal Implements IConvertible.ToDecimal
            Return C.ToDecimal(provider)
        End Function
        Public Function ToDouble(ByVal provider As IFormatProvider) As Double Implements IConvertible.ToDouble
            Return C.ToDouble(provider)
        End Function
        Public Function ToInt16(ByVal provider As IFormatProvider) As Short Implements IConvertible.ToInt16
            Return C.ToInt16(provider)
        End Function
        Public Function ToInt32(ByVal provider As IFormatProvider) As Integer Implements IConvertible.ToInt32
            Return C.ToInt32(provider)
        End Function
        Public Function ToInt64(ByVal provider As IFormatProvider) As Long Implements IConvertible.ToInt64
            Return C.ToInt64(provider)
        End Function
        Public Function ToSByte(ByVal provider As IFormatProvider) As SByte Implements IConvertible.ToSByte
            Return C.ToSByte(provider)
        End Function
        Public Function ToSingle(ByVal provider As IFormatProvider) As Single Implements IConvertible.ToSingle
            Return C.ToSingle(provider)
        End Function
        Public Overloads Function ToString(ByVal provider As IFormatProvider) As String Implements IConvertible.ToString
            Return C.ToString(provider)
        End Function
        Public Overloads Function ToString(ByVal format As String, ByVal provider As IFormatProvider) As String Implements IFormattable.ToString
            Dim f As IFormattable = TryCast(Value, IFormattable)
            If f Is Nothing Then Return ToString()
            Return f.ToString(format, provider)
        End Function
        Public Function ToType(ByVal conversionType As System.Type, ByVal provider As IFormatProvider) As Object Implements IConvertible.ToType
            Return C.ToType(conversionType, provider)
        End Function
        Public Function ToUInt16(ByVal provider As IFormatProvider) As UShort Implements IConvertible.ToUInt16
            Return C.ToUInt16(provider)
        End Function
        Public Function ToUInt32(ByVal provider As IFormatProvider) As UInteger Implements IConvertible.ToUInt32
            Return C.ToUInt32(provider)
        End Function
        Public Function ToUInt64(ByVal provider As IFormatProvider) As ULong Implements IConvertible.ToUInt64
            Return C.ToUInt64(provider)
        End Function
    End Class

    Public Class FieldClass
        Inherits Field
    End Class

    ''' <summary>The tables of a database (user tables, by name).</summary>
    Public Class TableDefs
        Implements IEnumerable
        Private ReadOnly mDb As Database

        Friend Sub New(ByVal db As Database)
            mDb = db
        End Sub

        Private Function All() As List(Of TableDef)
            Dim list As New List(Of TableDef)
            For Each name As String In JetEngine.TableNames(mDb.Conn)
                list.Add(New TableDef(mDb, name))
            Next
            Return list
        End Function

        Default Public ReadOnly Property Item(ByVal Index As Object) As TableDef
            Get
                Dim list As List(Of TableDef) = All()
                If TypeOf Index Is String Then
                    Dim want As String = CStr(Index).Trim("["c, "]"c)
                    For Each t As TableDef In list
                        If String.Compare(t.Name, want, StringComparison.OrdinalIgnoreCase) = 0 Then Return t
                    Next
                    Throw JetEngine.JetError(3265, "Item not found in this collection.")
                End If
                Dim i As Integer = Conversions.ToInteger(Index)
                If i < 0 OrElse i >= list.Count Then Throw JetEngine.JetError(3265, "Item not found in this collection.")
                Return list(i)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return JetEngine.TableNames(mDb.Conn).Count
            End Get
        End Property

        ''' <summary>Creates the table described by a new TableDef, with its indexes.</summary>
        Public Sub Append(ByVal [Object] As TableDef)
            If [Object].Fields.List.Count = 0 Then Throw JetEngine.JetError(3264, "No field defined--cannot append TableDef or Index.")
            Dim cols As New List(Of String)
            For Each f As Field In [Object].Fields.List
                cols.Add(f.ColumnSql())
            Next
            JetEngine.RunNonQuery(mDb.Conn, "CREATE TABLE " & JetEngine.Quote([Object].Name) & " (" & String.Join(", ", cols.ToArray()) & ")", Nothing)
            Dim pending As New List(Of Index)([Object].Indexes.List)
            [Object].Bind(mDb)
            For Each idx As Index In pending
                [Object].Indexes.Create(idx)
            Next
        End Sub

        Public Sub Delete(ByVal Name As String)
            JetEngine.RunNonQuery(mDb.Conn, "DROP TABLE " & JetEngine.Quote(Name), Nothing)
        End Sub

        ''' <summary>
        ''' Empty, because the collection reads the table names afresh on each access, so there is
        ''' nothing left for DAO's Refresh to bring up to date.
        ''' </summary>
        Public Sub Refresh()
        End Sub

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return All().GetEnumerator()
        End Function
    End Class

    ''' <summary>A table: of the database (fields and indexes read from it), or a new one to append.</summary>
    Public Class TableDef
        Private mDb As Database
        Private mLoaded As Boolean
        Private ReadOnly mFields As Fields
        Private ReadOnly mIndexes As Indexes

        Public Sub New()
            mFields = New Fields(Me)
            mIndexes = New Indexes(Me)
            mLoaded = True
        End Sub

        Friend Sub New(ByVal db As Database, ByVal name As String)
            Me.New()
            mDb = db
            Me.Name = name
            mLoaded = False
        End Sub

        Friend Sub Bind(ByVal db As Database)
            mDb = db
            mFields.List.Clear()
            mIndexes.List.Clear()
            mLoaded = False
        End Sub

        Friend ReadOnly Property Database As Database
            Get
                Return mDb
            End Get
        End Property

        Public Property Name As String = ""
        Public Property Attributes As Integer

        Public ReadOnly Property Fields As Fields
            Get
                Return mFields
            End Get
        End Property

        Public ReadOnly Property Indexes As Indexes
            Get
                Load()
                Return mIndexes
            End Get
        End Property

        ''' <summary>Reads the columns and indexes of the table the first time they are asked for.</summary>
        Friend Sub Load()
            If mLoaded OrElse mDb Is Nothing Then Return
            mLoaded = True
            For Each col As String() In JetEngine.TableColumns(mDb.Conn, Name)
                Dim size As Integer
                Dim t As Integer = JetEngine.TypeOfDecl(col(1), size)
                Dim f As New Field()
                f.Name = col(0)
                f.Type = CShort(t)
                f.Size = size
                Dim auto As Boolean = col(3) <> "0" AndAlso String.Compare(col(1), "INTEGER", StringComparison.OrdinalIgnoreCase) = 0
                f.Attributes = FieldAttributeEnum.dbUpdatableField Or If(auto, FieldAttributeEnum.dbAutoIncrField Or FieldAttributeEnum.dbFixedField, If(t = DataTypeEnum.dbText OrElse t = DataTypeEnum.dbMemo, FieldAttributeEnum.dbVariableField, FieldAttributeEnum.dbFixedField))
                mFields.List.Add(f)
            Next
            Dim names As New List(Of String())
            Using cmd As New SqliteCommand("PRAGMA index_list(" & JetEngine.Quote(Name) & ")", mDb.Conn)
                Using r As SqliteDataReader = cmd.ExecuteReader()
                    While r.Read()
                        names.Add(New String() {Convert.ToString(r.GetValue(1)), Convert.ToString(r.GetValue(2)), If(r.FieldCount > 3, Convert.ToString(r.GetValue(3)), "c")})
                    End While
                End Using
            End Using
            For Each n As String() In names
                Dim idx As New Index()
                idx.Name = n(0)
                If idx.Name.StartsWith("sqlite_autoindex_", StringComparison.Ordinal) Then idx.Name = "PrimaryKey"
                If idx.Name.StartsWith(Name & "_", StringComparison.OrdinalIgnoreCase) Then idx.Name = idx.Name.Substring(Name.Length + 1)
                idx.Unique = n(1) <> "0"
                idx.Primary = n(2) = "pk"
                Dim cols As New List(Of String)
                Using cmd As New SqliteCommand("PRAGMA index_info(" & JetEngine.Quote(n(0)) & ")", mDb.Conn)
                    Using r As SqliteDataReader = cmd.ExecuteReader()
                        While r.Read()
                            cols.Add("+" & Convert.ToString(r.GetValue(2)))
                        End While
                    End Using
                End Using
                idx.Fields = String.Join(";", cols.ToArray())
                mIndexes.List.Add(idx)
            Next
        End Sub

        Public Function CreateField(Optional ByVal Name As Object = Nothing, Optional ByVal Type As Object = Nothing, Optional ByVal Size As Object = Nothing) As Field
            Dim f As New Field()
            If Name IsNot Nothing Then f.Name = CStr(Name)
            If Type IsNot Nothing Then f.Type = Conversions.ToShort(Type)
            If Size IsNot Nothing Then f.Size = Conversions.ToInteger(Size)
            Return f
        End Function

        Public Function CreateIndex(Optional ByVal Name As Object = Nothing) As Index
            Dim idx As New Index()
            If Name IsNot Nothing Then idx.Name = CStr(Name)
            Return idx
        End Function
    End Class

    Public Class TableDefClass
        Inherits TableDef
    End Class

    ''' <summary>An index; Fields is the list of its columns, "+Col1;-Col2".</summary>
    Public Class Index
        Public Property Name As String = ""
        Public Property Unique As Boolean
        Public Property Primary As Boolean
        Public Property Fields As Object = ""
    End Class

    Public Class Indexes
        Implements IEnumerable
        Private ReadOnly mList As New List(Of Index)
        Private ReadOnly mTableDef As TableDef

        Friend Sub New(ByVal tableDef As TableDef)
            mTableDef = tableDef
        End Sub

        Friend ReadOnly Property List As List(Of Index)
            Get
                Return mList
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return mList.Count
            End Get
        End Property

        ''' <summary>Adds an index; on a table of the database it is created at once.</summary>
        Public Sub Append(ByVal [Object] As Index)
            If mTableDef.Database IsNot Nothing Then
                Create([Object])
            Else
                mList.Add([Object])
            End If
        End Sub

        Friend Sub Create(ByVal idx As Index)
            For Each existing As Index In mList
                If String.Compare(existing.Name, idx.Name, StringComparison.OrdinalIgnoreCase) = 0 Then Throw JetEngine.JetError(3284, "Index already exists.")
            Next
            Dim cols As New List(Of String)
            For Each part As String In Conversions.ToString(idx.Fields).Split(";"c)
                Dim p As String = part.Trim()
                If p = "" Then Continue For
                Dim desc As Boolean = p.StartsWith("-")
                cols.Add(JetEngine.Quote(p.TrimStart("+"c, "-"c)) & If(desc, " DESC", ""))
            Next
            Dim name As String = mTableDef.Name & "_" & idx.Name
            ' A Primary index becomes only a UNIQUE index, not the table's primary key, so its
            ' columns may hold Null, and SQLite lets such an index take many Nulls. In DAO, a
            ' primary index is the table's primary key and refuses Null in its columns.
            JetEngine.RunNonQuery(mTableDef.Database.Conn, "CREATE " & If(idx.Unique OrElse idx.Primary, "UNIQUE ", "") & "INDEX " & JetEngine.Quote(name) & " ON " & JetEngine.Quote(mTableDef.Name) & " (" & String.Join(", ", cols.ToArray()) & ")", Nothing)
            mList.Add(idx)
        End Sub

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return mList.GetEnumerator()
        End Function
    End Class

    ''' <summary>Named by the code's declarations only.</summary>
    Public Class Connection
    End Class

    ''' <summary>
    ''' No members here, unlike DAO's Containers collection, which holds the database's Container
    ''' objects.
    ''' </summary>
    Public Class Containers
    End Class

End Namespace
