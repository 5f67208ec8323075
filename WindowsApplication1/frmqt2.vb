Option Compare Text
''' <summary>
''' 副屏: the customer's screen at the POS (Screen2.MdlScreen2). The right side shows the sale's
''' lines (DGV, bound by frmqt to its own grid's table) and total (lbhjje); the left side shows
''' pictures: the fixed one (双屏图片显示方式 固定) or, every Timer1 tick, the next picture of the
''' folder 双屏广告图片所在文件夹. Panbtn (close) is shown only when the screen is tried from the
''' settings on the main monitor.
''' </summary>
Public Class frmqt2
    Inherits Form

    Friend Panleft As New Panel With {.Dock = DockStyle.Left, .Width = 500}
    Friend Pic As New PictureBox With {.Dock = DockStyle.Fill, .SizeMode = PictureBoxSizeMode.Zoom}
    Friend Panright As New Panel With {.Dock = DockStyle.Fill}
    Friend WithEvents DGV As New DataGridView
    Friend lbhjje As New Label With {.Dock = DockStyle.Bottom, .Height = 60, .TextAlign = ContentAlignment.MiddleRight, .ForeColor = Color.Red}
    Friend Panbtn As New Panel With {.Dock = DockStyle.Bottom, .Height = 40, .Visible = False}
    Friend WithEvents btnclose As New Button With {.Text = "关闭", .Dock = DockStyle.Right, .Width = 90}
    Friend WithEvents Timer1 As New Timer With {.Interval = 5000}
    ''' <summary>The pictures of the folder, and the one shown last.</summary>
    Private Pic_Files() As String = {}
    Private Pic_Index As Integer = -1

    Public Sub New()
        Me.Text = "欢迎光临"
        Me.FormBorderStyle = FormBorderStyle.None
        Me.ShowInTaskbar = False
        Me.ClientSize = New Size(1024, 768)
        lbhjje.Font = New Font(Me.Font.FontFamily, 36, FontStyle.Bold)
        DGV.Dock = DockStyle.Fill
        DGV.ReadOnly = True
        DGV.AllowUserToAddRows = False
        DGV.RowHeadersVisible = False
        DGV.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        DGV.Font = New Font(Me.Font.FontFamily, 14)
        DGV.RowTemplate.Height = 32
        Panbtn.Controls.Add(btnclose)
        Panright.Controls.AddRange(New Control() {DGV, lbhjje, Panbtn})
        Panleft.Controls.Add(Pic)
        Me.Controls.Add(Panright)
        Me.Controls.Add(Panleft)
    End Sub

    Private Sub frmqt2_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        If LOC_Str_Screen2_Pic_Disp_Mode = "动态" Or LOC_Str_Screen2_Pic_Disp_Mode = "动态一直" Then
            Try
                If IO.Directory.Exists(LOC_Str_Screen2_picpath) Then
                    Pic_Files = IO.Directory.GetFiles(LOC_Str_Screen2_picpath).Where(Function(f) {".jpg", ".jpeg", ".bmp", ".gif", ".png"}.Contains(IO.Path.GetExtension(f).ToLower)).OrderBy(Function(f) f).ToArray
                End If
            Catch ex As Exception
            End Try
            Timer1_Tick(Nothing, Nothing)
        ElseIf IO.File.Exists(LOC_Str_Screen2_Pic_Disp_gz_picfilename) Then
            Show_Pic(LOC_Str_Screen2_Pic_Disp_gz_picfilename)
        End If
    End Sub

    ''' <summary>Shows the next picture of the folder, from the first again after the last.</summary>
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Timer1.Tick
        If Pic_Files.Length = 0 Then Exit Sub
        Pic_Index = (Pic_Index + 1) Mod Pic_Files.Length
        Show_Pic(Pic_Files(Pic_Index))
    End Sub

    ''' <summary>Loads the picture without keeping its file open; an unreadable file leaves the last one.</summary>
    Private Sub Show_Pic(ByVal File As String)
        Try
            Using Img As Image = Image.FromFile(File)
                Pic.Image = New Bitmap(Img)
            End Using
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Only the lines' name, quantity, price and amount (双屏显示dgv明细的简洁方式), or the columns the
    ''' customer reads on a receipt.
    ''' </summary>
    Private Sub DGV_DataBindingComplete(ByVal sender As Object, ByVal e As DataGridViewBindingCompleteEventArgs) Handles DGV.DataBindingComplete
        Dim Cols() As String = {"商品名称", "数量", "单价", "金额"}
        If LOC_Int_Screen2_dgv_dispmode_jj = 0 Then Cols = {"序号", "商品名称", "规格型号", "单位", "数量", "单价", "折扣", "金额", "活动名称"}
        For Each Col As DataGridViewColumn In DGV.Columns
            Col.Visible = Cols.Contains(Col.Name)
            ' Mono's Fill shares the width with the hidden columns too, unless they are left out of it.
            If Not Col.Visible Then Col.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
        Next
    End Sub

    Private Sub btnclose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnclose.Click
        Me.Close()
    End Sub
End Class
