Option Compare Text
''' <summary>
''' A product tile of the retail window's touch-screen panel (frmqt.Load_Doc): the product's
''' picture, name and price per unit. A click anywhere on it raises Event_click with the tile as
''' sender; set_select_yes / set_select_no mark the chosen tile.
''' </summary>
Public Class uc_spinfo
    Inherits UserControl

    Public DocBh As String = ""
    Public DocName As String = ""
    Public Docdw As String = ""
    Public Docdj As Decimal = 0
    Friend pic As PictureBox
    Private lbname As Label
    Private lbdj As Label
    Private Sou_BackColor As Color
    Private Select_Flag As Boolean = False

    Public Event Event_click As EventHandler

    Public Sub New()
        Size = New Size(LOC_Int_Qtls_Fun_Btn_TouchScreen_sp_Width, LOC_Int_Qtls_Fun_Btn_TouchScreen_sp_Heigh)
        BorderStyle = BorderStyle.FixedSingle
        Margin = New Padding(2)
        pic = New PictureBox With {.Dock = DockStyle.Left, .Width = Height, .SizeMode = PictureBoxSizeMode.Zoom}
        lbname = New Label With {.Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter}
        lbdj = New Label With {.Dock = DockStyle.Bottom, .TextAlign = ContentAlignment.MiddleCenter, .ForeColor = Color.Red}
        Controls.Add(lbname)
        Controls.Add(lbdj)
        Controls.Add(pic)
        For Each C As Control In New Control() {Me, lbname, lbdj, pic}
            AddHandler C.Click, AddressOf Part_Click
        Next
    End Sub

    ''' <summary>Shows the tile's product; an activity tile (unit 常用类) shows only its name.</summary>
    Public Sub setinit()
        Dim Fnt As New Font("宋体", LOC_Int_Qtls_Fun_Btn_TouchScreen_sp_fontsize, FontStyle.Bold)
        lbname.Font = Fnt
        lbdj.Font = Fnt
        lbdj.Height = Fnt.Height + 4
        lbname.Text = DocName
        lbdj.Text = IIf(Docdw = "常用类", "", "￥" & Docdj.ToString(LOA_Str_dj_xsd) & "/" & Docdw)
    End Sub

    Public Sub set_select_yes()
        If Not Select_Flag Then Sou_BackColor = BackColor
        Select_Flag = True
        BackColor = Color.LightSkyBlue
    End Sub

    Public Sub set_select_no()
        If Select_Flag Then BackColor = Sou_BackColor
        Select_Flag = False
    End Sub

    Private Sub Part_Click(ByVal sender As Object, ByVal e As EventArgs)
        RaiseEvent Event_click(Me, e)
    End Sub
End Class
