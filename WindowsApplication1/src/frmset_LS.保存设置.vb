' Copies the settings dialog's control values into shared variables and then persists them, and
' wires two help buttons to fixed help topics. Save validates the first payment slot of each of
' three groups, calls write_LS_ButtonAndMenu, copies the remaining controls, and calls write_gsxx
' and Write_sysinfo last. Check boxes become 1 or 0, combo and text boxes are copied as text, and
' numeric up-downs are converted. Option Compare Text makes every string comparison in the file
' case-insensitive, including the empty-text checks and the combo text match.
Option Compare Text
Imports WindowsApplication1.MyProg.Mdl_公共子程序
Imports System.Windows.Forms.ListView
Partial Public Class frmset_LS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies the dialog's controls into the shared settings variables, then calls write_gsxx and
    ''' Write_sysinfo. Returns True only when every step finishes. Returns False, with the cursor
    ''' restored, when a first payment slot is empty, when write_LS_ButtonAndMenu reports failure,
    ''' or when any exception is thrown. An exception shows its message.
    ''' </summary>
    Private Function Save() As Boolean
        ' Every conversion and write below sits inside this Try, so any thrown exception, such as
        ' an overflow, ends in the Catch with the cursor reset and False returned.
        Try
            ' This flag is assigned before the checks below, so it keeps its new value even when
            ' Save then returns False.
            LOC_Int_QTLS_Disp_Kcsl_ALLCK = IIf(optQTLS_Disp_Kcsl_ALLCK.Checked, 1, 0)

            ' Only slot 1 of each group is required, while slots 2 and 3 may stay empty. The
            ' groups are tested in this order, so the first empty one gets the focus and the
            ' message.
            If CmbJsfs_Mode_NoHy_1.Text = "" Then
                MessageBox.Show("至少需要一种结算方式！")
                CmbJsfs_Mode_NoHy_1.Focus()
                Return False
            End If

            If CmbJsfs_Mode_Hy_NoEnjoy_1.Text = "" Then
                MessageBox.Show("至少需要一种结算方式！")
                CmbJsfs_Mode_Hy_NoEnjoy_1.Focus()
                Return False
            End If

            If CmbJsfs_Mode_Hy_Enjoy_1.Text = "" Then
                MessageBox.Show("至少需要一种结算方式！")
                CmbJsfs_Mode_Hy_Enjoy_1.Focus()
                Return False
            End If

            ' The wait cursor is set only after validation, so the three early returns above have
            ' no cursor to restore.
            Me.Cursor = Cursors.WaitCursor

            ' This runs before the remaining settings are copied, so on failure none of the
            ' variables below change and neither write call runs.
            If write_LS_ButtonAndMenu() = False Then
                Me.Cursor = Cursors.Default
                Return False
            End If

            LOC_Int_QTLS_chck = IIf(chkqtls_chck.Checked, 1, 0)
            LOC_Int_QTLS_chgdj = IIf(chkqtls_chgdj.Checked, 1, 0)
            LOC_Int_QTLS_skip_num = IIf(chkqtls_skip_num.Checked, 1, 0)
            LOC_Int_QTLS_TH_LSD = IIf(chkqtls_TH_LSD.Checked, 1, 0)
            LOC_Int_QTLS_hy_backinput = IIf(chkqtls_hy_backinput.Checked, 1, 0)
            LOC_Int_QTLS_ssje = IIf(chkqtls_ssje.Checked, 1, 0)
            LOA_Sng_QTLS_ssje_ss = Convert.ToSingle(nudqtls_ssje_ss.Value)
            ' The mode is stored as one of two fixed strings: unchecked stores the manual-entry
            ' text and checked stores the card-swipe text.
            If chkqtls_hykh_input_mode.Checked = False Then
                LOC_Str_Qtls_hykh_input_mode = "手工录入"
            Else
                LOC_Str_Qtls_hykh_input_mode = "刷卡录入"
            End If
            ' Convert.ToInt32 on a Decimal rounds to the nearest integer, with halves going to the
            ' even neighbour, so 2.5 becomes 2 and 3.5 becomes 4. The same applies to the button
            ' sizes below.
            LOC_Int_Qtls_hykh_input_time = Convert.ToInt32(nudQtls_hykh_input_time.Value)

            LOA_Int_QTLS_useywy = IIf(chkqtls_useywy.Checked, 1, 0)
            LOC_Int_QTLS_spje_jd = IIf(chkqtls_spje_jd.Checked, 1, 0)
            LOC_Int_QTLS_nodisp_zerokc = IIf(chkqtls_nodisp_zerokc.Checked, 1, 0)
            LOC_Int_QTLS_disppic = IIf(chkqtls_disppic.Checked, 1, 0)
            LOA_Int_QTLS_thtoxs = IIf(chkqtls_thtoxs.Checked, 1, 0)
            LOC_Int_QTLS_kx_pass = IIf(chkqtls_kx_pass.Checked, 1, 0)
            LOC_Int_QTLS_jygq_exit_prompt = IIf(chkqtls_jygq_exit_prompt.Checked, 1, 0)

            LOC_Int_QTLS_HYKH_find = IIf(chkqtls_hykh_find.Checked, 1, 0)
            LOC_Sng_mrlszk = Convert.ToSingle(nudqtls_mrlszk.Value)
            LOA_Str_qtljje_xsd_DP = Me.cmbqtljje_xsd_dp.Text
            LOA_Str_qtljje_xsd_45 = Me.cmbqtljje_xsd_45.Text
            LOA_Str_Hyczk_Jsfs = cmbqtls_hyczk_jsfs.Text

            LOC_Int_QTLS_Disp_Kcsl = IIf(chkqtls_disp_kcsl.Checked, 1, 0)

            LOC_Int_QTLS_Input_SampSp_HB = IIf(ChkSampSP_HB.Checked, 1, 0)
            LOC_Int_QTLS_Prn_SampSp_HB = IIf(ChkQTLS_Prn_SampSp_HB.Checked, 1, 0)

            ' Builds a comma-separated list in a fixed order, with a comma after every name,
            ' including the last. For example, only name and mobile checked gives "姓名,手机,", and
            ' nothing checked gives an empty string.
            Loc_Str_QTLS_Disp_Hyxx = ""
            Loc_Str_QTLS_Disp_Hyxx = Loc_Str_QTLS_Disp_Hyxx & IIf(chkdisp_hy_xm.Checked, "姓名,", "")
            Loc_Str_QTLS_Disp_Hyxx = Loc_Str_QTLS_Disp_Hyxx & IIf(chkdisp_hy_csrq.Checked, "出生日期,", "")
            Loc_Str_QTLS_Disp_Hyxx = Loc_Str_QTLS_Disp_Hyxx & IIf(chkdisp_hy_kyjf.Checked, "可用积分,", "")
            Loc_Str_QTLS_Disp_Hyxx = Loc_Str_QTLS_Disp_Hyxx & IIf(chkdisp_hy_knye.Checked, "卡内余额,", "")
            Loc_Str_QTLS_Disp_Hyxx = Loc_Str_QTLS_Disp_Hyxx & IIf(chkdisp_hy_sj.Checked, "手机,", "")
            Loc_Str_QTLS_Disp_Hyxx = Loc_Str_QTLS_Disp_Hyxx & IIf(chkdisp_hy_lxdh.Checked, "联系电话,", "")
            Loc_Str_QTLS_Disp_Hyxx = Loc_Str_QTLS_Disp_Hyxx & IIf(chkdisp_hy_xfljje.Checked, "消费累计金额,", "")
            Loc_Str_QTLS_Disp_Hyxx = Loc_Str_QTLS_Disp_Hyxx & IIf(chkdisp_hy_hylb.Checked, "会员类别,", "")
            Loc_Str_QTLS_Disp_Hyxx = Loc_Str_QTLS_Disp_Hyxx & IIf(chkdisp_hy_xsyh.Checked, "享受会员优惠,", "")
            Loc_Str_QTLS_Disp_Hyxx = Loc_Str_QTLS_Disp_Hyxx & IIf(chkdisp_hy_dz.Checked, "地址,", "")

            ' These are three independent tests. If none of the options is checked, the variable
            ' keeps its earlier value.
            If optBhtm_Enter_Proc_nochang.Checked = True Then Loc_Str_QTLS_Bhtm_Enter_Proc = "不变"
            If optBhtm_Enter_Proc_jsbtn.Checked = True Then Loc_Str_QTLS_Bhtm_Enter_Proc = "结算钮按"
            If optBhtm_Enter_Proc_jsfrm.Checked = True Then Loc_Str_QTLS_Bhtm_Enter_Proc = "结算窗口"
            Loc_Str_QTLS_Window_Text = TxtWindow_Text.Text

            If CHK_FDJG_Use.Checked = True Then
                LOA_Int_FDJG_Use = 1
            Else
                LOA_Int_FDJG_Use = 0
            End If

            If Chk_HY_QK.Checked = True Then
                LOA_Int_HY_QK = 1
            Else
                LOA_Int_HY_QK = 0
            End If

            If ChkDisp_DJBZ.Checked = True Then
                LOA_Int_Disp_DJBZ = 1
            Else
                LOA_Int_Disp_DJBZ = 0
            End If

            If ChkDisp_GGXX.Checked = True Then
                LOA_Int_Disp_GGXX = 1
            Else
                LOA_Int_Disp_GGXX = 0
            End If
            ' The text is stored whether or not its display flag is set.
            LOA_Str_GGXX = TxtGGXX.Text

            LOC_Int_Qtls_Fun_Btn_Width = Convert.ToInt32(NUDFun_Btn_Width.Value)
            LOC_Int_Qtls_Fun_Btn_Heigh = Convert.ToInt32(NUDFun_Btn_Heigh.Value)
            LOC_Int_Qtls_Fun_Btn_TouchScreen_Width = Convert.ToInt32(NUDFun_Btn_TouchScreen_Width.Value)
            LOC_Int_Qtls_Fun_Btn_TouchScreen_Heigh = Convert.ToInt32(NUDFun_Btn_TouchScreen_Heigh.Value)

            LOC_Str_Qtls_Jsfs_Mode_NoHY_1 = CmbJsfs_Mode_NoHy_1.Text
            LOC_Str_Qtls_Jsfs_Mode_NoHY_2 = CmbJsfs_Mode_NoHy_2.Text
            LOC_Str_Qtls_Jsfs_Mode_NoHY_3 = CmbJsfs_Mode_NoHy_3.Text
            LOC_Str_Qtls_Jsfs_Mode_HY_NoEnjoy_1 = CmbJsfs_Mode_Hy_NoEnjoy_1.Text
            LOC_Str_Qtls_Jsfs_Mode_HY_NoEnjoy_2 = CmbJsfs_Mode_Hy_NoEnjoy_2.Text
            LOC_Str_Qtls_Jsfs_Mode_HY_NoEnjoy_3 = CmbJsfs_Mode_Hy_NoEnjoy_3.Text
            LOC_Str_Qtls_Jsfs_Mode_HY_Enjoy_1 = CmbJsfs_Mode_Hy_Enjoy_1.Text
            LOC_Str_Qtls_Jsfs_Mode_HY_Enjoy_2 = CmbJsfs_Mode_Hy_Enjoy_2.Text
            LOC_Str_Qtls_Jsfs_Mode_HY_Enjoy_3 = CmbJsfs_Mode_Hy_Enjoy_3.Text
            LOC_Sng_Qtls_ZL_HySale_ZLJe = CStr(NudZL_HySale_ZLJE.Value)

            LOC_Int_Qtls_ZL_HySale_ToHYK = IIf(CHKZL_HySale_Mode_ToHyk.Checked, 1, 0)
            LOC_Int_Qtls_Empty_jywc = IIf(CHKQtls_Empty_jywc.Checked, 1, 0)
            LOA_Sng_QTLS_zlTOhyk_Max_Je = Convert.ToSingle(nudqtls_zlTOhyk_Max_Je.Value)

            Dim str_TMP As String
            str_TMP = cmbqtls_zl_input.Text
            ' Only this exact combo text, compared case-insensitively, gives 1. Any other text,
            ' including empty, gives 0.
            If str_TMP = "找零窗口上可以直接录入商品" Then
                LOC_Int_qtls_ZL_input = 1
            Else
                LOC_Int_qtls_ZL_input = 0
            End If

            '统一声音设置
            Loc_Int_Sound_Use = IIf(ChkSound_Use.Checked, 1, 0)
            Loc_Str_SoundFileName_SP_Input = txtSoundFileName_input.Text
            Loc_Str_SoundFileName_SP_NoFind = txtSoundFileName_NoFind.Text
            Loc_Str_SoundFileName_OpenCash = txtSoundFileName_opencash.Text
            Loc_Str_SoundFileName_Qtls_Jywc = txtSoundFileName_jywc.Text

            Loc_Str_Soundext_Hy_input_hykh = txtSoundText_Hy_input_hykh.Text
            Loc_Str_Soundext_Hy_input_pass = txtSoundText_Hy_input_pass.Text
            Loc_Str_Soundext_Hy_input_pass_err = txtSoundText_Hy_input_pass_err.Text
            Loc_Str_Soundext_Hy_chgpass_1th = txtSoundText_Hy_chgpass_1th.Text
            Loc_Str_Soundext_Hy_chgpass_2th = txtSoundText_Hy_chgpass_2th.Text
            Loc_Str_Soundext_Hy_2th_pass_no_samp = txtSoundText_Hy_2th_pass_no_samp.Text
            Loc_Str_Soundext_Hy_chgpass_success = txtSoundText_Hy_chgpass_success.Text

            Loc_Int_QTLS_RePrn_OnlyCurStoreName = IIf(ChkQTLS_RePrn_OnlyCurStoreName.Checked, 1, 0)

            '{-------------打印默认用黑色---------------}
            LOC_Int_QtLS_Color_Black = IIf(chkQtLS_Color_Black.Checked, 1, 0)

            '{-----------------触屏参数-----------------}
            If optUcDoc_Disp_Mode_1.Checked = True Then Loc_Int_UcDoc_Disp_Mode = 1 Else Loc_Int_UcDoc_Disp_Mode = 0

            ' Text that is not numeric leaves the stored count unchanged and puts the current
            ' value back in the box. Numeric text is clamped to 10..500 and written back, so "800"
            ' becomes 500 and "3" becomes 10. CInt rounds "12.5" to 12, and a value too large for
            ' Integer throws into the Catch.
            If IsNumeric(TxtTouchScreen_Max_Disp_RecNum.Text) = False Then
                TxtTouchScreen_Max_Disp_RecNum.Text = LOC_Int_TouchScreen_Max_Disp_RecNum.ToString
            Else
                LOC_Int_TouchScreen_Max_Disp_RecNum = CInt(TxtTouchScreen_Max_Disp_RecNum.Text)
                If LOC_Int_TouchScreen_Max_Disp_RecNum > 500 Then LOC_Int_TouchScreen_Max_Disp_RecNum = 500
                If LOC_Int_TouchScreen_Max_Disp_RecNum < 10 Then LOC_Int_TouchScreen_Max_Disp_RecNum = 10
                TxtTouchScreen_Max_Disp_RecNum.Text = LOC_Int_TouchScreen_Max_Disp_RecNum.ToString
            End If

            ' The flag and all three combo texts are stored as entered. Empty slots are allowed
            ' here because nothing checks them.
            LOC_Int_Qtls_Jsfs_OpenCash_Use = IIf(chkJsfs_OpenCash_Use.Checked, 1, 0)
            LOC_Str_Qtls_Jsfs_OpenCash_1 = CmbJsfs_OpenCash_1.Text
            LOC_Str_Qtls_Jsfs_OpenCash_2 = CmbJsfs_OpenCash_2.Text
            LOC_Str_Qtls_Jsfs_OpenCash_3 = CmbJsfs_OpenCash_3.Text

            ' Both writes run only after every shared variable is set. If write_gsxx throws,
            ' Write_sysinfo is skipped and False is returned, but the shared variables already
            ' hold the new values.
            write_gsxx()
            Write_sysinfo()

            Me.Cursor = Cursors.Default
            Return True
        Catch ex As Exception
            ' The cursor is reset here as well, because an exception can occur after the wait
            ' cursor was set.
            Me.Cursor = Cursors.Default
            MessageBox.Show("保存设置失败：" & ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Each help button passes a fixed topic string to Show_Help. The two handlers differ only in
    ''' that string.
    ''' </summary>
    Private Sub Btnhelp_FDJG_Use_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btnhelp_FDJG_Use.Click
        Show_Help("门店说明")
    End Sub

    Private Sub Btnhelp_HY_QK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btnhelp_HY_QK.Click
        Show_Help("会员管理")
    End Sub

End Class
