Option Compare Text
Imports System.Data.OleDb
Imports WindowsApplication1.MyVal

Namespace MyProg
    ''' <summary>Opening documents for viewing or copying, their settlement records, and charts of grids.</summary>
    Partial Module Mdl_公共子程序

        ''' <summary>
        ''' Opens document Djbh of type DjType read-only (frmLook_Ywdj; modal with Dialog_Flag). With
        ''' Copy_Flag a stock transfer is instead copied into a new pending transfer (转仓待审核单)
        ''' under a new number, dated now and made by the signed-in employee.
        ''' </summary>
        Public Sub Look_YWDJ(ByVal DjType As String, ByVal Djbh As String, ByVal Dialog_Flag As Boolean, ByVal Copy_Flag As Boolean)
            If Djbh = "" Then Exit Sub
            If Copy_Flag Then
                Copy_Zcd(DjType, Djbh)
                Exit Sub
            End If
            Dim Frm As New frmLook_Ywdj
            If Not Frm.Load_Dj(DjType, Djbh) Then
                Frm.Dispose()
                Exit Sub
            End If
            If Dialog_Flag Then
                Frm.ShowDialog()
                Frm.Dispose()
            Else
                Frm.Show()
            End If
        End Sub

        Private Sub Copy_Zcd(ByVal DjType As String, ByVal Djbh As String)
            If DjType <> YwDj_Type.Zc_zsd AndAlso DjType <> YwDj_Type.Zc_ydd Then
                MsgBox("【" & DjType & "】不能复制！")
                Exit Sub
            End If
            Dim Rs As OleDbDataReader = Nothing
            Dim Lines As New List(Of Object())
            Try
                Rs = CNmain.RunSql_Para_Reader("select 转出仓库,转入仓库,合计数量,合计金额,商品编号,成本单价,数量,成本金额,备注,单据备注 from [" & DjType & "] where 单据编号=? order by id", Djbh)
                Do While Rs.Read
                    Dim V(9) As Object
                    Rs.GetValues(V)
                    Lines.Add(V)
                Loop
            Catch ex As Exception
                MsgBox("读取单据时出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
                Exit Sub
            Finally
                If Not IsNothing(Rs) Then Rs.Close()
            End Try
            If Lines.Count = 0 Then
                MsgBox("没有找到单据【" & Djbh & "】！")
                Exit Sub
            End If
            Dim New_Djbh As String = MyDJBH.Mdl_单据编号.GetORSet_New_Djbh(YwDj_Type.Zc_ydd, True, True)
            If New_Djbh = "" Then Exit Sub
            Try
                CNmain.BeginTransaction()
                For Each V As Object() In Lines
                    CNmain.RunSql_Para("insert into 转仓待审核单 (单据编号,日期,转出仓库,转入仓库,合计数量,合计金额,商品编号,成本单价,数量,成本金额,备注,单据备注,工号,门店名称,机器编号) values (?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)",
                                       New_Djbh, Now.ToString(OC_format_DateTime), V(0), V(1), V(2), V(3), V(4), V(5), V(6), V(7), V(8), V(9),
                                       OC_Curr_Gh & "", OC_Curr_StoreName & "", OC_Curr_jqbh & "")
                Next
                CNmain.Commit()
            Catch ex As Exception
                CNmain.Rollback()
                MsgBox("复制单据时出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
                Exit Sub
            End Try
            Dj_Operation_History_Add(YwDj_Type.Zc_ydd, New_Djbh, "复制单据", "原单据:" & DjType & " " & Djbh)
            MsgBox("单据已复制为新的待审核单据：" & New_Djbh, MsgBoxStyle.Information)
        End Sub

        ''' <summary>The number of the previous ("up") or next ("down") document of the same type, "" when there is none.</summary>
        Public Function Get_Dj_UpORDown_Bh(ByVal DjType As String, ByVal Djbh As String, ByVal UpOrDown As String) As String
            Dim Zb As String = "", Mx As String = ""
            Get_Ywdj_Table(DjType, Zb, Mx)
            Dim T As String = IIf(Zb <> "", Zb, Mx)
            If T = "" Then Return ""
            Dim Rs As OleDbDataReader = Nothing
            Try
                If UpOrDown = "up" Then
                    Rs = CNmain.RunSql_Para_Reader("select max(单据编号) as bh from [" & T & "] where 单据编号<?", Djbh & "")
                Else
                    Rs = CNmain.RunSql_Para_Reader("select min(单据编号) as bh from [" & T & "] where 单据编号>?", Djbh & "")
                End If
                If Rs.Read Then Return OC_DbFiledVal_Ret_StrVal(Rs("bh"))
                Return ""
            Catch ex As Exception
                MsgBox("读取单据时出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
                Return ""
            Finally
                If Not IsNothing(Rs) Then Rs.Close()
            End Try
        End Function

        ''' <summary>Opens the document before ("up") or after ("down") Djbh of the same type; says so when there is none.</summary>
        Public Sub Look_dj_UpORDown(ByVal DjType As String, ByVal Djbh As String, ByVal UpOrDown As String)
            Dim Bh As String = Get_Dj_UpORDown_Bh(DjType, Djbh, UpOrDown)
            If Bh = "" Then
                MsgBox(IIf(UpOrDown = "up", "已经是第一张单据！", "已经是最后一张单据！"))
                Exit Sub
            End If
            Look_YWDJ(DjType, Bh, False, False)
        End Sub

        ''' <summary>Shows the receipts or payments made against a document.</summary>
        Public Sub Look_Dj_Js_History(ByVal DjType As String, ByVal Djbh As String)
            If Djbh = "" Then Exit Sub
            Dim Frm As New frmLook_Ywdj
            If Frm.Load_Js_History(DjType, Djbh) Then Frm.ShowDialog()
            Frm.Dispose()
        End Sub

        ''' <summary>
        ''' A column chart of a report grid: X from Name_Col, one series per Val_Cols column, over
        ''' the first Row_Count rows (callers leave out the sum row). Modal with Dialog_Flag.
        ''' </summary>
        Public Sub Chart_Disp(ByVal Dgv As DataGridView, ByVal Title As String, ByVal Name_Col As String, ByVal Val_Cols() As String, ByVal Row_Count As Integer, ByVal Dialog_Flag As Boolean)
            Dim Frm As New frmChart_Disp
            Frm.Load_Data(Dgv, Title, Name_Col, Val_Cols, Row_Count)
            If Dialog_Flag Then
                Frm.ShowDialog()
                Frm.Dispose()
            Else
                Frm.Show()
            End If
        End Sub
    End Module
End Namespace
