' Holds three routines of the purchase form: writing a supplier's opening balance as a purchase
' document plus a linked payment record, printing the current document through FastReport, and
' saving per-item remembered prices. Save_QC_DJ updates the supplier total and clears the old
' opening records before adding new ones. Prn_Dj fills a DataSet of four named tables from the
' form's controls and grid, then opens the designer, previews, or prints and records the print.
' jhdj_Add copies grid rows into Sp.Jhdj and saves them in one call. Option Compare Text makes
' string comparisons here case-insensitive.
Option Compare Text
Imports WindowsApplication1.Fastreport_Prn
Imports WindowsApplication1.Fastreport_Prn.Mdl_prn
Imports WindowsApplication1.MyDJ
Imports WindowsApplication1.MyProg
Partial Public Class Frmjh
    Inherits System.Windows.Forms.Form

    Public Function Save_QC_DJ(ByVal Sougysbh As String, ByVal gysbh As String, ByVal je As Decimal) As Boolean
        Try
            ' The supplier total is written before the zero check, so a zero amount still sets 总金额
            ' to 0.
            CNmain.RunSql("update 供应商信息 set 总金额=" & je & " where 供应商编号='" & Replace(gysbh, "'", "''") & "'")

            Dim djbh As String = "QCJZ_" & Sougysbh

            CNmain.RunSql("delete * from 进货总表 where 单据编号='" & Replace(djbh, "'", "''") & "'")

            fkd_Del(YwDj_Type.Jh_zsd, djbh)

            ' With je = 0 the work ends after clearing: the total is 0, no document is created and
            ' the result is True.
            If je = 0 Then Return True

            ' The whole amount is both the total and the amount payable, with nothing paid and
            ' nothing rounded off; e.g. je = 500 gives hjje 500 and hjyfzk 500. The payment due
            ' date is one year from today.
            Dim JHD_ADD_OB As New _DJStruct_Jhd_ZB
            With JHD_ADD_OB
                .djbh = "QCJZ_" & gysbh
                .Dj_Type = YwDj_Type.Jh_zsd
                .gysbh = gysbh
                .gyslsh = 0
                .drlsh = 0
                .hjsl = 0
                .hjje = je
                .hjyfje = 0
                .hjql = 0
                .hjyfzk = je
                .fkqx_date = Today.AddDays(365)
                .rq = Now
                .gh = OC_Curr_Gh
                .StoreName = OC_Curr_StoreName
                .djbz = "期初建帐"
                .th = "进货"
                .zf = "有效"
                .jsfs = "现金"
                .ck = ""
                .JgType = "记忆价格"
                .Jqbh = OC_Curr_jqbh
                .Prn_times = 0
                .Prn_DateTime_Str = ""
            End With

            ' A failure here returns False, and the total update and deletions above stay in
            ' place.
            If Not JHD_ADD_ZB(JHD_ADD_OB, YwDj_Type.Jh_zsd) Then
                Return False
            End If

            '生成付款单
            Dim Fkd_ZB_ob As New _DJStruct_Fkd_ZB
            ' The payment header links back to the opening purchase document through DjType and
            ' DjType_djbh.
            With Fkd_ZB_ob
                .djbh = ""
                .Bz = "期初建帐"
                .DjType = YwDj_Type.Jh_zsd
                .DjType_djbh = JHD_ADD_OB.djbh
                .DwType = YwDj_DwType.Gys
                .DwType_Dwbh = gysbh
                .DjJe = je
                .Fkje = 0
                .Qlje = 0
                .Dec_YFkje = 0
                .StoreName = OC_Curr_StoreName
                .Jsr = OC_Curr_Gh
                .Jsfs = "现金"
                .Rq = Now
                .Jqbh = OC_Curr_jqbh
                .ZF_state = YwDj_Zt.YXDJ
                .cz_bz = ""
            End With

            Dim Fkd_mx_ob As New _DJStruct_Fkd_mx
            With Fkd_mx_ob
                .djbh = ""
                .Xh = 1
                .Rq = Fkd_ZB_ob.Rq
                .Fkqx = ""
                .Zje = Fkd_ZB_ob.DjJe
                .Sou_Qkje = Fkd_ZB_ob.DjJe
                .BcFkje = Fkd_ZB_ob.Fkje
                .BcQlje = Fkd_ZB_ob.Qlje
                ' With no payment and no rounding, the new outstanding amount equals the total;
                ' e.g. 500 − 0 − 0 = 500.
                .New_Qkje = .Zje - .BcFkje - .BcQlje
                .Ywlx = Fkd_ZB_ob.DjType
                .Ywlx_djbh = Fkd_ZB_ob.DjType_djbh
            End With
            ' Fkd_Add returns a string, and an empty result is treated as failure.
            If Fkd_Add(Fkd_ZB_ob, {Fkd_mx_ob}) = "" Then
                Return False
            End If


            Return True
        Catch ex As Exception
            ' Any exception is shown to the user and reported as False.
            MessageBox.Show("生成供应商的期初金额有误！" & vbCrLf & ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' _Edit_Flag opens the designer on _FrxFilename. An empty _PrinterName shows the print dialog;
    ''' otherwise printing goes straight to that printer.
    ''' </summary>
    Public Sub Prn_Dj(ByVal Djtype As String, Optional ByVal _PrinterName As String = "", Optional ByVal _Edit_Flag As Boolean = False, Optional ByVal _FrxFilename As String = "")
        Dim myds As New DataSet
        ' RegisterData registers the tables under these names.
        Dim dt_Com As New DataTable : dt_Com.TableName = "公司信息" : myds.Tables.Add(dt_Com)
        Dim dt_CusOrSup As New DataTable : dt_CusOrSup.TableName = "供应商信息" : myds.Tables.Add(dt_CusOrSup)
        Dim dt_HZ As New DataTable : dt_HZ.TableName = "单据汇总" : myds.Tables.Add(dt_HZ)
        Dim dt_Mx As New DataTable : dt_Mx.TableName = "明细记录" : myds.Tables.Add(dt_Mx)

        Mdl_prn.Prn_Fill_Gsxx(dt_Com)
        Mdl_prn.Prn_Fill_Gysxx(dt_CusOrSup, Uc_Gys1.GetBh)

        Dt_Add_ColAndVal_Str(dt_HZ, "业务类型", Cur_Dj_Type)
        ' The document number is printed only for Jh_zsd or when Sou_djbh is set.
        Dt_Add_ColAndVal_Str(dt_HZ, "单据编号", IIf(Djtype = YwDj_Type.Jh_zsd Or Sou_djbh <> "", Txtdjbh.Text, ""))
        Dt_Add_ColAndVal_Str(dt_HZ, "供应商流水号", IIf(Djtype = YwDj_Type.Jh_zsd, Txtgyslsh.Text, ""))
        Dt_Add_ColAndVal_Str(dt_HZ, "当日流水号", IIf(Djtype = YwDj_Type.Jh_zsd, txtdrlsh.Text, ""))

        Dt_Add_ColAndVal_Str(dt_HZ, "制单工号", txtgh.Text)
        Dt_Add_ColAndVal_Str(dt_HZ, "门店名称", txtStoreName.Text)
        Dt_Add_ColAndVal_Str(dt_HZ, "机器编号", txtjqbh.Text)
        Dt_Add_ColAndVal_Str(dt_HZ, "是否退货", IIf(Not TH_Flag, "", "退货"))
        Dt_Add_ColAndVal_Str(dt_HZ, "是否作废", IIf(Not ZF_Flag, "", "作废"))
        Dt_Add_ColAndVal_Str(dt_HZ, "制单日期", DTPrq.Value.ToString(OC_format_Date))
        Dt_Add_ColAndVal_Str(dt_HZ, "制单日期时间", DTPrq.Value.ToString(OC_format_DateTime))
        Dt_Add_ColAndVal_Str(dt_HZ, "付款期限", dtpfkqx.Value.ToString(OC_format_Date))
        Dt_Add_ColAndVal_Str(dt_HZ, "仓库", cmbck.Text)

        Dim _yfje As Decimal = OC_DbFiledVal_Ret_DecimalVal(txtyfje.Text)
        Dim Str_Jsfs As String = IIf(_yfje <> 0, cmbjsfs.Text, "") '是否有结算金额，只有有结算金额时才打印结算方式，有些单没结算，就不需要去打印结算方式的。
        Dt_Add_ColAndVal_Str(dt_HZ, "结算方式", Str_Jsfs)
        Dt_Add_ColAndVal_Str(dt_HZ, "结算方式_无结算金额也打印", cmbjsfs.Text)

        Dt_Add_ColAndVal_Str(dt_HZ, "单据备注", cmbdjbz.Text)
        Dt_Add_ColAndVal_Str(dt_HZ, "合计数量", txthjsl.Text)
        Dt_Add_ColAndVal_Str(dt_HZ, "合计金额", txthjje.Text)
        Dt_Add_ColAndVal_Str(dt_HZ, "合计金额大写", RMB_DX(OC_DbFiledVal_Ret_DecimalVal(txthjje.Text)))

        Dt_Add_ColAndVal_Str(dt_HZ, "已付金额", txtyfje.Text)
        Dt_Add_ColAndVal_Str(dt_HZ, "去零金额", txtqlje.Text)
        Dt_Add_ColAndVal_Str(dt_HZ, "应付金额", txtyfzk.Text)

        Dt_Add_ColAndVal_Str(dt_HZ, "打印次数", Ywdj_Prn_Flag_read(YwDj_Type.Jh_zsd, Txtdjbh.Text) + 1)

        Mdl_prn.Prn_Fill_Dgv_To_DataTable(dt_Mx, DGV, True)
        dt_Mx.Columns.Add("折后单价", GetType(String))
        For Each R As DataRow In dt_Mx.Rows
            ' Discounted price is unit price times discount, e.g. 10 × 0.9 = 9, formatted with
            ' LOA_Str_dj_xsd.
            R.Item("折后单价") = (OC_DbFiledVal_Ret_DecimalVal(R.Item("单价")) * OC_DbFiledVal_Ret_DecimalVal(R.Item("折扣"))).ToString(LOA_Str_dj_xsd)
        Next
        Dim myreport As New FastReport.Report
        myreport.RegisterData(myds)
        myreport.PrintSettings.ShowDialog = False
        If _Edit_Flag Then
            myreport.Load(_FrxFilename)
            myreport.Design()
        Else
            ' Jh_cjtzd uses the jhtk template; otherwise TH_Flag chooses jhth over jh.
            myreport.Load(Application.StartupPath & "\" & IIf(Cur_Dj_Type = YwDj_Type.Jh_cjtzd, LOC_Str_PrnFile_jhtk, IIf(Not TH_Flag, LOC_Str_PrnFile_jh, LOC_Str_PrnFile_jhth)))
            myreport.PrintSettings.ShowDialog = False

            If _PrinterName = "" Then
                Using FRM As New frmprndj(DGV, IIf(Cur_Dj_Type = YwDj_Type.Jh_cjtzd, LOC_Str_PrnFile_jhtk, IIf(TH_Flag, LOC_Str_PrnFile_jhth, LOC_Str_PrnFile_jh)), Cur_Dj_Type)
                    If FRM.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub

                    myreport.Load(Application.StartupPath & "\" & FRM.cmbprnfilename.Text)
                    myreport.PrintSettings.Printer = FRM.CmbPrinter.Text
                    myreport.PrintSettings.Copies = FRM.NUDcopierNum.Value
                    ' Preview is modal and returns early, so previews neither print nor add to the
                    ' print count.
                    If FRM.Pre_Flag Then
                        myreport.Show(True)
                        Exit Sub
                    End If
                End Using
            Else
                myreport.PrintSettings.Printer = _PrinterName
            End If

            myreport.Print()
            ' The print is recorded under Jh_zsd whatever Cur_Dj_Type is.
            Ywdj_Prn_Flag_Set(YwDj_Type.Jh_zsd, Txtdjbh.Text)
        End If
    End Sub


    Private Function jhdj_Add() As Boolean
        Try
            ' The array is sized to the grid; with zero rows, ReDim to −1 yields an empty array.
            ReDim Sp.Jhdj(DGV.Rows.Count - 1)
            For I As Integer = 0 To DGV.Rows.Count - 1
                Sp.Jhdj(I).Spbh = DGV.Rows(I).Cells("商品编号").Value.ToString
                Sp.Jhdj(I).Gysbh = Uc_Gys1.GetBh
                Sp.Jhdj(I).Sl = DGV.Rows(I).Cells("数量").Value
                ' Only the "记忆价格" mode stores the row price; every other mode stores 0.
                If cmbJgType.Text = "记忆价格" Then
                    Sp.Jhdj(I).Dj = DGV.Rows(I).Cells("单价").Value
                Else
                    Sp.Jhdj(I).Dj = 0
                End If
                Sp.Jhdj(I).Rq_Str = DTPrq.Value.ToString(OC_format_DateTime)
                ' Return documents store negated quantities, e.g. 5 becomes −5.
                If TH_Flag Then Sp.Jhdj(I).Sl *= -1
            Next

            ' All rows are saved in one call, and its failure returns False without a message.
            If Not Sp.Gysdj_Save(Sp.Jhdj) Then Return False
            Return True
        Catch ex As Exception
            MsgBox("更新供应商记忆单价时失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return False
        End Try
    End Function
End Class
