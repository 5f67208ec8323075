Option Compare Text
''' <summary>
''' 业务单据的图片（如扫描的纸质单据）：“添加图片”选入图片文件，点击图片后“删除图片”去掉；
''' 单据保存时由 ywdj_pic.ywdj_save 把 Pics 存入单据图片表。cls 清空，disable 只能查看。
''' </summary>
Public Class UC_ywdj_pic_list
    Inherits UserControl

    ''' <summary>图片属于已保存的单据（单据已锁定，但允许修改图片）时为 True。</summary>
    Public Property Work_db_flag As Boolean = False
    ''' <summary>当前的图片，依次为序号 1、2…</summary>
    Public ReadOnly Pics As New List(Of Byte())
    Friend Panpic As New FlowLayoutPanel
    Friend WithEvents BtnAdd As New Button
    Friend WithEvents BtnDel As New Button
    ''' <summary>
    ''' -1 means no picture is selected; otherwise it is an index into Pics, and every Disp_Pics
    ''' resets it, so nothing is selected after an add or delete.
    ''' </summary>
    Private Sel_Index As Integer = -1

    Sub New()
        BtnAdd.Text = "添加图片" : BtnAdd.SetBounds(0, 0, 80, 25)
        BtnDel.Text = "删除图片" : BtnDel.SetBounds(0, 27, 80, 25)
        Dim PanBtn As New Panel With {.Dock = DockStyle.Left, .Width = 85}
        PanBtn.Controls.AddRange(New Control() {BtnAdd, BtnDel})
        Panpic.Dock = DockStyle.Fill
        Panpic.AutoScroll = True
        ' Docking lays out the last-added control first, so PanBtn takes the left 85 pixels and
        ' Panpic fills the rest; swapping these two Add calls changes that.
        Me.Controls.Add(Panpic)
        Me.Controls.Add(PanBtn)
    End Sub

    Public Sub cls()
        Pics.Clear()
        Disp_Pics()
    End Sub

    Public Sub disable()
        BtnAdd.Enabled = False
        BtnDel.Enabled = False
    End Sub

    Private Sub Disp_Pics()
        Panpic.Controls.Clear()
        Sel_Index = -1
        For I As Integer = 0 To Pics.Count - 1
            ' Tag holds the box's index in Pics so Pic_Click can map a click back to its picture,
            ' valid until the next rebuild.
            Dim Pb As New PictureBox With {.Size = New Size(80, 60), .SizeMode = PictureBoxSizeMode.Zoom, .BorderStyle = BorderStyle.FixedSingle, .Tag = I}
            Try
                ' The stream stays open because Image.FromStream needs it for the image's
                ' lifetime; bytes that aren't a readable image leave an empty box but stay in
                ' Pics.
                Pb.Image = Image.FromStream(New IO.MemoryStream(Pics(I)))
            Catch ex As Exception
            End Try
            AddHandler Pb.Click, AddressOf Pic_Click
            Panpic.Controls.Add(Pb)
        Next
    End Sub

    Private Sub Pic_Click(sender As Object, e As EventArgs)
        For Each C As Control In Panpic.Controls
            C.BackColor = Color.Empty
        Next
        Sel_Index = CInt(CType(sender, Control).Tag)
        CType(sender, Control).BackColor = Color.Blue
    End Sub

    Private Sub BtnAdd_Click(sender As Object, e As EventArgs) Handles BtnAdd.Click
        Using Dlg As New OpenFileDialog With {.Filter = "图片文件|*.jpg;*.jpeg;*.png;*.bmp;*.gif", .Multiselect = True}
            If Dlg.ShowDialog <> DialogResult.OK Then Exit Sub
            For Each F As String In Dlg.FileNames
                Pics.Add(IO.File.ReadAllBytes(F))
            Next
        End Using
        Disp_Pics()
    End Sub

    Private Sub BtnDel_Click(sender As Object, e As EventArgs) Handles BtnDel.Click
        If Sel_Index < 0 Then
            MsgBox("请先点击要删除的图片！")
            Exit Sub
        End If
        ' Later pictures shift down one place: with three pictures, removing index 1 moves the
        ' third to index 1, and Disp_Pics renumbers the Tags to match.
        Pics.RemoveAt(Sel_Index)
        Disp_Pics()
    End Sub
End Class
