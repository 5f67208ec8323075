' Records a customer's opening balance as a wholesale document plus a receipt record, prints the
' current wholesale document through FastReport, and saves each customer's remembered unit prices
' from the grid. Save_QC_DJ clears the earlier opening entries, then writes a header through
' PFD_ADD_ZB and a one-line receipt through Skd_Add. Prn_Dj and Pfdj_Add read shared form state:
' Uc_kh1, DGV, TH_Flag, Cur_Dj_Type and the header text boxes. The print counter read in Prn_Dj is
' raised only after a real print, so the printed count is the stored value plus one.
Option Compare Text

Imports System.Runtime.InteropServices
Imports System.Math

Partial Public Class frmpf
    Inherits System.Windows.Forms.Form


    Public Function Save_QC_DJ(ByVal Soukhbh As String, ByVal khbh As String, ByVal je As Decimal) As Boolean
        Try
            ' Earlier opening entries are found through Soukhbh, but the new header number is
            ' built from khbh. When the two differ, the old customer's entry is removed and the
            ' new customer gets a fresh one.
            Dim qcdjbh As String = "QCJZ_" & Soukhbh
            Dim liushui As String

            CNmain.RunSql("delete * from 批发总表 where 单据编号='" & Replace(qcdjbh, "'", "''") & "'")
            MyDJ.Skd_Del(YwDj_Type.pf_zsd, qcdjbh) '删除既有记录，并且还原应收款
            ' The customer's total is overwritten with je before the zero check. A zero balance
            ' therefore still clears the old entries and resets the total, but creates no new
            ' documents.
            CNmain.RunSql("update 客户信息 set 总金额=" & je & " where 客户编号='" & Replace(khbh, "'", "''") & "'")
            If je = 0 Then Return True

            '生成概表
            Dim Skd_ZB As MyDJ._DJStruct_Skd_ZB
            Dim Mdl_pf_ZB As New MyDJ._DJStruct_Pfd_ZB


            '设置客户期初欠款。
            Mdl_pf_ZB.djbh = "QCJZ_" & khbh

            Mdl_pf_ZB.Dj_Type = YwDj_Type.pf_zsd
            Mdl_pf_ZB.khbh = khbh
            Mdl_pf_ZB.khlsh = 0
            Mdl_pf_ZB.drlsh = 0
            Mdl_pf_ZB.hjsl = 0 '输入的要处理的总箱数;
            Mdl_pf_ZB.hjje = je
            Mdl_pf_ZB.hjysje = 0
            Mdl_pf_ZB.hjql = 0     '------5.45  新增加'
            Mdl_pf_ZB.hjyszk = je
            Mdl_pf_ZB.skqx_date = Today.AddDays(365) '期初建账的，要设置成为永远都不会在计算到期天数里面
            Mdl_pf_ZB.rq = Now
            Mdl_pf_ZB.gh = OC_Curr_Gh
            Mdl_pf_ZB.StoreName = OC_Curr_StoreName
            Mdl_pf_ZB.djbz = "期初建账"
            Mdl_pf_ZB.TH = "销售"
            Mdl_pf_ZB.ZF = "有效"
            Mdl_pf_ZB.JSFs = "现金"
            Mdl_pf_ZB.ck = ""
            Mdl_pf_ZB.ywy = ""
            Mdl_pf_ZB.hjcbje = 0
            Mdl_pf_ZB.hjfdje = 0
            Mdl_pf_ZB.HjDxje = 0
            Mdl_pf_ZB.JgType = "记忆价格"
            Mdl_pf_ZB.Jqbh = OC_Curr_jqbh
            Mdl_pf_ZB.Prn_times = 0
            Mdl_pf_ZB.Prn_DateTime_Str = ""
            ' If the header insert fails, nothing more is written. The deletes and the total
            ' update above remain in effect.
            If PFD_ADD_ZB(Mdl_pf_ZB, YwDj_Type.pf_zsd) = False Then
                Return False
            End If

            liushui = ""
            Dim Skd_Add_mx() As MyDJ._DJStruct_Skd_mx '收款单明细表的修改记录保存
            Dim DJkd_mx_mudle As New MyDJ._DJStruct_Skd_mx

            '生成收款单概表的模块变量
            Skd_ZB.djbh = ""
            Skd_ZB.Bz = "期初建帐"
            Skd_ZB.DjType = Mdl_全局变量.YwDj_Type.pf_zsd
            ' Links the receipt to the header just saved through the header's document number. The
            ' receipt's own number is left empty for Skd_Add to handle.
            Skd_ZB.DjType_djbh = Mdl_pf_ZB.djbh
            Skd_ZB.DwType = YwDj_DwType.Kh
            Skd_ZB.DwType_Dwbh = khbh
            Skd_ZB.DjJe = je
            Skd_ZB.Skje = 0
            Skd_ZB.Qlje = 0
            Skd_ZB.Dec_YSkje = 0
            Skd_ZB.StoreName = OC_Curr_StoreName
            Skd_ZB.Jsr = OC_Curr_Gh
            Skd_ZB.Jsfs = "现金"
            Skd_ZB.Rq = Now
            Skd_ZB.Jqbh = OC_Curr_jqbh
            Skd_ZB.ZF_state = YwDj_Zt.yxdj
            Skd_ZB.cz_bz = ""
            '生成收款单明细表的模块变量
            DJkd_mx_mudle.djbh = ""
            DJkd_mx_mudle.Xh = 1
            DJkd_mx_mudle.Rq = Skd_ZB.Rq
            DJkd_mx_mudle.Skqx = ""
            DJkd_mx_mudle.Zje = Skd_ZB.DjJe
            DJkd_mx_mudle.Sou_Qkje = Skd_ZB.DjJe
            DJkd_mx_mudle.Bcskje = 0
            DJkd_mx_mudle.BcQlje = 0
            ' Nothing is collected or rounded off, so the outstanding amount equals the full
            ' balance. For example, je = 500 gives Zje 500 and New_Qkje 500 - 0 - 0 = 500.
            DJkd_mx_mudle.New_Qkje = DJkd_mx_mudle.Zje - DJkd_mx_mudle.Bcskje - DJkd_mx_mudle.BcQlje
            DJkd_mx_mudle.Ywlx = Skd_ZB.DjType
            DJkd_mx_mudle.Ywlx_djbh = Skd_ZB.DjType_djbh

            Dim Payin_zb_Addskd As MyDJ._DJStruct_Skd_ZB = Skd_ZB
            ReDim Skd_Add_mx(0)
            Skd_Add_mx(0) = DJkd_mx_mudle

            ' Skd_Add signals failure with an empty string. The header written by PFD_ADD_ZB is
            ' not undone here.
            If Skd_Add(Payin_zb_Addskd, Skd_Add_mx) = "" Then
                Return False
            End If


            Return True
        Catch ex As Exception
            MessageBox.Show("生成客户的期初金额有误！" & vbCrLf & ex.Message)
            Return False
        End Try
    End Function


    ''' <summary>
    ''' Fills four named tables whose names the report templates bind to. It then opens the
    ''' designer, previews, or prints, depending on _Edit_Flag, _PrinterName and the dialog's
    ''' choices.
    ''' </summary>
    Public Sub Prn_Dj(ByVal Djtype As String, Optional ByVal _PrinterName As String = "", Optional ByVal _Edit_Flag As Boolean = False, Optional ByVal _FrxFilename As String = "")
        Dim ds As New DataSet
        Dim Dt_GoodsInfo As New DataTable
        Dt_GoodsInfo.TableName = "公司信息"
        ds.Tables.Add(Dt_GoodsInfo)
        Dim Dt_Kh_info As New DataTable
        Dt_Kh_info.TableName = "客户信息"
        ds.Tables.Add(Dt_Kh_info)
        Dim Dt_DJ_mz_info As New DataTable
        Dt_DJ_mz_info.TableName = "单据汇总"
        ds.Tables.Add(Dt_DJ_mz_info)
        Dim Dt_DJ_mx_info As New DataTable
        Dt_DJ_mx_info.TableName = "明细记录"
        ds.Tables.Add(Dt_DJ_mx_info)
        Prn_Fill_Gsxx(Dt_GoodsInfo)
        Prn_Fill_khxx(Dt_Kh_info, Uc_kh1.GetBh)
        Dt_Add_ColAndVal_Str(Dt_DJ_mz_info, "业务类型", Cur_Dj_Type) '1批发单据  2零售  3其他相关的单据
        ' IIf evaluates both branches. The document number is printed for pf_zsd, or whenever
        ' Sou_djbh is non-empty; otherwise the field is blank.
        Dt_Add_ColAndVal_Str(Dt_DJ_mz_info, "单据编号", IIf(Djtype = YwDj_Type.pf_zsd Or Sou_djbh <> "", Txtdjbh.Text, ""))
        Dt_Add_ColAndVal_Str(Dt_DJ_mz_info, "客户流水号", IIf(Djtype = YwDj_Type.pf_zsd, Txtkhlsh.Text, ""))
        Dt_Add_ColAndVal_Str(Dt_DJ_mz_info, "当日流水号", IIf(Djtype = YwDj_Type.pf_zsd, txtdrlsh.Text, ""))
        Dt_Add_ColAndVal_Str(Dt_DJ_mz_info, "制单工号", txtgh.Text)
        Dt_Add_ColAndVal_Str(Dt_DJ_mz_info, "门店名称", txtStoreName.Text)
        Dt_Add_ColAndVal_Str(Dt_DJ_mz_info, "机器编号", txtjqbh.Text)
        Dt_Add_ColAndVal_Str(Dt_DJ_mz_info, "是否退货", IIf(TH_Flag = False, "", "退货"))
        Dt_Add_ColAndVal_Str(Dt_DJ_mz_info, "是否作废", IIf(ZF_Flag = False, "", "作废"))
        Dt_Add_ColAndVal_Str(Dt_DJ_mz_info, "制单日期", DTPrq.Value.ToString(OC_format_Date))
        Dt_Add_ColAndVal_Str(Dt_DJ_mz_info, "制单日期时间", DTPrq.Value.ToString(OC_format_DateTime))
        Dt_Add_ColAndVal_Str(Dt_DJ_mz_info, "收款期限", dtpskqx.Value.ToString(OC_format_Date))
        Dt_Add_ColAndVal_Str(Dt_DJ_mz_info, "仓库", cmbck.Text)



        ' The settlement method is printed only when a received amount exists. The next field
        ' always carries the combo text, so templates can choose either one.
        Dim jsfs As String = IIf(Not OC_DbFiledVal_Ret_DecimalVal(txtysje.Text) = 0, cmbjsfs.Text, "")
        Dt_Add_ColAndVal_Str(Dt_DJ_mz_info, "结算方式", jsfs)
        Dt_Add_ColAndVal_Str(Dt_DJ_mz_info, "结算方式_无结算金额也打印", cmbjsfs.Text)


        Dt_Add_ColAndVal_Str(Dt_DJ_mz_info, "单据备注", cmbdjbz.Text)
        Dt_Add_ColAndVal_Str(Dt_DJ_mz_info, "合计箱数", Me.txthjxs.Text)
        Dt_Add_ColAndVal_Str(Dt_DJ_mz_info, "合计数量", Me.txthjsl.Text)
        Dt_Add_ColAndVal_Str(Dt_DJ_mz_info, "合计金额", txthjje.Text)
        Dt_Add_ColAndVal_Str(Dt_DJ_mz_info, "已收金额", Me.txtysje.Text)

        Dt_Add_ColAndVal_Str(Dt_DJ_mz_info, "去零金额", Me.txtqlje.Text)

        Dt_Add_ColAndVal_Str(Dt_DJ_mz_info, "应收金额", txtyszk.Text)
        Dt_Add_ColAndVal_Str(Dt_DJ_mz_info, "合计金额大写", RMB_DX(OC_DbFiledVal_Ret_DecimalVal(txthjje.Text)))
        ' Adds one to the stored count, because Ywdj_Prn_Flag_set runs only after Print. The first
        ' print therefore shows 1.
        Dt_Add_ColAndVal_Str(Dt_DJ_mz_info, "打印次数", (Ywdj_Prn_Flag_read(YwDj_Type.pf_zsd, Txtdjbh.Text) + 1))
        Dt_Add_ColAndVal_Str(Dt_DJ_mz_info, "业务员", cmbywy.Text)
        Dim kh_CLS As New Class_Kh
        kh_CLS.KH_Read(Uc_kh1.GetBh, "")

        Dim Old_qk As Decimal = kh_CLS.Khxx.Zyis
        If Djtype = YwDj_Type.pf_zsd Then


            ' The customer's stored receivable is taken to already include this document.
            ' Subtracting it gives the balance before the document: for example, Zyis 1200 minus
            ' 200 gives 1000.
            Old_qk = Old_qk - OC_DbFiledVal_Ret_DecimalVal(txtyszk.Text)
        Else

        End If
        Dt_Add_ColAndVal_Str(Dt_DJ_mz_info, "前欠金额", Old_qk.ToString(LOA_Str_dj_xsd))


        Dim ii As Integer = 0

        ' The grid is re-read until the row counts match, with a new empty table each time. After
        ' the third mismatch (ii = 3), a message is shown and nothing is printed.
        Do
            ii = ii + 1
            Prn_Fill_Dgv_To_DataTable(Dt_DJ_mx_info, DGV, True)
            If Dt_DJ_mx_info.Rows.Count <> DGV.Rows.Count Then
                If ii > 2 Then
                    MessageBox.Show("打印读取商品清单与表格中不一致，请重新点击打印")
                    Exit Sub
                Else
                    ds.Tables.Remove(Dt_DJ_mx_info)
                    Dt_DJ_mx_info = New DataTable
                    Dt_DJ_mx_info.TableName = "明细记录"
                    ds.Tables.Add(Dt_DJ_mx_info)
                End If
            End If
        Loop Until Dt_DJ_mx_info.Rows.Count = DGV.Rows.Count


        Dt_DJ_mx_info.Columns.Add("折后单价", GetType(System.String))
        For Each dr As DataRow In Dt_DJ_mx_info.Rows
            ' The discounted price is unit price × discount, for example 10 × 0.9 = 9. It is
            ' stored as text in LOA_Str_dj_xsd format.
            dr("折后单价") = (OC_DbFiledVal_Ret_DecimalVal(dr("单价")) * OC_DbFiledVal_Ret_DecimalVal(dr("折扣"))).ToString(LOA_Str_dj_xsd)
        Next

        Using FastRprt As New FastReport.Report
            FastRprt.RegisterData(ds)
            FastRprt.PrintSettings.ShowDialog = False

            ' Edit mode only opens the designer on the given file. It neither prints nor updates
            ' the print count.
            If _Edit_Flag = True Then
                FastRprt.Load(_FrxFilename)
                FastRprt.Design()
            Else


                ' The template is chosen by type: pf_cjtzd uses the pftk file, otherwise a normal
                ' document uses pf and a return uses pfth. The dialog below may replace this
                ' choice.
                FastRprt.Load(Application.StartupPath & "\" & IIf(Cur_Dj_Type = YwDj_Type.pf_cjtzd, LOC_Str_PrnFile_pftk, IIf(Not TH_Flag, LOC_Str_PrnFile_pf, LOC_Str_PrnFile_pfth)))


                FastRprt.PrintSettings.ShowDialog = False
                If _PrinterName = "" Then
                    Using frmprndj As New frmprndj(DGV, IIf(Cur_Dj_Type = YwDj_Type.pf_cjtzd, LOC_Str_PrnFile_pftk, IIf(Not TH_Flag, LOC_Str_PrnFile_pf, LOC_Str_PrnFile_pfth)), Cur_Dj_Type)




                        If frmprndj.ShowDialog <> System.Windows.Forms.DialogResult.OK Then
                            Exit Sub
                        End If
                        ' The template, printer and copy count chosen in the dialog override the
                        ' defaults. Choosing preview exits without printing, so the count stays
                        ' unchanged.
                        FastRprt.Load(Application.StartupPath & "\" & frmprndj.cmbprnfilename.Text)
                        FastRprt.PrintSettings.Printer = frmprndj.CmbPrinter.Text
                        FastRprt.PrintSettings.Copies = frmprndj.NUDcopierNum.Value
                        If frmprndj.Pre_Flag Then
                            FastRprt.Show(True)
                            Exit Sub
                        End If
                    End Using
                Else
                    ' Printing to a named printer skips the dialog and uses the default template
                    ' loaded above.
                    FastRprt.PrintSettings.Printer = _PrinterName
                End If
                ' The count is recorded once Print has run.
                FastRprt.Print()
                Ywdj_Prn_Flag_Set(YwDj_Type.pf_zsd, Txtdjbh.Text)

            End If
        End Using



    End Sub
    Private Function Pfdj_Add() As Boolean
        Try
            ' Builds one price record per grid row for the customer now selected in Uc_kh1.
            ReDim Sp.Pfdj(0 To DGV.Rows.Count - 1)
            For i As Integer = 0 To DGV.Rows.Count - 1
                Sp.Pfdj(i).Spbh = DGV.Rows(i).Cells("商品编号").Value.ToString
                Sp.Pfdj(i).Khbh = Uc_kh1.GetBh
                Sp.Pfdj(i).Sl = DGV.Rows(i).Cells("数量").Value
                If cmbJgType.Text = "记忆价格" Then
                    Sp.Pfdj(i).Dj = DGV.Rows(i).Cells("单价").Value
                Else
                    ' Under any price type other than remembered prices, 0 is saved in place of
                    ' the grid price.
                    Sp.Pfdj(i).Dj = 0
                End If

                Sp.Pfdj(i).Rq_Str = DTPrq.Value.ToString(OC_format_DateTime)

                If TH_Flag Then
                    With Sp.Pfdj(i)
                        ' Return documents store negative quantities, for example 5 becomes -5.
                        ' This lets Khdj_Save tell returns from sales.
                        .Sl = .Sl * -1
                    End With

                End If
            Next

            If Not Sp.Khdj_Save(Sp.Pfdj) Then
                Return False
            End If
            Return True
        Catch ex As Exception
            MsgBox("更新客户记忆单价时失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return False
        End Try
    End Function
End Class
