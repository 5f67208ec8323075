' A flat, transparent button that shows a fixed resource image at its bottom left, with empty text
' and a hand cursor. Its one-pixel border shows only while the pointer is over it, because
' entering sets the border to 1 and leaving sets it back to 0.
Option Compare Text
Imports System.Drawing.Drawing2D
Imports System.Drawing
Imports System.Data.SqlClient
Public Class UC_Btn_Down_report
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
        ' Transparent press and hover colors keep the button face from changing, which leaves the
        ' border as the only hover cue.
        Me.FlatAppearance.MouseDownBackColor = Color.Transparent
        Me.FlatAppearance.MouseOverBackColor = Color.Transparent
        BackColor = Color.Transparent
        BackgroundImageLayout = ImageLayout.Stretch
        TextAlign = Drawing.ContentAlignment.BottomLeft
        TextImageRelation = TextImageRelation.ImageBeforeText
        ImageAlign = Drawing.ContentAlignment.BottomLeft
        BackColor = Color.Transparent
        BackgroundImageLayout = ImageLayout.Stretch
        FlatStyle = Windows.Forms.FlatStyle.Flat
        Image = My.Resources.主窗口右边_报表
        Text = ""
        Cursor = Cursors.Hand

    End Sub
End Class
