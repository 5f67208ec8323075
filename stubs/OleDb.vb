' Stand-in for the System.Data.OleDb types that the program calls (OLE DB and Jet are not to be had
' under Mono). It hands the work on to SQLite through Mono.Data.Sqlite: the Jet file named by
' "Data Source" is a SQLite database file. It translates only the Jet SQL that the program sends and
' SQLite lacks. A SQL Server connection fails as an unreachable server would.
Option Strict Off
Imports System.Data.Common
Imports System.Globalization
Imports System.Text
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Enum OleDbType
        VarChar = 200
        Binary = 128
    End Enum

    Public Class OleDbConnection
        Implements IDisposable
        Friend Sqlite As SqliteConnection
        Public Property ConnectionString As String

        Public Sub New()
        End Sub

        Public Sub New(ByVal connString As String)
            ConnectionString = connString
        End Sub

        Public ReadOnly Property State As ConnectionState
            Get
                If Sqlite Is Nothing Then Return ConnectionState.Closed
                Return Sqlite.State
            End Get
        End Property

        Public Sub Open()
            Dim parts As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
            For Each part As String In ConnectionString.Split(";"c)
                Dim eq As Integer = part.IndexOf("="c)
                If eq > 0 Then parts(part.Substring(0, eq).Trim()) = part.Substring(eq + 1).Trim()
            Next
            Dim provider As String = ""
            parts.TryGetValue("Provider", provider)
            If Not provider.StartsWith("Microsoft.Jet", StringComparison.OrdinalIgnoreCase) AndAlso
               Not provider.StartsWith("Microsoft.ACE", StringComparison.OrdinalIgnoreCase) Then
                ' Any provider other than Jet or ACE fails here without a connection attempt, and
                ' as InvalidOperationException, whereas the real OleDbConnection tries the server
                ' and raises OleDbException when it cannot reach it.
                Throw New InvalidOperationException("[DBNETLIB][ConnectionOpen (Connect()).]SQL Server 不存在或拒绝访问。")
            End If
            Dim file As String = parts("Data Source").Replace("\"c, IO.Path.DirectorySeparatorChar)
            If Not IO.File.Exists(file) Then
                Throw New IO.FileNotFoundException("找不到文件 '" & file & "'。", file)
            End If
            JetFunctions.Register()
            Sqlite = New SqliteConnection("Data Source=" & file & ";Version=3;FailIfMissing=True;Default Timeout=30")
            Sqlite.Open()
        End Sub

        Public Function BeginTransaction() As OleDbTransaction
            ' Before Open, Sqlite is Nothing, so this throws NullReferenceException where the real
            ' class throws InvalidOperationException for a connection that is not open.
            Return New OleDbTransaction(Sqlite.BeginTransaction())
        End Function

        Public Sub Close()
            If Sqlite IsNot Nothing Then Sqlite.Close()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub
    End Class

    Public Class OleDbTransaction
        Friend Sqlite As SqliteTransaction

        Friend Sub New(ByVal tran As SqliteTransaction)
            Sqlite = tran
        End Sub

        Public Sub Commit()
            Sqlite.Commit()
        End Sub

        Public Sub Rollback()
            Sqlite.Rollback()
        End Sub
    End Class

    Public Class OleDbParameter
        Public Property ParameterName As String
        Public Property OleDbType As OleDbType
        Public Property Value As Object
    End Class

    Public Class OleDbParameterCollection
        Inherits List(Of OleDbParameter)

        Public Overloads Function Add(ByVal name As String, ByVal type As OleDbType) As OleDbParameter
            Dim p As New OleDbParameter With {.ParameterName = name, .OleDbType = type}
            Add(p)
            Return p
        End Function

        Public Function AddWithValue(ByVal name As String, ByVal value As Object) As OleDbParameter
            Dim p As New OleDbParameter With {.ParameterName = name, .Value = value}
            Add(p)
            Return p
        End Function
    End Class

    Public Class OleDbCommand
        Implements IDisposable
        Public Property CommandText As String
        ''' <summary>
        ''' Build never reads CommandType, so a StoredProcedure command sends its text as plain SQL,
        ''' unlike the real command, which calls the text as a procedure.
        ''' </summary>
        Public Property CommandType As CommandType = CommandType.Text
        Public Property Connection As OleDbConnection
        Public Property Transaction As OleDbTransaction
        Public ReadOnly Property Parameters As New OleDbParameterCollection

        Public Sub New()
        End Sub

        Public Sub New(ByVal sql As String, ByVal conn As OleDbConnection)
            CommandText = sql
            Connection = conn
        End Sub

        Public Sub New(ByVal sql As String, ByVal conn As OleDbConnection, ByVal tran As OleDbTransaction)
            Me.New(sql, conn)
            Transaction = tran
        End Sub

        Private Function Build() As SqliteCommand
            Dim names As New List(Of String)
            Dim cmd As SqliteCommand = Connection.Sqlite.CreateCommand()
            cmd.CommandText = JetSql.Translate(CommandText, names)
            If Transaction IsNot Nothing Then cmd.Transaction = Transaction.Sqlite
            ' OLE DB binds parameters by position, whatever their names.
            For i As Integer = 0 To Math.Min(names.Count, Parameters.Count) - 1
                Dim v As Object = If(Parameters(i).Value, DBNull.Value)
                ' Jet's dates are kept as text in one sortable form.
                If TypeOf v Is Date Then v = JetFunctions.DateText(CDate(v))
                cmd.Parameters.Add(New SqliteParameter(names(i), v))
            Next
            Return cmd
        End Function

        Public Function ExecuteNonQuery() As Integer
            Using cmd As SqliteCommand = Build()
                Return cmd.ExecuteNonQuery()
            End Using
        End Function

        Public Function ExecuteReader() As OleDbDataReader
            Return New OleDbDataReader(Build().ExecuteReader())
        End Function

        ''' <summary>
        ''' Dispose does nothing here, unlike the real command's; each execution builds its own
        ''' Sqlite command, and only ExecuteNonQuery disposes the one it builds.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    ''' <summary>A forward-only reader over the SQLite result, with Jet's field values.</summary>
    Public Class OleDbDataReader
        Inherits DbDataReader
        Private ReadOnly R As SqliteDataReader

        Friend Sub New(ByVal reader As SqliteDataReader)
            R = reader
        End Sub

        Default Public Overrides ReadOnly Property Item(ByVal name As String) As Object
            Get
                Return GetValue(R.GetOrdinal(name))
            End Get
        End Property
        Default Public Overrides ReadOnly Property Item(ByVal ordinal As Integer) As Object
            Get
                Return GetValue(ordinal)
            End Get
        End Property
        Public Overrides ReadOnly Property Depth As Integer
            Get
                Return R.Depth
            End Get
        End Property
        Public Overrides ReadOnly Property FieldCount As Integer
            Get
                Return R.FieldCount
            End Get
        End Property
        Public Overrides ReadOnly Property HasRows As Boolean
            Get
                Return R.HasRows
            End Get
        End Property
        Public Overrides ReadOnly Property IsClosed As Boolean
            Get
                Return R.IsClosed
            End Get
        End Property
        Public Overrides ReadOnly Property RecordsAffected As Integer
            Get
                Return R.RecordsAffected
            End Get
        End Property
        Public Overrides Sub Close()
            R.Close()
        End Sub
        Public Overrides Function Read() As Boolean
            Return R.Read()
        End Function
        Public Overrides Function NextResult() As Boolean
            Return R.NextResult()
        End Function
        Public Overrides Function GetName(ByVal ordinal As Integer) As String
            Return R.GetName(ordinal)
        End Function
        Public Overrides Function GetOrdinal(ByVal name As String) As Integer
            Return R.GetOrdinal(name)
        End Function
        Public Overrides Function GetDataTypeName(ByVal ordinal As Integer) As String
            Return R.GetDataTypeName(ordinal)
        End Function
        Public Overrides Function GetFieldType(ByVal ordinal As Integer) As Type
            Return R.GetFieldType(ordinal)
        End Function
        Public Overrides Function IsDBNull(ByVal ordinal As Integer) As Boolean
            Return R.IsDBNull(ordinal)
        End Function

        ''' <summary>The value in the column's declared type; a value that does not fit it (text in
        ''' a number column, as Jet never stores) comes back as SQLite holds it.</summary>
        Public Overrides Function GetValue(ByVal ordinal As Integer) As Object
            Try
                Return R.GetValue(ordinal)
            Catch ex As FormatException
                Return R.GetString(ordinal)
            Catch ex As InvalidCastException
                Return R.GetString(ordinal)
            End Try
        End Function
        Public Overrides Function GetValues(ByVal values() As Object) As Integer
            Dim n As Integer = Math.Min(values.Length, FieldCount)
            For i As Integer = 0 To n - 1
                values(i) = GetValue(i)
            Next
            Return n
        End Function
        Public Overrides Function GetBoolean(ByVal ordinal As Integer) As Boolean
            Return CBool(GetValue(ordinal))
        End Function
        Public Overrides Function GetByte(ByVal ordinal As Integer) As Byte
            Return CByte(GetValue(ordinal))
        End Function
        Public Overrides Function GetBytes(ByVal ordinal As Integer, ByVal dataOffset As Long, ByVal buffer() As Byte, ByVal bufferOffset As Integer, ByVal length As Integer) As Long
            Return R.GetBytes(ordinal, dataOffset, buffer, bufferOffset, length)
        End Function
        Public Overrides Function GetChar(ByVal ordinal As Integer) As Char
            Return CChar(GetValue(ordinal))
        End Function
        Public Overrides Function GetChars(ByVal ordinal As Integer, ByVal dataOffset As Long, ByVal buffer() As Char, ByVal bufferOffset As Integer, ByVal length As Integer) As Long
            Return R.GetChars(ordinal, dataOffset, buffer, bufferOffset, length)
        End Function
        Public Overrides Function GetDateTime(ByVal ordinal As Integer) As Date
            Return CDate(GetValue(ordinal))
        End Function
        Public Overrides Function GetDecimal(ByVal ordinal As Integer) As Decimal
            Return CDec(GetValue(ordinal))
        End Function
        Public Overrides Function GetDouble(ByVal ordinal As Integer) As Double
            Return CDbl(GetValue(ordinal))
        End Function
        Public Overrides Function GetFloat(ByVal ordinal As Integer) As Single
            Return CSng(GetValue(ordinal))
        End Function
        Public Overrides Function GetGuid(ByVal ordinal As Integer) As Guid
            Return R.GetGuid(ordinal)
        End Function
        Public Overrides Function GetInt16(ByVal ordinal As Integer) As Short
            Return CShort(GetValue(ordinal))
        End Function
        Public Overrides Function GetInt32(ByVal ordinal As Integer) As Integer
            Return CInt(GetValue(ordinal))
        End Function
        Public Overrides Function GetInt64(ByVal ordinal As Integer) As Long
            Return CLng(GetValue(ordinal))
        End Function
        Public Overrides Function GetString(ByVal ordinal As Integer) As String
            Return CStr(GetValue(ordinal))
        End Function
        Public Overrides Function GetSchemaTable() As DataTable
            ' As Jet's reader without KeyInfo: no key or unique columns, so DataTable.Load sets no key
            ' and the code may drop its id column.
            Dim T As DataTable = R.GetSchemaTable()
            For Each Row As DataRow In T.Rows
                Row("IsKey") = False : Row("IsUnique") = False
            Next
            Return T
        End Function
        Public Overrides Function GetEnumerator() As IEnumerator
            Return New DbEnumerator(Me)
        End Function
    End Class

    ''' <summary>Only created by the code, never filled.</summary>
    Public Class OleDbDataAdapter
    End Class

    ''' <summary>Turns the Jet SQL that the program sends into SQLite's.</summary>
    Friend Module JetSql
        Private ReadOnly Renamed As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase) From {
            {"left", "jet_left"}, {"right", "jet_right"}, {"isnull", "jet_isnull"}, {"format", "jet_format"},
            {"date", "jet_date"}, {"sum", "jet_sum"}}

        ''' <summary>Splits the text into string literals, [names] and the rest, and translates the
        ''' rest: #date# literals, ? parameters, &amp; joining text, Jet's words and functions.</summary>
        Public Function Translate(ByVal sql As String, ByVal paramNames As List(Of String)) As String
            Dim sb As New StringBuilder
            Dim i As Integer = 0
            Do While i < sql.Length
                Dim c As Char = sql(i)
                If c = "'"c Or c = """"c Then
                    Dim j As Integer = i + 1
                    Do While j < sql.Length
                        If sql(j) = c Then
                            If j + 1 < sql.Length AndAlso sql(j + 1) = c Then j += 2 : Continue Do
                            Exit Do
                        End If
                        j += 1
                    Loop
                    j = Math.Min(j, sql.Length - 1)
                    ' Jet's + beside a text literal joins text, as & does.
                    Dim Before As String = sb.ToString().TrimEnd()
                    If Before.EndsWith("+") Then sb.Length = Before.Length - 1 : sb.Append(" || ")
                    If c = "'"c Then
                        sb.Append(sql, i, j - i + 1)
                    Else
                        Dim text As String = sql.Substring(i + 1, j - i - 1).Replace("""""", """")
                        sb.Append("'").Append(text.Replace("'", "''")).Append("'")
                    End If
                    i = j + 1
                    Dim k As Integer = i
                    Do While k < sql.Length AndAlso sql(k) = " "c : k += 1 : Loop
                    If k < sql.Length AndAlso sql(k) = "+"c Then sb.Append(" ||") : i = k + 1
                ElseIf c = "["c Then
                    Dim j As Integer = sql.IndexOf("]"c, i)
                    If j < 0 Then j = sql.Length - 1
                    sb.Append(sql, i, j - i + 1)
                    i = j + 1
                ElseIf c = "#"c Then
                    Dim j As Integer = sql.IndexOf("#"c, i + 1)
                    Dim d As Date
                    If j > i AndAlso Date.TryParse(sql.Substring(i + 1, j - i - 1), CultureInfo.InvariantCulture, DateTimeStyles.None, d) Then
                        sb.Append("'").Append(d.ToString("yyyy-MM-dd HH:mm:ss")).Append("'")
                        i = j + 1
                    Else
                        sb.Append(c) : i += 1
                    End If
                ElseIf c = "?"c Then
                    paramNames.Add("@p" & paramNames.Count)
                    sb.Append("@p" & (paramNames.Count - 1))
                    i += 1
                ElseIf c = "@"c AndAlso i + 1 < sql.Length AndAlso Char.IsLetter(sql(i + 1)) Then
                    Dim m As Match = Regex.Match(sql.Substring(i), "^@\w+")
                    If m.Value.StartsWith("@@", StringComparison.Ordinal) OrElse m.Value.Equals("@identity", StringComparison.OrdinalIgnoreCase) Then
                        sb.Append(m.Value)
                    Else
                        paramNames.Add(m.Value)
                        sb.Append(m.Value)
                    End If
                    i += m.Length
                ElseIf c = "&"c Then
                    ' SQLite's || gives Null when either side is Null, whereas Jet's & treats Null
                    ' as empty text, so 'a' & Null gives 'a' in Jet and Null here.
                    sb.Append("||") : i += 1
                Else
                    Dim j As Integer = i
                    Do While j < sql.Length AndAlso "'""[#?&@".IndexOf(sql(j)) < 0
                        j += 1
                    Loop
                    If j = i Then j = i + 1
                    sb.Append(Words(sql.Substring(i, j - i)))
                    i = j
                End If
            Loop
            Return Top(AutoIncrement(sb.ToString()))
        End Function

        ''' <summary>Jet's and SQL Server's counters become SQLite's integer primary key.</summary>
        Private Function AutoIncrement(ByVal sql As String) As String
            sql = Regex.Replace(sql, "\b(autoincrement|counter|identity)\s*(\(\s*\d+\s*,\s*\d+\s*\))?(\s+primary\s+key)?", "primary key autoincrement", RegexOptions.IgnoreCase)
            sql = Regex.Replace(sql, "\b(int|integer|long)\s+primary key autoincrement", "integer primary key autoincrement", RegexOptions.IgnoreCase)
            sql = Regex.Replace(sql, "\]\s+primary key autoincrement", "] integer primary key autoincrement")
            Return sql
        End Function

        Private Function Words(ByVal part As String) As String
            part = Regex.Replace(part, "@@identity", "last_insert_rowid()", RegexOptions.IgnoreCase)
            part = Regex.Replace(part, "\bdelete\s+\*\s+from\b", "delete from", RegexOptions.IgnoreCase)
            part = Regex.Replace(part, "\bdistinctrow\b", "distinct", RegexOptions.IgnoreCase)
            part = Regex.Replace(part, "\b(\w+)\s*\(", Function(m As Match)
                                                          Dim n As String = Nothing
                                                          If Renamed.TryGetValue(m.Groups(1).Value, n) Then Return n & "("
                                                          Return m.Value
                                                      End Function)
            Return part
        End Function

        ''' <summary>SELECT TOP n … becomes SELECT … LIMIT n at the end of that select.</summary>
        Private Function Top(ByVal sql As String) As String
            Dim m As Match = Regex.Match(sql, "\bselect\s+(distinct\s+)?top\s+(\d+)\s+", RegexOptions.IgnoreCase)
            Do While m.Success
                Dim depth As Integer = 0, k As Integer = m.Index + m.Length
                Do While k < sql.Length
                    If sql(k) = "'"c Then
                        k = sql.IndexOf("'"c, k + 1)
                        If k < 0 Then k = sql.Length : Exit Do
                    ElseIf sql(k) = "("c Then
                        depth += 1
                    ElseIf sql(k) = ")"c Then
                        If depth = 0 Then Exit Do
                        depth -= 1
                    End If
                    k += 1
                Loop
                Dim head As String = "select " & m.Groups(1).Value
                ' LIMIT keeps exactly n rows, whereas Jet's TOP n also returns every row tied with
                ' the nth on the ORDER BY columns; TOP 1 over two rows with equal sort values
                ' gives one row here and two in Jet.
                sql = sql.Substring(0, m.Index) & head & sql.Substring(m.Index + m.Length, k - m.Index - m.Length) & " limit " & m.Groups(2).Value & sql.Substring(k)
                m = Regex.Match(sql, "\bselect\s+(distinct\s+)?top\s+(\d+)\s+", RegexOptions.IgnoreCase)
            Loop
            Return sql
        End Function
    End Module

    ''' <summary>The Jet functions that the program's SQL calls, as SQLite functions.</summary>
    Friend Module JetFunctions
        Private Registered As Boolean

        Public Sub Register()
            If Registered Then Return
            Registered = True
            For Each t As Type In GetType(JetFunctions).Assembly.GetTypes()
                If t.IsSubclassOf(GetType(SqliteFunction)) AndAlso t.GetCustomAttributes(GetType(SqliteFunctionAttribute), False).Length > 0 Then
                    SqliteFunction.RegisterFunction(t)
                End If
            Next
        End Sub

        Friend Function IsNull(ByVal v As Object) As Boolean
            Return v Is Nothing OrElse TypeOf v Is DBNull
        End Function

        Friend Function ToDate(ByVal v As Object) As Date
            If TypeOf v Is Date Then Return v
            Return Date.Parse(CStr(v), CultureInfo.InvariantCulture)
        End Function

        Friend Function DateText(ByVal d As Date) As String
            Return d.ToString("yyyy-MM-dd HH:mm:ss")
        End Function
    End Module

    <SqliteFunction(Name:="iif", Arguments:=3, FuncType:=FunctionType.Scalar)>
    Friend Class JetIif
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal args() As Object) As Object
            Dim c As Object = args(0)
            Return If(Not JetFunctions.IsNull(c) AndAlso CDbl(Val(c)) <> 0, args(1), args(2))
        End Function
    End Class

    ''' <summary>Jet's Sum: the sum of a money or number column is a real number (SQLite's sum of whole
    ''' numbers is whole, and the reader would type the column by it); Null over no values.</summary>
    <SqliteFunction(Name:="jet_sum", Arguments:=1, FuncType:=FunctionType.Aggregate)>
    Friend Class JetSum
        Inherits SqliteFunction
        Public Overrides Sub [Step](ByVal args() As Object, ByVal stepNumber As Integer, ByRef contextData As Object)
            If Not JetFunctions.IsNull(args(0)) Then contextData = If(contextData, 0D) + CDec(Val(args(0)))
        End Sub
        Public Overrides Function Final(ByVal contextData As Object) As Object
            Return If(contextData Is Nothing, DBNull.Value, CDbl(contextData))
        End Function
    End Class

    <SqliteFunction(Name:="jet_isnull", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Friend Class JetIsNull
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal args() As Object) As Object
            ' Returns 1 for Null, while Jet's IsNull returns True, which is -1, so a test such as
            ' IsNull(x) = -1 matches no row here.
            Return If(JetFunctions.IsNull(args(0)), 1, 0)
        End Function
    End Class

    <SqliteFunction(Name:="jet_isnull", Arguments:=2, FuncType:=FunctionType.Scalar)>
    Friend Class SqlIsNull
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal args() As Object) As Object
            Return If(JetFunctions.IsNull(args(0)), args(1), args(0))
        End Function
    End Class

    <SqliteFunction(Name:="nz", Arguments:=2, FuncType:=FunctionType.Scalar)>
    Friend Class JetNz
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal args() As Object) As Object
            Return If(JetFunctions.IsNull(args(0)), args(1), args(0))
        End Function
    End Class

    <SqliteFunction(Name:="val", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Friend Class JetVal
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal args() As Object) As Object
            If JetFunctions.IsNull(args(0)) Then Return DBNull.Value
            Return Val(CStr(args(0)))
        End Function
    End Class

    <SqliteFunction(Name:="cdate", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Friend Class JetCDate
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal args() As Object) As Object
            If JetFunctions.IsNull(args(0)) Then Return DBNull.Value
            ' Gives text in the yyyy-MM-dd HH:mm:ss form rather than a Date as Jet's CDate does;
            ' that is the form stored dates take here, so comparisons between them still order by
            ' time.
            Return JetFunctions.DateText(JetFunctions.ToDate(args(0)))
        End Function
    End Class

    <SqliteFunction(Name:="cstr", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Friend Class JetCStr
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal args() As Object) As Object
            If JetFunctions.IsNull(args(0)) Then Return DBNull.Value
            Return CStr(args(0))
        End Function
    End Class

    <SqliteFunction(Name:="cdbl", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Friend Class JetCDbl
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal args() As Object) As Object
            If JetFunctions.IsNull(args(0)) Then Return DBNull.Value
            Return CDbl(args(0))
        End Function
    End Class

    <SqliteFunction(Name:="int", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Friend Class JetInt
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal args() As Object) As Object
            If JetFunctions.IsNull(args(0)) Then Return DBNull.Value
            Return Math.Floor(CDbl(args(0)))
        End Function
    End Class

    <SqliteFunction(Name:="len", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Friend Class JetLen
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal args() As Object) As Object
            If JetFunctions.IsNull(args(0)) Then Return DBNull.Value
            Return CStr(args(0)).Length
        End Function
    End Class

    <SqliteFunction(Name:="mid", Arguments:=3, FuncType:=FunctionType.Scalar)>
    Friend Class JetMid
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal args() As Object) As Object
            If JetFunctions.IsNull(args(0)) Then Return DBNull.Value
            Return Mid(CStr(args(0)), CInt(args(1)), CInt(args(2)))
        End Function
    End Class

    <SqliteFunction(Name:="jet_left", Arguments:=2, FuncType:=FunctionType.Scalar)>
    Friend Class JetLeft
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal args() As Object) As Object
            If JetFunctions.IsNull(args(0)) Then Return DBNull.Value
            Return Left(CStr(args(0)), CInt(args(1)))
        End Function
    End Class

    <SqliteFunction(Name:="jet_right", Arguments:=2, FuncType:=FunctionType.Scalar)>
    Friend Class JetRight
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal args() As Object) As Object
            If JetFunctions.IsNull(args(0)) Then Return DBNull.Value
            Return Right(CStr(args(0)), CInt(args(1)))
        End Function
    End Class

    <SqliteFunction(Name:="instr", Arguments:=2, FuncType:=FunctionType.Scalar)>
    Friend Class JetInStr
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal args() As Object) As Object
            If JetFunctions.IsNull(args(0)) OrElse JetFunctions.IsNull(args(1)) Then Return DBNull.Value
            Return InStr(CStr(args(0)), CStr(args(1)), CompareMethod.Text)
        End Function
    End Class

    <SqliteFunction(Name:="ucase", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Friend Class JetUCase
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal args() As Object) As Object
            If JetFunctions.IsNull(args(0)) Then Return DBNull.Value
            Return CStr(args(0)).ToUpperInvariant()
        End Function
    End Class

    <SqliteFunction(Name:="now", Arguments:=0, FuncType:=FunctionType.Scalar)>
    Friend Class JetNow
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal args() As Object) As Object
            ' Now gives the current time as text to the second rather than a Date value as in Jet,
            ' in the same form as stored dates.
            Return JetFunctions.DateText(Now)
        End Function
    End Class

    <SqliteFunction(Name:="jet_date", Arguments:=0, FuncType:=FunctionType.Scalar)>
    Friend Class JetDate
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal args() As Object) As Object
            ' Jet's Date() here is today at 00:00:00 as text, not a Date value.
            Return JetFunctions.DateText(Today)
        End Function
    End Class

    <SqliteFunction(Name:="year", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Friend Class JetYear
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal args() As Object) As Object
            If JetFunctions.IsNull(args(0)) Then Return DBNull.Value
            Return JetFunctions.ToDate(args(0)).Year
        End Function
    End Class

    <SqliteFunction(Name:="month", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Friend Class JetMonth
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal args() As Object) As Object
            If JetFunctions.IsNull(args(0)) Then Return DBNull.Value
            Return JetFunctions.ToDate(args(0)).Month
        End Function
    End Class

    <SqliteFunction(Name:="day", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Friend Class JetDay
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal args() As Object) As Object
            If JetFunctions.IsNull(args(0)) Then Return DBNull.Value
            Return JetFunctions.ToDate(args(0)).Day
        End Function
    End Class

    <SqliteFunction(Name:="dateadd", Arguments:=3, FuncType:=FunctionType.Scalar)>
    Friend Class JetDateAdd
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal args() As Object) As Object
            If JetFunctions.IsNull(args(2)) Then Return DBNull.Value
            ' The result is text in the stored date form, not a Date as Jet's DateAdd returns.
            Return JetFunctions.DateText(DateAdd(CStr(args(0)), CDbl(args(1)), JetFunctions.ToDate(args(2))))
        End Function
    End Class

    <SqliteFunction(Name:="datediff", Arguments:=3, FuncType:=FunctionType.Scalar)>
    Friend Class JetDateDiff
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal args() As Object) As Object
            If JetFunctions.IsNull(args(1)) OrElse JetFunctions.IsNull(args(2)) Then Return DBNull.Value
            Return DateDiff(CStr(args(0)), JetFunctions.ToDate(args(1)), JetFunctions.ToDate(args(2)))
        End Function
    End Class

    <SqliteFunction(Name:="jet_format", Arguments:=2, FuncType:=FunctionType.Scalar)>
    Friend Class JetFormat
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal args() As Object) As Object
            If JetFunctions.IsNull(args(0)) Then Return DBNull.Value
            Dim v As Object = args(0)
            Dim d As Date
            ' Dates come back from SQLite as text, so text that parses as a date is turned back
            ' into a Date first; without this a date format string would be applied to plain text
            ' and not to a date as in Jet.
            If TypeOf v Is String AndAlso Date.TryParse(CStr(v), CultureInfo.InvariantCulture, DateTimeStyles.None, d) Then v = d
            Return Format(v, CStr(args(1)))
        End Function
    End Class
End Namespace
