Option Compare Text
Imports WindowsApplication1.MyProg.Mdl_公共子程序

''' <summary>
''' 商品资料库：shows the products that the cloud library gave for a barcode (Disp_xx), lets the
''' user choose one and adds it as a new product; Add_Ret_spbh is then its product code. The
''' library's fields can be changed only when the caller allows editing; the category is always
''' chosen here, proposed by the 商品库 settings (frmset_lib).
''' </summary>
Public Class frmDoc_splib
    Inherits System.Windows.Forms.Form

    Public Add_Ret_spbh As String = ""

    Friend WithEvents Dgv As New DataGridView
    Friend TxtSpbh As New TextBox
    Friend TxtTxm As New TextBox
    Friend Txtspmc As New TextBox
    Friend TxtGgxh As New TextBox
    Friend CmbLb As New ComboBox
    Friend TxtDw As New TextBox
    Friend Txtlsj As New TextBox
    Friend Txtcd As New TextBox
    Friend Txtpp As New TextBox
    Friend Txtspjj As New TextBox
    Friend WithEvents BtnOk As New Button
    Friend WithEvents BtnCancel As New Button

    Sub New(ByVal edit_flag As Boolean)
        Me.Text = "商品资料库"
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.ClientSize = New Size(620, 470)
        Me.MinimizeBox = False
        Me.MaximizeBox = False
        Dgv.SetBounds(10, 10, 600, 150)
        Dgv.ReadOnly = True
        Dgv.AllowUserToAddRows = False
        Dgv.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        Dgv.MultiSelect = False
        Me.Controls.Add(Dgv)
        Dim Boxes() As Control = {TxtSpbh, TxtTxm, Txtspmc, TxtGgxh, CmbLb, TxtDw, Txtlsj, Txtcd, Txtpp, Txtspjj}
        Dim Names() As String = {"商品编号", "条形码", "商品名称", "规格型号", "类别", "单位", "零售价", "产地", "品牌", "商品简介"}
        For i As Integer = 0 To Boxes.GetUpperBound(0)
            Dim Lb As New Label With {.Text = Names(i), .AutoSize = True}
            Lb.Location = New Point(10 + (i Mod 2) * 305, 175 + (i \ 2) * 32)
            Boxes(i).SetBounds(85 + (i Mod 2) * 305, 172 + (i \ 2) * 32, 215, 23)
            Me.Controls.Add(Lb)
            Me.Controls.Add(Boxes(i))
            If TypeOf Boxes(i) Is TextBox Then CType(Boxes(i), TextBox).ReadOnly = Not edit_flag
        Next
        Txtspjj.Multiline = True
        Txtspjj.SetBounds(85, 332, 525, 80)
        Fill_Splb(CmbLb)
        BtnOk.Text = "增加商品"
        BtnOk.SetBounds(420, 430, 90, 28)
        BtnCancel.Text = "取消"
        BtnCancel.SetBounds(520, 430, 90, 28)
        BtnCancel.DialogResult = DialogResult.Cancel
        Me.Controls.AddRange(New Control() {BtnOk, BtnCancel})
        Me.AcceptButton = BtnOk
        Me.CancelButton = BtnCancel
    End Sub

    ''' <summary>Lists the library's products for the barcode and shows the first; False when there are none.</summary>
    Public Function Disp_xx(ByVal Txm As String, ByVal Dt As DataTable) As Boolean
        If Dt Is Nothing OrElse Dt.Rows.Count = 0 Then Return False
        Dgv.DataSource = Dt
        TxtSpbh.Text = Txm
        Disp_Row(Dt.Rows(0))
        Return True
    End Function

    Private Sub Disp_Row(ByVal Row As DataRow)
        TxtTxm.Text = OC_DbFiledVal_Ret_StrVal(Row("条形码"))
        Txtspmc.Text = OC_DbFiledVal_Ret_StrVal(Row("品名"))
        TxtGgxh.Text = OC_DbFiledVal_Ret_StrVal(Row("规格型号"))
        CmbLb.Text = Lib_Lb(OC_DbFiledVal_Ret_StrVal(Row("类别")))
        ' A product the library gives no unit gets the unit every new product starts with.
        TxtDw.Text = OC_DbFiledVal_Ret_StrVal(Row("单位"))
        If TxtDw.Text = "" Then TxtDw.Text = "个"
        Txtlsj.Text = OC_DbFiledVal_Ret_DecimalVal(Row("单价")).ToString(LOA_Str_dj_xsd)
        Txtcd.Text = OC_DbFiledVal_Ret_StrVal(Row("产地"))
        Txtpp.Text = OC_DbFiledVal_Ret_StrVal(Row("品牌"))
        Txtspjj.Text = OC_DbFiledVal_Ret_StrVal(Row("简介"))
    End Sub

    ''' <summary>The category the 商品库 settings give for the library's one.</summary>
    Private Function Lib_Lb(ByVal Lb As String) As String
        If LOC_Str_booklib_lb_set_local = "1" Then Return LOC_Str_booklib_default_splb
        If Lb = "" Then Return IIf(LOC_Str_booklib_lb_empty_set_default = "1", LOC_Str_booklib_default_splb, "")
        If Not Check_arr_samp_strval(SysVal_Splb_name, Lb) And LOC_Str_booklib_lb_no_samp_proc <> "newadd" Then Return LOC_Str_booklib_default_splb
        Return Lb
    End Function

    Private Sub Dgv_SelectionChanged(sender As Object, e As EventArgs) Handles Dgv.SelectionChanged
        If Dgv.CurrentRow Is Nothing Then Exit Sub
        Disp_Row(CType(Dgv.CurrentRow.DataBoundItem, DataRowView).Row)
    End Sub

    Private Sub BtnOk_Click(sender As Object, e As EventArgs) Handles BtnOk.Click
        If Not IsNumeric(Txtlsj.Text) Then
            MsgBox("零售价要求录入数字格式！", MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim SP As New Class_SP
        SP.SP_Init(SP.Spxx)
        SP.Spxx.Spbh = TxtSpbh.Text.Trim
        SP.Spxx.Txm = TxtTxm.Text.Trim
        SP.Spxx.Spmc = Txtspmc.Text.Trim
        SP.Spxx.Ggxh = TxtGgxh.Text.Trim
        SP.Spxx.Lb = CmbLb.Text.Trim
        SP.Spxx.Dw = TxtDw.Text.Trim
        SP.Spxx.Lsj = CDec(Txtlsj.Text)
        SP.Spxx.Cd = Txtcd.Text.Trim
        SP.Spxx.Pp = Txtpp.Text.Trim
        SP.Spxx.SPjj = Txtspjj.Text
        ' A new product has no serial numbers, member discounts, customer/supplier prices or store prices yet.
        ReDim SP.XLH(0)
        ReDim SP.Hyzk(0)
        ReDim SP.Pfdj(0)
        ReDim SP.Jhdj(0)
        ReDim SP.Storenamejg(0)
        If Not SP.SP_Add("增加商品", False) Then Exit Sub
        ' A category not yet among the product categories is added to them.
        If Not Check_arr_samp_strval(SysVal_Splb_name, SP.Spxx.Lb) Then
            CNmain.RunSql_Para("insert into 类别 (顺序,类别,类别层次,项目) values (0,?,1,'商品')", SP.Spxx.Lb)
            SysVal_read("商品")
        End If
        Add_Ret_spbh = SP.Spxx.Spbh
        Me.DialogResult = DialogResult.OK
    End Sub
End Class
