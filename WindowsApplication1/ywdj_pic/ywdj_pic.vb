Option Compare Text
Namespace ywdj_pic
    ''' <summary>业务单据的图片存取（单据图片表）。</summary>
    Public Module ywdj_pic
        ''' <summary>
        ''' 把图片列表中的图片存为单据 Djbh 的图片（先删去它原有的图片）。在调用者的事务中执行；
        ''' 失败时提示并返回 False。
        ''' </summary>
        Public Function ywdj_save(ByVal DjType As String, ByVal Djbh As String, ByVal Pic_List As UC_ywdj_pic_list) As Boolean
            ' The delete and the inserts run through CNmain, and any exception from either is
            ' caught below.
            Try
                ' Deleting the document's old pictures first makes a second save replace the set
                ' instead of adding to it.
                CNmain.RunSql_Para("delete from [单据图片] where 单据类型=? and 单据编号=?", DjType, Djbh)
                For I As Integer = 0 To Pic_List.Pics.Count - 1
                    ' 序号 is the list index plus one, so three pictures are stored as 1, 2 and 3 in
                    ' list order.
                    CNmain.RunSql_Para_Insert("单据图片", "单据类型,单据编号,序号,图片", DjType, Djbh, I + 1, Pic_List.Pics(I))
                Next
                Return True
            Catch ex As Exception
                ' The error is shown here, so the caller only gets False.
                MsgBox("保存单据图片失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
                Return False
            End Try
        End Function
    End Module
End Namespace
