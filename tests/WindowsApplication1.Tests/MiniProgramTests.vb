Option Compare Text

''' <summary>
''' Receipts and payments (frmsk, frmsk_ys, Frmfk_yf), the mini-program documents window
''' (frmreport_wxxcx) and the mini-program sign-in accounts (frmwxxcx_khgys_list).
''' </summary>
Public Class MiniProgramTests
    ''' <summary>Fresh databases; customer K001 owes 100 on 批发单 PF1, supplier G001 is owed 100.</summary>
    Private Sub Init()
        Open_Dbs()
        OC_Curr_Gh = "0001"
        OC_Curr_StoreName = "总店"
        Dim Kh As New Class_Kh
        Kh.KH_Init(Kh.Khxx)
        Kh.Khxx.Khbh = "K001" : Kh.Khxx.Khmc = "王记小卖部"
        Assert.True(Kh.KH_Add("测试"))
        ' This puts 100 on K001's account with nothing paid. It matches PF1's 应收款 below, the open
        ' document that receipts settle.
        Assert.True(Kh.Kh_Je_Chg("K001", 100, 0, 0, 0))
        CNmain.RunSql_Para_Insert("批发总表", "单据编号,日期,业务类型,客户编号,合计金额,已收款,去零,应收款,作废", "PF1", Now.AddDays(-1), "批发单", "K001", 100D, 0D, 0D, 100D, "有效")
        Dim Gys As New Class_GYS
        Gys.GYS_Init(Gys.Gysxx)
        Gys.Gysxx.gysbh = "G001" : Gys.Gysxx.gysmc = "华南批发"
        Assert.True(Gys.Gys_Add("测试"))
        Assert.True(Gys.Gys_Je_Chg("G001", 100, 0, 0, 0))
        SysVal_read("")
    End Sub

    Private Function Scalar(ByVal Sql As String) As Object
        Return CNmain.RunSql_Para_Scalar(Sql)
    End Function

    ''' <summary>Clicks a button, answering the dialogs it opens; gives their texts.</summary>
    Private Function Click(ByVal Btn As Button) As String
        ' Seen is joined before the Using block disposes the helper. The "|" joins let a message
        ' be found among all the dialogs' texts.
        Using Answers As New Dialogs
            Btn.PerformClick()
            Return String.Join("|", Answers.Seen)
        End Using
    End Function

    <Fact>
    Public Sub Advance_receipt_lowers_what_the_customer_owes()
        Init()
        Dim F As New frmsk_ys(True)
        F.Show()
        F.Uc_kh1.SetBh("K001")
        F.txtje.Text = "30"
        Click(F.BtnSave)
        ' The advance receipt takes 30 off the 100 owed, leaving 70.
        Assert.Equal(70D, New Class_Kh().Get_kh_yszk("K001"))
        Assert.Equal(30D, CDec(Scalar("select 收款金额 from 收款单 where 单据类型='预收款单' and 单位类型_单位编号='K001'")))
        Assert.Equal(30D, CDec(Scalar("select 本次收款 from 收款单明细 where 单据编号='" & F.Txtdjbh.Text & "'")))
        F.Close()
    End Sub

    <Fact>
    Public Sub Advance_payment_lowers_what_is_owed_to_the_supplier()
        Init()
        Dim F As New Frmfk_yf(True)
        F.Show()
        F.Uc_Gys1.SetBh("G001")
        F.txtje.Text = "40"
        Click(F.BtnSave)
        ' 100 total minus 40 prepaid, with no payments and nothing waived (去零), leaves 60.
        Assert.Equal(60D, CDec(Scalar("select 总金额-总付款-总预付-总去零 from 供应商信息 where 供应商编号='G001'")))
        Assert.Equal(40D, CDec(Scalar("select 付款金额 from 付款单 where 单据类型='预付款单' and 单位类型_单位编号='G001'")))
        Assert.Equal(1, CInt(Scalar("select count(*) from 付款单明细 where 单据编号='" & F.Txtdjbh.Text & "'")))
        F.Close()
    End Sub

    <Fact>
    Public Sub Receipt_pays_the_customers_open_document()
        Init()
        Dim F As New frmsk
        F.Show()
        F.Uc_kh1.SetBh("K001")
        F.txtskje.Text = "60"
        Click(F.BtnSave)
        Assert.Equal(60D, CDec(Scalar("select 已收款 from 批发总表 where 单据编号='PF1'")))
        ' The 60 received is set against PF1, so PF1 shows 60 received and K001 still owes 100 −
        ' 60 = 40.
        Assert.Equal(40D, New Class_Kh().Get_kh_yszk("K001"))
        Assert.Equal("PF1", Scalar("select 业务类型_单据编号 from 收款单明细"))
        F.Close()
    End Sub

    <Fact>
    Public Sub Receipts_without_customer_or_above_the_debt_are_refused()
        Init()
        Dim F As New frmsk_ys(True)
        F.Show()
        F.txtje.Text = "30"
        Assert.Contains("请选择一个已存在的客户", Click(F.BtnSave))
        F.Close()
        Dim G As New frmsk
        G.Show()
        G.Uc_kh1.SetBh("K001")
        ' The grid is bound to a DataTable, so writing 150 into PF1's row enters more than its 100
        ' owed without typing.
        CType(G.DGV.DataSource, DataTable).Rows(0)("本次收款") = 150D
        Assert.Contains("大于欠款金额", Click(G.BtnSave))
        G.Close()
        ' Both refusals must leave no receipt saved and K001's debt at 100.
        Assert.Equal(0, CInt(Scalar("select count(*) from 收款单")))
        Assert.Equal(100D, New Class_Kh().Get_kh_yszk("K001"))
    End Sub

    <Fact>
    Public Sub Mini_program_documents_are_refused_by_the_merchant_account()
        Init()
        ' YS1 is the pending document that the window would list if it accepted the merchant
        ' account.
        CNmain.RunSql_Para_Insert("单据待处理导入汇总", "单据编号,业务类型,传入时间,传入帐号,单位编号,仓库,合计数量,合计金额,备注", "YS1", "预收单", Now, "0001", "K001", "", 0D, 30D, "")
        For Each Softid As String In {"", "SJ001"}
            Class_ocean.SOFTID = Softid
            Using Answers As New Dialogs
                Dim F As New frmreport_wxxcx
                F.Show()
                ' This processes pending window messages, so anything the form queues on opening
                ' runs before its dialogs and rows are checked.
                Application.DoEvents()
                ' An empty SOFTID asks for a merchant number to be set. SJ001 is reported as
                ' locked, and the grid stays empty either way.
                Assert.Contains(If(Softid = "", "请先在菜单【增值服务】--【设置商家编号】", "商家编号已被锁定"), String.Join("|", Answers.Seen))
                Assert.Equal(0, F.DGV.Rows.Count)
                F.Close()
            End Using
        Next
        ' SOFTID is shared, so it is emptied again for the tests that follow.
        Class_ocean.SOFTID = ""
    End Sub

    <Fact>
    Public Sub Customer_login_account_is_added_and_listed()
        Init()
        Dim F As New frmwxxcx_khgys_list
        F.Show()
        F.TabControl1.SelectedTab = F.TabPage3
        Using Answers As New Dialogs
            Answers.Fill = Sub(D)
                               ' Only the account form is filled and saved. Any other dialog is
                               ' answered OK.
                               If TypeOf D IsNot frmwxxcx_khgys_info Then Exit Sub
                               With DirectCast(D, frmwxxcx_khgys_info)
                                   .txtzh.Text = "kh01"
                                   .txtmm.Text = "123"
                                   .Uc_kh1.SetBh("K001")
                                   .BtnSave.PerformClick()
                               End With
                           End Sub
            F.btnadd.PerformClick()
        End Using
        Assert.Equal("王记小卖部", Scalar("select 单位名称 from 微信小程序客户供应商登录 where 帐号='kh01' and 身份类型='客户' and 单位编号='K001'"))
        Assert.Contains(F.dgv.Rows.Cast(Of DataGridViewRow), Function(R) R.Cells("登录帐号").Value.ToString = "kh01")
        F.Close()
    End Sub
End Class
