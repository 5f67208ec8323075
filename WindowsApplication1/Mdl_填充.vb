Option Compare Text
Imports System.Data.OleDb

''' <summary>A code and its name: a customer or a supplier (客户编号/客户, 供应商编号/供应商).</summary>
Public Structure StructBhMc
    Dim Bh As String
    Dim Mc As String
End Structure

''' <summary>
''' The in-memory lists read once from the main database (SysVal_read) and the helpers that fill
''' ComboBoxes with them or straight from the database.
''' </summary>
Module Mdl_填充
    ''' <summary>A warehouse of 仓库信息: its name and the store it belongs to.</summary>
    Public Structure _Ck_Info
        Dim CkName As String
        Dim StoreName As String
    End Structure

    ''' <summary>Product categories (类别 where 项目='商品').</summary>
    Public SysVal_Splb_name() As String = New String() {}
    ''' <summary>Payment methods (结算方式.名称 by 顺序).</summary>
    Public SysVal_Jsfs_name() As String = New String() {}
    ''' <summary>Warehouses (仓库信息 by 顺序).</summary>
    Public SysVal_Ck_Info() As _Ck_Info = New _Ck_Info() {}
    ''' <summary>Stores (门店信息.名称).</summary>
    Public SysVal_Store_name() As String = New String() {}
    ''' <summary>Customers (客户信息: 客户编号, 客户).</summary>
    Public SysVal_Khinfo() As StructBhMc = New StructBhMc() {}
    ''' <summary>Suppliers (供应商信息: 供应商编号, 供应商).</summary>
    Public SysVal_Gysinfo() As StructBhMc = New StructBhMc() {}

    ''' <summary>
    ''' Reloads the in-memory lists from the main database: "" reloads all of them, otherwise one
    ''' kind: 商品 (product categories), 结算方式, 仓库, 门店, 客户, 供应商.
    ''' </summary>
    Public Sub SysVal_read(ByVal Kind As String)
        If CNmain.State <> ConnectionState.Open Then Exit Sub
        Try
            If Kind = "" Or Kind = "商品" Then
                SysVal_Splb_name = Read_Str_List("select 类别 from 类别 where 项目='商品' order by 顺序", "类别")
            End If
            If Kind = "" Or Kind = "结算方式" Then
                SysVal_Jsfs_name = Read_Str_List("select 名称 from 结算方式 order by 顺序", "名称")
            End If
            If Kind = "" Or Kind = "仓库" Then
                Dim Cks As New List(Of _Ck_Info)
                Dim Rs As OleDbDataReader = CNmain.RunSql_Para_Reader("select 名称,门店名称 from 仓库信息 order by 顺序")
                Try
                    Do While Rs.Read
                        Dim Ck As _Ck_Info
                        Ck.CkName = OC_DbFiledVal_Ret_StrVal(Rs("名称"))
                        Ck.StoreName = OC_DbFiledVal_Ret_StrVal(Rs("门店名称"))
                        Cks.Add(Ck)
                    Loop
                Finally
                    Rs.Close()
                End Try
                SysVal_Ck_Info = Cks.ToArray
            End If
            If Kind = "" Or Kind = "门店" Or Kind = "仓库" Then
                SysVal_Store_name = Read_Str_List("select 名称 from 门店信息 order by 编号", "名称")
            End If
            If Kind = "" Or Kind = "客户" Then
                SysVal_Khinfo = New Class_Kh().Get_Khxx_To_structBhMc()
            End If
            If Kind = "" Or Kind = "供应商" Then
                SysVal_Gysinfo = New Class_GYS().Get_gysxx_To_structBhMc()
            End If
        Catch ex As Exception
            MsgBox("读取系统基础数据时出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>The values of one text column of a select, in order.</summary>
    Private Function Read_Str_List(ByVal SqlStr As String, ByVal ColName As String, ByVal ParamArray Values() As Object) As String()
        Dim Ret As New List(Of String)
        Dim Rs As OleDbDataReader = CNmain.RunSql_Para_Reader(SqlStr, Values)
        Try
            Do While Rs.Read
                Ret.Add(OC_DbFiledVal_Ret_StrVal(Rs(ColName)))
            Loop
        Finally
            Rs.Close()
        End Try
        Return Ret.ToArray
    End Function

    ''' <summary>The codes and names a select gives (code first, name second), in order; on an error
    ''' Err is shown and what was read so far returned.</summary>
    Public Function Read_BhMc_List(ByVal SqlStr As String, ByVal Err As String) As StructBhMc()
        Dim Ret As New List(Of StructBhMc)
        Dim Dr As OleDbDataReader = Nothing
        Try
            Dr = CNmain.RunSql_Para_Reader(SqlStr)
            Do While Dr.Read
                Ret.Add(New StructBhMc With {.Bh = OC_DbFiledVal_Ret_StrVal(Dr(0)), .Mc = OC_DbFiledVal_Ret_StrVal(Dr(1))})
            Loop
        Catch ex As Exception
            MsgBox(Err & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
        Finally
            If Not IsNothing(Dr) Then Dr.Close()
        End Try
        Return Ret.ToArray
    End Function

    ''' <summary>The items of one list kept in 类别 (项目 = Xm), in 顺序 order.</summary>
    Public Function Read_Lb_List(ByVal Xm As String) As String()
        Return Read_Str_List("select 类别 from 类别 where 项目=? order by 顺序", "类别", Xm)
    End Function

    ''' <summary>Refills a ComboBox with Items, keeping the text typed or chosen before.</summary>
    Private Sub Fill_Cmb(ByVal Cmb As ComboBox, ByVal Items As IEnumerable(Of String))
        Dim Pre_Text As String = Cmb.Text
        Cmb.Items.Clear()
        For Each S As String In Items
            If S <> "" AndAlso Not Cmb.Items.Contains(S) Then Cmb.Items.Add(S)
        Next
        If Cmb.DropDownStyle <> ComboBoxStyle.DropDownList Then Cmb.Text = Pre_Text
    End Sub

    ''' <summary>Selects Text in the box when it is one of its items (or the box is editable).</summary>
    Private Sub Set_Cmb_Text(ByVal Cmb As ComboBox, ByVal Text As String)
        If Cmb.DropDownStyle = ComboBoxStyle.DropDownList Then
            Dim i As Integer = Cmb.FindStringExact(Text)
            If i >= 0 Then Cmb.SelectedIndex = i
        Else
            Cmb.Text = Text
        End If
    End Sub

    ''' <summary>
    ''' Fills the warehouse box from SysVal_Ck_Info. All_Flag adds 所有仓库 first; StoreName_Only_Flag
    ''' keeps only the warehouses of the current store (OC_Curr_StoreName); Default_Flag selects the
    ''' machine's default warehouse for the document type (retail, wholesale or purchase), else
    ''' 所有仓库 when All_Flag is set, else the first warehouse.
    ''' </summary>
    Public Sub Fill_Ck(ByVal Cmb As ComboBox, ByVal DjType As String, ByVal All_Flag As Boolean, ByVal StoreName_Only_Flag As Boolean, ByVal Default_Flag As Boolean)
        Dim Items As New List(Of String)
        If All_Flag Then Items.Add("所有仓库")
        For Each Ck As _Ck_Info In SysVal_Ck_Info
            If StoreName_Only_Flag AndAlso Ck.StoreName <> (OC_Curr_StoreName & "") Then Continue For
            Items.Add(Ck.CkName)
        Next
        Fill_Cmb(Cmb, Items)
        If Not Default_Flag Then Exit Sub
        Dim Default_Ck As String = ""
        Select Case DjType
            Case YwDj_Type.Lsd, YwDj_Type.Lsthd
                Default_Ck = OC_Curr_CK_Default_LS
            Case YwDj_Type.Pf_zsd, YwDj_Type.Pf_ydd, YwDj_Type.pf_cjtzd
                Default_Ck = OC_Curr_CK_Default_PF
            Case YwDj_Type.Jh_zsd, YwDj_Type.Jh_ydd, YwDj_Type.Jh_cjtzd
                Default_Ck = OC_Curr_CK_Default_JH
        End Select
        If Default_Ck <> "" AndAlso Cmb.Items.Contains(Default_Ck) Then
            Set_Cmb_Text(Cmb, Default_Ck)
        ElseIf All_Flag Then
            Set_Cmb_Text(Cmb, "所有仓库")
        ElseIf Cmb.Items.Count > 0 Then
            Set_Cmb_Text(Cmb, Cmb.Items(0).ToString)
        End If
    End Sub

    ''' <summary>
    ''' Fills the store box from SysVal_Store_name. All_Flag adds 所有门店 first; Look_Qx_Flag keeps
    ''' only the stores the signed-in employee may view; Default_Flag selects the current store.
    ''' </summary>
    Public Sub Fill_StoreName(ByVal Cmb As ComboBox, ByVal All_Flag As Boolean, ByVal Look_Qx_Flag As Boolean, ByVal Default_Flag As Boolean)
        Dim Items As New List(Of String)
        If All_Flag Then Items.Add("所有门店")
        Dim Look() As String = Nothing
        If Look_Qx_Flag Then Look = MyYgxx.Mdl_相关函数_员工.Get_Yg_Look_StoreName(OC_Curr_Gh)
        For Each S As String In SysVal_Store_name
            If Look IsNot Nothing AndAlso Not Look.Contains(S) Then Continue For
            Items.Add(S)
        Next
        Fill_Cmb(Cmb, Items)
        If Default_Flag AndAlso (OC_Curr_StoreName & "") <> "" Then Set_Cmb_Text(Cmb, OC_Curr_StoreName)
    End Sub

    ''' <summary>Fills the box with the employee numbers (员工信息.工号); an empty text means all of them.</summary>
    Public Sub Fill_Yggh(ByVal Cmb As ComboBox)
        Fill_Cmb(Cmb, Read_Str_List("select 工号 from 员工信息 order by 工号", "工号"))
    End Sub

    ''' <summary>Fills the box with the product categories (SysVal_Splb_name).</summary>
    Public Sub Fill_Splb(ByVal Cmb As ComboBox)
        Fill_Cmb(Cmb, SysVal_Splb_name)
    End Sub

    ''' <summary>Fills the box with the remarks kept for documents (类别 项目=业务单据的备注).</summary>
    Public Sub Fill_Ywdjbz(ByVal Cmb As ComboBox)
        Fill_Lb_Cmb(Cmb, Set_info_OR_LB_Val.Info_Ywdjbz)
    End Sub

    ''' <summary>The two price kinds of a document: 记忆价格 (the unit price is remembered for the customer or supplier) and 不记忆价格.</summary>
    Public Sub Fill_JgType(ByVal Cmb As ComboBox)
        Fill_Cmb(Cmb, {"记忆价格", "不记忆价格"})
    End Sub

    ''' <summary>
    ''' Fills the box with the payment methods (SysVal_Jsfs_name) and selects the default one of
    ''' the document type (LOC_Str_JSFS_Default_PF / _JH), else the first. All_Flag adds 所有结算方式.
    ''' </summary>
    Public Sub Fill_JSFS(ByVal Cmb As ComboBox, ByVal DjType As String, ByVal All_Flag As Boolean)
        Dim Items As New List(Of String)
        If All_Flag Then Items.Add("所有结算方式")
        Items.AddRange(SysVal_Jsfs_name)
        Fill_Cmb(Cmb, Items)
        Dim Default_Jsfs As String = ""
        Select Case DjType
            Case YwDj_Type.Pf_zsd, YwDj_Type.Pf_ydd, YwDj_Type.pf_cjtzd
                Default_Jsfs = LOC_Str_JSFS_Default_PF
            Case YwDj_Type.Jh_zsd, YwDj_Type.Jh_ydd, YwDj_Type.Jh_cjtzd
                Default_Jsfs = LOC_Str_JSFS_Default_JH
        End Select
        If Default_Jsfs <> "" AndAlso Cmb.Items.Contains(Default_Jsfs) Then
            Set_Cmb_Text(Cmb, Default_Jsfs)
        ElseIf Cmb.Items.Count > 0 Then
            Set_Cmb_Text(Cmb, Cmb.Items(0).ToString)
        End If
    End Sub

    ''' <summary>Fills the box with the product units (类别 项目=商品单位).</summary>
    Public Sub Fill_Dw(ByVal Cmb As ComboBox)
        Fill_Lb_Cmb(Cmb, Set_info_OR_LB_Val.Info_Spdw)
    End Sub

    ''' <summary>Fills the box with the places of origin (类别 项目=商品产地).</summary>
    Public Sub Fill_Cd(ByVal Cmb As ComboBox)
        Fill_Lb_Cmb(Cmb, Set_info_OR_LB_Val.Info_Spcd)
    End Sub

    ''' <summary>Fills the box with the brands (类别 项目=商品品牌).</summary>
    Public Sub Fill_Pp(ByVal Cmb As ComboBox)
        Fill_Lb_Cmb(Cmb, Set_info_OR_LB_Val.Info_Sppp)
    End Sub

    Private Sub Fill_Lb_Cmb(ByVal Cmb As ComboBox, ByVal Xm As String)
        Try
            Fill_Cmb(Cmb, Read_Lb_List(Xm))
        Catch ex As Exception
            MsgBox("读取【" & Xm & "】时出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub
End Module
