Option Compare Text
Imports System.IO

''' <summary>
''' 图片列表：装入一个项目（如商品）在数据库里的图片，可增加、删除、查看，save 时写回数据库。
''' 最多可有 Max_pic_num 张；Only_look_flag 为 True 时只能查看。
''' </summary>
Public Class UC_imglist
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Pictures are listed here by number and size, and the selected one is shown in Pic; the
    ''' grid's row index is also the picture's index in Pics, because Fill_Dgv adds one row per
    ''' picture in the same order.
    ''' </summary>
    Friend WithEvents DGV As New DataGridView
    Friend WithEvents Pic As New PictureBox
    Friend WithEvents BtnAdd As New Button
    Friend WithEvents BtnDel As New Button
    Private PanBtn As New Panel

    ''' <summary>
    ''' Raw image bytes as stored in the database; init loads them, the buttons change them, and
    ''' save writes them all back.
    ''' </summary>
    Private Pics As New List(Of Byte())
    Private Item_Key As String = ""
    Private Item_Type As String = "商品"
    ''' <summary>
    ''' Set by add or delete and cleared by init and a successful save; save uses it to decide
    ''' whether there is anything to write.
    ''' </summary>
    Private Changed_Flag As Boolean = False
    Private _Max_pic_num As Integer = 1
    Private _Only_look_flag As Boolean = False

    Public Sub New()
        DGV.Dock = DockStyle.Left
        DGV.Width = 160
        DGV.ReadOnly = True
        DGV.AllowUserToAddRows = False
        DGV.RowHeadersVisible = False
        DGV.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        DGV.MultiSelect = False
        DGV.Columns.Add("序号", "序号")
        DGV.Columns.Add("图片大小", "图片大小")
        Pic.Dock = DockStyle.Fill
        Pic.SizeMode = PictureBoxSizeMode.Zoom
        BtnAdd.Text = "增加图片"
        BtnAdd.Dock = DockStyle.Top
        BtnDel.Text = "删除图片"
        BtnDel.Dock = DockStyle.Top
        PanBtn.Dock = DockStyle.Right
        PanBtn.Width = 80
        PanBtn.Controls.Add(BtnDel)
        PanBtn.Controls.Add(BtnAdd)
        ' Docking is laid out from the last added control back to the first. So the button panel
        ' takes the right edge and the grid the left, and Pic fills whatever is left. Within
        ' PanBtn, BtnAdd ends up above BtnDel.
        Controls.Add(Pic)
        Controls.Add(DGV)
        Controls.Add(PanBtn)
    End Sub

    ''' <summary>最多可以有的图片张数。</summary>
    Public Property Max_pic_num() As Integer
        Get
            Return _Max_pic_num
        End Get
        Set(ByVal value As Integer)
            _Max_pic_num = value
        End Set
    End Property

    ''' <summary>只能查看，不能增加和删除。</summary>
    Public Property Only_look_flag() As Boolean
        Get
            Return _Only_look_flag
        End Get
        Set(ByVal value As Boolean)
            _Only_look_flag = value
            ' Hiding the button panel is what makes the control view-only; nothing else checks the
            ' flag.
            PanBtn.Visible = Not value
        End Set
    End Property

    ''' <summary>
    ''' Only the type "商品" maps to a table. For any other type, init loads nothing and save returns
    ''' False.
    ''' </summary>
    Private Function Table_Name() As String
        Select Case Item_Type
            Case "商品" : Return "新商品图片"
            Case Else : Return ""
        End Select
    End Function

    ''' <summary>装入 Key（如商品编号）的所有图片；Key 为空时清空列表。</summary>
    Public Sub init(ByVal Key As String, ByVal Type As String)
        Item_Key = Key
        Item_Type = Type
        Pics.Clear()
        Changed_Flag = False
        ' With no key or no table, the list is left empty and the grid is cleared.
        If Key <> "" And Table_Name() <> "" Then
            Try
                Dim Dt As DataTable = CNmain.RunSql_Para_Table("select [图片] from [" & Table_Name() & "] where [商品编号]=?", Key)
                For Each Dr As DataRow In Dt.Rows
                    ' Rows with a null picture are skipped, so the row count can exceed
                    ' Pics.Count.
                    If Not IsDBNull(Dr("图片")) Then Pics.Add(DirectCast(Dr("图片"), Byte()))
                Next
            Catch ex As Exception
                MessageBox.Show("读取图片失败！" & vbCrLf & ex.Message)
            End Try
        End If
        Fill_Dgv()
    End Sub

    Private Sub Fill_Dgv()
        DGV.Rows.Clear()
        For i As Integer = 0 To Pics.Count - 1
            ' The size is in kilobytes with one decimal place, e.g. 2048 bytes gives "2.0K".
            DGV.Rows.Add(i + 1, (Pics(i).Length / 1024).ToString("0.0") & "K")
        Next
        dgv_disp_pic(-1)
    End Sub

    ''' <summary>显示第 Row 张图片；-1 显示当前行的图片（没有当前行时显示第一张）。</summary>
    Public Sub dgv_disp_pic(ByVal Row As Integer)
        If Row = -1 Then
            If DGV.CurrentRow IsNot Nothing Then Row = DGV.CurrentRow.Index Else Row = 0
        End If
        ' The previous image is disposed before a new one replaces it.
        If Pic.Image IsNot Nothing Then Pic.Image.Dispose()
        Pic.Image = Nothing
        If Row < 0 Or Row >= Pics.Count Then Exit Sub
        ' Bytes that cannot be decoded leave Pic empty, without any message.
        Try
            Using Ms As New MemoryStream(Pics(Row))
                Pic.Image = New Bitmap(Ms)
            End Using
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>增加的图片不可超过 Max_pic_num 张，超过时提示并返回 False。</summary>
    Public Function check_allow_user_flag() As Boolean
        ' Only an edited list is checked. Adding is already blocked at Max_pic_num, so this fails
        ' only when there are more pictures than the limit.
        If Changed_Flag And Pics.Count > Max_pic_num Then
            MessageBox.Show("图片最多只能有 " & Max_pic_num.ToString & " 张，请先删除多余的图片！")
            Return False
        End If
        Return True
    End Function

    ''' <summary>把列表里的图片保存到 New_Key 下（原来在 Old_Key 下的图片被替换），如商品改了编号或复制新增。</summary>
    Public Function save(ByVal New_Key As String, ByVal Old_Key As String) As Boolean
        If New_Key = "" Or Table_Name() = "" Then Return False
        ' Nothing changed and the key is the same as the one loaded, so there is nothing to write.
        If Not Changed_Flag And New_Key = Old_Key And New_Key = Item_Key Then Return True
        Try
            ' Rows under both keys are deleted before the list is inserted under New_Key. After a
            ' rename or copy, only the current list remains, under New_Key alone.
            CNmain.RunSql_Para("delete from [" & Table_Name() & "] where [商品编号]=? or [商品编号]=?", Old_Key, New_Key)
            For Each Img As Byte() In Pics
                CNmain.RunSql_Para_Insert(Table_Name(), "商品编号,图片", New_Key, Img)
            Next
            Item_Key = New_Key
            Changed_Flag = False
            Return True
        Catch ex As Exception
            MessageBox.Show("保存图片失败！" & vbCrLf & ex.Message)
            Return False
        End Try
    End Function

    Private Sub BtnAdd_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnAdd.Click
        If Pics.Count >= Max_pic_num Then
            MessageBox.Show("图片最多只能有 " & Max_pic_num.ToString & " 张！")
            Exit Sub
        End If
        Using Dlg As New OpenFileDialog
            Dlg.Filter = "图片文件|*.jpg;*.jpeg;*.png;*.bmp;*.gif"
            If Dlg.ShowDialog <> DialogResult.OK Then Exit Sub
            Try
                Dim Img As Byte() = File.ReadAllBytes(Dlg.FileName)
                ' Decoding the file here rejects non-images before they reach the list; the bitmap
                ' itself is discarded.
                Using Ms As New MemoryStream(Img), Bmp As New Bitmap(Ms)
                End Using
                Pics.Add(Img)
                Changed_Flag = True
                Fill_Dgv()
                ' The new row is selected so that the added picture is the one shown.
                DGV.CurrentCell = DGV.Rows(Pics.Count - 1).Cells(0)
                dgv_disp_pic(-1)
            Catch ex As Exception
                MessageBox.Show("不是有效的图片文件！" & vbCrLf & ex.Message)
            End Try
        End Using
    End Sub

    Private Sub BtnDel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnDel.Click
        If DGV.CurrentRow Is Nothing Then
            MessageBox.Show("请先选中一张图片！")
            Exit Sub
        End If
        ' The row index is also the position in Pics, so the matching bytes are removed.
        Pics.RemoveAt(DGV.CurrentRow.Index)
        Changed_Flag = True
        Fill_Dgv()
    End Sub

    Private Sub DGV_CurrentCellChanged(ByVal sender As Object, ByVal e As EventArgs) Handles DGV.CurrentCellChanged
        dgv_disp_pic(-1)
    End Sub
End Class
