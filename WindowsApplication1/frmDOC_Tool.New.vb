Option Compare Text

Partial Public Class frmDOC_Tool

    ''' <summary>
    ''' 打印标价签，供【打印设置】设计商品标签格式使用：Design_Flag 为 True 时表格里先放入第一个商品，
    ''' 设计时可以看到数据。
    ''' </summary>
    Public Sub New(ByVal Design_Flag As Boolean)
        ' Runs the normal label-printing setup first. The design row is the lowest 商品编号 in 新商品信息
        ' with 删除=0, passed to Add_row with 1.
        Me.New("打印标价签")
        If Design_Flag Then
            Add_row(OC_DbFiledVal_Ret_StrVal(CNmain.RunSql_Para_Scalar("select top 1 商品编号 from 新商品信息 where 删除=0 order by 商品编号")), 1)
        End If
    End Sub
End Class
