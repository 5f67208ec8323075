Option Compare Text
''' <summary>
''' A category box (类别 / 其它属性1) whose drop-down is the category tree: fill_data loads the
''' list and the tree of one kind (类别 项目), a click on a node puts its name in the box. With
''' Allow_New_LB off a name that is not in the list is not kept when the box is left.
''' </summary>
Public Class ComboBoxTreeView
    Inherits ComboBox

    Private WithEvents Tv As New TreeView
    Private ReadOnly Host As ToolStripControlHost
    Private ReadOnly Popup As New Tree_Popup
    Private Allow_New As Boolean = True

    Public Sub New()
        Tv.BorderStyle = BorderStyle.None
        Tv.HideSelection = False
        Host = New ToolStripControlHost(Tv)
        Host.AutoSize = False
        Host.Margin = Padding.Empty
        Host.Padding = Padding.Empty
        Popup.Padding = Padding.Empty
        Popup.Items.Add(Host)
    End Sub

    ''' <summary>Whether a name that is not one of the categories may stay in the box.</summary>
    Public Property Allow_New_LB() As Boolean
        Get
            Return Allow_New
        End Get
        Set(ByVal value As Boolean)
            Allow_New = value
        End Set
    End Property

    ''' <summary>
    ''' Reloads the list and the tree with the categories of Xm (e.g. 商品, 其它属性1), keeping the
    ''' text in the box; Expand_All_Flag opens every branch of the tree.
    ''' </summary>
    Public Sub fill_data(ByVal Xm As String, ByVal Expand_All_Flag As Boolean)
        Dim Pre_Text As String = Me.Text
        OC_Treeview_Load_lb(Tv, Xm)
        If Expand_All_Flag Then Tv.ExpandAll()
        Me.Items.Clear()
        For Each S As String In Mdl_填充.Read_Lb_List(Xm)
            If S <> "" AndAlso Not Me.Items.Contains(S) Then Me.Items.Add(S)
        Next
        Me.Text = Pre_Text
    End Sub

    Protected Overrides Sub OnDropDown(ByVal e As EventArgs)
        MyBase.OnDropDown(e)
        If Tv.Nodes.Count = 0 Then Exit Sub
        ' The tree takes the place of the plain list once the box has opened it.
        Me.BeginInvoke(New MethodInvoker(AddressOf Show_Tree))
    End Sub

    Private Sub Show_Tree()
        Me.DroppedDown = False
        Host.Size = New Size(Math.Max(Me.Width, 200), 260)
        OC_Treeview_Select_Text(Tv, Me.Text)
        Popup.Show(Me, 0, Me.Height)
        ' Mono's host leaves the tree shifted up, its nodes out of view; it goes back to the popup's top.
        Tv.Location = Point.Empty
        Tv.Focus()
    End Sub

    ''' <summary>The drop-down. Under Mono one that Close hides keeps the keyboard from the form; Dismiss closes it as Escape does, which hands the keyboard back.</summary>
    Private Class Tree_Popup
        Inherits ToolStripDropDown
        Public Sub Dismiss()
            ProcessDialogKey(Keys.Escape)
        End Sub
    End Class

    Private Sub Pick(ByVal Node As TreeNode)
        If Node Is Nothing Then Exit Sub
        Me.Text = Node.Text
        Popup.Dismiss()
        Me.Focus()
    End Sub

    Private Sub Tv_NodeMouseClick(ByVal sender As Object, ByVal e As TreeNodeMouseClickEventArgs) Handles Tv.NodeMouseClick
        Pick(e.Node)
    End Sub

    Private Sub Tv_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Tv.KeyDown
        If e.KeyCode = Keys.Enter Then Pick(Tv.SelectedNode)
        If e.KeyCode = Keys.Escape Then Popup.Dismiss()
    End Sub

    Protected Overrides Sub OnValidating(ByVal e As System.ComponentModel.CancelEventArgs)
        MyBase.OnValidating(e)
        If Allow_New OrElse Me.Text = "" OrElse Me.FindStringExact(Me.Text) >= 0 Then Exit Sub
        MessageBox.Show("类别【" & Me.Text & "】不存在，请重新选择！")
        Me.Text = ""
    End Sub
End Class
