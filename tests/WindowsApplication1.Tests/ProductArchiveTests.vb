Option Compare Text

''' <summary>The product archive FrmDOC as the program opens it, and the batch change of frmDOC_Tool.</summary>
Public Class ProductArchiveTests
    Private Sub Start()
        Open_Dbs()
        OC_Curr_Gh = "0001"
        ' SysVal_read runs after the inserts, so what it reads includes the two categories that
        ' the category box offers.
        CNmain.RunSql("insert into 类别 (顺序,类别,类别层次,项目) values (1,'日用品',1,'商品'),(2,'文具',1,'商品')")
        SysVal_read("商品")
    End Sub

    ''' <summary>The archive opened for a new product (Class_SP.OPEN_window_SP_Add).</summary>
    Private Function Open_Add() As FrmDOC
        Dim F As FrmDOC = New Class_SP().OPEN_window_SP_Add(False, "", False)
        ' DoEvents lets queued window events run before the test touches the boxes.
        Application.DoEvents()
        Return F
    End Function

    Private Sub Fill(ByVal F As FrmDOC, ByVal Spbh As String, ByVal Txm As String)
        F.TxtSpbh.Text = Spbh
        F.TxtTxm.Text = Txm
        ' The name is built from the code, so each product's name is distinct, e.g. 毛巾P001.
        F.Txtspmc.Text = "毛巾" & Spbh
        F.CmbLb.Text = "日用品"
        F.CmbDw.Text = "条"
        F.Txtlsj.Text = "12.5"
    End Sub

    Private Sub Added(ByVal Spbh As String)
        Dim F As FrmDOC = Open_Add()
        Fill(F, Spbh, "")
        Using New Dialogs
            ' The Dialogs scope takes the message the save raises, so the click does not block.
            F.BtnAdd.PerformClick()
        End Using
        F.Close()
    End Sub

    ''' <summary>The archive opened on a product (Class_SP.OPEN_window_SP_Look), its Shown having loaded it.</summary>
    Private Function Open_Look(ByVal Spbh As String) As FrmDOC
        Assert.True(New Class_SP().OPEN_window_SP_Look(Spbh))
        Application.DoEvents()
        ' Single means only one FrmDOC may be open, which is why every test closes each archive
        ' before opening the next.
        Return Application.OpenForms.OfType(Of FrmDOC).Single
    End Function

    ''' <summary>The first column of what Sql reads, joined by spaces.</summary>
    Private Function Column(ByVal Sql As String) As String
        ' Rows SN-B and SN-C, for example, come back as "SN-B SN-C".
        Return String.Join(" ", CNmain.RunSql_Para_Table(Sql).Rows.Cast(Of DataRow).Select(Function(R) R(0).ToString))
    End Function

    Private Function Field(ByVal Col As String, ByVal Spbh As String) As Object
        ' The column name is spliced into the text while the product code goes as a parameter.
        ' When no row matches, the result is Nothing, which the delete tests check with
        ' Assert.Null.
        Return CNmain.RunSql_Para_Scalar("select [" & Col & "] from 新商品信息 where 商品编号=?", Spbh)
    End Function

    <Fact>
    Public Sub Product_is_added_from_the_boxes()
        Start()
        Added("P001")
        Assert.Equal("毛巾P001", Field("商品名称", "P001"))
        Assert.Equal("日用品", Field("类别", "P001"))
        Assert.Equal(12.5D, CDec(Field("零售价", "P001")))
    End Sub

    <Fact>
    Public Sub Price_is_changed()
        Start()
        Added("P001")
        Dim F As FrmDOC = Open_Look("P001")
        Assert.Equal("毛巾P001", F.Txtspmc.Text)
        ' Only the retail price is changed, and BtnChg must write it back.
        F.Txtlsj.Text = "15"
        Using New Dialogs
            F.BtnChg.PerformClick()
        End Using
        F.Close()
        Assert.Equal(15D, CDec(Field("零售价", "P001")))
    End Sub

    <Fact>
    Public Sub Product_is_deleted_and_one_with_stock_is_not()
        Start()
        Added("P001")
        Added("P002")
        ' Stock left by a purchase document.
        CNmain.RunSql("insert into wj仓库 (商品编号,仓库,数量) values ('P002','主仓库',5)")
        ' Yes confirms the delete for both products, so only the stock check can stop P002.
        Using Answers As New Dialogs With {.Answer = DialogResult.Yes}
            For Each Spbh As String In {"P001", "P002"}
                Dim F As FrmDOC = Open_Look(Spbh)
                F.BtnDel.PerformClick()
                F.Close()
            Next
            Assert.Contains(Answers.Seen, Function(m) m.Contains("还有库存，不能删除"))
        End Using
        Assert.Null(Field("商品编号", "P001"))
        Assert.Equal("P002", Field("商品编号", "P002"))
    End Sub

    <Fact>
    Public Sub Duplicate_number_or_barcode_is_refused()
        Start()
        Dim F As FrmDOC = Open_Add()
        Using Answers As New Dialogs
            Fill(F, "P001", "6901")
            F.BtnAdd.PerformClick()
            ' The second add reuses the code P001 with a new barcode, so only the duplicate code
            ' check can refuse it.
            Fill(F, "P001", "6902")
            F.BtnAdd.PerformClick()
            Assert.Contains(Answers.Seen, Function(m) m.Contains("P001 已存在"))
            ' The barcode check (新增条形码相同提醒, on by default) asks; No refuses.
            Answers.Answer = DialogResult.No
            Fill(F, "P002", "6901")
            F.BtnAdd.PerformClick()
            Assert.Contains(Answers.Seen, Function(m) m.Contains("6901 已存在"))
        End Using
        F.Close()
        ' P001 keeps the barcode from its first, successful add, and P002 was never saved.
        Assert.Equal("6901", Field("条形码", "P001"))
        Assert.Null(Field("商品编号", "P002"))
    End Sub

    <Fact>
    Public Sub Category_of_two_products_is_changed_in_a_batch()
        Start()
        Added("P001")
        Added("P002")
        Added("P003")
        Dim Tool As New frmDOC_Tool("批量更改")
        Tool.Show()
        ' The rows are added in the order P003, P001, P002, so row 0 is P003.
        Tool.批量增加行({"P003", "P001", "P002"}, Nothing)
        Using Answers As New Dialogs
            ' P003 is taken off the list again (删除行 asks first), while its name cell is being edited.
            Answers.Answer = DialogResult.Yes
            ' Making row 0's name cell current puts the delete in the middle of an edit on the row
            ' being removed.
            Tool.DGV.CurrentCell = Tool.DGV.Rows(0).Cells("商品名称")
            Tool.DGV.ClearSelection()
            Tool.DGV.Rows(0).Selected = True
            Tool.btndel.PerformClick()
            ' After the delete, P001 and P002 sit in rows 0 and 1.
            Tool.DGV.CurrentCell = Tool.DGV.Rows(1).Cells("商品名称")
            Assert.Equal({"毛巾P001", "毛巾P002"}, Tool.DGV.Rows.Cast(Of DataGridViewRow).Select(Function(R) R.Cells("商品名称").Value))
            Answers.Answer = DialogResult.OK
            ' The change dialog is modal; its own message box is answered by a second timer.
            Answers.Fill = Sub(D)
                               If Not TypeOf D Is FrmDoc_Tool_Chg Then Return
                               DirectCast(D, FrmDoc_Tool_Chg).cmblb.Text = "文具"
                               Using New Dialogs
                                   DirectCast(D, FrmDoc_Tool_Chg).btnchglb.PerformClick()
                               End Using
                           End Sub
            Tool.BtnChg.PerformClick()
        End Using
        Tool.Close()
        Assert.Equal("文具", Field("类别", "P001"))
        Assert.Equal("文具", Field("类别", "P002"))
        ' P003 was removed from the list, so it keeps 日用品.
        Assert.Equal("日用品", Field("类别", "P003"))
    End Sub

    <Fact>
    Public Sub The_row_chosen_in_the_serial_and_price_grids_is_deleted_and_saved()
        Start()
        Added("P001")
        ' Turning serial numbers on lets the serial-number tab take part.
        LOA_Int_XLH_Use = 1
        For Each K As String In {"A", "B", "C"}
            CNmain.RunSql_Para_Insert("序列号", "商品编号,序列号", "P001", "SN-" & K)
            CNmain.RunSql_Para_Insert("wj批发单价", "商品编号,客户编号,单价,数量", "P001", "K" & K, 9D, 0D)
            CNmain.RunSql_Para_Insert("wj进货单价", "商品编号,供应商编号,单价,数量", "P001", "G" & K, 5D, 0D)
            ' Matching customer and supplier rows are added so the price grids can show names for
            ' their codes.
            CNmain.RunSql_Para_Insert("客户信息", "客户编号,客户", "K" & K, "客户" & K)
            CNmain.RunSql_Para_Insert("供应商信息", "供应商编号,供应商", "G" & K, "供应商" & K)
        Next
        Dim F As FrmDOC = Open_Look("P001")
        For Each Grid As Tuple(Of TabPage, DataGridView, Button) In {Tuple.Create(F.TabPage_XLH, F.DGVXLH, F.BtnXLH_del), Tuple.Create(F.TabPage_khjg, F.DGVkhjg, F.Btnkhjg_del), Tuple.Create(F.TabPage_gysjg, F.DGVgysjg, F.Btngysjg_del)}
            F.TabSP.SelectedTab = Grid.Item1
            ' The selected cell sits in row 0 of each grid; the assertions show that this row held
            ' the A entries.
            Grid.Item2.CurrentCell = Grid.Item2.Rows(0).Cells(1)
            Grid.Item3.PerformClick()
        Next
        Using New Dialogs
            ' The grid deletions reach the database only through this save.
            F.BtnChg.PerformClick()
        End Using
        F.Close()
        Assert.Equal("SN-B SN-C", Column("select 序列号 from 序列号 order by 序列号"))
        Assert.Equal("KB KC", Column("select 客户编号 from wj批发单价 order by 客户编号"))
        Assert.Equal("GB GC", Column("select 供应商编号 from wj进货单价 order by 供应商编号"))
    End Sub

    <Fact>
    Public Sub Category_tree_drops_down_with_the_categories_and_a_click_chooses_one()
        Start()
        Dim F As FrmDOC = Open_Add()
        F.CmbLb.DroppedDown = True
        Application.DoEvents()
        ' Tv is not public, so the tree inside the combo box is reached through reflection.
        Dim Tv As TreeView = GetType(ComboBoxTreeView).GetProperty("Tv", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(F.CmbLb)
        Assert.True(Tv.Visible)
        ' The first category shows inside the drop-down.
        Assert.True(Tv.Parent.RectangleToScreen(Tv.Parent.ClientRectangle).Contains(Tv.PointToScreen(Tv.Nodes(0).Bounds.Location)))
        Dim Node As TreeNode = Tv.Nodes(1)
        ' OnNodeMouseClick is called directly to stand for a left click on node 1, which is 文具
        ' because its 顺序 is 2.
        GetType(TreeView).GetMethod("OnNodeMouseClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Tv, {New TreeNodeMouseClickEventArgs(Node, MouseButtons.Left, 1, Node.Bounds.X, Node.Bounds.Y)})
        Assert.Equal("文具", F.CmbLb.Text)
        ' The keyboard is the form's again: Mono sends no key to it while a drop-down holds the keyboard.
        Assert.Null(GetType(Application).GetProperty("KeyboardCapture", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).GetValue(Nothing))
        F.Close()
    End Sub
End Class
