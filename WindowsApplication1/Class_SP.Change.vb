Option Compare Text

Imports System.Data.OleDb

Imports WindowsApplication1.MyProg.Mdl_公共子程序

Partial Public Class Class_SP

    ''' <summary>
    ''' Same quoting rule as Sql_Str: single quotes are doubled, and Nothing becomes an empty
    ''' string.
    ''' </summary>
    Private Shared Function Sql_Quote(ByVal Value As String) As String
        If Value Is Nothing Then Return ""
        Return Value.Replace("'", "''")
    End Function

    ''' <summary>
    ''' Updates the product stored under Sou_Spbh with the values in Spxx, and Spxx.Spbh may be a
    ''' new code. "表格式录入更改商品" relies on the caller's transaction and leaves shelf life, dates, case
    ''' quantity and stock pointer untouched. "导入商品" writes only the main row, including the last
    ''' purchase and sale times, and does no renaming elsewhere. Every other type also replaces
    ''' price levels, discounts, stock, store prices and serials. Returns False on any failed check
    ''' or exception.
    ''' </summary>
    Public Function SP_Chg(ByVal Sou_Spbh As String, ByVal Chg_Type As String) As Boolean
        'Sou_Spbh是原始的商品编号，
        'Chg_Type是表示方式，共三种:Sql  表格式录入更改商品   Excel:导入商品

        Dim DR As OleDbDataReader = Nothing
        Dim i, m As Integer
        Dim picFilenameold As String
        ' Holds the table names for the rename pass. Slots are filled from index 1 upward, and N
        ' counts them.
        Dim S(100) As String
        Dim N1 As Integer

        ' An empty source code fails without any message.
        If Sou_Spbh = "" Then
            SP_Chg = False
            Exit Function
        End If
        ' Validation runs against the new values in Spxx, not the stored row.
        If Check_info() = False Then
            Return False : Exit Function
        End If

        ' A rename is refused if the new code already exists. Both sides are upper-cased, so
        ' changing only the letter case skips this test.
        If Sou_Spbh.ToUpper <> Spxx.Spbh.ToUpper Then
            If is_Exist_Spbh(Spxx.Spbh) = True Then
                MsgBox("商品编号:" + Spxx.Spbh + " 已存在，增加失败！", MsgBoxStyle.Information)
                Return False
                Exit Function
            End If
        End If

        ' The source row must still exist, since another user may have deleted or renamed it since
        ' it was loaded.
        If is_Exist_Spbh(Sou_Spbh) = False Then
            MsgBox(Sou_Spbh + " 不存在,可能已被其它用户删除或修改，操作不成功！", MsgBoxStyle.Information)
            Return False : Exit Function
        End If

        '逐一检查 序列号中是否有与其它序列号重复的 如有则退出 返回False
        If IsNothing(XLH) = False Then
            ' Same pairwise, case-insensitive serial check as in SP_Add, applied only to entries
            ' with a non-empty Spbh.
            For i = 0 To XLH.GetUpperBound(0) - 1
                If XLH(i).Spbh <> "" Then
                    For m = i + 1 To XLH.GetUpperBound(0)
                        If XLH(m).Spbh <> "" Then
                            If XLH(i).Xlh.ToUpper = XLH(m).Xlh.ToUpper Then
                                MessageBox.Show("序列号:" + XLH(i).Xlh + " 已有存在，不可以重复!")
                                Return False
                                Exit Function
                            End If
                        End If
                    Next
                End If
            Next
        End If

        If Chg_Type <> "表格式录入更改商品" Then
            CNmain.BeginTransaction()
        End If

        Try

            ' An empty picture path deletes the stored picture under the old code. Otherwise the
            ' picture is rewritten only when the path differs, trimmed and ignoring case, from the
            ' stored 图片路径.
            If Spxx.Pic_Path_Filename.ToUpper.Trim.ToString.ToUpper.Trim = "" Then
                CNmain.RunSql("delete * from [新商品图片] where [商品编号]='" & Sql_Quote(Sou_Spbh) & "'")
            Else
                picFilenameold = SP_Read_Val(Spxx.Spbh, "图片路径")
                If Spxx.Pic_Path_Filename.ToUpper.Trim = picFilenameold.ToUpper.Trim Then
                Else
                    SP_Write_Pic(Spxx.Spbh, Spxx.Pic_Path_Filename)
                End If
            End If

            Spxx.Zhchgsj = Now.ToString(OC_format_DateTime)


            Spxx.SPjj = OC_Str_Rules_BZ_to_zy(Spxx.SPjj)

            ' The SET clause also writes 商品编号 itself, while the WHERE clause matches the old code.
            ' This one statement performs the rename of the main row.
            SqlStr = "update [新商品信息] set "
            SqlStr = SqlStr & "商品编号='" & Sql_Quote(Spxx.Spbh) & "'"
            SqlStr = SqlStr & " , 商品名称='" & Sql_Quote(Spxx.Spmc) & "'"
            SqlStr = SqlStr & " , 条形码='" & Sql_Quote(Spxx.Txm) & "'"
            SqlStr = SqlStr & " , 拼音编号='" & Sql_Quote(Get_Py(Spxx.Spmc)) & "'"
            SqlStr = SqlStr & " , 规格型号='" & Sql_Quote(Spxx.Ggxh) & "'"
            SqlStr = SqlStr & " , 货架号='" & Sql_Quote(Spxx.Hjh) & "'"
            SqlStr = SqlStr & " , 类别='" & Sql_Quote(Spxx.Lb) & "'"
            SqlStr = SqlStr & " , 产地='" & Sql_Quote(Spxx.Cd) & "'"
            SqlStr = SqlStr & " , 品牌='" & Sql_Quote(Spxx.Pp) & "'"
            SqlStr = SqlStr & " , 商品简介='" & Spxx.SPjj & "'"
            SqlStr = SqlStr & " , 图片路径='" & Sql_Quote(Spxx.Pic_Path_Filename) & "'"
            SqlStr = SqlStr & " , 单位='" & Sql_Quote(Spxx.Dw) & "'"
            SqlStr = SqlStr & " , 零售价=" & Spxx.Lsj
            SqlStr = SqlStr & " , 零售折扣=" & Spxx.Lszk
            SqlStr = SqlStr & " , 会员折扣=" & Spxx.Hyzk
            SqlStr = SqlStr & " , 最低零售价=" & Spxx.Zdlsj
            SqlStr = SqlStr & " , 批发价1=" & Spxx.Pfj1
            SqlStr = SqlStr & " , 批发价2=" & Spxx.Pfj2
            SqlStr = SqlStr & " , 批发价3=" & Spxx.Pfj3
            SqlStr = SqlStr & " , 进货价=" & Spxx.Jhj
            SqlStr = SqlStr & " , 最后进货价=" & Spxx.Zhjhj
            SqlStr = SqlStr & " , 会员价=" & Spxx.Hyj

            ' Cost price follows the same costing rule as in SP_Add before it is written.
            Select Case LOA_Str_cbhs
                Case "移动加权"
                Case "进货价"
                    Spxx.Cbj = Spxx.Jhj
                Case "最后进货价"
                    Spxx.Cbj = Spxx.Zhjhj
            End Select
            SqlStr = SqlStr & " , 成本单价=" & Spxx.Cbj
            SqlStr = SqlStr & " , 库存下限=" & Spxx.KcXx
            SqlStr = SqlStr & " , 库存上限=" & Spxx.KcSx
            SqlStr = SqlStr & " , 促销商品=" & Spxx.Cxsp_Flag
            SqlStr = SqlStr & " , 促销价=" & Spxx.Cxj
            SqlStr = SqlStr & " , 返点商品=" & Spxx.Fdsp_Flag
            SqlStr = SqlStr & " , 返点率=" & Spxx.Fdl
            ' For table-entry edits the shelf-life and date columns are left out of the SET list,
            ' so their stored values stay unchanged.
            If Chg_Type <> "表格式录入更改商品" Then SqlStr = SqlStr & " , 保质期=" & Spxx.Bzq_day
            If Chg_Type <> "表格式录入更改商品" Then SqlStr = SqlStr & " , 保质期单位='" & Sql_Quote(Spxx.Bzq_Dw) & "'"
            If Chg_Type <> "表格式录入更改商品" Then SqlStr = SqlStr & " , 生产日期='" & Spxx.Scrq.ToString(OC_format_DateTime) & "'"
            If Chg_Type <> "表格式录入更改商品" Then SqlStr = SqlStr & " , 到期日期='" & Spxx.Dqrq.ToString(OC_format_DateTime) & "'"
            SqlStr = SqlStr & " , 积分商品=" & Spxx.Jfsp_Flag
            SqlStr = SqlStr & " , 积分价=" & Spxx.Jfj
            SqlStr = SqlStr & " , 积分换购点数=" & Spxx.Jfhgds
            SqlStr = SqlStr & " , 限购商品=" & Spxx.Xgsp_Flag
            SqlStr = SqlStr & " , 限购数量=" & Spxx.Xgsl
            SqlStr = SqlStr & " , 称重商品=" & Spxx.Czsp_Flag
            If Chg_Type <> "表格式录入更改商品" Then SqlStr = SqlStr & " , 商品箱装数量=" & Spxx.Xzsl
            If Chg_Type <> "表格式录入更改商品" Then SqlStr = SqlStr & " , 库存指向商品编号='" & Sql_Quote(Spxx.Kczxspbh) & "'"
            ' Only imports overwrite the last purchase and sale times; other types keep the stored
            ' ones.
            If Chg_Type = "导入商品" Then
                SqlStr = SqlStr & " , 最后进货时间='" & Spxx.Zhjhsj.ToString & "'"
                SqlStr = SqlStr & " , 最后销售时间='" & Spxx.Zhsalesj.ToString & "'"
            End If
            SqlStr = SqlStr & " , 最后变更时间='" & Spxx.Zhchgsj.ToString & "'"
            ' Unlike the insert, the stop flag is taken from Spxx here.
            SqlStr = SqlStr & " , 停用=" & Spxx.Stop_Flag
            SqlStr = SqlStr & " , 特价商品=" & Spxx.Tjsp_Flag
            SqlStr = SqlStr & " , 其它属性1='" & Sql_Quote(Spxx.Qtsx1) & "'"
            SqlStr = SqlStr & " , 其它属性2='" & Sql_Quote(Spxx.Qtsx2) & "'"
            SqlStr = SqlStr & " , 代销商品=" & Spxx.Dxsp_Flag
            SqlStr = SqlStr & " , 代销点数=" & Spxx.Dxds
            SqlStr = SqlStr & " where [商品编号]='" & Sql_Quote(Sou_Spbh) & "'"
            CNmain.RunSql(SqlStr.ToString)

            ' Imports stop after the main row: related tables and references in other tables are
            ' not touched.
            If Chg_Type = "导入商品" Then
            Else

                '录入时不允许更改
                If Chg_Type = "表格式录入更改商品" Then
                Else

                    '更改客户等级
                    If Khdj_Chg(Sou_Spbh, Pfdj) = False Then
                        If Chg_Type <> "表格式录入更改商品" Then
                            CNmain.Rollback()
                        End If
                        Return False
                        Exit Function
                    End If

                    '更改供应商等级
                    If Gysdj_Chg(Sou_Spbh, Jhdj) = False Then
                        If Chg_Type <> "表格式录入更改商品" Then
                            CNmain.Rollback()
                        End If
                        Return False
                        Exit Function
                    End If

                    '*******************************************

                    ' 更改时需要完成的任务

                    '1、更改会员折扣
                    SqlStr = "delete * from [sp会员折扣] where [商品编号]='" & Sql_Quote(Sou_Spbh) & "'"
                    ' Member discounts are replaced wholesale: every row under the old code is
                    ' deleted, then the current entries are inserted with their own Spbh.
                    CNmain.RunSql(SqlStr.ToString)
                    For N = 0 To Hyzk.GetUpperBound(0)
                        If Hyzk(N).Spbh <> "" Then
                            SqlStr = "insert into [sp会员折扣] (商品编号,会员类别,折扣) values ("
                            SqlStr = SqlStr & "'" & Sql_Quote(Hyzk(N).Spbh) & "'"
                            SqlStr = SqlStr & ",'" & Sql_Quote(Hyzk(N).Hylb) & "'"
                            SqlStr = SqlStr & "," & Hyzk(N).Zk
                            SqlStr = SqlStr & ")"
                            CNmain.RunSql(SqlStr.ToString)
                        End If
                    Next
                    '*******************************************

                    'wj仓库
                    If LOA_Int_qcjz_flag = 1 Then

                        ' When renaming, stock rows are moved to the new code first, because
                        ' SP_Set_QCSL looks them up by Spxx.Spbh. Entries with a zero quantity are
                        ' written too, unlike in SP_Add.
                        If Sou_Spbh.ToUpper <> Spxx.Spbh.ToUpper Then
                            SqlStr = "update  [wj仓库] set 商品编号='" & Sql_Quote(Spxx.Spbh) & "' " & _
                                " where [商品编号]='" & Sql_Quote(Sou_Spbh) & "'"
                            CNmain.RunSql(SqlStr.ToString)
                        End If

                        For N = 0 To KcTable.GetUpperBound(0)
                            If KcTable(N).Spbh <> "" Then
                                If Not SP_Set_QCSL(Spxx.Spbh, KcTable(N).Ckname, KcTable(N).Sl) Then
                                    If Chg_Type <> "表格式录入更改商品" Then CNmain.Rollback()
                                    Return False
                                End If
                            End If
                        Next
                    End If

                    '*******************************************
                    '更改分店商品数据
                    SqlStr = "delete * from [分店价格表] where [商品编号]='" & Sql_Quote(Sou_Spbh) & "'"
                    ' Store prices are replaced by a delete under the old code followed by fresh
                    ' inserts.
                    CNmain.RunSql(SqlStr.ToString)
                    For N = 0 To Storenamejg.GetUpperBound(0)
                        If Storenamejg(N).Spbh <> "" Then
                            SqlStr = "insert into [分店价格表] (商品编号,门店名称,零售价,零售折扣,有效,货架号,会员价) values ("
                            SqlStr = SqlStr & "'" & Sql_Quote(Storenamejg(N).Spbh) & "'"
                            SqlStr = SqlStr & ",'" & Sql_Quote(Storenamejg(N).StoreName) & "'"
                            SqlStr = SqlStr & "," & Storenamejg(N).Lsj
                            SqlStr = SqlStr & "," & Storenamejg(N).Lszk
                            SqlStr = SqlStr & "," & Storenamejg(N).UseFlag_YesNo
                            SqlStr = SqlStr & ",'" & Sql_Quote(Storenamejg(N).Hjh) & "'"
                            SqlStr = SqlStr & "," & Storenamejg(N).Hyj
                            SqlStr = SqlStr & ")"
                            CNmain.RunSql(SqlStr.ToString)
                        End If
                    Next

                    '更新序列表
                    SqlStr = "delete * from [序列号] where [商品编号]='" & Sql_Quote(Sou_Spbh) & "'"
                    ' Serial rows are replaced the same way: delete under the old code, then
                    ' insert the current entries.
                    CNmain.RunSql(SqlStr.ToString)
                    For N = 0 To XLH.GetUpperBound(0)
                        If XLH(N).Spbh <> "" Then
                            SqlStr = "insert into [序列号] (商品编号,序列号,进货日期,进货单号,供应商编号,供应商,销售日期,销售单号,客户编号,客户,销售类型) values ("
                            SqlStr = SqlStr & "'" & Sql_Quote(XLH(N).Spbh) & "'"
                            SqlStr = SqlStr & ",'" & Sql_Quote(XLH(N).Xlh) & "'"
                            SqlStr = SqlStr & ",'" & XLH(N).Jhrq & "'"
                            SqlStr = SqlStr & ",'" & Sql_Quote(XLH(N).Jhdh) & "'"
                            SqlStr = SqlStr & ",'" & Sql_Quote(XLH(N).Jhgysbh) & "'"
                            SqlStr = SqlStr & ",'" & Sql_Quote(XLH(N).Jhgysmc) & "'"
                            SqlStr = SqlStr & ",'" & XLH(N).Xsrq & "'"
                            SqlStr = SqlStr & ",'" & Sql_Quote(XLH(N).Xsdh) & "'"
                            SqlStr = SqlStr & ",'" & Sql_Quote(XLH(N).Xskhbh) & "'"
                            SqlStr = SqlStr & ",'" & Sql_Quote(XLH(N).Xskhmc) & "'"
                            SqlStr = SqlStr & ",'" & Sql_Quote(XLH(N).Xslx) & "'"
                            SqlStr = SqlStr & ")"
                            CNmain.RunSql(SqlStr.ToString)
                        End If
                    Next
                End If

                ' Runs only for a real code change. Because both sides are upper-cased, a change
                ' of letter case alone leaves the other tables with the old spelling.
                If Sou_Spbh.ToUpper <> Spxx.Spbh.ToUpper Then
                    '通过商口编号更改了商品编号才需要

                    N = 0

                    N = N + 1
                    S(N) = "wj仓库"
                    N = N + 1
                    S(N) = "零售明细表"
                    N = N + 1
                    S(N) = "批发明细表"
                    N = N + 1
                    S(N) = "批发待审核单明细表"
                    N = N + 1
                    S(N) = "进货明细表"
                    N = N + 1
                    S(N) = "进货待审核单明细表"
                    N = N + 1
                    S(N) = "盘点单"
                    N = N + 1
                    S(N) = "盘点待审核单"
                    N = N + 1
                    S(N) = "转仓单"
                    N = N + 1
                    S(N) = "转仓待审核单"
                    N = N + 1
                    S(N) = "报损单"
                    N = N + 1
                    S(N) = "报损待审核单"
                    N = N + 1
                    S(N) = "报溢单"
                    N = N + 1
                    S(N) = "报溢待审核单"
                    N = N + 1
                    S(N) = "调拨单"
                    N = N + 1
                    S(N) = "调拨待审核单"

                    N = N + 1
                    S(N) = "结帐表_商品"
                    N = N + 1
                    S(N) = "会员限购商品"
                    N = N + 1
                    S(N) = "新商品图片"

                    N = N + 1
                    S(N) = "序列号"
                    N = N + 1
                    S(N) = "结帐表_商品"
                    N = N + 1
                    S(N) = "商品调拨数"

                    '更新商品表涉及的表

                    N = N + 1
                    S(N) = "分店价格表"

                    N = N + 1
                    S(N) = "sp会员折扣"
                    N = N + 1
                    S(N) = "wj进货单价"
                    N = N + 1
                    S(N) = "wj批发单价"
                    N = N + 1
                    S(N) = "常用类"

                    ' Rewrites the code in each listed table, from S(1) to S(N). A table that
                    ' appears twice is harmless, since the second pass finds no rows left under
                    ' the old code.
                    For N1 = 1 To N
                        SqlStr = "update [" & S(N1) & "] set [商品编号]='" & Sql_Quote(Spxx.Spbh) & "' where [商品编号]='" & Sql_Quote(Sou_Spbh) & "'"
                        CNmain.RunSql(SqlStr.ToString)
                    Next


                    '更改零售活动中的商品编号
                    SqlStr = "update [零售活动] set [满足商品编号]='" & Sql_Quote(Spxx.Spbh) & "' where [满足商品编号]='" & Sql_Quote(Sou_Spbh) & "'"
                    ' The promotion tables refer to products in different columns, so each column
                    ' is renamed separately.
                    CNmain.RunSql(SqlStr.ToString)
                    SqlStr = "update [零售活动] set [活动商品编号]='" & Sql_Quote(Spxx.Spbh) & "' where [活动商品编号]='" & Sql_Quote(Sou_Spbh) & "'"
                    CNmain.RunSql(SqlStr.ToString)
                    SqlStr = "update [零售活动_捆绑销售] set [活动商品编号]='" & Sql_Quote(Spxx.Spbh) & "' where [活动商品编号]='" & Sql_Quote(Sou_Spbh) & "'"
                    CNmain.RunSql(SqlStr.ToString)

                    SqlStr = "update [新商品信息] set [库存指向商品编号]='" & Sql_Quote(Spxx.Spbh) & "' where [库存指向商品编号]='" & Sql_Quote(Sou_Spbh) & "'"
                    ' Other products whose stock points at the old code are pointed at the new
                    ' one.
                    CNmain.RunSql(SqlStr.ToString)

                    SqlStr = "update [关联商品] set [主商品]='" & Sql_Quote(Spxx.Spbh) & "' where [主商品]='" & Sql_Quote(Sou_Spbh) & "'"
                    ' Both sides of each related-product pair are renamed.
                    CNmain.RunSql(SqlStr.ToString)
                    SqlStr = "update [关联商品] set [关联商品]='" & Sql_Quote(Spxx.Spbh) & "' where [关联商品]='" & Sql_Quote(Sou_Spbh) & "'"
                    CNmain.RunSql(SqlStr.ToString)

                End If
            End If

            ' Commits only when this method began the transaction.
            If Chg_Type <> "表格式录入更改商品" Then CNmain.Commit()

            If Chg_Type <> "导入商品" And Chg_Type <> "表格式录入更改商品" Then MsgBox("商品更改成功！", MsgBoxStyle.Information)
            Return True


        Catch ex As Exception
            ' Any exception rolls back an owned transaction, shows the error text and returns
            ' False.
            If Chg_Type <> "表格式录入更改商品" Then CNmain.Rollback()
            MsgBox("更改失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return False
        Finally
            If Not IsNothing(DR) Then
                DR.Close()
            End If
        End Try


    End Function


End Class
