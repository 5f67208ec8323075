Option Compare Text
''' <summary>
''' A main-category button of the retail window's touch-screen bar (frmqt.Load_MaxLb): one button
''' filling the control. frmqt handles the button's Click and takes the category from its text.
''' </summary>
Public Class uc_lb_max
    Inherits UserControl

    Friend WithEvents Btn As Button

    Public Sub New()
        Btn = New Button With {.Dock = DockStyle.Fill, .FlatStyle = FlatStyle.Flat, .BackColor = Color.LightSteelBlue}
        Controls.Add(Btn)
        Margin = New Padding(1)
    End Sub
End Class
