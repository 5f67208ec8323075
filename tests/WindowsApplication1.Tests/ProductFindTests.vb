Option Compare Text
Imports WindowsApplication1.MyProg.Mdl_公共子程序

''' <summary>The product search (frmDoc_Find with its search panel and warehouse choice) and the pickers it serves.</summary>
Public Class ProductFindTests
    ''' <summary>Fresh databases with 红富士苹果 (P1), 青苹果 (P2) and 香蕉 (P3), in stock in 主仓库.</summary>
    Private Sub Init()
        ' Every test calls Init first, so each starts from the same three products rather than
        ' from rows an earlier test left. Each product has quantity 5 in 新商品信息 and a matching
        ' stock row of 5 in 主仓库.
        Open_Dbs()
        OC_Curr_Gh = "0001"
        ' Each array is {code, name}. The barcode is "69" followed by the code, so P1 gets 69P1.
        ' All three share category 水果, unit 斤, and are neither disabled nor deleted, so only name,
        ' category or a later update tells them apart.
        For Each P As String() In {New String() {"P1", "红富士苹果"}, New String() {"P2", "青苹果"}, New String() {"P3", "香蕉"}}
            CNmain.RunSql_Para_Insert("新商品信息", "商品编号,条形码,商品名称,类别,单位,数量,停用,删除", P(0), "69" & P(0), P(1), "水果", "斤", 5D, False, False)
            CNmain.RunSql_Para_Insert("wj仓库", "商品编号,仓库,数量", P(0), "主仓库", 5D)
        Next
    End Sub

    ''' <summary>The search window shown, with the part of a name typed in its panel and 查询 clicked.</summary>
    Private Function Find(ByVal Name As String, Optional ByVal Work_State As String = "") As frmDoc_Find
        Dim F As New frmDoc_Find
        ' The work state is set before Show. The empty default is the plain search, and the
        ' multi-select test passes 多选.
        F.Set_Window_Work_State(Work_State)
        F.Show()
        ' An empty name is used by the tests that want every product listed.
        F.UC_find_windows_sp1.Txtspmc.Text = Name
        ' The tests read the grid straight after Find returns, relying on the click handler having
        ' filled it.
        F.BtnFind.PerformClick()
        Return F
    End Function

    ''' <summary>The product codes in the grid, the sum row left out.</summary>
    Private Function Codes(ByVal Dgv As DataGridView) As List(Of String)
        ' Rows whose code converts to an empty string are dropped, which is how the sum row is
        ' left out: three products plus a sum row give three codes. The order is the grid's, so
        ' callers sort when only the set matters.
        Return Dgv.Rows.Cast(Of DataGridViewRow).Select(Function(R) OC_DbFiledVal_Ret_StrVal(R.Cells("商品编号").Value)).Where(Function(S) S <> "").ToList
    End Function

    ''' <summary>A left click on the tick of row Row, as the mouse gives it: down, up, click.</summary>
    Private Sub Click_Tick(ByVal Dgv As DataGridView, ByVal Row As Integer)
        ' With cutOverflow False, the full cell rectangle is taken even if the cell is partly
        ' clipped. The point is its centre, so a cell at X 100 with width 40 gives X 120.
        Dim Cell As Drawing.Rectangle = Dgv.GetCellDisplayRectangle(Dgv.Columns("选取").Index, Row, False)
        Dim E As New MouseEventArgs(MouseButtons.Left, 1, Cell.X + Cell.Width \ 2, Cell.Y + Cell.Height \ 2, 0)
        For Each Name As String In {"OnMouseDown", "OnMouseUp", "OnMouseClick"}
            ' The grid's protected mouse handlers are invoked by reflection in down, up, click
            ' order, so the grid's own tick handling runs, unlike setting the cell Value directly.
            GetType(DataGridView).GetMethod(Name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Dgv, {E})
        Next
    End Sub

    <Fact>
    Public Sub Part_of_a_name_finds_the_products_that_have_it()
        Init()
        Dim F As frmDoc_Find = Find("苹果")
        ' 香蕉 does not contain 苹果, so P3 is absent. The sort removes any dependence on grid order.
        Assert.Equal({"P1", "P2"}, Codes(F.DGV).OrderBy(Function(S) S))
        F.Close()
    End Sub

    <Fact>
    Public Sub Disabled_products_and_an_empty_warehouse_choice_find_nothing()
        Init()
        ' With P2 disabled, the same search that found both apples finds only P1.
        CNmain.RunSql_Para("update 新商品信息 set 停用=? where 商品编号=?", True, "P2")
        Dim F As frmDoc_Find = Find("苹果")
        Assert.Equal({"P1"}, Codes(F.DGV))
        F.UC_Select_Ck1.chkall.Checked = False
        ' With 全选 cleared and the first list item unticked, the next search is refused with
        ' 请先选择一个仓库.
        F.UC_Select_Ck1.LstCk.SetItemChecked(0, False)
        F.UC_find_windows_sp1.Txtspmc.Text = "香蕉"
        Using Answers As New Dialogs
            F.BtnFind.PerformClick()
            Assert.Contains(Answers.Seen, Function(S) S.Contains("请先选择一个仓库"))
        End Using
        ' The refused search leaves the grid as it was, still holding P1 from the earlier search
        ' and not the banana.
        Assert.Equal({"P1"}, Codes(F.DGV))
        F.Close()
    End Sub

    <Fact>
    Public Sub Multi_select_returns_the_ticked_products_and_refuses_none()
        Init()
        Dim F As frmDoc_Find = Find("", "多选")
        Using Answers As New Dialogs
            ' Pressing select before any row is ticked gives the 请先选择表格中的商品 message.
            F.BtnSelect_Sp_2.PerformClick()
            Assert.Contains(Answers.Seen, Function(S) S.Contains("请先选择表格中的商品"))
        End Using
        For Each R As DataGridViewRow In F.DGV.Rows
            If {"P1", "P3"}.Contains(OC_DbFiledVal_Ret_StrVal(R.Cells("商品编号").Value)) Then R.Cells("选取").Value = True
        Next
        F.BtnSelect_Sp_2.PerformClick()
        Assert.Equal(DialogResult.OK, F.DialogResult)
        Assert.Equal({"P1", "P3"}, F.Select_SP_2.OrderBy(Function(S) S))
        F.Close()
    End Sub

    <Fact>
    Public Sub A_document_picks_one_of_several_matches_in_the_search_window()
        Init()
        Dim Listed As List(Of String) = Nothing
        Using Answers As New Dialogs
            Answers.Fill = Sub(W)
                               Dim F As frmDoc_Find = CType(W, frmDoc_Find)
                               Listed = Codes(F.DGV)
                               ' List position is used as the row index; this holds because the
                               ' sum row comes after the product rows.
                               F.DGV.CurrentCell = F.DGV.Rows(Listed.IndexOf("P2")).Cells("商品编号")
                               F.BtnSelect_Sp_1.PerformClick()
                           End Sub
            ' Select_Simp_sp opens the search window that Fill drives, and returns the code chosen
            ' there.
            Assert.Equal({"P2"}, Mdl_业务单据表格.Select_Simp_sp("单选", "苹果", "主仓库", "增加", False, "like"))
        End Using
        ' Both apples were listed, though only P2 was picked.
        Assert.Equal({"P1", "P2"}, Listed.OrderBy(Function(S) S))
    End Sub

    <Fact>
    Public Sub A_tool_asks_for_its_rows_and_gets_all_products_or_nothing_when_cancelled()
        Init()
        Dim F As frmDoc_Find = Find("")
        Using Answers As New Dialogs With {.Answer = DialogResult.Cancel}
            F.批量更改ToolStripMenuItem.PerformClick()
            ' On Cancel exactly one message is seen, the choice that mentions 所有商品, and no tool
            ' follows it.
            Assert.Equal(1, Answers.Seen.Count)
            Assert.Contains("所有商品", Answers.Seen(0))
        End Using
        ' Three product rows plus the sum row are still there after the cancel.
        Assert.Equal(4, F.DGV.Rows.Count)
        Using Answers As New Dialogs With {.Answer = DialogResult.OK}
            F.批量更改ToolStripMenuItem.PerformClick()
            Assert.Contains(Answers.Seen, Function(S) S.StartsWith("批量更改"))
        End Using
        ' The sum row is taken off; every product goes to the tool.
        Assert.Equal(3, F.DGV.Rows.Count)
        Assert.Equal({"P1", "P2", "P3"}, Codes(F.DGV).OrderBy(Function(S) S))
        F.Close()
    End Sub

    <Fact>
    Public Sub A_tool_given_the_ticked_products_gets_those_alone()
        Init()
        Dim F As frmDoc_Find = Find("")
        ' One click on the sum row's tick ticks every row, a second clears them all; then one click
        ' each ticks P1 and P3.
        Click_Tick(F.DGV, 3)
        ' The sum row's own tick is set too, since every row is checked.
        Assert.All(F.DGV.Rows.Cast(Of DataGridViewRow), Sub(R) Assert.True(R.Cells("选取").Value))
        Click_Tick(F.DGV, 3)
        For Each R As DataGridViewRow In F.DGV.Rows
            ' Each tick goes through Click_Tick, the same mouse path as the sum-row clicks.
            If {"P1", "P3"}.Contains(OC_DbFiledVal_Ret_StrVal(R.Cells("商品编号").Value)) Then Click_Tick(F.DGV, R.Index)
        Next
        ' 选中的商品 answers Yes.
        Using Answers As New Dialogs With {.Answer = DialogResult.Yes}
            F.批量更改ToolStripMenuItem.PerformClick()
        End Using
        ' Only the ticked rows remain, in grid order.
        Assert.Equal({"P1", "P3"}, Codes(F.DGV))
        F.Close()
    End Sub

    <Fact>
    Public Sub Ticked_last_product_is_exported_and_deleted_beside_rows_a_search_added_unticked()
        Init()
        ' Only P3 keeps stock, so the apples can be deleted later while the banana is refused.
        CNmain.RunSql("update wj仓库 set 数量=0 where 商品编号<>'P3'")
        Dim F As frmDoc_Find = Find("香蕉")
        ' 不清除表格 adds the apples' rows to the banana's with no tick value.
        F.ChkNo_Clear_Dgv.Checked = True
        F.UC_find_windows_sp1.Txtspmc.Text = "苹果"
        F.BtnFind.PerformClick()
        ' A tool run on all products takes the sum row off.
        Using Answers As New Dialogs With {.Answer = DialogResult.OK}
            F.批量更改ToolStripMenuItem.PerformClick()
        End Using
        ' With the sum row gone, the banana is row 0 and the apples follow. Row 2 is checked to be
        ' P2 before it is ticked.
        Assert.Equal("P2", F.DGV.Rows(2).Cells("商品编号").Value)
        F.DGV.Rows(2).Cells("选取").Value = True
        ' Exported as the ticked product (选中的商品 answers Yes), with the template laid beside the program.
        IO.File.Copy(Make_Db("wjjxc_emp", IO.Path.GetDirectoryName(MyVal.Mdl_全局常量.Sys_Mdb_PathFilename)), IO.Path.Combine(Application.StartupPath, MyVal.Mdl_全局常量.Main_Mdb_EMP_Filename), True)
        Using Answers As New Dialogs
            ' The 选中的商品 choice window gets Yes. Every other window or message gets OK.
            Answers.Fill = Sub(W) Answers.Answer = If(TypeOf W Is frmselect_window, DialogResult.Yes, DialogResult.OK)
            F.导出为mdb文件ToolStripMenuItem.PerformClick()
            Assert.Contains(Answers.Seen, Function(S) S.Contains("导出文件:"))
        End Using
        Using Answers As New Dialogs With {.Answer = DialogResult.Yes}
            F.BtnDel.PerformClick()
            Assert.Contains(Answers.Seen, Function(S) S.Contains("删除操作完成"))
        End Using
        ' P2 is gone; P1 was not ticked and stays.
        Assert.Equal({"P1", "P3"}, CNmain.RunSql_Para_Table("select 商品编号 from 新商品信息 order by 商品编号").Rows.Cast(Of DataRow).Select(Function(R) R(0).ToString))
        ' The banana still in stock is refused, and no success follows the refusal.
        F.DGV.Rows(0).Cells("选取").Value = True
        Using Answers As New Dialogs With {.Answer = DialogResult.Yes}
            F.BtnDel.PerformClick()
            Assert.Contains(Answers.Seen, Function(S) S.Contains("还有库存"))
            Assert.DoesNotContain(Answers.Seen, Function(S) S.Contains("删除操作完成"))
        End Using
        F.Close()
    End Sub

    <Fact>
    Public Sub Categories_added_in_the_editor_are_searched_with_their_sub_categories()
        Init()
        Dim Lb As New FrmLb With {.Set_Item_Type = "商品", .Allow_Edit = True}
        Lb.Show()
        Using Answers As New Dialogs
            ' The first prompt, with no node selected, gets 水果. The one from btnadd_son gets 苹果类,
            ' making it a child of 水果 at level 2.
            Answers.Fill = Sub(W) W.Controls.OfType(Of TextBox).First.Text = If(Lb.TV.SelectedNode Is Nothing, "水果", "苹果类")
            Lb.btnadd.PerformClick()
            Lb.btnadd_son.PerformClick()
        End Using
        Lb.btnok.PerformClick()
        Assert.Equal("苹果类", Lb.Get_SelectNode_Text)
        Assert.Equal(2, CInt(CNmain.RunSql_Para_Scalar("select 类别层次 from 类别 where 项目='商品' and 类别='苹果类'")))
        Assert.Contains("水果", SysVal_Splb_name)
        ' P2 moves into the sub-category and P3 into an unrelated one, so the category search
        ' below must reach sub-categories to find P2.
        CNmain.RunSql_Para("update 新商品信息 set 类别=? where 商品编号=?", "苹果类", "P2")
        CNmain.RunSql_Para("update 新商品信息 set 类别=? where 商品编号=?", "其它", "P3")
        Dim F As New frmDoc_Find
        F.Show()
        F.UC_find_windows_sp1.CmbLb.Text = "水果"
        F.BtnFind.PerformClick()
        ' P1 is found directly under 水果 and P2 through 苹果类; P3 in 其它 is not found.
        Assert.Equal({"P1", "P2"}, Codes(F.DGV).OrderBy(Function(S) S))
        F.Close()
    End Sub

    <Fact>
    Public Sub The_supplier_picker_returns_the_supplier_chosen_in_the_supplier_search()
        Init()
        For Each G As String() In {New String() {"G1", "华南批发"}, New String() {"G2", "江北商行"}}
            CNmain.RunSql_Para_Insert("供应商信息", "供应商编号,供应商,总金额,总付款,总预付,总去零", G(0), G(1), 0D, 0D, 0D, 0D)
        Next
        SysVal_read("供应商")
        Dim Host As New Form
        Dim Uc As New Uc_Gys
        Host.Controls.Add(Uc)
        Host.Show()
        ' The picker is filled after the supplier rows exist and SysVal_read has run.
        Uc.Fill_Val(False, Nothing)
        Using Answers As New Dialogs
            Answers.Fill = Sub(W)
                               Dim Gf As frmgys_Find = CType(W, frmgys_Find)
                               Gf.Txtfind.Text = "江北"
                               ' Only G2's name contains 江北, so OK takes G2.
                               Gf.BtnFind.PerformClick()
                               Gf.BtnOk.PerformClick()
                           End Sub
            Uc.BtnGEt.PerformClick()
        End Using
        Assert.Equal("G2", Uc.GetBh)
        Assert.Equal("江北商行", Uc.Getmc)
        Host.Close()
    End Sub
End Class
