Option Compare Text
''' <summary>
''' 查找客户: lists the customers matching a keyword (code, name, contact, phones, address) or a
''' condition a caller gives. In the 单选 / 多选 states 确定 returns the chosen customers'
''' names through Select_khmc_2.
''' </summary>
Public Class frmkh_Find
    Inherits Form

    Public DGV As New DataGridView
    Public Txtfind As New TextBox
    Public WithEvents BtnFind As New Button, BtnOk As New Button, Btnclose As New Button, BtnAdd As New Button
    ''' <summary>The names chosen with 确定, in the grid's order.</summary>
    Public Select_khmc_2() As String = {}
    Private Findsql As String = ""

    Public Sub New()
        Text = "查找客户"
        StartPosition = FormStartPosition.CenterScreen
        ClientSize = New Size(760, 460)
        Dim Pan As New Panel With {.Dock = DockStyle.Top, .Height = 40}
        Pan.Controls.Add(New Label With {.Text = "查找:", .Location = New Point(10, 12), .AutoSize = True})
        Txtfind.SetBounds(55, 9, 220, 22)
        BtnFind.Text = "查找" : BtnFind.SetBounds(285, 6, 75, 28)
        BtnAdd.Text = "新增客户" : BtnAdd.SetBounds(370, 6, 85, 28)
        BtnOk.Text = "确定" : BtnOk.SetBounds(580, 6, 75, 28) : BtnOk.Visible = False
        Btnclose.Text = "关闭" : Btnclose.SetBounds(665, 6, 75, 28) : Btnclose.DialogResult = DialogResult.Cancel
        Pan.Controls.AddRange(New Control() {Txtfind, BtnFind, BtnAdd, BtnOk, Btnclose})
        DGV.Dock = DockStyle.Fill
        DGV.ReadOnly = True
        DGV.AllowUserToAddRows = False
        DGV.AllowUserToDeleteRows = False
        DGV.MultiSelect = False
        DGV.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        DGV.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
        Controls.Add(DGV)
        Controls.Add(Pan)
        AcceptButton = BtnFind
        CancelButton = Btnclose
        AddHandler DGV.CellDoubleClick, Sub(s, e) If BtnOk.Visible And e.RowIndex >= 0 Then BtnOk.PerformClick()
        AddHandler Me.Load, Sub(s, e) If DGV.DataSource Is Nothing Then Find_kh("", "")
    End Sub

    ''' <summary>单选 / 多选 let the user pick customers with 确定; any other state only lists them.</summary>
    Public Function Set_Window_Work_State(ByVal Work_State As String) As Boolean
        BtnOk.Visible = (Work_State = "单选" Or Work_State = "多选")
        DGV.MultiSelect = (Work_State = "多选")
        If BtnOk.Visible Then AcceptButton = BtnOk
        Return True
    End Function

    ''' <summary>Lists the customers meeting a SQL condition (on 客户信息's columns) and keeps it for later searches.</summary>
    Public Sub Set_Window_Findsql(ByVal Sqlstr As String, ByVal Add_Flag As Boolean)
        Findsql = IIf(Add_Flag And Findsql <> "", Findsql & " and ", "") & Sqlstr
        Find_kh("outform_in_sqlstr", Findsql)
    End Sub

    ''' <summary>
    ''' Fills the grid. Mode outform_in_sqlstr takes Sqlstr as the condition; otherwise the keyword
    ''' in Txtfind is looked for in the code, name, contact, phones and address.
    ''' </summary>
    Public Sub Find_kh(ByVal Mode As String, ByVal Sqlstr As String)
        Const Cols As String = "select 客户编号,客户,类别,联系人1 as 联系人,电话,手机,传真,地址,邮编,税号,备注,总金额-总收款-总预收-总去零 as 应收账款 from 客户信息"
        Try
            If Mode = "outform_in_sqlstr" Then
                DGV.DataSource = CNmain.RunSql_Para_Table(Cols & IIf(Trim(Sqlstr) <> "", " where " & Sqlstr, "") & " order by 客户编号")
            Else
                Dim K As String = "%" & Trim(Txtfind.Text) & "%"
                DGV.DataSource = CNmain.RunSql_Para_Table(Cols & " where 客户编号 like ? or 客户 like ? or 联系人1 like ? or 电话 like ? or 手机 like ? or 地址 like ? order by 客户编号", K, K, K, K, K, K)
            End If
        Catch ex As Exception
            MsgBox("查找客户出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub BtnFind_Click(sender As Object, e As EventArgs) Handles BtnFind.Click
        Find_kh("", "")
    End Sub

    Private Sub BtnAdd_Click(sender As Object, e As EventArgs) Handles BtnAdd.Click
        If MyYgxx.Mdl_相关函数_员工.OC_Check_Ygqx("增加客户", True, "") = False Then Exit Sub
        Dim Frm As New frmkh("")
        If Frm.ShowDialog() = DialogResult.OK Then
            SysVal_Khinfo = New Class_Kh().Get_Khxx_To_structBhMc()
            Txtfind.Text = Frm.Txtbh.Text
            Find_kh("", "")
        End If
        Frm.Dispose()
    End Sub

    Private Sub BtnOk_Click(sender As Object, e As EventArgs) Handles BtnOk.Click
        Dim Names As New List(Of String)
        For Each r As DataGridViewRow In DGV.Rows
            If r.Selected Then Names.Add(OC_DbFiledVal_Ret_StrVal(r.Cells("客户").Value))
        Next
        If Names.Count = 0 AndAlso DGV.CurrentRow IsNot Nothing Then Names.Add(OC_DbFiledVal_Ret_StrVal(DGV.CurrentRow.Cells("客户").Value))
        If Names.Count = 0 Then
            MessageBox.Show("请先选择客户！")
            Exit Sub
        End If
        Select_khmc_2 = Names.ToArray
        DialogResult = DialogResult.OK
    End Sub
End Class
