Option Compare Text
''' <summary>
''' 查找客户: lists the customers matching a keyword (code, name, contact, phones, address) or a
''' condition a caller gives. In the 单选 / 多选 states 确定 returns the chosen customers'
''' names through Select_khmc_2.
''' </summary>
Public Class frmkh_Find
    Inherits FrmDw_Find

    Public WithEvents BtnAdd As New Button

    Public Sub New()
        MyBase.New("客户", "客户信息", "总金额-总收款-总预收-总去零 as 应收账款")
        BtnAdd.Text = "新增客户" : BtnAdd.SetBounds(370, 6, 85, 28)
        ' Between 查找 and 确定, in the panel's order and in the tab order.
        Pan.Controls.Add(BtnAdd)
        Pan.Controls.SetChildIndex(BtnAdd, Pan.Controls.GetChildIndex(BtnOk))
        BtnAdd.TabIndex = BtnOk.TabIndex
    End Sub

    ''' <summary>The names chosen with 确定, in the grid's order.</summary>
    Public ReadOnly Property Select_khmc_2() As String()
        Get
            Return Select_Names
        End Get
    End Property

    ''' <summary>Fills the grid (see FrmDw_Find.Find_List).</summary>
    Public Sub Find_kh(ByVal Mode As String, ByVal Sqlstr As String)
        Find_List(Mode, Sqlstr)
    End Sub

    Private Sub BtnAdd_Click(sender As Object, e As EventArgs) Handles BtnAdd.Click
        If MyYgxx.Mdl_相关函数_员工.OC_Check_Ygqx("增加客户", True, "") = False Then Exit Sub
        Dim Frm As New frmkh("")
        If Frm.ShowDialog() = DialogResult.OK Then
            SysVal_Khinfo = New Class_Kh().Get_Khxx_To_structBhMc()
            Txtfind.Text = Frm.Txtbh.Text
            Find_List("", "")
        End If
        Frm.Dispose()
    End Sub
End Class
