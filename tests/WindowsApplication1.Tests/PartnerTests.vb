Option Compare Text

''' <summary>Customers, suppliers and members: added, read back and their amounts changed.</summary>
Public Class PartnerTests
    <Fact>
    Public Sub Customer_is_added_read_back_and_owes_what_was_not_paid()
        Open_Dbs()
        Dim Kh As New Class_Kh
        ' KH_Init resets Khxx before the fields below are set.
        Kh.KH_Init(Kh.Khxx)
        Kh.Khxx.Khbh = "K001"
        Kh.Khxx.Khmc = "王记小卖部"
        Kh.Khxx.Dh = "0571-8888"
        Assert.True(Kh.KH_Add("测试"))
        Assert.True(Kh.Check_Exist_Khbh("K001"))
        Dim Other As New Class_Kh
        ' The customer is read back with a second instance, so the values come from the database
        ' and not from Kh's own fields.
        Assert.True(Other.KH_Read("K001", ""))
        Assert.Equal("王记小卖部", Other.Khxx.Khmc)
        Assert.Equal("0571-8888", Other.Khxx.Dh)
        ' A total of 100 with 30 paid leaves 70 owed.
        Assert.True(Kh.Kh_Je_Chg("K001", 100, 30, 0, 0))
        Assert.Equal(70D, Kh.Get_kh_yszk("K001"))
        ' SysVal_read("客户") is called after the customer is added, so SysVal_Khinfo must now hold
        ' K001 with its name.
        SysVal_read("客户")
        Assert.Contains(SysVal_Khinfo, Function(x) x.Bh = "K001" And x.Mc = "王记小卖部")
    End Sub

    <Fact>
    Public Sub Supplier_is_added_and_read_back()
        Open_Dbs()
        Dim Gys As New Class_GYS
        Gys.GYS_Init(Gys.Gysxx)
        Gys.Gysxx.gysbh = "G001"
        Gys.Gysxx.gysmc = "华南批发"
        Assert.True(Gys.Gys_Add("测试"))
        Assert.Equal("华南批发", Gys.Get_Gys_Mc("G001"))
        Assert.Contains(Gys.Get_gysxx_To_structBhMc(), Function(x) x.Bh = "G001")
    End Sub

    <Fact>
    Public Sub Member_is_added_topped_up_and_earns_and_spends_points()
        Open_Dbs()
        Dim Hy As New Class_hy
        Hy.HY_Init(Hy.Hyxx)
        Hy.Hyxx.Hykh = "H001"
        Hy.Hyxx.Xm = "李四"
        Assert.True(Hy.HY_Add("测试"))
        Dim Other As New Class_hy
        Assert.True(Other.HY_Read("H001", False))
        Assert.Equal("李四", Other.Hyxx.Xm)
        Dim Czd As New Class_hy._HYCZD With {.hykh = "H001", .rq = Now, .Czje = 100, .Zsje = 20}
        ' A top-up of 100 with 20 given free makes a balance of 120.
        Assert.NotEqual("", Hy.Hy_CZ(Czd, True, True))
        Assert.Equal(120D, Hy.HY_Read_knye("H001"))
        Assert.True(Hy.Jf_Add_Dec("H001", 50, Now, Class_hy.Jf_Add_Dec_Ywlx.AddJf, "", True))
        Assert.True(Hy.Jf_Add_Dec("H001", -20, Now, Class_hy.Jf_Add_Dec_Ywlx.UseJf, "", True))
        ' 50 points earned and 20 used leave 30 usable.
        Assert.Equal(30D, Hy.HY_Read_jf_kyuse("H001"))
        ' Only earned points count towards the accumulated total that the upgrade recomputes.
        Assert.Equal(50D, CDec(CNmain.RunSql_Para_Scalar("select sum(积分变化) from 会员积分表 where 会员卡号='H001' and 积分变化>0")))
    End Sub
End Class
