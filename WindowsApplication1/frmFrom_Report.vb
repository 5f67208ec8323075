Option Compare Text
''' <summary>
''' 报告窗口: what an import or batch job did. The caller sets the title (LBmain) and the totals
''' (LB1, lb2), then one of the Disp_* members fills the grid (DGV) with the rows to look at.
''' </summary>
Public Class frmFrom_Report
    Inherits System.Windows.Forms.Form

    Friend LBmain As New Label
    Friend LB1 As New Label
    Friend lb2 As New Label
    Friend DGV As New DataGridView
    Friend WithEvents BtnClose As New Button

    Public Sub New()
        Me.Text = "报告"
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.ClientSize = New Size(640, 460)
        Dim PanTop As New Panel With {.Dock = DockStyle.Top, .Height = 80}
        LBmain.Font = New Font(Me.Font.FontFamily, 12, FontStyle.Bold)
        LBmain.SetBounds(12, 8, 600, 24)
        LB1.SetBounds(12, 36, 600, 18)
        lb2.SetBounds(12, 56, 600, 18)
        PanTop.Controls.AddRange({LBmain, LB1, lb2})
        Dim PanBottom As New Panel With {.Dock = DockStyle.Bottom, .Height = 44, .Width = Me.ClientSize.Width}
        BtnClose.Text = "&X 关闭"
        BtnClose.SetBounds(530, 8, 95, 28)
        BtnClose.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        BtnClose.DialogResult = DialogResult.Cancel
        PanBottom.Controls.Add(BtnClose)
        DGV.Dock = DockStyle.Fill
        DGV.ReadOnly = True
        DGV.AllowUserToAddRows = False
        DGV.AllowUserToDeleteRows = False
        DGV.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        Me.Controls.AddRange({DGV, PanTop, PanBottom})
        Me.CancelButton = BtnClose
    End Sub

    Private Sub BtnClose_Click(sender As Object, e As EventArgs) Handles BtnClose.Click
        Me.Close()
    End Sub

    ''' <summary>A table with the given columns (all text unless a type follows the name after a colon).</summary>
    Private Function New_Table(ParamArray Cols() As String) As DataTable
        Dim T As New DataTable
        For Each C As String In Cols
            Dim P() As String = C.Split(":"c)
            T.Columns.Add(P(0), If(P.Length > 1, Type.GetType("System." & P(1)), GetType(String)))
        Next
        Return T
    End Function

    Private Sub Show_Table(ByVal T As DataTable)
        DGV.DataSource = T
        DGV.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)
    End Sub

    ''' <summary>批量更新商品价格: the product codes and values that were not updated (both Nothing when all were).</summary>
    Public Sub Disp_Excel_in_err_list(ByVal Spbh() As String, ByVal Val() As Decimal)
        Dim T As DataTable = New_Table("序号:Int32", "商品编号", "单价或折扣:Decimal")
        If Spbh IsNot Nothing Then
            For i As Integer = 0 To Spbh.GetUpperBound(0)
                T.Rows.Add(i + 1, Spbh(i), Val(i))
            Next
        End If
        Show_Table(T)
    End Sub

    ''' <summary>Excel 导入单据的预览: rows 0..Rec_num of the read arrays.</summary>
    Public Sub Disp_Excel_Pre_Read(ByVal Rec_num As Integer, ByVal Spbh() As String, ByVal SL() As Decimal, ByVal Dj() As Decimal, ByVal ZK() As Decimal)
        Dim T As DataTable = New_Table("序号:Int32", "商品编号", "商品名称", "数量:Decimal", "单价:Decimal", "折扣:Decimal")
        Dim Sp As New Class_SP
        For i As Integer = 0 To Rec_num
            T.Rows.Add(i + 1, Spbh(i), Sp.Get_Sp_mc(Spbh(i)), SL(i), Dj(i), ZK(i))
        Next
        Show_Table(T)
    End Sub

    ''' <summary>阿里巴巴订单导入的预览: the orders read into Albb_DD_xls_info (0..Frm.Rec_num).</summary>
    Public Sub Disp_Excel_Albb_DD_Pre_Read(ByVal Frm As FrmFrom_xls_albb_dd_in)
        Dim T As DataTable = New_Table("序号:Int32", "订单编号", "订单时间", "客户编号", "客户名称", "地址", "电话", "手机", "联系人", "商品编号", "数量:Decimal", "单价:Decimal", "备注")
        For i As Integer = 0 To Frm.Rec_num
            With Albb_DD_xls_info(i)
                T.Rows.Add(i + 1, .ddbh, .ddsj.ToString(OC_format_DateTime), .khbh, .khmc, .khdz, .khdh, .khsj, .khlxr, .spbh, .sl, .dj, .bz)
            End With
        Next
        Show_Table(T)
    End Sub

    ''' <summary>批量增加会员/代金券的结果: the entries that were not added.</summary>
    Public Sub Disp_hyxx_add_mult_success(ByVal Err_List() As String)
        Show_Table(List_Table("增加失败的记录", Err_List))
    End Sub

    ''' <summary>批量增加会员的预览: the members about to be added.</summary>
    Public Sub Disp_hyxx_add_mult(ByVal Hy_List() As String)
        Show_Table(List_Table("会员信息", Hy_List))
    End Sub

    Private Function List_Table(ByVal Col As String, ByVal Items() As String) As DataTable
        Dim T As DataTable = New_Table("序号:Int32", Col)
        If Items IsNot Nothing Then
            For i As Integer = 0 To Items.GetUpperBound(0)
                T.Rows.Add(i + 1, Items(i))
            Next
        End If
        Return T
    End Function

    ''' <summary>导入报告: each failed entry with its row number in the source.</summary>
    Public Sub Disp_ret_report(ByVal Err_Text() As String, ByVal Err_Row() As Integer)
        Dim T As DataTable = New_Table("行号:Int32", "导入失败的内容")
        If Err_Text IsNot Nothing Then
            For i As Integer = 0 To Err_Text.GetUpperBound(0)
                T.Rows.Add(Err_Row(i), Err_Text(i))
            Next
        End If
        Show_Table(T)
    End Sub

    ''' <summary>赠送商品清单: entries 0..Num (the last is the 合计 row).</summary>
    Public Sub oem_赠品活动弹窗及相关报表_Disp_fqt_zssp(ByVal Num As Integer, ByVal Bh() As String, ByVal Sl() As Decimal, ByVal Dj() As Decimal, ByVal Je() As Decimal)
        Dim T As DataTable = New_Table("商品编号", "商品名称", "数量:Decimal", "单价:Decimal", "金额:Decimal")
        Dim Sp As New Class_SP
        For i As Integer = 0 To Num
            T.Rows.Add(Bh(i), If(Bh(i) = "合计", "", Sp.Get_Sp_mc(Bh(i))), Sl(i), Dj(i), Je(i))
        Next
        Show_Table(T)
    End Sub
End Class
