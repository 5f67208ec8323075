Option Compare Text
Imports WindowsApplication1.MyProg.Mdl_公共子程序
Imports WindowsApplication1.MyVal

''' <summary>The shared helpers that every part calls.</summary>
Public Class SharedCodeTests
    <Fact>
    Public Sub Value_readers_turn_DBNull_text_and_numbers_into_values()
        ' DBNull reads as an empty string, 0, False or OC_Min_Date, depending on the reader.
        Assert.Equal("", OC_DbFiledVal_Ret_StrVal(DBNull.Value))
        Assert.Equal("12", OC_DbFiledVal_Ret_StrVal(12))
        Assert.Equal(0D, OC_DbFiledVal_Ret_DecimalVal(DBNull.Value))
        ' Text that is not a number gives 0 rather than an error, while "3.5" parses to 3.5.
        Assert.Equal(0D, OC_DbFiledVal_Ret_DecimalVal("abc"))
        Assert.Equal(3.5D, OC_DbFiledVal_Ret_DecimalVal("3.5"))
        Assert.Equal(4, OC_DbFiledVal_Ret_IntegetVal(4.0R))
        Assert.Equal(7L, OC_DbFiledVal_Ret_LongVal(7D))
        Assert.False(OC_DbFiledVal_Ret_BooleanVal(DBNull.Value))
        Assert.True(OC_DbFiledVal_Ret_BooleanVal(1L))
        Assert.Equal(OC_Min_Date, OC_DbFiledVal_Ret_DateVal(DBNull.Value))
        ' Unparseable text falls back to OC_Min_Date, as DBNull does.
        Assert.Equal(OC_Min_Date, OC_DbFiledVal_Ret_DateVal("不是日期"))
        Assert.Equal(#3/1/2026#, OC_DbFiledVal_Ret_DateVal("2026-03-01"))
        ' Escaping with OC_Str_Rules_BZ_to_zy and undoing with OC_Str_Rules_BZ_to_char returns the
        ' line break and the trailing backslash unchanged.
        Assert.Equal("一行" & vbCrLf & "两行\", OC_Str_Rules_BZ_to_char(OC_Str_Rules_BZ_to_zy("一行" & vbCrLf & "两行\")))
    End Sub

    <Fact>
    Public Sub Two_documents_of_one_type_get_consecutive_numbers()
        Open_Dbs()
        ' With the second argument False the next number is only shown; with True it is taken. So
        ' the first take equals the number shown.
        Dim Shown As String = MyDJBH.Mdl_单据编号.GetORSet_New_Djbh(YwDj_Type.Lsd, False, False)
        Dim First As String = MyDJBH.Mdl_单据编号.GetORSet_New_Djbh(YwDj_Type.Lsd, True, False)
        Dim Second As String = MyDJBH.Mdl_单据编号.GetORSet_New_Djbh(YwDj_Type.Lsd, True, False)
        ' Showing the next number does not use it up.
        Assert.Equal(Shown, First)
        Assert.StartsWith(Now.ToString("yyyyMMdd"), First)
        ' A number is the date as yyyyMMdd followed by a counter. The second take's counter is one
        ' above the first's.
        Assert.Equal(CLng(First.Substring(8)) + 1, CLng(Second.Substring(8)))
        ' Another type has its own counter.
        Assert.Equal(First, MyDJBH.Mdl_单据编号.GetORSet_New_Djbh(YwDj_Type.Pf_zsd, True, False))
    End Sub

    <Fact>
    Public Sub Grid_is_filled_from_a_reader_with_numbers_and_a_sum_row()
        Open_Dbs()
        Using F As New Form, Dgv As New DataGridView
            F.Controls.Add(Dgv)
            F.Show()
            Dim Grid As New Class_SQLRD_DT_DGV
            ' The reader returns two rows: 毛巾 at 2.5 and 牙刷 at 4.
            Grid.T_SQLreader = CNmain.RunSql_Para_Reader("select '毛巾' as 商品名称, 2.5 as 金额 union all select '牙刷', 4")
            Grid.T_Dt = New DataTable
            Grid.T_Dgv = Dgv
            ' T_Add_NO puts a 序号 column first, numbered from 1. The sum row's label goes in the
            ' T_Sumcol_Text column, and each T_Sumcol_hjcols column is summed.
            Grid.T_Add_NO = True
            Grid.T_Sumcol_Text = "商品名称"
            Grid.T_Sumcol_hjcols = New String() {"金额"}
            Assert.True(Grid.OC_Sqlrd_To_Dgv())
            ' Two data rows plus the sum row make 3; the grid's new row is not counted.
            Assert.Equal(3, Dgv.Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow))
            Assert.Equal("序号", Dgv.Columns(0).Name)
            Assert.Equal(2, CInt(Dgv.Rows(1).Cells("序号").Value))
            Assert.Equal("合计", Dgv.Rows(2).Cells("商品名称").Value)
            ' The sum row holds 2.5 + 4 = 6.5.
            Assert.Equal(6.5D, CDec(Dgv.Rows(2).Cells("金额").Value))
        End Using
    End Sub
End Class

''' <summary>Employees' rights, and another employee's authorisation through frmenter.</summary>
Public Class RightsTests
    <Fact>
    Public Sub Employee_has_only_the_rights_given_and_the_administrator_all()
        Open_Dbs()
        CNmain.RunSql("insert into 员工信息 (工号,姓名,密码,门店名称,管理员,停用) values ('0002','收银员','123','总店',0,0)")
        CNmain.RunSql("insert into 员工权限 (工号,权限) values ('0002','零售退货')")
        ' 0003 is an administrator but has 停用 set to 1.
        CNmain.RunSql("insert into 员工信息 (工号,姓名,密码,管理员,停用) values ('0003','离职','',1,1)")
        Assert.True(MyYgxx.Mdl_相关函数_员工.OC_Check_Ygqx("零售退货", False, "0002"))
        Assert.False(MyYgxx.Mdl_相关函数_员工.OC_Check_Ygqx("零售_取消交易", False, "0002"))
        ' 0001, the administrator, has 零售_取消交易 without any row in 员工权限.
        Assert.True(MyYgxx.Mdl_相关函数_员工.OC_Check_Ygqx("零售_取消交易", False, "0001"))
        ' 0003 is refused even the right that 0002 holds.
        Assert.False(MyYgxx.Mdl_相关函数_员工.OC_Check_Ygqx("零售退货", False, "0003"))
        ' The signed-in employee is asked when no 工号 is given, and a refusal is shown.
        OC_Curr_Gh = "0002"
        Using Answers As New Dialogs
            ' With no 工号 given, OC_Curr_Gh is checked. True makes the refusal show, and its text
            ' names the right.
            Assert.False(MyYgxx.Mdl_相关函数_员工.OC_Check_Ygqx("零售_取消交易", True))
            Assert.Contains(Answers.Seen, Function(m) m.Contains("零售_取消交易"))
        End Using
        ' Another employee who holds one of the rights allows it.
        Dim Enter As New frmenter("零售_取消交易|零售退货")
        ' frmenter takes rights separated by "|" and accepts an employee who holds any one of
        ' them. Here 0002 holds 零售退货, with password 123.
        Enter.Show()
        Enter.Cmbgh.Text = "0002"
        Enter.TxtPass.Text = "123"
        Enter.btnok.PerformClick()
        Assert.Equal(DialogResult.OK, Enter.DialogResult)
    End Sub

    <Fact>
    Public Sub Text_rules_trim_and_keep_quotes_out_of_SQL()
        ' The ends lose their spaces and the tab, and the line break goes. The ' and " marks
        ' become U+2019 and U+201D, and Nothing gives "".
        Assert.Equal("A" & ChrW(&H2019) & "s " & ChrW(&H201D) & "B" & ChrW(&H201D), MyProg.Mdl_公共子程序.OC_Str_Rules("  A's" & vbCrLf & " ""B""" & vbTab & " "))
        Assert.Equal("", MyProg.Mdl_公共子程序.OC_Str_Rules(Nothing))
    End Sub
End Class

''' <summary>Excel files written and read back through NPOI, as the data import and grid export use them.</summary>
Public Class ExcelTests
    <Theory>
    <InlineData(".xls")>
    <InlineData(".xlsx")>
    Public Sub Table_goes_to_Excel_and_back(ByVal Ext As String)
        Dim Dt As New DataTable
        Dt.Columns.Add("商品编号")
        Dt.Columns.Add("数量", GetType(Decimal))
        Dt.Rows.Add("A01", 3.5D)
        Dt.Rows.Add("A02", 12D)
        Dim File As String = IO.Path.Combine(IO.Path.GetTempPath(), "wj_" & Guid.NewGuid.ToString("N") & Ext)
        ' ReadDataTableToExcel returns the path it wrote, for both extensions.
        Assert.Equal(File, ExcelProc.Mdl_npoi.ReadDataTableToExcel(Dt, File, "商品"))
        Dim Back As DataTable = ExcelProc.Mdl_npoi.ReadExcelToDatatable(File)
        ' The header row becomes the column names, leaving the two data rows in order, with 3.5
        ' kept exactly.
        Assert.Equal(2, Back.Rows.Count)
        Assert.Equal("A02", Back.Rows(1)("商品编号"))
        Assert.Equal(3.5D, CDec(Back.Rows(0)("数量")))
    End Sub
End Class
