Option Compare Text
''' <summary>
''' 录入单据时商品不存在，在这里简单地新增一个商品并录入本行：编号、名称、规格、类别、单位、价格，
''' 以及数量、单价（Dj_Visible）、折扣（Zk_Visible）、备注（Bz_Visible）。确定后商品存入档案，
''' 本行放在 Ret_Input_Val(0) 里返回 OK，由录入控件加入单据。
''' </summary>
Public Class frmdoc_yw_newadd
    Inherits Form

    ''' <summary>
    ''' The field entry boxes. The constructor places them in pairs, two per row, and Btnok_Click
    ''' reads them back by these names.
    ''' </summary>
    Friend TxtSpbh As New TextBox, TxtTxm As New TextBox, Txtspmc As New TextBox, TxtGgxh As New TextBox
    Friend CmbLb As New ComboBox, CmbDw As New ComboBox
    Friend Txtlsj As New TextBox, Txtjhj As New TextBox
    Friend Txtsl As New TextBox, Txtdj As New TextBox, Txtzk As New TextBox, Txtbz As New TextBox
    Friend WithEvents Btnok As New Button
    Friend WithEvents Btncancel As New Button
    ''' <summary>
    ''' Document type passed to the constructor; Btnok_Click only uses it to prefix the log entry.
    ''' </summary>
    Private Cur_DjType As String

    ''' <summary>
    ''' Spbh pre-fills 商品编号. The three Visible flags enable or disable the 单价, 折扣 and 备注 boxes, and
    ''' disabled boxes still return their default values.
    ''' </summary>
    Sub New(ByVal DjType As String, ByVal Dwbh As String, ByVal Spbh As String, ByVal CkName As String,
            ByVal Dj_Visible As Boolean, ByVal Zk_Visible As Boolean, ByVal Bz_Visible As Boolean)
        Cur_DjType = DjType
        Me.Text = "新增商品"
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.MaximizeBox = False : Me.MinimizeBox = False
        Me.ClientSize = New Size(520, 300)
        ' Y is the top of the current row, and Add_Row moves it down 35 on each call. The six rows
        ' therefore sit at 15, 50, 85, 120, 155 and 190, and the buttons at 250 stay clear of the
        ' last 20-pixel-high row.
        Dim Y As Integer = 15
        Add_Row("商品编号:", TxtSpbh, "条形码:", TxtTxm, Y)
        Add_Row("商品名称:", Txtspmc, "规格型号:", TxtGgxh, Y)
        Add_Row("类别:", CmbLb, "单位:", CmbDw, Y)
        Add_Row("零售价:", Txtlsj, "进货价:", Txtjhj, Y)
        ' On a Pd_zsd document the quantity label reads 盘点数量; every other type shows 数量.
        Add_Row(IIf(DjType = YwDj_Type.Pd_zsd, "盘点数量:", "数量:"), Txtsl, "单价:", Txtdj, Y)
        Add_Row("折扣:", Txtzk, "备注:", Txtbz, Y)
        ' A disabled box keeps its default, so 单价 0 or 折扣 1 still reaches Ret_Input_Val.
        Txtdj.Enabled = Dj_Visible
        Txtzk.Enabled = Zk_Visible
        Txtbz.Enabled = Bz_Visible
        ' The combos keep the default DropDown style, so a category or unit not in the filled list
        ' can still be typed. A new category is added to 类别 after saving.
        Mdl_填充.Fill_Splb(CmbLb)
        Mdl_填充.Fill_Dw(CmbDw)
        TxtSpbh.Text = Spbh
        CmbDw.Text = "个"
        ' The defaults are numbers formatted with the price and discount formats, so an untouched
        ' form passes the IsNumeric check.
        Txtlsj.Text = 0.ToString(LOA_Str_dj_xsd)
        Txtjhj.Text = 0.ToString(LOA_Str_dj_xsd)
        Txtsl.Text = "1"
        Txtdj.Text = 0.ToString(LOA_Str_dj_xsd)
        Txtzk.Text = 1.ToString(OC_format_ZK_Xsd)
        Btnok.Text = "&S 确定" : Btnok.SetBounds(290, 250, 100, 35)
        Btncancel.Text = "&C 取消" : Btncancel.SetBounds(405, 250, 100, 35)
        ' Only Cancel carries a DialogResult. Btnok closes the dialog only when its handler sets
        ' OK after a successful save, so a failed check or save leaves the form open.
        Btncancel.DialogResult = DialogResult.Cancel
        Me.Controls.AddRange(New Control() {Btnok, Btncancel})
        Me.AcceptButton = Btnok
        Me.CancelButton = Btncancel
    End Sub

    ''' <summary>
    ''' Labels sit at x 15 or 270, 3 pixels lower so their text lines up with the 160-wide controls
    ''' at x 85 or 345. Y is ByRef so consecutive calls stack the rows.
    ''' </summary>
    Private Sub Add_Row(ByVal Text1 As String, ByVal C1 As Control, ByVal Text2 As String, ByVal C2 As Control, ByRef Y As Integer)
        Me.Controls.Add(New Label With {.Text = Text1, .AutoSize = True, .Location = New Point(15, Y + 3)})
        C1.SetBounds(85, Y, 160, 20)
        Me.Controls.Add(C1)
        Me.Controls.Add(New Label With {.Text = Text2, .AutoSize = True, .Location = New Point(270, Y + 3)})
        C2.SetBounds(345, Y, 160, 20)
        Me.Controls.Add(C2)
        Y += 35
    End Sub

    Private Sub Btnok_Click(sender As Object, e As EventArgs) Handles Btnok.Click
        ' The five boxes are checked in this order. The first non-numeric box gets the focus and
        ' nothing is saved.
        For Each T As TextBox In New TextBox() {Txtlsj, Txtjhj, Txtsl, Txtdj, Txtzk}
            If Not IsNumeric(T.Text) Then
                MsgBox("价格、数量、折扣要求录入数字格式！", MsgBoxStyle.Information)
                T.Focus()
                Exit Sub
            End If
        Next
        ' SP_Init resets Spxx to its defaults before the typed fields overwrite it.
        Dim SP As New Class_SP
        SP.SP_Init(SP.Spxx)
        SP.Spxx.Spbh = TxtSpbh.Text.Trim
        SP.Spxx.Txm = TxtTxm.Text.Trim
        SP.Spxx.Spmc = Txtspmc.Text.Trim
        SP.Spxx.Ggxh = TxtGgxh.Text.Trim
        SP.Spxx.Lb = CmbLb.Text.Trim
        SP.Spxx.Dw = CmbDw.Text.Trim
        SP.Spxx.Lsj = CDec(Txtlsj.Text)
        SP.Spxx.Jhj = CDec(Txtjhj.Text)
        ' 新商品还没有序列号、会员折扣、往来单位单价和分店价格。
        ReDim SP.XLH(0)
        ReDim SP.Hyzk(0)
        ReDim SP.Pfdj(0)
        ReDim SP.Jhdj(0)
        ReDim SP.Storenamejg(0)
        ' If SP_Add fails, DialogResult stays unset and the dialog remains open for correction.
        If Not SP.SP_Add("增加商品", True) Then Exit Sub
        ' A typed category not found in SysVal_Splb_name is inserted into 类别 with 顺序 0 and level 1
        ' under 商品. SysVal_read then reloads the values, so the next new goods item sees the
        ' category.
        If Not Check_arr_samp_strval(SysVal_Splb_name, SP.Spxx.Lb) Then
            CNmain.RunSql_Para("insert into 类别 (顺序,类别,类别层次,项目) values (0,?,1,'商品')", SP.Spxx.Lb)
            SysVal_read("商品")
        End If
        Sysrec_Add(Now, OC_Curr_Gh, Cur_DjType & "-录入时新增商品-编号:" & SP.Spxx.Spbh & ",品名:" & SP.Spxx.Spmc)
        ' Ret_Input_Val is resized to exactly one line. The caller reads it after OK, with
        ' Sou_Text set to the new code.
        ReDim Ret_Input_Val(0)
        Ret_Input_Val(0).spbh = SP.Spxx.Spbh
        Ret_Input_Val(0).sl = CDec(Txtsl.Text)
        Ret_Input_Val(0).Dj = CDec(Txtdj.Text)
        Ret_Input_Val(0).Zk = CDec(Txtzk.Text)
        Ret_Input_Val(0).Bz = Txtbz.Text
        Ret_Input_Val(0).Sou_Text = SP.Spxx.Spbh
        Me.DialogResult = DialogResult.OK
    End Sub
End Class
