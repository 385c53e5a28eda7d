' Fills the retail settings form from stored setting variables when it loads, and writes them back
' through Save when the save button is clicked. The load handler turns each stored value into
' control state: check boxes, paired radio buttons, number boxes and combo boxes. Nine
' payment-method combos and three cash-drawer combos are filled through Fill_JSFS. The shortcut,
' display-mode and display-text combos are hosted inside the dgv grid after Dgv_Init and Dgv_Load
' run. Option Compare Text makes the "=" and Select Case string tests below case-insensitive.
Option Compare Text
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Math
Imports Newtonsoft.json
Imports System.Drawing.Printing
Partial Public Class frmset_LS
    Inherits System.Windows.Forms.Form

    Private Sub frmset_LS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Each radio pair reads its setting the same way: 1 selects the first button and any other
        ' value, including 0, selects the second, so one button of the pair is always checked.
        If LOC_Int_QTLS_Disp_Kcsl_ALLCK = 1 Then
            optQTLS_Disp_Kcsl_ALLCK.Checked = True
        Else
            optQTLS_Disp_Kcsl_LSCK.Checked = True
        End If
        If Loc_Int_UcDoc_Disp_Mode = 1 Then
            optUcDoc_Disp_Mode_1.Checked = True
        Else
            optUcDoc_Disp_Mode_0.Checked = True
        End If
        ' These assignments convert a number to Boolean, so 0 leaves the box unchecked and any
        ' nonzero value, not just 1, checks it.
        chkqtls_chck.Checked = LOC_Int_QTLS_chck
        chkqtls_chgdj.Checked = LOC_Int_QTLS_chgdj
        chkqtls_skip_num.Checked = LOC_Int_QTLS_skip_num
        chkqtls_TH_LSD.Checked = LOC_Int_QTLS_TH_LSD
        chkqtls_hy_backinput.Checked = LOC_Int_QTLS_hy_backinput
        chkqtls_ssje.Checked = LOC_Int_QTLS_ssje
        ' NumericUpDown.Value throws ArgumentOutOfRangeException if the stored number lies outside
        ' the control's Minimum to Maximum range, so saved values must stay within the designer
        ' limits.
        nudqtls_ssje_ss.Value = LOA_Sng_QTLS_ssje_ss
        nudqtls_zlTOhyk_Max_Je.Value = LOA_Sng_QTLS_zlTOhyk_Max_Je
        ' Only the exact text "手工录入" (manual entry) clears this box; any other value, including an
        ' empty string, checks it.
        If LOC_Str_Qtls_hykh_input_mode = "手工录入" Then
            chkqtls_hykh_input_mode.Checked = False
        Else
            chkqtls_hykh_input_mode.Checked = True
        End If
        nudQtls_hykh_input_time.Value = LOC_Int_Qtls_hykh_input_time
        chkqtls_useywy.Checked = LOA_Int_QTLS_useywy
        chkqtls_spje_jd.Checked = LOC_Int_QTLS_spje_jd
        chkqtls_nodisp_zerokc.Checked = LOC_Int_QTLS_nodisp_zerokc
        chkqtls_disppic.Checked = LOC_Int_QTLS_disppic
        chkqtls_thtoxs.Checked = LOA_Int_QTLS_thtoxs
        chkqtls_kx_pass.Checked = LOC_Int_QTLS_kx_pass
        chkqtls_jygq_exit_prompt.Checked = LOC_Int_QTLS_jygq_exit_prompt
        chkqtls_hykh_find.Checked = LOC_Int_QTLS_HYKH_find
        chkqtls_disp_kcsl.Checked = LOC_Int_QTLS_Disp_Kcsl
        nudqtls_mrlszk.Value = LOC_Sng_mrlszk  ' 默认零售折扣

        ' 金额小数点保留位数
        cmbqtljje_xsd_dp.Items.Clear()
        ' The items are format patterns for 0 to 4 decimal places; the stored pattern is then
        ' matched by setting Text rather than an index.
        cmbqtljje_xsd_dp.Items.Add("0")
        cmbqtljje_xsd_dp.Items.Add("0.0")
        cmbqtljje_xsd_dp.Items.Add("0.00")
        cmbqtljje_xsd_dp.Items.Add("0.000")
        cmbqtljje_xsd_dp.Items.Add("0.0000")
        cmbqtljje_xsd_dp.Text = LOA_Str_qtljje_xsd_DP

        cmbqtljje_xsd_45.Items.Clear()
        ' The item texts state each rounding rule, and the stored value must equal one of them to
        ' be selected. For example, a fractional part of 0.45 yuan becomes 0.5 under the third and
        ' fourth rules, and is dropped under the fifth.
        cmbqtljje_xsd_45.Items.Add("四舍五入")
        cmbqtljje_xsd_45.Items.Add("舍弃")
        cmbqtljje_xsd_45.Items.Add("0<=金额<0.3元舍弃，0.3<=金额<0.7元进到0.5元，0.7<=金额<1元进到1元")
        cmbqtljje_xsd_45.Items.Add("0<=金额<0.24元舍弃，0.25<=金额<0.74元进到0.5元，0.75<=金额<1元进到1元")
        cmbqtljje_xsd_45.Items.Add("0<=金额<=0.49元舍弃，0.50<=金额<1元进到1元")
        cmbqtljje_xsd_45.Items.Add("0<=金额<=0.49元舍弃，0.50<=金额<1元进到0.5元")
        cmbqtljje_xsd_45.Text = LOA_Str_qtljje_xsd_45
        cmbqtls_hyczk_jsfs.Items.Clear()
        cmbqtls_hyczk_jsfs.Items.Add("使用会员卡结算，从卡里扣款")
        cmbqtls_hyczk_jsfs.Items.Add("使用现金结算，不从卡里扣款")
        cmbqtls_hyczk_jsfs.Text = LOA_Str_Hyczk_Jsfs

        ' Every member-info box is checked when its keyword appears anywhere in one stored string,
        ' so "姓名,手机" checks name and phone only. String.IndexOf is not affected by Option Compare
        ' Text, and a Nothing string would throw here.
        chkdisp_hy_xm.Checked = IIf((Loc_Str_QTLS_Disp_Hyxx.IndexOf("姓名") < 0), False, True)
        chkdisp_hy_csrq.Checked = IIf((Loc_Str_QTLS_Disp_Hyxx.IndexOf("出生日期") < 0), False, True)
        chkdisp_hy_kyjf.Checked = IIf((Loc_Str_QTLS_Disp_Hyxx.IndexOf("可用积分") < 0), False, True)
        chkdisp_hy_knye.Checked = IIf((Loc_Str_QTLS_Disp_Hyxx.IndexOf("卡内余额") < 0), False, True)
        chkdisp_hy_sj.Checked = IIf((Loc_Str_QTLS_Disp_Hyxx.IndexOf("手机") < 0), False, True)
        chkdisp_hy_lxdh.Checked = IIf((Loc_Str_QTLS_Disp_Hyxx.IndexOf("联系电话") < 0), False, True)
        chkdisp_hy_xfljje.Checked = IIf((Loc_Str_QTLS_Disp_Hyxx.IndexOf("消费累计金额") < 0), False, True)
        chkdisp_hy_hylb.Checked = IIf((Loc_Str_QTLS_Disp_Hyxx.IndexOf("会员类别") < 0), False, True)
        chkdisp_hy_xsyh.Checked = IIf((Loc_Str_QTLS_Disp_Hyxx.IndexOf("享受会员优惠") < 0), False, True)
        chkdisp_hy_dz.Checked = IIf((Loc_Str_QTLS_Disp_Hyxx.IndexOf("地址") < 0), False, True)

        ' Values other than "不变" and "结算按钮", including an empty string, fall through to the third
        ' option.
        Select Case Loc_Str_QTLS_Bhtm_Enter_Proc
            Case "不变"
                optBhtm_Enter_Proc_nochang.Checked = True
            Case "结算按钮"
                optBhtm_Enter_Proc_jsbtn.Checked = True
            Case Else
                optBhtm_Enter_Proc_jsfrm.Checked = True
        End Select
        TxtWindow_Text.Text = Loc_Str_QTLS_Window_Text

        ' Unlike the earlier check boxes, these require exactly 1; 2 or -1 leave the box
        ' unchecked.
        ChkSampSP_HB.Checked = IIf(LOC_Int_QTLS_Input_SampSp_HB = 1, True, False)
        ChkQTLS_Prn_SampSp_HB.Checked = IIf(LOC_Int_QTLS_Prn_SampSp_HB = 1, True, False)

        CHK_FDJG_Use.Checked = IIf(LOA_Int_FDJG_Use = 1, True, False)
        Chk_HY_QK.Checked = IIf(LOA_Int_HY_QK = 1, True, False) '分店会员清卡

        ' Runs before the three combo boxes are added to dgv.Controls; adding a control to another
        ' Controls collection moves it out of its previous parent, so they end up drawn inside the
        ' grid.
        Call Dgv_Init()
        Call Dgv_Load()

        dgv.Controls.Add(CmbShortCutKeys)
        dgv.Controls.Add(CmbDispMode)
        dgv.Controls.Add(CmbDispText)

        Dim I As Integer
        CmbShortCutKeys.Items.Clear()

        ' The blank first item lets a row have no shortcut. The list ends with 72 entries: 8 fixed
        ' keys, F1 to F12, and Alt and Ctrl with each letter.
        CmbShortCutKeys.Items.Add("")
        CmbShortCutKeys.Items.Add("+")
        CmbShortCutKeys.Items.Add("-")
        CmbShortCutKeys.Items.Add("*")
        CmbShortCutKeys.Items.Add("/")
        CmbShortCutKeys.Items.Add("\")
        CmbShortCutKeys.Items.Add("=")
        CmbShortCutKeys.Items.Add("空格")

        For I = 1 To 12
            CmbShortCutKeys.Items.Add("F" & I.ToString)
        Next

        ' Asc("A") to Asc("Z") runs 65 to 90, one entry per capital letter.
        For I = Asc("A") To Asc("Z")
            CmbShortCutKeys.Items.Add("Alt + " + Chr(I))
        Next I

        For I = Asc("A") To Asc("Z")
            CmbShortCutKeys.Items.Add("Ctrl + " + Chr(I))
        Next I

        CmbDispMode.Items.Clear()
        CmbDispMode.Items.Add("按钮")
        CmbDispMode.Items.Add("功能列表")
        ' CmbDispText is only cleared here; nothing in this handler adds items to it.
        CmbDispText.Items.Clear()

        ChkDisp_DJBZ.Checked = IIf(LOA_Int_Disp_DJBZ = 0, False, True)
        ChkDisp_GGXX.Checked = IIf(LOA_Int_Disp_GGXX = 0, False, True)
        TxtGGXX.Text = LOA_Str_GGXX
        NUDFun_Btn_Width.Value = LOC_Int_Qtls_Fun_Btn_Width
        NUDFun_Btn_Heigh.Value = LOC_Int_Qtls_Fun_Btn_Heigh

        NUDFun_Btn_TouchScreen_Width.Value = LOC_Int_Qtls_Fun_Btn_TouchScreen_Width
        NUDFun_Btn_TouchScreen_Heigh.Value = LOC_Int_Qtls_Fun_Btn_TouchScreen_Heigh


        ' Each payment combo gets the same steps. Fill_JSFS fills it, a blank item is appended so
        ' the slot can be left empty, and then the stored value is applied. Only slot 1 of each
        ' group falls back to "现金" (cash) when that value is blank.
        Call Fill_JSFS(CmbJsfs_Mode_NoHy_1, "", False)
        CmbJsfs_Mode_NoHy_1.Items.Add("")
        CmbJsfs_Mode_NoHy_1.Text = LOC_Str_Qtls_Jsfs_Mode_NoHY_1
        If CmbJsfs_Mode_NoHy_1.Text = "" Then CmbJsfs_Mode_NoHy_1.Text = "现金"

        Call Fill_JSFS(CmbJsfs_Mode_NoHy_2, "", False)
        CmbJsfs_Mode_NoHy_2.Items.Add("")
        CmbJsfs_Mode_NoHy_2.Text = LOC_Str_Qtls_Jsfs_Mode_NoHY_2

        Call Fill_JSFS(CmbJsfs_Mode_NoHy_3, "", False)
        CmbJsfs_Mode_NoHy_3.Items.Add("")
        CmbJsfs_Mode_NoHy_3.Text = LOC_Str_Qtls_Jsfs_Mode_NoHY_3

        Call Fill_JSFS(CmbJsfs_Mode_Hy_NoEnjoy_1, "", False)
        CmbJsfs_Mode_Hy_NoEnjoy_1.Items.Add("")
        CmbJsfs_Mode_Hy_NoEnjoy_1.Text = LOC_Str_Qtls_Jsfs_Mode_HY_NoEnjoy_1
        If CmbJsfs_Mode_Hy_NoEnjoy_1.Text = "" Then CmbJsfs_Mode_Hy_NoEnjoy_1.Text = "现金"

        Call Fill_JSFS(CmbJsfs_Mode_Hy_NoEnjoy_2, "", False)
        CmbJsfs_Mode_Hy_NoEnjoy_2.Items.Add("")
        CmbJsfs_Mode_Hy_NoEnjoy_2.Text = LOC_Str_Qtls_Jsfs_Mode_HY_NoEnjoy_2

        Call Fill_JSFS(CmbJsfs_Mode_Hy_NoEnjoy_3, "", False)
        CmbJsfs_Mode_Hy_NoEnjoy_3.Items.Add("")
        CmbJsfs_Mode_Hy_NoEnjoy_3.Text = LOC_Str_Qtls_Jsfs_Mode_HY_NoEnjoy_3

        Call Fill_JSFS(CmbJsfs_Mode_Hy_Enjoy_1, "", False)
        CmbJsfs_Mode_Hy_Enjoy_1.Items.Add("")
        CmbJsfs_Mode_Hy_Enjoy_1.Text = LOC_Str_Qtls_Jsfs_Mode_HY_Enjoy_1
        If CmbJsfs_Mode_Hy_Enjoy_1.Text = "" Then CmbJsfs_Mode_Hy_Enjoy_1.Text = "现金"

        Call Fill_JSFS(CmbJsfs_Mode_Hy_Enjoy_2, "", False)
        CmbJsfs_Mode_Hy_Enjoy_2.Items.Add("")
        CmbJsfs_Mode_Hy_Enjoy_2.Text = LOC_Str_Qtls_Jsfs_Mode_HY_Enjoy_2

        Call Fill_JSFS(CmbJsfs_Mode_Hy_Enjoy_3, "", False)
        CmbJsfs_Mode_Hy_Enjoy_3.Items.Add("")
        CmbJsfs_Mode_Hy_Enjoy_3.Text = LOC_Str_Qtls_Jsfs_Mode_HY_Enjoy_3
        NudZL_HySale_ZLJE.Value = LOC_Sng_Qtls_ZL_HySale_ZLJe
        CHKZL_HySale_Mode_ToHyk.Checked = IIf(LOC_Int_Qtls_ZL_HySale_ToHYK = 1, True, False)

        CHKQtls_Empty_jywc.Checked = IIf(LOC_Int_Qtls_Empty_jywc = 1, True, False)
        ' Runs on all nine settlement combos, after their Text has already been set from the
        ' stored values.
        Call Cmb_Del_WxdjjWxZfb_hyjf_ic(CmbJsfs_Mode_NoHy_1)
        Call Cmb_Del_WxdjjWxZfb_hyjf_ic(CmbJsfs_Mode_NoHy_2)
        Call Cmb_Del_WxdjjWxZfb_hyjf_ic(CmbJsfs_Mode_NoHy_3)

        Call Cmb_Del_WxdjjWxZfb_hyjf_ic(CmbJsfs_Mode_Hy_NoEnjoy_1)
        Call Cmb_Del_WxdjjWxZfb_hyjf_ic(CmbJsfs_Mode_Hy_NoEnjoy_2)
        Call Cmb_Del_WxdjjWxZfb_hyjf_ic(CmbJsfs_Mode_Hy_NoEnjoy_3)

        Call Cmb_Del_WxdjjWxZfb_hyjf_ic(CmbJsfs_Mode_Hy_Enjoy_1)
        Call Cmb_Del_WxdjjWxZfb_hyjf_ic(CmbJsfs_Mode_Hy_Enjoy_2)
        Call Cmb_Del_WxdjjWxZfb_hyjf_ic(CmbJsfs_Mode_Hy_Enjoy_3)


        cmbqtls_zl_input.Items.Clear()
        cmbqtls_zl_input.Items.Add("找零窗口需要先关闭才可以录入商品")
        cmbqtls_zl_input.Items.Add("找零窗口上可以直接录入商品")
        ' Only 1 chooses direct item entry on the change window; 0 or any other value requires
        ' closing it first.
        Select Case LOC_Int_qtls_ZL_input
            Case 1
                cmbqtls_zl_input.Text = "找零窗口上可以直接录入商品"
            Case Else
                cmbqtls_zl_input.Text = "找零窗口需要先关闭才可以录入商品"
        End Select

        ChkSound_Use.Checked = IIf(Loc_Int_Sound_Use = 1, True, False)
        txtSoundFileName_input.Text = Loc_Str_SoundFileName_SP_Input
        txtSoundFileName_NoFind.Text = Loc_Str_SoundFileName_SP_NoFind
        txtSoundFileName_opencash.Text = Loc_Str_SoundFileName_OpenCash
        txtSoundFileName_jywc.Text = Loc_Str_SoundFileName_Qtls_Jywc

        '    会员相关提示的语音字符串
        txtSoundText_Hy_input_hykh.Text = Loc_Str_Soundext_Hy_input_hykh
        txtSoundText_Hy_input_pass.Text = Loc_Str_Soundext_Hy_input_pass
        txtSoundText_Hy_input_pass_err.Text = Loc_Str_Soundext_Hy_input_pass_err
        txtSoundText_Hy_chgpass_1th.Text = Loc_Str_Soundext_Hy_chgpass_1th
        txtSoundText_Hy_chgpass_2th.Text = Loc_Str_Soundext_Hy_chgpass_2th
        txtSoundText_Hy_2th_pass_no_samp.Text = Loc_Str_Soundext_Hy_2th_pass_no_samp
        txtSoundText_Hy_chgpass_success.Text = Loc_Str_Soundext_Hy_chgpass_success

        ChkQTLS_RePrn_OnlyCurStoreName.Checked = IIf(Loc_Int_QTLS_RePrn_OnlyCurStoreName = 1, True, False)

        chkQtLS_Color_Black.Checked = IIf(LOC_Int_QtLS_Color_Black = 1, True, False)
        ' The integer is shown as plain text, so the text box holds whatever digits the setting
        ' contains.
        TxtTouchScreen_Max_Disp_RecNum.Text = LOC_Int_TouchScreen_Max_Disp_RecNum.ToString

        chkJsfs_OpenCash_Use.Checked = IIf(LOC_Int_Qtls_Jsfs_OpenCash_Use = 1, True, False)

        ' These three cash-drawer combos follow the payment-combo steps, but none gets a "现金"
        ' default; a blank stored value leaves them blank.
        Call Fill_JSFS(CmbJsfs_OpenCash_1, "", False)
        CmbJsfs_OpenCash_1.Items.Add("")
        CmbJsfs_OpenCash_1.Text = LOC_Str_Qtls_Jsfs_OpenCash_1
        If CmbJsfs_OpenCash_1.Text = "" Then CmbJsfs_OpenCash_1.Text = ""

        Call Fill_JSFS(CmbJsfs_OpenCash_2, "", False)
        CmbJsfs_OpenCash_2.Items.Add("")
        CmbJsfs_OpenCash_2.Text = LOC_Str_Qtls_Jsfs_OpenCash_2
        If CmbJsfs_OpenCash_2.Text = "" Then CmbJsfs_OpenCash_2.Text = ""

        Call Fill_JSFS(CmbJsfs_OpenCash_3, "", False)
        CmbJsfs_OpenCash_3.Items.Add("")
        CmbJsfs_OpenCash_3.Text = LOC_Str_Qtls_Jsfs_OpenCash_3
        If CmbJsfs_OpenCash_3.Text = "" Then CmbJsfs_OpenCash_3.Text = ""
    End Sub

    Private Sub Btnsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnsave.Click
        ' The confirmation appears only when Save returns True; on False this handler shows
        ' nothing.
        If Save() Then
            MessageBox.Show("保存完成！")
        End If
    End Sub

End Class
