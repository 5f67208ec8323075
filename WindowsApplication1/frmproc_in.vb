Option Compare Text
''' <summary>
''' 进度窗口 of a batch job: New(first entry's number, total); the job calls Add_1 per
''' entry and stops when Get_End_Flag turns True (the user pressed 中止 or closed the window).
''' </summary>
Public Class frmproc_in
    Inherits System.Windows.Forms.Form

    Public Get_End_Flag As Boolean = False
    ''' <summary>
    ''' Curr_No starts one below First_No. For example, New(1, 50) shows 0 / 50, and the first Add_1
    ''' shows 1 / 50.
    ''' </summary>
    Private Curr_No As Integer
    Private Total_No As Integer
    Friend Lbproc As New Label
    Friend Pbproc As New ProgressBar
    Friend WithEvents BtnEnd As New Button

    Public Sub New(ByVal First_No As Integer, ByVal Total_No As Integer)
        Me.Curr_No = First_No - 1
        Me.Total_No = Total_No
        Me.Text = "正在处理，请稍候..."
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MinimizeBox = False
        Me.MaximizeBox = False
        Me.ShowInTaskbar = False
        Me.ClientSize = New Size(400, 110)
        Lbproc.SetBounds(15, 12, 370, 20)
        Pbproc.SetBounds(15, 38, 370, 22)
        Pbproc.Minimum = 0
        ' The maximum is at least 1, so a total of 0 does not leave the bar with an empty range.
        Pbproc.Maximum = Math.Max(Total_No, 1)
        BtnEnd.Text = "中止"
        BtnEnd.SetBounds(300, 72, 85, 28)
        Me.Controls.AddRange({Lbproc, Pbproc, BtnEnd})
        Disp()
    End Sub

    Public Sub Add_1()
        Curr_No += 1
        Disp()
    End Sub

    Private Sub Disp()
        Lbproc.Text = "正在处理: " & Math.Max(Curr_No, 0) & " / " & Total_No
        ' The value is clamped to 0..Maximum, because the bar rejects values outside that range.
        ' For example, with a total of 0, three Add_1 calls show "3 / 0" with the bar full at 1.
        Pbproc.Value = Math.Min(Math.Max(Curr_No, 0), Pbproc.Maximum)
    End Sub

    Private Sub BtnEnd_Click(sender As Object, e As EventArgs) Handles BtnEnd.Click
        ' Only the flag is set, and the window stays open. The job has to check the flag after
        ' each Add_1.
        Get_End_Flag = True
    End Sub

    Private Sub frmproc_in_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Only a close by the user sets the flag. Closing from code does not, and the close is
        ' never cancelled.
        If e.CloseReason = CloseReason.UserClosing Then Get_End_Flag = True
    End Sub
End Class
