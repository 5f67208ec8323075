' A flat, transparent button with a hand cursor whose only hover cue is a one-pixel border, set
' when the pointer enters and cleared when it leaves. It assigns no image or text itself.
Option Compare Text
Imports System.Drawing.Drawing2D
Imports System.Drawing
Imports System.Data.SqlClient
Public Class Uc_Btn_Mid
    Inherits Windows.Forms.Button

    Protected Overrides Sub OnMouseEnter(e As EventArgs)
        Me.FlatAppearance.BorderSize = 1
        MyBase.OnMouseEnter(e)
    End Sub
    Protected Overrides Sub OnMouseLeave(e As EventArgs)
        Me.FlatAppearance.BorderSize = 0
        MyBase.OnMouseLeave(e)
    End Sub
    Public Sub New()
        FlatStyle = Windows.Forms.FlatStyle.Flat
        FlatAppearance.BorderSize = 0
        Me.FlatAppearance.MouseDownBackColor = Color.Transparent
        Me.FlatAppearance.MouseOverBackColor = Color.Transparent
        BackColor = Color.Transparent
        ' Stretch layout scales any BackgroundImage a caller assigns so that it fills the button.
        BackgroundImageLayout = ImageLayout.Stretch


        Cursor = Cursors.Hand
    End Sub
End Class
