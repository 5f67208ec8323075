Option Compare Text
Imports System.Data.OleDb
''' <summary>
''' The program's one way to its databases: an OLE DB connection to an Access file ("access") or a
''' SQL Server ("sqlserveroledb"), the transaction that BeginTransaction starts, and the schema
''' helpers that the upgrade uses. Every failure is thrown to the caller.
''' </summary>
Public Class MyDB
    Public ConnString As String
    Private DbType As String = "access"
    Private Conn As OleDbConnection
    Private Tran As OleDbTransaction

    Public Function OpenDb(ByVal NewDbType As String, ByVal DbName As String, ByVal UserName As String, ByVal Password As String, ByVal ServerName As String) As Boolean
        Close()
        DbType = NewDbType
        If DbType = "access" Then
            ConnString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & DbName & ";User ID=" & IIf(UserName = "", "admin", UserName) & ";Jet OLEDB:Database Password=" & Password
        Else
            ConnString = "Provider=SQLOLEDB;Data Source=" & ServerName & ";Initial Catalog=" & DbName & ";User ID=" & UserName & ";Password=" & Password
        End If
        Conn = New OleDbConnection(ConnString)
        Conn.Open()
        Return True
    End Function

    Public ReadOnly Property State() As ConnectionState
        Get
            If Conn Is Nothing Then Return ConnectionState.Closed
            Return Conn.State
        End Get
    End Property

    Public Sub Close()
        If Conn IsNot Nothing Then Conn.Close()
        Conn = Nothing
        Tran = Nothing
    End Sub

    ''' <summary>Date literals are written ###date###: # for Access, ' for SQL Server.</summary>
    Private Function NewCommand(ByVal SQLstr As String, ByVal ParamArray Values() As Object) As OleDbCommand
        Dim Cmd As New OleDbCommand(SQLstr.Replace("###", IIf(DbType = "access", "#", "'")), Conn, Tran)
        For Each Value As Object In Values
            Cmd.Parameters.AddWithValue("?", Value)
        Next
        Return Cmd
    End Function

    Public Sub RunSql(ByVal SQLstr As String)
        NewCommand(SQLstr).ExecuteNonQuery()
    End Sub

    ''' <summary>Runs an update, insert or delete and gives the number of rows it changed.</summary>
    Public Sub RunSql(ByVal SQLstr As String, ByRef Rows As Integer)
        Rows = NewCommand(SQLstr).ExecuteNonQuery()
    End Sub

    Public Sub RunSql(ByVal SQLstr As String, ByRef Reader As OleDbDataReader)
        Reader = NewCommand(SQLstr).ExecuteReader()
    End Sub

    ''' <summary>Runs SQL whose values are ? parameters, given in order; gives the rows changed.</summary>
    Public Function RunSql_Para(ByVal SQLstr As String, ByVal ParamArray Values() As Object) As Integer
        Return NewCommand(SQLstr, Values).ExecuteNonQuery()
    End Function

    ''' <summary>Runs a select whose values are ? parameters, given in order.</summary>
    Public Function RunSql_Para_Reader(ByVal SQLstr As String, ByVal ParamArray Values() As Object) As OleDbDataReader
        Return NewCommand(SQLstr, Values).ExecuteReader()
    End Function

    ''' <summary>The first column of the first row of a ? parameter select, Nothing when there is no row.</summary>
    Public Function RunSql_Para_Scalar(ByVal SQLstr As String, ByVal ParamArray Values() As Object) As Object
        Using Reader As OleDbDataReader = RunSql_Para_Reader(SQLstr, Values)
            If Not Reader.Read() Then Return Nothing
            Return Reader(0)
        End Using
    End Function

    ''' <summary>Loads a ? parameter select into a DataTable.</summary>
    Public Function RunSql_Para_Table(ByVal SQLstr As String, ByVal ParamArray Values() As Object) As DataTable
        Dim Dt As New DataTable
        Using Reader As OleDbDataReader = RunSql_Para_Reader(SQLstr, Values)
            Dt.Load(Reader)
        End Using
        Return Dt
    End Function

    ''' <summary>Inserts one row: Cols is the comma list of columns, Values their values in that order.</summary>
    Public Function RunSql_Para_Insert(ByVal Table As String, ByVal Cols As String, ByVal ParamArray Values() As Object) As Integer
        Dim Marks As String = String.Join(",", Enumerable.Repeat("?", Cols.Split(","c).Length))
        Return RunSql_Para("insert into [" & Table & "] (" & Cols & ") values (" & Marks & ")", Values)
    End Function

    Public Sub BeginTransaction()
        Tran = Conn.BeginTransaction()
    End Sub

    Public Sub Commit()
        Tran.Commit()
        Tran = Nothing
    End Sub

    Public Sub Rollback()
        If Tran IsNot Nothing Then Tran.Rollback()
        Tran = Nothing
    End Sub

    Public Function DB_Table_Check_exist(ByVal TableName As String) As Boolean
        Try
            RunSql("select * from [" & TableName & "] where 1=0")
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Function DB_Field_Check_exist(ByVal TableName As String, ByVal FieldName As String) As Boolean
        Dim Reader As OleDbDataReader = Nothing
        Try
            RunSql("select * from [" & TableName & "] where 1=0", Reader)
            For i As Integer = 0 To Reader.FieldCount - 1
                If Reader.GetName(i) = FieldName Then Return True
            Next
            Return False
        Catch ex As Exception
            Return False
        Finally
            If Reader IsNot Nothing Then Reader.Close()
        End Try
    End Function

    ''' <summary>Creates the table from the column names and their types, both held from index 1.</summary>
    Public Sub DB_Table_add(ByVal TableName As String, ByVal Cells() As String, ByVal AddCells() As String)
        Dim SQLstr As New System.Text.StringBuilder("create table [" & TableName & "] (")
        For i As Integer = 1 To UBound(Cells)
            If i > 1 Then SQLstr.Append(",")
            SQLstr.Append("[").Append(Cells(i)).Append("] ").Append(AddCells(i))
        Next
        RunSql(SQLstr.Append(")").ToString)
    End Sub

    Public Sub DB_field_add(ByVal TableName As String, ByVal FieldName As String, ByVal FieldType As String)
        RunSql("alter table [" & TableName & "] add [" & FieldName & "] " & FieldType)
    End Sub
End Class
