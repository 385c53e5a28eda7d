Option Compare Text
Imports WindowsApplication1.MyProg

''' <summary>
''' 系统设置【支付宝支付】：商户的支付宝收款账号。勾选"只用于本机"时保存在本机设置（write_gsxx），
''' 否则保存在系统设置（Write_sysinfo）。其它支付参数由软件开发商的服务器按账号提供。
''' </summary>
Public Class frmset_pay_zfb

    Private Sub frmset_pay_zfb_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' With 只用于本机 on, the system settings are not read, and the values already loaded stay in
        ' place.
        If LOC_Int_Pay_Zfb_para_Only_me = 0 Then Call Read_sysinfo()
        chkonly_me.Checked = IIf(LOC_Int_Pay_Zfb_para_Only_me = 1, True, False)
        txtzfbzh.Text = ZFB_config.Config.sj_Zfbzh
        Disp_State()
    End Sub

    Private Sub Disp_State()
        ' Only appId decides the status; the account number typed here does not affect it.
        If ZFB_config.Config.appId = "" Then
            lbstate.Text = "支付参数：没有读取到，扫码支付时将提示参数没有设置。"
            lbstate.ForeColor = Color.Red
        Else
            lbstate.Text = "支付参数：已读取。"
            lbstate.ForeColor = Color.Green
        End If
    End Sub

    Private Sub Btnsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnsave.Click
        Call Save()
        MessageBox.Show("保存成功！")
    End Sub

    Private Sub Save()
        ZFB_config.Config.sj_Zfbzh = txtzfbzh.Text.Trim
        LOC_Int_Pay_Zfb_para_Only_me = IIf(chkonly_me.Checked, 1, 0)
        ' Exactly one store is written: the local settings when checked, otherwise the system
        ' settings.
        If LOC_Int_Pay_Zfb_para_Only_me = 1 Then
            Call write_gsxx()
        Else
            Call Write_sysinfo()
        End If
        ' Refreshes the status after saving, since the write may change what ZFB_config now holds.
        Disp_State()
    End Sub
End Class
