Option Compare Text
''' <summary>
''' 类别: the tree of one list kept in 类别 (项目 = Set_Item_Type: 商品 categories, 其它属性1,
''' document remarks ...). With Allow_Edit the user adds, renames and deletes entries, each change
''' written to 类别 at once; 确定 returns the chosen entry (Get_SelectNode_Text) or, with
''' allow_mult_select_flag, the ticked ones (select_nodes).
''' </summary>
Public Class FrmLb
    Inherits Form

    ''' <summary>A ticked entry: node_path(0) is its name, then the names of the entries above it.</summary>
    Public Structure _Select_Node
        ''' <summary>
        ''' The path runs from the ticked entry upward; a ticked 绿茶 under 茶 under 饮料 gives {绿茶, 茶,
        ''' 饮料}.
        ''' </summary>
        Dim node_path() As String
    End Structure

    Friend WithEvents TV As New TreeView
    Friend WithEvents btnok As New Button, btncancel As New Button
    Friend WithEvents btnadd As New Button, btnadd_son As New Button, btnchg As New Button, btndel As New Button
    ''' <summary>
    ''' This panel is kept as a field because Allow_Edit reads and sets its Visible flag.
    ''' </summary>
    Private ReadOnly Pan_edit As New Panel

    ''' <summary>
    ''' Used both to load the tree and as the 项目 key when saving, so loading and saving always work
    ''' on the same list.
    ''' </summary>
    Private Item_Type As String = "商品"
    ''' <summary>The ticked entries after 确定 (multi-select).</summary>
    Public select_nodes() As _Select_Node = New _Select_Node() {}
    Private Select_Text As String = ""
    ''' <summary>
    ''' Nothing leaves the ticks as loaded; FrmLb_Load reads it, so it must be set before the window
    ''' is shown.
    ''' </summary>
    Private Pre_Select() As String = Nothing

    Public Sub New()
        Me.Text = "类别"
        Me.StartPosition = FormStartPosition.CenterParent
        Me.ClientSize = New Size(330, 420)
        Me.MinimizeBox = False
        TV.Dock = DockStyle.Fill
        ' The selected entry stays highlighted while focus is on a button, so the user can see
        ' which entry add, rename or delete will act on.
        TV.HideSelection = False
        Dim Pan_btn As New Panel With {.Dock = DockStyle.Bottom, .Height = 40}
        btnok.Text = "确定" : btnok.SetBounds(150, 6, 80, 28)
        btncancel.Text = "取消" : btncancel.SetBounds(238, 6, 80, 28) : btncancel.DialogResult = DialogResult.Cancel
        Pan_btn.Controls.AddRange(New Control() {btnok, btncancel})
        Pan_edit.Dock = DockStyle.Right : Pan_edit.Width = 90
        btnadd.Text = "增加同级" : btnadd.SetBounds(5, 8, 80, 28)
        btnadd_son.Text = "增加下级" : btnadd_son.SetBounds(5, 42, 80, 28)
        btnchg.Text = "修改" : btnchg.SetBounds(5, 76, 80, 28)
        btndel.Text = "删除" : btndel.SetBounds(5, 110, 80, 28)
        Pan_edit.Controls.AddRange(New Control() {btnadd, btnadd_son, btnchg, btndel})
        ' The fill control is added first so that the two docked panels claim their edges before
        ' the tree takes the space left over.
        Me.Controls.Add(TV)
        Me.Controls.Add(Pan_edit)
        Me.Controls.Add(Pan_btn)
        Me.CancelButton = btncancel
    End Sub

    ''' <summary>The list shown: the 项目 of 类别 (商品, 其它属性1, ...).</summary>
    Public WriteOnly Property Set_Item_Type() As String
        Set(ByVal value As String)
            Item_Type = value
            Me.Text = "类别 - " & value
        End Set
    End Property

    ''' <summary>Shows the add / rename / delete buttons.</summary>
    Public Property Allow_Edit() As Boolean
        Get
            Return Pan_edit.Visible
        End Get
        Set(ByVal value As Boolean)
            Pan_edit.Visible = value
        End Set
    End Property

    ''' <summary>Ticks instead of a single choice; 确定 then fills select_nodes.</summary>
    Public Property allow_mult_select_flag() As Boolean
        Get
            Return TV.CheckBoxes
        End Get
        Set(ByVal value As Boolean)
            TV.CheckBoxes = value
        End Set
    End Property

    ''' <summary>The entry chosen with 确定.</summary>
    Public ReadOnly Property Get_SelectNode_Text() As String
        Get
            Return Select_Text
        End Get
    End Property

    ''' <summary>The entries to show ticked when the window opens (Nothing for none).</summary>
    Public Sub Set_node_select_state(ByVal Node_Select() As String)
        Pre_Select = Node_Select
    End Sub

    Private Sub FrmLb_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' The tree is built at Load from Item_Type, so Set_Item_Type must be set before ShowDialog
        ' to show the right list.
        OC_Treeview_Load_lb(TV, Item_Type)
        TV.ExpandAll()
        If Pre_Select IsNot Nothing Then
            For Each N As TreeNode In All_Nodes(TV.Nodes)
                ' Ticks go by name at any depth.
                N.Checked = Pre_Select.Contains(N.Text)
            Next
        End If
    End Sub

    Private Function All_Nodes(ByVal Nodes As TreeNodeCollection) As List(Of TreeNode)
        Dim Ret As New List(Of TreeNode)
        ' Each node comes before its children, in display order, and Save_Tree relies on that
        ' order for 顺序.
        For Each N As TreeNode In Nodes
            Ret.Add(N)
            Ret.AddRange(All_Nodes(N.Nodes))
        Next
        Return Ret
    End Function

    Private Sub btnok_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnok.Click
        If allow_mult_select_flag Then
            Dim Sel As New List(Of _Select_Node)
            For Each N As TreeNode In All_Nodes(TV.Nodes)
                If Not N.Checked Then Continue For
                Dim Path As New List(Of String)
                Dim P As TreeNode = N
                ' Parent is Nothing at the top level, which ends the walk up.
                Do While P IsNot Nothing
                    Path.Add(P.Text)
                    P = P.Parent
                Loop
                Sel.Add(New _Select_Node With {.node_path = Path.ToArray})
            Next
            select_nodes = Sel.ToArray
        Else
            ' In single-choice mode the window stays open until an entry is selected.
            If TV.SelectedNode Is Nothing Then
                MessageBox.Show("请先选择一个类别！")
                Exit Sub
            End If
            Select_Text = TV.SelectedNode.Text
        End If
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub TV_NodeMouseDoubleClick(ByVal sender As Object, ByVal e As TreeNodeMouseClickEventArgs) Handles TV.NodeMouseDoubleClick
        ' In tick mode a double click only toggles focus, so ticking several entries does not
        ' close the window.
        If Not allow_mult_select_flag Then btnok.PerformClick()
    End Sub

    Private Sub btnadd_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnadd.Click, btnadd_son.Click
        ' InputBox returns "" on cancel, so cancelling and a blank name both end here.
        Dim Name As String = InputBox("录入新的名称：", Me.Text).Trim
        If Name = "" Then Exit Sub
        ' Names must be unique across the whole tree, not just among siblings, and under Option
        ' Compare Text the check ignores letter case.
        If All_Nodes(TV.Nodes).Any(Function(N) N.Text = Name) Then
            MessageBox.Show("【" & Name & "】已经存在！")
            Exit Sub
        End If
        Dim Node As New TreeNode(Name)
        ' 增加下级 adds a child of the selection; 增加同级, or 增加下级 with nothing selected, adds a sibling
        ' of the selection, or a top-level entry when the selection is at the top or absent.
        If sender Is btnadd_son AndAlso TV.SelectedNode IsNot Nothing Then
            TV.SelectedNode.Nodes.Add(Node)
        ElseIf TV.SelectedNode IsNot Nothing AndAlso TV.SelectedNode.Parent IsNot Nothing Then
            TV.SelectedNode.Parent.Nodes.Add(Node)
        Else
            TV.Nodes.Add(Node)
        End If
        TV.SelectedNode = Node
        Save_Tree("增加:" & Name)
    End Sub

    Private Sub btnchg_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnchg.Click
        If TV.SelectedNode Is Nothing Then MessageBox.Show("请先选择一个类别！") : Exit Sub
        Dim Old As String = TV.SelectedNode.Text
        Dim Name As String = InputBox("录入新的名称：", Me.Text, Old).Trim
        ' Under Option Compare Text a name that changes only in letter case counts as equal to the
        ' old one and is not saved.
        If Name = "" OrElse Name = Old Then Exit Sub
        If All_Nodes(TV.Nodes).Any(Function(N) N.Text = Name) Then
            MessageBox.Show("【" & Name & "】已经存在！")
            Exit Sub
        End If
        TV.SelectedNode.Text = Name
        Save_Tree("修改:" & Old & "->" & Name)
    End Sub

    Private Sub btndel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btndel.Click
        If TV.SelectedNode Is Nothing Then MessageBox.Show("请先选择一个类别！") : Exit Sub
        If MessageBox.Show("您确认要删除【" & TV.SelectedNode.Text & "】及其下级吗？", "删除", MessageBoxButtons.YesNo) = DialogResult.No Then Exit Sub
        Dim Name As String = TV.SelectedNode.Text
        ' Remove takes the child entries with it, so the save below drops them as well.
        TV.SelectedNode.Remove()
        Save_Tree("删除:" & Name)
    End Sub

    ''' <summary>Writes the tree back as the rows of 类别 for this 项目: tree order as 顺序, depth as 类别层次 (1 at the top).</summary>
    Private Sub Save_Tree(ByVal Czsm As String)
        Try
            ' The list is rewritten whole: all rows of this 项目 are deleted and each node is
            ' inserted again; an error part way through ends the loop, leaving the rows inserted
            ' before it, and shows the message.
            CNmain.RunSql_Para("delete from 类别 where 项目=?", Item_Type)
            Dim I As Integer = 0
            For Each N As TreeNode In All_Nodes(TV.Nodes)
                I += 1
                ' Level is 0 at the top, so a top entry 饮料 saved first gets 顺序 1 and 类别层次 1, and
                ' its child 茶 gets 顺序 2 and 类别层次 2.
                CNmain.RunSql_Para_Insert("类别", "顺序,类别,类别层次,项目", I, N.Text, N.Level + 1, Item_Type)
            Next
            ' Only the 商品 list also calls SysVal_read, and only after every row has been inserted.
            If Item_Type = "商品" Then SysVal_read("商品")
            ' The log text joins the list name and the action passed in, for example
            ' 类别(商品)-修改:茶->花茶.
            Sysrec_Add(Now, OC_Curr_Gh, "类别(" & Item_Type & ")-" & Czsm)
        Catch ex As Exception
            MsgBox("保存类别出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub
End Class
