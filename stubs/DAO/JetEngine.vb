' Stand-in for the Jet database engine behind DAO and the Jet OLE DB provider (Windows only, not to be had
' here): an Access database of the program is an SQLite file under the name the code gives it, reached through
' Mono.Data.Sqlite. This module holds what DAO (stubs/DAO) and OleDb (stubs/OleDb) share: opening the file,
' running the code's Jet SQL as SQLite runs it (translated only where SQLite differs), and carrying values
' between Access column types and SQLite storage (conventions: README "Databases").
Option Strict On
Option Explicit On

Imports System.Collections.Generic
Imports System.Globalization
Imports System.IO
Imports System.Reflection
Imports System.Runtime.InteropServices
Imports System.Text
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite
Imports NPOI.HSSF.UserModel
Imports NPOI.SS.UserModel

Namespace Global.DAO

    ''' <summary>Rows of a query, read to the end so that no reader holds the file.</summary>
    Friend Class JetResult
        Public Names As New List(Of String)
        Public Decl As New List(Of String)
        Public Types As New List(Of Integer)     ' DataTypeEnum, 0 where the column is an expression
        Public Sizes As New List(Of Integer)
        Public Rows As New List(Of Object())
        Public RowIds As List(Of Long)           ' rowid of each row when the query is a one-table SELECT

        Public Function Ordinal(ByVal name As String) As Integer
            For i As Integer = 0 To Names.Count - 1
                If String.Compare(Names(i), name, StringComparison.OrdinalIgnoreCase) = 0 Then Return i
            Next
            Return -1
        End Function
    End Class

    Friend Module JetEngine

        Private ReadOnly InvariantUS As CultureInfo = CultureInfo.InvariantCulture
        Private Const DateFormat As String = "yyyy-MM-dd HH:mm:ss"
        Private ReadOnly mGetSqliteType As MethodInfo = GetType(SqliteDataReader).GetMethod("GetSQLiteType", BindingFlags.NonPublic Or BindingFlags.Instance)
        Private mAffinity As FieldInfo

        ''' <summary>A DAO/Jet run-time error: a COMException with the facility of Visual Basic errors, so
        ''' that Err.Number gives the Jet error number (3021 No current record ...).</summary>
        Friend Function JetError(ByVal number As Integer, ByVal message As String) As Exception
            Return New COMException(message, &H800A0000 Or number)
        End Function

        ' ---------------------------------------------------------------- files

        ''' <summary>The file the code names, as this machine spells it: backslashes become the separator,
        ''' and each part of the path is matched without regard to case where the exact spelling is missing.</summary>
        Friend Function ResolvePath(ByVal path As String) As String
            If path Is Nothing Then Return ""
            Dim p As String = path.Trim()
            If System.IO.Path.DirectorySeparatorChar = "/"c Then p = p.Replace("\"c, "/"c)
            If File.Exists(p) Then
                ' the native library opens the name as spelt, so the spelling on disk is looked up
                Dim dir As String = System.IO.Path.GetDirectoryName(System.IO.Path.GetFullPath(p))
                Dim leaf As String = System.IO.Path.GetFileName(p)
                Dim found As String = Nothing
                For Each entry As String In Directory.GetFileSystemEntries(dir)
                    Dim name As String = System.IO.Path.GetFileName(entry)
                    If name = leaf Then Return p
                    If found Is Nothing AndAlso String.Compare(name, leaf, StringComparison.OrdinalIgnoreCase) = 0 Then found = entry
                Next
                If found IsNot Nothing Then Return found
                Return p
            End If
            Dim full As String = System.IO.Path.GetFullPath(p)
            Dim root As String = System.IO.Path.GetPathRoot(full)
            Dim cur As String = root
            For Each part As String In full.Substring(root.Length).Split(System.IO.Path.DirectorySeparatorChar)
                If part = "" Then Continue For
                Dim nextPath As String = System.IO.Path.Combine(cur, part)
                If Not (File.Exists(nextPath) OrElse Directory.Exists(nextPath)) AndAlso Directory.Exists(cur) Then
                    For Each entry As String In Directory.GetFileSystemEntries(cur)
                        If String.Compare(System.IO.Path.GetFileName(entry), part, StringComparison.OrdinalIgnoreCase) = 0 Then
                            nextPath = entry
                            Exit For
                        End If
                    Next
                End If
                cur = nextPath
            Next
            Return cur
        End Function

        ''' <summary>Opens the SQLite file; Jet's error 3024 when it does not exist.</summary>
        Friend Function OpenFile(ByVal path As String) As SqliteConnection
            Dim real As String = ResolvePath(path)
            If Not File.Exists(real) Then Throw JetError(3024, "Could not find file '" & path & "'.")
            Return Connect(real)
        End Function

        Friend Function Connect(ByVal real As String) As SqliteConnection
            Dim csb As New SqliteConnectionStringBuilder()
            csb.DataSource = real
            csb.Version = 3
            csb.SyncMode = SynchronizationModes.Off
            Dim conn As New SqliteConnection(csb.ToString())
            conn.Open()
            Return conn
        End Function

        ''' <summary>The Data Source of a Jet OLE DB connection string.</summary>
        Friend Function DataSourceOf(ByVal connectionString As String) As String
            For Each part As String In If(connectionString, "").Split(";"c)
                Dim eq As Integer = part.IndexOf("="c)
                If eq > 0 AndAlso String.Compare(part.Substring(0, eq).Trim(), "Data Source", StringComparison.OrdinalIgnoreCase) = 0 Then
                    Return part.Substring(eq + 1).Trim()
                End If
            Next
            Return ""
        End Function

        ' ---------------------------------------------------------------- types

        ''' <summary>DataTypeEnum and size of a declared column type (Access names, and Jet's DDL names as Jet
        ''' reads them).</summary>
        Friend Function TypeOfDecl(ByVal decl As String, ByRef size As Integer) As Integer
            Dim d As String = If(decl, "").Trim().ToUpperInvariant()
            size = 0
            Dim m As Match = Regex.Match(d, "^(\w+)\s*(\(\s*(\d+)\s*\))?")
            Dim name As String = If(m.Success, m.Groups(1).Value, "")
            Select Case name
                Case "BIT", "YESNO", "LOGICAL", "BOOLEAN", "BOOL"
                    size = 1 : Return DataTypeEnum.dbBoolean
                Case "BYTE", "TINYINT"
                    size = 1 : Return DataTypeEnum.dbByte
                Case "SHORT", "SMALLINT", "INTEGER2"
                    size = 2 : Return DataTypeEnum.dbInteger
                Case "LONG", "INTEGER", "INT", "INTEGER4", "COUNTER", "AUTOINCREMENT"
                    size = 4 : Return DataTypeEnum.dbLong
                Case "CURRENCY", "MONEY"
                    size = 8 : Return DataTypeEnum.dbCurrency
                Case "SINGLE", "REAL", "FLOAT4"
                    size = 4 : Return DataTypeEnum.dbSingle
                ' NUMERIC gives dbDouble here, so such a column reads back as Double. In Jet SQL,
                ' NUMERIC, DEC and DECIMAL declare a decimal column (dbDecimal).
                Case "DOUBLE", "FLOAT", "FLOAT8", "NUMBER", "NUMERIC"
                    size = 8 : Return DataTypeEnum.dbDouble
                Case "DATETIME", "DATE", "TIME", "TIMESTAMP"
                    size = 8 : Return DataTypeEnum.dbDate
                Case "TEXT", "VARCHAR", "CHAR", "NVARCHAR", "NCHAR", "STRING", "ALPHANUMERIC", "CHARACTER"
                    size = If(m.Groups(3).Success, CInt(m.Groups(3).Value), 255) : Return DataTypeEnum.dbText
                Case "LONGTEXT", "MEMO", "NOTE", "NTEXT", "LONGCHAR"
                    Return DataTypeEnum.dbMemo
                Case "BLOB", "LONGBINARY", "OLEOBJECT", "IMAGE", "GENERAL"
                    Return DataTypeEnum.dbLongBinary
            End Select
            ' A declared type not listed above, such as GUID or DECIMAL, falls through to 0 here.
            ' Jet gives such columns a real type, dbGUID or dbDecimal.
            Return 0
        End Function

        ''' <summary>The declared type written for a DAO field type in a CREATE TABLE.</summary>
        Friend Function DeclOfType(ByVal type As Integer, ByVal size As Integer, ByVal autoIncrement As Boolean) As String
            Select Case type
                Case DataTypeEnum.dbBoolean : Return "BIT"
                Case DataTypeEnum.dbByte : Return "BYTE"
                Case DataTypeEnum.dbInteger : Return "SHORT"
                Case DataTypeEnum.dbLong : Return If(autoIncrement, "INTEGER PRIMARY KEY AUTOINCREMENT", "LONG")
                Case DataTypeEnum.dbCurrency : Return "CURRENCY"
                Case DataTypeEnum.dbSingle : Return "SINGLE"
                Case DataTypeEnum.dbDouble : Return "DOUBLE"
                Case DataTypeEnum.dbDate : Return "DATETIME"
                Case DataTypeEnum.dbText : Return "TEXT(" & If(size > 0, size, 255).ToString(InvariantUS) & ") COLLATE NOCASE"
                Case DataTypeEnum.dbMemo : Return "LONGTEXT COLLATE NOCASE"
                Case DataTypeEnum.dbLongBinary : Return "BLOB"
            End Select
            Return ""
        End Function

        Friend Function NetTypeOf(ByVal type As Integer) As Type
            Select Case type
                Case DataTypeEnum.dbBoolean : Return GetType(Boolean)
                Case DataTypeEnum.dbByte : Return GetType(Byte)
                Case DataTypeEnum.dbInteger : Return GetType(Short)
                Case DataTypeEnum.dbLong : Return GetType(Integer)
                Case DataTypeEnum.dbCurrency : Return GetType(Decimal)
                Case DataTypeEnum.dbSingle : Return GetType(Single)
                Case DataTypeEnum.dbDouble : Return GetType(Double)
                Case DataTypeEnum.dbDate : Return GetType(Date)
                Case DataTypeEnum.dbText, DataTypeEnum.dbMemo : Return GetType(String)
                Case DataTypeEnum.dbLongBinary : Return GetType(Byte())
            End Select
            Return GetType(Object)
        End Function

        Private Function ParseDate(ByVal s As String, ByRef result As Date) As Boolean
            If Date.TryParseExact(s, New String() {DateFormat, "yyyy-MM-dd HH:mm:ss.FFFFFFF", "yyyy-MM-dd", "yyyy-MM-ddTHH:mm:ss"}, InvariantUS, DateTimeStyles.None, result) Then Return True
            Return Date.TryParse(s, CultureInfo.CurrentCulture, DateTimeStyles.None, result)
        End Function

        ''' <summary>The value of column i of the reader's row, as Jet hands out a value of the column's type.</summary>
        Friend Function ReadValue(ByVal r As SqliteDataReader, ByVal i As Integer, ByVal type As Integer) As Object
            If r.IsDBNull(i) Then Return DBNull.Value
            If mAffinity Is Nothing Then mAffinity = mGetSqliteType.ReturnType.GetField("Affinity", BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance)
            Dim affinity As Integer = Convert.ToInt32(mAffinity.GetValue(mGetSqliteType.Invoke(r, New Object() {i})))
            Dim raw As Object
            Select Case affinity
                Case TypeAffinity.Int64 : raw = r.GetInt64(i)
                Case TypeAffinity.Double : raw = r.GetDouble(i)
                Case TypeAffinity.Text : raw = r.GetString(i)
                Case TypeAffinity.Null : Return DBNull.Value
                Case Else : raw = r.GetValue(i)
            End Select
            Return FromStorage(raw, type)
        End Function

        ''' <summary>A stored value as a value of the column's type: numbers the code wrote as text (Jet took
        ''' '1,5' as 1.5 under the user's locale) are read the same way.</summary>
        Friend Function FromStorage(ByVal raw As Object, ByVal type As Integer) As Object
            If raw Is Nothing OrElse TypeOf raw Is DBNull Then Return DBNull.Value
            Try
                Select Case type
                    Case DataTypeEnum.dbText, DataTypeEnum.dbMemo
                        If TypeOf raw Is Double Then Return CDbl(raw).ToString(CultureInfo.CurrentCulture)
                        Return Convert.ToString(raw, CultureInfo.CurrentCulture)
                    Case DataTypeEnum.dbBoolean
                        If TypeOf raw Is String Then Return Microsoft.VisualBasic.CompilerServices.Conversions.ToBoolean(raw)
                        Return Convert.ToDouble(raw, InvariantUS) <> 0
                    Case DataTypeEnum.dbByte, DataTypeEnum.dbInteger, DataTypeEnum.dbLong, DataTypeEnum.dbCurrency, DataTypeEnum.dbSingle, DataTypeEnum.dbDouble
                        Dim v As Object = raw
                        If TypeOf raw Is String Then v = Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble(raw)
                        Select Case type
                            Case DataTypeEnum.dbByte : Return Microsoft.VisualBasic.CompilerServices.Conversions.ToByte(v)
                            Case DataTypeEnum.dbInteger : Return Microsoft.VisualBasic.CompilerServices.Conversions.ToShort(v)
                            Case DataTypeEnum.dbLong : Return Microsoft.VisualBasic.CompilerServices.Conversions.ToInteger(v)
                            Case DataTypeEnum.dbCurrency : Return Microsoft.VisualBasic.CompilerServices.Conversions.ToDecimal(v)
                            Case DataTypeEnum.dbSingle : Return Microsoft.VisualBasic.CompilerServices.Conversions.ToSingle(v)
                            Case Else : Return Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble(v)
                        End Select
                    Case DataTypeEnum.dbDate
                        If TypeOf raw Is String Then
                            Dim d As Date
                            If ParseDate(CStr(raw), d) Then Return d
                            Return raw
                        End If
                        Return Date.FromOADate(Convert.ToDouble(raw, InvariantUS))
                    Case DataTypeEnum.dbLongBinary
                        Return raw
                    Case Else
                        If TypeOf raw Is Long AndAlso CLng(raw) >= Integer.MinValue AndAlso CLng(raw) <= Integer.MaxValue Then Return CInt(CLng(raw))
                        Return raw
                End Select
            Catch ex As Exception When TypeOf ex Is InvalidCastException OrElse TypeOf ex Is FormatException OrElse TypeOf ex Is OverflowException
                Return raw
            End Try
        End Function

        ''' <summary>A value the code assigns to a column of the given type, as it is stored: Yes/No as -1/0,
        ''' dates as 'yyyy-MM-dd HH:mm:ss', text into numbers under the user's locale as Jet converts it
        ''' (error 3421 where it cannot).</summary>
        Friend Function ToStorage(ByVal value As Object, ByVal type As Integer) As Object
            If TypeOf value Is Field Then value = DirectCast(value, Field).Value
            If value Is Nothing OrElse TypeOf value Is DBNull Then Return DBNull.Value
            Try
                Select Case type
                    ' Text is stored whole, whatever the column's declared size. Jet refuses text
                    ' longer than the field's size with error 3163 ("The field is too small to
                    ' accept the amount of data you attempted to add").
                    Case DataTypeEnum.dbText, DataTypeEnum.dbMemo
                        If TypeOf value Is Date Then Return CDate(value).ToString(CultureInfo.CurrentCulture)
                        Return Microsoft.VisualBasic.CompilerServices.Conversions.ToString(value)
                    Case DataTypeEnum.dbBoolean
                        Return If(Microsoft.VisualBasic.CompilerServices.Conversions.ToBoolean(value), -1L, 0L)
                    Case DataTypeEnum.dbByte
                        Return CLng(Microsoft.VisualBasic.CompilerServices.Conversions.ToByte(value))
                    Case DataTypeEnum.dbInteger
                        Return CLng(Microsoft.VisualBasic.CompilerServices.Conversions.ToShort(value))
                    Case DataTypeEnum.dbLong
                        Return CLng(Microsoft.VisualBasic.CompilerServices.Conversions.ToInteger(value))
                    ' Currency is stored as a Double and carries binary rounding, for example 0.1
                    ' added ten times need not read back as exactly 1. Jet keeps Currency as a
                    ' scaled 64-bit integer with four decimal places.
                    Case DataTypeEnum.dbSingle, DataTypeEnum.dbDouble, DataTypeEnum.dbCurrency
                        Return Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble(value)
                    Case DataTypeEnum.dbDate
                        If TypeOf value Is Double Then Return Date.FromOADate(CDbl(value)).ToString(DateFormat, InvariantUS)
                        ' Through the OLE value, as Jet stores it: a time alone (TimeSerial) lies on 1899-12-30.
                        Return Date.FromOADate(Microsoft.VisualBasic.CompilerServices.Conversions.ToDate(value).ToOADate()).ToString(DateFormat, InvariantUS)
                    Case Else
                        Return ToParameter(value)
                End Select
            Catch ex As Exception When TypeOf ex Is InvalidCastException OrElse TypeOf ex Is FormatException
                Throw JetError(3421, "Data type conversion error.")
            Catch ex As OverflowException
                Throw JetError(3349, "Numeric field overflow.")
            End Try
        End Function

        ''' <summary>A parameter value whose column is not known: Booleans and dates in the stored form.</summary>
        Friend Function ToParameter(ByVal value As Object) As Object
            If TypeOf value Is Field Then value = DirectCast(value, Field).Value
            If value Is Nothing Then Return DBNull.Value
            If TypeOf value Is Boolean Then Return If(CBool(value), -1L, 0L)
            If TypeOf value Is Date Then Return CDate(value).ToString(DateFormat, InvariantUS)
            If TypeOf value Is Single OrElse TypeOf value Is Decimal Then Return Convert.ToDouble(value, InvariantUS)
            If TypeOf value Is [Enum] Then Return Convert.ToInt64(value, InvariantUS)
            Return value
        End Function

        ' ---------------------------------------------------------------- SQL

        ''' <summary>Jet SQL as SQLite runs it. Changed only where SQLite differs: "..." strings, #date#
        ''' literals, DELETE * FROM, bare Index, TRUE/FALSE (Jet's -1/0), DISTINCTROW, and parameters (names
        ''' of a PARAMETERS clause, OleDb's ? and @name) as @p1, @p2 ... or @name.</summary>
        Friend Function Translate(ByVal sql As String, ByVal paramNames As ICollection(Of String), ByVal positional As List(Of String)) As String
            Dim sb As New StringBuilder(sql.Length + 16)
            Dim i As Integer = 0
            Dim n As Integer = sql.Length
            Dim prevWord As String = ""
            While i < n
                Dim c As Char = sql(i)
                ' The quoted string is copied as written, so the * and ? of a Jet LIKE pattern
                ' reach SQLite unchanged. SQLite's LIKE matches only on % and _ and takes * and ?
                ' as plain characters, while Jet treats them as wildcards.
                If c = "'"c Then
                    Dim j As Integer = i + 1
                    While j < n
                        If sql(j) = "'"c Then
                            If j + 1 < n AndAlso sql(j + 1) = "'"c Then j += 2 : Continue While
                            Exit While
                        End If
                        j += 1
                    End While
                    sb.Append(sql, i, Math.Min(j + 1, n) - i)
                    i = j + 1
                ElseIf c = """"c Then
                    Dim lit As New StringBuilder()
                    Dim j As Integer = i + 1
                    While j < n
                        If sql(j) = """"c Then
                            If j + 1 < n AndAlso sql(j + 1) = """"c Then lit.Append(""""c) : j += 2 : Continue While
                            Exit While
                        End If
                        lit.Append(sql(j))
                        j += 1
                    End While
                    sb.Append("'"c).Append(lit.ToString().Replace("'", "''")).Append("'"c)
                    i = j + 1
                ElseIf c = "["c Then
                    Dim j As Integer = sql.IndexOf("]"c, i + 1)
                    If j < 0 Then j = n - 1
                    Dim name As String = sql.Substring(i + 1, j - i - 1)
                    If paramNames IsNot Nothing AndAlso paramNames.Contains(name) Then
                        sb.Append("@"c).Append(ParamKey(name))
                    Else
                        sb.Append(sql, i, j - i + 1)
                    End If
                    prevWord = ""
                    i = j + 1
                ElseIf c = "#"c Then
                    Dim j As Integer = sql.IndexOf("#"c, i + 1)
                    Dim d As Date
                    If j > i AndAlso JetDateLiteral(sql.Substring(i + 1, j - i - 1), d) Then
                        sb.Append("'"c).Append(d.ToString(DateFormat, InvariantUS)).Append("'"c)
                        i = j + 1
                    Else
                        sb.Append(c)
                        i += 1
                    End If
                ElseIf c = "?"c AndAlso positional IsNot Nothing Then
                    positional.Add("?")
                    sb.Append("@p").Append(positional.Count.ToString(InvariantUS))
                    i += 1
                ElseIf c = "@"c AndAlso positional IsNot Nothing AndAlso i + 1 < n AndAlso (Char.IsLetter(sql(i + 1)) OrElse sql(i + 1) = "_"c) Then
                    Dim j As Integer = i + 1
                    While j < n AndAlso (Char.IsLetterOrDigit(sql(j)) OrElse sql(j) = "_"c)
                        j += 1
                    End While
                    positional.Add(sql.Substring(i, j - i))
                    sb.Append("@p").Append(positional.Count.ToString(InvariantUS))
                    i = j
                ElseIf Char.IsLetter(c) OrElse c = "_"c Then
                    Dim j As Integer = i
                    While j < n AndAlso (Char.IsLetterOrDigit(sql(j)) OrElse sql(j) = "_"c)
                        j += 1
                    End While
                    Dim word As String = sql.Substring(i, j - i)
                    Dim up As String = word.ToUpperInvariant()
                    Dim afterDot As Boolean = (i > 0 AndAlso sql(i - 1) = "."c)
                    If paramNames IsNot Nothing AndAlso Not afterDot AndAlso paramNames.Contains(word) Then
                        sb.Append("@"c).Append(ParamKey(word))
                    ElseIf up = "TRUE" AndAlso Not afterDot Then
                        sb.Append("-1")
                    ElseIf up = "FALSE" AndAlso Not afterDot Then
                        sb.Append("0")
                    ElseIf up = "DISTINCTROW" Then
                        sb.Append("DISTINCT")
                    ElseIf up = "INDEX" AndAlso prevWord <> "CREATE" AndAlso prevWord <> "UNIQUE" AndAlso prevWord <> "DROP" Then
                        sb.Append("[").Append(word).Append("]")
                    ElseIf up = "DELETE" Then
                        sb.Append(word)
                        Dim k As Integer = j
                        While k < n AndAlso Char.IsWhiteSpace(sql(k))
                            k += 1
                        End While
                        ' Only a * standing right after DELETE is dropped. Jet also accepts DELETE
                        ' t.* FROM t, and that form reaches SQLite with the t.* still in place.
                        If k < n AndAlso sql(k) = "*"c Then j = k + 1
                    Else
                        sb.Append(word)
                    End If
                    prevWord = up
                    i = j
                ElseIf Char.IsDigit(c) Then
                    Dim j As Integer = i
                    While j < n AndAlso (Char.IsLetterOrDigit(sql(j)) OrElse sql(j) = "."c)
                        j += 1
                    End While
                    sb.Append(sql, i, j - i)
                    i = j
                Else
                    ' Operators pass through unchanged, so Jet's & for joining strings reaches
                    ' SQLite as its bitwise AND on integers, not as concatenation.
                    sb.Append(c)
                    i += 1
                End If
            End While
            Return sb.ToString()
        End Function

        Friend Function ParamKey(ByVal name As String) As String
            Return "q_" & Regex.Replace(name, "[^A-Za-z0-9_]", "_")
        End Function

        ''' <summary>A Jet #...# literal: U.S. month/day/year first, as Jet reads it, then the user's order.</summary>
        Private Function JetDateLiteral(ByVal s As String, ByRef d As Date) As Boolean
            s = s.Trim()
            If s = "" OrElse s.Length > 40 Then Return False
            If Date.TryParse(s, InvariantUS, DateTimeStyles.None, d) Then Return True
            Return Date.TryParse(s, CultureInfo.CurrentCulture, DateTimeStyles.None, d)
        End Function

        ''' <summary>Splits a leading PARAMETERS declaration off a query: the names with their Jet types.</summary>
        Friend Function SplitParameters(ByVal sql As String, ByVal declared As Dictionary(Of String, String)) As String
            Dim m As Match = Regex.Match(sql, "^\s*PARAMETERS\s+([^;]*);", RegexOptions.IgnoreCase)
            If Not m.Success Then Return sql
            Dim depth As Integer = 0
            Dim items As New List(Of String)
            Dim cur As New StringBuilder()
            For Each ch As Char In m.Groups(1).Value
                If ch = "("c Then depth += 1
                If ch = ")"c Then depth -= 1
                If ch = ","c AndAlso depth = 0 Then
                    items.Add(cur.ToString()) : cur.Clear()
                Else
                    cur.Append(ch)
                End If
            Next
            items.Add(cur.ToString())
            For Each item As String In items
                Dim im As Match = Regex.Match(item.Trim(), "^(\[[^\]]+\]|\S+)\s*(.*)$")
                If im.Success Then declared(im.Groups(1).Value.Trim("["c, "]"c)) = im.Groups(2).Value.Trim()
            Next
            Return sql.Substring(m.Length)
        End Function

        ' ---------------------------------------------------------------- running

        Friend Sub Bind(ByVal cmd As SqliteCommand, ByVal values As IDictionary(Of String, Object))
            If values Is Nothing Then Return
            For Each kv As KeyValuePair(Of String, Object) In values
                cmd.Parameters.AddWithValue("@" & kv.Key, kv.Value)
            Next
        End Sub

        Private Function Fail(ByVal ex As SqliteException, ByVal sql As String) As Exception
            Dim msg As String = ex.Message
            If msg.IndexOf("no such table", StringComparison.OrdinalIgnoreCase) >= 0 Then Return JetError(3078, msg & " (" & sql & ")")
            If msg.IndexOf("already exists", StringComparison.OrdinalIgnoreCase) >= 0 Then Return JetError(3010, msg)
            If msg.IndexOf("UNIQUE", StringComparison.OrdinalIgnoreCase) >= 0 Then Return JetError(3022, msg)
            If msg.IndexOf("no such column", StringComparison.OrdinalIgnoreCase) >= 0 Then Return JetError(3061, msg & " (" & sql & ")")
            Return JetError(3075, msg & " (" & sql & ")")
        End Function

        ''' <summary>Runs a query to its end. With withRowId, rowid comes first in each row (dropped from the
        ''' columns) so that the rows can be written back.</summary>
        Friend Function RunQuery(ByVal conn As SqliteConnection, ByVal sql As String, ByVal values As IDictionary(Of String, Object), Optional ByVal withRowId As Boolean = False) As JetResult
            Dim res As New JetResult()
            Using cmd As New SqliteCommand(sql, conn)
                Bind(cmd, values)
                Try
                    Using r As SqliteDataReader = cmd.ExecuteReader()
                        Dim first As Integer = If(withRowId, 1, 0)
                        If withRowId Then res.RowIds = New List(Of Long)
                        For c As Integer = first To r.FieldCount - 1
                            res.Names.Add(r.GetName(c))
                            Dim decl As String = r.GetDataTypeName(c)
                            Dim size As Integer
                            res.Decl.Add(decl)
                            res.Types.Add(TypeOfDecl(decl, size))
                            res.Sizes.Add(size)
                        Next
                        While r.Read()
                            Dim row(res.Names.Count - 1) As Object
                            For c As Integer = 0 To res.Names.Count - 1
                                row(c) = ReadValue(r, c + first, res.Types(c))
                            Next
                            If withRowId Then res.RowIds.Add(r.GetInt64(0))
                            res.Rows.Add(row)
                        End While
                    End Using
                Catch ex As SqliteException
                    Throw Fail(ex, sql)
                End Try
            End Using
            Return res
        End Function

        Friend Function RunNonQuery(ByVal conn As SqliteConnection, ByVal sql As String, ByVal values As IDictionary(Of String, Object)) As Integer
            Using cmd As New SqliteCommand(sql, conn)
                Bind(cmd, values)
                Try
                    Return cmd.ExecuteNonQuery()
                Catch ex As SqliteException
                    Throw Fail(ex, sql)
                End Try
            End Using
        End Function

        ''' <summary>The one table of a plain SELECT that Jet would let a dynaset update, or "".</summary>
        Friend Function UpdatableTable(ByVal sql As String, ByRef selectList As String, ByRef rest As String) As String
            ' Only a one-table SELECT followed by nothing but WHERE, ORDER BY or the end counts
            ' here. Jet also lets a dynaset update many joined queries, and those give "" here.
            Dim m As Match = Regex.Match(sql, "^\s*SELECT\s+(?<list>.+?)\s+FROM\s+(?<t>\[[^\]]+\]|[A-Za-z_][\w-]*)\s*(?<rest>(WHERE|ORDER|;|$).*)$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            If Not m.Success Then Return ""
            Dim list As String = m.Groups("list").Value
            If Regex.IsMatch(list, "^\s*(DISTINCT|ALL)\b|\b(COUNT|SUM|MAX|MIN|AVG|FIRST|LAST)\s*\(", RegexOptions.IgnoreCase) Then Return ""
            If Regex.IsMatch(m.Groups("rest").Value, "\b(GROUP\s+BY|UNION|HAVING)\b", RegexOptions.IgnoreCase) Then Return ""
            selectList = list
            rest = m.Groups("rest").Value
            Return m.Groups("t").Value.Trim("["c, "]"c)
        End Function

        Friend Function Quote(ByVal name As String) As String
            Return "[" & name.Replace("]", "") & "]"
        End Function

        ''' <summary>Columns of a table: name, declared type, DEFAULT, primary key position.</summary>
        Friend Function TableColumns(ByVal conn As SqliteConnection, ByVal table As String) As List(Of String())
            Dim cols As New List(Of String())
            Using cmd As New SqliteCommand("PRAGMA table_info(" & Quote(table) & ")", conn)
                Using r As SqliteDataReader = cmd.ExecuteReader()
                    While r.Read()
                        cols.Add(New String() {Convert.ToString(r.GetValue(1)), Convert.ToString(r.GetValue(2)), If(r.IsDBNull(4), Nothing, Convert.ToString(r.GetValue(4))), Convert.ToString(r.GetValue(5))})
                    End While
                End Using
            End Using
            Return cols
        End Function

        Friend Function TableNames(ByVal conn As SqliteConnection) As List(Of String)
            Dim names As New List(Of String)
            Using cmd As New SqliteCommand("SELECT name FROM sqlite_master WHERE type = 'table' AND name NOT LIKE 'sqlite_%'", conn)
                Using r As SqliteDataReader = cmd.ExecuteReader()
                    While r.Read()
                        names.Add(r.GetString(0))
                    End While
                End Using
            End Using
            names.Sort(StringComparer.OrdinalIgnoreCase)
            Return names
        End Function

        ' ---------------------------------------------------------------- SELECT ... INTO

        ''' <summary>Runs a statement the way Jet's Execute does. SELECT ... INTO makes a table (in this file,
        ''' or in another one named by IN '...'), or writes the rows to the file of an [Excel 8.0;Database=...]
        ''' or [HTML Export;Database=...] target.</summary>
        Friend Function ExecuteJet(ByVal conn As SqliteConnection, ByVal sql As String, ByVal paramNames As ICollection(Of String), ByVal values As IDictionary(Of String, Object)) As Integer
            Dim m As Match = Regex.Match(sql, "^\s*SELECT\s+(?<list>.+?)\s+INTO\s+(?<target>\[[^\]]*\](\.(\[[^\]]*\]|[^\s\[\]]+))?|[^\s\[\]]+)\s+(IN\s+'(?<file>[^']*)'\s+)?FROM\s+(?<rest>.*)$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            If Not m.Success Then Return RunNonQuery(conn, Translate(sql, paramNames, Nothing), values)

            Dim query As String = Translate("SELECT " & m.Groups("list").Value & " FROM " & m.Groups("rest").Value, paramNames, Nothing)
            Dim res As JetResult = RunQuery(conn, query, values)
            Dim target As String = m.Groups("target").Value
            Dim tm As Match = Regex.Match(target, "^\[(?<kind>[^;\]]*);(?<opts>[^\]]*)\](\.(?<name>.*))?$")
            If tm.Success Then
                Dim dbPath As String = ""
                For Each opt As String In tm.Groups("opts").Value.Split(";"c)
                    Dim eq As Integer = opt.IndexOf("="c)
                    If eq > 0 AndAlso String.Compare(opt.Substring(0, eq).Trim(), "Database", StringComparison.OrdinalIgnoreCase) = 0 Then dbPath = opt.Substring(eq + 1).Trim()
                Next
                Dim sheet As String = tm.Groups("name").Value.Trim().Trim("["c, "]"c)
                If tm.Groups("kind").Value.Trim().StartsWith("HTML", StringComparison.OrdinalIgnoreCase) Then
                    WriteHtml(ResolvePath(dbPath.TrimEnd("\"c, "/"c) & "/" & sheet), sheet, res)
                Else
                    WriteSpreadsheet(ResolvePath(dbPath), sheet, res)
                End If
                Return res.Rows.Count
            End If

            Dim table As String = target.Trim("["c, "]"c)
            If m.Groups("file").Success Then
                Using other As SqliteConnection = OpenFile(m.Groups("file").Value)
                    Return CreateTableFrom(other, table, res)
                End Using
            End If
            Return CreateTableFrom(conn, table, res)
        End Function

        Private Function CreateTableFrom(ByVal conn As SqliteConnection, ByVal table As String, ByVal res As JetResult) As Integer
            Dim cols As New List(Of String)
            For c As Integer = 0 To res.Names.Count - 1
                Dim decl As String = res.Decl(c)
                If res.Types(c) = DataTypeEnum.dbText OrElse res.Types(c) = DataTypeEnum.dbMemo Then decl &= " COLLATE NOCASE"
                cols.Add(Quote(res.Names(c)) & " " & decl)
            Next
            RunNonQuery(conn, "CREATE TABLE " & Quote(table) & " (" & String.Join(", ", cols.ToArray()) & ")", Nothing)
            Dim names As New List(Of String)
            Dim marks As New List(Of String)
            For c As Integer = 0 To res.Names.Count - 1
                names.Add(Quote(res.Names(c)))
                marks.Add("@c" & c.ToString(InvariantUS))
            Next
            Using tx As SqliteTransaction = conn.BeginTransaction()
                Using cmd As New SqliteCommand("INSERT INTO " & Quote(table) & " (" & String.Join(", ", names.ToArray()) & ") VALUES (" & String.Join(", ", marks.ToArray()) & ")", conn, tx)
                    For Each row As Object() In res.Rows
                        cmd.Parameters.Clear()
                        For c As Integer = 0 To res.Names.Count - 1
                            cmd.Parameters.AddWithValue("@c" & c.ToString(InvariantUS), ToStorage(row(c), res.Types(c)))
                        Next
                        cmd.ExecuteNonQuery()
                    Next
                End Using
                tx.Commit()
            End Using
            Return res.Rows.Count
        End Function

        Private Function CellText(ByVal v As Object) As String
            If v Is Nothing OrElse TypeOf v Is DBNull Then Return ""
            Return Microsoft.VisualBasic.CompilerServices.Conversions.ToString(v)
        End Function

        Private Function Esc(ByVal s As String) As String
            Return s.Replace("&", "&amp;").Replace("<", "&lt;").Replace(">", "&gt;").Replace("""", "&quot;")
        End Function

        ''' <summary>Jet's HTML export: one table, a header row of the column names.</summary>
        Private Sub WriteHtml(ByVal path As String, ByVal title As String, ByVal res As JetResult)
            Dim sb As New StringBuilder()
            sb.AppendLine("<html>").AppendLine("<head><meta http-equiv=""Content-Type"" content=""text/html; charset=utf-8""><title>" & Esc(title) & "</title></head>")
            sb.AppendLine("<body>").AppendLine("<table border=""1"" bgcolor=""#ffffff"" cellspacing=""0""><caption><b>" & Esc(title) & "</b></caption>")
            sb.Append("<thead><tr>")
            For Each name As String In res.Names
                sb.Append("<th>").Append(Esc(name)).Append("</th>")
            Next
            sb.AppendLine("</tr></thead>").AppendLine("<tbody>")
            For Each row As Object() In res.Rows
                sb.Append("<tr>")
                For Each v As Object In row
                    sb.Append("<td>").Append(Esc(CellText(v))).Append("</td>")
                Next
                sb.AppendLine("</tr>")
            Next
            sb.AppendLine("</tbody>").AppendLine("</table>").AppendLine("</body>").AppendLine("</html>")
            File.WriteAllText(path, sb.ToString(), Encoding.UTF8)
        End Sub

        ''' <summary>Jet's Excel 8.0 export: an Excel 97 workbook (NPOI), one worksheet per export with a header
        ''' row of the column names; a second export into the same file adds a worksheet, and an existing sheet
        ''' name is Jet's 3010.</summary>
        Private Sub WriteSpreadsheet(ByVal path As String, ByVal sheet As String, ByVal res As JetResult)
            Dim name As String = Regex.Replace(sheet, "[\[\]:\*\?/\\]", "_")
            If name.Length > 31 Then name = name.Substring(0, 31)
            Dim book As HSSFWorkbook
            If File.Exists(path) Then
                Try
                    Using fs As New FileStream(path, FileMode.Open, FileAccess.Read)
                        book = New HSSFWorkbook(fs)
                    End Using
                Catch ex As Exception When Not TypeOf ex Is IOException
                    Throw JetError(3274, "External table is not in the expected format.")
                End Try
                If book.GetSheet(name) IsNot Nothing Then Throw JetError(3010, "Table '" & sheet & "' already exists.")
            Else
                book = New HSSFWorkbook()
            End If
            Dim ws As ISheet = book.CreateSheet(name)
            Dim dateStyle As ICellStyle = book.CreateCellStyle()
            dateStyle.DataFormat = HSSFDataFormat.GetBuiltinFormat("m/d/yy h:mm")
            Dim header As IRow = ws.CreateRow(0)
            For c As Integer = 0 To res.Names.Count - 1
                header.CreateCell(c).SetCellValue(res.Names(c))
            Next
            For r As Integer = 0 To res.Rows.Count - 1
                Dim row As IRow = ws.CreateRow(r + 1)
                Dim values As Object() = res.Rows(r)
                For c As Integer = 0 To values.Length - 1
                    Dim v As Object = values(c)
                    If v Is Nothing OrElse TypeOf v Is DBNull OrElse TypeOf v Is Byte() Then Continue For
                    Dim cell As ICell = row.CreateCell(c)
                    If TypeOf v Is Boolean Then
                        cell.SetCellValue(CBool(v))
                    ElseIf TypeOf v Is Date Then
                        cell.SetCellValue(CDate(v))
                        cell.CellStyle = dateStyle
                    ElseIf TypeOf v Is String Then
                        cell.SetCellValue(CStr(v))
                    Else
                        cell.SetCellValue(Convert.ToDouble(v, InvariantUS))
                    End If
                Next
            Next
            Using fs As New FileStream(path, FileMode.Create, FileAccess.Write)
                book.Write(fs)
            End Using
        End Sub

    End Module

End Namespace
