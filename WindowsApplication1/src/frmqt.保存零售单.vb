' Saves one retail sale or return from the grid on this form and returns the new document number,
' or an empty string when it stops or fails. It blocks offline upload while it runs, then collects
' payment and change through the payment and change windows. Inside one database transaction it
' writes each grid row (detail, stock, stock log, sales counters), then the header, then one cash
' in/out record per payment line and the member card, voucher, points and referral updates. The
' transaction is then committed, except for points gifts, where the caller commits. After that the
' cash drawer opens, the receipt prints and a final change window is shown. Text comparison is
' case-insensitive for every string comparison here, including the payment-name checks.
Option Compare Text
Imports System.Data.SqlClient
Imports WindowsApplication1.MyProg.Mdl_公共子程序
Imports WindowsApplication1.MyDevice.Mdl_硬件接口
Imports WindowsApplication1.MyDJBH
Imports WindowsApplication1.MyDJ
Imports WindowsApplication1.MyDJ.Mdl_金额_收款单_付款单
Imports WindowsApplication1.MyCx
Imports WindowsApplication1.OffLineSale
''' <summary>
''' 功能包括零售、退货、组合套装零售
''' </summary>
''' <remarks></remarks>
Partial Public Class frmqt : Inherits System.Windows.Forms.Form
#Region "  零售及零售退货"
    ''' <summary>
    ''' JS_Type 2 is a points gift with no payment dialog. 3 passes SouDjbh to the dialog as the
    ''' source of a return and closes this form on cancel. Any other value is a normal sale. Callers
    ''' treat an empty result as "nothing saved".
    ''' </summary>
    Private Function Save_Lsdj(ByVal JS_Type As Integer, Optional ByVal SouDjbh As String = "") As String
        '=======================锁定联机上传开关
        Cur_OfflineSale_UploadingOR_Downing_Flag = True
        ' True only while the transaction begun below is open and not yet handed on; Catch and
        ' Finally roll back only when it is set.
        Dim ADO_Transaction_Flag As Boolean = False
        '--------------------------------------------------
        If END_QCJZ(False) = False Then
            ' These early exits come before the Try, so the Finally never runs for them; each one
            ' must clear the upload lock itself, or offline upload stays blocked.
            Cur_OfflineSale_UploadingOR_Downing_Flag = False
            Save_Lsdj = ""
            Exit Function
        End If
        ' The date check uses the same early-exit pattern as the check above. No transaction is
        ' open yet, so nothing needs rolling back.
        If Check_JZ_Date(Now) = False Then
            Cur_OfflineSale_UploadingOR_Downing_Flag = False
            Save_Lsdj = ""
            Exit Function
        End If
        '------------------------------------------
        Dim Kfdj_Flag As Boolean = False '快付单据，不赊卡
        Dim ZL_Mode As String = ""      '找零方式
        Dim ZL_Hykh As String = ""
        Dim Zl_jexj As Decimal = 0 '现金找零金额
        Dim Zl_jehykhye As Decimal = 0 '会员卡找零金额
        Dim Zl_jehj As Decimal = 0 '找零合计金额
        ' The payment dialog is built on every path, even when it is never shown, because its Qtjs
        ' array and its Jsfs_Str, Khgf and change labels are read later to fill the header and the
        ' payment records.
        Dim f_Qtjs As New frmqt_jywc(Me, Me.txthjje.Text, Me.lbhykh.Text)
        f_Qtjs.TH_Flag = TH_Flag
        ' The change window is only shown after an OK payment. Until then, its Visible state gates
        ' every progress message written to lbreadme below.
        Dim f_zl As New frmqt_zl(Me)
        f_zl.Allow_Close = False
        Select Case JS_Type
            Case 2  '会员积分,积分赠送
                '填写商品编号，收银小票等会员积分完善
                ReDim f_Qtjs.Qtjs(0)
                f_Qtjs.Qtjs(0).name = "现金"          '会员积分兑换仅使用现金
                f_Qtjs.Qtjs(0).je = Me.txthjje.Text
                f_Qtjs.Qtjs(0).hykh = ""
                f_Qtjs.Lbzlje_Xj.Text = "0"
            Case Else  '线下补单，选择是否为退货 2018.2.25 添加-虚拟销售
                ' The source document is only passed for type 3 and only when one is given.
                If JS_Type = 3 And SouDjbh <> "" Then f_Qtjs.Set_TH_Soudjbh(SouDjbh)
                f_Qtjs.txtje1.Focus()
                ' OK means paid. No means delivered now and paid later, which sets Kfdj_Flag. Any
                ' other result cancels with nothing written.
                Select Case f_Qtjs.ShowDialog
                    Case DialogResult.OK
                        ' If the dialog's amounts fail this check, the method stops here, before
                        ' the transaction and before any write.
                        If Check_Djj_jsje(f_Qtjs) = False Then
                            Cur_OfflineSale_UploadingOR_Downing_Flag = False
                            Save_Lsdj = ""
                            Exit Function
                        End If
                        f_zl.txtjelj.Text = f_Qtjs.lbhjje.Text
                        f_zl.txtzlje.Text = f_Qtjs.Lbzlje_Xj.Text
                        ' The amount tendered is derived as total plus change, e.g. total 95.00
                        ' and change 5.00 give "100.00".
                        f_zl.txtssje.Text = (CDec(f_zl.txtzlje.Text) + CDec(f_zl.txtjelj.Text)).ToString("0.00")
                        ' The change window is shown modeless with this form as owner, so the save
                        ' below continues while it displays progress text.
                        f_zl.Show(Me)
                        f_zl.Set_Enable(False)
                        f_zl.Focus()
                    Case DialogResult.No
                        Kfdj_Flag = True
                    Case Else
                        Select Case JS_Type
                            Case 3
                                ' Close_Window_Prompt_Flag is cleared only for the duration of the
                                ' Close call and restored right after.
                                Close_Window_Prompt_Flag = False
                                Me.Close()
                                Close_Window_Prompt_Flag = True
                                Cur_OfflineSale_UploadingOR_Downing_Flag = False
                                Save_Lsdj = ""
                                Exit Function
                            Case Else
                                Cur_OfflineSale_UploadingOR_Downing_Flag = False
                                Save_Lsdj = ""
                                Exit Function
                        End Select
                End Select
                Pd_Disp("找零", "", 0, 0, CDec(f_Qtjs.Lbzlje_Xj.Text))
                ' The change amounts are read for both OK and No results. The card part later
                ' becomes a member top-up.
                Zl_jehj = CDec(f_Qtjs.Lbzlje_HJ.Text)
                Zl_jexj = CDec(f_Qtjs.Lbzlje_Xj.Text)
                Zl_jehykhye = CDec(f_Qtjs.Lbzlje_HYK.Text)
                ZL_Hykh = ""
                ZL_Mode = ""
                ' ZL_Mode concatenates both parts when both apply, e.g. cash 5.00 and card 3.00
                ' give "现金找零【5.00】找零存卡【3.00】". The card number is only kept when card change is
                ' non-zero.
                If Zl_jexj <> 0 Then
                    ZL_Mode += "现金找零【" & f_Qtjs.Lbzlje_Xj.Text & "】"
                End If
                If Zl_jehykhye <> 0 Then
                    ZL_Mode += "找零存卡【" & f_Qtjs.Lbzlje_HYK.Text & "】"
                    ZL_Hykh = f_Qtjs.lbhykh_ZL.Text
                End If
        End Select
        '------------------------------------------
        Dim Now_TotalData As Decimal = 0
        Me.Cursor = Cursors.WaitCursor
        ' The same Class_SP instance supplies cost prices, stock changes and the Kcdtb record
        ' reused for every row.
        Dim spclass As New Class_SP
        Dim _FirstData As _DJStruct_Lsd_ZB
        Dim _MingXi As _DJStruct_Lsd_MX
        '事务保护
        CNmain.BeginTransaction()
        ' From here on the flag marks an open transaction. Every Exit Function inside the Try
        ' leaves it True, so the Finally rolls back.
        ADO_Transaction_Flag = True
        '***************************2 开始制单***************************************************
        '***************************3 单据编号********************************************
        txtdjbh.Text = GetORSet_New_Djbh(YwDj_Type.Lsd, True, True)

        ' An empty number means allocation failed. This exit is outside the Try, so the rollback
        ' has to be done here.
        If txtdjbh.Text = "" Then
            CNmain.Rollback()
            Cur_OfflineSale_UploadingOR_Downing_Flag = False
            Save_Lsdj = ""
            Exit Function
        End If
        '*****************************4 组织单据主表***********************************
        With _FirstData
            .djbh = txtdjbh.Text
            .rq = Now
            .ck = cmbck.Text
            ' The header's Th text follows TH_Flag, not the radio button.
            .Th = IIf(TH_Flag = True, "退货", "销售")
            .hykh = lbhykh.Text
            .jsfs = f_Qtjs.Jsfs_Str
            .ywy = cmbywy.Text
            .gh = OC_Curr_Gh
            .StoreName = OC_Curr_StoreName
            .Jqbh = OC_Curr_jqbh
            ' Total cost starts at 0 and is summed per row from positive costs, then negated with
            ' the other totals for a return.
            .hjcbje = 0
            '*********************************************
            If Zl_jehykhye <> 0 Then        '存在找零返会员卡的情况
                Dim Str0 As String
                With hy.HYCZD
                    .djbh = ""
                    .rq = Now
                    .hykh = ZL_Hykh
                    .Czje = IIf(optth.Checked = True, Zl_jehykhye * -1, Zl_jehykhye)    '退货处理
                    .Zsje = 0
                    .ye = 0
                    .jsr = OC_Curr_Gh
                    .zdr = OC_Curr_Gh
                    .bz = "零售-找零，零售单号:" & txtdjbh.Text
                    .StoreName = OC_Curr_StoreName
                    .Jqbh = OC_Curr_jqbh
                End With
                ' An empty string back from the top-up means failure. The transaction is rolled
                ' back here because the Try has not started yet.
                Str0 = hy.Hy_CZ(hy.HYCZD, True, True)
                If Str0 = "" Then
                    CNmain.Rollback()
                    Cur_OfflineSale_UploadingOR_Downing_Flag = False
                    Save_Lsdj = ""
                    Exit Function
                End If
            End If
        End With

        '***********************************
        Try
            ' Progress text is only written when the change window is visible, i.e. after an OK
            ' payment.
            If f_zl.Visible Then
                f_zl.lbreadme.Text = "正在保存零售明细，请稍侯。。。"
            End If
            '*******************5 商品供货单表明细***********************
            For i As Integer = 0 To DGV.Rows.Count - 1
                ' Clearing the structure stops fields from the previous row carrying over.
                _MingXi = Nothing
                With _MingXi
                    .djbh = _FirstData.djbh
                    .spbh = DGV.Rows(i).Cells("商品编号").Value
                    .Ys = DGV.Rows(i).Cells("颜色").Value
                    .Cm = DGV.Rows(i).Cells("尺码").Value
                    .sl = DGV.Rows(i).Cells("数量").Value
                    .dj = DGV.Rows(i).Cells("单价").Value
                    .zk = DGV.Rows(i).Cells("折扣").Value
                    ' Discounted unit price is price times discount, e.g. 100 × 0.8 = 80.
                    .zkdj = .dj * .zk
                    .je = DGV.Rows(i).Cells("金额").Value
                    .Hdname = DGV.Rows(i).Cells("活动名称").Value
                    .Hdtype = DGV.Rows(i).Cells("活动类型").Value
                    ' Cost price comes from the product master, not from the grid.
                    .cbdj = spclass.Get_Sp_Dj(.spbh, "成本单价")
                    .cbje = .sl * .cbdj
                    _FirstData.hjcbje += .cbje               '增加合计成本金额
                    If DGV.Rows(i).Cells("返点商品").Value = False Then
                        .fdl = 0
                        .fdje = 0
                    Else
                        .fdl = DGV.Rows(i).Cells("返点率").Value
                        ' The rebate is rounded through the LOA_Str_dj_xsd format, e.g. amount 200
                        ' at rate 0.05 gives 10.
                        .fdje = CDec((.je * .fdl).ToString(LOA_Str_dj_xsd))    '返点金额
                    End If
                    .mlje = .je - .cbje
                    ' Margin rate is margin divided by amount, e.g. 80 with cost 50 gives 0.375.
                    ' With a zero amount it is 0 when the margin is also 0, and 1 otherwise, even
                    ' when the margin is negative.
                    If .je = 0 Then
                        If .mlje = 0 Then
                            .mll = 0
                        Else
                            .mll = 1
                        End If
                    Else
                        .mll = .mlje / .je
                    End If
                    .lsj = DGV.Rows(i).Cells("零售价").Value
                    .lsjje = DGV.Rows(i).Cells("零售价").Value * .sl
                    ' Discount is list value minus amount, e.g. retail 100 × 2 − 160 = 40.
                    .yhje = DGV.Rows(i).Cells("零售价").Value * .sl - .je
                    ' For a return, quantity and all money fields are stored negative. Unit
                    ' prices, the discount and the rebate rate stay positive.
                    If TH_Flag = True Then
                        .sl = .sl * -1
                        .je = .je * -1
                        .cbje = .cbje * -1
                        .fdje = .fdje * -1
                        .mlje = .mlje * -1
                        .mll = .mll * -1
                        .lsjje = .lsjje * -1
                        .yhje = .yhje * -1
                    End If

                    .Already_Thsl = 0
                End With
                ' Every failure exit in the row loop leaves the transaction flag set, so the
                ' Finally rolls back everything written so far.
                If LSD_ADD_MX(_MingXi) = False Then
                    Save_Lsdj = ""
                    Exit Function
                Else
                    ' Stock moves by the opposite of the signed quantity: a sale of 2 gives −2,
                    ' and a return (sl −2) gives +2.
                    If spclass.SPKC_Add(_MingXi.spbh, _MingXi.Ys, _MingXi.Cm, cmbck.Text, _MingXi.sl * -1) = False Then
                        Save_Lsdj = ""
                        Exit Function
                    End If
                    ' The stock log negates quantity, amount, cost and rebate from the detail, so
                    ' a sale logs negative figures and a return logs positive ones.
                    With spclass.Kcdtb
                        .djbh = txtdjbh.Text
                        .dwbh = ""
                        .dwmc = ""
                        .rq = Now.ToString(OC_format_DateTime)
                        .ywlx = YwDj_Type.Lsd
                        .ck = cmbck.Text
                        .spbh = _MingXi.spbh
                        .Ys = _MingXi.Ys
                        .Cm = _MingXi.Cm
                        .sl = _MingXi.sl * -1
                        .dj = _MingXi.zkdj
                        .je = _MingXi.je * -1
                        .cbdj = _MingXi.cbdj
                        .cbje = _MingXi.cbje * -1
                        .gh = _FirstData.gh
                        .ywy = _FirstData.ywy
                        .fdl = _MingXi.fdl
                        .fdje = _MingXi.fdje * -1
                        .StoreName = txtStoreName.Text
                        .Jqbh = OC_Curr_jqbh
                    End With
                    '备注：零售
                    If spclass.kcdtb_add(spclass.Kcdtb) = False Then
                        Save_Lsdj = ""
                        Exit Function
                    End If
                    ' A result of −1 from this counter update means failure. It receives the
                    ' signed quantity.
                    If CX_add_sp_already_sale_num(_MingXi.spbh, _MingXi.Ys, _MingXi.Cm, OC_Curr_StoreName, lbhykh.Text, _MingXi.sl) = -1 Then       '增加已销售设置
                        Save_Lsdj = ""
                        Exit Function
                    End If
                    ' The last-sale time is only touched for sales, never for returns.
                    If TH_Flag = False Then
                        If spclass.SP_Chg_ZhsaleSj(_MingXi.spbh, _FirstData.rq) = False Then             '销售增加并修改最后销售时间
                            Save_Lsdj = ""
                            Exit Function
                        End If
                    End If
                    ' Total quantity sold is changed by the signed quantity.
                    If spclass.SP_Chg_TotalSaleSL(_MingXi.spbh, _MingXi.sl) = False Then   '增加总销售量
                        Save_Lsdj = ""
                        Exit Function
                    End If
                End If
            Next
            '*************组织零售主表***********************
            If f_zl.Visible Then
                f_zl.lbreadme.Text = "正在保存零售总表，请稍侯。。。"
            End If
            ' Header totals come from the form's total boxes rather than from summing rows. Any
            ' box that is not numeric gives 0.
            _FirstData.hjlsjje = IIf(IsNumeric(txthjLsjje.Text) = True, CDec(txthjLsjje.Text), 0)               '零售价总金额
            _FirstData.hjje = IIf(IsNumeric(txthjje.Text) = True, CDec(txthjje.Text), 0)
            _FirstData.hjyhje = IIf(IsNumeric(txthjyhje.Text) = True, CDec(txthjyhje.Text), 0)
            _FirstData.hjsl = IIf(IsNumeric(txthjsl.Text) = True, CDec(txthjsl.Text), 0)
            _FirstData.hjspzl = IIf(IsNumeric(txthjspzl.Text) = True, CDec(txthjspzl.Text), 0)
            _FirstData.hjfdje = IIf(IsNumeric(txthjfdje.Text) = True, CDec(txthjfdje.Text), 0)
            _FirstData.hjfdsphjje = IIf(IsNumeric(txthjfdsphjje.Text) = True, CDec(txthjfdsphjje.Text), 0)
            _FirstData.khgf = f_Qtjs.Khgf
            _FirstData.zlje = f_Qtjs.Lbzlje_HJ.Text
            _FirstData.ZL_Mode = ZL_Mode
            _FirstData.ZL_Hykh = ZL_Hykh
            _FirstData.djbz = cmbdjbz.Text
            ' A points gift overrides the remark and zeroes the change. Type 3 and the others keep
            ' the remark typed in cmbdjbz.
            Select Case JS_Type
                Case 2
                    _FirstData.djbz = "积分赠送"
                    _FirstData.zlje = 0
                Case 3
                Case Else

            End Select
            ' Header margin uses the same rule as the rows. It is computed before the sign flip
            ' below, so the flip negates both the margin and its rate.
            _FirstData.hjmlje = _FirstData.hjje - _FirstData.hjcbje
            If _FirstData.hjje = 0 Then
                If _FirstData.hjmlje = 0 Then
                    _FirstData.hjmll = 0
                Else
                    _FirstData.hjmll = 1
                End If
            Else
                _FirstData.hjmll = _FirstData.hjmlje / _FirstData.hjje
            End If
            If TH_Flag = True Then
                _FirstData.hjsl = _FirstData.hjsl * -1
                _FirstData.hjje = _FirstData.hjje * -1
                _FirstData.hjspzl = _FirstData.hjspzl * -1
                _FirstData.hjlsjje = _FirstData.hjlsjje * -1
                _FirstData.hjyhje = _FirstData.hjyhje * -1
                _FirstData.hjcbje = _FirstData.hjcbje * -1
                _FirstData.hjfdje = _FirstData.hjfdje * -1
                _FirstData.hjfdsphjje = _FirstData.hjfdsphjje * -1
                _FirstData.khgf = _FirstData.khgf * -1
                _FirstData.zlje = _FirstData.zlje * -1
                _FirstData.hjmlje = _FirstData.hjmlje * -1
                _FirstData.hjmll = _FirstData.hjmll * -1
            End If
            ' For pay-later sales, the amount paid and the change are forced to 0, and HY_QK_Flag
            ' records that the bill is unpaid.
            If Kfdj_Flag = True Then
                _FirstData.khgf = 0
                _FirstData.zlje = 0
            End If
            _FirstData.HY_QK_Flag = Kfdj_Flag
            '------------------
            _FirstData.Prn_Flag = False
            _FirstData.Prn_DateTime_Str = ""
            '----------------------------
            If LSD_ADD_ZB(_FirstData) = False Then                    '最后保存主单
                Save_Lsdj = ""
                Exit Function
            Else    '零售出入金记录表
                If f_zl.Visible Then
                    f_zl.lbreadme.Text = "正在保存出入金记录，请稍侯。。。"
                End If
                Dim Lshy_je_Countz As Decimal = 0               '零售会员卡消费累加值
                ' A zero total writes no payment records and no pay-later record.
                If _FirstData.hjje <> 0 Then
                    If Kfdj_Flag = False Then
                        Dim CrjjR As _DJStruct_Crjjr
                        ' One cash in/out record is written per payment line from the dialog,
                        ' typed as a return document when TH_Flag is set.
                        For i As Integer = 0 To f_Qtjs.Qtjs.GetUpperBound(0)
                            CrjjR = Nothing
                            With CrjjR
                                .DjType = IIf(TH_Flag = True, YwDj_Type.Lsthd, YwDj_Type.Lsd)
                                .DjType_djbh = _FirstData.djbh
                                .gh = _FirstData.gh
                                .Hykh = f_Qtjs.Qtjs(i).hykh
                                .je = f_Qtjs.Qtjs(i).je
                                .StoreName = _FirstData.StoreName
                                .Jsfs = f_Qtjs.Qtjs(i).name
                                .Rq = _FirstData.rq
                                .Ywy = _FirstData.ywy
                                .Bz = _FirstData.djbz
                                .Jqbh = _FirstData.Jqbh
                                If TH_Flag = True Then
                                    .je = .je * -1                 '退货处理
                                End If
                                If Crjjr_Add(CrjjR) = False Then
                                    Save_Lsdj = ""
                                    Exit Function
                                End If
                                ' The sum of signed card payments is used later to compute the
                                ' points earned.
                                If .Jsfs = "会员卡" Then
                                    Lshy_je_Countz += .je
                                End If
                                Select Case f_Qtjs.Qtjs(i).name
                                    Case "会员卡"
                                        ' The card balance goes down by the amount on a sale and
                                        ' back up when the return option is checked.
                                        If hy.Hy_knye_Add(f_Qtjs.Qtjs(i).hykh, IIf(optth.Checked = True, f_Qtjs.Qtjs(i).je, f_Qtjs.Qtjs(i).je * -1)) = False Then
                                            Save_Lsdj = ""
                                            Exit Function
                                        End If
                                    Case "代金券"
                                        ' The first argument is True only when there is no source
                                        ' document. The voucher amount is positive for a sale and
                                        ' negative in return mode.
                                        If CLdjj.Jhm_Check_Use(IIf(SouDjbh = "", True, False), True, f_Qtjs.Qtjs(i).hykh, _FirstData.djbh, _FirstData.hjje, IIf(optth.Checked = False, f_Qtjs.Qtjs(i).je, f_Qtjs.Qtjs(i).je * -1), _FirstData.hykh) = False Then
                                            Save_Lsdj = ""
                                            Exit Function
                                        End If
                                End Select
                            End With
                        Next
                    Else
                        ' A pay-later sale records the whole total as member credit instead of
                        ' writing payment lines.
                        If hy.Hy_LsWfQk_Add(_FirstData.hykh, _FirstData.hjje) = False Then         '增加会员零售先出货欠款记录
                            Save_Lsdj = ""
                            Exit Function
                        End If
                    End If
                End If
                ' Member processing only runs when a member card number is shown.
                If lbhykh.Text <> "" Then       '会员消费处理
                    '从会员主表重新得到会员消费累加值，并保存零售相关账户信息***************
                    If hy.Hy_Ls_Set_Val(_FirstData.hykh, _FirstData.rq, _FirstData.hjje, _FirstData.hjfdsphjje, _FirstData.hjfdje) = False Then
                        Save_Lsdj = ""
                        Exit Function
                    Else
                        '---------2018.7.13 积分优惠
                        If LOA_Int_hyjf_use = 1 Then      '表示使用积分优惠
                            ' Points are computed on card spending. For a return the negative sum
                            ' is made positive first and the result is negated back, e.g. −50 is
                            ' computed as 50 giving p, and p is stored as −p.
                            Dim tmp_Jf_2018_7_13 As Decimal = Comput_spjf(If(TH_Flag = True, Lshy_je_Countz * -1, Lshy_je_Countz))
                            If TH_Flag = True Then tmp_Jf_2018_7_13 = tmp_Jf_2018_7_13 * -1
                            If tmp_Jf_2018_7_13 <> 0 Then
                                If hy.Jf_Add_Dec(_FirstData.hykh, tmp_Jf_2018_7_13, _FirstData.rq, hy.Jf_Add_Dec_Ywlx.LsAddJf, IIf(TH_Flag = True, "零售退货减少积分，", "零售增加积分，") & "零售单号:" & _FirstData.djbh) = False Then
                                    Save_Lsdj = ""
                                    Exit Function
                                Else
                                    If hy.JF_TO_CZ(_FirstData.hykh) = False Then
                                        Save_Lsdj = ""
                                        Exit Function
                                    Else

                                        ' The points are written onto the header with direct SQL,
                                        ' with quotes in the document number doubled.
                                        CNmain.RunSql("update 零售总表 set 本单积分 = " & tmp_Jf_2018_7_13 & " where 单据编号='" & Replace(_FirstData.djbh, "'", "''") & "'")

                                        '---------------------------积分返利处理-------------------2018.7.14（积分公式分离）-----------------------
                                        Dim Vip_Arr() As String = Nothing
                                        Dim Vip_Arr_jf() As Decimal = Nothing
                                        ' Vip_Arr and Vip_Arr_jf come back as parallel arrays of
                                        ' referrer cards and their points. When Vip_Arr stays
                                        ' Nothing, no rebate is given.
                                        hy.CMP_TJR_JfFl(_FirstData.hykh, tmp_Jf_2018_7_13, Vip_Arr, Vip_Arr_jf)
                                        If IsNothing(Vip_Arr) = False Then
                                            ' Each referrer gets its points added and then the
                                            ' same JF_TO_CZ step as the buyer. Any failure rolls
                                            ' back the whole sale.
                                            For i As Integer = 0 To Vip_Arr.GetUpperBound(0)
                                                If hy.Jf_Add_Dec(Vip_Arr(i), Vip_Arr_jf(i), _FirstData.rq, hy.Jf_Add_Dec_Ywlx.LsAddJf, IIf(TH_Flag = True, "零售退货减少积分-积分返利，", "零售增加积分-积分返利，") & "零售单号:" & _FirstData.djbh) = False Then
                                                    Save_Lsdj = ""
                                                    Exit Function
                                                Else
                                                    If hy.JF_TO_CZ(Vip_Arr(i)) = False Then
                                                        Save_Lsdj = ""
                                                        Exit Function
                                                    End If
                                                    '--------------------------------------------------------------------------------------------------
                                                End If
                                            Next
                                        End If
                                        '----------------------------------------------------------------------------------------------------
                                    End If
                                End If


                            End If

                        End If
                        '----------------------------------
                        If hy.Hy_Lb_Up(_FirstData.hykh) = False Then        '更新会员列表，快速跳转
                            Save_Lsdj = ""
                            Exit Function
                        End If

                    End If
                End If
                '-----------------------------2018.5.19 添加那些已经参加过积分活动，应立马处理
                Dim ZsjfSl = CLdjj.Zjhd_Get_Zssl(Me)  '处理促销积分
                '*****************************************************************
            End If
            ' Drawer, printing and the final change window all run after the commit. A points
            ' gift (type 2) is left uncommitted: its caller commits it with the points deduction
            ' or rolls both back.
            If JS_Type <> 2 Then CNmain.Commit()
            ' Clearing the flag here stops the Finally from rolling back. For type 2 this hands
            ' the still-open transaction to the caller.
            ADO_Transaction_Flag = False
            Me.Cursor = Cursors.Default
            If f_zl.Visible Then
                f_zl.lbreadme.Text = "提交更新数据，请稍侯。。。"
            End If
            Select Case JS_Type
                Case 2                 '积分赠送，不开钱箱、不打印
                Case Else
                    ' The drawer and the receipt come after the commit, so a printer failure is
                    ' caught without losing the saved sale.
                    JS_opencash(f_Qtjs.Qtjs)
                    If chkprn.Checked = True Then
                        If f_zl.Visible Then
                            f_zl.lbreadme.Text = "开始打印单据，请稍侯。。。"
                        End If
                        ' The number of receipt copies comes from LOC_Int_prn_lsd_copyies_Num.
                        Prn_Dj(_FirstData.djbh, LOC_Int_prn_lsd_copyies_Num, False, "", False)
                        If f_zl.Visible Then
                            f_zl.lbreadme.Text = "打印已完成，请稍侯。。。"
                        End If
                    End If
            End Select

            PlaySound_Fn(4, False, "")
            If f_zl.Visible Then
                ' The modeless change window is swapped for a modal copy with the same three
                ' amounts and the document number. The method does not return until the cashier
                ' closes it.
                Dim str1 As String = f_zl.txtjelj.Text
                Dim str2 As String = f_zl.txtssje.Text
                Dim str3 As String = f_zl.txtzlje.Text
                f_zl.Close()
                f_zl = New frmqt_zl(Me)
                f_zl.txtjelj.Text = str1
                f_zl.txtssje.Text = str2
                f_zl.txtzlje.Text = str3
                f_zl.Lsd_Djbh = _FirstData.djbh
                f_zl.ShowDialog()
            End If
            ' The summary of the last document uses the header amounts after the sign flip, so a
            ' return shows negative paid and change figures.
            Str_Up_Dj_Info = "上单数量:" & txthjsl.Text & "，金额:" & txthjje.Text & "，客户给付:" & _FirstData.khgf.ToString("0.00") & "，找零:" & _FirstData.zlje.ToString("0.00")
            _Up_Djbh = _FirstData.djbh
            Return _FirstData.djbh
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            ' On an exception the open transaction is rolled back and an empty string is returned.
            If ADO_Transaction_Flag = True Then CNmain.Rollback()
            MsgBox("单据保存失败！" & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return ""
        Finally
            ' The Finally runs on every exit from the Try, including the Exit Function failures,
            ' so the dialogs are always closed and the payment dialog disposed.
            If f_Qtjs.Visible = True Then f_Qtjs.Close()
            f_Qtjs.Dispose()
            If f_zl.Visible Then f_zl.Close()
            Me.Cursor = Cursors.Default
            ' A flag still set here means the Try exited before the commit, so the unfinished
            ' document is discarded.
            If ADO_Transaction_Flag = True Then
                CNmain.Rollback()
                ' A mobile payment taken in the payment dialog is not undone by the rollback, so
                ' the cashier is told.
                For Each Q As frmqt_jywc.QtJs_struc In f_Qtjs.Qtjs
                    ' Only sales with a positive 支付宝 or 微信 line raise this message; returns never
                    ' do.
                    If Not TH_Flag AndAlso Q.je > 0 AndAlso (Q.name = "支付宝" OrElse Q.name = "微信") Then MessageBox.Show(Q.name & "已收款 " & Q.je.ToString(LOA_Str_dj_xsd) & " 元，但零售单没有保存，请核对处理！")
                Next
            End If
            ' The upload lock is released on every path that entered the Try.
            Cur_OfflineSale_UploadingOR_Downing_Flag = False
        End Try
    End Function
#End Region
End Class
