Option Compare Text

''' <summary>
''' A document of money paid in advance (预付款单 Frmfk_yf to a supplier, 预收款单 frmsk_ys from a
''' customer). Saving writes the document with its line and 出入金记录 and adds the amount to the
''' party's 总预付 / 总预收, so what is owed drops by it. Opened for a document sent in from the
''' mini-program (load_wxxcx_dj), that document is deleted once this one is saved. Prn_Dj prints
''' it (frmset_prn tries the template). The party is a supplier or a customer (Dj_Dw).
''' </summary>
Public MustInherit Class Frm_Yk_Dj
    Inherits Form

    Public Txtdjbh As New TextBox With {.ReadOnly = True, .Width = 150}
    Public DTPrq As New DateTimePicker With {.Width = 150, .Format = DateTimePickerFormat.Custom, .CustomFormat = "yyyy-MM-dd HH:mm:ss"}
    Public lbqk As New Label With {.AutoSize = True}
    Public txtje As New TextBox With {.Width = 150}
    Public cmbjsfs As New ComboBox With {.Width = 150, .DropDownStyle = ComboBoxStyle.DropDownList}
    Public cmbdjbz As New ComboBox With {.Width = 400}
    Public WithEvents BtnSave As New Button With {.Text = "&S 保存", .Width = 90}
    Public WithEvents BtnPrn As New Button With {.Text = "&P 打印", .Width = 90}
    Public WithEvents Btnclose As New Button With {.Text = "&X 关闭", .Width = 90}
    ''' <summary>The mini-program document this one is made from ("" when entered by hand).</summary>
    Public wxxcx_in_djbh As String = ""
    ''' <summary>The party: the supplier or the customer.</summary>
    Private Dw As Dj_Dw
    ''' <summary>The names in the texts: the amount's (预付金额, 预收金额), what is owed (应付账款, 应收账款).</summary>
    Private Je_Name, Qk_Name As String

    ''' <summary>The document type (YwDj_Type.Yfkd, Yskd).</summary>
    Protected MustOverride ReadOnly Property Djtype As String
    ''' <summary>The document's template file (a print setting).</summary>
    Protected MustOverride ReadOnly Property Prn_File As String
    ''' <summary>What is owed between the party and the shop now.</summary>
    Protected MustOverride Function Dw_Qk(ByVal Bh As String) As Decimal
    ''' <summary>Writes document Djbh of Je from party Bh with its line and the party's amounts; False when it failed.</summary>
    Protected MustOverride Function Dj_Add(ByVal Djbh As String, ByVal Bh As String, ByVal Je As Decimal) As Boolean

    ''' <summary>
    ''' Lays the window out with the party Dw; Check_Qx_Flag: the employee must hold Qx,
    ''' else the window closes. Qk_Name labels what is owed (应付账款, 应收账款).
    ''' </summary>
    Protected Sub Init_Yk(ByVal Title As String, ByVal Dw As Dj_Dw, ByVal Je_Name As String, ByVal Qk_Name As String, ByVal Qx As String, ByVal Check_Qx_Flag As Boolean)
        Me.Dw = Dw : Me.Je_Name = Je_Name : Me.Qk_Name = Qk_Name
        Text = Title
        StartPosition = FormStartPosition.CenterScreen
        ClientSize = New Size(620, 260)
        Dim Pan As New TableLayoutPanel With {.Dock = DockStyle.Fill, .ColumnCount = 2, .Padding = New Padding(10)}
        For Each P As Object() In {New Object() {"单据编号:", Txtdjbh}, New Object() {"日期:", DTPrq}, New Object() {"", Dw.Ctl}, New Object() {"", lbqk},
                                   New Object() {Je_Name & ":", txtje}, New Object() {"结算方式:", cmbjsfs}, New Object() {"备注:", cmbdjbz}}
            Pan.Controls.Add(New Label With {.Text = P(0), .AutoSize = True, .Anchor = AnchorStyles.Left})
            Pan.Controls.Add(P(1))
        Next
        Dim Btn_Pan As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .Height = 36}
        Btn_Pan.Controls.AddRange(New Control() {BtnSave, BtnPrn, Btnclose})
        Controls.Add(Pan)
        Controls.Add(Btn_Pan)
        If Check_Qx_Flag Then
            If Not MyYgxx.Mdl_相关函数_员工.OC_Check_Ygqx(Qx, True, "") Then Close()
        End If
    End Sub

    Private Sub Frm_Yk_Dj_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dw.Fill(Sub() Disp_Qk())
        Fill_JSFS(cmbjsfs, Djtype, False)
        Fill_Ywdjbz(cmbdjbz)
    End Sub

    ''' <summary>Shows what is owed with the chosen party now.</summary>
    Private Sub Disp_Qk()
        Dim Bh As String = Dw.Bh()
        lbqk.Text = IIf(Bh = "", "", Qk_Name & ":" & Dw_Qk(Bh).ToString(LOA_Str_dj_xsd))
    End Sub

    ''' <summary>Fills the document from a mini-program one (number, party, warehouse, amount, remark).</summary>
    Public Sub load_wxxcx_dj(ByVal djbh As String, ByVal dwbh As String, ByVal ckname As String, ByVal hjje As Decimal, ByVal bz As String)
        wxxcx_in_djbh = djbh
        Dw.SetBh(dwbh)
        txtje.Text = hjje.ToString
        cmbdjbz.Text = bz
    End Sub

    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click
        Dim Bh As String = Dw.Bh()
        If Not Dw.Exists(Bh) Then
            MessageBox.Show("请选择一个已存在的" & Dw.Name & "！")
            Exit Sub
        End If
        If Not IsNumeric(txtje.Text) OrElse CDec(txtje.Text) <= 0 Then
            MessageBox.Show("请输入" & Je_Name & "！")
            Exit Sub
        End If
        Dim Je As Decimal = je_to_zero(CDec(txtje.Text))
        Dim Djbh As String = Dw.Save_Dj(Text, Djtype, Bh, Je, wxxcx_in_djbh, Function(D) Dj_Add(D, Bh, Je))
        If Djbh = "" Then Exit Sub
        Txtdjbh.Text = Djbh
        BtnSave.Enabled = False
        Disp_Qk()
        MessageBox.Show(Text & "已保存！单号:" & Djbh)
    End Sub

    ''' <summary>
    ''' Prints the document with its template (PrinterName "" lets the user pick the printer);
    ''' with Edit_Flag the template FrxFilename is opened for design instead.
    ''' </summary>
    Public Sub Prn_Dj(ByVal PrinterName As String, ByVal Edit_Flag As Boolean, ByVal FrxFilename As String)
        Prn_Frx_Dj(Prn_File, PrinterName, Edit_Flag, FrxFilename,
                   Function() {New String() {"业务类型", Djtype}, New String() {"单据编号", Txtdjbh.Text}, New String() {"日期", DTPrq.Value.ToString(OC_format_DateTime)},
                               New String() {Dw.Name & "编号", Dw.Bh()}, New String() {Dw.Name & "名称", Dw.Mc()}, New String() {"金额", txtje.Text},
                               New String() {"结算方式", cmbjsfs.Text}, New String() {"经手人", OC_Curr_Gh}, New String() {"门店名称", OC_Curr_StoreName}, New String() {"备注", cmbdjbz.Text}},
                   Nothing,
                   Sub(Ds)
                       Dim Dt_Dw As New DataTable With {.TableName = Dw.Name & "信息"} : Ds.Tables.Add(Dt_Dw)
                       Dw.Prn_Fill(Dt_Dw, Dw.Bh())
                   End Sub)
    End Sub

    Private Sub BtnPrn_Click(sender As Object, e As EventArgs) Handles BtnPrn.Click
        If Txtdjbh.Text = "" Then
            MessageBox.Show("请先保存单据！")
            Exit Sub
        End If
        Prn_Dj("", False, "")
    End Sub

    Private Sub Btnclose_Click(sender As Object, e As EventArgs) Handles Btnclose.Click
        Close()
    End Sub
End Class
