Option Compare Text

''' <summary>
''' 付款单: money a supplier is paid against the unpaid 进货总表 documents. The grid lists them, oldest
''' first; the amount typed in 付款金额 is spread over them in that order (本次付款 can be changed
''' by hand). Saving writes one 付款单 with a line per document paid, the documents' 已付款 /
''' 应付款 and the supplier's 总付款. Opened for a document sent in from the mini-program
''' (load_wxxcx_dj), that document is deleted once the payment is saved.
''' </summary>
Public Class frmfk
    Inherits Form

    Public Txtdjbh As New TextBox With {.ReadOnly = True, .Width = 150}
    Public DTPrq As New DateTimePicker With {.Width = 150, .Format = DateTimePickerFormat.Custom, .CustomFormat = "yyyy-MM-dd HH:mm:ss"}
    Public WithEvents Uc_Gys1 As New Uc_Gys
    Public WithEvents txtfkje As New TextBox With {.Width = 120}
    Public cmbjsfs As New ComboBox With {.Width = 120, .DropDownStyle = ComboBoxStyle.DropDownList}
    Public cmbdjbz As New ComboBox With {.Width = 300}
    Public DGV As New DataGridView With {.Dock = DockStyle.Fill, .AllowUserToAddRows = False, .AllowUserToDeleteRows = False, .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells}
    Public WithEvents BtnSave As New Button With {.Text = "&S 保存", .Width = 90}
    Public WithEvents Btnclose As New Button With {.Text = "&X 关闭", .Width = 90}
    ''' <summary>The mini-program document this payment is made from ("" when entered by hand).</summary>
    Public wxxcx_in_djbh As String = ""

    Public Sub New()
        Text = "付款单"
        StartPosition = FormStartPosition.CenterScreen
        ClientSize = New Size(820, 480)
        Dim Pan As New FlowLayoutPanel With {.Dock = DockStyle.Top, .Height = 70}
        For Each C As Control In {New Label With {.Text = "单据编号:", .AutoSize = True}, Txtdjbh, New Label With {.Text = "日期:", .AutoSize = True}, DTPrq, Uc_Gys1,
                                  New Label With {.Text = "付款金额:", .AutoSize = True}, txtfkje, New Label With {.Text = "结算方式:", .AutoSize = True}, cmbjsfs,
                                  New Label With {.Text = "备注:", .AutoSize = True}, cmbdjbz}
            Pan.Controls.Add(C)
        Next
        Pan.SetFlowBreak(Uc_Gys1, True)
        Dim Btn_Pan As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .Height = 36}
        Btn_Pan.Controls.AddRange(New Control() {BtnSave, Btnclose})
        Controls.Add(DGV)
        Controls.Add(Pan)
        Controls.Add(Btn_Pan)
    End Sub

    Private Sub frmfk_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Uc_Gys1.Fill_Val(True, Nothing)
        Fill_JSFS(cmbjsfs, YwDj_Type.Fkd, False)
        Fill_Ywdjbz(cmbdjbz)
        AddHandler Uc_Gys1.cmbgys.TextChanged, Sub() Find_Qk()
    End Sub

    ''' <summary>Lists the chosen supplier's valid documents that are not paid in full, oldest first.</summary>
    Public Sub Find_Qk()
        Dim Dt As DataTable = CNmain.RunSql_Para_Table("select 单据编号,日期,业务类型,合计金额,已付款,去零,合计金额-已付款-去零 as 欠款金额 from 进货总表 where 供应商编号=? and 作废=? and 合计金额-已付款-去零>0 order by 日期,单据编号",
                                                       Uc_Gys1.GetBh, YwDj_Zt.YXDJ)
        Dt.Columns.Add("本次付款", GetType(Decimal))
        For Each C As DataColumn In Dt.Columns
            C.ReadOnly = (C.ColumnName <> "本次付款")
        Next
        DGV.DataSource = Dt
        Spread_Fkje()
    End Sub

    ''' <summary>Spreads 付款金额 over the listed documents, oldest first.</summary>
    Private Sub Spread_Fkje()
        If DGV.DataSource Is Nothing Then Exit Sub
        Dim Left As Decimal = IIf(IsNumeric(txtfkje.Text), Val(txtfkje.Text), 0)
        For Each R As DataRow In CType(DGV.DataSource, DataTable).Rows
            Dim X As Decimal = Math.Min(Left, OC_DbFiledVal_Ret_DecimalVal(R("欠款金额")))
            R("本次付款") = X
            Left -= X
        Next
    End Sub

    Private Sub txtfkje_TextChanged(sender As Object, e As EventArgs) Handles txtfkje.TextChanged
        Spread_Fkje()
    End Sub

    ''' <summary>Fills the payment from a mini-program 付款单: its supplier, amount and remark.</summary>
    Public Sub load_wxxcx_dj(ByVal djbh As String)
        If Not Wxxcx.MDL_wxxcx.read_dj(djbh) Then Exit Sub
        wxxcx_in_djbh = djbh
        Uc_Gys1.SetBh(Wxxcx.MDL_wxxcx.DJinfo.dwbh)
        Find_Qk()
        txtfkje.Text = Wxxcx.MDL_wxxcx.DJinfo.hjje.ToString
        cmbdjbz.Text = Wxxcx.MDL_wxxcx.DJinfo.bz
    End Sub

    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click
        Dim Bh As String = Uc_Gys1.GetBh
        If Not New Class_GYS().Check_Exist_Gysbh(Bh) Then
            MessageBox.Show("请选择一个已存在的供应商！")
            Exit Sub
        End If
        DGV.EndEdit()
        Dim MX As New List(Of _DJStruct_Fkd_mx)
        Dim Hj As Decimal = 0
        For Each R As DataRow In CType(DGV.DataSource, DataTable).Rows
            Dim X As Decimal = OC_DbFiledVal_Ret_DecimalVal(R("本次付款"))
            If X = 0 Then Continue For
            Dim Qk As Decimal = OC_DbFiledVal_Ret_DecimalVal(R("欠款金额"))
            If X > Qk Then
                MessageBox.Show("单据【" & R("单据编号").ToString & "】的本次付款大于欠款金额！")
                Exit Sub
            End If
            MX.Add(New _DJStruct_Fkd_mx With {.Xh = MX.Count + 1, .Rq = R("日期"), .Fkqx = "", .Zje = OC_DbFiledVal_Ret_DecimalVal(R("合计金额")), .Sou_Qkje = Qk,
                                             .BcFkje = X, .New_Qkje = Qk - X, .Ywlx = R("业务类型").ToString, .Ywlx_djbh = R("单据编号").ToString})
            Hj += X
        Next
        If Hj = 0 Then
            MessageBox.Show("请输入付款金额！")
            Exit Sub
        End If
        Dim Djbh As String = ""
        Try
            CNmain.BeginTransaction()
            Djbh = MyDJBH.Mdl_单据编号.GetORSet_New_Djbh(YwDj_Type.Fkd, True, True)
            Dim ZB As New _DJStruct_Fkd_ZB With {.djbh = Djbh, .Rq = DTPrq.Value, .DjType = YwDj_Type.Fkd, .DjType_djbh = Djbh, .DwType = YwDj_DwType.Gys, .DwType_Dwbh = Bh,
                .DjJe = Hj, .Fkje = Hj, .Jsfs = cmbjsfs.Text, .Jsr = OC_Curr_Gh, .Bz = cmbdjbz.Text, .StoreName = OC_Curr_StoreName, .Jqbh = OC_Curr_jqbh, .ZF_state = YwDj_Zt.YXDJ, .cz_bz = ""}
            If Djbh = "" OrElse Fkd_Add(ZB, MX.ToArray) = "" OrElse Not New Class_GYS().Gys_Je_Chg(Bh, 0, Hj, 0, 0) Then
                CNmain.Rollback()
                Exit Sub
            End If
            For Each M As _DJStruct_Fkd_mx In MX
                CNmain.RunSql_Para("update 进货总表 set 已付款=已付款+?,应付款=应付款-? where 单据编号=?", M.BcFkje, M.BcFkje, M.Ywlx_djbh)
            Next
            If wxxcx_in_djbh <> "" Then Wxxcx.MDL_wxxcx.deldj(wxxcx_in_djbh)
            CNmain.Commit()
        Catch ex As Exception
            CNmain.Rollback()
            MessageBox.Show("保存付款单失败！" & vbCrLf & ex.Message)
            Exit Sub
        End Try
        Sysrec_Add(Now, OC_Curr_Gh, "付款单-保存:" & Djbh & " 供应商:" & Bh & " 金额:" & Hj)
        Txtdjbh.Text = Djbh
        wxxcx_in_djbh = ""
        BtnSave.Enabled = False
        MessageBox.Show("付款单已保存！单号:" & Djbh)
    End Sub

    Private Sub Btnclose_Click(sender As Object, e As EventArgs) Handles Btnclose.Click
        Close()
    End Sub
End Class
