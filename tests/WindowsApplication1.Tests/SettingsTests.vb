Option Compare Text

''' <summary>The settings window and the retail, member and no-barcode settings.</summary>
Public Class SettingsTests
    <Fact>
    Public Sub Retail_setting_and_shortcut_key_are_saved_read_back_and_shown_again()
        Open_Dbs()
        Using D As New Dialogs
            Dim F As New frmset_LS
            F.Show()
            ' The box is set opposite to the value loaded, so a successful save changes something
            ' that can be seen on reading back.
            F.chkqtls_chck.Checked = LOC_Int_QTLS_chck <> 1
            Dim Want As Integer = IIf(F.chkqtls_chck.Checked, 1, 0)
            F.dgv.Rows(3).Cells("快捷键").Value = "Alt + Q"
            F.Btnsave.PerformClick()
            Assert.Contains(D.Seen, Function(s) s.Contains("保存完成"))
            F.Close()
            ' The global is set to the wrong value, so only a read of the stored settings can make
            ' it equal Want again.
            LOC_Int_QTLS_chck = 1 - Want
            read_gsxx()
            Read_sysinfo()
            Assert.Equal(Want, LOC_Int_QTLS_chck)
            Dim Again As New frmset_LS
            Again.Show()
            ' A new form shows the saved state: the box and row 3's shortcut key.
            Assert.Equal(Want = 1, Again.chkqtls_chck.Checked)
            Assert.Equal("Alt + Q", Again.dgv.Rows(3).Cells("快捷键").Value)
            Again.Close()
        End Using
    End Sub

    <Fact>
    Public Sub POS_warehouse_setting_is_kept_through_the_system_database_upgrade_at_the_start()
        Open_Dbs()
        Using D As New Dialogs
            Dim F As New frmset_LS
            F.Show()
            F.chkqtls_chck.Checked = True
            F.Btnsave.PerformClick()
            F.Close()
            ' The system database upgrade runs after the save and must show no failure message.
            DbUpdate_Sys()
            Assert.DoesNotContain(D.Seen, Function(s) s.Contains("失败"))
        End Using
        ' The global is cleared first, so the 1 read back must come from the stored setting that
        ' outlived the upgrade.
        LOC_Int_QTLS_chck = 0
        read_gsxx()
        Assert.Equal(1, LOC_Int_QTLS_chck)
    End Sub

    <Fact>
    Public Sub Retail_settings_need_a_first_settlement_method_and_distinct_keys()
        Open_Dbs()
        Using D As New Dialogs
            Dim F As New frmset_LS
            F.Show()
            ' An empty entry is added and chosen, leaving the first settlement method blank.
            F.CmbJsfs_Mode_Hy_Enjoy_1.Items.Add("")
            F.CmbJsfs_Mode_Hy_Enjoy_1.SelectedItem = ""
            F.Btnsave.PerformClick()
            Assert.Contains(D.Seen, Function(s) s.Contains("至少需要一种结算方式"))
            F.CmbJsfs_Mode_Hy_Enjoy_1.SelectedIndex = 0
            ' Copying row 0's key onto row 1 makes two keys equal. After both refusals, 保存完成 must
            ' not have been shown at all.
            F.dgv.Rows(1).Cells("快捷键").Value = F.dgv.Rows(0).Cells("快捷键").Value
            F.Btnsave.PerformClick()
            Assert.Contains(D.Seen, Function(s) s.Contains("快捷键相同"))
            Assert.DoesNotContain(D.Seen, Function(s) s.Contains("保存完成"))
            F.Close()
        End Using
    End Sub

    <Fact>
    Public Sub Member_setting_is_saved_and_shown_again_and_a_bad_rate_is_refused()
        Open_Dbs()
        Using D As New Dialogs
            Dim F As New frmset_hy
            F.Show()
            F.optjf_hs_value_bs.Checked = True
            F.Txtjf_hs_allsp_je.Text = "2.5"
            F.Btnsave.PerformClick()
            F.Close()
            ' Both globals are cleared, so Read_sysinfo alone must restore the saved 单次消费 mode and
            ' the rate of 2.5.
            LOA_Str_hy_jffs = "" : LOA_Sng_hyjf_Hsmode_0_je = 0
            Read_sysinfo()
            Assert.Equal("单次消费", LOA_Str_hy_jffs)
            Assert.Equal(2.5F, LOA_Sng_hyjf_Hsmode_0_je)
            Dim Again As New frmset_hy
            Again.Show()
            Assert.True(Again.optjf_hs_value_bs.Checked)
            ' A 0 in this box makes the save show a message asking for a value above 0.
            Again.txtjf_auto_cz_ds.Text = "0"
            Again.Btnsave.PerformClick()
            Assert.Contains(D.Seen, Function(s) s.Contains("要求大于0"))
            Again.Close()
        End Using
    End Sub

    <Fact>
    Public Sub Points_rates_per_member_category_and_product_category_are_saved()
        Open_Dbs()
        CNmain.RunSql_Para("insert into 会员类别 (类别名称) values (?)", "金卡")
        CNmain.RunSql_Para("insert into 类别 (项目,类别) values ('商品',?)", "饮料")
        Using D As New Dialogs
            ' Both forms are driven through controls found by the names DGV and BtnSave, and the
            ' first row of each grid gets a rate of 10.
            For Each F As Form In {New frmset_hy_jfhs_hylb, New frmset_hy_jfhs_splb}
                F.Show()
                Dim Grid As DataGridView = F.Controls.Find("DGV", True)(0)
                Grid.Rows(0).Cells(1).Value = 10D
                CType(F.Controls.Find("BtnSave", True)(0), Button).PerformClick()
                F.Close()
            Next
        End Using
        Assert.Equal(10D, CDec(CNmain.RunSql_Para_Scalar("select 积分比率 from 类别积分设置表 where 项目='会员' and 类别编号='金卡'")))
        ' Exactly one row outside the member side holds 10.
        Assert.Equal(1L, CLng(CNmain.RunSql_Para_Scalar("select count(*) from 类别积分设置表 where 项目<>'会员' and 积分比率=10")))
    End Sub

    <Fact>
    Public Sub No_barcode_item_is_saved_for_the_POS_and_the_settings_window_shows_its_form()
        Open_Dbs()
        OC_Curr_Gh = "0001"
        CNmain.RunSql_Para("insert into 新商品信息 (商品编号,商品名称,零售价) values (?,?,?)", "WM1", "散装糖果", 5)
        Using D As New Dialogs
            Dim Win As New frmset
            Win.Show()
            ' Set_CurFrm shows a page form inside the settings window; the page is reached through
            ' its text box's FindForm.
            Win.Set_CurFrm(Win.btnwmsp)
            Dim F As frmset_wmsp = Win.Controls.Find("txtspbh1", True)(0).FindForm()
            F.txtspbh1.Text = "WM1"
            F.btnsave.PerformClick()
            Win.Set_CurFrm(Win.btnls)
            ' After switching to the retail page, the window holds exactly one control named dgv.
            Assert.Single(Win.Controls.Find("dgv", True))
            Win.Close()
        End Using
        ' The global is cleared, so Read_sysinfo must bring back WM1 from storage.
        LOA_Str_wmsp = ""
        Read_sysinfo()
        Assert.Equal("WM1", LOA_Str_wmsp)
    End Sub

    <Fact>
    Public Sub Device_settings_show_the_IC_reader_and_second_screen_and_find_no_reader()
        Open_Dbs()
        Using D As New Dialogs
            Dim Win As New frmset
            Win.Show()
            Win.Set_CurFrm(Win.btnwjsb)
            Dim Port As ComboBox = Win.Controls.Find("comboPort", True)(0)
            ' Port 3 is tested with no reader attached, so no pass message may appear.
            Port.Text = "3"
            CType(Win.Controls.Find("btnConnecttest", True)(0), Button).PerformClick()
            Assert.NotEmpty(Win.Controls.Find("BtnSelectpicFile", True))
            Win.Close()
            Assert.DoesNotContain(D.Seen, Function(s) s.Contains("测试通过"))
        End Using
        ' No save button was clicked, yet Read_sysinfo must return port 3 after the window closes.
        LOA_Int_IC_PortNO = 0
        Read_sysinfo()
        Assert.Equal(3, LOA_Int_IC_PortNO)
    End Sub

    <Fact>
    Public Sub Drawer_opens_with_the_default_command_ESC_p()
        ' The path given as the port receives the command, so reading the file back shows exactly
        ' the bytes sent by default.
        Dim Port As String = IO.Path.GetTempFileName()
        MyDevice.Mdl_硬件接口.Qx_Open("指令1_适用接POS小票打印机", Port)
        Assert.Equal(New Byte() {27, 112, 0, 60, 255}, IO.File.ReadAllBytes(Port))
    End Sub

    <Fact>
    Public Sub Device_page_keeps_the_scale_display_and_drawer_settings_after_a_restart()
        Open_Dbs()
        Using D As New Dialogs
            Dim P As New frmset_wjsb
            P.Show()
            P.cmbTc_baud.Text = "4800" : P.chkPd.Checked = True : P.cmbPd_port.Text = "/dev/ttyUSB1"
            P.chkQx.Checked = True : P.cmbKxzl.Text = "27,112,0,60,255" : P.cmbKxdk.Text = "/dev/usb/lp0"
            P.Btnsave.PerformClick()
            P.Close()
            Assert.Contains(D.Seen, Function(s) s.Contains("保存完成"))
        End Using
        ' The globals are cleared, so read_gsxx must restore the display and drawer settings.
        LOC_Int_pd_use = 0 : LOC_Str_pd_port = "" : LOC_Str_kxdk = ""
        read_gsxx()
        Assert.Equal(1, LOC_Int_pd_use)
        Assert.Equal("/dev/usb/lp0", LOC_Str_kxdk)
        ' The form is not shown, so building it alone fills its controls from the stored settings.
        Dim Again As New frmset_wjsb
        Assert.Equal("/dev/ttyUSB1", Again.cmbPd_port.Text)
        Assert.Equal("4800", Again.cmbTc_baud.Text)
        Assert.True(Again.chkQx.Checked)
        ' Display and drawer are switched off again in the shared globals, so later tests start
        ' without them.
        LOC_Int_pd_use = 0 : LOC_Int_useqx = 0
    End Sub
End Class
