Option Compare Text
Imports System.Data.OleDb

Partial Public Class FrmSet_In_old_mdb
    Inherits System.Windows.Forms.Form

    Private Sub btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnclose.Click
        Close()
    End Sub

    Private Sub Btntestsql_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btntestsql.Click
        If Test_Link_SQL(TxtSQLServerName.Text, TxtSQLDBname.Text, TxtSQLUsername.Text, TxtSQLPassword.Text) Then
            MessageBox.Show("打开成功！", "成功", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            MessageBox.Show("打开失败！", "失败", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    Private Sub BtnCls_All_Data_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCls_All_Data.Click
        MyProg.Cls_ALL_data()
    End Sub

    Private Sub BtnBak_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBak.Click
        ' The path is shown only when Bak_Db returns True; on False nothing is reported here.
        If Mdb_Bak.mdb_bak.Bak_Db(LOC_Str_bakdbpath) Then
            MessageBox.Show("数据已备份到: " & vbCrLf & vbCrLf & LOC_Str_bakdbpath)
        End If
    End Sub

    Private Sub btnfrom_jxc_soft_in_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnfrom_jxc_soft_in.Click
        ' Using disposes the import form once its modal dialog has closed.
        Using Frm As New Frmset_in_old_jxcsoft_mdb
            Frm.ShowDialog()
        End Using
    End Sub

#Region "盘点单 转仓单 报损单 报溢单"
    ''' <summary>
    ''' The four document tables share IN_Dj_Table and differ only by table name, which must be the
    ''' same in both databases.
    ''' </summary>
    Private Function IN_KCPDD(ByVal olddb As MyDB) As Boolean
        Return IN_Dj_Table(olddb, "盘点单")
    End Function

    Private Function IN_KCZCD(ByVal olddb As MyDB) As Boolean
        Return IN_Dj_Table(olddb, "转仓单")
    End Function

    Private Function IN_KCBSD(ByVal olddb As MyDB) As Boolean
        Return IN_Dj_Table(olddb, "报损单")
    End Function

    Private Function IN_KCBYD(ByVal olddb As MyDB) As Boolean
        Return IN_Dj_Table(olddb, "报溢单")
    End Function

    ''' <summary>
    ''' Copies the lines of one document table of the old database, those dated on or after the
    ''' start date where the table has a 日期, into the same table here: the columns both tables
    ''' hold. Stock is not touched; it comes in with the stock ledger (IN_KCDTB).
    ''' </summary>
    Private Function IN_Dj_Table(ByVal olddb As MyDB, ByVal Table As String) As Boolean
        Dim rw As Integer = 0
        Dim Old_Rd As OleDbDataReader = Nothing
        Try
            Dim Where As String = ""
            ' Without a 日期 column in the old table, Where stays empty and every row is copied
            ' regardless of the start date.
            If olddb.DB_Field_Check_exist(Table, "日期") Then Where = " where 日期 >= ###" & DTPrq.Value.ToString(OC_format_DateTime) & "###"
            ' The count fills the 总数 cell of a new progress row so the user sees the total before
            ' copying starts.
            olddb.RunSql("select count(*) as spnum from " & Table & Where, Old_Rd)
            Old_Rd.Read()
            dr = dt.NewRow
            dr("项目") = Table
            dr("总数") = Old_Rd.Item("spnum")
            dr("进度") = 0
            dt.Rows.Add(dr)
            dgv.CurrentCell = dgv.Rows(dgv.Rows.Count - 1).Cells(0)
            Old_Rd.Close()

            olddb.RunSql("select * from " & Table & Where, Old_Rd)
            ' Cols keeps ordinals of old columns that also exist in the current table, skipping
            ' id. For example, old columns id, 单号, 数量 and 旧列, with 旧列 absent here, give Col_Names
            ' "[单号],[数量]".
            Dim Cols As New List(Of Integer)
            For i As Integer = 0 To Old_Rd.FieldCount - 1
                If Old_Rd.GetName(i) <> "id" AndAlso CNmain.DB_Field_Check_exist(Table, Old_Rd.GetName(i)) Then Cols.Add(i)
            Next
            Dim Col_Names As String = String.Join(",", Cols.Select(Function(i) "[" & Old_Rd.GetName(i) & "]"))
            While Old_Rd.Read
                rw = rw + 1
                dgv.Rows(dgv.Rows.Count - 1).Cells("进度").Value = rw
                If (rw / 50 = Int(rw / 50)) Then Application.DoEvents()
                ' Values are taken in the same order as Cols, so each value lines up with its
                ' bracketed name in Col_Names.
                CNmain.RunSql_Para_Insert(Table, Col_Names, Cols.Select(Function(i) Old_Rd(i)).ToArray)
            End While
            Return True
        Catch ex As Exception
            MessageBox.Show("导入" & Table & "失败！" & vbCrLf & ex.Message)
            Return False
        Finally
            If Not IsNothing(Old_Rd) Then Old_Rd.Close()
        End Try
    End Function
#End Region
End Class
