' A settings form that copies shared global option values into its controls on load and, on save,
' writes each control back to its global and persists it through write_gsxx_simp_para or
' write_sysinfo_simp_para. The constructor picks the mode: with the "排序" argument paninfo is
' hidden and only the sort panel is used. Save stores the three sort settings first and then
' checks paninfo.Visible, so in sort mode nothing else is written. A changed cost accounting
' method is confirmed and recalculated through Class_SP before the remaining options are saved.
' Integer flags are stored as 1 or 0.
Option Compare Text
Option Explicit On


Public Class frmset_qtyw
    ''' <summary>
    ''' Load mirrors Save control by control, so a new option needs a matching line in both. Most
    ''' flags count as checked when nonzero.
    ''' </summary>
    Private Sub frmset_qtyw_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        chkdj_nosave_prn.Checked = (LOA_Int_dj_nosave_prn <> 0)
        chkthtx.Checked = (LOC_Int_thtx <> 0)
        chkpfjh_tempfile.Checked = (LOC_Int_pfjh_tempfile <> 0)

        ' The two price-type lists are filled before their Text is set from the stored values.
        Fill_JgType(CmbJgType_Jh)
        Fill_JgType(CmbJgType_Pf)
        CmbJgType_Jh.Text = LOA_Str_JgType_Jh
        CmbJgType_Pf.Text = LOA_Str_JgType_Pf

        ' Unit price decimal patterns, from none to four places. Save persists whichever pattern
        ' text is shown.
        cmbdj_xsd.Items.Clear()
        cmbdj_xsd.Items.Add("0")
        cmbdj_xsd.Items.Add("0.0")
        cmbdj_xsd.Items.Add("0.00")
        cmbdj_xsd.Items.Add("0.000")
        cmbdj_xsd.Items.Add("0.0000")
        cmbdj_xsd.Text = LOA_Str_dj_xsd


        Me.cmbpf_qkcsx_tx.Items.Clear()
        Me.cmbpf_qkcsx_tx.Items.Add("不提醒")
        Me.cmbpf_qkcsx_tx.Items.Add("提醒")
        Me.cmbpf_qkcsx_tx.Items.Add("不允许开单")
        Me.cmbpf_qkcsx_tx.Text = LOA_Str_PF_QKCSX_TX
        ' Maps the stock-shortage mode 0 to 4 onto one radio button. Any other stored value leaves
        ' the buttons as they were designed. Save maps the buttons back to the same numbers.
        Select Case LOA_Int_xskcbztx
            Case 1 : optfkc_dcktx.Checked = True
            Case 2 : optfkc_allcktx.Checked = True
            Case 3 : optfkc_dckfkc.Checked = True
            Case 4 : optfkc_allckfkc.Checked = True
            Case 0 : optfkc_btx.Checked = True
        End Select
        chkTx_hy_srtx.Checked = (LOC_Int_Tx_hy_srtx <> 0)
        chkTx_lowtx.Checked = (LOC_Int_Tx_kc_lowtx <> 0)
        ChkTX_Cqwjq.Checked = (LOC_Int_Tx_cqwjq <> 0)
        ChkTx_qkcsx.Checked = (LOC_Int_Tx_qkcsx <> 0)
        chkin_sublb.Checked = (LOA_Int_in_sublb <> 0)
        ' A NumericUpDown throws ArgumentOutOfRangeException when the stored amount lies outside
        ' its Minimum and Maximum.
        nudqlje.Value = LOA_Int_qlje
        ' These tests require exactly 1, unlike the nonzero tests above, so a stored 2 shows as
        ' unchecked.
        Chk_Auto_Open_LS.Checked = IIf(LOC_Int_Auto_Open_LS = 1, True, False)
        Chk_Auto_Open_ywtx.Checked = IIf(LOC_Int_Auto_Open_ywtx = 1, True, False)

        Fill_Cmb_Sp_Sort(cmbDoc_Find_Sort_Main)
        Fill_Cmb_Sp_Sort(cmbDoc_Find_Sort_Sec)
        cmbDoc_Find_Sort_Main.Text = LOC_Str_default_DOC_FIND_Sort_Main
        cmbDoc_Find_Sort_Sec.Text = LOC_Str_default_DOC_FIND_Sort_Sec

        cmbDoc_Find_Sort_fx.Items.Clear()
        cmbDoc_Find_Sort_fx.Items.Add("从小到大")
        cmbDoc_Find_Sort_fx.Items.Add("从大到小")
        cmbDoc_Find_Sort_fx.Text = LOC_Str_default_DOC_FIND_Sort_Fx

        Me.Cmbcbhs.Items.Clear()
        Me.Cmbcbhs.Items.Add("移动加权")
        Me.Cmbcbhs.Items.Add("进货价")
        Me.Cmbcbhs.Items.Add("最后进货价")
        Me.Cmbcbhs.Text = LOA_Str_cbhs

        ChkYdd_SaveAs_Zsd_Del_Ydd.Checked = (LOA_Int_Ydd_SaveAs_Zsd_Del_Ydd <> 0)
        ChkPf_DjLowCbj_Yelow_Prompt.Checked = (LOA_Int_Pf_DjLowCbj_Yelow_Prompt <> 0)
        NudPf_DjLowCbj_Yelow_Val.Value = LOA_Sng_Pf_DjLowCbj_Yelow_val
        ChkPf_DjLowCbj_Red_Prompt.Checked = (LOA_Int_Pf_DjLowCbj_Red_Prompt <> 0)
        NudPf_DjLowCbj_Red_Val.Value = LOA_Sng_Pf_DjLowCbj_Red_val
        NudZk_Max_Val.Value = LOA_Sng_Zk_Max_Val
        chkYg_OnlyDisp_MyStoreName.Checked = IIf(LOA_Int_Yg_OnlyDisp_MyStoreName = 1, True, False)

        ' All six boxes are cleared first, so only the types found in the stored list end up
        ' checked.
        chknewadd_jh.Checked = False
        chknewadd_pf.Checked = False
        chknewadd_pd.Checked = False
        chknewadd_bs.Checked = False
        chknewadd_by.Checked = False
        chknewadd_zc.Checked = False

        Dim LOC_Str_Ywdj_Input_NoFind_NewAdd_lst() As String
        ' The stored list is comma-separated, as built in Save. An empty string splits into one
        ' empty element that matches no type, leaving every box unchecked. Option Compare Text
        ' makes these comparisons case-insensitive.
        LOC_Str_Ywdj_Input_NoFind_NewAdd_lst = LOC_Str_Ywdj_Input_NoFind_NewAdd.Split(",")
        For i As Integer = 0 To LOC_Str_Ywdj_Input_NoFind_NewAdd_lst.GetUpperBound(0)
            If LOC_Str_Ywdj_Input_NoFind_NewAdd_lst(i) = YwDj_Type.Jh_zsd Then chknewadd_jh.Checked = True
            If LOC_Str_Ywdj_Input_NoFind_NewAdd_lst(i) = YwDj_Type.Pf_zsd Then chknewadd_pf.Checked = True
            If LOC_Str_Ywdj_Input_NoFind_NewAdd_lst(i) = YwDj_Type.Pd_zsd Then chknewadd_pd.Checked = True
            If LOC_Str_Ywdj_Input_NoFind_NewAdd_lst(i) = YwDj_Type.Bs_zsd Then chknewadd_bs.Checked = True
            If LOC_Str_Ywdj_Input_NoFind_NewAdd_lst(i) = YwDj_Type.By_zsd Then chknewadd_by.Checked = True
            If LOC_Str_Ywdj_Input_NoFind_NewAdd_lst(i) = YwDj_Type.Zc_zsd Then chknewadd_zc.Checked = True
        Next
    End Sub

    ''' <summary>
    ''' Both sort keys share this list. The leading blank entry lets either key be left empty.
    ''' </summary>
    Private Sub Fill_Cmb_Sp_Sort(ByRef cmb As ComboBox)
        With cmb
            .Items.Clear()
            .Items.Add("")
            .Items.Add("商品编号")
            .Items.Add("条形码")
            .Items.Add("商品名称")
            .Items.Add("类别")
            .Items.Add("货架号")
            .Items.Add("产地")
            .Items.Add("品牌")
            .Items.Add("库存数")
            .Items.Add("零售价")
            .Items.Add("批发价")
            .Items.Add("进货价")
            .Items.Add("最后进货价")
            .Items.Add("成本单价")
            .Items.Add("最后变更时间")
            .Items.Add("最后进货时间")
            .Items.Add("最后销售时间")
        End With
    End Sub
    ''' <summary>
    ''' No message appears when Save returns False. That happens when the user declines the cost
    ''' change, when the recalculation fails, or when an exception occurs.
    ''' </summary>
    Private Sub Btnsave_Click(sender As Object, e As EventArgs) Handles Btnsave.Click
        If Save() = True Then MessageBox.Show("保存完成！")
    End Sub
    Private Function Save() As Boolean
        Try
            '保存【查询排序方法】
            LOC_Str_default_DOC_FIND_Sort_Main = cmbDoc_Find_Sort_Main.Text
            LOC_Str_default_DOC_FIND_Sort_Sec = cmbDoc_Find_Sort_Sec.Text
            write_gsxx_simp_para("商品查询默认的排序_主", LOC_Str_default_DOC_FIND_Sort_Main.ToString)
            write_gsxx_simp_para("商品查询默认的排序_次", LOC_Str_default_DOC_FIND_Sort_Sec.ToString)

            ' Any text other than 从大到小, blank included, is stored as 从小到大.
            Select Case cmbDoc_Find_Sort_fx.Text
                Case "从大到小"
                    LOC_Str_default_DOC_FIND_Sort_Fx = "从大到小"
                Case Else
                    LOC_Str_default_DOC_FIND_Sort_Fx = "从小到大"
            End Select
            write_gsxx_simp_para("商品查询默认的排序方向", LOC_Str_default_DOC_FIND_Sort_Fx.ToString)

            ' paninfo is hidden only in the constructor's "排序" mode. There the form closes and
            ' returns True, so the click handler still shows the completion message after closing.
            If paninfo.Visible = False Then
                Me.Close()
                Return True
            End If

            ' Runs only when the cost method text changed. If the user says No, False is returned,
            ' but the sort settings above are already persisted.
            If LOA_Str_cbhs <> Cmbcbhs.Text Then
                '更新成本单价 
                If MessageBox.Show("您更新了成本核算方式，您确认吗？" & vbCrLf & "注:更新后所有商品的成本单价会重新计算，并影响以后发生的利润", "提示", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then Return False
                Me.Cursor = Cursors.WaitCursor
                ' The global is assigned before SP_Chg_CBJ_Cbhs is called and is not restored if
                ' that call returns False.
                LOA_Str_cbhs = Me.Cmbcbhs.Text
                Dim cls As New Class_SP
                If cls.SP_Chg_CBJ_Cbhs() = False Then
                    Me.Cursor = Cursors.Default
                    Return False
                End If
                ' An empty method is persisted as 移动加权.
                If LOA_Str_cbhs = "" Then LOA_Str_cbhs = "移动加权"
                write_sysinfo_simp_para("成本核算", LOA_Str_cbhs.ToString)
            End If

            '保存值到系统
            Me.Cursor = Cursors.WaitCursor
            ' Each option follows the same pattern: update the global, then persist its string
            ' form under a fixed key.
            LOA_Int_dj_nosave_prn = IIf(chkdj_nosave_prn.Checked = True, 1, 0)
            write_sysinfo_simp_para("单据未保存前可以打印", LOA_Int_dj_nosave_prn.ToString)

            LOC_Int_thtx = IIf(chkthtx.Checked = True, 1, 0)
            write_gsxx_simp_para("退货提醒", LOC_Int_thtx.ToString)
            LOC_Int_pfjh_tempfile = IIf(chkpfjh_tempfile.Checked = True, 1, 0)
            write_gsxx_simp_para("批发进货创建临时文件", LOC_Int_pfjh_tempfile.ToString)

            ' A blank price type falls back to 记忆价格 both in the combo and in storage.
            If CmbJgType_Jh.Text = "" Then CmbJgType_Jh.Text = "记忆价格"
            LOA_Str_JgType_Jh = CmbJgType_Jh.Text
            write_sysinfo_simp_para("价格类型_进货", LOA_Str_JgType_Jh.ToString)
            If CmbJgType_Pf.Text = "" Then CmbJgType_Pf.Text = "记忆价格"
            LOA_Str_JgType_Pf = CmbJgType_Pf.Text
            write_sysinfo_simp_para("价格类型_批发", LOA_Str_JgType_Pf.ToString)



            ' CInt rounds the Decimal value to even, so 2.5 becomes 2 and 3.5 becomes 4.
            LOA_Int_qlje = CInt(nudqlje.Value)
            write_sysinfo_simp_para("去零金额", LOA_Int_qlje.ToString)

            LOA_Str_PF_QKCSX_TX = (cmbpf_qkcsx_tx.Text)
            write_sysinfo_simp_para("批发欠款超上限", LOA_Str_PF_QKCSX_TX.ToString)

            ' If no button is checked, LOA_Int_xskcbztx keeps its previous value.
            If optfkc_dcktx.Checked = True Then LOA_Int_xskcbztx = 1
            If optfkc_allcktx.Checked = True Then LOA_Int_xskcbztx = 2
            If optfkc_dckfkc.Checked = True Then LOA_Int_xskcbztx = 3
            If optfkc_allckfkc.Checked = True Then LOA_Int_xskcbztx = 4
            If optfkc_btx.Checked = True Then LOA_Int_xskcbztx = 0
            write_sysinfo_simp_para("销售库存不足提醒", LOA_Int_xskcbztx.ToString)

            LOC_Int_Tx_hy_srtx = IIf(chkTx_hy_srtx.Checked = True, 1, 0)
            write_gsxx_simp_para("会员生日提醒", LOC_Int_Tx_hy_srtx.ToString)

            LOC_Int_Tx_kc_lowtx = IIf(chkTx_lowtx.Checked = True, 1, 0)
            write_gsxx_simp_para("库存超出下限提醒", LOC_Int_Tx_kc_lowtx.ToString)

            LOA_Int_in_sublb = IIf(chkin_sublb.Checked = True, 1, 0)
            write_sysinfo_simp_para("含子类别", LOA_Int_in_sublb.ToString)

            LOA_Str_dj_xsd = cmbdj_xsd.Text
            write_sysinfo_simp_para("单价小数点", LOA_Str_dj_xsd.ToString)

            LOC_Int_Auto_Open_LS = IIf(Chk_Auto_Open_LS.Checked = True, 1, 0)
            write_gsxx_simp_para("进入软件后自动打开零售窗口", LOC_Int_Auto_Open_LS.ToString)

            LOC_Int_Auto_Open_ywtx = IIf(Chk_Auto_Open_ywtx.Checked = True, 1, 0)
            write_gsxx_simp_para("进入软件后自动打开业务提醒窗口", LOC_Int_Auto_Open_ywtx.ToString)

            LOC_Int_Tx_cqwjq = IIf(ChkTX_Cqwjq.Checked = True, 1, 0)
            write_gsxx_simp_para("超期未结清提醒", LOC_Int_Tx_cqwjq.ToString)

            LOC_Int_Tx_qkcsx = IIf(ChkTx_qkcsx.Checked = True, 1, 0)
            write_gsxx_simp_para("欠款超上限提醒", LOC_Int_Tx_qkcsx.ToString)

            LOA_Int_Ydd_SaveAs_Zsd_Del_Ydd = IIf(ChkYdd_SaveAs_Zsd_Del_Ydd.Checked = True, 1, 0)
            write_sysinfo_simp_para("待审核单据存为正式单自动删除自已", LOA_Int_Ydd_SaveAs_Zsd_Del_Ydd.ToString)

            LOA_Int_Pf_DjLowCbj_Yelow_Prompt = IIf(ChkPf_DjLowCbj_Yelow_Prompt.Checked = True, 1, 0)
            write_sysinfo_simp_para("批发销售单价低于利润点黄色显示提示", LOA_Int_Pf_DjLowCbj_Yelow_Prompt.ToString)
            LOA_Sng_Pf_DjLowCbj_Yelow_val = NudPf_DjLowCbj_Yelow_Val.Value
            write_sysinfo_simp_para("批发销售单价低于利润点黄色显示利润值", LOA_Sng_Pf_DjLowCbj_Yelow_val.ToString)
            LOA_Int_Pf_DjLowCbj_Red_Prompt = IIf(ChkPf_DjLowCbj_Red_Prompt.Checked = True, 1, 0)
            write_sysinfo_simp_para("批发销售单价低于利润点红色显示提示", LOA_Int_Pf_DjLowCbj_Red_Prompt.ToString)
            LOA_Sng_Pf_DjLowCbj_Red_val = NudPf_DjLowCbj_Red_Val.Value
            write_sysinfo_simp_para("批发销售单价低于利润点红色显示利润值", LOA_Sng_Pf_DjLowCbj_Red_val.ToString)
            LOA_Sng_Zk_Max_Val = NudZk_Max_Val.Value
            write_sysinfo_simp_para("折扣最大值", LOA_Sng_Zk_Max_Val.ToString)

            LOA_Int_Yg_OnlyDisp_MyStoreName = IIf(chkYg_OnlyDisp_MyStoreName.Checked = True, 1, 0)
            write_sysinfo_simp_para("软件登陆的工号只列出有查看权限的员工", LOA_Int_Yg_OnlyDisp_MyStoreName.ToString)

            ' Rebuilt from scratch in a fixed order, with each checked type followed by a comma.
            ' Trimming removes the trailing comma, so checking jh and pd yields the Jh_zsd and
            ' Pd_zsd values joined by one comma. If no box is checked, the result is an empty
            ' string.
            LOC_Str_Ywdj_Input_NoFind_NewAdd = ""
            If chknewadd_jh.Checked = True Then LOC_Str_Ywdj_Input_NoFind_NewAdd += YwDj_Type.Jh_zsd & ","
            If chknewadd_pf.Checked = True Then LOC_Str_Ywdj_Input_NoFind_NewAdd += YwDj_Type.Pf_zsd & ","
            If chknewadd_pd.Checked = True Then LOC_Str_Ywdj_Input_NoFind_NewAdd += YwDj_Type.Pd_zsd & ","
            If chknewadd_bs.Checked = True Then LOC_Str_Ywdj_Input_NoFind_NewAdd += YwDj_Type.Bs_zsd & ","
            If chknewadd_by.Checked = True Then LOC_Str_Ywdj_Input_NoFind_NewAdd += YwDj_Type.By_zsd & ","
            If chknewadd_zc.Checked = True Then LOC_Str_Ywdj_Input_NoFind_NewAdd += YwDj_Type.Zc_zsd & ","
            LOC_Str_Ywdj_Input_NoFind_NewAdd = LOC_Str_Ywdj_Input_NoFind_NewAdd.Trim(","c)

            write_gsxx_simp_para("业务单据商品找不到提示新增", LOC_Str_Ywdj_Input_NoFind_NewAdd.ToString)

            ' Called only on the full-save path, after every option has been written.
            Read_DGV_Alig_Format_Width()
            Me.Cursor = Cursors.Default
            Return True
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Return False
        End Try
    End Function
    Private Sub btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnclose.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' InitializeComponent must run first because the mode switch below touches controls it
    ''' creates.
    ''' </summary>
    Public Sub New(ByVal _Work_State_str As String)
        Me.InitializeComponent()
        MyProg.SetIcon(Me)
        Select Case _Work_State_str
            Case "排序"
                Me.paninfo.Visible = False
                Me.pansort.Visible = True

                Me.btnclose.Visible = True
                ' Shrinks the form to end 20 pixels below the sort panel. For example, Top 10 and
                ' Height 200 give a height of 230.
                Me.Height = pansort.Top + pansort.Height + 20
                Me.FormBorderStyle = FormBorderStyle.FixedDialog
                LBmain.Text = "设置查询结果显示顺序"
                Me.Text = "设置查询结果显示顺序"
                Me.ControlBox = False
                Me.StartPosition = FormStartPosition.CenterScreen
            ' Outside sort mode the close button is hidden, so the form is closed by other means
            ' or by Save's own Close in sort mode.
            Case Else
                Me.btnclose.Visible = False

        End Select
    End Sub
End Class
