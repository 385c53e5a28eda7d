Option Compare Text

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmset_LS
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Btnsave As System.Windows.Forms.Button
    Friend WithEvents LBmain As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents chkqtls_chck As System.Windows.Forms.CheckBox
    Friend WithEvents chkqtls_nodisp_zerokc As System.Windows.Forms.CheckBox
    Friend WithEvents chkqtls_disppic As System.Windows.Forms.CheckBox
    Friend WithEvents chkqtls_kx_pass As System.Windows.Forms.CheckBox
    Friend WithEvents chkqtls_jygq_exit_prompt As System.Windows.Forms.CheckBox
    Friend WithEvents chkqtls_thtoxs As System.Windows.Forms.CheckBox
    Friend WithEvents chkqtls_chgdj As System.Windows.Forms.CheckBox
    Friend WithEvents chkqtls_hykh_find As System.Windows.Forms.CheckBox
    Friend WithEvents chkqtls_hy_backinput As System.Windows.Forms.CheckBox
    Friend WithEvents chkqtls_ssje As System.Windows.Forms.CheckBox
    Friend WithEvents chkqtls_useywy As System.Windows.Forms.CheckBox
    Friend WithEvents chkqtls_skip_num As System.Windows.Forms.CheckBox
    Friend WithEvents chkqtls_spje_jd As System.Windows.Forms.CheckBox
    Friend WithEvents chkqtls_hykh_input_mode As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbqtljje_xsd_dp As System.Windows.Forms.ComboBox
    Friend WithEvents cmbqtljje_xsd_45 As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbqtls_hyczk_jsfs As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents nudqtls_ssje_ss As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudQtls_hykh_input_time As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudqtls_mrlszk As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkdisp_hy_knye As System.Windows.Forms.CheckBox
    Friend WithEvents chkdisp_hy_xfljje As System.Windows.Forms.CheckBox
    Friend WithEvents chkdisp_hy_hylb As System.Windows.Forms.CheckBox
    Friend WithEvents chkdisp_hy_csrq As System.Windows.Forms.CheckBox
    Friend WithEvents chkdisp_hy_lxdh As System.Windows.Forms.CheckBox
    Friend WithEvents chkdisp_hy_sj As System.Windows.Forms.CheckBox
    Friend WithEvents chkdisp_hy_dz As System.Windows.Forms.CheckBox
    Friend WithEvents chkdisp_hy_kyjf As System.Windows.Forms.CheckBox
    Friend WithEvents chkdisp_hy_xm As System.Windows.Forms.CheckBox
    Friend WithEvents chkdisp_hy_xsyh As System.Windows.Forms.CheckBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents optBhtm_Enter_Proc_nochang As System.Windows.Forms.RadioButton
    Friend WithEvents optBhtm_Enter_Proc_jsbtn As System.Windows.Forms.RadioButton
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents TxtWindow_Text As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ChkSampSP_HB As System.Windows.Forms.CheckBox
    Friend WithEvents optBhtm_Enter_Proc_jsfrm As System.Windows.Forms.RadioButton
    Friend WithEvents CHK_FDJG_Use As System.Windows.Forms.CheckBox
    Friend WithEvents Btnhelp_FDJG_Use As System.Windows.Forms.Button
    Friend WithEvents Btnhelp_HY_QK As System.Windows.Forms.Button
    Friend WithEvents Chk_HY_QK As System.Windows.Forms.CheckBox
    Friend WithEvents ChkDisp_DJBZ As System.Windows.Forms.CheckBox
    Friend WithEvents dgv As System.Windows.Forms.DataGridView
    Friend WithEvents ChkDisp_GGXX As System.Windows.Forms.CheckBox
    Friend WithEvents TxtGGXX As System.Windows.Forms.TextBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents NUDFun_Btn_Heigh As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents NUDFun_Btn_Width As System.Windows.Forms.NumericUpDown
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents CmbJsfs_Mode_NoHy_1 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbJsfs_Mode_NoHy_3 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbJsfs_Mode_NoHy_2 As System.Windows.Forms.ComboBox
    Friend WithEvents NudZL_HySale_ZLJE As System.Windows.Forms.NumericUpDown
    Friend WithEvents CmbJsfs_Mode_Hy_Enjoy_3 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbJsfs_Mode_Hy_Enjoy_2 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbJsfs_Mode_Hy_Enjoy_1 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbJsfs_Mode_Hy_NoEnjoy_3 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbJsfs_Mode_Hy_NoEnjoy_2 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbJsfs_Mode_Hy_NoEnjoy_1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents CHKQtls_Empty_jywc As System.Windows.Forms.CheckBox
    Friend WithEvents CHKZL_HySale_Mode_ToHyk As System.Windows.Forms.CheckBox
    Friend WithEvents chkqtls_TH_LSD As System.Windows.Forms.CheckBox
    Friend WithEvents cmbqtls_zl_input As System.Windows.Forms.ComboBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents ChkQTLS_Prn_SampSp_HB As System.Windows.Forms.CheckBox
    Friend WithEvents nudqtls_zlTOhyk_Max_Je As System.Windows.Forms.NumericUpDown
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents btntest_NoFind As System.Windows.Forms.Button
    Friend WithEvents btntest_input As System.Windows.Forms.Button
    Friend WithEvents btntest_opencash As System.Windows.Forms.Button
    Friend WithEvents btntest_jywc As System.Windows.Forms.Button
    Friend WithEvents btnselect_NoFind As System.Windows.Forms.Button
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtSoundFileName_NoFind As System.Windows.Forms.TextBox
    Friend WithEvents btnselect_jywc As System.Windows.Forms.Button
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtSoundFileName_jywc As System.Windows.Forms.TextBox
    Friend WithEvents btnselect_opencash As System.Windows.Forms.Button
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txtSoundFileName_opencash As System.Windows.Forms.TextBox
    Friend WithEvents btnselect_input As System.Windows.Forms.Button
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtSoundFileName_input As System.Windows.Forms.TextBox
    Friend WithEvents ChkQTLS_RePrn_OnlyCurStoreName As System.Windows.Forms.CheckBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents chkqtls_disp_kcsl As System.Windows.Forms.CheckBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents BtnSoundText_Hy_input_hykh As System.Windows.Forms.Button
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents txtSoundText_Hy_input_hykh As System.Windows.Forms.TextBox
    Friend WithEvents BtnSoundText_Hy_chgpass_2th As System.Windows.Forms.Button
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents txtSoundText_Hy_chgpass_2th As System.Windows.Forms.TextBox
    Friend WithEvents BtnSoundText_Hy_chgpass_1th As System.Windows.Forms.Button
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents txtSoundText_Hy_chgpass_1th As System.Windows.Forms.TextBox
    Friend WithEvents BtnSoundText_Hy_2th_pass_no_samp As System.Windows.Forms.Button
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents txtSoundText_Hy_2th_pass_no_samp As System.Windows.Forms.TextBox
    Friend WithEvents BtnSoundText_Hy_input_pass As System.Windows.Forms.Button
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents txtSoundText_Hy_input_pass As System.Windows.Forms.TextBox
    Friend WithEvents ChkSound_Use As System.Windows.Forms.CheckBox
    Friend WithEvents BtnSoundText_Hy_chgpass_success As System.Windows.Forms.Button
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents txtSoundText_Hy_chgpass_success As System.Windows.Forms.TextBox
    Friend WithEvents BtnSoundText_Hy_input_pass_err As System.Windows.Forms.Button
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents txtSoundText_Hy_input_pass_err As System.Windows.Forms.TextBox
    Friend WithEvents chkQtLS_Color_Black As System.Windows.Forms.CheckBox
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents optUcDoc_Disp_Mode_1 As System.Windows.Forms.RadioButton
    Friend WithEvents optUcDoc_Disp_Mode_0 As System.Windows.Forms.RadioButton
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents optQTLS_Disp_Kcsl_LSCK As System.Windows.Forms.RadioButton
    Friend WithEvents optQTLS_Disp_Kcsl_ALLCK As System.Windows.Forms.RadioButton
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents TxtTouchScreen_Max_Disp_RecNum As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents NUDFun_Btn_TouchScreen_Heigh As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents NUDFun_Btn_TouchScreen_Width As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents CmbJsfs_OpenCash_3 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbJsfs_OpenCash_2 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbJsfs_OpenCash_1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents chkJsfs_OpenCash_Use As System.Windows.Forms.CheckBox
End Class
