Option Compare Text

''' <summary>
''' 会员充值: tops up a member card. 保存 writes the 会员充值单 through Class_hy.Hy_CZ (卡内余额 grows
''' by 充值金额 + 赠送金额) and the money taken in (充值金额, by the chosen 结算方式) to 出入金记录,
''' in one transaction. Prn_Dj prints it (frmset_prn tries the template with it).
''' </summary>
Public Class frmhyxx_hycz
    Inherits Form

    ''' <summary>
    ''' Read-only. It is filled only after a successful save, from the number left in HYCZD.djbh.
    ''' </summary>
    Public Txtdjbh As New TextBox With {.ReadOnly = True, .Width = 150}
    ''' <summary>
    ''' The custom format keeps the time of day as well as the date.
    ''' </summary>
    Public DTPrq As New DateTimePicker With {.Width = 150, .Format = DateTimePickerFormat.Custom, .CustomFormat = "yyyy-MM-dd HH:mm:ss"}
    Public txthykh As New TextBox With {.Width = 150}
    Public WithEvents BtnSelect_hykh As New Button With {.Text = "查找", .Width = 60}
    Public lbhyxx As New Label With {.AutoSize = True}
    Public txtczje As New TextBox With {.Width = 150}
    ''' <summary>
    ''' Starts at 0 so that a top-up without a gift still passes the numeric check.
    ''' </summary>
    Public txtzsje As New TextBox With {.Width = 150, .Text = "0"}
    ''' <summary>
    ''' DropDownList limits the choice to the methods Fill_JSFS loads.
    ''' </summary>
    Public cmbjsfs As New ComboBox With {.Width = 150, .DropDownStyle = ComboBoxStyle.DropDownList}
    Public cmbbz As New ComboBox With {.Width = 300}
    Public WithEvents BtnSave As New Button With {.Text = "&S 保存", .Width = 90}
    Public WithEvents BtnNew As New Button With {.Text = "&N 新单", .Width = 90}
    Public WithEvents BtnPrn As New Button With {.Text = "&P 打印", .Width = 90}
    Public WithEvents Btnclose As New Button With {.Text = "&X 关闭", .Width = 90}
    ''' <summary>
    ''' Holds the member most recently read and the HYCZD record. Disp_Hyxx, BtnSave_Click and the
    ''' lookup button share it.
    ''' </summary>
    Private HY As New Class_hy

    ''' <summary>Check_Qx_Flag: the employee must hold 会员充值, else the window closes.</summary>
    Public Sub New(ByVal Check_Qx_Flag As Boolean)
        Text = "会员充值"
        StartPosition = FormStartPosition.CenterScreen
        ClientSize = New Size(560, 300)
        Dim Pan As New TableLayoutPanel With {.Dock = DockStyle.Fill, .ColumnCount = 3, .Padding = New Padding(10)}
        ' Each row has three cells: a label, a control, and a third cell. The third cell is the
        ' row's last element when it has three (the 查找 button on the card row); otherwise it is an
        ' empty label, which keeps the three-column grid aligned.
        For Each P As Object() In {New Object() {"单据编号:", Txtdjbh}, New Object() {"日期:", DTPrq}, New Object() {"会员卡号:", txthykh, BtnSelect_hykh},
                                   New Object() {"", lbhyxx}, New Object() {"充值金额:", txtczje}, New Object() {"赠送金额:", txtzsje},
                                   New Object() {"结算方式:", cmbjsfs}, New Object() {"备注:", cmbbz}}
            Pan.Controls.Add(New Label With {.Text = P(0), .AutoSize = True, .Anchor = AnchorStyles.Left})
            Pan.Controls.Add(P(1))
            Pan.Controls.Add(IIf(P.Length > 2, P(P.Length - 1), New Label))
        Next
        Dim Btn_Pan As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .Height = 36}
        Btn_Pan.Controls.AddRange(New Control() {BtnSave, BtnNew, BtnPrn, Btnclose})
        Controls.Add(Pan)
        Controls.Add(Btn_Pan)
        If Check_Qx_Flag Then
            ' Without the 会员充值 right, the form is closed from the constructor.
            If Not MyYgxx.Mdl_相关函数_员工.OC_Check_Ygqx("会员充值", True, "") Then Close()
        End If
    End Sub

    Private Sub frmhyxx_hycz_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Fill_JSFS(cmbjsfs, YwDj_Type.Hycz, False)
        Fill_Ywdjbz(cmbbz)
        ' The date can be changed only by an employee who holds the right to change a document's
        ' date.
        If Not MyYgxx.Mdl_相关函数_员工.OC_Check_Ygqx("录入单据时制单日期允许更改", False, "") Then DTPrq.Enabled = False
        ' Printing stays off until a top-up has been saved.
        BtnPrn.Enabled = False
        Disp_Hyxx()
        ' The member line refreshes each time the card box loses focus.
        AddHandler txthykh.Leave, Sub() Disp_Hyxx()
    End Sub

    ''' <summary>Shows the name and balance of the card typed.</summary>
    Private Sub Disp_Hyxx()
        ' An empty card skips the lookup. An unknown card clears the line instead of keeping the
        ' previous member.
        If txthykh.Text <> "" AndAlso HY.HY_Read(txthykh.Text, False) Then
            lbhyxx.Text = "姓名:" & HY.Hyxx.Xm & "  卡内余额:" & HY.Hyxx.Knye.ToString(LOA_Str_dj_xsd)
        Else
            lbhyxx.Text = ""
        End If
    End Sub

    Private Sub BtnSelect_hykh_Click(sender As Object, e As EventArgs) Handles BtnSelect_hykh.Click
        ' This form always uses 综合查询, so a partial card, name or phone can all be looked up.
        txthykh.Text = HY.Get_Simp_Hykh(txthykh.Text, "综合查询")
        Disp_Hyxx()
    End Sub

    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click
        ' The checks run in this order: the date must pass Check_JZ_Date, the card must read, it
        ' must not be stopped, its store must be allowed, and then the amounts are checked. The
        ' first failure stops the save.
        If Not Check_JZ_Date(DTPrq.Value) Then Exit Sub
        If Not HY.HY_Read(txthykh.Text, True) Then Exit Sub
        If HY.Hyxx.Stop_Flag Then
            MessageBox.Show("当前会员已被停用，不可以充值！")
            Exit Sub
        End If
        If Not HY.HY_check_sotrename_allow_use(txthykh.Text, True) Then Exit Sub
        ' OrElse short-circuits, so CDec runs only on numeric text. Both amounts must be at least
        ' 0 and their sum above 0. For example, 0 plus 50 is accepted, while 0 plus 0 or -10 plus
        ' 50 is refused.
        If Not IsNumeric(txtczje.Text) OrElse Not IsNumeric(txtzsje.Text) OrElse CDec(txtczje.Text) < 0 OrElse CDec(txtzsje.Text) < 0 OrElse CDec(txtczje.Text) + CDec(txtzsje.Text) <= 0 Then
            MessageBox.Show("请录入充值金额！")
            Exit Sub
        End If
        With HY.HYCZD
            ' djbh and ye start blank and zero. The number and balance shown after saving are read
            ' back from HYCZD.
            .djbh = ""
            .rq = DTPrq.Value
            .hykh = HY.Hyxx.Hykh
            .Czje = je_to_zero(CDec(txtczje.Text))
            .Zsje = je_to_zero(CDec(txtzsje.Text))
            .ye = 0
            .jsr = OC_Curr_Gh
            .zdr = OC_Curr_Gh
            ' A non-zero gift is added to the remark in the price format, for example
            ' "促销,赠送金额:50".
            .bz = cmbbz.Text & IIf(CDec(txtzsje.Text) <> 0, ",赠送金额:" & CDec(txtzsje.Text).ToString(LOA_Str_dj_xsd), "")
            .StoreName = OC_Curr_StoreName
            .Jqbh = OC_Curr_jqbh
        End With
        Try
            ' The top-up record and the cash record commit together. An empty number or a failed
            ' cash record rolls both back silently, and an exception rolls back with a message.
            CNmain.BeginTransaction()
            Dim Djbh As String = HY.Hy_CZ(HY.HYCZD, True, True)
            ' Only 充值金额 is recorded as money taken in. A 100 top-up with a 20 gift adds 120 to the
            ' card but records 100 under the chosen 结算方式.
            Dim Crj As New _DJStruct_Crjjr With {.DjType = YwDj_Type.Hycz, .DjType_djbh = Djbh, .Rq = HY.HYCZD.rq, .gh = OC_Curr_Gh, .Ywy = OC_Curr_Gh, .Hykh = HY.HYCZD.hykh,
                .Jsfs = cmbjsfs.Text, .je = HY.HYCZD.Czje, .Bz = HY.HYCZD.bz, .Jsr = OC_Curr_Gh, .StoreName = OC_Curr_StoreName, .Jqbh = OC_Curr_jqbh}
            If Djbh = "" OrElse Not Crjjr_Add(Crj) Then
                CNmain.Rollback()
                Exit Sub
            End If
            CNmain.Commit()
        Catch ex As Exception
            CNmain.Rollback()
            MessageBox.Show("会员充值失败！" & vbCrLf & ex.Message)
            Exit Sub
        End Try
        Txtdjbh.Text = HY.HYCZD.djbh
        Disp_Hyxx()
        ' Disabling save prevents the same entry from being saved twice. BtnNew re-enables it.
        BtnSave.Enabled = False
        BtnPrn.Enabled = True
        If MsgBox("会员充值完成，卡内余额:" & HY.HYCZD.ye.ToString(LOA_Str_dj_xsd) & vbCrLf & "您现在要打印充值单吗？", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            Prn_Dj("", False, "")
        End If
    End Sub

    ''' <summary>
    ''' Clears the entry for the next top-up. The chosen 结算方式 is kept, and the date resets to now.
    ''' </summary>
    Private Sub BtnNew_Click(sender As Object, e As EventArgs) Handles BtnNew.Click
        Txtdjbh.Text = ""
        txthykh.Text = ""
        txtczje.Text = ""
        txtzsje.Text = "0"
        cmbbz.Text = ""
        DTPrq.Value = Now
        lbhyxx.Text = ""
        BtnSave.Enabled = True
        BtnPrn.Enabled = False
        txthykh.Focus()
    End Sub

    ''' <summary>
    ''' Prints the top-up with the 会员充值单 template (PrinterName "" lets the user pick the printer);
    ''' with Edit_Flag the template FrxFilename is opened for design instead.
    ''' </summary>
    Public Sub Prn_Dj(ByVal PrinterName As String, ByVal Edit_Flag As Boolean, ByVal FrxFilename As String)
        ' The function passed in builds name/value pairs at print time. It rereads the member so
        ' that 卡内余额 reflects the balance after the top-up.
        Prn_Frx_Dj(LOC_Str_PrnFile_hycz, PrinterName, Edit_Flag, FrxFilename,
                   Function()
                       Dim Hy_Info As New Class_hy
                       Hy_Info.HY_Read(txthykh.Text, False)
                       ' The 金额 field is 充值 plus 赠送, so 100 and 20 print as 120. The amounts are
                       ' taken from the boxes as they stand when printing.
                       Dim Je As Decimal = OC_DbFiledVal_Ret_DecimalVal(txtczje.Text) + OC_DbFiledVal_Ret_DecimalVal(txtzsje.Text)
                       Return {New String() {"业务类型", YwDj_Type.Hycz}, New String() {"单据编号", Txtdjbh.Text}, New String() {"日期", DTPrq.Value.ToString(OC_format_DateTime)},
                               New String() {"会员卡号", txthykh.Text}, New String() {"会员姓名", Hy_Info.Hyxx.Xm}, New String() {"会员类别", Hy_Info.Hyxx.Lb},
                               New String() {"充值金额", txtczje.Text}, New String() {"赠送金额", txtzsje.Text}, New String() {"金额", Je.ToString(LOA_Str_dj_xsd)},
                               New String() {"卡内余额", Hy_Info.Hyxx.Knye.ToString(LOA_Str_dj_xsd)}, New String() {"卡内余额_大写", RMB_DX(Hy_Info.Hyxx.Knye)},
                               New String() {"结算方式", cmbjsfs.Text}, New String() {"经手人", OC_Curr_Gh}, New String() {"门店名称", OC_Curr_StoreName}, New String() {"备注", cmbbz.Text}}
                   End Function)
    End Sub

    Private Sub BtnPrn_Click(sender As Object, e As EventArgs) Handles BtnPrn.Click
        Prn_Dj("", False, "")
    End Sub

    Private Sub Btnclose_Click(sender As Object, e As EventArgs) Handles Btnclose.Click
        ' Closing is the only step here; nothing is saved.
        Close()
    End Sub
End Class
