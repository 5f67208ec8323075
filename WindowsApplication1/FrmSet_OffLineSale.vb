Option Compare Text
Imports WindowsApplication1.OffLineSale

''' <summary>
''' 断网销售设置: whether this till may sell offline (and must), when the local copy is downloaded
''' and the offline sales uploaded, what the download carries (stock, pictures); 保存 keeps them with
''' write_gsxx. 下载 / 上传 run Down_Info / Upload_Data at once.
''' </summary>
Public Class FrmSet_OffLineSale
    Inherits Form

    ''' <summary>
    ''' Each of these check boxes stands for a LOC_Int_ setting held as an integer. The constructor
    ''' ticks a box only when its value is exactly 1, and saving writes 1 or 0 back, so any other
    ''' stored value shows as off and is saved as 0.
    ''' </summary>
    Friend chkUse As New CheckBox With {.Text = "启用断网销售"}
    Friend chkMust As New CheckBox With {.Text = "强制进行断网销售"}
    Friend chkDown_frequency As New CheckBox With {.Text = "启动软件时自动下载断网资料"}
    Friend chkUpload_ExitSystem As New CheckBox With {.Text = "退出时自动启动上传单据操作"}
    Friend chkUpload_Sleep As New CheckBox With {.Text = "间隔时间点前的单据上传"}
    ''' <summary>
    ''' The interval is in minutes, from 1 up to 1440, which is 24 × 60, one full day.
    ''' </summary>
    Friend nudSleep_Time As New NumericUpDown With {.Minimum = 1, .Maximum = 1440}
    ''' <summary>
    ''' DropDownList means Text can only take one of the two items added in the constructor, and
    ''' saving stores that text as it stands.
    ''' </summary>
    Friend cmbDown_Mode As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList}
    Friend chkDown_kcsl As New CheckBox With {.Text = "下载库存"}
    Friend chkDown_pic As New CheckBox With {.Text = "下载图片"}
    Friend lbDown_Date As New Label With {.AutoSize = True}
    Friend WithEvents btndown As New Button With {.Text = "下载断网资料"}
    Friend WithEvents btnupload As New Button With {.Text = "上传断网单据"}
    Friend WithEvents btnsave As New Button With {.Text = "保存"}
    Friend WithEvents btnclose As New Button With {.Text = "关闭"}

    Public Sub New()
        Me.Name = "FrmSet_OffLineSale"
        Me.Text = "断网销售设置"
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.ClientSize = New Size(420, 330)
        ' T is the running top edge: each row of controls is placed at T and T then grows. The
        ' five check boxes, 28 px apart, take T from 12 to 152.
        Dim T As Integer = 12
        For Each C As Control In {chkUse, chkMust, chkDown_frequency, chkUpload_ExitSystem, chkUpload_Sleep}
            C.SetBounds(16, T, 260, 22) : T += 28
        Next
        ' Labels sit 4 px below T so their text lines up with the taller 22 px input beside them.
        Me.Controls.Add(New Label With {.Text = "间隔时间(分钟):", .Location = New Point(36, T + 4), .AutoSize = True})
        nudSleep_Time.SetBounds(150, T, 70, 22) : T += 30
        Me.Controls.Add(New Label With {.Text = "下载模式:", .Location = New Point(16, T + 4), .AutoSize = True})
        ' The items are added before the constructor sets Text from the stored mode, so that
        ' setting Text can find a matching item to select.
        cmbDown_Mode.SetBounds(90, T, 80, 22) : cmbDown_Mode.Items.AddRange({"增量", "全部"})
        chkDown_kcsl.SetBounds(190, T, 90, 22) : chkDown_pic.SetBounds(290, T, 90, 22) : T += 30
        lbDown_Date.Location = New Point(16, T + 4) : T += 30
        btndown.SetBounds(16, T, 110, 28) : btnupload.SetBounds(132, T, 110, 28) : T += 40
        btnsave.SetBounds(240, T, 80, 28) : btnclose.SetBounds(326, T, 80, 28)
        Me.Controls.AddRange(New Control() {chkUse, chkMust, chkDown_frequency, chkUpload_ExitSystem, chkUpload_Sleep, nudSleep_Time,
                                            cmbDown_Mode, chkDown_kcsl, chkDown_pic, lbDown_Date, btndown, btnupload, btnsave, btnclose})
        ' Esc presses 关闭.
        Me.CancelButton = btnclose
        chkUse.Checked = LOC_Int_OffLineSale_Use = 1
        chkMust.Checked = LOC_Int_OffLineSale_Must = 1
        chkDown_frequency.Checked = LOC_Int_OffLineSale_Down_frequency = 1
        chkUpload_ExitSystem.Checked = LOC_Int_OffLineSale_Upload_Mode_ExitSystem = 1
        chkUpload_Sleep.Checked = LOC_Int_OffLineSale_Upload_Mode_Sleep = 1
        ' NumericUpDown throws when Value is outside Minimum..Maximum, so the stored minutes are
        ' clamped first: 0 shows as 1 and 2000 shows as 1440.
        nudSleep_Time.Value = Math.Max(1, Math.Min(1440, LOC_Int_OffLineSale_Upload_Mode_Sleep_Time))
        ' Any stored mode other than 全部 shows as 增量, so the list always has one of its two items
        ' selected.
        cmbDown_Mode.Text = IIf(LOC_Str_Offline_Down_Mode = "全部", "全部", "增量")
        chkDown_kcsl.Checked = LOC_Int_Offline_Down_info_kcsl = 1
        chkDown_pic.Checked = LOC_Int_Offline_Down_info_pic = 1
        Disp_Down_Date()
    End Sub

    ''' <summary>
    ''' This runs at construction and again after 下载, so the label shows whatever
    ''' LOC_Str_Offline_Down_Date holds once Down_Info returns.
    ''' </summary>
    Private Sub Disp_Down_Date()
        lbDown_Date.Text = "上次下载断网资料的时间: " & LOC_Str_Offline_Down_Date
    End Sub

    Private Sub btnsave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnsave.Click
        ' Every setting is copied into its global before write_gsxx, Sysrec_Add and
        ' Set_OffLine_Info are called.
        LOC_Int_OffLineSale_Use = IIf(chkUse.Checked, 1, 0)
        LOC_Int_OffLineSale_Must = IIf(chkMust.Checked, 1, 0)
        LOC_Int_OffLineSale_Down_frequency = IIf(chkDown_frequency.Checked, 1, 0)
        LOC_Int_OffLineSale_Upload_Mode_ExitSystem = IIf(chkUpload_ExitSystem.Checked, 1, 0)
        LOC_Int_OffLineSale_Upload_Mode_Sleep = IIf(chkUpload_Sleep.Checked, 1, 0)
        ' The control keeps Value within 1..1440, so CInt cannot overflow here.
        LOC_Int_OffLineSale_Upload_Mode_Sleep_Time = CInt(nudSleep_Time.Value)
        LOC_Str_Offline_Down_Mode = cmbDown_Mode.Text
        LOC_Int_Offline_Down_info_kcsl = IIf(chkDown_kcsl.Checked, 1, 0)
        LOC_Int_Offline_Down_info_pic = IIf(chkDown_pic.Checked, 1, 0)
        write_gsxx()
        Sysrec_Add(Now, OC_Curr_Gh, "断网销售设置-保存")
        ' OffLine_Due is called only after the globals have been updated and write_gsxx has run.
        Set_OffLine_Info(OffLine_Due())
        MessageBox.Show("断网销售设置已保存！")
        ' On a form shown with ShowDialog, this closes it and returns OK to the caller.
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub btndown_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btndown.Click
        ' The label is refreshed straight after the download, so the new time shows without
        ' reopening the form.
        Down_Info(True, True)
        Disp_Down_Date()
    End Sub

    Private Sub btnupload_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnupload.Click
        Upload_Data(False, True)
    End Sub

    Private Sub btnclose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnclose.Click
        ' Closing without 保存 leaves every global as it was, because they are assigned only in
        ' btnsave_Click.
        Me.Close()
    End Sub
End Class
