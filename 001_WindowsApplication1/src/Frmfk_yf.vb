Option Compare Text

''' <summary>
''' 预付款单: money a supplier is paid in advance. Saving writes the 付款单 (单据类型 预付款单) with its
''' line and 出入金记录, and adds the amount to the supplier's 总预付, so what is owed to the supplier
''' drops by it. Opened for a document sent in from the mini-program (load_wxxcx_dj), that
''' document is deleted once the payment is saved. Prn_Dj prints it (frmset_prn tries the template).
''' </summary>
Public Class Frmfk_yf
    Inherits Form

    Public Txtdjbh As New TextBox With {.ReadOnly = True, .Width = 150}
    Public DTPrq As New DateTimePicker With {.Width = 150, .Format = DateTimePickerFormat.Custom, .CustomFormat = "yyyy-MM-dd HH:mm:ss"}
    Public WithEvents Uc_Gys1 As New Uc_Gys
    Public lbqk As New Label With {.AutoSize = True}
    Public txtje As New TextBox With {.Width = 150}
    Public cmbjsfs As New ComboBox With {.Width = 150, .DropDownStyle = ComboBoxStyle.DropDownList}
    Public cmbdjbz As New ComboBox With {.Width = 400}
    Public WithEvents BtnSave As New Button With {.Text = "&S 保存", .Width = 90}
    Public WithEvents BtnPrn As New Button With {.Text = "&P 打印", .Width = 90}
    Public WithEvents Btnclose As New Button With {.Text = "&X 关闭", .Width = 90}
    ''' <summary>The mini-program document this payment is made from ("" when entered by hand).</summary>
    Public wxxcx_in_djbh As String = ""

    ''' <summary>Check_Qx_Flag: the employee must hold 采购付款, else the window closes.</summary>
    Public Sub New(ByVal Check_Qx_Flag As Boolean)
        Text = "预付款单"
        StartPosition = FormStartPosition.CenterScreen
        ClientSize = New Size(620, 260)
        Dim Pan As New TableLayoutPanel With {.Dock = DockStyle.Fill, .ColumnCount = 2, .Padding = New Padding(10)}
        For Each P As Object() In {New Object() {"单据编号:", Txtdjbh}, New Object() {"日期:", DTPrq}, New Object() {"", Uc_Gys1}, New Object() {"", lbqk},
                                   New Object() {"预付金额:", txtje}, New Object() {"结算方式:", cmbjsfs}, New Object() {"备注:", cmbdjbz}}
            Pan.Controls.Add(New Label With {.Text = P(0), .AutoSize = True, .Anchor = AnchorStyles.Left})
            Pan.Controls.Add(P(1))
        Next
        Dim Btn_Pan As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .Height = 36}
        Btn_Pan.Controls.AddRange(New Control() {BtnSave, BtnPrn, Btnclose})
        Controls.Add(Pan)
        Controls.Add(Btn_Pan)
        If Check_Qx_Flag Then
            If Not MyYgxx.Mdl_相关函数_员工.OC_Check_Ygqx("采购付款", True, "") Then Close()
        End If
    End Sub

    Private Sub Frmfk_yf_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Uc_Gys1.Fill_Val(True, Nothing)
        Fill_JSFS(cmbjsfs, YwDj_Type.Yfkd, False)
        Fill_Ywdjbz(cmbdjbz)
        AddHandler Uc_Gys1.cmbgys.TextChanged, Sub() Disp_Qk()
    End Sub

    ''' <summary>Shows what is owed to the chosen supplier now.</summary>
    Private Sub Disp_Qk()
        Dim Bh As String = Uc_Gys1.GetBh
        lbqk.Text = IIf(Bh = "", "", "应付账款:" & OC_DbFiledVal_Ret_DecimalVal(CNmain.RunSql_Para_Scalar("select 总金额-总付款-总预付-总去零 from 供应商信息 where 供应商编号=?", Bh)).ToString(LOA_Str_dj_xsd))
    End Sub

    ''' <summary>Fills the payment from a mini-program 预付单 (number, supplier, warehouse, amount, remark).</summary>
    Public Sub load_wxxcx_dj(ByVal djbh As String, ByVal dwbh As String, ByVal ckname As String, ByVal hjje As Decimal, ByVal bz As String)
        wxxcx_in_djbh = djbh
        Uc_Gys1.SetBh(dwbh)
        txtje.Text = hjje.ToString
        cmbdjbz.Text = bz
    End Sub

    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click
        Dim Bh As String = Uc_Gys1.GetBh
        If Not New Class_GYS().Check_Exist_Gysbh(Bh) Then
            MessageBox.Show("请选择一个已存在的供应商！")
            Exit Sub
        End If
        If Not IsNumeric(txtje.Text) OrElse CDec(txtje.Text) <= 0 Then
            MessageBox.Show("请输入预付金额！")
            Exit Sub
        End If
        Dim Je As Decimal = je_to_zero(CDec(txtje.Text))
        Dim Djbh As String = ""
        Try
            CNmain.BeginTransaction()
            Djbh = MyDJBH.Mdl_单据编号.GetORSet_New_Djbh(YwDj_Type.Yfkd, True, True)
            Dim ZB As New _DJStruct_Fkd_ZB With {.djbh = Djbh, .Rq = DTPrq.Value, .DjType = YwDj_Type.Yfkd, .DjType_djbh = Djbh, .DwType = YwDj_DwType.Gys, .DwType_Dwbh = Bh,
                .DjJe = Je, .Fkje = Je, .Jsfs = cmbjsfs.Text, .Jsr = OC_Curr_Gh, .Bz = cmbdjbz.Text, .StoreName = OC_Curr_StoreName, .Jqbh = OC_Curr_jqbh, .ZF_state = YwDj_Zt.YXDJ, .cz_bz = ""}
            Dim MX As New _DJStruct_Fkd_mx With {.Xh = 1, .Rq = ZB.Rq, .Fkqx = "", .Zje = Je, .BcFkje = Je, .Ywlx = YwDj_Type.Yfkd, .Ywlx_djbh = Djbh}
            If Djbh = "" OrElse Fkd_Add(ZB, {MX}) = "" OrElse Not New Class_GYS().Gys_Je_Chg(Bh, 0, 0, Je, 0) Then
                CNmain.Rollback()
                Exit Sub
            End If
            If wxxcx_in_djbh <> "" Then Wxxcx.MDL_wxxcx.deldj(wxxcx_in_djbh)
            CNmain.Commit()
        Catch ex As Exception
            CNmain.Rollback()
            MessageBox.Show("保存预付款单失败！" & vbCrLf & ex.Message)
            Exit Sub
        End Try
        Sysrec_Add(Now, OC_Curr_Gh, "预付款单-保存:" & Djbh & " 供应商:" & Bh & " 金额:" & Je)
        Txtdjbh.Text = Djbh
        wxxcx_in_djbh = ""
        BtnSave.Enabled = False
        Disp_Qk()
        MessageBox.Show("预付款单已保存！单号:" & Djbh)
    End Sub

    ''' <summary>
    ''' Prints the payment with the 预付款单 template (PrinterName "" lets the user pick the printer);
    ''' with Edit_Flag the template FrxFilename is opened for design instead.
    ''' </summary>
    Public Sub Prn_Dj(ByVal PrinterName As String, ByVal Edit_Flag As Boolean, ByVal FrxFilename As String)
        Try
            Dim Ds As New DataSet
            Dim Dt_Com As New DataTable With {.TableName = "公司信息"} : Ds.Tables.Add(Dt_Com)
            Dim Dt_Hz As New DataTable With {.TableName = "单据汇总"} : Ds.Tables.Add(Dt_Hz)
            Dim Dt_Dw As New DataTable With {.TableName = "供应商信息"} : Ds.Tables.Add(Dt_Dw)
            Mdl_prn.Prn_Fill_Gsxx(Dt_Com)
            Mdl_prn.Prn_Fill_Gysxx(Dt_Dw, Uc_Gys1.GetBh)
            For Each V As String() In {New String() {"业务类型", YwDj_Type.Yfkd}, New String() {"单据编号", Txtdjbh.Text}, New String() {"日期", DTPrq.Value.ToString(OC_format_DateTime)},
                                       New String() {"供应商编号", Uc_Gys1.GetBh}, New String() {"供应商名称", Uc_Gys1.Getmc}, New String() {"金额", txtje.Text},
                                       New String() {"结算方式", cmbjsfs.Text}, New String() {"经手人", OC_Curr_Gh}, New String() {"门店名称", OC_Curr_StoreName}, New String() {"备注", cmbdjbz.Text}}
                Mdl_prn.Dt_Add_ColAndVal_Str(Dt_Hz, V(0), V(1))
            Next
            Dim Report As New FastReport.Report
            Report.RegisterData(Ds)
            If Edit_Flag Then
                Report.Load(IIf(IO.Path.GetFileName(FrxFilename) = FrxFilename, Application.StartupPath & "\" & FrxFilename, FrxFilename))
                Report.Design()
            Else
                Report.Load(Application.StartupPath & "\" & LOC_Str_PrnFile_yfkd)
                Report.PrintSettings.Printer = PrinterName
                Report.PrintSettings.ShowDialog = (PrinterName = "")
                Report.Print()
            End If
        Catch ex As Exception
            MessageBox.Show("打印出错" & vbCrLf & ex.Message)
        End Try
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
