Option Compare Text

''' <summary>
''' One mini-program sign-in account of a customer or supplier (微信小程序客户供应商登录): New("")
''' adds one, New(帐号) shows and changes that one. 保存 writes it and closes with OK.
''' </summary>
Public Class frmwxxcx_khgys_info
    Inherits Form

    Public txtzh As New TextBox With {.Width = 160}
    Public txtmm As New TextBox With {.Width = 160}
    Public txtnc As New TextBox With {.Width = 160}
    ''' <summary>
    ''' The two radio buttons choose between the customer and supplier pickers; only the chosen
    ''' picker is visible.
    ''' </summary>
    Public WithEvents optkh As New RadioButton With {.Text = "客户", .AutoSize = True, .Checked = True}
    Public WithEvents optgys As New RadioButton With {.Text = "供应商", .AutoSize = True}
    Public Uc_kh1 As New Uc_kh
    Public Uc_Gys1 As New Uc_Gys With {.Visible = False}
    Public chkstop As New CheckBox With {.Text = "停用", .AutoSize = True}
    ''' <summary>
    ''' Ticked by default, so the two date pickers start disabled. chkyjyx_CheckedChanged keeps them
    ''' in step with this box.
    ''' </summary>
    Public WithEvents chkyjyx As New CheckBox With {.Text = "帐号永久有效", .AutoSize = True, .Checked = True}
    Public DTPstart As New DateTimePicker With {.Width = 160, .Enabled = False, .Format = DateTimePickerFormat.Short}
    Public DTPend As New DateTimePicker With {.Width = 160, .Enabled = False, .Format = DateTimePickerFormat.Short}
    Public chkkh_look_pxd As New CheckBox With {.Text = "客户允许查看批销单", .AutoSize = True}
    ''' <summary>
    ''' The day counts accept values from 0 to 3650.
    ''' </summary>
    Public nudkh_look_days As New NumericUpDown With {.Maximum = 3650, .Width = 80}
    Public chkkh_input_pxd As New CheckBox With {.Text = "客户允许录入批销单", .AutoSize = True}
    Public txtpx_splb As New TextBox With {.Width = 300}
    Public txtpx_sp As New TextBox With {.Width = 300}
    Public chkpx_disp_dj As New CheckBox With {.Text = "批销显示单价", .AutoSize = True}
    Public txtgys_look_xm As New TextBox With {.Width = 300}
    Public nudgys_xs_days As New NumericUpDown With {.Maximum = 3650, .Width = 80}
    Public WithEvents BtnSave As New Button With {.Text = "&S 保存", .Width = 90}
    Public WithEvents Btnclose As New Button With {.Text = "&X 关闭", .Width = 90, .DialogResult = DialogResult.Cancel}
    ''' <summary>The account shown ("" while adding).</summary>
    Private Cur_Zh As String

    Public Sub New(ByVal Zh As String)
        Cur_Zh = Zh
        ' The title shows the account when editing and a plain caption when adding.
        Text = IIf(Zh = "", "新增小程序登录帐号", "小程序登录帐号:" & Zh)
        StartPosition = FormStartPosition.CenterScreen
        ClientSize = New Size(560, 520)
        ' A two-column table: each label goes in column 0 and its control in column 1. AutoScroll
        ' lets the form scroll when the rows don't fit.
        Dim Pan As New TableLayoutPanel With {.Dock = DockStyle.Fill, .ColumnCount = 2, .Padding = New Padding(10), .AutoScroll = True}
        Dim Type_Pan As New FlowLayoutPanel With {.AutoSize = True}
        Type_Pan.Controls.AddRange(New Control() {optkh, optgys})
        Dim Dw_Pan As New FlowLayoutPanel With {.AutoSize = True}
        Dw_Pan.Controls.AddRange(New Control() {Uc_kh1, Uc_Gys1})
        ' Each pair is a label text and its control. An empty label leaves column 0 blank beside a
        ' check box, so the rows stay aligned.
        For Each P As Object() In {New Object() {"登录帐号:", txtzh}, New Object() {"密码:", txtmm}, New Object() {"显示呢称:", txtnc}, New Object() {"身份类型:", Type_Pan},
                                   New Object() {"单位:", Dw_Pan}, New Object() {"", chkstop}, New Object() {"", chkyjyx}, New Object() {"有效期起始:", DTPstart},
                                   New Object() {"有效期终止:", DTPend}, New Object() {"", chkkh_look_pxd}, New Object() {"客户查看历史单据天数:", nudkh_look_days},
                                   New Object() {"", chkkh_input_pxd}, New Object() {"批销商品类型:", txtpx_splb}, New Object() {"批销商品:", txtpx_sp}, New Object() {"", chkpx_disp_dj},
                                   New Object() {"供应商允许查看项目:", txtgys_look_xm}, New Object() {"供应商统计销售天数:", nudgys_xs_days}}
            Pan.Controls.Add(New Label With {.Text = P(0), .AutoSize = True, .Anchor = AnchorStyles.Left})
            Pan.Controls.Add(P(1))
        Next
        Dim Btn_Pan As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .Height = 36}
        Btn_Pan.Controls.AddRange(New Control() {BtnSave, Btnclose})
        ' The table (Fill) is added before the bottom strip, so docking lays out the strip first
        ' and the table takes the space left.
        Controls.Add(Pan)
        Controls.Add(Btn_Pan)
        CancelButton = Btnclose
    End Sub

    Private Sub frmwxxcx_khgys_info_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Both pickers are filled before SetBh below selects a unit in one of them.
        Uc_kh1.Fill_Val(False, Nothing)
        Uc_Gys1.Fill_Val(False, Nothing)
        ' When adding, the form keeps its defaults: customer, permanent account, rights off.
        If Cur_Zh = "" Then Exit Sub
        txtzh.Text = Cur_Zh
        ' The account is the key used by the update in BtnSave_Click, so it cannot be changed
        ' while editing.
        txtzh.ReadOnly = True
        Dim Dt As DataTable = CNmain.RunSql_Para_Table("select * from 微信小程序客户供应商登录 where 帐号=?", Cur_Zh)
        ' If there is no stored row, only the account name is shown and every other field keeps
        ' its default.
        If Dt.Rows.Count = 0 Then Exit Sub
        Dim R As DataRow = Dt.Rows(0)
        txtmm.Text = OC_DbFiledVal_Ret_StrVal(R("密码"))
        txtnc.Text = OC_DbFiledVal_Ret_StrVal(R("呢称"))
        ' Ticking optgys fires the shared CheckedChanged handler, which swaps the pickers'
        ' visibility. The unit number then goes to the picker that matches the stored type.
        optgys.Checked = (OC_DbFiledVal_Ret_StrVal(R("身份类型")) = YwDj_DwType.Gys)
        If optgys.Checked Then Uc_Gys1.SetBh(OC_DbFiledVal_Ret_StrVal(R("单位编号"))) Else Uc_kh1.SetBh(OC_DbFiledVal_Ret_StrVal(R("单位编号")))
        chkstop.Checked = OC_DbFiledVal_Ret_BooleanVal(R("停用"))
        ' Changing this box runs chkyjyx_CheckedChanged, so the date pickers are enabled only for
        ' a limited account.
        chkyjyx.Checked = OC_DbFiledVal_Ret_BooleanVal(R("帐号永久有效"))
        ' A null date leaves the picker at its current value.
        If Not IsDBNull(R("帐号有效时间起始")) Then DTPstart.Value = R("帐号有效时间起始")
        If Not IsDBNull(R("帐号有效时间终止")) Then DTPend.Value = R("帐号有效时间终止")
        chkkh_look_pxd.Checked = OC_DbFiledVal_Ret_BooleanVal(R("客户允许查看批销单"))
        nudkh_look_days.Value = OC_DbFiledVal_Ret_DecimalVal(R("客户查看历史单据天数"))
        chkkh_input_pxd.Checked = OC_DbFiledVal_Ret_BooleanVal(R("客户允许录入批销单"))
        txtpx_splb.Text = OC_DbFiledVal_Ret_StrVal(R("批销商品类型"))
        txtpx_sp.Text = OC_DbFiledVal_Ret_StrVal(R("批销商品"))
        txtgys_look_xm.Text = OC_DbFiledVal_Ret_StrVal(R("供应商允许查看项目"))
        nudgys_xs_days.Value = OC_DbFiledVal_Ret_DecimalVal(R("供应商统计销售天数"))
        chkpx_disp_dj.Checked = OC_DbFiledVal_Ret_BooleanVal(R("批销显示单价"))
    End Sub

    Private Sub optkh_CheckedChanged(sender As Object, e As EventArgs) Handles optkh.CheckedChanged, optgys.CheckedChanged
        ' Both radio buttons share this handler, so the customer picker shows exactly when 客户 is
        ' chosen and the supplier picker otherwise.
        Uc_kh1.Visible = optkh.Checked
        Uc_Gys1.Visible = optgys.Checked
    End Sub

    Private Sub chkyjyx_CheckedChanged(sender As Object, e As EventArgs) Handles chkyjyx.CheckedChanged
        ' Dates apply only to a limited account. The pickers' values are still saved when the
        ' account is permanent.
        DTPstart.Enabled = Not chkyjyx.Checked
        DTPend.Enabled = Not chkyjyx.Checked
    End Sub

    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click
        Dim Zh As String = Trim(txtzh.Text)
        ' IIf evaluates both arguments, so both pickers' GetBh calls and both name lookups below
        ' run. Only the result for the chosen type is used.
        Dim Dwbh As String = IIf(optkh.Checked, Uc_kh1.GetBh, Uc_Gys1.GetBh)
        Dim Dwmc As String = IIf(optkh.Checked, New Class_Kh().Get_kh_Mc(Dwbh), New Class_GYS().Get_Gys_Mc(Dwbh))
        If Zh = "" Then
            MessageBox.Show("请输入登录帐号！")
            Exit Sub
        End If
        ' A unit number whose name lookup comes back empty is refused as not existing.
        If Dwbh = "" Or Dwmc = "" Then
            MessageBox.Show("请选择一个已存在的" & IIf(optkh.Checked, "客户", "供应商") & "！")
            Exit Sub
        End If
        Try
            ' When adding, a duplicate account is refused. Otherwise only the key row is inserted,
            ' and the update below fills its fields, so adding and editing share one statement.
            If Cur_Zh = "" Then
                If Not IsNothing(CNmain.RunSql_Para_Scalar("select 帐号 from 微信小程序客户供应商登录 where 帐号=?", Zh)) Then
                    MessageBox.Show("登录帐号【" & Zh & "】已存在！")
                    Exit Sub
                End If
                CNmain.RunSql_Para("insert into 微信小程序客户供应商登录 (帐号) values (?)", Zh)
            End If
            ' The 18 values are bound by position to the ? markers, so their order must follow the
            ' SQL. The last value, Zh, selects the row. The two day counts go in as Integer.
            CNmain.RunSql_Para("update 微信小程序客户供应商登录 set 密码=?,呢称=?,停用=?,帐号永久有效=?,帐号有效时间起始=?,帐号有效时间终止=?,身份类型=?,单位编号=?,单位名称=?," &
                               "客户允许查看批销单=?,客户查看历史单据天数=?,客户允许录入批销单=?,批销商品类型=?,批销商品=?,供应商允许查看项目=?,供应商统计销售天数=?,批销显示单价=? where 帐号=?",
                               txtmm.Text, txtnc.Text, chkstop.Checked, chkyjyx.Checked, DTPstart.Value, DTPend.Value, IIf(optkh.Checked, YwDj_DwType.Kh, YwDj_DwType.Gys), Dwbh, Dwmc,
                               chkkh_look_pxd.Checked, CInt(nudkh_look_days.Value), chkkh_input_pxd.Checked, txtpx_splb.Text, txtpx_sp.Text, txtgys_look_xm.Text, CInt(nudgys_xs_days.Value),
                               chkpx_disp_dj.Checked, Zh)
            ' The log entry says 新增 or 修改 according to Cur_Zh.
            Sysrec_Add(Now, OC_Curr_Gh, "微信小程序-" & IIf(Cur_Zh = "", "新增", "修改") & "登录帐号:" & Zh)
        Catch ex As Exception
            ' On an error the form stays open with the input kept.
            MessageBox.Show("保存登录帐号失败！" & vbCrLf & ex.Message)
            Exit Sub
        End Try
        ' OK tells the caller the account was written.
        DialogResult = DialogResult.OK
        Close()
    End Sub

    Private Sub Btnclose_Click(sender As Object, e As EventArgs) Handles Btnclose.Click
        ' Closing here sets no DialogResult, so the caller sees Cancel.
        Close()
    End Sub
End Class
