Option Compare Text

Namespace MyDJ
    ''' <summary>
    ''' Writes the documents of Mdl_金额_收款单_付款单.vb into the main database (CNmain). None of
    ''' these opens a transaction: a caller that saves several rows as one document wraps them in
    ''' CNmain.BeginTransaction / Commit itself. Each Boolean function shows the error and returns
    ''' False when its row can't be written; Skd_Add and Fkd_Add return "" then.
    ''' </summary>
    Partial Module Mdl_金额_收款单_付款单

        ''' <summary>Text values go in as "" rather than NULL.</summary>
        Private Function Txt(ByVal Val As String) As String
            Return If(Val, "")
        End Function

        ''' <summary>A due date typed as text: stored in the usual date form, or "" when it is no date.</summary>
        Private Function Date_Txt(ByVal Val As String) As String
            If Not IsDate(Val) Then Return ""
            Return CDate(Val).ToString(OC_format_DateTime)
        End Function

        ''' <summary>
        ''' Rounds an amount to the decimals of the price format LOA_Str_dj_xsd ("0.00" by default),
        ''' half away from zero: 12.50 × 3 × 0.9 = 33.75, 10 × 0.333 = 3.33.
        ''' </summary>
        Public Function je_to_zero(ByVal je As Decimal) As Decimal
            Dim Fmt As String = IIf(String.IsNullOrEmpty(LOA_Str_dj_xsd), "0.00", LOA_Str_dj_xsd)
            Return CDec(je.ToString(Fmt))
        End Function

#Region "零售单"
        Public Function LSD_ADD_ZB(ByVal ZB As _DJStruct_Lsd_ZB) As Boolean
            Try
                With ZB
                    CNmain.RunSql_Para_Insert("零售总表", "单据编号,日期,仓库,退货,会员卡号,结算方式,业务员,工号,门店名称,机器编号," &
                               "合计零售价金额,合计金额,合计优惠金额,合计数量,合计商品种类,合计成本金额,合计返点金额,合计代销金额,合计返点商品合计金额," &
                               "合计毛利金额,合计毛利率,客户给付,找零金额,找零方式,找零卡号,单据备注,活动类型,活动名称,会员欠款,打印,打印时间",
                               Txt(.djbh), .rq, Txt(.ck), Txt(.Th), Txt(.hykh), Txt(.jsfs), Txt(.ywy), Txt(.gh), Txt(.StoreName), Txt(.Jqbh),
                               .hjlsjje, .hjje, .hjyhje, .hjsl, .hjspzl, .hjcbje, .hjfdje, .HjDxje, .hjfdsphjje,
                               .hjmlje, .hjmll, .khgf, .zlje, Txt(.ZL_Mode), Txt(.ZL_Hykh), Txt(.djbz), Txt(.Hdtype), Txt(.Hdname),
                               .HY_QK_Flag, IIf(.Prn_Flag, 1, 0), Txt(.Prn_DateTime_Str))
                End With
                Return True
            Catch ex As Exception
                MessageBox.Show("保存零售总表失败！单号:" & ZB.djbh & vbCrLf & ex.Message)
                Return False
            End Try
        End Function

        Public Function LSD_ADD_MX(ByVal MX As _DJStruct_Lsd_MX) As Boolean
            Try
                With MX
                    CNmain.RunSql_Para_Insert("零售明细表", "单据编号,商品编号,数量,单价,折扣,折后单价,金额,活动名称,活动类型,成本单价,成本金额,序列号," &
                               "商品返点率,商品返点金额,代销点数,代销金额,毛利金额,毛利率,零售价,零售价金额,优惠金额,已退货数",
                               Txt(.djbh), Txt(.spbh), .sl, .dj, .zk, .zkdj, .je, Txt(.Hdname), Txt(.Hdtype), .cbdj, .cbje, Txt(.Xlh),
                               .fdl, .fdje, .Dxds, .Dxje, .mlje, .mll, .lsj, .lsjje, .yhje, .Already_Thsl)
                End With
                Return True
            Catch ex As Exception
                MessageBox.Show("保存零售明细失败！单号:" & MX.djbh & " 商品编号:" & MX.spbh & vbCrLf & ex.Message)
                Return False
            End Try
        End Function
#End Region

#Region "批发单 / 进货单"
        ''' <summary>批发单 or 批发待审核单 header: Save_Type (YwDj_Type.Pf_zsd / Pf_ydd) picks the table.</summary>
        Public Function PFD_ADD_ZB(ByVal ZB As _DJStruct_Pfd_ZB, ByVal Save_Type As String) As Boolean
            Try
                With ZB
                    CNmain.RunSql_Para_Insert(IIf(Save_Type = YwDj_Type.Pf_ydd, "批发待审核单总表", "批发总表"),
                               "单据编号,日期,业务类型,客户编号,客户流水号,当日流水号,仓库,单据备注,工号,业务员,合计数量,合计金额,去零,已收款,应收款,收款期限," &
                               "合计成本金额,合计返点金额,合计代销金额,合计毛利金额,合计毛利率,结算方式,退货,作废,价格类型,门店名称,机器编号,打印,打印时间,提货进度",
                               Txt(.djbh), .rq, Txt(.Dj_Type), Txt(.khbh), .khlsh, .drlsh, Txt(.ck), Txt(.djbz), Txt(.gh), Txt(.ywy), .hjsl, .hjje, .hjql, .hjysje, .hjyszk, .skqx_date,
                               .hjcbje, .hjfdje, .HjDxje, .hjmlje, .hjmll, Txt(.jsfs), Txt(.th), Txt(.zf), Txt(.JgType), Txt(.StoreName), Txt(.Jqbh), .Prn_times, Txt(.Prn_DateTime_Str), Txt(.thjd))
                End With
                Return True
            Catch ex As Exception
                MessageBox.Show("保存批发单失败！单号:" & ZB.djbh & vbCrLf & ex.Message)
                Return False
            End Try
        End Function

        ''' <summary>
        ''' One line of a 批发单 (Save_Type Pf_zsd: 批发明细表) or 批发待审核单 (Pf_ydd: 批发待审核单明细表).
        ''' Dj_Type is the header's 业务类型 (批发单 or 销售差价调整单); the line is stored the same for both.
        ''' </summary>
        Public Function PFD_ADD_MXB(ByVal MX As _DJStruct_Pfd_MX, ByVal Save_Type As String, ByVal Dj_Type As String) As Boolean
            Try
                With MX
                    CNmain.RunSql_Para_Insert(IIf(Save_Type = YwDj_Type.Pf_ydd, "批发待审核单明细表", "批发明细表"),
                               "单据编号,商品编号,数量,单价,折扣,折后单价,金额,备注,序列号,成本单价,成本金额,返点率,返点金额,代销点数,代销金额,毛利金额,毛利率,提货数量,提货日期",
                               Txt(.djbh), Txt(.spbh), .sl, .dj, .zk, .zkdj, .je, Txt(.bz), Txt(.Xlh), .cbdj, .cbje, .fdl, .fdje, .Dxds, .Dxje, .mlje, .mll, .thsl, Txt(.thrq))
                End With
                Return True
            Catch ex As Exception
                MessageBox.Show("保存批发明细失败！单号:" & MX.djbh & " 商品编号:" & MX.spbh & vbCrLf & ex.Message)
                Return False
            End Try
        End Function

        ''' <summary>进货单 or 进货待审核单 header: Save_Type (YwDj_Type.Jh_zsd / Jh_ydd) picks the table.</summary>
        Public Function JHD_ADD_ZB(ByVal ZB As _DJStruct_Jhd_ZB, ByVal Save_Type As String) As Boolean
            Try
                With ZB
                    CNmain.RunSql_Para_Insert(IIf(Save_Type = YwDj_Type.Jh_ydd, "进货待审核单总表", "进货总表"),
                               "单据编号,日期,业务类型,供应商编号,供应商流水号,当日流水号,仓库,单据备注,工号,合计数量,合计金额,去零,已付款,应付款,付款期限," &
                               "结算方式,退货,作废,价格类型,门店名称,机器编号,打印,打印时间",
                               Txt(.djbh), .rq, Txt(.Dj_Type), Txt(.gysbh), .gyslsh, .drlsh, Txt(.ck), Txt(.djbz), Txt(.gh), .hjsl, .hjje, .hjql, .hjyfje, .hjyfzk, .fkqx_date,
                               Txt(.jsfs), Txt(.th), Txt(.zf), Txt(.JgType), Txt(.StoreName), Txt(.Jqbh), .Prn_times, Txt(.Prn_DateTime_Str))
                End With
                Return True
            Catch ex As Exception
                MessageBox.Show("保存进货单失败！单号:" & ZB.djbh & vbCrLf & ex.Message)
                Return False
            End Try
        End Function

        ''' <summary>
        ''' One line of a 进货单 (Save_Type Jh_zsd: 进货明细表) or 进货待审核单 (Jh_ydd: 进货待审核单明细表).
        ''' Dj_Type is the header's 业务类型 (进货单 or 进货差价调整单); the line is stored the same for both.
        ''' </summary>
        Public Function JHD_ADD_MXB(ByVal MX As _DJStruct_Jhd_MX, ByVal Save_Type As String, ByVal Dj_Type As String) As Boolean
            Try
                With MX
                    CNmain.RunSql_Para_Insert(IIf(Save_Type = YwDj_Type.Jh_ydd, "进货待审核单明细表", "进货明细表"),
                               "单据编号,商品编号,数量,单价,折扣,折后单价,金额,货架号,备注,序列号,生产日期,到期日期,保质期,保质期单位",
                               Txt(.djbh), Txt(.spbh), .sl, .dj, .zk, .zkdj, .je, Txt(.hjh), Txt(.bz), Txt(.Xlh), Txt(.scrq), Txt(.Dqrq), .Bzq, Txt(.Bzqdw))
                End With
                Return True
            Catch ex As Exception
                MessageBox.Show("保存进货明细失败！单号:" & MX.djbh & " 商品编号:" & MX.spbh & vbCrLf & ex.Message)
                Return False
            End Try
        End Function
#End Region

#Region "出入金记录"
        ''' <summary>Adds one 出入金记录 row (money taken in, or paid out when je is negative).</summary>
        Public Function Crjjr_Add(ByVal Rec As _DJStruct_Crjjr) As Boolean
            Try
                With Rec
                    CNmain.RunSql_Para_Insert("出入金记录", "单据类型,单据类型_单据编号,日期,工号,业务员,会员卡号,结算方式,金额,备注,经手人,门店名称,机器编号",
                               Txt(.DjType), Txt(.DjType_djbh), .Rq, Txt(.gh), Txt(.Ywy), Txt(.Hykh), Txt(.Jsfs), .je, Txt(.Bz), Txt(.Jsr), Txt(.StoreName), Txt(.Jqbh))
                End With
                Return True
            Catch ex As Exception
                MessageBox.Show("保存出入金记录失败！单号:" & Rec.DjType_djbh & vbCrLf & ex.Message)
                Return False
            End Try
        End Function
#End Region

#Region "收款单"
        ''' <summary>Adds the 收款单 header as given (djbh already set).</summary>
        Public Function SKD_ADD_ZB(ByVal ZB As _DJStruct_Skd_ZB) As Boolean
            Try
                With ZB
                    CNmain.RunSql_Para_Insert("收款单", "单据编号,日期,单据类型,单据类型_单据编号,单位类型,单位类型_单位编号,单据金额,收款金额,去零金额,从预收款中扣除," &
                               "结算方式,经手人,备注,门店名称,机器编号,作废,操作说明",
                               Txt(.djbh), .Rq, Txt(.DjType), Txt(.DjType_djbh), Txt(.DwType), Txt(.DwType_Dwbh), .DjJe, .Skje, .Qlje, .Dec_YSkje,
                               Txt(.Jsfs), Txt(.Jsr), Txt(.Bz), Txt(.StoreName), Txt(.Jqbh), Txt(.ZF_state), Txt(.cz_bz))
                End With
                Return True
            Catch ex As Exception
                MessageBox.Show("保存收款单失败！单号:" & ZB.djbh & vbCrLf & ex.Message)
                Return False
            End Try
        End Function

        ''' <summary>Adds one 收款单明细 line as given (djbh already set).</summary>
        Public Function SKD_ADD_MX(ByVal MX As _DJStruct_Skd_mx) As Boolean
            Try
                With MX
                    CNmain.RunSql_Para_Insert("收款单明细", "单据编号,序号,日期,收款期限,总金额,原欠款金额,本次收款,本次去零,余下欠款,业务类型,业务类型_单据编号",
                               Txt(.djbh), .Xh, .Rq, Date_Txt(.Skqx), .Zje, .Sou_Qkje, .Bcskje, .BcQlje, .New_Qkje, Txt(.Ywlx), Txt(.Ywlx_djbh))
                End With
                Return True
            Catch ex As Exception
                MessageBox.Show("保存收款单明细失败！单号:" & MX.djbh & vbCrLf & ex.Message)
                Return False
            End Try
        End Function

        ''' <summary>
        ''' Saves a 收款单: a new number from 单据编号定义 when ZB.djbh is "", the header, its lines
        ''' (numbered with the header's djbh) and, when money was taken (Skje not 0), the 出入金记录
        ''' row of that money. Returns the 收款单 number, or "" on failure. The customer's balance is
        ''' the caller's (Class_Kh.Kh_Je_Chg).
        ''' </summary>
        Public Function Skd_Add(ByVal ZB As _DJStruct_Skd_ZB, ByVal MX() As _DJStruct_Skd_mx) As String
            Try
                If Txt(ZB.djbh) = "" Then ZB.djbh = MyDJBH.Mdl_单据编号.GetORSet_New_Djbh(YwDj_Type.Skd, True, True)
                If ZB.djbh = "" Then Return ""
                If Not SKD_ADD_ZB(ZB) Then Return ""
                If MX IsNot Nothing Then
                    For Each Row As _DJStruct_Skd_mx In MX
                        Row.djbh = ZB.djbh
                        If Not SKD_ADD_MX(Row) Then Return ""
                    Next
                End If
                If ZB.Skje <> 0 Then
                    If Not Crjjr_Add(New _DJStruct_Crjjr With {.DjType = ZB.DjType, .DjType_djbh = ZB.DjType_djbh, .Rq = ZB.Rq, .gh = ZB.Jsr, .Ywy = "", .Hykh = "",
                                                               .Jsfs = ZB.Jsfs, .je = ZB.Skje, .Bz = ZB.Bz, .Jsr = ZB.Jsr, .StoreName = ZB.StoreName, .Jqbh = ZB.Jqbh}) Then Return ""
                End If
                Return ZB.djbh
            Catch ex As Exception
                MessageBox.Show("保存收款单失败！" & vbCrLf & ex.Message)
                Return ""
            End Try
        End Function

        ''' <summary>
        ''' Deletes the 收款单 (with lines and 出入金记录) written for document DjType_djbh of type
        ''' DjType, and takes their amounts back off the customer through Class_Kh.Kh_Je_Chg
        ''' (negated), so the receivable is as before they were saved.
        ''' </summary>
        Public Function Skd_Del(ByVal DjType As String, ByVal DjType_djbh As String) As Boolean
            Return Sfkd_Del("收款单", "收款金额", "从预收款中扣除", YwDj_DwType.Kh, AddressOf New Class_Kh().Kh_Je_Chg, DjType, DjType_djbh)
        End Function

        ''' <summary>
        ''' Deletes the receipt (收款单) or payment slip (付款单) written for a document, with its
        ''' lines and 出入金记录, giving the customer's or supplier's totals back through Je_Chg.
        ''' </summary>
        Private Function Sfkd_Del(ByVal Table As String, ByVal Je_Col As String, ByVal Yje_Col As String, ByVal DwType As String,
                                  ByVal Je_Chg As Func(Of String, Decimal, Decimal, Decimal, Decimal, Boolean),
                                  ByVal DjType As String, ByVal DjType_djbh As String) As Boolean
            Dim Rd As OleDb.OleDbDataReader = Nothing
            Try
                Dim Rows As New List(Of Object())
                Rd = CNmain.RunSql_Para_Reader("select 单据编号,单位类型,单位类型_单位编号,单据金额," & Je_Col & "," & Yje_Col & ",去零金额 from " & Table & " where 单据类型=? and 单据类型_单据编号=?", DjType, DjType_djbh)
                While Rd.Read
                    Rows.Add(New Object() {Rd("单据编号"), Rd("单位类型"), Rd("单位类型_单位编号"), Rd("单据金额"), Rd(Je_Col), Rd(Yje_Col), Rd("去零金额")})
                End While
                Rd.Close()
                For Each R As Object() In Rows
                    If OC_DbFiledVal_Ret_StrVal(R(1)) = DwType Then
                        If Not Je_Chg(OC_DbFiledVal_Ret_StrVal(R(2)), -OC_DbFiledVal_Ret_DecimalVal(R(3)), -OC_DbFiledVal_Ret_DecimalVal(R(4)),
                                      -OC_DbFiledVal_Ret_DecimalVal(R(5)), -OC_DbFiledVal_Ret_DecimalVal(R(6))) Then Return False
                    End If
                    CNmain.RunSql_Para("delete from " & Table & "明细 where 单据编号=?", OC_DbFiledVal_Ret_StrVal(R(0)))
                Next
                CNmain.RunSql_Para("delete from " & Table & " where 单据类型=? and 单据类型_单据编号=?", DjType, DjType_djbh)
                CNmain.RunSql_Para("delete from 出入金记录 where 单据类型=? and 单据类型_单据编号=?", DjType, DjType_djbh)
                Return True
            Catch ex As Exception
                MessageBox.Show("删除" & Table & "失败！单号:" & DjType_djbh & vbCrLf & ex.Message)
                Return False
            Finally
                If Rd IsNot Nothing Then Rd.Close()
            End Try
        End Function
#End Region

#Region "付款单"
        ''' <summary>Adds the 付款单 header as given (djbh already set).</summary>
        Public Function FKD_ADD_ZB(ByVal ZB As _DJStruct_Fkd_ZB) As Boolean
            Try
                With ZB
                    CNmain.RunSql_Para_Insert("付款单", "单据编号,日期,单据类型,单据类型_单据编号,单位类型,单位类型_单位编号,单据金额,付款金额,去零金额,从预付款中扣除," &
                               "结算方式,经手人,备注,门店名称,机器编号,作废,操作说明",
                               Txt(.djbh), .Rq, Txt(.DjType), Txt(.DjType_djbh), Txt(.DwType), Txt(.DwType_Dwbh), .DjJe, .Fkje, .Qlje, .Dec_YFkje,
                               Txt(.Jsfs), Txt(.Jsr), Txt(.Bz), Txt(.StoreName), Txt(.Jqbh), Txt(.ZF_state), Txt(.cz_bz))
                End With
                Return True
            Catch ex As Exception
                MessageBox.Show("保存付款单失败！单号:" & ZB.djbh & vbCrLf & ex.Message)
                Return False
            End Try
        End Function

        ''' <summary>Adds one 付款单明细 line as given (djbh already set).</summary>
        Public Function FKD_ADD_MX(ByVal MX As _DJStruct_Fkd_mx) As Boolean
            Try
                With MX
                    CNmain.RunSql_Para_Insert("付款单明细", "单据编号,序号,日期,付款期限,总金额,原欠款金额,本次付款,本次去零,余下欠款,业务类型,业务类型_单据编号",
                               Txt(.djbh), .Xh, .Rq, Date_Txt(.Fkqx), .Zje, .Sou_Qkje, .BcFkje, .BcQlje, .New_Qkje, Txt(.Ywlx), Txt(.Ywlx_djbh))
                End With
                Return True
            Catch ex As Exception
                MessageBox.Show("保存付款单明细失败！单号:" & MX.djbh & vbCrLf & ex.Message)
                Return False
            End Try
        End Function

        ''' <summary>
        ''' Saves a 付款单 as Skd_Add saves a 收款单; money paid (Fkje not 0) goes to 出入金记录 as a
        ''' negative amount. Returns the 付款单 number, or "" on failure.
        ''' </summary>
        Public Function Fkd_Add(ByVal ZB As _DJStruct_Fkd_ZB, ByVal MX() As _DJStruct_Fkd_mx) As String
            Try
                If Txt(ZB.djbh) = "" Then ZB.djbh = MyDJBH.Mdl_单据编号.GetORSet_New_Djbh(YwDj_Type.Fkd, True, True)
                If ZB.djbh = "" Then Return ""
                If Not FKD_ADD_ZB(ZB) Then Return ""
                If MX IsNot Nothing Then
                    For Each Row As _DJStruct_Fkd_mx In MX
                        Row.djbh = ZB.djbh
                        If Not FKD_ADD_MX(Row) Then Return ""
                    Next
                End If
                If ZB.Fkje <> 0 Then
                    If Not Crjjr_Add(New _DJStruct_Crjjr With {.DjType = ZB.DjType, .DjType_djbh = ZB.DjType_djbh, .Rq = ZB.Rq, .gh = ZB.Jsr, .Ywy = "", .Hykh = "",
                                                               .Jsfs = ZB.Jsfs, .je = ZB.Fkje * -1, .Bz = ZB.Bz, .Jsr = ZB.Jsr, .StoreName = ZB.StoreName, .Jqbh = ZB.Jqbh}) Then Return ""
                End If
                Return ZB.djbh
            Catch ex As Exception
                MessageBox.Show("保存付款单失败！" & vbCrLf & ex.Message)
                Return ""
            End Try
        End Function

        ''' <summary>Deletes the 付款单 written for a document: the supplier's side of Skd_Del.</summary>
        Public Function Fkd_Del(ByVal DjType As String, ByVal DjType_djbh As String) As Boolean
            Return Sfkd_Del("付款单", "付款金额", "从预付款中扣除", YwDj_DwType.Gys, AddressOf New Class_GYS().Gys_Je_Chg, DjType, DjType_djbh)
        End Function
#End Region

#Region "费用支出 / 其它收入"
        ''' <summary>
        ''' Adds the rows of one 费用支出 document. With Crjjr_Flag the money paid (each row's je)
        ''' also goes to 出入金记录 as a negative 费用支出 amount; the old-data import passes False.
        ''' </summary>
        Public Function FYZCD_Add(ByVal Rows() As _DJStruct_FYZCD, ByVal Crjjr_Flag As Boolean) As Boolean
            Try
                For Each R As _DJStruct_FYZCD In Rows
                    CNmain.RunSql_Para_Insert("费用支出", "单据编号,日期,制单人,经手人,门店名称,机器编号,合计金额,金额,结算方式,发票单号,单据备注,费用类别,摘要",
                               Txt(R.djbh), R.rq, Txt(R.zdr), Txt(R.jsr), Txt(R.StoreName), Txt(R.Jqbh), R.hjje, R.je, Txt(R.jsfs), Txt(R.fpdh), Txt(R.djbz), Txt(R.zclb), Txt(R.bz))
                    If Crjjr_Flag And R.je <> 0 Then
                        If Not Crjjr_Add(New _DJStruct_Crjjr With {.DjType = YwDj_Type.Fyzc, .DjType_djbh = R.djbh, .Rq = R.rq, .gh = R.zdr, .Ywy = "", .Hykh = "",
                                                                   .Jsfs = R.jsfs, .je = R.je * -1, .Bz = Txt(R.zclb) & " " & Txt(R.bz), .Jsr = R.jsr, .StoreName = R.StoreName, .Jqbh = R.Jqbh}) Then Return False
                    End If
                Next
                Return True
            Catch ex As Exception
                MessageBox.Show("保存费用支出单失败！" & vbCrLf & ex.Message)
                Return False
            End Try
        End Function

        ''' <summary>
        ''' Adds the rows of one 其它收入 document. With Crjjr_Flag the money taken (each row's je)
        ''' also goes to 出入金记录 as a 其它收入 amount; the old-data import passes False.
        ''' </summary>
        Public Function QTSLD_Add(ByVal Rows() As _DJStruct_QTSLd, ByVal Crjjr_Flag As Boolean) As Boolean
            Try
                For Each R As _DJStruct_QTSLd In Rows
                    CNmain.RunSql_Para_Insert("其它收入", "单据编号,日期,制单人,经手人,门店名称,机器编号,合计金额,金额,结算方式,发票单号,单据备注,收入类别,摘要",
                               Txt(R.djbh), R.rq, Txt(R.zdr), Txt(R.jsr), Txt(R.StoreName), Txt(R.Jqbh), R.hjje, R.je, Txt(R.jsfs), Txt(R.fpdh), Txt(R.djbz), Txt(R.sllb), Txt(R.bz))
                    If Crjjr_Flag And R.je <> 0 Then
                        If Not Crjjr_Add(New _DJStruct_Crjjr With {.DjType = YwDj_Type.Qtsr, .DjType_djbh = R.djbh, .Rq = R.rq, .gh = R.zdr, .Ywy = "", .Hykh = "",
                                                                   .Jsfs = R.jsfs, .je = R.je, .Bz = Txt(R.sllb) & " " & Txt(R.bz), .Jsr = R.jsr, .StoreName = R.StoreName, .Jqbh = R.Jqbh}) Then Return False
                    End If
                Next
                Return True
            Catch ex As Exception
                MessageBox.Show("保存其它收入单失败！" & vbCrLf & ex.Message)
                Return False
            End Try
        End Function
#End Region

#Region "促销单 / 盘点过商品清单"
        Public Function CXD_ADD_ZB(ByVal ZB As _DJStruct_CXD_ZB) As Boolean
            Try
                With ZB
                    CNmain.RunSql_Para_Insert("商品促销单总表", "单据编号,日期,起始时间,终止时间,商品种类,合计数量,合计金额,单据备注,工号,促销门店,有效,合计已销售数量,门店名称,机器编号,只限会员参加",
                               Txt(.djbh), .rq, .Rq_Start, .Rq_End, .spzl, .hjsl, .hjje, Txt(.djbz), Txt(.gh), Txt(.Cx_StoreName), .djzt_Flag, .Hj_Already_Sale_SL, Txt(.StoreName), Txt(.Jqbh), .Only_Hy_Flag)
                End With
                Return True
            Catch ex As Exception
                MessageBox.Show("保存促销单失败！单号:" & ZB.djbh & vbCrLf & ex.Message)
                Return False
            End Try
        End Function

        Public Function CXD_ADD_MX(ByVal MX As _DJStruct_CXD_MX) As Boolean
            Try
                With MX
                    CNmain.RunSql_Para_Insert("商品促销单明细表", "单据编号,商品编号,数量,单价,折扣,折后单价,金额,备注,已销售数量",
                               Txt(.djbh), Txt(.spbh), .sl, .dj, .zk, .zkdj, .je, Txt(.bz), .Already_Sale_Num)
                End With
                Return True
            Catch ex As Exception
                MessageBox.Show("保存促销单明细失败！单号:" & MX.djbh & " 商品编号:" & MX.spbh & vbCrLf & ex.Message)
                Return False
            End Try
        End Function

        ''' <summary>Marks product Spbh as counted (盘点过) in warehouse Ck.</summary>
        Public Function SP_Pdflag_ADD(ByVal Spbh As String, ByVal Ck As String) As Boolean
            Try
                CNmain.RunSql_Para_Insert("盘点过商品清单", "商品编号,仓库", Txt(Spbh), Txt(Ck))
                Return True
            Catch ex As Exception
                MessageBox.Show("保存盘点过商品清单失败！商品编号:" & Spbh & vbCrLf & ex.Message)
                Return False
            End Try
        End Function
#End Region

    End Module
End Namespace
