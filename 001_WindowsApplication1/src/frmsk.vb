Option Compare Text

''' <summary>
''' 收款单: money a customer pays against his unpaid 批发总表 documents. The grid lists them, oldest
''' first; the amount typed in 收款金额 is spread over them in that order (本次收款 can be changed
''' by hand). Saving writes one 收款单 with a line per document paid, the documents' 已收款 /
''' 应收款 and the customer's 总收款. Opened for a document sent in from the mini-program
''' (load_wxxcx_dj), that document is deleted once the receipt is saved.
''' </summary>
Public Class frmsk
    Inherits Form

    Public Txtdjbh As New TextBox With {.ReadOnly = True, .Width = 150}
    Public DTPrq As New DateTimePicker With {.Width = 150, .Format = DateTimePickerFormat.Custom, .CustomFormat = "yyyy-MM-dd HH:mm:ss"}
    Public WithEvents Uc_kh1 As New Uc_kh
    Public WithEvents txtskje As New TextBox With {.Width = 120}
    Public cmbjsfs As New ComboBox With {.Width = 120, .DropDownStyle = ComboBoxStyle.DropDownList}
    Public cmbdjbz As New ComboBox With {.Width = 300}
    Public DGV As New DataGridView With {.Dock = DockStyle.Fill, .AllowUserToAddRows = False, .AllowUserToDeleteRows = False, .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells}
    Public WithEvents BtnSave As New Button With {.Text = "&S 保存", .Width = 90}
    Public WithEvents Btnclose As New Button With {.Text = "&X 关闭", .Width = 90}
    ''' <summary>The mini-program document this receipt is made from ("" when entered by hand).</summary>
    Public wxxcx_in_djbh As String = ""

    Public Sub New()
        Text = "收款单"
        StartPosition = FormStartPosition.CenterScreen
        ClientSize = New Size(820, 480)
        Dim Pan As New FlowLayoutPanel With {.Dock = DockStyle.Top, .Height = 70}
        For Each C As Control In {New Label With {.Text = "单据编号:", .AutoSize = True}, Txtdjbh, New Label With {.Text = "日期:", .AutoSize = True}, DTPrq, Uc_kh1,
                                  New Label With {.Text = "收款金额:", .AutoSize = True}, txtskje, New Label With {.Text = "结算方式:", .AutoSize = True}, cmbjsfs,
                                  New Label With {.Text = "备注:", .AutoSize = True}, cmbdjbz}
            Pan.Controls.Add(C)
        Next
        Pan.SetFlowBreak(Uc_kh1, True)
        Dim Btn_Pan As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .Height = 36}
        Btn_Pan.Controls.AddRange(New Control() {BtnSave, Btnclose})
        Controls.Add(DGV)
        Controls.Add(Pan)
        Controls.Add(Btn_Pan)
    End Sub

    Private Sub frmsk_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Uc_kh1.Fill_Val(True, Nothing)
        Fill_JSFS(cmbjsfs, YwDj_Type.Skd, False)
        Fill_Ywdjbz(cmbdjbz)
        AddHandler Uc_kh1.cmbkh.TextChanged, Sub() Find_Qk()
    End Sub

    ''' <summary>Lists the chosen customer's valid documents that are not paid in full, oldest first.</summary>
    Public Sub Find_Qk()
        Dim Dt As DataTable = CNmain.RunSql_Para_Table("select 单据编号,日期,业务类型,合计金额,已收款,去零,合计金额-已收款-去零 as 欠款金额 from 批发总表 where 客户编号=? and 作废=? and 合计金额-已收款-去零>0 order by 日期,单据编号",
                                                       Uc_kh1.GetBh, YwDj_Zt.YXDJ)
        Dt.Columns.Add("本次收款", GetType(Decimal))
        For Each C As DataColumn In Dt.Columns
            C.ReadOnly = (C.ColumnName <> "本次收款")
        Next
        DGV.DataSource = Dt
        Spread_Skje()
    End Sub

    ''' <summary>Spreads 收款金额 over the listed documents, oldest first.</summary>
    Private Sub Spread_Skje()
        If DGV.DataSource Is Nothing Then Exit Sub
        Dim Left As Decimal = IIf(IsNumeric(txtskje.Text), Val(txtskje.Text), 0)
        For Each R As DataRow In CType(DGV.DataSource, DataTable).Rows
            Dim X As Decimal = Math.Min(Left, OC_DbFiledVal_Ret_DecimalVal(R("欠款金额")))
            R("本次收款") = X
            Left -= X
        Next
    End Sub

    Private Sub txtskje_TextChanged(sender As Object, e As EventArgs) Handles txtskje.TextChanged
        Spread_Skje()
    End Sub

    ''' <summary>Fills the receipt from a mini-program 收款单: its customer, amount and remark.</summary>
    Public Sub load_wxxcx_dj(ByVal djbh As String)
        If Not Wxxcx.MDL_wxxcx.read_dj(djbh) Then Exit Sub
        wxxcx_in_djbh = djbh
        Uc_kh1.SetBh(Wxxcx.MDL_wxxcx.DJinfo.dwbh)
        Find_Qk()
        txtskje.Text = Wxxcx.MDL_wxxcx.DJinfo.hjje.ToString
        cmbdjbz.Text = Wxxcx.MDL_wxxcx.DJinfo.bz
    End Sub

    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click
        Dim Bh As String = Uc_kh1.GetBh
        If Not New Class_Kh().Check_Exist_Khbh(Bh) Then
            MessageBox.Show("请选择一个已存在的客户！")
            Exit Sub
        End If
        DGV.EndEdit()
        Dim MX As New List(Of _DJStruct_Skd_mx)
        Dim Hj As Decimal = 0
        For Each R As DataRow In CType(DGV.DataSource, DataTable).Rows
            Dim X As Decimal = OC_DbFiledVal_Ret_DecimalVal(R("本次收款"))
            If X = 0 Then Continue For
            Dim Qk As Decimal = OC_DbFiledVal_Ret_DecimalVal(R("欠款金额"))
            If X > Qk Then
                MessageBox.Show("单据【" & R("单据编号").ToString & "】的本次收款大于欠款金额！")
                Exit Sub
            End If
            MX.Add(New _DJStruct_Skd_mx With {.Xh = MX.Count + 1, .Rq = R("日期"), .Skqx = "", .Zje = OC_DbFiledVal_Ret_DecimalVal(R("合计金额")), .Sou_Qkje = Qk,
                                             .Bcskje = X, .New_Qkje = Qk - X, .Ywlx = R("业务类型").ToString, .Ywlx_djbh = R("单据编号").ToString})
            Hj += X
        Next
        If Hj = 0 Then
            MessageBox.Show("请输入收款金额！")
            Exit Sub
        End If
        Dim Djbh As String = ""
        Try
            CNmain.BeginTransaction()
            Djbh = MyDJBH.Mdl_单据编号.GetORSet_New_Djbh(YwDj_Type.Skd, True, True)
            Dim ZB As New _DJStruct_Skd_ZB With {.djbh = Djbh, .Rq = DTPrq.Value, .DjType = YwDj_Type.Skd, .DjType_djbh = Djbh, .DwType = YwDj_DwType.Kh, .DwType_Dwbh = Bh,
                .DjJe = Hj, .Skje = Hj, .Jsfs = cmbjsfs.Text, .Jsr = OC_Curr_Gh, .Bz = cmbdjbz.Text, .StoreName = OC_Curr_StoreName, .Jqbh = OC_Curr_jqbh, .ZF_state = YwDj_Zt.YXDJ, .cz_bz = ""}
            If Djbh = "" OrElse Skd_Add(ZB, MX.ToArray) = "" OrElse Not New Class_Kh().Kh_Je_Chg(Bh, 0, Hj, 0, 0) Then
                CNmain.Rollback()
                Exit Sub
            End If
            For Each M As _DJStruct_Skd_mx In MX
                CNmain.RunSql_Para("update 批发总表 set 已收款=已收款+?,应收款=应收款-? where 单据编号=?", M.Bcskje, M.Bcskje, M.Ywlx_djbh)
            Next
            If wxxcx_in_djbh <> "" Then Wxxcx.MDL_wxxcx.deldj(wxxcx_in_djbh)
            CNmain.Commit()
        Catch ex As Exception
            CNmain.Rollback()
            MessageBox.Show("保存收款单失败！" & vbCrLf & ex.Message)
            Exit Sub
        End Try
        Sysrec_Add(Now, OC_Curr_Gh, "收款单-保存:" & Djbh & " 客户:" & Bh & " 金额:" & Hj)
        Txtdjbh.Text = Djbh
        wxxcx_in_djbh = ""
        BtnSave.Enabled = False
        MessageBox.Show("收款单已保存！单号:" & Djbh)
    End Sub

    Private Sub Btnclose_Click(sender As Object, e As EventArgs) Handles Btnclose.Click
        Close()
    End Sub
End Class
