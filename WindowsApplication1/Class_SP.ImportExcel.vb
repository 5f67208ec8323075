' Reads goods data from a user-chosen Excel sheet into arrays for the caller. Both import
' functions follow the same path: a file dialog, ReadExcelToDatatable, then one loop that skips
' rows with blank key cells and grows the arrays by one slot for each row kept. The count of kept
' rows is returned; -1 means a cancelled dialog, an empty sheet or an error, and 0 means the
' reader returned Nothing. Get_xls_col_boolean_Val turns yes/no cells into flags. Option Compare
' Text makes every string comparison in the file ignore case.
Option Compare Text
Imports WindowsApplication1.ExcelProc

Imports WindowsApplication1.MyProg.Mdl_公共子程序
Imports WindowsApplication1.MyVal.Mdl_全局常量
Imports WindowsApplication1.OemSoft.Mdl_定制软件
Partial Public Class Class_SP
    ''' <summary>
    ''' Fills the class arrays Spxx_From_In_Struct and Dj_Copyinfo at the same index for each kept
    ''' row, and puts category names that check_arr_samp_strval does not find in SPLB. Ret_FGSP_Flag
    ''' is written only when the loop finishes; on any early exit the caller's value stays.
    ''' </summary>
    Private Function 导入excel_读取商品信息与类别(ByVal samp_excel As String, ByRef SPLB() As String, ByRef Ret_FGSP_Flag As Boolean) As Integer
        '功能：选择要导入的Excel文件，并且按数据库需要的格式导入到DataTable
        '创建FrmSelFile窗体的实例
        Dim FrmSel As New FrmFrom_Select_file("")

        ' The filter string is in the dialog's "description|patterns" format, so both .xls and
        ' .xlsx files are listed.
        FrmSel.Find_File_Type = "Excel文件|*.xls;*.xlsx"
        FrmSel.LBmain.Text = "选择要导入的Excel文件"
        FrmSel.Lbfiletype.Text = "Excel文件:"
        FrmSel.Text = FrmSel.LBmain.Text
        ' The samp_excel path is offered as the starting choice in the dialog.
        FrmSel.Look_Find_PathFilename = samp_excel

        ' Returns before any array is touched, so a cancelled import leaves the shared arrays
        ' unchanged.
        If FrmSel.ShowDialog <> Windows.Forms.DialogResult.OK Then
            导入excel_读取商品信息与类别 = -1
            Exit Function
        End If

        Dim Path_Filename As String
        Path_Filename = FrmSel.TxtPath_Filename.Text

        Dim msgstr As String = ""
        Dim Save_errlog_flag As Boolean = False
        ' i is the index of the last filled slot, so -1 means none and i + 1 is the count
        ' returned.
        Dim i As Integer = -1

        Try

            ' The check boxes on this form are read inside the loop to blank out fields, and
            ' chkfgsp is read after the loop. Only a Cancel result stops the import.
            Dim frm As New frmdoc_in_out_item_select()

            If frm.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
                导入excel_读取商品信息与类别 = -1
                Exit Function
            End If

            Dim Ret_Dr_spxx_from_excel As New DataTable

            '将商品信息读取到datatable中
            Ret_Dr_spxx_from_excel = ReadExcelToDatatable(Path_Filename)


            ' Nothing from the reader gives 0, while a sheet with no rows gives -1, so only the
            ' Nothing case can be told apart by the caller.
            If Ret_Dr_spxx_from_excel Is Nothing Then
                导入excel_读取商品信息与类别 = 0
                Exit Function
            End If

            If Ret_Dr_spxx_from_excel.Rows.Count = 0 Then
                导入excel_读取商品信息与类别 = -1
                Exit Function
            End If

            Dim nxtSPLB As Integer = -1


            ' Optional columns are tested once here. Columns read directly below, such as 条形码 or
            ' 零售价, must exist, because DataRow throws ArgumentException for an unknown column name
            ' and the Catch then returns -1.
            Dim 供应商有列标题 As Boolean = Check_Dt_ColName_Exist_Flag(Ret_Dr_spxx_from_excel, "供应商")
            Dim 会员折扣有列标题 As Boolean = Check_Dt_ColName_Exist_Flag(Ret_Dr_spxx_from_excel, "会员折扣")
            Dim 导入单据的数量有列标题 As Boolean = Check_Dt_ColName_Exist_Flag(Ret_Dr_spxx_from_excel, "导入单据的数量")

            Dim 导入单据的单价有列标题 As Boolean = Check_Dt_ColName_Exist_Flag(Ret_Dr_spxx_from_excel, "导入单据的单价")
            Dim 导入单据的折扣有列标题 As Boolean = Check_Dt_ColName_Exist_Flag(Ret_Dr_spxx_from_excel, "导入单据的折扣")


            For Each row1_SP As DataRow In Ret_Dr_spxx_from_excel.Rows

                '1.判断是否为可用字段
                Select Case (OC_DbFiledVal_Ret_StrVal(row1_SP("商品编号")) = "") Or (OC_DbFiledVal_Ret_StrVal(row1_SP("商品名称")) = "")
                    ' Rows with a blank code or name are skipped without using up an index. If
                    ' every row is skipped, the result is 0 and neither array is resized, so both
                    ' keep their earlier contents.
                    Case True
                        Continue For
                End Select

                i = i + 1
                ' ReDim Preserve copies the array each time, keeping the earlier records and
                ' adding one slot for this row.
                ReDim Preserve Spxx_From_In_Struct(i)
                SP_Init(Spxx_From_In_Struct(i))
                Spxx_From_In_Struct(i).Spbh = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(row1_SP("商品编号")))
                Spxx_From_In_Struct(i).Txm = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(row1_SP("条形码")))

                Spxx_From_In_Struct(i).Spmc = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(row1_SP("商品名称")))
                ' The pinyin field comes from the name after it has already gone through
                ' OC_Str_Rules, and the result goes through OC_Str_Rules again.
                Spxx_From_In_Struct(i).Spmc_Py = OC_Str_Rules(Get_Py(Spxx_From_In_Struct(i).Spmc))
                Spxx_From_In_Struct(i).Ggxh = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(row1_SP("规格型号")))
                Spxx_From_In_Struct(i).Hjh = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(row1_SP("货架号")))
                Spxx_From_In_Struct(i).Lb = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(row1_SP("类别")))
                Spxx_From_In_Struct(i).Cd = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(row1_SP("产地")))
                Spxx_From_In_Struct(i).Pp = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(row1_SP("品牌")))
                ' The description and the unit are stored without going through OC_Str_Rules.
                Spxx_From_In_Struct(i).SPjj = OC_DbFiledVal_Ret_StrVal(row1_SP("商品简介"))


                Spxx_From_In_Struct(i).Pic_Path_Filename = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(row1_SP("图片路径")))
                Spxx_From_In_Struct(i).Dw = OC_DbFiledVal_Ret_StrVal(row1_SP("单位"))
                ' A blank unit cell defaults to 个.
                If Spxx_From_In_Struct(i).Dw = "" Then
                    Spxx_From_In_Struct(i).Dw = "个"
                End If
                Spxx_From_In_Struct(i).Lsj = OC_DbFiledVal_Ret_DecimalVal(row1_SP("零售价"))

                ' A blank cell gives 1 (no discount). Example: 0.85 is kept, but 85 falls outside
                ' 0 to 1 and is reset to 1 below.
                Spxx_From_In_Struct(i).Lszk = IIf(OC_DbFiledVal_Ret_StrVal(row1_SP("零售折扣")) = "", 1, OC_DbFiledVal_Ret_DecimalVal(row1_SP("零售折扣")))

                If (Spxx_From_In_Struct(i).Lszk < 0) Or (Spxx_From_In_Struct(i).Lszk > 1) Then
                    Spxx_From_In_Struct(i).Lszk = 1
                End If


                ' Without a 会员折扣 column, the member discount is always 1.
                If 会员折扣有列标题 Then
                    Spxx_From_In_Struct(i).Hyzk = IIf(OC_DbFiledVal_Ret_StrVal(row1_SP("会员折扣")) = "", 1, OC_DbFiledVal_Ret_DecimalVal(row1_SP("会员折扣")))
                    If (Spxx_From_In_Struct(i).Hyzk < 0) Or (Spxx_From_In_Struct(i).Hyzk > 1) Then
                        Spxx_From_In_Struct(i).Hyzk = 1
                    End If
                Else
                    Spxx_From_In_Struct(i).Hyzk = 1

                End If


                Spxx_From_In_Struct(i).Zdlsj = OC_DbFiledVal_Ret_DecimalVal(row1_SP("最低零售价"))

                Spxx_From_In_Struct(i).Pfj1 = OC_DbFiledVal_Ret_DecimalVal(row1_SP("批发价1"))
                Spxx_From_In_Struct(i).Pfj2 = OC_DbFiledVal_Ret_DecimalVal(row1_SP("批发价2"))
                Spxx_From_In_Struct(i).Pfj3 = OC_DbFiledVal_Ret_DecimalVal(row1_SP("批发价3"))

                Spxx_From_In_Struct(i).Jhj = OC_DbFiledVal_Ret_DecimalVal(row1_SP("进货价"))
                ' Fields that are not read from the sheet start at zero or empty.
                Spxx_From_In_Struct(i).Zhjhj = 0
                Spxx_From_In_Struct(i).Hyj = OC_DbFiledVal_Ret_DecimalVal(row1_SP("会员价"))
                Spxx_From_In_Struct(i).Cbj = 0  '成本价

                Spxx_From_In_Struct(i).Kcsl = 0
                Spxx_From_In_Struct(i).Xzsl = 0

                Spxx_From_In_Struct(i).Kczxspbh = ""

                Spxx_From_In_Struct(i).KcXx = OC_DbFiledVal_Ret_DecimalVal(row1_SP("库存下限"))
                Spxx_From_In_Struct(i).KcSx = 0


                ' Flag cells count as true only for 是, yes or true (see Get_xls_col_boolean_Val).
                Spxx_From_In_Struct(i).Cxsp_Flag = Get_xls_col_boolean_Val(OC_DbFiledVal_Ret_StrVal(row1_SP("促销商品")))

                Spxx_From_In_Struct(i).Cxj = OC_DbFiledVal_Ret_DecimalVal(row1_SP("促销价"))


                Spxx_From_In_Struct(i).Fdsp_Flag = Get_xls_col_boolean_Val(OC_DbFiledVal_Ret_StrVal(row1_SP("返点商品")))
                Spxx_From_In_Struct(i).Fdl = OC_DbFiledVal_Ret_DecimalVal(row1_SP("返点率"))

                Spxx_From_In_Struct(i).Bzq_day = OC_DbFiledVal_Ret_IntegetVal(row1_SP("保质期"))
                Spxx_From_In_Struct(i).Bzq_Dw = OC_DbFiledVal_Ret_StrVal(row1_SP("保质期单位"))
                ' Any unit other than 天 or 月, including a blank one, is forced to 天.
                If (Spxx_From_In_Struct(i).Bzq_Dw <> "天") And (Spxx_From_In_Struct(i).Bzq_Dw <> "月") Then
                    Spxx_From_In_Struct(i).Bzq_Dw = "天"
                End If

                Spxx_From_In_Struct(i).Scrq = OC_DbFiledVal_Ret_DateVal(row1_SP("生产日期"))
                ' The expiry date is the production date plus the shelf life, stored as text in
                ' OC_format_Date. Example: 3 with 月 adds three calendar months, and 3 with 天 adds
                ' three days.
                Select Case Spxx_From_In_Struct(i).Bzq_Dw
                    Case "月"
                        Spxx_From_In_Struct(i).Dqrq = DateAdd(DateInterval.Month, Spxx_From_In_Struct(i).Bzq_day, Spxx_From_In_Struct(i).Scrq).ToString(OC_format_Date)
                    Case Else
                        Spxx_From_In_Struct(i).Dqrq = DateAdd(DateInterval.Day, Spxx_From_In_Struct(i).Bzq_day, Spxx_From_In_Struct(i).Scrq).ToString(OC_format_Date)
                End Select

                Spxx_From_In_Struct(i).Jfsp_Flag = Get_xls_col_boolean_Val(OC_DbFiledVal_Ret_StrVal(row1_SP("积分商品")))

                Spxx_From_In_Struct(i).Jfj = OC_DbFiledVal_Ret_DecimalVal(row1_SP("积分价"))
                Spxx_From_In_Struct(i).Jfhgds = OC_DbFiledVal_Ret_DecimalVal(row1_SP("积分换购点数"))

                Spxx_From_In_Struct(i).Xgsp_Flag = Get_xls_col_boolean_Val(OC_DbFiledVal_Ret_StrVal(row1_SP("限购商品")))

                Spxx_From_In_Struct(i).Xgsl = OC_DbFiledVal_Ret_DecimalVal(row1_SP("限购数量"))

                '称重程序里面有字段，但不要求，所以要判断表列里面是否存在
                Spxx_From_In_Struct(i).Czsp_Flag = False
                ' Unlike the checks above the loop, this column test runs again for every row.
                If Check_Dt_ColName_Exist_Flag(Ret_Dr_spxx_from_excel, "称重商品") Then
                    Spxx_From_In_Struct(i).Czsp_Flag = Get_xls_col_boolean_Val(OC_DbFiledVal_Ret_StrVal(row1_SP("称重商品")))
                End If


                ' Sales, stock-time and status fields are reset, because the sheet carries no such
                ' data.
                Spxx_From_In_Struct(i).online_Flag = False
                Spxx_From_In_Struct(i).online_no = 0

                Spxx_From_In_Struct(i).TotalSaleSL = 0
                Spxx_From_In_Struct(i).TotalJhSL = 0
                Spxx_From_In_Struct(i).Zhjhsj = ""
                Spxx_From_In_Struct(i).Zhsalesj = ""
                Spxx_From_In_Struct(i).Zhchgsj = ""
                Spxx_From_In_Struct(i).Creatsj = ""
                Spxx_From_In_Struct(i).Use_Flag = False  '是否可用
                Spxx_From_In_Struct(i).Del_Flag = False

                Spxx_From_In_Struct(i).Stop_Flag = False

                Spxx_From_In_Struct(i).Tjsp_Flag = Get_xls_col_boolean_Val(OC_DbFiledVal_Ret_StrVal(row1_SP("特价商品")))

                Spxx_From_In_Struct(i).Qtsx1 = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(row1_SP("微商城分类")))
                Spxx_From_In_Struct(i).Qtsx2 = ""

                '20161120 加入供应商字段
                If 供应商有列标题 Then
                    ' Qtsx2 holds the supplier only when the sheet has that column; otherwise it
                    ' stays empty.
                    Spxx_From_In_Struct(i).Qtsx2 = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(row1_SP("供应商")))
                End If

                Spxx_From_In_Struct(i).Dxsp_Flag = Get_xls_col_boolean_Val(OC_DbFiledVal_Ret_StrVal(row1_SP("代销商品")))
                Spxx_From_In_Struct(i).Dxds = OC_DbFiledVal_Ret_DecimalVal(row1_SP("代销点数"))


                ' These overrides run after all parsing, so an unchecked option always wins over
                ' the sheet value. Zhjhj and Cbj are already 0 at this point.
                If frm.chklsj.Checked = False Then Spxx_From_In_Struct(i).Lsj = 0
                '进货价1
                If frm.chkjhj.Checked = False Then Spxx_From_In_Struct(i).Jhj = 0
                ''成本价1
                If frm.chkzhjhj.Checked = False Then Spxx_From_In_Struct(i).Zhjhj = 0
                ''成本价2
                If frm.chkcbdj.Checked = False Then Spxx_From_In_Struct(i).Cbj = 0
                ''会员价
                If frm.chkhyj.Checked = False Then Spxx_From_In_Struct(i).Hyj = 0
                ''促销价
                If frm.chkcxj.Checked = False Then Spxx_From_In_Struct(i).Cxj = 0
                '保质期
                If frm.chkbzq.Checked = False Then
                    '保质期天数
                    Spxx_From_In_Struct(i).Bzq_day = 0
                    '保质期天单位
                    Spxx_From_In_Struct(i).Bzq_Dw = "天"
                    '生产日期
                    Spxx_From_In_Struct(i).Scrq = OC_Min_Date
                    '到期日期
                    Spxx_From_In_Struct(i).Dqrq = OC_Min_Date
                End If
                ''货架号
                If frm.chkhjh.Checked = False Then Spxx_From_In_Struct(i).Hjh = ""
                '20161120 加入供应商字段
                If frm.chkgys.Checked = False Then Spxx_From_In_Struct(i).Qtsx2 = ""
                '会员折扣
                If frm.chkhyzk.Checked = False Then Spxx_From_In_Struct(i).Hyzk = 1
                '寻找新类别
                If Not check_arr_samp_strval(SPLB, (OC_DbFiledVal_Ret_StrVal(row1_SP("类别")))) Then
                    ' The raw category cell is used here, not the OC_Str_Rules result, and a blank
                    ' category can be added too. The lookup from the code further down runs after
                    ' this step, so a category found that way does not go into SPLB.
                    nxtSPLB = nxtSPLB + 1
                    ReDim Preserve SPLB(nxtSPLB)
                    SPLB(nxtSPLB) = OC_DbFiledVal_Ret_StrVal(row1_SP("类别"))
                End If

                ' Dj_Copyinfo is kept the same length as Spxx_From_In_Struct and matched to it by
                ' index i.
                ReDim Preserve Dj_Copyinfo(i)

                Dj_Copyinfo(i).spbh = Spxx_From_In_Struct(i).Spbh

                Dj_Copyinfo(i).SL = 0  '数量
                If 导入单据的数量有列标题 Then
                    Dj_Copyinfo(i).SL = OC_DbFiledVal_Ret_DecimalVal(row1_SP("导入单据的数量"))
                End If

                Dj_Copyinfo(i).Dj = 0 '价格
                If 导入单据的单价有列标题 Then
                    Dj_Copyinfo(i).Dj = OC_DbFiledVal_Ret_DecimalVal(row1_SP("导入单据的单价"))
                End If

                ' Document lines default to quantity 0, price 0 and discount 1 unless their
                ' optional columns exist.
                Dj_Copyinfo(i).Zk = 1
                If 导入单据的折扣有列标题 Then
                    Dj_Copyinfo(i).Zk = OC_DbFiledVal_Ret_DecimalVal(row1_SP("导入单据的折扣"))
                End If
                Dj_Copyinfo(i).Bz = ""

                ' A blank category is filled from Get_Sp_lbmc_from_spbh using the goods code; an
                ' empty result leaves it blank.
                If Spxx_From_In_Struct(i).Lb = "" Then
                    Dim Ret_Lbmc As String
                    Dim Lbbh, Lbmc, Lbpy As String
                    Lbbh = ""
                    Lbmc = ""
                    Lbpy = ""
                    Ret_Lbmc = Get_Sp_lbmc_from_spbh(Spxx_From_In_Struct(i).Spbh, Lbmc, Lbbh, Lbpy)
                    If Ret_Lbmc <> "" Then
                        Spxx_From_In_Struct(i).Lb = Ret_Lbmc
                    End If
                End If

            Next

            ' Read from the option form only after every row has been handled.
            Ret_FGSP_Flag = frm.chkfgsp.Checked

            导入excel_读取商品信息与类别 = i + 1


        Catch ex As Exception
            ' Any error, including a missing column, shows the message and returns -1; the arrays
            ' may already be partly filled by then.
            MsgBox("读取导入Excel文件的商品信息出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            导入excel_读取商品信息与类别 = -1
        End Try

    End Function

    ''' <summary>
    ''' Fills the matching arrays spbh and spdj with each goods code and its 单价或折扣 value. It starts
    ''' from the price-change sample file and has no field-option form. The return codes are the
    ''' same as in the goods import.
    ''' </summary>
    Private Function 导入excel_读取商品编号与单价(ByRef spbh() As String, ByRef spdj() As Decimal) As Integer

        '功能：选择要导入的Excel文件，并且按数据库需要的格式导入到DataTable
        '创建FrmSelFile窗体的实例
        Dim FrmSel As New FrmFrom_Select_file("")

        FrmSel.Find_File_Type = "Excel文件|*.xls;*.xlsx"
        FrmSel.LBmain.Text = "选择要导入的Excel文件"
        FrmSel.Lbfiletype.Text = "Excel文件:"
        FrmSel.Text = FrmSel.LBmain.Text
        FrmSel.Look_Find_PathFilename = Con_批量导入修改商品价格范例文件

        If FrmSel.ShowDialog <> Windows.Forms.DialogResult.OK Then
            导入excel_读取商品编号与单价 = -1
            Exit Function
        End If

        Dim Path_Filename As String
        Path_Filename = FrmSel.TxtPath_Filename.Text

        Dim msgstr As String = ""
        Dim Save_errlog_flag As Boolean = False
        Dim i As Integer = -1

        Try

            Dim Ret_Dr_spxx_from_excel As New DataTable

            '将商品信息读取到datatable中
            Ret_Dr_spxx_from_excel = ReadExcelToDatatable(Path_Filename)

            If Ret_Dr_spxx_from_excel Is Nothing Then
                导入excel_读取商品编号与单价 = 0
                Exit Function
            End If

            If Ret_Dr_spxx_from_excel.Rows.Count = 0 Then
                导入excel_读取商品编号与单价 = -1
                Exit Function
            End If

            Dim i_Row_Data_Flag As Integer = -1

            For Each row1_SP As DataRow In Ret_Dr_spxx_from_excel.Rows

                '1.判断是否为可用字段
                Select Case OC_DbFiledVal_Ret_StrVal(row1_SP("商品编号")) = ""
                    ' Only the code cell decides whether a row is kept.
                    Case True
                        Continue For
                End Select


                i = i + 1

                ' Both arrays are resized together so that index i refers to the same row in each.
                ReDim Preserve spbh(i)
                ReDim Preserve spdj(i)


                spbh(i) = OC_Str_Rules(OC_DbFiledVal_Ret_StrVal(row1_SP("商品编号")))

                ' The price-or-discount cell goes through OC_DbFiledVal_Ret_DecimalVal without any
                ' range check.
                spdj(i) = OC_DbFiledVal_Ret_DecimalVal(row1_SP("单价或折扣"))


            Next

            导入excel_读取商品编号与单价 = i + 1


        Catch ex As Exception
            ' The error ends the loop, so the arrays may hold only the rows read before the error.
            MsgBox("读取导入excel_读取商品编号与单价出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            导入excel_读取商品编号与单价 = -1
        End Try

    End Function


    ''' <summary>
    ''' Returns True only for 是, yes or true in any letter case; anything else, such as "Y", "1" or
    ''' " yes" with a space, gives False because the text is not trimmed.
    ''' </summary>
    Private Function Get_xls_col_boolean_Val(ByVal temp_str As String) As Boolean
        Dim Flag As Boolean = False
        Select Case temp_str.ToUpper
            Case "是".ToUpper, "yes".ToUpper, "true".ToUpper
                Flag = True
        End Select
        Return Flag
    End Function
End Class
