Option Compare Text

' The code reaches this module as MyDJBH.Mdl_单据编号 (frmqt.5, Frmjh.2), as a bare Mdl_单据编号 in a
' file that imports both MyDJBH and MyDJ (Class_SP.12) and as a bare GetORSet_New_Djbh in files that
' import MyDJBH (Frmjh.4, frmpf.2, frmpf.3). It therefore lives only in MyDJBH: namespace MyDJ has
' no member of this name, so none of these is ambiguous and all reach this one module.
Namespace MyDJBH
    ''' <summary>
    ''' 单据编号: the numbers of new documents, one counter per 单据类型 in 单据编号定义.当前流水号
    ''' (the last number given out).
    ''' </summary>
    Module Mdl_单据编号

        ''' <summary>
        ''' The next number for a document of type DjType (a YwDj_Type value): today's date and the
        ''' type's counter plus one, e.g. "20240102" &amp; "00018". With Set_Flag the counter is moved on
        ''' (inside the caller's transaction, if any), so two documents of one type saved in a row
        ''' get consecutive numbers; without it the number is only shown. Returns "" on failure,
        ''' after a message when Msg_Flag is set.
        ''' </summary>
        Public Function GetORSet_New_Djbh(ByVal DjType As String, ByVal Set_Flag As Boolean, ByVal Msg_Flag As Boolean) As String
            Dim Rd As OleDb.OleDbDataReader = Nothing
            ' 预收款单 and 预付款单 are written into the 收款单 / 付款单 tables: they count on those tables' counters.
            If DjType = YwDj_Type.Yskd Then DjType = YwDj_Type.Skd Else If DjType = YwDj_Type.Yfkd Then DjType = YwDj_Type.Fkd
            Try
                ' A counter moved on by another machine between the read and the update is read again.
                For Try_n As Integer = 1 To 10
                    Dim Has_Row, Is_Null As Boolean
                    Dim Cur_Lsh As Long = 0
                    Rd = CNmain.RunSql_Para_Reader("select 当前流水号 from 单据编号定义 where 单据类型=?", DjType)
                    Has_Row = Rd.Read()
                    If Has_Row Then
                        Is_Null = IsDBNull(Rd("当前流水号"))
                        Cur_Lsh = MyProg.Mdl_公共子程序.OC_DbFiledVal_Ret_LongVal(Rd("当前流水号"))
                    End If
                    Rd.Close()
                    Rd = Nothing

                    Dim New_Lsh As Long = Cur_Lsh + 1
                    If Set_Flag Then
                        If Has_Row And Is_Null Then
                            CNmain.RunSql_Para("update 单据编号定义 set 当前流水号=? where 单据类型=?", New_Lsh, DjType)
                        ElseIf Has_Row Then
                            If CNmain.RunSql_Para("update 单据编号定义 set 当前流水号=? where 单据类型=? and 当前流水号=?", New_Lsh, DjType, Cur_Lsh) = 0 Then Continue For
                        Else
                            CNmain.RunSql_Para("insert into 单据编号定义 (单据类型,当前流水号) values (?,?)", DjType, New_Lsh)
                        End If
                    End If
                    Return Now.ToString("yyyyMMdd") & New_Lsh.ToString(OC_format_Lsh)
                Next
                Throw New Exception("单据编号定义中[" & DjType & "]的当前流水号无法更新。")
            Catch ex As Exception
                If Msg_Flag Then MessageBox.Show("获取新的单据编号失败！" & vbCrLf & ex.Message)
                Return ""
            Finally
                If Rd IsNot Nothing Then Rd.Close()
            End Try
        End Function

    End Module
End Namespace
