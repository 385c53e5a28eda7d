' Stand-in for Alipay face-to-face barcode pay (the F2FPay library, ZFB_F2FPay.ZFB_BarcodePay).
' Alipay is a billing service that cannot be reached from here, so every payment answers
' unpaid: Alipay_RSA_Submit returns a refusal text, never "0", "SUCCESS" or "10000".
' Only a test may make it answer paid, by its own call to Test_Set_Answer_Paid(True).
Option Strict Off

Namespace ZFB_F2FPay
    Public Class ZFB_BarcodePay
        Private Shared _Test_Paid As Boolean = False
        ''' <summary>The last payment asked for (code and amount), for tests to read.</summary>
        Public Shared Last_Fkm As String = ""
        Public Shared Last_Je As Decimal = 0

        ''' <summary>For tests only: make the stand-in answer paid (True) or unpaid (False).</summary>
        Public Shared Sub Test_Set_Answer_Paid(ByVal Paid As Boolean)
            _Test_Paid = Paid
        End Sub

        Public Function Alipay_RSA_Submit(ByVal fkm As String, ByVal zfje As Object) As String
            Last_Fkm = fkm
            Last_Je = CDec(zfje)
            If _Test_Paid Then Return "10000"
            Return "未支付：支付宝收款服务不可用（本机为替身服务，不进行实际扣款）"
        End Function
    End Class
End Namespace
