' Each button here checks that the print-template file named in its text box sits in the
' application's startup folder, then opens the matching document or report form, shows it
' minimized and hidden, and calls that form's print routine with the template name before closing
' it. Every handler follows the same order: check the file, build the form, call Show before
' hiding it, print, then Close. The form is only shown so that its window and grid exist when the
' print call runs, and the user never sees it. A few handlers differ in which print routine they
' call, and some first put the form in a view state or load an empty customer list.
Imports System.Data.SqlClient
Imports NPOI.SS.UserModel
Imports NPOI.HSSF.UserModel
Imports System.IO
Imports NPOI.HSSF.Extractor
Imports NPOI
Imports Newtonsoft.Json
Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyVal

Partial Public Class frmset_prn
    Inherits System.Windows.Forms.Form

    Private Sub btnsetspbq_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsetspbq.Click
        Dim prn_file_name As String = txtspbq.Text
        ' The template name is appended directly to the startup folder, so a name such as a.prn
        ' resolves to StartupPath\a.prn; a missing file shows the message and stops before any
        ' form is created.
        If System.IO.File.Exists(Application.StartupPath & "\" & prn_file_name) = False Then
            MessageBox.Show(prn_file_name & " 文件不存在，请检查！" & Chr(13) & Chr(10) & "注:打印格式文件只能存放在 " & Application.StartupPath)
            Exit Sub
        End If
        ' A disposed form is treated like a missing one, so the handler quietly does nothing
        ' instead of printing.
        Dim frm As New frmDOC_Tool(True)
        If frm Is Nothing OrElse frm.IsDisposed Then
            Exit Sub
        End If
        frm.WindowState = FormWindowState.Minimized
        ' Show runs before hiding because WinForms raises Load and creates the form's controls on
        ' the first Show, and the print call below needs the form's grid to be in place.
        frm.Show()
        frm.Visible = False
        '是否打印
        Prn_Dj(frm.DGV, "商品标签", "", True, prn_file_name)
        frm.Close()
    End Sub
    Private Sub btnsetreport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsetreport.Click
        Dim prn_file_name As String = txtreport.Text
        If System.IO.File.Exists(Application.StartupPath & "\" & prn_file_name) = False Then
            MessageBox.Show(prn_file_name & " 文件不存在，请检查！" & Chr(13) & Chr(10) & "注:打印格式文件只能存放在 " & Application.StartupPath)
            Exit Sub
        End If
        ' A two-row sample table gives the generic grid-print form columns and rows to lay out,
        ' since this template is not tied to any business document.
        Dim dt As New DataTable
        dt.Columns.Add("序号", GetType(Integer))
        dt.Columns.Add("编号", GetType(String))
        dt.Columns.Add("名称", GetType(String))
        dt.Rows.Add(1, "001", "张三")
        dt.Rows.Add(1, "002", "李四")
        DGVtest.DataSource = dt
        ' FRMprndgv receives the bound DGVtest grid and the caption string; its Prn call further
        ' down uses the template state literal with an empty second argument.
        Dim frm As New FRMprndgv(DGVtest, "", "测试打印", "")
        If frm Is Nothing OrElse frm.IsDisposed Then
            Exit Sub
        End If
        '是否打印
        frm.Show()
        frm.Visible = False
        frm.Prn("修改", "")
        frm.Close()

    End Sub

    Private Sub BTNSETqtsr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsetqtsr.Click
        Dim prn_file_name As String = txtqtsr.Text
        If System.IO.File.Exists(Application.StartupPath & "\" & prn_file_name) = False Then
            MessageBox.Show(prn_file_name & " 文件不存在，请检查！" & Chr(13) & Chr(10) & "注:打印格式文件只能存放在 " & Application.StartupPath)
            Exit Sub
        End If
        Dim frm As New frmqtsr(False)
        If frm Is Nothing OrElse frm.IsDisposed Then
            Exit Sub
        End If
        ' If the form cannot enter the view state, it is disposed rather than closed because it
        ' was never shown.
        If frm.Set_Window_Work_State("查看") = False Then
            frm.Dispose() : Exit Sub
        End If
        frm.WindowState = FormWindowState.Minimized
        frm.Show()
        frm.Visible = False
        ' Unlike the label handlers, these document forms print themselves: the empty first
        ' argument and True are passed with the template name.
        frm.Prn_Dj("", True, prn_file_name)
        frm.Close()
    End Sub

    Private Sub BTNSETfyzc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsetfyzc.Click
        Dim prn_file_name As String = txtfyzc.Text
        If System.IO.File.Exists(Application.StartupPath & "\" & prn_file_name) = False Then
            MessageBox.Show(prn_file_name & " 文件不存在，请检查！" & Chr(13) & Chr(10) & "注:打印格式文件只能存放在 " & Application.StartupPath)
            Exit Sub
        End If
        Dim frm As New frmfyzc(False)
        If frm Is Nothing OrElse frm.IsDisposed Then
            Exit Sub
        End If
        If frm.Set_Window_Work_State("查看") = False Then
            frm.Dispose() : Exit Sub
        End If
        frm.WindowState = FormWindowState.Minimized
        frm.Show()
        frm.Visible = False
        frm.Prn_Dj("", True, prn_file_name)
        frm.Close()
    End Sub

    Private Sub BTNSETJFUse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsetJFUse.Click
        Dim prn_file_name As String = txtJFUse.Text
        If System.IO.File.Exists(Application.StartupPath & "\" & prn_file_name) = False Then
            MessageBox.Show(prn_file_name & " 文件不存在，请检查！" & Chr(13) & Chr(10) & "注:打印格式文件只能存放在 " & Application.StartupPath)
            Exit Sub
        End If
        ' Unlike the other document forms, this one is built without a view-state check, and it is
        ' shown and printed straight away.
        Dim frm As New frmhyxx_jf_use(False)
        If frm Is Nothing OrElse frm.IsDisposed Then
            Exit Sub
        End If
        frm.WindowState = FormWindowState.Minimized
        frm.Show()
        frm.Visible = False
        '打印单据 (intezu:0:汇总1:以日调整:ForPrn:是否打印True:Prn_file_name:格式文件名，hyjf_remark: 积分使用情况)
        frm.Prn_Dj(1, True, prn_file_name, False)
        frm.Close()
    End Sub

    Private Sub BTNSETJbbb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsetjbbb.Click
        Dim prn_file_name As String = txtjbbb.Text
        If System.IO.File.Exists(Application.StartupPath & "\" & prn_file_name) = False Then
            MessageBox.Show(prn_file_name & " 文件不存在，请检查！" & Chr(13) & Chr(10) & "注:打印格式文件只能存放在 " & Application.StartupPath)
            Exit Sub
        End If
        ' This report form is built with True, where the document forms above are built with
        ' False.
        Dim frm As New frmreport_jbbb(True)
        If frm Is Nothing OrElse frm.IsDisposed Then
            Exit Sub
        End If
        frm.WindowState = FormWindowState.Minimized
        frm.Show()
        frm.Visible = False
        '打印单据 (TYPE :0:分项 1:汇总  ForPrn:是否打印True Prn_file_name:格式文件名)
        frm.Prn_Dj(1, True, prn_file_name)
        frm.Close()
    End Sub

    Private Sub BtnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnHelp.Click
        ' The help download address is built from the configured host value OCEAN_http_url, and
        ' Process.Start hands it to the system's default handler.
        Process.Start("http://" & OCEAN_http_url & "/PROGAM/prn_edit.rar")
    End Sub

    Private Sub btnsetkhbq_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsetkhbq.Click
        Dim prn_file_name As String = txtkhbq.Text
        If System.IO.File.Exists(Application.StartupPath & "\" & prn_file_name) = False Then
            MessageBox.Show(prn_file_name & " 文件不存在，请检查！" & Chr(13) & Chr(10) & "注:打印格式文件只能存放在 " & Application.StartupPath)
            Exit Sub
        End If
        ' The customer search form is shown before Find_kh so its grid exists when the search
        ' runs.
        Dim frm As New frmkh_Find
        If frm Is Nothing OrElse frm.IsDisposed Then
            Exit Sub
        End If
        frm.WindowState = FormWindowState.Minimized
        frm.Show()
        ' The condition 1=0 matches no row, so the search gives the grid its columns and no
        ' customer data before it is passed to the label printer.
        frm.Find_kh("outform_in_sqlstr", "  1=0")
        frm.Visible = False
        Prn_Dj(frm.DGV, "客户标签", "", True, prn_file_name)
        frm.Close()
    End Sub

    Private Sub btnsetyskd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsetyskd.Click
        Dim prn_file_name As String = txtyskd.Text
        If System.IO.File.Exists(Application.StartupPath & "\" & prn_file_name) = False Then
            MessageBox.Show(prn_file_name & " 文件不存在，请检查！" & Chr(13) & Chr(10) & "注:打印格式文件只能存放在 " & Application.StartupPath)
            Exit Sub
        End If
        ' Receipt and payment forms use the same sequence as the other document forms but skip the
        ' view-state check.
        Dim frm As New frmsk_ys(False)
        If frm Is Nothing OrElse frm.IsDisposed Then
            Exit Sub
        End If
        frm.WindowState = FormWindowState.Minimized
        frm.Show()
        frm.Visible = False
        frm.Prn_Dj("", True, prn_file_name)
        frm.Close()
    End Sub

    Private Sub btnsetyfkd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsetyfkd.Click
        Dim prn_file_name As String = txtyfkd.Text
        If System.IO.File.Exists(Application.StartupPath & "\" & prn_file_name) = False Then
            MessageBox.Show(prn_file_name & " 文件不存在，请检查！" & Chr(13) & Chr(10) & "注:打印格式文件只能存放在 " & Application.StartupPath)
            Exit Sub
        End If
        Dim frm As New Frmfk_yf(False)
        If frm Is Nothing OrElse frm.IsDisposed Then
            Exit Sub
        End If
        frm.WindowState = FormWindowState.Minimized
        frm.Show()
        frm.Visible = False
        ' The payment form's Prn_Dj takes the same arguments as the receipt form above: an empty
        ' first value, True and the template name.
        frm.Prn_Dj("", True, prn_file_name)
        frm.Close()
    End Sub
End Class
