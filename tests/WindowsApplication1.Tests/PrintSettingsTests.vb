Option Compare Text
Imports System.IO

''' <summary>The print settings window (frmset_prn): templates per document and their designer.</summary>
Public Class PrintSettingsTests
    <Fact>
    Public Sub Templates_chosen_for_retail_receipt_and_purchase_are_saved_and_read_back()
        Open_Dbs()
        OC_Curr_Gh = "0001"
        Using D As New Dialogs
            Dim F As New frmset_prn
            F.Show()
            ' txtls holds the retail receipt template name and txtjh the purchase template name.
            F.txtls.Text = "小票_58mm.frx"
            F.txtjh.Text = "进货单_A5.frx"
            F.Btnok.PerformClick()
            Assert.Contains(D.Seen, Function(s) s.Contains("保存成功"))
            F.Close()
        End Using
        ' The globals are blanked first so that only read_gsxx can restore them, which proves the
        ' names came back from the database.
        LOC_Str_PrnFile_ls = "" : LOC_Str_PrnFile_jh = ""
        read_gsxx()
        Assert.Equal("小票_58mm.frx", LOC_Str_PrnFile_ls)
        Assert.Equal("进货单_A5.frx", LOC_Str_PrnFile_jh)
        ' A second window must show the saved names when it loads.
        Using Again As New frmset_prn
            Again.Show()
            Assert.Equal("小票_58mm.frx", Again.txtls.Text)
            Assert.Equal("进货单_A5.frx", Again.txtjh.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Edit_button_opens_the_template_in_the_designer_with_the_documents_data()
        Open_Dbs()
        OC_Curr_Gh = "0001"
        Dim Frx As String = "报损单_测试.frx"
        ' The template is written next to the program, where the edit button looks for it; the
        ' smallest report body is enough.
        File.WriteAllText(Path.Combine(Application.StartupPath, Frx), "<Report/>")
        Dim Title As String = "", Tables As New List(Of String), Text As String = ""
        ' Only the designer window has a TabControl, so windows without one leave the captured
        ' values untouched.
        Using D As New Dialogs With {.Fill = Sub(W)
                                                 Dim Tab As TabControl = W.Controls.OfType(Of TabControl).FirstOrDefault
                                                 If Tab Is Nothing Then Exit Sub
                                                 Title = W.Text
                                                 Tables.AddRange(Tab.TabPages.Cast(Of TabPage).Select(Function(P) P.Text))
                                                 ' This is the text of the first control on the first
                                                 ' tab, 打印内容, which must name the document type and
                                                 ' its fields.
                                                 Text = Tab.TabPages(0).Controls(0).Text
                                             End Sub}, F As New frmset_prn
            F.Show()
            F.txtbs.Text = Frx
            F.btnsetbs.PerformClick()
        End Using
        Assert.Contains(Frx, Title)
        Assert.Equal({"打印内容", "公司信息", "单据汇总", "明细记录"}, Tables)
        ' The pattern allows spaces on either side of the colon.
        Assert.Matches("业务类型\s*:\s*报损单", Text)
        Assert.Contains("商品编号", Text)
    End Sub

    <Fact>
    Public Sub Edit_refuses_a_missing_template_and_the_window_needs_its_right()
        Open_Dbs()
        OC_Curr_Gh = "0001"
        Using D As New Dialogs, F As New frmset_prn
            F.Show()
            F.txtfyzc.Text = "没有这个文件.frx"
            F.btnsetfyzc.PerformClick()
            ' Exactly one message must appear, and it must name the missing file.
            Assert.Equal(1, D.Seen.Count)
            Assert.Contains("没有这个文件.frx 文件不存在", D.Seen(0))
        End Using
        ' Employee 0002 has no rights, so constructing frmset_prn disposes the window and the
        ' message names 打印设置.
        CNmain.RunSql("insert into 员工信息 (工号,姓名,密码,门店名称,管理员,停用) values ('0002','店员','','总店',0,0)")
        OC_Curr_Gh = "0002"
        Using D As New Dialogs
            Assert.True(New frmset_prn().IsDisposed)
            Assert.Contains(D.Seen, Function(s) s.Contains("打印设置"))
        End Using
    End Sub

    <Fact>
    Public Sub Every_default_template_ships_and_a_purchase_document_prints_its_figures_with_it()
        Open_Dbs()
        OC_Curr_Gh = "0001"
        ' read_gsxx has set each template name to its default: each is laid beside the program from the shipped folder
        For Each Fld As Reflection.FieldInfo In GetType(Mdl_全局变量).GetFields().Where(Function(F) F.Name.StartsWith("LOC_Str_PrnFile_"))
            ' Each LOC_Str_PrnFile_ field holds a template file name. The shipped copy with that
            ' name is taken from the Frx folder under the base directory, overwriting any older
            ' copy.
            File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Frx", Fld.GetValue(Nothing)), Path.Combine(Application.StartupPath, Fld.GetValue(Nothing)), True)
        Next
        CNmain.RunSql_Para_Insert("新商品信息", "商品编号,条形码,商品名称,单位,进货价,删除,停用", "SP1", "69SP1", "苹果", "个", 10D, False, False)
        Dim Jh As Frmjh = MyProg.Creat_New_Windows_Cg_jh("")
        With Jh.UC_input_key1
            ' Quantity 3 at price 10 gives the 30.00 total checked in the printed text.
            .TxtSpbh.Text = "SP1" : .Txtsl.Text = "3" : .txtdj.Text = "10" : .txtzk.Text = "1"
            .Btnok.PerformClick()
        End With
        ' Starting one second back leaves room for a write time rounded down.
        Dim Before As Date = Now.AddSeconds(-1)
        Using New Dialogs
            Jh.BtnPrn.PerformClick()
            ' The flag is turned off only for this close and then restored, because it is shared
            ' state that later tests rely on.
            Close_Window_Prompt_Flag = False
            Jh.Close()
            Close_Window_Prompt_Flag = True
        End Using
        ' The write-time filter leaves out files from earlier runs in the same folder; Single
        ' fails if none or more than one file matches.
        Dim Out As String = Directory.GetFiles(FastReport.Report.Print_Folder, "打印格式_进货单_A4_210x297_*.txt").Single(Function(F) File.GetLastWriteTime(F) >= Before)
        Dim Text As String = File.ReadAllText(Out)
        Assert.Contains("报表: 打印格式_进货单_A4_210x297.frx", Text)
        Assert.Matches("合计金额\s*:\s*30\.00", Text)
        Assert.Matches("SP1\s.*苹果", Text)
    End Sub
End Class
