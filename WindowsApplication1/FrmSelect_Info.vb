Option Compare Text
''' <summary>
''' Picks one value of a kind: the items given, or when Items is Nothing the kind's list (仓库 from
''' the warehouses, 备注 from the document remarks, 结算方式, 门店名称, or any list kept in 类别
''' under that 项目 such as 商品单位 / 商品产地 / 商品品牌 / 货架楼层). The choice is in cmblb.Text after OK.
''' </summary>
Public Class FrmSelect_Info
    Public Sub New(ByVal Kind As String, ByVal Default_Text As String, ByVal Items() As String)
        InitializeComponent()
        Me.Text = "选择" & Kind
        lbmc.Text = "请选择" & Kind & ":"
        If Items Is Nothing Then
            Select Case Kind
                Case "仓库", Set_info_OR_LB_Val.Info_Ck
                    Items = SysVal_Ck_Info.Select(Function(c) c.CkName).ToArray
                Case "备注", Set_info_OR_LB_Val.Info_Ywdjbz
                    Items = Read_Lb_List(Set_info_OR_LB_Val.Info_Ywdjbz)
                Case Set_info_OR_LB_Val.Info_jsfs
                    Items = SysVal_Jsfs_name
                Case Set_info_OR_LB_Val.Info_StoreName
                    Items = SysVal_Store_name
                Case Else
                    Items = Read_Lb_List(Kind)
            End Select
        End If
        For Each S As String In Items
            If S <> "" AndAlso Not cmblb.Items.Contains(S) Then cmblb.Items.Add(S)
        Next
        cmblb.Text = Default_Text & ""
    End Sub

    Private Sub btnok_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnok.Click
        If cmblb.Text.Trim = "" Then
            MsgBox("请先选择！")
            cmblb.Focus()
            Exit Sub
        End If
        DialogResult = DialogResult.OK
    End Sub
End Class
