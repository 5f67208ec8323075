Option Compare Text
''' <summary>
''' The main window: a group for each area of the program, as its art names them, with a button
''' for each of the program's forms that opens it.
''' </summary>
Public Class frmmain
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Maps each group caption to the flow panel inside its GroupBox. Add_Entry looks a group up
    ''' here by caption, so Add_Group must run for a caption before any entry names it; an unknown
    ''' caption makes the dictionary lookup throw KeyNotFoundException.
    ''' </summary>
    Private Groups As New Dictionary(Of String, FlowLayoutPanel)

    Public Sub New()
        Text = LOC_Str_gsmc & "  —  " & OC_Curr_Gh
        ClientSize = New Size(960, 640)
        StartPosition = FormStartPosition.CenterScreen
        ' The Fill panel is added before the right-docked one. WinForms docks controls in reverse
        ' order of addition, so the 300-pixel right side is placed first and the left side takes
        ' the rest of the window.
        Dim Left_Side As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .AutoScroll = True}
        Dim Right_Side As New FlowLayoutPanel With {.Dock = DockStyle.Right, .Width = 300, .AutoScroll = True}
        Controls.Add(Left_Side)
        Controls.Add(Right_Side)
        ' Each side is a flow panel, so the order of these calls is the top-to-bottom order of the
        ' groups on screen.
        Add_Group(Left_Side, "商品销售", My.Resources.主窗口左边_商品销售)
        Add_Group(Left_Side, "采购进货", My.Resources.主窗口左边_采购进货)
        Add_Group(Left_Side, "库存管理", My.Resources.主窗口左边_库存管理)
        Add_Group(Left_Side, "常见业务", My.Resources.主窗口左边_常见业务)
        Add_Group(Left_Side, "其它业务", My.Resources.主窗口左边_其它业务)
        Add_Group(Left_Side, "系统工具", My.Resources.主窗口左边_系统工具)
        Add_Group(Right_Side, "基础资料", My.Resources.主窗口右边_基础资料)
        Add_Group(Right_Side, "报表", My.Resources.主窗口右边_报表)

        ' Within a group, buttons appear in the order they are added. Each lambda builds its form
        ' only when its button is clicked, so no form exists before then and each click makes a
        ' new one.
        Add_Entry("商品销售", "零售", Sub() Open_Form(New frmqt(True)))
        Add_Entry("商品销售", "批发销售", Sub() Creat_New_Windows_pf_xs(""))
        Add_Entry("商品销售", "批发退货", Sub() Creat_New_Windows_pf_th(""))
        Add_Entry("采购进货", "采购进货", Sub() Creat_New_Windows_Cg_jh(""))
        Add_Entry("采购进货", "采购退货", Sub() Creat_New_Windows_Cg_th(""))
        Add_Entry("库存管理", "库存转仓", Sub() Open_Form(New frmkczc_admin()))
        ' 库存盘点 is shown only when the new form accepts the 新增 state. Otherwise the form, which was
        ' never shown, is disposed.
        Add_Entry("库存管理", "库存盘点", Sub()
                                          Dim Frm As New frmkcpd(True)
                                          If Frm.Set_Window_Work_State("新增") Then Frm.Show() Else Frm.Dispose()
                                      End Sub)
        ' Call New ... is the statement form VB needs to invoke a method on a newly created object
        ' without keeping a reference to it.
        Add_Entry("基础资料", "商品档案", Sub() Call New Class_SP().OPEN_window_SP_Add(False, "", False))
        Add_Entry("基础资料", "商品查询", Sub() Call New frmDoc_Find().Show())
        Add_Entry("基础资料", "批量更改", Sub() Call New frmDOC_Tool("批量更改").Show())
        Add_Entry("基础资料", "打印标价签", Sub() Call New frmDOC_Tool("打印标价签").Show())
        Add_Entry("常见业务", "收款单", Sub() Open_Form(New frmsk))
        Add_Entry("常见业务", "预收款单", Sub() Open_Form(New frmsk_ys(True)))
        Add_Entry("常见业务", "付款单", Sub() Open_Form(New frmfk))
        Add_Entry("常见业务", "预付款单", Sub() Open_Form(New Frmfk_yf(True)))
        Add_Entry("其它业务", "零售活动", Sub() Open_Form(New frmqt_hd))
        Add_Entry("其它业务", "赠品记录", Sub() Open_Form(New frmqt_zpqd_find))
        Add_Entry("其它业务", "增值服务", Sub() Open_Form(New frmreport_wxxcx))
        Add_Entry("报表", "到期商品", Sub() Open_Form(New frmreport_dqsp))
        Add_Entry("报表", "商品库存汇总表", Sub() Open_Form(New frmreport_spkchzb))
        Add_Entry("报表", "商品销售汇总表", Sub() Open_Form(New frmreport_spxshzb))
        Add_Entry("系统工具", "系统设置", Sub() Call New frmset().Show())
        ' Both import tools open modally, so the main window is blocked until they close.
        Add_Entry("系统工具", "导入旧版数据", Sub() Open_Form(New FrmSet_In_old_mdb, True))
        Add_Entry("系统工具", "从销售管理系统导入", Sub() Open_Form(New Frmset_in_old_jxcsoft_mdb, True))
        Add_Entry("系统工具", "设置主数据库", Sub() Mdb_Db_Select(False, False, "access"))
        ' Added after all the groups, the exit button flows below them on the left side.
        Dim Btn_Exit As New Uc_Btn_Mid With {.Text = "退出", .Image = My.Resources.主窗口左边_退出, .Size = New Size(120, 40), .Name = "btnexit"}
        AddHandler Btn_Exit.Click, Sub() Close()
        Left_Side.Controls.Add(Btn_Exit)
        ' Mdb_Bak.Auto_Bak backs up every LOC_Int_Bak_auto_time minutes while the program is open.
        Dim Bak_Timer As New Timer With {.Interval = 60000, .Enabled = True}
        ' Tick means this is a System.Windows.Forms.Timer. It fires every 60000 ms on the UI
        ' thread, so Auto_Bak runs between window messages and the window does not respond while
        ' it works.
        AddHandler Bak_Timer.Tick, Sub() Mdb_Bak.Auto_Bak()
        ' 进入软件后自动打开零售窗口
        AddHandler Shown, Sub() If LOC_Int_Auto_Open_LS = 1 Then Open_Form(New frmqt(True))
    End Sub

    ''' <summary>Shows a form, as a dialog when Modal, unless it closed itself in New (a right the employee lacks).</summary>
    Private Sub Open_Form(ByVal Frm As Form, Optional ByVal Modal As Boolean = False)
        ' Close called inside a constructor disposes the form, and calling Show or ShowDialog on a
        ' disposed form throws ObjectDisposedException.
        If Frm.IsDisposed Then Exit Sub
        If Modal Then Frm.ShowDialog() Else Frm.Show()
    End Sub

    Private Sub Add_Group(ByVal Side As FlowLayoutPanel, ByVal Name As String, ByVal Art As Image)
        ' Each group is 30 pixels narrower than its side and 90 high. The art is drawn unscaled
        ' from the top-left corner.
        Dim Box As New GroupBox With {.Text = Name, .Width = Side.Width - 30, .Height = 90, .BackgroundImage = Art, .BackgroundImageLayout = ImageLayout.None}
        Dim Entries As New FlowLayoutPanel With {.Dock = DockStyle.Fill}
        Box.Controls.Add(Entries)
        Side.Controls.Add(Box)
        ' Assigning through the indexer replaces an existing entry. If a caption were added twice,
        ' the first box would stay on screen but receive no more buttons.
        Groups(Name) = Entries
    End Sub

    ''' <summary>Adds a button to a group; a report's button is UC_Btn_Down_report.</summary>
    Public Sub Add_Entry(ByVal Group As String, ByVal Text As String, ByVal Open As Action)
        Dim Btn As Button
        If Group = "报表" Then Btn = New UC_Btn_Down_report Else Btn = New Uc_Btn_Mid
        Btn.Text = Text
        ' The button name is btn plus the caption, so two entries with the same caption would get
        ' the same Name.
        Btn.Name = "btn" & Text
        Btn.AutoSize = True
        AddHandler Btn.Click, Sub() Open()
        ' Throws KeyNotFoundException for a caption never passed to Add_Group.
        Groups(Group).Controls.Add(Btn)
    End Sub
End Class
