' Stand-in for the WeChat member-card calls of the vendor's WeChat code (WxPayAPI.WxPayApi):
' reading a WeChat member card's category and points, and reporting a finished sale to the
' card. WeChat cannot be reached from here: the calls are recorded (for tests) and change
' nothing, as when the member card is switched off.
Option Strict Off

Namespace WxPayAPI
    Public Class WxPayApi
        Public Shared Last_Call As String = ""

        Public Shared Sub WxHyk_Read_Hylb_AND_JF(ByVal hykh As String, ByVal stage As String)
            Last_Call = "WxHyk_Read_Hylb_AND_JF(" & hykh & "," & stage & ")"
        End Sub

        Public Shared Sub Wxhyk_Wxzf_JYWC_proc(ByVal hykh As String, ByVal je As Decimal)
            Last_Call = "Wxhyk_Wxzf_JYWC_proc(" & hykh & "," & je.ToString & ")"
        End Sub
    End Class
End Namespace
