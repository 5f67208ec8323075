Option Compare Text
''' <summary>
''' A sub-category button of the retail window's touch-screen bar (frmqt.Load_MinLb): one button
''' filling the control. frmqt handles the button's Click and takes the category from its text.
''' </summary>
Public Class uc_lb_min
    Inherits UserControl

    Friend WithEvents Btn As Button

    Public Sub New()
        Btn = New Button With {.Dock = DockStyle.Fill, .FlatStyle = FlatStyle.Flat, .BackColor = Color.Honeydew}
        Controls.Add(Btn)
        Margin = New Padding(1)
    End Sub
End Class
