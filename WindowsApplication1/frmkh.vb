Option Compare Text
''' <summary>
''' 客户资料: New("") adds a customer, New(客户编号) shows one (read only). The text boxes are
''' public so that an import (FrmFrom_xls_albb_dd_in) can fill them and take the record through
''' Write_xx_To_kh without showing the form.
''' </summary>
Public Class frmkh
    Inherits Form

    Public Txtbh As New TextBox, TxtMc As New TextBox, TxtLb As New TextBox, TxtLxr1 As New TextBox
    Public TxtDh As New TextBox, TxtSj As New TextBox, TxtCz As New TextBox, TxtDz As New TextBox
    Public TxtSh As New TextBox, TxtQkqx As New TextBox, TxtQksx As New TextBox, TxtBz As New TextBox
    Public lbyszk As New Label
    Public WithEvents BtnSave As New Button, Btnclose As New Button
    Private Kh As New Class_Kh
    Private Add_Flag As Boolean

    Public Sub New(ByVal Khbh As String)
        Text = IIf(Khbh = "", "新增客户", "查看客户")
        Dim Boxes() As TextBox = {Txtbh, TxtMc, TxtLb, TxtLxr1, TxtDh, TxtSj, TxtCz, TxtDz, TxtSh, TxtQkqx, TxtQksx, TxtBz}
        Lay_Out(Me, Boxes, {"客户编号:", "客户名称:", "类别:", "联系人:", "电话:", "手机:", "传真:", "地址:", "税号:", "欠款期限(天):", "欠款上限:", "备注:"}, lbyszk, BtnSave, Btnclose)
        TxtQkqx.Text = "0" : TxtQksx.Text = "0"

        Add_Flag = (Khbh = "")
        If Add_Flag Then Exit Sub
        ' Looking at a customer: its record, what it owes, nothing to save.
        If Kh.KH_Read(Khbh, "") Then
            With Kh.Khxx
                Txtbh.Text = .Khbh : TxtMc.Text = .Khmc : TxtLb.Text = .Lb : TxtLxr1.Text = .Lxr(0).Xm
                TxtDh.Text = .Dh : TxtSj.Text = .Sj : TxtCz.Text = .Cz : TxtDz.Text = .Dz : TxtSh.Text = .Sh
                TxtQkqx.Text = .Qkqx.ToString : TxtQksx.Text = .Qksx.ToString(LOA_Str_dj_xsd) : TxtBz.Text = .Bz
                lbyszk.Text = "总金额:" & .Zje.ToString(LOA_Str_dj_xsd) & "  总收款:" & .Zsk.ToString(LOA_Str_dj_xsd) & "  应收账款:" & .Zyis.ToString(LOA_Str_dj_xsd)
            End With
        End If
        For Each B As TextBox In Boxes
            B.ReadOnly = True
        Next
        BtnSave.Visible = False
    End Sub

    ''' <summary>
    ''' Lays a record form out (frmkh, frmhyxx): a label and a box a row, the line Lb under them, and
    ''' Btn_Save and Btn_Close (which cancels) at the bottom right.
    ''' </summary>
    Friend Shared Sub Lay_Out(ByVal Frm As Form, ByVal Boxes() As Control, ByVal Names() As String, ByVal Lb As Label, ByVal Btn_Save As Button, ByVal Btn_Close As Button)
        For i As Integer = 0 To Boxes.GetUpperBound(0)
            Frm.Controls.Add(New Label With {.Text = Names(i), .Location = New Point(12, 15 + i * 28), .AutoSize = True})
            Boxes(i).SetBounds(110, 12 + i * 28, 290, 22)
            Frm.Controls.Add(Boxes(i))
        Next
        Dim Y As Integer = 12 + Boxes.Length * 28
        Lb.SetBounds(12, Y, 390, 20)
        Btn_Save.Text = "保存" : Btn_Save.SetBounds(220, Y + 33, 85, 30)
        Btn_Close.Text = "关闭" : Btn_Close.SetBounds(315, Y + 33, 85, 30)
        Btn_Close.DialogResult = DialogResult.Cancel
        Frm.Controls.AddRange(New Control() {Lb, Btn_Save, Btn_Close})
        Frm.CancelButton = Btn_Close
        Frm.StartPosition = FormStartPosition.CenterScreen
        Frm.ClientSize = New Size(420, Y + 75)
    End Sub

    ''' <summary>Puts the text boxes into Kh.Khxx as a new record (KH_Init defaults for the rest).</summary>
    Public Sub Write_xx_To_kh(ByVal Ckh As Class_Kh)
        Ckh.KH_Init(Ckh.Khxx)
        With Ckh.Khxx
            .Khbh = Trim(Txtbh.Text) : .Khmc = Trim(TxtMc.Text) : .Lb = TxtLb.Text : .Lxr(0).Xm = TxtLxr1.Text
            .Dh = TxtDh.Text : .Sj = TxtSj.Text : .Cz = TxtCz.Text : .Dz = TxtDz.Text : .Sh = TxtSh.Text : .Bz = TxtBz.Text
            .Qkqx = OC_DbFiledVal_Ret_DecimalVal(TxtQkqx.Text)
            .Qksx = OC_DbFiledVal_Ret_DecimalVal(TxtQksx.Text)
        End With
    End Sub

    ''' <summary>A new customer needs a code and a name that no customer has yet.</summary>
    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click
        If Trim(Txtbh.Text) = "" Or Trim(TxtMc.Text) = "" Then
            MessageBox.Show("客户编号和客户名称不能为空！")
            Exit Sub
        End If
        If Kh.Check_Exist_Khbh(Trim(Txtbh.Text)) Then
            MessageBox.Show("客户编号:" & Txtbh.Text & " 已经存在！")
            Exit Sub
        End If
        If Kh.Check_Exist_Khmc(Trim(TxtMc.Text)) Then
            MessageBox.Show("客户名称:" & TxtMc.Text & " 已经存在！")
            Exit Sub
        End If
        Write_xx_To_kh(Kh)
        If Not Kh.KH_Add("新增客户") Then Exit Sub
        DialogResult = DialogResult.OK
    End Sub
End Class
