' Stand-in for the Alipay face-to-face pay configuration (ZFB_config.Config of the F2FPay
' sample code): the merchant parameters the program fills in from its settings (sj_Zfbzh,
' the shop's Alipay account) and from the vendor's server (appId and the keys). Nothing here
' reaches Alipay; see ZFB_BarcodePay.vb.
Option Strict Off

Public Class ZFB_config
    Public Structure _Config
        Dim appId As String
        Dim pid As String
        Dim sj_Zfbzh As String
        Dim merchant_private_key As String
        Dim merchant_public_key As String
        Dim alipay_public_key As String
        Dim serverUrl As String
        Dim charset As String
        Dim sign_type As String
    End Structure
    Public Shared Config As _Config = New _Config With {.appId = "", .pid = "", .sj_Zfbzh = "", .merchant_private_key = "", .merchant_public_key = "", .alipay_public_key = "", .serverUrl = "", .charset = "utf-8", .sign_type = "RSA2"}
End Class
