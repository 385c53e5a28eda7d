' Stand-in for the WeChat Pay SDK configuration (WxPayAPI.WxPayConfig): merchant parameters and
' the WeChat member-card and coupon options the program stores in its settings. Nothing here
' reaches WeChat; see MicroPay.vb.
Option Strict Off

Namespace WxPayAPI
    Public Class WxPayConfig
        Public Shared APPID As String = ""
        Public Shared MCHID As String = ""
        Public Shared SUB_MCHID As String = ""
        Public Shared KEY As String = ""
        Public Shared APPSECRET As String = ""
        Public Shared BODY As String = ""
        Public Shared Wxhyk_APPID As String = ""
        Public Shared WXHYK_ACTIVE_DEFAULT_HYLB As String = "普通卡"
        Public Shared WXHYK_ACTIVE_DEFAULT_JFS As Integer = 0
        Public Shared LOA_Int_Wx_hyk_use As Integer = 0
        Public Shared LOA_Str_Wx_http As String = ""
        Public Shared LOA_Int_Wx_Sale_Zs_Hyk As Integer = 0
        Public Shared LOA_Str_Wx_Sale_Zs_Hyk_Card_id As String = ""
        Public Shared LOA_Int_Wx_Sale_Zs_cash As Integer = 0
        Public Shared LOA_Sng_Wx_Sale_Zs_cash_Je_1 As Decimal = 0
        Public Shared LOA_Str_Wx_Sale_Zs_cash_Card_id_1 As String = ""
        Public Shared LOA_Sng_Wx_Sale_Zs_cash_Je_2 As Decimal = 0
        Public Shared LOA_Str_Wx_Sale_Zs_cash_Card_id_2 As String = ""
    End Class
End Namespace
