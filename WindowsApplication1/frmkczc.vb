Option Compare Text
Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyYgxx

''' <summary>
''' A stock transfer document (库存转仓): products move from 转出仓库 to 转入仓库. Saved as a temporary
''' document (转仓待审核单) it moves nothing; saved as a formal one (转仓单) it waits for the receiving
''' side, or with 直接接收 the stock moves at once.
''' </summary>
Public Class frmkczc
    Inherits System.Windows.Forms.Form

    Friend WithEvents Txtdjbh As New TextBox With {.ReadOnly = True, .Width = 140}
    Friend WithEvents DTPrq As New DateTimePicker With {.Format = DateTimePickerFormat.Custom, .CustomFormat = "yyyy-MM-dd HH:mm:ss", .Width = 150}
    ''' <summary>
    ''' DropDownList: only the warehouses that Clear_val filled in can be chosen.
    ''' </summary>
    Friend WithEvents cmbckout As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Width = 120}
    Friend WithEvents cmbckin As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Width = 120}
    Friend WithEvents cmbdjbz As New ComboBox With {.Width = 200}
    ''' <summary>
    ''' Its default comes from LOA_Int_autowritezcd in Clear_val; it also picks which save right
    ''' BtnSave checks.
    ''' </summary>
    Friend WithEvents chkjs As New CheckBox With {.Text = "直接接收(存为正式单时库存即转入)", .AutoSize = True}
    Friend WithEvents UC_input_key1 As New UC_input_key With {.Dock = DockStyle.Top}
    ''' <summary>
    ''' Holds the category tiles built by Fill_Splb_Tiles.
    ''' </summary>
    Friend WithEvents Pansplb As New FlowLayoutPanel With {.Dock = DockStyle.Left, .Width = 90, .AutoScroll = True}
    ''' <summary>
    ''' Columns are added in InitializeComponent, and Add_Row fills them by position in that order.
    ''' </summary>
    Friend WithEvents DGV As New DataGridView With {.Dock = DockStyle.Fill, .AllowUserToAddRows = False, .SelectionMode = DataGridViewSelectionMode.FullRowSelect}
    Friend WithEvents lbhj As New Label With {.AutoSize = True}
    Friend WithEvents BtnSave_temp As New Button With {.Text = "存为临时单", .Width = 90}
    Friend WithEvents BtnSave As New Button With {.Text = "存为正式单", .Width = 90}
    Friend WithEvents Btndelrow As New Button With {.Text = "删除行", .Width = 70}
    Friend WithEvents Btncls As New Button With {.Text = "清空", .Width = 70}
    Friend WithEvents BtnPrn As New Button With {.Text = "打印", .Width = 70}
    Friend WithEvents BtnClose As New Button With {.Text = "关闭", .Width = 70}

    ''' <summary>
    ''' Number of a document brought in from the mini program; it is deleted there after a formal
    ''' save succeeds, and Clear_val resets it to "".
    ''' </summary>
    Public wxxcx_in_djbh As String = ""
    ''' <summary>
    ''' Read only by Prn_Dj, to print 作废.
    ''' </summary>
    Public ZF_Flag As Boolean = False
    ''' <summary>
    ''' Stays "" until Set_Window_Work_State runs; the Load handler uses that to open as 新增.
    ''' </summary>
    Private Work_State As String = ""
    ''' <summary>
    ''' Used for product reads when adding lines; the shared save functions make their own Class_SP.
    ''' </summary>
    Private SP As New Class_SP

    Public Sub New(ByVal Check_Qx_Flag As Boolean)
        InitializeComponent()
        ' Without 库存转仓_查看单据 the form closes at once.
        If Check_Qx_Flag AndAlso Not OC_Check_Ygqx("库存转仓_查看单据", True, "") Then Me.Close()
    End Sub

    Private Sub InitializeComponent()
        Me.Text = "库存转仓"
        Me.Size = New Size(900, 600)
        Me.KeyPreview = True
        Dim Top_Pan As New FlowLayoutPanel With {.Dock = DockStyle.Top, .Height = 62}
        For Each C As Control In {New Label With {.Text = "单据编号:", .AutoSize = True}, Txtdjbh, New Label With {.Text = "日期:", .AutoSize = True}, DTPrq,
                                  New Label With {.Text = "转出仓库:", .AutoSize = True}, cmbckout, New Label With {.Text = "转入仓库:", .AutoSize = True}, cmbckin,
                                  New Label With {.Text = "备注:", .AutoSize = True}, cmbdjbz, chkjs}
            Top_Pan.Controls.Add(C)
        Next
        Dim Btn_Pan As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .Height = 36}
        For Each C As Control In {BtnSave_temp, BtnSave, Btndelrow, Btncls, BtnPrn, BtnClose, lbhj}
            Btn_Pan.Controls.Add(C)
        Next
        For Each Col As String In {"商品编号", "条形码", "商品名称", "规格型号", "单位", "成本单价", "数量", "成本金额", "备注"}
            DGV.Columns.Add(Col, Col)
            DGV.Columns(Col).ReadOnly = (Col <> "数量" And Col <> "备注")
        Next
        Me.Controls.Add(DGV)
        Me.Controls.Add(Pansplb)
        Me.Controls.Add(UC_input_key1)
        Me.Controls.Add(Top_Pan)
        Me.Controls.Add(Btn_Pan)
    End Sub

    Private Sub frmkczc_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Opened without a state (a document brought in from the mini program): a new one.
        If Work_State = "" Then Set_Window_Work_State("新增")
        UC_input_key1.Set_Windows_state(YwDj_Type.Zc_zsd)
        UC_input_key1.Set_DGV_name(Me.Name & ".转仓")
        ' The input control is told the outgoing warehouse, since stock leaves from there.
        UC_input_key1.Set_CKname(cmbckout.Text)
        Sysrec_Add(Now, OC_Curr_Gh, "库存转仓-打开")
    End Sub

    ''' <summary>"新增" starts a new document; "查看" shows one without letting it change.</summary>
    Public Function Set_Window_Work_State(ByVal State As String) As Boolean
        Work_State = State
        ' Clears the form first, so the state must be set before any content is loaded into it.
        Clear_val()
        ' Any state other than 查看 leaves the form editable.
        Dim Edit_Flag As Boolean = (State <> "查看")
        BtnSave_temp.Visible = Edit_Flag
        BtnSave.Visible = Edit_Flag
        Btndelrow.Visible = Edit_Flag
        Btncls.Visible = Edit_Flag
        UC_input_key1.Visible = Edit_Flag
        Pansplb.Visible = Edit_Flag
        DGV.ReadOnly = Not Edit_Flag
        Return True
    End Function

    Private Sub Clear_val()
        Fill_Ck(cmbckout, YwDj_Type.Zc_zsd, False, True, False)
        Fill_Ck(cmbckin, YwDj_Type.Zc_zsd, False, False, False)
        Fill_Ywdjbz(cmbdjbz)
        cmbdjbz.Text = ""
        DTPrq.Value = Now
        ' 直接接收 starts ticked only when LOA_Int_autowritezcd is 1.
        chkjs.Checked = (LOA_Int_autowritezcd = 1)
        ' A preview only: each save takes its own number inside its transaction.
        Txtdjbh.Text = MyDJBH.Mdl_单据编号.GetORSet_New_Djbh(YwDj_Type.Zc_zsd, False, False)
        DGV.Rows.Clear()
        ' A cleared form is no longer tied to a mini program document, so a later save deletes
        ' nothing there.
        wxxcx_in_djbh = ""
        Fill_Splb_Tiles()
        Disp_Hj()
    End Sub

#Region "商品类别"
    ''' <summary>One tile per product category; clicking one adds the category's products held in 转出仓库.</summary>
    Private Sub Fill_Splb_Tiles()
        ' Old tiles go first so a refill does not duplicate them.
        Pansplb.Controls.Clear()
        For Each Lb As String In SysVal_Splb_name
            Dim Tile As New Uc_Kczc_Splb
            Tile.lbspbh.Text = Lb
            AddHandler Tile.Click, AddressOf Splb_Tile_Click
            Pansplb.Controls.Add(Tile)
        Next
    End Sub

    Private Sub Splb_Tile_Click(sender As Object, e As EventArgs)
        Dim Lb As String = CType(sender, Uc_Kczc_Splb).Returnbh()
        ' Only products with stock above 0 in 转出仓库 are picked, ordered by number.
        Dim Dt As DataTable = CNmain.RunSql_Para_Table("select ck.商品编号,ck.数量 from wj仓库 as ck inner join 新商品信息 as sp on ck.商品编号=sp.商品编号 where sp.类别=? and ck.仓库=? and ck.数量>0 order by sp.商品编号", Lb, cmbckout.Text)
        If Dt.Rows.Count = 0 Then
            MsgBox("仓库【" & cmbckout.Text & "】中没有【" & Lb & "】的商品！")
            Exit Sub
        End If
        ' Overwrites the shared input buffer with one entry per product and its whole stock as the
        ' quantity; e.g. 5 on hand gives a new line of 5, or adds 5 to a line already listed.
        ReDim Ret_Input_Val(Dt.Rows.Count - 1)
        For i As Integer = 0 To Dt.Rows.Count - 1
            Ret_Input_Val(i).spbh = Dt.Rows(i)("商品编号")
            Ret_Input_Val(i).sl = OC_DbFiledVal_Ret_DecimalVal(Dt.Rows(i)("数量"))
            Ret_Input_Val(i).Bz = ""
        Next
        批量增加行(True)
    End Sub
#End Region

#Region "录入商品"
    Private Sub UC_input_key1_KeyDown(sender As Object, e As KeyEventArgs) Handles UC_input_key1.KeyDown
        ' With an empty box, a buffer that is Nothing or has an empty first entry means there is
        ' nothing to add.
        If UC_input_key1.TxtSpbh.Text = "" AndAlso (Ret_Input_Val Is Nothing OrElse Ret_Input_Val(0).spbh = "") Then Exit Sub
        批量增加行(False)
    End Sub

    Private Sub UC_input_key1_MouseClick(sender As Object, e As MouseEventArgs) Handles UC_input_key1.MouseClick
        批量增加行(True)
    End Sub

    ''' <summary>Adds every entry of Ret_Input_Val as a line; with Prompt_Flag the products not found are reported.</summary>
    Public Sub 批量增加行(ByVal Prompt_Flag As Boolean)
        Dim Err As String = ""
        ' No buffer yet means no lines and no totals refresh.
        If Ret_Input_Val Is Nothing Then Exit Sub
        For Each V As _Ret_Input_Val In Ret_Input_Val
            ' Empty entries are skipped without being reported.
            If V.spbh = "" Then Continue For
            ' & "" turns a missing remark into ""; each failing number goes on its own line of the
            ' report.
            If Not Add_Row(V.spbh, V.sl, V.Bz & "") Then Err &= V.spbh & vbCrLf
        Next
        If Prompt_Flag And Err <> "" Then MsgBox("下列商品不存在，没有添加：" & vbCrLf & Err)
        ' Totals are refreshed once, after the whole batch.
        Disp_Hj()
    End Sub

    ''' <summary>A product already on the document gets the quantity added to its line.</summary>
    Private Function Add_Row(ByVal Spbh As String, ByVal Sl As Decimal, ByVal Bz As String) As Boolean
        For Each R As DataGridViewRow In DGV.Rows
            ' Option Compare Text makes this = ignore case, so abc matches an ABC line; a repeat
            ' adds to that line's quantity.
            If R.Cells("商品编号").Value.ToString = Spbh Then
                R.Cells("数量").Value = OC_DbFiledVal_Ret_DecimalVal(R.Cells("数量").Value) + Sl
                Row_Je(R)
                Return True
            End If
        Next
        ' SP_Read fills SP.Spxx; an unknown number returns False before any row is added.
        If Not SP.SP_Read(Spbh, False) Then Return False
        ' Values follow the column order from InitializeComponent; 成本金额 starts at 0 and Row_Je
        ' fills it.
        Dim i As Integer = DGV.Rows.Add(SP.Spxx.Spbh, SP.Spxx.Txm, SP.Spxx.Spmc, SP.Spxx.Ggxh, SP.Spxx.Dw, SP.Spxx.Cbj, Sl, 0D, Bz)
        Row_Je(DGV.Rows(i))
        Return True
    End Function

    Private Sub Row_Je(ByVal R As DataGridViewRow)
        ' E.g. 成本单价 2.5 × 数量 4 gives 10; a blank cell counts as 0.
        R.Cells("成本金额").Value = OC_DbFiledVal_Ret_DecimalVal(R.Cells("成本单价").Value) * OC_DbFiledVal_Ret_DecimalVal(R.Cells("数量").Value)
    End Sub

    Private Sub Disp_Hj()
        Dim Sl, Je As Decimal
        For Each R As DataGridViewRow In DGV.Rows
            Sl += OC_DbFiledVal_Ret_DecimalVal(R.Cells("数量").Value)
            Je += OC_DbFiledVal_Ret_DecimalVal(R.Cells("成本金额").Value)
        Next
        ' The cost total is shown only with the 查看成本价 right, and this same text is what Prn_Dj
        ' prints as 合计.
        If OC_Check_Ygqx("查看成本价", False, "") Then
            lbhj.Text = "合计数量:" & Sl.ToString(OC_format_Num) & "  合计成本金额:" & Je.ToString(LOA_Str_dj_xsd)
        Else
            lbhj.Text = "合计数量:" & Sl.ToString(OC_format_Num)
        End If
    End Sub

    Private Sub DGV_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles DGV.CellEndEdit
        If DGV.Columns(e.ColumnIndex).Name = "数量" Then
            ' Text that is not a number becomes 0 so the amount and totals can still be worked
            ' out.
            If Not IsNumeric(DGV.Rows(e.RowIndex).Cells("数量").Value) Then DGV.Rows(e.RowIndex).Cells("数量").Value = 0D
            Row_Je(DGV.Rows(e.RowIndex))
            Disp_Hj()
        End If
    End Sub

    Private Sub cmbckout_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbckout.SelectedIndexChanged
        UC_input_key1.Set_CKname(cmbckout.Text)
    End Sub

    Private Sub Btndelrow_Click(sender As Object, e As EventArgs) Handles Btndelrow.Click
        If DGV.CurrentRow Is Nothing Then MsgBox("请先在表格中选择一行！") : Exit Sub
        DGV.Rows.Remove(DGV.CurrentRow)
        Disp_Hj()
    End Sub

    Private Sub Btncls_Click(sender As Object, e As EventArgs) Handles Btncls.Click
        ' Asks only when lines exist; Clear_val also resets the header and the preview number.
        If DGV.Rows.Count > 0 AndAlso MsgBox("您确认要清空表格吗？", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
        Clear_val()
    End Sub

    Private Sub BtnClose_Click(sender As Object, e As EventArgs) Handles BtnClose.Click
        Me.Close()
    End Sub
#End Region

#Region "保存"
    ''' <summary>The lines as a table of 商品编号, 成本单价, 数量 and 备注, the way the saves take them.</summary>
    Private Function Lines() As DataTable
        Dim Dt As New DataTable
        ' The untyped columns hold strings; cost and quantity are Decimal so Lines_Hj and
        ' Zcd_Check can do arithmetic on them.
        Dt.Columns.Add("商品编号") : Dt.Columns.Add("成本单价", GetType(Decimal)) : Dt.Columns.Add("数量", GetType(Decimal)) : Dt.Columns.Add("备注")
        For Each R As DataGridViewRow In DGV.Rows
            ' Both saves read this snapshot rather than the grid, and a missing remark becomes "".
            Dt.Rows.Add(R.Cells("商品编号").Value, OC_DbFiledVal_Ret_DecimalVal(R.Cells("成本单价").Value), OC_DbFiledVal_Ret_DecimalVal(R.Cells("数量").Value), R.Cells("备注").Value & "")
        Next
        Return Dt
    End Function

    ''' <summary>
    ''' Whether a transfer may be saved: two different warehouses, lines with quantities and, when
    ''' the stock is to move (Kc_Flag), enough of it in 转出仓库 as the settings require.
    ''' </summary>
    Friend Shared Function Zcd_Check(ByVal Ckout As String, ByVal Ckin As String, ByVal Dt As DataTable, ByVal Kc_Flag As Boolean) As Boolean
        ' Shared, so a transfer can be checked and saved without this form.
        If Ckout = "" Or Ckin = "" Then MsgBox("请先选择转出仓库和转入仓库！") : Return False
        If Ckout = Ckin Then MsgBox("转出仓库和转入仓库不能相同！") : Return False
        If Dt.Rows.Count = 0 Then MsgBox("表格中还没有商品！") : Return False
        Dim Spbh(Dt.Rows.Count - 1) As String
        Dim Sl(Dt.Rows.Count - 1) As Decimal
        For i As Integer = 0 To Dt.Rows.Count - 1
            ' A quantity of 0 fails here as well as a negative one.
            If Dt.Rows(i)("数量") <= 0 Then MsgBox("商品 " & Dt.Rows(i)("商品编号") & " 的转仓数量必须大于0！") : Return False
            Spbh(i) = Dt.Rows(i)("商品编号")
            ' The stock change is passed as a negative quantity, e.g. 数量 3 becomes -3 out of
            ' Ckout.
            Sl(i) = -Dt.Rows(i)("数量")
        Next
        ' BtnSave always passes True, so a formal save checks the stock even when it waits for
        ' receiving; the temporary save passes False.
        If Kc_Flag Then Return New Class_SP().SPKC_Check_FKC(Spbh, Sl, Ckout, False)
        Return True
    End Function

    ''' <summary>The totals of the lines: Hjsl their quantity, Hjje their cost (成本单价 × 数量).</summary>
    Private Shared Sub Lines_Hj(ByVal Dt As DataTable, ByRef Hjsl As Decimal, ByRef Hjje As Decimal)
        ' E.g. lines (2.5, 4) and (1, 3) give Hjsl 7 and Hjje 2.5×4 + 1×3 = 13.
        Hjsl = Dt.Compute("sum(数量)", "")
        Hjje = 0
        For Each R As DataRow In Dt.Rows
            Hjje += R("成本单价") * R("数量")
        Next
    End Sub

    ''' <summary>Opens a save's transaction and takes the next number of DjType; without one it throws, and the caller rolls back.</summary>
    Private Shared Function Begin_Save(ByVal DjType As String) As String
        CNmain.BeginTransaction()
        Dim Djbh As String = MyDJBH.Mdl_单据编号.GetORSet_New_Djbh(DjType, True, True)
        If Djbh = "" Then Throw New Exception("取单据编号失败！")
        Return Djbh
    End Function

    ''' <summary>
    ''' Saves a formal transfer (转仓单) under a new number and gives the number, "" on failure. With
    ''' Rec_Flag the receiving warehouse has it at once: every line is received in full and the stock
    ''' moves, with a movement out of Ckout and one into Ckin. A temporary document being made formal
    ''' (Ydd_Djbh) is deleted in the same transaction.
    ''' </summary>
    Friend Shared Function Zcd_Save_Zsd(ByVal Rq As String, ByVal Ckout As String, ByVal Ckin As String, ByVal Djbz As String,
                                        ByVal Dt As DataTable, ByVal Rec_Flag As Boolean, ByVal Gh As String, ByVal StoreName As String, ByVal Jqbh As String, Optional ByVal Ydd_Djbh As String = "") As String
        Dim Sp As New Class_SP
        ' One timestamp serves as 审核时间, as 接收时间 and as the ledger date of both movements.
        Dim Shsj As String = Now.ToString(OC_format_DateTime)
        Dim Hjsl, Hjje As Decimal
        ' Totals are worked out before the transaction and stored on every row of the document.
        Lines_Hj(Dt, Hjsl, Hjje)
        Dim Djbh As String = ""
        Try
            Djbh = Begin_Save(YwDj_Type.Zc_zsd)
            For Each R As DataRow In Dt.Rows
                ' Received in full or not at all: Recsl is the whole quantity with Rec_Flag and 0
                ' without, and 拒收数量 is always 0 here.
                Dim Recsl As Decimal = IIf(Rec_Flag, R("数量"), 0D)
                CNmain.RunSql_Para_Insert("转仓单", "单据编号,日期,审核时间,转出仓库,转入仓库,合计数量,合计金额,合计接收数,合计拒收数,商品编号,成本单价,数量,成本金额,接收数量,接收时间,接收备注,接收拒收工号,拒收数量,拒收时间,拒收原因,备注,单据备注,工号,门店名称,机器编号,作废",
                                          Djbh, Rq, Shsj, Ckout, Ckin, Hjsl, Hjje, IIf(Rec_Flag, Hjsl, 0D), 0D, R("商品编号"), R("成本单价"), R("数量"), R("成本单价") * R("数量"),
                                          Recsl, IIf(Rec_Flag, Shsj, ""), "", IIf(Rec_Flag, Gh, ""), 0D, "", "", R("备注"), Djbz, Gh, StoreName, Jqbh, YwDj_Zt.YXDJ)
                If Rec_Flag Then
                    ' E.g. 数量 3 at cost 2: Ckout gets -3 and -6, Ckin +3 and 6, so the two
                    ' movements cancel out.
                    For Each Ck_Sl As KeyValuePair(Of String, Decimal) In {New KeyValuePair(Of String, Decimal)(Ckout, -Recsl), New KeyValuePair(Of String, Decimal)(Ckin, Recsl)}
                        ' A new record per movement, so no field of the previous one carries over.
                        Sp.Kcdtb = New Class_SP._Kcdtb With {.djbh = Djbh, .dwbh = "", .dwmc = "", .rq = CDate(Shsj), .ywlx = YwDj_Type.Zc_zsd, .ck = Ck_Sl.Key, .spbh = R("商品编号"),
                            .sl = Ck_Sl.Value, .dj = R("成本单价"), .je = Ck_Sl.Value * R("成本单价"), .cbdj = R("成本单价"), .cbje = Ck_Sl.Value * R("成本单价"),
                            .gh = Gh, .ywy = "", .StoreName = StoreName, .Jqbh = Jqbh}
                        ' Any failure throws, so the Catch rolls back everything, including rows
                        ' already inserted.
                        If Not Sp.kcdtb_add(Sp.Kcdtb) Then Throw New Exception("增加库存动态表失败！")
                        If Not Sp.SPKC_Add(R("商品编号"), Ck_Sl.Key, Ck_Sl.Value, True, False, "", False, 0D) Then Throw New Exception("商品库存变更有误！")
                    Next
                End If
            Next
            ' Inside the transaction, so the temporary document disappears only if the formal one
            ' commits.
            If Ydd_Djbh <> "" Then CNmain.RunSql_Para("delete from 转仓待审核单 where 单据编号=?", Ydd_Djbh)
            CNmain.Commit()
        Catch ex As Exception
            CNmain.Rollback()
            MsgBox("保存转仓单失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return ""
        End Try
        ' History and log come after the commit, outside the transaction.
        Dj_Operation_History_Add(YwDj_Type.Zc_zsd, Djbh, "存为正式单", IIf(Rec_Flag, "已接收状态", "待接收状态") & IIf(Ydd_Djbh <> "", ",临时单据:" & Ydd_Djbh, ""))
        Sysrec_Add(Now, OC_Curr_Gh, "库存转仓-存为正式单-单号:" & Djbh)
        Return Djbh
    End Function

    Private Sub BtnSave_temp_Click(sender As Object, e As EventArgs) Handles BtnSave_temp.Click
        Dim Dt As DataTable = Lines()
        ' Kc_Flag False: a temporary document checks no stock, and no booking date is checked
        ' either.
        If Not Zcd_Check(cmbckout.Text, cmbckin.Text, Dt, False) Then Exit Sub
        Dim Hjsl, Hjje As Decimal
        Lines_Hj(Dt, Hjsl, Hjje)
        Dim Djbh As String = ""
        Try
            ' Numbered in the temporary series, apart from formal transfers.
            Djbh = Begin_Save(YwDj_Type.Zc_ydd)
            For Each R As DataRow In Dt.Rows
                CNmain.RunSql_Para_Insert("转仓待审核单", "单据编号,日期,转出仓库,转入仓库,合计数量,合计金额,商品编号,成本单价,数量,成本金额,备注,单据备注,工号,门店名称,机器编号",
                                          Djbh, DTPrq.Value.ToString(OC_format_DateTime), cmbckout.Text, cmbckin.Text, Hjsl, Hjje, R("商品编号"), R("成本单价"), R("数量"), R("成本单价") * R("数量"),
                                          R("备注"), cmbdjbz.Text, OC_Curr_Gh & "", OC_Curr_StoreName & "", OC_Curr_jqbh & "")
            Next
            CNmain.Commit()
        Catch ex As Exception
            CNmain.Rollback()
            MsgBox("保存临时单据失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            ' On failure the lines stay for another try.
            Exit Sub
        End Try
        Dj_Operation_History_Add(YwDj_Type.Zc_ydd, Djbh, "存为临时单", "")
        Sysrec_Add(Now, OC_Curr_Gh, "库存转仓-存为临时单-单号:" & Djbh)
        MsgBox("已存为临时单据：" & Djbh, MsgBoxStyle.Information)
        Clear_val()
    End Sub

    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click
        ' The right needed depends on whether 直接接收 is ticked.
        If Not OC_Check_Ygqx(IIf(chkjs.Checked, "库存转仓_存为正式单_已接收状态", "库存转仓_存为正式单_待收接状态"), True, "") Then Exit Sub
        Dim Dt As DataTable = Lines()
        ' Checks run in order: right, then lines and stock, then the booking date; the first
        ' failure stops the save.
        If Not Zcd_Check(cmbckout.Text, cmbckin.Text, Dt, True) Then Exit Sub
        If Not Check_JZ_Date(DTPrq.Value) Then Exit Sub
        ' No Ydd_Djbh is passed, so no temporary document is deleted from here.
        Dim Djbh As String = Zcd_Save_Zsd(DTPrq.Value.ToString(OC_format_DateTime), cmbckout.Text, cmbckin.Text, cmbdjbz.Text, Dt, chkjs.Checked, OC_Curr_Gh & "", OC_Curr_StoreName & "", OC_Curr_jqbh & "")
        If Djbh = "" Then Exit Sub
        ' Runs only after the save returned a number.
        If wxxcx_in_djbh <> "" Then WindowsApplication1.Wxxcx.MDL_wxxcx.deldj(wxxcx_in_djbh)
        MsgBox("已存为正式单据：" & Djbh, MsgBoxStyle.Information)
        Clear_val()
    End Sub
#End Region

#Region "打印"
    Private Sub BtnPrn_Click(sender As Object, e As EventArgs) Handles BtnPrn.Click
        ' Prints whatever is on screen, even before saving.
        Prn_Dj(YwDj_Type.Zc_zsd)
    End Sub

    ''' <summary>Prints the document with the transfer template; with _Edit_Flag the template opens in the designer instead.</summary>
    Public Sub Prn_Dj(ByVal Djtype As String, Optional ByVal _PrinterName As String = "", Optional ByVal _Edit_Flag As Boolean = False, Optional ByVal _FrxFilename As String = "")
        Dim dt_HZ As DataTable = Nothing
        Dim myds As DataSet = Dj_Prn_DataSet(DGV, dt_HZ)
        Dt_Add_ColAndVal_Str(dt_HZ, "业务类型", Djtype)
        Dt_Add_ColAndVal_Str(dt_HZ, "单据编号", Txtdjbh.Text)
        Dt_Add_ColAndVal_Str(dt_HZ, "转出仓库", cmbckout.Text)
        Dt_Add_ColAndVal_Str(dt_HZ, "转入仓库", cmbckin.Text)
        Dt_Add_ColAndVal_Str(dt_HZ, "制单工号", OC_Curr_Gh & "")
        Dt_Add_ColAndVal_Str(dt_HZ, "门店名称", OC_Curr_StoreName & "")
        Dt_Add_ColAndVal_Str(dt_HZ, "是否作废", IIf(Not ZF_Flag, "", "作废"))
        Dt_Add_ColAndVal_Str(dt_HZ, "制单日期", DTPrq.Value.ToString(OC_format_Date))
        Dt_Add_ColAndVal_Str(dt_HZ, "制单日期时间", DTPrq.Value.ToString(OC_format_DateTime))
        Dt_Add_ColAndVal_Str(dt_HZ, "单据备注", cmbdjbz.Text)
        ' 合计 is the label text, so it carries the cost total only when Disp_Hj showed it.
        Dt_Add_ColAndVal_Str(dt_HZ, "合计", lbhj.Text)
        Dj_Prn_Report(myds, DGV, LOC_Str_PrnFile_zc, Djtype, YwDj_Type.Zc_zsd, Txtdjbh.Text, _PrinterName, _Edit_Flag, _FrxFilename)
    End Sub
#End Region
End Class
