' Stores and reads name/value settings in the 新系统设置 table through CNmain, and loads per-column
' grid display settings from 表格格式 through CNsys into shared module arrays. A write tries an update
' first and inserts only when no row changed, so one call both creates and replaces a setting. A
' read returns an empty string when the name is missing or an error occurs, and any error is first
' shown in a message box. Column settings are refilled from index zero on each call, and
' ColName_num ends as the count of rows read.
Option Compare Text
Option Explicit On
Imports System.Data.OleDb
Imports WindowsApplication1.MyProg

#Region " 读系统表 "
Partial Module Mdl_读系统表

#Region " 系统信息 "
    ''' <summary>
    ''' The affected-row count that the update returns in AD_int decides whether an insert follows.
    ''' Single quotes are doubled so the SQL text stays valid, e.g. the value it's is sent as it''s.
    ''' Returns False only when an exception was caught.
    ''' </summary>
    Public Function write_sysinfo_simp_para(ByVal Para_name As String, ByVal Para_Val As String) As Boolean
        Try
            SQLstr = New System.Text.StringBuilder
            SQLstr.Append("update  [新系统设置] set 值 = '") _
                            .Append(Replace(Para_Val, "'", "''")) _
                            .Append("' where 参数名='") _
                            .Append(Replace(Para_name, "'", "''")) _
                            .Append("'")
            Dim AD_int As Integer
            CNmain.RunSql(SQLstr.ToString, AD_int)
            ' Zero rows affected means no row with this name exists yet, so the insert creates it.
            If AD_int < 1 Then
                SQLstr = New System.Text.StringBuilder
                SQLstr.Append("insert into  [新系统设置] (参数名,值) values ('") _
                            .Append(Replace(Para_name, "'", "''")) _
                            .Append("','") _
                            .Append(Replace(Para_Val, "'", "''")) _
                            .Append("')")
                CNmain.RunSql(SQLstr.ToString)
            End If
            Return True
        Catch ex As Exception
            MsgBox(ex.Message, 16)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Returns the 值 of the named setting, or "" when no row matches or an error occurs.
    ''' </summary>
    Public Function Read_sysinfo_simp_para(ByVal Para_name As String) As String
        Dim myreader As OleDbDataReader = Nothing
        Try
            CNmain.RunSql("select 参数名,值 from 新系统设置 where 参数名='" + Replace(Para_name, "'", "''") + "'", myreader)
            If Not myreader.HasRows Then Return ""
            ' Several 提示 rows may exist, so the first non-empty value is returned, and "" is
            ' returned if all are empty.
            If Para_name = "提示" Then
                Do While (myreader.Read)
                    If OC_DbFiledVal_Ret_StrVal(myreader("值")) <> "" Then
                        Return (OC_DbFiledVal_Ret_StrVal(myreader("值")))
                    End If
                Loop
            Else
                ' Any other name uses only the first matching row, even when duplicates exist.
                myreader.Read()
                Return (OC_DbFiledVal_Ret_StrVal(myreader("值")))
            End If
            Return ""
        Catch ex As Exception
            MsgBox(ex.Message, 16)
            Return ""
        Finally
            ' Closing here releases the reader on every return path, including the early returns
            ' inside the Try.
            If Not IsNothing(myreader) Then myreader.Close()
        End Try
    End Function
#End Region

#Region " 读取初始表格列宽定义 "
    ''' <summary>
    ''' Fills ColName, ColName_Alig, ColName_format and ColName_width in parallel, one shared index
    ''' per row of 表格格式.
    ''' </summary>
    Public Sub Read_DGV_Alig_Format_Width() '读取初始表格列宽定义
        Dim myReader As OleDbDataReader = Nothing
        Dim StrCmp As String

        Try
            CNsys.RunSql("select * from 表格格式 ", myReader)
            ' Resetting the counter makes each call overwrite from index zero instead of
            ' appending.
            ColName_num = 0
            While (myReader.Read())
                ColName(ColName_num) = OC_DbFiledVal_Ret_StrVal(myReader("名称"))
                ColName_Alig(ColName_num) = OC_DbFiledVal_Ret_StrVal(myReader("对齐"))
                ColName_format(ColName_num) = OC_DbFiledVal_Ret_StrVal(myReader("格式"))
                ColName_width(ColName_num) = OC_DbFiledVal_Ret_IntegetVal(myReader("列宽"))

                ' Format text that names one of these symbols is replaced by that symbol's value,
                ' and any other text is kept as written. Upper-casing both sides makes the match
                ' ignore case, e.g. oc_format_num matches OC_format_Num.
                StrCmp = ColName_format(ColName_num).ToUpper
                Select Case StrCmp
                    Case "OC_format_ZK_Xsd_Per".ToUpper
                        ColName_format(ColName_num) = OC_format_ZK_Xsd_Per
                    Case "OC_format_ZK_Xsd".ToUpper
                        ColName_format(ColName_num) = OC_format_ZK_Xsd
                    Case "OC_format_Num".ToUpper
                        ColName_format(ColName_num) = OC_format_Num
                    Case "OC_format_Lsh".ToUpper
                        ColName_format(ColName_num) = OC_format_Lsh
                    Case "OC_format_DateTime".ToUpper
                        ColName_format(ColName_num) = OC_format_DateTime
                    Case "OC_format_Date".ToUpper
                        ColName_format(ColName_num) = OC_format_Date
                    Case "LOA_Str_dj_xsd".ToUpper
                        ColName_format(ColName_num) = LOA_Str_dj_xsd
                End Select
                ' The count advances for every row, whether or not its format was recognised.
                ColName_num = ColName_num + 1
            End While

        Catch ex As Exception
            MessageBox.Show("读取初始表格列宽定义出错！" & vbCrLf & ex.Message)
        Finally
            If Not IsNothing(myReader) Then
                myReader.Close()
            End If
        End Try
    End Sub
#End Region

End Module
#End Region
