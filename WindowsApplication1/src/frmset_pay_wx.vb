Option Compare Text
Imports WindowsApplication1.MyProg
Imports WindowsApplication1.WxPayAPI

''' <summary>
''' 系统设置【微信支付、微信会员、卡券】：微信支付的子商户号，微信会员卡（公众号 appid、appsecret、
''' 激活时的默认会员类别和赠送积分、会员卡网址），以及微信支付后赠送会员卡、代金券的设置。
''' 子商户号勾选"只用于本机"时保存在本机设置，其余保存在系统设置。
''' </summary>
Public Class frmset_pay_wx

    ''' <summary>
    ''' Read_sysinfo runs before any control is filled, because every value shown below is copied
    ''' from WxPayConfig and LOC_Int_Pay_Wx_para_Only_me, which it loads.
    ''' </summary>
    Private Sub frmset_pay_wx_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call Read_sysinfo()
        Fill_hylb(cmbhylb)
        ' Flags are stored as 1 or 0; any value other than 1 shows as unchecked.
        chkonly_me.Checked = IIf(LOC_Int_Pay_Wx_para_Only_me = 1, True, False)
        txtsub_mchid.Text = WxPayConfig.SUB_MCHID
        chkhyk_use.Checked = IIf(WxPayConfig.LOA_Int_Wx_hyk_use = 1, True, False)
        txtwxhyk_appid.Text = WxPayConfig.Wxhyk_APPID
        txtappsecret.Text = WxPayConfig.APPSECRET
        cmbhylb.Text = WxPayConfig.WXHYK_ACTIVE_DEFAULT_HYLB
        txtjfs.Text = WxPayConfig.WXHYK_ACTIVE_DEFAULT_JFS.ToString
        txthttp.Text = WxPayConfig.LOA_Str_Wx_http
        chkzs_hyk.Checked = IIf(WxPayConfig.LOA_Int_Wx_Sale_Zs_Hyk = 1, True, False)
        txtzs_hyk_cardid.Text = WxPayConfig.LOA_Str_Wx_Sale_Zs_Hyk_Card_id
        chkzs_cash.Checked = IIf(WxPayConfig.LOA_Int_Wx_Sale_Zs_cash = 1, True, False)
        txtcash_je1.Text = WxPayConfig.LOA_Sng_Wx_Sale_Zs_cash_Je_1.ToString
        txtcash_cardid1.Text = WxPayConfig.LOA_Str_Wx_Sale_Zs_cash_Card_id_1
        txtcash_je2.Text = WxPayConfig.LOA_Sng_Wx_Sale_Zs_cash_Je_2.ToString
        txtcash_cardid2.Text = WxPayConfig.LOA_Str_Wx_Sale_Zs_cash_Card_id_2
        ' The status checks only that APPID, MCHID and KEY are non-empty. None of these three is
        ' edited on this form, so saving here cannot change the status.
        If WxPayConfig.APPID = "" Or WxPayConfig.MCHID = "" Or WxPayConfig.KEY = "" Then
            lbstate.Text = "支付参数：没有读取到，扫码支付时将提示参数没有设置。"
            lbstate.ForeColor = Color.Red
        Else
            lbstate.Text = "支付参数：已读取。"
            lbstate.ForeColor = Color.Green
        End If
    End Sub

    Private Sub Btnsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnsave.Click
        ' The numeric check must come first, because Save converts these three texts with
        ' CInt(Val()) and CDec, and CDec throws on text that is not a number.
        If Not IsNumeric(txtjfs.Text) Or Not IsNumeric(txtcash_je1.Text) Or Not IsNumeric(txtcash_je2.Text) Then
            MessageBox.Show("赠送积分数和消费金额要求是数值！", "提示")
            Exit Sub
        End If
        Call Save()
        MessageBox.Show("保存成功！")
    End Sub

    Private Sub Save()
        WxPayConfig.SUB_MCHID = txtsub_mchid.Text.Trim
        LOC_Int_Pay_Wx_para_Only_me = IIf(chkonly_me.Checked, 1, 0)
        WxPayConfig.LOA_Int_Wx_hyk_use = IIf(chkhyk_use.Checked, 1, 0)
        WxPayConfig.Wxhyk_APPID = txtwxhyk_appid.Text.Trim
        WxPayConfig.APPSECRET = txtappsecret.Text.Trim
        WxPayConfig.WXHYK_ACTIVE_DEFAULT_HYLB = cmbhylb.Text
        ' Val keeps the numeric value and CInt rounds it, so 10.6 is saved as 11 points.
        WxPayConfig.WXHYK_ACTIVE_DEFAULT_JFS = CInt(Val(txtjfs.Text))
        WxPayConfig.LOA_Str_Wx_http = txthttp.Text.Trim
        WxPayConfig.LOA_Int_Wx_Sale_Zs_Hyk = IIf(chkzs_hyk.Checked, 1, 0)
        WxPayConfig.LOA_Str_Wx_Sale_Zs_Hyk_Card_id = txtzs_hyk_cardid.Text.Trim
        WxPayConfig.LOA_Int_Wx_Sale_Zs_cash = IIf(chkzs_cash.Checked, 1, 0)
        ' These amounts are converted with CDec and not rounded, so 12.50 keeps its decimals.
        WxPayConfig.LOA_Sng_Wx_Sale_Zs_cash_Je_1 = CDec(txtcash_je1.Text)
        WxPayConfig.LOA_Str_Wx_Sale_Zs_cash_Card_id_1 = txtcash_cardid1.Text.Trim
        WxPayConfig.LOA_Sng_Wx_Sale_Zs_cash_Je_2 = CDec(txtcash_je2.Text)
        WxPayConfig.LOA_Str_Wx_Sale_Zs_cash_Card_id_2 = txtcash_cardid2.Text.Trim
        ' The system settings are always written. When 只用于本机 is checked, write_gsxx also runs, so
        ' the local copy is written as well.
        Call Write_sysinfo()
        If LOC_Int_Pay_Wx_para_Only_me = 1 Then Call write_gsxx()
    End Sub
End Class
