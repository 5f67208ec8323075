Option Compare Text
Imports WindowsApplication1.MyHD

''' <summary>
''' Promotions at the POS: a 满减 and a 买赠 promotion saved in their editor (frmqt_hd_input, opened
''' from the promotion list frmqt_hd) and applied to sales, the gift records (frmqt_zpqd_find), the
''' customer's second screen, and the rule that a promotion applies only in its time and stores.
''' </summary>
Public Class PromotionTests
    Private Shared Folder As String

    Private Shared Sub New_Db()
        Folder = Open_Dbs()
        OC_Curr_Gh = "0001"
        For Each Sp In {({"SP1", "苹果", 12.5D}), ({"SP2", "香蕉", 8D})}
            CNmain.RunSql_Para_Insert("新商品信息", "商品编号,商品名称,单位,零售价,零售折扣,成本单价,数量,删除,停用", Sp(0), Sp(1), "个", Sp(2), 1D, 5D, 100D, False, False)
            CNmain.RunSql_Para_Insert("wj仓库", "商品编号,仓库,数量", Sp(0), "主仓库", 100D)
        Next
    End Sub

    ''' <summary>Settles the sale in cash paying Ssje; returns the amount the settle dialog asked for.</summary>
    Private Shared Function Settle(ByVal F As frmqt, ByVal Ssje As String) As Decimal
        Dim Due As Decimal = -1
        Using D As New Dialogs With {.Fill = Sub(w)
                                                 If TypeOf w Is frmqt_jywc Then
                                                     Due = CDec(CType(w, frmqt_jywc).lbhjje.Text)
                                                     CType(w, frmqt_jywc).txtje1.Text = Ssje
                                                     w.AcceptButton.PerformClick()
                                                 End If
                                             End Sub}
            F.BtnJs_Cash.PerformClick()
        End Using
        Return Due
    End Function

    ''' <summary>Opens the promotion list, presses 新增 for Hdtype and fills the editor with Fill before 保存.</summary>
    Private Shared Sub Add_HD(ByVal Hdtype As String, ByVal Fill As Action(Of frmqt_hd_input))
        Dim L As New frmqt_hd
        L.Show()
        L.cmbhdtype.Text = Hdtype
        Using D As New Dialogs With {.Fill = Sub(w)
                                                 If TypeOf w Is frmqt_hd_input Then
                                                     Dim E = CType(w, frmqt_hd_input)
                                                     Fill(E)
                                                     E.btnsave.PerformClick()
                                                 End If
                                             End Sub}
            L.btnadd.PerformClick()
            L.Close()
        End Using
    End Sub

    Private Shared Sub Mj100_10(ByVal E As frmqt_hd_input)
        E.txthdmc.Text = "满100减10"
        E.txtmzje.Text = "100"
        E.txthdje.Text = "10"
    End Sub

    Private Shared Function Scalar(ByVal Sql As String, ByVal ParamArray Values() As Object) As Object
        Return CNmain.RunSql_Para_Scalar(Sql, Values)
    End Function

    <Fact>
    Public Sub Mj_promotion_takes_its_amount_off_a_sale_that_reaches_it_and_not_off_one_that_does_not()
        New_Db()
        Add_HD(LSHD.MJJE, AddressOf Mj100_10)
        Assert.Equal(":所有门店:", Scalar("select 活动范围 from 零售活动 where 活动名称='满100减10'"))
        Dim F As frmqt = Open_Qt()
        Scan(F, "SP1", "6")
        Scan(F, "SP2", "5")
        Assert.Equal(105D, Settle(F, "200"))
        ' The 10 off is spread over both lines' discounts (75 and 40 of 115): the sale is saved as paid.
        Dim Djbh As String = Scalar("select 单据编号 from 零售总表")
        Assert.Equal(105D, CDec(Scalar("select 合计金额 from 零售总表")))
        Assert.Equal(105D, CDec(Scalar("select sum(金额) from 出入金记录 where 单据类型_单据编号=?", Djbh)))
        Assert.Equal(105D, CDec(Scalar("select sum(金额) from 零售明细表")))
        Assert.Equal(68.48D, CDec(Scalar("select 金额 from 零售明细表 where 商品编号='SP1'")))
        Assert.True(CDec(Scalar("select 折扣 from 零售明细表 where 商品编号='SP2'")) < 1)
        Scan(F, "SP1", "4")
        Assert.Equal(50D, Settle(F, "100"))
        Close_Qt(F)
        Assert.Equal(2L, CLng(Scalar("select count(*) from 零售总表")))
    End Sub

    <Fact>
    Public Sub Mj_promotion_leaves_a_given_away_line_at_nothing()
        New_Db()
        Add_Sp("SP3", "", "梨", 6D, 100D)
        Add_Sp("SP4", "", "纸巾", 2D, 100D)
        Add_HD(LSHD.MJJE, AddressOf Mj100_10)
        Dim F As frmqt = Open_Qt()
        Scan(F, "SP1", "6")
        Scan(F, "SP2", "5")
        Scan(F, "SP3", "1")
        Scan(F, "SP4", "1")
        F.DGV.ClearSelection()
        F.DGV.Rows(3).Selected = True
        Using D As New Dialogs With {.Answer = DialogResult.Yes}
            F.BtnZsSp.PerformClick()
        End Using
        ' Rounding the 10 off over 75, 40 and 6 leaves a cent, which goes on the last paid line.
        Assert.Equal(111D, Settle(F, "200"))
        Close_Qt(F)
        Assert.Equal(0D, CDec(Scalar("select 金额 from 零售明细表 where 商品编号='SP4'")))
        Assert.Equal(111D, CDec(Scalar("select sum(金额) from 零售明细表")))
    End Sub

    <Fact>
    Public Sub Mz_promotion_makes_the_gift_line_free_and_records_the_gift()
        New_Db()
        Add_HD(LSHD.GSPZSP, Sub(E)
                                E.txthdmc.Text = "买二送一"
                                E.txtmzspbh.Text = "SP1" : E.lbmzspinfo.Text = "苹果"
                                E.txtmzspsl.Text = "2"
                                E.txthdspbh.Text = "SP2" : E.lbhdspinfo.Text = "香蕉"
                                E.txthdspsl.Text = "1"
                            End Sub)
        Dim F As frmqt = Open_Qt()
        Scan(F, "SP1", "2")
        Scan(F, "SP2", "1")
        Dim Gift As DataGridViewRow = F.DGV.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells("商品编号").Value = "SP2")
        Assert.Equal("买二送一", Gift.Cells("活动名称").Value)
        Assert.Equal(0D, CDec(Gift.Cells("金额").Value))
        Assert.Equal(25D, Settle(F, "25"))

        ' With the gift list (赠品清单) on, the gift is recorded with the sale instead.
        LOA_int_lshd_gspzsp_oem_赠品活动弹窗及相关报表 = 1
        Try
            Scan(F, "SP1", "2")
            Settle(F, "25")
        Finally
            LOA_int_lshd_gspzsp_oem_赠品活动弹窗及相关报表 = 0
        End Try
        Close_Qt(F)
        Dim Djbh As String = Scalar("select 单据编号 from 零售总表 order by 日期 desc, 单据编号 desc")
        Assert.Equal(1D, CDec(Scalar("select 数量 from 赠品清单 where 单据编号=? and 商品编号='SP2'", Djbh)))
        Dim Z As New frmqt_zpqd_find
        Z.Show()
        Z.optmx.Checked = True
        Z.BtnFind.PerformClick()
        Assert.Equal(Djbh, Z.DGV.Rows(0).Cells("单据编号").Value)
        Z.Close()
    End Sub

    ''' <summary>Products priced by their codes (K10 costs 10) in an any-three combination that gives the cheapest away.</summary>
    Private Shared Sub Add_Any_Three(ByVal Codes As String())
        For Each Bh In Codes
            Add_Sp(Bh, "", "文具" & Bh, CDec(Bh.Substring(1)), 100D)
        Next
        Dim Hd As New _HD_RXSPZH With {.mc = "任选三件送低价", .bz = "", .HdStoreName = ":所有门店:", .HDsl = 3, .HD_zslowdjsp = "是", .HDdj = -1, .HDZK = -1, .HDspbh = Codes}
        _hd_time_init(Hd.hdtime)
        Assert.True(HD_RXSPZH_Add(Hd))
    End Sub

    <Fact>
    Public Sub Any_three_combination_gives_away_the_cheapest_of_each_three_by_price_when_applied_again()
        New_Db()
        Add_Any_Three({"K10", "K50", "K40", "K30", "K20", "K60", "K05"})
        Dim F As frmqt = Open_Qt()
        For Each Bh In {"K05", "K10", "K50", "K40", "K30", "K20", "K60"}
            Scan(F, Bh, "1")
        Next
        ' Deleting a line of the promotion applies it again to the six left: 60 50 40 | 30 20 10.
        F.DGV.CurrentCell = F.DGV.Rows(0).Cells("商品名称")
        Using D As New Dialogs
            F.btndel.PerformClick()
        End Using
        Assert.Equal(160D, CDec(F.txthjje.Text))
        Close_Qt(F)
    End Sub

    <Fact>
    Public Sub Units_of_one_product_in_an_any_three_combination_are_merged_into_one_line()
        New_Db()
        Add_Any_Three({"K10", "K40", "K50"})
        Dim F As frmqt = Open_Qt()
        Scan(F, "K10", "1")
        Scan(F, "K40", "1")
        Scan(F, "K50", "5")
        Assert.Equal(210D, CDec(F.txthjje.Text))
        Assert.DoesNotContain(F.DGV.Rows.Cast(Of DataGridViewRow), Function(R) R.Cells("商品编号").Value.ToString = "")
        Close_Qt(F)
    End Sub

    <Fact>
    Public Sub Second_screen_shows_the_sale_and_its_total()
        New_Db()
        Dim F As frmqt = Open_Qt()
        Screen2.MdlScreen2.Disp_Screen2(F, True)
        Scan(F, "SP1", "2")
        Dim S As frmqt2 = Screen2.MdlScreen2.Fscreen2
        Assert.Equal("￥25.00", S.lbhjje.Text)
        Assert.Equal("苹果", S.DGV.Rows(0).Cells("商品名称").Value)
        Assert.True(S.DGV.Columns("商品名称").Width > 50)
        S.Close()
        Close_Qt(F)
    End Sub

    <Fact>
    Public Sub Promotion_outside_its_time_or_its_stores_does_not_apply()
        New_Db()
        CNmain.RunSql_Para_Insert("门店信息", "编号,名称", "02", "分店")
        SysVal_read("门店")
        ' Only 分店 ticked; the POS sells in 总店.
        Add_HD(LSHD.MJJE, Sub(E)
                              Mj100_10(E)
                              E.Uc_Select_StoreName1.DgvStoreName_Set_StoreName_select(":分店:")
                          End Sub)
        ' Every store, but the time range (frmqt_hd_select_hdsj) ended yesterday.
        Dim Ed As New frmqt_hd_input
        Ed.Load_HD(LSHD.MJJE, "")
        Ed.Show()
        Mj100_10(Ed)
        Ed.txthdmc.Text = "昨天的满减"
        Using D As New Dialogs With {.Fill = Sub(w)
                                                 Dim T = CType(w, frmqt_hd_select_hdsj)
                                                 T.dtpsjfw_start.Value = Now.AddDays(-2)
                                                 T.dtpsjfw_end.Value = Now.AddDays(-1)
                                                 T.btnok.PerformClick()
                                             End Sub}
            Ed.btnhdtime.PerformClick()
        End Using
        Ed.btnsave.PerformClick()
        Ed.Close()
        ' Only this smaller one is in its time and stores.
        Add_HD(LSHD.MJJE, Sub(E)
                              Mj100_10(E)
                              E.txthdmc.Text = "满100减5"
                              E.txthdje.Text = "5"
                          End Sub)
        Assert.Equal(3L, CLng(Scalar("select count(*) from 零售活动")))
        Dim F As frmqt = Open_Qt()
        Scan(F, "SP1", "10")
        Assert.Equal(120D, Settle(F, "200"))
        Close_Qt(F)
    End Sub
    <Fact>
    Public Sub Sale_at_a_promotion_documents_price_is_counted_on_that_document()
        New_Db()
        LOA_Int_spcxj_CX_TYPE = 2
        ' CX01 has 3 left at 10, too few for 5; CX02 gives its price of 11.
        For Each Doc In {({"CX01", 10D, 7D, 10D}), ({"CX02", 20D, 0D, 11D})}
            CNmain.RunSql_Para_Insert("商品促销单总表", "单据编号,起始时间,终止时间,促销门店,有效,只限会员参加,合计已销售数量", Doc(0), Now.AddDays(-1), Now.AddDays(1), ":所有门店:", True, False, Doc(2))
            CNmain.RunSql_Para_Insert("商品促销单明细表", "单据编号,商品编号,数量,已销售数量,单价,折扣", Doc(0), "SP1", Doc(1), Doc(2), Doc(3), 1D)
        Next
        Dim F As frmqt = Open_Qt()
        Scan(F, "SP1", "5")
        Assert.Equal(55D, Settle(F, "100"))
        Close_Qt(F)
        Assert.Equal(7D, CDec(Scalar("select 已销售数量 from 商品促销单明细表 where 单据编号='CX01'")))
        Assert.Equal(5D, CDec(Scalar("select 已销售数量 from 商品促销单明细表 where 单据编号='CX02'")))
        Assert.Equal(5D, CDec(Scalar("select 合计已销售数量 from 商品促销单总表 where 单据编号='CX02'")))
    End Sub

    <Fact>
    Public Sub Weight_sent_by_the_DaHua_scale_fills_the_quantity()
        New_Db()
        CNmain.RunSql_Para("update 新商品信息 set 称重商品=?", True)
        ' The scale's port is one end of a pseudo-terminal pair; the other answers "P" as the scale
        ' does: 1.250 kg as STX, sign, digits with the point, CR.
        Dim Port As String = IO.Path.Combine(Folder, "ttyA"), Peer As String = IO.Path.Combine(Folder, "ttyB")
        Using Socat As Process = Process.Start(New ProcessStartInfo("socat", "pty,raw,echo=0,link=" & Port & " pty,raw,echo=0,link=" & Peer) With {.UseShellExecute = False})
            Do Until IO.File.Exists(Peer) And IO.File.Exists(Port) : Threading.Thread.Sleep(20) : Loop
            Dim Scale As New Threading.Thread(Sub()
                                                  Using R As New IO.FileStream(Peer, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.ReadWrite), W As New IO.FileStream(Peer, IO.FileMode.Open, IO.FileAccess.Write, IO.FileShare.ReadWrite)
                                                      If R.ReadByte() = AscW("P") Then W.Write({2, &H20, &H30, &H31, &H2E, &H32, &H35, &H30, &HD}, 0, 9)
                                                  End Using
                                              End Sub) With {.IsBackground = True}
            Scale.Start()
            ' The scale is set on the settings window's device page (frmset_wjsb).
            Using D As New Dialogs
                Dim P As New frmset_wjsb
                P.Show()
                P.chkTc.Checked = True : P.cmbTc_type.Text = "大华acs系列" : P.cmbTc_port.Text = Port
                P.Btnsave.PerformClick()
                P.Close()
            End Using
            Dim F As frmqt = Open_Qt()
            ' Should the POS wait for the scale with no time limit, the watchdog ends the wait.
            Dim Watchdog As New Threading.Timer(Sub() F.SerialPort_Dahua.Close(), Nothing, 15000, -1)
            Try
                Scan(F, "SP1", "1")
                Assert.Equal(1.25D, CDec(F.DGV.Rows(0).Cells("数量").Value))
                ' The scale has gone silent: the POS stops waiting, says so and takes the quantity typed.
                Dim Watch As Stopwatch = Stopwatch.StartNew
                Using D As New Dialogs
                    Scan(F, "SP2", "2")
                    Assert.Contains(D.Seen, Function(s) s.Contains("称没有回应"))
                End Using
                Assert.True(Watch.ElapsedMilliseconds < 10000)
                Assert.Equal(2D, CDec(F.DGV.Rows(1).Cells("数量").Value))
            Finally
                Watchdog.Dispose()
                LOC_Int_TaiChen_DaHua_JJC_Use = 0
                Close_Qt(F)
                Socat.Kill()
            End Try
        End Using
    End Sub
End Class
