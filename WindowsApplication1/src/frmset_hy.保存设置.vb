' Moves the member-settings form's controls into the shared LOA_ settings and persists them, and
' also tests the card-reader link and opens help and sub-dialogs. Save_Para reads controls in a
' fixed order: pricing mode, four spend-discount tiers, points rules, five upgrade tiers, then
' rebate rates. Each step writes the globals directly, so a validation failure midway leaves the
' earlier globals already changed. Write_sysinfo runs only after every check has passed. The
' connection test writes the port and baud globals before calling IC.Mdl_IC, which reads no other
' arguments for them here.
Imports WindowsApplication1.MyProg

Partial Public Class frmset_hy
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True only after every value is copied and Write_sysinfo has run. It returns False,
    ''' after showing a message, when the points rate is negative, when the points-per-yuan recharge
    ''' value is missing or not above 0, or when any exception is thrown.
    ''' </summary>
    Private Function Save_Para() As Boolean
        Dim i As Integer
        Dim strvalue As String
        Dim Sng_tmp As Decimal
        Dim Int_tmp As Decimal
        Dim Str_tmp As String
        Dim Sng_tmp1 As Decimal
        Dim Sng_tmp2 As Decimal
        Dim i_tmp As Integer
        Dim i_tmp1 As Integer
        Dim i_tmp2 As Integer
        Try
            ' These tests run in order, so a later checked option overwrites the string. The
            ' retail-discount suffix is appended before the other options are tested, so a later
            ' checked option replaces it as well.
            If opthy_jjfs_hyj.Checked = True Then
                LOA_Str_hyjjfs = "会员价"
            End If
            If chkhy_jjfs_hyj_use_lszk.Checked = True Then
                LOA_Str_hyjjfs += "_零售折扣"
            End If
            If opthy_jjfs_hyzk.Checked = True Then
                LOA_Str_hyjjfs = "会员折扣"
            End If
            If opthy_jjfs_hylbzk.Checked = True Then
                LOA_Str_hyjjfs = "会员类别折扣"
            End If
            If opthy_jjfs_sphylbzk.Checked = True Then
                LOA_Str_hyjjfs = "商品会员类别折扣"
            End If
            If opthy_jjfs_hyxfzk.Checked = True Then
                LOA_Str_hyjjfs = "商品打折"
            End If

            '-----会员消费折扣设置------------
            i = -1
            ' Before reading the tiers, all four slots are reset to threshold 0 and factor 1. A
            ' tier whose amount box is blank, non-numeric or negative therefore keeps these
            ' neutral values.
            For i_tmp = 0 To 3
                LOA_Sng_hyjj_ljxf(i_tmp) = 0  '//清空数组内容
                LOA_Sng_hyjj_spzk(i_tmp) = 1
            Next
            ' i advances before each tier whether or not that tier is accepted, so it ends at 3.
            ' The sort below always covers all four slots.
            i += 1
            If IsNumeric(txthy_jjfs_hyxfzk_ljxfje0.Text) = True Then
                If CDec(txthy_jjfs_hyxfzk_ljxfje0.Text) >= 0 Then
                    LOA_Sng_hyjj_ljxf(i) = CDec(txthy_jjfs_hyxfzk_ljxfje0.Text)
                    LOA_Sng_hyjj_spzk(i) = Nudhy_jjfs_hyxfzk_zk0.Value
                End If
            End If
            i += 1
            If IsNumeric(txthy_jjfs_hyxfzk_ljxfje1.Text) = True Then
                If CDec(txthy_jjfs_hyxfzk_ljxfje1.Text) >= 0 Then
                    LOA_Sng_hyjj_ljxf(i) = CDec(txthy_jjfs_hyxfzk_ljxfje1.Text)
                    LOA_Sng_hyjj_spzk(i) = Nudhy_jjfs_hyxfzk_zk1.Value
                End If
            End If
            i += 1
            If IsNumeric(txthy_jjfs_hyxfzk_ljxfje2.Text) = True Then
                If CDec(txthy_jjfs_hyxfzk_ljxfje2.Text) >= 0 Then
                    LOA_Sng_hyjj_ljxf(i) = CDec(txthy_jjfs_hyxfzk_ljxfje2.Text)
                    LOA_Sng_hyjj_spzk(i) = Nudhy_jjfs_hyxfzk_zk2.Value
                End If
            End If
            i += 1
            If IsNumeric(txthy_jjfs_hyxfzk_ljxfje3.Text) = True Then
                If CDec(txthy_jjfs_hyxfzk_ljxfje3.Text) >= 0 Then
                    LOA_Sng_hyjj_ljxf(i) = CDec(txthy_jjfs_hyxfzk_ljxfje3.Text)
                    LOA_Sng_hyjj_spzk(i) = Nudhy_jjfs_hyxfzk_zk3.Value
                End If
            End If
            ' This exchange sort puts the slots in ascending order of spend threshold and swaps
            ' each discount with its threshold. Example: thresholds 500, 100, 0, 0 with factors
            ' 0.8, 0.9, 1, 1 become 0, 0, 100, 500 with factors 1, 1, 0.9, 0.8.
            Sng_tmp1 = -1
            Sng_tmp2 = -1
            For i_tmp1 = 0 To i - 1
                For i_tmp2 = i_tmp1 + 1 To i
                    If LOA_Sng_hyjj_ljxf(i_tmp1) > LOA_Sng_hyjj_ljxf(i_tmp2) Then
                        '/// 从小到大的排序
                        Sng_tmp1 = LOA_Sng_hyjj_ljxf(i_tmp1)
                        Sng_tmp2 = LOA_Sng_hyjj_spzk(i_tmp1)
                        LOA_Sng_hyjj_ljxf(i_tmp1) = LOA_Sng_hyjj_ljxf(i_tmp2)
                        LOA_Sng_hyjj_spzk(i_tmp1) = LOA_Sng_hyjj_spzk(i_tmp2)
                        LOA_Sng_hyjj_ljxf(i_tmp2) = Sng_tmp1
                        LOA_Sng_hyjj_spzk(i_tmp2) = Sng_tmp2
                    End If
                Next
            Next

            '----积分系数----------------
            LOA_Int_hyjf_use = IIf(Chkjf_Use.Checked = True, 1, 0)
            ' The whole-store ratio below is validated and stored whichever mode is chosen. A
            ' non-numeric entry leaves the previous ratio unchanged.
            If optjf_hs_allsp.Checked = True Then LOA_Sng_hyjf_Hsmode = 0
            If IsNumeric(Txtjf_hs_allsp_je.Text) = True Then
                ' Returning here leaves the pricing and tier globals above already updated but not
                ' written by Write_sysinfo.
                If CDec(Txtjf_hs_allsp_je.Text) < 0 Then
                    MessageBox.Show("积分换算比率不能小于0！")
                    Txtjf_hs_allsp_je.Focus()
                    Return False
                Else
                    LOA_Sng_hyjf_Hsmode_0_je = CDec(Txtjf_hs_allsp_je.Text)
                End If
            End If
            ' The three conversion modes are stored as 0 for all goods, -1 for goods category and
            ' 1 for member category. If none is checked, the mode keeps its previous value.
            If optjf_hs_splb.Checked = True Then LOA_Sng_hyjf_Hsmode = -1
            If optjf_hs_hylb.Checked = True Then LOA_Sng_hyjf_Hsmode = 1
            If optjf_hs_value_bs.Checked = True Then LOA_Str_hy_jffs = "单次消费"
            If optjf_hs_value_lj.Checked = True Then LOA_Str_hy_jffs = "累计消费"
            If chkjf_auto_cz.Checked = True Then
                LOA_Int_JF_cz_use = 1
            Else
                LOA_Int_JF_cz_use = 0
            End If
            ' The points-per-yuan value must be numeric and greater than 0 even when auto recharge
            ' is unchecked. Zero, negative, blank and non-numeric input all abort the save.
            If IsNumeric(txtjf_auto_cz_ds.Text) = True Then
                If CDec(txtjf_auto_cz_ds.Text) <= 0 Then
                    MessageBox.Show("积分自动换算充值,充值1元需要的积分点数 要求大于0!")
                    txtjf_auto_cz_ds.Focus()
                    Return False
                Else
                    LOA_Sng_JF_cz_jebl = CDec(txtjf_auto_cz_ds.Text)
                End If
            Else
                MessageBox.Show("积分自动换算充值,充值1元需要的积分点数 要求大于0!")
                txtjf_auto_cz_ds.Focus()
                Return False
            End If
            If chkjf_tjsp_nojf.Checked = True Then LOA_Int_JF_Tjsp_Nojf = 1 Else LOA_Int_JF_Tjsp_Nojf = 0
            If chkjf_hyjs_nojf.Checked = True Then LOA_Int_JF_hyjs_Nojf = 1 Else LOA_Int_JF_hyjs_Nojf = 0
            If chkjf_zksp_nojf.Checked = True Then LOA_Int_JF_Zksp_Nojf = 1 Else LOA_Int_JF_Zksp_Nojf = 0

            '----vip会员类别升级----------------
            If chkUp_hylb_use.Checked = True Then LOA_Int_hy_Vip_Up_use = 1 Else LOA_Int_hy_Vip_Up_use = 0
            ' In each of the five upgrade tiers, a negative amount is clamped to 0 and a
            ' non-numeric amount keeps the previous value. The tier name is copied unchecked from
            ' the combo text.
            strvalue = txtUp_hylb_xfje0.Text
            If IsNumeric(strvalue) = True Then
                If CDec(strvalue) < 0 Then
                    LOA_Sng_hy_vip_Up_xfje(0) = 0
                Else
                    LOA_Sng_hy_vip_Up_xfje(0) = CDec(strvalue)
                End If
            End If
            strvalue = txtUp_hylb_ljje0.Text
            If IsNumeric(strvalue) = True Then
                If CDec(strvalue) < 0 Then
                    LOA_Sng_hy_vip_Up_ljxf(0) = 0
                Else
                    LOA_Sng_hy_vip_Up_ljxf(0) = CDec(strvalue)
                End If
            End If
            LOA_Str_hy_vip_Up_name(0) = cmbUp_hylb_name0.Text
            strvalue = txtUp_hylb_xfje1.Text
            If IsNumeric(strvalue) = True Then
                If CDec(strvalue) < 0 Then
                    LOA_Sng_hy_vip_Up_xfje(1) = 0
                Else
                    LOA_Sng_hy_vip_Up_xfje(1) = CDec(strvalue)
                End If
            End If
            strvalue = txtUp_hylb_ljje1.Text
            If IsNumeric(strvalue) = True Then
                If CDec(strvalue) < 0 Then
                    LOA_Sng_hy_vip_Up_ljxf(1) = 0
                Else
                    LOA_Sng_hy_vip_Up_ljxf(1) = CDec(strvalue)
                End If
            End If
            LOA_Str_hy_vip_Up_name(1) = cmbUp_hylb_name1.Text
            strvalue = txtUp_hylb_xfje2.Text
            If IsNumeric(strvalue) = True Then
                If CDec(strvalue) < 0 Then
                    LOA_Sng_hy_vip_Up_xfje(2) = 0
                Else
                    LOA_Sng_hy_vip_Up_xfje(2) = CDec(strvalue)
                End If
            End If
            strvalue = txtUp_hylb_ljje2.Text
            If IsNumeric(strvalue) = True Then
                If CDec(strvalue) < 0 Then
                    LOA_Sng_hy_vip_Up_ljxf(2) = 0
                Else
                    LOA_Sng_hy_vip_Up_ljxf(2) = CDec(strvalue)
                End If
            End If
            LOA_Str_hy_vip_Up_name(2) = cmbUp_hylb_name2.Text
            strvalue = txtUp_hylb_xfje3.Text
            If IsNumeric(strvalue) = True Then
                If CDec(strvalue) < 0 Then
                    LOA_Sng_hy_vip_Up_xfje(3) = 0
                Else
                    LOA_Sng_hy_vip_Up_xfje(3) = CDec(strvalue)
                End If
            End If
            strvalue = txtUp_hylb_ljje3.Text
            If IsNumeric(strvalue) = True Then
                If CDec(strvalue) < 0 Then
                    LOA_Sng_hy_vip_Up_ljxf(3) = 0
                Else
                    LOA_Sng_hy_vip_Up_ljxf(3) = CDec(strvalue)
                End If
            End If
            LOA_Str_hy_vip_Up_name(3) = cmbUp_hylb_name3.Text
            strvalue = txtUp_hylb_xfje4.Text
            If IsNumeric(strvalue) = True Then
                If CDec(strvalue) < 0 Then
                    LOA_Sng_hy_vip_Up_xfje(4) = 0
                Else
                    LOA_Sng_hy_vip_Up_xfje(4) = CDec(strvalue)
                End If
            End If
            strvalue = txtUp_hylb_ljje4.Text
            If IsNumeric(strvalue) = True Then
                If CDec(strvalue) < 0 Then
                    LOA_Sng_hy_vip_Up_ljxf(4) = 0
                Else
                    LOA_Sng_hy_vip_Up_ljxf(4) = CDec(strvalue)
                End If
            End If
            LOA_Str_hy_vip_Up_name(4) = cmbUp_hylb_name4.Text
            ' Unlike the discount tiers, these are sorted in descending order of cumulative spend.
            ' The spend amount and name move with each threshold. Example: 1000, 5000, 0, 2000, 0
            ' becomes 5000, 2000, 1000, 0, 0. Int_tmp is Decimal, so fractional thresholds survive
            ' the swap. Comparing a slot with itself never swaps, because the test is strict.
            For i_tmp1 = 0 To 3
                For i_tmp2 = i_tmp1 To 4
                    If LOA_Sng_hy_vip_Up_ljxf(i_tmp1) < LOA_Sng_hy_vip_Up_ljxf(i_tmp2) Then
                        Int_tmp = LOA_Sng_hy_vip_Up_ljxf(i_tmp1)
                        LOA_Sng_hy_vip_Up_ljxf(i_tmp1) = LOA_Sng_hy_vip_Up_ljxf(i_tmp2)
                        LOA_Sng_hy_vip_Up_ljxf(i_tmp2) = Int_tmp
                        Sng_tmp = LOA_Sng_hy_vip_Up_xfje(i_tmp1)
                        LOA_Sng_hy_vip_Up_xfje(i_tmp1) = LOA_Sng_hy_vip_Up_xfje(i_tmp2)
                        LOA_Sng_hy_vip_Up_xfje(i_tmp2) = Sng_tmp
                        Str_tmp = LOA_Str_hy_vip_Up_name(i_tmp1)
                        LOA_Str_hy_vip_Up_name(i_tmp1) = LOA_Str_hy_vip_Up_name(i_tmp2)
                        LOA_Str_hy_vip_Up_name(i_tmp2) = Str_tmp
                    End If
                Next
            Next

            LOA_Int_Hylb_Up_Disa_dec = IIf(chkHylb_Up_Allow_dec.Checked = True, 1, 0)
            LOA_Int_Hy_JfFL_use = IIf(chkHy_JfFL_use.Checked = True, 1, 0)
            ' The spin boxes hold percentages, and these globals keep fractions: 5 becomes 0.05.
            LOA_Sng_Hy_JfFL_level_1 = nudHy_JfFL_level_1.Value / 100
            LOA_Sng_Hy_JfFL_level_2 = nudHy_JfFL_level_2.Value / 100
            ' This is reached only after every validation above has passed, so a failed save never
            ' persists partial values through this call.
            Write_sysinfo()

            Return True
        Catch ex As Exception
            ' The catch covers conversion errors and any failure inside Write_sysinfo. Globals
            ' assigned before the exception stay changed.
            MessageBox.Show("装入参数失败！" & vbCrLf & ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The dialog is modal, so this settings form stays blocked until the member-category rates
    ''' dialog closes.
    ''' </summary>
    Private Sub btnjf_hs_hylb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnjf_hs_hylb.Click
        Dim frm As New frmset_hy_jfhs_hylb
        frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' The dialog is modal and edits the goods-category conversion rates that go with the -1 mode.
    ''' </summary>
    Private Sub btnjf_hs_splb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnjf_hs_splb.Click
        Dim frm As New frmset_hy_jfhs_splb
        frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' The link is opened and then closed straight away, so success means both steps worked. No
    ''' handle is kept open afterwards.
    ''' </summary>
    Private Sub btnConnect_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnConnect.Click
        Dim Str_tmp As String
        Dim Int_fd As Integer

        ' These defaults are written to the shared globals first. A non-numeric combo entry then
        ' falls back to port 1 at 115200 baud, and those values stay in the globals after the
        ' test.
        LOC_Int_IC_Port = 1
        LOC_Int_IC_baud = 115200

        If IsNumeric(comboPort.Text) = True Then LOC_Int_IC_Port = comboPort.Text
        If IsNumeric(comboBaud.Text) = True Then LOC_Int_IC_baud = comboBaud.Text

        Str_tmp = ""
        ' Int_fd and Str_tmp are passed to IC_Link, which can fill the handle on success and the
        ' error text on failure. The handle is used only for the close below.
        Int_fd = -1
        If IC.Mdl_IC.IC_Link(Int_fd, Str_tmp) = False Then
            MessageBox.Show("错误:" & Str_tmp)
        Else
            ' A link that opened but failed to close gets its own message, so it is not reported
            ' as a connection error.
            If IC.Mdl_IC.IC_close(Int_fd) = True Then
                MessageBox.Show("连接测试成功！")
            Else
                MessageBox.Show("断开连接失败!")
            End If
        End If

    End Sub

    Private Sub Btnhelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btnhelp.Click
        ' The topic string picks the member-management section of the help.
        Show_Help("会员管理")
    End Sub


    Public Sub New()
        InitializeComponent()
        ' SetIcon runs after InitializeComponent, because it needs the form to be fully built
        ' before applying the icon.
        SetIcon(Me)
    End Sub


End Class
