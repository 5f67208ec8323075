Option Compare Text
''' <summary>
''' 仓库多选: the warehouses with a tick each, for searches that count stock in some of them.
''' Get_Select_Ck_To_Str gives the choice the way the queries take it.
''' </summary>
Public Class UC_Select_Ck
    Inherits UserControl

    Friend WithEvents chkall As New CheckBox
    Friend WithEvents LstCk As New CheckedListBox
    ''' <summary>Set by Init_Val_Samp_CK: the list then stays on that one warehouse.</summary>
    Private Samp_Ck_Flag As Boolean = False

    Public Sub New()
        chkall.Text = "所有仓库"
        chkall.AutoSize = True
        chkall.Location = New Point(3, 2)
        LstCk.CheckOnClick = True
        LstCk.IntegralHeight = False
        LstCk.SetBounds(0, 22, 174, 90)
        LstCk.Anchor = AnchorStyles.Left Or AnchorStyles.Right Or AnchorStyles.Top Or AnchorStyles.Bottom
        Me.Controls.AddRange(New Control() {chkall, LstCk})
        Me.Size = New Size(174, 112)
        ' Every warehouse ticked from the start, so a host that searches before its Load (a
        ' caller's Set_Window_Findsql) counts stock everywhere.
        Init_Val("", True)
    End Sub

    ''' <summary>
    ''' Lists the warehouses (SysVal_Ck_Info) of StoreName, or of every store when it is "".
    ''' All_Select_Flag ticks them all. Does nothing once Init_Val_Samp_CK has fixed the warehouse.
    ''' </summary>
    Public Sub Init_Val(ByVal StoreName As String, ByVal All_Select_Flag As Boolean)
        If Samp_Ck_Flag Then Exit Sub
        LstCk.Items.Clear()
        For Each Ck As _Ck_Info In SysVal_Ck_Info
            If StoreName <> "" AndAlso Ck.StoreName <> StoreName Then Continue For
            LstCk.Items.Add(Ck.CkName, All_Select_Flag)
        Next
        chkall.Checked = All_Select_Flag
    End Sub

    ''' <summary>Lists only the warehouse CK, ticked, and keeps it so.</summary>
    Public Sub Init_Val_Samp_CK(ByVal CK As String)
        LstCk.Items.Clear()
        LstCk.Items.Add(CK, True)
        chkall.Checked = False
        chkall.Enabled = False
        LstCk.Enabled = False
        Samp_Ck_Flag = True
    End Sub

    ''' <summary>
    ''' "所有仓库" when every listed warehouse is ticked (not after Init_Val_Samp_CK), "" when none
    ''' is, else the ticked names as a quoted SQL list: '仓库1','仓库2'.
    ''' </summary>
    Public ReadOnly Property Get_Select_Ck_To_Str() As String
        Get
            If LstCk.CheckedItems.Count = 0 Then Return ""
            If Not Samp_Ck_Flag AndAlso LstCk.CheckedItems.Count = LstCk.Items.Count Then Return "所有仓库"
            Dim Names As New List(Of String)
            For Each Ck As Object In LstCk.CheckedItems
                Names.Add("'" & Ck.ToString.Replace("'", "''") & "'")
            Next
            Return String.Join(",", Names)
        End Get
    End Property

    Private Sub chkall_Click(ByVal sender As Object, ByVal e As EventArgs) Handles chkall.Click
        For i As Integer = 0 To LstCk.Items.Count - 1
            LstCk.SetItemChecked(i, chkall.Checked)
        Next
    End Sub
End Class
