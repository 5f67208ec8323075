Option Compare Text
Imports WindowsApplication1.MyHD

''' <summary>
''' 活动时间: when a promotion runs — within one time range (时间范围), or between two dates every
''' day, on chosen weekdays, or on chosen days of the month, each within a daily time window. It
''' edits the schedule in Pub_HDtime (the caller puts its schedule there before ShowDialog) and on
''' OK leaves the new one there with its summary (readme) rebuilt.
''' </summary>
Public Class frmqt_hd_select_hdsj
    Inherits Form

    ''' <summary>
    ''' All four options sit directly on the form, so checking one unchecks the others. btnok maps
    ''' whichever is checked to hdzxtype.
    ''' </summary>
    Friend WithEvents optsjfw As New RadioButton With {.Text = "时间范围", .AutoSize = True}
    Friend WithEvents optday As New RadioButton With {.Text = "每天", .AutoSize = True}
    Friend WithEvents optweek As New RadioButton With {.Text = "每周", .AutoSize = True}
    Friend WithEvents optmonth As New RadioButton With {.Text = "每月", .AutoSize = True}

    ''' <summary>
    ''' Each mode has its own pickers, and btnok saves all of them whatever mode is chosen.
    ''' Switching mode therefore keeps the other modes' values.
    ''' </summary>
    Friend dtpsjfw_start As DateTimePicker = Dtp(OC_format_DateTime), dtpsjfw_end As DateTimePicker = Dtp(OC_format_DateTime)
    Friend dtpday_start As DateTimePicker = Dtp(OC_format_Date), dtpday_end As DateTimePicker = Dtp(OC_format_Date)
    Friend dtpday_mtsj_start As DateTimePicker = Dtp(OC_format_Time), dtpday_mtsj_end As DateTimePicker = Dtp(OC_format_Time)
    Friend dtpweek_start As DateTimePicker = Dtp(OC_format_Date), dtpweek_end As DateTimePicker = Dtp(OC_format_Date)
    Friend dtpweek_mtsj_start As DateTimePicker = Dtp(OC_format_Time), dtpweek_mtsj_end As DateTimePicker = Dtp(OC_format_Time)
    ''' <summary>星期一 to 星期日, stored in week_num as 1 to 7.</summary>
    Friend chkweek(6) As CheckBox
    Friend dtpmonth_start As DateTimePicker = Dtp(OC_format_yyyy_MM), dtpmonth_end As DateTimePicker = Dtp(OC_format_yyyy_MM)
    ''' <summary>
    ''' The load handler clamps the stored day into this 1 to 31 range, because NumericUpDown throws
    ''' when Value falls outside Minimum and Maximum.
    ''' </summary>
    Friend nudmonth_start As New NumericUpDown With {.Minimum = 1, .Maximum = 31, .Width = 50}
    Friend nudmonth_end As New NumericUpDown With {.Minimum = 1, .Maximum = 31, .Width = 50}
    Friend dtpmonth_mtsj_start As DateTimePicker = Dtp(OC_format_Time), dtpmonth_mtsj_end As DateTimePicker = Dtp(OC_format_Time)
    Friend WithEvents btnok As New Button With {.Text = "确定"}
    ''' <summary>
    ''' Cancel closes the form without touching Pub_HDtime, since only btnok writes it.
    ''' </summary>
    Friend btncancel As New Button With {.Text = "取消", .DialogResult = DialogResult.Cancel}

    Private Shared Function Dtp(ByVal Fmt As String) As DateTimePicker
        ' Formats longer than ten characters get 150 pixels and shorter ones 95.
        Return New DateTimePicker With {.Format = DateTimePickerFormat.Custom, .CustomFormat = Fmt, .Width = IIf(Fmt.Length > 10, 150, 95)}
    End Function

    Public Sub New()
        Me.Text = "活动时间"
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.StartPosition = FormStartPosition.CenterParent
        Me.MaximizeBox = False : Me.MinimizeBox = False
        Me.ClientSize = New Size(560, 330)
        Dim Weekday_Name() As String = {"一", "二", "三", "四", "五", "六", "日"}
        For i As Integer = 0 To 6
            ' The checkboxes are 45 pixels apart starting at x 90 on y 180. That places them
            ' between the week time row (150) and the month row (220).
            chkweek(i) = New CheckBox With {.Text = Weekday_Name(i), .AutoSize = True, .Location = New Point(90 + i * 45, 180)}
        Next
        Row(optsjfw, 15, dtpsjfw_start, "到", dtpsjfw_end)
        Row(optday, 60, dtpday_start, "到", dtpday_end, "每天", dtpday_mtsj_start, "到", dtpday_mtsj_end)
        Row(optweek, 120, dtpweek_start, "到", dtpweek_end)
        ' Nothing as the option and as the first item makes this a continuation line: it has no
        ' radio button and its items start at x 90.
        Row(Nothing, 150, Nothing, "每周", dtpweek_mtsj_start, "到", dtpweek_mtsj_end)
        Me.Controls.AddRange(chkweek)
        Row(optmonth, 220, dtpmonth_start, "到", dtpmonth_end, "每月", nudmonth_start, "日到", nudmonth_end, "日")
        Row(Nothing, 250, Nothing, "每天", dtpmonth_mtsj_start, "到", dtpmonth_mtsj_end)
        btnok.SetBounds(360, 290, 80, 28) : btncancel.SetBounds(455, 290, 80, 28)
        Me.Controls.AddRange(New Control() {btnok, btncancel})
        ' btnok has no DialogResult, so the form only closes on OK once its checks pass and it
        ' sets DialogResult itself.
        Me.CancelButton = btncancel
    End Sub

    ''' <summary>Lays out one line: the option, then controls and words ("到") left to right.</summary>
    Private Sub Row(ByVal Opt As RadioButton, ByVal Top As Integer, ByVal ParamArray Items() As Object)
        ' In a single-line If, every statement after Then is conditional. Both the positioning and
        ' the Add are skipped when Opt is Nothing.
        If Opt IsNot Nothing Then Opt.Location = New Point(10, Top + 3) : Me.Controls.Add(Opt)
        Dim x As Integer = 90
        For Each o As Object In Items
            If o Is Nothing Then Continue For
            ' Strings become auto-sized labels, while controls are placed as they are.
            Dim c As Control = If(TypeOf o Is Control, CType(o, Control), New Label With {.Text = o.ToString, .AutoSize = True})
            ' Labels sit 4 pixels lower so their text lines up with the pickers.
            c.Location = New Point(x, Top + IIf(TypeOf o Is Control, 0, 4))
            Me.Controls.Add(c)
            ' The next item starts 5 pixels past this one. For example, a 95-pixel picker at x 90
            ' puts the following "到" at x 190, and a label's width is measured in the form's font.
            x += IIf(TypeOf o Is Control, c.Width, TextRenderer.MeasureText(o.ToString, Me.Font).Width) + 5
        Next
    End Sub

    Private Sub frmqt_hd_select_hdsj_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        With Pub_HDtime
            optsjfw.Checked = (.hdzxtype = HD_time_type.sjfw)
            optday.Checked = (.hdzxtype = HD_time_type.day)
            optweek.Checked = (.hdzxtype = HD_time_type.week)
            optmonth.Checked = (.hdzxtype = HD_time_type.month)
            ' When the stored type matches none of the other three, 时间范围 is the fallback.
            If Not (optday.Checked Or optweek.Checked Or optmonth.Checked) Then optsjfw.Checked = True
            dtpsjfw_start.Value = Dt(.sjfw_sj_start) : dtpsjfw_end.Value = Dt(.sjfw_sj_end)
            dtpday_start.Value = Dt(.day_cxrq_start) : dtpday_end.Value = Dt(.day_cxrq_end)
            dtpday_mtsj_start.Value = Dt(.day_mtsj_start) : dtpday_mtsj_end.Value = Dt(.day_mtsj_end)
            dtpweek_start.Value = Dt(.week_cxrq_start) : dtpweek_end.Value = Dt(.week_cxrq_end)
            dtpweek_mtsj_start.Value = Dt(.week_mtsj_start) : dtpweek_mtsj_end.Value = Dt(.week_mtsj_end)
            ' week_num is a comma list, so "1,3,7" checks 一, 三 and 日. Each entry must equal the
            ' digit exactly.
            Dim Days() As String = (.week_num & "").Split(","c)
            For i As Integer = 0 To 6
                chkweek(i).Checked = Days.Contains((i + 1).ToString)
            Next
            dtpmonth_start.Value = Dt(.month_cxrq_start) : dtpmonth_end.Value = Dt(.month_cxrq_end)
            ' Stored days are clamped to the picker range, so 0 shows as 1 and 40 as 31.
            nudmonth_start.Value = Math.Min(Math.Max(.month_zxrq_start, 1), 31)
            nudmonth_end.Value = Math.Min(Math.Max(.month_zxrq_end, 1), 31)
            dtpmonth_mtsj_start.Value = Dt(.month_mtsj_start) : dtpmonth_mtsj_end.Value = Dt(.month_mtsj_end)
        End With
    End Sub

    ''' <summary>A date the picker can show (an unset one becomes now).</summary>
    Private Function Dt(ByVal d As Date) As Date
        ' Assigning a Value below the picker's minimum would throw. An unset date, such as Date's
        ' default, shows as Now instead.
        If d < DateTimePicker.MinimumDateTime Then Return Now
        Return d
    End Function

    Private Sub btnok_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnok.Click
        ' Pub_HDtime is assigned t only after both checks below pass.
        Dim t As _HD_time = Pub_HDtime
        If optsjfw.Checked Then t.hdzxtype = HD_time_type.sjfw
        If optday.Checked Then t.hdzxtype = HD_time_type.day
        If optweek.Checked Then t.hdzxtype = HD_time_type.week
        If optmonth.Checked Then t.hdzxtype = HD_time_type.month
        t.sjfw_sj_start = dtpsjfw_start.Value : t.sjfw_sj_end = dtpsjfw_end.Value
        ' Start dates are cut to midnight and end dates stretched to the day's last second.
        ' Picking 5th to 9th stores 5th 00:00:00 to 9th 23:59:59, so the whole end day counts.
        t.day_cxrq_start = dtpday_start.Value.Date : t.day_cxrq_end = dtpday_end.Value.Date.AddDays(1).AddSeconds(-1)
        t.day_mtsj_start = dtpday_mtsj_start.Value : t.day_mtsj_end = dtpday_mtsj_end.Value
        t.week_cxrq_start = dtpweek_start.Value.Date : t.week_cxrq_end = dtpweek_end.Value.Date.AddDays(1).AddSeconds(-1)
        t.week_mtsj_start = dtpweek_mtsj_start.Value : t.week_mtsj_end = dtpweek_mtsj_end.Value
        Dim Days As New List(Of String)
        For i As Integer = 0 To 6
            If chkweek(i).Checked Then Days.Add((i + 1).ToString)
        Next
        t.week_num = String.Join(",", Days)
        ' Month bounds are stored as picked, without the .Date trimming used for the day and week
        ' ranges.
        t.month_cxrq_start = dtpmonth_start.Value : t.month_cxrq_end = dtpmonth_end.Value
        t.month_zxrq_start = nudmonth_start.Value : t.month_zxrq_end = nudmonth_end.Value
        t.month_mtsj_start = dtpmonth_mtsj_start.Value : t.month_mtsj_end = dtpmonth_mtsj_end.Value

        ' The start/end check applies only to the time-range mode.
        If t.hdzxtype = HD_time_type.sjfw And t.sjfw_sj_start > t.sjfw_sj_end Then
            MessageBox.Show("起始时间不能晚于终止时间！")
            Exit Sub
        End If
        ' Only week mode needs at least one weekday. Other modes save week_num even when it is
        ' empty.
        If t.hdzxtype = HD_time_type.week And Days.Count = 0 Then
            MessageBox.Show("请选择每周参加活动的星期！")
            Exit Sub
        End If
        ' The summary is rebuilt from the final values, and frmqt_hd shows it in its 活动时间 column.
        t.readme = Hdtime_creat_readme(t)
        Pub_HDtime = t
        ' Setting DialogResult closes the modal form, and ShowDialog returns OK to the caller.
        Me.DialogResult = DialogResult.OK
    End Sub
End Class
