' Reads the retail function settings table and applies each row to the form's controls. A row's
' function name picks a control, and often a matching menu item; both get the row's display text,
' and for buttons the display mode decides whether the button or the menu item is visible. Rows
' that carry a shortcut key are appended to the class-level arrays LS_ShortCutKeys and
' LS_ShortCutKeys_Name, which stay in step by index. The KeyDown handler turns F1–F12 and Alt plus
' a letter into text such as "F5" or "Alt + S" and passes it to Proc_ShortCutKeys. Option Compare
' Text makes the string Select Case and <> comparisons here ignore letter case.
Option Compare Text
Imports System.IO.Ports
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Management
Imports Microsoft.VisualBasic
Partial Public Class frmqt
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes straight to the form's controls, so it needs them created first. Any failure is shown
    ''' in a message box rather than passed to the caller.
    ''' </summary>
    Private Sub LS_BtnAndMenu_Load()
        Dim loc_datareader As System.Data.OleDb.OleDbDataReader
        Dim LOC_INT_ShortCutKeys_Count As Int32
        Dim loc_Sql As String

        ' Starts at -1 so the first shortcut row raises it to 0 and gives the arrays one slot.
        ' After the loop it holds the last used index, or -1 when no row had a shortcut, in which
        ' case the arrays are not touched.
        LOC_INT_ShortCutKeys_Count = -1
        loc_Sql = ""

        loc_datareader = Nothing
        Try
            ' The panel stays hidden while its buttons are resized and relabelled; the Finally
            ' block sets its final visibility.
            Me.FlowLayoutPanel_Btn.Visible = False
            For Each cc As Object In Me.FlowLayoutPanel_Btn.Controls        '--触摸页面控件调整
                If TypeOf (cc) Is Button Then
                    ' Or evaluates both sides, so the touch-screen check runs for every button
                    ' even when the checkbox is ticked. Either one being true selects the
                    ' touch-screen size.
                    If MyProg.Mdl_公共子程序.Check_Is_TouchScreen_LS_Windows() Or chkTouchScreen.Checked = True Then
                        DirectCast(cc, Button).Size = New Size(LOC_Int_Qtls_Fun_Btn_TouchScreen_Width, LOC_Int_Qtls_Fun_Btn_TouchScreen_Heigh)
                    Else
                        DirectCast(cc, Button).Size = New Size(LOC_Int_Qtls_Fun_Btn_Width, LOC_Int_Qtls_Fun_Btn_Heigh)     '中屏幕
                    End If

                End If
            Next
            ' The query returns every column, but only 功能名称, 显示文字, 显示方式 and 快捷键 are read; a
            ' missing one throws into the Catch.
            loc_Sql = "select * from  零售功能设置  "
            ' loc_datareader was just set to Nothing, so this close is skipped here.
            If IsNothing(loc_datareader) = False Then loc_datareader.Close()
            ' RunSql is expected to leave an open reader in loc_datareader. If it stays Nothing,
            ' the Read below throws and the Catch reports it.
            CNsys.RunSql(loc_Sql, loc_datareader)
            Dim loc_btn As Object
            Dim loc_MenuItem As ToolStripMenuItem
            loc_btn = Nothing
            loc_MenuItem = Nothing
            ' Rows are handled in reader order. When two rows name the same function, the later
            ' row's text and visibility win, and each row still adds its own shortcut entry.
            While loc_datareader.Read
                ' Cleared for each row so a row whose name matches no case does not relabel the
                ' previous row's control. Such a row can still add a shortcut.
                loc_btn = Nothing
                loc_MenuItem = Nothing
                ' Names must match exactly, apart from case. The first group binds only a control;
                ' the rest bind a button together with its menu item.
                Select Case loc_datareader.Item("功能名称")
                    Case "业务模式【销售】"
                        loc_btn = optxs
                    Case "业务模式【退货】"
                        loc_btn = optth
                    Case "选择业务员"
                        loc_btn = LBYWY
                    Case "选择出货仓库"
                        loc_btn = LBCK
                    Case "录入单据备注"
                        loc_btn = LBDJBZ
                    Case "光标跳转到【编号/条码】框"
                        loc_btn = LBBHTM_Get_Focus
                    Case "改变数量的默认状态"
                        loc_btn = chkdefault_sl
                    Case "改变打印小票状态"
                        loc_btn = chkprn

                    Case "商品查询"
                        loc_btn = Me.btndoc_find
                        loc_MenuItem = MnuDoc_Find
                    Case "会员消费"
                        loc_btn = Me.btnhyk
                        loc_MenuItem = MnuHyk
                    Case "查看活动"
                        loc_btn = BtnSelectHD
                        loc_MenuItem = MnuSelectHd
                    Case "更改数量"
                        loc_btn = btnchgSL
                        loc_MenuItem = MnuChgSL
                    Case "单品打折"
                        loc_btn = btndpzk
                        loc_MenuItem = mnudpzk
                    Case "整单打折"
                        loc_btn = btnjyzk
                        loc_MenuItem = mnujyzk
                    Case "删除商品"
                        loc_btn = btndel
                        loc_MenuItem = mnudel
                    Case "赠送商品"
                        loc_btn = BtnZsSp
                        loc_MenuItem = MnuZsSp
                    Case "取消交易"
                        loc_btn = btnqxjy
                        loc_MenuItem = mnuqxjy
                    Case "按单退货"
                        loc_btn = BtnTh_SOu_Djbh
                        loc_MenuItem = MNUTh_SOu_Djbh
                    Case "修改整单金额"
                        loc_btn = BtnChg_ZD_Je
                        loc_MenuItem = MnuChg_ZD_Je
                    Case "交易结算"
                        loc_btn = BtnJs_Cash
                        loc_MenuItem = MnuJs_Cash
                    Case "出金"
                        loc_btn = BtnCj
                        loc_MenuItem = MnuCj
                    Case "入金"
                        loc_btn = BtnRj
                        loc_MenuItem = MnuRj
                    Case "挂单"
                        loc_btn = btnjygq
                        loc_MenuItem = MnuJygq
                    Case "取单"
                        loc_btn = btnjytc
                        loc_MenuItem = Mnujytc
                    Case "打开钱箱"
                        loc_btn = btnOpenCash
                        loc_MenuItem = MnuOpenCash
                    Case "重复打印小票"
                        loc_btn = BtnRe_Prn
                        loc_MenuItem = MnuRe_Prn
                    Case "更换操作员"
                        loc_btn = BtnChg_Gh
                        loc_MenuItem = MnuChg_GH
                    Case "锁住屏幕"
                        loc_btn = btnLock_Screen
                        loc_MenuItem = MnuLock_Screen
                    Case "计算器"
                        loc_btn = BtnComputer
                        loc_MenuItem = MnuComputer
                    Case "新增会员"
                        loc_btn = BtnAddHy
                        loc_MenuItem = MnuAddHy
                    Case "导入商品清单"
                        loc_btn = BtnIn_Sp
                        loc_MenuItem = MnuIn_SP
                    Case "查询零售记录"
                        loc_btn = BtnLsjr_Find
                        loc_MenuItem = MnuLsjr_Find
                    Case "查询出入金记录"
                        loc_btn = BtnCrjjr_Find
                        loc_MenuItem = MnuCrjjr_Find
                    Case "交班报表"
                        loc_btn = BtnJbbb
                        loc_MenuItem = MnuJbbb
                    Case "设置外接设备"
                        loc_btn = BtnSet_Wjsb
                        loc_MenuItem = MnuSet_Wjsb
                    Case "设置零售参数"
                        loc_btn = BtnSet_Para
                        loc_MenuItem = MnuSet_Para
                    Case "表格设置"
                        loc_btn = BtnSet_Table
                        loc_MenuItem = MnuSet_Table
                    ' This case and 无码商品 have no menu item, so the display mode can only show or
                    ' hide the button.
                    Case "功能列表"
                        loc_btn = btnother
                        loc_MenuItem = Nothing
                    Case "退出零售"
                        loc_btn = btnexit
                        loc_MenuItem = MnuExit
                    Case "积分换购"
                        loc_btn = BtnUseHyJf
                        loc_MenuItem = MnuUseHyJf
                    Case "会员欠款结算"
                        loc_btn = BtnHy_Lsqk_Js
                        loc_MenuItem = MnuHy_Lsqk_Js
                    Case "录入序列号"
                        loc_btn = BtnXLH_Input
                        loc_MenuItem = MnuXLH_Input
                    Case "会员充值"
                        loc_btn = BtnHy_CZ
                        loc_MenuItem = MnuHy_CZ
                    Case "更改会员密码"
                        loc_btn = BtnHy_Chg_pass
                        loc_MenuItem = MnuHy_Chg_Pass
                    Case "合计抹零"
                        loc_btn = btnhjje_del_xsd
                        loc_MenuItem = Mnuhjje_del_xsd
                    Case "新增商品"
                        loc_btn = Btnaddsp
                        loc_MenuItem = MnuAddsp
                    Case "预订信息查询"
                        loc_btn = btnyd_find
                        loc_MenuItem = Mnuyd_find
                    Case "预订信息填写"
                        loc_btn = btnyd_input
                        loc_MenuItem = Mnuyd_input
                    Case "无码商品"
                        loc_btn = btnwmsp
                        loc_MenuItem = Nothing
                End Select
                '---------------------------控件处理
                If IsNothing(loc_btn) = False Then
                    ' loc_btn is typed Object, so Text is set through late binding and works for
                    ' whichever control type was picked.
                    loc_btn.text = MyProg.Mdl_公共子程序.OC_DbFiledVal_Ret_StrVal(loc_datareader.Item("显示文字"))

                End If
                '---------------------------菜单条处理
                If IsNothing(loc_MenuItem) = False Then
                    loc_MenuItem.Text = MyProg.Mdl_公共子程序.OC_DbFiledVal_Ret_StrVal(loc_datareader.Item("显示文字"))
                End If
                '_----------------------------------
                If TypeOf (loc_btn) Is Button Then      '退格控件多处理
                    ' Each pair swaps a marker out and back, so "Ctrl + " and "Alt + " come out
                    ' unchanged; for example, "Settle Alt + J" stays as it is. Only text that
                    ' already holds ":::::" or ";;;;;" changes: those runs become "Ctrl + " or
                    ' "Alt + ".
                    loc_btn.text = loc_btn.text.ToString.Replace("Ctrl + ", ":::::")
                    loc_btn.text = loc_btn.text.ToString.Replace("Alt + ", ";;;;;")
                    loc_btn.text = loc_btn.text.ToString.Replace(":::::", "Ctrl + ")
                    loc_btn.text = loc_btn.text.ToString.Replace(";;;;;", "Alt + ")
                    Dim loc_Display As String


                    loc_Display = MyProg.Mdl_公共子程序.OC_DbFiledVal_Ret_StrVal(loc_datareader.Item("显示方式"))
                    Select Case loc_Display
                        ' An empty or "按钮" display mode shows the button and hides its menu item.
                        ' Any other value hides the button and shows the menu item instead.
                        Case "按钮", ""
                            DirectCast(loc_btn, Button).Visible = True
                            If IsNothing(loc_MenuItem) = False Then loc_MenuItem.Visible = False
                        Case Else
                            DirectCast(loc_btn, Button).Visible = False
                            If IsNothing(loc_MenuItem) = False Then loc_MenuItem.Visible = True
                    End Select
                End If


                '_----------------------------------
                If MyProg.Mdl_公共子程序.OC_DbFiledVal_Ret_StrVal(loc_datareader.Item("快捷键")) <> "" Then
                    ' Worked case: after two earlier shortcut rows the count goes from 1 to 2,
                    ' ReDim Preserve grows both arrays to three slots while keeping entries 0 and
                    ' 1, and index 2 receives this row's key text and function name.
                    LOC_INT_ShortCutKeys_Count += 1
                    ReDim Preserve LS_ShortCutKeys(LOC_INT_ShortCutKeys_Count)
                    ReDim Preserve LS_ShortCutKeys_Name(LOC_INT_ShortCutKeys_Count)
                    LS_ShortCutKeys(LOC_INT_ShortCutKeys_Count) = loc_datareader.Item("快捷键")
                    LS_ShortCutKeys_Name(LOC_INT_ShortCutKeys_Count) = loc_datareader.Item("功能名称")
                End If

            End While
            ' Placed after the loop so btnyd_find already has its text from the table. If no row
            ' named 预订信息查询, btnyd_find2 copies whatever text btnyd_find already had. An exception
            ' in the loop skips this copy.
            btnyd_find2.Text = btnyd_find.Text      '预订查询2与1显示文字一样
        Catch ex As Exception
            ' A failure partway through the table stops processing at that row. Controls and
            ' shortcuts set by earlier rows keep their new values.
            MessageBox.Show("读取零售参数失败！" & vbCrLf & ex.Message)
        Finally
            ' Finally runs on success and on failure alike. The panel ends up visible only when
            ' LOC_Int_qt_disp_btn is 1, and the reader is closed if one was opened.
            Me.FlowLayoutPanel_Btn.Visible = True
            '-------------------------------------------
            Me.FlowLayoutPanel_Btn.Visible = IIf(LOC_Int_qt_disp_btn = 1, True, False)
            '-------------------------------------------            
            If IsNothing(loc_datareader) = False Then loc_datareader.Close()
        End Try

    End Sub
    ''' <summary>
    ''' Modifiers are ignored in the first Select Case, so Shift+F3 or Ctrl+F3 still sends "F3". A
    ''' form's KeyDown sees keys typed into child controls only when the form's KeyPreview is on.
    ''' </summary>
    Private Sub me_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F1
                Proc_ShortCutKeys("F1")
            Case Keys.F2
                Proc_ShortCutKeys("F2")
            Case Keys.F3
                Proc_ShortCutKeys("F3")
            Case Keys.F4
                Proc_ShortCutKeys("F4")
            Case Keys.F5
                Proc_ShortCutKeys("F5")
            Case Keys.F6
                Proc_ShortCutKeys("F6")
            Case Keys.F7
                Proc_ShortCutKeys("F7")
            Case Keys.F8
                Proc_ShortCutKeys("F8")
            Case Keys.F9
                Proc_ShortCutKeys("F9")
            Case Keys.F10
                Proc_ShortCutKeys("F10")
            Case Keys.F11
                Proc_ShortCutKeys("F11")
            Case Keys.F12
                Proc_ShortCutKeys("F12")
        End Select
        ' Both Select Case blocks run for every key. Alt+F4 sends only "F4", because F4 is not a
        ' letter, while Alt+S skips the first block and sends "Alt + S". Ctrl combinations produce
        ' no call here.
        If e.Alt Then
            Select Case e.KeyCode
                Case Keys.A
                    Proc_ShortCutKeys("Alt + A")
                Case Keys.B
                    Proc_ShortCutKeys("Alt + B")
                Case Keys.C
                    Proc_ShortCutKeys("Alt + C")
                Case Keys.D
                    Proc_ShortCutKeys("Alt + D")
                Case Keys.E
                    Proc_ShortCutKeys("Alt + E")
                Case Keys.F
                    Proc_ShortCutKeys("Alt + F")
                Case Keys.G
                    Proc_ShortCutKeys("Alt + G")
                Case Keys.H
                    Proc_ShortCutKeys("Alt + H")
                Case Keys.I
                    Proc_ShortCutKeys("Alt + I")
                Case Keys.J
                    Proc_ShortCutKeys("Alt + J")
                Case Keys.K
                    Proc_ShortCutKeys("Alt + K")
                Case Keys.L
                    Proc_ShortCutKeys("Alt + L")
                Case Keys.M
                    Proc_ShortCutKeys("Alt + M")
                Case Keys.N
                    Proc_ShortCutKeys("Alt + N")
                Case Keys.O
                    Proc_ShortCutKeys("Alt + O")
                Case Keys.P
                    Proc_ShortCutKeys("Alt + P")
                Case Keys.Q
                    Proc_ShortCutKeys("Alt + Q")
                Case Keys.R
                    Proc_ShortCutKeys("Alt + R")
                Case Keys.S
                    Proc_ShortCutKeys("Alt + S")
                Case Keys.T
                    Proc_ShortCutKeys("Alt + T")
                Case Keys.U
                    Proc_ShortCutKeys("Alt + U")
                Case Keys.V
                    Proc_ShortCutKeys("Alt + V")
                Case Keys.W
                    Proc_ShortCutKeys("Alt + W")
                Case Keys.X
                    Proc_ShortCutKeys("Alt + X")
                Case Keys.Y
                    Proc_ShortCutKeys("Alt + Y")
                Case Keys.Z
                    Proc_ShortCutKeys("Alt + Z")
            End Select

        End If
    End Sub
End Class
