Option Compare Text

''' <summary>
''' The POS's dialogs as frmqt opens them: the settle dialog (refusing too little money, the
''' 累计金额 rounding), parking a sale and taking it back, and the whole-sale discount.
''' </summary>
Public Class PosDialogTests
    ''' <summary>A fresh database with SP1 at Lsj1 and SP2 at 8 (lowest retail price 7), the POS open and SP1 ×2, SP2 ×1 entered.</summary>
    Private Shared Function Open_Qt(ByVal Lsj1 As Decimal) As frmqt
        Open_Dbs()
        OC_Curr_Gh = "0001"
        For Each Sp In {New With {.Bh = "SP1", .Lsj = Lsj1, .Zd = 0D}, New With {.Bh = "SP2", .Lsj = 8D, .Zd = 7D}}
            CNmain.RunSql_Para_Insert("新商品信息", "商品编号,商品名称,单位,零售价,零售折扣,最低零售价,成本单价,数量,删除,停用", Sp.Bh, Sp.Bh, "个", Sp.Lsj, 1D, Sp.Zd, 5D, 100D, False, False)
            CNmain.RunSql_Para_Insert("wj仓库", "商品编号,仓库,数量", Sp.Bh, "主仓库", 100D)
        Next
        Dim F As frmqt = Test_Helpers.Open_Qt()
        Scan(F, "SP1", "2")
        Scan(F, "SP2", "1")
        Return F
    End Function

    ''' <summary>
    ''' Presses 结算 and pays Ssje in cash (clicked once the timer's turn is over, so that a refusal
    ''' can be answered); the settle dialog still open after that is cancelled, the others are answered OK.
    ''' </summary>
    Private Shared Function Settle(ByVal F As frmqt, ByVal Ssje As String) As List(Of String)
        Return Enter_Once(Of frmqt_jywc)(F.BtnJs_Cash, Sub(w) w.txtje1.Text = Ssje, Function(w) w.btnok)
    End Function

    <Fact>
    Public Sub Settling_with_less_money_than_the_total_is_refused_and_nothing_is_saved()
        Dim F As frmqt = Open_Qt(12.5D)
        Assert.Equal("33.00", F.txthjje.Text)
        Dim Seen As List(Of String) = Settle(F, "30")
        Assert.Contains(Seen, Function(s) s.Contains("实收金额不足，还差:3.00"))
        Assert.Equal(2, F.DGV.Rows.Count)
        Close_Qt(F)
        Assert.Equal(0D, Scalar("select count(*) from 零售总表"))
        Assert.Equal(100D, Scalar("select 数量 from wj仓库 where 商品编号='SP1'"))
    End Sub

    <Fact>
    Public Sub Settle_takes_the_total_to_the_precision_of_the_setting()
        ' 累计金额的精度 0.0, 四舍五入: 2 × 12.37 + 8 = 32.74 is settled as 32.70.
        Dim F As frmqt = Open_Qt(12.37D)
        Settle(F, "50")
        Close_Qt(F)
        Assert.Equal(32.74D, Scalar("select 合计金额 from 零售总表"))
        Assert.Equal(17.3D, Scalar("select 找零金额 from 零售总表"))
        Assert.Equal(32.7D, Scalar("select 金额 from 出入金记录 where 结算方式='现金'"))
    End Sub

    <Fact>
    Public Sub Parking_a_sale_and_taking_it_back_restores_its_lines()
        Dim F As frmqt = Open_Qt(12.5D)
        Using D As New Dialogs
            D.Fill = Sub(w)
                         D.Answer = If(TypeOf w Is frmqt_jygq, DialogResult.OK, DialogResult.Yes)
                         If TypeOf w Is frmqt_jygq Then CType(w, frmqt_jygq).txtkhmc.Text = "张三"
                     End Sub
            F.btnjygq.PerformClick()
        End Using
        Assert.Equal(0, F.DGV.Rows.Count)
        Assert.Equal(1D, Scalar("select count(*) from 挂单总表 where 客户名称='张三' and 合计金额=33"))
        Using D As New Dialogs With {.Fill = Sub(w) If TypeOf w Is frmqt_jytc Then CType(w, frmqt_jytc).btnok.PerformClick()}
            F.btnjytc.PerformClick()
        End Using
        Assert.Equal({"SP1", "SP2"}, F.DGV.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells("商品编号").Value.ToString))
        Assert.Equal({2D, 1D}, F.DGV.Rows.Cast(Of DataGridViewRow).Select(Function(r) CDec(r.Cells("数量").Value)))
        Assert.Equal("33.00", F.txthjje.Text)
        Assert.Equal(0D, Scalar("select count(*) from 挂单明细表"))
        Close_Qt(F)
    End Sub

    <Fact>
    Public Sub Whole_sale_discount_changes_the_total_but_not_below_the_lowest_retail_price()
        ' 0.8: SP1 2 × 12.5 × 0.8 = 20; SP2 8 × 0.8 = 6.4 is below its 7, so it is sold at 7.
        Dim F As frmqt = Open_Qt(12.5D)
        Using D As New Dialogs With {.Fill = Sub(w)
                                                 If TypeOf w Is frmqt_chg_zdzk Then
                                                     CType(w, frmqt_chg_zdzk).txtzk.Text = "0.8"
                                                     CType(w, frmqt_chg_zdzk).btnok.PerformClick()
                                                 End If
                                             End Sub}
            F.btnjyzk.PerformClick()
        End Using
        Assert.Equal("0.8000", F.txtjyzk.Text)
        Assert.Equal("27.00", F.txthjje.Text)
        Close_Qt(F)
    End Sub
End Class
