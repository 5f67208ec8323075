Option Compare Text
Imports System.IO

''' <summary>
''' The till's records: cash put in and taken out through frmqt's 入金 / 出金 and frmqt_crj, the
''' reprinted receipt's cash, the shift report's sums, going offline by the settings, and a sale
''' made offline in the local copy that reaches the main database on upload.
''' </summary>
Public Class PosRecordTests
    Private Shared Function Scalar(ByVal Sql As String, ByVal ParamArray Vals() As Object) As Object
        ' Vals fill the SQL's ? parameters in order.
        Return CNmain.RunSql_Para_Scalar(Sql, Vals)
    End Function

    ''' <summary>A fresh database, the POS open.</summary>
    Private Shared Function Open_Qt() As frmqt
        Open_Dbs()
        OC_Curr_Gh = "0001"
        ' The name is qualified, because the call would otherwise resolve to this parameterless
        ' Open_Qt itself.
        Return Test_Helpers.Open_Qt()
    End Function

    ''' <summary>
    ''' Presses Btn and enters Je in the cash dialog (clicked once the timer's turn is over, so that
    ''' a refusal can be answered); the dialog still open after that is cancelled.
    ''' </summary>
    Private Shared Function Crj(ByVal Btn As Button, ByVal Je As String) As List(Of String)
        Return Enter_Once(Of frmqt_crj)(Btn, Sub(w) w.txtje.Text = Je, Function(w) w.btnok)
    End Function

    <Fact>
    Public Sub Cash_in_and_cash_out_are_recorded_in_出入金记录()
        Dim F As frmqt = Open_Qt()
        Crj(F.BtnRj, "100")
        ' Cash out is stored with a negative amount, so 30.5 taken out is recorded as −30.5.
        Crj(F.BtnCj, "30.5")
        Close_Qt(F)
        Assert.Equal(100D, CDec(Scalar("select 金额 from 出入金记录 where 单据类型='入金'")))
        Assert.Equal(-30.5D, CDec(Scalar("select 金额 from 出入金记录 where 单据类型='出金'")))
        Assert.Equal("现金", Scalar("select 结算方式 from 出入金记录 where 单据类型='出金'"))
        Assert.Equal("0001", Scalar("select 工号 from 出入金记录 where 单据类型='出金'"))
    End Sub

    <Fact>
    Public Sub Cash_amount_that_is_no_positive_number_is_refused()
        Dim F As frmqt = Open_Qt()
        Dim Seen As List(Of String) = Crj(F.BtnCj, "abc")
        ' "abc" is not a number and −5 is not positive. Only the first refusal's text is checked,
        ' but the count below proves that neither was saved.
        Crj(F.BtnRj, "-5")
        Close_Qt(F)
        Assert.Contains(Seen, Function(s) s.Contains("请录入正确的金额"))
        Assert.Equal(0L, CLng(Scalar("select count(*) from 出入金记录")))
    End Sub

    <Fact>
    Public Sub Reprint_counts_its_prints_and_shows_the_cash_of_the_sale_only_beside_a_入金_of_the_same_number()
        Dim F As frmqt = Open_Qt()
        Add_Sp("SP1", "690000000001", "苹果", 12.5D, 100)
        Scan(F, "SP1", "2")
        ' Two SP1 at 12.5 come to 25, paid with 30 in cash. The 入金 that follows is expected to
        ' carry the sale's document number.
        Enter_Once(Of frmqt_jywc)(F.BtnJs_Cash, Sub(w) w.txtje1.Text = "30", Function(w) w.btnok)
        Crj(F.BtnRj, "100")
        Dim Djbh As String = CStr(Scalar("select 单据编号 from 零售总表"))
        Assert.Equal(Djbh, Scalar("select 单据类型_单据编号 from 出入金记录 where 单据类型='入金'"))
        Dim Frx As String = Path.GetTempFileName()
        Using D As New Dialogs
            F.Prn_Dj(Djbh, 1, True, Frx, True, False)
            ' The receipt is printed twice, so the second print must show 打印次数 2. Dialogs answers
            ' anything the printing opens.
            F.Prn_Dj(Djbh, 1, True, Frx, True, False)
        End Using
        Close_Qt(F)
        ' The prints are named after the template with a suffix, and the last one in name order is
        ' read.
        Dim Printed As String = Directory.GetFiles(FastReport.Report.Print_Folder, Path.GetFileNameWithoutExtension(Frx) & "_*").OrderBy(Function(P) P).Last()
        ' The cash shown is the sale's 25.00, not the 30 handed over.
        Assert.Matches("有结算金额的支付方式 +: 现金:25\.00\r?\n", File.ReadAllText(Printed))
        Assert.Matches("打印次数 +: 2\r?\n", File.ReadAllText(Printed))
    End Sub

    <Fact>
    Public Sub Shift_report_sums_the_amounts_with_their_decimals()
        Open_Dbs()
        OC_Curr_Gh = "0001"
        For Each R In {New With {.Lx = "入金", .Je = 200D}, New With {.Lx = "出金", .Je = -50D}, New With {.Lx = "零售单", .Je = 62.6D}, New With {.Lx = "零售退货单", .Je = -17.5D}}
            ' The amounts sum to 200 − 50 + 62.6 − 17.5 = 195.10 in cash to hand in.
            CNmain.RunSql_Para_Insert("出入金记录", "单据类型,单据类型_单据编号,日期,工号,结算方式,金额,机器编号", R.Lx, "1", Today, "0001", "现金", R.Je, OC_Curr_jqbh)
        Next
        Using F As New frmreport_jbbb(True)
            F.Show()
            Assert.Contains("应交现金: 195.10", F.lbhz.Text)
            Assert.Equal({200D, -50D, 62.6D, -17.5D}, F.DGV.Rows.Cast(Of DataGridViewRow).Take(4).Select(Function(R) CDec(R.Cells("金额").Value)))
        End Using
    End Sub

    <Fact>
    Public Sub Offline_by_the_force_flag_at_the_start_and_online_again_when_it_is_saved_off()
        Open_Dbs()
        OC_Curr_Gh = "0001"
        Dim Main_Path As String = LOC_Str_dbpath
        ' Both offline flags are saved with write_gsxx, so reading the settings back must switch
        ' the program offline.
        OffLineSale.LOC_Int_OffLineSale_Use = 1 : OffLineSale.LOC_Int_OffLineSale_Must = 1
        write_gsxx()
        ' The main database is copied under the EMP file name in the program's folder.
        File.Copy(Path.Combine(Main_Path, MyVal.Mdl_全局常量.Main_Mdb_Filename), Path.Combine(Application.StartupPath, MyVal.Mdl_全局常量.Main_Mdb_EMP_Filename), True)
        Try
            read_gsxx()
            Assert.True(OffLineSale.Cur_OffLine_State_Flag)
            ' While offline, LOC_Str_dbpath points at the OffLine folder under the program's
            ' folder.
            Assert.Equal(Application.StartupPath & "\OffLine", LOC_Str_dbpath)
            Using F As New FrmSet_OffLineSale, D As New Dialogs
                F.Show()
                F.chkMust.Checked = False
                ' Saving with 必须 unchecked must bring the program back online to Main_Path.
                F.btnsave.PerformClick()
            End Using
            Assert.False(OffLineSale.Cur_OffLine_State_Flag)
            Assert.Equal(Main_Path, LOC_Str_dbpath)
        Finally
            ' The program is put back online even if an assertion fails, so later tests use the
            ' main database.
            OffLineSale.Set_OffLine_Info(False)
        End Try
    End Sub

    <Fact>
    Public Sub Sale_made_offline_reaches_the_main_database_on_upload()
        Open_Dbs()
        OC_Curr_Gh = "0001"
        Add_Sp("SP1", "690000000001", "苹果", 12.5D, 100)
        Dim Local_File As String = Path.Combine(Application.StartupPath, "OffLine", MyVal.Mdl_全局常量.Main_Mdb_Filename)
        ' Any local copy from an earlier run is removed, so the sale below is the only one in it.
        If File.Exists(Local_File) Then File.Delete(Local_File)
        Dim Emp As String = Path.Combine(Path.GetTempPath(), "wj_" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(Emp)
        File.Copy(Make_Db("wjjxc_emp", Emp), Path.Combine(Application.StartupPath, MyVal.Mdl_全局常量.Main_Mdb_EMP_Filename), True)
        ' Down_Info must succeed before going offline, and the EMP file copied above is in place
        ' first.
        Assert.True(OffLineSale.Down_Info(True, False))
        Try
            OffLineSale.Set_OffLine_Info(True)
            Dim F As New frmqt(True)
            F.Show()
            Scan(F, "SP1", "2")
            Using D As New Dialogs With {.Fill = Sub(w)
                                                     If TypeOf w Is frmqt_jywc Then
                                                         CType(w, frmqt_jywc).txtje1.Text = "30"
                                                         w.AcceptButton.PerformClick()
                                                     End If
                                                 End Sub}
                F.BtnJs_Cash.PerformClick()
            End Using
            Close_Qt(F)
            ' While offline the sale of 2 × 12.5 = 25 is found. Back online, the main database has
            ' none until the upload.
            Assert.Equal(25D, CDec(Scalar("select 合计金额 from 零售总表")))
        Finally
            OffLineSale.Set_OffLine_Info(False)
        End Try
        Assert.Equal(0L, CLng(Scalar("select count(*) from 零售总表")))
        Assert.True(OffLineSale.Upload_Data(False, False))
        ' The uploaded document keeps its number, with the ending -off.
        Assert.EndsWith("-off", CStr(Scalar("select 单据编号 from 零售总表 where 合计金额=25")))
        Assert.Equal(2D, CDec(Scalar("select 数量 from 零售明细表 where 商品编号='SP1'")))
        Assert.Equal(25D, CDec(Scalar("select sum(金额) from 出入金记录 where 单据类型='零售单'")))
        Assert.Equal(98D, CDec(Scalar("select 数量 from wj仓库 where 商品编号='SP1'")))
        ' Stock goes from 100 to 98 both per warehouse and on the product, and the product's total
        ' sold becomes 2.
        Assert.Equal({98D, 2D}, {CDec(Scalar("select 数量 from 新商品信息 where 商品编号='SP1'")), CDec(Scalar("select 总销售数量 from 新商品信息 where 商品编号='SP1'"))})
        Assert.Equal(1L, CLng(Scalar("select 当前流水号 from 单据编号定义 where 单据类型='零售单'")))
        ' A second upload must add nothing, so 零售总表 still holds one document.
        Assert.True(OffLineSale.Upload_Data(False, False))
        Assert.Equal(1L, CLng(Scalar("select count(*) from 零售总表")))
    End Sub
End Class
