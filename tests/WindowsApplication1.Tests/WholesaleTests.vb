Option Compare Text
Imports WindowsApplication1.MyInData

''' <summary>The wholesale document (frmpf): saving a sale, lines imported from files, Alibaba orders.</summary>
Public Class WholesaleTests
    Private Shared Sub Add_Sp(ByVal Bh As String, ByVal Mc As String, ByVal Stock As Decimal)
        ' Wholesale price 10 and cost 6; the stock goes into both the archive and 主仓库.
        CNmain.RunSql_Para_Insert("新商品信息", "商品编号,条形码,商品名称,单位,批发价1,成本单价,数量,删除,停用", Bh, "69" & Bh, Mc, "个", 10D, 6D, Stock, False, False)
        CNmain.RunSql_Para_Insert("wj仓库", "商品编号,仓库,数量", Bh, "主仓库", Stock)
    End Sub

    ''' <summary>A fresh database with two products and customer K001, and a new wholesale window.</summary>
    Private Shared Function New_Pf() As frmpf
        Open_Dbs()
        OC_Curr_Gh = "0001"
        Add_Sp("SP1", "苹果", 100)
        Add_Sp("SP2", "香蕉", 50)
        Dim Kh As New Class_Kh
        ' KH_Init sets up the Khxx record before its number and name are filled in.
        Kh.KH_Init(Kh.Khxx)
        Kh.Khxx.Khbh = "K001"
        Kh.Khxx.Khmc = "王记小卖部"
        Assert.True(Kh.KH_Add("测试"))
        ' This is the new-document window for a formal wholesale document (Pf_zsd).
        Dim F As New frmpf(YwDj_Type.Pf_zsd, False)
        F.Show()
        Return F
    End Function

    ''' <summary>Closes the window without its unsaved-lines prompt, answering any message of its controls.</summary>
    Private Shared Sub Close_Pf(ByVal F As Form)
        ' The flag is turned off only for this close and set back afterwards, because other tests
        ' expect the prompt.
        Close_Window_Prompt_Flag = False
        Using D As New Dialogs
            F.Close()
        End Using
        Close_Window_Prompt_Flag = True
    End Sub

    ''' <summary>Answers the save-type dialog with 正式单 and every message box with No.</summary>
    Private Shared Function Save_Answers() As Dialogs
        Dim D As New Dialogs
        ' Fill runs for each form before it is answered and sets Answer for that form: Yes for the
        ' save-type dialog, No for everything else.
        D.Fill = Sub(f) D.Answer = If(TypeOf f Is Frmdjsavetype_select, DialogResult.Yes, DialogResult.No)
        Return D
    End Function

    <Fact>
    Public Sub Sale_of_two_products_is_saved_lowers_stock_and_raises_the_balance()
        Dim F As frmpf = New_Pf()
        F.Uc_kh1.SetBh("K001")
        ' SP1 is 3 × 10 × 1 = 30 and SP2 is 2 × 5 × 0.8 = 8, so the total is 38.
        Ret_Input_Val = {New _Ret_Input_Val With {.spbh = "SP1", .sl = 3, .Dj = 10, .Zk = 1},
                         New _Ret_Input_Val With {.spbh = "SP2", .sl = 2, .Dj = 5, .Zk = 0.8D}}
        F.批量增加行(False)
        Assert.Equal("38.00", F.txthjje.Text)
        ' 8 of the 38 is received now, so the customer's balance rises by 38 − 8 = 30.
        F.txtysje.Text = "8"
        Using D As Dialogs = Save_Answers()
            F.BtnSave.PerformClick()
            F.Close()
        End Using
        Assert.Equal(38D, Scalar("select 合计金额 from 批发总表 where 客户编号='K001'"))
        Assert.Equal(2D, Scalar("select count(*) from 批发明细表"))
        ' Stock falls by the sold quantities: 100 − 3 = 97 and 50 − 2 = 48.
        Assert.Equal(97D, Scalar("select 数量 from wj仓库 where 商品编号='SP1'"))
        Assert.Equal(48D, Scalar("select 数量 from wj仓库 where 商品编号='SP2'"))
        Assert.Equal(30D, New Class_Kh().Get_kh_yszk("K001"))
    End Sub

    <Fact>
    Public Sub Draft_opened_again_and_saved_again_as_a_draft_keeps_its_number_and_lines()
        Dim F As frmpf = New_Pf()
        F.Uc_kh1.SetBh("K001")
        Ret_Input_Val = {New _Ret_Input_Val With {.spbh = "SP1", .sl = 2, .Dj = 10, .Zk = 1}}
        F.批量增加行(False)
        Using D As New Dialogs
            ' Djsave_type saves the lines as a draft (Pf_ydd) and returns its number.
            Dim Djbh As String = F.Djsave_type(YwDj_Type.Pf_ydd)
            ' A second window, in draft-edit mode, loads that draft and saves it again. It must
            ' return the same number, leave 1 detail line and show no message.
            Dim Draft As New frmpf(YwDj_Type.Pf_zsd, True)
            Draft.Show()
            Assert.True(Draft.Set_Window_Work_State("更改待审核单"))
            Draft.Load_Dj(Djbh, YwDj_Type.Pf_ydd, False)
            Assert.Equal(Djbh, Draft.Djsave_type(YwDj_Type.Pf_ydd))
            Assert.Empty(D.Seen)
        End Using
        Assert.Equal(1D, Scalar("select count(*) from 批发待审核单明细表"))
    End Sub

    <Fact>
    Public Sub Saving_without_a_customer_is_refused()
        Dim F As frmpf = New_Pf()
        ' No customer is set, so the save must stop with 请选择客户 and write nothing.
        Ret_Input_Val = {New _Ret_Input_Val With {.spbh = "SP1", .sl = 1, .Dj = 10, .Zk = 1}}
        F.批量增加行(False)
        Using D As Dialogs = Save_Answers()
            F.BtnSave.PerformClick()
            Assert.Contains(D.Seen, Function(s) s.Contains("请选择客户"))
        End Using
        Close_Pf(F)
        Assert.Equal(0D, Scalar("select count(*) from 批发总表"))
    End Sub

    <Fact>
    Public Sub Lines_are_read_back_from_a_text_file()
        Dim F As frmpf = New_Pf()
        ' The menu reads this fixed file in the startup folder, which is why it is deleted after
        ' the read.
        Dim File As String = IO.Path.Combine(Application.StartupPath, "批发单临时保存.txt")
        ' The empty line is skipped, giving 2 rows: 4 × 9.5 × 1 = 38 and 1 × 5 × 0.5 = 2.5, for a
        ' total of 40.5.
        IO.File.WriteAllLines(File, {"SP1,4,9.5,1", "", "SP2,1,5,0.5"})
        Using D As New Dialogs With {.Fill = Sub(w) If TypeOf w Is FrmFrom_txt_in Then CType(w, FrmFrom_txt_in).BtnOk.PerformClick()}
            F.读回保存的记录ToolStripMenuItem.PerformClick()
        End Using
        IO.File.Delete(File)
        Assert.Equal(2, F.DGV.Rows.Count)
        Assert.Equal("40.50", F.txthjje.Text)
        Close_Pf(F)
    End Sub

    <Fact>
    Public Sub Lines_are_imported_from_an_Excel_file()
        Dim F As frmpf = New_Pf()
        Dim Dt As New DataTable
        Dt.Columns.Add("商品编号")
        Dt.Columns.Add("数量", GetType(Decimal))
        Dt.Columns.Add("单价", GetType(Decimal))
        Dt.Rows.Add("SP2", 6D, 2.5D)
        Dim File As String = IO.Path.Combine(IO.Path.GetTempPath(), "wj_" & Guid.NewGuid.ToString("N") & ".xls")
        ' Writes the table to an .xls file as sheet 商品 through the NPOI helper.
        ExcelProc.Mdl_npoi.ReadDataTableToExcel(Dt, File, "商品")
        Using D As New Dialogs With {.Fill = Sub(w)
                                                 If Not TypeOf w Is FrmFrom_xls_in Then Exit Sub
                                                 CType(w, FrmFrom_xls_in).TxtPath_Filename.Text = File
                                                 CType(w, FrmFrom_xls_in).BtnOk.PerformClick()
                                             End Sub}
            ' InData_From_Xlsfile only reads the file; IN_Add_SP then puts the lines into the
            ' grid: 6 × 2.5 = 15.
            Assert.True(InData_From_Xlsfile(YwDj_Type.Pf_zsd))
        End Using
        Assert.True(F.IN_Add_SP(True, False))
        Assert.Equal("SP2", F.DGV.Rows(0).Cells("商品编号").Value)
        Assert.Equal("15.00", F.txthjje.Text)
        Close_Pf(F)
    End Sub

    <Fact>
    Public Sub Discount_of_each_imported_text_line_is_saved()
        Dim F As frmpf = New_Pf()
        F.Uc_kh1.SetBh("K001")
        Dim File As String = IO.Path.Combine(IO.Path.GetTempPath(), "wj_" & Guid.NewGuid.ToString("N") & ".txt")
        ' Each line has its own discount, 0.9 and 0.5; ordered by product, the saved rows must
        ' keep them in that order.
        IO.File.WriteAllLines(File, {"SP1,2,10,0.9", "SP2,1,5,0.5"})
        Using D As New Dialogs With {.Fill = Sub(w) If TypeOf w Is FrmFrom_txt_in Then CType(w, FrmFrom_txt_in).BtnOk.PerformClick()}
            F.UC_input_key1.Read_txt_In(YwDj_Type.Pf_zsd, File)
        End Using
        Using D As Dialogs = Save_Answers()
            F.BtnSave.PerformClick()
        End Using
        Close_Pf(F)
        Assert.Equal({0.9D, 0.5D}, CNmain.RunSql_Para_Table("select 折扣 from 批发明细表 order by 商品编号").Rows.Cast(Of DataRow).Select(Function(r) CDec(r(0))).ToArray)
    End Sub

    <Fact>
    Public Sub Receipt_and_advance_receipt_of_one_day_get_different_numbers()
        Dim F As frmpf = New_Pf()
        F.Uc_kh1.SetBh("K001")
        Ret_Input_Val = {New _Ret_Input_Val With {.spbh = "SP1", .sl = 1, .Dj = 10, .Zk = 1}}
        F.批量增加行(False)
        ' The 10 received on the sale makes a receipt, and the advance receipt of 30 on the same
        ' day must get a second, different number.
        F.txtysje.Text = "10"
        Using D As Dialogs = Save_Answers()
            F.BtnSave.PerformClick()
        End Using
        Close_Pf(F)
        Dim Ys As New frmsk_ys(True)
        Ys.Show()
        Ys.Uc_kh1.SetBh("K001")
        Ys.txtje.Text = "30"
        Using D As New Dialogs
            Ys.BtnSave.PerformClick()
        End Using
        Ys.Close()
        Assert.Equal(2D, Scalar("select count(distinct 单据编号) from 收款单"))
    End Sub

    <Fact>
    Public Sub Alibaba_order_file_becomes_a_wholesale_document_of_a_new_customer()
        ' New_Pf is used only for the databases, products and customer; its window is closed at
        ' once.
        Close_Pf(New_Pf())
        Dim Dt As New DataTable
        For Each c As String In {"订单编号", "订单付款时间", "买家会员名", "买家公司名", "收货地址", "联系电话", "联系手机", "收货人姓名", "货号", "单价", "数量", "货品标题"}
            Dt.Columns.Add(c)
        Next
        ' The row with empty order fields continues A100, so A100 is 10 × 2 + 5 × 4 = 40 and A200
        ' is 5 × 1 = 5.
        Dt.Rows.Add("A100", "2026-12-01 10:00:00", "buyer1", "李记商行", "杭州", "0571-1", "139", "李四", "SP1", "10", "2", "苹果")
        Dt.Rows.Add("", "", "", "", "", "", "", "", "SP2", "5", "4", "香蕉")
        Dt.Rows.Add("A200", "2026-12-02 10:00:00", "buyer1", "李记商行", "杭州", "0571-1", "139", "李四", "SP2", "5", "1", "香蕉")
        Dim File As String = IO.Path.Combine(IO.Path.GetTempPath(), "wj_" & Guid.NewGuid.ToString("N") & ".xlsx")
        ExcelProc.Mdl_npoi.ReadDataTableToExcel(Dt, File, "订单")
        Dim Frm As New FrmFrom_xls_albb_dd_in
        Frm.Show()
        Frm.TxtPath_Filename.Text = File
        Frm.optsave_zsd.Checked = True
        ' Every message box is answered No while the orders are saved as formal documents.
        Using D As New Dialogs With {.Answer = DialogResult.No}
            Frm.BtnOk.PerformClick()
            Frm.Close()
            ' A document saved without a source draft deletes none.
            Assert.DoesNotContain(D.Seen, Function(s) s.Contains("不能直接删除"))
        End Using
        ' The buyer's member name becomes the new customer's number, and the company name becomes
        ' its name.
        Assert.Equal("李记商行", New Class_Kh().Get_kh_Mc("buyer1"))
        Assert.Equal(40D, Scalar("select 合计金额 from 批发总表 where 客户编号='buyer1' and 单据备注 like '%A100'"))
        Assert.Equal(5D, Scalar("select 合计金额 from 批发总表 where 客户编号='buyer1' and 单据备注 like '%A200'"))
        ' Neither document leaves anything receivable, so the balance of buyer1 is 0.
        Assert.Equal(0D, Scalar("select sum(应收款) from 批发总表 where 客户编号='buyer1'"))
        Assert.Equal(0D, New Class_Kh().Get_kh_yszk("buyer1"))
        ' Only A100 sells SP1, so its stock falls 100 − 2 = 98.
        Assert.Equal(98D, Scalar("select 数量 from wj仓库 where 商品编号='SP1'"))
    End Sub
End Class
