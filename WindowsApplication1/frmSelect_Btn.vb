Option Compare Text
''' <summary>One big button per item; the item clicked is in Ret_Val after OK.</summary>
Public Class frmSelect_Btn
    ''' <summary>
    ''' Ret_Val stays empty when the window is closed without a click.
    ''' </summary>
    Public Ret_Val As String = ""

    Public Sub New(ByVal Items() As String, ByVal Title As String)
        InitializeComponent()
        Me.Text = Title
        For Each S As String In Items
            Dim Btn As New Button
            Btn.Text = S
            ' The button size comes from the touch-screen settings, and the flow panel lays the
            ' buttons out in the order of Items.
            Btn.Size = New Size(LOC_Int_Qtls_Fun_Btn_TouchScreen_Width, LOC_Int_Qtls_Fun_Btn_TouchScreen_Heigh)
            AddHandler Btn.Click, AddressOf Btn_Click
            FlowLayoutPanel_Btn.Controls.Add(Btn)
        Next
    End Sub

    Private Sub Btn_Click(ByVal sender As Object, ByVal e As EventArgs)
        ' The caption is the result, so two equal items cannot be told apart.
        Ret_Val = CType(sender, Button).Text
        ' Setting DialogResult closes the modal dialog.
        DialogResult = DialogResult.OK
    End Sub
End Class
