' Keeps the service endpoint strings as public module variables that other code reads directly,
' and init_softid switches the two image endpoints, the viewing base and the upload handler,
' according to Class_ocean.SOFTID. Until init_softid runs, those two hold their initial values,
' which are the same ones the Case Else branch assigns.
Option Compare Text

#Region "这是什么，WindowsApplication1.ASHX.mdl_ashx.vb"
'这是模块，WindowsApplication1.ASHX.mdl_ashx
'用于对ashx的访问路径配置
'-veriable---------------------------------------------------------------------------------
#End Region

Namespace ASHX
Module mdl_ashx
    Public LOA_Str_splib As String = "https://www.vendor-service.example/xcx/splib.ashx"
    Public LOA_Str_userlist As String = "https://www.vendor-service.example/xcx/userlist.ashx"
    Public LOA_Str_IMGlist_url_look_first As String = "https://www.vendor-service.example/xcx_img/"
    Public LOA_Str_IMGlist_url_upload As String = "https://www.vendor-service.example/xcx/wximg.ashx"
    Public hysale_modelmessage_send As String = "https://www.vendor-service.example/wsctest/hysale_modelmessage_send.ashx"

    Public wsc_http As String = "https://www.vendor-service.example/xcx/wsc.ashx"        '网上超图片操作
    Public wsc_refund As String = "https://www.vendor-service.example/xcx/wsc_refund.ashx"


    Sub init_softid()
        ' Option Compare Text makes this match ignore case, so an id of "LCJ" takes the same
        ' branch as "lcj".
        Select Case Class_ocean.SOFTID
            Case "lcj"
                LOA_Str_IMGlist_url_look_first = "https://www.partner-service.example/img_" & Class_ocean.SOFTID & "/"
                LOA_Str_IMGlist_url_upload = "https://www.partner-service.example/sjbxcx/wximg.ashx"
            Case Else
                LOA_Str_IMGlist_url_look_first = "https://www.vendor-service.example/xcx_img/"
                LOA_Str_IMGlist_url_upload = "https://www.vendor-service.example/xcx/wximg.ashx"
        End Select

    End Sub
End Module
End Namespace
