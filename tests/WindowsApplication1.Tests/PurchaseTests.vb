Option Compare Text

''' <summary>
''' The purchase document (Frmjh): receipts and returns saved, documents found and stepped through,
''' lines kept in 临时单据 and read back, and the rules of saving.
''' </summary>
Public Class PurchaseTests
    ''' <summary>
    ''' Stock goes into both 新商品信息 and the 主仓库 row of wj仓库. The tests check the latter, e.g. SP1 100
    ''' becoming 103 after a receipt of 3.
    ''' </summary>
    Private Shared Sub Add_Sp(ByVal Bh As String, ByVal Mc As String, ByVal Stock As Decimal)
        CNmain.RunSql_Para_Insert("新商品信息", "商品编号,条形码,商品名称,单位,进货价,成本单价,数量,删除,停用", Bh, "69" & Bh, Mc, "个", 10D, 6D, Stock, False, False)
        CNmain.RunSql_Para_Insert("wj仓库", "商品编号,仓库,数量", Bh, "主仓库", Stock)
    End Sub

    ''' <summary>A fresh database with two products and supplier G001, and a purchase (or return) window opened as the main window does.</summary>
    Private Shared Function New_Jh(ByVal Th As Boolean) As Frmjh
        Open_Dbs()
        OC_Curr_Gh = "0001"
        Add_Sp("SP1", "苹果", 100)
        Add_Sp("SP2", "香蕉", 50)
        Dim Gys As New Class_GYS
        Gys.GYS_Init(Gys.Gysxx)
        Gys.Gysxx.gysbh = "G001"
        Gys.Gysxx.gysmc = "华南批发"
        ' The supplier has to exist before SetBh selects it; the assert stops the test if Gys_Add
        ' reports failure.
        Assert.True(Gys.Gys_Add("测试"))
        ' Th picks the return window, otherwise the receipt window.
        Dim F As Frmjh = If(Th, MyProg.Creat_New_Windows_Cg_th(""), MyProg.Creat_New_Windows_Cg_jh(""))
        F.Uc_Gys1.SetBh("G001")
        Return F
    End Function

    ''' <summary>Keys one line into the window's input control and presses its 增加 button.</summary>
    Private Shared Sub Key_In(ByVal F As Frmjh, ByVal Spbh As String, ByVal Sl As String, ByVal Dj As String, ByVal Zk As String)
        With F.UC_input_key1
            .TxtSpbh.Text = Spbh
            .Txtsl.Text = Sl
            .txtdj.Text = Dj
            .txtzk.Text = Zk
            ' Btnok adds one grid line from the four boxes. With quantity 2, price 5 and discount
            ' 0.8 its amount is 8.
            .Btnok.PerformClick()
        End With
    End Sub

    ''' <summary>Presses 保存, answering the save-type dialog with 正式单 and every message box with No.</summary>
    Private Shared Function Save(ByVal F As Frmjh) As Dialogs
        Dim D As New Dialogs
        ' Fill sets the answer before each window is answered: Yes for the save-type choice, No
        ' for everything else.
        D.Fill = Sub(w) D.Answer = If(TypeOf w Is Frmdjsavetype_select, DialogResult.Yes, DialogResult.No)
        F.BtnSave.PerformClick()
        ' The scope is disposed before returning, so callers only read the messages it saw.
        D.Dispose()
        Return D
    End Function

    Private Shared Sub Close_Unsaved(ByVal F As Frmjh)
        ' The flag is cleared so closing asks nothing, and set back to True afterwards. Any
        ' message during the close is absorbed by the Dialogs scope.
        Close_Window_Prompt_Flag = False
        Using New Dialogs
            F.Close()
        End Using
        Close_Window_Prompt_Flag = True
    End Sub

    <Fact>
    Public Sub Receipt_of_two_products_raises_their_stock_and_what_is_owed_to_the_supplier()
        Dim F As Frmjh = New_Jh(False)
        ' 8 is paid at once, which leaves 38 − 8 = 30 owed.
        F.txtyfje.Text = "8"
        Key_In(F, "SP1", "3", "10", "1")
        Key_In(F, "SP2", "2", "5", "0.8")
        ' amount = quantity × price × discount
        Assert.Equal(8D, CDec(F.DGV.Rows(1).Cells("金额").Value))
        ' 3 × 10 × 1 + 2 × 5 × 0.8 = 30 + 8 = 38.
        Assert.Equal("38.00", F.txthjje.Text)
        Dim D As Dialogs = Save(F)
        Assert.Contains(D.Seen, Function(s) s.Contains("单据保存成功"))
        ' After a successful save the window is left empty for a new document.
        Assert.Equal(0, F.DGV.Rows.Count)
        Close_Unsaved(F)
        Assert.Equal(38D, Scalar("select 合计金额 from 进货总表 where 供应商编号='G001' and 退货='进货'"))
        Assert.Equal(30D, Scalar("select 应付款 from 进货总表"))
        Assert.Equal(2D, Scalar("select count(*) from 进货明细表"))
        Assert.Equal(103D, Scalar("select 数量 from wj仓库 where 商品编号='SP1'"))
        Assert.Equal(52D, Scalar("select 数量 from wj仓库 where 商品编号='SP2'"))
        ' The supplier balance, total less payments less write-offs, is the 30 still owed.
        Assert.Equal(30D, Scalar("select 总金额-总付款-总去零 from 供应商信息 where 供应商编号='G001'"))
        Assert.Equal(8D, Scalar("select 付款金额 from 付款单"))
    End Sub

    <Fact>
    Public Sub Return_lowers_the_stock_and_what_is_owed()
        Dim F As Frmjh = New_Jh(True)
        Assert.Equal("采购进货_退货单", F.LBmain.Text)
        ' 批量增加行 adds the line prepared in Ret_Input_Val without keying it in.
        Ret_Input_Val = {New _Ret_Input_Val With {.spbh = "SP1", .sl = 4, .Dj = 10, .Zk = 1}}
        F.批量增加行(False)
        Save(F)
        Close_Unsaved(F)
        Assert.Equal(96D, Scalar("select 数量 from wj仓库 where 商品编号='SP1'"))
        ' A return is stored negative: 4 × 10 gives −40, and the detail quantity is −4.
        Assert.Equal(-40D, Scalar("select 合计金额 from 进货总表 where 退货='退货'"))
        Assert.Equal(-4D, Scalar("select 数量 from 进货明细表"))
        Assert.Equal(-40D, Scalar("select 总金额 from 供应商信息 where 供应商编号='G001'"))
    End Sub

    <Fact>
    Public Sub Saved_document_is_found_and_stepped_to_the_previous_and_next()
        Dim F As Frmjh = New_Jh(False)
        Dim Bh As New List(Of String)
        For Each Sl As String In {"1", "2"}
            ' A saved document leaves a new, empty one (supplier too).
            F.Uc_Gys1.SetBh("G001")
            Key_In(F, "SP1", Sl, "10", "1")
            Save(F)
            ' Each document has one line, so its 合计数量 (1 or 2) finds its number.
            Bh.Add(CNmain.RunSql_Para_Scalar("select 单据编号 from 进货总表 where 合计数量=?", CDec(Sl)))
        Next
        Dim Find As New Frmjh_Find
        Find.Show()
        Find.Txtgys.Text = "华南"
        Find.BtnFind.PerformClick()
        Assert.Equal(2, Find.DGV.Rows.Count)
        ' The second found row is taken to be the second document, Bh(1).
        Find.DGV.CurrentCell = Find.DGV.Rows(1).Cells(0)
        Find.BtnLook.PerformClick()
        Assert.Contains(Bh(1), Application.OpenForms.OfType(Of frmLook_Ywdj).Last.Text)
        F.Txtdjbh.Text = Bh(1)
        ' Stepping back from Bh(1) opens Bh(0); stepping forward from Bh(0) opens Bh(1).
        F.btnupdj.PerformClick()
        Assert.Contains(Bh(0), Application.OpenForms.OfType(Of frmLook_Ywdj).Last.Text)
        F.Txtdjbh.Text = Bh(0)
        F.btnnextdj.PerformClick()
        Assert.Contains(Bh(1), Application.OpenForms.OfType(Of frmLook_Ywdj).Last.Text)
        ' The viewers are shown modeless: 关闭 closes them.
        For Each W As frmLook_Ywdj In Application.OpenForms.OfType(Of frmLook_Ywdj).ToList
            W.btnclose.PerformClick()
        Next
        Assert.Empty(Application.OpenForms.OfType(Of frmLook_Ywdj))
        Find.Close()
        Close_Unsaved(F)
    End Sub

    <Fact>
    Public Sub Unsaved_lines_are_kept_in_the_temporary_table_and_read_back()
        Dim F As Frmjh = New_Jh(False)
        ' The setting is restored in Finally so later tests run with it off.
        LOC_Int_pfjh_tempfile = 1
        Try
            Key_In(F, "SP1", "3", "10", "1")
            Key_In(F, "SP2", "2", "5", "1")
            ' Each keyed line is written to 临时单据 at once, so two lines give two rows.
            Assert.Equal(2, CInt(CNsys.RunSql_Para_Scalar("select count(*) from 临时单据")))
            ' The window goes away without closing (as when the program stops): its lines stay kept.
            F.Dispose()
            Dim F2 As Frmjh = MyProg.Creat_New_Windows_Cg_jh("")
            F2.读回保存的记录ToolStripMenuItem.PerformClick()
            Assert.Equal(2, F2.DGV.Rows.Count)
            ' 3 × 10 + 2 × 5 = 40.
            Assert.Equal("40.00", F2.txthjje.Text)
            ' Reading back leaves the kept rows in place; only closing removes them.
            Assert.Equal(2, CInt(CNsys.RunSql_Para_Scalar("select count(*) from 临时单据")))
            Close_Unsaved(F2)
            Assert.Equal(0, CInt(CNsys.RunSql_Para_Scalar("select count(*) from 临时单据")))
        Finally
            LOC_Int_pfjh_tempfile = 0
        End Try
    End Sub

    <Fact>
    Public Sub Quantities_changed_on_all_lines_give_new_amounts()
        Dim F As Frmjh = New_Jh(False)
        Key_In(F, "SP1", "3", "10", "1")
        Key_In(F, "SP2", "2", "5", "0.5")
        Using D As New Dialogs With {.Fill = Sub(w)
                                                 If TypeOf w Is Frminput_Chg_SL Then
                                                     With CType(w, Frminput_Chg_SL)
                                                         .OptRow_All.Checked = True
                                                         .OptSL_x.Checked = True
                                                         .TxtSL.Text = "2"
                                                     End With
                                                 End If
                                             End Sub}
            ' All rows are multiplied by 2: SP1 goes 3 → 6 (60), SP2 goes 2 → 4 at 5 × 0.5 (10),
            ' and the total is 70.
            F.调整数量ToolStripMenuItem.PerformClick()
        End Using
        Assert.Equal(6D, CDec(F.DGV.Rows(0).Cells("数量").Value))
        Assert.Equal(10D, CDec(F.DGV.Rows(1).Cells("金额").Value))
        Assert.Equal("70.00", F.txthjje.Text)
        Close_Unsaved(F)
    End Sub

    <Fact>
    Public Sub Saving_is_refused_without_lines_without_a_supplier_or_with_a_quantity_not_a_number()
        Dim F As Frmjh = New_Jh(False)
        Assert.Contains(Save(F).Seen, Function(s) s.Contains("没有商品记录"))
        Key_In(F, "SP1", "3", "10", "1")
        ' Each refusal is checked in turn, with the earlier condition already put right: first no
        ' lines, then no supplier, then a quantity that is not a number.
        F.Uc_Gys1.SetBh("")
        Assert.Contains(Save(F).Seen, Function(s) s.Contains("请选择供应商"))
        F.Uc_Gys1.SetBh("G001")
        F.DGV.Rows(0).Cells("数量").Value = DBNull.Value
        Assert.Contains(Save(F).Seen, Function(s) s.Contains("数量不是数字"))
        Close_Unsaved(F)
        ' None of the refused saves wrote a document or moved stock.
        Assert.Equal(0D, Scalar("select count(*) from 进货总表"))
        Assert.Equal(100D, Scalar("select 数量 from wj仓库 where 商品编号='SP1'"))
    End Sub

    ''' <summary>Types Keys into the box Txt, a key at a time.</summary>
    Private Shared Sub Type_Keys(ByVal Txt As Control, ByVal Keys As String)
        For Each Ch As Char In Keys
            ' The protected OnKeyPress is invoked by reflection, one character at a time, as
            ' Click_Tick does for the mouse.
            GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Txt, {New KeyPressEventArgs(Ch)})
        Next
    End Sub

    <Fact>
    Public Sub Date_cell_opens_its_editor_with_the_date_and_keeps_what_is_typed()
        Dim F As Frmjh = New_Jh(False)
        Key_In(F, "SP1", "2", "5", "1")
        ' The next cell first, so that the grid has scrolled when the date cell is chosen.
        F.DGV.CurrentCell = F.DGV.Rows(0).Cells("商品到期日期")
        F.DGV.CurrentCell = F.DGV.Rows(0).Cells("商品生产日期")
        ' Single asserts that the grid hosts exactly one masked editor. The second date cell below
        ' reuses it.
        Dim Editor As MaskedTextBox = F.DGV.Controls.OfType(Of MaskedTextBox).Single
        Assert.True(Editor.Visible And Editor.Focused)
        Assert.Equal(Today.ToString("yyyy年MM月dd日"), Editor.Text)
        Type_Keys(Editor, "20250301")
        ' The eight digits typed land in the cell as yyyy-MM-dd text.
        Assert.Equal("2025-03-01", F.DGV.CurrentCell.Value)
        ' A second date cell: typing starts again at the first character.
        F.DGV.CurrentCell = F.DGV.Rows(0).Cells("商品到期日期")
        Type_Keys(Editor, "20260401")
        Assert.Equal("2026-04-01", F.DGV.CurrentCell.Value)
        Save(F)
        Close_Unsaved(F)
        ' Saving writes the line's expiry date into the product record.
        Assert.Equal(#4/1/2026#, CDate(CNmain.RunSql_Para_Scalar("select 到期日期 from 新商品信息 where 商品编号='SP1'")))
    End Sub
End Class
