Option Compare Text
''' <summary>
''' A ComboBox of code and name pairs (e.g. SysVal_Khinfo): it lists "编号 名称" and gives back the
''' code or the name of the entry chosen, or typed as its code, its name or the listed text.
''' </summary>
Public Class ComboboxBhMc
    Inherits ComboBox
    Private BhMc_List() As StructBhMc = New StructBhMc() {}

    Public Sub Fill_Val(ByVal BhMc() As StructBhMc)
        BhMc_List = BhMc
        Items.Clear()
        For Each Item As StructBhMc In BhMc
            Items.Add(Item.Bh & " " & Item.Mc)
        Next
    End Sub

    Private Function Find_Index() As Integer
        Dim Str As String = Text.Trim
        If Str = "" Then Return -1
        For i As Integer = 0 To BhMc_List.Length - 1
            If Str = BhMc_List(i).Bh Or Str = BhMc_List(i).Mc Or Str = BhMc_List(i).Bh & " " & BhMc_List(i).Mc Then Return i
        Next
        Return -1
    End Function

    ''' <summary>The code of the entry in the box; NoFind_Ret ("" for Nothing) when none fits.</summary>
    Public Function GetBh(ByVal NoFind_Ret As String) As String
        Dim i As Integer = Find_Index()
        If i < 0 Then Return NoFind_Ret & ""
        Return BhMc_List(i).Bh
    End Function

    ''' <summary>The name of the entry in the box; "" when none fits.</summary>
    Public ReadOnly Property GetMc() As String
        Get
            Dim i As Integer = Find_Index()
            If i < 0 Then Return ""
            Return BhMc_List(i).Mc
        End Get
    End Property

    Public Sub SetBh(ByVal Bh As String)
        Text = Bh
        Dim i As Integer = Find_Index()
        If i >= 0 Then Text = BhMc_List(i).Bh & " " & BhMc_List(i).Mc
    End Sub

    Public Sub SetMc(ByVal Mc As String)
        SetBh(Mc)
    End Sub
End Class
