Option Compare Text
''' <summary>查看提货记录: the pick-ups (提货进度表) of one product of a document, or of all its products when Spbh is "".</summary>
Public Class FrmLook_dj_thjd_history
    Inherits Form

    Public DGV As New DataGridView

    Public Sub New(ByVal DjType As String, ByVal Djbh As String, ByVal Spbh As String)
        Text = "提货记录 - " & Djbh & IIf(Spbh <> "", " - " & Spbh, "")
        StartPosition = FormStartPosition.CenterScreen
        ClientSize = New Size(640, 360)
        DGV.Dock = DockStyle.Fill
        DGV.ReadOnly = True
        DGV.AllowUserToAddRows = False
        DGV.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
        Controls.Add(DGV)
        Try
            ' Spbh is passed twice because the placeholders are positional, so an empty Spbh makes
            ' the second test true and matches every product of the document. The left join keeps
            ' pick-ups whose product is missing from 新商品信息, with a blank name.
            DGV.DataSource = CNmain.RunSql_Para_Table("select th.日期,th.商品编号,sp.商品名称,th.数量,th.保存时间,th.备注 from 提货进度表 th left join 新商品信息 sp on th.商品编号=sp.商品编号" &
                                                      " where th.单据类型=? and th.单据编号=? and (th.商品编号=? or ?='') order by th.保存时间", DjType, Djbh, Spbh, Spbh)
        Catch ex As Exception
            ' On failure the form still opens, with an empty grid.
            MsgBox("读取提货记录出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub
End Class
