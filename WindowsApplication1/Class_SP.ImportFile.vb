' Imports product records from an Access (MDB) or Excel file and bulk-updates one price field of
' existing products from an Excel sheet. The first function has a reader fill the shared
' Spxx_From_In_Struct array and asks the user to confirm. It then adds or updates each record,
' creates suppliers named in Qtsx2 that do not exist yet, and inserts category names that are
' missing. The second reads parallel code and value arrays, lets the user pick which field to
' change, applies it to each existing code, and shows the failed rows in a report form. Both
' return the number of successes, or -1 when reading fails, the user cancels or an exception
' occurs. Option Compare Text makes every string equality test here case-insensitive, including
' the supplier and category name checks.
Option Compare Text
Imports WindowsApplication1.MyProg
Partial Public Class Class_SP

    '从文件导入商品

    Public Function 从文件导入商品(ByVal In_Type As String, ByVal In_Have_Dj_Flag As Boolean, ByVal samp_excel As String) As Integer
        Dim yy As Integer = 0
        Dim CN_conn_Select As System.Data.OleDb.OleDbDataReader = Nothing
        Dim CN_conn As System.Data.OleDb.OleDbDataReader = Nothing
        Dim process1 As frmproc_in = Nothing

        ' Resets the shared array before a reader fills it, so records from an earlier import are
        ' not counted again.
        ReDim Spxx_From_In_Struct(0)



        Dim samp_spxx_lbstr(0) As String
        Dim samp_Rep_spbh_exist As Boolean = False



        Try

            Dim In_Type_upper As String
            In_Type_upper = In_Type.ToUpper()
            ' Any type other than MDB, after upper-casing, is read as Excel from samp_excel.
            If In_Type_upper = "MDB" Then
                ' The reader supplies the category names in samp_spxx_lbstr and the overwrite
                ' choice in samp_Rep_spbh_exist, which the later steps depend on.
                If 导入mdb_读取商品信息与类别与单据(samp_spxx_lbstr, samp_Rep_spbh_exist, In_Have_Dj_Flag) = -1 Then
                    MessageBox.Show("没能读取到商品，导入失败！")
                    从文件导入商品 = -1
                    Exit Function
                End If
            Else
                If 导入excel_读取商品信息与类别(samp_excel, samp_spxx_lbstr, samp_Rep_spbh_exist) = -1 Then
                    MessageBox.Show("没能读取到商品，导入失败！")
                    从文件导入商品 = -1
                    Exit Function
                End If
            End If

            Dim show_str As String = ""
            show_str = "共从导入文件中读取到:" & (Spxx_From_In_Struct.GetUpperBound(0) + 1).ToString() & " 个商品资料，您确认要导入吗？" & vbCrLf & vbCrLf
            If samp_Rep_spbh_exist = True Then
                show_str = show_str & "注:如果导入的商品编号已存在将会被更新！"

            Else
                show_str = show_str & "注:如果导入的商品编号已存在将不会再导入也不会更新！"
            End If
            If MessageBox.Show(show_str, "提示", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then
                从文件导入商品 = -1
                Exit Function
            End If


            ' The progress form is sized to the record count. Get_End_Flag lets the user stop
            ' early, and DoEvents keeps the form responsive so that stop request can be seen.
            process1 = New frmproc_in(1, (Spxx_From_In_Struct.GetUpperBound(0) + 1))
            process1.Show()
            For i = 0 To Spxx_From_In_Struct.GetUpperBound(0)
                If process1.Get_End_Flag = True Then
                    Exit For
                End If
                process1.Add_1()
                Application.DoEvents()
                ' SP_Add and SP_Chg receive no record beyond the code, so the current record is
                ' copied into the shared Spxx first.
                Spxx = Spxx_From_In_Struct(i)


                ' An existing code is updated only when overwrite was chosen. Otherwise it is
                ' skipped silently and not counted in yy.
                If is_Exist_Spbh(Spxx.Spbh) = True Then
                    If samp_Rep_spbh_exist = True Then
                        If SP_Chg(Spxx.Spbh, "导入商品") = False Then
                            ' Answering No returns -1 even though the records before this one have
                            ' already been written.
                            If MessageBox.Show("商品:" & Spxx.Spbh & " 导入失改，您要继续导入吗？", "提示", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then
                                从文件导入商品 = -1
                                Exit Function
                            End If
                        Else
                            yy += 1
                        End If
                    End If

                Else
                    If SP_Add("导入商品", False) = False Then
                        If MessageBox.Show("商品:" & Spxx.Spbh & " 导入失改，您要继续导入吗？", "提示", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then
                            从文件导入商品 = -1
                            Exit Function

                        End If
                    Else
                        yy += 1
                    End If


                End If
            Next


            ' Collects the distinct Qtsx2 values. The count starts at -1, so the first new value
            ' overwrites the empty placeholder at index 0; for example, "A","B","A" yields names A
            ' and B with a count of 1.
            Dim sp_qtsx2_cnt As Int64 = -1
            Dim sp_qtsx2_name(0) As String
            sp_qtsx2_name(0) = ""
            Dim fl As Boolean

            Dim i1 As Integer

            For i = 0 To Spxx_From_In_Struct.GetUpperBound(0)
                Dim T1 As String

                T1 = Spxx_From_In_Struct(i).Qtsx2
                If Check_arr_samp_strval(sp_qtsx2_name, T1) = False Then
                    '没有找到与T1相等的,增加一个
                    sp_qtsx2_cnt += 1
                    ReDim Preserve sp_qtsx2_name(sp_qtsx2_cnt)
                    sp_qtsx2_name(sp_qtsx2_cnt) = T1

                End If

            Next

            ' Reloads SysVal_Gysinfo so the existence check sees current suppliers. It is reloaded
            ' again afterwards so the new suppliers become visible.
            Call SysVal_read("供应商")
            Dim gys As New Class_GYS
            For i1 = 0 To sp_qtsx2_cnt
                fl = False
                If sp_qtsx2_name(i1) = "" Then
                    Continue For
                End If
                For i = 0 To SysVal_Gysinfo.GetUpperBound(0)
                    ' Suppliers are matched by name (Mc), not by code.
                    If SysVal_Gysinfo(i).Mc = sp_qtsx2_name(i1) Then fl = True
                Next


                If fl = False Then
                    ' The same Class_GYS instance is reused, so Gysxx is reinitialised to keep
                    ' fields from the previous supplier out.
                    gys.GYS_Init(gys.Gysxx)

                    gys.Gysxx.gysbh = sp_qtsx2_name(i1)
                    gys.Gysxx.gysmc = sp_qtsx2_name(i1)
                    ' Appends "_导入" until the code is unused; for example, a taken "ACME" becomes
                    ' "ACME_导入", and if that is also taken, "ACME_导入_导入".
                    While gys.Check_Exist_Gysbh(gys.Gysxx.gysbh)
                        gys.Gysxx.gysbh &= "_导入"
                    End While
                    gys.Gys_Add("导入供应商")

                End If
            Next
            Call SysVal_read("供应商")

            ''添加商品大类类别
            Call SysVal_read("商品")


            If samp_spxx_lbstr Is Nothing = False Then

                For i = 0 To samp_spxx_lbstr.GetUpperBound(0)
                    Dim lb_ajust As Boolean = False
                    For i2 = 0 To SysVal_Splb_name.GetUpperBound(0)
                        If SysVal_Splb_name(i2) = samp_spxx_lbstr(i) Then lb_ajust = True
                    Next

                    ' Only non-empty names absent from SysVal_Splb_name are inserted.
                    If lb_ajust = False And samp_spxx_lbstr(i) <> "" Then
                        ' Because + binds tighter than &, the date and time parts are summed
                        ' numerically into the order value, so categories inserted in the same
                        ' second share a value. Apostrophes are doubled to keep the SQL literal
                        ' intact.
                        CNmain.RunSql("insert into 类别 (顺序,类别,类别层次,项目) values (" & 10000 + Today.Year + Today.Month + Today.Day + Now.Hour + Now.Minute + Now.Second & ",'" & samp_spxx_lbstr(i).Replace("'", "''") & "',1,'商品')")
                    End If
                Next

            End If
            Call SysVal_read("商品")
            process1.Dispose()

            MessageBox.Show("导入操作完成，共读取到" & Spxx_From_In_Struct.GetUpperBound(0) + 1 & " 个商品，导入成功了 " & yy.ToString() & " 个商品!")
            从文件导入商品 = yy
            Exit Function
        Catch ex As Exception
            MessageBox.Show("导入商品信息有误！" & vbCrLf & ex.Message)
            从文件导入商品 = -1
            Exit Function
        Finally
            ' Finally disposes the progress form on every exit path, including cancel and
            ' exceptions.
            If IsNothing(CN_conn_Select) = False Then CN_conn_Select.Close()
            If IsNothing(CN_conn) = False Then CN_conn.Close()
            If IsNothing(process1) = False Then process1.Dispose()
        End Try

    End Function
    Public Function 从文件批量导入商品价格() As Integer
        Dim yy As Integer = 0

        Dim samp_spxx_Rep_spbh() As String = Nothing
        Dim samp_spxx_Rep_val() As Decimal = Nothing

        Dim samp_lb As String = ""
        Dim cnt As Integer = -1
        Dim Last_err_rec_index() As Integer = Nothing
        Try

            ' The reader fills two parallel arrays: a product code and the new value at the same
            ' index.
            If 导入excel_读取商品编号与单价(samp_spxx_Rep_spbh, samp_spxx_Rep_val) = -1 Then
                MessageBox.Show("没能读取到商品，导入失败！")
                从文件批量导入商品价格 = -1
                Exit Function
            End If


            ' The chosen text is passed unchanged to SP_Chg_val as the field to update. The
            ' default choice is 零售价.
            Dim Frm1 As New FrmSelect_Info("更新的项目", "零售价", {"零售价", "批发价1", "批发价2", "批发价3", "进货价", "会员价", "成本单价", "促销价", "积分价", "零售折扣", "会员折扣", "返点率"})
            If Frm1.ShowDialog <> Windows.Forms.DialogResult.OK Then
                从文件批量导入商品价格 = -1
                Exit Function
            End If

            samp_lb = Frm1.cmblb.Text
            If samp_lb = "" Then
                MessageBox.Show("更新的项目没有选择！")
                从文件批量导入商品价格 = -1
                Exit Function
            End If

            ''继续

            Dim show_str As String = ""
            show_str = "共从导入文件中读取到:" & (samp_spxx_Rep_spbh.GetUpperBound(0) + 1).ToString() & " 个商品更新记录，您确认要导入更新商品的【" & samp_lb & "】 吗？" & vbCrLf & vbCrLf
            show_str = show_str & "注:如果导入的商品编号不存在,则将会被跳过不更新！" & vbCrLf & vbCrLf
            show_str = show_str & "   更新操作不可以恢复还原,请先做好备份！"

            If MessageBox.Show(show_str, "提示", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then
                从文件批量导入商品价格 = -1
                Exit Function
            End If


            Dim process1 As New frmproc_in(1, (samp_spxx_Rep_spbh.GetUpperBound(0) + 1))
            process1.Show()
            For i = 0 To samp_spxx_Rep_spbh.GetUpperBound(0)
                If process1.Get_End_Flag = True Then
                    Exit For
                End If
                process1.Add_1()
                Application.DoEvents()


                If is_Exist_Spbh(samp_spxx_Rep_spbh(i)) = True Then

                    ' Answering No records every remaining index as failed: the inner loop
                    ' advances i itself, so stopping at i=2 of 5 rows records 2, 3 and 4 before
                    ' jumping past the main loop.
                    If SP_Chg_val(samp_spxx_Rep_spbh(i), samp_lb, samp_spxx_Rep_val(i)) = False Then
                        If MessageBox.Show("商品:" & samp_spxx_Rep_spbh(i) & " 导入更新失改，您要继续导入更新吗？", "提示", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then
                            '保存没有成功的入库记录
                            For i2 = i To samp_spxx_Rep_spbh.GetUpperBound(0)
                                cnt = cnt + 1
                                ReDim Preserve Last_err_rec_index(cnt)
                                Last_err_rec_index(cnt) = i

                                i += 1
                            Next
                            GoTo end_sub
                        Else
                            ' Answering Yes records only this row as failed and goes on.
                            cnt = cnt + 1
                            ReDim Preserve Last_err_rec_index(cnt)
                            Last_err_rec_index(cnt) = i

                        End If
                    Else
                        yy += 1
                    End If
                Else

                    ' Unknown codes are not updated. They trigger the same continue-or-stop choice
                    ' and are recorded as failed.
                    If MessageBox.Show("商品:" & samp_spxx_Rep_spbh(i) & " 不存在，您要继续导入更新吗？", "提示", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then
                        '保存没有成功的入库记录
                        For i2 = i To samp_spxx_Rep_spbh.GetUpperBound(0)
                            cnt = cnt + 1
                            ReDim Preserve Last_err_rec_index(cnt)
                            Last_err_rec_index(cnt) = i
                            i += 1
                        Next
                        GoTo end_sub
                    Else
                        cnt = cnt + 1
                        ReDim Preserve Last_err_rec_index(cnt)
                        Last_err_rec_index(cnt) = i

                    End If

                End If
            Next
end_sub:
            process1.Dispose()
            Dim frm As New frmFrom_Report
            frm.LBmain.Text = "读取excel文件数据--批量更新商品"
            frm.Text = frm.LBmain.Text
            frm.LB1.Text = "共读取到:" & samp_spxx_Rep_spbh.GetUpperBound(0) + 1.ToString() & " 行数据"
            ' cnt is the last used index of Last_err_rec_index, so cnt+1 is the failed count.
            frm.lb2.Text = "成功的记录:" & yy & " ， 不成功的记录:" & (cnt + 1)

            Dim Disp_spbh() As String = Nothing
            Dim Disp_val() As Decimal = Nothing
            ' When nothing failed, both display arrays stay Nothing and are passed as such to the
            ' report.
            If cnt = -1 Then
                GoTo enddisp
            End If
            ReDim Disp_spbh(Last_err_rec_index.GetUpperBound(0))
            ReDim Disp_val(Last_err_rec_index.GetUpperBound(0))


            For i = 0 To cnt
                ' Maps each failed index back to its original code and value for display.
                Disp_spbh(i) = samp_spxx_Rep_spbh(Last_err_rec_index(i))
                Disp_val(i) = samp_spxx_Rep_val(Last_err_rec_index(i))
            Next

enddisp:

            frm.Disp_Excel_in_err_list(Disp_spbh, Disp_val)
            frm.ShowDialog()

            从文件批量导入商品价格 = yy
            Exit Function
        Catch ex As Exception
            MessageBox.Show("导入商品更新有误！" & vbCrLf & ex.Message)
            从文件批量导入商品价格 = -1
            Exit Function
        Finally

        End Try

    End Function

End Class
