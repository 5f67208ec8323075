Option Compare Text
Imports System.Drawing.Printing
''' <summary>
''' 打印业务单据前的选择窗口：打印格式文件（cmbprnfilename，程序目录下的 .frx 文件）、打印机
''' （CmbPrinter）、份数（NUDcopierNum）。“打印”与“预览”都返回 OK，Pre_Flag 说明选的是预览；
''' “导出”把单据表格交给表格打印、导出窗口。
''' </summary>
Public Class frmprndj
    Inherits Form

    ''' <summary>
    ''' The list holds bare file names, the form frmprndgv.Prn resolves against the program folder.
    ''' </summary>
    Friend cmbprnfilename As New ComboBox
    Friend CmbPrinter As New ComboBox
    Friend NUDcopierNum As New NumericUpDown
    ''' <summary>
    ''' Pre_Flag is meaningful only when DialogResult is OK. False means 打印 was pressed.
    ''' </summary>
    Public Pre_Flag As Boolean = False
    Friend WithEvents BtnPrn As New Button
    Friend WithEvents BtnPre As New Button
    Friend WithEvents BtnOut As New Button
    Friend WithEvents BtnCancel As New Button
    ''' <summary>
    ''' Dj_Dgv and Dj_Type are used only by the export button.
    ''' </summary>
    Private Dj_Dgv As DataGridView
    Private Dj_Type As String

    Sub New(ByVal Dgv As DataGridView, ByVal PrnFileName As String, ByVal DjType As String)
        Dj_Dgv = Dgv
        Dj_Type = DjType
        Me.Text = "打印" & DjType
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.MaximizeBox = False : Me.MinimizeBox = False
        Me.ClientSize = New Size(460, 170)
        Dim Lb1 As New Label With {.Text = "打印格式:", .AutoSize = True, .Location = New Point(15, 18)}
        Dim Lb2 As New Label With {.Text = "打印机:", .AutoSize = True, .Location = New Point(15, 53)}
        Dim Lb3 As New Label With {.Text = "打印份数:", .AutoSize = True, .Location = New Point(15, 88)}
        cmbprnfilename.SetBounds(90, 15, 355, 20)
        CmbPrinter.SetBounds(90, 50, 355, 20)
        NUDcopierNum.SetBounds(90, 85, 80, 20)
        ' The number of copies is limited to 1–99.
        NUDcopierNum.Minimum = 1 : NUDcopierNum.Maximum = 99 : NUDcopierNum.Value = 1
        For Each F As String In IO.Directory.GetFiles(Application.StartupPath, "*.frx")
            cmbprnfilename.Items.Add(IO.Path.GetFileName(F))
        Next
        ' Text is set directly, so a name that is not in the list is still shown and accepted.
        cmbprnfilename.Text = PrnFileName
        For Each P As String In PrinterSettings.InstalledPrinters
            CmbPrinter.Items.Add(P)
        Next
        ' A new PrinterSettings carries the default printer's name, which becomes the preselected
        ' printer.
        CmbPrinter.Text = New PrinterSettings().PrinterName
        BtnPrn.Text = "&P 打印" : BtnPrn.SetBounds(15, 125, 100, 32)
        BtnPre.Text = "&V 预览" : BtnPre.SetBounds(125, 125, 100, 32)
        BtnOut.Text = "&E 导出" : BtnOut.SetBounds(235, 125, 100, 32)
        BtnCancel.Text = "&C 取消" : BtnCancel.SetBounds(345, 125, 100, 32)
        BtnCancel.DialogResult = DialogResult.Cancel
        Me.Controls.AddRange(New Control() {Lb1, Lb2, Lb3, cmbprnfilename, CmbPrinter, NUDcopierNum, BtnPrn, BtnPre, BtnOut, BtnCancel})
        Me.CancelButton = BtnCancel
    End Sub

    Private Sub BtnPrn_Click(sender As Object, e As EventArgs) Handles BtnPrn.Click, BtnPre.Click
        ' Only an empty name is rejected. Whether the file exists is not checked here.
        If cmbprnfilename.Text = "" Then
            MsgBox("请选择打印格式文件！")
            Exit Sub
        End If
        ' Both buttons share this handler, and sender tells which one was pressed.
        Pre_Flag = (sender Is BtnPre)
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub BtnOut_Click(sender As Object, e As EventArgs) Handles BtnOut.Click
        ' The export window gets the key "form name.grid name" and uses the document type as its
        ' title. It is modal and is disposed afterwards. This window stays open and no
        ' DialogResult is set.
        Dim Frm As New frmprndgv(Dj_Dgv, Dj_Dgv.FindForm.Name & "." & Dj_Dgv.Name, Dj_Type, "")
        If Frm Is Nothing OrElse Frm.IsDisposed Then Exit Sub
        Frm.ShowDialog()
        Frm.Dispose()
    End Sub
End Class
