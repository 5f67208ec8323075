Option Compare Text

''' <summary>The reports: products near expiry, the stock summary and detail, the sales summary.</summary>
Public Class ReportTests
    ''' <summary>
    ''' Every ledger move that Move writes carries this instant. The reports search from Day.Date to
    ''' the next day, so every move falls inside their period.
    ''' </summary>
    Private Shared ReadOnly Day As Date = #3/1/2026 10:00:00 AM#

    ''' <summary>
    ''' Each product is given a cost of 2 a unit and 9 on record. Lb sets its category, which the
    ''' stock summary can filter on.
    ''' </summary>
    Private Shared Sub Add_Sp(ByVal Spbh As String, ByVal Lb As String)
        CNmain.RunSql_Para_Insert("新商品信息", "商品编号,商品名称,类别,单位,成本单价,数量", Spbh, "毛巾" & Spbh, Lb, "条", 2D, 9D)
    End Sub

    ''' <summary>A move of the stock ledger on Day in store 总店 (negative quantities leave the stock).</summary>
    Private Shared Sub Move(ByVal Yw As String, ByVal Ck As String, ByVal Spbh As String, ByVal Sl As Decimal, ByVal Je As Decimal)
        ' The document number joins business, product and warehouse, so each combination can be
        ' written once per test. 成本金额 is Sl times the unit cost of 2, so a move of -3 carries -6.
        ' The reports' cost, value and margin figures follow from that.
        CNmain.RunSql_Para_Insert("库存动态表", "单据编号,日期,业务,仓库,商品编号,数量,金额,成本金额,门店名称", Yw & Spbh & Ck, Day, Yw, Ck, Spbh, Sl, Je, Sl * 2, "总店")
    End Sub

    ''' <summary>
    ''' Takes the first row whose 商品编号 equals Spbh (ignoring case under Option Compare Text) and
    ''' converts the named cell to Decimal. First throws when no row matches, which fails the test.
    ''' </summary>
    Private Shared Function Cell(ByVal Dgv As DataGridView, ByVal Spbh As String, ByVal Col As String) As Decimal
        Return CDec(Dgv.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells("商品编号").Value.ToString = Spbh).Cells(Col).Value)
    End Function

    ''' <summary>
    ''' Reads the last grid row, where the reports put their sum row.
    ''' </summary>
    Private Shared Function Sum_Row(ByVal Dgv As DataGridView, ByVal Col As String) As Decimal
        Return CDec(Dgv.Rows(Dgv.Rows.Count - 1).Cells(Col).Value)
    End Function

    ''' <summary>
    ''' With Visible_Only False every row passes the first filter; with True only shown rows do.
    ''' Blank codes and the sum row's label are then dropped, leaving product codes in grid order.
    ''' </summary>
    Private Shared Function Spbhs(ByVal Dgv As DataGridView, Optional ByVal Visible_Only As Boolean = False) As String()
        Return Dgv.Rows.Cast(Of DataGridViewRow).Where(Function(r) r.Visible Or Not Visible_Only).Select(Function(r) r.Cells("商品编号").Value.ToString).Where(Function(s) s <> "" And s <> Class_SQLRD_DT_DGV.Con_Sum_Label).ToArray
    End Function

    <Fact>
    Public Sub Expiry_report_lists_a_product_within_the_days_asked_and_not_beyond()
        Open_Dbs()
        OC_Curr_Gh = "0001"
        ' P1 expires in 5 days and P2 in 20.
        CNmain.RunSql_Para_Insert("新商品信息", "商品编号,商品名称,数量,保质期,到期日期", "P1", "牛奶", 3D, 30, Today.AddDays(5))
        CNmain.RunSql_Para_Insert("新商品信息", "商品编号,商品名称,数量,保质期,到期日期", "P2", "酸奶", 3D, 30, Today.AddDays(20))
        Using F As New frmreport_dqsp
            F.Show()
            ' A 10-day window takes P1 with 5 days left and leaves out P2 with 20. A 3-day window
            ' then takes neither.
            F.Nudday.Value = 10
            F.BtnFind.PerformClick()
            Assert.Equal({"P1"}, Spbhs(F.DGV))
            Assert.Equal(5D, Cell(F.DGV, "P1", "离到期的天数"))
            F.Nudday.Value = 3
            F.BtnFind.PerformClick()
            Assert.Empty(Spbhs(F.DGV))
        End Using
    End Sub

    ''' <summary>P1 and P2 of category 日用, P3 of 食品, moved in 主仓库 and 分仓 on Day.</summary>
    Private Shared Function Open_Stock_Summary() As frmreport_spkchzb
        Open_Dbs()
        OC_Curr_Gh = "0001"
        ' Inserting 分仓 and rereading the 仓库 system values makes the new warehouse known before the
        ' form is built.
        CNmain.RunSql_Para_Insert("仓库信息", "顺序,名称,门店名称", 2, "分仓", "总店")
        SysVal_read("仓库")
        Add_Sp("P1", "日用") : Add_Sp("P2", "日用") : Add_Sp("P3", "食品")
        Move(YwDj_Type.Jh_zsd, "主仓库", "P1", 10, 30) : Move(YwDj_Type.Jh_zsd, "分仓", "P1", 4, 12)
        Move(YwDj_Type.Pf_zsd, "主仓库", "P1", -3, -15) : Move(YwDj_Type.Jh_zsd, "主仓库", "P2", 5, 15)
        Move(YwDj_Type.Jh_zsd, "分仓", "P3", 7, 21)
        ' The form is returned shown, with its period set but not yet searched. The caller owns it
        ' and disposes of it through Using.
        Dim F As New frmreport_spkchzb
        F.Show()
        F.DTPrq1.Value = Day.Date
        F.DTPrq2.Value = Day.Date.AddDays(1)
        Return F
    End Function

    <Fact>
    Public Sub Stock_summary_gives_each_warehouse_and_the_total_of_a_category()
        Using F = Open_Stock_Summary()
            F.cmbck.Text = "主仓库"
            F.BtnFind.PerformClick()
            ' In 主仓库, P1 took 10 in and sent 3 out, leaving 10 - 3 = 7. The 4 received in 分仓 count
            ' only when that warehouse is chosen.
            Assert.Equal(10D, Cell(F.DGV, "P1", "本期入库数量"))
            Assert.Equal(3D, Cell(F.DGV, "P1", "本期出库数量"))
            Assert.Equal(7D, Cell(F.DGV, "P1", "本期结存数量"))
            Assert.Equal(5D, Cell(F.DGV, "P2", "本期结存数量"))
            F.cmbck.Text = "分仓"
            F.BtnFind.PerformClick()
            Assert.Equal(4D, Cell(F.DGV, "P1", "本期结存数量"))
            Assert.Equal(7D, Cell(F.DGV, "P3", "本期结存数量"))
            ' All warehouses, products of 日用 only: the sum row is the category's total.
            F.cmbck.Text = "所有仓库"
            F.btnfind_sp.PerformClick()
            F.UC_find_windows_sp1.CmbLb.Text = "日用"
            F.BtnFind.PerformClick()
            ' P3 is in 食品, so only the two 日用 products remain.
            Assert.Equal({"P1", "P2"}, Spbhs(F.DGV))
            ' Across both warehouses P1 holds 7 + 4 = 11 and P2 holds 5, giving 16. The value 32
            ' is at cost, 2 a unit (22 + 10), not from 金额, which would give 42.
            Assert.Equal(16D, Sum_Row(F.DGV, "本期结存数量"))
            Assert.Equal(32D, Sum_Row(F.DGV, "本期结存金额"))
        End Using
    End Sub

    <Fact>
    Public Sub Stock_detail_lists_the_moves_of_the_product_filtered()
        Using F = Open_Stock_Summary()
            F.btnfind_sp.PerformClick()
            F.UC_find_windows_sp1.Txtspbh.Text = "P1"
            F.BtnFind.PerformClick()
            F.btnlookmx.PerformClick()
            ' Clicking btnlookmx on the summary opens the detail form, and exactly one must be
            ' open.
            Using Mx As frmreport_spkcmxb = Application.OpenForms.OfType(Of frmreport_spkcmxb).Single
                ' The last row is the sum row and is left out. That leaves P1's three moves: 10
                ' and -3 in 主仓库, and 4 in 分仓.
                Dim Moves = Mx.DGV.Rows.Cast(Of DataGridViewRow).Where(Function(r) r.Index < Mx.DGV.Rows.Count - 1).ToList
                Assert.Equal(3, Moves.Count)
                Assert.All(Moves, Sub(r) Assert.Equal("P1", r.Cells("商品编号").Value))
                ' In comes to 10 + 4 = 14; out is the single 3, shown as a positive number.
                Assert.Equal(14D, Sum_Row(Mx.DGV, "入库数量"))
                Assert.Equal(3D, Sum_Row(Mx.DGV, "出库数量"))
            End Using
        End Using
    End Sub

    ''' <summary>On Day, P1 sold 2 for 20 at retail and 3 for 36 wholesale, P2 1 for 10 wholesale.</summary>
    Private Shared Function Open_Sales_Summary() As frmreport_spxshzb
        Open_Dbs()
        OC_Curr_Gh = "0001"
        Add_Sp("P1", "日用") : Add_Sp("P2", "日用")
        Move(YwDj_Type.Lsd, "主仓库", "P1", -2, -20)
        Move(YwDj_Type.Pf_zsd, "主仓库", "P1", -3, -36)
        Move(YwDj_Type.Pf_zsd, "主仓库", "P2", -1, -10)
        Dim F As New frmreport_spxshzb
        F.Show()
        F.DTPrq1.Value = Day.Date
        F.DTPrq2.Value = Day.Date.AddDays(1)
        F.BtnFind.PerformClick()
        Return F
    End Function

    <Fact>
    Public Sub Sales_summary_gives_retail_and_wholesale_and_their_sum_or_wholesale_alone()
        Using F = Open_Sales_Summary()
            ' P1 sold 2 at retail and 3 wholesale, 5 in all for 20 + 36 = 56. Cost is 5 × 2 = 10,
            ' so the margin is 56 - 10 = 46.
            Assert.Equal(5D, Cell(F.DGV, "P1", "销售数量"))
            Assert.Equal(56D, Cell(F.DGV, "P1", "销售金额"))
            Assert.Equal(46D, Cell(F.DGV, "P1", "销售毛利"))
            ' Adding P2's 1 for 10 gives 6 and 66 on the sum row.
            Assert.Equal(6D, Sum_Row(F.DGV, "销售数量"))
            Assert.Equal(66D, Sum_Row(F.DGV, "销售金额"))
            ' With retail unticked only wholesale counts: P1's 3 for 36, and a sum of 36 + 10 =
            ' 46.
            F.chkyw_ls.Checked = False
            F.BtnFind.PerformClick()
            Assert.Equal(3D, Cell(F.DGV, "P1", "销售数量"))
            Assert.Equal(36D, Cell(F.DGV, "P1", "销售金额"))
            Assert.Equal(46D, Sum_Row(F.DGV, "销售金额"))
        End Using
    End Sub

    <Fact>
    Public Sub Sales_summary_makes_a_purchase_of_what_sold()
        ' The Dialogs object answers Yes to the question the purchase step asks, so the purchase
        ' form opens.
        Using F = Open_Sales_Summary(), D As New Dialogs With {.Answer = DialogResult.Yes}
            F.btncreat_cg.PerformClick()
            Using J As Frmjh = Application.OpenForms.OfType(Of Frmjh).Single
                ' Quantities come from both businesses: P1 2 + 3 = 5, P2 1.
                Assert.Equal({"P1 5", "P2 1"}, J.DGV.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells("商品编号").Value & " " & CDec(r.Cells("数量").Value)).ToArray)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub Sales_summary_is_counted_again_after_scrolling_right()
        Dim Paint_Failure As Exception = Nothing
        ' Exceptions raised while the grid paints during DoEvents go to
        ' Application.ThreadException, not to the test. They are kept here and asserted once the
        ' form is gone.
        Dim Catcher As Threading.ThreadExceptionEventHandler = Sub(s, e) Paint_Failure = e.Exception
        AddHandler Application.ThreadException, Catcher
        Using F = Open_Sales_Summary()
            ' Making a far-right column current scrolls the grid sideways before the data is
            ' searched again.
            F.DGV.CurrentCell = F.DGV.Rows(0).Cells("平均售价")
            Application.DoEvents()
            ' A further retail sale of 4 raises P2 from 1 to 5.
            Move(YwDj_Type.Lsd, "主仓库", "P2", -4, -40)
            F.BtnFind.PerformClick()
            Application.DoEvents()
            Assert.Equal(5D, Cell(F.DGV, "P2", "销售数量"))
        End Using
        ' Removing the handler keeps later tests' thread exceptions out of Paint_Failure.
        RemoveHandler Application.ThreadException, Catcher
        Assert.Null(Paint_Failure)
    End Sub

    <Fact>
    Public Sub Row_choice_menu_ticks_rows_and_hides_and_shows_them()
        Using F = Open_Sales_Summary()
            F.DGV.ClearSelection()
            ' Only P1's row is selected, so only it gets ticked.
            F.DGV.Rows(0).Selected = True
            F.将当前选中行置为选取状态ToolStripMenuItem.PerformClick()
            F.隐藏没有选中的行ToolStripMenuItem.PerformClick()
            Assert.Equal({"P1"}, Spbhs(F.DGV, True))
            F.显示所有行ToolStripMenuItem.PerformClick()
            Assert.Equal({"P1", "P2"}, Spbhs(F.DGV, True))
            F.隐藏选中的行ToolStripMenuItem.PerformClick()
            Assert.Equal({"P2"}, Spbhs(F.DGV, True))
            F.反向选取所有行ToolStripMenuItem.PerformClick()
            ' After the ticks are inverted, P2 is ticked and P1 is not. Once P2 is hidden, P1,
            ' hidden two steps before, is shown again.
            F.隐藏选中的行ToolStripMenuItem.PerformClick()
            Assert.Equal({"P1"}, Spbhs(F.DGV, True))
        End Using
    End Sub

    <Fact>
    Public Sub Reports_are_refused_without_their_rights()
        Open_Dbs()
        ' 0002 is not an administrator and has no row in 员工权限.
        CNmain.RunSql("insert into 员工信息 (工号,姓名,密码,门店名称,管理员,停用) values ('0002','店员','','总店',0,0)")
        OC_Curr_Gh = "0002"
        Using D As New Dialogs
            ' Each report checks the signed-in employee's right while it is built and disposes of
            ' itself when refused.
            Assert.True(New frmreport_dqsp().IsDisposed)
            Assert.True(New frmreport_spkchzb().IsDisposed)
            Assert.True(New frmreport_spkcmxb().IsDisposed)
            Assert.True(New frmreport_spxshzb().IsDisposed)
            Assert.Contains(D.Seen, Function(s) s.Contains("报表_到期商品"))
            ' The stock summary and the stock detail check the same right, so that refusal appears
            ' twice.
            Assert.Equal(2, D.Seen.Where(Function(s) s.Contains("报表_商品库存汇总表\明细表")).Count)
        End Using
    End Sub

    <Fact>
    Public Sub Stock_summary_opens_from_the_last_closing_before_the_start()
        Using F = Open_Stock_Summary()
            ' Closed at 20 on 2/1, then 5 more came in before the period.
            CNmain.RunSql_Para_Insert("结帐表_商品", "结帐日期,商品编号,仓库,结余数量,结余金额", #2/1/2026#, "P1", "主仓库", 20D, 40D)
            ' This older closing of 99 is ignored; only the latest closing before the period start
            ' is used.
            CNmain.RunSql_Para_Insert("结帐表_商品", "结帐日期,商品编号,仓库,结余数量,结余金额", #1/1/2026#, "P1", "主仓库", 99D, 99D)
            ' Moves between that closing and the start add on: 20 + 5 = 25 in quantity and 40 + 10
            ' = 50 in value.
            CNmain.RunSql_Para_Insert("库存动态表", "单据编号,日期,业务,仓库,商品编号,数量,成本金额", "J0", #2/15/2026#, YwDj_Type.Jh_zsd, "主仓库", "P1", 5D, 10D)
            F.cmbck.Text = "主仓库"
            F.BtnFind.PerformClick()
            Assert.Equal(25D, Cell(F.DGV, "P1", "上期结存数量"))
            Assert.Equal(50D, Cell(F.DGV, "P1", "上期结存金额"))
            ' The period then adds 10 in and 3 out: 25 + 10 - 3 = 32.
            Assert.Equal(32D, Cell(F.DGV, "P1", "本期结存数量"))
        End Using
    End Sub

    <Fact>
    Public Sub Sales_summary_needs_a_business_and_keeps_to_the_promotion_chosen()
        Using F = Open_Sales_Summary(), D As New Dialogs
            F.chkyw_ls.Checked = False
            F.chkyw_pf.Checked = False
            F.BtnFind.PerformClick()
            ' With neither business ticked, the search is refused.
            Assert.Contains(D.Seen, Function(s) s.Contains("至少需要选择一种业务"))
            F.chkyw_pf.Checked = True
            CNmain.RunSql_Para_Insert("商品促销单总表", "单据编号,日期,单据备注", "CX01", Day, "春季")
            ' P2 is the only product in promotion CX01.
            CNmain.RunSql_Para_Insert("商品促销单明细表", "单据编号,商品编号", "CX01", "P2")
            ' When the promotion finder opens, its select button is clicked, which puts CX01 into
            ' Txtcxdjbh.
            D.Fill = Sub(Dlg) CType(Dlg, frmset_spcx_find).BtnSelect_djbh.PerformClick()
            F.btnfind_sp.PerformClick()
            F.BtnSelect_djbh.PerformClick()
            Assert.Equal("CX01", F.Txtcxdjbh.Text)
            F.BtnFind.PerformClick()
            ' With CX01 chosen, P1 drops out even though it sold in the period.
            Assert.Equal({"P2"}, Spbhs(F.DGV))
        End Using
    End Sub
End Class
