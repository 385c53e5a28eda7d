' Stand-in for WeChat Pay micropay (WxPayAPI.MicroPay.Run of the WeChat Pay SDK: the shop
' scans the customer's payment code). WeChat Pay is a billing service that cannot be reached
' from here, so every payment answers unpaid: Run returns the SDK's failure XML, never
' "SUCCESS". Only a test may make it answer paid, by its own call to Test_Set_Answer_Paid(True).
Option Strict Off

Namespace WxPayAPI
    Public Class MicroPay
        Private Shared _Test_Paid As Boolean = False
        Public Shared Last_Fkm As String = ""
        Public Shared Last_Je As Decimal = 0

        ''' <summary>For tests only: make the stand-in answer paid (True) or unpaid (False).</summary>
        Public Shared Sub Test_Set_Answer_Paid(ByVal Paid As Boolean)
            _Test_Paid = Paid
        End Sub

        Public Shared Function Run(ByVal body As Object, ByVal total_fee As Decimal, ByVal auth_code As String) As String
            Last_Fkm = auth_code
            Last_Je = total_fee
            If _Test_Paid Then Return "SUCCESS"
            Return "<xml><return_code>FAIL</return_code><err_code>NOTPAY</err_code><br><err_code_des>未支付：微信支付服务不可用（本机为替身服务，不进行实际扣款）</err_code_des></xml>"
        End Function
    End Class
End Namespace
