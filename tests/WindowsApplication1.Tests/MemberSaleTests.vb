Option Compare Text

''' <summary>
''' Members at the POS: a member sale (member price, points at the member category's rate), a
''' top-up and a payment by member card, points redeemed for goods, a member's retail debt settled,
''' and the refusals the jobs rest on (a stopped or unknown card, no IC card reader).
''' </summary>
Public Class MemberSaleTests
    ''' <summary>A fresh database: SP1 (retail 12.5, member 10, 30 points to redeem) and member H1 (金卡).</summary>
    Private Shared Sub New_Db()
        Open_Dbs()
        OC_Curr_Gh = "0001"
        ' Stock 100 and cost 5 are set both here and in wj仓库 主仓库. Redeeming two pieces later must
        ' leave 98 in the warehouse.
        CNmain.RunSql_Para_Insert("新商品信息", "商品编号,商品名称,单位,零售价,零售折扣,会员价,积分商品,积分换购点数,成本单价,数量,删除,停用", "SP1", "苹果", "个", 12.5D, 1D, 10D, True, 30D, 5D, 100D, False, False)
        CNmain.RunSql_Para_Insert("wj仓库", "商品编号,仓库,数量", "SP1", "主仓库", 100D)
        Dim Hy As New Class_hy
        ' HY_Init resets Hyxx before the fields are set. Only the card number, name, category and
        ' points given next differ from those defaults.
        Hy.HY_Init(Hy.Hyxx)
        ' The member starts with 100 points. The sale's 2 points give 102, and redeeming 60 points
        ' leaves 40.
        Hy.Hyxx.Hykh = "H1" : Hy.Hyxx.Xm = "李四" : Hy.Hyxx.Lb = "金卡" : Hy.Hyxx.Jfds = 100
        Assert.True(Hy.HY_Add("测试"))
    End Sub

    ''' <summary>The POS with member Hykh entered through 会员卡 (frmhyxx_GetHykh) and SP1 ×2 scanned.</summary>
    Private Shared Function Member_Sale(ByVal Hykh As String) As frmqt
        Dim F As frmqt = Open_Qt()
        Using D As New Dialogs With {.Fill = Sub(w)
                                                 ' The card number is typed and OK is clicked inside
                                                 ' the card dialog itself. Any other dialog is just
                                                 ' answered with OK.
                                                 If TypeOf w Is frmhyxx_GetHykh Then CType(w, frmhyxx_GetHykh).txthykh.Text = Hykh : CType(w, frmhyxx_GetHykh).btnok.PerformClick()
                                             End Sub}
            F.btnhyk.PerformClick()
        End Using
        ' SP1 is scanned after the card is entered, so the line is priced for the member. Under
        ' 会员价 that is 2 × 10 = 20.
        Scan(F, "SP1", "2")
        Return F
    End Function

    ''' <summary>
    ''' Settles the sale: paid Je by Jsfs (with the member's card for 会员卡), or with 会员挂账 when
    ''' Jsfs is "". The button is clicked once the timer's turn is over, so that its prompt can be answered.
    ''' </summary>
    Private Shared Sub Settle(ByVal F As frmqt, ByVal Jsfs As String, ByVal Je As String)
        ' Fill runs again on every tick while the settle dialog stays open. Paid makes sure the
        ' amounts are typed and the button clicked only once.
        Dim Paid As Boolean = False
        Using D As New Dialogs
            D.Fill = Sub(w)
                         D.Answer = DialogResult.OK
                         If Not TypeOf w Is frmqt_jywc Then Exit Sub
                         ' None leaves the settle dialog open. It closes through its own button,
                         ' while every other prompt is answered OK.
                         D.Answer = DialogResult.None
                         If Paid Then Exit Sub
                         Paid = True
                         Dim J As frmqt_jywc = CType(w, frmqt_jywc)
                         ' With no payment method given, 会员挂账 is clicked instead. BeginInvoke
                         ' delays the click until the timer handler has returned, so later ticks
                         ' can answer its prompts.
                         If Jsfs = "" Then J.BeginInvoke(New MethodInvoker(AddressOf J.btnhyqk.PerformClick)) : Exit Sub
                         J.cmbjsfs1.SelectedIndex = J.cmbjsfs1.FindStringExact(Jsfs)
                         ' The card number shown on the POS is copied in, so that a 会员卡 payment
                         ' knows which card to charge.
                         J.txtkh1.Text = F.lbhykh.Text
                         J.txtje1.Text = Je
                         J.BeginInvoke(New MethodInvoker(AddressOf J.btnok.PerformClick))
                     End Sub
            F.BtnJs_Cash.PerformClick()
        End Using
        Close_Qt(F)
    End Sub

    <Fact>
    Public Sub Member_sale_uses_the_member_price_and_earns_the_points_of_the_member_category()
        New_Db()
        ' 会员类别 rate (frmset_hy_jfhs_hylb): 10 yuan spent for one point.
        LOA_Int_hyjf_use = 1 : LOA_Str_hyjjfs = "会员价" : LOA_Sng_hyjf_Hsmode = 1
        CNmain.RunSql_Para_Insert("类别积分设置表", "项目,类别编号,积分比率", "会员", "金卡", 10D)
        Dim F As frmqt = Member_Sale("H1")
        Assert.Equal("H1", F.lbhykh.Text)
        Assert.Equal("20.00", F.txthjje.Text)
        Settle(F, "现金", "20")
        Assert.Equal(20D, Scalar("select 合计金额 from 零售总表 where 会员卡号='H1'"))
        Assert.Equal(102D, Scalar("select 积分点数 from 会员信息 where 会员卡号='H1'"))
        Assert.Equal(2D, Scalar("select 积分变化 from 会员积分表 where 业务=?", Class_hy.Jf_Add_Dec_Ywlx.LsAddJf))
    End Sub

    <Fact>
    Public Sub Member_added_in_the_member_form_gets_its_category_price_and_is_shown_in_the_form()
        New_Db()
        LOA_Str_hyjjfs = "会员类别折扣"
        ' 银卡 gets a 0.8 category discount, so H2's two SP1 come to 2 × 12.5 × 0.8 = 20.
        CNmain.RunSql_Para_Insert("会员类别", "类别名称,折扣", "银卡", 0.8D)
        Dim F As frmqt = Open_Qt()
        Using D As New Dialogs With {.Fill = Sub(w)
                                                 Dim H = CType(w, frmhyxx)
                                                 H.TxtHykh.Text = "H2" : H.TxtXm.Text = "王五" : H.CmbLb.Text = "银卡"
                                                 ' The birthday is typed as "1990-5-1". It is
                                                 ' expected to be stored padded as "1990-05-01".
                                                 H.TxtSr.Text = "1990-5-1" : H.TxtSj.Text = "13900000000" : H.TxtPass.Text = "123"
                                                 H.BtnSave.PerformClick()
                                             End Sub}
            F.MnuAddHy.PerformClick()
        End Using
        Close_Qt(F)
        Assert.Equal("1990-05-01", CNmain.RunSql_Para_Scalar("select 出生日期 from 会员信息 where 会员卡号='H2' and 会员类别='银卡' and 卡密码='123'"))
        F = Member_Sale("H2")
        Assert.Equal("20.00", F.txthjje.Text)
        Close_Qt(F)
        Dim Shown As frmhyxx = Nothing
        ' The look-up form is kept so that its fields can be checked after Dialogs has closed it.
        ' In look mode the save button is hidden.
        Using D As New Dialogs With {.Fill = Sub(w) Shown = CType(w, frmhyxx)}
            Assert.True(New Class_hy().OPEN_window_HY_LOOK("H2"))
        End Using
        Assert.Equal("王五", Shown.TxtXm.Text)
        Assert.Equal("银卡", Shown.CmbLb.Text)
        Assert.False(Shown.BtnSave.Visible)
    End Sub

    <Fact>
    Public Sub Recharge_raises_the_balance_and_paying_by_member_card_lowers_it()
        New_Db()
        Dim Cz As New frmhyxx_hycz(True)
        Cz.Show()
        ' A top-up of 100 plus a gift of 10 gives a balance of 110. Only the 100 paid is written
        ' to 出入金记录 as cash.
        Cz.txthykh.Text = "H1" : Cz.txtczje.Text = "100" : Cz.txtzsje.Text = "10"
        Using D As New Dialogs
            Cz.BtnSave.PerformClick()
        End Using
        Assert.NotEqual("", Cz.Txtdjbh.Text)
        Cz.Close()
        Assert.Equal(110D, Scalar("select 卡内余额 from 会员信息 where 会员卡号='H1'"))
        Assert.Equal(110D, Scalar("select 结余 from 会员充值记录表 where 会员卡号='H1'"))
        Assert.Equal(100D, Scalar("select 金额 from 出入金记录 where 单据类型='会员充值单' and 结算方式='现金'"))
        ' Paying 20 by member card lowers the balance from 110 to 90.
        Settle(Member_Sale("H1"), "会员卡", "20")
        Assert.Equal(90D, Scalar("select 卡内余额 from 会员信息 where 会员卡号='H1'"))
    End Sub

    <Fact>
    Public Sub Redeeming_points_writes_the_retail_document_and_lowers_the_points()
        New_Db()
        Dim F As New frmhyxx_jf_use(False)
        F.Show()
        F.txthykh.Text = "H1"
        Assert.True(F.Get_Hyxx())
        F.txtspbh1.Text = "SP1" : F.txtSL1.Text = "2"
        F.Disp_Spinfo(F.txtspbh1)
        ' Two pieces at 30 points each need 60 points, leaving 100 − 60 = 40 after redemption.
        Assert.Equal("60", F.txtjf.Text)
        F.cmbck.Text = "主仓库"
        Using D As New Dialogs
            F.btnok.PerformClick()
        End Using
        F.Close()
        Assert.Equal(40D, Scalar("select 积分点数 from 会员信息 where 会员卡号='H1'"))
        Assert.Equal(2D, Scalar("select m.数量 from 零售明细表 m inner join 零售总表 z on m.单据编号=z.单据编号 where z.会员卡号='H1' and m.商品编号='SP1'"))
        Assert.Equal(98D, Scalar("select 数量 from wj仓库 where 商品编号='SP1'"))
    End Sub

    <Fact>
    Public Sub Settling_a_members_debt_clears_it()
        New_Db()
        ' The sale is put on the member's account, leaving a debt of 20. Yes then confirms
        ' settling all of it.
        Settle(Member_Sale("H1"), "", "")
        Assert.Equal(20D, Scalar("select 零售未付欠款 from 会员信息 where 会员卡号='H1'"))
        Using D As New Dialogs With {.Answer = DialogResult.Yes}
            Dim Js As New Frmqt_Hy_Lsqk_Js("H1")
            Js.Show()
            Js.BtnJs_All.PerformClick()
        End Using
        Assert.Equal(0D, Scalar("select 零售未付欠款 from 会员信息 where 会员卡号='H1'"))
        Assert.Equal(0D, Scalar("select count(*) from 零售总表 where 会员欠款=?", True))
    End Sub

    <Fact>
    Public Sub Stopped_or_unknown_card_is_refused_and_no_IC_card_reader_is_attached()
        New_Db()
        ' H1 is stopped and H9 was never added. The refusal is expected to mention 停用 for H1 and
        ' 不存在 for H9.
        CNmain.RunSql_Para("update 会员信息 set 停用=? where 会员卡号='H1'", True)
        For Each Kh As String In {"H1", "H9"}
            Dim F As New frmhyxx_GetHykh(True, "消费", False, True)
            F.Show()
            F.txthykh.Text = Kh
            Using D As New Dialogs
                F.btnok.PerformClick()
                Assert.Contains(D.Seen, Function(s) s.Contains(IIf(Kh = "H1", "停用", "不存在")))
            End Using
            Assert.NotEqual(DialogResult.OK, F.DialogResult)
            F.Close()
        Next
        ' No reader is attached, so IC_init returns a text containing 连接失败.
        Assert.Contains("连接失败", New class_ic().IC_init(False))
    End Sub
End Class
