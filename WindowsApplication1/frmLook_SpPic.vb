Option Compare Text
Imports System.Data.OleDb
''' <summary>Shows a product's picture (新商品图片.图片, else the file named in 新商品信息.图片路径).</summary>
Public Class frmLook_SpPic
    ''' <summary>Loads the picture of product Spbh; False when it has none.</summary>
    Public Function Load_Pic(ByVal Spbh As String) As Boolean
        Dim Rs As OleDbDataReader = Nothing
        Try
            Me.Text = "商品图片 - " & Spbh
            ' The picture stored in 新商品图片 is tried first. The file named in 新商品信息 is used only
            ' when no row is found or the stored picture is null.
            Rs = CNmain.RunSql_Para_Reader("select 图片 from 新商品图片 where 商品编号=?", Spbh)
            If Rs.Read AndAlso Not IsDBNull(Rs("图片")) Then
                Dim Bytes() As Byte = CType(Rs("图片"), Byte())
                ' The MemoryStream stays open, because Image.FromStream needs its stream for as
                ' long as the image is used.
                PicDoc.Image = Image.FromStream(New IO.MemoryStream(Bytes))
                Return True
            End If
            ' The first reader is closed before Rs is reused. On the early return above, the
            ' Finally block closes it instead.
            Rs.Close()
            Rs = CNmain.RunSql_Para_Reader("select 图片路径 from 新商品信息 where 商品编号=?", Spbh)
            If Rs.Read Then
                Dim Fn As String = OC_DbFiledVal_Ret_StrVal(Rs("图片路径"))
                If Fn <> "" AndAlso IO.File.Exists(Fn) Then
                    ' The file is read into memory first, so the image holds no lock on the file.
                    PicDoc.Image = Image.FromStream(New IO.MemoryStream(IO.File.ReadAllBytes(Fn)))
                    Return True
                End If
            End If
            Return False
        Catch ex As Exception
            MsgBox("读取商品图片时出错！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return False
        Finally
            ' Rs is still Nothing here only when the first query threw.
            If Not IsNothing(Rs) Then Rs.Close()
        End Try
    End Function
End Class
