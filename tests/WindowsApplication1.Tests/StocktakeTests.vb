Option Compare Text

''' <summary>The stocktake document (frmkcpd, Class_SP.PDD_ADD) and a product's sales detail.</summary>
Public Class StocktakeTests
    ''' <summary>
    ''' Cost 2.5 per unit makes the worked amounts easy: a surplus of 3 is worth 7.5. The same stock
    ''' goes into both the archive and 主仓库.
    ''' </summary>
    Private Shared Sub Add_Sp(ByVal Spbh As String, ByVal Kcsl As Decimal)
        CNmain.RunSql_Para_Insert("新商品信息", "商品编号,商品名称,单位,成本单价,数量", Spbh, "毛巾" & Spbh, "条", 2.5D, Kcsl)
        CNmain.RunSql_Para_Insert("wj仓库", "商品编号,仓库,数量", Spbh, "主仓库", Kcsl)
    End Sub

    <Fact>
    Public Sub Stock_changed_in_the_archive_writes_a_stocktake_and_the_new_stock()
        Open_Dbs()
        ' OC_Curr_Gh is the employee whose rights are checked when the stocktake is saved; 0001 is
        ' allowed, while 0002 in the next test is not.
        OC_Curr_Gh = "0001"
        Add_Sp("P001", 5)
        Using D As New Dialogs
            ' The stock goes from 5 to 8 with no message box at all; an empty Seen shows that
            ' nothing was asked or refused.
            Assert.True(New Class_SP().SP_KCSL_Chg("P001", "主仓库", 8))
            Assert.Empty(D.Seen)
        End Using
        Dim Pd As DataTable = CNmain.RunSql_Para_Table("select * from 盘点单 where 商品编号='P001'")
        Assert.Equal(1, Pd.Rows.Count)
        ' The stocktake row keeps the new count 8 and the old 5; the gain is 8 − 5 = 3, and at
        ' cost 2.5 its value is 3 × 2.5 = 7.5.
        Assert.Equal(8D, CDec(Pd.Rows(0)("数量")))
        Assert.Equal(5D, CDec(Pd.Rows(0)("盘点前数量")))
        Assert.Equal(3D, CDec(Pd.Rows(0)("盈亏数量")))
        Assert.Equal(7.5D, CDec(Pd.Rows(0)("盈亏金额")))
        Assert.Equal("主仓库", Pd.Rows(0)("仓库"))
        ' After the change, both the warehouse row and the archive show the counted 8.
        Assert.Equal(8D, Scalar("select 数量 from wj仓库 where 商品编号='P001' and 仓库='主仓库'"))
        Assert.Equal(8D, Scalar("select 数量 from 新商品信息 where 商品编号='P001'"))
        ' The ledger carries the change under the stocktake's number.
        Assert.Equal(3D, Scalar("select 数量 from 库存动态表 where 业务='盘点单' and 单据编号=?", Pd.Rows(0)("单据编号")))
    End Sub

    <Fact>
    Public Sub Stocktake_is_refused_without_the_right_to_save_one()
        Open_Dbs()
        ' Employee 0002 is not an administrator and only has the right to view stocktakes, not to
        ' save them.
        CNmain.RunSql("insert into 员工信息 (工号,姓名,密码,门店名称,管理员,停用) values ('0002','仓管','','总店',0,0)")
        CNmain.RunSql("insert into 员工权限 (工号,权限) values ('0002','库存盘点_查看单据')")
        OC_Curr_Gh = "0002"
        Add_Sp("P001", 5)
        Using D As New Dialogs
            Assert.False(New Class_SP().SP_KCSL_Chg("P001", "主仓库", 8))
            ' The refusal message names the missing right, 库存盘点_存为正式单.
            Assert.Contains(D.Seen, Function(s) s.Contains("库存盘点_存为正式单"))
        End Using
        ' Nothing is written on a refusal: there is no stocktake row, and the warehouse still
        ' shows 5.
        Assert.Equal(0D, Scalar("select count(*) from 盘点单"))
        Assert.Equal(5D, Scalar("select 数量 from wj仓库 where 商品编号='P001'"))
    End Sub

    <Fact>
    Public Sub Stocktake_form_saves_its_lines_with_the_document_totals()
        Open_Dbs()
        OC_Curr_Gh = "0001"
        Add_Sp("P001", 5)
        Add_Sp("P002", 10)
        ' Every message box is answered No, so the only messages expected are the ones that report
        ' the save.
        Using F As New frmkcpd(True), D As New Dialogs With {.Answer = DialogResult.No}
            F.Show()
            Assert.True(F.Set_Window_Work_State("新增", True))
            ' 批量增加行 reads the shared Ret_Input_Val array; P001 appears twice, with 4 and 2.
            Ret_Input_Val = {New _Ret_Input_Val With {.spbh = "P001", .sl = 4},
                             New _Ret_Input_Val With {.spbh = "P002", .sl = 12},
                             New _Ret_Input_Val With {.spbh = "P001", .sl = 2}}
            F.批量增加行(False)
            ' The two P001 entries are merged into one row, so the grid has 2 rows, not 3.
            Assert.Equal(2, F.DGV.Rows.Count)
            F.BtnSave.PerformClick()
            Assert.Contains(D.Seen, Function(s) s.Contains("单据保存成功"))
        End Using
        ' A product counted twice is one line with both counts added.
        Assert.Equal(6D, Scalar("select 数量 from wj仓库 where 商品编号='P001'"))
        Assert.Equal(12D, Scalar("select 数量 from wj仓库 where 商品编号='P002'"))
        ' The totals are counts 6 + 12 = 18, before 5 + 10 = 15, and gains 1 + 2 = 3; each of the
        ' 2 line rows carries these document totals.
        Assert.Equal(2D, Scalar("select count(*) from 盘点单 where 合计数量=18 and 合计盘点前数量=15 and 合计盈亏数量=3"))
    End Sub

    <Fact>
    Public Sub Sales_detail_of_a_product_shows_only_its_wholesale_lines()
        Open_Dbs()
        OC_Curr_Gh = "0001"
        Add_Sp("P001", 5)
        Dim Cols As String = "单据编号,单位名称,日期,业务,仓库,商品编号,数量,单价,金额,成本金额,门店名称"
        ' There are three ledger rows: a wholesale of P001, a purchase of P001 and a wholesale of
        ' P002. Only the first matches both the product and the wholesale type.
        CNmain.RunSql_Para_Insert("库存动态表", Cols, "PF1", "王记", #3/1/2026#, YwDj_Type.Pf_zsd, "主仓库", "P001", -2D, 10D, -20D, -5D, "总店")
        CNmain.RunSql_Para_Insert("库存动态表", Cols, "JH1", "华南", #3/1/2026#, YwDj_Type.Jh_zsd, "主仓库", "P001", 9D, 2D, 18D, 18D, "总店")
        CNmain.RunSql_Para_Insert("库存动态表", Cols, "PF2", "王记", #3/2/2026#, YwDj_Type.Pf_zsd, "主仓库", "P002", -1D, 10D, -10D, -2D, "总店")
        Using F As New frmreport_spxsmxb
            F.Show()
            F.doc_history_pf_more("P001")
            Dim Rows = F.DGV.Rows.Cast(Of DataGridViewRow).ToList()
            ' One line and the sum row.
            Assert.Equal(2, Rows.Count)
            Assert.Equal("PF1", Rows(0).Cells("单据编号").Value)
            Assert.Equal("王记", Rows(0).Cells("客户").Value)
            ' The ledger stores the sale as −2, and the report shows it as a sold quantity of 2.
            Assert.Equal(2D, CDec(Rows(0).Cells("销售数量").Value))
            ' The amount is −20 and the cost −5, so the margin is 20 − 5 = 15.
            Assert.Equal(15D, CDec(Rows(0).Cells("销售毛利").Value))
        End Using
    End Sub
End Class
