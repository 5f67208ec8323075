Option Compare Text
Imports WindowsApplication1.MyProg.Mdl_公共子程序

''' <summary>
''' 商品库存明细表: every stock move (库存动态表) of the period, for one warehouse or all, filtered
''' by the product search panel; the stock summary frmreport_spkchzb opens it with its own range,
''' warehouse and filter.
''' </summary>
Public Class frmreport_spkcmxb
    Inherits System.Windows.Forms.Form

    Friend WithEvents LBmain As New Label
    Friend WithEvents Pan_btn As New Panel
    Friend WithEvents BtnFind As New Button
    Friend WithEvents btnfind_sp As New Button
    Friend WithEvents BtnPrn As New Button
    Friend WithEvents Btnclose As New Button
    Friend WithEvents Pan_find As New Panel
    Friend WithEvents pandj As New Panel
    Friend WithEvents Pansp As New Panel
    Friend WithEvents DTPrq1 As New DateTimePicker
    Friend WithEvents DTPrq2 As New DateTimePicker
    Friend WithEvents cmbck As New ComboBox
    Friend WithEvents UC_find_windows_sp1 As New UC_find_windows_sp
    Friend WithEvents DGV As New DataGridView

    Dim CLass_Dgv As New Class_SQLRD_DT_DGV
    Dim Dt As New DataTable
    Dim Find_SP_Window_FLag As Boolean = False

    Public Sub New()
        InitializeComponent()
        If MyYgxx.Mdl_相关函数_员工.OC_Check_Ygqx("报表_商品库存汇总表\明细表", True, "") = False Then
            Me.Close()
        Else
            Fill_Uc_Find_windows_Sp(UC_find_windows_sp1)
        End If
    End Sub

    Private Sub InitializeComponent()
        Me.Text = "商品库存明细表"
        Me.Size = New Size(1000, 600)
        Pan_btn.Dock = DockStyle.Top : Pan_btn.Height = 40
        LBmain.Text = "商品库存明细表" : LBmain.Font = New Font(LBmain.Font.FontFamily, 14, FontStyle.Bold)
        LBmain.SetBounds(8, 8, 300, 26)
        Pan_btn.Controls.Add(LBmain)
        Dim X As Integer = 320
        For Each B As Button In {BtnFind, btnfind_sp, BtnPrn, Btnclose}
            B.SetBounds(X, 6, IIf(B Is btnfind_sp, 140, 70), 28) : X += B.Width + 6
            Pan_btn.Controls.Add(B)
        Next
        BtnFind.Text = "&F 统计" : btnfind_sp.Text = "增加商品筛选条件▼" : BtnPrn.Text = "&P 打印" : Btnclose.Text = "&X 关闭"

        pandj.Dock = DockStyle.Top : pandj.Height = 36
        Dim L As Integer = 8
        For Each C As Control In {DTPrq1, DTPrq2, cmbck}
            Dim Lb As New Label With {.Text = IIf(C Is DTPrq1, "起始时间:", IIf(C Is DTPrq2, "终止时间:", "仓库:")), .AutoSize = True, .Location = New Point(L, 12)}
            C.SetBounds(L + 66, 8, IIf(C Is cmbck, 120, 150), 22)
            pandj.Controls.Add(Lb)
            pandj.Controls.Add(C)
            L += 232
        Next
        cmbck.DropDownStyle = ComboBoxStyle.DropDownList
        For Each D As DateTimePicker In {DTPrq1, DTPrq2}
            D.Format = DateTimePickerFormat.Custom : D.CustomFormat = "yyyy-MM-dd HH:mm:ss"
        Next

        Pansp.Dock = DockStyle.Top : Pansp.Visible = False
        UC_find_windows_sp1.Location = New Point(0, 0)
        Pansp.Controls.Add(UC_find_windows_sp1)
        Pan_find.Dock = DockStyle.Top
        Pan_find.Controls.Add(Pansp)
        Pan_find.Controls.Add(pandj)
        Pan_find.Height = pandj.Height

        DGV.Dock = DockStyle.Fill
        DGV.AllowUserToAddRows = False
        DGV.ReadOnly = True
        DGV.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        Me.Controls.Add(DGV)
        Me.Controls.Add(Pan_find)
        Me.Controls.Add(Pan_btn)
        Me.CancelButton = Btnclose
    End Sub

    Private Sub me_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Find_SP_Window_FLag_SetAndRet = Find_SP_Window_FLag
    End Sub

    Private Sub my_Load(sender As Object, e As EventArgs) Handles Me.Load
        DTPrq1.Value = Get_ReportFind_Start_Date()
        DTPrq2.Value = Get_ReportFind_End_Date()
        Fill_Ck(cmbck, YwDj_Type.Bs_zsd, True, True, True)
    End Sub

    Private Sub BtnFind_Click(sender As Object, e As EventArgs) Handles BtnFind.Click
        Find_sp()
    End Sub

    ''' <summary>Lists the moves of the period: a positive quantity is a receipt, a negative one an issue.</summary>
    Public Sub Find_sp()
        Dim Para As New List(Of Object)
        Dim Sqlstr As String = "select 库存动态表.日期,库存动态表.单据编号,库存动态表.业务,库存动态表.单位名称,库存动态表.仓库,库存动态表.商品编号," &
            "新商品信息.条形码,新商品信息.商品名称,新商品信息.规格型号,新商品信息.单位,库存动态表.数量,库存动态表.单价,库存动态表.金额," &
            "库存动态表.成本金额,库存动态表.工号 from 库存动态表 left join 新商品信息 on 库存动态表.商品编号=新商品信息.商品编号" &
            " where 库存动态表.日期 between ? and ?"
        Para.Add(DTPrq1.Value) : Para.Add(DTPrq2.Value)
        If cmbck.Text <> "所有仓库" And cmbck.Text <> "" Then Sqlstr &= " and 库存动态表.仓库=?" : Para.Add(cmbck.Text)
        If Find_SP_Window_FLag Then Sqlstr &= " and " & UC_find_windows_sp1.Get_SQLstr("", cmbck.Text)
        Sqlstr &= " order by 库存动态表.商品编号,库存动态表.日期"
        Me.Cursor = Cursors.WaitCursor
        Try
            Dt = CNmain.RunSql_Para_Table(Sqlstr, Para.ToArray)
            Dt.Columns.Add("入库数量", GetType(Decimal)).SetOrdinal(Dt.Columns("数量").Ordinal)
            Dt.Columns.Add("出库数量", GetType(Decimal)).SetOrdinal(Dt.Columns("数量").Ordinal)
            For Each R As DataRow In Dt.Rows
                Dim Sl As Decimal = OC_DbFiledVal_Ret_DecimalVal(R("数量"))
                R("入库数量") = IIf(Sl >= 0, Sl, 0D)
                R("出库数量") = IIf(Sl < 0, -Sl, 0D)
            Next
            Dt.Columns.Remove("数量")
            CLass_Dgv.T_Dt = Dt
            CLass_Dgv.T_Dgv = DGV
            CLass_Dgv.T_Sumcol_Text = "单据编号"
            CLass_Dgv.T_Sumcol_hjcols = {"入库数量", "出库数量", "金额", "成本金额"}
            CLass_Dgv.T_Add_NO = True
            CLass_Dgv.T_RowHeadersVisible = False
            CLass_Dgv.T_table_Name = Me.Name & "." & DGV.Name
            CLass_Dgv.OC_DT_Add_SumRow(Nothing, Nothing, "", "")
            CLass_Dgv.OC_Dt_To_Dgv()
            Set_DGV_YgQx(DGV, {"成本金额"}, {"入库数量", "出库数量"})
        Catch ex As Exception
            MsgBox("统计出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub BtnPrn_Click(sender As Object, e As EventArgs) Handles BtnPrn.Click
        Dim fr As New frmprndgv(Me.DGV, Me.Name & "." & Me.DGV.Name, LBmain.Text, "起始时间:" & Me.DTPrq1.Text & vbCrLf & "终止时间:" & Me.DTPrq2.Text)
        If fr Is Nothing OrElse fr.IsDisposed <> False Then Exit Sub
        fr.ShowDialog()
        fr.Dispose()
    End Sub

    Private Sub Btnclose_Click(sender As Object, e As EventArgs) Handles Btnclose.Click
        Me.Close()
    End Sub

    Private Sub DGV_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DGV.ColumnHeaderMouseClick
        CLass_Dgv.DGVColumnHeaderMouseClick(e.ColumnIndex)
    End Sub

    ''' <summary>Opens the document of the move double-clicked (the sum row has none).</summary>
    Private Sub DGV_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGV.CellDoubleClick
        If e.RowIndex < 0 Then Exit Sub
        Dim Ywlx As String = OC_DbFiledVal_Ret_StrVal(DGV.Rows(e.RowIndex).Cells("业务").Value)
        If Ywlx = "" Then Exit Sub
        Look_YWDJ(Ywlx, OC_DbFiledVal_Ret_StrVal(DGV.Rows(e.RowIndex).Cells("单据编号").Value), False, False)
    End Sub

    Private Sub Find_SP_Windows_Disp()
        If Find_SP_Window_FLag = False Then
            btnfind_sp.Text = "增加商品筛选条件▼"
            Pansp.Visible = False
            Pan_find.Height = pandj.Height
        Else
            btnfind_sp.Text = "隐藏商品筛选条件▲"
            Pansp.Visible = True
            Pansp.Height = UC_find_windows_sp1.Top + UC_find_windows_sp1.Height
            Pan_find.Height = pandj.Height + Pansp.Height
        End If
    End Sub

    ''' <summary>Setting this also shows or hides the product filter panel; the filter applies only while it is shown.</summary>
    Public Property Find_SP_Window_FLag_SetAndRet As Boolean
        Get
            Return Find_SP_Window_FLag
        End Get
        Set(value As Boolean)
            Find_SP_Window_FLag = value
            Find_SP_Windows_Disp()
        End Set
    End Property

    Private Sub btnfind_sp_Click(sender As Object, e As EventArgs) Handles btnfind_sp.Click
        Find_SP_Window_FLag_SetAndRet = Not Find_SP_Window_FLag
    End Sub
End Class
