Option Compare Text
''' <summary>
''' 会员资料: New("") adds a member (Class_hy.HY_Add), New(会员卡号) shows one (read only), as frmkh
''' does for customers. The category (会员类别, from the table 会员类别) sets the member's price
''' under the 会员类别 pricing methods; 折扣 is the member's own discount (会员折扣).
''' </summary>
Public Class frmhyxx
    Inherits Form

    Public TxtHykh As New TextBox, TxtXm As New TextBox, CmbLb As New ComboBox, TxtZk As New TextBox, TxtZjh As New TextBox
    Public TxtSr As New TextBox, TxtSj As New TextBox, TxtDh As New TextBox, TxtDz As New TextBox, TxtEmail As New TextBox
    Public TxtQq As New TextBox, TxtPass As New TextBox With {.PasswordChar = "*"c}, TxtTjr As New TextBox, TxtBz As New TextBox
    Public lbye As New Label
    Public WithEvents BtnSave As New Button, Btnclose As New Button
    Private Hy As New Class_hy

    Public Sub New(ByVal Hykh As String)
        Text = IIf(Hykh = "", "新增会员", "查看会员")
        Dim Boxes() As Control = {TxtHykh, TxtXm, CmbLb, TxtZk, TxtZjh, TxtSr, TxtSj, TxtDh, TxtDz, TxtEmail, TxtQq, TxtPass, TxtTjr, TxtBz}
        frmkh.Lay_Out(Me, Boxes, {"会员卡号:", "姓名:", "会员类别:", "折扣:", "证件号:", "出生日期:", "手机:", "联系电话:", "联系地址:", "Email:", "QQ:", "卡密码:", "推荐人卡号:", "备注:"}, lbye, BtnSave, Btnclose)
        CmbLb.DropDownStyle = ComboBoxStyle.DropDownList
        CmbLb.Items.Add("")
        For Each Row As DataRow In CNmain.RunSql_Para_Table("select 类别名称 from 会员类别 order by 类别名称").Rows
            CmbLb.Items.Add(Row(0).ToString)
        Next
        TxtZk.Text = "1"

        If Hykh = "" Then Exit Sub
        ' Looking at a member: the record, the card's balance and points, nothing to save.
        If Hy.HY_Read(Hykh, False) Then
            With Hy.Hyxx
                If Not CmbLb.Items.Contains(.Lb) Then CmbLb.Items.Add(.Lb)
                TxtHykh.Text = .Hykh : TxtXm.Text = .Xm : CmbLb.Text = .Lb : TxtZk.Text = .Zk.ToString
                TxtZjh.Text = .Zjh : TxtSr.Text = .Sr_Disp : TxtSj.Text = .Sj : TxtDh.Text = .Dh : TxtDz.Text = .Dz
                TxtEmail.Text = .Email : TxtQq.Text = .Qq : TxtPass.Text = .Pass : TxtTjr.Text = .Tjr : TxtBz.Text = .Bz
                lbye.Text = "卡内余额:" & .Knye.ToString(LOA_Str_dj_xsd) & "  可用积分:" & .Jfds.ToString(OC_format_Num) & "  消费累计:" & .SaleTotalJe.ToString(LOA_Str_dj_xsd) & "  欠款:" & .JE_LsWfQk.ToString(LOA_Str_dj_xsd)
            End With
        End If
        For Each B As Control In Boxes
            If TypeOf B Is TextBox Then CType(B, TextBox).ReadOnly = True Else B.Enabled = False
        Next
        BtnSave.Visible = False
    End Sub

    ''' <summary>A new member needs a card number that no member has yet; the rest takes HY_Init's defaults.</summary>
    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click
        If Trim(TxtHykh.Text) = "" OrElse Hy.is_Exist_hykh(Trim(TxtHykh.Text)) Then
            MessageBox.Show("会员卡号:" & TxtHykh.Text & " 为空或已经存在！")
            Exit Sub
        End If
        Hy.HY_Init(Hy.Hyxx)
        With Hy.Hyxx
            .Hykh = Trim(TxtHykh.Text) : .Xm = Trim(TxtXm.Text) : .Lb = CmbLb.Text : .Zk = OC_DbFiledVal_Ret_DecimalVal(TxtZk.Text)
            .Zjh = TxtZjh.Text : .Sr_Disp = If(IsDate(TxtSr.Text), CDate(TxtSr.Text).ToString("yyyy-MM-dd"), "")
            .Sj = TxtSj.Text : .Dh = TxtDh.Text : .Dz = TxtDz.Text : .Email = TxtEmail.Text : .Qq = TxtQq.Text
            .Pass = TxtPass.Text : .Tjr = Trim(TxtTjr.Text) : .Bz = TxtBz.Text
            .StoreName = IIf(Class_Kh.Nz(OC_Curr_StoreName) = "", Class_hy.All_StoreName, OC_Curr_StoreName)
        End With
        If Hy.HY_Add("新增会员") Then DialogResult = DialogResult.OK
    End Sub
End Class
