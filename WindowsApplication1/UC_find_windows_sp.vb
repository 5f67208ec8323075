Option Compare Text
Imports System.Text
''' <summary>
''' 商品查找条件: the search panel the product search (frmDoc_Find), the stock transfer window and
''' the product reports put above their grids. The host fills CmbLb and Uc_Gys1
''' (Fill_Uc_Find_windows_Sp), reads the condition with Get_SQLstr, and runs its search on this
''' control's KeyDown, which is raised when Enter is pressed in one of the boxes
''' (Cur_Focus_Object is that box, so the host can put the cursor back after the search).
''' </summary>
Public Class UC_find_windows_sp
    Inherits UserControl

    Friend WithEvents Txtspbh As New TextBox
    Friend WithEvents Txtspmc As New TextBox
    Friend WithEvents Txtggxh As New TextBox
    Friend WithEvents CmbLb As New ComboBox
    Friend WithEvents Uc_Gys1 As New Uc_Gys
    Friend WithEvents chkFind_py As New CheckBox
    Friend WithEvents chkkc As New CheckBox
    ''' <summary>"F1" beside the code box: shown by hosts whose F1 key jumps to it.</summary>
    Friend WithEvents lbf1 As New Label
    ''' <summary>Product state (all / in use / disabled); shown when Disp_State_Flag is set.</summary>
    Friend WithEvents Pan_state As New Panel
    Friend WithEvents optstate_all As New RadioButton
    Friend WithEvents optstate_zc As New RadioButton
    Friend WithEvents optstate_ty As New RadioButton

    Private Cur_Focus As Object = Nothing

    Public Sub New()
        Add_Label("编号/条码:", 3, 9)
        Txtspbh.SetBounds(70, 5, 145, 21)
        lbf1.Text = "F1" : lbf1.AutoSize = True : lbf1.ForeColor = Color.Blue : lbf1.Location = New Point(218, 9) : lbf1.Visible = False
        Add_Label("商品名称:", 240, 9)
        Txtspmc.SetBounds(302, 5, 120, 21)
        chkFind_py.Text = "拼音" : chkFind_py.AutoSize = True : chkFind_py.Location = New Point(426, 7) : chkFind_py.Checked = True
        Add_Label("规格型号:", 3, 36)
        Txtggxh.SetBounds(70, 32, 145, 21)
        Add_Label("类别:", 240, 36)
        CmbLb.SetBounds(302, 32, 178, 20)
        CmbLb.AutoCompleteMode = AutoCompleteMode.Suggest
        CmbLb.AutoCompleteSource = AutoCompleteSource.ListItems
        Uc_Gys1.SetBounds(0, 57, 254, 26)
        chkkc.Text = "只查有库存的商品" : chkkc.AutoSize = True : chkkc.Location = New Point(302, 62)
        optstate_all.Text = "全部商品" : optstate_all.AutoSize = True : optstate_all.Location = New Point(3, 2)
        optstate_zc.Text = "正常商品" : optstate_zc.AutoSize = True : optstate_zc.Location = New Point(90, 2) : optstate_zc.Checked = True
        optstate_ty.Text = "停用商品" : optstate_ty.AutoSize = True : optstate_ty.Location = New Point(177, 2)
        Pan_state.SetBounds(0, 85, 300, 22)
        Pan_state.Controls.AddRange(New Control() {optstate_all, optstate_zc, optstate_ty})
        Pan_state.Visible = False
        Me.Controls.AddRange(New Control() {Txtspbh, lbf1, Txtspmc, chkFind_py, Txtggxh, CmbLb, Uc_Gys1, chkkc, Pan_state})
        ' Named as their fields, so Copy_UC_find_windows_sp can match the boxes of two panels.
        Txtspbh.Name = "Txtspbh" : lbf1.Name = "lbf1" : Txtspmc.Name = "Txtspmc" : chkFind_py.Name = "chkFind_py"
        Txtggxh.Name = "Txtggxh" : CmbLb.Name = "CmbLb" : Uc_Gys1.Name = "Uc_Gys1" : chkkc.Name = "chkkc"
        Pan_state.Name = "Pan_state" : optstate_all.Name = "optstate_all" : optstate_zc.Name = "optstate_zc" : optstate_ty.Name = "optstate_ty"
        Me.Size = New Size(488, 110)
    End Sub

    Private Sub Add_Label(ByVal Text As String, ByVal X As Integer, ByVal Y As Integer)
        Me.Controls.Add(New Label With {.Text = Text, .AutoSize = True, .Location = New Point(X, Y)})
    End Sub

    ''' <summary>The box where Enter last started a search (Nothing before the first one).</summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property Cur_Focus_Object() As Object
        Get
            Return Cur_Focus
        End Get
        Set(ByVal value As Object)
            Cur_Focus = value
        End Set
    End Property

    ''' <summary>Shows the product state choice (Pan_state); hidden, the host decides about disabled products.</summary>
    Public Property Disp_State_Flag() As Boolean
        Get
            Return Pan_state.Visible
        End Get
        Set(ByVal value As Boolean)
            Pan_state.Visible = value
        End Set
    End Property

    ''' <summary>
    ''' The condition on [新商品信息] of what is filled in: never empty (it starts with the not-deleted
    ''' test), each box narrowing it. The category takes its sub-categories along; the supplier is
    ''' the product's 其它属性2. With 只查有库存的商品, CK ("所有仓库", a warehouse name or a quoted
    ''' list 'a','b') says where the stock is counted. StoreName is not used by these conditions.
    ''' </summary>
    Public Function Get_SQLstr(ByVal StoreName As String, ByVal CK As String) As String
        Dim S As New StringBuilder("[新商品信息].[删除]=false")
        Dim Bh As String = Esc(Txtspbh.Text)
        Dim Mc As String = Esc(Txtspmc.Text)
        If Bh <> "" Then S.Append(" and ([新商品信息].[商品编号] like '%" & Bh & "%' or [新商品信息].[条形码] like '%" & Bh & "%')")
        If Mc <> "" Then
            If chkFind_py.Checked Then
                S.Append(" and ([新商品信息].[商品名称] like '%" & Mc & "%' or [新商品信息].[拼音编号] like '%" & Mc & "%')")
            Else
                S.Append(" and [新商品信息].[商品名称] like '%" & Mc & "%'")
            End If
        End If
        If Txtggxh.Text.Trim <> "" Then S.Append(" and [新商品信息].[规格型号] like '%" & Esc(Txtggxh.Text) & "%'")
        If CmbLb.Text.Trim <> "" Then S.Append(" and [新商品信息].[类别] in (" & OC_Get_lb_Son(CmbLb.Text.Trim, "商品") & ")")
        If Uc_Gys1.Getmc <> "" Then S.Append(" and [新商品信息].[其它属性2]='" & Esc(Uc_Gys1.Getmc) & "'")
        If chkkc.Checked Then
            If CK = "" Or CK = "所有仓库" Then
                S.Append(" and [新商品信息].[数量]<>0")
            Else
                If Not CK.StartsWith("'") Then CK = "'" & Esc(CK) & "'"
                S.Append(" and [新商品信息].[商品编号] in (select 商品编号 from wj仓库 where 数量<>0 and 仓库 in (" & CK & "))")
            End If
        End If
        If Pan_state.Visible Then
            If optstate_zc.Checked Then S.Append(" and [新商品信息].[停用]=false")
            If optstate_ty.Checked Then S.Append(" and [新商品信息].[停用]=true")
        End If
        Return S.ToString
    End Function

    Private Function Esc(ByVal Str As String) As String
        Return Str.Trim.Replace("'", "''")
    End Function

    Private Sub Box_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Txtspbh.KeyDown, Txtspmc.KeyDown, Txtggxh.KeyDown, CmbLb.KeyDown
        If e.KeyCode <> Keys.Enter Then Exit Sub
        e.SuppressKeyPress = True
        Cur_Focus = sender
        OnKeyDown(e)
    End Sub
End Class
