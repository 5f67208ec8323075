Option Compare Text
''' <summary>
''' 选择导入文件: the caller sets the filter (Find_File_Type), the titles (LBmain, Lbfiletype) and
''' optionally a sample file to look at (Look_Find_PathFilename); after OK the chosen file is in
''' TxtPath_Filename. Help_Topic, when given, is opened by the help button.
''' </summary>
Public Class FrmFrom_Select_file
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The caller replaces this with description|pattern pairs in the form OpenFileDialog.Filter
    ''' expects.
    ''' </summary>
    Public Find_File_Type As String = "所有文件|*.*"
    Public Look_Find_PathFilename As String = ""
    ''' <summary>
    ''' It is set only by the constructor, so whether the help button shows is settled there.
    ''' </summary>
    Private Help_Topic As String

    Friend LBmain As New Label
    Friend Lbfiletype As New Label
    Friend TxtPath_Filename As New TextBox
    Friend WithEvents BtnFind As New Button
    Friend WithEvents BtnLook As New Button
    Friend WithEvents BtnHelp As New Button
    Friend WithEvents BtnOk As New Button
    Friend WithEvents BtnCancel As New Button

    Public Sub New(ByVal Help_Topic As String)
        Me.Help_Topic = Help_Topic
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MinimizeBox = False
        Me.MaximizeBox = False
        Me.ClientSize = New Size(560, 150)
        LBmain.Font = New Font(Me.Font.FontFamily, 12, FontStyle.Bold)
        LBmain.SetBounds(15, 12, 530, 24)
        Lbfiletype.SetBounds(15, 53, 90, 20)
        TxtPath_Filename.SetBounds(105, 50, 355, 23)
        BtnFind.Text = "浏览..."
        BtnFind.SetBounds(465, 48, 80, 26)
        BtnLook.Text = "查看范例文件"
        BtnLook.SetBounds(15, 105, 110, 28)
        BtnHelp.Text = "帮助"
        BtnHelp.SetBounds(130, 105, 80, 28)
        BtnHelp.Visible = (Help_Topic <> "")
        BtnOk.Text = "&Y 确认"
        BtnOk.SetBounds(370, 105, 85, 28)
        BtnCancel.Text = "&X 取消"
        BtnCancel.SetBounds(460, 105, 85, 28)
        ' Cancel closes the modal dialog through its DialogResult alone, with no click handler
        ' needed.
        BtnCancel.DialogResult = DialogResult.Cancel
        Me.Controls.AddRange({LBmain, Lbfiletype, TxtPath_Filename, BtnFind, BtnLook, BtnHelp, BtnOk, BtnCancel})
        Me.AcceptButton = BtnOk
        Me.CancelButton = BtnCancel
    End Sub

    Private Sub FrmFrom_Select_file_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Visibility is decided at Load, not in New, because the caller sets the sample path after
        ' construction and before showing the window.
        BtnLook.Visible = (Look_Find_PathFilename <> "")
    End Sub

    Private Sub BtnFind_Click(sender As Object, e As EventArgs) Handles BtnFind.Click
        Using Dlg As New OpenFileDialog
            Dlg.Title = LBmain.Text
            Dlg.Filter = Find_File_Type
            ' The browse dialog starts from the path already typed, if there is one.
            If TxtPath_Filename.Text <> "" Then Dlg.FileName = TxtPath_Filename.Text
            If Dlg.ShowDialog(Me) = DialogResult.OK Then TxtPath_Filename.Text = Dlg.FileName
        End Using
    End Sub

    Private Sub BtnLook_Click(sender As Object, e As EventArgs) Handles BtnLook.Click
        ' The sample's existence is checked on each click, so a file that was removed after the
        ' window opened is reported instead of opened.
        If IO.File.Exists(Look_Find_PathFilename) = False Then
            MessageBox.Show("范例文件不存在！" & vbCrLf & Look_Find_PathFilename)
            Exit Sub
        End If
        Open_File_Xls(Look_Find_PathFilename)
    End Sub

    Private Sub BtnHelp_Click(sender As Object, e As EventArgs) Handles BtnHelp.Click
        Show_Help(Help_Topic)
    End Sub

    Private Sub BtnOk_Click(sender As Object, e As EventArgs) Handles BtnOk.Click
        ' BtnOk has no DialogResult of its own, so a failed check leaves the dialog open for
        ' another try.
        If TxtPath_Filename.Text.Trim = "" Then
            MessageBox.Show("请先选择文件！")
            Exit Sub
        End If
        If IO.File.Exists(TxtPath_Filename.Text.Trim) = False Then
            MessageBox.Show("文件不存在！" & vbCrLf & TxtPath_Filename.Text)
            Exit Sub
        End If
        ' The trimmed path is written back only after it passed both checks, so the caller reads
        ' exactly the path that was tested.
        TxtPath_Filename.Text = TxtPath_Filename.Text.Trim
        ' Setting DialogResult closes the modal window and returns OK to the caller.
        Me.DialogResult = DialogResult.OK
    End Sub
End Class
