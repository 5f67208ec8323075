' Keeps a copy of a document still being edited in the 临时单据 table on CNsys, one row per grid line,
' keyed by the 生成日期 string Djbh_RQ and the row number 序号. When LOC_Int_pfjh_tempfile is 0 every
' method returns at once without touching the table: True from the writers and Nothing from
' Read_Other. Re_Creat_ALL rebuilds the whole set from the grid through Del_ALL and Add_Rec, while
' the Chg_ methods and Del_Rec follow single edits. Read_Other hands another document's rows back
' and deletes them. Failures show a message box and return False or Nothing instead of throwing.
Option Compare Text

Namespace MyTempSave
Module Mdl_临时文件

    ''' <summary>
    ''' Values are concatenated into the insert text; CStr of the Boolean TH_Flag gives True or
    ''' False, written unquoted.
    ''' </summary>
    Function Add_Rec(ByVal Stu_TempSave As _TempSave) As Boolean
        If LOC_Int_pfjh_tempfile = 0 Then Return True

        Try
            Dim Sqlstr As String

            Sqlstr = "insert into 临时单据 (生成日期,单位名称,业务类型,仓库,序号,商品编号,数量,单价,折扣,退货) values ('" & Replace(Stu_TempSave.Djbh_RQ, "'", "''") & "','" &
                      Replace(Stu_TempSave.dwmc, "'", "''") & "','" & Replace(Stu_TempSave.Ywlx, "'", "''") & "','" & Replace(Stu_TempSave.Ck, "'", "''") & "'," & CStr(Stu_TempSave.RowNum) & ",'" & Replace(Stu_TempSave.Spbh, "'", "''") & "'," &
                      CStr(Stu_TempSave.SL) & "," & CStr(Stu_TempSave.Dj) & "," & CStr(Stu_TempSave.ZK) & "," & CStr(Stu_TempSave.TH_Flag) & ")"

            CNsys.RunSql(Sqlstr)
            Return True
        Catch ex As Exception
            MessageBox.Show("临时记录增加失败" & vbCrLf & ex.Message)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Deletes every row under Djbh_RQ, then inserts one per grid row so the table mirrors the
    ''' grid; an Add_Rec failure shows its own message, but the loop continues.
    ''' </summary>
    Function Re_Creat_ALL(ByVal Djbh_RQ As String, ByVal dwmc As String, ByVal Ck As String, ByVal Ywlx As String, ByVal TH_Flag As Boolean, ByRef DGV As DataGridView) As Boolean
        If LOC_Int_pfjh_tempfile = 0 Then Return True

        Try
            Dim mytmp_save As _TempSave
            Dim row As DataGridViewRow

            Del_ALL(Djbh_RQ)
            mytmp_save.Djbh_RQ = Djbh_RQ
            mytmp_save.dwmc = dwmc
            mytmp_save.Ywlx = Ywlx
            mytmp_save.Ck = Ck
            mytmp_save.TH_Flag = TH_Flag
            For Each row In DGV.Rows
                mytmp_save.RowNum = row.Cells.Item("序号").Value
                mytmp_save.Spbh = row.Cells.Item("商品编号").Value

                ' Reset on every row so that document types whose grid has no price columns store
                ' 0 for price and discount.
                mytmp_save.Dj = 0
                mytmp_save.ZK = 0

                ' Each quantity-only document type keeps its quantity in a differently named
                ' column; any other type reads 数量, 单价 and 折扣.
                Select Case Ywlx
                    Case YwDj_Type.Bs_zsd
                        mytmp_save.SL = row.Cells.Item("报损数量").Value
                    Case YwDj_Type.By_zsd
                        mytmp_save.SL = row.Cells.Item("报溢数量").Value
                    Case YwDj_Type.Db_zsd
                        mytmp_save.SL = row.Cells.Item("调拨数量").Value
                    Case YwDj_Type.Pd_zsd
                        mytmp_save.SL = row.Cells.Item("盘点数量").Value
                    Case YwDj_Type.Zc_zsd
                        mytmp_save.SL = row.Cells.Item("数量").Value
                    Case Else
                        mytmp_save.SL = row.Cells.Item("数量").Value
                        mytmp_save.Dj = row.Cells.Item("单价").Value
                        mytmp_save.ZK = row.Cells.Item("折扣").Value
                End Select
                Add_Rec(mytmp_save)
            Next

            Re_Creat_ALL = True
        Catch ex As Exception
            MessageBox.Show("临时记录删除全部记录失败" & vbCrLf & ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Changes one row, found by Djbh_RQ and 序号, and also writes the statement text to the console.
    ''' </summary>
    Function Chg_SL_DJ_ZK(ByVal Djbh_RQ As String, ByVal RowNum As Integer, NewSL As Decimal, NewDJ As Decimal, NewZK As Decimal) As Boolean
        If LOC_Int_pfjh_tempfile = 0 Then Return True
        Try
            Dim Sqlstr As String
            Sqlstr = "update 临时单据 set 数量=" & CStr(NewSL) & " , 单价=" & CStr(NewDJ) & " , 折扣=" & CStr(NewZK) &
                        " where 生成日期= '" & Replace(Djbh_RQ, "'", "''") & "' and  序号=" & CStr(RowNum)
            Console.WriteLine(Sqlstr)
            CNsys.RunSql(Sqlstr)
            Return True
        Catch ex As Exception
            MessageBox.Show("临时记录更改记录失败" & vbCrLf & ex.Message)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Updates every row under Djbh_RQ, not a single line.
    ''' </summary>
    Function Chg_dwmc(ByVal Djbh_RQ As String, ByVal NewDwmc As String) As Boolean
        If LOC_Int_pfjh_tempfile = 0 Then Return True
        Try
            Dim Sqlstr As String
            Sqlstr = "update 临时单据 set 单位名称='" & Replace(NewDwmc, "'", "''") & "' where 生成日期='" & Replace(Djbh_RQ, "'", "''") & "' "
            CNsys.RunSql(Sqlstr)
            Return True
        Catch ex As Exception
            MessageBox.Show("临时记录更改单位名称失败" & vbCrLf & ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Like Chg_dwmc, changes 仓库 on all rows of the document at once.
    ''' </summary>
    Function Chg_CK(ByVal Djbh_RQ As String, ByVal NewCk As String) As Boolean
        If LOC_Int_pfjh_tempfile = 0 Then Return True
        Try
            Dim Sqlstr As String
            Sqlstr = "update 临时单据 set 仓库='" & Replace(NewCk, "'", "''") & "' where 生成日期='" & Replace(Djbh_RQ, "'", "''") & "' "
            CNsys.RunSql(Sqlstr)
            Return True
        Catch ex As Exception
            MessageBox.Show("临时记录更改单位名称失败" & vbCrLf & ex.Message)
            Return False
        End Try
    End Function


    Function Del_Rec(ByVal Djbh_RQ As String, ByVal RowNum As Integer) As Boolean
        If LOC_Int_pfjh_tempfile = 0 Then Return True

        Try
            Dim Sqlstr As String
            Sqlstr = "delete * from 临时单据 where 生成日期='" & Replace(Djbh_RQ, "'", "''") & "' and  序号=" & CStr(RowNum)
            CNsys.RunSql(Sqlstr)

            ' Closing the gap keeps 序号 contiguous: deleting row 3 of rows 1 to 5 turns 4 into 3
            ' and 5 into 4, so later calls by row number reach the intended line.
            Sqlstr = "update 临时单据 set 序号=序号-1 where 生成日期='" & Replace(Djbh_RQ, "'", "''") & "' and  序号>" & CStr(RowNum)
            CNsys.RunSql(Sqlstr)

            Return True
        Catch ex As Exception
            MessageBox.Show("临时记录删除记录失败" & vbCrLf & ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Re_Creat_ALL calls this before reinserting the grid rows.
    ''' </summary>
    Function Del_ALL(ByVal Djbh_RQ As String) As Boolean
        If LOC_Int_pfjh_tempfile = 0 Then Return True
        Try
            Dim Sqlstr As String
            Sqlstr = "delete * from 临时单据 where 生成日期='" & Replace(Djbh_RQ, "'", "''") & "'"
            CNsys.RunSql(Sqlstr)
            Return True
        Catch ex As Exception
            MessageBox.Show("临时记录删除全部记录失败" & vbCrLf & ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Reads back the rows kept for the last other window of type Ywlx (receipt or return as
    ''' TH_Flag says) that closed without saving them, in row order, and removes them from
    ''' 临时单据 (the window that takes them keeps its own copy). Nothing when there are none.
    ''' </summary>
    Function Read_Other(ByVal Djbh_RQ As String, ByVal Ywlx As String, ByVal TH_Flag As Boolean) As DataTable
        If LOC_Int_pfjh_tempfile = 0 Then Return Nothing
        Try
            ' max over the 生成日期 text picks the greatest key among other documents with the same
            ' type and return flag; the current document's own Djbh_RQ is excluded.
            Dim Last As Object = CNsys.RunSql_Para_Scalar("select max(生成日期) from 临时单据 where 业务类型=? and 退货=? and 生成日期<>?", Ywlx, TH_Flag, Djbh_RQ)
            If IsNothing(Last) OrElse IsDBNull(Last) Then Return Nothing
            Dim Dt As DataTable = CNsys.RunSql_Para_Table("select * from 临时单据 where 生成日期=? order by 序号", Last)
            ' The rows are already held in Dt, so deleting them afterwards means each saved set is
            ' handed back only once.
            CNsys.RunSql_Para("delete from 临时单据 where 生成日期=?", Last)
            Return Dt
        Catch ex As Exception
            MessageBox.Show("临时记录读取失败" & vbCrLf & ex.Message)
            Return Nothing
        End Try
    End Function

End Module
End Namespace
