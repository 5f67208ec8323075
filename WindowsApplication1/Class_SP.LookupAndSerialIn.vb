' Looks up product, supplier-price and serial-number data, and opens the product document window.
' Each query method builds SQL text in the shared SqlStr variable, which every query method
' overwrites, with single quotes doubled. It runs the SQL through CNmain.RunSql, which fills an
' OleDb reader, converts the first row with the OC_DbFiledVal_Ret_* helpers, and closes the reader
' in Finally. Errors are shown in a message box and turned into a neutral result: empty string, 0,
' False or Nothing. The two serial-writing methods split a serial list with XLH_Split and call the
' existence and purchase checks for each serial before writing. Option Compare Text makes string
' comparisons in this file case-insensitive.
Option Compare Text

Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyVal
Imports WindowsApplication1.MyYgxx

Partial Public Class Class_SP

    ''' <summary>
    ''' Builds one line listing every supplier of the product with its purchase price, as
    ''' "name(price)" pairs joined by commas. For example, rows for A at 3.5 and B at 4 give
    ''' "A(3.5),B(4)" once trimmed, with the prices formatted by LOA_Str_dj_xsd. If the product has
    ''' no price rows, the result is "".
    ''' </summary>
    Public Function Get_SpJh_ALLGys_Mc_Jhj_Text(ByVal Spbh As String) As String
        If Spbh = "" Then Return ""
        Dim Ret_String As String = ""
        Dim fhzt As OleDb.OleDbDataReader = Nothing
        Try
            ' The left join keeps price rows whose supplier code has no match in the supplier
            ' table, so each price row contributes one pair.
            SqlStr = "select gys.供应商,jhj.单价   from wj进货单价 as jhj left join 供应商信息 as gys on jhj.供应商编号=gys.供应商编号  where jhj.商品编号='" & Replace(Spbh, "'", "''") & "'"
            CNmain.RunSql(SqlStr.ToString, fhzt)
            Do While fhzt.Read()
                Ret_String = Ret_String + OC_DbFiledVal_Ret_StrVal(fhzt("供应商")) + "(" + OC_DbFiledVal_Ret_DecimalVal(fhzt("单价")).ToString(LOA_Str_dj_xsd) + "),"
            Loop
            ' Each pair is written with a trailing comma, so the last comma is removed here.
            Ret_String = Ret_String.Trim(","c)
            Get_SpJh_ALLGys_Mc_Jhj_Text = Ret_String
        Catch ex As Exception
            MsgBox("读取商品的供应商名称时出错！" & vbCrLf & vbCrLf & ex.Message, vbCritical)
            Get_SpJh_ALLGys_Mc_Jhj_Text = ""
        Finally
            If IsNothing(fhzt) = False Then fhzt.Close()
        End Try
    End Function

    ''' <summary>
    ''' Returns the 数量 value of the first price row for this product and supplier pair. It returns 0
    ''' when the product code is empty, when no row matches, or when an error occurs.
    ''' </summary>
    Public Function Get_Gys_ThSL(ByVal Spbh As String, ByVal Gysbh As String) As Decimal
        If Spbh = "" Then Return 0
        Dim jhrec As OleDb.OleDbDataReader = Nothing
        Try
            SqlStr = "select  [数量]  from [wj进货单价] where [商品编号]='" & Replace(Spbh, "'", "''") & "' and [供应商编号]='" & Replace(Gysbh, "'", "''") & "'"
            CNmain.RunSql(SqlStr.ToString, jhrec)
            ' HasRows is checked before Read so that a missing row returns 0 instead of reading a
            ' column from an empty result.
            If jhrec.HasRows = False Then Return 0
            jhrec.Read()
            Return OC_DbFiledVal_Ret_DecimalVal(jhrec("数量"))
        Catch ex As Exception
            MsgBox("读取供应商记忆单价时出错！" & vbCrLf & vbCrLf & ex.Message, vbCritical)
            Return 0
        Finally
            If IsNothing(jhrec) = False Then jhrec.Close()
        End Try
    End Function

    ''' <summary>
    ''' Fills the shelf-life length and unit, the production and expiry dates, and the shelf number
    ''' for a product. Every output is reset before the empty-code check, so callers always receive
    ''' defined values, even after an early return or an error.
    ''' </summary>
    Public Sub Get_Sp_Bzq_rq_Hjh(ByVal Spbh As String, ByRef Bzq_day As Integer, ByRef Bzq_dw As String, ByRef Scrq As Date, ByRef Dqrq As Date, ByRef Hjh As String, ByVal StoreName As String)
        Bzq_day = 0
        Bzq_dw = "天"
        Scrq = Mdl_全局常量.OC_Min_Date
        Dqrq = Mdl_全局常量.OC_Min_Date
        Hjh = ""
        If Spbh = "" Then Return
        Dim Sprec As OleDb.OleDbDataReader = Nothing
        Try
            SqlStr = "select  [保质期],[保质期单位],[生产日期],[到期日期],[货架号]  from [新商品信息] where [商品编号]='" & Replace(Spbh, "'", "''") & "'"
            CNmain.RunSql(SqlStr.ToString, Sprec)
            If Sprec.HasRows = False Then Return
            Sprec.Read()
            Bzq_day = OC_DbFiledVal_Ret_IntegetVal(Sprec("保质期"))
            Bzq_dw = OC_DbFiledVal_Ret_StrVal(Sprec("保质期单位"))
            ' A blank unit falls back to 天, the same default set at the start.
            If Bzq_dw = "" Then Bzq_dw = "天"
            ' Each date is converted in its own Try, so one unconvertible date falls back to
            ' OC_Min_Date without discarding the other fields.
            Try
                Scrq = OC_DbFiledVal_Ret_DateVal(Sprec("生产日期"))
            Catch ex As Exception
                Scrq = Mdl_全局常量.OC_Min_Date
            End Try
            Try
                Dqrq = OC_DbFiledVal_Ret_DateVal(Sprec("到期日期"))
            Catch ex As Exception
                Dqrq = Mdl_全局常量.OC_Min_Date
            End Try
            ' The shelf number comes from the store-aware lookup rather than from the 货架号 column
            ' selected above, so a branch-specific value can override the master value.
            Hjh = Get_Sp_Hjh(Spbh, StoreName)
        Catch ex As Exception
            MsgBox("读取商品信息时出错！" & vbCrLf & vbCrLf & ex.Message, vbCritical)
            ' On error, the outputs keep whatever had been assigned before the failure.
            Exit Sub
        Finally
            If IsNothing(Sprec) = False Then Sprec.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Returns the shelf number, preferring the branch price table. The branch table is used only
    ''' when a store name is given and LOA_Int_FDJG_Use is nonzero. Otherwise, or when that store
    ''' has no row marked 有效=true, the product master table is read. Example: StoreName "" goes
    ''' straight to 新商品信息.
    ''' </summary>
    Public Function Get_Sp_Hjh(ByVal Spbh As String, ByVal StoreName As String) As String
        If Spbh = "" Then Return ""
        Dim sprec As OleDb.OleDbDataReader = Nothing
        Try
            If StoreName = "" Or Mdl_全局变量.LOA_Int_FDJG_Use = 0 Then
                SqlStr = "select  [货架号]  from [新商品信息] where [商品编号]='" & Replace(Spbh, "'", "''") & "'"
                CNmain.RunSql(SqlStr.ToString, sprec)
                If sprec.HasRows = False Then
                    Return ""
                End If
                sprec.Read()
                Return OC_DbFiledVal_Ret_StrVal(sprec("货架号"))
            End If
            SqlStr = "select  [货架号]  from [分店价格表] where [商品编号]='" & Replace(Spbh, "'", "''") & "' and 有效=true and 门店名称='" & Replace(StoreName, "'", "''") + "'"
            CNmain.RunSql(SqlStr.ToString, sprec)
            If sprec.HasRows = False Then
                ' The first reader is closed before the variable is reused, because Finally closes
                ' only the reader the variable holds last.
                If IsNothing(sprec) = False Then sprec.Close()
                SqlStr = "select  [货架号]  from [新商品信息] where [商品编号]='" & Replace(Spbh, "'", "''") & "'"
                CNmain.RunSql(SqlStr.ToString, sprec)
                If sprec.HasRows = False Then
                    Return ""
                End If
                sprec.Read()
                Return OC_DbFiledVal_Ret_StrVal(sprec("货架号"))
            End If
            sprec.Read()
            Return OC_DbFiledVal_Ret_StrVal(sprec("货架号"))
        Catch ex As Exception
            MsgBox("读取商品信息时出错！" & vbCrLf & vbCrLf & ex.Message, vbCritical)
            Return ""
        Finally
            If IsNothing(sprec) = False Then sprec.Close()
        End Try
    End Function

    ''' <summary>
    ''' Returns True and fills the name, spec and unit when the product exists. The outputs are set
    ''' to Nothing first, so a False result leaves them Nothing rather than "" or the caller's
    ''' earlier values.
    ''' </summary>
    Public Function Get_Sp_mc_ggxh_dw(ByVal Spbh As String, ByRef Ret_spmc As String, ByRef Ret_ggxh As String, ByRef Ret_dw As String) As Boolean
        Ret_spmc = Nothing
        Ret_ggxh = Nothing
        Ret_dw = Nothing
        If Spbh = "" Then Return False
        Dim sprec As OleDb.OleDbDataReader = Nothing
        Try
            SqlStr = "select  商品名称,规格型号,单位  from [新商品信息] where [商品编号]='" & Replace(Spbh, "'", "''") & "'"
            CNmain.RunSql(SqlStr.ToString, sprec)
            If sprec.HasRows = False Then Return False
            sprec.Read()
            Ret_spmc = OC_DbFiledVal_Ret_StrVal(sprec("商品名称"))
            Ret_ggxh = OC_DbFiledVal_Ret_StrVal(sprec("规格型号"))
            Ret_dw = OC_DbFiledVal_Ret_StrVal(sprec("单位"))
            Get_Sp_mc_ggxh_dw = True
        Catch ex As Exception
            MsgBox("读取商品信息时出错！" & vbCrLf & vbCrLf & ex.Message, vbCritical)
            Return False
        Finally
            If IsNothing(sprec) = False Then sprec.Close()
        End Try
    End Function

    ''' <summary>
    ''' Returns the points-redemption count (积分换购点数) for the product. Missing products, empty codes
    ''' and errors all return 0.
    ''' </summary>
    Public Function Get_Sp_jfhgds(ByVal Spbh As String) As Decimal
        If Spbh = "" Then Return 0
        Dim sprec As OleDb.OleDbDataReader = Nothing
        Try
            SqlStr = "select  积分换购点数   from [新商品信息] where [商品编号]='" & Replace(Spbh, "'", "''") & "'"
            CNmain.RunSql(SqlStr.ToString, sprec)
            If sprec.HasRows = False Then Return 0
            sprec.Read()
            Return OC_DbFiledVal_Ret_DecimalVal(sprec("积分换购点数"))
        Catch ex As Exception
            MsgBox("读取商品信息时出错！" & vbCrLf & vbCrLf & ex.Message, vbCritical)
            Return 0
        Finally
            If IsNothing(sprec) = False Then sprec.Close()
        End Try
    End Function

    ''' <summary>
    ''' Returns the product name. An empty code, a missing product and a read error all give "", so
    ''' callers cannot tell these cases apart.
    ''' </summary>
    Public Function Get_Sp_mc(ByVal Spbh As String) As String
        If Spbh = "" Then Return ""
        Dim sprec As OleDb.OleDbDataReader = Nothing
        Try
            SqlStr = "select  商品名称   from [新商品信息] where [商品编号]='" & Replace(Spbh, "'", "''") & "'"
            CNmain.RunSql(SqlStr.ToString, sprec)
            If sprec.HasRows = False Then Return ""
            sprec.Read()
            Return OC_DbFiledVal_Ret_StrVal(sprec("商品名称"))
        Catch ex As Exception
            MsgBox("读取商品信息时出错！" & vbCrLf & vbCrLf & ex.Message, vbCritical)
            Return ""
        Finally
            If IsNothing(sprec) = False Then sprec.Close()
        End Try
    End Function

    ''' <summary>
    ''' Opens a fresh document window for the product, closing any window Check_WinForm_Open finds
    ''' first. The work state is 更改商品 when the permission check passes, and 查看商品 otherwise.
    ''' </summary>
    Public Function OPEN_window_SP_Look(ByVal spbh As String) As Boolean
        Try
            Dim win_frmdoc As Object = Check_WinForm_Open("frmdoc")
            If IsNothing(win_frmdoc) = False Then
                CType(win_frmdoc, FrmDOC).Close()
            End If
            Dim FRM_doc As New FrmDOC(spbh, False)
            Dim winworkstrring As String = "查看商品"
            If OC_Check_Ygqx("更改商品", False, "") = True Then
                winworkstrring = "更改商品"
            End If
            ' If the form refuses the work state, it is disposed without being shown and False is
            ' returned. Any exception also returns False, with no message.
            If FRM_doc.Set_Window_Work_State(winworkstrring) = False Then
                FRM_doc.Dispose()
                Return False
            End If
            FRM_doc.Show()
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Shows the product window in add mode. Unlike OPEN_window_SP_Look, it reuses an open window:
    ''' the window is restored if minimized, showtxm is put into TxtSpbh, the window is focused, and
    ''' it is returned. In that case ShowDialog_flag and Disp_set_Yw_NewAdd_SetBtn_Flag are ignored.
    ''' </summary>
    Public Function OPEN_window_SP_Add(ByVal ShowDialog_flag As Boolean,
                                       ByVal showtxm As String,
                                       ByVal Disp_set_Yw_NewAdd_SetBtn_Flag As Boolean) As FrmDOC
        Try
            Dim win_frmdoc As Object = Check_WinForm_Open("frmdoc")
            If IsNothing(win_frmdoc) = False Then
                If CType(win_frmdoc, FrmDOC).WindowState = FormWindowState.Minimized Then
                    CType(win_frmdoc, FrmDOC).WindowState = FormWindowState.Normal
                End If
                CType(win_frmdoc, FrmDOC).TxtSpbh.Text = showtxm
                CType(win_frmdoc, FrmDOC).Focus()
                Return CType(win_frmdoc, FrmDOC)
            End If
            Dim FRM_doc As New FrmDOC(showtxm, False)
            FRM_doc.btnSet_doc_yw_newadd_mode.Visible = Disp_set_Yw_NewAdd_SetBtn_Flag
            If FRM_doc.Set_Window_Work_State("增加商品") = False Then
                FRM_doc.Dispose()
                Return Nothing
            End If
            ' With ShowDialog_flag set, ShowDialog blocks until the user closes the form, so the
            ' form is returned only after it has closed. Show returns at once with the window
            ' still open.
            If ShowDialog_flag = True Then
                FRM_doc.ShowDialog()
            Else
                FRM_doc.Show()
            End If
            Return FRM_doc
        Catch ex As Exception
            Return Nothing
        Finally
        End Try
    End Function

    ''' <summary>
    ''' An empty serial returns False without querying. Any matching row for the product and serial
    ''' returns True.
    ''' </summary>
    Public Function Xlh_Check_Exist(ByVal spbh As String, ByVal XLH_samp As String) As Boolean
        If XLH_samp = "" Then Return False
        Dim xlhrec As OleDb.OleDbDataReader = Nothing
        Try
            CNmain.RunSql("select 序列号 from 序列号 where 商品编号='" & Replace(spbh, "'", "''") & "' and 序列号='" & Replace(XLH_samp, "'", "''") & "'", xlhrec)
            If xlhrec.HasRows = True Then
                Return True
            End If

            Return False
        Catch ex As Exception
            MessageBox.Show("检查商品中的序列号是否存在失败！" & vbCrLf & ex.Message)
            Return False
        Finally
            If IsNothing(xlhrec) = False Then xlhrec.Close()
        End Try
    End Function

    ''' <summary>
    ''' Treats a serial as sold when its 销售单号 is a non-empty string. Under SQL comparison rules, a
    ''' NULL 销售单号 does not satisfy &lt;&gt;'', so such rows count as unsold.
    ''' </summary>
    Public Function Xlh_Check_Already_Sale_Flag(ByVal spbh As String, ByVal XLH_samp As String) As Boolean
        Dim xlhrec As OleDb.OleDbDataReader = Nothing
        Xlh_Check_Already_Sale_Flag = False
        Try
            CNmain.RunSql("select 序列号 from 序列号 where 商品编号='" & Replace(spbh, "'", "''") & "' and 序列号='" & Replace(XLH_samp, "'", "''") & "' and 销售单号<>''", xlhrec)
            If xlhrec.HasRows = True Then
                Return True
            End If
            Return False
        Catch ex As Exception
            MessageBox.Show("检查商品中的序列号是否已销售失败！" & vbCrLf & ex.Message)
            Return False
        Finally
            If IsNothing(xlhrec) = False Then xlhrec.Close()
        End Try
    End Function

    ''' <summary>
    ''' Treats a serial as purchased when its 进货单号 is a non-empty string. This is the guard used by
    ''' both the add and the reversal methods below.
    ''' </summary>
    Public Function Xlh_Check_Already_Jh_Flag(ByVal spbh As String, ByVal XLH_samp As String) As Boolean
        Dim xlhrec As OleDb.OleDbDataReader = Nothing
        Try
            CNmain.RunSql("select 序列号 from 序列号 where 商品编号='" & Replace(spbh, "'", "''") & "' and 序列号='" & Replace(XLH_samp, "'", "''") & "' and 进货单号<>''", xlhrec)
            If xlhrec.HasRows = True Then Return True
            Return False
        Catch ex As Exception
            MessageBox.Show("检查商品中的序列号是否已进货失败！" & vbCrLf & ex.Message)
            Return False
        Finally
            If IsNothing(xlhrec) = False Then xlhrec.Close()
        End Try
    End Function

    ''' <summary>
    ''' Records the purchase for each serial in the list. For a serial that already exists without a
    ''' purchase, its purchase fields are updated. For a new serial, a row is inserted. A serial
    ''' that already has a purchase stops the loop with False, and serials earlier in the list keep
    ''' their writes. Example: with A new and B already purchased, A is inserted and then B fails.
    ''' An empty list or an empty split returns True with no writes.
    ''' </summary>
    Public Function Xlh_Jh_Add(ByVal spbh As String, ByVal Xlh As String,
                               ByVal Jhrq As String, ByVal Jhdh As String,
                               ByVal Gysbh As String) As Boolean
        If Xlh = "" Then Return True
        Try
            Dim Xlharray() As String = XLH_Split(Xlh)
            If Xlharray Is Nothing Then Return True
            For XLH_index As Integer = 0 To Xlharray.GetUpperBound(0)
                If Xlh_Check_Exist(spbh, Xlharray(XLH_index)) = True Then
                    If Xlh_Check_Already_Jh_Flag(spbh, Xlharray(XLH_index)) = True Then
                        MessageBox.Show("商品:" & spbh & " 的序列号:" & Xlharray(XLH_index) & " 已经有进货记录，操作失败！" & vbCrLf & "您可以在商品档案的序列号表格里先删除序列号或清空进货信息")
                        Return False
                    End If
                    ' The parameter values follow the order of the placeholders: date, order
                    ' number, supplier code, supplier name, product, serial.
                    CNmain.RunSql_Para("update [序列号] set 进货日期=?,进货单号=?,供应商编号=?,供应商=? where 商品编号=? and 序列号=?",
                                       Jhrq, Jhdh, Gysbh, New Class_GYS().Get_Gys_Mc(Gysbh), spbh, Xlharray(XLH_index))
                    Continue For
                End If
                Dim Class_GYS_samp As Class_GYS = New Class_GYS()
                ' The sale columns are inserted as '', which the sale check reads as unsold. If
                ' Jhdh is empty, the purchase check will later also read the serial as not
                ' purchased.
                SqlStr = "insert into [序列号] (商品编号,序列号,进货日期,进货单号,供应商编号,供应商,销售日期,销售单号,客户编号,客户,销售类型) values ("
                SqlStr = SqlStr & "'" & Replace(spbh, "'", "''") & "'"
                SqlStr = SqlStr & ",'" & Replace(Xlharray(XLH_index), "'", "''") & "'"
                SqlStr = SqlStr & ",'" & Replace(Jhrq, "'", "''") & "'"
                SqlStr = SqlStr & ",'" & Replace(Jhdh, "'", "''") & "'"
                SqlStr = SqlStr & ",'" & Replace(Gysbh, "'", "''") & "'"
                SqlStr = SqlStr & ",'" & Replace(Class_GYS_samp.Get_Gys_Mc(Gysbh), "'", "''") & "'"
                SqlStr = SqlStr & ",''"
                SqlStr = SqlStr & ",''"
                SqlStr = SqlStr & ",''"
                SqlStr = SqlStr & ",''"
                SqlStr = SqlStr & ",''"
                SqlStr = SqlStr & ")"
                CNmain.RunSql(SqlStr.ToString)
            Next
            Return True
        Catch ex As Exception
            MessageBox.Show("进货业务保存序列号失败！" & vbCrLf & ex.Message)
            Return False
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Reverses a purchase (void or return, named by Work_Mode) by deleting each listed serial's
    ''' whole row, not just its purchase fields. Every serial must exist and have a purchase record.
    ''' The first serial that fails either test stops the loop with False, and deletions already
    ''' made stay in place.
    ''' </summary>
    Public Function Xlh_Jh_Zf_Or_Th(ByVal spbh As String,
                                    ByVal Xlh As String,
                                    ByVal Jhdh As String,
                                    ByVal Work_Mode As String) As Boolean
        If Xlh = "" Then Return True
        Try
            Dim Xlharray() As String = XLH_Split(Xlh)
            If Xlharray Is Nothing Then Return True
            For XLH_index As Integer = 0 To Xlharray.GetUpperBound(0)
                If Xlh_Check_Exist(spbh, Xlharray(XLH_index)) = False Then
                    MessageBox.Show("商品:" & spbh & " 的序列号:" & Xlharray(XLH_index) & " 不存在，操作失败！")
                    Return False
                End If
                If Xlh_Check_Already_Jh_Flag(spbh, Xlharray(XLH_index)) = False Then
                    MessageBox.Show("商品:" & spbh & " 的序列号:" & Xlharray(XLH_index) & " 没有进货记录,不可以撤消，操作失败！")
                    Return False
                End If
                SqlStr = "delete * from 序列号 where 商品编号='" & Replace(spbh, "'", "''") & "' and 序列号='" & Replace(Xlharray(XLH_index), "'", "''") & "'"
                CNmain.RunSql(SqlStr)
                ' One log entry is written per deleted serial, recording Work_Mode, the order
                ' number, the product and the serial, with OC_Curr_Gh and the current time.
                Sysrec_Add(Now(), OC_Curr_Gh, "序列号-删除-进货单" & Work_Mode & "，单号:" & Jhdh & ",商品编号:" & spbh & ",序列号:" & Xlharray(XLH_index))
            Next
            Return True
        Catch ex As Exception
            MessageBox.Show("进货-" & Work_Mode & "序列号删除失败！" & vbCrLf & ex.Message)
            Return False
        Finally
        End Try

    End Function

End Class
