Option Compare Text

''' <summary>
''' The front-desk POS (frmqt): products entered by code and barcode in its code box, a sale and a
''' return settled in cash, a return paid back onto an IC card, linked goods (关联商品) leaving with
''' a sale, a sale cancelled, and the rules the jobs rest on (an unknown barcode, rights the
''' employee lacks).
''' </summary>
Public Class PosTests
    ''' <summary>A fresh database with two products, signed in as the administrator.</summary>
    Private Shared Sub New_Db()
        Open_Dbs()
        OC_Curr_Gh = "0001"
        Add_Sp("SP1", "690000000001", "苹果", 12.5D, 100)
        Add_Sp("SP2", "690000000002", "香蕉", 8D, 50)
    End Sub

    ''' <summary>The change the settle dialog showed as the amount was typed.</summary>
    Private Shared Dialog_Zl As String

    ''' <summary>
    ''' Presses 结算 and pays Ssje in the settle dialog (by its first method, cash unless set; with the
    ''' card Kh); returns the change the change dialog shows, or "" when that window (shown, hidden,
    ''' then shown as a dialog) can't be used.
    ''' </summary>
    Private Shared Function Settle(ByVal F As frmqt, ByVal Ssje As String, Optional ByVal Kh As String = "") As String
        ' Zl is set only inside the Fill callback, when an enabled frmqt_zl window appears, so the
        ' function returns the empty string whenever that never happens.
        Dim Zl As String = ""
        ' The callback branches on the window type, so one handler serves both the settle dialog
        ' and the change dialog that follows it.
        Using D As New Dialogs With {.Fill = Sub(w)
                                                 If TypeOf w Is frmqt_jywc Then
                                                     CType(w, frmqt_jywc).txtkh1.Text = Kh
                                                     CType(w, frmqt_jywc).txtje1.Text = Ssje
                                                     ' The label is read after both boxes are filled, so
                                                     ' it holds the change worked out from the typed
                                                     ' amount: paying 50 against 28.50 gives "21.50".
                                                     Dialog_Zl = CType(w, frmqt_jywc).Lbzlje_HJ.Text
                                                     w.AcceptButton.PerformClick()
                                                 ElseIf TypeOf w Is frmqt_zl Then
                                                     ' Reading only an enabled change window keeps Zl
                                                     ' from taking the text of the window in a state
                                                     ' where it can't be used.
                                                     If w.Enabled Then Zl = CType(w, frmqt_zl).txtzlje.Text
                                                 End If
                                             End Sub}
            ' All of the callback's work happens during this click, which is why the click sits
            ' inside the Using block that installs the callback.
            F.BtnJs_Cash.PerformClick()
        End Using
        Return Zl
    End Function

    ''' <summary>
    ''' The setup fixes the numbers every test here computes from: SP1 costs 12.5 with 100 in stock
    ''' and SP2 costs 8 with 50, so SP1 ×1 plus SP2 ×2 comes to 28.50.
    ''' </summary>
    <Fact>
    Public Sub Sale_by_code_and_barcode_settled_in_cash_is_saved_lowers_the_stock_gives_the_change_and_prints_without_member()
        New_Db()
        Dim F As frmqt = Open_Qt()
        Scan(F, "SP1", "1")
        Scan(F, "690000000002", "2")
        ' SP1 is entered by its code and SP2 by its barcode 690000000002, and the two entries must
        ' make two separate grid lines.
        Assert.Equal(2, F.DGV.Rows.Count)
        ' 12.5 × 1 + 8 × 2 = 28.50.
        Assert.Equal("28.50", F.txthjje.Text)
        Assert.Equal(21.5D, CDec(Settle(F, "50")))
        Assert.Equal("21.50", Dialog_Zl)
        ' A settled sale clears the grid for the next customer.
        Assert.Equal(0, F.DGV.Rows.Count)
        Using D As New Dialogs
            ' Only one sale exists, so the scalar read returns its 单据编号. No text seen while
            ' printing may name a 会员卡号, because no member was given.
            F.Prn_Dj(CNmain.RunSql_Para_Scalar("select 单据编号 from 零售总表"), 1, False, "", False, False)
            Assert.DoesNotContain(D.Seen, Function(s) s.Contains("会员卡号"))
        End Using
        Close_Qt(F)
        Assert.Equal(28.5D, Scalar("select 合计金额 from 零售总表 where 退货='销售'"))
        Assert.Equal(21.5D, Scalar("select 找零金额 from 零售总表"))
        Assert.Equal(2D, Scalar("select count(*) from 零售明细表"))
        ' The stock falls by the quantities sold: 100 − 1 = 99 here and 50 − 2 = 48 below.
        Assert.Equal(99D, Scalar("select 数量 from wj仓库 where 商品编号='SP1'"))
        Assert.Equal(48D, Scalar("select 数量 from wj仓库 where 商品编号='SP2'"))
    End Sub

    <Fact>
    Public Sub First_scan_takes_the_default_quantity_1()
        New_Db()
        Dim F As frmqt = Open_Qt()
        ' The quantity-1 result below depends on this box being ticked on a fresh window, because
        ' nothing is typed in the quantity box.
        Assert.True(F.chkdefault_sl.Checked)
        F.txtbhtm.Text = "690000000001"
        Using D As New Dialogs
            Press_Enter(F.txtbhtm)
        End Using
        Assert.Equal("1", F.DGV.Rows(0).Cells("数量").FormattedValue)
        Close_Qt(F)
    End Sub

    <Fact>
    Public Sub Shipped_keys_stand_once_each_and_the_key_a_button_shows_runs_it()
        New_Db()
        ' count minus count(distinct) is 0 only when no non-empty shortcut repeats; two functions
        ' both set to F4 would give 1.
        Assert.Equal(0D, CDec(CNsys.RunSql_Para_Scalar("select count(快捷键) - count(distinct 快捷键) from 零售功能设置 where 快捷键<>''")))
        Dim F As frmqt = Open_Qt()
        Scan(F, "SP1", "1")
        Assert.Equal("取消交易 F4", F.btnqxjy.Text)
        ' Yes answers the cancel-transaction confirmation, so pressing F4 is expected to empty the
        ' grid.
        Using D As New Dialogs With {.Answer = DialogResult.Yes}
            Press_Key(F, Keys.F4)
        End Using
        Assert.Equal(0, F.DGV.Rows.Count)
        Close_Qt(F)
    End Sub

    <Fact>
    Public Sub Return_sale_raises_the_stock()
        New_Db()
        Dim F As frmqt = Open_Qt()
        ' optth switches the window to returns, and TH_Flag records that mode.
        F.optth.PerformClick()
        Assert.True(F.TH_Flag)
        Scan(F, "SP1", "3")
        ' The settle amount is the box total itself, so the return is paid out exactly.
        Settle(F, F.txthjje.Text)
        Close_Qt(F)
        ' A return is stored with a negative sign: 3 × 12.5 gives −37.5, and the line quantity is
        ' −3.
        Assert.Equal(-37.5D, Scalar("select 合计金额 from 零售总表 where 退货='退货'"))
        Assert.Equal(-3D, Scalar("select 数量 from 零售明细表"))
        ' Returned goods go back to stock: 100 + 3 = 103.
        Assert.Equal(103D, Scalar("select 数量 from wj仓库 where 商品编号='SP1'"))
    End Sub

    <Fact>
    Public Sub Return_paid_back_by_IC_card_raises_the_cards_balance()
        New_Db()
        ' Making IC卡 the first settle method means Settle's dialog settles on the card whose
        ' number it writes into txtkh1.
        LOC_Str_Qtls_Jsfs_Mode_NoHY_1 = "IC卡"
        CNmain.RunSql_Para_Insert("IC卡", "卡号,金额", "IC1", 100D)
        Dim F As frmqt = Open_Qt()
        F.optth.PerformClick()
        Scan(F, "SP1", "2")
        Settle(F, F.txthjje.Text, "IC1")
        Close_Qt(F)
        Assert.Equal(-25D, Scalar("select 合计金额 from 零售总表 where 退货='退货'"))
        ' Paying back 2 × 12.5 = 25 onto a card holding 100 leaves 125.
        Assert.Equal(125D, Scalar("select 金额 from IC卡 where 卡号='IC1'"))
    End Sub

    <Fact>
    Public Sub Linked_goods_of_a_line_after_one_without_links_leave_the_stock_too()
        New_Db()
        Add_Sp("SP3", "690000000003", "袋子", 0.5D, 20)
        ' Each SP2 sold takes 2 SP3 with it. SP1 has no links and is scanned first, which is the
        ' order this test checks.
        CNmain.RunSql_Para_Insert("关联商品", "主商品,关联商品,数量", "SP2", "SP3", 2D)
        Dim F As frmqt = Open_Qt()
        Scan(F, "SP1", "1")
        Scan(F, "SP2", "1")
        Settle(F, "50")
        Close_Qt(F)
        Assert.Equal(2D, Scalar("select 数量 from 零售明细表 where 商品编号='SP3'"))
        ' The linked bags leave the stock as well: 20 − 2 = 18.
        Assert.Equal(18D, Scalar("select 数量 from wj仓库 where 商品编号='SP3'"))
    End Sub

    <Fact>
    Public Sub Touch_screen_search_shows_a_tile_for_each_product_found_and_releases_the_tiles_it_replaces()
        New_Db()
        Dim F As frmqt = Open_Qt()
        F.chkTouchScreen.Checked = True
        F.chklike.Checked = True
        ' With like-matching on, "SP" matches both products, so one tile appears per product.
        F.txtcpbh.Text = "SP"
        ' The first tiles are kept in a list so the test can later check that the narrower search
        ' disposed of them.
        Dim Tiles As List(Of uc_spinfo) = F.FlowLayoutDoc.Controls.OfType(Of uc_spinfo).ToList
        Assert.Equal({"SP1", "SP2"}, Tiles.Select(Function(T) T.DocBh))
        F.txtcpbh.Text = "SP2"
        Assert.Equal({"SP2"}, F.FlowLayoutDoc.Controls.OfType(Of uc_spinfo).Select(Function(T) T.DocBh))
        Assert.All(Tiles, Sub(T) Assert.True(T.IsDisposed))
        Close_Qt(F)
    End Sub

    <Fact>
    Public Sub Cancelled_sale_leaves_nothing()
        New_Db()
        Dim F As frmqt = Open_Qt()
        Scan(F, "SP1", "2")
        Using D As New Dialogs With {.Answer = DialogResult.Yes}
            ' Yes confirms the cancellation. No 零售总表 row may remain afterwards, and SP1's stock
            ' stays at 100.
            F.btnqxjy.PerformClick()
        End Using
        Assert.Equal(0, F.DGV.Rows.Count)
        Assert.Equal("0.00", F.txthjje.Text)
        Close_Qt(F)
        Assert.Equal(0D, Scalar("select count(*) from 零售总表"))
        Assert.Equal(100D, Scalar("select 数量 from wj仓库 where 商品编号='SP1'"))
    End Sub

    <Fact>
    Public Sub Unknown_barcode_is_refused()
        New_Db()
        Dim F As frmqt = Open_Qt()
        Dim Prompt As String = ""
        ' The refusal text is taken from the frmprompt_nosp label as that window is raised.
        Using D As New Dialogs With {.Fill = Sub(w) If TypeOf w Is frmprompt_nosp Then Prompt = CType(w, frmprompt_nosp).lbtext.Text}
            Scan(F, "6999999999999", "1")
        End Using
        Assert.Contains("查不到该商品", Prompt)
        Assert.Equal(0, F.DGV.Rows.Count)
        Close_Qt(F)
    End Sub

    <Fact>
    Public Sub Rights_the_employee_lacks_ask_frmenter_and_without_it_nothing_changes()
        New_Db()
        ' Employee 0002 is not an administrator and holds no rights yet.
        CNmain.RunSql_Para_Insert("员工信息", "工号,姓名,密码,门店名称,管理员,停用", "0002", "收银员", "", "总店", False, False)
        OC_Curr_Gh = "0002"
        Using D As New Dialogs
            ' Without 前台零售 the window disposes of itself during construction, and its message
            ' names the missing right.
            Assert.True(New frmqt(True).IsDisposed)
            Assert.Contains(D.Seen, Function(s) s.Contains("前台零售"))
        End Using
        ' Only 前台零售 is granted, so the window opens, but cancelling and returning still need
        ' rights.
        CNmain.RunSql_Para_Insert("员工权限", "工号,权限", "0002", "前台零售")
        Dim F As frmqt = Open_Qt()
        Scan(F, "SP1", "1")
        Dim Asked As New List(Of String)
        ' Cancel dismisses each frmenter request, and Asked keeps the rights in the order they
        ' were asked for.
        Using D As New Dialogs With {.Answer = DialogResult.Cancel, .Fill = Sub(w) If TypeOf w Is frmenter Then Asked.Add(CType(w, frmenter).lbqx.Text)}
            F.btnqxjy.PerformClick()
            F.optth.PerformClick()
        End Using
        Assert.Equal({"需要权限：零售_取消交易", "需要权限：零售退货"}, Asked)
        ' With both requests refused, the line stays, return mode stays off, and the sale option
        ' stays checked.
        Assert.Equal(1, F.DGV.Rows.Count)
        Assert.False(F.TH_Flag)
        Assert.True(F.optxs.Checked)
        Close_Qt(F)
    End Sub
End Class
