' Shows the member settings form: pricing mode, consumption discount tiers, points rules, member
' category upgrade tiers and points rebate levels. On load, Read_sysinfo refreshes the shared LOA_
' values, then Load_Para copies them into the controls. The save button calls Save_Para and
' reports completion only when it returns True. Option Compare Text makes the Select Case string
' matches ignore case.
Option Compare Text
Partial Public Class frmset_hy
    Inherits System.Windows.Forms.Form

    Private Sub frmset_hy_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call Load_Para()
        ' The IC card page is removed after Load_Para has filled its port and baud lists, so those
        ' controls are never shown.
        TabControl1.TabPages.Remove(Me.TabPage_IC)
    End Sub
    Private Sub Btnsave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btnsave.Click
        ' No message appears when Save_Para returns False.
        If Save_Para() = True Then
            MessageBox.Show("保存完成！")
        End If
    End Sub
    ''' <summary>
    ''' Read_sysinfo must run first so the LOA_ values are current. Any exception skips all later
    ''' assignments and leaves earlier ones in place.
    ''' </summary>
    Private Sub Load_Para()
        Try
            Call Read_sysinfo()

            With Me
                ' An unmatched mode string selects no radio button, so the designer defaults
                ' remain. The two 会员价 variants differ only in the retail discount checkbox.
                Select Case LOA_Str_hyjjfs
                    Case "会员价"
                        .opthy_jjfs_hyj.Checked = True
                        .chkhy_jjfs_hyj_use_lszk.Checked = False
                    Case "会员价_零售折扣"
                        .opthy_jjfs_hyj.Checked = True
                        .chkhy_jjfs_hyj_use_lszk.Checked = True
                    Case "会员折扣"
                        .opthy_jjfs_hyzk.Checked = True
                    Case "会员类别折扣"
                        .opthy_jjfs_hylbzk.Checked = True
                    Case "商品会员类别折扣"
                        .opthy_jjfs_sphylbzk.Checked = True
                    Case "商品打折"
                        .opthy_jjfs_hyxfzk.Checked = True
                End Select


                ' Negative tier amounts show as 0, e.g. -5 gives 0. IIf evaluates both branches
                ' and returns an Object that is converted to text.
                .txthy_jjfs_hyxfzk_ljxfje0.Text = IIf(LOA_Sng_hyjj_ljxf(0) < 0, 0, LOA_Sng_hyjj_ljxf(0))
                ' A value outside the NumericUpDown's Minimum to Maximum range raises
                ' ArgumentOutOfRangeException, which is caught below.
                .Nudhy_jjfs_hyxfzk_zk0.Value = IIf(LOA_Sng_hyjj_spzk(0) < 0, 0, LOA_Sng_hyjj_spzk(0))

                .txthy_jjfs_hyxfzk_ljxfje1.Text = IIf(LOA_Sng_hyjj_ljxf(1) < 0, 0, LOA_Sng_hyjj_ljxf(1))
                .Nudhy_jjfs_hyxfzk_zk1.Value = IIf(LOA_Sng_hyjj_spzk(1) < 0, 0, LOA_Sng_hyjj_spzk(1))

                .txthy_jjfs_hyxfzk_ljxfje2.Text = IIf(LOA_Sng_hyjj_ljxf(2) < 0, 0, LOA_Sng_hyjj_ljxf(2))
                .Nudhy_jjfs_hyxfzk_zk2.Value = IIf(LOA_Sng_hyjj_spzk(2) < 0, 0, LOA_Sng_hyjj_spzk(2))

                .txthy_jjfs_hyxfzk_ljxfje3.Text = IIf(LOA_Sng_hyjj_ljxf(3) < 0, 0, LOA_Sng_hyjj_ljxf(3))
                .Nudhy_jjfs_hyxfzk_zk3.Value = IIf(LOA_Sng_hyjj_spzk(3) < 0, 0, LOA_Sng_hyjj_spzk(3))

                ' Only the stored value 1 checks the box; any other value clears it.
                .Chkjf_Use.Checked = IIf(LOA_Int_hyjf_use = 1, True, False)
                ' 0, -1 and 1 each pick one points mode; any other value selects none.
                Select Case LOA_Sng_hyjf_Hsmode
                    Case 0
                        .optjf_hs_allsp.Checked = True
                    Case -1
                        .optjf_hs_splb.Checked = True
                    Case 1
                        .optjf_hs_hylb.Checked = True
                End Select
                ' LOA_Str_dj_xsd serves as the numeric format string for amounts throughout this
                ' method.
                .Txtjf_hs_allsp_je.Text = LOA_Sng_hyjf_Hsmode_0_je.ToString(LOA_Str_dj_xsd)


                Select Case LOA_Str_hy_jffs
                    Case "单次消费"
                        .optjf_hs_value_bs.Checked = True
                    Case "累计消费"
                        .optjf_hs_value_lj.Checked = True
                End Select
                .chkjf_auto_cz.Checked = IIf(LOA_Int_JF_cz_use = 1, True, False)
                .txtjf_auto_cz_ds.Text = LOA_Sng_JF_cz_jebl.ToString(LOA_Str_dj_xsd)
                .chkjf_tjsp_nojf.Checked = IIf(LOA_Int_JF_Tjsp_Nojf = 1, True, False)
                .chkjf_zksp_nojf.Checked = IIf(LOA_Int_JF_Zksp_Nojf = 1, True, False)
                .chkjf_hyjs_nojf.Checked = IIf(LOA_Int_JF_hyjs_Nojf = 1, True, False)

                '装入更新的会员类别信息
                Call Fill_hylb(.cmbUp_hylb_name0)
                Call Fill_hylb(.cmbUp_hylb_name1)
                Call Fill_hylb(.cmbUp_hylb_name2)
                Call Fill_hylb(.cmbUp_hylb_name3)
                Call Fill_hylb(.cmbUp_hylb_name4)

                .chkUp_hylb_use.Checked = IIf(LOA_Int_hy_Vip_Up_use = 1, True, False)

                ' Upgrade tier n uses element n of three parallel arrays, for n from 0 to 4. Each
                ' combo's Text is set after Fill_hylb has run on it.
                .txtUp_hylb_xfje0.Text = LOA_Sng_hy_vip_Up_xfje(0).ToString(LOA_Str_dj_xsd)
                .txtUp_hylb_ljje0.Text = LOA_Sng_hy_vip_Up_ljxf(0).ToString(LOA_Str_dj_xsd)
                .cmbUp_hylb_name0.Text = LOA_Str_hy_vip_Up_name(0)

                .txtUp_hylb_xfje1.Text = LOA_Sng_hy_vip_Up_xfje(1).ToString(LOA_Str_dj_xsd)
                .txtUp_hylb_ljje1.Text = LOA_Sng_hy_vip_Up_ljxf(1).ToString(LOA_Str_dj_xsd)
                .cmbUp_hylb_name1.Text = LOA_Str_hy_vip_Up_name(1)

                .txtUp_hylb_xfje2.Text = LOA_Sng_hy_vip_Up_xfje(2).ToString(LOA_Str_dj_xsd)
                .txtUp_hylb_ljje2.Text = LOA_Sng_hy_vip_Up_ljxf(2).ToString(LOA_Str_dj_xsd)
                .cmbUp_hylb_name2.Text = LOA_Str_hy_vip_Up_name(2)

                .txtUp_hylb_xfje3.Text = LOA_Sng_hy_vip_Up_xfje(3).ToString(LOA_Str_dj_xsd)
                .txtUp_hylb_ljje3.Text = LOA_Sng_hy_vip_Up_ljxf(3).ToString(LOA_Str_dj_xsd)
                .cmbUp_hylb_name3.Text = LOA_Str_hy_vip_Up_name(3)

                .txtUp_hylb_xfje4.Text = LOA_Sng_hy_vip_Up_xfje(4).ToString(LOA_Str_dj_xsd)
                .txtUp_hylb_ljje4.Text = LOA_Sng_hy_vip_Up_ljxf(4).ToString(LOA_Str_dj_xsd)
                .cmbUp_hylb_name4.Text = LOA_Str_hy_vip_Up_name(4)


                '   ic 卡
                .comboPort.Items.Add("COM1")
                ' Items are appended rather than replaced, so calling Load_Para again would
                ' duplicate the lists.
                .comboPort.Items.Add("COM2")
                .comboPort.Items.Add("COM3")
                .comboPort.Items.Add("COM4")
                .comboBaud.Items.Add("9600")
                .comboBaud.Items.Add("19200")
                .comboBaud.Items.Add("38400")
                .comboBaud.Items.Add("57600")
                .comboBaud.Items.Add("115200")
                .comboPort.SelectedIndex = 0
                ' Index 0 selects COM1 and index 4 selects 115200.
                .comboBaud.SelectedIndex = 4

                ' The stored value 1 checks this box; any other value clears it.
                .chkHylb_Up_Allow_dec.Checked = IIf(LOA_Int_Hylb_Up_Disa_dec = 1, True, False)
                .chkHy_JfFL_use.Checked = IIf(LOA_Int_Hy_JfFL_use = 1, True, False)
                ' The stored fraction is scaled for display, e.g. 0.05 becomes 5. An out-of-range
                ' result throws and is caught below.
                .nudHy_JfFL_level_1.Value = LOA_Sng_Hy_JfFL_level_1 * 100
                .nudHy_JfFL_level_2.Value = LOA_Sng_Hy_JfFL_level_2 * 100
            End With
        Catch ex As Exception
            ' The user sees the failure together with the exception text; the form stays open
            ' either way.
            MessageBox.Show("装入参数失败！" & vbCrLf & ex.Message)
        End Try
    End Sub


End Class
