Option Compare Text
Imports WindowsApplication1.MyProg.Mdl_公共子程序

Partial Public Class FrmDoc_Tool_Chg
    Inherits System.Windows.Forms.Form

    ''' <summary>更改的是 _DGV 里所有商品（商品编号列）。</summary>
    Public Sub New(ByVal _DGV As DataGridView)
        InitializeComponent()
        ' The caller's grid is kept by reference, so every button reads the 商品编号 cells of whatever
        ' rows that grid holds when the button is clicked.
        DGV = _DGV
        ' BtnLb_GEt passes this to FrmLb, which then shows the product category list.
        Item_Type = "商品"
    End Sub

    Private Sub FrmDoc_Tool_Chg_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Fill_Splb(cmblb)
        ' Fill_Items clears each combo first and drops blank and repeated entries, so a source
        ' list with gaps or repeats still gives a clean drop-down.
        Fill_Items(cmbqtsx1, Mdl_填充.Read_Lb_List(Set_info_OR_LB_Val.LB_Qtsx1))
        Fill_Items(cmbgys, SysVal_Gysinfo.Select(Function(x) x.Mc))
        Mdl_填充.Fill_Pp(cmbPP)
        Mdl_填充.Fill_Cd(cmbCD)
        Mdl_填充.Fill_Dw(cmbdw)
        Fill_Items(cmbhjh, Mdl_填充.Read_Lb_List(Set_info_OR_LB_Val.Info_Sphjh_LC))
        ' The two discount names are also the column names that Chg_Field and the offset update
        ' write into, so these items double as column names.
        For Each Cmb As ComboBox In {cmbzk, cmbsouzk, cmbnewzk}
            Fill_Items(Cmb, {"零售折扣", "会员折扣"})
        Next
        ' The source list also offers 最后进货价 and 成本单价, which the target list below lacks, so
        ' btnchgdj can use them as a base but never overwrites them.
        Fill_Items(cmbdjsou, {"零售价", "会员价", "最低零售价", "批发价1", "批发价2", "批发价3", "进货价", "最后进货价", "成本单价", "促销价", "积分价"})
        Fill_Items(cmbdjnew, {"零售价", "会员价", "最低零售价", "批发价1", "批发价2", "批发价3", "进货价", "促销价", "积分价"})
        ' The member categories are read once when the form loads, taking the first column of each
        ' row; categories added later appear only after the form is reopened.
        Dim Hylb() As String = CNmain.RunSql_Para_Table("select 类别名称 from 会员类别 order by 类别名称").Rows.Cast(Of DataRow).Select(Function(r) OC_DbFiledVal_Ret_StrVal(r(0))).ToArray
        For Each Cmb As ComboBox In {cmbhylb, cmbsouhylb, cmbnewhylb}
            Fill_Items(Cmb, Hylb)
        Next
        Fill_Items(cmbfdjg_sou, SysVal_Store_name)
        Fill_Items(cmbfdjg_dsg, {"商品档案里的价格折扣"}.Concat(SysVal_Store_name))
        For Each Cmb As ComboBox In {cmbhjh_Storename, cmbhjh_Storename_copy}
            ' The fixed first entry comes before the store names; a store with the same name is
            ' dropped as a repeat, so index 0 below is always this entry.
            Fill_Items(Cmb, {"商品档案"}.Concat(SysVal_Store_name))
            Cmb.SelectedIndex = 0
        Next
    End Sub

    Private Sub Fill_Items(ByVal Cmb As ComboBox, ByVal Items As IEnumerable(Of String))
        ' Clearing first lets Fill_Items be called again on the same combo, as BtnLb_GEt does
        ' through Fill_Splb, without piling up old items.
        Cmb.Items.Clear()
        For Each S As String In Items
            ' In VB a Nothing string compares equal to "", so null entries are skipped too;
            ' Items.Contains uses ordinary equality, so names that differ only in letter case are
            ' both kept.
            If S <> "" AndAlso Not Cmb.Items.Contains(S) Then Cmb.Items.Add(S)
        Next
    End Sub

    ''' <summary>格式串的小数位数，如 "0.00" 为 2，"0.####" 为 4。</summary>
    Private Function Get_Xsd_lenger(ByVal Format_Str As String) As Integer
        ' Every character after the first dot is counted, whether it is a digit or #; "#,##0.00"
        ' has its dot at index 5, giving 8-5-1 = 2.
        Dim i As Integer = Format_Str.IndexOf(".")
        If i < 0 Then Return 0
        Return Format_Str.Length - i - 1
    End Function

    ''' <summary>表格里每个商品的商品编号依次交给 Work，然后提示操作完成；出错时停下并提示更改失败。</summary>
    Private Sub For_Each_Sp(ByVal Work As Action(Of String))
        Try
            ' Rows are changed one at a time; an exception ends the loop, and rows changed before
            ' it keep their new value.
            For ii As Integer = 0 To DGV.Rows.Count - 1
                ' A Nothing cell throws here when ToString is called, and that exception lands in
                ' the failure message.
                Work(DGV.Rows(ii).Cells("商品编号").Value.ToString)
            Next
            MsgBox("操作完成！", MsgBoxStyle.Information)
        Catch ex As Exception
            MessageBox.Show("更改失败！" & vbCrLf & ex.Message)
        End Try
    End Sub

    ''' <summary>表格里每个商品的 新商品信息.[Field] 设为 Val。</summary>
    Private Sub Chg_Field(ByVal Field As String, ByVal Val As Object)
        ' Only the value and the product code travel as parameters; the column name goes into the
        ' SQL text between brackets as given.
        For_Each_Sp(Sub(Spbh) CNmain.RunSql_Para("update 新商品信息 set [" & Field & "]=? where 商品编号=?", Val, Spbh))
    End Sub

    Private Sub btnchglb_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnchglb.Click
        If Check_arr_samp_strval(SysVal_Splb_name, cmblb.Text) = False Then
            MessageBox.Show("类别不存在,请重新选择!")
            cmblb.Focus()
            Exit Sub
        End If
        ' The check above runs before any row is touched, so an unknown category changes nothing.
        Chg_Field("类别", cmblb.Text)
    End Sub

    Private Sub BtnLb_GEt_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnLb_GEt.Click
        Dim lbForm As New FrmLb
        lbForm.Set_Item_Type = Item_Type
        lbForm.Allow_Edit = False
        If lbForm.ShowDialog = DialogResult.OK Then
            Fill_Splb(cmblb)
            ' The category list is refilled before the chosen entry is set, so the combo offers it
            ' as an item; on cancel the combo is left as it was.
            cmblb.Text = lbForm.Get_SelectNode_Text
        End If
        ' A form shown with ShowDialog is hidden, not disposed, when it closes, so it is disposed
        ' here after its result has been read.
        lbForm.Dispose()
        cmblb.Focus()
    End Sub

    ''' <summary>状态按钮：这个按钮的字段设为它旁边勾选框的值。</summary>
    Private Sub btnchg_zt_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnchg_zt_cx.Click, btnchg_zt_jf.Click, btnchg_zt_fd.Click, btnchg_zt_stop.Click, btnchg_zt_tj.Click, btnchg_zt_dx.Click
        For Each Zt In {Tuple.Create(btnchg_zt_cx, "促销商品", Chkcxsp_flag), Tuple.Create(btnchg_zt_jf, "积分商品", Chkjfsp_flag), Tuple.Create(btnchg_zt_fd, "返点商品", Chkfdsp_flag),
                        Tuple.Create(btnchg_zt_stop, "停用", Chkstop_flag), Tuple.Create(btnchg_zt_tj, "特价商品", Chktjsp_flag), Tuple.Create(btnchg_zt_dx, "代销商品", ChkDxsp_Flag)}
            ' Only the tuple whose button raised the click runs, so one click writes one field,
            ' setting it to that checkbox's Boolean.
            If sender Is Zt.Item1 Then Chg_Field(Zt.Item2, Zt.Item3.Checked)
        Next
    End Sub

    Private Sub btnchgzk_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnchgzk.Click
        If cmbzk.Text = "" Then
            MessageBox.Show("请先选择更改的折扣项目！")
            Exit Sub
        End If
        If Check_TextBox_To_ZK(txtchgzk_zk) = False Then txtchgzk_zk.Focus() : Exit Sub
        Chg_Field(cmbzk.Text, CDec(txtchgzk_zk.Text))
    End Sub

    ''' <summary>【新单价】=【原单价】乘以折扣，或【原单价】加上金额，按单价的小数位数四舍五入。</summary>
    Private Sub btnchgdj_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnchgdj.Click
        If cmbdjnew.Text = "" Or cmbdjsou.Text = "" Then
            MessageBox.Show("请先选择更改的单价项目！")
            Exit Sub
        End If
        Dim Txt As TextBox = IIf(optzk.Checked, txtchgdj_zk, txtchgdj_je)
        If Not IsNumeric(Txt.Text) Then
            MessageBox.Show("请录入数值!")
            Txt.Focus() : Exit Sub
        End If
        ' Only the factor must be non-negative; in amount mode a negative amount lowers the
        ' prices.
        If optzk.Checked And CDec(Txt.Text) < 0 Then
            MessageBox.Show("折扣要求不能小于0!")
            Txt.Focus() : Exit Sub
        End If
        Dim Op As String = IIf(optzk.Checked, "*", "+")
        ' The source and target may be the same column, so a price can be scaled in place; with
        ' source 12.34, factor 0.85 and "0.00", the target becomes round(10.489, 2) = 10.49, and
        ' in amount mode +2 gives 14.34.
        For_Each_Sp(Sub(Spbh) CNmain.RunSql_Para("update 新商品信息 set [" & cmbdjnew.Text & "]=round([" & cmbdjsou.Text & "]" & Op & "?," & Get_Xsd_lenger(LOA_Str_dj_xsd) & ") where 商品编号=?", CDec(Txt.Text), Spbh))
    End Sub

    ''' <summary>商品对应这个会员类别的折扣设为 Zk：没有记录时增加。</summary>
    Private Sub Hylb_Zk_Save(ByVal Spbh As String, ByVal Hylb As String, ByVal Zk As Decimal)
        ' An update count of 0 means the product has no row for this category yet, so one is
        ' inserted; when a row exists it is changed in place and nothing is inserted.
        If CNmain.RunSql_Para("update sp会员折扣 set 折扣=? where 商品编号=? and 会员类别=?", Zk, Spbh, Hylb) = 0 Then
            CNmain.RunSql_Para_Insert("sp会员折扣", "商品编号,会员类别,折扣", Spbh, Hylb, Zk)
        End If
    End Sub

    Private Sub btnchghylbzk_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnchghylbzk.Click
        If cmbhylb.Text = "" Then
            MessageBox.Show("请先选择会员类别！")
            Exit Sub
        End If
        If Check_TextBox_To_ZK(txtchghylb_zk) = False Then txtchghylb_zk.Focus() : Exit Sub
        For_Each_Sp(Sub(Spbh) Hylb_Zk_Save(Spbh, cmbhylb.Text, CDec(txtchghylb_zk.Text)))
    End Sub

    ''' <summary>【新会员类别】的折扣 =【原会员类别】的折扣加上录入的值。</summary>
    Private Sub btnchghylbzk_add_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnchghylbzk_add.Click
        If cmbnewhylb.Text = "" Or cmbsouhylb.Text = "" Then
            MessageBox.Show("请先选择会员类别！")
            Exit Sub
        End If
        Dim addzk As Decimal = 0
        If txtchghylb_addzk.Text <> "" Then
            If Not IsNumeric(txtchghylb_addzk.Text) Then
                MessageBox.Show("请录入数值!")
                Exit Sub
            End If
            addzk = CDec(txtchghylb_addzk.Text)
        End If
        Dim Sp As New Class_SP
        ' The source discount is read separately for each product before the target is saved; with
        ' a source discount of 0.9 and an entered -0.05 the target becomes 0.85, and if both
        ' combos name the same category its discount is simply shifted.
        For_Each_Sp(Sub(Spbh) Hylb_Zk_Save(Spbh, cmbnewhylb.Text, Sp.SP_Read_HyLB_ZK(Spbh, cmbsouhylb.Text) + addzk))
    End Sub
End Class
