Option Compare Text
Imports WindowsApplication1.MyProg.Mdl_公共子程序

Partial Public Class FrmDOC
    Inherits System.Windows.Forms.Form

    ''' <summary>其它属性1（微商城分类）的列表 (类别 where 项目='其它属性1')，由 Fill_Qtsx1 重读。</summary>
    Private SysVal_Qtsx1_name() As String = New String() {}

    ''' <summary>重读其它属性1的列表并填入下拉框，保留下拉框里原有的文字。</summary>
    Private Sub Fill_Qtsx1(ByVal Cmb As ComboBox)
        SysVal_Qtsx1_name = Mdl_填充.Read_Lb_List(Set_info_OR_LB_Val.LB_Qtsx1)
        Dim Pre_Text As String = Cmb.Text
        Cmb.Items.Clear()
        For Each S As String In SysVal_Qtsx1_name
            ' Items.Contains compares with Equals, so empty names are skipped and exact duplicates
            ' are skipped, but names that differ only in letter case are both added.
            If S <> "" AndAlso Not Cmb.Items.Contains(S) Then Cmb.Items.Add(S)
        Next
        Cmb.Text = Pre_Text
    End Sub

    ''' <summary>读出一种基础信息的所有名称：门店名称取门店信息，其它取类别表里这个项目的列表。</summary>
    Private Function Read_info_RetTOarr(ByVal Info_Type As String) As String()
        ' Under Option Compare Text this match ignores letter case.
        If Info_Type = Set_info_OR_LB_Val.Info_StoreName Then
            ' The store list is reread before SysVal_Store_name is returned.
            Mdl_填充.SysVal_read("门店")
            Return SysVal_Store_name
        End If
        Return Mdl_填充.Read_Lb_List(Info_Type)
    End Function

    ''' <summary>整数：空白当作0；要求录入整数。</summary>
    Private Function Check_TextBox_To_Integer(ByVal Txt As TextBox) As Boolean
        If Txt.Text.Trim = "" Then Txt.Text = "0"
        ' OrElse keeps CDec off text that is not numeric. For example, "2.5" fails because Int
        ' gives 2, while "3.0" passes.
        If Not IsNumeric(Txt.Text) OrElse CDec(Txt.Text) <> Int(CDec(Txt.Text)) Then
            MsgBox("要求录入整数！", MsgBoxStyle.Information)
            Return False
        End If
        ' The text is rewritten without decimals, so "3.0" becomes "3".
        Txt.Text = CDec(Txt.Text).ToString("0")
        Return True
    End Function

End Class
