Option Compare Text
Imports WindowsApplication1.MyVal
''' <summary>
''' 按条件筛选导入商品: lists the products of a category and/or matching a keyword (optionally
''' only those in stock in the warehouse); OK takes every listed product, its quantity being its
''' stock in the warehouse or the quantity typed. Price and discount are left to the document
''' (Con_NotVal).
''' </summary>
Public Class frmselect_sp
    Inherits Form

    ''' <summary>
    ''' Stays -1 until an import; afterwards it is the last index of the arrays below, not their
    ''' count.
    ''' </summary>
    Public Rec_num As Integer = -1
    ''' <summary>
    ''' Parallel arrays: index i in each describes the same product line.
    ''' </summary>
    Public Spbh() As String, SL() As Decimal, Dj() As Decimal, ZK() As Decimal, Sou_Text() As String
    Public cmblb As New ComboBox, Txtfind As New TextBox, TxtSL As New TextBox
    Public chkkc As New CheckBox, optkcsl As New RadioButton, optsl As New RadioButton
    Public DGV As New DataGridView
    Public WithEvents BtnFind As New Button, BtnOk As New Button, Btnclose As New Button
    Private Ck As String

    Public Sub New(ByVal DjType As String, ByVal Ckname As String)
        Ck = Ckname
        Text = "按条件筛选导入商品 - " & DjType
        StartPosition = FormStartPosition.CenterScreen
        ClientSize = New Size(760, 460)
        Dim Pan As New Panel With {.Dock = DockStyle.Top, .Height = 75}
        Pan.Controls.Add(New Label With {.Text = "类别:", .Location = New Point(10, 12), .AutoSize = True})
        cmblb.SetBounds(55, 9, 150, 22)
        Fill_Splb(cmblb)
        ' "所有类别" is inserted at the top after the real categories and is treated by BtnFind_Click
        ' as no category filter.
        cmblb.Items.Insert(0, "所有类别")
        cmblb.Text = "所有类别"
        Pan.Controls.Add(New Label With {.Text = "关键字:", .Location = New Point(215, 12), .AutoSize = True})
        Txtfind.SetBounds(270, 9, 150, 22)
        chkkc.Text = "只选仓库【" & Ckname & "】有库存的商品" : chkkc.SetBounds(430, 9, 230, 22)
        ' Both option buttons sit on the same panel, so choosing one clears the other. Stock
        ' quantity is the default.
        optkcsl.Text = "数量取当前仓库库存" : optkcsl.SetBounds(10, 42, 160, 22) : optkcsl.Checked = True
        optsl.Text = "数量:" : optsl.SetBounds(180, 42, 60, 22)
        TxtSL.SetBounds(245, 42, 70, 22) : TxtSL.Text = "1"
        BtnFind.Text = "查找" : BtnFind.SetBounds(500, 40, 75, 28)
        BtnOk.Text = "导入" : BtnOk.SetBounds(585, 40, 75, 28)
        Btnclose.Text = "取消" : Btnclose.SetBounds(670, 40, 75, 28) : Btnclose.DialogResult = DialogResult.Cancel
        Pan.Controls.AddRange(New Control() {cmblb, Txtfind, chkkc, optkcsl, optsl, TxtSL, BtnFind, BtnOk, Btnclose})
        DGV.Dock = DockStyle.Fill
        DGV.ReadOnly = True
        DGV.AllowUserToAddRows = False
        DGV.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
        Controls.Add(DGV)
        Controls.Add(Pan)
        ' Enter runs a search; importing needs the 导入 button.
        AcceptButton = BtnFind
        CancelButton = Btnclose
    End Sub

    Private Sub BtnFind_Click(sender As Object, e As EventArgs) Handles BtnFind.Click
        ' The stock subquery is limited to this warehouse. The left join keeps products with no
        ' stock record there, leaving 当前仓库库存 empty. The three ? marks take the warehouse, then 删除
        ' and 停用 as False.
        Dim Sql As String = "select sp.商品编号,sp.条形码,sp.商品名称,sp.规格型号,sp.单位,sp.类别,ck.数量 as 当前仓库库存 from 新商品信息 sp left join (select 商品编号,数量 from wj仓库 where 仓库=?) ck on sp.商品编号=ck.商品编号 where sp.删除=? and sp.停用=?"
        ' Concatenating "" turns a Nothing warehouse name into an empty string.
        Dim Paras As New List(Of Object) From {Ck & "", False, False}
        If cmblb.Text <> "" And cmblb.Text <> "所有类别" Then
            Sql &= " and sp.类别=?" : Paras.Add(cmblb.Text)
        End If
        If Trim(Txtfind.Text) <> "" Then
            Sql &= " and (sp.商品编号 like ? or sp.商品名称 like ? or sp.条形码 like ?)"
            ' The same keyword fills the three placeholders for code, name and barcode.
            For i As Integer = 1 To 3
                Paras.Add("%" & Trim(Txtfind.Text) & "%")
            Next
        End If
        ' Products without a stock record have a null quantity, which fails >0 and is dropped
        ' along with zero or negative stock.
        If chkkc.Checked Then Sql &= " and ck.数量>0"
        Try
            DGV.DataSource = CNmain.RunSql_Para_Table(Sql & " order by sp.商品编号", Paras.ToArray)
        Catch ex As Exception
            MsgBox("查找商品出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub BtnOk_Click(sender As Object, e As EventArgs) Handles BtnOk.Click
        ' Before any search the grid is empty, so nothing can be imported.
        If DGV.Rows.Count = 0 Then
            MessageBox.Show("没有商品可以导入，请先查找！")
            Exit Sub
        End If
        ' The typed quantity is checked only when it will be used.
        If optsl.Checked And IsNumeric(TxtSL.Text) = False Then
            MessageBox.Show("数量要求录入数字！")
            Exit Sub
        End If
        ' Every listed row is imported, not only the selected ones.
        Rec_num = DGV.Rows.Count - 1
        ReDim Spbh(Rec_num), SL(Rec_num), Dj(Rec_num), ZK(Rec_num), Sou_Text(Rec_num)
        For i As Integer = 0 To Rec_num
            Spbh(i) = OC_DbFiledVal_Ret_StrVal(DGV.Rows(i).Cells("商品编号").Value)
            ' With a typed 2, every line gets quantity 2; otherwise each line gets its own stock
            ' figure from the grid.
            SL(i) = IIf(optsl.Checked, CDec(Val(TxtSL.Text)), OC_DbFiledVal_Ret_DecimalVal(DGV.Rows(i).Cells("当前仓库库存").Value))
            ' Con_NotVal leaves price and discount for the receiving document to decide.
            Dj(i) = Con_NotVal
            ZK(i) = Con_NotVal
            Sou_Text(i) = Spbh(i)
        Next
        DialogResult = DialogResult.OK
    End Sub
End Class
