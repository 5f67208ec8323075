' Imports products, their categories and document lines from an Access .mdb file that the user
' picks, and fills shared arrays for later copy or import steps. Two dialogs run first: one to
' choose the file, then an item form whose checkboxes decide which read fields are zeroed or
' cleared. One MyDB connection and one reader are reused for three queries in order: products,
' distinct categories, then document lines. The reader is closed before each RunSql, and both are
' closed in Finally. Option Compare Text makes the string comparisons below text-based rather than
' binary.
Option Compare Text
Imports System.Data.OleDb
Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyVal
Imports NPOI.SS.UserModel
Imports NPOI.HSSF.UserModel
Imports NPOI.XSSF.UserModel
Imports WindowsApplication1.MyRunTimes

Partial Public Class Class_SP

    ''' <summary>
    ''' Returns the number of product rows read into Spxx_From_In_Struct. It returns -1 if either
    ''' dialog is cancelled, the product table is empty, or any exception occurs. SPLB and
    ''' Ret_FGSP_Flag are outputs. In_Have_Dj_Flag only chooses which argument is passed to the file
    ''' dialog. Dj_Copyinfo is filled as a side effect.
    ''' </summary>
    Private Function 导入mdb_读取商品信息与类别与单据(ByRef SPLB() As String, ByRef Ret_FGSP_Flag As Boolean, ByRef In_Have_Dj_Flag As Boolean) As Integer
        '以下是读取需要复制的数据库信息，取SQL文件
        Dim myfrmfromselet As New FrmFrom_Select_file(IIf(In_Have_Dj_Flag, "商品与单据_复制与导入", ""))

        myfrmfromselet.Find_File_Type = "Mdb文件|*.mdb"
        myfrmfromselet.LBmain.Text = "选择要导入的Mdb文件"
        myfrmfromselet.Lbfiletype.Text = "MDB文件:"
        myfrmfromselet.Text = myfrmfromselet.LBmain.Text
        ' This cancel exits before the Try, so no connection has been opened and Finally does not
        ' run.
        If myfrmfromselet.ShowDialog <> Windows.Forms.DialogResult.OK Then Return -1
        Dim MDB_File As String
        MDB_File = myfrmfromselet.TxtPath_Filename.Text
        ' The counters start at -1 so the first row raises them to index 0, and the count is
        ' always the last index plus one.
        Dim In_SPXX_Rec_No As Integer = -1, In_Dj_Rec_No As Integer = -1
        Dim InMdb_Reader As OleDbDataReader = Nothing
        Dim InMdb_OpenDb As New MyDB
        Try
            Dim myfrmitems As New frmdoc_in_out_item_select
            If myfrmitems.ShowDialog = Windows.Forms.DialogResult.Cancel Then
                Return -1
            End If
            InMdb_OpenDb.OpenDb("access", MDB_File, "admin", Mdb_Pass, "")
            If Not IsNothing(InMdb_Reader) Then InMdb_Reader.Close()
            InMdb_OpenDb.RunSql("select * from [新商品信息] ", InMdb_Reader)
            ' With no product rows, the category and document reads are skipped. SPLB and
            ' Dj_Copyinfo then keep whatever the caller already had.
            If Not InMdb_Reader.HasRows Then
                Return -1
            End If
            While InMdb_Reader.Read
                In_SPXX_Rec_No += 1
                ' The array grows by one slot per row. Three rows give indexes 0 to 2 and a return
                ' value of 3. The first row shrinks any older, longer array to one element, so
                ' stale entries beyond the count are dropped.
                ReDim Preserve Spxx_From_In_Struct(In_SPXX_Rec_No)
                ' SP_Init resets the slot before filling it. Without this, the reused index 0
                ' would keep values from a previous import in any field not set below.
                SP_Init(Spxx_From_In_Struct(In_SPXX_Rec_No))
                With Spxx_From_In_Struct(In_SPXX_Rec_No)
                    .Spbh = OC_DbFiledVal_Ret_StrVal(InMdb_Reader.Item("商品编号"))
                    .Txm = OC_DbFiledVal_Ret_StrVal(InMdb_Reader.Item("条形码"))
                    .Spmc = OC_DbFiledVal_Ret_StrVal(InMdb_Reader.Item("商品名称"))
                    .Spmc_Py = OC_DbFiledVal_Ret_StrVal(InMdb_Reader.Item("拼音编号"))
                    .Ggxh = OC_DbFiledVal_Ret_StrVal(InMdb_Reader.Item("规格型号"))
                    .Hjh = OC_DbFiledVal_Ret_StrVal(InMdb_Reader.Item("货架号"))
                    .Lb = OC_DbFiledVal_Ret_StrVal(InMdb_Reader.Item("类别"))
                    .Cd = OC_DbFiledVal_Ret_StrVal(InMdb_Reader.Item("产地"))
                    .Pp = OC_DbFiledVal_Ret_StrVal(InMdb_Reader.Item("品牌"))
                    .SPjj = OC_DbFiledVal_Ret_StrVal(InMdb_Reader.Item("商品简介"))
                    .Pic_Path_Filename = OC_DbFiledVal_Ret_StrVal(InMdb_Reader.Item("图片路径"))
                    .Dw = OC_DbFiledVal_Ret_StrVal(InMdb_Reader.Item("单位"))
                    .Lsj = OC_DbFiledVal_Ret_DecimalVal(InMdb_Reader.Item("零售价"))
                    .Lszk = OC_DbFiledVal_Ret_DecimalVal(InMdb_Reader.Item("零售折扣"))
                    .Hyzk = OC_DbFiledVal_Ret_DecimalVal(InMdb_Reader.Item("会员折扣"))
                    .Zdlsj = OC_DbFiledVal_Ret_DecimalVal(InMdb_Reader.Item("最低零售价"))
                    .Pfj1 = OC_DbFiledVal_Ret_DecimalVal(InMdb_Reader.Item("批发价1"))
                    .Pfj2 = OC_DbFiledVal_Ret_DecimalVal(InMdb_Reader.Item("批发价2"))
                    .Pfj3 = OC_DbFiledVal_Ret_DecimalVal(InMdb_Reader.Item("批发价3"))
                    .Jhj = OC_DbFiledVal_Ret_DecimalVal(InMdb_Reader.Item("进货价"))
                    .Zhjhj = OC_DbFiledVal_Ret_DecimalVal(InMdb_Reader.Item("最后进货价"))
                    .Hyj = OC_DbFiledVal_Ret_DecimalVal(InMdb_Reader.Item("会员价"))
                    .Cbj = OC_DbFiledVal_Ret_DecimalVal(InMdb_Reader.Item("成本单价"))
                    ' Stock, sales totals, timestamps and state flags are not taken from the file.
                    ' Every imported product starts with them at zero, empty or False.
                    .Kcsl = 0
                    .Xzsl = 0
                    .Kczxspbh = ""
                    .KcXx = OC_DbFiledVal_Ret_DecimalVal(InMdb_Reader.Item("库存下限"))
                    .KcSx = OC_DbFiledVal_Ret_DecimalVal(InMdb_Reader.Item("库存上限"))

                    .Cxsp_Flag = OC_DbFiledVal_Ret_IntegetVal(InMdb_Reader.Item("促销商品"))
                    .Cxj = OC_DbFiledVal_Ret_DecimalVal(InMdb_Reader.Item("促销价"))
                    .Fdsp_Flag = OC_DbFiledVal_Ret_IntegetVal(InMdb_Reader.Item("返点商品"))
                    .Fdl = OC_DbFiledVal_Ret_DecimalVal(InMdb_Reader.Item("返点率"))
                    .Bzq_day = OC_DbFiledVal_Ret_IntegetVal(InMdb_Reader.Item("保质期"))
                    .Bzq_Dw = OC_DbFiledVal_Ret_StrVal(InMdb_Reader.Item("保质期单位"))
                    ' Any unit other than 天 or 月, including an empty value, becomes 天.
                    If .Bzq_Dw <> "天" And .Bzq_Dw <> "月" Then
                        .Bzq_Dw = "天"
                    End If
                    .Scrq = OC_DbFiledVal_Ret_DateVal(InMdb_Reader.Item("生产日期"))
                    .Dqrq = OC_DbFiledVal_Ret_DateVal(InMdb_Reader.Item("到期日期"))
                    .Jfsp_Flag = OC_DbFiledVal_Ret_IntegetVal(InMdb_Reader.Item("积分商品"))
                    .Jfj = OC_DbFiledVal_Ret_DecimalVal(InMdb_Reader.Item("积分价"))
                    .Jfhgds = OC_DbFiledVal_Ret_DecimalVal(InMdb_Reader.Item("积分换购点数"))
                    .Xgsp_Flag = OC_DbFiledVal_Ret_IntegetVal(InMdb_Reader.Item("限购商品"))
                    .Xgsl = OC_DbFiledVal_Ret_DecimalVal(InMdb_Reader.Item("限购数量"))
                    .Czsp_Flag = OC_DbFiledVal_Ret_IntegetVal(InMdb_Reader.Item("称重商品"))
                    .online_Flag = False
                    .online_no = 0
                    .TotalSaleSL = 0
                    .TotalJhSL = 0
                    .Zhjhsj = ""
                    .Zhsalesj = ""
                    .Zhchgsj = ""
                    .Creatsj = ""
                    .Use_Flag = False
                    .Del_Flag = False
                    .Stop_Flag = False
                    .Tjsp_Flag = OC_DbFiledVal_Ret_IntegetVal(InMdb_Reader.Item("特价商品"))
                    .Qtsx1 = OC_DbFiledVal_Ret_StrVal(InMdb_Reader.Item("其它属性1"))
                    .Qtsx2 = OC_DbFiledVal_Ret_StrVal(InMdb_Reader.Item("其它属性2"))
                    .Dxsp_Flag = OC_DbFiledVal_Ret_IntegetVal(InMdb_Reader.Item("代销商品"))
                    .Dxds = OC_DbFiledVal_Ret_DecimalVal(InMdb_Reader.Item("代销点数"))
                    ' Each field is read first and only zeroed afterwards when its option is
                    ' unchecked. A missing column therefore still raises an error even if the user
                    ' excluded it.
                    If myfrmitems.chklsj.Checked = False Then
                        .Lsj = 0
                    End If
                    If myfrmitems.chkjhj.Checked = False Then
                        .Jhj = 0
                    End If
                    If myfrmitems.chkzhjhj.Checked = False Then
                        .Zhjhj = 0
                    End If
                    If myfrmitems.chkcbdj.Checked = False Then
                        .Cbj = 0
                    End If
                    If myfrmitems.chkhyj.Checked = False Then
                        .Hyj = 0
                    End If
                    If myfrmitems.chkcxj.Checked = False Then
                        .Cxj = 0
                    End If

                    ' Turning off the shelf-life option clears all four related fields together,
                    ' so the days, the unit and both dates stay consistent.
                    If myfrmitems.chkbzq.Checked = False Then
                        .Bzq_day = 0
                        .Bzq_Dw = "天"
                        .Scrq = OC_Min_Date
                        .Dqrq = OC_Min_Date
                    End If
                    If myfrmitems.chkhjh.Checked = False Then
                        .Hjh = ""
                    End If
                    ' The chkgys option controls Qtsx2, which is read from the 其它属性2 column.
                    If myfrmitems.chkgys.Checked = False Then
                        .Qtsx2 = ""
                    End If
                End With
            End While
            ' This is only reached when product rows exist, so an early -1 leaves the caller's
            ' flag unchanged.
            Ret_FGSP_Flag = myfrmitems.chkfgsp.Checked
            '读类别
            Dim In_LB_Rec_No As Integer = -1
            ' SPLB begins as one element so that the first ReDim Preserve(0) below keeps its size.
            ReDim SPLB(0)
            If Not IsNothing(InMdb_Reader) Then InMdb_Reader.Close()

            InMdb_OpenDb.RunSql("select distinct 类别 from [新商品信息] ", InMdb_Reader)
            ' An empty result sets SPLB to Nothing rather than to an empty array, so callers must
            ' test it for Nothing.
            If InMdb_Reader.HasRows = False Then SPLB = Nothing
            While InMdb_Reader.Read
                In_LB_Rec_No += 1
                ReDim Preserve SPLB(In_LB_Rec_No)
                ' A null category, if present, still becomes an entry through the conversion
                ' helper, since DISTINCT returns it as its own row.
                SPLB(In_LB_Rec_No) = OC_DbFiledVal_Ret_StrVal(InMdb_Reader.Item("类别"))
            End While

            '读单据
            ReDim Dj_Copyinfo(0)
            If Not IsNothing(InMdb_Reader) Then InMdb_Reader.Close()
            ' Ordering by id keeps the document lines in the file's insertion order.
            InMdb_OpenDb.RunSql("select * from [单据] order by id", InMdb_Reader)
            ' If rows exist but every one has an empty product code, Dj_Copyinfo stays a single
            ' default element.
            If InMdb_Reader.HasRows = False Then Dj_Copyinfo = Nothing
            While InMdb_Reader.Read
                ' Lines without a product code are skipped. The counter only advances for kept
                ' lines, so indexes stay contiguous.
                If OC_DbFiledVal_Ret_StrVal(InMdb_Reader.Item("商品编号")) <> "" Then
                    In_Dj_Rec_No += 1

                    ReDim Preserve Dj_Copyinfo(In_Dj_Rec_No)
                    Dj_Copyinfo(In_Dj_Rec_No).spbh = OC_DbFiledVal_Ret_StrVal(InMdb_Reader.Item("商品编号"))
                    Dj_Copyinfo(In_Dj_Rec_No).SL = OC_DbFiledVal_Ret_DecimalVal(InMdb_Reader.Item("数量"))
                    Dj_Copyinfo(In_Dj_Rec_No).Dj = OC_DbFiledVal_Ret_DecimalVal(InMdb_Reader.Item("单价"))
                    Dj_Copyinfo(In_Dj_Rec_No).Zk = OC_DbFiledVal_Ret_DecimalVal(InMdb_Reader.Item("折扣"))
                    Dj_Copyinfo(In_Dj_Rec_No).Bz = OC_DbFiledVal_Ret_StrVal(InMdb_Reader.Item("备注"))

                End If
            End While

            Return In_SPXX_Rec_No + 1
        Catch ex As Exception
            ' Any failure, including a missing column or a wrong password, ends here. Outputs
            ' already assigned by then keep their partial values.
            MsgBox("读取导入mdb文件的商品信息出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return -1
        Finally
            ' Finally also runs on each Return inside the Try, including the cancel and
            ' empty-table exits.
            If Not IsNothing(InMdb_Reader) Then InMdb_Reader.Close()
            InMdb_OpenDb.Close()
        End Try

    End Function

End Class
