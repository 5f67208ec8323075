Option Compare Text

Partial Public Class UC_input_key
    Inherits System.Windows.Forms.UserControl

    ''' <summary>是否为退货单：退货时录入的数量与可退数量比较，标签显示“退货数量”。</summary>
    Public Property Set_Th_Flag() As Boolean
        Get
            Return Th_Flag
        End Get
        Set(ByVal value As Boolean)
            ' Only stores the flag; unlike Set_Dwbh, setting it triggers no lookup.
            Th_Flag = value
        End Set
    End Property

    ''' <summary>当前单据的往来单位编号（客户或供应商），取记忆单价、可退数量时用；批发单同时读取该客户的单价取值方式。</summary>
    Public Property Set_Dwbh() As String
        Get
            Return Dwbh
        End Get
        Set(ByVal value As String)
            Dwbh = value
            ' DjType has to be set before Dwbh for Get_kh_DefaultDjType to run; for any other
            ' document type, Dj_Val_type and Dj_Val_Yxjy keep their earlier values.
            If DjType = YwDj_Type.Pf_zsd Or DjType = YwDj_Type.pf_cjtzd Then
                Get_kh_DefaultDjType(Dwbh, Dj_Val_type, Dj_Val_Yxjy)
            End If
        End Set
    End Property
End Class
