' Holds the public addresses of the server handlers used elsewhere in the program. Only the two
' image addresses change at run time: init_softid picks them from Class_ocean.SOFTID. Until it
' runs, readers of those two fields see the initial values assigned below.
Option Compare Text

Namespace ASHX
Module mdl_ashx

    Public LOA_Str_splib As String = "https://www.retailcloud.example/xcx/splib.ashx"
    Public LOA_Str_userlist As String = "https://www.retailcloud.example/xcx/userlist.ashx"
    Public LOA_Str_IMGlist_url_look_first As String = "https://www.retailcloud.example/xcx_img/"
    Public LOA_Str_IMGlist_url_upload As String = "https://www.retailcloud.example/xcx/wximg.ashx"
    '业务处
    Public hysale_modelmessage_send As String = "https://www.retailcloud.example/wsctest/hysale_modelmessage_send.ashx"

    '微商城商品管理
    Public wsc_http As String = "https://www.retailcloud.example/xcx/wsc.ashx"

    '退款 专用
    Public wsc_refund As String = "https://www.retailcloud.example/xcx/wsc_refund.ashx"


    ''' <summary>
    ''' Must run after Class_ocean.SOFTID is set and before the image addresses are used. Each
    ''' branch assigns both image fields, so calling it again after SOFTID changes fully replaces
    ''' the earlier choice.
    ''' </summary>
    Public Sub init_softid()

        Select Case Class_ocean.SOFTID
            ' Under Option Compare Text this case matches regardless of letter case, so LCase
            ' below gives a lower-case folder name for any spelling.
            Case "lcj" '特殊
                LOA_Str_IMGlist_url_look_first = "https://www.partnerimg.example/img_" & LCase(Class_ocean.SOFTID) & "/"
                LOA_Str_IMGlist_url_upload = "https://www.partnerimg.example/sjbxcx/wximg.ashx" '上传图片
            Case Else
                LOA_Str_IMGlist_url_look_first = "https://www.retailcloud.example/xcx_img/"
                LOA_Str_IMGlist_url_upload = "https://www.retailcloud.example/xcx/wximg.ashx" '上传图片
        End Select
    End Sub

End Module
End Namespace
