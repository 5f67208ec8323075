Option Compare Text
Imports WindowsApplication1.MyProg.Mdl_公共子程序

''' <summary>Stock transfers between warehouses: the document (frmkczc) and the transfer list (frmkczc_admin).</summary>
Public Class TransferTests
    ''' <summary>Fresh databases with a second warehouse and two products in stock in 主仓库: P1 10, P2 8.</summary>
    Private Sub Init()
        ' Each test starts on new databases under employee 0001 of 总店; the module state these
        ' helpers set is shared by every form opened afterwards.
        Open_Dbs()
        OC_Curr_Gh = "0001"
        OC_Curr_StoreName = "总店"
        CNmain.RunSql("insert into 仓库信息 (顺序,名称,门店名称) values (2,'分仓库','总店')")
        ' Re-reads the 仓库 values after the insert, so the new 分仓库 is among the warehouses the
        ' forms offer.
        SysVal_read("仓库")
        For Each P As String() In {New String() {"P1", "苹果", "10"}, New String() {"P2", "香蕉", "8"}}
            ' Cost 2 for both products; the stock count comes from the third string and is written
            ' to both the archive and 主仓库.
            CNmain.RunSql_Para_Insert("新商品信息", "商品编号,条形码,商品名称,类别,单位,成本单价,数量,停用,删除", P(0), "69" & P(0), P(1), "水果", "斤", 2D, CDec(P(2)), False, False)
            CNmain.RunSql_Para_Insert("wj仓库", "商品编号,仓库,数量", P(0), "主仓库", CDec(P(2)))
        Next
    End Sub

    Private Function Kc(ByVal Spbh As String, ByVal Ck As String) As Decimal
        ' A sum over no rows is null, for example P1 in 分仓库 before any transfer;
        ' OC_DbFiledVal_Ret_DecimalVal turns what the query returns into a Decimal.
        Return OC_DbFiledVal_Ret_DecimalVal(CNmain.RunSql_Para_Scalar("select sum(数量) from wj仓库 where 商品编号=? and 仓库=?", Spbh, Ck))
    End Function

    Private Function Count(ByVal Table As String) As Integer
        Return CInt(CNmain.RunSql_Para_Scalar("select count(*) from " & Table))
    End Function

    ''' <summary>Enters a transfer in frmkczc (Ckin from 主仓库) and clicks the save button given; gives the dialogs' texts.</summary>
    Private Function Enter_Zcd(ByVal Ckin As String, ByVal Rec As Boolean, ByVal Temp As Boolean, ByVal Rq As Date, ByVal ParamArray Lines() As Object) As List(Of String)
        Dim F As New frmkczc(True)
        ' The form is set to new-document mode before it is shown.
        F.Set_Window_Work_State("新增")
        F.Show()
        F.cmbckout.Text = "主仓库"
        F.cmbckin.Text = Ckin
        F.DTPrq.Value = Rq
        F.chkjs.Checked = Rec
        ' Lines alternates product and quantity, so four items give 4 \ 2 − 1 = 1 as the upper
        ' bound: two entries. ReDim replaces whatever the array held before.
        ReDim Ret_Input_Val(Lines.Length \ 2 - 1)
        For i As Integer = 0 To Ret_Input_Val.GetUpperBound(0)
            Ret_Input_Val(i).spbh = Lines(2 * i)
            Ret_Input_Val(i).sl = Lines(2 * i + 1)
        Next
        F.批量增加行(False)
        Using Answers As New Dialogs
            ' Temp selects the temporary-save button. The form is closed inside the Using, so any
            ' prompts from closing are answered and recorded too.
            If Temp Then F.BtnSave_temp.PerformClick() Else F.BtnSave.PerformClick()
            F.Close()
            Return Answers.Seen
        End Using
    End Function

    ''' <summary>The transfer list, shown on the tab given (a button works only on the tab in front).</summary>
    Private Function Admin(ByVal Tab As String) As frmkczc_admin
        Dim F As New frmkczc_admin
        F.Show()
        ' TabPages is indexed by the tab's name; a tab left in the back would leave its buttons
        ' doing nothing.
        F.TabControl1.SelectedTab = F.TabControl1.TabPages(Tab)
        Return F
    End Function

    Private Sub Select_Row(ByVal Dgv As DataGridView, ByVal Col As String, ByVal Val As String)
        For Each R As DataGridViewRow In Dgv.Rows
            ' Setting CurrentCell selects the row the admin buttons act on; the first match wins.
            If OC_DbFiledVal_Ret_StrVal(R.Cells(Col).Value) = Val Then Dgv.CurrentCell = R.Cells(Col) : Exit Sub
        Next
        ' When no row matches, the test fails and reports the missing value.
        Assert.True(False, Val & " is not in the grid")
    End Sub

    <Fact>
    Public Sub Formal_transfer_received_at_once_moves_the_stock()
        Init()
        ' Rec ticks chkjs, so the transfer is received as soon as it is saved.
        Enter_Zcd("分仓库", True, False, Now, "P1", 4D, "P2", 3D)
        ' Each line is one 转仓单 row. The ledger gets an out and an in for each product, 2 × 2 = 4
        ' rows, and P1 moves 10 → 6 out and 0 → 4 in.
        Assert.Equal(2, Count("转仓单"))
        Assert.Equal(6D, Kc("P1", "主仓库"))
        Assert.Equal(4D, Kc("P1", "分仓库"))
        Assert.Equal(5D, Kc("P2", "主仓库"))
        Assert.Equal(3D, Kc("P2", "分仓库"))
        Assert.Equal(4, Count("库存动态表"))
    End Sub

    <Fact>
    Public Sub Temporary_transfer_moves_nothing_until_audited()
        Init()
        ' It is saved as a temporary document and not received, so no stock moves yet.
        Enter_Zcd("分仓库", False, True, Now, "P1", 4D, "P2", 3D)
        Assert.Equal(2, Count("转仓待审核单"))
        Assert.Equal(10D, Kc("P1", "主仓库"))
        Dim F As frmkczc_admin = Admin("TabPage_temp")
        F.BtnFind_temp.PerformClick()
        ' Only one temporary document exists, so its first row is the one audited.
        F.DGV_temp.CurrentCell = F.DGV_temp.Rows(0).Cells("单据编号")
        Using Answers As New Dialogs
            ' The audit is chosen in the dialog; its own message is answered by a second Dialogs.
            Answers.Fill = Sub(D)
                               ' Only the audit dialog is filled; the inner Dialogs catches the
                               ' message box that its OK press raises while the outer one is still
                               ' busy.
                               If TypeOf D IsNot frmkczc_djsh Then Exit Sub
                               Using Inner As New Dialogs
                                   DirectCast(D, frmkczc_djsh).optyjs.Checked = True
                                   DirectCast(D, frmkczc_djsh).btnok.PerformClick()
                               End Using
                           End Sub
            F.BtnDjsh_temp.PerformClick()
        End Using
        F.Close()
        ' The audit moves both lines from the pending table into 转仓单 and applies the stock: P1 10
        ' − 4 = 6.
        Assert.Equal(0, Count("转仓待审核单"))
        Assert.Equal(2, Count("转仓单"))
        Assert.Equal(6D, Kc("P1", "主仓库"))
        Assert.Equal(3D, Kc("P2", "分仓库"))
    End Sub

    <Fact>
    Public Sub Receiving_side_accepts_one_product_and_rejects_part_of_another()
        Init()
        ' It is formal but not received, so 主仓库 keeps its 10 until the receiving side writes the
        ' quantities.
        Enter_Zcd("分仓库", False, False, Now, "P1", 4D, "P2", 3D)
        Assert.Equal(10D, Kc("P1", "主仓库"))
        Dim F As frmkczc_admin = Admin("TabPage_inmy")
        Using Answers As New Dialogs
            ' P1 is written with no Fill, so its dialog is answered without changes; the asserts
            ' below show all 4 of P1 received.
            F.btnfind_zr.PerformClick()
            Select_Row(F.dgv_zr, "商品编号", "P1")
            F.btnwriteSL_zr.PerformClick()
            ' Received and rejected must make up the transfer's quantity.
            Answers.Fill = Sub(D)
                               ' 2 received + 2 rejected = 4 is not the 3 transferred, so this
                               ' entry is refused with the message checked below.
                               If TypeOf D Is frmkczc_input_recsl_jssl Then DirectCast(D, frmkczc_input_recsl_jssl).txtrecsl.Text = "2" : DirectCast(D, frmkczc_input_recsl_jssl).txtnojssl.Text = "2"
                           End Sub
            Select_Row(F.dgv_zr, "商品编号", "P2")
            F.btnwriteSL_zr.PerformClick()
            Assert.Contains(Answers.Seen, Function(m) m.Contains("接收数量 + 拒收数量 不等于 转仓数量"))
            Answers.Fill = Sub(D)
                               ' 2 + 1 = 3 matches the transfer. 分仓库 gets 2, and 主仓库 ends at 8 − 2
                               ' = 6, so the rejected unit stays there.
                               If TypeOf D Is frmkczc_input_recsl_jssl Then DirectCast(D, frmkczc_input_recsl_jssl).txtrecsl.Text = "2" : DirectCast(D, frmkczc_input_recsl_jssl).txtnojssl.Text = "1"
                           End Sub
            F.btnwriteSL_zr.PerformClick()
        End Using
        F.Close()
        Assert.Equal(6D, Kc("P1", "主仓库"))
        Assert.Equal(4D, Kc("P1", "分仓库"))
        Assert.Equal(6D, Kc("P2", "主仓库"))
        Assert.Equal(2D, Kc("P2", "分仓库"))
        Assert.Equal(1D, OC_DbFiledVal_Ret_DecimalVal(CNmain.RunSql_Para_Scalar("select 拒收数量 from 转仓单 where 商品编号='P2'")))
        ' The document's received total is 4 for P1 + 2 for P2 = 6.
        Assert.Equal(6D, OC_DbFiledVal_Ret_DecimalVal(CNmain.RunSql_Para_Scalar("select max(合计接收数) from 转仓单")))
    End Sub

    <Fact>
    Public Sub Administrators_menu_undoes_a_formal_transfer_to_a_temporary_one()
        Init()
        ' There is one received transfer of 4 P1, so stock has already moved before the undo.
        Enter_Zcd("分仓库", True, False, Now, "P1", 4D)
        Dim F As frmkczc_admin = Admin("TabPage_all")
        ' The functions button is enabled for employee 0001.
        Assert.True(F.btnfun_all.Enabled)
        ' Yes confirms the undo when it is asked.
        Using Answers As New Dialogs With {.Answer = DialogResult.Yes}
            F.btnfind_all.PerformClick()
            Select_Row(F.dgv_all, "商品编号", "P1")
            F.撤消为临时单据ToolStripMenuItem.PerformClick()
        End Using
        F.Close()
        ' The undo moves the row back into the pending table and restores 主仓库 to 10.
        Assert.Equal(0, Count("转仓单"))
        Assert.Equal(1, Count("转仓待审核单"))
        Assert.Equal(10D, Kc("P1", "主仓库"))
    End Sub

    <Fact>
    Public Sub Transfer_is_found_by_date_and_product_and_copied_with_its_lines()
        Init()
        ' The older transfer, dated 50 days back, has P1 1 and P2 3; today's transfer has only P2
        ' 2.
        Enter_Zcd("分仓库", False, False, Now.AddDays(-50), "P1", 1D, "P2", 3D)
        Enter_Zcd("分仓库", False, False, Now, "P2", 2D)
        ' Only the older transfer has a P1 line, so this gives its number.
        Dim Old As String = CNmain.RunSql_Para_Scalar("select 单据编号 from 转仓单 where 商品编号='P1'")
        Dim F As frmkczc_admin = Admin("TabPage_myzc")
        Using Answers As New Dialogs
            ' The list is shown by document and filtered from today, so only today's transfer is
            ' found.
            F.Optdispmode_zc_dj.Checked = True
            F.chkzdrq_zc.Checked = True
            F.dtpzdrq1_zc.Value = Today
            F.BtnFind_zc.PerformClick()
            Dim Djbh() As String = Grid_Col(F.dgv_zc, "单据编号")
            Assert.Equal(1, Djbh.Length)
            Assert.NotEqual(Old, Djbh(0))
            ' The date range is widened to 60 days and the list is filtered to P1, which leaves
            ' only the older document.
            F.dtpzdrq1_zc.Value = Today.AddDays(-60)
            F.UC_find_windows_sp_zc.Txtspbh.Text = "P1"
            F.BtnFind_zc.PerformClick()
            Assert.Equal({Old}, Grid_Col(F.dgv_zc, "单据编号"))
            ' The copy is a new temporary document with the lines of the original.
            Select_Row(F.dgv_zc, "单据编号", Old)
            F.btncopydj_zc.PerformClick()
        End Using
        F.Close()
        ' The copy's lines in insert order are P1 1 and P2 3, as in the original. 转仓单 still holds
        ' 2 + 1 = 3 rows, so the original is kept.
        Dim Copy As DataTable = CNmain.RunSql_Para_Table("select 商品编号,数量,转入仓库 from 转仓待审核单 order by id")
        Assert.Equal({"P1", "P2"}, Copy.Rows.Cast(Of DataRow).Select(Function(r) r("商品编号").ToString).ToArray)
        Assert.Equal({1D, 3D}, Copy.Rows.Cast(Of DataRow).Select(Function(r) CDec(r("数量"))).ToArray)
        Assert.Equal("分仓库", Copy.Rows(0)("转入仓库"))
        Assert.Equal(3, Count("转仓单"))
    End Sub

    ''' <summary>
    ''' On an empty grid, Take(−1) yields nothing, so the result is an empty array.
    ''' </summary>
    Private Function Grid_Col(ByVal Dgv As DataGridView, ByVal Col As String) As String()
        ' The last row is the sum row.
        Return Dgv.Rows.Cast(Of DataGridViewRow).Take(Dgv.Rows.Count - 1).Select(Function(r) OC_DbFiledVal_Ret_StrVal(r.Cells(Col).Value)).ToArray
    End Function

    <Fact>
    Public Sub Transfer_to_the_same_warehouse_or_beyond_the_stock_is_refused()
        Init()
        ' The same warehouse on both sides is refused before any stock check.
        Assert.Contains(Enter_Zcd("主仓库", True, False, Now, "P1", 1D), Function(m) m.Contains("转出仓库和转入仓库不能相同"))
        ' With 3 the setting refuses a sale (or transfer) beyond the warehouse's stock.
        LOA_Int_xskcbztx = 3
        ' 11 is more than P1's 10 in 主仓库, so this transfer is refused too; nothing is saved and
        ' the stock is unchanged.
        Assert.Contains(Enter_Zcd("分仓库", True, False, Now, "P1", 11D), Function(m) m.Contains("P1 的库存不足"))
        Assert.Equal(0, Count("转仓单"))
        Assert.Equal(10D, Kc("P1", "主仓库"))
    End Sub
End Class
