' Defines a customization flag constant and a lookup of category names by product code that
' returns an empty string and leaves the ByRef names unchanged.
Option Compare Text

Namespace OemSoft
Module Mdl_定制软件
    '导入模块进行的标识定义
    Public Const OEM_VAL_briveria_20240504 As Integer = 0    '定制客户需求，于20240504提出

    Public Function Get_Sp_lbmc_from_spbh(spbh As String, ByRef lb_cc1_name As String, ByRef lb_cc2_name As String, ByRef lb_cc3_name As String) As String
        Try

            Return ""   '20220507

        Catch ex As Exception
            MessageBox.Show("通过商品编号获取类别失败！" & vbCrLf & ex.Message)
            Return ""
        End Try
    End Function

End Module
End Namespace
