Option Compare Text
Imports System.Data.OleDb
Imports WindowsApplication1.MyVal

Namespace MyProg
    ''' <summary>
    ''' Helpers that read or write the main database: the operation log, document history and print
    ''' counts, closing-date and opening-balance checks, scale barcodes, the category tree and the
    ''' deletion of pending documents.
    ''' </summary>
    Partial Module Mdl_公共子程序

#Region " 操作记录 "
        ''' <summary>Writes one line of the operation log (系统操作记录) with the store and machine; False when it fails.</summary>
        Public Function Sysrec_Add(ByVal Sj As Date, ByVal Gh As String, ByVal Nr As String) As Boolean
            Try
                CNmain.RunSql_Para("insert into 系统操作记录 (时间,工号,操作内容,门店名称,机器编号) values (?,?,?,?,?)",
                                   Sj.ToString(OC_format_DateTime), Gh & "", Nr & "", OC_Curr_StoreName & "", OC_Curr_jqbh & "")
                Return True
            Catch ex As Exception
                MsgBox("写入操作记录时出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
                Return False
            End Try
        End Function

        ''' <summary>Adds one step (Czlx, with the note Czsm) to the history of a document (单据操作记录); False when it fails.</summary>
        Public Function Dj_Operation_History_Add(ByVal DjType As String, ByVal Djbh As String, ByVal Czlx As String, ByVal Czsm As String) As Boolean
            Try
                CNmain.RunSql_Para("insert into 单据操作记录 (单据类型,单据编号,操作,说明,工号,时间) values (?,?,?,?,?,?)",
                                   DjType & "", Djbh & "", Czlx & "", Czsm & "", OC_Curr_Gh & "", Now.ToString(OC_format_DateTime))
                Return True
            Catch ex As Exception
                MsgBox("写入单据操作记录时出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
                Return False
            End Try
        End Function

        ''' <summary>
        ''' A pending document saved as a final one keeps its history: the rows of the old type and
        ''' number are moved to the new ones, and the change itself is recorded.
        ''' </summary>
        Public Function Dj_Operation_History_Chg(ByVal Sou_DjType As String, ByVal Sou_Djbh As String, ByVal New_DjType As String, ByVal New_Djbh As String) As Boolean
            Try
                CNmain.RunSql_Para("update 单据操作记录 set 单据类型=?,单据编号=? where 单据类型=? and 单据编号=?",
                                   New_DjType & "", New_Djbh & "", Sou_DjType & "", Sou_Djbh & "")
            Catch ex As Exception
                MsgBox("更改单据操作记录时出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
                Return False
            End Try
            Return Dj_Operation_History_Add(New_DjType, New_Djbh, "转为" & New_DjType, "原单据:" & Sou_DjType & " " & Sou_Djbh)
        End Function

        Private Const Prn_Czlx As String = "打印单据"

        ''' <summary>Records that the document was printed once more (a 打印单据 step of its history);
        ''' a retail sale also counts it in 零售总表.打印, which its receipt reads.</summary>
        Public Function Ywdj_Prn_Flag_Set(ByVal DjType As String, ByVal Djbh As String) As Boolean
            If DjType = YwDj_Type.Lsd Then CNmain.RunSql_Para("update 零售总表 set 打印=打印+1,打印时间=? where 单据编号=?", Now.ToString(OC_format_DateTime), Djbh & "")
            Return Dj_Operation_History_Add(DjType, Djbh, Prn_Czlx, "")
        End Function

        ''' <summary>How many times the document has been printed so far.</summary>
        Public Function Ywdj_Prn_Flag_read(ByVal DjType As String, ByVal Djbh As String) As Integer
            Dim Rs As OleDbDataReader = Nothing
            Try
                Rs = CNmain.RunSql_Para_Reader("select count(*) as n from 单据操作记录 where 单据类型=? and 单据编号=? and 操作=?", DjType & "", Djbh & "", Prn_Czlx)
                If Rs.Read Then Return OC_DbFiledVal_Ret_IntegetVal(Rs("n"))
                Return 0
            Catch ex As Exception
                MsgBox("读取单据打印次数时出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
                Return 0
            Finally
                If Not IsNothing(Rs) Then Rs.Close()
            End Try
        End Function
#End Region

#Region " 结帐、期初 "
        ''' <summary>
        ''' Month-end closing: a document dated on or before the last closing date (the latest
        ''' 结帐日期 of 结帐表_商品) may not be saved or changed. Shows why and returns False then.
        ''' </summary>
        Public Function Check_JZ_Date(ByVal Rq As Date) As Boolean
            Dim Rs As OleDbDataReader = Nothing
            Try
                Rs = CNmain.RunSql_Para_Reader("select max(结帐日期) as jzrq from 结帐表_商品")
                If Not Rs.Read OrElse IsDBNull(Rs("jzrq")) Then Return True
                Dim Jzrq As Date = OC_DbFiledVal_Ret_DateVal(Rs("jzrq"))
                If Jzrq = OC_Min_Date OrElse Rq > Jzrq Then Return True
                MsgBox("单据日期【" & Rq.ToString(OC_format_DateTime) & "】不能早于或等于最后的结帐日期【" & Jzrq.ToString(OC_format_DateTime) & "】！", MsgBoxStyle.Exclamation)
                Return False
            Catch ex As Exception
                MsgBox("读取结帐日期时出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
                Return False
            Finally
                If Not IsNothing(Rs) Then Rs.Close()
            End Try
        End Function

        ''' <summary>
        ''' Ends the opening-balance period (期初建帐, LOA_Int_qcjz_flag = 1) before the first business
        ''' document is saved: the setting becomes 0 in memory and in 新系统设置. With Prompt_Flag the
        ''' user is asked first, and a No returns False.
        ''' </summary>
        Public Function END_QCJZ(ByVal Prompt_Flag As Boolean) As Boolean
            If LOA_Int_qcjz_flag <> 1 Then Return True
            If Prompt_Flag Then
                If MsgBox("保存业务单据后将结束【期初建帐】，商品档案中不能再直接录入库存数量。" & vbCrLf & "您确认要继续吗？", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Return False
            End If
            If Not write_sysinfo_simp_para("期初建帐", "0") Then Return False
            LOA_Int_qcjz_flag = 0
            Return True
        End Function
#End Region

#Region " 条码秤 "
        ''' <summary>
        ''' Reads a barcode printed by a scale: 13 digits starting with 条码称识别码 (code digits, then
        ''' amount or weight digits, then the check digit), or 18 digits starting with
        ''' 条码称识别码_18 (code, unit price, amount, check digit). The code is the product's
        ''' 商品编号. On success Spbh is set, Dj to the price the barcode carries (Con_NotVal when it
        ''' carries none: the product's own Jg_Type price is then used), Sl to the quantity, Zk to 1
        ''' and Zk_Tmc to Con_NotVal (a scale barcode carries no discount).
        ''' </summary>
        Public Function Select_TMC(ByVal Code As String, ByVal StoreName As String, ByVal Jg_Type As String,
                                   ByRef Spbh As String, ByRef Dj As Decimal, ByRef Sl As Decimal, ByRef Zk As Decimal, ByRef Zk_Tmc As Decimal) As Boolean
            Code = (Code & "").Trim
            If Not Code.All(Function(c) c >= "0"c And c <= "9"c) Then Return False
            Dim Sbm As String, Bhws As Integer, Djws As Integer = 0, Jews As Integer
            If Code.Length = 13 AndAlso (LOC_Str_tmc_sbm & "") <> "" AndAlso Code.StartsWith(LOC_Str_tmc_sbm) Then
                Sbm = LOC_Str_tmc_sbm : Bhws = LOC_Int_tmc_bhws : Jews = LOC_Int_tmc_jews
            ElseIf Code.Length = 18 AndAlso (LOC_Str_tmc_sbm_18 & "") <> "" AndAlso Code.StartsWith(LOC_Str_tmc_sbm_18) Then
                Sbm = LOC_Str_tmc_sbm_18 : Bhws = LOC_Int_tmc_bhws_18 : Djws = LOC_Int_tmc_djws_18 : Jews = LOC_Int_tmc_jews_18
            Else
                Return False
            End If
            If Sbm.Length + Bhws + Djws + Jews + 1 <> Code.Length Then Return False
            Dim Bh As String = Code.Substring(Sbm.Length, Bhws)
            Dim Djstr As String = Code.Substring(Sbm.Length + Bhws, Djws)
            Dim Val_Num As Decimal = CDec(Code.Substring(Sbm.Length + Bhws + Djws, Jews))

            Dim Rs As OleDbDataReader = Nothing
            Dim Sp_Dj As Decimal
            Try
                ' The scale may pad the code with leading zeros: both forms are tried.
                Rs = CNmain.RunSql_Para_Reader("select * from 新商品信息 where 商品编号=? or 商品编号=?", Bh, Bh.TrimStart("0"c))
                If Not Rs.Read Then Return False
                Spbh = OC_DbFiledVal_Ret_StrVal(Rs("商品编号"))
                Sp_Dj = 0
                For i As Integer = 0 To Rs.FieldCount - 1
                    If Rs.GetName(i) = Jg_Type Then Sp_Dj = OC_DbFiledVal_Ret_DecimalVal(Rs(i))
                Next
            Catch ex As Exception
                MsgBox("读取条码秤商品时出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
                Return False
            Finally
                If Not IsNothing(Rs) Then Rs.Close()
            End Try

            Dim Xsd As Decimal = CDec(10 ^ LOC_Int_tmc_xsd_13_18)
            Zk = 1
            Zk_Tmc = Con_NotVal
            If Djws > 0 Then
                ' 18 digits: unit price and amount; the quantity is amount / price.
                Dj = CDec(Djstr) / Xsd
                Dim Je As Decimal = Val_Num / Xsd
                Sl = IIf(Dj = 0, 1, Math.Round(Je / IIf(Dj = 0, 1, Dj), 3))
            ElseIf LOC_Int_tmc_val = 0 Then
                ' 13 digits carrying the amount: the quantity follows from the product's price.
                Dim Je As Decimal = Val_Num / Xsd
                If Sp_Dj = 0 Then
                    Dj = Je : Sl = 1
                Else
                    Dj = Sp_Dj : Sl = Math.Round(Je / Sp_Dj, 3)
                End If
            Else
                ' 13 digits carrying the weight.
                Dj = Con_NotVal
                Sl = Val_Num / CDec(10 ^ LOC_Int_tmc_zlxsd_13_18)
            End If
            Return True
        End Function
#End Region

#Region " 类别树 "
        ''' <summary>
        ''' Rebuilds the tree from the categories of one kind (类别 项目 = Xm, in 顺序 order): a row of
        ''' 类别层次 n hangs under the nearest row above it of a lower level. Sel_Text, when given,
        ''' is selected afterwards.
        ''' </summary>
        Public Sub OC_Treeview_Load_lb(ByVal Tv As TreeView, ByVal Xm As String, Optional ByVal Sel_Text As String = Nothing)
            Dim Rs As OleDbDataReader = Nothing
            Try
                Tv.BeginUpdate()
                Tv.Nodes.Clear()
                Dim Parents As New List(Of KeyValuePair(Of Integer, TreeNode))
                Rs = CNmain.RunSql_Para_Reader("select 类别,类别层次 from 类别 where 项目=? order by 顺序", Xm & "")
                Do While Rs.Read
                    Dim Level As Integer = OC_DbFiledVal_Ret_IntegetVal(Rs("类别层次"))
                    Dim Node As New TreeNode(OC_DbFiledVal_Ret_StrVal(Rs("类别")))
                    Do While Parents.Count > 0 AndAlso Parents(Parents.Count - 1).Key >= Level
                        Parents.RemoveAt(Parents.Count - 1)
                    Loop
                    If Parents.Count = 0 Then
                        Tv.Nodes.Add(Node)
                    Else
                        Parents(Parents.Count - 1).Value.Nodes.Add(Node)
                    End If
                    Parents.Add(New KeyValuePair(Of Integer, TreeNode)(Level, Node))
                Loop
            Catch ex As Exception
                MsgBox("读取类别时出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Finally
                If Not IsNothing(Rs) Then Rs.Close()
                Tv.EndUpdate()
            End Try
            If Not String.IsNullOrEmpty(Sel_Text) Then OC_Treeview_Select_Text(Tv, Sel_Text)
        End Sub

        ''' <summary>Selects (and shows) the first node whose text is Text; with no such node nothing is selected.</summary>
        Public Sub OC_Treeview_Select_Text(ByVal Tv As TreeView, ByVal Text As String)
            Dim Found As TreeNode = Find_Tree_Node(Tv.Nodes, Text & "")
            Tv.SelectedNode = Found
            If Found IsNot Nothing Then Found.EnsureVisible()
        End Sub

        Private Function Find_Tree_Node(ByVal Nodes As TreeNodeCollection, ByVal Text As String) As TreeNode
            For Each N As TreeNode In Nodes
                If N.Text = Text Then Return N
                Dim Sub_Node As TreeNode = Find_Tree_Node(N.Nodes, Text)
                If Sub_Node IsNot Nothing Then Return Sub_Node
            Next
            Return Nothing
        End Function

        ''' <summary>
        ''' The category Lb and all categories under it (类别 项目 = Xm), as quoted SQL literals for
        ''' an IN list: 'a','b','c'. Just 'Lb' when it has none.
        ''' </summary>
        Public Function OC_Get_lb_Son(ByVal Lb As String, ByVal Xm As String) As String
            Dim Ret As New List(Of String)
            Dim Rs As OleDbDataReader = Nothing
            Try
                Rs = CNmain.RunSql_Para_Reader("select 类别,类别层次 from 类别 where 项目=? order by 顺序", Xm & "")
                Dim In_Level As Integer = -1
                Do While Rs.Read
                    Dim Name As String = OC_DbFiledVal_Ret_StrVal(Rs("类别"))
                    Dim Level As Integer = OC_DbFiledVal_Ret_IntegetVal(Rs("类别层次"))
                    If In_Level >= 0 Then
                        If Level > In_Level Then
                            Ret.Add(Name)
                            Continue Do
                        End If
                        In_Level = -1
                    End If
                    If Name = Lb AndAlso Ret.Count = 0 Then
                        Ret.Add(Name)
                        In_Level = Level
                    End If
                Loop
            Catch ex As Exception
                MsgBox("读取类别时出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Finally
                If Not IsNothing(Rs) Then Rs.Close()
            End Try
            If Ret.Count = 0 Then Ret.Add(Lb & "")
            Return String.Join(",", Ret.Select(Function(s) "'" & s.Replace("'", "''") & "'"))
        End Function
#End Region

#Region " 单据 "
        ''' <summary>The header and line tables of a document type ("" when it has none).</summary>
        Public Sub Get_Ywdj_Table(ByVal DjType As String, ByRef Zb_Table As String, ByRef Mx_Table As String)
            Zb_Table = "" : Mx_Table = ""
            Select Case DjType
                Case YwDj_Type.Lsd, YwDj_Type.Lsthd
                    Zb_Table = "零售总表" : Mx_Table = "零售明细表"
                Case YwDj_Type.Pf_zsd, YwDj_Type.pf_cjtzd
                    Zb_Table = "批发总表" : Mx_Table = "批发明细表"
                Case YwDj_Type.Pf_ydd
                    Zb_Table = "批发待审核单总表" : Mx_Table = "批发待审核单明细表"
                Case YwDj_Type.Jh_zsd, YwDj_Type.Jh_cjtzd
                    Zb_Table = "进货总表" : Mx_Table = "进货明细表"
                Case YwDj_Type.Jh_ydd
                    Zb_Table = "进货待审核单总表" : Mx_Table = "进货待审核单明细表"
                Case YwDj_Type.Skd, YwDj_Type.Yskd
                    Zb_Table = "收款单" : Mx_Table = "收款单明细"
                Case YwDj_Type.Fkd, YwDj_Type.Yfkd
                    Zb_Table = "付款单" : Mx_Table = "付款单明细"
                Case YwDj_Type.Zc_zsd, YwDj_Type.Zc_ydd, YwDj_Type.Pd_zsd, YwDj_Type.Pd_ydd, YwDj_Type.Bs_zsd, YwDj_Type.Bs_ydd,
                     YwDj_Type.By_zsd, YwDj_Type.By_ydd, YwDj_Type.Db_zsd, YwDj_Type.Db_ydd
                    ' One table per type (named as the type), one row per product line.
                    Mx_Table = DjType
            End Select
        End Sub

        ''' <summary>
        ''' Deletes pending documents (the 待审核 types, whose rows do not touch stock or balances):
        ''' their header and line rows. With Tran_Flag the deletion runs in its own transaction,
        ''' otherwise inside the caller's; with Sysrec_Flag each deleted document is logged.
        ''' Returns False, after a message, when the type may not be deleted or a step fails.
        ''' </summary>
        Public Function Del_YWDJ(ByVal DjType As String, ByVal Djbh() As String, ByVal Tran_Flag As Boolean, ByVal Sysrec_Flag As Boolean) As Boolean
            Dim Zb As String = "", Mx As String = ""
            Select Case DjType
                Case YwDj_Type.Pf_ydd, YwDj_Type.Jh_ydd, YwDj_Type.Zc_ydd, YwDj_Type.Pd_ydd, YwDj_Type.Bs_ydd, YwDj_Type.By_ydd, YwDj_Type.Db_ydd
                    Get_Ywdj_Table(DjType, Zb, Mx)
                Case Else
                    MsgBox("【" & DjType & "】不能直接删除！", MsgBoxStyle.Exclamation)
                    Return False
            End Select
            If Djbh Is Nothing Then Return True
            Try
                If Tran_Flag Then CNmain.BeginTransaction()
                For Each Bh As String In Djbh
                    If Zb <> "" Then CNmain.RunSql_Para("delete from [" & Zb & "] where 单据编号=?", Bh & "")
                    If Mx <> "" Then CNmain.RunSql_Para("delete from [" & Mx & "] where 单据编号=?", Bh & "")
                Next
                If Tran_Flag Then CNmain.Commit()
            Catch ex As Exception
                If Tran_Flag Then CNmain.Rollback()
                MsgBox("删除单据时出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
                Return False
            End Try
            If Sysrec_Flag Then
                For Each Bh As String In Djbh
                    Sysrec_Add(Now, OC_Curr_Gh, DjType & "-删除单据-单号:" & Bh)
                Next
            End If
            Return True
        End Function
#End Region

#Region " 数组、表 "
        ''' <summary>Whether Arr holds Val (compared as text, case-insensitive); False for Nothing.</summary>
        Public Function Check_arr_samp_strval(ByVal Arr() As String, ByVal Val As String) As Boolean
            If Arr Is Nothing Then Return False
            For Each S As String In Arr
                If S = Val Then Return True
            Next
            Return False
        End Function

        ''' <summary>Whether the DataTable has a column named ColName.</summary>
        Public Function Check_Dt_ColName_Exist_Flag(ByVal Dt As DataTable, ByVal ColName As String) As Boolean
            If Dt Is Nothing Then Return False
            Return Dt.Columns.Contains(ColName)
        End Function
#End Region

    End Module
End Namespace
